Public Class DateControl
    Inherits TextBox

    ''' <summary>
    ''' Its own type gives it a separate palette entry.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

End Class
