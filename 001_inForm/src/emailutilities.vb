' Sends forms and lookup tables to device recipients over SMTP, merges CSV updates fetched over
' POP3 into a local file, tests both connections, and keeps the mail settings in an XML file in
' the startup folder. Server details are read from Main_Form's controls at the moment of each
' call, either directly or through GetSettings, so edits take effect without saving. Recipients
' are list entries of the form address<TAB>pin, split by GetPin_Email. Each failed send or read is
' counted per address by AddFailEmail, which rewrites the settings file. savesettings and
' loadsettings round-trip that file and fall back to the older Settings_1_0_23 layout when the
' current one cannot be read.
Imports System.Net.Mail
Imports System.IO
Imports System.Security.Cryptography
Imports inForm.Utilities
Imports System.Xml
Imports System.Xml.Serialization

Module EmailUtilities
    ''' <summary>
    ''' Shared by readmails and MergeCsv. readmails resets both counters at the start of each run,
    ''' and MergeCsv raises them only for rows that are not part of the baseline file.
    ''' </summary>
    Private csv_newRecords As Integer = 0
    Private csv_mergedRecords As Integer = 0
    ''' <summary>
    ''' The single settings file: AddFailEmail and loadsettings read it, and savesettings overwrites
    ''' it.
    ''' </summary>
    Private myfilepathstring As String = Application.StartupPath & "\smtpsettings.xml"


    ''' <summary>
    ''' Builds a flat &lt;settings&gt; string by plain concatenation, with no escaping of the field
    ''' text. The SSL checkbox is written as the Boolean's string form, True or False.
    ''' </summary>
    Public Function generatesmtpxml() As String
        Dim myreturnstring As String = "<settings>"
        myreturnstring &= "<smtpserver>" & Main_Form.txt_smtphost.Text & "</smtpserver>"
        myreturnstring &= "<username>" & Main_Form.txt_smtpuser.Text & "</username>"
        myreturnstring &= "<pwd>" & Main_Form.txt_smtppwd.Text & "</pwd>"
        myreturnstring &= "<ssl>" & Main_Form.chk_smtpusessl.Checked & "</ssl>"
        myreturnstring &= "<port>" & Main_Form.txt_smtpport.Text & "</port>"
        myreturnstring &= "<from>" & Main_Form.txt_smtp_fromaddress.Text & "</from>"
        myreturnstring &= "</settings>"

        Return myreturnstring
    End Function

    ''' <summary>
    ''' Opens the default mail client through a mailto URL. Each nonempty part is appended as
    ''' &amp;Name=value, and then the first &amp; is overwritten with ?. For example, cc "c" and
    ''' subject "Hi" give "&amp;CC=c&amp;Subject=Hi", which becomes "?CC=c&amp;Subject=Hi".
    ''' </summary>
    Sub SendMail(ByVal mail_to As String, Optional ByVal mail_cc As String = "", Optional ByVal mail_bcc As String = "", Optional ByVal mail_subject As String = "", Optional ByVal mail_body As String = "")
        Dim parameters As String = ""
        If Len(mail_cc) Then parameters &= "&CC=" & Utilities.ReplaceSpecialCharacters(mail_cc)
        If Len(mail_bcc) Then parameters &= "&BCC=" & Utilities.ReplaceSpecialCharacters(mail_bcc)
        If Len(mail_subject) Then parameters &= "&Subject=" & Utilities.ReplaceSpecialCharacters(mail_subject)
        If Len(mail_body) Then parameters &= "&Body=" & Utilities.ReplaceSpecialCharacters(mail_body)
        ' Len returns a length, so any nonzero length counts as True here and in the checks above.
        If Len(parameters) Then Mid(parameters, 1, 1) = "?"
        Dim url As String = "mailto:" & mail_to & parameters
        Utilities.ShellExecute(Main_Form.Handle.ToInt32, "open", url, Nothing, Nothing, Utilities.SW_SHOWNORMAL)
    End Sub

    Public Sub smtptest()
        ' Only host, port and from address are required; empty user name and password are still
        ' passed as credentials.
        If Main_Form.txt_smtphost.Text = "" Or Main_Form.txt_smtpport.Text = "" Or Main_Form.txt_smtp_fromaddress.Text = "" Then
            MsgBox("To complete the test you must specify an SMTP host, SMTP Port, and from address at a minimum!")
        Else
            Dim progress As New inForm_sending
            Dim smtp As New SmtpClient()
            Dim mail As New MailMessage()
            ' Replaces the parameterless client created just above with one built from the form's
            ' host and port.
            smtp = New SmtpClient(Main_Form.txt_smtphost.Text, Main_Form.txt_smtpport.Text)
            smtp.EnableSsl = Main_Form.chk_smtpusessl.Checked
            smtp.Port = Main_Form.txt_smtpport.Text
            Dim mailbody As String = "Test message from inForm PC client"
            smtp.Credentials = New System.Net.NetworkCredential(Main_Form.txt_smtpuser.Text, Main_Form.txt_smtppwd.Text)
            Try
                ' Address validation happens in the MailMessage constructor, so a badly formed
                ' address ends the test here, before any connection is made.
                mail = New MailMessage("testuser@vendor.example", "testuser@vendor.example", "Dortevex inForm Test Message", mailbody)
            Catch exc As Exception
                MsgBox(exc.Message & ".  Please change the username, password or host to reflect the format of an email address.")
                Exit Sub
            End Try
            mail.IsBodyHtml = False
            Try
                smtp.Send(mail)
            Catch s_exc As SmtpException
                ' The match is on the exact message text. An SmtpException with any other wording
                ' is reported as a credentials problem.
                If s_exc.Message = "Failure sending mail." Then
                    MsgBox(s_exc.Message & " Please verify your SMTP server address and SSL settings. ")
                Else
                    MsgBox(s_exc.Message & " It appears that you are using an invalid username and/or password.")
                End If
                Exit Sub
            Catch f_exc As FormatException
                MsgBox(f_exc.Message)
                Exit Sub
            End Try
            MsgBox("Test Succesfull!", MsgBoxStyle.Information)
        End If

    End Sub
    ''' <summary>
    ''' Sends one message per recipient. With an empty filename, a new form definition is generated
    ''' for that recipient's pin and sent with the subject inform_new. Otherwise the given file is
    ''' copied into emailforms and sent with the subject inform_csv_update_&lt;pin&gt;, which is the
    ''' subject readmails looks for. Recipients before a failure have already been sent their
    ''' messages.
    ''' </summary>
    Sub sendmailsmtp(ByVal filename As String)
        Dim progress As New inForm_sending
        Dim regform_full As String
        If Main_Form.lb_recepients.Items.Count = 0 Then
            MsgBox("You Must Enter an email address for at least one device to send the form to!")
        ElseIf Main_Form.txt_smtp_fromaddress.Text = "" Then
            MsgBox("You must choose a From Address: below")
        Else
            Dim smtp As New SmtpClient(Main_Form.txt_smtphost.Text, Main_Form.txt_smtpport.Text)
            smtp.EnableSsl = Main_Form.chk_smtpusessl.Checked
            smtp.Credentials = New System.Net.NetworkCredential(Main_Form.txt_smtpuser.Text, Main_Form.txt_smtppwd.Text)
            smtp.Port = Main_Form.txt_smtpport.Text
            Dim subject As String
            Dim dFileName As String = ""
            Dim recepient As String
            For Each recepient In Main_Form.lb_recepients.Items
                ' Each recipient starts with no PIN, so it is given its own.
                Dim pin As String = ""
                Try
                    ' GetPin_Email sets dFileName in both of its branches, so the address left
                    ' over from the previous recipient never carries into this message.
                    GetPin_Email(recepient, dFileName, pin)
                    If String.IsNullOrEmpty(filename) Then
                        subject = "inform_new"
                        ' The form file is rewritten for every recipient because generateformxml
                        ' embeds that recipient's pin.
                        regform_full = Application.StartupPath & "\emailforms\" & "x-rimdevice_" & Main_Form.txt_formname2.Text & ".xml"
                        Dim sr As New StreamWriter(regform_full, False)
                        sr.WriteLine(FileUtilities.generateformxml(pin))
                        sr.Flush()
                        sr.Close()
                        sr = Nothing
                    Else
                        subject = "inform_csv_update_" & pin
                        Dim update_filename As String
                        update_filename = Path.GetFileName(filename)
                        ' For example, a path ending in orders.csv becomes x-rimdeviceorders.csv.
                        ' This has no underscore, unlike the name given to new forms.
                        If update_filename.IndexOf("x-rimdevice") = -1 Then update_filename = "x-rimdevice" & update_filename
                        regform_full = Application.StartupPath & "\emailforms\" & update_filename
                        ' Overwrite is on, so a copy left by an earlier send is replaced.
                        File.Copy(filename, regform_full, True)
                    End If
                    Dim message As New MailMessage(Main_Form.txt_smtp_fromaddress.Text, dFileName, subject, "")
                    message.IsBodyHtml = False
                    Dim attachment As New Attachment(regform_full)
                    message.Attachments.Add(attachment)
                    smtp.Send(message)
                    ' Disposing the attachment releases its hold on the file in emailforms, so the
                    ' next recipient's pass can rewrite or recopy it.
                    attachment.Dispose()
                    message.Dispose()
                    attachment = Nothing
                    message = Nothing
                Catch ex As Exception
                    MsgBox("There was an error sending the form definition.  Please verify that your computer is connected to the internet.  If your computer is connected to the internet and you are still getting this message, please click the 'Test Now' command on 'email Settings' page. " & ex.Message, MsgBoxStyle.Critical)
                    ' The failing address is counted and the loop ends. Later recipients are not
                    ' tried, and the success message is not shown.
                    AddFailEmail(dFileName)
                    Exit Sub
                End Try
            Next
            MsgBox("The message(s) has been sent to your device(s).  Please open the inForm application on your device and verify that you see the application.  If you do not see the application, please send your .mff file to support@vendor.example.", MsgBoxStyle.Information)
        End If
    End Sub
    ''' <summary>
    ''' Chooses what the sendmode overload of sendmailsmtp attaches: the form schema, the lookup
    ''' tables as CSV, or both.
    ''' </summary>
    Enum filesendmode
        FormAndLookuptables
        Form
        Lookuptables
    End Enum
    ''' <summary>
    ''' Unlike the filename overload, this one builds its attachments only on the first successful
    ''' pass and attaches the same files for every recipient. The pin is read but never put into the
    ''' message. pin is declared outside the loop, so after the first recipient it keeps that
    ''' recipient's value.
    ''' </summary>
    Sub sendmailsmtp(ByVal sendmode As EmailUtilities.filesendmode)
        Dim progress As New inForm_sending
        If Main_Form.lb_recepients.Items.Count = 0 Then
            MsgBox("You Must Enter an email address for at least one device to send the form to!")
        ElseIf Main_Form.txt_smtp_fromaddress.Text = "" Then
            MsgBox("You must choose a From Address: below")
        Else
            Dim smtp As New SmtpClient(Main_Form.txt_smtphost.Text, Main_Form.txt_smtpport.Text)
            smtp.EnableSsl = Main_Form.chk_smtpusessl.Checked
            smtp.Credentials = New System.Net.NetworkCredential(Main_Form.txt_smtpuser.Text, Main_Form.txt_smtppwd.Text)
            smtp.Port = Main_Form.txt_smtpport.Text
            
            Dim subject As String
            Dim dFileName As String = ""
            Dim recepient As String
            Dim pin As String = ""
            Dim XMLFilename As String = ""
            Dim Filenames As New List(Of String)
            Dim zipfilename As String = ""
            Dim tempfilename As String = ""
            Dim firstloop As Boolean = True
            For Each recepient In Main_Form.lb_recepients.Items
                Try
                    GetPin_Email(recepient, dFileName, pin)
                    subject = "inform_new"
                    If firstloop Then
                        ' Form and FormAndLookuptables take the same path here. Lookuptables
                        ' leaves XMLFilename empty, so no form file is attached.
                        If sendmode = EmailUtilities.filesendmode.Form Then
                            XMLFilename = Application.StartupPath & "\emailforms\" & "x-rimdevice_" & Main_Form.txt_formname2.Text & ".xml"
                            ' A failed save ends the whole send with no message from this method
                            ' and no failure counted.
                            If Not FileUtilitiesEx.Saveappxml(XMLFilename, FileUtilitiesEx.IncludeLookuptables.Schema) Then Exit Sub
                            ' The path returned by TsZip is what gets attached. An empty result
                            ' skips the form attachment further down.
                            XMLFilename = FileUtilitiesEx.TsZip(XMLFilename)
                        ElseIf sendmode = EmailUtilities.filesendmode.FormAndLookuptables Then
                            XMLFilename = Application.StartupPath & "\emailforms\" & "x-rimdevice_" & Main_Form.txt_formname2.Text & ".xml"
                            If Not FileUtilitiesEx.Saveappxml(XMLFilename, FileUtilitiesEx.IncludeLookuptables.Schema) Then Exit Sub
                            XMLFilename = FileUtilitiesEx.TsZip(XMLFilename)
                        Else
                            XMLFilename = ""
                        End If
                    End If
                    If firstloop Then
                        If sendmode = EmailUtilities.filesendmode.Lookuptables Or sendmode = EmailUtilities.filesendmode.FormAndLookuptables Then
                            ' Only tables that have at least one column are written. Each becomes
                            ' x-rimdevice_<name>.csv and is zipped, and an empty zip path is
                            ' dropped.
                            If Main_Form.lookuptablecoll.Count > 0 Then
                                Dim lookup As LookupTable
                                For Each lookup In Main_Form.lookuptablecoll
                                    If lookup.Table.Columns.Count > 0 Then
                                        tempfilename = Application.StartupPath & "\emailforms\" & "x-rimdevice_" & lookup.Name & ".csv"
                                        Dim writer As New StreamWriter(tempfilename)
                                        FileUtilitiesEx.ProduceCSV(lookup.Table, writer, True)
                                        writer.Close()
                                        tempfilename = FileUtilitiesEx.TsZip(tempfilename)
                                        If tempfilename.Length > 0 Then
                                            Filenames.Add(tempfilename)
                                        End If
                                    End If
                                   
                                Next
                            End If
                        End If
                    End If
                    ' A failed attempt raises the failure count in the handler.
                    Dim message As New MailMessage(Main_Form.txt_smtp_fromaddress.Text, dFileName, subject, "")
                    message.IsBodyHtml = False
                    If XMLFilename.Length > 0 Then
                        message.Attachments.Add(New Attachment(XMLFilename))
                    End If
                    ' Filenames is filled once, on the first pass, and the same zips are attached
                    ' to every recipient's message.
                    For Each zipfilename In Filenames
                        message.Attachments.Add(New Attachment(zipfilename))
                    Next
                    smtp.Send(message)
                    ' Disposing the message also disposes the attachments added to it, which
                    ' releases their files.
                    message.Dispose()
                    message = Nothing
                    firstloop = False
                Catch ex As Exception
                    MsgBox("There was an error sending the form definition.  Please verify that your computer is connected to the internet.  If your computer is connected to the internet and you are still getting this message, please click the 'Test Now' command on 'email Settings' page. " & ex.Message, MsgBoxStyle.Critical)
                    AddFailEmail(dFileName)
                    Exit Sub
                End Try
            Next
            MsgBox("The message(s) has been sent to your device(s).  Please open the inForm application on your device and verify that you see the application.  If you do not see the application, please send your .mff file to support@vendor.example.", MsgBoxStyle.Information)
        End If
    End Sub
    ''' <summary>
    ''' Splits an entry at its first tab. For example, "addr&lt;TAB&gt;1234" gives email "addr" and
    ''' pin "1234". An entry with no tab becomes the whole address and leaves pin unchanged. pin is
    ''' set only when it is still empty, so a caller that keeps pin from an earlier entry keeps the
    ''' old value.
    ''' </summary>
    Sub GetPin_Email(ByVal item As String, ByRef email As String, ByRef pin As String)
        Dim strOut As String
        Dim i As Int32
        i = InStr(item, Chr(9))
        If i > 0 Then
            email = Mid(item, 1, i - 1)
            strOut = Mid(item, i + 1)
            If String.IsNullOrEmpty(pin) Then
                pin = strOut
            End If
        Else
            email = item
        End If
    End Sub
    ''' <summary>
    ''' Loads the stored settings, or starts from new ones if there is no file. It then adds one to
    ''' the count for this address, or appends the address with a count of 1, and saves. For
    ''' example, failures [A:2] with A give [A:3], and with B give [A:2, B:1]. Address matching is
    ''' exact string equality.
    ''' </summary>
    Sub AddFailEmail(ByVal email As String)
        Dim returnsettings As EmailSettings
        If File.Exists(myfilepathstring) Then
            Dim reader As New StreamReader(myfilepathstring)
            Dim xml As New XmlSerializer(GetType(EmailSettings))
            Try
                returnsettings = CType(xml.Deserialize(reader), EmailSettings)
            Catch ex As InvalidOperationException
                ' An older settings file is replaced with the form's settings, as savesettings
                ' does.
                returnsettings = GetSettings()
            End Try
            reader.Close()
            reader.Dispose()
        Else
            returnsettings = New EmailSettings
        End If

        'Load the EmailFailures, add the new failure, and re-save.
        Dim stringlist As New ArrayList
        Dim failbool As Boolean = False
        ' Nothing entries are skipped when matching but are still copied into the new list, so
        ' they remain in the saved array.
        For Each itm As EmailFailures In returnsettings.RegularFails
            If Not itm Is Nothing Then
                If itm.Email = email Then
                    With itm
                        .Quantity = .Quantity + 1
                        failbool = True
                    End With
                End If
            End If
            stringlist.Add(itm)
        Next
        If failbool = False Then
            Dim newfail As New EmailFailures
            newfail.Email = email
            newfail.Quantity = 1
            stringlist.Add(newfail)
        End If
        ' The upper bound is Count - 1, so the array holds exactly Count entries. The ArrayList is
        ' copied into a typed array because RegularFails takes EmailFailures().
        Dim returnarray(stringlist.Count - 1) As EmailFailures
        stringlist.CopyTo(returnarray)

        returnsettings.RegularFails = returnarray
        savesettings(returnsettings)
    End Sub

    ''' <summary>
    ''' Tests the POP settings as they currently stand on the form, not as saved. If GetPop3Client
    ''' returns Nothing, nothing is shown at all.
    ''' </summary>
    Sub poptest()
        If Main_Form.txt_pophost.Text = "" Or Main_Form.txt_popport.Text = "" Then
            MsgBox("To complete the test you must specify an POP host and POP Port at a minimum!")
        Else
            Dim returnsettings As EmailSettings = GetSettings()
            Dim newmailman As Chilkat.MailMan = returnsettings.Pop.GetPop3Client
            If Not newmailman Is Nothing Then
                Try
                    ' The mail library reports a failed connection or login as -1.
                    If newmailman.CheckMail() = -1 Then Throw New Exception("The POP3 connection or login failed")
                    MsgBox("Test Succesfull!", MsgBoxStyle.Information)
                Catch exc As Exception
                    MsgBox(exc.Message & ".  Please change the username, password or host to reflect the format of an email address.")
                    Exit Sub
                End Try
            End If
        End If
    End Sub
    ''' <summary>
    ''' Merges mailed CSV updates into the file named by filename. If that file exists, its rows are
    ''' loaded first as an uncounted baseline. Then every message whose subject contains
    ''' inform_csv_update and that has an attachment matching the file name is merged over the
    ''' baseline. The file is rewritten only when rows were added or changed. Rows are written in
    ''' Hashtable enumeration order, not in their original file order.
    ''' </summary>
    Sub readmails(ByVal filename As String)
        'Read the form settings - should already be populated by this point.
        csv_newRecords = 0
        csv_mergedRecords = 0
        Dim lines As System.Collections.IDictionary = New Hashtable()

        If File.Exists(filename) Then
            ' Answering No ends the call before any mail is fetched.
            If MsgBox("Are you sure you would like to merge this file with all new records?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.Critical) = MsgBoxResult.No Then
                Exit Sub
            Else
                MergeCsv(lines, filename, True)
            End If
        End If

        Dim returnsettings As EmailSettings = GetSettings()

        Dim newmailman As Chilkat.MailMan = returnsettings.Pop.GetPop3Client
        Dim exportfileinfo As New FileInfo(filename)


        Dim XMLfileLines As String = ""
        ' An attachment matches when its name contains this lowercased name. For example, a target
        ' named Orders.csv matches x-rimdeviceorders.csv.
        Dim tempfilename As String = LCase(exportfileinfo.Name)

        If Not newmailman Is Nothing Then
            Try

                Dim newemailcount As Integer
                Dim i As Integer
                Dim incomingEmail As Chilkat.Email
                ' A count of 0 leaves the loop empty; -1 is a failed connection or login.
                newemailcount = newmailman.CheckMail()
                If newemailcount = -1 Then Throw New Exception("The POP3 connection or login failed")

                For i = 1 To newemailcount
                    ' Only the header is fetched at first; the full message is downloaded only
                    ' when its subject matches.
                    incomingEmail = newmailman.FetchSingleHeader(0, i)
                    If incomingEmail.Subject.Contains("inform_csv_update") Then
                        'determine the appropriate filenames
                        incomingEmail = newmailman.GetFullEmail(incomingEmail)
                        Dim j As Integer
                        Dim incomingfile As String
                        For j = 0 To incomingEmail.NumAttachments - 1
                            incomingfile = incomingEmail.GetAttachmentFilename(j)
                            ' Both tests must pass before anything is written. The name taken from
                            ' the message is saved and read only if it resolves to a file directly
                            ' inside emailforms.
                            If InStr(incomingfile, tempfilename) > 0 AndAlso IsPlainFileNameInFolder(Application.StartupPath & "\emailforms", incomingfile) Then
                                incomingEmail.SaveAttachedFile(j, Application.StartupPath & "\emailforms")
                                XMLfileLines = MergeCsv(lines, Application.StartupPath & "\emailforms\" & incomingfile, False)
                                ' Only a message that was merged is deleted. Messages for other
                                ' files, and messages with other subjects, stay on the server.
                                newmailman.DeleteEmail(incomingEmail)
                                ' Only the first matching attachment of each message is merged.
                                Exit For
                            End If
                        Next

                    End If

                Next


                newmailman.Pop3EndSession()

                newmailman.Dispose()

            Catch e As Exception
                ' Read failures are counted under the POP account's Email value, in the same list
                ' as failed sends.
                AddFailEmail(returnsettings.Pop.Email)
                MsgBox("There was an error reading emails.  Please verify that your computer is connected to the internet.  If your computer is connected to the internet and you are still getting this message, please click the 'Test Now' command on 'email Settings' page. " & e.Message, MsgBoxStyle.Critical)
                Exit Sub
            End Try
            ' With no new and no changed rows the file is left untouched, but the summary below is
            ' still shown.
            If csv_newRecords > 0 Or csv_mergedRecords > 0 Then
                Dim resultwriter As StreamWriter = New StreamWriter(filename, False)
                ' The update_rule header line returned by the last merged attachment goes first,
                ' followed by the merged rows.
                resultwriter.WriteLine(XMLfileLines)
                Dim curline As String
                For Each curline In lines.Values
                    resultwriter.WriteLine(curline)
                Next
                resultwriter.Flush()
                resultwriter.Close()
                resultwriter = Nothing
            End If
            MsgBox(csv_newRecords & " new records, " & csv_mergedRecords & " merged records in file " & filename)
        End If
    End Sub
    ''' <summary>
    ''' Accepts only a bare file name that lands directly in folder. Empty names, names with invalid
    ''' characters, and "." or ".." are refused. The name is then resolved, and its parent must
    ''' equal the folder, compared without regard to case. The folder's trailing separator is
    ''' trimmed so that "emailforms\" and "emailforms" compare equal.
    ''' </summary>
    Private Function IsPlainFileNameInFolder(ByVal folder As String, ByVal name As String) As Boolean
        If String.IsNullOrEmpty(name) OrElse name.IndexOfAny(Path.GetInvalidFileNameChars()) >= 0 Then Return False
        If name = "." OrElse name = ".." Then Return False
        Dim basefolder As String = Path.GetFullPath(folder).TrimEnd(Path.DirectorySeparatorChar)
        Dim fullpath As String = Path.GetFullPath(Path.Combine(basefolder, name))
        Return String.Equals(Path.GetDirectoryName(fullpath), basefolder, StringComparison.OrdinalIgnoreCase)
    End Function
    ''' <summary>
    ''' Reads the CSV line by line. A line containing update_rule becomes the return value; if there
    ''' are several, the last one wins. Every other line is stored under its second comma field, so
    ''' it must contain at least one comma. For example, "7,A17,blue" arriving over a stored
    ''' "7,A17,red" counts as merged and replaces it. An identical line is not counted, and an
    ''' unseen key counts as new. With isfirst set, lines are stored without counting.
    ''' </summary>
    Private Function MergeCsv(ByVal lines As System.Collections.IDictionary, ByVal filepath As String, Optional ByVal isfirst As Boolean = False) As String
        Dim result As String
        Dim csvreader As New StreamReader(filepath)
        Do Until csvreader.EndOfStream
            Dim tempstring As String = csvreader.ReadLine()
            If InStr(tempstring, "update_rule") <> 0 Then
                result = tempstring
            End If
            ' This test is the exact opposite of the one above, so every line is either the header
            ' or a keyed row.
            If InStr(tempstring, "update_rule") = 0 Then
                Dim tempstring2 As String() = tempstring.Split(CChar(","))
                If Not isfirst Then
                    If lines.Contains(tempstring2(1)) Then
                        If lines.Item(tempstring2(1)) <> tempstring Then
                            csv_mergedRecords = csv_mergedRecords + 1
                        End If
                    Else
                        csv_newRecords = csv_newRecords + 1
                    End If
                End If
                lines.Item(tempstring2(1)) = tempstring

            End If
        Loop
        csvreader.Close()
        csvreader.Dispose()
        Return result
    End Function
    ''' <summary>
    ''' The stored file is loaded first so that fields not shown on the form, such as the failure
    ''' list, survive the save. If the file is in the older format, loadedsettings stays Nothing and
    ''' a fresh object is saved instead, from the form as it was before the older file was read
    ''' onto it, and the form is given those settings back.
    ''' </summary>
    Public Sub savesettings()
        Dim loadedsettings As EmailSettings = Nothing
        Dim formsettings As EmailSettings = GetSettings()
        loadsettings(loadedsettings)
        If Not loadedsettings Is Nothing Then
            savesettings(GetSettings(loadedsettings))
        Else
            SetSettings(formsettings)
            savesettings(formsettings)
        End If
    End Sub
    ''' <summary>
    ''' Overwrites the whole settings file with the serialized object.
    ''' </summary>
    Public Sub savesettings(ByVal sets As EmailSettings)
        Dim settingsfile As New StreamWriter(myfilepathstring)
        Dim xml As New XmlSerializer(GetType(EmailSettings))
        xml.Serialize(settingsfile, sets)
        settingsfile.Flush()
        settingsfile.Close()
        settingsfile.Dispose()
    End Sub
    ''' <summary>
    ''' Returns a new EmailSettings filled from the form, typed as Object. Callers assign it to an
    ''' EmailSettings variable.
    ''' </summary>
    Public Function GetSettings() As Object
        Dim sets As New EmailSettings
        Return GetSettings(sets)
    End Function
    ''' <summary>
    ''' Writes the form's POP and SMTP values onto the given object and returns that same object.
    ''' Fields the form does not hold, such as RegularFails, keep whatever the object already had.
    ''' </summary>
    Public Function GetSettings(ByVal sets As EmailSettings) As Object
        sets.Pop.Host = Main_Form.txt_pophost.Text
        ' A port box that holds no number gives port 0. poptest and readmails both go through
        ' here, and either port may still be empty.
        sets.Pop.Port = CInt(Val(Main_Form.txt_popport.Text))
        sets.Pop.User = Main_Form.txt_popuser.Text
        sets.Pop.Password = Main_Form.txt_poppwd.Text
        sets.Pop.UseSsl = Main_Form.chk_popusessl.Checked

        sets.Smtp.Host = Main_Form.txt_smtphost.Text
        ' Val reads the leading number, so "587abc" gives 587.
        sets.Smtp.Port = CInt(Val(Main_Form.txt_smtpport.Text))
        sets.Smtp.User = Main_Form.txt_smtpuser.Text
        sets.Smtp.Password = Main_Form.txt_smtppwd.Text
        sets.Smtp.UseSsl = Main_Form.chk_smtpusessl.Checked
        sets.Smtp.From = Main_Form.txt_smtp_fromaddress.Text

        Return sets
    End Function
    ''' <summary>
    ''' The reverse of GetSettings. A port stored as 0 appears in its box as "0".
    ''' </summary>
    Public Sub SetSettings(ByVal sets As EmailSettings)
        Main_Form.txt_pophost.Text = sets.Pop.Host
        Main_Form.chk_popusessl.Checked = sets.Pop.UseSsl
        Main_Form.txt_popport.Text = CStr(sets.Pop.Port)
        Main_Form.txt_popuser.Text = sets.Pop.User
        Main_Form.txt_poppwd.Text = sets.Pop.Password

        Main_Form.txt_smtphost.Text = sets.Smtp.Host
        Main_Form.chk_smtpusessl.Checked = sets.Smtp.UseSsl
        Main_Form.txt_smtpport.Text = CStr(sets.Smtp.Port)
        Main_Form.txt_smtpuser.Text = sets.Smtp.User
        Main_Form.txt_smtppwd.Text = sets.Smtp.Password
        Main_Form.txt_smtp_fromaddress.Text = sets.Smtp.From
    End Sub

    ''' <summary>
    ''' The older layout holds only SMTP values, so the POP controls are left as they are.
    ''' </summary>
    Public Sub SetSettings1_23(ByVal sets As Settings_1_0_23)
        Main_Form.txt_smtphost.Text = sets.smtpserver
        Main_Form.chk_smtpusessl.Checked = sets.ssl
        Main_Form.txt_smtpport.Text = CStr(sets.port)
        Main_Form.txt_smtpuser.Text = sets.username
        Main_Form.txt_smtppwd.Text = sets.pwd
        Main_Form.txt_smtp_fromaddress.Text = sets.from
    End Sub
    ''' <summary>
    ''' sets is replaced only when the file parses in the current layout. If the file is missing,
    ''' sets is unchanged. If it is in the older layout, sets is unchanged and the form is filled
    ''' instead. Exit Sub inside the Catch still runs Finally, which closes the second reader. An
    ''' older-layout parse that also fails raises its exception to the caller.
    ''' </summary>
    Public Sub loadsettings(ByRef sets As EmailSettings)
        If File.Exists(myfilepathstring) Then
            Dim reader As StreamReader = Nothing
            Try
                reader = New StreamReader(myfilepathstring)
                Dim xml As New XmlSerializer(GetType(EmailSettings))
                sets = CType(xml.Deserialize(reader), EmailSettings)
            Catch ex As Exception
                If Not reader Is Nothing Then reader.Close()
                reader = New StreamReader(myfilepathstring)
                Dim olderXML As New XmlSerializer(GetType(Settings_1_0_23))
                Dim oldersets As Settings_1_0_23 = CType(olderXML.Deserialize(reader), Settings_1_0_23)
                SetSettings1_23(oldersets)
                Exit Sub
            Finally
                If Not reader Is Nothing Then
                    reader.Close()
                    reader.Dispose()
                End If
            End Try
        End If
    End Sub
    ''' <summary>
    ''' The form is updated here only for the current layout, because the older-layout path has
    ''' already filled the form inside loadsettings.
    ''' </summary>
    Public Sub loadsettings()
        Dim loadedsettings As EmailSettings = Nothing
        loadsettings(loadedsettings)
        If Not loadedsettings Is Nothing Then
            SetSettings(loadedsettings)
        End If
    End Sub
End Module
