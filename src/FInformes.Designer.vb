<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FInformes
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
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FInformes))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.DGGral = New System.Windows.Forms.DataGridView()
        Me.DGConceptosYValores = New System.Windows.Forms.DataGridView()
        Me.cConceptos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cValores = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cTilde = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.BtnPadron = New System.Windows.Forms.Button()
        Me.LBRegistros = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CBCarreras = New System.Windows.Forms.ComboBox()
        Me.BtnInactivosXCarrera = New System.Windows.Forms.Button()
        Me.BtnPosiblesEgresados = New System.Windows.Forms.Button()
        Me.BtnInactivos = New System.Windows.Forms.Button()
        Me.PicAExcel = New System.Windows.Forms.PictureBox()
        Me.BtnAlumnosDosCarreras = New System.Windows.Forms.Button()
        Me.BtnMAprobadasXCarreraYCohorte = New System.Windows.Forms.Button()
        Me.BtnMateriasAprobXCarrera = New System.Windows.Forms.Button()
        Me.BtnCerrar = New System.Windows.Forms.Button()
        Me.BtnLocalidadXCarrera = New System.Windows.Forms.Button()
        Me.BtnEdadesXCarrera = New System.Windows.Forms.Button()
        Me.BtnEgresadosXCarrera = New System.Windows.Forms.Button()
        Me.BtnMateriasXCarrera = New System.Windows.Forms.Button()
        Me.BtnAlumnosXCarrera = New System.Windows.Forms.Button()
        Me.BtnCarrerasTodas = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.DGGral, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGConceptosYValores, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.PicAExcel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 120.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(984, 661)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.DGGral)
        Me.Panel2.Controls.Add(Me.DGConceptosYValores)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 123)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(978, 535)
        Me.Panel2.TabIndex = 1
        '
        'DGGral
        '
        Me.DGGral.BackgroundColor = System.Drawing.SystemColors.ActiveCaption
        Me.DGGral.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGGral.Location = New System.Drawing.Point(101, 266)
        Me.DGGral.Name = "DGGral"
        Me.DGGral.Size = New System.Drawing.Size(240, 150)
        Me.DGGral.TabIndex = 1
        '
        'DGConceptosYValores
        '
        Me.DGConceptosYValores.AllowUserToAddRows = False
        Me.DGConceptosYValores.AllowUserToDeleteRows = False
        Me.DGConceptosYValores.BackgroundColor = System.Drawing.SystemColors.ActiveCaption
        Me.DGConceptosYValores.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGConceptosYValores.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cConceptos, Me.cValores, Me.cTilde})
        Me.DGConceptosYValores.Location = New System.Drawing.Point(61, 82)
        Me.DGConceptosYValores.Name = "DGConceptosYValores"
        Me.DGConceptosYValores.ReadOnly = True
        Me.DGConceptosYValores.RowHeadersVisible = False
        Me.DGConceptosYValores.Size = New System.Drawing.Size(295, 150)
        Me.DGConceptosYValores.TabIndex = 0
        '
        'cConceptos
        '
        Me.cConceptos.HeaderText = "Concepto"
        Me.cConceptos.Name = "cConceptos"
        Me.cConceptos.ReadOnly = True
        Me.cConceptos.Width = 150
        '
        'cValores
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.Format = "N0"
        DataGridViewCellStyle11.NullValue = Nothing
        Me.cValores.DefaultCellStyle = DataGridViewCellStyle11
        Me.cValores.HeaderText = "Valores"
        Me.cValores.Name = "cValores"
        Me.cValores.ReadOnly = True
        Me.cValores.Width = 70
        '
        'cTilde
        '
        Me.cTilde.HeaderText = "V-F"
        Me.cTilde.Name = "cTilde"
        Me.cTilde.ReadOnly = True
        Me.cTilde.Width = 40
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.BtnPadron)
        Me.Panel1.Controls.Add(Me.LBRegistros)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.CBCarreras)
        Me.Panel1.Controls.Add(Me.BtnInactivosXCarrera)
        Me.Panel1.Controls.Add(Me.BtnPosiblesEgresados)
        Me.Panel1.Controls.Add(Me.BtnInactivos)
        Me.Panel1.Controls.Add(Me.PicAExcel)
        Me.Panel1.Controls.Add(Me.BtnAlumnosDosCarreras)
        Me.Panel1.Controls.Add(Me.BtnMAprobadasXCarreraYCohorte)
        Me.Panel1.Controls.Add(Me.BtnMateriasAprobXCarrera)
        Me.Panel1.Controls.Add(Me.BtnCerrar)
        Me.Panel1.Controls.Add(Me.BtnLocalidadXCarrera)
        Me.Panel1.Controls.Add(Me.BtnEdadesXCarrera)
        Me.Panel1.Controls.Add(Me.BtnEgresadosXCarrera)
        Me.Panel1.Controls.Add(Me.BtnMateriasXCarrera)
        Me.Panel1.Controls.Add(Me.BtnAlumnosXCarrera)
        Me.Panel1.Controls.Add(Me.BtnCarrerasTodas)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(978, 114)
        Me.Panel1.TabIndex = 0
        '
        'BtnPadron
        '
        Me.BtnPadron.ForeColor = System.Drawing.Color.Navy
        Me.BtnPadron.Location = New System.Drawing.Point(431, 9)
        Me.BtnPadron.Name = "BtnPadron"
        Me.BtnPadron.Size = New System.Drawing.Size(77, 42)
        Me.BtnPadron.TabIndex = 33
        Me.BtnPadron.Text = "Alumnos Padrón"
        Me.BtnPadron.UseVisualStyleBackColor = True
        '
        'LBRegistros
        '
        Me.LBRegistros.AutoSize = True
        Me.LBRegistros.ForeColor = System.Drawing.Color.Navy
        Me.LBRegistros.Location = New System.Drawing.Point(475, 86)
        Me.LBRegistros.Name = "LBRegistros"
        Me.LBRegistros.Size = New System.Drawing.Size(13, 13)
        Me.LBRegistros.TabIndex = 0
        Me.LBRegistros.Text = "0"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(327, 55)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(97, 13)
        Me.Label1.TabIndex = 32
        Me.Label1.Text = "Seleccione Carrera"
        '
        'CBCarreras
        '
        Me.CBCarreras.FormattingEnabled = True
        Me.CBCarreras.Location = New System.Drawing.Point(324, 78)
        Me.CBCarreras.Name = "CBCarreras"
        Me.CBCarreras.Size = New System.Drawing.Size(130, 21)
        Me.CBCarreras.TabIndex = 31
        '
        'BtnInactivosXCarrera
        '
        Me.BtnInactivosXCarrera.ForeColor = System.Drawing.Color.Navy
        Me.BtnInactivosXCarrera.Location = New System.Drawing.Point(86, 57)
        Me.BtnInactivosXCarrera.Name = "BtnInactivosXCarrera"
        Me.BtnInactivosXCarrera.Size = New System.Drawing.Size(64, 42)
        Me.BtnInactivosXCarrera.TabIndex = 30
        Me.BtnInactivosXCarrera.Text = "Inactivos X Carrera"
        Me.BtnInactivosXCarrera.UseVisualStyleBackColor = True
        '
        'BtnPosiblesEgresados
        '
        Me.BtnPosiblesEgresados.ForeColor = System.Drawing.Color.Navy
        Me.BtnPosiblesEgresados.Location = New System.Drawing.Point(156, 57)
        Me.BtnPosiblesEgresados.Name = "BtnPosiblesEgresados"
        Me.BtnPosiblesEgresados.Size = New System.Drawing.Size(70, 42)
        Me.BtnPosiblesEgresados.TabIndex = 29
        Me.BtnPosiblesEgresados.Text = "Posibles Egresados"
        Me.BtnPosiblesEgresados.UseVisualStyleBackColor = True
        '
        'BtnInactivos
        '
        Me.BtnInactivos.ForeColor = System.Drawing.Color.Navy
        Me.BtnInactivos.Location = New System.Drawing.Point(232, 57)
        Me.BtnInactivos.Name = "BtnInactivos"
        Me.BtnInactivos.Size = New System.Drawing.Size(73, 42)
        Me.BtnInactivos.TabIndex = 28
        Me.BtnInactivos.Text = "Posibles Inactivos"
        Me.BtnInactivos.UseVisualStyleBackColor = True
        '
        'PicAExcel
        '
        Me.PicAExcel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PicAExcel.Image = CType(resources.GetObject("PicAExcel.Image"), System.Drawing.Image)
        Me.PicAExcel.Location = New System.Drawing.Point(882, 9)
        Me.PicAExcel.Name = "PicAExcel"
        Me.PicAExcel.Size = New System.Drawing.Size(35, 35)
        Me.PicAExcel.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicAExcel.TabIndex = 26
        Me.PicAExcel.TabStop = False
        '
        'BtnAlumnosDosCarreras
        '
        Me.BtnAlumnosDosCarreras.ForeColor = System.Drawing.Color.Navy
        Me.BtnAlumnosDosCarreras.Location = New System.Drawing.Point(324, 9)
        Me.BtnAlumnosDosCarreras.Name = "BtnAlumnosDosCarreras"
        Me.BtnAlumnosDosCarreras.Size = New System.Drawing.Size(84, 42)
        Me.BtnAlumnosDosCarreras.TabIndex = 9
        Me.BtnAlumnosDosCarreras.Text = "Alumnos Dos Carreras"
        Me.BtnAlumnosDosCarreras.UseVisualStyleBackColor = True
        '
        'BtnMAprobadasXCarreraYCohorte
        '
        Me.BtnMAprobadasXCarreraYCohorte.Enabled = False
        Me.BtnMAprobadasXCarreraYCohorte.ForeColor = System.Drawing.Color.Navy
        Me.BtnMAprobadasXCarreraYCohorte.Location = New System.Drawing.Point(671, 57)
        Me.BtnMAprobadasXCarreraYCohorte.Name = "BtnMAprobadasXCarreraYCohorte"
        Me.BtnMAprobadasXCarreraYCohorte.Size = New System.Drawing.Size(102, 42)
        Me.BtnMAprobadasXCarreraYCohorte.TabIndex = 8
        Me.BtnMAprobadasXCarreraYCohorte.Text = "M. Aprobadas X Carrera y Cohorte"
        Me.BtnMAprobadasXCarreraYCohorte.UseVisualStyleBackColor = True
        '
        'BtnMateriasAprobXCarrera
        '
        Me.BtnMateriasAprobXCarrera.Enabled = False
        Me.BtnMateriasAprobXCarrera.ForeColor = System.Drawing.Color.Navy
        Me.BtnMateriasAprobXCarrera.Location = New System.Drawing.Point(671, 9)
        Me.BtnMateriasAprobXCarrera.Name = "BtnMateriasAprobXCarrera"
        Me.BtnMateriasAprobXCarrera.Size = New System.Drawing.Size(83, 42)
        Me.BtnMateriasAprobXCarrera.TabIndex = 7
        Me.BtnMateriasAprobXCarrera.Text = "M. Aprobadas X Carrera"
        Me.BtnMateriasAprobXCarrera.UseVisualStyleBackColor = True
        '
        'BtnCerrar
        '
        Me.BtnCerrar.ForeColor = System.Drawing.Color.Navy
        Me.BtnCerrar.Location = New System.Drawing.Point(923, 9)
        Me.BtnCerrar.Name = "BtnCerrar"
        Me.BtnCerrar.Size = New System.Drawing.Size(50, 29)
        Me.BtnCerrar.TabIndex = 0
        Me.BtnCerrar.Text = "Cerrar"
        Me.BtnCerrar.UseVisualStyleBackColor = True
        '
        'BtnLocalidadXCarrera
        '
        Me.BtnLocalidadXCarrera.Enabled = False
        Me.BtnLocalidadXCarrera.ForeColor = System.Drawing.Color.Navy
        Me.BtnLocalidadXCarrera.Location = New System.Drawing.Point(779, 57)
        Me.BtnLocalidadXCarrera.Name = "BtnLocalidadXCarrera"
        Me.BtnLocalidadXCarrera.Size = New System.Drawing.Size(71, 42)
        Me.BtnLocalidadXCarrera.TabIndex = 6
        Me.BtnLocalidadXCarrera.Text = "Localidad X Carrera"
        Me.BtnLocalidadXCarrera.UseVisualStyleBackColor = True
        '
        'BtnEdadesXCarrera
        '
        Me.BtnEdadesXCarrera.Enabled = False
        Me.BtnEdadesXCarrera.ForeColor = System.Drawing.Color.Navy
        Me.BtnEdadesXCarrera.Location = New System.Drawing.Point(779, 9)
        Me.BtnEdadesXCarrera.Name = "BtnEdadesXCarrera"
        Me.BtnEdadesXCarrera.Size = New System.Drawing.Size(59, 42)
        Me.BtnEdadesXCarrera.TabIndex = 5
        Me.BtnEdadesXCarrera.Text = "Edades x Carrera"
        Me.BtnEdadesXCarrera.UseVisualStyleBackColor = True
        '
        'BtnEgresadosXCarrera
        '
        Me.BtnEgresadosXCarrera.ForeColor = System.Drawing.Color.Navy
        Me.BtnEgresadosXCarrera.Location = New System.Drawing.Point(9, 57)
        Me.BtnEgresadosXCarrera.Name = "BtnEgresadosXCarrera"
        Me.BtnEgresadosXCarrera.Size = New System.Drawing.Size(71, 42)
        Me.BtnEgresadosXCarrera.TabIndex = 4
        Me.BtnEgresadosXCarrera.Text = "Egresados x Carrerra"
        Me.BtnEgresadosXCarrera.UseVisualStyleBackColor = True
        '
        'BtnMateriasXCarrera
        '
        Me.BtnMateriasXCarrera.ForeColor = System.Drawing.Color.Navy
        Me.BtnMateriasXCarrera.Location = New System.Drawing.Point(74, 9)
        Me.BtnMateriasXCarrera.Name = "BtnMateriasXCarrera"
        Me.BtnMateriasXCarrera.Size = New System.Drawing.Size(59, 42)
        Me.BtnMateriasXCarrera.TabIndex = 3
        Me.BtnMateriasXCarrera.Text = "Materias x Carrera"
        Me.BtnMateriasXCarrera.UseVisualStyleBackColor = True
        '
        'BtnAlumnosXCarrera
        '
        Me.BtnAlumnosXCarrera.ForeColor = System.Drawing.Color.Navy
        Me.BtnAlumnosXCarrera.Location = New System.Drawing.Point(139, 9)
        Me.BtnAlumnosXCarrera.Name = "BtnAlumnosXCarrera"
        Me.BtnAlumnosXCarrera.Size = New System.Drawing.Size(59, 42)
        Me.BtnAlumnosXCarrera.TabIndex = 2
        Me.BtnAlumnosXCarrera.Text = "Alumnos x Carrera"
        Me.BtnAlumnosXCarrera.UseVisualStyleBackColor = True
        '
        'BtnCarrerasTodas
        '
        Me.BtnCarrerasTodas.ForeColor = System.Drawing.Color.Navy
        Me.BtnCarrerasTodas.Location = New System.Drawing.Point(9, 9)
        Me.BtnCarrerasTodas.Name = "BtnCarrerasTodas"
        Me.BtnCarrerasTodas.Size = New System.Drawing.Size(59, 42)
        Me.BtnCarrerasTodas.TabIndex = 1
        Me.BtnCarrerasTodas.Text = "Carreras Todas"
        Me.BtnCarrerasTodas.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.ForeColor = System.Drawing.Color.Navy
        Me.Button1.Location = New System.Drawing.Point(547, 9)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(77, 42)
        Me.Button1.TabIndex = 34
        Me.Button1.Text = "Desarrollo"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'FInformes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 661)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.KeyPreview = True
        Me.Name = "FInformes"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Informes"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.DGGral, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGConceptosYValores, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PicAExcel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents BtnCerrar As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents BtnMateriasXCarrera As System.Windows.Forms.Button
    Friend WithEvents BtnAlumnosXCarrera As System.Windows.Forms.Button
    Friend WithEvents BtnCarrerasTodas As System.Windows.Forms.Button
    Friend WithEvents BtnEdadesXCarrera As System.Windows.Forms.Button
    Friend WithEvents BtnEgresadosXCarrera As System.Windows.Forms.Button
    Friend WithEvents BtnMAprobadasXCarreraYCohorte As System.Windows.Forms.Button
    Friend WithEvents BtnMateriasAprobXCarrera As System.Windows.Forms.Button
    Friend WithEvents BtnLocalidadXCarrera As System.Windows.Forms.Button
    Friend WithEvents LBRegistros As System.Windows.Forms.Label
    Friend WithEvents BtnAlumnosDosCarreras As System.Windows.Forms.Button
    Friend WithEvents PicAExcel As System.Windows.Forms.PictureBox
    Friend WithEvents BtnInactivos As System.Windows.Forms.Button
    Friend WithEvents BtnPosiblesEgresados As System.Windows.Forms.Button
    Friend WithEvents BtnInactivosXCarrera As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CBCarreras As System.Windows.Forms.ComboBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents DGGral As System.Windows.Forms.DataGridView
    Friend WithEvents DGConceptosYValores As System.Windows.Forms.DataGridView
    Friend WithEvents cConceptos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cValores As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cTilde As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents BtnPadron As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
