Partial Class FHorarioLorveLor2
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Me.BMateLu2.Location = New System.Drawing.Point(3, 3)
        Me.BMateLu2.Name = "BMateLu2"
        Me.BMateLu2.Size = New System.Drawing.Size(20, 19)
        Me.BMateLu2.TabIndex = 3
        Me.BMateLu2.Text = "M"
        Me.BMateLu2.UseVisualStyleBackColor = True
        '
        'PLu3
        '
        Me.PLu3.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.PLu3.Controls.Add(Me.TLPLu3)
        Me.PLu3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PLu3.Location = New System.Drawing.Point(55, 319)
        Me.PLu3.Name = "PLu3"
        Me.PLu3.Size = New System.Drawing.Size(148, 74)
        Me.PLu3.TabIndex = 32
        Me.PLu3.Tag = "3"
        '
        'TLPLu3
        '
        Me.TLPLu3.ColumnCount = 4
        Me.TLPLu3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLPLu3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLPLu3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLPLu3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TLPLu3.Controls.Add(Me.DG3, 0, 1)
        Me.TLPLu3.Controls.Add(Me.BHsLu3, 3, 0)
        Me.TLPLu3.Controls.Add(Me.BReseLu3, 2, 0)
        Me.TLPLu3.Controls.Add(Me.BProfeLu3, 1, 0)
        Me.TLPLu3.Controls.Add(Me.BMateLu3, 0, 0)
        Me.TLPLu3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLPLu3.Location = New System.Drawing.Point(0, 0)
        Me.TLPLu3.Name = "TLPLu3"
        Me.TLPLu3.RowCount = 2
        Me.TLPLu3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 34.0!))
        Me.TLPLu3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 66.0!))
        Me.TLPLu3.Size = New System.Drawing.Size(148, 74)
        Me.TLPLu3.TabIndex = 2
        Me.TLPLu3.Tag = "TLPLu1"
        '
        'DG3
        '
        Me.DG3.AllowUserToAddRows = False
        Me.DG3.AllowUserToDeleteRows = False
        Me.DG3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DG3.ColumnHeadersVisible = False
        Me.DG3.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6})
        Me.TLPLu3.SetColumnSpan(Me.DG3, 4)
        Me.DG3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DG3.Location = New System.Drawing.Point(3, 28)
        Me.DG3.Name = "DG3"
        Me.DG3.ReadOnly = True
        Me.DG3.RowHeadersVisible = False
        Me.DG3.Size = New System.Drawing.Size(142, 43)
        Me.DG3.TabIndex = 8
        Me.DG3.Tag = "0"
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.HeaderText = "c00"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.Width = 20
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.HeaderText = "c01"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        Me.DataGridViewTextBoxColumn6.Width = 95
        '
        'BHsLu3
        '
        Me.BHsLu3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BHsLu3.ContextMenuStrip = Me.MenuHs
        Me.BHsLu3.Location = New System.Drawing.Point(125, 3)
        Me.BHsLu3.Name = "BHsLu3"
        Me.BHsLu3.Size = New System.Drawing.Size(20, 19)
        Me.BHsLu3.TabIndex = 6
        Me.BHsLu3.Text = "1"
        Me.BHsLu3.UseVisualStyleBackColor = True
        '
        'BReseLu3
        '
        Me.BReseLu3.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.BReseLu3.Location = New System.Drawing.Point(82, 3)
        Me.BReseLu3.Name = "BReseLu3"
        Me.BReseLu3.Size = New System.Drawing.Size(20, 19)
        Me.BReseLu3.TabIndex = 5
        Me.BReseLu3.Text = "R"
        Me.BReseLu3.UseVisualStyleBackColor = True
        '
        'BProfeLu3
        '
        Me.BProfeLu3.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.BProfeLu3.Location = New System.Drawing.Point(45, 3)
        Me.BProfeLu3.Name = "BProfeLu3"
        Me.BProfeLu3.Size = New System.Drawing.Size(20, 19)
        Me.BProfeLu3.TabIndex = 4
        Me.BProfeLu3.Text = "P"
        Me.BProfeLu3.UseVisualStyleBackColor = True
        '
        'BMateLu3
        '
        Me.BMateLu3.Location = New System.Drawing.Point(3, 3)
        Me.BMateLu3.Name = "BMateLu3"
        Me.BMateLu3.Size = New System.Drawing.Size(20, 19)
        Me.BMateLu3.TabIndex = 3
        Me.BMateLu3.Text = "M"
        Me.BMateLu3.UseVisualStyleBackColor = True
        '
        'MenuMates
        '
        Me.MenuMates.Name = "MenuMates"
        Me.MenuMates.Size = New System.Drawing.Size(61, 4)
        '
        'MenuCBTit
        '
        Me.MenuCBTit.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolCBTit, Me.ToolItemElegido})
        Me.MenuCBTit.Name = "MenuCBTit"
        Me.MenuCBTit.ShowImageMargin = False
        Me.MenuCBTit.Size = New System.Drawing.Size(158, 53)
        Me.MenuCBTit.Text = "Clic"
        '
        'ToolCBTit
        '
        Me.ToolCBTit.DropDownWidth = 250
        Me.ToolCBTit.Name = "ToolCBTit"
        Me.ToolCBTit.Size = New System.Drawing.Size(121, 23)
        '
        'ToolItemElegido
        '
        Me.ToolItemElegido.Name = "ToolItemElegido"
        Me.ToolItemElegido.Size = New System.Drawing.Size(157, 22)
        Me.ToolItemElegido.Text = "P. Titular Provisional"
        '
        'MenuCBPaC
        '
        Me.MenuCBPaC.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolCBPaC, Me.ToolPaCElegido, Me.ToolCBPaCPareja, Me.ToolParejaElegido})
        Me.MenuCBPaC.Name = "MenuCBTit"
        Me.MenuCBPaC.ShowImageMargin = False
        Me.MenuCBPaC.Size = New System.Drawing.Size(157, 102)
        Me.MenuCBPaC.Text = "Clic"
        '
        'ToolCBPaC
        '
        Me.ToolCBPaC.DropDownWidth = 250
        Me.ToolCBPaC.Name = "ToolCBPaC"
        Me.ToolCBPaC.Size = New System.Drawing.Size(121, 23)
        '
        'ToolPaCElegido
        '
        Me.ToolPaCElegido.Name = "ToolPaCElegido"
        Me.ToolPaCElegido.Size = New System.Drawing.Size(156, 22)
        Me.ToolPaCElegido.Text = "Profesor a Cargo"
        '
        'ToolCBPaCPareja
        '
        Me.ToolCBPaCPareja.Name = "ToolCBPaCPareja"
        Me.ToolCBPaCPareja.Size = New System.Drawing.Size(121, 23)
        '
        'ToolParejaElegido
        '
        Me.ToolParejaElegido.Name = "ToolParejaElegido"
        Me.ToolParejaElegido.Size = New System.Drawing.Size(156, 22)
        Me.ToolParejaElegido.Text = "Pareja"
        '
        'FHorarioLorveLor2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 661)
        Me.Controls.Add(Me.TLPGeneral)
        Me.Name = "FHorarioLorveLor2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Horarios Unidad de Carga"
        Me.TLPGeneral.ResumeLayout(False)
        Me.PSa4.ResumeLayout(False)
        Me.TLPSa4.ResumeLayout(False)
        CType(Me.DG28, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuHs.ResumeLayout(False)
        Me.PVi4.ResumeLayout(False)
        Me.TLPVi4.ResumeLayout(False)
        CType(Me.DG24, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PJu4.ResumeLayout(False)
        Me.TLPJu4.ResumeLayout(False)
        CType(Me.DG19, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PMi4.ResumeLayout(False)
        Me.TLPMi4.ResumeLayout(False)
        CType(Me.DG14, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PMa4.ResumeLayout(False)
        Me.TLPMa4.ResumeLayout(False)
        CType(Me.DG9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PSa3.ResumeLayout(False)
        Me.TLPSa3.ResumeLayout(False)
        CType(Me.DG27, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PVi3.ResumeLayout(False)
        Me.TLPVi3.ResumeLayout(False)
        CType(Me.DG23, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PJu3.ResumeLayout(False)
        Me.TLPJu3.ResumeLayout(False)
        CType(Me.DG18, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PMi3.ResumeLayout(False)
        Me.TLPMi3.ResumeLayout(False)
        CType(Me.DG13, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PMa3.ResumeLayout(False)
        Me.TLPMa3.ResumeLayout(False)
        CType(Me.DG8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PSa2.ResumeLayout(False)
        Me.TLPSa2.ResumeLayout(False)
        CType(Me.DG26, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PJu2.ResumeLayout(False)
        Me.TLPJu2.ResumeLayout(False)
        CType(Me.DG17, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PMi2.ResumeLayout(False)
        Me.TLPMi2.ResumeLayout(False)
        CType(Me.DG12, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PMa2.ResumeLayout(False)
        Me.TLPMa2.ResumeLayout(False)
        CType(Me.DG7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PSa1.ResumeLayout(False)
        Me.TLPSa1.ResumeLayout(False)
        CType(Me.DG25, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PVi1.ResumeLayout(False)
        Me.TLPVi1.ResumeLayout(False)
        CType(Me.DG21, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PJu1.ResumeLayout(False)
        Me.TLPJu1.ResumeLayout(False)
        CType(Me.DG16, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PMi1.ResumeLayout(False)
        Me.TLPMi1.ResumeLayout(False)
        CType(Me.DG11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PMa1.ResumeLayout(False)
        Me.TLPMa1.ResumeLayout(False)
        CType(Me.DG6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PVi0.ResumeLayout(False)
        Me.TLPVi0.ResumeLayout(False)
        CType(Me.DG20, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PJu0.ResumeLayout(False)
        Me.TLPJu0.ResumeLayout(False)
        CType(Me.DG15, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PMi0.ResumeLayout(False)
        Me.TLPMi0.ResumeLayout(False)
        CType(Me.DG10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PLu0.ResumeLayout(False)
        Me.TLPLu0.ResumeLayout(False)
        CType(Me.DG0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PGridMateXGrupos.ResumeLayout(False)
        CType(Me.DGMateGrupos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PContraTurno.ResumeLayout(False)
        Me.PContraTurno.PerformLayout()
        Me.PLu4.ResumeLayout(False)
        Me.TLPLu4.ResumeLayout(False)
        CType(Me.DG4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PHora4.ResumeLayout(False)
        Me.PHora4.PerformLayout()
        Me.PHora3.ResumeLayout(False)
        Me.PHora3.PerformLayout()
        Me.PVi2.ResumeLayout(False)
        Me.TLPVi2.ResumeLayout(False)
        CType(Me.DG22, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PHora2.ResumeLayout(False)
        Me.PHora2.PerformLayout()
        Me.PLu1.ResumeLayout(False)
        Me.TLPLu1.ResumeLayout(False)
        CType(Me.DG1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PHora1.ResumeLayout(False)
        Me.PHora1.PerformLayout()
        Me.PSabado.ResumeLayout(False)
        Me.PSabado.PerformLayout()
        Me.PViernes.ResumeLayout(False)
        Me.PViernes.PerformLayout()
        Me.PJueves.ResumeLayout(False)
        Me.PJueves.PerformLayout()
        Me.PMiercoles.ResumeLayout(False)
        Me.PMiercoles.PerformLayout()
        Me.PMartes.ResumeLayout(False)
        Me.PMartes.PerformLayout()
        Me.PEncabezados.ResumeLayout(False)
        Me.PEncabezados.PerformLayout()
        Me.PLunes.ResumeLayout(False)
        Me.PLunes.PerformLayout()
        Me.PHora0.ResumeLayout(False)
        Me.PHora0.PerformLayout()
        Me.PMa0.ResumeLayout(False)
        Me.TLPMa0.ResumeLayout(False)
        CType(Me.DG5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PPromos.ResumeLayout(False)
        Me.PPromos.PerformLayout()
        Me.PLu2.ResumeLayout(False)
        Me.TLPLu2.ResumeLayout(False)
        CType(Me.DG2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PLu3.ResumeLayout(False)
        Me.TLPLu3.ResumeLayout(False)
        CType(Me.DG3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuCBTit.ResumeLayout(False)
        Me.MenuCBPaC.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
