' Drives the keyboard and focus flow of a passenger entry form, fills its arrival and departure
' flight lists, and steps through the passengers in the reservation grid of the parent details
' form. Arrival and departure each pair a flight list with a resort box: choosing or typing in one
' clears and disables the other, and emptying it unlocks its partner again. Enter or Right arrow
' moves focus along a chain that runs from the arrival transfer box, through the flights, resorts
' and nationality, to the remarks box and the OK button. Each box writes a hint into the first
' status bar panel when it gets focus and blanks it when focus leaves. Previous and Next change
' the shared index idx, rebuild both flight lists for the passenger at that row and reselect that
' row in the parent's pax grid. Typing a name, while paxval is set, searches earlier bookings and
' binds the matches to UgPax.
Imports Infragistics.Win.UltraWinGrid
Imports System.Windows.forms
Imports Infragistics.Win
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports.Engine
Partial Friend Class FrmPaxEntry
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Set to True by txtPRemarks_KeyPress whenever a key is typed in the remarks box; no code in
    ''' this file sets it back to False.
    ''' </summary>
    Private keyPrvRemarks As Boolean

    ''' <summary>
    ''' Unselects every row of the parent's pax grid, so that the navigation buttons can then mark
    ''' only the row at idx as selected.
    ''' </summary>
    Private Sub Clear_Selection()
        Dim objrow As Integer
        For objrow = 0 To objfrmReservationDetails1.UgpaxDetails.Rows.Count - 1
            objfrmReservationDetails1.UgpaxDetails.Rows(objrow).Selected = False
        Next
    End Sub

    ''' <summary>
    ''' Blanks the first status bar panel, as the other Leave handlers here do, so that a field's
    ''' hint does not stay visible after focus moves on.
    ''' </summary>
    Private Sub TxtRoomSharing_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtRoomSharing.Leave
        statusbar.Panels(0).Text = ""
    End Sub

    Private Sub TxtRoomSharing_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtRoomSharing.TextChanged

    End Sub

    ''' <summary>
    ''' An empty arrival flight box frees the arrival resort box again, undoing the lock that
    ''' CmbArrTransfer_SelectedIndexChanged places while a flight holds a value.
    ''' </summary>
    Private Sub cmbArrFlightNo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbArrFlightNo.LostFocus
        If cmbArrFlightNo.Text = "" Then
            CmbArrResort.Enabled = True
        End If
    End Sub

    Private Sub CmbArrResort_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbArrResort.GotFocus


        statusbar.Panels(0).Text = "Arrival Resort"

    End Sub

    ''' <summary>
    ''' Enter skips past the arrival flight list: focus goes to the departure flight list when that
    ''' list is enabled, and otherwise to the departure transfer box.
    ''' </summary>
    Private Sub CmbArrResort_KeyDown1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbArrResort.KeyDown

        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True ' Enter's key press would drop the pick in the list under Mono.
            If cmbDepFlightNo.Enabled = True Then
                cmbDepFlightNo.Focus()
            Else
                CmbDepTransfer.Focus()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Each non-empty KeyPress handler in this file routes the typed character through this same
    ''' NoSingleQuotesValidation call.
    ''' </summary>
    Private Sub CmbArrResort_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CmbArrResort.KeyPress
        obclscommGen.NoSingleQuotesValidation(e, Nothing)
    End Sub

    ''' <summary>
    ''' Leaving with a resort chosen clears any arrival flight selection again, which re-applies the
    ''' rule that a chosen resort empties the flight list.
    ''' </summary>
    Private Sub CmbArrResort_Leave1(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbArrResort.Leave
        statusbar.Panels(0).Text = ""

        If CmbArrResort.SelectedIndex > -1 Then
            cmbArrFlightNo.SelectedIndex = -1
        End If
    End Sub

    ''' <summary>
    ''' Keeps the resort and the arrival flight exclusive: a chosen resort empties and disables the
    ''' flight list, and having no resort selected enables it.
    ''' </summary>
    Private Sub CmbArrResort_SelectedIndexChanged_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbArrResort.SelectedIndexChanged
        If CmbArrResort.SelectedIndex > -1 Then
            Me.cmbArrFlightNo.SelectedIndex = -1
            Me.cmbArrFlightNo.Enabled = False
        Else
            Me.cmbArrFlightNo.Enabled = True
        End If
        ' A flight value other than -1 turns the flight list back on after the branch above has
        ' run.
        If Me.cmbArrFlightNo.SelectedValue <> -1 Then
            Me.cmbArrFlightNo.Enabled = True
        End If

        ' This check runs last and so decides the result: with no flight text and some resort
        ' text, the flight list ends up disabled whatever the lines above set. For example,
        ' picking a resort clears the flight to "", so the list stays locked.
        If (Me.cmbArrFlightNo.Text = Nothing Or Me.cmbArrFlightNo.Text = "") AndAlso Me.CmbArrResort.Text <> "" Then
            Me.cmbArrFlightNo.Enabled = False
        End If

    End Sub

    Private Sub CmbArrResort_TextChanged1(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbArrResort.TextChanged
        ' Any resort text, typed or chosen, clears and locks the flight list; an empty box
        ' unlocks it.
        If CmbArrResort.Text <> "" Then
            cmbArrFlightNo.SelectedIndex = -1
            cmbArrFlightNo.Enabled = False
        Else
            cmbArrFlightNo.Enabled = True
        End If
    End Sub

    Private Sub cmbPAXType_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbPAXType.GotFocus
        statusbar.Panels(0).Text = " Enter Person Type"
    End Sub

    ''' <summary>
    ''' On Enter, an empty person type keeps focus here so the field cannot be skipped; otherwise
    ''' SendKeys queues a Tab, which moves focus to the next control in the tab order.
    ''' </summary>
    Private Sub cmbPAXType_KeyDown1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbPAXType.KeyDown

        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True ' Enter's key press would drop the pick in the list under Mono.
            If cmbPAXType.Text = "" Then
                cmbPAXType.Focus()
            Else
                SendKeys.Send("{Tab}")
            End If
        End If
    End Sub

    Private Sub cmbPAXType_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbPAXType.KeyPress
        obclscommGen.NoSingleQuotesValidation(e, Nothing)
    End Sub

    Private Sub cmbPAXType_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbPAXType.Leave
        statusbar.Panels(0).Text = ""
    End Sub

    Private Sub TxtPaxName_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtPaxName.Leave
        statusbar.Panels(0).Text = ""
    End Sub

    ''' <summary>
    ''' Looks up earlier bookings by name prefix, but only while paxval is True. A blank or
    ''' all-space name binds an empty DataTable to UgPax, which clears the shown matches.
    ''' </summary>
    Private Sub TxtPaxName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtPaxName.TextChanged
        If paxval = True Then
            Dim intRowcnt As Integer = 0
            Dim dtr As DataTable
            Dim flag As Boolean = False
            dtr = New DataTable
            ' Trim of a name made only of spaces gives "", and "" compares equal to Nothing in
            ' Visual Basic string comparison, so spaces alone count as blank.
            If Trim(Me.TxtPaxName.Text) = Nothing Then
                Me.UgPax.DataSource = dtr
            Else
                ' Single quotes in the typed name are doubled before the name goes inside the LIKE
                ' literal, so O'Neil becomes 'O''Neil%'. The trailing % makes this a prefix match.
                ' The PaxID subquery keeps only the lowest pax id of each accommodation line,
                ' which gives one row per room.
                Dim strsql As String
                ' For a new reservation (strAction "N"), every non-cancelled reservation of the
                ' company is searched; otherwise the reservation being edited, intReservationid,
                ' is left out so that it cannot match itself.
                If objfrmReservationDetails1.strAction = "N" Then
                    strsql = "select  rh.ReservationNo as [Reservation No] , rpd.PaxName as [Pax Name], rad.ArrDate, rc.RoomCategoryCode as [Room Category] " & _
                    " from Reservationheader rh inner join  ReservationaccomodationDetails rad " & _
                    " on rh.companyid = rad.companyid and rh.ReservationID=rad.ReservationID " & _
                    " inner join ReservationPaxDetails rpd on rad.companyid= rpd.companyid and rad.ReservationID=rpd.ReservationID and rad.ResAccID=rpd.ResAccID" & _
                    " inner join RoomCategory rc on rad.RoomCategoryID=rc.RoomCategoryID and rad.CompanyID=rc.CompanyID " & _
                    " where      rh.companyid=  " & GintCompanyID & " and    rh.CancelledBit=0" & _
                    " and rpd.PaxName like '" & Replace(Me.TxtPaxName.Text, "'", "''") & "%' and rpd.PaxID in (select min(paxid)from ReservationPaxDetails where reservationid=rh.ReservationID and rh.companyid=   " & GintCompanyID & " group by ResAccID) order by rpd.PaxName"
                Else
                    strsql = "select  rh.ReservationNo as [Reservation No] , rpd.PaxName as [Pax Name], rad.ArrDate, rc.RoomCategoryCode as [Room Category] " & _
                    " from Reservationheader rh inner join  ReservationaccomodationDetails rad " & _
                    " on rh.companyid = rad.companyid and rh.ReservationID=rad.ReservationID " & _
                    " inner join ReservationPaxDetails rpd on rad.companyid= rpd.companyid and rad.ReservationID=rpd.ReservationID and rad.ResAccID=rpd.ResAccID" & _
                    " inner join RoomCategory rc on rad.RoomCategoryID=rc.RoomCategoryID and rad.CompanyID=rc.CompanyID " & _
                    " where     rh.ReservationID <> " & objfrmReservationDetails1.intReservationid & " and    rh.companyid=  " & GintCompanyID & _
                    " and   rh.CancelledBit=0 and rpd.PaxName like '" & Replace(Me.TxtPaxName.Text, "'", "''") & "%' and rpd.PaxID in (select min(paxid)from ReservationPaxDetails where reservationid=rh.ReservationID and rh.companyid=   " & GintCompanyID & " group by ResAccID) order by rpd.PaxName"
                End If


                ' fnReturnDataTable runs the query, and its table becomes the grid source,
                ' replacing the earlier matches on each keystroke.
                Me.UgPax.DataSource = objclscommRes.fnReturnDataTable(strsql)
            End If

        End If
    End Sub

    Private Sub cmbCountry_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbCountry.GotFocus
        statusbar.Panels(0).Text = "Select Nationality"
    End Sub

    ''' <summary>
    ''' Enter on an empty nationality keeps focus here; with a value, focus moves to the remarks
    ''' box, the last field before OK.
    ''' </summary>
    Private Sub cmbCountry_KeyDown1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbCountry.KeyDown

        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True ' Enter's key press would drop the pick in the list under Mono.
            If cmbCountry.Text = "" Then
                cmbCountry.Focus()
            Else
                txtPRemarks.Focus()
            End If
        End If

    End Sub

    Private Sub cmbCountry_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbCountry.KeyPress
        obclscommGen.NoSingleQuotesValidation(e, Nothing)
    End Sub

    Private Sub cmbCountry_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbCountry.Leave
        statusbar.Panels(0).Text = ""
    End Sub


    Private Sub CmbDepResort_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbDepResort.GotFocus
        statusbar.Panels(0).Text = "Select Departute Resort"

    End Sub

    ''' <summary>
    ''' In the Keys enumeration, key code 39 is Right arrow and 13 is Enter. Either key makes the
    ''' nationality box enabled and visible before focusing it, since Focus has no effect on a
    ''' disabled or hidden control.
    ''' </summary>
    Private Sub CmbDepResort_KeyDown1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbDepResort.KeyDown
        Dim CmbDepResortcode As Int16
        Dim intShift As Int16

        CmbDepResortcode = e.KeyCode
        intShift = e.KeyData \ &H10000

        If CmbDepResortcode = 39 Or CmbDepResortcode = 13 Then
            e.SuppressKeyPress = (CmbDepResortcode = 13) ' Enter's key press would drop the pick in the list under Mono.
            cmbCountry.Enabled = True
            cmbCountry.Visible = True
            cmbCountry.Focus()
        End If
    End Sub

    Private Sub CmbDepResort_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CmbDepResort.KeyPress

    End Sub

    ''' <summary>
    ''' Leaving with a departure resort chosen clears the departure flight selection, which is the
    ''' departure side of the exclusivity that the arrival boxes keep.
    ''' </summary>
    Private Sub CmbDepResort_Leave1(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbDepResort.Leave
        If CmbDepResort.SelectedIndex > -1 Then
            cmbDepFlightNo.SelectedIndex = -1
        End If
        statusbar.Panels(0).Text = ""
    End Sub

    ''' <summary>
    ''' An empty departure resort box unlocks the departure flight list again.
    ''' </summary>
    Private Sub CmbDepResort_LostFocus1(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbDepResort.LostFocus
        If CmbDepResort.Text = "" Then
            cmbDepFlightNo.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' A chosen departure resort empties and disables the departure flight list; having no resort
    ''' selected enables it.
    ''' </summary>
    Private Sub CmbDepResort_SelectedIndexChanged_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbDepResort.SelectedIndexChanged
        If CmbDepResort.SelectedIndex > -1 Then
            Me.cmbDepFlightNo.SelectedIndex = -1
            Me.cmbDepFlightNo.Enabled = False
        Else
            Me.cmbDepFlightNo.Enabled = True
        End If
    End Sub

    Private Sub CmbDepResort_TextChanged1(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbDepResort.TextChanged
        ' Any resort text locks the departure flight list; with the box empty, the departure
        ' flight list is enabled again.
        If CmbDepResort.Text <> "" Then
            cmbDepFlightNo.SelectedIndex = -1
            cmbDepFlightNo.Enabled = False
        Else
            cmbDepFlightNo.Enabled = True
        End If
    End Sub

    Private Sub CmbDepTransfer_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbDepTransfer.GotFocus
        statusbar.Panels(0).Text = "Select Departure Transfer"
    End Sub

    ''' <summary>
    ''' Right arrow or Enter routes focus to the departure resort when it is enabled. Otherwise
    ''' focus goes straight to nationality, and that box is enabled first so that Focus can succeed.
    ''' </summary>
    Private Sub CmbDepTransfer_KeyDown1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbDepTransfer.KeyDown
        Dim CmbDepTransferCode As Int16
        Dim intShift As Int16


        CmbDepTransferCode = e.KeyCode
        intShift = e.KeyData \ &H10000
        If CmbDepTransferCode = 39 Or CmbDepTransferCode = 13 Then
            e.SuppressKeyPress = (CmbDepTransferCode = 13) ' Enter's key press would drop the pick in the list under Mono.
            If IsNothing(Trim(CmbDepTransfer.Text)) = False Then
                If Me.CmbDepResort.Enabled = True Then
                    Me.CmbDepResort.Focus()
                Else
                    cmbCountry.Enabled = True
                    cmbCountry.Focus()
                End If
            End If
        End If
    End Sub

    Private Sub CmbDepTransfer_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CmbDepTransfer.KeyPress
        obclscommGen.NoSingleQuotesValidation(e, Nothing)
    End Sub

    ''' <summary>
    ''' This handler repeats the key handler's routing, so leaving the box by Tab or by mouse also
    ''' lands focus on the departure resort or the nationality box.
    ''' </summary>
    Private Sub CmbDepTransfer_Leave1(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbDepTransfer.Leave
        If IsNothing(Trim(CmbDepTransfer.Text)) = False Then
            If Me.CmbDepResort.Enabled = True Then
                Me.CmbDepResort.Focus()
            Else
                cmbCountry.Enabled = True
                cmbCountry.Focus()
            End If
        End If
        statusbar.Panels(0).Text = ""

    End Sub

    Private Sub CmbDepTransfer_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbDepTransfer.LostFocus
        statusbar.Panels(0).Text = ""
    End Sub

    Private Sub CmbArrTransfer_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbArrTransfer.GotFocus
        statusbar.Panels(0).Text = "Select Arrival Transfer"
    End Sub

    ''' <summary>
    ''' Right arrow or Enter goes to the arrival resort when it is enabled. When the resort is
    ''' disabled, the departure flight list is enabled and focused instead.
    ''' </summary>
    Private Sub CmbArrTransfer_KeyDown1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbArrTransfer.KeyDown
        Dim CmbArrTransfercode As Int16
        Dim intShift As Int16

        CmbArrTransfercode = e.KeyCode
        intShift = e.KeyData \ &H10000
        If CmbArrTransfercode = 39 Or CmbArrTransfercode = 13 Then
            e.SuppressKeyPress = (CmbArrTransfercode = 13) ' Enter's key press would drop the pick in the list under Mono.
            If IsNothing(Trim(CmbArrTransfer.Text)) = False Then
                If CmbArrResort.Enabled = True Then
                    CmbArrResort.Focus()
                Else
                    cmbDepFlightNo.Enabled = True
                    cmbDepFlightNo.Focus()
                End If
            End If
        End If

    End Sub

    Private Sub CmbArrTransfer_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CmbArrTransfer.KeyPress
        obclscommGen.NoSingleQuotesValidation(e, Nothing)
    End Sub

    ''' <summary>
    ''' As with the departure transfer box, leaving this box by any route repeats the key handler's
    ''' focus routing.
    ''' </summary>
    Private Sub CmbArrTransfer_Leave1(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbArrTransfer.Leave

        statusbar.Panels(0).Text = ""
        If IsNothing(Trim(CmbArrTransfer.Text)) = False Then
            If Me.CmbArrResort.Enabled = True Then
                Me.CmbArrResort.Focus()
            Else
                cmbDepFlightNo.Enabled = True
                cmbDepFlightNo.Focus()
            End If
        End If

    End Sub

    ''' <summary>
    ''' A new transfer choice made while an arrival flight holds a value unlocks the flight list and
    ''' locks the arrival resort, so the flight takes precedence over the resort.
    ''' </summary>
    Private Sub CmbArrTransfer_SelectedIndexChanged_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbArrTransfer.SelectedIndexChanged
        If Me.cmbArrFlightNo.SelectedValue <> Nothing Then
            Me.cmbArrFlightNo.Enabled = True
            Me.CmbArrResort.Enabled = False
        End If

    End Sub

    Private Sub cmbDepFlightNo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDepFlightNo.GotFocus

        statusbar.Panels(0).Text = "Select Departure Flight No "
    End Sub

    ''' <summary>
    ''' Right arrow or Enter locks the departure resort. It then makes the departure transfer box
    ''' visible and enabled and focuses it, the next step in the chain.
    ''' </summary>
    Private Sub cmbDepFlightNo_KeyDown1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbDepFlightNo.KeyDown
        Dim ArrOPcode As Int16
        Dim intShift As Int16

        ArrOPcode = e.KeyCode
        intShift = e.KeyData \ &H10000
        If ArrOPcode = 39 Or ArrOPcode = 13 Then
            e.SuppressKeyPress = (ArrOPcode = 13) ' Enter's key press would drop the pick in the list under Mono.
            If Not IsNothing(Trim(cmbDepFlightNo.Text)) Then
                CmbDepResort.Enabled = False
            End If
            CmbDepTransfer.Visible = True
            CmbDepTransfer.Enabled = True
            CmbDepTransfer.Focus()
        End If
    End Sub

    Private Sub cmbDepFlightNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbDepFlightNo.KeyPress
        obclscommGen.NoSingleQuotesValidation(e, Nothing)
    End Sub

    ''' <summary>
    ''' Leaving with a flight chosen clears the departure resort selection, mirroring
    ''' CmbDepResort_Leave1.
    ''' </summary>
    Private Sub cmbDepFlightNo_Leave1(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDepFlightNo.Leave
        If cmbDepFlightNo.SelectedIndex > -1 Then
            CmbDepResort.SelectedIndex = -1
        End If
        statusbar.Panels(0).Text = ""

    End Sub

    ''' <summary>
    ''' An empty departure flight box unlocks the departure resort again.
    ''' </summary>
    Private Sub cmbDepFlightNo_LostFocus1(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDepFlightNo.LostFocus
        statusbar.Panels(0).Text = ""
        If Me.cmbDepFlightNo.Text = "" Then
            Me.CmbDepResort.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' A chosen departure flight empties and disables the resort box; clearing the flight enables
    ''' the resort box.
    ''' </summary>
    Private Sub cmbDepFlightNo_SelectedIndexChanged_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDepFlightNo.SelectedIndexChanged
        If Me.cmbDepFlightNo.SelectedIndex > -1 Then
            Me.CmbDepResort.SelectedIndex = -1
            Me.CmbDepResort.Enabled = False
        Else
            Me.CmbDepResort.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' SelectedText is only the highlighted part of the edit text, not the whole text. While some
    ''' of it is highlighted, the resort is cleared and locked; when nothing is highlighted, the
    ''' resort is enabled.
    ''' </summary>
    Private Sub cmbDepFlightNo_TextChanged1(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDepFlightNo.TextChanged
        If Me.cmbDepFlightNo.SelectedText <> Nothing Then
            Me.CmbDepResort.SelectedIndex = -1
            Me.CmbDepResort.Enabled = False
        Else
            Me.CmbDepResort.Enabled = True
        End If
    End Sub

    Private Sub txtPRemarks_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        keyPrvRemarks = True
        obclscommGen.NoSingleQuotesValidation(e, Nothing)

    End Sub

    ''' <summary>
    ''' Sets the connection details and session values on clsFlightShedule, with the database name
    ''' taken from the current connection, and then calls showNew. Afterwards both flight lists are
    ''' rebuilt, so schedules added there appear for the passenger at idx.
    ''' </summary>
    Private Sub cmdFlightInsert_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdFlightInsert.Click
        Try


            Dim objFS As New FlightSchedule.clsFlightShedule
            With objFS
                .Server = TDsnServer
                .database = objclscommRes.ConString.Database
                .password = TDsnPassword
                .userid = TDsnlogin
                .dtProcessDate = dtmProductDateR
                .intCompanyID = GintCompanyID
                .intFinancialID = mReservation.GintInterfaceID
                .intUserID = GintUserID
                .strProjectKey = "CALDANIX/VB/PROJ/002"
                .strMsgBoxCaption = "Albatross-2008"
                .intInterfaceId = 1506
            End With
            objFS.showNew()
            Arrival_Flight_Load()
            Dep_Flight_Load()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub chkTL_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkTL.Leave
        statusbar.Panels(0).Text = ""
    End Sub

    Private Sub txtPRemarks_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub txtPRemarks_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPRemarks.GotFocus
        statusbar.Panels(0).Text = "Enter Remarks"
    End Sub

    ''' <summary>
    ''' Tab jumps straight to OK rather than following the tab order.
    ''' </summary>
    Private Sub txtPRemarks_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPRemarks.KeyDown
        If e.KeyCode = Keys.Tab Then
            cmdOK.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enter (character code 13) on an empty remarks box also moves focus to OK; with text present,
    ''' Enter does not move focus here.
    ''' </summary>
    Private Sub txtPRemarks_KeyPress1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPRemarks.KeyPress
        obclscommGen.NoSingleQuotesValidation(e, Nothing)
        If (Asc(e.KeyChar) = 13 And txtPRemarks.Text = "") Then
            cmdOK.Focus()
        End If
    End Sub

    Private Sub txtPRemarks_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPRemarks.Leave
        statusbar.Panels(0).Text = ""
    End Sub

    Private Sub txtPRemarks_TextChanged_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPRemarks.TextChanged

    End Sub

    Private Sub CmbDepTransfer_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbDepTransfer.SelectedIndexChanged

    End Sub

    Private Sub cmbPAXType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPAXType.SelectedIndexChanged

    End Sub

    Private Sub cmbCountry_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCountry.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Any change of the arrival resort's ValueMember sets Openflag to True.
    ''' </summary>
    Private Sub CmbArrResort_ValueMemberChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbArrResort.ValueMemberChanged
        Openflag = True
    End Sub
    ''' <summary>
    ''' Shared change handler for all the entry combos and both text boxes. keyPrv turns True on the
    ''' first selection or text change in any of them, and nothing in this file resets it.
    ''' </summary>
    Private Sub checkKeyPress(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbArrFlightNo.SelectedIndexChanged, _
                                                                                               cmbDepFlightNo.SelectedIndexChanged, _
                                                                                               cmbPAXType.SelectedIndexChanged, _
                                                                                               CmbArrResort.SelectedIndexChanged, _
                                                                                               CmbDepResort.SelectedIndexChanged, _
                                                                                               CmbDepTransfer.SelectedIndexChanged, _
                                                                                               cmbCountry.SelectedIndexChanged, _
                                                                                               CmbArrTransfer.SelectedIndexChanged, _
                                                                                               txtPRemarks.TextChanged, _
                                                                                               TxtPaxName.TextChanged
        keyPrv = True
    End Sub

    ''' <summary>
    ''' Steps one passenger back, and does nothing when the pax grid is empty. idx drops by one but
    ''' is held at 0, so on the first row Previous reloads the same row: idx 0 becomes -1 and then 0
    ''' again.
    ''' </summary>
    Private Sub btnPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrevious.Click
        Try
            If objfrmReservationDetails1.UgpaxDetails.Rows.Count - 1 >= 0 Then
                idx = idx - 1

                If idx = -1 Then
                    idx = 0
                End If

                ' Both flight lists are rebuilt from the new row's dates before ExitsPax and the
                ' parent's ToorLdrClr run. The selection is then reset so that only row idx stays
                ' highlighted.
                ArrFlight(idx)
                DepFlight(idx)
                ExitsPax()
                objfrmReservationDetails1.ToorLdrClr()
                Clear_Selection()
                objfrmReservationDetails1.UgpaxDetails.Rows(idx).Selected = True
                ' Records the move with action code 30; Next uses 31.
                objUserActivity.LogActivity(GintCompanyID, GintUserID, mReservation.GintInterfaceID, 30, Me, "None", "None")
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Fills the arrival flight list with the schedules valid on the arrival date of the passenger
    ''' at introwindex. The row's AID cell is a 1-based position in ugMasterGrid: AID 3 reads master
    ''' row 2, and an empty pax grid falls back to master row 0.
    ''' </summary>
    Public Sub ArrFlight(ByVal introwindex As Integer)
        Dim AddRes As String
        Dim introw As Integer
        If objfrmReservationDetails1.UgpaxDetails.Rows.Count <> 0 Then
            introw = Val(objfrmReservationDetails1.UgpaxDetails.Rows(introwindex).Cells("AID").Text)
        Else
            introw = 1
        End If
        AddRes = Nothing

        Dim Arrdate As String
        ' The English weekday name of cell 8's date must match ArrFltDay, so a date that falls on
        ' a Tuesday offers only flights stored with ArrFltDay 'Tuesday'. The Select Case builds
        ' the name and does not take it from the culture.
        Select Case CDate(objfrmReservationDetails1.ugMasterGrid.Rows(introw - 1).Cells(8).Value).DayOfWeek
            Case DayOfWeek.Sunday
                AddRes = "Sunday"
            Case DayOfWeek.Monday
                AddRes = "Monday"
            Case DayOfWeek.Tuesday
                AddRes = "Tuesday"
            Case DayOfWeek.Wednesday
                AddRes = "Wednesday"
            Case DayOfWeek.Thursday
                AddRes = "Thursday"
            Case DayOfWeek.Friday
                AddRes = "Friday"
            Case DayOfWeek.Saturday
                AddRes = "Saturday"
        End Select


        ' SQL AND binds tighter than OR, so a schedule passes when the date (formatted yyyy/MM/dd)
        ' lies between ValidFrom and ValidTo, or when either bound is null and ArrFltNo is
        ' present. The company and weekday tests apply in both cases. The label appends the time
        ' in CONVERT style 114, cut to 8 characters, so flight AB12 at 14:30 shows as AB12
        ' 14:30:00.
        Arrdate = " select FlightsheduleID,(ArrFltNo   +' ' + CONVERT(varchar(8), isnull(ArrTime,''), 114)) as [pp]" & _
         " from FlightSchedules where  Companyid = " & GintCompanyID & _
         " and " & " ArrFltDay='" & AddRes & "' and ('" & Format(CDate(objfrmReservationDetails1.ugMasterGrid.Rows(introw - 1).Cells(8).Value), "yyyy/MM/dd") & "' " & _
        " between ValidFrom    and   ValidTo  or ( ValidFrom is null or validTo is null) and  ArrFltNo is not null ) order by pp"
        ' The finished query goes to PopulateComboMultipleTable, which fills cmbArrFlightNo from
        ' it.
        objclscommRes.PopulateComboMultipleTable(cmbArrFlightNo, Arrdate)
    End Sub

    ''' <summary>
    ''' Steps one passenger forward, but only while idx is below the last row index: with 3 pax
    ''' rows, idx can reach 2, and at 2 Next does nothing.
    ''' </summary>
    Private Sub btnnext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnnext.Click
        Try
            If objfrmReservationDetails1.UgpaxDetails.Rows.Count - 1 > idx Then
                idx = idx + 1


                ' Unlike Previous, this reloads the departure list before the arrival list; both
                ' calls read the already advanced idx.
                DepFlight(idx)
                ArrFlight(idx)
                ExitsPax()
                objfrmReservationDetails1.ToorLdrClr()
                Clear_Selection()
                objfrmReservationDetails1.UgpaxDetails.Rows(idx).Selected = True

                ' Records the move with action code 31.
                objUserActivity.LogActivity(GintCompanyID, GintUserID, mReservation.GintInterfaceID, 31, Me, "None", "None")
            End If

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Fills the departure flight list the same way, using the departure date in cell 9 and
    ''' DepFltDay. The AID is read from the pax row at idx, and both navigation buttons update idx
    ''' before calling.
    ''' </summary>
    Public Sub DepFlight(ByVal introwindex As Integer)
        Try
            Dim intrwindx As Integer
            Dim Addres As String
            Addres = Nothing

            If objfrmReservationDetails1.UgpaxDetails.Rows.Count <> 0 Then
                intrwindx = Val(objfrmReservationDetails1.UgpaxDetails.Rows(idx).Cells("AID").Value)
            Else
                intrwindx = 1
            End If


            Dim Depdate As String
            ' The departure weekday is read from cell 9 of the guest's master row. The validity
            ' date below is read from the same row.
            Select Case CDate(objfrmReservationDetails1.ugMasterGrid.Rows(intrwindx - 1).Cells(9).Value).DayOfWeek
                Case DayOfWeek.Sunday
                    Addres = "Sunday"
                Case DayOfWeek.Monday
                    Addres = "Monday"
                Case DayOfWeek.Tuesday
                    Addres = "Tuesday"
                Case DayOfWeek.Wednesday
                    Addres = "Wednesday"
                Case DayOfWeek.Thursday
                    Addres = "Thursday"
                Case DayOfWeek.Friday
                    Addres = "Friday"
                Case DayOfWeek.Saturday
                    Addres = "Saturday"

            End Select
            ' Uses the same filter and label as the arrival query, applied to DepFltNo, DepTime
            ' and DepFltDay.
            Depdate = " select FlightsheduleID,(DepFltNo   +' ' + CONVERT(varchar(8), isnull(DepTime,''), 114)) as [pp]" & _
            " from FlightSchedules where  Companyid = " & GintCompanyID & _
            " and " & " DepFltDay='" & Addres & "' and ('" & Format(CDate(objfrmReservationDetails1.ugMasterGrid.Rows(intrwindx - 1).Cells(9).Value), "yyyy/MM/dd") & "' " & _
           " between ValidFrom    and   ValidTo  or ( ValidFrom is null or validTo is null) and  DepFltNo is not null ) order by pp"
            objclscommRes.PopulateComboMultipleTable(cmbDepFlightNo, Depdate)

        Catch ex As Exception
        End Try
    End Sub

End Class
