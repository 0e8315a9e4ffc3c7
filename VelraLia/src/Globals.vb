' Keeps the context of the latest failure in shared fields and turns it into a report. EmailBody
' reads those fields together with several database lookups on the connection named by the
' "conacc" app setting, and returns an HTML page. That page covers the failure, the company, the
' dates, a licence status and a list of companies. The licence status comes from a stored lock
' date that is decrypted and compared with a date taken from the first command-line argument.
' SaveScreen captures the screen through the clipboard into a GIF file, and the HTML refers to
' that image by the content ID ExImg.gif. A real, thrown exception must be stored in GException
' before EmailBody runs.
Imports System.Configuration
Imports System.Data.SqlClient
Imports DotnetEncoding


Module Globals

    ''' <summary>
    ''' These globals hold the context of the most recent failure. WriteEventLog sets them (a failed
    ''' ClearEventLog sets the exception and error number), and EmailBody and DisplayMessage read them.
    ''' </summary>
    Public GintCompanyID As Integer
    Public GintUserID As Integer
    Public GintInterfaceID As Integer
    Public GstrMode As String
    ''' <summary>
    ''' Holds the numeric VB error number, not an ErrObject; EmailBody prints it after the message
    ''' in parentheses.
    ''' </summary>
    Public GErrObject As Integer
    ''' <summary>
    ''' A freshly created Exception has never been thrown, so its TargetSite and StackTrace are
    ''' Nothing until a caller stores a real one here.
    ''' </summary>
    Public GException As New Exception
    Public objfrmException As New frmException
    ''' <summary>
    ''' Runs every query on one open connection and reuses one command object, closing each reader
    ''' before the next ExecuteReader. There is no Catch, so any database, parsing or decryption
    ''' error propagates to the caller after the Finally disposes the command and connection.
    ''' </summary>
    Public Function EmailBody() As String
        Dim appsettings As New AppSettingsReader
        Dim strConnection As String
        strConnection = ""
        Dim connection As SqlConnection
        Dim dreader As SqlDataReader
        Dim cmd As SqlCommand
        Dim Cname, SystemDate, ServerDate, SystemName, ExTitle, ExModule, ExInterface, LockDate, strExTrace, strAssembly As String
        Cname = ""
        SystemDate = ""
        SystemName = ""
        ServerDate = ""
        ExTitle = ""
        ExInterface = ""
        LockDate = ""
        strExTrace = ""
        ExModule = ""
        strAssembly = ""
        dreader = Nothing
        Dim strBody As String
        strBody = ""
        ' AppSettingsReader.GetValue throws when the key is missing; that happens before the Try,
        ' so no connection exists yet.
        strConnection = appsettings.GetValue("conacc", strConnection.GetType)
        connection = New SqlConnection(strConnection)
        Try
        connection.Open()
        cmd = New SqlCommand
        cmd.Connection = connection
        ' The While loop keeps the last row returned; with no matching row the name stays empty in
        ' the header.
        cmd.CommandText = "Select Name From CompanyMaster Where CompanyID=" & GintCompanyID
        dreader = cmd.ExecuteReader
        While dreader.Read
            Cname = dreader.GetValue(0).ToString()
        End While
        dreader.Close()
        ' Uses the client clock, while ServerDate below uses the database clock, so the report can
        ' show both when they differ.
        SystemDate = Format(Now, "dd/MM/yyyy")
        cmd.CommandText = "Select Current_Timestamp"
        dreader = cmd.ExecuteReader
        While dreader.Read
            ' The server timestamp goes through ToString and CDate, so it is parsed under the
            ' current culture before being reformatted as day/month/year.
            ServerDate = Format(CDate(dreader.GetValue(0).ToString()), "dd/MM/yyyy")
        End While
        dreader.Close()
        SystemName = My.Computer.Name.ToString()
        ' The raw stored value, not decrypted, fills the Renew Code cell; the same column is read
        ' again below and decrypted for the licence status.
        cmd.CommandText = "Select LockDate From SettingLog"
        dreader = cmd.ExecuteReader
        While dreader.Read
            LockDate = dreader.GetValue(0).ToString()
        End While
        dreader.Close()
        ' For a message "Timeout" and error number 5 this gives "Timeout(5)", which fills the Name
        ' row.
        strExTrace = GException.Message & "(" & GErrObject & ")"
        strAssembly = GException.Source
        cmd.CommandText = "Select InterfaceName From Interface Where InterfaceID=" & GintInterfaceID
        dreader = cmd.ExecuteReader
        While dreader.Read
            ExInterface = dreader.GetValue(0).ToString()
        End While
        dreader.Close()
        ' Uses the same field layout as the event log entry and the DisplayMessage text. It
        ' dereferences TargetSite and StackTrace, so it throws a NullReferenceException if
        ' GException was never thrown.
        ExModule = "Origin: " & GException.TargetSite.ReflectedType.Name.ToString & ", Event: " & GException.TargetSite.Name.ToString & ", Company ID: " & GintCompanyID & ", User ID: " & GintUserID & ", Interface ID: " & GintInterfaceID & ", Mode: " & GstrMode & ", Error Message: " & GException.Message & ", Error Number: " & Str(GErrObject) & ", Details: " & GException.StackTrace.ToString() & ", Contact: http://www.fi-es.example"
        Dim intRem As Integer
        Dim dtExp As Date
        Dim dt As Date

        Dim LicStat As String = ""
        Dim ServerStatus As String = ""
        Dim strRemain() As String

        Dim crypt As clscryptor
        Dim strCurdt As String
        crypt = New clscryptor
        strCurdt = ""
        ' Element 0 of GetCommandLineArgs is the program path, so element 1 is the first user
        ' argument; with no argument, GetValue(1) throws. The argument is split on colons.
        strRemain = Environment.GetCommandLineArgs.GetValue(1).ToString().Split(":")

        ' Anything other than exactly four colon-separated parts ends the method with an empty
        ' body, and the Finally still disposes the connection.
        If strRemain.Length <> 4 Then
            Return ""
        End If


        cmd.CommandText = "select lockdate from settinglog"
        dreader = cmd.ExecuteReader()
        While dreader.Read
            ServerStatus = dreader.GetValue(0).ToString()
        End While
        dreader.Close()
        ' The decrypted text is parsed with CDate, formatted as day/month/year, and converted back
        ' to a Date on assignment under the current culture, which drops any time of day.
        dtExp = Format(CDate(crypt.DeCrypt(ServerStatus, "<DECRYPTION_KEY>")), "dd/MM/yyyy")
        dt = Format(dtExp, "dd/MM/yyyy")

        ' Counts whole days from the date in the third argument part to the expiry date. A part 10
        ' days before expiry gives 10, and one 3 days after gives -3.
        intRem = DateDiff(DateInterval.Day, Convert.ToDateTime(strRemain(2).ToString()).Date, dtExp)

        ' A negative count keeps its sign, giving "Expired from -3"; zero still reads "0 day(s)
        ' Remaining.".
        If intRem < 0 Then
            LicStat = "Expired from " & intRem
        Else
            LicStat = intRem & " day(s) Remaining."
        End If
        Dim CList As String = ""
        ' Builds one "ID. Name<BR>" line per company, for example "1. Head Office<BR>"; with no
        ' rows the list cell is empty.
        cmd.CommandText = "Select CompanyID,Name From CompanyMaster"
        dreader = cmd.ExecuteReader
        While dreader.Read
            CList = CList & dreader.GetValue(0).ToString() & ". " & dreader.GetValue(1).ToString() & "<BR>"
        End While
        dreader.Close()
        ' Builds five tables: the header with company, dates, licence and exception details; the
        ' trace; a fixed placeholder message; the company list; and the screenshot. The screenshot
        ' img uses a cid: URL, so the sender must attach an image whose content ID is ExImg.gif.
        strBody = "<html><head><meta http-equiv='Content-Language' content='en-us'><meta http-equiv='Content-Type' content='text/html; charset=windows-1252'> " & vbCrLf & _
                    "<title>Exception Notification</title></head><body><p>&nbsp;</p><table border='1' width='100%' height='256' bordercolor='#008000'>	<!-- MSTableType='nolayout' --> " & vbCrLf & _
                    "	<tr><td colspan='6' height='36'><p align='center'><b><font size='4' color='#008080'>Albatross 2008 Exception Notification</font></b></td></tr> " & vbCrLf & _
                    "	<tr><td colspan='6' height='30' align='left'><font color='#008080'>From : </font><font color='#808080'> " & vbCrLf & _
                        Cname & "</font></td> " & vbCrLf & _
                    "	</tr> " & vbCrLf & _
                    "	<tr> " & vbCrLf & _
                    "		<td colspan='2' align='center'> " & vbCrLf & _
                    "		<p align='center'><font color='#008080'>System Date</font></td> " & vbCrLf & _
                    "		<td align='center' width='180'> " & vbCrLf & _
                    "		<p align='center'><font color='#008080'>Server Date</font></td> " & vbCrLf & _
                    "		<td align='center' width='180'> " & vbCrLf & _
                    "		<font color='#008080'>System Name</font></td> " & vbCrLf & _
                    "		<td align='center'> " & vbCrLf & _
                    "		<p align='center'><font color='#008080'>License Status</font></td> " & vbCrLf & _
                    "		<td height='27' align='center'> " & vbCrLf & _
                    "		<p align='center'><font color='#008080'>Renew Code</font></td> " & vbCrLf & _
                    "	</tr> " & vbCrLf & _
                    "	<tr> " & vbCrLf & _
                    "		<td align='center' width='176' colspan='2'><font color='#808080'>" & SystemDate & "</font></td> " & vbCrLf & _
                    "		<td align='center' width='180'><font color='#808080'>" & ServerDate & "</font></td> " & vbCrLf & _
                    "		<td align='center' width='180'><font color='#808080'>" & SystemName & "</font></td> " & vbCrLf & _
                    "		<td align='center' width='212'><font color='#808080'>" & LicStat & "</font></td> " & vbCrLf & _
                    "		<td align='center' height='27' width='222'><font color='#808080'> " & vbCrLf & _
                    LockDate & "</font></td> " & vbCrLf & _
                    "	</tr> " & vbCrLf & _
                    "	<tr> " & vbCrLf & _
                    "		<th width='874' colspan='6' height='29'><font color='#008080'><u> " & vbCrLf & _
                    "		Exception</u></font></th> " & vbCrLf & _
                    "	</tr> " & vbCrLf & _
                    "	<tr> " & vbCrLf & _
                    "		<td align='center' width='157' height='31'> " & vbCrLf & _
                    "		<p><font color='#008080'>Name :</font></td> " & vbCrLf & _
                    "		<td align='center' width='859' colspan='5' height='31'> " & vbCrLf & _
                    "		<p align='left'><font color='#808080'>" & strExTrace & "</font></td> " & vbCrLf & _
                    "	</tr> " & vbCrLf & _
                    "	<tr> " & vbCrLf & _
                    "		<td align='center' width='157'> " & vbCrLf & _
                    "		<font color='#008080'>Module :</font></td> " & vbCrLf & _
                    "		<td align='center' width='859' colspan='5'> " & vbCrLf & _
                    "		<p align='left'><font color='#808080'>" & strAssembly & "</font></td> " & vbCrLf & _
                    "	</tr> " & vbCrLf & _
                    "	<tr> " & vbCrLf & _
                    "		<td align='center' width='157' height='28'> " & vbCrLf & _
                    "		<font color='#008080'>Interface :</font></td> " & vbCrLf & _
                    "		<td align='center' width='859' colspan='5' height='28'> " & vbCrLf & _
                    "		<p align='left'><font color='#808080'>" & ExInterface & "</font></td> " & vbCrLf & _
                    "	</tr> " & vbCrLf & _
                    "</table> " & vbCrLf & _
                    "<p align='left' style='margin-top: 0; margin-bottom: 0'>&nbsp;</p> " & vbCrLf & _
                    "<table border='1' width='100%' height='118' bordercolor='#008000'> " & vbCrLf & _
                    "	<!-- MSTableType='nolayout' --> " & vbCrLf & _
                    "	<tr> " & vbCrLf & _
                    "		<th height='31'> " & vbCrLf & _
                    "		<p><font color='#008080'><u>Error Trace Details</u></font></th> " & vbCrLf & _
                    "	</tr> " & vbCrLf & _
                    "	<tr> " & vbCrLf & _
                    "		<td align='left' valign='top' height='79' width='975'> " & vbCrLf & _
                    "		<font color='#808080'>" & ExModule & "</font></td> " & vbCrLf & _
                    "	</tr> " & vbCrLf & _
                    "</table> " & vbCrLf & _
                    "<p style='margin-top: 0; margin-bottom: 0'>&nbsp;</p> " & vbCrLf & _
                    "<table border='1' width='100%' height='113' bordercolor='#008000'> " & vbCrLf & _
                    "	<tr> " & vbCrLf & _
                    "		<th height='30' width='957'> " & vbCrLf & _
                    "		<p align='center'><u><font color='#008080'>Custom Message</font></u></th> " & vbCrLf & _
                    "	</tr> " & vbCrLf & _
                    "	<tr> " & vbCrLf & _
                    "		<td height='75' width='957' align='left' valign='top'> " & vbCrLf & _
                    "		<font color='#808080'>Not Implemented...</font></td> " & vbCrLf & _
                    "	</tr> " & vbCrLf & _
                    "</table> " & vbCrLf & _
                    " " & vbCrLf & _
                    "<p style='margin-top: 0; margin-bottom: 0'>&nbsp;</p> " & vbCrLf & _
                    "<table border='1' width='100%' height='124' bordercolor='#008000'> " & vbCrLf & _
                    "	<tr> " & vbCrLf & _
                    "		<th height='30' width='957'> " & vbCrLf & _
                    "		<p align='center'><font color='#008080'><u>List of Companies</u></font></th> " & vbCrLf & _
                    "	</tr> " & vbCrLf & _
                    "	<tr> " & vbCrLf & _
                    "		<td height='86' width='957' align='left' valign='top'> " & vbCrLf & _
                    "		<p style='margin-top: 0; margin-bottom: 0'><font color='#808080'>" & CList & "</font></p> " & vbCrLf & _
                    "        </td> " & vbCrLf & _
                    "	</tr> " & vbCrLf & _
                    "</table> " & vbCrLf & _
                    " " & vbCrLf & _
                    "<p style='margin-top: 0; margin-bottom: 0'>&nbsp;</p> " & vbCrLf & _
                    " " & vbCrLf & _
                    "<table border='1' width='100%' height='374' bordercolor='#008000'> " & vbCrLf & _
                    "	<tr> " & vbCrLf & _
                    "		<th height='30' width='957'> " & vbCrLf & _
                    "		<p align='center'><u><font color='#008080'>Screen Shot</font></u></th> " & vbCrLf & _
                    "	</tr> " & vbCrLf & _
                    "	<tr> " & vbCrLf & _
                    "		<td height='336' width='957' align='left' valign='top'> " & vbCrLf & _
                    "		<p style='margin-top: 0; margin-bottom: 0'><font color='#808080'>&nbsp;<img src=cid:ExImg.gif></font></p></td> " & vbCrLf & _
                    "	</tr> " & vbCrLf & _
                    "</table> " & vbCrLf & _
                    " " & vbCrLf & _
                    "<p style='margin-top: 0; margin-bottom: 0'>&nbsp;</p> " & vbCrLf & _
                    " " & vbCrLf & _
                    "</body> " & vbCrLf & _
                    " " & vbCrLf & _
                    "</html>"
        Return strBody
        Finally
            ' cmd is still Nothing if connection.Open threw, hence the check; disposing the
            ' connection also closes any reader left open by an exception.
            If cmd IsNot Nothing Then cmd.Dispose()
            connection.Dispose()
        End Try

    End Function
    ''' <summary>
    ''' Returns True only when a bitmap reached the clipboard and was saved as a GIF to strPath. Any
    ''' exception is shown in a message box and yields False.
    ''' </summary>
    Public Function SaveScreen(ByVal strPath As String) As Boolean
        Try
            Dim iData As IDataObject
            Dim bmpScreenCapture As Bitmap
            ' Sends the Print Screen key so Windows places a full-screen bitmap on the clipboard;
            ' DoEvents lets pending messages run before the clipboard is read.
            SendKeys.SendWait("{PRTSC}")
            Application.DoEvents()
            iData = Clipboard.GetDataObject()
            ' The existing file is deleted before the clipboard is checked, so a False result can
            ' still leave no file at strPath.
            If System.IO.File.Exists(strPath) Then
                System.IO.File.Delete(strPath)
            End If
            If iData.GetDataPresent(GetType(System.Drawing.Bitmap)) Then
                bmpScreenCapture = CType(iData.GetData(GetType(System.Drawing.Bitmap)), System.Drawing.Bitmap)
                bmpScreenCapture.Save(strPath, System.Drawing.Imaging.ImageFormat.Gif)
                bmpScreenCapture.Dispose()
            Else
                Return False
            End If
            ' Replaces the captured image on the clipboard with the integer 0; this runs only
            ' after a successful save.
            Clipboard.SetDataObject(0)
            Return True
        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        End Try
    End Function

End Module
