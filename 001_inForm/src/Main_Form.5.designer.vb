Partial Class Main_Form
    Inherits System.Windows.Forms.Form

    Friend WithEvents CheckBox9 As System.Windows.Forms.CheckBox
    Friend WithEvents txt_submitemail As inForm.EmailBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents radio_instancedeletable_never As System.Windows.Forms.RadioButton
    Friend WithEvents radio_instancedeltable_aftersend As System.Windows.Forms.RadioButton
    Friend WithEvents radio_instancedeletable_onsend As System.Windows.Forms.RadioButton
    Friend WithEvents radio_instancedeletable_always As System.Windows.Forms.RadioButton
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txt_type As inForm.inFormTextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents radio_notdeletable As System.Windows.Forms.RadioButton
    Friend WithEvents radio_deletable As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txt_formname2 As inForm.inFormNameBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents linklabel3 As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents my_label As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents chk_ccprompt As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents chk_submitonsave As System.Windows.Forms.CheckBox
    Friend WithEvents txt_usbpwd As inForm.inFormTextBox
    Friend WithEvents chk_useemail As System.Windows.Forms.CheckBox
    Friend WithEvents MyToolBox1 As MyToolBox
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents AddRowAfterSelectedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddRowBeforeSelectedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AddColAfterSelectedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddColBeforeSelectedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DeleteSelectedRowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteSelectedColToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents cb_DeviceChoise As System.Windows.Forms.ComboBox
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DeleteSelectedControlToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Table1 As SplitterTable.Table
    Friend WithEvents groupbox_listingcolumns As System.Windows.Forms.GroupBox
    Friend WithEvents chk_allowrename As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents cb_Screens As System.Windows.Forms.ComboBox
    Friend WithEvents Button_ScreenAdd As System.Windows.Forms.Button
    Friend WithEvents Button_ScreenRemove As System.Windows.Forms.Button
    Friend WithEvents gb_DateFormats As System.Windows.Forms.GroupBox
    Friend WithEvents radio_mmddyyyy As System.Windows.Forms.RadioButton


End Class
