' Adds input filtering, a password-confirmation check, a duplicate-username check and
' access-rights grid helpers to the user form. Three text boxes share identical KeyPress logic
' that blocks quote characters and turns Enter into a Tab keystroke. The rights grids are filled
' one interface at a time by DisRightsFromTable or DisReportsRights, and CheckFullRights or
' CheckFullReportsRight then scan a whole grid to report whether every right is granted. On any
' exception, every method logs the error with the company id, user id and the users list form's
' Tag, shows the message and closes the form.
Option Strict Off
Option Explicit On
Imports VelraLia.WriteEventLog
Partial Friend Class frmUser
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Shares its logic with the password and username handlers, so a change here should be made in
    ''' all three.
    ''' </summary>
    Private Sub txtConfirmPwd_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtConfirmPwd.KeyPress
        Try

            Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
            ' A quote, for example "'" (code 39), is zeroed so that KeyChar becomes Chr(0) and
            ' Handled is set, which means it never reaches the box.
            If (KeyAscii = Asc("'")) Or (KeyAscii = Asc("""")) Then
                KeyAscii = 0
            End If
            ' Enter is not suppressed here: its character still passes through, and a Tab
            ' keystroke is queued so focus moves to the next control.
            If KeyAscii = System.Windows.Forms.Keys.Return Then
                System.Windows.Forms.SendKeys.Send("{Tab}")
            End If
            eventArgs.KeyChar = Chr(KeyAscii)
            If KeyAscii = 0 Then
                eventArgs.Handled = True
            End If
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, 0, objfrmUsers.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Runs when focus leaves the confirm box and compares both fields after trimming, so values
    ''' that differ only in outer spaces count as equal.
    ''' </summary>
    Private Sub txtConfirmPwd_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtConfirmPwd.Leave

        Try
            If Trim(txtPassword.Text) <> Trim(txtConfirmPwd.Text) Then
                CaldanixMessageBox.CaldanixMsgBox.Show("Password and the Confirmed Password Should be same", _
                    strMsgCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.YesNo, _
                    CaldanixMessageBox.CaldanixMsgBox.CYIcon.Confirmation)
                ' On a mismatch, the confirm box is cleared and all of the password text is
                ' selected and refocused, so the user retypes both fields.
                txtConfirmPwd.Text = ""
                txtPassword.SelectionStart = 0
                txtPassword.SelectionLength = Len(txtPassword.Text)
                txtPassword.Focus()
                Exit Sub
            End If

        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, 0, objfrmUsers.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Marks rights in a grid row from a letter code. Only the first row whose column 1 equals
    ''' intInterfaceid is changed.
    ''' </summary>
    Private Sub DisRightsFromTable(ByRef ugGrid As Infragistics.Win.UltraWinGrid.UltraGrid, _
        ByRef intInterfaceid As Integer, ByRef Strfunctionrights As String)
        Dim i As Integer
        Try

            With ugGrid
                For i = 0 To .Rows.Count - 1
                    If .Rows(i).Cells(1).Value = intInterfaceid Then
                        ' Each letter switches on one cell: N maps to cell 2, E to 3, U to 4, D to
                        ' 5 and P to 6. For example, "NEP" sets cells 2, 3 and 6. Cells whose
                        ' letters are absent keep their current value rather than being cleared.
                        If InStr(1, Strfunctionrights, "N") > 0 Then .Rows(i).Cells(2).Value = 1
                        If InStr(1, Strfunctionrights, "E") > 0 Then .Rows(i).Cells(3).Value = 1
                        If InStr(1, Strfunctionrights, "U") > 0 Then .Rows(i).Cells(4).Value = 1
                        If InStr(1, Strfunctionrights, "D") > 0 Then .Rows(i).Cells(5).Value = 1
                        If InStr(1, Strfunctionrights, "P") > 0 Then .Rows(i).Cells(6).Value = 1
                        Exit For
                    End If
                Next i
            End With
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, 0, objfrmUsers.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub txtPassword_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtPassword.KeyPress
        Try

            Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
            If (KeyAscii = Asc("'")) Or (KeyAscii = Asc("""")) Then
                KeyAscii = 0
            End If
            If KeyAscii = System.Windows.Forms.Keys.Return Then
                System.Windows.Forms.SendKeys.Send("{Tab}")
            End If
            eventArgs.KeyChar = Chr(KeyAscii)
            If KeyAscii = 0 Then
                eventArgs.Handled = True
            End If
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, 0, objfrmUsers.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub txtUserName_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtUserName.KeyPress

        Try
            Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
            If (KeyAscii = Asc("'")) Or (KeyAscii = Asc("""")) Then
                KeyAscii = 0
            End If
            If KeyAscii = System.Windows.Forms.Keys.Return Then
                System.Windows.Forms.SendKeys.Send("{Tab}")
            End If
            eventArgs.KeyChar = Chr(KeyAscii)
            If KeyAscii = 0 Then
                eventArgs.Handled = True
            End If
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, 0, objfrmUsers.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Counts the checked cells in columns 2 to 6 of every row and reports full rights only when
    ''' that count equals rows × 5.
    ''' </summary>
    Function CheckFullRights(ByRef ugGrid As Infragistics.Win.UltraWinGrid.UltraGrid) As Boolean
        Dim intCountFullRights As Integer
        Dim intcolcount As Integer
        Dim introwscount As Integer
        Try
            intCountFullRights = 0
            With ugGrid
                For introwscount = 0 To .Rows.Count - 1
                    intcolcount = 2
                    While intcolcount <= 6
                        If .Rows(introwscount).Cells(intcolcount).Value = True Then
                            intCountFullRights = intCountFullRights + 1
                        End If
                        intcolcount = intcolcount + 1
                    End While

                Next introwscount
                ' For example, 3 rows need 15 checked cells. A grid with no rows gives 0 = 0, so
                ' it returns True.
                If .Rows.Count * 5 = intCountFullRights Then
                    CheckFullRights = True
                Else
                    CheckFullRights = False
                End If
            End With
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, 0, objfrmUsers.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Function
    ''' <summary>
    ''' Returns True when the trimmed username is already taken in the current company. When no
    ''' branch assigns a value, the function returns its default of False.
    ''' </summary>
    Private Function fnUserDupCheck() As Boolean
        Dim lintUsercount As Integer
        Try
            ' Single quotes in the name are doubled so they stay inside the SQL string literal.
            ' Val turns an empty or non-numeric result into 0, which means no match.
            lintUsercount = Val(objclsAcc.fnReturnField("select " & _
                                                           "userid " & _
                   "from users where companyid =" & intCompanyid & _
                   " and username = '" & Trim(txtUserName.Text.Replace("'", "''")) & "'"))

            ' Me.Tag is "New" for a new user, so any existing row with this name counts as a
            ' duplicate.
            If Tag = "New" Then
                If lintUsercount > 0 Then
                    CaldanixMessageBox.CaldanixMsgBox.Show("The User Already Exists", _
                      strMsgCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.YesNo, _
                        CaldanixMessageBox.CaldanixMsgBox.CYIcon.Confirmation)
                    txtUserName.Focus()
                    fnUserDupCheck = True
                Else
                    fnUserDupCheck = False
                End If
            ElseIf (lintUsercount <> intUserid) And (lintUsercount <> 0) Then
                CaldanixMessageBox.CaldanixMsgBox.Show("The User Already Exists", _
             strMsgCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.YesNo, _
               CaldanixMessageBox.CaldanixMsgBox.CYIcon.Confirmation)
                txtUserName.Focus()
                fnUserDupCheck = True
            End If

        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, 0, objfrmUsers.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Function

    ''' <summary>
    ''' Binds the grid to the id and name columns of strTableName, filtered by module code. Because
    ''' Option Strict is Off, ConObj is late-bound, so any object that exposes fnReturnDataTable can
    ''' be passed.
    ''' </summary>
    Private Sub LstReportInterface(ByRef strModuleType As String, ByRef UgGrid As Infragistics.Win.UltraWinGrid.UltraGrid, _
        ByVal ConObj As Object, ByRef StrFieldName As String, ByRef Strfieldid As String, ByRef strTableName As String)
        Dim strUser As String
        Try
            UgGrid.DataSource = ConObj.fnReturnDataTable("select " & Strfieldid & " , " & StrFieldName & _
                      " from " & strTableName & " where modulecode = '" & strModuleType & "'")
            strUser = "select " & Strfieldid & " , " & StrFieldName & _
                      " from " & strTableName & " where modulecode = '" & strModuleType & "'"

            ' Column 1 holds the name shown read-only, and column 0 holds the id, which is hidden.
            ' DisReportsRights matches rows against that id.
            UgGrid.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Interface Name"
            UgGrid.DisplayLayout.Bands(0).Columns(1).CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
            UgGrid.DisplayLayout.Bands(0).Columns(0).Hidden = True

        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, 0, objfrmUsers.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Sets cell 2 on the first row whose hidden id in column 0 equals intInterfaceid. Unlike
    ''' DisRightsFromTable, it matches on column 0, not column 1.
    ''' </summary>
    Private Sub DisReportsRights(ByRef ugGrid As Infragistics.Win.UltraWinGrid.UltraGrid, ByVal intInterfaceid As Integer)
        Dim i As Integer
        Try

            With ugGrid
                For i = 0 To .Rows.Count - 1
                    If .Rows(i).Cells(0).Value = intInterfaceid Then
                        .Rows(i).Cells(2).Value = 1
                        Exit For
                    End If
                Next i
            End With
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, 0, objfrmUsers.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Starts at True and stops at the first row whose cell 2 equals 0. An empty grid therefore
    ''' reports full report rights.
    ''' </summary>
    Function CheckFullReportsRight(ByRef ugGrid As Infragistics.Win.UltraWinGrid.UltraGrid) As Boolean
        Dim i As Short
        Try
            CheckFullReportsRight = True
            With ugGrid
                For i = 0 To .Rows.Count - 1
                    If .Rows(i).Cells(2).Value = 0 Then
                        CheckFullReportsRight = False
                        Exit For
                    End If
                Next i
            End With
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, 0, objfrmUsers.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Function
End Class
