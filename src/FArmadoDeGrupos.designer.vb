<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FArmadoDeGrupos
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FArmadoDeGrupos))
        Me.TxGrupos = New System.Windows.Forms.TextBox()
        Me.TxAnioAca = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.PGrupos = New System.Windows.Forms.Panel()
        Me.DGGrupos = New System.Windows.Forms.DataGridView()
        Me.PHorarios = New System.Windows.Forms.Panel()
        Me.DGHorarios = New System.Windows.Forms.DataGridView()
        Me.cIdHorA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cProfeA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGrupoA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cDiaA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cHoraA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cHsA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cParA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PEncabezado = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TxDivisiones = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.BtnCerrar = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CBMaterias = New System.Windows.Forms.ComboBox()
        Me.LBAnioLectivo = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CBCarreras = New System.Windows.Forms.ComboBox()
        Me.PCursoCompleto = New System.Windows.Forms.Panel()
        Me.DGCursoCompleto = New System.Windows.Forms.DataGridView()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.PFunciones = New System.Windows.Forms.Panel()
        Me.BtnRepartoSecuencial = New System.Windows.Forms.Button()
        Me.BtnGrupoSiguiente = New System.Windows.Forms.Button()
        Me.BtnGrupoAnterior = New System.Windows.Forms.Button()
        Me.LBGrupo = New System.Windows.Forms.Label()
        Me.LBTotalAlumnos = New System.Windows.Forms.Label()
        Me.BtnPlanillaAsistencia = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.PQAluXGrupo = New System.Windows.Forms.Panel()
        Me.DGAluXGrupo = New System.Windows.Forms.DataGridView()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.PGrupos.SuspendLayout()
        CType(Me.DGGrupos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PHorarios.SuspendLayout()
        CType(Me.DGHorarios, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PEncabezado.SuspendLayout()
        Me.PCursoCompleto.SuspendLayout()
        CType(Me.DGCursoCompleto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PFunciones.SuspendLayout()
        Me.PQAluXGrupo.SuspendLayout()
        CType(Me.DGAluXGrupo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TxGrupos
        '
        Me.TxGrupos.Location = New System.Drawing.Point(758, 6)
        Me.TxGrupos.Name = "TxGrupos"
        Me.TxGrupos.ReadOnly = True
        Me.TxGrupos.Size = New System.Drawing.Size(35, 20)
        Me.TxGrupos.TabIndex = 59
        Me.TxGrupos.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxAnioAca
        '
        Me.TxAnioAca.Location = New System.Drawing.Point(658, 6)
        Me.TxAnioAca.Name = "TxAnioAca"
        Me.TxAnioAca.ReadOnly = True
        Me.TxAnioAca.Size = New System.Drawing.Size(35, 20)
        Me.TxAnioAca.TabIndex = 58
        Me.TxAnioAca.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 34.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.PGrupos, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.PHorarios, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.PEncabezado, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.PCursoCompleto, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.PFunciones, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.PQAluXGrupo, 0, 3)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 60.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(984, 661)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'PGrupos
        '
        Me.PGrupos.Controls.Add(Me.DGGrupos)
        Me.PGrupos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PGrupos.Location = New System.Drawing.Point(661, 123)
        Me.PGrupos.Name = "PGrupos"
        Me.TableLayoutPanel1.SetRowSpan(Me.PGrupos, 2)
        Me.PGrupos.Size = New System.Drawing.Size(320, 535)
        Me.PGrupos.TabIndex = 7
        '
        'DGGrupos
        '
        Me.DGGrupos.AllowUserToAddRows = False
        Me.DGGrupos.AllowUserToDeleteRows = False
        Me.DGGrupos.BackgroundColor = System.Drawing.SystemColors.ActiveCaption
        Me.DGGrupos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGGrupos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGGrupos.Location = New System.Drawing.Point(0, 0)
        Me.DGGrupos.Name = "DGGrupos"
        Me.DGGrupos.ReadOnly = True
        Me.DGGrupos.RowHeadersVisible = False
        Me.DGGrupos.Size = New System.Drawing.Size(320, 535)
        Me.DGGrupos.TabIndex = 34
        Me.DGGrupos.Visible = False
        '
        'PHorarios
        '
        Me.PHorarios.Controls.Add(Me.DGHorarios)
        Me.PHorarios.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PHorarios.Location = New System.Drawing.Point(3, 123)
        Me.PHorarios.Name = "PHorarios"
        Me.PHorarios.Size = New System.Drawing.Size(328, 318)
        Me.PHorarios.TabIndex = 6
        '
        'DGHorarios
        '
        Me.DGHorarios.AllowUserToAddRows = False
        Me.DGHorarios.AllowUserToDeleteRows = False
        Me.DGHorarios.BackgroundColor = System.Drawing.SystemColors.ActiveCaption
        Me.DGHorarios.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGHorarios.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cIdHorA, Me.cProfeA, Me.cGrupoA, Me.cDiaA, Me.cHoraA, Me.cHsA, Me.cParA})
        Me.DGHorarios.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGHorarios.Location = New System.Drawing.Point(0, 0)
        Me.DGHorarios.Name = "DGHorarios"
        Me.DGHorarios.ReadOnly = True
        Me.DGHorarios.RowHeadersVisible = False
        Me.DGHorarios.Size = New System.Drawing.Size(328, 318)
        Me.DGHorarios.TabIndex = 0
        Me.DGHorarios.Visible = False
        '
        'cIdHorA
        '
        Me.cIdHorA.HeaderText = "IdHor"
        Me.cIdHorA.Name = "cIdHorA"
        Me.cIdHorA.ReadOnly = True
        Me.cIdHorA.Visible = False
        '
        'cProfeA
        '
        Me.cProfeA.HeaderText = "Prof. AC"
        Me.cProfeA.Name = "cProfeA"
        Me.cProfeA.ReadOnly = True
        Me.cProfeA.Width = 120
        '
        'cGrupoA
        '
        Me.cGrupoA.HeaderText = "G"
        Me.cGrupoA.Name = "cGrupoA"
        Me.cGrupoA.ReadOnly = True
        Me.cGrupoA.Width = 30
        '
        'cDiaA
        '
        Me.cDiaA.HeaderText = "Día"
        Me.cDiaA.Name = "cDiaA"
        Me.cDiaA.ReadOnly = True
        Me.cDiaA.Width = 45
        '
        'cHoraA
        '
        Me.cHoraA.HeaderText = "Hora"
        Me.cHoraA.Name = "cHoraA"
        Me.cHoraA.ReadOnly = True
        Me.cHoraA.Width = 45
        '
        'cHsA
        '
        Me.cHsA.HeaderText = "Hs"
        Me.cHsA.Name = "cHsA"
        Me.cHsA.ReadOnly = True
        Me.cHsA.Width = 30
        '
        'cParA
        '
        Me.cParA.HeaderText = "Par"
        Me.cParA.Name = "cParA"
        Me.cParA.ReadOnly = True
        Me.cParA.Width = 30
        '
        'PEncabezado
        '
        Me.PEncabezado.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.TableLayoutPanel1.SetColumnSpan(Me.PEncabezado, 3)
        Me.PEncabezado.Controls.Add(Me.Label6)
        Me.PEncabezado.Controls.Add(Me.TxGrupos)
        Me.PEncabezado.Controls.Add(Me.TxAnioAca)
        Me.PEncabezado.Controls.Add(Me.TxDivisiones)
        Me.PEncabezado.Controls.Add(Me.Label3)
        Me.PEncabezado.Controls.Add(Me.BtnCerrar)
        Me.PEncabezado.Controls.Add(Me.Label9)
        Me.PEncabezado.Controls.Add(Me.Label4)
        Me.PEncabezado.Controls.Add(Me.CBMaterias)
        Me.PEncabezado.Controls.Add(Me.LBAnioLectivo)
        Me.PEncabezado.Controls.Add(Me.Label7)
        Me.PEncabezado.Controls.Add(Me.Label2)
        Me.PEncabezado.Controls.Add(Me.Label1)
        Me.PEncabezado.Controls.Add(Me.CBCarreras)
        Me.PEncabezado.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PEncabezado.Location = New System.Drawing.Point(3, 3)
        Me.PEncabezado.Name = "PEncabezado"
        Me.PEncabezado.Size = New System.Drawing.Size(978, 54)
        Me.PEncabezado.TabIndex = 0
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(679, 34)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(295, 13)
        Me.Label6.TabIndex = 60
        Me.Label6.Text = "GRUPOS: modificable desde Divisiones y Grupos Año Actual"
        '
        'TxDivisiones
        '
        Me.TxDivisiones.Location = New System.Drawing.Point(637, 29)
        Me.TxDivisiones.Name = "TxDivisiones"
        Me.TxDivisiones.ReadOnly = True
        Me.TxDivisiones.Size = New System.Drawing.Size(36, 20)
        Me.TxDivisiones.TabIndex = 57
        Me.TxDivisiones.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(708, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 13)
        Me.Label3.TabIndex = 56
        Me.Label3.Text = "Grupos"
        '
        'BtnCerrar
        '
        Me.BtnCerrar.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnCerrar.Location = New System.Drawing.Point(876, 3)
        Me.BtnCerrar.Name = "BtnCerrar"
        Me.BtnCerrar.Size = New System.Drawing.Size(96, 28)
        Me.BtnCerrar.TabIndex = 40
        Me.BtnCerrar.Text = "Cerrar Ventana"
        Me.BtnCerrar.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(573, 32)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(58, 13)
        Me.Label9.TabIndex = 53
        Me.Label9.Text = "Divisiones:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(281, 7)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(47, 13)
        Me.Label4.TabIndex = 39
        Me.Label4.Text = "Materias"
        '
        'CBMaterias
        '
        Me.CBMaterias.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBMaterias.FormattingEnabled = True
        Me.CBMaterias.Location = New System.Drawing.Point(271, 23)
        Me.CBMaterias.Name = "CBMaterias"
        Me.CBMaterias.Size = New System.Drawing.Size(294, 24)
        Me.CBMaterias.TabIndex = 38
        '
        'LBAnioLectivo
        '
        Me.LBAnioLectivo.AutoSize = True
        Me.LBAnioLectivo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LBAnioLectivo.Location = New System.Drawing.Point(34, 25)
        Me.LBAnioLectivo.Name = "LBAnioLectivo"
        Me.LBAnioLectivo.Size = New System.Drawing.Size(16, 13)
        Me.LBAnioLectivo.TabIndex = 30
        Me.LBAnioLectivo.Text = "..."
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(567, 6)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(85, 13)
        Me.Label7.TabIndex = 52
        Me.Label7.Text = "Año Académico:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(9, 6)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(67, 13)
        Me.Label2.TabIndex = 29
        Me.Label2.Text = "Año Lectivo:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(78, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(46, 13)
        Me.Label1.TabIndex = 26
        Me.Label1.Text = "Carreras"
        '
        'CBCarreras
        '
        Me.CBCarreras.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBCarreras.FormattingEnabled = True
        Me.CBCarreras.Location = New System.Drawing.Point(81, 23)
        Me.CBCarreras.Name = "CBCarreras"
        Me.CBCarreras.Size = New System.Drawing.Size(184, 24)
        Me.CBCarreras.TabIndex = 25
        '
        'PCursoCompleto
        '
        Me.PCursoCompleto.Controls.Add(Me.DGCursoCompleto)
        Me.PCursoCompleto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PCursoCompleto.Location = New System.Drawing.Point(337, 123)
        Me.PCursoCompleto.Name = "PCursoCompleto"
        Me.TableLayoutPanel1.SetRowSpan(Me.PCursoCompleto, 2)
        Me.PCursoCompleto.Size = New System.Drawing.Size(318, 535)
        Me.PCursoCompleto.TabIndex = 1
        '
        'DGCursoCompleto
        '
        Me.DGCursoCompleto.AllowUserToAddRows = False
        Me.DGCursoCompleto.AllowUserToDeleteRows = False
        Me.DGCursoCompleto.BackgroundColor = System.Drawing.SystemColors.ActiveCaption
        Me.DGCursoCompleto.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGCursoCompleto.ContextMenuStrip = Me.ContextMenuStrip1
        Me.DGCursoCompleto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGCursoCompleto.Location = New System.Drawing.Point(0, 0)
        Me.DGCursoCompleto.Name = "DGCursoCompleto"
        Me.DGCursoCompleto.ReadOnly = True
        Me.DGCursoCompleto.RowHeadersVisible = False
        Me.DGCursoCompleto.Size = New System.Drawing.Size(318, 535)
        Me.DGCursoCompleto.TabIndex = 33
        Me.DGCursoCompleto.Visible = False
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(61, 4)
        '
        'PFunciones
        '
        Me.PFunciones.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.TableLayoutPanel1.SetColumnSpan(Me.PFunciones, 3)
        Me.PFunciones.Controls.Add(Me.BtnRepartoSecuencial)
        Me.PFunciones.Controls.Add(Me.BtnGrupoSiguiente)
        Me.PFunciones.Controls.Add(Me.BtnGrupoAnterior)
        Me.PFunciones.Controls.Add(Me.LBGrupo)
        Me.PFunciones.Controls.Add(Me.LBTotalAlumnos)
        Me.PFunciones.Controls.Add(Me.BtnPlanillaAsistencia)
        Me.PFunciones.Controls.Add(Me.Label5)
        Me.PFunciones.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PFunciones.Location = New System.Drawing.Point(3, 63)
        Me.PFunciones.Name = "PFunciones"
        Me.PFunciones.Size = New System.Drawing.Size(978, 54)
        Me.PFunciones.TabIndex = 5
        '
        'BtnRepartoSecuencial
        '
        Me.BtnRepartoSecuencial.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnRepartoSecuencial.Location = New System.Drawing.Point(196, 6)
        Me.BtnRepartoSecuencial.Name = "BtnRepartoSecuencial"
        Me.BtnRepartoSecuencial.Size = New System.Drawing.Size(132, 42)
        Me.BtnRepartoSecuencial.TabIndex = 58
        Me.BtnRepartoSecuencial.Text = "Opción: Reparto secuencial por sistema"
        Me.BtnRepartoSecuencial.UseVisualStyleBackColor = True
        '
        'BtnGrupoSiguiente
        '
        Me.BtnGrupoSiguiente.Image = CType(resources.GetObject("BtnGrupoSiguiente.Image"), System.Drawing.Image)
        Me.BtnGrupoSiguiente.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnGrupoSiguiente.Location = New System.Drawing.Point(832, 6)
        Me.BtnGrupoSiguiente.Name = "BtnGrupoSiguiente"
        Me.BtnGrupoSiguiente.Size = New System.Drawing.Size(63, 40)
        Me.BtnGrupoSiguiente.TabIndex = 57
        Me.BtnGrupoSiguiente.Text = "siguiente"
        Me.BtnGrupoSiguiente.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnGrupoSiguiente.UseVisualStyleBackColor = True
        '
        'BtnGrupoAnterior
        '
        Me.BtnGrupoAnterior.Image = CType(resources.GetObject("BtnGrupoAnterior.Image"), System.Drawing.Image)
        Me.BtnGrupoAnterior.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnGrupoAnterior.Location = New System.Drawing.Point(708, 6)
        Me.BtnGrupoAnterior.Name = "BtnGrupoAnterior"
        Me.BtnGrupoAnterior.Size = New System.Drawing.Size(55, 40)
        Me.BtnGrupoAnterior.TabIndex = 56
        Me.BtnGrupoAnterior.Text = "anterior"
        Me.BtnGrupoAnterior.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnGrupoAnterior.UseVisualStyleBackColor = True
        '
        'LBGrupo
        '
        Me.LBGrupo.AutoSize = True
        Me.LBGrupo.ForeColor = System.Drawing.Color.Navy
        Me.LBGrupo.Location = New System.Drawing.Point(769, 21)
        Me.LBGrupo.Name = "LBGrupo"
        Me.LBGrupo.Size = New System.Drawing.Size(39, 13)
        Me.LBGrupo.TabIndex = 55
        Me.LBGrupo.Text = "Grupo:"
        '
        'LBTotalAlumnos
        '
        Me.LBTotalAlumnos.AutoSize = True
        Me.LBTotalAlumnos.ForeColor = System.Drawing.Color.Navy
        Me.LBTotalAlumnos.Location = New System.Drawing.Point(9, 6)
        Me.LBTotalAlumnos.Name = "LBTotalAlumnos"
        Me.LBTotalAlumnos.Size = New System.Drawing.Size(77, 13)
        Me.LBTotalAlumnos.TabIndex = 54
        Me.LBTotalAlumnos.Text = "Total Alumnos:"
        '
        'BtnPlanillaAsistencia
        '
        Me.BtnPlanillaAsistencia.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnPlanillaAsistencia.Location = New System.Drawing.Point(901, 6)
        Me.BtnPlanillaAsistencia.Name = "BtnPlanillaAsistencia"
        Me.BtnPlanillaAsistencia.Size = New System.Drawing.Size(71, 40)
        Me.BtnPlanillaAsistencia.TabIndex = 52
        Me.BtnPlanillaAsistencia.Text = "Planilla de Asistencia"
        Me.BtnPlanillaAsistencia.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.White
        Me.Label5.ForeColor = System.Drawing.Color.Navy
        Me.Label5.Location = New System.Drawing.Point(340, 8)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(312, 36)
        Me.Label5.TabIndex = 51
        Me.Label5.Text = "Cambios con botón derecho sobre el alumno o bien F1 F2 F3... según el número de g" & _
    "rupo. Siempre en listado del curso."
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PQAluXGrupo
        '
        Me.PQAluXGrupo.Controls.Add(Me.DGAluXGrupo)
        Me.PQAluXGrupo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PQAluXGrupo.Location = New System.Drawing.Point(3, 447)
        Me.PQAluXGrupo.Name = "PQAluXGrupo"
        Me.PQAluXGrupo.Size = New System.Drawing.Size(328, 211)
        Me.PQAluXGrupo.TabIndex = 8
        '
        'DGAluXGrupo
        '
        Me.DGAluXGrupo.BackgroundColor = System.Drawing.SystemColors.ActiveCaption
        Me.DGAluXGrupo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGAluXGrupo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGAluXGrupo.Location = New System.Drawing.Point(0, 0)
        Me.DGAluXGrupo.Name = "DGAluXGrupo"
        Me.DGAluXGrupo.ReadOnly = True
        Me.DGAluXGrupo.Size = New System.Drawing.Size(328, 211)
        Me.DGAluXGrupo.TabIndex = 56
        Me.DGAluXGrupo.Visible = False
        '
        'FArmadoDeGrupos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 661)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.KeyPreview = True
        Me.Name = "FArmadoDeGrupos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Armado de Cursos"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.PGrupos.ResumeLayout(False)
        CType(Me.DGGrupos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PHorarios.ResumeLayout(False)
        CType(Me.DGHorarios, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PEncabezado.ResumeLayout(False)
        Me.PEncabezado.PerformLayout()
        Me.PCursoCompleto.ResumeLayout(False)
        CType(Me.DGCursoCompleto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PFunciones.ResumeLayout(False)
        Me.PFunciones.PerformLayout()
        Me.PQAluXGrupo.ResumeLayout(False)
        CType(Me.DGAluXGrupo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TxGrupos As System.Windows.Forms.TextBox
    Friend WithEvents TxAnioAca As System.Windows.Forms.TextBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PGrupos As System.Windows.Forms.Panel
    Friend WithEvents PHorarios As System.Windows.Forms.Panel
    Friend WithEvents DGHorarios As System.Windows.Forms.DataGridView
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents PEncabezado As System.Windows.Forms.Panel
    Friend WithEvents TxDivisiones As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents BtnCerrar As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents CBMaterias As System.Windows.Forms.ComboBox
    Friend WithEvents LBAnioLectivo As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CBCarreras As System.Windows.Forms.ComboBox
    Friend WithEvents PCursoCompleto As System.Windows.Forms.Panel
    Friend WithEvents PFunciones As System.Windows.Forms.Panel
    Friend WithEvents LBTotalAlumnos As System.Windows.Forms.Label
    Friend WithEvents BtnPlanillaAsistencia As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents DGGrupos As System.Windows.Forms.DataGridView
    Friend WithEvents DGCursoCompleto As System.Windows.Forms.DataGridView
    Friend WithEvents LBGrupo As System.Windows.Forms.Label
    Friend WithEvents PQAluXGrupo As System.Windows.Forms.Panel
    Friend WithEvents DGAluXGrupo As System.Windows.Forms.DataGridView
    Friend WithEvents BtnGrupoSiguiente As System.Windows.Forms.Button
    Friend WithEvents BtnGrupoAnterior As System.Windows.Forms.Button
    Friend WithEvents BtnRepartoSecuencial As System.Windows.Forms.Button
    Friend WithEvents cIdHorA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cProfeA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cGrupoA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cDiaA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cHoraA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cHsA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cParA As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
