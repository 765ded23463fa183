''' <summary>
''' A button that shows the gps resource image at its middle left and is tagged "Location".
''' </summary>
<Drawing.ToolBoxBitmap(GetType(Location), "gps.bmp")> _
Public Class Location
    Inherits Button

    Public Sub New()
        MyBase.New()
        Me.Image = My.Resources.gps
        Me.ImageAlign = ContentAlignment.MiddleLeft
        Me.Tag = "Location"

    End Sub

End Class
