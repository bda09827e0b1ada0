Imports System.IO
Imports System.Text
Imports System.Security.Cryptography
Imports Microsoft.VisualBasic.FileIO
Imports Microsoft.VisualBasic.FileIO.FileSystem

Imports BRIROVO.UIControl
Public Class TableView

  'Track clicking on columns sorting
  Private _clickingColumn As Boolean

  'Closing this form
  Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
    ' Errors are skipped only when startPath does not end in Debug, so they still appear while
    ' debugging.
    If Not startPath Like "*Debug" Then On Error Resume Next
    Me.Dispose()
  End Sub

  'Load form
  Private Sub Me_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
    If Not startPath Like "*Debug" Then On Error Resume Next

    'Load language resources
    Call Me.LoadLangText()

    'Initialize variables
    Dim li As ListViewItem, doc As New Xml.XmlDocument, pDate As Date, sDate As String

    'Clear all items
    With Me.tlv.Items
      .Clear()
      'Open xml data
      doc.Load(dataFile)
      'Loop through every existing date
      For Each xN As Xml.XmlNode In doc.Item("DTC_DATA").ChildNodes
        'Loop through every existing name
        For Each xN2 As Xml.XmlNode In xN.ChildNodes
          'Add new entry to list
          li = .Add(xN.Attributes("text").Value)
          ' Each child of DTC_DATA gives the label column through its text attribute, and each
          ' grandchild adds one row with its name. The time attribute is then read at fixed
          ' offsets 0, 5, 8, 11, 14 and 17, so it must keep the yyyy-MM-dd HH:mm:ss layout.
          li.SubItems.Add(xN2.Attributes("name").Value)

          'Get date selected
          sDate = xN2.Attributes("time").Value
          'Convert pDate to real date time object
          pDate = New Date(CInt(sDate.Substring(0, 4)), CInt(sDate.Substring(5, 2)), CInt(sDate.Substring(8, 2)), _
            CInt(sDate.Substring(11, 2)), CInt(sDate.Substring(14, 2)), CInt(sDate.Substring(17, 2)))
          'Hold date in tag for sorting
          li.Tag = pDate

          'If the date is more past or future
          If pDate < Now Then
            'Add type
            li.SubItems.Add(SelfService.LangText("past"))
          Else
            'Add type
            li.SubItems.Add(SelfService.LangText("future"))
          End If

          'Add date
          li.SubItems.Add(Format(pDate, "D") & " + " & Format(pDate, "T"))
          'Add counters
          li.SubItems.Add("")
          li.SubItems.Add("")
          li.SubItems.Add("")
          li.SubItems.Add("")
          li.SubItems.Add("")
          li.SubItems.Add("")
          ' With the add above, seven blank placeholders fill columns 4 to 10 (years to seconds),
          ' so the sort text below lands at index 11; SetCounter and the sorter depend on these
          ' indexes.
          li.SubItems.Add("")
          'Secret
          li.SubItems.Add(Format(pDate, "yyyy-MM-dd HH:mm:ss"))
        Next

      Next

      'Use order which is created
      'Sort by secret column
      Me.tlv.ListViewItemSorter = New ListViewItemComparer(11, SortOrder.Descending)

      'Track events and count the number of days from now to selected date
      '///Start
      t.Interval = My.Settings.refresh * 1000
      ' Runs once right away so the counters are filled before the first interval; refresh is in
      ' seconds, e.g. 5 gives 5000 ms.
      Call t_Tick(Me, New EventArgs)
      '///
    End With
  End Sub

  '===================COUNTER AREA=================== 
  'Track events and count the number of days from now to selected date
  Private Sub t_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles t.Tick
    If Not startPath Like "*Debug" Then On Error Resume Next

    'Show now
    Me.lNow.Text = Format(Now, "D") & " + " & Format(Now, "T")
    ' Keeps the clock's right edge lined up with the list's right edge as its text width changes.
    lNow.Left = Me.tlv.Width - lNow.Width

    'Track every event
    With Me.tlv
      ' Rows are redrawn once after every counter has been updated, not once per row.
      .BeginUpdate()
      For Each li As ListViewItem In .Items
        'Track
        Call Me.SetCounter(li)
      Next
      .EndUpdate()
    End With
  End Sub

  'Track now
  Private Sub SetCounter(ByRef l As ListViewItem)
    ' Seconds are taken as an absolute value, so past and future rows both show a positive
    ' distance. Months use 30.4375 days (365.25 / 12), so 90 days = 7,776,000 s gives about 2.957
    ' months and 0.246 years.
    If Not startPath Like "*Debug" Then On Error Resume Next

    'Get time difference
    Dim sec As Long = Math.Abs(DateDiff(DateInterval.Second, CDate(l.Tag), Now, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1))

    'Change type
    If CDate(l.Tag) < Now Then
      ' This only turns a future row into a past one once its moment has gone by; a past row is
      ' never changed back.
      l.SubItems(2).Text = SelfService.LangText("past")
    End If

    'Set from seconds
    l.SubItems(10).Text = Format(sec, "#,0")

    'Set from minutes
    l.SubItems(9).Text = Format(sec / (60), "#,0." & StrDup(My.Settings.minutes, "#"))

    'Set from hours
    l.SubItems(8).Text = Format(sec / (60 * 60), "#,0." & StrDup(My.Settings.hours, "#"))

    'Set from days
    l.SubItems(7).Text = Format(sec / (60 * 60) / 24, "#,0." & StrDup(My.Settings.days, "#"))

    'Set from weeks
    l.SubItems(6).Text = Format(sec / (60 * 60) / 24 / 7, "#,0." & StrDup(My.Settings.weeks, "#"))

    'Set from months
    l.SubItems(5).Text = Format(sec / (60 * 60) / 24 / 30.4375, "#,0." & StrDup(My.Settings.months, "#"))

    'Set from years
    l.SubItems(4).Text = Format(sec / (60 * 60) / 24 / 365.25, "#,0." & StrDup(My.Settings.years, "#"))
  End Sub

  'Sorting
  Private Sub tlv_ColumnClick(ByVal sender As Object, ByVal e As ColumnClickEventArgs) Handles tlv.ColumnClick
    If Not startPath Like "*Debug" Then On Error Resume Next

    'Temporarily
    Me._clickingColumn = True
    'Toggle the sort type
    With Me.tlv
      If .Sorting = SortOrder.Ascending Then
        .Sorting = SortOrder.Descending
      Else
        .Sorting = SortOrder.Ascending
      End If

      'Use order which is created
      'Sort by secret column if sorting by column "Date time"
      .ListViewItemSorter = New ListViewItemComparer(IIf(e.Column = 3, 11, e.Column), .Sorting)
    End With
    ' Cleared after sorting so that later width changes made by the user hide column 11 again.
    Me._clickingColumn = False
  End Sub

  'Hide unwanted columns
  Private Sub tlv_ColumnWidthChanged(ByVal sender As Object, ByVal e As ColumnWidthChangedEventArgs) Handles tlv.ColumnWidthChanged
    If Not startPath Like "*Debug" Then On Error Resume Next

    'Already handled column width changes during an explicit column click? If so, do nothing.
    If Me._clickingColumn = True Then
      Return
    End If

    'Only do this if there are items in the Listview
    If Me.tlv.Items.Count > 0 Then
      'Hide unwanted columns
      Me.tlv.Columns(11).Width = 0
    End If
  End Sub
  '===================COUNTER AREA=================== 

  '===================COMMON=================== 
  'Set effect on buttons when mouse enters
  Private Sub Buttons_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles lExport.MouseEnter, lFind.MouseEnter, lDel.MouseEnter
    If Not startPath Like "*Debug" Then On Error Resume Next

    'Set color
    CType(sender, Control).BackColor = darkGray
  End Sub

  'Set effect on buttons when mouse leaves
  Private Sub Buttons_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles lExport.MouseLeave, lFind.MouseLeave, lDel.MouseLeave
    If Not startPath Like "*Debug" Then On Error Resume Next

    'Set color
    CType(sender, Control).BackColor = lightGray
  End Sub

  'Click on button
  Private Sub Buttons_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lExport.Click, lFind.Click, lDel.Click
    If Not startPath Like "*Debug" Then On Error Resume Next

    'Initialize variables
    Dim sLabel As Control = CType(sender, Control), lItem As ListViewItem, rDel As MsgBoxResult, xD As New Xml.XmlDocument, _
      xN As Xml.XmlNode, xN2 As Xml.XmlNode

    ' All three buttons need at least one row.
    If Me.tlv.Items.Count < 1 Then
      'No event
      MsgBox(SelfService.LangText("no_event"), MsgBoxStyle.Information)
    Else
      'Choose function
      Select Case sLabel.Name
        Case "lDel" 'Batch delete
          If Me.tlv.SelectedItems.Count < 1 Then
            'No selected event
            MsgBox(SelfService.LangText("sel_event"), MsgBoxStyle.Information)
            Exit Sub
          Else
            'Delete selected events
            rDel = MsgBox(SelfService.LangText("del_events_p"), MsgBoxStyle.Question Or MsgBoxStyle.YesNoCancel)
            ' Both No and Cancel leave the data file untouched.
            If rDel <> MsgBoxResult.Yes Then Exit Sub

            'Delete
            'Load data
            xD.Load(dataFile)
            'Loop through every existing entry
            For Each lItem In Me.tlv.SelectedItems
              'Select date node from item
              xN = xD.SelectSingleNode("/DTC_DATA/*[@text = " & XPathLiteral(lItem.Text) & "]")
              'Select name node
              xN2 = xN.SelectSingleNode("*[@name = " & XPathLiteral(lItem.SubItems(1).Text) & "]")
              'Delete name node
              If xN2 IsNot Nothing Then xN.RemoveChild(xN2)
              'Delete item from list
              lItem.Remove()
            Next
            'Save
            xD.Save(dataFile)
            'Reload
            Main.LoadEvents()
          End If
          Exit Sub
        Case "lExport" 'Export file
          Call SelfService.WaitPrompt(SelfService.LangText("exp_events"), Me, Me.lProgress)
          'Export
          Call Me.Export()
          Call SelfService.AfterPrompt(Me, Me.lProgress)
          Exit Sub
        Case "lFind" 'Find
          Dim strFind As String = InputBox(SelfService.LangText("input_event")).Trim.ToLower
          If strFind.Length < 1 Then Exit Sub

          'Find
          'Deselect all
          For Each liAll As ListViewItem In Me.tlv.Items
            ' Earlier selections are cleared so that only matches of this search stay selected.
            liAll.Selected = False
          Next
          'Deselect and select found items
          For Each li As ListViewItem In Me.tlv.Items
            ' Search matches only the name column, as a case-insensitive substring.
            If li.SubItems(1).Text.ToLower.Contains(strFind) Then
              li.Selected = True
              'Set top item
              If lItem Is Nothing Then lItem = li
            End If
          Next
          If Me.tlv.SelectedItems.Count < 1 Then
            'Not found
            MsgBox(SelfService.LangText("no_event_found"), MsgBoxStyle.Information)
          Else
            ' Scrolls so that the first match is shown at the top.
            Me.tlv.TopItem = lItem
          End If
          Me.tlv.Select()
      End Select
    End If
  End Sub

  'Build a safe XPath string literal
  Private Function XPathLiteral(ByVal s As String) As String
    If Not s.Contains("""") Then Return """" & s & """"
    If Not s.Contains("'") Then Return "'" & s & "'"
    ' XPath 1.0 literals have no escape, so the quote the text lacks is used; text with both kinds
    ' is split at each double quote and joined, e.g. a"b'c becomes concat("a", '"', "b'c").
    Return "concat(""" & s.Replace("""", """, '""', """) & """)"
  End Function

  'Commons
  Private Sub LoadLangText()
    If Not startPath Like "*Debug" Then On Error Resume Next

    'Initialize variables
    Dim bW As Integer

    'Localize
    'Form
    Me.Text = SelfService.LangText(Me.AccessibleDescription)

    'Controls
    For Each c As Control In Me.Controls
      'Labels
      If c.AccessibleDescription IsNot Nothing Then
        ' Controls with an empty description, such as lNow, keep their own text.
        If c.AccessibleDescription.Length > 0 Then
          c.Text = SelfService.LangText(c.AccessibleDescription)
        End If
      End If
    Next

    'Listview
    For Each cH As ColumnHeader In Me.tlv.Columns
      If cH.Tag IsNot Nothing Then
        If cH.Tag.ToString.Length > 0 Then
          cH.Text = SelfService.LangText(cH.Tag.ToString)
        End If
      End If
    Next

    'Remove unuseful &&
    Me.tlv.Columns(3).Text = Me.tlv.Columns(3).Text.Replace("&&", "&")

    'Set corret sizing
    'Delete
    Me.lDel.AutoSize = True
    ' The natural text width is measured with AutoSize, then 40 pixels are added for the
    ' left-aligned image and the height is fixed at 32.
    bW = Me.lDel.Width + 40
    Me.lDel.AutoSize = False
    Me.lDel.Size = New Size(bW, 32)

    'Export
    Me.lExport.AutoSize = True
    bW = Me.lExport.Width + 40
    Me.lExport.AutoSize = False
    Me.lExport.Size = New Size(bW, 32)

    'Find
    Me.lFind.AutoSize = True
    bW = Me.lFind.Width + 40
    Me.lFind.AutoSize = False
    Me.lFind.Size = New Size(bW, 32)

    'Re-align
    Me.lExport.Left = Me.lDel.Left + Me.lDel.Width + BS
    ' Buttons are chained left to right with 9-pixel gaps, so all of them must be sized before
    ' this.
    Me.lFind.Left = Me.lExport.Left + Me.lExport.Width + BS
  End Sub
  '===================COMMON=================== 

  '===================EXPORT AREA=================== 
  'Export into file
  Private Sub Export()
    ' Unlike the other handlers, errors here are always skipped, even when started from a Debug
    ' folder; the last one is shown in place of the success message.
    On Error Resume Next
    'Initialize variables
    Dim strFile As String = String.Empty, oExcel As Object, oSheet As Object, _
      i As Integer, strSeparator As String = String.Empty

    Dim sFD As New SaveFileDialog
    With sFD
      .Filter = SelfService.LangText("ams_filter")
      .FileName = "ExportedEvents_" & Format(Now, "yyyyMMdd")
    End With

    'Choose file
    Select Case sFD.ShowDialog
      Case DialogResult.OK, DialogResult.Yes
        strFile = sFD.FileName
        ' Only .xls and .xlsx go through Excel; every other extension is written as separated
        ' text.
        If Strings.Right(strFile, 4).ToLower = ".xls" OrElse Strings.Right(strFile, 5).ToLower = ".xlsx" Then
          'Export to excel file
          'Delete file first
          Kill(strFile)
          'Check if file is exists (opening somewhere)
          If FileIO.FileSystem.FileExists(strFile) Then
            MsgBox(SelfService.LangText("in_use"), MsgBoxStyle.Information)
            Exit Sub
          End If
          ' Kill fails when there is no such file yet, which is no error of the export.
          Err.Clear()

          'Create an excel object
          oExcel = CreateObject("Excel.Application")
          ' If Excel cannot be created, the error is skipped and oExcel stays Nothing.
          If oExcel Is Nothing Then
            MsgBox(SelfService.LangText("excel"), MsgBoxStyle.Exclamation)
            Exit Sub
          End If

          oExcel.Workbooks.Add()
          oSheet = oExcel.Worksheets(1)
          'Format all
          oSheet.Cells.Select()
          ' Cells are set to text format so that Excel keeps values like 1,234 exactly as they
          ' appear in the list.
          oExcel.Selection.NumberFormatLocal = "@"
          'Headers
          For i = 1 To 11
            ' Headers 0 to 10 are copied; the hidden sort column 11 is left out.
            oSheet.Cells(1, i) = Me.tlv.Columns(i - 1).Text
          Next
          'Values
          Dim viCount As Integer = 2, j As Integer
          For Each lItem As ListViewItem In Me.tlv.Items
            For j = 1 To 11
              oSheet.Cells(viCount, j) = lItem.SubItems(j - 1).Text
            Next
            viCount += 1
          Next
          'Font setting
          oExcel.Cells.Font.Name = "Verdana"
          oExcel.Cells.Font.Size = 12

          'Auto-fit column widths
          oSheet.Columns("A:K").EntireColumn.AutoFit()

          'Check version
          If CDec(oExcel.Version) >= 12 Then 'Check for Excel 2007 or higher
            'Change to xlsx file format
            If Strings.Right(strFile, 5).ToLower <> ".xlsx" Then strFile = strFile & "x"
          Else
            'Change to xls file format
            If Strings.Right(strFile, 4).ToLower <> ".xls" Then strFile = Strings.Left(strFile, strFile.Length - 1)
          End If

          'Save to file and quit
          oExcel.ActiveWorkbook.SaveAs(strFile)
          oExcel.Quit()
        Else
          'Export to custom-separator file
          'Do what user want
          Select Case True
            Case Strings.Right(strFile, 4).ToLower = ".txt"
              strSeparator = vbTab
            Case Strings.Right(strFile, 4).ToLower = ".csv"
              strSeparator = ","
            Case Else
' InputBox also returns an empty string on Cancel, so the prompt repeats until something is
' entered.
RedoSeparate:           strSeparator = InputBox(SelfService.LangText("separator_common"), , "{Tab}")
              'Check if blank
              If strSeparator.Length < 1 Then GoTo RedoSeparate 'Make user decide
              'Check tab position
              If strSeparator.ToLower = "{tab}" Then strSeparator = vbTab
          End Select

          'Use UTF-8 encoding
          Dim oW As New StreamWriter(strFile, False, Encoding.UTF8)

          'Header
          Dim strText As String = String.Empty
          For i = 0 To 10 '11th column is secret - don't export it
            strText &= Me.tlv.Columns(i).Text & strSeparator
          Next
          ' The trailing separator is cut by its own length, because a custom separator can be
          ' several characters, e.g. " | " removes 3.
          strText = strText.Substring(0, strText.Length - strSeparator.Length)
          oW.WriteLine(strText)

          'Data
          For Each lItem As ListViewItem In Me.tlv.Items
            strText = String.Empty
            For j As Integer = 0 To 10 '11th column is secret - don't export it
              ' Only comma output wraps fields in quotes, because counter values such as 1,234
              ' contain commas.
              If strSeparator = "," Then
                strText &= """" & lItem.SubItems(j).Text.Replace("""", """""") & """" & strSeparator
              Else
                strText &= lItem.SubItems(j).Text & strSeparator
              End If
            Next
            strText = strText.Substring(0, strText.Length - strSeparator.Length)
            oW.WriteLine(strText)
          Next

          'FINISH
          oW.Close()
        End If

        If Err.Number <> 0 Then MsgBox(Err.Description, MsgBoxStyle.Exclamation) : Exit Sub
        MsgBox(SelfService.LangText("exported_events"), MsgBoxStyle.Information)
      Case Else
    End Select
  End Sub
  '===================EXPORT AREA=================== 


End Class
