''' <summary>
''' A form whose Load handler is empty, so opening it runs nothing.
''' </summary>
Public Class frmReference

    Private Sub frmReference_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
