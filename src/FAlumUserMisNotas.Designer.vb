<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FAlumUserMisNotas
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FAlumUserMisNotas))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.DG4 = New System.Windows.Forms.DataGridView()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TxMateriaActiva = New System.Windows.Forms.TextBox()
        Me.TxAlumnoActivo = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TxMatrizLibroFolio = New System.Windows.Forms.TextBox()
        Me.BtnConstancias = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.LBDNI = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.BtnCerrar = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.DG2 = New System.Windows.Forms.DataGridView()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.DG1 = New System.Windows.Forms.DataGridView()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.DG3 = New System.Windows.Forms.DataGridView()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.GBoxSituacionAca = New System.Windows.Forms.GroupBox()
        Me.TxNotaDefinitiva = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TxSitAcademica = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.GBoxOtrosTipos = New System.Windows.Forms.GroupBox()
        Me.TxOtrosNota = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.GBoxCorrelatividades = New System.Windows.Forms.GroupBox()
        Me.CBMRequeridas = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.CBImpactaEn = New System.Windows.Forms.ComboBox()
        Me.GBoxFinal = New System.Windows.Forms.GroupBox()
        Me.TxFinalLibro = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TxFinalNota = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TxFinalFolio = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TxFinalFecha = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.GBoxCursada = New System.Windows.Forms.GroupBox()
        Me.TxAnioCursada = New System.Windows.Forms.TextBox()
        Me.LBC2 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TxNotaC2 = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.LBC1 = New System.Windows.Forms.Label()
        Me.CHCursadaAcre = New System.Windows.Forms.CheckBox()
        Me.TxNotaC1 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TxOtrosTipo = New System.Windows.Forms.TextBox()
        Me.TxCarrera = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.BtnSolicitaModif = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel5.SuspendLayout()
        CType(Me.DG4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.DG2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.DG1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        CType(Me.DG3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel10.SuspendLayout()
        Me.GBoxSituacionAca.SuspendLayout()
        Me.GBoxOtrosTipos.SuspendLayout()
        Me.GBoxCorrelatividades.SuspendLayout()
        Me.GBoxFinal.SuspendLayout()
        Me.GBoxCursada.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 200.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel5, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel3, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel4, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel10, 2, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 5
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 55.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 27.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 23.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(984, 661)
        Me.TableLayoutPanel1.TabIndex = 2
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.DG4)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(395, 360)
        Me.Panel5.Name = "Panel5"
        Me.TableLayoutPanel1.SetRowSpan(Me.Panel5, 2)
        Me.Panel5.Size = New System.Drawing.Size(386, 298)
        Me.Panel5.TabIndex = 10
        '
        'DG4
        '
        Me.DG4.AllowUserToAddRows = False
        Me.DG4.AllowUserToDeleteRows = False
        Me.DG4.BackgroundColor = System.Drawing.SystemColors.ActiveCaption
        Me.DG4.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DG4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DG4.Location = New System.Drawing.Point(0, 0)
        Me.DG4.Name = "DG4"
        Me.DG4.ReadOnly = True
        Me.DG4.RowHeadersVisible = False
        Me.DG4.Size = New System.Drawing.Size(386, 298)
        Me.DG4.TabIndex = 2
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.TableLayoutPanel1.SetColumnSpan(Me.Panel1, 3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.TxCarrera)
        Me.Panel1.Controls.Add(Me.TxMateriaActiva)
        Me.Panel1.Controls.Add(Me.TxAlumnoActivo)
        Me.Panel1.Controls.Add(Me.Label21)
        Me.Panel1.Controls.Add(Me.Label18)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.TxMatrizLibroFolio)
        Me.Panel1.Controls.Add(Me.BtnConstancias)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.LBDNI)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.BtnCerrar)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(978, 49)
        Me.Panel1.TabIndex = 0
        '
        'TxMateriaActiva
        '
        Me.TxMateriaActiva.BackColor = System.Drawing.SystemColors.HotTrack
        Me.TxMateriaActiva.ForeColor = System.Drawing.Color.White
        Me.TxMateriaActiva.Location = New System.Drawing.Point(233, 26)
        Me.TxMateriaActiva.Name = "TxMateriaActiva"
        Me.TxMateriaActiva.Size = New System.Drawing.Size(303, 20)
        Me.TxMateriaActiva.TabIndex = 44
        Me.TxMateriaActiva.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxAlumnoActivo
        '
        Me.TxAlumnoActivo.BackColor = System.Drawing.Color.Blue
        Me.TxAlumnoActivo.ForeColor = System.Drawing.Color.White
        Me.TxAlumnoActivo.Location = New System.Drawing.Point(233, 1)
        Me.TxAlumnoActivo.Name = "TxAlumnoActivo"
        Me.TxAlumnoActivo.Size = New System.Drawing.Size(303, 20)
        Me.TxAlumnoActivo.TabIndex = 43
        Me.TxAlumnoActivo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label21.Location = New System.Drawing.Point(193, 27)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(38, 15)
        Me.Label21.TabIndex = 42
        Me.Label21.Text = "MAT.:"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label18.Location = New System.Drawing.Point(193, 6)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(27, 15)
        Me.Label18.TabIndex = 41
        Me.Label18.Text = "AL.:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(542, 7)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(31, 15)
        Me.Label7.TabIndex = 39
        Me.Label7.Text = "DNI:"
        '
        'TxMatrizLibroFolio
        '
        Me.TxMatrizLibroFolio.Location = New System.Drawing.Point(764, 25)
        Me.TxMatrizLibroFolio.Name = "TxMatrizLibroFolio"
        Me.TxMatrizLibroFolio.Size = New System.Drawing.Size(85, 20)
        Me.TxMatrizLibroFolio.TabIndex = 38
        Me.TxMatrizLibroFolio.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BtnConstancias
        '
        Me.BtnConstancias.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnConstancias.Image = CType(resources.GetObject("BtnConstancias.Image"), System.Drawing.Image)
        Me.BtnConstancias.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnConstancias.Location = New System.Drawing.Point(865, 3)
        Me.BtnConstancias.Name = "BtnConstancias"
        Me.BtnConstancias.Size = New System.Drawing.Size(47, 42)
        Me.BtnConstancias.TabIndex = 37
        Me.BtnConstancias.Text = "Const."
        Me.BtnConstancias.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnConstancias.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Navy
        Me.Label4.Location = New System.Drawing.Point(764, 7)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(86, 13)
        Me.Label4.TabIndex = 36
        Me.Label4.Text = "Matriz Libro-Folio"
        '
        'LBDNI
        '
        Me.LBDNI.AutoSize = True
        Me.LBDNI.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.LBDNI.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBDNI.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LBDNI.Location = New System.Drawing.Point(583, 7)
        Me.LBDNI.Name = "LBDNI"
        Me.LBDNI.Size = New System.Drawing.Size(19, 15)
        Me.LBDNI.TabIndex = 34
        Me.LBDNI.Text = "..."
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(9, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 13)
        Me.Label1.TabIndex = 21
        Me.Label1.Text = "Carrera"
        '
        'BtnCerrar
        '
        Me.BtnCerrar.ForeColor = System.Drawing.Color.Red
        Me.BtnCerrar.Location = New System.Drawing.Point(930, 6)
        Me.BtnCerrar.Name = "BtnCerrar"
        Me.BtnCerrar.Size = New System.Drawing.Size(44, 33)
        Me.BtnCerrar.TabIndex = 18
        Me.BtnCerrar.Text = "Cerrar"
        Me.BtnCerrar.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.DG2)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(395, 58)
        Me.Panel3.Name = "Panel3"
        Me.TableLayoutPanel1.SetRowSpan(Me.Panel3, 2)
        Me.Panel3.Size = New System.Drawing.Size(386, 296)
        Me.Panel3.TabIndex = 5
        '
        'DG2
        '
        Me.DG2.AllowUserToAddRows = False
        Me.DG2.AllowUserToDeleteRows = False
        Me.DG2.BackgroundColor = System.Drawing.SystemColors.ActiveCaption
        Me.DG2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DG2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DG2.Location = New System.Drawing.Point(0, 0)
        Me.DG2.Name = "DG2"
        Me.DG2.ReadOnly = True
        Me.DG2.RowHeadersVisible = False
        Me.DG2.Size = New System.Drawing.Size(386, 296)
        Me.DG2.TabIndex = 4
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.DG1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 58)
        Me.Panel2.Name = "Panel2"
        Me.TableLayoutPanel1.SetRowSpan(Me.Panel2, 2)
        Me.Panel2.Size = New System.Drawing.Size(386, 296)
        Me.Panel2.TabIndex = 8
        '
        'DG1
        '
        Me.DG1.AllowUserToAddRows = False
        Me.DG1.AllowUserToDeleteRows = False
        Me.DG1.BackgroundColor = System.Drawing.SystemColors.ActiveCaption
        Me.DG1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DG1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DG1.Location = New System.Drawing.Point(0, 0)
        Me.DG1.Name = "DG1"
        Me.DG1.ReadOnly = True
        Me.DG1.RowHeadersVisible = False
        Me.DG1.Size = New System.Drawing.Size(386, 296)
        Me.DG1.TabIndex = 1
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.DG3)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(3, 360)
        Me.Panel4.Name = "Panel4"
        Me.TableLayoutPanel1.SetRowSpan(Me.Panel4, 2)
        Me.Panel4.Size = New System.Drawing.Size(386, 298)
        Me.Panel4.TabIndex = 9
        '
        'DG3
        '
        Me.DG3.AllowUserToAddRows = False
        Me.DG3.AllowUserToDeleteRows = False
        Me.DG3.BackgroundColor = System.Drawing.SystemColors.ActiveCaption
        Me.DG3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DG3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DG3.Location = New System.Drawing.Point(0, 0)
        Me.DG3.Name = "DG3"
        Me.DG3.ReadOnly = True
        Me.DG3.RowHeadersVisible = False
        Me.DG3.Size = New System.Drawing.Size(386, 298)
        Me.DG3.TabIndex = 2
        '
        'Panel10
        '
        Me.Panel10.Controls.Add(Me.BtnSolicitaModif)
        Me.Panel10.Controls.Add(Me.GBoxSituacionAca)
        Me.Panel10.Controls.Add(Me.GBoxOtrosTipos)
        Me.Panel10.Controls.Add(Me.GBoxCorrelatividades)
        Me.Panel10.Controls.Add(Me.GBoxFinal)
        Me.Panel10.Controls.Add(Me.GBoxCursada)
        Me.Panel10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel10.Location = New System.Drawing.Point(787, 58)
        Me.Panel10.Name = "Panel10"
        Me.TableLayoutPanel1.SetRowSpan(Me.Panel10, 4)
        Me.Panel10.Size = New System.Drawing.Size(194, 600)
        Me.Panel10.TabIndex = 14
        '
        'GBoxSituacionAca
        '
        Me.GBoxSituacionAca.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.GBoxSituacionAca.Controls.Add(Me.TxNotaDefinitiva)
        Me.GBoxSituacionAca.Controls.Add(Me.Label12)
        Me.GBoxSituacionAca.Controls.Add(Me.TxSitAcademica)
        Me.GBoxSituacionAca.Controls.Add(Me.Label14)
        Me.GBoxSituacionAca.ForeColor = System.Drawing.Color.Navy
        Me.GBoxSituacionAca.Location = New System.Drawing.Point(6, 409)
        Me.GBoxSituacionAca.Name = "GBoxSituacionAca"
        Me.GBoxSituacionAca.Size = New System.Drawing.Size(182, 85)
        Me.GBoxSituacionAca.TabIndex = 17
        Me.GBoxSituacionAca.TabStop = False
        Me.GBoxSituacionAca.Text = "SITUACIÓN y Cierre. Informativo"
        '
        'TxNotaDefinitiva
        '
        Me.TxNotaDefinitiva.Location = New System.Drawing.Point(106, 59)
        Me.TxNotaDefinitiva.Name = "TxNotaDefinitiva"
        Me.TxNotaDefinitiva.ReadOnly = True
        Me.TxNotaDefinitiva.Size = New System.Drawing.Size(29, 20)
        Me.TxNotaDefinitiva.TabIndex = 11
        Me.TxNotaDefinitiva.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.Navy
        Me.Label12.Location = New System.Drawing.Point(8, 58)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(92, 13)
        Me.Label12.TabIndex = 7
        Me.Label12.Text = "Nota DEFINITIVA"
        '
        'TxSitAcademica
        '
        Me.TxSitAcademica.BackColor = System.Drawing.Color.Blue
        Me.TxSitAcademica.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxSitAcademica.ForeColor = System.Drawing.Color.White
        Me.TxSitAcademica.Location = New System.Drawing.Point(4, 34)
        Me.TxSitAcademica.Name = "TxSitAcademica"
        Me.TxSitAcademica.ReadOnly = True
        Me.TxSitAcademica.Size = New System.Drawing.Size(173, 21)
        Me.TxSitAcademica.TabIndex = 12
        Me.TxSitAcademica.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.Color.Navy
        Me.Label14.Location = New System.Drawing.Point(4, 17)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(107, 13)
        Me.Label14.TabIndex = 9
        Me.Label14.Text = "Situación Académica"
        '
        'GBoxOtrosTipos
        '
        Me.GBoxOtrosTipos.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.GBoxOtrosTipos.Controls.Add(Me.TxOtrosTipo)
        Me.GBoxOtrosTipos.Controls.Add(Me.TxOtrosNota)
        Me.GBoxOtrosTipos.Controls.Add(Me.Label13)
        Me.GBoxOtrosTipos.ForeColor = System.Drawing.Color.Navy
        Me.GBoxOtrosTipos.Location = New System.Drawing.Point(6, 238)
        Me.GBoxOtrosTipos.Name = "GBoxOtrosTipos"
        Me.GBoxOtrosTipos.Size = New System.Drawing.Size(182, 75)
        Me.GBoxOtrosTipos.TabIndex = 13
        Me.GBoxOtrosTipos.TabStop = False
        Me.GBoxOtrosTipos.Text = "Otros tipos de ACREDITACIÓN"
        '
        'TxOtrosNota
        '
        Me.TxOtrosNota.Location = New System.Drawing.Point(138, 46)
        Me.TxOtrosNota.Name = "TxOtrosNota"
        Me.TxOtrosNota.ReadOnly = True
        Me.TxOtrosNota.Size = New System.Drawing.Size(29, 20)
        Me.TxOtrosNota.TabIndex = 11
        Me.TxOtrosNota.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.Color.Navy
        Me.Label13.Location = New System.Drawing.Point(29, 49)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(107, 13)
        Me.Label13.TabIndex = 8
        Me.Label13.Text = "Nota (dato requerido)"
        '
        'GBoxCorrelatividades
        '
        Me.GBoxCorrelatividades.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.GBoxCorrelatividades.Controls.Add(Me.CBMRequeridas)
        Me.GBoxCorrelatividades.Controls.Add(Me.Label19)
        Me.GBoxCorrelatividades.Controls.Add(Me.Label20)
        Me.GBoxCorrelatividades.Controls.Add(Me.CBImpactaEn)
        Me.GBoxCorrelatividades.ForeColor = System.Drawing.Color.Navy
        Me.GBoxCorrelatividades.Location = New System.Drawing.Point(6, 319)
        Me.GBoxCorrelatividades.Name = "GBoxCorrelatividades"
        Me.GBoxCorrelatividades.Size = New System.Drawing.Size(182, 80)
        Me.GBoxCorrelatividades.TabIndex = 16
        Me.GBoxCorrelatividades.TabStop = False
        Me.GBoxCorrelatividades.Text = "CORRELATIVIDADES. Inf."
        '
        'CBMRequeridas
        '
        Me.CBMRequeridas.FormattingEnabled = True
        Me.CBMRequeridas.Location = New System.Drawing.Point(65, 19)
        Me.CBMRequeridas.Name = "CBMRequeridas"
        Me.CBMRequeridas.Size = New System.Drawing.Size(115, 21)
        Me.CBMRequeridas.TabIndex = 12
        Me.CBMRequeridas.Text = "Materias Requeridas"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.ForeColor = System.Drawing.Color.Navy
        Me.Label19.Location = New System.Drawing.Point(0, 49)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(63, 13)
        Me.Label19.TabIndex = 14
        Me.Label19.Text = "Impacta en:"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.ForeColor = System.Drawing.Color.Navy
        Me.Label20.Location = New System.Drawing.Point(0, 22)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(53, 13)
        Me.Label20.TabIndex = 15
        Me.Label20.Text = "Requiere:"
        '
        'CBImpactaEn
        '
        Me.CBImpactaEn.FormattingEnabled = True
        Me.CBImpactaEn.Location = New System.Drawing.Point(65, 46)
        Me.CBImpactaEn.Name = "CBImpactaEn"
        Me.CBImpactaEn.Size = New System.Drawing.Size(115, 21)
        Me.CBImpactaEn.TabIndex = 13
        Me.CBImpactaEn.Text = "Impacta en"
        '
        'GBoxFinal
        '
        Me.GBoxFinal.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.GBoxFinal.Controls.Add(Me.TxFinalLibro)
        Me.GBoxFinal.Controls.Add(Me.Label15)
        Me.GBoxFinal.Controls.Add(Me.TxFinalNota)
        Me.GBoxFinal.Controls.Add(Me.Label8)
        Me.GBoxFinal.Controls.Add(Me.Label17)
        Me.GBoxFinal.Controls.Add(Me.TxFinalFolio)
        Me.GBoxFinal.Controls.Add(Me.Label10)
        Me.GBoxFinal.Controls.Add(Me.TxFinalFecha)
        Me.GBoxFinal.Controls.Add(Me.Label9)
        Me.GBoxFinal.ForeColor = System.Drawing.Color.Navy
        Me.GBoxFinal.Location = New System.Drawing.Point(6, 127)
        Me.GBoxFinal.Name = "GBoxFinal"
        Me.GBoxFinal.Size = New System.Drawing.Size(182, 104)
        Me.GBoxFinal.TabIndex = 12
        Me.GBoxFinal.TabStop = False
        Me.GBoxFinal.Text = "FINAL"
        '
        'TxFinalLibro
        '
        Me.TxFinalLibro.Location = New System.Drawing.Point(49, 19)
        Me.TxFinalLibro.Name = "TxFinalLibro"
        Me.TxFinalLibro.ReadOnly = True
        Me.TxFinalLibro.Size = New System.Drawing.Size(37, 20)
        Me.TxFinalLibro.TabIndex = 7
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.ForeColor = System.Drawing.Color.Navy
        Me.Label15.Location = New System.Drawing.Point(49, 77)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(70, 13)
        Me.Label15.TabIndex = 11
        Me.Label15.Text = "entero 0 a 10"
        '
        'TxFinalNota
        '
        Me.TxFinalNota.Location = New System.Drawing.Point(130, 74)
        Me.TxFinalNota.Name = "TxFinalNota"
        Me.TxFinalNota.ReadOnly = True
        Me.TxFinalNota.Size = New System.Drawing.Size(29, 20)
        Me.TxFinalNota.TabIndex = 10
        Me.TxFinalNota.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.Navy
        Me.Label8.Location = New System.Drawing.Point(10, 19)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(30, 13)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "Libro"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.ForeColor = System.Drawing.Color.Navy
        Me.Label17.Location = New System.Drawing.Point(10, 77)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(33, 13)
        Me.Label17.TabIndex = 6
        Me.Label17.Text = "Nota:"
        '
        'TxFinalFolio
        '
        Me.TxFinalFolio.Location = New System.Drawing.Point(130, 19)
        Me.TxFinalFolio.Name = "TxFinalFolio"
        Me.TxFinalFolio.ReadOnly = True
        Me.TxFinalFolio.Size = New System.Drawing.Size(37, 20)
        Me.TxFinalFolio.TabIndex = 8
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.Navy
        Me.Label10.Location = New System.Drawing.Point(93, 22)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(29, 13)
        Me.Label10.TabIndex = 5
        Me.Label10.Text = "Folio"
        '
        'TxFinalFecha
        '
        Me.TxFinalFecha.Location = New System.Drawing.Point(49, 45)
        Me.TxFinalFecha.Name = "TxFinalFecha"
        Me.TxFinalFecha.ReadOnly = True
        Me.TxFinalFecha.Size = New System.Drawing.Size(75, 20)
        Me.TxFinalFecha.TabIndex = 9
        Me.TxFinalFecha.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.Navy
        Me.Label9.Location = New System.Drawing.Point(10, 48)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(37, 13)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = "Fecha"
        '
        'GBoxCursada
        '
        Me.GBoxCursada.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.GBoxCursada.Controls.Add(Me.TxAnioCursada)
        Me.GBoxCursada.Controls.Add(Me.LBC2)
        Me.GBoxCursada.Controls.Add(Me.Label5)
        Me.GBoxCursada.Controls.Add(Me.TxNotaC2)
        Me.GBoxCursada.Controls.Add(Me.Label16)
        Me.GBoxCursada.Controls.Add(Me.LBC1)
        Me.GBoxCursada.Controls.Add(Me.CHCursadaAcre)
        Me.GBoxCursada.Controls.Add(Me.TxNotaC1)
        Me.GBoxCursada.Controls.Add(Me.Label6)
        Me.GBoxCursada.ForeColor = System.Drawing.Color.Navy
        Me.GBoxCursada.Location = New System.Drawing.Point(6, 6)
        Me.GBoxCursada.Name = "GBoxCursada"
        Me.GBoxCursada.Size = New System.Drawing.Size(182, 113)
        Me.GBoxCursada.TabIndex = 10
        Me.GBoxCursada.TabStop = False
        Me.GBoxCursada.Text = "CURSADA (A-D-SC o bien 0 a10)"
        '
        'TxAnioCursada
        '
        Me.TxAnioCursada.Location = New System.Drawing.Point(96, 19)
        Me.TxAnioCursada.Name = "TxAnioCursada"
        Me.TxAnioCursada.ReadOnly = True
        Me.TxAnioCursada.Size = New System.Drawing.Size(52, 20)
        Me.TxAnioCursada.TabIndex = 0
        Me.TxAnioCursada.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LBC2
        '
        Me.LBC2.AutoSize = True
        Me.LBC2.ForeColor = System.Drawing.Color.Navy
        Me.LBC2.Location = New System.Drawing.Point(100, 69)
        Me.LBC2.Name = "LBC2"
        Me.LBC2.Size = New System.Drawing.Size(21, 13)
        Me.LBC2.TabIndex = 7
        Me.LBC2.Text = "SC"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Navy
        Me.Label5.Location = New System.Drawing.Point(15, 22)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(70, 13)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Año cursada:"
        '
        'TxNotaC2
        '
        Me.TxNotaC2.Location = New System.Drawing.Point(61, 66)
        Me.TxNotaC2.Name = "TxNotaC2"
        Me.TxNotaC2.ReadOnly = True
        Me.TxNotaC2.Size = New System.Drawing.Size(29, 20)
        Me.TxNotaC2.TabIndex = 2
        Me.TxNotaC2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.ForeColor = System.Drawing.Color.Navy
        Me.Label16.Location = New System.Drawing.Point(21, 69)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(27, 13)
        Me.Label16.TabIndex = 2
        Me.Label16.Text = "2º C"
        '
        'LBC1
        '
        Me.LBC1.AutoSize = True
        Me.LBC1.ForeColor = System.Drawing.Color.Navy
        Me.LBC1.Location = New System.Drawing.Point(98, 43)
        Me.LBC1.Name = "LBC1"
        Me.LBC1.Size = New System.Drawing.Size(21, 13)
        Me.LBC1.TabIndex = 6
        Me.LBC1.Text = "SC"
        '
        'CHCursadaAcre
        '
        Me.CHCursadaAcre.AutoSize = True
        Me.CHCursadaAcre.ForeColor = System.Drawing.Color.Navy
        Me.CHCursadaAcre.Location = New System.Drawing.Point(23, 90)
        Me.CHCursadaAcre.Name = "CHCursadaAcre"
        Me.CHCursadaAcre.Size = New System.Drawing.Size(114, 17)
        Me.CHCursadaAcre.TabIndex = 5
        Me.CHCursadaAcre.Text = "Cursada Aprobada"
        Me.CHCursadaAcre.UseVisualStyleBackColor = True
        '
        'TxNotaC1
        '
        Me.TxNotaC1.Location = New System.Drawing.Point(59, 40)
        Me.TxNotaC1.Name = "TxNotaC1"
        Me.TxNotaC1.ReadOnly = True
        Me.TxNotaC1.Size = New System.Drawing.Size(29, 20)
        Me.TxNotaC1.TabIndex = 1
        Me.TxNotaC1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Navy
        Me.Label6.Location = New System.Drawing.Point(20, 43)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(27, 13)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "1º C"
        '
        'TxOtrosTipo
        '
        Me.TxOtrosTipo.Location = New System.Drawing.Point(11, 19)
        Me.TxOtrosTipo.Name = "TxOtrosTipo"
        Me.TxOtrosTipo.ReadOnly = True
        Me.TxOtrosTipo.Size = New System.Drawing.Size(154, 20)
        Me.TxOtrosTipo.TabIndex = 12
        Me.TxOtrosTipo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxCarrera
        '
        Me.TxCarrera.Location = New System.Drawing.Point(9, 22)
        Me.TxCarrera.Name = "TxCarrera"
        Me.TxCarrera.ReadOnly = True
        Me.TxCarrera.Size = New System.Drawing.Size(178, 20)
        Me.TxCarrera.TabIndex = 45
        Me.TxCarrera.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.White
        Me.Label2.ForeColor = System.Drawing.Color.Red
        Me.Label2.Location = New System.Drawing.Point(566, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(153, 13)
        Me.Label2.TabIndex = 46
        Me.Label2.Text = "Clic en Materia para ver detalle"
        '
        'BtnSolicitaModif
        '
        Me.BtnSolicitaModif.ForeColor = System.Drawing.Color.Purple
        Me.BtnSolicitaModif.Location = New System.Drawing.Point(55, 500)
        Me.BtnSolicitaModif.Name = "BtnSolicitaModif"
        Me.BtnSolicitaModif.Size = New System.Drawing.Size(99, 48)
        Me.BtnSolicitaModif.TabIndex = 18
        Me.BtnSolicitaModif.Text = "Solicitar Actualización o Modificación"
        Me.BtnSolicitaModif.UseVisualStyleBackColor = True
        '
        'FAlumUserMisNotas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 661)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "FAlumUserMisNotas"
        Me.Text = "Mis Calificaciones"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        CType(Me.DG4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        CType(Me.DG2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        CType(Me.DG1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        CType(Me.DG3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel10.ResumeLayout(False)
        Me.GBoxSituacionAca.ResumeLayout(False)
        Me.GBoxSituacionAca.PerformLayout()
        Me.GBoxOtrosTipos.ResumeLayout(False)
        Me.GBoxOtrosTipos.PerformLayout()
        Me.GBoxCorrelatividades.ResumeLayout(False)
        Me.GBoxCorrelatividades.PerformLayout()
        Me.GBoxFinal.ResumeLayout(False)
        Me.GBoxFinal.PerformLayout()
        Me.GBoxCursada.ResumeLayout(False)
        Me.GBoxCursada.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents DG4 As System.Windows.Forms.DataGridView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TxMateriaActiva As System.Windows.Forms.TextBox
    Friend WithEvents TxAlumnoActivo As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TxMatrizLibroFolio As System.Windows.Forms.TextBox
    Friend WithEvents BtnConstancias As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents LBDNI As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents BtnCerrar As System.Windows.Forms.Button
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents DG2 As System.Windows.Forms.DataGridView
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents DG1 As System.Windows.Forms.DataGridView
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents DG3 As System.Windows.Forms.DataGridView
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents GBoxSituacionAca As System.Windows.Forms.GroupBox
    Friend WithEvents TxNotaDefinitiva As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TxSitAcademica As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents GBoxOtrosTipos As System.Windows.Forms.GroupBox
    Friend WithEvents TxOtrosNota As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents GBoxCorrelatividades As System.Windows.Forms.GroupBox
    Friend WithEvents CBMRequeridas As System.Windows.Forms.ComboBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents CBImpactaEn As System.Windows.Forms.ComboBox
    Friend WithEvents GBoxFinal As System.Windows.Forms.GroupBox
    Friend WithEvents TxFinalLibro As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents TxFinalNota As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents TxFinalFolio As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TxFinalFecha As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents GBoxCursada As System.Windows.Forms.GroupBox
    Friend WithEvents TxAnioCursada As System.Windows.Forms.TextBox
    Friend WithEvents LBC2 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TxNotaC2 As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents LBC1 As System.Windows.Forms.Label
    Friend WithEvents CHCursadaAcre As System.Windows.Forms.CheckBox
    Friend WithEvents TxNotaC1 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TxOtrosTipo As System.Windows.Forms.TextBox
    Friend WithEvents TxCarrera As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents BtnSolicitaModif As System.Windows.Forms.Button
End Class
