Imports System.IO

Public Class Main

    ' Each unit of an event's display string, with the key of its caption and the name of its row.
    Private ReadOnly units(,) As String = {{"Y", "years1", "llY"}, {"Mo", "month1", "llMo"}, {"W", "weeks2", "llW"}, {"D", "days2", "llD"}, {"H", "hours2", "llH"}, {"Mi", "mins3", "llMi"}, {"S", "secs1", "llS"}}

#Region "Start"

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Not startPath Like "*Debug" Then On Error Resume Next

        startPath = Application.StartupPath
        SelfService.UpgradeSettings()
        ' Nothing is saved on a first start, so the refresh interval still reads 0.
        If My.Settings.refresh < 1 Then SelfService.InitSettings()
        LoadLangFile()

        dataFile = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), EFN, "data.xml")
        If Not File.Exists(dataFile) Then MakeDataFile()

        ms.Renderer = New BRIROVO.UIControl.CMSMouseOverColorRenderer(lightGray)
        cms.Renderer = ms.Renderer
        LoadLangText()
        LoadLabels()
        SelectLabel(String.Empty)

        ' The refresh setting is in seconds, and the timer interval is in milliseconds.
        t.Interval = My.Settings.refresh * 1000
        t.Start()
    End Sub

    ''' <summary>
    ''' Loads lang\[code].xml beside the program into xd; LangText reads its root. An empty lang
    ''' setting means English.
    ''' </summary>
    Friend Sub LoadLangFile()
        Dim code As String = My.Settings.lang
        If code.Length < 1 Then code = "en"
        xd.Load(Path.Combine(startPath, "lang", code & ".xml"))
        xeL = xd.DocumentElement
    End Sub

    ''' <summary>
    ''' The data file starts with one label, drawn with the label settings.
    ''' </summary>
    Private Sub MakeDataFile()
        Directory.CreateDirectory(Path.GetDirectoryName(dataFile))
        Dim xdc As New Xml.XmlDocument
        xdc.AppendChild(xdc.CreateXmlDeclaration("1.0", "utf-8", Nothing))
        Dim xe As Xml.XmlElement = xdc.AppendChild(xdc.CreateElement("DTC_DATA")).AppendChild(xdc.CreateElement("L1"))
        xe.SetAttribute("text", LangText("my_events"))
        xe.SetAttribute("tooltip", LangText("my_events"))
        xe.SetAttribute("font_name", My.Settings.l_fn)
        xe.SetAttribute("font_size", My.Settings.l_fs.ToString)
        xe.SetAttribute("bgcolor", My.Settings.l_bcolor.ToString)
        xe.SetAttribute("tcolor", My.Settings.l_tcolor.ToString)
        xe.SetAttribute("order", "0")
        xdc.Save(dataFile)
    End Sub

    Public Sub LoadLangText()
        If Not startPath Like "*Debug" Then On Error Resume Next

        Me.Text = EFN
        For Each items As ToolStripItemCollection In New ToolStripItemCollection() {ms.Items, cms.Items}
            For Each tsi As ToolStripItem In items
                If tsi.AccessibleDescription IsNot Nothing AndAlso tsi.AccessibleDescription.Length > 0 Then tsi.Text = LangText(tsi.AccessibleDescription)
            Next
        Next
        For Each tsi As ToolStripMenuItem In tsmiLang.DropDownItems
            tsi.Checked = tsi.Tag.ToString = IIf(My.Settings.lang.Length < 1, "en", My.Settings.lang).ToString
        Next
        ' The unit captions of the events are texts too.
        LoadEvents()
    End Sub

#End Region

#Region "Labels"

    Private Function IsLabelControl(ByVal c As Control) As Boolean
        Return c.Name Like "ll*" AndAlso IsNumeric(c.Name.Substring(2))
    End Function

    ''' <summary>
    ''' Builds the strip of labels, one control named "ll" and a number for each label of the data
    ''' file, LH high and BS apart. The current label keeps its mark.
    ''' </summary>
    Public Sub LoadLabels()
        If Not startPath Like "*Debug" Then On Error Resume Next

        ' Backwards, as disposing a control takes it out of the collection.
        For i As Integer = Controls.Count - 1 To 0 Step -1
            If IsLabelControl(Controls(i)) Then Controls(i).Dispose()
        Next

        Dim xdc As New Xml.XmlDocument, x As Integer = BS, n As Integer
        xdc.Load(dataFile)
        For Each xn As Xml.XmlElement In xdc.Item("DTC_DATA").ChildNodes
            n += 1
            Dim l As New Label
            Controls.Add(l)
            l.Name = "ll" & n
            l.AutoSize = True
            l.Font = New Font(xn.GetAttribute("font_name"), CInt(CInt(xn.GetAttribute("font_size")) / 72 * 96), FontStyle.Regular, GraphicsUnit.Pixel)
            l.Text = xn.GetAttribute("text")
            l.ForeColor = Color.FromArgb(CInt(xn.GetAttribute("tcolor")))
            l.BackColor = Color.FromArgb(CInt(xn.GetAttribute("bgcolor")))
            ' Measured with AutoSize, then given BS on each side and fixed at LH high.
            Dim w As Integer = l.Width + 2 * BS
            l.AutoSize = False
            l.TextAlign = ContentAlignment.MiddleCenter
            l.Cursor = Cursors.Hand
            l.SetBounds(x, ETS, w, LH)
            If l.Text = currentLabel Then l.BorderStyle = BorderStyle.Fixed3D
            tt.SetToolTip(l, xn.GetAttribute("tooltip"))
            AddHandler l.Click, AddressOf Label_Click
            x += w + BS
        Next
    End Sub

    ''' <summary>
    ''' Selects the label with this text, or the first one when none has it.
    ''' </summary>
    Friend Sub SelectLabel(ByVal text As String)
        Dim first As Control = Nothing
        For Each c As Control In Controls
            If IsLabelControl(c) Then
                If c.Text = text Then Label_Click(c, EventArgs.Empty) : Exit Sub
                If first Is Nothing OrElse c.Left < first.Left Then first = c
            End If
        Next
        If first IsNot Nothing Then Label_Click(first, EventArgs.Empty)
    End Sub

    Public Sub Label_Click(ByVal sender As Object, ByVal e As EventArgs)
        If Not startPath Like "*Debug" Then On Error Resume Next

        currentLabel = CType(sender, Control).Text
        For Each c As Control In Controls
            If IsLabelControl(c) Then CType(c, Label).BorderStyle = IIf(c Is sender, BorderStyle.Fixed3D, BorderStyle.None)
        Next
        LoadEvents()
    End Sub

#End Region

#Region "Events"

    ''' <summary>
    ''' Shows a panel for each event of the current label.
    ''' </summary>
    Public Sub LoadEvents()
        If Not startPath Like "*Debug" Then On Error Resume Next

        flp.SuspendLayout()
        For i As Integer = flp.Controls.Count - 1 To 0 Step -1
            flp.Controls(i).Dispose()
        Next
        Dim xdc As New Xml.XmlDocument
        xdc.Load(dataFile)
        Dim xl As Xml.XmlNode = xdc.SelectSingleNode("/DTC_DATA/*[@text = """ & currentLabel & """]")
        If xl IsNot Nothing Then
            For Each xn As Xml.XmlElement In xl.ChildNodes
                Dim p As New Panel
                p.Margin = New Padding(BS, BS, 0, 0)
                For Each n As String In New String() {"lEvent", "lDate", "lTime", "lHL", "lVL"}
                    Dim l As New Label
                    l.Name = n
                    l.AutoSize = n.Length > 3
                    p.Controls.Add(l)
                Next
                p.Width = EW
                LayOutEvent(p, tt, xn)
                flp.Controls.Add(p)
            Next
        End If
        flp.ResumeLayout()
    End Sub

    ''' <summary>
    ''' Lays an event out in p as EventEditor lays its preview: name, date and time centred, the
    ''' lines, then a row for each unit of its display string with the caption right-aligned to the
    ''' centre line. p holds the labels lEvent, lDate, lTime, lHL and lVL; lDate.Tag keeps the date.
    ''' </summary>
    Friend Sub LayOutEvent(ByVal p As Panel, ByVal tip As ToolTip, ByVal xn As Xml.XmlElement)
        Dim s As String = xn.GetAttribute("time"), disp As String = xn.GetAttribute("display")
        Dim d As New Date(CInt(s.Substring(0, 4)), CInt(s.Substring(5, 2)), CInt(s.Substring(8, 2)), CInt(s.Substring(11, 2)), CInt(s.Substring(14, 2)), CInt(s.Substring(17, 2)))
        Dim sec As Long = Math.Abs(DateDiff(DateInterval.Second, d, Now))
        Dim lEvent As Control = p.Controls("lEvent"), lDate As Control = p.Controls("lDate"), lTime As Control = p.Controls("lTime"), lHL As Control = p.Controls("lHL"), lVL As Control = p.Controls("lVL")

        p.Tag = xn.GetAttribute("name")
        p.Font = New Font(xn.GetAttribute("font_name"), CInt(CInt(xn.GetAttribute("font_size")) / 72 * 96), FontStyle.Regular, GraphicsUnit.Pixel)
        p.ForeColor = Color.FromArgb(CInt(xn.GetAttribute("tcolor")))
        p.BackColor = Color.FromArgb(CInt(xn.GetAttribute("bgcolor")))
        p.ContextMenuStrip = cms
        lEvent.Font = New Font(p.Font, FontStyle.Bold)
        lEvent.Text = p.Tag
        lDate.Text = Format(d, "D")
        lDate.Tag = d
        lTime.Text = Format(d, "T")
        lEvent.Location = New Point((p.Width - lEvent.Width) / 2, 2)
        lDate.Location = New Point((p.Width - lDate.Width) / 2, lEvent.Top + lEvent.Height + 2)
        lTime.Location = New Point((p.Width - lTime.Width) / 2, lDate.Top + lDate.Height + 2)
        lHL.BackColor = p.ForeColor
        lHL.SetBounds(0, lTime.Top + lTime.Height + 2, p.Width, 1)
        lHL.Visible = disp.Contains("|HL|")

        Dim n As Integer
        For i As Integer = 0 To units.GetUpperBound(0)
            If disp.Contains("|" & units(i, 0) & "|") Then
                Dim lc As New Label, lv As New Label
                lc.Name = units(i, 2)
                lc.AutoSize = True
                lc.Text = LangText(units(i, 1))
                p.Controls.Add(lc)
                lc.Location = New Point((p.Width - 2) / 2 - lc.Width, lHL.Top + lHL.Height + 2 + (lTime.Height + 2) * n)
                lv.Name = units(i, 2) & "V"
                lv.AutoSize = True
                lv.Text = CounterText(lv.Name, sec)
                p.Controls.Add(lv)
                lv.Location = New Point(lc.Left + lc.Width + 2, lc.Top)
                n += 1
            End If
        Next
        p.Height = lHL.Top + lHL.Height + 2 + (lTime.Height + 2) * n
        ' The vertical line runs between captions and values, as in EventEditor's preview.
        lVL.BackColor = p.ForeColor
        lVL.SetBounds(CInt((p.Width - 2) / 2) + 1, lHL.Top, 1, p.Height - lHL.Top)
        lVL.Visible = disp.Contains("|VL|")

        tip.SetToolTip(p, xn.GetAttribute("tooltip"))
        For Each c As Control In p.Controls
            c.ContextMenuStrip = cms
            tip.SetToolTip(c, xn.GetAttribute("tooltip"))
        Next
    End Sub

    ''' <summary>
    ''' The text of a value row ("llYV" to "llSV") for a distance in seconds, with the precision
    ''' settings, as SingleEvent's tick writes it.
    ''' </summary>
    Friend Shared Function CounterText(ByVal rowName As String, ByVal sec As Long) As String
        With My.Settings
            Select Case rowName
                Case "llYV" : Return Format(sec / 3600 / 24 / 365.25, "#,0." & StrDup(.years, "#"))
                Case "llMoV" : Return Format(sec / 3600 / 24 / 30.4375, "#,0." & StrDup(.months, "#"))
                Case "llWV" : Return Format(sec / 3600 / 24 / 7, "#,0." & StrDup(.weeks, "#"))
                Case "llDV" : Return Format(sec / 3600 / 24, "#,0." & StrDup(.days, "#"))
                Case "llHV" : Return Format(sec / 3600, "#,0." & StrDup(.hours, "#"))
                Case "llMiV" : Return Format(sec / 60, "#,0." & StrDup(.minutes, "#"))
                Case Else : Return Format(sec, "#,0")
            End Select
        End With
    End Function

    Private Sub t_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles t.Tick
        If Not startPath Like "*Debug" Then On Error Resume Next

        For Each p As Control In flp.Controls
            Dim sec As Long = Math.Abs(DateDiff(DateInterval.Second, CDate(p.Controls("lDate").Tag), Now))
            For Each c As Control In p.Controls
                If c.Name Like "ll*V" Then c.Text = CounterText(c.Name, sec)
            Next
        Next
    End Sub

#End Region

#Region "Menus"

    Private Sub Menu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiNewLabel.Click, tsmiLabelsManager.Click, tsmiNewEvent.Click, tsmiTableView.Click, tsmiOptions.Click, tsmiUpdate.Click, tsmiAbout.Click, tsmiExit.Click, tsmiEdit.Click, tsmiDuplicate.Click, tsmiDelete.Click, tsmiFullScreen.Click
        If Not startPath Like "*Debug" Then On Error Resume Next

        Select Case CType(sender, ToolStripItem).Name
            Case "tsmiNewLabel"
                Me.Tag = "N"
                LabelEditor.ShowDialog(Me)
            Case "tsmiLabelsManager"
                LabelsManager.ShowDialog(Me)
            Case "tsmiNewEvent"
                Me.Tag = "NE"
                EventEditor.ShowDialog(Me)
            Case "tsmiTableView"
                TableView.ShowDialog(Me)
            Case "tsmiOptions"
                Options.ShowDialog(Me)
            Case "tsmiUpdate"
                SelfService.CheckLatestVer()
            Case "tsmiAbout"
                About.ShowDialog(Me)
            Case "tsmiExit"
                Me.Close()
            Case "tsmiEdit"
                Me.Tag = "EE"
                EventEditor.ShowDialog(Me)
            Case "tsmiDuplicate"
                ' EventEditor opens with the event's values and saves them as a new event.
                Me.Tag = "DUP"
                EventEditor.ShowDialog(Me)
            Case "tsmiDelete"
                If MsgBox(LangText("del_event_p"), MsgBoxStyle.Question Or MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Exit Sub
                Dim xdc As New Xml.XmlDocument
                xdc.Load(dataFile)
                Dim xl As Xml.XmlNode = xdc.SelectSingleNode("/DTC_DATA/*[@text = """ & currentLabel & """]")
                xl.RemoveChild(xl.SelectSingleNode("*[@name = """ & clickedEvent & """]"))
                xdc.Save(dataFile)
                LoadEvents()
            Case "tsmiFullScreen"
                FullScreen()
        End Select
    End Sub

    Private Sub cms_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cms.Opening
        If Not startPath Like "*Debug" Then On Error Resume Next

        ' The menu belongs to the event panel and to each of its labels.
        Dim c As Control = cms.SourceControl
        If TypeOf c Is Label Then c = c.Parent
        clickedEvent = c.Tag.ToString
    End Sub

    ''' <summary>
    ''' Fills SingleEvent with the clicked event and shows it over the whole screen, the event
    ''' centred.
    ''' </summary>
    Private Sub FullScreen()
        Dim xdc As New Xml.XmlDocument
        xdc.Load(dataFile)
        Dim xn As Xml.XmlElement = xdc.SelectSingleNode("/DTC_DATA/*[@text = """ & currentLabel & """]").SelectSingleNode("*[@name = """ & clickedEvent & """]")
        With SingleEvent
            LayOutEvent(.p, .tt, xn)
            .BackColor = .p.BackColor
            .Show(Me)
            .p.Location = New Point((.ClientSize.Width - .p.Width) / 2, (.ClientSize.Height - .p.Height) / 2)
            .bClose.Location = New Point(.ClientSize.Width - .bClose.Width - BS, .ClientSize.Height - .bClose.Height - BS)
        End With
    End Sub

    Private Sub tsmiLang_DropDownItemClicked(ByVal sender As Object, ByVal e As ToolStripItemClickedEventArgs) Handles tsmiLang.DropDownItemClicked
        If Not startPath Like "*Debug" Then On Error Resume Next

        My.Settings.lang = e.ClickedItem.Tag.ToString
        My.Settings.Save()
        LoadLangFile()
        SelfService.ReloadInterfacesWithLang()
    End Sub

#End Region

End Class
