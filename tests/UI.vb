Imports System.Collections.Concurrent
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs test bodies on one thread that lives as long as the run, as the program's forms, their
''' default instances and timers belong to the thread that made them.
''' </summary>
Public Module UI
    Private ReadOnly work As New BlockingCollection(Of Action)
    Private ReadOnly thread As Thread = StartThread()

    Private Function StartThread() As Thread
        Dim th As New Thread(Sub()
                                 For Each a As Action In work.GetConsumingEnumerable()
                                     a()
                                 Next
                             End Sub)
        th.IsBackground = True
        th.SetApartmentState(ApartmentState.STA)
        th.Start()
        Return th
    End Function

    Public Sub Run(ByVal body As Action)
        Dim failure As Exception = Nothing
        ' An error in an event handler is the test's failure, not a box that waits for an answer.
        Dim onError As ThreadExceptionEventHandler = Sub(sender, e) failure = e.Exception
        Using done As New ManualResetEventSlim
            work.Add(Sub()
                         Try
                             AddHandler Application.ThreadException, onError
                             body()
                         Catch ex As Exception
                             failure = ex
                         Finally
                             RemoveHandler Application.ThreadException, onError
                             For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                 f.Close()
                             Next
                             pending.Clear()
                             done.Set()
                         End Try
                     End Sub)
            ' A box that nobody answers would hold the thread: the test fails instead of waiting.
            If Not done.Wait(TimeSpan.FromSeconds(90)) Then Throw New TimeoutException("The test did not finish; a dialog may wait for an answer.")
        End Using
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    ''' <summary>Lets the message loop run for the given time.</summary>
    Public Sub Pump(ByVal ms As Integer)
        Dim until As Date = Now.AddMilliseconds(ms)
        Do While Now < until
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
    End Sub

    Private ReadOnly pending As New Queue(Of Action(Of Form))
    Private ReadOnly handled As New HashSet(Of Form)

    ''' <summary>
    ''' Runs act on the next form that opens: a dialog, or a message, input or file box, which are
    ''' forms here too. Acts queued together take the forms in the order they open; each has a
    ''' timer of its own, so an act may wait for a box that it opens itself.
    ''' </summary>
    Public Sub OnNextForm(ByVal act As Action(Of Form))
        If pending.Count = 0 Then handled.UnionWith(Application.OpenForms.Cast(Of Form))
        pending.Enqueue(act)
        Dim tm As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler tm.Tick, Sub()
                                If Not pending.Contains(act) Then tm.Stop() : Exit Sub
                                If pending.Peek() IsNot act Then Exit Sub
                                Dim f As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(o) Not handled.Contains(o) AndAlso o.Visible)
                                If f Is Nothing Then Exit Sub
                                tm.Stop()
                                handled.Add(f)
                                pending.Dequeue()
                                act(f)
                            End Sub
        tm.Start()
    End Sub

    ''' <summary>The messages of the boxes answered.</summary>
    Public ReadOnly Seen As New List(Of String)

    ''' <summary>
    ''' Answers the next message, input or file box: types text into its box, if given, and clicks
    ''' the button with this caption.
    ''' </summary>
    Public Sub Answer(ByVal button As String, Optional ByVal text As String = Nothing)
        OnNextForm(Sub(f)
                       Dim all As List(Of Control) = Flatten(f)
                       Dim msg As Reflection.FieldInfo = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                       Seen.Add(If(msg Is Nothing, String.Join(" ", all.OfType(Of Label).Select(Function(l) l.Text)), CStr(msg.GetValue(f))))
                       If text IsNot Nothing Then all.First(Function(c) TypeOf c Is TextBox OrElse TypeOf c Is ComboBox AndAlso CType(c, ComboBox).DropDownStyle = ComboBoxStyle.DropDown).Text = text
                       all.OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = button).PerformClick()
                   End Sub)
    End Sub

    ''' <summary>Raises a control's Click as a mouse click does (labels and pictures have no PerformClick).</summary>
    Public Sub Click(ByVal c As Control)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub

    Public Function Flatten(ByVal c As Control) As List(Of Control)
        Dim l As New List(Of Control)
        For Each ch As Control In c.Controls
            l.Add(ch)
            l.AddRange(Flatten(ch))
        Next
        Return l
    End Function
End Module
