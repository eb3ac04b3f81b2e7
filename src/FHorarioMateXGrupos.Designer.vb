<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FHorarioMateXGrupos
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
        Me.LBTotalAlumnos = New System.Windows.Forms.Label()
        Me.PHorarios = New System.Windows.Forms.Panel()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TxGrupos = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.PAluXGrupos = New System.Windows.Forms.Panel()
        Me.PEncabezado = New System.Windows.Forms.Panel()
        Me.TxTotalAlumnos = New System.Windows.Forms.TextBox()
        Me.TxAnioAca = New System.Windows.Forms.TextBox()
        Me.TxDivisiones = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.BtnCerrar = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CBMaterias = New System.Windows.Forms.ComboBox()
        Me.LBAnioLectivo = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CBCarreras = New System.Windows.Forms.ComboBox()
        Me.DGAluXGrupo = New System.Windows.Forms.DataGridView()
        Me.DGHorarios = New System.Windows.Forms.DataGridView()
        Me.PHorarios.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.PAluXGrupos.SuspendLayout()
        Me.PEncabezado.SuspendLayout()
        CType(Me.DGAluXGrupo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGHorarios, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LBTotalAlumnos
        '
        Me.LBTotalAlumnos.AutoSize = True
        Me.LBTotalAlumnos.ForeColor = System.Drawing.Color.Navy
        Me.LBTotalAlumnos.Location = New System.Drawing.Point(727, 38)
        Me.LBTotalAlumnos.Name = "LBTotalAlumnos"
        Me.LBTotalAlumnos.Size = New System.Drawing.Size(135, 13)
        Me.LBTotalAlumnos.TabIndex = 54
        Me.LBTotalAlumnos.Text = "Total Alumnos del CURSO:"
        '
        'PHorarios
        '
        Me.PHorarios.Controls.Add(Me.DGHorarios)
        Me.PHorarios.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PHorarios.Location = New System.Drawing.Point(298, 83)
        Me.PHorarios.Name = "PHorarios"
        Me.PHorarios.Size = New System.Drawing.Size(683, 575)
        Me.PHorarios.TabIndex = 1
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(61, 4)
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(586, 54)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(295, 13)
        Me.Label6.TabIndex = 60
        Me.Label6.Text = "GRUPOS: modificable desde Divisiones y Grupos Año Actual"
        '
        'TxGrupos
        '
        Me.TxGrupos.Location = New System.Drawing.Point(679, 31)
        Me.TxGrupos.Name = "TxGrupos"
        Me.TxGrupos.ReadOnly = True
        Me.TxGrupos.Size = New System.Drawing.Size(35, 20)
        Me.TxGrupos.TabIndex = 59
        Me.TxGrupos.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 70.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.PAluXGrupos, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.PEncabezado, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.PHorarios, 1, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(984, 661)
        Me.TableLayoutPanel1.TabIndex = 2
        '
        'PAluXGrupos
        '
        Me.PAluXGrupos.Controls.Add(Me.DGAluXGrupo)
        Me.PAluXGrupos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PAluXGrupos.Location = New System.Drawing.Point(3, 83)
        Me.PAluXGrupos.Name = "PAluXGrupos"
        Me.PAluXGrupos.Size = New System.Drawing.Size(289, 575)
        Me.PAluXGrupos.TabIndex = 6
        '
        'PEncabezado
        '
        Me.PEncabezado.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.TableLayoutPanel1.SetColumnSpan(Me.PEncabezado, 2)
        Me.PEncabezado.Controls.Add(Me.TxTotalAlumnos)
        Me.PEncabezado.Controls.Add(Me.Label6)
        Me.PEncabezado.Controls.Add(Me.TxGrupos)
        Me.PEncabezado.Controls.Add(Me.TxAnioAca)
        Me.PEncabezado.Controls.Add(Me.TxDivisiones)
        Me.PEncabezado.Controls.Add(Me.LBTotalAlumnos)
        Me.PEncabezado.Controls.Add(Me.Label3)
        Me.PEncabezado.Controls.Add(Me.BtnCerrar)
        Me.PEncabezado.Controls.Add(Me.Label9)
        Me.PEncabezado.Controls.Add(Me.Label4)
        Me.PEncabezado.Controls.Add(Me.CBMaterias)
        Me.PEncabezado.Controls.Add(Me.LBAnioLectivo)
        Me.PEncabezado.Controls.Add(Me.Label7)
        Me.PEncabezado.Controls.Add(Me.Label2)
        Me.PEncabezado.Controls.Add(Me.Label1)
        Me.PEncabezado.Controls.Add(Me.CBCarreras)
        Me.PEncabezado.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PEncabezado.Location = New System.Drawing.Point(3, 3)
        Me.PEncabezado.Name = "PEncabezado"
        Me.PEncabezado.Size = New System.Drawing.Size(978, 74)
        Me.PEncabezado.TabIndex = 0
        '
        'TxTotalAlumnos
        '
        Me.TxTotalAlumnos.Location = New System.Drawing.Point(868, 31)
        Me.TxTotalAlumnos.Name = "TxTotalAlumnos"
        Me.TxTotalAlumnos.ReadOnly = True
        Me.TxTotalAlumnos.Size = New System.Drawing.Size(36, 20)
        Me.TxTotalAlumnos.TabIndex = 61
        Me.TxTotalAlumnos.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxAnioAca
        '
        Me.TxAnioAca.Location = New System.Drawing.Point(679, 6)
        Me.TxAnioAca.Name = "TxAnioAca"
        Me.TxAnioAca.ReadOnly = True
        Me.TxAnioAca.Size = New System.Drawing.Size(35, 20)
        Me.TxAnioAca.TabIndex = 58
        Me.TxAnioAca.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxDivisiones
        '
        Me.TxDivisiones.Location = New System.Drawing.Point(793, 6)
        Me.TxDivisiones.Name = "TxDivisiones"
        Me.TxDivisiones.ReadOnly = True
        Me.TxDivisiones.Size = New System.Drawing.Size(36, 20)
        Me.TxDivisiones.TabIndex = 57
        Me.TxDivisiones.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(629, 34)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 13)
        Me.Label3.TabIndex = 56
        Me.Label3.Text = "Grupos"
        '
        'BtnCerrar
        '
        Me.BtnCerrar.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnCerrar.Location = New System.Drawing.Point(914, 3)
        Me.BtnCerrar.Name = "BtnCerrar"
        Me.BtnCerrar.Size = New System.Drawing.Size(58, 42)
        Me.BtnCerrar.TabIndex = 40
        Me.BtnCerrar.Text = "Cerrar Ventana"
        Me.BtnCerrar.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(727, 9)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(58, 13)
        Me.Label9.TabIndex = 53
        Me.Label9.Text = "Divisiones:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(298, 6)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(47, 13)
        Me.Label4.TabIndex = 39
        Me.Label4.Text = "Materias"
        '
        'CBMaterias
        '
        Me.CBMaterias.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBMaterias.FormattingEnabled = True
        Me.CBMaterias.Location = New System.Drawing.Point(288, 22)
        Me.CBMaterias.Name = "CBMaterias"
        Me.CBMaterias.Size = New System.Drawing.Size(294, 24)
        Me.CBMaterias.TabIndex = 38
        '
        'LBAnioLectivo
        '
        Me.LBAnioLectivo.AutoSize = True
        Me.LBAnioLectivo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LBAnioLectivo.Location = New System.Drawing.Point(34, 25)
        Me.LBAnioLectivo.Name = "LBAnioLectivo"
        Me.LBAnioLectivo.Size = New System.Drawing.Size(16, 13)
        Me.LBAnioLectivo.TabIndex = 30
        Me.LBAnioLectivo.Text = "..."
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(588, 6)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(85, 13)
        Me.Label7.TabIndex = 52
        Me.Label7.Text = "Año Académico:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(9, 6)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(67, 13)
        Me.Label2.TabIndex = 29
        Me.Label2.Text = "Año Lectivo:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(95, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(46, 13)
        Me.Label1.TabIndex = 26
        Me.Label1.Text = "Carreras"
        '
        'CBCarreras
        '
        Me.CBCarreras.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBCarreras.FormattingEnabled = True
        Me.CBCarreras.Location = New System.Drawing.Point(98, 22)
        Me.CBCarreras.Name = "CBCarreras"
        Me.CBCarreras.Size = New System.Drawing.Size(184, 24)
        Me.CBCarreras.TabIndex = 25
        '
        'DGAluXGrupo
        '
        Me.DGAluXGrupo.BackgroundColor = System.Drawing.SystemColors.ActiveCaption
        Me.DGAluXGrupo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGAluXGrupo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGAluXGrupo.Location = New System.Drawing.Point(0, 0)
        Me.DGAluXGrupo.Name = "DGAluXGrupo"
        Me.DGAluXGrupo.ReadOnly = True
        Me.DGAluXGrupo.Size = New System.Drawing.Size(289, 575)
        Me.DGAluXGrupo.TabIndex = 58
        Me.DGAluXGrupo.Visible = False
        '
        'DGHorarios
        '
        Me.DGHorarios.AllowUserToAddRows = False
        Me.DGHorarios.AllowUserToDeleteRows = False
        Me.DGHorarios.BackgroundColor = System.Drawing.SystemColors.ActiveCaption
        Me.DGHorarios.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGHorarios.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGHorarios.Location = New System.Drawing.Point(0, 0)
        Me.DGHorarios.Name = "DGHorarios"
        Me.DGHorarios.ReadOnly = True
        Me.DGHorarios.RowHeadersVisible = False
        Me.DGHorarios.Size = New System.Drawing.Size(683, 575)
        Me.DGHorarios.TabIndex = 2
        Me.DGHorarios.Visible = False
        '
        'FHorarioMateXGrupos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 661)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.KeyPreview = True
        Me.Name = "FHorarioMateXGrupos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Horario Anual Materias por Grupos"
        Me.PHorarios.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.PAluXGrupos.ResumeLayout(False)
        Me.PEncabezado.ResumeLayout(False)
        Me.PEncabezado.PerformLayout()
        CType(Me.DGAluXGrupo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGHorarios, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LBTotalAlumnos As System.Windows.Forms.Label
    Friend WithEvents PHorarios As System.Windows.Forms.Panel
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PAluXGrupos As System.Windows.Forms.Panel
    Friend WithEvents PEncabezado As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TxGrupos As System.Windows.Forms.TextBox
    Friend WithEvents TxAnioAca As System.Windows.Forms.TextBox
    Friend WithEvents TxDivisiones As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents BtnCerrar As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents CBMaterias As System.Windows.Forms.ComboBox
    Friend WithEvents LBAnioLectivo As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CBCarreras As System.Windows.Forms.ComboBox
    Friend WithEvents TxTotalAlumnos As System.Windows.Forms.TextBox
    Friend WithEvents DGHorarios As System.Windows.Forms.DataGridView
    Friend WithEvents DGAluXGrupo As System.Windows.Forms.DataGridView
End Class
