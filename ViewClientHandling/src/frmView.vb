' Shows one handling client reservation, selected by GintReservationID, which the caller must set
' before the form loads. Load fills the header text boxes from the first vwHandlingClient row and
' binds every detail row of the reservation to ugRate. Clicking the grid, or pressing and
' releasing a key in it, re-reads the single selected detail row and overwrites the same text
' boxes. Every handler logs its error, shows a message and closes the form, so a failed query
' leaves nothing half-filled on screen.
Imports CommonModule.ClsCommonDB
Imports VelraLia.clsEventLog

Friend Class frmView
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Reservation key used by every query here; it stays 0 unless set before Show, which then
	''' matches no header.
	''' </summary>
	Public GintReservationID As Integer

	Private Sub frmView_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		' Runs a collection after the form and its grid data source have been released.
		GC.Collect()
	End Sub
    Private Sub frmView_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
    End Sub
    Private Sub frmView_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Try
            'Loading the data
            Call Load_Handling_Details()
            ' Selecting row 0 in code does not raise ugRate.Click, so the text boxes keep the
            ' header values until the user acts on the grid.
            If ugRate.Rows.Count > 0 Then
                ugRate.Rows(0).Selected = True
            End If
        Catch ex As Exception
            Call objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, " ", "Albatross 2008", ex, Err)
            Call objLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Public so the caller can refresh the form after changing the reservation.
    ''' </summary>
    Public Sub Load_Handling_Details()
        Dim rsTmp As SqlClient.SqlDataReader
        Dim rsTmp1 As SqlClient.SqlDataReader
        Dim strsqlstring As String
        Dim strsqlstring1 As String
        Try
            'Clearing the controls
            txtTO.Text = Nothing
            txtPax.Text = Nothing
            txtNationality.Text = Nothing
            txtRemarks.Text = Nothing
            txtResortstatus.Text = Nothing
            txtBednights.Text = Nothing
            txtSunstatus.Text = Nothing
            txtoperatorstatus.Text = Nothing
            txtUser.Text = Nothing
            'Query for mater loading
            strsqlstring = "Select * from vwHandlingClient where companyID=" & GintCompanyID & "  " & _
                                    "and  ClientHeaderID=" & GintReservationID & ""
            rsTmp = objcommres.fnReturnRecordset(strsqlstring)
            'Checking for the recordset
            If rsTmp.HasRows Then
                With rsTmp
                    'Modified Person
                    If Not IsDBNull(rsTmp.GetValue(4)) Then
                        strsqlstring1 = "Select UserName from UserHeader where UserID=" & rsTmp.GetValue(4) & " and companyid=" & GintCompanyID & ""
                        rsTmp1 = objcommres1.fnReturnRecordset(strsqlstring1)
                        If rsTmp1.HasRows Then
                            txtUser.Text = rsTmp1.GetValue(0)
                        End If
                    End If
                    'Assigning the values
                    txtreservationno.Text = rsTmp.GetValue(6)
                    txtTO.Text = rsTmp.GetValue(19) & " "
                    txtPax.Text = rsTmp.GetValue(23) & " "
                    txtNationality.Text = rsTmp.GetValue(41) & " "
                    ' Whole days between the two date columns, e.g. 2nd to 5th of a month gives 3.
                    txtBednights.Text = DateDiff(DateInterval.Day, rsTmp.GetValue(26), rsTmp.GetValue(27)) & " "
                    txtBookdate.Text = Format(rsTmp.GetValue(2), "dd/MM/yyyy")
                    txtRemarks.Text = rsTmp.GetValue(5) & " "
                    ' The select list fixes the grid column order, and the captions below and the
                    ' hidden ID in column 0 depend on that order; add columns only at the end.
                    ugRate.DataSource = objcommres.fnReturnDataTable("select Clientdetailid,ResortName,RoomCategoryCode as RoomCategory,RoomDescription as RoomType, MealCode as MealPlan,NoOfRooms,PaxNO,ArrDate,DepDate,ArrFlightNO,DepFlightNO,ArrResortName,DepResortName,ArrTransfer,DepTransfer from vwHandlingClient " & _
                                            " where companyID=" & GintCompanyID & "  " & _
                                            "and  ClientHeaderID=" & GintReservationID & " order by ArrDate asc")

                    ugRate.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Resort Name"
                    ugRate.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Room Category"
                    ugRate.DisplayLayout.Bands(0).Columns(3).Header.Caption = "Room Type"
                    ugRate.DisplayLayout.Bands(0).Columns(4).Header.Caption = "Meal Plan"
                    ugRate.DisplayLayout.Bands(0).Columns(5).Header.Caption = "No Of Rooms"
                    ugRate.DisplayLayout.Bands(0).Columns(6).Header.Caption = "No Of Pax"
                    ugRate.DisplayLayout.Bands(0).Columns(7).Header.Caption = "Arr Date"
                    ugRate.DisplayLayout.Bands(0).Columns(8).Header.Caption = "Dep Date"
                    ugRate.DisplayLayout.Bands(0).Columns(9).Header.Caption = "Arr Flight No"
                    ugRate.DisplayLayout.Bands(0).Columns(10).Header.Caption = "Dep Flight No"
                    ugRate.DisplayLayout.Bands(0).Columns(11).Header.Caption = "Arr Resort Name"
                    ugRate.DisplayLayout.Bands(0).Columns(12).Header.Caption = "Dep Resort Name"
                    ugRate.DisplayLayout.Bands(0).Columns(13).Header.Caption = "Arr Transfer"
                    ugRate.DisplayLayout.Bands(0).Columns(14).Header.Caption = "Dep Transfer"
                    ' Clientdetailid is hidden but still read by ugRate_Click through
                    ' row.Cells(0).
                    ugRate.DisplayLayout.Bands(0).Columns(0).Hidden = True
                End With
            End If
        Catch ex As Exception
            Call objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, " ", "Albatross 2008", ex, Err)
            Call objLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub
    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
        Try
            ' Records a View activity for this interface before the grid is unbound and the form
            ' closes.
            objcommres.LogActivity(GintCompanyID, GintUserID, GintInterfaceID, Activity.View, Me, "None", "None")

            ugRate.DataSource = Nothing
            Me.Close()
        Catch ex As Exception
            Call objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, " ", "Albatross 2008", ex, Err)
            Call objLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub
    Private Sub ugRate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ugRate.Click
        Dim intClientDetailID As Integer
        Dim rsTmp As SqlClient.SqlDataReader
        Dim row As Infragistics.Win.UltraWinGrid.UltraGridRow
        Dim rsTmp1 As SqlClient.SqlDataReader
        Dim strsqlstring As String
        Dim strsqlstring1 As String
        Try
            intClientDetailID = 0

            'for single select only
            For Each row In ugRate.Selected.Rows
                Try
                    intClientDetailID = row.Cells(0).Value
                Catch ex As Exception
                End Try
            Next
            ' Only a single selection reloads the text boxes, so a multi-select or empty selection
            ' keeps whatever is shown.
            If ugRate.Selected.Rows.Count <> 1 Then
                Exit Sub
            End If

            'Query for mater loading
            strsqlstring = "Select * from vwHandlingClient where companyID=" & GintCompanyID & "  " & _
                                    "and  ClientHeaderID=" & GintReservationID & " and clientdetailid=" & intClientDetailID & ""
            rsTmp = objcommres.fnReturnRecordset(strsqlstring)

            'Modified Person
            If rsTmp.HasRows Then
                With rsTmp
                    ' txtUser is not cleared first, so a null or unmatched user ID leaves the name
                    ' from the previously shown row.
                    If Not IsDBNull(rsTmp.GetValue(4)) Then
                        strsqlstring1 = "Select UserName from UserHeader where UserID=" & rsTmp.GetValue(4) & " and companyid=" & GintCompanyID & ""
                        rsTmp1 = objcommres1.fnReturnRecordset(strsqlstring1)
                        If rsTmp1.HasRows Then
                            txtUser.Text = rsTmp1.GetValue(0)
                        End If
                    End If

                    txtreservationno.Text = rsTmp.GetValue(6)
                    txtTO.Text = rsTmp.GetValue(19) & " "
                    txtPax.Text = rsTmp.GetValue(23) & " "
                    txtNationality.Text = rsTmp.GetValue(37) & " "
                    txtBednights.Text = DateDiff(DateInterval.Day, rsTmp.GetValue(26), rsTmp.GetValue(27)) & " "
                    txtBookdate.Text = Format(rsTmp.GetValue(2), "dd/MM/yyyy")
                    txtRemarks.Text = rsTmp.GetValue(5) & " "
                End With
            End If

        Catch ex As Exception
            Call objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, " ", "Albatross 2008", ex, Err)
            Call objLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub ugRate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ugRate.KeyDown
        Try
            ' KeyDown and KeyUp both call the click handler, so one key stroke queries the detail
            ' row twice; arrow keys thereby refresh the text boxes for the newly selected row.
            ugRate_Click(ugRate, New System.EventArgs())
        Catch ex As Exception
            Call objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, " ", "Albatross 2008", ex, Err)
            Call objLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub ugRate_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles ugRate.KeyPress
        Try
            ' Enter (character 13) with no active row activates and selects the first row, giving
            ' keyboard users a starting point; with an empty grid nothing happens.
            If Asc(e.KeyChar) = 13 AndAlso (ugRate.ActiveRow Is Nothing OrElse ugRate.ActiveRow.Index = -1) Then
                If ugRate.Rows.Count > 0 Then
                    With ugRate.Rows(0)
                        .Activated = True
                        .Selected = True
                    End With
                End If
                Exit Sub
            End If
        Catch ex As Exception
            Call objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, " ", "Albatross 2008", ex, Err)
            Call objLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub ugRate_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ugRate.KeyUp
        Try
            ' Runs after the key has moved the selection, so the text boxes reflect the row the
            ' user ended on.
            ugRate_Click(ugRate, New System.EventArgs())
        Catch ex As Exception
            Call objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, " ", "Albatross 2008", ex, Err)
            Call objLog.DisplayMessage(Err, gstrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

End Class
