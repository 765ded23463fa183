' Defines XML-serializable mail settings. EmailSettings groups incoming and outgoing server
' details with per-address failure counts, and Settings_1_0_23 maps a flat settings element whose
' ssl flag is written as text. SmtpSetting reuses every PopSetting field and adds a sender.
' PopSetting can also build a configured mail client from its own fields.
Imports System.Xml.Serialization

<Serializable()> _
Public Class EmailFailures
    Public Email As String
    Public Quantity As Integer = 0
End Class

<Serializable()> _
<XmlRoot()> _
Public Class EmailSettings
    Public Pop As PopSetting = New PopSetting()
    Public Smtp As SmtpSetting = New SmtpSetting()
    ''' <summary>
    ''' Starts as an empty array rather than Nothing.
    ''' </summary>
    Public RegularFails As EmailFailures() = New EmailFailures(-1) {}
End Class

<Serializable()> _
<XmlRoot("settings")> _
Public Class Settings_1_0_23
    Public smtpserver As String
    Public port As Integer
    <XmlIgnore()> _
    Public ssl As Boolean = False
    Public username As String
    Public pwd As String
    Public [from] As String

    <XmlElement("ssl")> _
    Public Property sslstring As String
        Get
            Return ssl.ToString()
        End Get
        Set(value As String)
            ' The text is lowercased before parsing, so any casing of true or false works; any
            ' other text throws, and so does a missing value.
            ssl = Boolean.Parse(value.ToLower())
        End Set
    End Property
End Class

<Serializable()> _
Public Class PopSetting
    <XmlElement()> _
    Public Host As String
    <XmlElement()> _
    Public Port As Integer
    <XmlElement()> _
    Public UseSsl As Boolean
    <XmlElement()> _
    Public User As String
    <XmlElement()> _
    Public Password As String

    <XmlIgnore()> _
    Public ReadOnly Property Email As String
        Get
            ' A User without an @ has @ and Host appended to form the address.
            If User.Contains("@") Then
                Return User
            Else
                Return User & "@" & Host
            End If
        End Get
    End Property

    Public Function GetPop3Client() As Chilkat.MailMan
        Dim mailman As New Chilkat.MailMan()
        mailman.UnlockComponent("<CHILKAT-UNLOCK-CODE>")
        mailman.MailHost = Host
        mailman.MailPort = Port
        mailman.PopSsl = UseSsl
        mailman.PopUsername = User
        mailman.PopPassword = Password
        mailman.ImmediateDelete = False
        Return mailman
    End Function
End Class

<Serializable()> _
Public Class SmtpSetting
    Inherits PopSetting

    <XmlElement()> _
    Public [From] As String
End Class
