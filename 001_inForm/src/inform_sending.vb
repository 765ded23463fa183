''' <summary>
''' An empty class with no members, fields or behavior.
''' </summary>
Public Class inForm_sending

End Class
