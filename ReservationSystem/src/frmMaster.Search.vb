' Narrows the rows shown in ugMasterGrid to those whose chosen column begins with the text typed
' in txtsearch. Search reads two pieces of form state. Me.Tag picks the master list that is
' loaded, and cboSearch.Text names the column to search in that list. Each matching pair of values
' maps to a fixed column position in band 0. There, earlier filters are cleared and one Like
' condition ending in a wildcard is added. The grid's column order must therefore stay in step
' with these positions, and the combo labels must match the literals here exactly.
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine

Imports Microsoft.Win32
Imports System.Drawing.Printing
Imports System.ComponentModel
Imports FlightSchedule.clsFlightShedule

Imports CrystalDecisions.ReportSource
Imports System.Drawing.Drawing2D

Imports Microsoft.VisualBasic.DateAndTime
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win.UltraWinDock
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.Misc
Partial Public Class frmMaster
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Applies at most one column filter per call. If Tag or the combo label matches none of the
    ''' listed strings, nothing changes and any earlier filter stays in force; the exception is
    ''' "TikerHandle", which clears first. Columns are addressed by integer position, never by key,
    ''' and no branch filters position 0.
    ''' </summary>
    Private Sub Search()
        Dim sSearchString, sTempString, sCntryString As String
        sSearchString = Nothing
        sTempString = "Country "
        sCntryString = "Market"
        ' Tag is an Object, so each Case compares it with a string literal. The literals are
        ' capitalised differently ("Market" against "country", "City" against "resort"), and
        ' whatever the caller stores in Tag must match the spelling written here.
        Select Case Me.Tag
            ' Market list: the code is at position 1 and the name at position 2.
            Case "Market"
                If cboSearch.Text = "Market Code" Then
                    ' Clearing every column filter of band 0 before adding the new condition keeps
                    ' searches from stacking. Without it, searching "Market Code" and then "Market
                    ' Name" would show only rows matching both prefixes.
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters.ClearAllFilters()
                    ' Appending "*" turns the Like into a prefix match: typing "EU" builds the
                    ' pattern "EU*", which keeps rows whose code begins with EU. An empty search
                    ' box builds just "*", the broadest pattern. Any * the user types goes into
                    ' the pattern unchanged and also acts as a wildcard.
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters(1).FilterConditions.Add(FilterComparisionOperator.Like, txtsearch.Text & "*")
                    ' Leaves the procedure at once. Every branch below follows the same clear,
                    ' add, exit pattern.
                    Exit Sub
                ElseIf cboSearch.Text = "Market Name" Then
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters.ClearAllFilters()
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters(2).FilterConditions.Add(FilterComparisionOperator.Like, txtsearch.Text & "*")
                    Exit Sub
                End If


            ' Country list: "Market Code" sits at position 1 here, as in the Market list. The
            ' country rows therefore carry their market code ahead of their own code (2), name
            ' (3), telephone code (4) and nationality (5).
            Case "country"
                If cboSearch.Text = "Market Code" Then
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters.ClearAllFilters()
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters(1).FilterConditions.Add(FilterComparisionOperator.Like, txtsearch.Text & "*")
                    Exit Sub
                ElseIf cboSearch.Text = "Country Code" Then
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters.ClearAllFilters()
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters(2).FilterConditions.Add(FilterComparisionOperator.Like, txtsearch.Text & "*")
                    Exit Sub
                ElseIf cboSearch.Text = "Country Name" Then
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters.ClearAllFilters()
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters(3).FilterConditions.Add(FilterComparisionOperator.Like, txtsearch.Text & "*")
                    Exit Sub
                ElseIf cboSearch.Text = "TelePhone Code" Then
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters.ClearAllFilters()
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters(4).FilterConditions.Add(FilterComparisionOperator.Like, txtsearch.Text & "*")
                    Exit Sub
                ElseIf cboSearch.Text = "Nationality" Then
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters.ClearAllFilters()
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters(5).FilterConditions.Add(FilterComparisionOperator.Like, txtsearch.Text & "*")
                    Exit Sub
                End If

            ' Resort list with seven searchable columns at positions 1 to 7. The labels "Name",
            ' "Atoll", "Phone No", "Fax No", "Email ID" and "Contact Person" use the same
            ' positions 2 to 7 as the "Resortagent" branch, so both grids must share that column
            ' layout.
            Case "resort"
                If cboSearch.Text = "Resort Code" Then
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters.ClearAllFilters()
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters(1).FilterConditions.Add(FilterComparisionOperator.Like, txtsearch.Text & "*")
                    Exit Sub
                ElseIf cboSearch.Text = "Name" Then
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters.ClearAllFilters()
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters(2).FilterConditions.Add(FilterComparisionOperator.Like, txtsearch.Text & "*")
                    Exit Sub
                ElseIf cboSearch.Text = "Atoll" Then
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters.ClearAllFilters()
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters(3).FilterConditions.Add(FilterComparisionOperator.Like, txtsearch.Text & "*")
                    Exit Sub
                ElseIf cboSearch.Text = "Phone No" Then
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters.ClearAllFilters()
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters(4).FilterConditions.Add(FilterComparisionOperator.Like, txtsearch.Text & "*")
                    Exit Sub
                ElseIf cboSearch.Text = "Fax No" Then
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters.ClearAllFilters()
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters(5).FilterConditions.Add(FilterComparisionOperator.Like, txtsearch.Text & "*")
                    Exit Sub
                ElseIf cboSearch.Text = "Email ID" Then
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters.ClearAllFilters()
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters(6).FilterConditions.Add(FilterComparisionOperator.Like, txtsearch.Text & "*")
                    Exit Sub
                ElseIf cboSearch.Text = "Contact Person" Then
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters.ClearAllFilters()
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters(7).FilterConditions.Add(FilterComparisionOperator.Like, txtsearch.Text & "*")
                    Exit Sub
                End If

            ' City list: position 1 holds the country code, 2 the city code, 3 the name, 4 the
            ' area code, and 5 and 6 the two zip code bounds.
            Case "City"
                If cboSearch.Text = "Country Code" Then
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters.ClearAllFilters()
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters(1).FilterConditions.Add(FilterComparisionOperator.Like, txtsearch.Text & "*")
                    Exit Sub
                ElseIf cboSearch.Text = "CityCode" Then
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters.ClearAllFilters()
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters(2).FilterConditions.Add(FilterComparisionOperator.Like, txtsearch.Text & "*")
                    Exit Sub
                ElseIf cboSearch.Text = "City Name" Then
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters.ClearAllFilters()
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters(3).FilterConditions.Add(FilterComparisionOperator.Like, txtsearch.Text & "*")
                    Exit Sub
                ElseIf cboSearch.Text = "Area Code" Then
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters.ClearAllFilters()
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters(4).FilterConditions.Add(FilterComparisionOperator.Like, txtsearch.Text & "*")
                    Exit Sub
                ElseIf cboSearch.Text = "Zip Code From" Then
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters.ClearAllFilters()
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters(5).FilterConditions.Add(FilterComparisionOperator.Like, txtsearch.Text & "*")
                    Exit Sub
                ElseIf cboSearch.Text = "Zip Code To" Then
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters.ClearAllFilters()
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters(6).FilterConditions.Add(FilterComparisionOperator.Like, txtsearch.Text & "*")
                    Exit Sub
                End If
            ' Person list: the code is at position 1 and the details at position 2.
            Case "Person"
                If cboSearch.Text = "Person Code" Then
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters.ClearAllFilters()
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters(1).FilterConditions.Add(FilterComparisionOperator.Like, txtsearch.Text & "*")
                    Exit Sub
                ElseIf cboSearch.Text = "Person Details" Then
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters.ClearAllFilters()
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters(2).FilterConditions.Add(FilterComparisionOperator.Like, txtsearch.Text & "*")
                    Exit Sub
                End If

            ' Room category list: the code is at 1 and the description at 2.
            Case "RoomCategory"
                If cboSearch.Text = "Room Category Code" Then
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters.ClearAllFilters()
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters(1).FilterConditions.Add(FilterComparisionOperator.Like, txtsearch.Text & "*")
                    Exit Sub
                ElseIf cboSearch.Text = "Description" Then
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters.ClearAllFilters()
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters(2).FilterConditions.Add(FilterComparisionOperator.Like, txtsearch.Text & "*")
                    Exit Sub
                End If

            ' Meal plan list: the code is at 1 and the description at 2.
            Case "MealsPlan"
                If cboSearch.Text = "Meal Code" Then
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters.ClearAllFilters()
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters(1).FilterConditions.Add(FilterComparisionOperator.Like, txtsearch.Text & "*")
                    Exit Sub
                ElseIf cboSearch.Text = "Meal Description" Then
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters.ClearAllFilters()
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters(2).FilterConditions.Add(FilterComparisionOperator.Like, txtsearch.Text & "*")
                    Exit Sub
                End If

            ' Transfer type list: the code is at 1 and the description at 2.
            Case "TransferType"
                If cboSearch.Text = "Transfer Type Code" Then
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters.ClearAllFilters()
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters(1).FilterConditions.Add(FilterComparisionOperator.Like, txtsearch.Text & "*")
                    Exit Sub
                ElseIf cboSearch.Text = "Transfer Type Description" Then
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters.ClearAllFilters()
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters(2).FilterConditions.Add(FilterComparisionOperator.Like, txtsearch.Text & "*")
                    Exit Sub
                End If

            ' Sales person list: unlike most lists, position 1 holds a name rather than a code,
            ' and position 2 holds the target type.
            Case "SalesPerson"
                If cboSearch.Text = "Sales Person Name" Then
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters.ClearAllFilters()
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters(1).FilterConditions.Add(FilterComparisionOperator.Like, txtsearch.Text & "*")
                    Exit Sub
                ElseIf cboSearch.Text = "Target Type" Then
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters.ClearAllFilters()
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters(2).FilterConditions.Add(FilterComparisionOperator.Like, txtsearch.Text & "*")
                    Exit Sub
                End If

            ' Room type list: the code is at 1, the description at 2 and the pax count at 3.
            Case "roomtype"
                If cboSearch.Text = "Room Type Code" Then
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters.ClearAllFilters()
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters(1).FilterConditions.Add(FilterComparisionOperator.Like, txtsearch.Text & "*")
                    Exit Sub
                ElseIf cboSearch.Text = "Room Description" Then
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters.ClearAllFilters()
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters(2).FilterConditions.Add(FilterComparisionOperator.Like, txtsearch.Text & "*")
                    Exit Sub
                ElseIf cboSearch.Text = "No of Pax" Then
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters.ClearAllFilters()
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters(3).FilterConditions.Add(FilterComparisionOperator.Like, txtsearch.Text & "*")
                    Exit Sub
                End If
            ' Supplement list, where the Tag is spelled "suppliment" while the labels say
            ' "Supplement". The code is at 1 and the details at 2.
            Case "suppliment"
                If cboSearch.Text = "Supplement Code" Then
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters.ClearAllFilters()
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters(1).FilterConditions.Add(FilterComparisionOperator.Like, txtsearch.Text & "*")
                    Exit Sub
                ElseIf cboSearch.Text = "Supplement Details" Then
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters.ClearAllFilters()
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters(2).FilterConditions.Add(FilterComparisionOperator.Like, txtsearch.Text & "*")
                    Exit Sub
                End If
            ' Payment list: the mode is at 1 and the show-in-voucher column at 2. The latter is
            ' matched with the same Like pattern as the other columns, not as a yes-or-no test.
            Case "Payment"
                If cboSearch.Text = "Payment Mode" Then
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters.ClearAllFilters()
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters(1).FilterConditions.Add(FilterComparisionOperator.Like, txtsearch.Text & "*")
                    Exit Sub
                ElseIf cboSearch.Text = "Show In Voucher" Then
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters.ClearAllFilters()
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters(2).FilterConditions.Add(FilterComparisionOperator.Like, txtsearch.Text & "*")
                    Exit Sub
                End If
            ' Resort agent list: the same seven labels and positions as "resort", with "Agent
            ' Code" in place of "Resort Code" at position 1.
            Case "Resortagent"
                If cboSearch.Text = "Agent Code" Then
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters.ClearAllFilters()
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters(1).FilterConditions.Add(FilterComparisionOperator.Like, txtsearch.Text & "*")
                    Exit Sub
                ElseIf cboSearch.Text = "Name" Then
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters.ClearAllFilters()
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters(2).FilterConditions.Add(FilterComparisionOperator.Like, txtsearch.Text & "*")
                    Exit Sub
                ElseIf cboSearch.Text = "Atoll" Then
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters.ClearAllFilters()
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters(3).FilterConditions.Add(FilterComparisionOperator.Like, txtsearch.Text & "*")
                    Exit Sub
                ElseIf cboSearch.Text = "Phone No" Then
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters.ClearAllFilters()
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters(4).FilterConditions.Add(FilterComparisionOperator.Like, txtsearch.Text & "*")
                    Exit Sub
                ElseIf cboSearch.Text = "Fax No" Then
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters.ClearAllFilters()
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters(5).FilterConditions.Add(FilterComparisionOperator.Like, txtsearch.Text & "*")
                    Exit Sub
                ElseIf cboSearch.Text = "Email ID" Then
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters.ClearAllFilters()
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters(6).FilterConditions.Add(FilterComparisionOperator.Like, txtsearch.Text & "*")
                    Exit Sub
                ElseIf cboSearch.Text = "Contact Person" Then
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters.ClearAllFilters()
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters(7).FilterConditions.Add(FilterComparisionOperator.Like, txtsearch.Text & "*")
                    Exit Sub
                End If
            ' Facility list, with the Tag spelled "fecilities": the code is at 1 and the
            ' description at 2.
            Case "fecilities"
                If cboSearch.Text = "Facility Code" Then
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters.ClearAllFilters()
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters(1).FilterConditions.Add(FilterComparisionOperator.Like, txtsearch.Text & "*")
                    Exit Sub
                ElseIf cboSearch.Text = "Facility Description" Then
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters.ClearAllFilters()
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters(2).FilterConditions.Add(FilterComparisionOperator.Like, txtsearch.Text & "*")
                    Exit Sub
                End If
            ' Special request list: the code is at 1 and the description at 2. The Tag
            ' "specialRequest" is camel-cased and must be stored that way.
            Case "specialRequest"
                If cboSearch.Text = "Special Request Code" Then
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters.ClearAllFilters()
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters(1).FilterConditions.Add(FilterComparisionOperator.Like, txtsearch.Text & "*")
                    Exit Sub
                ElseIf cboSearch.Text = "Special Request Description" Then
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters.ClearAllFilters()
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters(2).FilterConditions.Add(FilterComparisionOperator.Like, txtsearch.Text & "*")
                    Exit Sub
                End If
            ' Tag "tooroprator": the TO code is at 1, the TO name at 2 and the city name at 3.
            ' Phone, fax, email and contact person follow at 4 to 7, the same trailing positions
            ' as the resort and agent lists.
            Case "tooroprator"
                If cboSearch.Text = "TO Code" Then
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters.ClearAllFilters()
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters(1).FilterConditions.Add(FilterComparisionOperator.Like, txtsearch.Text & "*")
                    Exit Sub
                ElseIf cboSearch.Text = "TO Name" Then
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters.ClearAllFilters()
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters(2).FilterConditions.Add(FilterComparisionOperator.Like, txtsearch.Text & "*")
                    Exit Sub
                ElseIf cboSearch.Text = "City Name" Then
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters.ClearAllFilters()
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters(3).FilterConditions.Add(FilterComparisionOperator.Like, txtsearch.Text & "*")
                    Exit Sub
                ElseIf cboSearch.Text = "Phone No" Then
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters.ClearAllFilters()
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters(4).FilterConditions.Add(FilterComparisionOperator.Like, txtsearch.Text & "*")
                    Exit Sub
                ElseIf cboSearch.Text = "Fax No" Then
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters.ClearAllFilters()
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters(5).FilterConditions.Add(FilterComparisionOperator.Like, txtsearch.Text & "*")
                    Exit Sub
                ElseIf cboSearch.Text = "Email ID" Then
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters.ClearAllFilters()
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters(6).FilterConditions.Add(FilterComparisionOperator.Like, txtsearch.Text & "*")
                    Exit Sub
                ElseIf cboSearch.Text = "Contact Person" Then
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters.ClearAllFilters()
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters(7).FilterConditions.Add(FilterComparisionOperator.Like, txtsearch.Text & "*")
                    Exit Sub
                End If
            ' Unlike every other case, this one clears filters before testing the label. It needs
            ' no Exit Sub, because the Select is the last statement of the procedure.
            Case "TikerHandle"
                ' Because clearing comes first, choosing a label not listed below removes the
                ' current filter and shows all rows, rather than keeping the previous search.
                ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters.ClearAllFilters()
                ' The reservation number is at 1, the pax name at 2, the arrival date at 3 and the
                ' departure date at 4.
                If cboSearch.Text = "Reservation No" Then
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters(1).FilterConditions.Add(FilterComparisionOperator.Like, txtsearch.Text & "*")
                ElseIf cboSearch.Text = "PaxName" Then
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters(2).FilterConditions.Add(FilterComparisionOperator.Like, txtsearch.Text & "*")
                ElseIf cboSearch.Text = "ArrDate" Then
                    ' The date columns get the same Like prefix pattern as the text columns, not a
                    ' date comparison or range.
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters(3).FilterConditions.Add(FilterComparisionOperator.Like, txtsearch.Text & "*")
                ElseIf cboSearch.Text = "DepDate" Then
                    ugMasterGrid.DisplayLayout.Bands(0).ColumnFilters(4).FilterConditions.Add(FilterComparisionOperator.Like, txtsearch.Text & "*")
                End If
        End Select
    End Sub
End Class
