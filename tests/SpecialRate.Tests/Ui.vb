Imports System.Configuration
Imports System.Data.SqlClient
Imports System.Threading
Imports Infragistics.Win.UltraWinGrid

''' <summary>
''' Runs the hub stand-in (an MDI parent form) on its own STA thread. While it runs, a timer answers
''' the message boxes the screens raise (noting their texts) and posts each step once, when the form
''' it names is shown (modal dialogs included). When the body returns, a step fails or the time runs
''' out, every window of the thread is closed (prompts answered No) and the thread is joined, so
''' nothing of one test is left for the next.
''' </summary>
Public Class Ui
    Private ReadOnly steps As New List(Of KeyValuePair(Of String, Action(Of Form)))
    Private ReadOnly started As New HashSet(Of Integer)
    Public ReadOnly Messages As New List(Of String)
    Public Answer As String = "Yes"
    Private failure As Exception
    Private stopping As Boolean

    ''' <summary>When a visible form named formName appears, runs action on it (once per step).</summary>
    Public Sub OnForm(ByVal formName As String, ByVal action As Action(Of Form))
        SyncLock steps
            steps.Add(New KeyValuePair(Of String, Action(Of Form))(formName, action))
        End SyncLock
    End Sub

    Public Sub Run(ByVal body As Action(Of Form), Optional ByVal seconds As Integer = 120)
        Dim worker As New Thread(
            Sub()
                Try
                    Dim hub As New Form With {.IsMdiContainer = True, .Text = "Hub", .Size = New Size(1100, 800)}
                    Dim timer As New System.Windows.Forms.Timer With {.Interval = 150}
                    AddHandler timer.Tick, Sub()
                                               Try
                                                   Tick(hub)
                                               Catch ex As Exception
                                                   If failure Is Nothing Then failure = ex
                                               End Try
                                           End Sub
                    AddHandler hub.Shown,
                        Sub()
                            timer.Start() ' not before Application.Run: Mono may drop a timer started on a thread that has no window yet
                            Try
                                body(hub)
                                WaitFor(Function() False, 1)
                            Catch ex As Exception
                                If failure Is Nothing Then failure = ex
                            Finally
                                stopping = True
                                If Not WaitFor(Function() Windows(hub).Count = 0, 30) AndAlso failure Is Nothing Then
                                    failure = New Exception("windows left open: " & String.Join(", ", Windows(hub).Select(Function(w) w.Name)))
                                End If
                                timer.Stop()
                                hub.Close()
                            End Try
                        End Sub
                    Application.Run(hub)
                    timer.Dispose()
                Catch ex As Exception
                    If failure Is Nothing Then failure = ex
                End Try
            End Sub)
        worker.IsBackground = True
        worker.SetApartmentState(ApartmentState.STA)
        worker.Start()
        If Not worker.Join(TimeSpan.FromSeconds(seconds)) Then
            stopping = True ' the timer closes the windows the body waits on
            Dim joined As Boolean = worker.Join(TimeSpan.FromSeconds(60))
            Throw New TimeoutException("the screens did not close" & If(joined, "", " (the window thread is still running)") & "; messages: " & String.Join(" | ", Messages))
        End If
        If failure IsNot Nothing Then Throw New Exception("screen failed; messages: " & String.Join(" | ", Messages), failure)
    End Sub

    ''' <summary>The visible windows of this thread but the hub, in the order they were opened.</summary>
    Private Shared Function Windows(ByVal hub As Form) As List(Of Form)
        Dim forms As New List(Of Form)
        For Each f As Form In Application.OpenForms
            If f IsNot hub AndAlso Not f.IsDisposed AndAlso f.Visible AndAlso Not f.InvokeRequired Then forms.Add(f)
        Next
        Return forms
    End Function

    Private Sub Tick(ByVal hub As Form)
        If failure IsNot Nothing Then stopping = True
        Dim forms As List(Of Form) = Windows(hub)
        For Each f As Form In forms
            If f.IsDisposed OrElse Not f.Visible Then Continue For
            If f.Name = "frmCYMessage" OrElse f.Name = "frmException" OrElse f.GetType().Name.Contains("MessageBox") Then
                Messages.Add(Texts(f).Trim())
                Dim target As Control() = f.Controls.Find("btn" & If(stopping, "No", Answer), True)
                If target.Length = 0 AndAlso stopping Then target = f.Controls.Find("btnOK", True)
                If target.Length = 1 Then
                    CType(target(0), Button).PerformClick()
                Else
                    Later(f)
                End If
                Exit Sub
            End If
        Next
        If stopping Then
            ' the last window opened first: a dialog ends its loop before its owner closes
            If forms.Count > 0 Then Later(forms(forms.Count - 1))
            Exit Sub
        End If
        For Each f As Form In forms
            SyncLock steps
                For i As Integer = 0 To steps.Count - 1
                    If steps(i).Key = f.Name AndAlso Not started.Contains(i) Then
                        started.Add(i)
                        ' posted, not run here: a step that opens a modal dialog must not hold up the ticks
                        Dim action As Action(Of Form) = steps(i).Value
                        Dim target As Form = f
                        f.BeginInvoke(New MethodInvoker(Sub() RunStep(action, target)))
                        Exit For
                    End If
                Next
            End SyncLock
        Next
    End Sub

    ''' <summary>
    ''' Closes the form once this tick has returned: Mono fires no tick while one runs, so a prompt
    ''' that the closing raises is answered by the next tick.
    ''' </summary>
    Private Shared Sub Later(ByVal f As Form)
        f.BeginInvoke(New MethodInvoker(Sub()
                                            If Not f.IsDisposed AndAlso f.Visible Then f.Close()
                                        End Sub))
    End Sub

    Private Sub RunStep(ByVal action As Action(Of Form), ByVal f As Form)
        Try
            action.Invoke(f)
        Catch ex As Exception
            If failure Is Nothing Then failure = ex
            stopping = True
        End Try
    End Sub

    ''' <summary>Waits (pumping messages) until the condition holds or the time runs out.</summary>
    Public Shared Function WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Integer = 20) As Boolean
        Dim limit As Date = Date.Now.AddSeconds(seconds)
        Do Until condition()
            If Date.Now > limit Then Return False
            Application.DoEvents()
            Thread.Sleep(20)
        Loop
        Return True
    End Function

    Private Shared Function Texts(ByVal c As Control) As String
        Dim s As String = ""
        For Each child As Control In c.Controls
            If TypeOf child Is Label OrElse TypeOf child Is TextBox Then s &= child.Text & " "
            s &= Texts(child)
        Next
        Return s
    End Function

    ''' <summary>Enters a value into a grid cell as a user does: activate the cell, edit it, leave it.</summary>
    Public Shared Sub Type(ByVal grid As UltraGrid, ByVal cell As UltraGridCell, ByVal text As String)
        grid.PerformAction(UltraGridAction.ExitEditMode)
        grid.ActiveCell = cell
        grid.PerformAction(UltraGridAction.EnterEditMode)
        cell.SelStart = 0
        cell.SelLength = cell.Text.Length
        cell.SelText = text
        grid.PerformAction(UltraGridAction.ExitEditMode)
    End Sub

    ''' <summary>Picks an item of a list cell as a user does: the cell's editor opens and the item is chosen in its list.</summary>
    Public Shared Sub Choose(ByVal grid As UltraGrid, ByVal cell As UltraGridCell, ByVal item As String)
        grid.PerformAction(UltraGridAction.ExitEditMode)
        grid.ActiveCell = cell
        grid.PerformAction(UltraGridAction.EnterEditMode)
        Dim list As ComboBox = Editor(Of ComboBox)(grid)
        list.SelectedIndex = list.FindStringExact(item)
        grid.PerformAction(UltraGridAction.ExitEditMode)
    End Sub

    ''' <summary>The grid's cell editor that is shown.</summary>
    Private Shared Function Editor(Of T As Control)(ByVal parent As Control) As T
        For Each c As Control In parent.Controls
            If TypeOf c Is T AndAlso c.Visible Then Return CType(c, T)
            Dim inner As T = Editor(Of T)(c)
            If inner IsNot Nothing Then Return inner
        Next
        Return Nothing
    End Function

    ''' <summary>A key pressed on the grid (its KeyDown, as the cell editor passes it on).</summary>
    Public Shared Sub Press(ByVal grid As UltraGrid, ByVal key As Keys)
        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(grid, New Object() {New KeyEventArgs(key)})
    End Sub

    ''' <summary>
    ''' Keys pressed on the keyboard: each key's key-down message (then a digit's character message)
    ''' goes to the control that has the focus, through its preprocessing and window procedure, as
    ''' Mono's message loop delivers them.
    ''' </summary>
    Public Shared Sub KeyIn(ByVal form As Control, ByVal ParamArray pressed() As Keys)
        Dim proc As Reflection.MethodInfo = GetType(Control).GetMethod("WndProc", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        For Each k As Keys In pressed
            Dim c As Control = form
            Do While Not c.Focused
                c = c.Controls.Cast(Of Control).First(Function(x) x.ContainsFocus)
            Loop
            Dim m As Message = Message.Create(c.Handle, &H100, New IntPtr(k), IntPtr.Zero)
            If Not c.PreProcessMessage(m) Then proc.Invoke(c, New Object() {m})
            If k >= Keys.D0 AndAlso k <= Keys.D9 Then proc.Invoke(c, New Object() {Message.Create(c.Handle, &H102, New IntPtr(AscW("0"c) + k - Keys.D0), IntPtr.Zero)})
        Next
    End Sub

    ''' <summary>The rate sheet list the launcher opened in the hub.</summary>
    Public Shared Function Master(ByVal hub As Form) As Form
        If Not WaitFor(Function() hub.MdiChildren.Length > 0) Then Throw New Exception("no list window")
        WaitFor(Function() False, 1)
        Return hub.MdiChildren(0)
    End Function

    ''' <summary>Makes the row whose cell holds value the selected and active one (0: no row); False when none does.</summary>
    Public Shared Function Pick(ByVal grid As UltraGrid, ByVal cell As Integer, ByVal value As Integer) As Boolean
        Pick = False
        For Each row As UltraGridRow In grid.Rows
            row.Selected = (CInt(row.Cells(cell).Value) = value)
            If row.Selected Then grid.ActiveRow = row : Pick = True
        Next
    End Function

    Public Shared Function Find(Of T As Control)(ByVal form As Control, ByVal name As String) As T
        Return CType(form.Controls.Find(name, True)(0), T)
    End Function

    Public Shared Function Setting(ByVal part As String) As String
        For Each p As String In ConfigurationManager.AppSettings("conres").Split(";"c)
            If p.StartsWith(part & "=") Then Return p.Substring(part.Length + 1)
        Next
        Return ""
    End Function

    Public Shared Function Open() As SqlConnection
        Dim con As New SqlConnection("server=" & Setting("server") & ";database=" & Setting("database") & ";user id=" & Setting("user") & ";password=" & Setting("pwd"))
        con.Open()
        Return con
    End Function

    Public Shared Sub Exec(ByVal sql As String, ByVal ParamArray values() As Object)
        Using con As SqlConnection = Open(), cmd As New SqlCommand(sql, con)
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, If(values(i), DBNull.Value))
            Next
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Public Shared Function Scalar(ByVal sql As String, ByVal ParamArray values() As Object) As Object
        Using con As SqlConnection = Open(), cmd As New SqlCommand(sql, con)
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, If(values(i), DBNull.Value))
            Next
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ''' <summary>The launcher as the hub fills it (frmmain.TS_rates / TS_Specialoffer).</summary>
    Public Shared Function Launcher(ByVal mode As Integer) As SpecialRate.clsSpecialRate
        Dim obj As New SpecialRate.clsSpecialRate
        With obj
            .Reportpath = "rptRates.rpt"
            .Dsnlogin = Setting("user")
            .DsnPassword = Setting("pwd")
            .DsnServer = Setting("server")
            .DsnDatabase = Setting("database")
            .Server = Setting("server")
            .database = Setting("database")
            .userid = Setting("user")
            .password = Setting("pwd")
            .dtProcessDate = New Date(2030, 1, 1)
            .intCompanyID = 1
            .intUserID = 1
            .intFinancialID = 1
            .intinterfaceID = CShort(If(mode = 0, 1508, 1509))
            .strMsgBoxCaption = "Rates test"
            .intmode = mode
            .strProjectKey = "CALDANIX/VB/PROJ/002"
        End With
        Return obj
    End Function

    ''' <summary>Opens sheet id on the rates form as the search pane does (clsSpecialRate.edit()), for the user given.</summary>
    Public Shared Sub Edit(ByVal id As Integer, Optional ByVal user As Integer = 1)
        Dim sheet As SpecialRate.clsSpecialRate = Launcher(0)
        sheet.intUserID = user
        sheet.editMaster = id
        sheet.strType = "edit"
        sheet.edit()
    End Sub
End Class
