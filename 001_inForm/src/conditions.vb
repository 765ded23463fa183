''' <summary>
''' Dialog that attaches one condition per action type to the event selected on the
''' Events_Management form. Each condition is keyed by the action combo text, lowercased with spaces
''' stripped. Adding builds a condition from the selected control, the operator and either a
''' right-hand control or a typed value, stores it under that key and redraws the list; deleting
''' removes the key. The enable helpers gate the add button on the current selections. Picking a
''' listed condition pushes its parts back into the other form's controls.
''' </summary>
Public Class conditions

    Private Sub ButtonAddCondition_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAddCondition.Click
        Dim actiontype As String
        Dim condition As New bbcondition
        condition.targetcontrol = CType(My.Forms.Events_Management.ListBoxControls.SelectedItem, control_and_type)
        condition.Oper = cb_operator.Text
        ' A right-hand control takes priority. A typed value is used only when none is selected,
        ' and if both value boxes are visible and filled, tb_value wins because it is assigned
        ' last.
        If ListBoxRightPart.SelectedItem IsNot Nothing Then
            condition.RightPart = CType(ListBoxRightPart.SelectedItem, control_and_type)
        Else
            If My.Forms.Events_Management.cb_value.Text <> "" And My.Forms.Events_Management.cb_value.Visible Then
                condition.value = My.Forms.Events_Management.cb_value.Text
            End If
            If My.Forms.Events_Management.tb_value.Text <> "" And My.Forms.Events_Management.tb_value.Visible Then
                condition.value = My.Forms.Events_Management.tb_value.Text
            End If
        End If
        ' For example, "On Click" becomes "onclick"; assigning overwrites any condition already
        ' stored for that action.
        actiontype = My.Forms.Events_Management.ComboBoxSelectAction.Text.ToLower().Replace(" ", "")
        My.Forms.Events_Management.ListBoxEvents.SelectedItem.actiontypescondition(actiontype) = condition
        draw_conditions()
    End Sub

    Private Sub DeleteSelectedConditionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteSelectedConditionToolStripMenuItem.Click
        If ListBoxConditions.SelectedItem IsNot Nothing Then
            My.Forms.Events_Management.ListBoxEvents.SelectedItem.actiontypescondition.Remove(My.Forms.Events_Management.ComboBoxSelectAction.Text.ToLower().Replace(" ", ""))
            ' Removing the key drops the only condition for this action, so the matching list
            ' entry is removed as well.
            ListBoxConditions.Items.Remove(ListBoxConditions.Items(ListBoxConditions.SelectedIndex))
        End If
    End Sub

    Public Sub draw_conditions()
        ListBoxConditions.Items.Clear()
        Dim actiontype As String
        If My.Forms.Events_Management.ListBoxEvents.SelectedItem IsNot Nothing Then
            actiontype = My.Forms.Events_Management.ComboBoxSelectAction.Text.ToLower().Replace(" ", "")
            If My.Forms.Events_Management.ListBoxEvents.SelectedItem.actiontypescondition.ContainsKey(actiontype) Then
                ' At most one item is shown, since each action type maps to a single condition.
                ListBoxConditions.Items.Add(My.Forms.Events_Management.ListBoxEvents.SelectedItem.actiontypescondition(actiontype))
            End If
        End If
    End Sub

    Public Sub panel_condition_Enabled()
        panel_condition.Enabled = My.Forms.Events_Management.ComboBoxSelectAction.SelectedItem IsNot Nothing
        ButtonAddCondition_Enabled()
    End Sub

    Private Sub cb_operator_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_operator.SelectedIndexChanged
        ButtonAddCondition_Enabled()
    End Sub

    Private Sub ListBoxRightPart_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBoxRightPart.SelectedIndexChanged
        ButtonAddCondition_Enabled()
    End Sub

    Public Sub ButtonAddCondition_Enabled()
        ' And binds tighter than Or, so a value box counts only when it is both visible and
        ' non-empty; these operators evaluate every operand.
        ButtonAddCondition.Enabled = My.Forms.Events_Management.ListBoxControls.SelectedItem IsNot Nothing And cb_operator.SelectedItem IsNot Nothing And (ListBoxRightPart.SelectedItem IsNot Nothing Or My.Forms.Events_Management.cb_value.Text <> "" And My.Forms.Events_Management.cb_value.Visible Or My.Forms.Events_Management.tb_value.Text <> "" And My.Forms.Events_Management.tb_value.Visible)
    End Sub

    Private Sub ListBoxConditions_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBoxConditions.SelectedIndexChanged
        If ListBoxConditions.SelectedItem IsNot Nothing Then
            ' Restores the other form's control, value and right-part selections from the chosen
            ' condition before setting the operator.
            My.Forms.Events_Management.ListBoxControls_values_Update(CType(ListBoxConditions.SelectedItem, controlvalued))
            My.Forms.Events_Management.List_Update(ListBoxRightPart, CType(ListBoxConditions.SelectedItem.RightPart, control_and_type))
            cb_operator.Text = ListBoxConditions.SelectedItem.Oper
        End If
    End Sub

End Class
