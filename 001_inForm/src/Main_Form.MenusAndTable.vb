' Handles the main designer window's events: text boxes that clear their placeholder text on
' focus, menu commands for new, open, save and exit, editing the option list of the selected
' control, renaming controls, sending the application by email or over USB, and row, column and
' cell commands on the layout table. Most handlers share form-level state: current_bbcontrol is
' the control being edited, names holds the names already in use, Table1 is the main screen's
' layout, and loadedfirsttime decides whether closing or starting over asks to save first. SetName
' guards cell selection and focus changes so that a control never keeps an empty or duplicate
' name.
Imports System.Web
Imports System.Drawing.Printing
Imports SplitterTable

Partial Public Class Main_Form
   Inherits System.Windows.Forms.Form
   
   ''' <summary>
   ''' The box is cleared only while it holds exactly the placeholder that initializenew writes, so
   ''' an address the user typed is kept.
   ''' </summary>
   Private Sub txt_submitemail_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_submitemail.GotFocus
      If txt_submitemail.Text = "Enter Submission Email" Then
         txt_submitemail.Clear()
      End If
   End Sub
   Private Sub txt_submitemail_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_submitemail.TextChanged
      If txt_submitemail.Text <> "" Then
         If InStr(txt_submitemail.Text, ";") > 0 And txt_submitemail.Focus Then
            MsgBox("Warning: Only one email address can be used in the submit feature")
            txt_submitemail.Text = Replace(txt_submitemail.Text, ";", "")
         End If
         If InStr(txt_submitemail.Text, ",") > 0 And txt_submitemail.Focus Then
            MsgBox("Warning: Only one email address can be used in the submit feature")
            txt_submitemail.Text = Replace(txt_submitemail.Text, ",", "")
         End If
         If InStr(txt_submitemail.Text, " ") > 0 And txt_submitemail.Focus Then
            MsgBox("Warning: Only one email address can be used in the submit feature")
            txt_submitemail.Text = Replace(txt_submitemail.Text, " ", "")
         End If
      End If

   End Sub
   Private Sub lb_recepients_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lb_recepients.SelectedIndexChanged
      ' Passes the chosen recipient and the values of TextBox1 and TextBox2 to
      ' EmailUtilities.GetPin_Email on every selection change.
      EmailUtilities.GetPin_Email(lb_recepients.SelectedItem, TextBox1.Text, TextBox2.Text)
   End Sub
   Private Sub txt_formname_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_formname2.GotFocus
      ' Must match the placeholder set in initializenew, or the hint text stays in the box when it
      ' gets focus.
      If txt_formname2.Text = "Enter Application Name Here" Then
         txt_formname2.Clear()
      End If
   End Sub
   Private Sub txt_type_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_type.GotFocus
      ' Same rule as above, for the category placeholder.
      If txt_type.Text = "Enter Category Here" Then
         txt_type.Clear()
      End If
   End Sub
   Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
      initializenew()
   End Sub
   ''' <summary>
   ''' Resets the designer to one empty main screen. It offers to save first, then clears every
   ''' control, collection and list that describes the current application.
   ''' </summary>
   Private Sub initializenew()

      ' The path is emptied before the save prompt, so savedialog runs with no current file path.
      savefilepath = ""

      ' Only a designer whose application has not yet been marked as loaded asks to save.
      ' Answering No discards the current work.
      If loadedfirsttime = False Then
         If MsgBox("Do you wish to save the current application?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            savedialog()
         Else
         End If
      End If
      chk_useemail.Checked = False

      radio_instancedeletable_always.Checked = True
      radio_instancedeletable_onsend.Enabled = False
      radio_instancedeltable_aftersend.Enabled = False
      txt_radio_checkbox.Text = ""
      txt_selectboxkey.Text = ""
      CloseToolStripMenuItem1.Enabled = True
      RadioButton4.Checked = True
      radio_deletable.Checked = True
      txt_submitemail.Text = "Enter Submission Email"
      txt_submitemail.Enabled = False
      ToolStripButton5.Enabled = True
      TabControl1.Visible = True
      radio_mmddyyyy.Checked = True
      txt_formname2.Text = "Enter Application Name Here"
      txt_type.Text = "Enter Category Here"
      CheckBox9.Checked = False
      chk_allowrename.Checked = False
      ' The screen list is rebuilt with only the main screen, and Tables maps that screen's name
      ' back to Table1. The map must be cleared before the entry is added again, or Add fails on
      ' the duplicate key.
      cb_Screens.Items.Clear()
      cb_Screens.Items.Add(TreeMainFormText)
      cb_Screens.SelectedIndex = 0
      Table1.Clear()
      Tables.Clear()
      Tables.Add(TreeMainFormText, Table1)
      ' Both name registries are emptied so that SetName does not reject names that belonged to
      ' the discarded application.
      cNameIndexes.Clear()
      names.Clear()
      ActiveProfile.AplyProfile(Table1)
      hideall()
      loadingcontrol = False
      ' Marks the new application as unsaved, so the next New or close asks to save again.
      loadedfirsttime = False
      combo_listcol1.Items.Clear()
      Combo_listcol2.Items.Clear()
      combo_listcol3.Items.Clear()
      combo_listcol4.Items.Clear()
      combo_listcol5.Items.Clear()
      ' Listing columns are emptied, so Button14 refuses to send until the user picks one again.
      combo_listcol1.Text = Nothing
      Combo_listcol2.Text = Nothing
      combo_listcol3.Text = Nothing
      combo_listcol4.Text = Nothing
      combo_listcol5.Text = Nothing
      txt_listcol1.Text = ""
      txt_listcol2.Text = ""
      txt_listcol3.Text = ""
      txt_listcol4.Text = ""
      txt_listcol5.Text = ""
      With Events_Management
         .ListBoxEvents.Items.Clear()
         .ListBoxActionsAssigned.Items.Clear()
         .ListBoxControls.Items.Clear()
         .ListBoxFieldChooser.Items.Clear()
         .tb_value.Clear()
         .cb_value.Items.Clear()
      End With
      With form_optiongroups
         .ListBox1.Items.Clear()
      End With
      chk_allowedit.Checked = True
      Chk_sum1.Enabled = False
      chk_sum2.Enabled = False
      chk_sum3.Enabled = False
      chk_sum4.Enabled = False
      chk_sum5.Enabled = False
      chk_avg1.Enabled = False
      chk_avg2.Enabled = False
      chk_avg3.Enabled = False
      chk_avg4.Enabled = False
      chk_avg5.Enabled = False
      lb_recepients.Items.Clear()
      TextBox1.Clear()
      listcolumn1_render()
      listcolumn2_render()
      listcolumn3_render()
      listcolumn4_render()
      listcolumn5_render()
      lookuptablecoll.Clear()
      ' The list box is bound again after the lookup table collection is cleared, and
      ' ResetBindings(True) makes it reread both the items and their metadata.
      ListBoxLkpTbls.DataSource = Lookuptablebinds
      Lookuptablebinds.ResetBindings(True)

      ' Runs last, after the event lists of Events_Management have been cleared above.
      Events_Management.RefreshEventCombos()
   End Sub
   Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
      initializenew()
   End Sub
   Private Sub CloseToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseToolStripMenuItem1.Click

      savedialog()
   End Sub
   Private Sub OpenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripMenuItem.Click
      opendialog()
   End Sub
   Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
      ' SelectedIndex is -1 when nothing is selected, and the button then does nothing.
      If lb_recepients.SelectedIndex > -1 Then
         lb_recepients.Items.Remove(lb_recepients.Items(lb_recepients.SelectedIndex))
      End If
   End Sub
   'the close
   Private Sub Main_Form_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
      ' Ends the whole application, so other open windows such as the about box do not keep the
      ' process running.
      System.Windows.Forms.Application.Exit()
   End Sub
   Private Sub Main_Form_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
      ' The Cancel answer sets e.Cancel, which keeps the window open. Yes saves first and then
      ' lets the close go ahead.
      If loadedfirsttime = False Then

         Select Case MsgBox("Would you like to save your current application?", MsgBoxStyle.YesNoCancel)
            Case MsgBoxResult.Yes
               savedialog()
            Case MsgBoxResult.No
            Case MsgBoxResult.Cancel
               e.Cancel = True
         End Select

      Else
      End If
   End Sub
   Private Sub CloseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseToolStripMenuItem.Click
      ' Application.Exit still raises FormClosing on this window, so the save prompt above still
      ' appears and can cancel the exit.
      System.Windows.Forms.Application.Exit()
   End Sub
   Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
      ' Removes the selected option from both the list box and the selected control's option
      ' collection, and clears the default first if the removed option was the default.
      If ListBoxOptions.SelectedIndex > -1 Then
         If ListBoxOptions.SelectedItem.ToString = ComboDefault.Text Then
            MsgBox("Note: You have chosen to delete the default item. You may select a new one if you wish")
            ComboDefault.SelectedItem = Nothing
         End If
         ' bbcomboboxcollection is indexed from 1, so the loop runs from 1 to Count. Only the
         ' first entry whose text matches is removed.
         For i = 1 To current_bbcontrol.bbcomboboxcollection.Count
            If current_bbcontrol.bbcomboboxcollection.Item(i).ToString = ListBoxOptions.SelectedItem.ToString Then
               current_bbcontrol.bbcomboboxcollection.Remove(i)
               Exit For
            End If
         Next
         ListBoxOptions.Items.Remove(ListBoxOptions.SelectedItem)
         txt_radio_checkbox.Text = ""
         redrawdefaultoptionscombo()
      End If
   End Sub
   ''' <summary>
   ''' Returns the name with the listed characters removed. When at least one of them is present,
   ''' spaces also become underscores. Example: "a.b c" becomes "ab_c". Passing Message as False
   ''' cleans the name without showing a box.
   ''' </summary>
   Shared Function checkforillegalcharactersInName(ByVal s As String, Optional ByVal Message As Boolean = True) As Object
      If s.IndexOfAny("<>,.=&#'" & Chr(34)) <> -1 Then

         If Message Then
            MsgBox("The following characters are illegal: <, > ,(comma), (dot), =, &, #, (quotes), (space)")
         End If
         s = Replace(s, "<", "")
         s = Replace(s, "'", "")
         s = Replace(s, ">", "")
         s = Replace(s, ",", "")
         s = Replace(s, ".", "")
         s = Replace(s, "=", "")
         s = Replace(s, "&", "")
         s = Replace(s, "#", "")
         s = Replace(s, Chr(34), "")
         s = Replace(s, " ", "_")
      End If
      Return s
   End Function
   ''' <summary>
   ''' Cleans a control's text in place. Unlike the name version, it allows dots and keeps spaces,
   ''' and it always shows the warning when it changes the text.
   ''' </summary>
   Shared Sub checkforillegalcharacters(ByVal mytextbox As Control)

      Dim mys As String = mytextbox.Text
      If mys.IndexOfAny("<>,=&#'" & Chr(34)) <> -1 Then
         MsgBox("The following characters are illegal: <, > ,(comma), =, &, #, (quotes)")
         mys = Replace(mys, "<", "")
         mys = Replace(mys, "'", "")
         mys = Replace(mys, ">", "")
         mys = Replace(mys, ",", "")
         mys = Replace(mys, "=", "")
         mys = Replace(mys, "&", "")
         mys = Replace(mys, "#", "")
         mys = Replace(mys, Chr(34), "")
         mytextbox.Text = mys
      End If
   End Sub
   Private Sub combo_events_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combo_events.SelectedIndexChanged
      ' combo_eventsTextFromAppMode is True while code, not the user, is setting the combo. This
      ' handler then skips the prompt.
      If combo_eventsTextFromAppMode = False And ListBoxOptions.SelectedItem IsNot Nothing And combo_events.SelectedItem IsNot Nothing Then
         If MsgBox("Do you want to change event of the selected option?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ' The selected option takes the combo's text as its event.
            Dim tmp As Combobox_Entry = ListBoxOptions.SelectedItem
            tmp.onevent = combo_events.Text
         Else
            ' On No the flag is raised around SetEvent, so any selection change SetEvent makes is
            ' ignored here instead of asking again.
            combo_eventsTextFromAppMode = True
            SetEvent(ListBoxOptions.SelectedItem)
            combo_eventsTextFromAppMode = False
         End If
      End If
   End Sub
   Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
      Dim si As Int16
      With ListBoxOptions
         'Make sure an item is selected.
         If .SelectedIndex < 0 Then : Exit Sub : End If
         'Retrieve the 2-byte numeric index of the selected item.
         si = CShort(.SelectedIndex)
         'Item Can't Move Up higher than the top of the list.
         If si = 0 Then : Exit Sub : End If
         'Save The String Of the selected item for when it is 
         'pushed back down
         Dim temp = .Items(.SelectedIndex) 'As Object 
         'Remove the item from the list.
         .Items.RemoveAt(si) ' Remove the selected item.
         ' Example: with A, B, C and B selected (si = 1), B is removed and inserted at 0, giving
         ' B, A, C with B still selected.
         .Items.Insert(si - 1, temp) ' Add the selected item.
         .SetSelected(si - 1, True) ' Make it still selected.
         ' Writing the item back at its new index refreshes its displayed text.
         .Items(.SelectedIndex) = temp
      End With

      'now rearange collection
      current_bbcontrol.bbcomboboxcollection.Clear()
      ' The option collection is rebuilt from the list box's order, so the output order matches
      ' what the user sees.
      For i = 0 To ListBoxOptions.Items.Count - 1
         current_bbcontrol.bbcomboboxcollection.Add(ListBoxOptions.Items(i))
      Next
      ' Selects the moved item again after the collection has been rebuilt.
      ListBoxOptions.SetSelected(si - 1, True)
   End Sub
   Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
      Dim si As Int16
      With ListBoxOptions
         'Make sure an item is selected.
         If .SelectedIndex < 0 Then : Exit Sub : End If

         'Retrieve the 2-byte numeric index of the selected item.
         si = CShort(.SelectedIndex)

         'Get index of last item.
         If si = .Items.Count - 1 Then : Exit Sub : End If

         'Save The String Of the selected item for when it is pulled back up.
         Dim temp = .Items(.SelectedIndex) 'As Object 

         'Remove The selected item and re-add it at 1 index down.
         .Items.RemoveAt(si)
         ' Example: with A, B, C and B selected (si = 1), B is inserted at 2, giving A, C, B. The
         ' last item cannot move down, which the check above prevents.
         .Items.Insert(si + 1, temp)
         .SetSelected(si + 1, True) ' Re-select current item.

         .Items(.SelectedIndex) = temp
      End With
      'now rearange collection
      current_bbcontrol.bbcomboboxcollection.Clear()
      For i = 0 To ListBoxOptions.Items.Count - 1
         current_bbcontrol.bbcomboboxcollection.Add(ListBoxOptions.Items(i))
      Next
      ' Selects the moved item again after the collection has been rebuilt.
      ListBoxOptions.SetSelected(si + 1, True)
   End Sub
   Private Sub ComboDefault_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboDefault.SelectedIndexChanged
      Dim tempcombobox_entry As New Combobox_Entry
      ' Exactly the entries whose optionkey equals the combo's text are marked as default. When
      ' none match, every entry ends up non-default while bbdefaultvalue still takes the combo
      ' text.
      For i = 1 To current_bbcontrol.bbcomboboxcollection.Count
         tempcombobox_entry = current_bbcontrol.bbcomboboxcollection.Item(i)
         If tempcombobox_entry.optionkey = ComboDefault.Text Then
            tempcombobox_entry.isdefault = True
         Else
            tempcombobox_entry.isdefault = False
         End If
      Next
      current_bbcontrol.bbdefaultvalue = ComboDefault.Text
   End Sub


   Private Sub linklabel3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles linklabel3.Click

      ' An application name is required before validateformxml runs.
      If txt_formname2.Text = "" Then
         MsgBox("You Must First Choose A Name for Your Application")
      Else


         If validateformxml() = True Then
            ' The checked radio button chooses what is mailed: the form with its lookup tables,
            ' the form alone, or the lookup tables alone. The last branch covers the case where
            ' none is checked.
            If RadBtnFrmLkptbl.Checked = True Then
               EmailUtilities.sendmailsmtp(EmailUtilities.filesendmode.FormAndLookuptables)
            ElseIf RadBtnFrm.Checked = True Then
               EmailUtilities.sendmailsmtp(EmailUtilities.filesendmode.Form)
            ElseIf RadBtnLkptbl.Checked = True Then
               EmailUtilities.sendmailsmtp(EmailUtilities.filesendmode.Lookuptables)
            Else
               EmailUtilities.sendmailsmtp("")
            End If
         End If
      End If
   End Sub

   Private Sub AboutMFormToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutMFormToolStripMenuItem.Click
      ' Each click opens a new, non-modal about box.
      Dim f1 As New AboutBox1

      f1.Show()
   End Sub
   Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
      ' Starts the loader from the startup folder and returns at once, since Wait is False.
      Shell(Application.StartupPath & "\javaloader.exe -usb load RIMDB.cod", AppWinStyle.NormalFocus, False)
   End Sub
   Private Sub ContentsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UsersGuideToolStripMenuItem.Click
      ' The path is written with backslashes and then converted to the platform's separator. On
      ' Unix, for example, each "\" becomes "/".
      Dim guide As String = (Application.StartupPath & "\Documents\inForm_User's_Guide_V1.0.10.pdf").Replace("\"c, IO.Path.DirectorySeparatorChar)
      ' Mono opens no document through the shell, so there the desktop's opener is asked for it.
      If Environment.OSVersion.Platform = PlatformID.Unix Then
         ' The quotes keep a startup path that contains spaces as one argument.
         System.Diagnostics.Process.Start("xdg-open", """" & guide & """")
      Else
         System.Diagnostics.Process.Start(guide)
      End If
   End Sub
   Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click

      ' InStr returns 0 when there is no "@", and the placeholder text has none either. The
      ' address is only required when the submit feature (CheckBox9) is on.
      If InStr(txt_submitemail.Text, "@") < 1 Then
         If CheckBox9.Checked Then
            MsgBox("You must choose a valid email address if you are using the 'submit to' feature.")
            Exit Sub
         End If
      End If


      If txt_formname2.Text = "" Then
         MsgBox("You Must First Choose A Name for Your Application")

      Else
         ' Any one of the five listing columns passes.
         If (combo_listcol1.Text = "" And Combo_listcol2.Text = "" And combo_listcol3.Text = "" And combo_listcol4.Text = "" And combo_listcol5.Text = "") Then
            MsgBox("You Must Select at least One Listing Column from the Application Design Page.  Listing Columns are required so that you can view and seach for completed records in your applications.")
         Else
            ' The form with its lookup tables sends the form first and then the tables. Every case
            ' except lookup-only sends the form alone, including when no radio button is checked.
            If RadBtnFrmLkptbl.Checked Then
               Utilities.sendformusb()
               Utilities.sendlookupusb()
            ElseIf RadBtnLkptbl.Checked Then
               Utilities.sendlookupusb()
            Else
               Utilities.sendformusb()
            End If
         End If


      End If
   End Sub
   Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
      ' Ignored when no control is selected.
      If Not current_bbcontrol Is Nothing Then
         current_bbcontrol.bbincludeinoutput = CheckBox1.Checked
      End If
   End Sub

    Private Sub chk_useemail_CheckedChanged(sender As Object, e As EventArgs) Handles chk_useemail.CheckedChanged
        ' The whole email group follows this checkbox.
        GroupBox8.Enabled = chk_useemail.Checked
    End Sub

    Private Sub AddRowToEndToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Table1.AddRows(1)
    End Sub
    Private Sub AddRowAfterSelectedToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddRowAfterSelectedToolStripMenuItem.Click
        Table1.AddRowAfterSelected()
    End Sub
    Private Sub AddRowBeforeSelectedToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddRowBeforeSelectedToolStripMenuItem.Click
        Table1.AddRowBeforeSelected()
    End Sub
    Private Sub AddColToEndToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Table1.AddCols(1)
    End Sub
    Private Sub AddColAfterSelectedToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddColAfterSelectedToolStripMenuItem.Click
        Table1.AddColAfterSelected()
    End Sub
    Private Sub AddColBeforeSelectedToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddColBeforeSelectedToolStripMenuItem.Click
        Table1.AddColBeforeSelected()
    End Sub
    Private Sub DeleteSelectedRowToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteSelectedRowToolStripMenuItem.Click
        ' After the row is gone, ClearSelectedControl drops the selection and releases the
        ' selected control's name from names.
        If MsgBox("Are you sure you want to delete every control in the selected row?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Table1.DeleteSelectedRow()
            ClearSelectedControl()
        End If
    End Sub
    Private Sub DeleteSelectedColToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteSelectedColToolStripMenuItem.Click
        If MsgBox("Are you sure you want to delete every control in the selected column?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Table1.DeleteSelectedCol()
            ClearSelectedControl()
        End If
    End Sub
    Private Sub DeleteSelectedControlToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteSelectedControlToolStripMenuItem.Click
        DeleteControl()
    End Sub
    ''' <summary>
    ''' Deselects the current control. When nameRemove is True, its name is also taken out of names
    ''' so it can be reused. The name is read before set_bbcontrol(Nothing) runs, since it comes
    ''' from current_bbcontrol.
    ''' </summary>
    Private Sub ClearSelectedControl(Optional ByVal nameRemove As Boolean = True)
        Dim old_name As String = Nothing
        If nameRemove And current_bbcontrol IsNot Nothing Then
            old_name = current_bbcontrol.bbname
        End If
        set_bbcontrol(Nothing)
        If old_name IsNot Nothing Then
            names.Remove(old_name)
        End If
    End Sub
    Private Sub DeleteCellToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteCellToolStripMenuItem.Click
        ' When the cell holds a control, it must first be deleted through DeleteControl, and a
        ' False result leaves the cell in place.
        If current_bbcontrol IsNot Nothing Or selected_bbcontrol IsNot Nothing Then
            If Not DeleteControl() Then
                Exit Sub
            End If
        End If

        Table1.DeleteSelectedCell()
    End Sub
    Private Sub ContextMenuStrip1_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        ' The menu does not open while the typed control name is invalid. Its delete entry is only
        ' enabled while a control is selected.
        e.Cancel = Not SetName()
        DeleteSelectedControlToolStripMenuItem.Enabled = Not IsNothing(current_bbcontrol)
    End Sub
    Private Sub txt_control_name_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_control_name.Validated
        ' Runs only after the Validating handler below has accepted the name.
        If current_bbcontrol IsNot Nothing Then
            current_bbcontrol.bbname = txt_control_name.Text
        End If
    End Sub
    Private Sub txt_control_name_TextChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt_control_name.Validating
        ' A rejected name cancels validation, which keeps focus in the name box until the name is
        ' changed.
        e.Cancel = Not SetName()
    End Sub

    ''' <summary>
    ''' Copies the source cell's settings into the panel_combobox stored in the target cell's Tag.
    ''' meloadedyet is set first, before any property is assigned.
    ''' </summary>
    Private Sub CopyCell(toCell As SplitterTable.TableCell, sourceTag As Object) Handles Table1.CopyCell
        Dim toTableData As panel_combobox = toCell.Tag
        toTableData.meloadedyet = True
        Dim fromTableData As panel_combobox = sourceTag

        toTableData.bbname = fromTableData.bbname
        toTableData.bbtype = fromTableData.bbtype
        toTableData.bbdatetime = fromTableData.bbdatetime
        toTableData.bbdefaultvalue = fromTableData.bbdefaultvalue
        toTableData.bblength = fromTableData.bblength
        toTableData.bbheight = fromTableData.bbheight
        toTableData.bbbold = fromTableData.bbbold
        toTableData.bbincludeinoutput = fromTableData.bbincludeinoutput
        toTableData.bbcellwidth = fromTableData.bbcellwidth
        toTableData.bblabel = fromTableData.bblabel
        toTableData.bbtextlink = fromTableData.bbtextlink
        toTableData.bbdecimals = fromTableData.bbdecimals
        toTableData.bbitalic = fromTableData.bbitalic
        toTableData.bbunderline = fromTableData.bbunderline
        toTableData.bbvisible = fromTableData.bbvisible
        toTableData.bbuselast = fromTableData.bbuselast
        toTableData.bbrequired = fromTableData.bbrequired
        toTableData.bbeditable = fromTableData.bbeditable
        toTableData.bballowitemedit = fromTableData.bballowitemedit
        toTableData.bbonevent = fromTableData.bbonevent
        toTableData.bbonuncheckevent = fromTableData.bbonuncheckevent
        toTableData.bbusecurrentdatetime = fromTableData.bbusecurrentdatetime
        toTableData.bbDeley = fromTableData.bbDeley

        ' A copied lookup binding brings its table and field with it, but its filter selection is
        ' always reset to False.
        If fromTableData.bbIsLookupTableBinded = True Then
            toTableData.bbIsLookupTableBinded = fromTableData.bbIsLookupTableBinded
            toTableData.bbLookupTable = fromTableData.bbLookupTable
            toTableData.bbLookupTableFiled = fromTableData.bbLookupTableFiled
            toTableData.bbIsFilterSelected = False
        Else
            toTableData.bbIsLookupTableBinded = fromTableData.bbIsLookupTableBinded
        End If

        If Not fromTableData.bboptiongroup Is Nothing Then
            toTableData.bboptiongroup = fromTableData.bboptiongroup
        End If

        ' The loops append to the target's collections. Items are added as they are, while each
        ' option is added through its Clone.
        For i = 1 To fromTableData.items_collection.Count
            toTableData.items_collection.Add(fromTableData.items_collection(i))
        Next


        For i = 1 To fromTableData.bbcomboboxcollection.Count
            toTableData.bbcomboboxcollection.Add(fromTableData.bbcomboboxcollection(i).Clone)
        Next
    End Sub

    ''' <summary>
    ''' Also handles Table1.CanCellSelect, so returning False stops the selection from moving to
    ''' another cell. It returns True when no control or cell is selected.
    ''' </summary>
    Private Function SetName() As Boolean Handles Table1.CanCellSelect
        If current_bbcontrol Is Nothing Or Table1.SelectedCell Is Nothing Then
            Return True
        End If
        Dim new_name = txt_control_name.Text
        Dim old_name = current_bbcontrol.bbname
        ' An empty name or one already in names is rejected unless it equals the current name.
        ' Example: for a control named "Field1" while "Field2" exists, typing "Field2" fails but
        ' keeping "Field1" passes.
        If (new_name = "" Or names.Contains(new_name)) And new_name <> old_name Then
            ErrorProvider1.SetError(txt_control_name, "Please enter different name other than " + new_name)
            Return False
        End If

        current_bbcontrol.bbname = new_name
        If Not Table1.SelectedCell.Control Is Nothing Then
            Table1.SelectedCell.Control.Name = new_name 'and control name 
        End If

        ' Listing columns that showed the old name follow the rename, so they keep pointing at the
        ' same control.
        If combo_listcol1.Text = old_name Then combo_listcol1.Text = new_name
        If Combo_listcol2.Text = old_name Then Combo_listcol2.Text = new_name
        If combo_listcol3.Text = old_name Then combo_listcol3.Text = new_name
        If combo_listcol4.Text = old_name Then combo_listcol4.Text = new_name
        If combo_listcol5.Text = old_name Then combo_listcol5.Text = new_name
        ErrorProvider1.SetError(txt_control_name, "")

        Return True
    End Function

    Private Sub CreateSubformToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Button_ScreenAdd.Click
        ' The name box is cleared before the dialog is shown, so the last subform's name is not
        ' offered again. A subform is added only when the dialog returns OK.
        Form_Name.TextBox1.Text = ""
        Form_Name.ShowDialog()
        Form_Name.TextBox1.Focus()
        If Form_Name.DialogResult = Windows.Forms.DialogResult.OK Then
            bbsubform.AddSubForm(Form_Name.TextBox1.Text, True)
        End If
    End Sub
End Class
