' Shows a day-by-day grid of room allotment and occupancy for one resort, room category and date
' range, once from the resort's own figures and once for a chosen tour operator. Load fills the
' operator and resort lists, and picking a resort refills the category list. OK checks all three
' picks, then fills the resort grid and then the operator grid. Both fill routines work the same
' way: a stored procedure returns per-date rows, these become an eight-column DataTable, and each
' date's free rooms are then moved into an inside or outside column by comparing the contract
' release period with the days counted from the booking date picker. Pressing Enter steps focus
' through the inputs toward OK.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports FiesMessageBox

Public Class frmChart

    ''' <summary>
    ''' FillResortAllotment uses this reader first for the stored procedure's rows, then closes it
    ''' and replaces it with each per-date release-period query. FillToAllotment declares its own
    ''' local reader of the same name instead.
    ''' </summary>
    Dim dr As SqlDataReader

    ''' <summary>
    ''' Escape closes the form; every other key passes through unchanged.
    ''' </summary>
    Private Sub frmChart_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyData
            Case System.Windows.Forms.Keys.Escape
                Me.Close()
            Case Else
        End Select
    End Sub

    Private Sub frmChart_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
    End Sub


    ''' <summary>
    ''' Both lists are limited to the current company, and operators with an ID of 0 or below or
    ''' with StopSales set are left out. The booking date starts from a product date held outside
    ''' this form and is the reference point for the release-period checks in both fill routines.
    ''' </summary>
    Private Sub frmChart_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        objclscommRes.PopulateComboMultipleTable(Me.cboTouroperator, "SELECT DISTINCT TOID, TOName FROM   TourOperator  WHERE     (CompanyID = " & GintCompanyID & " ) AND (TOID > 0) AND (StopSales = 0 OR StopSales IS NULL) order by  TOName")

        objclscommRes.PopulateComboMultipleTable(Me.cboResort, "SELECT  DISTINCT ResortID, Name FROM         Resort WHERE     (CompanyID = " & GintCompanyID & ") order by Name")

        dtpbkdate.Value = dtmProductDateR

    End Sub


    ''' <summary>
    ''' Enter moves focus along the input order; the other KeyDown handlers continue the same chain.
    ''' </summary>
    Private Sub cboResort_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboResort.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.cboTouroperator.Focus()
        End If
    End Sub

    Private Sub cboResort_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboResort.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Lists only the categories linked to the chosen resort, in the link table's Dorder order.
    ''' RoomCategoryID is the value, and it later becomes the category argument of both stored
    ''' procedures. Any exception is ignored, so the category list keeps whatever it held before.
    ''' </summary>
    Private Sub cboResort_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboResort.SelectedValueChanged
        Try
            Dim sqlString As String
            sqlString = "SELECT      rc.RoomCategoryID,RoomCategoryCode FROM         RoomCategory rc, resortroomcategory rrc " & _
                        " WHERE  rc.companyid = rrc.companyid and rc.roomcategoryid = rrc.roomcategoryid " & _
                        " and  (rc.CompanyID =" & GintCompanyID & " ) AND (rrc.ResortID = " & Me.cboResort.SelectedValue & " )order by rrc.Dorder "
            objclscommRes.PopulateComboMultipleTable(cboCategory, sqlString)

        Catch ex As Exception
        End Try
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Builds the resort-side grid with this column layout: 0 Date, 1 the first room type's name
    ''' holding that row's occupied count, 2 Total Pax, 3 Alloted, 4 Occupancy, 5 InsideAvailable, 6
    ''' OutSideAvailable, 7 Occupied %.
    ''' </summary>
    Private Sub FillResortAllotment()

        Dim dtFrom As Date
        Dim sFromDate, sToDate As String
        Dim dt As New DataTable
        Dim tempD As Date
        Dim NewRow As DataRow
        Dim i As Integer
        Dim col As Integer
        Dim row As Integer
        Dim rType As String = Nothing
        Dim tumin As Integer
        Dim tumax As Integer
        Dim norow As Integer
        Dim norow1 As Integer
        Dim noofroomtype As Integer
        Dim compnay As Integer
        Dim Allocated As String
        Dim occupied As String
        Dim i1row As Integer
        Dim outsideTmp As Integer = 0

        ' Both dates go into the SQL text as quoted yyyy/MM/dd literals.
        sFromDate = "'" & Format(dtpFromDate.Value, "yyyy/MM/dd") & "'"
        sToDate = "'" & Format(dtpToDate.Value, "yyyy/MM/dd") & "'"

        Dim CatId As String = Nothing


        i1row = 0
        CatId = Me.cboCategory.SelectedValue
        Dim sSql As String
        Try
            ' The arguments in order are from date, to date, resort ID, company ID and category
            ' ID. If this fails, the error text is shown and the grid is left unchanged.
            sSql = "spresortRoomStatus " & sFromDate & "," & sToDate & "," & Me.cboResort.SelectedValue & "," & GintCompanyID & "," & CatId & " "
            dr = objclscommRes.fnReturnRecordset(sSql)
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try

        ' With no rows only a message is shown, and the grid keeps its previous data source.
        If Not dr.HasRows Then
            Call FiesMsgBox.Show("No details available for the selected resort ", gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.Ok, FiesMessageBox.FiesMsgBox.CYIcon.Info)
        Else


            ' A zero count ends the routine without any message, leaving the grid as it was.
            noofroomtype = Val(dr.Item("noofroomtype"))
            If noofroomtype = 0 Then

                Exit Sub
            End If

            tumin = 0
            tumax = tumin + 1
            norow = dr.Item("noofrecord")

            norow1 = (noofroomtype * 1) + 1
            i = 1

            '/////////Creating DataTable

            dt.Columns.Add()
            dt.Columns(0).ColumnName = "Date"
            Dim totPax As String = Nothing


            Dim totPaxtemp As Integer = 0
            Dim outsidepax As Double = 0

            ' Fixed at 2, overriding the value above, so the six summary columns always start
            ' right after the single room-type column.
            norow1 = 2

            Dim colOk As Boolean = False
            ' The body works on the row the reader is currently on, and Read is called only at the
            ' bottom. Each reader row therefore yields exactly one grid row, beginning with the
            ' row current on entry.
            Do
                ' On the first row rType is Nothing, which VB compares as equal to "". So the
                ' first row adds column 1, named after its room type, and then the six summary
                ' columns through the ElseIf. After that colOk stops any later room type from
                ' adding columns.
                If rType <> dr.Item("roomType") Then
                    If Not colOk Then
                        dt.Columns.Add()
                        dt.Columns(tumin + 1).ColumnName = dr.Item("roomType")

                    End If
                    If rType <> "" Then
                        i = i + 1
                        tumax = tumin + 1
                    ElseIf Not colOk Then

                        dt.Columns.Add()
                        dt.Columns(norow1).ColumnName = "Total Pax"
                        dt.Columns.Add()
                        dt.Columns(norow1 + 1).ColumnName = "Alloted"
                        dt.Columns.Add()
                        dt.Columns(norow1 + 2).ColumnName = "Occupancy"
                        dt.Columns.Add()
                        dt.Columns(norow1 + 3).ColumnName = "InsideAvailable"
                        dt.Columns.Add()
                        dt.Columns(norow1 + 4).ColumnName = "OutSideAvailable"
                        dt.Columns.Add()
                        dt.Columns(norow1 + 5).ColumnName = "Occupied %"
                        colOk = True

                    End If
                End If
                '/////////Data Filling

                NewRow = dt.NewRow
                NewRow(0) = Mid(dr.Item("dtDate"), 1, 11)
                NewRow(1) = dr.Item("occupied")


                ' NewRow is fresh, so its Total Pax and Occupancy cells are empty and Val gives 0.
                ' Each row's figures are therefore just that reader row's noofPax and occupied.
                totPax = Val(NewRow(norow1).ToString) + Val(dr.Item("noofPax"))
                NewRow(norow1 + 1) = dr.Item("alloted")
                occupied = Val(NewRow(norow1 + 2).ToString) + Val(dr.Item("occupied"))
                ' Example: alloted 10 and occupied 4 give InsideAvailable 6 and Occupied %
                ' "40.00". An allotment of 0 stores 0 instead of dividing.
                NewRow(norow1 + 3) = Val(NewRow(norow1 + 1).ToString) - Val(occupied)
                NewRow(norow1 + 4) = 0
                If NewRow(norow1 + 1) = 0 Then
                    NewRow(norow1 + 5) = 0
                Else
                    NewRow(norow1 + 5) = Format((Val(occupied) / Val(NewRow(norow1 + 1).ToString)) * 100, "###0.00")
                End If

                NewRow(norow1) = totPax.ToString
                NewRow(norow1 + 2) = occupied.ToString
                totPax = 0
                occupied = 0
                tumax = tumax + 1
                rType = dr.Item("roomType")
                tempD = dr.Item("dtDate")
                dt.Rows.Add(NewRow)

            Loop While dr.Read

            ' Second pass over the finished rows: for each date, look up the release period of a
            ' non-cancelled contract for this resort whose date range covers that date.
            For row = 0 To dt.Rows.Count - 1
                dtFrom = dt.Rows(row).Item(0)
                ' On the first pass this closes the stored-procedure reader; on later passes it
                ' closes the previous lookup's reader before a new one is assigned.
                dr.Close()
                dr = objclscommRes.fnReturnRecordset(" Select  Tc.ReleasePeriod  " & _
                     "from REsortContractHEader th ,ResortContractDetail tc  " & _
                      "where th.companyid=tc.companyId and th.ResContractId=tc.RescontractId and th.companyid = " & GintCompanyID & " and " & _
                         " th.Cancelled= 0 and th.ResortId=" & Me.cboResort.SelectedValue & _
                          " " & " and " & "('" & Format(dtFrom, "yyyy/MM/dd") & "' between tc.FromDate  " & _
                         "and   tc.TODate )")
                Dim iReleasePeriod As Integer = 0
                ' Holds the InsideAvailable value from column 5, which the check below places in
                ' exactly one of columns 5 and 6, with 0 in the other.
                Allocated = dt.Rows(row).Item(5)
                dt.Rows(row).Item(5) = ""
                If dr.HasRows Then
                    ' Takes the first column of the row the reader is on. With no covering
                    ' contract the period stays 0.
                    iReleasePeriod = dr.GetValue(0)
                End If
                ' Counts the days from the booking date to the row's date. Example: booking on the
                ' 1st, row on the 5th, release period 7 gives 4 < 7, so the free rooms count as
                ' outside. With a period of 0, only dates before the booking date go outside.
                If DateDiff("d", dtpbkdate.Value, dtFrom) < Val(iReleasePeriod) Then
                    dt.Rows(row).Item(6) = Allocated
                    dt.Rows(row).Item(5) = 0
                Else

                    dt.Rows(row).Item(5) = Allocated
                    dt.Rows(row).Item(6) = 0
                End If


            Next
            dr.Close()

            mfgress.DataSource = dt
        End If

    End Sub
    ''' <summary>
    ''' Each combo must hold a value that is neither negative nor Nothing; the first one that fails
    ''' gets a message and focus. The resort grid is filled before the operator grid. Column 1, the
    ''' room-type occupied count, is hidden in each grid after binding, but only when the grid has
    ''' more than one column.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click


        If Me.cboResort.SelectedValue < 0 Or Me.cboResort.SelectedValue = Nothing Then
            Call FiesMsgBox.Show("Select Resort", gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.Ok, FiesMessageBox.FiesMsgBox.CYIcon.Info)

            Me.cboResort.Focus()
            Exit Sub
        ElseIf Me.cboTouroperator.SelectedValue < 0 Or Me.cboTouroperator.SelectedValue = Nothing Then
            Call FiesMsgBox.Show("Select Tour Operator", gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.Ok, FiesMessageBox.FiesMsgBox.CYIcon.Info)
            Me.cboTouroperator.Focus()
            Exit Sub
        ElseIf Me.cboCategory.SelectedValue < 0 Or Me.cboCategory.SelectedValue = Nothing Then
            Call FiesMsgBox.Show("Select Tour Room Category", gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.Ok, FiesMessageBox.FiesMsgBox.CYIcon.Info)
            Me.cboCategory.Focus()
            Exit Sub
        End If


        Call FillResortAllotment()
        Call FillToAllotment()
        If Me.mfgTo.DisplayLayout.Bands(0).Columns.Count > 1 Then Me.mfgTo.DisplayLayout.Bands(0).Columns(1).Hidden = True
        If Me.mfgress.DisplayLayout.Bands(0).Columns.Count > 1 Then Me.mfgress.DisplayLayout.Bands(0).Columns(1).Hidden = True
    End Sub

    ''' <summary>
    ''' Mirrors FillResortAllotment for the selected tour operator. The stored procedure also takes
    ''' the operator ID, release periods come from the operator's contracts filtered by both
    ''' operator and resort, and the result is bound to mfgTo. It uses a local reader and shows a
    ''' message when there are no rows or no room types.
    ''' </summary>
    Private Sub FillToAllotment()

        Dim dtFrom As Date
        Dim sFromDate, sToDate As String
        Dim dt As New DataTable
        Dim tempD As Date
        Dim NewRow As DataRow
        Dim i As Integer
        Dim heading1 As String
        Dim col As Integer
        Dim row As Integer
        Dim tumin As Integer
        Dim tumax As Integer
        Dim norow As Integer
        Dim norow1 As Integer
        Dim noofroomtype As Integer
        Dim compnay As Integer
        Dim lastRT As String
        Dim Allocated As String

        sFromDate = "'" & Format(dtpFromDate.Value, "yyyy/MM/dd") & "'"
        sToDate = "'" & Format(dtpToDate.Value, "yyyy/MM/dd") & "'"

        Dim CatId As String = Nothing

        Dim i1row As Integer
        Dim sngtotalOccupied As String
        Dim sngPercentage As Double = 0

        i1row = 0
        CatId = Me.cboCategory.SelectedValue

        Dim dr As SqlDataReader

        Try

            Dim sSql As String

            ' Takes the same five arguments as the resort procedure, with the tour operator ID
            ' appended as the sixth.
            sSql = "spToRoomStatus " & sFromDate & "," & sToDate & "," & Me.cboResort.SelectedValue & "," & GintCompanyID & "," & CatId & " ," & Me.cboTouroperator.SelectedValue

            dr = objclscommRes.fnReturnRecordset(sSql)
        Catch ex As Exception

            MsgBox(ex.Message)
            Exit Sub


        End Try

        If Not dr.HasRows Then
            Call FiesMsgBox.Show("No details avilable for selected Tour Operator", gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.Ok, FiesMessageBox.FiesMsgBox.CYIcon.Info)
            Exit Sub
        End If

        ' Unlike the resort version, a zero room-type count shows a message before leaving.
        noofroomtype = dr.Item("noofroomtype")
        If noofroomtype = 0 Then
            MsgBox("No Room type is available", MsgBoxStyle.Information, gstrMsgBoxCaption)

            Exit Sub
        End If

        tumin = 0
        tumax = tumin + 1
        norow = dr.Item("noofrecord")

        norow1 = (noofroomtype * 1) + 1

        '/////////Creating DataTable

        dt.Columns.Add()
        dt.Columns(0).ColumnName = "Date"
        Dim totPax As String

        norow1 = 2

        Dim colOk As Boolean = False

        ' lastRT starts as Nothing, so the first row builds all eight columns and later room types
        ' add none, as in the resort grid.
        Do
            If lastRT <> CStr(dr.Item("roomType")) Then
                If Not colOk Then
                    dt.Columns.Add()

                    dt.Columns(tumin + 1).ColumnName = dr.Item("roomType")

                End If
                If lastRT <> "" Then
                    i = i + 1
                    tumax = tumin + 1
                ElseIf Not colOk Then
                    dt.Columns.Add()

                    dt.Columns(norow1).ColumnName = "Total Pax"
                    dt.Columns.Add()

                    dt.Columns(norow1 + 1).ColumnName = "Alloted"
                    dt.Columns.Add()

                    dt.Columns(norow1 + 2).ColumnName = "Occupancy"
                    dt.Columns.Add()

                    dt.Columns(norow1 + 3).ColumnName = "InsideAvailable"
                    dt.Columns.Add()

                    dt.Columns(norow1 + 4).ColumnName = "OutSideAvailable"
                    dt.Columns.Add()

                    dt.Columns(norow1 + 5).ColumnName = "Occupied %"

                    colOk = True
                End If
            End If
            '/////////Data Filling

            NewRow = dt.NewRow
            NewRow(0) = Mid(dr.Item("dtDate"), 1, 11)

            NewRow(1) = dr.Item("occupied")

            NewRow(norow1) = Val(NewRow(norow1).ToString) + dr.Item("noofPax")


            NewRow(norow1 + 1) = dr.Item("alloted")
            ' sngtotalOccupied is reset to "" at the end of every row, so Val gives 0 here and the
            ' Occupancy cell equals this row's occupied figure.
            sngtotalOccupied = Val(sngtotalOccupied) + Val(dr.Item("occupied"))
            NewRow(norow1 + 2) = sngtotalOccupied
            NewRow(norow1 + 3) = Val(NewRow(norow1 + 1).ToString) - Val(sngtotalOccupied)

            NewRow(norow1 + 4) = 0
            If Val(NewRow(norow1 + 1)) = 0 Then
                sngPercentage = 0
            Else
                ' The percentage is formatted to two decimals and then stored as a Double; for
                ' example, 3 occupied of 8 allotted gives 37.5. An allotment of 0 gives 0.
                sngPercentage = Format((Val(sngtotalOccupied) / Val(NewRow(norow1 + 1)).ToString) * 100, "###0.00")

            End If
            tumax = tumax + 1
            NewRow(norow1 + 5) = sngPercentage

            dt.Rows.Add(NewRow)


            totPax = ""
            sngtotalOccupied = ""
            sngPercentage = 0

            lastRT = dr.Item("roomType")
            tempD = CDate(dr.Item("dtDate").ToString)


        Loop While dr.Read

        ' Splits free rooms into inside and outside exactly as the resort grid does, using
        ' contract rows for the chosen operator and resort.
        For row = 0 To dt.Rows.Count - 1
            dtFrom = dt.Rows(row).Item(0)
            dr.Close()
            dr = objclscommRes.fnReturnRecordset("Select   Tc.ReleasePeriod " & _
                    "from ToContractHEader th ,ToContractDetail tc  " & _
                        "where th.companyid=tc.companyId and th.ToContractId=tc.TocontractId and th.companyid = " & GintCompanyID & " And " & _
                          " th.Cancelled = 0 and th.TOId= " & Me.cboTouroperator.SelectedValue & " and " & _
                  " tc.ResortId=" & Me.cboResort.SelectedValue & _
                   " " & " and " & "('" & Format(dtFrom, "yyyy/MM/dd") & "' between tc.FromDate  " & _
                   "and   tc.TODate )")
            Dim iReleasePeriod As Integer = 0
            Allocated = dt.Rows(row).Item(5)
            dt.Rows(row).Item(5) = ""
            If dr.HasRows Then
                iReleasePeriod = CInt(dr.GetValue(0))
            End If
            ' Same rule as the resort grid: if there are fewer days to the date than the release
            ' period, the rooms go to OutSideAvailable.
            If DateDiff("d", dtpbkdate.Value, dtFrom) < Val(iReleasePeriod) Then
                dt.Rows(row).Item(6) = Allocated
                dt.Rows(row).Item(5) = 0
            Else

                dt.Rows(row).Item(5) = Allocated
                dt.Rows(row).Item(6) = 0
            End If

        Next
        dr.Close()


        mfgTo.DataSource = dt


    End Sub

    ''' <summary>
    ''' Enter moves focus in the order From date, To date, Resort, Tour operator, Category, Booking
    ''' date, OK.
    ''' </summary>
    Private Sub dtpFromDate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpFromDate.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.dtpToDate.Focus()
            Exit Sub
        End If
    End Sub

    Private Sub dtpToDate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpToDate.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.cboResort.Focus()
            Exit Sub
        End If
    End Sub


    Private Sub cboTouroperator_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboTouroperator.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.cboCategory.Focus()
            Exit Sub
        End If
    End Sub

    Private Sub cboCategory_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboCategory.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.dtpbkdate.Focus()
            Exit Sub
        End If
    End Sub

    Private Sub dtpbkdate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpbkdate.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.cmdOK.Focus()
            Exit Sub
        End If
    End Sub
End Class
