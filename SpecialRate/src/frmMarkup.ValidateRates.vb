' Checks the markup grids on the markup form in a fixed order and stops at the first problem it
' finds. The result reads inverted: True means a check failed or an error occurred, and False
' (reached only by falling off the end) means every check passed. On each failure it shows a
' message naming the row, activates the offending cell and sends F2 so the user can type the
' missing value at once. The meal-plan grid and the max-limit comparison run only when the shared
' flags blnMealPlan and blnRateSheetType allow.
Imports Infragistics.Win.UltraWinGrid
Imports CaldanixMessageBox

Partial Friend Class frmMarkup
    Inherits System.Windows.Forms.Form
#Region "Validate Rates"
    ''' <summary>
    ''' Returns True to block the caller. The adult room grid keeps its markup in cell 3 and its Max
    ''' Limit Rate in cell 2; the other grids keep their markup in cell 2. Cell 1 supplies the row
    ''' label for every message.
    ''' </summary>
    Private Function validateRates() As Boolean
        Try
            Dim intRCount As Integer
            Dim intCCount As Integer
            Dim intTCount As Integer
            Dim intTCCount As Integer
            Dim intFAcount As Integer
            Dim intSCount As Integer
            Dim intMCount As Integer

            For intRCount = 0 To ugTourRoomRate.Rows.Count - 1
                ' In VB an empty Text also compares equal to Nothing, so blank and unset cells are
                ' both caught.
                If ugTourRoomRate.Rows(intRCount).Cells(3).Text = Nothing Then
                    CaldanixMsgBox.Show(CStr("Enter adult rate markup for " + ugTourRoomRate.Rows(intRCount).Cells(1).Value), GStrMsgBoxCaption, CaldanixMsgBox.CYButtons.OK, CaldanixMsgBox.CYIcon.Information)
                    ugTourRoomRate.Focus()
                    ugTourRoomRate.Rows(intRCount).Cells(3).Activated = True
                    ' F2 puts the just-activated cell into edit mode, so the cursor lands inside
                    ' the cell that needs input.
                    SendKeys.Send("{F2}")
                    Return True
                End If
            Next
            ' The max-limit rule applies only when blnMealPlan is set, and only to rows whose
            ' limit cell is filled in.
            If blnMealPlan Then
                For intRCount = 0 To ugTourRoomRate.Rows.Count - 1
                    If ugTourRoomRate.Rows(intRCount).Cells(2).Text <> Nothing Then
                        ' Val reads the leading numeric part of the markup, so "12.5" becomes
                        ' 12.5, and text with no number becomes 0. For example, a markup of 12.5
                        ' against a limit of "10" fails, while 10 against "10" passes. CDbl on the
                        ' limit throws for non-numeric text, and that sends control to the Catch
                        ' block.
                        If Val(ugTourRoomRate.Rows(intRCount).Cells(3).Text) > CDbl(ugTourRoomRate.Rows(intRCount).Cells(2).Text) Then
                            CaldanixMsgBox.Show(CStr("Adult rate markup for " + ugTourRoomRate.Rows(intRCount).Cells(1).Value + " should be less than or equal to the Max Limit Rate " + ugTourRoomRate.Rows(intRCount).Cells(2).Text), GStrMsgBoxCaption, CaldanixMsgBox.CYButtons.OK, CaldanixMsgBox.CYIcon.Information)
                            ugTourRoomRate.Focus()
                            ugTourRoomRate.Rows(intRCount).Cells(3).Activated = True
                            SendKeys.Send("{F2}")
                            Return True
                        End If
                    End If
                Next
            End If
            ' The child, transport, facility and supplement grids repeat the same blank-markup
            ' check on cell 2. Each runs only after every earlier grid has passed.
            For intCCount = 0 To ugTourRoomRateChild.Rows.Count - 1
                If ugTourRoomRateChild.Rows(intCCount).Cells(2).Text = Nothing Then

                    CaldanixMsgBox.Show(CStr("Enter child rate markup for " + ugTourRoomRateChild.Rows(intCCount).Cells(1).Value), GStrMsgBoxCaption, CaldanixMsgBox.CYButtons.OK, CaldanixMsgBox.CYIcon.Information)
                    ugTourRoomRateChild.Focus()
                    ugTourRoomRateChild.Rows(intCCount).Cells(2).Activated = True
                    SendKeys.Send("{F2}")
                    Return True
                End If
            Next
            For intTCount = 0 To ugTourTransRate.Rows.Count - 1
                If ugTourTransRate.Rows(intTCount).Cells(2).Text = Nothing Then
                    CaldanixMsgBox.Show(CStr("Enter markup for " + ugTourTransRate.Rows(intTCount).Cells(1).Value), GStrMsgBoxCaption, CaldanixMsgBox.CYButtons.OK, CaldanixMsgBox.CYIcon.Information)
                    ' The cell is activated without first calling Focus on the grid, so the F2
                    ' keystroke goes to whichever control currently has focus.
                    ugTourTransRate.Rows(intTCount).Cells(2).Activated = True
                    SendKeys.Send("{F2}")
                    Return True
                End If
            Next
            For intTCCount = 0 To ugTourTransChildRate.Rows.Count - 1
                If ugTourTransChildRate.Rows(intTCCount).Cells(2).Text = Nothing Then
                    CaldanixMsgBox.Show(CStr("Enter child markup for " + ugTourTransChildRate.Rows(intTCCount).Cells(1).Value), GStrMsgBoxCaption, CaldanixMsgBox.CYButtons.OK, CaldanixMsgBox.CYIcon.Information)
                    ugTourTransChildRate.Rows(intTCCount).Cells(2).Activated = True
                    SendKeys.Send("{F2}")
                    Return True
                End If
            Next
            If ugTourFacilityRate.Rows.Count > 0 Then

                For intFAcount = 0 To ugTourFacilityRate.Rows.Count - 1
                    If ugTourFacilityRate.Rows(intFAcount).Cells(2).Text = Nothing Then
                        CaldanixMsgBox.Show(CStr("Enter  markup for " + ugTourFacilityRate.Rows(intFAcount).Cells(1).Value), GStrMsgBoxCaption, CaldanixMsgBox.CYButtons.OK, CaldanixMsgBox.CYIcon.Information)
                        ugTourFacilityRate.Rows(intFAcount).Cells(2).Activated = True
                        SendKeys.Send("{F2}")
                        Return True
                    End If
                Next
            End If
            If ugTourSuppRate.Rows.Count > 0 Then
                For intSCount = 0 To ugTourSuppRate.Rows.Count - 1
                    If ugTourSuppRate.Rows(intSCount).Cells(2).Text = Nothing Then
                        CaldanixMsgBox.Show(CStr("Enter  markup for " + ugTourSuppRate.Rows(intSCount).Cells(1).Value), GStrMsgBoxCaption, CaldanixMsgBox.CYButtons.OK, CaldanixMsgBox.CYIcon.Information)
                        ugTourSuppRate.Rows(intSCount).Cells(2).Activated = True
                        SendKeys.Send("{F2}")
                        Return True
                    End If
                Next
            End If
            ' Meal-plan markups are required only when both blnRateSheetType and blnMealPlan are
            ' set.
            If blnRateSheetType Then
                If blnMealPlan Then
                    If ugMealPlanMarkup.Rows.Count > 0 Then
                        For intMCount = 0 To ugMealPlanMarkup.Rows.Count - 1
                            If ugMealPlanMarkup.Rows(intMCount).Cells(2).Text = Nothing Then
                                CaldanixMsgBox.Show(CStr("Enter  markup for " + ugMealPlanMarkup.Rows(intMCount).Cells(1).Value), GStrMsgBoxCaption, CaldanixMsgBox.CYButtons.OK, CaldanixMsgBox.CYIcon.Information)
                                ugMealPlanMarkup.Rows(intMCount).Cells(2).Activated = True
                                SendKeys.Send("{F2}")
                                Return True
                            End If
                        Next
                    End If
                End If
            End If
        Catch ex As Exception
            ' Any exception is logged with the global company, user and interface ids, then shown
            ' to the user.
            objLog.WriteEventLog(CInt(GintCompanyID), CInt(GintUserID), CInt(GintInterfaceid), " ", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            ' Returning True here makes the caller treat an error the same as a failed check.
            Return True
        End Try
    End Function
#End Region
End Class
