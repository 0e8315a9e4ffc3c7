' Implements a reservation search screen: the user fills filter boxes and picks a status option,
' then the Find button (or Enter in most fields) runs cmdOK_Click, which checks the three date
' boxes and calls searchBooking. searchBooking gets a SQL text from FormingQuery, adds a GROUP BY
' suffix, binds the result to ugMasterGrid and formats its columns by position. SecurityCheck
' reads the user's rights string and sets cmdView.Enabled, and that flag decides whether a
' double-click, an Enter in the grid or a one-row result opens frmView. Every path that opens
' frmView sets the global GintReservationID, disposes any earlier objFormView, creates a new one,
' gives it the row's arrival and departure dates and shows it modally.
#Region "Imports"
Imports CommonModule
Imports CaldanixMessageBox
Imports System.Windows.Forms
Imports System.Windows.Forms.Control
Imports System.Data.SqlClient
Imports System.Windows.Forms.Form
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Shared
Imports Infragistics.Win
#End Region

#Region "Declarations"

''' <summary>
''' Search form; each search reads the filter controls, rebuilds strQuery and rebinds the grid, so
''' no result state lives in the form besides the grid and cmdView.Enabled.
''' </summary>
Public Class frmReservationSearch
    Inherits System.Windows.Forms.Form
#Region "Variables"


    Dim blnKey As Boolean
    ''' <summary>
    ''' Written by FormingQuery and FormingQuery1 and then extended by searchBooking; each
    ''' FormingQuery call rebuilds it from its first word, so it only ever holds the latest query.
    ''' </summary>
    Dim strQuery As String


#End Region
#Region "Form Activated"

    ''' <summary>
    ''' Runs whenever the form becomes active again, including after the modal frmView closes, so
    ''' focus returns to the Find button each time.
    ''' </summary>
    Private Sub frmReservationSearch_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated

        cmdOK.Focus()

    End Sub

#End Region
#Region "Form KeyPress- KeyDown eventArgs e"
    Private Sub frmReservationSearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress


        ' Asc of the typed character is compared with Keys values; Keys.Escape is 27 and
        ' Keys.Enter is 13, the same numbers as the Escape and carriage-return characters.
        If Asc(e.KeyChar) = Keys.Escape Then
            Me.Close()
        End If


        ' This path calls searchBooking directly, so it skips cmdOK_Click's activity log, date
        ' checks, grid reset and clearing of the filter boxes.
        If Asc(e.KeyChar) = Keys.Enter Then
            Call searchBooking()
        End If

        Taborder.NoSingleQuotesValidation(e, Nothing)

        If Asc(e.KeyChar) = Keys.Right Then
            If cmdClose.Focused = True Then
                ugMasterGrid.Focus()
            Else
                Exit Sub
            End If
        End If
    End Sub
#End Region
#Region "Form Load eventArgs e"
    ''' <summary>
    ''' Starts with no status filter and with viewing off; cmdView stays disabled until a search
    ''' with results runs SecurityCheck.
    ''' </summary>
    Private Sub frmReservationSearch_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load



        optAll.Checked = True

        cmdView.Enabled = False

        ' Emptying txtPAXName here also hides chkPartialMatch through txtPAXName_TextChanged.
        Call clear()

        cmdOK.Focus()

    End Sub
#End Region
#Region "mskArrDate and mskDepDate and mskResDate Keypress evenargs e"
    ''' <summary>
    ''' Enter in a date box moves focus to the Find button and then runs its handler, so the search
    ''' goes through the same date checks as a click; the other Enter handlers below follow this
    ''' pattern.
    ''' </summary>
    Private Sub MskArrDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MskArrDate.KeyPress
        If (Asc(e.KeyChar) = Keys.Enter) Then

            cmdOK.Focus()
            cmdOK_Click(cmdOK, New System.EventArgs())
        End If
    End Sub
    Private Sub MskDepDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MskDepDate.KeyPress

        If (Asc(e.KeyChar) = Keys.Enter) Then
            cmdOK.Focus()
            cmdOK_Click(cmdOK, New System.EventArgs())

        End If
    End Sub
    Private Sub MskResDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MskResDate.KeyPress
        If (Asc(e.KeyChar) = Keys.Enter) Then

            cmdOK.Focus()
            cmdOK_Click(cmdOK, New System.EventArgs())
        End If
    End Sub


#End Region
#Region "Optional buttons"

    Private Sub optWith_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        If eventSender.Checked Then
        End If

    End Sub

    Private Sub optWithout_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        If eventSender.Checked Then
        End If

    End Sub

#End Region
#Region "txtPaxname keypress"
    Private Sub txtPAXName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPAXName.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            cmdOK.Focus()
            cmdOK_Click(cmdOK, New System.EventArgs())
        End If

    End Sub

    ''' <summary>
    ''' The partial-match box is shown only while a pax name is typed, and its caption repeats that
    ''' name. A checked box that is hidden has no effect, because FormingQuery reads chkPartialMatch
    ''' only when txtPAXName is not empty.
    ''' </summary>
    Private Sub txtPAXName_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPAXName.TextChanged

        If Len(txtPAXName.Text) > 0 Then

            chkPartialMatch.Visible = True
            chkPartialMatch.Text = " &Paxname Sounds like    :   " & txtPAXName.Text

        Else

            chkPartialMatch.Text = ""
            chkPartialMatch.Visible = False

        End If

    End Sub

#End Region
#Region "okbutton and carrying out search"
    ''' <summary>
    ''' Validates the three date boxes, runs the search, applies rights and selects the first row,
    ''' then empties all filter boxes; the status option is kept for the next search.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Try

            objclsComnRes.LogActivity(GintCompanyID, GintUserID, GintInterfaceID, ClsCommonDB.Activity.Click_Find, Me, "None", "None")

            intFlag = 0

            ' A box whose text gives Val 0 (blank, or starting with 0 or a non-digit) counts as
            ' unfilled and is not checked. Otherwise the text must parse as a date and be exactly
            ' 10 characters, the length of the ##-##-#### mask; e.g. "12-0" gives Val 12 and
            ' length 4, so the message appears and the search stops.
            If Val(MskArrDate.Text) <> 0 AndAlso (Not IsDate(MskArrDate.Text) Or MskArrDate.Text.Length <> 10) Then

                CaldanixMsgBox.Show("Please enter a valid date", gstrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.CYOK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.CYExclamation)
                ' The mask is removed before the text is emptied and then restored, leaving an
                ' empty box with the same ##-##-#### pattern.
                MskArrDate.Mask = ""
                MskArrDate.Text = ""
                MskArrDate.Mask = "##-##-####"
                Exit Sub

            End If
            If Val(MskDepDate.Text) <> 0 AndAlso (Not IsDate(MskDepDate.Text) Or MskDepDate.Text.Length <> 10) Then

                CaldanixMsgBox.Show("Please enter a valid date", gstrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.CYOK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.CYExclamation)

                MskDepDate.Mask = ""
                MskDepDate.Text = ""
                MskDepDate.Mask = "##-##-####"

                Exit Sub

            End If
            If Val(MskResDate.Text) <> 0 AndAlso (Not IsDate(MskResDate.Text) Or MskResDate.Text.Length <> 10) Then

                CaldanixMsgBox.Show("Please enter a valid date", gstrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.CYOK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.CYExclamation)
                MskResDate.Mask = ""
                MskResDate.Text = ""
                MskResDate.Mask = "##-##-####"

                Exit Sub

            End If

            Cursor = Cursors.WaitCursor

            ' The old rows are dropped first, so a search that fails inside searchBooking leaves
            ' an empty grid rather than the previous result.
            ugMasterGrid.DataSource = Nothing
            searchBooking()
            Cursor = Cursors.Default

            ' SecurityCheck runs only when there are rows; with exactly one row searchBooking has
            ' already run it and may have opened frmView before this point.
            If ugMasterGrid.Rows.Count > 0 Then

                Call SecurityCheck(GintInterfaceID)
                ugMasterGrid.Rows(0).Selected = True

            End If

            ' Reached only after a search; an invalid date exits earlier, so the user's filters
            ' stay in place to be corrected.
            txtResvID.Text = ""
            MskResDate.Text = ""
            txtResortName.Text = ""
            txtAgentName.Text = ""
            txtToRefNo.Text = ""
            txtPAXName.Text = ""
            MskArrDate.Text = ""
            MskDepDate.Text = ""

        Catch ex As Exception
            ' Any exception is logged and shown; the filter boxes are then left as they were.
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, " ", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, gstrMsgBoxCaption)
        End Try
    End Sub

    ''' <summary>
    ''' Binds the query result to the grid and formats it. Column positions used below follow the
    ''' select list in FormingQuery: 0 reservationid, 1 reservationno, 2 resort name, 3 toname, 4
    ''' paxname, 5 earliest arrdate, 6 latest depdate, 7 resortrequestno, 8 toreqno, 9
    ''' reservationdate, 10 reservationstatus, 11 cancelledbit, 12 toid, 13 resortid.
    ''' </summary>
    Private Sub searchBooking()

        Try
            With Me


                Cursor = Cursors.WaitCursor
                ' FormingQuery selects min(arrdate) and max(depdate), so every other selected
                ' column must be grouped; this suffix lists all twelve of them. Each reservation
                ' with its paxid 1 passenger therefore gives one row, sorted by reservation
                ' number.
                strQuery = FormingQuery() & " group by r.name,r.name, rpx.paxname,rh.reservationstatus,rh.cancelledbit,rh.toid,rh.resortid,rh.ReservationID,t.TOName,rh.ResortRequestNo,rh.ToReqNo,rh.ReservationDate , rh.ReservationNo order by rh.reservationno"


                ugMasterGrid.DataSource = objclsComnRes.fnReturnDataTable(strQuery)

                ' Changing the select list order in FormingQuery shifts these indexes; Cells(0),
                ' Cells(5), Cells(6) and Cells(10) are also read by position when opening frmView
                ' or colouring rows.
                ugMasterGrid.DisplayLayout.Bands(0).Columns(0).Hidden = True
                ugMasterGrid.DisplayLayout.Bands(0).Columns(7).Hidden = True
                ugMasterGrid.DisplayLayout.Bands(0).Columns(8).Hidden = True
                ugMasterGrid.DisplayLayout.Bands(0).Columns(9).Hidden = True
                ugMasterGrid.DisplayLayout.Bands(0).Columns(0).Hidden = True
                ugMasterGrid.DisplayLayout.Bands(0).Columns(11).Hidden = True
                ugMasterGrid.DisplayLayout.Bands(0).Columns(12).Hidden = True
                ugMasterGrid.DisplayLayout.Bands(0).Columns(13).Hidden = True
                ugMasterGrid.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Reservation No"
                ugMasterGrid.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Resort Name"
                ugMasterGrid.DisplayLayout.Bands(0).Columns(3).Header.Caption = "T/O Name"
                ugMasterGrid.DisplayLayout.Bands(0).Columns(4).Header.Caption = "Pax Name"
                ugMasterGrid.DisplayLayout.Bands(0).Columns(5).Header.Caption = "Arrival Date"
                ugMasterGrid.DisplayLayout.Bands(0).Columns(6).Header.Caption = "Departure Date"
                ugMasterGrid.DisplayLayout.Bands(0).Columns(10).Header.Caption = "Status"

                ugMasterGrid.DisplayLayout.Bands(0).Columns(1).Width = 125
                ugMasterGrid.DisplayLayout.Bands(0).Columns(2).Width = 250
                ugMasterGrid.DisplayLayout.Bands(0).Columns(3).Width = 250
                ugMasterGrid.DisplayLayout.Bands(0).Columns(4).Width = 250
                ugMasterGrid.DisplayLayout.Bands(0).Columns(5).Width = 100
                ugMasterGrid.DisplayLayout.Bands(0).Columns(6).Width = 100
                ugMasterGrid.DisplayLayout.Bands(0).Columns(10).Width = 150


                Dim intCount As Integer

                ' Every column is set to Disabled, so cells cannot be edited while rows can still
                ' be selected and activated for viewing.
                For intCount = 0 To ugMasterGrid.DisplayLayout.Bands(0).Columns.Count - 1
                    ugMasterGrid.DisplayLayout.Bands(0).Columns(intCount).CellActivation = Activation.Disabled
                Next
                If ugMasterGrid.Rows.Count > 0 Then
                    For intCount = 0 To ugMasterGrid.Rows.Count - 1
                        ' Compares the status text exactly with "Cancelled"; matching rows are
                        ' drawn in fuchsia.
                        If ugMasterGrid.Rows(intCount).Cells(10).Value = "Cancelled" Then
                            ugMasterGrid.Rows(intCount).Appearance.ForeColor = Color.Fuchsia
                        End If
                    Next
                End If


                ' With exactly one match, and the view right, the detail dialog opens at once. ShowDialog blocks, so
                ' cmdOK_Click reaches SecurityCheck and the field clearing only after that dialog
                ' closes.
                If ugMasterGrid.Rows.Count = 1 Then
                    Call SecurityCheck(GintInterfaceID)
                End If
                ' cmdView.Enabled was just set by SecurityCheck on the line above, so a single row
                ' opens frmView only for a user whose rights string contains P.
                If ugMasterGrid.Rows.Count = 1 AndAlso cmdView.Enabled Then
                    ' Set before frmView is created and shown, in the same order as in the other
                    ' view paths.
                    GintReservationID = ugMasterGrid.Rows(0).Cells(0).Value
                    ' An earlier frmView instance that is still alive is disposed before
                    ' objFormView is replaced, so only one instance is referenced at a time.
                    If IsNothing(objFormView) = False Then
                        If Not objFormView.IsDisposed Then
                            objFormView.Dispose()
                        End If
                    End If
                    objFormView = New frmView
                    ' These are the aggregated values, the earliest arrival and the latest
                    ' departure over the reservation's accommodation rows.
                    objFormView.Arr_Adte = ugMasterGrid.Rows(0).Cells(5).Value
                    objFormView.dep_Adte = ugMasterGrid.Rows(0).Cells(6).Value
                    objFormView.ShowDialog()

                End If

                Cursor = Cursors.Default


            End With
        Catch ex As Exception
            ' Any exception here, including one from the query or from column indexes, is logged
            ' and shown as a busy-server message; the cursor is reset here because the reset after
            ' the With block is skipped.
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, " ", "Albatross 2008", ex, Err)
            CaldanixMsgBox.Show("Server is too busy.Please try again", gstrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.CYOK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.CYExclamation)
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Builds the same filters as FormingQuery without aggregates, but the base restricts
    ''' reservationaccomodationdetails to ResAccID 1, so arrival and departure come from that single
    ''' accommodation row and no GROUP BY is needed.
    ''' </summary>
    Function FormingQuery1() As String

        Try

            strQuery = "select rh.reservationid,rh.reservationno,r.name,t.toname , rpx.paxname, rad.arrdate, rad.depdate, rh.resortrequestno,rh.toreqno,rh.reservationdate,rh.reservationstatus,rh.cancelledbit,rh.toid,rh.resortid " & _
                        "from reservationheader rh,resort r,touroperator t,  reservationpaxdetails rpx,reservationaccomodationdetails rad " & _
                        "where r.resortid=rh.resortid and t.toid=rh.toid and  rh.reservationid =rpx.reservationid and rad.reservationid=rh.reservationid and r.companyid=rh.companyid and   rh.companyid=rpx.companyid and rh.companyid=rad.companyid " & _
                        "and   rad.ResAccID=1 and t.companyid=rh.companyid and rpx.companyid=rh.companyid and rad.companyid=rh.companyid and rpx.paxid=1  And rh.Companyid = " & GintCompanyID

            ' Only the first checked option in this ElseIf chain adds a status clause; optAll
            ' reassigns the same base text, so it adds no status condition.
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
                strQuery = "select rh.reservationid,rh.reservationno,r.name,t.toname , rpx.paxname, rad.arrdate, rad.depdate, rh.resortrequestno,rh.toreqno,rh.reservationdate,rh.reservationstatus,rh.cancelledbit,rh.toid,rh.resortid " & _
                        "from reservationheader rh,resort r,touroperator t,  reservationpaxdetails rpx,reservationaccomodationdetails rad " & _
                        "where r.resortid=rh.resortid and t.toid=rh.toid and  rh.reservationid =rpx.reservationid and rad.reservationid=rh.reservationid and r.companyid=rh.companyid and   rh.companyid=rpx.companyid and rh.companyid=rad.companyid " & _
                        "and   rad.ResAccID=1 and t.companyid=rh.companyid and rpx.companyid=rh.companyid and rad.companyid=rh.companyid and rpx.paxid=1  And rh.Companyid = " & GintCompanyID
            End If


            ' Each filter below is appended with AND only when its box has content. Single quotes
            ' are doubled before being put inside the SQL literal, e.g. ab'c becomes 'ab''c'.
            If Len(Trim(txtResvID.Text)) <> 0 Then
                strQuery = strQuery & " and rh.reservationNo = '" & Trim(txtResvID.Text).Replace("'", "''") & "'"

            End If

            ' CDate reads the box with the current culture and the result is written as
            ' yyyy/MM/dd, so the SQL literal does not depend on how the box shows the date.
            If IsDate(MskResDate.Text) = True Then
                strQuery = strQuery & " and reservationdate = '" & Format(CDate(MskResDate.Text), "yyyy/MM/dd") & "'"

            End If

            If Len(txtResortName.Text) <> 0 Then
                strQuery = strQuery & " and r.name like '%" & txtResortName.Text.Replace("'", "''") & "%'"

            End If

            If Len(txtAgentName.Text) > 0 Then
                strQuery = strQuery & " and toname like '%" & txtAgentName.Text.Replace("'", "''") & "%'"
            End If

            If Len(txtPAXName.Text) > 0 Then
                If chkPartialMatch.Checked = True Then
                    strQuery = strQuery & " and soundex(paxname)=soundex('" & txtPAXName.Text.Replace("'", "''") & "')"
                Else
                    strQuery = strQuery & " and paxname like '%" & txtPAXName.Text.Replace("'", "''") & "%'"
                End If
            End If

            If IsDate(MskArrDate.Text) = True Then
                strQuery = strQuery & " and arrdate = '" & Format(CDate(MskArrDate.Text), "yyyy/MM/dd") & "'"

            End If
            If IsDate(MskDepDate.Text) = True Then
                strQuery = strQuery & " and depdate='" & Format(CDate(MskDepDate.Text), "yyyy/MM/dd") & "'"
            End If
            If Len(txtToRefNo.Text) > 0 Then
                strQuery = strQuery & " and ToReqNo like '%" & Trim(txtToRefNo.Text).Replace("'", "''") & "%'"

            End If

            ' If an exception is caught below, the message is shown and the function returns
            ' Nothing.
            Return strQuery

        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, " ", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, gstrMsgBoxCaption)
        End Try
    End Function
    ''' <summary>
    ''' Joins header, resort, tour operator, first passenger (paxid 1) and all accommodation rows,
    ''' each matched on companyid and limited to GintCompanyID; searchBooking appends the GROUP BY
    ''' that the min and max need.
    ''' </summary>
    Function FormingQuery() As String

        Try
            strQuery = "select rh.reservationid,rh.reservationno,r.name,t.toname , rpx.paxname, min(rad.arrdate), max(rad.depdate), rh.resortrequestno,rh.toreqno,rh.reservationdate,rh.reservationstatus,rh.cancelledbit,rh.toid,rh.resortid " & _
                        "from reservationheader rh,resort r,touroperator t,  reservationpaxdetails rpx,reservationaccomodationdetails rad " & _
                        "where r.resortid=rh.resortid and t.toid=rh.toid and  rh.reservationid =rpx.reservationid and rad.reservationid=rh.reservationid and r.companyid=rh.companyid and   rh.companyid=rpx.companyid and rh.companyid=rad.companyid " & _
                       "and   t.companyid=rh.companyid and rpx.companyid=rh.companyid and rad.companyid=rh.companyid and rpx.paxid=1  And rh.Companyid = " & GintCompanyID


            ' Status clauses by option: Valid excludes rejected and cancelled, Confirm needs
            ' confirmchk 1 and neither rejected nor cancelled, Reject needs rejectchk 1, Wait
            ' needs bookingreqbit 1 with no confirmation, rejection or cancellation, Cancel needs
            ' a non-zero cancelledbit.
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
                strQuery = "select rh.reservationid,rh.reservationno,r.name,t.toname , rpx.paxname, min(rad.arrdate), max(rad.depdate), rh.resortrequestno,rh.toreqno,rh.reservationdate,rh.reservationstatus,rh.cancelledbit,rh.toid,rh.resortid " & _
                        "from reservationheader rh,resort r,touroperator t,  reservationpaxdetails rpx,reservationaccomodationdetails rad " & _
                        "where r.resortid=rh.resortid and t.toid=rh.toid and  rh.reservationid =rpx.reservationid and rad.reservationid=rh.reservationid and r.companyid=rh.companyid and   rh.companyid=rpx.companyid and rh.companyid=rad.companyid " & _
                       "and     t.companyid=rh.companyid and rpx.companyid=rh.companyid and rad.companyid=rh.companyid and rpx.paxid=1  And rh.Companyid = " & GintCompanyID
            End If


            ' The reservation number is trimmed and matched exactly, while the name boxes below
            ' use LIKE with % on both sides, so they match anywhere in the column.
            If Len(Trim(txtResvID.Text)) <> 0 Then
                strQuery = strQuery & " and rh.reservationNo = '" & Trim(txtResvID.Text).Replace("'", "''") & "'"

            End If

            ' Only a text that IsDate accepts adds a clause; an unfilled mask adds nothing.
            If IsDate(MskResDate.Text) = True Then
                strQuery = strQuery & " and reservationdate = '" & Format(CDate(MskResDate.Text), "yyyy/MM/dd") & "'"

            End If

            ' Resort, agent and pax names are not trimmed, so leading or trailing spaces become
            ' part of the LIKE pattern.
            If Len(txtResortName.Text) <> 0 Then
                strQuery = strQuery & " and r.name like '%" & txtResortName.Text.Replace("'", "''") & "%'"

            End If

            If Len(txtAgentName.Text) > 0 Then
                strQuery = strQuery & " and toname like '%" & txtAgentName.Text.Replace("'", "''") & "%'"
            End If

            If Len(txtPAXName.Text) > 0 Then
                ' With the partial-match box checked, names are compared by SQL SOUNDEX code
                ' instead of by substring.
                If chkPartialMatch.Checked = True Then
                    strQuery = strQuery & " and soundex(paxname)=soundex('" & txtPAXName.Text.Replace("'", "''") & "')"
                Else
                    strQuery = strQuery & " and paxname like '%" & txtPAXName.Text.Replace("'", "''") & "%'"
                End If
            End If

            ' WHERE filters accommodation rows before grouping, so with an arrival date given only
            ' rows with that arrdate remain; the shown arrival then equals the filter date, and
            ' the shown departure is the latest depdate among those rows only.
            If IsDate(MskArrDate.Text) = True Then
                strQuery = strQuery & " and arrdate = '" & Format(CDate(MskArrDate.Text), "yyyy/MM/dd") & "'"

            End If
            If IsDate(MskDepDate.Text) = True Then
                strQuery = strQuery & " and depdate='" & Format(CDate(MskDepDate.Text), "yyyy/MM/dd") & "'"
            End If
            ' The tour operator reference is trimmed and matched as a substring of ToReqNo.
            If Len(txtToRefNo.Text) > 0 Then
                strQuery = strQuery & " and ToReqNo like '%" & Trim(txtToRefNo.Text).Replace("'", "''") & "%'"

            End If

            Return strQuery

        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, " ", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, gstrMsgBoxCaption)
        End Try
    End Function

#End Region
#Region "Close Button"
    ''' <summary>
    ''' Logs the close activity before closing the form.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click

        objclsComnRes.LogActivity(GintCompanyID, GintUserID, GintInterfaceID, ClsCommonDB.Activity.Click_Close, Me, "None", "None")

        Me.Close()

    End Sub
#End Region
#Region "Clear Button"

    ''' <summary>
    ''' Logs the clear activity, empties the filters and puts the cursor in the first filter box;
    ''' the grid rows and the status option are left as they are.
    ''' </summary>
    Private Sub cmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear.Click

        objclsComnRes.LogActivity(GintCompanyID, GintUserID, GintInterfaceID, ClsCommonDB.Activity.Click_Clear, Me, "None", "None")
        clear()
        txtResvID.Focus()
    End Sub
    ''' <summary>
    ''' Empties the eight filter boxes; emptying txtPAXName also hides and empties chkPartialMatch
    ''' through its TextChanged handler.
    ''' </summary>
    Private Sub clear()

        Try
            txtResvID.Text = ""
            MskResDate.Text = ""
            txtResortName.Text = ""
            txtAgentName.Text = ""
            txtToRefNo.Text = ""
            txtPAXName.Text = ""
            MskArrDate.Text = ""
            MskDepDate.Text = ""
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, " ", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, gstrMsgBoxCaption)
        End Try

    End Sub

#End Region
#Region "View Button and ugmaster grid DoubleclickCell"

    ''' <summary>
    ''' Double-clicking opens frmView only when the rights check has enabled cmdView.
    ''' </summary>
    Private Sub ugMasterGrid_DoubleClickCell(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickCellEventArgs) Handles ugMasterGrid.DoubleClickCell
        If cmdView.Enabled = False Then Exit Sub

        If ugMasterGrid.ActiveRow.Index = -1 Then Exit Sub
        If ugMasterGrid.Rows.Count > 0 Then
            intFlag = 0
            If IsNothing(objFormView) = False Then
                If Not objFormView.IsDisposed Then
                    objFormView.Dispose()
                End If
            End If
            objFormView = New frmView

            ' The hidden column 0 holds reservationid; it is converted to Long before being stored
            ' in the global.
            GintReservationID = CType(ugMasterGrid.ActiveRow.Cells(0).Value, Long)
            objFormView.Arr_Adte = ugMasterGrid.ActiveRow.Cells(5).Value
            objFormView.dep_Adte = ugMasterGrid.ActiveRow.Cells(6).Value
            objFormView.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' The View click is logged only when there is at least one row and an active row.
    ''' </summary>
    Private Sub cmdView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdView.Click
        If ugMasterGrid.Rows.Count > 0 Then
            If ugMasterGrid.ActiveRow.Index > -1 Then
                objclsComnRes.LogActivity(GintCompanyID, GintUserID, GintInterfaceID, ClsCommonDB.Activity.Click_View, Me, "None", "None")
                intFlag = 0
                If IsNothing(objFormView) = False Then
                    If Not objFormView.IsDisposed Then
                        objFormView.Dispose()
                    End If
                End If
                objFormView = New frmView

                GintReservationID = CType(ugMasterGrid.ActiveRow.Cells(0).Value, Long)
                objFormView.Arr_Adte = ugMasterGrid.ActiveRow.Cells(5).Value
                objFormView.dep_Adte = ugMasterGrid.ActiveRow.Cells(6).Value
                objFormView.ShowDialog()
            End If
        End If

    End Sub

#End Region
#Region "KeyPress -Focus of resno and resort name and to ref no boxes"
    Private Sub txtResvID_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtResvID.KeyPress

        If Asc(e.KeyChar) = Keys.Enter Then
            cmdOK.Focus()
            cmdOK_Click(cmdOK, New System.EventArgs())
        End If
    End Sub

    Private Sub txtResortName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtResortName.KeyPress

        If Asc(e.KeyChar) = Keys.Enter Then
            cmdOK.Focus()
            cmdOK_Click(cmdOK, New System.EventArgs())
        End If
    End Sub
    Private Sub txtToRefNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtToRefNo.KeyPress

        If Asc(e.KeyChar) = Keys.Enter Then
            cmdOK.Focus()
            cmdOK_Click(cmdOK, New System.EventArgs())
        End If
    End Sub

    Private Sub txtAgentName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAgentName.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            cmdOK.Focus()
            cmdOK_Click(cmdOK, New System.EventArgs())
        End If
    End Sub
    ''' <summary>
    ''' Shared KeyUp handler for the five text boxes: the Up arrow moves focus into the result grid.
    ''' The date boxes are not wired to it.
    ''' </summary>
    Private Sub fnGridFocus(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAgentName.KeyUp, txtPAXName.KeyUp, txtResortName.KeyUp, txtResvID.KeyUp, txtToRefNo.KeyUp

        If e.KeyCode = Keys.Up Then

            ugMasterGrid.Focus()
        End If

    End Sub

#End Region
#Region "Grid keydow-KeyPress eventArgs e Fucntions"

    ''' <summary>
    ''' Within the grid, Left or Right sends focus back to the first filter box, and Enter on an
    ''' active row opens frmView when viewing is allowed.
    ''' </summary>
    Private Sub ugMasterGrid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ugMasterGrid.KeyDown

        If ugMasterGrid.Rows.Count > 0 Then

            If (e.KeyCode = Keys.Left Or e.KeyCode = Keys.Right) Then
                txtResvID.Focus()
            End If

            If e.KeyCode = Keys.Enter And ugMasterGrid.ActiveRow.Index > -1 And cmdView.Enabled Then
                intFlag = 0
                If IsNothing(objFormView) = False Then
                    If Not objFormView.IsDisposed Then
                        objFormView.Dispose()
                    End If
                End If
                objFormView = New frmView

                GintReservationID = CType(ugMasterGrid.ActiveRow.Cells(0).Value, Long)
                objFormView.Arr_Adte = ugMasterGrid.ActiveRow.Cells(5).Value
                objFormView.dep_Adte = ugMasterGrid.ActiveRow.Cells(6).Value
                objFormView.ShowDialog()
            End If

        End If

    End Sub
    Private Sub ugMasterGrid_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ugMasterGrid.KeyPress

    End Sub
    Private Sub chkPartialMatch_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPartialMatch.CheckedChanged

    End Sub

#End Region
#Region " Unused Functions"
    Private Sub txtResvID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtResvID.TextChanged

    End Sub

    Private Sub MskResDate_MaskInputRejected(ByVal sender As Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles MskResDate.MaskInputRejected

    End Sub

    Private Sub MskDepDate_MaskInputRejected(ByVal sender As Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles MskDepDate.MaskInputRejected

    End Sub
    Private Sub MskArrDate_MaskInputRejected(ByVal sender As Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles MskArrDate.MaskInputRejected

    End Sub

    Private Sub txtResortName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtResortName.TextChanged

    End Sub

    Private Sub txtToRefNo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtToRefNo.TextChanged

    End Sub

    Private Sub txtAgentName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAgentName.TextChanged

    End Sub

    ''' <summary>
    ''' Enter on the partial-match box runs the search the same way as Enter in a text box.
    ''' </summary>
    Private Sub chkPartialMatch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles chkPartialMatch.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            cmdOK.Focus()
            cmdOK_Click(cmdOK, New System.EventArgs())
        End If
    End Sub

    Private Sub optWait_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optWait.CheckedChanged

    End Sub
    ''' <summary>
    ''' Enter on a status option runs the search with that option applied.
    ''' </summary>
    Private Sub optWait_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles optWait.KeyPress

        If Asc(e.KeyChar) = Keys.Enter Then
            cmdOK.Focus()
            cmdOK_Click(cmdOK, New System.EventArgs())
        End If
    End Sub
    Private Sub optCancel_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles optCancel.KeyPress

        If Asc(e.KeyChar) = Keys.Enter Then
            cmdOK.Focus()
            cmdOK_Click(cmdOK, New System.EventArgs())
        End If
    End Sub
    Private Sub optConfirm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles optConfirm.KeyPress

        If Asc(e.KeyChar) = Keys.Enter Then
            cmdOK.Focus()
            cmdOK_Click(cmdOK, New System.EventArgs())
        End If
    End Sub
    Private Sub optAll_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles optAll.KeyPress

        If Asc(e.KeyChar) = Keys.Enter Then
            cmdOK.Focus()
            cmdOK_Click(cmdOK, New System.EventArgs())
        End If
    End Sub

#End Region
#Region "Securitycheck function"
    ''' <summary>
    ''' Reads FunctionRights from UserRightsDetails for the current company, user and
    ''' GintInterfaceID; the query uses the global, not the intInterfaceid argument. Only the second
    ''' reading decides the outcome.
    ''' </summary>
    Sub SecurityCheck(ByVal intInterfaceid As Integer)
        Dim reader As SqlDataReader
        Dim strrights As String
        Dim strSecrights As String

        reader = objclsComnRes.fnReturnRecordset("Select functionrights from UserRightsDetails where " & _
                                       " companyid = " & GintCompanyID & " and userid = " & GintUserID & " and interfaceid= " & GintInterfaceID)
        If reader.HasRows Then
            strSecrights = reader.GetValue(0)
        End If
        reader.Close()

        reader = objclsComnRes.fnReturnRecordset("Select FunctionRights from userrightsdetails where companyid = " & GintCompanyID & " and" & _
                                                  "  userid = " & GintUserID & " and interfaceid = " & GintInterfaceID)
        If reader.HasRows Then
            strrights = reader.GetValue(0)
        End If
        reader.Close()
        ' Viewing is enabled when the rights string contains P anywhere, e.g. "XPY" gives InStr 2.
        ' With no row strrights stays Nothing, InStr returns 0 and cmdView is disabled.
        If InStr(1, strrights, "P") <> 0 Then
            cmdView.Enabled = True
        Else
            cmdView.Enabled = False
        End If
    End Sub

#End Region

   
End Class
#End Region
