''' <summary>
''' Names a control, optionally prefixed by a subform, along with its type. Both subform fields
''' default to Main_Form.TreeMainFormText, and ReferenceName and ToString rebuild the display text
''' from them.
''' </summary>
Public Class control_and_type
    Public controlname As String
    Public controltype As String
    Public subformname As String = Main_Form.TreeMainFormText
    Public subformnameSource As String = Main_Form.TreeMainFormText

    Public Sub New()
    End Sub

    Public Sub New(ByVal type As String, ByVal name As String, ByVal subformSource As String)
        Me.New(name, IIf(subformSource Is Nothing, Main_Form.TreeMainFormText, subformSource))
        Me.controltype = type
    End Sub

    Public Sub New(ByVal name As String, ByVal subformSource As String)
        Dim index As Integer
        ' Splits at the first dot: "Sub1.Button1" gives subform "Sub1" and control "Button1", and
        ' "a.b.c" keeps "b.c" as the control.
        index = name.IndexOf(".")
        If index = -1 Then
            Me.controlname = name
        Else
            Me.subformname = name.Substring(0, index)
            Me.controlname = name.Substring(index + 1) 'i.e. everthing after the .
        End If

        If Not subformSource Is Nothing Then
            Me.subformnameSource = subformSource
        End If


    End Sub

    Public Property ReferenceName As String
        Get
            ' The prefix is dropped when the subform is the main form, so main-form controls show
            ' a bare name.
            Return IIf(Me.subformname <> Main_Form.TreeMainFormText, Me.subformname & ".", "") & Me.controlname
        End Get
        Set(value As String)
            Me.controlname = value
        End Set
    End Property


    Public Overrides Function ToString() As String
        Dim controlnametostring As String = Me.ReferenceName
        If Me.controltype Is Nothing Then
            Return controlnametostring
        Else
            ' Type "Button" with name "ok" shows "Button: ok"; a missing name, or one equal to the
            ' type, shows only the type.
            Return Me.controltype & IIf(((Me.controlname Is Nothing) Or (Me.controlname = Me.controltype)), "", ": " + controlnametostring)
        End If
    End Function

End Class
