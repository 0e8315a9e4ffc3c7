Imports System.Configuration
Imports System.Data.SqlClient
Imports System.Globalization
Imports System.Threading

''' <summary>
''' Runs the program's windows on one STA thread under en-GB (the culture Main's log-in demands). The
''' program keeps its forms in module fields (objfrmcompany, objfrmCompanyEntry, ...), so every
''' test uses the same thread. While a window runs, the message boxes it raises are answered and
''' the other windows it opens are worked by the test or closed, and both are noted.
''' </summary>
Friend Module Ui

    Friend Class Outcome
        ''' <summary>The texts of the message boxes, in the order they appeared.</summary>
        Public Messages As New List(Of String)
        ''' <summary>The other windows that opened: "type:Tag:texts".</summary>
        Public Windows As New List(Of String)
    End Class

    Private uiThread As Thread
    Private host As Control

    Private Sub EnsureThread()
        If uiThread IsNot Nothing Then Return
        Dim ready As New ManualResetEvent(False)
        uiThread = New Thread(
            Sub()
                Thread.CurrentThread.CurrentCulture = New CultureInfo("en-GB")
                Thread.CurrentThread.CurrentUICulture = New CultureInfo("en-GB")
                host = New Control()
                host.CreateControl()
                Dim handle As IntPtr = host.Handle
                ready.Set()
                Application.Run()
            End Sub)
        uiThread.IsBackground = True
        uiThread.SetApartmentState(ApartmentState.STA)
        uiThread.Start()
        ready.WaitOne()
    End Sub

    ''' <summary>Runs work on the window thread and waits for it.</summary>
    Friend Sub OnUi(ByVal work As Action)
        EnsureThread()
        Dim failure As Exception = Nothing
        Dim done As New ManualResetEvent(False)
        host.BeginInvoke(New MethodInvoker(
            Sub()
                Try
                    work()
                Catch ex As Exception
                    failure = ex
                Finally
                    done.Set()
                End Try
            End Sub))
        If Not done.WaitOne(TimeSpan.FromMinutes(2)) Then Throw New TimeoutException("the window thread did not finish")
        If failure IsNot Nothing Then Throw New Exception("failed on the window thread", failure)
    End Sub

    ''' <summary>
    ''' create makes the window (shown modally), act works it once it is up (it is closed afterwards if
    ''' still open), answer names the button to press for a message text ("OK", "Yes", "No"),
    ''' other works a further window the program opens (Nothing: it is closed).
    ''' </summary>
    Friend Function Run(ByVal create As Func(Of Form), ByVal act As Action(Of Form), ByVal answer As Func(Of String, String),
                        Optional ByVal other As Action(Of Form) = Nothing) As Outcome
        Dim outcome As New Outcome
        Dim failure As Exception = Nothing
        OnUi(
            Sub()
                ' a window left open by an earlier run (e.g. an error window the program showed) is closed first
                For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                    If f.Visible Then f.Close()
                Next
                Dim main As Form = create()
                Dim seen As New List(Of Form)
                Dim timer As New System.Windows.Forms.Timer With {.Interval = 100}
                AddHandler timer.Tick,
                    Sub()
                        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                            If f Is main OrElse Not f.Visible OrElse seen.Contains(f) Then Continue For
                            seen.Add(f)
                            Dim text As Control() = f.Controls.Find("lblText", True)
                            If text.Length = 1 AndAlso f.Name = "frmCYMessage" Then
                                outcome.Messages.Add(text(0).Text)
                                Dim press As String = If(answer(text(0).Text), "OK")
                                Dim button As Control() = f.Controls.Find("btn" & press, True)
                                If button.Length = 1 Then CType(button(0), Button).PerformClick() Else f.Close()
                            Else
                                outcome.Windows.Add(f.GetType().Name & ":" & CStr(f.Tag) & ":" & Texts(f))
                                ' worked outside the tick: Mono raises no Tick while a Tick handler runs,
                                ' and the window may raise message boxes of its own
                                Dim window As Form = f
                                host.BeginInvoke(New MethodInvoker(
                                    Sub()
                                        Try
                                            If other IsNot Nothing Then other(window)
                                        Catch ex As Exception
                                            failure = ex
                                        End Try
                                        If Not window.IsDisposed AndAlso window.Visible Then window.Close()
                                    End Sub))
                            End If
                        Next
                    End Sub
                timer.Start()
                ' act runs once the window is up, from the dialog's own message loop (Shown is raised
                ' only the first time a form is shown, and the program reuses its forms; a window can
                ' also open further windows from its Load before it shows)
                Dim closed As Boolean = False
                AddHandler main.FormClosed, Sub() closed = True
                Dim starter As New System.Windows.Forms.Timer With {.Interval = 100}
                AddHandler starter.Tick,
                    Sub()
                        If closed OrElse main.IsDisposed Then starter.Stop() : Return
                        If Not main.Visible Then Return
                        starter.Stop()
                        host.BeginInvoke(New MethodInvoker(
                            Sub()
                                Try
                                    act(main)
                                Catch ex As Exception
                                    failure = ex
                                Finally
                                    If Not main.IsDisposed AndAlso main.Visible Then main.Close()
                                End Try
                            End Sub))
                    End Sub
                starter.Start()
                Try
                    main.ShowDialog()
                Finally
                    starter.Dispose()
                    timer.Dispose()
                End Try
            End Sub)
        If failure IsNot Nothing Then Throw New Exception("the window failed; messages: " & String.Join(" | ", outcome.Messages) & "; windows: " & String.Join(" | ", outcome.Windows), failure)
        Return outcome
    End Function

    Private Function Texts(ByVal c As Control) As String
        Dim s As String = ""
        For Each child As Control In c.Controls
            If TypeOf child Is Label OrElse TypeOf child Is TextBox Then s &= child.Text & " "
            s &= Texts(child)
        Next
        Return s
    End Function

    ''' <summary>Calls one of the form's own (private) handlers, as the event it handles would.</summary>
    Friend Sub Raise(ByVal target As Object, ByVal handler As String, ByVal e As EventArgs)
        Dim m = target.GetType().GetMethod(handler, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public)
        m.Invoke(target, New Object() {target, e})
    End Sub

    Friend Function Open(ByVal key As String) As SqlConnection
        Dim con As New SqlConnection(ConfigurationManager.AppSettings(key))
        con.Open()
        Return con
    End Function

    Friend Function Scalar(ByVal key As String, ByVal sql As String, ParamArray values() As Object) As Object
        Using con As SqlConnection = Open(key), cmd As New SqlCommand(sql, con)
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ''' <summary>All rows of a table, to put back with Restore.</summary>
    Friend Function Snapshot(ByVal key As String, ByVal table As String) As DataTable
        Using con As SqlConnection = Open(key), da As New SqlDataAdapter("select * from " & table, con)
            Dim dt As New DataTable(table)
            da.Fill(dt)
            Return dt
        End Using
    End Function

    ''' <summary>Replaces a table's rows with those of a snapshot.</summary>
    Friend Sub Restore(ByVal key As String, ByVal rows As DataTable)
        Using con As SqlConnection = Open(key)
            Using del As New SqlCommand("delete from " & rows.TableName, con)
                del.ExecuteNonQuery()
            End Using
            Dim names = rows.Columns.Cast(Of DataColumn)().Select(Function(c) c.ColumnName).ToList()
            Dim sql = "insert into " & rows.TableName & " (" & String.Join(",", names) & ") values (" &
                      String.Join(",", Enumerable.Range(0, names.Count).Select(Function(i) "@p" & i)) & ")"
            For Each row As DataRow In rows.Rows
                Using ins As New SqlCommand(sql, con)
                    For i As Integer = 0 To names.Count - 1
                        Dim p = ins.Parameters.AddWithValue("@p" & i, row(i))
                        If TypeOf row(i) Is DBNull AndAlso rows.Columns(i).DataType Is GetType(Byte()) Then p.SqlDbType = SqlDbType.VarBinary
                    Next
                    ins.ExecuteNonQuery()
                End Using
            Next
        End Using
    End Sub

    Friend Sub Exec(ByVal key As String, ByVal sql As String, ParamArray values() As Object)
        Using con As SqlConnection = Open(key), cmd As New SqlCommand(sql, con)
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            cmd.ExecuteNonQuery()
        End Using
    End Sub
End Module
