Public Class panel_combobox
    Inherits ComboBox
    Public bbtype As String
    ''' <summary>
    ''' The date or time value is kept as a string and converted to and from DateTime implicitly
    ''' wherever it is read or assigned.
    ''' </summary>
    Public bbdatetime As String
    Private _name As String = ""
    ''' <summary>
    ''' Backing value shared by bbdefaultvalue, bblabel and bbtextlink; for Date and Time it is
    ''' filled lazily from the profile's default text.
    ''' </summary>
    Private defaultvalue As String
    ''' <summary>
    ''' Table cell this control occupies; the font, width, height, selection and default-value
    ''' setters all read or write its Control.
    ''' </summary>
    Public Cell As SplitterTable.TableCell
    Public bblength As Decimal
    Private _bbheight As Integer
    ''' <summary>
    ''' Backing value for bbDeley; render shows it as at least 30 even if a smaller value is stored.
    ''' </summary>
    Private _bbDeley As Integer = 30
    Public bbincludeinoutput As Boolean
    ''' <summary>
    ''' Gate for the lookup-table setters below: while it is False, setting the table, field or
    ''' filter order throws.
    ''' </summary>
    Private _IsLookupTableBinded As Boolean = False
    Private _LookupTable As LookupTable
    Private _LookupTableFiled As String
    ''' <summary>
    ''' Filter order within the bound lookup table; 0 means no filter, and the setter accepts only 0
    ''' to 3.
    ''' </summary>
    Private _LookupTableFilter As Integer = 0
    Public bbdecimals As Integer
    Public bbvisible As Boolean
    Public bbuselast As Boolean
    Public bbrequired As Boolean
    Public bbeditable As Boolean
    Public bbonevent As String
    Public bballowitemedit As Boolean
    Public bbonuncheckevent As String
    Public bbusecurrentdatetime As Boolean = True
    ''' <summary>
    ''' False until render has seeded the editors with this type's starting values once; render then
    ''' sets it to True so later renders keep the user's edits.
    ''' </summary>
    Public meloadedyet As Boolean
    Dim mouseisdown As Boolean
    Dim temptext As String
    Public bboptiongroup As New bbradio()
    Public items_collection As New Collection()
    ''' <summary>
    ''' One-based VB Collection of select-box options; render lists each non-blank entry and uses
    ''' the one whose isdefault is True as the default.
    ''' </summary>
    Public bbcomboboxcollection As New Collection()
    Public mymenu As ContextMenuStrip
    Dim scrollfrommouse As Boolean
    Dim scrollmousetext As String

    Public Property bbname() As String
        Get
            Return _name
        End Get
        Set(ByVal Value As String)
            ' Names are kept unique through Main_Form.names: a value already in the list,
            ' including the current name, is ignored; otherwise the old name is swapped out for
            ' the new one.
            If Not Main_Form.names.Contains(Value) Then
                Main_Form.names.Remove(_name)
                _name = Value
                Main_Form.names.Add(_name)
            End If
        End Set
    End Property
    'defaultls
    Public Property bbdefaultvalue() As String
        Get
            ' Calling DateTimeDef here means a Date or Time control with no default reports the
            ' profile's default text rather than an empty string.
            DateTimeDef()
            Return defaultvalue
        End Get
        Set(ByVal Value As String)
            ' For Date and Time the text is also parsed into bbdatetime; text that does not parse
            ' resets bbdatetime to the current time, and a Nothing value falls back to the profile
            ' default.
            If bbtype = "Date" Or bbtype = "Time" Then
                If Value IsNot Nothing Then
                    Dim valueText As String = Value
                    ' Starting from the current bbdatetime means TryParse has a DateTime to write
                    ' into; a failed parse is replaced with Now just below.
                    Dim parsedDate As DateTime = bbdatetime
                    Dim isValidDate As Boolean = DateTime.TryParse(valueText, parsedDate)
                    bbdatetime = parsedDate
                    If Not isValidDate Then
                        bbdatetime = DateTime.Now
                    End If
                Else
                    DateTimeDef()
                End If
            End If
            ' The raw text is stored even when it did not parse as a date, so the editor shows
            ' exactly what was typed.
            defaultvalue = Value
            ' Radio buttons keep their visible caption separate from the value, so only other
            ' types copy the default into the cell control's text; Cell must not be Nothing here.
            If Not bbtype = "Radio Button" Then
                Cell.Control.Text = Value
            End If
            Main_Form.Table1.Refresh()
        End Set
    End Property
    Private Sub DateTimeDef()
        ' Fills in only an empty default, so a value the user set is never overwritten; types
        ' other than Date and Time stay empty.
        If String.IsNullOrEmpty(defaultvalue) Then
            If bbtype = "Date" Then
                defaultvalue = Profile.DateDefaultText
            End If

            If bbtype = "Time" Then
                defaultvalue = Profile.TimeDefaultText
            End If
        End If
    End Sub
    Public Property bbbold() As Boolean
        Get
            ' When no cell is assigned, the getter falls through and returns False, the default
            ' for Boolean.
            If Not IsNothing(Cell) Then
                Return Cell.Control.Font.Bold
            End If
        End Get
        Set(ByVal Value As Boolean)
            ' The new style is rebuilt from scratch: the bold flag comes from Value and italic,
            ' underline and strikeout are carried over from the current font, so only bold
            ' changes.
            Dim oldfont As Font = Cell.Control.Font
            Dim newfontstyle As New FontStyle
            Dim bold As Boolean = Value
            Dim italic As Boolean = oldfont.Italic
            Dim underline As Boolean = oldfont.Underline
            Dim strickeout As Boolean = oldfont.Strikeout
            If bold Then
                newfontstyle = newfontstyle Or FontStyle.Bold
            End If
            If italic Then
                newfontstyle = newfontstyle Or FontStyle.Italic
            End If
            If strickeout Then
                newfontstyle = newfontstyle Or FontStyle.Strikeout
            End If
            If underline Then
                newfontstyle = newfontstyle Or FontStyle.Underline
            End If
            ' A new Font is created because Font objects are immutable; the name and size are kept
            ' and the size is read as points.
            Cell.Control.Font = New Font(oldfont.Name, oldfont.Size, newfontstyle, GraphicsUnit.Point, CType(204, Byte))
            Cell.Refresh()
            Main_Form.Table1.Refresh()
        End Set
    End Property
    Public Property bbitalic() As Boolean
        Get
            If Not IsNothing(Cell) Then
                Return Cell.Control.Font.Italic
            End If
        End Get
        Set(ByVal Value As Boolean)
            ' Same rebuild as bbbold, but only the italic flag comes from Value.
            Dim oldfont As Font = Cell.Control.Font
            Dim newfontstyle As New FontStyle
            Dim bold As Boolean = oldfont.Bold
            Dim italic As Boolean = Value
            Dim underline As Boolean = oldfont.Underline
            Dim strickeout As Boolean = oldfont.Strikeout
            If bold Then
                newfontstyle = newfontstyle Or FontStyle.Bold
            End If
            If italic Then
                newfontstyle = newfontstyle Or FontStyle.Italic
            End If
            If strickeout Then
                newfontstyle = newfontstyle Or FontStyle.Strikeout
            End If
            If underline Then
                newfontstyle = newfontstyle Or FontStyle.Underline
            End If
            Cell.Control.Font = New Font(oldfont.Name, oldfont.Size, newfontstyle, GraphicsUnit.Point, CType(204, Byte))
            Cell.Refresh()
            Main_Form.Table1.Refresh()
        End Set
    End Property
    Public Property bbunderline() As Boolean
        Get
            If Not IsNothing(Cell) Then
                Return Cell.Control.Font.Underline
            End If
        End Get
        Set(ByVal Value As Boolean)
            ' Same rebuild as bbbold, but only the underline flag comes from Value.
            Dim oldfont As Font = Cell.Control.Font
            Dim newfontstyle As New FontStyle
            Dim bold As Boolean = oldfont.Bold
            Dim italic As Boolean = oldfont.Italic
            Dim underline As Boolean = Value
            Dim strickeout As Boolean = oldfont.Strikeout
            If bold Then
                newfontstyle = newfontstyle Or FontStyle.Bold
            End If
            If italic Then
                newfontstyle = newfontstyle Or FontStyle.Italic
            End If
            If strickeout Then
                newfontstyle = newfontstyle Or FontStyle.Strikeout
            End If
            If underline Then
                newfontstyle = newfontstyle Or FontStyle.Underline
            End If
            Cell.Control.Font = New Font(oldfont.Name, oldfont.Size, newfontstyle, GraphicsUnit.Point, CType(204, Byte))
            Cell.Refresh()
            Main_Form.Table1.Refresh()
        End Set
    End Property
    ''' <summary>
    ''' bblabel is another name for bbdefaultvalue, so reading it triggers the Date and Time
    ''' fallback and writing it updates the cell text.
    ''' </summary>
    Public Property bblabel() As String
        Get
            Return bbdefaultvalue
        End Get
        Set(ByVal Value As String)
            bbdefaultvalue = Value
        End Set
    End Property
    ''' <summary>
    ''' bbtextlink is a further alias of bbdefaultvalue, used by the Text Link layout in render.
    ''' </summary>
    Public Property bbtextlink() As String
        Get
            Return bbdefaultvalue
        End Get
        Set(ByVal Value As String)
            bbdefaultvalue = Value
        End Set
    End Property
    ''' <summary>
    ''' Converts a pixel width to a percentage through the table and then clamps it; the validity
    ''' flag is discarded.
    ''' </summary>
    Public Function getPercentWidth(ByVal w As Integer) As Integer
        Dim dummy As Boolean
        Return checkWidth(Main_Form.Table1.getPercentWidthNoCheck(w), dummy)
    End Function
    ''' <summary>
    ''' Clamps a percentage width in two stages and reports through IsValid whether any clamp
    ''' applied. The first stage is the general range 3 to 100, the second the type's own bbcontrol
    ''' limits. Example: 120 becomes 100, and if the type's maxwidth is 50 it ends at 50 with
    ''' IsValid False; 40 inside every bound comes back as 40 with IsValid True.
    ''' </summary>
    Public Function checkWidth(ByVal offeredWidth As Integer, ByRef IsValid As Boolean) As Integer
        IsValid = True
        If offeredWidth > 100 Then
            offeredWidth = 100
            IsValid = False
        End If
        If offeredWidth < 3 Then
            offeredWidth = 3
            IsValid = False
        End If
        ' A fresh bbcontrol is created for bbtype on each call only to read its minwidth and
        ' maxwidth; because minwidth is applied last, it wins if it is larger than maxwidth.
        Dim bb As bbcontrol = bbcontrolFactory.CreateBBControl(bbtype)
        If offeredWidth > bb.maxwidth Then
            offeredWidth = bb.maxwidth
            IsValid = False
        End If
        If offeredWidth < bb.minwidth Then
            offeredWidth = bb.minwidth
            IsValid = False
        End If
        Return offeredWidth
    End Function
    ''' <summary>
    ''' Inverse of getPercentWidth: the percentage is clamped first and then converted to pixels by
    ''' the table.
    ''' </summary>
    Public Function getPixelWidth(ByVal w As Integer) As Integer
        Dim dummy As Boolean
        Dim width = checkWidth(w, dummy)
        Return Main_Form.Table1.getPixelWidthNoCheck(width)
    End Function
    Public Property bbcellwidth() As Double
        Get
            ' The getter returns 0 when there is no cell, since it falls through without a Return.
            If Not IsNothing(Cell) Then
                Return getPercentWidth(Cell.Width)
            End If
        End Get
        Set(ByVal Value As Double)
            If Not IsNothing(Cell) Then
                ' The Double is narrowed to Integer when passed to getPixelWidth; the pixel result
                ' becomes the new cell width.
                Cell.Width = Me.getPixelWidth(Value)
                ' Height depends on width for pictures, so a width change recomputes height, but
                ' only when the cell control's Tag is "Picture".
                If Cell.Control IsNot Nothing AndAlso Cell.Control.Tag = "Picture" Then
                    Me.Refreshbbheight()
                End If
                Cell.Refresh()
                Main_Form.Table1.Refresh()
            End If
        End Set
    End Property
    ''' <summary>
    ''' Untyped property, so values pass as Object; the stored height is a percentage of the cell
    ''' width.
    ''' </summary>
    Public Property bbheight()
        Get
            If Not IsNothing(Cell) Then
                Return _bbheight
            Else
                ' Without a cell the getter reports 3, the lower bound of the accepted range.
                Return 3
            End If
        End Get
        Set(ByVal Value)
            If Not IsNothing(Cell) Then
                ' Values outside 3 to 100 are ignored, as is any control whose runtime type is not
                ' named "Picture"; in both cases the stored height stays unchanged.
                If Value >= 3 And Value <= 100 Then
                    If Cell.Control.GetType().Name = "Picture" Then
                        _bbheight = Value
                        ' Pixel height is the percentage of the current width; for example, width
                        ' 200 and value 50 give a height of 100.
                        Cell.Height = Cell.Width * Value / 100
                        Cell.Refresh()
                        Main_Form.Table1.Refresh()
                        Main_Form.Table1.Invalidate()
                    End If
                End If
            End If
        End Set
    End Property
    Public Property bbDeley() As Integer
        Get
            Return _bbDeley
        End Get
        Set(ByVal Value As Integer)
            _bbDeley = Value
        End Set
    End Property
    ''' <summary>
    ''' Recomputes the picture height from the stored percentage after the width has changed, with
    ''' the same range and type checks as the bbheight setter.
    ''' </summary>
    Public Sub Refreshbbheight()
        If Not IsNothing(Cell) Then
            If _bbheight >= 3 And _bbheight <= 100 Then
                If Cell.Control.GetType().Name = "Picture" Then
                    Cell.Height = Cell.Width * _bbheight / 100
                    Cell.Refresh()
                    Main_Form.Table1.Refresh()
                    Main_Form.Table1.Invalidate()
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Reads the current cell width as a percentage and runs it through checkWidth. Only when that
    ''' width is out of bounds is the cell shrunk by deltaX; a width already inside the limits is
    ''' left alone.
    ''' </summary>
    Public Sub ApplyWidth(ByVal deltaX As Integer)
        If Not IsNothing(Cell) Then
            Dim dummy As Boolean
            checkWidth(Main_Form.Table1.getPercentWidthNoCheck(Cell.Width), dummy)
            If Not dummy Then
                Cell.Width -= deltaX
            End If
        End If
    End Sub
    Public Property bbIsLookupTableBinded() As Boolean
        Get
            Return _IsLookupTableBinded
        End Get
        Set(ByVal value As Boolean)
            ' Setting the current value again is a no-op, so the filter order is not reset
            ' needlessly.
            If _IsLookupTableBinded = value Then Exit Property
            ' Unbinding drops the table and field, and any real change resets the filter order to
            ' 0 directly, without going through bbLookupTableFilter's duplicate check.
            If Not value Then
                _LookupTable = Nothing
                _LookupTableFiled = Nothing
            End If
            _LookupTableFilter = 0
            _IsLookupTableBinded = value
        End Set
    End Property
    Public Property bbLookupTable() As LookupTable
        Get
            Return _LookupTable
        End Get
        Set(ByVal value As LookupTable)
            If Not _IsLookupTableBinded Then Throw New Exception("You can't set bbLookupTable value if LookupTable unbonded")
            If bbtype = "Select Box" Then
                ' For select boxes, switching to a different table resets the filter order to 0
                ' through the checked setter, because an order reserved in the old table does not
                ' carry over.
                If Not _LookupTable Is Nothing AndAlso Not _LookupTable.Equals(value) Then  ' in case when You change LookupTable in comboboxes, filter order reset to 0
                    bbLookupTableFilter = 0
                End If
            End If
            _LookupTable = value
        End Set
    End Property
    ''' <summary>
    ''' Reads Name from the bound table, so a table must have been set before this is used.
    ''' </summary>
    Public ReadOnly Property bbLookupTableName() As String
        Get
            Return _LookupTable.Name
        End Get
    End Property
    Public Property bbLookupTableFiled() As String
        Get
            Return _LookupTableFiled
        End Get
        Set(ByVal value As String)
            If Not _IsLookupTableBinded Then Throw New Exception("You can't set bbLookupTableFiled value if LookupTable unbonded")
            _LookupTableFiled = value
        End Set
    End Property
    Public Property bbIsFilterSelected() As Boolean
        Get
            ' Any non-zero filter order counts as selected.
            If bbLookupTableFilter = 0 Then Return False
            Return True
        End Get
        Set(ByVal value As Boolean)
            ' Asking for the state the control already has does nothing.
            If value = bbIsFilterSelected Then Exit Property
            If (Not value) Then
                bbLookupTableFilter = 0
            Else
                ' Tries order 1 first. If another control already holds it, the
                ' bbLookupTableFilter setter leaves the value at 0 after a message, so the code
                ' then tries 2 and then 3. If all three are taken, the order stays 0.
                If bbLookupTableFilter = 0 Then
                    bbLookupTableFilter = 1
                    If bbLookupTableFilter = 0 Then
                        MsgBox("Trying to set:2")
                        bbLookupTableFilter = 2
                    End If
                    If bbLookupTableFilter = 0 Then
                        MsgBox("Trying to set:3")
                        bbLookupTableFilter = 3
                    End If
                End If
            End If
        End Set
    End Property

    Public Property bbLookupTableFilter() As Integer
        Get
            Return _LookupTableFilter
        End Get
        Set(ByVal value As Integer)
            If _IsLookupTableBinded Then
                ' Values outside 0 to 3 throw. For example, 4 gives the message "4" followed by
                ' the allowed values.
                If value > 3 Or value < 0 Then Throw New Exception("""" & value & """" & "incorret.use only  0,1,2,3 values")
                ' Main_Form looks up which control, if any, already uses this order on the same
                ' lookup table.
                Dim sameFilterControl As String = Main_Form.samefiltercontolname(_LookupTable, value)
                ' The order is accepted when no control holds it or when this control holds it, so
                ' re-assigning its own order succeeds; otherwise the user is told and the old
                ' order is kept.
                If sameFilterControl Is Nothing Or sameFilterControl = bbname Then
                    _LookupTableFilter = value
                Else
                    MsgBox("That filter order has already been chosen for another control  - " & sameFilterControl & ".  Please pick a different filter order")
                End If
            Else
                Throw New Exception("You can't set bbLookupTableFilter value if LookupTable unbonded")
            End If
        End Set
    End Property
    Public arrayx As Integer
    Public arrayy As Integer
    Public Property bbselected() As Boolean
        Get
            If Not IsNothing(Cell) Then
                ' Only CheckBox and RadioButton controls have a checked state; the property is
                ' read late-bound through Object, and any other type reports False.
                If Cell.Control.GetType().Name = "CheckBox" Or Cell.Control.GetType().Name = "RadioButton" Then
                    Dim data As Object = Cell.Control
                    Return data.Checked
                Else
                    Return False
                End If
            End If
        End Get
        Set(ByVal Value As Boolean)
            ' Cell must be assigned here; for types without a checked state the assignment is
            ' ignored.
            If Cell.Control.GetType().Name = "CheckBox" Or Cell.Control.GetType().Name = "RadioButton" Then
                Dim data As Object = Cell.Control
                data.Checked = Value
                Cell.Refresh()
                Main_Form.Table1.Refresh()
            End If
        End Set
    End Property
    ''' <summary>
    ''' Copies this control's settings into Main_Form's property editors and arranges the editor
    ''' groups for its type. Main_Form.loadingcontrol stays True for the whole run, so handlers on
    ''' those editors can tell the updates come from here. Finally the combo box caption is set to
    ''' the quoted label or name.
    ''' </summary>
    Public Sub render()
        Main_Form.loadingcontrol = True
        Dim mytype As String
        ' A control with no assigned type renders as the item picked in this combo box, or as
        ' nothing if no item is selected.
        If bbtype = "" Then
            If Me.SelectedIndex <> -1 Then
                mytype = Me.Items(Me.SelectedIndex).ToString
            Else
                mytype = ""
            End If
        Else
            mytype = bbtype
            Main_Form.Control_Group.Text = "" & bbtype
            If Not bbtype = "Horizontal Line" Then
            End If
        End If
        With Main_Form
            ' Font and option-group editors start hidden and are shown again only by the types
            ' that use them; other editors shown by one type are not hidden here.
            .chk_underline.Visible = False
            .chk_italic.Visible = False
            .chk_bold.Visible = False
            .group_option.Visible = False
            ' Every editor is loaded from this control's current values before the per-type block,
            ' which may overwrite some of them with first-render defaults.
            .chk_underline.Checked = Me.bbunderline
            .chk_italic.Checked = bbitalic
            .chk_bold.Checked = bbbold
            .chk_allowedit.Checked = bballowitemedit
            .chk_allowedit.Visible = False
            .CheckBox1.Visible = True
            .CheckBox1.Checked = bbincludeinoutput
            .chk_uselast.Checked = bbuselast
            .txt_value.Text = bbdefaultvalue
            ' The spinners are kept in range by raising stored values: length and height show at
            ' least 1, and the delay shows at least 30.
            .txt_length.Value = Math.Max(bblength, 1)
            .txt_heightval.Value = Math.Max(bbheight, 1)
            .txt_Delay.Value = Math.Max(bbDeley, 30)
            .txt_control_name.Text = bbname
            ' Labels show their text as the caption, so only other named types show their name
            ' here; the end of render repeats this rule.
            If bbtype <> "Text Label" And bbname <> "" Then Me.Text = "'" & bbname & "'"
            .Chk_visible.Checked = bbvisible
            .chk_editable.Checked = bbeditable
            .chk_required.Checked = bbrequired
            .chk_selected.Checked = Me.bbselected
            .date_time_value.Value = bbdatetime
            .txt_decimals.Value = bbdecimals
            .Combo_Event.Text = bbonevent
            .combo_uncheck_event.Text = bbonuncheckevent
            If Not bboptiongroup Is Nothing Then
                If Not bboptiongroup.text = "" Then
                    .combo_options.Text = bboptiongroup.text
                End If
                .txt_label.Text = bblabel
            End If
            ' When the current date or time is used, the fixed date picker is disabled so the user
            ' cannot set a value that would be ignored.
            If Me.bbusecurrentdatetime Then
                .date_time_value.Enabled = False
                .chk_usecurrent.Checked = True
            Else
                .date_time_value.Enabled = True
                .chk_usecurrent.Checked = False
            End If
        End With

        ''''custom property positioning
        Dim customproperty_shift As Integer = 20 'custom property locations must be shifted 20 pixels down
        ' Each case seeds starting values once, guarded by meloadedyet, and then positions and
        ' shows its editor groups. Tops are offset by customproperty_shift; for example, the Text
        ' Label properties group ends at 148 + 20 = 168.
        Select Case mytype
            Case ""
            Case "Text Label"
                If Not meloadedyet Then
                    With Main_Form
                        .Chk_visible.Checked = True
                        .chk_underline.Checked = False
                        .chk_italic.Checked = False
                        .chk_bold.Checked = False
                        .txt_value.Text = "Label"
                    End With
                    meloadedyet = True
                End If
                With Main_Form
                    ' Reads the label from Main_Form.current_bbcontrol, which is expected to be
                    ' this control while it is being rendered.
                    .txt_label.Text = Main_Form.current_bbcontrol.bblabel
                    .group_label.Visible = True
                    .txt_label.Visible = True
                    .Chk_visible.Visible = True
                    .txt_control_name.Visible = True
                    .lbl_name.Visible = True
                    .group_Properties.Left = 10
                    .group_Properties.Top = 148 + customproperty_shift
                    .group_Properties.Visible = True
                    .group_label.Left = 10
                    .group_label.Top = 57 + customproperty_shift
                    .txt_label.Left = 52
                    .txt_label.Top = 20
                    .lbl_lbltext.Left = 9
                    .lbl_lbltext.Top = 23
                    .chk_editable.Visible = False
                    .chk_required.Visible = False
                    .chk_selected.Visible = False

                    .chk_underline.Visible = True
                    .chk_italic.Visible = True
                    .chk_bold.Visible = True
                End With
            Case "Text Link"
                If Not meloadedyet Then
                    With Main_Form
                        .Chk_visible.Checked = True
                        .txt_value.Text = "Text Link"
                        .CheckBox1.Visible = False
                    End With
                    meloadedyet = True
                End If
                With Main_Form
                    .txt_label.Text = Main_Form.current_bbcontrol.bbtextlink
                    .group_label.Visible = True
                    .txt_label.Visible = True
                    .Chk_visible.Visible = True
                    .txt_control_name.Visible = True
                    .lbl_name.Visible = True
                    .group_Properties.Left = 10
                    .group_Properties.Top = 160 + customproperty_shift
                    .group_Properties.Visible = True
                    .group_events.Visible = True
                    .group_events.Left = 10
                    .group_events.Top = 280 + customproperty_shift
                    .group_label.Left = 10
                    .group_label.Top = 57 + customproperty_shift
                    .txt_label.Left = 52
                    .txt_label.Top = 20
                    .lbl_lbltext.Left = 9
                    .lbl_lbltext.Top = 23
                    .Label12.Visible = True
                    .chk_editable.Visible = False
                    .chk_required.Visible = False
                    .chk_selected.Visible = False
                    .CheckBox1.Visible = False
                End With
            Case "Text Box"
                If Not meloadedyet Then
                    With Main_Form
                        .Chk_visible.Checked = True
                        .chk_editable.Checked = True
                        .txt_heightval.Value = 1
                        ' On first render the length editor starts at the cell's current
                        ' percentage width, or 0 when there is no cell.
                        .txt_length.Value = Me.bbcellwidth
                        .chk_required.Checked = False
                        .chk_uselast.Checked = False
                        .txt_value.Text = "ABC"
                    End With
                    meloadedyet = True
                End If

                With Main_Form
                    .lbl_default.Text = "Default"
                    .group_events.Visible = True
                    .group_events.Left = 8
                    .group_events.Top = 200 + customproperty_shift
                    .group_default.Visible = True
                    .group_default.Top = 63 + customproperty_shift ' 63
                    .group_default.Left = 10
                    .group_Properties.Left = 18
                    .group_Properties.Visible = True
                    .group_Properties.Top = 96 + customproperty_shift
                    .group_Properties.Left = 8
                    .txt_control_name.Visible = True
                    .lbl_name.Visible = True
                    .chk_required.Visible = True
                    .chk_editable.Visible = True
                    .chk_uselast.Visible = True
                    .chk_uselast.Enabled = True
                    .txt_length.Visible = True
                    .lbl_len.Visible = True
                    .lbl_onenter.Visible = True
                    .txt_value.Visible = True
                    .combo_uncheck_event.Visible = True
                    .group_lkptblbind.Visible = True
                    ' When bound, Main_Form re-selects this control's table and field in its
                    ' binding editors; the checkbox below then reflects the binding state either
                    ' way.
                    If bbIsLookupTableBinded = True Then ' will be false if Loockup unbounded
                        .CmbLookuptableBindWithCell(bbLookupTable, Me.bbLookupTableFiled)
                    End If
                    .ChbIslookuptablebinded.Checked = Me.bbIsLookupTableBinded
                End With
            Case "Date"
                If Not meloadedyet Then
                    With Main_Form
                        .Chk_visible.Checked = True
                        .chk_editable.Checked = True
                        .chk_required.Checked = False
                        .chk_usecurrent.Checked = True
                        ' New Date controls default to the current date, which also disables the
                        ' fixed picker.
                        bbusecurrentdatetime = True
                        Main_Form.date_time_value.Enabled = False
                        .chk_uselast.Checked = False
                    End With
                    meloadedyet = True
                End If
                With Main_Form
                    .chk_usecurrent.Visible = True
                    .chk_uselast.Visible = False
                    .date_time_value.Visible = True
                    .lbl_default.Visible = True
                    .lbl_name.Visible = True
                    .lbl_lbltext.Visible = True
                    .txt_control_name.Visible = True
                    .txt_label.Visible = True
                    .chk_required.Visible = True
                    ' Date and Time share one picker; only its format differs between the two
                    ' cases.
                    .date_time_value.Format = DateTimePickerFormat.Short
                    .Chk_visible.Visible = True
                    .chk_editable.Visible = True
                    .combo_events.Visible = True
                    .lbl_event.Visible = True
                    .link_manageevents.Visible = True
                    .group_Properties.Visible = True
                    .group_default.Visible = True
                    .group_default.Left = 8
                    .group_default.Top = 58 + customproperty_shift '58
                    .group_events.Visible = True
                    .group_events.Left = 6
                    .group_events.Top = 206 + customproperty_shift ' 206
                    .group_Properties.Left = 6
                    .group_Properties.Top = 104 + customproperty_shift
                End With
            Case "Time"
                If Not meloadedyet Then
                    With Main_Form
                        .Chk_visible.Checked = True
                        .chk_editable.Checked = True
                        .chk_required.Checked = False
                        .chk_usecurrent.Checked = True
                        ' Same as Date: new Time controls default to the current time.
                        bbusecurrentdatetime = True
                        Main_Form.date_time_value.Enabled = False
                        .chk_uselast.Checked = False
                    End With
                    meloadedyet = True
                End If
                With Main_Form
                    .chk_usecurrent.Visible = True
                    .chk_uselast.Visible = False
                    .date_time_value.Visible = True
                    .lbl_default.Visible = True
                    .lbl_name.Visible = True
                    .lbl_lbltext.Visible = True
                    .txt_control_name.Visible = True
                    .txt_label.Visible = True
                    .chk_required.Visible = True
                    .date_time_value.Format = DateTimePickerFormat.Time
                    .Chk_visible.Visible = True
                    .chk_editable.Visible = True
                    .combo_events.Visible = True
                    .lbl_event.Visible = True
                    .link_manageevents.Visible = True
                    .group_Properties.Visible = True
                    .group_default.Visible = True
                    .group_default.Left = 8
                    .group_default.Top = 58 + customproperty_shift ' 58
                    .group_events.Visible = True
                    .group_events.Left = 6
                    .group_events.Top = 206 + customproperty_shift ' 206
                    .group_Properties.Left = 6
                    .group_Properties.Top = 104 + customproperty_shift
                End With
            Case "Number Box"
                If Not meloadedyet Then
                    With Main_Form
                        .Chk_visible.Checked = True
                        .chk_editable.Checked = True
                        .txt_length.Value = Me.bbcellwidth
                        .chk_required.Checked = False
                        .chk_uselast.Checked = False
                        .txt_value.Text = "123"
                    End With
                    meloadedyet = True
                End If
                With Main_Form
                    .lbl_default.Text = "Default"
                    .lbl_name.Visible = True
                    .lbl_name.Left = 16
                    .lbl_name.Top = 25
                    .lbl_lbltext.Visible = True
                    .lbl_lbltext.Left = 18
                    .lbl_lbltext.Top = 57 + customproperty_shift ' 57
                    .lbl_onenter.Visible = True
                    .txt_control_name.Visible = True
                    .txt_control_name.Left = 68
                    .txt_control_name.Top = 25
                    .txt_label.Visible = True
                    .txt_label.Left = 70
                    .txt_label.Top = 141 + customproperty_shift ' 141
                    ' group_events is positioned twice, so the second setting wins and its Top
                    ' ends at 200 + 20 = 220.
                    .group_events.Visible = True
                    .group_events.Left = 8
                    .group_events.Top = 176 + customproperty_shift ' 176
                    .group_events.Visible = True
                    .group_events.Left = 8
                    .group_events.Top = 200 + customproperty_shift ' 200
                    .group_default.Visible = True
                    .group_default.Top = 63 + customproperty_shift ' 63
                    .group_default.Left = 10
                    .group_Properties.Left = 18
                    .group_Properties.Visible = True
                    .group_Properties.Top = 96 + customproperty_shift ' 96
                    .group_Properties.Left = 8
                    .group_Properties.Visible = True
                    .group_default.Visible = True
                    .chk_required.Visible = True
                    .txt_value.Visible = True
                    .Chk_visible.Visible = True
                    .chk_uselast.Visible = True
                    .chk_uselast.Enabled = True
                    .chk_editable.Visible = True
                    .lbl_len.Visible = True
                    .txt_length.Visible = True
                    .lbl_decimals.Visible = True
                    .txt_decimals.Visible = True
                    .combo_uncheck_event.Visible = True
                    .group_lkptblbind.Visible = True
                    ' Same binding restore as Text Box: Main_Form reselects the bound table and
                    ' field.
                    If bbIsLookupTableBinded = True Then ' will be false if Loockup unbounded
                        .CmbLookuptableBindWithCell(bbLookupTable, Me.bbLookupTableFiled)
                    End If
                    .ChbIslookuptablebinded.Checked = Me.bbIsLookupTableBinded
                End With
            Case "Check Box"
                If Not meloadedyet Then
                    With Main_Form
                        .Chk_visible.Checked = True
                        .chk_editable.Checked = True
                    End With
                    meloadedyet = True
                End If
                With Main_Form
                    .lbl_name.Visible = True
                    .txt_control_name.Visible = True
                    .Chk_visible.Visible = True
                    .chk_editable.Visible = True
                    .chk_selected.Visible = True
                    .chk_uselast.Visible = True
                    .chk_uselast.Enabled = True
                    .lbl_event.Visible = True
                    .combo_events.Visible = True
                    .lbl_lbltext.Visible = True
                    .group_Properties.Visible = True
                    .group_Properties.Left = 8
                    .group_Properties.Top = 57 + customproperty_shift ' 57
                    .group_events.Visible = True
                    .group_events.Left = 6
                    .group_events.Top = 159 + customproperty_shift ' 159
                    .lbl_oncheck.Visible = True

                    .lbl_uncheck_event.Visible = True
                    .combo_uncheck_event.Visible = True
                    .group_lkptblbind.Visible = True
                    ' Check boxes can also be bound, using the same restore path as Text Box and
                    ' Number Box.
                    If bbIsLookupTableBinded = True Then ' will be false if Loockup unbounded
                        .CmbLookuptableBindWithCell(bbLookupTable, Me.bbLookupTableFiled)
                    End If
                    .ChbIslookuptablebinded.Checked = Me.bbIsLookupTableBinded

                End With
            Case "Radio Button"
                If Not meloadedyet Then
                    With Main_Form
                        .Chk_visible.Checked = True
                        .chk_editable.Checked = True
                        .txt_value.Text = "Please Enter A Value"
                        ' Only clears the option-group selection when the list has no groups yet.
                        If .combo_options.Items.Count < 1 Then
                            Dim tempbboptiongroup As New bbradio
                            .combo_options.SelectedItem = Nothing
                        End If
                    End With
                    meloadedyet = True
                End If
                With Main_Form
                    ' Clearing first means a control with no option group shows no group from the
                    ' previous control.
                    .combo_options.SelectedItem = Nothing
                    ' The text is set as well as the item, so the group name shows even when the
                    ' object is not one of the list's items.
                    If Not Main_Form.current_bbcontrol.bboptiongroup Is Nothing Then
                        .combo_options.Text = Main_Form.current_bbcontrol.bboptiongroup.text
                        .combo_options.SelectedItem = Main_Form.current_bbcontrol.bboptiongroup
                    End If
                    .lbl_default.Text = "Value:"
                    .group_events.Visible = True
                    .group_events.Left = 8
                    .group_events.Top = 206 + customproperty_shift '206
                    .group_default.Visible = True
                    .group_default.Top = 63 + customproperty_shift ' 63
                    .group_default.Left = 10
                    .txt_value.Visible = True
                    .txt_control_name.Visible = True
                    .lbl_name.Visible = True
                    .lbl_oncheck.Visible = True

                    .chk_selected.Visible = True
                    .chk_uselast.Visible = True
                    .chk_uselast.Enabled = True
                    .group_Properties.Visible = True
                    .group_Properties.Left = 11
                    .group_Properties.Top = 99 + customproperty_shift ' 99
                    .group_option.Visible = True
                    .group_option.Top = 195 + customproperty_shift ' 195
                    .group_option.Left = 11

                    .group_events.Visible = True
                    .group_events.Left = 11
                    .group_events.Top = 258 + customproperty_shift
                End With
            Case "Select Box"
                If Not meloadedyet Then
                    With Main_Form
                        .Chk_visible.Checked = True
                        .chk_editable.Checked = True
                        .chk_required.Checked = False
                        .txt_value.Text = ""
                    End With
                    meloadedyet = True
                End If
                With Main_Form
                    .chk_uselast.Visible = True
                    .chk_uselast.Enabled = True
                    .txt_value.Visible = True
                    .txt_control_name.Visible = True
                    .lbl_name.Visible = True
                    .group_Properties.Visible = True
                    .group_Properties.Left = 9
                    .group_Properties.Top = 54 + customproperty_shift ' 54
                    .chk_required.Visible = True
                    .group_options.Visible = True
                    .group_options.Left = 9
                    .group_options.Top = 156 + customproperty_shift ' 156
                    .chk_allowedit.Visible = True
                    .combo_events.SelectedItem = Nothing
                    ' A bound select box gets its options from the lookup table, including its
                    ' filter order; an unbound one rebuilds its option lists from
                    ' bbcomboboxcollection.
                    If bbIsLookupTableBinded Then
                        .CmbLookuptableBindWithCellCmb(bbLookupTable, Me.bbLookupTableFiled, bbLookupTableFilter)
                        .RdBtnBindLookuptable.Checked = True
                    Else
                        .RdBtnManual.Checked = True
                        .ListBoxOptions.Items.Clear()
                        .ComboDefault.Items.Clear()
                        Dim listboxoptionscollection As New Collection
                        ' The Collection is one-based, so the loop runs from 1 to Count; blank
                        ' entries are skipped.
                        For i As Integer = 1 To Main_Form.current_bbcontrol.bbcomboboxcollection.Count
                            If Not Main_Form.current_bbcontrol.bbcomboboxcollection(i).ToString() = "" Then
                                ' The item is added to ComboDefault from ListBoxOptions by index,
                                ' so both lists hold the same object.
                                Dim n As Integer = .ListBoxOptions.Items.Add(Main_Form.current_bbcontrol.bbcomboboxcollection(i))
                                .ComboDefault.Items.Add(.ListBoxOptions.Items(n))
                                ' The entry flagged isdefault becomes ComboDefault's text, and the
                                ' radio and key text boxes are cleared; with several flagged
                                ' entries, the last one wins.
                                If Main_Form.current_bbcontrol.bbcomboboxcollection(i).isdefault = True Then
                                    .txt_radio_checkbox.Text = ""
                                    .txt_selectboxkey.Text = ""
                                    .ComboDefault.Text = Main_Form.current_bbcontrol.bbcomboboxcollection(i).ToString
                                End If
                            End If
                        Next
                    End If
                End With
            Case "Button"
                If Not meloadedyet Then
                    With Main_Form
                        .Chk_visible.Checked = True
                        .chk_editable.Checked = True
                        .txt_value.Text = "Button"
                        .CheckBox1.Visible = False
                    End With
                    meloadedyet = True
                End If
                With Main_Form
                    .chk_editable.Visible = False
                    .txt_value.Visible = True
                    .txt_control_name.Visible = True
                    .lbl_name.Visible = True
                    .group_default.Visible = True
                    .group_default.Left = 10
                    .group_default.Top = 58 + customproperty_shift '58
                    .group_events.Visible = True
                    .group_events.Left = 10
                    .group_events.Top = 200 + customproperty_shift ' 200
                    .group_Properties.Visible = True
                    .group_Properties.Left = 11
                    .group_Properties.Top = 99 + customproperty_shift ' 99
                    .Label12.Visible = True
                    .CheckBox1.Visible = False
                End With
            Case "Horizontal Line"
                ' Horizontal lines always span the full width and get no editor layout of their
                ' own.
                bblength = 100
            Case "Horizontal Spacer"
                If Not meloadedyet Then
                    With Main_Form
                        .txt_length.Value = 2
                    End With
                    meloadedyet = True
                End If
                With Main_Form
                    .group_Properties.Visible = True
                    .group_Properties.Left = 11
                    .group_Properties.Top = 99 + customproperty_shift ' 99
                    .txt_length.Visible = True
                    .lbl_len.Visible = True
                    .Chk_visible.Visible = False
                    .chk_editable.Visible = False
                End With
            Case "Vertical Spacer"
                If Not meloadedyet Then
                    With Main_Form
                        .txt_length.Value = 1
                    End With
                    meloadedyet = True
                End If
                With Main_Form
                    .txt_length.Visible = True
                    .lbl_len.Visible = True
                    .group_Properties.Visible = True
                    .group_Properties.Left = 11
                    .group_Properties.Top = 99 + customproperty_shift ' 99
                    .Chk_visible.Visible = False
                    .chk_editable.Visible = False
                End With
            ' Picture, Location and Voice Note seed no first-render values, so meloadedyet stays
            ' unchanged for them.
            Case "Picture"
                With Main_Form
                    .CheckBox1.Visible = False
                    .Chk_visible.Visible = False
                    .chk_editable.Visible = False
                    .lbl_name.Visible = True
                    .txt_control_name.Visible = True
                    .group_Properties.Visible = True
                    .chk_required.Visible = True
                    ' Pictures show the height editor, whose value is the percentage used by
                    ' bbheight.
                    .Label_height_reserve.Visible = True
                    .txt_heightval.Visible = True
                End With

            Case "Location"
                With Main_Form
                    .CheckBox1.Visible = False
                    .Chk_visible.Visible = False
                    .chk_editable.Visible = False
                    ' Location shows the delay editor, which is loaded from bbDeley.
                    .Label_Delay.Visible = True
                    .txt_control_name.Visible = True
                    .group_Properties.Visible = True
                    .chk_required.Visible = True
                    .txt_Delay.Visible = True
                End With

            Case "Voice Note"
                With Main_Form
                    .CheckBox1.Visible = False
                    .Chk_visible.Visible = False
                    .chk_editable.Visible = False
                    .txt_control_name.Visible = True
                    .group_Properties.Visible = True
                    .chk_required.Visible = True
                End With
            Case Else
        End Select
        ' Clearing the flag here lets later edits in the editors write back to the control as
        ' normal.
        Main_Form.loadingcontrol = False


        ' Labels show their label text in quotes, while other types show their name in quotes; an
        ' unnamed control keeps its current caption.
        If bbtype = "Text Label" Then
            Me.Text = "'" & bblabel & "'"
        Else
            If bbname <> "" Then
                Me.Text = "'" & bbname & "'"
            End If
        End If
    End Sub

    ''' <summary>
    ''' The list offers the types a user can pick; render also handles Horizontal Spacer, Vertical
    ''' Spacer, Location and Voice Note, which arrive only through bbtype.
    ''' </summary>
    Sub New()
        With Me
            Items.Add("Text Label")
            Items.Add("Text Box")
            Items.Add("Number Box")
            Items.Add("Select Box")
            Items.Add("Check Box")
            Items.Add("Radio Button")
            Items.Add("Date")
            Items.Add("Time")
            Items.Add("Button")
            Items.Add("Text Link")
            Items.Add("Horizontal Line")
            Items.Add("Picture")
            ' Defaults for a new control: included in output, not reusing last value, no events,
            ' visible, and dated now.
            bbincludeinoutput = True
            bbuselast = False
            bbonevent = "-None-"
            bbonuncheckevent = "-None-"
            bboptiongroup = New bbradio()
            ' A DropDown style is used with text input blocked below, so the caption set by render
            ' can be any text, not just a list item.
            .DropDownStyle = ComboBoxStyle.DropDown
            .AllowDrop = True
            meloadedyet = False
            .bbvisible = True
            .bbdatetime = DateTime.Now
            Me.AutoCompleteMode = AutoCompleteMode.None
        End With
    End Sub
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)

        'Swallow mouse wheel, dialog code and key messages so the designer combo box cannot be changed directly
        If (m.Msg = &H20A _
                    Or m.Msg = &H87 _
                    Or m.Msg = &H100 _
                    Or m.Msg = &H101) Then
            Exit Sub
        End If
        ' All other messages, including mouse clicks and painting, get normal ComboBox handling.
        MyBase.WndProc(m)
    End Sub

    Private Sub panel_combobox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        ' Replacing the typed character with the null character cancels it, so no key press
        ' changes the caption text.
        e.KeyChar = ChrW(0)
    End Sub
    ''' <summary>
    ''' Refreshes only the caption, by the same rule as the end of render, without touching
    ''' Main_Form's editors.
    ''' </summary>
    Public Sub rerender()
        If bbtype = "Text Label" Then
            Me.Text = "'" & bblabel & "'"
        Else
            If bbname <> "" Then
                Me.Text = "'" & bbname & "'"
            End If
        End If
    End Sub

End Class
