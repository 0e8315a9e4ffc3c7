Imports System.Configuration
Imports System.Data.SqlClient
Imports System.Threading
Imports System.Reflection

''' <summary>
''' Drives the parts' windows the way a user does. Every window runs on one long-lived STA thread
''' (the parts keep forms in module variables and reuse them); a timer on that thread runs the
''' test's steps one after another while the launcher's dialogs are open, answers message boxes
''' and notes their texts. Also compiled into the ReservationSystem, ElriTec, SolviVik,
''' FlightSchedule, EvraRix and ResortMaxLimit tests.
''' </summary>
Public Module Ui
    Private host As Control
    Private ReadOnly ready As New ManualResetEvent(False)
    Public Messages As New List(Of String)
    Private threadFailure As Exception

    Private Sub EnsureThread()
        If host IsNot Nothing Then Exit Sub
        Dim t As New Thread(Sub()
                                host = New Control()
                                Dim h As IntPtr = host.Handle
                                AddHandler Application.ThreadException, Sub(s, e) threadFailure = e.Exception
                                ready.Set()
                                Application.Run()
                            End Sub)
        t.SetApartmentState(ApartmentState.STA)
        t.IsBackground = True
        t.Start()
        ready.WaitOne()
    End Sub

    ''' <summary>
    ''' Calls start on the UI thread and runs each step on a timer until it returns True. Returns
    ''' when start has returned and every step is done; a step's exception, or the error window of
    ''' the parts' logger, fails the run.
    ''' </summary>
    Public Sub Run(ByVal start As Action, ByVal ParamArray steps() As Func(Of Boolean))
        EnsureThread()
        Messages = New List(Of String)
        threadFailure = Nothing
        Dim done As New ManualResetEvent(False)
        Dim failure As Exception = Nothing
        Dim startReturned As Boolean = False
        Dim idx As Integer = 0
        host.BeginInvoke(New Action(Sub()
                                        Dim timer As New System.Windows.Forms.Timer With {.Interval = 200}
                                        AddHandler timer.Tick, Sub()
                                                                   Try
                                                                       If threadFailure IsNot Nothing Then Throw New Exception("unhandled on the window thread", threadFailure)
                                                                       Dim errForm As Form = VisibleForm("frmException")
                                                                       If errForm Is Nothing Then errForm = EventLogBox()
                                                                       If errForm IsNot Nothing Then
                                                                           Throw New Exception("error window: " & Texts(errForm))
                                                                       End If
                                                                       If idx < steps.Length AndAlso steps(idx)() Then idx += 1
                                                                   Catch ex As Exception
                                                                       If failure Is Nothing Then failure = ex
                                                                       idx = steps.Length
                                                                       CloseAll()
                                                                   End Try
                                                                   If idx >= steps.Length AndAlso startReturned Then
                                                                       timer.Stop()
                                                                       timer.Dispose()
                                                                       done.Set()
                                                                   End If
                                                               End Sub
                                        timer.Start()
                                        Try
                                            start()
                                        Catch ex As Exception
                                            If failure Is Nothing Then failure = ex
                                        End Try
                                        startReturned = True
                                    End Sub))
        If Not done.WaitOne(TimeSpan.FromSeconds(90)) Then
            Dim open As String = CStr(host.Invoke(New Func(Of String)(AddressOf OpenWindows)))
            host.BeginInvoke(New Action(AddressOf CloseAll))
            Throw New TimeoutException("steps not finished (" & idx & " of " & steps.Length & " done); open: " & open & "; messages: " & String.Join(" | ", Messages))
        End If
        If failure IsNot Nothing Then Throw New Exception("run failed; messages: " & String.Join(" | ", Messages), failure)
    End Sub

    Private Function OpenWindows() As String
        Dim s As New List(Of String)
        For Each f As Form In Application.OpenForms
            If f.Visible Then s.Add(f.Name & " [" & If(f.GetType().Name = "MessageBoxForm", BoxText(f), Texts(f)) & "]")
        Next
        Return String.Join(", ", s)
    End Function

    ''' <summary>A window that stays open for all tests (CloseAll leaves it).</summary>
    Public KeepOpen As Form

    ''' <summary>Closes every open window but the host and KeepOpen, dialogs first.</summary>
    Public Sub CloseAll()
        Dim forms As New List(Of Form)
        For Each f As Form In Application.OpenForms
            forms.Add(f)
        Next
        forms.Reverse()
        For Each f As Form In forms
            If f Is KeepOpen Then Continue For
            Try
                If f.Visible Then f.Close()
            Catch
            End Try
        Next
    End Sub

    ''' <summary>The last shown visible window whose Name (or type name) is given.</summary>
    Public Function VisibleForm(ByVal name As String) As Form
        Dim found As Form = Nothing
        For Each f As Form In Application.OpenForms
            If f.Visible AndAlso (String.Equals(f.Name, name, StringComparison.OrdinalIgnoreCase) OrElse String.Equals(f.GetType().Name, name, StringComparison.OrdinalIgnoreCase)) Then found = f
        Next
        Return found
    End Function

    ''' <summary>The message box that the parts' logger shows before its error window.</summary>
    Private Function EventLogBox() As Form
        For Each f As Form In Application.OpenForms
            If f.Visible AndAlso f.Text.StartsWith("FI-ESEvent Log") Then Return f
        Next
        Return Nothing
    End Function

    Public Function Ctl(ByVal f As Form, ByVal name As String) As Control
        Dim found() As Control = f.Controls.Find(name, True)
        If found.Length = 0 Then Throw New Exception("no control " & name & " on " & f.Name)
        Return found(0)
    End Function

    ''' <summary>
    ''' Presses the button (OK, Yes, No, Cancel) of an open message box and notes its text. False
    ''' while no message box is open.
    ''' </summary>
    Public Function Answer(ByVal button As String) As Boolean
        Dim m As Form = VisibleForm("frmCYMessage")
        If m Is Nothing Then Return False
        Messages.Add(Texts(m))
        Click(Ctl(m, "btn" & button))
        Return True
    End Function

    ''' <summary>
    ''' Clicks a button once the current step has returned, so that a dialog the click opens runs
    ''' its own loop while the next steps go on.
    ''' </summary>
    Public Function Click(ByVal c As Control) As Boolean
        host.BeginInvoke(New Action(Sub() CType(c, Button).PerformClick()))
        Return True
    End Function

    ''' <summary>Runs the action once the current step has returned (a dialog it opens runs its own loop).</summary>
    Public Function Later(ByVal action As Action) As Boolean
        host.BeginInvoke(action)
        Return True
    End Function

    ''' <summary>
    ''' Raises a control's event through its On... method (OnClick, OnSelectionChangeCommitted, ...)
    ''' once the current step has returned, as the user's action does.
    ''' </summary>
    Public Function Raise(ByVal c As Control, ByVal method As String) As Boolean
        Dim m As MethodInfo = c.GetType().GetMethod(method, BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic, Nothing, New Type() {GetType(EventArgs)}, Nothing)
        host.BeginInvoke(New Action(Sub() m.Invoke(c, New Object() {EventArgs.Empty})))
        Return True
    End Function

    ''' <summary>Raises the grid's DoubleClickRow for the row once the current step has returned.</summary>
    Public Function DoubleClickRow(ByVal grid As Control, ByVal row As Object) As Boolean
        Dim t As Type = grid.GetType()
        Dim fld As FieldInfo = Nothing
        While fld Is Nothing AndAlso t IsNot Nothing
            fld = t.GetField("DoubleClickRow", BindingFlags.Instance Or BindingFlags.NonPublic)
            t = t.BaseType
        End While
        Dim argsType As Type = grid.GetType().Assembly.GetType("Infragistics.Win.UltraWinGrid.DoubleClickRowEventArgs")
        host.BeginInvoke(New Action(Sub() CType(fld.GetValue(grid), [Delegate]).DynamicInvoke(grid, Activator.CreateInstance(argsType, row))))
        Return True
    End Function

    ''' <summary>A key typed into a control: KeyDown, then KeyPress, as the keyboard raises them.</summary>
    Public Function Press(ByVal c As Control, ByVal key As Keys) As Boolean
        Dim flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
        host.BeginInvoke(New Action(Sub()
                                        GetType(Control).GetMethod("OnKeyDown", flags).Invoke(c, New Object() {New KeyEventArgs(key)})
                                        GetType(Control).GetMethod("OnKeyPress", flags).Invoke(c, New Object() {New KeyPressEventArgs(ChrW(key))})
                                    End Sub))
        Return True
    End Function

    ''' <summary>
    ''' Presses a button (by its text) of an open plain message box (MsgBox / MessageBox) and notes
    ''' its text. False while none is open.
    ''' </summary>
    Public Function AnswerBox(ByVal button As String) As Boolean
        For Each f As Form In Application.OpenForms
            If f.Visible AndAlso f.GetType().Name = "MessageBoxForm" Then
                Messages.Add(BoxText(f))
                Dim fb As FieldInfo = f.GetType().GetField("buttons", BindingFlags.NonPublic Or BindingFlags.Instance)
                Dim all As IEnumerable = If(fb IsNot Nothing, CType(fb.GetValue(f), IEnumerable), f.Controls)
                For Each b As Control In all
                    If TypeOf b Is Button AndAlso b.Text.Replace("&", "") = button Then
                        Click(b)
                        Return True
                    End If
                Next
                Throw New Exception("no button " & button & " on message box: " & BoxText(f))
            End If
        Next
        Return False
    End Function

    Private Function BoxText(ByVal f As Form) As String
        Dim fi As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        If fi IsNot Nothing Then Return CStr(fi.GetValue(f))
        Return f.Text
    End Function

    ''' <summary>Activates and selects the first grid row whose cell in the column holds the id; False when none does.</summary>
    Public Function PickRow(ByVal grid As Object, ByVal column As Integer, ByVal id As Integer) As Boolean
        For i As Integer = 0 To grid.Rows.Count - 1
            If CInt(grid.Rows(i).Cells(column).Value) = id Then
                grid.Rows(i).Activated = True
                grid.Rows(i).Selected = True
                Return True
            End If
        Next
        Return False
    End Function

    Public Function Texts(ByVal c As Control) As String
        Dim s As String = ""
        For Each child As Control In c.Controls
            If TypeOf child Is Label OrElse TypeOf child Is TextBox Then s &= child.Text & " "
            s &= Texts(child)
        Next
        Return s.Trim()
    End Function

    ' --- database ---

    ''' <summary>The conres setting (user=;database=;pwd=;server=) split into its four parts.</summary>
    Public Function Setting(ByVal key As String, ByVal part As String) As String
        For Each kv As String In ConfigurationManager.AppSettings("conres").Split(";"c)
            Dim i As Integer = kv.IndexOf("="c)
            If i > 0 AndAlso String.Equals(kv.Substring(0, i).Trim(), part, StringComparison.OrdinalIgnoreCase) Then Return kv.Substring(i + 1)
        Next
        Return ""
    End Function

    Public Function Open() As SqlConnection
        Dim con As New SqlConnection("server=" & Setting("conres", "server") & ";uid=" & Setting("conres", "user") & ";database=" & Setting("conres", "database") & ";pwd=" & Setting("conres", "pwd"))
        con.Open()
        Return con
    End Function

    Private Function Command(ByVal con As SqlConnection, ByVal sql As String, ByVal values() As Object) As SqlCommand
        Dim cmd As New SqlCommand(sql, con)
        For i As Integer = 0 To values.Length - 1
            cmd.Parameters.AddWithValue("@p" & i, If(values(i), DBNull.Value))
        Next
        Return cmd
    End Function

    Public Sub Exec(ByVal sql As String, ByVal ParamArray values() As Object)
        Using con As SqlConnection = Open()
            Command(con, sql, values).ExecuteNonQuery()
        End Using
    End Sub

    Public Function Table(ByVal sql As String, ByVal ParamArray values() As Object) As DataTable
        Using con As SqlConnection = Open()
            Dim dt As New DataTable
            Using rd As SqlDataReader = Command(con, sql, values).ExecuteReader()
                dt.Load(rd)
            End Using
            Return dt
        End Using
    End Function

    Public Function Scalar(ByVal sql As String, ByVal ParamArray values() As Object) As Object
        Using con As SqlConnection = Open()
            Return Command(con, sql, values).ExecuteScalar()
        End Using
    End Function

    ''' <summary>
    ''' The first row of a query, its values joined with "|" (dates as yyyy-MM-dd, numbers as written
    ''' invariantly, booleans as 0/1); Nothing when there is no row.
    ''' </summary>
    Public Function RowText(ByVal sql As String, ByVal ParamArray values() As Object) As String
        Using con As SqlConnection = Open()
            Using rd As SqlDataReader = Command(con, sql, values).ExecuteReader()
                If Not rd.Read() Then Return Nothing
                Dim parts As New List(Of String)
                For i As Integer = 0 To rd.FieldCount - 1
                    Dim v As Object = rd.GetValue(i)
                    If TypeOf v Is Date Then
                        parts.Add(CDate(v).ToString("yyyy-MM-dd"))
                    ElseIf TypeOf v Is Boolean Then
                        parts.Add(If(CBool(v), "1", "0"))
                    ElseIf TypeOf v Is IFormattable Then
                        parts.Add(CType(v, IFormattable).ToString(Nothing, Globalization.CultureInfo.InvariantCulture))
                    Else
                        parts.Add(Convert.ToString(v).Trim())
                    End If
                Next
                Return String.Join("|", parts)
            End Using
        End Using
    End Function
End Module
