' The partial Main_Form class wires the screen selector, the email settings and transfer buttons,
' tab switching and the lookup-table editor of the main window. Lookup tables are reached through
' the Lookuptablebinds binding source. That source feeds the table list box and both
' property-panel table combos, and its PositionChanged handler rebuilds DataGridViewLookupTable
' through RebindLookupGrid, which always ends with a read-only "Add New Column" placeholder
' column. Each control placed in a Table1 cell carries a panel_combobox in the cell's Tag holding
' its lookup binding: the table, the field, the bind flag and the filter order. Removing or
' replacing a table or column first scans Table1 so the affected bindings can be cleared. The
' property-panel handlers write their choices into current_bbcontrol.
Imports SplitterTable

Partial Public Class Main_Form
    Inherits System.Windows.Forms.Form

#Region "Screens: Add New/Remove"

    Private Sub DeleteSubformToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ScreenRemove.Click
        ' The screen is named in the prompt, and its name is the key DeleteSubForm is given.
        If MsgBox("Are you sure to delete screen " & cb_Screens.SelectedItem & "?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            bbsubform.DeleteSubForm(CStr(cb_Screens.SelectedItem))
        End If
    End Sub

    Private Sub cb_Screens_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_Screens.SelectedIndexChanged
        Dim nameForm As String = CStr(cb_Screens.SelectedItem)
        ' An empty selection falls back to the main screen, so Tables is always read with a valid
        ' screen name.
        If String.IsNullOrEmpty(nameForm) Then
            nameForm = TreeMainFormText
        End If
        'Reassigns the Main Table for this subform
        If nameForm = TreeMainFormText Then
            Button_ScreenAdd.Enabled = True
            Button_ScreenRemove.Enabled = False
            groupbox_listingcolumns.Visible = True
        Else
            Button_ScreenAdd.Enabled = True
            Button_ScreenRemove.Enabled = True
            groupbox_listingcolumns.Visible = False
        End If
        ' The old layout table is taken out of the group box before Table1 is reassigned, so only
        ' one screen's layout is hosted at a time; Tables must hold an entry for every name in
        ' cb_Screens.
        group_frm_layout.Controls.Remove(Table1)
        Table1 = Tables(nameForm)
        group_frm_layout.Controls.Add(Table1)
        ' The selection is cleared after the swap, because the control selected before may belong
        ' to the screen just hidden.
        set_bbcontrol(Nothing)


        Me.Refresh()
    End Sub
#End Region


#Region "Emails"
    Private Sub chk_smtpusessl_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_smtpusessl.CheckedChanged
        ' The port follows the SSL box, 587 with SSL and 25 without. A port typed by hand is
        ' replaced each time the box is toggled.
        If chk_smtpusessl.Checked Then
            txt_smtpport.Text = CStr(587)
        Else
            txt_smtpport.Text = CStr(25)
        End If
    End Sub

    Private Sub chk_popusessl_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_popusessl.CheckedChanged
        ' The POP port follows the same rule, 995 with SSL and 110 without.
        If chk_popusessl.Checked Then
            txt_popport.Text = CStr(995)
        Else
            txt_popport.Text = CStr(110)
        End If
    End Sub

    Private Sub btn_TestPop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_TestPop.Click
        ' The cursor in use is kept so it can be put back once the test call returns.
        Dim savecur As Cursor = Cursor
        Cursor = Cursors.WaitCursor
        EmailUtilities.poptest()
        Cursor = savecur
    End Sub

    Private Sub btn_SavePop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_SavePop.Click
        ' Both save buttons call the same savesettings, and only the confirmation text differs.
        EmailUtilities.savesettings()
        MsgBox("POP Settings Saved!")
    End Sub

    Private Sub btn_TestSmtp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_TestSmtp.Click
        Dim savecur As Cursor = Cursor
        Cursor = Cursors.WaitCursor
        EmailUtilities.smtptest()
        Cursor = savecur
    End Sub

    Private Sub btn_SaveSmtp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_SaveSmtp.Click
        EmailUtilities.savesettings()
        MsgBox("SMTP Settings Saved!")
    End Sub


#End Region

#Region " Tab Control "

    Private Sub TabControl1_Selected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles TabControl1.Selected
        ' loadsettings runs each time TabPage5 is selected, not only the first time.
        If TabControl1.SelectedTab.Equals(TabPage5) Then
            EmailUtilities.loadsettings()
        End If
        If TabControl1.SelectedTab.Equals(TabPage4) Then
            ' panel_users is a single panel. Adding it to another container re-parents it, so it
            ' moves between TabPage4's GroupBox14 and TabPage3's Recipients as those tabs are
            ' chosen.
            GroupBox14.Controls.Add(panel_users)
        End If
        If TabControl1.SelectedTab.Equals(TabPage3) Then
            Recipients.Controls.Add(panel_users)
        End If
    End Sub

#End Region

#Region " Mail View Configure Forms "

    Private Sub Link_ConfigureEmail1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Link_ConfigureEmail.MouseClick, Link_ConfigureEmail2.MouseClick
        ' Both configure links jump to the email settings tab.
        TabControl1.SelectTab(TabPage5)
    End Sub

    Private Sub btn_ReceiveFromUSB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ReceiveFromUSB.Click

        ' A save dialog is used because the receive step writes to the chosen file. The dialog
        ' restarts in the program folder on every click.
        SaveFileDialog_Csv.InitialDirectory = Application.StartupPath

        ' The application name is used as the default file name only while the dialog has none, so
        ' later clicks offer the last file chosen.
        If String.IsNullOrEmpty(SaveFileDialog_Csv.FileName) Then
            SaveFileDialog_Csv.FileName = txt_formname2.Text
        End If

        If SaveFileDialog_Csv.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim savecur As Cursor = Cursor
            Cursor = Cursors.WaitCursor

            ' The command string picks the transfer direction, and the path and InFormTextBox1
            ' text are passed along unchanged.
            Utilities.datausb("receiveCSV", SaveFileDialog_Csv.FileName, InFormTextBox1.Text)
            Cursor = savecur
        End If

    End Sub

    Private Sub btn_SendToUSB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_SendToUSB.Click

        ' Sending reads an existing CSV, so an open dialog is used, with the same folder and
        ' file-name defaults as receiving.
        OpenFileDialog_Csv.InitialDirectory = Application.StartupPath

        If String.IsNullOrEmpty(OpenFileDialog_Csv.FileName) Then
            OpenFileDialog_Csv.FileName = txt_formname2.Text
        End If

        If OpenFileDialog_Csv.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim savecur As Cursor = Cursor
            Cursor = Cursors.WaitCursor

            Utilities.datausb("sendCSV", OpenFileDialog_Csv.FileName, InFormTextBox1.Text)
            Cursor = savecur
        End If
    End Sub

    Private Sub btn_SendToSMTP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_SendToSMTP.Click

        OpenFileDialog_Csv.InitialDirectory = Application.StartupPath

        If String.IsNullOrEmpty(OpenFileDialog_Csv.FileName) Then
            OpenFileDialog_Csv.FileName = txt_formname2.Text
        End If

        If OpenFileDialog_Csv.ShowDialog = Windows.Forms.DialogResult.OK Then

            Dim savecur As Cursor = Cursor
            Cursor = Cursors.WaitCursor
            ' The chosen CSV path is handed to sendmailsmtp.
            EmailUtilities.sendmailsmtp(OpenFileDialog_Csv.FileName)
            Cursor = savecur

        End If
    End Sub

    Private Sub btn_ReceiveFromSMTP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ReceiveFromSMTP.Click

        SaveFileDialog_Csv.InitialDirectory = Application.StartupPath

        If String.IsNullOrEmpty(SaveFileDialog_Csv.FileName) Then
            SaveFileDialog_Csv.FileName = txt_formname2.Text
        End If

        If SaveFileDialog_Csv.ShowDialog = Windows.Forms.DialogResult.OK Then

            Dim savecur As Cursor = Cursor
            Cursor = Cursors.WaitCursor
            ' The save path is handed to readmails.
            EmailUtilities.readmails(SaveFileDialog_Csv.FileName)
            Cursor = savecur

        End If
    End Sub

#End Region

#Region " Events Management "


    Private Sub link_manageevents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles link_manageevents.Click, linklabel2.Click
        ' Both links open the same modal dialog.
        My.Forms.Events_Management.ShowDialog()
    End Sub

#End Region

    Private Sub txt_formname2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_formname2.TextChanged
        ' All three labels are kept in step with the application name.
        txt_appname1.Text = "Application: " & txt_formname2.Text
        txt_appname2.Text = "Application: " & txt_formname2.Text
        txt_appname3.Text = "Application: " & txt_formname2.Text
    End Sub

    Private Sub TabControl1_KeyDown(ByVal sender As System.Object, ByVal e As KeyEventArgs) Handles TabControl1.KeyDown
        ' KeyDown and KeyUp both copy e.Shift, so IsShiftPressed tracks the Shift key while the
        ' design tab is shown. Keys pressed on other tabs leave it as last set.
        If TabControl1.SelectedTab.Equals(TabPageDesign) Then
            Table1.IsShiftPressed = e.Shift
        End If
    End Sub

    Private Sub TabControl1_KeyUp(ByVal sender As System.Object, ByVal e As KeyEventArgs) Handles TabControl1.KeyUp
        If TabControl1.SelectedTab.Equals(TabPageDesign) Then
            Table1.IsShiftPressed = e.Shift
        End If
    End Sub

    ''' <summary>
    ''' The binding source is shared by the list box and both table combos, and its Current is the
    ''' table the grid edits. It is declared WithEvents so Lookuptablebinds_PositionChanged is
    ''' attached.
    ''' </summary>
    Private WithEvents Lookuptablebinds As BindingSource

    Private Sub BtnAddNewLkpTbl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddNewLkpTbl.Click
        ' The dialog receives the collection and the adding state. On OK the binding is reset so
        ' the list shows the change, and then it moves to the last item, where an appended table
        ' sits.
        Dim DialogLkpTbl As New DialogLookUpTable()
        DialogLkpTbl.LkpTblCollref = lookuptablecoll
        DialogLkpTbl.LkpTblstate = Lookupdialogstate.adding
        If DialogLkpTbl.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ListBoxLkpTbls.DataSource = Lookuptablebinds
            Lookuptablebinds.ResetBindings(False)
            Lookuptablebinds.MoveLast()
        End If
    End Sub

    Private Sub BtnRmvLkpTbl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRmvLkpTbl.Click
        Dim ind As Integer = ListBoxLkpTbls.SelectedIndex
        ListBoxLkpTbls.DataSource = Lookuptablebinds

        ' Current is Nothing when the list is empty, and then nothing is deleted.
        If Lookuptablebinds.Current IsNot Nothing Then

            Dim CurItem As LookupTable = CType(Lookuptablebinds.Current, LookupTable)
            ' Only the screen now shown, Table1, is scanned for controls that use the table.
            If HasLookuptableRelcontrols(CType(Lookuptablebinds.Current, LookupTable)) Then
                If Not (MsgBox("Are you sure you would like to delete this lookup table?  It is being used by controls in your forms,and these controls will no longer retain a lookup configuration?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes) Then
                    Exit Sub
                End If
                ' Bindings are cleared only after the user confirms.
                RemoveLookuptablereltions(CurItem)
            Else
                If Not (MsgBox("Are you sure you would like to delete this lookup table?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes) Then
                    Exit Sub
                End If
            End If
            Lookuptablebinds.RemoveCurrent()
            ' RemoveCurrent changes the current table without always moving the position, so the
            ' grid is rebuilt here for the table now current.
            Lookuptablebinds_PositionChanged(Lookuptablebinds, EventArgs.Empty)

        End If
    End Sub


    ''' <summary>
    ''' The cells are walked row by row, and the first control whose tag names tbl ends the search.
    ''' Empty cells and cells without a control are skipped. A cell that has a control must carry a
    ''' panel_combobox tag, or reading bbLookupTable fails.
    ''' </summary>
    Public Function HasLookuptableRelcontrols(ByVal tbl As LookupTable) As Boolean
        Dim ctrl As System.Windows.Forms.Control
        For Index As Integer = 0 To Table1.RowsCount - 1
            For Index2 As Integer = 0 To Table1.ColsCount - 1
                Dim curcell As TableCell = Table1.GetCell(Index, Index2)
                If curcell IsNot Nothing Then
                    ctrl = curcell.Control
                    Dim tag As panel_combobox = CType(curcell.Tag, panel_combobox)
                    ' tbl.Equals is the receiver, so a tag with no table is simply not a match.
                    If ctrl IsNot Nothing AndAlso tbl.Equals(tag.bbLookupTable) Then
                        Return True
                    End If
                End If
            Next
        Next
        Return False
    End Function

    ''' <summary>
    ''' Every cell on Table1 whose control is bound to tbl is visited, not just the first one.
    ''' </summary>
    Public Sub RemoveLookuptablereltions(ByVal tbl As LookupTable)
        Dim ctrl As System.Windows.Forms.Control
        For Index As Integer = 0 To Table1.RowsCount - 1
            For Index2 As Integer = 0 To Table1.ColsCount - 1
                Dim curcell As TableCell = Table1.GetCell(Index, Index2)
                If curcell IsNot Nothing Then
                    ctrl = curcell.Control
                    Dim tag As panel_combobox = CType(curcell.Tag, panel_combobox)
                    If ctrl IsNot Nothing AndAlso tbl.Equals(tag.bbLookupTable) Then
                        ' For the selected cell the change goes through the binding control that
                        ' the property panel shows for its type: the manual-items radio button of a
                        ' select box, the lookup check box of the others. Other cells only get
                        ' their bind flag cleared.
                        If curcell.Equals(Table1.SelectedCell) Then
                            If tag.bbtype = "Select Box" Then
                                RdBtnManual.Checked = True
                            Else
                                ' Unchecking the box runs ChbIslookuptablebinded_CheckedChanged,
                                ' which calls lkpbindsectiondisable. That clears the flag and
                                ' detaches the panel's lists in one step.
                                ChbIslookuptablebinded.Checked = False
                            End If
                        Else
                            ' Only the flag is cleared here, and the tag keeps its bbLookupTable
                            ' reference.
                            tag.bbIsLookupTableBinded = False
                        End If
                    End If
                End If
            Next
        Next
    End Sub

    Private Sub BtnRnmLkpTbl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRnmLkpTbl.Click
        ' The item to rename is the list's selected item, which is taken to be
        ' Lookuptablebinds.Current because the list is bound to that source. ResetCurrentItem then
        ' refreshes the shown name.
        Dim DialogLkpTbl As New DialogLookUpTable()
        DialogLkpTbl.LkpTblCollref = lookuptablecoll
        DialogLkpTbl.LkpTblstate = Lookupdialogstate.editing
        DialogLkpTbl.ItemForRename = CType(ListBoxLkpTbls.SelectedItem, LookupTable)
        If DialogLkpTbl.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ListBoxLkpTbls.DataSource = Lookuptablebinds
            Lookuptablebinds.ResetCurrentItem()
        End If
    End Sub

    Private Sub ListBoxLkpTbls_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBoxLkpTbls.SelectedIndexChanged, ListBoxLkpTbls.SelectedValueChanged
        ' Both selection events land here. Index -1, meaning an empty list or no selection,
        ' disables the table buttons and the grid block.
        If ListBoxLkpTbls.SelectedIndex > -1 Then
            BtnRnmLkpTbl.Enabled = True
            BtnRmvLkpTbl.Enabled = True
            btn_ImportData.Enabled = True
            TurnOnAllGridButtonsBlock()
        Else
            BtnRnmLkpTbl.Enabled = False
            BtnRmvLkpTbl.Enabled = False
            btn_ImportData.Enabled = False
            TurnOffAllGridButtonsBlock()
        End If
    End Sub

    Private Sub Lookuptablebinds_PositionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Lookuptablebinds.PositionChanged
        ' On Mono a reset raises this at position -1 while the list has items, where Current throws.
        If Lookuptablebinds.Position > -1 AndAlso Lookuptablebinds.Current IsNot Nothing Then
            ' Mono binds a grid again when its window is made, and then puts the data columns
            ' after the placeholder, so the window is made before the first binding.
            Dim gridwindow As IntPtr = DataGridViewLookupTable.Handle
            ' Sorting is switched off after every rebind because the generated columns are new and
            ' sortable again. Ordering is done only through SmartSort in the context menu.
            RebindLookupGrid()
            TurnOffBaseSort()
        End If
    End Sub

    Private Sub DataGridView1_CellPainting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DataGridViewLookupTable.CellPainting
    End Sub

    Private Sub DataGridViewLookupTable_ColumnHeaderMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridViewLookupTable.ColumnHeaderMouseClick
        ' Only the header of the last column, the placeholder, opens the add-column dialog. The
        ' dialog is given the grid's columns.
        If e.ColumnIndex = DataGridViewLookupTable.Columns.Count - 1 Then
            Dim diallookupcol As New DialogLookupColumn
            diallookupcol.cols = DataGridViewLookupTable.Columns
            If diallookupcol.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Dim col As DataGridViewColumn = DataGridViewLookupTable.Columns.Item(DataGridViewLookupTable.Columns.Count - 1)


                ' The column is added to the current LookupTable's data, named by the dialog text,
                ' and not to the grid. The rebind then shows it and puts the placeholder last
                ' again.
                CType(Lookuptablebinds.Current, LookupTable).AddNewColumn(diallookupcol.TextBox1.Text)
                RebindLookupGrid()
                TurnOffBaseSort()

            End If
        End If
    End Sub

    Private Sub Btn_RemoveSeletedRows_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_RemoveSeletedRows.Click, DeleteToolStripMenuItem.Click
        ' The button and the context-menu item share one delete routine.
        DeleteSeletedRows()
    End Sub

    Private Sub Btn_RemoveSelCol_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_RemoveSelCol.Click, RemoveColumnToolStripMenuItem.Click
        DeleteSeletedColumn()

    End Sub


    ''' <summary>
    ''' Binds the grid again to the current table, with columns made anew and the placeholder last.
    ''' The new-record row is taken away meanwhile: Mono's grid fails on a half-added one.
    ''' </summary>
    Private Sub RebindLookupGrid()
        DataGridViewLookupTable.AllowUserToAddRows = False
        ' Unbinding first lets Clear remove every column, the placeholder included, before the new
        ' table's columns are generated. AddNewColumn then appends the placeholder after them.
        DataGridViewLookupTable.DataSource = Nothing
        DataGridViewLookupTable.Columns.Clear()
        ' A current table is required, and every caller checks or relies on one.
        DataGridViewLookupTable.DataSource = CType(Lookuptablebinds.Current, LookupTable).Table
        AddNewColumn()
        ' Mono's grid keeps its mark of a new record begun through the rebinding, though that
        ' record is gone, and would then show the last record as the empty new-record row.
        Dim newRecordBegun As Reflection.FieldInfo = GetType(DataGridView).GetField("new_row_editing", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        If newRecordBegun IsNot Nothing Then newRecordBegun.SetValue(DataGridViewLookupTable, False)
        DataGridViewLookupTable.AllowUserToAddRows = True
    End Sub

    Private Sub AddNewColumn()
        ' The placeholder has no data property, so its cells stay empty. Its white selection
        ' colour keeps a selected cell there from looking highlighted.
        Dim AddNewCol As New DataGridViewColumn(New DataGridViewTextBoxCell)
        AddNewCol.HeaderCell.Style.Font = New Font(Me.Font, FontStyle.Italic)
        AddNewCol.HeaderText = "Add New Column"
        ' The placeholder is read-only and fixed in width, and callers leave it out by testing
        ' ColumnIndex < Columns.Count - 1.
        AddNewCol.ReadOnly = True
        AddNewCol.MinimumWidth = 100
        AddNewCol.Resizable = DataGridViewTriState.[False]
        AddNewCol.DefaultCellStyle.SelectionBackColor = Color.White
        DataGridViewLookupTable.Columns.Add(AddNewCol)
    End Sub

    Private Sub DeleteSeletedRows()
        ' A bound record is deleted, and the grid follows its table; Mono's grid would drop only
        ' its own row. A row with no record behind it is dropped from the grid.
        For Each row As DataGridViewRow In DataGridViewLookupTable.SelectedRows
            If TypeOf row.DataBoundItem Is DataRowView Then
                ' DataRowView.Delete marks the record deleted in the lookup table, and the bound
                ' grid drops its row as it follows the table.
                CType(row.DataBoundItem, DataRowView).Delete()
            Else
                DataGridViewLookupTable.Rows.Remove(row)
            End If
        Next row
    End Sub

    Private Sub DeleteSeletedColumn()
        If DataGridViewLookupTable.SelectedCells.Count > 0 Then
            ' Only the column of the first selected cell is removed, and the placeholder is never
            ' removed.
            If DataGridViewLookupTable.SelectedCells(0).ColumnIndex < DataGridViewLookupTable.Columns.Count - 1 Then

                Dim tbl As LookupTable = CType(Lookuptablebinds.Current, LookupTable)
                ' Grid column i is read as table column i. That holds because RebindLookupGrid
                ' generates the columns in table order and adds the placeholder last.
                Dim filed As String = tbl.Table.Columns(DataGridViewLookupTable.SelectedCells(0).ColumnIndex).ColumnName
                If HasLookupFiledRelcontrols(tbl, filed) Then

                    If Not (MsgBox("Are you sure you would like to delete this lookup column?  It is being used by controls in your forms,and these controls filed will no longer retain a lookup column bindings?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes) Then
                        Exit Sub
                    End If
                    ' The table is checked for control bindings only for this one field. Controls
                    ' bound to other fields of the table keep their bindings.
                    RemoveLookupFiledrereltions(CType(Lookuptablebinds.Current, LookupTable), filed)

                End If

                ' The column is removed by index from the LookupTable, and the rebind rebuilds the
                ' grid and its placeholder.
                CType(Lookuptablebinds.Current, LookupTable).RemoveColumn(DataGridViewLookupTable.SelectedCells(0).ColumnIndex)
                RebindLookupGrid()

            End If
        End If
    End Sub

    ''' <summary>
    ''' Works like HasLookuptableRelcontrols but also requires the tag's field name to match filed.
    ''' A tag with no field never matches.
    ''' </summary>
    Public Function HasLookupFiledRelcontrols(ByVal tbl As LookupTable, ByVal filed As String) As Boolean
        Dim ctrl As System.Windows.Forms.Control
        For Index As Integer = 0 To Table1.RowsCount - 1
            For Index2 As Integer = 0 To Table1.ColsCount - 1
                Dim curcell As TableCell = Table1.GetCell(Index, Index2)
                If curcell IsNot Nothing Then
                    ctrl = curcell.Control
                    Dim tag As panel_combobox = CType(curcell.Tag, panel_combobox)
                    If ctrl IsNot Nothing AndAlso tbl.Equals(tag.bbLookupTable) AndAlso filed.Equals(tag.bbLookupTableFiled) Then
                        Return True
                    End If
                End If
            Next
        Next
        Return False
    End Function

    ''' <summary>
    ''' The name of a control bound to tbl with this filter order, or Nothing. Order 0 is no filter
    ''' and is never taken.
    ''' </summary>
    Public Function samefiltercontolname(ByVal tbl As LookupTable, ByVal order As Integer) As String
        If order = 0 Then Return Nothing
        ' The first match in row-by-row order is returned, and it can be the control being edited
        ' if it already holds this order.
        For Index As Integer = 0 To Table1.RowsCount - 1
            For Index2 As Integer = 0 To Table1.ColsCount - 1
                Dim curcell As TableCell = Table1.GetCell(Index, Index2)
                If curcell IsNot Nothing AndAlso curcell.Control IsNot Nothing Then
                    Dim tag As panel_combobox = CType(curcell.Tag, panel_combobox)
                    If tbl.Equals(tag.bbLookupTable) AndAlso tag.bbLookupTableFilter = order Then
                        Return tag.bbname
                    End If
                End If
            Next
        Next
        Return Nothing
    End Function

    Public Sub RemoveLookupFiledrereltions(ByVal tbl As LookupTable, ByVal filed As String)
        Dim ctrl As System.Windows.Forms.Control
        For Index As Integer = 0 To Table1.RowsCount - 1
            For Index2 As Integer = 0 To Table1.ColsCount - 1
                Dim curcell As TableCell = Table1.GetCell(Index, Index2)
                If curcell IsNot Nothing Then
                    ctrl = curcell.Control
                    Dim tag As panel_combobox = CType(curcell.Tag, panel_combobox)
                    If ctrl IsNot Nothing AndAlso tbl.Equals(tag.bbLookupTable) AndAlso filed.Equals(tag.bbLookupTableFiled) Then
                        ' For the selected cell both field lists in the panel are cleared. Their
                        ' change handlers write nothing while SelectedValue is Nothing, so only
                        ' the next line changes the tag.
                        If curcell.Equals(Table1.SelectedCell) Then
                            LstbLookupFieldcmb.SelectedIndex = -1
                            LstbLookupFiled.SelectedIndex = -1
                        End If
                        ' Only the field is dropped, and the control stays bound to the table.
                        tag.bbLookupTableFiled = Nothing
                    End If
                End If
            Next
        Next
    End Sub

    Private Sub TurnOffBaseSort()
        For Each Col As DataGridViewColumn In DataGridViewLookupTable.Columns
            ' Clicking a header no longer sorts, so a header click is left to the add-column check
            ' and to SmartSort.
            Col.SortMode = DataGridViewColumnSortMode.NotSortable
        Next
    End Sub


    Private Sub TurnOffAllGridButtonsBlock()
        ' With no tables left, PositionChanged has nothing to rebind, so the grid is emptied here
        ' instead of showing the removed table.
        If lookuptablecoll.Count < 1 Then
            DataGridViewLookupTable.DataSource = Nothing
            DataGridViewLookupTable.Columns.Clear()
        End If
        GroupBox15.Enabled = False
    End Sub
    Private Sub TurnOnAllGridButtonsBlock()
        GroupBox15.Enabled = True
    End Sub

    Private Sub AscendingToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AscendingToolStripMenuItem.Click
        If DataGridViewLookupTable.CurrentCell IsNot Nothing Then
            If DataGridViewLookupTable.CurrentCell.ColumnIndex < DataGridViewLookupTable.Columns.Count - 1 Then
                ' The second argument is False for ascending and True for descending. The
                ' placeholder column is never sorted.
                CType(Lookuptablebinds.Current, LookupTable).SmartSort(DataGridViewLookupTable.CurrentCell.ColumnIndex, False)
            End If
        End If

    End Sub


    Private Sub DescendingToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DescendingToolStripMenuItem.Click
        If DataGridViewLookupTable.CurrentCell IsNot Nothing Then
            If DataGridViewLookupTable.CurrentCell.ColumnIndex < DataGridViewLookupTable.Columns.Count - 1 Then
                CType(Lookuptablebinds.Current, LookupTable).SmartSort(DataGridViewLookupTable.CurrentCell.ColumnIndex, True)
            End If
        End If

    End Sub


    Private Sub ContextMenuStripLookuptable_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStripLookuptable.Opening
        ' Both sort items start disabled and are enabled only when the current cell lies in a data
        ' column.
        AscendingToolStripMenuItem.Enabled = False
        DescendingToolStripMenuItem.Enabled = False
        If DataGridViewLookupTable.CurrentCell IsNot Nothing Then
            If DataGridViewLookupTable.CurrentCell.ColumnIndex < DataGridViewLookupTable.Columns.Count - 1 Then
                AscendingToolStripMenuItem.Enabled = True
                DescendingToolStripMenuItem.Enabled = True
            End If
        End If
    End Sub


    Private Sub DataGridViewLookupTable_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewLookupTable.SelectionChanged
        ' The delete label reads singular for one selected row and plural for more.
        If DataGridViewLookupTable.SelectedRows.Count > 0 Then
            Btn_RemoveSeletedRows.Enabled = True
            DeleteToolStripMenuItem.Enabled = True
            If DataGridViewLookupTable.SelectedRows.Count = 1 Then
                Label_RemoveSeletedRows.Text = "Delete Selected Record"
                DeleteToolStripMenuItem.Text = "Delete Selected Record"
            Else
                Label_RemoveSeletedRows.Text = "Delete Selected Records"
                DeleteToolStripMenuItem.Text = "Delete Selected Records"
            End If
        Else
            Btn_RemoveSeletedRows.Enabled = False
            DeleteToolStripMenuItem.Enabled = False
        End If

        If DataGridViewLookupTable.CurrentCell IsNot Nothing Then
            ' Column removal needs a current cell in a data column, never the placeholder.
            If DataGridViewLookupTable.CurrentCell.ColumnIndex < DataGridViewLookupTable.Columns.Count - 1 Then
                Btn_RemoveSelCol.Enabled = True
                RemoveColumnToolStripMenuItem.Enabled = True
            Else
                Btn_RemoveSelCol.Enabled = False
                RemoveColumnToolStripMenuItem.Enabled = False
            End If
        Else
            Btn_RemoveSelCol.Enabled = False
            RemoveColumnToolStripMenuItem.Enabled = False
        End If
    End Sub

    Private Sub btn_ImportData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ImportData.Click, ImportDataToolStripMenuItem.Click
        If OpenFileDialogImportData.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim diallkpimpdata As New DialogImportData
            ' The import dialog gets an ImportDataManager opened on the chosen file, and the file
            ' path appears in its title.
            diallkpimpdata.acm = New ImportDataManager(OpenFileDialogImportData.FileName)
            diallkpimpdata.Text = "Importing data from """ & OpenFileDialogImportData.FileName & """"
            If diallkpimpdata.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Dim CurItem As LookupTable = CType(Lookuptablebinds.Current, LookupTable)
                ' Importing replaces the current table's data and structure, so any control
                ' bindings to it are cleared once the user agrees.
                If HasLookuptableRelcontrols(CType(Lookuptablebinds.Current, LookupTable)) Then
                    If Not (MsgBox("During Import data old table data and structure will be deleted . It is being used by controls in your forms,and these controls will no longer retain a lookup configuration.Are you sure you would like to continue?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes) Then
                        Exit Sub
                    End If
                    RemoveLookuptablereltions(CurItem)
                End If

                ' The grid is rebuilt only when FillDataTable reports success, and otherwise it
                ' keeps its old columns.
                If Lookuptablebinds.Current IsNot Nothing AndAlso diallkpimpdata.acm.FillDataTable(CType(Lookuptablebinds.Current, LookupTable).Table) Then
                    RebindLookupGrid()
                End If
            End If
        End If
    End Sub

    Private Sub ChbIslookuptablebinded_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChbIslookuptablebinded.CheckedChanged
        ' With no tables, the box is unchecked again. That re-enters this handler, which takes the
        ' disable branch, and the outer call then disables the section a second time.
        If ChbIslookuptablebinded.Checked And Lookuptablebinds.Count < 1 Then
            MsgBox("No Any lookup table.In first you must add lookup table!", MsgBoxStyle.Exclamation)
            ChbIslookuptablebinded.Checked = False
        End If
        If ChbIslookuptablebinded.Checked Then
            lkpbindsectionenable()
        Else
            lkpbindsectiondisable()
        End If
    End Sub


    Private Sub lkpbindsectiondisable()
        ' current_bbcontrol must be set, because this writes to it without a check.
        current_bbcontrol.bbIsLookupTableBinded = False
        CmbLookuptable.DataSource = Nothing
        LstbLookupFiled.DataSource = Nothing
        LstbLookupFiled.Enabled = False
        CmbLookuptable.Enabled = False
        BntShowlookupsection.Enabled = False
    End Sub
    Private Sub lkpbindsectionenable()
        current_bbcontrol.bbIsLookupTableBinded = True
        ' The table combo shares Lookuptablebinds, so it starts on the binding source's current
        ' table.
        CmbLookuptable.DataSource = Lookuptablebinds
        LstbLookupFiled.Enabled = True
        CmbLookuptable.Enabled = True
        BntShowlookupsection.Enabled = True
        CmbLookuptable.DisplayMember = "Name"
    End Sub

    Private Sub CmbLookuptable_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbLookuptable.SelectedValueChanged
        ' Only a real LookupTable value is acted on, which skips the moments while the data source
        ' is being swapped.
        If TypeOf CmbLookuptable.SelectedValue Is LookupTable Then
            ShowLookupFields(CmbLookuptable, LstbLookupFiled)
            ' A freshly bound list box selects its first column. For example, picking a table
            ' whose columns are Code and Name stores Code until another field is picked.
            If LstbLookupFiled.SelectedValue IsNot Nothing AndAlso current_bbcontrol IsNot Nothing Then
                ' The column name is stored, not the DataColumn, and it is read back by name in
                ' CmbLookuptableBindWithCell.
                current_bbcontrol.bbLookupTableFiled = CType(LstbLookupFiled.SelectedValue, DataColumn).ColumnName
            End If
            If current_bbcontrol IsNot Nothing Then
                current_bbcontrol.bbLookupTable = CType(CmbLookuptable.SelectedValue, LookupTable)
            End If
        End If
    End Sub


    Private Sub LstbLookupFiled_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LstbLookupFiled.SelectedIndexChanged
        If LstbLookupFiled.SelectedValue IsNot Nothing AndAlso current_bbcontrol IsNot Nothing Then
            current_bbcontrol.bbLookupTableFiled = CType(LstbLookupFiled.SelectedValue, DataColumn).ColumnName
        End If
    End Sub

    ''' <summary>
    ''' Lists the columns of the lookup table chosen in tables. A table without columns gets no field
    ''' list at all, rather than an empty one.
    ''' </summary>
    Private Sub ShowLookupFields(ByVal tables As ComboBox, ByVal fields As ListBox)
        ' The caller must have checked that SelectedValue is a LookupTable, because the cast is
        ' unchecked.
        If CType(tables.SelectedValue, LookupTable).Table.Columns.Count = 0 Then
            fields.DataSource = Nothing
        Else
            ' The BindingSource wraps the column collection with an empty DataMember, so the items
            ' are DataColumn objects, which the field handlers cast.
            fields.DataSource = New BindingSource(CType(tables.SelectedValue, LookupTable).Table.Columns, "")
            fields.DisplayMember = "ColumnName"
        End If
    End Sub

    Public Sub CmbLookuptableBindWithCell(ByVal selvalue As LookupTable, ByVal Filed As String)
        ' Loads a cell's saved binding into the panel. Selecting the table raises
        ' CmbLookuptable_SelectedValueChanged, which may first store the list's first field on
        ' current_bbcontrol.
        CmbLookuptable.DataSource = Lookuptablebinds
        CmbLookuptable.DisplayMember = "Name"
        CmbLookuptable.SelectedItem = selvalue
        If TypeOf CmbLookuptable.SelectedValue Is LookupTable Then
            ShowLookupFields(CmbLookuptable, LstbLookupFiled)
        End If
        If Filed IsNot Nothing AndAlso Filed.Length > 0 Then
            ' Selecting the saved field by name raises the field handler, which writes it back
            ' over the first field stored a moment ago.
            LstbLookupFiled.SelectedItem = selvalue.Table.Columns(Filed)
        End If
    End Sub


    Public Sub CmbLookuptableBindWithCellCmb(ByVal selvalue As LookupTable, ByVal Filed As String, ByVal filterorder As Integer)
        Cmb_LookuptbleCmb.DataSource = Lookuptablebinds
        Cmb_LookuptbleCmb.DisplayMember = "Name"
        Cmb_LookuptbleCmb.SelectedItem = selvalue
        ' The field list is filled by Cmb_LookuptbleCmb_SelectedValueChanged when the table
        ' selection changes, and then the saved field is picked by name.
        If Filed IsNot Nothing AndAlso Filed.Length > 0 Then
            LstbLookupFieldcmb.SelectedItem = selvalue.Table.Columns(Filed)
        End If
        ' Order 0 means no filter, which gives an unchecked box and index -1. Order 2 checks the
        ' box and selects index 1.
        ChBLookupCmb.Checked = filterorder > 0
        CmbFilterOrder.SelectedIndex = filterorder - 1
    End Sub

    Private Sub RdBtnBindLookuptable_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdBtnBindLookuptable.CheckedChanged
        ' With no tables, the choice falls back to manual items, and that change re-enters this
        ' handler with the bind option unchecked.
        If RdBtnBindLookuptable.Checked And Lookuptablebinds.Count < 1 Then
            MsgBox("No Any lookup table.In first you must add lookup table!", MsgBoxStyle.Exclamation)
            RdBtnManual.Checked = True
        End If
        PnlComboBinding.Visible = RdBtnBindLookuptable.Checked
        ' The bind flag follows the radio button directly, so switching to manual unbinds the
        ' selected control.
        If current_bbcontrol IsNot Nothing Then current_bbcontrol.bbIsLookupTableBinded = RdBtnBindLookuptable.Checked
        If RdBtnBindLookuptable.Checked Then
            Cmb_LookuptbleCmb.DataSource = Lookuptablebinds
            Cmb_LookuptbleCmb.DisplayMember = "Name"
        Else
            ' Manual mode detaches both lists, so no stale table or field stays shown.
            Cmb_LookuptbleCmb.DataSource = Nothing
            LstbLookupFieldcmb.DataSource = Nothing
        End If
    End Sub

    Private Sub Cmb_LookuptbleCmb_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cmb_LookuptbleCmb.SelectedValueChanged
        If TypeOf Cmb_LookuptbleCmb.SelectedValue Is LookupTable Then
            ShowLookupFields(Cmb_LookuptbleCmb, LstbLookupFieldcmb)
            ' The table is stored only while the control is bound, so merely filling the combo
            ' never binds a control.
            If current_bbcontrol IsNot Nothing AndAlso current_bbcontrol.bbIsLookupTableBinded Then
                current_bbcontrol.bbLookupTable = CType(Cmb_LookuptbleCmb.SelectedValue, LookupTable)
                ' The filter shown is this control's own, which a new binding or table resets.
                ChBLookupCmb.Checked = current_bbcontrol.bbIsFilterSelected
                ' The combo index is the order minus 1, so order 0 shows no selection.
                CmbFilterOrder.SelectedIndex = current_bbcontrol.bbLookupTableFilter - 1
                ' Running the field handler stores the field now selected in the new list, so the
                ' control never keeps a field from the previous table.
                LstbLookupFieldcmb_SelectedIndexChanged(sender, e)
            End If
        End If
    End Sub

    Private Sub LstbLookupFieldcmb_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LstbLookupFieldcmb.SelectedIndexChanged
        If LstbLookupFieldcmb.SelectedValue IsNot Nothing AndAlso current_bbcontrol IsNot Nothing AndAlso current_bbcontrol.bbIsLookupTableBinded Then
            current_bbcontrol.bbLookupTableFiled = CType(LstbLookupFieldcmb.SelectedValue, DataColumn).ColumnName
        End If
    End Sub

    Private Sub ChBLookupCmb_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChBLookupCmb.CheckedChanged
        If current_bbcontrol IsNot Nothing AndAlso current_bbcontrol.bbIsLookupTableBinded Then
            ' The flag is written before the combo is refreshed, so the combo shows the order the
            ' control holds after that change.
            current_bbcontrol.bbIsFilterSelected = ChBLookupCmb.Checked
            CmbFilterOrder.SelectedIndex = current_bbcontrol.bbLookupTableFilter - 1
        End If
        ' The order combo is usable only while filtering is checked, bound or not.
        CmbFilterOrder.Enabled = ChBLookupCmb.Checked
    End Sub

    Private Sub CmbFilterOrder_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbFilterOrder.SelectedIndexChanged
        If CmbFilterOrder.SelectedIndex > -1 AndAlso current_bbcontrol IsNot Nothing AndAlso current_bbcontrol.bbIsLookupTableBinded Then
            ' A refused order leaves the old one, which the combo then shows again.
            current_bbcontrol.bbLookupTableFilter = CmbFilterOrder.SelectedIndex + 1
            CmbFilterOrder.SelectedIndex = current_bbcontrol.bbLookupTableFilter - 1
        End If
    End Sub

    Private Sub BntShowlookupsection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BntShowlookupsection.Click, Btn_lookuptablecmb.Click
        If current_bbcontrol IsNot Nothing AndAlso current_bbcontrol.bbLookupTable IsNot Nothing Then
            ' Moving the binding source to the control's table raises PositionChanged, so the list
            ' and grid show that table when its tab opens.
            Lookuptablebinds.Position = Lookuptablebinds.IndexOf(current_bbcontrol.bbLookupTable)
        End If
        TabControl1.SelectTab(TabPageLookupTables)
    End Sub

    Private Sub RdBtnManual_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdBtnManual.CheckedChanged
        ' The manual-items panel is shown only while the manual option is checked.
        pnl_manualbind.Visible = RdBtnManual.Checked
    End Sub
End Class
