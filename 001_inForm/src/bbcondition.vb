' A condition compares a target control with either a literal value or another control, using a
' one-character operator. ToString formats the literal through the target's type-specific
' bbcontrol, so text values gain quotes. Parse splits the text at the first operator character and
' infers the control type from whether the value is quoted.
Option Strict Off
Public Class bbcondition
    Implements controlvalued
    Private _targetcontrol As control_and_type
    Public Property targetcontrol() As control_and_type Implements controlvalued.targetcontrol
        Get
            Return _targetcontrol
        End Get
        Set(ByVal value As control_and_type)
            _targetcontrol = value
        End Set
    End Property
    Public Oper As String
    Public RightPart As control_and_type
    Private _value As Object
    Public Property value() As Object Implements controlvalued.value
        Get
            Return _value
        End Get
        Set(ByVal value As Object)
            _value = value
        End Set
    End Property
    Public Overrides Function ToString() As String
        Dim s As String = Me.targetcontrol.ReferenceName & Oper
        If RightPart Is Nothing Then
            s &= bbcontrolFactory.CreateBBControl(Me.targetcontrol.controltype).valueToString(value)
        Else
            s &= RightPart.ReferenceName
        End If
        Return s
    End Function
    Public Shared Function Parse(ByVal s As String) As bbcondition
        Dim c As New bbcondition()
        Dim pos As Integer
        ' Only the first =, < or > is used, so "a<=5" yields operator "<" and value "=5". Text
        ' with no operator returns a condition with no target, operator or value.
        pos = s.IndexOfAny("=<>")
        If pos > -1 Then
            c.Oper = s.Substring(pos, 1)
            c.value = (s.Substring(pos + 1))
            ' A quoted value such as "x" is taken as a Text Box with the quotes removed; anything
            ' unquoted is taken as a Number Box.
            If (c.value.ToString.StartsWith(bbcontrol.StringLimiter) And (c.value.ToString.EndsWith(bbcontrol.StringLimiter))) Then
                c.targetcontrol = New control_and_type("Text Box", s.Substring(0, pos), Nothing)
                c.value = c.value.ToString.Replace(bbcontrol.StringLimiter, "")
            Else
                c.targetcontrol = New control_and_type("Number Box", s.Substring(0, pos), Nothing)
            End If
        End If
        Return c

    End Function
End Class
