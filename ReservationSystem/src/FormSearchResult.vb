' Shows a caller-supplied table of search hits in a grid and opens a double-clicked hit for
' editing in the module picked by that row's interface id. The caller must fill ds and set
' Mmdiparent before the form loads, because Load binds the grid to ds and makes the form an MDI
' child of Mmdiparent. Each double-click first asks securityCheck, which reads the user's rights
' string for that interface from userrightsdetails. Only rights containing "E" open the edit;
' anything else ends in an information message box.
Imports ElriTec
Imports FiesMessageBox
Imports IxdeVia
Imports System.Data.SqlClient

Public Class FormSearchResult
    ''' <summary>
    ''' Result rows bound to the grid; column 0 holds the interface id and column 1 the master
    ''' record id read on double-click, and column 3 is the only column sized for display.
    ''' </summary>
    Public ds As New DataTable
    Public Mmdiparent As New Form
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Assigned on load, so a Mmdiparent set after the form is shown has no effect here.
        MdiParent = Mmdiparent
        ' The message picture box appears only when there is at least one hit and is hidden again
        ' once the mouse enters the grid.
        If ds.Rows.Count > 0 Then
            pictureBoxMessage.Visible = True
        End If
        With ultraGridSercch
            .DataSource = ds
            ' Hidden columns keep their cells, so the double-click handler can still read the ids
            ' from Cells(0) and Cells(1); the table must have at least four columns or the
            ' Columns(3) index fails.
            .DisplayLayout.Bands(0).Columns(0).Hidden = True
            .DisplayLayout.Bands(0).Columns(1).Hidden = True
            .DisplayLayout.Bands(0).Columns(3).Width = 850
            .DisplayLayout.Bands(0).Columns(0).Header.Caption = ""
            .DisplayLayout.Bands(0).Columns(2).Hidden = True
        End With
    End Sub
    ''' <summary>
    ''' No Handles clause, so this never runs.
    ''' </summary>
    Private Sub ultraGridSercch_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs)

    End Sub
    Private Sub ultraGridSercch_DoubleClickRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickRowEventArgs) Handles ultraGridSercch.DoubleClickRow
        ' Guards against a double-click on an empty grid.
        If ultraGridSercch.Rows.Count > 0 Then
            'e.Row.Cells(0).Text  contains interfaceid
            'e.Row.Cells(1) Contains masterid

            If securityCheck(Convert.ToInt32(e.Row.Cells(0).Text), intCompanyID, intUserID) = True And Convert.ToInt32(e.Row.Cells(0).Text) = 1502 Then
                ' Interface 1502 edits through Clstoc, with column 1 as the contract id. Because
                ' VB's And does not short-circuit, every branch tried runs securityCheck again; a
                ' 1501 row queries rights seven times before matching. Non-numeric cell text makes
                ' Convert.ToInt32 throw.
                Dim objToc As New ElriTec.Clstoc
                objToc.database = resdatabase
                objToc.Server = server
                objToc.userid = resuserid
                objToc.password = respassword
                objToc.dtmProductDate = dtmProductDateR
                objToc.intCompanyID = intCompanyID
                objToc.intUserID = intUserID
                objToc.intTocontractID = Convert.ToInt32(e.Row.Cells(1).Text)
                objToc.gstrMsgBoxCaption = GStrMsgBoxCaption
                objToc.strProjectKey = strProjectCode
                objToc.Edit()
            ElseIf securityCheck(Convert.ToInt32(e.Row.Cells(0).Text), intCompanyID, intUserID) = True And Convert.ToInt32(e.Row.Cells(0).Text) = 1009 Then
                ' Interface 1009 edits through IxdeVia.Class1, which alone also receives the acc
                ' database credentials and is given interface id 1505 rather than the row's id.
                Dim objRes As New IxdeVia.Class1
                objRes.database = resdatabase
                objRes.server = server
                objRes.userid = resuserid
                objRes.password = respassword
                objRes.Rdatabase = accdatabase
                objRes.Apassword = accpassword
                objRes.Auserid = accuserid
                objRes.dtmProductDate = dtmProductDateR
                objRes.intCompanyID = intCompanyID
                objRes.intUserID = intUserID
                objRes.intInterFaceIDs = 1505
                objRes.masterIdEdit = Convert.ToInt32(e.Row.Cells(1).Text)
                objRes.strMsgCaption = GStrMsgBoxCaption
                objRes.strProjectKey = strProjectCode
                objRes.edit()
            ElseIf securityCheck(Convert.ToInt32(e.Row.Cells(0).Text), intCompanyID, intUserID) = True And Convert.ToInt32(e.Row.Cells(0).Text) = 1506 Then
                ' Interface 1506 opens the flight schedule editor on the row's master id.
                Dim objFlight As New FlightSchedule.clsFlightShedule
                objFlight.database = resdatabase
                objFlight.Server = server
                objFlight.userid = resuserid
                objFlight.password = respassword
                objFlight.dtProcessDate = dtmProductDateR
                objFlight.intCompanyID = intCompanyID
                objFlight.intUserID = intUserID
                objFlight.masterIdEdit = Convert.ToInt32(e.Row.Cells(1).Text)
                objFlight.strMsgBoxCaption = GStrMsgBoxCaption
                objFlight.strProjectKey = strProjectCode
                objFlight.intInterfaceId = 1506
                objFlight.edit()
            ElseIf securityCheck(Convert.ToInt32(e.Row.Cells(0).Text), intCompanyID, intUserID) = True And Convert.ToInt32(e.Row.Cells(0).Text) = 1507 Then
                ' Interface 1507 opens the client editor, passing the master id as intClientID.
                Dim objClient As New ClientHandling.clsClient
                objClient.database = resdatabase
                objClient.Server = server
                objClient.userid = resuserid
                objClient.password = respassword
                objClient.dtProcessDate = dtmProductDateR
                objClient.gintCompanyID = intCompanyID
                objClient.gintUserID = intUserID
                objClient.intClientID = Convert.ToInt32(e.Row.Cells(1).Text)
                objClient.strMsgboxCaption = GStrMsgBoxCaption
                objClient.strProjectKey = strProjectCode
                objClient.Edit()
            ElseIf securityCheck(Convert.ToInt32(e.Row.Cells(0).Text), intCompanyID, intUserID) = True And Convert.ToInt32(e.Row.Cells(0).Text) = 1818 Then
                ' Interface 1818 writes the same master id to both intstopsalesid and
                ' intMasterEditid and sets edit mode 1 before editing.
                Dim objStop As New StopSales.clsStopSales
                objStop.database = resdatabase
                objStop.server = server
                objStop.Userid = resuserid
                objStop.password = respassword
                objStop.dtProcessDate = dtmProductDateR
                objStop.gintCompanyID = intCompanyID
                objStop.gintUserID = intUserID
                objStop.intstopsalesid = Convert.ToInt32(e.Row.Cells(1).Text)
                objStop.strMsgboxCaption = GStrMsgBoxCaption
                objStop.strProjectKey = strProjectCode
                objStop.intMasterEditid = Convert.ToInt32(e.Row.Cells(1).Text)
                objStop.intEditMode = 1
                objStop.edit()
            ElseIf securityCheck(Convert.ToInt32(e.Row.Cells(0).Text), intCompanyID, intUserID) = True And Convert.ToInt32(e.Row.Cells(0).Text) = 1509 Then
                ' Interfaces 1509 and 1508 both open clsSpecialRate with identical settings except
                ' intmode, 1 here and 0 in the next branch.
                Dim objClass As New SpecialRate.clsSpecialRate
                objClass.database = resdatabase
                objClass.Server = server
                objClass.userid = resuserid
                objClass.password = respassword
                objClass.dtProcessDate = dtmProductDateR
                objClass.intCompanyID = intCompanyID
                objClass.intUserID = intUserID
                objClass.editMaster = Convert.ToInt32(e.Row.Cells(1).Text)
                objClass.strMsgBoxCaption = GStrMsgBoxCaption
                objClass.strProjectKey = strProjectCode
                objClass.intmode = 1
                objClass.strType = "edit"
                objClass.edit()
            ElseIf securityCheck(Convert.ToInt32(e.Row.Cells(0).Text), intCompanyID, intUserID) = True And Convert.ToInt32(e.Row.Cells(0).Text) = 1508 Then
                Dim objClass As New SpecialRate.clsSpecialRate
                objClass.database = resdatabase
                objClass.Server = server
                objClass.userid = resuserid
                objClass.password = respassword
                objClass.dtProcessDate = dtmProductDateR
                objClass.intCompanyID = intCompanyID
                objClass.intUserID = intUserID
                objClass.editMaster = Convert.ToInt32(e.Row.Cells(1).Text)
                objClass.strMsgBoxCaption = GStrMsgBoxCaption
                objClass.strProjectKey = strProjectCode
                objClass.intmode = 0
                objClass.strType = "edit"
                objClass.edit()
            ElseIf securityCheck(Convert.ToInt32(e.Row.Cells(0).Text), intCompanyID, intUserID) = True And Convert.ToInt32(e.Row.Cells(0).Text) = 1501 Then
                ' Interface 1501 needs the contract's cancelled flag fetched before the editor
                ' opens.
                Dim objResort As New SolviVik.clsResortContract
                ' Val turns an empty or non-numeric field into 0, so only a stored value of 1
                ' yields "Yes"; e.g. 0 or "" gives "No".
                objResort.strCan = If(CInt(Val(objclscommRes.fnReturnField("select cancelled from ResortContractHeader where companyid=" & GintCompanyID & " and rescontractid= '" & Convert.ToInt32(e.Row.Cells(1).Text) & "'"))) = 1, "Yes", "No")

                objResort.database = resdatabase
                objResort.Server = server
                objResort.userid = resuserid
                objResort.password = respassword
                objResort.dtmProductDate = dtmProductDateR
                objResort.intCompanyID = intCompanyID
                objResort.intUserID = intUserID
                objResort.ResortConID = Convert.ToInt32(e.Row.Cells(1).Text)
                objResort.MsgBoxCaption = GStrMsgBoxCaption
                objResort.strProjectKey = strProjectCode
                ' intDirEdit is set to 1 before Edit is called.
                objResort.intDirEdit = 1
                objResort.Edit()
            Else
                ' Reached both when rights lack "E" and when the interface id is none of the seven
                ' handled, so an unsupported id shows the same rights message.
                FiesMsgBox.Show("You dont have sufficient rights to view this transaction", GStrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.CYOK, FiesMessageBox.FiesMsgBox.CYIcon.CYInformation)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Function to return the security rights for the user for edit and view
    ''' </summary>
    ''' <returns>Returns Boolean</returns>
    ''' <remarks></remarks>
    Function securityCheck(ByVal interfaceid As Integer, ByVal companyid As Integer, ByVal userid As Integer)
        ' Integers are concatenated straight into the SQL text, e.g. companyid 3, userid 7,
        ' interfaceid 1501 gives "...companyid = 3 and userid = 7 and interfaceid = 1501".
        Dim strSelect As String = "Select FunctionRights from userrightsdetails where companyid = " & companyid & " and userid = " & userid & " and interfaceid = " & interfaceid & ""
        Dim resdataread As SqlDataReader
        resdataread = objclscommRes.fnReturnRecordset(strSelect)
        ' No matching row means no rights, falling through to False.
        If resdataread.HasRows Then
            Dim rights As String
            ' Only the first column of the current row is read; if several rows match, the others
            ' are ignored.
            rights = resdataread.GetString(0)
            ' Edit right is any "E" in the string, so "VE" returns True and "V" returns False; the
            ' test is case-sensitive.
            If rights.Contains("E") Then
                ' Each return path closes the reader first so the shared connection behind
                ' fnReturnRecordset is freed.
                resdataread.Close()
                Return True
            Else
                resdataread.Close()
                Return False
            End If
        End If
        resdataread.Close()
        Return False
    End Function
    Private Sub ultraGridSercch_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ultraGridSercch.MouseEnter
        ' Hides the hint picture as soon as the user moves into the grid.
        pictureBoxMessage.Visible = False
    End Sub
End Class
