Imports System.Xml
Public Class EventEditor
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Outside a start path ending in Debug, this guard makes any runtime error in the handler
        ' skip to the next statement; under a Debug path errors surface normally. Every guarded
        ' method in the class begins with the same line.
        If Not startPath Like "*Debug" Then On Error Resume Next
        ' Disposing on close also releases the child controls, including the preview labels that
        ' DispElements creates at run time.
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Both buttons act only when Save returns True. A refused Check therefore leaves the form open
    ''' with the input as typed. bSA then resets the fields for another new event, and bSC closes
    ''' the form.
    ''' </summary>
    Private Sub Buttons_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bSC.Click, bSA.Click
        If Not startPath Like "*Debug" Then On Error Resume Next
        Select Case DirectCast(sender, Control).Name
            Case "bSA"
                If Save() Then NewEvent()
            Case "bSC"
                If Save() Then Me.Close()
        End Select
    End Sub
    Private Sub Editor_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbEvent.GotFocus, tbTooltip.GotFocus
        If Not startPath Like "*Debug" Then On Error Resume Next
        ' Selecting everything on focus lets typing replace the whole field at once, such as the
        ' new_event placeholder that NewEvent puts in both boxes.
        DirectCast(sender, TextBox).SelectAll()
    End Sub
    ''' <summary>
    ''' Main.Tag picks the mode. EE edits clickedEvent, DUP fills the fields from it but titles the
    ''' form as new, and NE starts blank from the defaults. Any other tag leaves the fields
    ''' untouched.
    ''' </summary>
    Private Sub InitInter()
        If Not startPath Like "*Debug" Then On Error Resume Next
        Select Case Main.Tag.ToString
            Case "EE", "DUP"
                Dim xdoc As New Xml.XmlDocument
                xdoc.Load(dataFile)
                ' The label is looked up by its text attribute under DTC_DATA, then the event by
                ' its name attribute. Both values are placed between double quotes in the XPath,
                ' which is why Check refuses event names containing a double quote.
                Dim node As XmlNode = xdoc.SelectSingleNode("/DTC_DATA/*[@text = """ & currentLabel & """]").SelectSingleNode("*[@name = """ & clickedEvent & """]")
                ' The title matters beyond display. Save and Check compare Me.Text with the
                ' new_event text to decide between appending a new element and overwriting
                ' clickedEvent, so DUP saves as a copy.
                Me.Text = IIf(Main.Tag.ToString = "EE", LangText("edit_event") & clickedEvent, LangText("new_event")).ToString
                tbEvent.Text = clickedEvent
                tbTooltip.Text = node.Attributes("tooltip").Value
                Dim time As String = node.Attributes("time").Value
                ' The time attribute is laid out as yyyy-MM-dd HH:mm:ss, as Save writes it. Year,
                ' month, day, hour, minute and second are read from character offsets 0, 5, 8, 11,
                ' 14 and 17, with lengths 4, 2, 2, 2, 2 and 2.
                dtpD.Value = New Date(CInt(time.Substring(0, 4)), CInt(time.Substring(5, 2)), CInt(time.Substring(8, 2)), CInt(time.Substring(11, 2)), CInt(time.Substring(14, 2)), CInt(time.Substring(17, 2)))
                ' dtpT receives the full value, but only its time part is read elsewhere. Save and
                ' DispElements combine dtpD's date with dtpT's time.
                dtpT.Value = dtpD.Value
                LoadEventSettings(node)
            Case "NE"
                NewEvent()
        End Select
    End Sub
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not startPath Like "*Debug" Then On Error Resume Next
        ' The font list is filled before InitInter so that the stored or default font name can be
        ' matched when LoadEventSettings sets cbFN.Text.
        cbFN.Items.Clear()
        Dim ifc As New System.Drawing.Text.InstalledFontCollection
        For Each ff As FontFamily In ifc.Families
            cbFN.Items.Add(ff.Name)
        Next
        ifc.Dispose()
        InitInter()
        ' Layout runs after the captions are translated because every position is derived from the
        ' widths of the translated labels and buttons.
        LoadLangText()
        ' The refresh setting is in seconds and the timer interval in milliseconds, so a setting
        ' of 2 ticks every 2000 ms.
        t.Interval = My.Settings.refresh * 1000
    End Sub

    ''' <summary>
    ''' Each control's AccessibleDescription holds a LangText key for its caption, and its
    ''' AccessibleName holds a key for its tooltip. Controls directly inside a panel get captions
    ''' only, and deeper nesting is not visited.
    ''' </summary>
    Private Sub LoadLangText()
        If Not startPath Like "*Debug" Then On Error Resume Next
        For Each c As Control In Me.Controls
            ' The nested If keeps Length from being read on a Nothing description.
            If Not c.AccessibleDescription Is Nothing Then If c.AccessibleDescription.Length > 0 Then c.Text = LangText(c.AccessibleDescription)
            If Not c.AccessibleName Is Nothing Then If c.AccessibleName.Length > 0 Then tt.SetToolTip(c, LangText(c.AccessibleName))
            If TypeOf (c) Is Panel Then
                For Each c2 As Control In c.Controls
                    If Not c2.AccessibleDescription Is Nothing Then If c2.AccessibleDescription.Length > 0 Then c2.Text = LangText(c2.AccessibleDescription)
                Next
            End If
        Next
        ' Labels are right-aligned against a shared edge at the widest label width plus BS. With
        ' widths 40, 55 and 70 and a BS of 6, the edge is 76, and the 40-wide label starts at 36.
        Dim w As Integer = lEvent.Width
        If lDT.Width > w Then w = lDT.Width
        If lTooltip.Width > w Then w = lTooltip.Width
        If lFN.Width > w Then w = lFN.Width
        If lTC.Width > w Then w = lTC.Width
        If lBC.Width > w Then w = lBC.Width
        If lDisp.Width > w Then w = lDisp.Width
        w += BS
        lEvent.Left = w - lEvent.Width
        lDT.Left = w - lDT.Width
        lTooltip.Left = w - lTooltip.Width
        lFN.Left = w - lFN.Width
        lTC.Left = w - lTC.Width
        lBC.Left = w - lBC.Width
        lDisp.Left = w - lDisp.Width
        ' Every input column starts BS to the right of the label edge.
        tbEvent.Left = w + BS
        dtpD.Left = tbEvent.Left
        tbTooltip.Left = tbEvent.Left
        cbFN.Left = tbEvent.Left
        pTextColor.Left = tbEvent.Left
        pBackColor.Left = tbEvent.Left
        cbYears.Left = tbEvent.Left
        cbWeeks.Left = tbEvent.Left
        cbHours.Left = tbEvent.Left
        cbSeconds.Left = tbEvent.Left
        cbHL.Left = tbEvent.Left
        cbVL.Left = tbEvent.Left
        ' The color links sit BS past the font combo, and the custom color labels sit BS past the
        ' links. The panel width then ends BS after the custom labels, and the right-side controls
        ' below are aligned to that edge.
        llSelColorFore.Left = tbEvent.Left + cbFN.Width + BS
        llSelColorBack.Left = llSelColorFore.Left
        lCustColorFore.Left = llSelColorFore.Left + llSelColorFore.Width + BS
        lCustColorBack.Left = lCustColorFore.Left
        p.Width = lCustColorFore.Left + lCustColorFore.Width + BS
        nudFS.Left = p.Width - BS - nudFS.Width
        lFS.Left = nudFS.Left - BS - lFS.Width
        dtpT.Left = p.Width - BS - dtpT.Width
        ' The date picker stretches to fill the gap up to the time picker. The text boxes stretch
        ' to the panel's right margin.
        dtpD.Width = dtpT.Left - BS - dtpD.Left
        tbTooltip.Width = p.Width - BS - tbTooltip.Left
        tbEvent.Width = p.Width - BS - tbEvent.Left
        ' The second checkbox column (months, days, minutes) starts BS past the widest box of the
        ' first column, so longer translated captions cannot overlap.
        w = cbYears.Width
        If cbWeeks.Width > w Then w = cbWeeks.Width
        If cbHours.Width > w Then w = cbHours.Width
        If cbSeconds.Width > w Then w = cbSeconds.Width
        If cbHL.Width > w Then w = cbHL.Width
        If cbVL.Width > w Then w = cbVL.Width
        cbMonths.Left = cbYears.Left + w + BS
        cbDays.Left = cbMonths.Left
        cbMins.Left = cbMonths.Left
        pEPreview.Left = p.Width - BS - pEPreview.Width
        lPreview.Left = pEPreview.Left
        ' Turning AutoSize on measures the translated caption, and turning it off again fixes the
        ' height at 27 while keeping the measured width. The same steps repeat for each button.
        bSA.AutoSize = True
        w = bSA.Width
        bSA.AutoSize = False
        bSA.Size = New Size(w, 27)
        bSC.AutoSize = True
        w = bSC.Width
        bSC.AutoSize = False
        bSC.Size = New Size(w, 27)
        bCancel.AutoSize = True
        w = bCancel.Width
        bCancel.AutoSize = False
        bCancel.Size = New Size(w, 27)
        ' The buttons are chained right to left from bCancel, each BS apart. The client width then
        ' ends BS after bCancel. The height is recomputed later by AdjustHeight once the button
        ' row moves.
        bCancel.Left = p.Width + BS - bCancel.Width
        bSC.Left = bCancel.Left - BS - bSC.Width
        bSA.Left = bSC.Left - BS - bSA.Width
        Me.ClientSize = New Size(bCancel.Left + bCancel.Width + BS, bCancel.Top + bCancel.Height + BS)
    End Sub

    ''' <summary>
    ''' Save returns False without opening the file when Check refuses the input. Otherwise it
    ''' writes every field to the event's element, saves the file and makes Main reload its events.
    ''' This method has no error guard of its own.
    ''' </summary>
    Private Function Save() As Boolean
        Dim rtn As Boolean = False
        Dim xDoc As New Xml.XmlDocument
        Dim xElem As XmlElement
        Dim xnode As XmlNode
        Dim ename As String = String.Empty
        Dim edisp As String = "|"
        If Check() Then
            xDoc.Load(dataFile)
            If (Me.Text = LangText("new_event")) Then
                xnode = xDoc.SelectSingleNode("/DTC_DATA/*[@text = """ & currentLabel & """]")
                ' A new element's name is E followed by one more than the number in the label's
                ' last child's name, so a last child E7 yields E8 and an empty label yields E1.
                ' This relies on the last child being named E plus digits.
                If xnode.HasChildNodes Then ename = "E" & CStr(CInt(xnode.LastChild.Name.Substring(1)) + 1) Else ename = "E1"
                xnode.AppendChild(xDoc.CreateElement(ename))
                ' Item returns the first child with that name, here the element just appended,
                ' typed as XmlElement so attributes can be set.
                xElem = xnode.Item(ename)
            Else
                ' Editing finds the element by clickedEvent, the name it had when the form opened,
                ' so a rename overwrites that same element.
                xElem = xDoc.SelectSingleNode("/DTC_DATA/*[@text = """ & currentLabel & """]").SelectSingleNode("*[@name = """ & clickedEvent & """]")
            End If
            xElem.SetAttribute("name", tbEvent.Text.Trim)
            ' The stored time joins dtpD's date with dtpT's time in the exact layout InitInter
            ' parses back.
            xElem.SetAttribute("time", Format(dtpD.Value, "yyyy-MM-dd") & " " & Format(dtpT.Value, "HH:mm:ss"))
            xElem.SetAttribute("tooltip", tbTooltip.Text.Trim)
            xElem.SetAttribute("font_name", cbFN.Text)
            xElem.SetAttribute("font_size", nudFS.Value.ToString)
            ' Colors are stored as signed ARGB integers in decimal, so opaque white is written as
            ' -1.
            xElem.SetAttribute("bgcolor", pEPreview.BackColor.ToArgb.ToString)
            xElem.SetAttribute("tcolor", pEPreview.ForeColor.ToArgb.ToString)
            ' Every flag is followed by a bar and the string starts with one, so each flag is
            ' enclosed as |Y|. For example, years, seconds and horizontal line give |Y|S|HL|.
            ' LoadEventSettings tests for these enclosed tokens, which keeps Mo and Mi apart.
            If cbYears.Checked Then edisp += "Y|"
            If cbMonths.Checked Then edisp += "Mo|"
            If cbWeeks.Checked Then edisp += "W|"
            If cbDays.Checked Then edisp += "D|"
            If cbHours.Checked Then edisp += "H|"
            If cbMins.Checked Then edisp += "Mi|"
            If cbSeconds.Checked Then edisp += "S|"
            If cbHL.Checked Then edisp += "HL|"
            If cbVL.Checked Then edisp += "VL|"
            xElem.SetAttribute("display", edisp)
            ' The file is written before Main.LoadEvents so that the main window reloads the saved
            ' data.
            xDoc.Save(dataFile)
            rtn = True
            Main.LoadEvents()
        End If
        Return rtn
    End Function
    ''' <summary>
    ''' Check starts as True, and each passing branch leaves through Exit Function with that value.
    ''' Every branch that shows a message falls through to the final assignment and returns False
    ''' after selecting the field to correct.
    ''' </summary>
    Private Function Check() As Boolean
        If Not startPath Like "*Debug" Then On Error Resume Next
        Dim nEvent As String = tbEvent.Text.Trim
        Check = True
        ' A name made only of spaces counts as empty because the text is trimmed first.
        If nEvent.Length < 1 Then
            MsgBox(LangText("lost_event"), MsgBoxStyle.Information)
            tbEvent.Select()
        ElseIf nEvent.Contains("""") Then
            ' The event name is placed between double quotes in the XPath queries of InitInter,
            ' Save and this method.
            MsgBox(LangText("event_quote"), MsgBoxStyle.Information)
            tbEvent.Select()
        ElseIf tbTooltip.Text.Trim.Contains("""") Then
            MsgBox(LangText("tooltip_quote"), MsgBoxStyle.Information)
            tbTooltip.Select()
        ElseIf Me.Text = LangText("new_event") OrElse clickedEvent <> nEvent Then
            ' Uniqueness is tested only for a new event or a rename. Saving an edit under its
            ' unchanged name skips the test, which would otherwise find the event itself.
            Dim xDoc As New Xml.XmlDocument
            xDoc.Load(dataFile)
            ' The search covers only the current label's element, so the same event name may exist
            ' under other labels.
            If Not xDoc.SelectSingleNode("/DTC_DATA/*[@text = """ & currentLabel & """]").SelectSingleNode("*[@name = """ & nEvent & """]") Is Nothing Then
                MsgBox(LangText("event_exist"), MsgBoxStyle.Information)
                tbEvent.Select()
            Else
                Exit Function
            End If
        Else
            Exit Function
        End If
        Check = False
    End Function

    Private Sub NewEvent()
        If Not startPath Like "*Debug" Then On Error Resume Next
        ' This title is the marker that Save and Check read to treat the next save as a new
        ' element.
        Me.Text = LangText("new_event")
        tbEvent.Text = LangText("new_event")
        tbTooltip.Text = LangText("new_event")
        ' A new event defaults to one month before now.
        dtpD.Value = Now.AddMonths(-1)
        ' Only the time part of dtpT is read elsewhere, so this sets the time to midnight and its
        ' date has no effect.
        dtpT.Value = New Date(2000, 1, 1, 0, 0, 0)
        ' Called without a node, LoadEventSettings applies the e_ default settings for font,
        ' colors and displayed units.
        LoadEventSettings()
    End Sub

    Private Sub tbText_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbEvent.TextChanged
        If Not startPath Like "*Debug" Then On Error Resume Next
        lEventP.Text = tbEvent.Text
        ' Centering divides as Double and rounds on assignment. A 200-wide panel and a 121-wide
        ' label give 39.5, which becomes 40.
        lEventP.Left = (pEPreview.Width - lEventP.Width) / 2
    End Sub

    Private Sub dtpD_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpD.ValueChanged
        If Not startPath Like "*Debug" Then On Error Resume Next
        ' D and T are the current culture's long date and long time patterns, so the preview text
        ' follows the system locale.
        lDate.Text = Format(dtpD.Value, "D")
        lDate.Left = (pEPreview.Width - lDate.Width) / 2
    End Sub

    Private Sub dtpT_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpT.ValueChanged
        If Not startPath Like "*Debug" Then On Error Resume Next
        lTime.Text = Format(dtpT.Value, "T")
        lTime.Left = (pEPreview.Width - lTime.Width) / 2
    End Sub

    Private Sub Elements_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbSeconds.CheckedChanged, cbMins.CheckedChanged, cbHours.CheckedChanged, cbDays.CheckedChanged, cbYears.CheckedChanged, cbWeeks.CheckedChanged, cbMonths.CheckedChanged
        If Not startPath Like "*Debug" Then On Error Resume Next
        ' At least one unit must stay checked. Re-checking the sender raises CheckedChanged again,
        ' and that second call passes this test and rebuilds the preview.
        If cbYears.Checked = False AndAlso cbMonths.Checked = False AndAlso cbWeeks.Checked = False AndAlso cbDays.Checked = False AndAlso cbHours.Checked = False AndAlso cbMins.Checked = False AndAlso cbSeconds.Checked = False Then
            MsgBox(LangText("check_one"), MsgBoxStyle.Information)
            DirectCast(sender, CheckBox).Checked = True
        Else
            DispElements()
        End If
    End Sub

    ''' <summary>
    ''' The previous run-time labels are removed, and a name/value label pair is created for each
    ''' checked unit in a fixed order. Each pair is stacked one row lower than the last, and then
    ''' the form is resized.
    ''' </summary>
    Private Sub DispElements()
        If Not startPath Like "*Debug" Then On Error Resume Next
        ' Walking backwards keeps the remaining indexes valid while labels are removed from the
        ' collection.
        For i As Integer = pEPreview.Controls.Count - 1 To 0 Step -1
            Dim c1 As Control = pEPreview.Controls(i)
            ' Only the labels created below carry names starting with ll, so the fixed preview
            ' labels are kept.
            If TypeOf c1 Is Label Then If c1.Name Like "ll*" Then Me.Controls.Remove(c1) : c1.Dispose() : c1 = Nothing
        Next
        ' The chosen moment is built from dtpD's date and dtpT's time. The absolute difference
        ' from now makes past and future events both count positive, so a moment 90 minutes ahead
        ' gives 5400.
        Dim sec As Long = Math.Abs(DateDiff(DateInterval.Second, New Date(dtpD.Value.Year, dtpD.Value.Month, dtpD.Value.Day, dtpT.Value.Hour, dtpT.Value.Minute, dtpT.Value.Second), Now))
        ' counter is the row index. It starts at 0 and advances once per unit shown.
        Dim counter As Integer
        If cbYears.Checked Then
            Dim l1Y As New Label
            l1Y.Parent = pEPreview
            l1Y.Name = "llY"
            l1Y.AutoSize = True
            l1Y.Text = LangText("years1")
            ' The name label ends just left of the panel's center, and its value starts 2 px right
            ' of it. Rows start 2 px below lHL and are lTime.Height plus 2 apart. If lHL ends at
            ' 100 and lTime is 15 high, rows start at 102, 119 and 136.
            l1Y.Location = New Point((pEPreview.Width - 2) / 2 - l1Y.Width, lHL.Top + lHL.Height + 2 + (lTime.Height + 2) * counter)
            Dim l1YV As New Label
            l1YV.Parent = pEPreview
            l1YV.Name = "llYV"
            l1YV.AutoSize = True
            ' A year is taken as 365.25 days, and My.Settings.years sets the optional decimals.
            ' With 2 decimals the format is #,0.## and 47,336,400 seconds shows as 1.5.
            l1YV.Text = Format(sec / 3600 / 24 / 365.25, "#,0." & StrDup(My.Settings.years, "#"))
            l1YV.Location = New Point(l1Y.Left + l1Y.Width + 2, l1Y.Top)
            tt.SetToolTip(l1Y, tbTooltip.Text)
            tt.SetToolTip(l1YV, tbTooltip.Text)
            counter += 1
        End If
        If cbMonths.Checked Then
            Dim l1MO As New Label
            l1MO.Parent = pEPreview
            l1MO.Name = "llMo"
            l1MO.AutoSize = True
            l1MO.Text = LangText("month1")
            l1MO.Location = New Point((pEPreview.Width - 2) / 2 - l1MO.Width, lHL.Top + lHL.Height + 2 + (lTime.Height + 2) * counter)
            Dim l1MOV As New Label
            l1MOV.Parent = pEPreview
            l1MOV.Name = "llMoV"
            l1MOV.AutoSize = True
            ' A month is a twelfth of 365.25 days, or 30.4375 days.
            l1MOV.Text = Format(sec / 3600 / 24 / 30.4375, "#,0." & StrDup(My.Settings.months, "#"))
            l1MOV.Location = New Point(l1MO.Left + l1MO.Width + 2, l1MO.Top)
            tt.SetToolTip(l1MO, tbTooltip.Text)
            tt.SetToolTip(l1MOV, tbTooltip.Text)
            counter += 1
        End If
        If cbWeeks.Checked Then
            Dim l1W As New Label
            l1W.Parent = pEPreview
            l1W.Name = "llW"
            l1W.AutoSize = True
            l1W.Text = LangText("weeks2")
            l1W.Location = New Point((pEPreview.Width - 2) / 2 - l1W.Width, lHL.Top + lHL.Height + 2 + (lTime.Height + 2) * counter)
            Dim l1WV As New Label
            l1WV.Parent = pEPreview
            l1WV.Name = "llWV"
            l1WV.AutoSize = True
            l1WV.Text = Format(sec / 3600 / 24 / 7, "#,0." & StrDup(My.Settings.weeks, "#"))
            l1WV.Location = New Point(l1W.Left + l1W.Width + 2, l1W.Top)
            tt.SetToolTip(l1W, tbTooltip.Text)
            tt.SetToolTip(l1WV, tbTooltip.Text)
            counter += 1
        End If
        If cbDays.Checked Then
            Dim l1D As New Label
            l1D.Parent = pEPreview
            l1D.Name = "llD"
            l1D.AutoSize = True
            l1D.Text = LangText("days2")
            l1D.Location = New Point((pEPreview.Width - 2) / 2 - l1D.Width, lHL.Top + lHL.Height + 2 + (lTime.Height + 2) * counter)
            Dim l1DV As New Label
            l1DV.Parent = pEPreview
            l1DV.Name = "llDV"
            l1DV.AutoSize = True
            l1DV.Text = Format(sec / 3600 / 24, "#,0." & StrDup(My.Settings.days, "#"))
            l1DV.Location = New Point(l1D.Left + l1D.Width + 2, l1D.Top)
            tt.SetToolTip(l1D, tbTooltip.Text)
            tt.SetToolTip(l1DV, tbTooltip.Text)
            counter += 1
        End If
        If cbHours.Checked Then
            Dim l1H As New Label
            l1H.Parent = pEPreview
            l1H.Name = "llH"
            l1H.AutoSize = True
            l1H.Text = LangText("hours2")
            l1H.Location = New Point((pEPreview.Width - 2) / 2 - l1H.Width, lHL.Top + lHL.Height + 2 + (lTime.Height + 2) * counter)
            Dim l1HV As New Label
            l1HV.Parent = pEPreview
            l1HV.Name = "llHV"
            l1HV.AutoSize = True
            l1HV.Text = Format(sec / 3600, "#,0." & StrDup(My.Settings.hours, "#"))
            l1HV.Location = New Point(l1H.Left + l1H.Width + 2, l1H.Top)
            tt.SetToolTip(l1H, tbTooltip.Text)
            tt.SetToolTip(l1HV, tbTooltip.Text)
            counter += 1
        End If
        If cbMins.Checked Then
            Dim l1Mi As New Label
            l1Mi.Parent = pEPreview
            l1Mi.Name = "llMi"
            l1Mi.AutoSize = True
            l1Mi.Text = LangText("mins3")
            l1Mi.Location = New Point((pEPreview.Width - 2) / 2 - l1Mi.Width, lHL.Top + lHL.Height + 2 + (lTime.Height + 2) * counter)
            Dim l1MiV As New Label
            l1MiV.Parent = pEPreview
            l1MiV.Name = "llMiV"
            l1MiV.AutoSize = True
            l1MiV.Text = Format(sec / 60, "#,0." & StrDup(My.Settings.minutes, "#"))
            l1MiV.Location = New Point(l1Mi.Left + l1Mi.Width + 2, l1Mi.Top)
            tt.SetToolTip(l1Mi, tbTooltip.Text)
            tt.SetToolTip(l1MiV, tbTooltip.Text)
            counter += 1
        End If
        If cbSeconds.Checked Then
            Dim l1S As New Label
            l1S.Parent = pEPreview
            l1S.Name = "llS"
            l1S.AutoSize = True
            l1S.Text = LangText("secs1")
            l1S.Location = New Point((pEPreview.Width - 2) / 2 - l1S.Width, lHL.Top + lHL.Height + 2 + (lTime.Height + 2) * counter)
            Dim l1SV As New Label
            l1SV.Parent = pEPreview
            l1SV.Name = "llSV"
            l1SV.AutoSize = True
            ' Seconds are shown as whole numbers with group separators only.
            l1SV.Text = Format(sec, "#,0")
            l1SV.Location = New Point(l1S.Left + l1S.Width + 2, l1S.Top)
            tt.SetToolTip(l1S, tbTooltip.Text)
            tt.SetToolTip(l1SV, tbTooltip.Text)
            counter += 1
        End If
        ' AdjustHeight reads the new child count to size the preview for the rows just added.
        AdjustHeight()
    End Sub

    ''' <summary>
    ''' Each tick recomputes the same seconds value as DispElements and rewrites only the value
    ''' labels, found by name. Label positions are not recomputed on a tick.
    ''' </summary>
    Private Sub t_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles t.Tick
        If Not startPath Like "*Debug" Then On Error Resume Next
        Dim sec As Long = Math.Abs(DateDiff(DateInterval.Second, New Date(dtpD.Value.Year, dtpD.Value.Month, dtpD.Value.Day, dtpT.Value.Hour, dtpT.Value.Minute, dtpT.Value.Second), Now))
        For Each c1 As Control In pEPreview.Controls
            Select Case c1.Name
                Case "llYV"
                    c1.Text = Format(sec / 3600 / 24 / 365.25, "#,0." & StrDup(My.Settings.years, "#"))
                Case "llMoV"
                    c1.Text = Format(sec / 3600 / 24 / 30.4375, "#,0." & StrDup(My.Settings.months, "#"))
                Case "llWV"
                    c1.Text = Format(sec / 3600 / 24 / 7, "#,0." & StrDup(My.Settings.weeks, "#"))
                Case "llDV"
                    c1.Text = Format(sec / 3600 / 24, "#,0." & StrDup(My.Settings.days, "#"))
                Case "llHV"
                    c1.Text = Format(sec / 3600, "#,0." & StrDup(My.Settings.hours, "#"))
                Case "llMiV"
                    c1.Text = Format(sec / 60, "#,0." & StrDup(My.Settings.minutes, "#"))
                Case "llSV"
                    c1.Text = Format(sec, "#,0")
            End Select
        Next
    End Sub

    Private Sub tbTooltip_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbTooltip.TextChanged
        If Not startPath Like "*Debug" Then On Error Resume Next
        ' The panel and every child, including run-time labels, get the new tooltip at once.
        ' Labels created later take it from tbTooltip at creation.
        tt.SetToolTip(pEPreview, tbTooltip.Text)
        For Each c As Control In pEPreview.Controls
            tt.SetToolTip(c, tbTooltip.Text)
        Next
    End Sub

    ''' <summary>
    ''' Without a node, the e_ defaults in My.Settings supply every value. Otherwise the node's
    ''' attributes, written by Save, supply them.
    ''' </summary>
    Private Sub LoadEventSettings(Optional ByVal xn As XmlNode = Nothing)
        If Not startPath Like "*Debug" Then On Error Resume Next
        With My.Settings
            If xn Is Nothing Then
                cbFN.Text = .e_fn
                nudFS.Value = .e_fs
            Else
                cbFN.Text = xn.Attributes("font_name").Value
                nudFS.Value = CInt(xn.Attributes("font_size").Value)
            End If
            Dim ff As New FontFamily(cbFN.Text)
            ' Point sizes become pixels at 96 per 72, so 12 pt gives 16 px. The body uses Regular,
            ' or Italic when the family has no Regular style. The event label is always Bold.
            pEPreview.Font = New Font(ff, CInt(nudFS.Value / 72 * 96), IIf(ff.IsStyleAvailable(FontStyle.Regular) = True, FontStyle.Regular, FontStyle.Italic), GraphicsUnit.Pixel)
            lEventP.Font = New Font(ff, CInt(nudFS.Value / 72 * 96), FontStyle.Bold, GraphicsUnit.Pixel)
            Dim edisp As String = String.Empty
            If xn Is Nothing Then edisp = .e_display Else edisp = xn.Attributes("display").Value
            lHL.Visible = edisp.Contains("|HL|")
            lVL.Visible = edisp.Contains("|VL|")
            ' Label sizes depend on the new font, so the preview is re-laid out before colors and
            ' units are set.
            AdjustEventPreview()
            Dim findcolor As Boolean
            Dim tc As Integer
            If xn Is Nothing Then tc = .e_tcolor Else tc = CInt(xn.Attributes("tcolor").Value)
            ' The marks of the event loaded before are cleared first.
            For Each c As Control In pTextColor.Controls : CType(c, Label).BorderStyle = BorderStyle.None : Next
            lCustColorFore.BorderStyle = BorderStyle.None
            ' The first swatch whose ARGB value equals the stored color gets the raised border.
            ' When none matches, the custom label takes the color and the mark.
            For Each c As Control In pTextColor.Controls
                If c.BackColor.ToArgb = tc Then CType(c, Label).BorderStyle = BorderStyle.Fixed3D : findcolor = True : Exit For
            Next
            If findcolor = False Then lCustColorFore.BackColor = Color.FromArgb(tc) : lCustColorFore.BorderStyle = BorderStyle.Fixed3D
            pEPreview.ForeColor = Color.FromArgb(tc)
            ' The line labels always share the text color.
            lHL.BackColor = pEPreview.ForeColor
            lVL.BackColor = pEPreview.ForeColor
            ' The flag is reused for the background search, so it must start False again.
            findcolor = False
            Dim bc As Integer
            If xn Is Nothing Then bc = .e_bcolor Else bc = CInt(xn.Attributes("bgcolor").Value)
            For Each c As Control In pBackColor.Controls : CType(c, Label).BorderStyle = BorderStyle.None : Next
            lCustColorBack.BorderStyle = BorderStyle.None
            For Each c As Control In pBackColor.Controls
                If c.BackColor.ToArgb = bc Then CType(c, Label).BorderStyle = BorderStyle.Fixed3D : findcolor = True : Exit For
            Next
            If findcolor = False Then lCustColorBack.BackColor = Color.FromArgb(bc) : lCustColorBack.BorderStyle = BorderStyle.Fixed3D
            pEPreview.BackColor = Color.FromArgb(bc)
            ' Seconds are checked first, so clearing the units of the event loaded before never
            ' leaves none checked; the line below gives seconds the new display's value.
            cbSeconds.Checked = True
            ' Each change raises Elements_CheckedChanged, which rebuilds the preview whenever at
            ' least one unit stays checked.
            cbYears.Checked = edisp.Contains("|Y|")
            cbMonths.Checked = edisp.Contains("|Mo|")
            cbWeeks.Checked = edisp.Contains("|W|")
            cbDays.Checked = edisp.Contains("|D|")
            cbHours.Checked = edisp.Contains("|H|")
            cbMins.Checked = edisp.Contains("|Mi|")
            cbSeconds.Checked = edisp.Contains("|S|")
            cbHL.Checked = edisp.Contains("|HL|")
            cbVL.Checked = edisp.Contains("|VL|")
        End With
    End Sub

    ''' <summary>
    ''' The event, date and time labels are centered and stacked 2 px apart, with both lines placed
    ''' under the time. The run-time labels are then re-placed by child index. Indexes 5, 7 and so
    ''' on hold names and indexes 6, 8 and so on hold values, so index 7 lands on row 1.
    ''' </summary>
    Private Sub AdjustEventPreview()
        lEventP.Left = (pEPreview.Width - lEventP.Width) / 2
        lDate.Left = (pEPreview.Width - lDate.Width) / 2
        lDate.Top = lEventP.Top + lEventP.Height + 2
        lTime.Left = (pEPreview.Width - lTime.Width) / 2
        lTime.Top = lDate.Top + lDate.Height + 2
        lHL.Top = lTime.Top + lTime.Height + 2
        lVL.Top = lTime.Top + lTime.Height + 2
        For i As Integer = 5 To pEPreview.Controls.Count - 1 Step 2
            pEPreview.Controls(i).Location = New Point((pEPreview.Width - 2) / 2 - pEPreview.Controls(i).Width, lHL.Top + lHL.Height + 2 + (lTime.Height + 2) * ((i - 5) / 2))
        Next
        For j As Integer = 6 To pEPreview.Controls.Count - 1 Step 2
            ' Each value label follows its name label at the preceding index, 2 px to its right on
            ' the same row.
            pEPreview.Controls(j).Location = New Point(pEPreview.Controls(j - 1).Left + pEPreview.Controls(j - 1).Width + 2, pEPreview.Controls(j - 1).Top)
        Next
        AdjustHeight()
    End Sub

    Private Sub AdjustHeight()
        If Not startPath Like "*Debug" Then On Error Resume Next
        ' Rows are the children beyond the first five, counted in pairs. With 9 children and lTime
        ' 15 high, 17 times 4 divided by 2 adds 34 px below lHL.
        pEPreview.Height = lHL.Top + lHL.Height + 2 + (lTime.Height + 2) * (pEPreview.Controls.Count - 5) / 2
        p.Height = pEPreview.Top + pEPreview.Height + BS
        ' The settings panel is never shorter than the bottom of cbVL plus BS, whatever the
        ' preview height.
        If p.Height < cbVL.Top + cbVL.Height + BS Then p.Height = cbVL.Top + cbVL.Height + BS
        ' The button row and the form height follow the panel's new bottom.
        bSet.Top = p.Top + p.Height + BS
        bSA.Top = bSet.Top
        bSC.Top = bSet.Top
        bCancel.Top = bSet.Top
        Me.ClientSize = New Size(Me.ClientSize.Width, bCancel.Top + bCancel.Height + BS)
    End Sub

    ''' <summary>
    ''' Swatches in pTextColor and lCustColorFore set the text and line color. Swatches in
    ''' pBackColor and lCustColorBack set the background. Clicking a custom label reapplies its
    ''' current color.
    ''' </summary>
    Private Sub PickColor(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lETC1.Click, lETC2.Click, lETC3.Click, lETC4.Click, lETC5.Click, lETC6.Click, lETC7.Click, lETC8.Click, lETC9.Click, lETC10.Click, lETC11.Click, lETC12.Click, lETC13.Click, lETC14.Click, lEBC1.Click, lEBC2.Click, lEBC3.Click, lEBC4.Click, lEBC5.Click, lEBC6.Click, lEBC7.Click, lEBC8.Click, lEBC9.Click, lEBC10.Click, lEBC11.Click, lEBC12.Click, lEBC13.Click, lEBC14.Click, lCustColorBack.Click, lCustColorFore.Click
        If Not startPath Like "*Debug" Then On Error Resume Next
        Dim cc As Label = sender
        Dim p As Panel
        If cc.Name Like "lETC*" OrElse cc.Name = "lCustColorFore" Then
            p = pTextColor
            lCustColorFore.BorderStyle = BorderStyle.None
            pEPreview.ForeColor = cc.BackColor
            lHL.BackColor = cc.BackColor
            lVL.BackColor = cc.BackColor
        ElseIf cc.Name Like "lEBC*" OrElse cc.Name = "lCustColorBack" Then
            p = pBackColor
            lCustColorBack.BorderStyle = BorderStyle.None
            pEPreview.BackColor = cc.BackColor
        End If
        ' All marks on that side are cleared before the clicked label is marked, so at most one
        ' label per side is marked.
        For Each c2 As Control In p.Controls
            CType(c2, Label).BorderStyle = BorderStyle.None
        Next
        cc.BorderStyle = BorderStyle.Fixed3D
    End Sub

    Private Sub lSelColor_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llSelColorFore.LinkClicked, llSelColorBack.LinkClicked
        If Not startPath Like "*Debug" Then On Error Resume Next
        Dim cd As New ColorDialog
        ' Cancelling the dialog changes nothing. On OK, the chosen color goes to that side's
        ' custom label, which becomes the only marked one.
        If cd.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim p As Panel
            Dim l As Label
            Select Case DirectCast(sender, Control).Name
                Case "llSelColorFore"
                    p = pTextColor
                    l = lCustColorFore
                    pEPreview.ForeColor = cd.Color
                    lHL.BackColor = cd.Color
                    lVL.BackColor = cd.Color
                Case "llSelColorBack"
                    p = pBackColor
                    l = lCustColorBack
                    pEPreview.BackColor = cd.Color
            End Select
            For Each c2 As Control In p.Controls
                CType(c2, Label).BorderStyle = BorderStyle.None
            Next
            l.BorderStyle = BorderStyle.Fixed3D
            l.BackColor = cd.Color
        End If
    End Sub

    Private Sub FontPreview(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudFS.ValueChanged, cbFN.SelectedIndexChanged
        If Not startPath Like "*Debug" Then On Error Resume Next
        ' This repeats the font computation of LoadEventSettings for the current combo text and
        ' size, then re-lays out the preview.
        Dim ff As New FontFamily(cbFN.Text)
        pEPreview.Font = New Font(ff, CInt(nudFS.Value / 72 * 96), IIf(ff.IsStyleAvailable(FontStyle.Regular) = True, FontStyle.Regular, FontStyle.Italic), GraphicsUnit.Pixel)
        lEventP.Font = New Font(ff, CInt(nudFS.Value / 72 * 96), FontStyle.Bold, GraphicsUnit.Pixel)
        AdjustEventPreview()
    End Sub

    Private Sub Lines_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbHL.CheckedChanged, cbVL.CheckedChanged
        If Not startPath Like "*Debug" Then On Error Resume Next
        Select Case DirectCast(sender, Control).Name
            Case "cbHL"
                ' Only visibility changes here. Save reads the checkbox states to store the HL and
                ' VL flags.
                lHL.Visible = cbHL.Checked
            Case "cbVL"
                lVL.Visible = cbVL.Checked
        End Select
    End Sub

    Private Sub bSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bSet.Click
        If Not startPath Like "*Debug" Then On Error Resume Next
        ' The options dialog opens modally, owned by this form.
        Options.ShowDialog(Me)
    End Sub

End Class
