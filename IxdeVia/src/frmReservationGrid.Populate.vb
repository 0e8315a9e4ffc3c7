' Loads reservations into ugMasterGrid and marks each row by its status. frm_Load reads company
' settings and builds the reservation query, optionally limited by a look-back window of days. It
' stores the query in popSqL and passes it to ReservationGridPopulate. That method binds the
' result, sets row colours and status images, and calls loadGrid. It then enables commands from
' the user's rights string and the first row's status. Each time the form is activated, it
' refreshes the arrival and departure dates of the row at intGridIndex; all cell indices follow
' the column order of frm_Load's query.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports CrystalDecisions.Shared
Partial Friend Class frmReservationGrid
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Runs on every activation. blnFirstTime is cleared only the first time, but the date refresh
    ''' below repeats whenever the form regains focus.
    ''' </summary>
    Private Sub frmReservationGrid_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
        If blnFirstTime = True Then
            If ugMasterGrid.Rows.Count > 1 Then
            End If
            blnFirstTime = False
        End If
        Dim rsSingle As SqlDataReader = Nothing
        Try
            ' Reads the accommodation dates for the reservation in the row at intGridIndex, whose
            ' cell 0 holds reservationid. Any exception, such as no row being returned, is
            ' swallowed and leaves cells 9 and 10 as they were.
            rsSingle = objclscommRes.fnReturnRecordset("select ArrDate,DepDate  from vwReservationAccomodationDetails where ReservationID =" & ugMasterGrid.Rows(intGridIndex).Cells(0).Value & "and CompanyID=" & GintCompanyID)
            ' Cells 9 and 10 are Arrdate and Depdate in the grid's column order. The values read
            ' here replace the min/max values computed by the list query.
            ugMasterGrid.Rows(intGridIndex).Cells(9).Value = rsSingle.GetValue(0)
            ugMasterGrid.Rows(intGridIndex).Cells(10).Value = rsSingle.GetValue(1)
        Catch ex As Exception

        Finally
            ' Closed in Finally so the reader is released whether or not the lookup failed.
            If rsSingle IsNot Nothing Then rsSingle.Close()
        End Try
        cmdnew.Focus()
    End Sub
    Sub details()

    End Sub

    'To populate the reservation grid by calling the values depending upon the search criteria specified by the operator,
    'If no search criteria is specified then all the new reservations (including the properties in a rollover Fashion) will be appended at the top of the grid.
    Sub ReservationGridPopulate(ByVal strQuery As String)
        Dim DT As New DataTable
        Dim i As Integer
        Dim imagebtn As Image
        ' strQuery must return its columns in the same order as frm_Load's query, because every
        ' cell index below is positional.
        DT = objclscommRes.fnReturnDataTable(strQuery)
        ' The extra Status column holds no data. It becomes cell 20, which only carries the
        ' background image chosen for each row.
        DT.Columns.Add(New DataColumn("Status", GetType(String)))

        ' Binding happens before the images load, so a missing image file throws after the grid
        ' already shows the new rows.
        ugMasterGrid.DataSource = DT
        Dim AppPath As String = Application.StartupPath

        Dim P1, P2, P3, p4, p5, p6, p7, p8, p9 As Image
        ' The P images serve Confirmed rows, the W images Wait List rows and the R images "Booking
        ' Request" rows. Every file is read from the Confirm folder under the startup path on each
        ' call.
        P1 = Image.FromFile(AppPath + "/Confirm/ccc.gif")
        P2 = Image.FromFile(AppPath + "/Confirm/ccr.gif")
        P3 = Image.FromFile(AppPath + "/Confirm/ccw.gif")
        p4 = Image.FromFile(AppPath + "/Confirm/crc.gif")
        p5 = Image.FromFile(AppPath + "/Confirm/crr.gif")
        p6 = Image.FromFile(AppPath + "/Confirm/crw.gif")
        p7 = Image.FromFile(AppPath + "/Confirm/cwc.gif")
        p8 = Image.FromFile(AppPath + "/Confirm/cwr.gif")
        p9 = Image.FromFile(AppPath + "/Confirm/cww.gif")

        Dim WCCPic, WCRPic, WCWPic, WRCPic, WRRPic, WRWPic, WWCPic, WWRPic, WWWPic As Image

        WCCPic = Image.FromFile(AppPath + "/Confirm/wcc.gif")
        WCRPic = Image.FromFile(AppPath + "/Confirm/wcr.gif")
        WCWPic = Image.FromFile(AppPath + "/Confirm/wcw.gif")
        WRCPic = Image.FromFile(AppPath + "/Confirm/wrc.gif")
        WRRPic = Image.FromFile(AppPath + "/Confirm/wrr.gif")
        WRWPic = Image.FromFile(AppPath + "/Confirm/wrw.gif")
        WWCPic = Image.FromFile(AppPath + "/Confirm/wwc.gif")
        WWRPic = Image.FromFile(AppPath + "/Confirm/wwr.gif")
        WWWPic = Image.FromFile(AppPath + "/Confirm/www.gif")
        Dim R1, R2, R3, R4, R5, R6, R7, R8, R9 As Image

        R1 = Image.FromFile(AppPath + "/Confirm/rcc.gif")
        R2 = Image.FromFile(AppPath + "/Confirm/rcr.gif")
        R3 = Image.FromFile(AppPath + "/Confirm/rcw.gif")
        R4 = Image.FromFile(AppPath + "/Confirm/rrc.gif")
        R5 = Image.FromFile(AppPath + "/Confirm/rrr.gif")
        R6 = Image.FromFile(AppPath + "/Confirm/rrw.gif")
        R7 = Image.FromFile(AppPath + "/Confirm/rwc.gif")
        R8 = Image.FromFile(AppPath + "/Confirm/rwr.gif")
        R9 = Image.FromFile(AppPath + "/Confirm/rww.gif")

        ' imagebtn marks cancelled rows. imagebtn2 replaces it when the cancellation date equals
        ' the arrival date.
        imagebtn = Image.FromFile(AppPath + "/Confirm/can.gif")
        Dim imagebtn2 As Image
        imagebtn2 = Image.FromFile(AppPath + "/Confirm/noShow.gif")


        For i = 0 To ugMasterGrid.Rows.Count - 1
            ' Cell 15 is 'a' when ResortMail is 1, because of the query's CASE. Image 14 then goes
            ' on cell 6, the resort name. A null value arrives as DBNull, whose ToString is an
            ' empty string, so it does not match.
            If ugMasterGrid.Rows(i).Cells(15).Value.ToString = "a" Then
                ugMasterGrid.Rows(i).Cells(6).Appearance.Image = ImageList1.Images(14)
            End If
            ' Likewise, cell 16 (ToMail) marks cell 7, the tour operator name.
            If ugMasterGrid.Rows(i).Cells(16).Value.ToString = "a" Then
                ugMasterGrid.Rows(i).Cells(7).Appearance.Image = ImageList1.Images(14)
            End If

            ' Cell 11 is reservationstatus. Only these exact spellings get a colour other than
            ' fuchsia, including the double space in "Booking  Request".
            If ugMasterGrid.Rows(i).Cells(11).Value.ToString = "Cancelled" Then


                ugMasterGrid.Rows(i).Appearance.ForeColor = Color.Red
                ugMasterGrid.Rows(i).Cells(20).Appearance.ImageBackground = imagebtn
                ' Cell 17 is CancellationDate and cell 9 is Arrdate, compared late-bound under
                ' Option Strict Off. When they are equal, the no-show image replaces the cancel
                ' image.
                If ugMasterGrid.Rows(i).Cells(17).Value = ugMasterGrid.Rows(i).Cells(9).Value Then
                    ugMasterGrid.Rows(i).Cells(20).Appearance.ImageBackground = imagebtn2
                End If
            ElseIf ugMasterGrid.Rows(i).Cells(11).Value.ToString = "Confirmed" Then

                ugMasterGrid.Rows(i).Appearance.ForeColor = Color.Green
                Dim statusval As String
                ' Cell 1 is TOStatus concatenated with ResortStatus. For example, "Confirm" plus
                ' "On Request" gives "ConfirmOn Request", which selects P2. A combination not
                ' listed leaves cell 20 without an image.
                statusval = ugMasterGrid.Rows(i).Cells(1).Value.ToString

                Select Case statusval
                    Case "ConfirmConfirm"
                        ugMasterGrid.Rows(i).Cells(20).Appearance.ImageBackground = P1


                    Case "ConfirmOn Request"
                        ugMasterGrid.Rows(i).Cells(20).Appearance.ImageBackground = P2

                    Case "ConfirmWait List"
                        ugMasterGrid.Rows(i).Cells(20).Appearance.ImageBackground = P3

                    Case "On RequestConfirm"
                        ugMasterGrid.Rows(i).Cells(20).Appearance.ImageBackground = p4


                    Case "On RequestWait List"
                        ugMasterGrid.Rows(i).Cells(20).Appearance.ImageBackground = p6

                    Case "Wait ListConfirm"

                        ugMasterGrid.Rows(i).Cells(20).Appearance.ImageBackground = p7

                    Case "Wait ListOn Request"

                        ugMasterGrid.Rows(i).Cells(20).Appearance.ImageBackground = p8
                    Case "Wait ListWait List"

                        ugMasterGrid.Rows(i).Cells(20).Appearance.ImageBackground = p9
                    Case "On RequestOn Request"


                        ugMasterGrid.Rows(i).Cells(20).Appearance.ImageBackground = p5
                End Select
            ElseIf ugMasterGrid.Rows(i).Cells(11).Value.ToString = "Booking  Request" Then

                ugMasterGrid.Rows(i).Appearance.ForeColor = Color.Blue


                Dim statusval1 As String
                ' The same nine combinations as the Confirmed branch, mapped to the R images.
                statusval1 = ugMasterGrid.Rows(i).Cells(1).Value.ToString

                Select Case statusval1
                    Case "ConfirmConfirm"
                        ugMasterGrid.Rows(i).Cells(20).Appearance.ImageBackground = R1


                    Case "ConfirmOn Request"
                        ugMasterGrid.Rows(i).Cells(20).Appearance.ImageBackground = R2

                    Case "ConfirmWait List"
                        ugMasterGrid.Rows(i).Cells(20).Appearance.ImageBackground = R3

                    Case "On RequestConfirm"
                        ugMasterGrid.Rows(i).Cells(20).Appearance.ImageBackground = R4


                    Case "On RequestWait List"
                        ugMasterGrid.Rows(i).Cells(20).Appearance.ImageBackground = R6

                    Case "Wait ListConfirm"

                        ugMasterGrid.Rows(i).Cells(20).Appearance.ImageBackground = R7

                    Case "Wait ListOn Request"

                        ugMasterGrid.Rows(i).Cells(20).Appearance.ImageBackground = R8
                    Case "Wait ListWait List"

                        ugMasterGrid.Rows(i).Cells(20).Appearance.ImageBackground = R9
                    Case "On RequestOn Request"


                        ugMasterGrid.Rows(i).Cells(20).Appearance.ImageBackground = R5
                End Select
            ElseIf ugMasterGrid.Rows(i).Cells(11).Value.ToString = "Wait List" Then

                ugMasterGrid.Rows(i).Appearance.ForeColor = Color.Black

                '13/ 1 
                Dim statusval As String
                ' The same nine combinations again, mapped to the W images.
                statusval = ugMasterGrid.Rows(i).Cells(1).Value.ToString

                Select Case statusval
                    Case "ConfirmConfirm"
                        ugMasterGrid.Rows(i).Cells(20).Appearance.ImageBackground = WCCPic

                    Case "ConfirmOn Request"
                        ugMasterGrid.Rows(i).Cells(20).Appearance.ImageBackground = WCRPic

                    Case "ConfirmWait List"
                        ugMasterGrid.Rows(i).Cells(20).Appearance.ImageBackground = WCWPic
                    Case "On RequestConfirm"
                        ugMasterGrid.Rows(i).Cells(20).Appearance.ImageBackground = WRCPic
                    Case "On RequestWait List"
                        ugMasterGrid.Rows(i).Cells(20).Appearance.ImageBackground = WRWPic
                    Case "Wait ListConfirm"
                        ugMasterGrid.Rows(i).Cells(20).Appearance.ImageBackground = WWCPic
                    Case "Wait ListOn Request"
                        ugMasterGrid.Rows(i).Cells(20).Appearance.ImageBackground = WWRPic
                    Case "Wait ListWait List"
                        ugMasterGrid.Rows(i).Cells(20).Appearance.ImageBackground = WWWPic
                    Case "On RequestOn Request"
                        ugMasterGrid.Rows(i).Cells(20).Appearance.ImageBackground = WRRPic
                End Select
                '13/ 1 end
            Else
                ' Any other status, including an empty one, is shown in fuchsia with no image in
                ' cell 20.
                ugMasterGrid.Rows(i).Appearance.ForeColor = Color.Fuchsia
            End If
        Next
        ' loadGrid runs only after every row has been coloured and given its images.
        loadGrid()

        Dim rsRights As SqlDataReader
        ' Rights for this company, user and interface come back as a string of letters. N, E and D
        ' are tested below.
        rsRights = objclscommRes.fnReturnRecordset("select FunctionRights from userrightsdetails where (companyid = " & GintCompanyID & " )and (userid = " & GintUserID & ") and (interfaceid = " & GintInetfaID & " )")
        If rsRights.HasRows Then
            strRights = rsRights.GetValue(0)
            ' InStr returns the 1-based position or 0. Under Option Strict Off a nonzero position
            ' counts as True; for example, "NED" gives 1 for N.
            If InStr(1, strRights, "N") Then
                cmdnew.Enabled = True
                ToolStrip1.Items(0).Enabled = True
                TpNew.Enabled = True
            Else
                cmdnew.Enabled = False
                TpNew.Enabled = False
                ToolStrip1.Items(0).Enabled = False
            End If
            If InStr(1, strRights, "E") Then
                CmdEdit.Enabled = True
                cmdAmend.Enabled = True
                ToolStripMenuItemAmend.Enabled = True
                TEdit.Enabled = True
                cmdReInstate.Enabled = True
                ToolStrip1.Items(1).Enabled = True
            Else
                CmdEdit.Enabled = False
                cmdAmend.Enabled = False
                TEdit.Enabled = False
                ToolStripMenuItemAmend.Enabled = False
                cmdReInstate.Enabled = False
                ToolStrip1.Items(1).Enabled = False
            End If
            If InStr(1, strRights, "D") Then
                CmdDelete.Enabled = True
                ' deleteflag is only ever set True in this method, never reset. The first-row
                ' block below re-enables deletion only when it is True.
                deleteflag = True
                TCancel.Enabled = True
            Else
                CmdDelete.Enabled = False
                TCancel.Enabled = False
            End If

            ' This runs only when a rights row exists. Otherwise the buttons keep whatever state
            ' they had and no row is preselected.
            If ugMasterGrid.Rows.Count <> 0 Then
                ugMasterGrid.Rows(0).Selected = True
                ugMasterGrid.Rows(0).Activated = True
                ' The first row's status overrides the rights-based settings above. A cancelled
                ' reservation enables reinstatement and disables deletion and cancellation,
                ' regardless of the E and D letters.
                If ugMasterGrid.Rows(0).Cells(11).Value = "Cancelled" Then
                    cmdReInstate.Enabled = True
                    CmdDelete.Enabled = False

                    tstate.Enabled = True
                    thistory.Enabled = False
                    TCancel.Enabled = False
                    ToolStrip1.Items(5).Enabled = True
                    ToolStrip1.Items(6).Enabled = False
                    ToolStrip1.Items(3).Enabled = False
                Else
                    ' For an active row, deletion is restored only when D rights were granted in
                    ' this call or an earlier one.
                    If deleteflag = True Then
                        TCancel.Enabled = True
                        CmdDelete.Enabled = True
                    End If
                    cmdReInstate.Enabled = False
                    cmdRemarks.Enabled = True
                    tstate.Enabled = False
                    thistory.Enabled = True
                    ToolStrip1.Items(5).Enabled = False
                    ToolStrip1.Items(6).Enabled = True
                    ToolStrip1.Items(3).Enabled = True
                End If
            End If

        End If
        rsRights.Close()
    End Sub
    Sub frm_Load()
        ' Set before any early exit, so the next activation clears it even if the grid was never
        ' loaded.
        blnFirstTime = True
        Dim rsSingle As SqlDataReader
        Dim strName As String = Nothing
        Dim datedate As Date = Nothing
        Dim NoOfdayCount As Integer
        ' If the company has no settings row, the method returns without populating the grid.
        rsSingle = objclscommRes.fnReturnRecordset("select multipleresort from  settings where  companyid=" & GintCompanyID & "")
        If rsSingle.HasRows = False Then
            rsSingle.Close()
            Exit Sub
        End If
        ' The multipleresort setting chooses between the two query texts below.
        blnMresort = rsSingle.GetValue(0)
        rsSingle.Close()
        If blnHotel Then
            cmdHotelAmend.Visible = True
        End If
        ' Round-trips the product date through a yyyy/MM/dd string. This drops any time of day
        ' before the date is used as a filter bound.
        dtmProductDateR = Format$(dtmProductDateR, "yyyy/MM/dd")
        NoOfdayCount = objclscommRes.fnReturnField("select  noofpreviousdays  from  Settings  where companyid= " & GintCompanyID)
        datedate = Format(datedate, "yyyy/MM/dd")
        ' The look-back start is the product date minus noofpreviousdays. For example, 7 days
        ' admits reservations made no earlier than a week before the product date.
        datedate = DateAdd(DateInterval.Day, -(NoOfdayCount), dtmProductDateR)
        ' With a count of 0 or less, strName stays Nothing and every reservation of the company is
        ' listed. With a positive count, only reservations departing on or after the product date
        ' and created on or after the look-back start are kept.
        If NoOfdayCount > 0 Then
            strName = "and rad.DepDate >='" & Format$(dtmProductDateR, "yyyy/MM/dd") & "'and rh.reservationdate >='" & Format(datedate, "yyyy/MM/dd") & "' "
        End If

        If blnMresort = True Then
            ' Both query texts return the same twenty columns in the same order. Each reservation
            ' is one group, with minimum arrival, maximum departure and only the pax with paxid 1,
            ' newest reservation first. ReservationGridPopulate's cell indices depend on this
            ' order.
            strQuery = "select  rh.reservationid,  rh.TOStatus + rh.ResortStatus   as C   , rh.reservationno ,rh.resortrequestno,rh.toreqno,rh.reservationdate,r.name,t.toname , rpx.paxname, min(rad.arrdate) as Arrdate, max(rad.depdate) as Depdate, rh.reservationstatus,rh.cancelledbit,rh.toid,rh.resortid , CASE WHEN rh.ResortMail=1 then 'a' else '' end as ResortMail ,CASE WHEN rh.ToMail=1 then 'a' else '' end as ToMail ,rh.CancellationDate,uh.username as CreatedUser,ush.username as ModifiedUser from  reservationheader rh (nolock),resort r (nolock),touroperator t (nolock),  reservationpaxdetails rpx (nolock) ,reservationaccomodationdetails rad (nolock),userheader uh,userheader ush  where r.resortid=rh.resortid and t.toid=rh.toid and  rh.reservationid =rpx.reservationid and rad.reservationid=rh.reservationid and r.companyid=rh.companyid and   t.companyid=rh.companyid and rpx.companyid=rh.companyid and rad.companyid=rh.companyid and paxid=1  and rh.createduser=uh.userid and rh.companyid=uh.companyid and rh.userid=ush.userid and rh.companyid=ush.companyid  and rh.Companyid=" & GintCompanyID & strName & " group by rh.ReservationID,rh.TOStatus,rh.ResortStatus,rh.ReservationNo,rh.ResortRequestNo,rh.ToReqNo,rh.ReservationDate,r.Name,t.TOName,rpx.PaxName,rh.ReservationStatus,rh.CancelledBit,rh.ToID,rh.ResortID,rh.ResortMail,rh.ToMail,rh.CancellationDate,uh.username,ush.username order by  rh.reservationid desc  "
        Else
            ' Differs from the other text only by repeated company join conditions and a repeated
            ' ReservationDate in the grouping, which do not change the rows returned.
            strQuery = "select    rh.reservationid, rh.TOStatus  + rh.ResortStatus as C    , rh.reservationno,rh.resortrequestno,rh.toreqno,rh.reservationdate,r.name,t.toname , rpx.paxname, min(rad.arrdate) as Arrdate, max(rad.depdate) as Depdate, rh.reservationstatus,rh.cancelledbit,rh.toid,rh.resortid,CASE WHEN rh.ResortMail=1 then 'a' else '' end as ResortMail ,CASE WHEN rh.ToMail=1 then 'a' else '' end as ToMail,rh.CancellationDate,uh.username as CreatedUser,ush.username as ModifiedUser from  reservationheader rh (nolock) ,resort r (nolock) ,touroperator t (nolock),  reservationpaxdetails rpx (nolock) ,reservationaccomodationdetails rad (nolock),userheader uh,userheader ush  where r.resortid=rh.resortid and t.toid=rh.toid and  rh.reservationid =rpx.reservationid and rad.reservationid=rh.reservationid and r.companyid=rh.companyid and   t.companyid=rh.companyid and rpx.companyid=rh.companyid and rad.companyid=rh.companyid and paxid=1  and rh.companyid=rpx.companyid and rh.companyid=rad.companyid  and rh.createduser=uh.userid and rh.companyid=uh.companyid and rh.userid=ush.userid and rh.companyid=ush.companyid  and rh.Companyid=" & GintCompanyID & strName & " group by rh.ReservationID,rh.TOStatus,rh.ResortStatus,rh.ReservationNo,rh.ResortRequestNo,rh.ToReqNo,rh.ReservationDate,r.Name,t.TOName,rpx.PaxName,rh.ReservationStatus,rh.CancelledBit,rh.ToID,rh.ResortID,rh.ResortMail,rh.ToMail,rh.ReservationDate,rh.CancellationDate,uh.username,ush.username order by  rh.reservationid  desc "
        End If
        popSqL = strQuery

        Call ReservationGridPopulate(strQuery)

    End Sub
    Private Sub frmReservationGrid_InputLanguageChanging(ByVal sender As Object, ByVal e As System.Windows.Forms.InputLanguageChangingEventArgs) Handles Me.InputLanguageChanging

    End Sub

    ''' <summary>
    ''' The form only gets KeyDown when KeyPreview is set or no child control consumes the key.
    ''' Otherwise Escape pressed inside the grid may not reach this handler.
    ''' </summary>
    Private Sub frmReservationGrid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim KeyCode As Short = e.KeyCode
        Select Case KeyCode
            Case System.Windows.Forms.Keys.Escape
            Me.Close()
        End Select

    End Sub
End Class
