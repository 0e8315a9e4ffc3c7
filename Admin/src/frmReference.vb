''' <summary>
''' Handles the base class's Load event with an empty handler, so loading runs no added code.
''' </summary>
Public Class frmReference

    Private Sub frmReference_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
