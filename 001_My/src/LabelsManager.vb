''' <summary>
''' Lists the labels stored in the XML data file and lets the user add, edit or delete one. On load
''' the captions come from the language file, then LoadLabels rebuilds the list from the children of
''' the DTC_DATA element. New and Edit set Main.Tag to "N" or "E" and open LabelEditor modally.
''' Delete removes the matching element, saves the file, rebuilds Main's label strip, reselects the
''' current label and then refills this list.
''' </summary>
Public Class LabelsManager

    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If Not startPath Like "*Debug" Then On Error Resume Next
        Me.Dispose()
    End Sub

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not startPath Like "*Debug" Then On Error Resume Next
        LoadLangText()
        LoadLabels()
    End Sub

    Private Sub LoadLangText()
        If Not startPath Like "*Debug" Then On Error Resume Next

        ' The form and its controls keep their LangText keys in AccessibleDescription, and a
        ' control with an empty or missing key keeps its designer text.
        Me.Text = LangText(Me.AccessibleDescription)
        For Each c As Control In Me.Controls
            If c.AccessibleDescription IsNot Nothing AndAlso c.AccessibleDescription.Length > 0 Then c.Text = LangText(c.AccessibleDescription)
        Next
        ' Column headers keep their key in Tag instead.
        For Each cH As ColumnHeader In tlv.Columns
            cH.Text = LangText(cH.Tag.ToString)
        Next
        ' The buttons size to their texts and follow each other BS apart.
        bEdit.Left = bNew.Left + bNew.Width + BS
        bDel.Left = bEdit.Left + bEdit.Width + BS
    End Sub

    ''' <summary>
    ''' Lists the labels of the data file in their order, each item with the label's text,
    ''' tooltip, font and colours, which LabelEditor reads back in edit mode.
    ''' </summary>
    Public Sub LoadLabels()
        If Not startPath Like "*Debug" Then On Error Resume Next

        Dim xdc As New Xml.XmlDocument
        xdc.Load(dataFile)
        tlv.Items.Clear()
        For Each xn As Xml.XmlElement In xdc.Item("DTC_DATA").ChildNodes
            Dim li As ListViewItem = tlv.Items.Add(xn.GetAttribute("text"))
            li.SubItems.Add(xn.GetAttribute("tooltip"))
            li.ToolTipText = xn.GetAttribute("tooltip")
            ' This font takes font_size as points, while Main converts the same value to pixels
            ' (12 becomes 16).
            li.Font = New Font(xn.GetAttribute("font_name"), CSng(xn.GetAttribute("font_size")))
            ' Colours are stored as signed ARGB integers, so opaque black is -16777216.
            li.ForeColor = Color.FromArgb(CInt(xn.GetAttribute("tcolor")))
            li.BackColor = Color.FromArgb(CInt(xn.GetAttribute("bgcolor")))
        Next
    End Sub

    Private Sub Buttons_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bNew.Click, bEdit.Click, bDel.Click
        If Not startPath Like "*Debug" Then On Error Resume Next

        ' Edit and Delete need a selected item; New does not.
        If sender IsNot bNew AndAlso tlv.SelectedItems.Count < 1 Then
            MsgBox(LangText("sel_label"), MsgBoxStyle.Information)
            Exit Sub
        End If
        Select Case CType(sender, Control).Name
            Case "bNew"
                Main.Tag = "N"
                LabelEditor.ShowDialog(Me)
            Case "bEdit"
                Main.Tag = "E"
                LabelEditor.ShowDialog(Me)
            Case "bDel"
                ' LabelEditor numbers a new label from the last one, so one must stay.
                If tlv.Items.Count < 2 Then
                    MsgBox(LangText("last_label"), MsgBoxStyle.Information)
                    Exit Sub
                End If
                If MsgBox(LangText("del_label_p"), MsgBoxStyle.Question Or MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Exit Sub
                Dim xdc As New Xml.XmlDocument
                xdc.Load(dataFile)
                ' SelectSingleNode returns the first element whose text attribute equals the
                ' selected item's text.
                xdc.Item("DTC_DATA").RemoveChild(xdc.SelectSingleNode("/DTC_DATA/*[@text = """ & tlv.SelectedItems(0).Text & """]"))
                xdc.Save(dataFile)
                Main.LoadLabels()
                ' If the deleted label was the current one, SelectLabel falls back to the leftmost
                ' label.
                Main.SelectLabel(currentLabel)
                LoadLabels()
        End Select
    End Sub

End Class
