<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FAlumnosAgregarBreve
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
        Me.LBCoincidenciaNOAdmitida = New System.Windows.Forms.Label()
        Me.LBCoincidenciaAdmitida = New System.Windows.Forms.Label()
        Me.LBTodoBien = New System.Windows.Forms.Label()
        Me.BtnCerrar = New System.Windows.Forms.Button()
        Me.BtnIntegrar = New System.Windows.Forms.Button()
        Me.TxNombres = New System.Windows.Forms.TextBox()
        Me.TxApellido = New System.Windows.Forms.TextBox()
        Me.TxDNI = New System.Windows.Forms.TextBox()
        Me.CBCarreras = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.LBCoincidenciaNOAdmitida)
        Me.Panel1.Controls.Add(Me.LBCoincidenciaAdmitida)
        Me.Panel1.Controls.Add(Me.LBTodoBien)
        Me.Panel1.Controls.Add(Me.BtnCerrar)
        Me.Panel1.Controls.Add(Me.BtnIntegrar)
        Me.Panel1.Controls.Add(Me.TxNombres)
        Me.Panel1.Controls.Add(Me.TxApellido)
        Me.Panel1.Controls.Add(Me.TxDNI)
        Me.Panel1.Controls.Add(Me.CBCarreras)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(435, 372)
        Me.Panel1.TabIndex = 0
        '
        'LBCoincidenciaNOAdmitida
        '
        Me.LBCoincidenciaNOAdmitida.AutoSize = True
        Me.LBCoincidenciaNOAdmitida.BackColor = System.Drawing.Color.Red
        Me.LBCoincidenciaNOAdmitida.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBCoincidenciaNOAdmitida.ForeColor = System.Drawing.Color.White
        Me.LBCoincidenciaNOAdmitida.Location = New System.Drawing.Point(147, 135)
        Me.LBCoincidenciaNOAdmitida.Name = "LBCoincidenciaNOAdmitida"
        Me.LBCoincidenciaNOAdmitida.Size = New System.Drawing.Size(218, 15)
        Me.LBCoincidenciaNOAdmitida.TabIndex = 12
        Me.LBCoincidenciaNOAdmitida.Text = "Este DNI ya está registrado en Carrera:"
        Me.LBCoincidenciaNOAdmitida.Visible = False
        '
        'LBCoincidenciaAdmitida
        '
        Me.LBCoincidenciaAdmitida.AutoSize = True
        Me.LBCoincidenciaAdmitida.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LBCoincidenciaAdmitida.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBCoincidenciaAdmitida.ForeColor = System.Drawing.Color.White
        Me.LBCoincidenciaAdmitida.Location = New System.Drawing.Point(147, 105)
        Me.LBCoincidenciaAdmitida.Name = "LBCoincidenciaAdmitida"
        Me.LBCoincidenciaAdmitida.Size = New System.Drawing.Size(142, 15)
        Me.LBCoincidenciaAdmitida.TabIndex = 11
        Me.LBCoincidenciaAdmitida.Text = "Coincidencia en Carrera:"
        Me.LBCoincidenciaAdmitida.Visible = False
        '
        'LBTodoBien
        '
        Me.LBTodoBien.AutoSize = True
        Me.LBTodoBien.BackColor = System.Drawing.Color.Teal
        Me.LBTodoBien.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBTodoBien.ForeColor = System.Drawing.Color.White
        Me.LBTodoBien.Location = New System.Drawing.Point(147, 75)
        Me.LBTodoBien.Name = "LBTodoBien"
        Me.LBTodoBien.Size = New System.Drawing.Size(165, 15)
        Me.LBTodoBien.TabIndex = 10
        Me.LBTodoBien.Text = "No se hallaron coincidencias"
        Me.LBTodoBien.Visible = False
        '
        'BtnCerrar
        '
        Me.BtnCerrar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCerrar.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnCerrar.Location = New System.Drawing.Point(20, 297)
        Me.BtnCerrar.Name = "BtnCerrar"
        Me.BtnCerrar.Size = New System.Drawing.Size(79, 50)
        Me.BtnCerrar.TabIndex = 9
        Me.BtnCerrar.Text = "Cancelar/ Cerrar"
        Me.BtnCerrar.UseVisualStyleBackColor = True
        '
        'BtnIntegrar
        '
        Me.BtnIntegrar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnIntegrar.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnIntegrar.Location = New System.Drawing.Point(305, 297)
        Me.BtnIntegrar.Name = "BtnIntegrar"
        Me.BtnIntegrar.Size = New System.Drawing.Size(75, 50)
        Me.BtnIntegrar.TabIndex = 8
        Me.BtnIntegrar.Text = "Integrar"
        Me.BtnIntegrar.UseVisualStyleBackColor = True
        '
        'TxNombres
        '
        Me.TxNombres.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxNombres.Location = New System.Drawing.Point(20, 240)
        Me.TxNombres.Name = "TxNombres"
        Me.TxNombres.Size = New System.Drawing.Size(360, 21)
        Me.TxNombres.TabIndex = 7
        '
        'TxApellido
        '
        Me.TxApellido.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxApellido.Location = New System.Drawing.Point(20, 180)
        Me.TxApellido.Name = "TxApellido"
        Me.TxApellido.Size = New System.Drawing.Size(360, 21)
        Me.TxApellido.TabIndex = 6
        '
        'TxDNI
        '
        Me.TxDNI.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxDNI.Location = New System.Drawing.Point(20, 100)
        Me.TxDNI.Name = "TxDNI"
        Me.TxDNI.Size = New System.Drawing.Size(108, 23)
        Me.TxDNI.TabIndex = 5
        Me.TxDNI.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CBCarreras
        '
        Me.CBCarreras.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBCarreras.FormattingEnabled = True
        Me.CBCarreras.Location = New System.Drawing.Point(23, 40)
        Me.CBCarreras.Name = "CBCarreras"
        Me.CBCarreras.Size = New System.Drawing.Size(227, 23)
        Me.CBCarreras.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(20, 220)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(58, 15)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Nombres"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(20, 160)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(51, 15)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Apellido"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(20, 80)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(28, 15)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "DNI"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(20, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Carrera"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, CType((System.Drawing.FontStyle.Italic Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label10.Location = New System.Drawing.Point(257, 50)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(166, 13)
        Me.Label10.TabIndex = 25
        Me.Label10.Text = "La Carrera que busco no aparece"
        '
        'FAlumnosAgregarBreve
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ClientSize = New System.Drawing.Size(435, 372)
        Me.Controls.Add(Me.Panel1)
        Me.KeyPreview = True
        Me.Name = "FAlumnosAgregarBreve"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Agregar alumno/a - Datos mínimos"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TxNombres As System.Windows.Forms.TextBox
    Friend WithEvents TxApellido As System.Windows.Forms.TextBox
    Friend WithEvents TxDNI As System.Windows.Forms.TextBox
    Friend WithEvents CBCarreras As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents BtnIntegrar As System.Windows.Forms.Button
    Friend WithEvents BtnCerrar As System.Windows.Forms.Button
    Friend WithEvents LBCoincidenciaNOAdmitida As System.Windows.Forms.Label
    Friend WithEvents LBCoincidenciaAdmitida As System.Windows.Forms.Label
    Friend WithEvents LBTodoBien As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
End Class
