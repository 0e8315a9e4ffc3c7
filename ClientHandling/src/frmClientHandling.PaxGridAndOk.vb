' Moves passenger rows between the client form's master grid and the passenger-detail dialog
' objpaxdet, and saves the form when OK is pressed. Double-clicking a row copies its cells into
' objpaxdet by fixed column index and opens the dialog. In "new" mode stored ids are applied
' directly; in "edit" mode the dialog's lists are refilled and values are matched mostly by
' display text. updaterow writes the dialog's values back into the selected row. The form's Tag
' ("new" or "edit") chooses the path in each handler, and handlers with a Catch log the error,
' show it and close the form.
Option Strict Off
Option Explicit On

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports VelraLia
Imports FiesMessageBox


Partial Friend Class frmClientHandling
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Acts only when the double-clicked row is selected. blnFlight is raised before objpaxdet is
    ''' filled. In "new" mode it stays True while the dialog is open and is lowered afterwards; in
    ''' "edit" mode it is lowered just before the dialog opens.
    ''' </summary>
    Private Sub ugMasterGrid_DoubleClickRow(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickRowEventArgs) Handles ugMasterGrid.DoubleClickRow

        If e.Row.Selected Then
            objpaxdet.blnFlight = True
            ' The "new" path applies ids straight from the row as SelectedValue, and an empty id
            ' cell becomes -1; for example, a blank cell 21 gives cboArrFlight.SelectedValue = -1.
            ' The resort in cell 30 goes through Val alone, so a blank cell there gives 0 rather
            ' than -1.
            If Me.Tag = "new" Then
                With ugMasterGrid.Selected.Rows(0)
                    objpaxdet.cmbResortName.SelectedValue = Val(.Cells(30).Text)
                    objpaxdet.txtPAXName.Text = .Cells(1).Text
                    objpaxdet.dtpArriDate.Value = .Cells(2).Text
                    objpaxdet.dtpDepaDate.Value = .Cells(5).Text


                    objpaxdet.cboArrFlight.SelectedValue = IIf(.Cells(21).Text = "", -1, Val(.Cells(21).Text))
                    objpaxdet.cboDepFlight.SelectedValue = IIf(.Cells(23).Text = "", -1, Val(.Cells(23).Text))

                    objpaxdet.cboArrTransfer.SelectedValue = IIf(.Cells(22).Text = "", -1, Val(.Cells(22).Text))
                    objpaxdet.cboDepTransfer.SelectedValue = IIf(.Cells(24).Text = "", -1, Val(.Cells(24).Text))
                    objpaxdet.cboCountry.SelectedValue = IIf(.Cells(25).Text = "", -1, Val(.Cells(25).Text))

                    objpaxdet.txtRooms.Text = .Cells(12).Text
                    objpaxdet.txtAdult.Text = .Cells(15).Text
                    objpaxdet.txtChild.Text = .Cells(16).Text
                    objpaxdet.txtInf.Text = .Cells(17).Text
                    objpaxdet.cboArrResort.SelectedValue = IIf(.Cells(31).Text = "", -1, Val(.Cells(31).Text))
                    objpaxdet.cboDepResort.SelectedValue = IIf(.Cells(32).Text = "", -1, Val(.Cells(32).Text))
                    'To select the ComboBox values BEGINS
                    If ugMasterGrid.Selected.Rows(0).Cells(9).Text = "" Then
                        ' Room category, room type and meal plan are matched by display text from
                        ' cells 9, 10 and 11, not by id; an empty cell clears the selection
                        ' instead.
                        objpaxdet.cboRC.SelectedIndex = -1
                    Else

                        objpaxdet.cboRC.Text = ugMasterGrid.Selected.Rows(0).Cells(9).Text
                        objpaxdet.cboRC.SelectedText = ugMasterGrid.Selected.Rows(0).Cells(9).Text
                    End If

                    If ugMasterGrid.Selected.Rows(0).Cells(10).Text = "" Then
                        objpaxdet.cboRT.SelectedIndex = -1

                    Else

                        objpaxdet.cboRT.Text = ugMasterGrid.Selected.Rows(0).Cells(10).Text
                        objpaxdet.cboRT.SelectedText = ugMasterGrid.Selected.Rows(0).Cells(10).Text

                    End If
                    If ugMasterGrid.Selected.Rows(0).Cells(11).Text = "" Then
                        objpaxdet.cboMP.SelectedIndex = -1

                    Else

                        objpaxdet.cboMP.Text = ugMasterGrid.Selected.Rows(0).Cells(11).Text
                        objpaxdet.cboMP.SelectedText = ugMasterGrid.Selected.Rows(0).Cells(11).Text
                    End If
                    'To select the ComboBox values ENDS
                    objpaxdet.Tag = "NE"
                    ' objpaxdet receives Tag "NE" here. ShowDialog blocks until the dialog closes,
                    ' so the blnFlight reset below runs only afterwards.
                    objpaxdet.ShowDialog()
                End With
            End If
            ' The "edit" path rebuilds the dialog's lists for intCompanyID before selecting
            ' anything. The order matters because each text or value assignment can only match an
            ' item that is already loaded.
            If Me.Tag = "edit" Then


                With objpaxdet
                    .Tag = "edit"
                    .CID = intClientHeaderID
                    ' BlnFirst is False only while the three resort lists are refilled, and True
                    ' for everything after.
                    .BlnFirst = False
                    objClient.PopulateCombo(.cmbResortName, "resort", "name", "resortid", "companyid = " & intCompanyID & "")
                    objClient.PopulateCombo(.cboArrResort, "resort", "name", "resortid", "companyid = " & intCompanyID & "")
                    objClient.PopulateCombo(.cboDepResort, "resort", "name", "resortid", "companyid = " & intCompanyID & "")
                    .BlnFirst = True

                    .txtPAXName.Text = ugMasterGrid.Selected.Rows(0).Cells(1).Text
                    .Dep_Flight_Load()
                    .Arrival_Flight_Load()

                    .dtpArriDate.Value = ugMasterGrid.Selected.Rows(0).Cells(2).Text
                    .dtpDepaDate.Value = ugMasterGrid.Selected.Rows(0).Cells(5).Text

                    ' The resort is selected by the name looked up from cell 30's id. It must be
                    ' set before the transfer queries, which read
                    ' cmbResortName.SelectedItem.row(1). If no name matches, SelectedItem is
                    ' Nothing and the late-bound call raises an exception, and this handler has no
                    ' Try.
                    .cmbResortName.Text = objClient.fnReturnField("select name from resort where resortid = '" & Val(ugMasterGrid.Selected.Rows(0).Cells(30).Text) & "' and companyid = '" & intCompanyID & "'")
                    .PopulateMealPlan()

                    objClient.PopulateComboMultipleTable(.cboArrTransfer, "Select tt.transfertypeid,tt.transferdescription from resorttransfertypes rtt,transfertype tt where rtt.companyid =  " & intCompanyID & " and rtt.resortid= " & CInt(.cmbResortName.SelectedItem.row(1)) & " and  rtt.transfertypeid = tt.transfertypeid and  rtt.companyid= tt.companyid order by tt.DOrder")
                    objClient.PopulateComboMultipleTable(.cboDepTransfer, "Select tt.transfertypeid,tt.transferdescription from resorttransfertypes rtt,transfertype tt where rtt.companyid =  " & intCompanyID & " and rtt.resortid= " & CInt(.cmbResortName.SelectedItem.row(1)) & " and  rtt.transfertypeid = tt.transfertypeid and  rtt.companyid= tt.companyid order by tt.DOrder")
                    ' Unlike the "new" path, the transfers are matched by text from cells 4 and 7,
                    ' after their lists were filled for the chosen resort.
                    .cboArrTransfer.Text = ugMasterGrid.Selected.Rows(0).Cells(4).Text
                    .cboDepTransfer.Text = ugMasterGrid.Selected.Rows(0).Cells(7).Text
                    objClient.PopulateCombo(.cboCountry, "country", "nationality", "countryid", "companyid = " & intCompanyID & "")

                    ' The country is first set by id from cell 25. Further down it is replaced by
                    ' the text in cell 8 when that cell is non-empty, or cleared when it is empty.
                    .cboCountry.SelectedValue = Val(ugMasterGrid.Selected.Rows(0).Cells(25).Text)
                    .cboRC.Text = ugMasterGrid.Selected.Rows(0).Cells(9).Text
                    ' cboRC.Text is set before PopulateRoomCategory and again after it.
                    .PopulateRoomCategory()
                    .cboArrResort.Text = ugMasterGrid.Selected.Rows(0).Cells(13).Text
                    .cboDepResort.Text = ugMasterGrid.Selected.Rows(0).Cells(14).Text
                    .txtRooms.Text = ugMasterGrid.Selected.Rows(0).Cells(12).Text
                    .txtAdult.Text = ugMasterGrid.Selected.Rows(0).Cells(15).Text
                    .txtChild.Text = ugMasterGrid.Selected.Rows(0).Cells(16).Text
                    .txtInf.Text = ugMasterGrid.Selected.Rows(0).Cells(17).Text


                    'To select the ComboBox values BEGINS
                    If ugMasterGrid.Selected.Rows(0).Cells(8).Text = "" Then
                        .cboCountry.SelectedIndex = -1

                    Else
                        .cboCountry.Text = ugMasterGrid.Selected.Rows(0).Cells(8).Text
                        .cboCountry.SelectedText = ugMasterGrid.Selected.Rows(0).Cells(8).Text

                    End If
                    If ugMasterGrid.Selected.Rows(0).Cells(9).Text = "" Then
                        .cboRC.SelectedIndex = -1

                    Else
                        .cboRC.Text = ugMasterGrid.Selected.Rows(0).Cells(9).Text
                        .cboRC.SelectedText = ugMasterGrid.Selected.Rows(0).Cells(9).Text

                    End If
                    If ugMasterGrid.Selected.Rows(0).Cells(11).Text = "" Then
                        .cboMP.SelectedIndex = -1

                    Else
                        .cboMP.Text = ugMasterGrid.Selected.Rows(0).Cells(11).Text
                        .cboMP.SelectedText = ugMasterGrid.Selected.Rows(0).Cells(11).Text

                    End If
                    If ugMasterGrid.Selected.Rows(0).Cells(10).Text = "" Then
                        .cboRT.SelectedIndex = -1

                    Else
                        .cboRT.Text = ugMasterGrid.Selected.Rows(0).Cells(10).Text
                        .cboRT.SelectedText = ugMasterGrid.Selected.Rows(0).Cells(10).Text

                    End If
                    'To select the ComboBox values ENDS
                    If ugMasterGrid.Selected.Rows(0).Cells(21).Text = "" Then
                        .cboArrFlight.SelectedIndex = -1

                    Else
                        ' Flight ids are applied last, after Dep_Flight_Load and
                        ' Arrival_Flight_Load have filled the lists.
                        .cboArrFlight.SelectedValue = ugMasterGrid.Selected.Rows(0).Cells(21).Text
                    End If
                    If ugMasterGrid.Selected.Rows(0).Cells(23).Text = "" Then
                        .cboDepFlight.SelectedIndex = -1

                    Else
                        .cboDepFlight.SelectedValue = ugMasterGrid.Selected.Rows(0).Cells(23).Text
                    End If
                    objpaxdet.blnFlight = False
                    .ShowDialog()

                    ' When the dialog reports Change = 1, the handler returns early; blnFlight is
                    ' already False at this point.
                    If objpaxdet.Change = 1 Then
                        Exit Sub
                    End If
                End With

            End If
            objpaxdet.blnFlight = False
        End If
    End Sub

    Private Sub ugMasterGrid_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ugMasterGrid.DoubleClick
        Try

            ' No entry dialog opens until cmbTOName1 has a selection.
            If cmbTOName1.SelectedIndex <= -1 Then
                FiesMsgBox.Show("Select T/O Name", GStrMsgBoxCaption, FiesMsgBox.CYButtons.OK, FiesMsgBox.CYIcon.WarningIcon)
                cmbTOName1.Focus()
                Exit Sub
            End If
            ' Double Click Event for Entering the Client Details
            If Me.Tag = "new" Then


                Dim SCheckClientEntry As String
                SCheckClientEntry = objClient.fnReturnField("Select multipleclientEntry from settings where companyid =" & intCompanyID & "")

                ' Not applies to the whole comparison, and with Option Strict Off the setting's
                ' string is converted to Boolean. A value that cannot convert raises an exception
                ' that the Catch handles. When the flag is not true, a grid with exactly one row
                ' blocks a further entry: 1 row means no dialog, while 0 or 2 rows open it.
                If Not SCheckClientEntry = True Then
                    If (ugMasterGrid.Rows.Count = 1) Then

                        Exit Sub
                    End If

                    With objpaxdet
                        .Tag = "new"
                        .ShowDialog()
                    End With

                Else

                    With objpaxdet
                        .Tag = "new"
                        .ShowDialog()
                    End With

                End If

            End If

        Catch Excp As Exception
            ' Every Catch in these handlers follows the same pattern: write to the event log, show
            ' the error, then close this form.
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", Excp, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Copies the dialog's values back into the selected grid row, then commits them. It needs a
    ''' selected row and a resort selection. Cell 0 receives the resort code looked up through
    ''' cmbResortName.SelectedItem.row(1). Text columns receive display text, and flight ids go to
    ''' columns 21 and 23.
    ''' </summary>
    Public Sub updaterow()
        Try
            With objpaxdet
                ugMasterGrid.Selected.Rows(0).Cells(0).Value = objClient.fnReturnField("select resortcode from resort where companyid = " & intCompanyID & " and resortid = " & objpaxdet.cmbResortName.SelectedItem.row(1) & "")

                ugMasterGrid.Selected.Rows(0).Cells(2).Value = .dtpArriDate.Value
                ' An empty arrival flight clears the number in column 3 and the id in column
                ' 21. An empty departure flight leaves columns 6 and 23 as they were.
                If objpaxdet.cboArrFlight.Text = "" Then

                    ugMasterGrid.Selected.Rows(0).Cells(3).Value = ""
                    ugMasterGrid.Selected.Rows(0).Cells(21).Value = DBNull.Value

                Else
                    ' The flight number shown in column 3 is read from FlightSchedules using the
                    ' selected item's row(1); that same value is stored as the id in column 21.
                    ugMasterGrid.Selected.Rows(0).Cells(3).Value = objClient.fnReturnField("select ArrFltNo from FlightSchedules where companyid = " & intCompanyID & " and flightsheduleID = " & objpaxdet.cboArrFlight.SelectedItem.row(1) & "")
                    ugMasterGrid.Selected.Rows(0).Cells(21).Value = (objpaxdet.cboArrFlight.SelectedItem.row(1))
                End If
                If objpaxdet.cboDepFlight.Text <> "" Then

                    ugMasterGrid.Selected.Rows(0).Cells(6).Value = objClient.fnReturnField("select ArrFltNo from FlightSchedules where companyid = " & intCompanyID & " and flightsheduleID = " & objpaxdet.cboDepFlight.SelectedItem.row(1) & "")

                    ugMasterGrid.Selected.Rows(0).Cells(23).Value = (objpaxdet.cboDepFlight.SelectedItem.row(1))
                End If

                ugMasterGrid.Selected.Rows(0).Cells(4).Value = .cboArrTransfer.Text
                ugMasterGrid.Selected.Rows(0).Cells(5).Value = .dtpDepaDate.Value

                ugMasterGrid.Selected.Rows(0).Cells(7).Value = .cboDepTransfer.Text

                ugMasterGrid.Selected.Rows(0).Cells(8).Value = .cboCountry.Text

                ugMasterGrid.Selected.Rows(0).Cells(9).Value = .cboRC.Text
                ugMasterGrid.Selected.Rows(0).Cells(10).Value = .cboRT.Text
                ugMasterGrid.Selected.Rows(0).Cells(11).Value = .cboMP.Text

                ' Val turns text into a number and stops at the first non-numeric character, so
                ' "3a" gives 3 and "" gives 0.
                ugMasterGrid.Selected.Rows(0).Cells(12).Value = Val(.txtRooms.Text)
                ugMasterGrid.Selected.Rows(0).Cells(13).Value = .cboArrResort.Text
                ugMasterGrid.Selected.Rows(0).Cells(14).Value = .cboDepResort.Text
                ugMasterGrid.Selected.Rows(0).Cells(15).Value = Val(.txtAdult.Text)
                ugMasterGrid.Selected.Rows(0).Cells(16).Value = Val(.txtChild.Text)
                ugMasterGrid.Selected.Rows(0).Cells(17).Value = Val(.txtInf.Text)
            End With
            ' UpdateData commits the pending cell edits to the grid's data source.
            ugMasterGrid.UpdateData()

        Catch Excp As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", Excp, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Only checks whether input is empty. Empty input returns the literal text "Null", not
    ''' Nothing. Otherwise it returns column 0 of the combo's selected row as a string. If the combo
    ''' has no selection, the exception is logged, the form closes, and input is returned unchanged.
    ''' </summary>
    Function Checknullzero(ByVal input As String, ByVal ctrl As ComboBox) As String
        Try
            If input = "" Then
                input = "Null"
                Return input
            Else
                input = ctrl.SelectedItem.row(0).ToString
                Return input
            End If
        Catch Excp As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", Excp, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
        Return input
    End Function
    ''' <summary>
    ''' Works the same as Checknullzero, but reads column 1 of the selected row.
    ''' </summary>
    Function Checknull(ByVal input As String, ByVal ctrl As ComboBox) As String
        Try
            If input = "" Then
                input = "Null"
                Return input
            Else
                input = ctrl.SelectedItem.row(1).ToString
                Return input
            End If
        Catch Excp As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", Excp, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
        Return input
    End Function

    Private Sub CmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdOk.Click
        Try
            ' blnOk is reset first, so any early exit or failure leaves it False; it becomes True
            ' only after a save completes.
            blnOk = False
            If MandatoryChk() Then

                If Me.Tag = "edit" Then
                    If txtNo.Text <> "" Then

                        Dim Dr As SqlClient.SqlDataReader
                        ' In "edit" mode the duplicate check excludes this record through
                        ' clientheaderid <> id. The reference is trimmed and its quotes are
                        ' doubled, so " AB'1 " is searched as 'AB''1'.
                        Dr = objClient.fnReturnRecordset("Select BookingRefNo From ClientHeader Where BookingRefNo='" & Replace(Trim(txtNo.Text), "'", "''") & "' And CompanyID=" & intCompanyID & " and clientheaderid <> " & id & "")
                        ' HasRows is read and the reader is closed before any message box is
                        ' shown, so the reader is never left open while the message waits.
                        Dim blnExists As Boolean = Dr.HasRows
                        Dr.Close()

                        If blnExists Then
                            FiesMsgBox.Show("Reference Number " & Trim(txtNo.Text) & " Already Exists...", GStrMsgBoxCaption, FiesMsgBox.CYButtons.OK, FiesMsgBox.CYIcon.WarningIcon)
                            txtNo.Focus()
                            Exit Sub
                        End If

                    End If

                    ' The header is saved before the details. GetNewValues then captures the saved
                    ' state for the activity record.
                    updateHeader()
                    updateDetails()
                    objUserActivity.GetNewValues(Me)
                    blnOk = True
                    blnformkeypress = False
                    Me.Close()
                End If

                If Me.Tag = "new" Then

                    If txtNo.Text <> "" Then

                        Dim Dr As SqlClient.SqlDataReader
                        Dr = objClient.fnReturnRecordset("Select BookingRefNo From ClientHeader Where BookingRefNo='" & Replace(Trim(txtNo.Text), "'", "''") & "' And CompanyID=" & intCompanyID & "")
                        Dim blnExists As Boolean = Dr.HasRows
                        Dr.Close()

                        If blnExists Then
                            FiesMsgBox.Show("Reference Number " & Trim(txtNo.Text) & " Already Exists...", GStrMsgBoxCaption, FiesMsgBox.CYButtons.OK, FiesMsgBox.CYIcon.WarningIcon)
                            txtNo.Focus()
                            Exit Sub

                        End If

                    End If
                    ' In "new" mode, the values are captured and the Insert activity is logged
                    ' before updateClient saves the client.
                    objUserActivity.GetNewValues(Me)
                    objUserActivity.LogActivityDetail(intCompanyID, intUserID, intInterfaceid, ClsCommonDB.Activity.Insert, Me, objfrmclinthan.Tag, "None", "None")
                    updateClient()
                    blnOk = True

                    blnformkeypress = False
                    Me.Close()

                End If
            End If 'End of Mandatory Check
        Catch Excp As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", Excp, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub


End Class
