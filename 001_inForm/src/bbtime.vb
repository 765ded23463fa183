''' <summary>
''' Time control whose minimum width comes from the active profile's time setting.
''' </summary>
Public Class bbtime : Inherits bbcontrol

    Public Overrides ReadOnly Property minwidth() As String
        Get
            Return Main_Form.ActiveProfile.TimeMinWidth
        End Get
    End Property
End Class
