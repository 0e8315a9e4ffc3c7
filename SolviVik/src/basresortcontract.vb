''' <summary>
''' Holds the shared state and helpers of the resort-contract component. clsResortContract copies
''' the caller's company, user, caption, product date and connection details into these module
''' globals, and opens the connection in objclsComnRes before any form is shown; the forms then read
''' the values from here. The module also keeps single shared form instances and re-registers COM
''' components by ID. Its helpers enable or disable a form's controls together, filter keystrokes
''' for numeric, non-digit and upper-case text boxes, and turn Enter into Tab.
''' </summary>
Module basresortcontract
    Public GintCompanyID As Short
    Public GintUserID As Short
    Public GintInterfaceID As Short
    ''' <summary>
    ''' Shared database helper whose connection is opened by every entry point of clsResortContract,
    ''' so code using it must run after one of those calls.
    ''' </summary>
    Public objclsComnRes As New CommonModule.ClsCommonDB
    Public objclsComnGen As New CommonModule.ClsCommonGen
    ''' <summary>
    ''' Single instance shared across calls; clsResortContract.Edit tags it "edit" and shows it
    ''' modally without creating a new one.
    ''' </summary>
    Public objfrmResContract As New frmResortContract
    ''' <summary>
    ''' Main form tracked by clsResortContract.show(mdiparent) to keep one open instance; it is
    ''' Nothing until the first show call.
    ''' </summary>
    Public startup As FrmMaster
    Public objfrmMas As New FrmMaster
    Public strProjectCode As String
    Public objfrmperiods As New frmPeriods
    Public objfrmcancel As New frmCancel
    Public strRights As String
    Public dtmProductDateRC As Date
    '--- Added to share in Reservation.
    Public MasterID As Integer
    ''' <summary>
    ''' Each component is unregistered, then registered again, with a hidden regsvr32. Shell returns
    ''' without waiting for the register process. Unlisted IDs do nothing.
    ''' </summary>
    Public Sub RegisterDLL(ByRef InterfaceID As Short)
        Select Case InterfaceID
            Case 1501
                ' The unregister runs silently and Shell waits for it to end (third argument
                ' True), so the registration below cannot overlap it. The register call has no /s,
                ' so regsvr32 reports its result in a message box.
                Shell("Regsvr32 /s """ & My.Application.Info.DirectoryPath & "\Reservation\solvivik.dll"" /u", AppWinStyle.Hide, True)
                Shell("Regsvr32 """ & My.Application.Info.DirectoryPath & "\Reservation\solvivik.dll""", AppWinStyle.Hide)


            Case 1502
                Shell("Regsvr32 /s """ & My.Application.Info.DirectoryPath & "\reservation\elritec.dll"" /u", AppWinStyle.Hide, True)
                Shell("Regsvr32 """ & My.Application.Info.DirectoryPath & "\reservation\elritec.dll""", AppWinStyle.Hide)

            Case 1503
                Shell("Regsvr32 /s """ & My.Application.Info.DirectoryPath & "\reservation\specialofferresort.dll"" /u", AppWinStyle.Hide, True)
                Shell("Regsvr32 """ & My.Application.Info.DirectoryPath & "\reservation\specialofferresort.dll""", AppWinStyle.Hide)

            Case 1504
                Shell("Regsvr32 /s """ & My.Application.Info.DirectoryPath & "\reservation\tospecialoffer"" /u", AppWinStyle.Hide, True)
                Shell("Regsvr32 """ & My.Application.Info.DirectoryPath & "\reservation\tospecialoffer""", AppWinStyle.Hide)

            Case 1505
                Shell("Regsvr32 /s """ & My.Application.Info.DirectoryPath & "\reservation\ixdevia.dll"" /u", AppWinStyle.Hide, True)
                Shell("Regsvr32 """ & My.Application.Info.DirectoryPath & "\reservation\ixdevia.dll""", AppWinStyle.Hide)

            Case 1506
                Shell("Regsvr32 /s """ & My.Application.Info.DirectoryPath & "\reservation\flightschedule.dll"" /u", AppWinStyle.Hide, True)
                Shell("Regsvr32 """ & My.Application.Info.DirectoryPath & "\reservation\flightschedule.dll""", AppWinStyle.Hide)

            Case 1801
                Shell("Regsvr32 /s """ & My.Application.Info.DirectoryPath & "\reservation\showreports.dll"" /u", AppWinStyle.Hide, True)
                Shell("Regsvr32 """ & My.Application.Info.DirectoryPath & "\reservation\showreports.dll""", AppWinStyle.Hide)

        End Select

    End Sub

    Public strUserRights As String
    Public strcancelreason As String
    Public objclsActivityLog As New CommonModule.ClsCommonDB 'Added for activity log
    Public GEditFlag, GStrMsgBoxCaption As String
    Public objfrmReport As New frmReport
    Public blnHotel As Boolean
    Public Objskin As Object
    Public intIntialindex As Integer
    Public intDirectEdit As Integer '--- for direct edit flag purpose.
    Public StrCancelContract As String

    Public intRoomCatId As Integer
    '------------------- crystal report added 
    Public T_masterid As Int16, resconid As Integer

    ''' <summary>
    ''' Report login values, copied from the Dsn fields by both show overloads of clsResortContract;
    ''' Edit leaves them as they were.
    ''' </summary>
    Public T_login As String
    Public T_Password As String
    Public T_Server As String
    Public T_Database As String

    ''' <summary>
    ''' Column positions of frmResortContract.ugPeriodDetails, as frmPeriods fills them: 0 serial id,
    ''' 3 start, 4 end, 5 release period, 6 minimum bed nights, 7 category code, 8 rooms, 9 category ID.
    ''' </summary>
    Public Enum ColIndex
        ID = 0
        FromDate = 3
        Todate = 4
        ReleasePeriod = 5
        MinimumBedNights = 6
        RoomCategory = 7
        NoOfRooms = 8
        RoomCategoryid = 9
    End Enum

    Public Sub populatecombo(ByRef cbocntrl As Windows.Forms.ComboBox, ByRef Table As String, ByRef FieldCode As String, ByRef FieldName As String, Optional ByRef wherecondition As Object = Nothing)
    End Sub
    Public Sub populateTwoFields(ByRef cbocntrl As Windows.Forms.ComboBox, ByRef Table As String, ByRef FieldCode As String, ByRef FieldName As String, Optional ByRef wherecondition As String = "")
    End Sub
    Public Sub fnSelectComboItem(ByRef cbocntrl As Windows.Forms.ComboBox, ByRef itemvalue As Short)
    End Sub

    ''' <summary>
    ''' Sets Enabled only on the form's direct children whose runtime type name exactly matches one
    ''' listed below. Controls inside containers such as panels or group boxes are not reached, and
    ''' other types keep their state.
    ''' </summary>
    Public Sub lockformcntrls(ByRef formname As Windows.Forms.Form, ByRef Enablecntrls As Boolean)
        Dim i As Short
        With formname
            For i = 0 To .Controls.Count - 1
                Select Case TypeName(.Controls.Item(i))
                    Case "TextBox"
                        .Controls.Item(i).Enabled = Enablecntrls
                    Case "ComboBox"
                        .Controls.Item(i).Enabled = Enablecntrls
                    Case "DateTimePicker"
                        .Controls.Item(i).Enabled = Enablecntrls
                    Case "RadioButton"
                        .Controls.Item(i).Enabled = Enablecntrls
                    Case "MSFlexGrid"
                        .Controls.Item(i).Enabled = Enablecntrls
                    Case "Button"
                        .Controls.Item(i).Enabled = Enablecntrls
                    Case "CheckBox"
                        .Controls.Item(i).Enabled = Enablecntrls
                End Select
            Next
        End With
    End Sub

    ''' <summary>
    ''' Filters a keypress for a number of at most NoLength characters, Precision of them after the
    ''' point; setting KeyAscii to 0 discards the key. For NoLength 8 and Precision 2, the integer
    ''' part may hold 6 characters.
    ''' </summary>
    Public Sub TextValidateNum(ByRef txtcontrol As Windows.Forms.TextBox, ByRef KeyAscii As Short, ByRef NoLength As Short, Optional ByRef Precision As Short = 0)
        Dim intIntLength As Short
        Dim qblnvalidate As Boolean
        intIntLength = NoLength - Precision
        ' Codes 48 to 57 are the digits; 8 is Backspace, which these branches never block.
        If (KeyAscii > 47 And KeyAscii <= 57) Or KeyAscii = 8 Then
            ' InStr returns the point's position, or 0 when there is none, so this is true only
            ' when decimals are allowed and a point is already typed.
            qblnvalidate = (Precision > 0) And InStr(txtcontrol.Text, ".")
            If qblnvalidate Then
                ' Mid takes the text from the point on: with Precision 2 and text "12.34" it
                ' yields ".34", length 3, so a further digit is dropped.
                qblnvalidate = Len(Mid$(txtcontrol.Text, InStr(txtcontrol.Text, "."))) = (Precision + 1) And (KeyAscii <> 8)
                If qblnvalidate Then KeyAscii = 0
            Else
                ' Without a point, a digit is refused once the text already has intIntLength
                ' characters, e.g. "123456" when 6 integer places are allowed.
                qblnvalidate = Len(txtcontrol.Text) = intIntLength And (KeyAscii <> 8)
                If qblnvalidate Then KeyAscii = 0
            End If
        ElseIf KeyAscii = 46 Then
            ' A "." is rejected when no decimals are allowed, or when one already exists.
            qblnvalidate = (Precision <= 0) Or (InStr(txtcontrol.Text, ".") > 0)
            If qblnvalidate Then KeyAscii = 0
        Else
            ' Every other key, including minus and letters, is discarded.
            KeyAscii = 0
        End If
    End Sub

    Public Sub TextValidateChar(ByRef txtcontrol As Windows.Forms.TextBox, ByRef KeyAscii As Short)
        ' Codes 47 to 57 are "/" and the digits 0 to 9, so those keys are discarded and all others
        ' pass.
        If KeyAscii >= 47 And KeyAscii <= 57 Then KeyAscii = 0
    End Sub

    Public Sub ClearControls(ByRef formname As Windows.Forms.Form)
    End Sub
    Public Function MandatoryFldAvailable(ByRef cntrl As Windows.Forms.Control, ByRef Message As String) As Boolean
    End Function
    Public Sub UpperCase(ByRef TxtBox As Windows.Forms.TextBox, ByRef keyno As Short)
        ' A lower-case a to z is appended as its capital to the end of the text, whatever the
        ' caret position, and keyno is zeroed so the original letter is not inserted as well.
        ' Other keys pass unchanged.
        If keyno >= 97 And keyno <= 122 Then
            TxtBox.Text = TxtBox.Text & UCase(Chr(keyno))
            TxtBox.SelectionStart = Len(TxtBox.Text) + 1
            keyno = 0
        End If
    End Sub
    Public Function InsertGridDetails(ByVal mfgGrid As Object, ByVal ParamArray varColindexorValues() As Object) As Boolean
    End Function
    Public Sub KeyNavigate(ByRef intKeyAscii As Short)
        ' Enter is turned into a Tab press to move focus to the next control; intKeyAscii itself
        ' is not cleared.
        If intKeyAscii = 13 Then
            System.Windows.Forms.SendKeys.Send("{tab}")
        End If
    End Sub
End Module
