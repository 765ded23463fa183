''' <summary>
''' Date control whose minimum width comes from the active profile's date setting.
''' </summary>
Public Class bbdate : Inherits bbcontrol
    Public Overrides ReadOnly Property minwidth() As String
        Get
            Return Main_Form.ActiveProfile.DateMinWidth
        End Get
    End Property

End Class
