' Edits one reservation that is split over several resort stays. Each grid row holds a resort,
' arrival and departure, and a hidden reservation id, and the market and tour operator combos
' above apply to every stay. Enter walks the user through the cells and carries dates forward from
' row to row. F3, a double-click or Edit open frmReservationDetails for the active row, while
' Delete and the delete menu remove rows, using a transaction for saved ones. Changing the market
' re-rates every saved stay, and PaxBit rewrites the header pax flags on OK, on close and after
' menu deletes. blnKeyPress marks unsaved edits for the closing prompt, and loadflag holds back
' re-rating until the window has been activated.
Option Strict Off
Option Explicit On
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Friend Class frmmultipleresort
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Set by SelectALL. It becomes True only when the active row has no reservation id yet and
    ''' another row shows the same resort text. Otherwise it is left False.
    ''' </summary>
    Public blsameresort As Boolean
    Const cSlno As Short = 0
    Const cResort As Short = 1
    Const cArrDate As Short = 2
    Const cArrtime As Short = 3
    Const cDepDate As Short = 4
    Const cDepTime As Short = 5
    Const cResortid As Short = 6
    Const cReservationid As Short = 7
    Const cReservatioNo As Short = 8
    Const cTag As Short = 9
    Const cClientHandling As Short = 10
    Const cReservationArrDate As Short = 9
    Const cReservationDepDate As Short = 10
    ''' <summary>
    ''' intsave holds the last MsgBox answer. Once it is Yes, later change checks do not ask again.
    ''' </summary>
    Dim intsave As Short
    ''' <summary>
    ''' Drop-down list for the Resort Name column. ResortLoad fills it, and each item's data value
    ''' is the ResortID while its display text is the resort name.
    ''' </summary>
    Dim strResotVL As New Infragistics.Win.ValueList
    ''' <summary>
    ''' When this is 1, Load does not fill the combos or build the grid, and it does not apply the
    ''' ShowSingleCategory default. When separate pax entry is also on, Load reads the pax totals
    ''' instead.
    ''' </summary>
    Public edit_Flag As Integer
    ''' <summary>
    ''' Reservation number that PaxBit matches when ChkSamePax is unchecked. Every ReservationHeader
    ''' row with this number gets PaxBit=1.
    ''' </summary>
    Public ResevationPrexix As Object = Nothing
    Dim Tabchangeflag As Boolean = False
    ''' <summary>
    ''' Set when the market combo loses focus. The next grid GotFocus uses it once to open the first
    ''' resort drop-down, then clears it.
    ''' </summary>
    Dim Marketflag As Boolean = False
    ''' <summary>
    ''' Unsaved-change flag. Cell updates, grid text changes, tour operator and market selection
    ''' changes all set it. Grid build, edit-mode load and a completed OK clear it, and FormClosing
    ''' asks to save only while it is True.
    ''' </summary>
    Dim blnKeyPress As Boolean
    ''' <summary>
    ''' Result of the last cmdOK_Click_1 run. FormClosing reads it to decide whether a "Yes, save"
    ''' answer may let the window close.
    ''' </summary>
    Dim blnOk As Boolean
    ''' <summary>
    ''' False at the end of Load and True from Activated. This keeps market selection changes made
    ''' during loading from re-rating reservations.
    ''' </summary>
    Dim loadflag As Boolean
    ''' <summary>
    ''' Transaction shared by the delete routine and the market re-rating loop. Each use overwrites
    ''' it with a new BeginTransaction on Res.
    ''' </summary>
    Private Restrans As SqlClient.SqlTransaction
    ''' <summary>
    ''' Connection for the transactional work. Before each use it is taken from
    ''' objclscommRes.ConString, closed if open, and then opened again.
    ''' </summary>
    Dim Res As New SqlClient.SqlConnection
    Private Sub cboMarket_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboMarket.Enter
        ' Extends the selection over the whole length of the text, so that typing replaces the
        ' shown market name.
        cboMarket.SelectionLength = Len(cboMarket.Text)
    End Sub
    Private Sub cboResort_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs)

        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
    End Sub


    Private Sub cboResort_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs)

        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

    End Sub
    Private Sub cboTo_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboTo.Enter

    End Sub


    Private Sub cboTo_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs)

        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        If KeyAscii = 13 Then
            SendKeys.Send("{Tab}")
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub


    Private Sub cboTo_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cboTo.KeyUp

        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

    End Sub


    Private Sub chkClientHandling_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkClientHandling.CheckStateChanged

        ' Stores the check state in Tag the first time it changes while cmdOK.Tag holds text. Once
        ' Tag is filled, later changes leave it as it is.
        If chkClientHandling.Tag = "" And cmdOK.Tag <> "" Then
            chkClientHandling.Tag = chkClientHandling.CheckState
        End If
    End Sub


    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
        ' Pax flags are rewritten only when there is more than one stay row. Me.Close then runs
        ' FormClosing, which can still ask to save.
        If ugItemDetails.Rows.Count > 1 Then
            PaxBit()
        End If
        objUserActivity.LogActivity(GintCompanyID, GintUserID, GintInterfaceID, CommonModule.ClsCommonDB.Activity.ClosedWindow, Me, "None", "None")
        Me.Close()
    End Sub
    Private Sub CmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        If cboMarket.SelectedIndex = -1 Then
            FiesMessageBox.FiesMsgBox.Show("Select Market", gstrMsgBoxCaption)
            Exit Sub
        ElseIf cboTo.SelectedIndex = -1 Then
            FiesMessageBox.FiesMsgBox.Show("Select Tour Operator", gstrMsgBoxCaption)
            Exit Sub
        End If
        If Not (VB6.GetItemData(cboMarket, cboMarket.SelectedIndex) = Val(cboMarket.Tag)) Then
            If intsave <> MsgBoxResult.Yes Then
                intsave = MsgBox("save changes", MsgBoxStyle.Question + MsgBoxStyle.YesNo, gstrMsgBoxCaption)
            End If
        End If
        If intsave = MsgBoxResult.No Then
            Me.Close()
            Exit Sub
        End If

        If Not (VB6.GetItemData(cboTo, cboTo.SelectedIndex) = Val(cboTo.Tag)) Then
            If intsave <> MsgBoxResult.Yes Then
                intsave = MsgBox("save changes", MsgBoxStyle.Question + MsgBoxStyle.YesNo, gstrMsgBoxCaption)
            End If

        End If

        If chkClientHandling.CheckState <> Val(chkClientHandling.Tag) Then
            If intsave <> MsgBoxResult.Yes Then
                intsave = MsgBox("save changes", MsgBoxStyle.Question + MsgBoxStyle.YesNo, gstrMsgBoxCaption)
            End If

        End If
        If intsave = MsgBoxResult.No Then
            Me.Close()
            Exit Sub
        End If

    End Sub


    Private Sub frmmultipleresort_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

        Tabchangeflag = True
        ' Sort indicators are turned off on the six visible columns so header clicks cannot
        ' reorder the rows. Row order matters: Sl. No is index plus one, and a row's arrival
        ' default is copied from the previous row's departure.
        Me.ugItemDetails.DisplayLayout.Bands(0).Columns(0).SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Disabled
        Me.ugItemDetails.DisplayLayout.Bands(0).Columns(1).SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Disabled
        Me.ugItemDetails.DisplayLayout.Bands(0).Columns(2).SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Disabled
        Me.ugItemDetails.DisplayLayout.Bands(0).Columns(3).SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Disabled
        Me.ugItemDetails.DisplayLayout.Bands(0).Columns(4).SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Disabled
        Me.ugItemDetails.DisplayLayout.Bands(0).Columns(5).SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Disabled
        ' Activated comes after Load, so from here on a market change re-rates the saved stays.
        loadflag = True

    End Sub
    Private Sub frmmultipleresort_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        Dim KeyCode As Short = eventArgs.KeyCode

        ' Escape goes through the normal close path, so the unsaved-changes prompt in FormClosing
        ' still applies.
        If KeyCode = System.Windows.Forms.Keys.Escape Then
            Me.Close()
        End If
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.F3 Then
        End If

        ' F9 opens the occupancy view for the active row's resort and stay dates, but only when
        ' the user's SpecialRights entry for interface 1843 holds "Y".
        If eventArgs.KeyCode = Windows.Forms.Keys.F9 Then

            Dim strchk As String
            strchk = objclscommRes.fnReturnField("select FunctionRights from SpecialRights where interfaceid=1843 and companyid=" & GintCompanyID & " and userid=" & GintUserID & "")

            If strchk = "Y" Then

                Dim dtmarrivaldate, dtmdepdate As Date
                Dim i, j As Integer
                Dim iResortId, iRooms As Integer

                ' Reads the resort id and both dates from the active row. A DBNull or empty date
                ' in either cell exits without opening anything.
                If ugItemDetails.Rows.Count <> 0 Then
                    i = ugItemDetails.ActiveRow.Index
                    If IsDBNull(ugItemDetails.Rows(i).Cells("Arr Date").Value) Or IsDBNull(ugItemDetails.Rows(i).Cells("Dep Date").Value) Then
                        Exit Sub
                    End If
                    If ugItemDetails.Rows(i).Cells("Arr Date").Value = Nothing Or ugItemDetails.Rows(i).Cells("Dep Date").Value = Nothing Then
                        Exit Sub
                    End If
                    i = ugItemDetails.ActiveRow.Index
                    iResortId = ugItemDetails.Rows(i).Cells("Resort Name").Value
                    dtmarrivaldate = ugItemDetails.Rows(i).Cells("Arr Date").Value
                    dtmdepdate = ugItemDetails.Rows(i).Cells("Dep Date").Value
                End If
                ' A Date still at its default value, as when the grid has no rows, hashes to zero.
                ' It is then replaced with Now, so the view opens on Now to Now.
                If dtmarrivaldate.GetHashCode = Nothing Then
                    dtmarrivaldate = Now
                End If
                If dtmdepdate.GetHashCode = Nothing Then
                    dtmdepdate = Now
                End If
                ' Sums the rooms over the resort's room categories. A zero total only shows a
                ' warning, and the occupancy view still opens.
                iRooms = objclscommRes.fnReturnField("select sum(NoOfRooms)  from ResortRoomCategory where ResortID=" & iResortId & " and companyid= " & GintCompanyID & "")
                If iRooms = 0 Then

                    FiesMessageBox.FiesMsgBox.Show("No rooms are given in the room categories for this resort", gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.cyOKOnly, FiesMessageBox.FiesMsgBox.CYIcon.cyWarningIcon)
                End If

                Dim objOccupancy As Occupancy.clsOccupancy
                objOccupancy = New Occupancy.clsOccupancy
                ' Passes the connection details, product date, company, user, resort and date
                ' range to the occupancy object, with the same interface id used in the rights
                ' query, then shows it.
                With objOccupancy
                    .server = TDsnServer
                    .database = objclscommRes.ConString.Database
                    .password = TDsnPassword
                    .Userid = TDsnlogin
                    .dtProcessDate = dtmProductDateR
                    objOccupancy.gintCompanyID = GintCompanyID
                    objOccupancy.gintUserID = GintUserID
                    objOccupancy.strMsgboxCaption = gstrMsgBoxCaption
                    objOccupancy.strProjectKey = "CALDANIX/VB/PROJ/002"
                    objOccupancy.gintresortid = iResortId
                    objOccupancy.gdtArrdate = dtmarrivaldate
                    objOccupancy.gdtdepdate = dtmdepdate
                    objOccupancy.gintInterfaceid = 1843
                    objOccupancy.show()
                End With
            End If
        End If
    End Sub
    ''' <summary>
    ''' Fills the tour operator combo with operators whose TOID is positive and the market combo
    ''' with all of the company's markets, both sorted by name. It then builds the grid.
    ''' </summary>
    Sub LOAd_Allitem()
        objclscommRes.PopulateComboMultipleTable(cboTo, " select  distinct Toid ,  ToName from TourOperator  where companyid =" & GintCompanyID & " and  TOID>0  order by ToName")
        objclscommRes.PopulateComboMultipleTable(cboMarket, " select distinct marketid,MarketName from Market  where   companyid =  " & GintCompanyID & " order by MarketName")
        loadGrid()
    End Sub
    Private Sub frmmultipleresort_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' In edit mode (edit_Flag = 1) the combos and the grid are not built here.
        If Not edit_Flag = 1 Then
            LOAd_Allitem()
        End If
        If Not edit_Flag = 1 Then
            ' The company's ShowSingleCategory setting sets the ChkSamePax default. That box later
            ' decides the index SelectALL passes and how PaxBit flags the headers.
            Dim strChk As Boolean = objclscommRes.fnReturnField("select ShowSingleCategory from settings where companyid= " & GintCompanyID & "")
            If strChk = True Then
                ChkSamePax.Checked = True
            Else
                ChkSamePax.Checked = False

            End If
        End If
        ' With the Tag "edit", a trailing row whose first two cells are empty is removed. The
        ' dirty flag is then cleared, so the closing prompt only reflects edits made after this
        ' point.
        If Me.Tag = "edit" Then

            cboMarket.Enabled = True
            Dim intrc As Integer = ugItemDetails.Rows.Count - 1
            If ugItemDetails.Rows(intrc).Cells(0).Value = Nothing And ugItemDetails.Rows(intrc).Cells(1).Value = Nothing Then
                ugItemDetails.Rows(intrc).Delete(False)
            End If
            blnKeyPress = False
        End If
        loadflag = False
        ' A single stay cannot be removed from the menu. Delete-menu handling disables the item
        ' again whenever one row is left.
        If ugItemDetails.Rows.Count = 1 Then
            MnuDelete.Enabled = False
        End If
        ' Rights come from the reservation grid form. Without edit rights, OK and mnufeci are
        ' disabled, and without its delete button the delete menu is disabled too.
        If objfrmreservationgrid.blnEditRightUser = False Then
            cmdOK.Enabled = False
            mnufeci.Enabled = False
        End If
        If objfrmreservationgrid.CmdDelete.Enabled = False Then
            MnuDelete.Enabled = False
        End If
        If blnseperatePaxEntry = True Then
            TxtTotalAdult.Visible = True
            TxtTotalChild.Visible = True
            TxtTotalInfant.Visible = True
            LblTotalAdult.Visible = True
            LblTotalChild.Visible = True
            LblTotalInfant.Visible = True
        End If

        ' In edit mode with separate pax entry, reads the header for the reservation number shown
        ' in column 2 of the master grid row intGridIndex, limited to paxbit=0. Any NULL total is
        ' shown as 0.
        If edit_Flag = 1 And blnseperatePaxEntry = True Then

            Dim oRs As SqlClient.SqlDataReader
            oRs = objclscommres1.fnReturnRecordset("Select * from ReservationHeader  where companyid=" & GintCompanyID & " and ReservationNo='" & Replace(Convert.ToString(objfrmreservationgrid.ugMasterGrid.Rows(intGridIndex).Cells(2).Value), "'", "''") & "' and paxbit=0")
            If oRs.HasRows Then
                TxtTotalAdult.Text = Format(IIf(IsDBNull(oRs("TotalPax")), 0, oRs("TotalPax")), "0")
                TxtTotalChild.Text = Format(IIf(IsDBNull(oRs("TotalChild")), 0, oRs("TotalChild")), "0")
                TxtTotalInfant.Text = Format(IIf(IsDBNull(oRs("TotalInfant")), 0, oRs("TotalInfant")), "0")
            End If
        End If

    End Sub
    ''' <summary>
    ''' Fills the resort value list with the company's resorts that are not blocked, sorted by name,
    ''' and styles it green, bold and on floral white.
    ''' </summary>
    Sub ResortLoad()
        Try
            Dim xRs As SqlClient.SqlDataReader
            xRs = objclscommRes.fnReturnRecordset("SELECT   ResortID, Name FROM Resort WHERE  blockresort=0 and  CompanyID = " & GintCompanyID & " order by Name")
            strResotVL.ValueListItems.Clear()
            ' Each pass adds the current row as ResortID and name, then advances the reader. Any
            ' exception is swallowed, so the list keeps whatever was added before it.
            Do
                strResotVL.ValueListItems.Add(Val(xRs.GetValue(0)), xRs.GetValue(1))
            Loop While xRs.Read
            strResotVL.Appearance.ForeColor = System.Drawing.Color.Green
            strResotVL.Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
            strResotVL.Appearance.BackColor = System.Drawing.Color.FloralWhite
        Catch
        End Try
    End Sub
    Private Sub loadGrid()
        ' The columns are built only while the band has none, so later calls leave the layout and
        ' rows untouched.
        If ugItemDetails.DisplayLayout.Bands(0).Columns.Count = 0 Then
            Dim dtItems As New DataTable
            Dim drBlank As DataRow = dtItems.NewRow
            ' Column order is fixed: 0 Sl. No, 1 Resort Name, 2 Arr Date, 3 Arr Time, 4 Dep Date,
            ' 5 Dep Time, 6 ResrvationId. The rest of the form addresses cells by these indexes,
            ' so inserting a column would shift every one of them.
            ugItemDetails.DisplayLayout.Bands(0).Columns.Add("Sl. No")
            ugItemDetails.DisplayLayout.Bands(0).Columns("Sl. No").DataType = Type.GetType("System.String")
            ugItemDetails.DisplayLayout.Bands(0).Columns("Sl. No").Style = Infragistics.Win.UltraWinGrid.ColumnStyle.Default
            ugItemDetails.DisplayLayout.Bands(0).Columns("Sl. No").Width = 50
            ugItemDetails.DisplayLayout.Bands(0).Columns("Sl. No").CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled
            ' The list is filled before the Resort Name column takes it as its ValueList.
            ResortLoad()
            ugItemDetails.DisplayLayout.Bands(0).Columns.Add("Resort Name")
            ugItemDetails.DisplayLayout.Bands(0).Columns("Resort Name").DataType = Type.GetType("System.String")
            ' The cell's Value is the ResortID chosen from the list, and its Text is the resort
            ' name. SelectALL and F9 read Value as the id, while the duplicate checks compare
            ' Text.
            ugItemDetails.DisplayLayout.Bands(0).Columns("Resort Name").Style = Infragistics.Win.UltraWinGrid.ColumnStyle.DropDown
            ugItemDetails.DisplayLayout.Bands(0).Columns("Resort Name").ValueList = strResotVL
            ugItemDetails.DisplayLayout.Bands(0).Columns("Resort Name").Width = 360
            ugItemDetails.DisplayLayout.Bands(0).Columns("Resort Name").Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
            ugItemDetails.DisplayLayout.Bands(0).Columns.Add("Arr Date")
            ugItemDetails.DisplayLayout.Bands(0).Columns("Arr Date").DataType = Type.GetType("System.DateTime")
            ugItemDetails.DisplayLayout.Bands(0).Columns("Arr Date").Style = Infragistics.Win.UltraWinGrid.ColumnStyle.DropDown
            ugItemDetails.DisplayLayout.Bands(0).Columns("Arr Date").Width = 100
            ugItemDetails.DisplayLayout.Bands(0).Columns("Arr Date").Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
            ugItemDetails.DisplayLayout.Bands(0).Columns.Add("Arr Time")
            ugItemDetails.DisplayLayout.Bands(0).Columns("Arr Time").DataType = Type.GetType("System.String")
            ugItemDetails.DisplayLayout.Bands(0).Columns("Arr Time").Style = Infragistics.Win.UltraWinGrid.ColumnStyle.Default
            ugItemDetails.DisplayLayout.Bands(0).Columns("Arr Time").Width = 100
            ' With input and display modes including literals, the cell text reads like "14:75",
            ' with minutes at positions 3-4. An empty cell shows "__:__", which SelectALL treats
            ' as 00:00.
            ugItemDetails.DisplayLayout.Bands(0).Columns("Arr Time").MaskInput = "##:##"
            ugItemDetails.DisplayLayout.Bands(0).Columns("Arr Time").MaskDataMode = Infragistics.Win.UltraWinMaskedEdit.MaskMode.Raw
            ugItemDetails.DisplayLayout.Bands(0).Columns("Arr Time").MaskClipMode = Infragistics.Win.UltraWinMaskedEdit.MaskMode.IncludeBoth
            ugItemDetails.DisplayLayout.Bands(0).Columns("Arr Time").MaskDisplayMode = Infragistics.Win.UltraWinMaskedEdit.MaskMode.IncludeBoth
            ugItemDetails.DisplayLayout.Bands(0).Columns("Arr Time").Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
            ugItemDetails.DisplayLayout.Bands(0).Columns("Arr Time").Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
            ugItemDetails.DisplayLayout.Bands(0).Columns.Add("Dep Date")
            ugItemDetails.DisplayLayout.Bands(0).Columns("Dep Date").DataType = Type.GetType("System.DateTime")
            ugItemDetails.DisplayLayout.Bands(0).Columns("Dep Date").Style = Infragistics.Win.UltraWinGrid.ColumnStyle.Default
            ugItemDetails.DisplayLayout.Bands(0).Columns("Dep Date").Width = 100
            ugItemDetails.DisplayLayout.Bands(0).Columns("Dep Date").Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
            ugItemDetails.DisplayLayout.Bands(0).Columns.Add("Dep Time")
            ugItemDetails.DisplayLayout.Bands(0).Columns("Dep Time").DataType = Type.GetType("System.String")
            ugItemDetails.DisplayLayout.Bands(0).Columns("Dep Time").Style = Infragistics.Win.UltraWinGrid.ColumnStyle.Default
            ugItemDetails.DisplayLayout.Bands(0).Columns("Dep Time").Width = 100
            ugItemDetails.DisplayLayout.Bands(0).Columns("Dep Time").MaskInput = "##:##"
            ugItemDetails.DisplayLayout.Bands(0).Columns("Dep Time").MaskInput = "##:##"
            ugItemDetails.DisplayLayout.Bands(0).Columns("Dep Time").MaskDataMode = Infragistics.Win.UltraWinMaskedEdit.MaskMode.Raw
            ugItemDetails.DisplayLayout.Bands(0).Columns("Dep Time").MaskClipMode = Infragistics.Win.UltraWinMaskedEdit.MaskMode.IncludeBoth
            ugItemDetails.DisplayLayout.Bands(0).Columns("Dep Time").MaskDisplayMode = Infragistics.Win.UltraWinMaskedEdit.MaskMode.IncludeBoth
            ugItemDetails.DisplayLayout.Bands(0).Columns("Dep Time").Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center

            ' Hidden reservation id. Empty text marks a stay that is not saved yet. Delete,
            ' SelectALL, CellChange, market re-rating and PaxBit all branch on it.
            ugItemDetails.DisplayLayout.Bands(0).Columns.Add("ResrvationId")
            ugItemDetails.DisplayLayout.Bands(0).Columns("ResrvationId").DataType = Type.GetType("System.String")
            ugItemDetails.DisplayLayout.Bands(0).Columns("ResrvationId").Hidden = True

            ' The grid opens with one blank entry line. Clearing the dirty flag stops the build
            ' itself from counting as a user change.
            dtItems.Rows.Add(drBlank)
            Me.ugItemDetails.DataSource = dtItems
            blnKeyPress = False
        End If
    End Sub
    Private Sub frmmultipleresort_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        ' Asks only when blnKeyPress is set. Yes runs the OK handler and cancels the close if that
        ' handler stopped early. Cancel keeps the window open. No closes without saving.
        If blnKeyPress Then
            Dim intAnswer As System.Windows.Forms.DialogResult = FiesMessageBox.FiesMsgBox.Show("Do you want to save the changes ?", gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.cyYesNoCancel, FiesMessageBox.FiesMsgBox.CYIcon.cyQuestionIcon)
            If intAnswer = Windows.Forms.DialogResult.Yes Then
                ' cmdOK_Click_1 calls Me.Close itself, which re-enters this handler. By then
                ' blnKeyPress is False, so no second prompt appears.
                cmdOK_Click_1(Me.cmdOK, New System.EventArgs())
                If Not blnOk Then
                    eventArgs.Cancel = True
                End If
            End If
            If intAnswer = System.Windows.Forms.DialogResult.Cancel Then
                eventArgs.Cancel = True
            End If
        End If
    End Sub
    Public Sub mnuDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

    End Sub
    Public Sub mnuedit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

    End Sub

    Private Sub mskArrdate_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

    End Sub

    Private Sub mskArrdate_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

    End Sub


    Private Sub mskArrdate_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs)

        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

    End Sub
    Private Function duplicateData() As Boolean
        Dim duplicate As Boolean
        duplicate = False
        Return duplicate

    End Function
    Private Sub mskDepdate_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs)

        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = Keys.Enter And Shift = 0 Then

        End If
    End Sub
    Public Sub Previousreservation(ByRef intresId As Short)

    End Sub

    Private Sub cmdOK_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ' Cleared first, so every early exit below leaves blnOk False and FormClosing keeps the
        ' window open.
        blnOk = False
        If cboTo.SelectedIndex = -1 Then
            FiesMessageBox.FiesMsgBox.Show("Select Tour Operator", gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.cyOKOnly, FiesMessageBox.FiesMsgBox.CYIcon.cyWarningIcon)
            cboTo.Focus()
            Exit Sub
        End If
        If cboMarket.SelectedIndex = -1 Then
            FiesMessageBox.FiesMsgBox.Show("Select Market", gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.cyOKOnly, FiesMessageBox.FiesMsgBox.CYIcon.cyWarningIcon)
            cboMarket.Focus()
            Exit Sub
        End If

        Dim icntdetail As Integer
        ' Rows whose row fore colour is Fuchsia are passed over. Any other row with a resort
        ' chosen but no reservation id offers to jump back to it. Yes activates its resort cell in
        ' edit mode and stops, and No moves on to the next row.
        For icntdetail = 0 To ugItemDetails.Rows.Count - 1

            If ugItemDetails.Rows(icntdetail).Appearance.ForeColor = Color.Fuchsia Then

            ElseIf ugItemDetails.Rows(icntdetail).Cells(6).Text = "" And ugItemDetails.Rows(icntdetail).Cells(1).Text <> "" Then
                If FiesMessageBox.FiesMsgBox.Show(" Entered reservation is not saved , Do you want to select this Row ?", gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.cyYesNo, FiesMessageBox.FiesMsgBox.CYIcon.cyQuestionIcon) = Windows.Forms.DialogResult.Yes Then
                    ugItemDetails.Focus()
                    ugItemDetails.Rows(icntdetail).Selected = True
                    ugItemDetails.Rows(icntdetail).Cells(1).Activated = True
                    SendKeys.Send("{F2}")
                    Exit Sub
                End If
            End If
        Next

        ' Writes the pax flags, then logs the edit. Flags are set before Me.Close so the nested
        ' FormClosing sees a completed, clean save.
        PaxBit()
        objUserActivity.LogActivity(GintCompanyID, GintUserID, GintInterfaceID, CommonModule.ClsCommonDB.Activity.Editedrecord, Me, "None", "None")
        blnOk = True
        blnKeyPress = False
        Me.Close()
        If intsave = MsgBoxResult.No Then
            Me.Close()
            Exit Sub
        Else

        End If

    End Sub
    Private Sub ugItemDetails_AfterCellUpdate(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.CellEventArgs) Handles ugItemDetails.AfterCellUpdate
        ' Any committed cell value marks the form dirty.
        blnKeyPress = True
    End Sub
    Private Sub ugItemDetails_CellChange(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.CellEventArgs) Handles ugItemDetails.CellChange
        Dim intIndex2 As Integer
        Dim x, y, i, intCount, intCurRow As Integer
        lblMsg.Text = ""
        Dim bException As Boolean
        ' Runs only when the Resort Name cell is the one being edited.
        If ugItemDetails.ActiveCell.Column.Key = "Resort Name" Then
            If ugItemDetails.Rows(ugItemDetails.ActiveRow.Index).Cells(6).Text <> "" Then
                ugItemDetails.ActiveRow.Cells(1).Appearance.ForeColor = System.Drawing.Color.Fuchsia
            End If
            ' On every row after the first, picking a resort copies the previous row's departure
            ' date into this row's arrival date. For example, changing the resort on the second
            ' row sets its Arr Date to the first row's Dep Date.
            If ugItemDetails.ActiveRow.Index > 0 Then
                ugItemDetails.Rows(ugItemDetails.ActiveRow.Index).Cells(2).Value = ugItemDetails.Rows(ugItemDetails.ActiveRow.Index - 1).Cells(4).Value
            End If
            intIndex2 = ugItemDetails.ActiveRow.Index
            ' Saved rows show the resort text in fuchsia, and unsaved rows show it in black.
            If ugItemDetails.Rows(intIndex2).Cells(6).Text <> "" Then
                ugItemDetails.Rows(intIndex2).Cells(1).Appearance.ForeColor = System.Drawing.Color.Fuchsia
            Else
                ugItemDetails.Rows(intIndex2).Cells(1).Appearance.ForeColor = System.Drawing.Color.Black
            End If

            For i = 0 To ugItemDetails.Rows.Count - 1
                If ugItemDetails.Rows.Count = 1 Then
                    Exit For
                End If
                If i = intIndex2 Then
                Else
                    If ugItemDetails.Rows(i).Cells(1).Text = ugItemDetails.ActiveRow.Cells(1).Text Then
                    End If
                End If
            Next

        End If

        ' Serial numbers are rewritten on every cell change, so they always run 1..N in grid
        ' order.
        For i = 0 To ugItemDetails.Rows.Count - 1
            ugItemDetails.Rows(i).Cells(0).Value = i + 1
        Next i
    End Sub

    Private Sub ugItemDetails_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ugItemDetails.Click
    End Sub
    ''' <summary>
    ''' Checks the active row and both combos, then opens frmReservationDetails modally with that
    ''' stay's resort, dates, times, tour operator and market. The dialog either edits the saved
    ''' reservation or creates a new one.
    ''' </summary>
    Private Sub SelectALL()

        blsameresort = False
        Dim arrdate, depdate As Date
        Dim Introwindex As Integer
        ' The duplicate-resort scan runs only for unsaved rows and compares resort text with every
        ' other row. A single-row grid leaves blsameresort False.
        If ugItemDetails.Rows(ugItemDetails.ActiveRow.Index).Cells(6).Text = "" Then
            Dim indexsameresort As Integer

            indexsameresort = ugItemDetails.ActiveRow.Index
            For Introwindex = 0 To ugItemDetails.Rows.Count - 1
                If ugItemDetails.Rows.Count = 1 Then
                    Exit For
                End If
                If Introwindex = indexsameresort Then
                Else
                    If ugItemDetails.Rows(Introwindex).Cells(1).Text = ugItemDetails.ActiveRow.Cells(1).Text Then
                        blsameresort = True
                    End If
                End If
            Next
        End If

        ' The checks run in order and stop at the first failure: resort text, then resort id,
        ' arrival date, departure date, date order, market index, market text and tour operator.
        If ugItemDetails.Rows(ugItemDetails.ActiveRow.Index).Cells(1).Text = "" Then
            FiesMessageBox.FiesMsgBox.Show("Select Resort", gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.cyOKOnly, FiesMessageBox.FiesMsgBox.CYIcon.cyWarningIcon)
            Exit Sub
        ElseIf Val(ugItemDetails.Rows(ugItemDetails.ActiveRow.Index).Cells(1).Value.ToString) = 0 Then
            FiesMessageBox.FiesMsgBox.Show("Select Resort", gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.cyOKOnly, FiesMessageBox.FiesMsgBox.CYIcon.cyWarningIcon)
            Exit Sub

        ElseIf CDate(ugItemDetails.Rows(ugItemDetails.ActiveRow.Index).Cells(2).Value) = #12:00:00 AM# Then
            FiesMessageBox.FiesMsgBox.Show("Enter arrival date", gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.cyOKOnly, FiesMessageBox.FiesMsgBox.CYIcon.cyWarningIcon)
            Exit Sub
        ElseIf CDate(ugItemDetails.Rows(ugItemDetails.ActiveRow.Index).Cells(4).Value) = #12:00:00 AM# Then
            FiesMessageBox.FiesMsgBox.Show("Enter departure date", gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.cyOKOnly, FiesMessageBox.FiesMsgBox.CYIcon.cyWarningIcon)
            Exit Sub
        ElseIf CDate(ugItemDetails.Rows(ugItemDetails.ActiveRow.Index).Cells(4).Value) < CDate(ugItemDetails.Rows(ugItemDetails.ActiveRow.Index).Cells(2).Value) Then
            FiesMessageBox.FiesMsgBox.Show("Departure date should be greater than arrivaldate", gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.cyOKOnly, FiesMessageBox.FiesMsgBox.CYIcon.cyWarningIcon)
            Exit Sub
        ElseIf cboMarket.SelectedIndex < 0 Then
            FiesMessageBox.FiesMsgBox.Show("Select market", gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.cyOKOnly, FiesMessageBox.FiesMsgBox.CYIcon.cyWarningIcon)
            cboMarket.Focus()
            Exit Sub
        ElseIf (cboMarket.Text = "") Then
            FiesMessageBox.FiesMsgBox.Show("Select market", gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.cyOKOnly, FiesMessageBox.FiesMsgBox.CYIcon.cyWarningIcon)
            If cboMarket.Enabled Then
                cboMarket.Focus()
            End If
            Exit Sub
        ElseIf cboTo.SelectedIndex = -1 Then
            FiesMessageBox.FiesMsgBox.Show("Select Tour Operator", gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.cyOKOnly, FiesMessageBox.FiesMsgBox.CYIcon.cyWarningIcon)
            cboTo.Focus()
            Exit Sub
        End If
        If ugItemDetails.Rows.Count = 0 Then
            Exit Sub
        End If
        Dim Resortid, ToiD As Integer
        ' Only one details dialog exists at a time. A previous instance that is still alive is
        ' disposed before a new one is created.
        If Not IsNothing(objfrmReservationDetails1) Then
            If Not objfrmReservationDetails1.IsDisposed Then
                objfrmReservationDetails1.Dispose()
            End If
        End If
        objfrmReservationDetails1 = New frmReservationDetails
        objfrmReservationDetails1.blnverify = False
        ' A saved row opens in edit mode ("E") with its reservation id. An unsaved row opens as
        ' new ("N") with the resort name.
        If ugItemDetails.Rows(ugItemDetails.ActiveRow.Index).Cells(6).Text <> "" Then
            objfrmReservationDetails1.strAction = "E"
            objfrmReservationDetails1.jrid = Val(ugItemDetails.Rows(ugItemDetails.ActiveRow.Index).Cells(6).Value.ToString)
            If ChkSamePax.Checked = True Then
                objfrmReservationDetails1.intMultiResortIndex = ugItemDetails.ActiveRow.Index
            Else
                objfrmReservationDetails1.intMultiResortIndex = 0

            End If
        Else
            objfrmReservationDetails1.strAction = "N"
            ' A new stay on any row after the first is refused until the first row has a
            ' reservation id.
            If ugItemDetails.ActiveRow.Index > 0 Then
                If ugItemDetails.Rows(0).Cells(6).Text = "" Then
                    FiesMessageBox.FiesMsgBox.Show("Enter the details for reservation 1", gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.cyOKOnly, FiesMessageBox.FiesMsgBox.CYIcon.cyWarningIcon)
                    Exit Sub

                End If

            End If
            objfrmReservationDetails1.ResortNmame = ugItemDetails.Rows(ugItemDetails.ActiveRow.Index).Cells(1).Text
            ' With same pax checked, the dialog gets the row index. Otherwise it gets 0.
            If ChkSamePax.Checked = True Then
                objfrmReservationDetails1.intMultiResortIndex = ugItemDetails.ActiveRow.Index
            Else
                objfrmReservationDetails1.intMultiResortIndex = 0

            End If
        End If
        ToiD = cboTo.SelectedValue
        Resortid = ugItemDetails.Rows(ugItemDetails.ActiveRow.Index).Cells(1).Value
        Dim strResortname As String = ugItemDetails.Rows(ugItemDetails.ActiveRow.Index).Cells(1).Text
        arrdate = ugItemDetails.Rows(ugItemDetails.ActiveRow.Index).Cells(2).Text
        Dim ArrTime As Date
        ' A blank or mask-only time becomes 00:00. Otherwise only the minutes are range-checked:
        ' "14:75" gives 75 > 59, so the time is rejected and the cell is reopened for editing.
        If ugItemDetails.Rows(ugItemDetails.ActiveRow.Index).Cells(3).Text.ToString = "__:__" Or ugItemDetails.Rows(ugItemDetails.ActiveRow.Index).Cells(3).Text.ToString = "" Then
            ArrTime = "00:00"
        Else
            If Val(ugItemDetails.Rows(ugItemDetails.ActiveRow.Index).Cells(3).Text.Substring(3, 2)) > 59 Then
                FiesMessageBox.FiesMsgBox.Show("Enter a valid Arrival Time", gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.cyOKOnly, FiesMessageBox.FiesMsgBox.CYIcon.cyWarningIcon)
                ugItemDetails.Rows(ugItemDetails.ActiveRow.Index).Cells(3).Activated = True
                SendKeys.Send("{F2}")
                Exit Sub
            End If
            ArrTime = ugItemDetails.Rows(ugItemDetails.ActiveRow.Index).Cells(3).Text.ToString
        End If

        Dim DepTime As Date
        If ugItemDetails.Rows(ugItemDetails.ActiveRow.Index).Cells(5).Text.ToString = "__:__" Or ugItemDetails.Rows(ugItemDetails.ActiveRow.Index).Cells(5).Text.ToString = "" Then
            DepTime = "00:00"
        Else
            If Val(ugItemDetails.Rows(ugItemDetails.ActiveRow.Index).Cells(5).Text.Substring(3, 2)) > 59 Then
                FiesMessageBox.FiesMsgBox.Show("Enter a valid Departure Time", gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.cyOKOnly, FiesMessageBox.FiesMsgBox.CYIcon.cyWarningIcon)
                ugItemDetails.Rows(ugItemDetails.ActiveRow.Index).Cells(5).Activated = True
                SendKeys.Send("{F2}")
                Exit Sub
            End If
            DepTime = ugItemDetails.Rows(ugItemDetails.ActiveRow.Index).Cells(5).Text.ToString
        End If
        depdate = ugItemDetails.Rows(ugItemDetails.ActiveRow.Index).Cells(4).Text
        ' The dialog's fill runs before the multi-resort values below are assigned.
        objfrmReservationDetails1.fill()
        ' Compares the dates again, this time parsed from the cell text rather than the cell
        ' values. On failure, F4 opens the departure date drop-down.
        If depdate < arrdate Then
            FiesMessageBox.FiesMsgBox.Show("Departure Date should be larger than the Arrival Date", gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.cyOKOnly, FiesMessageBox.FiesMsgBox.CYIcon.cyWarningIcon)
            ugItemDetails.ActiveRow.Cells("Dep date").Activated = True
            SendKeys.Send("{F4}")
            Exit Sub
        End If
        ' Hands the stay to the dialog. Times are passed as "HH:mm" strings, and the market goes
        ' in both as the raw selected value and as a Short.
        objfrmReservationDetails1.Multi = True
        objfrmReservationDetails1.RID = Resortid
        objfrmReservationDetails1.RIName = strResortname
        objfrmReservationDetails1.MarrDate = arrdate
        objfrmReservationDetails1.MDepDate = depdate
        objfrmReservationDetails1.MArrTime = Format(ArrTime, "HH:mm")
        objfrmReservationDetails1.MdepTime = Format(DepTime, "HH:mm")
        objfrmReservationDetails1.ToId = ToiD
        objfrmReservationDetails1.mutiIndex = ugItemDetails.ActiveRow.Index
        objfrmReservationDetails1.multiMarketID = cboMarket.SelectedValue
        objfrmReservationDetails1.IntMarket = CShort(cboMarket.SelectedValue)
        If objfrmReservationDetails1.cmbResortName.Left = 574 Then
        End If
        If objfrmReservationDetails1._lblHand_1.Left = 497 Then
        End If
        ' The client handling checkbox maps onto the dialog's combo as value 1 or 0.
        If chkClientHandling.Checked Then
            objfrmReservationDetails1.cboClienthandling.SelectedValue = 1
        Else
            objfrmReservationDetails1.cboClienthandling.SelectedValue = 0
        End If
        objfrmReservationDetails1.ShowDialog()
    End Sub
    ''' <summary>
    ''' Returns True only after every row for the reservation is deleted and committed. Invoiced or
    ''' billed reservations are refused with a message and return False.
    ''' </summary>
    Private Function Deletereservationdetiails(ByVal intReservationid As Integer) As Boolean
        Dim ReturnState As Boolean
        Try
            Dim InvoiceChk, BillChk, Blnstate As Boolean
            Blnstate = False
            ReturnState = False
            Dim dtrsReservation As Data.SqlClient.SqlDataReader
            dtrsReservation = objclscommres1.fnReturnRecordset("Select InvoiceChk,BillChk from ReservationHeader  where companyid=" & GintCompanyID & " and Reservationid=" & intReservationid)
            InvoiceChk = dtrsReservation.Item("InvoiceChk")
            BillChk = dtrsReservation.Item("BillChk")
            If InvoiceChk = True Then
                FiesMessageBox.FiesMsgBox.Show("Cannot Delete invoiced Reservation ", gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.cyOKOnly, FiesMessageBox.FiesMsgBox.CYIcon.cyWarningIcon)
                ReturnState = Blnstate
            ElseIf BillChk = True Then
                FiesMessageBox.FiesMsgBox.Show("Cannot Delete Billed Reservation ", gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.cyOKOnly, FiesMessageBox.FiesMsgBox.CYIcon.cyWarningIcon)
                ReturnState = Blnstate
            Else

                ' Closes and reopens the shared connection, so the transaction starts on a fresh
                ' open.
                Res = objclscommRes.ConString
                If Not Res.State = ConnectionState.Open Then
                Else
                    Res.Close()
                End If
                Res.Open()

                Restrans = Res.BeginTransaction

                ' The related tables are cleared inside one transaction, and the ReservationHeader
                ' row goes last. A failure in any step rolls back all of them.
                objclscommRes.TransactionfnDeleteSelectedRecord("reservationaccomodationrates", Restrans, Res, "CompanyId=" & GintCompanyID & " and ReservationId=" & intReservationid)
                objclscommRes.TransactionfnDeleteSelectedRecord("reservationaccomodationbillrates", Restrans, Res, "CompanyId=" & GintCompanyID & " and ReservationId=" & intReservationid)
                objclscommRes.TransactionfnDeleteSelectedRecord("reservationtransferrates", Restrans, Res, "CompanyId=" & GintCompanyID & " and ReservationId=" & intReservationid)
                objclscommRes.TransactionfnDeleteSelectedRecord("reservationsupdetails", Restrans, Res, "CompanyId=" & GintCompanyID & " and ReservationId=" & intReservationid)
                objclscommRes.TransactionfnDeleteSelectedRecord("ReservationFacDetails", Restrans, Res, "CompanyId=" & GintCompanyID & " and ReservationId=" & intReservationid)
                objclscommRes.TransactionfnDeleteSelectedRecord("ReservationSupDetails", Restrans, Res, "CompanyId=" & GintCompanyID & " and ReservationId=" & intReservationid)
                objclscommRes.TransactionfnDeleteSelectedRecord("ReservationPaxDetails", Restrans, Res, "CompanyId=" & GintCompanyID & " and ReservationId=" & intReservationid)
                objclscommRes.TransactionfnDeleteSelectedRecord("ReservationTicketHandling", Restrans, Res, "CompanyId=" & GintCompanyID & " and ReservationId=" & intReservationid)
                objclscommRes.TransactionfnDeleteSelectedRecord("ReservationAccomodationDetails", Restrans, Res, "CompanyId=" & GintCompanyID & " and ReservationId=" & intReservationid)
                objclscommRes.TransactionfnDeleteSelectedRecord("vouchers", Restrans, Res, "CompanyId=" & GintCompanyID & " and ReservationId=" & intReservationid)
                objclscommRes.TransactionfnDeleteSelectedRecord("REservationHeader", Restrans, Res, "CompanyId=" & GintCompanyID & " and ReservationId=" & intReservationid)


                Restrans.Commit()
                Blnstate = True
                ReturnState = Blnstate
            End If
        Catch ex As Exception
            FiesMessageBox.FiesMsgBox.Show(ex.Message)
            ' Once Commit or Rollback has run, the transaction's Connection is Nothing, so the
            ' rollback is skipped for failures that come after the commit.
            If Restrans IsNot Nothing AndAlso Restrans.Connection IsNot Nothing Then Restrans.Rollback()
        End Try
        Return ReturnState
    End Function
    Private Sub ugItemDetails_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ugItemDetails.KeyDown
        Try
            ' F3 needs a selected row or an activated cell anywhere in the grid. Otherwise it
            ' selects the first row and opens its resort cell for editing.
            If e.KeyCode = Keys.F3 Then
                If ugItemDetails.Rows.Count > 0 Then
                    Dim blnVerify As Boolean = False
                    Dim I, J As Integer
                    For I = 0 To ugItemDetails.Rows.Count - 1
                        If ugItemDetails.Rows(I).Selected = True Then
                            blnVerify = True
                        End If
                        For J = 0 To ugItemDetails.DisplayLayout.Bands(0).Columns.Count - 1
                            If ugItemDetails.Rows(I).Cells(J).Activated = True Then
                                blnVerify = True
                            End If
                        Next
                    Next
                    If blnVerify = True Then
                        ' Moving focus to the market combo first means it loses focus later, which
                        ' sets Marketflag. The next return to the grid then reopens a resort
                        ' drop-down.
                        cboMarket.Focus()
                        SelectALL()
                    Else
                        FiesMessageBox.FiesMsgBox.Show("Select any row to proceed", gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.cyOKOnly, FiesMessageBox.FiesMsgBox.CYIcon.cyWarningIcon)
                        ugItemDetails.Rows(0).Selected = True
                        ugItemDetails.Rows(0).Cells(1).Activated = True
                        SendKeys.Send("{F2}")
                    End If
                End If
            End If
            ' Delete needs more than one row and edit right "Y", then two confirmations. Unsaved
            ' rows leave the grid only. Saved rows are deleted from the database first and leave
            ' the grid only if that succeeds.
            If e.KeyCode = Keys.Delete Then
                If ugItemDetails.Rows.Count > 1 Then
                    If objfrmreservationgrid.strEditRight = "Y" And objfrmreservationgrid.strEditRight <> "" Then
                        If FiesMessageBox.FiesMsgBox.Show("Do you want to Delete this Row ?", gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.cyYesNo, FiesMessageBox.FiesMsgBox.CYIcon.cyQuestionIcon) = Windows.Forms.DialogResult.Yes Then
                            If FiesMessageBox.FiesMsgBox.Show("This action will remove this reservation details from the system.Do you want to proceed ?", gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.cyYesNo, FiesMessageBox.FiesMsgBox.CYIcon.cyQuestionIcon) = Windows.Forms.DialogResult.Yes Then
                                If ugItemDetails.Rows(ugItemDetails.ActiveRow.Index).Cells(6).Text = "" Then
                                    ugItemDetails.ActiveRow.Delete(False)

                                    Dim i As Integer
                                    For i = 0 To ugItemDetails.Rows.Count - 1
                                        ugItemDetails.Rows(i).Cells(0).Value = i + 1
                                    Next
                                Else
                                    If Deletereservationdetiails(Val(ugItemDetails.Rows(ugItemDetails.ActiveRow.Index).Cells(6).Text)) = True Then
                                        ugItemDetails.Rows(ugItemDetails.ActiveRow.Index).Appearance.ForeColor = System.Drawing.Color.Black
                                        ugItemDetails.ActiveRow.Delete(False)
                                        Dim i As Integer
                                        For i = 0 To ugItemDetails.Rows.Count - 1
                                            ugItemDetails.Rows(i).Cells(0).Value = i + 1
                                        Next
                                    End If
                                    ugItemDetails.Refresh()

                                    If ugItemDetails.Rows.Count = 1 Then
                                        MnuDelete.Enabled = False
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
                ' The reservation grid form is reloaded on every Delete key press, whatever the
                ' answers were.
                objfrmreservationgrid.frm_Load()
            End If

            ' Enter on Dep Time re-enables the delete menu once the grid has more than one row.
            If ugItemDetails.ActiveCell.Column.Key = "Dep Time" Then
                If e.KeyCode = Keys.Enter Then
                    If ugItemDetails.Rows.Count > 1 Then
                        MnuDelete.Enabled = True
                    End If
                End If
            End If
        Catch exp As Exception
            FiesMessageBox.FiesMsgBox.Show(exp.Message, gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.cyOKOnly, FiesMessageBox.FiesMsgBox.CYIcon.cyWarningIcon)
        End Try
    End Sub
    Private Sub ugItemDetails_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ugItemDetails.KeyPress
        Try
            ' Every key press rewrites the active row's serial number as index plus one.
            ugItemDetails.ActiveRow.Cells("Sl. No").Value = ugItemDetails.ActiveRow.Index + 1
            If ugItemDetails.ActiveCell.Column.Key = "Arr Time" Then
                ' The time cells accept only digits, a colon and backspace. Other keys are
                ' swallowed.
                If Not IsNumeric(e.KeyChar) And e.KeyChar <> ":" And e.KeyChar <> ControlChars.Back Then
                    e.Handled = True
                End If
            End If
            If ugItemDetails.ActiveCell.Column.Key = "Dep Time" Then
                If Not IsNumeric(e.KeyChar) And e.KeyChar <> ":" And e.KeyChar <> ControlChars.Back Then
                    e.Handled = True
                End If

            End If
            ' Enter moves along the row: Resort, Arr Date, Arr Time, Dep Date, Dep Time, then the
            ' next row's resort. Each step selects the target cell and drops it down.
            If e.KeyChar = ControlChars.Cr Then

                ' On the last row, Enter on Dep Time adds a new row only when a resort has been
                ' chosen. Otherwise it reopens the resort drop-down.
                If ugItemDetails.ActiveRow Is ugItemDetails.Rows(ugItemDetails.Rows.Count - 1) Then
                    If ugItemDetails.ActiveCell.Column.Key = "Dep Time" Then
                        If ugItemDetails.ActiveRow.Cells("Resort Name").Value = "" Then
                            FiesMessageBox.FiesMsgBox.Show("Select Resort ", gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.cyOKOnly, FiesMessageBox.FiesMsgBox.CYIcon.cyWarningIcon)
                            ugItemDetails.ActiveRow.Cells("Resort Name").Selected = True
                            ugItemDetails.ActiveRow.Cells("Resort Name").DroppedDown = True
                            Exit Sub
                        End If
                        ' AddNew makes the new row active, so the resort drop-down opens on it.
                        ugItemDetails.DisplayLayout.Bands(0).AddNew()
                        ugItemDetails.ActiveRow.Cells("Resort Name").Selected = True
                        ugItemDetails.ActiveRow.Cells("Resort Name").DroppedDown = True
                        Exit Sub
                    End If
                Else
                    If ugItemDetails.ActiveCell.Column.Key = "Dep Time" Then
                        ugItemDetails.Rows(ugItemDetails.ActiveRow.Index + 1).Cells("Resort Name").Selected = True
                        ugItemDetails.Rows(ugItemDetails.ActiveRow.Index + 1).Cells("Resort Name").DroppedDown = True
                        Exit Sub
                    End If
                End If

                If ugItemDetails.ActiveCell.Column.Key = "Resort Name" Then
                    'Goto Arr date
                    If ugItemDetails.ActiveRow.Index = 0 Then
                        ugItemDetails.ActiveRow.Cells("Arr Date").Selected = True
                        ugItemDetails.ActiveRow.Cells("Arr Date").DroppedDown = True
                        ' The first row's arrival defaults to the product date when it is still
                        ' the blank mask. Later rows always take the previous row's departure
                        ' date.
                        If Trim(ugItemDetails.Rows(ugItemDetails.ActiveRow.Index).Cells("Arr Date").Text) = "__/__/____" Then
                            ugItemDetails.Rows(ugItemDetails.ActiveRow.Index).Cells("Arr Date").Value = dtmProductDateR
                        End If
                        Exit Sub
                    Else
                        ugItemDetails.ActiveRow.Cells("Arr Date").Selected = True
                        ugItemDetails.ActiveRow.Cells("Arr Date").DroppedDown = True
                        ugItemDetails.Rows(ugItemDetails.ActiveRow.Index).Cells("Arr Date").Value = ugItemDetails.Rows(ugItemDetails.ActiveRow.Index - 1).Cells("Dep Date").Value
                        Exit Sub
                    End If
                End If
                If ugItemDetails.ActiveCell.Column.Key = "Arr Date" Then
                    ugItemDetails.ActiveRow.Cells("Arr Time").Selected = True
                    ugItemDetails.ActiveRow.Cells("Arr Time").DroppedDown = True
                    Exit Sub
                End If
                If ugItemDetails.ActiveCell.Column.Key = "Arr Time" Then
                    ' An empty departure defaults to the arrival plus one day, so an arrival on
                    ' day N gives a departure on day N+1. With no arrival either, it takes the
                    ' product date.
                    If ugItemDetails.Rows(ugItemDetails.ActiveRow.Index).Cells("Dep Date").Value = Nothing Then
                        If ugItemDetails.Rows(ugItemDetails.ActiveRow.Index).Cells("Arr Date").Value <> Nothing Then
                            ugItemDetails.Rows(ugItemDetails.ActiveRow.Index).Cells("Dep Date").Value = CDate(ugItemDetails.Rows(ugItemDetails.ActiveRow.Index).Cells("Arr Date").Value).AddDays(1)
                        Else
                            ugItemDetails.Rows(ugItemDetails.ActiveRow.Index).Cells("Dep Date").Value = dtmProductDateR
                        End If
                    End If
                    ugItemDetails.ActiveRow.Cells("Dep Date").Selected = True
                    ugItemDetails.ActiveRow.Cells("Dep Date").DroppedDown = True
                    Exit Sub
                End If
                If ugItemDetails.ActiveCell.Column.Key = "Dep Date" Then
                    ugItemDetails.ActiveRow.Cells("Dep Time").Selected = True
                    ugItemDetails.ActiveRow.Cells("Dep Time").DroppedDown = True
                    Exit Sub
                End If
            End If

        Catch exp As Exception
            FiesMessageBox.FiesMsgBox.Show(exp.Message, gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.cyOKOnly, FiesMessageBox.FiesMsgBox.CYIcon.cyWarningIcon)
        End Try
    End Sub
    Private Sub cboTo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTo.GotFocus
        Me.statusbar.Panels(0).Text = " Enter Tour Operator"
    End Sub
    Private Sub cboTo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboTo.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter with no text keeps focus on the combo. Otherwise it tabs on.
            If cboTo.Text = "" Then
                cboTo.Focus()
            Else
                SendKeys.Send("{Tab}")
            End If
        End If
    End Sub
    Private Sub ComboBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboTo.KeyPress
    End Sub
    Private Sub cboMarket_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMarket.GotFocus
        Me.statusbar.Panels(0).Text = " Enter Market"
    End Sub
    Private Sub cboMarket_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboMarket.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                e.SuppressKeyPress = True ' Enter's key press would drop the pick in the list under Mono.
                ' With no market, focus stays here. With a market, the resort column is opened for
                ' editing and the first row's resort drop-down is shown.
                If cboMarket.Text = "" Then
                    cboMarket.Focus()
                Else
                    ugItemDetails.DisplayLayout.Bands(0).Columns(1).CellActivation = Infragistics.Win.UltraWinGrid.Activation.AllowEdit
                    ugItemDetails.Focus()
                    ugItemDetails.Rows(0).Cells(1).Activated = True
                    ugItemDetails.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.AboveCell, False, False)
                    ugItemDetails.ActiveRow.Cells("Resort Name").DroppedDown = True
                    Exit Sub
                End If
            End If
        Catch exp As Exception
            FiesMessageBox.FiesMsgBox.Show(exp.Message, gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.cyOKOnly, FiesMessageBox.FiesMsgBox.CYIcon.cyWarningIcon)
        End Try
    End Sub
    Private Sub cboMarket_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboMarket.KeyPress
    End Sub
    Private Sub cboMarket_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboMarket.KeyUp
    End Sub
    Private Sub cboMarket_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMarket.Leave
        statusbar.Panels(0).Text = ""
    End Sub
    Private Sub cboMarket_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMarket.LostFocus
        ' Lets the next grid GotFocus open the resort drop-down once.
        Marketflag = True
    End Sub
    Private Sub ugItemDetails_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles ugItemDetails.InitializeLayout
    End Sub
    Private Sub ugItemDetails_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ugItemDetails.LostFocus
    End Sub
    Private Sub ugItemDetails_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ugItemDetails.GotFocus
        Try
            statusbar.Panels(0).Text = "Enter Reservation Details"
            ' Runs only after the market combo has lost focus. Any exception, such as one raised
            ' when there is no active row, is ignored.
            If Marketflag Then
                ugItemDetails.DisplayLayout.Bands(0).Columns(1).CellActivation = Infragistics.Win.UltraWinGrid.Activation.AllowEdit
                ugItemDetails.ActiveRow.Cells("Resort Name").Selected = True
                ugItemDetails.PerformAction(Infragistics.Win.UltraWinGrid.UltraGridAction.AboveCell, False, False)
                ugItemDetails.ActiveRow.Cells("Resort Name").DroppedDown = True
                Marketflag = False
            End If

        Catch exp As Exception
        End Try
    End Sub
    Private Sub ugItemDetails_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ugItemDetails.Leave
    End Sub
    Private Sub ugItemDetails_DoubleClickCell(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickCellEventArgs) Handles ugItemDetails.DoubleClickCell
        ' Double-clicking any cell opens the details dialog for that row.
        SelectALL()
    End Sub
    Private Sub ugItemDetails_Error(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.ErrorEventArgs) Handles ugItemDetails.Error
        ' For bad input in a date or time cell, shows a field-specific message, reactivates the
        ' cell and cancels the event, so the grid's own error message is not shown. Errors in
        ' other columns fall through to the grid.
        If ugItemDetails.ActiveRow.Cells("Arr Date").IsActiveCell = True Then
            FiesMessageBox.FiesMsgBox.Show("Enter a valid Arrival Date", gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.cyOKOnly, FiesMessageBox.FiesMsgBox.CYIcon.cyWarningIcon)
            ugItemDetails.ActiveRow.Cells("Arr Date").Activated = True
            e.Cancel = True
        ElseIf ugItemDetails.ActiveRow.Cells("Arr Time").IsActiveCell = True Then
            FiesMessageBox.FiesMsgBox.Show("Enter a valid Arrival Time", gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.cyOKOnly, FiesMessageBox.FiesMsgBox.CYIcon.cyWarningIcon)
            ugItemDetails.ActiveRow.Cells("Arr Time").Activated = True
            e.Cancel = True
        ElseIf ugItemDetails.ActiveRow.Cells("Dep Date").IsActiveCell = True Then
            FiesMessageBox.FiesMsgBox.Show("Enter a valid Departure Date", gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.cyOKOnly, FiesMessageBox.FiesMsgBox.CYIcon.cyWarningIcon)
            ugItemDetails.ActiveRow.Cells("Dep Date").Activated = True
            e.Cancel = True
        ElseIf ugItemDetails.ActiveRow.Cells("Dep Time").IsActiveCell = True Then
            FiesMessageBox.FiesMsgBox.Show("Enter a valid Departure Time", gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.cyOKOnly, FiesMessageBox.FiesMsgBox.CYIcon.cyWarningIcon)
            ugItemDetails.ActiveRow.Cells("Dep Time").Activated = True
            e.Cancel = True
        End If
    End Sub
    Private Sub checkKeyPress(ByVal sender As Object, ByVal e As System.EventArgs) Handles ugItemDetails.TextChanged, cboTo.SelectedIndexChanged
        ' Grid text changes and tour operator selection changes both mark the form dirty.
        blnKeyPress = True
    End Sub
    Private Sub cboMarket_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMarket.SelectedIndexChanged
        Dim intcnt As Integer
        blnKeyPress = True
        ' Before Activated has run, only the dirty flag is set and nothing is re-rated.
        If loadflag = True Then
        Else
            Exit Sub
        End If
        Dim Dtrresult As SqlClient.SqlDataReader
        Dim Resid, Result, intSpecialratevalue As Integer
        Dim strSql As String
        ' Reads the company's SpecialRateOnly setting once and passes it to every re-rating call.
        Dtrresult = objclscommRes.fnReturnRecordset("select SpecialRateOnly  from Settings  where companyid=" & GintCompanyID)
        intSpecialratevalue = Dtrresult.GetValue(0)
        Res = objclscommRes.ConString
        If Not Res.State = ConnectionState.Open Then
        Else
            Res.Close()
        End If
        Res.Open()
        ' Rows with no reservation id, or whose id reads as 0, are skipped. For ids 501, empty and
        ' 503, only 501 and 503 are re-rated.
        For intcnt = 0 To ugItemDetails.Rows.Count - 1
            If Not Trim(ugItemDetails.Rows(intcnt).Cells(6).Text.ToString) = "" Then
                Resid = Val(ugItemDetails.Rows(intcnt).Cells(6).Value.ToString)
            Else
                Continue For
            End If
            If Resid = 0 Then
                Continue For
            End If
            ' Each stay gets its own transaction. A failure rolls back only that stay's rates and
            ' market change, and the loop moves on. Stays committed earlier keep the new market,
            ' so a booking can end up split across markets. The exception is shown in a
            ' message.
            Try
                Restrans = Res.BeginTransaction
                ' The stored procedure rebuilds the stay's rates for the new market. The header's
                ' marketid is then updated in the same transaction.
                strSql = "spReservationRates " & GintCompanyID & " , " & Resid & " ," & Val(cboMarket.SelectedValue) & "," & Val(intSpecialratevalue) & ", 'R'"
                objclscommRes.TransactionfnInsertRecord(strSql, Restrans, Res)
                strSql = "update  REservationHeader set marketid=" & Val(cboMarket.SelectedValue) & "  where reservationid= " & Resid & "  and companyid= " & GintCompanyID
                objclscommRes.TransactionfnUpdateSelectedRecord(strSql, Restrans, Res)
                Restrans.Commit()
            Catch exp As Exception
                FiesMessageBox.FiesMsgBox.Show(exp.Message, gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.cyOKOnly, FiesMessageBox.FiesMsgBox.CYIcon.cyWarningIcon)
                Restrans.Rollback()
            End Try
        Next
    End Sub
    Private Sub cboMarket_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMarket.SelectedValueChanged
    End Sub
    ''' <summary>
    ''' There is no rights check here. Load disables this item when the user lacks edit or delete
    ''' rights, and removals disable it when only one row is left. PaxBit and the grid reload run
    ''' whatever the answers are, and exceptions are shown in a message.
    ''' </summary>
    Private Sub MnuDelete_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuDelete.Click
        Try
            If ugItemDetails.Rows.Count > 0 Then
                If FiesMessageBox.FiesMsgBox.Show("Do you want to Delete this Row ?", gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.cyYesNo, FiesMessageBox.FiesMsgBox.CYIcon.cyQuestionIcon) = Windows.Forms.DialogResult.Yes Then
                    If FiesMessageBox.FiesMsgBox.Show("This action will remove this reservation details from the system.Do you want to proceed ?", gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.cyYesNo, FiesMessageBox.FiesMsgBox.CYIcon.cyQuestionIcon) = Windows.Forms.DialogResult.Yes Then

                        Dim i As Integer
                        ' An unsaved row is just removed from the grid. A saved row is removed
                        ' only after Deletereservationdetiails returns True. The serial numbers
                        ' are then rewritten.
                        If ugItemDetails.Rows(ugItemDetails.ActiveRow.Index).Cells(6).Text = "" Then
                            ugItemDetails.ActiveRow.Delete(False)
                            For i = 0 To ugItemDetails.Rows.Count - 1
                                ugItemDetails.Rows(i).Cells(0).Value = i + 1
                            Next
                        Else
                            If Deletereservationdetiails(Val(ugItemDetails.Rows(ugItemDetails.ActiveRow.Index).Cells(6).Text)) = True Then
                                ugItemDetails.Rows(ugItemDetails.ActiveRow.Index).Appearance.ForeColor = System.Drawing.Color.Black
                                ugItemDetails.ActiveRow.Delete(False)
                                For i = 0 To ugItemDetails.Rows.Count - 1
                                    ugItemDetails.Rows(i).Cells(0).Value = i + 1
                                Next
                            End If
                        End If
                    End If
                End If
                ugItemDetails.Refresh()
            End If
            ' With one row left, the delete menu is disabled, since at least one stay must remain.
            If ugItemDetails.Rows.Count = 1 Then
                MnuDelete.Enabled = False
            End If
            PaxBit()
            objfrmreservationgrid.frm_Load()
        Catch exp As Exception
            FiesMessageBox.FiesMsgBox.Show(exp.Message, gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.cyOKOnly, FiesMessageBox.FiesMsgBox.CYIcon.cyWarningIcon)
        End Try
    End Sub
    Private Sub MnuAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuAdd.Click
        ' The new row's id cell is set to an empty string, so every check on Cells(6).Text treats
        ' it as unsaved.
        ugItemDetails.DisplayLayout.Bands(0).AddNew()
        ugItemDetails.Rows(ugItemDetails.Rows.Count - 1).Cells(6).Value = ""
    End Sub
    Private Sub MnuEdit_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuEdit.Click
        ' Same selection check and follow-up as F3 in the grid's KeyDown.
        If ugItemDetails.Rows.Count > 0 Then
            Dim blnVerify As Boolean = False
            Dim I, J As Integer
            For I = 0 To ugItemDetails.Rows.Count - 1
                If ugItemDetails.Rows(I).Selected = True Then
                    blnVerify = True
                End If
                For J = 0 To ugItemDetails.DisplayLayout.Bands(0).Columns.Count - 1
                    If ugItemDetails.Rows(I).Cells(J).Activated = True Then
                        blnVerify = True
                    End If
                Next
            Next
            If blnVerify = True Then
                cboMarket.Focus()
                SelectALL()
            Else
                FiesMessageBox.FiesMsgBox.Show("Select any row to proceed", gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.cyOKOnly, FiesMessageBox.FiesMsgBox.CYIcon.cyWarningIcon)
                ugItemDetails.Rows(0).Selected = True
                ugItemDetails.Rows(0).Cells(1).Activated = True
                SendKeys.Send("{F2}")
            End If
        End If
    End Sub
    Private Sub cboTo_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTo.SelectedValueChanged
    End Sub

    Private Sub cboTo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTo.TextChanged


        ' The stop-sales check reads edit_Flag through objfrmmultipleresort, and runs for any
        ' selection after the first item.
        If objfrmmultipleresort.edit_Flag <> 1 Then

            If cboTo.SelectedIndex > 0 Then
                Dim Dtr As SqlClient.SqlDataReader
                Dtr = objclscommRes.fnReturnRecordset("select  isnull(StopSales,0) as stopsales from   TourOperator  where companyid=" & GintCompanyID & " and TOID=" & Val(cboTo.SelectedValue))
                ' A nonzero StopSales shows the notice and clears the selection. That re-enters
                ' this handler with index -1, which skips the query.
                If Dtr.GetValue(0) Then
                    FiesMessageBox.FiesMsgBox.Show("SALES HAS BEEN STOPPED FOR THIS TOUR OPERATOR." & vbCrLf & "Please contact the management for more details", gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.cyOKOnly, FiesMessageBox.FiesMsgBox.CYIcon.cyInfoIcon)
                    cboTo.SelectedIndex = -1
                    cboTo.Text = Nothing
                    cboTo.Focus()
                    Exit Sub
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Writes ReservationHeader.PaxBit for the stays. Load's pax totals read the header whose
    ''' PaxBit is 0.
    ''' </summary>
    Private Sub PaxBit()
        ' Unchecked: every header sharing the ResevationPrexix number gets PaxBit=1.
        If ChkSamePax.Checked = False Then

            objclscommRes.fnUpdateSelectedRecord("Update ReservationHeader set PaxBit=1  where companyid=" & GintCompanyID & " and Reservationno='" & Replace(Convert.ToString(ResevationPrexix), "'", "''") & "'")
        Else
            ' Checked: the first row gets PaxBit=1 and the later rows 0, stopping at the first row
            ' without an id. For ids 501, 502 and an empty row, 501 gets 1, 502 gets 0, and the
            ' loop ends at the third row.
            Dim i As Integer
            For i = 0 To ugItemDetails.Rows.Count - 1
                If ugItemDetails.Rows(i).Cells(6).Value = Nothing Then
                    Exit Sub
                End If

                If i = 0 Then
                    objclscommRes.fnUpdateSelectedRecord("Update ReservationHeader set PaxBit=1  where companyid=" & GintCompanyID & " and ReservationID=" & Val(Convert.ToString(ugItemDetails.Rows(i).Cells(6).Value)) & "")
                Else
                    objclscommRes.fnUpdateSelectedRecord("Update ReservationHeader set PaxBit=0  where companyid=" & GintCompanyID & " and ReservationID=" & Val(Convert.ToString(ugItemDetails.Rows(i).Cells(6).Value)) & "")
                End If

            Next i

        End If


    End Sub

    Private Sub TxtTotalAdult_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtTotalAdult.KeyPress
        ' All three total boxes run the same two key filters in the same order.
        obclscommGen.NoSingleQuotesValidation(e, Nothing)
        obclscommGen.IsDataNumeric(e)

    End Sub

    Private Sub TxtTotalChild_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtTotalChild.KeyPress
        obclscommGen.NoSingleQuotesValidation(e, Nothing)
        obclscommGen.IsDataNumeric(e)
    End Sub

    Private Sub TxtTotalInfant_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtTotalInfant.KeyPress
        obclscommGen.NoSingleQuotesValidation(e, Nothing)
        obclscommGen.IsDataNumeric(e)
    End Sub
End Class
