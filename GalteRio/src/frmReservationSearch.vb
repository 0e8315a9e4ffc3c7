' Collects reservation search criteria, turns them into a SQL query and opens the matching
' bookings. The Enter key and the OK button both call searchBooking. searchBooking asks
' FormingQuery for the filter, adds an ordering, and runs the query through objclsComnRes twice:
' once to count rows and once as a reader. If there is more than one hit it fills objfrmList's
' list view, and if there is a single hit it passes its id through the global GintReservationID to
' objFormView. Option Strict Off is what lets the late-bound eventSender.Checked calls compile.
Option Strict Off
Option Explicit On
Imports System.Data.SqlClient
Friend Class frmReservationSearch
    Inherits System.Windows.Forms.Form
    Dim blnKey As Boolean
    ''' <summary>
    ''' Holds the most recently built query; FormingQuery assigns and returns it, and searchBooking
    ''' then replaces it with the ordered version.
    ''' </summary>
    Dim strQuery As String


    Private Sub frmReservationSearch_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
        ' Activated fires every time the form regains focus, including when the modal dialogs
        ' opened by searchBooking close, so the criteria are wiped after each search.
        txtResvID.Focus()
        clear()
    End Sub

    Private Sub frmReservationSearch_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.DoubleClick

    End Sub

    Private Sub frmReservationSearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Keys.Escape and Keys.Enter equal the character codes 27 and 13, so comparing against Asc
        ' of the typed character works.
        If (Asc(e.KeyChar) = Keys.Escape) Then Me.Close()
        If (Asc(e.KeyChar) = Keys.Enter) Then searchBooking()

        Call Taborder.NoSingleQuotesValidation(e, Nothing)
    End Sub

    Private Sub frmReservationSearch_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Defaults to the unfiltered status branch of FormingQuery.
        optAll.Checked = True
    End Sub

    Private Sub MskArrDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MskArrDate.KeyPress
        ' Enter moves to the next control instead of being handled as a search key here.
        If e.KeyChar = Chr(13) Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub mskarrdate_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles MskArrDate.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        ' Val reads only the leading digits, so an empty masked field such as "  -  -" gives 0 and
        ' skips the check, while "31-02-2024" gives 31, fails IsDate and is rejected.
        If Val(MskArrDate.Text) <> 0 Then
            If Not IsDate(MskArrDate.Text) Then
                MsgBox("Please enter a valid date")
                ' The mask is removed before blanking and then restored, so the empty text is not
                ' reformatted against the old mask.
                MskArrDate.Mask = ""
                MskArrDate.Text = ""
                MskArrDate.Mask = "##-##-####"
                ' Cancelling the Validating event keeps focus in the date field until it is blank
                ' or valid.
                Cancel = True
            End If
        End If
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub MskDepDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MskDepDate.KeyPress
        If e.KeyChar = Chr(13) Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub mskdepdate_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles MskDepDate.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        ' Same blank-skip and reset rules as the arrival date field.
        If Val(MskDepDate.Text) <> 0 Then
            If Not IsDate(MskDepDate.Text) Then
                MsgBox("Please enter a valid date")
                MskDepDate.Mask = ""
                MskDepDate.Text = ""
                MskDepDate.Mask = "##-##-####"
                Cancel = True
            End If
        End If
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub MskResDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MskResDate.KeyPress
        If e.KeyChar = Chr(13) Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub mskresdate_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles MskResDate.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        ' Same blank-skip and reset rules as the arrival date field.
        If Val(MskResDate.Text) <> 0 Then
            If Not IsDate(MskResDate.Text) Then
                MsgBox("Please enter a valid date")
                MskResDate.Mask = ""
                MskResDate.Text = ""
                MskResDate.Mask = "##-##-####"
                Cancel = True
            End If
        End If
        eventArgs.Cancel = Cancel
    End Sub

    ''' <summary>
    ''' This handler has no Handles clause, so it runs only if it is attached somewhere else.
    ''' </summary>
    Private Sub optWith_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        If eventSender.Checked Then
        End If
    End Sub

    Private Sub optWithout_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        If eventSender.Checked Then
        End If
    End Sub

    Private Sub txtPAXName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPAXName.KeyPress
        If e.KeyChar = Chr(13) Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub txtPAXName_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPAXName.TextChanged
        ' The sounds-like option is shown only while a pax name exists, and FormingQuery reads it
        ' only in that case.
        If Len(txtPAXName.Text) > 0 Then
            chkPartialMatch.Visible = True
            chkPartialMatch.Text = " &Paxname Sounds like    :   " & txtPAXName.Text
        Else
            chkPartialMatch.Text = ""
            chkPartialMatch.Visible = False
        End If
    End Sub

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ' intFlag is reset only on this path; a search started with Enter leaves it unchanged.
        intFlag = 0
        searchBooking()
    End Sub

    Private Sub searchBooking()
        Dim recResvDet As SqlDataReader
        Dim c As Integer
        Dim dt As New DataTable
        ' The ordering is added here, so FormingQuery's return value stays an unordered filter
        ' that ends on a WHERE condition.
        strQuery = FormingQuery() & " order by rh.reservationno"
        ' The data table is used only for the row count; the reader serves the single-row case.
        dt = objclsComnRes.fnReturnDataTable(strQuery)
        c = dt.Rows.Count
        recResvDet = objclsComnRes.fnReturnRecordset(strQuery)
        Try
            ' Zero rows falls into the Else branch and shows nothing, because HasRows is false.
            If c > 1 Then
                recResvDet.Close()
                Call objclsComnRes.fnInsertListView(objfrmList.lvwResvDetails, strQuery, 7)
                objfrmList.ShowDialog()
            Else
                If recResvDet.HasRows Then
                    ' The chosen id is handed to objFormView through this global rather than as an
                    ' argument.
                    GintReservationID = recResvDet("reservationid")
                    recResvDet.Close()
                    objFormView.ShowDialog()
                End If
            End If
        Finally
            ' Also closes the reader if filling the list or showing a dialog throws.
            recResvDet.Close()
        End Try
    End Sub

    Public Function FormingQuery() As String

        ' Joins each reservation to its resort, tour operator, pax row 1 and accommodation row 1,
        ' all within the current company.
        strQuery = "select rh.reservationid,rh.reservationno,r.name,t.toname , rpx.paxname, rad.arrdate, rad.depdate, rh.resortrequestno,rh.toreqno,rh.reservationdate," & _
        "rh.reservationstatus,rh.cancelledbit,rh.toid,rh.resortid from reservationheader rh,resort r,touroperator t, " & _
        " reservationpaxdetails rpx,reservationaccomodationdetails rad where r.resortid=rh.resortid and t.toid=rh.toid and " & _
        " rh.reservationid =rpx.reservationid and rad.reservationid=rh.reservationid and r.companyid=rh.companyid and " & _
        "  rh.companyid=rpx.companyid and rh.companyid=rad.companyid and " & _
        "  rad.ResAccID=1 and t.companyid=rh.companyid and rpx.companyid=rh.companyid " & _
        "and rad.companyid=rh.companyid and rpx.paxid=1  And rh.Companyid = " & CInt(GintCompanyID)
        ' The status options are radio buttons, so at most one branch adds its filter; if none is
        ' checked, the base query is used without a status filter.
        If optValid.Checked = True Then
            strQuery = strQuery & "  and  rejectchk=0 and cancelledbit = 0"
        ElseIf optConfirm.Checked = True Then
            strQuery = strQuery & " and  confirmchk =1 and cancelledbit=0 and rejectchk=0"
        ElseIf optReject.Checked = True Then
            strQuery = strQuery & " and  rejectchk = 1 "
        ElseIf optWait.Checked = True Then
            strQuery = strQuery & " and bookingreqbit=1 and confirmchk=0 and cancelledbit=0 and rejectchk=0"
        ElseIf optCancel.Checked = True Then
            strQuery = strQuery & " and cancelledbit <> 0"
        ElseIf optAll.Checked = True Then
            ' The All branch rebuilds the same base query and adds no status condition.
            strQuery = "select  rh.reservationid,rh.reservationno,r.name,t.toname ,rpx.paxname, rad.arrdate, rad.depdate, rh.resortrequestno,rh.toreqno,rh.reservationdate, " & _
            "rh.reservationstatus,rh.cancelledbit,rh.toid,rh.resortid from reservationheader rh,resort r,touroperator t, " & _
        " reservationpaxdetails rpx,reservationaccomodationdetails rad where r.resortid=rh.resortid and t.toid=rh.toid and " & _
        " rh.reservationid =rpx.reservationid and rad.reservationid=rh.reservationid and r.companyid=rh.companyid and " & _
        " rh.companyid=rpx.companyid and rh.companyid=rad.companyid  and " & _
        " rad.ResAccID=1 and t.companyid=rh.companyid and rpx.companyid=rh.companyid " & _
        "and rad.companyid=rh.companyid and rpx.paxid=1  and rh.Companyid=" & CInt(GintCompanyID)
        End If

        ' Each criterion is ANDed on only when its field has text, and single quotes are doubled
        ' so the value stays one literal, for example O'Brien becomes 'O''Brien'. The reservation
        ' number is trimmed and matched exactly.
        If Len(Trim(txtResvID.Text)) <> 0 Then strQuery = strQuery & " and rh.reservationNo = '" & Replace(Trim(txtResvID.Text), "'", "''") & "'"

        ' Dates go through CDate and are written as yyyy/MM/dd, so the server receives a fixed
        ' layout whatever the input format.
        If IsDate(MskResDate.Text) Then strQuery = strQuery & " and reservationdate = '" & Format(CDate(MskResDate.Text), "yyyy/MM/dd") & "'"

        ' Resort, agent, pax and tour operator reference numbers match as substrings through LIKE
        ' '%...%'; only the reference number is trimmed first.
        If Len(txtResortName.Text) <> 0 Then strQuery = strQuery & " and r.name like '%" & Replace(txtResortName.Text, "'", "''") & "%'"

        If Len(txtAgentName.Text) > 0 Then strQuery = strQuery & " and toname like '%" & Replace(txtAgentName.Text, "'", "''") & "%'"

        If Len(txtPAXName.Text) > 0 Then
            If chkPartialMatch.Checked = True Then
                ' SOUNDEX compares sound codes, so spellings that code alike, such as Smith and
                ' Smyth, both match.
                strQuery = strQuery & " and soundex(paxname)=soundex('" & Replace(txtPAXName.Text, "'", "''") & "')"
            Else
                strQuery = strQuery & " and paxname like '%" & Replace(txtPAXName.Text, "'", "''") & "%'"
            End If
        End If
        If IsDate(MskArrDate.Text) Then strQuery = strQuery & " and arrdate = '" & Format(CDate(MskArrDate.Text), "yyyy/MM/dd") & "'"

        If IsDate(MskDepDate.Text) Then strQuery = strQuery & " and depdate='" & Format(CDate(MskDepDate.Text), "yyyy/MM/dd") & "'"

        If Len(txtToRefNo.Text) > 0 Then strQuery = strQuery & " and ToReqNo like '%" & Replace(Trim(txtToRefNo.Text), "'", "''") & "%'"

        Return strQuery
    End Function

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClear.Click
        clear()
        txtResvID.Focus()
    End Sub

    Private Sub clear()
        ' The status option and the partial-match tick are left as they are; blanking the pax name
        ' hides the checkbox through TextChanged.
        txtResvID.Text = ""
        MskResDate.Text = ""
        txtResortName.Text = ""
        txtAgentName.Text = ""
        txtToRefNo.Text = ""
        txtPAXName.Text = ""
        MskArrDate.Text = ""
        MskDepDate.Text = ""
    End Sub

    Private Sub optConfirm_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optConfirm.CheckedChanged

    End Sub
End Class
