Partial Class Main_Form
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main_Form))
        '
        'chk_avg1
        '
        Me.chk_avg1.Size = New System.Drawing.Size(15, 14)
        Me.chk_avg1.TabIndex = 44
        Me.ToolTip1.SetToolTip(Me.chk_avg1, "Specifies if you want to show an Average  for Listing Column 1.  This only applie" & _
                "s to numberboxes.")
        Me.chk_avg1.UseVisualStyleBackColor = True
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.Enabled = False
        Me.NumericUpDown1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDown1.Location = New System.Drawing.Point(24, 3)
        Me.NumericUpDown1.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(37, 21)
        Me.NumericUpDown1.TabIndex = 51
        Me.ToolTip1.SetToolTip(Me.NumericUpDown1, "Specifies the number of decimal places to display  on the Average for the listing" & _
                " column.")
        Me.NumericUpDown1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'chk_avg2
        '
        Me.chk_avg2.AutoSize = True
        Me.chk_avg2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_avg2.Location = New System.Drawing.Point(3, 30)
        Me.chk_avg2.Name = "chk_avg2"
        Me.chk_avg2.Size = New System.Drawing.Size(15, 14)
        Me.chk_avg2.TabIndex = 46
        Me.ToolTip1.SetToolTip(Me.chk_avg2, "Specifies if you want to show an Average  for Listing Column 2.  This only applie" & _
                "s to numberboxes.")
        Me.chk_avg2.UseVisualStyleBackColor = True
        '
        'NumericUpDown2
        '
        Me.NumericUpDown2.Enabled = False
        Me.NumericUpDown2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDown2.Location = New System.Drawing.Point(24, 30)
        Me.NumericUpDown2.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.NumericUpDown2.Name = "NumericUpDown2"
        Me.NumericUpDown2.Size = New System.Drawing.Size(37, 21)
        Me.NumericUpDown2.TabIndex = 52
        Me.ToolTip1.SetToolTip(Me.NumericUpDown2, "Specifies the number of decimal places to display  on the Average for the listing" & _
                " column.")
        Me.NumericUpDown2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'chk_avg3
        '
        Me.chk_avg3.AutoSize = True
        Me.chk_avg3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_avg3.Location = New System.Drawing.Point(3, 57)
        Me.chk_avg3.Name = "chk_avg3"
        Me.chk_avg3.Size = New System.Drawing.Size(15, 14)
        Me.chk_avg3.TabIndex = 48
        Me.ToolTip1.SetToolTip(Me.chk_avg3, "Specifies if you want to show an Average  for Listing Column 3.  This only applie" & _
                "s to numberboxes.")
        Me.chk_avg3.UseVisualStyleBackColor = True
        '
        'NumericUpDown3
        '
        Me.NumericUpDown3.Enabled = False
        Me.NumericUpDown3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDown3.Location = New System.Drawing.Point(24, 57)
        Me.NumericUpDown3.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.NumericUpDown3.Name = "NumericUpDown3"
        Me.NumericUpDown3.Size = New System.Drawing.Size(37, 21)
        Me.NumericUpDown3.TabIndex = 53
        Me.ToolTip1.SetToolTip(Me.NumericUpDown3, "Specifies the number of decimal places to display  on the Average for the listing" & _
                " column.")
        Me.NumericUpDown3.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'chk_avg4
        '
        Me.chk_avg4.AutoSize = True
        Me.chk_avg4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_avg4.Location = New System.Drawing.Point(3, 84)
        Me.chk_avg4.Name = "chk_avg4"
        Me.chk_avg4.Size = New System.Drawing.Size(15, 14)
        Me.chk_avg4.TabIndex = 50
        Me.ToolTip1.SetToolTip(Me.chk_avg4, "Specifies if you want to show an Average  for Listing Column 4.  This only applie" & _
                "s to numberboxes.")
        Me.chk_avg4.UseVisualStyleBackColor = True
        '
        'NumericUpDown4
        '
        Me.NumericUpDown4.Enabled = False
        Me.NumericUpDown4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDown4.Location = New System.Drawing.Point(24, 84)
        Me.NumericUpDown4.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.NumericUpDown4.Name = "NumericUpDown4"
        Me.NumericUpDown4.Size = New System.Drawing.Size(37, 21)
        Me.NumericUpDown4.TabIndex = 54
        Me.ToolTip1.SetToolTip(Me.NumericUpDown4, "Specifies the number of decimal places to display  on the Average for the listing" & _
                " column.")
        Me.NumericUpDown4.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'chk_avg5
        '
        Me.chk_avg5.AutoSize = True
        Me.chk_avg5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_avg5.Location = New System.Drawing.Point(3, 111)
        Me.chk_avg5.Name = "chk_avg5"
        Me.chk_avg5.Size = New System.Drawing.Size(15, 14)
        Me.chk_avg5.TabIndex = 55
        Me.ToolTip1.SetToolTip(Me.chk_avg5, "Specifies if you want to show an Average  for Listing Column 4.  This only applie" & _
                "s to numberboxes.")
        Me.chk_avg5.UseVisualStyleBackColor = True
        '
        'NumericUpDown11
        '
        Me.NumericUpDown11.Enabled = False
        Me.NumericUpDown11.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDown11.Location = New System.Drawing.Point(24, 111)
        Me.NumericUpDown11.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.NumericUpDown11.Name = "NumericUpDown11"
        Me.NumericUpDown11.Size = New System.Drawing.Size(37, 21)
        Me.NumericUpDown11.TabIndex = 56
        Me.ToolTip1.SetToolTip(Me.NumericUpDown11, "Specifies the number of decimal places to display  on the Average for the listing" & _
                " column.")
        Me.NumericUpDown11.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.Chk_sum1)
        Me.FlowLayoutPanel1.Controls.Add(Me.NumericUpDown8)
        Me.FlowLayoutPanel1.Controls.Add(Me.chk_sum2)
        Me.FlowLayoutPanel1.Controls.Add(Me.NumericUpDown7)
        Me.FlowLayoutPanel1.Controls.Add(Me.chk_sum3)
        Me.FlowLayoutPanel1.Controls.Add(Me.NumericUpDown6)
        Me.FlowLayoutPanel1.Controls.Add(Me.chk_sum4)
        Me.FlowLayoutPanel1.Controls.Add(Me.NumericUpDown5)
        Me.FlowLayoutPanel1.Controls.Add(Me.chk_sum5)
        Me.FlowLayoutPanel1.Controls.Add(Me.NumericUpDown10)
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(244, 46)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(67, 138)
        Me.FlowLayoutPanel1.TabIndex = 28
        '
        'Chk_sum1
        '
        Me.Chk_sum1.AutoSize = True
        Me.Chk_sum1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chk_sum1.Location = New System.Drawing.Point(3, 3)
        Me.Chk_sum1.Name = "Chk_sum1"
        Me.Chk_sum1.Size = New System.Drawing.Size(15, 14)
        Me.Chk_sum1.TabIndex = 43
        Me.ToolTip1.SetToolTip(Me.Chk_sum1, "Specifies if you want to show a Sum for Listing Column 1.  This only applies to n" & _
                "umberboxes.")
        Me.Chk_sum1.UseVisualStyleBackColor = True
        '
        'NumericUpDown8
        '
        Me.NumericUpDown8.Enabled = False
        Me.NumericUpDown8.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDown8.Location = New System.Drawing.Point(24, 3)
        Me.NumericUpDown8.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.NumericUpDown8.Name = "NumericUpDown8"
        Me.NumericUpDown8.Size = New System.Drawing.Size(37, 21)
        Me.NumericUpDown8.TabIndex = 55
        Me.ToolTip1.SetToolTip(Me.NumericUpDown8, "Specifies the number of decimal places to display  on the Sum for the listing col" & _
                "umn.")
        Me.NumericUpDown8.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'chk_sum2
        '
        Me.chk_sum2.AutoSize = True
        Me.chk_sum2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_sum2.Location = New System.Drawing.Point(3, 30)
        Me.chk_sum2.Name = "chk_sum2"
        Me.chk_sum2.Size = New System.Drawing.Size(15, 14)
        Me.chk_sum2.TabIndex = 45
        Me.ToolTip1.SetToolTip(Me.chk_sum2, "Specifies if you want to show a Sum for Listing Column 2.  This only applies to n" & _
                "umberboxes.")
        Me.chk_sum2.UseVisualStyleBackColor = True
        '
        'NumericUpDown7
        '
        Me.NumericUpDown7.Enabled = False
        Me.NumericUpDown7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDown7.Location = New System.Drawing.Point(24, 30)
        Me.NumericUpDown7.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.NumericUpDown7.Name = "NumericUpDown7"
        Me.NumericUpDown7.Size = New System.Drawing.Size(37, 21)
        Me.NumericUpDown7.TabIndex = 56
        Me.ToolTip1.SetToolTip(Me.NumericUpDown7, "Specifies the number of decimal places to display  on the Sum for the listing col" & _
                "umn.")
        Me.NumericUpDown7.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'chk_sum3
        '
        Me.chk_sum3.AutoSize = True
        Me.chk_sum3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_sum3.Location = New System.Drawing.Point(3, 57)
        Me.chk_sum3.Name = "chk_sum3"
        Me.chk_sum3.Size = New System.Drawing.Size(15, 14)
        Me.chk_sum3.TabIndex = 47
        Me.ToolTip1.SetToolTip(Me.chk_sum3, "Specifies if you want to show a Sum for Listing Column 3.  This only applies to n" & _
                "umberboxes.")
        Me.chk_sum3.UseVisualStyleBackColor = True
        '
        'NumericUpDown6
        '
        Me.NumericUpDown6.Enabled = False
        Me.NumericUpDown6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDown6.Location = New System.Drawing.Point(24, 57)
        Me.NumericUpDown6.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.NumericUpDown6.Name = "NumericUpDown6"
        Me.NumericUpDown6.Size = New System.Drawing.Size(37, 21)
        Me.NumericUpDown6.TabIndex = 57
        Me.ToolTip1.SetToolTip(Me.NumericUpDown6, "Specifies the number of decimal places to display  on the Sum for the listing col" & _
                "umn.")
        Me.NumericUpDown6.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'chk_sum4
        '
        Me.chk_sum4.AutoSize = True
        Me.chk_sum4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_sum4.Location = New System.Drawing.Point(3, 84)
        Me.chk_sum4.Name = "chk_sum4"
        Me.chk_sum4.Size = New System.Drawing.Size(15, 14)
        Me.chk_sum4.TabIndex = 49
        Me.ToolTip1.SetToolTip(Me.chk_sum4, "Specifies if you want to show a Sum for Listing Column 4.  This only applies to n" & _
                "umberboxes.")
        Me.chk_sum4.UseVisualStyleBackColor = True
        '
        'NumericUpDown5
        '
        Me.NumericUpDown5.Enabled = False
        Me.NumericUpDown5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDown5.Location = New System.Drawing.Point(24, 84)
        Me.NumericUpDown5.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.NumericUpDown5.Name = "NumericUpDown5"
        Me.NumericUpDown5.Size = New System.Drawing.Size(37, 21)
        Me.NumericUpDown5.TabIndex = 58
        Me.ToolTip1.SetToolTip(Me.NumericUpDown5, "Specifies the number of decimal places to display  on the Sum for the listing col" & _
                "umn.")
        Me.NumericUpDown5.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'chk_sum5
        '
        Me.chk_sum5.AutoSize = True
        Me.chk_sum5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_sum5.Location = New System.Drawing.Point(3, 111)
        Me.chk_sum5.Name = "chk_sum5"
        Me.chk_sum5.Size = New System.Drawing.Size(15, 14)
        Me.chk_sum5.TabIndex = 59
        Me.ToolTip1.SetToolTip(Me.chk_sum5, "Specifies if you want to show a Sum for Listing Column 4.  This only applies to n" & _
                "umberboxes.")
        Me.chk_sum5.UseVisualStyleBackColor = True
        '
        'NumericUpDown10
        '
        Me.NumericUpDown10.Enabled = False
        Me.NumericUpDown10.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDown10.Location = New System.Drawing.Point(24, 111)
        Me.NumericUpDown10.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.NumericUpDown10.Name = "NumericUpDown10"
        Me.NumericUpDown10.Size = New System.Drawing.Size(37, 21)
        Me.NumericUpDown10.TabIndex = 60
        Me.ToolTip1.SetToolTip(Me.NumericUpDown10, "Specifies the number of decimal places to display  on the Sum for the listing col" & _
                "umn.")
        Me.NumericUpDown10.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Control
        '
        Me.Control.AutoSize = True
        Me.Control.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Control.Location = New System.Drawing.Point(25, 28)
        Me.Control.Name = "Control"
        Me.Control.Size = New System.Drawing.Size(0, 13)
        Me.Control.TabIndex = 41
        Me.ToolTip1.SetToolTip(Me.Control, "This allows you to pick from an existing control to use as your" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "listing column.  You can have up t" & _
                "o 4 columns.")
        '
        'combo_listcol4
        '
        Me.combo_listcol4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.combo_listcol4.FormattingEnabled = True
        Me.combo_listcol4.Location = New System.Drawing.Point(64, 126)
        Me.combo_listcol4.Name = "combo_listcol4"
        Me.combo_listcol4.Size = New System.Drawing.Size(94, 21)
        Me.combo_listcol4.TabIndex = 3
        '
        'combo_listcol3
        '
        Me.combo_listcol3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.combo_listcol3.FormattingEnabled = True
        Me.combo_listcol3.Location = New System.Drawing.Point(64, 100)
        Me.combo_listcol3.Name = "combo_listcol3"
        Me.combo_listcol3.Size = New System.Drawing.Size(94, 21)
        Me.combo_listcol3.TabIndex = 2
        '
        'Combo_listcol2
        '
        Me.Combo_listcol2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo_listcol2.FormattingEnabled = True
        Me.Combo_listcol2.Location = New System.Drawing.Point(64, 73)
        Me.Combo_listcol2.Name = "Combo_listcol2"
        Me.Combo_listcol2.Size = New System.Drawing.Size(94, 21)
        Me.Combo_listcol2.TabIndex = 1
        '
        'combo_listcol1
        '
        Me.combo_listcol1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.combo_listcol1.FormattingEnabled = True
        Me.combo_listcol1.Location = New System.Drawing.Point(64, 46)
        Me.combo_listcol1.Name = "combo_listcol1"
        Me.combo_listcol1.Size = New System.Drawing.Size(94, 21)
        Me.combo_listcol1.TabIndex = 0
        '
        'my_label
        '
        Me.my_label.ForeColor = System.Drawing.Color.Beige
        Me.my_label.Location = New System.Drawing.Point(0, 0)
        Me.my_label.Name = "my_label"
        Me.my_label.Size = New System.Drawing.Size(100, 23)
        Me.my_label.TabIndex = 0
        Me.my_label.Text = "foo"
        '
        'TabPage1
        '
        Me.TabPage1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.TabPage1.Controls.Add(Me.Label17)
        Me.TabPage1.Controls.Add(Me.LineControl3)
        Me.TabPage1.Controls.Add(Me.Label13)
        Me.TabPage1.Controls.Add(Me.LineControl2)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.LineControl1)
        Me.TabPage1.Controls.Add(Me.chk_usealerts)
        Me.TabPage1.Controls.Add(Me.chk_allowrename)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Controls.Add(Me.GroupBox4)
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.txt_type)
        Me.TabPage1.Controls.Add(Me.gb_DateFormats)
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.txt_formname2)
        Me.TabPage1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(932, 815)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "1-Setup"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(25, 173)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(179, 23)
        Me.Label17.TabIndex = 33
        Me.Label17.Text = "Record Properties"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(25, 335)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(334, 23)
        Me.Label13.TabIndex = 31
        Me.Label13.Text = "Data Send and Receive Properties"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(29, 21)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(301, 23)
        Me.Label6.TabIndex = 29
        Me.Label6.Text = "General Application Properties"
        '
        'chk_usealerts
        '
        Me.chk_usealerts.AutoSize = True
        Me.chk_usealerts.Location = New System.Drawing.Point(588, 379)
        Me.chk_usealerts.Name = "chk_usealerts"
        Me.chk_usealerts.Size = New System.Drawing.Size(245, 17)
        Me.chk_usealerts.TabIndex = 27
        Me.chk_usealerts.Text = "Use Record Alerts (XML Records Only)"
        Me.chk_usealerts.UseVisualStyleBackColor = True
        Me.chk_usealerts.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chk_submitonsave)
        Me.GroupBox1.Controls.Add(Me.GroupBox10)
        Me.GroupBox1.Controls.Add(Me.chk_ccprompt)
        Me.GroupBox1.Controls.Add(Me.CheckBox9)
        Me.GroupBox1.Controls.Add(Me.txt_submitemail)
        Me.GroupBox1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(33, 379)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(215, 206)
        Me.GroupBox1.TabIndex = 15
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "'Submit' Feature:"
        Me.ToolTip1.SetToolTip(Me.GroupBox1, "This feature allows you to link a submission email address to the ‘Submit’ menu" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " on the BlackBerry device." & _
                " This feature is useful if you always want the user(s) " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "to send records to the " & _
                "same address.")
        '
        'chk_submitonsave
        '
        Me.chk_submitonsave.AutoSize = True
        Me.chk_submitonsave.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_submitonsave.Location = New System.Drawing.Point(9, 175)
        Me.chk_submitonsave.Name = "chk_submitonsave"
        Me.chk_submitonsave.Size = New System.Drawing.Size(117, 17)
        Me.chk_submitonsave.TabIndex = 30
        Me.chk_submitonsave.Text = "Submit on Save"
        Me.chk_submitonsave.UseVisualStyleBackColor = True
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.RadioButton4)
        Me.GroupBox10.Controls.Add(Me.RadioButton5)
        Me.GroupBox10.Controls.Add(Me.RadioButton6)
        Me.GroupBox10.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox10.Location = New System.Drawing.Point(9, 114)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(175, 47)
        Me.GroupBox10.TabIndex = 7
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Submit Format:"
        Me.ToolTip1.SetToolTip(Me.GroupBox10, resources.GetString("GroupBox10.ToolTip"))
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Checked = True
        Me.RadioButton4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton4.Location = New System.Drawing.Point(11, 20)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(50, 17)
        Me.RadioButton4.TabIndex = 5
        Me.RadioButton4.TabStop = True
        Me.RadioButton4.Text = "CSV"
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'RadioButton5
        '
        Me.RadioButton5.AutoSize = True
        Me.RadioButton5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton5.Location = New System.Drawing.Point(123, 20)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(48, 17)
        Me.RadioButton5.TabIndex = 9
        Me.RadioButton5.TabStop = True
        Me.RadioButton5.Text = "XML"
        Me.RadioButton5.UseVisualStyleBackColor = True
        '
        'RadioButton6
        '
        Me.RadioButton6.AutoSize = True
        Me.RadioButton6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton6.Location = New System.Drawing.Point(67, 20)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.Size = New System.Drawing.Size(50, 17)
        Me.RadioButton6.TabIndex = 7
        Me.RadioButton6.TabStop = True
        Me.RadioButton6.Text = "Text"
        Me.RadioButton6.UseVisualStyleBackColor = True
        '
        'chk_ccprompt
        '
        Me.chk_ccprompt.AutoSize = True
        Me.chk_ccprompt.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_ccprompt.Location = New System.Drawing.Point(9, 74)
        Me.chk_ccprompt.Name = "chk_ccprompt"
        Me.chk_ccprompt.Size = New System.Drawing.Size(138, 17)
        Me.chk_ccprompt.TabIndex = 4
        Me.chk_ccprompt.Text = "Prompt user for CC"
        Me.chk_ccprompt.UseVisualStyleBackColor = True
        '
        'CheckBox9
        '
        Me.CheckBox9.AutoSize = True
        Me.CheckBox9.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox9.Location = New System.Drawing.Point(9, 24)
        Me.CheckBox9.Name = "CheckBox9"
        Me.CheckBox9.Size = New System.Drawing.Size(144, 17)
        Me.CheckBox9.TabIndex = 2
        Me.CheckBox9.Text = "Use 'Submit' Feature"
        Me.CheckBox9.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.chk_useemail)
        Me.GroupBox4.Controls.Add(Me.GroupBox8)
        Me.GroupBox4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(309, 379)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(215, 96)
        Me.GroupBox4.TabIndex = 9
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "'Email' Feature:"
        Me.ToolTip1.SetToolTip(Me.GroupBox4, "This feature allows you to use the address book on the BlackBerry device " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "to select a recipient of one" & _
                " or multiple records.")
        '
        'chk_useemail
        '
        Me.chk_useemail.AutoSize = True
        Me.chk_useemail.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_useemail.Location = New System.Drawing.Point(12, 20)
        Me.chk_useemail.Name = "chk_useemail"
        Me.chk_useemail.Size = New System.Drawing.Size(135, 17)
        Me.chk_useemail.TabIndex = 10
        Me.chk_useemail.Text = "Use 'Email' Feature"
        Me.chk_useemail.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.RadioButton1)
        Me.GroupBox8.Controls.Add(Me.RadioButton2)
        Me.GroupBox8.Controls.Add(Me.RadioButton3)
        Me.GroupBox8.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox8.Location = New System.Drawing.Point(6, 43)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(178, 47)
        Me.GroupBox8.TabIndex = 12
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Email Format:"
        Me.ToolTip1.SetToolTip(Me.GroupBox8, resources.GetString("GroupBox8.ToolTip"))
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton1.Location = New System.Drawing.Point(11, 20)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(50, 17)
        Me.RadioButton1.TabIndex = 5
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "CSV"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton2.Location = New System.Drawing.Point(123, 20)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(48, 17)
        Me.RadioButton2.TabIndex = 9
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "XML"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton3.Location = New System.Drawing.Point(67, 20)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(50, 17)
        Me.RadioButton3.TabIndex = 7
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = "Text"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.radio_instancedeletable_never)
        Me.GroupBox3.Controls.Add(Me.radio_instancedeltable_aftersend)
        Me.GroupBox3.Controls.Add(Me.radio_instancedeletable_onsend)
        Me.GroupBox3.Controls.Add(Me.radio_instancedeletable_always)
        Me.GroupBox3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(34, 212)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(216, 107)
        Me.GroupBox3.TabIndex = 7
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Delete Records From Device:"
        Me.ToolTip1.SetToolTip(Me.GroupBox3, resources.GetString("GroupBox3.ToolTip"))
        '
        'radio_instancedeletable_never
        '
        Me.radio_instancedeletable_never.AutoSize = True
        Me.radio_instancedeletable_never.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radio_instancedeletable_never.Location = New System.Drawing.Point(12, 87)
        Me.radio_instancedeletable_never.Name = "radio_instancedeletable_never"
        Me.radio_instancedeletable_never.Size = New System.Drawing.Size(59, 17)
        Me.radio_instancedeletable_never.TabIndex = 3
        Me.radio_instancedeletable_never.TabStop = True
        Me.radio_instancedeletable_never.Text = "Never"
        Me.radio_instancedeletable_never.UseVisualStyleBackColor = True
        '
        'radio_instancedeltable_aftersend
        '
        Me.radio_instancedeltable_aftersend.AutoSize = True
        Me.radio_instancedeltable_aftersend.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radio_instancedeltable_aftersend.Location = New System.Drawing.Point(12, 63)
        Me.radio_instancedeltable_aftersend.Name = "radio_instancedeltable_aftersend"
        Me.radio_instancedeltable_aftersend.Size = New System.Drawing.Size(103, 17)
        Me.radio_instancedeltable_aftersend.TabIndex = 2
        Me.radio_instancedeltable_aftersend.TabStop = True
        Me.radio_instancedeltable_aftersend.Text = "After 'Submit'"
        Me.radio_instancedeltable_aftersend.UseVisualStyleBackColor = True
        '
        'radio_instancedeletable_onsend
        '
        Me.radio_instancedeletable_onsend.AutoSize = True
        Me.radio_instancedeletable_onsend.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radio_instancedeletable_onsend.Location = New System.Drawing.Point(12, 40)
        Me.radio_instancedeletable_onsend.Name = "radio_instancedeletable_onsend"
        Me.radio_instancedeletable_onsend.Size = New System.Drawing.Size(91, 17)
        Me.radio_instancedeletable_onsend.TabIndex = 1
        Me.radio_instancedeletable_onsend.TabStop = True
        Me.radio_instancedeletable_onsend.Text = "On 'Submit'"
        Me.radio_instancedeletable_onsend.UseVisualStyleBackColor = True
        '
        'radio_instancedeletable_always
        '
        Me.radio_instancedeletable_always.AutoSize = True
        Me.radio_instancedeletable_always.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radio_instancedeletable_always.Location = New System.Drawing.Point(12, 17)
        Me.radio_instancedeletable_always.Name = "radio_instancedeletable_always"
        Me.radio_instancedeletable_always.Size = New System.Drawing.Size(65, 17)
        Me.radio_instancedeletable_always.TabIndex = 0
        Me.radio_instancedeletable_always.TabStop = True
        Me.radio_instancedeletable_always.Text = "Always"
        Me.radio_instancedeletable_always.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label9.Location = New System.Drawing.Point(31, 106)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(70, 13)
        Me.Label9.TabIndex = 26
        Me.Label9.Text = "Category:"
        Me.ToolTip1.SetToolTip(Me.Label9, resources.GetString("Label9.ToolTip"))
        '
        'gb_DateFormats
        '
        Me.gb_DateFormats.Controls.Add(Me.radio_mmddyyyy)
        Me.gb_DateFormats.Controls.Add(Me.radio_ddmmyyyy)
        Me.gb_DateFormats.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.gb_DateFormats.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gb_DateFormats.Location = New System.Drawing.Point(598, 95)
        Me.gb_DateFormats.Name = "gb_DateFormats"
        Me.gb_DateFormats.Size = New System.Drawing.Size(216, 48)
        Me.gb_DateFormats.TabIndex = 4
        Me.gb_DateFormats.TabStop = False
        Me.gb_DateFormats.Text = "Date Format:"
        Me.gb_DateFormats.Visible = False
        '
        'radio_mmddyyyy
        '
        Me.radio_mmddyyyy.AutoSize = True
        Me.radio_mmddyyyy.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radio_mmddyyyy.Location = New System.Drawing.Point(112, 20)
        Me.radio_mmddyyyy.Name = "radio_mmddyyyy"
        Me.radio_mmddyyyy.Size = New System.Drawing.Size(95, 17)
        Me.radio_mmddyyyy.TabIndex = 1
        Me.radio_mmddyyyy.Text = "MM/dd/yyyy"
        Me.radio_mmddyyyy.UseVisualStyleBackColor = True
        '
        'radio_ddmmyyyy
        '
        Me.radio_ddmmyyyy.AutoSize = True
        Me.radio_ddmmyyyy.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radio_ddmmyyyy.Location = New System.Drawing.Point(11, 20)
        Me.radio_ddmmyyyy.Name = "radio_ddmmyyyy"
        Me.radio_ddmmyyyy.Size = New System.Drawing.Size(95, 17)
        Me.radio_ddmmyyyy.TabIndex = 0
        Me.radio_ddmmyyyy.Text = "dd/MM/yyyy"
        Me.radio_ddmmyyyy.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.radio_notdeletable)
        Me.GroupBox2.Controls.Add(Me.radio_deletable)
        Me.GroupBox2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(309, 106)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(184, 47)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Deletable from Device?:"
        Me.ToolTip1.SetToolTip(Me.GroupBox2, resources.GetString("GroupBox2.ToolTip"))
        '
        'radio_notdeletable
        '
        Me.radio_notdeletable.AutoSize = True
        Me.radio_notdeletable.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radio_notdeletable.Location = New System.Drawing.Point(80, 20)
        Me.radio_notdeletable.Name = "radio_notdeletable"
        Me.radio_notdeletable.Size = New System.Drawing.Size(40, 17)
        Me.radio_notdeletable.TabIndex = 1
        Me.radio_notdeletable.TabStop = True
        Me.radio_notdeletable.Text = "No"
        Me.radio_notdeletable.UseVisualStyleBackColor = True
        '
        'radio_deletable
        '
        Me.radio_deletable.AutoSize = True
        Me.radio_deletable.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radio_deletable.Location = New System.Drawing.Point(20, 20)
        Me.radio_deletable.Name = "radio_deletable"
        Me.radio_deletable.Size = New System.Drawing.Size(45, 17)
        Me.radio_deletable.TabIndex = 0
        Me.radio_deletable.TabStop = True
        Me.radio_deletable.Text = "Yes"
        Me.radio_deletable.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label2.Location = New System.Drawing.Point(31, 57)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Name:"
        Me.ToolTip1.SetToolTip(Me.Label2, "The Form Name is uniquely used to identify" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " the form on your BlackBerry device.  At a given" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " time, you can have " & _
                "multiple forms on a device, but" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " they must all have a unique name.")
        '
        'TabControl1
        '
        Me.TabControl1.CausesValidation = False
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPageDesign)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPageLookupTables)
        Me.TabControl1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(0, 52)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(940, 841)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.txt_appname3)
        Me.TabPage4.Controls.Add(Me.GroupBox13)
        Me.TabPage4.Controls.Add(Me.GroupBox14)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(932, 815)
        Me.TabPage4.TabIndex = 5
        Me.TabPage4.Text = "4-Send & Receive Data"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'txt_appname3
        '
        Me.txt_appname3.AutoSize = True
        Me.txt_appname3.BackColor = System.Drawing.Color.Transparent
        Me.txt_appname3.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_appname3.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.txt_appname3.Location = New System.Drawing.Point(10, 15)
        Me.txt_appname3.Name = "txt_appname3"
        Me.txt_appname3.Size = New System.Drawing.Size(108, 18)
        Me.txt_appname3.TabIndex = 39
        Me.txt_appname3.Text = "Application: "
        Me.ToolTip1.SetToolTip(Me.txt_appname3, resources.GetString("txt_appname3.ToolTip"))
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.InFormTextBox1)
        Me.GroupBox13.Controls.Add(Me.Label7)
        Me.GroupBox13.Controls.Add(Me.btn_SendToUSB)
        Me.GroupBox13.Controls.Add(Me.btn_ReceiveFromUSB)
        Me.GroupBox13.Location = New System.Drawing.Point(25, 60)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(221, 135)
        Me.GroupBox13.TabIndex = 31
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "Option 1 - USB"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(26, 26)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(109, 13)
        Me.Label7.TabIndex = 31
        Me.Label7.Text = "Device Password:"
        '
        'btn_SendToUSB
        '
        Me.btn_SendToUSB.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_SendToUSB.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_SendToUSB.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.btn_SendToUSB.Image = My.Resources.Resources.computertobb1
        Me.btn_SendToUSB.Location = New System.Drawing.Point(151, 46)
        Me.btn_SendToUSB.Name = "btn_SendToUSB"
        Me.btn_SendToUSB.Size = New System.Drawing.Size(62, 23)
        Me.btn_SendToUSB.TabIndex = 29
        Me.ToolTip1.SetToolTip(Me.btn_SendToUSB, "Send records to device via USB")
        Me.btn_SendToUSB.UseVisualStyleBackColor = True
        '
        'btn_ReceiveFromUSB
        '
        Me.btn_ReceiveFromUSB.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_ReceiveFromUSB.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_ReceiveFromUSB.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.btn_ReceiveFromUSB.Image = CType(resources.GetObject("btn_ReceiveFromUSB.Image"), System.Drawing.Image)
        Me.btn_ReceiveFromUSB.Location = New System.Drawing.Point(151, 75)
        Me.btn_ReceiveFromUSB.Name = "btn_ReceiveFromUSB"
        Me.btn_ReceiveFromUSB.Size = New System.Drawing.Size(62, 23)
        Me.btn_ReceiveFromUSB.TabIndex = 29
        Me.ToolTip1.SetToolTip(Me.btn_ReceiveFromUSB, "Retrieve records from device using USB")
        Me.btn_ReceiveFromUSB.UseVisualStyleBackColor = True
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.Link_ConfigureEmail2)
        Me.GroupBox14.Controls.Add(Me.btn_ReceiveFromSMTP)
        Me.GroupBox14.Controls.Add(Me.btn_SendToSMTP)
        Me.GroupBox14.Location = New System.Drawing.Point(272, 60)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(524, 135)
        Me.GroupBox14.TabIndex = 30
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "Option 2 - email"
        '
        'Link_ConfigureEmail2
        '
        Me.Link_ConfigureEmail2.AutoSize = True
        Me.Link_ConfigureEmail2.Location = New System.Drawing.Point(430, 110)
        Me.Link_ConfigureEmail2.Name = "Link_ConfigureEmail2"
        Me.Link_ConfigureEmail2.Size = New System.Drawing.Size(110, 13)
        Me.Link_ConfigureEmail2.TabIndex = 29
        Me.Link_ConfigureEmail2.TabStop = True
        Me.Link_ConfigureEmail2.Text = "Configure email"
        '
        'btn_ReceiveFromSMTP
        '
        Me.btn_ReceiveFromSMTP.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_ReceiveFromSMTP.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_ReceiveFromSMTP.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.btn_ReceiveFromSMTP.Image = CType(resources.GetObject("btn_ReceiveFromSMTP.Image"), System.Drawing.Image)
        Me.btn_ReceiveFromSMTP.Location = New System.Drawing.Point(440, 75)
        Me.btn_ReceiveFromSMTP.Name = "btn_ReceiveFromSMTP"
        Me.btn_ReceiveFromSMTP.Size = New System.Drawing.Size(62, 23)
        Me.btn_ReceiveFromSMTP.TabIndex = 27
        Me.ToolTip1.SetToolTip(Me.btn_ReceiveFromSMTP, "Retrieves records from device using email.")
        Me.btn_ReceiveFromSMTP.UseVisualStyleBackColor = True
        '
        'btn_SendToSMTP
        '
        Me.btn_SendToSMTP.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_SendToSMTP.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_SendToSMTP.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.btn_SendToSMTP.Image = My.Resources.Resources.computertobb1
        Me.btn_SendToSMTP.Location = New System.Drawing.Point(440, 46)
        Me.btn_SendToSMTP.Name = "btn_SendToSMTP"
        Me.btn_SendToSMTP.Size = New System.Drawing.Size(62, 23)
        Me.btn_SendToSMTP.TabIndex = 27
        Me.ToolTip1.SetToolTip(Me.btn_SendToSMTP, "Sends records to device using email")
        Me.btn_SendToSMTP.UseVisualStyleBackColor = True
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.GroupBox7)
        Me.TabPage5.Controls.Add(Me.GroupBox9)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(932, 815)
        Me.TabPage5.TabIndex = 6
        Me.TabPage5.Text = "Email Settings"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Label32)
        Me.GroupBox7.Controls.Add(Me.btn_TestPop)
        Me.GroupBox7.Controls.Add(Me.btn_SavePop)
        Me.GroupBox7.Controls.Add(Me.txt_pophost)
        Me.GroupBox7.Controls.Add(Me.txt_popport)
        Me.GroupBox7.Controls.Add(Me.Label33)
        Me.GroupBox7.Controls.Add(Me.txt_popuser)
        Me.GroupBox7.Controls.Add(Me.Label34)
        Me.GroupBox7.Controls.Add(Me.txt_poppwd)
        Me.GroupBox7.Controls.Add(Me.Label35)
        Me.GroupBox7.Controls.Add(Me.chk_popusessl)
        Me.GroupBox7.Location = New System.Drawing.Point(356, 19)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(315, 210)
        Me.GroupBox7.TabIndex = 45
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Incoming Email Settings"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(6, 26)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(115, 13)
        Me.Label32.TabIndex = 36
        Me.Label32.Text = "POP Server Name:"
        '
        'btn_TestPop
        '
        Me.btn_TestPop.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_TestPop.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_TestPop.Image = My.Resources.Resources.email_open
        Me.btn_TestPop.Location = New System.Drawing.Point(187, 167)
        Me.btn_TestPop.Name = "btn_TestPop"
        Me.btn_TestPop.Size = New System.Drawing.Size(34, 29)
        Me.btn_TestPop.TabIndex = 30
        Me.ToolTip1.SetToolTip(Me.btn_TestPop, "Test connection to POP server")
        Me.btn_TestPop.UseVisualStyleBackColor = True
        '
        'btn_SavePop
        '
        Me.btn_SavePop.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_SavePop.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_SavePop.Image = My.Resources.Resources.page_save
        Me.btn_SavePop.Location = New System.Drawing.Point(239, 167)
        Me.btn_SavePop.Name = "btn_SavePop"
        Me.btn_SavePop.Size = New System.Drawing.Size(34, 29)
        Me.btn_SavePop.TabIndex = 42
    End Sub

End Class
