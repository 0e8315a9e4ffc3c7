Imports Infragistics.Win.UltraWinGrid
''' <summary>
''' Lists the other companies where the signed-in user's name and password also match, and restarts
''' the program for the company chosen.
''' </summary>
Public Class frmChangeCompany
    ''' <summary>
    ''' Filled by listcompany from the current Users row and read again by cmdChange_Click to find
    ''' the same user in the chosen company.
    ''' </summary>
    Dim strUserName As String
    Dim strUserPassword As String

    Private Sub frmChangeCompany_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        listcompany()
    End Sub
    Private Sub listcompany()
        Dim objReader As SqlClient.SqlDataReader = Nothing
        Dim strCompanyId As String
        Dim strQuery As String
        Try
            strQuery = ""
            strCompanyId = ""
            ' Name and password are read from the current company's row, so another company counts
            ' only when both values match exactly there.
            strUserName = objclscommAcc.fnReturnField("Select userName From Users Where UserID=" & intUserID & " And CompanyID=" & intCompanyID) 'Changed for changing User Permission - 08/20/2009
            strUserPassword = objclscommAcc.fnReturnField("Select UserPwd From Users Where UserID=" & intUserID & " And CompanyID=" & intCompanyID) 'Changed for changing User Permission - 08/20/2009
            ' Doubling single quotes keeps a value that contains an apostrophe inside its SQL
            ' literal.
            strQuery = "select companyid from users where username = '" & Replace(strUserName, "'", "''") & "' and userpwd= '" & Replace(strUserPassword, "'", "''") & "' And CompanyID<>" & intCompanyID 'Changed for changing User Permission - 08/20/2009
            '** Adding not equal to condition
            'to fetch all the company to which the user is allowed except to the company 
            'from which user LoggedIn to the system 

            objReader = objclscommAcc.fnReturnRecordset(strQuery)
            If objReader.HasRows Then
                Do
                    ' Each id is added with a trailing comma, so ids 3 and 7 give "3,7," and the
                    ' cut below leaves "3,7" for the IN list.
                    strCompanyId = strCompanyId & objReader("companyid") & ","
                Loop While (objReader.Read())
                If Len(strCompanyId) > 0 Then
                    strCompanyId = strCompanyId.Remove(Len(strCompanyId) - 1, 1)
                End If
                ' Rows carry companyid first; it is hidden below but read back as Cells(0) by
                ' cmdChange_Click.
                ugcompany.DataSource = objclscommAcc.fnReturnDataTable("select companyid,name as Company from companymaster where  companyid in (" & strCompanyId & ") order by name")
                ' Change stays disabled when none of the ids has a companymaster row.
                If ugcompany.Rows.Count > 0 Then
                    cmdChange.Enabled = True
                Else
                    cmdChange.Enabled = False
                End If
                ugcompany.DisplayLayout.Bands(0).Columns(0).Hidden = True
                If ugcompany.Rows.Count > 0 Then
                    ' Preselecting the first row gives cmdChange_Click a selected row to read.
                    ugcompany.Rows(0).Selected = True
                End If
            Else
                FiesMessageBox.FiesMsgBox.Show("No other company found for this user : " & strUserName, GStrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.Oky, FiesMessageBox.FiesMsgBox.CYIcon.Cross)
                Me.Close()
            End If
        Catch ex As Exception
            ' Any failure is logged and shown and the form closes; the Finally block still closes
            ' the reader.
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, "None", GStrMsgBoxCaption, ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        Finally
            If objReader IsNot Nothing Then
                objReader.Close()
            End If
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Close()
    End Sub

    Private Sub cmdChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChange.Click
        Dim strExeName As String
        Dim intNewUser As Integer
        Dim intNewCompanyId As Integer
        Dim strParameters As String

        strExeName = ""
        intNewUser = 0
        intNewCompanyId = 0

        strExeName = "\ReservationSystem.exe "
        ' The hidden first cell holds the chosen company id, and its trimmed text is converted
        ' implicitly to Integer.
        intNewCompanyId = ugcompany.Selected.Rows(0).Cells(0).Text.ToString().Trim() 'Changed for changing User Permission - 08/20/2009
        ' Finds this person's UserID in the chosen company by the same name and password.
        intNewUser = objclscommAcc.fnReturnField("Select UserID From Users Where CompanyID=" & intNewCompanyId & " And UserName='" & Replace(strUserName, "'", "''") & "' And UserPwd='" & Replace(strUserPassword, "'", "''") & "'") 'Changed for changing User Permission - 08/20/2009
        ' The arguments form one colon-separated string: the new company id, the new user id, the
        ' process date as yyyy/MM/dd, then a fixed fourth field.
        strParameters = intNewCompanyId & ":" & intNewUser & ":" & Format(gdtProcessDate, "yyyy/MM/dd") & ":" & "CALDANIX/VB/PROJ/002"
        ' Nothing is launched until the user accepts losing unsaved data; answering No only clears
        ' the flag.
        If (FiesMessageBox.FiesMsgBox.Show("If you change the company,any related or unsaved data will be lost. Do you wish to continue ?", GStrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.YNy, FiesMessageBox.FiesMsgBox.CYIcon.Question) = Windows.Forms.DialogResult.Yes) Then
            GblnChangeCompany = True
            ' The new instance starts from the application folder, then End stops this process at
            ' once, without the usual form closing events.
            Shell(My.Application.Info.DirectoryPath & strExeName & strParameters, AppWinStyle.NormalFocus)
            End
        Else
            GblnChangeCompany = False
        End If

    End Sub
End Class
