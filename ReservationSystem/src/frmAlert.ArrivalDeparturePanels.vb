' Builds an alert window that shows, for the process date and the day after, per-tour-operator
' sums of confirmed, non-cancelled reservation pax and per-row client-handling pax. Each figure
' sits in its own grid inside a collapsible panel whose header carries the grid's pax total. Load
' fills the grids through objclscommRes, and the two sum helpers read the bound rows back to build
' those totals. The panels form two groups of four, reservation and client: Changing handlers
' refuse to collapse a panel while two or fewer in its group are open, and Changed handlers close
' another panel when opening one makes three. After each change the group's align routine restacks
' the panels by their current heights.
Option Strict Off
Option Explicit On
Partial Public Class frmAlert
    Inherits System.Windows.Forms.Form
    Public WithEvents Label1 As System.Windows.Forms.Label
    ''' <summary>
    ''' Escape closes the form from KeyDown; any exception raised here is logged and shown, and then
    ''' the form is closed as well.
    ''' </summary>
    Private Sub frmAlert_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            Select Case e.KeyCode
                Case System.Windows.Forms.Keys.Escape
                    Me.Close()
            End Select
        Catch ex As Exception
            ' The same log, message and close sequence ends both error paths in this form, so a
            ' failure never leaves the alert window open.
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub

    Private Sub frmAlert_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' KeyChar is compared by character code with Keys.Escape, whose value is 27, so Escape
        ' also closes the form when it arrives as a pressed character.
        If Asc(e.KeyChar) = System.Windows.Forms.Keys.Escape Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Fills all eight grids and titles their panels. gdtProcessDate stands for today and idate,
    ''' one day later, stands for tomorrow, so the alert follows the process date and not the
    ''' machine clock.
    ''' </summary>
    Private Sub frmAlert_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' NextControl makes Tab leave each grid for the next control instead of stepping
            ' through its cells.
            Me.ugResArrToday.DisplayLayout.TabNavigation = Infragistics.Win.UltraWinGrid.TabNavigation.NextControl
            Me.ugResDepToday.DisplayLayout.TabNavigation = Infragistics.Win.UltraWinGrid.TabNavigation.NextControl
            Me.ugResDepTommorow.DisplayLayout.TabNavigation = Infragistics.Win.UltraWinGrid.TabNavigation.NextControl
            Me.ugResArrTommorow.DisplayLayout.TabNavigation = Infragistics.Win.UltraWinGrid.TabNavigation.NextControl
            Me.ugCArrToday.DisplayLayout.TabNavigation = Infragistics.Win.UltraWinGrid.TabNavigation.NextControl
            Me.ugCDepToday.DisplayLayout.TabNavigation = Infragistics.Win.UltraWinGrid.TabNavigation.NextControl
            Me.ugCArrTommorow.DisplayLayout.TabNavigation = Infragistics.Win.UltraWinGrid.TabNavigation.NextControl
            Me.ugCDepTommorow.DisplayLayout.TabNavigation = Infragistics.Win.UltraWinGrid.TabNavigation.NextControl

            ' Today's panels open first in both groups, two per group; the expand and collapse
            ' handlers below are built around that count of two.
            fraRArrivalsToday.Expanded = True
            FraDepToday.Expanded = True
            fraCArrivalsToday.Expanded = True
            FraCDepToday.Expanded = True
            Dim rsTemp As SqlClient.SqlDataReader
            Me.Text = "Alerts - Arrivals Today And Tomorrow"
            Dim idate As New Date
            Dim intPaxTotal As Integer
            ' Sums NoOfAdults per tour operator for this company's confirmed (confirmchk=1),
            ' non-cancelled (cancelledbit=0) reservations arriving on the process date, with the
            ' date written into the SQL as a yyyy/MM/dd literal.
            ugResArrToday.DataSource = objclscommRes.fnReturnDataTable("Select ToName,sum(NoOfAdults) as [No] from vwToReplay where arrdate='" & Format(gdtProcessDate, "yyyy/MM/dd") & "'" & _
                                " and Companyid= " & intCompanyID & " and confirmchk=1 and cancelledbit=0 group by ToName ")
            ' Captions are set after binding because the bound columns follow the SELECT list:
            ' index 0 is the operator name and index 1 the summed pax, whatever alias the query
            ' gives them.
            ugResArrToday.DisplayLayout.Bands(0).Columns(0).Header.Caption = "Tour Operator"
            ugResArrToday.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Number of Pax"

            ' The total is read back from the bound rows, so it matches what the grid shows; for
            ' example, rows of 12 and 8 pax give 20.
            intPaxTotal = intCountsumPax(ugResArrToday)
            ' The run of spaces pushes the total toward the right of the panel header, which then
            ' ends in "Total(20 )" for the example above.
            Me.fraRArrivalsToday.Text = "Arrivals Today                                                                                 Total(" & intPaxTotal & " )"
            ugResDepToday.DataSource = objclscommRes.fnReturnDataTable("Select ToName as TourOperator,sum(NoOfAdults) as [No] from vwToReplay where depdate='" & Format(gdtProcessDate, "yyyy/MM/dd") & "'" & _
                                " and Companyid= " & intCompanyID & " and confirmchk=1 and cancelledbit=0 group by ToName")
            ugResDepToday.DisplayLayout.Bands(0).Columns(0).Header.Caption = "Tour Operator"
            ugResDepToday.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Number of Pax"

            intPaxTotal = intCountsumPax(ugResDepToday)
            Me.FraDepToday.Text = "Departures Today                                                                           Total(" & intPaxTotal & " )"

            ' idate drives all four tomorrow queries below, and AddDays rolls over month and year
            ' ends.
            idate = gdtProcessDate.AddDays(1)
            ' This uses the same grouped query as today's, keyed on the next day's arrdate here
            ' and on its depdate in the query that follows.
            ugResArrTommorow.DataSource = objclscommRes.fnReturnDataTable("Select ToName as TourOperator,sum(NoOfAdults) as [No] from vwToReplay where arrdate='" & Format(idate, "yyyy/MM/dd") & "'" & _
                                " and Companyid= " & intCompanyID & " and confirmchk=1 and cancelledbit=0 group by ToName")
            ugResDepTommorow.DataSource = objclscommRes.fnReturnDataTable("Select ToName as TourOperator,sum(NoOfAdults) as [No] from vwToReplay where depdate='" & Format(idate, "yyyy/MM/dd") & "'" & _
                                " and Companyid= " & intCompanyID & " and confirmchk=1 and cancelledbit=0 group by ToName")
            ugResArrTommorow.DisplayLayout.Bands(0).Columns(0).Header.Caption = "Tour Operator"
            ugResArrTommorow.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Number of Pax"
            ugResDepTommorow.DisplayLayout.Bands(0).Columns(0).Header.Caption = "Tour Operator"
            ugResDepTommorow.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Number of Pax"

            intPaxTotal = intCountsumPax(ugResArrTommorow)
            Me.FraArrTommorow.Text = "Arrivals Tommorow                                                                        Total(" & intPaxTotal & " )"
            intPaxTotal = intCountsumPax(ugResDepTommorow)
            Me.FraDepTommorow.Text = "Departures Tommorow                                                                   Total(" & intPaxTotal & " )"

            ' Client-handling rows are not grouped: each row keeps its resort, tour operator and
            ' paxno, filtered to this company's non-cancelled entries with TicketHandling=1, so
            ' one operator can appear on several rows.
            ugCArrToday.DataSource = objclscommRes.fnReturnDataTable("Select ResortName,Toname,paxno from VwclientHandling where companyid = " & intCompanyID & " " & _
                                 " and arrivaldate = '" & Format(gdtProcessDate, "yyyy/MM/dd") & "' and cancelled=0 and TicketHandling=1")

            ' These grids have three columns, so the pax figure sits at index 2, which is why
            ' intCountsumPax_Clint totals them instead of intCountsumPax.
            ugCArrToday.DisplayLayout.Bands(0).Columns(0).Header.Caption = "Resort Name"
            ugCArrToday.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Tour Operator"
            ugCArrToday.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Number of Pax"

            intPaxTotal = intCountsumPax_Clint(ugCArrToday)
            Me.fraCArrivalsToday.Text = "Arrivals Today                                                                                Total(" & intPaxTotal & " )"

            ugCDepToday.DataSource = objclscommRes.fnReturnDataTable("Select ResortName,Toname,paxno from VwclientHandling where companyid = " & intCompanyID & " " & _
                                " and Depdate = '" & Format(gdtProcessDate, "yyyy/MM/dd") & "' and cancelled=0 and TicketHandling=1")

            ugCDepToday.DisplayLayout.Bands(0).Columns(0).Header.Caption = "Resort Name"
            ugCDepToday.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Tour Operator"
            ugCDepToday.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Number of Pax"

            intPaxTotal = intCountsumPax_Clint(ugCDepToday)
            Me.FraCDepToday.Text = "Departures Today                                                                           Total(" & intPaxTotal & " )"

            ' Tomorrow's client arrivals use idate with the same filters; the departure grid after
            ' it differs only in filtering on depdate.
            ugCArrTommorow.DataSource = objclscommRes.fnReturnDataTable("Select ResortName,Toname,paxno from VwclientHandling where companyid = " & intCompanyID & " " & _
                                " and arrivaldate = '" & Format(idate, "yyyy/MM/dd") & "' and cancelled=0 and TicketHandling=1")

            ugCArrTommorow.DisplayLayout.Bands(0).Columns(0).Header.Caption = "Resort Name"
            ugCArrTommorow.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Tour Operator"
            ugCArrTommorow.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Number of Pax"
            intPaxTotal = intCountsumPax_Clint(ugCArrTommorow)
            Me.FraCArrTommorow.Text = "Arrivals Tommorrow                                                                        Total(" & intPaxTotal & " )"

            ugCDepTommorow.DataSource = objclscommRes.fnReturnDataTable("Select ResortName,Toname ,paxno from VwclientHandling where companyid = " & intCompanyID & " " & _
                                 " and depdate = '" & Format(idate, "yyyy/MM/dd") & "' and cancelled=0 and TicketHandling=1")

            ugCDepTommorow.DisplayLayout.Bands(0).Columns(0).Header.Caption = "Resort Name"
            ugCDepTommorow.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Tour Operator"
            ugCDepTommorow.DisplayLayout.Bands(0).Columns(2).Header.Caption = "Number of Pax"
            intPaxTotal = intCountsumPax_Clint(ugCDepTommorow)
            Me.FraCDepTommorow.Text = "Departures Tommorrow                                                                   Total(" & intPaxTotal & " )"

            ' Counts this company's reservations whose RequestDate is the process date, for the
            ' status label.
            rsTemp = objclscommRes.fnReturnRecordset("select count(ReservationID) as [Cnt]  from ReservationHeader where companyid=" & intCompanyID & " and RequestDate='" & Format(gdtProcessDate, "yyyy/MM/dd") & "'")
            ' The label shows the reader's first column when the reader reports rows and 0
            ' otherwise, and the reader is closed right after so it is not held open while the
            ' form is shown.
            If rsTemp.HasRows Then
                Me.LblStatusvalue.Text = rsTemp.GetValue(0)
            Else
                Me.LblStatusvalue.Text = 0
            End If
            rsTemp.Close()

        Catch ex As Exception
            ' Any failure while loading, such as a query error, is logged with the form's Tag
            ' passed along and shown to the user. The form is then closed instead of showing
            ' partly filled grids.
            objLog.WriteEventLog(GintCompanyID, intUserID, intInterfaceid, Me.Tag, GStrMsgBoxCaption, ex, Err)
            objLog.DisplayMessage(Err, GStrMsgBoxCaption)
            Me.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Adds up column 2 (paxno) across the grid's rows. Val turns each cell into a number and gives
    ''' 0 for text that does not start with digits, and each partial sum is narrowed back to Integer
    ''' under Option Strict Off. For paxno values 3, 4 and 5 the result is 12, and an empty grid
    ''' gives 0.
    ''' </summary>
    Private Function intCountsumPax_Clint(ByVal grid As Infragistics.Win.UltraWinGrid.UltraGrid) As Integer
        Dim i As Integer
        Dim iSum As Integer = 0
        For i = 0 To grid.Rows.Count - 1
            iSum = iSum + Val(grid.Rows(i).Cells(2).Value)
        Next
        intCountsumPax_Clint = iSum
    End Function
    ''' <summary>
    ''' Same loop as intCountsumPax_Clint, but for the two-column reservation grids, where the
    ''' summed pax sits at index 1.
    ''' </summary>
    Private Function intCountsumPax(ByVal grid As Infragistics.Win.UltraWinGrid.UltraGrid) As Integer
        Dim i As Integer
        Dim iSum As Integer = 0
        For i = 0 To grid.Rows.Count - 1
            iSum = iSum + Val(grid.Rows(i).Cells(1).Value)
        Next
        intCountsumPax = iSum
    End Function
    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Counts how many of the four reservation panels are expanded, from 0 to 4; the Changing and
    ''' Changed handlers compare it with 2 to keep the group at two open panels.
    ''' </summary>
    Public Function Count() As Integer
        Dim iCount As Integer = 0
        If fraRArrivalsToday.Expanded = True Then
            iCount = iCount + 1
        End If
        If FraDepToday.Expanded = True Then
            iCount = iCount + 1
        End If
        If FraArrTommorow.Expanded = True Then
            iCount = iCount + 1
        End If
        If FraDepTommorow.Expanded = True Then
            iCount = iCount + 1
        End If
        Count = iCount
    End Function
    ''' <summary>
    ''' Restacks the reservation panels top to bottom, each starting where the one above ends, while
    ''' fraRArrivalsToday stays put. Heights are read at call time, so a collapsed panel takes only
    ''' its header height and the panels below move up. The assignments must run in this order
    ''' because each one uses the Top set just before it.
    ''' </summary>
    Public Sub align()
        FraDepToday.Top = fraRArrivalsToday.Top + fraRArrivalsToday.Height
        FraArrTommorow.Top = FraDepToday.Top + FraDepToday.Height
        FraDepTommorow.Top = FraArrTommorow.Top + FraArrTommorow.Height
    End Sub
    ''' <summary>
    ''' Runs after the panel has changed state. If opening it made three panels open, one other is
    ''' closed, tried in the order departures today, arrivals tomorrow, departures tomorrow. For
    ''' example, with departures today and arrivals tomorrow open, opening arrivals today closes
    ''' departures today and leaves arrivals today and arrivals tomorrow open.
    ''' </summary>
    Private Sub fraRArrivalsToday_ExpandedStateChanged1(ByVal sender As Object, ByVal e As System.EventArgs) Handles fraRArrivalsToday.ExpandedStateChanged
        If fraRArrivalsToday.Expanded = True AndAlso Count() > 2 Then
            ' This collapse happens while three panels are open, so the target's Changing guard
            ' (Count() <= 2) does not cancel it; the target's own Changed handler then sees it
            ' closed and only realigns.
            If FraDepToday.Expanded = True Then
                FraDepToday.Expanded = False
            ElseIf FraArrTommorow.Expanded = True Then
                FraArrTommorow.Expanded = False
            ElseIf FraDepTommorow.Expanded = True Then
                FraDepTommorow.Expanded = False
            End If
        End If
        ' align runs on both expand and collapse, since either one changes this panel's height.
        align()
    End Sub

    ''' <summary>
    ''' Fires before the state flips, so Expanded = True here means the panel is about to collapse;
    ''' with two or fewer open the collapse is cancelled, so the user cannot drop the group below
    ''' two open panels.
    ''' </summary>
    Private Sub fraRArrivalsToday_ExpandedStateChanging(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles fraRArrivalsToday.ExpandedStateChanging
        If fraRArrivalsToday.Expanded = True And Count() <= 2 Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Same rule for departures today; the panel to close is searched for after it in the cycle:
    ''' arrivals tomorrow, departures tomorrow, then arrivals today.
    ''' </summary>
    Private Sub FraDepToday_ExpandedStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles FraDepToday.ExpandedStateChanged
        If FraDepToday.Expanded = True AndAlso Count() > 2 Then
            If FraArrTommorow.Expanded = True Then
                FraArrTommorow.Expanded = False
            ElseIf FraDepTommorow.Expanded = True Then
                FraDepTommorow.Expanded = False
            ElseIf fraRArrivalsToday.Expanded = True Then
                fraRArrivalsToday.Expanded = False
            End If
        End If
        align()
    End Sub

    ''' <summary>
    ''' Blocks closing departures today while it is one of at most two open panels.
    ''' </summary>
    Private Sub FraDepToday_ExpandedStateChanging(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles FraDepToday.ExpandedStateChanging
        If FraDepToday.Expanded = True And Count() <= 2 Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Arrivals tomorrow closes departures tomorrow, arrivals today or departures today, whichever
    ''' it finds open first in that order.
    ''' </summary>
    Private Sub FraArrTommorow_ExpandedStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles FraArrTommorow.ExpandedStateChanged
        If FraArrTommorow.Expanded = True AndAlso Count() > 2 Then
            If FraDepTommorow.Expanded = True Then
                FraDepTommorow.Expanded = False
            ElseIf fraRArrivalsToday.Expanded = True Then
                fraRArrivalsToday.Expanded = False
            ElseIf FraDepToday.Expanded = True Then
                FraDepToday.Expanded = False
            End If
        End If
        align()
    End Sub

    ''' <summary>
    ''' Same two-panel minimum guard as the other reservation panels.
    ''' </summary>
    Private Sub FraArrTommorow_ExpandedStateChanging(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles FraArrTommorow.ExpandedStateChanging
        If FraArrTommorow.Expanded = True And Count() <= 2 Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Departures tomorrow tries arrivals today, then departures today, then arrivals tomorrow.
    ''' Each panel starts its search just after itself in the cycle, so the panel closed is the next
    ''' open one.
    ''' </summary>
    Private Sub FraDepTommorow_ExpandedStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles FraDepTommorow.ExpandedStateChanged
        If FraDepTommorow.Expanded = True AndAlso Count() > 2 Then

            If fraRArrivalsToday.Expanded = True Then
                fraRArrivalsToday.Expanded = False
            ElseIf FraDepToday.Expanded = True Then
                FraDepToday.Expanded = False
            ElseIf FraArrTommorow.Expanded = True Then
                FraArrTommorow.Expanded = False
            End If
        End If
        align()
    End Sub

    ''' <summary>
    ''' Keeps departures tomorrow open when closing it would leave fewer than two reservation panels
    ''' open.
    ''' </summary>
    Private Sub FraDepTommorow_ExpandedStateChanging(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles FraDepTommorow.ExpandedStateChanging
        If FraDepTommorow.Expanded = True And Count() <= 2 Then
            e.Cancel = True
        End If
    End Sub
    ''' <summary>
    ''' Client-group counterpart of align, stacking the four client panels by their current heights
    ''' below fraCArrivalsToday.
    ''' </summary>
    Public Sub alignClient()
        FraCDepToday.Top = fraCArrivalsToday.Top + fraCArrivalsToday.Height
        FraCArrTommorow.Top = FraCDepToday.Top + FraCDepToday.Height
        FraCDepTommorow.Top = FraCArrTommorow.Top + FraCArrTommorow.Height
    End Sub

    ''' <summary>
    ''' Client-group counterpart of Count, from 0 to 4. The two groups are counted apart, so opening
    ''' or closing a client panel never affects the reservation panels.
    ''' </summary>
    Public Function CountClient() As Integer
        Dim iCountClient As Integer = 0
        If fraCArrivalsToday.Expanded = True Then iCountClient = iCountClient + 1
        If FraCDepToday.Expanded = True Then iCountClient = iCountClient + 1
        If FraCArrTommorow.Expanded = True Then iCountClient = iCountClient + 1
        If FraCDepTommorow.Expanded = True Then iCountClient = iCountClient + 1
        CountClient = iCountClient
    End Function
    ''' <summary>
    ''' If opening client departures today leaves three client panels open, this closes client
    ''' arrivals tomorrow, departures tomorrow or arrivals today, whichever it finds open first.
    ''' </summary>
    Private Sub FraCDepToday_ExpandedStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles FraCDepToday.ExpandedStateChanged
        If FraCDepToday.Expanded = True AndAlso CountClient() > 2 Then
            If FraCArrTommorow.Expanded = True Then
                FraCArrTommorow.Expanded = False
            ElseIf FraCDepTommorow.Expanded = True Then
                FraCDepTommorow.Expanded = False
            ElseIf fraCArrivalsToday.Expanded = True Then
                fraCArrivalsToday.Expanded = False
            End If
        End If
        alignClient()
    End Sub

    ''' <summary>
    ''' Cancels the collapse of client departures today when two or fewer client panels are open.
    ''' </summary>
    Private Sub FraCDepToday_ExpandedStateChanging(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles FraCDepToday.ExpandedStateChanging
        If FraCDepToday.Expanded = True And CountClient() <= 2 Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Client arrivals tomorrow closes client departures tomorrow, arrivals today or departures
    ''' today, whichever it finds open first.
    ''' </summary>
    Private Sub FraCArrTommorow_ExpandedStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles FraCArrTommorow.ExpandedStateChanged
        If FraCArrTommorow.Expanded = True AndAlso CountClient() > 2 Then
            If FraCDepTommorow.Expanded = True Then
                FraCDepTommorow.Expanded = False
            ElseIf fraCArrivalsToday.Expanded = True Then
                fraCArrivalsToday.Expanded = False
            ElseIf FraCDepToday.Expanded = True Then
                FraCDepToday.Expanded = False
            End If
        End If
        alignClient()
    End Sub

    ''' <summary>
    ''' Same two-panel minimum guard, applied to client arrivals tomorrow.
    ''' </summary>
    Private Sub FraCArrTommorow_ExpandedStateChanging(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles FraCArrTommorow.ExpandedStateChanging
        If FraCArrTommorow.Expanded = True And CountClient() <= 2 Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Client departures tomorrow wraps around to try client arrivals today first, then departures
    ''' today, then arrivals tomorrow.
    ''' </summary>
    Private Sub FraCDepTommorow_ExpandedStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles FraCDepTommorow.ExpandedStateChanged
        If FraCDepTommorow.Expanded = True AndAlso CountClient() > 2 Then
            If fraCArrivalsToday.Expanded = True Then
                fraCArrivalsToday.Expanded = False
            ElseIf FraCDepToday.Expanded = True Then
                FraCDepToday.Expanded = False
            ElseIf FraCArrTommorow.Expanded = True Then
                FraCArrTommorow.Expanded = False
            End If
        End If
        alignClient()
    End Sub

    ''' <summary>
    ''' Same two-panel minimum guard, applied to client departures tomorrow.
    ''' </summary>
    Private Sub FraCDepTommorow_ExpandedStateChanging(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles FraCDepTommorow.ExpandedStateChanging
        If FraCDepTommorow.Expanded = True And CountClient() <= 2 Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Client arrivals today tries client departures today, then arrivals tomorrow, then departures
    ''' tomorrow, matching the order of the reservation group's arrivals-today handler.
    ''' </summary>
    Private Sub fraCArrivalsToday_ExpandedStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fraCArrivalsToday.ExpandedStateChanged
        If fraCArrivalsToday.Expanded = True AndAlso CountClient() > 2 Then
            If FraCDepToday.Expanded = True Then
                FraCDepToday.Expanded = False
            ElseIf FraCArrTommorow.Expanded = True Then
                FraCArrTommorow.Expanded = False
            ElseIf FraCDepTommorow.Expanded = True Then
                FraCDepTommorow.Expanded = False
            End If
        End If
        alignClient()
    End Sub

    ''' <summary>
    ''' Refuses to close client arrivals today while it is one of at most two open client panels.
    ''' </summary>
    Private Sub fraCArrivalsToday_ExpandedStateChanging_1(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles fraCArrivalsToday.ExpandedStateChanging
        If fraCArrivalsToday.Expanded = True And CountClient() <= 2 Then
            e.Cancel = True
        End If
    End Sub

    Private Sub ugResArrToday_InitializeLayout(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles ugResArrToday.InitializeLayout

    End Sub
End Class
