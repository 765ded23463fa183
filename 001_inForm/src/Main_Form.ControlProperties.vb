' Connects the designer's property panel to the selected control model, current_bbcontrol, so that
' each checkbox, text box or number box edit is written straight into that model, and some edits
' also repaint Table1. Five listing columns each pair a field combo with a caption box; the
' summing and averaging options open only when the chosen field is a Number Box, found by scanning
' Table1's cells by control name. Deleting a control removes every event action that targets it
' and resets any listing column that used it. Option-list editing keeps ListBoxOptions, the
' control's own collection and ComboDefault in step. Handlers that don't test current_bbcontrol
' for Nothing need a control selected before they fire.
Option Explicit On

Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Xml.Serialization
Imports System.Web
Imports System.Drawing.Printing


Imports Ionic.Zip


Imports SplitterTable

Partial Public Class Main_Form
    Inherits Form

#Region "Form Control"

    Public controlpanel As New Panel



    ''' <summary>
    ''' Columns 3, 4 and 5 follow the same pattern, each with its own pair of number boxes: 3 uses
    ''' NumericUpDown6 and 3, 4 uses 4 and 5, and 5 uses 10 and 11. A field that isn't a Number Box
    ''' disables sum and average but leaves their checked state as it is.
    ''' </summary>
    Private Sub listcolumn3_render()

        ' Column 3 keeps a caption the user already typed and only fills in the field name when
        ' the caption is empty, as the other columns do.
        If combo_listcol3.Text <> "" Then
            txt_listcol3.Enabled = True
            If txt_listcol3.Text = "" Then
                txt_listcol3.Text = combo_listcol3.Text
            End If
            If findcontroltypebyname(combo_listcol3.Text) = "Number Box" Then
                chk_sum3.Enabled = True
                chk_avg3.Enabled = True
                NumericUpDown6.Enabled = True
                NumericUpDown3.Enabled = True
            Else
                chk_sum3.Enabled = False
                chk_avg3.Enabled = False
                NumericUpDown6.Enabled = False
                NumericUpDown3.Enabled = False
            End If
        Else
            ' Clearing the caption here raises txt_listcol3's TextChanged, but checkforempty stays
            ' quiet because the combo is already empty.
            txt_listcol3.Enabled = False
            txt_listcol3.Text = ""
            chk_sum3.Enabled = False
            chk_avg3.Enabled = False
            NumericUpDown6.Enabled = False
            NumericUpDown3.Enabled = False
        End If

    End Sub



    ''' <summary>
    ''' Reloads the field list each time the combo gets focus, so the choices match the controls on
    ''' the table at that moment.
    ''' </summary>
    Private Sub combo_listcol4_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles combo_listcol4.GotFocus
        loadlistcolumns(combo_listcol4)
    End Sub
    Private Sub combo_listcol4_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles combo_listcol4.SelectedIndexChanged
        listcolumn4_render()

    End Sub
    ''' <summary>
    ''' Works like listcolumn3_render. If the field is not found on the table, findcontroltypebyname
    ''' returns Nothing, which never equals "Number Box", so the numeric options stay disabled.
    ''' </summary>
    Private Sub listcolumn4_render()

        If combo_listcol4.Text <> "" Then
            txt_listcol4.Enabled = True
            If txt_listcol4.Text = "" Then
                txt_listcol4.Text = combo_listcol4.Text
            End If
            If findcontroltypebyname(combo_listcol4.Text) = "Number Box" Then
                chk_sum4.Enabled = True
                chk_avg4.Enabled = True
                NumericUpDown4.Enabled = True
                NumericUpDown5.Enabled = True
            Else
                chk_sum4.Enabled = False
                chk_avg4.Enabled = False
                NumericUpDown4.Enabled = False
                NumericUpDown5.Enabled = False
            End If
        Else
            txt_listcol4.Enabled = False
            txt_listcol4.Text = ""
            chk_sum4.Enabled = False
            chk_avg4.Enabled = False
            NumericUpDown4.Enabled = False
            NumericUpDown5.Enabled = False

        End If

    End Sub

    ''' <summary>
    ''' Refreshes column 5's field list on every focus, as column 4 does.
    ''' </summary>
    Private Sub combo_listcol5_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles combo_listcol5.GotFocus
        loadlistcolumns(combo_listcol5)

    End Sub
    Private Sub combo_listcol5_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles combo_listcol5.SelectedIndexChanged
        listcolumn5_render()

    End Sub
    Private Sub listcolumn5_render()

        If combo_listcol5.Text <> "" Then
            txt_listcol5.Enabled = True
            If txt_listcol5.Text = "" Then
                txt_listcol5.Text = combo_listcol5.Text
            End If
            If findcontroltypebyname(combo_listcol5.Text) = "Number Box" Then
                chk_sum5.Enabled = True
                chk_avg5.Enabled = True
                NumericUpDown10.Enabled = True
                NumericUpDown11.Enabled = True
            Else
                chk_sum5.Enabled = False
                chk_avg5.Enabled = False
                NumericUpDown10.Enabled = False
                NumericUpDown11.Enabled = False
            End If
        Else
            txt_listcol5.Enabled = False
            txt_listcol5.Text = ""
            chk_sum5.Enabled = False
            chk_avg5.Enabled = False
            NumericUpDown10.Enabled = False
            NumericUpDown11.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Runs on every caption edit. If a field is chosen and the caption is emptied, for example
    ''' column 2 on field "Name" with its caption deleted, the user is warned and the caption
    ''' becomes "Enter Text Here". That assignment raises TextChanged once more, but the text is no
    ''' longer empty, so it does not loop.
    ''' </summary>
    Sub checkforempty(ByVal mycontrol As Control, ByVal mylistcol As ComboBox)
        If mycontrol.Text = "" And mylistcol.Text <> "" Then
            MsgBox("You must have a text entry here.")
            mycontrol.Text = "Enter Text Here"
        End If
    End Sub

    Private Sub txt_listcol1_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txt_listcol1.TextChanged
        checkforempty(txt_listcol1, combo_listcol1)
    End Sub
    Private Sub txt_listcol2_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txt_listcol2.TextChanged
        checkforempty(txt_listcol2, Combo_listcol2)
    End Sub
    Private Sub txt_listcol3_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txt_listcol3.TextChanged
        checkforempty(txt_listcol3, combo_listcol3)
    End Sub
    Private Sub txt_listcol4_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txt_listcol4.TextChanged
        checkforempty(txt_listcol4, combo_listcol4)

    End Sub
    Private Sub txt_listcol5_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txt_listcol5.TextChanged
        checkforempty(txt_listcol5, combo_listcol5)
    End Sub

    'checklogic to remove control; remove all listing information, and remove all action references
    Public Function DeleteControl() As Boolean Handles Table1.DelControl
        ' Both a model and a selected table control must exist, and nothing changes unless the
        ' user confirms. The result is True only after a confirmed deletion, so a False tells the
        ' table to keep the control.
        If ((current_bbcontrol IsNot Nothing) And (selected_bbcontrol IsNot Nothing)) Then
            If (MsgBox("Are you sure you want to delete this control?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes) Then

                ' The control's name is the key used to match both action targets and
                ' listing-column combos, so it is read before anything is cleared.
                Dim reference As String = current_bbcontrol.bbname
                ' remove from the list
                delete_x = current_bbcontrol.arrayx
                ' The grid position is saved in delete_x and delete_y before ClearSelectedControl
                ' runs, so the cell can still be located after the selection is gone.
                delete_y = current_bbcontrol.arrayy

                Dim foundevent As Boolean = False
                For i = 0 To Events_Management.ListBoxEvents.Items.Count - 1

                    Dim x As Integer = Events_Management.ListBoxEvents.Items(i).actions.count


                    ' The actions are indexed from 1. The upper bound of a For loop is fixed when
                    ' the loop starts, so x is reduced by hand and the check above exits once j
                    ' passes the shrunken count.
                    For j = 1 To x
                        If j > x Then Exit For
                        Dim thisaction As bbaction
                        thisaction = CType(Events_Management.ListBoxEvents.Items(i).actions.item(j), bbaction)

                        'get the action that is associated with my control
                        If thisaction.targetcontrol IsNot Nothing Then
                            If thisaction.targetcontrol.ReferenceName = reference Then
                                Events_Management.ListBoxEvents.Items(i).actions.remove(j)
                                x -= 1
                                ' Stepping j back means the next pass reads the same index again,
                                ' which now holds the item that moved down. For example, with
                                ' actions 1..3 and action 1 removed, the old action 2 becomes
                                ' action 1 and is still checked.
                                j -= 1
                                foundevent = True

                            End If
                        End If


                    Next

                Next
                ' One message covers all removed actions, however many events held them.
                If foundevent = True Then
                    MsgBox("You Have Actions Associated with this Control.  These Actions have been deleted.")
                    foundevent = False
                End If


                ' remove all column listing references if necessary
                If Not String.IsNullOrEmpty(reference) Then
                    If combo_listcol1.Text = reference Then
                        MsgBox("You were using this control in Listing Column 1.  This reference shall be removed!")
                        combo_listcol1.SelectedItem = Nothing
                        txt_listcol1.Text = ""
                        Chk_sum1.Checked = False
                        Chk_sum1.Enabled = False
                        chk_avg1.Checked = False
                        chk_avg1.Enabled = False
                        NumericUpDown1.Value = 1
                        NumericUpDown1.Enabled = False
                        NumericUpDown8.Value = 1
                        NumericUpDown8.Enabled = False
                    End If
                    If Combo_listcol2.Text = reference Then
                        MsgBox("You were using this control in Listing Column 2.  This reference shall be removed!")
                        Combo_listcol2.SelectedItem = Nothing
                        txt_listcol2.Text = ""
                        chk_sum2.Checked = False
                        chk_sum2.Enabled = False
                        chk_avg2.Checked = False
                        chk_avg2.Enabled = False
                        NumericUpDown7.Value = 1
                        NumericUpDown7.Enabled = False
                        NumericUpDown2.Value = 1
                        NumericUpDown2.Enabled = False
                    End If
                    If combo_listcol3.Text = reference Then
                        MsgBox("You were using this control in Listing Column 3.  This reference shall be removed!")
                        combo_listcol3.SelectedItem = Nothing
                        txt_listcol3.Text = ""
                        chk_sum3.Checked = False
                        chk_sum3.Enabled = False
                        chk_avg3.Checked = False
                        chk_avg3.Enabled = False
                        NumericUpDown3.Value = 1
                        NumericUpDown3.Enabled = False
                        NumericUpDown6.Value = 1
                        NumericUpDown6.Enabled = False
                    End If
                    If combo_listcol4.Text = reference Then
                        MsgBox("You were using this control in Listing Column 4.  This reference shall be removed!")
                        combo_listcol4.SelectedItem = Nothing
                        txt_listcol4.Text = ""
                        chk_sum4.Checked = False
                        chk_sum4.Enabled = False
                        chk_avg4.Checked = False
                        chk_avg4.Enabled = False
                        NumericUpDown5.Value = 1
                        NumericUpDown5.Enabled = False
                        NumericUpDown4.Value = 1
                        NumericUpDown4.Enabled = False
                    End If
                    If combo_listcol5.Text = reference Then
                        MsgBox("You were using this control in Listing Column 5.  This reference shall be removed!")
                        combo_listcol5.SelectedItem = Nothing
                        txt_listcol5.Text = ""
                        chk_sum5.Checked = False
                        chk_sum5.Enabled = False
                        chk_avg5.Checked = False
                        chk_avg5.Enabled = False
                        NumericUpDown11.Value = 1
                        NumericUpDown11.Enabled = False
                        NumericUpDown10.Value = 1
                        NumericUpDown10.Enabled = False
                    End If

                End If
                ' The table's selection is cleared before the form's own selection, so no cell
                ' still points at the deleted control.
                Table1.ClearSelectedCell()
                ClearSelectedControl(True)
                Return True
            End If

        End If
        Return False
    End Function

    Private Sub chk_allowedit_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chk_allowedit.CheckedChanged
        If current_bbcontrol IsNot Nothing Then

            current_bbcontrol.bballowitemedit = chk_allowedit.Checked

        End If
    End Sub
    Private Sub txt_value_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txt_value.TextChanged
        If current_bbcontrol IsNot Nothing Then
            ' Writes and repaints only when the text really differs, so assigning the same value
            ' does not trigger a needless Table1.Refresh.
            If (Not current_bbcontrol.bbdefaultvalue = txt_value.Text) Then
                current_bbcontrol.bbdefaultvalue = txt_value.Text
                Table1.Refresh()
            End If
        End If
    End Sub
    Private Sub Chk_visible_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Chk_visible.CheckedChanged
        If current_bbcontrol IsNot Nothing Then

            current_bbcontrol.bbvisible = Chk_visible.Checked

        End If
    End Sub
    Private Sub chk_editable_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chk_editable.CheckedChanged
        If current_bbcontrol IsNot Nothing Then
            current_bbcontrol.bbeditable = chk_editable.Checked

        End If
    End Sub


    Private Sub chk_required_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chk_required.CheckedChanged
        If current_bbcontrol IsNot Nothing Then

            current_bbcontrol.bbrequired = chk_required.Checked

        End If
    End Sub
    ''' <summary>
    ''' There is no Nothing check here, so a control must already be selected. Calling the date
    ''' handler afterwards updates the cell straight away to show either the fixed value or the
    ''' profile's placeholder text.
    ''' </summary>
    Private Sub chk_usecurrent_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chk_usecurrent.CheckedChanged

        current_bbcontrol.bbusecurrentdatetime = chk_usecurrent.Checked
        If chk_usecurrent.Checked = True Then
            date_time_value.Enabled = False
        Else
            date_time_value.Enabled = True
        End If
        date_time_value_ValueChanged(sender, e)


    End Sub
    Private Sub date_time_value_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles date_time_value.ValueChanged


        ' Only Date and Time controls react. A Date keeps just the day part, because .Date sets
        ' the time to midnight, while a Time keeps the full value. Either way the text goes into
        ' the selected cell's control so the canvas shows it.
        If current_bbcontrol.bbtype = "Date" Or current_bbcontrol.bbtype = "Time" Then
            If Not current_bbcontrol.bbusecurrentdatetime Then
                If current_bbcontrol.bbtype = "Date" Then
                    current_bbcontrol.bbdatetime = CStr(date_time_value.Value.Date)
                ElseIf current_bbcontrol.bbtype = "Time" Then
                    current_bbcontrol.bbdatetime = CStr(date_time_value.Value)
                End If

                Table1.SelectedCell.Control.Text = current_bbcontrol.bbdatetime
            Else

                ' With "use current" on, the cell shows the profile's default text instead of a
                ' fixed value, and bbdatetime keeps whatever value it had before.
                If current_bbcontrol.bbtype = "Date" Then
                    Table1.SelectedCell.Control.Text = Profile.DateDefaultText
                ElseIf current_bbcontrol.bbtype = "Time" Then
                    Table1.SelectedCell.Control.Text = Profile.TimeDefaultText
                End If
            End If


            Table1.Refresh()
        End If

    End Sub

    Private Sub chk_italic_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chk_italic.CheckedChanged
        If current_bbcontrol IsNot Nothing Then
            current_bbcontrol.bbitalic = chk_italic.Checked
        End If
    End Sub
    Private Sub chk_bold_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chk_bold.CheckedChanged
        If current_bbcontrol IsNot Nothing Then

            current_bbcontrol.bbbold = chk_bold.Checked

        End If
    End Sub
    Private Sub chk_underline_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chk_underline.CheckedChanged
        If current_bbcontrol IsNot Nothing Then

            current_bbcontrol.bbunderline = chk_underline.Checked

        End If
    End Sub
    Private Sub txt_heightval_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txt_heightval.ValueChanged
        If current_bbcontrol IsNot Nothing Then
            current_bbcontrol.bbheight = txt_heightval.Value
        End If
    End Sub
    Private Sub txt_Delay_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txt_Delay.ValueChanged
        If current_bbcontrol IsNot Nothing Then

            ' Convert.ToInt32 on a Decimal rounds to the nearest even integer, so 2.5 becomes 2
            ' and 3.5 becomes 4.
            current_bbcontrol.bbDeley = Convert.ToInt32(txt_Delay.Value)


        End If
    End Sub

    Private Sub txt_length_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txt_length.ValueChanged
        If current_bbcontrol IsNot Nothing Then
            current_bbcontrol.bblength = txt_length.Value
        End If
    End Sub
    Private Sub txt_decimals_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txt_decimals.ValueChanged
        If current_bbcontrol IsNot Nothing Then
            current_bbcontrol.bbdecimals = Convert.ToInt32(txt_decimals.Value)
        End If
    End Sub
    Private Sub txt_label_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txt_label.TextChanged
        ' The Focused test means only a user edit can be refused. If code clears the box while it
        ' doesn't have focus, the else branch runs and stores the empty label. A refused edit
        ' restores the saved label, or the link text for a Text Link, and that restore raises
        ' TextChanged again with non-empty text.
        If txt_label.Text = "" And txt_label.Focused Then
            MsgBox("The text label must not be empty!  If you do not need this text label please delete it.")
            txt_label.Text = current_bbcontrol.bblabel
            If current_bbcontrol.bbtype = "Text Link" Then
                txt_label.Text = current_bbcontrol.bbtextlink
            End If
        Else
            current_bbcontrol.bblabel = txt_label.Text
            ' For a Text Link the label and the link text are kept identical.
            If current_bbcontrol.bbtype = "Text Link" Then
                current_bbcontrol.bbtextlink = txt_label.Text
            End If
        End If
    End Sub
    Private Sub chk_uselast_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chk_uselast.CheckedChanged
        If current_bbcontrol IsNot Nothing Then

            current_bbcontrol.bbuselast = chk_uselast.Checked

        End If
    End Sub
    Private Sub chk_selected_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chk_selected.CheckedChanged
        If current_bbcontrol IsNot Nothing Then

            current_bbcontrol.bbselected = chk_selected.Checked

        End If
    End Sub


    Private Sub combo_uncheck_event_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles combo_uncheck_event.SelectedIndexChanged
        If current_bbcontrol IsNot Nothing Then

            current_bbcontrol.bbonuncheckevent = combo_uncheck_event.Text

        End If
    End Sub

    Private Sub txt_radio_checkbox_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txt_radio_checkbox.TextChanged
        ' Typing the item text overwrites the key, so a key that differs from the text must be
        ' entered after the text.
        txt_selectboxkey.Text = txt_radio_checkbox.Text

    End Sub
    Private Sub Button_addoption_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_addoption.Click

        Dim lastvisible As Integer = ListBoxOptions.SelectedIndex
        Dim foundname As Integer = -1

        ' Both the text and the key are required.
        If txt_radio_checkbox.Text = "" Or txt_selectboxkey.Text = "" Then
            MsgBox("You must populate both the Item Text and Item Key before adding the item.")
            'populate selectionbox name and/or value
        ElseIf (txt_radio_checkbox.Text = "") Then
            MsgBox("You must select a name for the Listbox entry!")
        Else
            ' Looks for an existing item whose string form equals the key. If several match, the
            ' last one wins.
            For i = 0 To ListBoxOptions.Items.Count - 1
                If txt_selectboxkey.Text = ListBoxOptions.Items.Item(i).ToString Then
                    foundname = i
                End If
            Next
            ' A new entry goes into both the list box and the control's own collection. An
            ' existing entry is updated in place for text, key and event, but its allowedit flag
            ' stays as it was.
            If foundname = -1 Then
                Dim newitem As New Combobox_Entry
                newitem.optiontext = txt_radio_checkbox.Text
                newitem.optionkey = txt_selectboxkey.Text
                newitem.onevent = combo_events.Text
                newitem.allowedit = chk_allowedit.Checked
                ListBoxOptions.Items.Add(newitem)
                current_bbcontrol.bbcomboboxcollection.Add(newitem)
            Else
                ListBoxOptions.Items.Item(foundname).optiontext = txt_radio_checkbox.Text
                ListBoxOptions.Items.Item(foundname).optionkey = txt_selectboxkey.Text
                ListBoxOptions.Items.Item(foundname).onevent = combo_events.Text
            End If
            ' Puts back the selection that was active before the add, so the list does not jump.
            ListBoxOptions.SelectedIndex = lastvisible


        End If
        ' Runs even when the add was refused, so ComboDefault always mirrors the current list.
        redrawdefaultoptionscombo()

    End Sub
    Public Sub redrawdefaultoptionscombo()
        ' Clearing Items would lose the combo's text, so the text is saved first and put back
        ' after the items are rebuilt.
        Dim temptext As String = ComboDefault.Text
        ComboDefault.Items.Clear()
        For i = 0 To ListBoxOptions.Items.Count - 1
            ComboDefault.Items.Add(ListBoxOptions.Items.Item(i))
        Next
        ComboDefault.Text = temptext
    End Sub

    'go thru table and get the control and return the object back
    Public Function findcontrol(ByVal x, ByVal y) As panel_combobox
        ' Scans every cell and compares the tag's array position with x and y. If nothing matches,
        ' the result is the tag of the last cell that holds a control, or a fresh panel_combobox
        ' if no cell holds one, so a miss does not come back as Nothing.
        Dim mycontrol As Control
        Dim thisselectcontrol As New panel_combobox
        Dim thiscell As SplitterTable.TableCell
        For i = 0 To Table1.RowsCount - 1
            For j = 0 To Table1.ColsCount - 1
                thiscell = Table1.GetCell(i, j)
                If Not IsNothing(thiscell) Then
                    mycontrol = thiscell.Control

                    If Not IsNothing(mycontrol) Then
                        thisselectcontrol = CType(thiscell.Tag, panel_combobox)
                        If ((thisselectcontrol.arrayx = x) And (thisselectcontrol.arrayy = y)) Then
                            Return thisselectcontrol
                        End If
                    End If

                End If

            Next

        Next
        Return thisselectcontrol

    End Function

    ''' <summary>
    ''' Matches the table control's Name against the given text and returns the type from the cell's
    ''' tag. It returns Nothing when no control has that name.
    ''' </summary>
    Private Function findcontroltypebyname(ByVal instring) As String
        Dim mycontrol As Control
        Dim thisselectcontrol As panel_combobox

        Dim foundcontrol As Boolean = False
        Dim thiscell As SplitterTable.TableCell
        For i = 0 To Table1.RowsCount - 1
            For j = 0 To Table1.ColsCount - 1
                thiscell = Table1.GetCell(i, j)
                If Not IsNothing(thiscell) Then
                    mycontrol = thiscell.Control

                    If Not IsNothing(mycontrol) Then
                        If mycontrol.Name = instring Then

                            foundcontrol = True
                            thisselectcontrol = CType(thiscell.Tag, panel_combobox)
                            Return thisselectcontrol.bbtype

                        End If
                    End If

                End If

            Next

        Next
        Return Nothing
    End Function



    Private tempgroup As String
    Private Sub LinkLabel5_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked
        ' Passes the current group name to form_optiongroups through tempoptiongroup. ShowDialog
        ' blocks here until that dialog closes.
        tempoptiongroup = combo_options.Text
        form_optiongroups.ShowDialog()


    End Sub

    Public Sub New()
        InitializeComponent()
        Lookuptablebinds = New BindingSource(lookuptablecoll, "")
        optiongroups = New ListBox
        Tables = New Dictionary(Of String, SplitterTable.Table)
        ' The first entry in cb_Screens becomes the key for Table1, so that combo needs at least
        ' one item at design time, or Items(0) throws.
        Tables.Add(CStr(cb_Screens.Items(0)), Table1)
    End Sub

    Private Sub ListBox2_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ListBoxOptions.SelectedIndexChanged
        ' The flag stays raised while the fields are filled from the chosen entry, which marks the
        ' combo_events changes as coming from code rather than the user.
        combo_eventsTextFromAppMode = True
        If ListBoxOptions.SelectedIndex > -1 Then
            Dim x As Combobox_Entry = CType(ListBoxOptions.SelectedItem, Combobox_Entry)
            ' The order matters: setting the item text also copies it into the key box, so the
            ' stored key has to be assigned afterwards to win. Setting chk_allowedit also runs its
            ' handler, which writes the value into current_bbcontrol.
            txt_radio_checkbox.Text = x.optiontext
            txt_selectboxkey.Text = x.optionkey
            chk_allowedit.Checked = x.allowedit
            SetEvent(x)
        Else
            combo_events.SelectedItem = Nothing
        End If
        combo_eventsTextFromAppMode = False


    End Sub
    Private Sub SetEvent(ByVal mything As Combobox_Entry)
        ' An empty event or the "-None-" entry both mean no event, shown as an empty selection.
        If String.IsNullOrEmpty(mything.onevent) Or mything.onevent = "-None-" Then
            combo_events.SelectedItem = Nothing
        Else
            combo_events.Text = mything.onevent
        End If


    End Sub

    Private Sub Combo_Event_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Combo_Event.SelectedIndexChanged

        If current_bbcontrol IsNot Nothing Then
            ' Sets the control-level event, which is kept apart from the per-option event held in
            ' each Combobox_Entry.
            current_bbcontrol.bbonevent = Combo_Event.Text

        End If

    End Sub

    Private Sub combo_options_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles combo_options.SelectedIndexChanged
        ' Blank entries are ignored. Any other selection is cast to bbradio and stored on the
        ' selected control, which must not be Nothing.
        If (Not combo_options.SelectedItem Is Nothing) Then
            If (combo_options.SelectedItem.ToString = "") Then
            Else
                current_bbcontrol.bboptiongroup = CType(combo_options.SelectedItem, bbradio)

            End If
        End If

    End Sub

    Private Sub CheckBox9_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckBox9.CheckedChanged
        ' All the submission settings are switched on or off together with CheckBox9.
        If CheckBox9.Checked = False Then
            txt_submitemail.Enabled = False
            chk_ccprompt.Enabled = False
            GroupBox10.Enabled = False
            chk_submitonsave.Enabled = False
            radio_instancedeletable_onsend.Enabled = False
            radio_instancedeltable_aftersend.Enabled = False

        Else
            txt_submitemail.Enabled = True
            chk_ccprompt.Enabled = True
            GroupBox10.Enabled = True
            chk_submitonsave.Enabled = True
            radio_instancedeletable_onsend.Enabled = True
            radio_instancedeltable_aftersend.Enabled = True
        End If
    End Sub

    Private Function validateformxml() As Boolean

        ' Any one of the five listing columns meets the rule that one is required.
        If (combo_listcol1.Text = "" And Combo_listcol2.Text = "" And combo_listcol3.Text = "" And combo_listcol4.Text = "" And combo_listcol5.Text = "") Then
            MsgBox("You Must Select at least One Listing Column from the Appliction Design Page.  Listing Columns are required so that you can view and seach for completed records in your applications.")
            ' Shows the message and returns False, so the caller can stop before writing the form.
            Return False
        End If
        Return True

    End Function


    Private Sub Button7_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button7.Click

        If TextBox1.Text = "" Or TextBox2.Text = "" Then
            MsgBox("You must specify both an email address and the PIN number for the recipient of the form!")
        Else
            ' Each recipient is stored as a single string, with the address and PIN joined by a
            ' tab, so reading it back means splitting on the tab.
            lb_recepients.Items.Add(TextBox1.Text & vbTab & TextBox2.Text)
            TextBox1.Clear()
            TextBox2.Clear()
        End If
    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButton3.Click

        opendialog()



    End Sub
#End Region

    ''' <summary>
    ''' Raised only while ListBox2_SelectedIndexChanged fills the option fields, and False at all
    ''' other times.
    ''' </summary>
    Private combo_eventsTextFromAppMode As Boolean = False

End Class
