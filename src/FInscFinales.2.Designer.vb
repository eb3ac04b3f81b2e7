Partial Class FInscFinales
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FInscFinales))
        DataGridViewCellStyle3 = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.PHorCx = New System.Windows.Forms.Panel()
        Me.DGHorCx = New System.Windows.Forms.DataGridView()
        Me.CIdHorCx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CProfeCx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGrupoCx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cDiaCx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cHoraCx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cHsCx = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PLista3 = New System.Windows.Forms.Panel()
        Me.DGDiviC = New System.Windows.Forms.DataGridView()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolDivisiones = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolADivA = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolADivB = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolADivC = New System.Windows.Forms.ToolStripMenuItem()
        Me.PLista2 = New System.Windows.Forms.Panel()
        Me.DGDiviB = New System.Windows.Forms.DataGridView()
        Me.PEncabezado = New System.Windows.Forms.Panel()
        Me.LBMesa = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TxGrupos = New System.Windows.Forms.TextBox()
        Me.TxAnioAca = New System.Windows.Forms.TextBox()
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
        Me.PHorB = New System.Windows.Forms.Panel()
        Me.DGHorB = New System.Windows.Forms.DataGridView()
        Me.cIdHorB = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cProfeB = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGrupoB = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cDiaB = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cHoraB = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cHsB = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PLista1 = New System.Windows.Forms.Panel()
        Me.DGDiviA = New System.Windows.Forms.DataGridView()
        Me.PFunciones = New System.Windows.Forms.Panel()
        Me.BtnVerLista = New System.Windows.Forms.Button()
        Me.BtnHelp = New System.Windows.Forms.Button()
        Me.BtnGenerarActualizar = New System.Windows.Forms.Button()
        Me.BtnPrintListasInscripcionManual = New System.Windows.Forms.Button()
        Me.LBDivC = New System.Windows.Forms.Label()
        Me.LBDivB = New System.Windows.Forms.Label()
        Me.LBDivA = New System.Windows.Forms.Label()
        Me.BtnAyudaInscribeSistema = New System.Windows.Forms.Button()
        Me.BtnImprimirActaVolante = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.PHorA = New System.Windows.Forms.Panel()
        Me.DGHorA = New System.Windows.Forms.DataGridView()
        Me.cIdHorA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cProfeA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGrupoA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cDiaA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cHoraA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cHsA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PHorC = New System.Windows.Forms.Panel()
        Me.DGHorC = New System.Windows.Forms.DataGridView()
        Me.cIdHorC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cProfeC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGrupoC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cDiaC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cHoraC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cHsC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.PHorCx.SuspendLayout()
        CType(Me.DGHorCx, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PLista3.SuspendLayout()
        CType(Me.DGDiviC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.PLista2.SuspendLayout()
        CType(Me.DGDiviB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PEncabezado.SuspendLayout()
        Me.PHorB.SuspendLayout()
        CType(Me.DGHorB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PLista1.SuspendLayout()
        CType(Me.DGDiviA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PFunciones.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.PHorA.SuspendLayout()
        CType(Me.DGHorA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PHorC.SuspendLayout()
        CType(Me.DGHorC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 34.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.PHorCx, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.PLista3, 2, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.PLista2, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.PEncabezado, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.PHorB, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.PLista1, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.PFunciones, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.PHorA, 0, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 5
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 120.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(984, 661)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'PHorCx
        '
        Me.PHorCx.Controls.Add(Me.DGHorCx)
        Me.PHorCx.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PHorCx.Location = New System.Drawing.Point(661, 123)
        Me.PHorCx.Name = "PHorCx"
        Me.PHorCx.Size = New System.Drawing.Size(320, 114)
        Me.PHorCx.TabIndex = 9
        '
        'DGHorCx
        '
        Me.DGHorCx.AllowUserToAddRows = False
        Me.DGHorCx.AllowUserToDeleteRows = False
        Me.DGHorCx.BackgroundColor = System.Drawing.SystemColors.ActiveCaption
        Me.DGHorCx.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGHorCx.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.CIdHorCx, Me.CProfeCx, Me.cGrupoCx, Me.cDiaCx, Me.cHoraCx, Me.cHsCx})
        Me.DGHorCx.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGHorCx.Location = New System.Drawing.Point(0, 0)
        Me.DGHorCx.Name = "DGHorCx"
        Me.DGHorCx.RowHeadersVisible = False
        Me.DGHorCx.Size = New System.Drawing.Size(320, 114)
        Me.DGHorCx.TabIndex = 2
        '
        'CIdHorCx
        '
        Me.CIdHorCx.HeaderText = "IdHor"
        Me.CIdHorCx.Name = "CIdHorCx"
        Me.CIdHorCx.ReadOnly = True
        Me.CIdHorCx.Visible = False
        '
        'CProfeCx
        '
        Me.CProfeCx.HeaderText = "Prof. AC"
        Me.CProfeCx.Name = "CProfeCx"
        Me.CProfeCx.ReadOnly = True
        Me.CProfeCx.Width = 130
        '
        'cGrupoCx
        '
        Me.cGrupoCx.HeaderText = "Grupo"
        Me.cGrupoCx.Name = "cGrupoCx"
        Me.cGrupoCx.ReadOnly = True
        Me.cGrupoCx.Width = 30
        '
        'cDiaCx
        '
        Me.cDiaCx.HeaderText = "Día"
        Me.cDiaCx.Name = "cDiaCx"
        Me.cDiaCx.ReadOnly = True
        Me.cDiaCx.Width = 55
        '
        'cHoraCx
        '
        Me.cHoraCx.HeaderText = "Hora"
        Me.cHoraCx.Name = "cHoraCx"
        Me.cHoraCx.ReadOnly = True
        Me.cHoraCx.Width = 45
        '
        'cHsCx
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.cHsCx.DefaultCellStyle = DataGridViewCellStyle1
        Me.cHsCx.HeaderText = "Hs"
        Me.cHsCx.Name = "cHsCx"
        Me.cHsCx.ReadOnly = True
        Me.cHsCx.Width = 30
        '
        'PLista3
        '
        Me.PLista3.Controls.Add(Me.DGDiviC)
        Me.PLista3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PLista3.Location = New System.Drawing.Point(661, 243)
        Me.PLista3.Name = "PLista3"
        Me.PLista3.Size = New System.Drawing.Size(320, 375)
        Me.PLista3.TabIndex = 4
        '
        'DGDiviC
        '
        Me.DGDiviC.AllowUserToAddRows = False
        Me.DGDiviC.AllowUserToDeleteRows = False
        Me.DGDiviC.BackgroundColor = System.Drawing.SystemColors.ActiveCaption
        Me.DGDiviC.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGDiviC.ContextMenuStrip = Me.ContextMenuStrip1
        Me.DGDiviC.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGDiviC.Location = New System.Drawing.Point(0, 0)
        Me.DGDiviC.Name = "DGDiviC"
        Me.DGDiviC.RowHeadersVisible = False
        Me.DGDiviC.Size = New System.Drawing.Size(320, 375)
        Me.DGDiviC.TabIndex = 33
        Me.DGDiviC.Visible = False
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolDivisiones})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(174, 48)
        '
        'ToolDivisiones
        '
        Me.ToolDivisiones.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolADivA, Me.ToolADivB, Me.ToolADivC})
        Me.ToolDivisiones.Name = "ToolDivisiones"
        Me.ToolDivisiones.Size = New System.Drawing.Size(173, 22)
        Me.ToolDivisiones.Text = "Cambiar a División"
        '
        'ToolADivA
        '
        Me.ToolADivA.Name = "ToolADivA"
        Me.ToolADivA.Size = New System.Drawing.Size(82, 22)
        Me.ToolADivA.Text = "A"
        '
        'ToolADivB
        '
        Me.ToolADivB.Name = "ToolADivB"
        Me.ToolADivB.Size = New System.Drawing.Size(82, 22)
        Me.ToolADivB.Text = "B"
        '
        'ToolADivC
        '
        Me.ToolADivC.Name = "ToolADivC"
        Me.ToolADivC.Size = New System.Drawing.Size(82, 22)
        Me.ToolADivC.Text = "C"
        '
        'PLista2
        '
        Me.PLista2.Controls.Add(Me.DGDiviB)
        Me.PLista2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PLista2.Location = New System.Drawing.Point(337, 243)
        Me.PLista2.Name = "PLista2"
        Me.PLista2.Size = New System.Drawing.Size(318, 375)
        Me.PLista2.TabIndex = 3
        '
        'DGDiviB
        '
        Me.DGDiviB.AllowUserToAddRows = False
        Me.DGDiviB.AllowUserToDeleteRows = False
        Me.DGDiviB.BackgroundColor = System.Drawing.SystemColors.ActiveCaption
        Me.DGDiviB.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGDiviB.ContextMenuStrip = Me.ContextMenuStrip1
        Me.DGDiviB.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGDiviB.Location = New System.Drawing.Point(0, 0)
        Me.DGDiviB.Name = "DGDiviB"
        Me.DGDiviB.RowHeadersVisible = False
        Me.DGDiviB.Size = New System.Drawing.Size(318, 375)
        Me.DGDiviB.TabIndex = 33
        Me.DGDiviB.Visible = False
        '
        'PEncabezado
        '
        Me.PEncabezado.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.TableLayoutPanel1.SetColumnSpan(Me.PEncabezado, 3)
        Me.PEncabezado.Controls.Add(Me.LBMesa)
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
        'LBMesa
        '
        Me.LBMesa.AutoSize = True
        Me.LBMesa.BackColor = System.Drawing.Color.White
        Me.LBMesa.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LBMesa.Location = New System.Drawing.Point(50, 29)
        Me.LBMesa.Name = "LBMesa"
        Me.LBMesa.Size = New System.Drawing.Size(16, 13)
        Me.LBMesa.TabIndex = 61
        Me.LBMesa.Text = "..."
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(8, 29)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(36, 13)
        Me.Label6.TabIndex = 60
        Me.Label6.Text = "Mesa:"
        '
        'TxGrupos
        '
        Me.TxGrupos.Location = New System.Drawing.Point(792, 29)
        Me.TxGrupos.Name = "TxGrupos"
        Me.TxGrupos.ReadOnly = True
        Me.TxGrupos.Size = New System.Drawing.Size(35, 20)
        Me.TxGrupos.TabIndex = 59
        Me.TxGrupos.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxAnioAca
        '
        Me.TxAnioAca.Location = New System.Drawing.Point(745, 7)
        Me.TxAnioAca.Name = "TxAnioAca"
        Me.TxAnioAca.ReadOnly = True
        Me.TxAnioAca.Size = New System.Drawing.Size(35, 20)
        Me.TxAnioAca.TabIndex = 58
        Me.TxAnioAca.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxDivisiones
        '
        Me.TxDivisiones.Location = New System.Drawing.Point(744, 33)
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
        Me.Label3.Location = New System.Drawing.Point(786, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 13)
        Me.Label3.TabIndex = 56
        Me.Label3.Text = "Grupos"
        '
        'BtnCerrar
        '
        Me.BtnCerrar.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnCerrar.Location = New System.Drawing.Point(914, 3)
        Me.BtnCerrar.Name = "BtnCerrar"
        Me.BtnCerrar.Size = New System.Drawing.Size(58, 42)
        Me.BtnCerrar.TabIndex = 40
        Me.BtnCerrar.Text = "Cerrar Ventana"
        Me.BtnCerrar.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(663, 36)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(58, 13)
        Me.Label9.TabIndex = 53
        Me.Label9.Text = "Divisiones:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(344, 6)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(47, 13)
        Me.Label4.TabIndex = 39
        Me.Label4.Text = "Materias"
        '
        'CBMaterias
        '
        Me.CBMaterias.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBMaterias.FormattingEnabled = True
        Me.CBMaterias.Location = New System.Drawing.Point(334, 22)
        Me.CBMaterias.Name = "CBMaterias"
        Me.CBMaterias.Size = New System.Drawing.Size(260, 24)
        Me.CBMaterias.TabIndex = 38
        '
        'LBAnioLectivo
        '
        Me.LBAnioLectivo.AutoSize = True
        Me.LBAnioLectivo.BackColor = System.Drawing.Color.White
        Me.LBAnioLectivo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LBAnioLectivo.Location = New System.Drawing.Point(82, 6)
        Me.LBAnioLectivo.Name = "LBAnioLectivo"
        Me.LBAnioLectivo.Size = New System.Drawing.Size(16, 13)
        Me.LBAnioLectivo.TabIndex = 30
        Me.LBAnioLectivo.Text = "..."
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(653, 9)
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
        Me.Label1.Location = New System.Drawing.Point(141, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(46, 13)
        Me.Label1.TabIndex = 26
        Me.Label1.Text = "Carreras"
        '
        'CBCarreras
        '
        Me.CBCarreras.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBCarreras.FormattingEnabled = True
        Me.CBCarreras.Location = New System.Drawing.Point(144, 22)
        Me.CBCarreras.Name = "CBCarreras"
        Me.CBCarreras.Size = New System.Drawing.Size(184, 24)
        Me.CBCarreras.TabIndex = 25
        '
        'PHorB
        '
        Me.PHorB.Controls.Add(Me.DGHorB)
        Me.PHorB.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PHorB.Location = New System.Drawing.Point(337, 123)
        Me.PHorB.Name = "PHorB"
        Me.PHorB.Size = New System.Drawing.Size(318, 114)
        Me.PHorB.TabIndex = 1
        '
        'DGHorB
        '
        Me.DGHorB.AllowUserToAddRows = False
        Me.DGHorB.AllowUserToDeleteRows = False
        Me.DGHorB.BackgroundColor = System.Drawing.SystemColors.ActiveCaption
        Me.DGHorB.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGHorB.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cIdHorB, Me.cProfeB, Me.cGrupoB, Me.cDiaB, Me.cHoraB, Me.cHsB})
        Me.DGHorB.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGHorB.Location = New System.Drawing.Point(0, 0)
        Me.DGHorB.Name = "DGHorB"
        Me.DGHorB.RowHeadersVisible = False
        Me.DGHorB.Size = New System.Drawing.Size(318, 114)
        Me.DGHorB.TabIndex = 1
        '
        'cIdHorB
        '
        Me.cIdHorB.HeaderText = "IdHor"
        Me.cIdHorB.Name = "cIdHorB"
        Me.cIdHorB.ReadOnly = True
        Me.cIdHorB.Visible = False
        '
        'cProfeB
        '
        Me.cProfeB.HeaderText = "Prof. AC"
        Me.cProfeB.Name = "cProfeB"
        Me.cProfeB.ReadOnly = True
        Me.cProfeB.Width = 130
        '
        'cGrupoB
        '
        Me.cGrupoB.HeaderText = "Grupo"
        Me.cGrupoB.Name = "cGrupoB"
        Me.cGrupoB.ReadOnly = True
        Me.cGrupoB.Width = 30
        '
        'cDiaB
        '
        Me.cDiaB.HeaderText = "Día"
        Me.cDiaB.Name = "cDiaB"
        Me.cDiaB.ReadOnly = True
        Me.cDiaB.Width = 55
        '
        'cHoraB
        '
        Me.cHoraB.HeaderText = "Hora"
        Me.cHoraB.Name = "cHoraB"
        Me.cHoraB.ReadOnly = True
        Me.cHoraB.Width = 45
        '
        'cHsB
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.cHsB.DefaultCellStyle = DataGridViewCellStyle2
        Me.cHsB.HeaderText = "Hs"
        Me.cHsB.Name = "cHsB"
        Me.cHsB.ReadOnly = True
        Me.cHsB.Width = 30
        '
        'PLista1
        '
        Me.PLista1.Controls.Add(Me.DGDiviA)
        Me.PLista1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PLista1.Location = New System.Drawing.Point(3, 243)
        Me.PLista1.Name = "PLista1"
        Me.PLista1.Size = New System.Drawing.Size(328, 375)
        Me.PLista1.TabIndex = 2
        '
        'DGDiviA
        '
        Me.DGDiviA.AllowUserToAddRows = False
        Me.DGDiviA.AllowUserToDeleteRows = False
        Me.DGDiviA.BackgroundColor = System.Drawing.SystemColors.ActiveCaption
        Me.DGDiviA.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGDiviA.ContextMenuStrip = Me.ContextMenuStrip1
        Me.DGDiviA.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGDiviA.Location = New System.Drawing.Point(0, 0)
        Me.DGDiviA.Name = "DGDiviA"
        Me.DGDiviA.RowHeadersVisible = False
        Me.DGDiviA.Size = New System.Drawing.Size(328, 375)
        Me.DGDiviA.TabIndex = 32
        Me.DGDiviA.Visible = False
        '
        'PFunciones
        '
        Me.PFunciones.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.TableLayoutPanel1.SetColumnSpan(Me.PFunciones, 3)
        Me.PFunciones.Controls.Add(Me.BtnVerLista)
        Me.PFunciones.Controls.Add(Me.BtnHelp)
        Me.PFunciones.Controls.Add(Me.BtnGenerarActualizar)
        Me.PFunciones.Controls.Add(Me.BtnPrintListasInscripcionManual)
        Me.PFunciones.Controls.Add(Me.LBDivC)
        Me.PFunciones.Controls.Add(Me.LBDivB)
        Me.PFunciones.Controls.Add(Me.LBDivA)
        Me.PFunciones.Controls.Add(Me.BtnAyudaInscribeSistema)
        Me.PFunciones.Controls.Add(Me.BtnImprimirActaVolante)
        Me.PFunciones.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PFunciones.Location = New System.Drawing.Point(3, 63)
        Me.PFunciones.Name = "PFunciones"
        Me.PFunciones.Size = New System.Drawing.Size(978, 54)
        Me.PFunciones.TabIndex = 5
        '
        'BtnVerLista
        '
        Me.BtnVerLista.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnVerLista.Location = New System.Drawing.Point(197, 6)
        Me.BtnVerLista.Name = "BtnVerLista"
        Me.BtnVerLista.Size = New System.Drawing.Size(75, 39)
        Me.BtnVerLista.TabIndex = 61
        Me.BtnVerLista.Text = "Ver Lista/s"
        Me.BtnVerLista.UseVisualStyleBackColor = True
        '
        'BtnHelp
        '
        Me.BtnHelp.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnHelp.Image = CType(resources.GetObject("BtnHelp.Image"), System.Drawing.Image)
        Me.BtnHelp.Location = New System.Drawing.Point(733, 6)
        Me.BtnHelp.Name = "BtnHelp"
        Me.BtnHelp.Size = New System.Drawing.Size(28, 29)
        Me.BtnHelp.TabIndex = 60
        Me.BtnHelp.UseVisualStyleBackColor = True
        '
        'BtnGenerarActualizar
        '
        Me.BtnGenerarActualizar.ForeColor = System.Drawing.Color.Red
        Me.BtnGenerarActualizar.Location = New System.Drawing.Point(658, 6)
        Me.BtnGenerarActualizar.Name = "BtnGenerarActualizar"
        Me.BtnGenerarActualizar.Size = New System.Drawing.Size(69, 35)
        Me.BtnGenerarActualizar.TabIndex = 59
        Me.BtnGenerarActualizar.Text = "Actualizar Listas"
        Me.BtnGenerarActualizar.UseVisualStyleBackColor = True
        '
        'BtnPrintListasInscripcionManual
        '
        Me.BtnPrintListasInscripcionManual.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnPrintListasInscripcionManual.Image = CType(resources.GetObject("BtnPrintListasInscripcionManual.Image"), System.Drawing.Image)
        Me.BtnPrintListasInscripcionManual.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.BtnPrintListasInscripcionManual.Location = New System.Drawing.Point(290, 6)
        Me.BtnPrintListasInscripcionManual.Name = "BtnPrintListasInscripcionManual"
        Me.BtnPrintListasInscripcionManual.Size = New System.Drawing.Size(115, 39)
        Me.BtnPrintListasInscripcionManual.TabIndex = 58
        Me.BtnPrintListasInscripcionManual.Text = "Listas para Inscripción Manual"
        Me.BtnPrintListasInscripcionManual.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnPrintListasInscripcionManual.UseVisualStyleBackColor = True
        '
        'LBDivC
        '
        Me.LBDivC.AutoSize = True
        Me.LBDivC.Location = New System.Drawing.Point(95, 6)
        Me.LBDivC.Name = "LBDivC"
        Me.LBDivC.Size = New System.Drawing.Size(39, 13)
        Me.LBDivC.TabIndex = 56
        Me.LBDivC.Text = "Div. C:"
        '
        'LBDivB
        '
        Me.LBDivB.AutoSize = True
        Me.LBDivB.Location = New System.Drawing.Point(16, 32)
        Me.LBDivB.Name = "LBDivB"
        Me.LBDivB.Size = New System.Drawing.Size(39, 13)
        Me.LBDivB.TabIndex = 55
        Me.LBDivB.Text = "Div. B:"
        '
        'LBDivA
        '
        Me.LBDivA.AutoSize = True
        Me.LBDivA.Location = New System.Drawing.Point(16, 6)
        Me.LBDivA.Name = "LBDivA"
        Me.LBDivA.Size = New System.Drawing.Size(39, 13)
        Me.LBDivA.TabIndex = 54
        Me.LBDivA.Text = "Div. A:"
        '
        'BtnAyudaInscribeSistema
        '
        Me.BtnAyudaInscribeSistema.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnAyudaInscribeSistema.Image = CType(resources.GetObject("BtnAyudaInscribeSistema.Image"), System.Drawing.Image)
        Me.BtnAyudaInscribeSistema.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnAyudaInscribeSistema.Location = New System.Drawing.Point(810, 6)
        Me.BtnAyudaInscribeSistema.Name = "BtnAyudaInscribeSistema"
        Me.BtnAyudaInscribeSistema.Size = New System.Drawing.Size(159, 29)
        Me.BtnAyudaInscribeSistema.TabIndex = 52
        Me.BtnAyudaInscribeSistema.Text = "Cómo Inscribir EN Sistema"
        Me.BtnAyudaInscribeSistema.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnAyudaInscribeSistema.UseVisualStyleBackColor = True
        '
        'BtnImprimirActaVolante
        '
        Me.BtnImprimirActaVolante.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnImprimirActaVolante.Image = CType(resources.GetObject("BtnImprimirActaVolante.Image"), System.Drawing.Image)
        Me.BtnImprimirActaVolante.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.BtnImprimirActaVolante.Location = New System.Drawing.Point(420, 6)
        Me.BtnImprimirActaVolante.Name = "BtnImprimirActaVolante"
        Me.BtnImprimirActaVolante.Size = New System.Drawing.Size(98, 38)
        Me.BtnImprimirActaVolante.TabIndex = 50
        Me.BtnImprimirActaVolante.Text = "Imprimir Acta Volante"
        Me.BtnImprimirActaVolante.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnImprimirActaVolante.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.Panel1, 3)
        Me.Panel1.Controls.Add(Me.ToolStrip1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 624)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(978, 34)
        Me.Panel1.TabIndex = 8
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.ToolStripProgressBar1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(978, 25)
        Me.ToolStrip1.TabIndex = 49
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.AutoSize = False
        Me.ToolStripLabel1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripLabel1.ForeColor = System.Drawing.Color.Blue
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(600, 18)
        Me.ToolStripLabel1.Text = "Leyendo..."
        Me.ToolStripLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStripProgressBar1
        '
        Me.ToolStripProgressBar1.Name = "ToolStripProgressBar1"
        Me.ToolStripProgressBar1.Size = New System.Drawing.Size(200, 22)
        '
        'PHorA
        '
        Me.PHorA.Controls.Add(Me.DGHorA)
        Me.PHorA.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PHorA.Location = New System.Drawing.Point(3, 123)
        Me.PHorA.Name = "PHorA"
        Me.PHorA.Size = New System.Drawing.Size(328, 114)
        Me.PHorA.TabIndex = 6
        '
        'DGHorA
        '
        Me.DGHorA.AllowUserToAddRows = False
        Me.DGHorA.AllowUserToDeleteRows = False
        Me.DGHorA.BackgroundColor = System.Drawing.SystemColors.ActiveCaption
        Me.DGHorA.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGHorA.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cIdHorA, Me.cProfeA, Me.cGrupoA, Me.cDiaA, Me.cHoraA, Me.cHsA})
        Me.DGHorA.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGHorA.Location = New System.Drawing.Point(0, 0)
        Me.DGHorA.Name = "DGHorA"
        Me.DGHorA.RowHeadersVisible = False
        Me.DGHorA.Size = New System.Drawing.Size(328, 114)
        Me.DGHorA.TabIndex = 0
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
        Me.cProfeA.Width = 140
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
        Me.cDiaA.Width = 55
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
        'PHorC
        '
        Me.PHorC.Controls.Add(Me.DGHorC)
        Me.PHorC.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PHorC.Location = New System.Drawing.Point(3, 123)
        Me.PHorC.Name = "PHorC"
        Me.PHorC.Size = New System.Drawing.Size(320, 114)
        Me.PHorC.TabIndex = 7
        '
        'DGHorC
        '
        Me.DGHorC.AllowUserToAddRows = False
        Me.DGHorC.AllowUserToDeleteRows = False
        Me.DGHorC.BackgroundColor = System.Drawing.SystemColors.ActiveCaption
        Me.DGHorC.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGHorC.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cIdHorC, Me.cProfeC, Me.cGrupoC, Me.cDiaC, Me.cHoraC, Me.cHsC})
        Me.DGHorC.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGHorC.Location = New System.Drawing.Point(0, 0)
        Me.DGHorC.Name = "DGHorC"
        Me.DGHorC.RowHeadersVisible = False
        Me.DGHorC.Size = New System.Drawing.Size(320, 114)
        Me.DGHorC.TabIndex = 2
        '
        'cIdHorC
        '
        Me.cIdHorC.HeaderText = "IdHor"
        Me.cIdHorC.Name = "cIdHorC"
        Me.cIdHorC.ReadOnly = True
        Me.cIdHorC.Visible = False
        '
        'cProfeC
        '
        Me.cProfeC.HeaderText = "Prof. AC"
        Me.cProfeC.Name = "cProfeC"
        Me.cProfeC.ReadOnly = True
        Me.cProfeC.Width = 130
        '
        'cGrupoC
        '
        Me.cGrupoC.HeaderText = "Grupo"
        Me.cGrupoC.Name = "cGrupoC"
        Me.cGrupoC.ReadOnly = True
        Me.cGrupoC.Width = 30
        '
        'cDiaC
        '
        Me.cDiaC.HeaderText = "Día"
        Me.cDiaC.Name = "cDiaC"
        Me.cDiaC.ReadOnly = True
        Me.cDiaC.Width = 55
        '
        'cHoraC
        '
        Me.cHoraC.HeaderText = "Hora"
        Me.cHoraC.Name = "cHoraC"
        Me.cHoraC.ReadOnly = True
        Me.cHoraC.Width = 45
        '
        'cHsC
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.cHsC.DefaultCellStyle = DataGridViewCellStyle3
        Me.cHsC.HeaderText = "Hs"
        Me.cHsC.Name = "cHsC"
        Me.cHsC.ReadOnly = True
        Me.cHsC.Width = 30
        '
        'BackgroundWorker1
        '
        Me.BackgroundWorker1.WorkerReportsProgress = True
        Me.BackgroundWorker1.WorkerSupportsCancellation = True
        '
        'FInscFinales
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 661)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "FInscFinales"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Inscripción a FINALES"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.PHorCx.ResumeLayout(False)
        CType(Me.DGHorCx, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PLista3.ResumeLayout(False)
        CType(Me.DGDiviC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.PLista2.ResumeLayout(False)
        CType(Me.DGDiviB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PEncabezado.ResumeLayout(False)
        Me.PEncabezado.PerformLayout()
        Me.PHorB.ResumeLayout(False)
        CType(Me.DGHorB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PLista1.ResumeLayout(False)
        CType(Me.DGDiviA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PFunciones.ResumeLayout(False)
        Me.PFunciones.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.PHorA.ResumeLayout(False)
        CType(Me.DGHorA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PHorC.ResumeLayout(False)
        CType(Me.DGHorC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
