<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FUsuariosRenovacion
    Inherits FormNoValidaAlCerrar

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FUsuariosRenovacion))
        Me.TxContraseña = New System.Windows.Forms.TextBox()
        Me.BtnCancelar = New System.Windows.Forms.Button()
        Me.BtnFinalizar = New System.Windows.Forms.Button()
        Me.TxNombres = New System.Windows.Forms.TextBox()
        Me.TxApellido = New System.Windows.Forms.TextBox()
        Me.TxEmail = New System.Windows.Forms.TextBox()
        Me.TxDNI = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.PicContrano = New System.Windows.Forms.PictureBox()
        Me.PicNomno = New System.Windows.Forms.PictureBox()
        Me.PicApeno = New System.Windows.Forms.PictureBox()
        Me.PicEmailno = New System.Windows.Forms.PictureBox()
        Me.PicContraOK = New System.Windows.Forms.PictureBox()
        Me.PicNomOK = New System.Windows.Forms.PictureBox()
        Me.PicApeOK = New System.Windows.Forms.PictureBox()
        Me.PicEmailOK = New System.Windows.Forms.PictureBox()
        Me.PicDNIno = New System.Windows.Forms.PictureBox()
        Me.PicDNIOK = New System.Windows.Forms.PictureBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        CType(Me.PicContrano, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicNomno, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicApeno, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicEmailno, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicContraOK, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicNomOK, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicApeOK, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicEmailOK, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicDNIno, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicDNIOK, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TxContraseña
        '
        Me.TxContraseña.Location = New System.Drawing.Point(58, 259)
        Me.TxContraseña.Name = "TxContraseña"
        Me.TxContraseña.Size = New System.Drawing.Size(245, 20)
        Me.TxContraseña.TabIndex = 13
        Me.TxContraseña.UseSystemPasswordChar = True
        '
        'BtnCancelar
        '
        Me.BtnCancelar.ForeColor = System.Drawing.Color.Navy
        Me.BtnCancelar.Location = New System.Drawing.Point(58, 338)
        Me.BtnCancelar.Name = "BtnCancelar"
        Me.BtnCancelar.Size = New System.Drawing.Size(90, 23)
        Me.BtnCancelar.TabIndex = 12
        Me.BtnCancelar.Text = "Cancelar"
        Me.BtnCancelar.UseVisualStyleBackColor = True
        '
        'BtnFinalizar
        '
        Me.BtnFinalizar.ForeColor = System.Drawing.Color.Navy
        Me.BtnFinalizar.Location = New System.Drawing.Point(213, 338)
        Me.BtnFinalizar.Name = "BtnFinalizar"
        Me.BtnFinalizar.Size = New System.Drawing.Size(90, 23)
        Me.BtnFinalizar.TabIndex = 11
        Me.BtnFinalizar.Text = "Finalizar"
        Me.BtnFinalizar.UseVisualStyleBackColor = True
        '
        'TxNombres
        '
        Me.TxNombres.Location = New System.Drawing.Point(58, 208)
        Me.TxNombres.Name = "TxNombres"
        Me.TxNombres.Size = New System.Drawing.Size(245, 20)
        Me.TxNombres.TabIndex = 10
        '
        'TxApellido
        '
        Me.TxApellido.Location = New System.Drawing.Point(58, 159)
        Me.TxApellido.Name = "TxApellido"
        Me.TxApellido.Size = New System.Drawing.Size(245, 20)
        Me.TxApellido.TabIndex = 9
        '
        'TxEmail
        '
        Me.TxEmail.Location = New System.Drawing.Point(58, 103)
        Me.TxEmail.Name = "TxEmail"
        Me.TxEmail.Size = New System.Drawing.Size(245, 20)
        Me.TxEmail.TabIndex = 8
        '
        'TxDNI
        '
        Me.TxDNI.Location = New System.Drawing.Point(58, 33)
        Me.TxDNI.Name = "TxDNI"
        Me.TxDNI.Size = New System.Drawing.Size(99, 20)
        Me.TxDNI.TabIndex = 7
        Me.TxDNI.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label7
        '
        Me.Label7.ForeColor = System.Drawing.Color.Navy
        Me.Label7.Location = New System.Drawing.Point(55, 282)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(248, 30)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Mínimo 8 caracteres . Debe contener Mayúsculas - Minúsculas y Números"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Navy
        Me.Label5.Location = New System.Drawing.Point(26, 243)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(61, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Contraseña"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Navy
        Me.Label4.Location = New System.Drawing.Point(26, 192)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(49, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Nombres"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(23, 143)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(44, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Apellido"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.PicContrano)
        Me.Panel1.Controls.Add(Me.PicNomno)
        Me.Panel1.Controls.Add(Me.PicApeno)
        Me.Panel1.Controls.Add(Me.PicEmailno)
        Me.Panel1.Controls.Add(Me.PicContraOK)
        Me.Panel1.Controls.Add(Me.PicNomOK)
        Me.Panel1.Controls.Add(Me.PicApeOK)
        Me.Panel1.Controls.Add(Me.PicEmailOK)
        Me.Panel1.Controls.Add(Me.PicDNIno)
        Me.Panel1.Controls.Add(Me.PicDNIOK)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.TxContraseña)
        Me.Panel1.Controls.Add(Me.BtnCancelar)
        Me.Panel1.Controls.Add(Me.BtnFinalizar)
        Me.Panel1.Controls.Add(Me.TxNombres)
        Me.Panel1.Controls.Add(Me.TxApellido)
        Me.Panel1.Controls.Add(Me.TxEmail)
        Me.Panel1.Controls.Add(Me.TxDNI)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(389, 390)
        Me.Panel1.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Navy
        Me.Label6.Location = New System.Drawing.Point(26, 9)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(184, 13)
        Me.Label6.TabIndex = 25
        Me.Label6.Text = "Actualización de datos identificatorios"
        '
        'PicContrano
        '
        Me.PicContrano.Image = CType(resources.GetObject("PicContrano.Image"), System.Drawing.Image)
        Me.PicContrano.Location = New System.Drawing.Point(337, 259)
        Me.PicContrano.Name = "PicContrano"
        Me.PicContrano.Size = New System.Drawing.Size(22, 20)
        Me.PicContrano.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicContrano.TabIndex = 24
        Me.PicContrano.TabStop = False
        Me.PicContrano.Visible = False
        '
        'PicNomno
        '
        Me.PicNomno.Image = CType(resources.GetObject("PicNomno.Image"), System.Drawing.Image)
        Me.PicNomno.Location = New System.Drawing.Point(337, 208)
        Me.PicNomno.Name = "PicNomno"
        Me.PicNomno.Size = New System.Drawing.Size(22, 20)
        Me.PicNomno.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicNomno.TabIndex = 23
        Me.PicNomno.TabStop = False
        Me.PicNomno.Visible = False
        '
        'PicApeno
        '
        Me.PicApeno.Image = CType(resources.GetObject("PicApeno.Image"), System.Drawing.Image)
        Me.PicApeno.Location = New System.Drawing.Point(337, 159)
        Me.PicApeno.Name = "PicApeno"
        Me.PicApeno.Size = New System.Drawing.Size(22, 20)
        Me.PicApeno.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicApeno.TabIndex = 22
        Me.PicApeno.TabStop = False
        Me.PicApeno.Visible = False
        '
        'PicEmailno
        '
        Me.PicEmailno.Image = CType(resources.GetObject("PicEmailno.Image"), System.Drawing.Image)
        Me.PicEmailno.Location = New System.Drawing.Point(337, 103)
        Me.PicEmailno.Name = "PicEmailno"
        Me.PicEmailno.Size = New System.Drawing.Size(22, 20)
        Me.PicEmailno.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicEmailno.TabIndex = 21
        Me.PicEmailno.TabStop = False
        Me.PicEmailno.Visible = False
        '
        'PicContraOK
        '
        Me.PicContraOK.Image = CType(resources.GetObject("PicContraOK.Image"), System.Drawing.Image)
        Me.PicContraOK.Location = New System.Drawing.Point(309, 259)
        Me.PicContraOK.Name = "PicContraOK"
        Me.PicContraOK.Size = New System.Drawing.Size(22, 20)
        Me.PicContraOK.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicContraOK.TabIndex = 20
        Me.PicContraOK.TabStop = False
        Me.PicContraOK.Visible = False
        '
        'PicNomOK
        '
        Me.PicNomOK.Image = CType(resources.GetObject("PicNomOK.Image"), System.Drawing.Image)
        Me.PicNomOK.Location = New System.Drawing.Point(309, 208)
        Me.PicNomOK.Name = "PicNomOK"
        Me.PicNomOK.Size = New System.Drawing.Size(22, 20)
        Me.PicNomOK.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicNomOK.TabIndex = 19
        Me.PicNomOK.TabStop = False
        Me.PicNomOK.Visible = False
        '
        'PicApeOK
        '
        Me.PicApeOK.Image = CType(resources.GetObject("PicApeOK.Image"), System.Drawing.Image)
        Me.PicApeOK.Location = New System.Drawing.Point(309, 159)
        Me.PicApeOK.Name = "PicApeOK"
        Me.PicApeOK.Size = New System.Drawing.Size(22, 20)
        Me.PicApeOK.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicApeOK.TabIndex = 18
        Me.PicApeOK.TabStop = False
        Me.PicApeOK.Visible = False
        '
        'PicEmailOK
        '
        Me.PicEmailOK.Image = CType(resources.GetObject("PicEmailOK.Image"), System.Drawing.Image)
        Me.PicEmailOK.Location = New System.Drawing.Point(309, 103)
        Me.PicEmailOK.Name = "PicEmailOK"
        Me.PicEmailOK.Size = New System.Drawing.Size(22, 20)
        Me.PicEmailOK.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicEmailOK.TabIndex = 17
        Me.PicEmailOK.TabStop = False
        Me.PicEmailOK.Visible = False
        '
        'PicDNIno
        '
        Me.PicDNIno.Image = CType(resources.GetObject("PicDNIno.Image"), System.Drawing.Image)
        Me.PicDNIno.Location = New System.Drawing.Point(337, 36)
        Me.PicDNIno.Name = "PicDNIno"
        Me.PicDNIno.Size = New System.Drawing.Size(22, 20)
        Me.PicDNIno.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicDNIno.TabIndex = 16
        Me.PicDNIno.TabStop = False
        Me.PicDNIno.Visible = False
        '
        'PicDNIOK
        '
        Me.PicDNIOK.Image = CType(resources.GetObject("PicDNIOK.Image"), System.Drawing.Image)
        Me.PicDNIOK.Location = New System.Drawing.Point(309, 36)
        Me.PicDNIOK.Name = "PicDNIOK"
        Me.PicDNIOK.Size = New System.Drawing.Size(22, 20)
        Me.PicDNIOK.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicDNIOK.TabIndex = 15
        Me.PicDNIOK.TabStop = False
        Me.PicDNIOK.Visible = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.Navy
        Me.Label8.Location = New System.Drawing.Point(163, 40)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(69, 13)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "sólo números"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(26, 87)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(144, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Correo Electrónico (Personal)"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(26, 36)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(26, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "DNI"
        '
        'FUsuariosRenovacion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.ClientSize = New System.Drawing.Size(389, 390)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "FUsuariosRenovacion"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Usuarios Renovación"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PicContrano, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicNomno, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicApeno, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicEmailno, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicContraOK, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicNomOK, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicApeOK, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicEmailOK, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicDNIno, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicDNIOK, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TxContraseña As System.Windows.Forms.TextBox
    Friend WithEvents BtnCancelar As System.Windows.Forms.Button
    Friend WithEvents BtnFinalizar As System.Windows.Forms.Button
    Friend WithEvents TxNombres As System.Windows.Forms.TextBox
    Friend WithEvents TxApellido As System.Windows.Forms.TextBox
    Friend WithEvents TxEmail As System.Windows.Forms.TextBox
    Friend WithEvents TxDNI As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PicContrano As System.Windows.Forms.PictureBox
    Friend WithEvents PicNomno As System.Windows.Forms.PictureBox
    Friend WithEvents PicApeno As System.Windows.Forms.PictureBox
    Friend WithEvents PicEmailno As System.Windows.Forms.PictureBox
    Friend WithEvents PicContraOK As System.Windows.Forms.PictureBox
    Friend WithEvents PicNomOK As System.Windows.Forms.PictureBox
    Friend WithEvents PicApeOK As System.Windows.Forms.PictureBox
    Friend WithEvents PicEmailOK As System.Windows.Forms.PictureBox
    Friend WithEvents PicDNIno As System.Windows.Forms.PictureBox
    Friend WithEvents PicDNIOK As System.Windows.Forms.PictureBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
End Class
