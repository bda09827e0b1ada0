REM FL


Public Class LabelEditor

#Region "Procedure"

    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Errors are suppressed with Resume Next unless startPath ends in "Debug", so failures
        ' surface only when run from a Debug folder. The same pattern guards every handler below.
        If Not startPath Like "*Debug" Then
            On Error Resume Next
        End If

        REM ################# DISPOSER ######################
        MyBase.Dispose()
        REM -----------------------------------------------

    End Sub

    ''' <summary>
    ''' Control text is translated from the key in AccessibleDescription and tooltips from the key
    ''' in AccessibleName. The form is then laid out again, because translated text changes label
    ''' widths.
    ''' </summary>
    Private Sub LoadLangText()
        If Not startPath Like "*Debug" Then
            On Error Resume Next
        End If

        Dim w1, w2 As Integer

        REM carica le stringhe per i controls
        REM ###################################################################
        For Each ctrl As Control In Me.Controls

            REM ----------------------
            If Not ctrl.AccessibleDescription Is Nothing Then
                REM se c'è testo
                If ctrl.AccessibleDescription.Length > 0 Then
                    REM setto subito il testo
                    ctrl.Text = SelfService.LangText(ctrl.AccessibleDescription)
                End If

            End If

            REM ----------------------
            If Not ctrl.AccessibleName Is Nothing Then
                REM se c'è testo
                If ctrl.AccessibleName.Length > 0 Then
                    REM setto il tooltip
                    tt.SetToolTip(ctrl, SelfService.LangText(ctrl.AccessibleName))
                End If

            End If

            REM----------------------------------
            If TypeOf ctrl Is Panel Then
                ' Only one level of panel nesting is translated, and only its text: tooltips are
                ' not set on panel children.
                For Each c As Control In ctrl.Controls
                    REM ----------------------
                    If Not c.AccessibleDescription Is Nothing Then
                        REM se c'è testo
                        If c.AccessibleDescription.Length > 0 Then
                            REM setto subito il testo
                            c.Text = SelfService.LangText(c.AccessibleDescription)
                        End If

                    End If
                Next
            End If
            REM ---------------------------------------
        Next

        REM #######################################################################

        REM ricalcola i left per i nuovi testi
        '--------------------------------------------------------------
        w1 = lText.Width
        If lTooltip.Width > w1 Then w1 = lTooltip.Width
        If lFN.Width > w1 Then w1 = lFN.Width
        If lTextColor.Width > w1 Then w1 = lTextColor.Width
        If lBC.Width > w1 Then w1 = lBC.Width
        If lPreviewL.Width > w1 Then w1 = lPreviewL.Width
        ' The caption column is as wide as the widest caption plus 9 px. Captions are
        ' right-aligned to it, and inputs start 9 px further on.
        w1 += BS
        '---------------------------------
        lText.Left = w1 - lText.Width
        lTooltip.Left = w1 - lTooltip.Width
        lFN.Left = w1 - lFN.Width
        lTextColor.Left = w1 - lTextColor.Width
        lBC.Left = w1 - lBC.Width
        lPreviewL.Left = w1 - lPreviewL.Width
        tbText.Left = w1 + BS
        tbTooltip.Left = tbText.Left
        cbFNL.Left = tbText.Left
        pLTColor.Left = tbText.Left
        pLBColor.Left = tbText.Left
        lPreview.Left = tbText.Left
        llSelColorLT.Left = cbFNL.Left + cbFNL.Width + BS
        llSelColorLB.Left = llSelColorLT.Left
        lLTCustColor.Left = llSelColorLT.Left + llSelColorLT.Width + BS
        lLBCustColor.Left = lLTCustColor.Left
        ' The size box's right edge lines up with the custom colour swatches' right edge.
        nudFSL.Left = lLBCustColor.Left + lLBCustColor.Width - nudFSL.Width
        lFS.Left = nudFSL.Left - BS - lFS.Width
        ' The preview and both text boxes span from the input column to the swatches' right edge.
        lPreview.Width = lLBCustColor.Left + lLBCustColor.Width - lPreview.Left
        tbText.Width = lPreview.Width
        tbTooltip.Width = lPreview.Width
        p.Width = tbTooltip.Left + tbTooltip.Width + BS

        REM ----save 
        bSave.AutoSize = True
        ' The button is measured with AutoSize, given 32 px more width, then fixed at 27 px high.
        w2 = bSave.Width + 32
        bSave.AutoSize = False
        bSave.Size = New Size(w2, 27)

        REM ----cancel 
        bCancel.AutoSize = True
        w2 = bCancel.Width + 32
        bCancel.AutoSize = False
        bCancel.Size = New Size(w2, 27)

        ' Cancel's right edge matches the panel's right edge. The panel sits 9 px from the left,
        ' so both margins are 9 px.
        bCancel.Left = p.Width + BS - bCancel.Width
        bSave.Left = bCancel.Left - BS - bSave.Width

        ' The window is sized to the buttons plus a 9 px margin on the right and bottom.
        Me.ClientSize = New Size(bCancel.Left + bCancel.Width + BS, bCancel.Top + bCancel.Height + BS)
    End Sub

#End Region

#Region "Form_specific"

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Not startPath Like "*Debug" Then
            On Error Resume Next
        End If

        REM carica i nomi dei font installati
        ' ----------------------------------------------------
        cbFNL.Items.Clear()
        ' Font names must be loaded before InitInter sets cbFNL.Text. cbFNL is a DropDownList, so
        ' Text can only select a name already in the list.
        Dim ifc As New System.Drawing.Text.InstalledFontCollection()
        For Each family As FontFamily In ifc.Families
            cbFNL.Items.Add(family.Name)
        Next
        ifc.Dispose()

        REM ----lancia la procedura principale------------
        InitInter()
        REM ---------------------------------------------

        REM carica lingua
        REM -----------------------------------------------
        LoadLangText()
        REM -----------------------------------------------

    End Sub

    Private Sub InitInter()
        Dim found As Boolean
        If Not startPath Like "*Debug" Then
            On Error Resume Next
        End If

        REM inizializza l'interfaccia in base a nuovo/edita

        Dim thisItem As ListViewItem
        Dim lX As Label

        REM edita
        REM --------------
        Select Case Main.Tag.ToString

            ' "E" edits the item selected in LabelsManager.tlv, so one must be selected; "N"
            ' creates a new label. Any other tag leaves the form uninitialised.
            Case "E"
                REM carica l'elemento da editare
                thisItem = LabelsManager.tlv.SelectedItems(0)

                REM carica i parametri
                Me.Text = SelfService.LangText("edit_label") & thisItem.Text
                tbText.Text = thisItem.Text
                tbTooltip.Text = thisItem.ToolTipText
                cbFNL.Text = thisItem.Font.Name
                REM carica la grandezza del font per N.U.D.
                nudFSL.Value = CInt(thisItem.Font.Size)

                REM cerca il fore color
                For Each lX In pLTColor.Controls
                    ' Colours are compared by ToArgb because Color equality also compares named
                    ' state, so Color.Black and an equal FromArgb value would not match.
                    If lX.BackColor.ToArgb = thisItem.ForeColor.ToArgb Then
                        lX.BorderStyle = BorderStyle.Fixed3D
                        found = True
                        Exit For
                    End If
                Next

                REM se non l'ha trovato lo carica nel controllo apposito
                '---------------------------------------------------------
                If Not found Then
                    ' No palette swatch matched, so the custom swatch carries the colour and is
                    ' shown as selected.
                    lLTCustColor.BackColor = thisItem.ForeColor
                    lLTCustColor.BorderStyle = BorderStyle.Fixed3D
                End If
                '------------------------------------------------------------------

                found = False

                REM cerca il back color
                For Each lX In pLBColor.Controls
                    If lX.BackColor.ToArgb = thisItem.BackColor.ToArgb Then
                        lX.BorderStyle = BorderStyle.Fixed3D
                        found = True
                        Exit For
                    End If
                Next

                REM se non l'ha trovato lo carica nel controllo apposito
                '---------------------------------------------------------
                If Not found Then
                    lLBCustColor.BackColor = thisItem.BackColor
                    lLBCustColor.BorderStyle = BorderStyle.Fixed3D
                End If
                '------------------------------------------------------------------

                lPreview.ForeColor = thisItem.ForeColor
                lPreview.BackColor = thisItem.BackColor

                REM nuovo
                REM -------------
            Case "N"

                REM testi di default
                Me.Text = SelfService.LangText("new_label")
                tbText.Text = SelfService.LangText("my_events")
                tbTooltip.Text = SelfService.LangText("my_events")

                REM carica i parametri predefiniti
                Call LoadDefaults()

        End Select
        REM ------------------------------------------

    End Sub

    Private Sub LoadDefaults()
        If Not startPath Like "*Debug" Then
            On Error Resume Next
        End If

        REM setta font name_t_size e style di default
        Dim ms As My.MySettings = My.Settings

        REM carica i parametri predefiniti dell'applicazione
        '----------------------------------------------------
        cbFNL.Text = ms.l_fn
        ' l_fs must lie between 1 and 72, nudFSL's range, or the assignment throws.
        nudFSL.Value = ms.l_fs

        REM setta i font nel preview
        '-----------------------------------------------------------
        REM siccome ora c'è l'N.U.D. setta direttamente il font
        Dim ff As New FontFamily(cbFNL.Text)
        ' The preview font is set here directly because assigning nudFSL.Value raises ValueChanged
        ' only when the value changes, so a default equal to the current 10 would never reach
        ' FontPreview.
        lPreview.Font = New Font(ff, Convert.ToInt32(nudFSL.Value / 72 * 96), IIf(ff.IsStyleAvailable(FontStyle.Regular), FontStyle.Regular, FontStyle.Italic), GraphicsUnit.Pixel)

        REM carica i colori
        '-------------------------------------------------
        Dim ctrls As System.Windows.Forms.Control

        REM cerca il fore color
        Dim found As Boolean = False

        For Each ctrls In pLTColor.Controls
            ' l_tcolor and l_bcolor hold ARGB integers, compared the same way they are written on
            ' save.
            If ctrls.BackColor.ToArgb = ms.l_tcolor Then
                CType(ctrls, Label).BorderStyle = BorderStyle.Fixed3D
                found = True
                Exit For
            End If
        Next

        REM se non l'ha trovato lo carica nel controllo apposito
        '-----------------------------------------------------------------
        If found = False Then
            lLTCustColor.BackColor = Color.FromArgb(ms.l_tcolor)
            lLTCustColor.BorderStyle = BorderStyle.Fixed3D
        End If
        '------------------------------------------------------------------        
        REM carica il text color di default
        '-------------------------------------------------
        lPreview.ForeColor = Color.FromArgb(ms.l_tcolor)

        REM cerca il back color
        found = False

        For Each ctrls In pLBColor.Controls
            If ctrls.BackColor.ToArgb = ms.l_bcolor Then
                CType(ctrls, Label).BorderStyle = BorderStyle.Fixed3D
                found = True
                Exit For
            End If
        Next

        REM se non l'ha trovato lo carica nel controllo apposito
        '-----------------------------------------------------------------
        If found = False Then
            lLBCustColor.BackColor = Color.FromArgb(ms.l_bcolor)
            lLBCustColor.BorderStyle = BorderStyle.Fixed3D
        End If
        '------------------------------------------------------------------

        REM carica il back color di default
        '-------------------------------------------------
        lPreview.BackColor = Color.FromArgb(ms.l_bcolor)

        ms = Nothing

    End Sub

#End Region

#Region "Controls"

    Private Sub tbText_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbText.TextChanged
        If Not startPath Like "*Debug" Then
            On Error Resume Next
        End If

        lPreview.Text = tbText.Text
    End Sub

    Private Sub tbTooltip_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbTooltip.TextChanged
        If Not startPath Like "*Debug" Then
            On Error Resume Next
        End If

        tt.SetToolTip(lPreview, tbTooltip.Text)
    End Sub

    Private Sub Editor_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbText.GotFocus, tbTooltip.GotFocus
        If Not startPath Like "*Debug" Then
            On Error Resume Next
        End If

        CType(sender, TextBox).SelectAll()
    End Sub

    Private Sub FontPreview(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbFNL.SelectedIndexChanged, nudFSL.ValueChanged
        If Not startPath Like "*Debug" Then
            On Error Resume Next
        End If

        REM ripristina il font preview
        REM ------------------------------------------
        Dim ff As New FontFamily(cbFNL.Text)
        ' Points are converted to pixels at 96 per inch: 10 pt gives 10 / 72 * 96 = 13.33, rounded
        ' to 13 px. Fonts without a regular style fall back to italic so the Font constructor has
        ' a style the family supports.
        lPreview.Font = New Font(ff, Convert.ToInt32(nudFSL.Value / 72 * 96), IIf(ff.IsStyleAvailable(FontStyle.Regular), FontStyle.Regular, FontStyle.Italic), GraphicsUnit.Pixel)

    End Sub

#End Region

#Region "save"

    Private Sub bSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bSave.Click
        If Not startPath Like "*Debug" Then
            On Error Resume Next
        End If

        Dim tText, nText As String
        Dim xdc As Xml.XmlDocument
        Dim xde As Xml.XmlElement
        Dim etn As String

        REM controlla se tutto ok
        REM ###################################################################

        REM salva solo se c'è il testo
        tText = tbText.Text.Trim
        If tText.Length < 1 Then
            MsgBox(SelfService.LangText("lost_text"), MsgBoxStyle.Information)
            tbText.Select()
            Exit Sub
        End If

        REM Salva solo se non ci sono apici
        If tText.Contains(Chr(34)) = True Then
            ' A double quote is refused because the text is later placed inside double quotes in
            ' the XPath queries on the data file, where it would end the literal.
            MsgBox(SelfService.LangText("text_quote"), MsgBoxStyle.Information)
            tbText.Select()
            Exit Sub
        End If

        REM Salva solo se non ci sono apici
        If tbTooltip.Text.Trim.Contains(Chr(34)) = True Then
            MsgBox(SelfService.LangText("tooltip_quote"), MsgBoxStyle.Information)
            tbTooltip.Select()
            Exit Sub
        End If

        REM #####################################################################

        xdc = New Xml.XmlDocument
        xdc.Load(dataFile)

        ' etn is the label text to reselect in Main after the reload. It follows a rename only
        ' when it matched the old text of the edited item.
        etn = currentLabel

        REM controlla se esiste un'entry uguale
        '-----------------------------------------
        If Me.Text = SelfService.LangText("new_label") Then

            REM se c'è un nodo con lo stesso text esce
            If Not xdc.SelectSingleNode("/DTC_DATA/*[@text = """ & tText & """]") Is Nothing Then

                MsgBox(SelfService.LangText("label_exist"), MsgBoxStyle.Information)
                tbText.Select()
                Exit Sub

            End If

            REM genera un nuovo id
            nText = String.Empty
            ' The new id is "L" plus one more than the number after the first character of the
            ' last child's name. With a last child "L7" the new element is "L8", so every child of
            ' DTC_DATA must be named with one letter followed by digits. With no label yet it is "L1".
            If xdc.Item("DTC_DATA").HasChildNodes Then nText = "L" & (CInt(xdc.Item("DTC_DATA").LastChild.Name.Substring(1)) + 1) Else nText = "L1"

            REM crea l'elemento
            REM append inserisce alla fine
            xdc.Item("DTC_DATA").AppendChild(xdc.CreateElement(nText))

            REM carica l'elemento appena aggiunto
            xde = xdc.Item("DTC_DATA").Item(nText)
        Else
            REM se il text è differente
            If Not LabelsManager.tlv.SelectedItems(0).Text = tText Then

                ' In edit mode duplicates are checked against the list view, not the XML. The text
                ' already differs from the selected item, so any match is another label.
                For Each itemX As ListViewItem In LabelsManager.tlv.Items
                    If itemX.Text = tText Then
                        'nome duplicato
                        MsgBox(SelfService.LangText("label_exist"), MsgBoxStyle.Information)
                        tbText.Select()
                        Exit Sub
                    End If
                Next

                REM se la variabile etn è uguale al text iniziale
                REM porta il nuovo
                REM -------------------------------------------------
                If etn = LabelsManager.tlv.SelectedItems(0).Text Then etn = tText

            End If

            REM seleziona l'elemento esistente
            xde = xdc.SelectSingleNode("/DTC_DATA/*[@text = """ & LabelsManager.tlv.SelectedItems(0).Text & """]")

        End If
        '----------------------------------------

        REM inserisce i valori
        REM--------------------------------------               
        xde.SetAttribute("text", tText)
        xde.SetAttribute("tooltip", tbTooltip.Text.Trim)
        xde.SetAttribute("font_name", cbFNL.Text)
        xde.SetAttribute("font_size", nudFSL.Value.ToString)

        ' Colours are stored as signed ARGB integers; opaque white is written as -1.
        xde.SetAttribute("bgcolor", lPreview.BackColor.ToArgb.ToString)
        xde.SetAttribute("tcolor", lPreview.ForeColor.ToArgb.ToString)

        REM inserisce l'ordine dalla numerazione degli elementi
        REM-----------------------------------------------------------
        If Me.Text = SelfService.LangText("new_label") Then
            REM serve solo per i nuovi            
            xde.SetAttribute("order", (xdc.Item("DTC_DATA").ChildNodes.Count - 1).ToString)
        End If

        ' The order written above is the new element's zero-based position after the append: with
        ' three children it is 2.
        xdc.Save(dataFile)
        ' A data file that did not load, an entry that was not found or a save that failed leaves
        ' the editor open with the error, as nothing was stored.
        If Err.Number <> 0 Then MsgBox(Err.Description, MsgBoxStyle.Exclamation) : Exit Sub

        REM ricarica le labels e riposiziona
        REM -----------------------------------------------------------------
        Main.LoadLabels()
        For Each ctrl As Control In Main.Controls

            ' Main's label controls are named "ll" followed by a number. The one whose text equals
            ' etn is clicked again so it stays selected after LoadLabels.
            If ctrl.Name Like "ll*" Then
                If IsNumeric(ctrl.Name.Substring(2)) Then
                    If ctrl.Text = etn Then
                        Main.Label_Click(ctrl, New EventArgs)
                    End If
                End If
            End If

        Next ctrl
        REM ---------------------------------------------------------------

        REM aggiorna Labels manager
        REM ---------------------------------------------------------
        If LabelsManager.Visible = True Then LabelsManager.LoadLabels()

        Me.Close()

    End Sub

#End Region

    Private Sub bSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bSet.Click
        If Not startPath Like "*Debug" Then
            On Error Resume Next
        End If

        REM apre le opzioni
        REM -------------------------------------
        Options.ShowDialog(Me)
    End Sub

#Region "colors"

    ''' <summary>
    ''' This handles swatches for both text and background, including the two custom swatches. The
    ''' name prefix picks the panel: "lC*" cannot match "lLBC*" because the second letters differ.
    ''' </summary>
    Private Sub PickColor(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lC1.Click, lC2.Click, lC3.Click, lC4.Click, lC5.Click, lC6.Click, lC7.Click, lC8.Click, lC9.Click, lC10.Click, lC11.Click, lC12.Click, lC13.Click, lC14.Click, lLBC5.Click, lLBC4.Click, lLBC3.Click, lLBC2.Click, lLBC14.Click, lLBC13.Click, lLBC12.Click, lLBC11.Click, lLBC10.Click, lLBC9.Click, lLBC8.Click, lLBC7.Click, lLBC6.Click, lLBC1.Click, lLTCustColor.Click, lLBCustColor.Click
        If Not startPath Like "*Debug" Then
            On Error Resume Next
        End If

        Dim tLL As Label
        Dim hP As Panel

        tLL = CType(sender, Label)
        REM setta il panel di contenimento
        REM seleziona il label
        If tLL.Name Like "lC*" OrElse tLL.Name = "lLTCustColor" Then
            hP = pLTColor
            ' Custom swatches sit outside the palette panels, so their border is cleared
            ' separately.
            lLTCustColor.BorderStyle = BorderStyle.None

            lPreview.ForeColor = tLL.BackColor

        ElseIf tLL.Name Like "lLBC*" OrElse tLL.Name = "lLBCustColor" Then
            hP = pLBColor
            lLBCustColor.BorderStyle = BorderStyle.None

            lPreview.BackColor = tLL.BackColor
        End If

        ' Every control in the palette panels must be a Label, or the cast fails.
        For Each lC As Control In hP.Controls
            CType(lC, Label).BorderStyle = BorderStyle.None
        Next

        tLL.BorderStyle = BorderStyle.Fixed3D

    End Sub

    ''' <summary>
    ''' The chosen colour goes into the matching custom swatch, so a later click on that swatch
    ''' reapplies it through PickColor.
    ''' </summary>
    Private Sub lSelColor_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llSelColorLT.LinkClicked, llSelColorLB.LinkClicked
        Dim hP As Panel
        Dim hL As Label
        If Not startPath Like "*Debug" Then
            On Error Resume Next
        End If

        Dim cD As New ColorDialog

        If cD.ShowDialog = Windows.Forms.DialogResult.OK Then
            REM Apre il colore personalizzato e poi seleziona nel pannello
            REM ----------------------------------------------------------------------
            REM nel controllo il colore custom  

            REM imposta il preview

            Select Case CType(sender, Control).Name
                REM *********************************************************
                Case "llSelColorLT"
                    REM label text color --------------------------------
                    hP = pLTColor
                    hL = lLTCustColor
                    lPreview.ForeColor = cD.Color

                    REM **********************************************************
                Case "llSelColorLB"
                    REM label background ---------------------------------
                    hP = pLBColor
                    hL = lLBCustColor
                    lPreview.BackColor = cD.Color

            End Select

            ' The palette is cleared before the custom swatch is marked, so only one swatch per
            ' row shows as selected.
            For Each lC As Control In hP.Controls
                CType(lC, Label).BorderStyle = BorderStyle.None
            Next

            hL.BorderStyle = BorderStyle.Fixed3D
            hL.BackColor = cD.Color

        End If
        cD.Dispose()
    End Sub

#End Region

End Class
