''' <summary>
''' Form for viewing and editing one reservation's internal remarks (txtRemarks) and user remarks
''' (txtRemarks1), with a one-row booking summary grid above them. Callers set intReservationid and
''' strHistorys before showing it, because every query filters on that id together with
''' GintCompanyID. Load fills the grid and the text boxes, Activated locks txtRemarks1 for cancelled
''' reservations, and OK writes both texts back to ReservationHeader. When strHistorys is "HISTORY",
''' OK also appends a signed note to the internal remarks describing how the user remarks changed.
''' </summary>
Friend Class frmRemarks
    Inherits System.Windows.Forms.Form
    Dim objDb As Object
    Dim objgen As Object
    Dim strQuery As String
    Dim blnFirst As Boolean
    ''' <summary>
    ''' Reservation key for every query and the update; cmdOK_Click resets it to 0 after saving.
    ''' </summary>
    Public intReservationid As Integer
    ''' <summary>
    ''' Only the exact value "HISTORY" switches on user-remark change tracking and turns off the
    ''' special-request comparison.
    ''' </summary>
    Public strHistorys As String
    ''' <summary>
    ''' Copy of UserRemarks taken at load in HISTORY mode, compared with txtRemarks1 on OK to detect
    ''' an edit.
    ''' </summary>
    Public strtmpHistorystring As String


    Private Sub cmdUpdate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs on every activation, so the read-only state follows the current Cancelledbit value each
    ''' time the form regains focus.
    ''' </summary>
    Private Sub frmRemarks_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Dim rsCancelled As SqlClient.SqlDataReader = objclscommRes.fnReturnRecordset("SELECT Cancelledbit FROM ReservationHeader WHERE (ReservationID = " & intReservationid & " ) AND (CompanyID = " & GintCompanyID & ")")
        Dim objCancelled As Object = Nothing
        Try
            objCancelled = rsCancelled.GetValue(0)
        Finally
            rsCancelled.Close()
        End Try
        ' A Cancelledbit of 0 means the reservation is live and its user remarks stay editable;
        ' any other value makes them read-only.
        If objCancelled = 0 Then
            txtRemarks1.Focus()
            txtRemarks1.ReadOnly = False
        Else
            txtRemarks1.ReadOnly = True
        End If
        ' Moves the caret of the focused control to the end of its text so typing continues after
        ' the existing remarks.
        SendKeys.Send("{End}")

    End Sub

    Private Sub frmRemarks_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim rsResort As SqlClient.SqlDataReader = Nothing
        Try
            blnFirst = True
            ReservationDatabasepopulate()
            ' This second read replaces the txtRemarks text that ReservationDatabasepopulate set,
            ' whenever a header row is found.
            rsResort = objclscommRes.fnReturnRecordset("SELECT    InternalRemarks FROM ReservationHeader WHERE     (ReservationID = " & intReservationid & " ) AND (CompanyID = " & GintCompanyID & ")")
            If rsResort.Read Then
                txtRemarks.Text = rsResort.Item("InternalRemarks")
            End If
        Catch ex As Exception
            FiesMessageBox.FiesMsgBox.Show(ex.Message)
        Finally
            If rsResort IsNot Nothing Then
                rsResort.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Column headers are built from the details form's current values: the last master-grid row
    ''' supplies cells 2 and 4, and the checked status option supplies the final header. Headers are
    ''' added only while band 0 has no columns, then a single empty row is bound.
    ''' </summary>
    Private Sub ReservationGridPopulate()

        Dim dt As New DataTable
        Dim dr As DataRow
        dr = dt.NewRow
        With objfrmReservationDetails1
            If mfgReservationDetails.DisplayLayout.Bands(0).Columns.Count = 0 Then

                mfgReservationDetails.DisplayLayout.Bands(0).Columns.Add(.lblRes.Text)
                mfgReservationDetails.DisplayLayout.Bands(0).Columns.Add(.ugMasterGrid.Rows(.ugMasterGrid.Rows.Count - 1).Cells(2).Value)
                mfgReservationDetails.DisplayLayout.Bands(0).Columns.Add(.txtTORefNo.Text)
                mfgReservationDetails.DisplayLayout.Bands(0).Columns.Add(.ugMasterGrid.Rows(.ugMasterGrid.Rows.Count - 1).Cells(4).Value)
                mfgReservationDetails.DisplayLayout.Bands(0).Columns.Add(.cmbResortName.Text)
                mfgReservationDetails.DisplayLayout.Bands(0).Columns.Add(.cmbTOName.Text)
                If .optBooking.Checked = True Then
                    mfgReservationDetails.DisplayLayout.Bands(0).Columns.Add("Booking  Request")
                ElseIf .optConfirm.Checked = True Then
                    mfgReservationDetails.DisplayLayout.Bands(0).Columns.Add("Confirmed")
                ElseIf .optWaitList.Checked = True Then
                    mfgReservationDetails.DisplayLayout.Bands(0).Columns.Add("Wait List")
                End If

                dt.Rows.Add(dr)
                mfgReservationDetails.DataSource = dt
            End If
        End With

    End Sub

    Private Sub ReservationDatabasepopulate()
        Dim rsReservationDetails As SqlClient.SqlDataReader

        ' Binds the grid to the reservation's summary row from vwbookings, using bracketed aliases
        ' as display headers.
        mfgReservationDetails.DataSource = objclscommRes.fnReturnDataTable(" Select ReservationNo as [Res No],ResortRequestNo as [Resort Req. No] ,ReservationDate as [Res Date],ResortName as [Resort Name], TONAME as [T/O Name], PaxName as [Pax Name], arrDate as [Arr Date], depDate as [Dep Date] ,ReservationStatus as [Status] from vwbookings where companyid=" & GintCompanyID & " and Reservationid=" & intReservationid)
        rsReservationDetails = objclscommRes.fnReturnRecordset("select  InternalRemarks,UserRemarks  from ReservationHeader    where  ReservationID = " & intReservationid & " and CompanyId = " & GintCompanyID)
        Try

            ' Outside HISTORY mode, a changed special request is appended to the global
            ' strHistory, e.g. "a" edited to "b" adds " Special Request a Changed to b".
            If strHistorys <> "HISTORY" Then
                If Trim(strSpecialRequest) <> Trim(objfrmReservationDetails1.txtSpecialRequest.Text) Then
                    strHistory = strHistory & " Special Request " & strSpecialRequest & " Changed to " & objfrmReservationDetails1.txtSpecialRequest.Text
                End If
            End If

            ' The user signature and line break are added only when some history text exists.
            If Trim(strHistory) <> "" Then
                strHistory = strHistory & " Last Modified by : " & StrUserName & vbCrLf
            End If

            ' Internal remarks are shown as the stored text followed by the pending history text.
            txtRemarks.Text = rsReservationDetails.Item("InternalRemarks").ToString() & strHistory
            txtRemarks1.Text = rsReservationDetails.Item("UserRemarks").ToString()
        Finally
            rsReservationDetails.Close()
        End Try
        If strHistorys = "HISTORY" Then
            strtmpHistorystring = txtRemarks1.Text
        End If

    End Sub


    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click

        ' In VB a string equals Nothing when it is empty, so two blank or whitespace-only boxes
        ' close the form without saving.
        If Trim(txtRemarks.Text) = Nothing And Trim(txtRemarks1.Text) = Nothing Then
            Me.Close()
            Exit Sub
        End If

        If strHistorys = "HISTORY" Then
            ' Reloads the current user's name so the history note is signed by whoever is logged
            ' in.
            StrUserName = objclscommRes.fnReturnField("select UserName from  UserHeader where  UserId=" & GintUserID & " and CompanyId=" & GintCompanyID)
            If strtmpHistorystring <> txtRemarks1.Text Then
                ' An empty previous value gives an "added" note; otherwise the note records old
                ' and new text plus the current time.
                If Trim(strtmpHistorystring) = Nothing Then
                    txtRemarks.Text = txtRemarks.Text & " History  added : " & txtRemarks1.Text & " Last Modified by : " & StrUserName & vbCrLf
                Else
                    txtRemarks.Text = txtRemarks.Text & " History " & strtmpHistorystring & " Changed to " & txtRemarks1.Text & " Last Modified by : " & StrUserName & " Time : " & Date.Now & vbCrLf
                End If

            End If

        End If
        Dim strremark As String
        strremark = txtRemarks.Text
        ' Both branches send the same update: each value is trimmed and its single quotes doubled
        ' so it stays inside the SQL string literal.
        If blnMresort = True Then
            objclscommRes.fnUpdateSelectedRecord("Update ReservationHeader set UserRemarks= '" & Trim(txtRemarks1.Text.Replace("'", "''")) & "'  ,  InternalRemarks ='" & Trim(strremark.Replace("'", "''")) & "'  where  ReservationID = " & intReservationid & " and CompanyId = " & GintCompanyID)
        Else
            objclscommRes.fnUpdateSelectedRecord("Update ReservationHeader set UserRemarks= '" & Trim(txtRemarks1.Text.Replace("'", "''")) & "'  , InternalRemarks = '" & Trim(strremark.Replace("'", "''")) & "'   where  ReservationID = " & intReservationid & " and CompanyId = " & GintCompanyID)
        End If
        mfgReservationDetails.Tag = ""

        ' Clearing the id means a later save from this instance needs a new reservation id.
        intReservationid = 0
        objUserActivity.LogActivity(GintCompanyID, GintUserID, GintInterfaceID, ClsCommonDB.Activity.Added_Amended, Me, "None", "None")

        Me.Close()

    End Sub

    Private Sub frmRemarks_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            Dim KeyCode As Short = e.KeyData

            ' KeyData carries modifier bits, so only a plain Escape matches; an exception is
            ' swallowed.
            Select Case KeyCode

                Case System.Windows.Forms.Keys.Escape : Me.Close()

            End Select

        Catch
        End Try
    End Sub

    Private Sub txtRemarks_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRemarks.KeyPress
        ' Keystrokes in txtRemarks pass through NoSingleQuotesValidation; txtRemarks1 has no such
        ' handler, but both texts are quote-doubled when saved.
        obclscommGen.NoSingleQuotesValidation(e, Nothing)
    End Sub
End Class
