''' <summary>
''' A profile variant for a 320-wide form split into 4 columns; all other settings keep the base
''' defaults.
''' </summary>
Public Class BlackBerryProfile
    Inherits Profile

    Sub New()
        MyBase.New()
        Me.FormWidth = 320
        Me.ColsCount = 4
    End Sub
End Class
