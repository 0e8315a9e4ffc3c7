Imports System.Data
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
''' <summary>
''' Form that lists confirmed, uncancelled reservations arriving on a chosen date, lets the user
''' mark each one for shown arrangements with the Space key, and prints a Crystal Reports voucher
''' for exactly one selected row. Printing also stores the voucher number on the reservation header
''' and adds a row to the Vouchers table.
''' </summary>
Public Class frmVocher
    ''' <summary>
    ''' Set to True once the settings have loaded without error in frmVocher_Load.
    ''' </summary>
    Dim blnFirstTime As Boolean
    ''' <summary>
    ''' Set to 1 by Savevouchers after a voucher row has been inserted.
    ''' </summary>
    Dim intMPflag As Integer
    Private clsRcommonDB

    ''' <summary>
    ''' Crystal record selection formula that cmdOK_Click rebuilds for each print. It limits the
    ''' report view to the chosen reservation id and the current company.
    ''' </summary>
    Private strSelectFormula As String
    ''' <summary>
    ''' Loaded from the settings table on form load, with NULL read as 0. When it is greater than 0,
    ''' the grid shows each reservation's stored VoucherNo. When it is 0, the grid shows
    ''' strVoucehrPrefix followed by the booking number.
    ''' </summary>
    Private intSepratevoucherno As Integer
    ''' <summary>
    ''' Read from settings only when intSepratevoucherno is 0, so it stays Nothing in
    ''' separate-numbering mode.
    ''' </summary>
    Private strVoucehrPrefix As String
    ''' <summary>
    ''' Cell indexes for ugMasterGrid rows. Indexes 0 to 7 follow the order in which the display
    ''' methods add their eight DataTable columns, so changing one side means changing the other.
    ''' Index 8 has no matching column in those tables.
    ''' </summary>
    Private Const cReservationid As Integer = 0
    Private Const cShowArrangements As Integer = 1
    Private Const cBookingNo As Integer = 2
    Private Const CResortName As Integer = 3
    Private Const cTOName As Integer = 4
    Private Const cPAXName As Integer = 5
    Private Const cnoRooms As Integer = 6
    Private Const cVoucherno As Integer = 7
    Private Const cPmode As Integer = 8



    ''' <summary>
    ''' Closes the form without printing or saving anything.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Loads the voucher numbering settings for the company before any grid fill.
    ''' DisplayResvDetails and DisplayResvDetail use these fields to fill the Voucher column.
    ''' </summary>
    Private Sub frmVocher_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim objRecordSet As SqlDataReader
            ' The value is read straight after fnReturnRecordset without a Read call, so this code
            ' needs the returned reader to be positioned on its first row already. The same
            ' pattern appears throughout the form.
            objRecordSet = objclscommRes.fnReturnRecordset("Select cast(isnull(SeperateVoucherNo,0) as integer)  from settings where companyid = " & intCompanyID)
            intSepratevoucherno = objRecordSet.GetValue(0)
            ' The prefix is only needed when vouchers are numbered as prefix plus booking number.
            If intSepratevoucherno = 0 Then
                objRecordSet = objclscommRes.fnReturnRecordset("Select voucherPrefix  from settings where companyid = " & intCompanyID)
                strVoucehrPrefix = objRecordSet.GetValue(0)
            End If

            blnFirstTime = True
        Catch exp As Exception
            ' A failure here leaves the numbering settings unset, so the error is logged and shown
            ' and the form then closes rather than filling the grid with wrong voucher text.
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, ("& GStrMsgBoxCaption &"), exp, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Runs whenever dtpCurrentDate changes. It builds the reservation query for that arrival date,
    ''' copies each row into a new untyped DataTable, adds a total pax count and the voucher text,
    ''' and binds the table to ugMasterGrid.
    ''' </summary>
    Private Sub DisplayResvDetails(ByVal dtmCurrentDate As Date)
        Dim dtmArrivalDate As Date
        ' Concatenating Nothing into a string in VB adds an empty string, so this adds no extra
        ' filter to either query.
        Dim strAdditionalCriteria As String = Nothing
        Try
            Dim strResvSelectionCriteria As String
            Dim strFinalQuery As String
            Dim objRSResDetails As SqlDataReader
            Dim objDRow As DataRow
            Dim objDtable1 As DataTable
            Dim intReservationID As Integer
            Dim strReservationNo As String
            Dim objRsTemp As SqlDataReader
            strResvSelectionCriteria = Nothing
            strFinalQuery = Nothing
            dtmArrivalDate = dtmCurrentDate
            ' In multi-resort mode the subquery matches a reservation if any of its accommodation
            ' lines arrives on the date, while the displayed room count still comes from line
            ' ResAccId 1. For example, a booking whose first line arrives on the 1st and second
            ' line on the 5th is listed for the 5th. In the other mode it is listed only for the
            ' 1st, because there the ResAccId 1 line itself must arrive on the date.
            If blnMresort Then
                ' Both branches keep only confirmed (confirmchk = 1), uncancelled reservations and
                ' take the name from the first passenger (Paxid = 1). The date is written as a
                ' yyyy/MM/dd string literal.
                strFinalQuery = "Select distinct rh.ReservationNo ,r.Name,t.TONAME , rpx.paxname,rad.noOfrooms,  rh.reservationid," & _
                               "rh.voucherchkBit,rad.noofadults,rad.noofchild,  rad.noofinfants ,rh.Reservationid , rh.VoucherShowArrangement,VoucherNo  " & _
                               "From reservationheader rh , reservationPaxDetails rpx, ReservationAccomodationDetails rad ,Touroperator t" & _
                                " ,Resort r where " & _
                               " rh.companyid =" & GintCompanyID & "and " & _
                               " rad.companyid = " & GintCompanyID & _
                               " And t.companyid = " & GintCompanyID & _
                               " and rh.resortid=r.resortid and r.companyid=rh.companyid and " & _
                               " rh.toid = t.toid And t.companyid = rh.companyid " & _
                               " and rh.ReservationId=rpx.ReservationId and rh.companyid = rpx.companyid" & _
                               " and  rh.ReservationID = rad.ReservationID and t.toid = rh.toid and " & _
                               " rh.confirmchk = 1 And rh.CancelledBit = 0 " & _
                               " and rpx.Paxid=1 " & _
                               " and rh.Companyid=" & GintCompanyID & _
                               " and rad.ResAccId=1 " & strAdditionalCriteria & _
                               " and reservationno in  " & _
                               " ( select distinct h.reservationno from reservationheader h, ReservationAccomodationDetails d " & _
                               " where d.arrdate = '" & Format(dtmArrivalDate, "yyyy/MM/dd") & "' and h.companyid = d.companyid " & _
                               " and h.reservationid = d.reservationid and h.companyid = " & GintCompanyID & " )"
            Else
                strFinalQuery = "Select distinct rh.ReservationNo ,r.Name,t.TONAME , rpx.paxname,rad.noOfrooms,  rh.reservationid," & _
                              "rh.voucherchkBit,rad.noofadults,rad.noofchild,  rad.noofinfants ,rh.Reservationid , rh.VoucherShowArrangement,VoucherNo  " & _
                              "From reservationheader rh , reservationPaxDetails rpx, ReservationAccomodationDetails rad ,Touroperator t" & _
                               " ,Resort r where " & _
                              " rh.companyid =" & GintCompanyID & "and " & _
                              " rad.companyid = " & GintCompanyID & _
                              " And t.companyid = " & GintCompanyID & _
                              " and rh.resortid=r.resortid and r.companyid=rh.companyid and " & _
                              " rh.toid = t.toid And t.companyid = rh.companyid " & _
                              " and rh.ReservationId=rpx.ReservationId and rh.companyid = rpx.companyid" & _
                              " and  rh.ReservationID = rad.ReservationID " & _
                              " and t.toid = rh.toid and " & _
                              " rh.confirmchk = 1 And rh.CancelledBit = 0 " & _
                              " and rpx.Paxid=1 " & _
                              " and rh.Companyid=" & GintCompanyID & _
                              " and rad.arrdate = '" & Format(dtmArrivalDate, "yyyy/MM/dd") & "'" & _
                              " and rad.ResAccId=1 " & strAdditionalCriteria

            End If

            ' Columns.Add with no arguments creates String columns, so every value stored below
            ' becomes text. The position of each column is what the c* index constants rely on.
            objDtable1 = New DataTable
            objDtable1.Columns.Add()
            objDtable1.Columns(0).ColumnName = "REservationid"
            objDtable1.Columns.Add()
            objDtable1.Columns(1).ColumnName = "cShowArrangements"
            objDtable1.Columns.Add()
            objDtable1.Columns(2).ColumnName = "cBookingNo"
            objDtable1.Columns.Add()
            objDtable1.Columns(3).ColumnName = "CResortName"
            objDtable1.Columns.Add()
            objDtable1.Columns(4).ColumnName = "cTOName"
            objDtable1.Columns.Add()
            objDtable1.Columns(5).ColumnName = "cPAXName"
            objDtable1.Columns.Add()
            objDtable1.Columns(6).ColumnName = "cnoRooms"
            objDtable1.Columns.Add()
            objDtable1.Columns(7).ColumnName = "cVoucherno"

            ' The Do ... Loop Until Read = False form handles the current row before calling Read.
            ' This matches the reader arriving already on its first row, and HasRows guards
            ' against an empty result.
            objRSResDetails = objclscommRes.fnReturnRecordset(strFinalQuery)
            If objRSResDetails.HasRows Then
                Do
                    objDRow = objDtable1.NewRow
                    intReservationID = Val(objRSResDetails.Item("REservationid"))
                    objDRow(0) = intReservationID
                    ' VoucherShowArrangement is used as a Boolean. A false value leaves column 1
                    ' empty instead of storing a blank string, and ugMasterGrid_KeyPress and
                    ' cmdOK_Click test this column for "SA".
                    If objRSResDetails.Item("VoucherShowArrangement") Then
                        objDRow(1) = "SA"
                    End If
                    strReservationNo = objRSResDetails.Item("ReservationNo").ToString
                    objDRow(2) = strReservationNo
                    objDRow(3) = objRSResDetails.Item("Name")
                    objDRow(4) = objRSResDetails.Item("TONAME")
                    ' A second helper object runs this sub-query while the main reader is still
                    ' open. The sum covers all accommodation lines of the reservation, not only
                    ' the first one. For example, lines with 2+1+0 and 2+0+0 give TotalPax 5.
                    objRsTemp = objclscommRes2.fnReturnRecordset("Select " & _
                                                    " sum(rad.noofadults + rad.noofchild +  rad.noofinfants) as TotalPax   " & _
                                                    "From  ReservationAccomodationDetails rad where  " & _
                                                    " rad.companyid = " & GintCompanyID & _
                                                    " and rad.ReservationID=" & intReservationID)
                    ' Produces text such as "PAXNAME   x  5": the first passenger name, three
                    ' spaces, an x, two spaces, and the total from the sub-query.
                    objDRow(5) = objRSResDetails.Item("PaxName") & "   x  " & objRsTemp.Item("TotalPax")
                    objDRow(6) = objRSResDetails.Item("noOfrooms").ToString

                    If intSepratevoucherno > 0 Then
                        ' The stored number is shown only when it is not blank and is either
                        ' non-numeric or a non-zero number. So "" and "0" leave the cell empty,
                        ' while "15" and "12/24" are shown. An empty cell later makes cmdOK_Click
                        ' generate a new number.
                        If Trim(objRSResDetails.Item("voucherno").ToString) <> "" AndAlso (Val(objRSResDetails.Item("voucherno")) <> 0 OrElse Not IsNumeric(objRSResDetails.Item("voucherno"))) Then
                            objDRow(7) = objRSResDetails.Item("voucherno")
                        End If
                    Else
                        ' In shared-numbering mode the voucher text is derived as prefix plus
                        ' booking number, so this cell is never blank and cmdOK_Click does not
                        ' generate a number for it.
                        objDRow(7) = strVoucehrPrefix.ToString & strReservationNo.ToString


                    End If

                    objDtable1.Rows.Add(objDRow)
                Loop Until objRSResDetails.Read = False
            Else

                ' Shown when the query returns no rows. The empty table is still bound below,
                ' which clears the previous date's rows.
                MsgBox("Vouchers are already generated for the arrials for " & dtmArrivalDate, MsgBoxStyle.Information)
            End If
            ugMasterGrid.DataSource = objDtable1
            ' Column 0 holds the reservation id used by the update statements, so it is hidden but
            ' must stay in the grid.
            ugMasterGrid.DisplayLayout.Bands(0).Columns(0).Hidden = True
            ugMasterGrid.DisplayLayout.Bands(0).Columns(1).Header.Caption = "ShowArg"
            ugMasterGrid.DisplayLayout.Bands(0).Columns(2).Header.Caption = "BooKing No"
            ugMasterGrid.DisplayLayout.Bands(0).Columns(2).Width = 75
            ugMasterGrid.DisplayLayout.Bands(0).Columns(3).Header.Caption = "Resort No"
            ugMasterGrid.DisplayLayout.Bands(0).Columns(3).Width = 250
            ugMasterGrid.DisplayLayout.Bands(0).Columns(4).Header.Caption = "T/O Name"
            ugMasterGrid.DisplayLayout.Bands(0).Columns(5).Header.Caption = "Pax Name"
            ugMasterGrid.DisplayLayout.Bands(0).Columns(6).Header.Caption = "Rooms"
            ugMasterGrid.DisplayLayout.Bands(0).Columns(7).Header.Caption = "Voucher"
        Catch exp As Exception
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, ("& GStrMsgBoxCaption &"), exp, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
        End Try
    End Sub
    Private Sub dtpCurrentDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtpCurrentDate.KeyPress
        ' Passes the key to the shared Enter-key navigation helper.
        objclscommGen.EnterKeyNavigate(e)
    End Sub
    Private Sub dtpCurrentDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpCurrentDate.ValueChanged
        ' Every date change reloads the grid from the database, so unsaved selections are lost.
        DisplayResvDetails(dtpCurrentDate.Value)
    End Sub
    ''' <summary>
    ''' Highlights the clicked row in fuchsia, but only when exactly one row is selected.
    ''' </summary>
    Private Sub ugMasterGrid_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ugMasterGrid.Click
        Dim r As Infragistics.Win.UltraWinGrid.UltraGridRow
        Dim row_index As Integer
        Try
            row_index = 0
            ' When several rows are selected, the loop keeps the index of the last one. Errors
            ' reading an index are ignored.
            For Each r In ugMasterGrid.Selected.Rows
                Try
                    row_index = r.Index
                Catch exp As Exception

                End Try
            Next

            If ugMasterGrid.Selected.Rows.Count = 1 Then

                ugMasterGrid.Rows(row_index).Appearance.ForeColor = Color.Fuchsia

            End If
        Catch exp As Exception
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, ("& GStrMsgBoxCaption &"), exp, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub
    Private Sub dtpArrDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtpArrDate.KeyPress
        ' Same Enter-key navigation as the current-date picker.
        objclscommGen.EnterKeyNavigate(e)
    End Sub
    ''' <summary>
    ''' Prints a voucher for a single selected reservation. It fills or generates the voucher
    ''' number, writes it to the reservation header, gathers the company, user, supplement and
    ''' facility text, chooses the report layout, saves a Vouchers row, and shows the report in a
    ''' modal viewer.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click

        Dim r As Infragistics.Win.UltraWinGrid.UltraGridRow
        Dim objRecordSet As SqlDataReader
        Dim i As Integer
        Dim lngResID As Object
        Dim frmrptVoucher As frmReportVoucher
        Dim vocher_no As Object
        Dim showarrangement As Object
        Dim clsreport As CrystalDecisions.CrystalReports.Engine.ReportDocument


        Dim Component As String
        ' Reads the voucher number, show-arrangement flag and reservation id from the selected
        ' rows. With several rows selected the last one wins, but the count check below then
        ' prints nothing.
        For Each r In ugMasterGrid.Selected.Rows
            Try
                vocher_no = r.Cells(cVoucherno).Value
                showarrangement = r.Cells(cShowArrangements).Value.ToString
                lngResID = r.Cells(cReservationid).Value
            Catch exp As Exception

            End Try

        Next

        If ugMasterGrid.Selected.Rows.Count = 1 Then

            i = 0
            strSelectFormula = ""
            Component = "" ''to avoid error in savingvouchers
            ' A blank voucher cell means no usable number is stored, so Generatevoucherno supplies
            ' the next one.
            If Trim(Convert.ToString(vocher_no)) = "" Then
                vocher_no = Generatevoucherno()
            End If


            ' The grid's "SA" text becomes the bit stored in VoucherShowArrangement.
            If showarrangement = "SA" Then
                i = 1
            Else
                i = 0
            End If

            ' Stores the voucher number, with single quotes doubled for the SQL literal, and the
            ' arrangement bit. It also increments voucherchkbit by one, which counts how many
            ' times the voucher has been issued. This write happens before the report is built.
            objclscommRes.fnUpdateSelectedRecord("Update REservationHeader set VoucherNo='" & Convert.ToString(vocher_no).Replace("'", "''") & "' , " & _
                                               " VoucherShowArrangement= " & i & " , voucherchkbit = voucherchkbit + 1" & _
                                               " where companyid=" & GintCompanyID & _
                                               " and REservationid=" & lngResID)


            ' Component is built as a comma-separated id list, for example "123," trimmed to
            ' "123". If lngResID is Nothing, it becomes "," and trims to "", which triggers the
            ' message below.
            Component = Component & lngResID & ","

            ' VB compares a string with Nothing as if Nothing were "", so the trim runs whenever
            ' Component has any characters.
            If Component <> Nothing Then
                Component = Mid(Component, 1, Len(Component) - 1)
            End If
            If Component = "" Then
                MsgBox("Select reservations to be listed by selecting the row and press Enter ", MsgBoxStyle.Information, GStrMsgBoxCaption)
                Exit Sub
            End If
            ' Crystal formula syntax, giving for example {vwvoucher.ReservationID} in [ 123 ] AND
            ' {vwvoucher.CompanyID}= 5.
            strSelectFormula = "{vwvoucher.ReservationID} in [ " & Component & " ] AND  " & _
                                                       "{vwvoucher.CompanyID}= " & GintCompanyID

            Dim strUserName As String
            ' Fetches the login name of the current user for the report's Username field.
            objRecordSet = objclscommRes.fnReturnRecordset("Select username from userheader where userid = " & GintUserID & " and companyid = " & GintCompanyID)
            If objRecordSet.HasRows Then
                strUserName = objRecordSet.GetValue(0)
            End If
            Dim strAddress1 As String
            Dim strAddress2 As String
            Dim strCompanyName As String
            objRecordSet = objclscommRes.fnReturnRecordset("select companyname, companyaddress1,companyaddress2,companyaddress3 from company where companyid = " & GintCompanyID)

            If objRecordSet.HasRows Then
                strCompanyName = UCase(objRecordSet.GetValue(0))
                strAddress1 = objRecordSet.GetValue(1)
                strAddress2 = objRecordSet.GetValue(2) & "," & objRecordSet.GetValue(3)
            End If
            Dim strSupDetails As String = ""
            Dim stExtCharge As String
            ' Collects every supplement description for the reservation into one comma-separated
            ' string for the Supplements formula field.
            objRecordSet = objclscommRes.fnReturnRecordset("select SupplementDetails from  " & _
                                                                "supplements s, reservationsupdetails rsd where s.SupplementID = " & _
                                                                "rsd.SupplementID And s.companyid = rsd.companyid And rsd.reservationID in (" & Component & " )  And rsd.companyid = " & GintCompanyID)
            ' When the query returns no rows, reading Item throws and the empty catch ends the
            ' loop, leaving strSupDetails as "".
            Try
                Do
                    strSupDetails = strSupDetails & objRecordSet.Item("SupplementDetails") & ","

                Loop Until objRecordSet.Read = False
            Catch ex As Exception

            End Try

            ' Removes the trailing comma. An empty result is replaced by four spaces before being
            ' passed to the report.
            If strSupDetails <> "" Then
                strSupDetails = Mid(strSupDetails, 1, Len(strSupDetails) - 1)
            Else
                strSupDetails = "    "
            End If
            stExtCharge = ""
            ' Same pattern as the supplements: facility descriptions are joined into the Extra
            ' Charge text.
            objRecordSet = objclscommRes.fnReturnRecordset("select FsDescription from " & _
                                                                "facilities f, reservationfacdetails rfd where f.FsID = " & _
                                                                "rfd.FacilityID And f.companyid = rfd.companyid And rfd.reservationid in ( " & Component & _
                                                                " ) And rfd.companyid = " & GintCompanyID)


            ' With no facility rows, the swallowed exception leaves stExtCharge empty.
            Try
                Do
                    stExtCharge = stExtCharge & objRecordSet.Item("FsDescription").ToString & ","

                Loop Until objRecordSet.Read = False
            Catch ex As Exception

            End Try

            ' Removes the trailing comma, or uses four spaces when there were no facilities.
            If stExtCharge <> "" Then
                stExtCharge = Mid(stExtCharge, 1, Len(stExtCharge) - 1)
            Else
                stExtCharge = "    "
            End If
            clsreport = New ReportDocument

            ' NoOfVouchers chooses the layout: 1, 2 and 3 load rptvouchers, rptvouchers2 and
            ' rptvouchers3 from the reports folder beside the executable.
            objRecordSet = objclscommRes.fnReturnRecordset(" Select * from Settings where companyid=" & GintCompanyID)
            If objRecordSet.HasRows Then

                Dim Vouchercharacter As String
                Vouchercharacter = vbCrLf
                If Not IsDBNull(objRecordSet.Item("NoOfVouchers")) Then

                    If Val(objRecordSet.Item("NoOfVouchers")) = 1 Then


                        clsreport.Load(My.Application.Info.DirectoryPath & "\reports\rptvouchers.rpt")
                    End If

                    If Val(objRecordSet.Item("NoOfVouchers")) = 2 Then


                        clsreport.Load(My.Application.Info.DirectoryPath & "\reports\rptvouchers2.rpt")
                    End If

                    If Val(objRecordSet.Item("NoOfVouchers")) = 3 Then


                        clsreport.Load(My.Application.Info.DirectoryPath & "\reports\rptvouchers3.rpt")

                    End If
                End If
                ' FileName is still empty if NoOfVouchers was NULL or outside 1 to 3, so the
                ' two-voucher layout is used as the default. When no settings row exists, no
                ' layout is loaded at all.
                If clsreport.FileName = "" Then
                    clsreport.Load(My.Application.Info.DirectoryPath & "\reports\rptvouchers2.rpt")
                End If

            End If

            clsreport.RecordSelectionFormula = strSelectFormula

            ' Crystal string formulas need a quoted literal, so each value is wrapped in single
            ' quotes with any embedded single quote doubled.
            clsreport.DataDefinition.FormulaFields.Item("Address1").Text = "'" & strAddress1.Replace("'", "''") & "'"


            clsreport.DataDefinition.FormulaFields.Item("Address2").Text = "'" & Replace(strAddress2, "'", "''") & "'"

            clsreport.DataDefinition.FormulaFields.Item("Company").Text = "'" & Replace(strCompanyName, "'", "''") & "'"
            clsreport.DataDefinition.FormulaFields.Item("Username").Text = "'" & Replace(strUserName.ToString, "'", "''") & "'"
            ' The date text comes from dtmProductDateR.ToString, so its format follows the current
            ' culture.
            clsreport.DataDefinition.FormulaFields.Item("Date").Text = "'" & dtmProductDateR.ToString & "'"
            clsreport.DataDefinition.FormulaFields.Item("Supplements").Text = "'" & Replace(strSupDetails.ToString, "'", "''") & "'"
            clsreport.DataDefinition.FormulaFields.Item("Extra Charge").Text = "'" & Replace(stExtCharge.ToString, "'", "''") & "'"

            ' Saves the Vouchers row and refreshes the grid before the report is shown. The saved
            ' number therefore appears in the grid once the viewer closes.
            Savevouchers(strUserName, vocher_no, lngResID)
            frmrptVoucher = New frmReportVoucher

            Dim objclsDBConnect As SqlClient.SqlConnection
            objclsDBConnect = New SqlClient.SqlConnection
            objclsDBConnect = objclscommRes.ConString
            ' The report is logged on with resuserid and respassword, using the database name
            ' taken from objclscommRes.ConString. The credentials are set again on the report's
            ' first data source connection.
            clsreport.SetDatabaseLogon(resuserid, respassword, objclsDBConnect.Database, "reservation")
            clsreport.DataSourceConnections(0).SetLogon(resuserid, respassword)
            frmrptVoucher.CrystalReportViewer1.ReportSource = clsreport
            ' ShowDialog blocks until the viewer closes, after which the viewer and the report
            ' document are released.
            frmrptVoucher.ShowDialog()
            frmrptVoucher.Dispose()
            clsreport.Close()
            clsreport.Dispose()
        End If
    End Sub
    Private Sub ugMasterGrid_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles ugMasterGrid.InitializeLayout

    End Sub
    ''' <summary>
    ''' Builds and binds the same query and DataTable as DisplayResvDetails, with slightly different
    ''' header captions and default column widths. Savevouchers and ugMasterGrid_KeyPress call it to
    ''' refresh the grid after they change the database.
    ''' </summary>
    Private Sub DisplayResvDetail(ByVal dtmCurrentDate As Date)
        Try
            Dim strResvSelectionCriteria As String
            Dim strAdditionalCriteria As String = Nothing
            Dim strFinalQuery As String
            Dim dtmArrivalDate As Date
            Dim objRSResDetails As SqlDataReader
            Dim objDRow As DataRow
            Dim objDtable1 As DataTable
            Dim intReservationID As Integer
            Dim strReservationNo As String
            Dim objRsTemp As SqlDataReader
            Dim intRowCount As Integer

            strResvSelectionCriteria = Nothing
            strFinalQuery = Nothing
            intRowCount = 0
            dtmArrivalDate = dtmCurrentDate
            ' Same multi-resort versus first-line arrival date choice as in DisplayResvDetails.
            If blnMresort Then
                strFinalQuery = "Select distinct rh.ReservationNo ,r.Name,t.TONAME , rpx.paxname,rad.noOfrooms,  rh.reservationid," & _
                               "rh.voucherchkBit,rad.noofadults,rad.noofchild,  rad.noofinfants ,rh.Reservationid , rh.VoucherShowArrangement,VoucherNo  " & _
                               "From reservationheader rh , reservationPaxDetails rpx, ReservationAccomodationDetails rad ,Touroperator t" & _
                                " ,Resort r where " & _
                               " rh.companyid =" & GintCompanyID & "and " & _
                               " rad.companyid = " & GintCompanyID & _
                               " And t.companyid = " & GintCompanyID & _
                               " and rh.resortid=r.resortid and r.companyid=rh.companyid and " & _
                               " rh.toid = t.toid And t.companyid = rh.companyid " & _
                               " and rh.ReservationId=rpx.ReservationId and rh.companyid = rpx.companyid" & _
                               " and  rh.ReservationID = rad.ReservationID and t.toid = rh.toid and " & _
                               " rh.confirmchk = 1 And rh.CancelledBit = 0 " & _
                               " and rpx.Paxid=1 " & _
                               " and rh.Companyid=" & GintCompanyID & _
                               " and rad.ResAccId=1 " & strAdditionalCriteria & _
                               " and reservationno in  " & _
                               " ( select distinct h.reservationno from reservationheader h, ReservationAccomodationDetails d " & _
                               " where d.arrdate = '" & Format(dtmArrivalDate, "yyyy/MM/dd") & "' and h.companyid = d.companyid " & _
                               " and h.reservationid = d.reservationid and h.companyid = " & GintCompanyID & " )"
            Else
                strFinalQuery = "Select distinct rh.ReservationNo ,r.Name,t.TONAME , rpx.paxname,rad.noOfrooms,  rh.reservationid," & _
                              "rh.voucherchkBit,rad.noofadults,rad.noofchild,  rad.noofinfants ,rh.Reservationid , rh.VoucherShowArrangement,VoucherNo  " & _
                              "From reservationheader rh , reservationPaxDetails rpx, ReservationAccomodationDetails rad ,Touroperator t" & _
                               " ,Resort r where " & _
                              " rh.companyid =" & GintCompanyID & "and " & _
                              " rad.companyid = " & GintCompanyID & _
                              " And t.companyid = " & GintCompanyID & _
                              " and rh.resortid=r.resortid and r.companyid=rh.companyid and " & _
                              " rh.toid = t.toid And t.companyid = rh.companyid " & _
                              " and rh.ReservationId=rpx.ReservationId and rh.companyid = rpx.companyid" & _
                              " and  rh.ReservationID = rad.ReservationID " & _
                              " and t.toid = rh.toid and " & _
                              " rh.confirmchk = 1 And rh.CancelledBit = 0 " & _
                              " and rpx.Paxid=1 " & _
                              " and rh.Companyid=" & GintCompanyID & _
                              " and rad.arrdate = '" & Format(dtmArrivalDate, "yyyy/MM/dd") & "'" & _
                              " and rad.ResAccId=1 " & strAdditionalCriteria

            End If

            objDtable1 = New DataTable
            objDtable1.Columns.Add()
            objDtable1.Columns(0).ColumnName = "REservationid"
            objDtable1.Columns.Add()
            objDtable1.Columns(1).ColumnName = "cShowArrangements"
            objDtable1.Columns.Add()
            objDtable1.Columns(2).ColumnName = "cBookingNo"
            objDtable1.Columns.Add()
            objDtable1.Columns(3).ColumnName = "CResortName"

            objDtable1.Columns.Add()
            objDtable1.Columns(4).ColumnName = "cTOName"

            objDtable1.Columns.Add()
            objDtable1.Columns(5).ColumnName = "cPAXName"

            objDtable1.Columns.Add()
            objDtable1.Columns(6).ColumnName = "cnoRooms"


            objDtable1.Columns.Add()
            objDtable1.Columns(7).ColumnName = "cVoucherno"

            objRSResDetails = objclscommRes.fnReturnRecordset(strFinalQuery)
            ' The current row is handled before Read, relying on the reader starting on its first
            ' row.
            If objRSResDetails.HasRows Then
                Do
                    objDRow = objDtable1.NewRow
                    intReservationID = Val(objRSResDetails.Item("REservationid"))
                    objDRow(0) = intReservationID
                    If objRSResDetails.Item("VoucherShowArrangement") Then
                        objDRow(1) = "SA"
                    End If
                    strReservationNo = objRSResDetails.Item("ReservationNo").ToString
                    objDRow(2) = strReservationNo
                    objDRow(3) = objRSResDetails.Item("Name")
                    objDRow(4) = objRSResDetails.Item("TONAME")
                    ' Total pax sums adults, children and infants over all accommodation lines of
                    ' the reservation.
                    objRsTemp = objclscommRes2.fnReturnRecordset("Select " & _
                                                    " sum(rad.noofadults + rad.noofchild +  rad.noofinfants) as TotalPax   " & _
                                                    "From  ReservationAccomodationDetails rad where  " & _
                                                    " rad.companyid = " & GintCompanyID & _
                                                    " and rad.ReservationID=" & intReservationID)
                    objDRow(5) = objRSResDetails.Item("PaxName") & "   x  " & objRsTemp.Item("TotalPax")
                    objDRow(6) = objRSResDetails.Item("noOfrooms").ToString

                    ' Same voucher text rule as DisplayResvDetails: a stored non-zero or
                    ' non-numeric number in separate mode, otherwise prefix plus booking number.
                    If intSepratevoucherno > 0 Then
                        If Trim(objRSResDetails.Item("voucherno").ToString) <> "" AndAlso (Val(objRSResDetails.Item("voucherno")) <> 0 OrElse Not IsNumeric(objRSResDetails.Item("voucherno"))) Then
                            objDRow(7) = objRSResDetails.Item("voucherno")
                        End If
                    Else
                        objDRow(7) = strVoucehrPrefix.ToString & strReservationNo.ToString

                    End If

                    objDtable1.Rows.Add(objDRow)
                Loop Until objRSResDetails.Read = False
            Else
                ' An empty result still rebinds an empty table, clearing the grid.
                MsgBox("Vouchers are already generated for the arrials for " & dtmArrivalDate, MsgBoxStyle.Information)
            End If
            ugMasterGrid.DataSource = objDtable1
            ugMasterGrid.DisplayLayout.Bands(0).Columns(0).Hidden = True
            ugMasterGrid.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Show Arg"
            ugMasterGrid.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Booking No"
            ugMasterGrid.DisplayLayout.Bands(0).Columns(3).Header.Caption = "Resort No"
            ugMasterGrid.DisplayLayout.Bands(0).Columns(4).Header.Caption = "T/O Name"
            ugMasterGrid.DisplayLayout.Bands(0).Columns(5).Header.Caption = "Pax Name"
            ugMasterGrid.DisplayLayout.Bands(0).Columns(6).Header.Caption = "Rooms"
            ugMasterGrid.DisplayLayout.Bands(0).Columns(7).Header.Caption = "Voucher"
        Catch exp As Exception
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, ("& GStrMsgBoxCaption &"), exp, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
        End Try

    End Sub

    ''' <summary>
    ''' Records an issued voucher. It takes the next VoucherID for the company, inserts the
    ''' reservation id, voucher number, product date and user, and then reloads the grid. Any error
    ''' shows a critical message and skips the reload.
    ''' </summary>
    Private Sub Savevouchers(ByRef strusername As String, ByVal Voucher As Object, ByVal Reservationid As Object)
        On Error GoTo err_Handler
        Dim nextvoucherID As Integer
        ' fnGetNextMaxNo is given the table, the key column and a company filter, so VoucherIDs
        ' are numbered per company.
        nextvoucherID = objclscommRes.fnGetNextMaxNo("Vouchers", "voucherid", "companyid = " & GintCompanyID)
        ' Val turns a non-numeric reservation id into 0. The voucher number has its quotes
        ' doubled, and the date is written as yyyy/MM/dd from dtmProductDateR.
        objclscommRes.fnInsertRecord("insert into Vouchers ( CompanyID,VoucherID,ReservationID,VoucherNo, " & _
                                      " VoucherDate,Userid ) values (" & GintCompanyID & "," & nextvoucherID & " ," & Val(Reservationid) & ",'" & _
                                      Convert.ToString(Voucher).Replace("'", "''") & "'," & "'" & Format(dtmProductDateR, "yyyy/MM/dd") & "'" & "," & GintUserID & ")")

        intMPflag = 1

        ' Reloads the rows so the grid reflects the VoucherNo just written to the header.
        DisplayResvDetail(dtpCurrentDate.Value)
        Exit Sub
err_Handler:
        MsgBox(Err.Description, MsgBoxStyle.Critical, GStrMsgBoxCaption)
    End Sub

    ''' <summary>
    ''' Works out the next voucher number as text, using one of two schemes chosen by the
    ''' prefixneeded setting of interface 1806.
    ''' </summary>
    Private Function Generatevoucherno() As String
        Dim objRecordSet As SqlDataReader
        Dim dblMaxVoucherNo As String
        Dim strPrefix1 As String

        objRecordSet = objclscommRes.fnReturnRecordset("select isnull(prefixneeded,0) prefixneeded from interfaces where  interfaceid = " & 1806)

        ' The prefixneeded value is used as a Boolean. A NULL value was turned into 0 by isnull,
        ' which selects the prefix-table scheme.
        If objRecordSet.GetValue(0) Then
            ' Year-suffix scheme: it looks at numbers ending in the product date's two-digit year
            ' and takes the maximum numeric part before the last three characters. For example,
            ' "41/24" yields 41, so the result is "42/24". With no matches the result is "1/24".
            objRecordSet = objclscommRes.fnReturnRecordset("select   cast( isnull(max(cast(rtrim(left(voucherno,len(voucherno)-3)) as int )),0) + 1  as varchar(10)) + '/" & Format(dtmProductDateR, "yy") & "' from reservationheader " & _
                                                        " where voucherno is not null and IsNumeric(RTrim(Left(voucherno, Len(voucherno) - 3))) = 1  and companyid = " & GintCompanyID & _
                                                          " and voucherno like '%" & Format(dtmProductDateR, "yy") & "' ")

            dblMaxVoucherNo = objRecordSet.GetValue(0)

        Else
            ' Prefix scheme: it reads the company's prefix for interface 1806. If no row exists,
            ' strPrefix1 stays Nothing, its length counts as 0, and every voucher number matches
            ' the LIKE filter.
            objRecordSet = objclscommRes.fnReturnRecordset("SELECT Prefix FROM Prefix WHERE CompanyID = " & GintCompanyID & _
                                                           " AND InterfaceID = 1806 ")
            If objRecordSet.HasRows Then
                strPrefix1 = objRecordSet.Item("Prefix")
            End If
            ' Strips the prefix length from the right side of each matching number and takes the
            ' numeric maximum. For example, prefix "VC" with "VC17" present gives 17.
            objRecordSet = objclscommRes.fnReturnRecordset("SELECT isnull(max(convert(int,right(voucherNo,  len(voucherNo)-" & Len(strPrefix1) & "))),0) FROM reservationheader " & _
                                        " WHERE voucherNo like '" & Trim(strPrefix1).Replace("'", "''") & "%' and CompanyID = " & GintCompanyID & _
                                        " and isnumeric(right(voucherNo,len(voucherNo)-" & Len(strPrefix1) & ")) = 1 ")

            dblMaxVoucherNo = objRecordSet.GetValue(0)
            ' A maximum of "0" means no numbered voucher exists yet, so numbering starts at 1.
            ' Otherwise the next number is the maximum plus 1, for example 17 becomes 18.
            If dblMaxVoucherNo = "0" Then
                dblMaxVoucherNo = 1
            Else
                dblMaxVoucherNo = Val(dblMaxVoucherNo) + 1
            End If

            ' The prefix is put back in front, giving "VC18" in the example above.
            dblMaxVoucherNo = strPrefix1 & dblMaxVoucherNo
        End If
        Return (dblMaxVoucherNo)

    End Function

    ''' <summary>
    ''' Space toggles the active row's show-arrangement mark. The change is written to
    ''' VoucherShowArrangement straight away, and the grid is then reloaded so it shows the stored
    ''' value.
    ''' </summary>
    Private Sub ugMasterGrid_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ugMasterGrid.KeyPress
        Dim rowindex As Integer

        If ugMasterGrid.ActiveRow Is Nothing Then Exit Sub
        rowindex = ugMasterGrid.ActiveRow.Index
        ' Keys.Space is 32, the same code that Asc returns for a typed space.
        If Asc(e.KeyChar) = Keys.Space Then
            If ugMasterGrid.ActiveRow.Cells(cReservationid).Value <> Nothing Then
                ' An "SA" cell is cleared and the bit is set to 0. Any other value sets "SA" and
                ' writes 1.
                If ugMasterGrid.ActiveRow.Cells(cShowArrangements).Value.ToString = "SA" Then
                    ugMasterGrid.ActiveRow.Cells(cShowArrangements).Value = Nothing
                    If ugMasterGrid.ActiveRow.Cells(cShowArrangements).Value.ToString = Nothing Then
                        objclscommRes.fnUpdateSelectedRecord("Update REservationHeader set VoucherShowArrangement=0 where companyid=" & GintCompanyID & _
                                                    " and REservationid=" & ugMasterGrid.ActiveRow.Cells(cReservationid).Value)
                    End If
                Else
                    ugMasterGrid.ActiveRow.Cells(cShowArrangements).Value = "SA"
                    If ugMasterGrid.ActiveRow.Cells(cShowArrangements).Value = "SA" Then
                        objclscommRes.fnUpdateSelectedRecord("Update REservationHeader set VoucherShowArrangement=1 where companyid=" & GintCompanyID & _
                                            " and REservationid=" & ugMasterGrid.ActiveRow.Cells(cReservationid).Value)
                    End If
                End If


                ' Rebuilding the grid discards the edited rows. The row at the same index is
                ' selected again, which assumes the reload returns rows in the same order.
                DisplayResvDetail(dtpCurrentDate.Value)
                ugMasterGrid.Rows(rowindex).Selected = True
            End If
        End If

    End Sub

End Class
