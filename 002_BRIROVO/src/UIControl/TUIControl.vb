' Windows Forms controls with extra behaviour. The first is a ToolStrip renderer whose color table
' changes only the highlighted menu item color. The second is a ListView sorter that compares one
' column numerically, as dates, or as text, with "BYNUM" tags able to supply a hidden numeric key.
' TListView turns scroll messages into a Scroll event and takes over double-click handling.
' TTreeView draws three-state check boxes as state images and keeps parent and child states in
' step. It uses the IgnoreClickAction counter so that Checked changes made by its own propagation
' do not start propagation again.
Imports System.ComponentModel
Imports System.Windows.Forms.VisualStyles
Namespace UIControl
    '''<project> 
    '''context menu renderer that paints the selected menu item with a custom mouse-over color 
    '''</project> 
    Public Class CMSMouseOverColorRenderer
        Inherits ToolStripProfessionalRenderer
        Public Sub New(ByVal mouseOverColor As System.Drawing.Color)
            ' The base renderer takes every color from this table, so only what CMSMouseOverColor
            ' overrides differs from the professional defaults.
            MyBase.New(New CMSMouseOverColor(mouseOverColor))
        End Sub
        Private Class CMSMouseOverColor
            Inherits ProfessionalColorTable
            Dim _mouseOverColor As System.Drawing.Color

            Public Sub New(ByVal mouseOverColor As Color)
                _mouseOverColor = mouseOverColor
            End Sub


            ''' <summary>
            ''' Only the selected-item color is replaced; pressed, border and gradient colors keep
            ''' their defaults.
            ''' </summary>
            Public Overrides ReadOnly Property MenuItemSelected() As System.Drawing.Color
                Get
                    Return _mouseOverColor
                End Get
            End Property
        End Class


    End Class

    '''<project> 
    '''compare 2 listViewItem with sorting order 
    '''</project> 
    Public Class ListViewItemComparer
        Implements IComparer


        ''' <summary>
        ''' Index into SubItems, where 0 is the item's own text.
        ''' </summary>
        Private _col As Integer
        Private _order As SortOrder

        ''' <summary>
        ''' Without arguments, items sort by their first column in ascending order.
        ''' </summary>
        Public Sub New()
            _col = 0
            _order = SortOrder.Ascending
        End Sub

        Public Sub New(ByVal column As Integer, ByVal order As SortOrder)
            _col = column
            _order = order
        End Sub


        '/ <summary>
        '/ compare X and Y
        '/ the value of tag to show the column data type, usually BYNUMxxxx
        '/ using tag property to set the data type and check the tag first
        '/ </summary>
        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare

            On Error Resume Next
            Dim result As Integer

            Dim x_str As String = String.Empty
            Dim y_str As String = String.Empty

            Dim lvx As ListViewItem = DirectCast(x, ListViewItem)
            Dim lvy As ListViewItem = DirectCast(y, ListViewItem)

            Dim x_type As String = String.Empty
            Dim y_type As String = String.Empty

            x_str = lvx.SubItems(_col).Text
            y_str = lvy.SubItems(_col).Text


            If lvx.SubItems(_col).Tag IsNot Nothing Then
                x_type = lvx.SubItems(_col).Tag.ToString

                ' A tag such as "BYNUM1024" replaces the shown text with "1024", so a column can
                ' display formatted text yet sort by a hidden number.
                If x_type Like "BYNUM*" Then
                    x_str = x_type.Replace("BYNUM", "")
                End If
            End If

            If lvy.SubItems(_col).Tag IsNot Nothing Then
                y_type = lvy.SubItems(_col).Tag.ToString

                If y_type Like "BYNUM*" Then
                    y_str = y_type.Replace("BYNUM", "")
                End If
            End If

            ' Numbers compare as Decimal, so "9" sorts before "10", where the text fallback would
            ' put "10" first; a numeric value paired with a non-numeric one falls through to the
            ' date or text test.
            If IsNumeric(x_str) And IsNumeric(y_str) Then
                result = CDec(x_str).CompareTo(CDec(y_str))
            ElseIf IsDate(x_str) And IsDate(y_str) Then
                result = Date.Parse(x_str).CompareTo(Date.Parse(y_str))
            Else
                ' The fallback is String.Compare, which is culture-aware and case-sensitive.
                result = String.Compare(x_str, y_str)
            End If

            ' Negating gives descending order; any other SortOrder, including None, sorts
            ' ascending.
            If _order = SortOrder.Descending Then result *= -1

            Return result

        End Function
    End Class
    Public Class TListView
        Inherits ListView

        ''' <summary>
        ''' Win32 message identifiers matched in WndProc.
        ''' </summary>
        Private Const WM_LBUTTONDBLCLK As Integer = &H203       'mouse doubleclick
        Private Const WM_HSCROLL As Integer = &H114     'scroll horizontal
        Private Const WM_VSCROLL As Integer = &H115     'scroll vertical

        '/ <summary>
        '/  Occurs when the scroll box has been moved
        '/ </summary>
        Public Shadows Event Scroll(ByVal sender As Object, ByVal e As ScrollEventArgs)

        '/ <summary>
        '/  Raises the Scroll event
        '/ </summary>
        Protected Sub OnScroll(ByVal e As ScrollEventArgs)
            On Error Resume Next
            RaiseEvent Scroll(Me, e)
        End Sub

        Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
            On Error Resume Next
            Select Case m.Msg
                ' The low word of WParam carries the scroll request code, passed as the
                ' ScrollEventType with a new value of 0; the message still reaches the base class
                ' afterwards, so the list still scrolls.
                Case WM_HSCROLL, WM_VSCROLL
                    OnScroll(New ScrollEventArgs(
                        m.WParam.ToInt32 And &HFFFF, 0))
                ' Return skips MyBase.WndProc, so the native double-click handling never runs and
                ' only the DoubleClick event is raised.
                Case WM_LBUTTONDBLCLK
                    OnDoubleClick(EventArgs.Empty)
                    Return
            End Select
            MyBase.WndProc(m)
        End Sub

        Public Sub New()
            On Error Resume Next
            ' Double buffering paints off screen, so redraws during scrolling and updates flicker
            ' less.
            Me.SetStyle(ControlStyles.DoubleBuffer Or
                        ControlStyles.AllPaintingInWmPaint Or
                        ControlStyles.OptimizedDoubleBuffer, True)
            Me.UpdateStyles()
        End Sub
    End Class

    '''<project> 
    '''a treeview that controls its nodes to implement 3-states check boxes 
    '''</project> 
    Public Class TTreeView
        Inherits TreeView

        ''' <summary>
        ''' Values 0 to 2 double as indexes into StateImageList in the order New builds it; -1 is
        ''' the StateImageIndex of a node that has no state image yet.
        ''' </summary>
        Enum CheckedState
            UnInitialised = -1
            UnChecked = 0
            Checked = 1
            Mixed = 2
        End Enum

        ''' <summary>
        ''' While above zero, OnAfterCheck skips its propagation, so Checked values set by this
        ''' class do not cascade again; a counter rather than a flag lets these guards nest.
        ''' </summary>
        Private IgnoreClickAction As Integer = 0

        Public Sub New()
            StateImageList = New ImageList

            ' Looping from UnChecked to Mixed puts each image at the index equal to its enum
            ' value.
            For imageIndex As Integer = CheckedState.UnChecked To CheckedState.Mixed
                Dim b As New Bitmap(16, 16)
                Dim g As Graphics = Graphics.FromImage(b)

                Select Case imageIndex

                    Case CheckedState.UnChecked
                        CheckBoxRenderer.DrawCheckBox(g, New Point(0, 1), CheckBoxState.UncheckedNormal)
                    Case CheckedState.Checked
                        CheckBoxRenderer.DrawCheckBox(g, New Point(0, 1), CheckBoxState.CheckedNormal)
                    Case CheckedState.Mixed
                        CheckBoxRenderer.DrawCheckBox(g, New Point(0, 1), CheckBoxState.MixedNormal)

                End Select
                g.Dispose()

                StateImageList.Images.Add(b)
            Next

        End Sub
        Protected Overrides Sub OnCreateControl()
            MyBase.OnCreateControl()

            ' With native check boxes off, the state images act as the check boxes; every node
            ' still at -1 then gets the unchecked image.
            CheckBoxes = False
            IgnoreClickAction += 1
            UpdateChildState(Me.Nodes, CheckedState.UnChecked, False, True)
            IgnoreClickAction -= 1


        End Sub
        Protected Overrides Sub OnAfterCheck(ByVal e As TreeViewEventArgs)

            MyBase.OnAfterCheck(e)

            If IgnoreClickAction <= 0 Then
                IgnoreClickAction += 1
                ' The image follows the new Checked value; the whole subtree then takes the same
                ' state and the ancestors are recomputed.
                e.Node.StateImageIndex = If(e.Node.Checked, CheckedState.Checked, CheckedState.UnChecked)

                UpdateChildState(e.Node.Nodes, e.Node.StateImageIndex, e.Node.Checked, False)

                UpdateParentState(e.Node.Parent)

                IgnoreClickAction -= 1
            End If

        End Sub

        Protected Overrides Sub OnAfterExpand(ByVal e As TreeViewEventArgs)
            MyBase.OnAfterExpand(e)

            IgnoreClickAction += 1

            ' Children added with StateImageIndex -1 take the expanded node's image and Checked
            ' value; a Mixed parent gives them the Mixed image too.
            UpdateChildState(e.Node.Nodes, e.Node.StateImageIndex, e.Node.Checked, True)

            IgnoreClickAction -= 1
        End Sub

        Protected Sub UpdateChildState(ByVal Nodes As TreeNodeCollection, ByVal StateImageIndex As Integer, ByVal Checked As Boolean, ByVal ChangeUninitialisedNodesOnly As Boolean)
            For Each tn As TreeNode In Nodes
                ' Recursion happens only inside this If, so when only uninitialised nodes are
                ' changed, a node that already has a state keeps it together with its whole
                ' subtree.
                If Not ChangeUninitialisedNodesOnly OrElse tn.StateImageIndex = CheckedState.UnInitialised Then
                    tn.StateImageIndex = StateImageIndex
                    tn.Checked = Checked


                    If tn.Nodes.Count > 0 Then
                        UpdateChildState(tn.Nodes, StateImageIndex, Checked, ChangeUninitialisedNodesOnly)

                    End If
                End If

            Next

        End Sub

        ''' <summary>
        ''' Counts only direct children's Checked values; a child showing the mixed image makes the
        ''' node mixed too. Climbing stops at the first ancestor whose image index did not change.
        ''' </summary>
        Protected Sub UpdateParentState(ByVal tn As TreeNode)
            Dim oldStateImageIndex As Integer
            Dim numChecked As Integer

            If tn IsNot Nothing Then
                oldStateImageIndex = tn.StateImageIndex

                For Each childTreeNode As TreeNode In tn.Nodes
                    If childTreeNode.Checked Then
                        numChecked += 1
                    End If
                    If childTreeNode.StateImageIndex = CheckedState.Mixed Then numChecked = -1 : Exit For
                Next

                ' The first true case wins, so a node with no children counts 0 and becomes
                ' unchecked, and -1 never equals Count and falls to Mixed; for example, 2 of 3
                ' checked gives Mixed and 3 of 3 gives Checked.
                Select Case True

                    'all child are unchecked
                    Case numChecked = 0
                        tn.Checked = False
                        tn.StateImageIndex = CheckedState.UnChecked

                        'all child are checked
                    Case numChecked = tn.Nodes.Count
                        tn.Checked = True
                        tn.StateImageIndex = CheckedState.Checked

                        'some childs are checked
                    Case Else
                        ' A mixed node keeps its previous Checked value.
                        tn.StateImageIndex = CheckedState.Mixed

                End Select


                If oldStateImageIndex <> tn.StateImageIndex Then
                    UpdateParentState(tn.Parent)

                End If

            End If

        End Sub


        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            MyBase.OnKeyDown(e)

            ' Space toggles the selected node in the same way as a click on its state image.
            If e.KeyCode = Keys.Space AndAlso Me.SelectedNode IsNot Nothing Then
                Me.SelectedNode.Checked = Not Me.SelectedNode.Checked
            End If
        End Sub

        Protected Overrides Sub OnNodeMouseClick(ByVal e As TreeNodeMouseClickEventArgs)
            MyBase.OnNodeMouseClick(e)

            Dim tvhti As TreeViewHitTestInfo = Me.HitTest(e.X, e.Y)

            ' Only clicks that land on the state image toggle the node; clicks on the label or the
            ' indent just select it.
            If tvhti IsNot Nothing AndAlso tvhti.Location = TreeViewHitTestLocations.StateImage Then
                e.Node.Checked = Not e.Node.Checked

            End If
        End Sub


    End Class
End Namespace
