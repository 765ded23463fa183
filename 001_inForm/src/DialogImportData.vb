''' <summary>
''' Lets the user pick one of acm's tables and tick which of its columns to import, writing each
''' tick straight back into acm's column objects. OK and Cancel only set DialogResult for the
''' caller. acm must be assigned before the form loads, because Load binds the combo box to
''' acm.Tables.
''' </summary>
Public Class DialogImportData


    Public acm As ImportDataManager
    Private Sub DialogImportData_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.ComboBox1.DataSource = acm.Tables
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' The list is rebuilt from ImptColumns in order, so each item's index equals its column's
        ' index in ImptColumns, which ItemCheck depends on.
        acm.CurrentTable = ComboBox1.SelectedValue
        CheckedListBox1.Items.Clear()
        Dim col As ImprtColumn
        For Each col In acm.ImptColumns
            CheckedListBox1.Items.Add(col.Name, col.Selected)
        Next
    End Sub

    Private Sub CheckedListBox1_ItemCheck(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles CheckedListBox1.ItemCheck
        ' ItemCheck fires before the box's state changes, so NewValue is read rather than the
        ' current state. An Indeterminate value counts as unselected.
        If e.NewValue = CheckState.Checked Then
            acm.ImptColumns(e.Index).Selected = True
        Else
            acm.ImptColumns(e.Index).Selected = False
        End If
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
