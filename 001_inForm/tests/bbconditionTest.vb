Imports NUnit.Framework

<TestFixture()> Public Class bbconditionTest
    <Test()> Public Sub ParseOperator()

        ' Surrounding double quotes are not part of the parsed value, so the text value "123" is
        ' expected as plain 123.
        Dim bbcondition1 As bbcondition = bbcondition.Parse("textbox=""123""")
        ' Parse splits the text at its operator, which may be =, > or <.
        Assert.AreEqual(bbcondition1.[Oper], "=")

        bbcondition1 = bbcondition.Parse("numberbox>123")
        Assert.AreEqual(bbcondition1.[Oper], ">")

        bbcondition1 = bbcondition.Parse("numberbox<123")
        Assert.AreEqual(bbcondition1.[Oper], "<")
    End Sub

    <Test()> Public Sub ParseRightLeftParts()

        Dim bbcondition1 As bbcondition = bbcondition.Parse("textbox=""123""")
        Assert.AreEqual(bbcondition1.targetcontrol.ReferenceName, "textbox")
        ' A reference name of textbox gives the control type "Text Box".
        Assert.AreEqual(bbcondition1.targetcontrol.controltype, "Text Box")
        Assert.AreEqual(bbcondition1.value, "123")

        ' A subform prefix stays in the reference name, so subform1.numberbox is kept whole rather
        ' than cut at the dot.
        bbcondition1 = bbcondition.Parse("subform1.numberbox>123")
        Assert.AreEqual(bbcondition1.targetcontrol.ReferenceName, "subform1.numberbox")
        Assert.AreEqual(bbcondition1.value, "123")

        bbcondition1 = bbcondition.Parse("numberbox<123")
        Assert.AreEqual(bbcondition1.targetcontrol.ReferenceName, "numberbox")
        Assert.AreEqual(bbcondition1.value, "123")
    End Sub

    <Test()> Public Sub DeletingAConditionTakesItOutOfTheEvent()
        DesignerTest.Open("small.mff")
        Dim ev As New bbevent()
        ev.name = "Check"
        ' The condition is stored under the lower-case action name, while the dialog shows "Hide".
        ev.actiontypescondition("hide") = bbcondition.Parse("Client=""x""")
        Dialogs.Events_Management.Ensure(ev)
        Dialogs.Events_Management.ComboBoxSelectAction.SelectedItem = "Hide"
        ' With the event in the dialog and Hide selected, the list shows the event's hide
        ' condition, so index 0 is that condition.
        Dialogs.conditions.draw_conditions()
        Dialogs.conditions.ListBoxConditions.SelectedIndex = 0
        Dialogs.conditions.DeleteSelectedConditionToolStripMenuItem.PerformClick()
        ' Deleting takes the key out of the event's dictionary, so a redraw lists no conditions.
        Assert.IsFalse(ev.actiontypescondition.ContainsKey("hide"))
        Dialogs.conditions.draw_conditions()
        Assert.AreEqual(0, Dialogs.conditions.ListBoxConditions.Items.Count)
    End Sub

End Class
