' Opens or reuses one Market window as an MDI child of this main form and sets its caption, search
' options, security check and icon on every call. The Market menu item routes through this,
' logging any exception. The form also shows a control when activated, turns closing into a logoff
' dialog, and fills the transaction search tree with nine fixed entries.
Imports System.ComponentModel
Imports Microsoft.VisualBasic
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinTabControl
Imports Infragistics.Win.Layout
Imports Infragistics.Win.Misc
Imports Infragistics.Win.UltraWinTree
Imports Infragistics.Win.UltraWinEditors
Imports System.Data.SqlClient
Imports Infragistics.Win.UltraWinGrid
Imports Microsoft.Win32
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win.UltraWinStatusBar
Imports Microsoft.VisualBasic.ControlChars
Imports System.Threading.Thread
Imports System.Security.Cryptography

Partial Public Class frmmain
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region


    Public Sub TS_market()
        Me.Cursor = Cursors.WaitCursor
        ' A window that was opened before is restored and brought forward, but a disposed one is
        ' replaced with a new frmMaster. A new window is also created when none exists yet.
        If Not IsNothing(objfrmMastermarket) Then
            If Not objfrmMastermarket.IsDisposed Then
                objfrmMastermarket.WindowState = FormWindowState.Normal
                objfrmMastermarket.BringToFront()
            Else
                objfrmMastermarket = New frmMaster
                objfrmMastermarket.Tag = "Market"
                objfrmMastermarket.MdiParent = Me
                objfrmMastermarket.Show()
            End If
        Else
            objfrmMastermarket = New frmMaster
            objfrmMastermarket.Tag = "Market"
            objfrmMastermarket.MdiParent = Me
            objfrmMastermarket.Show()
        End If
        ' These settings run on both paths, so a reused window gets the same tag, text and search
        ' choices as a new one.
        objfrmMastermarket.Tag = "Market"
        objfrmMastermarket.Text = "Market"
        ' Clearing first stops the two search choices from being added again each time the menu is
        ' used.
        objfrmMastermarket.cboSearch.Items.Clear()
        objfrmMastermarket.SecurityCheck(1013)
        objfrmMastermarket.cboSearch.Items.Add("Market Code")
        objfrmMastermarket.cboSearch.Items.Add("Market Name")
        objfrmMastermarket.Icon = My.Resources.market2
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub mnuMarket_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMarket.Click
        Try
            intIntialindex = 0
            TS_market()

        Catch ex As Exception
            ' If TS_market throws, it skips its own cursor reset, so the cursor is restored here
            ' after the error is logged and shown.
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, CStr(Me.Tag), GStrMsgBoxCaption, ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Cursor = Cursors.Default
        End Try
    End Sub


    Private Sub frmmain_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Nikon.Visible = True
    End Sub

    Private Sub frmmain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing is cancelled whenever no company change is in progress and strVersion is not
        ' blank. The logoff dialog opens modally instead. In any other case the form closes
        ' normally.
        If GblnChangeCompany = False And Trim(strVersion) <> "" Then
            objfrmlogoff = New frmLogoffSystem
            objfrmlogoff.ShowDialog()
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Needs a root node at index 0. It adds children keyed "1" to "9", and each child's image
    ''' index equals its key.
    ''' </summary>
    Sub loadsearch()
        treeViewTrans.Nodes(0).Checked = True
        treeViewTrans.Nodes(0).Nodes.Add("1", "Flight Schedule", 1)
        treeViewTrans.Nodes(0).Nodes.Add("2", "Rates", 2)
        treeViewTrans.Nodes(0).Nodes.Add("3", "Special Offer", 3)
        treeViewTrans.Nodes(0).Nodes.Add("4", "Stop Sales", 4)
        treeViewTrans.Nodes(0).Nodes.Add("5", "Resort Contracts", 5)
        treeViewTrans.Nodes(0).Nodes.Add("6", "To Contracts", 6)
        treeViewTrans.Nodes(0).Nodes.Add("7", "Reservation", 7)
        treeViewTrans.Nodes(0).Nodes.Add("8", "Client Services", 8)
        treeViewTrans.Nodes(0).Nodes.Add("9", "Ticket Handling", 9)
        ' The selected image matches the normal image, so for example Rates keeps icon 2 when
        ' selected.
        treeViewTrans.Nodes(0).Nodes(0).SelectedImageIndex = 1
        treeViewTrans.Nodes(0).Nodes(1).SelectedImageIndex = 2
        treeViewTrans.Nodes(0).Nodes(2).SelectedImageIndex = 3
        treeViewTrans.Nodes(0).Nodes(3).SelectedImageIndex = 4
        treeViewTrans.Nodes(0).Nodes(4).SelectedImageIndex = 5
        treeViewTrans.Nodes(0).Nodes(5).SelectedImageIndex = 6
        treeViewTrans.Nodes(0).Nodes(6).SelectedImageIndex = 7
        treeViewTrans.Nodes(0).Nodes(7).SelectedImageIndex = 8
        treeViewTrans.Nodes(0).Nodes(8).SelectedImageIndex = 9
        treeViewTrans.ExpandAll()
    End Sub

End Class
