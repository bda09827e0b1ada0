' Helpers shared with the other test classes: WriteData writes a data file in the XML shape the
' program reads, and StartFresh wipes the data file and settings and shows the main window. Strip
' reads the label links in screen order, and Panel finds an event panel by its Tag. The one test
' here checks a first start: the data file is made with one default label and settings are saved
' with defaults. Labels loaded later show their events, and the counters tick with the timer.
Imports System.Xml

Public Class MainTests

    ''' <summary>Writes a data file with the given labels, each "text>event name@time@display;...".</summary>
    Public Shared Sub WriteData(ParamArray labels() As String)
        ' A label string such as "Work>Start@t1@|S|VL|;Later@t2@|D|" becomes L2 with text Work and
        ' events E1 Start and E2 Later. Each event needs name, time and display split by "@". The
        ' order attribute is the 0-based label index, and the file is overwritten.
        Dim x As New XmlDocument
        Dim root As XmlElement = x.AppendChild(x.CreateElement("DTC_DATA"))
        For i As Integer = 0 To labels.Length - 1
            Dim parts() As String = labels(i).Split(">"c)
            Dim l As XmlElement = root.AppendChild(x.CreateElement("L" & (i + 1)))
            Dim attrs() As String = {"text", parts(0), "tooltip", parts(0) & " tip", "font_name", "DejaVu Sans", "font_size", "10", "bgcolor", "-16744448", "tcolor", "-1", "order", i.ToString}
            For j As Integer = 0 To attrs.Length - 1 Step 2
                l.SetAttribute(attrs(j), attrs(j + 1))
            Next
            ' With no ">", or nothing after it, the label gets no events.
            If parts.Length < 2 OrElse parts(1) = "" Then Continue For
            Dim n As Integer = 0
            For Each ev In parts(1).Split(";"c)
                n += 1
                Dim f() As String = ev.Split("@"c)
                Dim e As XmlElement = l.AppendChild(x.CreateElement("E" & n))
                e.SetAttribute("name", f(0)) : e.SetAttribute("time", f(1)) : e.SetAttribute("tooltip", f(0) & " tip")
                e.SetAttribute("font_name", "DejaVu Sans") : e.SetAttribute("font_size", "10")
                e.SetAttribute("bgcolor", "-11566659") : e.SetAttribute("tcolor", "-1") : e.SetAttribute("display", f(2))
            Next
        Next
        x.Save(dataFile)
    End Sub

    ''' <summary>Starts the program's main window as a first start does: no settings, no data file.</summary>
    Public Shared Function StartFresh() As Main
        ' Deleting data.xml makes the next start create the data file anew.
        Dim f As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), EFN, "data.xml")
        If File.Exists(f) Then File.Delete(f)
        ' tests/run gives the run a data folder of its own, where the settings file lies.
        Dim data As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData)
        ' Deleting every user.config and reloading makes all settings fall back to their defaults.
        For Each settings As String In If(Directory.Exists(data), Directory.GetFiles(data, "user.config", SearchOption.AllDirectories), {})
            File.Delete(settings)
        Next
        Global.My.Settings.Reload()
        ' This is the default instance, the same form that My.Forms gives the other tests.
        Dim m As Main = Global.My.MyProject.Forms.Main
        m.Show()
        ' Pumping lets the load handlers and the first timer ticks run before the caller checks
        ' anything.
        Pump(100)
        Return m
    End Function

    Public Shared Function Strip(m As Main) As List(Of String)
        ' Links named "ll" followed by a digit are ordered by Left, so the list follows the strip
        ' from left to right.
        Return m.Controls.Cast(Of Control).Where(Function(c) c.Name Like "ll#*").OrderBy(Function(c) c.Left).Select(Function(c) c.Text).ToList()
    End Function

    Public Shared Function Panel(m As Main, name As String) As Control
        ' Gives Nothing when no panel's Tag equals the event name.
        Return m.flp.Controls.Cast(Of Control).FirstOrDefault(Function(p) p.Tag.ToString = name)
    End Function

    <Fact>
    Public Sub StartMakesDataFileThenShowsLabelsAndTickingEvents()
        UI.Run(Sub()
                   Dim m As Main = StartFresh()
                   Assert.True(File.Exists(dataFile))
                   Assert.Equal(New List(Of String) From {"My events"}, Strip(m))
                   Assert.Equal("My events", currentLabel)
                   ' Reloading shows the defaults were written to the settings file, not only held
                   ' in memory.
                   Global.My.Settings.Reload()
                   Assert.Equal(1, Global.My.Settings.refresh)
                   Assert.Equal("http://vendor.example/date-time-counter/latestver.txt", Global.My.Settings.u_ver)

                   ' Start lies five seconds back; the range 4 to 8 allows for the time the steps
                   ' take. Its display "|S|VL|" shows seconds but no days, so it has llSV and no
                   ' llDV.
                   Dim recent As String = Format(Now.AddSeconds(-5), "yyyy-MM-dd HH:mm:ss")
                   WriteData("Home>Party@2000-01-01 00:00:00@|Y|D|HL|", "Work>Start@" & recent & "@|S|VL|;Later@2100-01-01 00:00:00@|D|")
                   m.LoadLabels()
                   Assert.Equal(New List(Of String) From {"Home", "Work"}, Strip(m))
                   ' Clicking the second link selects Work, and its panels follow the events'
                   ' order in the file.
                   m.Label_Click(m.Controls("ll2"), EventArgs.Empty)
                   Assert.Equal({"Start", "Later"}, m.flp.Controls.Cast(Of Control).Select(Function(p) p.Tag.ToString).ToArray())
                   Dim sv As Control = Panel(m, "Start").Controls("llSV")
                   Dim before As Integer = CInt(sv.Text)
                   Assert.InRange(before, 4, 8)
                   Assert.Null(Panel(m, "Start").Controls("llDV"))
                   Assert.NotNull(Panel(m, "Later").Controls("llDV"))
                   ' With refresh 1 the timer ticks each second, so 3.5 s must add at least 2 to
                   ' the seconds.
                   Pump(3500)
                   Assert.True(CInt(sv.Text) >= before + 2, before & " then " & sv.Text)
               End Sub)
    End Sub
End Class
