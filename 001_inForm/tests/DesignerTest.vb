Imports NUnit.Framework
Imports System.IO
Imports System.Xml
Imports System.Drawing.Design
Imports System.Reflection

''' <summary>
''' The designer's own jobs, run on the program's default Main_Form as the program starts it.
''' </summary>
<TestFixture()> Public Class DesignerTest

    ''' <summary>
    ''' Every test works on the program's one default Main_Form, so names, loaded files and settings
    ''' carry from test to test. Profiles are set up only on the first call, while ActiveProfile is
    ''' still Nothing.
    ''' </summary>
    Friend Shared Function Designer() As Main_Form
        Dim f As Main_Form = Global.inForm.My.MyProject.Forms.Main_Form
        If f.ActiveProfile Is Nothing Then f.InitProfiles()
        Return f
    End Function

    ''' <summary>
    ''' Test files are read from a Data folder in the test directory, so DataFile("small.mff") gives
    ''' that folder's small.mff.
    ''' </summary>
    Friend Shared Function DataFile(ByVal name As String) As String
        Return Path.Combine(TestContext.CurrentContext.TestDirectory, "Data", name)
    End Function

    ''' <summary>
    ''' Open loads a data file into the shared designer and returns that same form instance, not a
    ''' new one.
    ''' </summary>
    Friend Shared Function Open(ByVal name As String) As Main_Form
        Dim f As Main_Form = Designer()
        f.LoadFile(True, DataFile(name))
        Return f
    End Function

    ''' <summary>
    ''' Save writes the design through savetofile to a temporary file, reads the file back as XML
    ''' and deletes it. Tests can then query the saved output with XPath and leave no file behind.
    ''' </summary>
    Friend Shared Function Save(ByVal f As Main_Form) As XmlDocument
        Dim fn As String = Path.GetTempFileName()
        f.savetofile(fn)
        Dim doc As New XmlDocument
        doc.Load(fn)
        File.Delete(fn)
        Return doc
    End Function

    ''' <summary>
    ''' Reopen sends the design through a temporary file and loads it back into the same form, so
    ''' only what the file keeps survives.
    ''' </summary>
    Friend Shared Function Reopen(ByVal f As Main_Form) As Main_Form
        Dim fn As String = Path.GetTempFileName()
        f.savetofile(fn)
        f.LoadFile(True, fn)
        File.Delete(fn)
        Return f
    End Function

    ''' <summary>
    ''' Cell walks every row and column for a cell whose tag, a panel_combobox, carries the given
    ''' name. It returns Nothing when no cell matches.
    ''' </summary>
    Friend Shared Function Cell(ByVal f As Main_Form, ByVal name As String) As SplitterTable.TableCell
        For i As Integer = 0 To f.Table1.RowsCount - 1
            For j As Integer = 0 To f.Table1.ColsCount - 1
                Dim c As SplitterTable.TableCell = f.Table1.GetCell(i, j)
                If c IsNot Nothing AndAlso c.Tag IsNot Nothing AndAlso CType(c.Tag, panel_combobox).bbname = name Then Return c
            Next
        Next
        Return Nothing
    End Function

    Friend Shared Sub Drop(ByVal f As Main_Form, ByVal data As Object, ByVal target As SplitterTable.TableCell, ByVal effect As DragDropEffects)
        ' The table lays its cells out when it paints.
        f.Table1.DrawToBitmap(New Bitmap(f.Table1.Width, f.Table1.Height), New Rectangle(0, 0, f.Table1.Width, f.Table1.Height))
        ' The drop point is the middle of the target's width and 5 pixels below its top, turned
        ' into screen coordinates as DragEventArgs expects. A cell at X 100, width 60 and Y 40
        ' gives table point (130, 45).
        Dim pt As Point = f.Table1.PointToScreen(New Point(target.X + target.Width \ 2, target.Y + 5))
        ' The same effect is given as both the allowed and the current effect, so the table treats
        ' the drag as the copy, move or toolbox drop the test asks for, with no keys held.
        Dim args As New DragEventArgs(New DataObject(data), 0, pt.X, pt.Y, effect, effect)
        ' The three protected handlers are invoked in the order a real drag raises them: enter,
        ' then over, then drop.
        For Each stage As String In New String() {"OnDragEnter", "OnDragOver", "OnDragDrop"}
            GetType(SplitterTable.Table).GetMethod(stage, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.Table1, New Object() {args})
        Next
    End Sub

    ''' <summary>
    ''' Click invokes the protected OnClick by reflection, which raises the button's Click handlers
    ''' directly.
    ''' </summary>
    Friend Shared Sub Click(ByVal button As Button)
        ' Button.PerformClick does nothing on a form that is not shown.
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(button, New Object() {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' The built program runs under mono as a separate process with /SaveClose, and must load the
    ''' file, save it and exit within 60 seconds.
    ''' </summary>
    <Test()> Public Sub CommandLineSaveOpensSavesAndExits()
        ' The output path holds a colon, as a drive letter does.
        Dim out As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName() & ":1.mff")
        ' The assembly and data paths are quoted so that spaces survive. The output path follows
        ' the option after a colon, so everything after the first colon, including the later one,
        ' must be taken as the file name.
        Dim start As New ProcessStartInfo("mono", """" & GetType(Main_Form).Assembly.Location & """ """ & DataFile("small.mff") & """ /SaveClose /SaveFileName:" & out)
        start.UseShellExecute = False
        Dim p As Process = Process.Start(start)
        ' WaitForExit returns False on timeout, so a program that hangs fails the test instead of
        ' stalling it.
        Assert.IsTrue(p.WaitForExit(60000), "the program did not exit")
        Dim doc As New XmlDocument
        doc.Load(out)
        ' The saved file must keep the input's profile, form name, required text box and listing
        ' column.
        Assert.AreEqual("BlackBerry Bold", doc.SelectSingleNode("/application/profile").InnerText)
        Assert.AreEqual("Visit", doc.SelectSingleNode("/application/form/name").InnerText)
        Assert.AreEqual("Client", doc.SelectSingleNode("//textbox/name").InnerText)
        Assert.AreEqual("True", doc.SelectSingleNode("//textbox/required").InnerText)
        Assert.AreEqual("Client", doc.SelectSingleNode("//listingcolumns/col1/var").InnerText)
        File.Delete(out)
        ' An option with no colon names no file, so the output goes beside the input.
        start.Arguments = """" & GetType(Main_Form).Assembly.Location & """ """ & DataFile("small.mff") & """ /SaveClose /SaveFileName"
        Assert.IsTrue(Process.Start(start).WaitForExit(60000), "the program did not exit")
        ' With no file named, the output path is the input path with "save" appended, so small.mff
        ' becomes small.mffsave.
        Assert.IsTrue(File.Exists(DataFile("small.mff") & "save"))
        File.Delete(DataFile("small.mff") & "save")
    End Sub

    <Test()> Public Sub NewNamesComeFromTheTypeAndSkipTakenNames()
        Dim f As Main_Form = Designer()
        Dim indexer As New NameIndexer
        ' The indexer checks the shared names list, so it is cleared first to keep names from
        ' earlier tests from moving the numbers.
        f.names.Clear()
        Assert.AreEqual("TextBox1", indexer.GetNewName("Text Box"))
        f.names.Add("TextBox2")
        ' The counter for TextBox is at 1. It steps to 2, finds TextBox2 taken, and stops at 3.
        Assert.AreEqual("TextBox3", indexer.GetNewName("Text Box"))
        ' Each type keeps its own counter under its space-free prefix, so Select Box starts again
        ' at 1.
        Assert.AreEqual("SelectBox1", indexer.GetNewName("Select Box"))
        ' A name built from a type with a space passes checkforillegalcharactersInName unchanged.
        Assert.AreEqual("HorizontalLine1", Main_Form.checkforillegalcharactersInName(indexer.GetNewName("Horizontal Line"), False))
        ' Clear resets only the counters, and names must be cleared as well before numbering
        ' restarts at 1.
        indexer.Clear()
        f.names.Clear()
        Assert.AreEqual("TextBox1", indexer.GetNewName("Text Box"))
    End Sub

    <Test()> Public Sub OpenAndSaveKeepTheDesignAndASecondOpenKeepsTheNames()
        Dim f As Main_Form = Open("full.mff")
        Dim first As XmlDocument = Save(f)
        ' Each named control of the file must appear inside a column of one of the main form's
        ' rows.
        For Each name As String In New String() {"Label1", "Customer", "Qty", "City", "Size", "Picked", "Cash", "Due", "At", "Go", "Link1", "Photo", "Where", "Memo", "Notes"}
            Assert.IsNotNull(first.SelectSingleNode("/application/form/row/column/*[name='" & name & "']"), name)
        Next
        Assert.AreEqual("Extra", first.SelectSingleNode("//subform[name='Page2']/row/column/textbox/name").InnerText)
        Assert.AreEqual("Notes,Page2", first.SelectSingleNode("//event[name='CheckQty']/show").InnerText)
        ' InnerText removes one level of escaping, so the saved condition holds the text already
        ' escaped once more.
        Assert.AreEqual("Qty&gt;5", first.SelectSingleNode("//event[name='CheckQty']/hide/condition").InnerText)
        Assert.AreEqual("Pay", first.SelectSingleNode("//optionradio/optiongroup").InnerText)
        Assert.AreEqual("2", first.SelectSingleNode("//combobox[name='City']/databind/filterorder").InnerText)
        ' XPath positions start at 1, so lookuprow[2] is the second row.
        Assert.AreEqual("Rome", first.SelectSingleNode("//lookuptable[name='Cities']/data/lookuprow[2]/Name").InnerText)
        Assert.AreEqual("Cust", first.SelectSingleNode("//listingcolumns/col1/name").InnerText)
        Assert.AreEqual("down", first.SelectSingleNode("//listingcolumns/col1/sort/order").InnerText)
        Assert.AreEqual("Rec", first.SelectSingleNode("//listingcolumns/col4/name").InnerText)
        Assert.AreEqual("Paid", first.SelectSingleNode("//listingcolumns/col5/name").InnerText)
        Assert.AreEqual("L", first.SelectSingleNode("//combobox[name='Size']/default/key").InnerText)

        ' Loading the same file again into the same form must give exactly the same XML, so
        ' nothing left from the first load may change the output.
        f.LoadFile(True, DataFile("full.mff"))
        Assert.AreEqual(first.OuterXml, Save(f).OuterXml)
    End Sub

    <Test()> Public Sub TheFilesProfileSetsTheGrid()
        Dim f As Main_Form = Open("small.mff")
        Assert.AreEqual("BlackBerry Bold", f.ActiveProfile.DeviceType)
        ' The small file's profile gives a four-column grid.
        Assert.AreEqual(4, f.Table1.ColsCount)
        ' The generic profile keeps the first two columns, and gives a text box its font.
        Using boxes As New MessageBoxes("Yes")
            ' Choosing index 0 switches to the generic profile; it is done inside a MessageBoxes
            ' scope given "Yes".
            f.cb_DeviceChoise.SelectedIndex = 0
        End Using
        Assert.AreEqual(2, f.Table1.ColsCount)
        Assert.AreEqual(10.25F, Cell(f, "Client").Control.Font.Size)
        ' Opening full.mff after the manual switch shows that the file's own profile is applied,
        ' and it also keeps a two-column grid.
        f.LoadFile(True, DataFile("full.mff"))
        Assert.AreEqual("All BlackBerry Devices (Generic)", f.ActiveProfile.DeviceType)
        Assert.AreEqual(2, f.Table1.ColsCount)
    End Sub

    <Test()> Public Sub AToolboxDropPlacesANamedControl()
        Dim f As Main_Form = Open("small.mff")
        Dim target As SplitterTable.TableCell = f.Table1.GetCell(3, 1)
        ' A ToolboxItem for Numberbox stands for a drag from the toolbox.
        Drop(f, New ToolboxItem(GetType(Numberbox)), target, DragDropEffects.All)
        Assert.IsInstanceOf(Of Numberbox)(target.Control)
        Assert.AreEqual("Number Box", CType(target.Tag, panel_combobox).bbtype)
        ' The name is the display type "Number Box" without its space, numbered from 1.
        Assert.AreEqual("NumberBox1", CType(target.Tag, panel_combobox).bbname)
        ' The dropped control also becomes the current control.
        Assert.AreSame(target.Tag, f.current_bbcontrol)
    End Sub

    <Test()> Public Sub MoveAndCopyByDragging()
        Dim f As Main_Form = Open("small.mff")
        Dim source As SplitterTable.TableCell = Cell(f, "Client")
        Dim copyTo As SplitterTable.TableCell = f.Table1.GetCell(4, 1)
        ' A copy takes a fresh name from its type, TextBox1, while properties such as required
        ' come over from the source.
        Drop(f, source, copyTo, DragDropEffects.Copy)
        Dim copy As panel_combobox = CType(copyTo.Tag, panel_combobox)
        Assert.AreEqual("TextBox1", copy.bbname)
        Assert.IsTrue(copy.bbrequired)

        Dim moveTo As SplitterTable.TableCell = f.Table1.GetCell(6, 0)
        ' A move keeps the name and empties the source cell, so Cell then finds Client only at its
        ' new place.
        Drop(f, source, moveTo, DragDropEffects.Move)
        Assert.AreEqual("Client", CType(moveTo.Tag, panel_combobox).bbname)
        Assert.IsNull(source.Control)
        Assert.AreSame(moveTo, Cell(f, "Client"))
    End Sub

    <Test()> Public Sub NewStartsAnEmptyDesign()
        Dim f As Main_Form = Open("full.mff")
        f.loadedfirsttime = False
        ' The menu item first asks whether to save; answering No drops the loaded design.
        Using boxes As New MessageBoxes("No")
            f.ToolStripMenuItem2.PerformClick()
            Assert.AreEqual("Do you wish to save the current application?", boxes.Texts(0))
        End Using
        ' Only the MAIN screen remains, with no controls, names, lookup tables or events left from
        ' full.mff.
        Assert.AreEqual({"MAIN"}, f.cb_Screens.Items.Cast(Of String)().ToArray())
        Assert.AreEqual(0, f.Table1.ControlTags.Count)
        Assert.AreEqual(0, f.names.Count)
        Assert.AreEqual(0, f.lookuptablecoll.Count)
        Assert.IsNull(Dialogs.FindEvent("CheckQty"))
        ' The name box still holds its hint, which is no form name.
        Using boxes As New MessageBoxes()
            ' Validation before saving now fails and shows the form-name message.
            Assert.IsFalse(vaidateb4save())
            Assert.AreEqual("You must first enter a form name to save the form!", boxes.Texts(0))
        End Using
    End Sub

    <Test()> Public Sub EditedPropertiesAreKept()
        Dim f As Main_Form = Open("small.mff")
        ' Selecting the cell ties the property editors to Client, so the edits below change that
        ' control.
        f.Table1.SelectedCell = Cell(f, "Client")
        f.chk_uselast.Checked = True
        f.txt_length.Value = 30
        f.txt_value.Text = "Smith"
        ' The edits reach the saved XML with no separate apply step.
        Dim doc As XmlDocument = Save(f)
        Assert.AreEqual("True", doc.SelectSingleNode("//textbox/last").InnerText)
        Assert.AreEqual("30", doc.SelectSingleNode("//textbox/length").InnerText)
        Assert.AreEqual("Smith", doc.SelectSingleNode("//textbox/default").InnerText)
    End Sub

    <Test()> Public Sub InsertedAndDeletedRowsAreKept()
        Dim f As Main_Form = Open("small.mff")
        Dim rows As Integer = f.Table1.RowsCount
        f.Table1.SelectedCell = Cell(f, "Client")
        ' Inserting a row before Client's first row moves Client to the second row.
        f.AddRowBeforeSelectedToolStripMenuItem.PerformClick()
        Assert.AreEqual(rows + 1, Save(f).SelectNodes("/application/form/row").Count)
        Assert.AreEqual("Client", Save(f).SelectSingleNode("/application/form/row[2]/column/textbox/name").InnerText)
        ' Deleting row 0, the inserted row, with a Yes answer restores the row count and Client's
        ' place.
        Using boxes As New MessageBoxes("Yes")
            f.Table1.SelectedCell = f.Table1.GetCell(0, 0)
            f.DeleteSelectedRowToolStripMenuItem.PerformClick()
        End Using
        Assert.AreEqual(rows, Save(f).SelectNodes("/application/form/row").Count)
        Assert.AreEqual("Client", Save(f).SelectSingleNode("/application/form/row[1]/column/textbox/name").InnerText)
    End Sub

    <Test()> Public Sub RenameFollowsIntoTheListingColumn()
        Dim f As Main_Form = Open("small.mff")
        f.Table1.SelectedCell = Cell(f, "Client")
        ' The typed name holds a double quote.
        f.txt_control_name.Text = "Cust""omer"
        ' The name box drops the quote when it is validated; leaving the cell asks SetName through
        ' CanCellSelect.
        Using boxes As New MessageBoxes()
            GetType(Control).GetMethod("OnValidating", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.txt_control_name, New Object() {New ComponentModel.CancelEventArgs()})
        End Using
        ' Selecting another cell commits the rename.
        f.Table1.SelectedCell = f.Table1.GetCell(5, 0)
        Dim doc As XmlDocument = Save(f)
        Assert.AreEqual("Customer", doc.SelectSingleNode("//textbox/name").InnerText)
        ' The listing column that used the old name now uses the new one.
        Assert.AreEqual("Customer", doc.SelectSingleNode("//listingcolumns/col1/var").InnerText)
    End Sub

End Class
