' Handles the reservation form's close prompt, keyboard shortcuts and allotment-chart view, sets
' up the supplements and facilities grids, resets per-reservation state, fills True/False combo
' lists and marks tour leaders in the pax grid. The flag keyprv is set in KeyDown and decides
' whether FormClosing asks to save. The tour-leader methods share column conventions: pax cell 10
' equal to 1 marks a tour leader, pax cell 12 links the pax row to master cell 0, and master cell
' 16 holds the per-row tour-leader count. Edit_toorldr writes those counts and CheckTourtleader
' later recounts and compares against them.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports FiesMessageBox
Imports Infragistics.Win.UltraWinGrid
Partial Friend Class frmReservationDetails
    Inherits System.Windows.Forms.Form

    'variable to store selected Market id

    'Variable to store the rateshoot ID of the selected property


    'Stores the date whether it is days
    'only rate or morning dept time of the morning dept date

    'stores the selected row on the acc grid

    'stores the selected row on the Paxdetails grid

    'stores the number of rooms entered in the master grid

    'indicates no rates exist for the selected acc in acc grid

    'checks wheter f4 key is selected in the paxdetails gird or not

    'indicates a cancelation/amendment operation performed

    'stores the row selected in the MSF


    Private Sub frmReservationDetails_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Cancel keeps the form open and re-enables cmdOK, Yes runs the OK handler before the
        ' close goes on, and No closes without saving; when keyprv is False the form closes with
        ' no prompt.
        If keyprv = True Then
            Dim ans As DialogResult = FiesMsgBox.Show("Do you want to save the changes ?", gstrMsgBoxCaption, FiesMsgBox.CYButtons.YesNoCancel, FiesMsgBox.CYIcon.Question)
            If ans = DialogResult.Cancel Then
                e.Cancel = True
                cmdOK.Enabled = True
            End If
            If ans = DialogResult.Yes Then
                ' e.Cancel is not set on this path, so the close continues after cmdOK_Click
                ' returns.
                cmdOK_Click(cmdOK, New System.EventArgs())
            End If

        End If

    End Sub
    Private Sub frmReservationDetails_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        Try

            ' F12 is not followed by Exit Sub, so it also reaches the keyprv assignment below and
            ' counts as a change.
            If eventArgs.KeyCode = System.Windows.Forms.Keys.F12 Then
                Dim objTotalpax As New frmTotalPax
                objTotalpax.ShowDialog()
            End If
            ' Ctrl+O returns before keyprv is touched, so invoking the invoiced button this way
            ' does not by itself trigger the save prompt.
            If eventArgs.KeyCode = Keys.O And eventArgs.Control Then
                Call btnInvoiced_Click(btnInvoiced, New System.EventArgs())
                Exit Sub
            End If

            ' Created on every key press but shown only for F5.
            Dim objRateView As New FrmRateView

            Dim intkeycode As Integer
            Dim intShift As Short
            ' KeyData carries the modifier bits, so intkeycode equals Keys.Escape, F5 or F3 only
            ' when no Shift, Ctrl or Alt is held; Shift+F5, for example, matches none of them.
            intkeycode = eventArgs.KeyData
            ' Integer division by &H10000 moves the modifier bits down: Shift gives 1, Ctrl gives
            ' 2, Alt gives 4, so Ctrl+F5 gives 2.
            intShift = eventArgs.KeyData \ &H10000
            ' Escape closes before keyprv is set, so the save prompt depends only on earlier key
            ' presses.
            If intkeycode = System.Windows.Forms.Keys.Escape Then
                Me.Close() 'close the form
                Exit Sub
            End If

            ' Any other key reaching this point marks the form as edited.
            keyprv = True

            ' The rate view needs both a T/O and a resort selected; otherwise the user is told and
            ' focus moves to the missing combo.
            If intkeycode = System.Windows.Forms.Keys.F5 Then
                If cmbTOName.SelectedIndex = -1 Then
                    FiesMsgBox.Show("T/O is not selected", gstrMsgBoxCaption, FiesMsgBox.CYButtons.OKOnly, FiesMsgBox.CYIcon.Information)
                    cmbTOName.Focus()
                    Exit Sub
                ElseIf cmbResortName.SelectedIndex = -1 Then
                    FiesMsgBox.Show("Resort Name is not selected", gstrMsgBoxCaption, FiesMsgBox.CYButtons.OKOnly, FiesMsgBox.CYIcon.Information)
                    cmbResortName.Focus()
                    Exit Sub
                Else
                    objRateView.ShowDialog()
                End If
            End If

            If intkeycode = System.Windows.Forms.Keys.F3 Then
                Call cmdView_Click()

            End If
        Catch myExcpn As Exception

        End Try

    End Sub


    ''' <summary>
    ''' Validates the selections and the first master row's arrival (cell 8), departure (cell 9),
    ''' room category (cell 1) and room type (cell 2), then opens the allotment chart. Any
    ''' exception, including a master grid with no rows, is caught and ignored.
    ''' </summary>
    Sub cmdView_Click() Handles cmdView.Click

        Try
            Dim objFrmAlotmentChart As New frmAlotmentChart
            If cmbTOName.SelectedIndex = -1 Then
                FiesMsgBox.Show("T/O is not selected", gstrMsgBoxCaption, FiesMsgBox.CYButtons.OKOnly, FiesMsgBox.CYIcon.Information)
                cmbTOName.Focus()
                Exit Sub
            ElseIf cmbResortName.SelectedIndex = -1 Then
                FiesMsgBox.Show("Resort Name is not selected", gstrMsgBoxCaption, FiesMsgBox.CYButtons.OKOnly, FiesMsgBox.CYIcon.Information)
                cmbResortName.Focus()
                Exit Sub
            End If

            With ugMasterGrid
                ' Len of a Nothing value returns 0, so null and empty cells both count as missing.
                If Len(.Rows(0).Cells(8).Value) = 0 Then
                    FiesMsgBox.Show("Arrival date is not mentioned", gstrMsgBoxCaption, FiesMsgBox.CYButtons.OKOnly, FiesMsgBox.CYIcon.Information)
                    Exit Sub
                ElseIf Len(.Rows(0).Cells(9).Value) = 0 Then
                    FiesMsgBox.Show("Departure date is not mentioned", gstrMsgBoxCaption, FiesMsgBox.CYButtons.OKOnly, FiesMsgBox.CYIcon.Information)
                    Exit Sub
                ElseIf Len(.Rows(0).Cells(1).Value) = 0 Then
                    FiesMsgBox.Show("Roomcategory not mentioned", gstrMsgBoxCaption, FiesMsgBox.CYButtons.OKOnly, FiesMsgBox.CYIcon.Information)
                    Exit Sub
                ElseIf Len(.Rows(0).Cells(2).Value) = 0 Then
                    FiesMsgBox.Show("RoomType not mentioned", gstrMsgBoxCaption, FiesMsgBox.CYButtons.OKOnly, FiesMsgBox.CYIcon.Information)
                    Exit Sub
                End If
            End With
            Dim introwcurr As Integer
            Dim strrowcates, strrowtype As String
            Dim xx As Exception
            With ugMasterGrid
                ' Only the last selected row's index, category and type survive the loop; an
                ' exception on a row is kept in xx and the loop goes on.
                For Each toorvac_row As Infragistics.Win.UltraWinGrid.UltraGridRow In ugMasterGrid.Selected.Rows
                    Try

                        introwcurr = toorvac_row.Index
                        strrowcates = toorvac_row.Cells(1).Value
                        strrowtype = toorvac_row.Cells(2).Value

                    Catch ex As Exception

                        xx = ex


                    End Try

                Next

            End With
            With objFrmAlotmentChart
                .dtarrdate = ugMasterGrid.Rows(0).Cells(8).Value
                .dtdepdate = ugMasterGrid.Rows(0).Cells(9).Value
                ' Index 0 covers both "row 0 selected" and "nothing selected" (introwcurr keeps
                ' its default of 0), and both read category and type straight from row 0.
                If (introwcurr = 0) Then
                    .strroomcthry = ugMasterGrid.Rows(0).Cells(1).Value
                    .strRoomType = ugMasterGrid.Rows(0).Cells(2).Value
                Else
                    .strroomcthry = strrowcates
                    .strRoomType = strrowtype
                End If


                ' The chart is filtered by the resort combo's bound value.
                .intresortid = cmbResortName.SelectedValue
                objFrmAlotmentChart.ShowDialog()
            End With
        Catch ex As Exception


        End Try
    End Sub


    ''' <summary>
    ''' Adds the four supplement columns only when the band has none, so repeated calls do not
    ''' duplicate them; it then binds a table holding one empty row and turns off sorting on the
    ''' visible columns.
    ''' </summary>
    Private Sub supp()

        Dim dt As DataTable = New DataTable
        Dim dr As DataRow
        dr = dt.NewRow


        If UltraSupplmtts.DisplayLayout.Bands(0).Columns.Count = 0 Then
            UltraSupplmtts.DisplayLayout.Bands(0).Columns.Add("id")
            UltraSupplmtts.DisplayLayout.Bands(0).Columns.Add("Supplements")
            UltraSupplmtts.DisplayLayout.Bands(0).Columns.Add("Event")
            UltraSupplmtts.DisplayLayout.Bands(0).Columns.Add("cApply")
            UltraSupplmtts.DisplayLayout.Bands(0).Columns("id").Hidden = True
            UltraSupplmtts.DisplayLayout.Bands(0).Columns("cApply").Hidden = True

            dt.Rows.Add(dr)
            UltraSupplmtts.DataSource = dt


            UltraSupplmtts.DisplayLayout.Bands(0).Columns(1).SortIndicator = SortIndicator.Disabled
            UltraSupplmtts.DisplayLayout.Bands(0).Columns(2).SortIndicator = SortIndicator.Disabled
            UltraSupplmtts.DisplayLayout.Bands(0).Columns(3).SortIndicator = SortIndicator.Disabled

        End If


    End Sub
    ''' <summary>
    ''' Expects supp to have run first, because the "id" and "cApply" columns are looked up by name;
    ''' rebinding a new one-row table resets the grid to a single blank row.
    ''' </summary>
    Private Sub Newsupp()


        Dim dt As DataTable = New DataTable
        Dim dr As DataRow
        dr = dt.NewRow


        UltraSupplmtts.DisplayLayout.Bands(0).Columns("id").Hidden = True
        UltraSupplmtts.DisplayLayout.Bands(0).Columns("cApply").Hidden = True

        dt.Rows.Add(dr)
        UltraSupplmtts.DataSource = dt


    End Sub

    ''' <summary>
    ''' Expects fecility to have created the named columns; it resets the facilities grid to one
    ''' blank row and widens the Facility column.
    ''' </summary>
    Private Sub Newfecility()

        Dim dt As DataTable = New DataTable
        Dim dr As DataRow
        dr = dt.NewRow

        ultraFecilites.DisplayLayout.Bands(0).Columns("id").Hidden = True

        dt.Rows.Add(dr)
        ultraFecilites.DataSource = dt

        ' Autofit is switched off so that the fixed 160 width set next is kept rather than resized
        ' to fit the grid.
        ultraFecilites.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.None
        ultraFecilites.DisplayLayout.Bands(0).Columns(1).Width = 160


    End Sub

    ''' <summary>
    ''' Builds the five facility columns (id hidden) only when the band is empty, binds a
    ''' one-empty-row table, fixes the Facility column width and disables sorting on columns 1 to 4.
    ''' </summary>
    Private Sub fecility()
        Dim dt As DataTable = New DataTable
        Dim dr As DataRow
        dr = dt.NewRow
        If ultraFecilites.DisplayLayout.Bands(0).Columns.Count = 0 Then
            ultraFecilites.DisplayLayout.Bands(0).Columns.Add("id")
            ultraFecilites.DisplayLayout.Bands(0).Columns.Add("Facility")
            ultraFecilites.DisplayLayout.Bands(0).Columns.Add("Times")
            ultraFecilites.DisplayLayout.Bands(0).Columns.Add("Invoice Rate")
            ultraFecilites.DisplayLayout.Bands(0).Columns.Add("Bill Rate")
            ultraFecilites.DisplayLayout.Bands(0).Columns("id").Hidden = True

            dt.Rows.Add(dr)
            ultraFecilites.DataSource = dt


            ultraFecilites.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.None
            ultraFecilites.DisplayLayout.Bands(0).Columns(1).Width = 160

            ultraFecilites.DisplayLayout.Bands(0).Columns(1).SortIndicator = SortIndicator.Disabled
            ultraFecilites.DisplayLayout.Bands(0).Columns(2).SortIndicator = SortIndicator.Disabled
            ultraFecilites.DisplayLayout.Bands(0).Columns(3).SortIndicator = SortIndicator.Disabled
            ultraFecilites.DisplayLayout.Bands(0).Columns(4).SortIndicator = SortIndicator.Disabled
        End If
    End Sub


    ''' <summary>
    ''' Reads the company's SpecialRateOnly setting into intSp, then puts the form-level reservation
    ''' state back to its defaults: zero ids, counters and flags, empty date strings and midnight
    ''' times.
    ''' </summary>
    Public Sub Intialise_Variabless()
        'Check for special rate only
        Dim rsSpl As SqlClient.SqlDataReader
        ' The company id is joined into the SQL text, and the first column of the returned reader
        ' is read at once.
        rsSpl = objclscommRes.fnReturnRecordset("select SpecialRateOnly  from Settings  where companyid=" & GintCompanyID)
        intSp = rsSpl.GetValue(0)

        ResAccId = 0
        GrdEntryFlag = False
        IntMarket = 0
        intratesheet = 0
        RateType = ""

        ArvDate = ""
        DprDate = ""
        ArrTime = "00:00:00"
        depTime = "00:00:00"
        TFlag = 0
        intCurrentAccRow = 0
        intCurrentPaxRow = 0
        intNoOfRooms = 0
        intAccFlag = 0
        intAmend = 0
        intF4Flag = 0
        intMsfRowSel = 0
        intdayuseId = 0
    End Sub

    ''' <summary>
    ''' Binds a two-row lookup to chkTicketCheck: "True" shows with value 1 and "False" with value
    ''' 0. A column's Caption defaults to its name, so the display and value members are "name" and
    ''' "ID".
    ''' </summary>
    Private Sub fillcombo()

        Dim dt As DataTable = New DataTable
        Dim dr As DataRow
        dt.Columns.Add(New DataColumn("name", GetType(System.String)))
        dt.Columns.Add(New DataColumn("ID", GetType(System.Int32)))
        dr = dt.NewRow
        dr(0) = "True"
        dr(1) = 1
        dt.Rows.Add(dr)
        dr = dt.NewRow
        dr(0) = "False"
        dr(1) = 0
        dt.Rows.Add(dr)
        chkTicketCheck.DataSource = dt
        chkTicketCheck.DisplayMember = dt.Columns(0).Caption
        chkTicketCheck.ValueMember = dt.Columns(1).Caption
    End Sub
    ''' <summary>
    ''' Same True/1 and False/0 lookup as fillcombo, bound to cboClienthandling.
    ''' </summary>
    Public Sub fill()

        Dim dt As DataTable = New DataTable
        Dim dr As DataRow
        dt.Columns.Add(New DataColumn("name", GetType(System.String)))
        dt.Columns.Add(New DataColumn("ID", GetType(System.Int32)))
        dr = dt.NewRow
        dr(0) = "True"
        dr(1) = 1
        dt.Rows.Add(dr)
        dr = dt.NewRow
        dr(0) = "False"
        dr(1) = 0
        dt.Rows.Add(dr)
        cboClienthandling.DataSource = dt
        cboClienthandling.DisplayMember = dt.Columns(0).Caption
        cboClienthandling.ValueMember = dt.Columns(1).Caption


    End Sub
    ''' <summary>
    ''' Runs only when OptG is checked. The first pass sets each pax row's icon from its person
    ''' type, the second replaces it with the tour-leader icon and underline where cell 10 is 1, and
    ''' the third writes per-master-row tour-leader counts into master cell 16.
    ''' </summary>
    Public Sub Edit_toorldr()
        Dim intcnt1 As Integer
        Dim rs3 As SqlClient.SqlDataReader
        Dim i, j As Integer
        If OptG.Checked = True Then
            For i = 0 To UgpaxDetails.Rows.Count - 1
                UgpaxDetails.Rows(i).Cells(1).Appearance.FontData.Underline = Infragistics.Win.DefaultableBoolean.Default
                ' Val turns an empty or non-numeric cell 20 into 0 before it is added to the
                ' query.
                rs3 = objclscommRes.fnReturnRecordset("select  Type from  PersonType where  CompanyId=" & GintCompanyID & "  and PersonTypeID =" & Val(UgpaxDetails.Rows(i).Cells(20).Value))
                ' Type "A" gives image 1, "C" gives image 2 and "I" gives image 3; any other type
                ' leaves the icon unchanged.
                If Trim(rs3.GetValue(0)) = "A" Then
                    UgpaxDetails.Rows(i).Cells(0).Appearance.Image = ImageList1.Images(1)
                ElseIf Trim(rs3.GetValue(0)) = "C" Then
                    UgpaxDetails.Rows(i).Cells(0).Appearance.Image = ImageList1.Images(2)
                ElseIf Trim(rs3.GetValue(0)) = "I" Then

                    UgpaxDetails.Rows(i).Cells(0).Appearance.Image = ImageList1.Images(3)
                End If
            Next
            For j = 0 To UgpaxDetails.Rows.Count - 1
                ' Runs after the type pass so that a tour leader's icon is image 0 whatever its
                ' person type.
                If (Val(UgpaxDetails.Rows(j).Cells(10).Value) = 1) Then
                    'Setup formatting for Paxno Cell
                    UgpaxDetails.Rows(j).Cells(1).Appearance.FontData.Underline = Infragistics.Win.DefaultableBoolean.True
                    UgpaxDetails.Rows(j).Cells(0).Appearance.Image = ImageList1.Images(0)

                End If
            Next

            For i = 0 To ugMasterGrid.Rows.Count - 1
                intcnt1 = 0
                For j = 0 To UgpaxDetails.Rows.Count - 1
                    ' Example: a master row with id 5 and three pax rows whose cell 12 is 5, two
                    ' of them with cell 10 equal to 1, ends with 2 in cell 16.
                    If (ugMasterGrid.Rows(i).Cells(0).Value = UgpaxDetails.Rows(j).Cells(12).Value) Then
                        If (Val(UgpaxDetails.Rows(j).Cells(10).Value) = 1) Then
                            intcnt1 = intcnt1 + 1
                        End If
                    End If
                    ' Written on every inner pass, so the value left is the total after all pax
                    ' rows; if the pax grid is empty, cell 16 is not written.
                    ugMasterGrid.Rows(i).Cells(16).Value = intcnt1
                Next
            Next
        End If

    End Sub
    ''' <summary>
    ''' Returns True as soon as any master row's stored count in cell 16 differs from a fresh count
    ''' of tour leaders linked to it. It returns the default False when all counts match or when
    ''' OptG is not checked.
    ''' </summary>
    Public Function CheckTourtleader() As Boolean
        Dim i, j As Integer
        Dim intcnt1, intCnt2 As Integer
        If OptG.Checked = True Then
            For i = 0 To ugMasterGrid.Rows.Count - 1
                intCnt2 = ugMasterGrid.Rows(i).Cells(16).Value
                intcnt1 = 0
                For j = 0 To UgpaxDetails.Rows.Count - 1
                    If UgpaxDetails.Rows(j).Cells(10).Value = 1 And UgpaxDetails.Rows(j).Cells(12).Value = ugMasterGrid.Rows(i).Cells(0).Value Then
                        intcnt1 = intcnt1 + 1

                    End If

                Next
                If intcnt1 <> intCnt2 Then
                    CheckTourtleader = True
                    Exit For
                End If

            Next
        End If

    End Function

    ''' <summary>
    ''' Clears tooltips, underline, bold and icons on every pax row, then marks each tour leader
    ''' (cell 10 equal to 1) with bold underline and image 0. The count column 16 on the master grid
    ''' is shown only in group mode. Any exception is ignored.
    ''' </summary>
    Public Sub ToorLdrClr()
        Try

            Dim i, j As Integer

            For j = 0 To UgpaxDetails.Rows.Count - 1

                UgpaxDetails.Rows(j).Cells(1).ToolTipText = ""

            Next
            ' Resetting every row first makes sure a pax no longer flagged as tour leader loses
            ' its old formatting.
            For i = 0 To UgpaxDetails.Rows.Count - 1
                UgpaxDetails.Rows(i).Cells(1).Appearance.FontData.Underline = Infragistics.Win.DefaultableBoolean.Default
                UgpaxDetails.Rows(i).Cells(1).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.Default
                UgpaxDetails.Rows(i).Cells(0).Appearance.Image = Nothing

            Next

            For i = 0 To UgpaxDetails.Rows.Count - 1
                If (Val(UgpaxDetails.Rows(i).Cells(10).Value) = 1) Then
                    'Setup formatting for Paxno Cell
                    UgpaxDetails.Rows(i).Cells(1).Appearance.FontData.Underline = Infragistics.Win.DefaultableBoolean.True
                    UgpaxDetails.Rows(i).Cells(0).Appearance.Image = ImageList1.Images(0)
                    UgpaxDetails.Rows(i).Cells(1).Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                End If
            Next

            If OptG.Checked = True Then
                ugMasterGrid.DisplayLayout.Bands(0).Columns(16).Hidden = False
            Else
                ugMasterGrid.DisplayLayout.Bands(0).Columns(16).Hidden = True


            End If

        Catch
        End Try

    End Sub


End Class
