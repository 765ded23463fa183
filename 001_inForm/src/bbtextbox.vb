''' <summary>
''' Text box control whose values are wrapped in double quotes, e.g. abc becomes "abc".
''' </summary>
Public Class bbtextbox
    Inherits bbcontrol

    Public Overrides Function valueToString(ByVal value As Object) As String
        Return bbcontrol.StringLimiter & (MyBase.valueToString(value)) & bbcontrol.StringLimiter
    End Function
End Class
