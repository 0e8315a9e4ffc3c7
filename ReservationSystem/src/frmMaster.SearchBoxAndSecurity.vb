' Drives the master grid's search box and search-column combo, sets which New, Edit and Delete
' controls the user may use, and fills a departure-flight list on another form. Typing or changing
' the search column reruns Search and highlights the first visible row. Any error there is logged,
' shown and closes the form. SecurityCheck reads a rights string and enables or disables each
' action's button, menu item and toolbar item together.
Option Explicit On 
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.SqlClient
Partial Public Class frmMaster
    Inherits System.Windows.Forms.Form

	''' <summary>
	''' Enter becomes a Tab so focus moves to the next control; Up or Down hands focus to the grid
	''' so the arrow keys browse rows.
	''' </summary>
	Private Sub txtsearch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtsearch.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send("{Tab}")
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down Then ugMasterGrid.Focus()
	End Sub
	
	Private Sub txtsearch_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtsearch.TextChanged
		Try
			Call Search()
			
			' Runs only when the filter leaves at least one row, so the first visible match
			' becomes active and selected.
			If ugMasterGrid.Rows.FilteredInRowCount > 0 Then
				ugMasterGrid.Rows.GetRowAtVisibleIndex(0).Activated = True
				ugMasterGrid.Rows.GetRowAtVisibleIndex(0).Selected = True
			End If
			
		Catch ex As Exception
            Call objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err)
            Call objLog.DisplayMessage(Err, GStrMsgBoxCaption)
			Me.Close()
		End Try
		
	End Sub
	
    ''' <summary>
    ''' Rights are read from FunctionRights for the current company, user and interface;
    ''' strUserRights keeps the first read's value.
    ''' </summary>
    Public Sub SecurityCheck(ByVal intInterfaceid As Integer)
        intID = intInterfaceid
        Dim objSecurity As SqlClient.SqlDataReader
        Dim strSecurity As String
        objSecurity = objclscommRes.fnReturnRecordset("Select functionrights from UserRightsDetails where  companyid = " & intCompanyID & " and userid = " & intUserID & " and interfaceid= " & intInterfaceid)
        If objSecurity.HasRows Then
            strUserRights = objSecurity.GetValue(0)
        End If

        objSecurity = objclscommRes.fnReturnRecordset("Select FunctionRights from userrightsdetails where companyid = " & intCompanyID & " and  userid = " & intUserID & " and interfaceid = " & intInterfaceid)
        If objSecurity.HasRows Then
            strSecurity = objSecurity.GetValue(0)
        End If
        ' InStr returns the letter's position, and any nonzero position counts as True. For
        ' example, rights "NE" enable New and Edit and disable Delete.
        If InStr(1, strSecurity, "N") Then
            cmdNew.Enabled = True
            TpNew.Enabled = True
            ToolStrip1.Items.Item(0).Enabled = True
        Else
            cmdNew.Enabled = False
            TpNew.Enabled = False
            ToolStrip1.Items.Item(0).Enabled = False
        End If

        ' Edit rights also govern the ticket edit button.
        If InStr(1, strSecurity, "E") Then
            cmdEdit.Enabled = True
            TEdit.Enabled = True
            ToolStrip1.Items.Item(1).Enabled = True
            btnticketEdit.Enabled = True
        Else
            cmdEdit.Enabled = False
            TEdit.Enabled = False
            ToolStrip1.Items.Item(1).Enabled = False
            btnticketEdit.Enabled = False
        End If

        If InStr(1, strSecurity, "D") Then
            TDelete.Enabled = True
            cmdDelete.Enabled = True
            ' Toolbar items 0, 1 and 3 are switched here; item 2 is left as it is.
            ToolStrip1.Items.Item(3).Enabled = True
        Else
            cmdDelete.Enabled = False
            TDelete.Enabled = False
            ToolStrip1.Items.Item(3).Enabled = False
        End If
    End Sub

	Private Sub cboSearch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboSearch.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send("{Tab}")
    End Sub
	
	Private Sub cboSearch_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSearch.SelectedIndexChanged
		Try
			' The search text is cleared so the newly chosen column starts unfiltered.
			txtsearch.Text = ""
			Search()
		Catch ex As Exception
            Call objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err)
            Call objLog.DisplayMessage(Err, GStrMsgBoxCaption)
			Me.Close()
        End Try
	End Sub
	
	Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Loads the ticket form's departure combo with this company's schedules whose DepFltDay
    ''' matches the weekday name of the chosen departure date, ordered by DepTime. Times are
    ''' unpadded, so 09:05:00 shows as 9:5:0, and a null DepTime shows as 0:0:0.
    ''' </summary>
    Public Sub Dep_Flight_Load()
        Dim strDepFlt As String = "select  FlightSheduleID,DepFltNo   +' ' +  cast(datepart(hh,isnull(DepTime,0)) as varchar) +':'+cast(datepart(mi,isnull(DepTime ,0)) as varchar)+':'+cast(datepart(ss,isnull(DepTime ,0)) as varchar) from FlightSchedules where Companyid = " & intCompanyID & " and DepFltDay='" & Format(Weekday(obgFrmticker.dtpDepDate.Value), "dddd") & "' order by DepTime "
        objclscommRes.PopulateComboMultipleTable(obgFrmticker.cboDepFlt, "select  FlightSheduleID,DepFltNo   +' ' +  cast(datepart(hh,isnull(DepTime,0)) as varchar) +':'+cast(datepart(mi,isnull(DepTime ,0)) as varchar)+':'+cast(datepart(ss,isnull(DepTime ,0)) as varchar) from FlightSchedules where Companyid = " & intCompanyID & " and DepFltDay='" & Format(obgFrmticker.dtpDepDate.Value, "dddd") & "' order by DepTime ")
    End Sub
End Class
