Imports System.Net
Imports System.Net.Security
Imports System.Net.Sockets
Imports System.Security.Cryptography.X509Certificates
Imports System.Text
Imports System.Threading

''' <summary>
''' Tiny servers on 127.0.0.1 for the mail tests, each serving every connection on a thread of its
''' own and keeping in Log what it was told.
''' </summary>
Public MustInherit Class Peer : Implements IDisposable
    Private ReadOnly _listener As New TcpListener(IPAddress.Loopback, 0)
    Public ReadOnly Log As New List(Of String)

    Protected Sub New()
        _listener.Start()
        Dim th As New Thread(Sub()
                                 Try
                                     Do
                                         Dim c As TcpClient = _listener.AcceptTcpClient()
                                         Dim t As New Thread(Sub()
                                                                 Try
                                                                     Serve(c, c.GetStream())
                                                                 Catch
                                                                 Finally
                                                                     c.Close()
                                                                 End Try
                                                             End Sub) With {.IsBackground = True}
                                         t.Start()
                                     Loop
                                 Catch ' stopped
                                 End Try
                             End Sub) With {.IsBackground = True}
        th.Start()
    End Sub

    Public ReadOnly Property Port As Integer
        Get
            Return CType(_listener.LocalEndpoint, IPEndPoint).Port
        End Get
    End Property

    Protected MustOverride Sub Serve(c As TcpClient, s As Stream)

    Protected Sub Add(line As String)
        SyncLock Log
            Log.Add(line)
        End SyncLock
    End Sub

    Protected Shared Function Read(s As Stream, count As Integer) As Byte()
        Dim b(count - 1) As Byte, n As Integer
        Do While n < count
            Dim got As Integer = s.Read(b, n, count - n)
            If got = 0 Then Throw New EndOfStreamException()
            n += got
        Loop
        Return b
    End Function

    ''' <summary>One line without its CR LF, or Nothing when the other side closed.</summary>
    Protected Shared Function ReadLine(s As Stream) As String
        Dim b As New List(Of Byte)
        Do
            Dim x As Integer = s.ReadByte()
            If x < 0 Then Return If(b.Count = 0, Nothing, Encoding.UTF8.GetString(b.ToArray()))
            If x = 10 Then Return Encoding.UTF8.GetString(b.ToArray()).TrimEnd(ChrW(13))
            b.Add(CByte(x))
        Loop
    End Function

    Protected Shared Sub Say(s As Stream, text As String)
        Dim b() As Byte = Encoding.UTF8.GetBytes(text & vbCrLf)
        s.Write(b, 0, b.Length)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _listener.Stop()
    End Sub
End Class

''' <summary>
''' Answers like an SMTP server: EHLO (with Ehlo), STARTTLS (with Cert), AUTH LOGIN for ann/secret, MAIL
''' (550 when RejectMail), RCPT, DATA (the message goes to Messages; 554 at its end when RejectData),
''' QUIT. With SslFromStart a connection is TLS from its first byte. Lines read over TLS are logged
''' with "[tls] " before them.
''' </summary>
Public Class SmtpPeer : Inherits Peer
    Public Cert As X509Certificate2, SslFromStart, RejectMail, RejectData As Boolean, Ehlo As String = "250 OK"
    Public ReadOnly Messages As New List(Of String)

    Protected Overrides Sub Serve(c As TcpClient, s As Stream)
        Dim tls As Boolean = SslFromStart, auth As Integer
        If tls Then s = Secure(s)
        Say(s, "220 peer ready")
        Do
            Dim line As String = ReadLine(s)
            If line Is Nothing Then Exit Do
            Add(If(tls, "[tls] ", "") & line)
            If auth > 0 Then
                Dim text As String = Encoding.UTF8.GetString(Convert.FromBase64String(line))
                auth = If(auth = 1 AndAlso text = "ann", 2, 0)
                Say(s, If(auth = 2, "334 UGFzc3dvcmQ6", If(text = "secret", "235 welcome", "535 rejected")))
                Continue Do
            End If
            Select Case line.Split(" "c)(0).ToUpperInvariant()
                Case "EHLO" : Say(s, Ehlo)
                Case "RCPT" : Say(s, "250 OK")
                Case "MAIL" : Say(s, If(RejectMail, "550 not from you", "250 OK"))
                Case "AUTH" : auth = 1 : Say(s, "334 VXNlcm5hbWU6")
                Case "STARTTLS" : Say(s, "220 go ahead") : s = Secure(s) : tls = True
                Case "DATA"
                    Say(s, "354 end with .")
                    Dim m As New StringBuilder
                    Do
                        line = ReadLine(s)
                        If line = "." Then Exit Do
                        m.Append(line).Append(vbCrLf)
                    Loop
                    SyncLock Messages
                        Messages.Add(m.ToString())
                    End SyncLock
                    Say(s, If(RejectData, "554 not taken", "250 queued"))
                Case "QUIT" : Say(s, "221 bye") : Exit Do
                Case Else : Say(s, "500 what?")
            End Select
        Loop
    End Sub

    Private Function Secure(s As Stream) As Stream
        Dim ssl As New SslStream(s)
        ssl.AuthenticateAsServer(Cert)
        Return ssl
    End Function

    ''' <summary>
    ''' A certificate for localhost made with openssl, put in Mono's trust store of the user (tests/run
    ''' gives the run a home of its own), with its key for the peer.
    ''' </summary>
    Public Shared ReadOnly Property TrustedCert As X509Certificate2
        Get
            Return _cert.Value
        End Get
    End Property
    Private Shared ReadOnly _cert As New Lazy(Of X509Certificate2)(
        Function()
            Dim d As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
            Directory.CreateDirectory(d)
            Dim hash As String = ""
            For Each args As String In {"req -x509 -newkey rsa:2048 -nodes -keyout k.pem -out c.pem -days 2 -subj /CN=localhost -addext subjectAltName=DNS:localhost",
                                        "pkcs12 -export -in c.pem -inkey k.pem -out c.pfx -passout pass:x -keypbe PBE-SHA1-3DES -certpbe PBE-SHA1-3DES -macalg sha1",
                                        "x509 -hash -noout -in c.pem"}
                Using p As Process = Process.Start(New ProcessStartInfo("openssl", args) With {.WorkingDirectory = d, .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True})
                    hash = p.StandardOutput.ReadToEnd().Trim() : p.WaitForExit()
                End Using
            Next
            ' Mono's TLS reads the user's trusted roots from this folder, a PEM file named by the subject hash.
            Dim trust As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), ".mono", "new-certs", "Trust")
            Directory.CreateDirectory(trust)
            File.Copy(Path.Combine(d, "c.pem"), Path.Combine(trust, hash & ".0"), True)
            Return New X509Certificate2(Path.Combine(d, "c.pfx"), "x")
        End Function)
End Class

''' <summary>
''' A proxy that tunnels to the destination asked for: HTTP CONNECT (logs the request line), or
''' SOCKS5 taking only a user name and password (logs "user:password", then "host:port").
''' </summary>
Public Class ProxyPeer : Inherits Peer
    Public Http As Boolean, User, Password As String

    Protected Overrides Sub Serve(c As TcpClient, s As Stream)
        Dim host As String, port As Integer
        If Http Then
            Dim req As String = ReadLine(s)
            Add(req)
            Do While ReadLine(s) <> "" : Loop
            Dim target As String = req.Split(" "c)(1)
            host = target.Substring(0, target.LastIndexOf(":"c)) : port = CInt(target.Substring(target.LastIndexOf(":"c) + 1))
        Else
            Dim methods() As Byte = Read(s, Read(s, 2)(1))
            s.Write(New Byte() {5, If(methods.Contains(2), 2, &HFF)}, 0, 2)
            Read(s, 1)
            Dim u As String = Encoding.UTF8.GetString(Read(s, Read(s, 1)(0))), p As String = Encoding.UTF8.GetString(Read(s, Read(s, 1)(0)))
            Add(u & ":" & p)
            s.Write(New Byte() {1, If(u = User AndAlso p = Password, 0, 1)}, 0, 2)
            Dim head() As Byte = Read(s, 4)
            host = If(head(3) = 3, Encoding.ASCII.GetString(Read(s, Read(s, 1)(0))), New IPAddress(Read(s, If(head(3) = 1, 4, 16))).ToString())
            Dim pb() As Byte = Read(s, 2)
            port = pb(0) * 256 + pb(1)
            Add(host & ":" & port)
        End If
        Using t As New TcpClient(host, port)
            If Http Then Say(s, "HTTP/1.1 200 Connection established" & vbCrLf) Else s.Write(New Byte() {5, 0, 0, 1, 127, 0, 0, 1, 0, 0}, 0, 10)
            Dim back As New Thread(Sub()
                                       Try
                                           t.GetStream().CopyTo(s)
                                       Catch
                                       End Try
                                       c.Close()
                                   End Sub) With {.IsBackground = True}
            back.Start()
            s.CopyTo(t.GetStream())
        End Using
    End Sub
End Class
