''' <summary>
''' Edits each interface's per-company prefix in a grid. Load shows the company's saved prefixes
''' with their interface captions and seeds two defaults when none exist. SecurityCheck then applies
''' the user's rights for interface 1000 and may lock the grid and OK. OK requires every prefix to
''' be filled and end with "/", then deletes the company's prefixes and reinserts one per grid row.
''' </summary>
Public Class frmPrefix
    ''' <summary>
    ''' Set to "N" by SecurityCheck when access is denied or the check fails.
    ''' </summary>
    Dim strDisable As String
    ''' <summary>
    ''' Interface id used to look up this form's rights.
    ''' </summary>
    Private Const ConstintInterfaceid = 1000

    Private Sub frmPrefix_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub frmPrefix_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Columns arrive as id, caption, prefix; the indexes below rely on that order.
            ugMasterGrid.DataSource = objclscommRes.fnReturnDataTable("select inf.interfaceid, inf.interfacecaption,pre.prefix from interfaces inf inner join prefix pre on inf.interfaceid=pre.interfaceid and pre.companyid=" & GintCompanyID & "")
            ugMasterGrid.DisplayLayout.Bands(0).Columns(0).Hidden = True
            ugMasterGrid.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Interface Name"
            ugMasterGrid.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Prefix"
            ugMasterGrid.DisplayLayout.Bands(0).Columns(1).CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
            ugMasterGrid.DisplayLayout.Bands(0).Columns(2).CellActivation = Infragistics.Win.UltraWinGrid.Activation.AllowEdit
            ' With no saved prefixes, two defaults are seeded: interface 1505 gets "RES/" and 1507
            ' gets "CH/".
            If ugMasterGrid.Rows.Count = 0 Then
                ugMasterGrid.DisplayLayout.Bands(0).AddNew()
                ugMasterGrid.DisplayLayout.Bands(0).AddNew()
                ugMasterGrid.Rows(0).Cells(0).Value = "1505"
                ugMasterGrid.Rows(1).Cells(0).Value = "1507"
                ugMasterGrid.Rows(0).Cells(1).Value = "Reservation"
                ugMasterGrid.Rows(1).Cells(1).Value = "Client Handling"
                ugMasterGrid.Rows(0).Cells(2).Value = "RES/"
                ugMasterGrid.Rows(1).Cells(2).Value = "CH/"
            End If
            SecurityCheck()
            ' With no rights row strDisable stays unset, so OK is still enabled here.
            If strDisable <> "N" Then
                cmdOK.Enabled = True
            End If
        Catch ex As Exception
            ' Load failures are logged and shown, then the form closes.
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Sub SecurityCheck()
        'Purpose: Checking for right and disable
        Dim strTemp As String
        Dim rsCheckRights As SqlClient.SqlDataReader = Nothing
        Try
            strTemp = Nothing
            rsCheckRights = objclscommRes.fnReturnRecordset("select FunctionRights from UserRightsDetails where companyid = " & intCompanyID & " and userid = " & intUserID & " and interfaceid = " & ConstintInterfaceid & "")
            If rsCheckRights.HasRows Then
                strTemp = rsCheckRights.GetValue(0)
            Else
                Exit Sub
            End If
            ' Access is granted only when the rights text contains "N"; otherwise the grid and OK
            ' are locked.
            If InStr(1, strTemp, "N") <> 0 Then
                ugMasterGrid.Enabled = True
            Else
                ugMasterGrid.Enabled = False
                cmdOK.Enabled = False
                strDisable = "N"
            End If
        Catch ex As Exception
            ' A failed check is treated as no access.
            ugMasterGrid.Enabled = False
            cmdOK.Enabled = False
            strDisable = "N"
            CaldanixMessageBox.CaldanixMsgBox.Show(ex.Message, GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.CYOk, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Exclamation)
        Finally
            ' Runs on every path, including the early Exit Sub.
            If rsCheckRights IsNot Nothing Then rsCheckRights.Close()
        End Try
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Dim intI As Integer
        Dim strQuery As String
        Try
            ' Every prefix must be non-empty; the message names the first empty row's interface.
            For intI = 0 To ugMasterGrid.Rows.Count - 1
                If ugMasterGrid.Rows(intI).Cells(2).Text = vbNullString Then
                    CaldanixMessageBox.CaldanixMsgBox.Show("Please Enter a prefix for : " + ugMasterGrid.Rows(intI).Cells(1).Value, GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.CYOk, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Exclamation)
                    Exit Sub
                End If
            Next
            For intI = 0 To ugMasterGrid.Rows.Count - 1
                ' Mid at position Len takes the last character: "RES/" has length 4, giving "/".
                If Mid(ugMasterGrid.Rows(intI).Cells(2).Value, Len(ugMasterGrid.Rows(intI).Cells(2).Value), 1) <> "/" Then
                    CaldanixMessageBox.CaldanixMsgBox.Show("Prefix should end with /", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.CYOk, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Exclamation)
                    ugMasterGrid.Focus()
                    ugMasterGrid.Rows(intI).Cells(2).Activated = True
                    ' F2 opens the activated cell for editing.
                    SendKeys.Send("{F2}")
                    Exit Sub
                End If
            Next
            ' Both checks finish before this, so invalid input deletes nothing; the company's
            ' prefixes are then replaced wholesale by one insert per row.
            strQuery = "delete from prefix where companyid=" & GintCompanyID & ""
            objclscommRes.fnInsertRecord(strQuery)
            If ugMasterGrid.Rows.Count > 0 Then
                For intI = 0 To ugMasterGrid.Rows.Count - 1
                    ' Single quotes are doubled so the prefix stays inside the SQL literal.
                    strQuery = "insert into prefix(companyid,interfaceid,prefix)values(" & GintCompanyID & "," & CLng(ugMasterGrid.Rows(intI).Cells(0).Text) & " ,'" & Replace(ugMasterGrid.Rows(intI).Cells(2).Text, "'", "''") & "')"
                    objclscommRes.fnInsertRecord(strQuery)
                Next
            End If
            Me.Close()
        Catch ex As Exception
            CaldanixMessageBox.CaldanixMsgBox.Show(ex.Message, GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.CYOk, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Exclamation)
        End Try
    End Sub
End Class
