Partial Class FHorarioLorveLor2
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        '
        'BProfeSa1
        '
        Me.BProfeSa1.UseVisualStyleBackColor = True
        '
        'BMateSa1
        '
        Me.BMateSa1.Location = New System.Drawing.Point(3, 3)
        Me.BMateSa1.Name = "BMateSa1"
        Me.BMateSa1.Size = New System.Drawing.Size(20, 19)
        Me.BMateSa1.TabIndex = 3
        Me.BMateSa1.Text = "M"
        Me.BMateSa1.UseVisualStyleBackColor = True
        '
        'PVi1
        '
        Me.PVi1.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.PVi1.Controls.Add(Me.TLPVi1)
        Me.PVi1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PVi1.Location = New System.Drawing.Point(675, 157)
        Me.PVi1.Name = "PVi1"
        Me.PVi1.Size = New System.Drawing.Size(148, 74)
        Me.PVi1.TabIndex = 57
        Me.PVi1.Tag = "21"
        '
        'TLPVi1
        '
        Me.TLPVi1.ColumnCount = 4
        Me.TLPVi1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLPVi1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLPVi1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLPVi1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLPVi1.Controls.Add(Me.DG21, 0, 1)
        Me.TLPVi1.Controls.Add(Me.BHsVi1, 3, 0)
        Me.TLPVi1.Controls.Add(Me.BReseVi1, 2, 0)
        Me.TLPVi1.Controls.Add(Me.BProfeVi1, 1, 0)
        Me.TLPVi1.Controls.Add(Me.BMateVi1, 0, 0)
        Me.TLPVi1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLPVi1.Location = New System.Drawing.Point(0, 0)
        Me.TLPVi1.Name = "TLPVi1"
        Me.TLPVi1.RowCount = 2
        Me.TLPVi1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 34.0!))
        Me.TLPVi1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 66.0!))
        Me.TLPVi1.Size = New System.Drawing.Size(148, 74)
        Me.TLPVi1.TabIndex = 3
        Me.TLPVi1.Tag = "TLPLu1"
        '
        'DG21
        '
        Me.DG21.AllowUserToAddRows = False
        Me.DG21.AllowUserToDeleteRows = False
        Me.DG21.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DG21.ColumnHeadersVisible = False
        Me.DG21.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn41, Me.DataGridViewTextBoxColumn42})
        Me.TLPVi1.SetColumnSpan(Me.DG21, 4)
        Me.DG21.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DG21.Location = New System.Drawing.Point(3, 28)
        Me.DG21.Name = "DG21"
        Me.DG21.ReadOnly = True
        Me.DG21.RowHeadersVisible = False
        Me.DG21.Size = New System.Drawing.Size(142, 43)
        Me.DG21.TabIndex = 9
        Me.DG21.Tag = "0"
        '
        'DataGridViewTextBoxColumn41
        '
        Me.DataGridViewTextBoxColumn41.HeaderText = "c00"
        Me.DataGridViewTextBoxColumn41.Name = "DataGridViewTextBoxColumn41"
        Me.DataGridViewTextBoxColumn41.ReadOnly = True
        Me.DataGridViewTextBoxColumn41.Width = 20
        '
        'DataGridViewTextBoxColumn42
        '
        Me.DataGridViewTextBoxColumn42.HeaderText = "c01"
        Me.DataGridViewTextBoxColumn42.Name = "DataGridViewTextBoxColumn42"
        Me.DataGridViewTextBoxColumn42.ReadOnly = True
        Me.DataGridViewTextBoxColumn42.Width = 95
        '
        'BHsVi1
        '
        Me.BHsVi1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BHsVi1.ContextMenuStrip = Me.MenuHs
        Me.BHsVi1.Location = New System.Drawing.Point(125, 3)
        Me.BHsVi1.Name = "BHsVi1"
        Me.BHsVi1.Size = New System.Drawing.Size(20, 19)
        Me.BHsVi1.TabIndex = 6
        Me.BHsVi1.Text = "1"
        Me.BHsVi1.UseVisualStyleBackColor = True
        '
        'BReseVi1
        '
        Me.BReseVi1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.BReseVi1.Location = New System.Drawing.Point(82, 3)
        Me.BReseVi1.Name = "BReseVi1"
        Me.BReseVi1.Size = New System.Drawing.Size(20, 19)
        Me.BReseVi1.TabIndex = 5
        Me.BReseVi1.Text = "R"
        Me.BReseVi1.UseVisualStyleBackColor = True
        '
        'BProfeVi1
        '
        Me.BProfeVi1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.BProfeVi1.Location = New System.Drawing.Point(45, 3)
        Me.BProfeVi1.Name = "BProfeVi1"
        Me.BProfeVi1.Size = New System.Drawing.Size(20, 19)
        Me.BProfeVi1.TabIndex = 4
        Me.BProfeVi1.Text = "P"
        Me.BProfeVi1.UseVisualStyleBackColor = True
        '
        'BMateVi1
        '
        Me.BMateVi1.Location = New System.Drawing.Point(3, 3)
        Me.BMateVi1.Name = "BMateVi1"
        Me.BMateVi1.Size = New System.Drawing.Size(20, 19)
        Me.BMateVi1.TabIndex = 3
        Me.BMateVi1.Text = "M"
        Me.BMateVi1.UseVisualStyleBackColor = True
        '
        'PJu1
        '
        Me.PJu1.BackColor = System.Drawing.Color.White
        Me.PJu1.Controls.Add(Me.TLPJu1)
        Me.PJu1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PJu1.Location = New System.Drawing.Point(520, 157)
        Me.PJu1.Name = "PJu1"
        Me.PJu1.Size = New System.Drawing.Size(148, 74)
        Me.PJu1.TabIndex = 56
        Me.PJu1.Tag = "16"
        '
        'TLPJu1
        '
        Me.TLPJu1.ColumnCount = 4
        Me.TLPJu1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLPJu1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLPJu1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLPJu1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLPJu1.Controls.Add(Me.DG16, 0, 1)
        Me.TLPJu1.Controls.Add(Me.BHsJu1, 3, 0)
        Me.TLPJu1.Controls.Add(Me.BReseJu1, 2, 0)
        Me.TLPJu1.Controls.Add(Me.BProfeJu1, 1, 0)
        Me.TLPJu1.Controls.Add(Me.BMateJu1, 0, 0)
        Me.TLPJu1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLPJu1.Location = New System.Drawing.Point(0, 0)
        Me.TLPJu1.Name = "TLPJu1"
        Me.TLPJu1.RowCount = 2
        Me.TLPJu1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 34.0!))
        Me.TLPJu1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 66.0!))
        Me.TLPJu1.Size = New System.Drawing.Size(148, 74)
        Me.TLPJu1.TabIndex = 3
        Me.TLPJu1.Tag = "TLPLu1"
        '
        'DG16
        '
        Me.DG16.AllowUserToAddRows = False
        Me.DG16.AllowUserToDeleteRows = False
        Me.DG16.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DG16.ColumnHeadersVisible = False
        Me.DG16.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn31, Me.DataGridViewTextBoxColumn32})
        Me.TLPJu1.SetColumnSpan(Me.DG16, 4)
        Me.DG16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DG16.Location = New System.Drawing.Point(3, 28)
        Me.DG16.Name = "DG16"
        Me.DG16.ReadOnly = True
        Me.DG16.RowHeadersVisible = False
        Me.DG16.Size = New System.Drawing.Size(142, 43)
        Me.DG16.TabIndex = 9
        Me.DG16.Tag = "0"
        '
        'DataGridViewTextBoxColumn31
        '
        Me.DataGridViewTextBoxColumn31.HeaderText = "c00"
        Me.DataGridViewTextBoxColumn31.Name = "DataGridViewTextBoxColumn31"
        Me.DataGridViewTextBoxColumn31.ReadOnly = True
        Me.DataGridViewTextBoxColumn31.Width = 20
        '
        'DataGridViewTextBoxColumn32
        '
        Me.DataGridViewTextBoxColumn32.HeaderText = "c01"
        Me.DataGridViewTextBoxColumn32.Name = "DataGridViewTextBoxColumn32"
        Me.DataGridViewTextBoxColumn32.ReadOnly = True
        Me.DataGridViewTextBoxColumn32.Width = 95
        '
        'BHsJu1
        '
        Me.BHsJu1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BHsJu1.ContextMenuStrip = Me.MenuHs
        Me.BHsJu1.Location = New System.Drawing.Point(125, 3)
        Me.BHsJu1.Name = "BHsJu1"
        Me.BHsJu1.Size = New System.Drawing.Size(20, 19)
        Me.BHsJu1.TabIndex = 6
        Me.BHsJu1.Text = "1"
        Me.BHsJu1.UseVisualStyleBackColor = True
        '
        'BReseJu1
        '
        Me.BReseJu1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.BReseJu1.Location = New System.Drawing.Point(82, 3)
        Me.BReseJu1.Name = "BReseJu1"
        Me.BReseJu1.Size = New System.Drawing.Size(20, 19)
        Me.BReseJu1.TabIndex = 5
        Me.BReseJu1.Text = "R"
        Me.BReseJu1.UseVisualStyleBackColor = True
        '
        'BProfeJu1
        '
        Me.BProfeJu1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.BProfeJu1.Location = New System.Drawing.Point(45, 3)
        Me.BProfeJu1.Name = "BProfeJu1"
        Me.BProfeJu1.Size = New System.Drawing.Size(20, 19)
        Me.BProfeJu1.TabIndex = 4
        Me.BProfeJu1.Text = "P"
        Me.BProfeJu1.UseVisualStyleBackColor = True
        '
        'BMateJu1
        '
        Me.BMateJu1.Location = New System.Drawing.Point(3, 3)
        Me.BMateJu1.Name = "BMateJu1"
        Me.BMateJu1.Size = New System.Drawing.Size(20, 19)
        Me.BMateJu1.TabIndex = 3
        Me.BMateJu1.Text = "M"
        Me.BMateJu1.UseVisualStyleBackColor = True
        '
        'PMi1
        '
        Me.PMi1.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.PMi1.Controls.Add(Me.TLPMi1)
        Me.PMi1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PMi1.Location = New System.Drawing.Point(365, 157)
        Me.PMi1.Name = "PMi1"
        Me.PMi1.Size = New System.Drawing.Size(148, 74)
        Me.PMi1.TabIndex = 55
        Me.PMi1.Tag = "11"
        '
        'TLPMi1
        '
        Me.TLPMi1.ColumnCount = 4
        Me.TLPMi1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLPMi1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLPMi1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLPMi1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLPMi1.Controls.Add(Me.DG11, 0, 1)
        Me.TLPMi1.Controls.Add(Me.BHsMi1, 3, 0)
        Me.TLPMi1.Controls.Add(Me.BReseMi1, 2, 0)
        Me.TLPMi1.Controls.Add(Me.BProfeMi1, 1, 0)
        Me.TLPMi1.Controls.Add(Me.BMateMi1, 0, 0)
        Me.TLPMi1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLPMi1.Location = New System.Drawing.Point(0, 0)
        Me.TLPMi1.Name = "TLPMi1"
        Me.TLPMi1.RowCount = 2
        Me.TLPMi1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 34.0!))
        Me.TLPMi1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 66.0!))
        Me.TLPMi1.Size = New System.Drawing.Size(148, 74)
        Me.TLPMi1.TabIndex = 3
        Me.TLPMi1.Tag = "TLPLu1"
        '
        'DG11
        '
        Me.DG11.AllowUserToAddRows = False
        Me.DG11.AllowUserToDeleteRows = False
        Me.DG11.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DG11.ColumnHeadersVisible = False
        Me.DG11.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn21, Me.DataGridViewTextBoxColumn22})
        Me.TLPMi1.SetColumnSpan(Me.DG11, 4)
        Me.DG11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DG11.Location = New System.Drawing.Point(3, 28)
        Me.DG11.Name = "DG11"
        Me.DG11.ReadOnly = True
        Me.DG11.RowHeadersVisible = False
        Me.DG11.Size = New System.Drawing.Size(142, 43)
        Me.DG11.TabIndex = 9
        Me.DG11.Tag = "0"
        '
        'DataGridViewTextBoxColumn21
        '
        Me.DataGridViewTextBoxColumn21.HeaderText = "c00"
        Me.DataGridViewTextBoxColumn21.Name = "DataGridViewTextBoxColumn21"
        Me.DataGridViewTextBoxColumn21.ReadOnly = True
        Me.DataGridViewTextBoxColumn21.Width = 20
        '
        'DataGridViewTextBoxColumn22
        '
        Me.DataGridViewTextBoxColumn22.HeaderText = "c01"
        Me.DataGridViewTextBoxColumn22.Name = "DataGridViewTextBoxColumn22"
        Me.DataGridViewTextBoxColumn22.ReadOnly = True
        Me.DataGridViewTextBoxColumn22.Width = 95
        '
        'BHsMi1
        '
        Me.BHsMi1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BHsMi1.ContextMenuStrip = Me.MenuHs
        Me.BHsMi1.Location = New System.Drawing.Point(125, 3)
        Me.BHsMi1.Name = "BHsMi1"
        Me.BHsMi1.Size = New System.Drawing.Size(20, 19)
        Me.BHsMi1.TabIndex = 6
        Me.BHsMi1.Text = "1"
        Me.BHsMi1.UseVisualStyleBackColor = True
        '
        'BReseMi1
        '
        Me.BReseMi1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.BReseMi1.Location = New System.Drawing.Point(82, 3)
        Me.BReseMi1.Name = "BReseMi1"
        Me.BReseMi1.Size = New System.Drawing.Size(20, 19)
        Me.BReseMi1.TabIndex = 5
        Me.BReseMi1.Text = "R"
        Me.BReseMi1.UseVisualStyleBackColor = True
        '
        'BProfeMi1
        '
        Me.BProfeMi1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.BProfeMi1.Location = New System.Drawing.Point(45, 3)
        Me.BProfeMi1.Name = "BProfeMi1"
        Me.BProfeMi1.Size = New System.Drawing.Size(20, 19)
        Me.BProfeMi1.TabIndex = 4
        Me.BProfeMi1.Text = "P"
        Me.BProfeMi1.UseVisualStyleBackColor = True
        '
        'BMateMi1
        '
        Me.BMateMi1.Location = New System.Drawing.Point(3, 3)
        Me.BMateMi1.Name = "BMateMi1"
        Me.BMateMi1.Size = New System.Drawing.Size(20, 19)
        Me.BMateMi1.TabIndex = 3
        Me.BMateMi1.Text = "M"
        Me.BMateMi1.UseVisualStyleBackColor = True
        '
        'PMa1
        '
        Me.PMa1.BackColor = System.Drawing.Color.White
        Me.PMa1.Controls.Add(Me.TLPMa1)
        Me.PMa1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PMa1.Location = New System.Drawing.Point(210, 157)
        Me.PMa1.Name = "PMa1"
        Me.PMa1.Size = New System.Drawing.Size(148, 74)
        Me.PMa1.TabIndex = 54
        Me.PMa1.Tag = "6"
        '
        'TLPMa1
        '
        Me.TLPMa1.ColumnCount = 4
        Me.TLPMa1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLPMa1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLPMa1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLPMa1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLPMa1.Controls.Add(Me.DG6, 0, 1)
        Me.TLPMa1.Controls.Add(Me.BHsMa1, 3, 0)
        Me.TLPMa1.Controls.Add(Me.BReseMa1, 2, 0)
        Me.TLPMa1.Controls.Add(Me.BProfeMa1, 1, 0)
        Me.TLPMa1.Controls.Add(Me.BMateMa1, 0, 0)
        Me.TLPMa1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLPMa1.Location = New System.Drawing.Point(0, 0)
        Me.TLPMa1.Name = "TLPMa1"
        Me.TLPMa1.RowCount = 2
        Me.TLPMa1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 34.0!))
        Me.TLPMa1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 66.0!))
        Me.TLPMa1.Size = New System.Drawing.Size(148, 74)
        Me.TLPMa1.TabIndex = 3
        Me.TLPMa1.Tag = "TLPLu1"
        '
        'DG6
        '
        Me.DG6.AllowUserToAddRows = False
        Me.DG6.AllowUserToDeleteRows = False
        Me.DG6.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DG6.ColumnHeadersVisible = False
        Me.DG6.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn11, Me.DataGridViewTextBoxColumn12})
        Me.TLPMa1.SetColumnSpan(Me.DG6, 4)
        Me.DG6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DG6.Location = New System.Drawing.Point(3, 28)
        Me.DG6.Name = "DG6"
        Me.DG6.ReadOnly = True
        Me.DG6.RowHeadersVisible = False
        Me.DG6.Size = New System.Drawing.Size(142, 43)
        Me.DG6.TabIndex = 9
        Me.DG6.Tag = "0"
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.HeaderText = "c00"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.ReadOnly = True
        Me.DataGridViewTextBoxColumn11.Width = 20
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.HeaderText = "c01"
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.ReadOnly = True
        Me.DataGridViewTextBoxColumn12.Width = 95
        '
        'BHsMa1
        '
        Me.BHsMa1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BHsMa1.ContextMenuStrip = Me.MenuHs
        Me.BHsMa1.Location = New System.Drawing.Point(125, 3)
        Me.BHsMa1.Name = "BHsMa1"
        Me.BHsMa1.Size = New System.Drawing.Size(20, 19)
        Me.BHsMa1.TabIndex = 6
        Me.BHsMa1.Text = "1"
        Me.BHsMa1.UseVisualStyleBackColor = True
        '
        'BReseMa1
        '
        Me.BReseMa1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.BReseMa1.Location = New System.Drawing.Point(82, 3)
        Me.BReseMa1.Name = "BReseMa1"
        Me.BReseMa1.Size = New System.Drawing.Size(20, 19)
        Me.BReseMa1.TabIndex = 5
        Me.BReseMa1.Text = "R"
        Me.BReseMa1.UseVisualStyleBackColor = True
        '
        'BProfeMa1
        '
        Me.BProfeMa1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.BProfeMa1.Location = New System.Drawing.Point(45, 3)
        Me.BProfeMa1.Name = "BProfeMa1"
        Me.BProfeMa1.Size = New System.Drawing.Size(20, 19)
        Me.BProfeMa1.TabIndex = 4
        Me.BProfeMa1.Text = "P"
        Me.BProfeMa1.UseVisualStyleBackColor = True
        '
        'BMateMa1
        '
        Me.BMateMa1.Location = New System.Drawing.Point(3, 3)
        Me.BMateMa1.Name = "BMateMa1"
        Me.BMateMa1.Size = New System.Drawing.Size(20, 19)
        Me.BMateMa1.TabIndex = 3
        Me.BMateMa1.Text = "M"
        Me.BMateMa1.UseVisualStyleBackColor = True
        '
        'PSa0
        '
        Me.PSa0.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PSa0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PSa0.Location = New System.Drawing.Point(830, 76)
        Me.PSa0.Name = "PSa0"
        Me.PSa0.Size = New System.Drawing.Size(150, 74)
        Me.PSa0.TabIndex = 53
        '
        'PVi0
        '
        Me.PVi0.BackColor = System.Drawing.Color.White
        Me.PVi0.Controls.Add(Me.TLPVi0)
        Me.PVi0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PVi0.Location = New System.Drawing.Point(675, 76)
        Me.PVi0.Name = "PVi0"
        Me.PVi0.Size = New System.Drawing.Size(148, 74)
        Me.PVi0.TabIndex = 52
        Me.PVi0.Tag = "20"
        '
        'TLPVi0
        '
        Me.TLPVi0.ColumnCount = 4
        Me.TLPVi0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLPVi0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLPVi0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLPVi0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLPVi0.Controls.Add(Me.DG20, 0, 1)
        Me.TLPVi0.Controls.Add(Me.BHsVi0, 3, 0)
        Me.TLPVi0.Controls.Add(Me.BReseVi0, 2, 0)
        Me.TLPVi0.Controls.Add(Me.BProfeVi0, 1, 0)
        Me.TLPVi0.Controls.Add(Me.BMateVi0, 0, 0)
        Me.TLPVi0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLPVi0.Location = New System.Drawing.Point(0, 0)
        Me.TLPVi0.Name = "TLPVi0"
        Me.TLPVi0.RowCount = 2
        Me.TLPVi0.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 34.0!))
        Me.TLPVi0.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 66.0!))
        Me.TLPVi0.Size = New System.Drawing.Size(148, 74)
        Me.TLPVi0.TabIndex = 3
        Me.TLPVi0.Tag = "TLPLu1"
        '
        'DG20
        '
        Me.DG20.AllowUserToAddRows = False
        Me.DG20.AllowUserToDeleteRows = False
        Me.DG20.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DG20.ColumnHeadersVisible = False
        Me.DG20.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn39, Me.DataGridViewTextBoxColumn40})
        Me.TLPVi0.SetColumnSpan(Me.DG20, 4)
        Me.DG20.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DG20.Location = New System.Drawing.Point(3, 28)
        Me.DG20.Name = "DG20"
        Me.DG20.ReadOnly = True
        Me.DG20.RowHeadersVisible = False
        Me.DG20.Size = New System.Drawing.Size(142, 43)
        Me.DG20.TabIndex = 9
        Me.DG20.Tag = "0"
        '
        'DataGridViewTextBoxColumn39
        '
        Me.DataGridViewTextBoxColumn39.HeaderText = "c00"
        Me.DataGridViewTextBoxColumn39.Name = "DataGridViewTextBoxColumn39"
        Me.DataGridViewTextBoxColumn39.ReadOnly = True
        Me.DataGridViewTextBoxColumn39.Width = 20
        '
        'DataGridViewTextBoxColumn40
        '
        Me.DataGridViewTextBoxColumn40.HeaderText = "c01"
        Me.DataGridViewTextBoxColumn40.Name = "DataGridViewTextBoxColumn40"
        Me.DataGridViewTextBoxColumn40.ReadOnly = True
        Me.DataGridViewTextBoxColumn40.Width = 95
        '
        'BHsVi0
        '
        Me.BHsVi0.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BHsVi0.ContextMenuStrip = Me.MenuHs
        Me.BHsVi0.Location = New System.Drawing.Point(125, 3)
        Me.BHsVi0.Name = "BHsVi0"
        Me.BHsVi0.Size = New System.Drawing.Size(20, 19)
        Me.BHsVi0.TabIndex = 6
        Me.BHsVi0.Text = "1"
        Me.BHsVi0.UseVisualStyleBackColor = True
        '
        'BReseVi0
        '
        Me.BReseVi0.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.BReseVi0.Location = New System.Drawing.Point(82, 3)
        Me.BReseVi0.Name = "BReseVi0"
        Me.BReseVi0.Size = New System.Drawing.Size(20, 19)
        Me.BReseVi0.TabIndex = 5
        Me.BReseVi0.Text = "R"
        Me.BReseVi0.UseVisualStyleBackColor = True
        '
        'BProfeVi0
        '
        Me.BProfeVi0.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.BProfeVi0.Location = New System.Drawing.Point(45, 3)
        Me.BProfeVi0.Name = "BProfeVi0"
        Me.BProfeVi0.Size = New System.Drawing.Size(20, 19)
        Me.BProfeVi0.TabIndex = 4
        Me.BProfeVi0.Text = "P"
        Me.BProfeVi0.UseVisualStyleBackColor = True
        '
        'BMateVi0
        '
        Me.BMateVi0.Location = New System.Drawing.Point(3, 3)
        Me.BMateVi0.Name = "BMateVi0"
        Me.BMateVi0.Size = New System.Drawing.Size(20, 19)
        Me.BMateVi0.TabIndex = 3
        Me.BMateVi0.Text = "M"
        Me.BMateVi0.UseVisualStyleBackColor = True
        '
        'PJu0
        '
        Me.PJu0.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.PJu0.Controls.Add(Me.TLPJu0)
        Me.PJu0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PJu0.Location = New System.Drawing.Point(520, 76)
        Me.PJu0.Name = "PJu0"
        Me.PJu0.Size = New System.Drawing.Size(148, 74)
        Me.PJu0.TabIndex = 51
        Me.PJu0.Tag = "15"
        '
        'TLPJu0
        '
        Me.TLPJu0.ColumnCount = 4
        Me.TLPJu0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLPJu0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLPJu0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLPJu0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLPJu0.Controls.Add(Me.DG15, 0, 1)
        Me.TLPJu0.Controls.Add(Me.BHsJu0, 3, 0)
        Me.TLPJu0.Controls.Add(Me.BReseJu0, 2, 0)
        Me.TLPJu0.Controls.Add(Me.BProfeJu0, 1, 0)
        Me.TLPJu0.Controls.Add(Me.BMateJu0, 0, 0)
        Me.TLPJu0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLPJu0.Location = New System.Drawing.Point(0, 0)
        Me.TLPJu0.Name = "TLPJu0"
        Me.TLPJu0.RowCount = 2
        Me.TLPJu0.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 34.0!))
        Me.TLPJu0.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 66.0!))
        Me.TLPJu0.Size = New System.Drawing.Size(148, 74)
        Me.TLPJu0.TabIndex = 3
        Me.TLPJu0.Tag = "TLPLu1"
        '
        'DG15
        '
        Me.DG15.AllowUserToAddRows = False
        Me.DG15.AllowUserToDeleteRows = False
        Me.DG15.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DG15.ColumnHeadersVisible = False
        Me.DG15.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn29, Me.DataGridViewTextBoxColumn30})
        Me.TLPJu0.SetColumnSpan(Me.DG15, 4)
        Me.DG15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DG15.Location = New System.Drawing.Point(3, 28)
        Me.DG15.Name = "DG15"
        Me.DG15.ReadOnly = True
        Me.DG15.RowHeadersVisible = False
        Me.DG15.Size = New System.Drawing.Size(142, 43)
        Me.DG15.TabIndex = 9
        Me.DG15.Tag = "0"
        '
        'DataGridViewTextBoxColumn29
        '
        Me.DataGridViewTextBoxColumn29.HeaderText = "c00"
        Me.DataGridViewTextBoxColumn29.Name = "DataGridViewTextBoxColumn29"
        Me.DataGridViewTextBoxColumn29.ReadOnly = True
        Me.DataGridViewTextBoxColumn29.Width = 20
        '
        'DataGridViewTextBoxColumn30
        '
        Me.DataGridViewTextBoxColumn30.HeaderText = "c01"
        Me.DataGridViewTextBoxColumn30.Name = "DataGridViewTextBoxColumn30"
        Me.DataGridViewTextBoxColumn30.ReadOnly = True
        Me.DataGridViewTextBoxColumn30.Width = 95
        '
        'BHsJu0
        '
        Me.BHsJu0.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BHsJu0.ContextMenuStrip = Me.MenuHs
        Me.BHsJu0.Location = New System.Drawing.Point(125, 3)
        Me.BHsJu0.Name = "BHsJu0"
        Me.BHsJu0.Size = New System.Drawing.Size(20, 19)
        Me.BHsJu0.TabIndex = 6
        Me.BHsJu0.Text = "1"
        Me.BHsJu0.UseVisualStyleBackColor = True
        '
        'BReseJu0
        '
        Me.BReseJu0.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.BReseJu0.Location = New System.Drawing.Point(82, 3)
        Me.BReseJu0.Name = "BReseJu0"
        Me.BReseJu0.Size = New System.Drawing.Size(20, 19)
        Me.BReseJu0.TabIndex = 5
        Me.BReseJu0.Text = "R"
        Me.BReseJu0.UseVisualStyleBackColor = True
        '
        'BProfeJu0
        '
        Me.BProfeJu0.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.BProfeJu0.Location = New System.Drawing.Point(45, 3)
        Me.BProfeJu0.Name = "BProfeJu0"
        Me.BProfeJu0.Size = New System.Drawing.Size(20, 19)
        Me.BProfeJu0.TabIndex = 4
        Me.BProfeJu0.Text = "P"
        Me.BProfeJu0.UseVisualStyleBackColor = True
        '
        'BMateJu0
        '
        Me.BMateJu0.Location = New System.Drawing.Point(3, 3)
        Me.BMateJu0.Name = "BMateJu0"
        Me.BMateJu0.Size = New System.Drawing.Size(20, 19)
        Me.BMateJu0.TabIndex = 3
        Me.BMateJu0.Text = "M"
        Me.BMateJu0.UseVisualStyleBackColor = True
        '
        'PMi0
        '
        Me.PMi0.BackColor = System.Drawing.Color.White
        Me.PMi0.Controls.Add(Me.TLPMi0)
        Me.PMi0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PMi0.Location = New System.Drawing.Point(365, 76)
        Me.PMi0.Name = "PMi0"
        Me.PMi0.Size = New System.Drawing.Size(148, 74)
        Me.PMi0.TabIndex = 50
        Me.PMi0.Tag = "10"
        '
        'TLPMi0
        '
        Me.TLPMi0.ColumnCount = 4
        Me.TLPMi0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLPMi0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLPMi0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLPMi0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLPMi0.Controls.Add(Me.DG10, 0, 1)
        Me.TLPMi0.Controls.Add(Me.BHsMi0, 3, 0)
        Me.TLPMi0.Controls.Add(Me.BReseMi0, 2, 0)
        Me.TLPMi0.Controls.Add(Me.BProfeMi0, 1, 0)
        Me.TLPMi0.Controls.Add(Me.BMateMi0, 0, 0)
        Me.TLPMi0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLPMi0.Location = New System.Drawing.Point(0, 0)
        Me.TLPMi0.Name = "TLPMi0"
        Me.TLPMi0.RowCount = 2
        Me.TLPMi0.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 34.0!))
        Me.TLPMi0.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 66.0!))
        Me.TLPMi0.Size = New System.Drawing.Size(148, 74)
        Me.TLPMi0.TabIndex = 3
        Me.TLPMi0.Tag = "TLPLu1"
        '
        'DG10
        '
        Me.DG10.AllowUserToAddRows = False
        Me.DG10.AllowUserToDeleteRows = False
        Me.DG10.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DG10.ColumnHeadersVisible = False
        Me.DG10.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn19, Me.DataGridViewTextBoxColumn20})
        Me.TLPMi0.SetColumnSpan(Me.DG10, 4)
        Me.DG10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DG10.Location = New System.Drawing.Point(3, 28)
        Me.DG10.Name = "DG10"
        Me.DG10.ReadOnly = True
        Me.DG10.RowHeadersVisible = False
        Me.DG10.Size = New System.Drawing.Size(142, 43)
        Me.DG10.TabIndex = 9
        Me.DG10.Tag = "0"
        '
        'DataGridViewTextBoxColumn19
        '
        Me.DataGridViewTextBoxColumn19.HeaderText = "c00"
        Me.DataGridViewTextBoxColumn19.Name = "DataGridViewTextBoxColumn19"
        Me.DataGridViewTextBoxColumn19.ReadOnly = True
        Me.DataGridViewTextBoxColumn19.Width = 20
        '
        'DataGridViewTextBoxColumn20
        '
        Me.DataGridViewTextBoxColumn20.HeaderText = "c01"
        Me.DataGridViewTextBoxColumn20.Name = "DataGridViewTextBoxColumn20"
        Me.DataGridViewTextBoxColumn20.ReadOnly = True
        Me.DataGridViewTextBoxColumn20.Width = 95
        '
        'BHsMi0
        '
        Me.BHsMi0.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BHsMi0.ContextMenuStrip = Me.MenuHs
        Me.BHsMi0.Location = New System.Drawing.Point(125, 3)
        Me.BHsMi0.Name = "BHsMi0"
        Me.BHsMi0.Size = New System.Drawing.Size(20, 19)
        Me.BHsMi0.TabIndex = 6
        Me.BHsMi0.Text = "1"
        Me.BHsMi0.UseVisualStyleBackColor = True
        '
        'BReseMi0
        '
        Me.BReseMi0.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.BReseMi0.Location = New System.Drawing.Point(82, 3)
        Me.BReseMi0.Name = "BReseMi0"
        Me.BReseMi0.Size = New System.Drawing.Size(20, 19)
        Me.BReseMi0.TabIndex = 5
        Me.BReseMi0.Text = "R"
        Me.BReseMi0.UseVisualStyleBackColor = True
        '
        'BProfeMi0
        '
        Me.BProfeMi0.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.BProfeMi0.Location = New System.Drawing.Point(45, 3)
        Me.BProfeMi0.Name = "BProfeMi0"
        Me.BProfeMi0.Size = New System.Drawing.Size(20, 19)
        Me.BProfeMi0.TabIndex = 4
        Me.BProfeMi0.Text = "P"
        Me.BProfeMi0.UseVisualStyleBackColor = True
        '
        'BMateMi0
        '
        Me.BMateMi0.Location = New System.Drawing.Point(3, 3)
        Me.BMateMi0.Name = "BMateMi0"
        Me.BMateMi0.Size = New System.Drawing.Size(20, 19)
        Me.BMateMi0.TabIndex = 3
        Me.BMateMi0.Text = "M"
        Me.BMateMi0.UseVisualStyleBackColor = True
        '
        'PLu0
        '
        Me.PLu0.BackColor = System.Drawing.Color.White
        Me.PLu0.Controls.Add(Me.TLPLu0)
        Me.PLu0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PLu0.Location = New System.Drawing.Point(55, 76)
        Me.PLu0.Name = "PLu0"
        Me.PLu0.Size = New System.Drawing.Size(148, 74)
        Me.PLu0.TabIndex = 49
        Me.PLu0.Tag = "0"
        '
        'TLPLu0
        '
        Me.TLPLu0.ColumnCount = 4
        Me.TLPLu0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLPLu0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLPLu0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLPLu0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLPLu0.Controls.Add(Me.BHsLu0, 3, 0)
        Me.TLPLu0.Controls.Add(Me.BReseLu0, 2, 0)
        Me.TLPLu0.Controls.Add(Me.BProfeLu0, 1, 0)
        Me.TLPLu0.Controls.Add(Me.BMateLu0, 0, 0)
        Me.TLPLu0.Controls.Add(Me.DG0, 0, 1)
        Me.TLPLu0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLPLu0.Location = New System.Drawing.Point(0, 0)
        Me.TLPLu0.Name = "TLPLu0"
        Me.TLPLu0.RowCount = 2
        Me.TLPLu0.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TLPLu0.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLPLu0.Size = New System.Drawing.Size(148, 74)
        Me.TLPLu0.TabIndex = 1
        Me.TLPLu0.Tag = "TLPLu1"
        '
        'BHsLu0
        '
        Me.BHsLu0.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BHsLu0.ContextMenuStrip = Me.MenuHs
        Me.BHsLu0.Location = New System.Drawing.Point(125, 3)
        Me.BHsLu0.Name = "BHsLu0"
        Me.BHsLu0.Size = New System.Drawing.Size(20, 19)
        Me.BHsLu0.TabIndex = 6
        Me.BHsLu0.Tag = ""
        Me.BHsLu0.Text = "1"
        Me.BHsLu0.UseVisualStyleBackColor = True
        '
        'BReseLu0
        '
        Me.BReseLu0.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.BReseLu0.Location = New System.Drawing.Point(82, 3)
        Me.BReseLu0.Name = "BReseLu0"
        Me.BReseLu0.Size = New System.Drawing.Size(20, 19)
        Me.BReseLu0.TabIndex = 5
        Me.BReseLu0.Text = "R"
        Me.BReseLu0.UseVisualStyleBackColor = True
        '
        'BProfeLu0
        '
        Me.BProfeLu0.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.BProfeLu0.Location = New System.Drawing.Point(45, 3)
        Me.BProfeLu0.Name = "BProfeLu0"
        Me.BProfeLu0.Size = New System.Drawing.Size(20, 19)
        Me.BProfeLu0.TabIndex = 4
        Me.BProfeLu0.Text = "P"
        Me.BProfeLu0.UseVisualStyleBackColor = True
        '
        'BMateLu0
        '
        Me.BMateLu0.Location = New System.Drawing.Point(3, 3)
        Me.BMateLu0.Name = "BMateLu0"
        Me.BMateLu0.Size = New System.Drawing.Size(20, 19)
        Me.BMateLu0.TabIndex = 3
        Me.BMateLu0.Text = "M"
        Me.BMateLu0.UseVisualStyleBackColor = True
        '
        'DG0
        '
        Me.DG0.AllowUserToAddRows = False
        Me.DG0.AllowUserToDeleteRows = False
        Me.DG0.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DG0.ColumnHeadersVisible = False
        Me.DG0.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.c00, Me.c01})
        Me.TLPLu0.SetColumnSpan(Me.DG0, 4)
        Me.DG0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DG0.Location = New System.Drawing.Point(3, 28)
        Me.DG0.Name = "DG0"
        Me.DG0.ReadOnly = True
        Me.DG0.RowHeadersVisible = False
        Me.DG0.Size = New System.Drawing.Size(142, 43)
        Me.DG0.TabIndex = 7
        Me.DG0.Tag = "0"
        '
        'c00
        '
        Me.c00.HeaderText = "c00"
        Me.c00.Name = "c00"
        Me.c00.ReadOnly = True
        Me.c00.Width = 20
        '
        'c01
        '
        Me.c01.HeaderText = "c01"
        Me.c01.Name = "c01"
        Me.c01.ReadOnly = True
        Me.c01.Width = 95
        '
        'PGridMateXGrupos
        '
        Me.TLPGeneral.SetColumnSpan(Me.PGridMateXGrupos, 5)
        Me.PGridMateXGrupos.Controls.Add(Me.DGMateGrupos)
        Me.PGridMateXGrupos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PGridMateXGrupos.Location = New System.Drawing.Point(55, 481)
        Me.PGridMateXGrupos.Name = "PGridMateXGrupos"
        Me.PGridMateXGrupos.Size = New System.Drawing.Size(768, 166)
        Me.PGridMateXGrupos.TabIndex = 46
        '
        'DGMateGrupos
        '
        Me.DGMateGrupos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGMateGrupos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cIdHor, Me.cMateria, Me.cGrupo, Me.cProfesor, Me.cPar, Me.cDias, Me.cHora, Me.cHs, Me.cSede})
        Me.DGMateGrupos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGMateGrupos.Location = New System.Drawing.Point(0, 0)
        Me.DGMateGrupos.Name = "DGMateGrupos"
        Me.DGMateGrupos.RowHeadersVisible = False
        Me.DGMateGrupos.Size = New System.Drawing.Size(768, 166)
        Me.DGMateGrupos.TabIndex = 0
        '
        'cIdHor
        '
        Me.cIdHor.HeaderText = "IdHor"
        Me.cIdHor.Name = "cIdHor"
        Me.cIdHor.ReadOnly = True
        Me.cIdHor.Visible = False
        '
        'cMateria
        '
        Me.cMateria.HeaderText = "Materia"
        Me.cMateria.Name = "cMateria"
        Me.cMateria.Width = 150
        '
        'cGrupo
        '
        Me.cGrupo.HeaderText = "Grupo"
        Me.cGrupo.Name = "cGrupo"
        Me.cGrupo.Width = 50
        '
        'cProfesor
        '
        Me.cProfesor.HeaderText = "Profesor"
        Me.cProfesor.Name = "cProfesor"
        Me.cProfesor.Width = 150
        '
        'cPar
        '
        Me.cPar.HeaderText = "Par"
        Me.cPar.Name = "cPar"
        Me.cPar.Width = 80
        '
        'cDias
        '
        Me.cDias.HeaderText = "Días"
        Me.cDias.Items.AddRange(New Object() {"Lunes", "Martes", "Miércoles", "Jueves", "Viernes", "Sábado"})
        Me.cDias.Name = "cDias"
        '
        'cHora
        '
        Me.cHora.HeaderText = "Hora"
        Me.cHora.Items.AddRange(New Object() {"08:00", "08:30", "09:00", "09:30", "10:00", "10:30", "11:00", "11:30", "12:00", "12:30", "13:00", "13:30", "14:00", "14:30", "15:00", "15:30", "16:00", "16:30", "17:00", "17:30", "18:00", "18:30", "19:00", "19:30", "20:00", "20:30"})
        Me.cHora.Name = "cHora"
        Me.cHora.Width = 70
        '
        'cHs
        '
        Me.cHs.HeaderText = "Hs"
        Me.cHs.Name = "cHs"
        Me.cHs.Width = 30
        '
        'cSede
        '
        Me.cSede.HeaderText = "Sede"
        Me.cSede.Name = "cSede"
        '
        'PContraTurno
        '
        Me.PContraTurno.Controls.Add(Me.Label12)
        Me.PContraTurno.Controls.Add(Me.Label13)
        Me.PContraTurno.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PContraTurno.Location = New System.Drawing.Point(4, 481)
        Me.PContraTurno.Name = "PContraTurno"
        Me.PContraTurno.Size = New System.Drawing.Size(44, 166)
        Me.PContraTurno.TabIndex = 45
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(0, 5)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(44, 13)
        Me.Label12.TabIndex = 4
        Me.Label12.Text = "Contra"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(0, 25)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(40, 13)
        Me.Label13.TabIndex = 5
        Me.Label13.Text = "Turno"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PLu4
        '
        Me.PLu4.BackColor = System.Drawing.Color.White
        Me.PLu4.Controls.Add(Me.TLPLu4)
        Me.PLu4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PLu4.Location = New System.Drawing.Point(55, 400)
        Me.PLu4.Name = "PLu4"
        Me.PLu4.Size = New System.Drawing.Size(148, 74)
        Me.PLu4.TabIndex = 39
        Me.PLu4.Tag = "4"
        '
        'TLPLu4
        '
        Me.TLPLu4.ColumnCount = 4
        Me.TLPLu4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLPLu4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLPLu4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLPLu4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLPLu4.Controls.Add(Me.DG4, 0, 1)
        Me.TLPLu4.Controls.Add(Me.BHsLu4, 3, 0)
        Me.TLPLu4.Controls.Add(Me.BReseLu4, 2, 0)
        Me.TLPLu4.Controls.Add(Me.BProfeLu4, 1, 0)
        Me.TLPLu4.Controls.Add(Me.BMateLu4, 0, 0)
        Me.TLPLu4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLPLu4.Location = New System.Drawing.Point(0, 0)
        Me.TLPLu4.Name = "TLPLu4"
        Me.TLPLu4.RowCount = 2
        Me.TLPLu4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 34.0!))
        Me.TLPLu4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 66.0!))
        Me.TLPLu4.Size = New System.Drawing.Size(148, 74)
        Me.TLPLu4.TabIndex = 3
        Me.TLPLu4.Tag = "TLPLu1"
        '
        'DG4
        '
        Me.DG4.AllowUserToAddRows = False
        Me.DG4.AllowUserToDeleteRows = False
        Me.DG4.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DG4.ColumnHeadersVisible = False
        Me.DG4.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn7, Me.DataGridViewTextBoxColumn8})
        Me.TLPLu4.SetColumnSpan(Me.DG4, 4)
        Me.DG4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DG4.Location = New System.Drawing.Point(3, 28)
        Me.DG4.Name = "DG4"
        Me.DG4.ReadOnly = True
        Me.DG4.RowHeadersVisible = False
        Me.DG4.Size = New System.Drawing.Size(142, 43)
        Me.DG4.TabIndex = 9
        Me.DG4.Tag = "0"
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.HeaderText = "c00"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        Me.DataGridViewTextBoxColumn7.Width = 20
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.HeaderText = "c01"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        Me.DataGridViewTextBoxColumn8.Width = 95
        '
        'BHsLu4
        '
        Me.BHsLu4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BHsLu4.ContextMenuStrip = Me.MenuHs
        Me.BHsLu4.Location = New System.Drawing.Point(125, 3)
        Me.BHsLu4.Name = "BHsLu4"
        Me.BHsLu4.Size = New System.Drawing.Size(20, 19)
        Me.BHsLu4.TabIndex = 6
        Me.BHsLu4.Text = "1"
        Me.BHsLu4.UseVisualStyleBackColor = True
        '
        'BReseLu4
        '
        Me.BReseLu4.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.BReseLu4.Location = New System.Drawing.Point(82, 3)
        Me.BReseLu4.Name = "BReseLu4"
        Me.BReseLu4.Size = New System.Drawing.Size(20, 19)
        Me.BReseLu4.TabIndex = 5
        Me.BReseLu4.Text = "R"
        Me.BReseLu4.UseVisualStyleBackColor = True
        '
        'BProfeLu4
        '
        Me.BProfeLu4.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.BProfeLu4.Location = New System.Drawing.Point(45, 3)
        Me.BProfeLu4.Name = "BProfeLu4"
        Me.BProfeLu4.Size = New System.Drawing.Size(20, 19)
        Me.BProfeLu4.TabIndex = 4
        Me.BProfeLu4.Text = "P"
        Me.BProfeLu4.UseVisualStyleBackColor = True
        '
        'BMateLu4
        '
        Me.BMateLu4.Location = New System.Drawing.Point(3, 3)
        Me.BMateLu4.Name = "BMateLu4"
        Me.BMateLu4.Size = New System.Drawing.Size(20, 19)
        Me.BMateLu4.TabIndex = 3
        Me.BMateLu4.Text = "M"
        Me.BMateLu4.UseVisualStyleBackColor = True
        '
        'PHora4
        '
        Me.PHora4.Controls.Add(Me.Label8)
        Me.PHora4.Controls.Add(Me.Label10)
        Me.PHora4.Controls.Add(Me.LBHora4)
        Me.PHora4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PHora4.Location = New System.Drawing.Point(4, 400)
        Me.PHora4.Name = "PHora4"
        Me.PHora4.Size = New System.Drawing.Size(44, 74)
        Me.PHora4.TabIndex = 38
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(1, 49)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(43, 13)
        Me.Label8.TabIndex = 9
        Me.Label8.Text = "S:11 hs"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(9, 5)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(25, 13)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "4ta"
        '
        'LBHora4
        '
        Me.LBHora4.AutoSize = True
        Me.LBHora4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBHora4.Location = New System.Drawing.Point(2, 25)
        Me.LBHora4.Name = "LBHora4"
        Me.LBHora4.Size = New System.Drawing.Size(39, 13)
        Me.LBHora4.TabIndex = 5
        Me.LBHora4.Text = "21:30"
        Me.LBHora4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PHora3
        '
        Me.PHora3.Controls.Add(Me.Label7)
        Me.PHora3.Controls.Add(Me.Label6)
    End Sub

End Class
