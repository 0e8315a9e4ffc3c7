' Manages the accommodation (master) grid and the pax grid of the reservation form, along with the
' T/O remarks box, view-mode lockdown and reservation-number building. Clicking a single master
' row filters the pax grid to passengers whose column 12 matches that row's first cell.
' Double-clicks and the space bar open modal entry dialogs: FfrmResEntry for rooms and FrmPaxEntry
' for passengers. These open only after checks that a T/O and resort are chosen and that every
' room row has a category and type. Behaviour is driven by form-level state such as strAction
' (where "V" blocks editing), cmdOK.Tag "invoiced", Rateflag and index. The numbering functions
' read settings, prefix and tour-operator rows and only store their update statements in ResSql
' and ToSql.
Imports VB = Microsoft.VisualBasic
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.SqlClient
Partial Friend Class frmReservationDetails
	Inherits System.Windows.Forms.Form

	Sub Delete_Pax_Rows()

	End Sub

	Sub Resort_Load()
		' The value carries the alias r and a SQL Server nolock hint, so a query built from
		' strTableName reads Resort without waiting on locks.
		mReservation.clsRCommonDB.strTableName = " Resort r (nolock)"

	End Sub

    Private Sub TxtTORemarks_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtTORemarks.GotFocus
        ' Tabflag is a one-shot switch: the first focus after it is set jumps to the second tab's
        ' facilities control and clears it, and every later focus shows the first tab.
        If Tabflag = True Then
            UltraTabControl2.Tabs(1).Selected = True
            ultraFecilites.Focus()
            Tabflag = False
        Else
            UltraTabControl2.Tabs(0).Selected = True

        End If
    End Sub

    Private Sub TxtTORemarks_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles TxtTORemarks.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        ' Enter is turned into Tab so the user can move through the header fields with Enter
        ' alone.
        If KeyCode = System.Windows.Forms.Keys.Enter Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub TxtTORemarks_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtTORemarks.KeyPress
    End Sub

    Private Sub TxtTORemarks_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtTORemarks.Leave
        ' Leaving the box blanks the status bar hint with two spaces.
        StatusBar1.Panels(1).Text = "  "
    End Sub

    ''' <summary>
    ''' Only disables header controls and hides the message labels; nothing here re-enables them, so
    ''' the form stays read-only until other code turns them back on.
    ''' </summary>
    Sub View_Booking()
        Frame2.Enabled = False
        TxtResortRemarks.Enabled = False
        TxtTORemarks.Enabled = False
        optBooking.Enabled = False
        optConfirm.Enabled = False
        txtIURemarks.Enabled = False
        txtSpecialRequest.Enabled = False
        Msgs.Visible = False
        KeyMsg.Visible = False
        StatusBar1.Panels(1).Text = Nothing
        cmbResortName.Enabled = False
        lblRes.Text = Nothing
        cmbTOName.Enabled = False
        txtTORefNo.Enabled = False

    End Sub

    Sub Load_Pax_Details()

    End Sub
    Sub ReservationNo_Resetting()

    End Sub
    Sub Load_SpecialRequest()

        Try
            ' Fills txtSpecialRequest with ID and description pairs for the current company; any
            ' exception is swallowed so the form keeps loading without the list.
            objclscommRes.PopulateComboMultipleTable(txtSpecialRequest, "Select  SpecialRequestID,SpecialRequestDescription  from SpecialREquest where companyid=" & GintCompanyID)
            Exit Sub
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub


    Sub Intialise_Variables()
        Dim rsSp As SqlDataReader
        ' GetValue is called straight on the returned reader, so fnReturnRecordset must hand back
        ' a reader already positioned on the company's settings row.
        rsSp = objclscommRes.fnReturnRecordset("SELECT     SpecialRateOnly    FROM Settings    WHERE  CompanyID = " & GintCompanyID)
        intSp = rsSp.GetValue(0)
        ' Resets all per-reservation working state, so a new reservation starts with no market,
        ' rate sheet, rate type, dates, selected grid rows or amend and F4 flags.
        ResAccId = 0
        GrdEntryFlag = False
        IntMarket = 0
        intratesheet = 0
        RateType = ""
        ArvDate = ""
        DprDate = ""
        TFlag = 0
        intCurrentAccRow = 0
        intCurrentPaxRow = 0
        intNoOfRooms = 0
        intAccFlag = 0
        intAmend = 0
        intF4Flag = 0
        intMsfRowSel = 0

    End Sub
    Sub Clear_AllForresort()

    End Sub



    Sub ChangeSharingId()

    End Sub


    Private Sub ugMasterGrid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ugMasterGrid.Click

        Dim Row As Infragistics.Win.UltraWinGrid.UltraGridRow
        Dim index As Integer
        ' After the loop, index holds the position of the last selected row; with exactly one row
        ' selected, that is the row the user clicked.
        With ugMasterGrid.Selected
            For Each Row In .Rows
                Try
                    index = Row.Index
                Catch ex As Exception
                End Try
            Next
        End With
        ' With zero or several rows selected nothing changes, so the pax grid keeps whatever
        ' filter it had.
        If ugMasterGrid.Selected.Rows.Count <> 1 Then
            Exit Sub
        Else
            ' The pax filter is applied only when passengers exist, but ToorLdrClr runs for every
            ' single-row click.
            If UgpaxDetails.Rows.Count <> 0 Then
                Fiil_Search(index)
            End If

            ToorLdrClr()
        End If
    End Sub

    ''' <summary>
    ''' Clears band 0 filters, then keeps only pax rows whose column 12 is Like the master row's
    ''' first cell run through Val. For example, "3" gives "3" and a blank cell gives "0". The
    ''' pattern has no wildcard. On an exception, such as id out of range, the filters stay cleared
    ''' and all pax rows show.
    ''' </summary>
    Sub Fiil_Search(ByVal id As Integer)
        Try
            Dim strRoomSharing As String
            UgpaxDetails.DisplayLayout.Bands(0).ColumnFilters.ClearAllFilters()

            strRoomSharing = Val(ugMasterGrid.Rows(id).Cells(0).Text).ToString
            UgpaxDetails.DisplayLayout.Bands(0).ColumnFilters(12).FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.[Like], strRoomSharing)
            If UgpaxDetails.Rows.VisibleRowCount = 0 Then
                Exit Sub
            End If
            ' Activates the first visible match so keyboard actions on the pax grid start on that
            ' passenger.
            UgpaxDetails.Rows.GetRowAtVisibleIndex(0).Activated = True

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Uses two passes, first un-bolding every row, then bolding rows whose column 12 equals id
    ''' numerically. With id 2, both "2" and "02" match, because Val reads each as 2.
    ''' </summary>
    Private Sub Fill_Bold(ByVal id As Integer)
        Dim i As Integer
        For i = 0 To UgpaxDetails.Rows.Count - 1
            UgpaxDetails.Rows(i).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.False

        Next
        For i = 0 To UgpaxDetails.Rows.Count - 1
            If Val(UgpaxDetails.Rows(i).Cells(12).Text) = id Then
                UgpaxDetails.Rows(i).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
            End If
        Next
    End Sub
    ''' <summary>
    ''' Opens the room entry dialog in "new" mode only when both combos have text. Otherwise it
    ''' prompts for the T/O first, then the resort, and focuses the missing one. Unlike OPen_File,
    ''' it checks only Text and never SelectedIndex.
    ''' </summary>
    Private Sub UgGrid()
        Dim FfrmResEntry As FfrmResEntry = New FfrmResEntry
        Try
            If strAction = "V" Then
                Exit Sub
            End If

            If Not cmbTOName.Text = Nothing And Not cmbResortName.Text = Nothing Then
                TFlag = 1
                TFlag = 0
                FfrmResEntry.Tag = "new"

                FfrmResEntry.ShowDialog()
                FfrmResEntry.Dispose()
            Else
                If cmbTOName.Text = Nothing Then
                    FiesMessageBox.FiesMsgBox.Show(" Select the T/O and press Enter........", gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.Yes_No, FiesMessageBox.FiesMsgBox.CYIcon.Exclamation)
                    cmbTOName.Enabled = True
                    cmbTOName.Focus()
                    Exit Sub
                End If
                If cmbResortName.Text = Nothing Then
                    FiesMessageBox.FiesMsgBox.Show(" Select the Resort and press Enter........", gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.Yes_No, FiesMessageBox.FiesMsgBox.CYIcon.Exclamation)
                    cmbResortName.Enabled = True
                    cmbResortName.Focus()
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub
    Private Sub ugMasterGrid_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ugMasterGrid.DoubleClick
        ' A double-click on the grid surface adds a room only while the grid is empty;
        ' double-clicks on rows go through ugMasterGrid_DoubleClickRow.
        If ugMasterGrid.Rows.Count = 0 Then
            OPen_File()
        End If

    End Sub


    ''' <summary>
    ''' The checks run in this order: invoiced reservations and view mode exit silently. Then come
    ''' an empty T/O, a T/O not picked from the list, a resort not picked from the list, and an
    ''' empty resort. The first failure shows a message, enables that combo and focuses it.
    ''' </summary>
    Private Sub OPen_File()
        If cmdOK.Tag = "invoiced" Then
            Exit Sub
        End If

        Dim FfrmResEntry As FfrmResEntry = New FfrmResEntry
        Dim FfrmRateViewEx As FrmRateView = New FrmRateView
        If strAction = "V" Then
            Exit Sub
        End If
        TFlag = 1

        TFlag = 0
        If cmbTOName.Text = Nothing Then
            FiesMessageBox.FiesMsgBox.Show(" Select the T/O", gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.Yes_No, FiesMessageBox.FiesMsgBox.CYIcon.Exclamation)
            cmbTOName.Enabled = True
            cmbTOName.Focus()
            Exit Sub
        ElseIf cmbTOName.SelectedIndex < 0 Then
            FiesMessageBox.FiesMsgBox.Show(" Select the T/O ", gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.Yes_No, FiesMessageBox.FiesMsgBox.CYIcon.Exclamation)
            cmbTOName.Enabled = True
            cmbTOName.Focus()
            Exit Sub
        ElseIf cmbResortName.SelectedIndex < 0 Then
            FiesMessageBox.FiesMsgBox.Show(" Select the Resort ", gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.Yes_No, FiesMessageBox.FiesMsgBox.CYIcon.Exclamation)
            cmbResortName.Enabled = True
            cmbResortName.Focus()
            Exit Sub
        ElseIf cmbResortName.Text = Nothing Then
            FiesMessageBox.FiesMsgBox.Show(" Select the Resort and press Enter", gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.Yes_No, FiesMessageBox.FiesMsgBox.CYIcon.Exclamation)
            cmbResortName.Enabled = True
            cmbResortName.Focus()
            Exit Sub
        End If
        ' The rate view opens at most once per form instance, before the first room exists.
        ' Rateflag is set even when blnMresort skips it, so it never opens later.
        If ugMasterGrid.Rows.Count <= 0 Then
            If Rateflag = False Then
                If blnMresort = False Then
                    FfrmRateViewEx.ShowDialog()
                End If
                Rateflag = True
            End If
        End If
        ' The dialog always opens with Tag "new". A row double-click tells it apart only through
        ' intGridAccid, which the caller sets first.
        FfrmResEntry.Tag = "new"
        FfrmResEntry.ShowDialog()
        FfrmResEntry.Dispose()
        ' The rate view is disposed here even when it was never shown.
        FfrmRateViewEx.Dispose()

    End Sub

    Private Sub ugMasterGrid_DoubleClickRow(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickRowEventArgs) Handles ugMasterGrid.DoubleClickRow
        ' Stores the active row's first cell in the form-level intGridAccid before OPen_File opens
        ' the entry dialog.
        intGridAccid = ugMasterGrid.Rows(ugMasterGrid.ActiveRow.Index).Cells(0).Value
        Call OPen_File()
    End Sub
    Private Sub ugMasterGrid_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ugMasterGrid.GotFocus
        If strAction <> "V" Then
            ' The hint is skipped in view mode, where editing is blocked anyway.
            StatusBar1.Panels(1).Text = "Space Bar/Double click to Add or Edit Reservation Accomodation details........  "
        End If
    End Sub

    ''' <summary>
    ''' Opens pax entry only when at least one room row exists and every room row has a category
    ''' (cell 1) and a room type (cell 2). The first row that fails stops everything with a message.
    ''' An empty pax grid opens add mode with pid 0 and sharing "1". Otherwise each selected pax row
    ''' is edited in turn.
    ''' </summary>
    Private Sub paxDeatils()

        Dim FrmPaxEntry As FrmPaxEntry
        Dim intRow As Integer
        Dim intDelRow As Integer
        Dim Prow As Infragistics.Win.UltraWinGrid.UltraGridRow


        FrmPaxEntry = New FrmPaxEntry
        If ugMasterGrid.Rows.Count = 0 Then
            FiesMessageBox.FiesMsgBox.Show("Enter Reservation Accomodation details", gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.Yes_No, FiesMessageBox.FiesMsgBox.CYIcon.Exclamation)
            Exit Sub
        End If
        For intRow = 0 To ugMasterGrid.Rows.Count - 1
            If ugMasterGrid.Rows(intRow).Cells(1).Value = "" Then
                FiesMessageBox.FiesMsgBox.Show("Enter the Room Room Category", gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.Yes_No, FiesMessageBox.FiesMsgBox.CYIcon.Exclamation)
                ugMasterGrid.Focus()
                Exit Sub
            End If
            If ugMasterGrid.Rows(intRow).Cells(2).Value = "" Then
                FiesMessageBox.FiesMsgBox.Show(" Enter the Room Type ..", gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.Yes_No, FiesMessageBox.FiesMsgBox.CYIcon.Exclamation)
                ugMasterGrid.Focus()
                Exit Sub
            End If
        Next

        If UgpaxDetails.Rows.Count = 0 Then
            Dim Pid As Integer
            Pid = 0
            With ugMasterGrid.Selected
            End With
            ' The tour-leader checkbox is enabled only when OptG is checked; otherwise it keeps
            ' the dialog's own setting.
            If OptG.Checked = True Then
                FrmPaxEntry.chkTL.Enabled = True
            End If


            FrmPaxEntry.Tag = "add"
            FrmPaxEntry.pid = Pid
            FrmPaxEntry.TxtRoomSharing.Text = "1"
            FrmPaxEntry.ShowDialog()
        Else
            ' The same FrmPaxEntry instance is shown modally once per selected row, with idx set
            ' to that row's position. On invoiced reservations, transfers, pax type and country
            ' are locked.
            For Each Prow In UgpaxDetails.Selected.Rows
                intDelRow = Prow.Index
                Try
                    FrmPaxEntry.Tag = "exist"
                    FrmPaxEntry.idx = intDelRow
                    If cmdOK.Tag = "invoiced" Then
                        FrmPaxEntry.CmbArrTransfer.Enabled = False
                        FrmPaxEntry.cmbPAXType.Enabled = False
                        FrmPaxEntry.CmbDepTransfer.Enabled = False
                        FrmPaxEntry.cmbCountry.Enabled = False
                    End If
                    FrmPaxEntry.ShowDialog()
                Catch ex As Exception

                End Try
            Next

        End If

    End Sub


    Private Sub UgpaxDetails_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles UgpaxDetails.DoubleClick

        ' In edit mode, this reselects the row whose position DoubleClickRow last stored in index.
        If strAction = "E" AndAlso UgpaxDetails.Rows.Count > 0 Then 'Single Click Row Selection
            UgpaxDetails.Rows(index).Selected = True
        End If

        ' Only an empty pax grid opens the dialog here; double-clicks on existing rows go through
        ' UgpaxDetails_DoubleClickRow.
        If UgpaxDetails.Rows.Count = 0 Then
            paxDeatils()
        End If

    End Sub

    Private Sub UgpaxDetails_DoubleClickRow(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickRowEventArgs) Handles UgpaxDetails.DoubleClickRow
        ' Copies the active row's named cells into form-level fields before paxDeatils opens the
        ' dialog. The column keys must match the grid's captions exactly, including spaces.
        blnpax = True
        index = e.Row.Index
        If UgpaxDetails.ActiveRow.Index >= 0 Then
            Nationality = UgpaxDetails.Rows(UgpaxDetails.ActiveRow.Index).Cells("Nationality").Value
            PaxName = UgpaxDetails.Rows(UgpaxDetails.ActiveRow.Index).Cells("Pax Name").Value
            ArrResort = UgpaxDetails.Rows(UgpaxDetails.ActiveRow.Index).Cells("Arr Resort").Value
            DepResort = UgpaxDetails.Rows(UgpaxDetails.ActiveRow.Index).Cells("Dep Resort").Value
            Remarks = UgpaxDetails.Rows(UgpaxDetails.ActiveRow.Index).Cells("Remarks").Value
            SharingID = UgpaxDetails.Rows(UgpaxDetails.ActiveRow.Index).Cells("Sharing").Value
            PersonType = UgpaxDetails.Rows(UgpaxDetails.ActiveRow.Index).Cells("PersonType").Value
            ArrTrnfer = UgpaxDetails.Rows(UgpaxDetails.ActiveRow.Index).Cells("Arr Transfer").Value
            DepTranfer = UgpaxDetails.Rows(UgpaxDetails.ActiveRow.Index).Cells("Dep Transfer").Value
            strArrFlight = UgpaxDetails.Rows(UgpaxDetails.ActiveRow.Index).Cells("Arr Flight").Value
            strDepFlight = UgpaxDetails.Rows(UgpaxDetails.ActiveRow.Index).Cells("Dep Flight").Value
            TourLeader = UgpaxDetails.Rows(UgpaxDetails.ActiveRow.Index).Cells("TL").Value
        End If
        paxDeatils()

    End Sub

    Private Sub UgpaxDetails_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles UgpaxDetails.GotFocus
        Try
            If strAction <> "V" Then
                StatusBar1.Panels(1).Text = "Space Bar/Double click  to Add or Edit Pax details........  "
            End If
            If UgpaxDetails.Rows.Count > 0 Then
                ' Entering the grid activates and selects the first visible row, so Space acts on
                ' it without a click; any error is ignored.
                UgpaxDetails.Rows.GetRowAtVisibleIndex(0).Activated = True
                UgpaxDetails.Rows.GetRowAtVisibleIndex(0).Selected = True
            End If
            Exit Sub
        Catch ex As Exception

        End Try


    End Sub

    Private Sub UgpaxDetails_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles UgpaxDetails.KeyPress

        ' Enter moves focus on to lstAt. Space opens pax details for the selected rows, or the add
        ' dialog when the grid is empty.
        If Asc(e.KeyChar) = System.Windows.Forms.Keys.Enter Then
            lstAt.Focus()
        End If

        If Asc(e.KeyChar) = Keys.Space Or Asc(e.KeyChar) = Keys.Space Then
            paxDeatils()
        End If


    End Sub

    Private Sub cmdClose_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        ' Exit is logged against company, user and interface before the form closes.
        objUserActivity.LogActivity(GintCompanyID, GintUserID, mReservation.GintInterfaceID, CommonModule.ClsCommonDB.Activity.eExited, Me, "None", "None")
        Me.Close()
    End Sub
    ''' <summary>
    ''' Builds two-digit year, dash, two-digit month, dash from dtmProductDateR, then appends
    ''' MaxResNo from settings padded to four digits. MaxResNo 57 gives "0057". A stored "0" or any
    ''' read failure gives "0001". The stored number is used as is, not incremented. Values over
    ''' 9999 keep all their digits.
    ''' </summary>
    Private Function GenereteReservationNo_MonthFormat() As String

        Dim rsSettings As SqlDataReader
        Dim strTmpRefNo As String
        Dim strTmpResNo As String
        Dim intNextNo As Integer
        strTmpResNo = Format(dtmProductDateR, "yy") & "-" & Format(dtmProductDateR, "MM") & "-"
        Try
            rsSettings = objclscommRes.fnReturnRecordset("SELECT MaxResNo FROM settings WHERE CompanyID = " & GintCompanyID)
            If rsSettings.GetValue(0) = "0" Then
                intNextNo = 1
            Else
                intNextNo = Val(rsSettings.GetValue(0).ToString)
            End If
        Catch ex As Exception
            intNextNo = 1
        End Try

        strTmpRefNo = strTmpResNo & Format(Val(intNextNo), "0000")

        GenereteReservationNo_MonthFormat = strTmpRefNo

    End Function
    ''' <summary>
    ''' Builds Prefix, tocode and "/", then the T/O's maxResNo plus one and "/", then a final part.
    ''' That part is either settings MaxResNo padded with "/" and the two-digit year, or one past
    ''' the highest numeric suffix of existing numbers. With prefix "AB", tocode "XY" and maxResNo
    ''' 4, the stem is "ABXY/5/". An existing "ABXY/5/7" then yields "ABXY/5/8".
    ''' </summary>
    Private Function GenereteReservationNo_TourCodeAddFormatss() As String

        Dim rsResNo As SqlDataReader
        Dim strMaxResNo As String
        Dim intNextNo As Integer = 0
        Dim intNextNo2 As Integer = 0
        Dim strTmp As String
        Dim strTocode As String
        Dim strNextResNo As String

        rsResNo = objclscommRes.fnReturnRecordset("SELECT Prefix FROM Prefix WHERE CompanyID = " & GintCompanyID & " AND InterfaceID = " & mReservation.GintInterfaceID)
        ' With no prefix row, strTmp is Nothing, and + concatenation treats it as an empty string.
        If rsResNo.HasRows Then
            strTmp = rsResNo.GetValue(0).ToString
        Else
            strTmp = Nothing
        End If
        rsResNo = objclscommRes.fnReturnRecordset("select tocode from Touroperator where companyid = " & GintCompanyID & " And  " & " toid =" & cmbTOName.SelectedValue & "")
        strTmp = strTmp + rsResNo("tocode") + "/"

        rsResNo = objclscommRes.fnReturnRecordset("select isnull(maxResNo,0)maxResNo from Touroperator where companyid = " & GintCompanyID & " And  " & " toid =" & cmbTOName.SelectedValue)
        ' A null maxResNo reads as 0 through isnull, so a T/O's first number is 1.
        strMaxResNo = Val(rsResNo("maxResNo")) + 1

        intNextNo = Val(strMaxResNo)
        strTmp = strTmp + strMaxResNo + "/"


        rsResNo = objclscommRes.fnReturnRecordset("select isnull(dateinResno,0) dateinResno from settings where  companyid  = " & GintCompanyID)
        ' This branch runs when the company has a settings row and its dateinResno flag is set.
        If rsResNo.HasRows AndAlso CBool(rsResNo.GetValue(0)) Then
            ' Here the final part comes from settings MaxResNo, and intNextNo2 keeps that value
            ' for ToSql.
            rsResNo = objclscommRes.fnReturnRecordset("SELECT MaxResNo FROM settings WHERE CompanyID = " & GintCompanyID)
            strNextResNo = rsResNo.GetValue(0)
            intNextNo2 = CInt(strNextResNo)
            strNextResNo = Format(Val(strNextResNo), "0000")
            strTmp = strTmp + strNextResNo + "/" + Format(dtmProductDateR, "yy")
        Else
            ' Strips len(strTmp) characters off each matching ReservationNo and takes the largest
            ' numeric remainder. When nothing matches, isnull yields 0 and the sequence starts at
            ' 1.
            strTocode = objclscommRes.fnReturnRecordset("SELECT isnull(max(convert(int,right(ReservationNo,  len(ReservationNo)-" & Len(strTmp) & "))),0) FROM reservationheader  WHERE ReservationNo like '" & Trim(strTmp) & "%'" & " and CompanyID = " & GintCompanyID & " and isnumeric(right(ReservationNo,len(ReservationNo)-" & Len(strTmp) & ")) = 1 ").GetValue(0)
            If strTocode = "0" Then
                strNextResNo = 1
            Else
                strNextResNo = Val(strTocode) + 1
            End If
            strTmp = strTmp + strNextResNo

        End If
        intNextNo = intNextNo
        ' ToSql gets MaxResNo plus one on the settings branch. On the other branch intNextNo2 is
        ' still 0, so it gets 1.
        intNextNo2 = intNextNo2 + 1

        ' The statements are only stored in ResSql and ToSql; nothing here writes the new counters
        ' to the database.
        ResSql = "update Touroperator set  maxResNo= " & intNextNo & " where companyid = " & GintCompanyID & " And  " & " toid =" & cmbTOName.SelectedValue


        ToSql = "update settings set  nextresno= " & intNextNo2 & " where companyid = " & GintCompanyID


        ' The same number is shown in lblRes and returned to the caller.
        lblRes.Text = strTmp
        GenereteReservationNo_TourCodeAddFormatss = strTmp

    End Function

End Class
