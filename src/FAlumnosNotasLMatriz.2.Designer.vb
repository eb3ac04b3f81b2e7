Partial Class FAlumnosNotasLMatriz
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FAlumnosNotasLMatriz))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.DG4 = New System.Windows.Forms.DataGridView()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TxMateriaActiva = New System.Windows.Forms.TextBox()
        Me.TxAlumnoActivo = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TxMatrizLibroFolio = New System.Windows.Forms.TextBox()
        Me.BtnConstancias = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.LBOrigen = New System.Windows.Forms.Label()
        Me.LBDNI = New System.Windows.Forms.Label()
        Me.CBAlumnos = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxFilDNI = New System.Windows.Forms.TextBox()
        Me.LBCarrera = New System.Windows.Forms.Label()
        Me.CBCarreras = New System.Windows.Forms.ComboBox()
        Me.BtnCerrar = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.DG2 = New System.Windows.Forms.DataGridView()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.DG1 = New System.Windows.Forms.DataGridView()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.DG3 = New System.Windows.Forms.DataGridView()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.GBoxSituacionAca = New System.Windows.Forms.GroupBox()
        Me.TxNotaDefinitiva = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TxSitAcademica = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.GBoxOtrosTipos = New System.Windows.Forms.GroupBox()
        Me.CBOtrosTipo = New System.Windows.Forms.ComboBox()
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
        'TableLayoutPanel1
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
        Me.TableLayoutPanel1.TabIndex = 1
        'Panel5
        Me.Panel5.Controls.Add(Me.DG4)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(395, 360)
        Me.Panel5.Name = "Panel5"
        Me.TableLayoutPanel1.SetRowSpan(Me.Panel5, 2)
        Me.Panel5.Size = New System.Drawing.Size(386, 298)
        Me.Panel5.TabIndex = 10
        'DG4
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
        'Panel1
        Me.Panel1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.TableLayoutPanel1.SetColumnSpan(Me.Panel1, 3)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.TxMateriaActiva)
        Me.Panel1.Controls.Add(Me.TxAlumnoActivo)
        Me.Panel1.Controls.Add(Me.Label21)
        Me.Panel1.Controls.Add(Me.Label18)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.TxMatrizLibroFolio)
        Me.Panel1.Controls.Add(Me.BtnConstancias)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.LBOrigen)
        Me.Panel1.Controls.Add(Me.LBDNI)
        Me.Panel1.Controls.Add(Me.CBAlumnos)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.TxFilDNI)
        Me.Panel1.Controls.Add(Me.LBCarrera)
        Me.Panel1.Controls.Add(Me.CBCarreras)
        Me.Panel1.Controls.Add(Me.BtnCerrar)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(978, 49)
        Me.Panel1.TabIndex = 0
        'Button1
        Me.Button1.ForeColor = System.Drawing.Color.Red
        Me.Button1.Location = New System.Drawing.Point(123, 18)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(18, 22)
        Me.Button1.TabIndex = 45
        Me.Button1.Text = "?"
        Me.Button1.UseVisualStyleBackColor = True
        'TxMateriaActiva
        Me.TxMateriaActiva.BackColor = System.Drawing.SystemColors.HotTrack
        Me.TxMateriaActiva.ForeColor = System.Drawing.Color.White
        Me.TxMateriaActiva.Location = New System.Drawing.Point(420, 28)
        Me.TxMateriaActiva.Name = "TxMateriaActiva"
        Me.TxMateriaActiva.Size = New System.Drawing.Size(240, 20)
        Me.TxMateriaActiva.TabIndex = 44
        Me.TxMateriaActiva.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'TxAlumnoActivo
        Me.TxAlumnoActivo.BackColor = System.Drawing.Color.Blue
        Me.TxAlumnoActivo.ForeColor = System.Drawing.Color.White
        Me.TxAlumnoActivo.Location = New System.Drawing.Point(420, 3)
        Me.TxAlumnoActivo.Name = "TxAlumnoActivo"
        Me.TxAlumnoActivo.Size = New System.Drawing.Size(240, 20)
        Me.TxAlumnoActivo.TabIndex = 43
        Me.TxAlumnoActivo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'Label21
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label21.Location = New System.Drawing.Point(380, 29)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(38, 15)
        Me.Label21.TabIndex = 42
        Me.Label21.Text = "MAT.:"
        'Label18
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label18.Location = New System.Drawing.Point(380, 8)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(27, 15)
        Me.Label18.TabIndex = 41
        Me.Label18.Text = "AL.:"
        'Label11
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label11.Location = New System.Drawing.Point(666, 27)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(44, 15)
        Me.Label11.TabIndex = 40
        Me.Label11.Text = "Origen"
        'Label7
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(666, 8)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(31, 15)
        Me.Label7.TabIndex = 39
        Me.Label7.Text = "DNI:"
        'TxMatrizLibroFolio
        Me.TxMatrizLibroFolio.Location = New System.Drawing.Point(790, 26)
        Me.TxMatrizLibroFolio.Name = "TxMatrizLibroFolio"
        Me.TxMatrizLibroFolio.Size = New System.Drawing.Size(85, 20)
        Me.TxMatrizLibroFolio.TabIndex = 38
        Me.TxMatrizLibroFolio.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'BtnConstancias
        Me.BtnConstancias.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnConstancias.Image = CType(resources.GetObject("BtnConstancias.Image"), System.Drawing.Image)
        Me.BtnConstancias.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnConstancias.Location = New System.Drawing.Point(879, 6)
        Me.BtnConstancias.Name = "BtnConstancias"
        Me.BtnConstancias.Size = New System.Drawing.Size(47, 42)
        Me.BtnConstancias.TabIndex = 37
        Me.BtnConstancias.Text = "Const."
        Me.BtnConstancias.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnConstancias.UseVisualStyleBackColor = True
        'Label4
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Navy
        Me.Label4.Location = New System.Drawing.Point(790, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(86, 13)
        Me.Label4.TabIndex = 36
        Me.Label4.Text = "Matriz Libro-Folio"
        'LBOrigen
        Me.LBOrigen.AutoSize = True
        Me.LBOrigen.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.LBOrigen.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBOrigen.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LBOrigen.Location = New System.Drawing.Point(715, 27)
        Me.LBOrigen.Name = "LBOrigen"
        Me.LBOrigen.Size = New System.Drawing.Size(16, 15)
        Me.LBOrigen.TabIndex = 35
        Me.LBOrigen.Text = "..."
        'LBDNI
        Me.LBDNI.AutoSize = True
        Me.LBDNI.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.LBDNI.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBDNI.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LBDNI.Location = New System.Drawing.Point(707, 8)
        Me.LBDNI.Name = "LBDNI"
        Me.LBDNI.Size = New System.Drawing.Size(19, 15)
        Me.LBDNI.TabIndex = 34
        Me.LBDNI.Text = "..."
        'CBAlumnos
        Me.CBAlumnos.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBAlumnos.FormattingEnabled = True
        Me.CBAlumnos.Location = New System.Drawing.Point(147, 18)
        Me.CBAlumnos.Name = "CBAlumnos"
        Me.CBAlumnos.Size = New System.Drawing.Size(154, 24)
        Me.CBAlumnos.TabIndex = 29
        'Label3
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(314, 3)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(45, 13)
        Me.Label3.TabIndex = 28
        Me.Label3.Text = "Por DNI"
        'Label2
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(162, 3)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(116, 13)
        Me.Label2.TabIndex = 27
        Me.Label2.Text = "Por Apellido y Nombres"
        'TxFilDNI
        Me.TxFilDNI.Location = New System.Drawing.Point(307, 20)
        Me.TxFilDNI.Name = "TxFilDNI"
        Me.TxFilDNI.Size = New System.Drawing.Size(67, 20)
        Me.TxFilDNI.TabIndex = 26
        Me.TxFilDNI.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'LBCarrera
        Me.LBCarrera.AutoSize = True
        Me.LBCarrera.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LBCarrera.Location = New System.Drawing.Point(9, 3)
        Me.LBCarrera.Name = "LBCarrera"
        Me.LBCarrera.Size = New System.Drawing.Size(46, 13)
        Me.LBCarrera.TabIndex = 21
        Me.LBCarrera.Text = "Carreras"
        'CBCarreras
        Me.CBCarreras.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBCarreras.FormattingEnabled = True
        Me.CBCarreras.Location = New System.Drawing.Point(9, 18)
        Me.CBCarreras.Name = "CBCarreras"
        Me.CBCarreras.Size = New System.Drawing.Size(108, 24)
        Me.CBCarreras.TabIndex = 20
        'BtnCerrar
        Me.BtnCerrar.ForeColor = System.Drawing.Color.Red
        Me.BtnCerrar.Location = New System.Drawing.Point(930, 6)
        Me.BtnCerrar.Name = "BtnCerrar"
        Me.BtnCerrar.Size = New System.Drawing.Size(44, 33)
        Me.BtnCerrar.TabIndex = 18
        Me.BtnCerrar.Text = "Cerrar"
        Me.BtnCerrar.UseVisualStyleBackColor = True
        'Panel3
        Me.Panel3.Controls.Add(Me.DG2)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(395, 58)
        Me.Panel3.Name = "Panel3"
        Me.TableLayoutPanel1.SetRowSpan(Me.Panel3, 2)
        Me.Panel3.Size = New System.Drawing.Size(386, 296)
        Me.Panel3.TabIndex = 5
        'DG2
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
        'Panel2
        Me.Panel2.Controls.Add(Me.DG1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 58)
        Me.Panel2.Name = "Panel2"
        Me.TableLayoutPanel1.SetRowSpan(Me.Panel2, 2)
        Me.Panel2.Size = New System.Drawing.Size(386, 296)
        Me.Panel2.TabIndex = 8
        'DG1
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
        'Panel4
        Me.Panel4.Controls.Add(Me.DG3)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(3, 360)
        Me.Panel4.Name = "Panel4"
        Me.TableLayoutPanel1.SetRowSpan(Me.Panel4, 2)
        Me.Panel4.Size = New System.Drawing.Size(386, 298)
        Me.Panel4.TabIndex = 9
        'DG3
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
        'Panel10
        Me.Panel10.Controls.Add(Me.Button2)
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
        'Button2
        Me.Button2.ForeColor = System.Drawing.Color.Red
        Me.Button2.Location = New System.Drawing.Point(115, 506)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(71, 33)
        Me.Button2.TabIndex = 19
        Me.Button2.Text = "Actualizar"
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Visible = False
        'GBoxSituacionAca
        Me.GBoxSituacionAca.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.GBoxSituacionAca.Controls.Add(Me.TxNotaDefinitiva)
        Me.GBoxSituacionAca.Controls.Add(Me.Label12)
        Me.GBoxSituacionAca.Controls.Add(Me.TxSitAcademica)
        Me.GBoxSituacionAca.Controls.Add(Me.Label14)
        Me.GBoxSituacionAca.ForeColor = System.Drawing.Color.Navy
        Me.GBoxSituacionAca.Location = New System.Drawing.Point(6, 415)
        Me.GBoxSituacionAca.Name = "GBoxSituacionAca"
        Me.GBoxSituacionAca.Size = New System.Drawing.Size(182, 85)
        Me.GBoxSituacionAca.TabIndex = 17
        Me.GBoxSituacionAca.TabStop = False
        Me.GBoxSituacionAca.Text = "SITUACIÓN y Cierre. Informativo"
        'TxNotaDefinitiva
        Me.TxNotaDefinitiva.Location = New System.Drawing.Point(106, 59)
        Me.TxNotaDefinitiva.Name = "TxNotaDefinitiva"
        Me.TxNotaDefinitiva.ReadOnly = True
        Me.TxNotaDefinitiva.Size = New System.Drawing.Size(29, 20)
        Me.TxNotaDefinitiva.TabIndex = 11
        Me.TxNotaDefinitiva.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'Label12
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.Navy
        Me.Label12.Location = New System.Drawing.Point(8, 58)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(92, 13)
        Me.Label12.TabIndex = 7
        Me.Label12.Text = "Nota DEFINITIVA"
        'TxSitAcademica
        Me.TxSitAcademica.BackColor = System.Drawing.Color.Blue
        Me.TxSitAcademica.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxSitAcademica.ForeColor = System.Drawing.Color.White
        Me.TxSitAcademica.Location = New System.Drawing.Point(4, 34)
        Me.TxSitAcademica.Name = "TxSitAcademica"
        Me.TxSitAcademica.ReadOnly = True
        Me.TxSitAcademica.Size = New System.Drawing.Size(173, 21)
        Me.TxSitAcademica.TabIndex = 12
        Me.TxSitAcademica.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'Label14
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.Color.Navy
        Me.Label14.Location = New System.Drawing.Point(4, 17)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(107, 13)
        Me.Label14.TabIndex = 9
        Me.Label14.Text = "Situación Académica"
        'GBoxOtrosTipos
        Me.GBoxOtrosTipos.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.GBoxOtrosTipos.Controls.Add(Me.CBOtrosTipo)
        Me.GBoxOtrosTipos.Controls.Add(Me.TxOtrosNota)
        Me.GBoxOtrosTipos.Controls.Add(Me.Label13)
        Me.GBoxOtrosTipos.ForeColor = System.Drawing.Color.Navy
        Me.GBoxOtrosTipos.Location = New System.Drawing.Point(6, 238)
        Me.GBoxOtrosTipos.Name = "GBoxOtrosTipos"
        Me.GBoxOtrosTipos.Size = New System.Drawing.Size(182, 85)
        Me.GBoxOtrosTipos.TabIndex = 13
        Me.GBoxOtrosTipos.TabStop = False
        Me.GBoxOtrosTipos.Text = "Otros tipos de ACREDITACIÓN"
        'CBOtrosTipo
        Me.CBOtrosTipo.FormattingEnabled = True
        Me.CBOtrosTipo.Location = New System.Drawing.Point(12, 19)
        Me.CBOtrosTipo.Name = "CBOtrosTipo"
        Me.CBOtrosTipo.Size = New System.Drawing.Size(155, 21)
        Me.CBOtrosTipo.TabIndex = 9
        'TxOtrosNota
        Me.TxOtrosNota.Location = New System.Drawing.Point(138, 48)
        Me.TxOtrosNota.Name = "TxOtrosNota"
        Me.TxOtrosNota.Size = New System.Drawing.Size(29, 20)
        Me.TxOtrosNota.TabIndex = 11
        Me.TxOtrosNota.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'Label13
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.Color.Navy
        Me.Label13.Location = New System.Drawing.Point(15, 55)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(107, 13)
        Me.Label13.TabIndex = 8
        Me.Label13.Text = "Nota (dato requerido)"
        'GBoxCorrelatividades
        Me.GBoxCorrelatividades.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.GBoxCorrelatividades.Controls.Add(Me.CBMRequeridas)
        Me.GBoxCorrelatividades.Controls.Add(Me.Label19)
        Me.GBoxCorrelatividades.Controls.Add(Me.Label20)
        Me.GBoxCorrelatividades.Controls.Add(Me.CBImpactaEn)
        Me.GBoxCorrelatividades.ForeColor = System.Drawing.Color.Navy
        Me.GBoxCorrelatividades.Location = New System.Drawing.Point(6, 329)
        Me.GBoxCorrelatividades.Name = "GBoxCorrelatividades"
        Me.GBoxCorrelatividades.Size = New System.Drawing.Size(182, 80)
        Me.GBoxCorrelatividades.TabIndex = 16
        Me.GBoxCorrelatividades.TabStop = False
        Me.GBoxCorrelatividades.Text = "CORRELATIVIDADES. Inf."
        'CBMRequeridas
        Me.CBMRequeridas.FormattingEnabled = True
        Me.CBMRequeridas.Location = New System.Drawing.Point(65, 19)
        Me.CBMRequeridas.Name = "CBMRequeridas"
        Me.CBMRequeridas.Size = New System.Drawing.Size(115, 21)
        Me.CBMRequeridas.TabIndex = 12
        Me.CBMRequeridas.Text = "Materias Requeridas"
        'Label19
        Me.Label19.AutoSize = True
        Me.Label19.ForeColor = System.Drawing.Color.Navy
        Me.Label19.Location = New System.Drawing.Point(0, 49)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(63, 13)
        Me.Label19.TabIndex = 14
        Me.Label19.Text = "Impacta en:"
        'Label20
        Me.Label20.AutoSize = True
        Me.Label20.ForeColor = System.Drawing.Color.Navy
        Me.Label20.Location = New System.Drawing.Point(0, 22)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(53, 13)
        Me.Label20.TabIndex = 15
        Me.Label20.Text = "Requiere:"
        'CBImpactaEn
        Me.CBImpactaEn.FormattingEnabled = True
        Me.CBImpactaEn.Location = New System.Drawing.Point(65, 46)
        Me.CBImpactaEn.Name = "CBImpactaEn"
        Me.CBImpactaEn.Size = New System.Drawing.Size(115, 21)
        Me.CBImpactaEn.TabIndex = 13
        Me.CBImpactaEn.Text = "Impacta en"
        'GBoxFinal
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
        'TxFinalLibro
        Me.TxFinalLibro.Location = New System.Drawing.Point(49, 19)
        Me.TxFinalLibro.Name = "TxFinalLibro"
        Me.TxFinalLibro.Size = New System.Drawing.Size(37, 20)
        Me.TxFinalLibro.TabIndex = 7
        'Label15
        Me.Label15.AutoSize = True
        Me.Label15.ForeColor = System.Drawing.Color.Navy
        Me.Label15.Location = New System.Drawing.Point(49, 77)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(70, 13)
        Me.Label15.TabIndex = 11
        Me.Label15.Text = "entero 0 a 10"
        'TxFinalNota
        Me.TxFinalNota.Location = New System.Drawing.Point(130, 74)
        Me.TxFinalNota.Name = "TxFinalNota"
        Me.TxFinalNota.Size = New System.Drawing.Size(29, 20)
        Me.TxFinalNota.TabIndex = 10
        Me.TxFinalNota.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'Label8
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.Navy
        Me.Label8.Location = New System.Drawing.Point(10, 19)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(30, 13)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "Libro"
        'Label17
        Me.Label17.AutoSize = True
        Me.Label17.ForeColor = System.Drawing.Color.Navy
        Me.Label17.Location = New System.Drawing.Point(10, 77)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(33, 13)
        Me.Label17.TabIndex = 6
        Me.Label17.Text = "Nota:"
        'TxFinalFolio
        Me.TxFinalFolio.Location = New System.Drawing.Point(130, 19)
        Me.TxFinalFolio.Name = "TxFinalFolio"
        Me.TxFinalFolio.Size = New System.Drawing.Size(37, 20)
        Me.TxFinalFolio.TabIndex = 8
        'Label10
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.Navy
        Me.Label10.Location = New System.Drawing.Point(93, 22)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(29, 13)
        Me.Label10.TabIndex = 5
        Me.Label10.Text = "Folio"
        'TxFinalFecha
        Me.TxFinalFecha.Location = New System.Drawing.Point(49, 45)
        Me.TxFinalFecha.Name = "TxFinalFecha"
        Me.TxFinalFecha.Size = New System.Drawing.Size(75, 20)
        Me.TxFinalFecha.TabIndex = 9
        Me.TxFinalFecha.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'Label9
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.Navy
        Me.Label9.Location = New System.Drawing.Point(10, 48)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(37, 13)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = "Fecha"
        'GBoxCursada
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
        'TxAnioCursada
        Me.TxAnioCursada.Location = New System.Drawing.Point(96, 19)
        Me.TxAnioCursada.Name = "TxAnioCursada"
        Me.TxAnioCursada.ReadOnly = True
        Me.TxAnioCursada.Size = New System.Drawing.Size(52, 20)
        Me.TxAnioCursada.TabIndex = 0
        Me.TxAnioCursada.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'LBC2
        Me.LBC2.AutoSize = True
        Me.LBC2.ForeColor = System.Drawing.Color.Navy
        Me.LBC2.Location = New System.Drawing.Point(100, 69)
        Me.LBC2.Name = "LBC2"
        Me.LBC2.Size = New System.Drawing.Size(21, 13)
        Me.LBC2.TabIndex = 7
        Me.LBC2.Text = "SC"
        'Label5
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Navy
        Me.Label5.Location = New System.Drawing.Point(15, 22)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(70, 13)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Año cursada:"
        'TxNotaC2
        Me.TxNotaC2.Location = New System.Drawing.Point(61, 66)
        Me.TxNotaC2.Name = "TxNotaC2"
        Me.TxNotaC2.Size = New System.Drawing.Size(29, 20)
        Me.TxNotaC2.TabIndex = 2
        Me.TxNotaC2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'Label16
        Me.Label16.AutoSize = True
        Me.Label16.ForeColor = System.Drawing.Color.Navy
        Me.Label16.Location = New System.Drawing.Point(21, 69)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(27, 13)
        Me.Label16.TabIndex = 2
        Me.Label16.Text = "2º C"
        'LBC1
        Me.LBC1.AutoSize = True
        Me.LBC1.ForeColor = System.Drawing.Color.Navy
        Me.LBC1.Location = New System.Drawing.Point(98, 43)
        Me.LBC1.Name = "LBC1"
        Me.LBC1.Size = New System.Drawing.Size(21, 13)
        Me.LBC1.TabIndex = 6
        Me.LBC1.Text = "SC"
        'CHCursadaAcre
        Me.CHCursadaAcre.AutoSize = True
        Me.CHCursadaAcre.ForeColor = System.Drawing.Color.Navy
        Me.CHCursadaAcre.Location = New System.Drawing.Point(23, 90)
        Me.CHCursadaAcre.Name = "CHCursadaAcre"
        Me.CHCursadaAcre.Size = New System.Drawing.Size(114, 17)
        Me.CHCursadaAcre.TabIndex = 5
        Me.CHCursadaAcre.Text = "Cursada Aprobada"
        Me.CHCursadaAcre.UseVisualStyleBackColor = True
        'TxNotaC1
        Me.TxNotaC1.Location = New System.Drawing.Point(59, 40)
        Me.TxNotaC1.Name = "TxNotaC1"
        Me.TxNotaC1.Size = New System.Drawing.Size(29, 20)
        Me.TxNotaC1.TabIndex = 1
        Me.TxNotaC1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'Label6
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Navy
        Me.Label6.Location = New System.Drawing.Point(20, 43)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(27, 13)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "1º C"
        'FAlumnosNotasLMatriz
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 661)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.KeyPreview = True
        Me.Name = "FAlumnosNotasLMatriz"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Libro Matriz"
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
End Class
