Partial Class FFonoaudiologia
    Inherits FormNoValidaAlCerrar

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FFonoaudiologia))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.LBOrigen = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.LBAyuda = New System.Windows.Forms.Label()
        Me.BtnEnviarAEgresados = New System.Windows.Forms.Button()
        Me.BtnEliminarAlumno = New System.Windows.Forms.Button()
        Me.BtnDesactivarAlumno = New System.Windows.Forms.Button()
        Me.CHEgreso = New System.Windows.Forms.CheckBox()
        Me.TxFechaEgreso = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.TxHijos = New System.Windows.Forms.TextBox()
        Me.TxHsSemanales = New System.Windows.Forms.TextBox()
        Me.TxLugarOcupacion = New System.Windows.Forms.TextBox()
        Me.TxOcupacion = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.TxAnioEnsMedia = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.TxOtrosEstudios = New System.Windows.Forms.TextBox()
        Me.TxPciaEnsMedia = New System.Windows.Forms.TextBox()
        Me.TxEscEnsMedia = New System.Windows.Forms.TextBox()
        Me.TxTituloEnsMedia = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TxTelefonoLinea = New System.Windows.Forms.TextBox()
        Me.TxCelular = New System.Windows.Forms.TextBox()
        Me.TxLocalidad = New System.Windows.Forms.TextBox()
        Me.TxDomicilio = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.CBModifCarrera = New System.Windows.Forms.ComboBox()
        Me.BtnGuardaFoto = New System.Windows.Forms.Button()
        Me.BtnAgregarFoto = New System.Windows.Forms.Button()
        Me.TxCodCarrera = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.TxLugarDeNacimiento = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.TxCohorte = New System.Windows.Forms.TextBox()
        Me.PicFoto = New System.Windows.Forms.PictureBox()
        Me.TxNacionalidad = New System.Windows.Forms.TextBox()
        Me.TxEmail = New System.Windows.Forms.TextBox()
        Me.TxNroDocumento = New System.Windows.Forms.TextBox()
        Me.LBEdad = New System.Windows.Forms.Label()
        Me.TxFechaNacimiento = New System.Windows.Forms.TextBox()
        Me.TxApellidoyNombres = New System.Windows.Forms.TextBox()
        Me.LBLegajo = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.BtnQuitarFiltros = New System.Windows.Forms.Button()
        Me.BtnModificar = New System.Windows.Forms.Button()
        Me.BtnAgregarAlumno = New System.Windows.Forms.Button()
        Me.TxFilLegajo = New System.Windows.Forms.TextBox()
        Me.TxFilDocumento = New System.Windows.Forms.TextBox()
        Me.TxFilApYNom = New System.Windows.Forms.TextBox()
        Me.CBCohortes = New System.Windows.Forms.ComboBox()
        Me.CBCarreras = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LBListadoTitulo = New System.Windows.Forms.Label()
        Me.BtnCerrar = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.DGAlumnos = New System.Windows.Forms.DataGridView()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PicFoto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.DGAlumnos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 42.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 58.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel3, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 75.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(984, 661)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.LBOrigen)
        Me.Panel3.Controls.Add(Me.GroupBox5)
        Me.Panel3.Controls.Add(Me.GroupBox4)
        Me.Panel3.Controls.Add(Me.GroupBox3)
        Me.Panel3.Controls.Add(Me.GroupBox2)
        Me.Panel3.Controls.Add(Me.GroupBox1)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(416, 78)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(565, 580)
        Me.Panel3.TabIndex = 3
        '
        'LBOrigen
        '
        Me.LBOrigen.AutoSize = True
        Me.LBOrigen.ForeColor = System.Drawing.Color.Navy
        Me.LBOrigen.Location = New System.Drawing.Point(15, 558)
        Me.LBOrigen.Name = "LBOrigen"
        Me.LBOrigen.Size = New System.Drawing.Size(98, 13)
        Me.LBOrigen.TabIndex = 18
        Me.LBOrigen.Text = "Origen de la Carga:"
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.GroupBox5.Controls.Add(Me.LBAyuda)
        Me.GroupBox5.Controls.Add(Me.BtnEnviarAEgresados)
        Me.GroupBox5.Controls.Add(Me.BtnEliminarAlumno)
        Me.GroupBox5.Controls.Add(Me.BtnDesactivarAlumno)
        Me.GroupBox5.Controls.Add(Me.CHEgreso)
        Me.GroupBox5.Controls.Add(Me.TxFechaEgreso)
        Me.GroupBox5.Controls.Add(Me.Label32)
        Me.GroupBox5.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox5.Location = New System.Drawing.Point(8, 510)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(549, 45)
        Me.GroupBox5.TabIndex = 28
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Egresó"
        '
        'LBAyuda
        '
        Me.LBAyuda.AutoSize = True
        Me.LBAyuda.BackColor = System.Drawing.Color.White
        Me.LBAyuda.ForeColor = System.Drawing.Color.Red
        Me.LBAyuda.Location = New System.Drawing.Point(237, 12)
        Me.LBAyuda.Name = "LBAyuda"
        Me.LBAyuda.Size = New System.Drawing.Size(44, 13)
        Me.LBAyuda.TabIndex = 30
        Me.LBAyuda.Text = "AYUDA"
        '
        'BtnEnviarAEgresados
        '
        Me.BtnEnviarAEgresados.Location = New System.Drawing.Point(294, 4)
        Me.BtnEnviarAEgresados.Name = "BtnEnviarAEgresados"
        Me.BtnEnviarAEgresados.Size = New System.Drawing.Size(75, 36)
        Me.BtnEnviarAEgresados.TabIndex = 29
        Me.BtnEnviarAEgresados.Text = "Enviar a Egresados"
        Me.BtnEnviarAEgresados.UseVisualStyleBackColor = True
        '
        'BtnEliminarAlumno
        '
        Me.BtnEliminarAlumno.Location = New System.Drawing.Point(456, 4)
        Me.BtnEliminarAlumno.Name = "BtnEliminarAlumno"
        Me.BtnEliminarAlumno.Size = New System.Drawing.Size(84, 36)
        Me.BtnEliminarAlumno.TabIndex = 28
        Me.BtnEliminarAlumno.Text = "Eliminar de todo Registro"
        Me.BtnEliminarAlumno.UseVisualStyleBackColor = True
        '
        'BtnDesactivarAlumno
        '
        Me.BtnDesactivarAlumno.Location = New System.Drawing.Point(375, 4)
        Me.BtnDesactivarAlumno.Name = "BtnDesactivarAlumno"
        Me.BtnDesactivarAlumno.Size = New System.Drawing.Size(75, 36)
        Me.BtnDesactivarAlumno.TabIndex = 27
        Me.BtnDesactivarAlumno.Text = "Alumno/a NO Activo/a"
        Me.BtnDesactivarAlumno.UseVisualStyleBackColor = True
        '
        'CHEgreso
        '
        Me.CHEgreso.AutoSize = True
        Me.CHEgreso.Location = New System.Drawing.Point(168, 20)
        Me.CHEgreso.Name = "CHEgreso"
        Me.CHEgreso.Size = New System.Drawing.Size(59, 17)
        Me.CHEgreso.TabIndex = 26
        Me.CHEgreso.Text = "Egresó"
        Me.CHEgreso.UseVisualStyleBackColor = True
        '
        'TxFechaEgreso
        '
        Me.TxFechaEgreso.Location = New System.Drawing.Point(55, 20)
        Me.TxFechaEgreso.Name = "TxFechaEgreso"
        Me.TxFechaEgreso.Size = New System.Drawing.Size(100, 20)
        Me.TxFechaEgreso.TabIndex = 0
        Me.TxFechaEgreso.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(61, 4)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(73, 13)
        Me.Label32.TabIndex = 18
        Me.Label32.Text = "Fecha Egreso"
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.GroupBox4.Controls.Add(Me.TxHijos)
        Me.GroupBox4.Controls.Add(Me.TxHsSemanales)
        Me.GroupBox4.Controls.Add(Me.TxLugarOcupacion)
        Me.GroupBox4.Controls.Add(Me.TxOcupacion)
        Me.GroupBox4.Controls.Add(Me.Label27)
        Me.GroupBox4.Controls.Add(Me.Label25)
        Me.GroupBox4.Controls.Add(Me.Label26)
        Me.GroupBox4.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox4.Location = New System.Drawing.Point(8, 450)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(549, 50)
        Me.GroupBox4.TabIndex = 23
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Ocupación"
        '
        'TxHijos
        '
        Me.TxHijos.Location = New System.Drawing.Point(485, 22)
        Me.TxHijos.Name = "TxHijos"
        Me.TxHijos.Size = New System.Drawing.Size(47, 20)
        Me.TxHijos.TabIndex = 3
        Me.TxHijos.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxHsSemanales
        '
        Me.TxHsSemanales.Location = New System.Drawing.Point(429, 22)
        Me.TxHsSemanales.Name = "TxHsSemanales"
        Me.TxHsSemanales.Size = New System.Drawing.Size(50, 20)
        Me.TxHsSemanales.TabIndex = 2
        Me.TxHsSemanales.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxLugarOcupacion
        '
        Me.TxLugarOcupacion.Location = New System.Drawing.Point(281, 22)
        Me.TxLugarOcupacion.Name = "TxLugarOcupacion"
        Me.TxLugarOcupacion.Size = New System.Drawing.Size(142, 20)
        Me.TxLugarOcupacion.TabIndex = 1
        '
        'TxOcupacion
        '
        Me.TxOcupacion.Location = New System.Drawing.Point(10, 22)
        Me.TxOcupacion.Name = "TxOcupacion"
        Me.TxOcupacion.Size = New System.Drawing.Size(265, 20)
        Me.TxOcupacion.TabIndex = 0
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(490, 6)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(30, 13)
        Me.Label27.TabIndex = 20
        Me.Label27.Text = "Hijos"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(287, 8)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(104, 13)
        Me.Label25.TabIndex = 18
        Me.Label25.Text = "Lugar de Ocupación"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(430, 6)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(47, 13)
        Me.Label26.TabIndex = 19
        Me.Label26.Text = "Hs.Sem."
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.GroupBox3.Controls.Add(Me.TxAnioEnsMedia)
        Me.GroupBox3.Controls.Add(Me.Label28)
        Me.GroupBox3.Controls.Add(Me.TxOtrosEstudios)
        Me.GroupBox3.Controls.Add(Me.TxPciaEnsMedia)
        Me.GroupBox3.Controls.Add(Me.TxEscEnsMedia)
        Me.GroupBox3.Controls.Add(Me.TxTituloEnsMedia)
        Me.GroupBox3.Controls.Add(Me.Label20)
        Me.GroupBox3.Controls.Add(Me.Label21)
        Me.GroupBox3.Controls.Add(Me.Label22)
        Me.GroupBox3.Controls.Add(Me.Label23)
        Me.GroupBox3.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox3.Location = New System.Drawing.Point(8, 298)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(549, 145)
        Me.GroupBox3.TabIndex = 22
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Estudios"
        '
        'TxAnioEnsMedia
        '
        Me.TxAnioEnsMedia.Location = New System.Drawing.Point(453, 59)
        Me.TxAnioEnsMedia.Name = "TxAnioEnsMedia"
        Me.TxAnioEnsMedia.Size = New System.Drawing.Size(79, 20)
        Me.TxAnioEnsMedia.TabIndex = 3
        Me.TxAnioEnsMedia.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(453, 43)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(62, 13)
        Me.Label28.TabIndex = 25
        Me.Label28.Text = "Año Egreso"
        '
        'TxOtrosEstudios
        '
        Me.TxOtrosEstudios.Location = New System.Drawing.Point(10, 102)
        Me.TxOtrosEstudios.Multiline = True
        Me.TxOtrosEstudios.Name = "TxOtrosEstudios"
        Me.TxOtrosEstudios.Size = New System.Drawing.Size(522, 35)
        Me.TxOtrosEstudios.TabIndex = 4
        '
        'TxPciaEnsMedia
        '
        Me.TxPciaEnsMedia.Location = New System.Drawing.Point(262, 59)
        Me.TxPciaEnsMedia.Name = "TxPciaEnsMedia"
        Me.TxPciaEnsMedia.Size = New System.Drawing.Size(185, 20)
        Me.TxPciaEnsMedia.TabIndex = 2
        '
        'TxEscEnsMedia
        '
        Me.TxEscEnsMedia.Location = New System.Drawing.Point(10, 59)
        Me.TxEscEnsMedia.Name = "TxEscEnsMedia"
        Me.TxEscEnsMedia.Size = New System.Drawing.Size(246, 20)
        Me.TxEscEnsMedia.TabIndex = 1
        '
        'TxTituloEnsMedia
        '
        Me.TxTituloEnsMedia.Location = New System.Drawing.Point(135, 13)
        Me.TxTituloEnsMedia.Name = "TxTituloEnsMedia"
        Me.TxTituloEnsMedia.Size = New System.Drawing.Size(397, 20)
        Me.TxTituloEnsMedia.TabIndex = 0
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(10, 16)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(123, 13)
        Me.Label20.TabIndex = 13
        Me.Label20.Text = "Título Enseñanza Media"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(10, 43)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(148, 13)
        Me.Label21.TabIndex = 14
        Me.Label21.Text = "Escuela de Enseñanza Media"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(267, 43)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(180, 13)
        Me.Label22.TabIndex = 15
        Me.Label22.Text = "Provincia Escuela Enseñanza Media"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(10, 86)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(284, 13)
        Me.Label23.TabIndex = 16
        Me.Label23.Text = "Otros estudios formales o informales. Si incompletos aclarar"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.GroupBox2.Controls.Add(Me.TxTelefonoLinea)
        Me.GroupBox2.Controls.Add(Me.TxCelular)
        Me.GroupBox2.Controls.Add(Me.TxLocalidad)
        Me.GroupBox2.Controls.Add(Me.TxDomicilio)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Controls.Add(Me.Label18)
        Me.GroupBox2.Controls.Add(Me.Label19)
        Me.GroupBox2.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox2.Location = New System.Drawing.Point(8, 198)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(549, 90)
        Me.GroupBox2.TabIndex = 21
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Comunicación"
        '
        'TxTelefonoLinea
        '
        Me.TxTelefonoLinea.Location = New System.Drawing.Point(432, 61)
        Me.TxTelefonoLinea.Name = "TxTelefonoLinea"
        Me.TxTelefonoLinea.Size = New System.Drawing.Size(100, 20)
        Me.TxTelefonoLinea.TabIndex = 3
        Me.TxTelefonoLinea.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxCelular
        '
        Me.TxCelular.Location = New System.Drawing.Point(323, 61)
        Me.TxCelular.Name = "TxCelular"
        Me.TxCelular.Size = New System.Drawing.Size(100, 20)
        Me.TxCelular.TabIndex = 2
        Me.TxCelular.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxLocalidad
        '
        Me.TxLocalidad.Location = New System.Drawing.Point(10, 61)
        Me.TxLocalidad.Name = "TxLocalidad"
        Me.TxLocalidad.Size = New System.Drawing.Size(307, 20)
        Me.TxLocalidad.TabIndex = 1
        '
        'TxDomicilio
        '
        Me.TxDomicilio.Location = New System.Drawing.Point(84, 18)
        Me.TxDomicilio.Name = "TxDomicilio"
        Me.TxDomicilio.Size = New System.Drawing.Size(445, 20)
        Me.TxDomicilio.TabIndex = 0
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(10, 19)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(49, 13)
        Me.Label15.TabIndex = 8
        Me.Label15.Text = "Domicilio"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(10, 45)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(53, 13)
        Me.Label16.TabIndex = 9
        Me.Label16.Text = "Localidad"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(352, 45)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(39, 13)
        Me.Label18.TabIndex = 11
        Me.Label18.Text = "Celular"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(434, 45)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(95, 13)
        Me.Label19.TabIndex = 12
        Me.Label19.Text = "Teléfono de Línea"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.GroupBox1.Controls.Add(Me.Label30)
        Me.GroupBox1.Controls.Add(Me.CBModifCarrera)
        Me.GroupBox1.Controls.Add(Me.BtnGuardaFoto)
        Me.GroupBox1.Controls.Add(Me.BtnAgregarFoto)
        Me.GroupBox1.Controls.Add(Me.TxCodCarrera)
        Me.GroupBox1.Controls.Add(Me.Label24)
        Me.GroupBox1.Controls.Add(Me.TxLugarDeNacimiento)
        Me.GroupBox1.Controls.Add(Me.Label29)
        Me.GroupBox1.Controls.Add(Me.TxCohorte)
        Me.GroupBox1.Controls.Add(Me.PicFoto)
        Me.GroupBox1.Controls.Add(Me.TxNacionalidad)
        Me.GroupBox1.Controls.Add(Me.TxEmail)
        Me.GroupBox1.Controls.Add(Me.TxNroDocumento)
        Me.GroupBox1.Controls.Add(Me.LBEdad)
        Me.GroupBox1.Controls.Add(Me.TxFechaNacimiento)
        Me.GroupBox1.Controls.Add(Me.TxApellidoyNombres)
        Me.GroupBox1.Controls.Add(Me.LBLegajo)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox1.Location = New System.Drawing.Point(8, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(549, 185)
        Me.GroupBox1.TabIndex = 20
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Datos Identificatorios"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(331, 5)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(87, 13)
        Me.Label30.TabIndex = 52
        Me.Label30.Text = "Modificar Carrera"
        '
        'CBModifCarrera
        '
        Me.CBModifCarrera.FormattingEnabled = True
        Me.CBModifCarrera.Location = New System.Drawing.Point(323, 21)
        Me.CBModifCarrera.Name = "CBModifCarrera"
        Me.CBModifCarrera.Size = New System.Drawing.Size(104, 21)
        Me.CBModifCarrera.TabIndex = 2
        '
        'BtnGuardaFoto
        '
        Me.BtnGuardaFoto.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnGuardaFoto.Image = CType(resources.GetObject("BtnGuardaFoto.Image"), System.Drawing.Image)
        Me.BtnGuardaFoto.Location = New System.Drawing.Point(512, 138)
        Me.BtnGuardaFoto.Name = "BtnGuardaFoto"
        Me.BtnGuardaFoto.Size = New System.Drawing.Size(31, 30)
        Me.BtnGuardaFoto.TabIndex = 50
        Me.ToolTip2.SetToolTip(Me.BtnGuardaFoto, "Guardar Foto")
        Me.BtnGuardaFoto.UseVisualStyleBackColor = True
        '
        'BtnAgregarFoto
        '
        Me.BtnAgregarFoto.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnAgregarFoto.Image = CType(resources.GetObject("BtnAgregarFoto.Image"), System.Drawing.Image)
        Me.BtnAgregarFoto.Location = New System.Drawing.Point(448, 138)
        Me.BtnAgregarFoto.Name = "BtnAgregarFoto"
        Me.BtnAgregarFoto.Size = New System.Drawing.Size(31, 30)
        Me.BtnAgregarFoto.TabIndex = 49
        Me.BtnAgregarFoto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.BtnAgregarFoto, "Buscar Foto en el dispositivo actual")
        Me.BtnAgregarFoto.UseVisualStyleBackColor = True
        '
        'TxCodCarrera
        '
        Me.TxCodCarrera.Location = New System.Drawing.Point(239, 21)
        Me.TxCodCarrera.Name = "TxCodCarrera"
        Me.TxCodCarrera.Size = New System.Drawing.Size(78, 20)
        Me.TxCodCarrera.TabIndex = 1
        Me.TxCodCarrera.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(239, 5)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(41, 13)
        Me.Label24.TabIndex = 23
        Me.Label24.Text = "Carrera"
        '
        'TxLugarDeNacimiento
        '
        Me.TxLugarDeNacimiento.Location = New System.Drawing.Point(303, 157)
        Me.TxLugarDeNacimiento.Name = "TxLugarDeNacimiento"
        Me.TxLugarDeNacimiento.Size = New System.Drawing.Size(124, 20)
        Me.TxLugarDeNacimiento.TabIndex = 8
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(239, 160)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(60, 13)
        Me.Label29.TabIndex = 21
        Me.Label29.Text = "Lugar Nac."
        '
        'TxCohorte
        '
        Me.TxCohorte.Location = New System.Drawing.Point(101, 128)
        Me.TxCohorte.Name = "TxCohorte"
        Me.TxCohorte.Size = New System.Drawing.Size(57, 20)
        Me.TxCohorte.TabIndex = 5
        Me.TxCohorte.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'PicFoto
        '
        Me.PicFoto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PicFoto.Location = New System.Drawing.Point(443, 3)
        Me.PicFoto.Name = "PicFoto"
        Me.PicFoto.Size = New System.Drawing.Size(100, 122)
        Me.PicFoto.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicFoto.TabIndex = 19
        Me.PicFoto.TabStop = False
        '
        'TxNacionalidad
        '
        Me.TxNacionalidad.Location = New System.Drawing.Point(101, 157)
        Me.TxNacionalidad.Name = "TxNacionalidad"
        Me.TxNacionalidad.Size = New System.Drawing.Size(132, 20)
        Me.TxNacionalidad.TabIndex = 7
        '
        'TxEmail
        '
        Me.TxEmail.Location = New System.Drawing.Point(115, 80)
        Me.TxEmail.Name = "TxEmail"
        Me.TxEmail.Size = New System.Drawing.Size(312, 20)
        Me.TxEmail.TabIndex = 4
        '
        'TxNroDocumento
        '
        Me.TxNroDocumento.Location = New System.Drawing.Point(121, 21)
        Me.TxNroDocumento.Name = "TxNroDocumento"
        Me.TxNroDocumento.Size = New System.Drawing.Size(108, 20)
        Me.TxNroDocumento.TabIndex = 0
        Me.TxNroDocumento.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LBEdad
        '
        Me.LBEdad.AutoSize = True
        Me.LBEdad.Location = New System.Drawing.Point(304, 130)
        Me.LBEdad.Name = "LBEdad"
        Me.LBEdad.Size = New System.Drawing.Size(16, 13)
        Me.LBEdad.TabIndex = 15
        Me.LBEdad.Text = "..."
        '
        'TxFechaNacimiento
        '
        Me.TxFechaNacimiento.Location = New System.Drawing.Point(183, 128)
        Me.TxFechaNacimiento.Name = "TxFechaNacimiento"
        Me.TxFechaNacimiento.Size = New System.Drawing.Size(78, 20)
        Me.TxFechaNacimiento.TabIndex = 6
        Me.TxFechaNacimiento.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxApellidoyNombres
        '
        Me.TxApellidoyNombres.Location = New System.Drawing.Point(13, 53)
        Me.TxApellidoyNombres.Name = "TxApellidoyNombres"
        Me.TxApellidoyNombres.Size = New System.Drawing.Size(414, 20)
        Me.TxApellidoyNombres.TabIndex = 3
        '
        'LBLegajo
        '
        Me.LBLegajo.AutoSize = True
        Me.LBLegajo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBLegajo.Location = New System.Drawing.Point(14, 130)
        Me.LBLegajo.Name = "LBLegajo"
        Me.LBLegajo.Size = New System.Drawing.Size(19, 15)
        Me.LBLegajo.TabIndex = 11
        Me.LBLegajo.Text = "..."
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(14, 110)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(82, 13)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Legajo Sistema:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(10, 35)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(97, 13)
        Me.Label8.TabIndex = 1
        Me.Label8.Text = "Apellido y Nombres"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(125, 5)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(85, 13)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "Nro. Documento"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(107, 110)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(44, 13)
        Me.Label10.TabIndex = 3
        Me.Label10.Text = "Cohorte"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(172, 110)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(108, 13)
        Me.Label11.TabIndex = 4
        Me.Label11.Text = "Fecha de Nacimiento"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(298, 110)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(35, 13)
        Me.Label12.TabIndex = 5
        Me.Label12.Text = "Edad:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(14, 160)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(69, 13)
        Me.Label13.TabIndex = 6
        Me.Label13.Text = "Nacionalidad"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(482, 128)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(28, 13)
        Me.Label17.TabIndex = 10
        Me.Label17.Text = "Foto"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(13, 85)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(94, 13)
        Me.Label14.TabIndex = 7
        Me.Label14.Text = "Correo Electrónico"
        '
        'Panel1
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.Panel1, 2)
        Me.Panel1.Controls.Add(Me.BtnQuitarFiltros)
        Me.Panel1.Controls.Add(Me.BtnModificar)
        Me.Panel1.Controls.Add(Me.BtnAgregarAlumno)
        Me.Panel1.Controls.Add(Me.TxFilLegajo)
        Me.Panel1.Controls.Add(Me.TxFilDocumento)
        Me.Panel1.Controls.Add(Me.TxFilApYNom)
        Me.Panel1.Controls.Add(Me.CBCohortes)
        Me.Panel1.Controls.Add(Me.CBCarreras)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.LBListadoTitulo)
        Me.Panel1.Controls.Add(Me.BtnCerrar)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(978, 69)
        Me.Panel1.TabIndex = 2
        '
        'BtnQuitarFiltros
        '
        Me.BtnQuitarFiltros.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnQuitarFiltros.Location = New System.Drawing.Point(565, 6)
        Me.BtnQuitarFiltros.Name = "BtnQuitarFiltros"
        Me.BtnQuitarFiltros.Size = New System.Drawing.Size(50, 42)
        Me.BtnQuitarFiltros.TabIndex = 17
        Me.BtnQuitarFiltros.Text = "Quitar Filtros"
        Me.BtnQuitarFiltros.UseVisualStyleBackColor = True
        '
        'BtnModificar
        '
        Me.BtnModificar.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnModificar.Location = New System.Drawing.Point(828, 6)
        Me.BtnModificar.Name = "BtnModificar"
        Me.BtnModificar.Size = New System.Drawing.Size(83, 43)
        Me.BtnModificar.TabIndex = 16
        Me.BtnModificar.Text = "Habilitar Modificación"
        Me.BtnModificar.UseVisualStyleBackColor = True
        '
        'BtnAgregarAlumno
        '
        Me.BtnAgregarAlumno.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnAgregarAlumno.Location = New System.Drawing.Point(621, 7)
        Me.BtnAgregarAlumno.Name = "BtnAgregarAlumno"
        Me.BtnAgregarAlumno.Size = New System.Drawing.Size(75, 42)
        Me.BtnAgregarAlumno.TabIndex = 15
        Me.BtnAgregarAlumno.Text = "Agregar (1) Alumno"
        Me.BtnAgregarAlumno.UseVisualStyleBackColor = True
        '
        'TxFilLegajo
        '
        Me.TxFilLegajo.Location = New System.Drawing.Point(465, 26)
        Me.TxFilLegajo.Name = "TxFilLegajo"
        Me.TxFilLegajo.Size = New System.Drawing.Size(94, 20)
        Me.TxFilLegajo.TabIndex = 14
        '
        'TxFilDocumento
        '
        Me.TxFilDocumento.Location = New System.Drawing.Point(382, 26)
        Me.TxFilDocumento.Name = "TxFilDocumento"
        Me.TxFilDocumento.Size = New System.Drawing.Size(77, 20)
        Me.TxFilDocumento.TabIndex = 13
        '
        'TxFilApYNom
        '
        Me.TxFilApYNom.Location = New System.Drawing.Point(234, 25)
        Me.TxFilApYNom.Name = "TxFilApYNom"
        Me.TxFilApYNom.Size = New System.Drawing.Size(142, 20)
        Me.TxFilApYNom.TabIndex = 12
        '
        'CBCohortes
        '
        Me.CBCohortes.FormattingEnabled = True
        Me.CBCohortes.Location = New System.Drawing.Point(130, 25)
        Me.CBCohortes.Name = "CBCohortes"
        Me.CBCohortes.Size = New System.Drawing.Size(86, 21)
        Me.CBCohortes.TabIndex = 11
        '
        'CBCarreras
        '
        Me.CBCarreras.FormattingEnabled = True
        Me.CBCarreras.Location = New System.Drawing.Point(9, 25)
        Me.CBCarreras.Name = "CBCarreras"
        Me.CBCarreras.Size = New System.Drawing.Size(104, 21)
        Me.CBCarreras.TabIndex = 10
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Navy
        Me.Label6.Location = New System.Drawing.Point(473, 10)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(57, 13)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "Ir a Legajo"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Navy
        Me.Label5.Location = New System.Drawing.Point(379, 10)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(80, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Ir a Documento"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Navy
        Me.Label4.Location = New System.Drawing.Point(231, 6)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(135, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Filtro por Apellido y Nombre"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(129, 6)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(87, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Filtro por Cohorte"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(18, 6)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(84, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Filtro por Carrera"
        '
        'LBListadoTitulo
        '
        Me.LBListadoTitulo.AutoSize = True
        Me.LBListadoTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBListadoTitulo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LBListadoTitulo.Location = New System.Drawing.Point(98, 50)
        Me.LBListadoTitulo.Name = "LBListadoTitulo"
        Me.LBListadoTitulo.Size = New System.Drawing.Size(150, 17)
        Me.LBListadoTitulo.TabIndex = 3
        Me.LBListadoTitulo.Text = "Listado de Alumnos"
        '
        'BtnCerrar
        '
        Me.BtnCerrar.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnCerrar.Location = New System.Drawing.Point(917, 6)
        Me.BtnCerrar.Name = "BtnCerrar"
        Me.BtnCerrar.Size = New System.Drawing.Size(58, 42)
        Me.BtnCerrar.TabIndex = 1
        Me.BtnCerrar.Text = "Cerrar Ventana"
        Me.BtnCerrar.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.DGAlumnos)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 78)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(407, 580)
        Me.Panel2.TabIndex = 1
        '
        'DGAlumnos
        '
        Me.DGAlumnos.AllowUserToAddRows = False
        Me.DGAlumnos.AllowUserToDeleteRows = False
        Me.DGAlumnos.BackgroundColor = System.Drawing.SystemColors.ActiveCaption
        Me.DGAlumnos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGAlumnos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGAlumnos.Location = New System.Drawing.Point(0, 0)
        Me.DGAlumnos.Name = "DGAlumnos"
        Me.DGAlumnos.ReadOnly = True
        Me.DGAlumnos.RowHeadersVisible = False
        Me.DGAlumnos.Size = New System.Drawing.Size(407, 580)
        Me.DGAlumnos.TabIndex = 1
        '
        'FFonoaudiologia
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 661)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.KeyPreview = True
        Me.Name = "FFonoaudiologia"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Datos de Alumnos"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PicFoto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        CType(Me.DGAlumnos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
