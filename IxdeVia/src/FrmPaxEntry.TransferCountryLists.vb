' Fills the arrival and departure transfer-type combo boxes with the transfer types linked to the
' resort selected on objfrmReservationDetails1, limited to the current company, and fills the
' country combo from the country table. Both transfer loaders build their SQL from that resort
' combo's SelectedValue, so a resort must be chosen first. The rest handles keyboard and focus
' behaviour for the passenger text boxes and shows or hides the remarks box by resizing the form,
' logging each toggle.
Option Strict Off
Option Explicit On

Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports CommonModule.ClsCommonDB

Partial Friend Class FrmPaxEntry
    Inherits System.Windows.Forms.Form

    'Add Arrival Transfer Type list.
    Public Sub Arr_Transfer_Load()

        Try
            ' Joining on both TransferTypeID and CompanyID keeps a resort mapping from matching
            ' another company's type with the same ID; ResortID comes back as a third column.
            objclscommRes.PopulateComboMultipleTable(CmbArrTransfer, "SELECT     dbo.TransferType.TransferTypeID, dbo.TransferType.TransferDescription, dbo.ResortTransferTypes.ResortID " & _
                                        "fROM         dbo.TransferType INNER JOIN " & _
                                        "     dbo.ResortTransferTypes ON dbo.TransferType.TransferTypeID = dbo.ResortTransferTypes.TransferTypeID AND   dbo.TransferType.CompanyID = dbo.ResortTransferTypes.Companyid " & _
                                        "WHERE     (dbo.TransferType.CompanyID = " & GintCompanyID & " ) AND (dbo.ResortTransferTypes.ResortID =" & objfrmReservationDetails1.cmbResortName.SelectedValue & " )")
        Catch ex As Exception
            ' Any failure, such as an empty resort value leaving the SQL malformed, is shown as a
            ' warning rather than raised.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)

        End Try

    End Sub
    'Add Departure Transfer Type list.
    Public Sub Dep_Transfer_Load()

        Try
            ' Uses the same join as the arrival list but returns only ID and description, sorted
            ' by description descending.
            objclscommRes.PopulateComboMultipleTable(CmbDepTransfer, "SELECT      dbo.TransferType.TransferTypeID, dbo.TransferType.TransferDescription " & _
                "FROM dbo.TransferType INNER JOIN dbo.ResortTransferTypes ON dbo.TransferType.CompanyID = dbo.ResortTransferTypes.Companyid AND         dbo.TransferType.TransferTypeID = dbo.ResortTransferTypes.TransferTypeID          WHERE(dbo.ResortTransferTypes.ResortID = " & objfrmReservationDetails1.cmbResortName.SelectedValue & _
                ") and dbo.TransferType.companyid=" & GintCompanyID & " ORDER BY dbo.TransferType.TransferDescription DESC")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)

        End Try

    End Sub


    Public Sub Load_Country()

        ' Passes table, display column, value column and a filter whose text also carries the
        ' ORDER BY.
        objclscommRes.PopulateCombo(cmbCountry, "country", " Nationality", "countryid", "companyid = " & GintCompanyID & " order by Nationality")

    End Sub
    Private Sub TxtPaxName_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles TxtPaxName.KeyPress
		obclscommGen.NoSingleQuotesValidation(eventArgs, Nothing)
	End Sub

	Private Sub TxtRoomSharing_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtRoomSharing.Enter
		' Only the length is set, so the whole ID is highlighted only when the caret sits at the
		' start.
		TxtRoomSharing.SelectionLength = Len(TxtRoomSharing.Text)
	End Sub
	Private Sub TxtRoomSharing_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtRoomSharing.GotFocus
		statusbar.Panels.Item(0).Text = "Enter Sharing ID"
	End Sub

	Private Sub TxtRoomSharing_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles TxtRoomSharing.KeyDown
		' Return on an empty box keeps focus there; otherwise a Tab keystroke moves on.
		If eventArgs.KeyCode = System.Windows.Forms.Keys.Return Then
			If TxtRoomSharing.Text = "" Then
				TxtRoomSharing.Focus()
			Else
				System.Windows.Forms.SendKeys.Send("{Tab}")
			End If
		End If
	End Sub

	Private Sub TxtRoomSharing_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles TxtRoomSharing.KeyPress
		obclscommGen.NoSingleQuotesValidation(eventArgs, Nothing)
	End Sub

	Private Sub updateAllPax()
	End Sub
	Private Sub CmdClose_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)

	End Sub

	Private Sub cmdRemarks_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemarks.Click
		' Height 235 is the collapsed layout; any other height collapses back to 235.
		If Me.Height = 235 Then
			Me.Height = 318
			Me.txtPRemarks.Visible = True
			Me.txtPRemarks.Focus()
		Else
			Me.Height = 235
			Me.txtPRemarks.Visible = False
		End If

		' Records a modify activity on every toggle, whether opening or closing.
		objUserActivity.LogActivity(GintCompanyID, GintUserID, mReservation.GintInterfaceID, CommonModule.ClsCommonDB.Activity.Mofidy, Me, "None", "None")
	End Sub
End Class
