' Builds an allotment chart for one stay. The caller sets the public dates, room labels and
' category id before showing the form, and it also reads the resort, tour operator and master grid
' of objfrmReservationDetails1. On load it writes the header labels. FillResortAllotment and
' FillToAllotment then each run a stored procedure and turn the returned records into a DataTable
' bound to their own grid. Both use the same column layout and per-row arithmetic. A grid with no
' data is hidden, and the Activated handler checks those hidden states when deciding whether to
' centre the form.
Option Strict Off
Option Explicit On
Imports System.Data.SqlClient
Imports FiesMessageBox
Public Class frmAlotmentChart
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Room category id. On an edit action Load overwrites it from the Roomcategory table. Both
	''' fill methods declare a local of the same name, so they compare against that local rather
	''' than this field.
	''' </summary>
	Public introomctgyid As Integer
	Public intresortid As Integer
    ''' <summary>
    ''' Stay dates set by the caller. Load shows their date parts, and both fill methods send them
    ''' to the procedures as quoted yyyy/MM/dd strings.
    ''' </summary>
    Public dtarrdate As DateTime
	Public dtdepdate As DateTime

	''' <summary>
	''' Header label text, set by the caller before the form loads.
	''' </summary>
	Public strroomcthry As String
	Public strRoomType As String
	Dim BlnExit As Boolean
	''' <summary>
	''' Tables behind the resort grid (mfgress) and the tour-operator grid (mfgTo). The fill methods
	''' add all of their columns and rows.
	''' </summary>
	Dim dsmfgress As New DataTable
	Dim dsmfgTo As New DataTable
	Dim objDb As Object
	Dim intcurrentTO As Integer

	Dim dr As SqlDataReader
	''' <summary>
	''' Replaced in Load by the connection from objclscommRes.ConString and reopened by state.
	''' </summary>
	Dim ComRes As New SqlConnection
    Dim cmd As SqlCommand


	Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click


        ' Logs the close as a Print activity for the current company, user and interface before
        ' the form closes.
        objUserActivity.LogActivity(GintCompanyID, GintUserID, mReservation.GintInterfaceID, CommonModule.ClsCommonDB.Activity.Print, Me, "None", "None")

        Me.Close()

	End Sub

    Private Sub frmAlotmentChart_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' Centres the form when both grids are hidden, which the fill methods do when a procedure
        ' returns no rows.
        If mfgres.Visible = False And mfgress.Visible = False Then
            CenterToScreen()

        End If
    End Sub

    Private Sub frmAlotmentChart_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyValue = Keys.Escape Then
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Gives ComRes a fresh open. An already open connection is closed first, because
    ''' SqlConnection.Open throws on a connection that is already open.
    ''' </summary>
    Private Sub state()
        If ComRes.State = ConnectionState.Open Then ComRes.Close()
        ComRes.Open()
    End Sub
    Private Sub frmAlotmentChart_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim intcnt As Long
        Try
            ComRes = objclscommRes.ConString()
            With objfrmReservationDetails1
                ' On an edit action the category id is looked up by the code in cell 1 of the
                ' first master grid row. Apostrophes are doubled so the code stays a valid SQL
                ' literal. GetValue is read without a Read call, so the reader is expected to
                ' arrive already on its first record.
                If .strAction = "E" Then
                    dr = objclscommRes.fnReturnRecordset("select roomcategoryid " & _
                    "from Roomcategory  where roomcategorycode='" & _
                    Replace(.ugMasterGrid.Rows(0).Cells(1).Value & "", "'", "''") & "'")
                    introomctgyid = dr.GetValue(0)
                End If
                lblresortname.Text = "Resort Name :  " & .cmbResortName.Text
                lblto.Text = "T/O Name     : " & .cmbTOName.Text
                lblarrdate.Text = "Arr Date   : " & dtarrdate.Date
                lbldepdate.Text = "Dep Date : " & dtdepdate.Date
                lblroomcategory.Text = "Room Category : " & strroomcthry
                lblroomtype.Text = "Room Type       : " & strRoomType

                ' Days in the stay, counted inclusively: an arrival on the 1st and a departure on
                ' the 3rd give 2 + 1 = 3.
                intcnt = DateDiff("d", dtarrdate, dtdepdate) + 1


                ' The resort grid is filled before the tour-operator grid, and each builds its own
                ' table from its own procedure.
                FillResortAllotment()
                FillToAllotment()

                ' Column 1 holds each row's occupied count under the first room type's name; it is
                ' hidden in both grids.
                mfgTo.DisplayLayout.Bands(0).Columns(1).Hidden = True
                mfgress.DisplayLayout.Bands(0).Columns(1).Hidden = True
            End With
        Catch ex As Exception

        End Try


    End Sub
    ''' <summary>
    ''' Fills the resort grid from spresortRoomStatus. It passes the stay dates, the selected
    ''' resort, the company and a list of category ids taken from the master grid. The first record
    ''' fixes the column layout, and each record then becomes one table row with its derived
    ''' figures.
    ''' </summary>
    Private Sub FillResortAllotment()

        Dim intcntr As Integer
        Dim second As Integer
        Dim intcnt As Integer
        Dim intrelease As Integer
        Dim intRoomTypeAlloted As Integer
        Dim introomtype As Integer
        Dim introomctgyid As Integer
        Dim strroomtype As String

        Dim strroomdeactivate As String
        Dim dtactivate As String
        Dim dtdeactivate As String

        Dim strNoPax As String = Nothing
        Dim blnExists As Boolean

        Dim dtCurDate As Date
        Dim row As DataRow

        Dim strOccupied As String
        Dim intCurrentPage As Integer
        Dim intRecsPerPage As Integer
        Dim strSQL As String

        With objfrmReservationDetails1

            ' Dates are sent as quoted yyyy/MM/dd literals, so the call text does not depend on
            ' the machine's date format.
            dtactivate = "'" & Format(dtarrdate, "yyyy/MM/dd") & "'"
            dtdeactivate = "'" & Format(dtdepdate, "yyyy/MM/dd") & "'"

            strroomdeactivate = Nothing

            intrelease = 0

            ' Collects the nonzero category ids in column 13 of the master grid rows that differ
            ' from introomctgyid into a comma list, counting them in intrelease.
            For intcntr = 0 To objfrmReservationDetails1.ugMasterGrid.Rows.Count - 1


                If Val(objfrmReservationDetails1.ugMasterGrid.Rows(intcntr).Cells(13).Value) <> 0 Then
                    If introomctgyid <> Val(objfrmReservationDetails1.ugMasterGrid.Rows(intcntr).Cells(13).Value) Then
                        strroomdeactivate = strroomdeactivate & Val(objfrmReservationDetails1.ugMasterGrid.Rows(intcntr).Cells(13).Value) & ","
                        intrelease = intrelease + 1
                    End If
                End If
            Next intcntr

            ' Drops the trailing comma and quotes the list so the procedure gets one string, e.g.
            ' 3,5, becomes '3,5'. With no qualifying row the list stays empty and is sent as ''.
            If Len(strroomdeactivate) > 0 Then strroomdeactivate = Mid(strroomdeactivate, 1, Len(strroomdeactivate) - 1)
            strroomdeactivate = "'" & strroomdeactivate & "'"
            Try
                state()
                ' The call is built as text with positional arguments: from date, to date, resort,
                ' company and the quoted id list.
                strSQL = "spresortRoomStatus " & dtactivate & "," & dtdeactivate & "," & _
                                objfrmReservationDetails1.cmbResortName.SelectedValue & "," & GintCompanyID & "," & strroomdeactivate & " "
                dr = objclscommRes.fnReturnRecordset(strSQL)
            Catch ex As Exception
                ' A failed call shows the error text and returns before any column is created.
                MsgBox(ex.Message)
                Exit Sub
            End Try
            ' With no rows, the resort grid is hidden, the first tab is selected and the tab
            ' control is disabled.
            If dr.HasRows = False Then
                FiesMsgBox.Show("No details available for the selected resort ", gstrMsgBoxCaption, FiesMsgBox.CYButtons.Abort, FiesMsgBox.CYIcon.Information)
                mfgres.Visible = False
                SSTab1.Tabs(0).Selected = True
                SSTab1.Enabled = False
            Else

                ' The first record carries noofroomtype and noofrecord. A room-type count of zero
                ' stops here, before any column exists.
                introomtype = Val(dr("noofroomtype"))
                If introomtype = 0 Then
                    FiesMsgBox.Show("No Room type is available", gstrMsgBoxCaption, FiesMsgBox.CYButtons.Abort, FiesMsgBox.CYIcon.Information)
                    Exit Sub
                End If
                second = 0
                intcnt = second + 1
                intRecsPerPage = dr("noofrecord")
                intRoomTypeAlloted = introomtype * 1 + 1
                intCurrentPage = 1

                dsmfgress.Columns.Add()

                dsmfgress.Columns(0).ColumnName = "Date"

                strOccupied = Nothing
                Dim intoccupied As Integer = 0
                Dim dblocppersen As Double = 0
                ' The summary columns always start at index 2, straight after Date and the single
                ' room-type column, whatever value introomtype produced above.
                intRoomTypeAlloted = 2
                blnExists = False
                ' The body runs once for the current record before Read is called, so the first
                ' record is not skipped. Columns are created only on the first pass, while
                ' strroomtype is unset and blnExists is False: Date at 0, the first room type at
                ' 1, then Total Pax, Alloted, Occupancy, Available and Occupied % at 2 to 6. Later
                ' room types add rows but no columns.
                Do
                    If strroomtype <> dr("roomType") Then
                        If blnExists = False Then
                            dsmfgress.Columns.Add()
                            dsmfgress.Columns(second + 1).ColumnName = dr("roomType")
                        End If

                        If strroomtype <> "" Then
                            intCurrentPage = intCurrentPage + 1
                            intcnt = second + 1
                        Else
                            If blnExists = False Then
                                dsmfgress.Columns.Add()
                                dsmfgress.Columns(intRoomTypeAlloted).ColumnName = "Total Pax"
                                dsmfgress.Columns.Add()
                                dsmfgress.Columns(intRoomTypeAlloted + 1).ColumnName = "Alloted"
                                dsmfgress.Columns.Add()
                                dsmfgress.Columns(intRoomTypeAlloted + 2).ColumnName = "Occupancy"
                                dsmfgress.Columns.Add()
                                dsmfgress.Columns(intRoomTypeAlloted + 3).ColumnName = "Available"
                                dsmfgress.Columns.Add()
                                dsmfgress.Columns(intRoomTypeAlloted + 4).ColumnName = "Occupied %"
                                blnExists = True
                            End If
                        End If
                    End If
                    ' Cells of a new row hold DBNull, whose ToString is empty, so the Val reads
                    ' give 0. Total Pax and Occupancy therefore equal this record's noofPax and
                    ' occupied.
                    row = dsmfgress.NewRow
                    row(0) = Mid(dr("dtDate"), 1, 11)
                    row(1) = dr("occupied")
                    strNoPax = Val(row(intRoomTypeAlloted).ToString) + Val(dr("noofPax"))
                    row(intRoomTypeAlloted + 1) = dr("alloted")
                    strOccupied = Val(row(intRoomTypeAlloted + 2).ToString) + Val(dr("occupied"))
                    ' Available is alloted minus occupied, and Occupied % is occupied over alloted
                    ' times 100 to two decimals. For example, alloted 10 and occupied 4 give 6
                    ' available and 40.00 percent. Zero alloted gives 0 instead of a division by
                    ' zero.
                    row(intRoomTypeAlloted + 3) = Val(row(intRoomTypeAlloted + 1).ToString) - Val(strOccupied)
                    If row(intRoomTypeAlloted + 1) = 0 Then
                        row(intRoomTypeAlloted + 4) = 0
                    Else
                        row(intRoomTypeAlloted + 4) = Format((Val(strOccupied) / Val(row(intRoomTypeAlloted + 1).ToString)) * 100, "###0.00")
                    End If
                    row(intRoomTypeAlloted) = strNoPax.ToString
                    row(intRoomTypeAlloted + 2) = strOccupied.ToString
                    ' Clears the accumulators so the next record starts from zero.
                    strNoPax = 0
                    strOccupied = 0
                    intcnt = intcnt + 1
                    strroomtype = dr("roomType")
                    dtCurDate = dr("dtDate")
                    dsmfgress.Rows.Add(row)
                Loop While dr.Read

                mfgress.DataSource = dsmfgress

            End If
        End With
    End Sub
    ''' <summary>
    ''' Fills the tour-operator grid in the same way as FillResortAllotment. It calls spToRoomStatus
    ''' with the selected tour operator as a sixth argument and reads the master grid's cell Text
    ''' rather than Value.
    ''' </summary>
    Private Sub FillToAllotment()
        Dim ldr As SqlDataReader

        Dim dtCurDate As Date

        Dim intcntr As Integer
        Dim intrelease As Integer
        Dim introomtype As Integer
        Dim introomctgyid As Integer

        Dim strroomdeactivate As String
        Dim dtactivate As String
        Dim dtdeactivate As String

        Dim rowTo As DataRow
        Dim strNoPax As String
        Dim blnExists As Boolean
        Dim strOccupied As String
        Dim intcnt As Integer
        Dim second As Integer
        Dim strroomtype As String
        Dim intRoomTypeAlloted As Integer
        Dim dblocppersen As Double
        Dim intcurrentpage As Integer
        Dim intrecsperpage As Integer

        Dim strSQL As String

        With objfrmReservationDetails1

            dtactivate = "'" & Format(dtarrdate, "yyyy/MM/dd") & "'"
            dtdeactivate = "'" & Format(dtdepdate, "yyyy/MM/dd") & "'"

            strroomdeactivate = Nothing

            intrelease = 0

            For intcntr = 0 To objfrmReservationDetails1.ugMasterGrid.Rows.Count - 1


                If Val(objfrmReservationDetails1.ugMasterGrid.Rows(intcntr).Cells(13).Text) <> 0 Then
                    If introomctgyid <> objfrmReservationDetails1.ugMasterGrid.Rows(intcntr).Cells(13).Text Then
                        strroomdeactivate = strroomdeactivate & Val(objfrmReservationDetails1.ugMasterGrid.Rows(intcntr).Cells(13).Text) & ","
                        intrelease = intrelease + 1
                    End If
                End If
            Next intcntr

            ' Trims and quotes the id list in the same way as the resort fill, so an empty list is
            ' sent as ''.
            If Len(strroomdeactivate) > 0 Then strroomdeactivate = Mid(strroomdeactivate, 1, Len(strroomdeactivate) - 1)
            strroomdeactivate = "'" & strroomdeactivate & "'"
            Try
                strSQL = "spToRoomStatus " & dtactivate & "," & dtdeactivate & "," & _
                objfrmReservationDetails1.cmbResortName.SelectedValue & "," & GintCompanyID & "," & strroomdeactivate _
        & " ," & objfrmReservationDetails1.cmbTOName.SelectedValue
                ldr = objclscommRes.fnReturnRecordset(strSQL)

            Catch ex As Exception
                MsgBox(ex.Message)
                Exit Sub
            End Try
            ' With no rows, this grid is hidden and the first tab is selected, but the tab control
            ' stays enabled.
            If ldr.HasRows = False Then
                FiesMsgBox.Show("No details avilable for selected Tour Operator", gstrMsgBoxCaption, FiesMsgBox.CYButtons.Abort, FiesMsgBox.CYIcon.Information)
                mfgTo.Visible = False
                SSTab1.Tabs(0).Selected = True
            Else
                introomtype = ldr("noofroomtype")
                If introomtype = 0 Then
                    MsgBox("No Room type is available", MsgBoxStyle.Information, gstrMsgBoxCaption)
                    Exit Sub
                End If
                second = 0
                intcnt = second + 1
                intrecsperpage = ldr("noofrecord")

                intRoomTypeAlloted = introomtype * 1 + 1
                dsmfgTo.Columns.Add()
                dsmfgTo.Columns(0).ColumnName = "Date"
                blnExists = False
                ' The summary columns are fixed at index 2 here as well, matching the resort
                ' layout.
                intRoomTypeAlloted = 2
                Do
                    If strroomtype <> CStr(ldr("roomType")) Then
                        If blnExists = False Then
                            dsmfgTo.Columns.Add()
                            dsmfgTo.Columns(second + 1).ColumnName = ldr("roomType")

                        End If
                        If strroomtype <> "" Then
                            intcurrentpage = intcurrentpage + 1
                            intcnt = second + 1
                        Else
                            If blnExists = False Then
                                dsmfgTo.Columns.Add()
                                dsmfgTo.Columns(intRoomTypeAlloted).ColumnName = "Total Pax"

                                dsmfgTo.Columns.Add()
                                dsmfgTo.Columns(intRoomTypeAlloted + 1).ColumnName = "Alloted"
                                dsmfgTo.Columns.Add()
                                ' This layout names the third summary column Occupied, where the
                                ' resort grid uses Occupancy.
                                dsmfgTo.Columns(intRoomTypeAlloted + 2).ColumnName = "Occupied"
                                dsmfgTo.Columns.Add()
                                dsmfgTo.Columns(intRoomTypeAlloted + 3).ColumnName = "Available"
                                dsmfgTo.Columns.Add()
                                dsmfgTo.Columns(intRoomTypeAlloted + 4).ColumnName = "Occupied %"
                                blnExists = True
                            End If

                        End If
                    End If
                    rowTo = dsmfgTo.NewRow
                    rowTo(0) = Mid(ldr("dtDate"), 1, 11)

                    rowTo(1) = ldr("occupied")
                    rowTo(intRoomTypeAlloted) = Val(rowTo(intRoomTypeAlloted).ToString) + ldr("noofPax")
                    rowTo(intRoomTypeAlloted + 1) = ldr("alloted")
                    ' strOccupied is reset to an empty string after each row, so Val gives 0 and
                    ' the column gets only this record's occupied count.
                    strOccupied = Val(strOccupied) + Val(ldr("occupied"))
                    rowTo(intRoomTypeAlloted + 2) = strOccupied

                    rowTo(intRoomTypeAlloted + 3) = Val(rowTo(intRoomTypeAlloted + 1).ToString) - Val(strOccupied)
                    If Val(rowTo(intRoomTypeAlloted + 1)) = 0 Then
                        dblocppersen = 0
                    Else
                        ' The percentage is formatted to two decimals and then stored as a Double,
                        ' so 4 of 10 is kept as 40. Zero alloted keeps it at 0.
                        dblocppersen = Format((Val(strOccupied) / Val(rowTo(intRoomTypeAlloted + 1)).ToString * 100), "###0.00")
                    End If
                    intcnt = intcnt + 1
                    rowTo(intRoomTypeAlloted + 4) = dblocppersen
                    dsmfgTo.Rows.Add(rowTo)

                    strNoPax = ""
                    strOccupied = ""
                    dblocppersen = 0
                    strroomtype = ldr("roomType")
                    dtCurDate = ldr("dtDate").ToString

                Loop While ldr.Read
                ' The table is bound only after every record has become a row.
                mfgTo.DataSource = dsmfgTo
            End If
        End With
    End Sub
    'UPGRADE_WARNING: Event lblroomtype.Click may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    Private Sub lblroomtype_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblroomtype.Click

    End Sub

    'UPGRADE_WARNING: Event lblroomcategory.Click may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    Private Sub lblroomcategory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblroomcategory.Click

    End Sub

    'UPGRADE_WARNING: Event lbldepdate.Click may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    Private Sub lbldepdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbldepdate.Click

    End Sub

    'UPGRADE_WARNING: Event lblarrdate.Click may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    Private Sub lblarrdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblarrdate.Click

    End Sub

    'UPGRADE_WARNING: Event lblto.Click may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    Private Sub lblto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblto.Click

    End Sub

    'UPGRADE_WARNING: Event lblresortname.Click may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    Private Sub lblresortname_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblresortname.Click

    End Sub
End Class
