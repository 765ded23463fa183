<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Events_Management
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Events_Management))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.Label_value = New System.Windows.Forms.Label
        Me.Label_FieldChooser = New System.Windows.Forms.Label
        Me.ListBoxFieldChooser = New System.Windows.Forms.ListBox
        Me.ListBoxControls = New System.Windows.Forms.ListBox
        Me.cb_value = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.ComboBoxSelectAction = New System.Windows.Forms.ComboBox
        Me.ButtonActionCreate = New System.Windows.Forms.Button
        Me.tb_value = New System.Windows.Forms.RichTextBox
        Me.ListBoxActionsAssigned = New System.Windows.Forms.ListBox
        Me.menu_actions = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DeleteAssignedActionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ButtonOK = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.ButtonEventAdd = New System.Windows.Forms.Button
        Me.tb_event = New System.Windows.Forms.TextBox
        Me.ListBoxEvents = New System.Windows.Forms.ListBox
        Me.menu_events = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DeleteSelectedEventToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.menu_actions.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.menu_events.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.ListBoxActionsAssigned)
        Me.GroupBox1.Controls.Add(Me.ButtonOK)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(12, 137)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(680, 454)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Assigned  Actions"
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Image = My.Resources.Resources.delete
        Me.Button1.Location = New System.Drawing.Point(24, 167)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(30, 29)
        Me.Button1.TabIndex = 61
        Me.Button1.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.LinkLabel1)
        Me.GroupBox3.Controls.Add(Me.Label_value)
        Me.GroupBox3.Controls.Add(Me.Label_FieldChooser)
        Me.GroupBox3.Controls.Add(Me.ListBoxFieldChooser)
        Me.GroupBox3.Controls.Add(Me.ListBoxControls)
        Me.GroupBox3.Controls.Add(Me.cb_value)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.ComboBoxSelectAction)
        Me.GroupBox3.Controls.Add(Me.ButtonActionCreate)
        Me.GroupBox3.Controls.Add(Me.tb_value)
        Me.GroupBox3.Location = New System.Drawing.Point(259, 19)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(415, 399)
        Me.GroupBox3.TabIndex = 11
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "2. Assign Actions to Event"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel1.Location = New System.Drawing.Point(9, 347)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(116, 13)
        Me.LinkLabel1.TabIndex = 41
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "d. Conditions (Optional)"
        '
        'Label_value
        '
        Me.Label_value.AutoSize = True
        Me.Label_value.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_value.Location = New System.Drawing.Point(9, 177)
        Me.Label_value.Name = "Label_value"
        Me.Label_value.Size = New System.Drawing.Size(74, 13)
        Me.Label_value.TabIndex = 14
        Me.Label_value.Text = "c. Set a Value"
        '
        'Label_FieldChooser
        '
        Me.Label_FieldChooser.AutoSize = True
        Me.Label_FieldChooser.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_FieldChooser.Location = New System.Drawing.Point(227, 222)
        Me.Label_FieldChooser.Name = "Label_FieldChooser"
        Me.Label_FieldChooser.Size = New System.Drawing.Size(140, 13)
        Me.Label_FieldChooser.TabIndex = 14
        Me.Label_FieldChooser.Text = "Field Chooser (Double Click)"
        '
        'ListBoxFieldChooser
        '
        Me.ListBoxFieldChooser.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListBoxFieldChooser.FormattingEnabled = True
        Me.ListBoxFieldChooser.Location = New System.Drawing.Point(203, 238)
        Me.ListBoxFieldChooser.Name = "ListBoxFieldChooser"
        Me.ListBoxFieldChooser.Size = New System.Drawing.Size(176, 95)
        Me.ListBoxFieldChooser.TabIndex = 30
        '
        'ListBoxControls
        '
        Me.ListBoxControls.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListBoxControls.FormattingEnabled = True
        Me.ListBoxControls.HorizontalScrollbar = True
        Me.ListBoxControls.Location = New System.Drawing.Point(12, 87)
        Me.ListBoxControls.MaximumSize = New System.Drawing.Size(176, 82)
        Me.ListBoxControls.Name = "ListBoxControls"
        Me.ListBoxControls.Size = New System.Drawing.Size(176, 82)
        Me.ListBoxControls.TabIndex = 20
        '
        'cb_value
        '
        Me.cb_value.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_value.FormattingEnabled = True
        Me.cb_value.Location = New System.Drawing.Point(12, 198)
        Me.cb_value.Name = "cb_value"
        Me.cb_value.Size = New System.Drawing.Size(176, 21)
        Me.cb_value.TabIndex = 13
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(9, 71)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(98, 13)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "b. Select A Control:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(9, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(101, 13)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "a. Select An Action:"
        '
        'ComboBoxSelectAction
        '
        Me.ComboBoxSelectAction.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxSelectAction.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxSelectAction.FormattingEnabled = True
        Me.ComboBoxSelectAction.Items.AddRange(New Object() {"Show", "Set Value", "Hide", "Show Dialog"})
        Me.ComboBoxSelectAction.Location = New System.Drawing.Point(12, 43)
        Me.ComboBoxSelectAction.Name = "ComboBoxSelectAction"
        Me.ComboBoxSelectAction.Size = New System.Drawing.Size(176, 21)
        Me.ComboBoxSelectAction.TabIndex = 10
        '
        'ButtonActionCreate
        '
        Me.ButtonActionCreate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonActionCreate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonActionCreate.Image = My.Resources.Resources.add
        Me.ButtonActionCreate.Location = New System.Drawing.Point(12, 363)
        Me.ButtonActionCreate.Name = "ButtonActionCreate"
        Me.ButtonActionCreate.Size = New System.Drawing.Size(30, 29)
        Me.ButtonActionCreate.TabIndex = 14
        Me.ButtonActionCreate.UseVisualStyleBackColor = True
        '
        'tb_value
        '
        Me.tb_value.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_value.Location = New System.Drawing.Point(12, 238)
        Me.tb_value.MaximumSize = New System.Drawing.Size(176, 95)
        Me.tb_value.Name = "tb_value"
        Me.tb_value.Size = New System.Drawing.Size(176, 95)
        Me.tb_value.TabIndex = 40
        Me.tb_value.Text = ""
        '
        'ListBoxActionsAssigned
        '
        Me.ListBoxActionsAssigned.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ListBoxActionsAssigned.ContextMenuStrip = Me.menu_actions
        Me.ListBoxActionsAssigned.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListBoxActionsAssigned.FormattingEnabled = True
        Me.ListBoxActionsAssigned.HorizontalScrollbar = True
        Me.ListBoxActionsAssigned.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.ListBoxActionsAssigned.Location = New System.Drawing.Point(24, 25)
        Me.ListBoxActionsAssigned.Name = "ListBoxActionsAssigned"
        Me.ListBoxActionsAssigned.ScrollAlwaysVisible = True
        Me.ListBoxActionsAssigned.Size = New System.Drawing.Size(220, 132)
        Me.ListBoxActionsAssigned.TabIndex = 60
        '
        'menu_actions
        '
        Me.menu_actions.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeleteAssignedActionToolStripMenuItem})
        Me.menu_actions.Name = "menu_actions"
        Me.menu_actions.Size = New System.Drawing.Size(193, 26)
        '
        'DeleteAssignedActionToolStripMenuItem
        '
        Me.DeleteAssignedActionToolStripMenuItem.Name = "DeleteAssignedActionToolStripMenuItem"
        Me.DeleteAssignedActionToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.DeleteAssignedActionToolStripMenuItem.Text = "Delete assigned action"
        '
        'ButtonOK
        '
        Me.ButtonOK.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonOK.Location = New System.Drawing.Point(609, 424)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(65, 24)
        Me.ButtonOK.TabIndex = 6
        Me.ButtonOK.Text = "OK"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.ComboBox1)
        Me.GroupBox2.Controls.Add(Me.Button2)
        Me.GroupBox2.Controls.Add(Me.ButtonEventAdd)
        Me.GroupBox2.Controls.Add(Me.tb_event)
        Me.GroupBox2.Controls.Add(Me.ListBoxEvents)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(680, 119)
        Me.GroupBox2.TabIndex = 7
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "1. Create an Event"
        '
        'Button2
        '
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Image = My.Resources.Resources.delete
        Me.Button2.Location = New System.Drawing.Point(608, 77)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(30, 29)
        Me.Button2.TabIndex = 62
        Me.Button2.UseVisualStyleBackColor = True
        '
        'ButtonEventAdd
        '
        Me.ButtonEventAdd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonEventAdd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonEventAdd.Image = My.Resources.Resources.add
        Me.ButtonEventAdd.Location = New System.Drawing.Point(200, 24)
        Me.ButtonEventAdd.Name = "ButtonEventAdd"
        Me.ButtonEventAdd.Size = New System.Drawing.Size(27, 28)
        Me.ButtonEventAdd.TabIndex = 6
        Me.ButtonEventAdd.UseVisualStyleBackColor = True
        '
        'tb_event
        '
        Me.tb_event.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tb_event.Location = New System.Drawing.Point(24, 61)
        Me.tb_event.MaxLength = 1000
        Me.tb_event.Name = "tb_event"
        Me.tb_event.Size = New System.Drawing.Size(170, 20)
        Me.tb_event.TabIndex = 5
        '
        'ListBoxEvents
        '
        Me.ListBoxEvents.ColumnWidth = 150
        Me.ListBoxEvents.ContextMenuStrip = Me.menu_events
        Me.ListBoxEvents.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListBoxEvents.FormattingEnabled = True
        Me.ListBoxEvents.HorizontalScrollbar = True
        Me.ListBoxEvents.Location = New System.Drawing.Point(233, 24)
        Me.ListBoxEvents.Name = "ListBoxEvents"
        Me.ListBoxEvents.Size = New System.Drawing.Size(369, 82)
        Me.ListBoxEvents.TabIndex = 4
        '
        'menu_events
        '
        Me.menu_events.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeleteSelectedEventToolStripMenuItem})
        Me.menu_events.Name = "menu_events"
        Me.menu_events.Size = New System.Drawing.Size(186, 26)
        '
        'DeleteSelectedEventToolStripMenuItem
        '
        Me.DeleteSelectedEventToolStripMenuItem.Name = "DeleteSelectedEventToolStripMenuItem"
        Me.DeleteSelectedEventToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.DeleteSelectedEventToolStripMenuItem.Text = "Delete selected event"
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(24, 30)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(170, 21)
        Me.ComboBox1.TabIndex = 63
        '
        'Events_Management
        '
        Me.AcceptButton = Me.ButtonOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ButtonOK
        Me.ClientSize = New System.Drawing.Size(712, 613)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Events_Management"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "inForm - Event Manager"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.menu_actions.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.menu_events.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonEventAdd As System.Windows.Forms.Button
    Friend WithEvents ListBoxEvents As System.Windows.Forms.ListBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBoxSelectAction As System.Windows.Forms.ComboBox
    Friend WithEvents ButtonActionCreate As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tb_value As System.Windows.Forms.RichTextBox
    Friend WithEvents ListBoxControls As System.Windows.Forms.ListBox
    Public WithEvents ListBoxActionsAssigned As System.Windows.Forms.ListBox
    Friend WithEvents Label_FieldChooser As System.Windows.Forms.Label
    Friend WithEvents ListBoxFieldChooser As System.Windows.Forms.ListBox
    Friend WithEvents menu_actions As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DeleteAssignedActionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menu_events As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DeleteSelectedEventToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cb_value As System.Windows.Forms.ComboBox
    Friend WithEvents tb_event As System.Windows.Forms.TextBox
    Friend WithEvents Label_value As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
End Class
