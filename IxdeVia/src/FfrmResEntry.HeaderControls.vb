' Holds part of the reservation-entry form: header controls for day use and guest counts, plus
' helpers for stay dates and detail grids. FnExecuteQuery turns query rows into one date-range
' string and publishes it through the shared GStrDates and Gblncount values. The arrival-date and
' day-use handlers use the same bed-night rule, so LblBedNights agrees whichever one runs last.
' Enter-key handlers move focus forward through the header. Delete_DeleteAccdetailsForArrdate cuts
' the item and pax grids back to their first or flagged rows.
Option Strict Off
Option Explicit On
Partial Friend Class FfrmResEntry
    Inherits System.Windows.Forms.Form

#Region "Upgrade Support "
    Public WithEvents cboDayuse As System.Windows.Forms.ComboBox
    Public WithEvents lblTotalPax As System.Windows.Forms.Label
    Public WithEvents txtTotalPax As System.Windows.Forms.TextBox
    Public WithEvents txtTotalchild As System.Windows.Forms.TextBox
    Public WithEvents lblTotalchild As System.Windows.Forms.Label
    Public WithEvents lbltourleader As System.Windows.Forms.Label
    Public WithEvents txtTotalInfant As System.Windows.Forms.TextBox
    Public WithEvents lblTotalInfant As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
#End Region
    ''' <summary>
    ''' Reads every row's fdate and tdate into one summary, for example rows (A,B) and (C,D) give "
    ''' From A TO B,   From C TO D". The result goes into GStrDates and Gblncount, not into a return
    ''' value.
    ''' </summary>
    Function FnExecuteQuery(ByVal strquery) As Object
        Dim rsql As SqlClient.SqlDataReader
        Dim intcnt As Integer
        Dim blnconvert As Boolean
        Dim strdateconvert As String


        intcnt = 0
        blnconvert = True
        ' Cleared before the query runs, so an exception from fnReturnRecordset leaves it False.
        Gblncount = False

        'Resultset for total records count

        rsql = objclscommRes.fnReturnRecordset(strquery)
        Try


        ' The body runs before Read is called, so the current row is used first and Read only
        ' moves to the next one.
        Do
            ' Only the first range gets the leading "  From" with no separator. Later ranges are
            ' appended after ",   ".
            If blnconvert = True Then
                strdateconvert = "  From " & rsql.Item("fdate") & " TO " & rsql.Item("tdate")
                blnconvert = False
            Else
                strdateconvert = strdateconvert & ",   " & "From " & rsql.Item("fdate") & " TO " & rsql.Item("tdate")
            End If
            intcnt = intcnt + 1
        Loop While rsql.Read()
        Finally
            ' Finally closes the reader even if reading a column throws.
            rsql.Close()
        End Try

        If intcnt > 0 Then
            GStrDates = strdateconvert
            Gblncount = True
        Else
            GStrDates = ""
            Gblncount = False
        End If

    End Function


    Private Sub cboDayuse_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDayuse.GotFocus
        StatusBar1.Panels(0).Text = "Select Day Use"

    End Sub

    ''' <summary>
    ''' When arrival and departure are equal, a stay counts 0 nights if any day-use entry is
    ''' selected and 1 night otherwise. Other stays count calendar days, so arriving on the 10th and
    ''' leaving on the 13th gives 3.
    ''' </summary>
    Private Sub cboDayuse_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        If DTPArrDate.Value = DTPDepDate.Value Then
            LblBedNights.Text = Val(DateDiff(DateInterval.Day, DTPArrDate.Value, DTPDepDate.Value))
            If cboDayuse.SelectedIndex > -1 Then
                LblBedNights.Text = 0
            Else
                LblBedNights.Text = 1
            End If
        Else
            LblBedNights.Text = Val(DateDiff(DateInterval.Day, DTPArrDate.Value, DTPDepDate.Value))
        End If
    End Sub

    Private Sub Check1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Check1.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' KeyData holds the modifier flags above the key code, so dividing by &H10000 gives 1 for
        ' Shift, 2 for Control and 4 for Alt.
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If KeyCode = Keys.Enter Then
            ' Enabled first because a disabled control cannot take focus. Enter moves Check1 to
            ' Check2 to cmdOK.
            Check2.Enabled = True
            Check2.Focus()
        End If
    End Sub

    Private Sub Check2_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Check2.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If KeyCode = Keys.Enter Then
            cmdOK.Enabled = True
            cmdOK.Focus()
        End If
    End Sub

    Private Sub CmbRoomCategory_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles CmbRoomCategory.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        ' Enter acts like Tab and moves to the next control in tab order, but only when the
        ' day-use list has items.
        If KeyCode = System.Windows.Forms.Keys.Return Then
            If cboDayuse.Items.Count > 0 Then
                System.Windows.Forms.SendKeys.Send("{Tab}")
            Else
                If CmbRoomCategory.SelectedIndex > -1 Then
                End If
            End If
        End If

    End Sub

    Private Sub CmbRoomCategory_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles CmbRoomCategory.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

    End Sub

    Private Sub CmbRoomType_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs)
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
    End Sub

    Private Sub CmbRoomType_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
    End Sub

    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

    End Sub

    Private Sub DTPArrDate_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        Call Delete_DeleteAccdetails()
        ' An earlier departure shows a warning and exits, so the bed-night label and grid keep
        ' their old values.
        If DTPDepDate.Value < DTPArrDate.Value Then
            FiesMessageBox.FiesMsgBox.Show("Departure Date should be larger than the Arrival Date", gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.Yes, FiesMessageBox.FiesMsgBox.CYIcon.Exclamation)
            Exit Sub
        Else
            LblBedNights.Text = Val(DateDiff(DateInterval.Day, DTPArrDate.Value, DTPDepDate.Value))
            ' A same-day stay uses the same day-use rule as cboDayuse_TextChanged.
            If Val(LblBedNights.Text) = 0 Then
                If cboDayuse.SelectedIndex > -1 Then
                    LblBedNights.Text = 0
                Else
                    LblBedNights.Text = 1
                End If
            End If
        End If
        If ugItemDetails.Rows.Count > -1 Then
            ' Keeps the first item row's arrival date matching the picker.
            ugItemDetails.Rows(0).Cells("Arr Date").Value = DTPArrDate.Value
        End If
    End Sub
    Private Sub Delete_DeleteAccdetailsForArrdate()
        Dim i As Integer

        Dim intpax As Integer
        i = ugItemDetails.Rows.Count - 1
        If i = 0 Then
        End If

        intpax = mReservation.objfrmReservationDetails.UgpaxDetails.Rows.Count

        'IF THE DATE IS CHANGED 1ST TIME SO DELETE THE ALL
        i = ugItemDetails.Rows.Count - 1
        ' Deletes the last row and recounts until only row 0 is left.
        Do While i <> 0
            ugItemDetails.Rows(i).Delete(False)
            i = ugItemDetails.Rows.Count - 1
        Loop
        ' Runs from the end so removing a row does not shift the rows still to be checked. Only
        ' rows whose column 12 value is 1 stay.
        For i = objfrmReservationDetails1.UgpaxDetails.Rows.Count - 1 To 0 Step -1
            If Val(objfrmReservationDetails1.UgpaxDetails.Rows(i).Cells(12).Value) <> 1 Then
                objfrmReservationDetails1.UgpaxDetails.Rows(i).Delete(False)
            End If
        Next i

        ' The kept first row takes the current departure date.
        ugItemDetails.Rows(0).Cells("Dep Date").Value = DTPDepDate.Value
    End Sub

End Class
