' Exercises the library's list view, item comparer, menu renderer and three-state tree view, with
' each test's body wrapped in UI.Run and most of them working on a form that is shown. The sorting
' test fills a TListView, sets ListViewItemComparer instances as its sorter and reads back the
' visible order. The comparer test calls Compare directly on pairs built by Item. Probe subclasses
' TListView to reach its protected WndProc, so scroll and double-click messages can be fed by
' hand. The tree test flips Checked on single nodes and reads Checked and StateImageIndex across
' the whole tree.
Imports BRIROVO.UIControl

''' <summary>Job B12: the library's UI controls.</summary>
Public Class ControlTests

    ''' <summary>
    ''' Column 0 reads "row" in every item, so only the column 1 subitem (its text plus the optional
    ''' tag) can tell two items apart.
    ''' </summary>
    Private Shared Function Item(ByVal text As String, Optional ByVal tag As String = Nothing) As ListViewItem
        Dim it As New ListViewItem("row")
        it.SubItems.Add(text).Tag = tag
        Return it
    End Function

    <Fact>
    Public Sub B12_ListSortedByAColumnAndMenuRenderer()
        UI.Run(Sub()
                   Dim f As New Form, tlv As New TListView With {.View = View.Details, .Dock = DockStyle.Fill}
                   tlv.Columns.Add("name") : tlv.Columns.Add("size")
                   ' Each row is name|shown size|tag, and the tag holds the byte count after
                   ' BYNUM. Descending by column 1 must give c (1048576), a (2048), b (900),
                   ' although the texts alone, "900 B" > "2 KB" > "1 MB", would give b, a, c.
                   For Each r In {"a|2 KB|BYNUM2048", "b|900 B|BYNUM900", "c|1 MB|BYNUM1048576"}
                       Dim p() As String = r.Split("|"c)
                       tlv.Items.Add(New ListViewItem(p(0))).SubItems.Add(p(1)).Tag = p(2)
                   Next
                   f.Controls.Add(tlv)
                   f.Show()
                   tlv.ListViewItemSorter = New ListViewItemComparer(1, SortOrder.Descending)
                   Assert.Equal({"c", "a", "b"}, tlv.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
                   ' A comparer made without arguments is expected to sort ascending by column 0,
                   ' giving a, b, c back.
                   tlv.ListViewItemSorter = New ListViewItemComparer()
                   Assert.Equal({"a", "b", "c"}, tlv.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))

                   ' The renderer is expected to give a color table whose MenuItemSelected is the
                   ' given color, while entries such as MenuBorder keep the default table's
                   ' values.
                   Dim ms As New MenuStrip With {.Renderer = New CMSMouseOverColorRenderer(Color.LightGray)}
                   Dim table As ProfessionalColorTable = CType(ms.Renderer, ToolStripProfessionalRenderer).ColorTable
                   Assert.Equal(Color.LightGray, table.MenuItemSelected)
                   Assert.Equal(New ProfessionalColorTable().MenuBorder, table.MenuBorder)
               End Sub)
    End Sub

    <Fact>
    Public Sub B12_ComparerKindsOfValueAndOrders()
        UI.Run(Sub()
                   Dim asc As New ListViewItemComparer(1, SortOrder.Ascending), desc As New ListViewItemComparer(1, SortOrder.Descending)
                   ' Each case holds x's text and tag, y's text and tag, then the expected sign
                   ' when sorting ascending. For example, 9 against 10 is -1 as numbers, but 10
                   ' against 9a falls back to text, where "1" sorts before "9". BYNUM tags outrank
                   ' the shown text, SIZE tags do not, the later date sorts after, and 5 and 5.0
                   ' are equal as numbers.
                   Dim cases = {({"9", Nothing, "10", Nothing}, -1),            ' numbers, not text
                                ({"1 KB", "BYNUM1024", "9 B", "BYNUM9"}, 1),   ' the tag's number
                                ({"x", "SIZE9", "y", "SIZE1"}, -1),            ' another tag: the text
                                ({"2024-01-02", Nothing, "2023-12-31", Nothing}, 1),
                                ({"b", Nothing, "a", Nothing}, 1),
                                ({"10", Nothing, "9a", Nothing}, -1),          ' not both numbers: text
                                ({"5", Nothing, "5.0", Nothing}, 0)}
                   For Each c In cases
                       Dim x As ListViewItem = Item(c.Item1(0), c.Item1(1)), y As ListViewItem = Item(c.Item1(2), c.Item1(3))
                       Assert.True(c.Item2 = Math.Sign(asc.Compare(x, y)), String.Join(" ", c.Item1))
                       ' Descending must negate every ascending result, so 0 stays 0.
                       Assert.True(-c.Item2 = Math.Sign(desc.Compare(x, y)), String.Join(" ", c.Item1))
                   Next
                   ' SortOrder.None is expected to compare like ascending, with 1 before 2.
                   Assert.True(New ListViewItemComparer(1, SortOrder.None).Compare(Item("1"), Item("2")) < 0)
                   ' Column 5 does not exist on these items, and the comparer is expected to call
                   ' them equal rather than throw.
                   Assert.True(New ListViewItemComparer(5, SortOrder.Ascending).Compare(Item("2"), Item("1")) = 0)
               End Sub)
    End Sub

    Private Class Probe
        Inherits TListView
        Public Sub Send(ByVal msg As Integer, ByVal wParam As Integer)
            ' The message is built on the control's own Handle and goes straight to WndProc,
            ' skipping the message queue, so the events fire before Send returns.
            WndProc(Message.Create(Handle, msg, New IntPtr(wParam), IntPtr.Zero))
        End Sub
    End Class

    <Fact>
    Public Sub B12_ListViewScrollAndDoubleClickEvents()
        UI.Run(Sub()
                   ' seen records the events in the order they are raised, which the assertion
                   ' below depends on.
                   Dim f As New Form, p As New Probe, seen As New List(Of String)
                   AddHandler p.Scroll, Sub(s, e) seen.Add("scroll " & e.Type.ToString)
                   AddHandler p.DoubleClick, Sub(s, e) seen.Add("double")
                   f.Controls.Add(p)
                   f.Show()
                   p.Send(&H115, 1)       ' vertical, a line down
                   ' For WM_HSCROLL the low word is the scroll code (5, thumb track) and the high
                   ' word is the thumb position.
                   p.Send(&H114, &H50005) ' horizontal, thumb track
                   ' &H203 is WM_LBUTTONDBLCLK, which is expected to surface as the DoubleClick
                   ' event.
                   p.Send(&H203, 0)
                   Assert.Equal({"scroll SmallIncrement", "scroll ThumbTrack", "double"}, seen)
                   ' The throwing handler is added after the recording one, and the test passes
                   ' only if the next Send returns without an exception.
                   AddHandler p.Scroll, Sub(s, e) Throw New InvalidOperationException()
                   p.Send(&H115, 0)       ' a handler's failure stays inside
               End Sub)
    End Sub

    <Fact>
    Public Sub B12_ThreeStateTreePropagatesChecks()
        UI.Run(Sub()
                   Dim f As New Form, tv As New TTreeView
                   ' Root has children a and b, and a has a1 and a2, so changes can be traced two
                   ' levels down and back up.
                   Dim root As TreeNode = tv.Nodes.Add("root"), a As TreeNode = root.Nodes.Add("a"), b As TreeNode = root.Nodes.Add("b")
                   Dim a1 As TreeNode = a.Nodes.Add("a1"), a2 As TreeNode = a.Nodes.Add("a2")
                   f.Controls.Add(tv)
                   f.Show()
                   Dim all() As TreeNode = {root, a, b, a1, a2}
                   ' StateImageIndex is expected to be 0 when unchecked, 1 when checked and 2 when
                   ' partly checked, and every node starts at 0.
                   Assert.All(all, Sub(n) Assert.Equal(0, n.StateImageIndex))

                   root.Checked = True                       ' down the tree
                   Assert.All(all, Sub(n) Assert.True(n.Checked))
                   Assert.All(all, Sub(n) Assert.Equal(1, n.StateImageIndex))

                   a1.Checked = False                        ' up: a partly checked, and so root
                   ' a stays Checked while only partly checked. Just its StateImageIndex of 2
                   ' shows the mix, and root follows for the same reason.
                   Assert.Equal({False, True, True, True}, {a1.Checked, a.Checked, a2.Checked, root.Checked})
                   Assert.Equal({0, 2, 2}, {a1.StateImageIndex, a.StateImageIndex, root.StateImageIndex})

                   a1.Checked = True                         ' all of a's children again
                   Assert.True(a.Checked)
                   Assert.Equal({1, 1}, {a.StateImageIndex, root.StateImageIndex})
                   b.Checked = False                         ' root partly checked
                   Assert.Equal(2, root.StateImageIndex)
                   ' Unchecking a also clears a1 and a2. With b already clear, root has no checked
                   ' child left and drops to unchecked with index 0.
                   a.Checked = False                         ' none of root's
                   Assert.False(root.Checked)
                   Assert.Equal(0, root.StateImageIndex)
                   Assert.All({a1, a2}, Sub(n) Assert.False(n.Checked))
               End Sub)
    End Sub
End Class
