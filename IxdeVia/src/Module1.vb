' Module-wide shared state: two confirmation forms created on first module use, plus a grid index,
' page mode, passenger totals and text fields.
Imports System.data.DataRow

Module Module1
    Public objTOConfirm As New frmTOConfirm
    Public objResortRequest As New frmResortConfirmRequest
    Public intGridIndex As Integer
    Public strPageMode As String
    Public dblTotalPax, dblTotalChild, dblTotalInfant As Double
    Public blnseperatePaxEntry As Boolean
    Public inttempReservationid As Integer
    Public strHistory As String
    Public strSpecialRequest As String
End Module
