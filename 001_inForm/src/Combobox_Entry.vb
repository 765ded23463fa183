''' <summary>
''' Holds one combo-box option's text, key, default, event and edit flags; ToString and Clone read
''' the key property.
''' </summary>
Public Class Combobox_Entry

    Public isdefault As Boolean
    Public optiontext As String
    Public onevent As String
    Public allowedit As Boolean = True

    ''' <summary>
    ''' An empty or unset stored key falls back to optiontext, so text "Yes" without a key returns
    ''' "Yes".
    ''' </summary>
    Public Property optionkey() As String
        Get
            If String.IsNullOrEmpty(_optionkey) Then
                Return optiontext
            Else
                Return _optionkey
            End If
        End Get
        Set(ByVal value As String)
            _optionkey = value
        End Set
    End Property
    Private _optionkey As String

    Public Overrides Function ToString() As String
        Return optionkey
    End Function

    Public Function Clone() As Object
        Dim coe As New Combobox_Entry
        coe.isdefault = isdefault
        coe.optiontext = optiontext
        ' Copies the resolved key, so a keyless entry's clone stores its text as an explicit key.
        coe.optionkey = optionkey
        coe.onevent = onevent
        coe.allowedit = allowedit
        Return coe
    End Function

End Class
