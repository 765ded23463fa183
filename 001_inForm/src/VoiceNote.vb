''' <summary>
''' A button that shows the voice resource image at its middle left and sets no Tag.
''' </summary>
<Drawing.ToolBoxBitmap(GetType(VoiceNote), "voice.bmp")> _
Public Class VoiceNote
    Inherits Button

    Public Sub New()
        MyBase.New()
        Me.Image = My.Resources.voice
        Me.ImageAlign = ContentAlignment.MiddleLeft
    End Sub

End Class
