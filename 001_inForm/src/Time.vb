''' <summary>
''' A TextBox subclass that adds only its own toolbox bitmap, clock.bmp.
''' </summary>
<Drawing.ToolBoxBitmap(GetType(Time), "clock.bmp")> _
Public Class Time
    Inherits TextBox

    Public Sub New()
        MyBase.New()
    End Sub

End Class
