''' <summary>
''' Base description of a form control: public fields for layout, styling and events, width limits
''' read from the active profile, and valueToString, which subclasses override to quote or encode
''' values. StringLimiter is the shared double-quote character used for that quoting.
''' </summary>
Public Class bbcontrol
    Public name As String
    Public type As String
    Public defaultvalue As String
    Public length As Integer
    Public height As Integer
    Public bold As Boolean
    Public italic As Boolean
    Public underline As Boolean
    Public visible As Boolean
    Public editable As Boolean
    Public onevent As String ' actions
    Public optiongroup As String
    Public allowitemedit As Boolean
    Public uncheckevent As String
    Public selected As Boolean
    Public option_group As String
    Public label As String
    Public labeljustify As String
    Public Shared StringLimiter As Char = """"

    Public Overridable ReadOnly Property minwidth() As String
        Get
            Return Main_Form.ActiveProfile.MinimumCellWidth
        End Get
    End Property
    Public Overridable ReadOnly Property maxwidth() As String
        Get
            Return Main_Form.ActiveProfile.MaximumCellWidth
        End Get
    End Property

    ''' <summary>
    ''' Calls ToString directly, so a Nothing value throws NullReferenceException.
    ''' </summary>
    Public Overridable Function valueToString(ByVal value As Object) As String
        Return value.ToString()
    End Function
End Class
