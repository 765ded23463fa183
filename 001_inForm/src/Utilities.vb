' Provides helpers for the main form: a save-time name check, percent-escaping of text, lookup of
' a child control by name, and three routines that send or receive data through USBClient.exe in
' the startup folder. Each USB routine makes the startup folder the current directory, runs the
' client hidden and without the shell, blocks until it exits and passes the exit code to
' ShowProcessResult. datausb copies or moves the CSV so that the client only ever sees a bare file
' name in that folder. The validatetextbox class is a text box that clears its hint on focus,
' strips angle brackets and turns pink when empty or all spaces.
Imports System.Windows.Forms
Imports Microsoft.Win32
Imports System.IO
Imports System.Drawing.Printing


Module Utilities
    ''' <summary>
    ''' Reads the name box on Main_Form directly and returns False only after showing a message, so
    ''' a caller can just abort the save.
    ''' </summary>
    Public Function vaidateb4save() As Boolean
        ' Only the name box's exact hint or empty text blocks the save; a name made of spaces
        ' passes.
        If Main_Form.txt_formname2.Text = "Enter Application Name Here" Or Main_Form.txt_formname2.Text = "" Then
            MsgBox("You must first enter a form name to save the form!")
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Declares the ANSI shell32 entry that opens a file by verb; SW_SHOWNORMAL is the nShowCmd
    ''' value for a normally shown window.
    ''' </summary>
    Public Declare Function ShellExecute Lib "shell32.dll" Alias "ShellExecuteA" (ByVal hwnd As Integer, ByVal lpOperation As String, ByVal lpFile As String, ByVal lpParameters As String, ByVal lpDirectory As String, ByVal nShowCmd As Integer) As Integer
    Public Const SW_SHOWNORMAL As Short = 1

#Region "Additional Utility Functions"
    ''' <summary>
    ''' Escapes control characters, characters above "~" and "&amp;" as "%" plus two hex digits. For
    ''' example, "&amp;" (Asc 38) becomes "%26", and a tab (Asc 9) gives Hex "9", padded to "009"
    ''' and cut to "09", so "%09".
    ''' </summary>
    Public Function ReplaceSpecialCharacters(ByVal txt As String) As String
        Dim chr As String, ii As Short
        Dim newtxt As String = "", lngLen As Short

        ' get length of column
        lngLen = Len(txt)

        ' parse out data character by character
        For ii = 1 To lngLen
            chr = Mid(txt, ii, 1)

            ' if characters need replacing substitute them here:
            If chr < " " Or chr > "~" Or chr = "&" Then
                chr = Right$("00" & Hex(Asc(chr)), 2)
                newtxt = newtxt & "%" & chr
            Else
                newtxt = newtxt & chr
            End If
        Next ii
        Return newtxt

    End Function

    ''' <summary>
    ''' Searches only the direct children of the given control and returns the first name match, or
    ''' Nothing. There is no return type, so the result is an Object.
    ''' </summary>
    Public Function FindControl(ByVal control As Control, ByVal name As String)
        For Each found As Control In control.Controls
            If (found.Name = name) Then
                Return found
            End If
        Next
        Return Nothing
    End Function

    Public Sub datausb(ByVal command As String, ByVal filenamewithpath As String, ByVal password As String)
        System.Environment.CurrentDirectory = Application.StartupPath
        ' The Process object starts and stops a process on the system
        Dim objProcess As Process

        ' ProcessStartInfo specifies a set of values used when starting a process
        Dim procStart As New ProcessStartInfo
        procStart.CreateNoWindow = True
        procStart.UseShellExecute = False

        ' The client is started by a full path, but its file argument is a bare name, so it
        ' depends on the current directory set above.
        procStart.FileName = Application.StartupPath & "\USBClient.exe"

        Dim i As Integer

        Dim filenamenode As String = Path.GetFileName(filenamewithpath)
        Dim filenamequoted As String = """" & filenamenode & """"
        Dim ffolder As String = Path.GetDirectoryName(filenamewithpath)

        ' For sendCSV, a file outside the startup folder is first copied in, overwriting any copy
        ' there. For example, "C:\data\x.csv" is copied to "<startup>\x.csv", and the client gets
        ' sendCSV "x.csv" password.
        If command = "sendCSV" Then
            If Not String.IsNullOrEmpty(ffolder) And ffolder <> Application.StartupPath Then
                File.Copy(filenamewithpath, Application.StartupPath & "\" & filenamenode, True)
            End If
        End If

        ' The arguments passed to USBClient.exe that tell it what to do, and what
        ' CSV file to operate on.
        procStart.Arguments = String.Format("{0} {1} {2}", command, filenamequoted, password)

        ' Start the process which sidechannels with the desktop manager
        objProcess = Process.Start(procStart)
        objProcess.WaitForExit()

        ' -1 is the fallback value, and ShowProcessResult reports it as a frozen connection.
        i = -1
        If objProcess.HasExited Then
            i = objProcess.ExitCode
        End If
        ' A successful receiveCSV leaves the file in the startup folder, so it is moved to the
        ' requested path. Any existing target is deleted first because File.Move will not
        ' overwrite.
        If i = 0 And command = "receiveCSV" Then
            If Not String.IsNullOrEmpty(ffolder) And ffolder <> Application.StartupPath Then
                If File.Exists(filenamewithpath) Then
                    File.Delete(filenamewithpath)
                End If
                File.Move(Application.StartupPath & "\" & filenamenode, filenamewithpath)
            End If
        End If

        ShowProcessResult(i, command)

        objProcess.Dispose()
        objProcess = Nothing
    End Sub
    Public Sub sendlookupusb()
        Environment.CurrentDirectory = Application.StartupPath
        Dim usbpwd As String = Main_Form.txt_usbpwd.Text
        Dim lookupfiles As New List(Of String)
        Dim filename As String = ""

        ' Writes each lookup table that has at least one column to a CSV in the emailforms folder,
        ' named after the table. Tables with no columns are skipped and never sent.
        If Main_Form.lookuptablecoll.Count > 0 Then
            For Each lookuptable As LookupTable In Main_Form.lookuptablecoll
                If lookuptable.Table.Columns.Count > 0 Then
                    filename = Application.StartupPath & "\emailforms\" & "x-rimdevice_" & lookuptable.Name & ".csv"
                    Dim sw2 As New StreamWriter(filename)
                    ' Write the Datatable to CSV
                    FileUtilitiesEx.ProduceCSV(lookuptable.Table, sw2, True)
                    sw2.Close()

                    If filename.Length > 0 Then
                        lookupfiles.Add(filename)
                    End If
                End If
            Next
        End If

        ' Sends each file in its own client run, so the user sees one result message per table. A
        ' success for sendLookup shows no message.
        For Each element As String In lookupfiles
            ' The Process object starts and stops a process on the system
            Dim objProcess2 As Process
            filename = element
            ' ProcessStartInfo specifies a set of values used when starting a process
            Dim procStart As New ProcessStartInfo
            procStart.CreateNoWindow = True
            procStart.UseShellExecute = False
            procStart.FileName = Application.StartupPath & "\USBClient.exe"
            procStart.Arguments = "sendLookup" & " " & """" & filename & """" & " " & usbpwd

            ' Start the process which sidechannels with the desktop manager
            objProcess2 = Process.Start(procStart)

            Dim i As Integer

            objProcess2.WaitForExit()

            i = -1
            If objProcess2.HasExited Then
                i = objProcess2.ExitCode
            End If
            ShowProcessResult(i, "sendLookup")

            objProcess2.Dispose()
            objProcess2 = Nothing
        Next


    End Sub
    Public Sub sendformusb()
        Environment.CurrentDirectory = Application.StartupPath
        ' The Process object starts and stops a process on the system
        Dim objProcess As Process

        Dim usbpwd As String = Main_Form.txt_usbpwd.Text

        ' The name uses only the current millisecond (0 to 999), for example "usbloader417.xml ".
        ' A leftover file with the same name is overwritten by StreamWriter.
        Dim xmlfile As String = CStr(DateTime.Now.Millisecond)

        ' ProcessStartInfo specifies a set of values used when starting a process
        Dim procStart As New ProcessStartInfo
        procStart.CreateNoWindow = True
        procStart.UseShellExecute = False
        procStart.FileName = Application.StartupPath & "\USBClient.exe"

        Dim i As Integer

        Dim xmlfilename As String = "usbloader" & xmlfile & ".xml "

        ' A "STOP" result from generateformxml ends the routine before any file is written or the
        ' client is started.
        If FileUtilities.generateformxml("") = "STOP" Then
            Exit Sub
        End If

        Dim x As String = FileUtilities.generateformxml("")

        ' The trailing space only separates the name from the password on the command line.
        Dim filePath As String = Application.StartupPath & "\" & Trim(xmlfilename)
        Dim sw2 As New StreamWriter(filePath)
        sw2.WriteLine(x)
        sw2.Close()
        sw2.Dispose()

        ' The name is unquoted and carries no folder, so the client finds it through the current
        ' directory set at the start.
        procStart.Arguments = "sendXML" & " " & xmlfilename & usbpwd

        ' Start the process which sidechannels with the desktop manager
        objProcess = Process.Start(procStart)

        objProcess.WaitForExit()

        i = -1
        If objProcess.HasExited Then
            i = objProcess.ExitCode
        End If

        ShowProcessResult(i, "sendXML")

        objProcess.Dispose()
        objProcess = Nothing

    End Sub

    ''' <summary>
    ''' Only codes 0, 1, 2 and -1 produce a message, and code 0 only for receiveCSV, sendXML and
    ''' sendCSV. Any other code shows nothing.
    ''' </summary>
    Private Sub ShowProcessResult(ByVal procEC As Integer, ByVal processtype As String)
        Select Case CStr(procEC)
            Case 0
                If processtype = "receiveCSV" Then
                    MsgBox("Records downloaded successfully from device!")
                ElseIf processtype = "sendXML" Then
                    MsgBox("The form should now be on your device.  If the form does not appear, please send the .mff file to support@dortevexsystems.com")
                ElseIf processtype = "sendCSV" Then
                    MsgBox("Records uploaded successfully to device!")

                End If
            Case 1
                MsgBox("There was an issue communicating with the device. Please check your USB connection.")

            Case 2
                MsgBox("Either your device password is incorrect, there is a problem with your USB adaptor, or you do not have the RIM Desktop Manager Installed on your PC!")

            Case -1
                MsgBox("The USB Connection is frozen")
        End Select
    End Sub
#End Region

End Module

''' <summary>
''' Text box that marks empty or blank input with a pink background and clears a given hint string
''' when it gets focus.
''' </summary>
Public Class validatetextbox
    Inherits TextBox
    ''' <summary>
    ''' Hint text that counts as no entry; it is cleared on focus.
    ''' </summary>
    Private myentrystring As String

    Public Sub New(ByVal instring As String, ByVal left As Integer, _
        ByVal top As Integer, ByVal width As Integer, ByVal height As Integer)

        myentrystring = instring
        Me.Left = left
        Me.Top = top
        Me.Width = width
        Me.Height = height
    End Sub

    ''' <summary>
    ''' The text is cleared only when it exactly equals the stored hint, so text the user has typed
    ''' is kept.
    ''' </summary>
    Private Sub validatetextbox_GotFocus(ByVal sender As Object, _
        ByVal e As System.EventArgs) Handles Me.GotFocus

        ' If this value currently is not an allowable one, clear it.
        If Me.Text = myentrystring Then Me.Clear()



    End Sub

    Private Sub validatetextbox_LostFocus(ByVal sender As Object, _
        ByVal e As System.EventArgs) Handles Me.LostFocus

        If Me.Text = "" Then
            Me.BackColor = Color.LightPink
        End If

    End Sub

    Private Sub validatetextbox_TextChanged(ByVal sender As Object, _
        ByVal e As System.EventArgs) Handles Me.TextChanged

        If Me.Text <> "" Then
            ' see if there are evil characters in the water
            If InStr(Me.Text, "<") > 0 <> 0 Or _
                InStr(Me.Text, ">") Then
                ' Removing the brackets assigns Text, which raises TextChanged again. That second
                ' pass finds no brackets and only sets the colour.
                MsgBox("The following characters are illegal: < >")
                Me.Text = Replace(Me.Text, "<", "")
                Me.Text = Replace(Me.Text, ">", "")
            End If
            If allspaces(Text) Then
                Me.BackColor = Color.LightPink
            Else
                Me.BackColor = Color.White
            End If

        Else
            Me.BackColor = Color.LightPink
        End If

    End Sub

    ''' <summary>
    ''' Returns True for an empty string because the loop never runs. For example, "   " gives True
    ''' and "a " gives False.
    ''' </summary>
    Public Shared Function allspaces(ByVal instring As String) As Boolean
        For i As Integer = 0 To instring.Length - 1
            If instring(i) <> " "c Then
                Return False
            End If
        Next

        Return True
    End Function

End Class
