' Serializes the form designer's state into an XML form definition, and provides helpers that
' compress files and write DataTables as CSV. Saveappxml drives a save: it writes optional
' application-level data, calls saveformxml for the main form, and appends lookup table rows
' through savelookuptables. saveformxml in turn calls saveEventsxml, savecontrolsxml and
' savesubformxml for each screen. All of these read shared state from Main_Form, Events_Management
' and form_optiongroups and write in document order to one XmlTextWriter, so every element opened
' in one call must be closed in the same call. loadlookuptabledata reads the lookup table part of
' such a file back into Main_Form.lookuptablecoll.
Imports System.Xml
Imports System.IO
Imports System.Data
Imports System.Web

Module FileUtilitiesEx


#Region "Save"

    ''' <summary>
    ''' Controls what saveformxml, savesubformxml and savecontrolsxml write about lookup tables.
    ''' DataAndSchema and Schema write datasource and databind elements, and only DataAndSchema
    ''' makes Saveappxml add the application wrapper and the table rows. Data and None write
    ''' neither.
    ''' </summary>
    Public Enum IncludeLookuptables As Integer
        None = 0
        DataAndSchema = 1
        Schema = 2
        Data = 3
    End Enum

    ''' <summary>
    ''' Writes the form definition to fn. Only DataAndSchema wraps it in &lt;application&gt; with
    ''' the profile, recipients and lookup table rows; every other mode writes a bare &lt;form&gt;
    ''' root. Any exception, including the unassigned radio button error from savecontrolsxml, is
    ''' shown in a message box and not rethrown, and False is returned. The document is written
    ''' beside fn first, so a failed save leaves the file at fn as it was.
    ''' </summary>
    Public Function Saveappxml(ByVal fn As String, Optional ByVal IcldLkuptbls As IncludeLookuptables = IncludeLookuptables.DataAndSchema) As Boolean
        Dim writer As XmlTextWriter = Nothing
        Dim saved As Boolean = False
        Dim tmpfn As String = fn & ".tmp"
        Dim i2 As Integer = Main_Form.cb_Screens.SelectedIndex
        Try
            'Create an XmlTextWriter to create the XML file
            writer = New XmlTextWriter(tmpfn, Nothing)
            writer.Formatting = Formatting.Indented
            Dim i As Integer
            If (IcldLkuptbls = IncludeLookuptables.DataAndSchema) Then
                ' In DataAndSchema mode the root is <application>: profile and recipients come
                ' before the <form> written by saveformxml, and the lookup rows come after it.
                writer.WriteStartElement("application")
                'saving profile type
                writer.WriteElementString("profile", Main_Form.ActiveProfile.DeviceType)
                'saving email recepients
                writer.WriteStartElement("recipients")
                ' Each entry of lb_recepients becomes one <recipient>. An empty list still writes
                ' an empty recipients pair, because WriteFullEndElement never produces a
                ' self-closing tag.
                For i = 0 To Main_Form.lb_recepients.Items.Count - 1
                    writer.WriteElementString("recipient", CStr(Main_Form.lb_recepients.Items.Item(i)))
                Next
                writer.WriteFullEndElement()
            End If
            ' An empty pin makes saveformxml leave out the <pin> element.
            saveformxml("", writer, IcldLkuptbls)
            If (IcldLkuptbls = IncludeLookuptables.DataAndSchema) Then
                ' savelookuptables writes nothing when the collection is empty, so <application>
                ' can end right after </form>.
                If (IcldLkuptbls = IncludeLookuptables.DataAndSchema Or IcldLkuptbls = IncludeLookuptables.Data) Then
                    'Saving lookup tables
                    savelookuptables(writer)
                End If
                writer.WriteFullEndElement() '</application> 
            End If
            ' Reached only when every write succeeded, and only then is the temporary file copied
            ' over fn.
            saved = True
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            ' Closing flushes the writer's buffered output into the temporary file, which must
            ' happen before the copy below reads it.
            If writer IsNot Nothing Then
                writer.Close()
            End If
        End Try
        ' File.Copy overwrites fn. The temporary file is deleted whether or not the save
        ' succeeded, and File.Delete raises no error when that file does not exist.
        If saved Then File.Copy(tmpfn, fn, True)
        File.Delete(tmpfn)
        ' i2 is the screen selected before the save, which a failed save may not have put back.
        ' Setting a different index first makes the second assignment a real change, so the screen
        ' selection handler runs again and the designer refreshes after the save. If the index is
        ' already 0, neither assignment is a change.
        Main_Form.cb_Screens.SelectedIndex = 0
        Main_Form.cb_Screens.SelectedIndex = i2
        Return saved
    End Function

    ''' <summary>
    ''' Writes one complete &lt;form&gt; element. It contains the main screen's settings from
    ''' Main_Form controls, the listing columns, datasources, fixed form event names, main-form
    ''' events, option groups and the Table1 controls, then one &lt;subform&gt; for each other entry
    ''' in Main_Form.Tables. While writing, cb_Screens is switched to index 0 and then to each
    ''' subform's screen in turn, and it is set back to its earlier index at the end.
    ''' </summary>
    Public Sub saveformxml(ByVal pin As String, ByVal Writter As XmlTextWriter, Optional ByVal IncldLkptbls As IncludeLookuptables = IncludeLookuptables.DataAndSchema)
        Dim oldselection As Integer = Main_Form.cb_Screens.SelectedIndex 'Saving old selection to return after saving
        Main_Form.cb_Screens.SelectedIndex = 0
        'writing main form
        Writter.WriteStartElement("form") '<form>
        'form name
        Writter.WriteElementString("name", Main_Form.txt_formname2.Text)
        Dim Result As String
        ' Flag values here are written as the strings "True" and "False".
        If Not Main_Form.chk_allowrename.Checked Then
            Result = "False"
        Else
            Result = "True"
        End If
        Writter.WriteElementString("allowformnamechange", Result)
        If Not Main_Form.chk_usealerts.Checked Then
            Result = "False"
        Else
            Result = "True"
        End If
        Writter.WriteElementString("alerts", Result)
        ' The pin element exists only when the caller passes a non-empty pin; Saveappxml always
        ' passes an empty one.
        If pin <> "" Then
            Writter.WriteElementString("pin", pin)
        End If
        'Type value
        If Main_Form.txt_type.Text <> "" Then
            Writter.WriteElementString("type", Main_Form.txt_type.Text)
        End If
        'e-mail type
        Dim emailtype As String = ""
        ' The first checked button among RadioButton1, RadioButton3 and RadioButton2, tested in
        ' that order, sets the value. With none checked, <emailtype> is left out.
        If Main_Form.RadioButton1.Checked Then
            emailtype = "CSV"
        ElseIf Main_Form.RadioButton3.Checked Then
            emailtype = "Text"
        ElseIf Main_Form.RadioButton2.Checked Then
            emailtype = "XML"
        End If
        If emailtype <> "" Then
            Writter.WriteElementString("emailtype", emailtype)
        End If
        'submit type
        Result = ""
        ' The same first-checked rule over RadioButton4, RadioButton6 and RadioButton5 decides
        ' <submittype>, which is also omitted when none is checked.
        If Main_Form.RadioButton4.Checked Then
            Result = "CSV"
        ElseIf Main_Form.RadioButton6.Checked Then
            Result = "Text"
        ElseIf Main_Form.RadioButton5.Checked Then
            Result = "XML"
        End If
        If Result <> "" Then
            Writter.WriteElementString("submittype", Result)
        End If
        'Copy on submit prompt
        Writter.WriteElementString("copyonsubmit", CBool(Main_Form.chk_ccprompt.Checked))
        ' Unlike the other flags, deletable is written in upper case, TRUE or FALSE. It is omitted
        ' when neither button is checked.
        If Main_Form.radio_deletable.Checked = True Then
            Writter.WriteElementString("deletable", "TRUE")
        ElseIf Main_Form.radio_notdeletable.Checked = True Then
            Writter.WriteElementString("deletable", "FALSE")
        End If
        ' dateformat is omitted when neither date format button is checked.
        If Main_Form.radio_ddmmyyyy.Checked = True Then
            Writter.WriteElementString("dateformat", "ddmmyyyy")
        ElseIf Main_Form.radio_mmddyyyy.Checked = True Then
            Writter.WriteElementString("dateformat", "mmddyyyy")
        End If
        Result = ""
        ' The first checked of the four instance deletion buttons decides the value. If none is
        ' checked, <instancedeletable> is not written.
        If Main_Form.radio_instancedeletable_always.Checked Then
            Result = "Always"
        ElseIf Main_Form.radio_instancedeletable_onsend.Checked Then
            Result = "Onsend"
        ElseIf Main_Form.radio_instancedeltable_aftersend.Checked Then
            Result = "Aftersend"
        ElseIf Main_Form.radio_instancedeletable_never.Checked Then
            Result = "Never"
        End If
        If Result <> "" Then
            Writter.WriteElementString("instancedeletable", Result)
        End If
        ' emailable is always written, as Yes or No.
        If Not Main_Form.chk_useemail.Checked Then
            Result = "No"
        ElseIf Main_Form.chk_useemail.Checked Then
            Result = "Yes"
        End If
        Writter.WriteElementString("emailable", Result)
        ' The submit address is written only while CheckBox9 is checked, even if txt_submitemail
        ' holds text.
        If Main_Form.CheckBox9.Checked Then
            Writter.WriteElementString("submitto", Main_Form.txt_submitemail.Text)
        End If
        ' submitonsave appears only with the value True; an unchecked box writes no element at
        ' all.
        If Main_Form.chk_submitonsave.Checked Then
            Writter.WriteElementString("submitonsave", "True")
        End If
        'Saving listing columns for main form
        Writter.WriteStartElement("listingcolumns")
        ' The numeric controls are not paired by number. Total and average come from
        ' NumericUpDown8 and 1 for col1, 7 and 2 for col2, 6 and 3 for col3, 5 and 4 for col4, and
        ' 10 and 11 for col5.
        If Not Main_Form.combo_listcol1.Text = "" Then
            Writter.WriteStartElement("col1") '<col1>
            Writter.WriteElementString("var", Main_Form.combo_listcol1.Text)
            Writter.WriteElementString("name", Main_Form.txt_listcol1.Text)
            If Main_Form.Chk_sum1.Checked Then
                Writter.WriteElementString("total", Main_Form.NumericUpDown8.Value)
            End If
            If Main_Form.chk_avg1.Checked Then
                Writter.WriteElementString("average", Main_Form.NumericUpDown1.Value)
            End If
            ' A sort priority of 0 leaves out the <sort> element. Otherwise <sort> carries the
            ' priority and the OrderXml text of the matching sortOrder control.
            If Not Main_Form.sortpr_col1.Value = 0 Then
                Writter.WriteStartElement("sort")
                Writter.WriteElementString("priority", Main_Form.sortpr_col1.Value)
                Writter.WriteElementString("order", Main_Form.sortOrder_col1.OrderXml)
                Writter.WriteFullEndElement()
            End If
            Writter.WriteFullEndElement() '</col1>
        End If
        If Not Main_Form.Combo_listcol2.Text = "" Then
            Writter.WriteStartElement("col2") '<col2>
            Writter.WriteElementString("var", Main_Form.Combo_listcol2.Text)
            Writter.WriteElementString("name", Main_Form.txt_listcol2.Text)
            If Main_Form.chk_sum2.Checked Then
                Writter.WriteElementString("total", Main_Form.NumericUpDown7.Value)
            End If
            If Main_Form.chk_avg2.Checked Then
                Writter.WriteElementString("average", Main_Form.NumericUpDown2.Value)
            End If
            If Not Main_Form.sortpr_col2.Value = 0 Then
                Writter.WriteStartElement("sort")
                Writter.WriteElementString("priority", Main_Form.sortpr_col2.Value)
                Writter.WriteElementString("order", Main_Form.sortOrder_col2.OrderXml)
                Writter.WriteFullEndElement()
            End If
            Writter.WriteFullEndElement() '</col2>
        End If
        If Not Main_Form.combo_listcol3.Text = "" Then
            Writter.WriteStartElement("col3") '<col3>
            Writter.WriteElementString("var", Main_Form.combo_listcol3.Text)
            Writter.WriteElementString("name", Main_Form.txt_listcol3.Text)
            If Main_Form.chk_sum3.Checked Then
                Writter.WriteElementString("total", Main_Form.NumericUpDown6.Value)
            End If
            If Main_Form.chk_avg3.Checked Then
                Writter.WriteElementString("average", Main_Form.NumericUpDown3.Value)
            End If
            If Not Main_Form.sortpr_col3.Value = 0 Then
                Writter.WriteStartElement("sort")
                Writter.WriteElementString("priority", Main_Form.sortpr_col3.Value)
                Writter.WriteElementString("order", Main_Form.sortOrder_col3.OrderXml)
                Writter.WriteFullEndElement()
            End If
            Writter.WriteFullEndElement() '</col3>
        End If
        If Not Main_Form.combo_listcol4.Text = "" Then
            Writter.WriteStartElement("col4") '<col4>
            Writter.WriteElementString("var", Main_Form.combo_listcol4.Text)
            Writter.WriteElementString("name", Main_Form.txt_listcol4.Text)
            If Main_Form.chk_sum4.Checked Then
                Writter.WriteElementString("total", Main_Form.NumericUpDown5.Value)
            End If
            If Main_Form.chk_avg4.Checked Then
                Writter.WriteElementString("average", Main_Form.NumericUpDown4.Value)
            End If
            If Not Main_Form.sortpr_col4.Value = 0 Then
                Writter.WriteStartElement("sort")
                Writter.WriteElementString("priority", Main_Form.sortpr_col4.Value)
                Writter.WriteElementString("order", Main_Form.sortOrder_col4.OrderXml)
                Writter.WriteFullEndElement()
            End If
            Writter.WriteFullEndElement() '</col4>
        End If
        If Not Main_Form.combo_listcol5.Text = "" Then
            Writter.WriteStartElement("col5") '<col5>
            Writter.WriteElementString("var", Main_Form.combo_listcol5.Text)
            Writter.WriteElementString("name", Main_Form.txt_listcol5.Text)
            If Main_Form.chk_sum5.Checked Then
                Writter.WriteElementString("total", Main_Form.NumericUpDown10.Value)
            End If
            If Main_Form.chk_avg5.Checked Then
                Writter.WriteElementString("average", Main_Form.NumericUpDown11.Value)
            End If
            If Not Main_Form.sortpr_col5.Value = 0 Then
                Writter.WriteStartElement("sort")
                Writter.WriteElementString("priority", Main_Form.sortpr_col5.Value)
                Writter.WriteElementString("order", Main_Form.SortOrder_col5.OrderXml)
                Writter.WriteFullEndElement()
            End If
            Writter.WriteFullEndElement() '</col5>
        End If
        Writter.WriteFullEndElement() '</listingcolumns>
        'Saving main form's datasources
        If (IncldLkptbls = IncludeLookuptables.DataAndSchema Or IncldLkptbls = IncludeLookuptables.Schema) Then
            If Main_Form.lookuptablecoll.Count > 0 Then
                For Each lkpt As LookupTable In Main_Form.lookuptablecoll
                    Writter.WriteStartElement("datasource") ' Starting datasource
                    Writter.WriteElementString("name", lkpt.Name) 'saving name
                    Writter.WriteElementString("source", lkpt.Name) 'saving tablename (source)
                    Writter.WriteFullEndElement() ' Closing datasource 
                Next
            End If
        End If
        'Saving form events
        Writter.WriteElementString("formloadevent", "Form_Load_Event") ' <formloadevent>Form_Load_Event</formloadevent>
        Writter.WriteElementString("formsaveevent", "Form_Save_Event") '<formsaveevent>Form_Save_Event</formsaveevent>
        Writter.WriteElementString("formsubmitevent", "Form_Submit_Event") '<formsubmitevent>Form_Submit_Event</formsubmitevent>

        ' An empty prefix selects the main form's events; saveEventsxml decides which of them are
        ' skipped.
        saveEventsxml("", Writter)

        Dim b As bbradio
        ' Option groups come from form_optiongroups.ListBox1 and are written once, inside the main
        ' form only. A group without a default value is written with the text None.
        For Each b In form_optiongroups.ListBox1.Items ' Saving optiongroups for all forms
            Writter.WriteStartElement("optiongroup")
            Writter.WriteElementString("name", b.text)
            If Not b.defaultvalue = "" Then
                Writter.WriteElementString("default", b.defaultvalue)
            Else
                Writter.WriteElementString("default", "None")
            End If
            Writter.WriteFullEndElement()
        Next

        ' The main form's controls come from Main_Form.Table1. A Radio Button without an option
        ' group throws from here and aborts the whole save.
        savecontrolsxml(Main_Form.Table1, Writter, IncldLkptbls)
        Dim SubformPair As KeyValuePair(Of String, SplitterTable.Table)
        For Each SubformPair In Main_Form.Tables
            ' Saving subform
            If SubformPair.Key <> Main_Form.TreeMainFormText Then
                ' The subform's screen is selected before it is written. IndexOf returns -1 when
                ' the key is not an item of cb_Screens, and that index clears the selection.
                Main_Form.cb_Screens.SelectedIndex = Main_Form.cb_Screens.Items.IndexOf(SubformPair.Key)
                savesubformxml(SubformPair.Key, SubformPair.Value, Writter, IncldLkptbls)
            End If
        Next
        Writter.WriteFullEndElement() '</form>
        ' An exception thrown above leaves this sub before this restore runs, so a caller that
        ' catches it must reset the selection itself, as Saveappxml does.
        Main_Form.cb_Screens.SelectedIndex = oldselection
    End Sub

    ''' <summary>
    ''' Writes the children of an event element the caller has already opened: first &lt;name&gt;,
    ''' then one element per action group. Actions with a non-empty type are grouped by type5ID, and
    ''' each group's element, named by that key, holds a comma-separated list built according to
    ''' type4ID. Show and hide add the target's ReferenceName, setvalue adds ReferenceName=value,
    ''' and showdialog adds the value. For example, two show actions on controls A and B that share
    ''' one type5ID give that element the text A,B.
    ''' </summary>
    Public Sub saveEventxml(ByVal myevent As bbevent, ByVal Writter As XmlTextWriter)
        '  Saving single event
        Dim xmlevents As New Dictionary(Of String, String)
        Writter.WriteElementString("name", myevent.name)
        For Each act As bbaction In myevent.actions
            If Not String.IsNullOrEmpty(act.type) Then
                ' A group key is created for every action with a type, even when its type4ID
                ' matches none of the cases below and so adds no text.
                If Not xmlevents.ContainsKey(act.type5ID) Then
                    xmlevents.Add(act.type5ID, "")
                End If
                Select Case act.type4ID
                    Case "show", "hide"
                        xmlevents(act.type5ID) &= act.targetcontrol.ReferenceName & ","
                    Case "setvalue"
                        If act.targetcontrol.ReferenceName = "$SUBMITTO" Then
                            xmlevents(act.type5ID) &= "" & act.targetcontrol.ReferenceName & "=" & act.value & ","
                        Else
                            xmlevents(act.type5ID) &= act.targetcontrol.ReferenceName & "=" & act.value & ","
                        End If
                    Case "showdialog"
                        xmlevents(act.type5ID) &= act.value & ","
                End Select
            End If
        Next
        ' Groups whose text stayed empty are not written. The trailing comma of the others is
        ' trimmed.
        For Each myevent5 As KeyValuePair(Of String, String) In xmlevents
            If Not String.IsNullOrEmpty(myevent5.Value) Then
                Writter.WriteStartElement(myevent5.Key)
                Writter.WriteString(myevent5.Value.TrimEnd(","c))
                ' The condition is looked up by turning the group key back into a type4 key with
                ' From5to4. It is written as a <condition> child after the group's text, so the
                ' element has mixed content.
                If myevent.actiontypescondition.ContainsKey(bbaction.From5to4(myevent5.Key)) Then
                    ' The condition is HTML encoded before WriteElementString applies XML
                    ' escaping, so a reader gets HTML-encoded text after XML parsing, e.g. <
                    ' arrives as &lt;.
                    Writter.WriteElementString("condition", HttpUtility.HtmlEncode(myevent.actiontypescondition(bbaction.From5to4(myevent5.Key)).ToString))
                End If
                Writter.WriteFullEndElement()
            End If
        Next

    End Sub

    ''' <summary>
    ''' Writes every event in Events_Management.ListBoxEvents whose RealSubformPrefix equals
    ''' subformPrefix, in list order. For the main form (empty prefix), each event goes in an
    ''' &lt;event&gt; element. For a subform, predefined events use the element name from
    ''' RealNameXml and all others use &lt;event&gt;.
    ''' </summary>
    Public Sub saveEventsxml(ByVal subformPrefix As String, ByVal Writter As XmlTextWriter)
        For Each myevent As bbevent In Events_Management.ListBoxEvents.Items
            If subformPrefix = myevent.RealSubformPrefix Then
                If subformPrefix = "" Then
                    ' Predefined main-form events with no actions are skipped, while a
                    ' user-defined event is written even when it has no actions. Subform events
                    ' below are never skipped.
                    If myevent.IsPredefined And myevent.actions.Count = 0 Then
                        Continue For
                    End If
                    'common events
                    Writter.WriteStartElement("event")
                    saveEventxml(myevent, Writter)
                    Writter.WriteFullEndElement()
                Else
                    ' subform events
                    If myevent.IsPredefined Then
                        Writter.WriteStartElement(myevent.RealNameXml)
                        saveEventxml(myevent, Writter)
                        Writter.WriteFullEndElement()
                    Else
                        Writter.WriteStartElement("event")
                        saveEventxml(myevent, Writter)
                        Writter.WriteFullEndElement()
                    End If
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Writes one &lt;subform&gt; element. It holds the subform's name, the same datasource list as
    ''' the main form in DataAndSchema and Schema modes, its events selected by formName as prefix,
    ''' and then the rows of t. Form settings, listing columns and option groups are written only
    ''' for the main form.
    ''' </summary>
    Public Sub savesubformxml(ByVal formName As String, ByVal t As SplitterTable.Table, ByVal Writter As XmlTextWriter, Optional ByVal IncldLkptbls As IncludeLookuptables = IncludeLookuptables.DataAndSchema)
        Writter.WriteStartElement("subform") ' Starting subform 
        Writter.WriteElementString("name", formName) 'saving subform's name
        If (IncldLkptbls = IncludeLookuptables.DataAndSchema Or IncldLkptbls = IncludeLookuptables.Schema) Then
            If Main_Form.lookuptablecoll.Count > 0 Then
                For Each lkpt As LookupTable In Main_Form.lookuptablecoll
                    Writter.WriteStartElement("datasource") ' Starting datasource
                    Writter.WriteElementString("name", lkpt.Name) 'saving name
                    Writter.WriteElementString("source", lkpt.Name) 'saving tablename (source)
                    Writter.WriteFullEndElement() ' Closing datasource 
                Next
            End If
        End If
        ' Saving subform events
        saveEventsxml(formName, Writter)

        'Saving subform's controls 
        savecontrolsxml(t, Writter, IncldLkptbls)
        Writter.WriteFullEndElement() '</subform>

    End Sub

    ''' <summary>
    ''' Writes the grid t as &lt;row&gt; elements, each holding one &lt;column&gt; per cell that
    ''' still exists after merging. A first pass fills tmppanel: a cell removed by a merge stays
    ''' Nothing, a cell holding a control takes the panel_combobox from its Tag, and an empty cell
    ''' gets a new panel_combobox with an empty bbtype. The second pass writes each non-Nothing
    ''' entry's width and then one child element chosen by bbtype. A bbtype that matches no case
    ''' leaves the column with only its width.
    ''' </summary>
    Public Sub savecontrolsxml(ByVal t As SplitterTable.Table, ByVal Writter As XmlTextWriter, Optional ByVal IncldLkptbls As IncludeLookuptables = IncludeLookuptables.DataAndSchema)
        Dim controlCounter As Integer = 0 ' Counts number of controls in the current row
        Dim rowCounter As Integer = 0 ' Counts number of rows that contain controls
        Dim thiscontrol As Control
        ' Declaring the array with bounds (RowsCount, ColsCount) gives one more row and one more
        ' column than the loops visit, because Visual Basic array bounds are upper indices.
        Dim tmppanel(t.RowsCount(), t.ColsCount()) As panel_combobox  ' Temporary array to store information from Tag of each cell
        ' Constructing array of controls 
        For i As Integer = 0 To t.RowsCount() - 1 ' Going thorough all rows
            For j As Integer = 0 To t.ColsCount() - 1 ' Going thorough all columns
                Dim currentCell As SplitterTable.TableCell = t.GetCell(i, j)
                If Not currentCell Is Nothing Then ' Checking if there is no cell due to merge (in this case there is no need to process this cell) 
                    thiscontrol = currentCell.Control ' Getting cell's control to continue work with it
                    If Not IsNothing(thiscontrol) Then
                        Dim cp As panel_combobox  ' If we have contol (not empty cell) than get information from its Tag  (each cell has a Tag that contains information about corresponding control)
                        ' A Tag that is not a panel_combobox makes CType throw
                        ' InvalidCastException, which fails the save.
                        cp = CType(currentCell.Tag, panel_combobox)
                        tmppanel(i, j) = cp
                        controlCounter += 1
                    Else               ' If cell has no control than filling information about this empty cell(Only its bbtype property to control it in futher code)
                        Dim cp As New panel_combobox
                        cp.bbtype = ""
                        tmppanel(i, j) = cp
                    End If
                End If
            Next
            If controlCounter > 0 Then  ' Counting rows with controls
                rowCounter += 1
            End If
            controlCounter = 0
        Next
        For i As Integer = 0 To t.RowsCount() - 1 'Going thorough all rows
            ' A <row> is written for every grid row, so a row whose cells were all merged away
            ' yields an empty row element.
            Writter.WriteStartElement("row") 'Starting row 
            For j As Integer = 0 To t.ColsCount() - 1 ' Going thorough all columns

                If Not IsNothing(tmppanel(i, j)) Then 'Checking if there is no cell due cell merge ( in this case there is no need to process this cell) 
                    Writter.WriteStartElement("column") ' Starting column tag
                    ' A control cell writes its stored bbcellwidth and an empty cell writes its
                    ' width as a percentage, both rounded up, e.g. 33.2 becomes 34. The percentage
                    ' is computed by Main_Form.Table1's getPercentWidthNoCheck from the cell width
                    ' taken from t.
                    If Not tmppanel(i, j).bbtype = "" Then ' If cell holds a control than saving its stored width
                        Writter.WriteElementString("width", Math.Ceiling(tmppanel(i, j).bbcellwidth))
                    Else ' If cell is empty than saving percent width of the cell
                        Writter.WriteElementString("width", Math.Ceiling(Main_Form.Table1.getPercentWidthNoCheck(t.GetCell(i, j).Width)))
                    End If
                    ' Filling information if empty comboboxes have '-None-' value i.e. they have no values
                    If tmppanel(i, j).bbonevent = "-None-" Then
                        tmppanel(i, j).bbonevent = ""
                    End If
                    If tmppanel(i, j).bbonuncheckevent = "-None-" Then
                        tmppanel(i, j).bbonuncheckevent = ""
                    End If
                    'saving controls
                    Select Case tmppanel(i, j).bbtype
                        ' An empty cell is written as a horizontal spacer of length 1.
                        Case "" ' Saving empty cells
                            Writter.WriteElementString("hs", "1")
                        ' Text and number boxes share most elements but not their order: a textbox
                        ' writes editable before last, and a numberbox writes last before
                        ' editable. Both add onenter and onleave only when those events are set,
                        ' and databind only in DataAndSchema or Schema mode.
                        Case "Text Box" 'Saving Textboxes
                            Writter.WriteStartElement("textbox")
                            Writter.WriteElementString("name", tmppanel(i, j).bbname)
                            Writter.WriteElementString("output", CBool(tmppanel(i, j).bbincludeinoutput))
                            Writter.WriteElementString("visible", CBool(tmppanel(i, j).bbvisible))
                            Writter.WriteElementString("editable", CBool(tmppanel(i, j).bbeditable))
                            Writter.WriteElementString("last", CBool(tmppanel(i, j).bbuselast))
                            If Not tmppanel(i, j).bbdefaultvalue = "" Then  ' wiring output value only if it is not empty
                                Writter.WriteElementString("default", tmppanel(i, j).bbdefaultvalue)
                            End If
                            Writter.WriteElementString("length", CInt(tmppanel(i, j).bblength))
                            Writter.WriteElementString("required", CBool(tmppanel(i, j).bbrequired))
                            If Not tmppanel(i, j).bbonevent = "" Then  ' WRITE Event only if it is not empty
                                Writter.WriteElementString("onenter", tmppanel(i, j).bbonevent)
                            End If
                            If Not tmppanel(i, j).bbonuncheckevent = "" Then  ' WRITE LostFocus Event only if it is not empty
                                Writter.WriteElementString("onleave", tmppanel(i, j).bbonuncheckevent)
                            End If
                            If (IncldLkptbls = IncludeLookuptables.DataAndSchema Or IncldLkptbls = IncludeLookuptables.Schema) Then
                                If tmppanel(i, j).bbIsLookupTableBinded = True Then
                                    Writter.WriteStartElement("databind")
                                    Writter.WriteElementString("datasource", tmppanel(i, j).bbLookupTableName)
                                    Writter.WriteElementString("datacolumn", tmppanel(i, j).bbLookupTableFiled)
                                    Writter.WriteFullEndElement()
                                End If
                            End If
                            Writter.WriteFullEndElement()
                        Case "Number Box" 'Saving Number boxes
                            Writter.WriteStartElement("numberbox")
                            Writter.WriteElementString("name", tmppanel(i, j).bbname)
                            Writter.WriteElementString("output", CBool(tmppanel(i, j).bbincludeinoutput))
                            Writter.WriteElementString("visible", CBool(tmppanel(i, j).bbvisible))
                            Writter.WriteElementString("last", CBool(tmppanel(i, j).bbuselast))
                            Writter.WriteElementString("editable", CBool(tmppanel(i, j).bbeditable))
                            If Not tmppanel(i, j).bbdefaultvalue = "" Then  ' wiring output value only if it is not empty
                                Writter.WriteElementString("default", tmppanel(i, j).bbdefaultvalue)
                            End If
                            Writter.WriteElementString("length", CInt(tmppanel(i, j).bblength))
                            Writter.WriteElementString("required", CBool(tmppanel(i, j).bbrequired))
                            If Not tmppanel(i, j).bbonevent = "" Then  ' WRITE Event only if it is not empty
                                Writter.WriteElementString("onenter", tmppanel(i, j).bbonevent)
                            End If
                            If Not tmppanel(i, j).bbonuncheckevent = "" Then  ' WRITE LostFocus Event only if it is not empty
                                Writter.WriteElementString("onleave", tmppanel(i, j).bbonuncheckevent)
                            End If
                            ' decimal is written only for a positive count, so 0 produces no
                            ' element.
                            If tmppanel(i, j).bbdecimals > 0 Then ' If there is bbdecimals and it greater than zero than wirte it to xml
                                Writter.WriteElementString("decimal", CInt(tmppanel(i, j).bbdecimals))
                            End If
                            If (IncldLkptbls = IncludeLookuptables.DataAndSchema Or IncldLkptbls = IncludeLookuptables.Schema) Then
                                If tmppanel(i, j).bbIsLookupTableBinded = True Then
                                    Writter.WriteStartElement("databind")
                                    Writter.WriteElementString("datasource", tmppanel(i, j).bbLookupTableName)
                                    Writter.WriteElementString("datacolumn", tmppanel(i, j).bbLookupTableFiled)
                                    Writter.WriteFullEndElement()
                                End If
                            End If
                            Writter.WriteFullEndElement()
                        Case "Text Label" ' Saving Labels
                            Writter.WriteStartElement("text")
                            Writter.WriteElementString("name", tmppanel(i, j).bbname)
                            Writter.WriteElementString("visible", CBool(tmppanel(i, j).bbvisible))
                            Writter.WriteStartElement("value")
                            If tmppanel(i, j).bbbold = "True" Then ' If Bold property is true SAVING bold tag
                                Writter.WriteStartElement("B")
                            End If
                            If tmppanel(i, j).bbitalic = "True" Then ' If Italic property is true SAVING italic tag
                                Writter.WriteStartElement("I")
                            End If
                            If tmppanel(i, j).bbunderline = "True" Then ' If Underline property is true SAVING underline tag
                                Writter.WriteStartElement("U")
                            End If
                            Writter.WriteString(tmppanel(i, j).bblabel)
                            If tmppanel(i, j).bbunderline = "True" Then ' If Underline property is true CLOSE previously opened underline tag
                                Writter.WriteFullEndElement()
                            End If
                            If tmppanel(i, j).bbitalic = "True" Then ' If Italic property is true CLOSE previously opened italic tag
                                Writter.WriteFullEndElement()
                            End If
                            If tmppanel(i, j).bbbold = "True" Then ' If Bold property is true CLOSE previously opened bold tag
                                Writter.WriteFullEndElement()
                            End If
                            Writter.WriteFullEndElement()
                            Writter.WriteFullEndElement()
                        Case "Select Box" ' Saving Comboboxes
                            ' maxlen starts at 1 and grows to the longest option text, e.g.
                            ' options Yes and Maybe give 5. An unbound combobox writes this value
                            ' as its length.
                            Dim maxlen As Integer = 1 ' Get minimum length for control
                            Writter.WriteStartElement("combobox")
                            Writter.WriteElementString("name", tmppanel(i, j).bbname)
                            Writter.WriteElementString("output", CBool(tmppanel(i, j).bbincludeinoutput))
                            Writter.WriteElementString("last", CBool(tmppanel(i, j).bbuselast))
                            Writter.WriteElementString("visible", CBool(tmppanel(i, j).bbvisible))
                            Writter.WriteElementString("editable", CBool(tmppanel(i, j).bbeditable))
                            Writter.WriteElementString("required", CBool(tmppanel(i, j).bbrequired))
                            Writter.WriteElementString("allowitemedit", CBool(tmppanel(i, j).bballowitemedit))
                            Dim cbentry As New Combobox_Entry
                            ' bbcomboboxcollection is read with indexes 1 to Count. The default
                            ' entry is written as <default> and every other entry as <item>, each
                            ' with its text and key.
                            If tmppanel(i, j).bbcomboboxcollection.Count > 0 Then  ' Processing all entries in the combobox list
                                For ii As Integer = 1 To tmppanel(i, j).bbcomboboxcollection.Count
                                    cbentry = CType(tmppanel(i, j).bbcomboboxcollection(ii), Combobox_Entry)
                                    If cbentry.isdefault Then
                                        Writter.WriteStartElement("default")  ' "default" tag is special for making the combobox entry default
                                    Else
                                        Writter.WriteStartElement("item")   ' if it is not a default combobox entry than use "item" tag
                                    End If
                                    Writter.WriteElementString("text", cbentry.optiontext) ' Saving text linked to the entry
                                    Writter.WriteElementString("key", cbentry.optionkey)  ' Saving key value
                                    If Len(cbentry.optiontext) > maxlen Then ' Saving length parameter for the control
                                        maxlen = Len(cbentry.optiontext)
                                    End If
                                    If cbentry.onevent = "-None-" Then ' if combobox event is '-None-' than this means that it has no value, so we set it to empty string
                                        cbentry.onevent = ""
                                    End If
                                    ' An entry's event element is written only when it has an
                                    ' event other than -None-.
                                    If Not cbentry.onevent = "" Then  ' Saving "event" field of the combobox entry only if it is not empty.
                                        Writter.WriteElementString("event", cbentry.onevent)
                                    End If
                                    If cbentry.isdefault Then
                                        Writter.WriteFullEndElement()  ' Closing current element 
                                    Else
                                        Writter.WriteFullEndElement()
                                    End If
                                Next
                            Else

                                ' A combobox with no entries still gets a single item with the
                                ' text Empty and no key.
                                Writter.WriteStartElement("item") 'Empty combobox is still should have one entry
                                Writter.WriteElementString("text", "Empty")
                                Writter.WriteFullEndElement()
                            End If
                            ' An unbound combobox uses maxlen. A bound one uses the longest value
                            ' in its lookup column from GetColumnMaxLengh, or 1 when no table
                            ' object is attached. Length is written in every mode, while the
                            ' databind element below depends on the mode.
                            If tmppanel(i, j).bbIsLookupTableBinded = False Then
                                Writter.WriteElementString("length", maxlen) ' Saving length
                            Else
                                If tmppanel(i, j).bbLookupTable IsNot Nothing Then
                                    maxlen = tmppanel(i, j).bbLookupTable.GetColumnMaxLengh(tmppanel(i, j).bbLookupTableFiled)
                                    Writter.WriteElementString("length", maxlen) ' Saving length
                                Else
                                    Writter.WriteElementString("length", "1") ' Saving length
                                End If
                            End If
                            If (IncldLkptbls = IncludeLookuptables.DataAndSchema Or IncldLkptbls = IncludeLookuptables.Schema) Then
                                If tmppanel(i, j).bbIsLookupTableBinded = True Then
                                    Writter.WriteStartElement("databind")
                                    Writter.WriteElementString("datasource", tmppanel(i, j).bbLookupTableName)
                                    Writter.WriteElementString("datacolumn", tmppanel(i, j).bbLookupTableFiled)
                                    ' filterorder is written only when a filter is selected for
                                    ' the bound column.
                                    If tmppanel(i, j).bbIsFilterSelected Then
                                        Writter.WriteElementString("filterorder", (tmppanel(i, j).bbLookupTableFilter).ToString)
                                    End If
                                    Writter.WriteFullEndElement()
                                End If
                            End If
                            Writter.WriteFullEndElement() ' Closing combobox
                        Case "Date"
                            ' Date and time controls write their default only when
                            ' bbusecurrentdatetime is off, so a control set to use the current
                            ' date or time carries no default. Their event element is named event,
                            ' not onenter.
                            Writter.WriteStartElement("date")
                            Writter.WriteElementString("last", CBool(tmppanel(i, j).bbuselast))
                            Writter.WriteElementString("name", tmppanel(i, j).bbname)
                            If Not tmppanel(i, j).bbonevent = "" Then  ' Saving event only if it presented by user
                                Writter.WriteElementString("event", tmppanel(i, j).bbonevent)
                            End If
                            Writter.WriteElementString("output", CBool(tmppanel(i, j).bbincludeinoutput))
                            Writter.WriteElementString("visible", CBool(tmppanel(i, j).bbvisible))
                            Writter.WriteElementString("editable", CBool(tmppanel(i, j).bbeditable))
                            Writter.WriteElementString("required", CBool(tmppanel(i, j).bbrequired))
                            If Not tmppanel(i, j).bbusecurrentdatetime Then
                                Writter.WriteElementString("default", tmppanel(i, j).bbdatetime)
                            End If
                            Writter.WriteFullEndElement() ' Closing date
                        Case "Time" 'Saving time
                            Writter.WriteStartElement("time")
                            Writter.WriteElementString("last", CBool(tmppanel(i, j).bbuselast))
                            If Not tmppanel(i, j).bbonevent = "" Then  ' Saving event only if it presented by user
                                Writter.WriteElementString("event", tmppanel(i, j).bbonevent)
                            End If
                            Writter.WriteElementString("name", tmppanel(i, j).bbname)
                            Writter.WriteElementString("output", CBool(tmppanel(i, j).bbincludeinoutput))
                            Writter.WriteElementString("visible", CBool(tmppanel(i, j).bbvisible))
                            Writter.WriteElementString("editable", CBool(tmppanel(i, j).bbeditable))
                            Writter.WriteElementString("required", CBool(tmppanel(i, j).bbrequired))
                            If Not tmppanel(i, j).bbusecurrentdatetime Then
                                Writter.WriteElementString("default", tmppanel(i, j).bbdatetime)
                            End If
                            Writter.WriteFullEndElement() ' Closing time
                        Case "Check Box" 'Saving checkboxes
                            ' A checkbox writes default 1 only when selected, and names its two
                            ' events checkevent and uncheckevent.
                            Writter.WriteStartElement("chkbox")
                            Writter.WriteElementString("last", CBool(tmppanel(i, j).bbuselast))
                            Writter.WriteElementString("name", tmppanel(i, j).bbname)
                            Writter.WriteElementString("output", CBool(tmppanel(i, j).bbincludeinoutput))
                            Writter.WriteElementString("visible", CBool(tmppanel(i, j).bbvisible))
                            Writter.WriteElementString("editable", CBool(tmppanel(i, j).bbeditable))
                            If tmppanel(i, j).bbselected Then
                                Writter.WriteElementString("default", "1")
                            End If
                            If Not tmppanel(i, j).bbonevent = "" Then  ' WRITE check event if it is specified only
                                Writter.WriteElementString("checkevent", tmppanel(i, j).bbonevent)
                            End If
                            If Not tmppanel(i, j).bbonuncheckevent = "" Then  ' WRITE uncheck event if it is specified only
                                Writter.WriteElementString("uncheckevent", tmppanel(i, j).bbonuncheckevent)
                            End If
                            If (IncldLkptbls = IncludeLookuptables.DataAndSchema Or IncldLkptbls = IncludeLookuptables.Schema) Then
                                If tmppanel(i, j).bbIsLookupTableBinded = True Then
                                    Writter.WriteStartElement("databind")
                                    Writter.WriteElementString("datasource", tmppanel(i, j).bbLookupTableName)
                                    Writter.WriteElementString("datacolumn", tmppanel(i, j).bbLookupTableFiled)
                                    Writter.WriteFullEndElement()
                                End If
                            End If
                            Writter.WriteFullEndElement()
                        Case "Radio Button" ' Saving radiobuttons
                            ' A radio button needs an option group whose ToString is not empty.
                            ' Otherwise either branch throws with the control's name, which aborts
                            ' the save; Saveappxml shows the message and leaves fn untouched.
                            If Not IsNothing(tmppanel(i, j).bboptiongroup) Then
                                If Not tmppanel(i, j).bboptiongroup.ToString = "" Then
                                    Writter.WriteStartElement("optionradio")
                                    Writter.WriteElementString("name", tmppanel(i, j).bbname)
                                    Writter.WriteElementString("output", CBool(tmppanel(i, j).bbincludeinoutput))
                                    Writter.WriteElementString("last", CBool(tmppanel(i, j).bbuselast))
                                    Writter.WriteElementString("visible", CBool(tmppanel(i, j).bbvisible))
                                    Writter.WriteElementString("editable", CBool(tmppanel(i, j).bbeditable))
                                    If tmppanel(i, j).bbselected Then
                                        Writter.WriteElementString("default", "1")
                                    End If
                                    If Not tmppanel(i, j).bbonevent = "" Then ' Editing Click event of radio button
                                        Writter.WriteElementString("event", tmppanel(i, j).bbonevent)
                                    End If
                                    ' The group is written by its text, and selectedvalue falls
                                    ' back to the text Empty when no default value is set.
                                    Writter.WriteElementString("optiongroup", tmppanel(i, j).bboptiongroup.text)

                                    If tmppanel(i, j).bbdefaultvalue = "" Then
                                        Writter.WriteElementString("selectedvalue", "Empty")
                                    Else
                                        Writter.WriteElementString("selectedvalue", tmppanel(i, j).bbdefaultvalue)
                                    End If
                                    Writter.WriteFullEndElement()
                                Else ' If there is no optiongroup parameter assigned with the radiobutton
                                    Throw New Exception("You have a Radio Button (" & tmppanel(i, j).bbname & ") in your form that is not assigned to an optiongroup.  Please remove this Radio Button or assign it to an optiongroup to proceed.")

                                End If
                            Else
                                Throw New Exception("You have a Radio Button (" & tmppanel(i, j).bbname & ") in your form that is not assigned to an optiongroup.  Please remove this Radio Button or assign it to an optiongroup to proceed.")
                            End If

                        Case "Button" 'Saving buttons
                            ' The button caption falls back to the control name when
                            ' bbdefaultvalue is empty.
                            Writter.WriteStartElement("button")
                            Writter.WriteElementString("name", tmppanel(i, j).bbname)
                            Writter.WriteElementString("visible", CBool(tmppanel(i, j).bbvisible))
                            If Not tmppanel(i, j).bbdefaultvalue = "" Then
                                Writter.WriteElementString("text", tmppanel(i, j).bbdefaultvalue) ' Filling textbox of button
                            Else
                                Writter.WriteElementString("text", tmppanel(i, j).bbname) ' Filling textbox of button
                            End If
                            If Not tmppanel(i, j).bbonevent = "" Then
                                Writter.WriteElementString("event", tmppanel(i, j).bbonevent)
                            End If
                            Writter.WriteFullEndElement()
                        Case "Text Link" 'Saving text link
                            ' The link text falls back to the words Text Link when bbtextlink is
                            ' empty.
                            Writter.WriteStartElement("textlink")
                            Writter.WriteElementString("name", tmppanel(i, j).bbname)
                            Writter.WriteElementString("visible", CBool(tmppanel(i, j).bbvisible))
                            Writter.WriteStartElement("text")
                            If Not tmppanel(i, j).bbtextlink = "" Then
                                Writter.WriteString(tmppanel(i, j).bbtextlink)
                            Else
                                Writter.WriteString("Text Link")
                            End If
                            Writter.WriteFullEndElement()
                            If Not tmppanel(i, j).bbonevent = "" Then ' Saving event if it is specified
                                Writter.WriteElementString("event", tmppanel(i, j).bbonevent)
                            End If
                            Writter.WriteFullEndElement() ' closing "textlink" 
                        Case "Horizontal Line" ' Saving horizontal lines
                            ' Horizontal lines are always written with 100. Spacers carry bblength
                            ' as an integer, using hs for horizontal and vs for vertical.
                            Writter.WriteElementString("hl", 100)
                        Case "Horizontal Spacer" ' Saving horizontal spacer
                            Writter.WriteElementString("hs", CInt(tmppanel(i, j).bblength))
                        Case "Vertical Spacer" ' Saving vertical spacer
                            Writter.WriteElementString("vs", CInt(tmppanel(i, j).bblength))
                        Case "Picture" ' Saving Image
                            ' Image width is fixed at 100; only the height comes from the control.
                            Writter.WriteStartElement("image") 'Starting "image" tag
                            Writter.WriteElementString("name", tmppanel(i, j).bbname)
                            Writter.WriteElementString("required", CBool(tmppanel(i, j).bbrequired))
                            Writter.WriteElementString("width", "100")
                            Writter.WriteElementString("height", CInt(tmppanel(i, j).bbheight))
                            Writter.WriteFullEndElement() ' Closing "image" tag
                        Case "Location"
                            Writter.WriteStartElement("location")
                            Writter.WriteElementString("name", tmppanel(i, j).bbname)
                            Writter.WriteElementString("required", CBool(tmppanel(i, j).bbrequired))
                            Writter.WriteElementString("delay", CInt(tmppanel(i, j).bbDeley))
                            Writter.WriteFullEndElement()
                        Case "Voice Note"
                            Writter.WriteStartElement("voice")
                            Writter.WriteElementString("name", tmppanel(i, j).bbname)
                            Writter.WriteElementString("required", CBool(tmppanel(i, j).bbrequired))
                            Writter.WriteFullEndElement()
                    End Select
                    ' Closes the <column> opened above, whatever bbtype was written inside it.
                    Writter.WriteFullEndElement()
                End If
            Next
            Writter.WriteFullEndElement()
        Next
    End Sub

    ''' <summary>
    ''' Writes a &lt;lookuptables&gt; element with one &lt;lookuptable&gt; per entry of
    ''' Main_Form.lookuptablecoll, or nothing at all when the collection is empty.
    ''' </summary>
    Public Sub savelookuptables(ByVal Writter As XmlTextWriter)
        If Main_Form.lookuptablecoll.Count > 0 Then
            Writter.WriteStartElement("lookuptables")
            For Each lkpt As LookupTable In Main_Form.lookuptablecoll
                savelookuptable(lkpt, Writter)
            Next
            'End of tables data saving
            Writter.WriteFullEndElement()
        End If
    End Sub

    ''' <summary>
    ''' Writes the table name and, when the table has columns, a &lt;data&gt; element with one
    ''' &lt;lookuprow&gt; per row. Each cell becomes an element named by its column, and
    ''' loadlookuptabledata rebuilds the columns from those element names. For columns Code and
    ''' Label and a row holding 7 and DBNull, the row gets Code with text 7 and an empty Label.
    ''' </summary>
    Public Sub savelookuptable(ByVal lkpt As LookupTable, ByVal Writter As XmlTextWriter)
        Writter.WriteStartElement("lookuptable")
        Writter.WriteElementString("name", lkpt.Name)
        ' A table without columns is written as its name only, even if it has rows.
        If lkpt.Table.Columns.Count > 0 Then
            Writter.WriteStartElement("data")
            For i As Integer = 0 To lkpt.Table.Rows.Count - 1
                Writter.WriteStartElement("lookuprow")
                For j As Integer = 0 To lkpt.Table.Columns.Count - 1
                    ' IIf evaluates both arguments. That causes no error here, because ToString on
                    ' DBNull returns an empty string.
                    Writter.WriteElementString(lkpt.Table.Columns(j).ColumnName, CStr(IIf(lkpt.Table.Rows(i).IsNull(j), "", lkpt.Table.Rows(i)(j).ToString)))
                Next
                Writter.WriteFullEndElement()
            Next
            Writter.WriteFullEndElement()
        End If
        Writter.WriteFullEndElement()
    End Sub

    ''' <summary>
    ''' Reads every &lt;lookuptable&gt; element anywhere in the XML file fn and appends one
    ''' LookupTable per &lt;name&gt; child to Main_Form.lookuptablecoll, without clearing the tables
    ''' already there. Rows and columns are rebuilt from &lt;data&gt;: each &lt;lookuprow&gt; adds a
    ''' row, and a cell whose element name is not yet a column adds that column, so earlier rows
    ''' hold DBNull for it. A null saved as an empty element comes back as an empty string, not
    ''' DBNull.
    ''' </summary>
    Public Sub loadlookuptabledata(ByVal fn As String)
        Dim doc As XmlDocument = New XmlDocument
        ' XmlDocument.Load throws on a missing file or malformed XML, and nothing here catches it.
        doc.Load(fn)
        Dim lkpt As LookupTable = Nothing
        For Each lkptnode As XmlNode In doc.GetElementsByTagName("lookuptable")
            For Each node As XmlNode In lkptnode.ChildNodes
                ' name must come before data inside each lookuptable. Data goes to the table
                ' created by the latest name, and before any name lkpt is Nothing, so the access
                ' below throws.
                If node.Name = "name" Then
                    Main_Form.lookuptablecoll.Add(New LookupTable(node.InnerText))
                    lkpt = Main_Form.lookuptablecoll.Item(Main_Form.lookuptablecoll.Count - 1)
                End If
                If node.Name = "data" Then
                    lkpt.Table.TableName = "none"
                    For Each tablerow As XmlNode In node.ChildNodes
                        If tablerow.Name = "lookuprow" Then
                            ' The new row is appended first and then filled through Rows(Count -
                            ' 1).
                            lkpt.Table.Rows.Add(lkpt.Table.NewRow)
                            For Each tablecell As XmlNode In tablerow.ChildNodes
                                ' The length test looks at the text of the whole <data> element,
                                ' not at this cell.
                                If node.InnerText.Length > 0 Then
                                    If lkpt.Table.Columns.Contains(tablecell.Name) Then
                                        lkpt.Table.Rows(lkpt.Table.Rows.Count - 1).Item(tablecell.Name) = tablecell.InnerText
                                    Else
                                        ' Columns.Add with only a name creates a String column, so
                                        ' every loaded value is text.
                                        lkpt.Table.Columns.Add(tablecell.Name)
                                        lkpt.Table.Rows(lkpt.Table.Rows.Count - 1).Item(tablecell.Name) = tablecell.InnerText
                                    End If

                                End If
                            Next
                        End If
                    Next
                    lkpt.Table.TableName = ""
                End If
            Next
        Next
    End Sub

#End Region


#Region "gzip"
    ''' <summary>
    ''' Reads the whole file into memory, gzip-compresses it into a MemoryStream and writes the
    ''' result to filename plus .arh, returning that path. A short read or any exception shows a
    ''' message box and returns an empty string, so callers must test for it. The file length must
    ''' fit in an Integer; otherwise CInt throws inside the Try. An empty file gives a zero-length
    ''' buffer and a valid empty gzip stream.
    ''' </summary>
    Public Function GZzip(ByVal filename As String) As String
        Try
            Dim inFile As System.IO.FileStream
            inFile = New System.IO.FileStream(filename, System.IO.FileMode.Open, System.IO.FileAccess.Read, System.IO.FileShare.Read)
            Dim rawData(CInt(inFile.Length - 1)) As Byte
            Dim sizeRead As Integer = inFile.Read(rawData, 0, rawData.Length)
            If sizeRead <> rawData.Length Then
                inFile.Close()
                MsgBox(" Unable to read data from file")
                Return ""
            Else
                inFile.Close()
                Dim memStream As New System.IO.MemoryStream
                ' leaveOpen is True, so closing compStream, which writes the last compressed block
                ' and the gzip footer, leaves memStream open for ToArray.
                Dim compStream As New System.IO.Compression.GZipStream(memStream, IO.Compression.CompressionMode.Compress, True)
                compStream.Write(rawData, 0, rawData.Length)
                compStream.Close()
                ' FileMode.Create overwrites an existing .arh file.
                Dim binWriter As New System.IO.BinaryWriter(System.IO.File.Open(filename & ".arh", System.IO.FileMode.Create))
                binWriter.Write(memStream.ToArray)
                binWriter.Close()
                Return filename & ".arh"
            End If

        Catch ex As Exception
            MsgBox(ex.ToString)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Packs the file into a zip archive with Ionic.Zip at the archive root (empty directory path)
    ''' and saves it as filename plus .arh. The same extension therefore holds a zip archive here
    ''' but a bare gzip stream from GZzip. Errors show a message box and return an empty string.
    ''' </summary>
    Public Function TsZip(ByVal filename As String) As String
        Try
            Using zip As Ionic.Zip.ZipFile = New Ionic.Zip.ZipFile()
                zip.AddFile(filename, "")
                zip.Save(filename & ".arh")
                Return filename & ".arh"
            End Using
        Catch ex As Exception
            MsgBox(ex.ToString)
            Return ""
        End Try
    End Function


    ''' <summary>
    ''' Compresses the same way as the file overload, but reads from infile, which it closes, and
    ''' writes to gzipfilename. It returns nothing, so a failure shows only as a message box. infile
    ''' must report Length and sit at its start; a single Read that returns fewer bytes than that is
    ''' reported as unreadable.
    ''' </summary>
    Public Sub GZzip(ByVal infile As System.IO.Stream, ByVal gzipfilename As String)
        Try
            Dim rawData(CInt(infile.Length - 1)) As Byte
            Dim sizeRead As Integer = infile.Read(rawData, 0, rawData.Length)
            If sizeRead <> rawData.Length Then
                infile.Close()
                MsgBox(" Unable to read data from file")
                Exit Sub
            Else
                infile.Close()
                Dim memStream As New System.IO.MemoryStream
                Dim compStream As New System.IO.Compression.GZipStream(memStream, IO.Compression.CompressionMode.Compress, True)
                compStream.Write(rawData, 0, rawData.Length)
                compStream.Close()
                Dim binWriter As New System.IO.BinaryWriter(System.IO.File.Open(gzipfilename, System.IO.FileMode.Create))
                binWriter.Write(memStream.ToArray)
                binWriter.Close()
            End If

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub


#Region "ProduceCSV"
    ''' <summary>
    ''' Writes dt as CSV to httpStream: an optional header line of column names, then one line per
    ''' row, with each field passed through GetWriteableValue and joined by commas. The arrays use
    ''' dt.Columns.Count as upper bound, so they hold one extra Nothing element. Join turns it into
    ''' a trailing comma that Substring removes: for columns A and B the join gives A,B, with a
    ''' trailing comma, and the Substring leaves A,B. With no columns the joined text is empty and
    ''' Substring throws ArgumentOutOfRangeException.
    ''' </summary>
    Public Sub ProduceCSV(ByVal dt As DataTable, ByVal httpStream As TextWriter, ByVal WriteHeader As Boolean)


        If WriteHeader Then
            ' Write the header record containing the column names.
            Dim headers(dt.Columns.Count) As String
            For x As Integer = 0 To dt.Columns.Count - 1
                headers(x) = dt.Columns(x).ColumnName
                headers(x) = GetWriteableValue(headers(x))
            Next
            Dim csvRow As String = String.Join(",", headers)
            csvRow = csvRow.Substring(0, csvRow.Length - 1)
            httpStream.WriteLine(csvRow)
        End If


        For thisRecord As Integer = 0 To dt.Rows.Count - 1
            ' Write the data record.
            Dim datarecord(dt.Columns.Count) As String
            For thisColumn As Integer = 0 To dt.Columns.Count - 1
                Dim obj As Object = dt.Rows(thisRecord)(thisColumn)
                datarecord(thisColumn) = GetWriteableValue(obj)
            Next
            Dim csvRow As String = String.Join(",", datarecord)

            csvRow = csvRow.Substring(0, csvRow.Length - 1)
            httpStream.WriteLine(csvRow)
        Next
    End Sub

    ''' <summary>
    ''' Produces the same output as the TextWriter overload. A StreamWriter argument binds to this
    ''' overload because it is the more specific type.
    ''' </summary>
    Public Sub ProduceCSV(ByVal dt As DataTable, ByVal file As StreamWriter, ByVal WriteHeader As Boolean)

        If WriteHeader Then
            ' Write the header record containing the column names.
            Dim headers(dt.Columns.Count) As String
            For x As Integer = 0 To dt.Columns.Count - 1
                headers(x) = dt.Columns(x).ColumnName
                headers(x) = GetWriteableValue(headers(x))
            Next
            Dim csvRow As String = String.Join(",", headers)
            csvRow = csvRow.Substring(0, csvRow.Length - 1)
            file.WriteLine(csvRow)
        End If


        For thisRecord As Integer = 0 To dt.Rows.Count - 1
            ' Write the data record.
            Dim datarecord(dt.Columns.Count) As String
            For thisColumn As Integer = 0 To dt.Columns.Count - 1
                Dim obj As Object = dt.Rows(thisRecord)(thisColumn)
                datarecord(thisColumn) = GetWriteableValue(obj)
            Next
            Dim csvRow As String = String.Join(",", datarecord)
            csvRow = csvRow.Substring(0, csvRow.Length - 1)
            file.WriteLine(csvRow)
        Next
    End Sub
#End Region

#Region "GetWriteableValue"
    ''' <summary>
    ''' Nothing and DBNull become an empty field. A comma, quote or line break triggers quoting, and
    ''' quotes are doubled, e.g. a,b is written as "a,b", a"b as "a""b" and ab as ab.
    ''' </summary>
    Public Function GetWriteableValue(ByVal o As Object) As String
        If o Is Nothing OrElse IsDBNull(o) Then
            Return ""
        Else
            ' Only comma, double quote, CR and LF force quoting; leading or trailing spaces stay
            ' unquoted.
            If o.ToString.IndexOfAny({","c, Chr(34), ControlChars.Cr, ControlChars.Lf}) = -1 Then
                Return o.ToString
            Else
                Return Chr(34) & o.ToString.Replace(Chr(34), Chr(34) & Chr(34)) & Chr(34)
            End If
        End If
    End Function
#End Region

#End Region

End Module
