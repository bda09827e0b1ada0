' Tests the utility library's helpers on a Linux host. Licence checks go through a local fake
' server, machine identity is compared with /sys/class/net, and folders, shortcuts, script
' launching, images and process control are tried on real files. Tests that write files use a
' fresh folder from TempDir and delete it at the end. Process-wide settings they change, the
' default web proxy and the XDG variables, are put back in a Finally block.
Imports System.Drawing.Imaging
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading
Imports BRIROVO.Utility

''' <summary>Jobs B5 to B11: the library's licence, identity, text, date, file, image and process helpers.</summary>
Public Class LibraryTests

    ''' <summary>
    ''' The GUID in N format is 32 hex digits without dashes, giving each call a folder of its own.
    ''' </summary>
    Private Shared Function TempDir() As String
        Dim d As String = Path.Combine(Path.GetTempPath(), "brirovo-" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(d)
        Return d
    End Function

    ''' <summary>
    ''' Runs body with every web request sent through a local proxy standing in for the licence
    ''' server, which always refuses: a short answer to a plain request, 403 to a tunnel (https).
    ''' With answer False the port is closed, so no server answers. Gives the request lines seen.
    ''' </summary>
    Private Shared Function ThroughRefusingServer(ByVal answer As Boolean, ByVal body As Action) As List(Of String)
        ' seen is filled by the listener thread and read by the caller, hence the SyncLock. Port 0
        ' lets the system pick a free port, which is read back from LocalEndpoint.
        Dim seen As New List(Of String), old As IWebProxy = WebRequest.DefaultWebProxy
        Dim lsn As New TcpListener(IPAddress.Loopback, 0)
        lsn.Start()
        Dim port As Integer = CType(lsn.LocalEndpoint, IPEndPoint).Port
        ' Stopping before any accept leaves the port closed, so requests fail to connect instead
        ' of getting an answer, and the thread is never started.
        If Not answer Then lsn.Stop()
        Dim th As New Thread(Sub()
                                 Try
                                     ' Serves one request per connection. The loop ends when
                                     ' lsn.Stop in the Finally below makes AcceptTcpClient throw,
                                     ' and the empty Catch ends the thread.
                                     Do
                                         Using c As TcpClient = lsn.AcceptTcpClient(), s As NetworkStream = c.GetStream()
                                             Dim head As String = "", b(0) As Byte
                                             ' Reads one byte at a time so it stops exactly at the
                                             ' blank line ending the headers, or when the client
                                             ' closes. Only the request line is recorded.
                                             Do Until head.EndsWith(vbCrLf & vbCrLf) OrElse s.Read(b, 0, 1) = 0
                                                 head &= ChrW(b(0))
                                             Loop
                                             SyncLock seen : seen.Add(head.Split(ChrW(13))(0)) : End SyncLock
                                             ' A CONNECT tunnel gets 403 with no body, and any
                                             ' other request gets 200 with the three-byte body
                                             ' ERR. Connection: close makes the client open a new
                                             ' connection for its next request.
                                             Dim r As String = If(head.StartsWith("CONNECT"), "HTTP/1.1 403 Forbidden" & vbCrLf & "Content-Length: 0",
                                                                  "HTTP/1.1 200 OK" & vbCrLf & "Content-Length: 3") & vbCrLf & "Connection: close" & vbCrLf & vbCrLf & If(head.StartsWith("CONNECT"), "", "ERR")
                                             Dim bytes() As Byte = Text.Encoding.ASCII.GetBytes(r)
                                             s.Write(bytes, 0, bytes.Length)
                                         End Using
                                     Loop
                                 Catch
                                 End Try
                             End Sub) With {.IsBackground = True}
        If answer Then th.Start()
        Try
            ' Requests made through WebRequest with the default proxy reach the listener as
            ' absolute-URI request lines, or as CONNECT for https.
            WebRequest.DefaultWebProxy = New WebProxy("http://127.0.0.1:" & port)
            body()
        Finally
            WebRequest.DefaultWebProxy = old
            lsn.Stop()
        End Try
        Return seen
    End Function

    <Fact>
    Public Sub B5_LicenceServerRefusesAKeyThatIsNotOne()
        Dim comp As String = "c", user As String = "u", lic As String = "l", pcs As String = "p", ex As String = "e", up As Boolean = True, max As String = "m", mail As String = "@", spent As String = "s"
        Dim seen As List(Of String) = ThroughRefusingServer(True, Sub()
                                                                     ' The two VerifyKey overloads and VerifyLicense each
                                                                     ' send exactly one request, in call order, as the
                                                                     ' three recorded lines show.
                                                                     Assert.False(General.VerifyKey("NOT-A-KEY", "DTC", comp, user, lic, up, max))
                                                                     Assert.False(General.VerifyKey("NOT-A-KEY", "DTC", comp, user, mail, lic, ex, spent))
                                                                     Assert.Equal("ERR_CONN", General.VerifyLicense("NOT-A-KEY", "DTC", comp, user, lic, pcs, ex))
                                                                 End Sub)
        Assert.Equal(3, seen.Count)
        Assert.StartsWith("GET http://keys.mailtool.example/verifykey.php?key=NOT-A-KEY&prod=DTC ", seen(0))
        Assert.StartsWith("GET http://keys.mailtool.example/verifykey2.php?key=NOT-A-KEY&prod=DTC ", seen(1))
        ' VerifyLicense uses https, so through the proxy it appears as a tunnel to port 443, and
        ' the 403 comes back as ERR_CONN.
        Assert.StartsWith("CONNECT www.vendor-licensing.example:443 ", seen(2))
        Assert.Equal({"", "", "", "", ""}, {comp, user, lic, pcs, ex})
        ' A refused key clears every string output but leaves up as it was.
        Assert.True(up)
    End Sub

    <Fact>
    Public Sub B5_EmptyKeysAndNoAnswerAreRefusedToo()
        Dim comp As String = "c", user As String = "u", lic As String = "l", pcs As String = "p", ex As String = "e", up As Boolean, max As String = "", mail As String = "", spent As String = ""
        Dim seen As List(Of String) = ThroughRefusingServer(True, Sub()
                                                                     ' A blank or empty key is refused before any request
                                                                     ' is made, as the empty seen list confirms.
                                                                     Assert.False(General.VerifyKey(" ", "DTC", comp, user, lic, up, max))
                                                                     Assert.False(General.VerifyKey("", "DTC", comp, user, mail, lic, ex, spent))
                                                                 End Sub)
        Assert.Empty(seen)
        ' With nothing listening, the calls still return False and ERR_CONN rather than throwing.
        ThroughRefusingServer(False, Sub()
                                         Assert.False(General.VerifyKey("K", "DTC", comp, user, lic, up, max))
                                         Assert.False(General.VerifyKey("K", "DTC", comp, user, mail, lic, ex, spent))
                                         Assert.Equal("ERR_CONN", General.VerifyLicense("K", "DTC", comp, user, lic, pcs, ex))
                                     End Sub)
        comp = "c" : ex = "e"
        ' The offline check needs no server. A blank key and a short one both give ERR_KEY and
        ' clear the company output.
        Assert.Equal("ERR_KEY", General.OfflineVerify(" ", comp, user, lic, pcs, ex))
        Assert.Equal({"", ""}, {comp, ex})
        comp = "c"
        Assert.Equal("ERR_KEY", General.OfflineVerify("abcd", comp, user, lic, pcs, ex))
        Assert.Equal("", comp)
    End Sub

    <Fact>
    Public Sub B6_MachineIdentityComesFromThisMachine()
        Dim macs As String = General.GetMACs()
        ' Collects each interface's address from sysfs in upper case. All-zero ones, such as
        ' loopback's, are dropped because nothing is left once colons and zeros are removed.
        Dim mine = Directory.GetDirectories("/sys/class/net").Where(Function(d) File.Exists(d & "/address")).Select(Function(d) File.ReadAllText(d & "/address").Trim.ToUpper).Where(Function(a) a.Replace(":", "").Trim("0"c) <> "").ToList()
        Assert.NotEmpty(mine)
        ' GetMACs must hold exactly these addresses, each with a pipe on both sides.
        Assert.Equal(mine.Count, macs.Split("|"c).Count(Function(m) m <> ""))
        For Each a In mine
            Assert.Contains("|" & a & "|", macs)
        Next
        Dim id As String = General.GetPCID()
        ' The id is 32 upper-case hex digits and is the same on a second call.
        Assert.Matches("^[0-9A-F]{32}$", id)
        Assert.NotEqual("D41D8CD98F00B204E9800998ECF8427E", id) ' the hash of nothing, when no WMI class answers
        Assert.Equal(id, General.GetPCID())
    End Sub

    <Fact>
    Public Sub B7_TextHelpers()
        ' InStrings takes its candidates as separate arguments or as an array and matches
        ' case-sensitively, so v is not found among H and V.
        Assert.True(General.InStrings("V", "H", "V"))
        Assert.False(General.InStrings("v", {"H", "V"}))
        Dim r As String = General.GetRndString("abc", 300)
        Assert.Equal(300, r.Length)
        Assert.Equal("abc", String.Concat(r.Distinct().OrderBy(Function(c) c)))
        Assert.Equal("", General.GetRndString("abc", 0))
        Assert.True(General.PureAscii("plain text 123"))
        Assert.False(General.PureAscii("café"))
    End Sub

    <Fact>
    Public Sub B8_DateHelpers()
        ' Weekdays run from 1 for Sunday to 7 for Saturday, and months from 1. A number out of
        ' range gives Nothing.
        Assert.Equal({"Sun", "Sat", Nothing}, {TDateTime.GetEnglishWeekdayName(1), TDateTime.GetEnglishWeekdayName(7), TDateTime.GetEnglishWeekdayName(8)})
        Assert.Equal({"Jan", "Dec", Nothing}, {TDateTime.GetEnglishMonthName(1), TDateTime.GetEnglishMonthName(12), TDateTime.GetEnglishMonthName(0)})
        ' The result joins with pipes the two-digit month, the ordinal of that weekday in the
        ' month, and the weekday counted with Sunday as 0, so Friday is 5.
        Assert.Equal("05|2|5", TDateTime.GetWeekdayOrdinal(#5/10/2024#))          ' second Friday
        Assert.Equal("05|4|5", TDateTime.GetWeekdayOrdinal(#5/24/2024#))          ' fourth, not the last
        ' When the day is also the month's last such weekday, a second pattern with L as the
        ' ordinal follows after !!.
        Assert.Equal("05|5|5!!05|L|5", TDateTime.GetWeekdayOrdinal(#5/31/2024#))  ' fifth and last
        ' That February has 29 days, so its fourth Sunday, the 25th, is also its last.
        Assert.Equal("02|4|0!!02|L|0", TDateTime.GetWeekdayOrdinal(#2/25/2024#))  ' fourth and last Sunday
    End Sub

    <Fact>
    Public Sub B9_ShortcutOnTheDesktopAndSpecialFolders()
        Dim d As String = TempDir(), oldConf As String = Environment.GetEnvironmentVariable("XDG_CONFIG_HOME"), oldData As String = Environment.GetEnvironmentVariable("XDG_DATA_HOME")
        Try
            Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Path.Combine(d, "conf"))
            Environment.SetEnvironmentVariable("XDG_DATA_HOME", Path.Combine(d, "data"))
            For Each s In {"conf", "data/applications", "dl", "desk", "vid"}
                Directory.CreateDirectory(Path.Combine(d, s))
            Next
            ' user-dirs.dirs under XDG_CONFIG_HOME names the desktop, download and video folders.
            ' The start menu comes from applications under XDG_DATA_HOME.
            File.WriteAllLines(Path.Combine(d, "conf/user-dirs.dirs"), {"# user dirs", "XDG_DESKTOP_DIR=""" & d & "/desk""", "XDG_DOWNLOAD_DIR=""" & d & "/dl""", "XDG_VIDEOS_DIR=""" & d & "/vid"""})
            Dim desk As String = TFile.GetSpecialFolder(TFile.SpecialFolder.CommonDesktop)
            Assert.Equal(Path.Combine(d, "desk"), desk)
            Assert.Equal(Path.Combine(d, "dl"), TFile.GetSpecialFolder(TFile.SpecialFolder.MyDownloads))
            Assert.Equal(Path.Combine(d, "vid"), TFile.GetSpecialFolder(TFile.SpecialFolder.MyVideos))
            Assert.Equal(Path.Combine(d, "data/applications"), TFile.GetSpecialFolder(TFile.SpecialFolder.CommonStartMenu))
            ' A configured folder that does not exist gives an empty string.
            Directory.Delete(Path.Combine(d, "vid"))
            Assert.Equal("", TFile.GetSpecialFolder(TFile.SpecialFolder.MyVideos))

            Dim target As String = Path.Combine(d, "my app.exe"), lnk As String = Path.Combine(desk, "My App.lnk")
            File.WriteAllText(target, "")
            TFile.CreateShortcut(lnk, target, d)
            ' CheckShortcut turns false once the target file is deleted.
            Assert.True(TFile.CheckShortcut(lnk))
            File.Delete(target)
            Assert.False(TFile.CheckShortcut(lnk))
            TFile.CreateShortcut(lnk, d, d)        ' a folder is a target too
            Assert.True(TFile.CheckShortcut(lnk))
            TFile.CreateShortcut(Path.Combine(d, "no/such/dir/x.lnk"), target, d)  ' fails quietly
        Finally
            Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", oldConf)
            Environment.SetEnvironmentVariable("XDG_DATA_HOME", oldData)
            Directory.Delete(d, True)
        End Try
    End Sub

    <Fact>
    Public Sub B9_ExecFileFolderRunsTheFile()
        Dim d As String = TempDir(), script As String = Path.Combine(d, "run.sh")
        File.WriteAllText(script, "#!/bin/sh" & vbLf & "echo ran > '" & d & "/out'" & vbLf)
        Process.Start("chmod", "+x " & script).WaitForExit()
        TFile.ExecFileFolder(script)
        ' The script may finish after ExecFileFolder returns, so the test polls for its output
        ' every 50 ms for up to ten seconds.
        Dim until As Date = Now.AddSeconds(10)
        Do Until File.Exists(Path.Combine(d, "out")) OrElse Now > until
            Thread.Sleep(50)
        Loop
        Assert.Equal("ran", File.ReadAllText(Path.Combine(d, "out")).Trim)
        Directory.Delete(d, True)
    End Sub

    <Fact>
    Public Sub B9_WindowsOnlyHelpersFailQuietly()
        Dim d As String = TempDir(), ini As String = Path.Combine(d, "a.ini")
        File.WriteAllText(ini, "[s]" & vbLf & "k=v" & vbLf)
        ' Here ReadIni gives no text even for a valid key and GetSmallIcon gives Nothing. The two
        ' calls below return without throwing.
        Assert.True(String.IsNullOrEmpty(TFile.ReadIni(ini, "s", "k")))
        Assert.Null(TFile.GetSmallIcon(ini))
        TFile.ShowProperty(IntPtr.Zero, ini)
        TFile.EmptyRecycleBin(0)
        Directory.Delete(d, True)
    End Sub

    Private Shared Function Picture(ByVal file As String, ByVal w As Integer, ByVal h As Integer, ByVal c As Color) As String
        Using b As New Bitmap(w, h), g As Graphics = Graphics.FromImage(b)
            g.Clear(c)
            b.Save(file, ImageFormat.Png)
        End Using
        Return file
    End Function

    <Fact>
    Public Sub B10_FitAPictureInABox()
        Dim d As String = TempDir()
        UI.Run(Sub()
                   Dim pb As New PictureBox With {.Size = New Size(100, 100)}
                   Dim big As String = Picture(Path.Combine(d, "big.png"), 200, 50, Color.Red)
                   ' The 200 by 50 picture is wider than the 100 by 100 box, so it is zoomed. The
                   ' 50 by 100 one exceeds neither side, so it is centred at full size.
                   TImage.FitlyDisplayImage(pb, big)
                   Assert.Equal(big, pb.ImageLocation)
                   Assert.Equal(PictureBoxSizeMode.Zoom, pb.SizeMode)
                   TImage.FitlyDisplayImage(pb, Picture(Path.Combine(d, "small.png"), 50, 100, Color.Red))
                   Assert.Equal(PictureBoxSizeMode.CenterImage, pb.SizeMode)
               End Sub)
        Directory.Delete(d, True)
    End Sub

    <Fact>
    Public Sub B10_WatermarkTextAtEachPosition()
        Dim d As String = TempDir(), src As String = Picture(Path.Combine(d, "src.png"), 300, 210, Color.White)
        For Each pos As TImage.WatermarkPosition In [Enum].GetValues(GetType(TImage.WatermarkPosition))
            Dim out As String = Path.Combine(d, pos.ToString & ".png")
            TImage.AddWatermarkText(src, out, ImageFormat.Png, "WM", "DejaVu Sans", 16, True, False, False, pos, Color.Red, 255)
            Dim xs As New List(Of Integer), ys As New List(Of Integer)
            Using b As New Bitmap(out)
                For x As Integer = 0 To b.Width - 1
                    For y As Integer = 0 To b.Height - 1
                        Dim p As Color = b.GetPixel(x, y)
                        If p.R > 200 AndAlso p.G < 90 AndAlso p.B < 90 Then xs.Add(x) : ys.Add(y)
                    Next
                Next
            End Using
            Assert.True(xs.Count > 20, pos.ToString)
            ' The centre of the red pixels' bounding box falls in a three by three grid of 100 by
            ' 70 cells. Text around (150, 105) gives column 1 and row 1, the centre.
            Dim col As Integer = (xs.Min + xs.Max) \ 2 \ 100, row As Integer = (ys.Min + ys.Max) \ 2 \ 70
            ' Choose is one-based, so this mapping needs the enum's values to be 1 to 7: top left,
            ' top centre, top right, bottom left, bottom centre, bottom right, then centre.
            Dim want As String = Choose(pos, "00", "10", "20", "02", "12", "22", "11").ToString
            Assert.Equal(pos.ToString & " " & want, pos.ToString & " " & col & row)
        Next
        ' A missing output folder makes the call throw.
        Assert.ThrowsAny(Of Exception)(Sub() TImage.AddWatermarkText(src, Path.Combine(d, "no/out.png"), ImageFormat.Png, "WM", "DejaVu Sans", 16, True, False, False, TImage.WatermarkPosition.Center, Color.Red, 255))
        Directory.Delete(d, True)
    End Sub

    <Fact>
    Public Sub B10_CombinePictures()
        Dim d As String = TempDir(), out As String = Path.Combine(d, "out.png")
        Dim red As String = Picture(Path.Combine(d, "r.png"), 30, 20, Color.Red), blue As String = Picture(Path.Combine(d, "b.png"), 10, 40, Color.Blue)
        Dim files As New List(Of String) From {red, Path.Combine(d, "missing.png"), blue}
        TImage.CombineImages(files, "H", out, ImageFormat.Png, Color.Lime, 5, 3)
        ' The missing file is removed from the caller's list, and only the two pictures are drawn.
        Assert.Equal({red, blue}, files)
        Using b As New Bitmap(out)
            ' Horizontal with margin 5 and gap 3: the width is 5+30+3+10+5 = 53. The height is the
            ' taller picture's 40 plus both margins, 50.
            Assert.Equal(New Size(5 + 30 + 3 + 10 + 5, 5 + 40 + 5), b.Size)
            ' Samples the left margin, the red picture, the gap at x 35 to 37, the blue picture's
            ' last row at y 44 and the bottom margin under it, so pictures are top-aligned.
            Assert.Equal({Color.Lime, Color.Red, Color.Lime, Color.Blue, Color.Lime}.Select(Function(c) c.ToArgb), {b.GetPixel(2, 10), b.GetPixel(6, 10), b.GetPixel(36, 10), b.GetPixel(39, 44), b.GetPixel(39, 46)}.Select(Function(c) c.ToArgb))
        End Using
        TImage.CombineImages(files, "V", out, ImageFormat.Png)
        Using b As New Bitmap(out)
            ' Vertical with no margin or gap: 30 wide from the wider picture and 20+40 high.
            ' Beside the 10-wide blue picture the fill is white.
            Assert.Equal(New Size(30, 60), b.Size)
            Assert.Equal({Color.Red, Color.Blue, Color.White}.Select(Function(c) c.ToArgb), {b.GetPixel(29, 19), b.GetPixel(0, 20), b.GetPixel(10, 20)}.Select(Function(c) c.ToArgb))
        End Using
        Assert.ThrowsAny(Of Exception)(Sub() TImage.CombineImages(files, "V", Path.Combine(d, "no/out.png"), ImageFormat.Png))
        File.Delete(out)
        ' An unknown direction and a single picture both write nothing, so out is still absent
        ' after both calls.
        TImage.CombineImages(files, "D", out, ImageFormat.Png)
        TImage.CombineImages(New List(Of String) From {red}, "H", out, ImageFormat.Png)
        Assert.False(File.Exists(out))
        Directory.Delete(d, True)
    End Sub

    <Fact>
    Public Sub B11_RunAHelperAndKillAProcessByName()
        Dim output As String = "", err As String = ""
        ' Over 100 KB to the error stream while the output is still open.
        Dim run As Tasks.Task = Tasks.Task.Run(Sub() TProcess.GetExternalOutput("/bin/sh", "-c ""echo out; seq 20000 >&2""", output, err))
        ' The ten-second Wait turns a hang, such as a full error pipe blocking the child, into a
        ' failure. seq's last line is 20000.
        Assert.True(run.Wait(10000))
        Assert.Equal({"out", "20000"}, {output.Trim, err.Trim.Split(ChrW(10)).Last})

        ' The copied sleep binary runs under a random name, so killing by name can only reach this
        ' process.
        Dim d As String = TempDir(), name As String = "kp" & Guid.NewGuid.ToString("N").Substring(0, 8)
        File.Copy("/bin/sleep", Path.Combine(d, name))
        Process.Start("chmod", "+x " & Path.Combine(d, name)).WaitForExit()
        Dim p As Process = Process.Start(Path.Combine(d, name), "60")
        Thread.Sleep(300)
        ' Kind X leaves the process running. N with the upper-cased name kills it, so the name
        ' match ignores case.
        TProcess.KillProcess("X", name)
        Assert.False(p.HasExited)
        TProcess.KillProcess("N", name.ToUpper)
        Assert.True(p.WaitForExit(5000))
        Directory.Delete(d, True)
    End Sub
End Class
