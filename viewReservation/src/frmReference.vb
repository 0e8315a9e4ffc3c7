''' <summary>
''' Empty form whose load handler does nothing.
''' </summary>
Public Class frmReference

    Private Sub frmReference_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
