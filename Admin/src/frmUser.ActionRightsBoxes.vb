' Keeps four header checkboxes (New, Edit, Delete, Print) in step with two rights grids:
' UgResRights on the first tab and UgAcc on the third. Clicking a checkbox writes 1 or 0 into one
' column of every row of the grid whose tab is selected. Switching tabs reads that grid back
' through the CheckFull*Rights scans to set each checkbox. Each checkbox owns a column by index
' (New 2, Edit 3, Delete 5, Print 6), and the setters and the scans must use the same index. Other
' tabs have no grid here, so while they are selected the checkboxes change nothing.
Imports System.Data.SqlClient
Imports Microsoft.Win32
Imports System.Windows.Forms

Partial Friend Class frmUser
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Runs after the checkbox has toggled, so Checked is already the new state: ticking grants New
    ''' (column 2 = 1) to every row, and clearing revokes it (0). Only one tab can be selected at a
    ''' time, so at most one of the two blocks below runs.
    ''' </summary>
    Private Sub chkNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkNew.Click

        Try

            ' Tab index 0 maps to UgResRights; the branch depends on which tab is current at click
            ' time.
            If tabInterfaceRights.Tabs(0).Selected = True Then
                With UgResRights
                    If chkNew.Checked = True Then
                        Dim i As Integer
                        For i = 0 To .Rows.Count - 1
                            ' Example: with 4 rows, ticking sets Cells(2) to 1 in rows 0 to 3; an
                            ' empty grid skips the loop body.
                            .Rows(i).Cells(2).Value = 1
                        Next
                    Else
                        Dim i As Integer
                        For i = 0 To .Rows.Count - 1
                            .Rows(i).Cells(2).Value = 0
                        Next
                    End If
                    tabInterfaceRights.Tabs(0).Selected = True
                End With
            End If

            ' The third tab uses UgAcc with the same column layout; the second tab has no branch,
            ' so clicks there change no grid.
            If tabInterfaceRights.Tabs(2).Selected = True Then
                With UgAcc
                    If chkNew.Checked = True Then
                        Dim i As Integer
                        For i = 0 To .Rows.Count - 1
                            .Rows(i).Cells(2).Value = 1
                        Next
                    Else
                        Dim i As Integer
                        For i = 0 To .Rows.Count - 1
                            .Rows(i).Cells(2).Value = 0
                        Next
                    End If
                    tabInterfaceRights.Tabs(2).Selected = True
                End With
            End If

        Catch ex As Exception
            ' Any failure is logged and shown, and the whole user form is then closed; every Try
            ' in this file ends this way.
            objLog.WriteEventLog(intCompanyid, intUserid, 0, objfrmUsers.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as chkNew_Click, for Edit in column 3 of the selected tab's grid.
    ''' </summary>
    Private Sub chkEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEdit.Click
        Try

            If tabInterfaceRights.Tabs(0).Selected = True Then
                With UgResRights
                    If chkEdit.Checked = True Then
                        Dim i As Integer
                        For i = 0 To .Rows.Count - 1
                            .Rows(i).Cells(3).Value = 1
                        Next
                    Else
                        Dim i As Integer
                        For i = 0 To .Rows.Count - 1
                            .Rows(i).Cells(3).Value = 0
                        Next
                    End If
                    tabInterfaceRights.Tabs(0).Selected = True
                End With
            End If

            If tabInterfaceRights.Tabs(2).Selected = True Then
                With UgAcc
                    If chkEdit.Checked = True Then
                        Dim i As Integer
                        For i = 0 To .Rows.Count - 1
                            .Rows(i).Cells(3).Value = 1
                        Next
                    Else
                        Dim i As Integer
                        For i = 0 To .Rows.Count - 1
                            .Rows(i).Cells(3).Value = 0
                        Next
                    End If
                    tabInterfaceRights.Tabs(2).Selected = True
                End With
            End If


        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, 0, objfrmUsers.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern for Delete, which is column 5; no checkbox here touches column 4.
    ''' </summary>
    Private Sub chkDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDelete.Click

        Try

            If tabInterfaceRights.Tabs(0).Selected = True Then
                With UgResRights
                    If chkDelete.Checked = True Then
                        Dim i As Integer
                        For i = 0 To .Rows.Count - 1
                            .Rows(i).Cells(5).Value = 1
                        Next
                    Else
                        Dim i As Integer
                        For i = 0 To .Rows.Count - 1
                            .Rows(i).Cells(5).Value = 0
                        Next
                    End If
                    tabInterfaceRights.Tabs(0).Selected = True
                End With
            End If

            If tabInterfaceRights.Tabs(2).Selected = True Then
                With UgAcc
                    If chkDelete.Checked = True Then
                        Dim i As Integer
                        For i = 0 To .Rows.Count - 1
                            .Rows(i).Cells(5).Value = 1
                        Next
                    Else
                        Dim i As Integer
                        For i = 0 To .Rows.Count - 1
                            .Rows(i).Cells(5).Value = 0
                        Next
                    End If
                    tabInterfaceRights.Tabs(2).Selected = True
                End With
            End If


        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, 0, objfrmUsers.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern for Print, column 6.
    ''' </summary>
    Private Sub chkPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPrint.Click

        Try

            If tabInterfaceRights.Tabs(0).Selected = True Then
                With UgResRights
                    If chkPrint.Checked = True Then
                        Dim i As Integer
                        For i = 0 To .Rows.Count - 1
                            .Rows(i).Cells(6).Value = 1
                        Next
                    Else
                        Dim i As Integer
                        For i = 0 To .Rows.Count - 1
                            .Rows(i).Cells(6).Value = 0
                        Next
                    End If
                    tabInterfaceRights.Tabs(0).Selected = True
                End With
            End If

            If tabInterfaceRights.Tabs(2).Selected = True Then
                With UgAcc
                    If chkPrint.Checked = True Then
                        Dim i As Integer
                        For i = 0 To .Rows.Count - 1
                            .Rows(i).Cells(6).Value = 1
                        Next
                    Else
                        Dim i As Integer
                        For i = 0 To .Rows.Count - 1
                            .Rows(i).Cells(6).Value = 0
                        Next
                    End If
                    tabInterfaceRights.Tabs(2).Selected = True
                End With
            End If

        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, 0, objfrmUsers.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' True when no row of the given grid holds 0 in the New column (2); the scan stops at the
    ''' first 0. An empty grid gives True, so its checkbox shows ticked. Example: values 1, 1, 0
    ''' return False at the third row.
    ''' </summary>
    Public Function CheckFullNewRights(ByRef ugGrid As Infragistics.Win.UltraWinGrid.UltraGrid) As Boolean

        Dim intChk As Short
        Try

            ' Assumed true until a denying row is found, which is why an empty grid yields True.
            CheckFullNewRights = True
            With ugGrid
                For intChk = 0 To .Rows.Count - 1
                    ' The cell value is compared with 0, so only a value equal to 0 denies; 1 or
                    ' any other number counts as granted.
                    If .Rows(intChk).Cells(2).Value = 0 Then
                        CheckFullNewRights = False
                        ' Exit Function skips the remaining rows; the False just assigned is the
                        ' result.
                        Exit Function
                    End If
                Next
            End With

        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, 0, objfrmUsers.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Function
    ''' <summary>
    ''' Same scan over the Edit column (3).
    ''' </summary>
    Public Function CheckFullEditRights(ByRef ugGrid As Infragistics.Win.UltraWinGrid.UltraGrid) As Boolean
        Dim intChk As Short
        Try

            CheckFullEditRights = True
            With ugGrid
                For intChk = 0 To .Rows.Count - 1
                    If .Rows(intChk).Cells(3).Value = 0 Then
                        CheckFullEditRights = False
                        Exit Function
                    End If
                Next
            End With

        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, 0, objfrmUsers.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Function
    ''' <summary>
    ''' Same scan over the Delete column (5).
    ''' </summary>
    Public Function CheckFullDeleteRights(ByRef ugGrid As Infragistics.Win.UltraWinGrid.UltraGrid) As Boolean
        Dim intChk As Short
        Try

            CheckFullDeleteRights = True
            With ugGrid
                For intChk = 0 To .Rows.Count - 1
                    If .Rows(intChk).Cells(5).Value = 0 Then
                        CheckFullDeleteRights = False
                        Exit Function
                    End If
                Next
            End With
        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, 0, objfrmUsers.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Function
    ''' <summary>
    ''' Same scan over the Print column (6).
    ''' </summary>
    Public Function CheckFullPrintRights(ByRef ugGrid As Infragistics.Win.UltraWinGrid.UltraGrid) As Boolean
        Dim intChk As Short
        Try

            CheckFullPrintRights = True
            With ugGrid
                For intChk = 0 To .Rows.Count - 1
                    If .Rows(intChk).Cells(6).Value = 0 Then
                        CheckFullPrintRights = False
                        Exit Function
                    End If
                Next
            End With

        Catch ex As Exception
            objLog.WriteEventLog(intCompanyid, intUserid, 0, objfrmUsers.Tag, "Albatross 2008", ex, Err)
            objLog.DisplayMessage(Err, strMsgCaption)
            Me.Close()
        End Try
    End Function

    ''' <summary>
    ''' When the first or third tab becomes current, ticks each checkbox only if its column is fully
    ''' granted in that tab's grid, so a later click starts from the grid's real state. Setting
    ''' Checked from code does not raise Click, so this sync never rewrites the grid. Example: Edit
    ''' values 1, 0, 1 in UgAcc leave chkEdit unchecked. On other tabs the checkboxes keep their
    ''' previous state.
    ''' </summary>
    Private Sub tabInterfaceRights_SelectedTabChanged(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinTabControl.SelectedTabChangedEventArgs) Handles tabInterfaceRights.SelectedTabChanged

        If tabInterfaceRights.Tabs(0).Selected = True Then

            ' Each checkbox is set from its own scan, so the four can differ, for example New
            ' ticked while Print is not.
            If Me.CheckFullNewRights(UgResRights) = True Then
                Me.chkNew.Checked = True
            Else
                Me.chkNew.Checked = False
            End If

            If Me.CheckFullEditRights(UgResRights) = True Then
                Me.chkEdit.Checked = True
            Else
                Me.chkEdit.Checked = False
            End If

            If Me.CheckFullDeleteRights(UgResRights) = True Then
                Me.chkDelete.Checked = True
            Else
                Me.chkDelete.Checked = False
            End If

            If Me.CheckFullPrintRights(UgResRights) = True Then
                Me.chkPrint.Checked = True
            Else
                Me.chkPrint.Checked = False
            End If
        End If

        If tabInterfaceRights.Tabs(2).Selected = True Then
            ' The third tab repeats the four scans on UgAcc; a scan that throws is handled by its
            ' own Catch.
            If Me.CheckFullNewRights(Me.UgAcc) = True Then
                Me.chkNew.Checked = True
            Else
                Me.chkNew.Checked = False
            End If

            If Me.CheckFullEditRights(Me.UgAcc) = True Then
                Me.chkEdit.Checked = True
            Else
                Me.chkEdit.Checked = False
            End If

            If Me.CheckFullDeleteRights(Me.UgAcc) = True Then
                Me.chkDelete.Checked = True
            Else
                Me.chkDelete.Checked = False
            End If

            If Me.CheckFullPrintRights(Me.UgAcc) = True Then
                Me.chkPrint.Checked = True
            Else
                Me.chkPrint.Checked = False
            End If
        End If


    End Sub
    Private Sub fraUser_ContextMenuStripChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fraUser.ContextMenuStripChanged

    End Sub

End Class
