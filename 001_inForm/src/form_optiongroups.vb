''' <summary>
''' Dialog for managing named option groups: adding them with a default value, deleting them, and
''' passing the final list back to Main_Form. Each group is a bbradio held directly in ListBox1,
''' which is the only store of groups on this form. Deleting a group also strips references to it
''' from Main_Form's table cells, its option combo and its four listing columns. Button3 copies the
''' list into Main_Form.combo_options and hides the form, leaving the list in place for the next
''' showing.
''' </summary>
Public Class form_optiongroups

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim i As Integer
        Dim exists As Boolean = False
        ' Names are compared through each item's ToString with exact, case-sensitive matching, so
        ' "Size" and "size" count as different groups.
        For i = 0 To listbox1.items.count - 1
            If listbox1.items.item(i).tostring = textbox1.text Then exists = True
        Next

        If exists = True Then
            MsgBox("An Optiongroup with this name already exists.  Please choose a new Optiongroup!")
            Exit Sub
        ElseIf (textbox1.text = "" Or textbox1.text = "<Enter Option Name Here>") Then
            MsgBox("Please Enter a name for the option group!")
            Exit Sub
        Else
            ' The group keeps its name and the default value from TextBox2, which may be empty.
            Dim bbrad As New bbradio
            bbrad.text = textbox1.text
            bbrad.defaultvalue = textbox2.text
            listbox1.Items.Add(bbrad)
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' With nothing selected there is nothing to delete.
        If listbox1.SelectedIndex < 0 Then
            Exit Sub
        Else
            Dim i, j As Integer
            'Remove Data from table cell 
            For i = 0 To Main_Form.table1.RowsCount - 1
                For j = 0 To Main_Form.table1.ColsCount - 1
                    Dim tabc As SplitterTable.TableCell = Main_Form.table1.GetCell(i, j)
                    If Not tabc Is Nothing Then
                        Dim ctrl As Control = tabc.Control
                        If Not (IsNothing(ctrl)) Then
                            Dim pc As panel_combobox = tabc.Tag
                            ' Controls with no option group are skipped; matching controls are
                            ' reported to the user and unlinked.
                            If pc.bboptiongroup IsNot Nothing AndAlso pc.bboptiongroup.text = listbox1.SelectedItem.ToString Then
                                MsgBox(pc.bbname & " Was using this optiongroup. This control shall no longer use this option group")
                                pc.bboptiongroup = Nothing
                            End If
                        End If
                    End If
                Next

            Next
            'End Cell Removal
            If Main_Form.combo_options.Text = listbox1.Items.Item(listbox1.SelectedIndex).ToString Then Main_Form.combo_options.Text = ""
            ' Each of the four listing columns that used this group is reset the same way: its
            ' combo and caption are cleared, sum and average are unchecked and disabled, and its
            ' two numeric boxes are set back to 1 and disabled.
            If Main_Form.combo_listcol1.Text = listbox1.SelectedItem.ToString Then
                MsgBox("You were using this optiongroup in Listing Column 1.  This reference shall be removed!")
                Main_Form.combo_listcol1.Text = ""
                Main_Form.txt_listcol1.Text = ""
                Main_Form.Chk_sum1.Checked = False : Main_Form.chk_sum1.Enabled = False
                Main_Form.chk_avg1.Checked = False : Main_Form.chk_avg1.Enabled = False
                Main_Form.NumericUpDown1.Value = 1 : Main_Form.NumericUpDown1.Enabled = False
                Main_Form.NumericUpDown8.Value = 1 : Main_Form.NumericUpDown8.Enabled = False
            End If
            If Main_Form.combo_listcol2.Text = listbox1.SelectedItem.ToString Then
                MsgBox("You were using this optiongroup in Listing Column 2.  This reference shall be removed!")
                Main_Form.combo_listcol2.Text = ""
                Main_Form.txt_listcol2.Text = ""
                Main_Form.chk_sum2.Checked = False : Main_Form.chk_sum2.Enabled = False
                Main_Form.chk_avg2.Checked = False : Main_Form.chk_avg2.Enabled = False
                Main_Form.NumericUpDown7.Value = 1 : Main_Form.NumericUpDown7.Enabled = False
                Main_Form.NumericUpDown2.Value = 1 : Main_Form.NumericUpDown2.Enabled = False
            End If
            If Main_Form.combo_listcol3.Text = listbox1.SelectedItem.ToString Then
                MsgBox("You were using this optiongroup in Listing Column 3.  This reference shall be removed!")
                Main_Form.combo_listcol3.Text = ""
                Main_Form.txt_listcol3.Text = ""
                Main_Form.chk_sum3.Checked = False : Main_Form.chk_sum3.Enabled = False
                Main_Form.chk_avg3.Checked = False : Main_Form.chk_avg3.Enabled = False
                Main_Form.NumericUpDown3.Value = 1 : Main_Form.NumericUpDown3.Enabled = False
                Main_Form.NumericUpDown6.Value = 1 : Main_Form.NumericUpDown6.Enabled = False
            End If
            If Main_Form.combo_listcol4.Text = listbox1.SelectedItem.ToString Then
                MsgBox("You were using this optiongroup in Listing Column 4.  This reference shall be removed!")
                Main_Form.combo_listcol4.Text = ""
                Main_Form.txt_listcol4.Text = ""
                Main_Form.chk_sum4.Checked = False : Main_Form.chk_sum4.Enabled = False
                Main_Form.chk_avg4.Checked = False : Main_Form.chk_avg4.Enabled = False
                Main_Form.NumericUpDown5.Value = 1 : Main_Form.NumericUpDown5.Enabled = False
                Main_Form.NumericUpDown4.Value = 1 : Main_Form.NumericUpDown4.Enabled = False
            End If
            ' Removed last because every check above reads the selected item.
            listbox1.Items.Remove(listbox1.Items.Item(listbox1.SelectedIndex))
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim i As Integer
        'First Clear the form_main.combo_options.items to remove double items or deleted items previously added before showing the form

        Main_Form.combo_options.Items.Clear()
        ' The blank first entry lets the combo show no group, even when the list is empty.
        Main_Form.combo_options.Items.Add("")     'if there are no option groups the Default value for Combo_options must be "Empty"


        ' Adds the bbradio objects themselves, not their text, so Main_Form's combo holds the same
        ' instances as this list.
        For i = 0 To Me.ListBox1.Items.Count - 1
            Main_Form.combo_options.Items.Add(Me.ListBox1.Items.Item(i))
        Next
        ' Restores Main_Form's earlier choice, held in tempoptiongroup, after the item list was
        ' rebuilt.
        Main_Form.combo_options.Text = Main_Form.tempoptiongroup
        ' Hidden, not closed, so the list box keeps its groups between showings.
        Me.Hide()
    End Sub


    Private Sub TextBox1_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBox1.Validating
        If TextBox1.Text <> "" Then
            ' If Main_Form's checker returns text differing from what was typed, validation is
            ' cancelled so focus stays here, and the returned text replaces the input for the user
            ' to review.
            Dim textinput As String = Main_Form.checkforillegalcharactersInName(TextBox1.Text, True)
            If textinput <> TextBox1.Text Then
                e.Cancel = True
            End If
            TextBox1.Text = textinput
        End If
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        If (Me.ListBox1.SelectedIndex > -1) Then
            ' SelectedItem is typed as Object, so text and defaultvalue are resolved by late
            ' binding on the bbradio.
            Me.TextBox1.Text = Me.ListBox1.SelectedItem.text
            Me.TextBox2.Text = Me.ListBox1.SelectedItem.defaultvalue
        End If
    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged

    End Sub

    ''' <summary>
    ''' Both boxes start empty each time the form loads.
    ''' </summary>
    Private Sub form_optiongroups_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox1.Text = ""
        TextBox2.Text = ""
    End Sub

End Class
