Imports System.Data
Imports System.Data.SqlClient
Imports VB = Microsoft.VisualBasic
Imports System.Math
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System.Drawing.Printing
Imports CrystalDecisions.Windows
Imports IxdeVia.mReservation
Imports Infragistics
Imports Infragistics.Win
Imports System.Windows.Forms
Imports CrystalDecisions.Windows.Forms
Imports CaldanixMessageBox
Imports CaldanixMessageBox.CaldanixMsgBox
Partial Friend Class FfrmResEntry
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Checks stop sales in four passes, in this order: resort-wide headers with no detail rows,
    ''' tour-operator headers, headers for the tour operator and resort together, then each grid
    ''' row's room category. The first pass that finds a match shows the stop period and returns
    ''' True. If none match, the result is False. The header passes use the form's arrival and
    ''' departure pickers, while the room-category pass uses each row's own dates.
    ''' </summary>
    Private Function fnCheckStopSales() As Boolean

        Dim rsstopsales As SqlDataReader = Nothing
        Dim rds As SqlDataReader = Nothing
        Dim inti As Integer
        Dim strStopSalesqry As String
        Dim strTOcondition As String
        Try
            strTOcondition = Nothing
            ' With no resort chosen, strTOcondition stays Nothing, so the first pass is filtered
            ' only by company, status and dates.
            If objfrmReservationDetails1.cmbResortName.SelectedIndex > -1 Then
                strTOcondition = " and (TourOperatorID is null and ResortID= " & objfrmReservationDetails1.cmbResortName.SelectedValue & ")"
            End If
            ' The three OR clauses catch any overlap between the stay and the stop period: a stop
            ' starting inside the stay, one ending inside it, or one starting before arrival and
            ' ending after departure. For a stay from day 10 to day 15, a stop from day 1 to day
            ' 20 matches only the third clause. The left join with b.companyID is null keeps only
            ' headers that have no detail rows. Dates are sent as yyyy/MM/dd text.
            strStopSalesqry = "select count(1) as [ww] from stopsalesheader a " _
                 & "left outer join " _
                 & " stopsalesdetails b " _
                 & " on " _
                 & "  a.companyid=b.companyid and a.stopsalesid=b.stopsalesheadid where cancelled = 0 and Confirmed =1 " _
                 & " and a.companyID=" & GintCompanyID & " and (( a.FromDate between '" & Format(DTPArrDate.Value, "yyyy/MM/dd") & "' and '" & _
               Format(DTPDepDate.Value, "yyyy/MM/dd") & "') or (a.todate between '" & Format(DTPArrDate.Value, "yyyy/MM/dd") & "' and '" & _
                Format(DTPDepDate.Value, "yyyy/MM/dd") & "') or (a.FromDate <'" & Format(DTPArrDate.Value, "yyyy/MM/dd") & _
                "' and a.ToDate >'" & Format(DTPDepDate.Value, "yyyy/MM/dd") & "'))  and b.companyID is null " & strTOcondition
            rsstopsales = objclscommRes.fnReturnRecordset(strStopSalesqry)
            ' Val turns the count in the reader's first column into a number. Zero means no
            ' matching header, so the next pass runs.
            If Val(rsstopsales.GetValue(0)) = 0 Then
                fnCheckStopSales = False
            Else
                ' The same filter runs again to fetch a FromDate and ToDate pair for the message.
                ' With several matches, only the values read from the returned reader are shown.
                strStopSalesqry = "select a.FromDate,a.ToDate from stopsalesheader a " _
                      & "left outer join " _
                      & " stopsalesdetails b " _
                      & " on " _
                      & "  a.companyid=b.companyid and a.stopsalesid=b.stopsalesheadid where cancelled = 0 and Confirmed =1 " _
                      & " and a.companyID=" & GintCompanyID & " and (( a.FromDate between '" & Format(DTPArrDate.Value, "yyyy/MM/dd") & "' and '" &
                Format(DTPDepDate.Value, "yyyy/MM/dd") & "') or (a.todate between '" & Format(DTPArrDate.Value, "yyyy/MM/dd") & "' and '" &
                 Format(DTPDepDate.Value, "yyyy/MM/dd") & "') or (a.FromDate <'" & Format(DTPArrDate.Value, "yyyy/MM/dd") &
                 "' and a.ToDate >'" & Format(DTPDepDate.Value, "yyyy/MM/dd") & "'))  and b.companyID is null " & strTOcondition
                rds = objclscommRes.fnReturnRecordset(strStopSalesqry)
                CaldanixMsgBox.Show("Sales stopped to the Resort - " & objfrmReservationDetails1.cmbResortName.Text & " From " & rds.GetValue(0) & " To " & rds.GetValue(1), _
                    gstrMsgBoxCaption, CYButtons.OKOnly, CYIcon.Information)
                Return True
            End If
            ' When no tour operator is chosen, strTOcondition keeps the resort condition from the
            ' first pass, so this pass repeats that filter without the detail join.
            If objfrmReservationDetails1.cmbTOName.SelectedIndex > -1 Then
                strTOcondition = " and (ResortID is null and TourOperatorID= " & objfrmReservationDetails1.cmbTOName.SelectedValue & ")"
            End If
            rsstopsales.Close()
            ' Unlike the first pass, this query reads StopSalesHeader alone with no details join,
            ' so headers that do have detail rows count here too.
            strStopSalesqry = "select count(1) as [ww] from StopSalesHeader where cancelled = 0 and Confirmed =1 " _
                        & " and companyID=" & GintCompanyID & " and (( FromDate between '" & Format(DTPArrDate.Value, "yyyy/MM/dd") & "' and '" & _
                      Format(DTPDepDate.Value, "yyyy/MM/dd") & "') or (todate between '" & Format(DTPArrDate.Value, "yyyy/MM/dd") & "' and '" & _
                       Format(DTPDepDate.Value, "yyyy/MM/dd") & "') or (FromDate <'" & Format(DTPArrDate.Value, "yyyy/MM/dd") &
                       "' and ToDate >'" & Format(DTPDepDate.Value, "yyyy/MM/dd") & "')) " & strTOcondition
            rsstopsales = objclscommRes.fnReturnRecordset(strStopSalesqry)
            If Val(rsstopsales.GetValue(0)) = 0 Then
                fnCheckStopSales = False
            Else
                strStopSalesqry = "select FromDate,ToDate from StopSalesHeader where cancelled = 0 and Confirmed =1 " _
                          & " and companyID=" & GintCompanyID & " and (( FromDate between '" & Format(DTPArrDate.Value, "yyyy/MM/dd") & "' and '" &
                      Format(DTPDepDate.Value, "yyyy/MM/dd") & "') or (todate between '" & Format(DTPArrDate.Value, "yyyy/MM/dd") & "' and '" &
                       Format(DTPDepDate.Value, "yyyy/MM/dd") & "') or (FromDate <'" & Format(DTPArrDate.Value, "yyyy/MM/dd") & "' and ToDate >'" & _
                       Format(DTPDepDate.Value, "yyyy/MM/dd") & "')) " & strTOcondition
                rds = objclscommRes.fnReturnRecordset(strStopSalesqry)
                CaldanixMsgBox.Show("Sales stopped to the Tour Operator - " & objfrmReservationDetails1.cmbTOName.Text & " From " & rds.GetValue(0) & " To " & rds.GetValue(1), _
                    gstrMsgBoxCaption, CYButtons.OKOnly, CYIcon.Information)
                Return True
            End If
            rsstopsales.Close()
            ' The combined condition needs both lists to have a selection. Otherwise the condition
            ' left by the previous pass is reused.
            If objfrmReservationDetails1.cmbTOName.SelectedIndex > -1 And objfrmReservationDetails1.cmbResortName.SelectedIndex > -1 Then
                strTOcondition = " and (ResortID =" & objfrmReservationDetails1.cmbResortName.SelectedValue & " and TourOperatorID= " & objfrmReservationDetails1.cmbTOName.SelectedValue & ")"
            End If
            strStopSalesqry = "select count(1) as [ww] from StopSalesHeader where cancelled = 0 and Confirmed =1 " _
                     & " and companyID=" & GintCompanyID & " and (( FromDate between '" & Format(DTPArrDate.Value, "yyyy/MM/dd") & "' and '" &
                    Format(DTPDepDate.Value, "yyyy/MM/dd") & "') or (todate between '" & Format(DTPArrDate.Value, "yyyy/MM/dd") & "' and '" &
                     Format(DTPDepDate.Value, "yyyy/MM/dd") & "') or (FromDate <'" & Format(DTPArrDate.Value, "yyyy/MM/dd") & "' and ToDate >'" &
                     Format(DTPDepDate.Value, "yyyy/MM/dd") & "')) " & strTOcondition
            rsstopsales = objclscommRes.fnReturnRecordset(strStopSalesqry)
            ' This query text is built before the count is tested, but it runs only when the count
            ' is nonzero.
            strStopSalesqry = "select FromDate,ToDate from StopSalesHeader where cancelled = 0 and Confirmed =1 " _
                      & " and companyID=" & GintCompanyID & " and (( FromDate between '" & Format(DTPArrDate.Value, "yyyy/MM/dd") & "' and '" &
                    Format(DTPDepDate.Value, "yyyy/MM/dd") & "') or (todate between '" & Format(DTPArrDate.Value, "yyyy/MM/dd") & "' and '" &
                     Format(DTPDepDate.Value, "yyyy/MM/dd") & "') or (FromDate <'" & Format(DTPArrDate.Value, "yyyy/MM/dd") & "' and ToDate >'" &
                     Format(DTPDepDate.Value, "yyyy/MM/dd") & "')) " & strTOcondition
            If Val(rsstopsales.GetValue(0)) = 0 Then
                fnCheckStopSales = False
            Else
                rds = objclscommRes.fnReturnRecordset(strStopSalesqry)
                CaldanixMsgBox.Show("Sales stopped from Tour Operator - " & objfrmReservationDetails1.cmbTOName.Text & " to Resort - " & _
                    objfrmReservationDetails1.cmbResortName.Text & " From " & rds.GetValue(0) & " To " & rds.GetValue(1), _
                    gstrMsgBoxCaption, CYButtons.OKOnly, CYIcon.Information)
                Return True
            End If

            ' Rows run from 0 to Rows.Count - 2, so the last grid row is not checked. In each row,
            ' cell 1 holds the room category ID, cell 9 the arrival date and cell 10 the departure
            ' date.
            For inti = 0 To ugItemDetails.Rows.Count - 2
                ' Resort-level room-category stop: a header with no tour operator and the chosen
                ' resort, matched against the detail row's own date range. Any returned row counts
                ' as a match, so HasRows decides the result instead of a count.
                strStopSalesqry = "select b.fromdate fdate ,b.todate tdate from stopsalesheader a,stopsalesdetails b " _
                                & "Where A.confirmed = 1  And A.cancelled = 0  and a.companyid=b.companyid and  b.droomcategoryid= " & _
                                 ugItemDetails.Rows(inti).Cells(1).Value & " and a.stopsalesid=b.stopsalesheadid and A.touroperatorid is null " _
                                & " and a.companyid=" & GintCompanyID & " and a.resortid =" & _
                     objfrmReservationDetails1.cmbResortName.SelectedValue & " and (('" & Format(ugItemDetails.Rows(inti).Cells(10).Value, "yyyy/MM/dd") & "' between b.fromdate and b.todate) or " _
                     & " ('" & Format(ugItemDetails.Rows(inti).Cells(9).Value, "yyyy/MM/dd") & "' between b.fromdate and b.todate) or " _
                     & " ('" & Format(ugItemDetails.Rows(inti).Cells(9).Value, "yyyy/MM/dd") & " ' < isnull(b.fromdate,0) and " _
                     & "('" & Format(ugItemDetails.Rows(inti).Cells(10).Value, "yyyy/MM/dd") & " ' > isnull(b.todate,0))))"

                ' The previous reader is closed before the variable is reassigned, so at most one
                ' reader held in rsstopsales is open at a time.
                rsstopsales.Close()
                rsstopsales = objclscommRes.fnReturnRecordset(strStopSalesqry)
                If rsstopsales.HasRows = True Then
                    CaldanixMsgBox.Show("Stop sales done for this Resort - " & objfrmReservationDetails1.cmbResortName.Text _
                                        & " in Roomcategory - " & " " & ugItemDetails.Rows(inti).Cells(1).Text _
                                     & " From " & rsstopsales.GetValue(0) & " To " & rsstopsales.GetValue(1), _
                                  gstrMsgBoxCaption, CYButtons.OKOnly, CYIcon.Information)
                    Return True
                Else
                    fnCheckStopSales = False
                End If
                ' Tour-operator-and-resort room-category stop, limited to headers flagged
                ' roomcategory = 1. isnull maps a missing detail date to 0 before comparing. This
                ' query runs through objclscommres1, not objclscommRes.
                strStopSalesqry = "select b.fromdate fdate ,b.todate tdate from  stopsalesheader a,stopsalesdetails b " _
                                & "Where A.confirmed = 1  And A.cancelled = 0 And A.roomcategory = 1 and a.companyid=b.companyid and  b.droomcategoryid= " & _
                                 ugItemDetails.Rows(inti).Cells(1).Value & " and a.stopsalesid=b.stopsalesheadid and A.touroperatorid= " _
                                & objfrmReservationDetails1.cmbTOName.SelectedValue & " and a.companyid=" & GintCompanyID & " and a.resortid =" & _
                     objfrmReservationDetails1.cmbResortName.SelectedValue & " and (('" & Format(ugItemDetails.Rows(inti).Cells(9).Value, "yyyy/MM/dd") & "' between isnull(b.fromdate,0) and isnull(b.todate,0)) or " _
                     & " ('" & Format(ugItemDetails.Rows(inti).Cells(10).Value, "yyyy/MM/dd") & "' between isnull(b.fromdate,0) and isnull(b.todate,0)) or " _
                     & " ('" & Format(ugItemDetails.Rows(inti).Cells(9).Value, "yyyy/MM/dd") & " ' < isnull(b.fromdate,0) and " _
                     & "'" & Format(ugItemDetails.Rows(inti).Cells(10).Value, "yyyy/MM/dd") & " ' > isnull(b.todate,0)))"

                rsstopsales.Close()
                rsstopsales = objclscommres1.fnReturnRecordset(strStopSalesqry)
                If rsstopsales.HasRows = True Then
                    ' The row's room category text is copied into CmbRoomCategory before the
                    ' message reads it back, so the combo shows the stopped category afterwards.
                    CmbRoomCategory.Text = ugItemDetails.Rows(inti).Cells(1).Text
                    CaldanixMsgBox.Show("Stop sales done for this Tour Operator - " & objfrmReservationDetails1.cmbTOName.Text _
                   & " to Resort - " & objfrmReservationDetails1.cmbResortName.Text & " in Roomcategory - " & " " & CmbRoomCategory.Text _
                                  & " From " & rsstopsales.GetValue(0) & " To " & rsstopsales.GetValue(1), _
                                  gstrMsgBoxCaption, CYButtons.OKOnly, CYIcon.Information)

                    Return True
                Else
                    fnCheckStopSales = False
                End If

            Next inti
        Catch ex As Exception
            ' True is only ever returned through Return, and the result is otherwise set only to
            ' False. So an exception ends with False, the same as finding no stop.
            CaldanixMsgBox.Show(ex.Message, gstrMsgBoxCaption, CYButtons.OKOnly, CYIcon.Information)
        Finally
            ' Readers left open by an early Return or an exception are closed here.
            If rsstopsales IsNot Nothing AndAlso Not rsstopsales.IsClosed Then rsstopsales.Close()
            If rds IsNot Nothing AndAlso Not rds.IsClosed Then rds.Close()
        End Try
    End Function
    ''' <summary>
    ''' Serialises the whole item grid into gstrresult2, with cells joined by tabs and each row
    ''' ended by a line feed. It always returns True.
    ''' </summary>
    Public Function GetFlexGridDataString() As Boolean
        Dim inti, intJ As Integer
        Dim strRowContent As String = Nothing

        GetFlexGridDataString = True
        gstrresult2 = ""

        ' strRowContent is not reset per row, so it accumulates every row. With two rows of cells
        ' a,b and c,d, the result is a, tab, b, LF, c, tab, d, LF.
        For inti = 0 To ugItemDetails.Rows.Count - 1

            For intJ = 0 To ugItemDetails.DisplayLayout.Bands(0).Columns.Count - 1

                strRowContent = strRowContent + ugItemDetails.Rows(inti).Cells(intJ).Text + vbTab
            Next intJ

            ' Removes the tab after the last cell of the row just added. The length test is on the
            ' whole accumulated text, so a first row whose text is a single tab keeps that tab.
            If Len(strRowContent) > 2 Then
                strRowContent = strRowContent.Remove((strRowContent.Length - 1))
            End If

            strRowContent = strRowContent & vbLf
        Next inti
        gstrresult2 = strRowContent


    End Function
    Private Sub CmbRoomCategory_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbRoomCategory.SelectedValueChanged

    End Sub
    Private Sub ugItemDetails_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ugItemDetails.Leave


    End Sub
    ''' <summary>
    ''' Does two jobs when the grid loses focus: shows a status-bar hint for the active column, then
    ''' fills in any row whose Dep Date is not a valid date.
    ''' </summary>
    Private Sub ugItemDetails_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ugItemDetails.LostFocus
        Dim blnActiveRow As Boolean
        Dim inti, intj As Integer
        Dim strstatusbartext As String
        Try
            blnActiveRow = False
            ' Scans every cell for the activated one. The inner Exit For ends the column loop and
            ' the outer check ends the row loop, so blnActiveRow is True only if some cell is
            ' activated.
            For inti = 0 To ugItemDetails.Rows.Count - 1

                For intj = 0 To ugItemDetails.DisplayLayout.Bands(0).Columns.Count - 1
                    If ugItemDetails.Rows(inti).Cells(intj).Activated Then
                        blnActiveRow = True
                        Exit For
                    Else
                        blnActiveRow = False
                    End If
                Next intj

                If blnActiveRow = True Then Exit For
            Next inti

            ' The hint is shown only while blnLostFocus is set. A column key not listed below
            ' leaves the status text unchanged.
            If blnLostFocus And blnActiveRow = True Then
                strstatusbartext = ugItemDetails.ActiveCell.Column.Key
                If strstatusbartext = "Room Category" Then
                    StatusBar1.Panels(0).Text = "Select Room Category..."
                ElseIf strstatusbartext = "Room Type" Then
                    StatusBar1.Panels(0).Text = "Select Room Type..."
                ElseIf strstatusbartext = "Meal Plan" Then
                    StatusBar1.Panels(0).Text = "Select Meal Plan..."
                ElseIf strstatusbartext = "Rooms" Then
                    StatusBar1.Panels(0).Text = "Enter No of Rooms..."
                ElseIf strstatusbartext = "Total Pax" Then
                    StatusBar1.Panels(0).Text = "Enter No of Total Pax..."
                ElseIf strstatusbartext = "Adult" Then
                    StatusBar1.Panels(0).Text = "Enter No of Adults..."
                ElseIf strstatusbartext = "Child" Then
                    StatusBar1.Panels(0).Text = "Enter No of Child..."
                ElseIf strstatusbartext = "Arr Date" Then
                    StatusBar1.Panels(0).Text = "Select Arrival Date"
                ElseIf strstatusbartext = "Dep Date" Then
                    StatusBar1.Panels(0).Text = "Select Departure Date"
                ElseIf strstatusbartext = "Free Nights" Then
                    StatusBar1.Panels(0).Text = "Select Free Nights"
                ElseIf strstatusbartext = "Infant" Then
                    StatusBar1.Panels(0).Text = "Enter No of  Infant.."
                ElseIf strstatusbartext = "TL" Then
                    StatusBar1.Panels(0).Text = "Enter No of  Tour Leader.."
                End If
            End If
            ' Any row whose Dep Date text fails IsDate, blank ones included, gets the form's
            ' departure date from DTPDepDate.
            For inti = 0 To ugItemDetails.Rows.Count - 1
                If IsDate(ugItemDetails.Rows(inti).Cells.Item("Dep Date").Text) = False Then
                    ugItemDetails.Rows(inti).Cells.Item("Dep Date").Value = DTPDepDate.Value
                End If
            Next inti
        Catch ex As Exception
            CaldanixMsgBox.Show(ex.Message, gstrMsgBoxCaption, CYButtons.OKOnly, CYIcon.Information)
        End Try


    End Sub
    ''' <summary>
    ''' This handler has no Handles clause, so it runs only if attached elsewhere.
    ''' CmbRoomCategory_KeyPress1 is the one bound to the combo's KeyPress.
    ''' </summary>
    Private Sub CmbRoomCategory_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)


    End Sub
    Private Sub CmbRoomCategory_KeyPress1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CmbRoomCategory.KeyPress


    End Sub
    Private Sub CmbRoomCategory_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbRoomCategory.SelectedIndexChanged

    End Sub
    ''' <summary>
    ''' These date-picker focus handlers also have no Handles clause. If attached, GotFocus shows a
    ''' hint and Leave clears it.
    ''' </summary>
    Private Sub DTPArrDate_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        StatusBar1.Panels(0).Text = ""

    End Sub

    Private Sub DTPDepDate_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        StatusBar1.Panels(0).Text = ""

    End Sub

    Private Sub DTPDepDate_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        StatusBar1.Panels(0).Text = "Select Departure Date"

    End Sub

    Private Sub DTPArrDate_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        StatusBar1.Panels(0).Text = "Select Arrival Date"

    End Sub

End Class
