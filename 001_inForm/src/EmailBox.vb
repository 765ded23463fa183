' A TextBox that refuses to let focus leave while its text is non-empty and contains nothing
' email-like, and shows a message box instead.
Imports System.Text.RegularExpressions

Public Class EmailBox
    Inherits TextBox

    Public Overrides Property MaxLength As Integer
        Get
            Return MyBase.MaxLength
        End Get
        Set(value As Integer)
            MyBase.MaxLength = value
        End Set
    End Property

    Protected Overrides Sub OnValidating(e As System.ComponentModel.CancelEventArgs)
        Dim match As Match
        Dim emailregex As New Regex("\w+([-+.]\w+)*@\w+([-.]\w+)*\.\w+([-.]\w+)*")
        match = emailregex.Match(Text)
        ' The pattern has no anchors, so any matching substring passes, and empty text always
        ' passes.
        If Not match.Success And Not String.IsNullOrEmpty(Text) Then
            e.Cancel = True
            MsgBox("Wrong email " & Text, MsgBoxStyle.OkOnly)
        End If
        MyBase.OnValidating(e)
    End Sub

End Class
