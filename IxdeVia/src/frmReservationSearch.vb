' Collects reservation search criteria, turns them into one SQL statement and hands it to
' objfrmreservationgrid.ReservationGridPopulate before closing. On load, rows from
' userrightsdetails decide which action buttons are enabled. FormingQuery builds the SELECT, FROM
' and WHERE parts from the status option and every filled input. cmdOK_Click_2 then appends GROUP
' BY and ORDER BY, stores the result in strSearchquery and sends it to the grid. Pressing Enter in
' any text or date field calls cmdOK_Click_2 directly, so keyboard and button searches follow one
' path. The remaining buttons log an activity through objUserActivity and open modal dialogs.
Option Explicit On
Imports FiesMessageBox
Friend Class frmReservationSearch
    Inherits System.Windows.Forms.Form
    Public blnGridDisplay As Boolean
    Public intVoucherRow As Short
    Private blnKey As Boolean
    Dim clsRCommonDB
    ''' <summary>
    ''' Holds the base SELECT, FROM and WHERE text. FormingQuery reassigns it on every call, so
    ''' nothing from an earlier search carries over.
    ''' </summary>
    Dim strQuery As String
    Dim blMskArrDate As Boolean
    ''' <summary>
    ''' Receives the complete statement, including GROUP BY and ORDER BY, just before the grid is
    ''' populated, so other code can read back exactly what was run.
    ''' </summary>
    Public strSearchquery As String
    ''' <summary>
    ''' Only the direct children of ctrl are visited, with no recursion, so inputs inside a group
    ''' box or frame are left untouched. MaskedTextBox does not derive from TextBox, so masked date
    ''' fields are not cleared here either.
    ''' </summary>
    Sub ClearControls(ByVal ctrl As Control)
        Dim childCtrl As Control
        For Each childCtrl In ctrl.Controls
            If TypeOf childCtrl Is TextBox Then
                CType(childCtrl, TextBox).Text = ""
            End If
            If TypeOf childCtrl Is ComboBox Then
                CType(childCtrl, ComboBox).Text = ""
            End If
            If TypeOf childCtrl Is CheckBox Then
                CType(childCtrl, CheckBox).Checked = False
            End If

        Next
    End Sub
    ''' <summary>
    ''' No Handles clause is attached here; cmdClear's Click event is bound to cmdClear_Click_1
    ''' further down.
    ''' </summary>
    Private Sub cmdClear_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' Any runtime error jumps to PROC_ERR, shows its description and leaves through PROC_EXIT,
        ' so the handler never propagates an error.
        On Error GoTo PROC_ERR
        ClearControls(Me)
        optSingle.Checked = True
        txtResvID.Focus()

PROC_EXIT:
        Exit Sub
PROC_ERR:
        MsgBox(Err.Description, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, gstrMsgBoxCaption)
        Resume PROC_EXIT
    End Sub

    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub cmdnew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdNew.Click
    End Sub

    Private Sub cmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
    End Sub

    Private Sub cmdTOConfirmReq_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
    End Sub

    Private Sub cmdVouchers_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Activated fires every time the form regains focus, including after a modal dialog opened
    ''' from it closes. Any option changes the user made are therefore reset to Single and WithOut
    ''' on each return.
    ''' </summary>
    Private Sub frmReservationSearch_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated

        On Error GoTo PROC_ERR
        optSingle.Checked = True
        optWithOut.Checked = True
        txtResvID.Focus()
        txtResvID.Tag = "ReservationID"
        txtPAXName.Tag = "PAXName"
        txtResortName.Tag = "Name"
        txtAgentName.Tag = "TOName"

PROC_EXIT:
        Exit Sub
PROC_ERR:
        MsgBox(Err.Description, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, gstrMsgBoxCaption)
        Resume PROC_EXIT


    End Sub

    ''' <summary>
    ''' Runs once, before the form is first shown. GintInterfaceID is a shared value set here, and
    ''' every later LogActivity call on this form reports it.
    ''' </summary>
    Private Sub frmReservationSearch_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load


        Dim rsRights As SqlClient.SqlDataReader
        Dim ex As Exception

        ' KeyPreview lets the form see key events before the focused control does.
        Me.KeyPreview = True
        ClearTextbox(Me)
        GintInterfaceID = 1503
        ' Reads the user's FunctionRights for this company, user and interface.
        rsRights = objclscommRes.fnReturnRecordset("Select FunctionRights from userrightsdetails where companyid = " & GintCompanyID & " and userid = " & GintUserID & " and interfaceid = " & GintInterfaceID)
        Try
            ' Reading the value fails if the reader has no current row. The empty Catch swallows
            ' that failure, and strRights then keeps whatever value it already had.
            strRights = rsRights.GetValue(0)
        Catch ex
        End Try
        cmdNew.Enabled = True
        ' Each returned row enables one button: 1804 enables resort requests, 1805 enables TO
        ' confirmation, and 1806 or 1807 enables vouchers. 1807 also sets intvou to 1. For
        ' example, rows 1805 and 1807 enable cmdTOConfirmReq and cmdVouchers and set intvou, while
        ' cmdGenResortRequest keeps its designer state. This code only enables buttons and never
        ' disables them.
        rsRights = objclscommRes.fnReturnRecordset("select InterfaceID from userrightsdetails where companyid = " & GintCompanyID & " and InterfaceID in (1804,1805,1806,1807) and userid = " & GintUserID)
        If rsRights.HasRows = True Then
            ' Do...Loop While processes the current row before calling Read, so the first row is
            ' handled exactly as fnReturnRecordset delivers it.
            Do
                If Val(rsRights("Interfaceid")) = 1804 Then
                    cmdGenResortRequest.Enabled = True
                End If
                If Val(rsRights("Interfaceid")) = 1805 Then
                    cmdTOConfirmReq.Enabled = True
                End If
                If Val(rsRights("Interfaceid")) = 1806 Then
                    cmdVouchers.Enabled = True
                End If
                If Val(rsRights("Interfaceid")) = 1807 Then
                    cmdVouchers.Enabled = True
                    intvou = 1
                End If
            Loop While rsRights.Read
        End If
        ' These two lines ignore the rights rows: the wait button is always enabled and the resort
        ' request button always visible.
        cmdWait.Enabled = True
        cmdGenResortRequest.Visible = True
    End Sub

    Private Sub MskArrDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MskArrDate.KeyPress
        ' Asc of the typed character is compared with Keys.Enter (13), so only the Enter key
        ' triggers a search.
        If Asc(e.KeyChar) = Keys.Enter Then
            ' Moving focus to cmdOK first makes this field's Validating handler run before the
            ' search. If the date was invalid, the field has already been cleared and the search
            ' is built without a date filter.
            cmdOK.Focus()
            cmdOK_Click_2(cmdOK, New System.EventArgs())
        End If
    End Sub
    ''' <summary>
    ''' Val reads only the leading digits, so an empty mask ("  -  -    ") gives 0 and skips the
    ''' check. For "31-02-2024", Val gives 31 and IsDate fails, so a message is shown. IsDate
    ''' follows the current culture for day and month order. The mask is removed, the text cleared
    ''' and the mask restored, leaving an empty field, and Cancel keeps focus in the field.
    ''' </summary>
    Private Sub mskarrdate_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles MskArrDate.Validating
        Dim Cancel As Boolean = eventArgs.Cancel

        If Val(MskArrDate.Text) <> 0 Then
            If Not IsDate(MskArrDate.Text) Then
                FiesMsgBox.Show("Please enter a valid date", gstrMsgBoxCaption, FiesMsgBox.CYButtons.YOK, FiesMsgBox.CYIcon.iExclamation)
                MskArrDate.Mask = ""
                MskArrDate.Text = ""
                MskArrDate.Mask = "##-##-####"
                Cancel = True

            End If
        End If
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub MskDepDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MskDepDate.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            cmdOK.Focus()
            cmdOK_Click_2(cmdOK, New System.EventArgs())
        End If
    End Sub
    ''' <summary>
    ''' Same check as the arrival date, applied to the departure date.
    ''' </summary>
    Private Sub mskdepdate_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles MskDepDate.Validating
        Dim Cancel As Boolean = eventArgs.Cancel

        If Val(MskDepDate.Text) <> 0 Then
            If Not IsDate(MskDepDate.Text) Then
                FiesMsgBox.Show("Please enter a valid date", gstrMsgBoxCaption, FiesMsgBox.CYButtons.YOK, FiesMsgBox.CYIcon.iExclamation)
                MskDepDate.Mask = ""
                MskDepDate.Text = ""
                MskDepDate.Mask = "##-##-####"
                Cancel = True

            End If
        End If
        eventArgs.Cancel = Cancel

    End Sub

    Private Sub MskResDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MskResDate.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            cmdOK.Focus()
            cmdOK_Click_2(cmdOK, New System.EventArgs())
        End If
    End Sub
    ''' <summary>
    ''' Same check again for the reservation date; only the message box used differs.
    ''' </summary>
    Private Sub mskresdate_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles MskResDate.Validating
        Dim Cancel As Boolean = eventArgs.Cancel

        If Val(MskResDate.Text) <> 0 Then
            If Not IsDate(MskResDate.Text) Then
                MsgBox("Please enter a valid date")
                MskResDate.Mask = ""
                MskResDate.Text = ""
                MskResDate.Mask = "##-##-####"
                Cancel = True

            End If
        End If
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub optWith_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optWith.CheckedChanged
        If eventSender.Checked Then
        End If
    End Sub

    Private Sub optWithout_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optWithOut.CheckedChanged
        If eventSender.Checked Then
        End If
    End Sub

    Private Sub txtPAXName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPAXName.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            cmdOK.Focus()
            cmdOK_Click_2(cmdOK, New System.EventArgs())
        End If
    End Sub
    Private Sub txtPAXName_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPAXName.TextChanged
        ' The sounds-like checkbox is shown only while a passenger name is typed, and its caption
        ' echoes the name. Hiding it does not clear Checked, but FormingQuery reads Checked only
        ' when a name is present.
        If Len(txtPAXName.Text) > 0 Then
            chkPartialMatch.Visible = True
            chkPartialMatch.Text = " &Paxname Sounds like    :   " & txtPAXName.Text
        Else
            chkPartialMatch.Text = ""
            chkPartialMatch.Visible = False

        End If
    End Sub
    ''' <summary>
    ''' Returns the statement without GROUP BY or ORDER BY; cmdOK_Click_2 adds those. The joins keep
    ''' only rows with paxid=1 and tie every table to the same company. The two blnMresort variants
    ''' differ only in the order of their join conditions and in repeated company equalities.
    ''' </summary>
    Public Function FormingQuery() As String
        Dim strCriteria As String = Nothing
        Dim strWhere As String = Nothing
        If blnMresort = True Then
            strQuery = "select  rh.reservationid,  rh.TOStatus + rh.ResortStatus   as C   , rh.reservationno ,rh.resortrequestno,rh.toreqno,rh.reservationdate,r.name,t.toname , rpx.paxname, min(rad.arrdate) as Arrdate, max(rad.depdate) as Depdate, rh.reservationstatus,rh.cancelledbit,rh.toid,rh.resortid , CASE WHEN rh.ResortMail=1 then 'a' else '' end as ResortMail ,CASE WHEN rh.ToMail=1 then 'a' else '' end as ToMail ,rh.CancellationDate,uh.username as CreatedUser,ush.username as ModifiedUser from  reservationheader rh (nolock),resort r (nolock),touroperator t (nolock),  reservationpaxdetails rpx (nolock) ,reservationaccomodationdetails rad (nolock),userheader uh,userheader ush  where r.resortid=rh.resortid and t.toid=rh.toid and  rh.reservationid =rpx.reservationid and rad.reservationid=rh.reservationid and r.companyid=rh.companyid and  rh.createduser=uh.userid and rh.companyid=uh.companyid and rh.userid=ush.userid and rh.companyid=ush.companyid and  t.companyid=rh.companyid and rpx.companyid=rh.companyid and rad.companyid=rh.companyid and paxid=1  and rh.Companyid=" & GintCompanyID
        Else
            strQuery = "select    rh.reservationid, rh.TOStatus  + rh.ResortStatus as C    , rh.reservationno,rh.resortrequestno,rh.toreqno,rh.reservationdate,r.name,t.toname , rpx.paxname, min(rad.arrdate) as Arrdate, max(rad.depdate) as Depdate, rh.reservationstatus,rh.cancelledbit,rh.toid,rh.resortid,CASE WHEN rh.ResortMail=1 then 'a' else '' end as ResortMail ,CASE WHEN rh.ToMail=1 then 'a' else '' end as ToMail,rh.CancellationDate,uh.username as CreatedUser,ush.username as ModifiedUser from  reservationheader rh (nolock) ,resort r (nolock) ,touroperator t (nolock),  reservationpaxdetails rpx (nolock) ,reservationaccomodationdetails rad (nolock),userheader uh,userheader ush   where r.resortid=rh.resortid and t.toid=rh.toid and  rh.reservationid =rpx.reservationid and rad.reservationid=rh.reservationid and r.companyid=rh.companyid and   t.companyid=rh.companyid and rpx.companyid=rh.companyid and rad.companyid=rh.companyid and paxid=1  and rh.createduser=uh.userid and rh.companyid=uh.companyid and rh.userid=ush.userid and rh.companyid=ush.companyid  and rh.companyid=rpx.companyid and rh.companyid=rad.companyid  and rh.Companyid=" & GintCompanyID
        End If
        ' At most one status branch applies. The optAll branch rebuilds the base query and adds no
        ' status condition, so it returns every status.
        If optValid.Checked = True Then

            strCriteria &= "  and  rejectchk=0 and cancelledbit = 0"
        ElseIf optConfirm.Checked = True Then

            strCriteria &= " and   rh.reservationstatus ='Confirmed' "
        ElseIf optWait.Checked = True Then

            ' The literal, including its double space, must match the stored reservationstatus
            ' value exactly.
            strCriteria &= " and   rh.reservationstatus ='Booking  Request' "
        ElseIf optCancel.Checked = True Then
            strCriteria &= " and cancelledbit <> 0"
        ElseIf optAll.Checked = True Then
            If blnMresort = True Then
                strQuery = "select  rh.reservationid,  rh.TOStatus + rh.ResortStatus   as C   , rh.reservationno ,rh.resortrequestno,rh.toreqno,rh.reservationdate,r.name,t.toname , rpx.paxname, min(rad.arrdate) as Arrdate, max(rad.depdate) as Depdate, rh.reservationstatus,rh.cancelledbit,rh.toid,rh.resortid , CASE WHEN rh.ResortMail=1 then 'a' else '' end as ResortMail ,CASE WHEN rh.ToMail=1 then 'a' else '' end as ToMail ,rh.CancellationDate,uh.username as CreatedUser,ush.username as ModifiedUser from  reservationheader rh (nolock),resort r (nolock),touroperator t (nolock),  reservationpaxdetails rpx (nolock) ,reservationaccomodationdetails rad (nolock),userheader uh,userheader ush  where r.resortid=rh.resortid and t.toid=rh.toid and  rh.reservationid =rpx.reservationid and rad.reservationid=rh.reservationid and r.companyid=rh.companyid and  rh.createduser=uh.userid and rh.companyid=uh.companyid and rh.userid=ush.userid and rh.companyid=ush.companyid and  t.companyid=rh.companyid and rpx.companyid=rh.companyid and rad.companyid=rh.companyid and paxid=1  and rh.Companyid=" & GintCompanyID
            Else
                strQuery = "select    rh.reservationid, rh.TOStatus  + rh.ResortStatus as C    , rh.reservationno,rh.resortrequestno,rh.toreqno,rh.reservationdate,r.name,t.toname , rpx.paxname, min(rad.arrdate) as Arrdate, max(rad.depdate) as Depdate, rh.reservationstatus,rh.cancelledbit,rh.toid,rh.resortid,CASE WHEN rh.ResortMail=1 then 'a' else '' end as ResortMail ,CASE WHEN rh.ToMail=1 then 'a' else '' end as ToMail,rh.CancellationDate,uh.username as CreatedUser,ush.username as ModifiedUser from  reservationheader rh (nolock) ,resort r (nolock) ,touroperator t (nolock),  reservationpaxdetails rpx (nolock) ,reservationaccomodationdetails rad (nolock),userheader uh,userheader ush  where r.resortid=rh.resortid and t.toid=rh.toid and  rh.reservationid =rpx.reservationid and rad.reservationid=rh.reservationid and r.companyid=rh.companyid and  rh.createduser=uh.userid and rh.companyid=uh.companyid and rh.userid=ush.userid and rh.companyid=ush.companyid and  t.companyid=rh.companyid and rpx.companyid=rh.companyid and rad.companyid=rh.companyid and paxid=1  and rh.companyid=rpx.companyid and rh.companyid=rad.companyid  and rh.Companyid=" & GintCompanyID
            End If
        End If
        ' Each filled input appends one " and ..." condition. Single quotes are doubled so the
        ' input stays inside its literal; for example, Sea'View becomes r.name like '%Sea''View%'.
        ' The reservation number is trimmed and matched exactly, while the name and reference
        ' fields use a contains match.
        If Len(txtResvID.Text) <> 0 Then
            strCriteria = strCriteria & " and rh.reservationNo =  '" & Replace(Trim(txtResvID.Text), "'", "''") & "'"
        End If
        ' Dates are sent in yyyy/MM/dd form after CDate parses the masked text in the current
        ' culture.
        If IsDate(MskResDate.Text) Then
            strCriteria = strCriteria & " and reservationdate = '" & Format(CDate(MskResDate.Text), "yyyy/MM/dd") & "'"

        End If
        If Len(txtResortName.Text) <> 0 Then
            strCriteria = strCriteria & " and r.name like '%" & Replace(txtResortName.Text, "'", "''") & "%'"
        End If
        If Len(txtAgentName.Text) > 0 Then
            strCriteria = strCriteria & " and toname like '%" & Replace(txtAgentName.Text, "'", "''") & "%'"
        End If
        If Len(txtPAXName.Text) > 0 Then
            If chkPartialMatch.Checked = True Then
                ' SQL Server SOUNDEX reduces a name to a four-character code, so for example Smith
                ' and Smyth both give S530 and match.
                strCriteria = strCriteria & " and soundex(paxname)=soundex('" & Replace(txtPAXName.Text, "'", "''") & "')"
            Else
                strCriteria = strCriteria & " and paxname like '%" & Replace(txtPAXName.Text, "'", "''") & "%'"
            End If
        End If
        ' The arrival and departure filters test individual accommodation rows before grouping. A
        ' reservation therefore matches if any of its rows has that date, even though the grid
        ' shows min(arrdate) and max(depdate).
        If IsDate(MskArrDate.Text) Then
            strCriteria = strCriteria & " and arrdate = ' " & Format(CDate(MskArrDate.Text), "yyyy/MM/dd") & "' "

        End If
        If IsDate(MskDepDate.Text) Then
            strCriteria = strCriteria & " and depdate=' " & Format(CDate(MskDepDate.Text), "yyyy/MM/dd") & "'"
        End If
        If Len(txtToRefNo.Text) > 0 Then
            strCriteria = strCriteria & " and ToReqNo like '%" & Replace(Trim(txtToRefNo.Text), "'", "''") & "%'"
        End If
        ' In VB, a string compared with Nothing using = is treated as empty. The default filter
        ' therefore applies only when no status condition and no field was added, for example with
        ' optAll and a blank form. It then limits results to departures on or after
        ' dtmProductDateR. Choosing optValid with blank fields skips this default.
        If strCriteria = Nothing Then
            strCriteria = " and rad.DepDate>='" & Format(dtmProductDateR, "yyyy/MM/dd") & "'"
        End If
        FormingQuery = strQuery & strCriteria
    End Function
    Public Sub GridHeading()
    End Sub
    Private Sub txtResvID_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtResvID.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            cmdOK.Focus()
            cmdOK_Click_2(cmdOK, New System.EventArgs())
        End If
    End Sub

    Private Sub txtResvID_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtResvID.TextChanged
        ' Mirrors the text into the tooltip so a reservation number too long for the box can still
        ' be read in full.
        ToolTip1.SetToolTip(txtResvID, txtResvID.Text)
    End Sub

    Private Sub cmdAmendWait_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub cmdNew_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNew.Click

    End Sub

    Private Sub cmdWait_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub cmdGenResortRequest_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub cmdClose_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        ' Logs the deactivation before closing, while GintInterfaceID still holds this form's
        ' value.
        objUserActivity.LogActivity(GintCompanyID, GintUserID, GintInterfaceID, CommonModule.ClsCommonDB.Activity.eDeActivated, Me, "None", "None")
        Me.Close()
    End Sub

    ''' <summary>
    ''' Every non-aggregated column in FormingQuery's select list must appear in this GROUP BY, or
    ''' SQL Server rejects the statement. A column added there must be added here as well. Results
    ''' are ordered by each reservation's earliest arrival.
    ''' </summary>
    Private Sub cmdOK_Click_2(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Dim StrQry As String
        Dim ex As Exception

        Try
            StrQry = FormingQuery & "  group by rh.ReservationID,rh.TOStatus,rh.ResortStatus,rh.ReservationNo,rh.ResortRequestNo,rh.ToReqNo,rh.ReservationDate,r.Name,t.TOName,rpx.PaxName,rh.ReservationStatus,rh.CancelledBit,rh.ToID,rh.ResortID,rh.ResortMail,rh.ToMail,rh.ReservationDate,rh.CancellationDate,uh.username,ush.username order by  min(rad.arrdate) "
            strSearchquery = StrQry
            ' The grid receives the finished statement, and the search is logged only after the
            ' grid call returns without error.
            objfrmreservationgrid.ReservationGridPopulate(StrQry)
            objUserActivity.LogActivity(GintCompanyID, GintUserID, GintInterfaceID, CommonModule.ClsCommonDB.Activity.eSearch, Me, "None", "None")


            ' Closing happens only on success. Any exception is shown in the Catch block and the
            ' form stays open with its criteria intact.
            Me.Close()

        Catch ex
            MsgBox(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, gstrMsgBoxCaption)
        End Try
    End Sub

    ''' <summary>
    ''' Clears only direct-child TextBoxes; Load uses it to start with empty text fields.
    ''' </summary>
    Private Sub ClearTextbox(ByVal ctrl As Control)
        Dim childCtrl As Control
        For Each childCtrl In ctrl.Controls
            If TypeOf childCtrl Is TextBox Then
                CType(childCtrl, TextBox).Text = ""
            End If
        Next
    End Sub

    Private Sub Frame1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Frame1.Enter

    End Sub

    ''' <summary>
    ''' Clears each field explicitly, including the masked dates that ClearControls would skip.
    ''' Emptying txtPAXName also hides the sounds-like checkbox through its TextChanged handler.
    ''' Status returns to optAll, so a search straight after clearing falls back to the default
    ''' departure-date filter.
    ''' </summary>
    Private Sub cmdClear_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear.Click
        objUserActivity.LogActivity(GintCompanyID, GintUserID, GintInterfaceID, CommonModule.ClsCommonDB.Activity.eResetted, Me, "None", "None")
        txtAgentName.Text = ""
        txtPAXName.Text = ""
        txtResortName.Text = ""
        txtResvID.Text = ""
        txtToRefNo.Text = ""
        MskArrDate.Text = ""
        MskDepDate.Text = ""
        MskResDate.Text = ""
        optSingle.Checked = True
        optAll.Checked = True
        txtResvID.Focus()

    End Sub

    Private Sub cmdGenResortRequest_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGenResortRequest.Click
        objUserActivity.LogActivity(GintCompanyID, GintUserID, GintInterfaceID, CommonModule.ClsCommonDB.Activity.eResortConfirmationRequestGenerationviaGrid, Me, "None", "None")
        ' Opens modally, so this form waits until the request form is closed.
        Dim frmReq As New frmResortConfirmRequest
        frmReq.ShowDialog()
    End Sub

    Private Sub cmdTOConfirmReq_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTOConfirmReq.Click
        objUserActivity.LogActivity(GintCompanyID, GintUserID, GintInterfaceID, CommonModule.ClsCommonDB.Activity.eGenerateConfirmationforTO, Me, "None", "None")
        Dim rsTemp As SqlClient.SqlDataReader
        Dim TOFrm As New frmTOConfirm
        ' The reader is used only to test for rows: reservations with resortrequestbit 1 and
        ' cancelledbit 0. frmTOConfirm is opened only when at least one such reservation exists.
        rsTemp = objclscommRes.fnReturnRecordset(" Select rh.reservationID,rh.ReservationNo,resort.name,rh.ResortConfirmDate, rh.ResortConfirmRefno, rad.arrdate,rad.depdate,rc.RoomCategoryDescription,  rt.RoomDescription , mp.MealDescription, rad.NoOfRooms from reservationheader rh,reservationaccomodationdetails rad,RoomCategory rc  ,RoomType rt,MealPlans mp,resort where rh.companyId=" & GintCompanyID & " and rh.reservationid=rad.reservationid  and  rh.companyid=rad.companyid and rad.RoomcategoryId=rc.RoomCategoryId and  rad.RoomTypeId=rt.RoomtypeId and rad.MealPlanId=mp.mealid and  Rh.resortid = resort.resortid And Rh.companyid = rc.companyid And Rh.companyid = rt.companyid  and  rh.companyid=mp.companyid  And rh.resortrequestbit = 1 And rh.cancelledbit = 0  order by Rh.ReservationID")
        If rsTemp.HasRows = False Then
            MsgBox("No reservation pending for TO confirmation", MsgBoxStyle.Information, gstrMsgBoxCaption)
        Else
            TOFrm.ShowDialog()
        End If
    End Sub

    Private Sub cmdVouchers_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdVouchers.Click
        objUserActivity.LogActivity(GintCompanyID, GintUserID, GintInterfaceID, CommonModule.ClsCommonDB.Activity.eGenerateVoucher, Me, "None", "None")
        Dim dtmLastArrival As Date
        ' The voucher form opens with its current date set one day after dtmProductDateR.
        dtmLastArrival = dtmProductDateR.AddDays(1)
        Dim frmVoucher As New frmVouchers
        frmVoucher.dtpCurrentDate.Value = dtmLastArrival
        frmVoucher.ShowDialog()
    End Sub

    Private Sub UltraButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UltraButton2.Click
    End Sub

    Private Sub MskResDate_MaskInputRejected(ByVal sender As Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles MskResDate.MaskInputRejected

    End Sub

    Private Sub txtResortName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtResortName.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            cmdOK.Focus()
            cmdOK_Click_2(cmdOK, New System.EventArgs())
        End If
    End Sub

    Private Sub txtResortName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtResortName.TextChanged

    End Sub

    Private Sub txtAgentName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAgentName.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            cmdOK.Focus()
            cmdOK_Click_2(cmdOK, New System.EventArgs())
        End If
    End Sub

    Private Sub txtAgentName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAgentName.TextChanged

    End Sub

    Private Sub txtToRefNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtToRefNo.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            cmdOK.Focus()
            cmdOK_Click_2(cmdOK, New System.EventArgs())
        End If
    End Sub

    Private Sub txtToRefNo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtToRefNo.TextChanged

    End Sub

    Private Sub MskArrDate_MaskInputRejected(ByVal sender As Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles MskArrDate.MaskInputRejected

    End Sub

    Private Sub MskDepDate_MaskInputRejected(ByVal sender As Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles MskDepDate.MaskInputRejected

    End Sub

    Private Sub cmdWait_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdWait.Click

    End Sub
End Class
