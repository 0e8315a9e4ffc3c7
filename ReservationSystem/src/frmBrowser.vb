''' <summary>
''' Shows a web browser control opened through URLPath, which loads an address, keeps it as the home
''' page and shows the form; toolbar keys then go back, forward, refresh, stop or return home, and
''' errors appear in a message box.
''' </summary>
Public Class frmBrowser
    Dim strHomePage As String

    Private Sub frmBrowser_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
    Public Sub URLPath(ByVal URL As String)
        ' New Uri throws on a malformed address here, before the home page is stored.
        wbNavigate.Url = New Uri(URL.ToString)
        strHomePage = URL
        Me.Show()
    End Sub

    Private Sub NavigateToolbar_ToolClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles NavigateToolbar.ToolClick
        Try

            Select Case e.Tool.Key
                Case "Back"
                    wbNavigate.GoBack()
                Case "Forward"
                    wbNavigate.GoForward()
                Case "Refresh"
                    wbNavigate.Refresh()
                Case "Stop"
                    wbNavigate.Stop()
                Case "Home"
                    wbNavigate.Url = New Uri(strHomePage)
            End Select


        Catch ex As Exception
            MessageBox.Show(ex.Message, GStrMsgBoxCaption, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

    End Sub


End Class
