Partial Class Main_Form
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main_Form))
        Me.chk_allowrename = New System.Windows.Forms.CheckBox
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CloseToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.CloseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AboutMFormToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UsersGuideToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton
        Me.SaveFileDialog_Mff = New System.Windows.Forms.SaveFileDialog
        Me.OpenFileDialog_Mff = New System.Windows.Forms.OpenFileDialog
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.mytext = New System.Windows.Forms.Label
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.GroupBox17 = New System.Windows.Forms.GroupBox
        Me.RadBtnLkptbl = New System.Windows.Forms.RadioButton
        Me.RadBtnFrm = New System.Windows.Forms.RadioButton
        Me.RadBtnFrmLkptbl = New System.Windows.Forms.RadioButton
        Me.txt_appname2 = New System.Windows.Forms.Label
        Me.GroupBox12 = New System.Windows.Forms.GroupBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.Button14 = New System.Windows.Forms.Button
        Me.Recipients = New System.Windows.Forms.GroupBox
        Me.panel_users = New System.Windows.Forms.Panel
        Me.Label20 = New System.Windows.Forms.Label
        Me.lb_recepients = New System.Windows.Forms.ListBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Button10 = New System.Windows.Forms.Button
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.Button7 = New System.Windows.Forms.Button
        Me.Link_ConfigureEmail = New System.Windows.Forms.LinkLabel
        Me.linklabel3 = New System.Windows.Forms.Button
        Me.TabPageDesign = New System.Windows.Forms.TabPage
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Control_Group = New System.Windows.Forms.GroupBox
        Me.group_lkptblbind = New System.Windows.Forms.GroupBox
        Me.CmbLookuptable = New System.Windows.Forms.ComboBox
        Me.LstbLookupFiled = New System.Windows.Forms.ListBox
        Me.LblLookupfield = New System.Windows.Forms.Label
        Me.BntShowlookupsection = New System.Windows.Forms.Button
        Me.LblLookuptable = New System.Windows.Forms.Label
        Me.ChbIslookuptablebinded = New System.Windows.Forms.CheckBox
        Me.group_option = New System.Windows.Forms.GroupBox
        Me.LinkLabel5 = New System.Windows.Forms.LinkLabel
        Me.combo_options = New System.Windows.Forms.ComboBox
        Me.group_label = New System.Windows.Forms.GroupBox
        Me.chk_underline = New System.Windows.Forms.CheckBox
        Me.chk_bold = New System.Windows.Forms.CheckBox
        Me.lbl_lbltext = New System.Windows.Forms.Label
        Me.chk_italic = New System.Windows.Forms.CheckBox
        Me.group_events = New System.Windows.Forms.GroupBox
        Me.linklabel2 = New System.Windows.Forms.Button
        Me.lbl_onenter = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.lbl_uncheck_event = New System.Windows.Forms.Label
        Me.combo_uncheck_event = New System.Windows.Forms.ComboBox
        Me.lbl_oncheck = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Combo_Event = New System.Windows.Forms.ComboBox
        Me.group_default = New System.Windows.Forms.Panel
        Me.lbl_default = New System.Windows.Forms.Label
        Me.chk_usecurrent = New System.Windows.Forms.CheckBox
        Me.date_time_value = New System.Windows.Forms.DateTimePicker
        Me.group_Properties = New System.Windows.Forms.GroupBox
        Me.Label_Delay = New System.Windows.Forms.Label
        Me.txt_Delay = New System.Windows.Forms.NumericUpDown
        Me.chk_allowedit = New System.Windows.Forms.CheckBox
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.chk_uselast = New System.Windows.Forms.CheckBox
        Me.txt_heightval = New System.Windows.Forms.NumericUpDown
        Me.txt_decimals = New System.Windows.Forms.NumericUpDown
        Me.chk_selected = New System.Windows.Forms.CheckBox
        Me.Label_height_reserve = New System.Windows.Forms.Label
        Me.lbl_decimals = New System.Windows.Forms.Label
        Me.chk_required = New System.Windows.Forms.CheckBox
        Me.chk_editable = New System.Windows.Forms.CheckBox
        Me.txt_length = New System.Windows.Forms.NumericUpDown
        Me.lbl_len = New System.Windows.Forms.Label
        Me.Chk_visible = New System.Windows.Forms.CheckBox
        Me.group_options = New System.Windows.Forms.GroupBox
        Me.PnlComboBinding = New System.Windows.Forms.Panel
        Me.GroupBox16 = New System.Windows.Forms.GroupBox
        Me.CmbFilterOrder = New System.Windows.Forms.ComboBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.ChBLookupCmb = New System.Windows.Forms.CheckBox
        Me.Cmb_LookuptbleCmb = New System.Windows.Forms.ComboBox
        Me.LstbLookupFieldcmb = New System.Windows.Forms.ListBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.Btn_lookuptablecmb = New System.Windows.Forms.Button
        Me.Label27 = New System.Windows.Forms.Label
        Me.RdBtnBindLookuptable = New System.Windows.Forms.RadioButton
        Me.RdBtnManual = New System.Windows.Forms.RadioButton
        Me.pnl_manualbind = New System.Windows.Forms.Panel
        Me.Button4 = New System.Windows.Forms.Button
        Me.Label14 = New System.Windows.Forms.Label
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.link_manageevents = New System.Windows.Forms.Button
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Button_addoption = New System.Windows.Forms.Button
        Me.lbl_event = New System.Windows.Forms.Label
        Me.combo_events = New System.Windows.Forms.ComboBox
        Me.ListBoxOptions = New System.Windows.Forms.ListBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.ComboDefault = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.lbl_name = New System.Windows.Forms.Label
        Me.group_frm_layout = New System.Windows.Forms.Panel
        Me.Table1 = New SplitterTable.Table
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AddRowAfterSelectedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AddRowBeforeSelectedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator
        Me.AddColAfterSelectedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AddColBeforeSelectedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator
        Me.DeleteSelectedRowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DeleteSelectedColToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator
        Me.DeleteSelectedControlToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DeleteCellToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.cb_Screens = New System.Windows.Forms.ComboBox
        Me.Button_ScreenRemove = New System.Windows.Forms.Button
        Me.Button_ScreenAdd = New System.Windows.Forms.Button
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.cb_DeviceChoise = New System.Windows.Forms.ComboBox
        Me.txt_appname1 = New System.Windows.Forms.Label
        Me.groupbox_listingcolumns = New System.Windows.Forms.GroupBox
        Me.combo_listcol5 = New System.Windows.Forms.ComboBox
        Me.sortpr_col5 = New System.Windows.Forms.NumericUpDown
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.sortpr_col4 = New System.Windows.Forms.NumericUpDown
        Me.Label19 = New System.Windows.Forms.Label
        Me.sortpr_col3 = New System.Windows.Forms.NumericUpDown
        Me.sortpr_col2 = New System.Windows.Forms.NumericUpDown
        Me.sortpr_col1 = New System.Windows.Forms.NumericUpDown
        Me.Label15 = New System.Windows.Forms.Label
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel
        Me.chk_avg1 = New System.Windows.Forms.CheckBox
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown
        Me.chk_avg2 = New System.Windows.Forms.CheckBox
        Me.NumericUpDown2 = New System.Windows.Forms.NumericUpDown
        Me.chk_avg3 = New System.Windows.Forms.CheckBox
        Me.NumericUpDown3 = New System.Windows.Forms.NumericUpDown
        Me.chk_avg4 = New System.Windows.Forms.CheckBox
        Me.NumericUpDown4 = New System.Windows.Forms.NumericUpDown
        Me.chk_avg5 = New System.Windows.Forms.CheckBox
        Me.NumericUpDown11 = New System.Windows.Forms.NumericUpDown
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel
        Me.Chk_sum1 = New System.Windows.Forms.CheckBox
        Me.NumericUpDown8 = New System.Windows.Forms.NumericUpDown
        Me.chk_sum2 = New System.Windows.Forms.CheckBox
        Me.NumericUpDown7 = New System.Windows.Forms.NumericUpDown
        Me.chk_sum3 = New System.Windows.Forms.CheckBox
        Me.NumericUpDown6 = New System.Windows.Forms.NumericUpDown
        Me.chk_sum4 = New System.Windows.Forms.CheckBox
        Me.NumericUpDown5 = New System.Windows.Forms.NumericUpDown
        Me.chk_sum5 = New System.Windows.Forms.CheckBox
        Me.NumericUpDown10 = New System.Windows.Forms.NumericUpDown
        Me.Control = New System.Windows.Forms.Label
        Me.combo_listcol4 = New System.Windows.Forms.ComboBox
        Me.combo_listcol3 = New System.Windows.Forms.ComboBox
        Me.Combo_listcol2 = New System.Windows.Forms.ComboBox
        Me.combo_listcol1 = New System.Windows.Forms.ComboBox
        Me.my_label = New System.Windows.Forms.Label
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.chk_usealerts = New System.Windows.Forms.CheckBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.chk_submitonsave = New System.Windows.Forms.CheckBox
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.RadioButton4 = New System.Windows.Forms.RadioButton
        Me.RadioButton5 = New System.Windows.Forms.RadioButton
        Me.RadioButton6 = New System.Windows.Forms.RadioButton
        Me.chk_ccprompt = New System.Windows.Forms.CheckBox
        Me.CheckBox9 = New System.Windows.Forms.CheckBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.chk_useemail = New System.Windows.Forms.CheckBox
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.RadioButton3 = New System.Windows.Forms.RadioButton
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.radio_instancedeletable_never = New System.Windows.Forms.RadioButton
        Me.radio_instancedeltable_aftersend = New System.Windows.Forms.RadioButton
        Me.radio_instancedeletable_onsend = New System.Windows.Forms.RadioButton
        Me.radio_instancedeletable_always = New System.Windows.Forms.RadioButton
        Me.Label9 = New System.Windows.Forms.Label
        Me.gb_DateFormats = New System.Windows.Forms.GroupBox
        Me.radio_mmddyyyy = New System.Windows.Forms.RadioButton
        Me.radio_ddmmyyyy = New System.Windows.Forms.RadioButton
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.radio_notdeletable = New System.Windows.Forms.RadioButton
        Me.radio_deletable = New System.Windows.Forms.RadioButton
        Me.Label2 = New System.Windows.Forms.Label
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.txt_appname3 = New System.Windows.Forms.Label
        Me.GroupBox13 = New System.Windows.Forms.GroupBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.btn_SendToUSB = New System.Windows.Forms.Button
        Me.btn_ReceiveFromUSB = New System.Windows.Forms.Button
        Me.GroupBox14 = New System.Windows.Forms.GroupBox
        Me.Link_ConfigureEmail2 = New System.Windows.Forms.LinkLabel
        Me.btn_ReceiveFromSMTP = New System.Windows.Forms.Button
        Me.btn_SendToSMTP = New System.Windows.Forms.Button
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.btn_TestPop = New System.Windows.Forms.Button
        Me.btn_SavePop = New System.Windows.Forms.Button
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.chk_popusessl = New System.Windows.Forms.CheckBox
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.btn_TestSmtp = New System.Windows.Forms.Button
        Me.btn_SaveSmtp = New System.Windows.Forms.Button
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.chk_smtpusessl = New System.Windows.Forms.CheckBox
        Me.TabPageLookupTables = New System.Windows.Forms.TabPage
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.ListBoxLkpTbls = New System.Windows.Forms.ListBox
        Me.LabelLookuptbls = New System.Windows.Forms.Label
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel
        Me.BtnAddNewLkpTbl = New System.Windows.Forms.Button
        Me.BtnRmvLkpTbl = New System.Windows.Forms.Button
        Me.BtnRnmLkpTbl = New System.Windows.Forms.Button
        Me.LblAddNewLkpTbl = New System.Windows.Forms.Label
        Me.LblRmvLkpTbl = New System.Windows.Forms.Label
        Me.LblRnmLkpTbl = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.GroupBox15 = New System.Windows.Forms.GroupBox
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel
        Me.Btn_RemoveSeletedRows = New System.Windows.Forms.Button
        Me.Btn_RemoveSelCol = New System.Windows.Forms.Button
        Me.btn_ImportData = New System.Windows.Forms.Button
        Me.Label_RemoveSeletedRows = New System.Windows.Forms.Label
        Me.Label_RemoveSelCol = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.DataGridViewLookupTable = New System.Windows.Forms.DataGridView
        Me.ContextMenuStripLookuptable = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.AscendingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DescendingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.DeleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RemoveColumnToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.ImportDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SaveFileDialog_Csv = New System.Windows.Forms.SaveFileDialog
        Me.OpenFileDialog_Csv = New System.Windows.Forms.OpenFileDialog
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.OpenFileDialogImportData = New System.Windows.Forms.OpenFileDialog
        Me.LineControl3 = New inForm.LineControl
        Me.LineControl2 = New inForm.LineControl
        Me.LineControl1 = New inForm.LineControl
        Me.txt_submitemail = New inForm.EmailBox
        Me.txt_type = New inForm.inFormTextBox
        Me.txt_formname2 = New inForm.inFormNameBox
        Me.txt_label = New inForm.inFormTextBox
        Me.txt_value = New inForm.inFormTextBox
        Me.txt_control_name = New inForm.inFormNameBox
        Me.txt_selectboxkey = New inForm.inFormTextBox
        Me.txt_radio_checkbox = New inForm.inFormTextBox
        Me.MyToolBox1 = New inForm.MyToolBox
        Me.txt_listcol5 = New inForm.inFormTextBox
        Me.SortOrder_col5 = New inForm.SortingOrder
        Me.SortingOrder2 = New inForm.SortingOrder
        Me.sortOrder_col4 = New inForm.SortingOrder
        Me.sortOrder_col3 = New inForm.SortingOrder
        Me.sortOrder_col2 = New inForm.SortingOrder
        Me.sortOrder_col1 = New inForm.SortingOrder
        Me.txt_listcol2 = New inForm.inFormTextBox
        Me.txt_listcol4 = New inForm.inFormTextBox
        Me.txt_listcol3 = New inForm.inFormTextBox
        Me.txt_listcol1 = New inForm.inFormTextBox
        Me.txt_usbpwd = New inForm.inFormTextBox
        Me.TextBox1 = New inForm.EmailBox
        Me.InFormTextBox1 = New inForm.inFormTextBox
        Me.txt_pophost = New inForm.inFormTextBox
        Me.txt_popport = New inForm.inFormTextBox
        Me.txt_popuser = New inForm.inFormTextBox
        Me.txt_poppwd = New inForm.inFormTextBox
        Me.txt_smtp_fromaddress = New inForm.EmailBox
        Me.txt_smtphost = New inForm.inFormTextBox
        Me.txt_smtpport = New inForm.inFormTextBox
        Me.txt_smtpuser = New inForm.inFormTextBox
        Me.txt_smtppwd = New inForm.inFormTextBox
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.Recipients.SuspendLayout()
        Me.panel_users.SuspendLayout()
        Me.TabPageDesign.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Control_Group.SuspendLayout()
        Me.group_lkptblbind.SuspendLayout()
        Me.group_option.SuspendLayout()
        Me.group_label.SuspendLayout()
        Me.group_events.SuspendLayout()
        Me.group_default.SuspendLayout()
        Me.group_Properties.SuspendLayout()
        CType(Me.txt_Delay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txt_heightval, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txt_decimals, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txt_length, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.group_options.SuspendLayout()
        Me.PnlComboBinding.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.pnl_manualbind.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.group_frm_layout.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.groupbox_listingcolumns.SuspendLayout()
        CType(Me.sortpr_col5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sortpr_col4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sortpr_col3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sortpr_col2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sortpr_col1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlowLayoutPanel2.SuspendLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlowLayoutPanel1.SuspendLayout()
        CType(Me.NumericUpDown8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.gb_DateFormats.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.TabPageLookupTables.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        CType(Me.DataGridViewLookupTable, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStripLookuptable.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'chk_allowrename
        '
        Me.chk_allowrename.AutoSize = True
        Me.chk_allowrename.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_allowrename.Location = New System.Drawing.Point(309, 73)
        Me.chk_allowrename.Name = "chk_allowrename"
        Me.chk_allowrename.Size = New System.Drawing.Size(249, 17)
        Me.chk_allowrename.TabIndex = 10
        Me.chk_allowrename.Text = "Allow User to Change Name On Device"
        Me.ToolTip1.SetToolTip(Me.chk_allowrename, "Allows the user to change the name of the form or its category on the device.")
        Me.chk_allowrename.UseVisualStyleBackColor = True
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(935, 24)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem2, Me.OpenToolStripMenuItem, Me.CloseToolStripMenuItem1, Me.CloseToolStripMenuItem})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(40, 20)
        Me.ToolStripMenuItem1.Text = "File"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Image = My.Resources.Resources.application_form_add
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.ShortcutKeyDisplayString = ""
        Me.ToolStripMenuItem2.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(156, 22)
        Me.ToolStripMenuItem2.Text = "New"
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.Image = My.Resources.Resources.folder_table
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.OpenToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.OpenToolStripMenuItem.Text = "Open"
        '
        'CloseToolStripMenuItem1
        '
        Me.CloseToolStripMenuItem1.Image = My.Resources.Resources.page_save
        Me.CloseToolStripMenuItem1.Name = "CloseToolStripMenuItem1"
        Me.CloseToolStripMenuItem1.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.CloseToolStripMenuItem1.Size = New System.Drawing.Size(156, 22)
        Me.CloseToolStripMenuItem1.Text = "Save"
        '
        'CloseToolStripMenuItem
        '
        Me.CloseToolStripMenuItem.Image = My.Resources.Resources.cancel
        Me.CloseToolStripMenuItem.Name = "CloseToolStripMenuItem"
        Me.CloseToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F4), System.Windows.Forms.Keys)
        Me.CloseToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.CloseToolStripMenuItem.Text = "Close"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutMFormToolStripMenuItem, Me.UsersGuideToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(47, 20)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'AboutMFormToolStripMenuItem
        '
        Me.AboutMFormToolStripMenuItem.Image = My.Resources.Resources.help
        Me.AboutMFormToolStripMenuItem.Name = "AboutMFormToolStripMenuItem"
        Me.AboutMFormToolStripMenuItem.Size = New System.Drawing.Size(157, 22)
        Me.AboutMFormToolStripMenuItem.Text = "About inForm"
        '
        'UsersGuideToolStripMenuItem
        '
        Me.UsersGuideToolStripMenuItem.Image = CType(resources.GetObject("UsersGuideToolStripMenuItem.Image"), System.Drawing.Image)
        Me.UsersGuideToolStripMenuItem.Name = "UsersGuideToolStripMenuItem"
        Me.UsersGuideToolStripMenuItem.Size = New System.Drawing.Size(157, 22)
        Me.UsersGuideToolStripMenuItem.Text = "User's Guide"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripButton3, Me.ToolStripButton5})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(935, 25)
        Me.ToolStrip1.TabIndex = 2
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = My.Resources.Resources.application_form_add
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton1.Text = "New"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton3.Image = My.Resources.Resources.folder_table
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton3.Text = "Open"
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton5.Image = My.Resources.Resources.page_save
        Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton5.Text = "Save"
        '
        'SaveFileDialog_Mff
        '
        Me.SaveFileDialog_Mff.DefaultExt = "mff"
        Me.SaveFileDialog_Mff.Filter = "Dortevex inForm Application|*.mff"
        '
        'OpenFileDialog_Mff
        '
        Me.OpenFileDialog_Mff.DefaultExt = "mff"
        Me.OpenFileDialog_Mff.FileName = "OpenFileDialog1"
        Me.OpenFileDialog_Mff.Filter = "Dortevex inForm Application|*.mff"
        '
        'mytext
        '
        Me.mytext.Location = New System.Drawing.Point(0, 0)
        Me.mytext.Name = "mytext"
        Me.mytext.Size = New System.Drawing.Size(100, 23)
        Me.mytext.TabIndex = 0
        Me.mytext.Text = "foo"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.GroupBox17)
        Me.TabPage3.Controls.Add(Me.txt_appname2)
        Me.TabPage3.Controls.Add(Me.GroupBox12)
        Me.TabPage3.Controls.Add(Me.Recipients)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(932, 815)
        Me.TabPage3.TabIndex = 4
        Me.TabPage3.Text = "3-Send to Device(s)"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.RadBtnLkptbl)
        Me.GroupBox17.Controls.Add(Me.RadBtnFrm)
        Me.GroupBox17.Controls.Add(Me.RadBtnFrmLkptbl)
        Me.GroupBox17.Location = New System.Drawing.Point(45, 36)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(230, 99)
        Me.GroupBox17.TabIndex = 40
        Me.GroupBox17.TabStop = False
        '
        'RadBtnLkptbl
        '
        Me.RadBtnLkptbl.AutoSize = True
        Me.RadBtnLkptbl.Location = New System.Drawing.Point(12, 68)
        Me.RadBtnLkptbl.Name = "RadBtnLkptbl"
        Me.RadBtnLkptbl.Size = New System.Drawing.Size(188, 17)
        Me.RadBtnLkptbl.TabIndex = 2
        Me.RadBtnLkptbl.Text = "Send Lookup Tables Only"
        Me.RadBtnLkptbl.UseVisualStyleBackColor = True
        '
        'RadBtnFrm
        '
        Me.RadBtnFrm.AutoSize = True
        Me.RadBtnFrm.Location = New System.Drawing.Point(12, 44)
        Me.RadBtnFrm.Name = "RadBtnFrm"
        Me.RadBtnFrm.Size = New System.Drawing.Size(128, 17)
        Me.RadBtnFrm.TabIndex = 1
        Me.RadBtnFrm.Text = "Send Form Only"
        Me.RadBtnFrm.UseVisualStyleBackColor = True
        '
        'RadBtnFrmLkptbl
        '
        Me.RadBtnFrmLkptbl.AutoSize = True
        Me.RadBtnFrmLkptbl.Checked = True
        Me.RadBtnFrmLkptbl.Location = New System.Drawing.Point(12, 20)
        Me.RadBtnFrmLkptbl.Name = "RadBtnFrmLkptbl"
        Me.RadBtnFrmLkptbl.Size = New System.Drawing.Size(206, 17)
        Me.RadBtnFrmLkptbl.TabIndex = 0
        Me.RadBtnFrmLkptbl.TabStop = True
        Me.RadBtnFrmLkptbl.Text = "Send Form + Lookup Tables"
        Me.RadBtnFrmLkptbl.UseVisualStyleBackColor = True
        '
        'txt_appname2
        '
        Me.txt_appname2.AutoSize = True
        Me.txt_appname2.BackColor = System.Drawing.Color.Transparent
        Me.txt_appname2.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_appname2.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.txt_appname2.Location = New System.Drawing.Point(10, 15)
        Me.txt_appname2.Name = "txt_appname2"
        Me.txt_appname2.Size = New System.Drawing.Size(108, 18)
        Me.txt_appname2.TabIndex = 39
        Me.txt_appname2.Text = "Application: "
        Me.ToolTip1.SetToolTip(Me.txt_appname2, resources.GetString("txt_appname2.ToolTip"))
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.txt_usbpwd)
        Me.GroupBox12.Controls.Add(Me.Label21)
        Me.GroupBox12.Controls.Add(Me.Button14)
        Me.GroupBox12.Location = New System.Drawing.Point(45, 145)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(206, 150)
        Me.GroupBox12.TabIndex = 29
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Option 1 - USB"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(9, 30)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(109, 13)
        Me.Label21.TabIndex = 31
        Me.Label21.Text = "Device Password:"
        '
        'Button14
        '
        Me.Button14.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button14.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button14.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Button14.Image = My.Resources.Resources.connect
        Me.Button14.Location = New System.Drawing.Point(129, 46)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(34, 21)
        Me.Button14.TabIndex = 29
        Me.ToolTip1.SetToolTip(Me.Button14, "Sends the form to the device using your USB connection.")
        Me.Button14.UseVisualStyleBackColor = True
        '
        'Recipients
        '
        Me.Recipients.Controls.Add(Me.panel_users)
        Me.Recipients.Controls.Add(Me.Link_ConfigureEmail)
        Me.Recipients.Controls.Add(Me.linklabel3)
        Me.Recipients.Location = New System.Drawing.Point(266, 145)
        Me.Recipients.Name = "Recipients"
        Me.Recipients.Size = New System.Drawing.Size(563, 150)
        Me.Recipients.TabIndex = 24
        Me.Recipients.TabStop = False
        Me.Recipients.Text = "Option 2 - email"
        '
        'panel_users
        '
        Me.panel_users.Controls.Add(Me.Label20)
        Me.panel_users.Controls.Add(Me.lb_recepients)
        Me.panel_users.Controls.Add(Me.Label1)
        Me.panel_users.Controls.Add(Me.Button10)
        Me.panel_users.Controls.Add(Me.TextBox2)
        Me.panel_users.Controls.Add(Me.TextBox1)
        Me.panel_users.Controls.Add(Me.Button7)
        Me.panel_users.Location = New System.Drawing.Point(6, 21)
        Me.panel_users.Name = "panel_users"
        Me.panel_users.Size = New System.Drawing.Size(426, 123)
        Me.panel_users.TabIndex = 30
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(3, 57)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(75, 13)
        Me.Label20.TabIndex = 28
        Me.Label20.Text = "Device PIN:"
        '
        'lb_recepients
        '
        Me.lb_recepients.ColumnWidth = 100
        Me.lb_recepients.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_recepients.FormattingEnabled = True
        Me.lb_recepients.HorizontalExtent = 100
        Me.lb_recepients.HorizontalScrollbar = True
        Me.lb_recepients.Location = New System.Drawing.Point(186, 25)
        Me.lb_recepients.MultiColumn = True
        Me.lb_recepients.Name = "lb_recepients"
        Me.lb_recepients.ScrollAlwaysVisible = True
        Me.lb_recepients.Size = New System.Drawing.Size(225, 82)
        Me.lb_recepients.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(86, 13)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Device email:"
        '
        'Button10
        '
        Me.Button10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button10.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button10.Image = My.Resources.Resources.delete
        Me.Button10.Location = New System.Drawing.Point(148, 75)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(32, 19)
        Me.Button10.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.Button10, "Removes selected user from the list of form recipients")
        Me.Button10.UseVisualStyleBackColor = True
        '
        'TextBox2
        '
        Me.TextBox2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.Location = New System.Drawing.Point(6, 73)
        Me.TextBox2.MaxLength = 1000
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(116, 21)
        Me.TextBox2.TabIndex = 2
        '
        'Button7
        '
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button7.Image = My.Resources.Resources.user_go
        Me.Button7.Location = New System.Drawing.Point(148, 25)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(32, 21)
        Me.Button7.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.Button7, "Adds device email and pin to the list of form recipients")
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Link_ConfigureEmail
        '
        Me.Link_ConfigureEmail.AutoSize = True
        Me.Link_ConfigureEmail.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Link_ConfigureEmail.Location = New System.Drawing.Point(438, 131)
        Me.Link_ConfigureEmail.Name = "Link_ConfigureEmail"
        Me.Link_ConfigureEmail.Size = New System.Drawing.Size(88, 13)
        Me.Link_ConfigureEmail.TabIndex = 29
        Me.Link_ConfigureEmail.TabStop = True
        Me.Link_ConfigureEmail.Text = "Email Settings"
        '
        'linklabel3
        '
        Me.linklabel3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.linklabel3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.linklabel3.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.linklabel3.Image = My.Resources.Resources.email_go
        Me.linklabel3.Location = New System.Drawing.Point(441, 46)
        Me.linklabel3.Name = "linklabel3"
        Me.linklabel3.Size = New System.Drawing.Size(75, 82)
        Me.linklabel3.TabIndex = 27
        Me.ToolTip1.SetToolTip(Me.linklabel3, "Sends form to device using email")
        Me.linklabel3.UseVisualStyleBackColor = True
        '
        'TabPageDesign
        '
        Me.TabPageDesign.Controls.Add(Me.Panel1)
        Me.TabPageDesign.Controls.Add(Me.group_frm_layout)
        Me.TabPageDesign.Controls.Add(Me.GroupBox6)
        Me.TabPageDesign.Controls.Add(Me.GroupBox5)
        Me.TabPageDesign.Controls.Add(Me.txt_appname1)
        Me.TabPageDesign.Controls.Add(Me.groupbox_listingcolumns)
        Me.TabPageDesign.Cursor = System.Windows.Forms.Cursors.Default
        Me.TabPageDesign.Location = New System.Drawing.Point(4, 22)
        Me.TabPageDesign.Name = "TabPageDesign"
        Me.TabPageDesign.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageDesign.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TabPageDesign.Size = New System.Drawing.Size(932, 815)
        Me.TabPageDesign.TabIndex = 1
        Me.TabPageDesign.Text = "2-Design"
        Me.TabPageDesign.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Control_Group)
        Me.Panel1.Location = New System.Drawing.Point(506, 40)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(420, 596)
        Me.Panel1.TabIndex = 58
        '
        'Control_Group
        '
        Me.Control_Group.Controls.Add(Me.group_lkptblbind)
        Me.Control_Group.Controls.Add(Me.group_option)
        Me.Control_Group.Controls.Add(Me.group_label)
        Me.Control_Group.Controls.Add(Me.group_events)
        Me.Control_Group.Controls.Add(Me.group_default)
        Me.Control_Group.Controls.Add(Me.txt_control_name)
        Me.Control_Group.Controls.Add(Me.group_Properties)
        Me.Control_Group.Controls.Add(Me.group_options)
        Me.Control_Group.Controls.Add(Me.lbl_name)
        Me.Control_Group.Location = New System.Drawing.Point(13, 0)
        Me.Control_Group.Name = "Control_Group"
        Me.Control_Group.Size = New System.Drawing.Size(371, 596)
        Me.Control_Group.TabIndex = 36
        Me.Control_Group.TabStop = False
        Me.Control_Group.Text = "Control Properties:"
        '
        'group_lkptblbind
        '
        Me.group_lkptblbind.Controls.Add(Me.CmbLookuptable)
        Me.group_lkptblbind.Controls.Add(Me.LstbLookupFiled)
        Me.group_lkptblbind.Controls.Add(Me.LblLookupfield)
        Me.group_lkptblbind.Controls.Add(Me.BntShowlookupsection)
        Me.group_lkptblbind.Controls.Add(Me.LblLookuptable)
        Me.group_lkptblbind.Controls.Add(Me.ChbIslookuptablebinded)
        Me.group_lkptblbind.Location = New System.Drawing.Point(6, 296)
        Me.group_lkptblbind.Name = "group_lkptblbind"
        Me.group_lkptblbind.Size = New System.Drawing.Size(338, 173)
        Me.group_lkptblbind.TabIndex = 55
        Me.group_lkptblbind.TabStop = False
        Me.group_lkptblbind.Text = "Lookup Table Bind:"
        '
        'CmbLookuptable
        '
        Me.CmbLookuptable.DisplayMember = "Name"
        Me.CmbLookuptable.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbLookuptable.Enabled = False
        Me.CmbLookuptable.FormattingEnabled = True
        Me.CmbLookuptable.Location = New System.Drawing.Point(13, 73)
        Me.CmbLookuptable.Name = "CmbLookuptable"
        Me.CmbLookuptable.Size = New System.Drawing.Size(121, 21)
        Me.CmbLookuptable.TabIndex = 65
        '
        'LstbLookupFiled
        '
        Me.LstbLookupFiled.Enabled = False
        Me.LstbLookupFiled.FormattingEnabled = True
        Me.LstbLookupFiled.HorizontalScrollbar = True
        Me.LstbLookupFiled.Location = New System.Drawing.Point(163, 67)
        Me.LstbLookupFiled.Name = "LstbLookupFiled"
        Me.LstbLookupFiled.Size = New System.Drawing.Size(155, 95)
        Me.LstbLookupFiled.TabIndex = 64
        '
        'LblLookupfield
        '
        Me.LblLookupfield.AutoSize = True
        Me.LblLookupfield.Location = New System.Drawing.Point(161, 51)
        Me.LblLookupfield.Name = "LblLookupfield"
        Me.LblLookupfield.Size = New System.Drawing.Size(94, 13)
        Me.LblLookupfield.TabIndex = 63
        Me.LblLookupfield.Text = "Lookup Field:"
        '
        'BntShowlookupsection
        '
        Me.BntShowlookupsection.Enabled = False
        Me.BntShowlookupsection.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BntShowlookupsection.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BntShowlookupsection.Image = My.Resources.Resources.TableHS
        Me.BntShowlookupsection.Location = New System.Drawing.Point(110, 44)
        Me.BntShowlookupsection.Name = "BntShowlookupsection"
        Me.BntShowlookupsection.Size = New System.Drawing.Size(25, 23)
        Me.BntShowlookupsection.TabIndex = 62
        Me.ToolTip1.SetToolTip(Me.BntShowlookupsection, "Adds the event to the combobox.")
        Me.BntShowlookupsection.UseVisualStyleBackColor = True
        '
        'LblLookuptable
        '
        Me.LblLookuptable.AutoSize = True
        Me.LblLookuptable.Location = New System.Drawing.Point(9, 51)
        Me.LblLookuptable.Name = "LblLookuptable"
        Me.LblLookuptable.Size = New System.Drawing.Size(98, 13)
        Me.LblLookuptable.TabIndex = 1
        Me.LblLookuptable.Text = "Lookup Table:"
        '
        'ChbIslookuptablebinded
        '
        Me.ChbIslookuptablebinded.AutoSize = True
        Me.ChbIslookuptablebinded.Location = New System.Drawing.Point(10, 21)
        Me.ChbIslookuptablebinded.Name = "ChbIslookuptablebinded"
        Me.ChbIslookuptablebinded.Size = New System.Drawing.Size(251, 17)
        Me.ChbIslookuptablebinded.TabIndex = 0
        Me.ChbIslookuptablebinded.Text = "Display Lookup Table Information "
        Me.ChbIslookuptablebinded.UseVisualStyleBackColor = True
        '
        'group_option
        '
        Me.group_option.Controls.Add(Me.LinkLabel5)
        Me.group_option.Controls.Add(Me.combo_options)
        Me.group_option.Location = New System.Drawing.Point(9, 563)
        Me.group_option.Name = "group_option"
        Me.group_option.Size = New System.Drawing.Size(338, 40)
        Me.group_option.TabIndex = 54
        Me.group_option.TabStop = False
        Me.group_option.Text = "Group"
        Me.group_option.Visible = False
        '
        'LinkLabel5
        '
        Me.LinkLabel5.AutoSize = True
        Me.LinkLabel5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel5.Location = New System.Drawing.Point(203, 15)
        Me.LinkLabel5.Name = "LinkLabel5"
        Me.LinkLabel5.Size = New System.Drawing.Size(92, 26)
        Me.LinkLabel5.TabIndex = 1
        Me.LinkLabel5.TabStop = True
        Me.LinkLabel5.Text = "Manage Option" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " Groups..."
        '
        'combo_options
        '
        Me.combo_options.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combo_options.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.combo_options.FormattingEnabled = True
        Me.combo_options.Location = New System.Drawing.Point(13, 20)
        Me.combo_options.Name = "combo_options"
        Me.combo_options.Size = New System.Drawing.Size(161, 21)
        Me.combo_options.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.combo_options, "Specifies the Option Group that this radio button belongs to." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Only one radio button in a specific " & _
                "group can be selected" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "simultanously.")
        '
        'group_label
        '
        Me.group_label.Controls.Add(Me.chk_underline)
        Me.group_label.Controls.Add(Me.txt_label)
        Me.group_label.Controls.Add(Me.chk_bold)
        Me.group_label.Controls.Add(Me.lbl_lbltext)
        Me.group_label.Controls.Add(Me.chk_italic)
        Me.group_label.Location = New System.Drawing.Point(353, 447)
        Me.group_label.Name = "group_label"
        Me.group_label.Size = New System.Drawing.Size(333, 87)
        Me.group_label.TabIndex = 52
        Me.group_label.TabStop = False
        Me.group_label.Text = "Label:"
        '
        'chk_underline
        '
        Me.chk_underline.AutoSize = True
        Me.chk_underline.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_underline.Location = New System.Drawing.Point(172, 58)
        Me.chk_underline.Name = "chk_underline"
        Me.chk_underline.Size = New System.Drawing.Size(80, 17)
        Me.chk_underline.TabIndex = 7
        Me.chk_underline.Text = "Underline"
        Me.chk_underline.UseVisualStyleBackColor = True
        '
        'chk_bold
        '
        Me.chk_bold.AutoSize = True
        Me.chk_bold.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_bold.Location = New System.Drawing.Point(52, 58)
        Me.chk_bold.Name = "chk_bold"
        Me.chk_bold.Size = New System.Drawing.Size(51, 17)
        Me.chk_bold.TabIndex = 8
        Me.chk_bold.Text = "Bold"
        Me.chk_bold.UseVisualStyleBackColor = True
        '
        'lbl_lbltext
        '
        Me.lbl_lbltext.AutoSize = True
        Me.lbl_lbltext.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_lbltext.Location = New System.Drawing.Point(9, 23)
        Me.lbl_lbltext.Name = "lbl_lbltext"
        Me.lbl_lbltext.Size = New System.Drawing.Size(37, 13)
        Me.lbl_lbltext.TabIndex = 44
        Me.lbl_lbltext.Text = "Text:"
        '
        'chk_italic
        '
        Me.chk_italic.AutoSize = True
        Me.chk_italic.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_italic.Location = New System.Drawing.Point(112, 58)
        Me.chk_italic.Name = "chk_italic"
        Me.chk_italic.Size = New System.Drawing.Size(54, 17)
        Me.chk_italic.TabIndex = 9
        Me.chk_italic.Text = "Italic"
        Me.chk_italic.UseVisualStyleBackColor = True
        '
        'group_events
        '
        Me.group_events.Controls.Add(Me.linklabel2)
        Me.group_events.Controls.Add(Me.lbl_onenter)
        Me.group_events.Controls.Add(Me.Label12)
        Me.group_events.Controls.Add(Me.lbl_uncheck_event)
        Me.group_events.Controls.Add(Me.combo_uncheck_event)
        Me.group_events.Controls.Add(Me.lbl_oncheck)
        Me.group_events.Controls.Add(Me.Label10)
        Me.group_events.Controls.Add(Me.Combo_Event)
        Me.group_events.Location = New System.Drawing.Point(9, 447)
        Me.group_events.Name = "group_events"
        Me.group_events.Size = New System.Drawing.Size(338, 107)
        Me.group_events.TabIndex = 37
        Me.group_events.TabStop = False
        Me.group_events.Text = "Events"
        '
        'linklabel2
        '
        Me.linklabel2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.linklabel2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.linklabel2.Image = My.Resources.Resources.script_gear
        Me.linklabel2.Location = New System.Drawing.Point(237, 37)
        Me.linklabel2.Name = "linklabel2"
        Me.linklabel2.Size = New System.Drawing.Size(25, 23)
        Me.linklabel2.TabIndex = 62
        Me.ToolTip1.SetToolTip(Me.linklabel2, "Opens the Events Management screen")
        Me.linklabel2.UseVisualStyleBackColor = True
        '
        'lbl_onenter
        '
        Me.lbl_onenter.AutoSize = True
        Me.lbl_onenter.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_onenter.Location = New System.Drawing.Point(20, 62)
        Me.lbl_onenter.Name = "lbl_onenter"
        Me.lbl_onenter.Size = New System.Drawing.Size(104, 13)
        Me.lbl_onenter.TabIndex = 60
        Me.lbl_onenter.Text = "On 'Enter' Event:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(21, 21)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(102, 13)
        Me.Label12.TabIndex = 59
        Me.Label12.Text = "On 'Click' Event:"
        '
        'lbl_uncheck_event
        '
        Me.lbl_uncheck_event.AutoSize = True
        Me.lbl_uncheck_event.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_uncheck_event.Location = New System.Drawing.Point(21, 62)
        Me.lbl_uncheck_event.Name = "lbl_uncheck_event"
        Me.lbl_uncheck_event.Size = New System.Drawing.Size(125, 13)
        Me.lbl_uncheck_event.TabIndex = 58
        Me.lbl_uncheck_event.Text = "On 'UnCheck' Event:"
        '
        'combo_uncheck_event
        '
        Me.combo_uncheck_event.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combo_uncheck_event.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.combo_uncheck_event.FormattingEnabled = True
        Me.combo_uncheck_event.Location = New System.Drawing.Point(23, 78)
        Me.combo_uncheck_event.Name = "combo_uncheck_event"
        Me.combo_uncheck_event.Size = New System.Drawing.Size(205, 21)
        Me.combo_uncheck_event.TabIndex = 57
        '
        'lbl_oncheck
        '
        Me.lbl_oncheck.AutoSize = True
        Me.InitializeComponentPart2()
        Me.InitializeComponentPart3()
        Me.InitializeComponentPart4()
    End Sub

End Class
