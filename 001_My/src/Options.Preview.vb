
' Builds the live preview of elapsed-time counts on the options form, lays the form out after
' translation, and restores default settings. DispElements rebuilds one caption/value label pair
' per checked unit inside pEPreview, then calls AdjustHeight to resize the panel and push the
' sections and buttons below it downward. The t timer and the precision spinners both go through
' t_Tick, which only rewrites the text of value labels that already exist, so adding or removing
' rows needs DispElements. Both builders format the same seconds count with the same divisors and
' patterns. Every handler swallows errors unless startPath ends with "Debug".
Partial Public Class Options
    Inherits System.Windows.Forms.Form

    Private Sub DispElements()
        ' Outside a path ending in "Debug", any error skips to the next statement instead of being
        ' raised.
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next
        Dim c As Integer

        ' Counting down keeps the remaining indices valid while labels are disposed during the
        ' loop.
        c = pEPreview.Controls.Count - 1
        Dim Item As Control
        For i As Integer = c To 0 Step -1
            Item = pEPreview.Controls.Item(i)
            If TypeOf Item Is Label Then
                ' Only labels whose names start with "ll" are generated here; designer labels such
                ' as lHL and lTime have other prefixes and stay.
                If Item.Name Like "ll*" Then
                    Controls.Remove(Item)
                    Item.Dispose()
                    Item = Nothing
                End If
            End If
        Next

        Dim sc As Long
        ' Abs keeps the counts positive whether _previewDate lies before or after Now.
        sc = Math.Abs(DateDiff(DateInterval.Second, _previewDate, Now))

        Dim n As Integer
        ' Units are tested in a fixed order from years to seconds, and n grows only for checked
        ' ones, so rows pack without gaps.
        If cbYears.Checked Then
            Dim ly As New Label
            ly.Parent = pEPreview
            ly.Name = "llY"
            ly.AutoSize = True
            ly.Text = LangText("years1")
            ' The caption is right-aligned to the panel's centre line. Its Width is only valid
            ' after AutoSize and Text are set, so those must come first. Row n sits below the
            ' splitter: with lHL.Top 20, Height 1 and lTime.Height 15, row 0 is at 23 and
            ' row 1 at 40.
            ly.Location = New Point((pEPreview.Width - 2) / 2 - ly.Width, lHL.Top + lHL.Height + 2 + (lTime.Height + 2) * n)

            Dim lyv As New Label
            lyv.Parent = pEPreview
            lyv.Name = "llYV"
            lyv.AutoSize = True
            ' The pattern holds one optional "#" digit per step of nudY, e.g. 3 gives "#,0.###":
            ' up to three decimals, with a thousands separator. The divisor 365.25 is the average
            ' year length in days.
            lyv.Text = Format(sc / 3600 / 24 / 365.25, "#,0." & StrDup(CInt(nudY.Value), "#"))
            ' The value starts 2 pixels right of its caption on the same row, so captions end and
            ' values begin at the centre line.
            lyv.Location = New Point(ly.Left + ly.Width + 2, ly.Top)
            n += 1
        End If

        If cbMonths.Checked Then
            Dim lm As New Label
            lm.Parent = pEPreview
            lm.Name = "llMo"
            lm.AutoSize = True
            lm.Text = LangText("month1")
            lm.Location = New Point((pEPreview.Width - 2) / 2 - lm.Width, lHL.Top + lHL.Height + 2 + (lTime.Height + 2) * n)

            Dim lmv As New Label
            lmv.Parent = pEPreview
            lmv.Name = "llMoV"
            lmv.AutoSize = True
            ' 30.4375 is 365.25 / 12, the average month length in days.
            lmv.Text = Format(sc / 3600 / 24 / 30.4375, "#,0." & StrDup(CInt(nudM.Value), "#"))
            lmv.Location = New Point(lm.Left + lm.Width + 2, lm.Top)
            n += 1
        End If

        If cbWeeks.Checked Then
            Dim lw As New Label
            lw.Parent = pEPreview
            lw.Name = "llW"
            lw.AutoSize = True
            lw.Text = LangText("weeks2")
            lw.Location = New Point((pEPreview.Width - 2) / 2 - lw.Width, lHL.Top + lHL.Height + 2 + (lTime.Height + 2) * n)

            Dim lwv As New Label
            lwv.Parent = pEPreview
            lwv.Name = "llWV"
            lwv.AutoSize = True
            lwv.Text = Format(sc / 3600 / 24 / 7, "#,0." & StrDup(CInt(nudW.Value), "#"))
            lwv.Location = New Point(lw.Left + lw.Width + 2, lw.Top)
            n += 1
        End If

        If cbDays.Checked Then
            Dim ld As New Label
            ld.Parent = pEPreview
            ld.Name = "llD"
            ld.AutoSize = True
            ld.Text = LangText("days2")
            ld.Location = New Point((pEPreview.Width - 2) / 2 - ld.Width, lHL.Top + lHL.Height + 2 + (lTime.Height + 2) * n)

            Dim ldv As New Label
            ldv.Parent = pEPreview
            ldv.Name = "llDV"
            ldv.AutoSize = True
            ' Example: sc = 129600 with nudD at 1 gives 129600 / 3600 / 24 = 1.5, shown as "1.5".
            ldv.Text = Format(sc / 3600 / 24, "#,0." & StrDup(CInt(nudD.Value), "#"))
            ldv.Location = New Point(ld.Left + ld.Width + 2, ld.Top)
            n += 1
        End If

        If cbHours.Checked Then
            Dim lh As New Label
            lh.Parent = pEPreview
            lh.Name = "llH"
            lh.AutoSize = True
            lh.Text = LangText("hours2")
            lh.Location = New Point((pEPreview.Width - 2) / 2 - lh.Width, lHL.Top + lHL.Height + 2 + (lTime.Height + 2) * n)

            Dim lhv As New Label
            lhv.Parent = pEPreview
            lhv.Name = "llHV"
            lhv.AutoSize = True
            lhv.Text = Format(sc / 3600, "#,0." & StrDup(CInt(nudH.Value), "#"))
            lhv.Location = New Point(lh.Left + lh.Width + 2, lh.Top)
            n += 1
        End If

        If cbMins.Checked Then
            Dim lmi As New Label
            lmi.Parent = pEPreview
            lmi.Name = "llMi"
            lmi.AutoSize = True
            lmi.Text = LangText("mins3")
            lmi.Location = New Point((pEPreview.Width - 2) / 2 - lmi.Width, lHL.Top + lHL.Height + 2 + (lTime.Height + 2) * n)

            Dim lmiv As New Label
            lmiv.Parent = pEPreview
            lmiv.Name = "llMiV"
            lmiv.AutoSize = True
            lmiv.Text = Format(sc / 60, "#,0." & StrDup(CInt(nudMi.Value), "#"))
            lmiv.Location = New Point(lmi.Left + lmi.Width + 2, lmi.Top)
            n += 1
        End If

        If cbSeconds.Checked Then
            Dim ls As New Label
            ls.Parent = pEPreview
            ls.Name = "llS"
            ls.AutoSize = True
            ls.Text = LangText("secs1")
            ls.Location = New Point((pEPreview.Width - 2) / 2 - ls.Width, lHL.Top + lHL.Height + 2 + (lTime.Height + 2) * n)

            Dim lsv As New Label
            lsv.Parent = pEPreview
            lsv.Name = "llSV"
            lsv.AutoSize = True
            ' Seconds are always shown as a whole number; no spinner controls their precision.
            lsv.Text = Format(sc, "#,0")
            lsv.Location = New Point(ls.Left + ls.Width + 2, ls.Top)
            n += 1
        End If

        ' Must run after the labels are added, because the height is derived from the panel's
        ' control count.
        AdjustHeight()
    End Sub
    Private Sub AdjustHeight()
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next

        ' The formula treats every control beyond five as half a row. Example: three checked units
        ' add six labels, so 11 controls give (11 - 5) / 2 = 3 rows, and with the sizes in the
        ' note above the height is 23 + 17 * 3 = 74.
        pEPreview.Height = lHL.Top + lHL.Height + 2 + (lTime.Height + 2) * (pEPreview.Controls.Count - 5) / 2
        ' pE is at least tall enough to contain cbVL, even when few rows are shown.
        pE.Height = pEPreview.Top + pEPreview.Height + BS : If pE.Height < cbVL.Top + cbVL.Height + BS Then pE.Height = cbVL.Top + cbVL.Height + BS
        ' Each element below is positioned from the one above, so this order must be kept.
        lCountsSettings.Top = pE.Top + pE.Height + BS
        pCS.Top = lCountsSettings.Top + lCountsSettings.Height
        bReset.Top = pCS.Top + pCS.Height + BS
        bSave.Top = bReset.Top
        bCancel.Top = bReset.Top

        ' Only the height changes; the width is set by LoadLangText.
        ClientSize = New Size(ClientSize.Width, bCancel.Top + bCancel.Height + BS)
    End Sub

    Private Sub Lines_CheckedChanged(sender As Object, e As EventArgs) Handles cbVL.CheckedChanged, cbHL.CheckedChanged
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next

        ' Dispatches on the sender's name so that one handler serves both checkboxes, each of
        ' which toggles its own splitter line in the preview.
        Select Case CType(sender, Control).Name
            Case "cbHL" : lHL.Visible = cbHL.Checked
            Case "cbVL" : lVL.Visible = cbVL.Checked
        End Select
    End Sub
    Private Sub nudRef_ValueChanged(sender As Object, e As EventArgs) Handles nudRef.ValueChanged
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next
        ' nudRef is in seconds and Interval in milliseconds, e.g. 2 becomes 2000.
        t.Interval = nudRef.Value * 1000
    End Sub
    Private Sub PrecisionChanged(sender As Object, e As EventArgs) Handles nudMi.ValueChanged, nudH.ValueChanged, nudD.ValueChanged, nudW.ValueChanged, nudM.ValueChanged, nudY.ValueChanged
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next
        ' Runs the tick at once so that a new precision appears without waiting for the next timer
        ' interval.
        t_Tick(t, New EventArgs)
    End Sub

    ''' <summary>
    ''' Refreshes the numbers in place; captions and positions are not recomputed here.
    ''' </summary>
    Private Sub t_Tick(sender As Object, e As EventArgs) Handles t.Tick
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next

        Dim sc As Long
        sc = Math.Abs(DateDiff(DateInterval.Second, _previewDate, Now))

        ' Labels are matched by the names DispElements gives them, and each formula matches the
        ' one used there.
        For Each Item As Control In pEPreview.Controls
            Select Case Item.Name
                Case "llYV"
                    Item.Text = Format(sc / 3600 / 24 / 365.25, "#,0." & StrDup(CInt(nudY.Value), "#"))
                Case "llMoV"
                    Item.Text = Format(sc / 3600 / 24 / 30.4375, "#,0." & StrDup(CInt(nudM.Value), "#"))
                Case "llWV"
                    Item.Text = Format(sc / 3600 / 24 / 7, "#,0." & StrDup(CInt(nudW.Value), "#"))
                Case "llDV"
                    Item.Text = Format(sc / 3600 / 24, "#,0." & StrDup(CInt(nudD.Value), "#"))
                Case "llHV"
                    Item.Text = Format(sc / 3600, "#,0." & StrDup(CInt(nudH.Value), "#"))
                Case "llMiV"
                    Item.Text = Format(sc / 60, "#,0." & StrDup(CInt(nudMi.Value), "#"))
                Case "llSV"
                    Item.Text = Format(sc, "#,0")
            End Select
        Next
    End Sub
    ''' <summary>
    ''' Setting these values raises their change handlers, so the line visibility, timer interval
    ''' and displayed precision update as each default is applied.
    ''' </summary>
    Private Sub bReset_Click(sender As Object, e As EventArgs) Handles bReset.Click
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next

        cbFNL.Text = "Segoe UI"
        nudFSL.Value = 9
        PickColor(lC2, New EventArgs)
        PickColor(lLBC1, New EventArgs)

        cbFNE.Text = "Segoe UI"
        nudFSE.Value = 10
        PickColor(lETC2, New EventArgs)
        PickColor(lEBC1, New EventArgs)

        cbYears.Checked = True
        cbMonths.Checked = False
        cbWeeks.Checked = False
        cbDays.Checked = True
        cbHours.Checked = False
        cbMins.Checked = False
        cbSeconds.Checked = True

        cbHL.Checked = True
        cbVL.Checked = False

        nudRef.Value = 1
        nudY.Value = 3
        nudM.Value = 2
        nudW.Value = 1
        nudD.Value = 1
        nudH.Value = 1
        nudMi.Value = 0
    End Sub

    Private Sub LoadLangText()
        If Not Declarer.startPath Like "*Debug" Then On Error Resume Next
        ' The translation key for each caption is stored in its AccessibleDescription; controls
        ' with an empty or missing key keep their text.
        Me.Text = LangText(Me.AccessibleDescription)

        Dim max As Integer, i As Integer

        ' Only the form's direct children and one level of panel contents are translated; controls
        ' nested deeper are not visited.
        For Each Itm As Control In Me.Controls
            If Itm.AccessibleDescription IsNot Nothing AndAlso Itm.AccessibleDescription.Length > 0 Then Itm.Text = LangText(Itm.AccessibleDescription)
            If TypeOf Itm Is Panel Then
                For Each pItm As Control In Itm.Controls
                    If pItm.AccessibleDescription IsNot Nothing AndAlso pItm.AccessibleDescription.Length > 0 Then pItm.Text = LangText(pItm.AccessibleDescription)
                Next
            End If
        Next

        ' This must follow translation, because the AutoSize widths depend on the translated text.
        ' The widest left-hand caption plus BS sets a shared right edge, so all captions end in
        ' one column.
        max = lFN.Width
        If lTextColor.Width > max Then max = lTextColor.Width
        If lBC.Width > max Then max = lBC.Width
        If lPreL.Width > max Then max = lPreL.Width
        If lFNE.Width > max Then max = lFNE.Width
        If lTC.Width > max Then max = lTC.Width
        If lBCE.Width > max Then max = lBCE.Width
        If lDisp.Width > max Then max = lDisp.Width
        max += BS

        lFN.Left = max - lFN.Width
        lTextColor.Left = max - lTextColor.Width
        lBC.Left = max - lBC.Width
        lPreL.Left = max - lPreL.Width
        lFNE.Left = max - lFNE.Width
        lTC.Left = max - lTC.Width
        lBCE.Left = max - lBCE.Width
        lDisp.Left = max - lDisp.Width

        ' Every input in the first column starts BS to the right of that caption edge.
        cbFNL.Left = max + BS
        cbFNE.Left = cbFNL.Left
        pLTColor.Left = cbFNL.Left
        pETColor.Left = cbFNL.Left
        pLBColor.Left = cbFNL.Left
        pEBColor.Left = cbFNL.Left
        lLPreview.Left = cbFNL.Left
        cbYears.Left = cbFNL.Left
        cbWeeks.Left = cbFNL.Left
        cbHours.Left = cbFNL.Left
        cbSeconds.Left = cbFNL.Left
        cbHL.Left = cbFNL.Left
        cbVL.Left = cbFNL.Left

        max = lFS.Width
        If llSelColorLT.Width > max Then max = llSelColorLT.Width
        If llSelColorLB.Width > max Then max = llSelColorLB.Width
        ' The colour links sit past the font combo, shifted by how much narrower the widest of lFS
        ' and the links is than llSelColorLT.
        llSelColorLT.Left = cbFNL.Left + cbFNL.Width + BS + (max - llSelColorLT.Width) + BS
        llSelColorET.Left = llSelColorLT.Left
        llSelColorLB.Left = llSelColorLT.Left
        llSelColorEB.Left = llSelColorLB.Left

        lLTCustColor.Left = llSelColorLT.Left + llSelColorLT.Width + BS
        lETCustColor.Left = lLTCustColor.Left
        lLBCustColor.Left = lLTCustColor.Left
        lEBCustColor.Left = lLBCustColor.Left

        ' The font-size spinner's right edge lines up with the right edge of the custom-colour
        ' label, and its caption is placed just to its left.
        nudFSL.Left = lLBCustColor.Left + lLBCustColor.Width - nudFSL.Width
        nudFSE.Left = nudFSL.Left
        lFS.Left = nudFSL.Left - BS - lFS.Width
        lFSE.Left = lFS.Left

        ' The label preview spans to the same right edge, and the section header and panel p take
        ' their width from it.
        lLPreview.Width = lLBCustColor.Left + lLBCustColor.Width - lLPreview.Left
        lLabels.Width = lLPreview.Left + lLPreview.Width + BS
        p.Width = lLabels.Width

        max = cbYears.Width
        If cbWeeks.Width > max Then max = cbWeeks.Width
        If cbHours.Width > max Then max = cbHours.Width
        If cbSeconds.Width > max Then max = cbSeconds.Width
        If cbHL.Width > max Then max = cbHL.Width
        If cbVL.Width > max Then max = cbVL.Width
        ' The second checkbox column starts BS past the widest checkbox in the first column.
        cbMonths.Left = cbYears.Left + max + BS
        cbDays.Left = cbMonths.Left
        cbMins.Left = cbMonths.Left
        ' The event preview is right-aligned with the custom-colour column, and this width is
        ' passed to every section below it.
        pEPreview.Left = lEBCustColor.Left + lEBCustColor.Width - pEPreview.Width
        lPreview.Left = pEPreview.Left
        lEvents.Width = pEPreview.Left + pEPreview.Width + BS
        pE.Width = lEvents.Width
        lCountsSettings.Width = pE.Width
        pCS.Width = pE.Width

        ' The precision row is a chain of caption, 2-pixel gap, spinner and BS gap, so each
        ' position depends on the one before.
        lYear.Left = lPre.Left + lPre.Width + BS
        nudY.Left = lYear.Left + lYear.Width + 2
        lMonth.Left = nudY.Left + nudY.Width + BS
        nudM.Left = lMonth.Left + lMonth.Width + 2
        lWeek.Left = nudM.Left + nudM.Width + BS
        nudW.Left = lWeek.Left + lWeek.Width + 2
        lDay.Left = nudW.Left + nudW.Width + BS
        nudD.Left = lDay.Left + lDay.Width + 2
        lHour.Left = nudD.Left + nudD.Width + BS
        nudH.Left = lHour.Left + lHour.Width + 2
        lMin.Left = nudH.Left + nudH.Width + BS
        nudMi.Left = lMin.Left + lMin.Width + 2
        nudRef.Left = lRef.Left + lRef.Width + 2

        ' AutoSize must be on while the natural width is read, then off so that the fixed size
        ' (text width + 32 by 27) is kept.
        bSave.AutoSize = True : i = bSave.Width + 32 : bSave.AutoSize = False : bSave.Size = New Size(i, 27)
        bReset.AutoSize = True : i = bReset.Width + 32 : bReset.AutoSize = False : bReset.Size = New Size(i, 27)
        bCancel.AutoSize = True : i = bCancel.Width + 32 : bCancel.AutoSize = False : bCancel.Size = New Size(i, 27)

        bReset.Left = BS
        ' Cancel is right-aligned to the settings panel, Save sits BS to its left, and Reset is at
        ' the left margin.
        bCancel.Left = pCS.Width + BS - bCancel.Width
        bSave.Left = bCancel.Left - BS - bSave.Width

        ' The height here uses the buttons' current top; AdjustHeight recomputes it once the
        ' preview rows are known.
        ClientSize = New Size(bCancel.Left + bCancel.Width + BS, bCancel.Top + bCancel.Height + BS)
    End Sub

    ''' <summary>
    ''' This is the reference moment for the preview counts. It is set once, when the form is
    ''' created, so the counts keep rising while the form stays open.
    ''' </summary>
    Dim _previewDate As DateTime = Now.AddHours(-131420)
    Sub New()
        ' Этот вызов является обязательным для конструктора.
        InitializeComponent()
        ' Must follow InitializeComponent, because translation and layout act on the
        ' designer-created controls.
        LoadLangText()

        ' Добавьте все инициализирующие действия после вызова InitializeComponent().
    End Sub

End Class
