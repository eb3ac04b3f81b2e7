Partial Class FArmadoDeCursos
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.PHorC = New System.Windows.Forms.Panel()
        Me.DGHorC = New System.Windows.Forms.DataGridView()
        Me.cIdHorC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cProfeC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGrupoC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cDiaC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cHoraC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cHsC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PHorA = New System.Windows.Forms.Panel()
        Me.DGHorA = New System.Windows.Forms.DataGridView()
        Me.cIdHorA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cProfeA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cGrupoA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cDiaA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cHoraA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cHsA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PLista3 = New System.Windows.Forms.Panel()
        Me.DGDiviC = New System.Windows.Forms.DataGridView()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolDivisiones = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolADivA = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolADivB = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolADivC = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolGrupos = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolAGrupo1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolAGrupo2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolAGrupo3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolCondiciones = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolALibre = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolARegular = New System.Windows.Forms.ToolStripMenuItem()
        Me.PLista2 = New System.Windows.Forms.Panel()
        Me.DGDiviB = New System.Windows.Forms.DataGridView()
        Me.PEncabezado = New System.Windows.Forms.Panel()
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
        Me.BtnPlanillaParciales = New System.Windows.Forms.Button()
        Me.LBDivC = New System.Windows.Forms.Label()
        Me.LBDivB = New System.Windows.Forms.Label()
        Me.LBDivA = New System.Windows.Forms.Label()
        Me.BtnPlanillaAsistencia = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.BtnVerListas = New System.Windows.Forms.Button()
        Me.BtnImprimirListado = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.PHorC.SuspendLayout()
        CType(Me.DGHorC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PHorA.SuspendLayout()
        CType(Me.DGHorA, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 34.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.PHorC, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.PHorA, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.PLista3, 2, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.PLista2, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.PEncabezado, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.PHorB, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.PLista1, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.PFunciones, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 120.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(984, 661)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'PHorC
        '
        Me.PHorC.Controls.Add(Me.DGHorC)
        Me.PHorC.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PHorC.Location = New System.Drawing.Point(661, 123)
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
        Me.DGHorC.Location = New System.Drawing.Point(0, 0)
        Me.DGHorC.Name = "DGHorC"
        Me.DGHorC.RowHeadersVisible = False
        Me.DGHorC.Size = New System.Drawing.Size(209, 114)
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
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.cHsC.DefaultCellStyle = DataGridViewCellStyle1
        Me.cHsC.HeaderText = "Hs"
        Me.cHsC.Name = "cHsC"
        Me.cHsC.ReadOnly = True
        Me.cHsC.Width = 30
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
        'PLista3
        '
        Me.PLista3.Controls.Add(Me.DGDiviC)
        Me.PLista3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PLista3.Location = New System.Drawing.Point(661, 243)
        Me.PLista3.Name = "PLista3"
        Me.PLista3.Size = New System.Drawing.Size(320, 415)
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
        Me.DGDiviC.Size = New System.Drawing.Size(320, 415)
        Me.DGDiviC.TabIndex = 33
        Me.DGDiviC.Visible = False
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolDivisiones, Me.ToolStripSeparator1, Me.ToolGrupos, Me.ToolStripSeparator2, Me.ToolCondiciones})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(187, 82)
        '
        'ToolDivisiones
        '
        Me.ToolDivisiones.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolADivA, Me.ToolADivB, Me.ToolADivC})
        Me.ToolDivisiones.Name = "ToolDivisiones"
        Me.ToolDivisiones.Size = New System.Drawing.Size(186, 22)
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
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(183, 6)
        '
        'ToolGrupos
        '
        Me.ToolGrupos.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolAGrupo1, Me.ToolAGrupo2, Me.ToolAGrupo3})
        Me.ToolGrupos.Name = "ToolGrupos"
        Me.ToolGrupos.Size = New System.Drawing.Size(186, 22)
        Me.ToolGrupos.Text = "Cambiar a Grupo"
        '
        'ToolAGrupo1
        '
        Me.ToolAGrupo1.Name = "ToolAGrupo1"
        Me.ToolAGrupo1.Size = New System.Drawing.Size(80, 22)
        Me.ToolAGrupo1.Text = "1"
        '
        'ToolAGrupo2
        '
        Me.ToolAGrupo2.Name = "ToolAGrupo2"
        Me.ToolAGrupo2.Size = New System.Drawing.Size(80, 22)
        Me.ToolAGrupo2.Text = "2"
        '
        'ToolAGrupo3
        '
        Me.ToolAGrupo3.Name = "ToolAGrupo3"
        Me.ToolAGrupo3.Size = New System.Drawing.Size(80, 22)
        Me.ToolAGrupo3.Text = "3"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(183, 6)
        '
        'ToolCondiciones
        '
        Me.ToolCondiciones.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolALibre, Me.ToolARegular})
        Me.ToolCondiciones.Name = "ToolCondiciones"
        Me.ToolCondiciones.Size = New System.Drawing.Size(186, 22)
        Me.ToolCondiciones.Text = "Cambiar Condición a"
        '
        'ToolALibre
        '
        Me.ToolALibre.Name = "ToolALibre"
        Me.ToolALibre.Size = New System.Drawing.Size(114, 22)
        Me.ToolALibre.Text = "Libre"
        '
        'ToolARegular
        '
        Me.ToolARegular.Name = "ToolARegular"
        Me.ToolARegular.Size = New System.Drawing.Size(114, 22)
        Me.ToolARegular.Text = "Regular"
        '
        'PLista2
        '
        Me.PLista2.Controls.Add(Me.DGDiviB)
        Me.PLista2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PLista2.Location = New System.Drawing.Point(337, 243)
        Me.PLista2.Name = "PLista2"
        Me.PLista2.Size = New System.Drawing.Size(318, 415)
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
        Me.DGDiviB.Size = New System.Drawing.Size(318, 415)
        Me.DGDiviB.TabIndex = 33
        Me.DGDiviB.Visible = False
        '
        'PEncabezado
        '
        Me.PEncabezado.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.TableLayoutPanel1.SetColumnSpan(Me.PEncabezado, 3)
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
        'TxGrupos
        '
        Me.TxGrupos.Location = New System.Drawing.Point(873, 22)
        Me.TxGrupos.Name = "TxGrupos"
        Me.TxGrupos.ReadOnly = True
        Me.TxGrupos.Size = New System.Drawing.Size(35, 20)
        Me.TxGrupos.TabIndex = 59
        Me.TxGrupos.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxAnioAca
        '
        Me.TxAnioAca.Location = New System.Drawing.Point(679, 22)
        Me.TxAnioAca.Name = "TxAnioAca"
        Me.TxAnioAca.ReadOnly = True
        Me.TxAnioAca.Size = New System.Drawing.Size(35, 20)
        Me.TxAnioAca.TabIndex = 58
        Me.TxAnioAca.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxDivisiones
        '
        Me.TxDivisiones.Location = New System.Drawing.Point(784, 22)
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
        Me.Label3.Location = New System.Drawing.Point(826, 29)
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
        Me.Label9.Location = New System.Drawing.Point(720, 29)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(58, 13)
        Me.Label9.TabIndex = 53
        Me.Label9.Text = "Divisiones:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(298, 6)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(47, 13)
        Me.Label4.TabIndex = 39
        Me.Label4.Text = "Materias"
        '
        'CBMaterias
        '
        Me.CBMaterias.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBMaterias.FormattingEnabled = True
        Me.CBMaterias.Location = New System.Drawing.Point(288, 22)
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
        Me.Label7.Location = New System.Drawing.Point(588, 29)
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
        Me.Label1.Location = New System.Drawing.Point(95, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(46, 13)
        Me.Label1.TabIndex = 26
        Me.Label1.Text = "Carreras"
        '
        'CBCarreras
        '
        Me.CBCarreras.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBCarreras.FormattingEnabled = True
        Me.CBCarreras.Location = New System.Drawing.Point(98, 22)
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
        Me.PLista1.Size = New System.Drawing.Size(328, 415)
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
        Me.DGDiviA.Size = New System.Drawing.Size(328, 415)
        Me.DGDiviA.TabIndex = 32
        Me.DGDiviA.Visible = False
        '
        'PFunciones
        '
        Me.PFunciones.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.TableLayoutPanel1.SetColumnSpan(Me.PFunciones, 3)
        Me.PFunciones.Controls.Add(Me.BtnPlanillaParciales)
        Me.PFunciones.Controls.Add(Me.LBDivC)
        Me.PFunciones.Controls.Add(Me.LBDivB)
        Me.PFunciones.Controls.Add(Me.LBDivA)
        Me.PFunciones.Controls.Add(Me.BtnPlanillaAsistencia)
        Me.PFunciones.Controls.Add(Me.Label5)
        Me.PFunciones.Controls.Add(Me.BtnVerListas)
        Me.PFunciones.Controls.Add(Me.BtnImprimirListado)
        Me.PFunciones.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PFunciones.Location = New System.Drawing.Point(3, 63)
        Me.PFunciones.Name = "PFunciones"
        Me.PFunciones.Size = New System.Drawing.Size(978, 54)
        Me.PFunciones.TabIndex = 5
        '
        'BtnPlanillaParciales
        '
        Me.BtnPlanillaParciales.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnPlanillaParciales.Location = New System.Drawing.Point(784, 6)
        Me.BtnPlanillaParciales.Name = "BtnPlanillaParciales"
        Me.BtnPlanillaParciales.Size = New System.Drawing.Size(75, 42)
        Me.BtnPlanillaParciales.TabIndex = 57
        Me.BtnPlanillaParciales.Text = "Planilla Parciales"
        Me.BtnPlanillaParciales.UseVisualStyleBackColor = True
        '
        'LBDivC
        '
        Me.LBDivC.AutoSize = True
        Me.LBDivC.Location = New System.Drawing.Point(368, 6)
        Me.LBDivC.Name = "LBDivC"
        Me.LBDivC.Size = New System.Drawing.Size(39, 13)
        Me.LBDivC.TabIndex = 56
        Me.LBDivC.Text = "Div. C:"
        '
        'LBDivB
        '
        Me.LBDivB.AutoSize = True
        Me.LBDivB.Location = New System.Drawing.Point(219, 6)
        Me.LBDivB.Name = "LBDivB"
        Me.LBDivB.Size = New System.Drawing.Size(39, 13)
        Me.LBDivB.TabIndex = 55
        Me.LBDivB.Text = "Div. B:"
        '
        'LBDivA
        '
        Me.LBDivA.AutoSize = True
        Me.LBDivA.Location = New System.Drawing.Point(103, 6)
        Me.LBDivA.Name = "LBDivA"
        Me.LBDivA.Size = New System.Drawing.Size(39, 13)
        Me.LBDivA.TabIndex = 54
        Me.LBDivA.Text = "Div. A:"
        '
        'BtnPlanillaAsistencia
        '
        Me.BtnPlanillaAsistencia.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnPlanillaAsistencia.Location = New System.Drawing.Point(577, 6)
        Me.BtnPlanillaAsistencia.Name = "BtnPlanillaAsistencia"
        Me.BtnPlanillaAsistencia.Size = New System.Drawing.Size(75, 42)
        Me.BtnPlanillaAsistencia.TabIndex = 52
        Me.BtnPlanillaAsistencia.Text = "Planilla de Asistencia"
        Me.BtnPlanillaAsistencia.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(95, 32)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(242, 13)
        Me.Label5.TabIndex = 51
        Me.Label5.Text = "Funciones con botón derecho en lista de alumnos"
        '
        'BtnVerListas
        '
        Me.BtnVerListas.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnVerListas.Location = New System.Drawing.Point(12, 3)
        Me.BtnVerListas.Name = "BtnVerListas"
        Me.BtnVerListas.Size = New System.Drawing.Size(65, 42)
        Me.BtnVerListas.TabIndex = 48
        Me.BtnVerListas.Text = "Ver Listas"
        Me.BtnVerListas.UseVisualStyleBackColor = True
        '
        'BtnImprimirListado
        '
        Me.BtnImprimirListado.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnImprimirListado.Location = New System.Drawing.Point(679, 6)
        Me.BtnImprimirListado.Name = "BtnImprimirListado"
        Me.BtnImprimirListado.Size = New System.Drawing.Size(88, 42)
        Me.BtnImprimirListado.TabIndex = 50
        Me.BtnImprimirListado.Text = "Listado Simple a Excel"
        Me.BtnImprimirListado.UseVisualStyleBackColor = True
        '
        'FArmadoDeCursos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 661)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "FArmadoDeCursos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Armado de Cursos"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.PHorC.ResumeLayout(False)
        CType(Me.DGHorC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PHorA.ResumeLayout(False)
        CType(Me.DGHorA, System.ComponentModel.ISupportInitialize).EndInit()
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
        Me.ResumeLayout(False)

    End Sub
End Class
