''' <summary>
''' Select box control whose values are wrapped in double quotes.
''' </summary>
Public Class bbselectbox : Inherits bbcontrol
    Public Overrides Function valueToString(ByVal value As Object) As String
        Return bbcontrol.StringLimiter & (MyBase.valueToString(value)) & bbcontrol.StringLimiter
    End Function

End Class
