Imports NUnit.Framework
Imports System.Drawing.Design
Imports System.Xml

''' <summary>
''' Lookup tables and the controls bound to them, kept across a save and a reopen of the form.
''' </summary>
<TestFixture()> Public Class LookupTablesTest

    <Test()> Public Sub ATableIsSortedAndKeptWithItsRows()
        Dim f As Main_Form = DesignerTest.Open("small.mff")
        ' Adding a second table with a name already in the collection returns False.
        Assert.IsTrue(f.lookuptablecoll.addOnlyUnical(New LookupTable("Stock")))
        Assert.IsFalse(f.lookuptablecoll.addOnlyUnical(New LookupTable("Stock")))
        Dim t As LookupTable = f.lookuptablecoll.GetLookuptableByName("Stock")
        t.AddNewColumn("Item")
        t.AddNewColumn("Count")
        t.Table.Rows.Add("nut", "9")
        t.Table.Rows.Add("bolt", "10")
        t.Table.Rows.Add("washer", "2")
        ' Sorting on column 1 must compare numbers and put the highest first: counts 9, 10 and 2
        ' give 10, 9, 2, so bolt comes first and the third row holds 2, whereas a text sort would
        ' put "9" or "2" at one end.
        t.SmartSort(1, True)
        DesignerTest.Reopen(f)
        ' The table is fetched again by name, so the checks read what the reopened form holds.
        Dim kept As LookupTable = f.lookuptablecoll.GetLookuptableByName("Stock")
        Assert.AreEqual(3, kept.Table.Rows.Count)
        Assert.AreEqual("bolt", kept.Table.Rows(0)("Item"))
        Assert.AreEqual("2", kept.Table.Rows(2)("Count"))
        ' A column whose name holds a space sorts as well.
        Dim spaced As New LookupTable("Parts")
        spaced.AddNewColumn("Part Desc")
        spaced.Table.Rows.Add("nut")
        spaced.Table.Rows.Add("bolt")
        spaced.SmartSort(0)
        Assert.AreEqual("bolt", spaced.Table.Rows(0)(0))
    End Sub

    <Test()> Public Sub TheGridKeepsItsPlaceholderLastAndDeletesTheChosenColumnAndRecord()
        Dim f As Main_Form = DesignerTest.Open("full.mff")
        Dim grid As DataGridView = f.DataGridViewLookupTable
        ' The tab is shown, and the grid gets its window.
        Assert.AreNotEqual(IntPtr.Zero, grid.Handle)
        ' The grid shows the table's columns Name and Code, followed by a placeholder column for
        ' adding a new one.
        Assert.AreEqual({"Name", "Code", "Add New Column"}, grid.Columns.Cast(Of DataGridViewColumn)().Select(Function(c) c.HeaderText).ToArray())
        ' The current cell picks the column to remove, here Code, and the placeholder stays last.
        grid.CurrentCell = grid.Rows(0).Cells(1)
        DesignerTest.Click(f.Btn_RemoveSelCol)
        Assert.AreEqual({"Name", "Add New Column"}, grid.Columns.Cast(Of DataGridViewColumn)().Select(Function(c) c.HeaderText).ToArray())
        ' The selection is cleared first so that row 0 is the only record removed; one row, Rome,
        ' is left and is kept in the save.
        grid.ClearSelection()
        grid.Rows(0).Selected = True
        DesignerTest.Click(f.Btn_RemoveSeletedRows)
        Assert.AreEqual(1, f.lookuptablecoll.GetLookuptableByName("Cities").Table.Rows.Count)
        Assert.AreEqual("Rome", DesignerTest.Save(f).SelectSingleNode("//lookuptable[name='Cities']/data/lookuprow/Name").InnerText)
    End Sub

    <Test()> Public Sub SelectingControlsKeepsTheirBindingsAndRemovingATableUnbindsOnlyItsControls()
        Dim f As Main_Form = DesignerTest.Open("full.mff")
        ' A box bound to Cities first, then the check box bound to Shops.
        f.Table1.SelectedCell = DesignerTest.Cell(f, "City")
        f.Table1.SelectedCell = DesignerTest.Cell(f, "Picked")
        Assert.IsTrue(f.ChbIslookuptablebinded.Checked)
        ' After the second selection the check box still carries its own binding to Shops and
        ' Town, in the saved document.
        Dim bind As XmlNode = DesignerTest.Save(f).SelectSingleNode("//chkbox[name='Picked']/databind")
        Assert.AreEqual("Shops", bind("datasource").InnerText)
        Assert.AreEqual("Town", bind("datacolumn").InnerText)
        ' A save leaves no cell selected.
        f.Table1.SelectedCell = DesignerTest.Cell(f, "Picked")
        ' The lookup section is shown so that its remove button acts, and the confirmation box is
        ' answered with Yes.
        DesignerTest.Click(f.BntShowlookupsection)
        Using boxes As New MessageBoxes("Yes")
            DesignerTest.Click(f.BtnRmvLkpTbl)
        End Using
        ' Removing Shops unbinds only the check box; the grid moves to Cities, and the text box
        ' and select box bound to Cities keep their bindings.
        Assert.IsFalse(f.ChbIslookuptablebinded.Checked)
        Assert.AreSame(f.lookuptablecoll.GetLookuptableByName("Cities").Table, f.DataGridViewLookupTable.DataSource)
        Dim doc As XmlDocument = DesignerTest.Save(f)
        Assert.IsNull(doc.SelectSingleNode("//chkbox[name='Picked']/databind"))
        Assert.IsNull(doc.SelectSingleNode("//lookuptable[name='Shops']"))
        Assert.AreEqual(2, doc.SelectNodes("//lookuptable[name='Cities']/data/lookuprow").Count)
        Assert.AreEqual("Cities", doc.SelectSingleNode("//textbox[name='Customer']/databind/datasource").InnerText)
        Assert.AreEqual("Cities", doc.SelectSingleNode("//combobox[name='City']/databind/datasource").InnerText)
    End Sub

    <Test()> Public Sub ASelectBoxIsBoundWithTheFirstFreeFilterOrder()
        Dim f As Main_Form = DesignerTest.Open("full.mff")
        Dim cities As LookupTable = f.lookuptablecoll.GetLookuptableByName("Cities")
        ' Returns the name of the control bound to the table with the given filter order, or
        ' Nothing; in this form only City holds an order, 2.
        Assert.AreEqual("City", f.samefiltercontolname(cities, 2))
        Assert.IsNull(f.samefiltercontolname(cities, 1))
        Assert.IsNull(f.samefiltercontolname(cities, 0))

        ' The box bound before shows its own filter; a newly bound one shows none.
        f.Table1.SelectedCell = DesignerTest.Cell(f, "City")
        Assert.IsTrue(f.ChBLookupCmb.Checked)
        ' The dropped box is named SelectBox1, as the save below shows.
        DesignerTest.Drop(f, New ToolboxItem(GetType(ComboBox)), f.Table1.GetCell(8, 0), DragDropEffects.All)
        f.RdBtnBindLookuptable.Checked = True
        Assert.IsFalse(f.ChBLookupCmb.Checked)
        ' Index -1 means no filter order has been chosen for the new box.
        Assert.AreEqual(-1, f.CmbFilterOrder.SelectedIndex)
        ' Index 1 picks Code, the second column of Cities.
        f.LstbLookupFieldcmb.SelectedIndex = 1
        f.ChBLookupCmb.Checked = True
        Dim doc As XmlDocument = DesignerTest.Save(f)
        Dim bind As XmlNode = doc.SelectSingleNode("//combobox[name='SelectBox1']/databind")
        Assert.AreEqual("Cities", bind("datasource").InnerText)
        Assert.AreEqual("Code", bind("datacolumn").InnerText)
        ' The new box gets order 1, the lowest order from 1 up that no box uses, since City
        ' already holds 2.
        Assert.AreEqual("1", bind("filterorder").InnerText)
        Assert.AreEqual("2", doc.SelectSingleNode("//combobox[name='City']/databind/filterorder").InnerText)
        Assert.AreEqual("Name", doc.SelectSingleNode("//textbox[name='Customer']/databind/datacolumn").InnerText)

        ' Selecting the bound box again shows its binding.
        f.Table1.SelectedCell = DesignerTest.Cell(f, "City")
        Assert.IsTrue(f.RdBtnBindLookuptable.Checked)
        Assert.AreSame(cities, f.Cmb_LookuptbleCmb.SelectedItem)
        ' Order 2 shows at index 1, so the list index is one less than the order.
        Assert.AreEqual(1, f.CmbFilterOrder.SelectedIndex)
    End Sub

End Class
