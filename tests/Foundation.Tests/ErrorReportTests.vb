Imports System.Threading
Imports Xunit

''' <summary>
''' Reports errors the way the parts do (WriteEventLog then DisplayMessage in a Catch), finds the shown
''' report among the open forms and presses its OK, as a user would.
''' </summary>
Public Class ErrorReportTests

    ''' <summary>The visible report form, or Nothing.</summary>
    Private Shared Function ShownReport() As Form
        ' Application.OpenForms can still hold a report that was closed or hidden, so only a
        ' visible, undisposed frmException counts.
        For Each frm As Form In Application.OpenForms
            If frm.Name = "frmException" AndAlso frm.Visible AndAlso Not frm.IsDisposed Then Return frm
        Next
        Return Nothing
    End Function

    ''' <summary>Throws the given failure, reports it as the parts do and returns the shown report's description.</summary>
    Private Shared Function Report(ByVal objLog As VelraLia.WriteEventLog, ByVal fail As Action, ByRef message As String) As String
        ' Mirrors a caller's Catch block: the message is kept for later comparison, logged, and
        ' then shown from Err, which VB fills from the caught exception.
        Try
            fail()
        Catch ex As Exception
            message = ex.Message
            objLog.WriteEventLog(1, 1, 1, " ", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, "Special Rate")
        End Try
        ' Lets the newly shown report process its pending messages before it is looked up. The
        ' form is read after DisplayMessage returns, so it has to still be open at that point.
        Application.DoEvents()
        Dim frm As Form = ShownReport()
        Assert.True(frm IsNot Nothing, "no error report is shown")
        ' Find also searches child controls; the description is read from the first match.
        Return frm.Controls.Find("txtDescription", True)(0).Text
    End Function

    <Fact>
    Public Sub Two_error_reports_in_one_session_each_show_their_own_error()
        Dim first As String = Nothing, second As String = Nothing
        Dim firstMessage As String = Nothing, secondMessage As String = Nothing
        Dim failure As Exception = Nothing
        ' WinForms needs a single-threaded apartment, so the reports run on their own STA thread.
        ' Failures there are stored in locals because xUnit would not see them.
        Dim worker As New Thread(
            Sub()
                Try
                    Dim objLog As New VelraLia.WriteEventLog
                    Dim rate As String = "rate", total As Double
                    ' Substring(-1) throws an argument-out-of-range error and CDbl("twelve") below
                    ' throws an invalid-cast error, so the two reports carry different messages.
                    first = Report(objLog, Sub() rate = rate.Substring(-1), firstMessage)
                    ' OK must close the first report before the second failure; otherwise the next
                    ' lookup could find the first report again.
                    CType(ShownReport().Controls.Find("cmdOk", True)(0), Button).PerformClick()
                    Application.DoEvents()
                    Assert.True(ShownReport() Is Nothing, "OK left the first report open")
                    second = Report(objLog, Sub() total = CDbl("twelve"), secondMessage)
                    CType(ShownReport().Controls.Find("cmdOk", True)(0), Button).PerformClick()
                Catch ex As Exception
                    failure = ex
                End Try
            End Sub)
        worker.SetApartmentState(ApartmentState.STA)
        worker.Start()
        ' A report left open would block the worker. The 30-second limit turns that into a failed
        ' assertion instead of a hang.
        Assert.True(worker.Join(TimeSpan.FromSeconds(30)), "the error reports were not closed")
        ' Rethrows a worker failure as the inner exception, so the test reports it.
        If failure IsNot Nothing Then Throw New Exception("reporting failed", failure)
        ' Each description begins with its own exception message followed by a line break.
        Assert.StartsWith(firstMessage & vbCrLf, first)
        Assert.StartsWith(secondMessage & vbCrLf, second)
        ' The second report must not repeat the first error.
        Assert.DoesNotContain(firstMessage, second)
    End Sub

    ''' <summary>
    ''' Clearing a log that was never written fails (Mono's file event log store in an empty folder stands for
    ''' it); after an earlier report the report shown is the clear's own failure, not the earlier one.
    ''' </summary>
    <Fact>
    Public Sub A_failed_log_clear_shows_its_own_error()
        Dim shown As String = Nothing, earlier As String = Nothing, clearMessage As String = Nothing
        Dim failure As Exception = Nothing
        ' A new folder per run, named from a GUID, ensures no log was ever written there.
        Dim store As String = IO.Path.Combine(IO.Path.GetTempPath(), "eventlog-" & Guid.NewGuid().ToString("N"))
        Dim worker As New Thread(
            Sub()
                Try
                    Dim rate As String = "rate"
                    Report(New VelraLia.WriteEventLog, Sub() rate = rate.Substring(-1), earlier)
                    CType(ShownReport().Controls.Find("cmdOk", True)(0), Button).PerformClick()
                    Application.DoEvents()
                    ' Points the event log store at that empty folder for the process while the
                    ' clear runs.
                    Environment.SetEnvironmentVariable("MONO_EVENTLOG_TYPE", "local:" & store)
                    Try
                        Try
                            Dim log As New Diagnostics.EventLog With {.Log = "FI-ES Applications"}
                            ' Clearing directly first records the exact message this failure
                            ' gives, to compare against the report.
                            log.Clear()
                        Catch ex As Exception
                            clearMessage = ex.Message
                        End Try
                        Dim objLog As New VelraLia.WriteEventLog
                        ' The same clear, done through the reporting class, has to report its own
                        ' failure.
                        objLog.ClearEventLog()
                    Finally
                        ' Reset in Finally, so later tests use the default store even if the clear
                        ' throws.
                        Environment.SetEnvironmentVariable("MONO_EVENTLOG_TYPE", Nothing)
                    End Try
                    Application.DoEvents()
                    Dim frm As Form = ShownReport()
                    Assert.True(frm IsNot Nothing, "no error report is shown")
                    shown = frm.Controls.Find("txtDescription", True)(0).Text
                    CType(frm.Controls.Find("cmdOk", True)(0), Button).PerformClick()
                Catch ex As Exception
                    failure = ex
                End Try
            End Sub)
        worker.SetApartmentState(ApartmentState.STA)
        worker.Start()
        Assert.True(worker.Join(TimeSpan.FromSeconds(30)), "the error report was not closed")
        If failure IsNot Nothing Then Throw New Exception("reporting failed", failure)
        ' Guards the premise of the test: if clearing happened to succeed here, the comparison
        ' below would prove nothing.
        Assert.True(clearMessage IsNot Nothing, "clearing the log did not fail here")
        Assert.StartsWith(clearMessage & vbCrLf, shown)
        ' The report must not carry the earlier Substring failure.
        Assert.DoesNotContain(earlier, shown)
    End Sub

End Class
