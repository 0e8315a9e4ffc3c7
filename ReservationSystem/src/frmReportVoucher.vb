''' <summary>
''' Handles its own Load event but runs no code when it loads.
''' </summary>
Public Class frmReportVoucher

    Private Sub frmReportVoucher_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
