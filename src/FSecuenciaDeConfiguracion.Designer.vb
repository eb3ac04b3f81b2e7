<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FSecuenciaDeConfiguracion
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
        Me.RTBSecuencia = New System.Windows.Forms.RichTextBox()
        Me.SuspendLayout()
        '
        'RTBSecuencia
        '
        Me.RTBSecuencia.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RTBSecuencia.Location = New System.Drawing.Point(0, 0)
        Me.RTBSecuencia.Name = "RTBSecuencia"
        Me.RTBSecuencia.ReadOnly = True
        Me.RTBSecuencia.Size = New System.Drawing.Size(684, 561)
        Me.RTBSecuencia.TabIndex = 0
        Me.RTBSecuencia.Text = ""
        '
        'FSecuenciaDeConfiguracion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(684, 561)
        Me.Controls.Add(Me.RTBSecuencia)
        Me.Name = "FSecuenciaDeConfiguracion"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Secuencia de Configuración"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RTBSecuencia As System.Windows.Forms.RichTextBox
End Class
