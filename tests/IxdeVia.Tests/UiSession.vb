Imports System.Reflection
Imports System.Threading

''' <summary>
''' Plays the user at the screen: runs a hub-like MDI window on its own STA thread, starts a job
''' of the reservation module in it, and lets the test script read and press what is on screen
''' from the test thread. Message boxes are answered from a queue of expected answers; every box
''' shown is kept in Messages (its text), so a test can see what the user would have seen.
''' </summary>
Public Class UiSession

    Public Mdi As Form
    Public ReadOnly Messages As New List(Of String)
    Private ReadOnly answers As New Queue(Of String)
    Private ReadOnly ready As New ManualResetEventSlim(False)
    Private uiFailure As Exception
    Private closing As Boolean
    Private closeTicks As Integer
    Private finished As Boolean

    ''' <summary>The next message box is answered with this button (OK, Yes, No, Cancel).</summary>
    Public Sub Answer(ByVal ParamArray buttons() As String)
        SyncLock answers
            For Each b As String In buttons
                answers.Enqueue(b)
            Next
        End SyncLock
    End Sub

    ''' <summary>
    ''' Opens the hub window on a new STA thread, calls start in it and runs script from the test
    ''' thread. Afterwards every window the thread opened is closed and disposed and the thread is
    ''' joined, so nothing of this session is left when the next test starts.
    ''' </summary>
    Public Shared Sub Run(ByVal start As Action(Of Form), ByVal script As Action(Of UiSession))
        Dim s As New UiSession
        Dim ui As New Thread(Sub() s.UiThread(start))
        ui.SetApartmentState(ApartmentState.STA)
        ui.IsBackground = True
        ui.Start()
        Dim scriptFailure As Exception = Nothing
        Try
            If Not s.ready.Wait(TimeSpan.FromSeconds(30)) Then Throw New TimeoutException("the window did not open")
            If s.uiFailure Is Nothing Then script(s)
        Catch ex As Exception
            scriptFailure = ex
        End Try
        s.closing = True
        If Not ui.Join(TimeSpan.FromSeconds(60)) Then
            Dim open As String = String.Join(", ", Application.OpenForms.Cast(Of Form)().Select(Function(f) f.GetType().Name))
            ui.Abort()
            ui.Join(TimeSpan.FromSeconds(10))
            Throw New TimeoutException("the window thread did not end; open: " & open & " | messages shown: " & String.Join(" / ", s.Messages), scriptFailure)
        End If
        If s.uiFailure IsNot Nothing Then Throw New Exception("the screen failed | messages shown: " & String.Join(" / ", s.Messages), s.uiFailure)
        If scriptFailure IsNot Nothing Then
            Throw New Exception(scriptFailure.Message & " | messages shown: " & String.Join(" / ", s.Messages), scriptFailure)
        End If
    End Sub

    ''' <summary>
    ''' The screen's thread: the hub window and a message loop that runs until the closing is done
    ''' (its own loop, so its end does not hang on a quit message that the windowing layer may lose).
    ''' </summary>
    Private Sub UiThread(ByVal start As Action(Of Form))
        Dim onError As ThreadExceptionEventHandler = Sub(sender, e)
                                                         If uiFailure Is Nothing Then uiFailure = e.Exception
                                                         closing = True
                                                     End Sub
        AddHandler Application.ThreadException, onError
        Dim watcher As New System.Windows.Forms.Timer With {.Interval = 100}
        Try
            Mdi = New Form With {.IsMdiContainer = True, .Text = "Hub", .Size = New Size(1270, 990), .StartPosition = FormStartPosition.Manual, .Location = New Point(0, 0)}
            AddHandler watcher.Tick, Sub()
                                         AnswerBoxes()
                                         If closing Then CloseStep()
                                     End Sub
            AddHandler Mdi.Shown, Sub()
                                      watcher.Start()
                                      ready.Set()
                                      Mdi.BeginInvoke(Sub() start(Mdi))
                                  End Sub
            Mdi.Show()
            Do Until finished
                Application.DoEvents()
                Thread.Sleep(10)
            Loop
        Catch ex As Exception
            If uiFailure Is Nothing Then uiFailure = ex
        Finally
            watcher.Dispose()
            For Each f As Form In ThreadForms()
                f.Dispose()
            Next
            If Mdi IsNot Nothing Then Mdi.Dispose()
            RemoveHandler Application.ThreadException, onError
            ready.Set()
        End Try
    End Sub

    ''' <summary>The windows of this session's thread that are not yet disposed.</summary>
    Private Function ThreadForms() As List(Of Form)
        Return Application.OpenForms.Cast(Of Form)().Where(Function(f) Not f.IsDisposed AndAlso (f Is Mdi OrElse Not f.InvokeRequired)).ToList()
    End Function

    ''' <summary>
    ''' One step of the closing, on each watcher tick once the script is over: the top dialog is
    ''' closed first (it runs its own loop), then the other windows and the hub, which ends the
    ''' thread's loop. A window that will not close is disposed.
    ''' </summary>
    Private Sub CloseStep()
        closeTicks += 1
        If closeTicks = 1 Then
            SyncLock answers
                answers.Clear()
            End SyncLock
        End If
        Dim open As List(Of Form) = ThreadForms().Where(Function(f) f IsNot Mdi).ToList()
        Dim dialogs As List(Of Form) = open.Where(Function(f) f.Modal AndAlso f.Visible).ToList()
        If dialogs.Count > 0 Then
            Dim top As Form = dialogs.Last()
            If closeTicks > 30 Then top.Dispose() Else top.Close()
            Return
        End If
        For Each f As Form In open
            If closeTicks > 30 Then f.Dispose() Else f.Close()
        Next
        If Not Mdi.IsDisposed Then Mdi.Close()
        finished = (open.Count = 0 AndAlso Mdi.IsDisposed) OrElse closeTicks > 40
    End Sub

    ''' <summary>Finds open message boxes (the vendor's frmCYMessage or a plain MsgBox) and answers them.</summary>
    Private Sub AnswerBoxes()
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            Dim kind As String = f.GetType().Name
            If Not f.Visible OrElse (kind <> "frmCYMessage" AndAlso kind <> "MessageBoxForm") Then Continue For
            If f.Tag IsNot Nothing AndAlso f.Tag.Equals("answered") Then Continue For
            Messages.Add(BoxText(f))
            Dim wanted As String = "OK"
            SyncLock answers
                If answers.Count > 0 Then wanted = answers.Dequeue()
            End SyncLock
            Dim pressed As Boolean = False
            For Each b As Button In AllButtons(f)
                If String.Equals(b.Text.Replace("&", ""), wanted, StringComparison.OrdinalIgnoreCase) OrElse b.Name = "btn" & wanted Then
                    f.Tag = "answered"
                    b.PerformClick()
                    pressed = True
                    Exit For
                End If
            Next
            If Not pressed Then
                f.Tag = "answered"
                f.Close()
            End If
        Next
    End Sub

    Private Shared Function BoxText(ByVal f As Form) As String
        Dim lbl As Control() = f.Controls.Find("lblText", True)
        If lbl.Length > 0 Then Return lbl(0).Text
        For Each fi As FieldInfo In f.GetType().GetFields(BindingFlags.NonPublic Or BindingFlags.Instance)
            If fi.FieldType Is GetType(String) AndAlso fi.Name.ToLower().Contains("text") Then
                Dim v As Object = fi.GetValue(f)
                If v IsNot Nothing Then Return CStr(v)
            End If
        Next
        Return f.Text
    End Function

    Private Shared Function AllButtons(ByVal parent As Control) As List(Of Button)
        Dim list As New List(Of Button)
        For Each c As Control In parent.Controls
            If TypeOf c Is Button Then list.Add(CType(c, Button))
            list.AddRange(AllButtons(c))
        Next
        Return list
    End Function

    ''' <summary>Runs f on the screen's thread and returns its result.</summary>
    Public Function OnUi(Of T)(ByVal f As Func(Of T)) As T
        Return CType(Await(Mdi.BeginInvoke(f)), T)
    End Function

    Public Sub OnUi(ByVal a As Action)
        Await(Mdi.BeginInvoke(a))
    End Sub

    ''' <summary>Waits for a call on the screen's thread; a thread that takes no call fails the step instead of hanging the run.</summary>
    Private Function Await(ByVal pending As IAsyncResult) As Object
        If Not pending.AsyncWaitHandle.WaitOne(TimeSpan.FromSeconds(60)) Then Throw New TimeoutException("the screen did not answer")
        Return Mdi.EndInvoke(pending)
    End Function

    ''' <summary>Starts a on the screen's thread without waiting (for steps that open a dialog).</summary>
    Public Sub Post(ByVal a As Action)
        Mdi.BeginInvoke(a)
    End Sub

    ''' <summary>Waits until cond (run on the screen's thread) holds.</summary>
    Public Sub WaitUntil(ByVal what As String, ByVal cond As Func(Of Boolean), Optional ByVal seconds As Integer = 30)
        Dim till As Date = Date.Now.AddSeconds(seconds)
        Do
            If OnUi(cond) Then Return
            If Date.Now > till Then Throw New TimeoutException("waited for " & what)
            Thread.Sleep(100)
        Loop
    End Sub

    ''' <summary>The open form of this class name, once it is visible.</summary>
    Public Function WaitForm(ByVal className As String, Optional ByVal seconds As Integer = 30) As Form
        Dim found As Form = Nothing
        WaitUntil(className & " to open", Function()
                                                 found = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.GetType().Name = className AndAlso f.Visible AndAlso Not f.IsDisposed AndAlso Not f.InvokeRequired)
                                                 Return found IsNot Nothing
                                             End Function, seconds)
        Return found
    End Function

    Public Function IsOpen(ByVal className As String) As Boolean
        Return OnUi(Function() Application.OpenForms.Cast(Of Form)().Any(Function(f) f.GetType().Name = className AndAlso f.Visible AndAlso Not f.IsDisposed AndAlso Not f.InvokeRequired))
    End Function

    ''' <summary>The row of the booking list's grid that holds the booking (Nothing when it is not listed).</summary>
    Public Shared Function RowOf(ByVal grid As Object, ByVal reservationID As Integer) As Object
        For i As Integer = 0 To grid.Rows.Count - 1
            If Val(grid.Rows(i).Cells(0).Value) = reservationID Then Return grid.Rows(i)
        Next
        Return Nothing
    End Function

    ''' <summary>Opens the list, right-clicks the booking and picks Amend; returns the editor.</summary>
    Public Function Amend(ByVal reservationID As Integer) As Form
        Dim list As Form = WaitForm("frmReservationGrid")
        Dim grid As Object = UiSession.Part(list, "ugMasterGrid")
        WaitUntil("the booking in the list", Function() RowOf(grid, reservationID) IsNot Nothing)
        OnUi(Sub() UiSession.ClickRow(grid, RowOf(grid, reservationID), MouseButtons.Right))
        Post(Sub() UiSession.Part(list, "ToolStripMenuItemAmend").PerformClick())
        Return WaitForm("frmReservationDetails")
    End Function

    ''' <summary>A control or component of the form by its field name (the designer's WithEvents name).</summary>
    Public Shared Function Part(ByVal frm As Form, ByVal name As String) As Object
        Const flags As BindingFlags = BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.IgnoreCase
        Dim t As Type = frm.GetType()
        Do While t IsNot Nothing
            Dim p As PropertyInfo = t.GetProperty(name, flags Or BindingFlags.DeclaredOnly)
            If p IsNot Nothing Then Return p.GetValue(frm, Nothing)
            Dim fi As FieldInfo = t.GetField("_" & name, flags Or BindingFlags.DeclaredOnly)
            If fi Is Nothing Then fi = t.GetField(name, flags Or BindingFlags.DeclaredOnly)
            If fi IsNot Nothing Then Return fi.GetValue(frm)
            t = t.BaseType
        Loop
        Throw New MissingMemberException(frm.GetType().Name, name)
    End Function

    ''' <summary>
    ''' A mouse click on a grid row (run on the screen's thread): the row becomes the active and
    ''' selected one, then the grid raises MouseDown and Click as the grid does for a real click.
    ''' </summary>
    Public Shared Sub ClickRow(ByVal grid As Object, ByVal row As Object, Optional ByVal button As MouseButtons = MouseButtons.Left)
        grid.ActiveRow = row
        row.Selected = True
        Const flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
        Dim t As Type = CObj(grid).GetType()
        t.GetMethod("OnMouseDown", flags).Invoke(grid, New Object() {New MouseEventArgs(button, 1, 10, 10, 0)})
        t.GetMethod("OnClick", flags).Invoke(grid, New Object() {EventArgs.Empty})
    End Sub

    ''' <summary>Raises an event of a control as the user's action does (e.g. "OnDoubleClick"), on the screen's thread.</summary>
    Public Shared Sub Raise(ByVal ctl As Object, ByVal raiser As String, ByVal e As EventArgs)
        CObj(ctl).GetType().GetMethod(raiser, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, New Type() {e.GetType()}, Nothing).Invoke(ctl, New Object() {e})
    End Sub

    ''' <summary>
    ''' A key pressed on the keyboard (run on the screen's thread): its key-down message and, for Enter,
    ''' its character message reach the control's window procedure, as Mono delivers them.
    ''' </summary>
    Public Shared Sub Key(ByVal ctl As Control, ByVal k As Keys)
        Dim proc As MethodInfo = ctl.GetType().GetMethod("WndProc", BindingFlags.Instance Or BindingFlags.NonPublic)
        proc.Invoke(ctl, New Object() {Message.Create(ctl.Handle, &H100, New IntPtr(k), IntPtr.Zero)})
        If k = Keys.Enter Then proc.Invoke(ctl, New Object() {Message.Create(ctl.Handle, &H102, New IntPtr(13), IntPtr.Zero)})
    End Sub

    ''' <summary>
    ''' Picks an item of a grid cell's drop-down list as a user does (run on the screen's thread):
    ''' the cell's editor opens and the item is chosen in its list, then the editor closes.
    ''' </summary>
    Public Shared Sub PickFromList(ByVal grid As Object, ByVal cell As Object, ByVal item As String)
        grid.ActiveCell = cell
        grid.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.EnterEditMode)
        Dim list As ComboBox = ListEditor(CType(grid, Control))
        list.SelectedIndex = list.FindStringExact(item)
        grid.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.ExitEditMode)
    End Sub

    ''' <summary>The list editor a grid shows for the cell being edited.</summary>
    Private Shared Function ListEditor(ByVal parent As Control) As ComboBox
        For Each c As Control In parent.Controls
            If TypeOf c Is ComboBox AndAlso c.Visible Then Return CType(c, ComboBox)
            Dim inner As ComboBox = ListEditor(c)
            If inner IsNot Nothing Then Return inner
        Next
        Return Nothing
    End Function

    ''' <summary>A double click on a grid row (run on the screen's thread): the row becomes active and selected, then DoubleClickRow.</summary>
    Public Shared Sub DoubleClickRow(ByVal grid As Object, ByVal row As Object)
        grid.ActiveRow = row
        row.Selected = True
        RaiseGridEvent(grid, "DoubleClickRow", row)
    End Sub

    ''' <summary>Raises a grid event with the event's own argument type made from arg, as the grid does.</summary>
    Private Shared Sub RaiseGridEvent(ByVal grid As Object, ByVal eventName As String, ByVal arg As Object)
        Dim handlers As [Delegate] = CType(CObj(grid).GetType().GetField(eventName, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(grid), [Delegate])
        If handlers IsNot Nothing Then handlers.DynamicInvoke(grid, Activator.CreateInstance(handlers.GetType().GetMethod("Invoke").GetParameters()(1).ParameterType, arg))
    End Sub

    ''' <summary>The names of the open windows, for a failure's message.</summary>
    Public Function OpenForms() As String
        Return OnUi(Function() String.Join(", ", Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Visible).Select(Function(f) f.GetType().Name)))
    End Function

End Class
