' Copies a resort rate sheet, chosen on the rates form, to every tour operator checked in
' lvwTourOp, applying the markups typed into this form's grids. InsertMarkUpWithoutSepMealPlan
' handles each checked operator in its own transaction: it takes a new sheet id, then calls stored
' procedures for the header, each room category, each transport, facility and supplement row, and
' the cancellation policy, then commits. Every call carries both the source sheet id and the new
' one. The keyboard handlers move focus through the form toward cmdOk, and the path depends on the
' module-level Strmode.
Imports System.Windows.Forms
Imports System.Data.SqlClient
Partial Friend Class frmMarkup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' In "duplicate" mode, Enter or Tab goes straight to cmdOk and skips the per-pax checkbox. In
    ''' any other mode, only Enter moves on, to chkPerpax, and Tab keeps its default behaviour.
    ''' </summary>
    Private Sub lvwTourOp_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lvwTourOp.KeyDown
        If mdlSpecialRate.Strmode = "duplicate" Then
            If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Tab Then
                cmdOk.Focus()
            End If
        Else
            If e.KeyCode = Keys.Enter Then
                chkPerpax.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Reads its inputs from shared fields and controls: the selected row on objfrmRates, this
    ''' form's grids, and the option buttons on objfrmRates. It returns nothing. Any exception stops
    ''' the whole operator loop, so operators after the failing one are not processed, while
    ''' operators already committed stay committed.
    ''' </summary>
    Private Sub InsertMarkUpWithoutSepMealPlan()
        Try

            ' A SqlConnection can't run other commands while a data reader on it is still open, so
            ' the shared reader is closed before this connection is reused.
            dr.Close()
            ' The source sheet id is the first cell of the first selected row in the rates form's
            ' tour operator grid. If nothing is selected, this throws and the catch block handles
            ' it.
            refID = (objfrmRates.ugTourOprator.Selected.Rows(0).Cells(0).Value)
            ' BeginTransaction below needs this connection to be open already; nothing here opens
            ' it.
            conn = objclsComnRes.ConString
            If lvwTourOp.Items.Count > 0 Then
                For i = 0 To lvwTourOp.Items.Count - 1
                    If lvwTourOp.Items(i).Checked = True Then
                        ' There is one transaction per checked operator. A failure rolls back only
                        ' the current operator's new sheet, not the ones committed earlier in the
                        ' loop.
                        ResTrans = conn.BeginTransaction()
                        ' The operator id is read from the item's second column text and converted
                        ' implicitly to the integer field, so non-numeric text raises an
                        ' exception.
                        intToID = lvwTourOp.Items(i).SubItems(1).Text
                        ' The new sheet id is computed from RateSheetHeader, limited to the
                        ' current company. It is fetched once per operator, and every command
                        ' below passes it as the new sheet id so their rows belong to that sheet.
                        intRateSheetID = objclsComnRes1.fnGetNextMaxNo( _
                               "RateSheetHeader", "ratesheetid", "companyid=" & GintCompanyID & "")
                        cmd = New SqlCommand("spUpdateToHeadDetail", conn)
                        cmd.Transaction = ResTrans
                        cmd.CommandType = CommandType.StoredProcedure
                        cmd.Parameters.Add("@rsheetid", SqlDbType.Int)
                        cmd.Parameters("@rsheetid").Value = refID
                        cmd.Parameters.Add("@rsheetidnew", SqlDbType.Int)
                        cmd.Parameters("@rsheetidnew").Value = intRateSheetID
                        cmd.Parameters.Add("@companyid", SqlDbType.Int)
                        cmd.Parameters("@companyid").Value = GintCompanyID
                        cmd.Parameters.Add("@toid", SqlDbType.Int)
                        cmd.Parameters("@toid").Value = intToID
                        cmd.Parameters.Add("@RateType", SqlDbType.Int)
                        cmd.Parameters("@RateType").Value = intSprate
                        cmd.Parameters.Add("@Verified", SqlDbType.Int)
                        ' The Verified flag is sent as 1 when the checkbox is ticked and 0
                        ' otherwise.
                        cmd.Parameters("@Verified").Value = IIf(chkVerified.Checked = True, 1, 0)
                        cmd.ExecuteNonQuery()
                        ' Each room category row is sent as its own spUpdateToAcco call with that
                        ' row's adult and child markups.
                        If ugTourRoomRate.Rows.Count > 0 Then
                            For j = 0 To ugTourRoomRate.Rows.Count - 1
                                cmd = New SqlCommand("spUpdateToAcco", conn)
                                cmd.Transaction = ResTrans
                                cmd.CommandType = CommandType.StoredProcedure
                                intRoomCatID = ugTourRoomRate.Rows(j).Cells(0).Value
                                ' Val reads the leading number of the cell text. For example,
                                ' "12.5" gives 12.5, "12.5%" also gives 12.5, and an empty cell
                                ' gives 0.
                                dblRoomRate = Val(ugTourRoomRate.Rows(j).Cells(3).Text)
                                ' Child rates come from a separate grid, read at the same row
                                ' index j. The two grids must list the same categories in the same
                                ' order, and the child grid needs at least as many rows, or the
                                ' mismatch throws and the operator is rolled back.
                                dblChildRoomRate = Val(ugTourRoomRateChild.Rows(j).Cells(2).Text)
                                cmd.Parameters.Add("@rsheetid", SqlDbType.Int)
                                cmd.Parameters("@rsheetid").Value = refID
                                cmd.Parameters.Add("@rsheetidnew", SqlDbType.Int)
                                cmd.Parameters("@rsheetidnew").Value = intRateSheetID
                                cmd.Parameters.Add("@companyid", SqlDbType.Int)
                                cmd.Parameters("@companyid").Value = GintCompanyID
                                cmd.Parameters.Add("@RcategoryID", SqlDbType.Int)
                                cmd.Parameters("@RcategoryID").Value = intRoomCatID
                                cmd.Parameters.Add("@opmode", SqlDbType.Int)
                                ' The mode is 1 when the percent option on the rates form is
                                ' checked and 2 otherwise. The same rule is repeated for every
                                ' kind of row.
                                cmd.Parameters("@opmode").Value = IIf(objfrmRates.optPercent.Checked = True, 1, 2)
                                cmd.Parameters.Add("@incrAdult", SqlDbType.Float)
                                cmd.Parameters("@incrAdult").Value = dblRoomRate
                                cmd.Parameters.Add("@incrChild", SqlDbType.Float)
                                cmd.Parameters("@incrChild").Value = dblChildRoomRate
                                cmd.Parameters.Add("@Round", SqlDbType.Int)
                                ' The round flag follows opRound on the rates form: 1 when
                                ' checked, 0 otherwise.
                                cmd.Parameters("@Round").Value = IIf(objfrmRates.opRound.Checked = True, 1, 0)
                                cmd.Parameters.Add("@Perpax", SqlDbType.Bit)
                                ' Per pax is sent as a bit, and it applies only to room rows.
                                cmd.Parameters("@Perpax").Value = IIf(chkPerpax.Checked = True, 1, 0)
                                cmd.ExecuteNonQuery()
                            Next
                        End If
                        ' Transport rows go through spUpdateFTS with type 2. They are the only
                        ' kind that sends child and infant values, which come from the child
                        ' transport grid at the same row index.
                        If ugTourTransRate.Rows.Count > 0 Then
                            For j = 0 To ugTourTransRate.Rows.Count - 1
                                cmd = New SqlCommand("spUpdateFTS", conn)
                                cmd.Transaction = ResTrans
                                cmd.CommandType = CommandType.StoredProcedure
                                cmd.Parameters.Add("@rsheetid", SqlDbType.Int)
                                cmd.Parameters("@rsheetid").Value = refID
                                cmd.Parameters.Add("@rsheetidnew", SqlDbType.Int)
                                cmd.Parameters("@rsheetidnew").Value = intRateSheetID
                                cmd.Parameters.Add("@companyid", SqlDbType.Int)
                                cmd.Parameters("@companyid").Value = GintCompanyID
                                cmd.Parameters.Add("@opmode", SqlDbType.Int)
                                cmd.Parameters("@opmode").Value = IIf(objfrmRates.optPercent.Checked = True, 1, 2)
                                cmd.Parameters.Add("@incr", SqlDbType.Float)
                                cmd.Parameters("@incr").Value = Val(ugTourTransRate.Rows(j).Cells(2).Text)
                                cmd.Parameters.Add("@Ftsid", SqlDbType.Int)
                                ' The row's id is taken from the first column and parsed with Val,
                                ' so blank text sends 0.
                                cmd.Parameters("@Ftsid").Value = Val(ugTourTransRate.Rows(j).Cells(0).Text)
                                cmd.Parameters.Add("@FtsType", SqlDbType.Int)
                                cmd.Parameters("@FtsType").Value = 2
                                cmd.Parameters.Add("@Round", SqlDbType.Int)
                                cmd.Parameters("@Round").Value = IIf(objfrmRates.opRound.Checked = True, 1, 0)
                                cmd.Parameters.Add("@childrate", SqlDbType.Float)
                                cmd.Parameters("@childrate").Value = Val(ugTourTransChildRate.Rows(j).Cells(2).Text)
                                cmd.Parameters.Add("@infantrate", SqlDbType.Float)
                                cmd.Parameters("@infantrate").Value = Val(ugTourTransChildRate.Rows(j).Cells(3).Text)
                                cmd.ExecuteNonQuery()
                            Next
                        End If

                        'insert facility
                        If ugTourFacilityRate.Rows.Count > 0 Then
                            ' Facility rows use the same procedure with type 1, and child and
                            ' infant rates fixed at 0.
                            For j = 0 To ugTourFacilityRate.Rows.Count - 1
                                cmd = New SqlCommand("spUpdateFTS", conn)
                                cmd.Transaction = ResTrans
                                cmd.CommandType = CommandType.StoredProcedure
                                cmd.Parameters.Add("@rsheetid", SqlDbType.Int)
                                cmd.Parameters("@rsheetid").Value = refID
                                cmd.Parameters.Add("@rsheetidnew", SqlDbType.Int)
                                cmd.Parameters("@rsheetidnew").Value = intRateSheetID
                                cmd.Parameters.Add("@companyid", SqlDbType.Int)
                                cmd.Parameters("@companyid").Value = GintCompanyID
                                cmd.Parameters.Add("@opmode", SqlDbType.Int)
                                cmd.Parameters("@opmode").Value = IIf(objfrmRates.optPercent.Checked = True, 1, 2)
                                cmd.Parameters.Add("@incr", SqlDbType.Float)
                                cmd.Parameters("@incr").Value = Val(ugTourFacilityRate.Rows(j).Cells(2).Text)
                                cmd.Parameters.Add("@Ftsid", SqlDbType.Int)
                                cmd.Parameters("@Ftsid").Value = Val(ugTourFacilityRate.Rows(j).Cells(0).Text)
                                cmd.Parameters.Add("@FtsType", SqlDbType.Int)
                                cmd.Parameters("@FtsType").Value = 1
                                cmd.Parameters.Add("@Round", SqlDbType.Int)
                                cmd.Parameters("@Round").Value = IIf(objfrmRates.opRound.Checked = True, 1, 0)
                                cmd.Parameters.Add("@childrate", SqlDbType.Float)
                                cmd.Parameters("@childrate").Value = 0
                                cmd.Parameters.Add("@infantrate", SqlDbType.Float)
                                cmd.Parameters("@infantrate").Value = 0
                                cmd.ExecuteNonQuery()
                            Next
                        End If

                        'insert Suppliment

                        If ugTourSuppRate.Rows.Count > 0 Then
                            ' Supplement rows use type 3, again with child and infant rates fixed
                            ' at 0. The procedure name and parameter set match the transport and
                            ' facility loops, so only the type tells them apart.
                            For j = 0 To ugTourSuppRate.Rows.Count - 1
                                cmd = New SqlCommand("spUpdateFTS", conn)
                                cmd.Transaction = ResTrans
                                cmd.CommandType = CommandType.StoredProcedure
                                cmd.Parameters.Add("@rsheetid", SqlDbType.Int)
                                cmd.Parameters("@rsheetid").Value = refID
                                cmd.Parameters.Add("@rsheetidnew", SqlDbType.Int)
                                cmd.Parameters("@rsheetidnew").Value = intRateSheetID
                                cmd.Parameters.Add("@companyid", SqlDbType.Int)
                                cmd.Parameters("@companyid").Value = GintCompanyID
                                cmd.Parameters.Add("@opmode", SqlDbType.Int)
                                cmd.Parameters("@opmode").Value = IIf(objfrmRates.optPercent.Checked = True, 1, 2)
                                cmd.Parameters.Add("@incr", SqlDbType.Float)
                                cmd.Parameters("@incr").Value = Val(ugTourSuppRate.Rows(j).Cells(2).Text)
                                cmd.Parameters.Add("@Ftsid", SqlDbType.Int)
                                cmd.Parameters("@Ftsid").Value = Val(ugTourSuppRate.Rows(j).Cells(0).Text)
                                cmd.Parameters.Add("@FtsType", SqlDbType.Int)
                                cmd.Parameters("@FtsType").Value = 3
                                cmd.Parameters.Add("@Round", SqlDbType.Int)
                                cmd.Parameters("@Round").Value = IIf(objfrmRates.opRound.Checked = True, 1, 0)
                                cmd.Parameters.Add("@childrate", SqlDbType.Float)
                                cmd.Parameters("@childrate").Value = 0
                                cmd.Parameters.Add("@infantrate", SqlDbType.Float)
                                cmd.Parameters("@infantrate").Value = 0
                                cmd.ExecuteNonQuery()
                            Next
                        End If

                        ' The cancellation policy is copied once per operator, after all rate
                        ' rows, linking the source sheet to the new one with period 0.
                        cmd = New SqlCommand("spTOCancellationPolicy", conn)
                        cmd.Transaction = ResTrans
                        cmd.CommandType = CommandType.StoredProcedure
                        cmd.Parameters.Add("@ResortRateSheetId", SqlDbType.Int)
                        cmd.Parameters("@ResortRateSheetId").Value = refID
                        cmd.Parameters.Add("@TORateSheetId", SqlDbType.Int)
                        cmd.Parameters("@TORateSheetId").Value = intRateSheetID
                        cmd.Parameters.Add("@PeriodID", SqlDbType.Int)
                        cmd.Parameters("@PeriodID").Value = 0
                        cmd.ExecuteNonQuery()
                        ' The commit runs only after every command for this operator has
                        ' succeeded, so a new sheet is never left half written.
                        ResTrans.Commit()
                    End If
                Next
            End If
        Catch ex As Exception
            ' After Commit, a SqlTransaction's Connection becomes Nothing. This check therefore
            ' skips a transaction that an earlier operator already committed, and rolls back only
            ' one still pending.
            If Not ResTrans Is Nothing AndAlso Not ResTrans.Connection Is Nothing Then ResTrans.Rollback()
            ' Errors are logged with the company, user and interface ids, then shown to the user.
            ' The procedure then returns normally, without rethrowing.
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceid, " ", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
        End Try

    End Sub
    ''' <summary>
    ''' Tab from the Verified checkbox jumps straight to cmdOk.
    ''' </summary>
    Private Sub chkVerified_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles chkVerified.KeyDown
        If e.KeyCode = Keys.Tab Then
            cmdOk.Focus()
        End If
    End Sub
    Private Sub frmMarkup_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LocationChanged

    End Sub

    Private Sub ugTourRoomRate_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles ugTourRoomRate.InitializeLayout

    End Sub

End Class
