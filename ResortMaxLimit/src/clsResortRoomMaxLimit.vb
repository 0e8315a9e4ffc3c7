''' <summary>
''' Copies the caller's connection details, process date, caption, company ID and mode into shared
''' globals, then opens the master form as a modal dialog when the project key matches, so these
''' public fields must be set before show is called.
''' </summary>
Public Class clsResortRoomMaxLimit
    ' Common Variable Declaration
    Public strProjectKey As String
    Public strMsgBoxCaption As String
    Public intUserID As Short
    Public intCompanyID As Short
    Public intFinancialID As Short
    Public intinterfaceID As Short
    Public dtProcessDate As Date
    Public editMaster As Integer

    Public intmode As Integer
    Public Server As String
    Public database As String
    Public userid As String
    Public password As String

    '*************************************************
    ' * Procedure Name         : show
    ' * Description            : Used to show the Master screen.
    ' ***************************************************
    Public Sub show()
        With objclsComnRes
            .initializeConnection(Server, database, userid, password)
        End With

        ' Formatting to a date-only string and parsing it back drops the time, so 14:30 on a day
        ' becomes midnight that day.
        GdtProcessDate = CDate(Format(dtProcessDate, "yyyy/MM/dd"))
        GStrMsgBoxCaption = strMsgBoxCaption
        GintCompanyID = intCompanyID
        GintMode = intmode
        ' Any other key shows nothing and raises no error.
        Select Case strProjectKey
            Case "CALDANIX/VB/PROJ/002" ' Resort Max Limit
                objFrmMaster = New frmMaster
                MsgBox("HAi")
                ' Show this form as a dialog
                objFrmMaster.ShowDialog()
                ' ShowDialog blocks until the form closes, so Dispose runs only afterwards.
                objFrmMaster.Dispose()
        End Select
    End Sub

End Class
