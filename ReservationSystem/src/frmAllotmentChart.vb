''' <summary>
''' Any close resets the resort grid layout and clears objfrmRoomStatus's resort selection and
''' category list; the close button also empties both grids and logs the close first.
''' </summary>
Public Class frmAllotmentChart

    Private Sub frmAllotmentChart_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ugResortStatus.DisplayLayout.Bands(0).Reset()
        objfrmRoomStatus.cboResort.SelectedIndex = -1
        objfrmRoomStatus.lstRoomcategory.Items.Clear()
    End Sub

    Private Sub frmAllotmentChart_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Dim i As Integer
        ' Deleting from the last row down keeps the indexes still to visit valid.
        For i = ugResortStatus.Rows.Count - 1 To 0 Step -1
            ugResortStatus.Rows(i).Delete(False)
        Next i
        For i = ugTourOperator.Rows.Count - 1 To 0 Step -1
            ugTourOperator.Rows(i).Delete(False)
        Next i
        ugTourOperator.DisplayLayout.Bands(0).Reset()
        ugResortStatus.DisplayLayout.Bands(0).Reset()
        objclsUserActivity.LogActivity(GintCompanyID, GintUserID, intInterfaceid, CommonModule.ClsCommonDB.Activity.Close, Me, "None", "None")
        ' This raises FormClosing, so its resets run after the log entry.
        Me.Close()
    End Sub
End Class
