' Checks the supplement and facility grids for a row whose third cell still reads "Existing Data".
' The first match shows a critical message, selects that grid's tab, focuses the grid and
' activates the cell. The supplement grid is checked first, so each call reports at most one row.
Option Strict Off
Option Explicit On

Imports System
Imports System.Windows.Forms 
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports FiesMessageBox
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.Misc
Imports Infragistics.Win.UltraWinTabControl
Imports Infragistics.Shared

Partial Friend Class frmRates
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' True means an invalid row was found; with no match the function ends unassigned and returns
    ''' False.
    ''' </summary>
    Private Function GridComboChk() As Boolean

        If ugSuppleDetails.Rows.Count > 0 Then
            For i = 0 To ugSuppleDetails.Rows.Count - 1
                ' Value is an Object, so this comparison is late-bound under Option Strict Off.
                If ugSuppleDetails.Rows(i).Cells(2).Value = "Existing Data" Then
                    FiesMsgBox.Show("SupplementDetails entered is not valid", GStrMsgBoxCaption, FiesMsgBox.CYButtons.Cy_OK, FiesMsgBox.CYIcon.Cy_Critical)
                    Me.ugMstrTab.Tabs(4).Selected = True
                    Me.ugSuppleDetails.Focus()
                    ugSuppleDetails.Rows(i).Cells(2).Activated = True
                    GridComboChk = True
                    Exit Function
                End If
            Next
        End If
        ' Reached only when no supplement row matched.
        If ugFacilityDetails.Rows.Count > 0 Then
            For i = 0 To ugFacilityDetails.Rows.Count - 1
                If ugFacilityDetails.Rows(i).Cells(2).Value = "Existing Data" Then
                    FiesMsgBox.Show("FacilityDetails entered is not valid", GStrMsgBoxCaption, FiesMsgBox.CYButtons.Cy_OK, FiesMsgBox.CYIcon.Cy_Critical)
                    Me.ugMstrTab.Tabs(5).Selected = True
                    Me.ugFacilityDetails.Focus()
                    ugFacilityDetails.Rows(i).Cells(2).Activated = True
                    GridComboChk = True
                    Exit Function
                End If
            Next
        End If
    End Function
End Class
