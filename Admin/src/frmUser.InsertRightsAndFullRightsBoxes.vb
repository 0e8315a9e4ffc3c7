' Writes a user's permission choices from the form's grids into rights tables, and drives the
' "full rights" checkboxes that fill those grids. Each checkbox handler sets the right columns of
' every row in one grid to 1 or 0 and brings that grid's tab forward. The insert functions later
' read the same columns, build a rights string per row and insert one record for each row that has
' any right set. Both insert paths share the form's commands sqlforAcc and sqlforRes and set
' blnRights whenever a row is written, and most handlers log, show and close the form on any
' error.
Imports System.Data.SqlClient
Imports CommonModule.ClsCommonDB


Partial Friend Class frmUser
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Set to True by both insert functions as soon as one rights row is written; nothing here
    ''' resets it to False.
    ''' </summary>
    Private blnRights As Boolean
    ''' <summary>
    ''' When True, chkFullReservationReports_Click returns at once and leaves the report grid
    ''' unchanged.
    ''' </summary>
    Private BlnNotFull As Boolean

#Region " insert the user right functionality"
    ''' <summary>
    ''' Inserts one row with right 'P' for each grid row whose column 2 is ticked, taking the
    ''' interface ID from column 0; rows left unticked are skipped, so an empty or fully unticked
    ''' grid inserts nothing and returns True.
    ''' </summary>
    Private Function InsertReportRight(ByVal strModule As String, ByVal ugGrid As Infragistics.Win.UltraWinGrid.UltraGrid, ByVal ConObj As Object, ByVal strTableName As String) As Boolean
        Try
            Dim intIndex As Integer
            Dim strRights As String
            For intIndex = 0 To ugGrid.Rows.Count - 1
                strRights = ""
                ' The quotes are part of the value because it is placed straight into the SQL
                ' text; strModule is concatenated the same way, so the caller must pass it already
                ' in literal form.
                If ugGrid.Rows(intIndex).Cells(2).Value = True Then strRights = "'P'"
                If Trim(strRights) = "" Then Continue For
                blnRights = True
                ' ConObj is late bound; a connection whose database is "accounts" writes through
                ' sqlforAcc, and any other database writes through sqlforRes.
                If ConObj.ConString.Database = "accounts" Then
                    sqlforAcc.CommandText = "insert into " + strTableName + " (userid,companyid,modulecode,InterfaceID,functionrights ) values (" & intUserid & "," & intCompanyid & "," & strModule & ", " & ugGrid.Rows(intIndex).Cells(0).Value & "," & strRights & ")"
                    sqlforAcc.ExecuteNonQuery()
                Else
                    sqlforRes.CommandText = "insert into " + strTableName + " (userid,companyid,modulecode,InterfaceID,functionrights ) values (" & intUserid & "," & intCompanyid & "," & strModule & ", " & ugGrid.Rows(intIndex).Cells(0).Value & "," & strRights & ")"
                    sqlforRes.ExecuteNonQuery()
                End If
            Next
        Catch ex As Exception
            ' Any failure stops the loop and returns False; rows already inserted in earlier
            ' iterations are not undone here.
            Return False
        Finally
        End Try

        Return True
    End Function


    ''' <summary>
    ''' Builds a letter string from columns 2 to 6 of each row and inserts it with the interface ID
    ''' from column 1. Module "acc" and "bgt" rows go through sqlforAcc into userrights, and "res"
    ''' rows go through sqlforRes into userrightsdetails. Returns True once all rows are done, or
    ''' False on the first failed insert.
    ''' </summary>
    Private Function InsertUserRight(ByVal strModule As String, ByVal ugGrid As Infragistics.Win.UltraWinGrid.UltraGrid) As Boolean
        Try
            Dim colSel As Integer
            Dim strRights As String
            Dim rowIndex As Integer
            Dim strSQL As String
            For rowIndex = 0 To ugGrid.Rows.Count - 1
                strRights = ""
                ' Columns map in order to N, E, U, D, P, so a row with columns 2, 4 and 6 ticked
                ' gives "NUP".
                For colSel = 2 To 6
                    If ugGrid.Rows(rowIndex).Cells(colSel).Value = True Then
                        Select Case colSel
                            Case 2
                                strRights = strRights & "N"
                            Case 3
                                strRights = strRights & "E"
                            Case 4
                                strRights = strRights & "U"
                            Case 5
                                strRights = strRights & "D"
                            Case 6
                                strRights = strRights & "P"
                            Case Else
                        End Select
                    End If
                Next colSel
                ' Extra letters depend on the module and the interface ID together with a form
                ' checkbox: V and A only for res rows 1508 or 1509, C for res row 1818, and R for
                ' acc row 3001. Res row 1508 with both rate boxes checked and "NE" ticked becomes
                ' "NEVA".
                If ((ugGrid.Rows(rowIndex).Cells(1).Value = 1508) Or (ugGrid.Rows(rowIndex).Cells(1).Value = 1509)) And (Chkrateverify.Checked) And (strModule = "res") Then
                    strRights = strRights & "V"
                End If
                If ((ugGrid.Rows(rowIndex).Cells(1).Value = 1508) Or (ugGrid.Rows(rowIndex).Cells(1).Value = 1509)) And (Chkrateament.Checked) And (strModule = "res") Then
                    strRights = strRights & "A"
                End If
                If (ChkStopSalesAmend.Checked) And (ugGrid.Rows(rowIndex).Cells(1).Value = 1818) And (strModule = "res") Then
                    strRights = strRights & "C"
                End If
                If ugGrid.Rows(rowIndex).Cells(1).Value = 3001 And Me.chkToinvNo.Checked And strModule = "acc" Then
                    strRights = strRights & "R"
                End If
                Try
                    ' Rows with no letters are skipped, so no record holds an empty rights string.
                    If Trim(strRights) = "" Then Continue For
                    blnRights = True
                    If strModule = "acc" Then
                        strSQL = "insert into userrights (UserID,CompanyID,ModuleCode,InterfaceID,FunctionRights) values (@UserID,@CompanyID,@ModuleCode,@InterfaceID,@FunctionRights)"
                        sqlforAcc.CommandText = "insert into userrights (UserID,CompanyID,ModuleCode,InterfaceID,FunctionRights) values (@UserID,@CompanyID,@ModuleCode,@InterfaceID,@FunctionRights)"
                        SetRightParameters(sqlforAcc, strModule, ugGrid.Rows(rowIndex).Cells(1).Value, strRights)
                        sqlforAcc.ExecuteNonQuery()
                    ElseIf strModule = "res" Then
                        ' Only this row is stored under module code "resR"; strModule is put back
                        ' to "res" after the insert so later rows still match the "res" checks
                        ' above.
                        If ugGrid.Rows(rowIndex).Cells(1).Value = 1831 Then
                            strModule = "resR"
                        End If
                        ' U is removed for every res row, so "NUP" is stored as "NP".
                        strRights = strRights.Replace("U", "")
                        strSQL = "insert into userrightsdetails (UserID,CompanyID,ModuleCode,InterfaceID,FunctionRights) values (@UserID,@CompanyID,@ModuleCode,@InterfaceID,@FunctionRights)"
                        sqlforRes.CommandText = "insert into userrightsdetails (UserID,CompanyID,ModuleCode,InterfaceID,FunctionRights) values (@UserID,@CompanyID,@ModuleCode,@InterfaceID,@FunctionRights)"
                        SetRightParameters(sqlforRes, strModule, ugGrid.Rows(rowIndex).Cells(1).Value, strRights)
                        sqlforRes.ExecuteNonQuery()
                        strModule = "res"
                    ElseIf strModule = "bgt" Then
                        sqlforAcc.CommandText = "insert into userrights (UserID,CompanyID,ModuleCode,InterfaceID,FunctionRights) values (@UserID,@CompanyID,@ModuleCode,@InterfaceID,@FunctionRights)"
                        SetRightParameters(sqlforAcc, strModule, ugGrid.Rows(rowIndex).Cells(1).Value, strRights)
                        sqlforAcc.ExecuteNonQuery()
                    End If
                Catch ex As Exception
                    ' A failed insert returns False straight away; because this catch returns, the
                    ' module reset after a "resR" row is not reached.
                    Return False
                Finally
                End Try
            Next
            Return True
        Catch ex As Exception
            ' When an error occurs outside the inserts, it is logged and shown and the form
            ' closes; no Return runs on this path, so the function gives the Boolean default,
            ' False.
            objLog.WriteEventLog(intCompanyid, intUserid, 0, objfrmUsers.Tag, "Albatross 2008", ex, Err())
            objLog.DisplayMessage(Err(), strMsgCaption)
            Me.Close()
        End Try
    End Function

    ''' <summary>
    ''' Clears and refills the five parameters on a command reused for every row; without the Clear,
    ''' a second row would add duplicate parameter names to the same command.
    ''' </summary>
    Private Sub SetRightParameters(ByVal sqlCmd As SqlCommand, ByVal strModule As String, ByVal objInterfaceID As Object, ByVal strRights As String)
        sqlCmd.Parameters.Clear()
        sqlCmd.Parameters.AddWithValue("@UserID", intUserid)
        sqlCmd.Parameters.AddWithValue("@CompanyID", intCompanyid)
        sqlCmd.Parameters.AddWithValue("@ModuleCode", strModule)
        sqlCmd.Parameters.AddWithValue("@InterfaceID", objInterfaceID)
        sqlCmd.Parameters.AddWithValue("@FunctionRights", strRights)
    End Sub
#End Region

#Region " Form Controls Events"


    ''' <summary>
    ''' Ticks or clears columns 2 to 6 on every reservation row to match the checkbox. It also sets
    ''' the three checkboxes that add V, A and C in InsertUserRight, so full rights include those
    ''' extra letters. Values of 1 and 0 are what the inserts later compare with True.
    ''' </summary>
    Private Sub chkFullReservationRights_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFullReservationRights.Click
        Try
            With UgResRights
                Dim intCount As Integer
                If chkFullReservationRights.Checked = True Then
                    For intCount = 0 To .Rows.Count - 1
                        .Rows(intCount).Cells(2).Value = 1
                        .Rows(intCount).Cells(3).Value = 1
                        .Rows(intCount).Cells(4).Value = 1
                        .Rows(intCount).Cells(5).Value = 1
                        .Rows(intCount).Cells(6).Value = 1
                    Next
                    Chkrateament.Checked = True
                    Chkrateverify.Checked = True
                    ChkStopSalesAmend.Checked = True
                Else
                    For intCount = 0 To .Rows.Count - 1
                        .Rows(intCount).Cells(2).Value = 0
                        .Rows(intCount).Cells(3).Value = 0
                        .Rows(intCount).Cells(4).Value = 0
                        .Rows(intCount).Cells(5).Value = 0
                        .Rows(intCount).Cells(6).Value = 0
                    Next
                    Chkrateament.Checked = False
                    Chkrateverify.Checked = False
                    ChkStopSalesAmend.Checked = False
                End If
                ' Shows tab 0 so the user sees the grid that was just changed.
                tabInterfaceRights.Tabs(0).Selected = True
            End With
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, 0, objfrmUsers.Tag, "Albatross 2008", ex, Err())
            objLog.DisplayMessage(Err(), strMsgCaption)
            Me.Close()
        End Try
    End Sub



    ''' <summary>
    ''' Sets columns 2 to 6 of every budget grid row to 1 or 0 to match the checkbox, then brings
    ''' tab 4 forward.
    ''' </summary>
    Private Sub chkfullbudrights_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkfullbudrights.Click
        Try
            With UgBud
                Dim intCount As Integer
                If chkfullbudrights.Checked = True Then
                    For intCount = 0 To .Rows.Count - 1
                        .Rows(intCount).Cells(2).Value = 1
                        .Rows(intCount).Cells(3).Value = 1
                        .Rows(intCount).Cells(4).Value = 1
                        .Rows(intCount).Cells(5).Value = 1
                        .Rows(intCount).Cells(6).Value = 1
                    Next
                Else
                    For intCount = 0 To .Rows.Count - 1
                        .Rows(intCount).Cells(2).Value = 0
                        .Rows(intCount).Cells(3).Value = 0
                        .Rows(intCount).Cells(4).Value = 0
                        .Rows(intCount).Cells(5).Value = 0
                        .Rows(intCount).Cells(6).Value = 0
                    Next
                End If
                tabInterfaceRights.Tabs(4).Selected = True
            End With
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, 0, objfrmUsers.Tag, "Albatross 2008", ex, Err())
            objLog.DisplayMessage(Err(), strMsgCaption)
            Me.Close()
        End Try
    End Sub


    ''' <summary>
    ''' Sets columns 2 to 6 of every accounts grid row to 1 or 0 to match the checkbox, then shows
    ''' tab 2; the acc-only R letter still depends on chkToinvNo, which this handler leaves alone.
    ''' </summary>
    Private Sub chkAccRights_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAccRights.Click
        Try
            With UgAcc
                Dim intCount As Integer
                If chkAccRights.Checked = True Then
                    For intCount = 0 To .Rows.Count - 1
                        .Rows(intCount).Cells(2).Value = 1
                        .Rows(intCount).Cells(3).Value = 1
                        .Rows(intCount).Cells(4).Value = 1
                        .Rows(intCount).Cells(5).Value = 1
                        .Rows(intCount).Cells(6).Value = 1
                    Next
                Else
                    For intCount = 0 To .Rows.Count - 1
                        .Rows(intCount).Cells(2).Value = 0
                        .Rows(intCount).Cells(3).Value = 0
                        .Rows(intCount).Cells(4).Value = 0
                        .Rows(intCount).Cells(5).Value = 0
                        .Rows(intCount).Cells(6).Value = 0
                    Next
                End If
                tabInterfaceRights.Tabs(2).Selected = True
            End With
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, 0, objfrmUsers.Tag, "Albatross 2008", ex, Err())
            objLog.DisplayMessage(Err(), strMsgCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Only column 2 is touched, matching the single P right that InsertReportRight reads from
    ''' report grids; tab 3 is then shown.
    ''' </summary>
    Private Sub chkAccReports_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAccReports.Click
        Try
            With ugAccRep
                Dim intCount As Integer
                If chkAccReports.Checked = True Then
                    For intCount = 0 To .Rows.Count - 1
                        .Rows(intCount).Cells(2).Value = 1
                    Next
                Else
                    For intCount = 0 To .Rows.Count - 1
                        .Rows(intCount).Cells(2).Value = 0
                    Next
                End If

                tabInterfaceRights.Tabs(3).Selected = True
            End With
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, 0, objfrmUsers.Tag, "Albatross 2008", ex, Err())
            objLog.DisplayMessage(Err(), strMsgCaption)
            Me.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Like the accounts report handler but for the reservation report grid and tab 1, and skipped
    ''' entirely while BlnNotFull is True.
    ''' </summary>
    Private Sub chkFullReservationReports_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFullReservationReports.Click
        Try
            If BlnNotFull Then Exit Sub
            With ugResReport
                Dim intCount As Integer
                If chkFullReservationReports.Checked = True Then
                    For intCount = 0 To .Rows.Count - 1
                        .Rows(intCount).Cells(2).Value = 1
                    Next
                Else
                    For intCount = 0 To .Rows.Count - 1
                        .Rows(intCount).Cells(2).Value = 0
                    Next
                End If
                tabInterfaceRights.Tabs(1).Selected = True
            End With
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, 0, objfrmUsers.Tag, "Albatross 2008", ex, Err())
            objLog.DisplayMessage(Err(), strMsgCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Records a view-only activity for the current user before closing, so leaving without saving
    ''' is still logged.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Try
            objclsRes.LogActivity(intCompanyid, intUserid, 0, Activity.ViewOnely, Me, "None", "None")
            Me.Close()

        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, 0, objfrmUsers.Tag, "Albatross 2008", ex, Err())
            objLog.DisplayMessage(Err(), strMsgCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Passes the key event to EnterKeyNavigate; this handler and the two below have no Handles
    ''' clause, so they run only where they are attached by AddHandler.
    ''' </summary>
    Private Sub txtConfirmPwd_KeyPress1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Try
            objclscommGen.EnterKeyNavigate(e)
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, 0, objfrmUsers.Tag, "Albatross 2008", ex, Err())
            objLog.DisplayMessage(Err(), strMsgCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Same Enter-key navigation and error handling as the confirm-password handler.
    ''' </summary>
    Private Sub txtPassword_KeyPress1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Try
            objclscommGen.EnterKeyNavigate(e)
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, 0, objfrmUsers.Tag, "Albatross 2008", ex, Err())
            objLog.DisplayMessage(Err(), strMsgCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Same Enter-key navigation and error handling as the two password handlers.
    ''' </summary>
    Private Sub txtUserName_KeyPress1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Try
            objclscommGen.EnterKeyNavigate(e)
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, 0, objfrmUsers.Tag, "Albatross 2008", ex, Err())
            objLog.DisplayMessage(Err(), strMsgCaption)
            Me.Close()
        End Try
    End Sub

#End Region

#Region " Designer Code "

#End Region

End Class
