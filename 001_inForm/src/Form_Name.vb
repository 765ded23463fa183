''' <summary>
''' Asks for the name of a new screen. TextBox1 holds the name when the dialog closes with OK.
''' </summary>
Public Class Form_Name

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        ' An empty or existing screen name keeps the dialog open and shows the error.
        If Me.TextBox1.Text.Length = 0 Then
            Me.TextBox1.Select()
            Me.ErrorProvider1.SetError(Me.TextBox1, "You must set value")
        ElseIf Main_Form.Tables.ContainsKey(Me.TextBox1.Text) Then
            Me.TextBox1.Select()
            Me.TextBox1.SelectAll()
            Me.ErrorProvider1.SetError(Me.TextBox1, Me.TextBox1.Text & " already exits.Try another screen name")
        Else
            Me.ErrorProvider1.SetError(Me.TextBox1, "")
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
