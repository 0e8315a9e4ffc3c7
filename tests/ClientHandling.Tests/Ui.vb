Imports System.Data.SqlClient
Imports System.Reflection
Imports System.Threading

''' <summary>
''' Database and screen helpers for the client service, booking view and report tests (also compiled
''' into ViewClientHandling.Tests, viewReservation.Tests and ResReports.Tests). The database is reached
''' through the SQL Server stand-in that tests/run.sh starts; rows go in with parameters and come out
''' again after each test.
''' </summary>
Friend Module Ui

    Public Const CompanyId As Integer = 1
    Public Const ProjectKey As String = "CALDANIX/VB/PROJ/002"
    Public ReadOnly ProcessDate As Date = New Date(2026, 12, 14)

    ''' <summary>The stand-in's address: 127.0.0.1, or 127.0.0.1,TDS_PORT when another port is set.</summary>
    Public ReadOnly Property Server As String
        Get
            Dim port As String = Environment.GetEnvironmentVariable("TDS_PORT")
            If String.IsNullOrEmpty(port) OrElse port = "1433" Then Return "127.0.0.1"
            Return "127.0.0.1," & port
        End Get
    End Property

    Public Function Connect() As SqlConnection
        Dim con As New SqlConnection("Data Source=" & Server & ";Initial Catalog=reservation;User ID=sa;Password=sa")
        con.Open()
        Return con
    End Function

    Public Function Scalar(ByVal sql As String, ParamArray values() As Object) As Object
        Using con As SqlConnection = Connect(), cmd As New SqlCommand(sql, con)
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            Return cmd.ExecuteScalar()
        End Using
    End Function

    Public Function Table(ByVal sql As String, ParamArray values() As Object) As DataTable
        Using con As SqlConnection = Connect(), cmd As New SqlCommand(sql, con)
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            Dim dt As New DataTable
            Using da As New SqlDataAdapter(cmd)
                da.Fill(dt)
            End Using
            Return dt
        End Using
    End Function

    Public Sub Exec(ByVal sql As String, ParamArray values() As Object)
        Using con As SqlConnection = Connect(), cmd As New SqlCommand(sql, con)
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' One STA thread with a message loop runs every test's screens: the parts keep their forms in
    ''' shared fields, so those forms must stay on the thread that made them.
    ''' </summary>
    Private uiThread As Thread
    Private uiForm As Form

    Private Sub EnsureUiThread()
        If uiThread IsNot Nothing Then Exit Sub
        Dim ready As New ManualResetEvent(False)
        uiThread = New Thread(
            Sub()
                uiForm = New Form With {.ShowInTaskbar = False}
                Dim h As IntPtr = uiForm.Handle
                ready.Set()
                Application.Run()
            End Sub)
        uiThread.SetApartmentState(ApartmentState.STA)
        uiThread.IsBackground = True
        uiThread.Start()
        ready.WaitOne()
    End Sub

    ''' <summary>
    ''' Runs the body on the UI thread. Windows left open by an earlier test are closed first. While it
    ''' runs, a timer hands every visible form to the watcher (which may fill it and press its buttons)
    ''' and closes the message boxes and error windows that appear, noting their text. When answer is
    ''' given, it picks the button to press in a message box from the box's text (None: close the box).
    ''' Returns those texts.
    ''' </summary>
    Public Function RunUi(ByVal body As Action, ByVal watch As Action(Of Form), ByVal seconds As Integer, Optional ByVal answer As Func(Of String, DialogResult) = Nothing) As List(Of String)
        EnsureUiThread()
        Dim boxes As New List(Of String)
        Dim failure As Exception = Nothing
        Dim done As New ManualResetEvent(False)
        uiForm.BeginInvoke(New Action(
            Sub()
                For Each frm As Form In New List(Of Form)(Application.OpenForms.Cast(Of Form)())
                    If frm IsNot uiForm AndAlso Not frm.IsDisposed AndAlso frm.Visible Then frm.Close()
                Next
                Dim timer As New System.Windows.Forms.Timer With {.Interval = 150}
                Try
                    Dim busy As Boolean = False
                    AddHandler timer.Tick,
                        Sub()
                            If busy Then Exit Sub
                            busy = True
                            Try
                                For Each frm As Form In New List(Of Form)(Application.OpenForms.Cast(Of Form)())
                                    If frm.IsDisposed OrElse Not frm.Visible Then Continue For
                                    Dim asm As String = frm.GetType().Assembly.GetName().Name
                                    If asm.EndsWith("MessageBox") OrElse asm = "VelraLia" Then
                                        Dim text As String = AllText(frm)
                                        boxes.Add(frm.GetType().Name & ": " & text)
                                        Dim result As DialogResult = If(answer Is Nothing, DialogResult.None, answer(text))
                                        Dim button() As Control = frm.Controls.Find("btn" & result.ToString(), True)
                                        If result <> DialogResult.None AndAlso button.Length > 0 Then
                                            CType(button(0), Button).PerformClick()
                                        Else
                                            frm.Close()
                                        End If
                                    ElseIf watch IsNot Nothing Then
                                        watch(frm)
                                    End If
                                Next
                            Catch ex As Exception
                                If failure Is Nothing Then failure = ex
                                timer.Stop()
                                For Each frm As Form In New List(Of Form)(Application.OpenForms.Cast(Of Form)())
                                    If frm.Visible Then frm.Close()
                                Next
                            Finally
                                busy = False
                            End Try
                        End Sub
                    timer.Start()
                    body()
                Catch ex As Exception
                    If failure Is Nothing Then failure = ex
                Finally
                    timer.Stop()
                    timer.Dispose()
                    done.Set()
                End Try
            End Sub))
        If Not done.WaitOne(TimeSpan.FromSeconds(seconds)) Then Throw New TimeoutException("the screen did not finish; boxes: " & String.Join(" | ", boxes))
        If failure IsNot Nothing Then Throw New Exception("failed; boxes: " & String.Join(" | ", boxes), failure)
        Return boxes
    End Function

    ''' <summary>Pumps the message loop until the condition holds or the time is up.</summary>
    Public Function PumpUntil(ByVal condition As Func(Of Boolean), ByVal seconds As Integer) As Boolean
        Dim until As Date = Date.Now.AddSeconds(seconds)
        While Date.Now < until
            Application.DoEvents()
            If condition() Then Return True
            Thread.Sleep(20)
        End While
        Return condition()
    End Function

    Public Sub Pump(Optional ByVal ms As Integer = 300)
        Dim until As Date = Date.Now.AddMilliseconds(ms)
        While Date.Now < until
            Application.DoEvents()
            Thread.Sleep(10)
        End While
    End Sub

    Public Function AllText(ByVal c As Control) As String
        Dim s As String = ""
        For Each x As Control In c.Controls
            If TypeOf x Is Label OrElse TypeOf x Is TextBox Then s &= x.Text & " "
            s &= AllText(x)
        Next
        Return s
    End Function

    Public Function Find(ByVal parent As Control, ByVal name As String) As Control
        Dim found As Control() = parent.Controls.Find(name, True)
        If found.Length = 0 Then Throw New InvalidOperationException(name & " not found on " & parent.Name)
        Return found(0)
    End Function

    ''' <summary>Presses a button (or raises Click on any control) later, from the message loop, so a dialog it opens does not block the watcher.</summary>
    Public Sub ClickLater(ByVal c As Control)
        c.BeginInvoke(New Action(Sub() Click(c)))
    End Sub

    Public Sub Click(ByVal c As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(c, New Object() {EventArgs.Empty})
    End Sub

    ''' <summary>Raises a control's DoubleClick, later, from the message loop.</summary>
    Public Sub DoubleClickLater(ByVal c As Control)
        c.BeginInvoke(New Action(Sub() GetType(Control).GetMethod("OnDoubleClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(c, New Object() {EventArgs.Empty})))
    End Sub

    ''' <summary>Raises the grid's DoubleClickRow for a row, later, from the message loop.</summary>
    Public Sub DoubleClickRowLater(ByVal grid As Infragistics.Win.UltraWinGrid.UltraGrid, ByVal row As Infragistics.Win.UltraWinGrid.UltraGridRow)
        grid.BeginInvoke(New Action(
            Sub()
                Dim handler As [Delegate] = CType(GetType(Infragistics.Win.UltraWinGrid.UltraGrid).GetField("DoubleClickRow", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(grid), [Delegate])
                handler.DynamicInvoke(grid, New Infragistics.Win.UltraWinGrid.DoubleClickRowEventArgs(row))
            End Sub))
    End Sub

    ''' <summary>The grid row whose cell holds the value, Nothing when there is none.</summary>
    Public Function RowWith(ByVal grid As Infragistics.Win.UltraWinGrid.UltraGrid, ByVal column As Integer, ByVal value As String) As Infragistics.Win.UltraWinGrid.UltraGridRow
        For i As Integer = 0 To grid.Rows.Count - 1
            If grid.Rows(i).Cells(column).Text = value Then Return grid.Rows(i)
        Next
        Return Nothing
    End Function

End Module
