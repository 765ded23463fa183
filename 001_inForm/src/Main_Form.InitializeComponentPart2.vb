Partial Public Class Main_Form
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()
		'These lines are moved out of InitializeComponent so they aren't affected by the VS Designer.
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main_Form))
        ' 
        ' lbl_oncheck
        ' 
        Me.lbl_oncheck.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_oncheck.Location = New System.Drawing.Point(20, 21)
        Me.lbl_oncheck.Name = "lbl_oncheck"
        Me.lbl_oncheck.Size = New System.Drawing.Size(110, 13)
        Me.lbl_oncheck.TabIndex = 55
        Me.lbl_oncheck.Text = "On 'Check' Event:"
        ' 
        ' Label10
        ' 
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(20, 21)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(108, 13)
        Me.Label10.TabIndex = 54
        Me.Label10.Text = "On 'Leave' Event:"
        ' 
        ' Combo_Event
        ' 
        Me.Combo_Event.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_Event.Font = New System.Drawing.Font("Verdana",8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Combo_Event.FormattingEnabled = true
        Me.Combo_Event.Location = New System.Drawing.Point(23,37)
        Me.Combo_Event.Name = "Combo_Event"
        Me.Combo_Event.Size = New System.Drawing.Size(205,21)
        Me.Combo_Event.TabIndex = 53
        ' 
        ' group_default
        ' 
        Me.group_default.Controls.Add(Me.lbl_default)
        Me.group_default.Controls.Add(Me.chk_usecurrent)
        Me.group_default.Controls.Add(Me.txt_value)
        Me.group_default.Controls.Add(Me.date_time_value)
        Me.group_default.Location = New System.Drawing.Point(14,417)
        Me.group_default.Name = "group_default"
        Me.group_default.Size = New System.Drawing.Size(313,24)
        Me.group_default.TabIndex = 53
        ' 
        ' lbl_default
        ' 
        Me.lbl_default.AutoSize = True
        Me.lbl_default.Font = New System.Drawing.Font("Verdana",8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lbl_default.Location = New System.Drawing.Point(6,5)
        Me.lbl_default.Name = "lbl_default"
        Me.lbl_default.Size = New System.Drawing.Size(53,13)
        Me.lbl_default.TabIndex = 46
        Me.lbl_default.Text = "Default:"
        ' 
        ' chk_usecurrent
        ' 
        Me.chk_usecurrent.AutoSize = True
        Me.chk_usecurrent.Font = New System.Drawing.Font("Verdana",8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.chk_usecurrent.Location = New System.Drawing.Point(214,4)
        Me.chk_usecurrent.Name = "chk_usecurrent"
        Me.chk_usecurrent.Size = New System.Drawing.Size(95,17)
        Me.chk_usecurrent.TabIndex = 45
        Me.chk_usecurrent.Text = "Use Current"
        Me.ToolTip1.SetToolTip(Me.chk_usecurrent, "Specifies the use of the current date and time.")
        Me.chk_usecurrent.UseVisualStyleBackColor = True
        ' 
        ' date_time_value
        ' 
        Me.date_time_value.CustomFormat = "MM/DD/yyyy"
        Me.date_time_value.Font = New System.Drawing.Font("Verdana",8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.date_time_value.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.date_time_value.Location = New System.Drawing.Point(70,0)
        Me.date_time_value.Name = "date_time_value"
        Me.date_time_value.Size = New System.Drawing.Size(134,21)
        Me.date_time_value.TabIndex = 18
        Me.ToolTip1.SetToolTip(Me.date_time_value, "Specifies the default date/time of the control.")
        ' 
        ' group_Properties
        ' 
        Me.group_Properties.Controls.Add(Me.Label_Delay)
        Me.group_Properties.Controls.Add(Me.txt_Delay)
        Me.group_Properties.Controls.Add(Me.chk_allowedit)
        Me.group_Properties.Controls.Add(Me.CheckBox1)
        Me.group_Properties.Controls.Add(Me.chk_uselast)
        Me.group_Properties.Controls.Add(Me.txt_heightval)
        Me.group_Properties.Controls.Add(Me.txt_decimals)
        Me.group_Properties.Controls.Add(Me.chk_selected)
        Me.group_Properties.Controls.Add(Me.Label_height_reserve)
        Me.group_Properties.Controls.Add(Me.lbl_decimals)
        Me.group_Properties.Controls.Add(Me.chk_required)
        Me.group_Properties.Controls.Add(Me.chk_editable)
        Me.group_Properties.Controls.Add(Me.txt_length)
        Me.group_Properties.Controls.Add(Me.lbl_len)
        Me.group_Properties.Controls.Add(Me.Chk_visible)
        Me.group_Properties.Location = New System.Drawing.Point(14,84)
        Me.group_Properties.Name = "group_Properties"
        Me.group_Properties.Size = New System.Drawing.Size(338,93)
        Me.group_Properties.TabIndex = 37
        Me.group_Properties.TabStop = False
        Me.group_Properties.Text = "Properties:"
        ' 
        ' Label_Delay
        ' 
        Me.Label_Delay.AutoSize = True
        Me.Label_Delay.Font = New System.Drawing.Font("Verdana",8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label_Delay.Location = New System.Drawing.Point(120,49)
        Me.Label_Delay.Name = "Label_Delay"
        Me.Label_Delay.Size = New System.Drawing.Size(45,13)
        Me.Label_Delay.TabIndex = 56
        Me.Label_Delay.Text = "Delay:"
        ' 
        ' txt_Delay
        ' 
        Me.txt_Delay.Font = New System.Drawing.Font("Verdana",8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txt_Delay.Location = New System.Drawing.Point(166,45)
        Me.txt_Delay.Name = "txt_Delay"
        Me.txt_Delay.Size = New System.Drawing.Size(42,21)
        Me.txt_Delay.TabIndex = 55
        ' 
        ' chk_allowedit
        ' 
        Me.chk_allowedit.AutoSize = True
        Me.chk_allowedit.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk_allowedit.Font = New System.Drawing.Font("Verdana",8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.chk_allowedit.Location = New System.Drawing.Point(161,73)
        Me.chk_allowedit.Name = "chk_allowedit"
        Me.chk_allowedit.Size = New System.Drawing.Size(117,17)
        Me.chk_allowedit.TabIndex = 54
        Me.chk_allowedit.Text = "Allow Item Edit:"
        Me.chk_allowedit.UseVisualStyleBackColor = True
        ' 
        ' CheckBox1
        ' 
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox1.Checked = True
        Me.CheckBox1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox1.Font = New System.Drawing.Font("Verdana",8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.CheckBox1.Location = New System.Drawing.Point(4,73)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(130,17)
        Me.CheckBox1.TabIndex = 53
        Me.CheckBox1.Text = "Include in Output?"
        Me.ToolTip1.SetToolTip(Me.CheckBox1, resources.GetString("CheckBox1.ToolTip"))
        Me.CheckBox1.UseVisualStyleBackColor = True
        ' 
        ' chk_uselast
        ' 
        Me.chk_uselast.AutoSize = True
        Me.chk_uselast.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk_uselast.Font = New System.Drawing.Font("Verdana",8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.chk_uselast.Location = New System.Drawing.Point(249,20)
        Me.chk_uselast.Name = "chk_uselast"
        Me.chk_uselast.Size = New System.Drawing.Size(79,17)
        Me.chk_uselast.TabIndex = 47
        Me.chk_uselast.Text = "Use Last:"
        Me.chk_uselast.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.ToolTip1.SetToolTip(Me.chk_uselast, resources.GetString("chk_uselast.ToolTip"))
        Me.chk_uselast.UseVisualStyleBackColor = True
        ' 
        ' txt_heightval
        ' 
        Me.txt_heightval.Font = New System.Drawing.Font("Verdana",8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txt_heightval.Location = New System.Drawing.Point(181,46)
        Me.txt_heightval.Name = "txt_heightval"
        Me.txt_heightval.Size = New System.Drawing.Size(42,21)
        Me.txt_heightval.TabIndex = 49
        ' 
        ' txt_decimals
        ' 
        Me.txt_decimals.Font = New System.Drawing.Font("Verdana",8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txt_decimals.Location = New System.Drawing.Point(182,46)
        Me.txt_decimals.Maximum = New Decimal(New Integer() {4,0,0,0})
        Me.txt_decimals.Name = "txt_decimals"
        Me.txt_decimals.Size = New System.Drawing.Size(35,21)
        Me.txt_decimals.TabIndex = 52
        ' 
        ' chk_selected
        ' 
        Me.chk_selected.AutoSize = True
        Me.chk_selected.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk_selected.Font = New System.Drawing.Font("Verdana",8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.chk_selected.Location = New System.Drawing.Point(248,46)
        Me.chk_selected.Name = "chk_selected"
        Me.chk_selected.Size = New System.Drawing.Size(80,17)
        Me.chk_selected.TabIndex = 49
        Me.chk_selected.Text = "Selected:"
        Me.ToolTip1.SetToolTip(Me.chk_selected, "Determines if the control is selected, or 'checked' by default.")
        Me.chk_selected.UseVisualStyleBackColor = True
        ' 
        ' Label_height_reserve
        ' 
        Me.Label_height_reserve.AutoSize = True
        Me.Label_height_reserve.Font = New System.Drawing.Font("Verdana",8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label_height_reserve.Location = New System.Drawing.Point(127,48)
        Me.Label_height_reserve.Name = "Label_height_reserve"
        Me.Label_height_reserve.Size = New System.Drawing.Size(47,13)
        Me.Label_height_reserve.TabIndex = 51
        Me.Label_height_reserve.Text = "height:"
        ' 
        ' lbl_decimals
        ' 
        Me.lbl_decimals.AutoSize = True
        Me.lbl_decimals.Font = New System.Drawing.Font("Verdana",8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lbl_decimals.Location = New System.Drawing.Point(111,48)
        Me.lbl_decimals.Name = "lbl_decimals"
        Me.lbl_decimals.Size = New System.Drawing.Size(64,13)
        Me.lbl_decimals.TabIndex = 37
        Me.lbl_decimals.Text = "Decimals:"
        Me.ToolTip1.SetToolTip(Me.lbl_decimals, "The number of decimal places to represent with a number box.")
        ' 
        ' chk_required
        ' 
        Me.chk_required.AutoSize = True
        Me.chk_required.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk_required.Font = New System.Drawing.Font("Verdana",8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.chk_required.Location = New System.Drawing.Point(161,20)
        Me.chk_required.Name = "chk_required"
        Me.chk_required.Size = New System.Drawing.Size(82,17)
        Me.chk_required.TabIndex = 48
        Me.chk_required.Text = "Required:"
        Me.ToolTip1.SetToolTip(Me.chk_required, resources.GetString("chk_required.ToolTip"))
        Me.chk_required.UseVisualStyleBackColor = True
        ' 
        ' chk_editable
        ' 
        Me.chk_editable.AutoSize = True
        Me.chk_editable.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk_editable.Checked = True
        Me.chk_editable.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_editable.Font = New System.Drawing.Font("Verdana",8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.chk_editable.Location = New System.Drawing.Point(83,20)
        Me.chk_editable.Name = "chk_editable"
        Me.chk_editable.Size = New System.Drawing.Size(76,17)
        Me.chk_editable.TabIndex = 13
        Me.chk_editable.Text = "Editable:"
        Me.ToolTip1.SetToolTip(Me.chk_editable, resources.GetString("chk_editable.ToolTip"))
        Me.chk_editable.UseVisualStyleBackColor = True
        ' 
        ' txt_length
        ' 
        Me.txt_length.Font = New System.Drawing.Font("Verdana",8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txt_length.Location = New System.Drawing.Point(61,46)
        Me.txt_length.Maximum = New Decimal(New Integer() {500,0,0,0})
        Me.txt_length.Minimum = New Decimal(New Integer() {1,0,0,0})
        Me.txt_length.Name = "txt_length"
        Me.txt_length.Size = New System.Drawing.Size(44,21)
        Me.txt_length.TabIndex = 48
        Me.ToolTip1.SetToolTip(Me.txt_length, resources.GetString("txt_length.ToolTip"))
        Me.txt_length.Value = New Decimal(New Integer() {1,0,0,0})
        ' 
        ' lbl_len
        ' 
        Me.lbl_len.AutoSize = True
        Me.lbl_len.Font = New System.Drawing.Font("Verdana",8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lbl_len.Location = New System.Drawing.Point(6,50)
        Me.lbl_len.Name = "lbl_len"
        Me.lbl_len.Size = New System.Drawing.Size(50,13)
        Me.lbl_len.TabIndex = 50
        Me.lbl_len.Text = "Length:"
        Me.ToolTip1.SetToolTip(Me.lbl_len, resources.GetString("lbl_len.ToolTip"))
        ' 
        ' Chk_visible
        ' 
        Me.Chk_visible.AutoSize = True
        Me.Chk_visible.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Chk_visible.Checked = True
        Me.Chk_visible.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Chk_visible.Font = New System.Drawing.Font("Verdana",8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Chk_visible.Location = New System.Drawing.Point(5,20)
        Me.Chk_visible.Name = "Chk_visible"
        Me.Chk_visible.Size = New System.Drawing.Size(72,17)
        Me.Chk_visible.TabIndex = 12
        Me.Chk_visible.Text = "Visible: "
        Me.ToolTip1.SetToolTip(Me.Chk_visible, resources.GetString("Chk_visible.ToolTip"))
        Me.Chk_visible.UseVisualStyleBackColor = True
        ' 
        ' group_options
        ' 
        Me.group_options.Controls.Add(Me.PnlComboBinding)
        Me.group_options.Controls.Add(Me.RdBtnBindLookuptable)
        Me.group_options.Controls.Add(Me.RdBtnManual)
        Me.group_options.Controls.Add(Me.pnl_manualbind)
        Me.group_options.Controls.Add(Me.Label8)
        Me.group_options.Location = New System.Drawing.Point(14,183)
        Me.group_options.Name = "group_options"
        Me.group_options.Size = New System.Drawing.Size(333,282)
        Me.group_options.TabIndex = 50
        Me.group_options.TabStop = False
        Me.group_options.Text = "Data:"
        ' 
        ' PnlComboBinding
        ' 
        Me.PnlComboBinding.Controls.Add(Me.GroupBox16)
        Me.PnlComboBinding.Controls.Add(Me.Cmb_LookuptbleCmb)
        Me.PnlComboBinding.Controls.Add(Me.LstbLookupFieldcmb)
        Me.PnlComboBinding.Controls.Add(Me.Label18)
        Me.PnlComboBinding.Controls.Add(Me.Btn_lookuptablecmb)
        Me.PnlComboBinding.Controls.Add(Me.Label27)
        Me.PnlComboBinding.Location = New System.Drawing.Point(3,33)
        Me.PnlComboBinding.Name = "PnlComboBinding"
        Me.PnlComboBinding.Size = New System.Drawing.Size(325,217)
        Me.PnlComboBinding.TabIndex = 60
        Me.PnlComboBinding.Visible = False
        ' 
        ' GroupBox16
        ' 
        Me.GroupBox16.Controls.Add(Me.CmbFilterOrder)
        Me.GroupBox16.Controls.Add(Me.Label30)
        Me.GroupBox16.Controls.Add(Me.ChBLookupCmb)
        Me.GroupBox16.Location = New System.Drawing.Point(11,130)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(305,82)
        Me.GroupBox16.TabIndex = 71
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = "Record Filter:"
        ' 
        ' CmbFilterOrder
        ' 
        Me.CmbFilterOrder.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbFilterOrder.FormattingEnabled = true
        Me.CmbFilterOrder.Items.AddRange(New Object() {"1", "2", "3"})
        Me.CmbFilterOrder.Location = New System.Drawing.Point(2,50)
        Me.CmbFilterOrder.Name = "CmbFilterOrder"
        Me.CmbFilterOrder.Size = New System.Drawing.Size(121,21)
        Me.CmbFilterOrder.TabIndex = 2
        ' 
        ' Label30
        ' 
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(3,34)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(87,13)
        Me.Label30.TabIndex = 1
        Me.Label30.Text = "Filter Order:"
        ' 
        ' ChBLookupCmb
        ' 
        Me.ChBLookupCmb.AutoSize = True
        Me.ChBLookupCmb.Location = New System.Drawing.Point(6,14)
        Me.ChBLookupCmb.Name = "ChBLookupCmb"
        Me.ChBLookupCmb.Size = New System.Drawing.Size(138,17)
        Me.ChBLookupCmb.TabIndex = 0
        Me.ChBLookupCmb.Text = "Use Record Filter"
        Me.ChBLookupCmb.UseVisualStyleBackColor = True
        ' 
        ' Cmb_LookuptbleCmb
        ' 
        Me.Cmb_LookuptbleCmb.DisplayMember = "Name"
        Me.Cmb_LookuptbleCmb.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cmb_LookuptbleCmb.FormattingEnabled = true
        Me.Cmb_LookuptbleCmb.Location = New System.Drawing.Point(12,35)
        Me.Cmb_LookuptbleCmb.Name = "Cmb_LookuptbleCmb"
        Me.Cmb_LookuptbleCmb.Size = New System.Drawing.Size(121,21)
        Me.Cmb_LookuptbleCmb.TabIndex = 70
        ' 
        ' LstbLookupFieldcmb
        ' 
        Me.LstbLookupFieldcmb.FormattingEnabled = true
        Me.LstbLookupFieldcmb.HorizontalScrollbar = true
        Me.LstbLookupFieldcmb.Location = New System.Drawing.Point(162,29)
        Me.LstbLookupFieldcmb.Name = "LstbLookupFieldcmb"
        Me.LstbLookupFieldcmb.Size = New System.Drawing.Size(155,95)
        Me.LstbLookupFieldcmb.TabIndex = 69
        ' 
        ' Label18
        ' 
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(160,13)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(94,13)
        Me.Label18.TabIndex = 68
        Me.Label18.Text = "Lookup Field:"
        ' 
        ' Btn_lookuptablecmb
        ' 
        Me.Btn_lookuptablecmb.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_lookuptablecmb.Font = New System.Drawing.Font("Verdana",8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Btn_lookuptablecmb.Image = My.Resources.Resources.TableHS
        Me.Btn_lookuptablecmb.Location = New System.Drawing.Point(109,6)
        Me.Btn_lookuptablecmb.Name = "Btn_lookuptablecmb"
        Me.Btn_lookuptablecmb.Size = New System.Drawing.Size(25,23)
        Me.Btn_lookuptablecmb.TabIndex = 67
        Me.ToolTip1.SetToolTip(Me.Btn_lookuptablecmb, "Adds the event to the combobox.")
        Me.Btn_lookuptablecmb.UseVisualStyleBackColor = True
        ' 
        ' Label27
        ' 
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(8,13)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(98,13)
        Me.Label27.TabIndex = 66
        Me.Label27.Text = "Lookup Table:"
        ' 
        ' RdBtnBindLookuptable
        ' 
        Me.RdBtnBindLookuptable.AutoSize = True
        Me.RdBtnBindLookuptable.Location = New System.Drawing.Point(176,13)
        Me.RdBtnBindLookuptable.Name = "RdBtnBindLookuptable"
        Me.RdBtnBindLookuptable.Size = New System.Drawing.Size(152,17)
        Me.RdBtnBindLookuptable.TabIndex = 61
        Me.RdBtnBindLookuptable.Text = "Use a Lookup Table"
        Me.RdBtnBindLookuptable.UseVisualStyleBackColor = True
        ' 
        ' RdBtnManual
        ' 
        Me.RdBtnManual.AutoSize = True
        Me.RdBtnManual.Checked = True
        Me.RdBtnManual.Location = New System.Drawing.Point(12,13)
        Me.RdBtnManual.Name = "RdBtnManual"
        Me.RdBtnManual.Size = New System.Drawing.Size(164,17)
        Me.RdBtnManual.TabIndex = 60
        Me.RdBtnManual.TabStop = True
        Me.RdBtnManual.Text = "Enter Items Manually"
        Me.RdBtnManual.UseVisualStyleBackColor = True
        ' 
        ' pnl_manualbind
        ' 
        Me.pnl_manualbind.Controls.Add(Me.Button4)
        Me.pnl_manualbind.Controls.Add(Me.Label14)
        Me.pnl_manualbind.Controls.Add(Me.Button2)
        Me.pnl_manualbind.Controls.Add(Me.Button3)
        Me.pnl_manualbind.Controls.Add(Me.GroupBox11)
        Me.pnl_manualbind.Controls.Add(Me.ListBoxOptions)
        Me.pnl_manualbind.Controls.Add(Me.Label3)
        Me.pnl_manualbind.Controls.Add(Me.ComboDefault)
        Me.pnl_manualbind.Location = New System.Drawing.Point(5,36)
        Me.pnl_manualbind.Name = "pnl_manualbind"
        Me.pnl_manualbind.Size = New System.Drawing.Size(322,222)
        Me.pnl_manualbind.TabIndex = 59
        ' 
        ' Button4
        ' 
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button4.Image = CType(resources.GetObject("Button4.Image"),System.Drawing.Image)
        Me.Button4.Location = New System.Drawing.Point(104,110)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(21,20)
        Me.Button4.TabIndex = 66
        Me.Button4.UseVisualStyleBackColor = True
        ' 
        ' Label14
        ' 
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Verdana",8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label14.Location = New System.Drawing.Point(3,6)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(55,13)
        Me.Label14.TabIndex = 57
        Me.Label14.Text = "Options:"
        ' 
        ' Button2
        ' 
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Image = CType(resources.GetObject("Button2.Image"),System.Drawing.Image)
        Me.Button2.Location = New System.Drawing.Point(103,23)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(22,20)
        Me.Button2.TabIndex = 65
        Me.Button2.UseVisualStyleBackColor = True
        ' 
        ' Button3
        ' 
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Font = New System.Drawing.Font("Verdana",8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Button3.Image = My.Resources.Resources.delete1
        Me.Button3.Location = New System.Drawing.Point(70,136)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(28,23)
        Me.Button3.TabIndex = 60
        Me.ToolTip1.SetToolTip(Me.Button3, "Deletes the selected option")
        Me.Button3.UseVisualStyleBackColor = True
        ' 
        ' GroupBox11
        ' 
        Me.GroupBox11.Controls.Add(Me.link_manageevents)
        Me.GroupBox11.Controls.Add(Me.Label22)
        Me.GroupBox11.Controls.Add(Me.txt_selectboxkey)
        Me.GroupBox11.Controls.Add(Me.Label16)
        Me.GroupBox11.Controls.Add(Me.Button_addoption)
        Me.GroupBox11.Controls.Add(Me.txt_radio_checkbox)
        Me.GroupBox11.Controls.Add(Me.lbl_event)
        Me.GroupBox11.Controls.Add(Me.combo_events)
        Me.GroupBox11.Location = New System.Drawing.Point(135,6)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(172,197)
        Me.GroupBox11.TabIndex = 64
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Add/Change:"
        ' 
        ' link_manageevents
        ' 
        Me.link_manageevents.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.link_manageevents.Font = New System.Drawing.Font("Verdana",8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.link_manageevents.Image = My.Resources.Resources.script_gear
        Me.link_manageevents.Location = New System.Drawing.Point(122,137)
        Me.link_manageevents.Name = "link_manageevents"
        Me.link_manageevents.Size = New System.Drawing.Size(25,23)
        Me.link_manageevents.TabIndex = 61
        Me.ToolTip1.SetToolTip(Me.link_manageevents, "Adds the event to the combobox.")
        Me.link_manageevents.UseVisualStyleBackColor = True
        ' 
        ' Label22
        ' 
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Verdana",8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label22.Location = New System.Drawing.Point(13,56)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(65,13)
        Me.Label22.TabIndex = 60
        Me.Label22.Text = "Item Key:"
        ' 
        ' Label16
        ' 
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Verdana",8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label16.Location = New System.Drawing.Point(13,16)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(68,13)
        Me.Label16.TabIndex = 58
        Me.Label16.Text = "Item Text:"
        ' 
        ' Button_addoption
        ' 
        Me.Button_addoption.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_addoption.Font = New System.Drawing.Font("Verdana",8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Button_addoption.Image = My.Resources.Resources.add
        Me.Button_addoption.Location = New System.Drawing.Point(10,168)
        Me.Button_addoption.Name = "Button_addoption"
        Me.Button_addoption.Size = New System.Drawing.Size(25,23)
        Me.Button_addoption.TabIndex = 56
        Me.ToolTip1.SetToolTip(Me.Button_addoption, "Adds the option to the combobox.")
        Me.Button_addoption.UseVisualStyleBackColor = True
        ' 
        ' lbl_event
        ' 
        Me.lbl_event.AutoSize = True
        Me.lbl_event.Font = New System.Drawing.Font("Verdana",8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lbl_event.Location = New System.Drawing.Point(10,123)
        Me.lbl_event.Name = "lbl_event"
        Me.lbl_event.Size = New System.Drawing.Size(44,13)
        Me.lbl_event.TabIndex = 53
        Me.lbl_event.Text = "Event:"
        ' 
        ' combo_events
        ' 
        Me.combo_events.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combo_events.DropDownWidth = 300
        Me.combo_events.Font = New System.Drawing.Font("Verdana",8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.combo_events.FormattingEnabled = true
        Me.combo_events.Location = New System.Drawing.Point(10,139)
        Me.combo_events.Name = "combo_events"
        Me.combo_events.Size = New System.Drawing.Size(96,21)
        Me.combo_events.TabIndex = 52
        Me.ToolTip1.SetToolTip(Me.combo_events, "The event that is fired if the text item is selected in the comobox.")
        ' 
        ' ListBoxOptions
        ' 
        Me.ListBoxOptions.ColumnWidth = 250
        Me.ListBoxOptions.Font = New System.Drawing.Font("Verdana",8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.ListBoxOptions.FormattingEnabled = true
        Me.ListBoxOptions.Location = New System.Drawing.Point(4,22)
        Me.ListBoxOptions.Name = "ListBoxOptions"
        Me.ListBoxOptions.Size = New System.Drawing.Size(94,108)
        Me.ListBoxOptions.TabIndex = 61
        ' 
        ' Label3
        ' 
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana",8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label3.Location = New System.Drawing.Point(4,162)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(94,13)
        Me.Label3.TabIndex = 63
        Me.Label3.Text = "Default Option:"
        ' 
        ' ComboDefault
        ' 
        Me.ComboDefault.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboDefault.DropDownWidth = 300
        Me.ComboDefault.Font = New System.Drawing.Font("Verdana",8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.ComboDefault.FormattingEnabled = true
        Me.ComboDefault.Location = New System.Drawing.Point(4,182)
        Me.ComboDefault.Name = "ComboDefault"
        Me.ComboDefault.Size = New System.Drawing.Size(99,21)
        Me.ComboDefault.TabIndex = 62
        Me.ToolTip1.SetToolTip(Me.ComboDefault, "The default entry that the combobox shall assume when the "&vbCrLf &"form loads.  Thi"&
            "s is overriden by 'Use Last'.")
        ' 
        ' Label8
        ' 
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(-82,13)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(70,13)
        Me.Label8.TabIndex = 59
        Me.Label8.Text = "Selected?"
        ' 
        ' lbl_name
        ' 
        Me.lbl_name.AutoSize = True
        Me.lbl_name.Font = New System.Drawing.Font("Verdana",8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lbl_name.Location = New System.Drawing.Point(19,22)
        Me.lbl_name.Name = "lbl_name"
        Me.lbl_name.Size = New System.Drawing.Size(45,13)
        Me.lbl_name.TabIndex = 1
        Me.lbl_name.Text = "Name:"
        ' 
        ' group_frm_layout
        ' 
        Me.group_frm_layout.Controls.Add(Me.MyToolBox1)
        Me.group_frm_layout.Controls.Add(Me.Table1)
        Me.group_frm_layout.Location = New System.Drawing.Point(32,99)
        Me.group_frm_layout.Name = "group_frm_layout"
        Me.group_frm_layout.Size = New System.Drawing.Size(457,341)
        Me.group_frm_layout.TabIndex = 57
        ' 
        ' Table1
        ' 
        Me.Table1.AllowDrop = True
        Me.Table1.BorderColor = System.Drawing.Color.Black
        Me.Table1.BorderWidth = 1
        Me.Table1.CellBorderColor = System.Drawing.Color.Gray
        Me.Table1.CellBorderWidth = 1
        Me.Table1.CellSpasing = 3
        Me.Table1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.Table1.HasStructuralChanges = False
        Me.Table1.Location = New System.Drawing.Point(131,4)
        Me.Table1.Name = "Table1"
        Me.Table1.RowHeigth = 20
        Me.Table1.RowsSpasing = 3
        Me.Table1.SelectedCell = Nothing
        Me.Table1.Size = New System.Drawing.Size(248,306)
        Me.Table1.TabIndex = 30
        Me.Table1.TablePadding = 3
        Me.Table1.TabStop = False
        Me.Table1.Text = "Table1"
        ' 
        ' ContextMenuStrip1
        ' 
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddRowAfterSelectedToolStripMenuItem, Me.AddRowBeforeSelectedToolStripMenuItem, Me.ToolStripMenuItem3, Me.AddColAfterSelectedToolStripMenuItem, Me.AddColBeforeSelectedToolStripMenuItem, Me.ToolStripMenuItem4, Me.DeleteSelectedRowToolStripMenuItem, Me.DeleteSelectedColToolStripMenuItem, Me.ToolStripMenuItem5, Me.DeleteSelectedControlToolStripMenuItem, Me.DeleteCellToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(233,198)
        ' 
        ' AddRowAfterSelectedToolStripMenuItem
        ' 
        Me.AddRowAfterSelectedToolStripMenuItem.Image = CType(resources.GetObject("AddRowAfterSelectedToolStripMenuItem.Image"),System.Drawing.Image)
        Me.AddRowAfterSelectedToolStripMenuItem.Name = "AddRowAfterSelectedToolStripMenuItem"
        Me.AddRowAfterSelectedToolStripMenuItem.Size = New System.Drawing.Size(232,22)
        Me.AddRowAfterSelectedToolStripMenuItem.Text = "Insert Row after selected"
        ' 
        ' AddRowBeforeSelectedToolStripMenuItem
        ' 
        Me.AddRowBeforeSelectedToolStripMenuItem.Image = CType(resources.GetObject("AddRowBeforeSelectedToolStripMenuItem.Image"),System.Drawing.Image)
        Me.AddRowBeforeSelectedToolStripMenuItem.Name = "AddRowBeforeSelectedToolStripMenuItem"
        Me.AddRowBeforeSelectedToolStripMenuItem.Size = New System.Drawing.Size(232,22)
        Me.AddRowBeforeSelectedToolStripMenuItem.Text = "Insert Row before selected"
        ' 
        ' ToolStripMenuItem3
        ' 
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(229,6)
        ' 
        ' AddColAfterSelectedToolStripMenuItem
        ' 
        Me.AddColAfterSelectedToolStripMenuItem.Image = CType(resources.GetObject("AddColAfterSelectedToolStripMenuItem.Image"),System.Drawing.Image)
        Me.AddColAfterSelectedToolStripMenuItem.Name = "AddColAfterSelectedToolStripMenuItem"
        Me.AddColAfterSelectedToolStripMenuItem.Size = New System.Drawing.Size(232,22)
        Me.AddColAfterSelectedToolStripMenuItem.Text = "Insert Column after selected"
        ' 
        ' AddColBeforeSelectedToolStripMenuItem
        ' 
        Me.AddColBeforeSelectedToolStripMenuItem.Image = CType(resources.GetObject("AddColBeforeSelectedToolStripMenuItem.Image"),System.Drawing.Image)
        Me.AddColBeforeSelectedToolStripMenuItem.Name = "AddColBeforeSelectedToolStripMenuItem"
        Me.AddColBeforeSelectedToolStripMenuItem.Size = New System.Drawing.Size(232,22)
        Me.AddColBeforeSelectedToolStripMenuItem.Text = "Insert Column before selected"
        ' 
        ' ToolStripMenuItem4
        ' 
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(229,6)
        ' 
        ' DeleteSelectedRowToolStripMenuItem
        ' 
        Me.DeleteSelectedRowToolStripMenuItem.Image = CType(resources.GetObject("DeleteSelectedRowToolStripMenuItem.Image"),System.Drawing.Image)
        Me.DeleteSelectedRowToolStripMenuItem.Name = "DeleteSelectedRowToolStripMenuItem"
        Me.DeleteSelectedRowToolStripMenuItem.Size = New System.Drawing.Size(232,22)
        Me.DeleteSelectedRowToolStripMenuItem.Text = "Delete selected row"
        ' 
        ' DeleteSelectedColToolStripMenuItem
        ' 
        Me.DeleteSelectedColToolStripMenuItem.Image = CType(resources.GetObject("DeleteSelectedColToolStripMenuItem.Image"),System.Drawing.Image)
        Me.DeleteSelectedColToolStripMenuItem.Name = "DeleteSelectedColToolStripMenuItem"
        Me.DeleteSelectedColToolStripMenuItem.Size = New System.Drawing.Size(232,22)
        Me.DeleteSelectedColToolStripMenuItem.Text = "Delete selected column"
        ' 
        ' ToolStripMenuItem5
        ' 
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(229,6)
        ' 
        ' DeleteSelectedControlToolStripMenuItem
        ' 
        Me.DeleteSelectedControlToolStripMenuItem.Image = CType(resources.GetObject("DeleteSelectedControlToolStripMenuItem.Image"),System.Drawing.Image)
        Me.DeleteSelectedControlToolStripMenuItem.Name = "DeleteSelectedControlToolStripMenuItem"
        Me.DeleteSelectedControlToolStripMenuItem.Size = New System.Drawing.Size(232,22)
        Me.DeleteSelectedControlToolStripMenuItem.Text = "Delete Selected Control"
        ' 
        ' DeleteCellToolStripMenuItem
        ' 
        Me.DeleteCellToolStripMenuItem.Image = CType(resources.GetObject("DeleteCellToolStripMenuItem.Image"),System.Drawing.Image)
        Me.DeleteCellToolStripMenuItem.Name = "DeleteCellToolStripMenuItem"
        Me.DeleteCellToolStripMenuItem.Size = New System.Drawing.Size(232,22)
        Me.DeleteCellToolStripMenuItem.Text = "Delete Cell"
        ' 
        ' GroupBox6
        ' 
        Me.GroupBox6.Controls.Add(Me.cb_Screens)
        Me.GroupBox6.Controls.Add(Me.Button_ScreenRemove)
        Me.GroupBox6.Controls.Add(Me.Button_ScreenAdd)
        Me.GroupBox6.Location = New System.Drawing.Point(163,40)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(248,56)
        Me.GroupBox6.TabIndex = 31
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Screens"
        ' 
        ' cb_Screens
        ' 
        Me.cb_Screens.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cb_Screens.FormattingEnabled = true
        Me.cb_Screens.Items.AddRange(New Object() {"MAIN"})
        Me.cb_Screens.Location = New System.Drawing.Point(12,20)
        Me.cb_Screens.Name = "cb_Screens"
        Me.cb_Screens.Size = New System.Drawing.Size(119,21)
        Me.cb_Screens.TabIndex = 0
        ' 
        ' Button_ScreenRemove
        ' 
        Me.Button_ScreenRemove.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_ScreenRemove.Font = New System.Drawing.Font("Verdana",8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Button_ScreenRemove.Image = My.Resources.Resources.delete1
        Me.Button_ScreenRemove.Location = New System.Drawing.Point(189,20)
        Me.Button_ScreenRemove.Name = "Button_ScreenRemove"
        Me.Button_ScreenRemove.Size = New System.Drawing.Size(31,23)
        Me.Button_ScreenRemove.TabIndex = 56
        Me.ToolTip1.SetToolTip(Me.Button_ScreenRemove, "Delete selected Subform")
        Me.Button_ScreenRemove.UseVisualStyleBackColor = True
        ' 
        ' Button_ScreenAdd
        ' 
        Me.Button_ScreenAdd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_ScreenAdd.Font = New System.Drawing.Font("Verdana",8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Button_ScreenAdd.Image = My.Resources.Resources.add
        Me.Button_ScreenAdd.Location = New System.Drawing.Point(149,20)
        Me.Button_ScreenAdd.Name = "Button_ScreenAdd"
        Me.Button_ScreenAdd.Size = New System.Drawing.Size(31,23)
        Me.Button_ScreenAdd.TabIndex = 56
        Me.ToolTip1.SetToolTip(Me.Button_ScreenAdd, "Create new Subform")
        Me.Button_ScreenAdd.UseVisualStyleBackColor = True
        ' 
        ' GroupBox5
        ' 
        Me.GroupBox5.Controls.Add(Me.cb_DeviceChoise)
        Me.GroupBox5.Location = New System.Drawing.Point(32,40)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(192,56)
        Me.GroupBox5.TabIndex = 31
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Target Device"
        Me.GroupBox5.Visible = False
        ' 
        ' cb_DeviceChoise
        ' 
        Me.cb_DeviceChoise.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cb_DeviceChoise.FormattingEnabled = true
        Me.cb_DeviceChoise.Location = New System.Drawing.Point(12,20)
        Me.cb_DeviceChoise.Name = "cb_DeviceChoise"
        Me.cb_DeviceChoise.Size = New System.Drawing.Size(169,21)
        Me.cb_DeviceChoise.TabIndex = 0
        ' 
        ' txt_appname1
        ' 
        Me.txt_appname1.AutoSize = True
        Me.txt_appname1.BackColor = System.Drawing.Color.Transparent
        Me.txt_appname1.Font = New System.Drawing.Font("Verdana",11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txt_appname1.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.txt_appname1.Location = New System.Drawing.Point(10,15)
        Me.txt_appname1.Name = "txt_appname1"
        Me.txt_appname1.Size = New System.Drawing.Size(108,18)
        Me.txt_appname1.TabIndex = 38
        Me.txt_appname1.Text = "Application: "
        Me.ToolTip1.SetToolTip(Me.txt_appname1, resources.GetString("txt_appname1.ToolTip"))
        ' 
        ' groupbox_listingcolumns
        ' 
        Me.groupbox_listingcolumns.Controls.Add(Me.txt_listcol5)
        Me.groupbox_listingcolumns.Controls.Add(Me.combo_listcol5)
        Me.groupbox_listingcolumns.Controls.Add(Me.SortOrder_col5)
        Me.groupbox_listingcolumns.Controls.Add(Me.sortpr_col5)
        Me.groupbox_listingcolumns.Controls.Add(Me.Label11)
        Me.groupbox_listingcolumns.Controls.Add(Me.SortingOrder2)
        Me.groupbox_listingcolumns.Controls.Add(Me.sortOrder_col4)
        Me.groupbox_listingcolumns.Controls.Add(Me.sortOrder_col3)
        Me.groupbox_listingcolumns.Controls.Add(Me.sortOrder_col2)
        Me.groupbox_listingcolumns.Controls.Add(Me.sortOrder_col1)
        Me.groupbox_listingcolumns.Controls.Add(Me.Label5)
        Me.groupbox_listingcolumns.Controls.Add(Me.Label4)
        Me.groupbox_listingcolumns.Controls.Add(Me.sortpr_col4)
        Me.groupbox_listingcolumns.Controls.Add(Me.Label19)
        Me.groupbox_listingcolumns.Controls.Add(Me.sortpr_col3)
        Me.groupbox_listingcolumns.Controls.Add(Me.sortpr_col2)
        Me.groupbox_listingcolumns.Controls.Add(Me.sortpr_col1)
        Me.groupbox_listingcolumns.Controls.Add(Me.Label15)
        Me.groupbox_listingcolumns.Controls.Add(Me.FlowLayoutPanel2)
        Me.groupbox_listingcolumns.Controls.Add(Me.FlowLayoutPanel1)
        Me.groupbox_listingcolumns.Controls.Add(Me.Control)
        Me.groupbox_listingcolumns.Controls.Add(Me.txt_listcol2)
        Me.groupbox_listingcolumns.Controls.Add(Me.txt_listcol4)
        Me.groupbox_listingcolumns.Controls.Add(Me.txt_listcol3)
        Me.groupbox_listingcolumns.Controls.Add(Me.txt_listcol1)
        Me.groupbox_listingcolumns.Controls.Add(Me.combo_listcol4)
        Me.groupbox_listingcolumns.Controls.Add(Me.combo_listcol3)
        Me.groupbox_listingcolumns.Controls.Add(Me.Combo_listcol2)
        Me.groupbox_listingcolumns.Controls.Add(Me.combo_listcol1)
        Me.groupbox_listingcolumns.Font = New System.Drawing.Font("Verdana",8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.groupbox_listingcolumns.Location = New System.Drawing.Point(32,446)
        Me.groupbox_listingcolumns.Name = "groupbox_listingcolumns"
        Me.groupbox_listingcolumns.Size = New System.Drawing.Size(413,190)
        Me.groupbox_listingcolumns.TabIndex = 36
        Me.groupbox_listingcolumns.TabStop = False
        Me.groupbox_listingcolumns.Text = "Listing Columns:"
        Me.ToolTip1.SetToolTip(Me.groupbox_listingcolumns, resources.GetString("groupbox_listingcolumns.ToolTip"))
        ' 
        ' combo_listcol5
        ' 
        Me.combo_listcol5.Font = New System.Drawing.Font("Verdana",8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.combo_listcol5.FormattingEnabled = true
        Me.combo_listcol5.Location = New System.Drawing.Point(64,153)
        Me.combo_listcol5.Name = "combo_listcol5"
        Me.combo_listcol5.Size = New System.Drawing.Size(94,21)
        Me.combo_listcol5.TabIndex = 62
        ' 
        ' sortpr_col5
        ' 
        Me.sortpr_col5.Font = New System.Drawing.Font("Verdana",8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.sortpr_col5.Location = New System.Drawing.Point(8,152)
        Me.sortpr_col5.Maximum = New Decimal(New Integer() {5,0,0,0})
        Me.sortpr_col5.Name = "sortpr_col5"
        Me.sortpr_col5.Size = New System.Drawing.Size(30,21)
        Me.sortpr_col5.TabIndex = 60
        Me.sortpr_col5.UpDownAlign = System.Windows.Forms.LeftRightAlignment.Left
        ' 
        ' Label11
        ' 
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Verdana",8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label11.Location = New System.Drawing.Point(317,28)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(67,13)
        Me.Label11.TabIndex = 59
        Me.Label11.Text = "AVG/DEC:"
        ' 
        ' Label5
        ' 
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Verdana",8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label5.Location = New System.Drawing.Point(61,29)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(54,13)
        Me.Label5.TabIndex = 45
        Me.Label5.Text = "Control:"
        ' 
        ' Label4
        ' 
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Verdana",8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label4.Location = New System.Drawing.Point(6,31)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53,13)
        Me.Label4.TabIndex = 45
        Me.Label4.Text = "Sorting:"
        ' 
        ' sortpr_col4
        ' 
        Me.sortpr_col4.Font = New System.Drawing.Font("Verdana",8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.sortpr_col4.Location = New System.Drawing.Point(8,125)
        Me.sortpr_col4.Maximum = New Decimal(New Integer() {5,0,0,0})
        Me.sortpr_col4.Name = "sortpr_col4"
        Me.sortpr_col4.Size = New System.Drawing.Size(30,21)
        Me.sortpr_col4.TabIndex = 55
        Me.sortpr_col4.UpDownAlign = System.Windows.Forms.LeftRightAlignment.Left
        ' 
        ' Label19
        ' 
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Verdana",8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label19.Location = New System.Drawing.Point(160,28)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(78,13)
        Me.Label19.TabIndex = 45
        Me.Label19.Text = "Visible Text:"
        Me.ToolTip1.SetToolTip(Me.Label19, "This is the visible text that will display in the column heading."&vbCrLf &"If you d"&
            "o not change it, it defaults to the name of the control.")
        ' 
        ' sortpr_col3
        ' 
        Me.sortpr_col3.Font = New System.Drawing.Font("Verdana",8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.sortpr_col3.Location = New System.Drawing.Point(8,99)
        Me.sortpr_col3.Maximum = New Decimal(New Integer() {5,0,0,0})
        Me.sortpr_col3.Name = "sortpr_col3"
        Me.sortpr_col3.Size = New System.Drawing.Size(30,21)
        Me.sortpr_col3.TabIndex = 55
        Me.sortpr_col3.UpDownAlign = System.Windows.Forms.LeftRightAlignment.Left
        ' 
        ' sortpr_col2
        ' 
        Me.sortpr_col2.Font = New System.Drawing.Font("Verdana",8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.sortpr_col2.Location = New System.Drawing.Point(8,73)
        Me.sortpr_col2.Maximum = New Decimal(New Integer() {5,0,0,0})
        Me.sortpr_col2.Name = "sortpr_col2"
        Me.sortpr_col2.Size = New System.Drawing.Size(30,21)
        Me.sortpr_col2.TabIndex = 55
        Me.sortpr_col2.UpDownAlign = System.Windows.Forms.LeftRightAlignment.Left
        ' 
        ' sortpr_col1
        ' 
        Me.sortpr_col1.Font = New System.Drawing.Font("Verdana",8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.sortpr_col1.Location = New System.Drawing.Point(8,47)
        Me.sortpr_col1.Maximum = New Decimal(New Integer() {5,0,0,0})
        Me.sortpr_col1.Name = "sortpr_col1"
        Me.sortpr_col1.Size = New System.Drawing.Size(30,21)
        Me.sortpr_col1.TabIndex = 55
        Me.sortpr_col1.UpDownAlign = System.Windows.Forms.LeftRightAlignment.Left
        ' 
        ' Label15
        ' 
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Verdana",8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label15.Location = New System.Drawing.Point(244,28)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(67,13)
        Me.Label15.TabIndex = 43
        Me.Label15.Text = "SUM/DEC:"
        ' 
        ' FlowLayoutPanel2
        ' 
        Me.FlowLayoutPanel2.Controls.Add(Me.chk_avg1)
        Me.FlowLayoutPanel2.Controls.Add(Me.NumericUpDown1)
        Me.FlowLayoutPanel2.Controls.Add(Me.chk_avg2)
        Me.FlowLayoutPanel2.Controls.Add(Me.NumericUpDown2)
        Me.FlowLayoutPanel2.Controls.Add(Me.chk_avg3)
        Me.FlowLayoutPanel2.Controls.Add(Me.NumericUpDown3)
        Me.FlowLayoutPanel2.Controls.Add(Me.chk_avg4)
        Me.FlowLayoutPanel2.Controls.Add(Me.NumericUpDown4)
        Me.FlowLayoutPanel2.Controls.Add(Me.chk_avg5)
        Me.FlowLayoutPanel2.Controls.Add(Me.NumericUpDown11)
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(320,46)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(70,140)
        Me.FlowLayoutPanel2.TabIndex = 29
        ' 
        ' chk_avg1
        ' 
        Me.chk_avg1.AutoSize = True
        Me.chk_avg1.Font = New System.Drawing.Font("Verdana",8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.chk_avg1.Location = New System.Drawing.Point(3,3)
        Me.chk_avg1.Name = "chk_avg1"
    End Sub

End Class
