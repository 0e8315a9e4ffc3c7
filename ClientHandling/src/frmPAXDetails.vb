Imports System.Data.SqlClient
''' <summary>
''' Passenger details of one row of frmClientHandling's passenger grid: resort, pax name and count,
''' arrival and departure dates, flights, transfers and resorts, nationality, room category, room
''' type, meal plan, rooms and pax counts. Tag "new" adds a grid row on OK; "NE" and "edit" write
''' into the selected grid row. Change is 1 when the dialog is left without OK, 0 after OK.
''' </summary>
Friend Class frmPAXDetails
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set by the grid while it fills the dialog from a grid row.
    ''' </summary>
    Public blnFlight As Boolean
    ''' <summary>
    ''' True while the caller fills the resort lists; the resort change handler then loads nothing.
    ''' </summary>
    Public blnChange As Boolean
    ''' <summary>
    ''' False while the resort lists are filled; the resort change handler then loads nothing.
    ''' </summary>
    Public BlnFirst As Boolean
    ''' <summary>
    ''' Client header of the row being edited.
    ''' </summary>
    Public CID As Integer
    Public Change As Integer
    Private objLog As New VelraLia.WriteEventLog

    ''' <summary>
    ''' Runs on every opening (the dialog is shown again and again). The lists the callers do not
    ''' fill are loaded once; a "new" row starts from empty fields and the process date.
    ''' </summary>
    Private Sub frmPAXDetails_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        Try
            If Not Me.Visible Then Exit Sub
            Change = 1
            If cmbResortName.DataSource Is Nothing Then
                BlnFirst = False
                FillCombo(cmbResortName, 0, 1, "select name, resortid from resort where companyid = @p0 order by name", intCompanyID)
                FillCombo(cboArrResort, 0, 1, "select name, resortid from resort where companyid = @p0 order by name", intCompanyID)
                FillCombo(cboDepResort, 0, 1, "select name, resortid from resort where companyid = @p0 order by name", intCompanyID)
                BlnFirst = True
            End If
            If cboCountry.DataSource Is Nothing Then
                FillCombo(cboCountry, 0, 1, "select nationality, countryid from country where companyid = @p0 order by nationality", intCompanyID)
            End If
            If cboRT.DataSource Is Nothing Then
                FillCombo(cboRT, 1, 0, "select roomtypeid, roomdescription from roomtype where companyid = @p0 order by dorder", intCompanyID)
            End If
            If CStr(Me.Tag) = "new" Then
                txtPAXName.Text = ""
                txtPax.Text = ""
                txtRooms.Text = ""
                txtAdult.Text = ""
                txtChild.Text = ""
                txtInf.Text = ""
                cmbResortName.SelectedIndex = -1
                For Each cbo As ComboBox In New ComboBox() {cboArrResort, cboDepResort, cboArrTransfer, cboDepTransfer, cboCountry, cboRC, cboRT, cboMP}
                    If cbo.Items.Count > 0 Then cbo.SelectedIndex = -1
                Next
                dtpArriDate.Value = gdtProcessDate.Date
                dtpDepaDate.Value = gdtProcessDate.Date
                Arrival_Flight_Load()
                Dep_Flight_Load()
                cboArrFlight.SelectedIndex = -1
                cboDepFlight.SelectedIndex = -1
            End If
            If CStr(Me.Tag) <> "new" AndAlso objfrmclinthan.ugMasterGrid.Selected.Rows.Count > 0 Then ShowRowIds()
            cmbResortName.Focus()
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, CStr(objfrmclinthan.Tag), "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Opened on a grid row: a list the caller left without a choice shows the row's id (grid
    ''' columns 21 to 32), the resort first so that its own lists are loaded.
    ''' </summary>
    Private Sub ShowRowIds()
        With objfrmclinthan.ugMasterGrid.Selected.Rows(0)
            SelectId(cmbResortName, .Cells(30).Text)
            SelectId(cboArrResort, .Cells(31).Text)
            SelectId(cboDepResort, .Cells(32).Text)
            SelectId(cboArrFlight, .Cells(21).Text)
            SelectId(cboArrTransfer, .Cells(22).Text)
            SelectId(cboDepFlight, .Cells(23).Text)
            SelectId(cboDepTransfer, .Cells(24).Text)
            SelectId(cboCountry, .Cells(25).Text)
            SelectId(cboRC, .Cells(27).Text)
            SelectId(cboRT, .Cells(28).Text)
            SelectId(cboMP, .Cells(29).Text)
        End With
    End Sub

    Private Sub SelectId(ByVal cbo As ComboBox, ByVal id As String)
        If cbo.SelectedIndex >= 0 OrElse Val(id) = 0 Then Exit Sub
        For i As Integer = 0 To cbo.Items.Count - 1
            If Val(CStr(CType(cbo.Items(i), DataRowView)(cbo.ValueMember))) = Val(id) Then
                cbo.SelectedIndex = i
                Exit Sub
            End If
        Next
    End Sub

    ''' <summary>
    ''' Rows of a query with parameters @p0, @p1, ... on the module's connection.
    ''' </summary>
    Private Function ReturnTable(ByVal sql As String, ByVal ParamArray values() As Object) As DataTable
        Dim con As SqlConnection = objClient.ConString()
        If con.State = ConnectionState.Open Then con.Close()
        con.Open()
        Dim cmd As New SqlCommand(sql, con)
        For i As Integer = 0 To values.Length - 1
            cmd.Parameters.AddWithValue("@p" & i, values(i))
        Next
        Dim dt As New DataTable
        Dim da As New SqlDataAdapter(cmd)
        da.Fill(dt)
        con.Close()
        Return dt
    End Function

    ''' <summary>
    ''' Binds a list as ClsCommonDB does: the shown text from one column, the value from the other,
    ''' nothing selected.
    ''' </summary>
    Private Sub FillCombo(ByVal cbo As ComboBox, ByVal textColumn As Integer, ByVal valueColumn As Integer, ByVal sql As String, ByVal ParamArray values() As Object)
        Dim dt As DataTable = ReturnTable(sql, values)
        cbo.DataSource = dt
        cbo.DisplayMember = dt.Columns(textColumn).ColumnName
        cbo.ValueMember = dt.Columns(valueColumn).ColumnName
        cbo.SelectedIndex = -1
    End Sub

    ''' <summary>
    ''' Weekday name as the flight schedules store it (ArrFltDay, DepFltDay).
    ''' </summary>
    Private Function DayName(ByVal d As Date) As String
        Return [Enum].GetName(GetType(DayOfWeek), d.DayOfWeek)
    End Function

    ''' <summary>
    ''' Departure flights that fly on the departure date's weekday and whose schedule covers the
    ''' date. A flight still in the list stays selected.
    ''' </summary>
    Public Sub Dep_Flight_Load()
        Try
            Dim keep As Object = cboDepFlight.SelectedValue
            FillCombo(cboDepFlight, 0, 1, "select DepFltNo, FlightSheduleID from FlightSchedules where CompanyID = @p0 and DepFltDay = @p1 and DepFltNo is not null " &
                      "and (ValidFrom is null or ValidTo is null or @p2 between ValidFrom and ValidTo) order by DepFltNo", intCompanyID, DayName(dtpDepaDate.Value), dtpDepaDate.Value.Date)
            If keep IsNot Nothing Then cboDepFlight.SelectedValue = keep
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, CStr(objfrmclinthan.Tag), "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
        End Try
    End Sub

    ''' <summary>
    ''' Arrival flights for the arrival date, as Dep_Flight_Load.
    ''' </summary>
    Public Sub Arrival_Flight_Load()
        Try
            Dim keep As Object = cboArrFlight.SelectedValue
            FillCombo(cboArrFlight, 0, 1, "select ArrFltNo, FlightSheduleID from FlightSchedules where CompanyID = @p0 and ArrFltDay = @p1 and ArrFltNo is not null " &
                      "and (ValidFrom is null or ValidTo is null or @p2 between ValidFrom and ValidTo) order by ArrFltNo", intCompanyID, DayName(dtpArriDate.Value), dtpArriDate.Value.Date)
            If keep IsNot Nothing Then cboArrFlight.SelectedValue = keep
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, CStr(objfrmclinthan.Tag), "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
        End Try
    End Sub

    ''' <summary>
    ''' Meal plans offered by the chosen resort.
    ''' </summary>
    Public Sub PopulateMealPlan()
        Try
            If cmbResortName.SelectedIndex < 0 Then Exit Sub
            FillCombo(cboMP, 1, 0, "select mp.MealID, mp.MealDescription from mealplans mp join resortmealplans rmp on rmp.companyid = mp.companyid and rmp.mealid = mp.mealid " &
                      "where mp.companyid = @p0 and rmp.resortid = @p1 order by mp.DOrder", intCompanyID, cmbResortName.SelectedValue)
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, CStr(objfrmclinthan.Tag), "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
        End Try
    End Sub

    ''' <summary>
    ''' Room categories of the chosen resort; the room types too while that list is still empty.
    ''' </summary>
    Public Sub PopulateRoomCategory()
        Try
            If cboRT.DataSource Is Nothing Then
                FillCombo(cboRT, 1, 0, "select roomtypeid, roomdescription from roomtype where companyid = @p0 order by dorder", intCompanyID)
            End If
            If cmbResortName.SelectedIndex < 0 Then Exit Sub
            FillCombo(cboRC, 1, 0, "select rc.RoomCategoryID, rc.RoomCategoryDescription from roomcategory rc join resortroomcategory rrc on rrc.companyid = rc.companyid and rrc.roomcategoryid = rc.roomcategoryid " &
                      "where rc.companyid = @p0 and rrc.resortid = @p1 order by rrc.dorder", intCompanyID, cmbResortName.SelectedValue)
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, CStr(objfrmclinthan.Tag), "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
        End Try
    End Sub

    ''' <summary>
    ''' A chosen resort brings its transfers, meal plans and room categories.
    ''' </summary>
    Private Sub cmbResortName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbResortName.SelectedIndexChanged
        Try
            If Not BlnFirst Or blnChange Or cmbResortName.SelectedIndex < 0 Then Exit Sub
            FillCombo(cboArrTransfer, 1, 0, "select tt.transfertypeid, tt.transferdescription from resorttransfertypes rtt join transfertype tt on tt.companyid = rtt.companyid and tt.transfertypeid = rtt.transfertypeid " &
                      "where rtt.companyid = @p0 and rtt.resortid = @p1 order by tt.DOrder", intCompanyID, cmbResortName.SelectedValue)
            FillCombo(cboDepTransfer, 1, 0, "select tt.transfertypeid, tt.transferdescription from resorttransfertypes rtt join transfertype tt on tt.companyid = rtt.companyid and tt.transfertypeid = rtt.transfertypeid " &
                      "where rtt.companyid = @p0 and rtt.resortid = @p1 order by tt.DOrder", intCompanyID, cmbResortName.SelectedValue)
            PopulateMealPlan()
            PopulateRoomCategory()
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, CStr(objfrmclinthan.Tag), "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
        End Try
    End Sub

    Private Sub dtpArriDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpArriDate.ValueChanged
        Arrival_Flight_Load()
    End Sub

    Private Sub dtpDepaDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDepaDate.ValueChanged
        Dep_Flight_Load()
    End Sub

    ''' <summary>
    ''' Id of a list's chosen item, 0 when nothing is chosen (the grid's "no value").
    ''' </summary>
    Private Function IdOf(ByVal cbo As ComboBox) As Integer
        If cbo.SelectedIndex < 0 OrElse cbo.SelectedValue Is Nothing Then Return 0
        Return CInt(cbo.SelectedValue)
    End Function

    ''' <summary>
    ''' Writes the dialog into the passenger grid of frmClientHandling, in the column order of its
    ''' query (0 resort code ... 17 infants, 21 to 32 the ids, 33 pax count).
    ''' </summary>
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Try
            If cmbResortName.SelectedIndex < 0 Then
                CaldanixMessageBox.CaldanixMsgBox.Show("Select Resort Name", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.OK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Error)
                cmbResortName.Focus()
                Exit Sub
            End If
            If Trim(txtPAXName.Text) = "" Then
                CaldanixMessageBox.CaldanixMsgBox.Show("Enter Pax Name", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.OK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Error)
                txtPAXName.Focus()
                Exit Sub
            End If
            If dtpDepaDate.Value.Date < dtpArriDate.Value.Date Then
                CaldanixMessageBox.CaldanixMsgBox.Show("Departure date is before the arrival date", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.OK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Error)
                dtpDepaDate.Focus()
                Exit Sub
            End If
            Dim values As New Dictionary(Of Integer, Object)
            Dim code As DataTable = ReturnTable("select resortcode from resort where companyid = @p0 and resortid = @p1", intCompanyID, cmbResortName.SelectedValue)
            values(0) = If(code.Rows.Count > 0, code.Rows(0)(0), DBNull.Value)
            values(1) = Trim(txtPAXName.Text)
            values(2) = dtpArriDate.Value.Date
            values(3) = cboArrFlight.Text
            values(4) = cboArrTransfer.Text
            values(5) = dtpDepaDate.Value.Date
            values(6) = cboDepFlight.Text
            values(7) = cboDepTransfer.Text
            values(8) = cboCountry.Text
            values(9) = cboRC.Text
            values(10) = cboRT.Text
            values(11) = cboMP.Text
            values(12) = CInt(Val(txtRooms.Text))
            values(13) = cboArrResort.Text
            values(14) = cboDepResort.Text
            values(15) = CInt(Val(txtAdult.Text))
            values(16) = CInt(Val(txtChild.Text))
            values(17) = CInt(Val(txtInf.Text))
            values(21) = IdOf(cboArrFlight)
            values(22) = IdOf(cboArrTransfer)
            values(23) = IdOf(cboDepFlight)
            values(24) = IdOf(cboDepTransfer)
            values(25) = IdOf(cboCountry)
            values(26) = CInt(intCompanyID)
            values(27) = IdOf(cboRC)
            values(28) = IdOf(cboRT)
            values(29) = IdOf(cboMP)
            values(30) = IdOf(cmbResortName)
            values(31) = IdOf(cboArrResort)
            values(32) = IdOf(cboDepResort)
            values(33) = Trim(txtPax.Text)

            With objfrmclinthan.ugMasterGrid
                If CStr(Me.Tag) = "new" Then
                    Dim dt As DataTable = CType(.DataSource, DataTable)
                    Dim row As DataRow = dt.NewRow()
                    For Each kv As KeyValuePair(Of Integer, Object) In values
                        row(kv.Key) = kv.Value
                    Next
                    dt.Rows.Add(row)
                    .Rows(.Rows.Count - 1).Selected = True
                Else
                    For Each kv As KeyValuePair(Of Integer, Object) In values
                        .Selected.Rows(0).Cells(kv.Key).Value = kv.Value
                    Next
                    .UpdateData()
                End If
            End With
            Change = 0
            Me.Close()
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyID, intUserID, intInterfaceid, CStr(objfrmclinthan.Tag), "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Change = 1
        Me.Close()
    End Sub
End Class
