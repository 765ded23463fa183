' Holds a layout profile and pushes it onto SplitterTable tables. The profile covers form bounds,
' grid size, row height, and per-control fonts, heights and placeholder texts. AplyProfile() hands
' each table in Main_Form.Tables to AplyProfile(t). That call resizes and places the table, adds
' or deletes rows and columns to match the profile, computes one cell width, and calls ApplyToCell
' on every cell. ApplyToCell chooses settings by the control's runtime type name and rewrites its
' font, height and text. The constructor fills in defaults, which subclasses override after
' calling MyBase.New().
Imports System.Drawing
Imports SplitterTable

Public Class Profile
#Region "Feilds"
    ''' <summary>
    ''' Backing fields for the properties below. Several heights and minimum widths are Integer here
    ''' even though their properties are typed String, so values are converted on every get and set.
    ''' </summary>
    Private _deviceType As String
    Private _colsCount As Integer
    Private _rowsCount As Integer
    Private _formWidth As Integer
    Private _formHeight As Integer
    Private _formLeft As Integer
    Private _formTop As Integer
    Private _minimumCellWidth As Integer
    Private _maximumCellWidth As Integer
    Private _rowHeight As Integer
    'LableFont'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private _lableFont As Font
    Private _lableDefaultText As String
    'TextLinkFont'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private _textlinkFont As Font
    Private _textlinkDefaultText As String
    Private _textlinkForeColor As String
    'TextBoxFont'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private _textboxFont As Font
    Private _textboxDefaultText As String
    Private _textboxHeigth As Integer
    'NumberBoxFont'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private _numberboxFont As Font
    Private _numberboxDefaultText As String
    Private _numberboxHeigth As Integer
    'ComboBox(SelectBox)Font'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private _selectboxFont As Font
    Private _selectboxDefaultText As String
    Private _selectboxHeigth As Integer
    'DateField Font'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private _dateFont As Font
    Private _dateHeigth As Integer
    Private _dateMinWidth As Integer
    'TimeField Font'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private _timeFont As Font
    Private _timeDefaultText As String
    Private _timeHeigth As Integer
    Private _timeMinWidth As Integer
    'ButtonField Font'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private _buttonFont As Font
    Private _buttonDefaultText As String
    Private _buttonHeigth As Integer
    'CheckBoxField Font'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private _checkboxFont As Font
    Private _checkboxMinWidth As Integer
    'RadioButtonField Font'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private _radiobuttonFont As Font
    Private _radiobuttonMinWidth As Integer
#End Region
#Region "Methods"
    ''' <summary>
    ''' Each call rewrites the shared TableCell.DefaultCellWidth, so the last table enumerated
    ''' decides its final value. The parent of Table1 is refreshed once per table.
    ''' </summary>
    Public Sub AplyProfile()
        Dim table As SplitterTable.Table
        For Each table In Main_Form.Tables.Values
            AplyProfile(table)
        Next
    End Sub
    ''' <summary>
    ''' Rows and columns are matched first, so the cell width computed below divides by the adjusted
    ''' column count. Cells are only restyled after the grid has its final shape.
    ''' </summary>
    Public Sub AplyProfile(ByVal t As SplitterTable.Table)
        ' table and t refer to the same object, and both names are used below.
        Dim table As SplitterTable.Table = t
        table.Size = New Size(Me.FormWidth, Me.FormHeight)
        If (Me.RowsCount > t.RowsCount) Then
            t.AddRows(Me.RowsCount - t.RowsCount)
        ElseIf (Me.RowsCount < t.RowsCount) Then
            Dim m As Integer = t.RowsCount
            Dim c As Integer = Me.RowsCount
            ' Deletes from the last index down to the profile count so that the lower indices do
            ' not shift during the loop. For example, 16 rows against a profile of 10 deletes
            ' indices 15 through 10, which is six rows.
            For i As Integer = m - 1 To c Step -1
                t.DeleteRow(i, False)
            Next
        End If

        If (Me.ColsCount > t.ColsCount) Then
            t.AddCols(Me.ColsCount - t.ColsCount)
        ElseIf (Me.ColsCount < t.ColsCount) Then
            Dim m As Integer = t.ColsCount
            Dim c As Integer = Me.ColsCount
            ' Deletes from the highest index down to ColsCount, as for the rows above.
            For i As Integer = m - 1 To c Step -1
                t.DeleteCol(i)
            Next
        End If
        ' Computes the width per column minus 7. "/" is floating-point division, and the
        ' assignment rounds to Integer with halves going to the even number. A width of 275 over 2
        ' columns gives 137.5 - 7 = 130.5, stored as 130; 180 over 2 gives 83; 320 over 4 gives
        ' 73. A column count of zero makes the quotient infinite, and the conversion throws an
        ' OverflowException.
        Dim nw As Integer = (table.Width / t.ColsCount) - 7

        table.RowHeigth = Me.RowHeight
        ' Sets the position as well as the size. Width and height repeat what Size received at the
        ' top.
        t.Bounds = New Rectangle(Me.FormLeft, Me.FormTop, Me.FormWidth, Me.FormHeight)
        ' Visits every row and column index. GetCell may return Nothing, and those positions are
        ' skipped.
        For i As Integer = 0 To t.RowsCount - 1
            For j As Integer = 0 To t.ColsCount - 1
                ' DefaultCellWidth is accessed through the type, so it is shared by every cell of
                ' every table, not only t. The check skips the write once the value already
                ' matches.
                If (nw <> TableCell.DefaultCellWidth) Then
                    TableCell.DefaultCellWidth = nw
                End If
                Dim cell As TableCell = t.GetCell(i, j)
                If (Not cell Is Nothing) Then
                    ' Only cells without a Tag are forced to the computed width; tagged cells keep
                    ' the width they already have.
                    If (cell.Tag Is Nothing) Then
                        cell.Width = nw
                    End If
                    ' Runs for tagged and untagged cells alike.
                    ApplyToCell(cell)
                End If
            Next
        Next
        ' Repaints the container of Main_Form.Table1 so the new layout shows, whichever table was
        ' passed in.
        Main_Form.Table1.Parent.Refresh()
    End Sub
    ''' <summary>
    ''' Restyles one cell's control. Cases match the exact runtime type name, so a derived type with
    ''' another name matches no case and only gets the text and font-style steps after the Select.
    ''' txt starts as the control's current text, so CheckBox, RadioButton and LineControl keep
    ''' their text unless the Tag supplies one. A cell with a control must carry a panel_combobox in
    ''' its Tag. The Tag is cast and read after the Select, and Nothing or another type there
    ''' throws.
    ''' </summary>
    Public Sub ApplyToCell(ByVal cell As TableCell)
        Dim ctrl As Control = cell.Control
        ' Cells without a control are left untouched.
        If (Not ctrl Is Nothing) Then
            Dim name As String = ctrl.GetType.Name
            Dim txt As String = ctrl.Text
            ' Captured before any case replaces the font, so the original style can be restored at
            ' the end.
            Dim oldfont As Drawing.Font = ctrl.Font
            Select Case name
                Case "Label"
                    ctrl.Font = Me.LableFont
                    txt = Me.LableDefaultText
                    TryCast(ctrl, Windows.Forms.Label).TextAlign = ContentAlignment.MiddleLeft
                Case "TextBox"
                    ctrl.Font = Me.TextboxFont
                    txt = Me.TextboxDefaultText
                    ctrl.Height = Me.TextboxHeigth
                Case "Numberbox"
                    ctrl.Font = Me.NumberboxFont
                    txt = Me.NumberboxDefaultText
                    ctrl.Height = Me.NumberboxHeigth
                Case "CheckBox"
                    ctrl.Font = Me.CheckboxFont
                Case "RadioButton"
                    ctrl.Font = Me.RadiobuttonFont
                Case "Button"
                    ctrl.Font = Me.ButtonFont
                    txt = Me.ButtonDefaultText
                    ' ButtonHeigth is typed String, so it is converted back to Integer here; the
                    ' same holds for DateHeigth and TimeHeigth below.
                    ctrl.Height = CType(Me.ButtonHeigth, Integer)
                Case "LinkLabel"
                    ctrl.Font = Me.TextLinkFont
                    txt = Me.TextLinkDefaultText
                    TryCast(ctrl, LinkLabel).TextAlign = ContentAlignment.MiddleLeft
                Case "DateControl"
                    ctrl.Font = Me.DateFont
                    txt = Profile.DateDefaultText
                    ctrl.Height = CType(Me.DateHeigth, Integer)
                Case "Time"
                    ctrl.Font = Me.TimeFont
                    txt = Profile.TimeDefaultText
                    ctrl.Height = CType(Me.TimeHeigth, Integer)
                Case "LineControl"
                    ' Only the cell height changes; the control keeps its font and size.
                    cell.Height = 10
                Case "ComboBox"
                    ctrl.Font = Me.SelectboxFont
                    txt = Me.SelectboxDefaultText
                    ' For combo boxes the cell gets the height, not the control.
                    cell.Height = CType(Me.SelectboxHeigth, Integer)
            End Select
            ' A non-empty bbdefaultvalue in the Tag overrides both the profile default and the
            ' control's existing text.
            If String.IsNullOrEmpty(CType(cell.Tag, panel_combobox).bbdefaultvalue) Then
                ctrl.Text = txt
            Else
                ctrl.Text = CType(cell.Tag, panel_combobox).bbdefaultvalue
            End If
            ' The profile's font stays, with the bold, italic and underline the control had.
            ctrl.Font = New Drawing.Font(ctrl.Font, oldfont.Style)
            CType(cell.Tag, panel_combobox).bbcellwidth = CType(cell.Tag, panel_combobox).bbcellwidth
        End If
    End Sub
#End Region
#Region "Constructor"
    ''' <summary>
    ''' Base defaults. Subclasses call MyBase.New() first and then override some values, so anything
    ''' they skip keeps these. For example, BlackBerryProfile keeps 10 rows and
    ''' BlackBerryPearlProfile keeps 2 columns.
    ''' </summary>
    Sub New()
        Me.FormLeft = 131
        Me.FormTop = 4
        Me.FormWidth = 275
        Me.FormHeight = 302
        Me.ColsCount = 2
        Me.RowsCount = 10
        Me.RowHeight = 25
        Me.MinimumCellWidth = 7
        Me.MaximumCellWidth = 100
        'label font''''''''''''''''''''''
        Me.LableFont = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LableDefaultText = "Label"
        'Textbox Font'''''''''''''''''''''
        Me.TextboxFont = New System.Drawing.Font("Verdana", 10.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextboxHeigth = 25
        Me.TextboxDefaultText = "ABC"
        'Numberbox Font'''''''''''''''''''''
        Me.NumberboxFont = New Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumberboxHeigth = 25
        Me.NumberboxDefaultText = "123"
        'SelectBox Font""""""""""""""""""""""""""""""""""
        Me.SelectboxFont = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SelectboxDefaultText = ""
        ' CStr matches the String type of the height properties; the setter converts the value
        ' back into an Integer field.
        Me.SelectboxHeigth = CStr(25)
        'TextLink Font""""""""""""""""""""""""""""""""""""
        Me.TextLinkFont = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextLinkDefaultText = "Text Link"
        'Date Font'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Me.DateFont = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateHeigth = CStr(25)
        Me.DateMinWidth = CStr(35)
        'Time Font''''''''''''''''''''''''''''''''''''''''''
        Me.TimeFont = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TimeHeigth = CStr(25)
        Me.TimeMinWidth = CStr(22)
        'Button Font'''''''''''''''''''''''''''''''''''''''''
        Me.ButtonFont = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonDefaultText = "Button"
        Me.ButtonHeigth = CStr(25)
        'RadioButton Font'''''''''''''''''''''''''''''''
        Me.RadiobuttonFont = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ' 7.5 passes through a String into an Integer field and is rounded there, halves to even,
        ' so 8 is stored; the same happens to CheckboxMinWidth.
        Me.RadiobuttonMinWidth = CStr(7.5)
        'CheckBox Font'''''''''''''''''''''''''''''''''''''''''''''''''''''
        Me.CheckboxFont = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckboxMinWidth = CStr(7.5)
    End Sub
#End Region
#Region "Properties"
    ''' <summary>
    ''' The constructor does not set this, so it starts as Nothing.
    ''' </summary>
    Public Property DeviceType() As String
        Get
            Return _deviceType
        End Get
        Set(ByVal value As String)
            _deviceType = value
        End Set
    End Property
    Public Property FormWidth() As Integer
        Get
            Return _formWidth
        End Get
        Set(ByVal value As Integer)
            _formWidth = value
        End Set
    End Property
    Public Property FormHeight() As Integer
        Get
            Return _formHeight
        End Get
        Set(ByVal value As Integer)
            _formHeight = value
        End Set
    End Property
    Public Property FormTop() As Integer
        Get
            Return _formTop
        End Get
        Set(ByVal value As Integer)
            _formTop = value
        End Set
    End Property
    Public Property FormLeft() As Integer
        Get
            Return _formLeft
        End Get
        Set(ByVal value As Integer)
            _formLeft = value
        End Set
    End Property
    Public Property ColsCount() As Integer
        Get
            Return _colsCount
        End Get
        Set(ByVal value As Integer)
            _colsCount = value
        End Set
    End Property
    Public Property RowsCount() As Integer
        Get
            Return _rowsCount
        End Get
        Set(ByVal value As Integer)
            _rowsCount = value
        End Set
    End Property
    Public Property MinimumCellWidth() As Integer
        Get
            Return _minimumCellWidth
        End Get
        Set(ByVal value As Integer)
            _minimumCellWidth = value
        End Set
    End Property
    Public Property MaximumCellWidth() As Integer
        Get
            Return _maximumCellWidth
        End Get
        Set(ByVal value As Integer)
            _maximumCellWidth = value
        End Set
    End Property
    Public Property RowHeight() As Integer
        Get
            Return _rowHeight
        End Get
        Set(ByVal value As Integer)
            _rowHeight = value
        End Set
    End Property
    Public Property LableFont() As Font
        Get
            Return _lableFont
        End Get
        Set(ByVal value As Font)
            _lableFont = value
        End Set
    End Property
    Public Property LableDefaultText() As String
        Get
            Return _lableDefaultText
        End Get
        Set(ByVal value As String)
            _lableDefaultText = value
        End Set
    End Property
    Public Property TextLinkFont() As Font
        Get
            Return _textlinkFont
        End Get
        Set(ByVal value As Font)
            _textlinkFont = value
        End Set
    End Property
    Public Property TextLinkDefaultText() As String
        Get
            Return _textlinkDefaultText
        End Get
        Set(ByVal value As String)
            _textlinkDefaultText = value
        End Set
    End Property
    ''' <summary>
    ''' The constructor does not set this, so it starts as Nothing.
    ''' </summary>
    Public Property TextLinkForeColor() As String
        Get
            Return _textlinkForeColor
        End Get
        Set(ByVal value As String)
            _textlinkForeColor = value
        End Set
    End Property
    Public Property TextboxFont() As Font
        Get
            Return _textboxFont
        End Get
        Set(ByVal value As Font)
            _textboxFont = value
        End Set
    End Property
    Public Property TextboxDefaultText() As String
        Get
            Return _textboxDefaultText
        End Get
        Set(ByVal value As String)
            _textboxDefaultText = value
        End Set
    End Property
    Public Property TextboxHeigth() As Integer
        Get
            Return _textboxHeigth
        End Get
        Set(ByVal value As Integer)
            _textboxHeigth = value
        End Set
    End Property
    Public Property NumberboxFont() As Font
        Get
            Return _numberboxFont
        End Get
        Set(ByVal value As Font)
            _numberboxFont = value
        End Set
    End Property
    Public Property NumberboxDefaultText() As String
        Get
            Return _numberboxDefaultText
        End Get
        Set(ByVal value As String)
            _numberboxDefaultText = value
        End Set
    End Property
    Public Property NumberboxHeigth() As Integer
        Get
            Return _numberboxHeigth
        End Get
        Set(ByVal value As Integer)
            _numberboxHeigth = value
        End Set
    End Property
    Public Property SelectboxFont() As Font
        Get
            Return _selectboxFont
        End Get
        Set(ByVal value As Font)
            _selectboxFont = value
        End Set
    End Property
    Public Property SelectboxDefaultText() As String
        Get
            Return _selectboxDefaultText
        End Get
        Set(ByVal value As String)
            _selectboxDefaultText = value
        End Set
    End Property
    ''' <summary>
    ''' Typed String over an Integer field. The setter converts the text to a number, so a
    ''' non-numeric value throws an InvalidCastException, and the getter returns the number as text.
    ''' </summary>
    Public Property SelectboxHeigth() As String
        Get
            Return _selectboxHeigth
        End Get
        Set(ByVal value As String)
            _selectboxHeigth = value
        End Set
    End Property
    Public Property DateFont() As Font
        Get
            Return _dateFont
        End Get
        Set(ByVal value As Font)
            _dateFont = value
        End Set
    End Property

    ''' <summary>
    ''' A fixed pattern shared by all profiles, used as the text of DateControl cells that have no
    ''' bbdefaultvalue.
    ''' </summary>
    Public Shared ReadOnly Property DateDefaultText() As String
        Get
            Return "MM/dd/yyyy"
        End Get
    End Property
    ''' <summary>
    ''' Uses the same String-to-Integer conversion as SelectboxHeigth.
    ''' </summary>
    Public Property DateHeigth() As String
        Get
            Return _dateHeigth
        End Get
        Set(ByVal value As String)
            _dateHeigth = value
        End Set
    End Property
    Public Property DateMinWidth() As String
        Get
            Return _dateMinWidth
        End Get
        Set(ByVal value As String)
            _dateMinWidth = value
        End Set
    End Property
    Public Property TimeFont() As Font
        Get
            Return _timeFont
        End Get
        Set(ByVal value As Font)
            _timeFont = value
        End Set
    End Property
    ''' <summary>
    ''' The setter discards the value, so the getter always returns the same pattern, which time
    ''' controls receive in ApplyToCell.
    ''' </summary>
    Public Shared Property TimeDefaultText() As String
        Get
            Return "HH:MM"
        End Get
        Set(ByVal value As String)

        End Set
    End Property
    Public Property TimeHeigth() As String
        Get
            Return _timeHeigth
        End Get
        Set(ByVal value As String)
            _timeHeigth = value
        End Set
    End Property
    Public Property TimeMinWidth() As String
        Get
            Return _timeMinWidth
        End Get
        Set(ByVal value As String)
            _timeMinWidth = value
        End Set
    End Property
    Public Property ButtonFont() As Font
        Get
            Return _buttonFont
        End Get
        Set(ByVal value As Font)
            _buttonFont = value
        End Set
    End Property
    Public Property ButtonDefaultText() As String
        Get
            Return _buttonDefaultText
        End Get
        Set(ByVal value As String)
            _buttonDefaultText = value
        End Set
    End Property
    ''' <summary>
    ''' Uses the same String-to-Integer conversion as SelectboxHeigth, so ApplyToCell converts it
    ''' back with CType.
    ''' </summary>
    Public Property ButtonHeigth() As String
        Get
            Return _buttonHeigth
        End Get
        Set(ByVal value As String)
            _buttonHeigth = value
        End Set
    End Property
    Public Property CheckboxFont() As Font
        Get
            Return _checkboxFont
        End Get
        Set(ByVal value As Font)
            _checkboxFont = value
        End Set
    End Property
    Public Property CheckboxMinWidth() As String
        Get
            Return _checkboxMinWidth
        End Get
        Set(ByVal value As String)
            _checkboxMinWidth = value
        End Set
    End Property
    Public Property RadiobuttonFont() As Font
        Get
            Return _radiobuttonFont
        End Get
        Set(ByVal value As Font)
            _radiobuttonFont = value
        End Set
    End Property
    Public Property RadiobuttonMinWidth() As String
        Get
            Return _radiobuttonMinWidth
        End Get
        Set(ByVal value As String)
            _radiobuttonMinWidth = value
        End Set
    End Property
#End Region
End Class
