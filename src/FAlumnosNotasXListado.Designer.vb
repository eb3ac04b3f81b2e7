<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FAlumnosNotasXListado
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.CHSoloMisObs = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.BtnAgregarObservacion = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.BtnAyuda = New System.Windows.Forms.Button()
        Me.LBAnioLectivo = New System.Windows.Forms.Label()
        Me.LBProfesor = New System.Windows.Forms.Label()
        Me.LBAnioAca = New System.Windows.Forms.Label()
        Me.LBGrupo = New System.Windows.Forms.Label()
        Me.LBCurso = New System.Windows.Forms.Label()
        Me.LBCarrera = New System.Windows.Forms.Label()
        Me.LBMateria = New System.Windows.Forms.Label()
        Me.BtnCerrar = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.DGParciales = New System.Windows.Forms.DataGridView()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.DGObservaciones = New System.Windows.Forms.DataGridView()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.BtnAExcel = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.DGParciales, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        CType(Me.DGObservaciones, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel5, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel3, 3, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel4, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(984, 661)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.Panel5.Controls.Add(Me.CHSoloMisObs)
        Me.Panel5.Controls.Add(Me.Label4)
        Me.Panel5.Controls.Add(Me.BtnAgregarObservacion)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(741, 63)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(240, 54)
        Me.Panel5.TabIndex = 11
        '
        'CHSoloMisObs
        '
        Me.CHSoloMisObs.AutoSize = True
        Me.CHSoloMisObs.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CHSoloMisObs.Location = New System.Drawing.Point(46, 34)
        Me.CHSoloMisObs.Name = "CHSoloMisObs"
        Me.CHSoloMisObs.Size = New System.Drawing.Size(157, 17)
        Me.CHSoloMisObs.TabIndex = 34
        Me.CHSoloMisObs.Text = "Ver sólo Mis Observaciones"
        Me.CHSoloMisObs.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(12, 10)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(78, 13)
        Me.Label4.TabIndex = 33
        Me.Label4.Text = "Observaciones"
        '
        'BtnAgregarObservacion
        '
        Me.BtnAgregarObservacion.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnAgregarObservacion.Location = New System.Drawing.Point(114, 5)
        Me.BtnAgregarObservacion.Name = "BtnAgregarObservacion"
        Me.BtnAgregarObservacion.Size = New System.Drawing.Size(117, 23)
        Me.BtnAgregarObservacion.TabIndex = 1
        Me.BtnAgregarObservacion.Text = "Agregar Observación"
        Me.BtnAgregarObservacion.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.Panel1, 4)
        Me.Panel1.Controls.Add(Me.BtnAyuda)
        Me.Panel1.Controls.Add(Me.LBAnioLectivo)
        Me.Panel1.Controls.Add(Me.LBProfesor)
        Me.Panel1.Controls.Add(Me.LBAnioAca)
        Me.Panel1.Controls.Add(Me.LBGrupo)
        Me.Panel1.Controls.Add(Me.LBCurso)
        Me.Panel1.Controls.Add(Me.LBCarrera)
        Me.Panel1.Controls.Add(Me.LBMateria)
        Me.Panel1.Controls.Add(Me.BtnCerrar)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(978, 54)
        Me.Panel1.TabIndex = 0
        '
        'BtnAyuda
        '
        Me.BtnAyuda.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnAyuda.ForeColor = System.Drawing.Color.Red
        Me.BtnAyuda.Location = New System.Drawing.Point(846, 6)
        Me.BtnAyuda.Name = "BtnAyuda"
        Me.BtnAyuda.Size = New System.Drawing.Size(68, 27)
        Me.BtnAyuda.TabIndex = 38
        Me.BtnAyuda.Text = "Ayuda"
        Me.BtnAyuda.UseVisualStyleBackColor = True
        '
        'LBAnioLectivo
        '
        Me.LBAnioLectivo.AutoSize = True
        Me.LBAnioLectivo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LBAnioLectivo.Location = New System.Drawing.Point(451, 31)
        Me.LBAnioLectivo.Name = "LBAnioLectivo"
        Me.LBAnioLectivo.Size = New System.Drawing.Size(67, 13)
        Me.LBAnioLectivo.TabIndex = 37
        Me.LBAnioLectivo.Text = "Año Lectivo:"
        '
        'LBProfesor
        '
        Me.LBProfesor.AutoSize = True
        Me.LBProfesor.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LBProfesor.Location = New System.Drawing.Point(597, 31)
        Me.LBProfesor.Name = "LBProfesor"
        Me.LBProfesor.Size = New System.Drawing.Size(60, 13)
        Me.LBProfesor.TabIndex = 36
        Me.LBProfesor.Text = "Profesor/a:"
        '
        'LBAnioAca
        '
        Me.LBAnioAca.AutoSize = True
        Me.LBAnioAca.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LBAnioAca.Location = New System.Drawing.Point(10, 31)
        Me.LBAnioAca.Name = "LBAnioAca"
        Me.LBAnioAca.Size = New System.Drawing.Size(84, 13)
        Me.LBAnioAca.TabIndex = 35
        Me.LBAnioAca.Text = "Año académico:"
        '
        'LBGrupo
        '
        Me.LBGrupo.AutoSize = True
        Me.LBGrupo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LBGrupo.Location = New System.Drawing.Point(314, 31)
        Me.LBGrupo.Name = "LBGrupo"
        Me.LBGrupo.Size = New System.Drawing.Size(39, 13)
        Me.LBGrupo.TabIndex = 34
        Me.LBGrupo.Text = "Grupo:"
        '
        'LBCurso
        '
        Me.LBCurso.AutoSize = True
        Me.LBCurso.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LBCurso.Location = New System.Drawing.Point(195, 31)
        Me.LBCurso.Name = "LBCurso"
        Me.LBCurso.Size = New System.Drawing.Size(37, 13)
        Me.LBCurso.TabIndex = 33
        Me.LBCurso.Text = "Curso:"
        '
        'LBCarrera
        '
        Me.LBCarrera.AutoSize = True
        Me.LBCarrera.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LBCarrera.Location = New System.Drawing.Point(10, 6)
        Me.LBCarrera.Name = "LBCarrera"
        Me.LBCarrera.Size = New System.Drawing.Size(44, 13)
        Me.LBCarrera.TabIndex = 31
        Me.LBCarrera.Text = "Carrera:"
        '
        'LBMateria
        '
        Me.LBMateria.AutoSize = True
        Me.LBMateria.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LBMateria.Location = New System.Drawing.Point(314, 6)
        Me.LBMateria.Name = "LBMateria"
        Me.LBMateria.Size = New System.Drawing.Size(45, 13)
        Me.LBMateria.TabIndex = 32
        Me.LBMateria.Text = "Materia:"
        '
        'BtnCerrar
        '
        Me.BtnCerrar.ForeColor = System.Drawing.Color.Purple
        Me.BtnCerrar.Location = New System.Drawing.Point(920, 6)
        Me.BtnCerrar.Name = "BtnCerrar"
        Me.BtnCerrar.Size = New System.Drawing.Size(49, 27)
        Me.BtnCerrar.TabIndex = 0
        Me.BtnCerrar.Text = "Cerrar"
        Me.BtnCerrar.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.Panel2, 3)
        Me.Panel2.Controls.Add(Me.DGParciales)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 123)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(732, 535)
        Me.Panel2.TabIndex = 8
        '
        'DGParciales
        '
        Me.DGParciales.BackgroundColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.DGParciales.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGParciales.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGParciales.Location = New System.Drawing.Point(0, 0)
        Me.DGParciales.Name = "DGParciales"
        Me.DGParciales.Size = New System.Drawing.Size(732, 535)
        Me.DGParciales.TabIndex = 0
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.Panel3.Controls.Add(Me.DGObservaciones)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(741, 123)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(240, 535)
        Me.Panel3.TabIndex = 9
        '
        'DGObservaciones
        '
        Me.DGObservaciones.BackgroundColor = System.Drawing.SystemColors.InactiveBorder
        Me.DGObservaciones.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGObservaciones.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGObservaciones.Location = New System.Drawing.Point(0, 0)
        Me.DGObservaciones.Name = "DGObservaciones"
        Me.DGObservaciones.ReadOnly = True
        Me.DGObservaciones.Size = New System.Drawing.Size(240, 535)
        Me.DGObservaciones.TabIndex = 0
        '
        'Panel4
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.Panel4, 3)
        Me.Panel4.Controls.Add(Me.BtnAExcel)
        Me.Panel4.Controls.Add(Me.Label3)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(3, 63)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(732, 54)
        Me.Panel4.TabIndex = 10
        '
        'BtnAExcel
        '
        Me.BtnAExcel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnAExcel.Location = New System.Drawing.Point(492, 5)
        Me.BtnAExcel.Name = "BtnAExcel"
        Me.BtnAExcel.Size = New System.Drawing.Size(98, 34)
        Me.BtnAExcel.TabIndex = 34
        Me.BtnAExcel.Text = "Enviar a Excel"
        Me.BtnAExcel.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(195, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(180, 17)
        Me.Label3.TabIndex = 33
        Me.Label3.Text = "Calificaciones Parciales"
        '
        'FAlumnosNotasXListado
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 661)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.KeyPreview = True
        Me.Name = "FAlumnosNotasXListado"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Carga de Calificaciones Parciales y Observaciones"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        CType(Me.DGParciales, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        CType(Me.DGObservaciones, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents BtnCerrar As System.Windows.Forms.Button
    Friend WithEvents LBMateria As System.Windows.Forms.Label
    Friend WithEvents LBCarrera As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents DGParciales As System.Windows.Forms.DataGridView
    Friend WithEvents LBAnioAca As System.Windows.Forms.Label
    Friend WithEvents LBGrupo As System.Windows.Forms.Label
    Friend WithEvents LBCurso As System.Windows.Forms.Label
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents BtnAgregarObservacion As System.Windows.Forms.Button
    Friend WithEvents BtnAyuda As System.Windows.Forms.Button
    Friend WithEvents LBAnioLectivo As System.Windows.Forms.Label
    Friend WithEvents LBProfesor As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents DGObservaciones As System.Windows.Forms.DataGridView
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents BtnAExcel As System.Windows.Forms.Button
    Friend WithEvents CHSoloMisObs As System.Windows.Forms.CheckBox
End Class
