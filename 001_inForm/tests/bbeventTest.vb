' Tests how bbevent derives names and predefined-event checks from its name, then runs one round
' trip through the Events_Management dialog. That round trip adds an event with a conditioned Hide
' action, tries to add a Show action with no control picked, types a quoted value, saves and
' reopens the form, and checks that the event and its condition came back. The Dialogs module
' returns the default form instances, so state set on Events_Management in one step is what later
' steps and FindEvent read.
Imports NUnit.Framework

<TestFixture()> Public Class bbeventTest

#Region "Proporties"
	<Test()>
	Public Sub RealName()
		' Declared As Object, so member calls are late bound; realname keeps only the part after
		' the subform prefix.
		Dim el As Object = New bbevent()
		el.name = "subform_1.superevent"
		Assert.AreEqual("superevent", el.realname)
		el.name = "superevent"
		Assert.AreEqual("superevent", el.realname)
	End Sub

	<Test()>
	Public Sub RealNameXml()
		Dim el As Object = New bbevent()
		' realnamexml also lowercases and drops underscores, so "subform_1.suPer_event" gives
		' "superevent".
		el.name = "subform_1.suPer_event"
		Assert.AreEqual("superevent", el.realnamexml)
	End Sub

	<Test()>
	Public Sub RealSubformPrefix()
		Dim el As Object = New bbevent()
		el.name = "subform_1.superevent"
		Assert.AreEqual("subform_1", el.RealSubformPrefix)
		el.name = "superevent"
		Assert.AreEqual("", el.RealSubformPrefix)
	End Sub

	<Test()>
	Public Sub IsPredefined()
		Dim el As Object = New bbevent()
		el.name = "subform_1.superevent"
		Assert.IsFalse(CBool(el.IsPredefined))
		el.name = "Form_Save_Event"
		Assert.IsTrue(CBool(el.IsPredefined))

		' IsPredefined can also be called as a shared function that takes the name directly.
		Assert.IsFalse(bbevent.IsPredefined("subform_1.superevent"))
		Assert.IsTrue(bbevent.IsPredefined("Form_Save_Event"))
	End Sub

	<Test()>
	Public Sub IsPredefinedXml()
		Assert.IsTrue(bbevent.IsPredefinedXml("formloadevent"))
	End Sub
#End Region

	<Test()>
	Public Sub AnEventWithAConditionedActionIsKeptAcrossSaveAndReopen()
		Dim f As Main_Form = DesignerTest.Open("small.mff")
		Dim ev As New bbevent()
		ev.name = "Check"
		Dim hide As New bbaction()
		hide.type = "Hide"
		hide.targetcontrol = New control_and_type("Text Box", "Client", Nothing)
		ev.actions.Add(hide)
		ev.actiontypescondition("hide") = bbcondition.Parse("Client=""x""")
		Dialogs.Events_Management.Ensure(ev)
		' A Show with no control picked is not added, and a quote typed as a value is taken out.
		Dialogs.Events_Management.ComboBoxSelectAction.Text = "Show"
		Dialogs.Events_Management.ListBoxControls.SelectedIndex = -1
		Using boxes As New MessageBoxes()
			DesignerTest.Click(Dialogs.Events_Management.ButtonActionCreate)
			Dialogs.Events_Management.cb_value.Text = "a""b"
			' If the count is wrong, the joined message texts appear in the failure output.
			Assert.AreEqual(2, boxes.Texts.Count, String.Join("|", boxes.Texts))
		End Using
		' Only the Hide action is left, which shows that the Show action was refused.
		Assert.AreEqual(1, ev.actions.Count)
		Assert.AreEqual("ab", Dialogs.Events_Management.cb_value.Text)
		DesignerTest.Reopen(f)
		Dim kept As bbevent = Dialogs.FindEvent("Check")
		Assert.AreEqual("Hide: Client", kept.actions(1).ToString())
		Assert.AreEqual("Client=""x""", kept.actiontypescondition("hide").ToString())
	End Sub
End Class

''' <summary>
''' The dialogs' default instances, as the program shows them.
''' </summary>
Friend Module Dialogs
	Friend Function Events_Management() As Events_Management
		Return Global.inForm.My.MyProject.Forms.Events_Management
	End Function

	Friend Function conditions() As conditions
		Return Global.inForm.My.MyProject.Forms.conditions
	End Function

	Friend Function form_optiongroups() As form_optiongroups
		Return Global.inForm.My.MyProject.Forms.form_optiongroups
	End Function

	''' <summary>
	''' Scans the list box items in order and returns the first one whose name matches exactly, or
	''' Nothing if none does.
	''' </summary>
	Friend Function FindEvent(ByVal name As String) As bbevent
		For Each one As bbevent In Events_Management().ListBoxEvents.Items
			If one.name = name Then Return one
		Next
		Return Nothing
	End Function
End Module
