' Stand-in for the Starksoft proxy library (namespace Starksoft.Net.Proxy), which no package
' registry here serves. Written from the calls BRIROVO's Net/Mail/SMTP.vb makes: ProxyType,
' ProxyClientFactory.CreateProxyClient and IProxyClient.CreateConnection. It opens real tunnels
' through an HTTP proxy (CONNECT, Basic login when a user is given) and a SOCKS5 proxy (no login,
' or user name and password); any other type is refused.
Imports System.Net
Imports System.Net.Sockets
Imports System.Text

Namespace Starksoft.Net.Proxy

    ''' <summary>
    ''' In this stub the enum holds only None, Http and Socks5, while the Starksoft library's
    ''' ProxyType also has Socks4 and Socks4a.
    ''' </summary>
    Public Enum ProxyType
        None
        Http
        Socks5
    End Enum

    Public Interface IProxyClient
        ''' <summary>Returns a TcpClient connected to the destination through the proxy.</summary>
        Function CreateConnection(destinationHost As String, destinationPort As Integer) As TcpClient
    End Interface

    Public Class ProxyClientFactory
        Public Function CreateProxyClient(type As ProxyType, proxyHost As String, proxyPort As Integer) As IProxyClient
            Return CreateProxyClient(type, proxyHost, proxyPort, "", "")
        End Function

        Public Function CreateProxyClient(type As ProxyType, proxyHost As String, proxyPort As Integer, proxyUserName As String, proxyPassword As String) As IProxyClient
            ' Every type but Http and Socks5 throws NotSupportedException here. The Starksoft
            ' factory also builds Socks4 and Socks4a clients.
            If type <> ProxyType.Http AndAlso type <> ProxyType.Socks5 Then Throw New NotSupportedException("Proxy type " & type.ToString() & " is not supported.")
            Return New ProxyClient(type, proxyHost, proxyPort, If(proxyUserName, ""), If(proxyPassword, ""))
        End Function
    End Class

    Friend Class ProxyClient : Implements IProxyClient
        Private ReadOnly _type As ProxyType, _host As String, _port As Integer, _user As String, _pwd As String

        Public Sub New(type As ProxyType, host As String, port As Integer, user As String, pwd As String)
            _type = type : _host = host : _port = port : _user = user : _pwd = pwd
        End Sub

        Public Function CreateConnection(destinationHost As String, destinationPort As Integer) As TcpClient Implements IProxyClient.CreateConnection
            Dim tcp As New TcpClient(_host, _port)
            Try
                If _type = ProxyType.Http Then Http(tcp.GetStream(), destinationHost, destinationPort) Else Socks5(tcp.GetStream(), destinationHost, destinationPort)
                Return tcp
            Catch
                tcp.Close()
                Throw
            End Try
        End Function

        Private Sub Http(s As Stream, host As String, port As Integer)
            Dim target As String = host & ":" & port
            Dim req As String = "CONNECT " & target & " HTTP/1.1" & vbCrLf & "Host: " & target & vbCrLf
            If _user.Length > 0 Then req &= "Proxy-Authorization: Basic " & Convert.ToBase64String(Encoding.UTF8.GetBytes(_user & ":" & _pwd)) & vbCrLf
            Send(s, Encoding.ASCII.GetBytes(req & vbCrLf))
            ' Reads the reply byte by byte up to the blank line, so nothing of the tunnel is taken.
            Dim reply As New StringBuilder
            Do Until reply.ToString().EndsWith(vbCrLf & vbCrLf)
                reply.Append(ChrW(Read(s, 1)(0)))
            Loop
            Dim status() As String = reply.ToString().Split(" "c)
            If status.Length < 2 OrElse status(1) <> "200" Then Throw New IOException("The HTTP proxy refused CONNECT " & target & ": " & reply.ToString().Split(ChrW(13))(0))
        End Sub

        Private Sub Socks5(s As Stream, host As String, port As Integer)
            Send(s, If(_user.Length > 0, New Byte() {5, 2, 0, 2}, New Byte() {5, 1, 0}))
            Dim method() As Byte = Read(s, 2)
            If method(0) <> 5 OrElse method(1) = &HFF Then Throw New IOException("The SOCKS5 proxy accepts none of the offered login methods.")
            If method(1) = 2 Then
                Dim u() As Byte = Encoding.UTF8.GetBytes(_user), p() As Byte = Encoding.UTF8.GetBytes(_pwd)
                Send(s, {CByte(1)}, {CByte(u.Length)}, u, {CByte(p.Length)}, p)
                If Read(s, 2)(1) <> 0 Then Throw New IOException("The SOCKS5 proxy refused the user name or password.")
            ElseIf method(1) <> 0 Then
                Throw New IOException("The SOCKS5 proxy chose an unknown login method " & method(1) & ".")
            End If
            Dim ip As IPAddress = Nothing, addr() As Byte
            If IPAddress.TryParse(host, ip) Then
                addr = ip.GetAddressBytes()
                addr = New Byte() {If(addr.Length = 4, CByte(1), CByte(4))}.Concat(addr).ToArray()
            Else
                Dim name() As Byte = Encoding.ASCII.GetBytes(host)
                addr = New Byte() {3, CByte(name.Length)}.Concat(name).ToArray()
            End If
            Send(s, {CByte(5), CByte(1), CByte(0)}, addr, {CByte(port >> 8), CByte(port And &HFF)})
            Dim head() As Byte = Read(s, 4)
            If head(1) <> 0 Then Throw New IOException("The SOCKS5 proxy could not connect to " & host & ":" & port & " (reply " & head(1) & ").")
            ' The bound address and port that follow are read and dropped.
            Select Case head(3)
                Case 1 : Read(s, 4 + 2)
                Case 4 : Read(s, 16 + 2)
                Case Else : Read(s, Read(s, 1)(0) + 2)
            End Select
        End Sub

        Private Shared Sub Send(s As Stream, ParamArray parts()() As Byte)
            Dim b() As Byte = parts.SelectMany(Function(x) x).ToArray()
            s.Write(b, 0, b.Length)
        End Sub

        Private Shared Function Read(s As Stream, count As Integer) As Byte()
            Dim b(count - 1) As Byte, n As Integer
            Do While n < count
                Dim got As Integer = s.Read(b, n, count - n)
                If got = 0 Then Throw New IOException("The proxy closed the connection.")
                n += got
            Loop
            Return b
        End Function
    End Class

End Namespace
