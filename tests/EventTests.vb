' Drives the Main window and its event editor end to end through helpers from MainTests, checking
' both the XML data file and the panels in m.flp. ContextClick imitates a right click on an event
' panel's date label and clicks a menu entry. Save, and the tests' own OnNextForm callbacks, fill
' in the EventEditor that the next click opens, so each test registers its callback before that
' click. Events reads the saved event elements back from dataFile after each action.
Imports System.Xml.Linq
Imports Tests.MainTests

Public Class EventTests

    ''' <summary>
    ''' Opens the context menu of an event panel as a right click on one of its labels does (which
    ''' names that label as the menu's source first) and clicks one of its entries.
    ''' </summary>
    Private Shared Sub ContextClick(ByVal m As Main, ByVal name As String, ByVal item As ToolStripItem)
        ' The method is not public, so it is looked up by reflection on the menu's runtime type
        ' and invoked with the panel's lDate label.
        m.cms.GetType().GetMethod("SetSourceControl", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(m.cms, {Panel(m, name).Controls("lDate")})
        m.cms.Show(Panel(m, name), New Point(3, 3))
        item.PerformClick()
        m.cms.Close()
    End Sub

    ''' <summary>
    ''' more runs after the name is set and before bSC is clicked, so it can change any other field
    ''' of the editor.
    ''' </summary>
    Private Shared Sub Save(ByVal name As String, Optional ByVal more As Action(Of EventEditor) = Nothing)
        OnNextForm(Sub(f)
                       Dim ee As EventEditor = f
                       ee.tbEvent.Text = name
                       If more IsNot Nothing Then more(ee)
                       ee.bSC.PerformClick()
                   End Sub)
    End Sub

    Private Shared Function Events() As List(Of XElement)
        ' The events are the child elements of the root's first child, in document order.
        Return XDocument.Load(dataFile).Root.Elements().First().Elements().ToList()
    End Function

    <Fact>
    Public Sub NewEditDuplicateAndDeleteEvents()
        UI.Run(Sub()
                   Dim m As Main = StartFresh()
                   Save("Trip", Sub(ee)
                                    ee.dtpD.Value = New Date(2020, 3, 4)
                                    ee.dtpT.Value = New Date(2000, 1, 1, 5, 6, 7)
                                    ee.cbMonths.Checked = True
                                End Sub)
                   m.tsmiNewEvent.PerformClick()
                   Dim e1 As XElement = Events().Single()
                   ' E1 numbers the first event. The time joins dtpD's date with dtpT's time of
                   ' day and drops dtpT's own date of 2000-01-01, giving 2020-03-04 05:06:07.
                   ' Checking cbMonths puts Mo in the display list.
                   Assert.Equal({"E1", "Trip", "2020-03-04 05:06:07", "|Y|Mo|D|S|HL|"}, {e1.Name.LocalName, e1.@name, e1.@time, e1.@display})
                   Assert.NotNull(Panel(m, "Trip").Controls("llMoV"))

                   Save("Journey")
                   ContextClick(m, "Trip", m.tsmiEdit)
                   ' Editing keeps the element name E1 and the time, while the name changes from
                   ' Trip to Journey.
                   Assert.Equal({"E1:Journey:2020-03-04 05:06:07"}, Events().Select(Function(x) x.Name.LocalName & ":" & x.@name & ":" & x.@time))

                   Save("Journey 2")
                   ContextClick(m, "Journey", m.tsmiDuplicate)
                   ' The duplicate takes the next number, E2, and Journey's time under the new
                   ' name. The panels are tagged with the event names in the same order.
                   Assert.Equal({"E1:Journey:2020-03-04 05:06:07", "E2:Journey 2:2020-03-04 05:06:07"}, Events().Select(Function(x) x.Name.LocalName & ":" & x.@name & ":" & x.@time))
                   Assert.Equal({"Journey", "Journey 2"}, m.flp.Controls.Cast(Of Control).Select(Function(p) p.Tag.ToString))

                   Answer("Yes")
                   ContextClick(m, "Journey", m.tsmiDelete)
                   Assert.Equal({"Journey 2"}, Events().Select(Function(x) x.@name))
                   Assert.Equal({"Journey 2"}, m.flp.Controls.Cast(Of Control).Select(Function(p) p.Tag.ToString))
               End Sub)
    End Sub

    <Fact>
    Public Sub SaveAndAddLoadsTheDefaultDisplay()
        UI.Run(Sub()
                   Dim m As Main = StartFresh()
                   ' The default display holds only D, while the stored event's display holds only
                   ' Y. After bSA the editor is expected to show days checked and years unchecked,
                   ' that is, the default rather than the event's own flags.
                   Global.My.Settings.e_display = "|D|"
                   WriteData("Home>Party@2000-01-01 00:00:00@|Y|")
                   m.LoadLabels()
                   m.SelectLabel("Home")
                   Seen.Clear()
                   OnNextForm(Sub(f)
                                  Dim ee As EventEditor = f
                                  Answer("OK")
                                  ee.bSA.PerformClick()
                                  Assert.Equal({False, True}, {ee.cbYears.Checked, ee.cbDays.Checked})
                                  ee.Close()
                              End Sub)
                   ContextClick(m, "Party", m.tsmiEdit)
                   ' No message is expected to be recorded over the whole edit.
                   Assert.Empty(Seen)
               End Sub)
    End Sub

    <Fact>
    Public Sub FullScreenShowsTheEventAndTicks()
        UI.Run(Sub()
                   Dim m As Main = StartFresh()
                   ' The start is two days and thirty seconds back, so the seconds counter should
                   ' read 2 × 86400 + 30 = 172830. The range 29 to 33 allows for timing.
                   Dim start As Date = Now.AddDays(-2).AddSeconds(-30)
                   ' The display asks for days, seconds and VL, so llYV is absent, lVL is visible
                   ' and lHL is hidden.
                   WriteData("Home>Big day@" & Format(start, "yyyy-MM-dd HH:mm:ss") & "@|D|S|VL|")
                   m.LoadLabels()
                   m.SelectLabel("Home")
                   ContextClick(m, "Big day", m.tsmiFullScreen)
                   Dim se As SingleEvent = Global.My.MyProject.Forms.SingleEvent
                   Assert.True(se.Visible)
                   Assert.Equal("Big day", se.lEvent.Text)
                   Assert.Equal(Format(start, "D"), se.lDate.Text)
                   Assert.Equal(Format(start, "T"), se.lTime.Text)
                   Assert.Equal({False, True}, {se.lHL.Visible, se.lVL.Visible})
                   Dim secs As Control = se.p.Controls("llSV")
                   ' Commas are removed because the counter is shown with group separators.
                   Dim first As Long = CLng(secs.Text.Replace(",", ""))
                   Assert.InRange(first, 2 * 86400 + 29, 2 * 86400 + 33)
                   Assert.Equal("2", se.p.Controls("llDV").Text)
                   Assert.Null(se.p.Controls("llYV"))
                   Pump(2500)
                   ' After about 2.5 seconds of pumping, the counter must have risen by at least
                   ' 2, which shows that it ticks.
                   Assert.True(CLng(secs.Text.Replace(",", "")) >= first + 2, secs.Text)
                   se.bClose.PerformClick()
                   Assert.False(se.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub EditorRefusesBadEvents()
        UI.Run(Sub()
                   Dim m As Main = StartFresh()
                   WriteData("Home>Party@2000-01-01 00:00:00@|D|")
                   m.LoadLabels()
                   m.SelectLabel("Home")
                   Seen.Clear()
                   OnNextForm(Sub(f)
                                  Dim ee As EventEditor = f
                                  ' A blank name, a name with a double quote and the name of the
                                  ' existing Party are each expected to be refused with their own
                                  ' message: lost_event, event_quote and event_exist, in that
                                  ' order.
                                  For Each t As String In {" ", "a""b", "Party"}
                                      ee.tbEvent.Text = t
                                      Answer("OK")
                                      ee.bSA.PerformClick()
                                  Next
                                  ee.tbEvent.Text = "Fine"
                                  ' The name is now valid, so only the double quote in the tooltip
                                  ' is expected to be refused, with tooltip_quote.
                                  ee.tbTooltip.Text = "say ""hi"""
                                  Answer("OK")
                                  ee.bSA.PerformClick()
                                  ' Clearing years and days is allowed while seconds stays
                                  ' checked. Clearing seconds, the last box, is expected to give
                                  ' check_one and leave it checked.
                                  For Each cb As CheckBox In {ee.cbYears, ee.cbDays, ee.cbSeconds}
                                      If cb Is ee.cbSeconds Then Answer("OK")
                                      cb.Checked = False
                                  Next
                                  Assert.True(ee.cbSeconds.Checked)
                                  ee.Close()
                              End Sub)
                   m.tsmiNewEvent.PerformClick()
                   ' All five refusals happen in the one editor opened by this click, and their
                   ' messages must arrive in exactly this order.
                   Assert.Equal({LangText("lost_event"), LangText("event_quote"), LangText("event_exist"), LangText("tooltip_quote"), LangText("check_one")}, Seen)
                   ' No attempt saved anything, so only Party remains.
                   Assert.Equal({"Party"}, Events().Select(Function(x) x.@name))
               End Sub)
    End Sub
End Class
