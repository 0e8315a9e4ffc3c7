''' <summary>
''' A form class whose only code is a Load event handler with an empty body.
''' </summary>
Public Class frmReference

    Private Sub frmReference_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load


    End Sub
End Class
