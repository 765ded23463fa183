' A user control that lists toolbox items, one for each type in windowsFormsToolTypes. Each item
' uses the bitmap from the type's ToolboxBitmapAttribute, or a blank 16 by 16 bitmap when there is
' none. The list is drawn by hand with friendlier names. Hovering selects a row, the arrow keys
' move the selection, and pressing the mouse starts a drag that carries the selected ToolboxItem.
' selectedIndex and lastSelectedIndex are shared by the mouse, key and paint handlers to decide
' which rows to repaint. The first Paint selects row 0.
Option Strict On
Option Explicit On

Imports System
Imports System.Drawing
Imports System.Drawing.Design
Imports System.Windows.Forms
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Collections
Imports System.Runtime.InteropServices

Public Class MyToolBox
    Inherits UserControl

    ''' <summary>
    ''' Stays True until the first Paint, so SelectPointer runs only once.
    ''' </summary>
    Private initialPaint As Boolean = True
    Private pointer As ToolboxItem
    ''' <summary>
    ''' The row the arrow keys move and SelectedTool reads; list_MouseMove keeps it in step with the
    ''' hovered row.
    ''' </summary>
    Private selectedIndex As Integer
    ''' <summary>
    ''' The order of this array sets the row order in listWindowsForms, one row per type.
    ''' </summary>
    Private windowsFormsToolTypes As Type() = New Type() { _
        GetType(System.Windows.Forms.Label), _
        GetType(System.Windows.Forms.TextBox), _
        GetType(Numberbox), _
        GetType(System.Windows.Forms.ComboBox), _
        GetType(System.Windows.Forms.CheckBox), _
        GetType(System.Windows.Forms.RadioButton), _
        GetType(System.Windows.Forms.Button), _
        GetType(System.Windows.Forms.LinkLabel), _
        GetType(Time), _
        GetType(DateControl), _
        GetType(LineControl), _
        GetType(Picture), _
        GetType(Location), _
        GetType(VoiceNote)}

    ''' <summary>
    ''' The row last painted as selected. A value of -1 means none yet, so every row draws
    ''' unselected and no old row is invalidated.
    ''' </summary>
    Private lastSelectedIndex As Integer = -1

    Public Sub New()
        MyBase.New()

        InitializeComponent()

        'Setup the pointer
        pointer = New ToolboxItem
        pointer.DisplayName = "<Pointer>"
        pointer.Bitmap = New Bitmap(16, 16)

        FillToolbox()
    End Sub

    ''' <summary>
    ''' Builds a ToolboxItem for each type, so its display name comes from the type, and gives each
    ''' one a bitmap so that drawing and measuring can always read Bitmap.Width and Bitmap.Height.
    ''' </summary>
    Private Sub FillToolbox()

        Dim lb As New ListBox
        lb.Items.Add(Me.pointer)

        For Each t As Type In windowsFormsToolTypes
            Dim tbi As ToolboxItem = New ToolboxItem(t)
            Dim attr As ToolboxBitmapAttribute = _
                  TryCast(TypeDescriptor.GetAttributes(t)(GetType(ToolboxBitmapAttribute)), _
                  ToolboxBitmapAttribute)
            If Not (attr Is Nothing) Then
                ' Loads the image the attribute names for the type, for example line.bmp for
                ' LineControl.
                tbi.Bitmap = CType(attr.GetImage(t), Bitmap)
            End If
            ' Mono gives no image for the framework's own controls.
            If tbi.Bitmap Is Nothing Then tbi.Bitmap = New Bitmap(16, 16)

            listWindowsForms.Items.Add(tbi)
        Next
    End Sub

    ''' <summary>
    ''' Copies the items of the first control in tabpanel into a ToolboxItem array; every item must
    ''' be a ToolboxItem for the copy to succeed. An empty list gives a zero-length array, because
    ''' the bound is Count - 1 = -1.
    ''' </summary>
    Public Function GetAllTools() As ToolboxItemCollection
        Dim arl As New ArrayList
        Dim lb As ListBox = TryCast(Me.tabpanel.Controls(0), ListBox)
        arl.AddRange(lb.Items)

        Dim tbi(arl.Count - 1) As ToolboxItem

        arl.CopyTo(tbi)
        Return New ToolboxItemCollection(tbi)
    End Function

    ''' <summary>
    ''' The category argument is not used, so this returns the same items as GetAllTools, copied
    ''' straight from the list.
    ''' </summary>
    Public Function GetToolsFromCategory(ByVal category As String) As ToolboxItemCollection
        Dim lb As ListBox = TryCast(Me.tabpanel.Controls(0), ListBox)

        Dim tbi(lb.Items.Count - 1) As ToolboxItem
        lb.Items.CopyTo(tbi, 0)

        Return New ToolboxItemCollection(tbi)
    End Function

#Region "GDI+ Drawing on ToolboxComponentsCreator"

    ''' <summary>
    ''' Paints a selected row gray with a slate-blue border inset by one pixel, once
    ''' lastSelectedIndex has been set. Every other row is light slate gray. The icon and name are
    ''' drawn on top.
    ''' </summary>
    Private Sub list_DrawItem(ByVal sender As Object, ByVal e As DrawItemEventArgs) Handles listWindowsForms.DrawItem
        Dim lb As ListBox = TryCast(sender, ListBox)
        Dim selectionRect As Rectangle = New Rectangle(e.Bounds.Left + 1, e.Bounds.Top + 1, e.Bounds.Width - 2, e.Bounds.Height - 2)

        If e.Index = lb.SelectedIndex And Not (lastSelectedIndex = -1) Then

            e.Graphics.FillRectangle(Brushes.Gray, e.Bounds)
            e.Graphics.DrawRectangle(Pens.SlateBlue, selectionRect)
        Else
            e.Graphics.FillRectangle(Brushes.LightSlateGray, e.Bounds)
        End If

        Dim tool As ToolboxItem = TryCast(lb.Items(e.Index), ToolboxItem)
        ' These lines rewrite the stored DisplayName, so every later read, SelectedTool's
        ' included, sees the friendlier name.
        If tool.DisplayName = "TextBox" Then tool.DisplayName = "Text Entry"
        If tool.DisplayName = "Numberbox" Then tool.DisplayName = "Number Entry"
        If tool.DisplayName = "ComboBox" Then tool.DisplayName = "Select Box"
        If tool.DisplayName = "CheckBox" Then tool.DisplayName = "Check Box"
        If tool.DisplayName = "RadioButton" Then tool.DisplayName = "Radio Button"
        If tool.DisplayName = "DateControl" Then tool.DisplayName = "Date"
        If tool.DisplayName = "LineControl" Then tool.DisplayName = "Line"
        If tool.DisplayName = "LinkLabel" Then tool.DisplayName = "Text Link"
        If tool.DisplayName = "Picture" Then tool.DisplayName = "Picture"
        If tool.DisplayName = "Location" Then tool.DisplayName = "GPS Location"
        If tool.DisplayName = "VoiceNote" Then tool.DisplayName = "Voice Note"

        ' With a 16 by 16 bitmap in a row whose bounds start at (0, 25), the icon goes to (2, 30,
        ' 16, 16) and the text starts at (18, 33).
        Dim iconDimensionAndHeight As Integer = tool.Bitmap.Height
        Dim iconRect As Rectangle = New Rectangle(e.Bounds.Location.X + 2, e.Bounds.Location.Y + 5, tool.Bitmap.Width, iconDimensionAndHeight)
        Dim textRect As Rectangle = New Rectangle(e.Bounds.Location.X + 2 + iconRect.Width, e.Bounds.Location.Y + 8, e.Bounds.Width - iconRect.Width, iconDimensionAndHeight)

        e.Graphics.DrawImage(tool.Bitmap, iconRect)
        e.Graphics.DrawString(tool.DisplayName, lb.Font, Brushes.White, textRect)
    End Sub

    ''' <summary>
    ''' Repaints the old row first, then moves the selection by one row within 0 to Count - 1. Enter
    ''' does nothing. Finally it records the new selection for the next repaint.
    ''' </summary>
    Private Sub list_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles listWindowsForms.KeyDown
        Dim list As ListBox = TryCast(sender, ListBox)
        If Not (lastSelectedIndex = -1) Then list.Invalidate(list.GetItemRectangle(lastSelectedIndex))

        Select Case e.KeyCode
            Case Keys.Up
                If selectedIndex > 0 Then
                    selectedIndex -= 1
                    list.SelectedIndex = selectedIndex
                    list.Invalidate(list.GetItemRectangle(selectedIndex))
                End If
                ' Handled, so the list does not move the selection a second time.
                e.Handled = True
            Case Keys.Down
                If selectedIndex + 1 < list.Items.Count Then
                    selectedIndex += 1
                    list.SelectedIndex = selectedIndex
                    list.Invalidate(list.GetItemRectangle(selectedIndex))
                End If
                e.Handled = True
            Case Keys.Enter
        End Select

        lastSelectedIndex = list.SelectedIndex
    End Sub

    ''' <summary>
    ''' Every row is 25 pixels high, which fits the icon's 5-pixel offset plus a 16-pixel bitmap.
    ''' The width is the bitmap width plus the measured name width.
    ''' </summary>
    Private Sub list_MeasureItem(ByVal sender As Object, ByVal e As MeasureItemEventArgs) Handles listWindowsForms.MeasureItem
        Dim list As ListBox = TryCast(sender, ListBox)

        Dim tool As ToolboxItem = TryCast(list.Items(e.Index), ToolboxItem)

        Dim textSize As Size = e.Graphics.MeasureString(tool.DisplayName, list.Font).ToSize()
        e.ItemWidth = tool.Bitmap.Width + textSize.Width
        e.ItemHeight = 25
    End Sub

    ''' <summary>
    ''' Hovering has already selected the row under the mouse, so a press drags that row's
    ''' ToolboxItem itself as the drag data.
    ''' </summary>
    Private Sub list_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles listWindowsForms.MouseDown
        Dim list As ListBox = TryCast(sender, ListBox)

        If list.SelectedIndex > -1 Then
            Dim SelectedLabel As Object = list.Items(list.SelectedIndex)
            list.DoDragDrop(SelectedLabel, DragDropEffects.All)
        End If
    End Sub

    Private Sub list_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles listWindowsForms.MouseMove
        Dim list As ListBox = TryCast(sender, ListBox)
        ' On Mono the list still sees the mouse while a drag is out of it, over no row.
        If list.IndexFromPoint(e.Location) = ListBox.NoMatches Then Exit Sub
        list.SelectedIndex = list.IndexFromPoint(e.Location)

        ' Repaints only when the hovered row changes: the old row loses its highlight and the new
        ' row gains it.
        If list.SelectedIndex <> lastSelectedIndex Then
            If Not (lastSelectedIndex = -1) Then list.Invalidate(list.GetItemRectangle(lastSelectedIndex))

            lastSelectedIndex = list.SelectedIndex

            selectedIndex = list.SelectedIndex

            list.Invalidate(list.GetItemRectangle(list.SelectedIndex))
        End If
    End Sub

    ''' <summary>
    ''' Repaints the row at the old selectedIndex, then selects row 0 and repaints it; the list
    ''' needs at least one row.
    ''' </summary>
    Public Sub SelectPointer()
        Dim lb As ListBox = TryCast(Me.tabpanel.Controls(0), ListBox)
        lb.Invalidate(lb.GetItemRectangle(selectedIndex))

        selectedIndex = 0
        lb.SelectedIndex = 0
        lb.Invalidate(lb.GetItemRectangle(selectedIndex))

    End Sub

    ''' <summary>
    ''' Runs on every Paint but acts only on the first one.
    ''' </summary>
    Private Sub ToolboxPane_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles Me.Paint
        ' Do only for the initial painting
        If initialPaint Then
            SelectPointer()
        End If

        initialPaint = False
    End Sub

#End Region

    ''' <summary>
    ''' Returns the item at selectedIndex, or Nothing when that item is not a ToolboxItem.
    ''' </summary>
    Public ReadOnly Property SelectedTool() As ToolboxItem
        Get
            Dim tools As ListBox = TryCast(tabpanel.Controls(0), ListBox)

            Dim tool As ToolboxItem = TryCast(tools.Items(selectedIndex), ToolboxItem)
            Return tool
        End Get
    End Property

End Class
