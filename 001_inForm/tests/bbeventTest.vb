Imports NUnit.Framework

<TestFixture()> Public Class bbeventTest

#Region "Proporties"
	<Test()>
	Public Sub RealName()
		' Declared as Object, so members are late-bound and results need CBool.
		Dim el As Object = New bbevent()
		el.name = "subform_1.superevent"
		Assert.AreEqual("superevent", el.realname)
		el.name = "superevent"
		Assert.AreEqual("superevent", el.realname)
	End Sub

	<Test()>
	Public Sub RealNameXml()
		Dim el As Object = New bbevent()
		el.name = "subform_1.suPer_event"
		' The XML form drops the subform prefix, lowercases and removes underscores: suPer_event
		' becomes superevent.
		Assert.AreEqual("superevent", el.realnamexml)
	End Sub

	<Test()>
	Public Sub RealSubformPrefix()
		Dim el As Object = New bbevent()
		el.name = "subform_1.superevent"
		Assert.AreEqual("subform_1", el.RealSubformPrefix)
		el.name = "superevent"
		' A name without a prefix gives an empty string.
		Assert.AreEqual("", el.RealSubformPrefix)
	End Sub

	<Test()>
	Public Sub IsPredefined()
		Dim el As Object = New bbevent()
		el.name = "subform_1.superevent"
		Assert.IsFalse(CBool(el.IsPredefined))
		el.name = "Form_Save_Event"
		Assert.IsTrue(CBool(el.IsPredefined))

		Assert.IsFalse(bbevent.IsPredefined("subform_1.superevent"))
		Assert.IsTrue(bbevent.IsPredefined("Form_Save_Event"))
	End Sub

	<Test()>
	Public Sub IsPredefinedXml()
		Assert.IsTrue(bbevent.IsPredefinedXml("formloadevent"))
	End Sub
#End Region
End Class
