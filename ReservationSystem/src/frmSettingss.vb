''' <summary>
''' Loads one company's settings row and three per-user rights rows into checkboxes, option groups,
''' combos and text boxes, then on OK checks the inputs and writes them back. The load handler turns
''' stored values into control states: 0/1/2 into option buttons, -1 or non-zero into ticks, and
''' template names into combo indexes. cmdok_Click reverses that mapping into the form-level Short
''' fields, then builds an UPDATE or an INSERT from them. intStopSales is set in both handlers, so a
''' value loaded from the database is still there if no stop-sales option is chosen at save time.
''' The other handlers move focus on key presses, screen key presses in the next-number box, tie the
''' meal-plan box to the detailed-rate-sheet box, open the voucher preview and set hover tooltips.
''' </summary>
Public Class frmSettingss
    ''' <summary>
    ''' Shared reader, first set to the reservation-header query and then reused for the settings
    ''' row in the load handler.
    ''' </summary>
    Dim dr As SqlClient.SqlDataReader
    ''' <summary>
    ''' These Short flags hold 1 or 0 and are filled only in cmdok_Click from the matching
    ''' checkboxes just before the SQL is built. Outside the save path they carry no loaded values.
    ''' </summary>
    Dim bitMailtoRes As Short
    Dim bitMailtoTO As Short
    Dim bitMultiResort As Short
    Dim bitResortAccSettings As Short
    ''' <summary>
    ''' Stop-sales mode: 0, 1 or 2. Load sets it from StopsalesChk. Save overwrites it only if one
    ''' of the three option buttons is checked; otherwise the loaded value is written back
    ''' unchanged.
    ''' </summary>
    Dim intStopSales As Short
    ''' <summary>
    ''' Reused for three different rights strings in Load. In cmdok_Click it is set to "Y" or "N"
    ''' for the graph-tool rights row.
    ''' </summary>
    Private strRight As String
    ''' <summary>
    ''' Encoded alert right written on save: "N" when the box is disabled, "YS" when ticked, "YN"
    ''' when not ticked.
    ''' </summary>
    Private strAlertRight As String
    Dim bitDetailedRatesheet As Short
    Dim intFormatResNo As Integer
    Dim bitOnewayTransRate As Short
    Dim bitMealPaln As Short
    Dim bitverifiedRatesheet As Short
    ''' <summary>
    ''' Separate-pax flag (1 or 0) written to sepPaxEntry on save.
    ''' </summary>
    Dim blnSepPaxEntry As Integer
    Private blnShowCancelletionPolicy As Short
    Private blnShowUserdefinedCaption As Short
    Private blnEditRateCode As Short
    Dim blnblockreservation As Short
    Dim blnShowSingleCategory As Short

    Private Sub frmSettingss_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

    End Sub
    Private Sub frmSettingss_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the form without running any of the save logic, so nothing is written.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub
    Private Sub frmSettingss_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim strVoucherPath As String
        Try
            ' When the company already has any reservation header row, the next reservation number
            ' becomes read-only. The loaded MaxResNo is then saved back as it stands.
            dr = objclscommRes.fnReturnRecordset("Select * from reservationheader where companyID= " & intCompanyID & "")
            If dr.HasRows = True Then
                txtNextResNo.ReadOnly = True
            End If

            ' An empty or "N" rights value disables OK, so the user can view but not save. "Y"
            ' enables it. Any other value leaves the button as the designer set it.
            strRight = objclscommRes.fnReturnField("select FunctionRights from Userrightsdetails where userid=" & intUserID & " and interfaceid=1832 and companyID =" & intCompanyID & " ")
            If strRight = "" Or strRight = "N" Then
                cmdok.Enabled = False
            ElseIf strRight = "Y" Then
                cmdok.Enabled = True
            End If
            ' This rights row drives only whether the graph-tool box starts ticked. cmdok_Click
            ' writes it back as "Y" or "N".
            strRight = objclscommRes.fnReturnField("select FunctionRights from Userrightsdetails where userid=" & intUserID & " and interfaceid=1828 and companyID =" & intCompanyID & " ")
            If strRight = "" Or strRight = "N" Then
                chkGrapTool.Checked = False
            ElseIf strRight = "Y" Then
                chkGrapTool.Checked = True
            End If
            strRight = objclscommRes.fnReturnField("select FunctionRights from Userrightsdetails where userid=" & intUserID & " and interfaceid=1829 and companyID =" & intCompanyID & " ")

            ' Tested by substring, matching what cmdok_Click writes. For example, "YS" gives
            ' enabled and ticked, "YN" gives enabled and unticked, and "N" or an empty value gives
            ' disabled and unticked.
            If strRight.Contains("Y") Then
                ChkShowAlert.Enabled = True
                If strRight.Contains("S") Then
                    ChkShowAlert.Checked = True
                Else
                    ChkShowAlert.Checked = False
                End If
            Else
                ChkShowAlert.Checked = False
                ChkShowAlert.Enabled = False
            End If

            ' Sets a default template before the settings query, so the combo still shows the
            ' first entry when the company has no settings row.
            cboReportTemplate.SelectedIndex = 0

            ' Every control below is filled only when this company has a settings row. Otherwise
            ' the form opens with designer defaults, and the first save takes the INSERT branch.
            dr = objclscommRes.fnReturnRecordset("Select * from settings where companyID= " & intCompanyID & "")
            If dr.HasRows Then
                txtnoofbackdays.Text = dr("noofpreviousdays")
                txtnoofvoucher.Text = dr("NoOfVouchers")
                txtvouchermsg.Text = dr("msgvoucher")
                ' Null checks guard only some columns. Columns read without a guard, such as
                ' ReleasePeriod or voucherPrefix, go straight through Val or assignment.
                If IsDBNull(dr("multipleresort")) Then
                    chkMultiresort.Checked = False
                Else
                    chkMultiresort.Checked = dr("multipleresort")
                End If
                If IsDBNull(dr("multipleclientEntry")) Then
                    chkMultipleClinethandling.Checked = False
                Else
                    chkMultipleClinethandling.Checked = CBool(dr("multipleclientEntry"))
                End If

                If IsDBNull(dr("StopsalesChk")) Then
                    intStopSales = 0
                Else
                    intStopSales = dr("StopsalesChk")
                End If
                If IsDBNull(dr("MaxResNo")) Then
                    txtNextResNo.Text = ""
                Else
                    txtNextResNo.Text = dr("MaxResNo")
                End If
                If IsDBNull(dr("MailtoResort")) Then
                    chkMailToResort.Checked = False
                Else
                    chkMailToResort.Checked = dr("MailtoResort")
                End If
                If IsDBNull(dr("MailtoTO")) Then
                    chkMailToTO.Checked = False
                Else
                    chkMailToTO.Checked = dr("MailtoTO")
                End If
                ' Only 0, 1 and 2 select a button. Any other stored number leaves the group as the
                ' designer set it.
                If intStopSales = 0 Then
                    optStopNocheck.Checked = True
                ElseIf intStopSales = 1 Then
                    optStopSalesCheck.Checked = True
                ElseIf intStopSales = 2 Then
                    optStopSalesWarning.Checked = True
                End If


                ' SpecialRateOnly and PrintRatesheetinCrystal can only tick their boxes here,
                ' never clear them. An unticked state comes from the designer default.
                If dr("SpecialRateOnly") Then
                    chkSplRate.CheckState = CheckState.Checked
                End If

                ' Release-period mode uses the same 0/1/2 encoding that cmdok_Click writes through
                ' the variable i.
                If Val(dr("ReleasePeriod")) = 0 Then
                    optNocheck.Checked = True
                ElseIf Val(dr("ReleasePeriod")) = 1 Then
                    optwarning.Checked = True
                ElseIf Val(dr("ReleasePeriod")) = 2 Then
                    optStop.Checked = True
                End If
                txtVoucherPrifix.Text = dr("voucherPrefix")
                If dr("PrintRatesheetinCrystal") Then
                    chkCrystal.CheckState = CheckState.Checked
                End If

                ' Any non-zero value ticks this box. Null or zero leaves it unchecked.
                If Not IsDBNull(dr("dateInresNO")) AndAlso CBool(dr("dateInresNO")) Then
                    chkDateinReservationNo.CheckState = CheckState.Checked
                End If

                ' The meal-plan box is enabled only with a detailed rate sheet. Its tick is loaded
                ' afterwards, so the stored meal-plan value is shown even when the box is
                ' disabled. Setting Checked here can also raise
                ' chkDetailedRateSheet_CheckedChanged.
                If Val(dr("detailedRateSheet")) = 0 Then
                    chkDetailedRateSheet.Checked = False
                    chkMealPlan.Enabled = False
                Else
                    chkDetailedRateSheet.Checked = True
                    chkMealPlan.Enabled = True
                End If

                If Val(dr("seperateMealPlanMarkup")) = 0 Then
                    chkMealPlan.Checked = False
                Else
                    chkMealPlan.Checked = True
                End If

                If Val(dr("ResortAccSettings")) = 0 Then
                    chkAccountSettings.Checked = False
                Else
                    chkAccountSettings.Checked = True
                End If

                If Val(dr("onewayTransRate")) = 0 Then
                    chkOnewayTransRate.Checked = False
                Else
                    chkOnewayTransRate.Checked = True

                End If

                ' For these four columns, only a value that Val reads as -1 ticks the box. 0, 1
                ' and anything else leave it unticked.
                If Val(dr("showCancellationPolicy")) = -1 Then
                    chkCancellationPolicy.Checked = True
                Else
                    chkCancellationPolicy.Checked = False
                End If
                If Val(dr("showUserDefinedCaption")) = -1 Then
                    chkUserDefinedCaption.Checked = True
                Else
                    chkUserDefinedCaption.Checked = False
                End If
                If Val(dr("EditRateCode")) = -1 Then
                    chkEditRateCode.Checked = True
                Else
                    chkEditRateCode.Checked = False
                End If


                If Val(dr("editVerifiedRatesheet")) = -1 Then
                    chkVerifiedRateSheet.Checked = True
                Else
                    chkVerifiedRateSheet.Checked = False
                End If

                ' The stored splresno is used directly as the prefix-format combo index, and the
                ' same index is saved back.
                cboPrefixFormat.SelectedIndex = dr("splresno")
                cboReportTemplate.SelectedText = dr("reporttemplate")

                ' Maps the stored template name to a combo index: "Template1" gives 0, "Template2"
                ' gives 1, "Template3" gives 2, and any other text gives 3. This replaces whatever
                ' the SelectedText line above did.
                If dr("reporttemplate") = "Template1" Then
                    cboReportTemplate.SelectedIndex = 0
                ElseIf dr("reporttemplate") = "Template2" Then
                    cboReportTemplate.SelectedIndex = 1
                ElseIf dr("reporttemplate") = "Template3" Then
                    cboReportTemplate.SelectedIndex = 2
                Else
                    cboReportTemplate.SelectedIndex = 3
                End If

                ' sepPaxEntry, BlockResEditing and ShowSingleCategory are null-checked first, then
                ' read with the same -1 rule as the caption flags above.
                If IsDBNull(dr("sepPaxEntry")) Then
                    chkPax.Checked = False
                ElseIf Val(dr("sepPaxEntry")) = -1 Then
                    chkPax.Checked = True
                Else
                    chkPax.Checked = False
                End If

                If IsDBNull(dr("BlockResEditing")) Then
                    chkBlockReservation.Checked = False
                ElseIf Val(dr("BlockResEditing")) = -1 Then

                    chkBlockReservation.Checked = True
                Else
                    chkBlockReservation.Checked = False
                End If

                If IsDBNull(dr("ShowSingleCategory")) Then
                    ChkSamePax.Checked = False
                ElseIf Val(dr("ShowSingleCategory")) = -1 Then

                    ChkSamePax.Checked = True
                Else
                    ChkSamePax.Checked = False
                End If
                ' An empty path shows "None". Otherwise the label keeps only the file name after
                ' the last backslash. For example, "C:\Rpt\Voucher.rpt" gives "\Voucher.rpt" from
                ' Substring and "Voucher.rpt" after Remove(0, 1). btnVoucher_Click later passes
                ' this label text to the preview.
                strVoucherPath = objclscommRes.fnReturnField("Select VoucherPath From Settings where CompanyID =" & intCompanyID & " ")
                If strVoucherPath = "" Then
                    lblVoucher.Text = "None"
                Else
                    lblVoucher.Text = objclscommRes.fnReturnField("Select VoucherPath From Settings where CompanyID =" & intCompanyID & " ").ToString.Substring(objclscommRes.fnReturnField("Select VoucherPath From Settings where CompanyID =" & intCompanyID & " ").ToString.LastIndexOf("\")).Remove(0, 1)
                End If
            End If

        Catch ex As Exception
            ' Any failure while loading is logged and shown, and the form closes instead of
            ' opening half-filled.
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err())
            objLog.DisplayMessage(Err(), GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub
    ''' <summary>
    ''' These key-press handlers each hand the event to objclscommGen.EnterKeyNavigate, in the same
    ''' way for every listed control.
    ''' </summary>
    Private Sub chkCrystal_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles chkCrystal.KeyPress
        objclscommGen.EnterKeyNavigate(e)
    End Sub
    Private Sub chkDateinReservationNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles chkDateinReservationNo.KeyPress
        objclscommGen.EnterKeyNavigate(e)
    End Sub
    Private Sub chkMultipleClinethandling_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles chkMultipleClinethandling.KeyPress
        objclscommGen.EnterKeyNavigate(e)
    End Sub
    Private Sub chkSplRate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles chkSplRate.KeyPress
        objclscommGen.EnterKeyNavigate(e)
    End Sub
    Private Sub optNocheck_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles optNocheck.KeyPress
        objclscommGen.EnterKeyNavigate(e)
    End Sub
    Private Sub optStop_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles optStop.KeyPress
        objclscommGen.EnterKeyNavigate(e)
    End Sub
    Private Sub optwarning_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles optwarning.KeyPress
        objclscommGen.EnterKeyNavigate(e)
    End Sub
    Private Sub txtnoofbackdays_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtnoofbackdays.KeyPress
        objclscommGen.EnterKeyNavigate(e)
    End Sub
    Private Sub txtnoofvoucher_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtnoofvoucher.KeyPress
        objclscommGen.EnterKeyNavigate(e)
    End Sub
    Private Sub txtvouchermsg_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtvouchermsg.KeyPress
        objclscommGen.EnterKeyNavigate(e)
    End Sub
    Private Sub txtVoucherPrifix_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtVoucherPrifix.KeyPress
        objclscommGen.EnterKeyNavigate(e)
    End Sub

    ''' <summary>
    ''' Checks in order: prefix format chosen, next number present, prefix row exists for formats 2
    ''' and 3, voucher count at most 3, voucher prefix present. It then writes two rights rows and
    ''' the settings row, and closes only if every step succeeds.
    ''' </summary>
    Private Sub cmdok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdok.Click
        Dim i As Short, intCount As Short
        Dim intNoof As Integer
        Try
            ' The activity is logged before validation, so a click that fails validation is still
            ' recorded.
            objclsUserActivity.LogActivity(GintCompanyID, GintUserID, ModuleId.None, CommonModule.ClsCommonDB.Activity.Ok, Me, "None", "None")
            If cboPrefixFormat.SelectedIndex = -1 Then
                CaldanixMessageBox.CaldanixMsgBox.Show("Please Select Reservation Prefix", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.CY_OK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.CY_WARNING)
                Exit Sub
            End If
            If Trim(txtNextResNo.Text) = "" Then
                CaldanixMessageBox.CaldanixMsgBox.Show("Please enter Next Reservation number", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.CY_OK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.CY_WARNING)
                Exit Sub
            End If
            ' Combo indexes 2 and 3 need a prefix row for interface 1505. Without one, the save
            ' stops before anything is written.
            If cboPrefixFormat.SelectedIndex = 2 Or cboPrefixFormat.SelectedIndex = 3 Then
                Dim strprefix As String = objclscommRes.fnReturnField("select prefix from prefix where interfaceid=1505 and companyid=" & GintCompanyID)
                If strprefix = "" Then
                    CaldanixMessageBox.CaldanixMsgBox.Show("No Reservation Prefix found.Please enter Reservation Prefix and proceed", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.CY_OK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.CY_WARNING)
                    Exit Sub
                End If
            End If
            ' Val reads the leading number. "5" is rejected, while "abc" or an empty box becomes 0
            ' and passes.
            If Val(txtnoofvoucher.Text) > 3 Then
                CaldanixMessageBox.CaldanixMsgBox.Show("Maximum allowed is 3", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.CY_OK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.CY_WARNING)
                txtnoofvoucher.Focus()
                Exit Sub
            End If

            If Trim(txtVoucherPrifix.Text) = "" Then
                CaldanixMessageBox.CaldanixMsgBox.Show("Enter Prefix for voucher", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.CY_OK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.CY_WARNING)
                txtVoucherPrifix.Focus()
                Exit Sub
            Else
                ' Makes sure the saved prefix ends with a slash. "INV" becomes "INV/" and "INV/"
                ' is left as it is. The text box itself is changed, so the user sees the stored
                ' form.
                If Microsoft.VisualBasic.Right(txtVoucherPrifix.Text, 1) <> "/" Then
                    txtVoucherPrifix.Text = txtVoucherPrifix.Text & "/"
                End If
            End If

            ' i is a local Short that starts at 0, so if no release-period option is checked the
            ' value 0 is saved.
            If optNocheck.Checked Then
                i = 0
            ElseIf optwarning.Checked Then
                i = 1
            ElseIf optStop.Checked Then
                i = 2
            End If

            If optStopNocheck.Checked Then
                intStopSales = 0
            ElseIf optStopSalesCheck.Checked Then
                intStopSales = 1
            ElseIf optStopSalesWarning.Checked Then
                intStopSales = 2
            End If

            If chkMultiresort.Checked = True Then
                bitMultiResort = 1
            Else
                bitMultiResort = 0
            End If

            If chkMailToResort.Checked = True Then
                bitMailtoRes = 1
            Else
                bitMailtoRes = 0
            End If

            If chkMailToTO.Checked = True Then
                bitMailtoTO = 1
            Else
                bitMailtoTO = 0
            End If

            If chkDetailedRateSheet.Checked = True Then
                bitDetailedRatesheet = 1

            Else
                bitDetailedRatesheet = 0
            End If

            If chkMealPlan.Checked = True Then
                bitMealPaln = 1

            Else
                bitMealPaln = 0
            End If


            If chkAccountSettings.Checked = True Then
                bitResortAccSettings = 1

            Else
                bitResortAccSettings = 0
            End If

            If chkOnewayTransRate.Checked = True Then
                bitOnewayTransRate = 1

            Else
                bitOnewayTransRate = 0
            End If

            If chkVerifiedRateSheet.Checked = True Then
                bitverifiedRatesheet = 1

            Else
                bitverifiedRatesheet = 0
            End If

            If chkPax.Checked = True Then
                blnSepPaxEntry = 1
            Else
                blnSepPaxEntry = 0
            End If

            ' Produces the strings that the load handler tests with Contains. A disabled box keeps
            ' the user without the right on "N", whatever its tick.
            If ChkShowAlert.Enabled = False Then
                strAlertRight = "N"
            Else
                If ChkShowAlert.Checked Then
                    strAlertRight = "YS"
                Else
                    strAlertRight = "YN"
                End If
            End If


            ' strRight is overwritten here with the graph-tool choice. Whatever the load handler
            ' left in it is discarded.
            If chkGrapTool.Checked Then
                strRight = "Y"
            Else
                strRight = "N"
            End If

            If chkCancellationPolicy.Checked = True Then
                blnShowCancelletionPolicy = 1
            Else
                blnShowCancelletionPolicy = 0
            End If

            If chkUserDefinedCaption.Checked = True Then
                blnShowUserdefinedCaption = 1
            Else
                blnShowUserdefinedCaption = 0
            End If
            If chkEditRateCode.Checked = True Then
                blnEditRateCode = 1
            Else
                blnEditRateCode = 0
            End If

            If chkBlockReservation.Checked = True Then
                blnblockreservation = 1
            Else
                blnblockreservation = 0
            End If

            If ChkSamePax.Checked = True Then
                blnShowSingleCategory = 1
            Else
                blnShowSingleCategory = 0
            End If

            ' Used only as SettingID in the INSERT branch. The UPDATE does not touch SettingID.
            intNoof = 1

            ' Each rights row is upserted: a count above 0 updates the existing row, otherwise a
            ' new row is inserted with module code 'res'. The OK-button right (1832) is read on
            ' load but never written here.
            intCount = Val(objclscommRes.fnReturnField("select count(*) as intcount from Userrightsdetails where userid=" & intUserID & " and interfaceid=1829 and companyid = " & intCompanyID & ""))
            If intCount > 0 Then
                objclscommRes.fnUpdateSelectedRecord("Update Userrightsdetails set FunctionRights='" & strAlertRight & "' where userid=" & intUserID & " and interfaceid=1829 and companyid = " & intCompanyID & "")
            Else
                objclscommRes.fnInsertRecord("insert into userrightsdetails (UserID,CompanyID,ModuleCode,InterfaceID,FunctionRights) values (" & intUserID & "," & intCompanyID & ",'res',1829,'" & strAlertRight & "')")
            End If
            intCount = Val(objclscommRes.fnReturnField("select count(*) as intcount from Userrightsdetails where userid=" & intUserID & " and interfaceid=1828 and companyid = " & intCompanyID & ""))
            If intCount > 0 Then
                objclscommRes.fnUpdateSelectedRecord("Update Userrightsdetails set FunctionRights='" & strRight & "' where userid=" & intUserID & " and interfaceid=1828 and companyid = " & intCompanyID & "")
            Else
                objclscommRes.fnInsertRecord("insert into userrightsdetails (UserID,CompanyID,ModuleCode,InterfaceID,FunctionRights) values (" & intUserID & "," & intCompanyID & ",'res',1828,'" & strRight & "')")
            End If
            ' The settings row is keyed by company id, and the same column set goes into either
            ' the UPDATE or the INSERT. Number boxes pass through Val(Trim(...)), so an empty box
            ' is stored as 0.
            intCount = Val(objclscommRes.fnReturnField("select count(*) as Max from settings where companyid=" & intCompanyID))
            If intCount > 0 Then
                ' CheckState casts store Unchecked as 0 and Checked as 1. Apostrophes in the
                ' message and prefix are doubled, so "Guest's copy" is sent as 'Guest''s copy'.
                ' ReportTemplate is the selected combo item's text, which the load handler maps
                ' back to an index.
                objclscommRes.fnUpdateSelectedRecord("Update settings set MaxResNo=" & Val(Trim(txtNextResNo.Text)) & ", noofpreviousdays=" & Val(Trim(txtnoofbackdays.Text)) & " ,noofvouchers = " & Val(Trim(txtnoofvoucher.Text)) & ", msgvoucher = '" & Replace(Trim(txtvouchermsg.Text), "'", "''") & "'  , SpecialRateOnly = " & CInt(chkSplRate.CheckState) & "  , " & "multipleclientEntry = " & CInt(chkMultipleClinethandling.CheckState) & " ,  ReleasePeriod= " & CInt(i) & "  , voucherPrefix = '" & Replace(Trim(txtVoucherPrifix.Text), "'", "''") & "'  , PrintRatesheetinCrystal =" & CInt(chkCrystal.CheckState) & " ,StopsalesChk= " & CInt(intStopSales) & ",MailtoResort= " & CInt(bitMailtoRes) & ",MailtoTO= " & CInt(bitMailtoTO) & " , " & "multipleresort= " & CInt(bitMultiResort) & ",dateInresNO=   " & CInt(chkDateinReservationNo.CheckState) & ",detailedRatesheet= " & CInt(bitDetailedRatesheet) & " ,ResortAccSettings =" & CInt(bitResortAccSettings) & ",splresno =" & cboPrefixFormat.SelectedIndex & ",onewayTransRate =" & CInt(bitOnewayTransRate) & " , " & "ReportTemplate='" & cboReportTemplate.SelectedItem & "',seperateMealPlanMarkup=" & bitMealPaln & ",editVerifiedRatesheet=" & bitverifiedRatesheet & ",sepPaxEntry=" & blnSepPaxEntry & ",showCancellationPolicy=" & blnShowCancelletionPolicy & " ,showUserDefinedCaption=" & blnShowUserdefinedCaption & " ,EditRateCode=" & blnEditRateCode & " ,BlockResEditing=" & blnblockreservation & ",ShowSingleCategory=" & blnShowSingleCategory & "  where companyid =" & intCompanyID)
            Else


                ' The INSERT mirrors the UPDATE's values and also supplies CompanyID and
                ' SettingID. Column and value order must stay aligned when a setting is added.
                objclscommRes.fnInsertRecord("insert into settings (CompanyID ,SettingID ,noofpreviousdays,noofvouchers, msgvoucher  , SpecialRateOnly  ,  multipleclientEntry , ReleasePeriod , voucherPrefix  , PrintRatesheetinCrystal , dateInresNO,StopsalesChk,MailtoResort,MailtoTO,multipleresort,detailedRatesheet,ResortAccSettings,splresno,onewayTransRate,ReportTemplate,MaxResNo,seperateMealPlanMarkup,editVerifiedRatesheet,sepPaxEntry,showCancellationPolicy,showUserDefinedCaption,EditRateCode,BlockResEditing,ShowSingleCategory) values (" & intCompanyID & " ," & intNoof & ", " & Val(Trim(txtnoofbackdays.Text)) & "," & Val(Trim(txtnoofvoucher.Text)) & ", '" & Replace(Trim(txtvouchermsg.Text), "'", "''") & "'," & CInt(chkSplRate.CheckState) & "," & CInt(chkMultipleClinethandling.CheckState) & "," & CInt(i) & ",'" & Replace(Trim(txtVoucherPrifix.Text), "'", "''") & "'," & CInt(chkCrystal.CheckState) & ", " & CInt(chkDateinReservationNo.CheckState) & "," & CInt(intStopSales) & "," & CInt(bitMailtoRes) & "," & CInt(bitMailtoTO) & "," & CInt(bitMultiResort) & "," & CInt(bitDetailedRatesheet) & ", " & "" & CInt(bitResortAccSettings) & ", " & cboPrefixFormat.SelectedIndex & " ," & CInt(bitOnewayTransRate) & ",'" & cboReportTemplate.SelectedItem & "'," & Val(Trim(txtNextResNo.Text)) & "," & bitMealPaln & "," & bitverifiedRatesheet & "," & blnSepPaxEntry & ", " & blnShowCancelletionPolicy & " , " & blnShowUserdefinedCaption & ", " & blnEditRateCode & "," & blnblockreservation & "," & blnShowSingleCategory & ")")
            End If
            ' Reached only after all three writes. An exception in any of them skips this and goes
            ' to the handler below, which also closes the form.
            Me.Close()
        Catch ex As Exception
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err())
            objLog.DisplayMessage(Err(), GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub
    Private Sub btnInvoice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        frmreportPreview.Tag = "Invoice"
        frmreportPreview.ShowDialog()

    End Sub
    ''' <summary>
    ''' The shared preview form is given its mode through Tag and the voucher file name from the
    ''' label before it is shown modally. If no path was set, the label text "None" is passed.
    ''' </summary>
    Private Sub btnVoucher_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVoucher.Click
        frmreportPreview.Tag = "Voucher"
        frmreportPreview.rptSelected = lblVoucher.Text
        frmreportPreview.ShowDialog()

    End Sub
    ''' <summary>
    ''' Every key press in the next-number box goes to objclscommGen.IsDataNumeric.
    ''' </summary>
    Private Sub txtNextResNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNextResNo.KeyPress
        objclscommGen.IsDataNumeric(e)
    End Sub


    ''' <summary>
    ''' Keeps the meal-plan markup tied to the detailed rate sheet. Unticking the detailed sheet
    ''' also clears the meal-plan tick, so the save writes 0 for both.
    ''' </summary>
    Private Sub chkDetailedRateSheet_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDetailedRateSheet.CheckedChanged
        If chkDetailedRateSheet.Checked Then
            chkMealPlan.Enabled = True
        Else
            chkMealPlan.Checked = False
            chkMealPlan.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Tooltips are set again on every mouse move over the control. Each tooltip is the control's
    ''' caption followed by fixed help text, so renaming a caption changes its tooltip.
    ''' </summary>
    Private Sub chkMultipleClinethandling_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chkMultipleClinethandling.MouseMove
        ToolTip1.SetToolTip(chkMultipleClinethandling, chkMultipleClinethandling.Text + " : This allows the users to enter more pax details in Client Services.")
    End Sub

    Private Sub chkCrystal_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chkCrystal.MouseMove
        ToolTip1.SetToolTip(chkCrystal, chkCrystal.Text + " : This enable the users to print the Ratesheet in Crystal Report.")
    End Sub

    Private Sub ChkShowAlert_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ChkShowAlert.MouseMove
        ToolTip1.SetToolTip(ChkShowAlert, ChkShowAlert.Text + " : Shows the Alert while loading the Reservation Module.")
    End Sub


    Private Sub chkAccountSettings_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chkAccountSettings.MouseMove
        ToolTip1.SetToolTip(chkAccountSettings, chkAccountSettings.Text + " : This enables the Accounts in the Resort Master.")
    End Sub

    Private Sub chkBlockReservation_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chkBlockReservation.MouseMove
        ToolTip1.SetToolTip(chkBlockReservation, chkBlockReservation.Text + " : This will block the user from editing Reservation created by another user.")
    End Sub

    Private Sub ChkSamePax_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ChkSamePax.MouseMove
        ToolTip1.SetToolTip(ChkSamePax, ChkSamePax.Text + " : This will enable the Same Pax in all Resort option in Multiple Resort Booking.")
    End Sub

    Private Sub chkGrapTool_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chkGrapTool.MouseMove
        ToolTip1.SetToolTip(chkGrapTool, chkGrapTool.Text + " : This will enables the tool bax in Graph.")
    End Sub

    Private Sub chkMailToResort_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chkMailToResort.MouseMove
        ToolTip1.SetToolTip(chkMailToResort, chkMailToResort.Text + " : This allows the users to send Resort Request mail while doing a Reservation.")
    End Sub

    Private Sub chkMailToTO_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chkMailToTO.MouseMove
        ToolTip1.SetToolTip(chkMailToTO, chkMailToTO.Text + " : This allows the users to send  Tour Operator Request mail while doing a Reservation.")
    End Sub

    Private Sub chkMultiresort_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chkMultiresort.MouseMove
        ToolTip1.SetToolTip(chkMultiresort, chkMultiresort.Text + " : This allows the users to do Multiple Resort in Booking.")
    End Sub

    ''' <summary>
    ''' These three release-period options are the values 0, 1 and 2 that cmdok_Click saves as
    ''' ReleasePeriod.
    ''' </summary>
    Private Sub optNocheck_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles optNocheck.MouseMove
        ToolTip1.SetToolTip(optNocheck, optNocheck.Text + " : This option will not check for the Release Period.")
    End Sub


    Private Sub optwarning_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles optwarning.MouseMove
        ToolTip1.SetToolTip(optwarning, optwarning.Text + " : This option will check for the Release Period and shows a warning.")
    End Sub

    Private Sub optStop_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles optStop.MouseMove
        ToolTip1.SetToolTip(optStop, optStop.Text + " : This option will check for the Release Period of Exceeded and then stops doing Reservation.")
    End Sub

    ''' <summary>
    ''' These three stop-sales options are the values 0, 1 and 2 held in intStopSales and saved as
    ''' StopsalesChk.
    ''' </summary>
    Private Sub optStopNocheck_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles optStopNocheck.MouseMove
        ToolTip1.SetToolTip(optStopNocheck, optStopNocheck.Text + " : This option will not check for the Stopsales between Tour Opertor and Resort.")
    End Sub

    Private Sub optStopSalesCheck_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles optStopSalesCheck.MouseMove
        ToolTip1.SetToolTip(optStopSalesCheck, optStopSalesCheck.Text + " : This option will check for the Stopsales between Tour Opertor and Resort.")
    End Sub

    Private Sub optStopSalesWarning_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles optStopSalesWarning.MouseMove
        ToolTip1.SetToolTip(optStopSalesWarning, optStopSalesWarning.Text + " : This option enables a waring message if Stopsales exists between Tour Opertor and Resort.")
    End Sub

    ''' <summary>
    ''' This group holds the prefix-format combo, whose index is saved as splresno.
    ''' </summary>
    Private Sub GroupBox2_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GroupBox2.MouseMove
        ToolTip1.SetToolTip(GroupBox2, GroupBox2.Text + " : Enables the user to select the reservation prefix format.")
    End Sub

    Private Sub GroupBox3_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GroupBox3.MouseMove
        ToolTip1.SetToolTip(GroupBox3, GroupBox3.Text + " : Enables the user to select the Report Template format.")
    End Sub

    Private Sub gbTemplate_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles gbTemplate.MouseMove
        ToolTip1.SetToolTip(gbTemplate, gbTemplate.Text + " : Enables the user to select the Voucher Report Template format.")
    End Sub

    Private Sub txtvouchermsg_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtvouchermsg.MouseMove

    End Sub

    ''' <summary>
    ''' The tooltip is attached to the caption label, not to the voucher message box; that box's
    ''' mouse-move handler sets nothing.
    ''' </summary>
    Private Sub Label3_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label3.MouseMove
        ToolTip1.SetToolTip(Label3, Label3.Text + " : This message will be displayed in the Voucher Report.")

    End Sub

    Private Sub chkDetailedRateSheet_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chkDetailedRateSheet.MouseMove
        ToolTip1.SetToolTip(chkDetailedRateSheet, chkDetailedRateSheet.Text + " : This will enables the detailed Ratesheet and Special Rate.")

    End Sub

    Private Sub chkMealPlan_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chkMealPlan.MouseMove
        ToolTip1.SetToolTip(chkMealPlan, chkMealPlan.Text + " : This enables the users to enter seperate markup for Meal Plan in RateSheet.")

    End Sub

    Private Sub chkSplRate_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chkSplRate.MouseMove
        ToolTip1.SetToolTip(chkSplRate, chkSplRate.Text + " : This will show the special rate only if it is available.")

    End Sub

    Private Sub chkOnewayTransRate_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chkOnewayTransRate.MouseMove
        ToolTip1.SetToolTip(chkOnewayTransRate, chkOnewayTransRate.Text + " : This will show oneway transfer rate in RateSheet preview.")

    End Sub

    Private Sub chkVerifiedRateSheet_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chkVerifiedRateSheet.MouseMove
        ToolTip1.SetToolTip(chkVerifiedRateSheet, chkVerifiedRateSheet.Text + " : This allow the user to edit the verified Selling Rate.")

    End Sub

    Private Sub chkCancellationPolicy_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chkCancellationPolicy.MouseMove
        ToolTip1.SetToolTip(chkCancellationPolicy, chkCancellationPolicy.Text + " : This will show Cancellation Policy in the RateSheet.")

    End Sub

    Private Sub chkUserDefinedCaption_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chkUserDefinedCaption.MouseMove
        ToolTip1.SetToolTip(chkUserDefinedCaption, chkUserDefinedCaption.Text + " : This allows the user to give their own Captions to RateSheet.")

    End Sub

    Private Sub chkEditRateCode_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chkEditRateCode.MouseMove
        ToolTip1.SetToolTip(chkEditRateCode, chkEditRateCode.Text + " : This allows the user to edit the duplicated RateSheet code.")

    End Sub

    ''' <summary>
    ''' This box is saved as sepPaxEntry; the load handler ticks it only when that column reads as
    ''' -1.
    ''' </summary>
    Private Sub chkPax_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chkPax.MouseMove
        ToolTip1.SetToolTip(chkPax, chkPax.Text + " : This allows the user to give the total number of Adult, Child and Infant in the Reservation Entry.")
    End Sub
End Class
