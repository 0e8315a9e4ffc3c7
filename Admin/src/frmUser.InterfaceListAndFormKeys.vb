' Holds the keyboard handling and interface-list loading for the user form. Four check boxes turn
' Enter into Tab so the user can move through the form from the keyboard, and Esc closes the form.
' LstInterface fills a caller's grid with the interface list for one module code. Every handler
' sends errors through objLog and then closes the form, and each close runs FormClosing, which
' refreshes the master list through objMaster.
Imports VelraLia
Imports System.Data.SqlClient
Partial Friend Class frmUser
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' WithEvents lets these check boxes be wired to handlers through Handles clauses.
	''' </summary>
	Friend WithEvents chkChangeExRate As System.Windows.Forms.CheckBox
	Friend WithEvents chkOccupancy As System.Windows.Forms.CheckBox
	Friend WithEvents chkToolsandDoc As System.Windows.Forms.CheckBox
	Friend WithEvents chkActiveUser As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' The four check-box KeyPress handlers below share the same body, so any change to the key
    ''' behaviour must be made in each one.
    ''' </summary>
    Private Sub chkAccReports_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles chkAccReports.KeyPress
        Try
            ' KeyAscii keeps the older key-code style: the character is read as a number and later
            ' written back unchanged.
            Dim KeyAscii As Short = CShort(Asc(eventArgs.KeyChar))
            If KeyAscii = 13 Then
                ' Enter (13) queues a Tab keystroke, which moves focus to the next control. The
                ' Enter character itself is not marked handled.
                SendKeys.Send("{Tab}")
            End If
            eventArgs.KeyChar = Chr(KeyAscii)
            ' Only a code of 0 suppresses the key, and nothing in this handler sets it to 0.
            If KeyAscii = 0 Then
                eventArgs.Handled = True
            End If
        Catch exp As Exception
            ' A failure is logged against the current company and user, shown to the user, and
            ' then the form is closed.
            objLog.WriteEventLog(intCompanyid, intUserid, 0, objfrmUsers.Tag, "Albatross 2008", exp, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub
    Private Sub chkAccRights_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles chkAccRights.KeyPress
        Try
            Dim KeyAscii As Short = CShort(Asc(eventArgs.KeyChar))
            If KeyAscii = 13 Then
                SendKeys.Send("{Tab}")
            End If
            eventArgs.KeyChar = Chr(KeyAscii)
            If KeyAscii = 0 Then
                eventArgs.Handled = True
            End If
        Catch exp As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, 0, objfrmUsers.Tag, "Albatross 2008", exp, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub
    Private Sub chkfullbudrights_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles chkfullbudrights.KeyPress
        Try
            Dim KeyAscii As Short = CShort(Asc(eventArgs.KeyChar))
            If KeyAscii = 13 Then
                SendKeys.Send("{Tab}")
            End If
            eventArgs.KeyChar = Chr(KeyAscii)
            If KeyAscii = 0 Then
                eventArgs.Handled = True
            End If
        Catch exp As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, 0, objfrmUsers.Tag, "Albatross 2008", exp, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub
    Private Sub chkFullReservationRights_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles chkFullReservationRights.KeyPress
        Try
            Dim KeyAscii As Short = CShort(Asc(eventArgs.KeyChar))
            If KeyAscii = 13 Then
                SendKeys.Send("{Tab}")
            End If
            eventArgs.KeyChar = Chr(KeyAscii)
            If KeyAscii = 0 Then
                eventArgs.Handled = True
            End If
        Catch exp As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, 0, objfrmUsers.Tag, "Albatross 2008", exp, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' An unrecognised module type matches no branch, so the grid is left as it was. The "res" list
    ''' is read through objclsRes from the interfaces table, while "bgt" and "acc" are read through
    ''' objclsAcc from the interface table.
    ''' </summary>
    Public Sub LstInterface(ByRef strModuleType As String, ByRef uggrid As Infragistics.Win.UltraWinGrid.UltraGrid)
        Try
            If (strModuleType = "res") Then
                ' The listed interface IDs are left out of the reservation list.
                uggrid.DataSource = objclsRes.fnReturnDataTable("select InterfaceName,InterfaceID from interfaces where modulecode = 'res' and InterfaceID <> 1828 and InterfaceID <> 1829 and InterfaceID <> 1832 and interfaceid<>1835 and interfaceid<>1836 and interfaceid<>1837 order by InterfaceName ")
                uggrid.DisplayLayout.Bands(0).Columns(0).Header.Caption = "Interface Name"
                ' Column 1 holds the ID, so it stays hidden but remains in the bound data for
                ' lookups.
                uggrid.DisplayLayout.Bands(0).Columns(1).Hidden = True
                uggrid.DisplayLayout.Bands(0).Columns(0).CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
                uggrid.DisplayLayout.Bands(0).Columns(1).CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
                ' The query returns only two columns, so index 2 refers to a further column in the
                ' grid's band. It is the only column the user may edit.
                uggrid.DisplayLayout.Bands(0).Columns(2).CellActivation = Infragistics.Win.UltraWinGrid.Activation.AllowEdit
            ElseIf (strModuleType = "bgt") Then
                uggrid.DataSource = objclsAcc.fnReturnDataTable("select InterfaceName,InterfaceID from interface where ModuleCode='bgt' order by InterfaceName")
                uggrid.DisplayLayout.Bands(0).Columns(0).Header.Caption = "Interface Name"
                uggrid.DisplayLayout.Bands(0).Columns(1).Hidden = True
                uggrid.DisplayLayout.Bands(0).Columns(0).CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
                uggrid.DisplayLayout.Bands(0).Columns(1).CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
                uggrid.DisplayLayout.Bands(0).Columns(2).CellActivation = Infragistics.Win.UltraWinGrid.Activation.AllowEdit
                'accounts
            ElseIf (strModuleType = "acc") Then
                uggrid.DataSource = objclsAcc.fnReturnDataTable("select InterfaceName,InterfaceID from interface where ModuleCode='Acc' order by InterfaceName")
                uggrid.DisplayLayout.Bands(0).Columns(0).Header.Caption = "Interface Name"
                uggrid.DisplayLayout.Bands(0).Columns(1).Hidden = True
                uggrid.DisplayLayout.Bands(0).Columns(0).CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
                uggrid.DisplayLayout.Bands(0).Columns(1).CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
                uggrid.DisplayLayout.Bands(0).Columns(2).CellActivation = Infragistics.Win.UltraWinGrid.Activation.AllowEdit
            End If
        Catch exp As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, 0, objfrmUsers.Tag, "Albatross 2008", exp, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub frmUser_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' This runs on every close, including the closes done by the error handlers, so the master
        ' list is refilled with the intActiveUsers setting whenever this form goes away.
        Call objMaster.fillGrid(objMaster.intActiveUsers)
    End Sub

    Private Sub frmUser_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Try
            ' Chr(27) is Esc. A form-level KeyPress sees keys typed into child controls only when
            ' the form's KeyPreview is on.
            If e.KeyChar = Chr(27) Then
                Me.Close()
            End If
        Catch exp As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, 0, objfrmUsers.Tag, "Albatross 2008", exp, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub
End Class
