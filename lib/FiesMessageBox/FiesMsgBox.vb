''' <summary>
''' The message box under its older name: the same box as CaldanixMessageBox.CaldanixMsgBox, with
''' its own nested CYButtons / CYIcon (the same members and values, from CaldanixMessageBox/CYEnums.vb).
''' </summary>
Partial Public Class FiesMsgBox

    ' SpecialRate passes these button sets and icons on the class itself
    Public Const CYOk As CYButtons = CYButtons.CYOK
    Public Const CYYesNo As CYButtons = CYButtons.CYYesNo
    Public Const CYWarning As CYIcon = CYIcon.CYWarning
    Public Const CYQuestion As CYIcon = CYIcon.CYQuestion

    Public Shared Function Show(ByVal Text As String, Optional ByVal Caption As String = "", Optional ByVal CYButtons As CYButtons = CYButtons.OK, Optional ByVal CYIcon As CYIcon = 0) As DialogResult
        Return CaldanixMessageBox.CaldanixMsgBox.Show(Text, Caption, CType(CInt(CYButtons), CaldanixMessageBox.CaldanixMsgBox.CYButtons), CType(CInt(CYIcon), CaldanixMessageBox.CaldanixMsgBox.CYIcon))
    End Function

End Class

''' <summary>The table-listing message box under its older name.</summary>
Public Class FiesMsgBoxAdvanced
    Inherits FiesMsgBox

    Public Overloads Shared Function Show(ByVal Text As String, ByVal Caption As String, ByVal CYButtons As CYButtons, ByVal CYIcon As CYIcon, ByVal Table As DataTable) As DialogResult
        Return CaldanixMessageBox.CaldanixMsgBoxAdvanced.Show(Text, Caption, CType(CInt(CYButtons), CaldanixMessageBox.CaldanixMsgBox.CYButtons), CType(CInt(CYIcon), CaldanixMessageBox.CaldanixMsgBox.CYIcon), Table)
    End Function

End Class
