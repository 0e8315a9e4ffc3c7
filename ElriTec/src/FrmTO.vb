' Lets the user pick a tour operator, see that operator's contracts, and open, add or delete them.
' The caller sets Tag to "New" or "edit" before the form loads, and in edit mode the global
' intToconid names the contract to show first. Picking an operator fills LstData with one entry
' per contract and resort, each carrying the contract id as its item data, and selecting an entry
' copies that contract's number and signer into the text boxes. Edit opens objfrmTOContract
' modally with action "E". Add first reveals cboResortList, and committing a resort contract there
' copies its periods and allotments into that dialog's grid and opens it with action "A". Delete
' removes the selected contract from six tables in one transaction, and after each dialog or
' delete loadlist rebuilds the list from the database.
Option Strict Off
Option Explicit On
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.SqlClient
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Friend Class FrmTO
	Inherits System.Windows.Forms.Form
	Public GintResortid As Short
	Dim objCommondb As Object
	Dim objCommonFn As Object
	''' <summary>
	''' While this is True, CboTOList_SelectedIndexChanged does nothing. Load sets it True while it
	''' fills the combos, so that filling the operator list does not trigger a credit-limit lookup
	''' or a list reload, and sets it False once both combos are filled.
	''' </summary>
	Dim blnFirst As Boolean
	''' <summary>
	''' In edit mode Load sets this to the TOID read from the header of contract intToconid, and
	''' then uses it to select that operator in the combo.
	''' </summary>
	Public intToid As Integer
	''' <summary>
	''' Holds the contract id of the selected list item, captured by CmdDelete_Click. Every delete
	''' condition in that method uses it, so all six tables are cleared for the same contract.
	''' </summary>
	Dim inttocontID As Integer
	''' <summary>
	''' This reader is shared by Load, loadlist, both SelectedIndexChanged handlers and the list
	''' selection handler; each query replaces the previous reader.
	''' cboResortList_SelectionChangeCommitted declares its own local reader instead.
	''' </summary>
	Dim dr As System.Data.SqlClient.SqlDataReader
	''' <summary>
	''' Res and Restrans exist only for the delete: Res is replaced with the connection from
	''' objclsComnRes.ConString, and the transaction is begun on it so that the six deletes commit
	''' or roll back together.
	''' </summary>
	Dim Restrans As SqlTransaction
	Dim Res As New SqlConnection
    Private objLog As New VelraLia.WriteEventLog
    Dim blnformkeypress As Boolean
    Dim blnOk As Boolean

	Private Sub cboResortList_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboResortList.Enter

		Try
			StatusBar.Panels(0).Text = " Select the Resort.....If valid will be loaded for entering the Contract..."

        Catch ex As Exception
            ' On any error the exception is written to the event log together with the company,
            ' user and interface ids and the tag of objfrmTOResLst, the message is shown, and this
            ' form closes. Most handlers below end with the same three steps.
            objLog.WriteEventLog(CInt(GintCompanyID), CInt(GintUserID), CInt(GintInterfaceID), CStr(objfrmTOResLst.Tag), "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()

        End Try

	End Sub

	Private Sub CboTOList_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CboTOList.Enter

		Try
			StatusBar.Panels(0).Text = " Select the Tour Operator.....If valid will be loaded for entering the Contract..."
        Catch ex As Exception
            objLog.WriteEventLog(CInt(GintCompanyID), CInt(GintUserID), CInt(GintInterfaceID), CStr(objfrmTOResLst.Tag), "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()

        End Try

	End Sub

	Private Sub CboTOList_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CboTOList.KeyPress

		Try
			' Enter is not passed on to the list, which would drop the pick there.
			If e.KeyChar = ChrW(13) Then e.Handled = True

        Catch ex As Exception
            objLog.WriteEventLog(CInt(GintCompanyID), CInt(GintUserID), CInt(GintInterfaceID), CStr(objfrmTOResLst.Tag), "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()

        End Try

	End Sub

	''' <summary>
	''' Enter with no operator text keeps focus on the combo so an operator must be chosen first;
	''' with text present, focus moves on to the Signed By box.
	''' </summary>
	Private Sub CboTOList_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles CboTOList.KeyDown

		Try
			Dim KeyCode As Short = eventArgs.KeyCode
			Dim Shift As Short = eventArgs.KeyData \ &H10000
			If eventArgs.KeyCode = System.Windows.Forms.Keys.Return Then
				If CboTOList.Text = "" Then
					CboTOList.Focus()
					Exit Sub
				End If
				txtSignedBy.Focus()
			End If
        Catch ex As Exception
            objLog.WriteEventLog(CInt(GintCompanyID), CInt(GintUserID), CInt(GintInterfaceID), CStr(objfrmTOResLst.Tag), "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()

        End Try

	End Sub

	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

		Try
			Me.Close()

        Catch ex As Exception
            objLog.WriteEventLog(CInt(GintCompanyID), CInt(GintUserID), CInt(GintInterfaceID), CStr(objfrmTOResLst.Tag), "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()

        End Try


	End Sub

	Private Sub dtpdate_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles dtpdate.Enter

		Try
			StatusBar.Panels(0).Text = " Modify the Contract Date..."

        Catch ex As Exception
            objLog.WriteEventLog(CInt(GintCompanyID), CInt(GintUserID), CInt(GintInterfaceID), CStr(objfrmTOResLst.Tag), "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()

        End Try

	End Sub

	Private Sub FrmTO_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated

		Try
			CboTOList.Focus()
			' The list is rebuilt on every activation.
			loadlist()

        Catch ex As Exception
            objLog.WriteEventLog(CInt(GintCompanyID), CInt(GintUserID), CInt(GintInterfaceID), CStr(objfrmTOResLst.Tag), "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()

        End Try

	End Sub


	''' <summary>
	''' The mode comes from Tag: "New" fills the two combos only, and "edit" also selects the
	''' operator of contract intToconid and lists that operator's contracts. Any other Tag value
	''' skips both branches and leaves both combos empty.
	''' </summary>
	Private Sub FrmTO_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Try
			blnFirst = True
			Label1.Visible = False
			cboResortList.Visible = False

			' Formatting the product date to text and converting it back drops the time of day, so
			' the picker starts at midnight of that date.
			dtpdate.Value = CDate(Format(dtmProductDateTC, "dd/MM/yyyy"))
			If Tag = "New" Then
				LstData.Items.Clear()
				blnFirst = True
				' Only operators of the current company with TOID above zero are offered, sorted
				' by name.
				objclsComnRes.PopulateCombo(CboTOList, "TourOperator", "TOName", "TOid", "companyid = " & GintCompanyID & " and TOID >0  order by TOname")
				' Offers one entry per non-cancelled resort contract of this company. The first
				' column is rescontractid, which cboResortList_SelectionChangeCommitted later
				' reads as row(0). The text joins the resort name with the earliest from date and
				' the earliest to date among the contract's details, each cast to an 11-character
				' string.
				objclsComnRes.PopulateComboMultipleTable(cboResortList, "Select Distinct ch.rescontractid,(R.Name  + '- from '+  cast(min(cd.fromdate) as  varchar(11) )  + ' to ' +  cast(min(cd.todate) as  varchar(11))) from Resort R,ResortContractHEader ch ,ResortContractDetail cd where ch.companyid = " & GintCompanyID & " And r.companyid = ch.companyid  and r.resortid=ch.resortid and ch.companyid= cd.companyid and ch.rescontractid = cd.rescontractid and ch.Cancelled=0 group by r.name,ch.rescontractid")
				blnFirst = False
			ElseIf Tag = "edit" Then
				blnFirst = True
				objclsComnRes.PopulateCombo(CboTOList, "TourOperator", "TOName", "TOid", "companyid = " & GintCompanyID & " and TOID >0  order by TOname")
				objclsComnRes.PopulateComboMultipleTable(cboResortList, "Select Distinct ch.rescontractid,(R.Name  + '- from '+  cast(min(cd.fromdate) as  varchar(11) )  + ' to ' +  cast(min(cd.todate) as  varchar(11))) from Resort R,ResortContractHEader ch ,ResortContractDetail cd where ch.companyid = " & GintCompanyID & " And r.companyid = ch.companyid  and r.resortid=ch.resortid and ch.companyid= cd.companyid and ch.rescontractid = cd.rescontractid and ch.Cancelled=0  group by r.name,ch.rescontractid")
				blnFirst = False
                ' Val turns an empty or non-numeric result into 0. Zero matches no entry, because
                ' the combo only holds TOIDs above zero, so the operator combo would then stay
                ' unselected.
                intToid = Val(objclsComnRes.fnReturnField("select toid from tocontractheader where TocontractID = " & intToconid & ""))
                ' blnFirst is already False here, so setting the value raises
                ' CboTOList_SelectedIndexChanged in edit mode: it may look up the credit limit and
                ' prefix, it clears Signed By, and it fills LstData before the lines below clear
                ' and rebuild the list.
                CboTOList.SelectedValue = intToid
                intresid = intToid
				LstData.Items.Clear()
				If CboTOList.SelectedIndex > -1 Then
                    ' Returns one row per contract and resort with the earliest FromDate and the
                    ' latest TOdate. The inner join to tocontractallotmentdetail means a contract
                    ' with no allotment rows does not appear in the list at all.
                    dr = objclsComnRes.fnReturnRecordset("Select th.tocontractid,re.NAMe , min(tc.FromDate) ,max(tc.TOdate)  from Tocontractheader th,toContractDetail tc , tocontractallotmentdetail ta, resort re where  th.companyid=" & GintCompanyID & " and th.companyid=tc.companyid   and th.companyid=ta.companyid and  th.tocontractid = tc.tocontractid And tc.ToContractDetailID =   ta.ToContractDetailID  and tc.resortid=re.resortid  and re.companyid=th.companyid and  th.TOID=" & intToid & " group by th.tocontractid,re.name ")
					If dr.HasRows Then
						' The loop reads the current row before it calls Read, so it takes the
						' reader as already standing on its first row; each Read then moves on,
						' and the loop exits when no row is left.
						Do
                            ' The contract id is stored as the item data and the text is for
                            ' display only. For example, contract 42 at a resort named Palm
                            ' becomes " Resort -->  Palm  from  <dd/MM/yyyy>  to  <dd/MM/yyyy>"
                            ' with item data 42.
                            LstData.Items.Add(New VB6.ListBoxItem(CStr(" Resort -->  " & dr("NAMe") & "  from     " & Format(dr.GetValue(2), "dd/MM/yyyy") & "     to      " & VB6.Format(dr.GetValue(3), "dd/MM/yyyy")), CInt(Val(dr("tocontractid")))))
							If dr.Read Then
							Else
								Exit Do
							End If
						Loop
                    End If
				End If
				' The header fields are filled only when the operator has at least one listed
				' contract. They come from contract intToconid itself, whichever list item is
				' selected; a null ContractNO or Signedby leaves that box unchanged.
				If LstData.Items.Count > 0 Then
					dr = objclsComnRes.fnReturnRecordset(" Select * from TOContractHeader where TocontractId=" & intToconid & " and companyid=" & GintCompanyID & "")
					If dr.HasRows Then
						If Not IsDBNull(dr.Item("ContractNO")) Then
							txtContractNo.Text = dr.Item("ContractNO")
						End If
						If Not IsDBNull(dr.Item("Signedby")) Then
							txtSignedBy.Text = dr.Item("Signedby")
						End If
					End If
				End If
			End If

			CboTOList.Focus()
        Catch ex As Exception
            objLog.WriteEventLog(CInt(GintCompanyID), CInt(GintUserID), CInt(GintInterfaceID), CStr(objfrmTOResLst.Tag), "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()

        End Try

	End Sub


	''' <summary>
	''' A double-click does exactly what the Edit button does, including its checks for an operator
	''' and a selected item.
	''' </summary>
	Private Sub LstData_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles LstData.DoubleClick
		CmdEdit_Click(sender, e)
	End Sub

	Private Sub LstData_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles LstData.SelectedIndexChanged

		Try
			' GetItemData returns the contract id stored when the item was added. A null column
			' leaves its box holding whatever text it had before, which may belong to the
			' previously selected contract.
			If LstData.SelectedIndex > -1 Then
				dr = objclsComnRes.fnReturnRecordset(" Select * from TOContractHeader where TocontractId=" & VB6.GetItemData(LstData, LstData.SelectedIndex) & " and companyid=" & GintCompanyID & "")
				If dr.HasRows Then
					If Not IsDBNull(dr.Item("ContractNO")) Then
						txtContractNo.Text = dr.Item("ContractNO")
					End If
					If Not IsDBNull(dr.Item("Signedby")) Then
						txtSignedBy.Text = dr.Item("Signedby")
					End If
				End If
			End If
        Catch ex As Exception
            objLog.WriteEventLog(CInt(GintCompanyID), CInt(GintUserID), CInt(GintInterfaceID), CStr(objfrmTOResLst.Tag), "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()

        End Try


	End Sub

	Private Sub LstData_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles LstData.KeyDown

		Try
			Dim KeyCode As Short = eventArgs.KeyCode
			Dim Shift As Short = eventArgs.KeyData \ &H10000
			' With a contract selected, Enter moves to Edit; otherwise it moves to Add.
			If KeyCode = System.Windows.Forms.Keys.Enter Then
				If LstData.SelectedIndex > -1 Then
					CmdEdit.Enabled = True
					CmdEdit.Focus()
					Exit Sub
				End If
				cmdadd.Enabled = True
				cmdadd.Focus()
			End If
        Catch ex As Exception
            objLog.WriteEventLog(CInt(GintCompanyID), CInt(GintUserID), CInt(GintInterfaceID), CStr(objfrmTOResLst.Tag), "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()

        End Try


	End Sub

	Private Sub txtSignedBy_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSignedBy.Enter

		Try
			StatusBar.Panels(0).Text = " Enter the person signing the T/O contract..."

        Catch ex As Exception
            objLog.WriteEventLog(CInt(GintCompanyID), CInt(GintUserID), CInt(GintInterfaceID), CStr(objfrmTOResLst.Tag), "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()

        End Try

	End Sub

	Private Sub txtSignedBy_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtSignedBy.KeyDown

		Try
			Dim KeyCode As Short = eventArgs.KeyCode
			Dim Shift As Short = eventArgs.KeyData \ &H10000
			' With more than one listed contract, Enter sends the user to the list to choose one.
			' With one contract or none it goes straight to Add, so a single contract is never
			' reached this way.
			If eventArgs.KeyCode = System.Windows.Forms.Keys.Return Then
				If LstData.Items.Count > 1 Then
					LstData.Enabled = True
					LstData.Focus()
					Exit Sub
				End If
				cmdadd.Enabled = True
				cmdadd.Focus()
			End If
        Catch ex As Exception
            objLog.WriteEventLog(CInt(GintCompanyID), CInt(GintUserID), CInt(GintInterfaceID), CStr(objfrmTOResLst.Tag), "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()

        End Try

	End Sub

	Private Sub cmdadd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdadd.Click

		Try
        ' The Add activity is logged before any check, so it is recorded even when no operator is
        ' selected and the method exits.
        objclsComnRes.LogActivity(CInt(GintCompanyID), CInt(GintUserID), CInt(GintInterfaceID), CommonModule.ClsCommonDB.Activity.Add, Me, "None", "None")
			If CboTOList.SelectedIndex = -1 Then
				FiesMessageBox.FiesMsgBox.Show("Select Tour Operator", GMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.OK, FiesMessageBox.FiesMsgBox.CYIcon.Warning)
				CboTOList.Focus()
				Exit Sub
			ElseIf cmdadd.Text = "       &Add" Then
				objfrmTOContract.strAction = "A"
				Label1.Visible = True
				cboResortList.Visible = True
				cboResortList.Focus()
			End If
        Catch ex As Exception
            objLog.WriteEventLog(CInt(GintCompanyID), CInt(GintUserID), CInt(GintInterfaceID), CStr(objfrmTOResLst.Tag), "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()

        End Try

	End Sub

	Private Sub CmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdEdit.Click

		Try
        ' The Edit activity is logged first, and the resort contract picker is hidden so that a
        ' pending Add is dropped.
        objclsComnRes.LogActivity(CInt(GintCompanyID), CInt(GintUserID), CInt(GintInterfaceID), CommonModule.ClsCommonDB.Activity.Edit, Me, "None", "None")
            Label1.Visible = False
            cboResortList.Visible = False

			' Both an operator and a listed contract must be chosen; each missing one is reported
			' in the status bar rather than in a message box, and focus moves to the control that
			' still needs input.
			If CboTOList.Text = "" Then
				StatusBar.Panels(0).Text = " Select a TourOperator...."
				CboTOList.Enabled = True
				CboTOList.Focus()
                Exit Sub

			ElseIf LstData.SelectedIndex < 0 Then
				StatusBar.Panels(0).Text = "Select an Item...."""
				LstData.Focus()
				Exit Sub
            End If

            ' The dialog is modal. When it closes, the list is rebuilt.
            objfrmTOContract.strAction = "E"
            objfrmTOContract.ShowDialog()
            loadlist()

        Catch ex As Exception
            objLog.WriteEventLog(CInt(GintCompanyID), CInt(GintUserID), CInt(GintInterfaceID), CStr(objfrmTOResLst.Tag), "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()

        End Try

	End Sub


	Private Sub AddToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddToolStripMenuItem.Click
		Try
		' Each menu item passes its button as the sender and runs the same handler, so menu and
		' button share one path and one set of checks.
		cmdadd_Click(cmdadd, New System.EventArgs())
        Catch ex As Exception
            objLog.WriteEventLog(CInt(GintCompanyID), CInt(GintUserID), CInt(GintInterfaceID), CStr(objfrmTOResLst.Tag), "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()

		End Try
	End Sub

	Private Sub cmdclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdclose.Click

		Try
			' The shared flagClose is set before Close, so it is already True by the time the
			' form's closing runs.
			flagClose = True
			Me.Close()

        Catch ex As Exception
            objLog.WriteEventLog(CInt(GintCompanyID), CInt(GintUserID), CInt(GintInterfaceID), CStr(objfrmTOResLst.Tag), "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()

        End Try


	End Sub

	Private Sub CloseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseToolStripMenuItem.Click
		Try
			cmdclose_Click(cmdclose, New System.EventArgs())
        Catch ex As Exception
            objLog.WriteEventLog(CInt(GintCompanyID), CInt(GintUserID), CInt(GintInterfaceID), CStr(objfrmTOResLst.Tag), "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()

		End Try
	End Sub

	Private Sub EditToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditToolStripMenuItem.Click
		Try
			CmdEdit_Click(CmdEdit, New System.EventArgs())
        Catch ex As Exception
            objLog.WriteEventLog(CInt(GintCompanyID), CInt(GintUserID), CInt(GintInterfaceID), CStr(objfrmTOResLst.Tag), "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()

        End Try
	End Sub

	Private Sub DeleteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteToolStripMenuItem.Click
		Try
			CmdDelete_Click(CmdDelete, New System.EventArgs())
        Catch ex As Exception
            objLog.WriteEventLog(CInt(GintCompanyID), CInt(GintUserID), CInt(GintInterfaceID), CStr(objfrmTOResLst.Tag), "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()

		End Try
	End Sub

	Private Sub CmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdDelete.Click
		Try
        ' The Delete activity is logged before the selection check and before the confirmation, so
        ' it is also recorded when the user cancels.
        objclsComnRes.LogActivity(CInt(GintCompanyID), CInt(GintUserID), CInt(GintInterfaceID), CommonModule.ClsCommonDB.Activity.Delete, Me, "None", "None")
			If LstData.SelectedIndex > -1 Then
				inttocontID = VB6.GetItemData(LstData, LstData.SelectedIndex)
				If FiesMessageBox.FiesMsgBox.Show(" Do you want to delete this contract with the T/O ?", GMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.YesNo, FiesMessageBox.FiesMsgBox.CYIcon.Question) = System.Windows.Forms.DialogResult.No Then
					Exit Sub
				End If
                ' If the connection is already open it is closed and reopened, so the transaction
                ' always starts on a connection opened here.
                Res = objclsComnRes.ConString

                If Res.State = ConnectionState.Open Then
                    Res.Close()
                End If
                Res.Open()
                Restrans = Res.BeginTransaction()

                Try

                    ' Rows go from the most dependent table up, with TOContractHeader deleted
                    ' last, and every condition also filters on the company id. If any step
                    ' throws, the inner Catch rolls back all six deletes together, so no contract
                    ' is ever left partly deleted.
                    objclsComnRes.TransactionfnDeleteSelectedRecord("ToContractAllotmentDetail", Restrans, Res, "CompanyId=" & GintCompanyID & " and  ToContractID = " & inttocontID & "")
                    objclsComnRes.TransactionfnDeleteSelectedRecord("ToContractDetail", Restrans, Res, "CompanyId=" & GintCompanyID & " and ToContractID = " & inttocontID & "")
                    objclsComnRes.TransactionfnDeleteSelectedRecord("TocontractTandC", Restrans, Res, "CompanyId=" & GintCompanyID & " and ToContractID = " & inttocontID & "")
                    objclsComnRes.TransactionfnDeleteSelectedRecord("TourOperatorResortDetail", Restrans, Res, "CompanyId=" & GintCompanyID & " and ToContractID = " & inttocontID & "")
                    objclsComnRes.TransactionfnDeleteSelectedRecord("TOContractRateSheet", Restrans, Res, "CompanyId=" & GintCompanyID & " and ToContractID = " & inttocontID & "")
                    objclsComnRes.TransactionfnDeleteSelectedRecord("TOContractHeader", Restrans, Res, "CompanyId=" & GintCompanyID & " and ToContractID = " & inttocontID & "")

                    Restrans.Commit()

                Catch ex As Exception
                    Restrans.Rollback()
                    objLog.WriteEventLog(CInt(GintCompanyID), CInt(GintUserID), CInt(GintInterfaceID), CStr(objfrmTOResLst.Tag), "Albatross 2008", ex, Err)
                    objLog.DisplayMessage(Err, GMsgBoxCaption)
                    Me.Close()

                End Try

                ' The list is rebuilt from the database, so the deleted contract disappears from
                ' it only if the transaction was committed.
                loadlist()
            Else
                FiesMessageBox.FiesMsgBox.Show(" Select an Item for Deletion....", GMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.OK, FiesMessageBox.FiesMsgBox.CYIcon.Error)
                Exit Sub
            End If

        Catch ex As Exception
            objLog.WriteEventLog(CInt(GintCompanyID), CInt(GintUserID), CInt(GintInterfaceID), CStr(objfrmTOResLst.Tag), "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()

        End Try

	End Sub

	''' <summary>
	''' Clears the list and rebuilds it for the operator selected in CboTOList, using the same query
	''' and item format as Load. With no operator selected the list stays empty.
	''' </summary>
	Private Sub loadlist()
		Try
			LstData.Items.Clear()
			If CboTOList.SelectedIndex > -1 Then
                dr = objclsComnRes.fnReturnRecordset("Select th.tocontractid,re.NAMe , min(tc.FromDate) ,max(tc.TOdate)  from Tocontractheader th,toContractDetail tc , tocontractallotmentdetail ta, resort re where  th.companyid=" & GintCompanyID & " and th.companyid=tc.companyid  " & " and th.companyid=ta.companyid and " & " th.tocontractid = tc.tocontractid And tc.ToContractDetailID =  " & " ta.ToContractDetailID " & " and tc.resortid=re.resortid  and re.companyid=th.companyid and  th.TOID=" & CboTOList.SelectedValue & " group by th.tocontractid,re.name ")
				If dr.HasRows Then
					Do
                        LstData.Items.Add(New VB6.ListBoxItem(CStr(" Resort -->  " & dr("NAMe") & "  from     " & Format(dr.GetValue(2), "dd/MM/yyyy") & "     to      " & VB6.Format(dr.GetValue(3), "dd/MM/yyyy")), CInt(Val(dr("tocontractid")))))
						If dr.Read Then
						Else
							Exit Do
						End If
					Loop
					' In edit mode the first contract is selected, which raises
					' LstData_SelectedIndexChanged and fills the contract number and signer from
					' that contract.
					If Tag = "edit" Then
						LstData.SetSelected(0, True)
					End If
				End If
			End If

        Catch ex As Exception
            objLog.WriteEventLog(CInt(GintCompanyID), CInt(GintUserID), CInt(GintInterfaceID), CStr(objfrmTOResLst.Tag), "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()

        End Try


	End Sub

	Private Sub cboResortList_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboResortList.KeyPress

		Try
            ' Enter opens the dialog for the picked contract, as a mouse pick does: Mono raises no
            ' SelectionChangeCommitted for a pick made with the keys.
            If e.KeyChar = ChrW(13) And cboResortList.SelectedIndex > -1 Then cboResortList_SelectionChangeCommitted(sender, e)
            objclscommGen.EnterKeyNavigate(e)
            ' Enter is marked handled after navigation, so the combo itself never processes the
            ' key.
            If e.KeyChar = ChrW(13) Then e.Handled = True

        Catch ex As Exception
            objLog.WriteEventLog(CInt(GintCompanyID), CInt(GintUserID), CInt(GintInterfaceID), CStr(objfrmTOResLst.Tag), "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()

        End Try
	End Sub

	Private Sub cboResortList_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboResortList.SelectionChangeCommitted

		' This local reader hides the shared dr field, so loading the resort contract here does
		' not replace the reader the other methods rely on.
		Dim dr As SqlDataReader
		Dim SP As String
		Dim intCount As Integer
		Try
			' The three text boxes are blanked and the action is set to "A" first, so the dialog
			' opens as a new contract even if it was last used for an edit.
			objfrmTOContract.txtSignedBy.Text = ""
			objfrmTOContract.txtGeneralremarks.Text = ""
			objfrmTOContract.txtRem.Text = ""

			objfrmTOContract.strAction = "A"
			If CboTOList.SelectedIndex < 0 Then
				FiesMessageBox.FiesMsgBox.Show(" Select the TourOperator...", GMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.OK, FiesMessageBox.FiesMsgBox.CYIcon.Warning)
				CboTOList.Enabled = True
				CboTOList.Focus()
				Exit Sub

			End If

			Dim THObjt As New DataTable
			' The condition tcad.companyid=-1 matches no rows, so this returns an empty table that
			' only gives the grid its 11 columns: 0 companyid, 1 toContractID, 2 name, 3 fromdate,
			' 4 todate, 5 releaseperiod, 6 Minbednights, 7 resortid, 8 roomcategoryid, 9
			' roomcategorycode and 10 noofrooms. The loop below fills the cells by these
			' positions.
			THObjt = objclsComnRes.fnReturnDataTable("select tcad.companyid,tcad.toContractID,r.name,tcd.fromdate,tcd.todate,tcd.releaseperiod,tcd.Minbednights,tcd.resortid,tcad.roomcategoryid,rc.roomcategorycode,tcad.noofrooms from TOContractAllotmentDetail tcad inner join toContractDetail tcd on tcad.CompanyId=tcd.CompanyId and tcad.toContractID=tcd.toContractID and tcd.toContractDetailID=tcad.tocontractDetailID inner join resort r on r.REsortid=tcd.ResortID and r.companyid = tcd.companyid inner join RoomCategory rc on rc.RoomCategoryId=tcad.roomcategoryid and rc.companyid = tcad.companyid where tcad.companyid=-1 ")

			objfrmTOContract.Ugperiod.DataSource = THObjt
			With objfrmTOContract
				' The two id columns and the resort and room category ids are hidden but stay in
				' the grid, so the dialog can still read them from each row.
				.Ugperiod.DisplayLayout.Bands(0).Columns(0).Hidden = True
				.Ugperiod.DisplayLayout.Bands(0).Columns(1).Hidden = True

				.Ugperiod.DisplayLayout.Bands(0).Columns(7).Hidden = True
				.Ugperiod.DisplayLayout.Bands(0).Columns(8).Hidden = True

				.Ugperiod.DisplayLayout.Bands(0).Columns(2).Width = 250

				.Ugperiod.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Resort"
				.Ugperiod.DisplayLayout.Bands(0).Columns(3).Header.Caption = "Start Period"
				.Ugperiod.DisplayLayout.Bands(0).Columns(4).Header.Caption = "End Period"
				.Ugperiod.DisplayLayout.Bands(0).Columns(5).Header.Caption = "Release Peroid"
				.Ugperiod.DisplayLayout.Bands(0).Columns(6).Header.Caption = "Bed Nights"
				.Ugperiod.DisplayLayout.Bands(0).Columns(9).Header.Caption = "Room Category"
				.Ugperiod.DisplayLayout.Bands(0).Columns(10).Header.Caption = "No Of Rooms"
			End With

			' Takes every detail and allotment row of the chosen resort contract, whose id is
			' column 0 of the combo row. The left joins keep the header even when it has no detail
			' or allotment, which then gives one row with nulls.
			SP = "Select rh.rescontractid, re.name, rc.Fromdate,rc.todate,rc.Releaseperiod,     rc.Minbednights , ry.roomcategorycode , ra.noofrooms , rh.ResortID,ra.roomcategoryid from   Resortcontractheader rh " & " left outer join ResortcontractDetail rc on rh.resContractid = rc.resContractID and  rh.companyid = rc.companyid " & " left outer join ResortcontractAllotmentdetail ra   on rc.resContractid = ra.resContractID and  rc.resortcontractdetailid = ra.rescontractdetailid And rc.companyid = ra.companyid " & " left outer join roomcategory ry on ra.roomcategoryid = ry.roomcategoryid and  ra.companyid = ry.companyid " & " left outer join resort re on rh.resortid= re.resortid and rh.companyid = re.companyid " & " Where rh.companyid=" & GintCompanyID & "and rh.ResContractId=" & cboResortList.SelectedItem.row(0) & ""

			dr = objclsComnRes.fnReturnRecordset(SP)
			If dr.HasRows Then
				intCount = 0
				Do
					With objfrmTOContract.Ugperiod
						' AddNew appends a row, and intCount, which starts at zero on an empty
						' grid, is that new row's index. For example, a contract with two periods
						' of three room categories each gives six rows, numbered 0 to 5.
						.DisplayLayout.Bands(0).AddNew()

						.Rows(intCount).Cells(0).Value = 5
						.Rows(intCount).Cells(1).Value = 5
						.Rows(intCount).Cells(2).Value = dr.Item("name")
                        ' Dates go into the grid as yyyy/MM/dd text, and numeric columns pass
                        ' through Val, so a non-numeric value becomes 0.
                        .Rows(intCount).Cells(3).Value = Format(dr.Item("Fromdate"), "yyyy/MM/dd")
                        .Rows(intCount).Cells(4).Value = Format(dr.Item("todate"), "yyyy/MM/dd")
						.Rows(intCount).Cells(5).Value = Val(dr.Item("Releaseperiod"))
						.Rows(intCount).Cells(6).Value = Val(dr.Item("Minbednights"))
						.Rows(intCount).Cells(7).Value = Val(dr.Item("ResortID"))
						.Rows(intCount).Cells(8).Value = Val(dr.Item("roomcategoryid"))
						.Rows(intCount).Cells(9).Value = dr.Item("roomcategorycode")
						.Rows(intCount).Cells(10).Value = Val(dr.Item("noofrooms"))
					End With
					intCount = intCount + 1
					If dr.Read Then
					Else
						Exit Do
					End If
				Loop
				' The dialog opens with its first row selected. The Else below returns without
				' opening the dialog when the resort contract gives no rows at all.
				objfrmTOContract.Ugperiod.Rows(0).Selected = True
			Else
				Exit Sub
			End If
			objfrmTOContract.ShowDialog()
			loadlist()

		Catch ex As Exception
            objLog.WriteEventLog(CInt(GintCompanyID), CInt(GintUserID), CInt(GintInterfaceID), CStr(objfrmTOResLst.Tag), "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()

        End Try

	End Sub

	Private Sub dtpdate_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpdate.KeyDown

        Try
            ' Enter in the date picker moves focus to Add, enabling the button first in case it
            ' was disabled.
            If e.KeyCode = System.Windows.Forms.Keys.Return Then
                cmdadd.Enabled = True
                cmdadd.Focus()
            End If
        Catch ex As Exception
            objLog.WriteEventLog(CInt(GintCompanyID), CInt(GintUserID), CInt(GintInterfaceID), CStr(objfrmTOResLst.Tag), "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()

        End Try

    End Sub

    Private Sub dtpdate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtpdate.KeyPress

        Try
            objclscommGen.EnterKeyNavigate(e)

        Catch ex As Exception
            objLog.WriteEventLog(CInt(GintCompanyID), CInt(GintUserID), CInt(GintInterfaceID), CStr(objfrmTOResLst.Tag), "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()

        End Try
    End Sub

    Private Sub txtContractNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtContractNo.KeyPress

        Try

            objclscommGen.EnterKeyNavigate(e)

        Catch ex As Exception
            objLog.WriteEventLog(CInt(GintCompanyID), CInt(GintUserID), CInt(GintInterfaceID), CStr(objfrmTOResLst.Tag), "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()

        End Try
    End Sub

    Private Sub txtSignedBy_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSignedBy.KeyPress

        Try

        Catch ex As Exception
            objLog.WriteEventLog(CInt(GintCompanyID), CInt(GintUserID), CInt(GintInterfaceID), CStr(objfrmTOResLst.Tag), "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()

        End Try
    End Sub

    Private Sub CboTOList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboTOList.SelectedIndexChanged

        Dim sp As String
        Try
            ' While blnFirst is True, that is while Load fills the combos, every change is
            ' ignored.
            If blnFirst = False Then
                If Tag = "New" Then
                    ' In "New" mode the credit limit is read using SelectedValue as the TOID.
                    txtCreditLimit.Text = objclsComnRes.fnReturnField("select Creditlimit from TourOperator Where CompanyId=" & GintCompanyID & " and TOID = " & CboTOList.SelectedValue & "")
                End If
                If Tag = "edit" Then

                    ' In edit mode the lookup runs only when the combo's editable part has
                    ' highlighted text. Here the TOID is taken from column 1 of the selected
                    ' item's row, and the operator's Prefix, when not null, becomes the contract
                    ' number.
                    If CboTOList.SelectedText <> "" Then
                        txtCreditLimit.Text = objclsComnRes.fnReturnField("select Creditlimit from TourOperator Where CompanyId=" & GintCompanyID & " and TOID = " & CboTOList.SelectedItem.row(1) & "")
                        dr = objclsComnRes.fnReturnRecordset(" Select Prefix from TourOperator where TOID =" & CboTOList.SelectedItem.row(1) & " and companyid=" & GintCompanyID & "")
                        If dr.HasRows Then
                            If Not IsDBNull(dr.Item("Prefix")) Then
                                txtContractNo.Text = dr.Item("Prefix")
                            End If
                        End If
                    End If

                End If
                ' Signed By is cleared on each operator change, so no signer stays behind from the
                ' previous operator.
                txtSignedBy.Text = ""
                LstData.Items.Clear()
                ' The list is rebuilt as loadlist rebuilds it, but no entry is selected
                ' afterwards, even in edit mode.
                If CboTOList.SelectedIndex > -1 Then
                    sp = "Select th.tocontractid,re.NAMe , min(tc.FromDate) ,max(tc.TOdate)  from Tocontractheader th,toContractDetail tc , tocontractallotmentdetail ta, resort re where  th.companyid=" & GintCompanyID & " and th.companyid=tc.companyid  " & " and th.companyid=ta.companyid and " & " th.tocontractid = tc.tocontractid And tc.ToContractDetailID =  " & " ta.ToContractDetailID " & " and tc.resortid=re.resortid  and re.companyid=th.companyid and  th.TOID=" & CboTOList.SelectedValue & " group by th.tocontractid,re.name "
                    dr = objclsComnRes.fnReturnRecordset("Select th.tocontractid,re.NAMe , min(tc.FromDate) ,max(tc.TOdate)  from Tocontractheader th,toContractDetail tc , tocontractallotmentdetail ta, resort re where  th.companyid=" & GintCompanyID & " and th.companyid=tc.companyid  " & " and th.companyid=ta.companyid and " & " th.tocontractid = tc.tocontractid And tc.ToContractDetailID =  " & " ta.ToContractDetailID " & " and tc.resortid=re.resortid  and re.companyid=th.companyid and  th.TOID=" & CboTOList.SelectedValue & " group by th.tocontractid,re.name ")
                    If dr.HasRows Then
                        Do
                            LstData.Items.Add(New VB6.ListBoxItem(CStr(" Resort -->  " & dr("NAMe") & "  from     " & Format(dr.GetValue(2), "dd/MM/yyyy") & "     to      " & VB6.Format(dr.GetValue(3), "dd/MM/yyyy")), CInt(Val(dr("tocontractid")))))
                            If dr.Read Then
                            Else
                                Exit Do
                            End If

                        Loop
                    End If


                End If

            End If
        Catch ex As Exception
            objLog.WriteEventLog(CInt(GintCompanyID), CInt(GintUserID), CInt(GintInterfaceID), CStr(objfrmTOResLst.Tag), "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GMsgBoxCaption)
            Me.Close()


        End Try

    End Sub

    Private Sub cboResortList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboResortList.SelectedIndexChanged

    End Sub
End Class
