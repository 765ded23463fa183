''' <summary>
''' Radio button whose ToString returns its text field, whose values are quoted, and whose minimum
''' width comes from the active profile.
''' </summary>
Public Class bbradio : Inherits bbcontrol
    Public text As String
    Public Overrides ReadOnly Property minwidth() As String
        Get
            Return Main_Form.ActiveProfile.RadiobuttonMinWidth
        End Get
    End Property

    Public Overrides Function ToString() As String
        Return text
    End Function

    Public Overrides Function valueToString(ByVal value As Object) As String
        Return bbcontrol.StringLimiter & (MyBase.valueToString(value)) & bbcontrol.StringLimiter
    End Function

End Class
