' Forwards the toolbar close button's click to CmdClose's click handler, passing CmdClose as
' sender, so both buttons run one handler.
Partial Friend Class frmMaster
    Inherits System.Windows.Forms.Form
#Region "Close Form"

    Private Sub ToolStripBtnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripBtnClose.Click
        CmdClose_Click(CmdClose, New System.EventArgs())
    End Sub
#End Region
End Class
