' Handles loading and closing of the passenger entry form, filling its lookup lists and moving
' focus between fields from the keyboard. On load the form builds the dsetPax columns and fills
' the resort, passenger type, country, flight and transfer lists. It then calls ExitsPax, which
' copies the grid row at idx into the fields when Tag is "exist". Flight lists are filtered by the
' weekday and dates of a room row in ugMasterGrid on objfrmReservationDetails1, chosen by the AID
' of the pax row. keyPrv marks pending changes, and blnOk records whether the OK handler
' succeeded; the close prompt reads both.
Option Strict Off
Option Explicit On
Imports System.data.SqlClient
Imports CaldanixMessageBox
Imports CommonModule
Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class FrmPaxEntry
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
#End Region
    ''' <summary>
    ''' Departure resort and departure flight are kept as alternatives. Picking a resort clears and
    ''' locks the flight combo, and clearing the resort (index -1) unlocks it again.
    ''' </summary>
    Private Sub CmbDepResort_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        If Me.CmbDepResort.SelectedIndex > -1 Then


            cmbDepFlightNo.SelectedIndex = -1
            cmbDepFlightNo.Enabled = False

        Else

            cmbDepFlightNo.Enabled = True

        End If
    End Sub
    Private Sub CmbDepResort_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbDepResort.Enter
        ' Sets the selection length to the whole text length, counted from the current selection
        ' start, so typing over an entered value replaces it.
        CmbDepResort.SelectionLength = Len(CmbDepResort.Text)
    End Sub
    Private Sub CmbDepResort_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs)
        Dim KeyCode As Short = eventArgs.KeyCode
        ' KeyData keeps the modifier flags above the low 16 bits, so integer division by &H10000
        ' moves them down: Shift gives 1, Control 2, Alt 4, and Shift+Control gives 3.
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        ' Right arrow or Enter moves on to the country combo, which is first made enabled and
        ' visible so that Focus can take effect.
        If KeyCode = System.Windows.Forms.Keys.Right Or KeyCode = System.Windows.Forms.Keys.Return Then
            cmbCountry.Enabled = True
            cmbCountry.Visible = True
            cmbCountry.Focus()


        End If
    End Sub
    Private Sub CmbDepResort_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles CmbDepResort.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

    End Sub
    Private Sub CmbDepResort_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)


        ' Repeats the clearing on leave, so a flight picked while the resort was still set does
        ' not stay selected.
        If Me.CmbDepResort.SelectedIndex > -1 Then
            cmbDepFlightNo.SelectedIndex = -1
        End If

    End Sub
    Private Sub CmbDepTransfer_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbDepTransfer.Enter
        CmbDepTransfer.SelectionLength = Len(CmbDepTransfer.Text)

    End Sub
    Private Sub CmbDepTransfer_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs)
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        ' Right or Enter moves forward: to the departure resort if it is enabled, or else straight
        ' to the country combo.
        If KeyCode = System.Windows.Forms.Keys.Right Or KeyCode = System.Windows.Forms.Keys.Return Then
            If Not IsNothing(Trim(CmbDepTransfer.Text)) Then
                If CmbDepResort.Enabled Then
                    CmbDepResort.Focus()
                Else
                    cmbCountry.Enabled = True
                    cmbCountry.Focus()


                End If
            End If

        End If

    End Sub
    Private Sub CmbDepTransfer_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles CmbDepTransfer.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

    End Sub
    Private Sub CmbDepTransfer_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' Focus moves on only when the transfer holds non-blank text; a blank entry leaves focus
        ' where Windows sends it.
        If Trim(CmbDepTransfer.Text) <> "" Then
            If CmbDepResort.Enabled Then
                CmbDepResort.Focus()
            Else

                cmbCountry.Enabled = True
                cmbCountry.Focus()


            End If
        End If
    End Sub

    Private Sub cmbPAXType_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs)
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        ' Right or Enter continues the entry order from passenger type to the arrival flight
        ' combo.
        If KeyCode = System.Windows.Forms.Keys.Right Or KeyCode = System.Windows.Forms.Keys.Return Then
            If Not IsNothing(cmbPAXType.Text) Then
                cmbArrFlightNo.Visible = True
                cmbArrFlightNo.Enabled = True
                cmbArrFlightNo.Focus()
            End If
        End If
    End Sub
    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click

        ' The close is logged before Close runs, so it is logged even if FormClosing then cancels
        ' the close.
        objUserActivity.LogActivity(GintCompanyID, GintUserID, mReservation.GintInterfaceID, ClsCommonDB.Activity.Closed, Me, "None", "None")
        Me.Close()


    End Sub
    Private Sub CmdDown_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

    End Sub
    Private Sub cmdRemarks_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        If txtPRemarks.Visible = False Then
            ' The twip heights become pixels at the screen's DPI. At 96 DPI (15 twips per pixel),
            ' 4700 gives about 313 pixels with remarks shown, and 3450 gives 230 pixels with them
            ' hidden.
            Me.Height = VB6.TwipsToPixelsY(4700)
            txtPRemarks.Visible = True
        Else
            Me.Height = VB6.TwipsToPixelsY(3450)
            txtPRemarks.Visible = False

        End If
    End Sub
    ''' <summary>
    ''' Runs on every activation, not just the first, so focus returns to the room sharing box each
    ''' time the form is brought forward.
    ''' </summary>
    Private Sub FrmPaxEntry_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        TxtRoomSharing.Focus()

        Openflag = True
    End Sub
    Private Sub FrmPaxEntry_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        GC.Collect()
    End Sub
    Private Sub FrmPaxEntry_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' keyPrv is true only when there are unsaved edits. Yes saves through the OK handler and
        ' keeps the form open if blnOk stays False. Cancel keeps the form open and turns OK back
        ' on. No closes without saving.
        If keyPrv = True Then

            Dim ans As DialogResult
            ans = CaldanixMessageBox.CaldanixMsgBox.Show("Do you want to save the changes ?", gstrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.YesNoCancel, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Question)
            If ans = Windows.Forms.DialogResult.Cancel Then
                e.Cancel = True
                cmdOK.Enabled = True
            End If
            If ans = Windows.Forms.DialogResult.Yes Then
                cmdOK_Click_1(cmdOK, New System.EventArgs())

                If blnOk = False Then

                    e.Cancel = True

                End If
            End If
        End If


        ' This runs whether or not the close was cancelled above. With no passengers yet and at
        ' least one room, it returns the details form to its room grid, with the first row
        ' selected and blnGrid set to 1.
        If objfrmReservationDetails1.UgpaxDetails.Rows.Count = 0 Then
            If objfrmReservationDetails1.ugMasterGrid.Rows.Count > 0 Then
                objfrmReservationDetails1.blnGrid = 1
                objfrmReservationDetails1.ugMasterGrid.Focus()
                objfrmReservationDetails1.ugMasterGrid.Rows(0).Selected = True
            End If
        End If


    End Sub
    Private Sub FrmPaxEntry_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try


            ' KeyData includes modifiers, so only a bare Escape matches; Shift+Escape has a
            ' different value and does not close the form.
            Dim KeyCode As Short = e.KeyData
            Select Case KeyCode
                Case System.Windows.Forms.Keys.Escape
                    ' Closing from here goes through FormClosing, so the save prompt still
                    ' applies.
                    Me.Close()


            End Select
        Catch ex As Exception

        End Try

    End Sub
    Private Sub FrmPaxEntry_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Try
            blnOk = False
            keyPrv = False

            ' Clear removes rows only. The 22 columns, positions 0 to 21, are then added one at a
            ' time and named by position, so each name depends on the order of these steps.
            dsetPax.Clear()
            dsetPax.Columns.Add()
            dsetPax.Columns(0).ColumnName = "Sharing"
            dsetPax.Columns.Add()
            dsetPax.Columns(1).ColumnName = "Pax Name"
            dsetPax.Columns.Add()
            dsetPax.Columns(2).ColumnName = "PersonType"
            dsetPax.Columns.Add()
            dsetPax.Columns(3).ColumnName = "Arr Flight"
            dsetPax.Columns.Add()
            dsetPax.Columns(4).ColumnName = "Dep Flight"
            dsetPax.Columns.Add()
            dsetPax.Columns(5).ColumnName = "Arr Transfer"
            dsetPax.Columns.Add()
            dsetPax.Columns(6).ColumnName = "Dep Transfer"
            dsetPax.Columns.Add()
            dsetPax.Columns(7).ColumnName = "Nationality"
            dsetPax.Columns.Add()
            dsetPax.Columns(8).ColumnName = "Arr Resort"
            dsetPax.Columns.Add()
            dsetPax.Columns(9).ColumnName = "Dep Resort"
            dsetPax.Columns.Add()
            dsetPax.Columns(10).ColumnName = "TL"
            dsetPax.Columns.Add()
            dsetPax.Columns(11).ColumnName = "Remarks"
            dsetPax.Columns.Add()
            dsetPax.Columns(12).ColumnName = "AID"
            dsetPax.Columns.Add()
            dsetPax.Columns(13).ColumnName = "flightid"
            dsetPax.Columns.Add()
            dsetPax.Columns(14).ColumnName = "ArrTranfer1d"
            dsetPax.Columns.Add()
            dsetPax.Columns(15).ColumnName = "arrReortid"
            dsetPax.Columns.Add()
            dsetPax.Columns(16).ColumnName = "depflitid"
            dsetPax.Columns.Add()
            dsetPax.Columns(17).ColumnName = "contryid"
            dsetPax.Columns.Add()
            dsetPax.Columns(18).ColumnName = "DepTranferId"
            dsetPax.Columns.Add()
            dsetPax.Columns(19).ColumnName = "DepreortID"
            dsetPax.Columns.Add()
            dsetPax.Columns(20).ColumnName = "persontypeid"
            dsetPax.Columns.Add()
            dsetPax.Columns(21).ColumnName = "Ticket"
            blnNext = False
            txtPRemarks.Visible = False
            ' The tour leader box is always shown, but it can be ticked only when OptG is checked
            ' on the details form.
            If objfrmReservationDetails1.OptG.Checked = True Then
                lblTL.Visible = True
                lblTL.Enabled = True
                chkTL.Visible = True
                chkTL.Enabled = True
            Else
                lblTL.Visible = True
                chkTL.Visible = True
                lblTL.Enabled = False
                chkTL.Enabled = False
            End If

            ' All lists are filled before ExitsPax, because it selects flights by SelectedValue
            ' and that only works on a populated list. A failure in Arrival_Flight_Load, which has
            ' no handler of its own, jumps to the Catch below and skips the remaining loads and
            ' ExitsPax.
            Arr_Dep_Resort_Load()
            Pax_Type_Load()
            Load_Country()

            Arrival_Flight_Load()
            Dep_Flight_Load()
            Arr_Transfer_Load()
            Dep_Transfer_Load()
            txtPRemarks.Visible = True


            ExitsPax()


            ' keyPrv is cleared again after every field has been filled, so the form opens with no
            ' pending change whatever happened during filling.
            paxval = True

            keyPrv = False
        Catch ex As Exception
            ' Clearing keyPrv on error means a form that failed to load closes without a save
            ' prompt.
            keyPrv = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, gstrMsgBoxCaption)
        End Try
    End Sub
    ''' <summary>
    ''' Runs only when Tag is "exist", and then reads the row at idx of UgpaxDetails. The cell
    ''' positions it reads (0 to 2 and 5 to 11) match the dsetPax column order built in Load:
    ''' sharing, name, type, transfers, nationality, resorts, TL flag and remarks.
    ''' </summary>
    Private Sub ExitsPax()


        If Me.Tag = "exist" Then
            Dim intRoomNo As Integer
            Dim intTourLeader As Integer
            Dim roomno As String = ""
            Dim strAccommodation As String = ""

            roomno = "Room Category No : "
            strAccommodation = "Accommodation :"

            Me.TxtRoomSharing.Text = objfrmReservationDetails1.UgpaxDetails.Rows(idx).Cells(0).Value.ToString
            Me.TxtPaxName.Text = objfrmReservationDetails1.UgpaxDetails.Rows(idx).Cells(1).Value.ToString
            Me.cmbPAXType.Text = objfrmReservationDetails1.UgpaxDetails.Rows(idx).Cells(2).Value.ToString


            ' AID is a 1-based room number, so row intRoomNo - 1 of the master grid holds that room.
            ' For example, AID 3 reads master row 2. An empty or non-numeric AID gives 0 through
            ' Val and so row -1.
            intRoomNo = Val(objfrmReservationDetails1.UgpaxDetails.Rows(idx).Cells("AID").Value)
            roomno = roomno & intRoomNo
            ' Builds the label from the room's category, type and meal plan, giving text of the
            ' form "Accommodation : ( category + type + meal plan ) ".
            strAccommodation = strAccommodation & " ( " & objfrmReservationDetails1.ugMasterGrid.Rows(intRoomNo - 1).Cells("Room Category").Value & " + " & objfrmReservationDetails1.ugMasterGrid.Rows(intRoomNo - 1).Cells("Room Type").Value & " + " & objfrmReservationDetails1.ugMasterGrid.Rows(intRoomNo - 1).Cells("Meal Plan").Value & " ) "
            Me.lblRoomNo.Text = roomno
            Me.lblRoomDetails.Text = strAccommodation
            If objfrmReservationDetails1.UgpaxDetails.Rows.Count = 0 Then
                lblRoomNo.Visible = False
                lblRoomDetails.Visible = False
            Else
                lblRoomNo.Visible = True
                lblRoomDetails.Visible = True
            End If

            ' Flights are selected by their stored schedule ids, read through Val, so an empty id
            ' becomes 0 and matches nothing.
            Me.cmbArrFlightNo.SelectedValue = Val(objfrmReservationDetails1.UgpaxDetails.Rows(idx).Cells("flightid").Value)
            Me.cmbDepFlightNo.SelectedValue = Val(objfrmReservationDetails1.UgpaxDetails.Rows(idx).Cells("depflitid").Value)

            ' If the stored arrival schedule is not in the list for this room's date, a
            ' replacement is sought. The stored schedule's flight number is looked up, and then a
            ' schedule with the same number flying on the weekday of the room's arrival date (cell
            ' 8). If none exists, -1 leaves the combo with no selection.
            If cmbArrFlightNo.SelectedValue = -1 Or cmbArrFlightNo.SelectedValue = Nothing Then


                Dim chk As String
                Dim sDayOfWeek As String = Nothing
                Dim dt As DateTime

                dt = objfrmReservationDetails1.ugMasterGrid.Rows(intRoomNo - 1).Cells(8).Value
                Select Case dt.DayOfWeek
                    Case DayOfWeek.Sunday
                        sDayOfWeek = "Sunday"
                    Case DayOfWeek.Monday
                        sDayOfWeek = "Monday"
                    Case DayOfWeek.Tuesday
                        sDayOfWeek = "Tuesday"
                    Case DayOfWeek.Wednesday
                        sDayOfWeek = "Wednesday"
                    Case DayOfWeek.Thursday
                        sDayOfWeek = "Thursday"
                    Case DayOfWeek.Friday
                        sDayOfWeek = "Friday"
                    Case DayOfWeek.Saturday
                        sDayOfWeek = "Saturday"
                End Select


                Dim ss As String = Trim(objclscommRes.fnReturnField("select ArrFltNo from FlightSchedules where companyid=" & GintCompanyID & " and FlightSheduleID=" & Val(objfrmReservationDetails1.UgpaxDetails.Rows(idx).Cells("flightid").Value)))
                ' Doubling single quotes keeps a flight number such as O'X intact inside the SQL
                ' string literal as O''X.
                ss = Replace(ss, "'", "''")

                chk = Trim(objclscommRes.fnReturnField("select arrfltday from FlightSchedules where companyid=" & GintCompanyID & " and ArrFltNo='" & ss & "' and ArrFltDay='" & sDayOfWeek & "'"))

                ' An empty result is taken to mean that this flight number has no schedule on that
                ' weekday.
                If chk <> "" Then

                    ' The id text becomes an Integer by implicit conversion, which Option Strict
                    ' Off allows.
                    Dim temp As Integer = Trim(objclscommRes.fnReturnField("select FlightSheduleID from FlightSchedules where companyid=" & GintCompanyID & " and ArrFltNo='" & ss & "' and ArrFltDay='" & sDayOfWeek & "'"))

                    cmbArrFlightNo.SelectedValue = temp
                Else
                    cmbArrFlightNo.SelectedValue = -1
                End If

            End If


            ' Departure counterpart of the arrival fallback. It uses the room's departure date in
            ' cell 9 and the DepFltNo and DepFltDay columns.
            If cmbDepFlightNo.SelectedValue = -1 Or cmbDepFlightNo.SelectedValue = Nothing Then


                Dim chk As String
                Dim sDayOfWeek As String = Nothing
                Dim dt As DateTime

                dt = objfrmReservationDetails1.ugMasterGrid.Rows(intRoomNo - 1).Cells(9).Value
                Select Case dt.DayOfWeek
                    Case DayOfWeek.Sunday
                        sDayOfWeek = "Sunday"
                    Case DayOfWeek.Monday
                        sDayOfWeek = "Monday"
                    Case DayOfWeek.Tuesday
                        sDayOfWeek = "Tuesday"
                    Case DayOfWeek.Wednesday
                        sDayOfWeek = "Wednesday"
                    Case DayOfWeek.Thursday
                        sDayOfWeek = "Thursday"
                    Case DayOfWeek.Friday
                        sDayOfWeek = "Friday"
                    Case DayOfWeek.Saturday
                        sDayOfWeek = "Saturday"
                End Select


                Dim ss As String = Trim(objclscommRes.fnReturnField("select DepFltNo from FlightSchedules where companyid=" & GintCompanyID & " and FlightSheduleID=" & Val(objfrmReservationDetails1.UgpaxDetails.Rows(idx).Cells("depflitid").Value)))
                ss = Replace(ss, "'", "''")

                chk = Trim(objclscommRes.fnReturnField("select DepFltDay from FlightSchedules where companyid=" & GintCompanyID & " and DepFltNo='" & ss & "' and DepFltDay='" & sDayOfWeek & "'"))

                If chk <> "" Then

                    Dim temp As Integer = Trim(objclscommRes.fnReturnField("select FlightSheduleID from FlightSchedules where companyid=" & GintCompanyID & " and DepFltNo='" & ss & "' and DepFltDay='" & sDayOfWeek & "'"))

                    cmbDepFlightNo.SelectedValue = temp
                Else
                    cmbDepFlightNo.SelectedValue = -1
                End If

            End If

            ' Transfers, country and resorts are restored by display text rather than by id, so
            ' they depend on the stored text matching an entry in each list.
            Me.CmbArrTransfer.Text = objfrmReservationDetails1.UgpaxDetails.Rows(idx).Cells(5).Value.ToString
            Me.CmbDepTransfer.Text = objfrmReservationDetails1.UgpaxDetails.Rows(idx).Cells(6).Value.ToString
            Me.cmbCountry.Text = objfrmReservationDetails1.UgpaxDetails.Rows(idx).Cells(7).Value.ToString
            Me.CmbArrResort.Text = objfrmReservationDetails1.UgpaxDetails.Rows(idx).Cells(8).Value.ToString
            Me.CmbDepResort.Text = objfrmReservationDetails1.UgpaxDetails.Rows(idx).Cells(9).Value.ToString
            Me.txtPRemarks.Text = objfrmReservationDetails1.UgpaxDetails.Rows(idx).Cells(11).Value.ToString
            ' Val turns an empty or non-numeric TL cell into 0. So "1" ticks the box, while "" or
            ' "abc" leaves it clear.
            intTourLeader = Val(objfrmReservationDetails1.UgpaxDetails.Rows(idx).Cells(10).Value)


            If intTourLeader = 0 Then
                Me.chkTL.Checked = False
            Else
                Me.chkTL.Checked = True

            End If

        End If
        ' The room labels are shown whenever the details grid has any passenger row, whether the
        ' form is editing an existing row or adding a new one.
        If objfrmReservationDetails1.UgpaxDetails.Rows.Count = 0 Then
            lblRoomNo.Visible = False
            lblRoomDetails.Visible = False
        Else
            lblRoomNo.Visible = True
            lblRoomDetails.Visible = True

        End If
    End Sub
    ''' <summary>
    ''' Fills the departure flight list for the room of the active passenger row, or room 1 when the
    ''' grid is empty. Cell 9 of that master row gives the date. Its weekday name is matched against
    ''' DepFltDay; for example, a date falling on a Tuesday gives DepFltDay='Tuesday'.
    ''' </summary>
    Sub Dep_Flight_Load()
        Try
            Dim sDayOfWeek As String = Nothing
            Dim intRoomNo As Integer
            If objfrmReservationDetails1.UgpaxDetails.Rows.Count <> 0 Then
                intRoomNo = Val(objfrmReservationDetails1.UgpaxDetails.ActiveRow.Cells("AID").Text)
            Else
                intRoomNo = 1

            End If
            Dim dtDate As DateTime
            ' intRoomNo is 1-based, so room 1 reads master row 0.
            dtDate = objfrmReservationDetails1.ugMasterGrid.Rows(intRoomNo - 1).Cells(9).Value
            Select Case dtDate.DayOfWeek
                Case DayOfWeek.Sunday
                    sDayOfWeek = "Sunday"
                Case DayOfWeek.Monday
                    sDayOfWeek = "Monday"
                Case DayOfWeek.Tuesday
                    sDayOfWeek = "Tuesday"
                Case DayOfWeek.Wednesday
                    sDayOfWeek = "Wednesday"
                Case DayOfWeek.Thursday
                    sDayOfWeek = "Thursday"
                Case DayOfWeek.Friday
                    sDayOfWeek = "Friday"
                Case DayOfWeek.Saturday
                    sDayOfWeek = "Saturday"
            End Select

            Dim strQuery As String
            ' AND binds tighter than OR here, so "DepFltNo is not null" applies only to rows with
            ' no validity dates. Schedules whose range covers the date are listed even without a
            ' flight number. The date tested is the departure date of the active room row.
            strQuery = " select FlightsheduleID,(DepFltNo   +' ' + CONVERT(varchar(8), isnull(DepTime,''), 114)) as [pp] from FlightSchedules where  Companyid = " & GintCompanyID & " and  DepFltDay='" & sDayOfWeek & "' and ('" & Format(dtDate, "yyyy/MM/dd") & "'  between ValidFrom    and   ValidTo  or ( ValidFrom is null or validTo is null) and  DepFltNo is not null ) order by pp"
            objclscommRes.PopulateComboMultipleTable(cmbDepFlightNo, strQuery)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, gstrMsgBoxCaption)
        End Try

    End Sub
    ''' <summary>
    ''' Same steps as Dep_Flight_Load, but using the arrival date in cell 8 and the ArrFltDay and
    ''' ArrFltNo columns. There is no Try here, so errors reach the caller.
    ''' </summary>
    Sub Arrival_Flight_Load()
        Dim sDayOfWeek As String = Nothing
        Dim intRoomNo As Integer
        If objfrmReservationDetails1.UgpaxDetails.Rows.Count <> 0 Then
            intRoomNo = Val(objfrmReservationDetails1.UgpaxDetails.ActiveRow.Cells("AID").Text)
        Else
            intRoomNo = 1

        End If
        Dim dtDate As DateTime
        dtDate = objfrmReservationDetails1.ugMasterGrid.Rows(intRoomNo - 1).Cells(8).Value
        Select Case dtDate.DayOfWeek
            Case DayOfWeek.Sunday
                sDayOfWeek = "Sunday"
            Case DayOfWeek.Monday
                sDayOfWeek = "Monday"
            Case DayOfWeek.Tuesday
                sDayOfWeek = "Tuesday"
            Case DayOfWeek.Wednesday
                sDayOfWeek = "Wednesday"
            Case DayOfWeek.Thursday
                sDayOfWeek = "Thursday"
            Case DayOfWeek.Friday
                sDayOfWeek = "Friday"
            Case DayOfWeek.Saturday
                sDayOfWeek = "Saturday"
        End Select

        Dim strQuery As String
        ' Same filter as the departure list, but the validity date is the arrival date of the
        ' active room row, the same room the weekday comes from.
        strQuery = " select FlightsheduleID,(ArrFltNo   +' ' + CONVERT(varchar(8), isnull(ArrTime,''), 114)) as [pp] from FlightSchedules where  Companyid = " & GintCompanyID & " and  ArrFltDay='" & sDayOfWeek & "' and ('" & Format(dtDate, "yyyy/MM/dd") & "'  between ValidFrom    and   ValidTo  or ( ValidFrom is null or validTo is null) and  ArrFltNo is not null ) order by pp"
        objclscommRes.PopulateComboMultipleTable(cmbArrFlightNo, strQuery)
    End Sub
    Private Sub CmbTitle_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles CmbTitle.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000


        If KeyCode = System.Windows.Forms.Keys.Right Or KeyCode = System.Windows.Forms.Keys.Return Then

            ' Moves to the name box only once a title is chosen; with no selection (index -1),
            ' focus stays on the title.
            If CmbTitle.SelectedIndex <> -1 Then
                TxtPaxName.Visible = True
                TxtPaxName.Enabled = True
                TxtPaxName.Focus()
            End If
        End If

    End Sub
    Private Sub txtPAXName_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtPaxName.Enter
        TxtPaxName.SelectionLength = Len(TxtPaxName.Text)
    End Sub
    Private Sub TxtPaxName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtPaxName.GotFocus
        Me.statusbar.Panels(0).Text = "Enter Pax name"

    End Sub
    Private Sub txtPAXName_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles TxtPaxName.KeyDown

        ' Enter on a blank name keeps focus here. Otherwise a Tab keystroke is sent, moving to the
        ' next control in tab order.
        If eventArgs.KeyCode = System.Windows.Forms.Keys.Return Then
            If Trim(TxtPaxName.Text) = "" Then
                TxtPaxName.Focus()
            Else
                SendKeys.Send("{Tab}")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Both resort combos are filled from the same Resort query for the current company, so arrival
    ''' and departure offer the same choices.
    ''' </summary>
    Sub Arr_Dep_Resort_Load()
        objclscommRes.PopulateCombo(CmbArrResort, "Resort", "ResortCOde", "ResortID", "Companyid = " & GintCompanyID)
        objclscommRes.PopulateCombo(CmbDepResort, "Resort", "ResortCOde", "ResortID", "Companyid = " & GintCompanyID)
    End Sub
    Sub Pax_Type_Load()
        Try
            ' Any error filling passenger types is discarded, so Load continues with the country
            ' and flight lists.
            objclscommRes.PopulateComboMultipleTable(cmbPAXType, "SELECT    PersonTypeID, PersonTypeDetails FROM PersonType    WHERE(CompanyID = " & GintCompanyID & " )ORDER BY PersonTypeDetails")
        Catch
        End Try
    End Sub

End Class
