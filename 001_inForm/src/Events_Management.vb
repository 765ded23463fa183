' Edits the list of named events and the actions each event runs, for the screens edited on
' Main_Form. ListBoxEvents is the event store itself: each item is a bbevent whose actions
' collection is filled here. RefreshEventCombos rebuilds Main_Form's three event combo boxes from
' that list, and the OK button runs it. Selecting an event refills the assigned actions, and
' choosing an action type refills the target list from every table in Main_Form.Tables. Choosing a
' target then fills the field chooser, the value choices and the conditions form's lists, and many
' handlers call each other directly, so a selection change cascades through the lists in that
' order.
Imports System.ComponentModel

Public Class Events_Management
    Private Sub Events_Management_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' The screen list is copied from Main_Form, and the main screen's name is preselected so
        ' that a new event gets no prefix by default.
        ComboBox1.Items.Clear()
        For i As Integer = 0 To Main_Form.cb_Screens.Items.Count - 1
            ComboBox1.Items.Add(Main_Form.cb_Screens.Items(i))
        Next

        ComboBox1.Text = Main_Form.TreeMainFormText


        'this is ugly, but it populates the selected list from the combobox

        If Me.ListBoxEvents.SelectedIndex = 0 Then
            ListBoxEvents_SelectedIndexChanged(sender, e)

        Else
            ListBoxEvents.SelectedIndex = 0
        End If
    End Sub

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        ' If an event was selected, clearing it runs the selection handler, which empties the
        ' assigned actions and resets the action choice.
        Me.ListBoxEvents.SelectedItem = Nothing
        RefreshEventCombos()
        ' The form is hidden rather than closed, so ListBoxEvents keeps its events and their
        ' actions for the next time it is shown.
        Me.Hide()
    End Sub
    ''' <summary>
    ''' Makes sure each predefined event exists once for the main screen under its bare name and
    ''' once for every other screen as "Screen.Name". It then rebuilds Main_Form's three event
    ''' combos as "-None-" followed by every event in ListBoxEvents. Example: with the main screen
    ''' and Page2 and a predefined name Click, it ensures "Click" and "Page2.Click".
    ''' </summary>
    Public Sub RefreshEventCombos()
        For Each evname As String In bbevent.PredefinedEventNames
            Ensure(evname)
            For Each kvp As String In Main_Form.Tables.Keys
                If Not kvp = Main_Form.TreeMainFormText Then
                    Ensure(kvp + "." + evname)
                End If
            Next
        Next

        'oh well... look at it
        Dim oldvalue1 As Object = Main_Form.Combo_Event.SelectedItem
        Main_Form.Combo_Event.Items.Clear()
        Main_Form.Combo_Event.Items.Add("-None-")
        Dim oldvalue2 As Object = Main_Form.combo_events.SelectedItem
        Main_Form.combo_events.Items.Clear()
        Main_Form.combo_events.Items.Add("-None-")
        Dim oldvalue3 As Object = Main_Form.combo_uncheck_event.SelectedItem
        Main_Form.combo_uncheck_event.Items.Clear()
        Main_Form.combo_uncheck_event.Items.Add("-None-")
        For Each ev As bbevent In ListBoxEvents.Items
            Main_Form.Combo_Event.Items.Add(ev)
            Main_Form.combo_events.Items.Add(ev)
            Main_Form.combo_uncheck_event.Items.Add(ev)
        Next
        Main_Form.Combo_Event.SelectedItem = oldvalue1
        Main_Form.combo_events.SelectedItem = oldvalue2
        Main_Form.combo_uncheck_event.SelectedItem = oldvalue3
    End Sub
    ''' <summary>
    ''' Adds a new, action-less bbevent with this name only when no event has it yet; an existing
    ''' event is left untouched and is not selected.
    ''' </summary>
    Public Sub Ensure(ByVal evname As String)
        For Each ev As bbevent In ListBoxEvents.Items
            If ev.name = evname Then
                Exit Sub
            End If
        Next
        Dim temp As New bbevent
        temp.name = evname
        Ensure(temp)
    End Sub
    ''' <summary>
    ''' Matches by name: an event with the same name is replaced in place at its index, which keeps
    ''' the list order, and otherwise the new one is appended. Either way it becomes the selection,
    ''' which runs the selection handler.
    ''' </summary>
    Public Sub Ensure(ByRef ev1 As bbevent)
        Dim idx As Integer = -1

        For Each ev As bbevent In ListBoxEvents.Items
            If ev.name = ev1.name Then
                idx = ListBoxEvents.Items.IndexOf(ev)
                Exit For
            End If
        Next
        If idx = -1 Then
            ListBoxEvents.Items.Add(ev1)
        Else
            ListBoxEvents.Items.RemoveAt(idx)
            ListBoxEvents.Items.Insert(idx, ev1)
        End If
        ListBoxEvents.SelectedItem = ev1
    End Sub

    Private Sub ListBoxEvents_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBoxEvents.SelectedIndexChanged

        ' Action types can only be chosen while an event is selected.
        ComboBoxSelectAction.Enabled = Not ListBoxEvents.SelectedItem Is Nothing

        ' Same pattern as on load: clearing a selected action type raises its change handler, and
        ' if none was selected the handler is called directly, so the target list is rebuilt in
        ' both cases.
        If Me.ComboBoxSelectAction.SelectedItem Is Nothing Then
            Me.ComboBoxSelectAction_SelectedIndexChanged(sender, e)
        Else
            Me.ComboBoxSelectAction.SelectedItem = Nothing
        End If
        ListBoxActionsAssigned.Items.Clear()
        If ListBoxEvents.SelectedItem IsNot Nothing Then
            ' The assigned list is filled from the event's actions collection in its order;
            ' DeleteAssignedAction relies on the two staying in the same order.
            For Each act As bbaction In ListBoxEvents.SelectedItem.actions
                ListBoxActionsAssigned.Items.Add(act)
            Next
        End If
    End Sub

    Private Sub ButtonEventAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonEventAdd.Click
        If Me.tb_event.Text <> "" Then

            ' The stored name carries the sub-screen prefix, such as "Page2.Total", and the check
            ' below compares that full name.
            Dim evname As String
            If ComboBox1.Text = Main_Form.TreeMainFormText Then
                evname = Me.tb_event.Text
            Else
                evname = ComboBox1.Text + "." + Me.tb_event.Text
            End If
            ' On a duplicate the existing event is selected so the user sees it, and the text box
            ' keeps the typed name.
            For Each i As bbevent In ListBoxEvents.Items
                If evname = i.name Then
                    MsgBox("You already have an event defined with that name.  Please choose a different name")
                    ListBoxEvents.SelectedItem = i
                    Exit Sub
                End If
            Next
            Ensure(evname)

            ' The name box is cleared only after a successful add.
            tb_event.Clear()
        Else
            MsgBox("Please Define an Event Name Before Adding")
        End If

    End Sub

    Private Sub ButtonEventDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteSelectedEventToolStripMenuItem.Click, Button2.Click
        Dim evname As String

        If Not Me.ListBoxEvents.SelectedItem Is Nothing Then
            evname = ListBoxEvents.SelectedItem.name

            ' The predefined test uses the list's display text for the selection, while the
            ' control scan below compares the event's name field.
            If Not bbevent.IsPredefined(ListBoxEvents.Text) Then

                ListBoxEvents.Items.Remove(ListBoxEvents.Items.Item(ListBoxEvents.SelectedIndex))

                ' With the selected event removed, the actions and targets shown for it are
                ' cleared.
                Me.ListBoxActionsAssigned.Items.Clear()
                Me.ListBoxControls.Items.Clear()
                Dim isUsed As Boolean = False
                ' Every control on every screen is scanned, checking its event slot and its
                ' uncheck event slot separately. Main_Form's event combos themselves are rebuilt
                ' only by RefreshEventCombos.
                For Each kvp As KeyValuePair(Of String, SplitterTable.Table) In Main_Form.Tables
                    For Each c As panel_combobox In kvp.Value.ControlTags
                        ' Only the slot that used the event is reset to "-None-".
                        If c.bbonevent = evname Then
                            c.bbonevent = "-None-"
                            isUsed = True
                        End If
                        If c.bbonuncheckevent = evname Then
                            c.bbonuncheckevent = "-None-"
                            isUsed = True
                        End If
                    Next
                Next
                If isUsed Then
                    MsgBox("Some of your controls were using this Event.  The event has been removed from these controls.")
                    isUsed = False
                End If


            End If
        End If

    End Sub

    ''' <summary>
    ''' A name that checkforillegalcharactersInName changes is replaced by the cleaned text, and
    ''' validation is cancelled so that focus stays in the box and the user sees the change. Empty
    ''' text is not checked here; ButtonEventAdd reports it.
    ''' </summary>
    Private Sub tb_event_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tb_event.Validating
        If Not tb_event.Text = "" Then
            Dim legal As String = CStr(Main_Form.checkforillegalcharactersInName(tb_event.Text, True))
            If Not legal = tb_event.Text Then
                e.Cancel = True
            End If
            tb_event.Text = legal
        End If
    End Sub

    Private Sub tb_event_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_event.Leave
        Me.ButtonEventAdd.Focus()
    End Sub

    Private Sub ListBoxActionsAssigned_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBoxActionsAssigned.SelectedIndexChanged
        Dim Selected As bbaction = CType(ListBoxActionsAssigned.SelectedItem, bbaction)
        If Selected Is Nothing Then
            Exit Sub
        End If

        ' Order matters: setting the action type first rebuilds ListBoxControls for that type and,
        ' through it, sets which value box is shown, so the following call can find the target and
        ' fill the right box. If the type is unchanged, no change event fires and the lists
        ' already shown are reused.
        Me.ComboBoxSelectAction.SelectedItem = Selected.type
        ListBoxControls_values_Update(Selected)
    End Sub

    Private Sub ComboBoxSelectAction_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxSelectAction.SelectedIndexChanged
        Me.ListBoxControls.Items.Clear()

        ' Called by hand with the target list just emptied, so the dependent lists are reset for
        ' "no target" before new targets are added; under Show Dialog this already fills the field
        ' chooser.
        ListBoxControls_SelectedIndexChanged(sender, e)
        Select Case Me.ComboBoxSelectAction.Text
            Case "Show", "Hide", "Show Dialog"

                ' Show and Hide list each non-main screen as a "Sub Form" target, with the
                ' screen's key as ReferenceName and the main screen as its parent, followed by
                ' every control that has a type. Show Dialog lists the controls only, and controls
                ' with an empty bbtype are skipped.
                For Each kvp As KeyValuePair(Of String, SplitterTable.Table) In Main_Form.Tables
                    Dim cat As control_and_type
                    If Not kvp.Key = Main_Form.TreeMainFormText And Not Me.ComboBoxSelectAction.Text = "Show Dialog" Then
                        cat = New control_and_type
                        cat.ReferenceName = kvp.Key
                        cat.controltype = "Sub Form"
                        cat.subformname = Main_Form.TreeMainFormText
                        Me.ListBoxControls.Items.Add(cat)
                    End If
                    For Each ctag As panel_combobox In kvp.Value.ControlTags
                        cat = New control_and_type
                        cat.subformname = kvp.Key
                        If Not ctag.bbtype = "" Then
                            cat.ReferenceName = ctag.bbname
                            cat.controltype = ctag.bbtype
                            Me.ListBoxControls.Items.Add(cat)
                        End If
                    Next
                Next ' kvp


            ' Set Value offers only controls of the seven value-holding types, plus a "$SUBMITTO"
            ' pseudo-target that belongs to no screen.
            Case "Set Value"

                For Each kvp As KeyValuePair(Of String, SplitterTable.Table) In Main_Form.Tables
                    For Each ctag As panel_combobox In kvp.Value.ControlTags
                        Select Case ctag.bbtype
                            Case "Text Box", "Number Box", "Select Box", "Check Box", "Radio Button", "Date", "Time"
                                Dim t As New control_and_type
                                t.subformname = kvp.Key
                                t.ReferenceName = ctag.bbname
                                t.controltype = ctag.bbtype
                                Me.ListBoxControls.Items.Add(t)
                        End Select
                    Next
                Next
                Dim v As New control_and_type
                v.controltype = "$SUBMITTO"
                v.ReferenceName = "$SUBMITTO"
                Me.ListBoxControls.Items.Add(v)
                ButtonActionCreate_Enabled()

        End Select


        conditions.draw_conditions()
        conditions.panel_condition_Enabled()
        cb_value_tb_value_Visible()
    End Sub

    Private Sub ButtonActionCreate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonActionCreate.Click
        If Me.ListBoxEvents.SelectedItem IsNot Nothing Then
            Dim action As New bbaction
            action.type = Me.ComboBoxSelectAction.Text
            ' This is Nothing when no target is picked; Show Dialog clears it below in any case.
            action.targetcontrol = CType(Me.ListBoxControls.SelectedItem, control_and_type)

            Select Case Me.ComboBoxSelectAction.Text
                Case "Show", "Hide"
                    If Me.ListBoxControls.SelectedItem Is Nothing Then
                        MsgBox("Please pick a control to add this action for!")
                        Exit Sub
                    End If
                Case "Set Value"
                    If Me.tb_value.Text = "" And Me.cb_value.Text = "" Then
                        MsgBox("Please add a value to set the control to")
                    Else
                        ' A combo-box choice goes through the target's bbcontrol, whose
                        ' valueToString turns the shown choice into the stored value; text-box
                        ' input is stored as typed.
                        Dim bb As bbcontrol = bbcontrolFactory.CreateBBControl(action.targetcontrol)
                        If tb_value.Visible Then
                            action.value = Me.tb_value.Text
                        Else
                            action.value = bb.valueToString(Me.cb_value.Text)
                        End If
                    End If

                Case "Show Dialog"
                    ' A dialog has no target, and its value is the message text, including any
                    ' "#Name" references added from the field chooser.
                    action.targetcontrol = Nothing
                    action.value = tb_value.Text


            End Select

            ' The action is added to the event's actions and to the assigned list in the same
            ' order, which keeps the two aligned for deletion.
            Me.ListBoxEvents.Items(ListBoxEvents.SelectedIndex).actions.add(action)

            Me.ListBoxActionsAssigned.Items.Add(action)
            Me.ListBoxActionsAssigned.SelectedItem = Nothing
        Else
            MsgBox("You must select an event to add the action to")
        End If
        cb_value_tb_value_Visible()

    End Sub

    Private Sub DeleteAssignedAction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteAssignedActionToolStripMenuItem.Click, Button1.Click
        If Me.ListBoxActionsAssigned.SelectedItem IsNot Nothing Then
            ' The actions collection is addressed one past the list position, so list index 0
            ' removes position 1. This only matches while the two lists hold the same actions in
            ' the same order.
            ListBoxEvents.Items(Me.ListBoxEvents.SelectedIndex).actions.remove(Me.ListBoxActionsAssigned.SelectedIndex + 1)
            Me.ListBoxActionsAssigned.Items.Remove(ListBoxActionsAssigned.Items(ListBoxActionsAssigned.SelectedIndex))
        End If
    End Sub

    Private Sub ButtonActionCreate_Enabled()
        ' Enabled when there is a target, or the action is Show Dialog, which needs none, and, for
        ' Set Value only, the visible value box is not empty. Example: Set Value on a Check Box
        ' with cb_value empty gives False, while Hide with a control picked gives True. VB And and
        ' Or evaluate every term.
        Me.ButtonActionCreate.Enabled = (Not Me.ListBoxControls.SelectedItem Is Nothing Or Me.ComboBoxSelectAction.Text = "Show Dialog") And _
                                        ((Not Me.cb_value.Text = "" And cb_value.Visible) Or (Not Me.tb_value.Text = "" And tb_value.Visible) Or Not Me.ComboBoxSelectAction.Text = "Set Value")
    End Sub

    ''' <summary>
    ''' Shows a stored action: its target is selected through List_Update and its value is copied
    ''' into whichever value box is visible. The boxes' visibility must therefore already match the
    ''' action's type.
    ''' </summary>
    Public Sub ListBoxControls_values_Update(ByVal act As controlvalued)
        If Not act.targetcontrol Is Nothing Then
            List_Update(ListBoxControls, act.targetcontrol)
        End If
        If Me.tb_value.Visible Then
            tb_value.Text = CStr(act.value)
        End If
        If Me.cb_value.Visible Then
            cb_value.Text = CStr(act.value)
        End If
    End Sub

    ''' <summary>
    ''' An item with the same ReferenceName wins, the last one if several match; failing that, the
    ''' first item of the same control type is chosen. Example: items A and B, both Text Box, with
    ''' target "B": A is taken first by type, then B replaces it by name; with target "C", A stays.
    ''' With no match, the list's selection is left as it was.
    ''' </summary>
    Public Sub List_Update(ByVal list As ListBox, ByVal act As control_and_type)
        If Not act Is Nothing Then

            Dim testing_control As control_and_type = Nothing
            For Each item As control_and_type In list.Items
                If act.ReferenceName = item.ReferenceName Then
                    testing_control = item
                End If
                If act.controltype = item.controltype And testing_control Is Nothing Then
                    testing_control = item
                End If
            Next
            If Not testing_control Is Nothing Then
                list.SelectedItem = testing_control
            End If
        End If

    End Sub


    Private Sub ListBoxControls_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBoxControls.SelectedIndexChanged
        ' Every list that depends on the target is emptied first, including the conditions form's
        ' right-part and operator lists.
        Me.ListBoxFieldChooser.Items.Clear()
        conditions.ListBoxRightPart.Items.Clear()
        conditions.cb_operator.Items.Clear()
        Me.cb_value.Items.Clear()
        Select Case Me.ComboBoxSelectAction.Text
            Case "Set Value"
                If Not Me.ListBoxControls.SelectedItem Is Nothing Then
                    Select Case Me.ListBoxControls.SelectedItem.controltype
                        ' For a value-typed target, the field chooser offers "$PRIMARY" and the
                        ' controls whose values suit it. Date and Time accept only controls of the
                        ' same type, a Text Box also accepts select boxes and text boxes, and
                        ' number boxes and check boxes are offered for all four target types.
                        Case "Text Box", "Number Box", "Date", "Time"
                            Me.ListBoxFieldChooser.Items.Add("$PRIMARY")

                            Dim temp As Object
                            For Each kvp As KeyValuePair(Of String, SplitterTable.Table) In Main_Form.Tables
                                For Each ctag As panel_combobox In kvp.Value.ControlTags
                                    temp = New control_and_type
                                    temp.subformname = kvp.Key

                                    Select Case ctag.bbtype
                                        Case "Date", "Time"
                                            If Me.ListBoxControls.SelectedItem.controltype = ctag.bbtype Then
                                                temp.Referencename = ctag.bbname
                                                temp.controltype = ctag.bbtype
                                                Me.ListBoxFieldChooser.Items.Add(temp)

                                            End If
                                        Case "Select Box", "Text Box", "$SUBMITTO"
                                            If Me.ListBoxControls.SelectedItem.controltype = "Text Box" Then
                                                temp.Referencename = ctag.bbname
                                                temp.controltype = ctag.bbtype
                                                Me.ListBoxFieldChooser.Items.Add(temp)

                                            End If
                                        Case "Number Box", "Check Box"
                                            temp.Referencename = ctag.bbname
                                            temp.controltype = ctag.bbtype
                                            Me.ListBoxFieldChooser.Items.Add(temp)

                                    End Select
                                Next
                            Next

                    End Select
                End If
            ' Show Dialog offers every control of the six data types for insertion into the
            ' message, whether or not a target is selected.
            Case "Show Dialog"
                For Each kvp As KeyValuePair(Of String, SplitterTable.Table) In Main_Form.Tables

                    For Each ctag As panel_combobox In kvp.Value.ControlTags
                        Dim temp As Object = New control_and_type
                        temp.subformname = kvp.Key

                        Select Case ctag.bbtype
                            Case "Date", "Time", "Select Box", "Text Box", "Number Box", "Check Box"

                                temp.Referencename = ctag.bbname
                                temp.controltype = ctag.bbtype

                                Me.ListBoxFieldChooser.Items.Add(temp)
                        End Select
                    Next
                Next


        End Select

        ' The value choices depend on the target type. A select box offers its entries that have
        ' an option key, a radio button offers the default value and text of each matching option
        ' group in form_optiongroups, and a check box offers "Check" and "Uncheck".
        If Not ListBoxControls.SelectedItem Is Nothing Then
            Dim type As Object = Me.ListBoxControls.SelectedItem.controltype
            Select Case type
                Case "Select Box"

                    For Each kvp As KeyValuePair(Of String, SplitterTable.Table) In Main_Form.Tables
                        For Each ct As panel_combobox In kvp.Value.ControlTags
                            If ct.bbname = Me.ListBoxControls.SelectedItem.controlname Then
                                For Each Combo_Entry As Combobox_Entry In ct.bbcomboboxcollection
                                    If Not Combo_Entry.optionkey Is Nothing Then
                                        Me.cb_value.Items.Add(Combo_Entry)
                                    End If
                                Next
                            End If
                        Next
                    Next

                Case "Radio Button"
                    For Each kvp As KeyValuePair(Of String, SplitterTable.Table) In Main_Form.Tables
                        For Each ct As panel_combobox In kvp.Value.ControlTags
                            If ct.bbname = Me.ListBoxControls.SelectedItem.controlname Then
                                For Each rb As bbradio In form_optiongroups.ListBox1.Items
                                    If rb.Equals(ct.bboptiongroup) Then
                                        Me.cb_value.Items.Add(rb.defaultvalue)
                                        Me.cb_value.Items.Add(rb.text)
                                    End If


                                Next
                            End If

                        Next
                    Next
                Case "Check Box"
                    Me.cb_value.Items.Add("Check")
                    Me.cb_value.Items.Add("Uncheck")


            End Select
        End If
        If Not Me.ListBoxControls.SelectedItem Is Nothing Then

            ' A condition can compare the target only with controls of its own type; every listed
            ' type gets "=", and Number Box also gets "<" and ">".
            Select Case Me.ListBoxControls.SelectedItem.controltype
                Case "Number Box", "Check Box", "Select Box", "Text Box", "Radio Button"

                    For Each kvp As KeyValuePair(Of String, SplitterTable.Table) In Main_Form.Tables

                        For Each ctag As panel_combobox In kvp.Value.ControlTags
                            Dim temp As Object = New control_and_type
                            temp.subformname = kvp.Key

                            If Me.ListBoxControls.SelectedItem.controltype = ctag.bbtype Then
                                temp.Referencename = ctag.bbname
                                temp.controltype = ctag.bbtype

                                conditions.ListBoxRightPart.Items.Add(temp)

                            End If

                        Next
                    Next
                    conditions.cb_operator.Items.Add("=")
                    If Me.ListBoxControls.SelectedItem.controltype = "Number Box" Then
                        conditions.cb_operator.Items.Add("<")
                        conditions.cb_operator.Items.Add(">")

                    End If
            End Select
        End If

        ' Visibility is updated last, once the lists for the new target are complete.
        cb_value_tb_value_Visible()
        ListBoxFieldChooser_Visible()
    End Sub

    Private Sub ListBoxFieldChooser_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListBoxFieldChooser.MouseDoubleClick

        If Not ListBoxFieldChooser.SelectedItem Is Nothing Then
            ' In a dialog message a field is referenced as "#" plus its name, while a Set Value
            ' expression gets the bare name appended. The "$PRIMARY" entry is a plain string, so
            ' its own text is appended.
            If Me.ComboBoxSelectAction.Text = "Show Dialog" Then
                Me.tb_value.Text = Me.tb_value.Text + "#" & Me.ListBoxFieldChooser.SelectedItem.Referencename
            Else
                If TypeOf Me.ListBoxFieldChooser.SelectedItem Is control_and_type Then
                    Me.tb_value.Text = Me.tb_value.Text & Me.ListBoxFieldChooser.SelectedItem.Referencename
                Else
                    Me.tb_value.Text = Me.tb_value.Text + Me.ListBoxFieldChooser.SelectedItem.ToString
                End If
            End If
        End If
    End Sub

    Private Sub cb_value_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_value.TextChanged
        Main_Form.checkforillegalcharacters(CType(sender, Control))

        ButtonActionCreate_Enabled()
        conditions.ButtonAddCondition_Enabled()
    End Sub

    Private Sub tb_value_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tb_value.TextChanged
        ButtonActionCreate_Enabled()
        conditions.ButtonAddCondition_Enabled()
    End Sub

    ''' <summary>
    ''' Both boxes are hidden, then at most one is shown: the text box for Show Dialog and for
    ''' text-like targets including "$SUBMITTO", and the combo box for targets with fixed choices.
    ''' With no target and no dialog, both stay hidden, which also hides Label_value and the
    ''' conditions form's Label_OrAsValue.
    ''' </summary>
    Private Sub cb_value_tb_value_Visible()
        Me.tb_value.Hide()
        Me.cb_value.Hide()
        If Me.ComboBoxSelectAction.Text = "Show Dialog" Then
            Me.tb_value.Show()
        ElseIf Not Me.ListBoxControls.SelectedItem Is Nothing Then
            Select Case Me.ListBoxControls.SelectedItem.controltype

                Case "Text Box", "Number Box", "Date", "Time", "$SUBMITTO"
                    Me.tb_value.Show()
                Case "Select Box", "Check Box", "Radio Button"
                    Me.cb_value.Show()
            End Select
        End If

        Me.Label_value.Visible = Me.tb_value.Visible Or Me.cb_value.Visible
        conditions.Label_OrAsValue.Visible = Me.Label_value.Visible
        ButtonActionCreate_Enabled()
        conditions.ButtonAddCondition_Enabled()
    End Sub

    Private Sub ListBoxFieldChooser_Visible()


        ' The field chooser is shown for Set Value with a target, and always for Show Dialog; the
        ' target list shrinks from 235 to 108 to make room for it.
        If Not Me.ListBoxControls.SelectedItem Is Nothing And Me.ComboBoxSelectAction.Text = "Set Value" Then
            Me.ListBoxFieldChooser.Visible = True
            Me.Label_FieldChooser.Visible = True
            Me.ListBoxControls.Height = 108

        Else
            Me.ListBoxFieldChooser.Visible = False
            Me.Label_FieldChooser.Visible = False
            Me.ListBoxControls.Height = 235
        End If
        If Me.ComboBoxSelectAction.Text = "Show Dialog" Then
            Me.ListBoxFieldChooser.Visible = True
            Me.Label_FieldChooser.Visible = True
            Me.ListBoxControls.Height = 108
            cb_value_tb_value_Visible()

        End If

    End Sub

    Private Sub tb_cb_value_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_value.Enter, cb_value.Enter
        ' Entering either value box clears the selected right-part control in the conditions form.
        conditions.ListBoxRightPart.SelectedItem = Nothing
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' The conditions form is opened modally, so this form waits until it is closed.
        conditions.ShowDialog()
    End Sub
End Class
