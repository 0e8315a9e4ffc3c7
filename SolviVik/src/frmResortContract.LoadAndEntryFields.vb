' Prepares the resort contract entry screen and handles keyboard and status hints for its entry
' fields. On load it sets the form flags, decides from the direct-edit and cancel values whether
' remarks and OK start enabled, and fills the resort combo for the current company. It then binds
' the period and rate grids to tables queried with contract id -1 and lays out their columns. In
' hotel mode it picks the first resort and locks the combo. In edit mode it loads the contract.
' After that it hands the form to the activity log. The field handlers move focus on Enter by
' queuing a Tab keystroke, show a status-bar prompt on entry, and re-enable OK under set
' conditions. Every method catches exceptions the same way: it writes an event log entry, shows
' the error message and closes the form.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports VelraLia
Imports FiesMessageBox
Imports Infragistics.Win.UltraWinGrid

Partial Friend Class frmResortContract
    Inherits System.Windows.Forms.Form

    Private Sub frmResortContract_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Try
            BlnOK = True
            blnformkeypress = False
            ' blnFirstTime stays False while the resort combo is filled below and is set True only
            ' after the fill.
            blnFirstTime = False
            Me.CboResortList.Focus()
            ' The product date is assigned as a Date without its time part, so no text is parsed
            ' by the current culture.
            dtpdate.Value = CDate(dtmProductDateRC).Date
            Me.txtGeneralremarks.Enabled = True
            Me.txtGeneralremarks.Visible = True
            ' Only with intDirectEdit = 1 does the cancel value matter: "No" sets blnCancelled
            ' True and "Yes" sets it False. Any other text, or any other intDirectEdit, leaves
            ' blnCancelled as it already stood.
            If intDirectEdit = 1 And StrCancelContract = "No" Then
                blnCancelled = True
            End If
            If intDirectEdit = 1 And StrCancelContract = "Yes" Then
                blnCancelled = False
            End If
            ' The enabled state of remarks and OK set here is the starting point.
            ' txtRem_TextChanged later re-enables OK only while blnCancelled is True.
            If blnCancelled Then
                Me.txtRem.Enabled = True
                CmdOK.Enabled = True
            Else
                Me.txtRem.Enabled = False
                CmdOK.Enabled = False
            End If
            ' The combo lists resorts of the logged-in company whose BlockResort is 0, sorted by
            ' name, showing Name and keeping resortid as the value.
            objclsComnRes.PopulateCombo(Me.CboResortList, "Resort", "Name", "resortid", " companyid = " & GintCompanyID & "AND BlockResort=0  order by name")

            blnFirstTime = True
            ' With at least one resort, hotel mode selects the first one, queues a Tab to move
            ' focus past the combo and locks it. With none, it reports that the hotel is missing,
            ' closes the form and returns, so no grid is bound.
            If blnHotel = True Then
                If CboResortList.Items.Count > 0 Then
                    Me.CboResortList.SelectedIndex = 0
                    SendKeys.Send("{Tab}")
                    Me.CboResortList.Enabled = False
                Else
                    FiesMessageBox.FiesMsgBox.Show("Hotel is not created", GStrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.Cy_OK, FiesMessageBox.FiesMsgBox.CYIcon.Cy_Information)
                    Close()
                    Return
                End If
            End If

            ' Contract id -1 is used only to give the period grid the columns of this select list.
            ' The column indexes set further down follow this order.
            dt = objclsComnRes.fnReturnDataTable("Select rcd.ResortContractDetailID ,rca.ResContractID,rcd.companyid,rcd.Fromdate,rcd.Todate,rcd.Releaseperiod,rcd.MinBedNights,rc.RoomCategoryCode,rca.NoofRooms,rc.RoomCategoryID  From ResortContractAllotmentDetail  rca inner join ResortContractDetail rcd on rca.Rescontractid = rcd.Rescontractid and rca.ResContractDetailID = rcd.ResortContractDetailID and rca.companyid=rcd.companyid inner join RoomCategory rc on rc.RoomCategoryID = rca.roomcategoryID and rca.companyid=rc.companyid Where rca.companyid = " & GintCompanyID & "  and rca.ResContractID =-1")
            Me.ugPeriodDetails.DataSource = dt

            Dim dtRate As New DataTable
            ' Same approach for the rate grid: ResortContractID -1 gives the table its columns.
            ' The filter keeps sheets with Resortid 0 and tobit not equal to 1, and every table is
            ' matched on company id.
            dtRate = objclsComnRes.fnReturnDataTable("Select tr.RateSheetId ,mk.MarketName, rh.RatesheetCode ,rh.RateSheetDesc ,rs.StartDate ,rs.EndDate from RateSheetHeader rh,ResortcontractRateSheet tr , Market mk,RateSheetDetail rs  Where rh.CompanyId = " & GintCompanyID & " And tr.ResortContractID = -1 and rh.companyid=tr.companyid   and rh.companyid=rs.companyid  and rh.Resortid=0 and rs.ratesheetid= rh.ratesheetid and  rh.ratesheetid = tr.ratesheetid and rh.companyid=tr.companyid and  rh.companyid = mk.companyid and rh.marketid=mk.marketid and  rh.tobit <> 1 ")
            ' Both branches bind the same table and call Gridsettings, so the row count makes no
            ' difference here.
            If dtRate.Rows.Count > 0 Then
                Me.UgRates.DataSource = dtRate
                Me.Gridsettings()
            Else
                Me.UgRates.DataSource = dtRate
                Me.Gridsettings()
            End If
            ' Index map from the select list: 0 detail id (shown as Sl No), 1 contract id and 2
            ' company id (hidden), 3 from date and 4 to date (read-only), 5 release period, 6
            ' minimum bed nights, 7 room category code, 8 number of rooms, 9 room category id
            ' (hidden). Reordering the query's columns shifts all of these.
            Me.ugPeriodDetails.DisplayLayout.Bands(0).Columns(1).Hidden = True
            Me.ugPeriodDetails.DisplayLayout.Bands(0).Columns(2).Hidden = True
            Me.ugPeriodDetails.DisplayLayout.Bands(0).Columns(9).Hidden = True
            Me.ugPeriodDetails.DisplayLayout.Bands(0).Columns(3).CellActivation = Activation.NoEdit
            Me.ugPeriodDetails.DisplayLayout.Bands(0).Columns(4).CellActivation = Activation.NoEdit
            Me.ugPeriodDetails.DisplayLayout.Bands(0).Columns(0).Width = 35
            Me.ugPeriodDetails.DisplayLayout.Bands(0).Columns(0).Header.Caption = "Sl No"
            Me.ugPeriodDetails.DisplayLayout.Bands(0).Columns(3).Header.Caption = "Start Period"
            Me.ugPeriodDetails.DisplayLayout.Bands(0).Columns(4).Header.Caption = "End Period"
            Me.ugPeriodDetails.DisplayLayout.Bands(0).Columns(5).Header.Caption = "Release Peroid"
            Me.ugPeriodDetails.DisplayLayout.Bands(0).Columns(6).Header.Caption = "Bed Nights"
            Me.ugPeriodDetails.DisplayLayout.Bands(0).Columns(7).Header.Caption = "Room Category"
            Me.ugPeriodDetails.DisplayLayout.Bands(0).Columns(8).Header.Caption = "No Of Rooms"
            ' Direct edit forces the edit tag. Otherwise Tag keeps whatever value the caller gave
            ' the form.
            If intDirectEdit = 1 Then
                Me.Tag = "edit"
            End If
            ' Edit mode locks the resort choice and loads the contract. Otherwise the combo is
            ' re-enabled, unless the hotel branch locked it.
            If Me.Tag = "edit" Then
                Me.CboResortList.Enabled = False
                Edit_Resort_Contract()
            Else
                Me.CboResortList.Enabled = Not blnHotel
            End If

            ' The activity log is initialised only after Edit_Resort_Contract has filled the form.
            ' GetOldValues therefore reads the loaded contract rather than the empty screen.
            Me.tabTOP.SelectedIndex = 0
            objclsActivityLog.Init()
            objclsActivityLog.GetOldValues(Me)
        Catch ex As Exception
            ' The log call takes the Tag of objfrmResContract rather than Me.
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmResContract.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Returns True only when the signed-by box passes the mandatory-field check. If the check
    ''' fails or an exception is raised, the result stays False, and on an exception the form also
    ''' closes.
    ''' </summary>
    Private Function fnNoErrors() As Boolean
        Try
            fnNoErrors = False

            If Not objcommonFn.fnMandatoryFldAvailable(Me.txtSignedBy, "Enter Signed by") Then Exit Function
            fnNoErrors = True

        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmResContract.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try

    End Function

    ''' <summary>
    ''' While the action is "E", checking this payment option enables OK if it is off. Unchecking
    ''' does nothing. The sender is read late-bound as an object with a Checked property.
    ''' </summary>
    Private Sub optAdvance_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optAdvance.CheckedChanged
        Try
            If eventSender.Checked Then
                If strAction = "E" And Not CmdOK.Enabled = True Then
                    CmdOK.Enabled = True
                End If
            End If
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmResContract.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Shows the payment-mode prompt each time this option gets focus.
    ''' </summary>
    Private Sub optAdvance_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optAdvance.Enter
        Try
            StatusBarMessage(" Select Mode of Payment.....................")
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmResContract.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Enter on this option queues a Tab keystroke, so focus moves to the next control in tab
    ''' order. Other keys pass through unchanged.
    ''' </summary>
    Private Sub optAdvance_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles optAdvance.KeyDown
            Try
                Dim KeyCode As Short = eventArgs.KeyCode
                Dim Shift As Short = eventArgs.KeyData \ &H10000
                If KeyCode = System.Windows.Forms.Keys.Enter Then
                    SendKeys.Send("{Tab}")

                End If

            Catch ex As Exception
                objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmResContract.Tag, "Albatross 2008", ex, Err)
                objLog.DisplayMessage(Err, GStrMsgBoxCaption)
                Me.Close()
            End Try
        End Sub
    ''' <summary>
    ''' Same rule as the advance option: in action "E", checking direct payment turns OK on.
    ''' </summary>
    Private Sub optDirect_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optDirect.CheckedChanged
        Try
            If eventSender.Checked Then
                If strAction = "E" And Not CmdOK.Enabled = True Then
                    CmdOK.Enabled = True
                End If
            End If
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmResContract.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub
    Private Sub optDirect_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optDirect.Enter
        Try
            StatusBarMessage(" Select Mode of Payment...")
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmResContract.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Enter moves to the next control by queuing a Tab.
    ''' </summary>
    Private Sub optDirect_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles optDirect.KeyDown

        Try
            Dim KeyCode As Short = eventArgs.KeyCode
            Dim Shift As Short = eventArgs.KeyData \ &H10000
            If KeyCode = System.Windows.Forms.Keys.Enter Then
                SendKeys.Send("{Tab}")

            End If

        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmResContract.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub
    ''' <summary>
    ''' In action "E", checking invoice payment enables OK, matching the other two payment options.
    ''' </summary>
    Private Sub optInvoice_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optInvoice.CheckedChanged
        Try
            If eventSender.Checked Then
                If strAction = "E" And Not CmdOK.Enabled = True Then
                    CmdOK.Enabled = True
                End If
            End If
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmResContract.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub


    Private Sub optInvoice_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optInvoice.Enter
        Try
            StatusBarMessage(" Select Mode of Payment.....................")
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmResContract.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Enter on the invoice option queues a Tab to move on.
    ''' </summary>
    Private Sub optInvoice_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles optInvoice.KeyDown

        Try
            Dim KeyCode As Short = eventArgs.KeyCode
            Dim Shift As Short = eventArgs.KeyData \ &H10000
            If KeyCode = System.Windows.Forms.Keys.Enter Then
                SendKeys.Send("{Tab}")

            End If

        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmResContract.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub
    Private Sub txtContractNo_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtContractNo.Enter
        Try
            StatusBarMessage(" Enter the Contract number and press enter....")
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmResContract.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Enter in the contract number box queues a Tab to advance to the next field.
    ''' </summary>
    Private Sub txtContractNo_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtContractNo.KeyDown
        Try
            Dim KeyCode As Short = eventArgs.KeyCode
            Dim Shift As Short = eventArgs.KeyData \ &H10000
            If KeyCode = System.Windows.Forms.Keys.Enter Then
                If Not IsNothing(Trim(txtContractNo.Text)) Then
                    SendKeys.Send("{Tab}")
                End If

            End If
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmResContract.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub
    Private Sub txtGeneralremarks_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtGeneralremarks.Enter
        Try
            StatusBarMessage(" Enter the Contract Terms and conditions....")
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmResContract.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub
    ''' <summary>
    ''' The Static counter keeps its value between key presses. Two Enter presses in a row send a
    ''' Tab, and any other key resets the count. Example: Enter, Enter gives 1, then 2, which is
    ''' over 1, so the count resets to 0 and Tab is sent. Enter, A, Enter gives 1, 0, 1, and no Tab
    ''' is sent.
    ''' </summary>
    Private Sub txtGeneralremarks_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtGeneralremarks.KeyDown
        Static sKeyPress As Short
        Try
            Dim KeyCode As Short = eventArgs.KeyCode
            Dim Shift As Short = eventArgs.KeyData \ &H10000
            If KeyCode = System.Windows.Forms.Keys.Enter Then
                sKeyPress = sKeyPress + 1
            Else
                sKeyPress = 0
            End If
            If sKeyPress > 1 Then
                sKeyPress = 0
                SendKeys.Send("{Tab}")
            End If


        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmResContract.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Any change to the remarks enables OK, but only when blnCancelled was set True during load.
    ''' </summary>
    Private Sub txtRem_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtRem.TextChanged
        Try
            If blnCancelled Then
                CmdOK.Enabled = True
            End If
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmResContract.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Entering the remarks box shows its prompt and enables OK when the resort combo's Text is not
    ''' Nothing.
    ''' </summary>
    Private Sub txtRem_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtRem.Enter
        Try
            StatusBarMessage(" Enter Remarks if any.....................")
            If Not IsNothing(CboResortList.Text) Then
                CmdOK.Enabled = True
            End If
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmResContract.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub
    Private Sub txtRem_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtRem.KeyDown
        Try

            Dim KeyCode As Short = eventArgs.KeyCode
            Dim Shift As Short = eventArgs.KeyData \ &H10000
            ' In VB a string compared to Nothing with = is compared as an empty string. Enter
            ' therefore moves to OK only when the trimmed remarks hold at least one character.
            ' Blank or all-space remarks leave focus in the box.
            If KeyCode = System.Windows.Forms.Keys.Enter And Not (Trim(Me.txtRem.Text) = Nothing) Then
                CmdOK.Enabled = True
                CmdOK.Focus()
            End If


        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmResContract.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub
    ''' <summary>
    ''' The tooltip is set again on every entry to the field, along with the status-bar prompt for
    ''' the signer's name.
    ''' </summary>
    Private Sub txtSignedBy_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSignedBy.Enter

        Try
            ToolTip1.SetToolTip(txtSignedBy, "Enter the Person name....")
            StatusBarMessage("Enter the Contract reference person name and press enter....")

        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceID, objfrmResContract.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub


End Class
