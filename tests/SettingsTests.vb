' Tests of the options dialog, the About links, language switching, the language files and the
' update check. Dialogs and boxes are driven by OnNextForm and Answer, queued before the click
' that opens them. Opened captures which addresses the program asked to have opened. Serve stands
' up a one-shot HTTP server so the update check can meet a newer version, the same version, a page
' that is no version, or no server.
Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Threading
Imports System.Xml.Linq
Imports Tests.MainTests

Public Class SettingsTests

    ''' <summary>Reads what the explorer stand-in was asked to open after act.</summary>
    Private Shared Function Opened(ByVal act As Action) As String()
        ' GetTempFileName makes an empty file, so an act that opens nothing reads back no lines.
        ' The variable is set before act so the launched process inherits it, and the pause gives
        ' it time to write.
        Dim log As String = Path.GetTempFileName()
        Environment.SetEnvironmentVariable("STUB_EXPLORER_LOG", log)
        act()
        Pump(1500)
        Return File.ReadAllLines(log)
    End Function

    <Fact>
    Public Sub OptionsSaveAndResetDriveTheCounters()
        UI.Run(Sub()
                   Dim m As Main = StartFresh()
                   WriteData("Home>Old@2000-01-01 00:00:00@|D|")
                   m.LoadLabels()
                   m.SelectLabel("Home")
                   ' The act is queued before the menu click because the asserts right after the
                   ' click need the dialog already saved and closed. The OK answer is queued
                   ' inside it before bSave, so it meets the box that saving shows.
                   OnNextForm(Sub(f)
                                  Dim o As Options = f
                                  o.nudD.Value = 4
                                  o.nudRef.Value = 2
                                  o.cbMonths.Checked = True
                                  o.cbYears.Checked = False
                                  Answer("OK")
                                  o.bSave.PerformClick()
                              End Sub)
                   m.tsmiOptions.PerformClick()
                   Assert.Equal({4, 2}, {Global.My.Settings.days, Global.My.Settings.refresh})
                   ' Months replace years in the display string, and the other flags keep their
                   ' defaults.
                   Assert.Equal("|Mo|D|S|HL|", Global.My.Settings.e_display)
                   ' A refresh of 2 seconds becomes a 2000 ms timer interval.
                   Assert.Equal(2000, m.t.Interval)
                   Pump(2500)
                   ' The counter shows the time of its last tick, up to one interval ago.
                   Dim days = Enumerable.Range(0, 3).Select(Function(back) Format(DateDiff(DateInterval.Second, New Date(2000, 1, 1), Now.AddSeconds(-back)) / 86400, "#,0.####"))
                   Assert.Contains(Panel(m, "Old").Controls("llDV").Text, days)

                   OnNextForm(Sub(f)
                                  Dim o As Options = f
                                  ' Reset restores the defaults, which take effect only after
                                  ' saving.
                                  o.bReset.PerformClick()
                                  Answer("OK")
                                  o.bSave.PerformClick()
                              End Sub)
                   m.tsmiOptions.PerformClick()
                   With Global.My.Settings
                       Assert.Equal({1, 3, 2, 1, 1, 1, 0}, { .refresh, .years, .months, .weeks, .days, .hours, .minutes})
                       Assert.Equal("|Y|D|S|HL|", .e_display)
                       Assert.Equal({9, 10, Color.White.ToArgb, Color.FromArgb(79, 129, 189).ToArgb}, { .l_fs, .e_fs, .e_tcolor, .e_bcolor})
                   End With
                   Assert.Equal(1000, m.t.Interval)
               End Sub)
    End Sub

    <Fact>
    Public Sub AboutLinksOpenTheAddressOfTheLanguage()
        UI.Run(Sub()
                   StartFresh()
                   ' Language is read when a logo is clicked, so changing it on an open About
                   ' window changes the address opened.
                   Global.My.Settings.lang = "de"
                   Dim a As About = Global.My.MyProject.Forms.About
                   a.Show()
                   Assert.Equal({Global.My.Settings.u_home_de}, Opened(Sub() Click(a.pbProdLogo)))
                   Global.My.Settings.lang = "sc"
                   Assert.Equal({Global.My.Settings.u_company_sc}, Opened(Sub() Click(a.pbCompLogo)))
               End Sub)
    End Sub

    <Fact>
    Public Sub LanguageSwitchChangesEveryWindow()
        UI.Run(Sub()
                   Dim m As Main = StartFresh()
                   ' Language files are read from the lang folder under startPath, where the
                   ' program reads them.
                   Dim de As XElement = XDocument.Load(Path.Combine(startPath, "lang", "de.xml")).Root
                   Assert.Equal("Options", m.tsmiOptions.Text)
                   ' The menu text comes from the new language file at once, and a window opened
                   ' afterwards shows it too.
                   m.tsmiDE.PerformClick()
                   Assert.Equal("de", Global.My.Settings.lang)
                   Assert.Equal(de.Element("options").@text, m.tsmiOptions.Text)
                   Assert.True(m.tsmiDE.Checked)
                   Dim lm As LabelsManager = Global.My.MyProject.Forms.LabelsManager
                   lm.Show()
                   Assert.Equal(de.Element("labels_manager").@text, lm.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub EveryLanguageFileHoldsEveryKey()
        ' en.xml gives the list of keys. Each other language must give each key a non-empty text;
        ' extra keys in those files are not checked. A key repeated within one language file makes
        ' ToDictionary throw.
        Dim keys = XDocument.Load(Path.Combine("lang", "en.xml")).Root.Elements().Select(Function(e) e.Name.LocalName).ToList()
        For Each code As String In {"de", "es", "fr", "nl", "pt_br", "sl", "tr", "ru", "sc", "tc", "pl"}
            Dim texts = XDocument.Load(Path.Combine("lang", code & ".xml")).Root.Elements().ToDictionary(Function(e) e.Name.LocalName, Function(e) e.@text)
            Assert.Empty(keys.Where(Function(k) Not texts.ContainsKey(k) OrElse texts(k) = ""))
        Next
    End Sub

    ''' <summary>Answers one HTTP request on 127.0.0.1 with body, and gives the address to ask.</summary>
    Private Shared Function Serve(ByVal body As String) As String
        ' Port 0 gets a free port, which the returned address carries.
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        Dim th As New Thread(Sub()
                                 Using c As TcpClient = l.AcceptTcpClient(), s As NetworkStream = c.GetStream()
                                     Dim r As New StreamReader(s)
                                     ' The request headers are read up to the blank line; at end
                                     ' of stream ReadLine gives Nothing, which VB compares as
                                     ' equal to "", so the loop also ends then.
                                     Do While r.ReadLine() <> ""
                                     Loop
                                     ' Content-Length counts characters, which matches the ASCII
                                     ' bytes sent.
                                     Dim b() As Byte = Text.Encoding.ASCII.GetBytes("HTTP/1.0 200 OK" & vbCrLf & "Content-Length: " & body.Length & vbCrLf & vbCrLf & body)
                                     s.Write(b, 0, b.Length)
                                 End Using
                                 ' The listener stops after one answer, so each address serves
                                 ' exactly one request.
                                 l.Stop()
                             End Sub)
        th.IsBackground = True
        th.Start()
        Return "http://127.0.0.1:" & CType(l.LocalEndpoint, IPEndPoint).Port & "/latestver.txt"
    End Function

    <Fact>
    Public Sub UpdateCheckTellsNewerSameOrUnreachable()
        UI.Run(Sub()
                   Dim m As Main = StartFresh()
                   ' Stopping the listener right away leaves its port with no server, so the
                   ' address cannot be reached.
                   Dim closed As New TcpListener(IPAddress.Loopback, 0)
                   closed.Start()
                   Dim unreachable As String = "http://127.0.0.1:" & CType(closed.LocalEndpoint, IPEndPoint).Port & "/latestver.txt"
                   closed.Stop()
                   Seen.Clear()
                   ' Version 9.0 must count as no newer version, and a page that holds no version
                   ' is reported like an unreachable server.
                   For Each u As String In {Serve("9.0"), unreachable, Serve("<html>not found</html>")}
                       Global.My.Settings.u_ver = u
                       Answer("OK")
                       m.tsmiUpdate.PerformClick()
                   Next
                   ' With True the failed check adds no box to Seen, which keeps only the three
                   ' answered ones.
                   Global.My.Settings.u_ver = unreachable
                   SelfService.CheckLatestVer(True)
                   Dim cannot As String = LangText("cannot_connect") & vbCrLf & vbCrLf & LangText("set_proxy")
                   Assert.Equal({LangText("no_new_ver"), cannot, cannot}, Seen)

                   Global.My.Settings.u_ver = Serve("9.1")
                   Answer("OK")
                   ' A newer version shows its message and then opens the installer and updates
                   ' addresses.
                   Dim addresses() As String = Opened(Sub() m.tsmiUpdate.PerformClick())
                   Assert.Equal(LangText("new_ver_found"), Seen.Last())
                   ' The two addresses open side by side, so they may be logged in either order.
                   Assert.Equal({Global.My.Settings.u_installer, Global.My.Settings.u_updates}.OrderBy(Function(a) a), addresses.OrderBy(Function(a) a))
               End Sub)
    End Sub
End Class
