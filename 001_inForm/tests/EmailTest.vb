Imports NUnit.Framework
Imports System.IO

''' <summary>
''' The email jobs against SMTP and POP3 servers on 127.0.0.1 that the tests start.
''' </summary>
<TestFixture()> Public Class EmailTest

    Private smtp As SmtpResponder
    Private folder As String
    Private settings As String

    ''' <summary>
    ''' Before each test: a fresh SMTP responder on its own port, an empty temporary folder, the
    ''' settings path moved into it, small.mff opened, and the SMTP fields and two recipients filled
    ''' in.
    ''' </summary>
    <SetUp()> Public Sub StartServer()
        smtp = New SmtpResponder()
        folder = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        settings = Path.Combine(folder, "smtpsettings.xml")
        ' The settings file lives beside the program; here it is kept in the test's own folder.
        GetType(Main_Form).Assembly.GetType("inForm.EmailUtilities").GetField("myfilepathstring", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).SetValue(Nothing, settings)
        Directory.CreateDirectory(Path.Combine(Application.StartupPath, "emailforms"))
        Dim f As Main_Form = DesignerTest.Open("small.mff")
        f.chk_smtpusessl.Checked = False
        f.txt_smtphost.Text = "127.0.0.1"
        f.txt_smtpport.Text = CStr(smtp.Port)
        f.txt_smtp_fromaddress.Text = "designer@example.com"
        ' Each recipient entry is an address, a tab and a PIN; the PIN appears later in record
        ' mail subjects.
        f.lb_recepients.Items.Add("a@example.com" & vbTab & "1111")
        f.lb_recepients.Items.Add("b@example.com" & vbTab & "2222")
    End Sub

    ''' <summary>
    ''' After each test the server is disposed and the folder is deleted with its settings file, so
    ''' no test sees another test's settings.
    ''' </summary>
    <TearDown()> Public Sub StopServer()
        smtp.Dispose()
        Directory.Delete(folder, True)
    End Sub

    <Test()> Public Sub SettingsAreSavedAndLoadedAgainAtStart()
        Dim f As Main_Form = DesignerTest.Designer()
        f.txt_pophost.Text = "127.0.0.1"
        f.chk_popusessl.Checked = True
        f.txt_popport.Text = "1995"
        f.txt_popuser.Text = "me"
        f.chk_smtpusessl.Checked = True
        f.txt_smtpport.Text = "465"
        ' The settings are written, then the fields are blanked, so only the later load can bring
        ' them back.
        EmailUtilities.savesettings()
        f.txt_smtphost.Text = ""
        f.txt_pophost.Text = ""
        f.chk_popusessl.Checked = False
        f.chk_smtpusessl.Checked = False
        ' The load that Form1_Load starts, waited for on this thread, which owns the form. Mono
        ' raises Load before the form records the thread that made it, so the form is put in
        ' that state for the while.
        Assert.AreNotEqual(IntPtr.Zero, f.Handle)
        Dim owner As Reflection.FieldInfo = GetType(Control).GetField("creator_thread", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        owner.SetValue(f, Nothing)
        ' The background load is started, and the loop pumps messages so that work handed back to
        ' this thread can run, giving up after 10 seconds.
        GetType(Main_Form).GetMethod("LoadSlowResourcesInBackground", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, Nothing)
        Dim until As Date = Now.AddSeconds(10)
        Do While f.txt_smtphost.Text = "" And Now < until
            Application.DoEvents()
        Loop
        ' The form's creating thread is set back to this thread once the wait ends.
        owner.SetValue(f, Threading.Thread.CurrentThread)
        Assert.AreEqual("127.0.0.1", f.txt_smtphost.Text)
        Assert.AreEqual("127.0.0.1", f.txt_pophost.Text)
        Assert.AreEqual("1995", f.txt_popport.Text)
        Assert.AreEqual("465", f.txt_smtpport.Text)
        ' Both SSL boxes, cleared before the load, must come back checked.
        Assert.IsTrue(f.chk_popusessl.Checked And f.chk_smtpusessl.Checked)
        Assert.AreEqual("me", f.txt_popuser.Text)
    End Sub

    <Test()> Public Sub TheSmtpTestSendsAMessage()
        Using boxes As New MessageBoxes()
            EmailUtilities.smtptest()
            ' The text is the program's message, spelled as the program spells it.
            Assert.AreEqual("Test Succesfull!", boxes.Texts(0))
        End Using
        Assert.AreEqual(1, smtp.Received.Count)
    End Sub

    <Test()> Public Sub TheFormIsSentZippedToEveryRecipient()
        Using boxes As New MessageBoxes()
            EmailUtilities.sendmailsmtp(EmailUtilities.filesendmode.Form)
            ' Two recipients must give two messages, and any message box texts are shown if the
            ' count is wrong.
            Assert.AreEqual(2, smtp.Received.Count, String.Join("|", boxes.Texts))
        End Using
        For Each mail As KeyValuePair(Of String, String) In smtp.Received
            StringAssert.Contains("Subject: inform_new" & vbCrLf, mail.Value)
            ' The attachment name is built from the form name Visit.
            StringAssert.Contains("x-rimdevice_Visit.xml.arh", mail.Value)
        Next
        ' A send that went through is counted as no failure.
        Assert.IsFalse(File.Exists(settings))
    End Sub

    <Test()> Public Sub AnOlderSettingsFileKeepsTheEditsAndTakesAFailure()
        Dim older As String = "<settings><smtpserver>old.example.com</smtpserver><port>25</port><ssl>false</ssl></settings>"
        File.WriteAllText(settings, older)
        ' Saving over an older-format file rewrites it in the current format, with a Host element.
        EmailUtilities.savesettings()
        Dim f As Main_Form = DesignerTest.Designer()
        Assert.AreEqual("127.0.0.1", f.txt_smtphost.Text)
        StringAssert.Contains("<Host>127.0.0.1</Host>", File.ReadAllText(settings))
        ' The older file is written again and the server is stopped, so the send fails.
        File.WriteAllText(settings, older)
        smtp.Dispose()
        Using boxes As New MessageBoxes()
            EmailUtilities.sendmailsmtp(EmailUtilities.filesendmode.Form)
            StringAssert.StartsWith("There was an error sending the form definition.", boxes.Texts(0))
        End Using
        ' After the failure, the settings file records the recipients.
        StringAssert.Contains("<Email>a@example.com</Email>", File.ReadAllText(settings))
    End Sub

    <Test()> Public Sub RecordsAreSentWithEachRecipientsOwnPin()
        Dim csv As String = Path.Combine(folder, "records.csv")
        ' This is a one-record CSV with an update_rule header.
        File.WriteAllText(csv, "update_rule,id" & vbCrLf & "x,1" & vbCrLf)
        Using boxes As New MessageBoxes()
            EmailUtilities.sendmailsmtp(csv)
            Assert.AreEqual(2, smtp.Received.Count, String.Join("|", boxes.Texts))
        End Using
        Dim subjects As New List(Of String)
        For Each mail As KeyValuePair(Of String, String) In smtp.Received
            ' The key is the recipient; only the message's Subject line is kept.
            subjects.Add(mail.Key & " " & mail.Value.Split({vbCrLf}, StringSplitOptions.None).First(Function(l) l.StartsWith("Subject: ")))
            StringAssert.Contains("x-rimdevicerecords.csv", mail.Value)
        Next
        ' Sorting makes the check independent of delivery order.
        subjects.Sort()
        Assert.IsFalse(File.Exists(settings))
        ' Each recipient's subject carries that recipient's own PIN.
        Assert.AreEqual({"a@example.com Subject: inform_csv_update_1111", "b@example.com Subject: inform_csv_update_2222"}, subjects.ToArray())
    End Sub

    <Test()> Public Sub ReceivedRecordsAreMergedAndTheirMessagesDeleted()
        Dim local As String = Path.Combine(folder, "visits.csv")
        File.WriteAllText(local, "update_rule,id,name" & vbCrLf & "u,1,Ann" & vbCrLf & "u,2,Bob" & vbCrLf)
        ' The update changes record 2, adds record 3 and repeats record 1 unchanged. That gives 1
        ' new and 1 merged record, with Ann counted as neither.
        Dim update As String = "update_rule,id,name" & vbCrLf & "u,2,Bobby" & vbCrLf & "u,3,Cy" & vbCrLf & "u,1,Ann" & vbCrLf
        ' There are three messages: one with an unrelated subject, records for visits.csv, and
        ' records for orders.csv.
        Using pop As New Pop3Responder(Pop3Responder.Mail("hello", "other.csv", "a,b"), Pop3Responder.Mail("inform_csv_update_1111", "x-rimdevicevisits.csv", update), Pop3Responder.Mail("inform_csv_update_2222", "x-rimdeviceorders.csv", update))
            Dim f As Main_Form = DesignerTest.Designer()
            f.txt_pophost.Text = "127.0.0.1"
            f.chk_popusessl.Checked = False
            f.txt_popport.Text = CStr(pop.Port)
            ' Only the POP settings are filled in.
            f.txt_smtpport.Text = ""
            Using boxes As New MessageBoxes("Yes")
                EmailUtilities.poptest()
                EmailUtilities.readmails(local)
                Assert.AreEqual("Test Succesfull!", boxes.Texts(0), String.Join("|", boxes.Texts))
                ' Three message boxes appear: the POP test result, one more, and the merge
                ' summary.
                Assert.AreEqual(3, boxes.Texts.Count, String.Join("|", boxes.Texts))
                Assert.AreEqual("1 new records, 1 merged records in file " & local, boxes.Texts(2), boxes.Texts(2))
            End Using
            ' The records for another file stay on the server.
            Assert.AreEqual(2, pop.Messages.Count)
            StringAssert.StartsWith("From: device@example.com" & vbCrLf & "To: me@example.com" & vbCrLf & "Subject: hello", pop.Messages(0))
            StringAssert.Contains("Subject: inform_csv_update_2222", pop.Messages(1))
        End Using
        Dim lines As String() = File.ReadAllLines(local)
        Assert.AreEqual("update_rule,id,name", lines(0))
        ' AreEquivalent ignores line order; only the header line must stay first.
        CollectionAssert.AreEquivalent({"u,1,Ann", "u,2,Bobby", "u,3,Cy"}, lines.Skip(1).ToArray())
    End Sub

End Class
