Imports System.Threading
Imports Xunit

''' <summary>
''' Reports errors the way the parts do (WriteEventLog then DisplayMessage in a Catch), finds the shown
''' report among the open forms and presses its OK, as a user would.
''' </summary>
Public Class ErrorReportTests

    ''' <summary>The visible report form, or Nothing.</summary>
    Private Shared Function ShownReport() As Form
        For Each frm As Form In Application.OpenForms
            If frm.Name = "frmException" AndAlso frm.Visible AndAlso Not frm.IsDisposed Then Return frm
        Next
        Return Nothing
    End Function

    ''' <summary>Throws the given failure, reports it as the parts do and returns the shown report's description.</summary>
    Private Shared Function Report(ByVal objLog As VelraLia.WriteEventLog, ByVal fail As Action, ByRef message As String) As String
        Try
            fail()
        Catch ex As Exception
            message = ex.Message
            objLog.WriteEventLog(1, 1, 1, " ", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, "Special Rate")
        End Try
        Application.DoEvents()
        Dim frm As Form = ShownReport()
        Assert.True(frm IsNot Nothing, "no error report is shown")
        Return frm.Controls.Find("txtDescription", True)(0).Text
    End Function

    <Fact>
    Public Sub Two_error_reports_in_one_session_each_show_their_own_error()
        Dim first As String = Nothing, second As String = Nothing
        Dim firstMessage As String = Nothing, secondMessage As String = Nothing
        Dim failure As Exception = Nothing
        Dim worker As New Thread(
            Sub()
                Try
                    Dim objLog As New VelraLia.WriteEventLog
                    Dim rate As String = "rate", total As Double
                    first = Report(objLog, Sub() rate = rate.Substring(-1), firstMessage)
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
        Assert.True(worker.Join(TimeSpan.FromSeconds(30)), "the error reports were not closed")
        If failure IsNot Nothing Then Throw New Exception("reporting failed", failure)
        Assert.StartsWith(firstMessage & vbCrLf, first)
        Assert.StartsWith(secondMessage & vbCrLf, second)
        Assert.DoesNotContain(firstMessage, second)
    End Sub

End Class
