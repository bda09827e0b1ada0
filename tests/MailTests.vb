' Tests for the SMTP sender, run against a local SMTP peer and local proxy peers. They cover the
' commands sent, the MIME message built, proxies, TLS, failures and address checks. NewSmtp makes
' a client whose ErrorOccurred texts go into a list, and assertions use that list as their failure
' message. Mail gives a message with non-ASCII display name and subject. The peer's received
' message is split on Sep: chunk 0 is the top headers, then the HTML body, then one chunk per
' resource or attachment, and last the closing "--". Part reads one such chunk.
Imports System.Net
Imports System.Net.Mail
Imports System.Net.Sockets
Imports System.Text
Imports System.Text.RegularExpressions
Imports BRIROVO.Net.Mail
Imports Starksoft.Net.Proxy

Public Class MailTests
    ''' <summary>
    ''' Splitting a received message on this boundary gives the top headers first and a last chunk
    ''' holding only "--" and its line end.
    ''' </summary>
    Private Const Sep As String = "--====0000ZALVINIA.Net.Mail.SMTPSeparator===="

    ''' <summary>
    ''' The password is always "secret" and the user defaults to empty. A list may be shared by
    ''' several clients, as in FailuresReportAndGiveFalse, where errors.Last() reads the newest
    ''' report.
    ''' </summary>
    Private Shared Function NewSmtp(errors As List(Of String), Optional user As String = "") As SMTP
        Dim m As New SMTP With {.SMTPUser = user, .SMTPPasswd = "secret"}
        AddHandler m.ErrorOccurred, Sub(d) errors.Add(d)
        Return m
    End Function

    ''' <summary>
    ''' Sender and From share one address, so MAIL FROM and From agree; the ü, Å and ö in the name
    ''' and subject reach the headers as UTF-8 B-encoded words.
    ''' </summary>
    Private Shared Function Mail(Optional body As String = "<p>hi</p>") As TMailMessage
        Dim tm As New TMailMessage With {.Sender = New MailAddress("ann@example.test"), .From = New MailAddress("ann@example.test", "Ann Ånström"),
            .Subject = "Grüße", .Body = body, .IsBodyHtml = True}
        tm.To.Add(New MailAddress("bob@example.test", "Bob"))
        Return tm
    End Function

    ''' <summary>A part's headers with their B-encoded words decoded, and its base64 content.</summary>
    Private Shared Function Part(text As String, ByRef content() As Byte) As String
        ' Headers end at the first blank line, so text must hold one. The content substring keeps
        ' the leading CRLFs, which FromBase64String skips as whitespace. The non-greedy pattern
        ' decodes each encoded word in place, e.g. an encoded subject becomes "Subject: Grüße".
        Dim i As Integer = text.IndexOf(vbCrLf & vbCrLf)
        content = Convert.FromBase64String(text.Substring(i))
        Return Regex.Replace(text.Substring(0, i), "=\?UTF-8\?B\?(.*?)\?=", Function(m) Encoding.UTF8.GetString(Convert.FromBase64String(m.Groups(1).Value)))
    End Function

    ''' <summary>
    ''' Each file gets a random folder of its own, so it can keep the exact name asked for, spaces
    ''' and ü included, without clashing with other runs.
    ''' </summary>
    Private Shared Function TempFile(name As String, data() As Byte) As String
        Dim d As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(d)
        File.WriteAllBytes(Path.Combine(d, name), data)
        Return Path.Combine(d, name)
    End Function

    <Fact>
    Public Sub SendsEnvelopeHeadersHtmlBodyPicturesSoundAndAttachment()
        Dim pic As String = TempFile("pic.png", {1, 2, 3}), bg As String = TempFile("bg.jpg", {4, 5}), snd As String = TempFile("s.wav", {6})
        Dim att As String = TempFile("Bericht ü.txt", Encoding.UTF8.GetBytes("report"))
        ' The body mixes a background, a bgsound, an upper-case IMG with an attribute before src,
        ' and a remote image that must be left as written.
        Dim body As String = "<body background=""" & bg & """><bgsound src=""" & snd & """><IMG alt=x src=""" & pic & """> <img src=""https://example.test/x.png""></body>"
        Dim tm As TMailMessage = Mail(body)
        ' The Bcc address must get a RCPT TO but must not appear in the headers.
        tm.CC.Add("carl@example.test") : tm.Bcc.Add("dora@example.test") : tm.Attachments.Add(New FileInfo(att))
        ' Priority "1" must come out as X-Priority: 1, and Receipt as a
        ' Disposition-Notification-To naming From.
        tm.Priority = "1" : tm.Receipt = True
        Using peer As New SmtpPeer
            Dim errors As New List(Of String), m As SMTP = NewSmtp(errors, "ann")
            Assert.True(m.Connect("127.0.0.1", peer.Port))
            Assert.True(m.StartSession())
            ' SendMsgOnly runs inside the session opened by StartSession; the other tests call
            ' SendMsg straight after Connect.
            Assert.True(m.SendMsgOnly(tm), String.Join(vbLf, errors))
            m.QuitSession() : m.Disconnect()
            ' The cid: rewrite is made on what is sent, and the message's own Body stays as given.
            Assert.Equal(body, tm.Body)
            ' EHLO names the host as passed to Connect. The two base64 lines after AUTH LOGIN are
            ' the credentials. RCPT TO follows To, CC, Bcc in that order.
            Assert.Equal({"EHLO 127.0.0.1", "AUTH LOGIN", "YW5u", "c2VjcmV0", "MAIL FROM: <ann@example.test>", "RCPT TO: <bob@example.test>",
                          "RCPT TO: <carl@example.test>", "RCPT TO: <dora@example.test>", "DATA"}, peer.Log.Take(9))
            ' c starts as Nothing because it is only filled through Part's ByRef argument.
            Dim parts() As String = peer.Messages.Single().Split({Sep}, StringSplitOptions.None), c() As Byte = Nothing
            Dim head As String = Regex.Replace(parts(0), "=\?UTF-8\?B\?(.*?)\?=", Function(x) Encoding.UTF8.GetString(Convert.FromBase64String(x.Groups(1).Value)))
            ' The CC added as a bare string gets its local part as display name. Date and
            ' Message-ID are only checked for presence.
            For Each h In {"From: ""Ann Ånström"" <ann@example.test>", "To: ""Bob"" <bob@example.test>", "Cc: ""carl"" <carl@example.test>", "Subject: Grüße",
                           "X-Priority: 1", "Disposition-Notification-To: ""Ann Ånström"" <ann@example.test>", "Date: ", "Message-ID: <"}
                ' A CRLF is put before both sides so each header must begin a line, the first one
                ' included.
                Assert.Contains(vbCrLf & h, vbCrLf & head)
            Next
            Assert.DoesNotContain("dora", head)
            Assert.Contains("text/html; charset=""utf-8""", Part(parts(1), c))
            ' Images are numbered from 00 in body order. The background and the sound get fixed
            ' IDs, and the https image is untouched.
            Assert.Equal("<body background=""cid:TNMSBACKGROUNDPICTURE""><bgsound src=""cid:TNMSBACKGROUNDSOUND""><IMG alt=x src=""cid:TNMSINNERRESOURCES00""> <img src=""https://example.test/x.png""></body>", Encoding.UTF8.GetString(c))
            ' Resource parts come in the order inner image, background picture, sound, then the
            ' attachment, whose UTF-8 name is checked decoded.
            Dim expect = {"Content-ID: <TNMSINNERRESOURCES00>", "Content-ID: <TNMSBACKGROUNDPICTURE>", "Content-ID: <TNMSBACKGROUNDSOUND>", "attachment; filename=""Bericht ü.txt"""}
            Dim data()() As Byte = {New Byte() {1, 2, 3}, New Byte() {4, 5}, New Byte() {6}, Encoding.UTF8.GetBytes("report")}
            For i As Integer = 0 To 3
                Assert.Contains(expect(i), Part(parts(i + 2), c))
                Assert.Equal(data(i), c)
            Next
            ' Header chunk, body, three resources, one attachment and the closing chunk make
            ' seven.
            Assert.Equal(7, parts.Length)
            Assert.Equal("--", parts(6).Trim())
        End Using
    End Sub

    <Fact>
    Public Sub SendsThroughSocks5WithLoginAndThroughHttpConnect()
        ' One SMTP peer is reached through each proxy in turn; the SOCKS peer asks for the login
        ' pu/pw, while the HTTP peer takes none.
        Using peer As New SmtpPeer, socks As New ProxyPeer With {.User = "pu", .Password = "pw"}, http As New ProxyPeer With {.Http = True}
            For Each p In {socks, http}
                Dim errors As New List(Of String), m As SMTP = NewSmtp(errors)
                m.ProxyHost = "127.0.0.1" : m.ProxyPort = p.Port : m.ProxyProtocol = If(p.Http, ProxyType.Http, ProxyType.Socks5)
                ' Both assignments after the colon belong to the single-line If, so only the
                ' SOCKS5 client gets a login.
                If Not p.Http Then m.ProxyUser = "pu" : m.ProxyPasswd = "pw"
                ' The host is given as "localhost" so the proxy, not the client, resolves it, and
                ' the proxy logs show the name.
                Assert.True(m.Connect("localhost", peer.Port), String.Join(vbLf, errors))
                Assert.True(m.SendMsg(Mail()), String.Join(vbLf, errors))
                m.Disconnect()
            Next
            Assert.Equal(2, peer.Messages.Count)
            ' The SOCKS peer logs the login it received and then the target it was asked for.
            Assert.Equal({"pu:pw", "localhost:" & peer.Port}, socks.Log)
            Assert.Equal({"CONNECT localhost:" & peer.Port & " HTTP/1.1"}, http.Log)
        End Using
    End Sub

    <Theory, InlineData(SecureProtocol.SSL), InlineData(SecureProtocol.TLS)>
    Public Sub SendsOverTls(protocol As SecureProtocol)
        ' With SSL the peer speaks TLS from the first byte; with TLS it starts plain and switches
        ' on STARTTLS. TrustedCert lets validation for "localhost" pass.
        Using peer As New SmtpPeer With {.Cert = SmtpPeer.TrustedCert, .SslFromStart = protocol = SecureProtocol.SSL}
            Dim errors As New List(Of String), m As SMTP = NewSmtp(errors, "ann")
            m.Protocol = protocol
            Assert.True(m.Connect("localhost", peer.Port), String.Join(vbLf, errors))
            Assert.True(m.SendMsg(Mail()), String.Join(vbLf, errors))
            m.Disconnect()
            Assert.Single(peer.Messages)
            ' The peer prefixes lines read over TLS with "[tls]"; after STARTTLS the client must
            ' send EHLO again.
            Assert.Equal(If(protocol = SecureProtocol.SSL, {"[tls] EHLO localhost"}, {"EHLO localhost", "STARTTLS", "[tls] EHLO localhost"}), peer.Log.Take(If(protocol = SecureProtocol.SSL, 1, 3)))
            Assert.Contains("[tls] MAIL FROM: <ann@example.test>", peer.Log)
        End Using
    End Sub

    <Fact>
    Public Sub FailuresReportAndGiveFalse()
        Dim errors As New List(Of String), m As SMTP = NewSmtp(errors, "ann")
        ' Port 0 yields a free port, and stopping the listener leaves nothing on it, so Connect
        ' fails and reports exactly one error.
        Dim free As New TcpListener(IPAddress.Loopback, 0)
        free.Start() : Dim port As Integer = CType(free.LocalEndpoint, IPEndPoint).Port : free.Stop()
        Assert.False(m.Connect("127.0.0.1", port))
        Assert.Single(errors)
        ' EHLO is answered in two lines, the first longer than two reads, as servers list what they can do.
        Using peer As New SmtpPeer With {.Ehlo = "250-peer " & New String("x"c, 3000) & vbCrLf & "250 AUTH LOGIN"}
            ' The peer answers 535 to this user, and the report names the step after which the
            ' refusal came.
            m = NewSmtp(errors, "nobody")
            Assert.True(m.Connect("127.0.0.1", peer.Port))
            Assert.False(m.SendMsg(Mail()))
            Assert.StartsWith("Error occurred after encrypted user name: 535", errors.Last())
            ' Right user, wrong password: TestLogon gives False and reports a 535 after the login
            ' step.
            m = NewSmtp(errors, "ann") : m.SMTPPasswd = "wrong"
            Assert.True(m.Connect("127.0.0.1", peer.Port))
            Assert.False(m.TestLogon())
            Assert.StartsWith("Error occurred after logged in: 535", errors.Last())
            ' The log is cleared so the counts below cover this session only.
            peer.RejectMail = True : peer.Log.Clear()
            m = NewSmtp(errors, "ann")
            Assert.True(m.Connect("127.0.0.1", peer.Port))
            Assert.True(m.StartSession())
            Assert.False(m.SendMsgOnly(Mail()))
            Assert.StartsWith("Error occurred after sent MAIL FROM command: 550", errors.Last())
            ' The first refusal ends the session and starts a new one for the second try.
            Assert.Equal(2, peer.Log.Where(Function(l) l.StartsWith("MAIL FROM")).Count())
            ' Each of the two tries authenticates anew, so AUTH shows up twice.
            Assert.Equal(2, peer.Log.Where(Function(l) l.StartsWith("AUTH")).Count())
            ' With DATA refused, the body is sent in full and the 554 comes after the end tag.
            peer.RejectMail = False : peer.RejectData = True
            m = NewSmtp(errors, "ann")
            Assert.True(m.Connect("127.0.0.1", peer.Port))
            Assert.False(m.SendMsg(Mail()))
            Assert.StartsWith("Error occurred after sent the end tag: 554", errors.Last())
        End Using
    End Sub

    <Fact>
    Public Sub LeavesWhatIsNoFileAsWrittenAndSendsFileUris()
        Dim snd As String = New Uri(TempFile("s.wav", {6})).AbsoluteUri, c() As Byte = Nothing
        ' The remote background, the relative pic.png (no such file here) and the data: image must
        ' all stay as written.
        Dim body As String = "<body background=""https://example.test/bg.jpg""><bgsound src=""" & snd & """><img src=""pic.png""><IMG src=""data:image/png;base64,AAAA""></body>"
        Using peer As New SmtpPeer
            Dim errors As New List(Of String), m As SMTP = NewSmtp(errors)
            Assert.True(m.Connect("127.0.0.1", peer.Port))
            Assert.True(m.SendMsg(Mail(body)), String.Join(vbLf, errors))
            m.Disconnect()
            Dim parts() As String = peer.Messages.Single().Split({Sep}, StringSplitOptions.None)
            Part(parts(1), c)
            Assert.Equal(body.Replace(snd, "cid:TNMSBACKGROUNDSOUND"), Encoding.UTF8.GetString(c))
            Assert.Contains("Content-ID: <TNMSBACKGROUNDSOUND>", Part(parts(2), c))
            Assert.Equal(New Byte() {6}, c)
            ' Header chunk, body, the one sound resource and the closing chunk make four.
            Assert.Equal(4, parts.Length)
        End Using
    End Sub

    <Fact>
    Public Sub AddressRules()
        ' Surrounding spaces, dots, hyphens, underscores and a one-letter top-level domain are
        ' accepted.
        For Each ok In {"ann@example.test", " a.b-c_d@mail.example.co.uk ", "x@y.z"}
            Assert.True(TMailMessage.CheckEmailAddress(ok), ok)
        Next
        ' Rejected: Nothing, empty, a missing local part or domain, a domain without a dot or with
        ' an empty label, two @, two dots in a row, and quote, space, comma, semicolon or
        ' parentheses.
        For Each bad In {Nothing, "", "ann", "@example.test", "ann@", "ann@example", "ann@example.", "ann@.test", "a@b@c.test", "a..b@c.test",
                         "a""b@c.test", "a b@c.test", "a,b@c.test", "a;b@c.test", "a(b)@c.test"}
            Assert.False(TMailMessage.CheckEmailAddress(bad), bad)
        Next
        ' Contains matches addresses whatever their case, in both the local part and the domain.
        Dim list As New TMailAddressCollection From {New MailAddress("Ann@Example.Test")}
        Assert.True(list.Contains(New MailAddress("ann@example.TEST")))
        Assert.False(list.Contains(New MailAddress("bob@example.test")))
    End Sub

End Class
