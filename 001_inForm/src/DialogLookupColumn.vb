''' <summary>
''' Asks for a new column name and closes with OK only when the text is non-empty and no column in
''' cols already has that name. Otherwise the dialog stays open, selects the text and shows the
''' reason through ErrorProvider1. cols must be set before OK is clicked.
''' </summary>
Public Class DialogLookupColumn

    ''' <summary>
    ''' Contains with a string matches on column Name.
    ''' </summary>
    Public cols As DataGridViewColumnCollection

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        If Me.TextBox1.Text.Length = 0 Then

            Me.TextBox1.Select()
            Me.TextBox1.SelectAll()
            Me.ErrorProvider1.SetError(Me.TextBox1, "You must set value")
        ElseIf cols.Contains(Me.TextBox1.Text) Then

            Me.TextBox1.Select()
            Me.TextBox1.SelectAll()
            Me.ErrorProvider1.SetError(Me.TextBox1, Me.TextBox1.Text & " already exits.Try another column name")

        Else
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If


    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
