Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

''' <summary>
''' Answers the program's message boxes while a job runs, pressing the named button, and keeps
''' their texts.
''' </summary>
Friend Class MessageBoxes
    Implements IDisposable

    ''' <summary>
    ''' The timer is a Windows Forms timer, so each tick runs on the thread that owns the message
    ''' box and only while that thread pumps messages; a modal message box runs such a loop, which
    ''' lets a 100 ms poll answer it.
    ''' </summary>
    Private WithEvents ticker As New System.Windows.Forms.Timer With {.Interval = 100}
    ''' <summary>
    ''' Compared with each button's text after its ampersands are removed, so an answer of "Yes"
    ''' matches a button labelled "&amp;Yes".
    ''' </summary>
    Private ReadOnly answer As String
    ''' <summary>
    ''' Each visible message box is added once per tick, in the order seen; a box that no button
    ''' matches stays open and is added again on every later tick.
    ''' </summary>
    Public ReadOnly Texts As New List(Of String)

    ''' <summary>
    ''' Polling starts here, so the object must exist before the code that shows boxes runs; the
    ''' default presses "OK".
    ''' </summary>
    Public Sub New(Optional ByVal answer As String = "OK")
        Me.answer = answer
        ticker.Start()
    End Sub

    ''' <summary>
    ''' Message boxes are found by the type name of their form, and their text is read from the
    ''' non-public field by reflection; if that field is absent, GetField returns Nothing and
    ''' GetValue throws.
    ''' </summary>
    Private Sub ticker_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles ticker.Tick
        For Each f As Form In Application.OpenForms
            If f.GetType().Name = "MessageBoxForm" AndAlso f.Visible Then
                Texts.Add(CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)))
                For Each c As Control In f.Controls
                    ' A button is pressed when its text matches the answer, or whatever its text
                    ' when it is the form's only control; after one click the tick ends, so at
                    ' most one box is answered per tick and any other waits for the next.
                    If TypeOf c Is Button AndAlso (c.Text.Replace("&", "") = answer OrElse f.Controls.Count = 1) Then
                        CType(c, Button).PerformClick()
                        Exit Sub
                    End If
                Next
            End If
        Next
    End Sub

    ''' <summary>
    ''' Boxes shown after this are no longer answered, which is why the tests keep the calls that
    ''' show boxes inside the Using block.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ticker.Stop()
        ticker.Dispose()
    End Sub
End Class

''' <summary>
''' A server on 127.0.0.1, at a port of its own choosing, that gives each connection a session on a
''' thread of its own, so that one left open does not hold up the next.
''' </summary>
Friend MustInherit Class LoopbackServer
    Implements IDisposable

    ''' <summary>
    ''' Port 0 lets the system pick a free port, which Port reads back once the listener has
    ''' started.
    ''' </summary>
    Private ReadOnly listener As New TcpListener(IPAddress.Loopback, 0)

    ''' <summary>
    ''' The base constructor runs before a derived class's field initializers and constructor, so
    ''' accepting has already begun when, for example, Pop3Responder fills its list; clients should
    ''' connect only after construction returns.
    ''' </summary>
    Protected Sub New()
        listener.Start()
        Dim t As New Thread(AddressOf Serve)
        ' Background threads do not keep the test process alive if Dispose is never called.
        t.IsBackground = True
        t.Start()
    End Sub

    Public ReadOnly Property Port() As Integer
        Get
            Return CType(listener.LocalEndpoint, IPEndPoint).Port
        End Get
    End Property

    ''' <summary>
    ''' Each accepted client gets its own session thread; when Dispose stops the listener,
    ''' AcceptTcpClient throws and the empty Catch ends the loop without an error.
    ''' </summary>
    Private Sub Serve()
        Try
            Do
                Dim t As New Thread(AddressOf Session)
                t.IsBackground = True
                t.Start(listener.AcceptTcpClient())
            Loop
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Takes Object so that it fits a parameterized thread start; the writer ends lines with CRLF
    ''' as both protocols need, and AutoFlush sends each reply at once so the client is not left
    ''' waiting for it.
    ''' </summary>
    Private Sub Session(ByVal client As Object)
        Using stream As NetworkStream = CType(client, TcpClient).GetStream()
            Session(New StreamReader(stream), New StreamWriter(stream) With {.NewLine = vbCrLf, .AutoFlush = True})
        End Using
    End Sub

    ''' <summary>
    ''' The connection closes when this returns, because the Using block above disposes the stream.
    ''' </summary>
    Protected MustOverride Sub Session(ByVal reader As StreamReader, ByVal writer As StreamWriter)

    ''' <summary>
    ''' Only accepting stops; sessions already running carry on until their clients leave.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        listener.Stop()
    End Sub
End Class

''' <summary>
''' An SMTP server that keeps each message it is sent, with its recipient. It stands in for
''' netDumbster, which cannot take a message with an attachment from Mono's SmtpClient.
''' </summary>
Friend Class SmtpResponder
    Inherits LoopbackServer

    ''' <summary>
    ''' Each entry pairs the last RCPT TO address with the message text; sessions run on separate
    ''' threads, so adding is locked and readers should lock the list too.
    ''' </summary>
    Public ReadOnly Received As New List(Of KeyValuePair(Of String, String))

    Protected Overrides Sub Session(ByVal reader As StreamReader, ByVal writer As StreamWriter)
        ' Kept across messages in a session, and with several RCPT TO lines only the last one is
        ' kept.
        Dim recipient As String = ""
        writer.WriteLine("220 ready")
        Do
            Dim line As String = reader.ReadLine()
            If line Is Nothing OrElse line.ToUpperInvariant() = "QUIT" Then Exit Do
            ' Substring(8) drops the eight characters of "RCPT TO:", and the Trim strips brackets
            ' and spaces, so "RCPT TO: <x>" gives "x".
            If line.ToUpperInvariant().StartsWith("RCPT TO:") Then recipient = line.Substring(8).Trim("<"c, ">"c, " "c)
            If line.ToUpperInvariant() = "DATA" Then
                writer.WriteLine("354 go on")
                Dim data As New Text.StringBuilder
                ' The body runs until a line holding only a dot; each line gets its CRLF back, and
                ' leading dots are stored as sent.
                line = reader.ReadLine()
                Do Until line = "."
                    data.Append(line).Append(vbCrLf)
                    line = reader.ReadLine()
                Loop
                SyncLock Received
                    Received.Add(New KeyValuePair(Of String, String)(recipient, data.ToString()))
                End SyncLock
            End If
            ' Every other command, including HELO, EHLO and MAIL FROM, gets 250; after DATA this
            ' 250 follows the terminating dot and accepts the message.
            writer.WriteLine("250 ok")
        Loop
        writer.WriteLine("221 bye")
    End Sub
End Class

''' <summary>
''' A POP3 server for the receive job: it serves the messages given to it and removes the ones
''' deleted when a session quits.
''' </summary>
Friend Class Pop3Responder
    Inherits LoopbackServer

    ''' <summary>
    ''' Shared by all sessions and numbered from 1 in list order; entries are removed only when a
    ''' session quits.
    ''' </summary>
    Public ReadOnly Messages As New List(Of String)

    Public Sub New(ByVal ParamArray messages As String())
        Me.Messages.AddRange(messages)
    End Sub

    Protected Overrides Sub Session(ByVal reader As StreamReader, ByVal writer As StreamWriter)
        ' Deletions are applied only at QUIT, so a session whose connection drops first deletes
        ' nothing.
        Dim deleted As New List(Of Integer)
        writer.WriteLine("+OK ready")
        Do
            Dim line As String = reader.ReadLine()
            If line Is Nothing Then Exit Sub
            Dim words As String() = line.Split(" "c)
            ' The numeric argument, or 0 when there is none; Val reads the leading digits, so
            ' "RETR 2" gives 2 and "TOP 1 0" gives 1, and the line count of TOP is not used.
            Dim n As Integer = If(words.Length > 1, CInt(Val(words(1))), 0)
            Select Case words(0).ToUpperInvariant()
                Case "CAPA"
                    writer.WriteLine("+OK" & vbCrLf & "USER" & vbCrLf & "TOP" & vbCrLf & "UIDL" & vbCrLf & ".")
                Case "USER", "PASS", "NOOP", "RSET"
                    writer.WriteLine("+OK")
                Case "STAT"
                    ' The size reported is the total character count of all the messages.
                    writer.WriteLine("+OK " & Messages.Count & " " & String.Concat(Messages).Length)
                Case "LIST", "UIDL"
                    writer.WriteLine("+OK")
                    For i As Integer = 1 To Messages.Count
                        ' LIST gives each message's character length; UIDL gives "m" and its
                        ' number, so ids shift once a deletion renumbers the list.
                        writer.WriteLine(i & " " & If(words(0).ToUpperInvariant() = "LIST", CStr(Messages(i - 1).Length), "m" & i))
                    Next
                    writer.WriteLine(".")
                Case "TOP", "RETR"
                    Dim text As String = Messages(n - 1)
                    ' TOP sends the headers only: for "A: 1" & CRLF & CRLF & "body", IndexOf gives
                    ' 4 and the substring keeps "A: 1" & CRLF.
                    If words(0).ToUpperInvariant() = "TOP" Then text = text.Substring(0, text.IndexOf(vbCrLf & vbCrLf) + 2)
                    writer.WriteLine("+OK")
                    For Each part As String In text.Split(New String() {vbCrLf}, StringSplitOptions.None)
                        ' A line starting with a dot gets a second dot, so the client cannot
                        ' mistake it for the terminator.
                        writer.WriteLine(If(part.StartsWith("."), "." & part, part))
                    Next
                    writer.WriteLine(".")
                Case "DELE"
                    deleted.Add(n - 1)
                    writer.WriteLine("+OK")
                Case "QUIT"
                    ' Removing from the highest index down keeps the lower indexes in place:
                    ' deleting messages 1 and 3 removes index 2, then index 0.
                    deleted.Sort()
                    deleted.Reverse()
                    For Each i As Integer In deleted
                        Messages.RemoveAt(i)
                    Next
                    writer.WriteLine("+OK bye")
                    Exit Sub
                Case Else
                    writer.WriteLine("-ERR")
            End Select
        Loop
    End Sub

    ''' <summary>
    ''' A message with one attachment, as a device sends its records.
    ''' </summary>
    Public Shared Function Mail(ByVal subject As String, ByVal attachment As String, ByVal content As String) As String
        ' A multipart message with boundary "b" and a plain text part, followed by an attachment
        ' holding the content's ASCII bytes in base64; its CRLF line ends match the split that
        ' RETR uses.
        Return "From: device@example.com" & vbCrLf & "To: me@example.com" & vbCrLf & "Subject: " & subject & vbCrLf &
            "MIME-Version: 1.0" & vbCrLf & "Content-Type: multipart/mixed; boundary=""b""" & vbCrLf & vbCrLf &
            "--b" & vbCrLf & "Content-Type: text/plain" & vbCrLf & vbCrLf & "records" & vbCrLf &
            "--b" & vbCrLf & "Content-Type: text/csv; name=""" & attachment & """" & vbCrLf &
            "Content-Disposition: attachment; filename=""" & attachment & """" & vbCrLf &
            "Content-Transfer-Encoding: base64" & vbCrLf & vbCrLf &
            Convert.ToBase64String(Text.Encoding.ASCII.GetBytes(content)) & vbCrLf & "--b--" & vbCrLf
    End Function
End Class
