<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FCarreras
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FCarreras))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.BtnReVigente = New System.Windows.Forms.Button()
        Me.BtnConvalidarDatosBasicos = New System.Windows.Forms.Button()
        Me.LBNoVigente = New System.Windows.Forms.Label()
        Me.LBVigente = New System.Windows.Forms.Label()
        Me.BtnCarreraNoVigente = New System.Windows.Forms.Button()
        Me.TxAnioUltCohorte = New System.Windows.Forms.TextBox()
        Me.TxAnioAcadeINI = New System.Windows.Forms.TextBox()
        Me.TxQAnios = New System.Windows.Forms.TextBox()
        Me.TxTitulo = New System.Windows.Forms.TextBox()
        Me.TxDenominacionOficial = New System.Windows.Forms.TextBox()
        Me.TxDenominacionInterna = New System.Windows.Forms.TextBox()
        Me.TxCodCarrera = New System.Windows.Forms.TextBox()
        Me.CHConFonoaudiologia = New System.Windows.Forms.CheckBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.BtnVerSecuencia = New System.Windows.Forms.Button()
        Me.LBCarrerasVigentes = New System.Windows.Forms.Label()
        Me.BtnAgregarCarrera = New System.Windows.Forms.Button()
        Me.LBCarrerasTodas = New System.Windows.Forms.Label()
        Me.BtnCerrar = New System.Windows.Forms.Button()
        Me.BtnModificar = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.DGCarreras = New System.Windows.Forms.DataGridView()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.DGCarreras, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 300.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel3, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(984, 661)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.Panel3.Controls.Add(Me.RichTextBox1)
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Controls.Add(Me.BtnReVigente)
        Me.Panel3.Controls.Add(Me.BtnConvalidarDatosBasicos)
        Me.Panel3.Controls.Add(Me.LBNoVigente)
        Me.Panel3.Controls.Add(Me.LBVigente)
        Me.Panel3.Controls.Add(Me.BtnCarreraNoVigente)
        Me.Panel3.Controls.Add(Me.TxAnioUltCohorte)
        Me.Panel3.Controls.Add(Me.TxAnioAcadeINI)
        Me.Panel3.Controls.Add(Me.TxQAnios)
        Me.Panel3.Controls.Add(Me.TxTitulo)
        Me.Panel3.Controls.Add(Me.TxDenominacionOficial)
        Me.Panel3.Controls.Add(Me.TxDenominacionInterna)
        Me.Panel3.Controls.Add(Me.TxCodCarrera)
        Me.Panel3.Controls.Add(Me.CHConFonoaudiologia)
        Me.Panel3.Controls.Add(Me.Label8)
        Me.Panel3.Controls.Add(Me.Label6)
        Me.Panel3.Controls.Add(Me.Label5)
        Me.Panel3.Controls.Add(Me.Label4)
        Me.Panel3.Controls.Add(Me.Label3)
        Me.Panel3.Controls.Add(Me.Label2)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(303, 73)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(678, 585)
        Me.Panel3.TabIndex = 2
        '
        'RichTextBox1
        '
        Me.RichTextBox1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.RichTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox1.ForeColor = System.Drawing.Color.Navy
        Me.RichTextBox1.Location = New System.Drawing.Point(310, 334)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.RichTextBox1.Size = New System.Drawing.Size(353, 169)
        Me.RichTextBox1.TabIndex = 26
        Me.RichTextBox1.Text = resources.GetString("RichTextBox1.Text")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(208, 301)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(248, 15)
        Me.Label1.TabIndex = 25
        Me.Label1.Text = "Año lectivo de la última cohorte de la carrera"
        '
        'BtnReVigente
        '
        Me.BtnReVigente.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnReVigente.Location = New System.Drawing.Point(98, 375)
        Me.BtnReVigente.Name = "BtnReVigente"
        Me.BtnReVigente.Size = New System.Drawing.Size(193, 36)
        Me.BtnReVigente.TabIndex = 24
        Me.BtnReVigente.Text = "Re-declarar VIGENTE a la Carrera"
        Me.BtnReVigente.UseVisualStyleBackColor = True
        '
        'BtnConvalidarDatosBasicos
        '
        Me.BtnConvalidarDatosBasicos.ForeColor = System.Drawing.Color.Red
        Me.BtnConvalidarDatosBasicos.Location = New System.Drawing.Point(10, 452)
        Me.BtnConvalidarDatosBasicos.Name = "BtnConvalidarDatosBasicos"
        Me.BtnConvalidarDatosBasicos.Size = New System.Drawing.Size(83, 51)
        Me.BtnConvalidarDatosBasicos.TabIndex = 23
        Me.BtnConvalidarDatosBasicos.Text = "Convalidar Datos Básicos"
        Me.BtnConvalidarDatosBasicos.UseVisualStyleBackColor = True
        '
        'LBNoVigente
        '
        Me.LBNoVigente.AutoSize = True
        Me.LBNoVigente.BackColor = System.Drawing.Color.Red
        Me.LBNoVigente.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBNoVigente.ForeColor = System.Drawing.Color.White
        Me.LBNoVigente.Location = New System.Drawing.Point(10, 374)
        Me.LBNoVigente.Name = "LBNoVigente"
        Me.LBNoVigente.Size = New System.Drawing.Size(75, 15)
        Me.LBNoVigente.TabIndex = 20
        Me.LBNoVigente.Text = "NO VIGENTE"
        '
        'LBVigente
        '
        Me.LBVigente.AutoSize = True
        Me.LBVigente.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LBVigente.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBVigente.ForeColor = System.Drawing.Color.White
        Me.LBVigente.Location = New System.Drawing.Point(10, 348)
        Me.LBVigente.Name = "LBVigente"
        Me.LBVigente.Size = New System.Drawing.Size(55, 15)
        Me.LBVigente.TabIndex = 19
        Me.LBVigente.Text = "VIGENTE"
        '
        'BtnCarreraNoVigente
        '
        Me.BtnCarreraNoVigente.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnCarreraNoVigente.Location = New System.Drawing.Point(98, 334)
        Me.BtnCarreraNoVigente.Name = "BtnCarreraNoVigente"
        Me.BtnCarreraNoVigente.Size = New System.Drawing.Size(193, 35)
        Me.BtnCarreraNoVigente.TabIndex = 9
        Me.BtnCarreraNoVigente.Text = "Declarar NO Vigente a la Carrera"
        Me.BtnCarreraNoVigente.UseVisualStyleBackColor = True
        '
        'TxAnioUltCohorte
        '
        Me.TxAnioUltCohorte.Location = New System.Drawing.Point(460, 295)
        Me.TxAnioUltCohorte.Name = "TxAnioUltCohorte"
        Me.TxAnioUltCohorte.Size = New System.Drawing.Size(72, 20)
        Me.TxAnioUltCohorte.TabIndex = 16
        Me.TxAnioUltCohorte.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxAnioAcadeINI
        '
        Me.TxAnioAcadeINI.Location = New System.Drawing.Point(400, 257)
        Me.TxAnioAcadeINI.Name = "TxAnioAcadeINI"
        Me.TxAnioAcadeINI.Size = New System.Drawing.Size(72, 20)
        Me.TxAnioAcadeINI.TabIndex = 15
        Me.TxAnioAcadeINI.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxQAnios
        '
        Me.TxQAnios.Location = New System.Drawing.Point(132, 257)
        Me.TxQAnios.Name = "TxQAnios"
        Me.TxQAnios.Size = New System.Drawing.Size(33, 20)
        Me.TxQAnios.TabIndex = 14
        Me.TxQAnios.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxTitulo
        '
        Me.TxTitulo.Location = New System.Drawing.Point(10, 205)
        Me.TxTitulo.Multiline = True
        Me.TxTitulo.Name = "TxTitulo"
        Me.TxTitulo.Size = New System.Drawing.Size(653, 36)
        Me.TxTitulo.TabIndex = 13
        '
        'TxDenominacionOficial
        '
        Me.TxDenominacionOficial.Location = New System.Drawing.Point(10, 132)
        Me.TxDenominacionOficial.Multiline = True
        Me.TxDenominacionOficial.Name = "TxDenominacionOficial"
        Me.TxDenominacionOficial.Size = New System.Drawing.Size(653, 38)
        Me.TxDenominacionOficial.TabIndex = 12
        '
        'TxDenominacionInterna
        '
        Me.TxDenominacionInterna.Location = New System.Drawing.Point(198, 82)
        Me.TxDenominacionInterna.Name = "TxDenominacionInterna"
        Me.TxDenominacionInterna.Size = New System.Drawing.Size(169, 20)
        Me.TxDenominacionInterna.TabIndex = 11
        Me.TxDenominacionInterna.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxCodCarrera
        '
        Me.TxCodCarrera.Location = New System.Drawing.Point(198, 26)
        Me.TxCodCarrera.Name = "TxCodCarrera"
        Me.TxCodCarrera.Size = New System.Drawing.Size(72, 20)
        Me.TxCodCarrera.TabIndex = 9
        Me.TxCodCarrera.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CHConFonoaudiologia
        '
        Me.CHConFonoaudiologia.AutoSize = True
        Me.CHConFonoaudiologia.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CHConFonoaudiologia.ForeColor = System.Drawing.Color.Navy
        Me.CHConFonoaudiologia.Location = New System.Drawing.Point(13, 297)
        Me.CHConFonoaudiologia.Name = "CHConFonoaudiologia"
        Me.CHConFonoaudiologia.Size = New System.Drawing.Size(166, 19)
        Me.CHConFonoaudiologia.TabIndex = 8
        Me.CHConFonoaudiologia.Text = "Requiere Fonoaudiología"
        Me.CHConFonoaudiologia.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Navy
        Me.Label8.Location = New System.Drawing.Point(10, 259)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(106, 15)
        Me.Label8.TabIndex = 6
        Me.Label8.Text = "Años académicos"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Navy
        Me.Label6.Location = New System.Drawing.Point(208, 262)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(186, 15)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "Año lectivo de inicio de la carrera"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Navy
        Me.Label5.Location = New System.Drawing.Point(10, 187)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(204, 15)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Título de grado ( impacta en Títulos)"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Navy
        Me.Label4.Location = New System.Drawing.Point(10, 116)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(240, 15)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Denominación Oficial ( impacta en Títulos)"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(10, 66)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(244, 15)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Denominación Interna (máx. 20 caracteres)"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(10, 29)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(155, 15)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Código (máx. 5 caracteres)"
        '
        'Panel1
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.Panel1, 2)
        Me.Panel1.Controls.Add(Me.BtnVerSecuencia)
        Me.Panel1.Controls.Add(Me.LBCarrerasVigentes)
        Me.Panel1.Controls.Add(Me.BtnAgregarCarrera)
        Me.Panel1.Controls.Add(Me.LBCarrerasTodas)
        Me.Panel1.Controls.Add(Me.BtnCerrar)
        Me.Panel1.Controls.Add(Me.BtnModificar)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(978, 64)
        Me.Panel1.TabIndex = 0
        '
        'BtnVerSecuencia
        '
        Me.BtnVerSecuencia.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnVerSecuencia.Location = New System.Drawing.Point(760, 12)
        Me.BtnVerSecuencia.Name = "BtnVerSecuencia"
        Me.BtnVerSecuencia.Size = New System.Drawing.Size(98, 39)
        Me.BtnVerSecuencia.TabIndex = 11
        Me.BtnVerSecuencia.Text = "Ver Secuencia de Configuración"
        Me.BtnVerSecuencia.UseVisualStyleBackColor = True
        '
        'LBCarrerasVigentes
        '
        Me.LBCarrerasVigentes.AutoSize = True
        Me.LBCarrerasVigentes.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBCarrerasVigentes.ForeColor = System.Drawing.Color.Teal
        Me.LBCarrerasVigentes.Location = New System.Drawing.Point(145, 27)
        Me.LBCarrerasVigentes.Name = "LBCarrerasVigentes"
        Me.LBCarrerasVigentes.Size = New System.Drawing.Size(139, 17)
        Me.LBCarrerasVigentes.TabIndex = 8
        Me.LBCarrerasVigentes.Text = "Carreras Vigentes"
        '
        'BtnAgregarCarrera
        '
        Me.BtnAgregarCarrera.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnAgregarCarrera.Location = New System.Drawing.Point(324, 9)
        Me.BtnAgregarCarrera.Name = "BtnAgregarCarrera"
        Me.BtnAgregarCarrera.Size = New System.Drawing.Size(75, 35)
        Me.BtnAgregarCarrera.TabIndex = 7
        Me.BtnAgregarCarrera.Text = "Agregar Carrera"
        Me.BtnAgregarCarrera.UseVisualStyleBackColor = True
        '
        'LBCarrerasTodas
        '
        Me.LBCarrerasTodas.AutoSize = True
        Me.LBCarrerasTodas.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBCarrerasTodas.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LBCarrerasTodas.Location = New System.Drawing.Point(4, 27)
        Me.LBCarrerasTodas.Name = "LBCarrerasTodas"
        Me.LBCarrerasTodas.Size = New System.Drawing.Size(121, 17)
        Me.LBCarrerasTodas.TabIndex = 1
        Me.LBCarrerasTodas.Text = "Carreras Todas"
        '
        'BtnCerrar
        '
        Me.BtnCerrar.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnCerrar.Location = New System.Drawing.Point(880, 9)
        Me.BtnCerrar.Name = "BtnCerrar"
        Me.BtnCerrar.Size = New System.Drawing.Size(83, 42)
        Me.BtnCerrar.TabIndex = 0
        Me.BtnCerrar.Text = "Cerrar Ventana"
        Me.BtnCerrar.UseVisualStyleBackColor = True
        '
        'BtnModificar
        '
        Me.BtnModificar.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnModificar.Location = New System.Drawing.Point(523, 8)
        Me.BtnModificar.Name = "BtnModificar"
        Me.BtnModificar.Size = New System.Drawing.Size(83, 43)
        Me.BtnModificar.TabIndex = 10
        Me.BtnModificar.Text = "Habilitar Modificación"
        Me.BtnModificar.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.DGCarreras)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 73)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(294, 585)
        Me.Panel2.TabIndex = 1
        '
        'DGCarreras
        '
        Me.DGCarreras.AllowUserToAddRows = False
        Me.DGCarreras.AllowUserToDeleteRows = False
        Me.DGCarreras.BackgroundColor = System.Drawing.SystemColors.ActiveCaption
        Me.DGCarreras.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGCarreras.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGCarreras.Location = New System.Drawing.Point(0, 0)
        Me.DGCarreras.Name = "DGCarreras"
        Me.DGCarreras.ReadOnly = True
        Me.DGCarreras.RowHeadersVisible = False
        Me.DGCarreras.Size = New System.Drawing.Size(294, 585)
        Me.DGCarreras.TabIndex = 0
        '
        'FCarreras
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 661)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.KeyPreview = True
        Me.Name = "FCarreras"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Carreras"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        CType(Me.DGCarreras, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents BtnCerrar As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents DGCarreras As System.Windows.Forms.DataGridView
    Friend WithEvents LBCarrerasTodas As System.Windows.Forms.Label
    Friend WithEvents TxAnioUltCohorte As System.Windows.Forms.TextBox
    Friend WithEvents TxAnioAcadeINI As System.Windows.Forms.TextBox
    Friend WithEvents TxQAnios As System.Windows.Forms.TextBox
    Friend WithEvents TxTitulo As System.Windows.Forms.TextBox
    Friend WithEvents TxDenominacionOficial As System.Windows.Forms.TextBox
    Friend WithEvents TxDenominacionInterna As System.Windows.Forms.TextBox
    Friend WithEvents BtnModificar As System.Windows.Forms.Button
    Friend WithEvents TxCodCarrera As System.Windows.Forms.TextBox
    Friend WithEvents CHConFonoaudiologia As System.Windows.Forms.CheckBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents BtnAgregarCarrera As System.Windows.Forms.Button
    Friend WithEvents LBCarrerasVigentes As System.Windows.Forms.Label
    Friend WithEvents BtnCarreraNoVigente As System.Windows.Forms.Button
    Friend WithEvents LBNoVigente As System.Windows.Forms.Label
    Friend WithEvents LBVigente As System.Windows.Forms.Label
    Friend WithEvents BtnConvalidarDatosBasicos As System.Windows.Forms.Button
    Friend WithEvents BtnReVigente As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents BtnVerSecuencia As System.Windows.Forms.Button
End Class
