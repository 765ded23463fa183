Imports NUnit.Framework
Imports System.IO

''' <summary>
''' The USB jobs, with the USBClient stand-in beside the program and a folder as the device.
''' </summary>
<TestFixture()> Public Class UsbTest

    Private device As String
    Private client As String

    <SetUp()> Public Sub PlugInTheDevice()
        ' A fresh folder under the temp path stands for the device in each test.
        device = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(device)
        Directory.CreateDirectory(Path.Combine(Application.StartupPath, "emailforms"))
        client = Path.Combine(Application.StartupPath, "USBClient.exe")
        File.Copy(Path.Combine(Path.GetDirectoryName(GetType(Main_Form).Assembly.Location), "USBClient.exe"), client, True)
        File.WriteAllText(client & ".config", "<configuration><appSettings><add key=""DeviceFolder"" value=""" & device & """ /><add key=""DevicePassword"" value=""pw"" /></appSettings></configuration>")
    End Sub

    <TearDown()> Public Sub Unplug()
        File.Delete(client)
        File.Delete(client & ".config")
        ' The jobs leave their files in the program's folder.
        For Each left As String In Directory.GetFiles(Application.StartupPath, "usbloader*.xml").Concat(Directory.GetFiles(Application.StartupPath, "*.csv"))
            File.Delete(left)
        Next
        Directory.Delete(device, True)
    End Sub

    <Test()> Public Sub TheFormAndItsTablesReachTheDevice()
        Dim f As Main_Form = DesignerTest.Open("full.mff")
        f.txt_usbpwd.Text = "pw"
        ' The ampersand must reach the device as text in the XML, and the comma and quotes test
        ' the CSV quoting.
        CType(DesignerTest.Cell(f, "Label1").Tag, panel_combobox).bblabel = "Tom & Jerry"
        f.lookuptablecoll.GetLookuptableByName("Cities").Table.Rows(0)(0) = "Rome, ""the city"""
        Using boxes As New MessageBoxes()
            Utilities.sendformusb()
            Utilities.sendlookupusb()
            ' Only the form job shows a box; the table job shows none.
            Assert.AreEqual(1, boxes.Texts.Count, String.Join("|", boxes.Texts))
            StringAssert.StartsWith("The form should now be on your device.", boxes.Texts(0))
        End Using
        Dim forms As String() = Directory.GetFiles(device, "usbloader*.xml")
        Dim sent As New Xml.XmlDocument
        sent.Load(forms(0))
        Assert.AreEqual("Orders", sent.SelectSingleNode("/form/name").InnerText)
        Assert.AreEqual("Tom & Jerry", sent.SelectSingleNode("//text/value").InnerText)
        ' Each table goes to its own file, whose first line holds the column names.
        Dim csv As String() = File.ReadAllLines(Path.Combine(device, "x-rimdevice_Cities.csv"))
        Assert.AreEqual("Name,Code", csv(0))
        ' The field is quoted and its quotes doubled, so Rome, "the city" is written as "Rome,
        ' ""the city""" and followed by a comma.
        StringAssert.StartsWith("""Rome, """"the city"""""",", csv(1))
    End Sub

    <Test()> Public Sub RecordsGoToTheDeviceAndComeBack()
        ' The records sit in the temp folder above the device, so the device folder starts empty.
        Dim records As String = Path.Combine(device, "..", Path.GetRandomFileName() & ".csv")
        File.WriteAllText(records, "update_rule,id" & vbCrLf & "u,1" & vbCrLf)
        Using boxes As New MessageBoxes()
            Utilities.datausb("sendCSV", records, "pw")
            ' Deleting the file before receiving shows that the one read back came from the
            ' device.
            File.Delete(records)
            Utilities.datausb("receiveCSV", records, "pw")
            Assert.AreEqual({"Records uploaded successfully to device!", "Records downloaded successfully from device!"}, boxes.Texts.ToArray())
        End Using
        Assert.AreEqual("u,1", File.ReadAllLines(records)(1))
        File.Delete(records)
    End Sub

    <Test()> Public Sub AWrongPasswordIsRefused()
        Dim records As String = Path.Combine(device, "..", Path.GetRandomFileName() & ".csv")
        File.WriteAllText(records, "update_rule,id" & vbCrLf)
        Using boxes As New MessageBoxes()
            Utilities.datausb("sendCSV", records, "nope")
            StringAssert.StartsWith("Either your device password is incorrect", boxes.Texts(0))
        End Using
        ' A refused send leaves no file on the device.
        Assert.AreEqual(0, Directory.GetFiles(device).Length)
        File.Delete(records)
    End Sub

End Class
