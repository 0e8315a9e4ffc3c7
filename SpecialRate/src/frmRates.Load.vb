' Sets up the rate sheet form each time it loads. It sizes the form and shows or hides controls
' for a tour operator sheet or a resort sheet, then fills the resort, target-resort and currency
' combos. In edit and duplicate modes it reads the stored header for MasterID and the company, and
' loads the code, dates, infant rate and currency. The verified flag then decides which controls
' stay editable, and the rate grids, notes and cancellation policy are filled. User function
' rights, reservations and settings then narrow the verify box and the period menu items, and the
' form's values are captured last.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility
Imports Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports System.Math
Imports System.Resources

Partial Friend Class frmRates
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Handles the form's Load event, so the whole sequence below runs on every showing of the
	''' form. Any exception is logged and shown to the user, and the form stays open.
	''' </summary>
	Private Sub frmRates_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim strToName As String
        Dim intRecCount As Integer
        Dim intVendorCurrID As Integer
        Dim strFunctionRights As String
        Try


            ' Form-level flags are reset at the start of each load. blnLoadFirst goes back to
            ' False once the combos are filled, and blnFormRateFirst once the control states are
            ' settled.
            blnLoadFirst = True
            blnFirstEntry = True
            blnMsgFlag1 = True
            blnOKbtnOverLap = False
            blnCellFirstEntry = True
            blnFillCombo = True
            ' Layout uses strSelectedMode as passed in, before edit mode re-reads it from the
            ' header. A tour operator sheet with blnRateSheetType set is 981 wide and shows the
            ' operator list. Any other tour operator sheet is 774 wide with the resort currency
            ' labels hidden, and is widened back to 981 in edit mode.
            If strSelectedMode = "Tour Operator" Then
                If blnRateSheetType = True Then
                    Me.Width = 981
                    PanelRadioBTN3.Visible = True
                    lvwTOperator.Visible = True
                Else
                    Me.Width = 774
                    lblResortCurrency.Visible = False
                    lblResortCurrencyValue.Visible = False
                    If Strmode = "edit" Then
                        Me.Width = 981
                    End If
                    PanelRadioBTN3.Visible = False
                    lvwTOperator.Visible = False
                    Me.CenterToParent()

                End If
            End If
            ' RGB packs the three components into an OLE colour value, which FromOle converts to a
            ' .NET Color for cell highlighting.
            CellColor = System.Drawing.ColorTranslator.FromOle(RGB(239, 176, 173))

            blnFormRateFirst = True
            txtNotes.Text = ""
            ' A GintMode of 0 gives a regular rate sheet; any other value gives a special rate.
            ' The value is copied to intSpRate, which later filters the target-resort combo and
            ' decides whether the rights check runs.
            If GintMode = 0 Then
                Me.Text = "Rate Sheet Details"
                Me.Icon = My.Resources.rates1
            Else
                Me.Text = "Special Rate Details"
                Me.Icon = My.Resources.special_rate
            End If
            intSpRate = GintMode
            intChkFlag = 0
            If ugMstrTab.Tabs(0).Selected = False Then
                ugMstrTab.Tabs(0).Selected = True
            End If
            stsBar.Panels.Item(0).Text = ""
            ' In edit mode the stored tobit flag replaces the caller's choice: True gives "Tour
            ' Operator" and anything else gives "resort". All later branches follow the saved
            ' sheet.
            If Strmode = "edit" Then
                If objclsComnRes.fnReturnField("select tobit from RateSheetHeader where ratesheetid=" & MasterID & " and companyid=" & GintCompanyID & "") = True Then
                    strSelectedMode = "Tour Operator"
                Else
                    strSelectedMode = "resort"
                End If

            End If
            If Strmode = "edit" Then

                ' The status bar shows who last modified the sheet. A null value shows only the
                ' label text, and a missing row leaves the bar blank as cleared above.
                dr = objclsComnRes.fnReturnRecordset("select lastmodified from ratesheetheader  where ratesheetid=" & MasterID & " and companyid=" & GintCompanyID & "")
                If dr.HasRows = True Then
                    If Not IsDBNull(dr.GetValue(0)) Then
                        stsBar.Panels.Item(0).Text = "Last modified by :  " & dr.GetValue(0)
                    Else
                        stsBar.Panels.Item(0).Text = "Last modified by :  "
                    End If
                End If
                If strSelectedMode = "Tour Operator" Then
                    ' Val turns an empty or missing field into 0, so intTourOpID and intToId are 0
                    ' when the header has no Refno or toid.
                    intTourOpID = Val(objclsComnRes.fnReturnField("select Refno from RateSheetHeader where ratesheetid=" & MasterID & " and companyid=" & GintCompanyID & ""))
                    intToId = Val(objclsComnRes.fnReturnField("select toid from RateSheetHeader where ratesheetid=" & MasterID & " and companyid=" & GintCompanyID & ""))

                End If
            End If
            If strSelectedMode = "Tour Operator" Then


                ' The tab caption takes the operator name through the header's toid, matched
                ' within the same company.
                strToName = objclsComnRes.fnReturnField("select toName from touroperator tr inner join RateSheetHeader rh on rh.toid=tr.toid and rh.companyid=tr.companyid where rh.ratesheetid=" & MasterID & " and rh.companyid=" & GintCompanyID & "")
                sstRorTo.Tabs(0).Text = strToName & "- Rate Details"
            End If
            If strSelectedMode = "resort" Then
                sstRorTo.Tabs(0).Text = "Buying Rate"
                lblTOCurrency.Visible = False
                lblTOCurrencyValue.Visible = False
            End If
            ' Resort sheets and every edit show only the first detail tab with OK and verify. A
            ' new tour operator sheet, other than "Next new period", shows only the second tab and
            ' hides OK and verify.
            If (strSelectedMode = "resort" Or Strmode = "edit") Then

                objfrmRates.sstRorTo.Tabs(0).Visible = True
                objfrmRates.sstRorTo.Tabs(1).Visible = False
                cmdOk.Visible = True
                chkVerified.Visible = True

            End If
            If strSelectedMode = "Tour Operator" And Not Strmode = "edit" And Not Strmode = "Next new period" Then
                cmdOk.Visible = False
                chkVerified.Visible = False
                objfrmRates.sstRorTo.Tabs(0).Visible = False
                objfrmRates.sstRorTo.Tabs(1).Visible = True
            End If
            ' intCboFlag is 0 while cboResort is filled and 1 while cboToResort is filled.
            intCboFlag = 0
            ' The inner joins with DISTINCT keep only unblocked resorts in this company that have
            ' at least one room type and at least one meal plan.
            objclsComnRes.PopulateComboMultipleTable(cboResort, "select distinct R.ResortID,R.name from Resort R (nolock), resortroomtype rt(nolock) ,ResortMealPlans Rm (nolock) where R.CompanyID= " & GintCompanyID & " and R.resortid=rt.ResortId and rt.Companyid=r.companyid and R.resortid=rm.ResortId and rm.Companyid=r.companyid and R.BlockResort=0 order by name ")
            intCboFlag = 1
            ' Lists unblocked resorts that have a verified, non-tour-operator header of the same
            ' special-rate type as this form. The sheet's latest end date from vwstartenddate must
            ' fall on or after the process date, which is formatted as year/month/day for the
            ' comparison.
            objclsComnRes.PopulateComboMultipleTable(cboToResort, "select resortid,name from resort where resortid in (select RH.resortid From Market M ,  RateSheetHeader RH left outer join vwstartenddate vse  on RH.RateSheetId =  vse.RateSheetId  AND RH.CompanyID= vse.companyID  WHERE   RH.CompanyID= " & GintCompanyID & "  AND M.MarketID=RH.MarketID AND  M.CompanyID = RH.CompanyID   AND RH.tobit=0 AND RH.Sprate=" & intSpRate & " and Rh.verified=1 and  vse.maxdate >= '" & VB6.Format(GdtProcessDate, "yyyy/mm/dd") & "') and companyid=" & GintCompanyID & "And  BlockResort=0")

            objclsComnAcc.PopulateCombo(cboCrrency, "currencymaster", "currencyname", "currencyid", "companyid=" & GintCompanyID & "")
            blnLoadFirst = False
            intChkedFlag = 2
            ' These are placeholders that stay visible unless an existing sheet has detail rows.
            lblFromDate.Text = "--/--/----"
            lblToDate.Text = "--/--/----"
            ' A new period starts from empty grids with every header and period control editable.
            ' The period defaults to one month from the process date, for example day 15 of one
            ' month through day 15 of the next.
            If Strmode = "new period" Then
                intAccoFlag = 0
                ClearGrids()

                dtpTariffDate.Value = GdtProcessDate
                dtpRevisedDate.Value = GdtProcessDate
                dtpFrmDt.Value = GdtProcessDate
                dtpToDt.Value = GdtProcessDate.AddMonths(1)
                chkVerified.Checked = False
                chkVerified.Enabled = True
                cmdPeriod.Enabled = True
                cmdOk.Enabled = True
                txtInfentRate.Enabled = True
                txtRateCode.ReadOnly = False
                txtDesc.ReadOnly = False
                cbomarket.Enabled = True
                cboResort.Visible = True
                txtResort.Visible = False
                dtpFrmDt.Enabled = True
                dtpToDt.Enabled = True
            End If

            ' Edit and duplicate share this load path. Here intAccoFlag is 1, whereas new period
            ' sets it to 0.
            If Strmode = "edit" Or Strmode = "duplicate" Then

                intAccoFlag = 1
                ClearGrids()

                chkVerified.Checked = False
                chkVerified.Enabled = True
                cmdPeriod.Enabled = True
                cmdOk.Enabled = True
                txtInfentRate.Enabled = True
                txtRateCode.ReadOnly = False
                txtDesc.ReadOnly = False
                cbomarket.Enabled = True
                cboResort.Visible = True
                txtResort.Visible = False
                dtpFrmDt.Enabled = True
                dtpToDt.Enabled = True
                ' The market combo is filled before MarketId is selected so the value can match an
                ' item. Only edit selects a market; a duplicate leaves it unset.
                objclsComnRes.PopulateCombo(cbomarket, "market", "MarketName", "MarketId", "companyid=" & GintCompanyID & " order by MarketName")

                ' If no header matches the sheet id and company, a message is shown and the form
                ' closes. The rest of the load, including the rights checks and the value capture,
                ' is then skipped.
                dr = objclsComnRes.fnReturnRecordset("select * from RateSheetHeader where ratesheetid=" & MasterID & " and companyid=" & GintCompanyID & "")
                If dr.HasRows = True Then
                Else
                    FiesMessageBox.FiesMsgBox.Show("Invalid Ratesheet", GStrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.CYOK, FiesMessageBox.FiesMsgBox.CYIcon.CYInformation)
                    Me.Close()
                    Exit Sub
                End If
                ' resId is kept for the later resort-name and vendor-currency lookups.
                resId = dr.Item("ResortId")
                cboResort.SelectedValue = (dr.Item("ResortId"))
                If Strmode = "edit" Then
                    cbomarket.SelectedValue = dr.Item("MarketId")
                End If
                ' A stored date is cut to its date part by formatting and parsing it back. An
                ' empty date shows the process date with the picker unchecked, so no date counts
                ' as chosen.
                If Not (dr.Item("TariffDate").ToString = "") Then
                    dtpTariffDate.Value = CDate(Format(CDate(dr.Item("TariffDate")), "yyyy/MM/dd"))
                    dtpTariffDate.Checked = True
                Else
                    dtpTariffDate.Value = GdtProcessDate
                    dtpTariffDate.Checked = False
                End If
                If Not (dr.Item("RevisedDate").ToString = "") Then
                    dtpRevisedDate.Value = CDate(Format(CDate(dr.Item("RevisedDate")), "yyyy/MM/dd"))
                    dtpRevisedDate.Checked = True
                Else
                    dtpRevisedDate.Value = GdtProcessDate
                    dtpRevisedDate.Checked = False
                End If

                txtRateCode.Text = dr.Item("RateSheetCode")
                txtDesc.Text = dr.Item("RateSheetDesc")


                ' The infant bed rate is shown to two decimals, for example 10.126 becomes 10.13.
                txtInfentRate.Text = System.Math.Round(dr.Item("infantBedRate"), 2)

                If strSelectedMode = "Tour Operator" Then
                    ' For a tour operator sheet, intCurrID first comes from the header that this
                    ' sheet's refno points to. If that gives 0, a second query through the
                    ' operator's customer record supplies it.
                    intCurrID = Val(objclsComnRes6.fnReturnField("select rh2.currencyid from ratesheetheader rh inner join ratesheetheader rh2 on rh.refno=rh2.ratesheetid and rh.companyid= rh2.companyid  where rh.ratesheetid=" & MasterID & " and rh.companyid=" & GintCompanyID))
                    If intCurrID = 0 Then
                        intCurrID = Val(objclsComnRes5.fnReturnField("select rh.*,cm.currencyid from accounts.dbo.CustomerMaster cm inner join ratesheetheader rh on rh.toid=cm.CustomerID and rh.companyid=cm.companyid where rh.ratesheetid=" & MasterID & " and rh.companyid=" & GintCompanyID))
                    End If
                    ' When the header has a currency, both branches end up selecting the header's
                    ' own value, because intCurrID is used only when it equals that value. A null
                    ' header currency leaves the combo and txtCurrencyId unchanged.
                    If Not IsDBNull(dr.Item("currencyid")) Then
                        If intCurrID <> dr.Item("currencyid") Then
                            cboCrrency.SelectedValue = dr.Item("currencyid")
                            txtCurrencyId.Text = dr.Item("currencyid")
                        Else
                            cboCrrency.SelectedValue = intCurrID
                            txtCurrencyId.Text = intCurrID
                        End If
                    Else
                    End If
                    ' blnFillCombo is cleared only after the currency has been selected.
                    blnFillCombo = False
                Else
                    ' A resort sheet uses its stored currency when present.
                    If Not IsDBNull(dr.Item("currencyid")) Then
                        cboCrrency.SelectedValue = dr.Item("currencyid")
                        txtCurrencyId.Text = dr.Item("currencyid")
                    Else

                        ' A resort sheet with no stored currency falls back to the vendor currency
                        ' of the resort. This uses resId, read from the header above.
                        intVendorCurrID = Val(objclsComnAcc.fnReturnField("select CurrencyId from vendormaster where Resortid=" & resId & " and companyid=" & GintCompanyID))
                        cboCrrency.SelectedValue = intVendorCurrID
                        txtCurrencyId.Text = intVendorCurrID

                    End If
                    blnFillCombo = False
                End If
                ' The suggested next period runs from the day after the latest detail end date to
                ' 30 days after it. For an end date D, that is D+1 through D+30. The labels show
                ' the earliest start and latest end. A null maximum means there are no detail
                ' rows, and the defaults stay.
                dr2 = objclsComnRes2.fnReturnRecordset("select min(StartDate),max(EndDate) from RateSheetDetail where ratesheetid=" & MasterID & " and companyid=" & GintCompanyID & "")
                If dr2.HasRows = True AndAlso Not IsDBNull(dr2.GetValue(1)) Then
                    dtpFrmDt.Value = CDate(dr2.GetValue(1)).AddDays(1)
                    dtpToDt.Value = CDate(dr2.GetValue(1)).AddDays(30)

                    lblFromDate.Text = dr2.GetValue(0)
                    lblToDate.Text = dr2.GetValue(1)

                End If


                ' Counts headers whose refno points at this sheet. When none exist, a verified
                ' sheet in edit mode can still have its verify box changed.
                intRecCount = objclsComnRes1.fnReturnField("select count(*) from ratesheetheader where refno=" & MasterID & " and companyid=" & GintCompanyID & "")
                If Strmode = "edit" Or Strmode = "duplicate" Then

                    ' For a verified sheet, the resort is fixed and shown as text instead of the
                    ' combo, the rate code becomes read-only, and the accommodation button is
                    ' hidden.
                    If dr.Item("verified") = True Then
                        cmdAccomodation.Visible = False
                        strresort = objclsComnRes1.fnReturnField("select name from resort where resortid=" & resId & " and companyid=" & GintCompanyID & "")
                        txtResort.Visible = True
                        txtResort.Text = strresort
                        txtRateCode.ReadOnly = True

                        cboResort.Visible = False
                        ' The resort currency label comes from the resort's vendor record, for
                        ' resort sheets and for every duplicate.
                        If strSelectedMode <> "Tour Operator" Or Strmode = "duplicate" Then
                            lblResortCurrencyValue.Text = objclsComnRes1.fnReturnField("select cm.currencyname from accounts.dbo.VendorMaster vm inner join ratesheetheader rh on vm.resortid=rh.resortid and rh.companyid=vm.companyid inner join accounts.dbo.currencyMaster cm on vm.Currencyid=cm.currencyid and vm.companyid=cm.companyid where rh.ratesheetid=" & MasterID & " and rh.companyid=" & GintCompanyID & "")
                        End If

                        ' A verified sheet in edit mode locks the header, the period controls and
                        ' OK, and StrCheckMode records "True". Tour operator sheets get verify and
                        ' OK back and show two currencies: the operator's, from its customer
                        ' record, and the buying rate currency stored on the header.
                        If Strmode = "edit" Then
                            chkVerified.Checked = True
                            chkVerified.Enabled = False
                            cmdPeriod.Enabled = False
                            cmdOk.Enabled = False
                            txtDesc.ReadOnly = True
                            cbomarket.Enabled = False
                            txtInfentRate.Enabled = False
                            dtpFrmDt.Enabled = False
                            dtpToDt.Enabled = False
                            StrCheckMode = "True"
                            If strSelectedMode = "Tour Operator" Then
                                chkVerified.Enabled = True
                                cmdOk.Enabled = True
                                lblTOCurrency.Visible = True
                                lblTOCurrencyValue.Visible = True
                                lblResortCurrency.Visible = True
                                lblResortCurrencyValue.Visible = True
                                lblTOCurrencyValue.Text = objclsComnRes1.fnReturnField("select cm.currencyname from accounts.dbo.CustomerMaster vm inner join ratesheetheader rh on vm.ToId=rh.ToId and rh.companyid=vm.companyid inner join accounts.dbo.currencyMaster cm on vm.Currencyid=cm.currencyid and vm.companyid=cm.companyid where rh.ratesheetid=" & MasterID & " and rh.companyid=" & GintCompanyID & "")
                                ' Moves the resort currency value label to make room for the
                                ' renamed "Buying Rate Currency" caption.
                                lblResortCurrencyValue.Location = New System.Drawing.Point(150, 533)
                                lblResortCurrency.Text = "Buying Rate Currency :"
                                lblResortCurrencyValue.Text = objclsComnRes1.fnReturnField("select cm.currencyname from accounts.dbo.currencyMaster cm inner join ratesheetheader rh on rh.currencyid=cm.CurrencyID and rh.companyid=cm.companyid where rh.ratesheetid = " & MasterID & " And rh.companyid = " & GintCompanyID)
                            Else
                                lblResortCurrencyValue.Text = objclsComnRes1.fnReturnField("select cm.currencyname from accounts.dbo.VendorMaster vm inner join ratesheetheader rh on vm.resortid=rh.resortid and rh.companyid=vm.companyid inner join accounts.dbo.currencyMaster cm on vm.Currencyid=cm.currencyid and vm.companyid=cm.companyid where rh.ratesheetid=" & MasterID & " and rh.companyid=" & GintCompanyID & "")

                            End If
                            intChkFlag = 1

                            ' With no sheets referring to this one, the verify box is enabled
                            ' again.
                            If intRecCount = 0 Then
                                chkVerified.Enabled = True
                            End If
                        End If
                        ' For a duplicate of a verified sheet, the company's EditRateCode setting
                        ' decides whether the code and description become editable again.
                        If Strmode = "duplicate" Then
                            Dim blnEditCode As Boolean
                            blnEditCode = objclsComnRes1.fnReturnField("select EditRateCode  from Settings  where companyid=" & GintCompanyID)
                            If blnEditCode = True Then
                                txtRateCode.Enabled = True
                                txtDesc.Enabled = True
                                txtRateCode.ReadOnly = False
                                txtDesc.ReadOnly = False
                            End If
                            intChkFlag = 1
                        End If

                    Else
                        ' For an unverified sheet, the resort is still fixed, and tour operator
                        ' sheets also lock the market. The same currency labels are filled as in
                        ' the verified case. StrCheckMode is set to "false" and the verify box is
                        ' left unchecked.
                        strresort = objclsComnRes1.fnReturnField("select name from resort where resortid=" & resId & " and companyid=" & GintCompanyID & "")
                        txtResort.Visible = True
                        txtResort.Text = strresort
                        txtRateCode.ReadOnly = True

                        cboResort.Visible = False
                        If strSelectedMode = "Tour Operator" Then
                            cbomarket.Enabled = False

                            lblTOCurrency.Visible = True
                            lblTOCurrencyValue.Visible = True
                            lblResortCurrency.Visible = True
                            lblResortCurrencyValue.Visible = True
                            lblTOCurrencyValue.Text = objclsComnRes1.fnReturnField("select cm.currencyname from accounts.dbo.CustomerMaster vm inner join ratesheetheader rh on vm.ToId=rh.ToId and rh.companyid=vm.companyid inner join accounts.dbo.currencyMaster cm on vm.Currencyid=cm.currencyid and vm.companyid=cm.companyid where rh.ratesheetid=" & MasterID & " and rh.companyid=" & GintCompanyID & "")

                            lblResortCurrencyValue.Location = New System.Drawing.Point(150, 533)
                            lblResortCurrency.Text = "Buying Rate Currency :"
                            lblResortCurrencyValue.Text = objclsComnRes1.fnReturnField("select cm.currencyname from accounts.dbo.currencyMaster cm inner join ratesheetheader rh on rh.currencyid=cm.CurrencyID and rh.companyid=cm.companyid where rh.ratesheetid = " & MasterID & " And rh.companyid = " & GintCompanyID)

                        Else
                            lblResortCurrencyValue.Text = objclsComnRes1.fnReturnField("select cm.currencyname from accounts.dbo.VendorMaster vm inner join ratesheetheader rh on vm.resortid=rh.resortid and rh.companyid=vm.companyid inner join accounts.dbo.currencyMaster cm on vm.Currencyid=cm.currencyid and vm.companyid=cm.companyid where rh.ratesheetid=" & MasterID & " and rh.companyid=" & GintCompanyID & "")

                        End If
                        StrCheckMode = "false"
                        chkVerified.Checked = False
                        intChkFlag = 1

                    End If
                End If


                ' The grids, notes and cancellation policy are filled only after the header fields
                ' and mode flags are set. blnSellingRate chooses which cancellation grid loader
                ' runs.
                fillUgRoomRate()
                fillUgChildRate()
                fillUgTourLeaderRate()


                fillUgTransferRate()
                fillUgSupplementRate()

                fillUgFacilityRate()
                fillNotes()
                If blnSellingRate = True Then
                    fillCancellationPolicyGridForSellingRate()
                Else
                    fillCancellationPolicyGrid()
                End If
                gridSettings()
                ugMstrTab.Focus()
                ' Selecting the second tab and then the first leaves the first tab active after
                ' the grids load.
                ugMstrTab.Tabs(1).Selected = True
                ugMstrTab.Tabs(0).Selected = True
            End If
            ' Rights are checked only for regular sheets (intSpRate 0). New period and duplicate
            ' need "V" in the user's FunctionRights for this interface, and edit needs "A". InStr
            ' returns 0 when the letter is absent, and that disables verify.
            If intSpRate = 0 Then
                If Strmode = "new period" Or Strmode = "duplicate" Then
                    strFunctionRights = objclsComnRes.fnReturnField("Select FunctionRights from userrightsdetails where companyid = " & GintCompanyID & " and userid = " & GintUserID & " and interfaceid =" & GintInterfaceid)
                    If InStr(1, strFunctionRights, "V") Then
                    Else
                        chkVerified.Enabled = False
                    End If
                End If
                If Strmode = "edit" Then
                    strFunctionRights = objclsComnRes.fnReturnField("Select FunctionRights from userrightsdetails where companyid = " & GintCompanyID & " and userid = " & GintUserID & " and interfaceid =" & GintInterfaceid)
                    If InStr(1, strFunctionRights, "A") Then
                    Else
                        chkVerified.Enabled = False
                    End If
                End If
            End If
            ' A duplicate gets the verify box only where the rights check above lets it: a special
            ' offer sheet (no check), or a regular sheet for a user with "V".
            If Strmode = "duplicate" And (intSpRate <> 0 Or InStr(1, strFunctionRights, "V") > 0) Then
                chkVerified.Enabled = True
            End If
            ' The period menu items follow cmdPeriod. They are off when there are no room-rate
            ' rows or when cmdPeriod is disabled, and on otherwise.
            If ugRoomRateMstr.Rows.Count = 0 Then
                EditGridPeriod.Enabled = False
                DuplicateGridPeriod.Enabled = False
                DeleteGridPeriod.Enabled = False
                ChangeGridPeriod.Enabled = False
            ElseIf cmdPeriod.Enabled = False Then
                EditGridPeriod.Enabled = False
                DuplicateGridPeriod.Enabled = False
                DeleteGridPeriod.Enabled = False
                ChangeGridPeriod.Enabled = False
            ElseIf cmdPeriod.Enabled = True Then
                EditGridPeriod.Enabled = True
                DuplicateGridPeriod.Enabled = True
                DeleteGridPeriod.Enabled = True
                ChangeGridPeriod.Enabled = True
            End If
            ' Tour operator sheets start with every period control disabled. The unchecked-verify
            ' step near the end can turn them back on.
            If strSelectedMode = "Tour Operator" Then
                cmdPeriod.Enabled = False

                EditGridPeriod.Enabled = False
                DeleteGridPeriod.Enabled = False
                ChangeGridPeriod.Enabled = False
                DuplicateGridPeriod.Enabled = False
                dtpFrmDt.Enabled = False
                dtpToDt.Enabled = False
            End If

            If (strSelectedMode = "Tour Operator" And Strmode = "edit") Then
                ' In a tour operator edit, Val gives 0 when no reservation uses this sheet, and
                ' verify and OK are then enabled. If a reservation exists, the
                ' editVerifiedRatesheet setting decides whether they stay usable.
                intUsedResId = Val(objclsComnRes.fnReturnField("select ReservationID from ReservationHeader where ratesheetid=" & MasterID & " and companyid=" & GintCompanyID & " "))

                Dim blEditVerified As Boolean

                blEditVerified = objclsComnRes.fnReturnField("select editVerifiedRatesheet from settings where companyid=" & GintCompanyID)
                If intUsedResId <> 0 Then
                    If blEditVerified = True Then
                        chkVerified.Enabled = True
                        cmdOk.Enabled = True
                    Else
                        chkVerified.Enabled = False
                        cmdOk.Enabled = False
                    End If

                Else
                    chkVerified.Enabled = True
                    cmdOk.Enabled = True
                End If
            End If
            ' A resort duplicate has no market selected, so focus goes to the market combo.
            If Strmode = "duplicate" And strSelectedMode <> "Tour Operator" Then
                cbomarket.Focus()
            End If
            blnFormRateFirst = False

            ' Whenever verify is unchecked at this point, the period button, dates and menu items
            ' are enabled, overriding every earlier choice, including the tour operator lock.
            If chkVerified.Checked = False Then
                cmdPeriod.Enabled = True
                EditGridPeriod.Enabled = True
                dtpFrmDt.Enabled = True
                dtpToDt.Enabled = True
                DuplicateGridPeriod.Enabled = True
                DeleteGridPeriod.Enabled = True
                ChangeGridPeriod.Enabled = True
            End If


            ' Runs last so that GetOldValues captures the form's fully loaded values rather than
            ' defaults.
            objclsComnRes.Init()
            objclsComnRes.GetOldValues(Me)

        Catch ex As Exception
            ' The company, user and interface are logged with the exception before the message is
            ' shown.
            objLog.WriteEventLog(GintCompanyID, GintUserID, GintInterfaceid, " ", "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
        End Try
	End Sub
End Class
