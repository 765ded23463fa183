Partial Class MyToolBox
    Inherits System.Windows.Forms.UserControl

    Private WithEvents listWindowsForms As System.Windows.Forms.ListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Private tabpanel As System.Windows.Forms.Panel

    Private Sub InitializeComponent()
        Me.listWindowsForms = New System.Windows.Forms.ListBox
        Me.tabpanel = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.tabpanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'listWindowsForms
        '
        Me.listWindowsForms.AllowDrop = True
        Me.listWindowsForms.BackColor = System.Drawing.Color.LightSlateGray
        Me.listWindowsForms.Dock = System.Windows.Forms.DockStyle.Fill
        Me.listWindowsForms.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.listWindowsForms.ItemHeight = 30
        Me.listWindowsForms.Location = New System.Drawing.Point(0, 0)
        Me.listWindowsForms.Name = "listWindowsForms"
        Me.listWindowsForms.Size = New System.Drawing.Size(108, 300)
        Me.listWindowsForms.TabIndex = 0
        '
        'tabpanel
        '
        Me.tabpanel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabpanel.BackColor = System.Drawing.Color.LightSlateGray
        Me.tabpanel.Controls.Add(Me.listWindowsForms)
        Me.tabpanel.Location = New System.Drawing.Point(0, 20)
        Me.tabpanel.Name = "tabpanel"
        Me.tabpanel.Size = New System.Drawing.Size(108, 300)
        Me.tabpanel.TabIndex = 0
        Me.tabpanel.Text = "Windows Forms"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(4, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(46, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Tool Palette"
        '
        'MyToolBox
        '
        Me.BackColor = System.Drawing.SystemColors.ControlDark
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.tabpanel)
        Me.Name = "MyToolBox"
        Me.Size = New System.Drawing.Size(110, 322)
        Me.tabpanel.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
