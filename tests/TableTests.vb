' Tests of the table window listing the events of all labels. Table writes three events under two
' labels, loads them and shows the table's default instance. Each test reads rows by the name
' column, raises clicks through the controls' protected handlers, and answers the boxes each
' action opens. The actions covered are sorting, finding, deleting, exporting to four formats, and
' the refusals when nothing is selected, found or shown.
Imports System.Reflection
Imports DocumentFormat.OpenXml.Packaging
Imports Tests.MainTests

Public Class TableTests

    Private Shared Function Table() As TableView
        ' Home holds Alpha in the past and Gamma in the future; Work holds Beta. The table lists
        ' events from both labels, not only the selected one.
        Dim m As Main = StartFresh()
        WriteData("Home>Alpha@2000-01-01 00:00:00@|D|;Gamma@2060-06-01 12:00:00@|D|", "Work>Beta@2015-05-05 05:05:05@|D|")
        m.LoadLabels()
        m.SelectLabel("Home")
        Dim tv As TableView = Global.My.MyProject.Forms.TableView
        tv.Show()
        Pump(50)
        Return tv
    End Function

    Private Shared Sub ColumnClick(ByVal tv As TableView, ByVal col As Integer)
        ' OnColumnClick is protected, so it is called through reflection to make the ColumnClick
        ' handlers run as on a header click.
        GetType(ListView).GetMethod("OnColumnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(tv.tlv, {New ColumnClickEventArgs(col)})
    End Sub

    Private Shared Function Names(ByVal items As IEnumerable) As String()
        ' Column 1 holds the event name; column 0 holds its label.
        Return items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text).ToArray()
    End Function

    <Fact>
    Public Sub RowsCountAndSortByColumn()
        UI.Run(Sub()
                   Dim tv As TableView = Table()
                   ' Rows start ordered by event time, latest first.
                   Assert.Equal({"Gamma", "Beta", "Alpha"}, Names(tv.tlv.Items))
                   Dim beta As ListViewItem = tv.tlv.Items(1)
                   Dim d As New Date(2015, 5, 5, 5, 5, 5)
                   Dim sec As Long = DateDiff(DateInterval.Second, d, Now)
                   ' The first four columns are label, name, past or future, and long date plus
                   ' long time.
                   Assert.Equal({"Work", "Beta", LangText("past"), Format(d, "D") & " + " & Format(d, "T")}, beta.SubItems.Cast(Of ListViewItem.ListViewSubItem).Take(4).Select(Function(s) s.Text))
                   ' Years use 365.25 days and three decimals; the seconds column has group
                   ' separators, and ±2 s allows for ticks.
                   Assert.Equal(Format(sec / 3600 / 24 / 365.25, "#,0.###"), beta.SubItems(4).Text)
                   Assert.InRange(CLng(beta.SubItems(10).Text.Replace(",", "")), sec - 2, sec + 2)
                   Assert.Equal(LangText("future"), tv.tlv.Items(0).SubItems(2).Text)

                   ' A first click on a column sorts by that column's value.
                   ColumnClick(tv, 4)
                   Assert.Equal({"Beta", "Alpha", "Gamma"}, Names(tv.tlv.Items))
                   ' Clicking the same column again reverses the order.
                   ColumnClick(tv, 3)
                   Assert.Equal({"Gamma", "Beta", "Alpha"}, Names(tv.tlv.Items))
                   ColumnClick(tv, 3)
                   Assert.Equal({"Alpha", "Beta", "Gamma"}, Names(tv.tlv.Items))
               End Sub)
    End Sub

    <Fact>
    Public Sub FindSelectsEventsByPartOfTheName()
        UI.Run(Sub()
                   Dim tv As TableView = Table()
                   ' "MMa" matches only Gamma, so the search ignores case and matches any part of
                   ' the name.
                   Answer("OK", "MMa")
                   Click(tv.lFind)
                   Assert.Equal({"Gamma"}, Names(tv.tlv.SelectedItems))
               End Sub)
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheSelectedEvents()
        UI.Run(Sub()
                   Dim tv As TableView = Table()
                   ' Rows 0 and 2 are Gamma and Alpha, both of Home, so the main window is left
                   ' with no event panel.
                   tv.tlv.Items(0).Selected = True
                   tv.tlv.Items(2).Selected = True
                   Answer("Yes")
                   Click(tv.lDel)
                   Assert.Equal({"Beta"}, Names(tv.tlv.Items))
                   Dim data As String = File.ReadAllText(dataFile)
                   Assert.DoesNotContain("Alpha", data)
                   Assert.DoesNotContain("Gamma", data)
                   Assert.Contains("Beta", data)
                   Assert.Empty(Global.My.MyProject.Forms.Main.flp.Controls)
               End Sub)
    End Sub

    <Fact>
    Public Sub ExportWritesEveryShownRow()
        UI.Run(Sub()
                   Dim tv As TableView = Table()
                   ' A folder of its own keeps the export names from clashing with other runs.
                   Dim dir As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
                   Directory.CreateDirectory(dir)
                   Dim header As String = String.Join(",", tv.tlv.Columns.Cast(Of ColumnHeader).Take(11).Select(Function(c) c.Text))
                   Dim rows = tv.tlv.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems.Cast(Of ListViewItem.ListViewSubItem).Take(4).Select(Function(s) s.Text).ToArray()).ToList()

                   ' A folder named d.csv makes writing that file fail.
                   Directory.CreateDirectory(Path.Combine(dir, "d.csv"))
                   Seen.Clear()
                   ' Each pass answers the save box with a path. The .lst pass then types " | " as
                   ' the field separator, and the last OK answers the result box, or the error box
                   ' for d.csv.
                   For Each f As String In {"e.csv", "e.txt", "e.lst", "e.xlsx", "d.csv"}
                       Answer("Save", Path.Combine(dir, f))
                       If f = "e.lst" Then Answer("OK", " | ")
                       Answer("OK")
                       Click(tv.lExport)
                   Next
                   ' A file that can't be written is no success.
                   Assert.Equal({LangText("exported_events"), LangText("exported_events"), LangText("exported_events"), LangText("exported_events")}, Seen.Where(Function(s) s = LangText("exported_events")))

                   Dim csv() As String = File.ReadAllLines(Path.Combine(dir, "e.csv"))
                   ' The header row equals the first eleven column captions joined by commas,
                   ' while data rows quote each field.
                   Assert.Equal("""" & header.Replace(",", """,""") & """", """" & csv(0).Replace(",", """,""") & """")
                   ' One header line and three event rows.
                   Assert.Equal(4, csv.Length)
                   Assert.StartsWith("""" & String.Join(""",""", rows(0)) & """,""", csv(1))
                   Dim txt() As String = File.ReadAllLines(Path.Combine(dir, "e.txt"))
                   Assert.Equal(header.Replace(",", vbTab), txt(0))
                   Assert.StartsWith(String.Join(vbTab, rows(2)) & vbTab, txt(3))
                   Dim lst() As String = File.ReadAllLines(Path.Combine(dir, "e.lst"))
                   ' The .lst export uses the typed separator, giving eleven fields.
                   Assert.Equal(11, lst(1).Split({" | "}, StringSplitOptions.None).Length)

                   Using doc As SpreadsheetDocument = SpreadsheetDocument.Open(Path.Combine(dir, "e.xlsx"), False)
                       Dim cells = doc.WorkbookPart.WorksheetParts.First().Worksheet.Descendants(Of DocumentFormat.OpenXml.Spreadsheet.Cell)().ToList()
                       ' Cells come row by row, 4 rows of 11: cell 11 is A2, the first data cell,
                       ' and 36 = 3×11+3 is D4.
                       Assert.Equal(44, cells.Count)
                       Assert.Equal({"A2", rows(0)(0)}, {cells(11).CellReference.Value, cells(11).InnerText})
                       Assert.Equal({"D4", rows(2)(3)}, {cells(36).CellReference.Value, cells(36).InnerText})
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub TableRefusesWhenThereIsNothingToDo()
        UI.Run(Sub()
                   ' Seen is cleared so it holds only the four boxes below, prompts included.
                   Dim tv As TableView = Table()
                   Seen.Clear()
                   Answer("OK")
                   Click(tv.lDel)
                   ' This text answers the input box for the search; the OK after it answers the
                   ' box saying nothing was found.
                   Answer("OK", "nothing like it")
                   Answer("OK")
                   Click(tv.lFind)
                   ' Closing disposes the form, so the default instance read next is a new one
                   ' that loads the rewritten data.
                   tv.Close()
                   ' A label with no events leaves the table with no rows, so export refuses.
                   WriteData("Empty")
                   tv = Global.My.MyProject.Forms.TableView
                   tv.Show()
                   Answer("OK")
                   Click(tv.lExport)
                   Assert.Equal({LangText("sel_event"), LangText("input_event"), LangText("no_event_found"), LangText("no_event")}, Seen)
               End Sub)
    End Sub
End Class
