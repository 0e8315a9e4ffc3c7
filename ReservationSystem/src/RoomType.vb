' Dialog for entering a room type's code, description, pax count, adult count and view order. Key
' presses in every text box and in both buttons go through the same shared helpers, which filter
' single quotes and move focus on Enter, and Escape closes the form. OK logs a save activity, then
' runs its checks in order: code, description, then adults against pax. It stops at the first
' failure and leaves focus on that field. Cancel logs a close activity and closes the form, while
' errors raised in OK are written to the event log, shown to the user, and then the form closes.
Imports CommonModule


Public Class RoomType

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Try
            ' The activity is logged before closing; if logging throws, the empty Catch swallows
            ' it and Close is skipped, so the form stays open.
            objclsUserActivity.LogActivity(GintCompanyID, GintUserID, ModuleId.None, ClsCommonDB.Activity.Close, Me, "None", "None")
            Me.Close()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Try
            ' Logged before validation, so a save activity is recorded even when a check below
            ' rejects the input.
            objclsUserActivity.LogActivity(GintCompanyID, GintUserID, ModuleId.None, ClsCommonDB.Activity.Save, Me, "None", "None")
            If MandatoryFldAvailable(txtcode, "Code") = False Then
                txtcode.Focus()
                Exit Sub
            End If
            If MandatoryFldAvailable(txtdescription, "Description") = False Then
                txtdescription.Focus()
                Exit Sub
            End If
            ' Val reads leading numeric text and yields 0 for non-numeric text: adults "3" with
            ' pax "2" fails, while adults "abc" counts as 0 and passes. On failure no message is
            ' shown; only focus moves.
            If Val(txtNoofAdult.Text) > Val(txtNoofPax.Text) Then
                txtNoofAdult.Focus()
                Exit Sub
            End If
          
           
        Catch ex As Exception
            ' Any exception from logging, validation or the message boxes lands here; the form is
            ' closed after the error is displayed.
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err)
            objLog.DisplayMessage(Err(), GStrMsgBoxCaption)
            Me.Close()
        End Try
        
    End Sub
    ''' <summary>
    ''' Returns True only when the control's trimmed text is non-empty. Otherwise it shows "Select
    ''' &lt;Message&gt;" for a ComboBox or "Enter &lt;Message&gt;" for other controls, clears the
    ''' text and focuses the control; for example, "  " in txtcode is emptied and "Enter Code"
    ''' appears.
    ''' </summary>
    Public Function MandatoryFldAvailable(ByVal cntrl As Control, ByVal Message As String) As Boolean
        MandatoryFldAvailable = False
        If TypeOf cntrl Is ComboBox Then
            If Trim(cntrl.Text) = "" Or Len(cntrl.Text) < 0 Then

                MsgBox("Select " & Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, GStrMsgBoxCaption)
                cntrl.Text = ""
                cntrl.Focus()
                Exit Function
            End If
        Else
            If Trim(cntrl.Text) = "" Then
                MsgBox("Enter " & Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, GStrMsgBoxCaption)
                cntrl.Text = ""
                cntrl.Focus()
                Exit Function
            End If
        End If
        MandatoryFldAvailable = True
    End Function
    Private Sub txtNoofPax_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNoofPax.KeyPress
        ' The same quote filter followed by Enter navigation is repeated for every text box and
        ' both buttons, so input rules stay uniform across the form.
        objclscommGen.NoSingleQuotesValidation(e, Nothing)
        objclscommGen.EnterKeyNavigate(e)
    End Sub
    ''' <summary>
    ''' KeyDown and KeyPress both close on Escape; the KeyPress handler compares the character code,
    ''' 27, with the Keys.Escape value, 27.
    ''' </summary>
    Private Sub RoomType_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim vkeycode As Short
        vkeycode = e.KeyCode
        If vkeycode = System.Windows.Forms.Keys.Escape Then
            Me.Close()


        End If

    End Sub

    Private Sub RoomType_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If Asc(e.KeyChar) = Keys.Escape Then
            Me.Close()
        End If

    End Sub

  
    Private Sub txtcode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtcode.KeyPress
        objclscommGen.NoSingleQuotesValidation(e, Nothing)
        objclscommGen.EnterKeyNavigate(e)
    End Sub

    Private Sub txtdescription_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtdescription.KeyPress
        objclscommGen.NoSingleQuotesValidation(e, Nothing)
        objclscommGen.EnterKeyNavigate(e)
    End Sub

    Private Sub txtNoofAdult_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNoofAdult.KeyPress
        objclscommGen.NoSingleQuotesValidation(e, Nothing)
        objclscommGen.EnterKeyNavigate(e)
    End Sub

    Private Sub txtvwOrder_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtvwOrder.KeyPress
        objclscommGen.NoSingleQuotesValidation(e, Nothing)
        objclscommGen.EnterKeyNavigate(e)
    End Sub

    Private Sub cmdOK_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmdOK.KeyPress
        objclscommGen.NoSingleQuotesValidation(e, Nothing)
        objclscommGen.EnterKeyNavigate(e)
    End Sub

    Private Sub cmdCancel_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmdCancel.KeyPress
        objclscommGen.NoSingleQuotesValidation(e, Nothing)
        objclscommGen.EnterKeyNavigate(e)
    End Sub
End Class
