''' <summary>
''' A button with no text and no auto-sizing that shows the InsertPictureHS image centered and is
''' tagged "Picture".
''' </summary>
<Drawing.ToolBoxBitmap(GetType(Picture), "picture.bmp")> _
Public Class Picture
    Inherits Button


    Public Sub New()
        MyBase.New()
        Me.AutoSize = False
        Me.Text = ""
        Me.ImageAlign = ContentAlignment.MiddleCenter
        Me.Image = My.Resources.InsertPictureHS
        Me.Tag = "Picture"

    End Sub

End Class
