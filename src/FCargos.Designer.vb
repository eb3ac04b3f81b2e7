<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FCargos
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
        Me.components = New System.ComponentModel.Container()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.DGCargos = New System.Windows.Forms.DataGridView()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TDirectivo = New System.Windows.Forms.ToolStripMenuItem()
        Me.TRegente = New System.Windows.Forms.ToolStripMenuItem()
        Me.TTécnico = New System.Windows.Forms.ToolStripMenuItem()
        Me.TJefeDto = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSecretaría = New System.Windows.Forms.ToolStripMenuItem()
        Me.TPreceptor = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.BtnEliminar = New System.Windows.Forms.Button()
        Me.BtnAgregar = New System.Windows.Forms.Button()
        Me.BtnCerrar = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.BtnQuitarCarrera = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.CBCarreras = New System.Windows.Forms.ComboBox()
        Me.DGCarreras = New System.Windows.Forms.DataGridView()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.DGCargos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.DGCarreras, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel3, 1, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(984, 661)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.Panel2.Controls.Add(Me.DGCargos)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 83)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(486, 575)
        Me.Panel2.TabIndex = 1
        '
        'DGCargos
        '
        Me.DGCargos.BackgroundColor = System.Drawing.SystemColors.ActiveCaption
        Me.DGCargos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGCargos.ContextMenuStrip = Me.ContextMenuStrip1
        Me.DGCargos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGCargos.Location = New System.Drawing.Point(0, 0)
        Me.DGCargos.Name = "DGCargos"
        Me.DGCargos.Size = New System.Drawing.Size(486, 575)
        Me.DGCargos.TabIndex = 0
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TDirectivo, Me.TRegente, Me.TTécnico, Me.TJefeDto, Me.TSecretaría, Me.TPreceptor})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(126, 136)
        '
        'TDirectivo
        '
        Me.TDirectivo.Name = "TDirectivo"
        Me.TDirectivo.Size = New System.Drawing.Size(125, 22)
        Me.TDirectivo.Text = "Directivo"
        '
        'TRegente
        '
        Me.TRegente.Name = "TRegente"
        Me.TRegente.Size = New System.Drawing.Size(125, 22)
        Me.TRegente.Text = "Regente"
        '
        'TTécnico
        '
        Me.TTécnico.Name = "TTécnico"
        Me.TTécnico.Size = New System.Drawing.Size(125, 22)
        Me.TTécnico.Text = "Técnico"
        '
        'TJefeDto
        '
        Me.TJefeDto.Name = "TJefeDto"
        Me.TJefeDto.Size = New System.Drawing.Size(125, 22)
        Me.TJefeDto.Text = "Jefe Dto."
        '
        'TSecretaría
        '
        Me.TSecretaría.Name = "TSecretaría"
        Me.TSecretaría.Size = New System.Drawing.Size(125, 22)
        Me.TSecretaría.Text = "Secretaría"
        '
        'TPreceptor
        '
        Me.TPreceptor.Name = "TPreceptor"
        Me.TPreceptor.Size = New System.Drawing.Size(125, 22)
        Me.TPreceptor.Text = "Preceptor"
        '
        'Panel1
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.Panel1, 2)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.BtnEliminar)
        Me.Panel1.Controls.Add(Me.BtnAgregar)
        Me.Panel1.Controls.Add(Me.BtnCerrar)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(978, 74)
        Me.Panel1.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(213, 35)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(346, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Para modificar el perfil haga clic derecho sobre la celda correspondiente"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(213, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(139, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Las celdas son modificables"
        '
        'BtnEliminar
        '
        Me.BtnEliminar.ForeColor = System.Drawing.Color.Navy
        Me.BtnEliminar.Location = New System.Drawing.Point(108, 9)
        Me.BtnEliminar.Name = "BtnEliminar"
        Me.BtnEliminar.Size = New System.Drawing.Size(84, 39)
        Me.BtnEliminar.TabIndex = 2
        Me.BtnEliminar.Text = "Quitar Cargo Seleccionado"
        Me.BtnEliminar.UseVisualStyleBackColor = True
        '
        'BtnAgregar
        '
        Me.BtnAgregar.ForeColor = System.Drawing.Color.Navy
        Me.BtnAgregar.Location = New System.Drawing.Point(21, 9)
        Me.BtnAgregar.Name = "BtnAgregar"
        Me.BtnAgregar.Size = New System.Drawing.Size(68, 39)
        Me.BtnAgregar.TabIndex = 1
        Me.BtnAgregar.Text = "Agregar Cargo"
        Me.BtnAgregar.UseVisualStyleBackColor = True
        '
        'BtnCerrar
        '
        Me.BtnCerrar.ForeColor = System.Drawing.Color.Navy
        Me.BtnCerrar.Location = New System.Drawing.Point(880, 9)
        Me.BtnCerrar.Name = "BtnCerrar"
        Me.BtnCerrar.Size = New System.Drawing.Size(70, 39)
        Me.BtnCerrar.TabIndex = 0
        Me.BtnCerrar.Text = "Cerrar"
        Me.BtnCerrar.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.Panel3.Controls.Add(Me.BtnQuitarCarrera)
        Me.Panel3.Controls.Add(Me.Label5)
        Me.Panel3.Controls.Add(Me.CBCarreras)
        Me.Panel3.Controls.Add(Me.DGCarreras)
        Me.Panel3.Controls.Add(Me.Label4)
        Me.Panel3.Controls.Add(Me.Label3)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(495, 83)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(486, 575)
        Me.Panel3.TabIndex = 2
        '
        'BtnQuitarCarrera
        '
        Me.BtnQuitarCarrera.ForeColor = System.Drawing.Color.Navy
        Me.BtnQuitarCarrera.Location = New System.Drawing.Point(341, 193)
        Me.BtnQuitarCarrera.Name = "BtnQuitarCarrera"
        Me.BtnQuitarCarrera.Size = New System.Drawing.Size(86, 49)
        Me.BtnQuitarCarrera.TabIndex = 5
        Me.BtnQuitarCarrera.Text = "Quitar Carrera seleccionada"
        Me.BtnQuitarCarrera.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Navy
        Me.Label5.Location = New System.Drawing.Point(63, 275)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(104, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Agregar esta Carrera"
        '
        'CBCarreras
        '
        Me.CBCarreras.FormattingEnabled = True
        Me.CBCarreras.Location = New System.Drawing.Point(208, 272)
        Me.CBCarreras.Name = "CBCarreras"
        Me.CBCarreras.Size = New System.Drawing.Size(240, 21)
        Me.CBCarreras.TabIndex = 3
        '
        'DGCarreras
        '
        Me.DGCarreras.BackgroundColor = System.Drawing.SystemColors.ActiveCaption
        Me.DGCarreras.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGCarreras.Location = New System.Drawing.Point(66, 49)
        Me.DGCarreras.Name = "DGCarreras"
        Me.DGCarreras.Size = New System.Drawing.Size(248, 193)
        Me.DGCarreras.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Red
        Me.Label4.Location = New System.Drawing.Point(205, 17)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(44, 13)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "TODAS"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(63, 13)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(115, 17)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Carreras a cargo"
        '
        'FCargos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 661)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.KeyPreview = True
        Me.Name = "FCargos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cargos"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.DGCargos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.DGCarreras, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents DGCargos As System.Windows.Forms.DataGridView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents BtnAgregar As System.Windows.Forms.Button
    Friend WithEvents BtnCerrar As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents BtnEliminar As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TDirectivo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TRegente As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TTécnico As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TJefeDto As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSecretaría As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TPreceptor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents BtnQuitarCarrera As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents CBCarreras As System.Windows.Forms.ComboBox
    Friend WithEvents DGCarreras As System.Windows.Forms.DataGridView
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
