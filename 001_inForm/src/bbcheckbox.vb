''' <summary>
''' Check-box control whose valueToString gives 1 for "Check", 0 for "Uncheck", and any other value
''' in quotes; its minimum width comes from the active profile.
''' </summary>
Public Class bbcheckbox : Inherits bbcontrol
    Public Overrides Function valueToString(ByVal value As Object) As String
        If value = "Check" Then Return 1
        If value = "Uncheck" Then Return 0
        Return bbcontrol.StringLimiter & (MyBase.valueToString(value)) & bbcontrol.StringLimiter
    End Function
    Public Overrides ReadOnly Property minwidth() As String
        Get
            Return Main_Form.ActiveProfile.CheckboxMinWidth
        End Get
    End Property

End Class
