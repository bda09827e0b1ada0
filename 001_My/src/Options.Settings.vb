' Lets the user choose the font, size, text and background colour of a label link and of an event
' preview, which time units and lines the event shows, and a set of numeric limits, all kept in
' My.Settings. On load the stored values are copied into the controls and the two preview areas.
' Each palette click, colour dialog or font change then restyles a preview at once. Saving reads
' the colours back from the previews rather than from the swatches, writes My.Settings, updates
' the refresh interval on Main and, when visible, EventEditor, and closes the form. Closing
' disposes it.
Option Strict On
Imports System.Text.RegularExpressions                 'for regex

Partial Public Class Options
    Inherits System.Windows.Forms.Form

    'VB 03.2013
    'their auto generated codes and functions are in the Framework Designer

    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Errors are resumed past only when the start path does not end in "Debug", so a debug run
        ' still stops on exceptions; the same guard opens most handlers here.
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next
        Me.Dispose()
    End Sub

    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next
        cbFNL.Items.Clear()
        cbFNE.Items.Clear()
        ' Both font lists are filled before LoadSettings runs, so the stored family names can be
        ' shown against a full list of installed fonts.
        Dim ifc As New Drawing.Text.InstalledFontCollection()
        For Each f As Drawing.FontFamily In ifc.Families
            cbFNL.Items.Add(f.Name)                    'add font names to combobox
            cbFNE.Items.Add(f.Name)
        Next
        ifc.Dispose()
        ' The date and time are shown in the long "D" and "T" formats and set before LoadSettings,
        ' so the preview is laid out with its final text.
        lDate.Text = Format(_previewDate, "D")                   'display the date
        lTime.Text = Format(_previewDate, "T")                   'display the time
        LoadSettings()
    End Sub

    ''' <summary>
    ''' Copies every stored value into the controls and previews, so the form opens showing the
    ''' saved state. For each colour it marks the matching palette swatch, or the custom swatch when
    ''' no swatch matches.
    ''' </summary>
    Private Sub LoadSettings()
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next
        Dim ms As My.MySettings = My.Settings
        'label link part
        cbFNL.Text = ms.l_fn                           'display the font family
        nudFSL.Value = ms.l_fs
        Dim ff As New Drawing.FontFamily(cbFNL.Text)
        ' The size is read as points and turned into pixels at 96 per inch, e.g. 12 gives 16 and
        ' 10 gives 13.33, rounded to 13. Regular is used when the family has it, otherwise Italic.
        lLPreview.Font = New Drawing.Font(ff, CInt(nudFSL.Value / 72 * 96), CType(IIf(ff.IsStyleAvailable(Drawing.FontStyle.Regular), Drawing.FontStyle.Regular, Drawing.FontStyle.Italic), Drawing.FontStyle), Drawing.GraphicsUnit.Pixel)
        Dim customExist As Boolean = False
        ' Swatches are compared by their packed ARGB value with the stored integer, and the first
        ' match gets the sunken border.
        For Each ctrl As Control In pLTColor.Controls
            If ctrl.BackColor.ToArgb = ms.l_tcolor Then
                CType(ctrl, Label).BorderStyle = BorderStyle.Fixed3D
                customExist = True
                Exit For
            End If
        Next
        ' A colour that no swatch holds is shown on the custom swatch, so it stays visible and
        ' selected.
        If Not customExist Then
            lLTCustColor.BackColor = Color.FromArgb(ms.l_tcolor)
            lLTCustColor.BorderStyle = BorderStyle.Fixed3D
        End If
        ' The preview carries the real chosen colour, and SaveSettings reads it back from here.
        lLPreview.ForeColor = Color.FromArgb(ms.l_tcolor)
        customExist = False
        For Each ctrl As Control In pLBColor.Controls
            If ctrl.BackColor.ToArgb = ms.l_bcolor Then
                CType(ctrl, Label).BorderStyle = BorderStyle.Fixed3D
                customExist = True
                Exit For
            End If
        Next
        If Not customExist Then
            lLBCustColor.BackColor = Color.FromArgb(ms.l_bcolor)
            lLBCustColor.BorderStyle = BorderStyle.Fixed3D
        End If
        lLPreview.BackColor = Color.FromArgb(ms.l_bcolor)

        'event preview part
        cbFNE.Text = ms.e_fn                           'display the font family
        nudFSE.Value = ms.e_fs
        ' Cleared first, so that an unknown event family leaves the event preview's font as it is
        ' instead of drawing it in the label family.
        ff = Nothing
        ff = New Drawing.FontFamily(cbFNE.Text)
        pEPreview.Font = New Drawing.Font(ff, CInt(nudFSE.Value / 72 * 96), CType(IIf(ff.IsStyleAvailable(Drawing.FontStyle.Regular), Drawing.FontStyle.Regular, Drawing.FontStyle.Italic), Drawing.FontStyle), Drawing.GraphicsUnit.Pixel)
        ' The event title uses the same family and pixel size but is always bold.
        lEventP.Font = New Drawing.Font(ff, CInt(nudFSE.Value / 72 * 96), Drawing.FontStyle.Bold, Drawing.GraphicsUnit.Pixel)
        ' Display flags are pipe-delimited tokens, so "|H|" does not match inside "|HL|" and each
        ' flag is tested alone.
        lHL.Visible = ms.e_display.Contains("|HL|")
        lVL.Visible = ms.e_display.Contains("|VL|")
        ' The layout is redone only after the new fonts are set, because it centres and stacks
        ' labels by their current sizes.
        AdjustEventPreview()
        customExist = False
        For Each ctrl As Control In pETColor.Controls
            If ctrl.BackColor.ToArgb = ms.e_tcolor Then
                CType(ctrl, Label).BorderStyle = BorderStyle.Fixed3D
                customExist = True
                Exit For
            End If
        Next
        If Not customExist Then
            lETCustColor.BackColor = Color.FromArgb(ms.e_tcolor)
            lETCustColor.BorderStyle = BorderStyle.Fixed3D
        End If
        pEPreview.ForeColor = Color.FromArgb(ms.e_tcolor)
        ' Both lines take the event text colour, and PickColor and the colour dialog keep them in
        ' step later.
        lHL.BackColor = pEPreview.ForeColor
        lVL.BackColor = pEPreview.ForeColor
        customExist = False
        For Each ctrl As Control In pEBColor.Controls
            If ctrl.BackColor.ToArgb = ms.e_bcolor Then
                CType(ctrl, Label).BorderStyle = BorderStyle.Fixed3D
                customExist = True
                Exit For
            End If
        Next
        If Not customExist Then
            lEBCustColor.BackColor = Color.FromArgb(ms.e_bcolor)
            lEBCustColor.BorderStyle = BorderStyle.Fixed3D
        End If
        pEPreview.BackColor = Color.FromArgb(ms.e_bcolor)
        ' Setting these boxes can raise Elements_CheckedChanged, which redraws the displayed time
        ' units.
        cbYears.Checked = ms.e_display.Contains("|Y|")
        cbMonths.Checked = ms.e_display.Contains("|Mo|")
        cbWeeks.Checked = ms.e_display.Contains("|W|")
        cbDays.Checked = ms.e_display.Contains("|D|")
        cbHours.Checked = ms.e_display.Contains("|H|")
        cbMins.Checked = ms.e_display.Contains("|Mi|")
        cbSeconds.Checked = ms.e_display.Contains("|S|")
        cbHL.Checked = ms.e_display.Contains("|HL|")
        cbVL.Checked = ms.e_display.Contains("|VL|")
        ' A stored number outside a control's Minimum and Maximum raises an error; when errors are
        ' resumed, that control keeps its designer value.
        nudRef.Value = ms.refresh                      'up to refresh
        nudY.Value = ms.years                          'up to year
        nudM.Value = ms.months                         'up to month
        nudW.Value = ms.weeks                          'up to week
        nudD.Value = ms.days                           'up to day
        nudH.Value = ms.hours                          'up to hour
        nudMi.Value = ms.minutes                       'up to minute
    End Sub

    ''' <summary>
    ''' Writes the controls back to My.Settings, saves them, applies the refresh value and closes
    ''' the form.
    ''' </summary>
    Private Sub SaveSettings()
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next
        Dim ms As My.MySettings = My.Settings
        'label link part
        ms.l_fn = cbFNL.Text
        ms.l_fs = CInt(nudFSL.Value)
        ' The colours come from the previews, which hold the last choice from either a swatch or
        ' the dialog.
        ms.l_tcolor = lLPreview.ForeColor.ToArgb
        ms.l_bcolor = lLPreview.BackColor.ToArgb
        'event preview part
        ms.e_fn = cbFNE.Text
        ms.e_fs = CInt(nudFSE.Value)
        ms.e_tcolor = pEPreview.ForeColor.ToArgb
        ms.e_bcolor = pEPreview.BackColor.ToArgb
        ' The display string starts with "|" and each checked item adds its token and a closing
        ' pipe, e.g. Days, Hours and the horizontal line give "|D|H|HL|". LoadSettings relies on
        ' this shape for its Contains checks.
        Dim sTemp As String = "|"
        If cbYears.Checked Then sTemp = sTemp & "Y|"
        If cbMonths.Checked Then sTemp = sTemp & "Mo|"
        If cbWeeks.Checked Then sTemp = sTemp & "W|"
        If cbDays.Checked Then sTemp = sTemp & "D|"
        If cbHours.Checked Then sTemp = sTemp & "H|"
        If cbMins.Checked Then sTemp = sTemp & "Mi|"
        If cbSeconds.Checked Then sTemp = sTemp & "S|"
        If cbHL.Checked Then sTemp = sTemp & "HL|"
        If cbVL.Checked Then sTemp = sTemp & "VL|"
        ms.e_display = sTemp
        ms.refresh = CInt(nudRef.Value)                'up to refresh
        ms.years = CInt(nudY.Value)                    'up to year
        ms.months = CInt(nudM.Value)                   'up to month
        ms.weeks = CInt(nudW.Value)                    'up to week
        ms.days = CInt(nudD.Value)                     'up to day
        ms.hours = CInt(nudH.Value)                    'up to hour
        ms.minutes = CInt(nudMi.Value)                 'up to minute
        My.Settings.Save()
        MsgBox(SelfService.LangText("save_succ"), MsgBoxStyle.Information)
        ' The refresh value is multiplied by 1000, so 5 gives an Interval of 5000. EventEditor is
        ' updated only while it is visible.
        Main.t.Interval = My.Settings.refresh * 1000
        If EventEditor.Visible Then EventEditor.t.Interval = My.Settings.refresh * 1000
        ' Closing raises FormClosed, which disposes the form.
        Me.Close()                                     'save and close form
    End Sub

    Private Sub bSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bSave.Click
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next
        SaveSettings()                                 'save to configurations
    End Sub

    ''' <summary>
    ''' One handler serves all four palettes plus their custom swatches and routes the click by the
    ''' sender's name.
    ''' </summary>
    Private Sub PickColor(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lC14.Click, lC13.Click, lC12.Click, lC11.Click, lC10.Click, lC9.Click, lC8.Click, lLTCustColor.Click, lC7.Click, lC6.Click, lC5.Click, lC4.Click, lC3.Click, lC2.Click, lC1.Click, lLBC14.Click, lLBC13.Click, lLBC12.Click, lLBC11.Click, lLBC10.Click, lLBC9.Click, lLBC8.Click, lLBCustColor.Click, lLBC7.Click, lLBC6.Click, lLBC5.Click, lLBC4.Click, lLBC3.Click, lLBC2.Click, lLBC1.Click, lEBC14.Click, lETC14.Click, lEBC13.Click, lETC13.Click, lEBC12.Click, lETC12.Click, lEBC11.Click, lETC11.Click, lEBC10.Click, lEBC9.Click, lETC10.Click, lEBC8.Click, lETC9.Click, lEBCustColor.Click, lETC8.Click, lETCustColor.Click, lEBC7.Click, lEBC6.Click, lETC7.Click, lEBC5.Click, lETC6.Click, lEBC4.Click, lETC5.Click, lEBC3.Click, lETC4.Click, lEBC2.Click, lETC3.Click, lEBC1.Click, lETC2.Click, lETC1.Click
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next
        Dim c As Label = DirectCast(sender, Label)         'cast the caller
        Dim p As Panel = Nothing
        ' "lC*" catches the label-text palette. The other palettes start with "lLBC", "lETC" and
        ' "lEBC", so no name matches two branches. A custom swatch applies the colour it already
        ' shows.
        If c.Name Like "lC*" OrElse c.Name = "lLTCustColor" Then
            p = pLTColor
            lLTCustColor.BorderStyle = BorderStyle.None
            lLPreview.ForeColor = c.BackColor
        ElseIf c.Name Like "lLBC*" OrElse c.Name = "lLBCustColor" Then
            p = pLBColor
            lLBCustColor.BorderStyle = BorderStyle.None
            lLPreview.BackColor = c.BackColor
        ElseIf c.Name Like "lETC*" OrElse c.Name = "lETCustColor" Then
            p = pETColor
            lETCustColor.BorderStyle = BorderStyle.None
            pEPreview.ForeColor = c.BackColor
            lHL.BackColor = c.BackColor
            lVL.BackColor = c.BackColor
        ElseIf c.Name Like "lEBC*" OrElse c.Name = "lEBCustColor" Then
            p = pEBColor
            lEBCustColor.BorderStyle = BorderStyle.None
            pEPreview.BackColor = c.BackColor
        End If
        ' The custom swatch's border is cleared in the branch above. Here every other swatch in
        ' the panel is cleared, so only the clicked label stays marked. Every panel child is cast
        ' to Label.
        For Each ctl As Control In p.Controls          'reset any selected border
            CType(ctl, Label).BorderStyle = BorderStyle.None
        Next
        c.BorderStyle = BorderStyle.Fixed3D            'add border style to clicked label
    End Sub

    ''' <summary>
    ''' On OK the picked colour goes to the matching preview and to that side's custom swatch, which
    ''' becomes the marked one. On Cancel nothing changes.
    ''' </summary>
    Private Sub lSelColor_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llSelColorLT.LinkClicked, llSelColorLB.LinkClicked, llSelColorEB.LinkClicked, llSelColorET.LinkClicked
        Dim p As Panel = Nothing
        Dim l As Label = Nothing
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next
        Dim cd As New ColorDialog
        If cd.ShowDialog = DialogResult.OK Then
            Select Case DirectCast(sender, Control).Name
                Case "llSelColorLT"
                    p = pLTColor
                    l = lLTCustColor
                    lLPreview.ForeColor = cd.Color
                Case "llSelColorLB"
                    p = pLBColor
                    l = lLBCustColor
                    lLPreview.BackColor = cd.Color
                Case "llSelColorET"
                    p = pETColor
                    l = lETCustColor
                    pEPreview.ForeColor = cd.Color
                    lHL.BackColor = cd.Color
                    lVL.BackColor = cd.Color
                Case "llSelColorEB"
                    p = pEBColor
                    l = lEBCustColor
                    pEPreview.BackColor = cd.Color
            End Select
            ' The panel's borders are cleared before the custom swatch is marked, so a swatch
            ' marked earlier loses its border.
            For Each ctl As Control In p.Controls
                CType(ctl, Label).BorderStyle = BorderStyle.None
            Next
            l.BorderStyle = BorderStyle.Fixed3D
            l.BackColor = cd.Color                     'set the new custom color
        End If
        cd.Dispose()
    End Sub

    ''' <summary>
    ''' Only the preview whose font family or size changed is rebuilt, using the same point-to-pixel
    ''' conversion and style choice as LoadSettings. The event side is laid out again because its
    ''' labels change size.
    ''' </summary>
    Private Sub FontPreview(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudFSL.ValueChanged, cbFNL.SelectedIndexChanged, nudFSE.ValueChanged, cbFNE.SelectedIndexChanged
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next
        Dim c As Control = CType(sender, Control)
        If c.Name = "cbFNL" Or c.Name = "nudFSL" Then
            Dim ff As New Drawing.FontFamily(cbFNL.Text)   'set the familiy font
            lLPreview.Font = New Drawing.Font(ff, CInt(nudFSL.Value / 72 * 96), CType(IIf(ff.IsStyleAvailable(Drawing.FontStyle.Regular), Drawing.FontStyle.Regular, Drawing.FontStyle.Italic), Drawing.FontStyle), Drawing.GraphicsUnit.Pixel)
        ElseIf c.Name = "cbFNE" Or c.Name = "nudFSE" Then
            Dim ff As New Drawing.FontFamily(cbFNE.Text)   'set the familiy font
            pEPreview.Font = New Drawing.Font(ff, CInt(nudFSE.Value / 72 * 96), CType(IIf(ff.IsStyleAvailable(Drawing.FontStyle.Regular), Drawing.FontStyle.Regular, Drawing.FontStyle.Italic), Drawing.FontStyle), Drawing.GraphicsUnit.Pixel)
            lEventP.Font = New Drawing.Font(ff, CInt(nudFSE.Value / 72 * 96), Drawing.FontStyle.Bold, Drawing.GraphicsUnit.Pixel)
            AdjustEventPreview()
        End If
    End Sub

    ''' <summary>
    ''' Centres the title, date and time in the preview panel and stacks them 2 pixels apart, with
    ''' both lines placed under the time. The remaining children are then placed in rows of two.
    ''' </summary>
    Private Sub AdjustEventPreview()
        'adjust the position of these labels on preview
        lEventP.Left = CInt((pEPreview.Width - lEventP.Width) / 2)
        lDate.Left = CInt((pEPreview.Width - lDate.Width) / 2)
        lDate.Top = lEventP.Top + lEventP.Height + 2
        lTime.Left = CInt((pEPreview.Width - lTime.Width) / 2)
        lTime.Top = lDate.Top + lDate.Height + 2
        lHL.Top = lTime.Top + lTime.Height + 2
        lVL.Top = lTime.Top + lTime.Height + 2
        'adjust the position of these labels on preview
        Dim ctlIndex As Integer = pEPreview.Controls.Count - 1
        ' The row is (i - 5) / 2, so 5 goes in row 0 and 7 in row 1. For a panel 200 wide, the
        ' left item ends at x = 99, and its partner starts at 101.
        For i As Integer = 5 To ctlIndex Step 2
            pEPreview.Controls(i).Location = New Point(CInt((pEPreview.Width - 2) / 2 - pEPreview.Controls(i).Width), CInt(lHL.Top + lHL.Height + 2 + (lTime.Height + 2) * ((i - 5) / 2)))
        Next
        ' Each even index copies the Top of the item before it, so both items in a pair share one
        ' row.
        For i As Integer = 6 To ctlIndex Step 2
            pEPreview.Controls(i).Location = New Point(pEPreview.Controls(i - 1).Left + pEPreview.Controls(i - 1).Width + 2, pEPreview.Controls(i - 1).Top)
        Next
        AdjustHeight()
    End Sub

    ''' <summary>
    ''' At least one of the seven time units must stay checked; the two line boxes are not part of
    ''' this rule.
    ''' </summary>
    Private Sub Elements_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbSeconds.CheckedChanged, cbMins.CheckedChanged, cbHours.CheckedChanged, cbDays.CheckedChanged, cbWeeks.CheckedChanged, cbMonths.CheckedChanged, cbYears.CheckedChanged
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next
        If Not cbYears.Checked AndAlso Not cbMonths.Checked AndAlso Not cbWeeks.Checked AndAlso Not cbDays.Checked AndAlso Not cbHours.Checked AndAlso Not cbMins.Checked AndAlso Not cbSeconds.Checked Then
            MsgBox(SelfService.LangText("check_one"), MsgBoxStyle.Information)
            ' Re-checking the sender raises this handler again with one unit checked, so
            ' DispElements runs from that nested call, and this call exits.
            DirectCast(sender, CheckBox).Checked = True
            Exit Sub
        End If
        DispElements()
    End Sub

End Class 'the end of class
