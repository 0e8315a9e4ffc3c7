Imports System.Reflection
Imports Infragistics.Win.UltraWinToolbars

''' <summary>
''' The hub as Main's switch screen starts it: ReservationSystem.exe with the one argument
''' company:user:yyyy/MM/dd:projectkey, which Module1.main reads from the command line when
''' frmmain loads. The main window stays open for all tests; each test opens its screen through
''' the ribbon tool that a user clicks.
''' </summary>
Public Module Hub
    Public Const Argument As String = "1:1:2026/12/14:CALDANIX/VB/PROJ/002"
    Public MainForm As ReservationSystem.frmmain

    ''' <summary>Shows frmmain with the argument on the window thread (once).</summary>
    Public Sub StartHub()
        If MainForm IsNot Nothing AndAlso Not MainForm.IsDisposed Then Exit Sub
        Dim app As Object = ReservationSystem.My.MyProject.Application
        Dim cmd As PropertyInfo = GetType(Microsoft.VisualBasic.ApplicationServices.ConsoleApplicationBase).GetProperty("InternalCommandLine", BindingFlags.NonPublic Or BindingFlags.Instance)
        cmd.SetValue(app, New System.Collections.ObjectModel.ReadOnlyCollection(Of String)(New String() {Argument}))
        MainForm = ReservationSystem.My.MyProject.Forms.frmmain
        KeepOpen = MainForm
        MainForm.Show()
    End Sub

    ''' <summary>Clicks a ribbon tool of frmmain by its key; a disabled tool does nothing, as for a user.</summary>
    Public Function ClickTool(ByVal key As String) As Boolean
        Dim mgr As UltraToolbarsManager = MainForm.UltraToolbarsManager1
        Dim tool As ToolBase = mgr.Tools(key)
        Dim raise As MethodInfo = GetType(UltraToolbarsManager).GetMethod("OnToolClick", BindingFlags.NonPublic Or BindingFlags.Instance)
        MainForm.BeginInvoke(New Action(Sub() raise.Invoke(mgr, New Object() {tool})))
        Return True
    End Function

    ''' <summary>Starts the hub (if needed) and then clicks the tool.</summary>
    Public Sub OpenTool(ByVal key As String, ByVal ParamArray steps() As Func(Of Boolean))
        Dim all As New List(Of Func(Of Boolean))
        all.Add(Function() ClickTool(key))
        all.AddRange(steps)
        Run(AddressOf StartHub, all.ToArray())
    End Sub

    ''' <summary>Selects (in place of the selection, as a click does) and activates a grid row whose cell in the given column has the text.</summary>
    Public Function SelectRow(ByVal grid As Object, ByVal column As Integer, ByVal text As String) As Boolean
        For Each r As Object In grid.Rows
            If CStr(r.Cells(column).Text) = text Then
                grid.Selected.Rows.Clear()
                r.Activated = True
                r.Selected = True
                grid.ActiveRow = r
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Clicks the tab of an unpinned dock pane of frmmain (the search pane sits there), which a
    ''' user clicks to slide the pane out. False while no tab has that text.
    ''' </summary>
    Public Function OpenPane(ByVal text As String) As Boolean
        Dim tab As Control = FindTab(MainForm, text)
        If tab Is Nothing Then Return False
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(tab, New Object() {EventArgs.Empty})
        Return True
    End Function

    Private Function FindTab(ByVal parent As Control, ByVal text As String) As Control
        For Each c As Control In parent.Controls
            If c.GetType().Name = "PaneTab" AndAlso c.Text = text Then Return c
            Dim found As Control = FindTab(c, text)
            If found IsNot Nothing Then Return found
        Next
        Return Nothing
    End Function
End Module
