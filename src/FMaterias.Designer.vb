<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FMaterias
    Inherits FormNoValidaAlCerrar

    'Form invalida a Dispose para limpiar la lista de componentes.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FMaterias))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.DGImpactaEn = New System.Windows.Forms.DataGridView
        Me.Label8 = New System.Windows.Forms.Label
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.DGRequiereDe = New System.Windows.Forms.DataGridView
        Me.BtnEliminarMatRequisito = New System.Windows.Forms.Button
        Me.Label7 = New System.Windows.Forms.Label
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.CHContraturno = New System.Windows.Forms.CheckBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.TxGrupos = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.CHPromocional = New System.Windows.Forms.CheckBox
        Me.BtnBajar = New System.Windows.Forms.Button
        Me.BtnSubir = New System.Windows.Forms.Button
        Me.CHParejaPedagogica = New System.Windows.Forms.CheckBox
        Me.CHMateriaXGRUPOS = New System.Windows.Forms.CheckBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.TxDenomInt = New System.Windows.Forms.TextBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.RBCuatrimestral = New System.Windows.Forms.RadioButton
        Me.RBAnual = New System.Windows.Forms.RadioButton
        Me.Label3 = New System.Windows.Forms.Label
        Me.TxAnioAca = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.TxMateria = New System.Windows.Forms.TextBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.LBSituacion = New System.Windows.Forms.Label
        Me.BtnConvalidarEstructuraCurricular = New System.Windows.Forms.Button
        Me.Label10 = New System.Windows.Forms.Label
        Me.LBQMaterias = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.BtnModificar = New System.Windows.Forms.Button
        Me.BtnEliminarMateria = New System.Windows.Forms.Button
        Me.BtnAgregarMateria = New System.Windows.Forms.Button
        Me.LBCarrera = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.CBCarreras = New System.Windows.Forms.ComboBox
        Me.BtnCerrar = New System.Windows.Forms.Button
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.DGMaterias = New System.Windows.Forms.DataGridView
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.BtnReprocesarLegajosActivos = New System.Windows.Forms.Button
        Me.BtnTodasAnioAnt = New System.Windows.Forms.Button
        Me.BtnConfirmarAgregado = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.CBNuevoRequisito = New System.Windows.Forms.ComboBox
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar
        Me.backgroundWorker1 = New System.ComponentModel.BackgroundWorker
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel6.SuspendLayout()
        CType(Me.DGImpactaEn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel5.SuspendLayout()
        CType(Me.DGRequiereDe, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.DGMaterias, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 60.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel6, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel5, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel3, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel4, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel7, 0, 5)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 6
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(984, 661)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.DGImpactaEn)
        Me.Panel6.Controls.Add(Me.Label8)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel6.Location = New System.Drawing.Point(396, 458)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(585, 169)
        Me.Panel6.TabIndex = 5
        '
        'DGImpactaEn
        '
        Me.DGImpactaEn.BackgroundColor = System.Drawing.Color.White
        Me.DGImpactaEn.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGImpactaEn.Location = New System.Drawing.Point(10, 16)
        Me.DGImpactaEn.Name = "DGImpactaEn"
        Me.DGImpactaEn.Size = New System.Drawing.Size(456, 160)
        Me.DGImpactaEn.TabIndex = 8
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.Navy
        Me.Label8.Location = New System.Drawing.Point(7, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(63, 13)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "Impacta en:"
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Panel5.Controls.Add(Me.DGRequiereDe)
        Me.Panel5.Controls.Add(Me.BtnEliminarMatRequisito)
        Me.Panel5.Controls.Add(Me.Label7)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(396, 283)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(585, 169)
        Me.Panel5.TabIndex = 4
        '
        'DGRequiereDe
        '
        Me.DGRequiereDe.BackgroundColor = System.Drawing.Color.White
        Me.DGRequiereDe.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGRequiereDe.Location = New System.Drawing.Point(10, 16)
        Me.DGRequiereDe.Name = "DGRequiereDe"
        Me.DGRequiereDe.Size = New System.Drawing.Size(456, 165)
        Me.DGRequiereDe.TabIndex = 28
        '
        'BtnEliminarMatRequisito
        '
        Me.BtnEliminarMatRequisito.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnEliminarMatRequisito.Location = New System.Drawing.Point(472, 16)
        Me.BtnEliminarMatRequisito.Name = "BtnEliminarMatRequisito"
        Me.BtnEliminarMatRequisito.Size = New System.Drawing.Size(104, 43)
        Me.BtnEliminarMatRequisito.TabIndex = 27
        Me.BtnEliminarMatRequisito.Text = "Eliminar Requisito Seleccionado"
        Me.BtnEliminarMatRequisito.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.Navy
        Me.Label7.Location = New System.Drawing.Point(7, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(68, 13)
        Me.Label7.TabIndex = 26
        Me.Label7.Text = "Requiere de:"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Panel3.Controls.Add(Me.CHContraturno)
        Me.Panel3.Controls.Add(Me.Label12)
        Me.Panel3.Controls.Add(Me.TxGrupos)
        Me.Panel3.Controls.Add(Me.Label11)
        Me.Panel3.Controls.Add(Me.CHPromocional)
        Me.Panel3.Controls.Add(Me.BtnBajar)
        Me.Panel3.Controls.Add(Me.BtnSubir)
        Me.Panel3.Controls.Add(Me.CHParejaPedagogica)
        Me.Panel3.Controls.Add(Me.CHMateriaXGRUPOS)
        Me.Panel3.Controls.Add(Me.Label9)
        Me.Panel3.Controls.Add(Me.Label6)
        Me.Panel3.Controls.Add(Me.TxDenomInt)
        Me.Panel3.Controls.Add(Me.GroupBox1)
        Me.Panel3.Controls.Add(Me.Label3)
        Me.Panel3.Controls.Add(Me.TxAnioAca)
        Me.Panel3.Controls.Add(Me.Label2)
        Me.Panel3.Controls.Add(Me.TxMateria)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(396, 73)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(585, 144)
        Me.Panel3.TabIndex = 2
        '
        'CHContraturno
        '
        Me.CHContraturno.AutoSize = True
        Me.CHContraturno.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CHContraturno.Location = New System.Drawing.Point(350, 110)
        Me.CHContraturno.Name = "CHContraturno"
        Me.CHContraturno.Size = New System.Drawing.Size(81, 17)
        Me.CHContraturno.TabIndex = 29
        Me.CHContraturno.Text = "Contraturno"
        Me.CHContraturno.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label12.Location = New System.Drawing.Point(98, 24)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(11, 13)
        Me.Label12.TabIndex = 28
        Me.Label12.Text = "º"
        '
        'TxGrupos
        '
        Me.TxGrupos.Location = New System.Drawing.Point(244, 97)
        Me.TxGrupos.Name = "TxGrupos"
        Me.TxGrupos.Size = New System.Drawing.Size(25, 20)
        Me.TxGrupos.TabIndex = 27
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.Navy
        Me.Label11.Location = New System.Drawing.Point(197, 100)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(41, 13)
        Me.Label11.TabIndex = 26
        Me.Label11.Text = "Grupos"
        '
        'CHPromocional
        '
        Me.CHPromocional.AutoSize = True
        Me.CHPromocional.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CHPromocional.Location = New System.Drawing.Point(484, 76)
        Me.CHPromocional.Name = "CHPromocional"
        Me.CHPromocional.Size = New System.Drawing.Size(84, 17)
        Me.CHPromocional.TabIndex = 25
        Me.CHPromocional.Text = "Promocional"
        Me.CHPromocional.UseVisualStyleBackColor = True
        '
        'BtnBajar
        '
        Me.BtnBajar.ForeColor = System.Drawing.Color.Red
        Me.BtnBajar.Image = CType(resources.GetObject("BtnBajar.Image"), System.Drawing.Image)
        Me.BtnBajar.Location = New System.Drawing.Point(10, 94)
        Me.BtnBajar.Name = "BtnBajar"
        Me.BtnBajar.Size = New System.Drawing.Size(45, 33)
        Me.BtnBajar.TabIndex = 24
        Me.BtnBajar.UseVisualStyleBackColor = True
        '
        'BtnSubir
        '
        Me.BtnSubir.ForeColor = System.Drawing.Color.Red
        Me.BtnSubir.Image = CType(resources.GetObject("BtnSubir.Image"), System.Drawing.Image)
        Me.BtnSubir.Location = New System.Drawing.Point(10, 55)
        Me.BtnSubir.Name = "BtnSubir"
        Me.BtnSubir.Size = New System.Drawing.Size(45, 33)
        Me.BtnSubir.TabIndex = 23
        Me.BtnSubir.UseVisualStyleBackColor = True
        '
        'CHParejaPedagogica
        '
        Me.CHParejaPedagogica.AutoSize = True
        Me.CHParejaPedagogica.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CHParejaPedagogica.Location = New System.Drawing.Point(350, 76)
        Me.CHParejaPedagogica.Name = "CHParejaPedagogica"
        Me.CHParejaPedagogica.Size = New System.Drawing.Size(116, 17)
        Me.CHParejaPedagogica.TabIndex = 22
        Me.CHParejaPedagogica.Text = "Pareja Pedagógica"
        Me.CHParejaPedagogica.UseVisualStyleBackColor = True
        '
        'CHMateriaXGRUPOS
        '
        Me.CHMateriaXGRUPOS.AutoSize = True
        Me.CHMateriaXGRUPOS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CHMateriaXGRUPOS.Location = New System.Drawing.Point(188, 76)
        Me.CHMateriaXGRUPOS.Name = "CHMateriaXGRUPOS"
        Me.CHMateriaXGRUPOS.Size = New System.Drawing.Size(120, 17)
        Me.CHMateriaXGRUPOS.TabIndex = 21
        Me.CHMateriaXGRUPOS.Text = "Materia X GRUPOS"
        Me.CHMateriaXGRUPOS.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(12, 6)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(43, 49)
        Me.Label9.TabIndex = 20
        Me.Label9.Text = "Orden Libro Matriz"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(70, 51)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(140, 13)
        Me.Label6.TabIndex = 18
        Me.Label6.Text = "Denominación interna breve"
        '
        'TxDenomInt
        '
        Me.TxDenomInt.Location = New System.Drawing.Point(216, 48)
        Me.TxDenomInt.Name = "TxDenomInt"
        Me.TxDenomInt.Size = New System.Drawing.Size(360, 20)
        Me.TxDenomInt.TabIndex = 17
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.GroupBox1.Controls.Add(Me.RBCuatrimestral)
        Me.GroupBox1.Controls.Add(Me.RBAnual)
        Me.GroupBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GroupBox1.Location = New System.Drawing.Point(73, 75)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(100, 66)
        Me.GroupBox1.TabIndex = 12
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Duración"
        '
        'RBCuatrimestral
        '
        Me.RBCuatrimestral.AutoSize = True
        Me.RBCuatrimestral.Location = New System.Drawing.Point(5, 43)
        Me.RBCuatrimestral.Name = "RBCuatrimestral"
        Me.RBCuatrimestral.Size = New System.Drawing.Size(85, 17)
        Me.RBCuatrimestral.TabIndex = 1
        Me.RBCuatrimestral.TabStop = True
        Me.RBCuatrimestral.Text = "Cuatrimestral"
        Me.RBCuatrimestral.UseVisualStyleBackColor = True
        '
        'RBAnual
        '
        Me.RBAnual.AutoSize = True
        Me.RBAnual.Location = New System.Drawing.Point(5, 19)
        Me.RBAnual.Name = "RBAnual"
        Me.RBAnual.Size = New System.Drawing.Size(52, 17)
        Me.RBAnual.TabIndex = 0
        Me.RBAnual.TabStop = True
        Me.RBAnual.Text = "Anual"
        Me.RBAnual.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(70, 6)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(82, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Año Académico"
        '
        'TxAnioAca
        '
        Me.TxAnioAca.Location = New System.Drawing.Point(115, 22)
        Me.TxAnioAca.Name = "TxAnioAca"
        Me.TxAnioAca.Size = New System.Drawing.Size(30, 20)
        Me.TxAnioAca.TabIndex = 2
        Me.TxAnioAca.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(168, 6)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(42, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Materia"
        '
        'TxMateria
        '
        Me.TxMateria.Location = New System.Drawing.Point(165, 22)
        Me.TxMateria.Name = "TxMateria"
        Me.TxMateria.Size = New System.Drawing.Size(411, 20)
        Me.TxMateria.TabIndex = 0
        '
        'Panel1
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.Panel1, 2)
        Me.Panel1.Controls.Add(Me.LBSituacion)
        Me.Panel1.Controls.Add(Me.BtnConvalidarEstructuraCurricular)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.LBQMaterias)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.BtnModificar)
        Me.Panel1.Controls.Add(Me.BtnEliminarMateria)
        Me.Panel1.Controls.Add(Me.BtnAgregarMateria)
        Me.Panel1.Controls.Add(Me.LBCarrera)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.CBCarreras)
        Me.Panel1.Controls.Add(Me.BtnCerrar)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(978, 64)
        Me.Panel1.TabIndex = 0
        '
        'LBSituacion
        '
        Me.LBSituacion.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LBSituacion.Location = New System.Drawing.Point(661, 10)
        Me.LBSituacion.Name = "LBSituacion"
        Me.LBSituacion.Size = New System.Drawing.Size(147, 46)
        Me.LBSituacion.TabIndex = 26
        Me.LBSituacion.Text = "Estructura Convalidada. Usuario: Pedro. Fecha: 25/12/2008"
        '
        'BtnConvalidarEstructuraCurricular
        '
        Me.BtnConvalidarEstructuraCurricular.ForeColor = System.Drawing.Color.Purple
        Me.BtnConvalidarEstructuraCurricular.Location = New System.Drawing.Point(821, 8)
        Me.BtnConvalidarEstructuraCurricular.Name = "BtnConvalidarEstructuraCurricular"
        Me.BtnConvalidarEstructuraCurricular.Size = New System.Drawing.Size(82, 52)
        Me.BtnConvalidarEstructuraCurricular.TabIndex = 25
        Me.BtnConvalidarEstructuraCurricular.Text = "Convalidar Estructura Curricular"
        Me.BtnConvalidarEstructuraCurricular.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, CType((System.Drawing.FontStyle.Italic Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label10.Location = New System.Drawing.Point(6, 47)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(166, 13)
        Me.Label10.TabIndex = 24
        Me.Label10.Text = "La Carrera que busco no aparece"
        '
        'LBQMaterias
        '
        Me.LBQMaterias.AutoSize = True
        Me.LBQMaterias.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LBQMaterias.Location = New System.Drawing.Point(286, 8)
        Me.LBQMaterias.Name = "LBQMaterias"
        Me.LBQMaterias.Size = New System.Drawing.Size(16, 13)
        Me.LBQMaterias.TabIndex = 20
        Me.LBQMaterias.Text = "..."
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(159, 6)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(109, 13)
        Me.Label5.TabIndex = 18
        Me.Label5.Text = "Carrera Seleccionada"
        '
        'BtnModificar
        '
        Me.BtnModificar.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnModificar.Location = New System.Drawing.Point(437, 8)
        Me.BtnModificar.Name = "BtnModificar"
        Me.BtnModificar.Size = New System.Drawing.Size(83, 43)
        Me.BtnModificar.TabIndex = 17
        Me.BtnModificar.Text = "Habilitar Modificación"
        Me.BtnModificar.UseVisualStyleBackColor = True
        '
        'BtnEliminarMateria
        '
        Me.BtnEliminarMateria.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnEliminarMateria.Location = New System.Drawing.Point(593, 8)
        Me.BtnEliminarMateria.Name = "BtnEliminarMateria"
        Me.BtnEliminarMateria.Size = New System.Drawing.Size(62, 42)
        Me.BtnEliminarMateria.TabIndex = 6
        Me.BtnEliminarMateria.Text = "Eliminar Materia"
        Me.BtnEliminarMateria.UseVisualStyleBackColor = True
        '
        'BtnAgregarMateria
        '
        Me.BtnAgregarMateria.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnAgregarMateria.Location = New System.Drawing.Point(526, 10)
        Me.BtnAgregarMateria.Name = "BtnAgregarMateria"
        Me.BtnAgregarMateria.Size = New System.Drawing.Size(61, 42)
        Me.BtnAgregarMateria.TabIndex = 5
        Me.BtnAgregarMateria.Text = "Agregar Materia"
        Me.BtnAgregarMateria.UseVisualStyleBackColor = True
        '
        'LBCarrera
        '
        Me.LBCarrera.AutoSize = True
        Me.LBCarrera.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBCarrera.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LBCarrera.Location = New System.Drawing.Point(159, 26)
        Me.LBCarrera.Name = "LBCarrera"
        Me.LBCarrera.Size = New System.Drawing.Size(23, 17)
        Me.LBCarrera.TabIndex = 3
        Me.LBCarrera.Text = "..."
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(9, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(46, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Carreras"
        '
        'CBCarreras
        '
        Me.CBCarreras.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBCarreras.FormattingEnabled = True
        Me.CBCarreras.Location = New System.Drawing.Point(9, 20)
        Me.CBCarreras.Name = "CBCarreras"
        Me.CBCarreras.Size = New System.Drawing.Size(132, 24)
        Me.CBCarreras.TabIndex = 1
        '
        'BtnCerrar
        '
        Me.BtnCerrar.ForeColor = System.Drawing.Color.Red
        Me.BtnCerrar.Location = New System.Drawing.Point(909, 8)
        Me.BtnCerrar.Name = "BtnCerrar"
        Me.BtnCerrar.Size = New System.Drawing.Size(60, 33)
        Me.BtnCerrar.TabIndex = 0
        Me.BtnCerrar.Text = "Cerrar"
        Me.BtnCerrar.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.DGMaterias)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 73)
        Me.Panel2.Name = "Panel2"
        Me.TableLayoutPanel1.SetRowSpan(Me.Panel2, 4)
        Me.Panel2.Size = New System.Drawing.Size(387, 554)
        Me.Panel2.TabIndex = 1
        '
        'DGMaterias
        '
        Me.DGMaterias.BackgroundColor = System.Drawing.SystemColors.ActiveCaption
        Me.DGMaterias.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGMaterias.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGMaterias.Location = New System.Drawing.Point(0, 0)
        Me.DGMaterias.Name = "DGMaterias"
        Me.DGMaterias.Size = New System.Drawing.Size(387, 554)
        Me.DGMaterias.TabIndex = 0
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.BtnReprocesarLegajosActivos)
        Me.Panel4.Controls.Add(Me.BtnTodasAnioAnt)
        Me.Panel4.Controls.Add(Me.BtnConfirmarAgregado)
        Me.Panel4.Controls.Add(Me.Label4)
        Me.Panel4.Controls.Add(Me.CBNuevoRequisito)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(396, 223)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(585, 54)
        Me.Panel4.TabIndex = 3
        '
        'BtnReprocesarLegajosActivos
        '
        Me.BtnReprocesarLegajosActivos.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnReprocesarLegajosActivos.Location = New System.Drawing.Point(472, 6)
        Me.BtnReprocesarLegajosActivos.Name = "BtnReprocesarLegajosActivos"
        Me.BtnReprocesarLegajosActivos.Size = New System.Drawing.Size(104, 42)
        Me.BtnReprocesarLegajosActivos.TabIndex = 33
        Me.BtnReprocesarLegajosActivos.Text = "Reprocesar Legajos Activos"
        Me.BtnReprocesarLegajosActivos.UseVisualStyleBackColor = True
        '
        'BtnTodasAnioAnt
        '
        Me.BtnTodasAnioAnt.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnTodasAnioAnt.Location = New System.Drawing.Point(383, 6)
        Me.BtnTodasAnioAnt.Name = "BtnTodasAnioAnt"
        Me.BtnTodasAnioAnt.Size = New System.Drawing.Size(83, 42)
        Me.BtnTodasAnioAnt.TabIndex = 32
        Me.BtnTodasAnioAnt.Text = "Todas las del Año Anterior"
        Me.BtnTodasAnioAnt.UseVisualStyleBackColor = True
        Me.BtnTodasAnioAnt.Visible = False
        '
        'BtnConfirmarAgregado
        '
        Me.BtnConfirmarAgregado.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnConfirmarAgregado.Location = New System.Drawing.Point(306, 6)
        Me.BtnConfirmarAgregado.Name = "BtnConfirmarAgregado"
        Me.BtnConfirmarAgregado.Size = New System.Drawing.Size(68, 42)
        Me.BtnConfirmarAgregado.TabIndex = 30
        Me.BtnConfirmarAgregado.Text = "Confirmar Agregado"
        Me.BtnConfirmarAgregado.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(77, 11)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(212, 13)
        Me.Label4.TabIndex = 31
        Me.Label4.Text = "Agregar Requisitoa a Materia Seleccionada"
        '
        'CBNuevoRequisito
        '
        Me.CBNuevoRequisito.FormattingEnabled = True
        Me.CBNuevoRequisito.Location = New System.Drawing.Point(73, 27)
        Me.CBNuevoRequisito.Name = "CBNuevoRequisito"
        Me.CBNuevoRequisito.Size = New System.Drawing.Size(227, 21)
        Me.CBNuevoRequisito.TabIndex = 29
        '
        'Panel7
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.Panel7, 2)
        Me.Panel7.Controls.Add(Me.ToolStrip1)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel7.Location = New System.Drawing.Point(3, 633)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(978, 25)
        Me.Panel7.TabIndex = 6
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.ToolStripProgressBar1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(978, 25)
        Me.ToolStrip1.TabIndex = 51
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.AutoSize = False
        Me.ToolStripLabel1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripLabel1.ForeColor = System.Drawing.Color.Blue
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(480, 18)
        Me.ToolStripLabel1.Text = "..."
        Me.ToolStripLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ToolStripProgressBar1
        '
        Me.ToolStripProgressBar1.Name = "ToolStripProgressBar1"
        Me.ToolStripProgressBar1.Size = New System.Drawing.Size(200, 22)
        '
        'backgroundWorker1
        '
        Me.backgroundWorker1.WorkerReportsProgress = True
        Me.backgroundWorker1.WorkerSupportsCancellation = True
        '
        'FMaterias
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 661)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.KeyPreview = True
        Me.Name = "FMaterias"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Materias"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        CType(Me.DGImpactaEn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        CType(Me.DGRequiereDe, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        CType(Me.DGMaterias, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents BtnCerrar As System.Windows.Forms.Button
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents BtnEliminarMateria As System.Windows.Forms.Button
    Friend WithEvents BtnAgregarMateria As System.Windows.Forms.Button
    Friend WithEvents LBCarrera As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CBCarreras As System.Windows.Forms.ComboBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents DGMaterias As System.Windows.Forms.DataGridView
    Friend WithEvents BtnModificar As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxMateria As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxAnioAca As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RBCuatrimestral As System.Windows.Forms.RadioButton
    Friend WithEvents RBAnual As System.Windows.Forms.RadioButton
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TxDenomInt As System.Windows.Forms.TextBox
    Friend WithEvents LBQMaterias As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents CHParejaPedagogica As System.Windows.Forms.CheckBox
    Friend WithEvents CHMateriaXGRUPOS As System.Windows.Forms.CheckBox
    Friend WithEvents BtnBajar As System.Windows.Forms.Button
    Friend WithEvents BtnSubir As System.Windows.Forms.Button
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents BtnConvalidarEstructuraCurricular As System.Windows.Forms.Button
    Friend WithEvents BtnTodasAnioAnt As System.Windows.Forms.Button
    Friend WithEvents BtnConfirmarAgregado As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents CBNuevoRequisito As System.Windows.Forms.ComboBox
    Friend WithEvents BtnEliminarMatRequisito As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents DGRequiereDe As System.Windows.Forms.DataGridView
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents DGImpactaEn As System.Windows.Forms.DataGridView
    Private WithEvents backgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents LBSituacion As System.Windows.Forms.Label
    Friend WithEvents BtnReprocesarLegajosActivos As System.Windows.Forms.Button
    Friend WithEvents CHPromocional As System.Windows.Forms.CheckBox
    Friend WithEvents TxGrupos As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents CHContraturno As System.Windows.Forms.CheckBox
End Class
