<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FAlumnosReinscripAnual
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.LBAnioLectivo = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.DGMaterias = New System.Windows.Forms.DataGridView
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Button1 = New System.Windows.Forms.Button
        Me.CBAlumnos = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.TxFilDNI = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.CBCarreras = New System.Windows.Forms.ComboBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.BtnGuardarInscripcion = New System.Windows.Forms.Button
        Me.TxCarrera = New System.Windows.Forms.TextBox
        Me.TxMatrizLibroFolio = New System.Windows.Forms.TextBox
        Me.BtnCerrar = New System.Windows.Forms.Button
        Me.TxAlumnoActivo = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.LBDNI = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.DGAInscribir = New System.Windows.Forms.DataGridView
        Me.cIdM = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.cAnioAca = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.cMateria = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.cCondicion = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.cObs = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.LBDivEnLegajo = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.DGMaterias, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.DGAInscribir, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel3, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel4, 2, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 230.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(984, 661)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Panel1
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.Panel1, 2)
        Me.Panel1.Controls.Add(Me.LBAnioLectivo)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(583, 24)
        Me.Panel1.TabIndex = 0
        '
        'LBAnioLectivo
        '
        Me.LBAnioLectivo.AutoSize = True
        Me.LBAnioLectivo.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBAnioLectivo.ForeColor = System.Drawing.Color.Navy
        Me.LBAnioLectivo.Location = New System.Drawing.Point(91, 6)
        Me.LBAnioLectivo.Name = "LBAnioLectivo"
        Me.LBAnioLectivo.Size = New System.Drawing.Size(23, 17)
        Me.LBAnioLectivo.TabIndex = 21
        Me.LBAnioLectivo.Text = "..."
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(7, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(67, 13)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "Año Lectivo:"
        '
        'Panel2
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.Panel2, 2)
        Me.Panel2.Controls.Add(Me.DGMaterias)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 33)
        Me.Panel2.Name = "Panel2"
        Me.TableLayoutPanel1.SetRowSpan(Me.Panel2, 2)
        Me.Panel2.Size = New System.Drawing.Size(583, 625)
        Me.Panel2.TabIndex = 1
        '
        'DGMaterias
        '
        Me.DGMaterias.AllowUserToAddRows = False
        Me.DGMaterias.AllowUserToDeleteRows = False
        Me.DGMaterias.BackgroundColor = System.Drawing.SystemColors.ActiveCaption
        Me.DGMaterias.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGMaterias.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGMaterias.Location = New System.Drawing.Point(0, 0)
        Me.DGMaterias.Name = "DGMaterias"
        Me.DGMaterias.RowHeadersVisible = False
        Me.DGMaterias.Size = New System.Drawing.Size(583, 625)
        Me.DGMaterias.TabIndex = 2
        '
        'Panel3
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.Panel3, 2)
        Me.Panel3.Controls.Add(Me.LBDivEnLegajo)
        Me.Panel3.Controls.Add(Me.Label8)
        Me.Panel3.Controls.Add(Me.Button1)
        Me.Panel3.Controls.Add(Me.CBAlumnos)
        Me.Panel3.Controls.Add(Me.Label3)
        Me.Panel3.Controls.Add(Me.Label5)
        Me.Panel3.Controls.Add(Me.TxFilDNI)
        Me.Panel3.Controls.Add(Me.Label10)
        Me.Panel3.Controls.Add(Me.CBCarreras)
        Me.Panel3.Controls.Add(Me.Label16)
        Me.Panel3.Controls.Add(Me.BtnGuardarInscripcion)
        Me.Panel3.Controls.Add(Me.TxCarrera)
        Me.Panel3.Controls.Add(Me.TxMatrizLibroFolio)
        Me.Panel3.Controls.Add(Me.BtnCerrar)
        Me.Panel3.Controls.Add(Me.TxAlumnoActivo)
        Me.Panel3.Controls.Add(Me.Label2)
        Me.Panel3.Controls.Add(Me.Label18)
        Me.Panel3.Controls.Add(Me.LBDNI)
        Me.Panel3.Controls.Add(Me.Label7)
        Me.Panel3.Controls.Add(Me.Label4)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(592, 3)
        Me.Panel3.Name = "Panel3"
        Me.TableLayoutPanel1.SetRowSpan(Me.Panel3, 2)
        Me.Panel3.Size = New System.Drawing.Size(389, 254)
        Me.Panel3.TabIndex = 2
        '
        'Button1
        '
        Me.Button1.ForeColor = System.Drawing.Color.Red
        Me.Button1.Location = New System.Drawing.Point(16, 218)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(58, 33)
        Me.Button1.TabIndex = 63
        Me.Button1.Text = "Ayuda"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'CBAlumnos
        '
        Me.CBAlumnos.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBAlumnos.FormattingEnabled = True
        Me.CBAlumnos.Location = New System.Drawing.Point(15, 65)
        Me.CBAlumnos.Name = "CBAlumnos"
        Me.CBAlumnos.Size = New System.Drawing.Size(251, 24)
        Me.CBAlumnos.TabIndex = 62
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(290, 48)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(45, 13)
        Me.Label3.TabIndex = 61
        Me.Label3.Text = "Por DNI"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(30, 50)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(116, 13)
        Me.Label5.TabIndex = 60
        Me.Label5.Text = "Por Apellido y Nombres"
        '
        'TxFilDNI
        '
        Me.TxFilDNI.Location = New System.Drawing.Point(283, 65)
        Me.TxFilDNI.Name = "TxFilDNI"
        Me.TxFilDNI.Size = New System.Drawing.Size(67, 20)
        Me.TxFilDNI.TabIndex = 59
        Me.TxFilDNI.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, CType((System.Drawing.FontStyle.Italic Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label10.Location = New System.Drawing.Point(12, 27)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(166, 13)
        Me.Label10.TabIndex = 58
        Me.Label10.Text = "La Carrera que busco no aparece"
        '
        'CBCarreras
        '
        Me.CBCarreras.FormattingEnabled = True
        Me.CBCarreras.Location = New System.Drawing.Point(118, 5)
        Me.CBCarreras.Name = "CBCarreras"
        Me.CBCarreras.Size = New System.Drawing.Size(148, 21)
        Me.CBCarreras.TabIndex = 57
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.ForeColor = System.Drawing.Color.Navy
        Me.Label16.Location = New System.Drawing.Point(12, 8)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(100, 13)
        Me.Label16.TabIndex = 56
        Me.Label16.Text = "Seleccionar Carrera"
        '
        'BtnGuardarInscripcion
        '
        Me.BtnGuardarInscripcion.ForeColor = System.Drawing.Color.Red
        Me.BtnGuardarInscripcion.Location = New System.Drawing.Point(245, 218)
        Me.BtnGuardarInscripcion.Name = "BtnGuardarInscripcion"
        Me.BtnGuardarInscripcion.Size = New System.Drawing.Size(141, 33)
        Me.BtnGuardarInscripcion.TabIndex = 55
        Me.BtnGuardarInscripcion.Text = "GUARDAR Inscripción"
        Me.BtnGuardarInscripcion.UseVisualStyleBackColor = True
        '
        'TxCarrera
        '
        Me.TxCarrera.Location = New System.Drawing.Point(53, 131)
        Me.TxCarrera.Name = "TxCarrera"
        Me.TxCarrera.ReadOnly = True
        Me.TxCarrera.Size = New System.Drawing.Size(178, 20)
        Me.TxCarrera.TabIndex = 53
        Me.TxCarrera.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxMatrizLibroFolio
        '
        Me.TxMatrizLibroFolio.Location = New System.Drawing.Point(265, 163)
        Me.TxMatrizLibroFolio.Name = "TxMatrizLibroFolio"
        Me.TxMatrizLibroFolio.Size = New System.Drawing.Size(85, 20)
        Me.TxMatrizLibroFolio.TabIndex = 49
        Me.TxMatrizLibroFolio.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BtnCerrar
        '
        Me.BtnCerrar.ForeColor = System.Drawing.Color.Red
        Me.BtnCerrar.Location = New System.Drawing.Point(341, 10)
        Me.BtnCerrar.Name = "BtnCerrar"
        Me.BtnCerrar.Size = New System.Drawing.Size(44, 33)
        Me.BtnCerrar.TabIndex = 19
        Me.BtnCerrar.Text = "Cerrar"
        Me.BtnCerrar.UseVisualStyleBackColor = True
        '
        'TxAlumnoActivo
        '
        Me.TxAlumnoActivo.BackColor = System.Drawing.Color.Blue
        Me.TxAlumnoActivo.ForeColor = System.Drawing.Color.White
        Me.TxAlumnoActivo.Location = New System.Drawing.Point(53, 105)
        Me.TxAlumnoActivo.Name = "TxAlumnoActivo"
        Me.TxAlumnoActivo.Size = New System.Drawing.Size(297, 20)
        Me.TxAlumnoActivo.TabIndex = 52
        Me.TxAlumnoActivo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(8, 133)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 13)
        Me.Label2.TabIndex = 46
        Me.Label2.Text = "Carrera"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label18.Location = New System.Drawing.Point(8, 106)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(27, 15)
        Me.Label18.TabIndex = 51
        Me.Label18.Text = "AL.:"
        '
        'LBDNI
        '
        Me.LBDNI.AutoSize = True
        Me.LBDNI.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.LBDNI.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBDNI.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LBDNI.Location = New System.Drawing.Point(50, 163)
        Me.LBDNI.Name = "LBDNI"
        Me.LBDNI.Size = New System.Drawing.Size(19, 15)
        Me.LBDNI.TabIndex = 47
        Me.LBDNI.Text = "..."
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(13, 162)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(31, 15)
        Me.Label7.TabIndex = 50
        Me.Label7.Text = "DNI:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Navy
        Me.Label4.Location = New System.Drawing.Point(173, 166)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(86, 13)
        Me.Label4.TabIndex = 48
        Me.Label4.Text = "Matriz Libro-Folio"
        '
        'Panel4
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.Panel4, 2)
        Me.Panel4.Controls.Add(Me.DGAInscribir)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(592, 263)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(389, 395)
        Me.Panel4.TabIndex = 3
        '
        'DGAInscribir
        '
        Me.DGAInscribir.AllowUserToAddRows = False
        Me.DGAInscribir.AllowUserToDeleteRows = False
        Me.DGAInscribir.BackgroundColor = System.Drawing.SystemColors.InactiveCaption
        Me.DGAInscribir.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGAInscribir.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cIdM, Me.cAnioAca, Me.cMateria, Me.cCondicion, Me.cObs})
        Me.DGAInscribir.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGAInscribir.Location = New System.Drawing.Point(0, 0)
        Me.DGAInscribir.Name = "DGAInscribir"
        Me.DGAInscribir.RowHeadersVisible = False
        Me.DGAInscribir.Size = New System.Drawing.Size(389, 395)
        Me.DGAInscribir.TabIndex = 0
        '
        'cIdM
        '
        Me.cIdM.HeaderText = "IdM"
        Me.cIdM.Name = "cIdM"
        Me.cIdM.ReadOnly = True
        Me.cIdM.Visible = False
        '
        'cAnioAca
        '
        Me.cAnioAca.HeaderText = "Año"
        Me.cAnioAca.Name = "cAnioAca"
        Me.cAnioAca.ReadOnly = True
        Me.cAnioAca.Width = 50
        '
        'cMateria
        '
        Me.cMateria.HeaderText = "Materia"
        Me.cMateria.Name = "cMateria"
        Me.cMateria.ReadOnly = True
        Me.cMateria.Width = 220
        '
        'cCondicion
        '
        Me.cCondicion.HeaderText = "Condición"
        Me.cCondicion.Name = "cCondicion"
        Me.cCondicion.ReadOnly = True
        Me.cCondicion.Width = 60
        '
        'cObs
        '
        Me.cObs.HeaderText = "Obs"
        Me.cObs.Name = "cObs"
        Me.cObs.ReadOnly = True
        Me.cObs.Width = 35
        '
        'LBDivEnLegajo
        '
        Me.LBDivEnLegajo.AutoSize = True
        Me.LBDivEnLegajo.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.LBDivEnLegajo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBDivEnLegajo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LBDivEnLegajo.Location = New System.Drawing.Point(130, 188)
        Me.LBDivEnLegajo.Name = "LBDivEnLegajo"
        Me.LBDivEnLegajo.Size = New System.Drawing.Size(19, 15)
        Me.LBDivEnLegajo.TabIndex = 64
        Me.LBDivEnLegajo.Text = "..."
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(13, 188)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(111, 15)
        Me.Label8.TabIndex = 65
        Me.Label8.Text = "División en Legajo:"
        '
        'FAlumnosReinscripAnual
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 661)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "FAlumnosReinscripAnual"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Reinscripción Anual por Asignaturas"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        CType(Me.DGMaterias, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        CType(Me.DGAInscribir, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents BtnCerrar As System.Windows.Forms.Button
    Friend WithEvents LBAnioLectivo As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxCarrera As System.Windows.Forms.TextBox
    Friend WithEvents TxAlumnoActivo As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TxMatrizLibroFolio As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents LBDNI As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DGMaterias As System.Windows.Forms.DataGridView
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents DGAInscribir As System.Windows.Forms.DataGridView
    Friend WithEvents BtnGuardarInscripcion As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents CBCarreras As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents CBAlumnos As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TxFilDNI As System.Windows.Forms.TextBox
    Friend WithEvents cIdM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cAnioAca As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cMateria As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cCondicion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cObs As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents LBDivEnLegajo As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
End Class
