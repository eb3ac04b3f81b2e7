<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FObservacionesVer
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.LBFecha = New System.Windows.Forms.Label()
        Me.LBMateria = New System.Windows.Forms.Label()
        Me.LBCarrera = New System.Windows.Forms.Label()
        Me.LBProfesor = New System.Windows.Forms.Label()
        Me.BtnCancelar = New System.Windows.Forms.Button()
        Me.RTBObservacion = New System.Windows.Forms.RichTextBox()
        Me.LBAlumno = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.Panel1.Controls.Add(Me.LBFecha)
        Me.Panel1.Controls.Add(Me.LBMateria)
        Me.Panel1.Controls.Add(Me.LBCarrera)
        Me.Panel1.Controls.Add(Me.LBProfesor)
        Me.Panel1.Controls.Add(Me.BtnCancelar)
        Me.Panel1.Controls.Add(Me.RTBObservacion)
        Me.Panel1.Controls.Add(Me.LBAlumno)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(372, 365)
        Me.Panel1.TabIndex = 0
        '
        'LBFecha
        '
        Me.LBFecha.AutoSize = True
        Me.LBFecha.Location = New System.Drawing.Point(14, 86)
        Me.LBFecha.Name = "LBFecha"
        Me.LBFecha.Size = New System.Drawing.Size(50, 13)
        Me.LBFecha.TabIndex = 7
        Me.LBFecha.Text = "LBFecha"
        '
        'LBMateria
        '
        Me.LBMateria.AutoSize = True
        Me.LBMateria.Location = New System.Drawing.Point(14, 66)
        Me.LBMateria.Name = "LBMateria"
        Me.LBMateria.Size = New System.Drawing.Size(55, 13)
        Me.LBMateria.TabIndex = 6
        Me.LBMateria.Text = "LBMateria"
        '
        'LBCarrera
        '
        Me.LBCarrera.AutoSize = True
        Me.LBCarrera.Location = New System.Drawing.Point(14, 46)
        Me.LBCarrera.Name = "LBCarrera"
        Me.LBCarrera.Size = New System.Drawing.Size(54, 13)
        Me.LBCarrera.TabIndex = 5
        Me.LBCarrera.Text = "LBCarrera"
        '
        'LBProfesor
        '
        Me.LBProfesor.AutoSize = True
        Me.LBProfesor.Location = New System.Drawing.Point(14, 26)
        Me.LBProfesor.Name = "LBProfesor"
        Me.LBProfesor.Size = New System.Drawing.Size(59, 13)
        Me.LBProfesor.TabIndex = 4
        Me.LBProfesor.Text = "LBProfesor"
        '
        'BtnCancelar
        '
        Me.BtnCancelar.Location = New System.Drawing.Point(150, 330)
        Me.BtnCancelar.Name = "BtnCancelar"
        Me.BtnCancelar.Size = New System.Drawing.Size(75, 23)
        Me.BtnCancelar.TabIndex = 3
        Me.BtnCancelar.Text = "Cerrar"
        Me.BtnCancelar.UseVisualStyleBackColor = True
        '
        'RTBObservacion
        '
        Me.RTBObservacion.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RTBObservacion.Location = New System.Drawing.Point(7, 102)
        Me.RTBObservacion.Name = "RTBObservacion"
        Me.RTBObservacion.ReadOnly = True
        Me.RTBObservacion.Size = New System.Drawing.Size(353, 208)
        Me.RTBObservacion.TabIndex = 1
        Me.RTBObservacion.Text = ""
        '
        'LBAlumno
        '
        Me.LBAlumno.AutoSize = True
        Me.LBAlumno.Location = New System.Drawing.Point(14, 6)
        Me.LBAlumno.Name = "LBAlumno"
        Me.LBAlumno.Size = New System.Drawing.Size(55, 13)
        Me.LBAlumno.TabIndex = 0
        Me.LBAlumno.Text = "LBAlumno"
        '
        'FObservacionesVer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(372, 365)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "FObservacionesVer"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Nueva Observación"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents BtnCancelar As System.Windows.Forms.Button
    Friend WithEvents RTBObservacion As System.Windows.Forms.RichTextBox
    Friend WithEvents LBAlumno As System.Windows.Forms.Label
    Friend WithEvents LBFecha As System.Windows.Forms.Label
    Friend WithEvents LBMateria As System.Windows.Forms.Label
    Friend WithEvents LBCarrera As System.Windows.Forms.Label
    Friend WithEvents LBProfesor As System.Windows.Forms.Label
End Class
