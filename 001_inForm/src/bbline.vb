''' <summary>
''' Horizontal line control with a fixed minimum width of 100.
''' </summary>
Public Class bbline : Inherits bbcontrol
    Public Overrides ReadOnly Property minwidth() As String
        Get
            Return 100
        End Get
    End Property
End Class
