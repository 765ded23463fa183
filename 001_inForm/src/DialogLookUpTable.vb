''' <summary>
''' Collects a name for a lookup table, either adding a new table or renaming an existing one, with
''' the mode taken from LkpTblstate. The caller sets LkpTblstate, LkpTblCollref and, when editing,
''' ItemForRename before showing the form. Load fills the title and text box from these, and OK
''' checks the name before asking the shared collection to add or rename. The dialog closes with OK
''' only when the name is unchanged or the collection accepts it. Otherwise an error appears beside
''' the text box and the dialog stays open.
''' </summary>
Public Class DialogLookUpTable
    ''' <summary>
    ''' Defaults to adding, so a caller that sets nothing gets the new-table path, which never reads
    ''' ItemForRename.
    ''' </summary>
    Public LkpTblstate As Lookupdialogstate = Lookupdialogstate.adding
    Public LkpTblCollref As LookupTableCollection
    Public ItemForRename As LookupTable

    Private Sub DialogLookUpTable_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        If LkpTblstate = Lookupdialogstate.editing Then
            Me.Text = "editing  """ & ItemForRename.Name & """ Lookup Table"
            TextBox1.Text = ItemForRename.Name
            ' Selecting the whole current name lets the user type straight over it.
            TextBox1.Select()
            TextBox1.SelectAll()

        ElseIf LkpTblstate = Lookupdialogstate.adding Then

            Me.Text = "Adding New Lookup Table"

        End If

    End Sub


    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        Select Case LkpTblstate
            Case Lookupdialogstate.adding
                ' Whitespace-only names count as empty, but the untrimmed text is what gets passed
                ' on.
                If TextBox1.Text.Trim.Length = 0 Then
                    TextBox1.Select()
                    TextBox1.SelectAll()
                    ErrorProvider1.SetError(TextBox1, "Empty name not allowed")
                ElseIf LkpTblCollref.addOnlyUnical(New LookupTable(TextBox1.Text)) = True Then
                    'Success result the LookupTable Was Added
                    Me.DialogResult = System.Windows.Forms.DialogResult.OK
                    Me.Close()
                Else
                    TextBox1.Select()
                    TextBox1.SelectAll()
                    ErrorProvider1.SetError(TextBox1, "LookUp table """ & TextBox1.Text & """ already exits try another name")
                End If


            Case Lookupdialogstate.editing
                If TextBox1.Text.Trim.Length = 0 Then
                    TextBox1.Select()
                    TextBox1.SelectAll()
                    ErrorProvider1.SetError(TextBox1, "Empty name not allowed")
                ElseIf TextBox1.Text = ItemForRename.Name Then
                    'No Change Made So just close dialog
                    Me.DialogResult = System.Windows.Forms.DialogResult.OK
                    Me.Close()
                ElseIf Me.LkpTblCollref.Rename(ItemForRename, TextBox1.Text) = True Then
                    'Success result the LookupTable Was Renamed
                    Me.DialogResult = System.Windows.Forms.DialogResult.OK
                    Me.Close()
                Else
                    TextBox1.Select()
                    TextBox1.SelectAll()
                    ErrorProvider1.SetError(TextBox1, "LookUp table """ & TextBox1.Text & """ already exits try another name")
                End If

        End Select

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
