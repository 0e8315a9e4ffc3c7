''' <summary>
''' The suite's modal message box: a caption, a text, a set of buttons and an icon.
''' Show returns the DialogResult of the button that was pressed.
''' The callers name the button sets and icons in many spellings; every spelling is a member
''' of CYButtons / CYIcon whose value is the button set / icon its name says. Callers that
''' pass plain numbers (1 = OK, 4 = Yes/No; 3 = exclamation, 7 = question) or MsgBoxStyle
''' values get the same sets and icons.
''' </summary>
Partial Public Class CaldanixMsgBox

    Public Shared Function Show(ByVal Text As String, Optional ByVal Caption As String = "", Optional ByVal CYButtons As CYButtons = CYButtons.OK, Optional ByVal CYIcon As CYIcon = 0) As DialogResult
        Return ShowBox(Text, Caption, CYButtons, CYIcon, Nothing)
    End Function

    Friend Shared Function ShowBox(ByVal Text As String, ByVal Caption As String, ByVal Buttons As CYButtons, ByVal Icon As CYIcon, ByVal Table As DataTable) As DialogResult
        Using frm As New frmCYMessage(Text, Caption, ButtonSet(Buttons), IconImage(Icon), Table)
            Return frm.ShowDialog()
        End Using
    End Function

    ''' <summary>The buttons, in order, that a CYButtons value (or a MsgBoxStyle number) stands for.</summary>
    Friend Shared Function ButtonSet(ByVal Buttons As CYButtons) As DialogResult()
        Select Case CInt(Buttons)
            Case 2 : Return {DialogResult.OK, DialogResult.Cancel}
            Case 3 : Return {DialogResult.Yes, DialogResult.No, DialogResult.Cancel}
            Case 4 : Return {DialogResult.Yes, DialogResult.No}
            Case 5 : Return {DialogResult.Retry, DialogResult.Cancel}
            Case 6 : Return {DialogResult.Abort, DialogResult.Retry, DialogResult.Ignore}
            Case 7 : Return {DialogResult.Yes}
            Case 8 : Return {DialogResult.Abort}
            Case 9 : Return {DialogResult.Retry}
            Case 10 : Return {DialogResult.Cancel}
            Case Else : Return {DialogResult.OK}
        End Select
    End Function

    ''' <summary>The icon a CYIcon value (or a MsgBoxStyle icon number) stands for; Nothing for none.</summary>
    Friend Shared Function IconImage(ByVal Icon As CYIcon) As Icon
        Select Case CInt(Icon)
            Case 1, 64 : Return SystemIcons.Information
            Case 2, 6, 16 : Return SystemIcons.Error
            Case 3, 48 : Return SystemIcons.Exclamation
            Case 4 : Return SystemIcons.Hand
            Case 5 : Return SystemIcons.Warning
            Case 7, 32 : Return SystemIcons.Question
            Case Else : Return Nothing
        End Select
    End Function

End Class

''' <summary>The message box that also lists the rows of a table under its text.</summary>
Public Class CaldanixMsgBoxAdvanced
    Inherits CaldanixMsgBox

    Public Overloads Shared Function Show(ByVal Text As String, ByVal Caption As String, ByVal CYButtons As CYButtons, ByVal CYIcon As CYIcon, ByVal Table As DataTable) As DialogResult
        Return ShowBox(Text, Caption, CYButtons, CYIcon, Table)
    End Function

End Class
