Partial Class FHorarioLorveLor2
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador. No lo modifique
    'con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()
        Me.PHora3.Controls.Add(Me.LBHora3)
        Me.PHora3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PHora3.Location = New System.Drawing.Point(4, 319)
        Me.PHora3.Name = "PHora3"
        Me.PHora3.Size = New System.Drawing.Size(44, 74)
        Me.PHora3.TabIndex = 31
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(1, 49)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(43, 13)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "S:10 hs"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(9, 5)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(25, 13)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "3ra"
        '
        'LBHora3
        '
        Me.LBHora3.AutoSize = True
        Me.LBHora3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBHora3.Location = New System.Drawing.Point(2, 25)
        Me.LBHora3.Name = "LBHora3"
        Me.LBHora3.Size = New System.Drawing.Size(39, 13)
        Me.LBHora3.TabIndex = 5
        Me.LBHora3.Text = "20:30"
        Me.LBHora3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PVi2
        '
        Me.PVi2.BackColor = System.Drawing.Color.White
        Me.PVi2.Controls.Add(Me.TLPVi2)
        Me.PVi2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PVi2.Location = New System.Drawing.Point(675, 238)
        Me.PVi2.Name = "PVi2"
        Me.PVi2.Size = New System.Drawing.Size(148, 74)
        Me.PVi2.TabIndex = 29
        Me.PVi2.Tag = "22"
        '
        'TLPVi2
        '
        Me.TLPVi2.ColumnCount = 4
        Me.TLPVi2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLPVi2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLPVi2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLPVi2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLPVi2.Controls.Add(Me.DG22, 0, 1)
        Me.TLPVi2.Controls.Add(Me.BHsVi2, 3, 0)
        Me.TLPVi2.Controls.Add(Me.BReseVi2, 2, 0)
        Me.TLPVi2.Controls.Add(Me.BProfeVi2, 1, 0)
        Me.TLPVi2.Controls.Add(Me.BMateVi2, 0, 0)
        Me.TLPVi2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLPVi2.Location = New System.Drawing.Point(0, 0)
        Me.TLPVi2.Name = "TLPVi2"
        Me.TLPVi2.RowCount = 2
        Me.TLPVi2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 34.0!))
        Me.TLPVi2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 66.0!))
        Me.TLPVi2.Size = New System.Drawing.Size(148, 74)
        Me.TLPVi2.TabIndex = 3
        Me.TLPVi2.Tag = "TLPLu1"
        '
        'DG22
        '
        Me.DG22.AllowUserToAddRows = False
        Me.DG22.AllowUserToDeleteRows = False
        Me.DG22.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DG22.ColumnHeadersVisible = False
        Me.DG22.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn43, Me.DataGridViewTextBoxColumn44})
        Me.TLPVi2.SetColumnSpan(Me.DG22, 4)
        Me.DG22.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DG22.Location = New System.Drawing.Point(3, 28)
        Me.DG22.Name = "DG22"
        Me.DG22.ReadOnly = True
        Me.DG22.RowHeadersVisible = False
        Me.DG22.Size = New System.Drawing.Size(142, 43)
        Me.DG22.TabIndex = 9
        Me.DG22.Tag = "0"
        '
        'DataGridViewTextBoxColumn43
        '
        Me.DataGridViewTextBoxColumn43.HeaderText = "c00"
        Me.DataGridViewTextBoxColumn43.Name = "DataGridViewTextBoxColumn43"
        Me.DataGridViewTextBoxColumn43.ReadOnly = True
        Me.DataGridViewTextBoxColumn43.Width = 20
        '
        'DataGridViewTextBoxColumn44
        '
        Me.DataGridViewTextBoxColumn44.HeaderText = "c01"
        Me.DataGridViewTextBoxColumn44.Name = "DataGridViewTextBoxColumn44"
        Me.DataGridViewTextBoxColumn44.ReadOnly = True
        Me.DataGridViewTextBoxColumn44.Width = 95
        '
        'BHsVi2
        '
        Me.BHsVi2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BHsVi2.ContextMenuStrip = Me.MenuHs
        Me.BHsVi2.Location = New System.Drawing.Point(125, 3)
        Me.BHsVi2.Name = "BHsVi2"
        Me.BHsVi2.Size = New System.Drawing.Size(20, 19)
        Me.BHsVi2.TabIndex = 6
        Me.BHsVi2.Text = "1"
        Me.BHsVi2.UseVisualStyleBackColor = True
        '
        'BReseVi2
        '
        Me.BReseVi2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.BReseVi2.Location = New System.Drawing.Point(82, 3)
        Me.BReseVi2.Name = "BReseVi2"
        Me.BReseVi2.Size = New System.Drawing.Size(20, 19)
        Me.BReseVi2.TabIndex = 5
        Me.BReseVi2.Text = "R"
        Me.BReseVi2.UseVisualStyleBackColor = True
        '
        'BProfeVi2
        '
        Me.BProfeVi2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.BProfeVi2.Location = New System.Drawing.Point(45, 3)
        Me.BProfeVi2.Name = "BProfeVi2"
        Me.BProfeVi2.Size = New System.Drawing.Size(20, 19)
        Me.BProfeVi2.TabIndex = 4
        Me.BProfeVi2.Text = "P"
        Me.BProfeVi2.UseVisualStyleBackColor = True
        '
        'BMateVi2
        '
        Me.BMateVi2.Location = New System.Drawing.Point(3, 3)
        Me.BMateVi2.Name = "BMateVi2"
        Me.BMateVi2.Size = New System.Drawing.Size(20, 19)
        Me.BMateVi2.TabIndex = 3
        Me.BMateVi2.Text = "M"
        Me.BMateVi2.UseVisualStyleBackColor = True
        '
        'PHora2
        '
        Me.PHora2.Controls.Add(Me.Label5)
        Me.PHora2.Controls.Add(Me.Label4)
        Me.PHora2.Controls.Add(Me.LBHora2)
        Me.PHora2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PHora2.Location = New System.Drawing.Point(4, 238)
        Me.PHora2.Name = "PHora2"
        Me.PHora2.Size = New System.Drawing.Size(44, 74)
        Me.PHora2.TabIndex = 22
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(1, 49)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(37, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "S:9 hs"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(9, 5)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(28, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "2da"
        '
        'LBHora2
        '
        Me.LBHora2.AutoSize = True
        Me.LBHora2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBHora2.Location = New System.Drawing.Point(2, 25)
        Me.LBHora2.Name = "LBHora2"
        Me.LBHora2.Size = New System.Drawing.Size(39, 13)
        Me.LBHora2.TabIndex = 5
        Me.LBHora2.Text = "19:30"
        Me.LBHora2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PLu1
        '
        Me.PLu1.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.PLu1.Controls.Add(Me.TLPLu1)
        Me.PLu1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PLu1.Location = New System.Drawing.Point(55, 157)
        Me.PLu1.Name = "PLu1"
        Me.PLu1.Size = New System.Drawing.Size(148, 74)
        Me.PLu1.TabIndex = 16
        Me.PLu1.Tag = "1"
        '
        'TLPLu1
        '
        Me.TLPLu1.ColumnCount = 4
        Me.TLPLu1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLPLu1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLPLu1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLPLu1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLPLu1.Controls.Add(Me.DG1, 0, 1)
        Me.TLPLu1.Controls.Add(Me.BHsLu1, 3, 0)
        Me.TLPLu1.Controls.Add(Me.BReseLu1, 2, 0)
        Me.TLPLu1.Controls.Add(Me.BProfeLu1, 1, 0)
        Me.TLPLu1.Controls.Add(Me.BMateLu1, 0, 0)
        Me.TLPLu1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLPLu1.Location = New System.Drawing.Point(0, 0)
        Me.TLPLu1.Name = "TLPLu1"
        Me.TLPLu1.RowCount = 2
        Me.TLPLu1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TLPLu1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLPLu1.Size = New System.Drawing.Size(148, 74)
        Me.TLPLu1.TabIndex = 0
        Me.TLPLu1.Tag = "TLPLu1"
        '
        'DG1
        '
        Me.DG1.AllowUserToAddRows = False
        Me.DG1.AllowUserToDeleteRows = False
        Me.DG1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DG1.ColumnHeadersVisible = False
        Me.DG1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2})
        Me.TLPLu1.SetColumnSpan(Me.DG1, 4)
        Me.DG1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DG1.Location = New System.Drawing.Point(3, 28)
        Me.DG1.Name = "DG1"
        Me.DG1.ReadOnly = True
        Me.DG1.RowHeadersVisible = False
        Me.DG1.Size = New System.Drawing.Size(142, 43)
        Me.DG1.TabIndex = 8
        Me.DG1.Tag = "0"
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "c00"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Width = 30
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "c01"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Width = 95
        '
        'BHsLu1
        '
        Me.BHsLu1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BHsLu1.ContextMenuStrip = Me.MenuHs
        Me.BHsLu1.Location = New System.Drawing.Point(125, 3)
        Me.BHsLu1.Name = "BHsLu1"
        Me.BHsLu1.Size = New System.Drawing.Size(20, 19)
        Me.BHsLu1.TabIndex = 6
        Me.BHsLu1.Text = "1"
        Me.BHsLu1.UseVisualStyleBackColor = True
        '
        'BReseLu1
        '
        Me.BReseLu1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.BReseLu1.Location = New System.Drawing.Point(82, 3)
        Me.BReseLu1.Name = "BReseLu1"
        Me.BReseLu1.Size = New System.Drawing.Size(20, 19)
        Me.BReseLu1.TabIndex = 5
        Me.BReseLu1.Text = "R"
        Me.BReseLu1.UseVisualStyleBackColor = True
        '
        'BProfeLu1
        '
        Me.BProfeLu1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.BProfeLu1.Location = New System.Drawing.Point(45, 3)
        Me.BProfeLu1.Name = "BProfeLu1"
        Me.BProfeLu1.Size = New System.Drawing.Size(20, 19)
        Me.BProfeLu1.TabIndex = 4
        Me.BProfeLu1.Text = "P"
        Me.BProfeLu1.UseVisualStyleBackColor = True
        '
        'BMateLu1
        '
        Me.BMateLu1.Location = New System.Drawing.Point(3, 3)
        Me.BMateLu1.Name = "BMateLu1"
        Me.BMateLu1.Size = New System.Drawing.Size(20, 19)
        Me.BMateLu1.TabIndex = 3
        Me.BMateLu1.Text = "M"
        Me.BMateLu1.UseVisualStyleBackColor = True
        '
        'PHora1
        '
        Me.PHora1.Controls.Add(Me.Label3)
        Me.PHora1.Controls.Add(Me.Label1)
        Me.PHora1.Controls.Add(Me.LBHora1)
        Me.PHora1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PHora1.Location = New System.Drawing.Point(4, 157)
        Me.PHora1.Name = "PHora1"
        Me.PHora1.Size = New System.Drawing.Size(44, 74)
        Me.PHora1.TabIndex = 15
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(1, 49)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(37, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "S:8 hs"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(9, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(25, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "1ra"
        '
        'LBHora1
        '
        Me.LBHora1.AutoSize = True
        Me.LBHora1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBHora1.Location = New System.Drawing.Point(2, 25)
        Me.LBHora1.Name = "LBHora1"
        Me.LBHora1.Size = New System.Drawing.Size(39, 13)
        Me.LBHora1.TabIndex = 5
        Me.LBHora1.Text = "18:30"
        Me.LBHora1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'P00
        '
        Me.P00.Dock = System.Windows.Forms.DockStyle.Fill
        Me.P00.Location = New System.Drawing.Point(4, 45)
        Me.P00.Name = "P00"
        Me.P00.Size = New System.Drawing.Size(44, 24)
        Me.P00.TabIndex = 13
        '
        'PSabado
        '
        Me.PSabado.Controls.Add(Me.TxSabado)
        Me.PSabado.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PSabado.Location = New System.Drawing.Point(830, 45)
        Me.PSabado.Name = "PSabado"
        Me.PSabado.Size = New System.Drawing.Size(150, 24)
        Me.PSabado.TabIndex = 7
        '
        'TxSabado
        '
        Me.TxSabado.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxSabado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxSabado.Location = New System.Drawing.Point(0, 0)
        Me.TxSabado.Name = "TxSabado"
        Me.TxSabado.ReadOnly = True
        Me.TxSabado.Size = New System.Drawing.Size(150, 20)
        Me.TxSabado.TabIndex = 1
        Me.TxSabado.Text = "SÁBADO"
        Me.TxSabado.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'PViernes
        '
        Me.PViernes.Controls.Add(Me.TxViernes)
        Me.PViernes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PViernes.Location = New System.Drawing.Point(675, 45)
        Me.PViernes.Name = "PViernes"
        Me.PViernes.Size = New System.Drawing.Size(148, 24)
        Me.PViernes.TabIndex = 6
        '
        'TxViernes
        '
        Me.TxViernes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxViernes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxViernes.Location = New System.Drawing.Point(0, 0)
        Me.TxViernes.Name = "TxViernes"
        Me.TxViernes.ReadOnly = True
        Me.TxViernes.Size = New System.Drawing.Size(148, 20)
        Me.TxViernes.TabIndex = 1
        Me.TxViernes.Text = "VIERNES"
        Me.TxViernes.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'PJueves
        '
        Me.PJueves.Controls.Add(Me.TxJueves)
        Me.PJueves.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PJueves.Location = New System.Drawing.Point(520, 45)
        Me.PJueves.Name = "PJueves"
        Me.PJueves.Size = New System.Drawing.Size(148, 24)
        Me.PJueves.TabIndex = 5
        '
        'TxJueves
        '
        Me.TxJueves.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxJueves.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxJueves.Location = New System.Drawing.Point(0, 0)
        Me.TxJueves.Name = "TxJueves"
        Me.TxJueves.ReadOnly = True
        Me.TxJueves.Size = New System.Drawing.Size(148, 20)
        Me.TxJueves.TabIndex = 1
        Me.TxJueves.Text = "JUEVES"
        Me.TxJueves.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'PMiercoles
        '
        Me.PMiercoles.Controls.Add(Me.TxMiercoles)
        Me.PMiercoles.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PMiercoles.Location = New System.Drawing.Point(365, 45)
        Me.PMiercoles.Name = "PMiercoles"
        Me.PMiercoles.Size = New System.Drawing.Size(148, 24)
        Me.PMiercoles.TabIndex = 4
        '
        'TxMiercoles
        '
        Me.TxMiercoles.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxMiercoles.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxMiercoles.Location = New System.Drawing.Point(0, 0)
        Me.TxMiercoles.Name = "TxMiercoles"
        Me.TxMiercoles.ReadOnly = True
        Me.TxMiercoles.Size = New System.Drawing.Size(148, 20)
        Me.TxMiercoles.TabIndex = 1
        Me.TxMiercoles.Text = "MIÉRCOLES"
        Me.TxMiercoles.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'PMartes
        '
        Me.PMartes.Controls.Add(Me.TxMartes)
        Me.PMartes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PMartes.Location = New System.Drawing.Point(210, 45)
        Me.PMartes.Name = "PMartes"
        Me.PMartes.Size = New System.Drawing.Size(148, 24)
        Me.PMartes.TabIndex = 3
        '
        'TxMartes
        '
        Me.TxMartes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxMartes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxMartes.Location = New System.Drawing.Point(0, 0)
        Me.TxMartes.Name = "TxMartes"
        Me.TxMartes.ReadOnly = True
        Me.TxMartes.Size = New System.Drawing.Size(148, 20)
        Me.TxMartes.TabIndex = 1
        Me.TxMartes.Text = "MARTES"
        Me.TxMartes.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'PEncabezados
        '
        Me.PEncabezados.BackColor = System.Drawing.SystemColors.Control
        Me.TLPGeneral.SetColumnSpan(Me.PEncabezados, 7)
        Me.PEncabezados.Controls.Add(Me.BtnAgregarProfesor)
        Me.PEncabezados.Controls.Add(Me.LBCurso)
        Me.PEncabezados.Controls.Add(Me.CBDivisiones)
        Me.PEncabezados.Controls.Add(Me.LBCarrera)
        Me.PEncabezados.Controls.Add(Me.LBTurno)
        Me.PEncabezados.Controls.Add(Me.LBAnioLectivo)
        Me.PEncabezados.Controls.Add(Me.Label2)
        Me.PEncabezados.Controls.Add(Me.CBCarreras)
        Me.PEncabezados.Controls.Add(Me.BtnCerrar)
        Me.PEncabezados.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PEncabezados.Location = New System.Drawing.Point(4, 4)
        Me.PEncabezados.Name = "PEncabezados"
        Me.PEncabezados.Size = New System.Drawing.Size(976, 34)
        Me.PEncabezados.TabIndex = 0
        '
        'BtnAgregarProfesor
        '
        Me.BtnAgregarProfesor.Location = New System.Drawing.Point(842, 0)
        Me.BtnAgregarProfesor.Name = "BtnAgregarProfesor"
        Me.BtnAgregarProfesor.Size = New System.Drawing.Size(64, 34)
        Me.BtnAgregarProfesor.TabIndex = 41
        Me.BtnAgregarProfesor.Text = "Agregar Profesor"
        Me.BtnAgregarProfesor.UseVisualStyleBackColor = True
        '
        'LBCurso
        '
        Me.LBCurso.AutoSize = True
        Me.LBCurso.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LBCurso.Location = New System.Drawing.Point(657, 11)
        Me.LBCurso.Name = "LBCurso"
        Me.LBCurso.Size = New System.Drawing.Size(16, 13)
        Me.LBCurso.TabIndex = 40
        Me.LBCurso.Text = "..."
        '
        'CBDivisiones
        '
        Me.CBDivisiones.FormattingEnabled = True
        Me.CBDivisiones.Location = New System.Drawing.Point(284, 3)
        Me.CBDivisiones.Name = "CBDivisiones"
        Me.CBDivisiones.Size = New System.Drawing.Size(70, 21)
        Me.CBDivisiones.TabIndex = 39
        '
        'LBCarrera
        '
        Me.LBCarrera.AutoSize = True
        Me.LBCarrera.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LBCarrera.Location = New System.Drawing.Point(368, 11)
        Me.LBCarrera.Name = "LBCarrera"
        Me.LBCarrera.Size = New System.Drawing.Size(16, 13)
        Me.LBCarrera.TabIndex = 38
        Me.LBCarrera.Text = "..."
        '
        'LBTurno
        '
        Me.LBTurno.AutoSize = True
        Me.LBTurno.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LBTurno.Location = New System.Drawing.Point(558, 11)
        Me.LBTurno.Name = "LBTurno"
        Me.LBTurno.Size = New System.Drawing.Size(16, 13)
        Me.LBTurno.TabIndex = 37
        Me.LBTurno.Text = "..."
        '
        'LBAnioLectivo
        '
        Me.LBAnioLectivo.AutoSize = True
        Me.LBAnioLectivo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LBAnioLectivo.Location = New System.Drawing.Point(82, 6)
        Me.LBAnioLectivo.Name = "LBAnioLectivo"
        Me.LBAnioLectivo.Size = New System.Drawing.Size(31, 13)
        Me.LBAnioLectivo.TabIndex = 36
        Me.LBAnioLectivo.Text = "1905"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(9, 6)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(67, 13)
        Me.Label2.TabIndex = 35
        Me.Label2.Text = "Año Lectivo:"
        '
        'CBCarreras
        '
        Me.CBCarreras.FormattingEnabled = True
        Me.CBCarreras.Location = New System.Drawing.Point(133, 3)
        Me.CBCarreras.Name = "CBCarreras"
        Me.CBCarreras.Size = New System.Drawing.Size(143, 21)
        Me.CBCarreras.TabIndex = 1
        '
        'BtnCerrar
        '
        Me.BtnCerrar.Location = New System.Drawing.Point(912, 0)
        Me.BtnCerrar.Name = "BtnCerrar"
        Me.BtnCerrar.Size = New System.Drawing.Size(64, 34)
        Me.BtnCerrar.TabIndex = 0
        Me.BtnCerrar.Text = "Cerrar"
        Me.BtnCerrar.UseVisualStyleBackColor = True
        '
        'PLunes
        '
        Me.PLunes.Controls.Add(Me.TxLunes)
        Me.PLunes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PLunes.Location = New System.Drawing.Point(55, 45)
        Me.PLunes.Name = "PLunes"
        Me.PLunes.Size = New System.Drawing.Size(148, 24)
        Me.PLunes.TabIndex = 2
        '
        'TxLunes
        '
        Me.TxLunes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxLunes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxLunes.Location = New System.Drawing.Point(0, 0)
        Me.TxLunes.Name = "TxLunes"
        Me.TxLunes.ReadOnly = True
        Me.TxLunes.Size = New System.Drawing.Size(148, 20)
        Me.TxLunes.TabIndex = 0
        Me.TxLunes.Text = "LUNES"
        Me.TxLunes.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'PHora0
        '
        Me.PHora0.Controls.Add(Me.Label9)
        Me.PHora0.Controls.Add(Me.LBHoraPH)
        Me.PHora0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PHora0.Location = New System.Drawing.Point(4, 76)
        Me.PHora0.Name = "PHora0"
        Me.PHora0.Size = New System.Drawing.Size(44, 74)
        Me.PHora0.TabIndex = 8
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(9, 5)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(24, 13)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = "PH"
        '
        'LBHoraPH
        '
        Me.LBHoraPH.AutoSize = True
        Me.LBHoraPH.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBHoraPH.Location = New System.Drawing.Point(2, 25)
        Me.LBHoraPH.Name = "LBHoraPH"
        Me.LBHoraPH.Size = New System.Drawing.Size(39, 13)
        Me.LBHoraPH.TabIndex = 5
        Me.LBHoraPH.Text = "17:30"
        Me.LBHoraPH.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PMa0
        '
        Me.PMa0.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.PMa0.Controls.Add(Me.TLPMa0)
        Me.PMa0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PMa0.Location = New System.Drawing.Point(210, 76)
        Me.PMa0.Name = "PMa0"
        Me.PMa0.Size = New System.Drawing.Size(148, 74)
        Me.PMa0.TabIndex = 10
        Me.PMa0.Tag = "5"
        '
        'TLPMa0
        '
        Me.TLPMa0.ColumnCount = 4
        Me.TLPMa0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLPMa0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLPMa0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLPMa0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLPMa0.Controls.Add(Me.DG5, 0, 1)
        Me.TLPMa0.Controls.Add(Me.BHsMa0, 3, 0)
        Me.TLPMa0.Controls.Add(Me.BReseMa0, 2, 0)
        Me.TLPMa0.Controls.Add(Me.BProfeMa0, 1, 0)
        Me.TLPMa0.Controls.Add(Me.BMateMa0, 0, 0)
        Me.TLPMa0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLPMa0.Location = New System.Drawing.Point(0, 0)
        Me.TLPMa0.Name = "TLPMa0"
        Me.TLPMa0.RowCount = 2
        Me.TLPMa0.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 34.0!))
        Me.TLPMa0.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 66.0!))
        Me.TLPMa0.Size = New System.Drawing.Size(148, 74)
        Me.TLPMa0.TabIndex = 2
        Me.TLPMa0.Tag = "TLPLu1"
        '
        'DG5
        '
        Me.DG5.AllowUserToAddRows = False
        Me.DG5.AllowUserToDeleteRows = False
        Me.DG5.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DG5.ColumnHeadersVisible = False
        Me.DG5.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn9, Me.DataGridViewTextBoxColumn10})
        Me.TLPMa0.SetColumnSpan(Me.DG5, 4)
        Me.DG5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DG5.Location = New System.Drawing.Point(3, 28)
        Me.DG5.Name = "DG5"
        Me.DG5.ReadOnly = True
        Me.DG5.RowHeadersVisible = False
        Me.DG5.Size = New System.Drawing.Size(142, 43)
        Me.DG5.TabIndex = 9
        Me.DG5.Tag = "0"
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.HeaderText = "c00"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        Me.DataGridViewTextBoxColumn9.Width = 20
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.HeaderText = "c01"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        Me.DataGridViewTextBoxColumn10.Width = 95
        '
        'BHsMa0
        '
        Me.BHsMa0.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BHsMa0.ContextMenuStrip = Me.MenuHs
        Me.BHsMa0.Location = New System.Drawing.Point(125, 3)
        Me.BHsMa0.Name = "BHsMa0"
        Me.BHsMa0.Size = New System.Drawing.Size(20, 19)
        Me.BHsMa0.TabIndex = 6
        Me.BHsMa0.Text = "1"
        Me.BHsMa0.UseVisualStyleBackColor = True
        '
        'BReseMa0
        '
        Me.BReseMa0.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.BReseMa0.Location = New System.Drawing.Point(82, 3)
        Me.BReseMa0.Name = "BReseMa0"
        Me.BReseMa0.Size = New System.Drawing.Size(20, 19)
        Me.BReseMa0.TabIndex = 5
        Me.BReseMa0.Text = "R"
        Me.BReseMa0.UseVisualStyleBackColor = True
        '
        'BProfeMa0
        '
        Me.BProfeMa0.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.BProfeMa0.Location = New System.Drawing.Point(45, 3)
        Me.BProfeMa0.Name = "BProfeMa0"
        Me.BProfeMa0.Size = New System.Drawing.Size(20, 19)
        Me.BProfeMa0.TabIndex = 4
        Me.BProfeMa0.Text = "P"
        Me.BProfeMa0.UseVisualStyleBackColor = True
        '
        'BMateMa0
        '
        Me.BMateMa0.Location = New System.Drawing.Point(3, 3)
        Me.BMateMa0.Name = "BMateMa0"
        Me.BMateMa0.Size = New System.Drawing.Size(20, 19)
        Me.BMateMa0.TabIndex = 3
        Me.BMateMa0.Text = "M"
        Me.BMateMa0.UseVisualStyleBackColor = True
        '
        'PPromos
        '
        Me.PPromos.Controls.Add(Me.LBPromos)
        Me.PPromos.Controls.Add(Me.Label15)
        Me.PPromos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PPromos.Location = New System.Drawing.Point(830, 481)
        Me.PPromos.Name = "PPromos"
        Me.PPromos.Size = New System.Drawing.Size(150, 166)
        Me.PPromos.TabIndex = 48
        '
        'LBPromos
        '
        Me.LBPromos.FormattingEnabled = True
        Me.LBPromos.Location = New System.Drawing.Point(5, 25)
        Me.LBPromos.Name = "LBPromos"
        Me.LBPromos.Size = New System.Drawing.Size(142, 108)
        Me.LBPromos.TabIndex = 54
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(7, 8)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(89, 13)
        Me.Label15.TabIndex = 53
        Me.Label15.Text = "Promocionales"
        '
        'PLu2
        '
        Me.PLu2.BackColor = System.Drawing.Color.White
        Me.PLu2.Controls.Add(Me.TLPLu2)
        Me.PLu2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PLu2.Location = New System.Drawing.Point(55, 238)
        Me.PLu2.Name = "PLu2"
        Me.PLu2.Size = New System.Drawing.Size(148, 74)
        Me.PLu2.TabIndex = 25
        Me.PLu2.Tag = "2"
        '
        'TLPLu2
        '
        Me.TLPLu2.ColumnCount = 4
        Me.TLPLu2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLPLu2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLPLu2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLPLu2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLPLu2.Controls.Add(Me.DG2, 0, 1)
        Me.TLPLu2.Controls.Add(Me.BHsLu2, 3, 0)
        Me.TLPLu2.Controls.Add(Me.BReseLu2, 2, 0)
        Me.TLPLu2.Controls.Add(Me.BProfeLu2, 1, 0)
        Me.TLPLu2.Controls.Add(Me.BMateLu2, 0, 0)
        Me.TLPLu2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLPLu2.Location = New System.Drawing.Point(0, 0)
        Me.TLPLu2.Name = "TLPLu2"
        Me.TLPLu2.RowCount = 2
        Me.TLPLu2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 34.0!))
        Me.TLPLu2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 66.0!))
        Me.TLPLu2.Size = New System.Drawing.Size(148, 74)
        Me.TLPLu2.TabIndex = 1
        Me.TLPLu2.Tag = "TLPLu1"
        '
        'DG2
        '
        Me.DG2.AllowUserToAddRows = False
        Me.DG2.AllowUserToDeleteRows = False
        Me.DG2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DG2.ColumnHeadersVisible = False
        Me.DG2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4})
        Me.TLPLu2.SetColumnSpan(Me.DG2, 4)
        Me.DG2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DG2.Location = New System.Drawing.Point(3, 28)
        Me.DG2.Name = "DG2"
        Me.DG2.ReadOnly = True
        Me.DG2.RowHeadersVisible = False
        Me.DG2.Size = New System.Drawing.Size(142, 43)
        Me.DG2.TabIndex = 8
        Me.DG2.Tag = "0"
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "c00"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Width = 20
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.HeaderText = "c01"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Width = 95
        '
        'BHsLu2
        '
        Me.BHsLu2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BHsLu2.ContextMenuStrip = Me.MenuHs
        Me.BHsLu2.Location = New System.Drawing.Point(125, 3)
        Me.BHsLu2.Name = "BHsLu2"
        Me.BHsLu2.Size = New System.Drawing.Size(20, 19)
        Me.BHsLu2.TabIndex = 6
        Me.BHsLu2.Text = "1"
        Me.BHsLu2.UseVisualStyleBackColor = True
        '
        'BReseLu2
        '
        Me.BReseLu2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.BReseLu2.Location = New System.Drawing.Point(82, 3)
        Me.BReseLu2.Name = "BReseLu2"
        Me.BReseLu2.Size = New System.Drawing.Size(20, 19)
        Me.BReseLu2.TabIndex = 5
        Me.BReseLu2.Text = "R"
        Me.BReseLu2.UseVisualStyleBackColor = True
        '
        'BProfeLu2
        '
        Me.BProfeLu2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.BProfeLu2.Location = New System.Drawing.Point(45, 3)
        Me.BProfeLu2.Name = "BProfeLu2"
        Me.BProfeLu2.Size = New System.Drawing.Size(20, 19)
        Me.BProfeLu2.TabIndex = 4
        Me.BProfeLu2.Text = "P"
        Me.BProfeLu2.UseVisualStyleBackColor = True
    End Sub
End Class
