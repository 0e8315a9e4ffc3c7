' Runs the markup form's lifecycle: activation resets working flags, closing may ask whether to
' apply the markup, and Escape routes to the close button. The shared flag blnKeyPress links these
' handlers: any key press arms the closing prompt, and the prompt's outcome decides whether it
' stays armed.
#Region "Options"
Option Explicit On
#End Region

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Windows.Forms
Imports System
Imports System.data
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic.Compatibility
Imports CrystalDecisions.Windows.Forms

Partial Friend Class frmMarkup
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
	Public WithEvents lvwTourOp As System.Windows.Forms.ListView
	Public WithEvents _lvwTour_ColumnHeader_1 As System.Windows.Forms.ColumnHeader
	Public WithEvents _lvwTour_ColumnHeader_2 As System.Windows.Forms.ColumnHeader
    Public WithEvents chkVerified As System.Windows.Forms.CheckBox
    Public WithEvents cmdOk As System.Windows.Forms.Button
#End Region

#Region "Form Events"

    ''' <summary>
    ''' Runs each time the form regains focus, copying the module's current mode into intSprate and
    ''' re-setting the first-pass and cell-update flags.
    ''' </summary>
    Private Sub frmMarkup_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
        blnFirst = True
        intSprate = mdlSpecialRate.GintMode
        blnCellUpdate = True
    End Sub

    Private Sub frmMarkup_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        System.GC.Collect()
    End Sub

    Private Sub frmMarkup_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Left at its default (DialogResult.None) when Strmode is neither "new period" nor
        ' "duplicate", so no branch below acts and the close goes ahead.
        Dim intValue As DialogResult

        ' Only prompts after a key press has been seen; answering No lets the form close without
        ' saving.
        If blnKeyPress = True Then

            If Strmode = "new period" Then
                intValue = CaldanixMessageBox.CaldanixMsgBox.Show("Closing Markup screen will not allow you to edit markup for this period. To edit use edit function.Give markup to the selected tour operator? ", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.YesNoCancel, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Information)
            End If

            If Strmode = "duplicate" Then
                intValue = CaldanixMessageBox.CaldanixMsgBox.Show("Copy rate to selected Touroperator? ", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.YesNoCancel, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Information)
            End If

            If intValue = DialogResult.Yes Then
                cmdOk_Click(cmdOk, New System.EventArgs())
                blnKeyPress = False

                ' cmdOk_Click is expected to set blnFormClosing; if it stays False, the close is
                ' cancelled and the prompt re-armed.
                If blnFormClosing = False Then
                    blnKeyPress = True
                    e.Cancel = True
                End If

            End If

            If intValue = DialogResult.Cancel Then
                blnKeyPress = True
                e.Cancel = True
            End If

        End If
    End Sub

    Private Sub frmMarkup_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

        ' Asc of the Escape character is 27, the same value as Keys.Escape.
        If Asc(e.KeyChar) = System.Windows.Forms.Keys.Escape Then
            cmdClose_Click(cmdClose, New System.EventArgs())
        End If
        ' Set for every key, including Escape, which arms the prompt in FormClosing.
        blnKeyPress = True
    End Sub


#End Region

End Class
