' Sends mail over SMTP through a TcpClient, either directly or through a proxy, with implicit SSL,
' STARTTLS or plain text, and builds the multipart MIME message by hand. Callers set the server,
' login and proxy properties and call Connect. They then call either SendMsg, which greets, logs
' in, sends and quits in one call, or StartSession followed by SendMsgOnly, QuitSession and
' Disconnect; TestLogon runs the login alone. Every command goes out through SendData and every
' reply comes back through ReceiveData, which both use _sslStream once it is authenticated and the
' plain socket before that. A reply counts as success when its first character is 2 or 3, and most
' exceptions are caught and passed as text to ErrorOccurred, while Progress reports each stage by
' number.
Imports System.IO
Imports System.Text
Imports BRIROVO.Utility.TDateTime
Imports BRIROVO.Utility.General
Imports Microsoft.VisualBasic.FileIO
Imports System.Security.Cryptography.X509Certificates
Imports System.Net.Sockets
Imports System.Net.Security
Imports Starksoft.Net.Proxy
Imports System.Net.Mail
Namespace Net.Mail
Public Class SMTP
    ''' <summary>
    ''' Set by Connect, either to a direct socket or to the tunnel the proxy client returns. Its
    ''' NetworkStream is also what any SslStream wraps.
    ''' </summary>
    Private _tcp As TcpClient = Nothing
    ''' <summary>
    ''' Stays Nothing on a plain connection. Connect sets it in SSL mode, and the login sets it
    ''' after STARTTLS in TLS mode. SendData and ReceiveData use it only once it is authenticated
    ''' and fall back to _tcp.Client otherwise.
    ''' </summary>
    Private _sslStream As SslStream
    Private _proxyHost As String = String.Empty
    Private _proxyPort As Integer
    Private _proxyUser As String = String.Empty
    Private _proxyPasswd As String = String.Empty
    Private _smtpUser As String = String.Empty
    Private _smtpPasswd As String = String.Empty
    Private _proxyProtocol As ProxyType
    Private _smtpServer As String = String.Empty
    Private _smtpPort As Integer
    ''' <summary>
    ''' Decides when encryption starts. SSL wraps the stream as soon as Connect opens it, and TLS
    ''' upgrades only after STARTTLS during login; with any other value the session stays in plain
    ''' text.
    ''' </summary>
    Private _protocol As SecureProtocol

    Public Property ProxyProtocol() As ProxyType
        Get
            Return _proxyProtocol
        End Get
        Set(ByVal value As ProxyType)
            _proxyProtocol = value
        End Set
    End Property
    Public Property Protocol() As SecureProtocol
        Get
            Return _protocol
        End Get
        Set(ByVal value As SecureProtocol)
            _protocol = value
        End Set
    End Property
    Public Property ProxyHost() As String
        Get
            Return _proxyHost
        End Get
        Set(ByVal value As String)
            _proxyHost = value
        End Set
    End Property
    Public Property ProxyPort() As Integer
        Get
            ' A stored 0 means unset, so the getter reports 1080 instead; setting 0 therefore
            ' reads back as 1080.
            If (_proxyPort = 0) Then
                Return 1080
            Else
                Return _proxyPort
            End If
        End Get
        Set(ByVal value As Integer)
            _proxyPort = value
        End Set
    End Property
    Public Property SMTPPort() As Integer
        Get
            ' Same rule as ProxyPort, with 25 as the default. Connect writes its clamped port
            ' here, so after Connect(host, 70000) this reads 25.
            If (_smtpPort = 0) Then
                Return 25
            Else
                Return _smtpPort
            End If
        End Get
        Set(ByVal value As Integer)
            _smtpPort = value
        End Set
    End Property
    Public Property ProxyUser() As String
        Get
            Return _proxyUser
        End Get
        Set(ByVal value As String)
            _proxyUser = value
        End Set
    End Property
    Public Property ProxyPasswd() As String
        Get
            Return _proxyPasswd
        End Get
        Set(ByVal value As String)
            _proxyPasswd = value
        End Set
    End Property
    ''' <summary>
    ''' Connect overwrites this with the host it reached, and EHLO, the STARTTLS handshake and the
    ''' reconnect in SendMsgOnly all use it.
    ''' </summary>
    Public Property SMTPServer() As String
        Get
            Return _smtpServer
        End Get
        Set(ByVal value As String)
            _smtpServer = value
        End Set
    End Property
    Public Property SMTPUser() As String
        Get
            Return _smtpUser
        End Get
        Set(ByVal value As String)
            _smtpUser = value
        End Set
    End Property
    Public Property SMTPPasswd() As String
        Get
            Return _smtpPasswd
        End Get
        Set(ByVal value As String)
            _smtpPasswd = value
        End Set
    End Property
    Public Sub Disconnect()
        ' Errors are ignored so that each close still runs. On a plain connection _sslStream is
        ' Nothing, and its Close would otherwise stop the method before the socket is closed.
        On Error Resume Next
        RaiseEvent Progress(16, "Disconnecting from the SMTP server...")
        _sslStream.Close()
        _sslStream = Nothing
        _tcp.Close()
        _tcp = Nothing
    End Sub
    ''' <summary>
    ''' Opens the socket and, in SSL mode, completes the TLS handshake; no SMTP text is exchanged
    ''' here, so the server greeting is still waiting for StartSession or SendMsg to read it.
    ''' Returns False and raises ErrorOccurred when the host cannot be reached or the handshake
    ''' fails.
    ''' </summary>
    Public Function Connect(ByVal smtpServer As String, Optional ByVal smtpPort As Integer = 25) As Boolean
        Dim proxyClientFactory As ProxyClientFactory
        Dim proxyClient As IProxyClient

        RaiseEvent Progress(0, "Searching and connecting to the SMTP server...")

        ' An out-of-range port falls back to 25 instead of failing, so 0 and 70000 both connect on
        ' 25.
        If smtpPort < 1 Or smtpPort > 65535 Then
            _smtpPort = 25
        Else
            _smtpPort = smtpPort
        End If

        Try
            ' A non-empty ProxyHost routes the connection through the proxy library. Credentials
            ' are passed only when ProxyUser is set, and ProxyPort supplies 1080 when none was
            ' given.
            If ProxyHost.Length > 0 Then
                proxyClient = Nothing
                proxyClientFactory = New ProxyClientFactory
                If ProxyUser.Length > 0 Then
                    proxyClient = proxyClientFactory.CreateProxyClient(ProxyProtocol, ProxyHost, ProxyPort, ProxyUser, ProxyPasswd)
                Else
                    proxyClient = proxyClientFactory.CreateProxyClient(ProxyProtocol, ProxyHost, ProxyPort)
                End If
                ' The proxy client returns a TcpClient already tunnelled to the SMTP server, so
                ' the rest of the class treats it like a direct connection.
                _tcp = proxyClient.CreateConnection(smtpServer, _smtpPort)
            Else
                _tcp = New TcpClient(smtpServer, _smtpPort)
            End If
            ' Both timeouts are in milliseconds. A read that waits longer than ReceiveTimeout
            ' throws, and ReceiveData reports that through ErrorOccurred and returns an empty
            ' reply.
            _tcp.SendTimeout = 142222
            _tcp.ReceiveTimeout = 16000
            _smtpServer = smtpServer
            If Protocol = SecureProtocol.SSL Then
                ' With implicit SSL the whole session is encrypted from the first byte.
                ' Certificates are checked by ValidateServerCertificate, so any policy error makes
                ' AuthenticateAsClient throw, which the Catch turns into False.
                _sslStream = New SslStream(_tcp.GetStream(), False, AddressOf ValidateServerCertificate)
                _sslStream.AuthenticateAsClient(smtpServer)
                Return _sslStream.IsAuthenticated
            Else
                ' In TLS or plain mode, success only means that the socket is open; in TLS mode
                ' the upgrade happens later, after STARTTLS.
                Return _tcp.Connected
            End If
        Catch ex As Exception
            RaiseEvent ErrorOccurred(ex.ToString)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Sends QUIT but reads no reply; Disconnect is what closes the socket.
    ''' </summary>
    Public Sub QuitSession()
        Try
            RaiseEvent Progress(15, "Quitting the SMTP session...")
            SendData("QUIT" & vbCrLf)
        Catch ex As Exception
            RaiseEvent ErrorOccurred(ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Reads the greeting and logs in on a connection opened by Connect. SendMsg repeats the same
    ''' exchange inline, so any change to the login steps belongs in both methods.
    ''' </summary>
    Public Function StartSession() As Boolean
        Dim s As String = String.Empty
        Try
            If Protocol = SecureProtocol.SSL Then
                ' Calling this before a successful Connect leaves the checked object as Nothing,
                ' so the check throws and the Catch returns False.
                If Not _sslStream.IsAuthenticated Then
                    RaiseEvent ErrorOccurred("Lost SMTP connection.")
                    Return False
                End If
            Else
                If Not _tcp.Connected Then
                    RaiseEvent ErrorOccurred("Lost SMTP connection.")
                    Return False
                End If
            End If
            ' The server speaks first after a connection opens, so its greeting (220) must be read
            ' before any command; otherwise every later reply would be read one step behind.
            s = ReceiveData()
            If Left(s, 1) <> "2" AndAlso Left(s, 1) <> "3" Then
                RaiseEvent ErrorOccurred("Error occurred after connected: " & s)
                Return False
            End If

            RaiseEvent Progress(1, "Authenticating the logon information...")

            ' A login runs only when SMTPUser is set. Without it the session is a bare EHLO, and
            ' no STARTTLS is sent even in TLS mode.
            If SMTPUser.Length > 0 Then
                SendData("EHLO " & SMTPServer & vbCrLf)
                s = ReceiveData()
                If Left(s, 1) <> "2" AndAlso Left(s, 1) <> "3" Then
                    RaiseEvent ErrorOccurred("Error occurred after sent EHLO command: " & s)
                    Return False
                End If
                If Protocol = SecureProtocol.TLS Then
                    SendData("STARTTLS" & vbCrLf)
                    s = ReceiveData()
                    If Left(s, 1) <> "2" AndAlso Left(s, 1) <> "3" Then
                        RaiseEvent ErrorOccurred("Error occurred after sent STARTTLS command: " & s)
                        Return False
                    End If
                    ' The new SslStream wraps the same socket stream, and once IsAuthenticated is
                    ' True, SendData and ReceiveData switch to it. EHLO is sent again because the
                    ' server discards the earlier one after the upgrade, and its reply is read to
                    ' keep commands and replies in step.
                    _sslStream = New SslStream(_tcp.GetStream(), False, AddressOf ValidateServerCertificate)
                    _sslStream.AuthenticateAsClient(SMTPServer)
                    SendData("EHLO " & SMTPServer & vbCrLf)
                    ReceiveData()
                End If
                ' AUTH LOGIN sends the user name and then the password, each as one Base64 line,
                ' in answer to the server's 334 prompts.
                SendData("AUTH LOGIN" & vbCrLf)
                s = ReceiveData()
                SendData(Convert.ToBase64String(Encoding.UTF8.GetBytes(SMTPUser)) & vbCrLf)
                s = ReceiveData()
                If Left(s, 1) <> "2" AndAlso Left(s, 1) <> "3" Then
                    RaiseEvent ErrorOccurred("Error occurred after encrypted user name: " & s)
                    Return False
                End If
                SendData(Convert.ToBase64String(Encoding.UTF8.GetBytes(SMTPPasswd)) & vbCrLf)
            Else
                SendData("EHLO " & SMTPServer & vbCrLf)
            End If
            ' This reply answers the password (235 when accepted) or, when there is no user, the
            ' EHLO (250); both pass the 2-or-3 check.
            s = ReceiveData()
            If Left(s, 1) <> "2" AndAlso Left(s, 1) <> "3" Then
                RaiseEvent ErrorOccurred("Error occurred after logged in: " & s)
                Return False
            End If
        Catch ex As Exception
            RaiseEvent ErrorOccurred(ex.ToString)
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Sends one message on a session already started by StartSession or SendMsg, writing the MIME
    ''' text between DATA and the final dot. For HTML bodies, local files named by img src,
    ''' background and bgsound are sent as inline parts, and the body's references to them become
    ''' cid: links. theMail.Body is rewritten while the message is built, and tbody keeps the
    ''' original so that every exit after the envelope sets tmm.Body back.
    ''' </summary>
    Public Function SendMsgOnly(ByVal tmm As TMailMessage) As Boolean
        Dim returnCode As String = String.Empty
        Dim headerContent As String = String.Empty
        Dim bodyContent As String = String.Empty
        Dim sstart As Integer
        Dim send As Integer
        Dim innerResources As New Collection
        Dim bookmark As Integer
        Dim sBackGround As String = String.Empty
        Dim sBackSound As String = String.Empty
        Dim p As Integer
        Dim tbody As String = String.Empty
        Dim trycount As Integer
        Dim theMail As TMailMessage
        Dim u As Uri = Nothing
        Dim sBody As String = String.Empty

        Try
            If Protocol = SecureProtocol.SSL Then
                If Not _sslStream.IsAuthenticated Then
                    RaiseEvent ErrorOccurred("Lost SMTP connection.")
                    Return False
                End If
            Else
                If Not _tcp.Connected Then
                    RaiseEvent ErrorOccurred("Lost SMTP connection.")
                    Return False
                End If
            End If
jumpfrom:
            theMail = tmm
            tbody = theMail.Body

            RaiseEvent Progress(2, "Sending the envelope...")

            ' The envelope sender comes from Sender, while the From header below comes from From,
            ' so the two can differ.
            SendData("MAIL FROM: <" & theMail.Sender.Address & ">" & vbCrLf)
            returnCode = ReceiveData()
            If Left(returnCode, 1) <> "2" AndAlso Left(returnCode, 1) <> "3" Then
                ' There is one retry. After the first rejected MAIL FROM, the session is closed,
                ' reopened on the stored server and port and logged in again, and the envelope
                ' restarts at jumpfrom. A second rejection, with trycount at 2, gives up.
                trycount += 1
                If trycount >= 2 Then
                    RaiseEvent ErrorOccurred("Error occurred after sent MAIL FROM command: " & returnCode)
                    Return False
                Else
                    QuitSession()
                    Disconnect()
                    Connect(SMTPServer, SMTPPort)
                    If StartSession() Then
                        GoTo jumpfrom
                    Else
                        RaiseEvent ErrorOccurred("Error occurred after sent MAIL FROM command: " & returnCode)
                        Return False
                    End If
                End If
            End If
            ' Every To, CC and Bcc address becomes a RCPT TO, and each reply is read so that the
            ' next command lines up with its own reply. Bcc addresses appear only here and never
            ' in a header.
            For Each m As MailAddress In theMail.To
                SendData("RCPT TO: <" & m.Address & ">" & vbCrLf)
                returnCode = ReceiveData()
            Next
            For Each m As MailAddress In theMail.CC
                SendData("RCPT TO: <" & m.Address & ">" & vbCrLf)
                returnCode = ReceiveData()
            Next
            For Each m As MailAddress In theMail.Bcc
                SendData("RCPT TO: <" & m.Address & ">" & vbCrLf)
                returnCode = ReceiveData()
            Next
            ' The reply to DATA (354) is read before any message text is written.
            SendData("DATA" & vbCrLf)
            returnCode = ReceiveData()

            RaiseEvent Progress(3, "Sending mail header...")

            headerContent = ""
            If theMail.ReplyTo IsNot Nothing AndAlso theMail.ReplyTo.Address.Length() > 0 Then
                ' Each address header uses an encoded word so that non-ASCII names survive. The
                ' display name, or MailAddress.User when the name is blank, is encoded as UTF-8
                ' Base64 inside =?UTF-8?B?...?=, put in quotes and followed by the address in
                ' angle brackets.
                headerContent = "Reply-To: " & Chr(34) & "=?UTF-8?B?" & Convert.ToBase64String(Encoding.UTF8.GetBytes(IIf(theMail.ReplyTo.DisplayName.Trim().Length() < 1, theMail.ReplyTo.User, theMail.ReplyTo.DisplayName).ToString())) & "?=" & Chr(34) & " <" & theMail.ReplyTo.Address & ">" & vbCrLf
                SendData(headerContent)
                headerContent = ""
            End If
            If theMail.From.Address.Length() > 0 Then
                headerContent = "From: " & Chr(34) & "=?UTF-8?B?" & Convert.ToBase64String(Encoding.UTF8.GetBytes(IIf(theMail.From.DisplayName.Trim().Length() < 1, theMail.From.User, theMail.From.DisplayName).ToString())) & "?=" & Chr(34) & " <" & theMail.From.Address & ">" & vbCrLf
                SendData(headerContent)
                headerContent = ""
            End If
            If theMail.To.Count > 0 Then
                headerContent += "To: "
                For Each m As MailAddress In theMail.To
                    headerContent += Chr(34) & "=?UTF-8?B?" & Convert.ToBase64String(Encoding.UTF8.GetBytes(IIf(m.DisplayName.Trim().Length() < 1, m.User, m.DisplayName).ToString())) & "?=" & Chr(34) & " <" & m.Address & ">, "
                Next
                ' Every entry ends with a comma and a space, so the last two characters are cut
                ' off before the line end; with two recipients the line then ends right after the
                ' second address.
                headerContent = Left(headerContent, headerContent.Length() - 2) & vbCrLf
                SendData(headerContent)
            Else
                ' With no To entries, a fixed placeholder keeps the To header present.
                headerContent += "To: <Undisclosed-Recipient>" & vbCrLf
                SendData(headerContent)
            End If
            headerContent = ""
            If theMail.CC.Count > 0 Then
                headerContent += "Cc: "
                For Each m As MailAddress In theMail.CC
                    headerContent += Chr(34) & "=?UTF-8?B?" & Convert.ToBase64String(Encoding.UTF8.GetBytes(IIf(m.DisplayName.Trim().Length() < 1, m.User, m.DisplayName).ToString())) & "?=" & Chr(34) & " <" & m.Address & ">, "
                Next
                headerContent = Left(headerContent, headerContent.Length() - 2) & vbCrLf
                SendData(headerContent)
                headerContent = ""
            End If
            ' With no SendTime, the date is built from local time with its zone offset, such as
            ' "+0100". Otherwise SendTime is sent exactly as given.
            If theMail.SendTime.Trim().Length() = 0 Then
                ' The day has no leading zero, and Weekday counted from vbSunday gives 1 for
                ' Sunday when it is passed to GetEnglishWeekdayName.
                headerContent += "Date: " & GetEnglishWeekdayName(Weekday(Now, vbSunday)) & ", " & Now.Day() & " " & GetEnglishMonthName(Month(Now)) & " " & Year(Now) & " " & Format(Now, "HH:mm:ss") & " " & Replace(Format(Now, "zzz"), ":", "") & vbCrLf
            Else
                headerContent += "Date: " & theMail.SendTime & vbCrLf
            End If
            SendData(headerContent)
            If theMail.Subject.Trim().Length() > 0 Then
                headerContent = "Subject: =?UTF-8?B?" & Convert.ToBase64String(Encoding.UTF8.GetBytes(theMail.Subject)) & "?=" & vbCrLf
                SendData(headerContent)
            End If
            ' The Message-ID joins three runs from GetRndString, of 12, 8 and 8 characters drawn
            ' from digits and lower-case letters, with $ and adds a fixed right-hand side.
            headerContent = "Message-ID: <" & GetRndString("0123456789abcdefghijklmnopqrstuvwxyz", 12) & "$" & GetRndString("0123456789abcdefghijklmnopqrstuvwxyz", 8) & "$" & GetRndString("0123456789abcdefghijklmnopqrstuvwxyz", 8) & "$@com>" & vbCrLf
            SendData(headerContent)
            headerContent = "MIME-Version: 1.0" & vbCrLf
            SendData(headerContent)
            ' The boundary text given here must match every separator line written below, as well
            ' as the closing line that adds a trailing --; changing it means changing all of them.
            headerContent = "Content-Type: multipart/mixed;" & vbCrLf & vbTab & "boundary=" & Chr(34) & "====0000ZALVINIA.Net.Mail.SMTPSeparator====" & Chr(34) & vbCrLf
            SendData(headerContent)
            headerContent = "X-Priority: " & theMail.Priority & vbCrLf
            SendData(headerContent)
            headerContent = "X-Mailer: ZALVINIA.Net.Mail.SMTP" & vbCrLf
            SendData(headerContent)
            headerContent = "X-CompanyURL: https://www.vendor.example/" & vbCrLf
            SendData(headerContent)
            ' The read-receipt address falls back to From when ReceiptReceiver is missing or has a
            ' blank address.
            If theMail.Receipt = True Then
                If theMail.ReceiptReceiver Is Nothing OrElse theMail.ReceiptReceiver.Address.Trim().Length() = 0 Then
                    headerContent = "Disposition-Notification-To: " & Chr(34) & "=?UTF-8?B?" & Convert.ToBase64String(Encoding.UTF8.GetBytes(IIf(theMail.From.DisplayName.Trim().Length() < 1, theMail.From.User, theMail.From.DisplayName).ToString())) & "?=" & Chr(34) & " <" & theMail.From.Address & ">" & vbCrLf
                Else
                    headerContent = "Disposition-Notification-To: " & Chr(34) & "=?UTF-8?B?" & Convert.ToBase64String(Encoding.UTF8.GetBytes(IIf(theMail.ReceiptReceiver.DisplayName.Trim().Length() < 1, theMail.ReceiptReceiver.User, theMail.ReceiptReceiver.DisplayName).ToString())) & "?=" & Chr(34) & " <" & theMail.ReceiptReceiver.Address & ">" & vbCrLf
                End If
                SendData(headerContent)
            End If
            ' The blank line ends the header block; everything after it belongs to the message
            ' body.
            SendData(vbCrLf)

            RaiseEvent Progress(4, "Sending mail body...")

            ' Preamble that only non-MIME readers show, followed by the separator for the first
            ' part.
            headerContent = "This is a multi-part message in MIME format." & vbCrLf & vbCrLf
            SendData(headerContent)
            headerContent = "--====0000ZALVINIA.Net.Mail.SMTPSeparator====" & vbCrLf
            SendData(headerContent)
            ' The Content-Type line is left open here and finished at jumptext with the charset.
            ' Plain text skips all resource handling, so sBackGround, sBackSound and
            ' innerResources stay empty and no inline parts are sent.
            If theMail.IsBodyHtml Then
                headerContent = "Content-Type: text/html; "
            Else
                headerContent = "Content-Type: text/plain; "
                GoTo jumptext
            End If

            RaiseEvent Progress(5, "Processing inner resources...")

            ' Each local <img src="..."> gets a value of cid:TNMSINNERRESOURCESnn, where nn is a
            ' zero-based index in two digits, and its file goes into innerResources. The third
            ' local image becomes TNMSINNERRESOURCES02.
            bookmark = 0
            bodyContent = ""
            Do
                ' Each pass moves the text it has handled from theMail.Body to bodyContent, so
                ' every search starts at the front of what is left. The loop ends when no further
                ' <img is found, and the two pieces are joined again after it.
                sstart = InStr(1, LCase(theMail.Body), "<img", CompareMethod.Binary)
                If sstart < 1 Then
                    Exit Do
                End If
                ' Traced through <img src="C:\a.png">: first <img moves over, then src, then = up
                ' to the opening quote. The quoted value is replaced by
                ' "cid:TNMSINNERRESOURCES00", C:\a.png goes into innerResources, and the body
                ' resumes at the closing >.
                bodyContent = bodyContent & Mid(theMail.Body, 1, sstart + 3)
                theMail.Body = Mid(theMail.Body, sstart + 4)
                sstart = InStr(1, LCase(theMail.Body), "src", CompareMethod.Binary)
                If sstart < 1 Then
                    Exit Do
                End If
                bodyContent = bodyContent & Mid(theMail.Body, 1, sstart + 2)
                theMail.Body = Mid(theMail.Body, sstart + 3)

                ' When a web address comes between src and the tag's closing >, this image stays
                ' as written. GoTo 30 moves on to the next pass and leaves the rest of the tag in
                ' theMail.Body.
                sstart = InStr(1, LCase(theMail.Body), "http://", CompareMethod.Binary)
                If sstart > 0 Then
                    If sstart < InStr(1, theMail.Body, ">", CompareMethod.Binary) Then
                        GoTo 30
                    End If
                End If
                sstart = InStr(1, LCase(theMail.Body), "https://", CompareMethod.Binary)
                If sstart > 0 Then
                    If sstart < InStr(1, theMail.Body, ">", CompareMethod.Binary) Then
                        GoTo 30
                    End If
                End If

                ' Only double-quoted values are read: the src value is the text between this quote
                ' and the next one.
                sstart = InStr(1, theMail.Body, Chr(34), CompareMethod.Binary)
                If sstart < 1 Then
                    Exit Do
                End If
                ' Only an absolute path or a file URI names a file to send. Any other src, such as
                ' a relative path or a data URI, is left as written.
                If Not Uri.TryCreate(Split(Mid(theMail.Body, sstart + 1), Chr(34))(0), UriKind.Absolute, u) OrElse Not u.IsFile Then
                    GoTo 30
                End If
                ' The text up to the opening quote moves over, and the quoted value is replaced by
                ' a cid numbered with the count of images already taken, so bookmark 2 gives 02.
                bodyContent = bodyContent & Mid(theMail.Body, 1, sstart - 1)
                theMail.Body = Mid(theMail.Body, sstart + 1)
                bodyContent = bodyContent & Chr(34) & "cid:TNMSINNERRESOURCES" & Format(bookmark, "00") & Chr(34)

                sstart = InStr(1, theMail.Body, Chr(34), CompareMethod.Binary)
                If sstart < 1 Then
                    Exit Do
                End If
                ' The file is recorded by its local path; whether it still exists is checked again
                ' when its part is written.
                innerResources.Add(New IO.FileInfo(New System.Uri(Mid(theMail.Body, 1, sstart - 1)).LocalPath))
                theMail.Body = Mid(theMail.Body, sstart + 1)
                bookmark += 1
30:
            Loop
            ' Whatever follows the last tag that was handled is joined back on here.
            theMail.Body = bodyContent & theMail.Body

            RaiseEvent Progress(6, "Processing the background picture...")

            bodyContent = ""
            sBody = theMail.Body
            ' Only the first background attribute is handled. The quoted form is tried first; when
            ' no quote follows the =, the value runs to the first space or the first >, whichever
            ' comes first.
            sstart = InStr(1, LCase(theMail.Body), "background=" & Chr(34), CompareMethod.Binary)
            If sstart < 1 Then
                sstart = InStr(1, LCase(theMail.Body), "background=", CompareMethod.Binary)
                If sstart >= 1 Then
                    bodyContent = bodyContent & Mid(theMail.Body, 1, sstart + 10)
                    theMail.Body = Mid(theMail.Body, sstart + 11)
                    send = InStr(1, theMail.Body, " ", CompareMethod.Binary)
                    p = InStr(1, theMail.Body, ">", CompareMethod.Binary)
                    ' In <body background=C:\b.jpg> no space comes before the >, so p marks the
                    ' end and the value is C:\b.jpg. In <body background=C:\b.jpg text=red>, the
                    ' space ends the value instead.
                    If send < 1 Or send > p Then
                        sBackGround = Mid(theMail.Body, 1, p - 1)
                        theMail.Body = bodyContent & Chr(34) & "cid:TNMSBACKGROUNDPICTURE" & Chr(34) & Mid(theMail.Body, p)
                    Else
                        sBackGround = Mid(theMail.Body, 1, send - 1)
                        theMail.Body = bodyContent & Chr(34) & "cid:TNMSBACKGROUNDPICTURE" & Chr(34) & Mid(theMail.Body, send)
                    End If
                End If
            Else
                ' sstart + 10 keeps background= (11 characters) in bodyContent, and sstart + 12
                ' also skips the opening quote, so send lands on the closing quote.
                bodyContent = bodyContent & Mid(theMail.Body, 1, sstart + 10)
                theMail.Body = Mid(theMail.Body, sstart + 12)
                send = InStr(1, theMail.Body, Chr(34), CompareMethod.Binary)
                sBackGround = Mid(theMail.Body, 1, send - 1)
                theMail.Body = bodyContent & Chr(34) & "cid:TNMSBACKGROUNDPICTURE" & Chr(34) & Mid(theMail.Body, send + 1)
            End If
            ' The cid stands only for a file that is sent below. Any other value, such as a web
            ' address, is left as written.
            sBackGround = LocalFile(sBackGround)
            ' sBody holds the body as it was before this step, so a value that is not a local file
            ' leaves the tag exactly as it was.
            If sBackGround.Length = 0 Then theMail.Body = sBody

            RaiseEvent Progress(7, "Processing the background sound...")

            bodyContent = ""
            sBody = theMail.Body
            ' Only the first <BGSOUND tag is handled, and UCase makes the search ignore case.
            sstart = InStr(1, UCase(theMail.Body), "<BGSOUND", CompareMethod.Binary)
            If sstart >= 1 Then
                bodyContent = bodyContent & Mid(theMail.Body, 1, sstart + 7)
                theMail.Body = Mid(theMail.Body, sstart + 8)
                sstart = InStr(1, LCase(theMail.Body), "src", CompareMethod.Binary)
                If sstart >= 1 Then
                    bodyContent = bodyContent & Mid(theMail.Body, 1, sstart + 2)
                    theMail.Body = Mid(theMail.Body, sstart + 3)
                    send = InStr(1, theMail.Body, Chr(34), CompareMethod.Binary)
                    If send >= 1 Then
                        ' The text up to the opening quote moves over, and the quoted value
                        ' becomes cid:TNMSBACKGROUNDSOUND, with the original value kept in
                        ' sBackSound. If either quote is missing, sBackSound stays empty and the
                        ' body is restored from sBody below.
                        bodyContent = bodyContent & Mid(theMail.Body, 1, send - 1)
                        theMail.Body = Mid(theMail.Body, send + 1)
                        bodyContent = bodyContent & Chr(34) & "cid:TNMSBACKGROUNDSOUND" & Chr(34)
                        send = InStr(1, theMail.Body, Chr(34), CompareMethod.Binary)
                        If send >= 1 Then
                            sBackSound = Mid(theMail.Body, 1, send - 1)
                            theMail.Body = bodyContent & Mid(theMail.Body, send + 1)
                        End If
                    End If
                End If
            End If
            ' As for the background picture, only a file that is sent below gets the cid.
            sBackSound = LocalFile(sBackSound)
            If sBackSound.Length = 0 Then theMail.Body = sBody
jumptext:

            RaiseEvent Progress(8, "Sending the content...")

            ' Completes the Content-Type line that was opened for text/html or text/plain.
            headerContent = headerContent & "charset=" & Chr(34) & "utf-8" & Chr(34) & vbCrLf
            SendData(headerContent)
            headerContent = "Content-Transfer-Encoding: base64" & vbCrLf & vbCrLf
            SendData(headerContent)
            ' The body goes out as UTF-8 in Base64 with a line break every 76 characters, so text
            ' of any length or character set fits SMTP line limits.
            SendData(Convert.ToBase64String(Encoding.UTF8.GetBytes(theMail.Body), Base64FormattingOptions.InsertLineBreaks))
            SendData(vbCrLf)

            RaiseEvent Progress(9, "Sending the inner resources...")

            ' Each inline part repeats the boundary, its headers, a blank line and the Base64
            ' data, in the order the images appear in the body.
            For bookmark = 1 To innerResources.Count()
                SendData(vbCrLf)
                SendData("--====0000ZALVINIA.Net.Mail.SMTPSeparator====" & vbCrLf)
                SendData("Content-Type: application/octet-stream; name=" & Chr(34) & CType(innerResources.Item(bookmark), IO.FileInfo).Name & Chr(34) & vbCrLf)
                SendData("Content-Disposition: inline; filename=" & Chr(34) & CType(innerResources.Item(bookmark), IO.FileInfo).Name & Chr(34) & vbCrLf)
                SendData("Content-Transfer-Encoding: base64" & vbCrLf)
                ' A Collection counts from 1, so the Content-ID uses bookmark - 1 to match the
                ' zero-based cid in the body: item 1 becomes TNMSINNERRESOURCES00.
                SendData("Content-ID: <TNMSINNERRESOURCES" & Format(bookmark - 1, "00") & ">" & vbCrLf)
                SendData(vbCrLf)
                ' A file removed since the body was scanned still gets its part, with a short text
                ' in place of the image, so each cid written into the body has a matching part.
                If FileIO.FileSystem.FileExists(CType(innerResources.Item(bookmark), IO.FileInfo).FullName()) Then
                    SendData(Convert.ToBase64String(System.IO.File.ReadAllBytes(CType(innerResources.Item(bookmark), IO.FileInfo).FullName()), Base64FormattingOptions.InsertLineBreaks))
                Else
                    SendData(Convert.ToBase64String(Encoding.UTF8.GetBytes("Lost Picture!")))
                End If
                SendData(vbCrLf)
            Next

            RaiseEvent Progress(10, "Sending the background picture...")

            ' sBackGround is empty unless LocalFile found the file, and that is also the only case
            ' in which the body kept its cid link.
            If FileIO.FileSystem.FileExists(sBackGround) Then
                SendData(vbCrLf)
                SendData("--====0000ZALVINIA.Net.Mail.SMTPSeparator====" & vbCrLf)
                ' The value is already a local path, so wrapping it in a Uri and taking LocalPath
                ' again gives the same path; only the file name goes into the headers.
                SendData("Content-Type: application/octet-stream; name=" & Chr(34) & New IO.FileInfo(New System.Uri(sBackGround).LocalPath()).Name & Chr(34) & vbCrLf)
                SendData("Content-Disposition: inline; filename=" & Chr(34) & New IO.FileInfo(New System.Uri(sBackGround).LocalPath()).Name & Chr(34) & vbCrLf)
                SendData("Content-Transfer-Encoding: base64" & vbCrLf)
                SendData("Content-ID: <TNMSBACKGROUNDPICTURE>" & vbCrLf)
                SendData(vbCrLf)
                SendData(Convert.ToBase64String(System.IO.File.ReadAllBytes(sBackGround), Base64FormattingOptions.InsertLineBreaks))
                SendData(vbCrLf)
            End If

            RaiseEvent Progress(11, "Sending the background sound...")

            ' Same pattern as for the background picture, with TNMSBACKGROUNDSOUND as the
            ' Content-ID.
            If FileIO.FileSystem.FileExists(sBackSound) Then
                SendData(vbCrLf)
                SendData("--====0000ZALVINIA.Net.Mail.SMTPSeparator====" & vbCrLf)
                SendData("Content-Type: application/octet-stream; name=" & Chr(34) & New IO.FileInfo(New System.Uri(sBackSound).LocalPath()).Name & Chr(34) & vbCrLf)
                SendData("Content-Disposition: inline; filename=" & Chr(34) & New IO.FileInfo(New System.Uri(sBackSound).LocalPath()).Name & Chr(34) & vbCrLf)
                SendData("Content-Transfer-Encoding: base64" & vbCrLf)
                SendData("Content-ID: <TNMSBACKGROUNDSOUND>" & vbCrLf)
                SendData(vbCrLf)
                SendData(Convert.ToBase64String(System.IO.File.ReadAllBytes(sBackSound), Base64FormattingOptions.InsertLineBreaks))
                SendData(vbCrLf)
            End If

            RaiseEvent Progress(12, "Sending the attachments...")

            headerContent = ""
            If Not theMail.Attachments Is Nothing Then
                ' Each attachment is read whole into memory, and its name is sent as a UTF-8
                ' encoded word so that non-ASCII file names survive. A missing file makes
                ' ReadAllBytes throw, which ends the send with False.
                For Each Attachment As FileInfo In theMail.Attachments
                    SendData(vbCrLf)
                    SendData("--====0000ZALVINIA.Net.Mail.SMTPSeparator====" & vbCrLf)
                    SendData("Content-Type: application/octet-stream; name=" & Chr(34) & "=?UTF-8?B?" & Convert.ToBase64String(Encoding.UTF8.GetBytes(Attachment.Name)) & "?=" & Chr(34) & vbCrLf)
                    SendData("Content-Transfer-Encoding: base64" & vbCrLf)
                    SendData("Content-Disposition: attachment; filename=" & Chr(34) & "=?UTF-8?B?" & Convert.ToBase64String(Encoding.UTF8.GetBytes(Attachment.Name)) & "?=" & Chr(34) & vbCrLf & vbCrLf)
                    SendData(Convert.ToBase64String(System.IO.File.ReadAllBytes(Attachment.FullName()), Base64FormattingOptions.InsertLineBreaks))
                    SendData(vbCrLf)
                Next
            End If
            SendData(vbCrLf)
            ' The closing boundary adds -- after the separator and must follow the last part.
            SendData(vbCrLf & "--====0000ZALVINIA.Net.Mail.SMTPSeparator====--")

            RaiseEvent Progress(13, "Sending the end tag...")

            ' A line with just "." ends the DATA section. Its reply tells whether the server took
            ' the message.
            SendData(vbCrLf & "." & vbCrLf)
            returnCode = ReceiveData()
            If Left(returnCode, 1) <> "2" AndAlso Left(returnCode, 1) <> "3" Then
                RaiseEvent ErrorOccurred("Error occurred after sent the end tag: " & returnCode)
                ' tmm.Body is put back before returning False, just as on success and in the
                ' Catch.
                tmm.Body = tbody
                Return False
            End If

            theMail = Nothing

            RaiseEvent Progress(14, "Finished!")
        Catch ex As Exception
            RaiseEvent ErrorOccurred(ex.ToString)
            tmm.Body = tbody
            Return False
        End Try
        tmm.Body = tbody
        Return True
    End Function
    Public Delegate Sub ProgressEventHandler(ByVal id As Integer, ByVal desc As String)
    Public Event Progress As ProgressEventHandler
    Public Delegate Sub ErrorOccurredEventHandler(ByVal desc As String)
    Public Event ErrorOccurred As ErrorOccurredEventHandler
    ''' <summary>
    ''' Runs the greeting, the login, one message and QUIT in a single call after Connect, with
    ''' login steps that mirror StartSession. The socket stays open afterwards, so the caller must
    ''' still call Disconnect.
    ''' </summary>
    Public Function SendMsg(ByVal tmm As TMailMessage) As Boolean
        Dim returnCode As String = String.Empty
        Try
            If Protocol = SecureProtocol.SSL Then
                If Not _sslStream.IsAuthenticated Then
                    RaiseEvent ErrorOccurred("Lost SMTP connection.")
                    Return False
                End If
            Else
                If Not _tcp.Connected Then
                    RaiseEvent ErrorOccurred("Lost SMTP connection.")
                    Return False
                End If
            End If
            returnCode = ReceiveData()
            If Left(returnCode, 1) <> "2" AndAlso Left(returnCode, 1) <> "3" Then
                RaiseEvent ErrorOccurred("Error occurred after connected: " & returnCode)
                Return False
            End If

            RaiseEvent Progress(1, "Authenticating the logon information...")

            If SMTPUser.Length > 0 Then
                SendData("EHLO " & SMTPServer & vbCrLf)
                returnCode = ReceiveData()
                If Left(returnCode, 1) <> "2" AndAlso Left(returnCode, 1) <> "3" Then
                    RaiseEvent ErrorOccurred("Error occurred after sent EHLO command: " & returnCode)
                    Return False
                End If

                If Protocol = SecureProtocol.TLS Then
                    SendData("STARTTLS" & vbCrLf)
                    returnCode = ReceiveData()
                    If Not Left(returnCode, 1) = "2" And Not Left(returnCode, 1) = "3" Then
                        RaiseEvent ErrorOccurred("Error occurred after sent STARTTLS command: " & returnCode)
                        Return False
                    End If
                    _sslStream = New SslStream(_tcp.GetStream(), False, AddressOf ValidateServerCertificate)
                    _sslStream.AuthenticateAsClient(SMTPServer)
                    SendData("EHLO " & SMTPServer & vbCrLf)
                    ReceiveData()
                End If
                SendData("AUTH LOGIN" & vbCrLf)
                returnCode = ReceiveData()
                SendData(Convert.ToBase64String(Encoding.UTF8.GetBytes(SMTPUser)) & vbCrLf)
                returnCode = ReceiveData()
                If Not Left(returnCode, 1) = "2" And Not Left(returnCode, 1) = "3" Then
                    RaiseEvent ErrorOccurred("Error occurred after encrypted user name: " & returnCode)
                    Return False
                End If
                SendData(Convert.ToBase64String(Encoding.UTF8.GetBytes(SMTPPasswd)) & vbCrLf)
            Else
                SendData("EHLO " & SMTPServer & vbCrLf)
            End If
            returnCode = ReceiveData()
            If Not Left(returnCode, 1) = "2" And Not Left(returnCode, 1) = "3" Then
                RaiseEvent ErrorOccurred("Error occurred after logged in: " & returnCode)
                Return False
            End If
            ' QUIT is sent whether or not the message went through, and the result reflects only
            ' SendMsgOnly.
            Dim bSendMail As Boolean = SendMsgOnly(tmm)
            QuitSession()
            If bSendMail Then
                Return True
            End If
        Catch ex As Exception
            RaiseEvent ErrorOccurred(ex.ToString)
        End Try
        Return False
    End Function
    ''' <summary>
    ''' Expects Connect to have been called first. The login result is stored before QUIT and
    ''' Disconnect run, so a failure in either does not change it.
    ''' </summary>
    Public Function TestLogon() As Boolean
        Dim loggedOn As Boolean = StartSession()
        QuitSession()
        Disconnect()
        Return loggedOn
    End Function
    ''' <summary>
    ''' Accepts a certificate only when the platform reports no policy errors, so a name mismatch or
    ''' an untrusted chain makes AuthenticateAsClient throw.
    ''' </summary>
    Private Shared Function ValidateServerCertificate(sender As Object, certificate As X509Certificate, chain As X509Chain, sslPolicyErrors As SslPolicyErrors) As Boolean
        If sslPolicyErrors = SslPolicyErrors.None Then
            Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' Writes the text as UTF-8, through the SslStream once it is authenticated and straight to the
    ''' socket before that, which lets STARTTLS itself go out in plain text. A failed write raises
    ''' ErrorOccurred and returns normally, so the caller only finds out at its next reply check.
    ''' </summary>
    Private Sub SendData(ByVal data As String)
        Try
            If Not _sslStream Is Nothing Then
                If _sslStream.IsAuthenticated Then
                    _sslStream.Write(Encoding.UTF8.GetBytes(data))
                    _sslStream.Flush()
                Else
                    _tcp.Client.Send(Encoding.UTF8.GetBytes(data))
                End If
            Else
                _tcp.Client.Send(Encoding.UTF8.GetBytes(data))
            End If
        Catch ex As Exception
            RaiseEvent ErrorOccurred(ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' The local path of a file that is there, named by an absolute path or a file URI; "" for
    ''' any other value.
    ''' </summary>
    Private Shared Function LocalFile(ByVal value As String) As String
        Dim u As Uri = Nothing
        ' A relative path or a bare file name fails the absolute parse, so it gives an empty
        ' result even when such a file exists in the working folder.
        If Uri.TryCreate(value, UriKind.Absolute, u) AndAlso u.IsFile AndAlso FileIO.FileSystem.FileExists(u.LocalPath) Then Return u.LocalPath
        Return String.Empty
    End Function
    ''' <summary>
    ''' Returns one whole reply, and "" on error. A reply can take several reads of at most 1024
    ''' bytes, so reading goes on until its last line ("250 OK", where "250-" lines come before
    ''' it) is complete, or the server closes. An empty reply fails every first-character check
    ''' the callers make.
    ''' </summary>
    Private Function ReceiveData() As String
        Dim byRec() As Byte
        Dim pos As Integer
        Dim reply As String = String.Empty
        ' ReDim with 1024 gives 1025 bytes, and each read asks for at most 1024 of them.
        ReDim byRec(1024)
        Try
            Do
                If Not _sslStream Is Nothing Then
                    If _sslStream.IsAuthenticated Then
                        pos = _sslStream.Read(byRec, 0, 1024)
                    Else
                        pos = _tcp.Client.Receive(byRec)
                    End If
                Else
                    pos = _tcp.Client.Receive(byRec)
                End If
                ' For "250 OK" plus CRLF, the search lands on the added leading line feed, so the
                ' line's fourth character is a space and reading stops. For "250-SIZE" plus CRLF
                ' the fourth character is -, so another read follows. A read of 0 bytes means the
                ' server closed the connection.
                reply = reply & Encoding.UTF8.GetString(byRec, 0, pos)
                ' The last line starts after the line feed before the final one, and its fourth
                ' character is "-" only when more lines follow.
            Loop Until pos = 0 OrElse (Right(reply, 1) = vbLf AndAlso Mid(vbLf & reply, InStrRev(vbLf & reply, vbLf, Len(reply)) + 4, 1) <> "-")
            Return reply
        Catch ex As Exception
            RaiseEvent ErrorOccurred(ex.ToString)
            Return ""
        End Try
    End Function
End Class
End Namespace
