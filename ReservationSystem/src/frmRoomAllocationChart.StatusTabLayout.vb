' Turns the room allocation chart into a full-form status view and keeps the two status grids
' sized to the tab control that holds them. GSettings saves the tab control's and resort grid's
' starting position and size in form-level fields, retitles the tabs from the chosen resort and
' tour operator, then stretches the tab control below GroupDetails and lines up the detail and
' close buttons on its top edge. cmdShowAll_Click switches the resort grid between a plain Date
' sort and grouping by Date. The tab event handlers resize both grids by checking the tab
' captions, and some only run while the blnLoad or blformActive flags are set.
Imports System.Data.SqlClient
Imports Infragistics
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.Misc
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win

Partial Public Class frmRoomAllocationChart
    Inherits System.Windows.Forms.Form

#Region "Variables"

#End Region

    ''' <summary>
    ''' The location and size fields are filled before anything is moved, so they hold the layout
    ''' from before this view; moving these reads below the resizing would store the enlarged values
    ''' instead.
    ''' </summary>
    Private Sub GSettings()
        ugStatusTab.Visible = True
        intUgStatusLocationX = ugStatusTab.Location.X
        intUgStatusLocationY = ugStatusTab.Location.Y
        intTabHeight = ugStatusTab.Height
        intTabWidth = ugStatusTab.Width
        intugResortLocationX = ugResortStatus.Location.X
        intugResortLocationY = ugResortStatus.Location.Y
        intGridHeight = ugResortStatus.Height
        intGridWidth = ugResortStatus.Width

        ' A SelectedIndex of -1 means nothing is selected, and the tab then keeps whatever caption
        ' it already had.
        If cboResort.SelectedIndex <> -1 Then
            ugStatusTab.Tabs(0).Text = strResortName
        Else
        End If

        If cboTouroperator.SelectedIndex <> -1 Then
            ugStatusTab.Tabs(1).Text = strTOName
        Else
        End If

        ugStatusTab.Location = New Point(0, GroupDetails.Height)
        ugStatusTab.Width = Me.Width
        ugStatusTab.Height = Me.Height - 38
        cmdShowAll.Visible = True
        cmdShowAll.Text = "View in Detail"

        ' The detail button's X is the tab's right edge minus three close-button widths. For a
        ' right edge of 800 and a 75-pixel close button, close sits at 725 and the detail button
        ' starts at 575, so it can be up to 150 pixels wide without overlapping close.
        cmdShowAll.Location = New Point(ugStatusTab.Right - cmdClose.Width - cmdClose.Width * 2, ugStatusTab.Top)
        cmdClose.Location = New Point(ugStatusTab.Right - cmdClose.Width, ugStatusTab.Top)

        GroupRoomStatus.Visible = False
        cmdClose.Visible = True

        ' The tour operator tab is hidden even when its caption was set above.
        ugStatusTab.Tabs(1).Visible = False
    End Sub


    Private Sub cmdShowAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdShowAll.Click
        ' The button caption is the only toggle state, so the literal here must match the captions
        ' set in GSettings and in both branches.
        If cmdShowAll.Text = "View in Detail" Then
            ugResortStatus.DisplayLayout.ViewStyleBand = ViewStyleBand.OutlookGroupBy
            ' The Infragistics arguments are key, descending and group-by. This branch sorts
            ' ascending on Date without grouping.
            ugResortStatus.DisplayLayout.Bands(0).SortedColumns.Add("Date", False, False)
            cmdShowAll.Text = "Reset"
        Else

            ugResortStatus.DisplayLayout.ViewStyleBand = ViewStyleBand.OutlookGroupBy
            ' Passing group-by True groups rows under each Date value. Hiding the group-by box
            ' stops users from dragging other columns into the grouping.
            ugResortStatus.DisplayLayout.Bands(0).SortedColumns.Add("Date", False, True)
            ugResortStatus.DisplayLayout.GroupByBox.Hidden = True
            cmdShowAll.Text = "View in Detail"
        End If
    End Sub

    Private Sub ugStatusTab_ActiveTabChanged(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinTabControl.ActiveTabChangedEventArgs) Handles ugStatusTab.ActiveTabChanged

        If blnLoad = True Then
            ' Both captions still match these literals only when GSettings did not retitle either
            ' tab. That case leaves an 8-pixel width margin, and any other case leaves 10. Height
            ' always loses 30 pixels.
            If ugStatusTab.Tabs(0).Text = "Resort Status" And ugStatusTab.Tabs(1).Text = "T/O Status" Then
                ugResortStatus.Width = ugStatusTab.Width - 8
                ugResortStatus.Height = ugStatusTab.Height - 30

                ugTourOperator.Width = ugStatusTab.Width - 8
                ugTourOperator.Height = ugStatusTab.Height - 30
            Else
                ugResortStatus.Width = ugStatusTab.Width - 10
                ugTourOperator.Width = ugStatusTab.Width - 10
                ugResortStatus.Height = ugStatusTab.Height - 30
                ugTourOperator.Height = ugStatusTab.Height - 30
            End If
        Else
        End If

    End Sub
    Private Sub ugStatusTab_ActiveTabChanging(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinTabControl.ActiveTabChangingEventArgs) Handles ugStatusTab.ActiveTabChanging
    End Sub

    ''' <summary>
    ''' Click applies the same sizing with no flag check, so it also runs before loading has
    ''' finished.
    ''' </summary>
    Private Sub ugStatusTab_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ugStatusTab.Click
        If ugStatusTab.Tabs(0).Text = "Resort Status" And ugStatusTab.Tabs(1).Text = "T/O Status" Then
            ugResortStatus.Width = ugStatusTab.Width - 8
            ugResortStatus.Height = ugStatusTab.Height - 30

            ugTourOperator.Width = ugStatusTab.Width - 8
            ugTourOperator.Height = ugStatusTab.Height - 30
        Else
            ugResortStatus.Width = ugStatusTab.Width - 10
            ugTourOperator.Width = ugStatusTab.Width - 10
            ugResortStatus.Height = ugStatusTab.Height - 30
            ugTourOperator.Height = ugStatusTab.Height - 30
        End If
    End Sub

    Private Sub ugStatusTab_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ugStatusTab.GotFocus

        ' This only runs while blformActive is True. The tab-change handler above checks blnLoad
        ' instead.
        If blformActive = True Then
            If ugStatusTab.Tabs(0).Text = "Resort Status" And ugStatusTab.Tabs(1).Text = "T/O Status" Then
                ugResortStatus.Width = ugStatusTab.Width - 8
                ugResortStatus.Height = ugStatusTab.Height - 30

                ugTourOperator.Width = ugStatusTab.Width - 8
                ugTourOperator.Height = ugStatusTab.Height - 30
            Else
                ugResortStatus.Width = ugStatusTab.Width - 10
                ugTourOperator.Width = ugStatusTab.Width - 10
                ugResortStatus.Height = ugStatusTab.Height - 30
                ugTourOperator.Height = ugStatusTab.Height - 30
            End If
        Else
        End If
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ugStatusTab_SelectedTabChanged(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinTabControl.SelectedTabChangedEventArgs) Handles ugStatusTab.SelectedTabChanged

        If blformActive = True Then
            If ugStatusTab.Tabs(0).Text = "Resort Status" And ugStatusTab.Tabs(1).Text = "T/O Status" Then
                ugResortStatus.Width = ugStatusTab.Width - 8
                ugResortStatus.Height = ugStatusTab.Height - 30

                ugTourOperator.Width = ugStatusTab.Width - 8
                ugTourOperator.Height = ugStatusTab.Height - 30
            Else
                ugResortStatus.Width = ugStatusTab.Width - 10
                ugTourOperator.Width = ugStatusTab.Width - 10
                ugResortStatus.Height = ugStatusTab.Height - 30
                ugTourOperator.Height = ugStatusTab.Height - 30
            End If
        Else
        End If
    End Sub

    ''''********Grid Design****''''''
    Private Sub ugResortStatus_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles ugResortStatus.InitializeLayout
    End Sub

End Class
