' Handles the form's Cancel button, keyboard navigation between input controls, and the hand-off
' of a selected grid row into the objpaxdet dialog. For keyboard entry, check copies the row's
' cell values into that dialog according to Me.Tag ("new" or "edit") and shows it modally. In edit
' mode it then calls updaterow unless the dialog reports Change = 1. The flag blnFirst gates the
' two-way sync between the tour-operator name and code combos, and blnformkeypress is raised by
' text edits. Most handlers catch errors the same way: they log the error, show a message and
' close the form.
Imports System.Data.SqlClient

Partial Friend Class frmClientHandling
    Inherits System.Windows.Forms.Form

#Region "Variable declaration"
#End Region

#Region "Command Button Click Events"

    ''' <summary>
    ''' Logs a Cancel activity and then closes. The Catch also closes the form, so a failure in
    ''' LogActivity still ends with the form closed rather than left open.
    ''' </summary>
    Private Sub CmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdCancel.Click

        Try

            objUserActivity.LogActivity(intCompanyID, intUserID, intInterfaceid, CommonModule.ClsCommonDB.Activity.Cancel, Me, "None", "None")
            Me.Close()

        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try

    End Sub

#End Region


    ''' <summary>
    ''' Enter is turned into a Tab keystroke through SendKeys, which moves focus to the next control
    ''' in tab order.
    ''' </summary>
    Private Sub lstTicket_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lstTicket.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub lstTicket_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles lstTicket.KeyPress
    End Sub


    ''' <summary>
    ''' With rows present, only Enter (character 13) or Space (character 32) opens the detail dialog
    ''' through check. With an empty grid, any key is routed to the double-click handler, passing
    ''' the grid as the sender.
    ''' </summary>
    Private Sub ugMasterGrid_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ugMasterGrid.KeyPress
        Try
            If ugMasterGrid.Rows.Count > 0 Then
                If e.KeyChar = Chr(Keys.Enter) Or e.KeyChar = Chr(Keys.Space) Then
                    ' check reads Selected.Rows(0) and has no Try block of its own. If no row is
                    ' selected, or a cell cannot be converted, the exception lands in the Catch
                    ' below, which logs it and closes this form.
                    check()
                End If
            Else
                ugMasterGrid_DoubleClick(ugMasterGrid, New System.EventArgs)
            End If

        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub


    Private Sub cmbResortName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbResortName.KeyPress
        Try
            ' The keystroke is passed unchanged to the shared EnterKeyNavigate helper. Any
            ' exception from it closes the form, as in the other handlers.
            objclscommGen.EnterKeyNavigate(e)
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub


    Private Sub dtpSystemDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtpSystemDate.KeyPress
        Try
            ' Same Enter-key routing as the resort combo.
            objclscommGen.EnterKeyNavigate(e)
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub txtPAXNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPAXNo.KeyPress
        Try
            ' Same Enter-key routing as the resort combo.
            objclscommGen.EnterKeyNavigate(e)
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub


    Private Sub check()

        ' "new" mode sets most combos by ID taken from the numeric cells. A blank cell maps to -1
        ' and a filled one goes through Val, so "" gives -1 and "42" gives 42.
        If Me.Tag = "new" Then
            objpaxdet.blnChange = False


            With ugMasterGrid.Selected.Rows(0)

                objpaxdet.cmbResortName.SelectedValue = Val(.Cells(30).Text)
                objpaxdet.txtPAXName.Text = .Cells(1).Text
                ' CDate throws on blank or unparsable text, so a row with an empty cell 2 or 5
                ' fails here rather than showing the dialog.
                objpaxdet.dtpArriDate.Value = CDate(.Cells(2).Text)
                objpaxdet.dtpDepaDate.Value = CDate(.Cells(5).Text)

                objpaxdet.cboArrFlight.SelectedValue = IIf(.Cells(21).Text = "", -1, Val(.Cells(21).Text))
                objpaxdet.cboDepFlight.SelectedValue = IIf(.Cells(23).Text = "", -1, Val(.Cells(23).Text))
                objpaxdet.cboArrTransfer.SelectedValue = IIf(.Cells(22).Text = "", -1, Val(.Cells(22).Text))
                objpaxdet.cboDepTransfer.SelectedValue = IIf(.Cells(24).Text = "", -1, Val(.Cells(24).Text))
                objpaxdet.cboCountry.SelectedValue = IIf(.Cells(25).Text = "", -1, Val(.Cells(25).Text))
                objpaxdet.cboRC.SelectedValue = IIf(.Cells(27).Text = "", -1, Val(.Cells(27).Text))
                objpaxdet.cboRT.SelectedValue = IIf(.Cells(28).Text = "", -1, Val(.Cells(28).Text))
                objpaxdet.cboMP.SelectedValue = IIf(.Cells(29).Text = "", -1, Val(.Cells(29).Text))
                objpaxdet.txtRooms.Text = .Cells(12).Text
                objpaxdet.txtAdult.Text = .Cells(15).Text
                objpaxdet.txtChild.Text = .Cells(16).Text
                objpaxdet.txtInf.Text = .Cells(17).Text

                objpaxdet.cboArrResort.SelectedValue = IIf(.Cells(31).Text = "", -1, Val(.Cells(31).Text))
                objpaxdet.cboDepResort.SelectedValue = IIf(.Cells(32).Text = "", -1, Val(.Cells(32).Text))
                ' The dialog is put in "NE" mode, a value distinct from the "edit" tag set in the
                ' branch below.
                objpaxdet.Tag = "NE"

                objpaxdet.ShowDialog()
            End With
        End If
        ' Edit mode fills the lookup lists before assigning display text, because a Text
        ' assignment can only match items that are already in a list.
        If Me.Tag = "edit" Then
            With objpaxdet


                .Tag = "edit"
                .CID = intClientHeaderID
                ' BlnFirst is False and blnChange True while the three resort lists are refilled,
                ' then reversed. The dialog can read these flags, so keep the populate calls
                ' between the two flips.
                .BlnFirst = False
                .blnChange = True


                objClient.PopulateCombo(.cmbResortName, "resort", "name", "resortid", "companyid = " & intCompanyID & "")
                objClient.PopulateCombo(.cboArrResort, "resort", "name", "resortid", "companyid = " & intCompanyID & "")
                objClient.PopulateCombo(.cboDepResort, "resort", "name", "resortid", "companyid = " & intCompanyID & "")

                .blnChange = False

                .BlnFirst = True
                .txtPAXName.Text = ugMasterGrid.Selected.Rows(0).Cells(1).Text
                .Dep_Flight_Load()
                .Arrival_Flight_Load()
                .dtpArriDate.Value = CDate(ugMasterGrid.Selected.Rows(0).Cells(2).Text)
                .dtpDepaDate.Value = CDate(ugMasterGrid.Selected.Rows(0).Cells(5).Text)

                ' The resort name is fetched from the resort ID in cell 30, with single quotes
                ' doubled for SQL (O'Hara becomes O''Hara). Setting Text must select an item,
                ' because the transfer queries below read SelectedItem.
                .cmbResortName.Text = objClient.fnReturnField("select name from resort where resortid = '" & Replace(ugMasterGrid.Selected.Rows(0).Cells(30).Text, "'", "''") & "' and companyid = '" & intCompanyID & "'")

                .PopulateMealPlan()
                objClient.PopulateComboMultipleTable(.cboArrTransfer, "Select tt.transfertypeid,tt.transferdescription from resorttransfertypes rtt,transfertype tt where rtt.companyid =  " & intCompanyID & " and rtt.resortid= " & CInt(.cmbResortName.SelectedItem.row(1)) & " and  rtt.transfertypeid = tt.transfertypeid and  rtt.companyid= tt.companyid order by tt.DOrder")
                objClient.PopulateComboMultipleTable(.cboDepTransfer, "Select tt.transfertypeid,tt.transferdescription from resorttransfertypes rtt,transfertype tt where rtt.companyid =  " & intCompanyID & " and rtt.resortid= " & CInt(.cmbResortName.SelectedItem.row(1)) & " and  rtt.transfertypeid = tt.transfertypeid and  rtt.companyid= tt.companyid order by tt.DOrder")

                ' Unlike "new" mode, which uses ID cells 22 and 24, transfers are matched here by
                ' their display text from cells 4 and 7.
                .cboArrTransfer.Text = ugMasterGrid.Selected.Rows(0).Cells(4).Text
                .cboDepTransfer.Text = ugMasterGrid.Selected.Rows(0).Cells(7).Text


                objClient.PopulateCombo(.cboCountry, "country", "nationality", "countryid", "companyid = " & intCompanyID & "")
                ' The country set by ID here is overwritten further down from the text in cell 8.
                ' A blank cell 8 clears the selection even when cell 25 holds an ID.
                .cboCountry.SelectedValue = Val(ugMasterGrid.Selected.Rows(0).Cells(25).Text)

                .cboRC.Text = ugMasterGrid.Selected.Rows(0).Cells(9).Text

                ' cboRC is assigned before PopulateRoomCategory and again afterwards, so the later
                ' assignment is the one in effect once the dialog opens.
                .PopulateRoomCategory()
                .cboArrResort.Text = ugMasterGrid.Selected.Rows(0).Cells(13).Text
                .cboDepResort.Text = ugMasterGrid.Selected.Rows(0).Cells(14).Text

                .txtRooms.Text = ugMasterGrid.Selected.Rows(0).Cells(12).Text

                .txtAdult.Text = ugMasterGrid.Selected.Rows(0).Cells(15).Text
                .txtChild.Text = ugMasterGrid.Selected.Rows(0).Cells(16).Text
                .txtInf.Text = ugMasterGrid.Selected.Rows(0).Cells(17).Text

                ' Each combo is cleared when its text cell is blank. Otherwise both Text and
                ' SelectedText are set from the same cell.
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

                If ugMasterGrid.Selected.Rows(0).Cells(21).Text = "" Then
                    .cboArrFlight.SelectedIndex = -1
                Else
                    ' Flights are selected by the raw cell text, not by the Val result used in
                    ' "new" mode. A blank cell is handled above by clearing the index.
                    .cboArrFlight.SelectedValue = ugMasterGrid.Selected.Rows(0).Cells(21).Text
                End If

                If ugMasterGrid.Selected.Rows(0).Cells(23).Text = "" Then
                    .cboDepFlight.SelectedIndex = -1
                Else
                    .cboDepFlight.SelectedValue = ugMasterGrid.Selected.Rows(0).Cells(23).Text
                End If

                .ShowDialog()
                ' Change = 1 skips updaterow. Any other value writes the dialog's results back
                ' through updaterow.
                If objpaxdet.Change = 1 Then
                    Exit Sub

                Else
                    Call updaterow()
                End If

            End With

        End If

    End Sub

    Private Sub cmbTOName1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbTOName1.KeyDown
        ' Enter on an empty operator name keeps focus in place. A filled one tabs onward.
        If e.KeyCode = Keys.Enter Then
            If cmbTOName1.Text = "" Then
                cmbTOName1.Focus()
                Return
            End If
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub cmbTOName1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTOName1.SelectedIndexChanged
        ' The sync runs only while blnFirst is True. Name to code copies SelectedValue. Code to
        ' name, in the handler below, uses column 1 of the selected code row. Each assignment
        ' raises the other combo's event, and the echo stops once the value already matches.
        If blnFirst = True Then
            If cmbTOName1.SelectedIndex > -1 Then
                cboTOCode.SelectedValue = cmbTOName1.SelectedValue
            End If
        End If
    End Sub

    Private Sub cboTOCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboTOCode.KeyDown
        ' Same empty-check Enter behaviour as the operator name combo.
        If e.KeyCode = Keys.Enter Then
            If cboTOCode.Text = "" Then
                cboTOCode.Focus()
                Return
            End If
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub cboTOCode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTOCode.SelectedIndexChanged
        If blnFirst = True Then
            If cboTOCode.SelectedIndex > -1 Then
                ' The name combo is keyed by column 1 of the code list's selected row, not by the
                ' code combo's SelectedValue.
                cmbTOName1.SelectedValue = Me.cboTOCode.SelectedItem.row(1)
            End If
        End If
    End Sub


    Private Sub txtNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNo.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub ugMasterGrid_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ugMasterGrid.GotFocus
        Try
            ' A usage hint is shown whenever the grid receives focus.
            StatusBar.Panels(0).Text = "Pax details, Double click/Enter key to Add or Edit Pax details"
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub Gkeypress(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstTicket.TextChanged, txtNo.TextChanged, txtRemarks.TextChanged, cmbTOName1.TextChanged, cboTOCode.TextChanged
        ' Any text change in these five controls marks the form as edited. Nothing in this file
        ' resets the flag.
        blnformkeypress = True
    End Sub


    Private Sub ugMasterGrid_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles ugMasterGrid.InitializeLayout

    End Sub
End Class
