' Saves a reservation when the OK button is pressed. It first checks the form: the tour operator,
' resort and payment mode, both grids, the flight days, the counts of each person type, the tour
' leaders and the allotment. For an edit it builds a change-history string. For a new booking it
' picks a reservation number. It then writes the header, accommodation, pax, ticket-handling,
' supplement and facility rows and runs the rate posting, all in one SqlTransaction on the shared
' Res/Restrans connection. After the commit it offers resort and tour-operator mail and refreshes
' the reservation grid, or it resets the form for another booking. strAction ("N" or "E") and
' blnMresort steer almost every branch.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports Microsoft.VisualBasic.Compatibility
Imports System.Math
Imports System.text
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports FiesMessageBox
Imports FiesMessageBox.FiesMsgBox
Imports Infragistics.win.ultrawingrid

Partial Friend Class frmReservationDetails
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Validation steps run in a fixed order and stop at the first failure. Each failure shows a
    ''' message, enables the form again, restores the default cursor and returns, so nothing is
    ''' written until every check has passed. Database writes happen only in the inner Try, after
    ''' all checks are done.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click

        Try
            'Validation for cboResortName
            Dim CheckBookingType As String
            Dim _Ok As Boolean
            Dim ArrRoomTypeID As Integer
            Dim ArrAdults As Integer
            Dim ArrChild, ArrInfant As Integer

            Dim TotArrRoomTypeID As Integer
            Dim TotArrAdults As Integer
            Dim TotArrChild, TotArrInfant As Integer
            Dim isArrPerson As Long

            Dim depRoomTypeID As Integer
            Dim depAdults As Integer
            Dim depchild, depInfant As Integer

            Dim TotdepRoomTypeID As Integer
            Dim TotdepAdults As Integer
            Dim TotdepChild, TotdepInfant As Integer
            Dim isdepPerson As Long
            Dim Result As String
            Dim count As Integer


            Dim rsCheckAllotment As SqlDataReader
            Dim Sql As String

            Dim MonthlyEmail As String
            Dim blnInsertAmend As Object


            Dim dtpArrivalDate As Date
            Dim dtpDepartureDate As Date
            Dim WaitDate As Object
            Dim RejectChk As Integer
            Dim TotalWaitlistDate As Object

            Dim strArrToDay As String
            Dim strDepToDay As String


            Dim ArrivalDate, DepDate As Date
            Dim resResortIn As Integer

            Dim I As Long
            Dim J As Integer
            Dim intJ As Integer
            Dim UpdateSql As String
            Dim SupType As String
            Dim strPaxType As String
            Dim rsPaxType As SqlDataReader
            Dim rsConfirmedReservation As SqlDataReader
            Dim rsReservation As SqlDataReader
            Dim rsReservationSup As SqlDataReader
            Dim rsReservationFac As SqlDataReader
            Dim ResultSet As SqlDataReader
            Dim SupDetSql As String
            Dim FacDetSql As String

            Dim Adults As Integer
            Dim Child As Integer
            Dim Infant As Integer


            Dim NoofAdults As Integer
            Dim NoofChild As Integer
            Dim NoofInfant As Integer
            Dim stradults As Integer
            Dim Strchild As Integer
            Dim StrInfant As Integer
            Dim NoTL As Integer

            Dim strarrAdult As Integer
            Dim strdepAdult As Integer
            Dim strarrChild As Integer
            Dim strdepChild As Integer
            Dim strarrInfant As Integer
            Dim strdepinfant As Integer
            Dim flightday, strflt As String
            Dim strarrflt, Strdepflt, arrFLt, depfflt, arrfltday, depfltday As String

            Dim ArrTOID, DepTOID As Integer
            Dim ResTransfer As Boolean

            Dim intResNo As Long
            Dim strOldResortReservationNo As String
            Dim Marketing As Object
            Dim objDayUse As Object
            Dim strFltDay, FltNo As String
            Dim TotalChildSup, TotalAdultSup, TotalInfantSup, TotalCSUP As Integer
            Dim strBookingType As String
            Dim objFrm As IxdeVia.frmRemarks
            Dim intTOLastNo, intTOPrelast As Integer
            Dim intPreLastNumber As Integer
            Dim strTOUpdateSql As String
            Dim strResortNoSql As String = Nothing
            Dim i3 As Integer
            Dim intRowIndex As Integer


            Dim intTOCC As Long
            Dim intPaxID As Integer
            Dim blnCheckResno As Boolean
            Dim intTicketCnt As Integer

            Dim intDiff As Integer
            Dim intTempDiff As Integer
            Dim ComAcc As SqlConnection
            Dim strResSql As String
            Dim PersisTrans As SqlTransaction
            Dim sqlcmdd, sqlcmdF As SqlCommand
            Dim strNewResortReservationNo As String

            Dim rs_Resort As SqlDataReader
            Dim intResortAgentId As Integer

            Dim i1 As Integer
            Dim lstback As Boolean
            Dim StrSql, StrTemp As Object

            Dim TourIDIndex As Integer
            Dim strToAllotment As Object
            Dim objTourLeader As Object

            Dim PrstrSql As String
            Dim blnMaxpax As Boolean

            Dim IntBookingtype, ConfirmChk, ResortReqChk, ResortConfirmChk, RequestPrintBit, ConfirmPrintBit As Integer
            Dim GroupChk, clienthandling, intPaxBit, OffDays As Integer
            Dim GroupNam, strWaitlistdate, strresortreservationNo, strReservationType, strReservationStatus As String
            Dim ReminderArrival As String
            Dim InVOicerateNBillRate As Long
            Dim CompleteDetails() As Integer
            Dim blnSend As Boolean

            ' The form is disabled and the wait cursor shown for the whole save. Every early exit
            ' below must set Me.Enabled back to True and restore the cursor, or the form stays
            ' locked. ResSql, ToSql and ResTourOperatorSetting are cleared here, so only code that
            ' runs during this click can fill or set them for the later transaction steps.
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            blnCheckResno = False
            ResSql = Nothing
            ToSql = Nothing
            ResTourOperatorSetting = False
            Me.Enabled = False
            ArrTOID = 0
            DepTOID = 0
            ResTransfer = False
            TotalchildSup = 0

            TotalInfantSup = 0


            blnMaxpax = False
            TotArrRoomTypeID = 0
            TotArrAdults = 0
            TotArrChild = 0
            TotArrInfant = 0

            TotdepRoomTypeID = 0
            TotdepAdults = 0
            TotdepChild = 0
            TotdepInfant = 0

            NoofAdults = 0
            NoofChild = 0
            NoofInfant = 0

            ' The combo text is tested here without SelectedIndex. The stricter checks further
            ' down also reject typed text that matches no list item.
            If cmbTOName.Text = vbNullString Then
                FiesMsgBox.Show(" Select the Tour Operator", gstrMsgBoxCaption, CYButtons.OK, CYIcon.CYWarning)
                Me.Enabled = True
                cmbTOName.Enabled = True
                cmbTOName.Focus()
                Me.Cursor = System.Windows.Forms.Cursors.Default
                Exit Sub
            End If
            If cmbResortName.Text = vbNullString Then
                FiesMsgBox.Show(" Select the Resort", gstrMsgBoxCaption, CYButtons.OK, CYIcon.CYWarning)
                Me.Enabled = True
                cmbResortName.Enabled = True
                cmbResortName.Focus()
                Me.Cursor = System.Windows.Forms.Cursors.Default
                Exit Sub
            End If



            ' Each accommodation row supplies the room counts and dates used below. An empty grid
            ' also protects the later reads of Rows(0), which would throw.
            If ugMasterGrid.Rows.Count = 0 Then
                FiesMsgBox.Show("Enter Accommodation Details", gstrMsgBoxCaption, CYButtons.OK, CYIcon.CYWarning)
                Me.Enabled = True
                Me.Cursor = System.Windows.Forms.Cursors.Default
                cmbResortName.Enabled = True
                cmbResortName.Focus()
                Exit Sub
            End If
            ' In multi-resort mode with verification pending, the user is told to verify and
            ' OPen_File is called. The next block then exits without saving.
            If blnMresort = True Then
                If blnverify = True Then
                    Me.Enabled = True
                    FiesMsgBox.Show("Please verify Accommodation Details", gstrMsgBoxCaption, CYButtons.OK, CYIcon.CYWarning)

                    OPen_File()


                End If

            End If


            ' This second test ends the click while verification is still pending. Otherwise it
            ' disables the form again, because the block above may have enabled it.
            If blnMresort = True Then

                If blnverify = True Then
                    Me.Cursor = System.Windows.Forms.Cursors.Default
                    Exit Sub
                Else
                    Me.Enabled = False
                End If
            End If


            If UgpaxDetails.Rows.Count = 0 Then
                Me.Enabled = True
                FiesMsgBox.Show("Enter Pax Details", gstrMsgBoxCaption, CYButtons.OK, CYIcon.CYWarning)
                Me.Cursor = System.Windows.Forms.Cursors.Default
                ugMasterGrid.Focus()
                Exit Sub
            End If


            ' Cells 5, 6 and 7 hold the adult, child and infant counts of each accommodation row.
            ' Their sum over all rows must equal the number of pax rows. Example: rows of 2+1+0
            ' and 2+0+1 need exactly six pax rows.
            Dim IntTotPAxinMaster As Integer = 0
            For I = 0 To ugMasterGrid.Rows.Count - 1
                IntTotPAxinMaster = IntTotPAxinMaster + Val(ugMasterGrid.Rows(I).Cells(5).Value) + Val(ugMasterGrid.Rows(I).Cells(6).Value) + Val(ugMasterGrid.Rows(I).Cells(7).Value)
            Next I

            If IntTotPAxinMaster <> UgpaxDetails.Rows.Count Then
                Me.Enabled = True
                FiesMsgBox.Show("Check the pax Details", gstrMsgBoxCaption, CYButtons.OK, CYIcon.CYWarning)
                Me.Cursor = System.Windows.Forms.Cursors.Default
                Exit Sub
            End If


            _Ok = False
            Dim ArRok As Boolean
            ArRok = False
            Dim DepOk As Boolean
            DepOk = False
            Dim dtpDate As Date


            ' Checks each pax row's arrival and departure flight against the weekday of its room's
            ' dates. Once a mismatch is found for one direction, its flag stops further lookups
            ' for that direction, but the other direction keeps being checked.
            For I = 0 To UgpaxDetails.Rows.Count - 1

                If _Ok = False Then
                    Dim intdate As Integer
                    ' The pax row's AID value is a 1-based position in the accommodation grid, so
                    ' the row used is intdate - 1. An AID of 0 or above the row count makes the
                    ' index invalid and ends in the outer Catch.
                    intdate = Val(UgpaxDetails.Rows(I).Cells("AID").Value)

                    strarrflt = Nothing
                    ' Cell 8 of the linked accommodation row is the arrival date. Its weekday is
                    ' turned into an English day name to match the ArrFltDay text in
                    ' FlightSchedules.
                    dtpDate = CDate(ugMasterGrid.Rows(intdate - 1).Cells(8).Value)
                    Select Case dtpDate.DayOfWeek
                        Case DayOfWeek.Sunday
                            strarrflt = "Sunday"
                        Case DayOfWeek.Monday
                            strarrflt = "Monday"
                        Case DayOfWeek.Tuesday
                            strarrflt = "Tuesday"
                        Case DayOfWeek.Wednesday
                            strarrflt = "Wednesday"
                        Case DayOfWeek.Thursday
                            strarrflt = "Thursday"
                        Case DayOfWeek.Friday
                            strarrflt = "Friday"
                        Case DayOfWeek.Saturday
                            strarrflt = "Saturday"
                    End Select

                    Dim intarrflt As Integer
                    intarrflt = Val(UgpaxDetails.Rows(I).Cells("flightid").Text)


                    ' The first query gets the flight number of the chosen schedule. The second
                    ' asks whether that same flight number has a schedule row on the arrival
                    ' weekday, and returns the weekday text if one exists.
                    arrFLt = Trim(objclscommRes.fnReturnField("select ArrFltNo from FlightSchedules where companyid=" & GintCompanyID & " and FlightSheduleID=" & intarrflt))

                    arrfltday = Trim(objclscommRes.fnReturnField("select arrfltday from FlightSchedules where companyid=" & GintCompanyID & " and ArrFltNo='" & arrFLt.Replace("'", "''") & "' and ArrFltDay='" & strarrflt & "'"))

                    ' A flight id of 0 means no flight was picked, so no mismatch is raised.
                    ' Otherwise, if the looked-up day differs from the arrival weekday, for
                    ' example a Tuesday arrival on a flight only listed on Friday, _Ok is set and
                    ' marks an arrival mismatch.
                    If intarrflt <> 0 Then

                        If arrfltday <> strarrflt Then
                            _Ok = True

                        End If
                    End If

                End If


                If DepOk = False Then
                    Dim intdate As Integer
                    intdate = Val(UgpaxDetails.Rows(I).Cells("AID").Value)

                    Strdepflt = Nothing
                    ' Same check for departure: cell 9 is the departure date, the pax cell
                    ' "depflitid" gives the schedule, and DepOk marks a departure mismatch.
                    dtpDate = CDate(ugMasterGrid.Rows(intdate - 1).Cells(9).Value)
                    Select Case dtpDate.DayOfWeek
                        Case DayOfWeek.Sunday
                            Strdepflt = "Sunday"
                        Case DayOfWeek.Monday
                            Strdepflt = "Monday"
                        Case DayOfWeek.Tuesday
                            Strdepflt = "Tuesday"
                        Case DayOfWeek.Wednesday
                            Strdepflt = "Wednesday"
                        Case DayOfWeek.Thursday
                            Strdepflt = "Thursday"
                        Case DayOfWeek.Friday
                            Strdepflt = "Friday"
                        Case DayOfWeek.Saturday
                            Strdepflt = "Saturday"
                    End Select

                    Dim intdepflt As Integer
                    intdepflt = Val(UgpaxDetails.Rows(I).Cells("depflitid").Text)


                    depfflt = Trim(objclscommRes.fnReturnField("select DepFltNo from FlightSchedules where companyid=" & GintCompanyID & " and FlightSheduleID=" & intdepflt))

                    depfltday = Trim(objclscommRes.fnReturnField("select DepFltDay from FlightSchedules where companyid=" & GintCompanyID & " and DepFltNo='" & depfflt.Replace("'", "''") & "' and DepFltDay='" & Strdepflt & "'"))

                    If intdepflt <> 0 Then
                        If depfltday <> Strdepflt Then
                            DepOk = True

                        End If
                    End If
                End If
            Next I


            ' The message names the failing direction. When both flags are set it mentions both
            ' flights.
            If _Ok = True And DepOk = True Then
                Me.Enabled = True
                FiesMsgBox.Show("Check arrival and departure flight", gstrMsgBoxCaption, CYButtons.OK, CYIcon.CYWarning)
                Me.Cursor = System.Windows.Forms.Cursors.Default
                Exit Sub
            ElseIf _Ok = True Then

                Me.Enabled = True
                FiesMsgBox.Show("Check arrival flight", gstrMsgBoxCaption, CYButtons.OK, CYIcon.CYWarning)
                Me.Cursor = System.Windows.Forms.Cursors.Default
                Exit Sub
            ElseIf DepOk = True Then
                Me.Enabled = True
                FiesMsgBox.Show("Check departure flight", gstrMsgBoxCaption, CYButtons.OK, CYIcon.CYWarning)
                Me.Cursor = System.Windows.Forms.Cursors.Default
                Exit Sub
            End If


            'Mandatory  payment mode should  be selected
            If CboPayment.SelectedIndex < 0 Then
                FiesMsgBox.Show("Select payment mode", gstrMsgBoxCaption, CYButtons.OK, CYIcon.CYWarning)
                Me.Enabled = True
                CboPayment.Focus()
                Me.Cursor = System.Windows.Forms.Cursors.Default
                Exit Sub
            End If


            'Validation for grids

            If OptG.Checked Then

                ' Booking is Group
                If Trim(txtGroupName.Text) = vbNullString Then
                    FiesMsgBox.Show("Enter the Group Name ", gstrMsgBoxCaption, CYButtons.OK, CYIcon.CYWarning)
                    Me.Enabled = True
                    lblGN.Visible = True
                    txtGroupName.Visible = True
                    txtGroupName.Enabled = True
                    txtGroupName.Focus()
                    Me.Cursor = System.Windows.Forms.Cursors.Default
                    Exit Sub
                End If
            End If
            If Trim(cmbTOName.Text) = vbNullString Then

                FiesMsgBox.Show("Select the T/O name ", gstrMsgBoxCaption, CYButtons.OK, CYIcon.CYWarning)
                Me.Enabled = True
                cmbTOName.Enabled = True
                cmbTOName.Focus()
                Me.Cursor = System.Windows.Forms.Cursors.Default
                Exit Sub
            End If
            If Trim(cmbResortName.Text) = vbNullString Then
                FiesMsgBox.Show("Select the  Resort name  ", gstrMsgBoxCaption, CYButtons.OK, CYIcon.CYWarning)
                Me.Enabled = True
                cmbResortName.Enabled = True
                cmbResortName.Focus()
                Me.Cursor = System.Windows.Forms.Cursors.Default
                Exit Sub
            End If
            ' Both transfer lists need a selection, because their SelectedIndex values are stored
            ' as the arrival and departure transfer company in the header.
            If lstAt.SelectedIndex = -1 Then

                FiesMsgBox.Show("Select Arrival Transfer arrangement ", gstrMsgBoxCaption, CYButtons.OK, CYIcon.CYWarning)
                Me.Enabled = True
                lstAt.Enabled = True
                Me.Cursor = System.Windows.Forms.Cursors.Default
                lstAt.Focus()
                Exit Sub
            End If
            If lstDt.SelectedIndex = -1 Then
                FiesMsgBox.Show("Select Departure Transfer arrangement  ", gstrMsgBoxCaption, CYButtons.OK, CYIcon.CYWarning)
                Me.Enabled = True
                lstDt.Enabled = True
                Me.Cursor = System.Windows.Forms.Cursors.Default
                lstDt.Focus()
                Exit Sub
            End If


            If OptG.Checked Then
                ' Booking is Group
                If Trim(txtGroupName.Text) = vbNullString Then
                    FiesMsgBox.Show("Enter the Group Name   ", gstrMsgBoxCaption, CYButtons.OK, CYIcon.CYWarning)
                    Me.Enabled = True
                    lblGN.Visible = True
                    txtGroupName.Visible = True
                    txtGroupName.Enabled = True
                    txtGroupName.Focus()
                    Me.Cursor = System.Windows.Forms.Cursors.Default
                    Exit Sub

                End If
            End If

            'Validation for grids
            StatusBar1.Panels(1).Text = vbNullString
            ' These checks repeat the tour operator and resort tests with SelectedIndex as well.
            ' SelectedValue of both combos is later placed straight into SQL text, so a typed name
            ' with no list match is rejected here.
            If Trim(cmbTOName.Text) = vbNullString Or cmbTOName.SelectedIndex < 0 Then
                FiesMsgBox.Show("Select the T/O name ", gstrMsgBoxCaption, CYButtons.OK, CYIcon.CYWarning)
                Me.Enabled = True
                cmbTOName.Enabled = True
                cmbTOName.Focus()
                Me.Cursor = System.Windows.Forms.Cursors.Default
                Exit Sub
            End If
            If Trim(cmbResortName.Text) = vbNullString Or cmbResortName.SelectedIndex < 0 Then
                FiesMsgBox.Show("Select the Resort name ", gstrMsgBoxCaption, CYButtons.OK, CYIcon.CYWarning)
                Me.Enabled = True
                cmbResortName.Enabled = True
                cmbResortName.Focus()
                Me.Cursor = System.Windows.Forms.Cursors.Default
                Exit Sub
            End If


            ' These two date checks only warn. Answering Yes keeps the entered status date. The
            ' upper bound is the arrival date of the first accommodation row only.
            If dtpstatus.Value < dtpSystemDate Then
                If (FiesMsgBox.Show("The Status Expected Date should not be less than Booking date.." & vbCrLf & "Are you sure you want to continue?", gstrMsgBoxCaption, CYButtons.YesNo, CYIcon.CYQuestions)) = Windows.Forms.DialogResult.No Then
                    Me.Enabled = True
                    Me.Enabled = True
                    Me.Cursor = System.Windows.Forms.Cursors.Default
                    dtpstatus.Focus()

                    Exit Sub
                End If
            End If
            If dtpstatus.Value > CDate(ugMasterGrid.Rows(0).Cells(8).Value) Then

                If (FiesMsgBox.Show("The Status Expected Date should not be greater than Arrival date.." & vbCrLf & "Are you sure you want to continue?", gstrMsgBoxCaption, CYButtons.YesNo, CYIcon.CYQuestions)) = Windows.Forms.DialogResult.No Then
                    Me.Enabled = True
                    Me.Cursor = System.Windows.Forms.Cursors.Default
                    dtpstatus.Focus()

                    Exit Sub
                End If

            End If
            ' The wait-list date is taken from the masked text later and passed through CDate, so
            ' it must parse as a date here.
            If optWaitList.Checked Then
                If Not IsDate(meWaitDate.Text) Then
                    FiesMsgBox.Show("Enter a valid WaitList Date for this Booking", gstrMsgBoxCaption, CYButtons.OK, CYIcon.CYWarning)
                    Me.Enabled = True
                    meWaitDate.Enabled = True
                    meWaitDate.Focus()
                    Me.Cursor = System.Windows.Forms.Cursors.Default
                    Exit Sub
                End If
            End If


            ' Cells 1, 2 and 3 of each accommodation row must be filled. With Option Strict Off, a
            ' Nothing value compares equal to "", so empty cells are caught as well.
            For J = 0 To ugMasterGrid.Rows.Count - 1

                If ugMasterGrid.Rows(J).Cells(1).Value = "" Then
                    FiesMsgBox.Show("Enter the Room Category", gstrMsgBoxCaption, CYButtons.OK, CYIcon.CYWarning)
                    Me.Enabled = True
                    Me.Cursor = System.Windows.Forms.Cursors.Default
                    ugMasterGrid.Focus()
                    Exit Sub
                End If

                If ugMasterGrid.Rows(J).Cells(2).Value = "" Then
                    FiesMsgBox.Show("Enter the Room Type", gstrMsgBoxCaption, CYButtons.OK, CYIcon.CYWarning)
                    Me.Enabled = True
                    Me.Cursor = System.Windows.Forms.Cursors.Default
                    ugMasterGrid.Focus()
                    Exit Sub
                End If

                If ugMasterGrid.Rows(J).Cells(3).Value = "" Then
                    FiesMsgBox.Show("Enter the Meal plan", gstrMsgBoxCaption, CYButtons.OK, CYIcon.CYWarning)
                    Me.Enabled = True
                    Me.Cursor = System.Windows.Forms.Cursors.Default
                    ugMasterGrid.Focus()
                    Exit Sub
                End If
            Next J

            ' A pax row fails only when both the flight cell (3 or 4) and the matching resort cell
            ' (8 or 9) are empty. Either one alone is enough.
            For J = 0 To UgpaxDetails.Rows.Count - 1

                If UgpaxDetails.Rows(J).Cells(3).Value.ToString = "" And UgpaxDetails.Rows(J).Cells(8).Value.ToString = "" Then
                    FiesMsgBox.Show("Enter the Arrival Details", gstrMsgBoxCaption, CYButtons.OK, CYIcon.CYWarning)
                    Me.Enabled = True
                    Me.Cursor = System.Windows.Forms.Cursors.Default
                    UgpaxDetails.Focus()
                    Exit Sub
                End If

                If UgpaxDetails.Rows(J).Cells(4).Value.ToString = "" And UgpaxDetails.Rows(J).Cells(9).Value.ToString = "" Then
                    FiesMsgBox.Show("Enter the Departure Details", gstrMsgBoxCaption, CYButtons.OK, CYIcon.CYWarning)
                    Me.Enabled = True
                    Me.Cursor = System.Windows.Forms.Cursors.Default
                    UgpaxDetails.Focus()
                    Exit Sub
                End If

            Next J

            Dim adultCount As Integer

            ' For each accommodation row, the pax rows linked to it through cell 12 (matched to
            ' the row's cell 0) are counted by their PersonType.Type letter. The counts must equal
            ' the row's adult, child and infant numbers.
            For i1 = 0 To ugMasterGrid.Rows.Count - 1
                Adults = Val(ugMasterGrid.Rows(i1).Cells(5).Value)
                Child = Val(ugMasterGrid.Rows(i1).Cells(6).Value)
                Infant = Val(ugMasterGrid.Rows(i1).Cells(7).Value)
                adultCount = 0
                Dim chdCount As Integer = 0
                Dim InfCount As Integer = 0

                For J = 0 To UgpaxDetails.Rows.Count - 1

                    If ugMasterGrid.Rows(i1).Cells(0).Value = UgpaxDetails.Rows(J).Cells(12).Value Then

                        rsPaxType = objclscommRes.fnReturnRecordset("select Type from  PersonType where  CompanyId=" & GintCompanyID & " and PersonTypeID = " & Val(UgpaxDetails.Rows(J).Cells(20).Value))

                        If rsPaxType.HasRows Then
                            strPaxType = rsPaxType.GetValue(0)
                            If Trim(strPaxType) = "A" Then
                                adultCount = adultCount + 1
                            ElseIf Trim(strPaxType) = "C" Then
                                chdCount = chdCount + 1
                            ElseIf Trim(strPaxType) = "I" Then
                                InfCount = InfCount + 1
                            End If
                        End If

                    End If

                Next J

                ' Only the first differing category is reported, checked in the order adults,
                ' children, infants, for the first accommodation row that fails.
                If Adults <> adultCount Then
                    FiesMsgBox.Show("No of adults entered is different from person type", gstrMsgBoxCaption, CYButtons.OK, CYIcon.CYWarning)
                    Me.Enabled = True
                    Me.Cursor = System.Windows.Forms.Cursors.Default
                    Exit Sub
                ElseIf Child <> chdCount Then

                    FiesMsgBox.Show("No of child entered is different from person type", gstrMsgBoxCaption, CYButtons.OK, CYIcon.CYWarning)
                    Me.Enabled = True
                    Me.Cursor = System.Windows.Forms.Cursors.Default
                    Exit Sub
                ElseIf Infant <> InfCount Then

                    FiesMsgBox.Show("No of infant entered is different from person type", gstrMsgBoxCaption, CYButtons.OK, CYIcon.CYWarning)
                    Me.Enabled = True
                    Me.Cursor = System.Windows.Forms.Cursors.Default
                    Exit Sub
                End If
            Next i1

            ' The following Coding is for Checking the Reservation Has  OffSeason
            'Offdays Here 

            If IsDBNull(ugMasterGrid.Rows(0).Cells(16).Value) Then
                ' If the first row's cell 16 is DBNull, cell 16 is set to 0 on every row. The
                ' inserts later read it through Val.
                For i3 = 0 To ugMasterGrid.Rows.Count - 1
                    ugMasterGrid.Rows(i3).Cells(16).Value = 0
                Next i3
            End If


            ' A True result from CheckTourtleader is treated as a mismatch between the tour-leader
            ' count and the pax details.
            If CheckTourtleader() = True Then
                FiesMsgBox.Show("No of TL is not maching with the Pax details ", gstrMsgBoxCaption, CYButtons.OK, CYIcon.CYWarning)
                Me.Enabled = True
                Me.Cursor = System.Windows.Forms.Cursors.Default
                UgpaxDetails.Focus()
                Exit Sub
            End If

            ' Grand totals of adults and children over all rooms. The supplement counts later use
            ' them through stradults and Strchild.
            For intRowIndex = 0 To ugMasterGrid.Rows.Count - 1
                NoofAdults = NoofAdults + Val(ugMasterGrid.Rows(intRowIndex).Cells(5).Value.ToString)
                NoofChild = NoofChild + Val(ugMasterGrid.Rows(intRowIndex).Cells(6).Value.ToString)
                NoofInfant = NoofInfant + Val(ugMasterGrid.Rows(intRowIndex).Cells(7).Value.ToString)
            Next intRowIndex


            stradults = NoofAdults
            Strchild = NoofChild


            ' KeyMsg shows the status. For a booking request the text set here stays, unless the
            ' allotment check below replaces it.
            KeyMsg.Visible = True
            If optBooking.Checked Then
                KeyMsg.Text = " Reservation Status --- Booking  Request "

            End If

            ' The allotment check runs only when the booking is not Confirmed. It sets
            ' strOutOfAllotment and stops at the first accommodation row that fails.
            If optConfirm.Checked Then
                KeyMsg.Text = " Reservation Status --- Confirmed        "

            Else
                strOutOfAllotment = Nothing

                'Check Allotment

                If Not cmbResortName.SelectedIndex = -1 Then
                    'Check Allotment Date of this Reservation

                    For TourIDIndex = 0 To ugMasterGrid.Rows.Count - 1

                        ' Finds allotment lines of this tour operator's contracts for the selected
                        ' resort and the row's room category (cell 13), where the row's arrival or
                        ' departure date falls within the contract period.
                        Sql = " Select th.ToContractId,tc.TOContractDetailID , tc.ResortId, tdl. RoomCategoryID, th.TOId , tc.ReleasePeriod, tc.FromDate" & _
                            " from ToContractHEader th ,ToContractDetail tc, ToContractAllotmentDetail tdl where th.companyid=tc.companyId and th.ToContractId=tc.TocontractId and" & _
                        " tdl.companyid=tc.companyid  and tdl.ToContractId=tc.ToContractId and tdl.ToContractDetailID=tc.TOContractDetailID     and  th.TOId= " & cmbTOName.SelectedValue & " and " & _
                     "tc.ResortId=" & cmbResortName.SelectedValue & "  and (('" & Format(CDate(ugMasterGrid.Rows(TourIDIndex).Cells(8).Value), "yyyy/MM/dd") & "' between tc.FromDate  and   tc.TODate ) " & _
                        " or ('" & Format(CDate(ugMasterGrid.Rows(TourIDIndex).Cells(9).Value), "yyyy/MM/dd") & "' between  tc.FromDate  and tc.ToDate) )  and tdl. RoomCategoryID= " & Val(ugMasterGrid.Rows(TourIDIndex).Cells(13).Value) & " "

                        rsCheckAllotment = objclscommRes.fnReturnRecordset(Sql)
                        If rsCheckAllotment.HasRows Then
                            If Not IsDBNull(rsCheckAllotment.Item("ReleasePeriod")) Then
                                ' The release window ends ReleasePeriod days after the contract
                                ' FromDate. Example: with a release period of 10, any booking date
                                ' more than 10 days after FromDate is marked Out of Allotment. A
                                ' null ReleasePeriod skips the test.
                                If dtpSystemDate > DateAdd("d", CDbl(rsCheckAllotment.Item("ReleasePeriod")), rsCheckAllotment.Item("FromDate")) Then
                                    strOutOfAllotment = "Out of Allotment"
                                    KeyMsg.Text = " Reservation Status -- Out of Allotment"
                                    Exit For
                                End If
                            End If
                        End If

                    Next


                End If



            End If


            ' In edit mode, each field's value saved at load (Resort, Topr, ToConfim and so on) is
            ' compared with the current control. Each difference adds "<field> <old> changed to
            ' <new> - " to strHistory.
            If strAction = "E" Then

                If Resort <> cmbResortName.Text Then
                    strHistory = strHistory & "Resort" & Resort & " changed to " & cmbResortName.Text & " - "
                End If


                If Topr <> cmbTOName.Text Then
                    strHistory = strHistory & "TourOperator" & Topr & " changed to " & cmbTOName.Text & " - "
                End If


                If ToConfim <> cboToStatus.Text Then
                    strHistory = strHistory & " To Confirm " & ToConfim & " changed to " & cboToStatus.Text & " - "
                End If


                If Resortconfim <> cboResortStatus.Text Then
                    strHistory = strHistory & " Resort Confirm " & Resortconfim & " changed to " & cboResortStatus.Text & " - "
                End If

                If company <> cboStatus.Text Then
                    strHistory = strHistory & " Company Confirm " & company & " changed to " & cboStatus.Text & " - "
                End If


                If ArrTransferBy <> lstAt.Text Then
                    strHistory = strHistory & " Arr Transfer By " & ArrTransferBy & " changed to " & lstAt.Text & " - "
                End If


                If DepTransferBy <> lstDt.Text Then
                    strHistory = strHistory & " Dep Transfer By " & DepTransferBy & " changed to " & lstDt.Text & " - "
                End If
                If ToRemarks <> TxtTORemarks.Text Then
                    strHistory = strHistory & " ToRemarks " & ToRemarks & " changed to " & TxtTORemarks.Text & " - "
                End If
                If ResortRemarks <> TxtResortRemarks.Text Then
                    strHistory = strHistory & " ResortRemarks " & ResortRemarks & " changed to " & TxtResortRemarks.Text & " - "

                End If

                If Amount <> txtPaytoResort.Text Then
                    strHistory = strHistory & " Amount " & Amount & " changed to " & txtPaytoResort.Text & " - "

                End If
                If Accounts <> txtAccountsRemarks.Text Then
                    strHistory = strHistory & " Accounts " & Accounts & " changed to " & txtAccountsRemarks.Text & " - "

                End If

                If Airport <> txtAirport.Text Then
                    strHistory = strHistory & " Airport " & Airport & " changed to " & txtAirport.Text & " - "

                End If

                If PaymentType <> cboPayment.Text Then
                    strHistory = strHistory & " PaymentType " & PaymentType & " changed to " & cboPayment.Text & " - "
                End If

                If TORef <> txtTORefNo.Text Then
                    strHistory = strHistory & " TORef No  " & TORef & " changed to " & txtTORefNo.Text & " - "
                End If

                If OptO.Checked Then
                    strBookingType = "Ordinary"
                Else
                    strBookingType = "Group"
                End If
                ' The booking type is shown as text, "Ordinary" or "Group", so the comparison with
                ' the loaded BookingType is between strings.
                If BookingType <> strBookingType Then
                    strHistory = strHistory & " Booking type " & BookingType & " changed to " & strBookingType & " - "
                End If
                ' A group name change is logged only while Group is selected. An empty old name is
                ' logged as an addition rather than a change.
                If GroupName <> txtGroupName.Text Then
                    If OptG.Checked = True Then
                        If GroupName = "" Then
                            strHistory = strHistory & " Group Name " & txtGroupName.Text & " is added to the Booking" & " - "
                        Else
                            strHistory = strHistory & " Group Name " & GroupName & " changed to " & txtGroupName.Text & " - "

                        End If
                    End If

                End If
                ' Pax changes are checked only when blnpax is set, and only for the single pax row
                ' at index. The old values come from the fields loaded earlier, and the new text
                ' is read from this form's grid.
                If blnpax Then

                    If Nationality <> objfrmReservationDetails1.UgpaxDetails.Rows(index).Cells(7).Value Then
                        strHistory = strHistory & " Nationality " & Nationality & " changed to " & UgpaxDetails.Rows(index).Cells(7).Value.ToString & " - "
                    End If

                    If PaxName <> objfrmReservationDetails1.UgpaxDetails.Rows(index).Cells(1).Value Then
                        strHistory = strHistory & " PaxName " & PaxName & " changed to " & UgpaxDetails.Rows(index).Cells(1).Value.ToString & " - "
                    End If

                    If PersonType <> objfrmReservationDetails1.UgpaxDetails.Rows(index).Cells(2).Value Then
                        strHistory = strHistory & " Person Type " & PersonType & " changed to " & UgpaxDetails.Rows(index).Cells(2).Value.ToString & " - "
                    End If
                    If ArrResort <> objfrmReservationDetails1.UgpaxDetails.Rows(index).Cells(8).Value Then
                        strHistory = strHistory & " ArrResort " & ArrResort & " changed to " & UgpaxDetails.Rows(index).Cells(8).Value.ToString & " - "
                    End If

                    If DepResort <> objfrmReservationDetails1.UgpaxDetails.Rows(index).Cells(9).Value Then
                        strHistory = strHistory & " DepResort " & DepResort & " changed to " & UgpaxDetails.Rows(index).Cells(9).Value.ToString & " - "
                    End If
                    If Remarks <> objfrmReservationDetails1.UgpaxDetails.Rows(index).Cells(11).Value Then
                        strHistory = strHistory & " Remarks " & Remarks & " changed to " & UgpaxDetails.Rows(index).Cells(11).Value.ToString & " - "
                    End If

                    If SharingID <> objfrmReservationDetails1.UgpaxDetails.Rows(index).Cells(0).Value Then
                        strHistory = strHistory & " Sharing ID " & SharingID & " changed to " & UgpaxDetails.Rows(index).Cells(0).Value.ToString & " - "
                    End If
                    If strArrFlight <> UgpaxDetails.Rows(index).Cells(3).Value Then
                        strHistory = strHistory & "Arrival Flight " & strArrFlight & " changed to " & UgpaxDetails.Rows(index).Cells(3).Value.ToString & " - "
                    End If
                    If strDepFlight <> UgpaxDetails.Rows(index).Cells(4).Value Then
                        strHistory = strHistory & " Departure Flight " & strDepFlight & " changed to " & UgpaxDetails.Rows(index).Cells(4).Value.ToString & " - "
                    End If
                    If ArrTrnfer <> UgpaxDetails.Rows(index).Cells(5).Value Then
                        strHistory = strHistory & "Arrival Transfer " & ArrTrnfer & " changed to " & UgpaxDetails.Rows(index).Cells(5).Value.ToString & " - "
                    End If

                    If DepTranfer <> UgpaxDetails.Rows(index).Cells(6).Value Then
                        strHistory = strHistory & "Departure Transfer " & DepTranfer & " changed to " & UgpaxDetails.Rows(index).Cells(6).Value.ToString & " - "
                    End If

                    ' For the tour-leader cell, 1 means added and any other value means removed.
                    ' These two entries carry no " - " separator.
                    If TourLeader <> UgpaxDetails.Rows(index).Cells(10).Value Then
                        If UgpaxDetails.Rows(index).Cells(10).Value = 1 Then
                            strHistory = strHistory & " Tour Leader option has been added."
                        Else
                            strHistory = strHistory & " Tour Leader option has been removed."

                        End If
                    End If
                End If


                ' Supplement and facility changes are logged only for the one row at index_supp or
                ' index_Feci, and only when its first cell is not DBNull.
                If blnSupp Then
                    If Not IsDBNull(UltraSupplmtts.Rows(index_supp).Cells(1).Value) Then
                        If Supplements <> UltraSupplmtts.Rows(index_supp).Cells(1).Value Then
                            strHistory = strHistory & " Supplements " & Supplements & " changed to " & UltraSupplmtts.Rows(index_supp).Cells(1).Value.ToString & " - "

                        End If
                        If SuppEvent <> UltraSupplmtts.Rows(index_supp).Cells(2).Value Then
                            strHistory = strHistory & " Supplement Event " & SuppEvent & " changed to " & UltraSupplmtts.Rows(index_supp).Cells(2).Value.ToString & " - "
                        End If
                    End If
                End If

                If blnFeci Then
                    If Not IsDBNull(ultraFecilites.Rows(index_Feci).Cells(1).Value) Then
                        If Facility <> ultraFecilites.Rows(index_Feci).Cells(1).Value Then

                            strHistory = strHistory & " Facility " & Facility & " changed to " & ultraFecilites.Rows(index_Feci).Cells(1).Value.ToString & " - "
                        End If
                        If Times <> ultraFecilites.Rows(index_Feci).Cells(2).Value Then
                            strHistory = strHistory & " Number of times " & Times & " changed to " & ultraFecilites.Rows(index_Feci).Cells(2).Value.ToString & " - "
                        End If
                        If InvoiceRates <> ultraFecilites.Rows(index_Feci).Cells(3).Value Then
                            strHistory = strHistory & " InvoiceRates " & InvoiceRates & " changed to " & ultraFecilites.Rows(index_Feci).Cells(3).Value.ToString & " - "
                        End If
                        If BillRate <> ultraFecilites.Rows(index_Feci).Cells(4).Value Then
                            strHistory = strHistory & " BillRate " & BillRate & " changed to " & ultraFecilites.Rows(index_Feci).Cells(4).Value.ToString & " - "

                        End If
                    End If
                End If
                If CancellationNotes <> TXTCancellationNotes.Text Then
                    strHistory = strHistory & " Cancellation Policy notes " & CancellationNotes & " changed to " & TXTCancellationNotes.Text & " - "

                End If
                ' The timestamp is added only when at least one change was found. strHistory
                ' itself is cleared again right after the header is written.
                If strHistory <> "" Then strHistory = strHistory + "Updated on " & CStr(Date.Now)
                ' The remarks dialog is modal and gets the reservation id. The cursor is set to
                ' default while it is open and back to wait afterwards, and the save continues
                ' whatever the dialog returns.
                objFrm = New IxdeVia.frmRemarks
                Me.Cursor = System.Windows.Forms.Cursors.Default
                objFrm.intReservationid = intReservationid
                objFrm.ShowDialog()
                Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            End If


            '------------------------------------------------------------------------


            strNewResortReservationNo = Nothing
            ' Numbers are made only for new reservations. In edit mode strNewResortReservationNo
            ' stays Nothing and the update statements do not touch ReservationNo.
            If strAction <> "E" Then

                If blnMresort = True Then
                    rs_Resort = objclscommRes.fnReturnRecordset("select  splresno  from settings where  Companyid=" & GintCompanyID)


                    ' In multi-resort mode, a number already stored on the multi-resort form (set
                    ' after the first resort is saved) is reused, so all resorts of the booking
                    ' share one reservation number.
                    If objfrmmultipleresort.ResevationPrexix <> vbNullString Then
                        strNewResortReservationNo = objfrmmultipleresort.ResevationPrexix
                    Else

                        ' settings.splresno picks the number format: 0 generateReservationNo, 1
                        ' month format, 2 tour-code format, 3 genResNo. Only format 2 sets
                        ' blnCheckResno, which later runs ResSql and ToSql inside the transaction.
                        ' Any other value leaves the number as Nothing.
                        Select Case Val(rs_Resort.GetValue(0).ToString)

                            Case 0
                                strNewResortReservationNo = generateReservationNo()
                            Case 2
                                strNewResortReservationNo = GenereteReservationNo_TourCodeAddFormatss()
                                blnCheckResno = True
                            Case 1
                                strNewResortReservationNo = GenereteReservationNo_MonthFormat()
                            Case 3
                                strNewResortReservationNo = genResNo()
                        End Select
                    End If

                Else
                    rs_Resort = objclscommRes.fnReturnRecordset("select  splresno  from settings where  Companyid=" & GintCompanyID)

                    Select Case Val(rs_Resort.GetValue(0).ToString)

                        Case 0
                            strNewResortReservationNo = generateReservationNo()
                        Case 2
                            strNewResortReservationNo = GenereteReservationNo_TourCodeAddFormatss()
                            blnCheckResno = True
                        Case 1
                            strNewResortReservationNo = GenereteReservationNo_MonthFormat()
                        Case 3
                            strNewResortReservationNo = genResNo()
                    End Select

                    ' For a single-resort booking a resort request number is also built from the
                    ' resort's Prefix, or its ResortCode when Prefix is empty, plus the next
                    ' counter value.
                    rs_Resort = objclscommRes.fnReturnRecordset(" Select isnull(Prefix,'') Prefix, PreLastNumber, ResortCode " & _
                                 "  from Resort where companyid=" & GintCompanyID & "  and ResortId=" & cmbResortName.SelectedValue)

                    If rs_Resort.HasRows Then
                        If rs_Resort.Item("Prefix") <> "" Then
                            ' + binds tighter than &, so the counter is incremented before
                            ' joining. Example: Prefix "AB" and PreLastNumber 41 give "AB-42".
                            strResortRequestNo = rs_Resort.Item("Prefix") & "-" & Val(rs_Resort.Item("PreLastNumber")) + 1
                        Else

                            strResortRequestNo = rs_Resort.Item("resortcode") & "-" & Val(rs_Resort.Item("PreLastNumber")) + 1
                        End If
                        intPreLastNumber = Val(rs_Resort.Item("PreLastNumber"))

                        intTOLastNo = intPreLastNumber + 1

                        ' The counter update is only prepared here. It is run after the header
                        ' insert in the same transaction, so a rollback leaves PreLastNumber
                        ' unchanged.
                        strResortNoSql = "Update Resort set PreLastNumber=" & intTOLastNo & " where companyid=" & GintCompanyID & " and ResortId=" & cmbResortName.SelectedValue

                    End If


                End If

            End If



            ' Counts the pax rows whose type id equals any PersonType with type 'A'. The Do loop
            ' body runs once on the reader's current row before the first Read, and then once for
            ' each further row that Read moves to.
            PrstrSql = "select PersonTypeID from persontype (nolock) where type = 'A' and companyid = " & GintCompanyID
            rsPaxType = objclscommRes.fnReturnRecordset(PrstrSql)

            intJ = 0
            Do
                For J = 0 To (UgpaxDetails.Rows.Count - 1)

                    If Val(UgpaxDetails.Rows(J).Cells(20).Value.ToString) = Val(rsPaxType.Item("PersonTypeID")) Then
                        intJ = intJ + 1
                    End If
                Next J

            Loop While rsPaxType.Read()

            ' Front desk should be reflected from the Resort which is selected not to headquaters Filter A person should be auto mapped


            rs_Resort = objclscommRes.fnReturnRecordset("Select AgentId from REsort  where ResortId=" & cmbResortName.SelectedValue & " and Companyid=" & GintCompanyID)

            ' The resort's AgentId is stored as ResortAgentId. If the value is null or cannot be
            ' read, the exception is ignored and the id stays 0.
            Try
                If Not rs_Resort.IsDBNull(0) Then
                    intResortAgentId = rs_Resort.Item("AgentId")
                End If
            Catch ex As Exception
            End Try

            If strAction = "E" Then
                ' The existing ticket-handling count is read before the transaction starts. The
                ' ticket loop uses it so that pax positions already recorded are not inserted
                ' again.
                rsConfirmedReservation = objclscommRes.fnReturnRecordset("select count(*) as [cnt]    from  ReservationTicketHandling where companyid = " & GintCompanyID & " and ReservationId=" & intReservationid)
                intTicketCnt = Val(rsConfirmedReservation.GetValue(0))

            End If


            ' All writes below share the Res connection and the Restrans transaction. Res is
            ' closed first if it is already open, so BeginTransaction always starts on a fresh
            ' Open.
            Try
                Res = objclscommRes.ConString

                If Res.state = ConnectionState.Open Then Res.Close()
                Res.Open()
                Restrans = Res.BeginTransaction

                ' Editing replaces the child rows instead of updating them: supplement, facility,
                ' pax and accommodation rows are deleted and rebuilt from the grids. Their ids are
                ' therefore renumbered on every save.
                If strAction = "E" Then
                    ' Delete the Reservation Supplement details while it is in edit mode.
                    objclscommRes.TransactionfnDeleteSelectedRecord("ReservationSupDetails", Restrans, Res, "CompanyId=" & GintCompanyID & " and ReservationId=" & intReservationid)

                    ' Delete the Reservation Facility details while it is in edit mode.
                    objclscommRes.TransactionfnDeleteSelectedRecord("ReservationFacDetails", Restrans, Res, "CompanyId=" & GintCompanyID & " and ReservationId=" & intReservationid)

                    ' Delete the Reservation Pax details while it is in edit mode.
                    objclscommRes.TransactionfnDeleteSelectedRecord("ReservationPaxDetails", Restrans, Res, "CompanyId=" & GintCompanyID & " and ReservationId=" & intReservationid)

                    ' Delete the Reservation accommodation details while it is in edit mode.
                    objclscommRes.TransactionfnDeleteSelectedRecord("ReservationAccomodationDetails", Restrans, Res, "CompanyId=" & GintCompanyID & " and ReservationId=" & intReservationid)

                Else
                    ' A new reservation gets its id from TransactionfnGetNextMaxNo inside the
                    ' transaction. A result of 0 in either mode rolls back, closes the connection
                    ' and stops the save.
                    intReservationid = objclscommRes.TransactionfnGetNextMaxNo("reservationheader", "Reservationid", Restrans, Res, Nothing)
                End If

                If intReservationid = 0 Then
                    Restrans.Rollback()
                    Res.Close()
                    FiesMsgBox.Show(" Data inconsistancy couldnt save", gstrMsgBoxCaption, CYButtons.OK, CYIcon.CYWarning)
                    Me.Enabled = True
                    Me.Cursor = System.Windows.Forms.Cursors.Default
                    Exit Sub
                End If

                strWaitlistdate = Nothing
                strresortreservationNo = ""
                strReservationType = Nothing


                ' Each status option sets the header type and status text and the flag bits. Only
                ' Booking Request sets BookingReqBit to 1, and only Confirmed sets ConfirmChk to
                ' 1. Wait List sets no ReservationType, so the Nothing value goes into the SQL as
                ' an empty string.
                If optBooking.Checked Then
                    IntBookingtype = 1
                    strReservationType = "Booking  Request"
                    strReservationStatus = "Booking  Request"
                    ConfirmChk = 0
                    ResortReqChk = 0
                    ResortConfirmChk = 0
                    RequestPrintBit = 0
                    ConfirmPrintBit = 0
                    RejectChk = 0
                    If blnMresort = True Then
                        If IsDate(meWaitDate) Then
                            strresortreservationNo = meWaitDate.Text
                        Else
                            strresortreservationNo = ""
                        End If
                    Else
                        strresortreservationNo = ""

                    End If


                End If

                If optConfirm.Checked Then

                    strReservationType = "Confirmed"
                    strReservationStatus = "Confirmed"
                    ConfirmChk = 1
                    IntBookingtype = 0
                    ResortReqChk = 0
                    ResortConfirmChk = 0
                    RequestPrintBit = 0
                    ConfirmPrintBit = 0
                    RejectChk = 0
                    strWaitlistdate = Nothing

                End If

                ' Wait List is the only option that fills strWaitlistdate. The other options leave
                ' it Nothing, which is later written as SQL null in WaitDate.
                If optWaitList.Checked Then

                    IntBookingtype = 0

                    RejectChk = 0
                    ResortReqChk = 0
                    ResortConfirmChk = 0
                    RequestPrintBit = 0
                    ConfirmPrintBit = 0
                    ConfirmChk = 0
                    RejectChk = 0

                    strReservationStatus = "Wait List"
                    strWaitlistdate = meWaitDate.Text

                End If

                If optUnabletoConfirm.Checked Then

                    strReservationType = "Unable to Confirm"
                    strReservationStatus = "Unable to Confirm"
                    ConfirmChk = 0
                    IntBookingtype = 0
                    ResortReqChk = 0
                    ResortConfirmChk = 0
                    RequestPrintBit = 0
                    ConfirmPrintBit = 0
                    RejectChk = 0
                    strWaitlistdate = Nothing

                End If


                If strAction = "E" And RejectChk = 1 Then
                    ResortReqChk = 0
                    ResortConfirmChk = 0
                    RequestPrintBit = 0
                    ConfirmPrintBit = 0
                    ConfirmChk = 0
                End If

                ' GroupName is filled only for group bookings. Otherwise GroupNam is Nothing and
                ' is stored as an empty string.
                If OptG.Checked = True Then
                    GroupChk = 1
                    GroupNam = Trim(txtGroupName.Text)
                Else
                    GroupChk = 0
                    GroupNam = Nothing
                End If
                ' Client handling comes from the multi-resort form's checkbox and is always 0 for
                ' a single resort.
                If blnMresort = True Then
                    clienthandling = Val(objfrmmultipleresort.chkClientHandling.Checked)
                Else
                    clienthandling = 0
                End If

                I = 0

                ' ArrTime and depTime hold the times written on each accommodation row. In
                ' multi-resort mode they are taken from the values captured on the multi-resort
                ' form.
                If blnMresort = True Then
                    ArrTime = MArrTime
                    depTime = MdepTime
                End If
                ' A new reservation inserts one header row. Only the first accommodation row (I =
                ' 0) is read for the dates here.
                If strAction = "N" Then

                    dtpArrivalDate = Format(CDate(Me.ugMasterGrid.Rows(I).Cells(8).Value.ToString), "yyyy/MM/dd")

                    blnInsertAmend = ugMasterGrid.Rows(I).Cells(0).Value = 0
                    dtpDepartureDate = Format(CDate(Me.ugMasterGrid.Rows(I).Cells(9).Value.ToString), "yyyy/MM/dd")
                    ' TotalWaitlistDate and WaitDate are SQL literals, not values. They are either
                    ' the bare word null or a quoted yyyy/MM/dd date, so they are joined into the
                    ' statement without extra quotes.
                    If strWaitlistdate = "" Or strWaitlistdate = vbNullString Then
                        TotalWaitlistDate = "null"
                    Else
                        TotalWaitlistDate = "'" & Format(CDate(strWaitlistdate), "yyyy/MM/dd") & "'"
                    End If

                    WaitDate = "'" & Format(CDate(dtpstatus.Value), "yyyy/MM/dd") & "'"
                    If cboClienthandling.Text = "false" Then
                        resResortIn = 0
                    End If
                    ' Marketing is assigned several times, and the last assignment wins: Checknull
                    ' of IntMarket, or, in multi-resort mode, the multi-resort form's market combo
                    ' value.
                    Marketing = IIf(Val(IntMarket) = 0, Nothing, IntMarket)
                    objDayUse = IIf(intdayuseId = 0, Nothing, intdayuseId)

                    ' settings.MaxResNo is incremented inside the transaction, except in
                    ' multi-resort mode when the shared number already exists, so later resorts of
                    ' the same booking do not use up a new number.
                    strResSql = "update settings set  MaxResNo= MaxResNo+1 where companyid = " & GintCompanyID
                    Marketing = Checknull(CStr(IntMarket))

                    If blnMresort = True Then
                        If objfrmmultipleresort.ResevationPrexix <> vbNullString Then
                            strNewResortReservationNo = objfrmmultipleresort.ResevationPrexix
                        Else
                            If strAction <> "E" Then
                                objclscommRes.TransactionfnUpdateSelectedRecord(strResSql, Restrans, Res)
                            End If
                        End If
                        Marketing = objfrmmultipleresort.cboMarket.SelectedValue

                    Else

                        If strAction <> "E" Then
                            objclscommRes.TransactionfnUpdateSelectedRecord(strResSql, Restrans, Res)
                        End If

                    End If

                    If chkResortIN.Checked = True Then
                        bitResortin = 1
                    Else
                        bitResortin = 0

                    End If
                    If chkTOIN.Checked = True Then
                        bitTOIN = 1
                    Else
                        bitTOIN = 0

                    End If
                    ' PaxBit is 1 only for the first resort of a multi-resort booking (index 0). A
                    ' single-resort booking also gets 1 as long as intMultiResortIndex is 0.
                    If intMultiResortIndex = 0 Then
                        intPaxBit = 1
                    Else
                        intPaxBit = 0
                    End If

                    ' The values are joined by position, so the order of the values must match the
                    ' column list exactly. Texts have single quotes doubled, and numeric boxes go
                    ' through Val, so blank input becomes 0.
                    strResSql = "insert into REservationHeader (reservationid ,companyid , ResortAgentId , ResortID, ArrTransferCompany, DepTransferCompany , TOID , " & _
                             " ReservationNo , ResortRequestNo ,TOReqNo ,BookingReqBit ,ReservationType , ReservationStatus ,ConfirmChk , ResortRequestBit ,ResortConfirmBit ," & _
                             "RequestPrintBit, ConfirmPrintBit , RejectChk, WaitDate ,ModeOfPayments ,ReservationDate ,SpecialRequest, TORemarks , ResortRemarks ,RateSheetId ," & _
                             "UserId ,GroupChk ,GroupName ,MarketID , ResortStatus, TOStatus , dayuseid , clienthandling,clienthandlingonly,RequestDate,FltArrinvoiceNo,FltDepinvoiceNo,PayabletoResort,Airportremaks ,AccountsRemarks,proformaresbill,ResortAllot,TOAllot,totalPax,totalchild,CreatedUser,CancellationNotes,ModifiedDate,totalInfant,PaxBit) " & _
                             " VALUES ( " & intReservationid & " ," & GintCompanyID & ", " & intResortAgentId & "  ," & cmbResortName.SelectedValue & "  , " & lstAt.SelectedIndex & "  , " & _
                             lstDt.SelectedIndex & " , " & cmbTOName.SelectedValue & "  ,  '" & Replace(strNewResortReservationNo, "'", "''") & "'  , " & _
                             " '" & Replace(strResortRequestNo, "'", "''") & "' , '" & Trim(txtTORefNo.Text.Replace("'", "''")) & "' ," & IntBookingtype & " , '" & strReservationType & "', '" & _
                             strReservationStatus & "', " & ConfirmChk & " , " & ResortReqChk & ", " & ResortConfirmChk & " , " & _
                             " " & RequestPrintBit & " ," & ConfirmPrintBit & "  ," & RejectChk & "  ," & TotalWaitlistDate & "  ," & Val(CboPayment.SelectedValue) & "  , '" & (Format(dtpSystemDate, "yyyy/MM/dd")) & "','  " & (txtSpecialRequest.Text.Replace("'", "''")) & "','" & Trim(TxtTORemarks.Text.Replace("'", "''")) & "' , " & _
                             "'" & Trim(TxtResortRemarks.Text.Replace("'", "''")) & "' ," & intratesheet & " ," & GintUserID & " , " & GroupChk & ",'" & Replace(GroupNam, "'", "''") & "' ," & Marketing & " ,'" & cboResortStatus.Text.Replace("'", "''") & "','" & cboToStatus.Text.Replace("'", "''") & "'," & intdayuseId & ", " & "" & Val(cboClienthandling.SelectedValue) & " ," & clienthandling & " ," & WaitDate & " ,'" & Val(txtArrInvoice.Text) & "','" & Val(txtDepInvoice.Text) & "' ,  " & Val(txtPaytoResort.Text) & " , '" & Trim(txtAirport.Text.Replace("'", "''")) & "', " & "'" & Trim(txtAccountsRemarks.Text.Replace("'", "''")) & "',0," & bitResortin & "," & bitTOIN & "," & dblTotalPax & "," & dblTotalChild & " ," & GintUserID & ",'" & Trim(TXTCancellationNotes.Text.Replace("'", "''")) & "','" & Format(Date.Now, "yyyy/MM/dd HH:mm:ss") & "'," & dblTotalInfant & "," & intPaxBit & ")"

                    objclscommRes.TransactionfnInsertRecord(strResSql, Restrans, Res)
                    ' The resort request counter prepared earlier is saved only after the header
                    ' insert succeeds.
                    If strResortNoSql <> vbNullString Then
                        objclscommRes.TransactionfnUpdateSelectedRecord(strResortNoSql, Restrans, Res)
                    End If

                ElseIf strAction = "E" Then

                    If chkResortIN.Checked = True Then
                        bitResortin = 1
                    Else
                        bitResortin = 0

                    End If
                    If chkTOIN.Checked = True Then
                        bitTOIN = 1
                    Else
                        bitTOIN = 0

                    End If

                    ' The edit path rebuilds the same wait-list and request-date literals as the
                    ' insert path.
                    If strWaitlistdate = "" Or strWaitlistdate = vbNullString Then
                        TotalWaitlistDate = "null"
                    Else
                        TotalWaitlistDate = "'" & Format(CDate(strWaitlistdate), "yyyy/MM/dd") & "'"

                    End If
                    WaitDate = "'" & Format(dtpstatus.Value, "yyyy/MM/dd") & "'"

                    Marketing = Checknull(CStr(IntMarket))
                    If blnMresort = True Then
                        Marketing = objfrmmultipleresort.cboMarket.SelectedValue
                    End If

                    ' The ResortIN box is ticked only after bitResortin has been taken from it, so
                    ' this save uses the old state and the ticked box applies from the next save
                    ' on.
                    chkResortIN.Checked = True
                    If intMultiResortIndex = 0 Then
                        intPaxBit = 1
                    Else
                        intPaxBit = 0
                    End If
                    ' The two update statements differ only in the amend=1 assignment. Neither one
                    ' changes ReservationNo or ResortRequestNo.
                    If blnAmend = False Then

                        strResSql = "update  REservationHeader set      ResortAgentId =  " & intResortAgentId & ", ResortID=" & cmbResortName.SelectedValue & _
                                 " , ArrTransferCompany=" & lstAt.SelectedIndex & ", DepTransferCompany =" & lstDt.SelectedIndex & _
                                 ", TOID =" & cmbTOName.SelectedValue & ", " & _
                                 " TOReqNo='" & Trim(txtTORefNo.Text.Replace("'", "''")) & "' ,BookingReqBit=" & IntBookingtype & "  ,ReservationType='" & strReservationType & "' ," & _
                                 " ReservationStatus='" & strReservationStatus & "' ,ConfirmChk=" & ConfirmChk & " , ResortRequestBit=" & ResortReqChk & " ,ResortConfirmBit=" & ResortConfirmChk & " ,RequestPrintBit=" & RequestPrintBit & "," & _
                                 " ConfirmPrintBit=" & ConfirmPrintBit & ", PayabletoResort =" & Val(txtPaytoResort.Text) & "   , RejectChk=" & RejectChk & " , WaitDate=" & TotalWaitlistDate & " ,ModeOfPayments =" & Me.CboPayment.SelectedValue & " ,ReservationDate ='" & Format(dtpSystemDate, "yyyy/MM/dd") & "' ,SpecialRequest='" & (txtSpecialRequest.Text.Replace("'", "''")) & "'," & _
                                 " TORemarks='" & Trim(TxtTORemarks.Text.Replace("'", "''")) & "'  , ResortRemarks='" & Trim(TxtResortRemarks.Text.Replace("'", "''")) & "'  ,RateSheetId=" & intratesheet & "  ,  UserId=" & GintUserID & "  ,GroupChk=" & GroupChk & "  ,GroupName='" & Replace(GroupNam, "'", "''") & "'  ,MarketID =" & Marketing & "  ," & _
                                 " ResortStatus='" & cboResortStatus.Text.Replace("'", "''") & "', TOStatus='" & cboToStatus.Text.Replace("'", "''") & "'  , dayuseid=" & intdayuseId & "  , clienthandling=" & clienthandling & "  ,clienthandlingonly=" & Val(cboClienthandling.SelectedValue) & "  ,RequestDate=" & WaitDate & " ,FltArrinvoiceNo=" & Val(txtArrInvoice.Text) & ",FltDepinvoiceNo=" & Val(txtDepInvoice.Text) & " , " & _
                                 "Airportremaks =' " & Trim(txtAirport.Text.Replace("'", "''")) & "',AccountsRemarks =' " & Trim(txtAccountsRemarks.Text.Replace("'", "''")) & "',ResortAllot=" & bitResortin & " ,TOAllot=" & bitTOIN & " ,totalPax=" & dblTotalPax & ",totalchild=" & dblTotalChild & ",CancellationNotes =' " & Trim(TXTCancellationNotes.Text.Replace("'", "''")) & "',ModifiedDate='" & Format(Date.Now, "yyyy/MM/dd HH:mm:ss") & "',totalInfant=" & dblTotalInfant & ",PaxBit=" & intPaxBit & " where reservationid= " & intReservationid & "  and companyid= " & GintCompanyID
                    Else

                        ' Only an amendment sets amend=1. The change history built at 676 is
                        ' stored by the remarks dialog, added to the earlier history.
                        strResSql = "update  REservationHeader set      ResortAgentId =  " & intResortAgentId & ", ResortID=" & cmbResortName.SelectedValue & _
                                 " , ArrTransferCompany=" & lstAt.SelectedIndex & ", DepTransferCompany =" & lstDt.SelectedIndex & _
                                 ", TOID =" & cmbTOName.SelectedValue & ", " & _
                                 " TOReqNo='" & Trim(txtTORefNo.Text.Replace("'", "''")) & "' ,BookingReqBit=" & IntBookingtype & "  ,ReservationType='" & strReservationType & "' ," & _
                                 " ReservationStatus='" & strReservationStatus & "' ,ConfirmChk=" & ConfirmChk & " , ResortRequestBit=" & ResortReqChk & " ,ResortConfirmBit=" & ResortConfirmChk & " ,RequestPrintBit=" & RequestPrintBit & "," & _
                                 " ConfirmPrintBit=" & ConfirmPrintBit & ", PayabletoResort =" & Val(txtPaytoResort.Text) & "   , RejectChk=" & RejectChk & " , WaitDate=" & TotalWaitlistDate & " ,ModeOfPayments =" & Me.CboPayment.SelectedValue & " ,ReservationDate ='" & Format(dtpSystemDate, "yyyy/MM/dd") & "' ,SpecialRequest='" & (txtSpecialRequest.Text.Replace("'", "''")) & "'," & _
                                 " TORemarks='" & Trim(TxtTORemarks.Text.Replace("'", "''")) & "'  , ResortRemarks='" & Trim(TxtResortRemarks.Text.Replace("'", "''")) & "'  ,RateSheetId=" & intratesheet & "  ,  UserId=" & GintUserID & "  ,GroupChk=" & GroupChk & "  ,GroupName='" & Replace(GroupNam, "'", "''") & "'  ,MarketID =" & Marketing & "  ," & _
                                 " amend=1,ResortStatus='" & cboResortStatus.Text.Replace("'", "''") & "', TOStatus='" & cboToStatus.Text.Replace("'", "''") & "'  , dayuseid=" & intdayuseId & "  , clienthandling=" & clienthandling & "  ,clienthandlingonly=" & Val(cboClienthandling.SelectedValue) & "  ,RequestDate=" & WaitDate & " ,FltArrinvoiceNo=" & Val(txtArrInvoice.Text) & ", " & _
                                 "FltDepinvoiceNo=" & Val(txtDepInvoice.Text) & " ,Airportremaks =' " & Trim(txtAirport.Text.Replace("'", "''")) & "',AccountsRemarks =' " & Trim(txtAccountsRemarks.Text.Replace("'", "''")) & "',ResortAllot=" & bitResortin & " ,TOAllot=" & bitTOIN & ",totalPax=" & dblTotalPax & ",totalchild=" & dblTotalChild & ",CancellationNotes =' " & Trim(TXTCancellationNotes.Text.Replace("'", "''")) & "',ModifiedDate='" & Format(Date.Now, "yyyy/MM/dd HH:mm:ss") & "',totalInfant=" & dblTotalInfant & ",PaxBit=" & intPaxBit & " where reservationid= " & intReservationid & "  and companyid= " & GintCompanyID
                    End If
                    objclscommRes.TransactionfnUpdateSelectedRecord(strResSql, Restrans, Res)

                End If

                ' The history text is cleared after the header write, so the next save starts an
                ' empty history.
                strHistory = ""
                ReminderArrival = "NULL"


                ' One accommodation row is inserted per master-grid row. Cell 0 is used as
                ' ResAccId, and the pax rows refer to it through cell 12.
                For I = 0 To ugMasterGrid.Rows.Count - 1

                    ' Off days are stored only for group bookings. An ordinary booking writes 0
                    ' whatever cell 16 holds.
                    If OptO.Checked = True Then
                        OffDays = 0
                    Else
                        OffDays = Val(ugMasterGrid.Rows(I).Cells(16).Value)
                    End If
                    ReminderArrival = Val(ugMasterGrid.Rows(I).Cells(10).Value)
                    ' The values are bound by position to the column list, and the dates are
                    ' written as yyyy/MM/dd text. Arrival and departure times come from ArrTime
                    ' and depTime, not from the grid.
                    strResSql = "insert into ReservationAccomodationDetails  ( reservationid ,companyid ,ResAccId ,RoomCategoryID ,RoomTypeID ,  MealPlanID , NoOfRooms , NoOfTourLeaders , " & _
                           "NoOfAdults  , NoOfChild ,  NoOfInfants , ArrDate ,DepDate ,OffDays ,NoOfChildSupplement,dayuseid,arrtime, deptime,SamePaxBit  ) values (" & _
                             intReservationid & " ," & GintCompanyID & " ," & Val(ugMasterGrid.Rows(I).Cells(0).Value) & " , " & Val(ugMasterGrid.Rows(I).Cells(13).Value) & " , " & Val(ugMasterGrid.Rows(I).Cells(14).Value) & " ," & Val(ugMasterGrid.Rows(I).Cells(15).Value) & " ," & Val(ugMasterGrid.Rows(I).Cells(4).Value) & " , " & OffDays & " ," & Val(ugMasterGrid.Rows(I).Cells(5).Value) & " ,  " & Val(ugMasterGrid.Rows(I).Cells(6).Value) & " ,  " & Val(ugMasterGrid.Rows(I).Cells(7).Value) & " ,'" & Format(CDate(ugMasterGrid.Rows(I).Cells(8).Value), "yyyy/MM/dd") & "' ,'" & Format(CDate(ugMasterGrid.Rows(I).Cells(9).Value), "yyyy/MM/dd") & "' ," & Val(ugMasterGrid.Rows(I).Cells(11).Value) & " , " & Val(ugMasterGrid.Rows(I).Cells(12).Value) & " , " & ReminderArrival & " , '" & Format(ArrTime, "HH:mm") & "' , '" & Format(depTime, "HH:mm") & "'," & Val(ugMasterGrid.Rows(I).Cells(17).Value) & " )"
                    objclscommRes.TransactionfnInsertRecord(strResSql, Restrans, Res)

                Next I



                ' Ticket-handling rows use the pax row's position plus one as both PaxID and THID,
                ' and only for pax whose cell 21 is 1.
                For I = 0 To UgpaxDetails.Rows.Count - 1
                    intTOCC = I + 1
                    If Val(UgpaxDetails.Rows(I).Cells(21).Value.ToString) = 1 Then

                        If strAction = "N" Then
                            strResSql = "insert into ReservationTicketHandling(PaxID,THID,companyid,reservationid) values(" & intTOCC & "," & intTOCC & "," & GintCompanyID & ", " & intReservationid & ")"
                            objclscommRes.TransactionfnInsertRecord(strResSql, Restrans, Res)
                        ElseIf strAction = "E" Then
                            ' In edit mode only positions above the existing count are added.
                            ' Example: with 2 rows already stored and pax 1 to 4 all flagged, only
                            ' positions 3 and 4 are inserted.
                            If CBool(chkTicketCheck.Text) = True Then
                                If intTicketCnt < intTOCC Then
                                    strResSql = "insert into ReservationTicketHandling(PaxID,THID,companyid,reservationid) values(" & intTOCC & "," & intTOCC & "," & GintCompanyID & ", " & intReservationid & ")"
                                    objclscommRes.TransactionfnInsertRecord(strResSql, Restrans, Res)
                                End If
                            End If
                        End If

                    End If

                Next I
                ' When ticket checking is off, every ticket-handling row of the reservation is
                ' deleted, including any just inserted above.
                If CBool(chkTicketCheck.Text) = False Then
                    objclscommRes.TransactionfnDeleteSelectedRecord("ReservationTicketHandling", Restrans, Res, "companyid=" & GintCompanyID & " and reservationid =" & intReservationid)

                End If


                ' PaxID is also the row position plus one, so it lines up with the ticket-handling
                ' PaxID written above. ResortReject is always written as 0.
                For I = 0 To UgpaxDetails.Rows.Count - 1

                    i1 = 0
                    intPaxID = I + 1
                    ' The flight and resort cells that may be empty pass through Checknull before
                    ' they are placed unquoted in the SQL.
                    StrSql = Checknull(CStr(Val(UgpaxDetails.Rows(I).Cells(13).Value.ToString)))

                    strTemp = Checknull(CStr(Val(UgpaxDetails.Rows(I).Cells(16).Value.ToString)))

                    strToAllotment = Checknull(CStr(Val(UgpaxDetails.Rows(I).Cells(15).Value.ToString)))

                    objTourLeader = Checknull(CStr(Val(UgpaxDetails.Rows(I).Cells(19).Value.ToString)))


                    ' The pax insert maps grid cells to columns by position: cell 12 to ResAccID,
                    ' cell 0 to RoomSlNo, cell 20 to the type id, cell 14 and cell 18 to the
                    ' transfers, cell 17 to CountryID, and cell 21 to TicketHandling.
                    strResSql = "insert into ReservationPaxDetails  ( companyid , reservationid , PaxID , ResAccID , PaxChangeID ,  RoomSlNo, " & _
                             " PaxName,PaxTypeID , ArrFlightNo , DepFlightNo , ArrTransfer,  DepTransfer ,CountryID , ArrResortID, DepResortID , " & _
                             "PaxRemarks ,  TourLeader , TicketHandling , ResortReject )  values ( " & GintCompanyID & ", " & intReservationid & ", " & intPaxID & ", " & Val(UgpaxDetails.Rows(I).Cells(12).Value.ToString) & ", " & Val(UgpaxDetails.Rows(I).Cells(13).Value.ToString) & "," & Val(UgpaxDetails.Rows(I).Cells(0).Value.ToString) & ",'" & Convert.ToString(UgpaxDetails.Rows(I).Cells(1).Value).Replace("'", "''") & "', " & Val(UgpaxDetails.Rows(I).Cells(20).Value.ToString) & "," & StrSql & ", " & strTemp & ", " & Val(UgpaxDetails.Rows(I).Cells(14).Value.ToString) & " ," & Val(UgpaxDetails.Rows(I).Cells(18).Value.ToString) & "," & Val(UgpaxDetails.Rows(I).Cells(17).Value.ToString) & "," & strToAllotment & "," & objTourLeader & ",'" & UgpaxDetails.Rows(I).Cells(11).Value.ToString.Replace("'", "''") & "'," & Val(UgpaxDetails.Rows(I).Cells(10).Value.ToString) & "," & Val(UgpaxDetails.Rows(I).Cells(21).Value.ToString) & "  ," & i1 & ")"
                    objclscommRes.TransactionfnInsertRecord(strResSql, Restrans, Res)

                Next I


                ' The following Modifyed  For Supplement Rate Added to Bill Rate Added
                For I = 0 To UltraSupplmtts.Rows.Count - 2
                    ' The loop stops two before Rows.Count, so the last grid row is never saved.
                    ' Rows without a supplement id in cell 0 are skipped.
                    If UltraSupplmtts.Rows(I).Cells(0).Value <> vbNullString Then
                        ' Cell 3 gives the person group (A, C or G) and cell 2 the charging basis.
                        ' The count stored as NoOfTimes uses the grand totals, with cell 10 of the
                        ' first accommodation row as the number of nights.
                        If Trim(UltraSupplmtts.Rows(I).Cells(3).Value) = "A" Then
                            If Trim(UltraSupplmtts.Rows(I).Cells(2).Value) = "Per Person / Event" Then

                                SupType = Trim(UltraSupplmtts.Rows(I).Cells(2).Value)
                                TotalAdultSup = stradults
                            End If
                            If Trim(UltraSupplmtts.Rows(I).Cells(2).Value) = "Per Person / Night" Then

                                SupType = Trim(UltraSupplmtts.Rows(I).Cells(2).Value)
                                TotalAdultSup = stradults * Val(ugMasterGrid.Rows(0).Cells(10).Value)

                            End If


                        End If

                        ' Child supplements also go into TotalAdultSup, because that variable
                        ' holds the count for every type. With 2 children and 3 nights, Per Person
                        ' / Night gives 6.
                        If Trim(UltraSupplmtts.Rows(I).Cells(3).Value) = "C" Then
                            If Trim(UltraSupplmtts.Rows(I).Cells(2).Value) = "Per Person / Event" Then

                                SupType = Trim(UltraSupplmtts.Rows(I).Cells(2).Value)
                                TotalAdultSup = Strchild
                            End If
                            If Trim(UltraSupplmtts.Rows(I).Cells(2).Value) = "Per Person / Night" Then

                                SupType = Trim(UltraSupplmtts.Rows(I).Cells(2).Value)
                                TotalAdultSup = Strchild * Val(ugMasterGrid.Rows(0).Cells(10).Value)

                            End If


                        End If

                        ' For G rows, Per Person / Night gives adults times nights. Per Person /
                        ' Event matches twice, giving adults plus children. Example: 4 adults and
                        ' 2 children give 6.
                        If Trim(UltraSupplmtts.Rows(I).Cells(3).Value) = "G" Then
                            If Trim(UltraSupplmtts.Rows(I).Cells(2).Value) = "Per Person / Event" Then

                                SupType = Trim(UltraSupplmtts.Rows(I).Cells(2).Value)
                                TotalAdultSup = stradults
                            End If
                            If Trim(UltraSupplmtts.Rows(I).Cells(2).Value) = "Per Person / Night" Then

                                SupType = Trim(UltraSupplmtts.Rows(I).Cells(2).Value)
                                TotalAdultSup = stradults * Val(ugMasterGrid.Rows(0).Cells(10).Value)

                            End If

                            If Trim(UltraSupplmtts.Rows(I).Cells(2).Value) = "Per Person / Event" Then

                                SupType = Trim(UltraSupplmtts.Rows(I).Cells(2).Value)
                                TotalAdultSup = TotalAdultSup + Strchild

                            End If

                        End If
                        ' Room-based bases use cell 4 (rooms) of the first accommodation row,
                        ' times nights for per night. The strings are compared exactly, including
                        ' the double space in "Per Room  / Event".
                        If Trim(UltraSupplmtts.Rows(I).Cells(2).Value) = "Per Room  / Event" Then

                            SupType = Trim(UltraSupplmtts.Rows(I).Cells(2).Value)
                            TotalAdultSup = Val(ugMasterGrid.Rows(0).Cells(4).Value)

                        End If
                        If Trim(UltraSupplmtts.Rows(I).Cells(2).Value) = "Per Room / Night" Then

                            SupType = Trim(UltraSupplmtts.Rows(I).Cells(2).Value)
                            TotalAdultSup = Val(ugMasterGrid.Rows(0).Cells(10).Value) * Val(ugMasterGrid.Rows(0).Cells(4).Value)

                        End If

                        ' ResSupID and ResAccId both take the grid position, so they renumber from
                        ' 0 on every save. The supplement entry takes no rate, so SupplementRate and
                        ' SupplementBillRate are stored as 0.
                        SupDetSql = "insert into ReservationSupDetails (CompanyID,  ResSupID , ReservationID , supplementid, supplementtype, ResAccId,  NoOfTimes ,  SupplementRate , SupplementBillRate ) values( " & GintCompanyID & ", " & I & " ," & intReservationid & ", " & Val(UltraSupplmtts.Rows(I).Cells(0).Value) & ",'" & SupType & "'," & I & " ,    " & TotalAdultSup & " , 0, 0 )"

                        objclscommRes.TransactionfnInsertRecord(SupDetSql, Restrans, Res)

                    End If

                Next I


                ' Facilities are saved the same way as supplements: the last grid row is left out,
                ' and the grid position is written as both ResFacID and ResAccId. Cells 2, 3 and 4
                ' give the times, the rate and the bill rate.
                For I = 0 To ultraFecilites.Rows.Count - 2
                    FacDetSql = "insert into ReservationFacDetails ( " & _
                          " CompanyID , ResFacID , ReservationID , ResAccId , FacilityId , " & _
                          " NoOfTimes ,FacilityRate , FacilityBillRate ) values ( " & GintCompanyID & " " & _
                          " , " & I & "  , " & intReservationid & " , " & I & " , " & Val(ultraFecilites.Rows(I).Cells(0).Value) & " , " & _
                          Val(ultraFecilites.Rows(I).Cells(2).Value) & " ," & Val(ultraFecilites.Rows(I).Cells(3).Value) & " ," & Val(ultraFecilites.Rows(I).Cells(4).Value) & ")"

                    objclscommRes.TransactionfnInsertRecord(FacDetSql, Restrans, Res)
                Next I


                ' The tour-operator and next-number counters are updated only for a new
                ' single-resort booking, and only when ResTourOperatorSetting was set during this
                ' click.
                If blnMresort = False Then
                    If strAction = "N" Then

                        If ResTourOperatorSetting = True Then
                            strTOUpdateSql = "update Touroperator set maxResNo = " & TourLast + 1 & " where " & _
                                    " companyid = " & GintCompanyID & " And toid = " & cmbTOName.SelectedValue


                            objclscommRes.TransactionfnInsertRecord(strTOUpdateSql, Restrans, Res)

                            strTOUpdateSql = "update settings  set nextresno = " & ResLastNo + 1 & " where  companyid = " & GintCompanyID
                            objclscommRes.TransactionfnInsertRecord(strTOUpdateSql, Restrans, Res)
                        End If


                    End If
                End If

                ' ResSql and ToSql are run only when the tour-code number format set
                ' blnCheckResno, so those number counters commit or roll back together with the
                ' reservation.
                If blnCheckResno = True Then
                    objclscommRes.TransactionfnInsertRecord(ResSql, Restrans, Res)
                    objclscommRes.TransactionfnInsertRecord(ToSql, Restrans, Res)
                End If

                InVOicerateNBillRate = CDbl(0)
                ComAcc = objclscommRes.ConString

                ' Cash booking for a hotel does not post the reservation rates
                If blnHotel = False Then
                    ' Avoid a duplicate invoice when the booking is already invoiced
                    If blnMresort = False Then
                        ' The rate procedure spReservationRates is called with mode 'R' unless the
                        ' booking is for a hotel (blnHotel) or the OK button's Tag is "invoiced".
                        ' The market comes from IntMarket, or from the multi-resort combo in
                        ' multi-resort mode.
                        If cmdOK.Tag <> "invoiced" Then

                            strResSql = "spReservationRates " & GintCompanyID & " , " & intReservationid & " ," & Val(IntMarket) & "," & Val(intSp) & ", 'R'"
                            objclscommRes.TransactionfnInsertRecord(strResSql, Restrans, Res)

                        End If
                    Else
                        If cmdOK.Tag <> "invoiced" Then

                            strResSql = "spReservationRates " & GintCompanyID & " , " & intReservationid & " ," & Val(objfrmmultipleresort.cboMarket.SelectedValue) & "," & Val(intSp) & ", 'R'"
                            objclscommRes.TransactionfnInsertRecord(strResSql, Restrans, Res)

                        End If
                    End If

                End If
                ' Commit happens only after every write above has succeeded.
                Restrans.Commit()

            Catch ex As Exception
                ' Any failure inside the transaction shows the message, rolls back all writes,
                ' enables the form and leaves the dialog open for another try.
                FiesMsgBox.Show(ex.Message)
                Restrans.Rollback()
                Me.Enabled = True
                Me.Cursor = System.Windows.Forms.Cursors.Default
                Exit Sub
            End Try

            ' CompleteDetails collects the 1-based position of each accommodation row whose
            ' arrival date differs from the row before it. Example: arrival dates A, A, B store 3.
            ReDim CompleteDetails(100)
            count = 0



            If ugMasterGrid.Rows.Count > 1 Then
                For J = 0 To ugMasterGrid.Rows.Count - 2
                    'If the date is same then only one row to be printed
                    If CDate(ugMasterGrid.Rows(J).Cells(8).Value) = CDate(ugMasterGrid.Rows(J + 1).Cells(8).Value) Then

                    Else
                        CompleteDetails(count) = J + 2
                        count = count + 1
                    End If
                Next J

            End If

            ' Only edits are checked against the accounts invoice and bill, and only after the
            ' commit.
            If strAction = "E" Then
                CheckWithAccountsInvoice()
                CheckWithAccountsBill()

            End If
            ' OK is disabled once the save has committed, and bClose is set so the form may close.
            cmdOK.Enabled = False
            bClose = True
            Me.Cursor = System.Windows.Forms.Cursors.Default


            If strAction = "N" Then
                If blnMresort = True Then
                    objfrmmultipleresort.ugItemDetails.Rows(mutiIndex).Appearance.ForeColor = System.Drawing.Color.Fuchsia
                    objfrmmultipleresort.ugItemDetails.Rows(mutiIndex).Cells(6).Value = CStr(intReservationid)
                    ' Saving the number on the multi-resort form is what lets the next resort
                    ' reuse it. The row is coloured and given the new reservation id in cell 6.
                    objfrmmultipleresort.ResevationPrexix = strNewResortReservationNo
                    objfrmmultipleresort.Text = "Reservation Entry:- " & strNewResortReservationNo
                    FiesMsgBox.Show("Booking  number is: " & strNewResortReservationNo, gstrMsgBoxCaption, CYButtons.OK, CYIcon.CYWarning)
                    Call SendMail_New()
                    keyprv = False
                    Me.Close()
                Else
                    FiesMsgBox.Show("Booking  number is:  " & strNewResortReservationNo, gstrMsgBoxCaption, CYButtons.OK, CYIcon.CYWarning)
                    Call SendMail_New()

                End If


            End If

            If blnMresort = True Then
                objfrmmultipleresort.cboTo.Enabled = False
                objfrmmultipleresort.cboMarket.Enabled = True
                objfrmmultipleresort.chkClientHandling.Enabled = False

            End If

            ' For edits, when settings.MailtoResort is on, the user is offered a resort request.
            ' The wording depends on whether the header's ResortMail flag shows a request was
            ' already sent.
            If strAction <> "N" Then

                rsReservation = objclscommRes.fnReturnRecordset("select MailtoResort from settings where companyID=" & GintCompanyID)
                Me.Cursor = System.Windows.Forms.Cursors.Default
                If CBool(rsReservation.GetValue(0)) = True Then


                    rsReservation = objclscommRes.fnReturnRecordset("select ResortMail,ToMail    from ReservationHeader where ReservationId=" & intReservationid & " and companyID=" & GintCompanyID)

                    ' An empty ResortMail value counts as never sent, so the plain "send" question
                    ' is asked instead of "send again".
                    If rsReservation.HasRows And rsReservation.GetValue(0).ToString <> "" Then
                        If CBool(rsReservation.GetValue(0).ToString) = True Then
                            If FiesMsgBox.Show("Do you want to send Resort Request again ? ", gstrMsgBoxCaption, CYButtons.YesNo, CYIcon.CYQuestions) = Windows.Forms.DialogResult.Yes Then
                                rs_Resort = objclscommRes.fnReturnRecordset("select EmailID  from resort  where resortid =" & cmbResortName.SelectedValue)
                                If rs_Resort.HasRows Then
                                    ' A null EmailID makes the string assignment throw. The
                                    ' exception is caught and treated as an empty address, which
                                    ' shows the no-email warning.
                                    Try
                                        MonthlyEmail = ""
                                        MonthlyEmail = rs_Resort.GetValue(0)
                                    Catch ex As Exception
                                        MonthlyEmail = ""
                                    End Try

                                    If MonthlyEmail <> "" Then
                                        SendEmail(MonthlyEmail, "Resort", "Resort Request")
                                    Else
                                        FiesMsgBox.Show("This Resort has no valid email id ", gstrMsgBoxCaption, CYButtons.OK, CYIcon.CYWarning)
                                    End If
                                End If

                            End If
                        End If
                    Else
                        If FiesMsgBox.Show("Do you want to send Resort Request? ", gstrMsgBoxCaption, CYButtons.YesNo, CYIcon.CYQuestions) = Windows.Forms.DialogResult.Yes Then
                            rs_Resort = objclscommRes.fnReturnRecordset("select EmailID  from resort  where resortid =" & cmbResortName.SelectedValue)
                            If rs_Resort.HasRows Then
                                Try
                                    MonthlyEmail = ""
                                    MonthlyEmail = rs_Resort.GetValue(0)
                                Catch ex As Exception
                                    MonthlyEmail = ""
                                End Try

                                If MonthlyEmail <> "" Then
                                    SendEmail(MonthlyEmail, "Resort", "Resort Request")
                                Else
                                    FiesMsgBox.Show("This Resort has no valid email id ", gstrMsgBoxCaption, CYButtons.OK, CYIcon.CYWarning)
                                End If
                            End If
                        End If
                    End If


                End If

            End If

            ' After an edit whose resort status is "Confirm", and with settings.MailtoTo on, the
            ' tour-operator confirmation is offered. A non-null ToMail means it was sent before.
            If strAction = "E" Then
                Me.Cursor = System.Windows.Forms.Cursors.Default
                If cboResortStatus.Text = "Confirm" Then
                    blnSend = False
                    rsReservation = objclscommRes.fnReturnRecordset("select MailtoTo from settings where companyID=" & GintCompanyID)
                    If rsReservation.HasRows Then
                        If CBool(rsReservation.GetValue(0)) = True Then

                            rsReservation = objclscommRes.fnReturnRecordset("select ToMail    from ReservationHeader where ReservationId=" & intReservationid & " and companyID=" & GintCompanyID)

                            If rsReservation.HasRows Then
                                If Not rsReservation.IsDBNull(0) Then
                                    ' Both answers set blnSend, so the "send now" question is
                                    ' asked only when no earlier ToMail was recorded.
                                    If FiesMsgBox.Show("Do you want to send Tour Operator Confirmation again ? ", gstrMsgBoxCaption, CYButtons.YesNo, CYIcon.CYQuestions) = Windows.Forms.DialogResult.Yes Then
                                        Call SendMAil_TO()
                                        blnSend = True
                                    Else
                                        blnSend = True
                                    End If
                                End If
                            End If

                            If blnSend = False Then
                                If FiesMsgBox.Show("Do you want to send Tour Operator Confirmation now ? ", gstrMsgBoxCaption, CYButtons.YesNo, CYIcon.CYQuestions) = Windows.Forms.DialogResult.Yes Then

                                    Call SendMAil_TO()

                                End If
                            End If
                        End If
                    End If

                End If
                ' When opened from search, the form closes here without refreshing the reservation
                ' grid.
                If blsearch Then
                    Me.Close()
                    Exit Sub
                End If

                ' The reservation grid is reloaded and the earlier row reselected only when it
                ' shows more than five rows.
                If objfrmreservationgrid.ugMasterGrid.Rows.Count > 5 Then

                    objfrmreservationgrid.frm_Load()
                    objfrmreservationgrid.LoadGrid()

                    If objfrmreservationgrid.ugMasterGrid.Rows.Count > 0 Then
                        objfrmreservationgrid.ugMasterGrid.Rows(intIntialindex).Selected = True
                        objfrmreservationgrid.ugMasterGrid.Rows(intIntialindex).Activated = True
                    End If
                    objfrmreservationgrid.cmdnew.Focus()
                End If

            End If


            ' After a new single-resort booking the user may start another. The form is reset in
            ' place instead of closed, and the status combos go back to "Confirm".
            If strAction = "N" Then
                If blnMresort = False Then
                    If FiesMsgBox.Show("Do you want to make another Booking ?  ", gstrMsgBoxCaption, CYButtons.YesNo, CYIcon.CYQuestions) = Windows.Forms.DialogResult.Yes Then
                        Me.Enabled = True
                        Intialise_Variables()
                        optchechkd()
                        cmbTOName.SelectedIndex = -1
                        cmbResortName.SelectedIndex = -1
                        txtSpecialRequest.Text = ""
                        TxtResortRemarks.Text = ""
                        TxtTORemarks.Text = ""
                        cboStatus.Text = ""
                        cboResortStatus.Text = ""
                        txtTORefNo.Text = ""
                        DeleteRow_Sup_Feci()
                        fillPax()
                        fillall()
                        KeyMsg.Text = ""
                        lblAgent.Text = ""
                        lblRes.Text = ""
                        ' Removes the third transfer entry from each list, so each list must hold
                        ' at least three items here.
                        lstAt.Items.RemoveAt(2)
                        lstDt.Items.RemoveAt(2)
                        lstDt.Text = ""
                        lstAt.Text = ""
                        OptO.Checked = True
                        txtGroupName.Visible = False
                        lblGN.Visible = False
                        cmdOK.Enabled = True
                        cboStatus.Text = "Confirm"
                        cboToStatus.Text = "Confirm"
                        cboResortStatus.Text = "Confirm"

                        UgpaxDetails.DisplayLayout.Bands(0).Columns(10).Hidden = True
                        Me.Enabled = True
                        txtTORefNo.Focus()

                    Else

                        ' Declining closes the form and moves focus to the grid's New button.
                        ' keyprv is cleared on every closing path.
                        Me.Enabled = True
                        keyprv = False
                        Me.Close()
                        objfrmreservationgrid.cmdnew.Focus()
                    End If
                Else
                    Me.Enabled = True
                    keyprv = False
                    Me.Close()
                    objfrmreservationgrid.cmdnew.Focus()

                End If

            Else

                objfrmreservationgrid.ugMasterGrid.Rows(intGridIndex).Selected = True
                Me.Enabled = True
                keyprv = False
                Me.Close()
            End If
            ' Runs after every path that reaches here, including after Me.Close. The reservation
            ' grid is filled again from popSqL and row intGridIndex is selected.
            objfrmreservationgrid.ReservationGridPopulate(popSqL)
            objfrmreservationgrid.ugMasterGrid.Rows(intGridIndex).Selected = True


        Catch ex As Exception
            ' Exceptions outside the transaction block, mostly from validation lookups or grid
            ' reads, end here. Nothing has been written at that point, so only the form state is
            ' restored.
            FiesMsgBox.Show(ex.Message)
            Me.Enabled = True
            Me.Cursor = System.Windows.Forms.Cursors.Default
        End Try


    End Sub
End Class
