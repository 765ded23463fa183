' Turns the form designer's state into an XML text, and rebuilds the designer from such a file.
' Saving runs generateappxml into generateformxml. That adds form settings, listing columns,
' events from generateEventsxml and generateEventxml, option groups, the main grid from
' generatecontrolsxml, and each other screen through generatesubformxml. A radio button without an
' option group makes that chain return "STOP". Loading is one forward pass of an XmlTextReader in
' openfile, which builds a panel_combobox descriptor per cell and hands form-level and event
' elements to openformelement, openEventElements, openElement and openaction. Both directions
' share Main_Form's controls and selected screen, and the reader depends on the exact element
' names the writer uses.
Imports System.Xml
''' <summary>
''' Every member reads and writes the designer's shared form instances (Main_Form,
''' form_optiongroups, Events_Management) directly rather than taking them as arguments, so each
''' call depends on and changes their current state.
''' </summary>
Module FileUtilities

    ''' <summary>
    ''' Builds the whole application document: the device profile, the recipient list, then the form
    ''' text from generateformxml. Elements are separated by a bare line feed (Chr(10)) and nothing
    ''' is indented, so the output is one element per line at most.
    ''' </summary>
    Function generateappxml() As String


        ' The selector is moved to the first screen while the text is built and put back at the
        ' end. generateformxml saves and restores the same index in its own turn, so the nested
        ' calls leave the user on the screen they started from.
        Dim current_screenIndex As Integer = Main_Form.cb_Screens.SelectedIndex
        Main_Form.cb_Screens.SelectedIndex = 0
        Dim rez As String

        rez = "<application>" & Chr(10)


        ' DeviceType goes in as plain text. openfile selects the cb_DeviceChoise entry whose
        ' string form equals this text exactly, and leaves the selection alone when none matches.
        rez = rez & "<profile>" & Main_Form.ActiveProfile.DeviceType & "</profile>" & Chr(10)


        rez = rez & "<recipients>" & Chr(10)
        Dim i As Integer
        ' Each list entry becomes one recipient element, in list order, using the item's string
        ' form. An empty list still writes the opening and closing recipients tags.
        ' openformelement adds every recipient text back to lb_recepients on load.
        For i = 0 To Main_Form.lb_recepients.Items.Count - 1
            rez = rez & "<recipient>" & Main_Form.lb_recepients.Items.Item(i) & "</recipient>" & Chr(10)
        Next
        rez = rez & "</recipients>" & Chr(10)


        ' No pin argument is given here, so the form text carries no pin element.
        rez = rez & generateformxml()

        rez = rez & "</application>"
        Main_Form.cb_Screens.SelectedIndex = current_screenIndex

        Return rez

    End Function

    ''' <summary>
    ''' Builds the form element and returns its text, or returns the literal "STOP" when any grid
    ''' holds a radio button with no option group. On both paths the screen selector is put back to
    ''' the index it had on entry. A non-empty pin adds a pin element holding the text as given.
    ''' </summary>
    Function generateformxml(Optional ByVal pin As String = "") As String

        Dim old_screenIndex As Integer = Main_Form.cb_Screens.SelectedIndex
        Main_Form.cb_Screens.SelectedIndex = 0
        Dim rez As String


        rez = "<form>" & Chr(10)
        ' Only the form name passes through SecurityElement.Escape here, so a name such as A&B is
        ' stored as A&amp;B. The XmlTextReader in openfile turns it back into A&B when the file is
        ' read.
        rez = rez & "<name>" + Security.SecurityElement.Escape(Main_Form.txt_formname2.Text) & "</name>" & Chr(10)
        Dim elementtext As String
        ' Checkbox states become the exact words True or False. openformelement compares
        ' allowformnamechange against those words and converts alerts with CType, so the spelling
        ' written here is what the reader depends on.
        If Main_Form.chk_allowrename.Checked = False Then elementtext = "False" Else elementtext = "True"
        rez = rez & "<allowformnamechange>" & elementtext & "</allowformnamechange>" & Chr(10)
        If Main_Form.chk_usealerts.Checked = False Then elementtext = "False" Else elementtext = "True"
        rez = rez & "<alerts>" & elementtext & "</alerts>" & Chr(10)
        ' The pin is written only when the caller passes one; generateappxml does not.
        If pin <> "" Then
            rez = rez & "<pin>" & pin & "</pin>" & Chr(10)
        End If
        If Main_Form.txt_type.Text <> "" Then
            rez = rez & "<type>" & Main_Form.txt_type.Text & "</type>" & Chr(10)
        End If
        ' The three email radio buttons map by this order: RadioButton1 is CSV, RadioButton3 is
        ' Text and RadioButton2 is XML. openformelement applies the same mapping in reverse. With
        ' none checked the element is left out, and a later load does not touch these buttons.
        Dim emailtype As String = ""
        If Main_Form.RadioButton1.Checked = True Then
            emailtype = "CSV"
        ElseIf Main_Form.RadioButton3.Checked = True Then
            emailtype = "Text"
        ElseIf Main_Form.RadioButton2.Checked = True Then
            emailtype = "XML"
        End If

        If emailtype <> "" Then
            rez = rez & "<emailtype>" & emailtype & "</emailtype>" & Chr(10)
        End If
        ' elementtext still holds True or False from the alerts step. Clearing it first stops that
        ' leftover from being written as a submit type when none of RadioButton4, RadioButton6 or
        ' RadioButton5 is checked.
        elementtext = ""
        If Main_Form.RadioButton4.Checked = True Then
            elementtext = "CSV"
        ElseIf Main_Form.RadioButton6.Checked = True Then
            elementtext = "Text"
        ElseIf Main_Form.RadioButton5.Checked = True Then
            elementtext = "XML"
        End If

        If elementtext <> "" Then
            rez = rez & "<submittype>" & elementtext & "</submittype>" & Chr(10)
        End If
        ' Converting the Boolean with CType gives the text True or False, which openformelement
        ' turns back with CType to Boolean.
        rez = rez & "<copyonsubmit>" & CType(Main_Form.chk_ccprompt.Checked, String) & "</copyonsubmit>" & Chr(10)
        ' Deletable uses the upper-case words TRUE and FALSE, and is omitted when neither radio is
        ' checked. The reader matches the upper-case words exactly, so any other casing would load
        ' as no choice.
        If Main_Form.radio_deletable.Checked = True Then
            rez = rez & "<deletable>TRUE</deletable>" & Chr(10)
        ElseIf Main_Form.radio_notdeletable.Checked = True Then
            rez = rez & "<deletable>FALSE</deletable>" & Chr(10)
        End If
        If Main_Form.radio_ddmmyyyy.Checked = True Then
            rez = rez & "<dateformat>ddmmyyyy</dateformat>" & Chr(10)
        ElseIf Main_Form.radio_mmddyyyy.Checked = True Then
            rez = rez & "<dateformat>mmddyyyy</dateformat>" & Chr(10)
        End If
        ' Unlike the other choices, instancedeletable is always written, and it is empty when no
        ' radio is checked. On load an empty element produces no text node, so no radio changes.
        elementtext = ""
        If Main_Form.radio_instancedeletable_always.Checked = True Then
            elementtext = "Always"
        ElseIf Main_Form.radio_instancedeletable_onsend.Checked = True Then
            elementtext = "Onsend"
        ElseIf Main_Form.radio_instancedeltable_aftersend.Checked = True Then
            elementtext = "Aftersend"
        ElseIf Main_Form.radio_instancedeletable_never.Checked = True Then
            elementtext = "Never"
        End If
        rez = rez & "<instancedeletable>" & elementtext & "</instancedeletable>" & Chr(10)
        ' chk_useemail is saved as Yes or No, and openformelement acts only on those two words.
        If Main_Form.chk_useemail.Checked = False Then
            elementtext = "No"
        ElseIf Main_Form.chk_useemail.Checked = True Then
            elementtext = "Yes"
        End If
        rez = rez & "<emailable>" & elementtext & "</emailable>" & Chr(10)
        ' The submit address is written only while CheckBox9 is ticked. On load, finding a
        ' submitto text ticks CheckBox9 and enables txt_submitemail again, so the presence of the
        ' element stands for the ticked state.
        If Main_Form.CheckBox9.Checked = True Then
            rez = rez & "<submitto>" & Main_Form.txt_submitemail.Text & "</submitto>" & Chr(10)
        End If
        ' Only the true state is stored. When the element is absent, a load leaves
        ' chk_submitonsave with the value it had after the designer was initialised.
        If Main_Form.chk_submitonsave.Checked = True Then
            rez = rez & "<submitonsave>True</submitonsave>" & Chr(10)
        End If

        ' Each of the five listing columns is saved as col1 to col5, and only when its variable
        ' combo has text. Example: col1 with variable Amount, caption Sum, total ticked with its
        ' spin box at 2, and sort priority 1. This gives col1 containing var Amount, name Sum,
        ' total 2, then a sort block with priority 1 and the sort control's OrderXml.
        ' openformelement finds each block by an element name containing col.
        rez = rez & "<listingcolumns>" & Chr(10)

        'pentru a salva elemente va trebui sa fak 1 xml pt col1, !xml pt col2 etc
        'apoi le bag intr-un tag <listingcolumns>

        'salvez la col1
        If Main_Form.combo_listcol1.Text <> "" Then
            rez = rez & "<col1>" & Chr(10)
            rez = rez & "<var>"
            rez = rez & Main_Form.combo_listcol1.Text
            rez = rez & "</var>" & Chr(10)
            rez = rez & "<name>"
            rez = rez & Main_Form.txt_listcol1.Text
            rez = rez & "</name>" & Chr(10)
            ' Each column has its own pair of spin boxes, and the pairing is not sequential. Total
            ' and average use NumericUpDown8 and 1 for col1, 7 and 2 for col2, 6 and 3 for col3, 5
            ' and 4 for col4, and 10 and 11 for col5. openformelement uses the same pairs, so a
            ' change here must be matched there.
            If Main_Form.Chk_sum1.Checked = True Then
                rez = rez & "<total>" & CType(Main_Form.NumericUpDown8.Value, String) & "</total>" & Chr(10)
            End If
            If Main_Form.chk_avg1.Checked = True Then
                rez = rez & "<average>" & CType(Main_Form.NumericUpDown1.Value, String) & "</average>" & Chr(10)
            End If
            ' A sort priority of 0 means the column is not sorted, and no sort block is written.
            ' On load sortpr_colN is only set when a priority element is present.
            If Main_Form.sortpr_col1.Value <> 0 Then
                rez = rez & "<sort>" & Chr(10) & "<priority>" & CType(Main_Form.sortpr_col1.Value, String) & "</priority>" & Chr(10)
                rez = rez & "<order>" & Main_Form.sortOrder_col1.OrderXml & "</order>" & Chr(10) & "</sort>" & Chr(10)
            End If
            rez = rez & "</col1>" & Chr(10)
        End If

        'salvez la col2
        If Main_Form.Combo_listcol2.Text <> "" Then
            rez = rez & "<col2>" & Chr(10)
            rez = rez & "<var>"
            rez = rez & Main_Form.Combo_listcol2.Text
            rez = rez & "</var>" & Chr(10)
            rez = rez & "<name>"
            rez = rez & Main_Form.txt_listcol2.Text
            rez = rez & "</name>" & Chr(10)
            If Main_Form.chk_sum2.Checked = True Then
                rez = rez & "<total>" & CType(Main_Form.NumericUpDown7.Value, String) & "</total>" & Chr(10)
            End If
            If Main_Form.chk_avg2.Checked = True Then
                rez = rez & "<average>" & CType(Main_Form.NumericUpDown2.Value, String) & "</average>" & Chr(10)
            End If
            If Main_Form.sortpr_col2.Value <> 0 Then
                rez = rez & "<sort>" & Chr(10) & "<priority>" & CType(Main_Form.sortpr_col2.Value, String) & "</priority>" & Chr(10)
                rez = rez & "<order>" & Main_Form.sortOrder_col2.OrderXml & "</order>" & Chr(10) & "</sort>" & Chr(10)
            End If
            rez = rez & "</col2>" & Chr(10)
        End If

        'salvez la col3
        If Main_Form.combo_listcol3.Text <> "" Then
            rez = rez & "<col3>"
            rez = rez & "<var>"
            rez = rez & Main_Form.combo_listcol3.Text
            rez = rez & "</var>" & Chr(10)
            rez = rez & "<name>"
            rez = rez & Main_Form.txt_listcol3.Text
            rez = rez & "</name>" & Chr(10)
            If Main_Form.chk_sum3.Checked = True Then
                rez = rez & "<total>" & CType(Main_Form.NumericUpDown6.Value, String) & "</total>" & Chr(10)
            End If
            If Main_Form.chk_avg3.Checked = True Then
                rez = rez & "<average>" & CType(Main_Form.NumericUpDown3.Value, String) & "</average>" & Chr(10)
            End If
            If Main_Form.sortpr_col3.Value <> 0 Then
                rez = rez & "<sort>" & Chr(10) & "<priority>" & CType(Main_Form.sortpr_col3.Value, String) & "</priority>" & Chr(10)
                rez = rez & "<order>" & Main_Form.sortOrder_col3.OrderXml & "</order>" & Chr(10) & "</sort>" & Chr(10)
            End If
            rez = rez & "</col3>" & Chr(10)
        End If

        'salvez la col4
        If Main_Form.combo_listcol4.Text <> "" Then
            rez = rez & "<col4>" & Chr(10)
            rez = rez & "<var>"
            rez = rez & Main_Form.combo_listcol4.Text
            rez = rez & "</var>" & Chr(10)
            rez = rez & "<name>"
            rez = rez & Main_Form.txt_listcol4.Text
            rez = rez & "</name>" & Chr(10)
            If Main_Form.chk_sum4.Checked = True Then
                rez = rez & "<total>" & CType(Main_Form.NumericUpDown5.Value, String) & "</total>" & Chr(10)
            End If
            If Main_Form.chk_avg4.Checked = True Then
                rez = rez & "<average>" & CType(Main_Form.NumericUpDown4.Value, String) & "</average>" & Chr(10)
            End If
            If Main_Form.sortpr_col4.Value <> 0 Then
                rez = rez & "<sort>" & Chr(10) & "<priority>" & CType(Main_Form.sortpr_col4.Value, String) & "</priority>" & Chr(10)
                rez = rez & "<order>" & Main_Form.sortOrder_col4.OrderXml & "</order>" & Chr(10) & "</sort>" & Chr(10)
            End If
            rez = rez & "</col4>" & Chr(10)
        End If

        'salvez la col5
        If Main_Form.combo_listcol5.Text <> "" Then
            rez = rez & "<col5>" & Chr(10)
            rez = rez & "<var>"
            rez = rez & Main_Form.combo_listcol5.Text
            rez = rez & "</var>" & Chr(10)
            rez = rez & "<name>"
            rez = rez & Main_Form.txt_listcol5.Text
            rez = rez & "</name>" & Chr(10)
            If Main_Form.chk_sum5.Checked = True Then
                rez = rez & "<total>" & CType(Main_Form.NumericUpDown10.Value, String) & "</total>" & Chr(10)
            End If
            If Main_Form.chk_avg5.Checked = True Then
                rez = rez & "<average>" & CType(Main_Form.NumericUpDown11.Value, String) & "</average>" & Chr(10)
            End If
            If Main_Form.sortpr_col5.Value <> 0 Then
                rez = rez & "<sort>" & Chr(10) & "<priority>" & CType(Main_Form.sortpr_col5.Value, String) & "</priority>" & Chr(10)
                rez = rez & "<order>" & Main_Form.SortOrder_col5.OrderXml & "</order>" & Chr(10) & "</sort>" & Chr(10)
            End If
            rez = rez & "</col5>" & Chr(10)
        End If

        rez = rez & "</listingcolumns>" & Chr(10)
        ' The three form event names are fixed text and are written on every save, whatever events
        ' exist in the list.
        rez = rez & "<formloadevent>Form_Load_Event</formloadevent>" & Chr(10)
        rez = rez & "<formsaveevent>Form_Save_Event</formsaveevent>" & Chr(10)
        rez = rez & "<formsubmitevent>Form_Submit_Event</formsubmitevent>" & Chr(10)
        ' With an empty prefix, generateEventsxml writes only the events whose RealSubformPrefix
        ' is empty.
        rez = rez & generateEventsxml()

        ' Option groups come from form_optiongroups.ListBox1, the same list openformelement fills
        ' on load, so groups survive a save and reload. A group with an empty default is written
        ' with the text None.
        Dim tmp_bradio As bbradio
        For Each tmp_bradio In form_optiongroups.ListBox1.Items
            rez = rez & "<optiongroup>" & Chr(10)
            rez = rez & "<name>" & tmp_bradio.text & "</name>" & Chr(10)
            If tmp_bradio.defaultvalue <> "" Then
                rez = rez & "<default>" & tmp_bradio.defaultvalue & "</default>" & Chr(10)
            Else
                rez = rez & "<default>" & "None" & "</default>" & Chr(10)
            End If
            rez = rez & "</optiongroup>" & Chr(10)
        Next


        ' The main grid is serialized once just to test for "STOP" and, when that test passes,
        ' again to append. Both calls walk the same descriptors. The first call has already
        ' cleared any "-None-" event, and empty events are skipped anyway, so the second call
        ' produces the same text.
        If generatecontrolsxml(Main_Form.Table1) = "STOP" Then
            Main_Form.cb_Screens.SelectedIndex = old_screenIndex
            Return "STOP"
        Else
            rez = rez & generatecontrolsxml(Main_Form.Table1)

            ' Every table other than the one keyed by TreeMainFormText becomes a subform element,
            ' in the dictionary's enumeration order. The main grid was already written from Table1
            ' above.
            For Each kvp As System.Collections.Generic.KeyValuePair(Of String, SplitterTable.Table) In Main_Form.Tables
                If kvp.Key <> Main_Form.TreeMainFormText Then
                    ' The matching screen is selected before serializing because
                    ' generatecontrolsxml measures empty cells through Main_Form.Table1, not
                    ' through the table it is given.
                    Main_Form.cb_Screens.SelectedIndex = Main_Form.cb_Screens.Items.IndexOf(kvp.Key)
                    Dim subformxml As String = generatesubformxml(kvp.Key, kvp.Value)
                    ' A failing subform ends the whole save with "STOP" after restoring the
                    ' screen, and the text built so far is dropped.
                    If subformxml = "STOP" Then
                        Main_Form.cb_Screens.SelectedIndex = old_screenIndex
                        Return "STOP"
                    End If
                    rez = rez & subformxml
                End If
            Next

            ' Subforms sit inside the form element after the main rows. That is why openfile
            ' treats every row read after a subform's name as belonging to that subform.
            rez = rez & "</form>"
            Main_Form.cb_Screens.SelectedIndex = old_screenIndex
            Return rez
        End If

    End Function

    ''' <summary>
    ''' Returns the inside of one event: a name, then one element per action group. Actions with an
    ''' empty type are skipped. The rest are grouped by type5ID, and type4ID decides what text each
    ''' action adds to its group's comma-separated list. Example: two show actions sharing type5ID
    ''' K, targeting A and B, give an element K with text A,B. A condition stored for that kind is
    ''' placed inside the same element after the list. openElement reverses this by splitting the
    ''' text on commas.
    ''' </summary>
    Function generateEventxml(ByVal myevent As bbevent)

        Dim rez As String = ""
        Dim elements As New Dictionary(Of String, String)
        rez = rez & "<name>" & myevent.name & "</name>" & Chr(10)

        'we will actually treat here the second type of actions to manage them differently - havent decided yet
        Dim tmp_action As bbaction
        For Each tmp_action In myevent.actions
            If Not String.IsNullOrEmpty(tmp_action.type) Then
                ' A group key is created even for a type4ID that the Select below does not handle.
                ' Such a key keeps an empty value and is dropped when the groups are written.
                If Not elements.ContainsKey(tmp_action.type5ID) Then
                    elements.Add(tmp_action.type5ID, "")
                End If
                Select Case tmp_action.type4ID
                    Case "show", "hide"
                        elements(tmp_action.type5ID) &= tmp_action.targetcontrol.ReferenceName & ","
                    ' Set-value entries are written as reference=value. openaction splits at the
                    ' first equals sign only, so Total=5 loads back as target Total with value 5,
                    ' and a value may itself contain =. openElement splits a list on every comma
                    ' before that.
                    Case "setvalue"
                        If tmp_action.targetcontrol.ReferenceName = "$SUBMITTO" Then
                            elements(tmp_action.type5ID) &= "" & tmp_action.targetcontrol.ReferenceName & "=" & tmp_action.value & ","
                        Else
                            elements(tmp_action.type5ID) &= tmp_action.targetcontrol.ReferenceName & "=" & tmp_action.value & ","
                        End If
                    Case "showdialog"
                        ' A dialog entry contributes only its value text, with no target control.
                        elements(tmp_action.type5ID) &= tmp_action.value & ","

                End Select
            End If

        Next

        ' Each non-empty group is closed after its trailing comma is trimmed, so A,B, becomes A,B.
        ' The condition is looked up under bbaction.From5to4 of the group key because conditions
        ' are stored under the other id. It is HtmlEncoded so that characters such as < or & stay
        ' legal in the XML, and openElement applies HtmlDecode when reading it back.
        For Each tmp As KeyValuePair(Of String, String) In elements

            If Not String.IsNullOrEmpty(tmp.Value) Then
                rez = rez & "<" & tmp.Key & ">" & tmp.Value.TrimEnd(",")
                If myevent.actiontypescondition.ContainsKey(bbaction.From5to4(tmp.Key)) Then
                    rez = rez & "<condition>" & System.Web.HttpUtility.HtmlEncode(myevent.actiontypescondition(bbaction.From5to4(tmp.Key)).ToString()) & "</condition>"
                End If
                rez = rez & "</" & tmp.Key & ">" & Chr(10)
            End If

        Next

        Return rez

    End Function

    ''' <summary>
    ''' Concatenates the saved events whose RealSubformPrefix equals subformPrefix, in ListBoxEvents
    ''' order. For the main form, predefined events with no actions are skipped and the rest are
    ''' wrapped in event tags. For a subform, predefined events are wrapped in their RealNameXml tag
    ''' even when they have no actions, and custom events in event tags. openfile recognises those
    ''' predefined wrappers through bbevent.IsPredefinedXml.
    ''' </summary>
    Function generateEventsxml(Optional ByVal subformPrefix As String = "")
        'we dont have a prefix if we save the main form, becuase at the moment this is how we are doing this in the screen and the generateEventxml


        Dim rez As String = ""

        For Each ev As bbevent In Events_Management.ListBoxEvents.Items

            ' Events belonging to other screens are passed over, so each screen's call writes only
            ' its own.
            If subformPrefix = ev.RealSubformPrefix Then

                If subformPrefix = "" Then
                    If ev.IsPredefined And ev.actions.Count = 0 Then
                        'we need not to save predefined events, that have 0 actions ( empty events )
                        Continue For
                    End If
                    rez = rez & "<event>" & Chr(10)
                    rez = rez & FileUtilities.generateEventxml(ev)
                    rez = rez & "</event>" & Chr(10)
                Else
                    If ev.IsPredefined Then
                        rez = rez & "<" & ev.RealNameXml & ">" & Chr(10)
                        rez = rez & FileUtilities.generateEventxml(ev)
                        rez = rez & "</" & ev.RealNameXml & ">" & Chr(10)
                    Else
                        rez = rez & "<event>" & Chr(10)
                        rez = rez & FileUtilities.generateEventxml(ev)
                        rez = rez & "</event>" & Chr(10)
                    End If
                End If

            End If


        Next

        Return rez
    End Function

    ''' <summary>
    ''' The name is written first because the loader switches to the subform as soon as it reads it,
    ''' before the events and rows that follow. A radio button without an option group makes it
    ''' return "STOP", as generatecontrolsxml does.
    ''' </summary>
    Function generatesubformxml(ByVal formName As String, ByVal t As SplitterTable.Table) As String

        Dim rez As String = "<subform>" & Chr(10)

        rez = rez & "<name>" & formName & "</name>" & Chr(10)

        ' The screen name is passed as the prefix. Only events whose RealSubformPrefix equals
        ' formName are therefore written into this subform.
        rez = rez & generateEventsxml(formName)

        Dim controlsxml As String = generatecontrolsxml(t)
        If controlsxml = "STOP" Then Return "STOP"
        rez = rez & controlsxml
        ' No line feed follows the closing subform tag; the next subform or the closing form tag
        ' is appended straight after it.
        rez = rez & "</subform>"
        Return rez

    End Function

    ''' <summary>
    ''' Turns one grid into row and column elements in two passes. The first pass takes each cell's
    ''' panel_combobox descriptor from its Tag. For a cell with no control it puts in a descriptor
    ''' with an empty bbtype, and a position where GetCell returns Nothing gets no descriptor. The
    ''' second pass writes every row, with one column per filled slot: a width, then one element
    ''' chosen by bbtype. It returns "STOP" after a message as soon as it meets a radio button
    ''' without an option group.
    ''' </summary>
    Function generatecontrolsxml(ByVal t As SplitterTable.Table)

        Dim xml As String = ""
        Dim cell_control As Control
        Dim control_count_pcb As Integer
        Dim control_count_current_row As Integer
        Dim row_count As Integer
        Dim column_count As Integer
        Dim row_increment As Integer
        Dim column_increment As Integer
        Dim Panelcontrols2(t.RowsCount, t.ColsCount) As panel_combobox 'm-am folosit de un panel control 2 pentru ca nu imi intra textul in xml


        control_count_current_row = 0
        control_count_pcb = 0
        For row_count = 0 To t.RowsCount - 1
            For column_count = 0 To t.ColsCount - 1
                Dim mycell As SplitterTable.TableCell = t.GetCell(row_count, column_count)

                ' A position where GetCell returns Nothing keeps an empty slot, and no column
                ' element is written for it.
                If Not mycell Is Nothing Then
                    cell_control = mycell.Control
                    If Not IsNothing(cell_control) Then
                        Dim newcontrol As panel_combobox
                        ' The cell's Tag holds the descriptor; openfile stores it there on load,
                        ' so the Tag is the link between a grid cell and its saved properties.
                        newcontrol = CType(mycell.Tag, panel_combobox)
                        Panelcontrols2(row_count, column_count) = newcontrol
                        control_count_current_row = control_count_current_row + 1
                    Else
                        'control is nothing
                        Dim new_empty_control As New panel_combobox
                        ' An empty cell is still saved as a column so the row keeps its shape. Its
                        ' empty bbtype makes the writer emit a one-unit horizontal spacer.
                        new_empty_control.bbtype = ""
                        Panelcontrols2(row_count, column_count) = new_empty_control
                    End If
                End If

            Next

            If control_count_current_row > 0 Then control_count_pcb = control_count_pcb + 1
            control_count_current_row = 0

        Next


        ' Every row is written, even one with no cells, as an opening and closing row tag.
        ' openfile counts rows from these opening tags.
        For row_increment = 0 To t.RowsCount - 1 'save each row
            xml = xml & "<row>" & Chr(10)
            For column_increment = 0 To t.ColsCount - 1 'save each column
                If Not IsNothing(Panelcontrols2(row_increment, column_increment)) Then
                    xml = xml & "<column>" & Chr(10)

                    ' Cells with a control save their stored bbcellwidth. Empty cells ask
                    ' Main_Form.Table1 for the percentage width of the cell's current Width. Both
                    ' are rounded up, so a width of 33.2 is saved as 34, and openfile reads it
                    ' back with CInt.
                    If Panelcontrols2(row_increment, column_increment).bbtype <> "" Then

                        xml = xml & "<width>" & CStr(Math.Ceiling(Panelcontrols2(row_increment, column_increment).bbcellwidth)) & "</width>" & Chr(10)
                    Else
                        xml = xml & "<width>" & CStr(Math.Ceiling(CType(Main_Form.Table1.getPercentWidthNoCheck(t.GetCell(row_increment, column_increment).Width), Decimal))) & "</width>" & Chr(10)

                    End If


                    ' -None- is the designer's word for no event. It is replaced by empty text on
                    ' the stored descriptor itself, so the event elements below are skipped and
                    ' the descriptor keeps the empty value after the save.
                    If Panelcontrols2(row_increment, column_increment).bbonevent = "-None-" Then Panelcontrols2(row_increment, column_increment).bbonevent = ""
                    If Panelcontrols2(row_increment, column_increment).bbonuncheckevent = "-None-" Then Panelcontrols2(row_increment, column_increment).bbonuncheckevent = ""

                    Select Case Panelcontrols2(row_increment, column_increment).bbtype

                        ' Blank cells are saved as hs with value 1. openfile creates a cell for hs
                        ' but makes it a spacer only when the value is above 1, so a blank cell
                        ' reloads blank.
                        Case ""
                            xml = xml & "<hs>1</hs>" & Chr(10)
                        ' Text boxes write name, output, visible, editable, last, an optional
                        ' escaped default, length and required. They then write onenter from
                        ' bbonevent and onleave from bbonuncheckevent. The reader handles each
                        ' child by name, so order inside the control does not matter, but the
                        ' control's tag must be one that openfile lists.
                        Case "Text Box"
                            xml = xml & "<textbox>" & Chr(10)
                            xml = xml & "<name>" & Panelcontrols2(row_increment, column_increment).bbname & "</name>" & Chr(10)
                            xml = xml & "<output>" & CStr(Panelcontrols2(row_increment, column_increment).bbincludeinoutput) & "</output>" & Chr(10)
                            xml = xml & "<visible>" & CStr(Panelcontrols2(row_increment, column_increment).bbvisible) & "</visible>" & Chr(10)
                            xml = xml & "<editable>" & CStr(Panelcontrols2(row_increment, column_increment).bbeditable) & "</editable>" & Chr(10)
                            xml = xml & "<last>" & CStr(Panelcontrols2(row_increment, column_increment).bbuselast) & "</last>" & Chr(10)
                            ' Default text is escaped and left out when empty. On load it reaches
                            ' bbdefaultvalue through the catch-all branch of the default handler,
                            ' which also copies it into txt_value.
                            If Panelcontrols2(row_increment, column_increment).bbdefaultvalue <> "" Then
                                xml = xml & "<default>" & Security.SecurityElement.Escape(Panelcontrols2(row_increment, column_increment).bbdefaultvalue) & "</default>" & Chr(10)
                            End If
                            xml = xml & "<length>" & CStr(Panelcontrols2(row_increment, column_increment).bblength) & "</length>" & Chr(10)
                            xml = xml & "<required>" & CStr(Panelcontrols2(row_increment, column_increment).bbrequired) & "</required>" & Chr(10)
                            If Panelcontrols2(row_increment, column_increment).bbonevent <> "" Then
                                xml = xml & "<onenter>" & Panelcontrols2(row_increment, column_increment).bbonevent & "</onenter>" & Chr(10)
                            End If

                            If Panelcontrols2(row_increment, column_increment).bbonuncheckevent <> "" Then
                                xml = xml & "<onleave>" & Panelcontrols2(row_increment, column_increment).bbonuncheckevent & "</onleave>" & Chr(10)
                            End If
                            xml = xml & "</textbox>" & Chr(10)

                        ' Number boxes carry the same fields as text boxes, plus decimal. Decimal
                        ' is written only for a positive count, so zero decimals is stored as the
                        ' absence of the element.
                        Case "Number Box"
                            xml = xml & "<numberbox>" & Chr(10)
                            xml = xml & "<name>" & Panelcontrols2(row_increment, column_increment).bbname & "</name>" & Chr(10)
                            xml = xml & "<output>" & CStr(Panelcontrols2(row_increment, column_increment).bbincludeinoutput) & "</output>" & Chr(10)
                            xml = xml & "<visible>" & CStr(Panelcontrols2(row_increment, column_increment).bbvisible) & "</visible>" & Chr(10)

                            xml = xml & "<last>" & CStr(Panelcontrols2(row_increment, column_increment).bbuselast) & "</last>" & Chr(10)
                            xml = xml & "<editable>" & CStr(Panelcontrols2(row_increment, column_increment).bbeditable) & "</editable>" & Chr(10)
                            If Panelcontrols2(row_increment, column_increment).bbdefaultvalue <> "" Then
                                xml = xml & "<default>" & Security.SecurityElement.Escape(Panelcontrols2(row_increment, column_increment).bbdefaultvalue) & "</default>" & Chr(10)
                            End If
                            xml = xml & "<length>" & CStr(Panelcontrols2(row_increment, column_increment).bblength) & "</length>" & Chr(10)
                            xml = xml & "<required>" & CStr(Panelcontrols2(row_increment, column_increment).bbrequired) & "</required>" & Chr(10)

                            If Panelcontrols2(row_increment, column_increment).bbonevent <> "" Then
                                xml = xml & "<onenter>" & Panelcontrols2(row_increment, column_increment).bbonevent & "</onenter>" & Chr(10)
                            End If
                            If Panelcontrols2(row_increment, column_increment).bbonuncheckevent <> "" Then
                                xml = xml & "<onleave>" & Panelcontrols2(row_increment, column_increment).bbonuncheckevent & "</onleave>" & Chr(10)
                            End If
                            If Panelcontrols2(row_increment, column_increment).bbdecimals > 0 Then
                                xml = xml & "<decimal>" & CStr(Panelcontrols2(row_increment, column_increment).bbdecimals) & "</decimal>" & Chr(10)
                            End If
                            xml = xml & "</numberbox>" & Chr(10)

                        Case "Text Label"
                            xml = xml & "<text>" & Chr(10)
                            xml = xml & "<name>" & Panelcontrols2(row_increment, column_increment).bbname & "</name>" & Chr(10)
                            xml = xml & "<visible>" & CStr(Panelcontrols2(row_increment, column_increment).bbvisible) & "</visible>" & Chr(10)
                            xml = xml & "<value>"
                            If Panelcontrols2(row_increment, column_increment).bbbold = CBool("True") Then xml = xml & "<B>"
                            If Panelcontrols2(row_increment, column_increment).bbitalic = CBool("True") Then xml = xml & "<I>"
                            If Panelcontrols2(row_increment, column_increment).bbunderline = CBool("True") Then xml = xml & "<U>"
                            xml = xml & Security.SecurityElement.Escape(Panelcontrols2(row_increment, column_increment).bblabel)
                            If Panelcontrols2(row_increment, column_increment).bbunderline = CBool("True") Then xml = xml & "</U>"
                            If Panelcontrols2(row_increment, column_increment).bbitalic = CBool("True") Then xml = xml & "</I>"
                            If Panelcontrols2(row_increment, column_increment).bbbold = CBool("True") Then xml = xml & "</B>"
                            xml = xml & "</value>" & Chr(10)
                            xml = xml & "</text>" & Chr(10)

                        ' Select boxes list their entries from bbcomboboxcollection, indexed from
                        ' 1 to Count. The entry marked isdefault is wrapped in a default element
                        ' and the others in item elements, each with escaped text and key and an
                        ' optional event. An empty collection writes a single item whose text is
                        ' Empty.
                        Case "Select Box"
                            'new for na 2.0
                            Dim stringLength = 1
                            xml = xml & "<combobox>" & Chr(10)
                            xml = xml & "<name>" & Panelcontrols2(row_increment, column_increment).bbname & "</name>" & Chr(10)
                            xml = xml & "<output>" & CStr(Panelcontrols2(row_increment, column_increment).bbincludeinoutput) & "</output>" & Chr(10)
                            xml = xml & "<last>" & CStr(Panelcontrols2(row_increment, column_increment).bbuselast) & "</last>" & Chr(10)
                            xml = xml & "<visible>" & CStr(Panelcontrols2(row_increment, column_increment).bbvisible) & "</visible>" & Chr(10)
                            xml = xml & "<editable>" & CStr(Panelcontrols2(row_increment, column_increment).bbeditable) & "</editable>" & Chr(10)
                            xml = xml & "<required>" & CStr(Panelcontrols2(row_increment, column_increment).bbrequired) & "</required>" & Chr(10)
                            xml = xml & "<allowitemedit>" & CStr(Panelcontrols2(row_increment, column_increment).bballowitemedit) & "</allowitemedit>" & Chr(10)
                            Dim addcollectionitem As Combobox_Entry = New Combobox_Entry
                            If Panelcontrols2(row_increment, column_increment).bbcomboboxcollection.Count > 0 Then
                                For combowalk As Integer = 1 To Panelcontrols2(row_increment, column_increment).bbcomboboxcollection.Count
                                    addcollectionitem = CType(Panelcontrols2(row_increment, column_increment).bbcomboboxcollection(combowalk), Combobox_Entry)
                                    If addcollectionitem.isdefault Then
                                        xml = xml & "<default>" & Chr(10)
                                    Else
                                        xml = xml & "<item>" & Chr(10)
                                    End If
                                    xml = xml & "<text>" & Security.SecurityElement.Escape(addcollectionitem.optiontext) & "</text>" & Chr(10)
                                    xml = xml & "<key>" & Security.SecurityElement.Escape(addcollectionitem.optionkey) & "</key>" & Chr(10)

                                    ' length is the length of the longest option text, with a
                                    ' floor of 1: options Yes and Maybe give 5. It is written with
                                    ' no line feed, straight before the closing combobox tag.
                                    If Len(addcollectionitem.optiontext) > stringLength Then
                                        stringLength = Len(addcollectionitem.optiontext)
                                    End If

                                    ' As with cell events, -None- is cleared on the entry itself
                                    ' before the test. Such entries get no event element and keep
                                    ' the empty value afterwards.
                                    If addcollectionitem.onevent = "-None-" Then
                                        addcollectionitem.onevent = ""
                                    End If
                                    If addcollectionitem.onevent <> "" Then
                                        xml = xml & "<event>" & addcollectionitem.onevent & "</event>" & Chr(10)
                                    End If

                                    If addcollectionitem.isdefault Then
                                        xml = xml & "</default>" & Chr(10)
                                    Else
                                        xml = xml & "</item>" & Chr(10)
                                    End If
                                Next
                            Else
                                xml = xml & "<item>" & Chr(10)
                                xml = xml & "<text>Empty</text>" & Chr(10)
                                xml = xml & "</item>" & Chr(10)
                            End If
                            xml = xml & "<length>" & CStr(stringLength) & "</length>"
                            xml = xml & "</combobox>" & Chr(10)


                        ' Date and time defaults are written only when bbusecurrentdatetime is
                        ' false, as the text of bbdatetime. On load, a default text sets
                        ' bbdefaultvalue and clears bbusecurrentdatetime. When the element is
                        ' absent, that flag keeps the new descriptor's initial value.
                        Case "Date"
                            xml = xml & "<date>" & Chr(10)
                            xml = xml & "<last>" & CStr(Panelcontrols2(row_increment, column_increment).bbuselast) & "</last>" & Chr(10)


                            xml = xml & "<name>" & Panelcontrols2(row_increment, column_increment).bbname & "</name>" & Chr(10)

                            If Panelcontrols2(row_increment, column_increment).bbonevent <> "" Then
                                xml = xml & "<event>" & Panelcontrols2(row_increment, column_increment).bbonevent & "</event>" & Chr(10)
                            End If

                            xml = xml & "<output>" & CStr(Panelcontrols2(row_increment, column_increment).bbincludeinoutput) & "</output>" & Chr(10)
                            xml = xml & "<visible>" & CStr(Panelcontrols2(row_increment, column_increment).bbvisible) & "</visible>" & Chr(10)
                            xml = xml & "<editable>" & CStr(Panelcontrols2(row_increment, column_increment).bbeditable) & "</editable>" & Chr(10)
                            xml = xml & "<required>" & CStr(Panelcontrols2(row_increment, column_increment).bbrequired) & "</required>" & Chr(10)
                            If Panelcontrols2(row_increment, column_increment).bbusecurrentdatetime = False Then
                                xml = xml & "<default>" & Panelcontrols2(row_increment, column_increment).bbdatetime & "</default>" & Chr(10)
                            End If
                            xml = xml & "</date>" & Chr(10)

                        ' The time control writes its event before its name. Order makes no
                        ' difference to the reader, which matches each child by name.
                        Case "Time"
                            xml = xml & "<time>" & Chr(10)
                            xml = xml & "<last>" & CStr(Panelcontrols2(row_increment, column_increment).bbuselast) & "</last>" & Chr(10)
                            If Panelcontrols2(row_increment, column_increment).bbonevent <> "" Then
                                xml = xml & "<event>" & Panelcontrols2(row_increment, column_increment).bbonevent & "</event>" & Chr(10)
                            End If
                            xml = xml & "<name>" & Panelcontrols2(row_increment, column_increment).bbname & "</name>" & Chr(10)
                            xml = xml & "<output>" & CStr(Panelcontrols2(row_increment, column_increment).bbincludeinoutput) & "</output>" & Chr(10)
                            xml = xml & "<visible>" & CStr(Panelcontrols2(row_increment, column_increment).bbvisible) & "</visible>" & Chr(10)
                            xml = xml & "<editable>" & CStr(Panelcontrols2(row_increment, column_increment).bbeditable) & "</editable>" & Chr(10)
                            xml = xml & "<required>" & CStr(Panelcontrols2(row_increment, column_increment).bbrequired) & "</required>" & Chr(10)
                            If Panelcontrols2(row_increment, column_increment).bbusecurrentdatetime = False Then
                                xml = xml & "<default>" & Panelcontrols2(row_increment, column_increment).bbdatetime & "</default>" & Chr(10)
                            End If
                            xml = xml & "</time>" & Chr(10)

                        ' Check boxes store the ticked state only as a default of 1, and their
                        ' events as checkevent and uncheckevent. On load, the node directly after
                        ' the default tag must be the text 1 for bbselected to be set.
                        Case "Check Box"
                            xml = xml & "<chkbox>" & Chr(10)
                            xml = xml & "<last>" & CStr(Panelcontrols2(row_increment, column_increment).bbuselast) & "</last>" & Chr(10)

                            xml = xml & "<name>" & Panelcontrols2(row_increment, column_increment).bbname & "</name>" & Chr(10)
                            xml = xml & "<output>" & CStr(Panelcontrols2(row_increment, column_increment).bbincludeinoutput) & "</output>" & Chr(10)
                            xml = xml & "<visible>" & CStr(Panelcontrols2(row_increment, column_increment).bbvisible) & "</visible>" & Chr(10)
                            xml = xml & "<editable>" & CStr(Panelcontrols2(row_increment, column_increment).bbeditable) & "</editable>" & Chr(10)
                            If Panelcontrols2(row_increment, column_increment).bbselected = True Then xml = xml & "<default>1</default>" & Chr(10)
                            If Panelcontrols2(row_increment, column_increment).bbonevent <> "" Then
                                xml = xml & "<checkevent>" & Panelcontrols2(row_increment, column_increment).bbonevent & "</checkevent>" & Chr(10)
                            End If
                            If Panelcontrols2(row_increment, column_increment).bbonuncheckevent <> "" Then
                                xml = xml & "<uncheckevent>" & Panelcontrols2(row_increment, column_increment).bbonuncheckevent & "</uncheckevent>" & Chr(10)
                            End If

                            xml = xml & "</chkbox>" & Chr(10)

                            'now the radio button saving
                        Case "Radio Button"

                            ' A radio button is saved only when its option group exists and its
                            ' ToString is not empty. Both failures, Nothing and empty text, reach
                            ' the same label. That label shows the control's name in a message and
                            ' returns "STOP", which generateformxml and generatesubformxml pass
                            ' upward so nothing is saved.
                            If Not Panelcontrols2(row_increment, column_increment).bboptiongroup Is Nothing Then
                                If Panelcontrols2(row_increment, column_increment).bboptiongroup.ToString() <> "" Then

                                    xml = xml & "<optionradio>" & Chr(10)
                                    xml = xml & "<name>" & Panelcontrols2(row_increment, column_increment).bbname & "</name>" & Chr(10)
                                    xml = xml & "<output>" & CStr(Panelcontrols2(row_increment, column_increment).bbincludeinoutput) & "</output>" & Chr(10)
                                    xml = xml & "<last>" & CStr(Panelcontrols2(row_increment, column_increment).bbuselast) & "</last>" & Chr(10)
                                    xml = xml & "<visible>" & CStr(Panelcontrols2(row_increment, column_increment).bbvisible) & "</visible>" & Chr(10)
                                    xml = xml & "<editable>" & CStr(Panelcontrols2(row_increment, column_increment).bbeditable) & "</editable>" & Chr(10)
                                    If Panelcontrols2(row_increment, column_increment).bbselected = True Then xml = xml & "<default>1</default>" & Chr(10)
                                    If Panelcontrols2(row_increment, column_increment).bbonevent <> "" Then
                                        xml = xml & "<event>" & Panelcontrols2(row_increment, column_increment).bbonevent & "</event>" & Chr(10)
                                    End If
                                    ' The group is saved by its text. On load only this text is
                                    ' put into the descriptor's bboptiongroup; the group list
                                    ' itself is rebuilt from the form-level optiongroup elements.
                                    xml = xml & "<optiongroup>" & Panelcontrols2(row_increment, column_increment).bboptiongroup.text & "</optiongroup>" & Chr(10)
                                    ' An empty selected value is written as the word Empty rather
                                    ' than as an empty element.
                                    If Panelcontrols2(row_increment, column_increment).bbdefaultvalue = "" Then
                                        xml = xml & "<selectedvalue>Empty</selectedvalue>" & Chr(10)
                                    Else
                                        xml = xml & "<selectedvalue>" & Security.SecurityElement.Escape(Panelcontrols2(row_increment, column_increment).bbdefaultvalue) & "</selectedvalue>" & Chr(10)
                                    End If
                                    xml = xml & "</optionradio>" & Chr(10)

                                Else
                                    GoTo there_is_a_weird_radiobutton_in_the_form
                                End If
                            Else
there_is_a_weird_radiobutton_in_the_form:
                                MsgBox("You have a Radio Button (" & Panelcontrols2(row_increment, column_increment).bbname & ") in your form that is not assigned to an optiongroup.  Please remove this Radio Button or assign it to an optiongroup to proceed.")
                                Return "STOP"
                            End If

                        ' A button's caption is bbdefaultvalue, escaped, or the control name when
                        ' that is empty. It is saved as a text child, which is why openfile does
                        ' not treat a text tag as the end of a Button.
                        Case "Button"
                            xml = xml & "<button>" & Chr(10)
                            xml = xml & "<name>" & Panelcontrols2(row_increment, column_increment).bbname & "</name>" & Chr(10)
                            xml = xml & "<visible>" & CStr(Panelcontrols2(row_increment, column_increment).bbvisible) & "</visible>" & Chr(10)
                            If Panelcontrols2(row_increment, column_increment).bbdefaultvalue <> "" Then
                                xml = xml & "<text>" & Security.SecurityElement.Escape(Panelcontrols2(row_increment, column_increment).bbdefaultvalue) & "</text>" & Chr(10)
                            Else
                                xml = xml & "<text>" & Panelcontrols2(row_increment, column_increment).bbname & "</text>" & Chr(10)
                            End If
                            If Panelcontrols2(row_increment, column_increment).bbonevent <> "" Then
                                xml = xml & "<event>" & Panelcontrols2(row_increment, column_increment).bbonevent & "</event>" & Chr(10)
                            End If
                            xml = xml & "</button>" & Chr(10)


                        ' Text links save bbtextlink as their text, or the words Text Link when it
                        ' is empty. Like a button's caption, this text child is read back into
                        ' both bbtextlink and bbdefaultvalue.
                        Case "Text Link"
                            xml = xml & "<textlink>" & Chr(10)
                            xml = xml & "<name>" & Panelcontrols2(row_increment, column_increment).bbname & "</name>" & Chr(10)
                            xml = xml & "<visible>" & CStr(Panelcontrols2(row_increment, column_increment).bbvisible) & "</visible>" & Chr(10)
                            xml = xml & "<text>"
                            If Panelcontrols2(row_increment, column_increment).bbtextlink <> "" Then
                                xml = xml & Security.SecurityElement.Escape(Panelcontrols2(row_increment, column_increment).bbtextlink)
                            Else
                                xml = xml & "Text Link"
                            End If
                            xml = xml & "</text>" & Chr(10)
                            If Panelcontrols2(row_increment, column_increment).bbonevent <> "" Then
                                xml = xml & "<event>" & Panelcontrols2(row_increment, column_increment).bbonevent & "</event>" & Chr(10)
                            End If
                            xml = xml & "</textlink>" & Chr(10)
                            'new control for na 2.0
                        Case "Horizontal Line"
                            ' Horizontal lines always save 100. openfile rebuilds them as a
                            ' LineControl 10 pixels high, and the text inside is passed over by
                            ' its inner loop.
                            xml = xml & "<hl>" & "100" & "</hl>" & Chr(10)

                        ' Spacers save bblength. On load only a horizontal spacer longer than 1 is
                        ' restored. A spacer of length 1 therefore reads back as a blank cell,
                        ' just like the hs of 1 written for empty cells.
                        Case "Horizontal Spacer"
                            xml = xml & "<hs>" & CStr(Panelcontrols2(row_increment, column_increment).bblength) & "</hs>" & Chr(10)
                        Case "Vertical Spacer"
                            xml = xml & "<vs>" & CStr(Panelcontrols2(row_increment, column_increment).bblength) & "</vs>" & Chr(10)

                            'new control for na 2.0
                        Case "Picture"
                            ' Pictures save a fixed width of 100 and their bbheight. openfile's
                            ' control loop has no branch for a width child, so only the height is
                            ' read back.
                            xml = xml & "<image>" & Chr(10)
                            xml = xml & "<name>" & Panelcontrols2(row_increment, column_increment).bbname & "</name>" & Chr(10)
                            xml = xml & "<required>" & CStr(Panelcontrols2(row_increment, column_increment).bbrequired) & "</required>" & Chr(10)
                            xml = xml & "<width>100</width>" & Chr(10)
                            xml = xml & "<height>" & Panelcontrols2(row_increment, column_increment).bbheight & "</height>" & Chr(10)
                            xml = xml & "</image>" & Chr(10)

                        ' Location saves required, and bbDeley under the name delay; openfile
                        ' assigns the delay text back to bbDeley.
                        Case "Location"
                            xml = xml & "<location>" & Chr(10)
                            xml = xml & "<name>" & Panelcontrols2(row_increment, column_increment).bbname & "</name>" & Chr(10)
                            xml = xml & "<required>" & CStr(Panelcontrols2(row_increment, column_increment).bbrequired) & "</required>" & Chr(10)
                            xml = xml & "<delay>" & CStr(Panelcontrols2(row_increment, column_increment).bbDeley) & "</delay>" & Chr(10)
                            xml = xml & "</location>" & Chr(10)

                        Case "Voice Note"
                            xml = xml & "<voice>" & Chr(10)
                            xml = xml & "<name>" & Panelcontrols2(row_increment, column_increment).bbname & "</name>" & Chr(10)
                            xml = xml & "<required>" & CStr(Panelcontrols2(row_increment, column_increment).bbrequired) & "</required>" & Chr(10)
                            xml = xml & "</voice>" & Chr(10)

                        ' Any other bbtype gives an empty column. openfile counts it as a column
                        ' but puts nothing in that cell.
                        Case Else

                    End Select

                    xml = xml & "</column>" & Chr(10)
                End If

            Next

            xml = xml & "</row>" & Chr(10)

        Next

        ' A grid with no rows gives empty text.
        Return xml


    End Function

    ''' <summary>
    ''' Rebuilds the designer from a saved file in one forward pass. A row counter and a column
    ''' counter start at 0 and are bumped at each row and column opening tag, so a control's cell is
    ''' at (row - 1, column - 1). formname tells whether the main form or a subform is being read.
    ''' Control tags create a control, a cell and a descriptor whose children are read in an inner
    ''' loop. Everything else goes to openformelement, the event readers, or the subform and spacer
    ''' cases.
    ''' </summary>
    Sub openfile(ByVal File As String)

        ' fileload_mode stays raised for the whole load and is lowered only after the reader is
        ' closed. Lookup-table data is read from the same file first, ahead of any databind
        ' element that looks a table up by name.
        inFormNameBox.fileload_mode = True


        'loading lby for databind  components
        FileUtilitiesEx.loadlookuptabledata(File)
        ' Selected rather than only shown: Mono leaves a page shown that way on top of every tab.
        Main_Form.TabControl1.SelectTab(1)

        ' Initialisation runs before any element is read, so values in the file overwrite it.
        ' Anything the file lacks keeps the value that follows initialisation.
        Main_Form.initialize_main_form()

        CType(Main_Form.Table1, Control).Visible = True
        Main_Form.MyToolBox1.Visible = True
        ' The first screen is selected, and both option-group lists are emptied so the groups in
        ' the file are not added to ones already shown.
        Main_Form.cb_Screens.SelectedIndex = 0
        Main_Form.combo_options.Items.Clear()
        form_optiongroups.ListBox1.Items.Clear()
        Dim ControlType As String = ""
        Dim my_panel_combobox As panel_combobox
        Dim tmp_array_of_panel_controls As New Dictionary(Of String, Profile)
        Dim addcount As Integer
        Dim column_name As String = ""
        ' controlx counts rows and controly counts columns within the current row; both become
        ' 1-based once bumped. Reading a subform's name resets both to 0, so its grid starts at
        ' the first cell.
        Dim controlx As Integer = 0
        Dim controly As Integer = 0
        ' formname is Nothing until the form's own name is read, then TreeMainFormText, then the
        ' name of each subform in turn. It decides whether openformelement is called and which
        ' branch reads events.
        Dim formname As String = Nothing
        Dim elementwidth As Integer

        ' With XmlResolver set to Nothing, the reader does not fetch any external DTD or entity
        ' named in the file.
        Dim r As XmlTextReader = New XmlTextReader(File)
        r.XmlResolver = Nothing
        ' Whitespace nodes are skipped at this level, but the inner loops still meet them and
        ' ignore them by node type.
        While r.Read()
            If r.NodeType <> XmlNodeType.Whitespace Then
                'load profile setting
                If (r.NodeType = XmlNodeType.Element) And r.Name = "profile" Then
                    ' A pattern used throughout starts here. After stepping past a start tag, the
                    ' reader reads until the next node with the same name, which for a text-only
                    ' element is its end tag. Text nodes have an empty Name, so they never stop
                    ' the loop, and the text met in between is taken as the value.
                    r.Read()
                    While Not r.Name = "profile"
                        If (r.NodeType = XmlNodeType.Text) Then
                            ' The device entry is chosen by exact string match; with no match, the
                            ' selection does not change.
                            For i = 0 To Main_Form.cb_DeviceChoise.Items.Count - 1
                                If Main_Form.cb_DeviceChoise.Items.Item(i).ToString = r.Value Then Main_Form.cb_DeviceChoise.SelectedItem = r.Value
                            Next
                        End If
                        r.Read()
                    End While
                End If

                ' At the end of a row, cells to the right of the last column read in that row are
                ' removed. With ColsCount 3 and two columns read, addcount runs from 3 to 3, and
                ' the cell at column index 2 of that row is deleted.
                If r.Name = "row" Then
                    If r.NodeType = XmlNodeType.EndElement Then 'it was column condition but it fired twice
                        For addcount = controly + 1 To Main_Form.Table1.ColsCount
                            Main_Form.Table1.DeleteSelectedCell(controlx - 1, addcount - 1)
                        Next
                    End If

                    ' An opening row tag moves to the next row and restarts the column count; only
                    ' one of the two tests can match a given node.
                    If (r.NodeType = XmlNodeType.Element) Then
                        controly = 0
                        controlx = controlx + 1
                    End If
                End If

                If (r.NodeType = XmlNodeType.Element) And r.Name = "column" Then
                    controly = controly + 1
                End If

                ' The width stays in elementwidth and is given to the next descriptor created. The
                ' writer puts width first in each column, so every control gets its own column's
                ' width. CInt turns the text 34 into 34 and throws on text that is not a number.
                If (r.NodeType = XmlNodeType.Element) And r.Name = "width" Then
                    r.Read()

                    While Not r.Name = "width"
                        If (r.NodeType = XmlNodeType.Text) Then elementwidth = CInt(r.Value)
                        r.Read()
                    End While
                End If

                If (r.NodeType = XmlNodeType.Element) Then
                    ' These are the tags of a cell's content. hs is in the list so that a cell is
                    ' created for blank cells and spacers. It gets no control and no Tag, and its
                    ' value is handled by the hs case further down.
                    If (r.Name = "textbox") Or (r.Name = "text") Or (r.Name = "optionradio") Or (r.Name = "combobox") Or (r.Name = "chkbox") Or (r.Name = "numberbox") Or (r.Name = "hl") Or (r.Name = "date") Or (r.Name = "time") Or (r.Name = "button") Or (r.Name = "textlink") Or (r.Name = "hs") Or (r.Name = "image") Or (r.Name = "location") Or (r.Name = "voice") Then
                        my_panel_combobox = New Global.inForm.panel_combobox
                        ' GetCellAdd supplies the cell at the 0-based position given by the
                        ' counters. It becomes the table's selected cell and the descriptor's
                        ' Cell, which the name branch later uses to rename the control.
                        Dim target_cell As SplitterTable.TableCell = Main_Form.Table1.GetCellAdd(controlx - 1, controly - 1)
                        Main_Form.Table1.SelectedCell = target_cell
                        my_panel_combobox.Cell = target_cell
                        my_panel_combobox.meloadedyet = True
                        my_panel_combobox.bbcellwidth = elementwidth

                        If r.Name <> "hs" Then
                            Dim my_control As Control = Nothing
                            ' Each tag maps to one control class here and to one bbtype word in
                            ' the next Select. Both lists must stay in step with the tags and
                            ' bbtype cases in generatecontrolsxml.
                            Select Case r.Name
                                Case "textbox"
                                    my_control = New TextBox
                                Case "text"
                                    my_control = New Label
                                Case "optionradio"
                                    my_control = New RadioButton
                                Case "combobox"
                                    my_control = New ComboBox
                                Case "chkbox"
                                    my_control = New CheckBox
                                Case "numberbox"
                                    my_control = New Numberbox
                                Case "date"
                                    my_control = New DateControl
                                Case "time"
                                    my_control = New Time
                                Case "button"
                                    my_control = New System.Windows.Forms.Button
                                Case "textlink"
                                    my_control = New LinkLabel
                                Case "hl"
                                    my_control = New LineControl
                                    my_control.Height = 10
                                Case "image"
                                    my_control = New Picture
                                Case "location"
                                    my_control = New Location
                                Case "voice"
                                    my_control = New VoiceNote
                            End Select
                            Dim objectType As System.Type = my_control.GetType()
                            ' The new control is placed in the cell; the name read later is also
                            ' copied onto this control.
                            If Not IsNothing(target_cell) Then target_cell.Control = my_control

                            Select Case r.Name
                                Case "textbox"
                                    ControlType = "Text Box"
                                    my_panel_combobox.bbtype = "Text Box"
                                Case "text"
                                    ControlType = "Text Label"
                                    my_panel_combobox.bbtype = "Text Label"
                                Case "optionradio"
                                    ControlType = "Radio Button"
                                    my_panel_combobox.bbtype = "Radio Button"
                                Case "combobox"
                                    ControlType = "Select Box"
                                    my_panel_combobox.bbtype = "Select Box"
                                Case "chkbox"
                                    ControlType = "Check Box"
                                    my_panel_combobox.bbtype = "Check Box"
                                Case "numberbox"
                                    ControlType = "Number Box"
                                    my_panel_combobox.bbtype = "Number Box"
                                Case "date"
                                    ControlType = "Date"
                                    my_panel_combobox.bbtype = "Date"
                                Case "time"
                                    ControlType = "Time"
                                    my_panel_combobox.bbtype = "Time"
                                Case "button"
                                    ControlType = "Button"
                                    my_panel_combobox.bbtype = "Button"
                                Case "textlink"
                                    ControlType = "Text Link"
                                    my_panel_combobox.bbtype = "Text Link"
                                Case "hl"
                                    ControlType = "Horizontal Line"
                                    my_panel_combobox.bbtype = "Horizontal Line"
                                Case "image"
                                    ControlType = "Picture"
                                    my_panel_combobox.bbtype = "Picture"
                                Case "location"
                                    ControlType = "Location"
                                    my_panel_combobox.bbtype = "Location"
                                Case "voice"
                                    ControlType = "Voice Note"
                                    my_panel_combobox.bbtype = "Voice Note"

                            End Select
                            ' The descriptor goes into the cell's Tag, the same place
                            ' generatecontrolsxml reads it from on save.
                            If Not IsNothing(target_cell) Then target_cell.Tag = my_panel_combobox
                            ' comingfromformload is raised before the descriptor, itself a
                            ' ComboBox, receives the type word as its Text. It is raised again
                            ' after each name, option group and selected value, and lowered only
                            ' once the whole file is read.
                            Main_Form.comingfromformload = True
                            CType(my_panel_combobox, ComboBox).Text = ControlType


                            ' The inner loop reads the control's children until its own closing
                            ' tag. The end test runs at the top of each pass, and the pass still
                            ' finishes with r.Read, so the loop leaves the reader one node past
                            ' that closing tag.
                            r.Read()
                            Dim reachedend As Boolean = False

                            While Not reachedend

                                reachedend = False

                                ' Every control tag closes the loop here except text. Text is
                                ' handled below because it is both the Text Label's own tag and a
                                ' child of Button and Text Link.
                                Select Case r.Name
                                    Case "textbox", "optionradio", "combobox", "hl", "chkbox", "numberbox", "date", "time", _
                                         "button", "textlink", "image", "location", "voice"
                                        reachedend = True
                                    ' For Button and Text Link, a text node is a caption child and
                                    ' goes to the text branch below; for any other type it is the
                                    ' closing tag of a label. Select-box entries also have text
                                    ' children, but the item and default branches consume them
                                    ' before this test can see them.
                                    Case "text"
                                        If my_panel_combobox.bbtype <> "Button" And my_panel_combobox.bbtype <> "Text Link" Then reachedend = True
                                End Select

                                ' The name goes to the descriptor, to the control's Name and to
                                ' the designer's name box.
                                If r.Name = "name" Then
                                    r.Read()
                                    While Not r.Name = "name"
                                        If (r.NodeType = XmlNodeType.Text) Then
                                            my_panel_combobox.bbname = r.Value
                                            my_panel_combobox.Cell.Control.Name = my_panel_combobox.bbname
                                            CType(Main_Form.txt_control_name, TextBox).Text = r.Value
                                            Main_Form.comingfromformload = True
                                        End If
                                        r.Read()
                                    End While

                                ElseIf (r.Name = "optiongroup") Then
                                    r.Read()
                                    While Not r.Name = "optiongroup"
                                        If (r.NodeType = XmlNodeType.Text) Then
                                            my_panel_combobox.bboptiongroup.text = r.Value
                                            Main_Form.comingfromformload = True
                                        End If
                                        r.Read()
                                    End While

                                ElseIf (r.Name = "selectedvalue") Then
                                    r.Read()
                                    While Not r.Name = "selectedvalue"
                                        If (r.NodeType = XmlNodeType.Text) Then
                                            my_panel_combobox.bbdefaultvalue = r.Value
                                            Main_Form.comingfromformload = True

                                        End If
                                        r.Read()
                                    End While

                                ElseIf (r.Name = "visible") Then
                                    ' Only the exact word True counts as true, and any other text
                                    ' gives false. The designer's Chk_visible box (chk_editable
                                    ' for editable, below) is set to match as each control is
                                    ' read.
                                    r.Read()
                                    While Not r.Name = "visible"
                                        If (r.NodeType = XmlNodeType.Text) Then
                                            If r.Value = "True" Then
                                                my_panel_combobox.bbvisible = True
                                                Main_Form.Chk_visible.Checked = True
                                            Else
                                                my_panel_combobox.bbvisible = False
                                                Main_Form.Chk_visible.Checked = False
                                            End If
                                        End If
                                        r.Read()
                                    End While

                                ElseIf (r.Name = "editable") Then
                                    r.Read()
                                    While Not r.Name = "editable"
                                        If (r.NodeType = XmlNodeType.Text) Then
                                            If r.Value = "True" Then
                                                my_panel_combobox.bbeditable = True
                                                Main_Form.chk_editable.Checked = True
                                            Else
                                                my_panel_combobox.bbeditable = False
                                                Main_Form.chk_editable.Checked = False
                                            End If
                                        End If
                                        r.Read()
                                    End While

                                ElseIf (r.Name = "item") Then
                                    ' Each item becomes a Combobox_Entry that starts with the
                                    ' -None- event, the same placeholder the writer clears. It
                                    ' takes its text, key and optional event from the children
                                    ' before the closing item tag. Entries are added in file
                                    ' order, so the saved order is kept.
                                    Dim addCombo As New Combobox_Entry
                                    addCombo.onevent = "-None-"
                                    r.Read()
                                    While Not r.Name = "item"
                                        If r.Name = "text" Then
                                            r.Read()
                                            While Not r.Name = "text"
                                                If (r.NodeType = XmlNodeType.Text) Then
                                                    addCombo.optiontext = r.Value
                                                End If
                                                r.Read()
                                            End While
                                        End If
                                        If r.Name = "key" Then
                                            r.Read()
                                            While Not r.Name = "key"
                                                If (r.NodeType = XmlNodeType.Text) Then
                                                    addCombo.optionkey = r.Value
                                                End If
                                                r.Read()
                                            End While
                                        End If
                                        If r.Name = "event" Then
                                            r.Read()
                                            While Not r.Name = "event"
                                                If (r.NodeType = XmlNodeType.Text) Then
                                                    addCombo.onevent = r.Value
                                                End If
                                                r.Read()
                                            End While
                                        End If
                                        r.Read()
                                    End While
                                    my_panel_combobox.bbcomboboxcollection.Add(addCombo)


                                ElseIf (r.Name = "value") Then
                                    r.Read()
                                    While Not r.Name = "value"
                                        If (r.NodeType = XmlNodeType.Text) Then
                                            my_panel_combobox.bbdefaultvalue = r.Value
                                            my_panel_combobox.bblabel = r.Value
                                        End If

                                        Select Case r.Name
                                            Case "B"
                                                my_panel_combobox.bbbold = True
                                            Case "I"
                                                my_panel_combobox.bbitalic = True
                                            Case "U"
                                                my_panel_combobox.bbunderline = True
                                        End Select

                                        r.Read()
                                    End While

                                ElseIf r.Name = "default" Then
                                    ' default serves several control kinds. For a select box it
                                    ' holds text, key, event and allowitemedit children, and its
                                    ' key also becomes bbdefaultvalue. For other controls its text
                                    ' node, whose Name is empty, falls to Case Else and becomes
                                    ' bbdefaultvalue, which also clears bbusecurrentdatetime for
                                    ' Date and Time. In every case an entry marked isdefault is
                                    ' added to bbcomboboxcollection.
                                    Dim addCombo As New Combobox_Entry
                                    addCombo.onevent = "-None-"
                                    addCombo.isdefault = True
                                    'load checkbox if it is selected
                                    r.Read()
                                    If ControlType = "Check Box" Or ControlType = "Radio Button" Then
                                        ' Only the node directly after the tag is checked, so the
                                        ' text 1 there sets bbselected for check boxes and radio
                                        ' buttons, while whitespace or any other text does not.
                                        If r.Value = "1" Then my_panel_combobox.bbselected = True
                                    End If
                                    While Not r.Name = "default"
                                        If Not (r.NodeType = XmlNodeType.Whitespace) Then

                                            Select Case r.Name
                                                Case "text"
                                                    r.Read()
                                                    While Not r.Name = "text"
                                                        If (r.NodeType = XmlNodeType.Text) Then
                                                            addCombo.optiontext = r.Value
                                                        End If
                                                        r.Read()
                                                    End While
                                                Case "key"
                                                    r.Read()
                                                    While Not r.Name = "key"
                                                        If (r.NodeType = XmlNodeType.Text) Then
                                                            addCombo.optionkey = r.Value
                                                            my_panel_combobox.bbdefaultvalue = r.Value
                                                        End If
                                                        r.Read()
                                                    End While
                                                Case "event"
                                                    r.Read()
                                                    While Not r.Name = "event"
                                                        If (r.NodeType = XmlNodeType.Text) Then
                                                            addCombo.onevent = r.Value
                                                        End If
                                                        r.Read()
                                                    End While
                                                Case "allowitemedit"
                                                    r.Read()
                                                    While Not r.Name = "allowitemedit"
                                                        If (r.NodeType = XmlNodeType.Text) Then
                                                            addCombo.allowedit = Boolean.Parse(r.Value)
                                                        End If
                                                        r.Read()
                                                    End While
                                                Case Else
                                                    ' Text content of a default is also shown in the
                                                    ' designer's txt_value box.
                                                    my_panel_combobox.bbdefaultvalue = r.Value
                                                    'here we load it for time; I have the u.s. defauls, should add global setting here 
                                                    If ControlType = "Time" Or ControlType = "Date" Then my_panel_combobox.bbusecurrentdatetime = False
                                                    CType(Main_Form.txt_value, TextBox).Text = r.Value

                                            End Select
                                        End If

                                        r.Read()
                                    End While
                                    my_panel_combobox.bbcomboboxcollection.Add(addCombo)

                                ElseIf r.Name = "text" Then
                                    ' Reached only for Button and Text Link, whose caption is read
                                    ' into both bbdefaultvalue and bbtextlink. Only a start tag
                                    ' begins a read; from an end tag the loop would run on to the
                                    ' next text element.
                                    If Not (r.NodeType = XmlNodeType.EndElement) Then
                                        r.Read()
                                        While Not r.Name = "text"
                                            If (r.NodeType = XmlNodeType.Text) Then
                                                my_panel_combobox.bbdefaultvalue = r.Value
                                                my_panel_combobox.bbtextlink = r.Value
                                            End If
                                            Select Case r.Name
                                                Case "B"
                                                    my_panel_combobox.bbbold = True
                                                Case "I"
                                                    my_panel_combobox.bbitalic = True
                                                Case "U"
                                                    my_panel_combobox.bbunderline = True
                                            End Select
                                            r.Read()
                                        End While

                                    End If

                                ElseIf r.Name = "decimal" Then
                                    ' The decimal count is assigned straight from the text through
                                    ' implicit conversion, so the text 2 becomes 2.
                                    If Not (r.NodeType = XmlNodeType.EndElement) Then
                                        r.Read()
                                        While Not r.Name = "decimal"
                                            If (r.NodeType = XmlNodeType.Text) Then
                                                my_panel_combobox.bbdecimals = r.Value

                                            End If

                                            r.Read()
                                        End While
                                    End If

                                ElseIf r.Name = "allowitemedit" Then
                                    ' Boolean.Parse accepts True or False in any letter case and
                                    ' throws FormatException for other text.
                                    If Not (r.NodeType = XmlNodeType.EndElement) Then
                                        r.Read()
                                        While Not r.Name = "allowitemedit"
                                            If (r.NodeType = XmlNodeType.Text) Then
                                                my_panel_combobox.bballowitemedit = Boolean.Parse(r.Value)
                                            End If
                                            r.Read()
                                        End While

                                    End If

                                ElseIf r.Name = "length" Then
                                    ' For select boxes this restores the longest-option length the
                                    ' writer computed; for text and number boxes it restores the
                                    ' configured length.
                                    r.Read()
                                    While Not r.Name = "length"
                                        If (r.NodeType = XmlNodeType.Text) Then
                                            my_panel_combobox.bblength = r.Value

                                        End If
                                        r.Read()
                                    End While

                                ElseIf r.Name = "output" Then
                                    ' output, required and last follow the same rule as visible:
                                    ' only the exact word True sets the flag.
                                    r.Read()
                                    While Not r.Name = "output"
                                        If (r.NodeType = XmlNodeType.Text) Then
                                            If r.Value = "True" Then
                                                my_panel_combobox.bbincludeinoutput = True
                                            Else
                                                my_panel_combobox.bbincludeinoutput = False
                                            End If
                                        End If
                                        r.Read()
                                    End While

                                ElseIf r.Name = "required" Then
                                    r.Read()
                                    While Not r.Name = "required"
                                        If (r.NodeType = XmlNodeType.Text) Then
                                            If r.Value = "True" Then
                                                my_panel_combobox.bbrequired = True
                                            Else
                                                my_panel_combobox.bbrequired = False
                                            End If
                                        End If
                                        r.Read()
                                    End While

                                ElseIf r.Name = "height" Then
                                    r.Read()
                                    While Not r.Name = "height"
                                        If (r.NodeType = XmlNodeType.Text) Then
                                            my_panel_combobox.bbheight = r.Value
                                        End If
                                        r.Read()
                                    End While

                                ElseIf r.Name = "delay" Then
                                    r.Read()
                                    While Not r.Name = "delay"
                                        If (r.NodeType = XmlNodeType.Text) Then
                                            my_panel_combobox.bbDeley = r.Value
                                        End If
                                        r.Read()
                                    End While

                                ElseIf r.Name = "databind" Then
                                    ' A databind marks the descriptor as bound to a lookup table
                                    ' and reads its children. datasource is looked up by name
                                    ' through Main_Form.lookuptablecoll, datacolumn goes to
                                    ' bbLookupTableFiled, and filterorder goes to
                                    ' bbLookupTableFilter.
                                    my_panel_combobox.bbIsLookupTableBinded = True
                                    r.Read()
                                    While Not r.Name = "databind"
                                        If r.Name = "datasource" Then
                                            r.Read()
                                            While Not r.Name = "datasource"
                                                If (r.NodeType = XmlNodeType.Text) Then
                                                    my_panel_combobox.bbLookupTable = Main_Form.lookuptablecoll.GetLookuptableByName(r.Value)
                                                End If
                                                r.Read()
                                            End While
                                        End If
                                        If r.Name = "datacolumn" Then
                                            r.Read()
                                            While Not r.Name = "datacolumn"
                                                If (r.NodeType = XmlNodeType.Text) Then
                                                    my_panel_combobox.bbLookupTableFiled = r.Value
                                                End If
                                                r.Read()
                                            End While
                                        End If
                                        If r.Name = "filterorder" Then
                                            r.Read()
                                            While Not r.Name = "filterorder"
                                                If (r.NodeType = XmlNodeType.Text) Then
                                                    my_panel_combobox.bbLookupTableFilter = r.Value
                                                End If
                                                r.Read()
                                            End While
                                        End If
                                        r.Read()
                                    End While


                                ElseIf r.Name = "last" Then
                                    r.Read()
                                    While Not r.Name = "last"
                                        If (r.NodeType = XmlNodeType.Text) Then
                                            If r.Value = "True" Then
                                                my_panel_combobox.bbuselast = True
                                            Else
                                                my_panel_combobox.bbuselast = False
                                            End If
                                        End If
                                        r.Read()
                                    End While

                                ElseIf r.Name = "event" Then
                                    ' event, onenter and checkevent all land in bbonevent, while
                                    ' onleave and uncheckevent land in bbonuncheckevent, matching
                                    ' the tag each control kind is written with.
                                    r.Read()
                                    While Not r.Name = "event"
                                        If (r.NodeType = XmlNodeType.Text) Then
                                            my_panel_combobox.bbonevent = r.Value
                                        End If
                                        r.Read()
                                    End While

                                ElseIf r.Name = "onenter" Then
                                    r.Read()
                                    While Not r.Name = "onenter"
                                        If (r.NodeType = XmlNodeType.Text) Then
                                            my_panel_combobox.bbonevent = r.Value
                                        End If
                                        r.Read()

                                    End While

                                ElseIf r.Name = "onleave" Then
                                    r.Read()
                                    While Not r.Name = "onleave"
                                        If (r.NodeType = XmlNodeType.Text) Then
                                            my_panel_combobox.bbonuncheckevent = r.Value
                                        End If
                                        r.Read()
                                    End While

                                ElseIf r.Name = "checkevent" Then
                                    r.Read()
                                    While Not r.Name = "checkevent"
                                        If (r.NodeType = XmlNodeType.Text) Then
                                            my_panel_combobox.bbonevent = r.Value
                                        End If
                                        r.Read()
                                    End While

                                ElseIf r.Name = "uncheckevent" Then
                                    r.Read()
                                    While Not r.Name = "uncheckevent"
                                        If (r.NodeType = XmlNodeType.Text) Then
                                            my_panel_combobox.bbonuncheckevent = r.Value
                                        End If
                                        r.Read()
                                    End While

                                End If
                                ' Advances past the node just handled, including the end tag that
                                ' a child branch stopped on.
                                r.Read()

                            End While
                        End If
                    End If

                    'new logic for loading the events.
                    If formname Is Nothing Or formname = Main_Form.TreeMainFormText Then
                        ' Every element node is also offered to openformelement while the main
                        ' form is being read, so form settings, option groups, listing columns and
                        ' main events are picked up here. The first name seen while formname is
                        ' Nothing names the form and switches formname to TreeMainFormText. The
                        ' writer puts that name first inside the form element, ahead of any event.
                        openformelement(r, column_name, controlx, controly, formname)
                    End If

                    ' Subform events are read here with the subform's name, so openaction ties
                    ' their targets to that subform. An event with no name is dropped; the rest go
                    ' to Events_Management.Ensure.
                    If r.Name = "event" And Not formname = Main_Form.TreeMainFormText Then
                        Dim snew As New bbevent
                        r.Read()
                        While Not r.Name = "event"
                            openEventElements(snew, r, formname)

                            r.Read()
                        End While

                        If Not snew.name Is Nothing Then
                            Events_Management.Ensure(snew)
                        End If

                    End If

                    ' Predefined subform events are wrapped in their own XML name, as
                    ' generateEventsxml writes them. Reading continues until the next node that
                    ' bbevent.IsPredefinedXml accepts, which is the wrapper's end tag.
                    If bbevent.IsPredefinedXml(r.Name) Then
                        Dim snew As New bbevent
                        r.Read()
                        While Not bbevent.IsPredefinedXml(r.Name)
                            openEventElements(snew, r, formname)
                            r.Read()
                        End While
                        If Not snew.name Is Nothing Then
                            Events_Management.Ensure(snew)
                        End If

                    End If

                    Select Case r.Name
                        ' Reading skips forward to the subform's first name. Its text becomes
                        ' formname, both counters go back to 0, the subform is registered through
                        ' bbsubform.AddSubForm, and Table1 is cleared. The rows that follow then
                        ' fill an empty grid, and the events that follow are read under this name.
                        Case "subform"
                            While Not r.Name = "name"
                                r.Read()
                            End While
                            If r.Name = "name" Then
                                r.Read()
                                While Not r.Name = "name"
                                    If r.NodeType = XmlNodeType.Text Then
                                        formname = r.Value
                                        controlx = 0
                                        controly = 0
                                        bbsubform.AddSubForm(formname, False)
                                        Main_Form.Table1.Clear()
                                    End If

                                    r.Read()
                                End While
                            End If

                        ' The hs value is compared as a number. A value of 3 turns the descriptor
                        ' that Main_Form.findcontrol returns for the current counters into a
                        ' Horizontal Spacer of length 3. A value of 1, the value written for blank
                        ' cells, leaves the cell blank.
                        Case "hs"
                            r.Read()
                            While Not r.Name = "hs"
                                If r.NodeType = XmlNodeType.Text Then
                                    If r.Value > 1 Then
                                        Dim pcb As panel_combobox = New panel_combobox
                                        pcb = Main_Form.findcontrol(controlx, controly)
                                        pcb.meloadedyet = True
                                        pcb.bblength = r.Value
                                        pcb.bbtype = "Horizontal Spacer"
                                        CType(pcb, System.Windows.Forms.ComboBox).Text = "Horizontal Spacer"
                                    End If
                                End If
                                r.Read()
                            End While

                        Case "vs"
                            r.Read()
                            While Not r.Name = "vs"
                                If (r.NodeType = XmlNodeType.Text) Then

                                End If
                                r.Read()
                            End While

                    End Select
                End If

            End If
        End While
        'After we are done, we close the XmlTextReader object
        r.Close()
        ' Both flags are lowered only after the whole file has been read and the reader closed.
        Main_Form.comingfromformload = False
        inFormNameBox.fileload_mode = False
    End Sub

    ''' <summary>
    ''' Applies one form-level element at the reader's position to the designer and leaves the
    ''' reader on or past that element's end tag. It covers recipients, option groups, form type and
    ''' name, submit and email formats, deletion rules, date format, flags, the submit address,
    ''' main-form events and listing columns; any other name does nothing. formname is passed ByRef,
    ''' so reading the form's name switches openfile into main-form mode.
    ''' </summary>
    Private Sub openformelement(ByVal reader As XmlTextReader, ByVal column_name As String, ByRef controlx As Integer, ByRef controly As Integer, ByRef formname As String)

        Select Case reader.Name
            Case "recipients"
                reader.Read()
                ' The reader is moved before the test, so each recipient start tag is followed by
                ' a Read onto its text. A non-text node there, as with an empty recipient, adds
                ' nothing. The loop ends on the closing recipients tag.
                Do While Not reader.Name = "recipients"
                    reader.Read()
                    If (reader.Name = "recipient") Then
                        reader.Read()
                        If (reader.NodeType = XmlNodeType.Text) Then
                            Main_Form.lb_recepients.Items.Add(reader.Value)
                        End If
                    End If
                Loop
            ' Builds one option group from its name and default and adds it to both combo_options
            ' and form_optiongroups.ListBox1; the second is the list generateformxml saves from. A
            ' radio button's own optiongroup child never reaches this case, because openfile's
            ' control loop consumes it.
            Case "optiongroup"
                reader.Read()
                Dim addradiobutton As bbradio = New bbradio
                While Not reader.Name = "optiongroup"
                    If (reader.Name = "name") Then
                        reader.Read()
                        While Not reader.Name = "name"
                            If (reader.NodeType = XmlNodeType.Text) Then
                                addradiobutton.text = reader.Value
                            End If
                            reader.Read()
                        End While
                    End If
                    If (reader.Name = "default") Then
                        reader.Read()
                        While Not reader.Name = "default"
                            If (reader.NodeType = XmlNodeType.Text) Then
                                addradiobutton.defaultvalue = reader.Value
                            End If
                            reader.Read()
                        End While
                    End If
                    reader.Read()
                End While
                Main_Form.combo_options.Items.Add(addradiobutton)
                form_optiongroups.ListBox1.Items.Add(addradiobutton)
                addradiobutton = Nothing

            Case "type"
                reader.Read()
                While Not reader.Name = "type"
                    If (reader.NodeType = XmlNodeType.Text) Then
                        Main_Form.txt_type.Text = reader.Value
                    End If
                    reader.Read()
                End While

            ' Only a name read while formname is Nothing is taken as the form's name. It fills
            ' txt_formname2 and sets formname to TreeMainFormText; any later name reaching this
            ' case is read past with no effect.
            Case "name"
                reader.Read()
                While Not reader.Name = "name"
                    If (reader.NodeType = XmlNodeType.Text) And formname Is Nothing Then
                        Main_Form.txt_formname2.Text = reader.Value
                        formname = Main_Form.TreeMainFormText
                    End If
                    reader.Read()
                End While

            ' Submit and email formats map back to the same radio buttons the writer reads. For
            ' submit, CSV, Text and XML set RadioButton4, 6 and 5; for email they set
            ' RadioButton1, 3 and 2. Other words change nothing.
            Case "submittype"
                reader.Read()
                While Not reader.Name = "submittype"
                    If (reader.NodeType = XmlNodeType.Text) Then
                        If reader.Value = "CSV" Then
                            Main_Form.RadioButton4.Checked = True
                        ElseIf reader.Value = "Text" Then
                            Main_Form.RadioButton6.Checked = True
                        ElseIf reader.Value = "XML" Then
                            Main_Form.RadioButton5.Checked = True
                        End If
                    End If
                    reader.Read()
                End While

            Case "emailtype"
                reader.Read()
                While Not reader.Name = "emailtype"
                    If (reader.NodeType = XmlNodeType.Text) Then


                        If reader.Value = "CSV" Then
                            Main_Form.RadioButton1.Checked = True
                        ElseIf reader.Value = "Text" Then
                            Main_Form.RadioButton3.Checked = True
                        ElseIf reader.Value = "XML" Then
                            Main_Form.RadioButton2.Checked = True
                        End If
                    End If
                    reader.Read()
                End While

            ' deletable, dateformat and instancedeletable accept only the exact words the writer
            ' uses; anything else leaves their radios as they were.
            Case "deletable"
                reader.Read()
                While Not reader.Name = "deletable"
                    If (reader.NodeType = XmlNodeType.Text) Then
                        If reader.Value = "TRUE" Then
                            Main_Form.radio_deletable.Checked = True
                        ElseIf reader.Value = "FALSE" Then
                            Main_Form.radio_notdeletable.Checked = True

                        End If
                    End If
                    reader.Read()
                End While

            Case "dateformat"
                reader.Read()
                While Not reader.Name = "dateformat"
                    If (reader.NodeType = XmlNodeType.Text) Then
                        If reader.Value = "ddmmyyyy" Then
                            Main_Form.radio_ddmmyyyy.Checked = True
                        ElseIf reader.Value = "mmddyyyy" Then
                            Main_Form.radio_mmddyyyy.Checked = False
                            Main_Form.radio_mmddyyyy.Checked = True
                        End If
                    End If
                    reader.Read()
                End While

            Case "instancedeletable"
                reader.Read()
                While Not reader.Name = "instancedeletable"
                    If (reader.NodeType = XmlNodeType.Text) Then
                        If reader.Value = "Always" Then
                            Main_Form.radio_instancedeletable_always.Checked = True
                        ElseIf reader.Value = "Onsend" Then
                            Main_Form.radio_instancedeletable_onsend.Checked = True
                        ElseIf reader.Value = "Aftersend" Then
                            Main_Form.radio_instancedeltable_aftersend.Checked = True
                        ElseIf reader.Value = "Never" Then
                            Main_Form.radio_instancedeletable_never.Checked = True
                        End If
                    End If
                    reader.Read()
                End While

            ' CType to Boolean, used here and for alerts and submitonsave, accepts True or False
            ' in any letter case, and numeric text where 0 means false. Other text throws
            ' InvalidCastException and stops the load.
            Case "copyonsubmit"
                reader.Read()
                While Not reader.Name = "copyonsubmit"
                    If (reader.NodeType = XmlNodeType.Text) Then
                        Main_Form.chk_ccprompt.Checked = CType(reader.Value, Boolean)
                    End If
                    reader.Read()
                End While

            Case "alerts"
                reader.Read()
                While Not reader.Name = "alerts"
                    If (reader.NodeType = XmlNodeType.Text) Then
                        Main_Form.chk_usealerts.Checked = CType(reader.Value, Boolean)
                    End If
                    reader.Read()
                End While

            Case "submitonsave"
                reader.Read()
                While Not reader.Name = "submitonsave"
                    If (reader.NodeType = XmlNodeType.Text) Then
                        Main_Form.chk_submitonsave.Checked = CType(reader.Value, Boolean)
                    End If
                    reader.Read()
                End While

            ' emailable reads back only Yes and No.
            Case "emailable"
                reader.Read()
                While Not reader.Name = "emailable"
                    If (reader.NodeType = XmlNodeType.Text) Then
                        If reader.Value = "Yes" Then
                            Main_Form.chk_useemail.Checked = True
                        ElseIf reader.Value = "No" Then
                            Main_Form.chk_useemail.Checked = False
                        End If
                    End If

                    reader.Read()
                End While


            Case "allowformnamechange"
                reader.Read()
                While Not reader.Name = "allowformnamechange"
                    If (reader.NodeType = XmlNodeType.Text) Then
                        If reader.Value = "True" Then
                            Main_Form.chk_allowrename.Checked = True
                        ElseIf reader.Value = "False" Then
                            Main_Form.chk_allowrename.Checked = False
                        End If
                    End If
                    reader.Read()
                End While

            ' A submit address fills the box and also ticks CheckBox9, since the writer emits it
            ' only while that box is ticked.
            Case "submitto"
                reader.Read()
                While Not reader.Name = "submitto"
                    If (reader.NodeType = XmlNodeType.Text) Then
                        Main_Form.txt_submitemail.Text = reader.Value
                        Main_Form.CheckBox9.Checked = True
                        Main_Form.txt_submitemail.Enabled = True
                    End If
                    reader.Read()
                End While

            ' Main-form events: children are read until the closing event tag, and the event goes
            ' to Events_Management.Ensure only when it has a name.
            Case "event"
                Dim my_bbevent As New bbevent
                reader.Read()
                While Not reader.Name = "event"
                    openEventElements(my_bbevent, reader, formname)
                    reader.Read()
                End While
                If Not my_bbevent.name Is Nothing Then
                    Events_Management.Ensure(my_bbevent)
                End If


            ' Listing columns: any node whose name contains col starts a column block and sets
            ' column_name. Reading then continues until the next name containing col, which is
            ' that block's end tag. Inside, var, name, total, average and sort are applied to that
            ' column's controls, using the same spin-box pairs as the writer.
            Case "listingcolumns"
                reader.Read()
                Do While Not reader.Name = "listingcolumns"
                    'here i laod the listingcolums
                    If InStr(reader.Name, "col") >= 1 Then
                        column_name = reader.Name

                        reader.Read()
                        Do While InStr(reader.Name, "col") <= 0
                            If reader.Name = "var" Then
                                reader.Read()
                                While Not reader.Name = "var"
                                    If (reader.NodeType = XmlNodeType.Text) Then
                                        Select Case column_name
                                            Case "col1"
                                                Main_Form.combo_listcol1.Text = reader.Value
                                            Case "col2"
                                                Main_Form.Combo_listcol2.Text = reader.Value
                                            Case "col3"
                                                Main_Form.combo_listcol3.Text = reader.Value
                                            Case "col4"
                                                Main_Form.combo_listcol4.Text = reader.Value
                                            Case "col5"
                                                Main_Form.combo_listcol5.Text = reader.Value
                                        End Select
                                    End If
                                    reader.Read()
                                End While
                            ElseIf reader.Name = "name" Then
                                reader.Read()
                                While Not reader.Name = "name"
                                    If (reader.NodeType = XmlNodeType.Text) Then
                                        Select Case column_name
                                            Case "col1"
                                                Main_Form.txt_listcol1.Text = reader.Value
                                                Main_Form.txt_listcol1.Enabled = True
                                            Case "col2"
                                                Main_Form.txt_listcol2.Text = reader.Value
                                                Main_Form.txt_listcol2.Enabled = True
                                            Case "col3"
                                                Main_Form.txt_listcol3.Text = reader.Value
                                                Main_Form.txt_listcol3.Enabled = True
                                            Case "col4"
                                                Main_Form.txt_listcol4.Text = reader.Value
                                                Main_Form.txt_listcol4.Enabled = True
                                            Case "col5"
                                                Main_Form.txt_listcol5.Text = reader.Value
                                                Main_Form.txt_listcol5.Enabled = True
                                        End Select
                                    End If
                                    reader.Read()
                                End While
                            ElseIf reader.Name = "total" Then
                                reader.Read()
                                While Not reader.Name = "total"
                                    If (reader.NodeType = XmlNodeType.Text) Then
                                        ' A total of 0 or more ticks the column's sum box and sets
                                        ' its spin box; a negative total only clears the tick. A
                                        ' value outside a spin box's Minimum to Maximum range
                                        ' makes NumericUpDown throw ArgumentOutOfRangeException.
                                        If CDbl(reader.Value) >= 0 Then
                                            Select Case column_name
                                                Case "col1"
                                                    Main_Form.Chk_sum1.Checked = True
                                                    Main_Form.NumericUpDown8.Value = CDec(reader.Value)
                                                Case "col2"
                                                    Main_Form.chk_sum2.Checked = True
                                                    Main_Form.NumericUpDown7.Value = CDec(reader.Value)
                                                Case "col3"
                                                    Main_Form.chk_sum3.Checked = True
                                                    Main_Form.NumericUpDown6.Value = CDec(reader.Value)
                                                Case "col4"
                                                    Main_Form.chk_sum4.Checked = True
                                                    Main_Form.NumericUpDown5.Value = CDec(reader.Value)
                                                Case "col5"
                                                    Main_Form.chk_sum5.Checked = True
                                                    Main_Form.NumericUpDown10.Value = CDec(reader.Value)
                                            End Select
                                        Else
                                            Select Case column_name
                                                Case "col1"
                                                    Main_Form.Chk_sum1.Checked = False
                                                Case "col2"
                                                    Main_Form.chk_sum2.Checked = False
                                                Case "col3"
                                                    Main_Form.chk_sum3.Checked = False
                                                Case "col4"
                                                    Main_Form.chk_sum4.Checked = False
                                                Case "col5"
                                                    Main_Form.chk_sum5.Checked = False
                                            End Select
                                        End If
                                    End If
                                    reader.Read()
                                End While

                            ElseIf reader.Name = "average" Then
                                ' Any average element present ticks the average box, whatever its
                                ' value.
                                reader.Read()
                                While Not reader.Name = "average"
                                    If (reader.NodeType = XmlNodeType.Text) Then
                                        Select Case column_name
                                            Case "col1"
                                                Main_Form.chk_avg1.Checked = True
                                                Main_Form.NumericUpDown1.Value = CDec(reader.Value)
                                            Case "col2"
                                                Main_Form.chk_avg2.Checked = True
                                                Main_Form.NumericUpDown2.Value = CDec(reader.Value)
                                            Case "col3"
                                                Main_Form.chk_avg3.Checked = True
                                                Main_Form.NumericUpDown3.Value = CDec(reader.Value)
                                            Case "col4"
                                                Main_Form.chk_avg4.Checked = True
                                                Main_Form.NumericUpDown4.Value = CDec(reader.Value)
                                            Case "col5"
                                                Main_Form.chk_avg5.Checked = True
                                                Main_Form.NumericUpDown11.Value = CDec(reader.Value)
                                        End Select
                                    End If
                                    reader.Read()
                                End While

                            ElseIf reader.Name = "sort" Then
                                ' The sort block is read until its closing tag. A priority sets
                                ' sortpr_colN, and an order found at the next step sets the
                                ' column's OrderXml.
                                reader.Read()
                                Do While Not reader.Name = "sort"
                                    If reader.Name = "priority" Then
                                        reader.Read()
                                        While Not reader.Name = "priority"
                                            If (reader.NodeType = XmlNodeType.Text) Then
                                                Select Case column_name
                                                    Case "col1"
                                                        Main_Form.sortpr_col1.Value = CDec(reader.Value)
                                                    Case "col2"
                                                        Main_Form.sortpr_col2.Value = CDec(reader.Value)
                                                    Case "col3"
                                                        Main_Form.sortpr_col3.Value = CDec(reader.Value)
                                                    Case "col4"
                                                        Main_Form.sortpr_col4.Value = CDec(reader.Value)
                                                    Case "col5"
                                                        Main_Form.sortpr_col5.Value = CDec(reader.Value)
                                                End Select
                                            End If
                                            reader.Read()
                                        End While
                                    End If
                                    reader.Read()
                                    If reader.Name = "order" Then
                                        reader.Read()
                                        While Not reader.Name = "order"
                                            If (reader.NodeType = XmlNodeType.Text) Then
                                                Select Case column_name
                                                    Case "col1"
                                                        Main_Form.sortOrder_col1.OrderXml = reader.Value
                                                    Case "col2"
                                                        Main_Form.sortOrder_col2.OrderXml = reader.Value
                                                    Case "col3"
                                                        Main_Form.sortOrder_col3.OrderXml = reader.Value
                                                    Case "col4"
                                                        Main_Form.sortOrder_col4.OrderXml = reader.Value
                                                    Case "col5"
                                                        Main_Form.SortOrder_col5.OrderXml = reader.Value
                                                End Select
                                            End If
                                            reader.Read()
                                        End While
                                    End If
                                Loop
                            End If
                            reader.Read()
                        Loop
                    End If
                    reader.Read()
                Loop
        End Select

    End Sub

    ''' <summary>
    ''' Handles one child of an event. name sets the event's name. show, hide, showsubform,
    ''' hidesubform, setvalue and showdialog go to openElement with the tag as the action kind, and
    ''' other nodes are ignored. The caller feeds it node by node until the event's end tag.
    ''' </summary>
    Sub openEventElements(ByRef mybbevent As bbevent, ByVal reader As XmlTextReader, ByVal formname As String)
        Select Case reader.Name
            Case "name"
                reader.Read()

                While Not reader.Name = "name"
                    If (reader.NodeType = XmlNodeType.Text) Then
                        mybbevent.name = reader.Value
                    End If
                    reader.Read()
                End While
            Case "show"
                FileUtilities.openElement("show", mybbevent, reader, formname)

            Case "hide"
                FileUtilities.openElement("hide", mybbevent, reader, formname)

            Case "showsubform"
                FileUtilities.openElement("showsubform", mybbevent, reader, formname)

            Case "hidesubform"
                FileUtilities.openElement("hidesubform", mybbevent, reader, formname)

            Case "setvalue"
                FileUtilities.openElement("setvalue", mybbevent, reader, formname)

            Case "showdialog"
                FileUtilities.openElement("showdialog", mybbevent, reader, formname)

        End Select


    End Sub

    ''' <summary>
    ''' Reads one action element up to its end tag. Its text is the comma list written by
    ''' generateEventxml: each piece becomes an action through openaction, except for showdialog,
    ''' whose whole text becomes one Show Dialog action. A condition child is HtmlDecoded, parsed by
    ''' bbcondition.Parse, and stored under bbaction.From5to4 of the tag, the same conversion the
    ''' writer applied to its element name. Example: show with text A,B adds two Show actions,
    ''' targeting A and B.
    ''' </summary>
    Sub openElement(ByVal type As String, ByRef mybbevent As bbevent, ByVal reader As XmlTextReader, ByVal formname As String)

        reader.Read()
        'now we are supposed to be in the items list

        While Not reader.Name = type
            If reader.NodeType = XmlNodeType.Text Then

                Dim addstrings As String = reader.Value

                If type = "showdialog" Then
                    Dim ShowDialogAction As bbaction = New bbaction
                    ShowDialogAction.type = "Show Dialog"
                    ShowDialogAction.value = addstrings
                    mybbevent.actions.Add(ShowDialogAction)
                Else
                    ' Split on commas keeps empty pieces. The writer trims its trailing comma, so
                    ' A,B gives exactly two pieces.
                    For Each dt As String In addstrings.Split(",")
                        mybbevent.actions.Add(openaction(dt, type, formname))
                    Next
                End If

            ElseIf reader.Name = "condition" Then
                ' The condition loop reads before it tests, so it stops on the closing condition
                ' tag after taking the text node in between.
                Do
                    reader.Read()
                    If (reader.NodeType = XmlNodeType.Text) Then
                        Dim text As String = System.Web.HttpUtility.HtmlDecode(reader.Value)
                        Dim bt As bbcondition = bbcondition.Parse(text)
                        mybbevent.actiontypescondition.Add(bbaction.From5to4(type), bt)
                    End If

                Loop While reader.Name <> "condition"

            End If
            reader.Read()

        End While


    End Sub

    ''' <summary>
    ''' Turns one piece of an action list into a bbaction of the given kind. Its target is built as
    ''' control_and_type from the piece and the current form name. Show and Hide serve both controls
    ''' and subforms, and the subform kinds only add the controltype Sub Form. A kind outside these
    ''' five returns an action with nothing set.
    ''' </summary>
    Private Function openaction(ByVal addstring As String, ByVal type As String, ByVal formname As String) As bbaction
        Dim addbutton As New bbaction

        addstring.Trim(" ")

        Select Case type
            Case "setvalue"
                addbutton.type = "Set Value"
                ' InStr gives the 1-based position of the first equals sign, which is 6 for
                ' Total=5. Substring(6) then yields the value 5, and Mid with length 5 yields the
                ' target Total. A piece with no equals sign gives InStr 0, so Mid receives a
                ' length of -1 and throws ArgumentException.
                addbutton.value = addstring.Substring(InStr(addstring, "=")) 'in the end we need the unid
                addbutton.targetcontrol = New control_and_type(Mid(addstring, 1, InStr(addstring, "=") - 1), formname)

            Case "showsubform"
                addbutton.type = "Show"
                addbutton.targetcontrol = New control_and_type(addstring, formname)
                addbutton.targetcontrol.controltype = "Sub Form"

            Case "show"
                addbutton.type = "Show"
                addbutton.targetcontrol = New control_and_type(addstring, formname)

            Case "hidesubform"
                addbutton.type = "Hide"
                addbutton.targetcontrol = New control_and_type(addstring, formname)
                addbutton.targetcontrol.controltype = "Sub Form"

            Case "hide"
                addbutton.type = "Hide"
                addbutton.targetcontrol = New control_and_type(addstring, formname)
        End Select

        Return addbutton

    End Function



End Module
