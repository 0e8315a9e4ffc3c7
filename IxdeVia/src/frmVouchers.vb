' Lists confirmed, uncancelled reservations arriving on a chosen date in an Infragistics grid,
' lets the user mark rows and set their show-arrangement flag, then assigns voucher numbers and
' prints the vouchers through a Crystal Reports document. Load reads company settings into fields
' before the first DisplayResvDetail call, because the listing query and the voucher column depend
' on them. Rows are marked for printing by colouring them fuchsia, either by clicking or with the
' select-all check box. cmdPreview_Click_1 walks the fuchsia rows, writes voucher numbers and
' flags to ReservationHeader, builds the report selection, calls Savevouchers (which refreshes the
' grid) and shows the viewer. The Space key and the show-arrangement check box write
' VoucherShowArrangement to the database immediately rather than at print time.
Option Strict Off
Option Explicit On
Imports System.Data.SqlClient
Imports FiesMessageBox
Imports CommonModule
Friend Class frmVouchers
	Inherits System.Windows.Forms.Form
	Dim blnFirstTime As Boolean
    Dim intMPflag As Short
	Dim clsRCommonDB As Object 'Common db object
	'Reports
	Dim strSelectFormula As String
    ''' <summary>
    ''' Read from settings.SeperateVoucherNo at load. When it is above zero, the grid shows each
    ''' reservation's stored voucher number; otherwise it shows strVoucehrPrefix followed by the
    ''' booking number.
    ''' </summary>
    Dim intSepratevoucherno As Short
    ''' <summary>
    ''' Loaded only when separate voucher numbering is off, since that is the only case in which
    ''' DisplayResvDetail uses it.
    ''' </summary>
    Dim strVoucehrPrefix As String
    ''' <summary>
    ''' Chooses which arrival-date filter DisplayResvDetail applies to the listing query.
    ''' </summary>
    Dim blnMresort As Boolean
    Dim intgridselect As Integer = 0
    ''' <summary>
    ''' Set to "P" by preview. From then on, every grid refresh that finds rows also selects the row
    ''' at intgridselect, in addition to row 0.
    ''' </summary>
    Dim Gstrvoucherflag As String

    ''' <summary>
    ''' Column positions in the grid's single band. They must stay in the same order as the columns
    ''' DisplayResvDetail adds to its DataTable, because the formatting and the cell reads go by
    ''' position.
    ''' </summary>
    Const cReservationid As Short = 0
    Const cShowArrangements As Short = 1
    Const cBookingNo As Short = 2
    Const CResortName As Short = 3
    Const cTOName As Short = 4
    Const cPAXName As Short = 5
    Const cnoRooms As Short = 6
    Const cVoucherno As Short = 7


    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
        objUserActivity.LogActivity(GintCompanyID, GintUserID, mReservation.GintInterfaceID, ClsCommonDB.Activity.Btn_Close, Me, "None", "None")
        Me.Close()
    End Sub

    ''' <summary>
    ''' Records one issued voucher in the Vouchers table, then reloads the grid for the date in
    ''' dtpCurrentDate. Rows whose voucherchkBit was just raised drop out when the voucherchkBit
    ''' filter is active. Any failure is logged and shown, and the form closes.
    ''' </summary>
    Private Sub Savevouchers(ByRef strusername As String, ByVal Voucher As Object, ByVal Reservationid As Object)

        Dim varMaxNo As Integer

        Try

            ' The next VoucherID is computed per company, so IDs count up separately for each
            ' company.
            varMaxNo = objclscommRes.fnGetNextMaxNo("Vouchers", "voucherid", "companyid = " & GintCompanyID)
            ' Apostrophes in the voucher number are doubled so it stays inside its SQL string
            ' literal. The voucher date is the product date, not the arrival date shown in the
            ' grid.
            objclscommRes.fnInsertRecord("insert into Vouchers ( CompanyID,VoucherID,ReservationID,VoucherNo, " & " VoucherDate,Userid ) values (" & GintCompanyID & "," & varMaxNo & " ," & Val(Reservationid) & ",'" & Replace(CStr(Voucher), "'", "''") & "','" & Format(dtmProductDateR, "yyyy/MM/dd") & "'," & GintUserID & ")")
            intMPflag = 1

            DisplayResvDetail(dtpCurrentDate.Value)

        Catch ex As Exception
            objEventLog.WriteEventLog(GintCompanyID, GintUserID, mReservation.GintInterfaceID, "", gstrMsgBoxCaption, ex, Err())
            objEventLog.DisplayMessage(Err(), gstrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Reads the user's voucher rights and three company settings into fields, then fills the grid
    ''' for the day after the product date.
    ''' </summary>
    Private Sub frmVouchers_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim rscommon As SqlClient.SqlDataReader

        Try
            ' Rights for interfaces 1806 and 1807 are checked only when the form is opened with
            ' the NewVoucher tag. If the user holds both, the row read last decides intvou, since
            ' each match overwrites the value.
            If Me.Tag = "NewVoucher" Then

                rscommon = objclscommRes.fnReturnRecordset("select InterfaceID from userrightsdetails where companyid = " & GintCompanyID & " and InterfaceID in (1806,1807) and userid = " & GintUserID)
                If rscommon.HasRows Then
                    ' The loop body reads the current row before Read is called, which relies on
                    ' fnReturnRecordset returning the reader already on its first row.
                    Do
                        If Val(rscommon.Item("Interfaceid")) = 1806 Then
                            mReservation.intvou = 0
                        End If
                        If Val(rscommon.Item("Interfaceid")) = 1807 Then
                            mReservation.intvou = 1
                        End If
                    Loop While rscommon.Read
                End If
            End If


            ' The list starts at the arrivals of the day after the product date, while the
            ' arrival-date picker holds the product date itself.
            dtpCurrentDate.Value = dtmProductDateR.AddDays((1))
            dtpArrDate.Value = dtmProductDateR

            dtpCurrentDate.Value = dtmProductDateR.AddDays((1))
            dtpArrDate.Value = dtmProductDateR

            ' isnull(...,0) makes a missing setting count as combined numbering, that is zero.
            rscommon = objclscommRes.fnReturnRecordset("Select cast(isnull(SeperateVoucherNo,0) as integer)  from settings where companyid = " & GintCompanyID)
            If rscommon.HasRows Then
                intSepratevoucherno = Val(rscommon.GetValue(0))
            End If

            If intSepratevoucherno = 0 Then
                rscommon = objclscommRes.fnReturnRecordset("Select voucherPrefix  from settings where companyid = " & GintCompanyID)
                If rscommon.HasRows Then
                    strVoucehrPrefix = rscommon.GetValue(0)
                End If
            End If

            rscommon = objclscommRes.fnReturnRecordset("Select isnull(multipleresort,0)  from settings where companyid = " & GintCompanyID)
            If rscommon.HasRows Then
                ' A null multipleresort becomes 0 and is converted to Boolean by late binding
                ' under Option Strict Off.
                blnMresort = (rscommon.GetValue(0))
            End If

            DisplayResvDetail(dtpCurrentDate.Value)

            blnFirstTime = True
            Label1.Visible = True

            ' Scales all columns to fit the grid's width, so the fixed widths set in
            ' DisplayResvDetail act as relative sizes.
            ugMasterGrid.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns

        Catch ex As Exception
            objEventLog.WriteEventLog(GintCompanyID, GintUserID, mReservation.GintInterfaceID, "", gstrMsgBoxCaption, ex, Err())
            objEventLog.DisplayMessage(Err(), gstrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the grid for one arrival date. It runs the reservation query, turns each reader row
    ''' into a row of an eight-column DataTable, binds the table and applies captions and widths. It
    ''' is called from Load, from Savevouchers after each print, and from Enter in the date picker.
    ''' </summary>
    Private Sub DisplayResvDetail(ByVal dtmCurrentDate As Date)

        Dim dtrow As DataRow
        Dim dtmArrdate As Date
        Dim strconfirm As String = Nothing
        Dim blnsepPaxEntry As Boolean
        Dim rs As SqlDataReader
        Dim dt As DataTable
        Dim strQuery, strsamepaxbitquery As String
        Dim rsSamePaxBit As SqlClient.SqlDataReader
        Dim intreservationid As Integer
        Dim strReservationid As String

        Try

            strQuery = Nothing
            strsamepaxbitquery = Nothing

            ' Unless intvou is 1, only reservations whose voucherchkBit is still 0 are listed.
            ' Preview increments that bit, so printed reservations disappear on the next refresh.
            If intvou <> 1 Then
                strconfirm = " and voucherchkBit = 0 "
            End If

            dtmArrdate = dtmCurrentDate
            If blnMresort = True Then
                ' Joins header, lead pax (Paxid=1), first accommodation line (ResAccId=1), tour
                ' operator and resort, keeping confirmed and uncancelled bookings of the current
                ' company.
                strQuery = "Select distinct rh.ReservationNo ,r.Name,t.TONAME , rpx.paxname,rad.noOfrooms, " & _
                     " rh.reservationid,rh.voucherchkBit,rad.noofadults,rad.noofchild, " & _
                     " rad.noofinfants ,rh.Reservationid , rh.VoucherShowArrangement,VoucherNo " & _
                     " From reservationheader rh , reservationPaxDetails rpx, ReservationAccomodationDetails rad ,Touroperator t ,Resort r" & _
                     " where  rh.companyid =" & GintCompanyID & _
                     "and  rad.companyid = " & GintCompanyID & _
                     " And t.companyid = " & GintCompanyID & _
                     " and rh.resortid=r.resortid and r.companyid=rh.companyid and " & _
                     " rh.toid = t.toid And t.companyid = rh.companyid  and rh.ReservationId=rpx.ReservationId and rh.companyid = rpx.companyid and " & _
                     " rh.ReservationID = rad.ReservationID and t.toid = rh.toid and " & _
                     " rh.confirmchk = 1 And rh.CancelledBit = 0 " & _
                     " and rpx.Paxid=1  " & _
                     "and rh.Companyid=" & GintCompanyID & _
                     " and rad.ResAccId=1 " & strconfirm

                strQuery = strQuery & " and reservationno in  " & _
            " ( select distinct h.reservationno from reservationheader h, ReservationAccomodationDetails d " & _
            " where d.arrdate = '" & Format(dtmArrdate, "yyyy/MM/dd") & _
            "' and h.companyid = d.companyid  and h.reservationid = d.reservationid and h.companyid = " & GintCompanyID & _
            " )"


            Else
                strQuery = "Select distinct rh.ReservationNo ,r.Name,t.TONAME , rpx.paxname,rad.noOfrooms, " & _
                     " rh.reservationid,rh.voucherchkBit,rad.noofadults,rad.noofchild, " & _
                     " rad.noofinfants ,rh.Reservationid , rh.VoucherShowArrangement,VoucherNo " & _
                    " From reservationheader rh , reservationPaxDetails rpx, ReservationAccomodationDetails rad ,Touroperator t ,Resort r" & _
                     " where  rh.companyid =" & GintCompanyID & _
                     "and  rad.companyid = " & GintCompanyID & _
                     " And t.companyid = " & GintCompanyID & _
                     " and rh.resortid=r.resortid and r.companyid=rh.companyid and " & _
                     " rh.toid = t.toid And t.companyid = rh.companyid  and rh.ReservationId=rpx.ReservationId and rh.companyid = rpx.companyid and " & _
                     " rh.ReservationID = rad.ReservationID " & _
                     " and t.toid = rh.toid and " & _
                     " rh.confirmchk = 1 And rh.CancelledBit = 0 " & _
                     " and rpx.Paxid=1  " & _
                     "and rh.Companyid=" & GintCompanyID & _
                     " and rad.arrdate = '" & Format(dtmArrdate, "yyyy/MM/dd") & _
                     "' and rad.ResAccId=1 " & strconfirm

            End If

            ' sepPaxEntry decides where the pax total shown next to the lead name comes from.
            blnsepPaxEntry = objclscommRes.fnReturnField("select isnull(sepPaxEntry,0) from settings where companyid=" & GintCompanyID)

            ' Columns are created by position and then renamed; their order must match the
            ' cReservationid..cVoucherno constants.
            dt = New DataTable
            dt.Columns.Add()
            dt.Columns(0).ColumnName = "REservationid"
            dt.Columns.Add()
            dt.Columns(1).ColumnName = "cShowArrangements"
            dt.Columns.Add()
            dt.Columns(2).ColumnName = "cBookingNo"
            dt.Columns.Add()
            dt.Columns(3).ColumnName = "CResortName"
            dt.Columns.Add()
            dt.Columns(4).ColumnName = "cTOName"
            dt.Columns.Add()
            dt.Columns(5).ColumnName = "cPAXName"
            dt.Columns.Add()
            dt.Columns(6).ColumnName = "cnoRooms"
            dt.Columns.Add()
            dt.Columns(7).ColumnName = "cVoucherno"

            rs = objclscommRes.fnReturnRecordset(strQuery)
            If rs.HasRows Then
                Do

                    dtrow = dt.NewRow
                    intreservationid = Val(rs("REservationid"))
                    dtrow(0) = intreservationid
                    ' SA marks a reservation whose arrangements should show on the voucher; rows
                    ' without it leave the cell empty.
                    If rs("VoucherShowArrangement") = True Then
                        dtrow(1) = "SA"
                    End If
                    strReservationid = rs("ReservationNo").ToString
                    dtrow(2) = strReservationid

                    dtrow(3) = rs("Name")
                    dtrow(4) = rs("TONAME")

                    ' Without separate pax entry, the total is the sum of adults, children and
                    ' infants over the accommodation lines flagged samepaxbit; with it, the header
                    ' totals are used. For example, flagged lines with 2+1+0 and 1+0+0 give 4,
                    ' shown as the lead name followed by "   x  4".
                    If blnsepPaxEntry = False Then
                        rsSamePaxBit = objclscommRes2.fnReturnRecordset("Select  sum(rad.noofadults + rad.noofchild +  rad.noofinfants) as TotalPax " & _
                                                                    "  From  ReservationAccomodationDetails rad where   rad.companyid = " & GintCompanyID & " and rad.samepaxbit=1" & " and rad.ReservationID=" & intreservationid)
                    Else
                        rsSamePaxBit = objclscommRes2.fnReturnRecordset("Select  convert(int,totalpax + totalchild +  totalinfant) as TotalPax " & _
                                                                "  From  ReservationHeader rh where   rh.companyid = " & GintCompanyID & " and rh.ReservationID=" & intreservationid)
                    End If
                    dtrow(5) = rs("PaxName") & "   x  " & rsSamePaxBit("TotalPax")

                    dtrow(6) = rs("noOfrooms").ToString
                    ' With separate numbering, the stored voucherno is shown only if it is
                    ' non-blank and not a numeric zero. A "0" or blank leaves the cell empty so
                    ' that preview generates a number, while text such as "V12" is shown.
                    ' Otherwise the cell is the prefix plus the booking number, e.g. prefix "VC"
                    ' and booking 1025 give "VC1025".
                    If intSepratevoucherno > 0 Then
                        If Trim(rs("voucherno").ToString) <> "" AndAlso (Val(rs("voucherno")) <> 0 OrElse Not IsNumeric(rs("voucherno"))) Then
                            dtrow(7) = (rs("voucherno"))
                        End If
                    Else
                        dtrow(7) = strVoucehrPrefix.ToString & strReservationid.ToString
                    End If

                    dt.Rows.Add(dtrow)

                Loop While rs.Read

            Else
                ' When no arrivals match, this message appears if the company has any reservation
                ' header at all; the grid is still bound to the empty table below.
                rs = objclscommRes.fnReturnRecordset("Select  ReservationNo  from reservationheader where  companyid = " & GintCompanyID)
                If rs.HasRows Then
                    FiesMsgBox.Show("Vouchers are already generated for the arrivals for " & dtmArrdate, gstrMsgBoxCaption, CYButtons:=FiesMsgBox.CYButtons.OK, CYIcon:=FiesMsgBox.CYIcon.Information)
                End If
            End If


            ugMasterGrid.DataSource = dt


            '******* FORMATING GRID ************************************

            ugMasterGrid.DisplayLayout.Bands(0).Columns(cReservationid).Hidden = True

            ' The reservation id column is hidden above. Captions and widths are applied by column
            ' index, so they follow the DataTable column order.
            ugMasterGrid.DisplayLayout.Bands(0).Columns(cShowArrangements).Header.Caption = "Show Arrangement"
            ugMasterGrid.DisplayLayout.Bands(0).Columns(cShowArrangements).Width = 90

            ugMasterGrid.DisplayLayout.Bands(0).Columns(cBookingNo).Header.Caption = "Booking No"
            ugMasterGrid.DisplayLayout.Bands(0).Columns(cBookingNo).Width = 75

            ugMasterGrid.DisplayLayout.Bands(0).Columns(CResortName).Header.Caption = "Resort Name"
            ugMasterGrid.DisplayLayout.Bands(0).Columns(CResortName).Width = 180

            ugMasterGrid.DisplayLayout.Bands(0).Columns(cTOName).Header.Caption = "T/O Name"
            ugMasterGrid.DisplayLayout.Bands(0).Columns(cTOName).Width = 190

            ugMasterGrid.DisplayLayout.Bands(0).Columns(cPAXName).Header.Caption = "Pax Name"
            ugMasterGrid.DisplayLayout.Bands(0).Columns(cPAXName).Width = 190

            ugMasterGrid.DisplayLayout.Bands(0).Columns(cnoRooms).Header.Caption = "Rooms"
            ugMasterGrid.DisplayLayout.Bands(0).Columns(cnoRooms).Width = 50

            ugMasterGrid.DisplayLayout.Bands(0).Columns(cVoucherno).Header.Caption = "Voucher"
            ugMasterGrid.DisplayLayout.Bands(0).Columns(cVoucherno).Width = 80

            ' With no rows, the method returns before the Gstrvoucherflag check, so an empty grid
            ' never tries to select a row.
            If ugMasterGrid.Rows.Count > 0 Then
                ugMasterGrid.Rows(0).Selected = True
            Else
                Exit Sub
            End If

            ' After a preview, the row at intgridselect is selected as well; with the field's
            ' initial value of 0, this is the first row again.
            If Gstrvoucherflag = "P" Then
                ugMasterGrid.Rows(intgridselect).Selected = True
            End If

            '*********************************************************

        Catch ex As Exception
            objEventLog.WriteEventLog(GintCompanyID, GintUserID, mReservation.GintInterfaceID, "", gstrMsgBoxCaption, ex, Err())
            objEventLog.DisplayMessage(Err(), gstrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub
    ''' <summary>
    ''' A click toggles the active row between fuchsia and black text. Fuchsia is the marker
    ''' cmdPreview_Click_1 uses to pick rows to print, independent of the grid's own selection.
    ''' </summary>
    Private Sub ugMasterGrid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ugMasterGrid.Click
        Dim multirowsgride As Infragistics.Win.UltraWinGrid.UltraGridRow
        Dim intcheckrow As Integer
        Try
            If ugMasterGrid.ActiveRow Is Nothing Then Exit Sub

            If ugMasterGrid.Rows(ugMasterGrid.ActiveRow.Index).Appearance.ForeColor = Color.Fuchsia Then
                ugMasterGrid.Rows(ugMasterGrid.ActiveRow.Index).Appearance.ForeColor = Color.Black
            Else
                ugMasterGrid.Rows(ugMasterGrid.ActiveRow.Index).Appearance.ForeColor = Color.Fuchsia
            End If

            ' For rows without an expansion indicator, the preview button is enabled when exactly
            ' one row is selected; it is not disabled in the other cases.
            If ugMasterGrid.ActiveRow.HasExpansionIndicator = False Then

                intcheckrow = 0
                With ugMasterGrid.Selected
                    For Each multirowsgride In .Rows
                        intcheckrow = multirowsgride.Index
                    Next multirowsgride

                    If ugMasterGrid.Selected.Rows.Count = 1 Then
                        cmdPreview.Enabled = True
                    Else
                        Exit Sub
                    End If
                End With
            Else
                Exit Sub
            End If

        Catch ex As Exception
            objEventLog.WriteEventLog(GintCompanyID, GintUserID, mReservation.GintInterfaceID, "", gstrMsgBoxCaption, ex, Err())
            objEventLog.DisplayMessage(Err(), gstrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub ugMasterGrid_InitializeLayout(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles ugMasterGrid.InitializeLayout

    End Sub
    ''' <summary>
    ''' Produces the next voucher number from the highest number already stored in
    ''' ReservationHeader.VoucherNo for this company. It stores nothing itself, so two calls without
    ''' an update in between return the same number; preview writes each number before generating
    ''' the next.
    ''' </summary>
    Private Function Generatevoucherno() As String

        Dim rscommon As SqlDataReader
        Dim straffix, strvou, strprefix As String

        rscommon = objclscommRes.fnReturnRecordset("select isnull(prefixneeded,0) prefixneeded from interfaces where  interfaceid = 1806")
        ' When the prefixneeded flag is set, numbers take the form count/yy. The query strips the
        ' last three characters (slash and two-digit year) and keeps only numeric remainders of
        ' vouchers ending in the two-digit year of dtmProductDateR. It then adds one, so if 12 is
        ' the highest for that year, the result is "13/" plus the year digits. A new year has no
        ' matches, so numbering restarts at 1.
        If CBool(rscommon.GetValue(0)) Then
            rscommon = objclscommRes.fnReturnRecordset("select   cast( isnull(max(cast(rtrim(left(voucherno,len(voucherno)-3)) as int )),0) + 1  as varchar(10)) + '/" & Format(dtmProductDateR, "yy") & "' from reservationheader  where voucherno is not null and IsNumeric(RTrim(Left(voucherno, Len(voucherno) - 3))) = 1 " & " and companyid = " & GintCompanyID & " and voucherno like '%" & Format(dtmProductDateR, "yy") & "' ")
            strvou = rscommon.GetValue(0)
            Return strvou
        Else
            ' Otherwise the prefix comes from the Prefix table for interface 1806. With no row,
            ' straffix stays Nothing and its length counts as zero, so the whole voucherNo is
            ' treated as the number.
            rscommon = objclscommRes.fnReturnRecordset("SELECT Prefix FROM Prefix WHERE CompanyID = " & GintCompanyID & " AND InterfaceID = 1806 ")
            If rscommon.HasRows Then
                straffix = rscommon("Prefix")
            End If
            ' Takes the numeric part after the prefix of every voucherNo that starts with the
            ' prefix and finds the highest, defaulting to 0. For example, prefix "V" with V7 and
            ' V41 stored gives 41, so the result is "V42".
            rscommon = objclscommRes.fnReturnRecordset("SELECT isnull(max(convert(int,right(voucherNo, " & " len(voucherNo)-" & Len(straffix) & "))),0)" & " FROM reservationheader " & " WHERE voucherNo like '" & Replace(Trim(straffix), "'", "''") & "%' and CompanyID = " & GintCompanyID & " and isnumeric(right(voucherNo,len(voucherNo)-" & Len(straffix) & ")) = 1 ")
            strvou = rscommon.GetValue(0)
            ' A maximum of 0 becomes 1 and any other value is incremented, which gives the same
            ' result, so the first voucher is the prefix plus 1.
            If strvou = "0" Then
                strvou = 1
            Else
                strvou = Val(strvou) + 1
            End If
            strprefix = ""
            strprefix = straffix
            strvou = strprefix & strvou
            Return strvou
        End If
    End Function
    ''' <summary>
    ''' Prints vouchers for every fuchsia row. It keeps or assigns voucher numbers, writes them with
    ''' the show-arrangement flag to ReservationHeader, and builds the Crystal selection from the
    ''' collected reservation ids. It then fills the report's text formulas, records a Vouchers row,
    ''' and shows the report modally. The menu and Enter in the grid also call it.
    ''' </summary>
    Private Sub cmdPreview_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPreview.Click
        Dim Companyname As String
        Dim Companyaddress1 As String
        Dim Companyaddress2 As String
        Dim RsuserName As String

        Dim fsSuppliments As String
        Dim fsFacilities As String
        Dim rsCompany As SqlDataReader
        Dim rsFacilities As SqlDataReader
        Dim rssupplements As SqlDataReader
        Dim rsuser As SqlDataReader
        Dim SameArrIDArrays As String
        Dim strUpdateSelectedQuery As String
        Dim voucherpath As String
        Dim strtovoucher As Object
        Dim strshowarrangement As Object
        Dim strreservationid As Object
        Dim intShowArrangement As Integer
        Dim rssetting As SqlClient.SqlDataReader

        Dim crReportDocument As CrystalDecisions.CrystalReports.Engine.ReportDocument
        Dim crParams As CrystalDecisions.Shared.ParameterValues
        Dim objConDB As SqlClient.SqlConnection

        Try
            If ugMasterGrid.Rows.Count = 0 Then Exit Sub

            ' Runs when no row is active or the active row is a plain data row; an active row with
            ' an expansion indicator makes the click do nothing.
            If ugMasterGrid.ActiveRow Is Nothing OrElse ugMasterGrid.ActiveRow.HasExpansionIndicator = False Then

                Me.Cursor = Cursors.WaitCursor
                ' From here on, each grid refresh reselects a row; see Gstrvoucherflag.
                Gstrvoucherflag = "P"

                intShowArrangement = 0

                strSelectFormula = ""
                SameArrIDArrays = ""

                ' Rows are processed one by one, and each update is written before the next row's
                ' Generatevoucherno call. Several blank rows therefore receive consecutive
                ' numbers, e.g. V42 then V43.
                For i As Integer = 0 To ugMasterGrid.Rows.Count - 1
                    If ugMasterGrid.Rows(i).Appearance.ForeColor = Color.Fuchsia Then

                        strtovoucher = ugMasterGrid.Rows(i).Cells(7).Value.ToString()
                        If Trim(strtovoucher) = "" Then
                            strtovoucher = Generatevoucherno()
                        End If
                        strshowarrangement = ugMasterGrid.Rows(i).Cells(1).Value.ToString()
                        strreservationid = ugMasterGrid.Rows(i).Cells(0).Value.ToString()

                        If strshowarrangement = "SA" Then
                            intShowArrangement = 1
                        Else
                            intShowArrangement = 0
                        End If
                        ' voucherchkbit is incremented rather than set, so reprinting a voucher
                        ' raises it further; the listing filter only tests for 0.
                        strUpdateSelectedQuery = "Update REservationHeader set VoucherNo='" & Replace(CStr(strtovoucher), "'", "''") & "' ,  VoucherShowArrangement= " & intShowArrangement & " , voucherchkbit = voucherchkbit + 1 where companyid=" & GintCompanyID & " and REservationid=" & strreservationid

                        objclscommRes.fnUpdateSelectedRecord(strUpdateSelectedQuery)
                        ' Ids are collected as, for example, "12,15,"; the trailing comma is
                        ' removed below.
                        SameArrIDArrays = SameArrIDArrays & strreservationid & ","
                    End If
                Next

                ' If no row is fuchsia, nothing is printed and the cursor is restored.
                If Trim(SameArrIDArrays) = "" Then
                    Me.Cursor = Cursors.Default
                    Exit Sub
                Else
                    ' At this point strtovoucher holds the value from the last processed row.
                    If Trim(strtovoucher) = "" Then
                        strtovoucher = Generatevoucherno()
                    End If
                    If Not SameArrIDArrays = Nothing Then
                        ' Drops the trailing comma, so "12,15," becomes "12,15".
                        SameArrIDArrays = Mid(SameArrIDArrays, 1, Len(SameArrIDArrays) - 1)
                    End If

                    If SameArrIDArrays = "" Then
                        FiesMsgBox.Show("Select reservations to be listed by selecting the row and press Enter", gstrMsgBoxCaption, , FiesMsgBox.CYIcon.Information)
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    End If

                End If

                ' Crystal record selection such as {vwvoucher.ReservationID} in [ 12,15 ] AND
                ' {vwvoucher.CompanyID}= company id, so one report prints all chosen reservations.
                strSelectFormula = "{vwvoucher.ReservationID} in [ " & SameArrIDArrays & " ] AND " & " {vwvoucher.CompanyID}= " & GintCompanyID

                rsuser = objclscommRes.fnReturnRecordset("Select username from userheader where userid = " & GintUserID & " and companyid = " & GintCompanyID)
                If rsuser.HasRows Then
                    RsuserName = rsuser.GetValue(0).ToString
                End If

                rsCompany = objclscommRes.fnReturnRecordset("select companyname, companyaddress1,companyaddress2,companyaddress3 from company where companyid = " & GintCompanyID)
                If rsCompany.HasRows Then
                    Companyname = UCase(rsCompany.GetValue(0).ToString)
                    Companyaddress1 = rsCompany.GetValue(1).ToString
                    Companyaddress2 = rsCompany.GetValue(2).ToString & "," & rsCompany.GetValue(3).ToString
                End If
                fsSuppliments = ""
                ' Supplement and facility descriptions of all chosen reservations are each joined
                ' into one comma-separated text. The HasRows test inside the loop keeps an empty
                ' result from being read.
                rssupplements = objclscommRes.fnReturnRecordset("select SupplementDetails from  supplements s, reservationsupdetails rsd where s.SupplementID = rsd.SupplementID " & "And s.companyid = rsd.companyid And rsd.reservationID in (" & SameArrIDArrays & " ) " & " And rsd.companyid = " & GintCompanyID)
                Do
                    If rssupplements.HasRows Then
                        fsSuppliments = fsSuppliments & rssupplements("SupplementDetails").ToString & ","
                    End If
                Loop While rssupplements.Read

                If Not fsSuppliments = "" Then
                    fsSuppliments = Mid(fsSuppliments, 1, Len(fsSuppliments) - 1)
                Else
                    fsSuppliments = ""
                End If


                fsFacilities = ""

                rsFacilities = objclscommRes.fnReturnRecordset("select FsDescription from facilities f, reservationfacdetails rfd where f.FsID = rfd.FacilityID And f.companyid = rfd.companyid And rfd.reservationid in ( " & SameArrIDArrays & " ) And rfd.companyid = " & GintCompanyID)
                Do
                    If rsFacilities.HasRows Then
                        fsFacilities = fsFacilities & rsFacilities("FsDescription").ToString & ","
                    End If
                Loop While rsFacilities.Read
                If Not fsFacilities = "" Then
                    fsFacilities = Mid(fsFacilities, 1, Len(fsFacilities) - 1)
                Else
                    ' An empty facility list becomes four spaces, while an empty supplement list
                    ' stays empty.
                    fsFacilities = "    "
                End If

                crReportDocument = New CrystalDecisions.CrystalReports.Engine.ReportDocument
                crParams = New CrystalDecisions.Shared.ParameterValues

                ' voucherpath is a folder, relative to the application directory, that holds the
                ' report templates.
                voucherpath = objclscommRes.fnReturnField("select voucherpath from settings where companyid=" & GintCompanyID)
                rssetting = objclscommRes.fnReturnRecordset(" Select * from Settings where companyid=" & GintCompanyID)


                If rssetting.HasRows Then
                    Dim strvoucherprint As String
                    strvoucherprint = vbCrLf
                    ' NoOfVouchers 1, 2 or 3 picks rptvouchers.rpt, rptvouchers2.rpt or
                    ' rptvouchers3.rpt. A null or other value leaves FileName empty, so
                    ' rptvouchers2.rpt is loaded as the default.
                    If Not IsDBNull(rssetting.Item("NoOfVouchers")) Then
                        If Val(rssetting.Item("NoOfVouchers")) = 1 Then
                            crReportDocument.Load(My.Application.Info.DirectoryPath & (voucherpath) & "\rptvouchers.rpt")
                        End If
                        If Val(rssetting.Item("NoOfVouchers")) = 2 Then
                            crReportDocument.Load(My.Application.Info.DirectoryPath & (voucherpath) & "\rptvouchers2.rpt")
                        End If
                        If Val(rssetting.Item("NoOfVouchers")) = 3 Then
                            crReportDocument.Load(My.Application.Info.DirectoryPath & (voucherpath) & "\rptvouchers3.rpt")
                        End If
                    End If
                    If crReportDocument.FileName = "" Then
                        crReportDocument.Load(My.Application.Info.DirectoryPath & (voucherpath) & "\rptvouchers2.rpt")
                    End If
                End If

                ' Only the Voucher5 template gets parameter values: 3 for the first parameter and
                ' the id list for the second.
                If voucherpath = "\Report\Reports\Voucher5" Then
                    crReportDocument.SetParameterValue(0, 3)
                    crReportDocument.SetParameterValue(1, SameArrIDArrays)
                End If

                crReportDocument.RecordSelectionFormula = strSelectFormula
                ' Formula texts are written as Crystal string literals with apostrophes doubled,
                ' so an apostrophe in a company name or address stays inside the literal.
                crReportDocument.DataDefinition.FormulaFields("Address1").Text = "'" & Companyaddress1.Replace("'", "''") & "'"
                crReportDocument.DataDefinition.FormulaFields("Address2").Text = "'" & Replace(Companyaddress2, "'", "''") & "'"
                crReportDocument.DataDefinition.FormulaFields("Company").Text = "'" & Replace(Companyname, "'", "''") & "'"
                crReportDocument.DataDefinition.FormulaFields("Username").Text = "'" & Replace(RsuserName.ToString, "'", "''") & "'"
                crReportDocument.DataDefinition.FormulaFields("Date").Text = "'" & dtmProductDateR.ToString & "'"
                crReportDocument.DataDefinition.FormulaFields("Supplements").Text = "'" & Replace(fsSuppliments.ToString, "'", "''") & "'"
                crReportDocument.DataDefinition.FormulaFields("Extra Charge").Text = "'" & Replace(fsFacilities.ToString, "'", "''") & "'"

                ' Savevouchers receives the voucher number and reservation id left from the last
                ' fuchsia row, and it refreshes the grid before the report is shown.
                Savevouchers(RsuserName, strtovoucher, strreservationid)

                Dim dlgReportViewer As New frmReportVoucher

                objConDB = New SqlClient.SqlConnection
                objConDB = objclscommRes.ConString

                ' The logon uses the database name from objclscommRes's connection, together with
                ' RUserID and RPassword.
                crReportDocument.SetDatabaseLogon(RUserID, RPassword, objConDB.Database, "reservation")
                crReportDocument.DataSourceConnections(0).SetLogon(RUserID, RPassword)

                dlgReportViewer.CrystalReportViewer1.ReportSource = crReportDocument
                Me.Cursor = Cursors.Default
                objUserActivity.LogActivity(GintCompanyID, GintUserID, mReservation.GintInterfaceID, ClsCommonDB.Activity.Btn_Print, Me, "None", "None")
                dlgReportViewer.ShowDialog()
                ' Unchecking chselect runs its handler, which turns every row black, so no row
                ' stays marked after printing.
                chselect.Checked = False
            End If
        Catch ex As Exception
            objEventLog.WriteEventLog(GintCompanyID, GintUserID, mReservation.GintInterfaceID, "", gstrMsgBoxCaption, ex, Err())
            objEventLog.DisplayMessage(Err(), gstrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Space toggles the active row's SA flag and writes VoucherShowArrangement at once; Enter
    ''' prints, just as the preview button does.
    ''' </summary>
    Private Sub ugMasterGrid_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ugMasterGrid.KeyPress
        Dim intindex As Integer

        Try
            If ugMasterGrid.ActiveRow Is Nothing Then Exit Sub

            intindex = ugMasterGrid.ActiveRow.Index


            If Asc(e.KeyChar) = System.Windows.Forms.Keys.Space Then

                ' Rows with no reservation id in column 0 are ignored.
                If ugMasterGrid.ActiveRow.Cells(0).Value <> Nothing Then
                    If ugMasterGrid.ActiveRow.Cells(1).Value.ToString = "SA" Then
                        ugMasterGrid.ActiveRow.Cells(1).Value = Nothing

                        If ugMasterGrid.ActiveRow.Cells(1).Value.ToString = Nothing Then
                            objclscommRes.fnUpdateSelectedRecord("Update REservationHeader set VoucherShowArrangement=0 where companyid=" & GintCompanyID & " and REservationid=" & ugMasterGrid.ActiveRow.Cells(0).Value)
                        End If
                    Else
                        ugMasterGrid.ActiveRow.Cells(1).Value = "SA"


                        If ugMasterGrid.ActiveRow.Cells(1).Value = "SA" Then
                            objclscommRes.fnUpdateSelectedRecord("Update REservationHeader set VoucherShowArrangement=1 where companyid=" & GintCompanyID & " and REservationid=" & ugMasterGrid.ActiveRow.Cells(0).Value)
                        End If
                    End If

                    ' Reactivates the same row so focus stays on it after the cell change.
                    ugMasterGrid.Rows(intindex).Activated = True
                End If

            ElseIf Asc(e.KeyChar) = System.Windows.Forms.Keys.Return Then

                cmdPreview_Click_1(cmdPreview, Nothing)
            End If

        Catch ex As Exception
            objEventLog.WriteEventLog(GintCompanyID, GintUserID, mReservation.GintInterfaceID, "", gstrMsgBoxCaption, ex, Err())
            objEventLog.DisplayMessage(Err(), gstrMsgBoxCaption)
            Me.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Enter (character code 13) reloads the grid for the picked date and, when there are rows,
    ''' moves focus to the grid's first row.
    ''' </summary>
    Private Sub dtpCurrentDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtpCurrentDate.KeyPress
        Try
            If Asc(e.KeyChar) = 13 And IsDate(Me.dtpCurrentDate.Value) = True Then
                DisplayResvDetail(dtpCurrentDate.Value)
                If ugMasterGrid.Rows.Count > 0 Then
                    ugMasterGrid.Focus()
                    ugMasterGrid.Rows(0).Selected = True

                End If
            End If
        Catch ex As Exception
            objEventLog.WriteEventLog(GintCompanyID, GintUserID, mReservation.GintInterfaceID, "", gstrMsgBoxCaption, ex, Err())
            objEventLog.DisplayMessage(Err(), gstrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub dtpCurrentDate_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpCurrentDate.TextChanged

    End Sub

    Private Sub mnupreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnupreview.Click
        cmdPreview_Click_1(cmdPreview, New System.EventArgs)
    End Sub

    Private Sub mnuclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuclose.Click
        Me.Close()
    End Sub

    Private Sub dtpCurrentDate_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpCurrentDate.Validated
        Try

        Catch ex As Exception
            objEventLog.WriteEventLog(GintCompanyID, GintUserID, mReservation.GintInterfaceID, "", gstrMsgBoxCaption, ex, Err())
            objEventLog.DisplayMessage(Err(), gstrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub dtpCurrentDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpCurrentDate.ValueChanged

    End Sub

    ''' <summary>
    ''' Sets or clears SA on every row and writes VoucherShowArrangement for each reservation, one
    ''' update per row.
    ''' </summary>
    Private Sub chsaall_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chsaall.CheckedChanged

        For i As Integer = 0 To ugMasterGrid.Rows.Count - 1
            If chsaall.Checked = True Then

                ugMasterGrid.Rows(i).Cells(1).Value = "SA"

                If ugMasterGrid.Rows(i).Cells(1).Value = "SA" Then
                    objclscommRes.fnUpdateSelectedRecord("Update REservationHeader set VoucherShowArrangement=1 where companyid=" & GintCompanyID & " and REservationid=" & ugMasterGrid.Rows(i).Cells(0).Value)
                End If

            Else
                ugMasterGrid.Rows(i).Cells(1).Value = Nothing
                If ugMasterGrid.Rows(i).Cells(1).Value = Nothing Then
                    objclscommRes.fnUpdateSelectedRecord("Update REservationHeader set VoucherShowArrangement=0 where companyid=" & GintCompanyID & " and REservationid=" & ugMasterGrid.Rows(i).Cells(0).Value)
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Marks or unmarks every row for printing by colour only; nothing is written to the database.
    ''' </summary>
    Private Sub chselect_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chselect.CheckedChanged

        For i As Integer = 0 To ugMasterGrid.Rows.Count - 1
            If chselect.Checked = True Then

                ugMasterGrid.Rows(i).Appearance.ForeColor = Color.Fuchsia

            Else
                ugMasterGrid.Rows(i).Appearance.ForeColor = Color.Black

            End If
        Next
    End Sub
End Class
