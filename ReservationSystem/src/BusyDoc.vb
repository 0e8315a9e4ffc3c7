Namespace Global.Busy

    ''' <summary>
    ''' A small "please wait" window shown over the active screen while a long job runs on the
    ''' screen's own thread. BusyShow opens it and paints it at once; BusyClose removes it.
    ''' </summary>
    Public Class BusyDoc

        Public Enum Types
            Normal = 0
        End Enum

        Private frmBusy As System.Windows.Forms.Form

        Public Sub BusyShow(ByVal Type As Types)
            BusyClose()
            frmBusy = New System.Windows.Forms.Form
            frmBusy.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
            frmBusy.ControlBox = False
            frmBusy.ShowInTaskbar = False
            frmBusy.TopMost = True
            frmBusy.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
            frmBusy.ClientSize = New System.Drawing.Size(220, 50)
            frmBusy.Text = ""
            Dim lblBusy As New System.Windows.Forms.Label
            lblBusy.Dock = System.Windows.Forms.DockStyle.Fill
            lblBusy.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            lblBusy.Text = "Please wait..."
            frmBusy.Controls.Add(lblBusy)
            frmBusy.Show()
            frmBusy.Refresh()
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        End Sub

        Public Sub BusyClose()
            If frmBusy IsNot Nothing Then
                frmBusy.Close()
                frmBusy.Dispose()
                frmBusy = Nothing
            End If
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        End Sub

    End Class

End Namespace
