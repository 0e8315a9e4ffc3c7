''' <summary>
''' Form class whose Load event handler runs no code when it fires.
''' </summary>
Public Class frmReference

    Private Sub frmReference_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
