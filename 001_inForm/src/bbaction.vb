''' <summary>
''' An action that pairs a type string with an optional target control and a value, and can render
''' itself as display text. It also maps its type to lowercase IDs in two schemes: the "5" scheme
''' splits show and hide into subform variants, and From5to4 folds those back.
''' </summary>
Public Class bbaction
    Implements controlvalued
    Public type As String

    Private _targetcontrol As control_and_type
    Public Property targetcontrol() As control_and_type Implements controlvalued.targetcontrol
        Get
            Return _targetcontrol
        End Get
        Set(ByVal value As control_and_type)
            _targetcontrol = value
        End Set
    End Property
    ''' <summary>
    ''' The value is stored as a String even though the interface property is typed Object, so
    ''' anything assigned is converted to text.
    ''' </summary>
    Private _value As String
    Public Property value() As Object Implements controlvalued.value
        Get
            Return _value
        End Get
        Set(ByVal value As Object)
            _value = value
        End Set
    End Property
    Public Overrides Function ToString() As String
        Dim s As String = type & ": "
        If Not targetcontrol Is Nothing Then s &= targetcontrol.ToString
        ' The separator appears only when both a target and a non-empty value exist, giving "type:
        ' target = value"; with no target, the result is "type: value".
        If Not targetcontrol Is Nothing And value <> "" Then s &= " = "
        If value <> "" Then s &= value
        Return s
    End Function

    Public ReadOnly Property type5ID() As String
        Get
            ' for 5, we must distinguesh between SHOW TARGET OBJECT and SHOW SUBFORM
            If type.ToLower = "show" Then
                If Me.targetcontrol IsNot Nothing AndAlso Me.targetcontrol.controltype = "Sub Form" Then
                    Return "showsubform"
                End If
            ElseIf type.ToLower = "hide" Then
                If Me.targetcontrol IsNot Nothing AndAlso Me.targetcontrol.controltype = "Sub Form" Then
                    Return "hidesubform"
                End If
            End If
            ' Any other type, or show/hide on a target that is not a subform, is lowercased with
            ' spaces removed, e.g. "Set Value" becomes "setvalue".
            Return type.ToLower.Replace(" ", "")
        End Get
    End Property
    Public ReadOnly Property type4ID() As String
        Get
            Return type.ToLower.Replace(" ", "")
        End Get
    End Property
    Public Shared Function From5to4(ByVal type5ID As Object) As Object
        If type5ID = "showsubform" Then Return "show"
        If type5ID = "hidesubform" Then Return "hide"
        Return type5ID
    End Function
End Class
