''' <summary>
''' A control that paints nothing of its own beyond the base Control painting.
''' </summary>
Public Class VSpacer
    Inherits Control

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
    End Sub

End Class
