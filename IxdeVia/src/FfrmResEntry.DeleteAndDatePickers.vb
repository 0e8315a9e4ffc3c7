' Handles removing rows from the ugItemDetails grid, keeps the arrival and departure pickers in
' order, recomputes the bed-night label and moves focus on Enter. It also filters key presses and
' turns whole numbers into English words. The handlers share form state. Activedate gates the date
' logic, and keyprv marks an edit once blnFirstTime is off. isArrDate and depDate let the two date
' handlers avoid overwriting each other. strdeleterowid and strdelete collect details of deleted
' rows, and ugdummy rows are kept in step with ugItemDetails rows by index.
Option Strict Off
Option Explicit On
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win
Imports FiesMessageBox
Imports VB = Microsoft.VisualBasic
Partial Friend Class FfrmResEntry
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Row 0 is never removed here; it is only blanked. Any later row is logged through
	''' fnDeleteHistory, recorded in strdeleterowid and deleted. The rows are then renumbered, and
	''' the arrival of the row that moved up is fixed. Unless blnDeleteKey is set, a selected row is
	''' required first.
	''' </summary>
	Private Sub TpDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TpDelete.Click

        Dim inti As Integer
        Dim introw As Integer
        Dim blnRemoved As Boolean = False

        Try
            If blnDeleteKey = False Then
                If ugItemDetails.Selected.Rows.Count = 0 Then
                    FiesMsgBox.Show("Please select any row to proceed ", gstrMsgBoxCaption, FiesMsgBox.CYButtons.OK, FiesMsgBox.CYIcon.Information)
                    Exit Sub
                End If
            End If
            ' The active row stays selected unless it is the first row. With no active row,
            ' ActiveRow is Nothing and the exception drops into the Catch, which leaves the
            ' handler quietly.
            ugItemDetails.ActiveRow.Selected = ugItemDetails.ActiveRow.Index <> 0

            ' The index is saved before deletion, so afterwards it points at the row that moved up
            ' into the deleted slot.
            introw = ugItemDetails.ActiveRow.Index
            If ugItemDetails.ActiveRow.Index = 0 Then
            End If
            ' Instead of being deleted, the first row has cell 0 reset to 1 and cells 1 to 8 and
            ' 11 emptied. Cells 9 and 10 keep their values.
            If ugItemDetails.ActiveRow.Index = 0 Then


                If FiesMsgBox.Show("Do you want to Delete this Row ?", gstrMsgBoxCaption, FiesMsgBox.CYButtons.YesNo, FiesMsgBox.CYIcon.Information) = DialogResult.Yes Then
                    ugItemDetails.Rows(0).Cells(0).Value = 1

                    ugItemDetails.Rows(0).Cells(1).Value = ""
                    ugItemDetails.Rows(0).Cells(2).Value = ""
                    ugItemDetails.Rows(0).Cells(3).Value = ""
                    ugItemDetails.Rows(0).Cells(4).Value = ""
                    ugItemDetails.Rows(0).Cells(5).Value = ""
                    ugItemDetails.Rows(0).Cells(6).Value = ""
                    ugItemDetails.Rows(0).Cells(7).Value = ""
                    ugItemDetails.Rows(0).Cells(8).Value = ""

                    ugItemDetails.Rows(0).Cells(11).Value = ""


                End If

                Exit Sub

            End If
        Catch ex As Exception
            Exit Sub
        End Try

        ' Cell 0 holds the row's sequence number; Val turns a blank or non-numeric value into 0.
        intDeleteRowid = (Val(ugItemDetails.ActiveRow.Cells(0).Value))

        If ugItemDetails.Rows.Count > 1 Then

            If FiesMsgBox.Show("Do you want to Delete this Row ?", gstrMsgBoxCaption, FiesMsgBox.CYButtons.YesNo, FiesMsgBox.CYIcon.Exclamation) = DialogResult.Yes Then
                intDeleteRowid = (Val(ugItemDetails.ActiveRow.Cells(0).Value))
                ' This must run before the grid row is deleted. It reads the active row's cells
                ' and removes the ugdummy row at the same index.
                fnDeleteHistory()

                ' Builds a comma-separated list of deleted numbers. For example, deleting row 3 of
                ' 4 gives "3". After renumbering, deleting row 2 makes it "3,2". The numbers are
                ' positions at the time of deletion.
                If strdeleterowid = "" Then
                    strdeleterowid = strdeleterowid + intDeleteRowid.ToString
                Else
                    strdeleterowid = strdeleterowid + "," + intDeleteRowid.ToString
                End If

                ' Passing False deletes the row without the grid's own confirmation prompt, since
                ' the message box above already asked.
                ugItemDetails.ActiveRow.Delete(False)
                blnRemoved = True

                ' After a deletion the first row always has Same Pax ticked and the cell disabled.
                If ugItemDetails.Rows.Count > 0 Then
                    ugItemDetails.Rows(0).Cells("Same Pax").Value = True
                    ugItemDetails.Rows(0).Cells("Same Pax").Activation = Activation.Disabled
                End If

            End If

            Dim intrwCnt As Integer = 0

            inti = 1
            ' Renumbers cell 0 from 1 upward, so rows numbered 1, 2, 4 become 1, 2, 3. This runs
            ' even when the user answered No.
            For intrwCnt = 0 To ugItemDetails.Rows.Count - 1

                ugItemDetails.Rows(intrwCnt).Cells(0).Value = inti

                inti = inti + 1
            Next

        End If

        ' The check runs only when a row other than the first was actually removed and at least
        ' two rows remain.
        If ugItemDetails.Rows.Count > 1 And introw <> 0 And blnRemoved Then
            ' When introw equals the new row count, the deleted row was the last one, so no row
            ' moved up and nothing needs fixing.
            If introw <> ugItemDetails.Rows.Count Then
                ' If the moved-up row's cell 9 matches neither cell 9 nor cell 10 of the row
                ' before it, it takes that row's cell 10. For example, with the previous row at 1
                ' and 3 and the moved row's cell 9 at 5, cell 9 becomes 3.
                If ugItemDetails.Rows(introw).Cells(9).Value <> ugItemDetails.Rows(introw - 1).Cells(9).Value Then
                    If ugItemDetails.Rows(introw).Cells(9).Value <> ugItemDetails.Rows(introw - 1).Cells(10).Value Then
                        ugItemDetails.Rows(introw).Cells(9).Value = ugItemDetails.Rows(introw - 1).Cells(10).Value

                    End If

                End If


            End If
        End If

    End Sub

    Private Sub DTPArrDate_GotFocus1(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DTPArrDate.GotFocus
        StatusBar1.Panels(0).Text = "Select Arrival Date"
    End Sub

    ''' <summary>
    ''' Once the form is past its first load, any key other than Escape or Tab marks the form as
    ''' edited through keyprv.
    ''' </summary>
    Private Sub DTPArrDate_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles DTPArrDate.KeyDown

        If blnFirstTime = False Then

            If Not (eventArgs.KeyCode = System.Windows.Forms.Keys.Escape) And Not (eventArgs.KeyCode = System.Windows.Forms.Keys.Tab) Then
                keyprv = True

            End If
        End If

    End Sub

    Private Sub DTPArrDate_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles DTPArrDate.KeyPress

        ' The typed character's code is compared with Keys.Return (13), so Enter moves focus on to
        ' the departure picker.
        Select Case Asc(eventArgs.KeyChar)
            Case System.Windows.Forms.Keys.Return
                DTPDepDate.Focus()

        End Select
    End Sub

    Private Sub DTPDepDate_GotFocus1(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DTPDepDate.GotFocus
        StatusBar1.Panels(0).Text = "Select Departure Date"
    End Sub

    ''' <summary>
    ''' Any key press counts as an edit; Enter moves focus on to the day-use combo.
    ''' </summary>
    Private Sub DTPDepDate_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles DTPDepDate.KeyPress
        If blnFirstTime = False Then

            keyprv = True
        End If
        Select Case Asc(eventArgs.KeyChar)
            Case System.Windows.Forms.Keys.Return
                cboDayuse.Focus()
        End Select
    End Sub

    Private Sub DTPDepDate_Leave1(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DTPDepDate.Leave
        StatusBar1.Panels(0).Text = ""
    End Sub

    Private Sub DTPDepDate_LocationChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DTPDepDate.LocationChanged

    End Sub

    ''' <summary>
    ''' Clears accommodation details through Delete_DeleteAccdetails and pulls arrival back to the
    ''' day before departure if departure is now earlier. It then recomputes bed nights. depDate is
    ''' set before arrival changes, because the arrival handler then sets departure back to depDate.
    ''' Setting it first keeps the value just chosen.
    ''' </summary>
    Private Sub DTPDepDate_ValueChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DTPDepDate.ValueChanged
        If Activedate = True Then

            Delete_DeleteAccdetails()
            If DateTime.Compare(DTPDepDate.Value, DTPArrDate.Value) < 0 Then
                depDate = DTPDepDate.Value
                DTPArrDate.Value = DTPDepDate.Value.AddDays(-1)
            End If

            ' A zero-day stay shows 0 nights when a day-use entry is selected and 1 otherwise. For
            ' example, arriving and leaving on the same day with no selection shows 1.
            LblBedNights.Text = Val(DateDiff(Microsoft.VisualBasic.DateInterval.Day, DTPArrDate.Value, DTPDepDate.Value))
            If Val(LblBedNights.Text) = 0 Then
                If cboDayuse.SelectedIndex > -1 Then
                    LblBedNights.Text = 0
                Else
                    LblBedNights.Text = 1
                End If
            End If

            ' depDate is remembered only when the change came from the departure side. isArrDate
            ' is cleared by key-up, close-up, mouse-down and mouse-enter on DTPDepDate, and set by
            ' the arrival handler.
            If isArrDate = False Then
                depDate = DTPDepDate.Value
            End If

        End If
    End Sub

    Private Sub DTPArrDate_Leave1(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DTPArrDate.Leave
        StatusBar1.Panels(0).Text = ""
    End Sub

    Private Sub DTPArrDate_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DTPArrDate.LostFocus
        ' Falls back to dtmProductDateRg when the picker's value is not recognized as a date.
        If IsDate(DTPArrDate.Value) = False Then
            DTPArrDate.Value = dtmProductDateRg
        End If
    End Sub

    ''' <summary>
    ''' Sets isArrDate first, so the departure handler fired by the change below does not overwrite
    ''' depDate. If departure now falls before arrival, it moves to the next day; otherwise it
    ''' returns to the remembered depDate. For example, arrival 5 with departure 3 becomes departure
    ''' 6 and 1 night.
    ''' </summary>
    Private Sub DTPArrDate_ValueChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DTPArrDate.ValueChanged
        If Activedate = True Then
            isArrDate = True
            isDepDate = True
            Delete_DeleteAccdetails()
            If DateTime.Compare(DTPDepDate.Value, DTPArrDate.Value) < 0 Then
                DTPDepDate.Value = DTPArrDate.Value.AddDays(1)

            Else
                DTPDepDate.Value = depDate
            End If
            LblBedNights.Text = Val(DateDiff(Microsoft.VisualBasic.DateInterval.Day, DTPArrDate.Value, DTPDepDate.Value))

            If Val(LblBedNights.Text) = 0 Then
                If cboDayuse.SelectedIndex > -1 Then
                    LblBedNights.Text = 0
                Else
                    LblBedNights.Text = 1
                End If
            End If

            ' The first grid row always takes the header arrival date.
            If ugItemDetails.Rows.Count > 0 Then

                ugItemDetails.Rows(0).Cells("Arr Date").Value = DTPArrDate.Value
            End If
        End If
    End Sub

	''' <summary>
	''' Enter jumps to the first grid row's Room Category cell, puts it in edit mode and selects its
	''' trimmed text so typing replaces it. Nothing happens when the grid has no rows.
	''' </summary>
	Private Sub cboDayuse_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cboDayuse.KeyDown

		' Check for Enter key pressed
		If eventArgs.KeyValue = Keys.Enter Or Asc(CStr(eventArgs.KeyValue)) = System.Windows.Forms.Keys.Tab Then


			' Navigate to Corresponding Cell
			With ugItemDetails
				If Not .Rows.Count = 0 Then
					.ActiveRow = .Rows(0)
					.ActiveCell = .Rows(0).Cells("Room Category")
					.PerformAction(UltraGridAction.EnterEditMode, False, False)
					.ActiveCell.SelStart = 0
					.ActiveCell.SelLength = Len(Trim(.Rows(0).Cells("Room Category").Text))
					.ActiveCell.SelText = Trim(.Rows(0).Cells("Room Category").Text)
				End If
			End With
		End If

	End Sub

	Private Sub cboDayuse_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboDayuse.Leave

		StatusBar1.Panels(0).Text = ""

	End Sub

	Private Sub ugItemDetails_MouseHover(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ugItemDetails.MouseHover
        ' blndayuse is cleared while the mouse is over the grid and set again when the day-use
        ' combo loses focus.
        blndayuse = False
	End Sub

	Private Sub ugItemDetails_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles ugItemDetails.MouseMove

        blndayuse = False

	End Sub

	''' <summary>
	''' One handler covers several change events; the pickers' own ValueChanged handlers also run
	''' for the same events. It only marks the form as edited, and does nothing during the first
	''' load.
	''' </summary>
	Private Sub KeyPressCheck(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ugItemDetails.TextChanged, DTPDepDate.ValueChanged, DTPArrDate.ValueChanged, cboDayuse.TextChanged
		If blnFirstTime = False Then

			keyprv = True
		End If
	End Sub

	Private Sub cboDayuse_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboDayuse.SelectedIndexChanged

		' DateTime.Compare includes the time of day, so this branch runs only when both pickers
		' hold exactly the same moment. Then the night count is 0 with a day-use selection and 1
		' without; otherwise it is the plain day difference.
		If DateTime.Compare(DTPArrDate.Value, DTPDepDate.Value) = 0 Then
			LblBedNights.Text = Val(DateDiff(Microsoft.VisualBasic.DateInterval.Day, DTPArrDate.Value, DTPDepDate.Value))
            If cboDayuse.SelectedIndex > -1 Then
                LblBedNights.Text = 0
            Else
                LblBedNights.Text = 1
            End If

		Else
			LblBedNights.Text = Val(DateDiff(Microsoft.VisualBasic.DateInterval.Day, DTPArrDate.Value, DTPDepDate.Value))
		End If


	End Sub

	Private Sub cboDayuse_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboDayuse.LostFocus
		blndayuse = True

	End Sub

	''' <summary>
	''' The key is passed to obclscommGen's quote check and then its numeric check; both work on the
	''' same event arguments.
	''' </summary>
	Private Sub txtTotalPax_KeyPress1(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtTotalPax.KeyPress

        obclscommGen.NoSingleQuotesValidation(eventArgs, Nothing)
        obclscommGen.IsDataNumeric(eventArgs)

	End Sub

    Private Sub txtTotalchild_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtTotalchild.KeyPress

        obclscommGen.NoSingleQuotesValidation(eventArgs, Nothing)
        obclscommGen.IsDataNumeric(eventArgs)

    End Sub

    Private Sub DTPDepDate_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles DTPDepDate.KeyUp
        ' Clearing isArrDate marks the next departure change as user-driven, so
        ' DTPDepDate_ValueChanged stores it in depDate.
        isArrDate = False

    End Sub

    Private Sub DTPDepDate_CloseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DTPDepDate.CloseUp
        isArrDate = False
    End Sub

    Private Sub DTPDepDate_ContextMenuStripChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DTPDepDate.ContextMenuStripChanged

    End Sub

    Private Sub DTPArrDate_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles DTPArrDate.MouseDown

    End Sub

    Private Sub DTPDepDate_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles DTPDepDate.MouseDown
        isArrDate = False
    End Sub

    Private Sub DTPDepDate_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DTPDepDate.MouseEnter
        isArrDate = False
    End Sub

    Private Sub InactiveCaptionText_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles InactiveCaptionText.Enter

    End Sub
    Private Sub ugdummy_InitializeLayout(ByVal eventSender As System.Object, ByVal eventArgs As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles ugdummy.InitializeLayout

    End Sub

    Private Sub Button1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
    End Sub

    Private Sub txtleader_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtleader.KeyDown

        ' Check for Enter key pressed
        If eventArgs.KeyValue = Keys.Enter Or Asc(CStr(eventArgs.KeyValue)) = System.Windows.Forms.Keys.Tab Then
            ' Focus jumps to the grid only while objfrmReservationDetails1.OptG is checked;
            ' otherwise Enter does nothing here.
            If objfrmReservationDetails1.OptG.Checked = True Then


                ' Navigate to Corresponding Cell
                With ugItemDetails
                    If Not .Rows.Count = 0 Then
                        .ActiveRow = .Rows(0)
                        .ActiveCell = .Rows(0).Cells("Room Category")
                        .PerformAction(UltraGridAction.EnterEditMode, False, False)
                        .ActiveCell.SelStart = 0
                        .ActiveCell.SelLength = Len(Trim(.Rows(0).Cells("Room Category").Text))
                        .ActiveCell.SelText = Trim(.Rows(0).Cells("Room Category").Text)
                    End If
                End With
            End If
        End If
    End Sub

    Private Sub txtleader_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtleader.KeyPress
        obclscommGen.IsDataNumeric(eventArgs)
    End Sub


    Private Sub txtleader_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtleader.TextChanged
    End Sub

    Private Sub txtTotalInfant_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtTotalInfant.KeyPress

        obclscommGen.NoSingleQuotesValidation(eventArgs, Nothing)
        obclscommGen.IsDataNumeric(eventArgs)

    End Sub
    ''' <summary>
    ''' If none of Room Category, Room Type or Meal Plan is selected in the active row, the last
    ''' row's Same Pax is set to True. An active row must exist.
    ''' </summary>
    Private Sub fnrowchk()
        Dim rowint As Integer
        rowint = ugItemDetails.Rows.Count - 1
        If ugItemDetails.ActiveRow.Cells("Room Category").Selected = False And ugItemDetails.ActiveRow.Cells("Room Type").Selected = False And ugItemDetails.ActiveRow.Cells("Meal Plan").Selected = False Then
            ugItemDetails.Rows(rowint).Cells("Same Pax").Value = True
        End If
    End Sub
    ''' <summary>
    ''' Numbers below 1000 go straight to FindNumber. Larger ones are split into three-digit groups,
    ''' and each non-zero group is spoken with its scale word. The final group is joined with " And
    ''' " when it is under 100. For example, 1005 gives "One Thousand And Five" and 2300 gives "Two
    ''' Thousand Three Hundred"; zero groups are skipped.
    ''' </summary>
    Public Shared Function ConvertNum(ByVal Input As Long) As String
        Dim cnt As Long
        Dim szResult As String = Nothing
        Dim szNumber As String
        Dim szPart() As String
        Dim szCurPart As String
        Dim lngCurPart As Long
        Dim intOutCnt As Integer

        If Input < 1000 Then
            szResult = FindNumber(Input)
        Else
            szNumber = CStr(Input)
            cnt = Input.ToString.Length
            ' Commas are inserted from the right so earlier positions stay valid. For 1234567
            ' (length 7), a comma goes in at 4, giving "1234,567", then at 1, giving "1,234,567".
            While cnt - 3 > 0
                szNumber = szNumber.Insert(cnt - 3, ",")
                cnt = cnt - 3
            End While
            szPart = szNumber.Split(",")

            ' cnt counts the digits from the start of the current group to the end of the number,
            ' which FindSuffix maps to a scale. For 1234567 the group "1" has 7 (Million), "234"
            ' has 4 (Thousand), and "567" is last.
            cnt = Input.ToString.Length
            intOutCnt = 0
            For Each szCurPart In szPart
                lngCurPart = CLng(szCurPart)
                intOutCnt = intOutCnt + 1
                If intOutCnt = szPart.Length Then
                    If Not lngCurPart = 0 Then
                        ' Only the last group is tested here. Under 100 it is joined with " And ",
                        ' otherwise with a space, and no suffix is added.
                        If CLng(szCurPart) < 100 Then
                            szResult = szResult & " And " & FindNumber(CLng(szCurPart))
                        Else
                            szResult = szResult & " " & FindNumber(CLng(szCurPart))
                        End If

                    End If
                Else
                    If Not lngCurPart = 0 Then
                        If szResult = Nothing Then
                            szResult = szResult & FindNumber(CLng(szCurPart)) & " " & FindSuffix(cnt, CLng(szCurPart))
                        Else
                            szResult = szResult & " " & FindNumber(CLng(szCurPart)) & " " & FindSuffix(cnt, CLng(szCurPart))
                        End If
                    End If
                End If
                cnt = cnt - 3
            Next szCurPart
        End If

        ConvertNum = szResult
    End Function

    ''' <summary>
    ''' Values 0 to 10 come from the first table and 11 to 19 from the second, whose index is offset
    ''' by 10 with entry 0 unused. Tens come from explicit branches plus a unit word. Hundreds are
    ''' split after the first digit and use recursion, so 305 becomes "Three Hundred And Five".
    ''' Values of 1000 or more return Nothing.
    ''' </summary>
    Private Shared Function FindNumber(ByVal Number As Long) As String
        Dim s0To9() As String = {"Zero", "One", "Two", "Three", "Four", "Five", "Six", "Seven", "Eight", "Nine", "Ten"}
        Dim s11To19() As String = {"", "Eleven", "Twelve", "Thirteen", "Fourteen", "Fifteen", "Sixteen", "Seventeen", "Eighteen", "Nineteen"}
        Dim szResult As String = Nothing
        Dim szLower As String
        Dim szMid() As String
        Dim szMid2 As String

        If Number < 11 Then
            szResult = s0To9(Number)
        ElseIf Number < 20 Then
            szResult = s11To19(Number - 10)
        ElseIf Number = 20 Then
            szResult = "Twenty"
        ElseIf Number < 30 Then
            szResult = "Twenty " & s0To9(Number - 20)
        ElseIf Number = 30 Then
            szResult = "Thirty"
        ElseIf Number < 40 Then
            szResult = "Thirty " & s0To9(Number - 30)
        ElseIf Number = 40 Then
            szResult = "Fourty"
        ElseIf Number < 50 Then
            szResult = "Fourty " & s0To9(Number - 40)
        ElseIf Number = 50 Then
            szResult = "Fifty"
        ElseIf Number < 60 Then
            szResult = "Fifty " & s0To9(Number - 50)
        ElseIf Number = 60 Then
            szResult = "Sixty"
        ElseIf Number < 70 Then
            szResult = "Sixty " & s0To9(Number - 60)
        ElseIf Number = 70 Then
            szResult = "Seventy"
        ElseIf Number < 80 Then
            szResult = "Seventy " & s0To9(Number - 70)
        ElseIf Number = 80 Then
            szResult = "Eighty"
        ElseIf Number < 90 Then
            szResult = "Eighty " & s0To9(Number - 80)
        ElseIf Number = 90 Then
            szResult = "Ninety"
        ElseIf Number < 100 Then
            szResult = "Ninety " & s0To9(Number - 90)
        ElseIf Number < 1000 Then
            szMid2 = Number.ToString
            ' Inserting a comma after the first digit splits 305 into "3" and "05"; CLng turns
            ' "05" into 5.
            szMid2 = szMid2.Insert(1, ",")
            szMid = szMid2.Split(",")

            szResult = FindNumber(CLng(szMid(0))) & " Hundred"
            szLower = FindNumber(CLng(szMid(1)))
            If Not CLng(szMid(1)) = 0 Then
                szResult = szResult & " And " & szLower
            End If
        End If

        FindNumber = szResult
    End Function

    ''' <summary>
    ''' Returns an empty string for a zero group. Otherwise it picks the scale from the digit count.
    ''' From ConvertNum, non-final groups always have a count of 4 or more, so only Thousand and
    ''' above are reached from there.
    ''' </summary>
    Private Shared Function FindSuffix(ByVal Length As Long, ByVal l As Long) As String
        Dim szResult As String

        If Not l = 0 Then

            If Length > 12 Then
                szResult = "Trillion"
            ElseIf Length > 9 Then
                szResult = "Billion"
            ElseIf Length > 6 Then
                szResult = "Million"
            ElseIf Length > 3 Then
                szResult = "Thousand"
            ElseIf Length > 2 Then
                szResult = "Hundred"
            Else
                szResult = ""
            End If
        Else
            szResult = ""
        End If
        FindSuffix = szResult

    End Function
    ''' <summary>
    ''' Runs only when ugdummy has a row at the active index. It appends a description of the active
    ''' row to strdelete, which keeps growing across deletions. The text is copied into strHistory
    ''' padded with spaces, and the matching ugdummy row is removed so both grids stay aligned by
    ''' position.
    ''' </summary>
    Public Sub fnDeleteHistory()
        If ugdummy.Rows.Count - 1 >= ugItemDetails.ActiveRow.Index Then


            strdelete = strdelete + " One Accomadation is Removed  Room catageory  " + ugItemDetails.Rows(ugItemDetails.ActiveRow.Index).Cells(1).Text
            strdelete = strdelete + "  Room type " + ugItemDetails.Rows(ugItemDetails.ActiveRow.Index).Cells(2).Text
            strdelete = strdelete + "  Meal plan " + ugItemDetails.Rows(ugItemDetails.ActiveRow.Index).Cells(3).Text

            strdelete = strdelete + "  " + "Number of Rooms " + ugItemDetails.Rows(ugItemDetails.ActiveRow.Index).Cells(4).Value
            strdelete = strdelete + "  " + " Number of Adults " + ugItemDetails.Rows(ugItemDetails.ActiveRow.Index).Cells(6).Value
            strdelete = strdelete + "  " + "Number of Child " + ugItemDetails.Rows(ugItemDetails.ActiveRow.Index).Cells(7).Value
            strdelete = strdelete + "  " + " Number of Infant " + ugItemDetails.Rows(ugItemDetails.ActiveRow.Index).Cells(8).Value
            strdelete = strdelete + "  " + "Arrival date " + ugItemDetails.Rows(ugItemDetails.ActiveRow.Index).Cells(9).Value
            strdelete = strdelete + "  " + " Departure date " + ugItemDetails.Rows(ugItemDetails.ActiveRow.Index).Cells(10).Value
            strdelete = strdelete + "  " + " Free nights " + ugItemDetails.Rows(ugItemDetails.ActiveRow.Index).Cells(11).Value

            strHistory = " " + strdelete + " "
            ugdummy.Rows(ugItemDetails.ActiveRow.Index).Delete(False)

        End If
    End Sub

    Private Sub toooltipdelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles toooltipdelete.Click
        ' Clicking the tooltip delete item reuses the close button's handler, with cmdClose as the
        ' sender.
        cmdClose_Click_1(cmdClose, New System.EventArgs())
    End Sub
End Class
