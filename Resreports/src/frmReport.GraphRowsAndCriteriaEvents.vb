Option Strict Off
Option Explicit On

Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.SqlClient
Imports Microsoft.Office.Interop
Imports Microsoft.VisualBasic
Imports Infragistics.Win
Imports System.Diagnostics.Process
Imports System.Data
Imports System.Data.OleDb
Imports Infragistics.Win.UltraWinGrid



Partial Public Class frmReport
    Inherits System.Windows.Forms.Form
    
    Dim tabcon As New Infragistics.Win.UltraWinTabControl.UltraTabPageControl

    ''' <summary>
    ''' Appends one row to ds.Tables(0) for a single resort. Column 0 gets the resort name, and each
    ''' record from spRoomStatusGraph for the dtpGfrom to dtpGTO range fills the next column with
    ''' Val of its second field. Three returned records fill columns 1 to 3, so the table needs at
    ''' least one more column than records.
    ''' </summary>
    Private Sub ShowOccugraph(ByVal resortID As Integer, ByVal RoomId As String)
        Dim rst As SqlDataReader
        Dim i As Integer
        Dim resort As String
        resort = BasResReport.objclsres.fnReturnField("Select name from resort Where ResortID = " & resortID & " and CompanyID = " & BasResReport.Gintcompanyid & "")
        ' Dates are sent as yyyy/MM/dd text. RoomId is quoted, while resortID and the company id
        ' go unquoted.
        rst = BasResReport.objclsres.fnReturnRecordset("spRoomStatusGraph '" & Format(dtpGfrom.Value, "yyyy/MM/dd") & "','" & Format(dtpGTO.Value, "yyyy/MM/dd") & "'," & resortID & "," & BasResReport.Gintcompanyid & ",'" & RoomId & "'")
        i = 1
        If rst.HasRows Then
            Dim newRow As DataRow = ds.Tables(0).NewRow
            newRow(0) = resort
            ' The body runs before the first Read, so the reader is expected to arrive already on
            ' its first row, as in SetRootNodes.
            Do
                newRow(i) = Val(rst.GetValue(1))
                i = i + 1
            Loop Until rst.Read = False
            rst.Close()
            ds.Tables(0).Rows.Add(newRow)
        End If
    End Sub
    ''' <summary>
    ''' Builds the same kind of row as the single-resort overload, but for one tour operator, with
    ''' the query chosen by strselectedtext. The resort-wise graphs call spRoomStatusGraph with
    ''' ResortIDs unquoted and Toid as the fourth argument. The T/O wise graphs call
    ''' spToRoomStatusTest with ResortIDs quoted, the company id fourth and Toid last. For any other
    ''' text no query runs and dataread keeps the reader it already held.
    ''' </summary>
    Private Sub ShowOccugraph(ByVal Toid As Integer, ByVal ResortIDs As String, ByVal RoomIDS As String)
        Dim i As Integer
        Select Case strselectedtext
            Case "Occupancy Analysis Graph", "Room Nights Analysis Graph Resort Wise"
                dataread = BasResReport.objclsres.fnReturnRecordset("spRoomStatusGraph '" & Format(dtpGfrom.Value, "yyyy/MM/dd") & "','" & Format(dtpGTO.Value, "yyyy/MM/dd") & "'," & ResortIDs & "," & Toid & ",'" & RoomIDS & "'")
            Case "Occupancy Analysis Graph T/O Wise", "Room Nights Analysis Graph T/O Wise"
                dataread = BasResReport.objclsres.fnReturnRecordset("spToRoomStatusTest '" & Format(dtpGfrom.Value, "yyyy/MM/dd") & "','" & Format(dtpGTO.Value, "yyyy/MM/dd") & "','" & ResortIDs & "'," & BasResReport.Gintcompanyid & ",'" & RoomIDS & "'," & Toid & "")
        End Select
        i = 1
        If dataread.HasRows Then
            Dim newRow As DataRow = ds.Tables(0).NewRow
            ' Column 0 takes the text of the lstOperators item whose second subitem equals Toid.
            ' If none matches, it keeps the new row's default, and if several match, the last one
            ' wins.
            For Each item As ListViewItem In lstOperators.Items
                If Val(item.SubItems(1).Text) = Toid Then newRow(0) = item.Text
            Next
            ' Each record fills the next column from 1 upward, read from the form-level dataread
            ' that the Select above set.
            Do
                newRow(i) = Val(dataread.GetValue(1))
                i = i + 1
            Loop Until dataread.Read = False
            dataread.Close()
            ds.Tables(0).Rows.Add(newRow)
        End If
    End Sub
    ''' <summary>
    ''' Refills cboInterface with the interfaces the selected user holds rights to in the current
    ''' company, sorted by caption. Nothing happens unless blnFirtUser is True and an item is
    ''' selected, so clearing the combo leaves the interface list as it was.
    ''' </summary>
    Private Sub cboSalesPerson_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSalesPerson.SelectedIndexChanged
        If blnFirtUser = True Then
            If cboSalesPerson.SelectedIndex > -1 Then
                BasResReport.objclsres.PopulateComboMultipleTable(cboInterface, "Select Inte.InterfaceID,Inte.InterfaceCaption from Interfaces Inte INNER JOIN USERRIGHTSDETAILS usd on Inte.InterfaceID = usd.InterfaceID and Inte.ModuleCode = usd.Modulecode Where usd.UserID = " & cboSalesPerson.SelectedValue & " and usd.CompanyID = " & BasResReport.Gintcompanyid & " Order by InterfaceCaption")
            End If
        End If
    End Sub

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub txtResno_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtResno.KeyPress
        Dim rs As SqlDataReader
        Dim i As Integer
        Dim imgid As String
        Dim voucherItem As ListViewItem
        ' Only Enter triggers the lookup. Both queries return confirmed, uncancelled, unamended
        ' reservations with this number, one row per accommodation line with its first pax, and
        ' single quotes in the typed number are doubled. Outside reprint mode (BlnvoucherReprint,
        ' set by right 1807 in SetRootNodes), rows with VoucherChkBit set are also excluded.
        If Asc(e.KeyChar) = Keys.Enter Then
            If BlnvoucherReprint = True Then
                rs = BasResReport.objclsres.fnReturnRecordset("Select rh.reservationID,rh.ReservationStatus,rh.ReservationNo, rad.arrdate,rad.depdate,rpax.paxname,rh.ConfirmChk, rh.CancelledBit,rh.RejectChk, resort.resortcode from reservationheader rh,reservationaccomodationdetails rad, Reservationpaxdetails rpax,resort Where rh.companyid = " & BasResReport.Gintcompanyid & " And rh.reservationid = rad.reservationid And rh.companyid = rad.companyid and  Rh.resortid = resort.resortid And rh.companyid=resort.companyid and  rpax.companyid = Rh.companyid And rpax.paxid = 1 and rpax.reservationid=  rh.reservationid and rh.ConfirmChk=1 And rh.cancelledbit = 0 and rpax.resaccid=rad.resaccid and rh.amend=0  and rh.reservationno   = '" & Replace(Trim(txtResno.Text), "'", "''") & "' order by rh.ReservationID")
            Else
                rs = BasResReport.objclsres.fnReturnRecordset("Select rh.reservationID,rh.ReservationStatus,rh.ReservationNo, rad.arrdate,rad.depdate,rpax.paxname,rh.ConfirmChk, rh.CancelledBit,rh.RejectChk, resort.resortcode from reservationheader rh,reservationaccomodationdetails rad, Reservationpaxdetails rpax,resort Where rh.companyid = " & BasResReport.Gintcompanyid & " And rh.reservationid = rad.reservationid And rh.companyid = rad.companyid and  Rh.resortid = resort.resortid And rh.companyid=resort.companyid and  rpax.companyid = Rh.companyid And rpax.paxid = 1 and rpax.reservationid=  rh.reservationid and rh.ConfirmChk=1 And rh.cancelledbit = 0 and rpax.resaccid=rad.resaccid and VoucherChkBit = 0 and  rh.amend=0  and rh.reservationno   = '" & Replace(Trim(txtResno.Text), "'", "''") & "' order by rh.ReservationID")
            End If
            lvwVoucher.Items.Clear()
            If rs.HasRows Then
                lvwVoucher.Items.Clear()
                i = lvwVoucher.Items.Count + 1
                Do
                    ' Cancelled outranks confirmed, which outranks rejected, and anything else is
                    ' a request. Because both queries demand ConfirmChk = 1 and CancelledBit = 0,
                    ' returned rows take the CNF key.
                    If rs("CancelledBit") Then
                        imgid = "CXL"
                    ElseIf rs("ConfirmChk") Then
                        imgid = "CNF"
                    ElseIf rs("RejectChk ") Then
                        imgid = "REJ"
                    Else
                        imgid = "RQ"
                    End If

                    voucherItem = lvwVoucher.Items.Add(imgid, 0)
                    voucherItem.SubItems.Add(rs("reservationno").ToString())
                    voucherItem.SubItems.Add(rs("ResortCode").ToString())
                    voucherItem.SubItems.Add(Format(rs("arrdate"), "dd-MM-yy"))
                    voucherItem.SubItems.Add(Format(rs("depdate"), "dd-MM-yy"))
                    voucherItem.SubItems.Add(rs("paxname"))
                    ' intSepratevoucherno is read from settings at form load. When it is above
                    ' zero, the stored VoucherNo is shown unless it is blank or numerically zero:
                    ' "0" shows empty while "A12" shows as is. Otherwise the column holds
                    ' strVoucehrPrefix followed by the reservation number, so prefix V and
                    ' reservation 123 give V123.
                    If intSepratevoucherno > 0 Then
                        If Trim(rs("VoucherNo").ToString) <> "" AndAlso (Val(rs("VoucherNo")) <> 0 OrElse Not IsNumeric(rs("VoucherNo"))) Then
                            voucherItem.SubItems.Add(rs("VoucherNo"))
                        Else
                            voucherItem.SubItems.Add("")
                        End If
                    Else
                        voucherItem.SubItems.Add(strVoucehrPrefix & rs("reservationno"))
                    End If
                    ' The reservation id goes after the voucher column, so it sits at the same
                    ' subitem index whichever voucher branch ran.
                    voucherItem.SubItems.Add(rs("reservationid"))
                    i = i + 1
                Loop Until rs.read = False
            Else
                lvwVoucher.Items.Clear()
            End If
        End If
    End Sub

    Private Sub txtResno_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtResno.TextChanged

    End Sub

    Private Sub UltraTabSharedControlsPage1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles UltraTabSharedControlsPage1.Paint

    End Sub

    Private Sub dtpTo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtpTo.KeyPress

    End Sub

    ''' <summary>
    ''' Handles both TextChanged and ValueChanged, and acts only for the Accounts &amp; Airport
    ''' Remarks report. A from date after the to date just empties lstRoomcategory. Otherwise it
    ''' lists the uncancelled reservations arriving between the two dates inclusive as "number -
    ''' name - dd/MM/yyyy - rooms - operator". The name is the first pax, or the group name when
    ''' GroupChk is nonzero, and the reservation id is stored as a subitem.
    ''' </summary>
    Private Sub dtpTo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpTo.TextChanged, dtpTo.ValueChanged

        If ((strselectedtext = "Accounts & Airport Remarks")) Then
            If dtpFrom.Value > dtpTo.Value Then
                lstRoomcategory.Items.Clear()
            Else
                lstRoomcategory.Items.Clear()

                lstRoomcategory.Visible = True
                lstRoomcategory.Enabled = True
                Sq = "select case  rh.GroupChk  when  0 then  rpd.PaxName else rh.GroupName end  as paxname ,rad.ArrDate,rh.reservationid, rh.reservationno ,vw.noofrooms,vw.NoOfAdults , vw.NoOfChild, vw.NoOfInfants , t.tocode,t.toname from reservationheader rh, reservationpaxdetails  rpd, ReservationAccomodationDetails rad , vwNofPax vw,  touroperator t " & "Where rh.companyid =" & BasResReport.Gintcompanyid & " and rh.reservationid=rad.reservationid  and rh.companyid=rad.companyid And rpd.companyid =rad.companyid and  rpd.ReservationID = rad.ReservationID and rpd.resaccid=rad.resaccid" & "" & " and   t.companyid=rh.companyid and t.toid=rh.toid and  Rh.CancelledBit<>1 " & "and vw.companyid = rh.companyid And vw.reservationid =  rh.reservationid and rpd.paxid=1  and  rad.ArrDate  Between '" & Format(dtpFrom.Value, "yyyy/MM/dd") & "' and '" & Format(dtpTo.Value, "yyyy/MM/dd") & "'  " & " Order by rh.ReservationID"
                dr = BasResReport.objclsres.fnReturnRecordset(Sq)

                If dr.HasRows = True Then
                    ' As with the other readers here, the first row is used before any Read, so
                    ' the reader must already be positioned on it.
                    Do
                        lstitem = lstRoomcategory.Items.Add("" & dr("reservationno") & " - " & dr("paxname") & " - " & Format(dr("arrdate"), "dd/MM/yyyy") & " - " & dr("noofrooms") & " - " & dr("toname"))
                        lstitem.SubItems.Add(Val(dr("reservationid")))
                    Loop Until dr.Read = False

                End If
            End If
        End If

    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click

    End Sub

    Private Sub dtpGfrom_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpGfrom.VisibleChanged

    End Sub

    Private Sub dtpFrom_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


    ''' <summary>
    ''' Copies the check state onto every item of lstOperators, so unchecking clears them all,
    ''' including items checked by hand.
    ''' </summary>
    Private Sub chkSelectAllTO_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSelectAllTO.CheckedChanged
        Dim i As Integer
        If chkSelectAllTO.Checked = True Then
            For i = 0 To lstOperators.Items.Count - 1
                lstOperators.Items(i).Checked = True
            Next
        Else
            For i = 0 To lstOperators.Items.Count - 1
                lstOperators.Items(i).Checked = False
            Next
        End If
    End Sub

    Private Sub optFlight_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optFlight.CheckedChanged

    End Sub

    Private objfrmreport As New frmviewReport


    Dim paraValue As New ParameterDiscreteValue
    Dim currValue As New ParameterValues
    ''' <summary>
    ''' frmReport_Load calls InitializeConnection on this instance before its other database work.
    ''' </summary>
    Dim ObjClsReports As New ClsReports
End Class
