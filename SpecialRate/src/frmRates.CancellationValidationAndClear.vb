' Validates the cancellation-policy grid before saving, clears the rate form back to an empty
' state, and sets focus and tab visibility whenever the form is activated.
' CancellationPolicyValidation walks ugCancellationGrid row by row and stops at the first failing
' check. On failure it shows a message and moves the cursor to the offending cell; a True result
' means every row passed. ClearGrids resets the header controls to defaults and empties each
' detail grid. frmRates_Activated reads the shared mode strings and the blnfocus and blnActivate
' flags to decide which tab of sstRorTo shows and where the cursor lands.
Option Strict Off
Option Explicit On
Imports Infragistics.Win.UltraWinGrid
Imports CaldanixMessageBox
Partial Friend Class frmRates
	Inherits System.Windows.Forms.Form
    '*********************************************************
    'Procedure     : CancellationPolicyValidation
    'Parameters    : None
    'Returns       : Boolean
    'Description   : checks whether cancellation policy is overlapping or not
    '*********************************************************
	Private Function CancellationPolicyValidation() As Boolean
		' From and to day of the row under test and of the row compared against it; assigning cell
		' values to these Integers relies on Option Strict Off converting them implicitly.
		Dim FROMDAY, TODAY, FROMDAY1, TODAY1, TransfeType As Integer
		Dim blnDaysEntered, blnPolicyEntered As Boolean
		' Starts True, so an empty grid, or one whose rows all have both days blank, passes.
		CancellationPolicyValidation = True
		For i = 0 To ugCancellationGrid.Rows.Count - 1
			blnDaysEntered = True
			' Column 11 groups rows: overlap is checked only between rows sharing this value.
			TransfeType = ugCancellationGrid.Rows(i).Cells(11).Value
			' A row with both From Day and To Day blank (empty or the text ___) is skipped
			' entirely, including its policy checks.
			If (ugCancellationGrid.Rows(i).Cells(1).Text = "" Or ugCancellationGrid.Rows(i).Cells(1).Text = "___") And (ugCancellationGrid.Rows(i).Cells(2).Text = "" Or ugCancellationGrid.Rows(i).Cells(2).Text = "___") Then
				blnDaysEntered = False
			End If
			If blnDaysEntered = True Then
                If ugCancellationGrid.Rows(i).Cells(1).Text = "" Or ugCancellationGrid.Rows(i).Cells(1).Text = "___" Then
                    CaldanixMsgBox.Show("Please enter From Day", GStrMsgBoxCaption, CaldanixMsgBox.CYButtons.OK, CaldanixMsgBox.CYIcon.Critical)
                    ' blnOKbtnOverLap is raised while the tab switch, focus and cell activation
                    ' happen, then lowered before returning; the same bracket wraps each
                    ' day-related failure below.
                    blnOKbtnOverLap = True
                    ugMstrTab.Tabs(7).Selected = True
                    ugCancellationGrid.Focus()
                    ugCancellationGrid.Rows(i).Cells(1).Activated = True
                    ' F2 puts the activated cell into edit mode so the user can type the missing
                    ' value straight away.
                    SendKeys.Send("{F2}")
                    blnOKbtnOverLap = False
                    CancellationPolicyValidation = False
                    Exit Function
                ElseIf ugCancellationGrid.Rows(i).Cells(2).Text = "" Or ugCancellationGrid.Rows(i).Cells(2).Text = "___" Then
                    CaldanixMsgBox.Show("Please enter To Day", GStrMsgBoxCaption, CaldanixMsgBox.CYButtons.OK, CaldanixMsgBox.CYIcon.Critical)
                    blnOKbtnOverLap = True
                    ugMstrTab.Tabs(7).Selected = True
                    ugCancellationGrid.Focus()
                    ugCancellationGrid.Rows(i).Cells(2).Activated = True
                    SendKeys.Send("{F2}")
                    blnOKbtnOverLap = False
                    CancellationPolicyValidation = False
                    Exit Function
                Else
                    FROMDAY = ugCancellationGrid.Rows(i).Cells(1).Value
                    TODAY = ugCancellationGrid.Rows(i).Cells(2).Value
                    ' Equal days are accepted, so a single-day range such as 3 to 3 is valid.
                    If FROMDAY > TODAY Then
                        CaldanixMsgBox.Show("To Day should be greater than From Day", GStrMsgBoxCaption, CaldanixMsgBox.CYButtons.OK, CaldanixMsgBox.CYIcon.Critical)
                        blnOKbtnOverLap = True
                        ugMstrTab.Tabs(7).Selected = True
                        ugCancellationGrid.Focus()
                        ugCancellationGrid.Rows(i).Cells(1).Activated = True
                        SendKeys.Send("{F2}")
                        blnOKbtnOverLap = False
                        CancellationPolicyValidation = False
                        Exit Function
                    Else
                        For j = 0 To ugCancellationGrid.Rows.Count - 1
                            ' Only rows with both days filled and the same column 11 value are
                            ' compared; the row itself is excluded by the i <> j test below.
                            If Not ((ugCancellationGrid.Rows(j).Cells(1).Text = "" Or ugCancellationGrid.Rows(j).Cells(1).Text = "___") Or (ugCancellationGrid.Rows(j).Cells(2).Text = "" Or ugCancellationGrid.Rows(j).Cells(2).Text = "___")) AndAlso TransfeType = ugCancellationGrid.Rows(j).Cells(11).Value Then
                                FROMDAY1 = ugCancellationGrid.Rows(j).Cells(1).Value
                                TODAY1 = ugCancellationGrid.Rows(j).Cells(2).Value
                                If i <> j Then
                                    If ugCancellationGrid.Rows(j).Cells(2).Value <> vbNullString Then
                                        ' And binds tighter than Or, so this flags row i when its
                                        ' From Day falls inside row j's range, or when row i
                                        ' strictly encloses row j. Example: i = 1..10 and j = 3..5
                                        ' fails on the enclosure part.
                                        If FROMDAY >= FROMDAY1 And FROMDAY <= TODAY1 Or FROMDAY < FROMDAY1 And TODAY > TODAY1 Then
                                            CaldanixMsgBox.Show("Days overlapping inside the Period", GStrMsgBoxCaption, CaldanixMsgBox.CYButtons.OK, CaldanixMsgBox.CYIcon.Critical)
                                            blnOKbtnOverLap = True
                                            ugMstrTab.Tabs(7).Selected = True
                                            ugCancellationGrid.Focus()
                                            ugCancellationGrid.Rows(j).Cells(1).Activated = True
                                            SendKeys.Send("{F2}")
                                            blnOKbtnOverLap = False
                                            CancellationPolicyValidation = False
                                            Exit Function
                                        End If
                                    End If

                                    If ugCancellationGrid.Rows(j).Cells(2).Value <> vbNullString Then
                                        ' This test catches row i's To Day inside row j. Example:
                                        ' i = 5..10 and j = 8..15 passes the first test (5 < 8,
                                        ' and 10 is not > 15) but fails here because 10 lies in
                                        ' 8..15. Both overlap errors activate row j's From Day,
                                        ' not row i's.
                                        If TODAY >= FROMDAY1 And TODAY <= TODAY1 Or FROMDAY < FROMDAY1 And TODAY > TODAY1 Then
                                            CaldanixMsgBox.Show("Days overlapping inside the Period", GStrMsgBoxCaption, CaldanixMsgBox.CYButtons.OK, CaldanixMsgBox.CYIcon.Critical)
                                            blnOKbtnOverLap = True
                                            ugMstrTab.Tabs(7).Selected = True
                                            ugCancellationGrid.Focus()
                                            ugCancellationGrid.Rows(j).Cells(1).Activated = True
                                            blnOKbtnOverLap = False
                                            SendKeys.Send("{F2}")
                                            CancellationPolicyValidation = False
                                            Exit Function
                                        End If
                                    End If
                                End If
                            End If
                        Next
                        blnPolicyEntered = True
                        ' Any one filled column from 3 to 10 sets blnPolicyEntered True and ends the loop.
                        ' Column 5 counts when its text is not blank, the others when their value
                        ' is numeric.
                        For j = 3 To 10
                            Select Case j
                                Case 5
                                    ' Column 5 is judged by its text, where a single space also
                                    ' counts as blank.
                                    If ugCancellationGrid.Rows(i).Cells(j).Text = "" Or ugCancellationGrid.Rows(i).Cells(j).Text = " " Then
                                        blnPolicyEntered = False
                                    Else
                                        blnPolicyEntered = True
                                        Exit For
                                    End If
                                Case Else
                                    If Not (IsNumeric(ugCancellationGrid.Rows(i).Cells(j).Value)) Then
                                        blnPolicyEntered = False
                                    Else
                                        blnPolicyEntered = True
                                        Exit For
                                    End If
                            End Select
                        Next
                        ' The message activates column 3, the first of the policy columns.
                        If blnPolicyEntered = False Then
                            CaldanixMsgBox.Show("Please enter one Cancellation Policy", GStrMsgBoxCaption, CaldanixMsgBox.CYButtons.OK, CaldanixMsgBox.CYIcon.Critical)
                            blnOKbtnOverLap = True
                            ugMstrTab.Tabs(7).Selected = True
                            ugCancellationGrid.Focus()
                            ugCancellationGrid.Rows(i).Cells(3).Activated = True
                            SendKeys.Send("{F2}")
                            blnOKbtnOverLap = False
                            CancellationPolicyValidation = False
                            Exit Function
                        End If
                        ' These checks scan every row, not only row i, and run again for each
                        ' valid row i; the first row whose columns 5 and 6 disagree stops
                        ' validation.
                        For j = 0 To ugCancellationGrid.Rows.Count - 1
                            ' A blank column 5 with a nonzero numeric column 6 means a percentage
                            ' was given without a type; both the Value and the Val of the text are
                            ' tested for a nonzero amount.
                            If (ugCancellationGrid.Rows(j).Cells(5).Text = "" Or ugCancellationGrid.Rows(j).Cells(5).Text = " ") And IsNumeric(ugCancellationGrid.Rows(j).Cells(6).Value) Then
                                If ugCancellationGrid.Rows(j).Cells(6).Value <> 0 Or Val(ugCancellationGrid.Rows(j).Cells(6).Text) <> 0 Then
                                    CaldanixMsgBox.Show("Please select Transfer Type", GStrMsgBoxCaption, CaldanixMsgBox.CYButtons.OK, CaldanixMsgBox.CYIcon.Critical)
                                    ugCancellationGrid.Rows(j).Cells(5).Activated = True
                                    ' F4 is sent to drop down the activated cell's list. Unlike
                                    ' the day errors, these messages do not switch to tab 7 or
                                    ' raise blnOKbtnOverLap.
                                    SendKeys.Send("{F4}")
                                    blnOKbtnOverLap = False
                                    CancellationPolicyValidation = False
                                    Exit Function
                                End If
                            End If
                            ' A filled column 5 requires column 6 to be numeric and nonzero; a
                            ' non-numeric or zero value gives the same Transfer Percentage
                            ' message.
                            If ugCancellationGrid.Rows(j).Cells(5).Text <> "" And ugCancellationGrid.Rows(j).Cells(5).Text <> " " Then
                                If IsNumeric(ugCancellationGrid.Rows(j).Cells(6).Value) Then
                                    If ugCancellationGrid.Rows(j).Cells(6).Value = 0 Then
                                        CaldanixMsgBox.Show("Please select Transfer Percentage", GStrMsgBoxCaption, CaldanixMsgBox.CYButtons.OK, CaldanixMsgBox.CYIcon.Critical)
                                        ugCancellationGrid.Rows(j).Cells(6).Activated = True
                                        SendKeys.Send("{F4}")
                                        blnOKbtnOverLap = False
                                        CancellationPolicyValidation = False
                                        Exit Function
                                    End If
                                Else
                                    CaldanixMsgBox.Show("Please select Transfer Percentage", GStrMsgBoxCaption, CaldanixMsgBox.CYButtons.OK, CaldanixMsgBox.CYIcon.Critical)
                                    ugCancellationGrid.Rows(j).Cells(6).Activated = True
                                    SendKeys.Send("{F4}")
                                    blnOKbtnOverLap = False
                                    CancellationPolicyValidation = False
                                    Exit Function
                                End If
                            End If
                        Next

                    End If
                End If
            End If
        Next
    End Function
    '*********************************************************
    'Procedure     : ClearGrids
    'Parameters    : None
    'Returns       : None
    'Description   : Clears the grids
    '*********************************************************
    Private Sub ClearGrids()
        Dim intLoop As Integer
        Try
            ' Header fields are reset first: the id goes to 0, combos to no selection through -1,
            ' both dates to the global process date, and cboCancel is re-enabled with no item
            ' chosen.
            intUsedResId = 0
            chkVerified.Checked = False
            cboResort.SelectedValue = -1
            cbomarket.SelectedValue = -1
            txtRateCode.Text = ""
            txtDesc.Text = ""
            txtInfentRate.Text = ""
            dtpFrmDt.Value = GdtProcessDate
            dtpToDt.Value = GdtProcessDate
            cboCancel.Enabled = True
            cboCancel.SelectedIndex = -1
            ' Band 0 of each grid is reset to its default layout settings before its rows are
            ' removed.
            ugRoomRateMstr.DisplayLayout.Bands(0).Reset()
            ugChildRateMstr.DisplayLayout.Bands(0).Reset()
            ugTourLeader.DisplayLayout.Bands(0).Reset()
            ugSuppleDetails.DisplayLayout.Bands(0).Reset()
            ugFacilityDetails.DisplayLayout.Bands(0).Reset()
            ugTransferDetails.DisplayLayout.Bands(0).Reset()
            If ugRoomRateMstr.Rows.Count > 0 Then
                ' VB reads the For bounds once, so this runs the original row count times, each
                ' pass deleting whatever row is now first; Delete(False) removes it without a
                ' confirmation prompt.
                For intLoop = 0 To ugRoomRateMstr.Rows.Count - 1
                    ugRoomRateMstr.Rows(0).Delete(False)
                Next
            End If

            If ugChildRateMstr.Rows.Count > 0 Then
                For intLoop = 0 To ugChildRateMstr.Rows.Count - 1
                    ugChildRateMstr.Rows(0).Delete(False)
                Next
            End If
            If objfrmRates.ugTourLeader.Rows.Count > 0 Then
                For intLoop = 0 To ugTourLeader.Rows.Count - 1
                    ugTourLeader.Rows(0).Delete(False)
                Next
            End If

            If ugSuppleDetails.Rows.Count > 0 Then
                For intLoop = 0 To ugSuppleDetails.Rows.Count - 1
                    ugSuppleDetails.Rows(0).Delete(False)
                Next
            End If

            If ugFacilityDetails.Rows.Count > 0 Then
                For intLoop = 0 To ugFacilityDetails.Rows.Count - 1
                    ugFacilityDetails.Rows(0).Delete(False)
                Next
            End If

            If ugTransferDetails.Rows.Count > 0 Then
                For intLoop = 0 To ugTransferDetails.Rows.Count - 1
                    ugTransferDetails.Rows(0).Delete(False)
                Next
            End If
            If ugCancellationGrid.Rows.Count > 0 Then
                ' This grid is emptied from the last index down, which keeps each remaining index
                ' valid as rows are removed.
                For i = ugCancellationGrid.Rows.Count - 1 To 0 Step -1
                    ugCancellationGrid.Rows(i).Delete(False)
                Next
            End If
        Catch ex As Exception
            ' Any exception stops clearing at that point; it is written to the event log with the
            ' company, user and interface ids and then shown to the user, and grids after the
            ' failing step keep their rows.
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceid, " ", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
        End Try
    End Sub
    '*********************************************************
    'Event     : Activated
    'Parameters    : None
    'Returns       : None
    'Description   : Initializes the form
    '*********************************************************
    Private Sub frmRates_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
        ' Activated fires each time the form becomes active, so the global mode is copied again on
        ' every activation.
        intSpRate = GintMode
        ' With tab 0 of sstRorTo visible, cboResort gets focus and blnfocus is set so later
        ' activations leave focus alone; otherwise cboToResort is focused and blnfocus stays
        ' False, so it is refocused on each activation.
        If blnfocus = False Then
            If objfrmRates.sstRorTo.Tabs(0).Visible = True Then
                cboResort.Focus()
                blnfocus = True
            Else
                cboToResort.Focus()
            End If
        End If
        ' Resort mode, edit and next-new-period show only tab 0; Tour Operator mode in any other
        ' Strmode shows only tab 1 and clears status panel 1. This runs after the focus step, so
        ' that step sees the visibility left from the previous activation.
        If strSelectedMode = "resort" Or Strmode = "edit" Or Strmode = "Next new period" Then
            objfrmRates.sstRorTo.Tabs(0).Visible = True
            objfrmRates.sstRorTo.Tabs(1).Visible = False
        End If
        If strSelectedMode = "Tour Operator" And (Strmode <> "edit") And (Strmode <> "Next new period") Then
            objfrmRates.sstRorTo.Tabs(0).Visible = False
            objfrmRates.sstRorTo.Tabs(1).Visible = True
            stsBar.Panels(1).Text = ""
        End If
        ' For edit and duplicate, the positioning below runs only while blnActivate is True; it is
        ' cleared afterwards, so later activations skip it until it is set True again.
        If Strmode = "edit" Or Strmode = "duplicate" Then
            If blnActivate = True Then
                ' Tab 1 is selected before tab 0, so tab 0 is reached through a change of
                ' selection even if it was already current.
                ugMstrTab.Tabs(1).Selected = True
                ugMstrTab.Tabs(0).Selected = True
                If ugRoomRateMstr.Rows.Count > 0 Then
                    ' Columns 0 to 4 are skipped. The index of the first visible column from 5 on
                    ' is stored in intcCount, and because i keeps its value after Exit For, it is
                    ' also used to activate that cell in the first row.
                    For i = 5 To ugRoomRateMstr.DisplayLayout.Bands(0).Columns.Count - 1
                        If ugRoomRateMstr.DisplayLayout.Bands(0).Columns(i).Hidden = False Then
                            intcCount = i
                            Exit For
                        End If
                    Next
                    ugRoomRateMstr.Rows(0).Cells(i).Activated = True
                End If

                ' When duplicating outside Tour Operator mode, the cursor is placed on the market
                ' combo.
                If Strmode = "duplicate" And strSelectedMode <> "Tour Operator" Then
                    cbomarket.Focus()
                End If
            End If
            blnActivate = False
        End If

    End Sub
End Class
