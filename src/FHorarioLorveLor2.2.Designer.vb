Partial Class FHorarioLorveLor2
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        '
        'DG9
        '
        Me.DG9.AllowUserToAddRows = False
        Me.DG9.AllowUserToDeleteRows = False
        Me.DG9.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DG9.ColumnHeadersVisible = False
        Me.DG9.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn17, Me.DataGridViewTextBoxColumn18})
        Me.TLPMa4.SetColumnSpan(Me.DG9, 4)
        Me.DG9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DG9.Location = New System.Drawing.Point(3, 28)
        Me.DG9.Name = "DG9"
        Me.DG9.ReadOnly = True
        Me.DG9.RowHeadersVisible = False
        Me.DG9.Size = New System.Drawing.Size(142, 43)
        Me.DG9.TabIndex = 9
        Me.DG9.Tag = "0"
        '
        'DataGridViewTextBoxColumn17
        '
        Me.DataGridViewTextBoxColumn17.HeaderText = "c00"
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        Me.DataGridViewTextBoxColumn17.ReadOnly = True
        Me.DataGridViewTextBoxColumn17.Width = 20
        '
        'DataGridViewTextBoxColumn18
        '
        Me.DataGridViewTextBoxColumn18.HeaderText = "c01"
        Me.DataGridViewTextBoxColumn18.Name = "DataGridViewTextBoxColumn18"
        Me.DataGridViewTextBoxColumn18.ReadOnly = True
        Me.DataGridViewTextBoxColumn18.Width = 95
        '
        'BHsMa4
        '
        Me.BHsMa4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BHsMa4.ContextMenuStrip = Me.MenuHs
        Me.BHsMa4.Location = New System.Drawing.Point(125, 3)
        Me.BHsMa4.Name = "BHsMa4"
        Me.BHsMa4.Size = New System.Drawing.Size(20, 19)
        Me.BHsMa4.TabIndex = 6
        Me.BHsMa4.Text = "1"
        Me.BHsMa4.UseVisualStyleBackColor = True
        '
        'BReseMa4
        '
        Me.BReseMa4.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.BReseMa4.Location = New System.Drawing.Point(82, 3)
        Me.BReseMa4.Name = "BReseMa4"
        Me.BReseMa4.Size = New System.Drawing.Size(20, 19)
        Me.BReseMa4.TabIndex = 5
        Me.BReseMa4.Text = "R"
        Me.BReseMa4.UseVisualStyleBackColor = True
        '
        'BProfeMa4
        '
        Me.BProfeMa4.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.BProfeMa4.Location = New System.Drawing.Point(45, 3)
        Me.BProfeMa4.Name = "BProfeMa4"
        Me.BProfeMa4.Size = New System.Drawing.Size(20, 19)
        Me.BProfeMa4.TabIndex = 4
        Me.BProfeMa4.Text = "P"
        Me.BProfeMa4.UseVisualStyleBackColor = True
        '
        'BMateMa4
        '
        Me.BMateMa4.Location = New System.Drawing.Point(3, 3)
        Me.BMateMa4.Name = "BMateMa4"
        Me.BMateMa4.Size = New System.Drawing.Size(20, 19)
        Me.BMateMa4.TabIndex = 3
        Me.BMateMa4.Text = "M"
        Me.BMateMa4.UseVisualStyleBackColor = True
        '
        'PSa3
        '
        Me.PSa3.BackColor = System.Drawing.Color.White
        Me.PSa3.Controls.Add(Me.TLPSa3)
        Me.PSa3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PSa3.Location = New System.Drawing.Point(830, 319)
        Me.PSa3.Name = "PSa3"
        Me.PSa3.Size = New System.Drawing.Size(150, 74)
        Me.PSa3.TabIndex = 67
        Me.PSa3.Tag = "27"
        '
        'TLPSa3
        '
        Me.TLPSa3.ColumnCount = 4
        Me.TLPSa3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLPSa3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLPSa3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLPSa3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLPSa3.Controls.Add(Me.DG27, 0, 1)
        Me.TLPSa3.Controls.Add(Me.BHsSa3, 3, 0)
        Me.TLPSa3.Controls.Add(Me.BReseSa3, 2, 0)
        Me.TLPSa3.Controls.Add(Me.BProfeSa3, 1, 0)
        Me.TLPSa3.Controls.Add(Me.BMateSa3, 0, 0)
        Me.TLPSa3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLPSa3.Location = New System.Drawing.Point(0, 0)
        Me.TLPSa3.Name = "TLPSa3"
        Me.TLPSa3.RowCount = 2
        Me.TLPSa3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 34.0!))
        Me.TLPSa3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 66.0!))
        Me.TLPSa3.Size = New System.Drawing.Size(150, 74)
        Me.TLPSa3.TabIndex = 3
        Me.TLPSa3.Tag = "TLPLu1"
        '
        'DG27
        '
        Me.DG27.AllowUserToAddRows = False
        Me.DG27.AllowUserToDeleteRows = False
        Me.DG27.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DG27.ColumnHeadersVisible = False
        Me.DG27.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn53, Me.DataGridViewTextBoxColumn54})
        Me.TLPSa3.SetColumnSpan(Me.DG27, 4)
        Me.DG27.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DG27.Location = New System.Drawing.Point(3, 28)
        Me.DG27.Name = "DG27"
        Me.DG27.ReadOnly = True
        Me.DG27.RowHeadersVisible = False
        Me.DG27.Size = New System.Drawing.Size(144, 43)
        Me.DG27.TabIndex = 9
        Me.DG27.Tag = "0"
        '
        'DataGridViewTextBoxColumn53
        '
        Me.DataGridViewTextBoxColumn53.HeaderText = "c00"
        Me.DataGridViewTextBoxColumn53.Name = "DataGridViewTextBoxColumn53"
        Me.DataGridViewTextBoxColumn53.ReadOnly = True
        Me.DataGridViewTextBoxColumn53.Width = 20
        '
        'DataGridViewTextBoxColumn54
        '
        Me.DataGridViewTextBoxColumn54.HeaderText = "c01"
        Me.DataGridViewTextBoxColumn54.Name = "DataGridViewTextBoxColumn54"
        Me.DataGridViewTextBoxColumn54.ReadOnly = True
        Me.DataGridViewTextBoxColumn54.Width = 95
        '
        'BHsSa3
        '
        Me.BHsSa3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BHsSa3.ContextMenuStrip = Me.MenuHs
        Me.BHsSa3.Location = New System.Drawing.Point(127, 3)
        Me.BHsSa3.Name = "BHsSa3"
        Me.BHsSa3.Size = New System.Drawing.Size(20, 19)
        Me.BHsSa3.TabIndex = 6
        Me.BHsSa3.Text = "1"
        Me.BHsSa3.UseVisualStyleBackColor = True
        '
        'BReseSa3
        '
        Me.BReseSa3.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.BReseSa3.Location = New System.Drawing.Point(82, 3)
        Me.BReseSa3.Name = "BReseSa3"
        Me.BReseSa3.Size = New System.Drawing.Size(20, 19)
        Me.BReseSa3.TabIndex = 5
        Me.BReseSa3.Text = "R"
        Me.BReseSa3.UseVisualStyleBackColor = True
        '
        'BProfeSa3
        '
        Me.BProfeSa3.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.BProfeSa3.Location = New System.Drawing.Point(45, 3)
        Me.BProfeSa3.Name = "BProfeSa3"
        Me.BProfeSa3.Size = New System.Drawing.Size(20, 19)
        Me.BProfeSa3.TabIndex = 4
        Me.BProfeSa3.Text = "P"
        Me.BProfeSa3.UseVisualStyleBackColor = True
        '
        'BMateSa3
        '
        Me.BMateSa3.Location = New System.Drawing.Point(3, 3)
        Me.BMateSa3.Name = "BMateSa3"
        Me.BMateSa3.Size = New System.Drawing.Size(20, 19)
        Me.BMateSa3.TabIndex = 3
        Me.BMateSa3.Text = "M"
        Me.BMateSa3.UseVisualStyleBackColor = True
        '
        'PVi3
        '
        Me.PVi3.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.PVi3.Controls.Add(Me.TLPVi3)
        Me.PVi3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PVi3.Location = New System.Drawing.Point(675, 319)
        Me.PVi3.Name = "PVi3"
        Me.PVi3.Size = New System.Drawing.Size(148, 74)
        Me.PVi3.TabIndex = 66
        Me.PVi3.Tag = "23"
        '
        'TLPVi3
        '
        Me.TLPVi3.ColumnCount = 4
        Me.TLPVi3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLPVi3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLPVi3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLPVi3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLPVi3.Controls.Add(Me.DG23, 0, 1)
        Me.TLPVi3.Controls.Add(Me.BHsVi3, 3, 0)
        Me.TLPVi3.Controls.Add(Me.BReseVi3, 2, 0)
        Me.TLPVi3.Controls.Add(Me.BProfeVi3, 1, 0)
        Me.TLPVi3.Controls.Add(Me.BMateVi3, 0, 0)
        Me.TLPVi3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLPVi3.Location = New System.Drawing.Point(0, 0)
        Me.TLPVi3.Name = "TLPVi3"
        Me.TLPVi3.RowCount = 2
        Me.TLPVi3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 34.0!))
        Me.TLPVi3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 66.0!))
        Me.TLPVi3.Size = New System.Drawing.Size(148, 74)
        Me.TLPVi3.TabIndex = 3
        Me.TLPVi3.Tag = "TLPLu1"
        '
        'DG23
        '
        Me.DG23.AllowUserToAddRows = False
        Me.DG23.AllowUserToDeleteRows = False
        Me.DG23.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DG23.ColumnHeadersVisible = False
        Me.DG23.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn45, Me.DataGridViewTextBoxColumn46})
        Me.TLPVi3.SetColumnSpan(Me.DG23, 4)
        Me.DG23.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DG23.Location = New System.Drawing.Point(3, 28)
        Me.DG23.Name = "DG23"
        Me.DG23.ReadOnly = True
        Me.DG23.RowHeadersVisible = False
        Me.DG23.Size = New System.Drawing.Size(142, 43)
        Me.DG23.TabIndex = 9
        Me.DG23.Tag = "0"
        '
        'DataGridViewTextBoxColumn45
        '
        Me.DataGridViewTextBoxColumn45.HeaderText = "c00"
        Me.DataGridViewTextBoxColumn45.Name = "DataGridViewTextBoxColumn45"
        Me.DataGridViewTextBoxColumn45.ReadOnly = True
        Me.DataGridViewTextBoxColumn45.Width = 20
        '
        'DataGridViewTextBoxColumn46
        '
        Me.DataGridViewTextBoxColumn46.HeaderText = "c01"
        Me.DataGridViewTextBoxColumn46.Name = "DataGridViewTextBoxColumn46"
        Me.DataGridViewTextBoxColumn46.ReadOnly = True
        Me.DataGridViewTextBoxColumn46.Width = 95
        '
        'BHsVi3
        '
        Me.BHsVi3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BHsVi3.ContextMenuStrip = Me.MenuHs
        Me.BHsVi3.Location = New System.Drawing.Point(125, 3)
        Me.BHsVi3.Name = "BHsVi3"
        Me.BHsVi3.Size = New System.Drawing.Size(20, 19)
        Me.BHsVi3.TabIndex = 6
        Me.BHsVi3.Text = "1"
        Me.BHsVi3.UseVisualStyleBackColor = True
        '
        'BReseVi3
        '
        Me.BReseVi3.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.BReseVi3.Location = New System.Drawing.Point(82, 3)
        Me.BReseVi3.Name = "BReseVi3"
        Me.BReseVi3.Size = New System.Drawing.Size(20, 19)
        Me.BReseVi3.TabIndex = 5
        Me.BReseVi3.Text = "R"
        Me.BReseVi3.UseVisualStyleBackColor = True
        '
        'BProfeVi3
        '
        Me.BProfeVi3.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.BProfeVi3.Location = New System.Drawing.Point(45, 3)
        Me.BProfeVi3.Name = "BProfeVi3"
        Me.BProfeVi3.Size = New System.Drawing.Size(20, 19)
        Me.BProfeVi3.TabIndex = 4
        Me.BProfeVi3.Text = "P"
        Me.BProfeVi3.UseVisualStyleBackColor = True
        '
        'BMateVi3
        '
        Me.BMateVi3.Location = New System.Drawing.Point(3, 3)
        Me.BMateVi3.Name = "BMateVi3"
        Me.BMateVi3.Size = New System.Drawing.Size(20, 19)
        Me.BMateVi3.TabIndex = 3
        Me.BMateVi3.Text = "M"
        Me.BMateVi3.UseVisualStyleBackColor = True
        '
        'PJu3
        '
        Me.PJu3.BackColor = System.Drawing.Color.White
        Me.PJu3.Controls.Add(Me.TLPJu3)
        Me.PJu3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PJu3.Location = New System.Drawing.Point(520, 319)
        Me.PJu3.Name = "PJu3"
        Me.PJu3.Size = New System.Drawing.Size(148, 74)
        Me.PJu3.TabIndex = 65
        Me.PJu3.Tag = "18"
        '
        'TLPJu3
        '
        Me.TLPJu3.ColumnCount = 4
        Me.TLPJu3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLPJu3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLPJu3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLPJu3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLPJu3.Controls.Add(Me.DG18, 0, 1)
        Me.TLPJu3.Controls.Add(Me.BHsJu3, 3, 0)
        Me.TLPJu3.Controls.Add(Me.BReseJu3, 2, 0)
        Me.TLPJu3.Controls.Add(Me.BProfeJu3, 1, 0)
        Me.TLPJu3.Controls.Add(Me.BMateJu3, 0, 0)
        Me.TLPJu3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLPJu3.Location = New System.Drawing.Point(0, 0)
        Me.TLPJu3.Name = "TLPJu3"
        Me.TLPJu3.RowCount = 2
        Me.TLPJu3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 34.0!))
        Me.TLPJu3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 66.0!))
        Me.TLPJu3.Size = New System.Drawing.Size(148, 74)
        Me.TLPJu3.TabIndex = 3
        Me.TLPJu3.Tag = "TLPLu1"
        '
        'DG18
        '
        Me.DG18.AllowUserToAddRows = False
        Me.DG18.AllowUserToDeleteRows = False
        Me.DG18.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DG18.ColumnHeadersVisible = False
        Me.DG18.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn35, Me.DataGridViewTextBoxColumn36})
        Me.TLPJu3.SetColumnSpan(Me.DG18, 4)
        Me.DG18.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DG18.Location = New System.Drawing.Point(3, 28)
        Me.DG18.Name = "DG18"
        Me.DG18.ReadOnly = True
        Me.DG18.RowHeadersVisible = False
        Me.DG18.Size = New System.Drawing.Size(142, 43)
        Me.DG18.TabIndex = 9
        Me.DG18.Tag = "0"
        '
        'DataGridViewTextBoxColumn35
        '
        Me.DataGridViewTextBoxColumn35.HeaderText = "c00"
        Me.DataGridViewTextBoxColumn35.Name = "DataGridViewTextBoxColumn35"
        Me.DataGridViewTextBoxColumn35.ReadOnly = True
        Me.DataGridViewTextBoxColumn35.Width = 20
        '
        'DataGridViewTextBoxColumn36
        '
        Me.DataGridViewTextBoxColumn36.HeaderText = "c01"
        Me.DataGridViewTextBoxColumn36.Name = "DataGridViewTextBoxColumn36"
        Me.DataGridViewTextBoxColumn36.ReadOnly = True
        Me.DataGridViewTextBoxColumn36.Width = 95
        '
        'BHsJu3
        '
        Me.BHsJu3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BHsJu3.ContextMenuStrip = Me.MenuHs
        Me.BHsJu3.Location = New System.Drawing.Point(125, 3)
        Me.BHsJu3.Name = "BHsJu3"
        Me.BHsJu3.Size = New System.Drawing.Size(20, 19)
        Me.BHsJu3.TabIndex = 6
        Me.BHsJu3.Text = "1"
        Me.BHsJu3.UseVisualStyleBackColor = True
        '
        'BReseJu3
        '
        Me.BReseJu3.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.BReseJu3.Location = New System.Drawing.Point(82, 3)
        Me.BReseJu3.Name = "BReseJu3"
        Me.BReseJu3.Size = New System.Drawing.Size(20, 19)
        Me.BReseJu3.TabIndex = 5
        Me.BReseJu3.Text = "R"
        Me.BReseJu3.UseVisualStyleBackColor = True
        '
        'BProfeJu3
        '
        Me.BProfeJu3.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.BProfeJu3.Location = New System.Drawing.Point(45, 3)
        Me.BProfeJu3.Name = "BProfeJu3"
        Me.BProfeJu3.Size = New System.Drawing.Size(20, 19)
        Me.BProfeJu3.TabIndex = 4
        Me.BProfeJu3.Text = "P"
        Me.BProfeJu3.UseVisualStyleBackColor = True
        '
        'BMateJu3
        '
        Me.BMateJu3.Location = New System.Drawing.Point(3, 3)
        Me.BMateJu3.Name = "BMateJu3"
        Me.BMateJu3.Size = New System.Drawing.Size(20, 19)
        Me.BMateJu3.TabIndex = 3
        Me.BMateJu3.Text = "M"
        Me.BMateJu3.UseVisualStyleBackColor = True
        '
        'PMi3
        '
        Me.PMi3.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.PMi3.Controls.Add(Me.TLPMi3)
        Me.PMi3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PMi3.Location = New System.Drawing.Point(365, 319)
        Me.PMi3.Name = "PMi3"
        Me.PMi3.Size = New System.Drawing.Size(148, 74)
        Me.PMi3.TabIndex = 64
        Me.PMi3.Tag = "13"
        '
        'TLPMi3
        '
        Me.TLPMi3.ColumnCount = 4
        Me.TLPMi3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLPMi3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLPMi3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLPMi3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLPMi3.Controls.Add(Me.DG13, 0, 1)
        Me.TLPMi3.Controls.Add(Me.BHsMi3, 3, 0)
        Me.TLPMi3.Controls.Add(Me.BReseMi3, 2, 0)
        Me.TLPMi3.Controls.Add(Me.BProfeMi3, 1, 0)
        Me.TLPMi3.Controls.Add(Me.BMateMi3, 0, 0)
        Me.TLPMi3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLPMi3.Location = New System.Drawing.Point(0, 0)
        Me.TLPMi3.Name = "TLPMi3"
        Me.TLPMi3.RowCount = 2
        Me.TLPMi3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 34.0!))
        Me.TLPMi3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 66.0!))
        Me.TLPMi3.Size = New System.Drawing.Size(148, 74)
        Me.TLPMi3.TabIndex = 3
        Me.TLPMi3.Tag = "TLPLu1"
        '
        'DG13
        '
        Me.DG13.AllowUserToAddRows = False
        Me.DG13.AllowUserToDeleteRows = False
        Me.DG13.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DG13.ColumnHeadersVisible = False
        Me.DG13.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn25, Me.DataGridViewTextBoxColumn26})
        Me.TLPMi3.SetColumnSpan(Me.DG13, 4)
        Me.DG13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DG13.Location = New System.Drawing.Point(3, 28)
        Me.DG13.Name = "DG13"
        Me.DG13.ReadOnly = True
        Me.DG13.RowHeadersVisible = False
        Me.DG13.Size = New System.Drawing.Size(142, 43)
        Me.DG13.TabIndex = 9
        Me.DG13.Tag = "0"
        '
        'DataGridViewTextBoxColumn25
        '
        Me.DataGridViewTextBoxColumn25.HeaderText = "c00"
        Me.DataGridViewTextBoxColumn25.Name = "DataGridViewTextBoxColumn25"
        Me.DataGridViewTextBoxColumn25.ReadOnly = True
        Me.DataGridViewTextBoxColumn25.Width = 20
        '
        'DataGridViewTextBoxColumn26
        '
        Me.DataGridViewTextBoxColumn26.HeaderText = "c01"
        Me.DataGridViewTextBoxColumn26.Name = "DataGridViewTextBoxColumn26"
        Me.DataGridViewTextBoxColumn26.ReadOnly = True
        Me.DataGridViewTextBoxColumn26.Width = 95
        '
        'BHsMi3
        '
        Me.BHsMi3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BHsMi3.ContextMenuStrip = Me.MenuHs
        Me.BHsMi3.Location = New System.Drawing.Point(125, 3)
        Me.BHsMi3.Name = "BHsMi3"
        Me.BHsMi3.Size = New System.Drawing.Size(20, 19)
        Me.BHsMi3.TabIndex = 6
        Me.BHsMi3.Text = "1"
        Me.BHsMi3.UseVisualStyleBackColor = True
        '
        'BReseMi3
        '
        Me.BReseMi3.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.BReseMi3.Location = New System.Drawing.Point(82, 3)
        Me.BReseMi3.Name = "BReseMi3"
        Me.BReseMi3.Size = New System.Drawing.Size(20, 19)
        Me.BReseMi3.TabIndex = 5
        Me.BReseMi3.Text = "R"
        Me.BReseMi3.UseVisualStyleBackColor = True
        '
        'BProfeMi3
        '
        Me.BProfeMi3.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.BProfeMi3.Location = New System.Drawing.Point(45, 3)
        Me.BProfeMi3.Name = "BProfeMi3"
        Me.BProfeMi3.Size = New System.Drawing.Size(20, 19)
        Me.BProfeMi3.TabIndex = 4
        Me.BProfeMi3.Text = "P"
        Me.BProfeMi3.UseVisualStyleBackColor = True
        '
        'BMateMi3
        '
        Me.BMateMi3.Location = New System.Drawing.Point(3, 3)
        Me.BMateMi3.Name = "BMateMi3"
        Me.BMateMi3.Size = New System.Drawing.Size(20, 19)
        Me.BMateMi3.TabIndex = 3
        Me.BMateMi3.Text = "M"
        Me.BMateMi3.UseVisualStyleBackColor = True
        '
        'PMa3
        '
        Me.PMa3.BackColor = System.Drawing.Color.White
        Me.PMa3.Controls.Add(Me.TLPMa3)
        Me.PMa3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PMa3.Location = New System.Drawing.Point(210, 319)
        Me.PMa3.Name = "PMa3"
        Me.PMa3.Size = New System.Drawing.Size(148, 74)
        Me.PMa3.TabIndex = 63
        Me.PMa3.Tag = "8"
        '
        'TLPMa3
        '
        Me.TLPMa3.ColumnCount = 4
        Me.TLPMa3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLPMa3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLPMa3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLPMa3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLPMa3.Controls.Add(Me.DG8, 0, 1)
        Me.TLPMa3.Controls.Add(Me.BHsMa3, 3, 0)
        Me.TLPMa3.Controls.Add(Me.BReseMa3, 2, 0)
        Me.TLPMa3.Controls.Add(Me.BProfeMa3, 1, 0)
        Me.TLPMa3.Controls.Add(Me.BMateMa3, 0, 0)
        Me.TLPMa3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLPMa3.Location = New System.Drawing.Point(0, 0)
        Me.TLPMa3.Name = "TLPMa3"
        Me.TLPMa3.RowCount = 2
        Me.TLPMa3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 34.0!))
        Me.TLPMa3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 66.0!))
        Me.TLPMa3.Size = New System.Drawing.Size(148, 74)
        Me.TLPMa3.TabIndex = 3
        Me.TLPMa3.Tag = "TLPLu1"
        '
        'DG8
        '
        Me.DG8.AllowUserToAddRows = False
        Me.DG8.AllowUserToDeleteRows = False
        Me.DG8.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DG8.ColumnHeadersVisible = False
        Me.DG8.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn15, Me.DataGridViewTextBoxColumn16})
        Me.TLPMa3.SetColumnSpan(Me.DG8, 4)
        Me.DG8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DG8.Location = New System.Drawing.Point(3, 28)
        Me.DG8.Name = "DG8"
        Me.DG8.ReadOnly = True
        Me.DG8.RowHeadersVisible = False
        Me.DG8.Size = New System.Drawing.Size(142, 43)
        Me.DG8.TabIndex = 9
        Me.DG8.Tag = "0"
        '
        'DataGridViewTextBoxColumn15
        '
        Me.DataGridViewTextBoxColumn15.HeaderText = "c00"
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn15.ReadOnly = True
        Me.DataGridViewTextBoxColumn15.Width = 20
        '
        'DataGridViewTextBoxColumn16
        '
        Me.DataGridViewTextBoxColumn16.HeaderText = "c01"
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn16.ReadOnly = True
        Me.DataGridViewTextBoxColumn16.Width = 95
        '
        'BHsMa3
        '
        Me.BHsMa3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BHsMa3.ContextMenuStrip = Me.MenuHs
        Me.BHsMa3.Location = New System.Drawing.Point(125, 3)
        Me.BHsMa3.Name = "BHsMa3"
        Me.BHsMa3.Size = New System.Drawing.Size(20, 19)
        Me.BHsMa3.TabIndex = 6
        Me.BHsMa3.Text = "1"
        Me.BHsMa3.UseVisualStyleBackColor = True
        '
        'BReseMa3
        '
        Me.BReseMa3.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.BReseMa3.Location = New System.Drawing.Point(82, 3)
        Me.BReseMa3.Name = "BReseMa3"
        Me.BReseMa3.Size = New System.Drawing.Size(20, 19)
        Me.BReseMa3.TabIndex = 5
        Me.BReseMa3.Text = "R"
        Me.BReseMa3.UseVisualStyleBackColor = True
        '
        'BProfeMa3
        '
        Me.BProfeMa3.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.BProfeMa3.Location = New System.Drawing.Point(45, 3)
        Me.BProfeMa3.Name = "BProfeMa3"
        Me.BProfeMa3.Size = New System.Drawing.Size(20, 19)
        Me.BProfeMa3.TabIndex = 4
        Me.BProfeMa3.Text = "P"
        Me.BProfeMa3.UseVisualStyleBackColor = True
        '
        'BMateMa3
        '
        Me.BMateMa3.Location = New System.Drawing.Point(3, 3)
        Me.BMateMa3.Name = "BMateMa3"
        Me.BMateMa3.Size = New System.Drawing.Size(20, 19)
        Me.BMateMa3.TabIndex = 3
        Me.BMateMa3.Text = "M"
        Me.BMateMa3.UseVisualStyleBackColor = True
        '
        'PSa2
        '
        Me.PSa2.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.PSa2.Controls.Add(Me.TLPSa2)
        Me.PSa2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PSa2.Location = New System.Drawing.Point(830, 238)
        Me.PSa2.Name = "PSa2"
        Me.PSa2.Size = New System.Drawing.Size(150, 74)
        Me.PSa2.TabIndex = 62
        Me.PSa2.Tag = "26"
        '
        'TLPSa2
        '
        Me.TLPSa2.ColumnCount = 4
        Me.TLPSa2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLPSa2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLPSa2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLPSa2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLPSa2.Controls.Add(Me.DG26, 0, 1)
        Me.TLPSa2.Controls.Add(Me.BHsSa2, 3, 0)
        Me.TLPSa2.Controls.Add(Me.BReseSa2, 2, 0)
        Me.TLPSa2.Controls.Add(Me.BProfeSa2, 1, 0)
        Me.TLPSa2.Controls.Add(Me.BMateSa2, 0, 0)
        Me.TLPSa2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLPSa2.Location = New System.Drawing.Point(0, 0)
        Me.TLPSa2.Name = "TLPSa2"
        Me.TLPSa2.RowCount = 2
        Me.TLPSa2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 34.0!))
        Me.TLPSa2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 66.0!))
        Me.TLPSa2.Size = New System.Drawing.Size(150, 74)
        Me.TLPSa2.TabIndex = 3
        Me.TLPSa2.Tag = "TLPLu1"
        '
        'DG26
        '
        Me.DG26.AllowUserToAddRows = False
        Me.DG26.AllowUserToDeleteRows = False
        Me.DG26.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DG26.ColumnHeadersVisible = False
        Me.DG26.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn51, Me.DataGridViewTextBoxColumn52})
        Me.TLPSa2.SetColumnSpan(Me.DG26, 4)
        Me.DG26.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DG26.Location = New System.Drawing.Point(3, 28)
        Me.DG26.Name = "DG26"
        Me.DG26.ReadOnly = True
        Me.DG26.RowHeadersVisible = False
        Me.DG26.Size = New System.Drawing.Size(144, 43)
        Me.DG26.TabIndex = 9
        Me.DG26.Tag = "0"
        '
        'DataGridViewTextBoxColumn51
        '
        Me.DataGridViewTextBoxColumn51.HeaderText = "c00"
        Me.DataGridViewTextBoxColumn51.Name = "DataGridViewTextBoxColumn51"
        Me.DataGridViewTextBoxColumn51.ReadOnly = True
        Me.DataGridViewTextBoxColumn51.Width = 20
        '
        'DataGridViewTextBoxColumn52
        '
        Me.DataGridViewTextBoxColumn52.HeaderText = "c01"
        Me.DataGridViewTextBoxColumn52.Name = "DataGridViewTextBoxColumn52"
        Me.DataGridViewTextBoxColumn52.ReadOnly = True
        Me.DataGridViewTextBoxColumn52.Width = 95
        '
        'BHsSa2
        '
        Me.BHsSa2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BHsSa2.ContextMenuStrip = Me.MenuHs
        Me.BHsSa2.Location = New System.Drawing.Point(127, 3)
        Me.BHsSa2.Name = "BHsSa2"
        Me.BHsSa2.Size = New System.Drawing.Size(20, 19)
        Me.BHsSa2.TabIndex = 6
        Me.BHsSa2.Text = "1"
        Me.BHsSa2.UseVisualStyleBackColor = True
        '
        'BReseSa2
        '
        Me.BReseSa2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.BReseSa2.Location = New System.Drawing.Point(82, 3)
        Me.BReseSa2.Name = "BReseSa2"
        Me.BReseSa2.Size = New System.Drawing.Size(20, 19)
        Me.BReseSa2.TabIndex = 5
        Me.BReseSa2.Text = "R"
        Me.BReseSa2.UseVisualStyleBackColor = True
        '
        'BProfeSa2
        '
        Me.BProfeSa2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.BProfeSa2.Location = New System.Drawing.Point(45, 3)
        Me.BProfeSa2.Name = "BProfeSa2"
        Me.BProfeSa2.Size = New System.Drawing.Size(20, 19)
        Me.BProfeSa2.TabIndex = 4
        Me.BProfeSa2.Text = "P"
        Me.BProfeSa2.UseVisualStyleBackColor = True
        '
        'BMateSa2
        '
        Me.BMateSa2.Location = New System.Drawing.Point(3, 3)
        Me.BMateSa2.Name = "BMateSa2"
        Me.BMateSa2.Size = New System.Drawing.Size(20, 19)
        Me.BMateSa2.TabIndex = 3
        Me.BMateSa2.Text = "M"
        Me.BMateSa2.UseVisualStyleBackColor = True
        '
        'PJu2
        '
        Me.PJu2.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.PJu2.Controls.Add(Me.TLPJu2)
        Me.PJu2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PJu2.Location = New System.Drawing.Point(520, 238)
        Me.PJu2.Name = "PJu2"
        Me.PJu2.Size = New System.Drawing.Size(148, 74)
        Me.PJu2.TabIndex = 61
        Me.PJu2.Tag = "17"
        '
        'TLPJu2
        '
        Me.TLPJu2.ColumnCount = 4
        Me.TLPJu2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLPJu2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLPJu2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLPJu2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLPJu2.Controls.Add(Me.DG17, 0, 1)
        Me.TLPJu2.Controls.Add(Me.BHsJu2, 3, 0)
        Me.TLPJu2.Controls.Add(Me.BReseJu2, 2, 0)
        Me.TLPJu2.Controls.Add(Me.BProfeJu2, 1, 0)
        Me.TLPJu2.Controls.Add(Me.BMateJu2, 0, 0)
        Me.TLPJu2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLPJu2.Location = New System.Drawing.Point(0, 0)
        Me.TLPJu2.Name = "TLPJu2"
        Me.TLPJu2.RowCount = 2
        Me.TLPJu2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 34.0!))
        Me.TLPJu2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 66.0!))
        Me.TLPJu2.Size = New System.Drawing.Size(148, 74)
        Me.TLPJu2.TabIndex = 3
        Me.TLPJu2.Tag = "TLPLu1"
        '
        'DG17
        '
        Me.DG17.AllowUserToAddRows = False
        Me.DG17.AllowUserToDeleteRows = False
        Me.DG17.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DG17.ColumnHeadersVisible = False
        Me.DG17.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn33, Me.DataGridViewTextBoxColumn34})
        Me.TLPJu2.SetColumnSpan(Me.DG17, 4)
        Me.DG17.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DG17.Location = New System.Drawing.Point(3, 28)
        Me.DG17.Name = "DG17"
        Me.DG17.ReadOnly = True
        Me.DG17.RowHeadersVisible = False
        Me.DG17.Size = New System.Drawing.Size(142, 43)
        Me.DG17.TabIndex = 9
        Me.DG17.Tag = "0"
        '
        'DataGridViewTextBoxColumn33
        '
        Me.DataGridViewTextBoxColumn33.HeaderText = "c00"
        Me.DataGridViewTextBoxColumn33.Name = "DataGridViewTextBoxColumn33"
        Me.DataGridViewTextBoxColumn33.ReadOnly = True
        Me.DataGridViewTextBoxColumn33.Width = 20
        '
        'DataGridViewTextBoxColumn34
        '
        Me.DataGridViewTextBoxColumn34.HeaderText = "c01"
        Me.DataGridViewTextBoxColumn34.Name = "DataGridViewTextBoxColumn34"
        Me.DataGridViewTextBoxColumn34.ReadOnly = True
        Me.DataGridViewTextBoxColumn34.Width = 95
        '
        'BHsJu2
        '
        Me.BHsJu2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BHsJu2.ContextMenuStrip = Me.MenuHs
        Me.BHsJu2.Location = New System.Drawing.Point(125, 3)
        Me.BHsJu2.Name = "BHsJu2"
        Me.BHsJu2.Size = New System.Drawing.Size(20, 19)
        Me.BHsJu2.TabIndex = 6
        Me.BHsJu2.Text = "1"
        Me.BHsJu2.UseVisualStyleBackColor = True
        '
        'BReseJu2
        '
        Me.BReseJu2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.BReseJu2.Location = New System.Drawing.Point(82, 3)
        Me.BReseJu2.Name = "BReseJu2"
        Me.BReseJu2.Size = New System.Drawing.Size(20, 19)
        Me.BReseJu2.TabIndex = 5
        Me.BReseJu2.Text = "R"
        Me.BReseJu2.UseVisualStyleBackColor = True
        '
        'BProfeJu2
        '
        Me.BProfeJu2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.BProfeJu2.Location = New System.Drawing.Point(45, 3)
        Me.BProfeJu2.Name = "BProfeJu2"
        Me.BProfeJu2.Size = New System.Drawing.Size(20, 19)
        Me.BProfeJu2.TabIndex = 4
        Me.BProfeJu2.Text = "P"
        Me.BProfeJu2.UseVisualStyleBackColor = True
        '
        'BMateJu2
        '
        Me.BMateJu2.Location = New System.Drawing.Point(3, 3)
        Me.BMateJu2.Name = "BMateJu2"
        Me.BMateJu2.Size = New System.Drawing.Size(20, 19)
        Me.BMateJu2.TabIndex = 3
        Me.BMateJu2.Text = "M"
        Me.BMateJu2.UseVisualStyleBackColor = True
        '
        'PMi2
        '
        Me.PMi2.BackColor = System.Drawing.Color.White
        Me.PMi2.Controls.Add(Me.TLPMi2)
        Me.PMi2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PMi2.Location = New System.Drawing.Point(365, 238)
        Me.PMi2.Name = "PMi2"
        Me.PMi2.Size = New System.Drawing.Size(148, 74)
        Me.PMi2.TabIndex = 60
        Me.PMi2.Tag = "12"
        '
        'TLPMi2
        '
        Me.TLPMi2.ColumnCount = 4
        Me.TLPMi2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLPMi2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLPMi2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLPMi2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLPMi2.Controls.Add(Me.DG12, 0, 1)
        Me.TLPMi2.Controls.Add(Me.BHsMi2, 3, 0)
        Me.TLPMi2.Controls.Add(Me.BReseMi2, 2, 0)
        Me.TLPMi2.Controls.Add(Me.BProfeMi2, 1, 0)
        Me.TLPMi2.Controls.Add(Me.BMateMi2, 0, 0)
        Me.TLPMi2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLPMi2.Location = New System.Drawing.Point(0, 0)
        Me.TLPMi2.Name = "TLPMi2"
        Me.TLPMi2.RowCount = 2
        Me.TLPMi2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 34.0!))
        Me.TLPMi2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 66.0!))
        Me.TLPMi2.Size = New System.Drawing.Size(148, 74)
        Me.TLPMi2.TabIndex = 3
        Me.TLPMi2.Tag = "TLPLu1"
        '
        'DG12
        '
        Me.DG12.AllowUserToAddRows = False
        Me.DG12.AllowUserToDeleteRows = False
        Me.DG12.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DG12.ColumnHeadersVisible = False
        Me.DG12.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn23, Me.DataGridViewTextBoxColumn24})
        Me.TLPMi2.SetColumnSpan(Me.DG12, 4)
        Me.DG12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DG12.Location = New System.Drawing.Point(3, 28)
        Me.DG12.Name = "DG12"
        Me.DG12.ReadOnly = True
        Me.DG12.RowHeadersVisible = False
        Me.DG12.Size = New System.Drawing.Size(142, 43)
        Me.DG12.TabIndex = 9
        Me.DG12.Tag = "0"
        '
        'DataGridViewTextBoxColumn23
        '
        Me.DataGridViewTextBoxColumn23.HeaderText = "c00"
        Me.DataGridViewTextBoxColumn23.Name = "DataGridViewTextBoxColumn23"
        Me.DataGridViewTextBoxColumn23.ReadOnly = True
        Me.DataGridViewTextBoxColumn23.Width = 20
        '
        'DataGridViewTextBoxColumn24
        '
        Me.DataGridViewTextBoxColumn24.HeaderText = "c01"
        Me.DataGridViewTextBoxColumn24.Name = "DataGridViewTextBoxColumn24"
        Me.DataGridViewTextBoxColumn24.ReadOnly = True
        Me.DataGridViewTextBoxColumn24.Width = 95
        '
        'BHsMi2
        '
        Me.BHsMi2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BHsMi2.ContextMenuStrip = Me.MenuHs
        Me.BHsMi2.Location = New System.Drawing.Point(125, 3)
        Me.BHsMi2.Name = "BHsMi2"
        Me.BHsMi2.Size = New System.Drawing.Size(20, 19)
        Me.BHsMi2.TabIndex = 6
        Me.BHsMi2.Text = "1"
        Me.BHsMi2.UseVisualStyleBackColor = True
        '
        'BReseMi2
        '
        Me.BReseMi2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.BReseMi2.Location = New System.Drawing.Point(82, 3)
        Me.BReseMi2.Name = "BReseMi2"
        Me.BReseMi2.Size = New System.Drawing.Size(20, 19)
        Me.BReseMi2.TabIndex = 5
        Me.BReseMi2.Text = "R"
        Me.BReseMi2.UseVisualStyleBackColor = True
        '
        'BProfeMi2
        '
        Me.BProfeMi2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.BProfeMi2.Location = New System.Drawing.Point(45, 3)
        Me.BProfeMi2.Name = "BProfeMi2"
        Me.BProfeMi2.Size = New System.Drawing.Size(20, 19)
        Me.BProfeMi2.TabIndex = 4
        Me.BProfeMi2.Text = "P"
        Me.BProfeMi2.UseVisualStyleBackColor = True
        '
        'BMateMi2
        '
        Me.BMateMi2.Location = New System.Drawing.Point(3, 3)
        Me.BMateMi2.Name = "BMateMi2"
        Me.BMateMi2.Size = New System.Drawing.Size(20, 19)
        Me.BMateMi2.TabIndex = 3
        Me.BMateMi2.Text = "M"
        Me.BMateMi2.UseVisualStyleBackColor = True
        '
        'PMa2
        '
        Me.PMa2.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.PMa2.Controls.Add(Me.TLPMa2)
        Me.PMa2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PMa2.Location = New System.Drawing.Point(210, 238)
        Me.PMa2.Name = "PMa2"
        Me.PMa2.Size = New System.Drawing.Size(148, 74)
        Me.PMa2.TabIndex = 59
        Me.PMa2.Tag = "7"
        '
        'TLPMa2
        '
        Me.TLPMa2.ColumnCount = 4
        Me.TLPMa2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLPMa2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLPMa2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLPMa2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLPMa2.Controls.Add(Me.DG7, 0, 1)
        Me.TLPMa2.Controls.Add(Me.BHsMa2, 3, 0)
        Me.TLPMa2.Controls.Add(Me.BReseMa2, 2, 0)
        Me.TLPMa2.Controls.Add(Me.BProfeMa2, 1, 0)
        Me.TLPMa2.Controls.Add(Me.BMateMa2, 0, 0)
        Me.TLPMa2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLPMa2.Location = New System.Drawing.Point(0, 0)
        Me.TLPMa2.Name = "TLPMa2"
        Me.TLPMa2.RowCount = 2
        Me.TLPMa2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 34.0!))
        Me.TLPMa2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 66.0!))
        Me.TLPMa2.Size = New System.Drawing.Size(148, 74)
        Me.TLPMa2.TabIndex = 3
        Me.TLPMa2.Tag = "TLPLu1"
        '
        'DG7
        '
        Me.DG7.AllowUserToAddRows = False
        Me.DG7.AllowUserToDeleteRows = False
        Me.DG7.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DG7.ColumnHeadersVisible = False
        Me.DG7.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn13, Me.DataGridViewTextBoxColumn14})
        Me.TLPMa2.SetColumnSpan(Me.DG7, 4)
        Me.DG7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DG7.Location = New System.Drawing.Point(3, 28)
        Me.DG7.Name = "DG7"
        Me.DG7.ReadOnly = True
        Me.DG7.RowHeadersVisible = False
        Me.DG7.Size = New System.Drawing.Size(142, 43)
        Me.DG7.TabIndex = 9
        Me.DG7.Tag = "0"
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.HeaderText = "c00"
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.ReadOnly = True
        Me.DataGridViewTextBoxColumn13.Width = 20
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.HeaderText = "c01"
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.ReadOnly = True
        Me.DataGridViewTextBoxColumn14.Width = 95
        '
        'BHsMa2
        '
        Me.BHsMa2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BHsMa2.ContextMenuStrip = Me.MenuHs
        Me.BHsMa2.Location = New System.Drawing.Point(125, 3)
        Me.BHsMa2.Name = "BHsMa2"
        Me.BHsMa2.Size = New System.Drawing.Size(20, 19)
        Me.BHsMa2.TabIndex = 6
        Me.BHsMa2.Text = "1"
        Me.BHsMa2.UseVisualStyleBackColor = True
        '
        'BReseMa2
        '
        Me.BReseMa2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.BReseMa2.Location = New System.Drawing.Point(82, 3)
        Me.BReseMa2.Name = "BReseMa2"
        Me.BReseMa2.Size = New System.Drawing.Size(20, 19)
        Me.BReseMa2.TabIndex = 5
        Me.BReseMa2.Text = "R"
        Me.BReseMa2.UseVisualStyleBackColor = True
        '
        'BProfeMa2
        '
        Me.BProfeMa2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.BProfeMa2.Location = New System.Drawing.Point(45, 3)
        Me.BProfeMa2.Name = "BProfeMa2"
        Me.BProfeMa2.Size = New System.Drawing.Size(20, 19)
        Me.BProfeMa2.TabIndex = 4
        Me.BProfeMa2.Text = "P"
        Me.BProfeMa2.UseVisualStyleBackColor = True
        '
        'BMateMa2
        '
        Me.BMateMa2.Location = New System.Drawing.Point(3, 3)
        Me.BMateMa2.Name = "BMateMa2"
        Me.BMateMa2.Size = New System.Drawing.Size(20, 19)
        Me.BMateMa2.TabIndex = 3
        Me.BMateMa2.Text = "M"
        Me.BMateMa2.UseVisualStyleBackColor = True
        '
        'PSa1
        '
        Me.PSa1.BackColor = System.Drawing.Color.White
        Me.PSa1.Controls.Add(Me.TLPSa1)
        Me.PSa1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PSa1.Location = New System.Drawing.Point(830, 157)
        Me.PSa1.Name = "PSa1"
        Me.PSa1.Size = New System.Drawing.Size(150, 74)
        Me.PSa1.TabIndex = 58
        Me.PSa1.Tag = "25"
        '
        'TLPSa1
        '
        Me.TLPSa1.ColumnCount = 4
        Me.TLPSa1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLPSa1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLPSa1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLPSa1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLPSa1.Controls.Add(Me.DG25, 0, 1)
        Me.TLPSa1.Controls.Add(Me.BHsSa1, 3, 0)
        Me.TLPSa1.Controls.Add(Me.BReseSa1, 2, 0)
        Me.TLPSa1.Controls.Add(Me.BProfeSa1, 1, 0)
        Me.TLPSa1.Controls.Add(Me.BMateSa1, 0, 0)
        Me.TLPSa1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLPSa1.Location = New System.Drawing.Point(0, 0)
        Me.TLPSa1.Name = "TLPSa1"
        Me.TLPSa1.RowCount = 2
        Me.TLPSa1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 34.0!))
        Me.TLPSa1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 66.0!))
        Me.TLPSa1.Size = New System.Drawing.Size(150, 74)
        Me.TLPSa1.TabIndex = 3
        Me.TLPSa1.Tag = "TLPLu1"
        '
        'DG25
        '
        Me.DG25.AllowUserToAddRows = False
        Me.DG25.AllowUserToDeleteRows = False
        Me.DG25.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DG25.ColumnHeadersVisible = False
        Me.DG25.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn49, Me.DataGridViewTextBoxColumn50})
        Me.TLPSa1.SetColumnSpan(Me.DG25, 4)
        Me.DG25.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DG25.Location = New System.Drawing.Point(3, 28)
        Me.DG25.Name = "DG25"
        Me.DG25.ReadOnly = True
        Me.DG25.RowHeadersVisible = False
        Me.DG25.Size = New System.Drawing.Size(144, 43)
        Me.DG25.TabIndex = 9
        Me.DG25.Tag = "0"
        '
        'DataGridViewTextBoxColumn49
        '
        Me.DataGridViewTextBoxColumn49.HeaderText = "c00"
        Me.DataGridViewTextBoxColumn49.Name = "DataGridViewTextBoxColumn49"
        Me.DataGridViewTextBoxColumn49.ReadOnly = True
        Me.DataGridViewTextBoxColumn49.Width = 20
        '
        'DataGridViewTextBoxColumn50
        '
        Me.DataGridViewTextBoxColumn50.HeaderText = "c01"
        Me.DataGridViewTextBoxColumn50.Name = "DataGridViewTextBoxColumn50"
        Me.DataGridViewTextBoxColumn50.ReadOnly = True
        Me.DataGridViewTextBoxColumn50.Width = 95
        '
        'BHsSa1
        '
        Me.BHsSa1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BHsSa1.ContextMenuStrip = Me.MenuHs
        Me.BHsSa1.Location = New System.Drawing.Point(127, 3)
        Me.BHsSa1.Name = "BHsSa1"
        Me.BHsSa1.Size = New System.Drawing.Size(20, 19)
        Me.BHsSa1.TabIndex = 6
        Me.BHsSa1.Text = "1"
        Me.BHsSa1.UseVisualStyleBackColor = True
        '
        'BReseSa1
        '
        Me.BReseSa1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.BReseSa1.Location = New System.Drawing.Point(82, 3)
        Me.BReseSa1.Name = "BReseSa1"
        Me.BReseSa1.Size = New System.Drawing.Size(20, 19)
        Me.BReseSa1.TabIndex = 5
        Me.BReseSa1.Text = "R"
        Me.BReseSa1.UseVisualStyleBackColor = True
        '
        'BProfeSa1
        '
        Me.BProfeSa1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.BProfeSa1.Location = New System.Drawing.Point(45, 3)
        Me.BProfeSa1.Name = "BProfeSa1"
        Me.BProfeSa1.Size = New System.Drawing.Size(20, 19)
        Me.BProfeSa1.TabIndex = 4
        Me.BProfeSa1.Text = "P"

    End Sub

End Class
