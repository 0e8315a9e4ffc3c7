' Records an application failure in three ways. WriteEventLog first copies its arguments into the
' shared Globals fields, then writes one Error entry to the custom log under a source chosen by
' ProductName, creating that source when it is missing. Any failure there is shown through
' DisplayMessage, which fills frmException from the shared fields. ClearEventLog empties the whole
' custom log and reports its own failure the same way.
Imports System.Data.SqlClient


Public Class WriteEventLog
    ' This class is responsible for creating an event log entry in the Windows event log.
    ' It starts by instatiating the objects that are used for the event log.
    Public objfrm As New frmException
    ''' <summary>
    ''' One EventLog instance is reused: WriteEventLog sets Source and Log on each call, while
    ''' ClearEventLog sets only Log.
    ''' </summary>
    Dim objLog As New System.Diagnostics.EventLog
    Dim objExceptionForm As New frmException
    ''' <summary>
    ''' The globals are assigned before the Try so the Catch's DisplayMessage shows this failure's
    ''' context. objErr.Number is read outside the Try, so a Nothing objErr throws to the caller. An
    ''' unrecognised product name shows a message box and writes nothing, but the globals are
    ''' already updated.
    ''' </summary>
    Public Sub WriteEventLog(ByVal CompanyID As Integer, ByVal UserID As Integer, ByVal InterfaceID As Integer, ByVal Mode As String, ByVal ProductName As String, ByVal objEx As Exception, ByVal objErr As ErrObject)

        GintCompanyID = CompanyID
        GintUserID = UserID
        GintInterfaceID = InterfaceID
        GstrMode = Mode
        GErrObject = objErr.Number
        GException = objEx
        Try
            ' This portion contains the code that actually writes the entry into the log.
            Select Case ProductName
                Case "Albatross 2008"
                    ' Checking for or creating an event source usually needs administrative
                    ' rights; a failure here lands in the Catch below.
                    If Not System.Diagnostics.EventLog.SourceExists("Albatross 2008") Then
                        System.Diagnostics.EventLog.CreateEventSource("Albatross 2008", "FI-ES Applications")
                    End If
                    objLog.Source = "Albatross 2008"
                    objLog.Log = "FI-ES Applications"
                    ' Writes with event ID 1 and category 1. objEx must have been thrown, because
                    ' its TargetSite and StackTrace are dereferenced to build the message.
                    objLog.WriteEntry("Origin: " & objEx.TargetSite.ReflectedType.Name.ToString & ", Event: " & objEx.TargetSite.Name.ToString & ", Company ID: " & CompanyID & ", User ID: " & UserID & ", Interface ID: " & InterfaceID & ", Mode: " & Mode & ", Error Message: " & objEx.Message & ", Error Number: " & objErr.Number & ", Details: " & objEx.StackTrace.ToString() & ", Contact: http://www.fi-es.example", System.Diagnostics.EventLogEntryType.Error, 1, 1S)
                Case "Magnolia 2008"
                    If Not System.Diagnostics.EventLog.SourceExists("Magnolia 2008") Then
                        System.Diagnostics.EventLog.CreateEventSource("Magnolia 2008", "FI-ES Applications")
                    End If
                    objLog.Source = "Magnolia 2008"
                    objLog.Log = "FI-ES Applications"
                    objLog.WriteEntry("Origin: " & objEx.TargetSite.ReflectedType.Name.ToString & ", Event: " & objEx.TargetSite.Name.ToString & ", Company ID: " & CompanyID & ", User ID: " & UserID & ", Interface ID: " & InterfaceID & ", Mode: " & Mode & ", Error Message: " & objEx.Message & ", Error Number: " & objErr.Number & ", Details: " & objEx.StackTrace.ToString() & ", Contact: http://www.fi-es.example", System.Diagnostics.EventLogEntryType.Error, 1, 1S)
                Case "Andromeda"
                    If Not System.Diagnostics.EventLog.SourceExists("Andromeda") Then
                        System.Diagnostics.EventLog.CreateEventSource("Andromeda", "FI-ES Applications")
                    End If
                    objLog.Source = "Andromeda"
                    objLog.Log = "FI-ES Applications"
                    objLog.WriteEntry("Origin: " & objEx.TargetSite.ReflectedType.Name.ToString & ", Event: " & objEx.TargetSite.Name.ToString & ", Company ID: " & CompanyID & ", User ID: " & UserID & ", Interface ID: " & InterfaceID & ", Mode: " & Mode & ", Error Message: " & objEx.Message & ", Error Number: " & objErr.Number & ", Details: " & objEx.StackTrace.ToString() & ", Contact: http://www.fi-es.example", System.Diagnostics.EventLogEntryType.Error, 1, 1S)
                Case "HRMS"
                    If Not System.Diagnostics.EventLog.SourceExists("HRMS") Then
                        System.Diagnostics.EventLog.CreateEventSource("HRMS", "FI-ES Applications")
                    End If
                    objLog.Source = "HRMS"
                    objLog.Log = "FI-ES Applications"
                    objLog.WriteEntry("Origin: " & objEx.TargetSite.ReflectedType.Name.ToString & ", Event: " & objEx.TargetSite.Name.ToString & ", Company ID: " & CompanyID & ", User ID: " & UserID & ", Interface ID: " & InterfaceID & ", Mode: " & Mode & ", Error Message: " & objEx.Message & ", Error Number: " & objErr.Number & ", Details: " & objEx.StackTrace.ToString() & ", Contact: http://www.fi-es.example", System.Diagnostics.EventLogEntryType.Error, 1, 1S)
                Case Else
                    MsgBox("Source Name Not Found...Only Albatross 2008/Magnolia 2008/Andromeda/HRMS is allowed", MsgBoxStyle.Critical, "FI-ESEvent Log - WriteEventLog")
                    Exit Sub
            End Select
        Catch ex As Exception
            ' Inside a Catch, Err holds the number of the exception just caught, while GException
            ' still holds objEx. The form therefore shows the original exception together with the
            ' new error number.
            DisplayMessage(Err, "FI-ES Event Log")
        End Try
    End Sub
    Public Function About()
        Return "Company : FI-ES Systems Pvt. Ltd. , Developed By : Alex Morgan , Date : 15/09/2007"
    End Function
    Public Enum Products
        ''' <summary>
        ''' Values run 0 to 3 in declaration order; the explicit 1 on the second member equals what
        ''' implicit numbering would give.
        ''' </summary>
        Albatross2008
        Magnolia2008 = 1
        Andromeda
        HRMS
    End Enum
    ''' <summary>
    ''' Clears every entry in the custom log, whatever its source. On failure it overwrites only the
    ''' stored exception and error number, so the company, user, interface and mode shown are those
    ''' of the previous WriteEventLog call.
    ''' </summary>
    Public Sub ClearEventLog()
        Try
            objLog.Log = "FI-ES Applications"
            objLog.Clear()

        Catch ex As Exception
            GErrObject = Err.Number
            GException = ex
            DisplayMessage(Err, "FI-ES Event Log")
        End Try
    End Sub

    ''' <summary>
    ''' Fills and shows the same form instance on every call until it is closed (closing disposes
    ''' it; the next call makes a new one), then runs its Activated handler directly after Show.
    ''' </summary>
    Public Sub DisplayMessage(ByVal objErr As ErrObject, ByVal MsgBoxCaption As String)
        If objExceptionForm.IsDisposed Then objExceptionForm = New frmException
        objExceptionForm.lblTitle.Text = MsgBoxCaption
        objExceptionForm.txtCaption.Text = "Unhandled exception during execution !"
        objExceptionForm.lblSubCaption.Text = "Send this error report to FI-ES support."
        ' The error number comes from the objErr argument, not from GErrObject, so each caller
        ' decides which number is displayed; the message appears both as the first line and inside
        ' the field list.
        objExceptionForm.txtDescription.Text = GException.Message & vbCrLf & "Origin: " & GException.TargetSite.ReflectedType.Name.ToString & ", Event: " & GException.TargetSite.Name.ToString & ", Company ID: " & GintCompanyID & ", User ID: " & GintUserID & ", Interface ID: " & GintInterfaceID & ", Mode: " & GstrMode & ", Error Message: " & GException.Message & ", Error Number: " & objErr.Number & ", Details: " & GException.StackTrace.ToString() & ", Contact: http://www.fi-es.example"
        objExceptionForm.Show()
        objExceptionForm.frmException_Activated(Me, Nothing)
    End Sub
End Class
