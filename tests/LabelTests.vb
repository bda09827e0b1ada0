' Tests creating, renaming and deleting labels, checking the main window's label strip and the XML
' data file after each step. Manager shows the labels manager form. Edit only queues what to type
' into the next label editor and save, so it is called before the click that opens that editor.
' The last test also checks which message each refused input raises, and in what order.
Imports System.Xml.Linq
Imports Tests.MainTests

Public Class LabelTests

    ''' <summary>
    ''' Uses the project's default form instance, so calls within one test get the same manager
    ''' until that form is disposed.
    ''' </summary>
    Private Shared Function Manager() As LabelsManager
        Dim lm As LabelsManager = Global.My.MyProject.Forms.LabelsManager
        lm.Show()
        Pump(50)
        Return lm
    End Function

    Private Shared Sub Edit(ByVal text As String)
        OnNextForm(Sub(f)
                       CType(f, LabelEditor).tbText.Text = text
                       CType(f, LabelEditor).bSave.PerformClick()
                   End Sub)
    End Sub

    <Fact>
    Public Sub NewEditAndDeleteLabels()
        UI.Run(Sub()
                   Dim m As Main = StartFresh()
                   ' The text Start belongs to Work, so its absence from the file after Work is
                   ' deleted shows the label's content went with it.
                   WriteData("Home>Party@2000-01-01 00:00:00@|D|", "Work>Start@2010-01-01 00:00:00@|D|")
                   m.LoadLabels()
                   m.SelectLabel("Home")

                   Edit("Trips")
                   m.tsmiNewLabel.PerformClick()
                   Assert.Equal({"Home", "Work", "Trips"}, Strip(m))
                   Dim added As XElement = XDocument.Load(dataFile).Root.Elements().Last()
                   ' With Home and Work already stored, the new label is appended last as element
                   ' L3 with order 2.
                   Assert.Equal("L3", added.Name.LocalName)
                   Assert.Equal("2", added.@order)

                   Dim lm As LabelsManager = Manager()
                   Assert.Equal({"Home", "Work", "Trips"}, lm.tlv.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
                   lm.tlv.Items(2).Selected = True
                   Edit("Travel")
                   lm.bEdit.PerformClick()
                   Assert.Equal({"Home", "Work", "Travel"}, Strip(m))
                   ' Renaming keeps the element name L3 and its last place, so an edit changes the
                   ' label in place instead of adding one. It also leaves Home as the current
                   ' label.
                   Assert.Equal("L3", XDocument.Load(dataFile).Root.Elements().Last().Name.LocalName)
                   Assert.Equal("Travel", lm.tlv.Items(2).Text)
                   Assert.Equal("Home", currentLabel)

                   lm.tlv.Items(1).Selected = True
                   ' The answer is queued before the click because deleting asks first.
                   Answer("Yes")
                   lm.bDel.PerformClick()
                   Assert.Equal({"Home", "Travel"}, Strip(m))
                   Assert.DoesNotContain("Start", File.ReadAllText(dataFile))
                   Assert.Equal(2, lm.tlv.Items.Count)
               End Sub)
    End Sub

    <Fact>
    Public Sub NewLabelIntoAFileWithNoneOrThatDoesNotLoad()
        UI.Run(Sub()
                   Dim m As Main = StartFresh()
                   ' With no labels written, the first new label gets element name L1.
                   WriteData()
                   m.LoadLabels()
                   Edit("Trips")
                   m.tsmiNewLabel.PerformClick()
                   Assert.Equal({"L1:Trips"}, XDocument.Load(dataFile).Root.Elements().Select(Function(x) x.Name.LocalName & ":" & x.@text))

                   ' An unreadable file makes the save show exactly one message, keep the editor
                   ' open and leave the file's text as it was. The callback closes the editor
                   ' itself because saving did not.
                   File.WriteAllText(dataFile, "not xml")
                   Seen.Clear()
                   OnNextForm(Sub(f)
                                  Answer("OK")
                                  CType(f, LabelEditor).bSave.PerformClick()
                                  Assert.True(f.Visible)
                                  f.Close()
                              End Sub)
                   m.tsmiNewLabel.PerformClick()
                   Assert.Single(Seen)
                   Assert.Equal("not xml", File.ReadAllText(dataFile))
               End Sub)
    End Sub

    <Fact>
    Public Sub EditorAndManagerRefuseBadLabels()
        UI.Run(Sub()
                   Dim m As Main = StartFresh()
                   Seen.Clear()
                   OnNextForm(Sub(f)
                                  Dim le As LabelEditor = f
                                  ' A blank text, a quoted one and an existing name each raise
                                  ' their own message, in that order. The tooltip's quote is only
                                  ' reported once the text passes.
                                  For Each t As String In {" ", "a""b", "My events"}
                                      le.tbText.Text = t
                                      Answer("OK")
                                      le.bSave.PerformClick()
                                  Next
                                  le.tbText.Text = "Fine"
                                  le.tbTooltip.Text = "say ""hi"""
                                  Answer("OK")
                                  le.bSave.PerformClick()
                                  le.Close()
                              End Sub)
                   m.tsmiNewLabel.PerformClick()
                   Assert.Equal({LangText("lost_text"), LangText("text_quote"), LangText("label_exist"), LangText("tooltip_quote")}, Seen)
                   Assert.Single(XDocument.Load(dataFile).Root.Elements())

                   Dim lm As LabelsManager = Manager()
                   Answer("OK")
                   lm.bEdit.PerformClick()
                   lm.tlv.Items(0).Selected = True
                   Answer("OK")
                   lm.bDel.PerformClick()
                   ' Skip(4) passes over the editor's four messages. Editing with nothing selected
                   ' and deleting the only label are both refused, and the file keeps its single
                   ' element.
                   Assert.Equal({LangText("sel_label"), LangText("last_label")}, Seen.Skip(4))
                   Assert.Single(XDocument.Load(dataFile).Root.Elements())
               End Sub)
    End Sub
End Class
