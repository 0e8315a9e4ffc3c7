' Declares the frmReportVoucher class; Option Explicit On requires every variable in it to be
' declared before use.
Option Explicit On
Public Class frmReportVoucher
    Private Sub frmReportVoucher_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles MyBase.Load

    End Sub

    Private Sub UltraToolbarsDockArea7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
End Class
