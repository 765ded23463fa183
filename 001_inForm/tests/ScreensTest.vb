Imports NUnit.Framework
Imports System.Drawing.Design

''' <summary>
''' Screens and option groups, kept across a save and a reopen of the form.
''' </summary>
<TestFixture()> Public Class ScreensTest

    <Test()> Public Sub AScreenIsKeptWithItsControls()
        Dim f As Main_Form = DesignerTest.Open("small.mff")
        ' The check box dropped next goes onto Page3, where the checks below find it once Page3 is
        ' selected.
        bbsubform.AddSubForm("Page3", True)
        DesignerTest.Drop(f, New ToolboxItem(GetType(CheckBox)), f.Table1.GetCell(1, 1), DragDropEffects.All)
        DesignerTest.Reopen(f)
        Assert.IsTrue(f.cb_Screens.Items.Contains("Page3"))
        ' Selecting the screen shows its controls, so the cell can be found by name.
        f.cb_Screens.SelectedItem = "Page3"
        Assert.AreEqual("Check Box", CType(DesignerTest.Cell(f, "CheckBox1").Tag, panel_combobox).bbtype)
        ' Adding a screen also gives it a load event, which deleting the screen removes.
        Assert.IsNotNull(Dialogs.FindEvent("Page3.Form_Load_Event"))

        bbsubform.DeleteSubForm("Page3")
        DesignerTest.Reopen(f)
        Assert.IsFalse(f.cb_Screens.Items.Contains("Page3"))
        Assert.IsNull(Dialogs.FindEvent("Page3.Form_Load_Event"))
    End Sub

    <Test()> Public Sub AnOptionGroupIsKeptWithItsRadioButton()
        Dim f As Main_Form = DesignerTest.Open("small.mff")
        ' A button clicks only while its dialog is shown.
        Dialogs.form_optiongroups.Show()
        ' TextBox1 holds the group's name and TextBox2 its default value; after the two clicks the
        ' group is the first item of ListBox1.
        Dialogs.form_optiongroups.TextBox1.Text = "Size"
        Dialogs.form_optiongroups.TextBox2.Text = "M"
        Dialogs.form_optiongroups.Button1.PerformClick()
        Dialogs.form_optiongroups.Button3.PerformClick()
        DesignerTest.Drop(f, New ToolboxItem(GetType(RadioButton)), f.Table1.GetCell(2, 1), DragDropEffects.All)
        ' Index 1 binds the new radio button to the Size group, as the reopened button shows.
        f.combo_options.SelectedIndex = 1
        DesignerTest.Reopen(f)
        Dim radio As panel_combobox = CType(DesignerTest.Cell(f, "RadioButton1").Tag, panel_combobox)
        Assert.AreEqual("Size", radio.bboptiongroup.text)
        Dim group As bbradio = CType(Dialogs.form_optiongroups.ListBox1.Items(0), bbradio)
        Assert.AreEqual("Size", group.text)
        Assert.AreEqual("M", group.defaultvalue)
    End Sub

    <Test()> Public Sub ARadioButtonWithoutAGroupOnAScreenStopsTheSaveAndTheSend()
        Dim f As Main_Form = DesignerTest.Open("small.mff")
        Dim fn As String = IO.Path.GetTempFileName()
        ' A good save is made first, so the refused save below can be shown to leave the file
        ' untouched.
        Assert.IsTrue(f.savetofile(fn))
        Dim saved As String = IO.File.ReadAllText(fn)
        bbsubform.AddSubForm("Page3", True)
        DesignerTest.Drop(f, New ToolboxItem(GetType(RadioButton)), f.Table1.GetCell(1, 1), DragDropEffects.All)
        ' The radio button has no group, so both savetofile and generateformxml refuse it, each
        ' showing one box that is answered with OK; generateformxml returns "STOP".
        Using boxes As New MessageBoxes()
            Assert.IsFalse(f.savetofile(fn))
            Assert.AreEqual("STOP", FileUtilities.generateformxml(""))
            Assert.AreEqual(2, boxes.Texts.Count, String.Join("|", boxes.Texts))
        End Using
        Assert.AreEqual(saved, IO.File.ReadAllText(fn))
        IO.File.Delete(fn)
        ' Page3 is removed so that it does not stay behind for the other tests.
        bbsubform.DeleteSubForm("Page3")
    End Sub

End Class
