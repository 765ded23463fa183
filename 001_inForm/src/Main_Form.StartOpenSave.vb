' Handles start-up, file open and save, and the designer's table events for the main form. Load
' sets up the property panels and device profiles and queues the email settings load. Shown then
' forces en-US culture and, when a file is passed on the command line, opens it and with
' /SaveClose also saves it and exits. Each table cell's Tag holds its panel_combobox, and the
' select, resize and drag handlers keep that object, current_bbcontrol and selected_bbcontrol in
' step. After any open, LoadFile re-renders the screens, controls, list columns and event combos.
Imports SplitterTable
Imports System.Xml
Imports System.IO
Imports System.IO.Compression
Imports System.Threading

Partial Public Class Main_Form
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The control in the table's selected cell takes priority over the argument, which is used
    ''' only when that cell's Tag is Nothing. selected_bbcontrol is not the panel itself but a new
    ''' object that the factory builds from the panel's bbtype.
    ''' </summary>
    Sub set_bbcontrol(ByRef mycontrol As panel_combobox)
        If mycontrol Is Nothing Then
            ' CellSelected(Nothing) hides the panels and clears the selection and both control
            ' fields. It does not call back here, so the two methods do not loop.
            CellSelected(Nothing)
        Else

            current_bbcontrol = Table1.SelectedCell.Tag

            If IsNothing(current_bbcontrol) Then
                current_bbcontrol = mycontrol
            End If
            selected_bbcontrol = bbcontrolFactory.CreateBBControl(current_bbcontrol.bbtype)
        End If
    End Sub



    ''' <summary>
    ''' Matches by prefix and is case-sensitive, so "/SaveClose" also matches "/SaveCloseNow" but
    ''' not "/saveclose".
    ''' </summary>
    Private Function IsOption(ByVal opt As String)
        For Each s As String In My.Application.CommandLineArgs
            If s.StartsWith(opt) Then
                Return True
            End If
        Next
        Return False
    End Function
    ''' <summary>
    ''' Returns Nothing when no argument starts with opt. Only the first matching argument is used.
    ''' </summary>
    Private Function GetOptionValue(ByVal opt As String)
        For Each s As String In My.Application.CommandLineArgs
            If s.StartsWith(opt) Then
                ' Returns all that follows the first colon. For example,
                ' "/SaveFileName:C:\forms\out.mff" gives "C:\forms\out.mff".
                Return s.Substring(s.IndexOf(":") + 1)
            End If
        Next
        Return Nothing
    End Function
    Private Function IsSaveClose()
        Return IsOption("/SaveClose")
    End Function
    ''' <summary>
    ''' The fallback reads the first argument, and it is reached only from the Shown handler after
    ''' GetFile2Open has found at least one argument.
    ''' </summary>
    Private Function GetFile2Save()
        If IsOption("/SaveFileName:") Then
            Return GetOptionValue("/SaveFileName:")
        Else
            ' With no /SaveFileName option, or one with no colon and so no name, the output name
            ' is the input name with "save" appended. For example, "form.mff" becomes
            ' "form.mffsave".
            Return My.Application.CommandLineArgs.Item(0) & "save"
        End If
    End Function
    ''' <summary>
    ''' The first command-line argument is taken as the file to open. Nothing here makes the Shown
    ''' handler skip opening entirely.
    ''' </summary>
    Private Function GetFile2Open()
        If My.Application.CommandLineArgs.Count >= 1 Then
            Return My.Application.CommandLineArgs.Item(0)
        Else
            Return Nothing
        End If
    End Function
    ''' <summary>
    ''' Forces en-US culture on the UI thread so numbers and dates format and parse the same on
    ''' every machine, whatever the Windows locale. It runs once the form is shown, after
    ''' Form1_Load has set up the profiles and combos that opening a file needs.
    ''' </summary>
    Private Sub SplashScreen1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Dim ic As New Globalization.CultureInfo("en-US")
        System.Threading.Thread.CurrentThread.CurrentCulture = ic
        ' The UI culture gets its own clone, so the two thread properties do not share one
        ' CultureInfo instance.
        System.Threading.Thread.CurrentThread.CurrentUICulture = CType(ic.Clone(), Globalization.CultureInfo)

        If (GetFile2Open() IsNot Nothing) Then

            ' Passing the file name makes LoadFile skip the open dialog.
            LoadFile(True, CStr(GetFile2Open()))
            If IsSaveClose() Then
                loadedfirsttime = True
                ' Application.Exit runs whether savetofile returned True or False.
                savetofile(GetFile2Save())
                Application.Exit()
            Else
            End If


        Else

        End If
    End Sub

    ''' <summary>
    ''' Runs before Shown, so the profiles and combos exist before a command-line file is opened.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ListBoxOptions.HorizontalScrollbar = True
        ' loadedfirsttime True means opendialog will not ask to save first.
        loadedfirsttime = True
        ToolStripButton5.Enabled = False
        CloseToolStripMenuItem1.Enabled = False

        TabControl1.Visible = False

        ' "-None-" goes into each event combo as both an item and the shown text, so "no event" is
        ' a real choice before any events load.
        combo_uncheck_event.Items.Add("-None-")
        combo_events.Items.Add("-None-")
        Combo_Event.Items.Add("-None-")

        combo_uncheck_event.Text = "-None-"
        combo_events.Text = "-None-"
        Combo_Event.Text = "-None-"

        ' The list-column caption boxes stay disabled until their column combo gets a value. The
        ' listcolumnN_render methods switch them on.
        txt_listcol1.Enabled = False
        txt_listcol2.Enabled = False
        txt_listcol3.Enabled = False
        txt_listcol4.Enabled = False
        txt_listcol5.Enabled = False
        Dim bbr As New bbradio
        form_optiongroups.ListBox1.Items.Add(bbr)
        txt_submitemail.Enabled = False
        chk_ccprompt.Enabled = False
        GroupBox10.Enabled = False
        chk_submitonsave.Enabled = False
        combo_options.Items.Add("")
        ' InitProfiles ends by selecting index 0, which raises
        ' cb_DeviceChoise_SelectedIndexChanged and activates the first profile.
        InitProfiles()
        LoadSlowResourcesInBackground()
    End Sub

    Private Sub LoadSlowResourcesInBackground()
        ' The worker thread only posts the call with BeginInvoke and waits for it, so loadsettings
        ' still runs on the UI thread (Mono's Invoke would run it on the worker). It waits until
        ' the UI thread pumps messages, which is after Load returns.
        Dim t As New System.Threading.Thread(AddressOf ActionInvoker)
        t.Start(New Action(AddressOf LoadSlowResourcesSafe))
    End Sub

    ''' <summary>
    ''' BeginInvoke queues the action on the form's message loop, and EndInvoke blocks this worker
    ''' thread until the UI thread has run it.
    ''' </summary>
    Private Sub ActionInvoker(ByVal act As Action)
        Me.EndInvoke(Me.BeginInvoke(act))
    End Sub

    Private Sub LoadSlowResourcesSafe()
        EmailUtilities.loadsettings()
    End Sub


    ''' <summary>
    ''' hideall runs first, so render only has to show the panels for the newly selected control.
    ''' </summary>
    Private Sub CellSelected(ByVal cell As SplitterTable.TableCell) Handles Table1.CellSelected

        hideall()
        If cell IsNot Nothing Then
            ' An empty cell clears both control fields and repaints. A Nothing cell also clears
            ' the table's own selection.
            If cell.Tag IsNot Nothing Then
                Dim mycontrol As panel_combobox = CType(cell.Tag, panel_combobox)
                set_bbcontrol(mycontrol)
                mycontrol.render()
            Else
                current_bbcontrol = Nothing
                selected_bbcontrol = Nothing
                Table1.SelectedCell.Refresh()
                Table1.Refresh()
            End If
        Else
            Table1.SelectedCell = Nothing
            current_bbcontrol = Nothing
            selected_bbcontrol = Nothing
        End If

    End Sub
    ''' <summary>
    ''' ApplyWidth gets the width change, not the new width.
    ''' </summary>
    Private Sub CellResized(ByVal cell As SplitterTable.TableCell, ByVal deltaX As Integer) Handles Table1.CellResized
        If cell IsNot Nothing Then
            If Not cell.Tag Is Nothing Then
                Dim mypanel_combobox As panel_combobox = CType(cell.Tag, panel_combobox)
                mypanel_combobox.ApplyWidth(deltaX)
                ' Pictures store their height as a percentage of cell width, so a width change
                ' also needs the height recomputed.
                If cell.Control.Tag = "Picture" Then
                    mypanel_combobox.Refreshbbheight()
                End If

            End If
            ' VFixer is recomputed from the cell's new right border even when the cell holds no
            ' control.
            Dim widthChangedToBorder As Integer = Table1.getcellrightBorder(cell)


            Table1.VFixer = Table1.IsInzone(widthChangedToBorder)
        End If
    End Sub

    ''' <summary>
    ''' A Nothing sourceTag means a new control dropped from the toolbox. Otherwise an existing
    ''' panel_combobox is being moved and keeps its type, name and default value.
    ''' </summary>
    Private Sub CellDraged(ByVal cell As SplitterTable.TableCell, ByVal sourceTag As Object) Handles Table1.CellDraged
        Dim pco As panel_combobox
        If sourceTag Is Nothing Then
            pco = New panel_combobox
        Else
            pco = DirectCast(sourceTag, panel_combobox)
        End If

        ' The cell and its panel_combobox point at each other. Other handlers reach the panel
        ' through cell.Tag.
        cell.Tag = pco
        pco.Cell = cell

        If sourceTag Is Nothing Then
            ' Maps the control's class name to the designer's type name. A class name not listed
            ' stays unchanged as bbtype.
            Dim itemtype As String = cell.Control.GetType().Name
            Dim itemprefix As String = ""
            Select Case itemtype
                Case "Label"
                    itemtype = "Text Label"
                Case "TextBox"
                    itemtype = "Text Box"
                Case "Numberbox"
                    itemtype = "Number Box"
                Case "CheckBox"
                    itemtype = "Check Box"
                Case "RadioButton"
                    itemtype = "Radio Button"
                Case "Button"
                    itemtype = "Button"
                Case "DateControl"
                    itemtype = "Date"
                Case "Time"
                    itemtype = "Time"
                Case "LineControl"
                    itemtype = "Horizontal Line"
                Case "ComboBox"
                    itemtype = "Select Box"
                Case "HSpacer"
                    itemtype = "Horizontal Spacer"
                Case "VSpacer"
                    itemtype = "Vertical Spacer"
                Case "LinkLabel"
                    itemtype = "Text Link"
                Case "Picture"
                    itemtype = "Picture"
                    ' Height as a percentage of cell width. A 150-pixel-high picture in a
                    ' 300-pixel-wide cell gives bbheight = 150 / 300 * 100 = 50.
                    pco.bbheight = (CDbl(cell.Control.Height) / CDbl(cell.Width)) * 100
                Case "Location"
                    itemtype = "Location"
                Case "VoiceNote"
                    itemtype = "Voice Note"
            End Select
            pco.bbtype = itemtype
            ' The generated name is also set on the dropped control, so the two names match.
            pco.bbname = cNameIndexes.GetNewName(itemtype)
            cell.Control.Name = pco.bbname
            pco.bbdefaultvalue = cell.Control.Text
        End If

        ' The active device profile's formatting is applied to new and moved cells alike.
        If Not ActiveProfile Is Nothing Then
            ActiveProfile.ApplyToCell(cell)
        End If

        ' arrayx holds the row index and arrayy the column index.
        pco.arrayx = cell.RowIndex
        pco.arrayy = cell.ColIndex


        Table1.HasStructuralChanges = True
    End Sub

    ''' <summary>
    ''' Clearing ProfileList and ht first lets this run more than once. Hashtable.Add throws on a
    ''' repeated key, so each DeviceType must be unique.
    ''' </summary>
    Public Sub InitProfiles()
        ProfileList.Clear()
        ProfileList.Add(New Profile() With {.DeviceType = "All BlackBerry Devices (Generic)"})
        ProfileList.Add(New BlackBerryProfile() With {.DeviceType = "BlackBerry Storm"})
        ProfileList.Add(New BlackBerryProfile() With {.DeviceType = "BlackBerry Bold"})
        ProfileList.Add(New BlackBerryProfile() With {.DeviceType = "BlackBerry Curve (8300 Series)"})
        ProfileList.Add(New BlackBerryPearlProfile() With {.DeviceType = "BlackBerry Pearl"})
        ProfileList.Add(New Profile() With {.DeviceType = "BlackBerry 8800 Series"})
        ProfileList.Add(New Profile() With {.DeviceType = "BlackBerry 8700 Series"})
        ProfileList.Add(New Profile() With {.DeviceType = "BlackBerry 7130 Series"})
        ProfileList.Add(New Profile() With {.DeviceType = "BlackBerry 7100 Series"})
        ProfileList.Add(New Profile() With {.DeviceType = "BlackBerry 7200 Series"})
        ProfileList.Add(New Profile() With {.DeviceType = "BlackBerry 7250"})

        ht.Clear()
        ' Items.Clear resets SelectedIndex to -1, so setting it to 0 below always raises
        ' SelectedIndexChanged. The combo items follow ProfileList order, so index 0 is the
        ' generic profile.
        cb_DeviceChoise.Items.Clear()
        Dim p As Profile
        For Each p In ProfileList
            ht.Add(p.DeviceType, p)
            cb_DeviceChoise.Items.Add(p.DeviceType)
        Next
        cb_DeviceChoise.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Applies the profile to every table, then records it as ActiveProfile for later drags.
    ''' </summary>
    Private Sub ActivateProfile(ByVal p As Profile)

        For Each t As Table In Tables.Values
            p.AplyProfile(t)
        Next

        ActiveProfile = p
    End Sub

    Private Sub cb_DeviceChoise_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_DeviceChoise.SelectedIndexChanged

        ' -1 occurs while the items are cleared in InitProfiles, and there is no profile to apply
        ' then.
        If cb_DeviceChoise.SelectedIndex = -1 Then
            Return
        End If

        ' Prompts only outside file loading, after an earlier choice exists and when the index
        ' really changed. For example, with 2 chosen and 4 picked, "No" sets the index back to 2.
        ' That re-enters this handler with an equal index, skips the prompt, and applies profile 2
        ' again.
        If (Not inFormNameBox.fileload_mode And DeviceChoise_OldSelectedIndex IsNot Nothing) And (cb_DeviceChoise.SelectedIndex <> DeviceChoise_OldSelectedIndex) Then
            If MsgBox("If you choose the different device, the form will be resized and the formatting will be changed. " & vbCrLf & _
                      "In addition, if you have additional columns that are not in the new device profile they will be deleted. " & vbCrLf & _
                      "Do you want to continue?", MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation) = MsgBoxResult.No Then
                cb_DeviceChoise.SelectedIndex = DeviceChoise_OldSelectedIndex


                Return
            Else


            End If

        End If

        DeviceChoise_OldSelectedIndex = cb_DeviceChoise.SelectedIndex
        Table1.Visible = True
        MyToolBox1.Visible = True

        Dim p As Profile
        ' Profiles are looked up by their shown text, which InitProfiles also uses as the ht key.
        p = DirectCast(ht(cb_DeviceChoise.SelectedItem.ToString()), Profile)


        If p IsNot Nothing Then
            ActivateProfile(p)
        End If
    End Sub
    ''' <summary>
    ''' Hides every property-panel part and clears the group title. The panel's render method then
    ''' shows just what the selected control type needs.
    ''' </summary>
    Public Sub hideall()
        txt_value.Visible = False
        Label12.Visible = False
        group_events.Visible = False
        group_label.Visible = False
        group_default.Visible = False
        group_Properties.Visible = False
        group_options.Visible = False
        txt_control_name.Visible = False
        lbl_name.Visible = False
        date_time_value.Visible = False
        chk_usecurrent.Visible = False
        Label_height_reserve.Visible = False
        txt_length.Visible = False
        lbl_decimals.Visible = False
        txt_decimals.Visible = False
        lbl_onenter.Visible = False
        chk_selected.Visible = False
        chk_usecurrent.Visible = False
        chk_selected.Visible = False
        lbl_len.Visible = False
        txt_heightval.Visible = False

        txt_Delay.Visible = False
        Label_Delay.Visible = False
        Label_height_reserve.Visible = False
        chk_required.Visible = False

        lbl_oncheck.Visible = False
        lbl_uncheck_event.Visible = False
        combo_uncheck_event.Visible = False
        chk_uselast.Visible = False

        group_option.Visible = False

        Control_Group.Text = ""
        group_lkptblbind.Visible = False

    End Sub
    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click
        savedialog()
    End Sub
    ''' <summary>
    ''' loadedfirsttime False leads to a save prompt. Cancel still calls LoadFile(False), which
    ''' opens nothing but refreshes the current form. Cancelling the save dialog after "Yes" still
    ''' goes on to open.
    ''' </summary>
    Private Sub opendialog()


        If Not (loadedfirsttime) Then

            Select Case MsgBox("Would you like to save your current application before opening a new one?", MsgBoxStyle.YesNoCancel)
                Case MsgBoxResult.No

                Case MsgBoxResult.Yes
                    savedialog()
                Case MsgBoxResult.Cancel
                    LoadFile(False)
                    Return

            End Select
        End If
        LoadFile(True)
    End Sub
    ''' <summary>
    ''' OKResult False skips opening and only refreshes. With no File, a cancelled dialog also
    ''' leaves the form as it is. With a File, savefilepath is not changed.
    ''' </summary>
    Public Sub LoadFile(ByVal OKResult As Boolean, Optional ByVal File As String = Nothing)
        If OKResult Then
            If File Is Nothing Then
                OpenFileDialog_Mff.InitialDirectory = Application.StartupPath & "\My Forms"

                OpenFileDialog_Mff.FileName = "Please Choose A File"
                If OpenFileDialog_Mff.ShowDialog() = DialogResult.OK Then

                    loadedfirsttime = True
                    TabControl1.Visible = True

                    ' initializenew clears the current form before openfile reads the new one into
                    ' it.
                    initializenew()
                    savefilepath = OpenFileDialog_Mff.FileName

                    openfile(OpenFileDialog_Mff.FileName)
                End If
            Else
                loadedfirsttime = True
                initializenew()


                loadedfirsttime = True
                openfile(File)
            End If
        End If
        ' Selects each screen from last to first, leaving index 0 selected. With no screens the
        ' loop does nothing.
        For i = cb_Screens.Items.Count - 1 To 0 Step -1
            cb_Screens.SelectedIndex = i
        Next
        ' Every child of controlpanel is cast to panel_combobox, so each one must be of that type.
        For i = 0 To controlpanel.Controls.Count - 1


            Dim htmp As panel_combobox
            htmp = DirectCast(controlpanel.Controls.Item(i), panel_combobox)
            htmp.rerender()

        Next
        listcolumn1_render()
        listcolumn2_render()
        listcolumn3_render()
        listcolumn4_render()
        listcolumn5_render()

        Events_Management.RefreshEventCombos()

        ' Clears the selection, so no stale property panel stays shown after loading.
        set_bbcontrol(Nothing)

        ListBoxLkpTbls.DataSource = Lookuptablebinds
        ' ResetBindings(True) tells the bound list box that both the items and their metadata may
        ' have changed.
        Lookuptablebinds.ResetBindings(True)
    End Sub

    Public Sub initialize_main_form()
        CheckBox9.Checked = False
        txt_submitemail.Enabled = False
    End Sub
    Public Sub savedialog()

        ' Nothing is saved, and no dialog opens, unless vaidateb4save passes.
        If vaidateb4save() Then

            Dim savefolder As String = Application.StartupPath & "\My Forms"
            If Not My.Computer.FileSystem.DirectoryExists(savefolder) Then
                My.Computer.FileSystem.CreateDirectory(savefolder)
            End If
            SaveFileDialog_Mff.InitialDirectory = savefolder
            ' The dialog is pre-filled with the last opened or saved path, or otherwise with the
            ' form name.
            If Not savefilepath = "" Then
                SaveFileDialog_Mff.FileName = savefilepath
            Else
                SaveFileDialog_Mff.FileName = txt_formname2.Text
            End If
            If SaveFileDialog_Mff.ShowDialog() = DialogResult.OK Then

                ' savefilepath takes the chosen name before the save result is known.
                savefilepath = SaveFileDialog_Mff.FileName
                If savetofile(SaveFileDialog_Mff.FileName()) Then
                    MsgBox("Your File was Sucessfully Saved.", MsgBoxStyle.Information)
                End If
            End If
        End If
    End Sub
    Friend Function savetofile(ByVal filepath As String) As Boolean
        ' Manual and command-line saves both go through here and always include lookup tables with
        ' data and schema. False means the save failed and the file was left as it was.
        Return Saveappxml(filepath, IncludeLookuptables.DataAndSchema)

    End Function

    ''' <summary>
    ''' The column list is rebuilt on each focus, so it reflects the table's current controls.
    ''' </summary>
    Private Sub combo_listcol1_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combo_listcol1.GotFocus
        loadlistcolumns(combo_listcol1)
    End Sub
    ''' <summary>
    ''' Replacing the typed key with a null character discards it, so in all five column combos only
    ''' list items can be chosen.
    ''' </summary>
    Private Sub combo_listcol1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles combo_listcol4.KeyPress, combo_listcol3.KeyPress, Combo_listcol2.KeyPress, combo_listcol1.KeyPress, combo_listcol5.KeyPress
        e.KeyChar = vbNullChar
    End Sub
    Private Sub combo_listcol1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combo_listcol1.SelectedIndexChanged
        listcolumn1_render()
    End Sub


    ''' <summary>
    ''' A chosen column enables its caption, and the caption defaults to the control name only when
    ''' empty. Sum, average and the two number spinners are enabled only for a Number Box. Clearing
    ''' the column clears and disables them all.
    ''' </summary>
    Private Sub listcolumn1_render()
        If combo_listcol1.Text <> "" Then
            txt_listcol1.Enabled = True
            If txt_listcol1.Text = "" Then
                txt_listcol1.Text = combo_listcol1.Text
            End If

            If findcontroltypebyname(combo_listcol1.Text) = "Number Box" Then
                Chk_sum1.Enabled = True
                chk_avg1.Enabled = True
                NumericUpDown1.Enabled = True
                NumericUpDown8.Enabled = True

            Else
                Chk_sum1.Enabled = False
                chk_avg1.Enabled = False
                NumericUpDown1.Enabled = False
                NumericUpDown8.Enabled = False

            End If
        Else
            txt_listcol1.Enabled = False
            txt_listcol1.Text = ""
            Chk_sum1.Enabled = False
            chk_avg1.Enabled = False
            NumericUpDown1.Enabled = False
            NumericUpDown8.Enabled = False

        End If
    End Sub

    ''' <summary>
    ''' Lists "" for no column and "$PRIMARY", then each data-entry control found in the grid, then
    ''' each option group by its ToString text.
    ''' </summary>
    Private Sub loadlistcolumns(ByVal myobject As ComboBox)
        myobject.Items.Clear()
        myobject.Items.Add("")

        myobject.Items.Add("$PRIMARY")
        Dim newcont As Control
        Dim newcont2 As New panel_combobox

        ' Walks every row and column. Only cells with a control and a type from the list below are
        ' offered.
        For i = 0 To Table1.RowsCount - 1
            For j = 0 To Table1.ColsCount - 1
                Dim cell As SplitterTable.TableCell = Table1.GetCell(i, j)
                If Not cell Is Nothing Then
                    newcont = cell.Control
                    If Not IsNothing(newcont) Then
                        newcont2 = CType(cell.Tag, panel_combobox)
                        If newcont2.bbtype = "Text Box" Or newcont2.bbtype = "Number Box" Or newcont2.bbtype = "Select Box" Or newcont2.bbtype = "Date" Or newcont2.bbtype = "Time" Or newcont2.bbtype = "Check Box" Then
                            myobject.Items.Add(newcont2.bbname)
                        End If
                    End If
                End If
                ' Reset on each cell, so a cell without a control never reuses the previous cell's
                ' panel.
                newcont2 = Nothing
            Next

        Next
        For Each optionselected As Object In form_optiongroups.ListBox1.Items
            If Not optionselected.ToString Is Nothing Then
                myobject.Items.Add(optionselected.ToString)
            End If
        Next

    End Sub

    Private Sub Combo_listcol2_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo_listcol2.GotFocus
        loadlistcolumns(Combo_listcol2)


    End Sub
    Public Sub Combo_listcol2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo_listcol2.SelectedIndexChanged
        listcolumn2_render()


    End Sub
    ''' <summary>
    ''' Same rules as listcolumn1_render, applied to the second column's own controls.
    ''' </summary>
    Private Sub listcolumn2_render()
        If Combo_listcol2.Text <> "" Then
            txt_listcol2.Enabled = True
            If txt_listcol2.Text = "" Then
                txt_listcol2.Text = Combo_listcol2.Text
            End If

            If findcontroltypebyname(Combo_listcol2.Text) = "Number Box" Then
                chk_sum2.Enabled = True
                chk_avg2.Enabled = True
                NumericUpDown7.Enabled = True
                NumericUpDown2.Enabled = True
            Else
                chk_sum2.Enabled = False
                chk_avg2.Enabled = False
                NumericUpDown7.Enabled = False
                NumericUpDown2.Enabled = False
            End If
        Else
            txt_listcol2.Enabled = False
            txt_listcol2.Text = ""
            chk_sum2.Enabled = False
            chk_avg2.Enabled = False
            NumericUpDown7.Enabled = False
            NumericUpDown2.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Refilled on focus like the other column combos.
    ''' </summary>
    Private Sub combo_listcol3_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combo_listcol3.GotFocus
        loadlistcolumns(combo_listcol3)
    End Sub
    ''' <summary>
    ''' Re-renders the third column whenever its selection changes.
    ''' </summary>
    Private Sub combo_listcol3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combo_listcol3.SelectedIndexChanged
        listcolumn3_render()
    End Sub

End Class
