' Handles the reservation entry form's events: it keeps the item grid's arrival and departure
' dates and the bed-night count in step with the two date pickers, asks about saving when the form
' closes, and opens the occupancy view on F9. A departure-date change is checked first, then
' pushed into the grid rows by Delete_DeleteAccdetails, and then turned into a bed-night count
' that depends on whether a day-use rate is selected. On closing, when keyprv is set, the OK
' handler runs and blnOkClick decides whether the form may close. Several handlers read state from
' objfrmReservationDetails1, mainly its resort combo and master grid. CrateteDataTable fixes the
' column layout of dsetResevation by position.
Imports VB = Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports Occupancy.clsOccupancy
Imports IxdeVia.mReservation

Partial Friend Class FfrmResEntry
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies the picker dates into the grid. It counts the rows whose Dep Date equals the first
    ''' row's, starting at 1 for the first row itself. If every row shares that date, all rows take
    ''' both picker dates; otherwise only the first row's arrival and the last row's departure
    ''' change. Example: three rows leaving on the same day give intCount 3, so all three rows are
    ''' rewritten; departures on three different days give intCount 1, so only the outer dates move.
    ''' </summary>
    Private Sub Delete_DeleteAccdetails()

        Dim indx As Integer
        Dim ColDnSdte As Date
        Dim ndx As Integer
        Dim intCount As Integer

        intCount = 1

        If ugItemDetails.Rows.Count > 0 Then
            ColDnSdte = ugItemDetails.Rows(0).Cells("Dep Date").Value

            For ndx = 1 To ugItemDetails.Rows.Count - 1

                If ugItemDetails.Rows(ndx).Cells("Dep Date").Value = ColDnSdte Then
                    intCount = intCount + 1
                End If

            Next

        End If

        ' An empty grid also lands here, because 0 <= 1, and the loop below then does nothing.
        If ugItemDetails.Rows.Count <= intCount Then

            For indx = 0 To ugItemDetails.Rows.Count - 1
                ugItemDetails.Rows(indx).Cells("Arr Date").Value = DTPArrDate.Value
                ugItemDetails.Rows(indx).Cells("Dep Date").Value = DTPDepDate.Value
            Next

        Else
            ' Middle rows keep their own dates; only the two outer ends follow the pickers.
            ugItemDetails.Rows(0).Cells("Arr Date").Value = DTPArrDate.Value
            ugItemDetails.Rows(ugItemDetails.Rows.Count - 1).Cells("Dep Date").Value = DTPDepDate.Value
        End If


    End Sub

    ''' <summary>
    ''' Deletes rows from the bottom until exactly one remains. The While condition is the integer
    ''' Count - 1, which counts as True while it is nonzero. With three rows it deletes rows 2 and
    ''' 1, then stops when Count - 1 reaches 0.
    ''' </summary>
    Private Sub Delete_DeleteAccdetailsRow()

        Dim intMaxRem As Integer

        intMaxRem = ugItemDetails.Rows.Count - 1

        While ugItemDetails.Rows.Count - 1
            ' False suppresses the grid's delete confirmation, so rows are removed without asking
            ' the user.
            ugItemDetails.Rows(ugItemDetails.Rows.Count - 1).Delete(False)
        End While
    End Sub

    Private Sub DTPDepDate_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        ' A departure earlier than arrival leaves both the grid and the bed-night label unchanged;
        ' equal dates pass the check.
        If DTPDepDate.Value < DTPArrDate.Value Then
            FiesMessageBox.FiesMsgBox.Show("Departure Date should be larger than the Arrival Date", gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.OK, FiesMessageBox.FiesMsgBox.CYIcon.Information)
            Exit Sub
        End If

        ' The grid takes the picker dates only after the check above passes.
        Delete_DeleteAccdetails()

        ' DateDiff by day counts calendar-day boundaries, so an arrival on the 1st and a departure
        ' on the 4th give 3.
        LblBedNights.Text = Val(CStr(DateDiff(DateInterval.Day, DTPArrDate.Value, DTPDepDate.Value)))

        ' A same-day stay gives 0 nights: with a day-use rate selected it stays 0, otherwise it is
        ' counted as 1 night.
        If Val(LblBedNights.Text) = 0 Then
            If cboDayuse.SelectedIndex > -1 Then LblBedNights.Text = 0 Else LblBedNights.Text = 1
        End If
        ' The first row always ends up with the picker departure, even when
        ' Delete_DeleteAccdetails moved only the last row's departure.
        If ugItemDetails.Rows.Count > 0 Then ugItemDetails.Rows(0).Cells("Dep Date").Value = DTPDepDate.Value


    End Sub

    ''' <summary>
    ''' Runs on every activation, so the grid layout settings below are applied again each time the
    ''' form is activated.
    ''' </summary>
    Private Sub FfrmResEntry_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated

        ' When the details form's master grid has no rows yet, off days start at 0 and the cursor
        ' is placed there.
        If objfrmReservationDetails1.ugMasterGrid.Rows.Count = 0 Then
            TxtOffDays.Text = 0
            TxtOffDays.Focus()
        End If

        Dim Arrydelrow As Integer
        Dim indx As Integer
        Dim mycombo As Infragistics.Win.ValueList
        mycombo = New Infragistics.Win.ValueList
        ' openflag makes this block run only on the first activation.
        If openflag = False Then
            indx = objfrmReservationDetails1.ugMasterGrid.Rows.Count - 1
            For Arrydelrow = 0 To indx
            Next
            openflag = True
        End If

        With ugItemDetails

            ' Sorting is disabled on band columns 1 to 11, so clicking their headers does not
            ' reorder rows; column 0 is left as it is.
            .DisplayLayout.Bands(0).Columns(1).SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Disabled
            .DisplayLayout.Bands(0).Columns(2).SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Disabled
            .DisplayLayout.Bands(0).Columns(3).SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Disabled
            .DisplayLayout.Bands(0).Columns(4).SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Disabled
            .DisplayLayout.Bands(0).Columns(5).SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Disabled
            .DisplayLayout.Bands(0).Columns(6).SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Disabled
            .DisplayLayout.Bands(0).Columns(7).SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Disabled
            .DisplayLayout.Bands(0).Columns(8).SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Disabled
            .DisplayLayout.Bands(0).Columns(9).SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Disabled
            .DisplayLayout.Bands(0).Columns(10).SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Disabled
            .DisplayLayout.Bands(0).Columns(11).SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Disabled
            ' Column 11 accepts at most two characters.
            .DisplayLayout.Bands(0).Columns(11).MaxLength = 2
        End With
        ' Activedate records that the form has been activated at least once.
        Activedate = True
    End Sub

    ''' <summary>
    ''' Prompts only when keyprv is set. blnErr ends False after a No answer and True after Cancel
    ''' or Yes.
    ''' </summary>
    Private Sub FfrmResEntry_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim dlgresult As System.Windows.Forms.DialogResult

        If keyprv = True Then
            blnErr = False
            dlgresult = FiesMessageBox.FiesMsgBox.Show("Do you want to save the changes ?", gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.YesNoCancel, FiesMessageBox.FiesMsgBox.CYIcon.Warning)

            If dlgresult = System.Windows.Forms.DialogResult.Cancel Then
                e.Cancel = True
                blnErr = True
                ' After Cancel, an F2 keystroke is queued to whatever control has focus.
                System.Windows.Forms.SendKeys.Send("{F2}")
            End If

            If dlgresult = System.Windows.Forms.DialogResult.Yes Then
                ' The OK handler reports success through blnOkClick; if the save fails, the form
                ' stays open and the entries are kept.
                Call cmdOK_Click_1(cmdOK, New System.EventArgs())
                If Not blnOkClick Then
                    e.Cancel = True
                End If

                blnErr = True
            End If
        End If
    End Sub


    Private Sub FfrmResEntry_GiveFeedback(ByVal sender As Object, ByVal e As System.Windows.Forms.GiveFeedbackEventArgs) Handles Me.GiveFeedback
    End Sub

    ''' <summary>
    ''' F9 opens the occupancy view only for users whose SpecialRights row for interface 1843 holds
    ''' "Y". Escape calls Close, which raises FormClosing and its save prompt.
    ''' </summary>
    Private Sub FfrmResEntry_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode

        Dim objoccupancy As Occupancy.clsOccupancy
        Dim intrescount As Integer
        Dim strqry As String

        If eventArgs.KeyCode = System.Windows.Forms.Keys.F9 Then
            strqry = objclscommRes.fnReturnField("select FunctionRights from SpecialRights where interfaceid=1843 and companyid=" & GintCompanyID & " and userid=" & GintUserID & "")

            If strqry = "Y" Then
                intrescount = objclscommRes.fnReturnField("select sum(NoOfRooms)  from ResortRoomCategory where ResortID=" & objfrmReservationDetails1.cmbResortName.SelectedValue & " and companyid= " & GintCompanyID & "")

                ' A resort with no rooms only gets a notice; the occupancy view still opens.
                If intrescount = 0 Then
                    FiesMessageBox.FiesMsgBox.Show("No rooms are given in the room categories for this resort", gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.OK, FiesMessageBox.FiesMsgBox.CYIcon.Information)
                End If

                ' The connection details, process date, user, company, resort and the stay's dates
                ' are all set on the object before show is called.
                objoccupancy = New Occupancy.clsOccupancy

                With objoccupancy
                    .server = TDsnServer
                    .database = objclscommRes.ConString.Database
                    .password = TDsnPassword
                    .Userid = TDsnlogin
                    .dtProcessDate = dtmProductDateR
                    .gintCompanyID = GintCompanyID
                    .gintUserID = GintUserID
                    .strMsgboxCaption = gstrMsgBoxCaption
                    .strProjectKey = "CALDANIX/VB/PROJ/002"
                    .gintresortid = objfrmReservationDetails1.cmbResortName.SelectedValue
                    .gdtArrdate = DTPArrDate.Value
                    .gdtdepdate = DTPDepDate.Value
                    .gintInterfaceid = 1843

                    .show()
                End With
            End If
        End If
        If KeyCode = Keys.Escape Then Me.Close()
    End Sub

    ''' <summary>
    ''' Fills the day-use combo with the active rates for the selected resort and company. It
    ''' preselects the stored day-use id only when that id is positive, so a zero id leaves nothing
    ''' selected and DTPDepDate_Change counts a same-day stay as one night.
    ''' </summary>
    Private Sub Dayuse_Loads()

        objclscommRes.PopulateComboMultipleTable(cboDayuse, "select Dayuseid,criteria from resortDayuserate where companyid = " & GintCompanyID & " and active = 1 and resortid = " & objfrmReservationDetails1.cmbResortName.SelectedValue)

        If objfrmReservationDetails1.intdayuseId > 0 Then
            cboDayuse.SelectedValue = mReservation.objfrmReservationDetails.intdayuseId
        End If

    End Sub

    ''This function Create a data table and initialise it for Resevation details collection 1.

    Private Sub CrateteDataTable()
        ' Clear removes rows only. Columns are then added without names and renamed by position,
        ' so the order below fixes each name's index. Columns added this way hold String values.
        dsetResevation.Clear()

        dsetResevation.Columns.Add()

        dsetResevation.Columns.Item(0).ColumnName = "id"

        dsetResevation.Columns.Add()
        dsetResevation.Columns.Item(1).ColumnName = "Room Category"

        dsetResevation.Columns.Add()
        dsetResevation.Columns.Item(2).ColumnName = "Room Type"

        dsetResevation.Columns.Add()
        dsetResevation.Columns.Item(3).ColumnName = "Meal Plan"

        dsetResevation.Columns.Add()
        dsetResevation.Columns.Item(4).ColumnName = "Rooms"

        dsetResevation.Columns.Add()
        dsetResevation.Columns.Item(5).ColumnName = "Adult"

        dsetResevation.Columns.Add()
        dsetResevation.Columns.Item(6).ColumnName = "Child"

        dsetResevation.Columns.Add()
        dsetResevation.Columns.Item(7).ColumnName = "Infant"

        dsetResevation.Columns.Add()
        dsetResevation.Columns.Item(8).ColumnName = "Arr Date"

        dsetResevation.Columns.Add()
        dsetResevation.Columns.Item(9).ColumnName = "Dep Date"

        dsetResevation.Columns.Add()
        ' This name ends with a space, so lookups by name must include it.
        dsetResevation.Columns.Item(10).ColumnName = "B Nights "

        dsetResevation.Columns.Add()
        dsetResevation.Columns.Item(11).ColumnName = "Free Nights"

        dsetResevation.Columns.Add()
        dsetResevation.Columns.Item(12).ColumnName = "Extra Person"

        dsetResevation.Columns.Add()
        dsetResevation.Columns.Item(13).ColumnName = "RCategoryID"

        dsetResevation.Columns.Add()
        dsetResevation.Columns.Item(14).ColumnName = "TypeID"

        dsetResevation.Columns.Add()
        dsetResevation.Columns.Item(15).ColumnName = "RMPlanID"

        dsetResevation.Columns.Add()
        dsetResevation.Columns.Item(16).ColumnName = "TourLeader"

        dsetResevation.Columns.Add()
        dsetResevation.Columns.Item(17).ColumnName = "Same Pax"

        dsetResevation.Columns.Add()
        ' Bed Nights at index 18 is a separate column from "B Nights " at index 10.
        dsetResevation.Columns.Item(18).ColumnName = "Bed Nights"

    End Sub
End Class
