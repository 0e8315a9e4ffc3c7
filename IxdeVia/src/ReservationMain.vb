''' <summary>
''' Receives connection settings, user and company identifiers and file paths through public fields,
''' then opens one of the reservation, voucher or confirmation forms. Every entry method works in
''' the same order: it initializes the shared connection objects, copies the fields into shared
''' variables, and only then creates or shows a form. The public fields must be set before a method
''' is called, because each call reads them at that moment. Show and edit always open a new form
''' modally, while the overloads that take an MDI parent reuse a live form held in a shared variable
''' and create a new child only when none is usable.
''' </summary>
Public Class Class1

    Public GintInterfaceIDa As Integer
    Public strMsgCaption As String
    Public intCompanyID, intUserID As Short
    ''' <summary>
    ''' Read only by edit, which passes it to the details form as jrid before that form fills
    ''' itself.
    ''' </summary>
    Public masterIdEdit As Integer
    Public strProjectKey As String
    ''' <summary>
    ''' Copied into both GintInetfaID and GintInterfaceID by every entry method, so both shared
    ''' variables always hold the same value.
    ''' </summary>
    Public intInterFaceIDs As Short
    ''' <summary>
    ''' Copied into dtmProductDateR. ShowVoucher shows a new voucher form on the following day, and
    ''' AddDays rolls over the end of a month or year.
    ''' </summary>
    Public dtmProductDate As Date
    ''' <summary>
    ''' server, database, userid and password feed the five reservation connections and the user
    ''' activity connection. Rdatabase, Auserid and Apassword are paired with server for the two
    ''' account connections in Show, edit and the MDI Show.
    ''' </summary>
    Public server, database, Rdatabase, userid, password, Auserid, Apassword As String
    Public pDate As Date
    Public MailFrom As String
    Public MailTo As String
    Public MailCc As String
    Public MailSubject As String
    Public MailBody As String
    Public Smtp As String
    ''' <summary>
    ''' Show and edit overwrite DsnPassword with password before copying it into TDsnPassword. A
    ''' value the caller sets here reaches TDsnPassword only through the MDI overload of Show.
    ''' </summary>
    Public Dsnlogin, DsnPassword, DsnServer, DsnDatabase As String
    Public dvstrReportname As String
    Public dvstrFromtoDate As String
    Public dvdtFromdate As Date
    Public dvdtodate As Date
    Public reservationid As Short
    ''' <summary>
    ''' Copied into TReportpath and TExportpath only by Show, edit and the MDI overload of Show.
    ''' </summary>
    Public Reportpath, Exportpath As String

    ''' <summary>
    ''' Opens the reservation grid as a modal dialog, so the call blocks until the grid closes. Each
    ''' call replaces objfrmreservationgrid with a new instance.
    ''' </summary>
    Public Sub Show()
        Try
            ' All five reservation connections get the same server, database and credentials. They
            ' are initialized before the form is constructed, so they are ready when it loads.
            objclscommRes.initializeConnection(server, database, userid, password)
            objclscommRes2.initializeConnection(server, database, userid, password)
            objclscommres1.initializeConnection(server, database, userid, password)
            objclscommRes4.initializeConnection(server, database, userid, password)
            objclscommRes3.initializeConnection(server, database, userid, password)

            objclscommAcc.initializeConnection(server, Rdatabase, Auserid, Apassword)
            objclscommAcc1.initializeConnection(server, Rdatabase, Auserid, Apassword)
            objUserActivity.initializeConnection(server, database, userid, password)
            ' The caption goes into both andr and gstrMsgBoxCaption.
            andr = strMsgCaption
            gstrMsgBoxCaption = strMsgCaption
            GintUserID = intUserID
            GintCompanyID = intCompanyID
            GintInetfaID = intInterFaceIDs
            GintInterfaceID = intInterFaceIDs
            dtmProductDateR = dtmProductDate
            ' DsnPassword is replaced here before TDsnPassword copies it.
            DsnPassword = password
            TDsnlogin = Dsnlogin
            TDsnPassword = DsnPassword
            TDsnServer = server
            TDsnDatabase = database
            DsnPassword = password
            RUserID = userid
            RPassword = password

            ACClogin = Auserid
            ACCPassword = Apassword
            ACCDatabase = Rdatabase
            TDspassword = password
            TReportpath = Reportpath
            TExportpath = Exportpath
            ' The form is created only after every shared variable above is set. If any connection
            ' call throws, no form is shown.
            objfrmreservationgrid = New frmReservationGrid
            objfrmreservationgrid.ShowDialog()
        Catch ex As Exception
            ' When an inner exception exists, its full text is shown, stack trace included.
            ' Otherwise only the outer message is shown.
            If ex.InnerException IsNot Nothing Then
                MsgBox(ex.InnerException.ToString)
            Else
                MsgBox(ex.Message)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Opens the reservation details form modally in edit mode for the record in masterIdEdit.
    ''' Apart from this form's setup, it performs the same connection and shared-variable steps as
    ''' Show.
    ''' </summary>
    Public Sub edit()
        Try
            objclscommRes.initializeConnection(server, database, userid, password)
            objclscommRes2.initializeConnection(server, database, userid, password)
            objclscommres1.initializeConnection(server, database, userid, password)
            objclscommRes4.initializeConnection(server, database, userid, password)
            objclscommRes3.initializeConnection(server, database, userid, password)

            objclscommAcc.initializeConnection(server, Rdatabase, Auserid, Apassword)
            objclscommAcc1.initializeConnection(server, Rdatabase, Auserid, Apassword)
            objUserActivity.initializeConnection(server, database, userid, password)
            andr = strMsgCaption
            gstrMsgBoxCaption = strMsgCaption
            GintUserID = intUserID
            GintCompanyID = intCompanyID
            GintInetfaID = intInterFaceIDs
            GintInterfaceID = intInterFaceIDs
            dtmProductDateR = dtmProductDate
            DsnPassword = password
            TDsnlogin = Dsnlogin
            TDsnPassword = DsnPassword
            TDsnServer = server
            TDsnDatabase = database
            DsnPassword = password
            RUserID = userid
            RPassword = password

            ACClogin = Auserid
            ACCPassword = Apassword
            ACCDatabase = Rdatabase
            TDspassword = password
            TReportpath = Reportpath
            TExportpath = Exportpath
            ' blnMresort is reset before the details form is constructed, so a value left by an
            ' earlier call does not carry over.
            blnMresort = False
            objfrmReservationDetails1 = New frmReservationDetails
            ' blnFirst, strAction "E" and jrid are set before fill runs, so fill sees edit mode
            ' and the chosen record. chk and blsearch are assigned only after fill and before the
            ' dialog opens.
            objfrmReservationDetails1.blnFirst = True
            objfrmReservationDetails1.strAction = "E"
            objfrmReservationDetails1.jrid = masterIdEdit
            ' If fill throws, control goes to the Catch block and the dialog never opens.
            objfrmReservationDetails1.fill()
            objfrmReservationDetails1.chk = False
            objfrmReservationDetails1.blsearch = True
            objfrmReservationDetails1.ShowDialog()
        Catch ex As Exception
            ' Unlike Show, only the outer exception message is shown here.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The non-modal overload returns as soon as the grid is shown. It places the grid as an MDI
    ''' child of the given parent.
    ''' </summary>
    Public Sub Show(ByRef mdiParent As System.Windows.Forms.Form)
        Try
            objclscommRes.initializeConnection(server, database, userid, password)
            objclscommRes2.initializeConnection(server, database, userid, password)
            objclscommres1.initializeConnection(server, database, userid, password)
            objclscommRes4.initializeConnection(server, database, userid, password)
            objclscommRes3.initializeConnection(server, database, userid, password)

            objclscommAcc.initializeConnection(server, Rdatabase, Auserid, Apassword)
            objclscommAcc1.initializeConnection(server, Rdatabase, Auserid, Apassword)
            objUserActivity.initializeConnection(server, database, userid, password)
            andr = strMsgCaption
            gstrMsgBoxCaption = strMsgCaption
            GintUserID = intUserID
            GintCompanyID = intCompanyID
            GintInetfaID = intInterFaceIDs
            GintInterfaceID = intInterFaceIDs
            dtmProductDateR = dtmProductDate
            TDsnlogin = Dsnlogin
            TDsnPassword = DsnPassword
            TDsnServer = server
            TDsnDatabase = database
            TDspassword = password
            RUserID = userid
            RPassword = password

            ACClogin = Auserid
            ACCPassword = Apassword
            ACCDatabase = Rdatabase
            TReportpath = Reportpath
            TExportpath = Exportpath
            ' A live grid is restored to Normal, even if minimized or maximized, and brought to
            ' the front. A grid that is Nothing or disposed is replaced by a new child. MdiParent
            ' is set only when a new form is created, so a reused grid keeps its first parent.
            If Not IsNothing(objfrmreservationgrid) Then
                If Not objfrmreservationgrid.IsDisposed Then
                    objfrmreservationgrid.WindowState = FormWindowState.Normal
                    objfrmreservationgrid.BringToFront()
                Else
                    objfrmreservationgrid = New frmReservationGrid
                    objfrmreservationgrid.MdiParent = mdiParent
                    objfrmreservationgrid.Show()
                End If
            Else
                objfrmreservationgrid = New frmReservationGrid
                objfrmreservationgrid.MdiParent = mdiParent
                objfrmreservationgrid.Show()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Has no Try block, so exceptions from connection setup or form creation reach the caller. It
    ''' sets no report paths, T-prefixed or ACC-prefixed variables, and does not set andr.
    ''' </summary>
    Public Sub ShowVoucher(ByRef mdiParent As System.Windows.Forms.Form)
        objclscommRes.initializeConnection(server, database, userid, password)
        objclscommRes2.initializeConnection(server, database, userid, password)
        objclscommres1.initializeConnection(server, database, userid, password)
        objclscommRes3.initializeConnection(server, database, userid, password)
        objclscommRes4.initializeConnection(server, database, userid, password)

        objclscommAcc.initializeConnection(server, Rdatabase, userid, password)
        objclscommAcc1.initializeConnection(server, Rdatabase, userid, password)
        objUserActivity.initializeConnection(server, database, userid, password)
        gstrMsgBoxCaption = strMsgCaption
        GintUserID = intUserID
        GintCompanyID = intCompanyID
        GintInetfaID = intInterFaceIDs
        GintInterfaceID = intInterFaceIDs
        dtmProductDateR = dtmProductDate
        RUserID = userid
        RPassword = password
        ' Uses the same reuse-or-create rule as the MDI Show. A reused voucher form keeps its
        ' current date and Tag.
        If Not IsNothing(objfrmVoucher) Then
            If Not objfrmVoucher.IsDisposed Then
                objfrmVoucher.WindowState = FormWindowState.Normal
                objfrmVoucher.BringToFront()
            Else
                objfrmVoucher = New frmVouchers
                ' The date is set before Show, so the new form opens already on the day after the
                ' product date.
                objfrmVoucher.dtpCurrentDate.Value = dtmProductDateR.AddDays(1)
                ' The Tag marks the form as opened for a new voucher, and it is set before the
                ' form is shown.
                objfrmVoucher.Tag = "NewVoucher"
                objfrmVoucher.MdiParent = mdiParent
                objfrmVoucher.Show()
            End If
        Else
            objfrmVoucher = New frmVouchers
            objfrmVoucher.dtpCurrentDate.Value = dtmProductDateR.AddDays(1)
            objfrmVoucher.Tag = "NewVoucher"
            objfrmVoucher.MdiParent = mdiParent
            objfrmVoucher.Show()
        End If

    End Sub


    ''' <summary>
    ''' Has no Try block, so exceptions reach the caller. It copies ACClogin and ACCPassword but not
    ''' ACCDatabase.
    ''' </summary>
    Public Sub ShowResortConfirm(ByRef mdiParent As System.Windows.Forms.Form)
        objclscommRes.initializeConnection(server, database, userid, password)
        objclscommRes2.initializeConnection(server, database, userid, password)
        objclscommres1.initializeConnection(server, database, userid, password)
        objclscommRes4.initializeConnection(server, database, userid, password)
        objclscommRes3.initializeConnection(server, database, userid, password)

        objclscommAcc.initializeConnection(server, Rdatabase, userid, password)
        objclscommAcc1.initializeConnection(server, Rdatabase, userid, password)
        objUserActivity.initializeConnection(server, database, userid, password)
        gstrMsgBoxCaption = strMsgCaption
        GintUserID = intUserID
        GintCompanyID = intCompanyID
        GintInetfaID = intInterFaceIDs
        GintInterfaceID = intInterFaceIDs
        dtmProductDateR = dtmProductDate
        RUserID = userid
        RPassword = password
        ACClogin = Auserid
        ACCPassword = Apassword
        ' A live confirmation form is restored and brought to the front. Otherwise a new MDI child
        ' is created.
        If Not IsNothing(ObjResortConfirm) Then
            If Not ObjResortConfirm.IsDisposed Then
                ObjResortConfirm.WindowState = FormWindowState.Normal
                ObjResortConfirm.BringToFront()
            Else
                ObjResortConfirm = New frmResortConfirmRequest
                ObjResortConfirm.MdiParent = mdiParent
                ObjResortConfirm.Show()
            End If
        Else
            ObjResortConfirm = New frmResortConfirmRequest
            ObjResortConfirm.MdiParent = mdiParent
            ObjResortConfirm.Show()
        End If
    End Sub

    ''' <summary>
    ''' Has no Try block and sets no ACC-prefixed variables. It otherwise follows the same
    ''' reuse-or-create pattern for the tour operator confirmation form.
    ''' </summary>
    Public Sub ShowTOConfirm(ByRef mdiParent As System.Windows.Forms.Form)
        objclscommRes.initializeConnection(server, database, userid, password)
        objclscommRes2.initializeConnection(server, database, userid, password)
        objclscommres1.initializeConnection(server, database, userid, password)
        objclscommRes4.initializeConnection(server, database, userid, password)
        objclscommRes3.initializeConnection(server, database, userid, password)

        objclscommAcc.initializeConnection(server, Rdatabase, userid, password)
        objclscommAcc1.initializeConnection(server, Rdatabase, userid, password)
        objUserActivity.initializeConnection(server, database, userid, password)
        gstrMsgBoxCaption = strMsgCaption
        GintUserID = intUserID
        GintCompanyID = intCompanyID
        GintInetfaID = intInterFaceIDs
        GintInterfaceID = intInterFaceIDs
        dtmProductDateR = dtmProductDate
        RUserID = userid
        RPassword = password
        ' A disposed or missing instance is replaced, so closing the form lets the next call open
        ' a fresh one.
        If Not IsNothing(ObjTOconfirmrequest) Then
            If Not ObjTOconfirmrequest.IsDisposed Then
                ObjTOconfirmrequest.WindowState = FormWindowState.Normal
                ObjTOconfirmrequest.BringToFront()
            Else
                ObjTOconfirmrequest = New frmTOConfirm
                ObjTOconfirmrequest.MdiParent = mdiParent
                ObjTOconfirmrequest.Show()
            End If
        Else
            ObjTOconfirmrequest = New frmTOConfirm
            ObjTOconfirmrequest.MdiParent = mdiParent
            ObjTOconfirmrequest.Show()
        End If

    End Sub

End Class
