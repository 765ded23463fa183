<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class conditions
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ListBoxConditions = New System.Windows.Forms.ListBox()
        Me.menu_conditions = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DeleteSelectedConditionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.panel_condition = New System.Windows.Forms.Panel()
        Me.ListBoxRightPart = New System.Windows.Forms.ListBox()
        Me.cb_operator = New System.Windows.Forms.ComboBox()
        Me.ButtonAddCondition = New System.Windows.Forms.Button()
        Me.Label_OrAsValue = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.menu_conditions.SuspendLayout()
        Me.panel_condition.SuspendLayout()
        Me.SuspendLayout()
        '
        'ListBoxConditions
        '
        Me.ListBoxConditions.ContextMenuStrip = Me.menu_conditions
        Me.ListBoxConditions.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.ListBoxConditions.FormattingEnabled = True
        Me.ListBoxConditions.HorizontalScrollbar = True
        Me.ListBoxConditions.Location = New System.Drawing.Point(44, 64)
        Me.ListBoxConditions.Name = "ListBoxConditions"
        Me.ListBoxConditions.Size = New System.Drawing.Size(209, 43)
        Me.ListBoxConditions.TabIndex = 56
        '
        'menu_conditions
        '
        Me.menu_conditions.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeleteSelectedConditionToolStripMenuItem})
        Me.menu_conditions.Name = "menu_conditions"
        Me.menu_conditions.Size = New System.Drawing.Size(206, 26)
        '
        'DeleteSelectedConditionToolStripMenuItem
        '
        Me.DeleteSelectedConditionToolStripMenuItem.Name = "DeleteSelectedConditionToolStripMenuItem"
        Me.DeleteSelectedConditionToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.DeleteSelectedConditionToolStripMenuItem.Text = "Delete selected condition"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(40, 48)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(116, 13)
        Me.Label7.TabIndex = 55
        Me.Label7.Text = "4. Conditions (Optional)"
        '
        'panel_condition
        '
        Me.panel_condition.Controls.Add(Me.ListBoxRightPart)
        Me.panel_condition.Controls.Add(Me.cb_operator)
        Me.panel_condition.Controls.Add(Me.ButtonAddCondition)
        Me.panel_condition.Controls.Add(Me.Label_OrAsValue)
        Me.panel_condition.Controls.Add(Me.Label8)
        Me.panel_condition.Controls.Add(Me.Label5)
        Me.panel_condition.Location = New System.Drawing.Point(44, 113)
        Me.panel_condition.Name = "panel_condition"
        Me.panel_condition.Size = New System.Drawing.Size(209, 108)
        Me.panel_condition.TabIndex = 57
        '
        'ListBoxRightPart
        '
        Me.ListBoxRightPart.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.ListBoxRightPart.FormattingEnabled = True
        Me.ListBoxRightPart.HorizontalScrollbar = True
        Me.ListBoxRightPart.Location = New System.Drawing.Point(59, 4)
        Me.ListBoxRightPart.Name = "ListBoxRightPart"
        Me.ListBoxRightPart.Size = New System.Drawing.Size(150, 69)
        Me.ListBoxRightPart.TabIndex = 52
        '
        'cb_operator
        '
        Me.cb_operator.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cb_operator.FormattingEnabled = True
        Me.cb_operator.Location = New System.Drawing.Point(0, 4)
        Me.cb_operator.Name = "cb_operator"
        Me.cb_operator.Size = New System.Drawing.Size(42, 21)
        Me.cb_operator.TabIndex = 51
        '
        'ButtonAddCondition
        '
        Me.ButtonAddCondition.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonAddCondition.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonAddCondition.Image = My.Resources.Resources.add
        Me.ButtonAddCondition.Location = New System.Drawing.Point(75, 75)
        Me.ButtonAddCondition.Name = "ButtonAddCondition"
        Me.ButtonAddCondition.Size = New System.Drawing.Size(28, 29)
        Me.ButtonAddCondition.TabIndex = 14
        Me.ButtonAddCondition.UseVisualStyleBackColor = True
        '
        'Label_OrAsValue
        '
        Me.Label_OrAsValue.AutoSize = True
        Me.Label_OrAsValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_OrAsValue.Location = New System.Drawing.Point(0, 89)
        Me.Label_OrAsValue.Name = "Label_OrAsValue"
        Me.Label_OrAsValue.Size = New System.Drawing.Size(69, 13)
        Me.Label_OrAsValue.TabIndex = 16
        Me.Label_OrAsValue.Text = "or as a Value"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(0, 60)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(57, 13)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "as Control:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(0, 47)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 13)
        Me.Label5.TabIndex = 16
        Me.Label5.Text = "Right part"
        '
        'Button1
        '
        Me.Button1.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Button1.Location = New System.Drawing.Point(178, 254)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 58
        Me.Button1.Text = "OK"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'conditions
        '
        Me.AcceptButton = Me.Button1
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Button1
        Me.ClientSize = New System.Drawing.Size(292, 301)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.ListBoxConditions)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.panel_condition)
        Me.Name = "conditions"
        Me.Text = "conditions"
        Me.menu_conditions.ResumeLayout(False)
        Me.panel_condition.ResumeLayout(False)
        Me.panel_condition.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ListBoxConditions As System.Windows.Forms.ListBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents panel_condition As System.Windows.Forms.Panel
    Friend WithEvents ListBoxRightPart As System.Windows.Forms.ListBox
    Friend WithEvents cb_operator As System.Windows.Forms.ComboBox
    Friend WithEvents ButtonAddCondition As System.Windows.Forms.Button
    Friend WithEvents Label_OrAsValue As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents menu_conditions As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DeleteSelectedConditionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
