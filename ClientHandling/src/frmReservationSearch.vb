' A launcher form whose buttons open other, separately held forms as modal dialogs for client
' reservation work. The two data-driven buttons first log the user action and run a query filtered
' by the global company ID. If the query finds nothing, they show an information message instead
' of opening the target form. Every handler, including Load, handles an exception the same way: it
' writes it to the event log, shows an error message and closes this form.
Option Strict Off
Option Explicit On
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic.Compatibility
Imports CaldanixMessageBox
Imports CrystalDecisions.Shared
Imports System.Data.SqlTypes
Imports CrystalDecisions.CrystalReports.Engine
Imports CommonModule


Friend Class frmReservationSearch
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Class-level reader used only by cmdTOConfirmReq_Click. It is kept as a field so that
    ''' handler's Finally block can reach and close it.
    ''' </summary>
    Dim dr As SqlDataReader
    ''' <summary>
    ''' Shared by every Catch block in the form to log the exception and then display the error.
    ''' </summary>
    Dim objLog As New VelraLia.WriteEventLog

    Private Sub cmdGenResortRequest_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdGenResortRequest.Click
        Try
            ' Opens the resort confirmation request form directly, with no pending-data check and
            ' no activity log entry, unlike the other two buttons.
            objfrmresortConfimreq.ShowDialog()
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()

        End Try


    End Sub

    Private Sub cmdTOConfirmReq_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdTOConfirmReq.Click
        Try
            ' The activity is logged before the query runs, so the entry is recorded even when
            ' nothing is pending.
            objUserActivity.LogActivity(intCompanyID, intUserID, intInterfaceid, ClsCommonDB.Activity.getValidate, Me, "None", "None")
            ' The query joins header, detail, room category, room type, meal plan and resort rows
            ' for the current company. The company ID is concatenated into the SQL text. The
            ' result serves only as an existence check, and none of its columns are read.
            dr = objClient.fnReturnRecordset("Select rh.ClientHeaderID" _
                                & ",rh.ClientHandlingNo,resort.name" _
                                & ", rad.arrivaldate,rad.depdate,rc.RoomCategoryDescription" _
                                & ",  rt.RoomDescription" _
                                & " , mp.MealDescription, Rad.NoOfRooms  from ClientHeader rh,ClientDetails rad" _
                                & ", RoomCategory rc  ,  RoomType rt,MealPlans mp,resort" _
                                & " where rh.companyId=rad.companyid" _
                                & " and rh.ClientHeaderID=rad.ClientHeaderID " _
                                & " and rh.companyid =  rad.companyid And rad.RoomCategoryId = rc.RoomCategoryId " _
                                & " and  rad.RoomTypeId=rt.RoomtypeId" _
                                & " and rad.MealPlanId=mp.mealid and  Rad.resortid = resort.resortid" _
                                & " And Rh.companyid = rc.companyid" _
                                & " And  rh.companyid = rt.companyid" _
                                & " And rh.companyid = mp.companyid  and rh.companyid=" & intCompanyID _
                                & " order by Rh.ClientHeaderID")
            ' With no rows, the handler shows a message and exits. The Finally block still closes
            ' the reader.
            If dr.HasRows = False Then
                CaldanixMsgBox.Show("No reservation pending for TO confirmation", GStrMsgBoxCaption, CaldanixMsgBox.CYButtons.Ok, CaldanixMsgBox.CYIcon.Information)
                Exit Sub
            End If
            ' The reader is closed before the modal dialog opens, so it is not left open while the
            ' user works in that form.
            dr.Close()
            objfrmTOconrim.ShowDialog()

        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()

        Finally
            ' This catches the Exit Sub and exception paths. Closing an already-closed
            ' SqlDataReader is harmless, and dr is Nothing only if no query has ever returned.
            If dr IsNot Nothing Then dr.Close()
        End Try

    End Sub

    Public Sub cmdWait_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdWait.Click
        Try
            objUserActivity.LogActivity(intCompanyID, intUserID, intInterfaceid, ClsCommonDB.Activity.getUpdate, Me, "None", "None")
            Dim objData As New DataTable
            ' SQL's <> yields unknown for NULL, so the explicit IS NULL test is needed to include
            ' details that have no status yet. Rows are ordered by header ID.
            objData = objClient.fnReturnDataTable("Select rh.ClientHeaderID, rh.ClientHandlingNo " _
                                    & ",rad.paxname,rad.ArrivalDate ,rad.depdate, " _
                                    & " resort.name, rh.BookingDate,rad.Status" _
                                    & " from ClientHeader  rh, ClientDetails rad,resort" _
                                    & " where  rh.companyId=rad.companyid and rh.ClientHeaderid=rad.ClientHeaderid" _
                                    & " and  rh.companyid=resort.companyid and rad.resortid=resort.resortid  " _
                                    & " and rh.companyid =" & intCompanyID & " AND (RAD.Status IS NULL OR RAD.Status <> 'Confirmed' ) order by Rh.ClientHeaderID  ")

            ' The wait-list form is opened only when at least one unconfirmed detail row exists.
            If objData.Rows.Count = 0 Then
                CaldanixMsgBox.Show("No pending request for Resort Confirm", GStrMsgBoxCaption, CaldanixMsgBox.CYButtons.Ok, CaldanixMsgBox.CYIcon.Information)
                Exit Sub
            End If
            With objfrmwaitres
                .ugMasterGrid.DataSource = objData
                ' Grid columns follow the SELECT list by position: column 0 is ClientHeaderID, and
                ' 1 to 7 map to the remaining fields in order. For example, column 6 is
                ' BookingDate, captioned "Confirm Date". Reordering the SELECT requires updating
                ' these indexes.
                .ugMasterGrid.DisplayLayout.Bands(0).Columns(0).Hidden = True
                .ugMasterGrid.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Reservation No"
                .ugMasterGrid.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Pax Name"
                .ugMasterGrid.DisplayLayout.Bands(0).Columns(3).Header.Caption = "Arr date"
                .ugMasterGrid.DisplayLayout.Bands(0).Columns(4).Header.Caption = "Dep date"
                .ugMasterGrid.DisplayLayout.Bands(0).Columns(5).Header.Caption = "Resort Name"
                .ugMasterGrid.DisplayLayout.Bands(0).Columns(6).Header.Caption = "Confirm Date"
                .ugMasterGrid.DisplayLayout.Bands(0).Columns(7).Header.Caption = "Status"

                ' Widths are set only for the visible columns 1 to 7.
                .ugMasterGrid.DisplayLayout.Bands(0).Columns(1).Width = 95
                .ugMasterGrid.DisplayLayout.Bands(0).Columns(2).Width = 150
                .ugMasterGrid.DisplayLayout.Bands(0).Columns(3).Width = 75
                .ugMasterGrid.DisplayLayout.Bands(0).Columns(4).Width = 75
                .ugMasterGrid.DisplayLayout.Bands(0).Columns(5).Width = 150
                .ugMasterGrid.DisplayLayout.Bands(0).Columns(6).Width = 100
                .ugMasterGrid.DisplayLayout.Bands(0).Columns(7).Width = 75

                ' This blocks until the wait-list form closes, and the grid keeps this DataTable
                ' as its source.
                .ShowDialog()
            End With
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()

        End Try

    End Sub

    Private Sub frmReservationSearch_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Try
            ' Load only enables the generate-request button.
            cmdGenResortRequest.Enabled = True
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()

        End Try

    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Try
            ' Closing is logged under the print activity code before the form closes.
            objUserActivity.LogActivity(intCompanyID, intUserID, intInterfaceid, ClsCommonDB.Activity.getPrint, Me, "None", "None")
            Me.Close()
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()

        End Try

    End Sub
End Class
