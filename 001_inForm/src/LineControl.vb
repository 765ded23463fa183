''' <summary>
''' Draws a horizontal black line through the vertical middle of the control, from x = 2 to four
''' pixels short of the right edge. For a 100 by 20 control, the line runs from (2, 10) to (96, 10).
''' The constructor turns on double-buffered painting that the control does entirely itself in
''' WM_PAINT, and lets the control take a transparent back color.
''' </summary>
<Drawing.ToolBoxBitmap(GetType(LineControl), "line.bmp")> _
Public Class LineControl
    Inherits Control

    Dim pen As New Pen(Color.Black)

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        SetStyle(System.Windows.Forms.ControlStyles.DoubleBuffer, True)
        SetStyle(System.Windows.Forms.ControlStyles.OptimizedDoubleBuffer, True)
        SetStyle(System.Windows.Forms.ControlStyles.UserPaint, True)
        SetStyle(System.Windows.Forms.ControlStyles.AllPaintingInWmPaint, True)
        SetStyle(System.Windows.Forms.ControlStyles.ContainerControl, False)
        SetStyle(System.Windows.Forms.ControlStyles.SupportsTransparentBackColor, True)
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)

        MyBase.OnPaint(e)
        Dim startX As Integer = 2
        Dim centerY As Integer = CInt(Me.Height / 2)
        e.Graphics.DrawLine(pen, startX, centerY, Me.Width - 4, centerY)
    End Sub

End Class
