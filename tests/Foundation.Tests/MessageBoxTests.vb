Imports System.Threading
Imports Xunit
Imports Fies = FiesMessageBox.FiesMsgBox
Imports Caldanix = CaldanixMessageBox.CaldanixMsgBox

''' <summary>
''' Shows the real box, finds it among the open forms and presses one of its buttons,
''' then checks the buttons it offered and the result Show returned.
''' </summary>
Public Class MessageBoxTests

    ''' <summary>
    ''' Records what the box offered and what it returned; TableRows stays -1 when no grid control
    ''' was found.
    ''' </summary>
    Private Class Outcome
        Public Result As DialogResult
        Public Buttons As New List(Of String)
        Public HasIcon As Boolean
        Public TableRows As Integer = -1
    End Class

    ''' <summary>Runs show on an STA thread; when the box with the caption appears, clicks btn&lt;press&gt;.</summary>
    Private Shared Function ShowAndPress(ByVal caption As String, ByVal press As String, ByVal show As Func(Of DialogResult)) As Outcome
        Dim outcome As New Outcome
        Dim failure As Exception = Nothing
        ' The box runs modally on its own STA thread. show() blocks until the box closes, so the
        ' timer does the pressing.
        Dim worker As New Thread(
            Sub()
                Try
                    ' A WinForms timer ticks on the thread that created it, so its handler runs
                    ' inside the box's message loop while show() waits.
                    Dim timer As New System.Windows.Forms.Timer With {.Interval = 50}
                    AddHandler timer.Tick,
                        Sub()
                            For Each frm As Form In Application.OpenForms
                                If frm.Text = caption AndAlso frm.Visible Then
                                    ' Stopped at once, so only one box is inspected and it is
                                    ' pressed a single time.
                                    timer.Stop()
                                    CollectButtons(frm, outcome)
                                    Dim icon As Control() = frm.Controls.Find("picIcon", True)
                                    ' An icon counts only when there is exactly one picIcon and it
                                    ' holds an image.
                                    outcome.HasIcon = icon.Length = 1 AndAlso CType(icon(0), PictureBox).Image IsNot Nothing
                                    Dim grid As Control() = frm.Controls.Find("grdTable", True)
                                    If grid.Length = 1 Then outcome.TableRows = CType(grid(0), DataGridView).Rows.Count
                                    Dim target As Control() = frm.Controls.Find("btn" & press, True)
                                    ' If the named button is missing, the form is closed instead.
                                    ' show() then returns and the test fails on its assertions
                                    ' rather than hanging.
                                    If target.Length = 1 Then CType(target(0), Button).PerformClick() Else frm.Close()
                                    Exit For
                                End If
                            Next
                        End Sub
                    timer.Start()
                    outcome.Result = show()
                    timer.Dispose()
                Catch ex As Exception
                    failure = ex
                End Try
            End Sub)
        worker.SetApartmentState(ApartmentState.STA)
        worker.Start()
        ' A box that is never closed fails here after 30 seconds instead of blocking the test run.
        Assert.True(worker.Join(TimeSpan.FromSeconds(30)), "the message box was not closed")
        If failure IsNot Nothing Then Throw New Exception("Show failed", failure)
        Return outcome
    End Function

    ''' <summary>
    ''' Walks the whole control tree depth first, so buttons inside panels are found too. Their
    ''' order follows the controls collections, and the expected strings such as "Yes,No" depend on
    ''' that order.
    ''' </summary>
    Private Shared Sub CollectButtons(ByVal parent As Control, ByVal outcome As Outcome)
        For Each c As Control In parent.Controls
            If TypeOf c Is Button Then outcome.Buttons.Add(c.Text)
            CollectButtons(c, outcome)
        Next
    End Sub

    ''' <summary>
    ''' Each row gives a button set, the button to press, the buttons expected in order, and the
    ''' expected result. Several enum names are expected to produce the same set.
    ''' </summary>
    <Theory>
    <InlineData(Fies.CYButtons.YesNo, "No", "Yes,No", DialogResult.No)>
    <InlineData(Fies.CYButtons.btn_YesNo, "Yes", "Yes,No", DialogResult.Yes)>
    <InlineData(Fies.CYButtons.YNy, "No", "Yes,No", DialogResult.No)>
    <InlineData(Fies.CYButtons.cyYesNoCancel, "Cancel", "Yes,No,Cancel", DialogResult.Cancel)>
    <InlineData(Fies.CYButtons.Cy_OK, "OK", "OK", DialogResult.OK)>
    <InlineData(Fies.CYButtons.TYPEOKONLY, "OK", "OK", DialogResult.OK)>
    <InlineData(Fies.CYButtons.CYButtonsOKCancel, "Cancel", "OK,Cancel", DialogResult.Cancel)>
    <InlineData(Fies.CYButtons.CYAbortRetryIgnore, "Ignore", "Abort,Retry,Ignore", DialogResult.Ignore)>
    <InlineData(Fies.CYButtons.Retry, "Retry", "Retry", DialogResult.Retry)>
    <InlineData(Fies.CYButtons.smbCancel, "Cancel", "Cancel", DialogResult.Cancel)>
    Public Sub FiesMsgBox_offers_the_named_buttons_and_returns_the_pressed_one(ByVal buttons As Fies.CYButtons, ByVal press As String, ByVal offered As String, ByVal expected As DialogResult)
        ' The enum name goes into the caption, so each case finds only its own box.
        Dim caption As String = "Fies " & buttons.ToString()
        Dim outcome As Outcome = ShowAndPress(caption, press, Function() Fies.Show("Proceed?", caption, buttons, Fies.CYIcon.CYQMark))
        Assert.Equal(offered, String.Join(",", outcome.Buttons))
        Assert.Equal(expected, outcome.Result)
        Assert.True(outcome.HasIcon)
    End Sub

    <Fact>
    Public Sub CaldanixMsgBox_takes_plain_numbers_four_is_yes_no()
        ' Plain integers stand for the button set and the icon; 4 gives Yes and No.
        Dim outcome As Outcome = ShowAndPress("Numbers 4 7", "Yes", Function() Caldanix.Show("Delete the user?", "Numbers 4 7", 4, 7))
        Assert.Equal("Yes,No", String.Join(",", outcome.Buttons))
        Assert.Equal(DialogResult.Yes, outcome.Result)
    End Sub

    <Fact>
    Public Sub CaldanixMsgBox_takes_plain_numbers_one_is_ok()
        ' Here 1 gives a single OK button.
        Dim outcome As Outcome = ShowAndPress("Numbers 1 3", "OK", Function() Caldanix.Show("Admin cannot be deleted", "Numbers 1 3", 1, 3))
        Assert.Equal("OK", String.Join(",", outcome.Buttons))
        Assert.Equal(DialogResult.OK, outcome.Result)
    End Sub

    <Fact>
    Public Sub An_instance_shows_the_same_box()
        Dim box As New Caldanix
        ' Show on an instance behaves like the shared call: pressing No returns DialogResult.No.
        Dim outcome As Outcome = ShowAndPress("Instance", "No", Function() box.Show("Save?", "Instance", Caldanix.CYButtons.CYYesNo, Caldanix.CYIcon.Q))
        Assert.Equal(DialogResult.No, outcome.Result)
    End Sub

    <Fact>
    Public Sub Text_alone_gives_an_ok_box_without_icon()
        ' With only text given, a single OK is offered and no icon image is set.
        Dim outcome As Outcome = ShowAndPress("", "OK", Function() Fies.Show("Something went wrong"))
        Assert.Equal("OK", String.Join(",", outcome.Buttons))
        Assert.False(outcome.HasIcon)
        Assert.Equal(DialogResult.OK, outcome.Result)
    End Sub

    <Fact>
    Public Sub The_advanced_box_lists_the_table()
        Dim table As New DataTable
        table.Columns.Add("Operator")
        table.Columns.Add("Balance", GetType(Decimal))
        table.Rows.Add("Sun Tours", 1200D)
        table.Rows.Add("Sea Travel", 450D)
        ' The two rows of the table must appear as two grid rows in the box.
        Dim outcome As Outcome = ShowAndPress("Credit", "OK", Function() FiesMessageBox.FiesMsgBoxAdvanced.Show("Credit limit exceeded", "Credit", FiesMessageBox.FiesMsgBoxAdvanced.CYButtons.OKOnly, FiesMessageBox.FiesMsgBoxAdvanced.CYIcon.Info_Renamed, table))
        Assert.Equal(2, outcome.TableRows)
        Assert.Equal(DialogResult.OK, outcome.Result)
    End Sub

End Class
