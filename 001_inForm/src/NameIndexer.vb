''' <summary>
''' Gives each new control a default name made from its display type and a number, such as
''' "TextBox1", skipping the names Main_Form.names already holds.
''' </summary>
Public Class NameIndexer
    Private indexes As New Dictionary(Of String, Integer)

    Public Function GetNewName(ByVal itemtype As String) As String
        Dim prefix As String = Replace(itemtype, " ", "")
        Dim index As Integer = 0
        indexes.TryGetValue(prefix, index)
        Do
            index += 1
        Loop While Main_Form.names.Contains(prefix & index)
        indexes(prefix) = index
        Return prefix & index
    End Function

    Public Sub Clear()
        indexes.Clear()
    End Sub
End Class
