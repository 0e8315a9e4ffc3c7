Imports System.Configuration
Imports System.Data.SqlClient
Imports System.Threading

''' <summary>
''' Drives the hub's windows the way a user does. Every window runs on one long-lived STA thread
''' (the parts keep forms in module variables and reuse them); a timer on that thread runs the
''' test's steps one after another while the launcher's dialogs are open, answers message boxes
''' and notes their texts.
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

    ''' <summary>Closes every open window but the host, dialogs first.</summary>
    Public Sub CloseAll()
        Dim forms As New List(Of Form)
        For Each f As Form In Application.OpenForms
            forms.Add(f)
        Next
        forms.Reverse()
        For Each f As Form In forms
            If f Is Hub.MainForm Then Continue For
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

    ''' <summary>A key typed into a control: KeyDown, then KeyPress, as the keyboard raises them.</summary>
    Public Function Press(ByVal c As Control, ByVal key As Keys) As Boolean
        Dim flags As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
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
                Dim fb As Reflection.FieldInfo = f.GetType().GetField("buttons", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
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
        Dim fi As Reflection.FieldInfo = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        If fi IsNot Nothing Then Return CStr(fi.GetValue(f))
        Return f.Text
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

    Public Sub Exec(ByVal sql As String, ByVal ParamArray values() As Object)
        Using con As SqlConnection = Open()
            Dim cmd As New SqlCommand(sql, con)
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, If(values(i), DBNull.Value))
            Next
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Public Function Table(ByVal sql As String, ByVal ParamArray values() As Object) As DataTable
        Using con As SqlConnection = Open()
            Dim cmd As New SqlCommand(sql, con)
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, If(values(i), DBNull.Value))
            Next
            Dim dt As New DataTable
            Using rd As SqlDataReader = cmd.ExecuteReader()
                dt.Load(rd)
            End Using
            Return dt
        End Using
    End Function

    Public Function Scalar(ByVal sql As String, ByVal ParamArray values() As Object) As Object
        Using con As SqlConnection = Open()
            Dim cmd As New SqlCommand(sql, con)
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, If(values(i), DBNull.Value))
            Next
            Return cmd.ExecuteScalar()
        End Using
    End Function
End Module
