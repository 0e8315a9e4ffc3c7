' Shows a company's ticket-handling records in a grid and lets Escape close the form. Load_grid
' builds one SQL query that joins two kinds of record with UNION ALL and orders them together by
' arrival date. One kind is linked to a reservation and the other to a client handling header. The
' two masked date boxes narrow the rows. When neither holds a valid date, the rows are limited to
' those from the process date onward. The result is bound to ugMasterGrid, and the column layout
' then depends on the order of the SELECT list.
Partial Public Class frmMaster
    Inherits System.Windows.Forms.Form

    Public WithEvents fraBrowse As System.Windows.Forms.GroupBox
    Public WithEvents txtsearch As System.Windows.Forms.TextBox
    Public WithEvents cboSearch As System.Windows.Forms.ComboBox
    Public WithEvents lblsearch As System.Windows.Forms.Label
    Public WithEvents tickerGroup As System.Windows.Forms.GroupBox
    Public WithEvents mskArr1 As System.Windows.Forms.MaskedTextBox
    Public WithEvents mskArr2 As System.Windows.Forms.MaskedTextBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label

    Private Sub frmMaster_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        GC.Collect()
    End Sub
   
    Private Sub frmMaster_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Asc of the typed character gives 27 for Escape, which is the numeric value of
        ' Keys.Escape, so the comparison matches only that key.
        If Asc(e.KeyChar) = Keys.Escape Then
            Me.Close()
        End If
    End Sub
  
    ''' <summary>
    ''' Rebuilds the grid from the database. It hides the id columns 0, 5 and 6 (THID,
    ''' reservationid, ClientHeaderID) and captions and sizes columns 1 to 4, using the positions
    ''' fixed by the SELECT list.
    ''' </summary>
    Private Sub Load_grid()
        Dim strSql As String
        Dim strbandtable As String
        ' straccdate filters the reservation branch on rad.arrdate, while straccdate1 filters the
        ' client branch on TicketConfirmDate. Both start as Nothing, and VB concatenation treats
        ' Nothing as an empty string.
        Dim straccdate As String
        Dim straccdate1 As String
        Try
            ' Each bound is checked on its own, so entering only the first box gives an open-ended
            ' "from" range and entering only the second gives an open-ended "to" range. Dates are
            ' written as yyyy/MM/dd literals.
            If IsDate(mskArr1.Text) Then
                straccdate = straccdate + " and rad.arrdate >= '" & Format(CDate(mskArr1.Text), "yyyy/MM/dd") & "'"
                straccdate1 = straccdate1 + " and TicketConfirmDate  >= '" & Format(CDate(mskArr1.Text), "yyyy/MM/dd") & "'"
            End If
            If IsDate(mskArr2.Text) Then
                straccdate = straccdate + " and rad.arrdate <= '" & Format(CDate(mskArr2.Text), "yyyy/MM/dd") & "'"
                straccdate1 = straccdate1 + " and TicketConfirmDate  <= '" & Format(CDate(mskArr2.Text), "yyyy/MM/dd") & "'"
            End If
            ' The form is disabled while the query runs so no second load or edit starts
            ' meanwhile. The Catch block re-enables it, logs and shows the error, and clears the
            ' grid.
            Me.Enabled = False

            ' Only straccdate is tested, but straccdate1 is always filled under the same
            ' conditions. If neither box holds a valid date, straccdate is still Nothing, which VB
            ' treats as equal to "", so the Else branch runs.
            If straccdate <> "" Then
                strbandtable = "ReservationTicketHandling"
                ' The first branch takes rows with no ClientHeaderID and the accommodation row
                ' with resaccid=1. PaxName falls back to the pax detail name when ContactPerson is
                ' null, and depdate falls back to the accommodation departure. The second branch
                ' takes rows with no ReservationID and uses ClientHandlingNo as the reservation
                ' number.
                strSql = " select * from  (Select rth.THID,rh.reservationno,isnull(ContactPerson,rpd.PaxName)  PaxName  ,rad.arrdate,isnull(TicketConfirmDate,rad.depdate)  depdate,rth.reservationid,rth.ClientHeaderID" & _
                         " from  ReservationTicketHandling rth,ReservationPaxDetails rpd ,ReservationAccomodationDetails rad," & _
                         "    reservationheader rh where rh.companyid=rth.companyid and rh.reservationid=rth.reservationid " & _
                         " and rh.reservationID =  rad.reservationid and rh.companyid=rad.companyid  " & straccdate & "" & _
                         " and rad.resaccid=1 and rth.PaxID = rpd.PaxId and rth.companyID =  rpd.companyID and  rth.reservationid = rpd.reservationid and rth.companyid=" & intCompanyID & " and  ClientHeaderID is null" & _
                         "  union all   Select rth.THID,ch.ClientHandlingNo reservationno, rth.ContactPerson PaxName  ,cd.ArrivalDate arrdate , rth.TicketConfirmDate depdate,rth.reservationid,rth.ClientHeaderID " & _
                         " from  ReservationTicketHandling rth , ClientDetails cd,  ClientHeader ch " & _
                         " Where ch.companyid = rth.companyid And ch.ClientHeaderID = rth.ClientHeaderID  and ch.ClientHeaderID =  cd.ClientHeaderID and ch.companyid=cd.companyid  " & straccdate1 & _
                         " and cd.ClientDetailID=1 and  rth.companyid = " & intCompanyID & _
                         "  And rth.ReservationID Is Null ) rth" & _
                         " order by  arrdate "
            Else

                ' Without a date range, the reservation branch keeps rows whose confirm date, or
                ' failing that the departure date, is on or after gdtProcessDate. The client
                ' branch compares only TicketConfirmDate, so rows with a null confirm date drop
                ' out there.
                strbandtable = "ReservationTicketHandling"
                strSql = " select * from  (Select rth.THID,rh.reservationno,isnull(ContactPerson,rpd.PaxName)  PaxName  ,rad.arrdate,isnull(TicketConfirmDate,rad.depdate)  depdate,rth.reservationid,rth.ClientHeaderID" & _
                         " from  ReservationTicketHandling rth,ReservationPaxDetails rpd ,ReservationAccomodationDetails rad," & _
                         "    reservationheader rh where rh.companyid=rth.companyid and rh.reservationid=rth.reservationid " & _
                         " and rh.reservationID =  rad.reservationid and rh.companyid=rad.companyid and " & _
                         "  isnull(TicketConfirmDate,rad.depdate) >= '" & Format(gdtProcessDate, "yyyy/MM/dd") & "' and rad.resaccid=1 and rth.PaxID = rpd.PaxId and rth.companyID = rpd.companyID and  rth.reservationid = rpd.reservationid and rth.companyid=" & intCompanyID & " and  ClientHeaderID is null" & _
                         "  union all   Select rth.THID,ch.ClientHandlingNo reservationno, rth.ContactPerson PaxName  ,cd.ArrivalDate arrdate , rth.TicketConfirmDate depdate,rth.reservationid,rth.ClientHeaderID " & _
                         " from  ReservationTicketHandling rth , ClientDetails cd,  ClientHeader ch " & _
                         " Where ch.companyid = rth.companyid And ch.ClientHeaderID = rth.ClientHeaderID  and ch.ClientHeaderID =  cd.ClientHeaderID and ch.companyid=cd.companyid and " & _
                         " TicketConfirmDate  >= '" & Format(gdtProcessDate, "yyyy/MM/dd") & "' and cd.ClientDetailID=1 and  rth.companyid = " & intCompanyID & "" & _
                         "  And rth.ReservationID Is Null ) rth" & _
                         " order by  arrdate "
            End If

            ' Any change to the SELECT column order shifts the index-based hiding and captions
            ' below.
            ugMasterGrid.DataSource = objclscommRes.fnReturnDataTable(strSql)


            ugMasterGrid.DisplayLayout.Bands(0).Columns.Item(0).Hidden = True
            ugMasterGrid.DisplayLayout.Bands(0).Columns.Item(5).Hidden = True
            ugMasterGrid.DisplayLayout.Bands(0).Columns.Item(6).Hidden = True
            ugMasterGrid.DisplayLayout.Bands(0).Columns.Item(1).Header.Caption = "Reservation No."
            ugMasterGrid.DisplayLayout.Bands(0).Columns.Item(2).Header.Caption = "Pax Name"
            ugMasterGrid.DisplayLayout.Bands(0).Columns.Item(3).Header.Caption = "Arrival Date"
            ugMasterGrid.DisplayLayout.Bands(0).Columns.Item(4).Header.Caption = "Departure Date"
            ugMasterGrid.DisplayLayout.Bands(0).Columns.Item(1).Width = 120
            ugMasterGrid.DisplayLayout.Bands(0).Columns.Item(2).Width = 420
            ugMasterGrid.DisplayLayout.Bands(0).Columns.Item(3).Width = 200
            ugMasterGrid.DisplayLayout.Bands(0).Columns.Item(4).Width = 200
            ' The form is re-enabled here only on success. A failure reaches the Catch block,
            ' which restores it.
            Me.Enabled = True
        Catch ex As Exception
            Me.Enabled = True
            ' The grid is cleared so it does not keep showing rows from an earlier load after a
            ' failed query.
            ugMasterGrid.DataSource = Nothing
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err())
            objLog.DisplayMessage(Err(), GStrMsgBoxCaption)
        End Try

    End Sub
    Private Sub frmMater_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            ' Tab moves focus out of the grid to the next control instead of stepping through its
            ' cells.
            ugMasterGrid.DisplayLayout.TabNavigation = Infragistics.Win.UltraWinGrid.TabNavigation.NextControl
            FirstGridFill()
            ' The search combo is cleared after the first fill so the form opens with no search
            ' criterion selected.
            cboSearch.Text = ""
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err())
            objLog.DisplayMessage(Err(), GStrMsgBoxCaption)
            ' Any failure while loading is logged and shown first, then the form closes instead of
            ' staying open half-initialised.
            Me.Close()
        End Try
    End Sub
End Class
