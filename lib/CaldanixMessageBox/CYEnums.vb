' The CYButtons and CYIcon enums of the message box: every spelling the callers use, each with the
' value of the button set / icon its name says. This one file is compiled into both
' CaldanixMessageBox (nested in CaldanixMsgBox) and FiesMessageBox (nested in FiesMsgBox, built with FIES).
' Values: buttons 1 OK, 2 OK/Cancel, 3 Yes/No/Cancel, 4 Yes/No, 6 Abort/Retry/Ignore, 7 Yes, 8 Abort,
' 9 Retry, 10 Cancel; icons 1 information, 2 critical, 3 exclamation, 4 hand, 5 warning, 6 error, 7 question.
#If FIES Then
Partial Public Class FiesMsgBox
#Else
Partial Public Class CaldanixMsgBox
#End If

    Public Enum CYButtons
        ' OK only
        OK = 1
        aOK = 1
        BSOk = 1
        btnOK = 1
        Button_OK = 1
        BYOK = 1
        COK = 1
        CYbOk = 1
        CYOK = 1
        CYOKOnly = 1
        Cy_OK = 1
        MsgbOK = 1
        OKOnly = 1
        Oky = 1
        TYPEOKONLY = 1
        YOK = 1
        [Default] = 1
        ' OK and Cancel
        CYButtonsOKCancel = 2
        ' Yes, No and Cancel
        YesNoCancel = 3
        CYesNoCancel = 3
        CYYesNoCancel = 3
        ' Yes and No
        YesNo = 4
        btn_YesNo = 4
        BYesNo = 4
        CYesNo = 4
        CYYesNo = 4
        mcYesNo = 4
        MsgbYesNo = 4
        Yes_No = 4
        YNy = 4
        ' Abort, Retry and Ignore
        CYAbortRetryIgnore = 6
        ' a single button of the named kind
        Yes = 7
        Abort = 8
        Retry = 9
        smbCancel = 10
    End Enum

    Public Enum CYIcon
        Information = 1
        BSInformation = 1
        byInformation = 1
        CINFORMATION = 1
        cyInfoIcon = 1
        CYInformation = 1
        Cy_Information = 1
        I = 1
        iInformation = 1
        Info = 1
        informationicon = 1
        Info_Renamed = 1
        xCInformation = 1
        smiFiesMessage = 1
        Confirmation = 1
        Critical = 2
        CYCritical = 2
        CYCriticals = 2
        Cy_Critical = 2
        xCCritical = 2
        Cross = 2
        Failure = 2
        Exclamation = 3
        CIExclam = 3
        CYExclam = 3
        CYExclamation = 3
        CYIcon_Exclamation = 3
        CyEX = 3
        ExcIcon = 3
        ExclamationRed = 3
        Icon_Exclamation = 3
        icon_ExclamationMark = 3
        iExclamation = 3
        IYExclamation = 3
        MsgbExclamation = 3
        xCExclamation = 3
        HAND = 4
        CYIconHand = 4
        CYiStop = 4
        CYStop = 4
        [Stop] = 4
        Stop1 = 4
        Stop_Renamed = 4
        Warning = 5
        CYWarning = 5
        cyWarningIcon = 5
        CY_WARNING = 5
        WarningIcon = 5
        DeleteMessage = 5
        [Error] = 6
        Error_Renamed = 6
        CYError = 6
        ERR = 6
        MsgbError = 6
        TYPEERROR = 6
        Question = 7
        CIQuestio = 7
        CYIcon_Question = 7
        CYQMark = 7
        CYQuestion = 7
        cyQuestionIcon = 7
        CYQuestions = 7
        IYQuestion = 7
        Q = 7
        QueIcon = 7
        QUES = 7
        QuestionMark = 7
        ICONQUESTION = 7
    End Enum

End Class
