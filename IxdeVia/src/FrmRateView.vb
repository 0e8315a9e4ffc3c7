' Lets the user set a reservation's arrival and departure dates, pick a market that has verified
' rate sheets for the period, and see the rate sheets for that market before passing the choices
' back to objfrmReservationDetails1. Load seeds the two date fields from the reservation form and
' calls DTPDep_Click, which fills lstMarket with markets whose rate details cover either date.
' Checking a market leaves it as the only checked item and calls lstMarket_Click, which binds a
' table of that market's rate sheets to ugItemDetails. CmdOK then writes the dates, the checked
' market, the grid row's rate sheet and type, and the special-rate flag back to the reservation
' form. In lstMarket, subitem 1 always holds the market id, and subitems 2 and 4 hold "X" marks.
Option Strict Off
Option Explicit On
Imports FiesMessageBox
Imports FiesMessageBox.FiesMsgBox
Imports CommonModule
Friend Class FrmRateView
	Inherits System.Windows.Forms.Form
	Dim Clicked As Short
	Dim arDte As Date
	Dim DptDate As Date
	
	'Button Mode
	Const cMarket As Short = 1
	Const cRes As Short = 2
	Const cinvoice As Short = 3
	Const cBill As Short = 4
	
	''' <summary>
	''' Enter is turned into a Tab keystroke, so Enter moves focus to the next control. The key is
	''' marked handled only when its code is zero.
	''' </summary>
	Private Sub chkSpecialRate_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles chkSpecialRate.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		If KeyAscii = 13 Then SendKeys.Send("{Tab}")
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	
	''' <summary>
	''' Enter on the arrival field enables the departure field and moves focus to it.
	''' </summary>
	Private Sub DTPArr_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles DtpArr.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		
		If KeyCode = System.Windows.Forms.Keys.Enter Then
			DTPDep.Enabled = True
			DTPDep.Focus()
		End If
	End Sub
	
	''' <summary>
	''' Enter on the departure field sends a Tab and then a Down arrow keystroke to whichever
	''' control takes focus next.
	''' </summary>
	Private Sub DTPDep_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles DTPDep.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		
		If KeyCode = System.Windows.Forms.Keys.Enter Then
			SendKeys.Send("{TAB}")
			SendKeys.Send("{Down}")
		End If
	End Sub
	
	
	''' <summary>
	''' Equal dates pass because the check is strictly less-than. For example, arrival 10/05 with
	''' departure 08/05 shows the message and keeps focus on the departure field without reloading
	''' markets.
	''' </summary>
	Private Sub DTPDep_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DTPDep.Leave
		If IsDate(DTPDep.Text) And IsDate(DtpArr.Text) Then
			If CDate(DTPDep.Text) < CDate(DtpArr.Text) Then
				FiesMsgBox.Show(" Departure Date  should be greater than Arrival Date......", gstrMsgBoxCaption, CYButtons.CYOk, CYIcon.CYCritical)
				DTPDep.Enabled = True
				DTPDep.Focus()
				Exit Sub
			End If
		End If
		' Each time the field is left with two valid dates, the market query runs again for the
		' new period.
		If IsDate(DtpArr.Text) And IsDate(DTPDep.Text) Then DTPDep_Click()
	End Sub
	
	''' <summary>
	''' Runs every time the form is activated. In edit mode it finds the market of the newest
	''' uncancelled invoice for the reservation in cell 0 of the first grid row, and marks that
	''' market's list row with "X" in subitem 4. isnull maps a missing market to 0, so nothing is
	''' marked. An empty grid or any other error is swallowed silently.
	''' </summary>
	Private Sub FrmRateView_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
        Try
            If objfrmReservationDetails1.strAction = "E" Then
                Dim Market As Short
                Market = 0
                Dim objRs As SqlClient.SqlDataReader
                objRs = objclscommAcc.fnReturnRecordset("select distinct  top 1 isnull(marketid,0)  marketid , rh.invoiceid   from resaccomodationrates ra, ResAccountsInvoice rh " & _
                                    " where ra.companyid = rh.companyid and ra.invoiceid = rh.invoiceid and  rh.Cancelled = 0 and ra.companyid = " & GintCompanyID & " and   ra.reservationid = " & Val(ugItemDetails.Rows(0).Cells(0).Value) & " order by rh.invoiceid desc")
                If objRs.HasRows = True Then Market = objRs.GetValue(0)
                If Market > 0 Then
                    Dim Idx As Short
                    For Idx = 0 To lstMarket.Items.Count - 1
                        If Val(lstMarket.Items(Idx).SubItems.Item(1).Text) = Market Then
                            ' Subitem 4 is overwritten when it exists. Otherwise a new subitem is
                            ' inserted at that position.
                            If lstMarket.Items(Idx).SubItems.Count > 4 Then
                                lstMarket.Items(Idx).SubItems(4).Text = "X"
                            Else
                                lstMarket.Items(Idx).SubItems.Insert(4, New ListViewItem.ListViewSubItem(Nothing, "X"))
                            End If
                            Exit For
                        End If
                    Next
                End If
            End If
        Catch ex As Exception
        End Try
	End Sub
	
	 
	Private Sub FrmRateView_AutoSizeChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.AutoSizeChanged
		
	End Sub
	
	''' <summary>
	''' KeyData includes modifier bits, so only a bare Escape closes the form.
	''' </summary>
	Private Sub FrmRateView_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
		Try
			Dim KeyCode As Short = e.KeyData
			If KeyCode = Keys.Escape Then Me.Close()
		Catch ex As Exception
		End Try
	End Sub
	
	Private Sub FrmRateView_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim rsRecordSet As SqlClient.SqlDataReader
        Dim dt As New DataTable
        Dim myRow As DataRow
        myRow = dt.NewRow()
        ' Columns are added only when the band has none, so the grid has its layout before any
        ' rates are bound. Columns 0, 1 and 3 match the rate sheet id, market id and market name
        ' that lstMarket_Click puts there, and they stay hidden.
        If ugItemDetails.DisplayLayout.Bands(0).Columns.Count = 0 Then
            ugItemDetails.DisplayLayout.Bands(0).Columns.Add("ids")
            ugItemDetails.DisplayLayout.Bands(0).Columns.Add("idsp")
            ugItemDetails.DisplayLayout.Bands(0).Columns.Add("Type")
            ugItemDetails.DisplayLayout.Bands(0).Columns.Add("tid")
            ugItemDetails.DisplayLayout.Bands(0).Columns.Add("Rate Code")
            ugItemDetails.DisplayLayout.Bands(0).Columns.Add("Rate Description")
            ugItemDetails.DisplayLayout.Bands(0).Columns.Add("From Date")
            ugItemDetails.DisplayLayout.Bands(0).Columns.Add("To Date")
            ugItemDetails.DisplayLayout.Bands(0).Columns(0).Hidden = True
            ugItemDetails.DisplayLayout.Bands(0).Columns(1).Hidden = True
            ugItemDetails.DisplayLayout.Bands(0).Columns(3).Hidden = True
        End If
        ' The special-rate checkbox defaults to the company's SpecialRateOnly setting. With no
        ' settings row, it keeps its designer state.
        rsRecordSet = objclscommRes.fnReturnRecordset(" Select SpecialRateOnly from Settings where companyID=" & GintCompanyID)
        If rsRecordSet.HasRows = True Then
            If rsRecordSet.Item("SpecialRateOnly") Then
                chkSpecialRate.Checked = True
            Else
                chkSpecialRate.Checked = False
            End If
        End If
        ' For a multiple-resort booking, the dates come from the reservation form and are locked,
        ' and markets are loaded at once.
        If blnMresort = True Then

            DtpArr.Text = Format(objfrmReservationDetails1.MarrDate, "dd/MM/yyyy")
            DTPDep.Text = Format(objfrmReservationDetails1.MDepDate, "dd/MM/yyyy")
            DtpArr.Enabled = False
            DTPDep.Enabled = False
            DTPDep_Click()
        End If

        ' In edit ("E") or new ("N") mode, the dates come from cells 8 and 9 of the master grid's
        ' last row. With an empty grid, the index error is caught and the fields keep their
        ' current text.
        If objfrmReservationDetails1.strAction = "E" Or objfrmReservationDetails1.strAction = "N" Then
            Try
                Dim strMon As String
                If Not CStr(objfrmReservationDetails1.ugMasterGrid.Rows(objfrmReservationDetails1.ugMasterGrid.Rows.Count - 1).Cells(8).Value) = Nothing Then
                    ' strMon is the third character of the dd/MM/yyyy string, which is the
                    ' separator after the day. Replace turns every such character into "/". For
                    ' example, "05-06-2024" becomes "05/06/2024".
                    strMon = Mid(Format(objfrmReservationDetails1.ugMasterGrid.Rows(objfrmReservationDetails1.ugMasterGrid.Rows.Count - 1).Cells(8).Value, "dd/MM/yyyy"), 3, 1)
                    arDte = Format(CDate(objfrmReservationDetails1.ugMasterGrid.Rows(objfrmReservationDetails1.ugMasterGrid.Rows.Count - 1).Cells(9).Value), "dd/MM/yyyy")
                    DtpArr.Text = Replace(Format(CDate(objfrmReservationDetails1.ugMasterGrid.Rows(objfrmReservationDetails1.ugMasterGrid.Rows.Count - 1).Cells(8).Value), "dd/MM/yyyy"), strMon, "/")
                End If
                If objfrmReservationDetails1.ugMasterGrid.Rows(objfrmReservationDetails1.ugMasterGrid.Rows.Count - 1).Cells(9).Value <> Nothing Then
                    strMon = Mid(Format(objfrmReservationDetails1.ugMasterGrid.Rows(objfrmReservationDetails1.ugMasterGrid.Rows.Count - 1).Cells(9).Value, "dd/MM/yyyy"), 3, 1)
                    DptDate = Format(CDate(objfrmReservationDetails1.ugMasterGrid.Rows(objfrmReservationDetails1.ugMasterGrid.Rows.Count - 1).Cells(9).Value), "dd/MM/yyyy")
                    DTPDep.Text = Replace(Format(CDate(objfrmReservationDetails1.ugMasterGrid.Rows(objfrmReservationDetails1.ugMasterGrid.Rows.Count - 1).Cells(9).Value), "dd/MM/yyyy"), strMon, "/")
                    ' Markets are reloaded only when a departure date is present, because
                    ' DTPDep_Click parses both fields.
                    DTPDep_Click()
                End If
                ' Reapplies the SpecialRateOnly setting after the date load, overriding any change
                ' the blocks above made to the checkbox.
                rsRecordSet = objclscommRes.fnReturnRecordset(" Select SpecialRateOnly from Settings where companyID=" & GintCompanyID)
                If rsRecordSet.HasRows = True Then
                    If rsRecordSet.Item("SpecialRateOnly") Then
                        chkSpecialRate.Checked = True
                    Else
                        chkSpecialRate.Checked = False
                    End If
                End If
            Catch ex As Exception
            End Try
        End If
	End Sub
	
	
	''' <summary>
	''' Lists each distinct market that has a verified rate sheet for the reservation's tour
	''' operator and resort. A market qualifies only when the arrival or the departure date itself
	''' lies inside a detail's StartDate–EndDate range. The three empty Skip columns add padding
	''' subitems, so positions 2 to 4 exist for the "X" marks set elsewhere.
	''' </summary>
	Private Sub DTPDep_Click()
		Try
			Dim strSql As String
			Dim lngPriority As Integer

            strSql = "select Distinct mk.MarketName,   mk.MarketID, '' as Skip ,'' as  Skip,'' as  Skip from RateSheetHeader Rh ,Market mk, RateSheetDetail Rd " & " where  rh.companyid= " & GintCompanyID & " and rh.ratesheetid=rd.ratesheetid and rh.companyid = rd.companyid  " & " and rh.marketid = mk.marketid and rh.companyid= mk.companyid " & "and rh.toid =" & objfrmReservationDetails1.cmbTOName.SelectedValue & " and   rh.resortid= " & objfrmReservationDetails1.cmbResortName.SelectedValue & " and  ('" & Format(CDate(DtpArr.Text), "yyyy/MM/dd") & "' between  rd.StartDate  and  rd.EndDate " & " or '" & Format(CDate(DTPDep.Text), "yyyy/MM/dd") & "' between  rd.StartDate  and  rd.EndDate) and Verified=1  group " & " by convert(int,rh.SpRate),mk.marketname,rh.ratesheetid,rh.ratesheetcode, rh.ratesheetdesc,rh.toid,mk.marketid"

            objclscommRes.fnInsertListView(lstMarket, strSql, 3)

            ' For a multiple-resort booking, keeps only the market selected on the multiple-resort
            ' form. After each removal the scan restarts at the first item. The loop ends normally
            ' only when the list is empty. Otherwise, indexing past the last item raises an error,
            ' and the inner Catch swallows it, which ends the filter.
            If blnMresort = True Then
                lngPriority = lstMarket.Items.Count - 1
                Dim Idx As Integer
                Idx = 0
                Try
                    While lngPriority <> -1
                        If Val(lstMarket.Items(Idx).SubItems.Item(1).Text) <> mReservation.objfrmmultipleresort.cboMarket.SelectedValue Then
                            lstMarket.Items(Idx).Remove()
                            lngPriority = lstMarket.Items.Count - 1
                            Idx = 0
                        Else
                            Idx = Idx + 1
                        End If
                    End While
                Catch ex As Exception
                End Try

            End If
            ' Pre-checks the market the reservation already holds in IntMarket. Setting Checked
            ' raises ItemCheck, which in turn loads that market's rate sheets.
            If lstMarket.Items.Count > 0 Then
                For Idx As Integer = 0 To lstMarket.Items.Count - 1
                    If lstMarket.Items(Idx).SubItems.Item(1).Text = objfrmReservationDetails1.IntMarket Then
                        lstMarket.Items(Idx).Checked = True
                    End If
                Next
            End If

            ' An empty list after filtering means no market has rates for either date, so the user
            ' is told.
            If lstMarket.Items.Count = 0 Then
                FiesMsgBox.Show(" Rate not available for this period....", gstrMsgBoxCaption, CYButtons.CYOk, CYIcon.CYCritical)
                Exit Sub
            End If
		Catch ex As Exception
			FiesMsgBox.Show(ex.Message, gstrMsgBoxCaption, CYButtons.CYOk, CYIcon.CYCritical)
		End Try
	End Sub
	
	''' <summary>
	''' Builds one grid row per rate sheet of the selected market. Each row carries the earliest
	''' start and latest end of the sheet's details that cover either stay date. With nothing
	''' selected, the index error is shown as a message and the grid keeps its old data.
	''' </summary>
	Private Sub lstMarket_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstMarket.Click
		Dim rsRecordSet As SqlClient.SqlDataReader
        Dim rsRec As SqlClient.SqlDataReader
        ' Added check to get only valid rates for Marketids having a positive value
        Dim dt As New DataTable

        Dim myRow As DataRow
        Try
            If lstMarket.Items.Count > 0 Then
                ' Rates are queried only for a positive market id. Otherwise the empty table is
                ' bound and the grid is cleared.
                If Val(lstMarket.SelectedItems(0).SubItems(1).Text) > 0 Then
                    rsRecordSet = objclscommRes.fnReturnRecordset("Select Distinct mk.Marketname , rh.ratesheetid,Rh.RateSheetCode, Rh.RateSheetDesc,  min(Rd.StartDate) StartDate ,max(Rd.EndDate)  EndDate,convert(int,rh.SpRate) SpRate   , rh.TOID , rh.MarketID   from RateSheetHeader Rh ,Market mk, RateSheetDetail Rd   where rh.companyid=" & GintCompanyID & " and rh.ratesheetid=rd.ratesheetid and rh.companyid = rd.companyid " & " and rh.marketid = mk.marketid and rh.companyid= mk.companyid  " & " and rh.toid =" & objfrmReservationDetails1.cmbTOName.SelectedValue & " and   rh.resortid= " & objfrmReservationDetails1.cmbResortName.SelectedValue & " and  ('" & Format(CDate(DtpArr.Text), "yyyy/MM/dd") & "' between  rd.StartDate  and  rd.EndDate " & " or  '" & Format(CDate(DTPDep.Text), "yyyy/MM/dd") & "' between  rd.StartDate  and  rd.EndDate) and Verified=1  and  rh.marketId=" & Val(lstMarket.SelectedItems(0).SubItems(1).Text) & " group " & " by convert(int,rh.SpRate), mk.marketname,rh.ratesheetid,rh.ratesheetcode, rh.ratesheetdesc,rh.toid,rh.marketid")
                    If rsRecordSet.HasRows = False Then
                        MsgBox("No valid rates are entered for the period", MsgBoxStyle.Information, gstrMsgBoxCaption)
                    Else
                        ' The setting is read through objclscommRes2 while the rate reader from
                        ' objclscommRes is still open.
                        rsRec = objclscommRes2.fnReturnRecordset("Select SpecialRateOnly from Settings where companyid=" & GintCompanyID)
                        dt.Clear()
                        dt.Columns.Add()
                        dt.Columns(0).ColumnName = "ids"
                        dt.Columns.Add()
                        dt.Columns(1).ColumnName = "idsp"
                        dt.Columns.Add()
                        dt.Columns(2).ColumnName = "Type"
                        dt.Columns.Add()
                        dt.Columns(3).ColumnName = "tid"
                        dt.Columns.Add()
                        dt.Columns(4).ColumnName = "Rate Code"
                        dt.Columns.Add()
                        dt.Columns(5).ColumnName = "Rate Description"
                        dt.Columns.Add()
                        dt.Columns(6).ColumnName = "From Date"
                        dt.Columns.Add()
                        dt.Columns(7).ColumnName = "To Date"
                        ' The body handles the reader's current row before calling Read, and the
                        ' loop stops when Read returns False. If the settings query returns no
                        ' rows, the loop still runs but adds nothing.
                        Do
                            If rsRec.HasRows = True Then
                                ' SpecialRateOnly decides which label wins for a sheet with SpRate
                                ' 1. With the setting on, such a sheet is always "Special Rates".
                                ' Without it, later checks override, so SpRate 1 with toid 0
                                ' becomes "General Rates". Sheets with SpRate other than 1 get
                                ' "General Rates" when toid is 0, and "T/O Rates" otherwise.
                                If rsRec.Item("SpecialRateOnly") Then
                                    myRow = dt.NewRow()
                                    If Val(rsRecordSet.Item("SpRate")) = 1 Then
                                        myRow(2) = "Special Rates"
                                        myRow(0) = rsRecordSet.Item("ratesheetid")
                                        myRow(1) = rsRecordSet.Item("marketid")
                                        myRow(3) = rsRecordSet.Item("Marketname")
                                        myRow(4) = rsRecordSet.Item("RateSheetCode")
                                        myRow(5) = rsRecordSet.Item("RateSheetDesc")
                                        ' Keeps the first ten characters of the date's string
                                        ' form. This drops the time part when the string begins
                                        ' with a ten-character date.
                                        myRow(6) = Mid(rsRecordSet.Item("StartDate"), 1, 10)
                                        myRow(7) = Mid(rsRecordSet.Item("EndDate"), 1, 10)
                                    Else
                                        If rsRecordSet.Item("toid") = 0 Then
                                            myRow(2) = "General Rates"
                                        End If
                                        If rsRecordSet.Item("SpRate") <> 1 And rsRecordSet.Item("toid") <> 0 Then
                                            myRow(2) = "T/O Rates"
                                        End If
                                        myRow(0) = rsRecordSet.Item("ratesheetid")
                                        myRow(1) = rsRecordSet.Item("marketid")
                                        myRow(3) = rsRecordSet.Item("Marketname")
                                        myRow(4) = rsRecordSet.Item("RateSheetCode")
                                        myRow(5) = rsRecordSet.Item("RateSheetDesc")
                                        myRow(6) = Mid(rsRecordSet.Item("StartDate"), 1, 10)
                                        myRow(7) = Mid(rsRecordSet.Item("EndDate"), 1, 10)
                                    End If
                                Else
                                    myRow = dt.NewRow()
                                    If Val(rsRecordSet.Item("SpRate")) = 1 Then
                                        myRow(2) = "Special Rates"
                                    End If
                                    If Val(rsRecordSet.Item("toid")) = 0 Then
                                        myRow(2) = "General Rates"
                                    End If
                                    If (rsRecordSet.Item("SpRate") <> 1 And rsRecordSet.Item("toid") <> 0) Then
                                        myRow(2) = "T/O Rates"
                                    End If
                                    myRow(0) = rsRecordSet.Item("ratesheetid")
                                    myRow(1) = rsRecordSet.Item("marketid")
                                    myRow(3) = rsRecordSet.Item("Marketname")
                                    myRow(4) = rsRecordSet.Item("RateSheetCode")
                                    myRow(5) = rsRecordSet.Item("RateSheetDesc")
                                    myRow(6) = Mid(rsRecordSet.Item("StartDate"), 1, 10)
                                    myRow(7) = Mid(rsRecordSet.Item("EndDate"), 1, 10)
                                End If
                                dt.Rows.Add(myRow)
                            End If
                        Loop Until rsRecordSet.Read = False
                    End If
                End If
            End If

            ' Binding happens even when no rows were added, so the grid always reflects the
            ' current selection.
            ugItemDetails.DataSource = dt
        Catch ex As Exception
            FiesMsgBox.Show(ex.Message, gstrMsgBoxCaption, CYButtons.CYOk, CYIcon.CYCritical)
        End Try
	End Sub
	
	''' <summary>
	''' Only one market stays checked. Every item whose name differs from the clicked one is
	''' unchecked, and its subitem 2 mark is cleared. Items sharing that name are left alone.
	''' </summary>
	Private Sub lstMarket_ItemCheck(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ItemCheckEventArgs) Handles lstMarket.ItemCheck
		Dim Idx As Short
		Dim LvwTmp As System.Windows.Forms.ListViewItem
		Try
			LvwTmp = lstMarket.Items.Item(eventArgs.Index)
			
			For Idx = 0 To lstMarket.Items.Count - 1
				If lstMarket.Items(Idx).SubItems.Item(0).Text <> LvwTmp.Text Then
					lstMarket.Items(Idx).Checked = False
					If lstMarket.Items(Idx).SubItems.Count > 2 Then
						lstMarket.Items(Idx).SubItems(2).Text = ""
					Else
						lstMarket.Items(Idx).SubItems.Insert(2, New ListViewItem.ListViewSubItem(Nothing, ""))
					End If
				End If
			Next 
			
			' ItemCheck fires before the state changes. Checked = False therefore means the item
			' is being checked, so it gets "X" in subitem 2. An item being unchecked gets a blank.
			Me.lstMarket.FocusedItem = LvwTmp
			If lstMarket.FocusedItem.Checked = False Then
				If lstMarket.FocusedItem.SubItems.Count > 2 Then
					lstMarket.FocusedItem.SubItems.Item(2).Text = "X"
				Else
					lstMarket.FocusedItem.SubItems.Insert(2, New ListViewItem.ListViewSubItem(Nothing, "X"))
				End If
			Else
				If lstMarket.FocusedItem.SubItems.Count > 2 Then
					lstMarket.FocusedItem.SubItems.Item(2).Text = ""
				Else
					lstMarket.FocusedItem.SubItems.Insert(2, New ListViewItem.ListViewSubItem(Nothing, ""))
				End If
			End If
			' Makes the checked item the only selection, because lstMarket_Click reads
			' SelectedItems(0) to choose the market.
			lstMarket.SelectedItems.Clear()
			LvwTmp.Selected = True
			lstMarket_Click(lstMarket, New System.EventArgs())
		Catch ex As Exception
		End Try
	End Sub
	
	''' <summary>
	''' Focuses the given item and reloads rate sheets through lstMarket_Click. Errors are ignored.
	''' </summary>
	Private Sub lstMarket_ItemClick(ByVal Item As System.Windows.Forms.ListViewItem)
        Try
            Me.lstMarket.FocusedItem = Item
            lstMarket_Click(lstMarket, New System.EventArgs())
        Catch ex As Exception
        End Try

	End Sub
	
	''' <summary>
	''' Enter is turned into a Tab keystroke. The key is marked handled only when its code is zero.
	''' </summary>
	Private Sub lstMarket_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles lstMarket.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		If KeyAscii = 13 Then SendKeys.Send("{Tab}")
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	Private Sub MfgRate_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		Clicked = 1
	End Sub

	Public Sub Special_Rate_Color()
		
	End Sub
	
	
	Private Sub DtpArr_MaskInputRejected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles DtpArr.MaskInputRejected
		
	End Sub
	
	Private Sub DTPDep_MaskInputRejected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles DTPDep.MaskInputRejected
		
	End Sub
	
	Private Sub CmdOK_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdOK.Click
        Dim Idx As Integer
        Dim rateRow As Object

        Try
            ' When both date fields are empty, or either one is not a valid date, the form closes
            ' without writing anything back.
            If DTPDep.Text = Nothing And DtpArr.Text = Nothing Then
                Me.Close()
                Exit Sub
            End If
            If Not IsDate(Me.DtpArr.Text) Then
                Me.Close()
                Exit Sub
            End If
            If Not IsDate(Me.DTPDep.Text) Then
                Me.Close()
                Exit Sub
            End If
            ' Dates are written back only after the order check passes.
            If IsDate(DtpArr.Text) And IsDate(DTPDep.Text) Then
                If CDate(DTPDep.Text) < CDate(DtpArr.Text) Then
                    FiesMsgBox.Show(" Departure Date  should be greater than Arrival Date......", gstrMsgBoxCaption, CYButtons.CYOk, CYIcon.CYCritical)
                    DTPDep.Enabled = True
                    DTPDep.Focus()
                    Exit Sub
                End If
            End If
            If DtpArr.Text <> Nothing Then objfrmReservationDetails1.arvDate = CDate(DtpArr.Text)
            If DTPDep.Text <> Nothing Then objfrmReservationDetails1.dprDate = CDate(DTPDep.Text)
            Try
                ' The rate type comes from the active grid row, or the last row when none is
                ' active. With an empty grid no rate type is written.
                rateRow = ugItemDetails.ActiveRow
                ' The row's cell 2 is the Type column. A blank type leaves the reservation's
                ' existing RateType unchanged.
                If rateRow Is Nothing AndAlso ugItemDetails.Rows.Count > 0 Then rateRow = ugItemDetails.Rows(ugItemDetails.Rows.Count - 1)
                If rateRow IsNot Nothing AndAlso Trim(rateRow.Cells(2).Value.ToString) <> "" Then
                    objfrmReservationDetails1.RateType = rateRow.Cells(2).Value.ToString
                End If
                ' Takes the market id from the first checked item. If nothing is checked,
                ' IntMarket keeps whatever value the reservation form already had.
                If lstMarket.Items.Count > 0 Then
                    For Idx = 0 To (lstMarket.Items.Count - 1)
                        If lstMarket.Items(Idx).Checked = True Then
                            objfrmReservationDetails1.IntMarket = lstMarket.Items(Idx).SubItems(1).Text
                            Exit For
                        End If
                    Next
                End If
            Catch
                Me.Close()
                Exit Sub
            End Try


            Try
                If lstMarket.Items.Count > 0 Then
                    ' The prompt appears only when markets are listed and IntMarket is still 0.
                    ' Answering No keeps the form open with focus on the market list.
                    If objfrmReservationDetails1.IntMarket = 0 Then

                        If FiesMsgBox.Show("Market is not selected " & vbNewLine & "Do you want to continue ?", gstrMsgBoxCaption, CYButtons.CYYesNo, CYIcon.CYInformation) = DialogResult.No Then
                            lstMarket.Focus()
                            Exit Sub
                        End If
                    End If
                End If

            Catch ex As Exception
            End Try
            Try
                ' Cell 0 holds the rate sheet id. It is written back only when it evaluates to a
                ' nonzero number.
                If rateRow IsNot Nothing AndAlso Val(rateRow.Cells(0).Value.ToString) Then
                    objfrmReservationDetails1.intratesheet = rateRow.Cells(0).Value
                End If
            Catch ex As Exception
            End Try
            ' The dates are written again on this path, after the market prompt has been answered.
            If DtpArr.Text <> Nothing Then objfrmReservationDetails1.arvDate = CDate(DtpArr.Text)
            If DTPDep.Text <> Nothing Then objfrmReservationDetails1.dprDate = CDate(DTPDep.Text)
            If Me.chkSpecialRate.Checked = True Then
                objfrmReservationDetails1.intSp = 1
            Else
                objfrmReservationDetails1.intSp = 0
            End If
            ' The ViewRate activity is logged only when the form closes through this path.
            objUserActivity.LogActivity(GintCompanyID, GintUserID, GintInterfaceID, ClsCommonDB.Activity.ViewRate, Me, "None", "None")
            Me.Close()
        Catch ex As Exception
            ' Any other error closes the form silently. Values written before the error stay on
            ' the reservation form.
            Me.Close()
        End Try

	End Sub
	
	Private Sub DtpArr_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DtpArr.TextChanged
		
	End Sub
End Class
