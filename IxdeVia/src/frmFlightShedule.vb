' Collects an arrival and a departure flight number with their weekdays, checks them and assigns
' the next flight schedule number for the company. Saving starts from the OK button. After a
' confirmation, UpdateRecords counts matching rows in flightschedules and rejects a duplicate. It
' then asks about a missing half, takes the next FlightSheduleID and calls GenerateFlightSheduleNo
' before closing the form, which leaves its result in the form-level strMaxFlightSheduleNo field.
' The key handlers turn Enter into Tab so entry moves through the fields, and validNodays
' separately counts one weekday inside a date range.
#Region "Options"
Option Strict Off
Option Explicit On
#End Region

#Region "Header"
Friend Class frmFlightShedule
#End Region
#Region "Variable Declaration"
    ''' <summary>
    ''' Holds the highest existing numeric part read from flightschedules, then is overwritten with
    ''' the new prefixed schedule number by GenerateFlightSheduleNo.
    ''' </summary>
    Dim strMaxFlightSheduleNo As String
    Dim objdata As Object
    Dim objgen As Object
    ''' <summary>
    ''' Next FlightSheduleID from fnGetNextMaxNo, set only after every check in UpdateRecords has
    ''' passed.
    ''' </summary>
    Dim lngFltId As Integer
#End Region
    'Set Focus To Next Column after pressing enter
    Private Sub cboArrDay_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cboArrDay.KeyPress
        ' Enter (13) sends a Tab keystroke so focus moves on; the key itself passes through
        ' unchanged, since KeyAscii is only 0 for a NUL character.
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If KeyAscii = 13 Then
            System.Windows.Forms.SendKeys.Send("{Tab}")
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Cancelling keeps focus in the combo until an item from its list is selected, so the day
    ''' cannot be left as free text.
    ''' </summary>
    Private Sub cboArrDay_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles cboArrDay.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        If cboArrDay.SelectedIndex = -1 Then
            Cancel = True
        End If
        eventArgs.Cancel = Cancel
    End Sub
    Private Sub cboDeptDay_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cboDeptDay.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If KeyAscii = 13 Then
            System.Windows.Forms.SendKeys.Send("{Tab}")
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub cboDeptDay_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles cboDeptDay.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        If cboDeptDay.SelectedIndex = -1 Then
            Cancel = True
        End If
        eventArgs.Cancel = Cancel
    End Sub
    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
        ' The close is logged as FormClose before the form closes.
        objUserActivity.LogActivity(GintCompanyID, GintUserID, mReservation.GintInterfaceID, CommonModule.ClsCommonDB.Activity.FormClose, Me, "None", "None")
        Me.Close()
    End Sub
    Private Sub CmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim intAnswer As Short

        intAnswer = MsgBox("Are you sure to Save", MsgBoxStyle.YesNo + MsgBoxStyle.Information, gstrMsgBoxCaption)
        If intAnswer = MsgBoxResult.Yes Then
            UpdateRecords()
        End If

    End Sub
    Private Sub frmFlightShedule_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim KeyCode As Short = e.KeyCode
        ' Escape closes the form without the activity log entry that the Close button writes.
        If KeyCode = System.Windows.Forms.Keys.Escape Then
            Me.Close()
        End If
    End Sub
    Private Sub frmFlightShedule_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
    End Sub
    Private Sub frmFlightShedule_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' In add mode every input starts empty; comparing the Object Tag to a string compiles
        ' because Option Strict is Off.
        If Me.Tag = "add" Then
            cboArrDay.Text = ""
            cboDeptDay.Text = ""
            txtArrFlt.Text = ""
            txtDeptFlt.Text = ""
        End If
    End Sub
    Private Sub txtArrFlt_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtArrFlt.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' Single (39) and double (34) quotes are turned into 0, which then marks the key as
        ' handled so it never reaches the text box.
        If KeyAscii = 39 Or KeyAscii = 34 Then
            KeyAscii = 0
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub txtDeptFlt_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtDeptFlt.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' KeyData carries modifier flags above the key code, so dividing by &H10000 gives 1 only
        ' when Shift is the sole modifier. Shift+Enter moves back a field, and Enter with no
        ' modifier or any other combination moves forward.
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = Keys.Enter Then
            If Shift = 1 Then
                System.Windows.Forms.SendKeys.Send("+{Tab}")
            Else
                System.Windows.Forms.SendKeys.Send("{Tab}")
            End If
        End If
    End Sub
    Private Sub cmdOK_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Dim intAnswer As Short

        intAnswer = MsgBox("Are you sure to Save", MsgBoxStyle.YesNo + MsgBoxStyle.Information, gstrMsgBoxCaption)
        If intAnswer = MsgBoxResult.Yes Then
            UpdateRecords()
            ' The Save activity is logged after UpdateRecords returns, whether or not it got past
            ' its checks.
            objUserActivity.LogActivity(GintCompanyID, GintUserID, mReservation.GintInterfaceID, CommonModule.ClsCommonDB.Activity.Save, Me, "None", "None")
        End If
    End Sub
    'Added for Validating all the Fields into the table 10-03-2005
    Public Sub UpdateRecords()
        Dim rsTmp As SqlClient.SqlDataReader

        Dim strSql As String
        ' Filters on company and on each flight number that is filled; a blank number forces its
        ' day to be null. Example: arrival AB1 on Mon with a blank departure adds and ArrFltNo =
        ' 'AB1' and ArrFltDay = 'Mon' and DepFltDay is null.
        strSql = "select count(*)  as [rdc] from flightschedules where companyid =" & GintCompanyID
        If Trim(txtArrFlt.Text) <> "" Then
            ' Single quotes are doubled so the flight number stays inside the SQL string literal.
            strSql = strSql & " and ArrFltNo = '" & Replace(Trim(txtArrFlt.Text), "'", "''") & "'"
        End If
        If Trim(txtDeptFlt.Text) <> "" Then
            strSql = strSql & " and DepFltNo = '" & Replace(Trim(txtDeptFlt.Text), "'", "''") & "'"
        End If
        If Trim(txtArrFlt.Text) <> "" Then
            If Trim(cboArrDay.Text) = "" Then
                strSql = strSql & " and ArrFltDay is null "
            Else
                strSql = strSql & " and ArrFltDay = '" & Trim(cboArrDay.Text) & "'"
            End If
        Else
            strSql = strSql & " and ArrFltDay is null "
        End If
        If Trim(txtDeptFlt.Text) <> "" Then
            If Trim(cboDeptDay.Text) = "" Then
                strSql = strSql & " and DepFltDay is null "
            Else
                strSql = strSql & " and DepFltDay = '" & Trim(cboDeptDay.Text) & "'"
            End If
        Else
            strSql = strSql & " and DepFltDay is null "
        End If

        rsTmp = objclscommRes.fnReturnRecordset(strSql)
        Dim dblRdc As Double = Val(rsTmp.GetValue(0))
        rsTmp.Close()
        ' Any nonzero count converts to True, so a duplicate stops the method before any prompt.
        If dblRdc Then
            MsgBox("Data Already exists.", MsgBoxStyle.Information, gstrMsgBoxCaption)
        Else
            ' A blank flight number asks whether to save only the other half, while a filled
            ' number requires its day. With both numbers blank, both prompts are shown in turn.
            If Trim(txtArrFlt.Text) = "" Then
                If MsgBox("Save Depature flight only", MsgBoxStyle.YesNo + MsgBoxStyle.Question, gstrMsgBoxCaption) = MsgBoxResult.No Then
                    txtArrFlt.Focus()
                    Exit Sub
                End If
            Else
                If Trim(cboArrDay.Text) = "" Then
                    MsgBox("Select Arrival day", MsgBoxStyle.Critical, gstrMsgBoxCaption)
                    cboArrDay.Focus()
                    Exit Sub
                End If
            End If
            If Trim(txtDeptFlt.Text) = "" Then
                If MsgBox("Select Arrival flight only", MsgBoxStyle.YesNo + MsgBoxStyle.Question, gstrMsgBoxCaption) = MsgBoxResult.No Then
                    txtDeptFlt.Focus()
                    Exit Sub
                End If
            Else
                If Trim(cboDeptDay.Text) = "" Then
                    MsgBox("Select Depature day", MsgBoxStyle.Critical, gstrMsgBoxCaption)
                    cboDeptDay.Focus()
                    Exit Sub
                End If
            End If
            ' The id and schedule number are produced only after the duplicate check and both
            ' prompts succeed; the form then closes.
            lngFltId = objclscommRes.fnGetNextMaxNo("FlightSchedules", "FlightSheduleID", Nothing)
            Call GenerateFlightSheduleNo()
            Me.Close()
        End If

    End Sub

    Public Sub GenerateFlightSheduleNo()
        Dim rsTmp As SqlClient.SqlDataReader
        Dim lngFlightSheduleNo As Integer
        Dim varFltSheduleNo As String
        ' Reads the prefix configured for this company and interface 1506.
        rsTmp = objclscommRes.fnReturnRecordset("SELECT Prefix FROM Prefix WHERE CompanyID = " & GintCompanyID & " AND InterfaceID = 1506")
        If rsTmp.Read Then
            varFltSheduleNo = rsTmp.GetValue(0)
            rsTmp.Close()
            ' Cuts off as many leading characters as the prefix has and converts the rest to int,
            ' taking the maximum. For example, prefix FS with FS7 and FS12 present gives 12.
            rsTmp = objclscommRes.fnReturnRecordset("SELECT isnull(max(isnull(convert(int,right (FlightSheduleNo,len(FlightSheduleNo)-" & Len(varFltSheduleNo) & ")),0)),0) FROM  flightschedules WHERE companyid=" & GintCompanyID & " and FlightSheduleNo like '" & varFltSheduleNo & "%'")
            strMaxFlightSheduleNo = rsTmp.GetValue(0)
            rsTmp.Close()
        Else
            rsTmp.Close()
            ' With no prefix, Len(Nothing) is 0, so the whole number is converted, limited to rows
            ' whose FlightSheduleNo is numeric.
            varFltSheduleNo = Nothing
            rsTmp = objclscommRes.fnReturnRecordset("SELECT isnull(max(isnull(convert(int,right (FlightSheduleNo,len(FlightSheduleNo)-" & Len(varFltSheduleNo) & ")),0)),0) FROM  flightschedules WHERE companyid=" & GintCompanyID & " and isnumeric(isnull(FlightSheduleNo,0)) = 1 ")
            If rsTmp.Read Then
                strMaxFlightSheduleNo = rsTmp.GetValue(0)
            End If
            rsTmp.Close()
        End If

        ' A maximum of 0 means none exist and numbering starts at 1; otherwise it is the maximum
        ' plus 1. Trim turns the integer into text, so prefix FS with 12 yields FS13 and no prefix
        ' yields 13.
        If strMaxFlightSheduleNo = "0" Then
            lngFlightSheduleNo = 1
        Else
            lngFlightSheduleNo = Val(strMaxFlightSheduleNo) + 1
        End If

        strMaxFlightSheduleNo = varFltSheduleNo & Trim(lngFlightSheduleNo)

    End Sub

    'Counts the given weekday from sdate to EDate
    Public Function validNodays(ByVal sdate As Date, ByVal EDate As Date, ByVal intchkval As Integer) As Integer
        On Error GoTo err
        Dim intcnt As Integer
        Dim difday As Integer
        Dim intDays As Integer
        Dim tmpDate As Date
        intcnt = 0
        ' Weekday returns 1 for Sunday through 7 for Saturday by default, and intchkval is read on
        ' the same scale.
        intDays = Weekday(sdate)
        ' Both inner branches reduce to 7 - intDays + intchkval, the days forward to the target
        ' day in the next week; Friday (6) to Monday (2) gives 3.
        If intDays > intchkval Then
            difday = 7 - intDays
            If difday <> 0 Then
                difday = difday + intchkval + 1
            Else
                difday = difday + intchkval + 1
            End If
            difday = difday - 1
        Else
            ' The target falls on or after the start day in the same week; the result is 0 when
            ' sdate already is the target day.
            difday = intchkval - intDays
        End If
        tmpDate = DateAdd("d", difday, sdate)

        ' Counts each weekly occurrence up to and including EDate, giving 0 when the first match
        ' lies after EDate.
        Do While tmpDate <= EDate
            intcnt = intcnt + 1
            tmpDate = DateAdd("d", 7, tmpDate)
        Loop

        validNodays = intcnt
        Exit Function
err:
        ' The error is raised again with the same number, source and description so the caller
        ' receives it.
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Function
    Private Sub cboArrDay_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboArrDay.SelectedIndexChanged

    End Sub
    Private Sub txtDeptFlt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDeptFlt.TextChanged

    End Sub
End Class
