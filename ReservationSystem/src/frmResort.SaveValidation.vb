' Validates the resort form before saving, and asks the database whether a room category, meal
' plan or room type is still in use. cmdOK_Click runs checks in a fixed order and stops at the
' first failure, showing a message and moving focus to the field or tab at fault. Only when every
' check passes does it call insertRecords and refresh the master list. validateViewOrder returns
' True to mean a problem was found, so callers treat True as "stop". checkUsage runs its stored
' procedure through the shared conn and cmd fields. Option Strict Off lets cell text and parameter
' values convert to numbers implicitly.
Option Strict Off
Option Explicit On

Imports CaldanixMessageBox

Partial Public Class frmResort
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' These controls are read by the required-field and email checks in cmdOK_Click.
    ''' </summary>
    Public WithEvents cboCurrency As System.Windows.Forms.ComboBox
    Public WithEvents txtCode As System.Windows.Forms.TextBox
    Public WithEvents txtName As System.Windows.Forms.TextBox
    Public WithEvents txtEmail As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Returns True when the stored procedure reports, through its output parameter, that the item
    ''' is referenced. strType selects which procedure runs.
    ''' </summary>
    Public Function checkUsage(ByVal lngResortId As Integer, ByVal lngID As Integer, ByVal strType As String, Optional ByVal lngID1 As Long = 0) As Boolean
        conn = objclscommRes.ConString
        ' An already open connection is closed and reopened, so the command below always starts on
        ' a freshly opened connection.
        If conn.State = ConnectionState.Open Then
            conn.Close()
            conn.Open()
        Else
            conn.Open()
        End If
        If strType = "RoomCategory" Then
            cmd = New SqlClient.SqlCommand("spCheckRoomCategoryUsed", conn)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@intRoomCategoryID", SqlDbType.Int)
            cmd.Parameters("@intRoomCategoryID").Value = lngID
        End If
        If strType = "MealPlan" Then
            cmd = New SqlClient.SqlCommand("spCheckMealPlanUsed", conn)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@intMealPlanID", SqlDbType.Int)
            cmd.Parameters("@intMealPlanID").Value = lngID
        End If
        ' Only the RoomType check sends a second key: lngID1 as the room category ID. For the
        ' other types lngID1 is not sent.
        If strType = "RoomType" Then
            cmd = New SqlClient.SqlCommand("spCheckRoomTypeUsed", conn)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@intRoomTypeID", SqlDbType.Int)
            cmd.Parameters("@intRoomTypeID").Value = lngID
            cmd.Parameters.Add("@intRoomCategoryID", SqlDbType.Int)
            cmd.Parameters("@intRoomCategoryID").Value = lngID1

        End If
        ' Company and resort IDs are added after the type-specific parameters, whichever procedure
        ' was chosen. The resort ID is taken from MasterID.
        cmd.Parameters.Add("@intCompanyID", SqlDbType.Int)
        cmd.Parameters("@intCompanyID").Value = GintCompanyID
        cmd.Parameters.Add("@intResortID", SqlDbType.Int)
        cmd.Parameters("@intResortID").Value = MasterID

        ' @chrType is always sent as a single space character.
        cmd.Parameters.Add("@chrType", SqlDbType.Char)
        cmd.Parameters("@chrType").Value = Chr(32)
        Dim pResult As New SqlClient.SqlParameter("@IntUsed", SqlDbType.SmallInt)
        pResult.Direction = ParameterDirection.Output
        cmd.Parameters.Add(pResult)
        cmd.ExecuteNonQuery()

        ' The SmallInt output is compared numerically. For example, 0 gives False and 3 gives
        ' True.
        If pResult.Value > 0 Then
            checkUsage = True
        Else
            checkUsage = False
        End If
    End Function

    ''' <summary>
    ''' Checks run top to bottom, and each failure exits before any data is written. For example, a
    ''' missing name stops the save even if the tree details are empty too.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        blnFormClosing = False
        ' Trim makes a code made only of spaces count as empty. Clearing the box removes those
        ' spaces before focus returns.
        If Trim(txtCode.Text) = vbNullString Then
            CaldanixMessageBox.CaldanixMsgBox.Show("Enter Code", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.Button_OK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Icon_Exclamation)
            txtCode.Text = ""
            txtCode.Focus()
            Exit Sub
        End If

        If Trim(txtName.Text) = vbNullString Then
            CaldanixMessageBox.CaldanixMsgBox.Show("Enter Name", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.Button_OK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Icon_Exclamation)
            txtName.Text = ""
            txtName.Focus()
            Exit Sub
        End If
        If Trim(cboCurrency.Text) = "" Then
            CaldanixMessageBox.CaldanixMsgBox.Show("Select Currency", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.Button_OK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Icon_Exclamation)
            cboCurrency.Text = ""
            cboCurrency.Focus()
            Exit Sub
        End If
        'Code Added on 20/07/2006 for valid  E-mail id.
        If txtEmail.Text <> "" Then
            If EmailAddressCheck(txtEmail.Text) = False Then
                CaldanixMessageBox.CaldanixMsgBox.Show("Enter a valid E-mail Id", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.Button_OK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Icon_Exclamation)
                txtEmail.Focus()
                Exit Sub
            End If
        End If
        '-------------------ends here
        If TreDetails.Nodes(0).Nodes.Count = 0 Then
            CaldanixMessageBox.CaldanixMsgBox.Show("Enter Room Details", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.Button_OK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Icon_Exclamation)
            ugMasterTab.Tabs(1).Selected = True
            blnCloseFlag = False
            Exit Sub
        End If

        If TreDetails.Nodes(1).Nodes.Count = 0 Then
            CaldanixMessageBox.CaldanixMsgBox.Show("Enter Meal Plan", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.Button_OK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Icon_Exclamation)
            ugMasterTab.Tabs(1).Selected = True

            Exit Sub
        End If

        If TreDetails.Nodes(2).Nodes.Count = 0 Then
            CaldanixMessageBox.CaldanixMsgBox.Show("Enter Transfer Type", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.Button_OK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Icon_Exclamation)
            ugMasterTab.Tabs(1).Selected = True
            Exit Sub
        End If
        ' True from validateViewOrder means it has already shown its own message, so the save just
        ' stops.
        If validateViewOrder() = True Then
            Exit Sub
        End If
        intRowCnt = UltraGridResortUse.Rows.Count

        ' Only the last row of the resort-use grid is checked. With 3 rows, row index 2 must have
        ' a rate in cell 3 whenever cell 1 has text.
        If intRowCnt > 0 AndAlso UltraGridResortUse.Rows(intRowCnt - 1).Cells(1).Text <> vbNullString Then
            If UltraGridResortUse.Rows(intRowCnt - 1).Cells(3).Text = vbNullString Then
                CaldanixMessageBox.CaldanixMsgBox.Show("Enter rate for " + UltraGridResortUse.Rows(intRowCnt - 1).Cells(1).Value, GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.Button_OK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Icon_Exclamation)
                Exit Sub
            End If
        End If
        If Trim(txtContactPerson.Text) = vbNullString Then
            CaldanixMessageBox.CaldanixMsgBox.Show("Enter the Contact Person name for this  Resort ", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.Button_OK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Icon_Exclamation)
            ugMasterTab.Tabs(3).Selected = True
            txtContactPerson.Enabled = True
            txtContactPerson.Focus()
            blnCloseFlag = False

            Exit Sub
        End If
        ' The delete flag is set just before insertRecords runs, and the master form's grid is
        ' refreshed afterwards so it shows the saved resort.
        intdeleteFlag = 1
        insertRecords()
        objfrmMasterReort.GridFill()
    End Sub
    ''' <summary>
    ''' Returns True on the first missing view order, the first duplicate, or any exception. It
    ''' returns False only when every row has a unique numeric order.
    ''' </summary>
    Public Function validateViewOrder() As Boolean
        Try
            Dim intViewOrder As Integer
            Dim intOldViewOrder As Integer
            Dim intSelectFlag As Integer
            intRowCnt = UltraGridViewOrder.Rows.Count
            For i = 0 To intRowCnt - 1
                ' A null cell is caught before the Integer conversion. The cell is activated and
                ' F2 is sent so the user starts editing it right away.
                If IsDBNull(UltraGridViewOrder.Rows(i).Cells(3).Value) Then

                    CaldanixMessageBox.CaldanixMsgBox.Show("Enter view order for :" + UltraGridViewOrder.Rows(i).Cells(2).Value, GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.Button_OK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Icon_Exclamation)
                    UltraGridViewOrder.Focus()
                    UltraGridViewOrder.Rows(i).Cells(3).Activated = True
                    SendKeys.Send("{F2}")
                    Return True
                End If
                ' Under Option Strict Off this converts text to Integer. Empty or non-numeric text
                ' throws, and the Catch below then returns True.
                intViewOrder = UltraGridViewOrder.Rows(i).Cells(3).Text
                ' Each row is compared with every other row. For example, orders 1, 2, 2 fail when
                ' i is 1 and j is 2, and rows with empty text are skipped as comparison targets.
                For j = 0 To intRowCnt - 1
                    If UltraGridViewOrder.Rows(j).Cells(3).Text <> vbNullString Then
                        intOldViewOrder = UltraGridViewOrder.Rows(j).Cells(3).Text
                        If i <> j Then
                            If intViewOrder = intOldViewOrder Then
                                CaldanixMessageBox.CaldanixMsgBox.Show("Duplicate view order exists", GStrMsgBoxCaption, CaldanixMessageBox.CaldanixMsgBox.CYButtons.Button_OK, CaldanixMessageBox.CaldanixMsgBox.CYIcon.Icon_Exclamation)
                                validateViewOrder = True
                                blnCloseFlag = False
                                intSelectFlag = 0
                                ' Whether the third tab was already showing is recorded before it
                                ' is selected. F2 is sent only in that case.
                                If ugMasterTab.Tabs(2).Selected Then
                                    intSelectFlag = 1
                                End If
                                ugMasterTab.Tabs(2).Selected = True
                                If intSelectFlag = 1 Then
                                    SendKeys.Send("{F2}")
                                End If
                                Exit Function
                            End If
                        End If
                    End If
                Next
            Next
        Catch ex As Exception
            ' Any error is shown to the user and also blocks the save, because it returns True.
            MsgBox(ex.Message)
            validateViewOrder = True
        End Try
    End Function
    ''' <summary>
    ''' Empties both the view-order and resort-use grids.
    ''' </summary>
    Private Sub clearViewOrderGrid()

        intRowCnt = UltraGridViewOrder.Rows.Count
        If intRowCnt > 0 Then
            ' Rows are deleted from last to first, so the indices still to be visited stay valid
            ' while the collection shrinks.
            For i = UltraGridViewOrder.Rows.Count - 1 To 0 Step -1
                UltraGridViewOrder.Rows(i).Delete(False)
            Next i
        End If
        intRowCnt = UltraGridResortUse.Rows.Count
        If intRowCnt > 0 Then
            For i = UltraGridResortUse.Rows.Count - 1 To 0 Step -1
                UltraGridResortUse.Rows(i).Delete(False)
            Next i
        End If

    End Sub

End Class
