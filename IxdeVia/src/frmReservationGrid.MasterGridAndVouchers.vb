' Keeps the reservation grid's commands in step with the status of the chosen reservation, and
' prints or opens documents for that reservation. The click, list-select and key handlers read the
' status in cell 11 of the selected row. They switch the re-instate, delete, cancel and related
' tool items between a "Cancelled" set and an everything-else set, and in some handlers deleteflag
' decides whether delete and cancel may come on. The two print handlers take the reservation ID
' from cell 0 of the active row and load a Crystal report from the company's template folder. They
' fill its formula fields from the company and user tables, log it onto the accounts and
' reservation databases, and show it modally in frmReportVoucher. strSelectFormula, paraValue and
' currValue live outside these methods and are overwritten by each print, while SetParameters and
' LogonTOServer work on the member objReport rather than the local reports the print handlers
' build.
Imports System.Data.SqlClient
Imports Infragistics.Win.UltraWinGrid
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports IxdeVia.Module2


Partial Friend Class frmReservationGrid
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Sets the command states from the status cell (index 11) of the selected rows. With several
    ''' rows selected, the loop leaves strProdID holding the last row's value, so that row alone
    ''' decides. If nothing is selected, strProdID stays Nothing, which compares unequal to
    ''' "Cancelled", so the non-cancelled set is applied.
    ''' </summary>
    Private Sub ugMasterGrid_CellListSelect(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.CellEventArgs)
        Dim row As UltraGridRow
        If ugMasterGrid.Rows.Count = 0 Then Exit Sub
        Dim strProdID As String

        If ugMasterGrid.Rows.Count = 0 Then Exit Sub

        Try
            For Each row In ugMasterGrid.Selected.Rows
                Try
                    ' A failing read (no cell 11, or a value that can't become a String) is
                    ' swallowed, and strProdID keeps the value from the previous row.
                    strProdID = row.Cells.Item(11).Value
                Catch ex As Exception

                End Try
            Next
            ' For cancelled reservation - set all tools inactive except re-instate
            'For confirmed/other reservation - reverse
            If strProdID = "Cancelled" Then
                ' The two branches mirror each other: each control or tool item enabled here is
                ' disabled in the Else branch. The exception is cmdRemarks, which only the Else
                ' branch touches. A failure partway is caught by the outer Catch, and controls not
                ' yet reached keep their earlier state.
                cmdReInstate.Enabled = True
                CmdDelete.Enabled = False
                tstate.Enabled = True
                thistory.Enabled = False
                TCancel.Enabled = False
                ToolStrip1.Items(5).Enabled = True
                ToolStrip1.Items(6).Enabled = False
                ToolStrip1.Items(3).Enabled = False
            Else
                cmdReInstate.Enabled = False
                cmdRemarks.Enabled = True
                CmdDelete.Enabled = True
                tstate.Enabled = False
                thistory.Enabled = True
                TCancel.Enabled = True
                ToolStrip1.Items(5).Enabled = False
                ToolStrip1.Items(6).Enabled = True
                ToolStrip1.Items(3).Enabled = True
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Applies the same status-driven update for a click. Unlike ugMasterGrid_Click1, it enables
    ''' CmdDelete and TCancel for any non-cancelled row without looking at deleteflag.
    ''' </summary>
    Private Sub ugMasterGrid_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim row As UltraGridRow
        If ugMasterGrid.Rows.Count = 0 Then Exit Sub
        Dim strProdID As String

        If ugMasterGrid.Rows.Count = 0 Then Exit Sub

        Try
            For Each row In ugMasterGrid.Selected.Rows
                Try
                    strProdID = row.Cells.Item(11).Value
                Catch ex As Exception

                End Try
            Next
            ' For cancelled reservation - set all tools inactive except re-instate
            'For confirmed/other reservation - reverse

            If strProdID = "Cancelled" Then
                cmdReInstate.Enabled = True
                CmdDelete.Enabled = False
                tstate.Enabled = True
                thistory.Enabled = False
                TCancel.Enabled = False
                ToolStrip1.Items(5).Enabled = True
                ToolStrip1.Items(6).Enabled = False
                ToolStrip1.Items(3).Enabled = False
            Else
                cmdReInstate.Enabled = False
                cmdRemarks.Enabled = True
                CmdDelete.Enabled = True
                tstate.Enabled = False
                thistory.Enabled = True
                TCancel.Enabled = True
                ToolStrip1.Items(5).Enabled = False
                ToolStrip1.Items(6).Enabled = True
                ToolStrip1.Items(3).Enabled = True
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Unlike ugMasterGrid_DoubleClickRow, this neither checks fnNoupdateMissing nor records
    ''' intGridIndex before calling Frm_Edit.
    ''' </summary>
    Private Sub ugMasterGrid_DoubleClick1(ByVal sender As Object, ByVal e As System.EventArgs)
        'If modify access is not given then frm_edit shouldn't open even on double click
        If Me.CmdEdit.Enabled = True Then
            Frm_Edit()
        End If
    End Sub

    ''' <summary>
    ''' Left or Right moves focus to cmdnew, which in turn collapses UltraExpandableGroupBox1
    ''' through cmdnew_GotFocus. The status check then runs as in the click handler, except that for
    ''' Up and Down the status comes from the neighbouring row the key moves to.
    ''' </summary>
    Private Sub ugMasterGrid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Dim row As UltraGridRow
        If e.KeyCode = Keys.Left Or e.KeyCode = Keys.Right Then
            Me.cmdnew.Focus()
        End If
        If ugMasterGrid.Rows.Count = 0 Then Exit Sub
        Dim strProdID As String

        If ugMasterGrid.Rows.Count = 0 Then Exit Sub

        Try
            For Each row In ugMasterGrid.Selected.Rows
                Try
                    strProdID = row.Cells.Item(11).Value
                Catch ex As Exception
                End Try
            Next
            If e.KeyCode = Keys.Down Then
                ' For Down, the row below ActiveRow is read, so active index 4 reads row 5; Up
                ' reads the row above. If that row can't be fetched (past either end) or ActiveRow
                ' is Nothing, the exception goes to the outer Catch and the command states stay
                ' unchanged.
                strProdID = ugMasterGrid.Rows(ugMasterGrid.ActiveRow.Index + 1).Cells(11).Value
            ElseIf e.KeyCode = Keys.Up Then
                strProdID = ugMasterGrid.Rows(ugMasterGrid.ActiveRow.Index - 1).Cells(11).Value
            End If
            If strProdID = "Cancelled" Then
                cmdReInstate.Enabled = True
                CmdDelete.Enabled = False
                tstate.Enabled = True
                thistory.Enabled = False
                TCancel.Enabled = False
                ToolStrip1.Items(5).Enabled = True
                ToolStrip1.Items(6).Enabled = False
                ToolStrip1.Items(3).Enabled = False
            Else
                cmdReInstate.Enabled = False
                cmdRemarks.Enabled = True
                CmdDelete.Enabled = True
                tstate.Enabled = False
                thistory.Enabled = True
                TCancel.Enabled = True
                ToolStrip1.Items(5).Enabled = False
                ToolStrip1.Items(6).Enabled = True
                ToolStrip1.Items(3).Enabled = True
            End If
        Catch
        End Try
    End Sub

    Private Sub t_Email_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles t_Email.Click


    End Sub

    Private Sub CloseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseToolStripMenuItem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Prints a resort request for the reservation in the active row. It logs the printing
    ''' activity, looks up the reservation status to pick the Details message, and loads
    ''' rptResortRequest.rpt. It then fills the formula fields and the ShowTO parameter, restricts
    ''' records to that reservation and company, and shows the report modally.
    ''' </summary>
    Private Sub ResortToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResortToolStripMenuItem.Click

        Dim Dr As SqlDataReader
        Dim Msg As String
        Dim Companyaddress1 As String
        Dim Companyaddress2 As String
        Dim Companyaddress3 As String
        Dim Companyname As String
        Dim strUsername As String
        Dim gintWriteReport As Short

        ' With no active row, or a negative index, there is nothing to print, so the handler
        ' returns before logging anything.
        If Me.ugMasterGrid.ActiveRow Is Nothing OrElse Me.ugMasterGrid.ActiveRow.Index < 0 Then Exit Sub

        objUserActivity.LogActivity(GintCompanyID, GintUserID, mReservation.GintInterfaceID, CommonModule.ClsCommonDB.Activity.PRINTING, Me, "None", "None")
        ' This local objReport hides the member of the same name, so SetParameters and
        ' LogonTOServer don't affect it; its parameter and logon are set inline below.
        Dim objReport As New ReportDocument
        strSelectFormula = ""
        Dim strResID As String
        Dim ReportPath As String
        ' Cell 0 holds the reservation ID. Val turns it into a number for the status query, while
        ' the raw text goes into the selection formula.
        strResID = ugMasterGrid.ActiveRow.Cells(0).Value
        Dr = objclscommRes.fnReturnRecordset("Select ReservationStatus from ReservationHeader  where companyid=" & GintCompanyID & " and ReservationID=" & Val(strResID) & "")
        ' Statuses are matched exactly, including the double space in "Booking  Request". Each
        ' message carries its own single quotes because formula field text is a Crystal formula,
        ' so the message must be a string literal there.
        If Dr("ReservationStatus") = "Booking  Request" Then
            Msg = "' Please book and confirm the following booking(s)at your earliest. '"
        ElseIf Dr("ReservationStatus") = "Cancelled" Then
            Msg = "' Please cancel the following reservation(s).'"
        ElseIf Dr("ReservationStatus") = "Confirmed" Then
            Msg = "' Please confirm the following Reservation(s).'"
        End If
        Dr.Close()
        gintWriteReport = 1
        ' The template folder is the company's ReportTemplate setting under the application's
        ' Report\Reports folder. For a setting of Std, the report loads from <app
        ' folder>\Report\Reports\Std\rptResortRequest.rpt.
        ReportPath = My.Application.Info.DirectoryPath & "\Report\Reports\" & objclscommRes.fnReturnField("select ReportTemplate from Settings where CompanyID= " & GintCompanyID)
        objReport.Load(ReportPath & "\" & "rptResortRequest.rpt")
        'Username
        Dr = objclscommRes.fnReturnRecordset("Select username from userheader where userid = " & GintUserID & "  and companyid=" & GintCompanyID)
        If Dr.HasRows Then
            strUsername = Dr.GetValue(0)
        End If
        Dr.Close()
        'Company Name
        Dr = objclscommRes.fnReturnRecordset("select companyname, companyaddress1,companyaddress2,companyaddress3 from company where companyid = " & GintCompanyID)
        If Dr.HasRows Then
            ' The company name is upper-cased. The addresses go through ToString, so a DBNull
            ' column becomes empty text.
            Companyname = UCase(Dr.GetValue(0))
            Companyaddress1 = Dr.GetValue(1).ToString()
            Companyaddress2 = Dr.GetValue(2).ToString()
            Companyaddress3 = Dr.GetValue(3).ToString()
        End If
        Dr.Close()

        ' With ID 42 and company 3 this gives {vwResortReq.ReservationID} in [ 42 ] and
        ' {vwResortReq.CompanyID} =3.
        strSelectFormula = "{vwResortReq.ReservationID} in [ " & strResID & " ] and {vwResortReq.CompanyID} =" & GintCompanyID
        objReport.DataDefinition.FormulaFields.Item("ReportHeading").Text = "'*  Resort Request * '"
        objReport.DataDefinition.FormulaFields.Item("Details").Text = Msg
        ' Each value is made a Crystal string literal by doubling embedded single quotes and
        ' wrapping the whole in single quotes, so Bay's Inn becomes 'Bay''s Inn'.
        objReport.DataDefinition.FormulaFields.Item("Address1").Text = "'" & Companyaddress1.Replace("'", "''") & "'"
        objReport.DataDefinition.FormulaFields.Item("Address2").Text = "'" & Replace(Companyaddress2, "'", "''") & "'"
        objReport.DataDefinition.FormulaFields.Item("Address3").Text = "'" & Replace(Companyaddress3, "'", "''") & "'"
        objReport.DataDefinition.FormulaFields.Item("Company").Text = "'" & Replace(Companyname, "'", "''") & "'"
        objReport.DataDefinition.FormulaFields.Item("Username").Text = "'" & Replace(strUsername, "'", "''") & "'"
        objReport.DataDefinition.FormulaFields.Item("Message").Text = ""

        ' paraValue and currValue are the same shared fields SetParameters uses; here they carry
        ' True for the ShowTO parameter.
        paraValue = New CrystalDecisions.Shared.ParameterDiscreteValue
        currValue = New CrystalDecisions.Shared.ParameterValues
        paraValue.Value = True
        currValue.Add(paraValue)
        objReport.DataDefinition.ParameterFields.Item("ShowTO").ApplyCurrentValues(currValue)

        ' The filter is set before the report reaches the viewer, so the viewer runs the report
        ' against this selection.
        objReport.RecordSelectionFormula = strSelectFormula
        Dim ObjCon As SqlConnection
        ObjCon = New SqlConnection
        ' Only the Database name of each connection is read; it is passed as the database for the
        ' "accounts" and "reservation" logons.
        ObjCon = objclscommRes.ConString
        Dim ObjConAcc As SqlConnection
        ObjConAcc = New SqlConnection
        ObjConAcc = objclscommAcc.ConString
        objReport.SetDatabaseLogon(ACClogin, ACCPassword, ObjConAcc.Database, "accounts")
        ' Order matters here. Each SetLogon on data source 0 replaces the one before, so that
        ' source ends with the reservation credentials, while each SetDatabaseLogon call carries
        ' its own server's pair.
        objReport.DataSourceConnections(0).SetLogon(ACClogin, ACCPassword)
        objReport.SetDatabaseLogon(RUserID, RPassword, ObjCon.Database, "reservation")
        objReport.DataSourceConnections(0).SetLogon(RUserID, RPassword)

        Dim ReportVoucher As New frmReportVoucher
        ReportVoucher.CrystalReportViewer1.ReportSource = objReport
        ' ShowDialog blocks until the viewer closes. Only then is the report refreshed, the form
        ' disposed, and the report closed and disposed.
        ReportVoucher.ShowDialog()
        objReport.Refresh()
        ReportVoucher.Dispose()
        objReport.Close()
        objReport.Dispose()


    End Sub

    ''' <summary>
    ''' Prints a tour-operator reply for the active reservation from rptTOreply.rpt and the
    ''' vwTOReplay view. It repeats the resort request's steps for the company and user fields, the
    ''' selection and the logon. It sets no Details text or ShowTO parameter, logs no activity, and
    ''' shows a wait cursor while it works.
    ''' </summary>
    Private Sub TourOperatorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TourOperatorToolStripMenuItem.Click

        Dim Dr As SqlDataReader

        Dim Companyaddress1 As String
        Dim Companyaddress2 As String
        Dim Companyaddress3 As String
        Dim Companyname As String
        Dim strUsername As String
        Dim gintWriteReport As Short

        If Me.ugMasterGrid.ActiveRow Is Nothing OrElse Me.ugMasterGrid.ActiveRow.Index < 0 Then Exit Sub


        Dim objReport As New ReportDocument
        ' The wait cursor stays until the viewer dialog has closed.
        Cursor = Cursors.WaitCursor

        strSelectFormula = ""
        Dim strResID As String

        gintWriteReport = 0


        ' ObjReportTO is the report actually loaded and shown; the objReport created above is only
        ' disposed at the end.
        Dim ObjReportTO As New ReportDocument
        strResID = ugMasterGrid.ActiveRow.Cells(0).Value
        ' Same filter shape as the resort request: ID 42 and company 3 select
        ' {vwTOReplay.ReservationID} in [ 42 ] and {vwTOReplay.CompanyID} =3.
        strSelectFormula = "{vwTOReplay.ReservationID} in [ " & strResID & " ] and {vwTOReplay.CompanyID} =" & GintCompanyID
        'Username
        Dr = objclscommRes.fnReturnRecordset("Select username from userheader where userid = " & GintUserID & " and companyid=" & GintCompanyID)
        If Dr.HasRows Then
            strUsername = Dr.GetValue(0)
        End If
        Dr.Close()
        'Company Name
        Dr = objclscommRes.fnReturnRecordset("select companyname, companyaddress1,companyaddress2,companyaddress3 from company where companyid = " & GintCompanyID)
        If Dr.HasRows Then
            Companyname = UCase(Dr.GetValue(0))
            Companyaddress1 = Dr.GetValue(1).ToString()
            Companyaddress2 = Dr.GetValue(2).ToString()
            Companyaddress3 = Dr.GetValue(3).ToString()
        End If
        Dr.Close()
        Dim ReportPath As String
        ReportPath = My.Application.Info.DirectoryPath & "\Report\Reports\" & objclscommRes.fnReturnField("select ReportTemplate from Settings where CompanyID= " & GintCompanyID)
        ObjReportTO.Load(ReportPath & "\" & "rptTOreply.rpt")
        ObjReportTO.DataDefinition.FormulaFields.Item("ReportHeading").Text = "'*  T/O Request * '"

        ObjReportTO.DataDefinition.FormulaFields.Item("Address1").Text = "'" & Companyaddress1.Replace("'", "''") & "'"
        ObjReportTO.DataDefinition.FormulaFields.Item("Address2").Text = "'" & Replace(Companyaddress2, "'", "''") & "'"
        ObjReportTO.DataDefinition.FormulaFields.Item("Address3").Text = "'" & Replace(Companyaddress3, "'", "''") & "'"
        ObjReportTO.DataDefinition.FormulaFields.Item("Company").Text = "'" & Replace(Companyname, "'", "''") & "'"
        ObjReportTO.DataDefinition.FormulaFields.Item("Username").Text = "'" & Replace(strUsername, "'", "''") & "'"
        ObjReportTO.DataDefinition.FormulaFields.Item("Message").Text = ""

        ObjReportTO.RecordSelectionFormula = strSelectFormula
        Dim ObjCon As SqlConnection
        ObjCon = New SqlConnection
        ObjCon = objclscommRes.ConString
        Dim ObjConAcc As SqlConnection
        ObjConAcc = New SqlConnection
        ObjConAcc = objclscommAcc.ConString
        ' Same logon order as the resort request, so data source 0 is left with the reservation
        ' credentials.
        ObjReportTO.SetDatabaseLogon(ACClogin, ACCPassword, ObjConAcc.Database, "accounts")
        ObjReportTO.DataSourceConnections(0).SetLogon(ACClogin, ACCPassword)
        ObjReportTO.SetDatabaseLogon(RUserID, RPassword, ObjCon.Database, "reservation")
        ObjReportTO.DataSourceConnections(0).SetLogon(RUserID, RPassword)

        Dim ReportVoucher As New frmReportVoucher
        ReportVoucher.CrystalReportViewer1.ReportSource = ObjReportTO
        ReportVoucher.ShowDialog()
        ObjReportTO.Refresh()
        Cursor = Cursors.Default
        ObjReportTO.Refresh()
        ReportVoucher.Dispose()
        ObjReportTO.Close()
        ObjReportTO.Dispose()
        objReport.Dispose()

    End Sub

    ''' <summary>
    ''' Runs when a value is picked from a cell's list in the grid. It applies the same
    ''' status-driven states as ugMasterGrid_CellListSelect, without checking deleteflag.
    ''' </summary>
    Private Sub ugMasterGrid_CellListSelect1(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.CellEventArgs) Handles ugMasterGrid.CellListSelect
        Dim row As UltraGridRow
        If ugMasterGrid.Rows.Count = 0 Then Exit Sub
        Dim strProdID As String

        If ugMasterGrid.Rows.Count = 0 Then Exit Sub


        Try
            For Each row In ugMasterGrid.Selected.Rows
                Try
                    strProdID = row.Cells.Item(11).Value
                Catch ex As Exception

                End Try
            Next
            ' For cancelled reservation - set all tools inactive except re-instate
            'For confirmed/other reservation - reverse
            If strProdID = "Cancelled" Then
                cmdReInstate.Enabled = True
                CmdDelete.Enabled = False
                tstate.Enabled = True
                thistory.Enabled = False
                TCancel.Enabled = False
                ToolStrip1.Items(5).Enabled = True
                ToolStrip1.Items(6).Enabled = False
                ToolStrip1.Items(3).Enabled = False
            Else
                cmdReInstate.Enabled = False
                cmdRemarks.Enabled = True
                CmdDelete.Enabled = True
                tstate.Enabled = False
                thistory.Enabled = True
                TCancel.Enabled = True
                ToolStrip1.Items(5).Enabled = False
                ToolStrip1.Items(6).Enabled = True
                ToolStrip1.Items(3).Enabled = True
            End If
        Catch
        End Try

    End Sub

    ''' <summary>
    ''' Handles grid clicks with the same status logic, except that TCancel and CmdDelete are
    ''' switched on for a non-cancelled row only while deleteflag is True.
    ''' </summary>
    Private Sub ugMasterGrid_Click1(ByVal sender As Object, ByVal e As System.EventArgs) Handles ugMasterGrid.Click
        Dim row As UltraGridRow
        If ugMasterGrid.Rows.Count = 0 Then Exit Sub
        Dim strProdID As String

        If ugMasterGrid.Rows.Count = 0 Then Exit Sub

        Try
            For Each row In ugMasterGrid.Selected.Rows
                Try
                    strProdID = row.Cells.Item(11).Value
                Catch ex As Exception

                End Try
            Next
            ' For cancelled reservation - set all tools inactive except re-instate
            'For confirmed/other reservation - reverse


            If strProdID = "Cancelled" Then
                cmdReInstate.Enabled = True
                CmdDelete.Enabled = False
                tstate.Enabled = True
                thistory.Enabled = False
                TCancel.Enabled = False
                ToolStrip1.Items(5).Enabled = True
                ToolStrip1.Items(6).Enabled = False
                ToolStrip1.Items(3).Enabled = False
            Else
                ' With deleteflag False, TCancel and CmdDelete keep their earlier state. For
                ' example, after clicking a Cancelled row both are False, and clicking a Confirmed
                ' row next keeps them False.
                If deleteflag = True Then
                    TCancel.Enabled = True
                    CmdDelete.Enabled = True
                End If
                cmdReInstate.Enabled = False
                cmdRemarks.Enabled = True
                tstate.Enabled = False
                thistory.Enabled = True

                ToolStrip1.Items(5).Enabled = False
                ToolStrip1.Items(6).Enabled = True
                ToolStrip1.Items(3).Enabled = True
            End If
        Catch
        End Try
    End Sub

    Private Sub ugMasterGrid_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ugMasterGrid.DoubleClick
    End Sub

    ''' <summary>
    ''' Opens the editor only when fnNoupdateMissing returns True and CmdEdit is enabled. The
    ''' clicked row's index is stored in intGridIndex first, so it is already set when Frm_Edit
    ''' runs.
    ''' </summary>
    Private Sub ugMasterGrid_DoubleClickRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickRowEventArgs) Handles ugMasterGrid.DoubleClickRow
        If fnNoupdateMissing() = True Then
            If Me.CmdEdit.Enabled = True Then
                intGridIndex = e.Row.Index
                Frm_Edit()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Left focuses cmdnew, which collapses the group box through cmdnew_GotFocus, and Right
    ''' focuses cmdSearch. The status logic then follows ugMasterGrid_Click1's deleteflag gate, with
    ''' the Up/Down look-ahead of ugMasterGrid_KeyDown. The outer Try also covers the focus calls.
    ''' </summary>
    Private Sub ugMasterGrid_KeyDown1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ugMasterGrid.KeyDown
        Dim row As UltraGridRow
        Dim strProdID As String

        Try
            If e.KeyCode = Keys.Left Then
                Me.cmdnew.Focus()
            End If

            If e.KeyCode = Keys.Right Then
                Me.cmdSearch.Focus()
            End If

            If ugMasterGrid.Rows.Count = 0 Then Exit Sub

            If ugMasterGrid.Rows.Count = 0 Then Exit Sub

            Try
                For Each row In ugMasterGrid.Selected.Rows
                    Try
                        strProdID = row.Cells.Item(11).Value
                    Catch ex As Exception
                    End Try
                Next
                If e.KeyCode = Keys.Down Then
                    ' Reads the row below (Down) or above (Up) the active one. At either end of
                    ' the grid the fetch fails, the inner Catch takes it, and no state changes.
                    strProdID = ugMasterGrid.Rows(ugMasterGrid.ActiveRow.Index + 1).Cells(11).Value
                ElseIf e.KeyCode = Keys.Up Then
                    strProdID = ugMasterGrid.Rows(ugMasterGrid.ActiveRow.Index - 1).Cells(11).Value
                End If
                If strProdID = "Cancelled" Then
                    cmdReInstate.Enabled = True
                    CmdDelete.Enabled = False
                    tstate.Enabled = True
                    thistory.Enabled = False
                    TCancel.Enabled = False
                    ToolStrip1.Items(5).Enabled = True
                    ToolStrip1.Items(6).Enabled = False
                    ToolStrip1.Items(3).Enabled = False
                Else
                    cmdRemarks.Enabled = True
                    ' Delete and cancel come on only while deleteflag is True; otherwise they keep
                    ' whatever the last update left.
                    If deleteflag = True Then
                        TCancel.Enabled = True
                        CmdDelete.Enabled = True
                    End If
                    tstate.Enabled = False
                    thistory.Enabled = True
                    cmdReInstate.Enabled = False
                    ToolStrip1.Items(5).Enabled = False
                    ToolStrip1.Items(6).Enabled = True
                    ToolStrip1.Items(3).Enabled = True
                End If
            Catch
            End Try
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ugMasterGrid_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ugMasterGrid.KeyPress
        ' Character code 13 is Enter, so Enter in the grid opens the editor like a double click,
        ' but without the fnNoupdateMissing check or setting intGridIndex.
        If Asc(e.KeyChar) = 13 Then
            'If modify access is not given then frm_edit shouldn't open even on double click
            If Me.CmdEdit.Enabled = True Then
                Frm_Edit()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The confirmation activity is logged before TourOpreator runs.
    ''' </summary>
    Private Sub btntoconfirm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btntoconfirm.Click
        objUserActivity.LogActivity(GintCompanyID, GintUserID, mReservation.GintInterfaceID, CommonModule.ClsCommonDB.Activity.TOCONFIRMATION, Me, "None", "None")
        TourOpreator()
    End Sub

    ''' <summary>
    ''' Opens frmVouchers modally with its date picker set one day after dtmProductDateR. It is used
    ''' by tpGenaralVouchers and repeated at the end of btnVoucher_Click.
    ''' </summary>
    Private Sub Generate_Voucher()

        Dim dtm As Date = dtmProductDateR.AddDays(1)
        Dim frmVoucher As New frmVouchers
        frmVoucher.dtpCurrentDate.Value = dtm
        frmVoucher.ShowDialog()
    End Sub

    ''' <summary>
    ''' Looks through the user's rights rows for InterfaceID 1807; when it is found, btnVoucher is
    ''' enabled and intvou is set to 1. The handler then logs the voucher activity and opens
    ''' frmVouchers as Generate_Voucher does. The form opens whether or not that right was found.
    ''' </summary>
    Private Sub btnVoucher_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVoucher.Click
        Dim rsRights As SqlDataReader
        rsRights = objclscommRes.fnReturnRecordset("select InterfaceID from userrightsdetails where companyid = " & GintCompanyID & " and InterfaceID in (1807) and userid = " & GintUserID)
        If rsRights.HasRows Then
            ' The Do ... Loop While form tests the current row before its first Read, so the first
            ' row examined is the one the reader is already on when fnReturnRecordset returns it.
            Do
                If Val(rsRights("Interfaceid")) = 1807 Then
                    Me.btnVoucher.Enabled = True
                    intvou = 1
                End If


            Loop While rsRights.Read

        End If
        rsRights.Close()
        objUserActivity.LogActivity(GintCompanyID, GintUserID, mReservation.GintInterfaceID, CommonModule.ClsCommonDB.Activity.VOUCHERS, Me, "None", "None")
        Dim dtm As Date = dtmProductDateR.AddDays(1)
        Dim frmVoucher As New frmVouchers
        frmVoucher.dtpCurrentDate.Value = dtm
        frmVoucher.ShowDialog()
    End Sub

    Private Sub tpGenaralVouchers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tpGenaralVouchers.Click
        Generate_Voucher()
    End Sub

    '--------------Expandable Group Box---------------Begin--------
    Private Sub cmdnew_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdnew.GotFocus

        ' Focus arriving on cmdnew collapses UltraExpandableGroupBox1 if it is open, including
        ' focus that comes from the grid's Left key.
        If Me.UltraExpandableGroupBox1.Expanded Then
            Me.UltraExpandableGroupBox1.Expanded = False
        End If
    End Sub

    Private Sub cmdnew_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmdnew.KeyDown
    End Sub


    ''' <summary>
    ''' paraValue and currValue are fields; each call starts them afresh, so only the given value
    ''' is applied to the named parameter.
    ''' </summary>
    Public Sub SetParameters(ByVal value As Object, ByVal strField As String)
        paraValue = New CrystalDecisions.Shared.ParameterDiscreteValue
        currValue = New CrystalDecisions.Shared.ParameterValues
        paraValue.Value = value
        currValue.Add(paraValue)
        ' objReport here is the member, not the locals built by the print handlers, so it must
        ' already hold a loaded report with a parameter named strField.
        objReport.DataDefinition.ParameterFields.Item(strField).ApplyCurrentValues(currValue)
    End Sub

    ''' <summary>
    ''' Logs the member objReport onto the accounts and reservation databases in the same order as
    ''' the print handlers. The database names come from the two connection objects, and data source
    ''' 0 ends with the reservation credentials because its second SetLogon replaces the first.
    ''' </summary>
    Public Sub LogonTOServer()
        Dim ObjCon As SqlConnection
        ObjCon = New SqlConnection
        ObjCon = objclscommRes.ConString
        Dim ObjConAcc As SqlConnection
        ObjConAcc = New SqlConnection
        ObjConAcc = objclscommAcc.ConString
        objReport.SetDatabaseLogon(ACClogin, ACCPassword, ObjConAcc.Database, "accounts")
        objReport.DataSourceConnections(0).SetLogon(ACClogin, ACCPassword)
        objReport.SetDatabaseLogon(RUserID, RPassword, ObjCon.Database, "reservation")
        objReport.DataSourceConnections(0).SetLogon(RUserID, RPassword)
    End Sub
End Class
