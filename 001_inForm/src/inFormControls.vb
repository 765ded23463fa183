''' <summary>
''' Holds three WinForms controls. inFormTextBox passes MaxLength straight through to TextBox.
''' inFormNameBox sends its text through Main_Form.checkforillegalcharactersInName when validating.
''' SortingOrder is a small panel that flips its sort direction on each click and paints an embedded
''' bitmap chosen from that direction.
''' </summary>
Public Class inFormNameBox
    Inherits inFormTextBox

    ''' <summary>
    ''' Shared, so setting it changes the check for every name box at once. Its negation is what
    ''' gets passed to the check routine.
    ''' </summary>
    Public Shared fileload_mode As Boolean = False

    Protected Overrides Sub OnValidating(ByVal e As System.ComponentModel.CancelEventArgs)
        If Me.Text <> "" Then
            Dim str As String = Main_Form.checkforillegalcharactersInName(Me.Text, Not fileload_mode)
            ' If the check returns different text, validation is cancelled so focus stays in the
            ' box, and the returned text replaces what was typed. Empty text is not checked.
            If str <> Me.Text Then e.Cancel = True
            Me.Text = str
        End If
        MyBase.OnValidating(e)
    End Sub

End Class

<ToolboxBitmap(GetType(inFormTextBox))> _
Public Class inFormTextBox
    Inherits TextBox

    Public Overrides Property MaxLength() As Integer
        Get
            Return MyBase.MaxLength
        End Get
        Set(ByVal value As Integer)
            MyBase.MaxLength = value
        End Set
    End Property

    Protected Overrides Sub OnLeave(ByVal e As System.EventArgs)
        If Me.Text = "" Then
        ElseIf validatetextbox.allspaces(Me.Text) Then
        Else
        End If
        MyBase.OnLeave(e)
    End Sub

End Class


<ToolboxBitmap(GetType(SortingOrder), "SortAscending.bmp")> _
Public Class SortingOrder
    Inherits Panel
    ''' <summary>
    ''' This is the only state. Order and OrderXml are two string views of it.
    ''' </summary>
    Public Ascending As Boolean = True

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub SetDefaultSize()
        ' Matches the 15x15 size of the sort bitmaps drawn at 0,0.
        Me.Width = 15
        Me.Height = 15
    End Sub

    Public Property Order() As String
        Get
            Return IIf(Ascending, "Ascending", "Descending")
        End Get
        Set(ByVal Value As String)
            ' Any value other than exactly "Ascending" sets descending.
            Ascending = (Value = "Ascending")
        End Set
    End Property
    Public Property OrderXml() As String
        Get
            Return IIf(Ascending, "up", "down")
        End Get
        Set(ByVal Value As String)
            ' Any value other than exactly "up" sets descending.
            Ascending = (Value = "up")
        End Set
    End Property
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
        Dim btm As Bitmap
        Dim asm As System.Reflection.Assembly = System.Reflection.Assembly.GetEntryAssembly()
        Try
            ' With Ascending true, this loads "inForm.SortAscending.bmp". If the resource is
            ' missing, the Bitmap constructor throws, and the catch leaves only the base panel
            ' painted.
            Dim stream As IO.Stream = asm.GetManifestResourceStream("inForm.Sort" & Order & ".bmp")
            btm = New Bitmap(stream)
            Dim G As Graphics = e.Graphics
            If Not btm Is Nothing Then G.DrawImage(btm, 0, 0)
            btm.Dispose()
            stream.Close()
        Catch ex As Exception
        End Try
    End Sub


    Protected Overrides Sub OnClick(ByVal e As System.EventArgs)
        MyBase.OnClick(e)
        Ascending = Not Ascending
        ' Refresh repaints at once, so the bitmap for the new direction shows immediately.
        Me.Refresh()
    End Sub

End Class
