' Handles deleting, editing, creating and closing on a shared master-data form whose Tag string
' selects which table it works on. The toolbar, buttons and grid events all route to fnNew, fnEdit
' or Delete, and each handler follows the same pattern of logging an error, showing it and closing
' the form. Delete reads the key from the grid's selected row, asks for confirmation, deletes from
' one or more tables according to Tag, then calls GridFill so the grid matches the database. Some
' entity types span two databases, reached through objclscommRes and objclscommAcc, and those
' deletions run one transaction on each connection.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports Infragistics.Win
Imports CaldanixMessageBox
Partial Public Class frmMaster
    Inherits System.Windows.Forms.Form

#Region "Variables"

#Region "Connection Strings"
#End Region

#End Region

    ''' <summary>
    ''' Opens the current grid selection for editing; any failure is logged and shown, and then the
    ''' whole form closes.
    ''' </summary>
    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Try
            fnEdit()
        Catch ex As Exception
            MODULE1.objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Tag, GStrMsgBoxCaption, ex, Err)
            MODULE1.objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Deletes one record of the entity named by the form's Tag, using the first grid column as its
    ''' key. Tags that match no Case delete nothing but still refresh the grid.
    ''' </summary>
    Private Sub Delete()
        ' Uses FilteredInRowCount rather than Rows.Count, so a grid whose rows are all hidden by a
        ' filter counts as empty.
        If ugMasterGrid.Rows.FilteredInRowCount < 1 Then
            CaldanixMsgBox.Show("No data available to delete", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.OK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Warning)
            txtsearch.Focus()
            Exit Sub
        End If
        Dim Id As Integer
        Try
            For Each Selectedrows As UltraWinGrid.UltraGridRow In ugMasterGrid.Selected.Rows
                Try
                    Dim RowIndex As Integer = Selectedrows.Index
                    ' Id is overwritten on each pass, so only the last selected row's key
                    ' survives. For example, if the selected rows hold keys 5 and 9 in that order,
                    ' only record 9 is deleted. A cell that cannot be read as an Integer is
                    ' silently skipped.
                    Id = Selectedrows.Cells(0).Value
                Catch ex As Exception
                End Try
            Next
            ' Zero means no row was selected or no key could be read, so the method returns
            ' without prompting.
            If Id = 0 Then Exit Sub
            If CaldanixMsgBox.Show("Are you sure you want to delete this record?", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.YesNo, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Question) = Windows.Forms.DialogResult.Yes Then
                ' The Tag strings are matched exactly, including their case and spelling, so any
                ' new Tag must be written the same way here and wherever the form's Tag is set.
                Select Case Tag
                    Case "Market"
                        Dim DR As SqlDataReader
                        ' Before deleting a market, checks whether any Country row for this
                        ' company points to it, and blocks the delete if one does.
                        DR = MODULE1.objclscommRes.fnReturnRecordset("select * from Country where CompanyId=" & intCompanyID & "and MarketID=" & Id & "")
                        If Not DR.HasRows Then
                            MODULE1.objclscommRes.fnDeleteSelectedRecord("Market", "CompanyID= " & intCompanyID & " and MarketID =" & Id)
                        Else
                            CaldanixMsgBox.Show("Data in Use", "" & GStrMsgBoxCaption & "", CaldanixMessageBox.CaldanixMsgBox.CYButtons.OK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Warning)
                        End If
                    ' Most Cases delete one row filtered by company and key, with no check for
                    ' dependent rows. Any database refusal is caught by the outer handler, which
                    ' shows "Data in Use".
                    Case "country"
                        MODULE1.objclscommRes.fnDeleteSelectedRecord("Country", " CompanyId= " & intCompanyID & " and CountryID =" & Id)
                    Case "City"
                        MODULE1.objclscommRes.fnDeleteSelectedRecord("City", " CompanyId= " & intCompanyID & " and CityId =" & Id)
                    Case "Person"
                        MODULE1.objclscommRes.fnDeleteSelectedRecord("PersonType", " CompanyID= " & intCompanyID & " and PersonTypeID =" & Id)
                    Case "RoomCategory"
                        MODULE1.objclscommRes.fnDeleteSelectedRecord("RoomCategory", " CompanyID= " & intCompanyID & " and RoomCategoryID =" & Id)
                    Case "MealsPlan"
                        MODULE1.objclscommRes.fnDeleteSelectedRecord("MealPlans", " CompanyId= " & intCompanyID & " and MealId =" & Id)
                    Case "TransferType"
                        MODULE1.objclscommRes.fnDeleteSelectedRecord("TransferType", "companyid = " & intCompanyID & " and TransfertypeId = " & Id & "")
                    Case "SalesPerson"
                        MODULE1.objclscommRes.fnDeleteSelectedRecord("Salespersondetails", "companyid = " & intCompanyID & " and SalespersonId = " & Id & "")
                    Case "suppliment"
                        MODULE1.objclscommRes.fnDeleteSelectedRecord("Supplements", " CompanyId= " & intCompanyID & " and SupplementID =" & Id)
                    Case "Payment"
                        MODULE1.objclscommRes.fnDeleteSelectedRecord("PaymentMode", " CompanyId= " & intCompanyID & " and ModeId =" & Id)
                    Case "roomtype"
                        MODULE1.objclscommRes.fnDeleteSelectedRecord("RoomType", " CompanyId= " & intCompanyID & " and RoomTypeID =" & Id)
                    Case "fecilities"
                        MODULE1.objclscommRes.fnDeleteSelectedRecord("Facilities", " CompanyId= " & intCompanyID & " and FsID =" & Id)
                    Case "specialRequest"
                        MODULE1.objclscommRes.fnDeleteSelectedRecord("SpecialReQuest", " CompanyID= " & intCompanyID & " and SpecialRequestID =" & Id)
                    Case "Resortagent"
                        Dim DR As SqlDataReader
                        ' An agent that any Resort row still references cannot be deleted, and the
                        ' method exits before the grid is refreshed.
                        DR = MODULE1.objclscommRes.fnReturnRecordset("select * from RESORT where CompanyID= " & intCompanyID & " and agentID=" & Id & "")
                        If DR.HasRows Then
                            CaldanixMsgBox.Show("Data in Use", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.OK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Warning)
                            Exit Sub
                        End If
                        ' The matching accounting vendor row is removed first, limited to vendors
                        ' with no resort so that resort vendors sharing the agent id are kept. The
                        ' reservation-side agent row is deleted after it.
                        MODULE1.objclscommAcc.fnDeleteSelectedRecord("vendormaster", "Resortid is null and agentid=" & Id & " and companyid = " & intCompanyID & "")
                        MODULE1.objclscommRes.fnDeleteSelectedRecord("Resortagent", "agentid =" & Id & " and companyid = " & intCompanyID & "")
                    Case "resort"
                        ' Fresh connections are opened to the reservation and accounting databases
                        ' so that each can carry its own transaction. If a connection is already
                        ' open, it is closed and reopened first.
                        Res = MODULE1.objclscommRes.ConString()
                        If Res.State = ConnectionState.Open Then Res.Close()
                        Res.Open()
                        Acc = MODULE1.objclscommAcc.ConString()
                        If Acc.State = ConnectionState.Open Then Acc.Close()
                        Acc.Open()
                        Restrans = Res.BeginTransaction
                        Acctrans = Acc.BeginTransaction()
                        Try
                            ' The accounting vendor row goes first, then the resort's child
                            ' tables, and the Resort row itself last, so child rows are removed
                            ' before their parent.
                            MODULE1.objclscommAcc.TransactionfnDeleteSelectedRecord("vendormaster", Acctrans, Acc, " resortid = " & Id & " And companyid = " & GintCompanyID & "")
                            MODULE1.objclscommRes.TransactionfnDeleteSelectedRecord("ResortMealPlans", Restrans, Res, " resortid = " & Id & " And companyid = " & GintCompanyID & "")
                            MODULE1.objclscommRes.TransactionfnDeleteSelectedRecord("ResortFacilities", Restrans, Res, " resortid = " & Id & " And companyid = " & GintCompanyID & "")
                            MODULE1.objclscommRes.TransactionfnDeleteSelectedRecord("ResortTransferTypes", Restrans, Res, " resortid = " & Id & " And companyid = " & GintCompanyID & "")
                            MODULE1.objclscommRes.TransactionfnDeleteSelectedRecord("roomtypecharacteristics", Restrans, Res, " resortid = " & Id & " And companyid = " & GintCompanyID & "")
                            MODULE1.objclscommRes.TransactionfnDeleteSelectedRecord("resortroomtype", Restrans, Res, " resortid = " & Id & " And companyid = " & GintCompanyID & "")
                            MODULE1.objclscommRes.TransactionfnDeleteSelectedRecord("resortroomcategory", Restrans, Res, " resortid = " & Id & " And companyid = " & GintCompanyID & "")
                            MODULE1.objclscommRes.TransactionfnDeleteSelectedRecord("Resort", Restrans, Res, " resortid = " & Id & " And companyid = " & GintCompanyID & "")
                            ' The reservation transaction commits before the accounting one. If
                            ' the second commit fails, the catch tries to roll back both.
                            Restrans.Commit()
                            Acctrans.Commit()
                        Catch ex As Exception
                            CaldanixMsgBox.Show("Data in use", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.OK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Warning)
                            Restrans.Rollback()
                            Acctrans.Rollback()
                        End Try
                    ' Tour operators follow the same two-transaction pattern, removing the
                    ' accounting customer row and then the operator and its contact persons in the
                    ' reservation database.
                    Case "tooroprator"
                        Res = MODULE1.objclscommRes.ConString()
                        If Res.State = ConnectionState.Open Then Res.Close()
                        Res.Open()
                        Acc = MODULE1.objclscommAcc.ConString()
                        If Acc.State = ConnectionState.Open Then Acc.Close()
                        Acc.Open()
                        Restrans = Res.BeginTransaction
                        Acctrans = Acc.BeginTransaction()
                        Try
                            MODULE1.objclscommAcc.TransactionfnDeleteSelectedRecord("customermaster", Acctrans, Acc, " TOID=" & Id & " and companyid = " & intCompanyID & "")
                            MODULE1.objclscommRes.TransactionfnDeleteSelectedRecord("TourOperator", Restrans, Res, "TOID =" & Id & " and companyid = " & intCompanyID & "")
                            MODULE1.objclscommRes.TransactionfnDeleteSelectedRecord("TOContactPerson", Restrans, Res, "TOID =" & Id & " and companyid = " & intCompanyID & "")
                            Restrans.Commit()
                            Acctrans.Commit()
                        Catch ex As Exception
                            CaldanixMsgBox.Show("Data in use", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.OK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Warning)
                            Restrans.Rollback()
                            Acctrans.Rollback()
                        End Try
                    Case "Contact"
                        MODULE1.objclscommRes.fnDeleteSelectedRecord("ContactMaster", " Contactid =" & Id & " and companyid = " & intCompanyID & "")
                End Select
                ' Reloads the grid after confirmation, whether or not a delete happened, so the
                ' list reflects the database state.
                GridFill()
            End If
        Catch ex As Exception
            ' Any error not handled inside a Case is logged and reported as "Data in Use". Unlike
            ' the click handlers, this path leaves the form open.
            MODULE1.objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Tag, GStrMsgBoxCaption, ex, Err)
            CaldanixMsgBox.Show("Data in Use", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.OK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Runs Delete with an extra guard, so an exception that escapes it is logged and displayed and
    ''' the form then closes.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            Delete()
        Catch ex As Exception
            MODULE1.objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Tag, GStrMsgBoxCaption, ex, Err)
            MODULE1.objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try

    End Sub

    ''' <summary>
    ''' A single handler for the whole tool strip, dispatching on each clicked item's Tag string.
    ''' Items whose Tag matches none of the four values are ignored.
    ''' </summary>
    Private Sub ToolStrip1_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked
        Try
            Select Case e.ClickedItem.Tag
                Case "new"
                    fnNew()
                Case "edit"
                    fnEdit()
                Case "delete"
                    Delete()
                Case "close"
                    Me.Close()
            End Select
        Catch ex As Exception
            MODULE1.objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Tag, GStrMsgBoxCaption, ex, Err)
            MODULE1.objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Starts a new record through fnNew and closes the form if that throws.
    ''' </summary>
    Private Sub TpNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TpNew.Click
        Try
            fnNew()
        Catch ex As Exception
            MODULE1.objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Tag, GStrMsgBoxCaption, ex, Err)
            MODULE1.objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub
    Private Sub TEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TEdit.Click
        Try
            fnEdit()
        Catch ex As Exception
            MODULE1.objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Tag, GStrMsgBoxCaption, ex, Err)
            MODULE1.objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub
    Private Sub TDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TDelete.Click
        Try
            Delete()
        Catch ex As Exception
            MODULE1.objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Tag, GStrMsgBoxCaption, ex, Err)
            MODULE1.objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Closes the form directly, with no error handling or confirmation.
    ''' </summary>
    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Walks the selected rows and keeps the last one's index plus one in a local variable. It
    ''' changes no form state and calls nothing else.
    ''' </summary>
    Private Sub SelectItem()
        Try
            Dim ID As Integer = 0
            For Each Selectedrows As UltraWinGrid.UltraGridRow In ugMasterGrid.Selected.Rows
                Try
                    ID = Selectedrows.Index
                Catch ex As Exception
                End Try
            Next
            ID = ID + 1
        Catch ex As Exception
            MODULE1.objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Tag, GStrMsgBoxCaption, ex, Err)
            MODULE1.objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub ugMasterGrid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ugMasterGrid.Click
        SelectItem()
    End Sub

    ''' <summary>
    ''' Double-clicking a row edits it only while the Edit button is enabled, so the grid follows
    ''' the same enabled state as the button.
    ''' </summary>
    Private Sub ugMasterGrid_DoubleClickRow(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickRowEventArgs) Handles ugMasterGrid.DoubleClickRow
        Try
            If Not cmdEdit.Enabled Then Exit Sub
            fnEdit()
        Catch ex As Exception
            MODULE1.objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Tag, GStrMsgBoxCaption, ex, Err)
            MODULE1.objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Left and Right arrows move focus out of the grid to the New button instead of moving between
    ''' cells.
    ''' </summary>
    Private Sub ugMasterGrid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ugMasterGrid.KeyDown
        If e.KeyCode = Keys.Left Or e.KeyCode = Keys.Right Then cmdNew.Focus()
    End Sub

    ''' <summary>
    ''' Pressing Enter in a non-empty grid edits the active row. Any exception raised here is
    ''' swallowed without logging.
    ''' </summary>
    Private Sub ugMasterGrid_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ugMasterGrid.KeyPress
        Try
            If ugMasterGrid.Rows.Count > 0 Then
                ' Keys.Enter has the value 13, the character code of a carriage return, so this
                ' compares the typed character with Enter.
                If Asc(e.KeyChar) = Keys.Enter Then
                    ' If no row is active yet, the first row is activated and selected so that
                    ' fnEdit has a row to work on.
                    If ugMasterGrid.ActiveRow Is Nothing OrElse ugMasterGrid.ActiveRow.Index = -1 Then
                        ugMasterGrid.Rows(0).Activated = True
                        ugMasterGrid.Rows(0).Selected = True
                    End If
                    ' As with double-click, editing by keyboard depends on the Edit button being
                    ' enabled.
                    If cmdEdit.Enabled Then fnEdit()
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' When no row is active, pressing Down activates and selects the first row, so arrow
    ''' navigation starts at the top of the list.
    ''' </summary>
    Private Sub ugMasterGrid_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ugMasterGrid.KeyUp
        If ugMasterGrid.Rows.Count > 0 Then
            If e.KeyCode = Keys.Down AndAlso (ugMasterGrid.ActiveRow Is Nothing OrElse ugMasterGrid.ActiveRow.Index = -1) Then
                ugMasterGrid.Rows(0).Activated = True
                ugMasterGrid.Rows(0).Selected = True
                Exit Sub
            End If
        End If
    End Sub
End Class
