''' <summary>
''' A TextBox subclass that adds only its own toolbox bitmap, numberbox.bmp.
''' </summary>
<Drawing.ToolBoxBitmap(GetType(Numberbox), "numberbox.bmp")> _
Public Class Numberbox
    Inherits TextBox

    Public Sub New()
        MyBase.New()
    End Sub

End Class
