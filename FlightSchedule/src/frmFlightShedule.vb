' Edits one flight schedule row in FlightSchedules, plus an optional set of specific arrival dates
' in FlightSheduleDetails, in a mode chosen by Me.Tag ("new" or "edit", with id naming the row to
' edit). Load fills the controls from the stored row or from defaults, then sets blnFirst to False
' so that CheckKeyPress starts marking the form dirty through fomkeypressed, and FormClosing uses
' that flag to offer a save. The OK button validates the input and hands over to UpdateRecords,
' which rejects duplicates, numbers new schedules and writes the header and detail rows in one
' transaction before closing the form. Ticking chkDate lists every date in the valid range that
' falls on the arrival weekday, and the ticked dates become the detail rows.
Option Strict Off
Option Explicit On
Imports CommonModule.ClsCommonDB
Imports System.Data.SqlClient
Imports FiesMessageBox
Imports FiesMessageBox.FiesMsgBox.CYButtons
Imports FiesMessageBox.FiesMsgBox.CYIcon
Imports Microsoft.VisualBasic.Compatibility
Friend Class frmFlightShedule
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Shared reader, reused in turn by Load, chkDate_CheckedChanged and duplicateCheck; each use
    ''' replaces the previous reader.
    ''' </summary>
    Dim dr As SqlDataReader
    ''' <summary>
    ''' Schedule number built for a new row: the company prefix followed by one more than the
    ''' highest numeric suffix already stored.
    ''' </summary>
    Dim strMaxFlightSheduleNo As String
    ''' <summary>
    ''' FlightSheduleID of the row being edited. duplicateCheck also uses it to exclude the row from
    ''' its own duplicate search.
    ''' </summary>
    Public id As Integer
    Dim ind As Integer
    Dim atime As String
    Dim dttime As String
    Dim Cnt As Integer
    Dim dt As String
    Dim prefx As String
    ''' <summary>
    ''' Set only when a new row is saved, then passed to the activity log calls.
    ''' </summary>
    Dim GintInterfaceid As Integer
    ''' <summary>
    ''' 1 when chkDate is ticked and detail dates must be written, 0 otherwise; stored in the Date
    ''' column.
    ''' </summary>
    Dim chDate As Integer
    ''' <summary>
    ''' Arrival day text read from the row. Its "test" placeholder matches no weekday, so a blank
    ''' stored day selects nothing.
    ''' </summary>
    Dim cbotxt As String
    Dim cbodeptxt As String
    ''' <summary>
    ''' Res and Restrans are the connection and transaction that every write in UpdateRecords
    ''' shares, so all writes commit or roll back together.
    ''' </summary>
    Dim Restrans As SqlTransaction
    Dim Res As New SqlConnection
    ''' <summary>
    ''' Mode switch for DateList: 0 adds each matching date to lvwDates, 1 only counts the matches.
    ''' cmdOk sets 1 for its check and chkDate_CheckedChanged resets it to 0.
    ''' </summary>
    Dim intCheckBox As Integer
    ''' <summary>
    ''' Dirty flag. It is set by CheckKeyPress and by form key presses, read by FormClosing, and
    ''' cleared after a successful save.
    ''' </summary>
    Public fomkeypressed As Boolean = False
    ''' <summary>
    ''' Stays True while Load fills the controls, so that the change events raised by that filling
    ''' do not mark the form dirty.
    ''' </summary>
    Public blnFirst As Boolean = True

    ''' <summary>
    ''' Outcome of the last OK attempt. It is False after any validation exit or failed save, and
    ''' FormClosing then keeps the form open.
    ''' </summary>
    Dim blnOk As Boolean
    ''' <summary>
    ''' Guard that stops the "no more days" message in chkDate_CheckedChanged from showing twice
    ''' when the handler unticks the box and is re-entered.
    ''' </summary>
    Dim blnCheck As Boolean
    ''' <summary>
    ''' Set only after the transaction commits. cmdOk_Click stops when it is False.
    ''' </summary>
    Dim blnSaved As Boolean
    Private Sub cboArrDay_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cboArrDay.KeyDown
        Dim KeyCode As Integer = eventArgs.KeyCode

        ' Enter moves to the next control only once a day is chosen. With an empty combo the focus
        ' stays here.
        If KeyCode = System.Windows.Forms.Keys.Enter Then
            If cboArrDay.Text = "" Then
                cboArrDay.Focus()
            Else
                System.Windows.Forms.SendKeys.Send("{Tab}")
                Exit Sub
            End If
        End If
    End Sub

    Private Sub cboArrDay_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboArrDay.SelectedIndexChanged

        ' Copies the arrival weekday to the departure combo. A departure day set before the
        ' arrival day would therefore be overwritten, which is why Load fills the departure day
        ' second.
        If cboArrDay.SelectedIndex <> -1 Then
            cboDeptDay.SelectedIndex = cboArrDay.SelectedIndex
        End If


    End Sub

    Private Sub cboDeptDay_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cboDeptDay.KeyPress
        objclscommGen.EnterKeyNavigate(eventArgs)
    End Sub

    Private Sub cboDeptDay_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles cboDeptDay.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub chkDate_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles chkDate.KeyDown

    End Sub

    Private Sub frmFlightShedule_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' Runs on every activation, not only the first, so returning to the form always lands on
        ' the arrival day.
        cboArrDay.Focus()
    End Sub

    Private Sub frmFlightShedule_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim dlgAnswer As DialogResult

        ' The save prompt appears only when something changed after Load. Yes runs the full OK
        ' path (validation and save), No closes without saving, and Cancel keeps the form open.
        If fomkeypressed = True Then
            dlgAnswer = FiesMsgBox.Show("Do you want to save the changes?", GStrMsgBoxCaption, YESNOCANCEL, ICONQUESTION)
            If dlgAnswer = Windows.Forms.DialogResult.Yes Then

                cmdOk_Click(cmdOk, New System.EventArgs())
                ' blnOk is False when validation stopped or the save failed, so the close is
                ' cancelled and the user can correct the input.
                If blnOk Then
                Else
                    e.Cancel = True
                End If
                Exit Sub

            ElseIf dlgAnswer = Windows.Forms.DialogResult.Cancel Then
                e.Cancel = True
            End If
        End If

    End Sub


    Private Sub frmFlightShedule_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Escape closes through the Close button so that the close is logged too. Every key,
        ' Escape included, then marks the form dirty.
        Select Case Asc(e.KeyChar)
            Case System.Windows.Forms.Keys.Escape
                CmdClose_Click(CmdClose, New System.EventArgs())

        End Select
        fomkeypressed = True
    End Sub

    Private Sub frmFlightShedule_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Resets the per-open state, because the same form instance can be loaded again after a
        ' previous use.
        blnCheck = True
        fomkeypressed = False
        blnOk = True
        intCheckBox = 0
        chkDate.Checked = False
        If Me.Tag = "new" Then
            Try
                ' Collapsed width in twips. It hides the dates list, which chkDate_CheckedChanged
                ' reveals by widening the form to 8940.
                Me.Width = VB6.TwipsToPixelsX(7185)
                lvwDates.Visible = False
                lvwDates.Items.Clear()
                cboArrDay.SelectedItem = " "
                cboDeptDay.SelectedItem = ""
                dtpValidFrom.Checked = True
                dtpValidTo.Checked = True
                dtpValidFrom.Value = GdtProcessDate
                dtpValidTo.Value = GdtProcessDate
                dtArrTime.Checked = True
                dtDeptTime.Checked = True
                chkDate.Enabled = True
                dtDeptTime.Text = "00:00:00"
                dtArrTime.Text = "00:00:00"
                ' clearField sets both combos to no selection and blanks all fields, overriding
                ' the placeholder selections made above.
                clearField()
            Catch excp As Exception
                FiesMsgBox.Show(excp.Message, GStrMsgBoxCaption, OK, CRITICAL)
            End Try

        ElseIf Me.Tag = "edit" Then

            Try
                dtpValidFrom.Checked = True
                dtpValidTo.Checked = True
                ' The fields are read before any Read call, so the reader must arrive already
                ' positioned on the first row of this single-row query.
                dr = objclsComnRes.fnReturnRecordset("Select ArrFltDay,ArrFltNo,ArrTime,ArrFrom,AircraftType,DepFltDay,DepFltNo, DepTime,DepTo,ValidFrom,ValidTo,Route,Remark,Date  from FlightSchedules where FlightSheduleID=" & id & " AND Companyid= " & GintCompanyID)
                cbotxt = "test"
                ' A blank day is stored as a padded run of spaces rather than NULL. That value
                ' leaves the combo and cbotxt untouched.
                If dr("ArrFltDay") = "               " Then
                Else
                    cboArrDay.Text = dr("ArrFltDay")
                    cbotxt = dr("ArrFltDay")
                End If

                ' Maps the trimmed stored name to the combo position, Sunday = 0 through Saturday
                ' = 6. The combo items must therefore be in that order.
                If cbotxt.Trim = "Sunday" Then
                    cboArrDay.SelectedIndex = 0
                End If
                If cbotxt.Trim = "Monday" Then
                    cboArrDay.SelectedIndex = 1
                End If
                If cbotxt.Trim = "Tuesday" Then
                    cboArrDay.SelectedIndex = 2
                End If
                If cbotxt.Trim = "Wednesday" Then
                    cboArrDay.SelectedIndex = 3
                End If
                If cbotxt.Trim = "Thursday" Then
                    cboArrDay.SelectedIndex = 4
                End If
                If cbotxt.Trim = "Friday" Then
                    cboArrDay.SelectedIndex = 5
                End If
                If cbotxt.Trim = "Saturday" Then
                    cboArrDay.SelectedIndex = 6
                End If

                cbodeptxt = ""
                ' The departure day is applied after the arrival day because setting the arrival
                ' index copies it into the departure combo. A blank stored departure day is then
                ' forced back to no selection.
                If dr("DepFltDay") = "               " Then
                    cboDeptDay.SelectedIndex = -1
                Else
                    cboDeptDay.Text = dr("DepFltDay")
                    cbodeptxt = dr("DepFltDay")
                End If

                If cbodeptxt.Trim = "Sunday" Then
                    cboDeptDay.SelectedIndex = 0
                End If
                If cbodeptxt.Trim = "Monday" Then
                    cboDeptDay.SelectedIndex = 1
                End If
                If cbodeptxt.Trim = "Tuesday" Then
                    cboDeptDay.SelectedIndex = 2
                End If
                If cbodeptxt.Trim = "Wednesday" Then
                    cboDeptDay.SelectedIndex = 3
                End If
                If cbodeptxt.Trim = "Thursday" Then
                    cboDeptDay.SelectedIndex = 4
                End If
                If cbodeptxt.Trim = "Friday" Then
                    cboDeptDay.SelectedIndex = 5
                End If
                If cbodeptxt.Trim = "Saturday" Then
                    cboDeptDay.SelectedIndex = 6
                End If

                If cboArrDay.SelectedIndex = 0 Then
                    ind = 1
                Else
                    ind = ind + 1
                End If


                If IsDBNull(dr("ArrFltNo")) Then
                Else
                    txtArrFlt.Text = dr("ArrFltNo")
                End If
                ' A NULL time leaves the picker unticked, and an unticked picker is saved back as
                ' NULL. The text set here only gives the picker a value to show.
                If IsDBNull(dr("ArrTime")) Then
                    dtArrTime.Text = Now.TimeOfDay.ToString
                    dtArrTime.Checked = False
                Else
                    dtArrTime.Checked = True
                    dtArrTime.Value = Convert.ToDateTime(dr("ArrTime"))
                End If

                If IsDBNull(dr("ArrFrom")) Then
                Else
                    txtFrom.Text = ""
                    txtFrom.Text = dr("ArrFrom")
                End If

                If IsDBNull(dr("AircraftType")) Then
                Else
                    txtActype.Text = ""
                    txtActype.Text = dr("AircraftType")
                End If

                If IsDBNull(dr("DepFltNo")) Then
                Else
                    txtDeptFlt.Text = ""
                    txtDeptFlt.Text = dr("DepFltNo")
                End If
                If IsDBNull(dr("DepTime")) Then
                    dtDeptTime.Text = Now.TimeOfDay.ToString
                    dtDeptTime.Checked = False
                Else
                    dtDeptTime.Checked = True
                    dtDeptTime.Value = Convert.ToDateTime(dr("DepTime"))
                End If


                If IsDBNull(dr("DepTo")) Then
                Else
                    txtTo.Text = ""
                    txtTo.Text = dr("DepTo")
                End If

                ' A missing valid-from date also disables the specific-dates option, since a date
                ' list needs a complete range. The check after this block re-enables it only when
                ' both dates are ticked.
                If IsDBNull(dr("ValidFrom")) Then
                    dtpValidFrom.Value = System.DateTime.Now.Date
                    dtpValidFrom.Checked = False
                    chkDate.Enabled = False
                Else
                    dtpValidFrom.Value = Strings.Format(dr("ValidFrom"), "yyyy/MM/dd")
                End If

                If IsDBNull(dr("ValidTo")) Then
                    dtpValidTo.Value = System.DateTime.Now.Date
                    dtpValidTo.Checked = False
                    chkDate.Enabled = False
                Else
                    dtpValidTo.Value = Strings.Format(dr("ValidTo"), "yyyy/MM/dd")
                End If
                If IsDBNull(dr("Route")) Then
                Else
                    txtRoute.Text = ""
                    txtRoute.Text = dr("Route")
                End If

                If IsDBNull(dr("Remark")) Then
                Else
                    txtRmark.Text = ""
                    txtRmark.Text = dr("Remark")
                End If
                ' Ticking chkDate here raises chkDate_CheckedChanged, which builds the date list
                ' for the loaded range and weekday before the block below ticks the stored dates.
                chkDate.Checked = IIf(dr("Date") = False, 0, 1)

            Catch excp As Exception
                FiesMsgBox.Show(excp.Message, GStrMsgBoxCaption, OK, CRITICAL)
            End Try
        End If
        If dtpValidFrom.Checked And dtpValidTo.Checked Then
            chkDate.Enabled = True
        End If

        Try
            If Me.Tag = "edit" Then
                If chkDate.Checked = True Then
                    ' Ticks each stored detail date in the list. The match compares the reader
                    ' value, converted to a string, with the item text made by CStr(Date), so both
                    ' rely on the same culture date format.
                    dr = objclsComnRes.fnReturnRecordset("select ArrDate from FlightSheduleDetails where FlightSheduleID=" & id & " AND companyid=" & GintCompanyID)
                    If dr.HasRows Then
                        Do While True
                            dt = dr.GetValue(0)
                            Strings.Format(dt, "dd/mm/yyyy")
                            For Cnt = 0 To lvwDates.Items.Count - 1
                                If dt = lvwDates.Items(Cnt).Text Then
                                    lvwDates.Items(Cnt).Checked = True
                                End If
                            Next Cnt
                            ' The first row is used before the first Read call. After that, Read
                            ' advances and a False result ends the loop.
                            If dr.Read Then
                            Else
                                Exit Do
                            End If
                        Loop
                    End If
                End If
            End If
            ' From here on, control changes count as user edits. GetOldValues snapshots the loaded
            ' values so that the activity log can later compare them with what is saved.
            blnFirst = False
            objUserActivity.Init()
            objUserActivity.GetOldValues(Me)
        Catch excp As Exception
            MsgBox(excp.Message)
        End Try
    End Sub

    Private Sub lvwDates_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles lvwDates.KeyDown

    End Sub

    Private Sub txtActype_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtActype.KeyDown
    End Sub

    Private Sub txtArrFlt_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtArrFlt.KeyPress
        objclscommGen.EnterKeyNavigate(eventArgs)
    End Sub

    Dim intEnterCount As Short
    Private Sub txtRmark_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtRmark.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' KeyData keeps the modifier keys in its upper bits. Dividing by &H10000 leaves them as a
        ' small number, and Shift alone gives 1.
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If KeyCode = System.Windows.Forms.Keys.Enter Then
            ' Shift+Enter moves focus backwards at once. A plain Enter is counted, and only the
            ' third Enter in a row moves forward, so the first two stay in the remark box.
            If Shift = 1 Then
                intEnterCount = 0
                System.Windows.Forms.SendKeys.Send("+{Tab}")
            Else
                If intEnterCount > 1 Then
                    intEnterCount = 0
                    System.Windows.Forms.SendKeys.Send("{Tab}")
                Else
                    intEnterCount = intEnterCount + 1
                End If
            End If

        Else
            ' Any other key restarts the Enter count, so only consecutive Enters lead to the Tab.
            intEnterCount = 0
        End If

    End Sub
    Private Sub UpdateRecords()

        blnSaved = False

        ' A duplicate ends the save with blnSaved still False, so cmdOk_Click stops and the form
        ' stays open.
        If duplicateCheck() Then
            Exit Sub
        End If

        If chkDate.Checked Then
            chDate = 1
        Else
            chDate = 0
        End If

        Dim Arrtime As String = Strings.Format(dtArrTime.Value, "hh:mm:ss")
        Dim DeptTime As String = Strings.Format(dtDeptTime.Value, "hh:mm:ss")

        Dim intMaxNo As Integer
        If Me.Tag = "new" Then
            ' This interface id selects the company prefix row for schedules and is also the id
            ' passed to the activity log.
            GintInterfaceid = 1506

            Dim rsPrefix As SqlDataReader

            prefx = ""
            rsPrefix = objclsComnRes.fnReturnRecordset("SELECT Prefix FROM Prefix WHERE CompanyID = " & GintCompanyID & " AND InterfaceID = " & GintInterfaceid & "")

            If rsPrefix.HasRows Then
                prefx = rsPrefix.GetValue(0)
                ' The prefix is cut from each matching number and the rest is read as an integer.
                ' For example, with prefix "FS" and stored FS7 and FS12, the maximum is 12.
                strMaxFlightSheduleNo = objclsComnRes.fnReturnField("SELECT max(isnull(convert(int,right (FlightSheduleNo,len(FlightSheduleNo)-" & Len(prefx) & ")),0)) FROM  flightschedules WHERE companyid=" & GintCompanyID & " and FlightSheduleNo like '" & Replace(prefx, "'", "''") & "%'")

            Else
                ' Without a prefix, only numbers that are fully numeric are considered. The & ""
                ' turns a NULL result into an empty string, which is then treated as 0.
                strMaxFlightSheduleNo = objclsComnRes.fnReturnField("SELECT max(isnull(convert(int,right (FlightSheduleNo,len(FlightSheduleNo)-" & Len(prefx) & ")),0)) FROM  flightschedules WHERE companyid=" & GintCompanyID & " and isnumeric(isnull(FlightSheduleNo,0)) = 1 ") & ""

                If strMaxFlightSheduleNo = "" Then
                    strMaxFlightSheduleNo = 0
                End If

            End If


            ' A table with no numbers (result 0 or empty) starts at 1. Otherwise the number is
            ' incremented, so the FS example gives "FS13".
            If Val(strMaxFlightSheduleNo) = 0 Then
                strMaxFlightSheduleNo = 1
            Else
                strMaxFlightSheduleNo = Val(strMaxFlightSheduleNo) + 1
            End If

            strMaxFlightSheduleNo = prefx & Trim(strMaxFlightSheduleNo)
        End If

        ' The next FlightSheduleID for the company is taken before the transaction opens. In edit
        ' mode it is replaced by id.
        intMaxNo = objclsComnRes.fnGetNextMaxNo("flightschedules", "FlightSheduleID", "CompanyId=" & GintCompanyID)
        Res = objclsComnRes.ConString
        ' The connection is closed if it is already open so that the new transaction starts on a
        ' freshly opened connection.
        If Res.State = ConnectionState.Open Then Res.Close()
        Res.Open()
        Restrans = Res.BeginTransaction

        Try

            If Me.Tag = "new" Then
                ' A positional insert, so the values must follow the table's column order exactly.
                ' Unticked date and time pickers become NULL, and text values have their quotes
                ' doubled.
                objclsComnRes.TransactionfnInsertRecord("insert into FlightSchedules values(" & GintCompanyID & "," & "" & intMaxNo & "," & IIf(dtpValidFrom.Checked, "'" & Strings.Format(dtpValidFrom.Value, "yyyy-MM-dd") & "'", "NULL") & "," & IIf(dtpValidTo.Checked, "'" & Strings.Format(dtpValidTo.Value, "yyyy-MM-dd") & "'", "NULL") & ",'" & txtArrFlt.Text.Replace("'", "''") & "','" & cboArrDay.Text & "'," & "" & IIf(dtArrTime.Checked, "'" & dtArrTime.Value.TimeOfDay.ToString & "'", "NULL") & "," & "'" & txtFrom.Text.Replace("'", "''") & "', '" & txtDeptFlt.Text.Replace("'", "''") & "'," & "'" & cboDeptDay.Text & "'," & "" & IIf(dtDeptTime.Checked, "'" & dtDeptTime.Value.TimeOfDay.ToString & "'", "NULL") & "," & "'" & txtTo.Text.Replace("'", "''") & "','" & txtActype.Text.Replace("'", "''") & "'," & "'" & txtRoute.Text.Replace("'", "''") & "','" & txtRmark.Text.Replace("'", "''") & "'," & "" & chDate & "," & "'" & strMaxFlightSheduleNo.Replace("'", "''") & "')", Restrans, Res)
            End If

            If Me.Tag = "edit" Then
                intMaxNo = id
                Dim strNo As String
                ' The existing schedule number is read inside the transaction and written back
                ' unchanged, because edits never renumber a schedule.
                strNo = objclsComnRes.TransactionfnReturnField("select FlightSheduleNo from FlightSchedules where FlightSheduleID = " & id & " AND Companyid= " & GintCompanyID & "", Restrans, Res)

                ' All detail dates are removed first and re-added below only when chDate is 1.
                ' Unticking the date option on an edit therefore leaves the schedule with no
                ' detail rows.
                objclsComnRes.TransactionfnDeleteSelectedRecord("FlightSheduleDetails", Restrans, Res, " CompanyId= " & GintCompanyID & " and FlightSheduleID =" & id)
                objclsComnRes.TransactionfnUpdateSelectedRecord("update FlightSchedules set CompanyId=" & GintCompanyID & ",FlightSheduleID=" & id & ",ValidFrom=" & IIf(dtpValidFrom.Checked, "'" & Strings.Format(dtpValidFrom.Value, "yyyy-MM-dd") & "'", "NULL") & "," & "ValidTo=" & IIf(dtpValidTo.Checked, "'" & Strings.Format(dtpValidTo.Value, "yyyy-MM-dd") & "'", "NULL") & ",ArrFltNo='" & txtArrFlt.Text.Replace("'", "''") & "',ArrFltDay='" & cboArrDay.Text & "',ArrTime=" & IIf(dtArrTime.Checked, "'" & dtArrTime.Value.TimeOfDay.ToString & "'", "NULL") & ",ArrFrom='" & txtFrom.Text.Replace("'", "''") & "',DepFltNo='" & txtDeptFlt.Text.Replace("'", "''") & "'," & "DepFltDay='" & cboDeptDay.Text & "',DepTime=" & IIf(dtDeptTime.Checked, "'" & dtDeptTime.Value.TimeOfDay.ToString & "'", "NULL") & ",DepTo='" & txtTo.Text.Replace("'", "''") & "',AircraftType='" & txtActype.Text.Replace("'", "''") & "',Route='" & txtRoute.Text.Replace("'", "''") & "',Remark='" & txtRmark.Text.Replace("'", "''") & "',Date=" & chDate & ",FlightSheduleNo='" & Replace(strNo, "'", "''") & "'" & "where FlightSheduleID=" & id & " and CompanyId=" & GintCompanyID & "", Restrans, Res)
            End If


            If chDate = 1 Then
                Dim i As Integer = 1
                Dim j As Integer
                ' Each ticked date becomes one detail row with a sequence number starting at 1.
                ' For example, three ticked dates give sequence numbers 1, 2 and 3, in list order.
                For j = 0 To lvwDates.CheckedItems.Count - 1
                    Dim dtt As String
                    ' Reorders the list text into year/month/day for the SQL date literal.
                    dtt = VB6.Format(lvwDates.CheckedItems(j).Text, "yyyy/mm/dd")
                    objclsComnRes.TransactionfnInsertRecord("insert into FlightSheduleDetails values(" & GintCompanyID & "," & intMaxNo & "," & i & ",'" & dtt & "')", Restrans, Res)

                    i = i + 1
                Next j
            End If
            Restrans.Commit()
            blnSaved = True
        Catch Excep As Exception
            ' Any failing statement undoes the header and the detail changes together, and
            ' blnSaved stays False.
            Restrans.Rollback()
            FiesMsgBox.Show("Error in transaction.Please re-enter", GStrMsgBoxCaption, OK, CRITICAL)
        End Try
        ' Runs only after a commit. fomkeypressed is cleared first because the Me.Close re-enters
        ' FormClosing. A set flag there would prompt to save a second time.
        If blnSaved Then
            fomkeypressed = False
            Me.Close()
        End If


    End Sub

    Private Sub DateList(ByVal StartDate As Date, ByVal EndDate As Date, ByVal Str As String)

        ' intDayCount is shared with the callers, which read it after the call to see how many
        ' dates in the range fall on the named weekday.
        intDayCount = 0

        While StartDate <= EndDate

            ' Compares the weekday's English enum name with the combo text, so the text must be
            ' exactly a name such as "Wednesday". Example: a range from a Monday to the Sunday
            ' thirteen days later, with "Wednesday", matches days 2 and 9 and gives a count of 2.
            If StartDate.DayOfWeek.ToString = Str Then
                If intCheckBox = 0 Then
                    lvwDates.Items.Add(CStr(StartDate.Date))
                End If
                intDayCount = intDayCount + 1
            End If
            StartDate = StartDate.AddDays(1)
        End While


    End Sub
    Public Sub Nodays(ByRef sdate As Date, ByRef edate As Date, ByVal intchkval As Short)
        Dim i As Date
        Dim intCount As Short
        Dim intval As Short
        Try

            ' Weekday returns 1 for Sunday through 7 for Saturday. intchkval uses the same scale.
            intval = Weekday(sdate)
            ' Both branches give the number of days forward to the first target weekday. For
            ' example, starting on Friday (6) with Tuesday (3) as the target gives 7 - 6 + 3 = 4,
            ' and Friday plus 4 is Tuesday. When the target is the start day itself, the offset is
            ' 0.
            If intval > intchkval Then
                intCount = 7 - intval
                If intCount <> 0 Then
                    intCount = intCount + intchkval
                Else
                    intCount = intCount + intchkval
                End If
                intCount = intCount
            Else
                intCount = intchkval - intval
            End If

            i = DateAdd(DateInterval.Day, intCount, sdate)
            ' Adds the first matching date and then every seventh day until the end date is
            ' passed.
            While i <= edate
                lvwDates.Items.Add(CStr(i))
                i = DateAdd(DateInterval.Day, 7, i)
            End While

        Catch excp As Exception
            FiesMsgBox.Show(excp.Message, GStrMsgBoxCaption, OK, CRITICAL)
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same offset rule as Nodays but only counts the matching dates. For example, from a
    ''' Friday to the Friday fourteen days later with target Tuesday (3), it counts the Tuesdays on
    ''' days 4 and 11, giving 2.
    ''' </summary>
    Public Function validNodays(ByRef sdate As Date, ByRef edate As Date, ByRef intchkval As Short) As Short
        Dim i As Date
        Dim intCount As Short
        Dim intval As Short
        Dim intMatchCount As Short
        intMatchCount = 0
        intval = Weekday(sdate)
        If intval > intchkval Then
            intCount = 7 - intval
            If intCount <> 0 Then
                intCount = intCount + intchkval + 1
            Else
                intCount = intCount + intchkval + 1
            End If
            ' The +1 added in either branch above is taken back here, so the offset equals the one
            ' in Nodays.
            intCount = intCount - 1
        Else
            intCount = intchkval - intval
        End If
        i = DateAdd(DateInterval.Day, intCount, sdate)
        While i <= edate
            intMatchCount = intMatchCount + 1
            i = DateAdd(DateInterval.Day, 7, i)
        End While
        validNodays = intMatchCount
    End Function

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Try
            ' Cleared first so that every early Exit Sub below reports failure to FormClosing.
            blnOk = False
            If dtArrTime.Checked And dtDeptTime.Checked Then
                ' Arrival may not be later than departure only when the range is a single day. For
                ' longer ranges the times can fall on different days, so they are not compared.
                If dtpValidFrom.Value = dtpValidTo.Value Then
                    If dtArrTime.Value > dtDeptTime.Value Then
                        FiesMsgBox.Show("Invalid Time", GStrMsgBoxCaption, OK, EXCLAMATION)
                        dtArrTime.Focus()

                        Exit Sub
                    End If

                End If
            End If
            If Trim(cboArrDay.Text) = "" Then
                FiesMsgBox.Show("Select Arrival day", GStrMsgBoxCaption, OK, EXCLAMATION)
                cboArrDay.Focus()
                Exit Sub
            End If

            ' A departure flight number needs a departure day. A departure day with no flight
            ' number is allowed.
            If Trim(cboDeptDay.Text) = "" And Not Trim(txtDeptFlt.Text) = "" Then
                FiesMsgBox.Show("Departure Flight without Departure Day is not allowed", GStrMsgBoxCaption, OK, EXCLAMATION)
                cboDeptDay.Focus()
                Exit Sub
            End If

            If Trim(txtArrFlt.Text) = "" And Trim(txtDeptFlt.Text) = "" Then
                FiesMsgBox.Show("Enter Arrival Flight or Departure Flight", GStrMsgBoxCaption, OK, EXCLAMATION)
                txtArrFlt.Focus()
                Exit Sub
            End If

            ' A schedule with only one side is allowed after the user confirms it. The earlier
            ' check makes sure at least one flight number is present.
            If Trim(txtArrFlt.Text) = "" Then
                If FiesMsgBox.Show("Save Depature flight only?", GStrMsgBoxCaption, YESNO, ICONQUESTION) = Windows.Forms.DialogResult.No Then
                    txtArrFlt.Focus()
                    Exit Sub
                End If
            End If

            If Trim(txtDeptFlt.Text) = "" Then
                If FiesMsgBox.Show("Save Arrival flight only?", GStrMsgBoxCaption, YESNO, ICONQUESTION) = Windows.Forms.DialogResult.No Then
                    txtDeptFlt.Focus()
                    Exit Sub
                End If
            End If


            If dtpValidFrom.Checked And dtpValidTo.Checked Then
                If dtpValidFrom.Value > dtpValidTo.Value Then
                    FiesMsgBox.Show("From date should be less than to date", GStrMsgBoxCaption, OK, EXCLAMATION)
                    dtpValidFrom.Focus()
                    Exit Sub
                End If
            End If

            ' DateList runs in count-only mode here (intCheckBox 1), which leaves the visible list
            ' alone and rejects a range that contains no arrival weekday at all.
            If dtpValidFrom.Checked And dtpValidTo.Checked Then
                intCheckBox = 1
                DateList(dtpValidFrom.Value, dtpValidTo.Value, cboArrDay.Text)

                If intDayCount = 0 Then
                    FiesMsgBox.Show("No " & cboArrDay.Text & " is available for the given period", GStrMsgBoxCaption, OK, EXCLAMATION)
                    cboArrDay.Focus()
                    Exit Sub
                End If
            End If

            ' UpdateRecords also closes the form after a commit, so the logging below runs while
            ' the form is closing.
            UpdateRecords()
            If Not blnSaved Then Exit Sub

            ' intGridIndex is reset only after a new row has been added.
            If Me.Tag = "new" Then
                intGridIndex = 0
            End If

            blnOk = True
            fomkeypressed = False
            objUserActivity.GetNewValues(Me)
            ' The values saved now are logged against the snapshot taken by GetOldValues in Load.
            objUserActivity.LogActivityDetail(GintCompanyID, GintUserId, GintInterfaceid, Activity.ldDetailEdit, Me, Me.Tag, "None", "None")

        Catch excp As Exception
            FiesMsgBox.Show(excp.Message, GStrMsgBoxCaption, OK, CRITICAL)


        End Try
    End Sub
    Private Function duplicateCheck() As Boolean
        ' Matches every field that identifies a schedule: the valid dates, the flight numbers, the
        ' days and the times. The current id is excluded, so an edited row does not match itself.
        dr = objclsComnRes.fnReturnRecordset("select * from FlightSchedules where CompanyId=" & GintCompanyID & " and ValidFrom=" & IIf(dtpValidFrom.Checked, "'" & Strings.Format(dtpValidFrom.Value, "yyyy-MM-dd") & "'", "NULL") & " " & " and ValidTo=" & IIf(dtpValidTo.Checked, "'" & Strings.Format(dtpValidTo.Value, "yyyy-MM-dd") & "'", "NULL") & " and ArrFltNo='" & txtArrFlt.Text.Replace("'", "''") & "' and ArrFltDay='" & cboArrDay.Text & "' and ArrTime=" & IIf(dtArrTime.Checked, "'" & dtArrTime.Value.TimeOfDay.ToString & "'", "NULL") & " and DepFltNo='" & txtDeptFlt.Text.Replace("'", "''") & "' and " & "DepFltDay='" & cboDeptDay.Text & "' and DepTime=" & IIf(dtDeptTime.Checked, "'" & dtDeptTime.Value.TimeOfDay.ToString & "'", "NULL") & " and flightsheduleid<> " & id & "")
        If dr.HasRows Then
            FiesMsgBox.Show("Data already exists", GStrMsgBoxCaption, OK, EXCLAMATION)
            duplicateCheck = True
            Exit Function
        Else
            duplicateCheck = False
        End If
    End Function
    Private Sub CmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdClose.Click
        ' Closing raises FormClosing, which may prompt to save first. The reset and the close log
        ' that follow still run even when that prompt cancels the close.
        Me.Close()
        intCheckBox = 0

        objUserActivity.LogActivity(GintCompanyID, GintUserId, GintInterfaceid, Activity.ldClose, Me, "None", "None")

    End Sub


    ''' <summary>
    ''' Resets every input to its empty state, with both valid dates set to the process date.
    ''' Unticking chkDate raises chkDate_CheckedChanged, which hides the dates list.
    ''' </summary>
    Private Sub clearField()
        cboArrDay.SelectedIndex = -1
        cboDeptDay.SelectedIndex = -1

        dtArrTime.Text = "00:00:00"
        dtDeptTime.Text = "00:00:00"

        txtArrFlt.Text = ""
        txtDeptFlt.Text = ""

        txtFrom.Text = ""
        txtTo.Text = ""

        dtpValidFrom.Value = GdtProcessDate
        dtpValidTo.Value = GdtProcessDate


        txtActype.Text = ""
        txtRoute.Text = ""
        txtRmark.Text = ""

        chkDate.Checked = False

    End Sub

    Private Sub chkDate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDate.CheckedChanged
        Try
            ' A single-day range is refused. Unticking the box re-enters this handler, where
            ' blnCheck is already False, so the message appears once and the re-entry only resets
            ' the flag.
            If dtpValidFrom.Value = dtpValidTo.Value Then

                If blnCheck = True Then
                    FiesMsgBox.Show("No more " & cboArrDay.Text & " available for the given date range", GStrMsgBoxCaption, OK, EXCLAMATION)
                    blnCheck = False
                End If
                chkDate.Checked = False
                blnCheck = True
                Exit Sub
            End If


            ' The list mode is restored to 0 so that DateList fills lvwDates again after cmdOk has
            ' used the count-only mode.
            intCheckBox = 0
            Dim intnoDays As Integer
            intnoDays = cboArrDay.SelectedIndex
            intnoDays = intnoDays + 1

            If chkDate.Checked Then
                If cboArrDay.Text = "" Then
                    FiesMsgBox.Show("Please specify the arrival day", GStrMsgBoxCaption, OK, EXCLAMATION)
                    chkDate.Checked = False
                    Exit Sub
                End If
                ' In new mode the range order is checked now. An edit's stored range is checked
                ' later by the OK button.
                If Me.Tag <> "edit" Then
                    If dtpValidFrom.Value > dtpValidTo.Value Then
                        FiesMsgBox.Show("From date should be less than to date", GStrMsgBoxCaption, OK, EXCLAMATION)
                        chkDate.Checked = False
                        dtpValidFrom.Enabled = True
                        dtpValidFrom.Focus()
                        Exit Sub
                    End If
                End If

            End If


            If chkDate.Checked Then

                ' The form is widened to reveal the list. The list is rebuilt from scratch for the
                ' current range and arrival weekday.
                Me.Width = VB6.TwipsToPixelsX(8940)
                lvwDates.Visible = True
                lvwDates.Items.Clear()
                Try

                    DateList(dtpValidFrom.Value, dtpValidTo.Value, cboArrDay.Text)

                    ' In an edit, the stored detail dates are re-ticked each time the list is
                    ' rebuilt, matched by text in the same way as in Load.
                    If Me.Tag = "edit" Then
                        If chkDate.Checked = True Then
                            dr = objclsComnRes.fnReturnRecordset("select ArrDate from FlightSheduleDetails where FlightSheduleID=" & id & " AND companyid=" & GintCompanyID)
                            If dr.HasRows Then
                                Do While True
                                    dt = dr.GetValue(0)
                                    Strings.Format(dt, "dd/mm/yyyy")
                                    For Cnt = 0 To lvwDates.Items.Count - 1
                                        If dt = lvwDates.Items(Cnt).Text Then
                                            lvwDates.Items(Cnt).Checked = True
                                        End If
                                    Next Cnt
                                    If dr.Read Then
                                    Else
                                        Exit Do
                                    End If
                                Loop
                            End If
                        End If
                    End If
                Catch excp As Exception
                    MsgBox(excp.Message)
                End Try
            Else
                Me.Width = VB6.TwipsToPixelsX(7185)
                lvwDates.Visible = False
            End If


        Catch excp As Exception
            MsgBox(excp.Message)
        End Try
    End Sub

    Private Sub dtArrTime_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles dtArrTime.KeyPress
        objclscommGen.EnterKeyNavigate(eventArgs)
    End Sub

    Private Sub dtDeptTime_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles dtDeptTime.KeyPress
        objclscommGen.EnterKeyNavigate(eventArgs)
    End Sub

    Private Sub dtpValidFrom_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles dtpValidFrom.KeyPress
        objclscommGen.EnterKeyNavigate(eventArgs)
        ' Typing a new From date while the picker is ticked invalidates the chosen dates, so the
        ' option is unticked, the list is emptied and the option is disabled until the picker is
        ' used again with the mouse.
        If eventArgs.KeyChar <> Chr(13) Then
            If dtpValidFrom.Checked Then
                chkDate.Checked = False
                lvwDates.Items.Clear()
                chkDate.Enabled = False
            ElseIf dtpValidTo.Checked Then
                chkDate.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the From picker handler: typing a new To date while the picker is ticked drops the
    ''' date list and disables the option.
    ''' </summary>
    Private Sub dtpValidTo_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles dtpValidTo.KeyPress
        objclscommGen.EnterKeyNavigate(eventArgs)
        If eventArgs.KeyChar <> Chr(13) Then
            If dtpValidTo.Checked Then
                chkDate.Checked = False
                lvwDates.Items.Clear()
                chkDate.Enabled = False
            ElseIf dtpValidFrom.Checked Then
                chkDate.Enabled = True
            End If
        End If
    End Sub
    Private Sub txtFrom_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtFrom.KeyPress
        objclscommGen.EnterKeyNavigate(eventArgs)
    End Sub

    Private Sub txtActype_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtActype.KeyPress
        objclscommGen.EnterKeyNavigate(eventArgs)
    End Sub

    Private Sub txtDeptFlt_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtDeptFlt.KeyPress
        objclscommGen.EnterKeyNavigate(eventArgs)
    End Sub

    Private Sub txtTo_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtTo.KeyPress
        objclscommGen.EnterKeyNavigate(eventArgs)
    End Sub

    Private Sub txtRmark_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtRmark.KeyPress
        objclscommGen.EnterKeyNavigate(eventArgs)

    End Sub

    Private Sub chkDate_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles chkDate.KeyPress

        ' Enter moves into the dates list and selects its first date when the list is shown.
        ' Otherwise it goes straight to OK.
        If eventArgs.KeyChar = Chr(13) Or eventArgs.KeyChar = Chr(13) Then
            If lvwDates.Visible = True Then
                lvwDates.Focus()
                If lvwDates.Items.Count > 0 Then
                    lvwDates.Items(0).Selected = True

                End If

            Else
                cmdOk.Focus()
            End If


        End If
    End Sub

    ''' <summary>
    ''' After a mouse interaction, the specific-dates option is available only while both range
    ''' pickers are ticked. Otherwise any chosen dates are discarded.
    ''' </summary>
    Private Sub dtpValidFrom_MouseCaptureChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpValidFrom.MouseCaptureChanged
        If dtpValidFrom.Checked And dtpValidTo.Checked Then
            chkDate.Enabled = True
        Else
            chkDate.Checked = False
            lvwDates.Items.Clear()
            chkDate.Enabled = False
        End If
    End Sub

    Private Sub dtpValidTo_MouseCaptureChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpValidTo.MouseCaptureChanged
        If dtpValidFrom.Checked And dtpValidTo.Checked Then
            chkDate.Enabled = True
        Else
            chkDate.Checked = False
            lvwDates.Items.Clear()
            chkDate.Enabled = False
        End If
    End Sub

    Private Sub txtRoute_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtRoute.KeyDown
        Dim KeyCode As Integer = eventArgs.KeyCode

        If KeyCode = System.Windows.Forms.Keys.Enter Then
            System.Windows.Forms.SendKeys.Send("{Tab}")
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' One handler for the change events of most inputs. It only records that the form is dirty,
    ''' and only after Load has finished filling it.
    ''' </summary>
    Public Sub CheckKeyPress(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtArrTime.ValueChanged, dtDeptTime.ValueChanged, dtpValidFrom.ValueChanged, dtpValidTo.ValueChanged, cboArrDay.SelectedIndexChanged, cboDeptDay.SelectedIndexChanged, chkDate.CheckStateChanged, txtArrFlt.TextChanged, txtRmark.TextChanged, txtActype.TextChanged, txtDeptFlt.TextChanged, txtRoute.TextChanged, lvwDates.Click
        If blnFirst = False Then
            fomkeypressed = True
        End If
    End Sub

    Private Sub lvwDates_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles lvwDates.KeyPress


        ' Enter in the dates list moves focus to OK, so ticking dates does not require a separate
        ' Tab.
        If e.KeyChar = Chr(13) Or e.KeyChar = Chr(13) Then
            cmdOk.Focus()
        End If
    End Sub

End Class
