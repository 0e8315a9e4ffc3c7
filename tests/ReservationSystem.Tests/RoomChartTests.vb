Imports System.Globalization
Imports System.Threading
Imports Xunit

''' <summary>
''' The room charts on the booking of Booking: the hub's Room Status (frmRoomAllocationChart) and
''' frmShowRoomStatus, each grid read back as its rows' cell texts.
''' </summary>
Public Class RoomChartTests

    Private Shared Function Pick(ByVal f As Form, ByVal combo As String, ByVal text As String) As Boolean
        Dim cbo As ComboBox = CType(Ctl(f, combo), ComboBox)
        Dim i As Integer = cbo.FindStringExact(text)
        If i < 0 Then Return False
        cbo.SelectedIndex = i
        Return True
    End Function

    ''' <summary>
    ''' Puts the window thread's culture back in a step: a Run's start is an invoked call, after
    ''' which the thread's culture returns to what it was before the call.
    ''' </summary>
    Private Shared Sub RestoreCulture(ByVal saved As CultureInfo)
        If saved Is Nothing Then Exit Sub
        Run(Sub()
            End Sub,
            Function()
                Thread.CurrentThread.CurrentCulture = saved
                Return True
            End Function)
    End Sub

    ''' <summary>A grid's rows, each as its cells' texts joined with "|", the rows joined with " / ".</summary>
    Private Shared Function Dump(ByVal grid As Object) As String
        Dim rows As New List(Of String)
        For Each row As Object In grid.Rows
            Dim cells As New List(Of String)
            For Each c As Object In row.Cells
                cells.Add(CStr(c.Text))
            Next
            rows.Add(String.Join("|", cells))
        Next
        Return String.Join(" / ", rows)
    End Function

    ''' <summary>
    ''' Room Status for Zeta Bay Resort and Zeta Bay Tours on a machine set to a month-first culture
    ''' (en-US): the resort and T/O charts get the 14th's row as under en-GB.
    ''' </summary>
    <Fact>
    Public Sub RoomStatusChartFillsUnderAMonthFirstCulture()
        Booking.Seed()
        Dim saved As CultureInfo = Nothing
        Try
            Dim resort As String = Nothing, tour As String = Nothing
            OpenTool("Room Status",
                Function()
                    Dim f As Form = VisibleForm("frmRoomAllocationChart")
                    If f Is Nothing Then Return False
                    Assert.True(Pick(f, "cboResort", "Zeta Bay Resort"))
                    Assert.True(Pick(f, "cboTouroperator", "Zeta Bay Tours"))
                    saved = Thread.CurrentThread.CurrentCulture
                    Thread.CurrentThread.CurrentCulture = New CultureInfo("en-US")
                    CType(Ctl(f, "cmdOK"), Button).PerformClick()
                    Return True
                End Function,
                Function()
                    Dim f As Form = VisibleForm("frmRoomAllocationChart")
                    If Not Ctl(f, "ugStatusTab").Visible Then Return False
                    resort = Dump(Ctl(f, "ugResortStatus"))
                    tour = Dump(Ctl(f, "ugTourOperator"))
                    Return Click(Ctl(f, "cmdCancel"))
                End Function,
                Function() VisibleForm("frmRoomAllocationChart") Is Nothing)
            Assert.Equal("14/12/2026|4|1|3|25.00|2|4|1|3|25.00 / TOTAL|4|1|3|25.00|2|4|1|3|25.00", resort)
            Assert.Equal("14/12/2026|0|1|-1|0.00|2|0|1|-1|0.00 / TOTAL|0|1|-1|0.00|2|0|1|-1|0.00", tour)
        Finally
            RestoreCulture(saved)
            Booking.Remove()
        End Try
    End Sub

    ''' <summary>
    ''' frmShowRoomStatus (opened as frmRoomStatus opens it) for Zeta Bay Resort and Zeta Bay Tours
    ''' on the process date, under en-US: Show fills the resort chart with the Villa's 4 allotted and
    ''' 1 occupied, and the T/O chart with the tour operator's 1 occupied room.
    ''' </summary>
    <Fact>
    Public Sub ShowRoomStatusFillsTheResortAndOperatorCharts()
        Booking.Seed()
        Dim saved As CultureInfo = Nothing
        Try
            Dim resort As String = Nothing, tour As String = Nothing
            Run(AddressOf StartHub)
            Run(Sub()
                    Dim f As New ReservationSystem.frmShowRoomStatus
                    f.ShowDialog()
                End Sub,
                Function()
                    Dim f As Form = VisibleForm("frmShowRoomStatus")
                    If f Is Nothing Then Return False
                    Assert.True(Pick(f, "cboResort", "Zeta Bay Resort"))
                    Assert.True(Pick(f, "cboTouroperator", "Zeta Bay Tours"))
                    saved = Thread.CurrentThread.CurrentCulture
                    Thread.CurrentThread.CurrentCulture = New CultureInfo("en-US")
                    CType(Ctl(f, "cmdOK"), Button).PerformClick()
                    Return True
                End Function,
                Function()
                    Dim f As Form = VisibleForm("frmShowRoomStatus")
                    If Not Ctl(f, "ugStatusTab").Visible Then Return False
                    resort = Dump(Ctl(f, "ugResortStatus"))
                    tour = Dump(Ctl(f, "ugTourOperator"))
                    Return Click(Ctl(f, "cmdCancel"))
                End Function,
                Function() VisibleForm("frmShowRoomStatus") Is Nothing)
            Assert.Equal("14/12/2026|4|1|3|25.00|2|4|1|3|25.00 / TOTAL|4|1|3|25.00|2|4|1|3|25.00", resort)
            Assert.Equal("14/12/2026|0|1|-1|0.00|2|0|1|-1|0.00 / TOTAL|0|1|-1|0.00|2|0|1|-1|0.00", tour)
        Finally
            RestoreCulture(saved)
            Booking.Remove()
        End Try
    End Sub
End Class
