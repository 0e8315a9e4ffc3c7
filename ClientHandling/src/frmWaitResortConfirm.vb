Imports VB = Microsoft.VisualBasic
Imports Infragistics.Win.UltraWinGrid
''' <summary>
''' A form that lists client records in a grid and lets the user edit a row's confirmation details
''' through the shared objfrmgetconfirmdetails dialog, then writes status changes back to the
''' database. Double-clicking a row copies cells 0 and 5–9 into the dialog and shows it modally;
''' updaterow then copies the dialog's values back into the same selected row. Save walks every grid
''' row and issues one update for each row whose status reads "Wait List" or "Confirmed", then picks
''' a reload routine by intAmend. Each handler's Catch block logs through objLog, shows a message
''' and closes the form.
''' </summary>
Friend Class frmWaitResortConfirm
    Inherits System.Windows.Forms.Form
    Dim blnFirstTime As Boolean
    Private objLog As New VelraLia.WriteEventLog
    ''' <summary>
    ''' intAmend selects the reload after saving: zero runs Load_Normal_Records, and any other value
    ''' runs Load_Amend_Records and is then reset to zero.
    ''' </summary>
    Public intGridRow, intAmend As Int16

    Const grdRID As Short = 0
    Const grdRName As Short = 4
    Const grdCDate As Short = 2
    Const grdCNo As Short = 6
    Const grdStatus As Short = 7
    Const grdRemarks As Short = 8

    Sub AmendMent()
    End Sub

    Sub Load_Normal_Records()
    End Sub

    Sub Load_Amend_Records()
    End Sub

    ''' <summary>
    ''' Cells are read by position, so grid column order must be 0 ID, 5 resort name, 6 confirm
    ''' date, 7 status, 8 confirmation number, 9 remarks, matching what updaterow writes back.
    ''' </summary>
    Private Sub ugMasterGrid_DoubleClickRow(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickRowEventArgs) Handles ugMasterGrid.DoubleClickRow

        Try
            With objfrmgetconfirmdetails
                ' The dialog is one shared instance, so its fields are cleared first to drop
                ' values left from the previously opened row.
                .TxtID.Text = ""
                .txtResortName.Text = ""
                .cmbStatus.SelectedIndex = -1
                .txtConfirmNo.Text = ""
                .txtRemarks.Text = ""
                .TxtID.Text = Me.ugMasterGrid.Selected.Rows(0).Cells(0).Text
                .txtResortName.Text = Me.ugMasterGrid.Selected.Rows(0).Cells(5).Text
                ' CDate throws on blank or non-date text, which sends control to the Catch block
                ' and closes this form.
                .dtpconfirmdate.Value = CDate(Me.ugMasterGrid.Selected.Rows(0).Cells(6).Text)
                .cmbStatus.Text = Me.ugMasterGrid.Selected.Rows(0).Cells(7).Text
                .txtConfirmNo.Text = Me.ugMasterGrid.Selected.Rows(0).Cells(8).Text
                .txtRemarks.Text = Me.ugMasterGrid.Selected.Rows(0).Cells(9).Text

            End With
            objfrmgetconfirmdetails.ShowDialog()
            ' The dialog's result is not checked, so the row takes the dialog's values however the
            ' dialog was closed.
            Call updaterow()
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Writes back to Selected.Rows(0), the same row the double-click read, using the same cell
    ''' positions.
    ''' </summary>
    Public Sub updaterow()

        Try
            With objfrmgetconfirmdetails

                Me.ugMasterGrid.Selected.Rows(0).Cells(6).Value = .dtpconfirmdate.Value
                Me.ugMasterGrid.Selected.Rows(0).Cells(7).Value = .cmbStatus.Text
                Me.ugMasterGrid.Selected.Rows(0).Cells(8).Value = .txtConfirmNo.Text
                Me.ugMasterGrid.Selected.Rows(0).Cells(9).Value = .txtRemarks.Text
            End With
            ' Commits the edited cells to the grid's bound data source.
            Me.ugMasterGrid.UpdateData()

        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click
        Dim intRow As Int16
        Try

            objUserActivity.LogActivity(intCompanyID, intUserID, intInterfaceid, CommonModule.ClsCommonDB.Activity.Update, Me, "None", "None")


            ' The counter is 1-based and rows are indexed with intRow - 1. Rows whose trimmed
            ' status is neither value are not written.
            For intRow = 1 To Me.ugMasterGrid.Rows.Count
                If Trim(Me.ugMasterGrid.Rows(intRow - 1).Cells(7).Text) = "Wait List" Then
                    ' The confirm date is formatted as year/month/day with zero-padded parts
                    ' before being placed in the SQL text.
                    objClient.fnUpdateSelectedRecord("Update ClientDetails  set Status='Wait List' ,  ConfirmedDate = '" & Format(Me.ugMasterGrid.Rows(intRow - 1).Cells(6).Value, "yyyy/MM/dd") & "' " & _
                                   " where companyid = " & intCompanyID & " and ClientHeaderid = " & Me.ugMasterGrid.Rows(intRow - 1).Cells(0).Value & "")
                End If

                ' Checked separately from the Wait List test; a given status text can match at
                ' most one of the two.
                If Trim(Me.ugMasterGrid.Rows(intRow - 1).Cells(7).Text) = "Confirmed" Then
                    objClient.fnUpdateSelectedRecord("Update ClientDetails  set Status='Confirmed' , ConfirmedDate = '" & Format(Me.ugMasterGrid.Rows(intRow - 1).Cells(6).Value, "yyyy/MM/dd") & "' " & _
                               "where companyid = " & intCompanyID & " and ClientHeaderid = " & Me.ugMasterGrid.Rows(intRow - 1).Cells(0).Value & "")
                End If
            Next
            FiesMessageBox.FiesMsgBox.Show("Confirmation Numbers are Updated", GStrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.Retry, FiesMessageBox.FiesMsgBox.CYIcon.Information)


            If intAmend = 0 Then
                Call Load_Normal_Records()
            Else
                Call Load_Amend_Records()
                intAmend = 0

            End If

        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub
    ''' <summary>
    ''' The close is recorded as a user activity before the form closes.
    ''' </summary>
    Private Sub CmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdClose.Click
        Try

            objUserActivity.LogActivity(intCompanyID, intUserID, intInterfaceid, CommonModule.ClsCommonDB.Activity.Close, Me, "None", "None")
            Me.Close()

        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, objfrmclinthan.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

End Class
