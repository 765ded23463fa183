Partial Class Main_Form
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()


        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main_Form))
        Me.ToolTip1.SetToolTip(Me.btn_SavePop, "Save Incoming Email Settings")
        Me.btn_SavePop.UseVisualStyleBackColor = True
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(186, 24)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(35, 13)
        Me.Label33.TabIndex = 40
        Me.Label33.Text = "Port:"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(6, 109)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(66, 13)
        Me.Label34.TabIndex = 39
        Me.Label34.Text = "Password:"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(6, 66)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(70, 13)
        Me.Label35.TabIndex = 38
        Me.Label35.Text = "Username:"
        '
        'chk_popusessl
        '
        Me.chk_popusessl.AutoSize = True
        Me.chk_popusessl.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_popusessl.Location = New System.Drawing.Point(239, 44)
        Me.chk_popusessl.Name = "chk_popusessl"
        Me.chk_popusessl.Size = New System.Drawing.Size(73, 17)
        Me.chk_popusessl.TabIndex = 35
        Me.chk_popusessl.Text = "Use SSL"
        Me.chk_popusessl.UseVisualStyleBackColor = True
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.Label29)
        Me.GroupBox9.Controls.Add(Me.txt_smtp_fromaddress)
        Me.GroupBox9.Controls.Add(Me.Label23)
        Me.GroupBox9.Controls.Add(Me.btn_TestSmtp)
        Me.GroupBox9.Controls.Add(Me.btn_SaveSmtp)
        Me.GroupBox9.Controls.Add(Me.txt_smtphost)
        Me.GroupBox9.Controls.Add(Me.txt_smtpport)
        Me.GroupBox9.Controls.Add(Me.Label26)
        Me.GroupBox9.Controls.Add(Me.txt_smtpuser)
        Me.GroupBox9.Controls.Add(Me.Label25)
        Me.GroupBox9.Controls.Add(Me.txt_smtppwd)
        Me.GroupBox9.Controls.Add(Me.Label24)
        Me.GroupBox9.Controls.Add(Me.chk_smtpusessl)
        Me.GroupBox9.Location = New System.Drawing.Point(19, 19)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(302, 210)
        Me.GroupBox9.TabIndex = 45
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Outgoing Email Settings"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(5, 156)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(91, 13)
        Me.Label29.TabIndex = 45
        Me.Label29.Text = "From Address:"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(6, 26)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(123, 13)
        Me.Label23.TabIndex = 36
        Me.Label23.Text = "SMTP Server Name:"
        '
        'btn_TestSmtp
        '
        Me.btn_TestSmtp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_TestSmtp.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_TestSmtp.Image = My.Resources.Resources.email_go
        Me.btn_TestSmtp.Location = New System.Drawing.Point(189, 164)
        Me.btn_TestSmtp.Name = "btn_TestSmtp"
        Me.btn_TestSmtp.Size = New System.Drawing.Size(34, 29)
        Me.btn_TestSmtp.TabIndex = 30
        Me.ToolTip1.SetToolTip(Me.btn_TestSmtp, "Send Test Email over SMTP")
        Me.btn_TestSmtp.UseVisualStyleBackColor = True
        '
        'btn_SaveSmtp
        '
        Me.btn_SaveSmtp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_SaveSmtp.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_SaveSmtp.Image = My.Resources.Resources.page_save
        Me.btn_SaveSmtp.Location = New System.Drawing.Point(239, 164)
        Me.btn_SaveSmtp.Name = "btn_SaveSmtp"
        Me.btn_SaveSmtp.Size = New System.Drawing.Size(34, 29)
        Me.btn_SaveSmtp.TabIndex = 42
        Me.ToolTip1.SetToolTip(Me.btn_SaveSmtp, "Save Outgoing Email Settings")
        Me.btn_SaveSmtp.UseVisualStyleBackColor = True
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(186, 24)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(35, 13)
        Me.Label26.TabIndex = 40
        Me.Label26.Text = "Port:"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(6, 109)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(66, 13)
        Me.Label25.TabIndex = 39
        Me.Label25.Text = "Password:"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(6, 66)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(70, 13)
        Me.Label24.TabIndex = 38
        Me.Label24.Text = "Username:"
        '
        'chk_smtpusessl
        '
        Me.chk_smtpusessl.AutoSize = True
        Me.chk_smtpusessl.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_smtpusessl.Location = New System.Drawing.Point(227, 42)
        Me.chk_smtpusessl.Name = "chk_smtpusessl"
        Me.chk_smtpusessl.Size = New System.Drawing.Size(73, 17)
        Me.chk_smtpusessl.TabIndex = 35
        Me.chk_smtpusessl.Text = "Use SSL"
        Me.chk_smtpusessl.UseVisualStyleBackColor = True
        '
        'TabPageLookupTables
        '
        Me.TabPageLookupTables.Controls.Add(Me.TableLayoutPanel1)
        Me.TabPageLookupTables.Location = New System.Drawing.Point(4, 22)
        Me.TabPageLookupTables.Name = "TabPageLookupTables"
        Me.TabPageLookupTables.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageLookupTables.Size = New System.Drawing.Size(932, 815)
        Me.TabPageLookupTables.TabIndex = 7
        Me.TabPageLookupTables.Text = "Lookup Tables"
        Me.TabPageLookupTables.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 65.11879!))
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel3, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox15, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 36.84211!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 63.15789!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(926, 809)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 2
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 64.8913!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 35.1087!))
        Me.TableLayoutPanel3.Controls.Add(Me.TableLayoutPanel2, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Label38, 0, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 2
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.2069!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 88.79311!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(920, 292)
        Me.TableLayoutPanel3.TabIndex = 4
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 309.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.ListBoxLkpTbls, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelLookuptbls, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel5, 1, 1)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 35)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 120.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(590, 189)
        Me.TableLayoutPanel2.TabIndex = 3
        '
        'ListBoxLkpTbls
        '
        Me.ListBoxLkpTbls.DisplayMember = "Name"
        Me.ListBoxLkpTbls.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListBoxLkpTbls.FormattingEnabled = True
        Me.ListBoxLkpTbls.HorizontalScrollbar = True
        Me.ListBoxLkpTbls.Location = New System.Drawing.Point(3, 33)
        Me.ListBoxLkpTbls.Name = "ListBoxLkpTbls"
        Me.ListBoxLkpTbls.Size = New System.Drawing.Size(275, 147)
        Me.ListBoxLkpTbls.TabIndex = 0
        '
        'LabelLookuptbls
        '
        Me.LabelLookuptbls.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelLookuptbls.AutoSize = True
        Me.LabelLookuptbls.Location = New System.Drawing.Point(3, 8)
        Me.LabelLookuptbls.Name = "LabelLookuptbls"
        Me.LabelLookuptbls.Size = New System.Drawing.Size(105, 13)
        Me.LabelLookuptbls.TabIndex = 1
        Me.LabelLookuptbls.Text = "Lookup Tables:"
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 2
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 38.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.BtnAddNewLkpTbl, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.BtnRmvLkpTbl, 0, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.BtnRnmLkpTbl, 0, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.LblAddNewLkpTbl, 1, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.LblRmvLkpTbl, 1, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.LblRnmLkpTbl, 1, 2)
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(284, 33)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 3
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(261, 120)
        Me.TableLayoutPanel5.TabIndex = 2
        '
        'BtnAddNewLkpTbl
        '
        Me.BtnAddNewLkpTbl.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnAddNewLkpTbl.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnAddNewLkpTbl.Image = My.Resources.Resources.add
        Me.BtnAddNewLkpTbl.Location = New System.Drawing.Point(3, 7)
        Me.BtnAddNewLkpTbl.Name = "BtnAddNewLkpTbl"
        Me.BtnAddNewLkpTbl.Size = New System.Drawing.Size(32, 26)
        Me.BtnAddNewLkpTbl.TabIndex = 0
        Me.BtnAddNewLkpTbl.UseVisualStyleBackColor = True
        '
        'BtnRmvLkpTbl
        '
        Me.BtnRmvLkpTbl.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnRmvLkpTbl.Enabled = False
        Me.BtnRmvLkpTbl.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnRmvLkpTbl.Image = My.Resources.Resources.delete1
        Me.BtnRmvLkpTbl.Location = New System.Drawing.Point(3, 47)
        Me.BtnRmvLkpTbl.Name = "BtnRmvLkpTbl"
        Me.BtnRmvLkpTbl.Size = New System.Drawing.Size(32, 26)
        Me.BtnRmvLkpTbl.TabIndex = 1
        Me.BtnRmvLkpTbl.UseVisualStyleBackColor = True
        '
        'BtnRnmLkpTbl
        '
        Me.BtnRnmLkpTbl.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnRnmLkpTbl.Enabled = False
        Me.BtnRnmLkpTbl.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnRnmLkpTbl.Image = My.Resources.Resources.RenameFolderHS
        Me.BtnRnmLkpTbl.Location = New System.Drawing.Point(3, 87)
        Me.BtnRnmLkpTbl.Name = "BtnRnmLkpTbl"
        Me.BtnRnmLkpTbl.Size = New System.Drawing.Size(32, 26)
        Me.BtnRnmLkpTbl.TabIndex = 2
        Me.BtnRnmLkpTbl.UseVisualStyleBackColor = True
        '
        'LblAddNewLkpTbl
        '
        Me.LblAddNewLkpTbl.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LblAddNewLkpTbl.AutoSize = True
        Me.LblAddNewLkpTbl.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LblAddNewLkpTbl.Location = New System.Drawing.Point(41, 13)
        Me.LblAddNewLkpTbl.Name = "LblAddNewLkpTbl"
        Me.LblAddNewLkpTbl.Size = New System.Drawing.Size(154, 13)
        Me.LblAddNewLkpTbl.TabIndex = 3
        Me.LblAddNewLkpTbl.Text = "Add New Lookup Table"
        '
        'LblRmvLkpTbl
        '
        Me.LblRmvLkpTbl.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LblRmvLkpTbl.AutoSize = True
        Me.LblRmvLkpTbl.Location = New System.Drawing.Point(41, 53)
        Me.LblRmvLkpTbl.Name = "LblRmvLkpTbl"
        Me.LblRmvLkpTbl.Size = New System.Drawing.Size(210, 13)
        Me.LblRmvLkpTbl.TabIndex = 4
        Me.LblRmvLkpTbl.Text = "Remove Selected Lookup Table"
        '
        'LblRnmLkpTbl
        '
        Me.LblRnmLkpTbl.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LblRnmLkpTbl.AutoSize = True
        Me.LblRnmLkpTbl.Location = New System.Drawing.Point(41, 93)
        Me.LblRnmLkpTbl.Name = "LblRnmLkpTbl"
        Me.LblRnmLkpTbl.Size = New System.Drawing.Size(210, 13)
        Me.LblRnmLkpTbl.TabIndex = 5
        Me.LblRnmLkpTbl.Text = "Rename Selected Lookup Table"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label38.Location = New System.Drawing.Point(3, 0)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(108, 18)
        Me.Label38.TabIndex = 40
        Me.Label38.Text = "Application: "
        Me.ToolTip1.SetToolTip(Me.Label38, resources.GetString("Label38.ToolTip"))
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.TableLayoutPanel6)
        Me.GroupBox15.Location = New System.Drawing.Point(3, 301)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(754, 395)
        Me.GroupBox15.TabIndex = 5
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "Lookup Data"
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.ColumnCount = 2
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 63.36898!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 36.63102!))
        Me.TableLayoutPanel6.Controls.Add(Me.TableLayoutPanel7, 1, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.DataGridViewLookupTable, 0, 0)
        Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(3, 17)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 1
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(748, 375)
        Me.TableLayoutPanel6.TabIndex = 0
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.ColumnCount = 2
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 38.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel7.Controls.Add(Me.Btn_RemoveSeletedRows, 0, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.Btn_RemoveSelCol, 0, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.btn_ImportData, 0, 2)
        Me.TableLayoutPanel7.Controls.Add(Me.Label_RemoveSeletedRows, 1, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.Label_RemoveSelCol, 1, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.Label28, 1, 2)
        Me.TableLayoutPanel7.Location = New System.Drawing.Point(476, 3)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel7.RowCount = 3
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel7.Size = New System.Drawing.Size(261, 120)
        Me.TableLayoutPanel7.TabIndex = 3
        '
        'Btn_RemoveSeletedRows
        '
        Me.Btn_RemoveSeletedRows.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_RemoveSeletedRows.Enabled = False
        Me.Btn_RemoveSeletedRows.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_RemoveSeletedRows.Image = CType(resources.GetObject("Btn_RemoveSeletedRows.Image"), System.Drawing.Image)
        Me.Btn_RemoveSeletedRows.Location = New System.Drawing.Point(3, 7)
        Me.Btn_RemoveSeletedRows.Name = "Btn_RemoveSeletedRows"
        Me.Btn_RemoveSeletedRows.Size = New System.Drawing.Size(32, 26)
        Me.Btn_RemoveSeletedRows.TabIndex = 0
        Me.Btn_RemoveSeletedRows.UseVisualStyleBackColor = False
        '
        'Btn_RemoveSelCol
        '
        Me.Btn_RemoveSelCol.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_RemoveSelCol.Enabled = False
        Me.Btn_RemoveSelCol.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_RemoveSelCol.Image = CType(resources.GetObject("Btn_RemoveSelCol.Image"), System.Drawing.Image)
        Me.Btn_RemoveSelCol.Location = New System.Drawing.Point(3, 47)
        Me.Btn_RemoveSelCol.Name = "Btn_RemoveSelCol"
        Me.Btn_RemoveSelCol.Size = New System.Drawing.Size(32, 26)
        Me.Btn_RemoveSelCol.TabIndex = 1
        Me.Btn_RemoveSelCol.UseVisualStyleBackColor = True
        '
        'btn_ImportData
        '
        Me.btn_ImportData.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_ImportData.Enabled = False
        Me.btn_ImportData.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_ImportData.Image = My.Resources.Resources.ImportData
        Me.btn_ImportData.Location = New System.Drawing.Point(3, 87)
        Me.btn_ImportData.Name = "btn_ImportData"
        Me.btn_ImportData.Size = New System.Drawing.Size(32, 26)
        Me.btn_ImportData.TabIndex = 2
        Me.btn_ImportData.UseVisualStyleBackColor = True
        '
        'Label_RemoveSeletedRows
        '
        Me.Label_RemoveSeletedRows.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label_RemoveSeletedRows.AutoSize = True
        Me.Label_RemoveSeletedRows.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label_RemoveSeletedRows.Location = New System.Drawing.Point(41, 13)
        Me.Label_RemoveSeletedRows.Name = "Label_RemoveSeletedRows"
        Me.Label_RemoveSeletedRows.Size = New System.Drawing.Size(165, 13)
        Me.Label_RemoveSeletedRows.TabIndex = 3
        Me.Label_RemoveSeletedRows.Text = "Delete Selected Records"
        '
        'Label_RemoveSelCol
        '
        Me.Label_RemoveSelCol.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label_RemoveSelCol.AutoSize = True
        Me.Label_RemoveSelCol.Location = New System.Drawing.Point(41, 53)
        Me.Label_RemoveSelCol.Name = "Label_RemoveSelCol"
        Me.Label_RemoveSelCol.Size = New System.Drawing.Size(171, 13)
        Me.Label_RemoveSelCol.TabIndex = 4
        Me.Label_RemoveSelCol.Text = "Remove Selected Column"
        '
        'Label28
        '
        Me.Label28.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(41, 93)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(86, 13)
        Me.Label28.TabIndex = 5
        Me.Label28.Text = "Import Data"
        '
        'DataGridViewLookupTable
        '
        Me.DataGridViewLookupTable.AllowUserToResizeRows = False
        Me.DataGridViewLookupTable.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewLookupTable.ContextMenuStrip = Me.ContextMenuStripLookuptable
        Me.DataGridViewLookupTable.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewLookupTable.Location = New System.Drawing.Point(3, 3)
        Me.DataGridViewLookupTable.Name = "DataGridViewLookupTable"
        Me.DataGridViewLookupTable.Size = New System.Drawing.Size(467, 369)
        Me.DataGridViewLookupTable.TabIndex = 4
        '
        'ContextMenuStripLookuptable
        '
        Me.ContextMenuStripLookuptable.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator1, Me.AscendingToolStripMenuItem, Me.DescendingToolStripMenuItem, Me.ToolStripSeparator2, Me.DeleteToolStripMenuItem, Me.RemoveColumnToolStripMenuItem, Me.ToolStripSeparator3, Me.ImportDataToolStripMenuItem})
        Me.ContextMenuStripLookuptable.Name = "ContextMenuStripLookuptable"
        Me.ContextMenuStripLookuptable.Size = New System.Drawing.Size(164, 132)
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(160, 6)
        '
        'AscendingToolStripMenuItem
        '
        Me.AscendingToolStripMenuItem.Image = My.Resources.Resources.SortAscending
        Me.AscendingToolStripMenuItem.Name = "AscendingToolStripMenuItem"
        Me.AscendingToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.AscendingToolStripMenuItem.Text = "Ascending"
        '
        'DescendingToolStripMenuItem
        '
        Me.DescendingToolStripMenuItem.Image = My.Resources.Resources.SortDescending
        Me.DescendingToolStripMenuItem.Name = "DescendingToolStripMenuItem"
        Me.DescendingToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.DescendingToolStripMenuItem.Text = "Descending"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(160, 6)
        '
        'DeleteToolStripMenuItem
        '
        Me.DeleteToolStripMenuItem.Image = My.Resources.Resources.RemoveRow
        Me.DeleteToolStripMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.DeleteToolStripMenuItem.Text = "Remove Row"
        '
        'RemoveColumnToolStripMenuItem
        '
        Me.RemoveColumnToolStripMenuItem.Image = CType(resources.GetObject("RemoveColumnToolStripMenuItem.Image"), System.Drawing.Image)
        Me.RemoveColumnToolStripMenuItem.Name = "RemoveColumnToolStripMenuItem"
        Me.RemoveColumnToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.RemoveColumnToolStripMenuItem.Text = "Remove Column"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(160, 6)
        '
        'ImportDataToolStripMenuItem
        '
        Me.ImportDataToolStripMenuItem.Image = My.Resources.Resources.ImportData
        Me.ImportDataToolStripMenuItem.Name = "ImportDataToolStripMenuItem"
        Me.ImportDataToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.ImportDataToolStripMenuItem.Text = "Import Data"
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 10000
        Me.ToolTip1.InitialDelay = 500
        Me.ToolTip1.ReshowDelay = 100
        Me.ToolTip1.ShowAlways = True
        Me.ToolTip1.ToolTipTitle = "How To Use:"
        '
        'SaveFileDialog_Csv
        '
        Me.SaveFileDialog_Csv.DefaultExt = "csv"
        Me.SaveFileDialog_Csv.Filter = "CSV File|*.csv"
        '
        'OpenFileDialog_Csv
        '
        Me.OpenFileDialog_Csv.DefaultExt = "csv"
        Me.OpenFileDialog_Csv.Filter = "CSV File|*.csv"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'OpenFileDialogImportData
        '
        Me.OpenFileDialogImportData.Filter = "Ms Access Files(*.mdb;*.accdb)|*.mdb;*.accdb|Excel Files(*.xls;*.xlsx)|*.xls;*.xl" & _
            "sx|CSV Files(*.csv)|*.csv"
        '
        'LineControl3
        '
        Me.LineControl3.Location = New System.Drawing.Point(26, 189)
        Me.LineControl3.Name = "LineControl3"
        Me.LineControl3.Size = New System.Drawing.Size(807, 23)
        Me.LineControl3.TabIndex = 32
        Me.LineControl3.Text = "LineControl3"
        '
        'LineControl2
        '
        Me.LineControl2.Location = New System.Drawing.Point(26, 350)
        Me.LineControl2.Name = "LineControl2"
        Me.LineControl2.Size = New System.Drawing.Size(807, 23)
        Me.LineControl2.TabIndex = 30
        Me.LineControl2.Text = "LineControl2"
        '
        'LineControl1
        '
        Me.LineControl1.Location = New System.Drawing.Point(30, 36)
        Me.LineControl1.Name = "LineControl1"
        Me.LineControl1.Size = New System.Drawing.Size(807, 23)
        Me.LineControl1.TabIndex = 28
        Me.LineControl1.Text = "LineControl1"
        '
        'txt_submitemail
        '
        Me.txt_submitemail.BackColor = System.Drawing.Color.White
        Me.txt_submitemail.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_submitemail.Location = New System.Drawing.Point(9, 47)
        Me.txt_submitemail.MaxLength = 1000
        Me.txt_submitemail.Name = "txt_submitemail"
        Me.txt_submitemail.Size = New System.Drawing.Size(175, 21)
        Me.txt_submitemail.TabIndex = 3
        Me.txt_submitemail.Text = "Enter Submission Email"
        '
        'txt_type
        '
        Me.txt_type.BackColor = System.Drawing.Color.White
        Me.txt_type.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_type.Location = New System.Drawing.Point(34, 122)
        Me.txt_type.MaxLength = 1000
        Me.txt_type.Name = "txt_type"
        Me.txt_type.Size = New System.Drawing.Size(216, 21)
        Me.txt_type.TabIndex = 2
        Me.txt_type.Text = "Enter Category Here"
        Me.ToolTip1.SetToolTip(Me.txt_type, "The Application Category is used to sort applications on your")
        '
        'txt_formname2
        '
        Me.txt_formname2.BackColor = System.Drawing.Color.White
        Me.txt_formname2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_formname2.Location = New System.Drawing.Point(34, 73)
        Me.txt_formname2.MaxLength = 1000
        Me.txt_formname2.Name = "txt_formname2"
        Me.txt_formname2.Size = New System.Drawing.Size(216, 21)
        Me.txt_formname2.TabIndex = 0
        Me.txt_formname2.Text = "Enter Application Name Here"
        Me.ToolTip1.SetToolTip(Me.txt_formname2, "The Form Name is uniquely used to identify")
        '
        'txt_label
        '
        Me.txt_label.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_label.Location = New System.Drawing.Point(73, 20)
        Me.txt_label.MaxLength = 1000
        Me.txt_label.Name = "txt_label"
        Me.txt_label.Size = New System.Drawing.Size(156, 21)
        Me.txt_label.TabIndex = 43
        '
        'txt_value
        '
        Me.txt_value.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_value.Location = New System.Drawing.Point(70, 0)
        Me.txt_value.MaxLength = 1000
        Me.txt_value.Name = "txt_value"
        Me.txt_value.Size = New System.Drawing.Size(136, 21)
        Me.txt_value.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.txt_value, "Specifies the default value of the control.")
        '
        'txt_control_name
        '
        Me.txt_control_name.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_control_name.Location = New System.Drawing.Point(75, 19)
        Me.txt_control_name.MaxLength = 1000
        Me.txt_control_name.Name = "txt_control_name"
        Me.txt_control_name.Size = New System.Drawing.Size(136, 21)
        Me.txt_control_name.TabIndex = 44
        Me.ToolTip1.SetToolTip(Me.txt_control_name, "The Control Name is a Unique Identifier for a control on your form.  " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "You can change the name to make it easie" & _
                "r to reference.  However, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "the application shall only let you use a name only once.")
        '
        'txt_selectboxkey
        '
        Me.txt_selectboxkey.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_selectboxkey.Location = New System.Drawing.Point(10, 72)
        Me.txt_selectboxkey.MaxLength = 1000
        Me.txt_selectboxkey.Name = "txt_selectboxkey"
        Me.txt_selectboxkey.Size = New System.Drawing.Size(130, 21)
        Me.txt_selectboxkey.TabIndex = 59
        Me.ToolTip1.SetToolTip(Me.txt_selectboxkey, "The text that will be displayed in the combobox.")
        '
        'txt_radio_checkbox
        '
        Me.txt_radio_checkbox.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_radio_checkbox.Location = New System.Drawing.Point(10, 32)
        Me.txt_radio_checkbox.MaxLength = 1000
        Me.txt_radio_checkbox.Name = "txt_radio_checkbox"
        Me.txt_radio_checkbox.Size = New System.Drawing.Size(130, 21)
        Me.txt_radio_checkbox.TabIndex = 55
        Me.ToolTip1.SetToolTip(Me.txt_radio_checkbox, "The text that will be displayed in the combobox.")
        '
        'MyToolBox1
        '
        Me.MyToolBox1.BackColor = System.Drawing.SystemColors.ControlDark
        Me.MyToolBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MyToolBox1.Location = New System.Drawing.Point(4, 4)
        Me.MyToolBox1.Name = "MyToolBox1"
        Me.MyToolBox1.Size = New System.Drawing.Size(121, 306)
        Me.MyToolBox1.TabIndex = 29
        Me.MyToolBox1.Visible = False
        '
        'txt_listcol5
        '
        Me.txt_listcol5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_listcol5.Location = New System.Drawing.Point(163, 153)
        Me.txt_listcol5.MaxLength = 1000
        Me.txt_listcol5.Name = "txt_listcol5"
        Me.txt_listcol5.Size = New System.Drawing.Size(75, 21)
        Me.txt_listcol5.TabIndex = 63
        '
        'SortOrder_col5
        '
        Me.SortOrder_col5.Location = New System.Drawing.Point(41, 152)
        Me.SortOrder_col5.Name = "SortOrder_col5"
        Me.SortOrder_col5.Order = "Ascending"
        Me.SortOrder_col5.OrderXml = "up"
        Me.SortOrder_col5.Size = New System.Drawing.Size(15, 15)
        Me.SortOrder_col5.TabIndex = 61
        '
        'SortingOrder2
        '
        Me.SortingOrder2.Location = New System.Drawing.Point(-142, 45)
        Me.SortingOrder2.Name = "SortingOrder2"
        Me.SortingOrder2.Order = "Ascending"
        Me.SortingOrder2.OrderXml = "up"
        Me.SortingOrder2.Size = New System.Drawing.Size(15, 15)
        Me.SortingOrder2.TabIndex = 57
        '
        'sortOrder_col4
        '
        Me.sortOrder_col4.Location = New System.Drawing.Point(41, 126)
        Me.sortOrder_col4.Name = "sortOrder_col4"
        Me.sortOrder_col4.Order = "Ascending"
        Me.sortOrder_col4.OrderXml = "up"
        Me.sortOrder_col4.Size = New System.Drawing.Size(15, 15)
        Me.sortOrder_col4.TabIndex = 56
        '
        'sortOrder_col3
        '
        Me.sortOrder_col3.Location = New System.Drawing.Point(41, 100)
        Me.sortOrder_col3.Name = "sortOrder_col3"
        Me.sortOrder_col3.Order = "Ascending"
        Me.sortOrder_col3.OrderXml = "up"
        Me.sortOrder_col3.Size = New System.Drawing.Size(15, 15)
        Me.sortOrder_col3.TabIndex = 56
        '
        'sortOrder_col2
        '
        Me.sortOrder_col2.Location = New System.Drawing.Point(41, 75)
        Me.sortOrder_col2.Name = "sortOrder_col2"
        Me.sortOrder_col2.Order = "Ascending"
        Me.sortOrder_col2.OrderXml = "up"
        Me.sortOrder_col2.Size = New System.Drawing.Size(15, 15)
        Me.sortOrder_col2.TabIndex = 56
        '
        'sortOrder_col1
        '
        Me.sortOrder_col1.Location = New System.Drawing.Point(41, 50)
        Me.sortOrder_col1.Name = "sortOrder_col1"
        Me.sortOrder_col1.Order = "Ascending"
        Me.sortOrder_col1.OrderXml = "up"
        Me.sortOrder_col1.Size = New System.Drawing.Size(15, 15)
        Me.sortOrder_col1.TabIndex = 56
        '
        'txt_listcol2
        '
        Me.txt_listcol2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_listcol2.Location = New System.Drawing.Point(163, 74)
        Me.txt_listcol2.MaxLength = 1000
        Me.txt_listcol2.Name = "txt_listcol2"
        Me.txt_listcol2.Size = New System.Drawing.Size(75, 21)
        Me.txt_listcol2.TabIndex = 9
        '
        'txt_listcol4
        '
        Me.txt_listcol4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_listcol4.Location = New System.Drawing.Point(163, 126)
        Me.txt_listcol4.MaxLength = 1000
        Me.txt_listcol4.Name = "txt_listcol4"
        Me.txt_listcol4.Size = New System.Drawing.Size(75, 21)
        Me.txt_listcol4.TabIndex = 7
        '
        'txt_listcol3
        '
        Me.txt_listcol3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_listcol3.Location = New System.Drawing.Point(163, 101)
        Me.txt_listcol3.MaxLength = 1000
        Me.txt_listcol3.Name = "txt_listcol3"
        Me.txt_listcol3.Size = New System.Drawing.Size(75, 21)
        Me.txt_listcol3.TabIndex = 6
        '
        'txt_listcol1
        '
        Me.txt_listcol1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_listcol1.Location = New System.Drawing.Point(163, 47)
        Me.txt_listcol1.MaxLength = 1000
        Me.txt_listcol1.Name = "txt_listcol1"
        Me.txt_listcol1.Size = New System.Drawing.Size(75, 21)
        Me.txt_listcol1.TabIndex = 5
        '
        'txt_usbpwd
        '
        Me.txt_usbpwd.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_usbpwd.Location = New System.Drawing.Point(12, 46)
        Me.txt_usbpwd.MaxLength = 1000
        Me.txt_usbpwd.Name = "txt_usbpwd"
        Me.txt_usbpwd.Size = New System.Drawing.Size(106, 21)
        Me.txt_usbpwd.TabIndex = 32
        Me.txt_usbpwd.UseSystemPasswordChar = True
        '
        'TextBox1
        '
        Me.TextBox1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(6, 25)
        Me.TextBox1.MaxLength = 1000
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(116, 21)
        Me.TextBox1.TabIndex = 1
        '
        'InFormTextBox1
        '
        Me.InFormTextBox1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InFormTextBox1.Location = New System.Drawing.Point(29, 46)
        Me.InFormTextBox1.MaxLength = 1000
        Me.InFormTextBox1.Name = "InFormTextBox1"
        Me.InFormTextBox1.Size = New System.Drawing.Size(106, 21)
        Me.InFormTextBox1.TabIndex = 32
        Me.InFormTextBox1.UseSystemPasswordChar = True
        '
        'txt_pophost
        '
        Me.txt_pophost.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_pophost.Location = New System.Drawing.Point(6, 42)
        Me.txt_pophost.MaxLength = 1000
        Me.txt_pophost.Name = "txt_pophost"
        Me.txt_pophost.Size = New System.Drawing.Size(164, 21)
        Me.txt_pophost.TabIndex = 31
        '
        'txt_popport
        '
        Me.txt_popport.BackColor = System.Drawing.Color.White
        Me.txt_popport.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_popport.Location = New System.Drawing.Point(189, 40)
        Me.txt_popport.MaxLength = 1000
        Me.txt_popport.Name = "txt_popport"
        Me.txt_popport.Size = New System.Drawing.Size(32, 21)
        Me.txt_popport.TabIndex = 32
        Me.txt_popport.Text = "110"
        '
        'txt_popuser
        '
        Me.txt_popuser.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_popuser.Location = New System.Drawing.Point(6, 85)
        Me.txt_popuser.MaxLength = 1000
        Me.txt_popuser.Name = "txt_popuser"
        Me.txt_popuser.Size = New System.Drawing.Size(164, 21)
        Me.txt_popuser.TabIndex = 33
        '
        'txt_poppwd
        '
        Me.txt_poppwd.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_poppwd.Location = New System.Drawing.Point(6, 128)
        Me.txt_poppwd.MaxLength = 1000
        Me.txt_poppwd.Name = "txt_poppwd"
        Me.txt_poppwd.Size = New System.Drawing.Size(164, 21)
        Me.txt_poppwd.TabIndex = 34
        Me.txt_poppwd.UseSystemPasswordChar = True
        '
        'txt_smtp_fromaddress
        '
        Me.txt_smtp_fromaddress.AcceptsReturn = True
        Me.txt_smtp_fromaddress.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_smtp_fromaddress.Location = New System.Drawing.Point(6, 172)
        Me.txt_smtp_fromaddress.MaxLength = 1000
        Me.txt_smtp_fromaddress.Name = "txt_smtp_fromaddress"
        Me.txt_smtp_fromaddress.Size = New System.Drawing.Size(163, 21)
        Me.txt_smtp_fromaddress.TabIndex = 44
        '
        'txt_smtphost
        '
        Me.txt_smtphost.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_smtphost.Location = New System.Drawing.Point(6, 42)
        Me.txt_smtphost.MaxLength = 1000
        Me.txt_smtphost.Name = "txt_smtphost"
        Me.txt_smtphost.Size = New System.Drawing.Size(164, 21)
        Me.txt_smtphost.TabIndex = 31
        '
        'txt_smtpport
        '
        Me.txt_smtpport.BackColor = System.Drawing.Color.White
        Me.txt_smtpport.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_smtpport.Location = New System.Drawing.Point(189, 40)
        Me.txt_smtpport.MaxLength = 1000
        Me.txt_smtpport.Name = "txt_smtpport"
        Me.txt_smtpport.Size = New System.Drawing.Size(32, 21)
        Me.txt_smtpport.TabIndex = 32
        Me.txt_smtpport.Text = "25"
        '
        'txt_smtpuser
        '
        Me.txt_smtpuser.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_smtpuser.Location = New System.Drawing.Point(6, 85)
        Me.txt_smtpuser.MaxLength = 1000
        Me.txt_smtpuser.Name = "txt_smtpuser"
        Me.txt_smtpuser.Size = New System.Drawing.Size(164, 21)
        Me.txt_smtpuser.TabIndex = 33
        '
        'txt_smtppwd
        '
        Me.txt_smtppwd.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_smtppwd.Location = New System.Drawing.Point(6, 128)
        Me.txt_smtppwd.MaxLength = 1000
        Me.txt_smtppwd.Name = "txt_smtppwd"
        Me.txt_smtppwd.Size = New System.Drawing.Size(164, 21)
        Me.txt_smtppwd.TabIndex = 34
        Me.txt_smtppwd.UseSystemPasswordChar = True
        '
        'Main_Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(935, 715)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Main_Form"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "inForm BlackBerry Edition"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox17.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.Recipients.ResumeLayout(False)
        Me.Recipients.PerformLayout()
        Me.panel_users.ResumeLayout(False)
        Me.panel_users.PerformLayout()
        Me.TabPageDesign.ResumeLayout(False)
        Me.TabPageDesign.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Control_Group.ResumeLayout(False)
        Me.Control_Group.PerformLayout()
        Me.group_lkptblbind.ResumeLayout(False)
        Me.group_lkptblbind.PerformLayout()
        Me.group_option.ResumeLayout(False)
        Me.group_option.PerformLayout()
        Me.group_label.ResumeLayout(False)
        Me.group_label.PerformLayout()
        Me.group_events.ResumeLayout(False)
        Me.group_events.PerformLayout()
        Me.group_default.ResumeLayout(False)
        Me.group_default.PerformLayout()
        Me.group_Properties.ResumeLayout(False)
        Me.group_Properties.PerformLayout()
        CType(Me.txt_Delay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt_heightval, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt_decimals, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txt_length, System.ComponentModel.ISupportInitialize).EndInit()
        Me.group_options.ResumeLayout(False)
        Me.group_options.PerformLayout()
        Me.PnlComboBinding.ResumeLayout(False)
        Me.PnlComboBinding.PerformLayout()
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        Me.pnl_manualbind.ResumeLayout(False)
        Me.pnl_manualbind.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.group_frm_layout.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.groupbox_listingcolumns.ResumeLayout(False)
        Me.groupbox_listingcolumns.PerformLayout()
        CType(Me.sortpr_col5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sortpr_col4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sortpr_col3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sortpr_col2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sortpr_col1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlowLayoutPanel2.ResumeLayout(False)
        Me.FlowLayoutPanel2.PerformLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        CType(Me.NumericUpDown8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.gb_DateFormats.ResumeLayout(False)
        Me.gb_DateFormats.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.TabPageLookupTables.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        Me.GroupBox15.ResumeLayout(False)
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.TableLayoutPanel7.PerformLayout()
        CType(Me.DataGridViewLookupTable, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStripLookuptable.ResumeLayout(False)
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
