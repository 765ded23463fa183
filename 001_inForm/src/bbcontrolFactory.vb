''' <summary>
''' Maps a control-type name, given directly or through a control_and_type, to the matching
''' bbcontrol subclass, and stores that name in the new instance's type field.
''' </summary>
Public Class bbcontrolFactory
    Public Shared Function CreateBBControl(ByVal ct As control_and_type) As bbcontrol
        Return CreateBBControl(ct.controltype)
    End Function
    Public Shared Function CreateBBControl(ByVal controltype As String) As bbcontrol
        Dim innerbbcontrol As New bbcontrol
        ' Matching is exact and case-sensitive; an unknown name such as "Sub Form" keeps the plain
        ' bbcontrol created above.
        Select Case controltype
            Case "Time" : innerbbcontrol = New bbtime()
            Case "Check Box" : innerbbcontrol = New bbcheckbox()
            Case "Date" : innerbbcontrol = New bbdate()
            Case "Radio Button" : innerbbcontrol = New bbradio()
            Case "Horizontal Line" : innerbbcontrol = New bbline()
            Case "Text Box" : innerbbcontrol = New bbtextbox()
            Case "Select Box" : innerbbcontrol = New bbselectbox()
            Case "Number Box" : innerbbcontrol = New bbnumberbox()
            Case "$SUBMITTO" : innerbbcontrol = New bbsubmitto
        End Select
        innerbbcontrol.type = controltype
        Return innerbbcontrol
    End Function
End Class
