' Builds the reservation item grid ugItemDetails and fills its drop-down value lists from SQL
' queries. Every query is filtered by the current company (GintCompanyID) and the resort chosen in
' objfrmReservationDetails1.cmbResortName. FormatGrid calls MutliRoom first so that
' CategoryMuliple is filled before it is attached to "Room Category". It then adds the other
' columns, binds a one-row DataTable and hides column 12 unless OptG is checked. The form-level
' lists strCategoryML and strCategoryVL are shared: FormatGrid or the load methods attach them to
' grid columns, so those columns must already exist when MealPlanLoad or RoomTypeLoad runs. Each
' reader loop reads the current row before calling Read, so it relies on fnReturnRecordset
' returning a reader already on its first row.
Imports CrystalDecisions.CrystalReports.Engine
Imports Infragistics.Win.UltraWinGrid
Partial Friend Class FfrmResEntry
    Inherits System.Windows.Forms.Form
#Region "Room Type Combo Loadd"
    ''' <summary>
    ''' Maps a room category code to a new value list of that category's room types at the selected
    ''' resort. The list's data values are RoomTypeID and its display texts are RoomTypeCode. If the
    ''' code matches no category, the list comes back empty but still styled.
    ''' </summary>
    Private Function RoomType(ByVal id As String) As Infragistics.Win.ValueList
        Try
            Dim drRoomtype As SqlClient.SqlDataReader
            Dim StrSql As String
            Dim CategoryVL As Infragistics.Win.ValueList = New Infragistics.Win.ValueList
            Dim RoomCategoryID As Integer
            ' Apostrophes in the code are doubled so the text stays one SQL literal; for example
            ' O'K becomes 'O''K'. Company and resort values are concatenated as they are.
            StrSql = "" & _
            "" & _
            "SELECT      rc.RoomCategoryID " & _
            "FROM         RoomCategory rc, resortroomcategory rrc  " & _
            "WHERE  rc.companyid = rrc.companyid and rc.roomcategoryid = rrc.roomcategoryid  and  " & _
            "(rc.CompanyID =" & GintCompanyID & " ) AND (rrc.ResortID = " & objfrmReservationDetails1.cmbResortName.SelectedValue & " ) and  RoomCategoryCode= '" & Replace(id, "'", "''") & "' "
            drRoomtype = objclscommRes.fnReturnRecordset(StrSql)
            If drRoomtype.HasRows Then
                ' Only the first matching row is used; any further categories sharing the same
                ' code are ignored.
                RoomCategoryID = drRoomtype.GetValue(0)
                drRoomtype.Close()
                ' Room types are reached through ResortRoomType rows whose rrcid is the
                ' resort-category link for this resort, company and category. DISTINCT removes
                ' repeats from the three-table join, and ordering by Dorder fixes the drop-down
                ' order.
                StrSql = "" & _
                  "SELECT distinct  rt.RoomTypeID, rt.RoomTypeCode, rt.dorder, rt.Companyid, rrc.RoomCategoryId " & _
                  "FROM   RoomType rt,   dbo.ResortRoomType rrt, resortroomcategory rrc  " & _
                  "WHERE  rrt.companyid =   rrc.companyid and rrt.rrcid = rrc.rrcid and rt.companyid = rrt.companyid and rt.roomtypeid = rrt.roomtypeid and (rt.Companyid = " & GintCompanyID & ") AND (rrc.RoomCategoryId = " & Val(RoomCategoryID) & " )  and rrt.resortid = " & objfrmReservationDetails1.cmbResortName.SelectedValue & " and (rrt.Companyid = " & GintCompanyID & " )   and " & _
                  "(rrt.rrcid= (select rrcid from resortroomcategory where Resortid=" & objfrmReservationDetails1.cmbResortName.SelectedValue & "  and Companyid=" & GintCompanyID & " and RoomCategoryid=" & Val(RoomCategoryID) & " )) " & _
                  "  order by rt.Dorder  "
                drRoomtype = objclscommRes.fnReturnRecordset(StrSql)
                Try
                    CategoryVL.ValueListItems.Clear()
                Catch ex As Exception
                    FiesMessageBox.FiesMsgBox.Show(ex.Message, gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.Ok, FiesMessageBox.FiesMsgBox.CYIcon.Error)
                End Try
                If drRoomtype.HasRows Then
                    Do
                        ' Val turns RoomTypeID into a number for the data value, so grid cells
                        ' store the id while the code is shown.
                        CategoryVL.ValueListItems.Add(Val(drRoomtype.GetValue(0)), drRoomtype.GetValue(1))
                    Loop While drRoomtype.Read
                End If
            End If
            ' This one Close covers both paths. When the category is not found it closes the first
            ' reader; otherwise it closes the room-type reader that replaced it.
            drRoomtype.Close()
            CategoryVL.Appearance.ForeColor = Color.Green
            CategoryVL.Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
            CategoryVL.Appearance.BackColor = Color.FloralWhite
            Return CategoryVL
        Catch ex As Exception
            ' On any error the message is shown and the function falls off its end. A VB Function
            ' then returns Nothing, so callers get no list.
            FiesMessageBox.FiesMsgBox.Show(ex.Message, gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.Ok, FiesMessageBox.FiesMsgBox.CYIcon.Error)
        End Try
    End Function
    ''' <summary>
    ''' Styles strCategoryVL after LoadRoom and puts it on "Room Type", replacing the empty
    ''' CategoryTL that FormatGrid attached. FormatGrid must have run first, or the column lookup by
    ''' name throws and the error box is shown.
    ''' </summary>
    Public Sub RoomTypeLoad()
        Try
            LoadRoom()
            strCategoryVL.Appearance.ForeColor = Color.Green
            strCategoryVL.Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
            strCategoryVL.Appearance.BackColor = Color.FloralWhite
            ugItemDetails.DisplayLayout.Bands(0).Columns("Room Type").ValueList = strCategoryVL
            ' Going by FormatGrid's add order (SlNo 0, Room Category 1, Room Type 2), index 1 is
            ' "Room Category", which becomes read-only here.
            ugItemDetails.DisplayLayout.Bands(0).Columns(1).CellActivation = Activation.NoEdit
        Catch ex As Exception
            FiesMessageBox.FiesMsgBox.Show(ex.Message, gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.Ok, FiesMessageBox.FiesMsgBox.CYIcon.Error)
        End Try
    End Sub
#End Region
#Region "MealPlan Combo Loadd"
    ''' <summary>
    ''' Refills the shared strCategoryML with the meal plans linked to the selected resort, in
    ''' Dorder order, and attaches it to the grid.
    ''' </summary>
    Private Sub MealPlanLoad()
        Dim StrSql As String
        Dim drMealPlan As SqlClient.SqlDataReader
        Try
            StrSql = "SELECT     mp.MealID, MealCode " & _
                     "FROM  MealPlans mp, resortmealplans rmp where   mp.companyid =rmp.companyid and mp.mealid = rmp.mealid  and     (mp.CompanyId = " & GintCompanyID & ") AND (rmp.resortid = " & Val(objfrmReservationDetails1.cmbResortName.SelectedValue) & " ) order by mp.Dorder"
            drMealPlan = objclscommRes.fnReturnRecordset(StrSql)
            ' Clearing first keeps repeated calls from piling up duplicate entries, because the
            ' same list object is reused.
            strCategoryML.ValueListItems.Clear()
            If drMealPlan.HasRows Then
                Do
                    strCategoryML.ValueListItems.Add(Val(drMealPlan.GetValue(0)), drMealPlan.GetValue(1))
                Loop While drMealPlan.Read
            End If
            strCategoryML.Appearance.ForeColor = Color.Green
            strCategoryML.Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
            strCategoryML.Appearance.BackColor = Color.FloralWhite
            ' Index 3 is "Meal Plan" in FormatGrid's add order, the column that already points at
            ' strCategoryML.
            ugItemDetails.DisplayLayout.Bands(0).Columns(3).ValueList = strCategoryML
        Catch ex As Exception
            FiesMessageBox.FiesMsgBox.Show(ex.Message, gstrMsgBoxCaption, FiesMessageBox.FiesMsgBox.CYButtons.Ok, FiesMessageBox.FiesMsgBox.CYIcon.Error)
        Finally
            ' The reader is Nothing when the query itself threw, so the check avoids a second
            ' exception inside Finally.
            If drMealPlan IsNot Nothing Then drMealPlan.Close()
        End Try
    End Sub
#End Region
#Region "MultiFilter Room"
    ''' <summary>
    ''' Loads only the active room categories linked to the selected resort into CategoryMuliple,
    ''' ordered by the resort link's Dorder. Errors are caught with an empty handler, so a failed
    ''' query leaves the list cleared or partly filled and shows no message.
    ''' </summary>
    Private Sub MutliRoom()
        Dim StrSql As String
        Dim drMultiRoom As SqlClient.SqlDataReader
        Try

            ' The closing bracket of the ResortID condition comes after "And Active=1", so both
            ' tests sit inside the same parentheses.
            StrSql = "" & _
                        "SELECT rc.RoomCategoryID,RoomCategoryCode " & _
                        "FROM RoomCategory rc, resortroomcategory rrc  " & _
                        "WHERE  rc.companyid = rrc.companyid and rc.roomcategoryid = rrc.roomcategoryid  and  " & _
                        "(rc.CompanyID =" & GintCompanyID & " ) AND (rrc.ResortID = " & objfrmReservationDetails1.cmbResortName.SelectedValue & " " & _
                        "And Active=1)order by rrc.Dorder "
            drMultiRoom = objclscommRes.fnReturnRecordset(StrSql)
            CategoryMuliple.ValueListItems.Clear()
            If drMultiRoom.HasRows Then
                Do
                    ' The data value is the numeric RoomCategoryID and the display text is
                    ' RoomCategoryCode.
                    CategoryMuliple.ValueListItems.Add(Val(drMultiRoom.GetValue(0)), drMultiRoom.GetValue(1))
                Loop While drMultiRoom.Read
            End If
            CategoryMuliple.Appearance.ForeColor = Color.Green
            CategoryMuliple.Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
            CategoryMuliple.Appearance.BackColor = Color.FloralWhite
        Catch ex As Exception

        Finally
            If drMultiRoom IsNot Nothing Then drMultiRoom.Close()
        End Try
    End Sub
#End Region
#Region "Item Deatils FormatGrid"
    ''' <summary>
    ''' Adds the fourteen item columns to band 0 in a fixed order that other methods reach by index.
    ''' It then binds a one-row table so the grid opens with a single blank entry line.
    ''' </summary>
    Public Sub FormatGrid(ByVal gridItemsDetails As Infragistics.Win.UltraWinGrid.UltraGrid)
        ' Starts empty, so "Room Type" offers no choices until RoomTypeLoad assigns strCategoryVL
        ' to that column.
        Dim CategoryTL As Infragistics.Win.ValueList = New Infragistics.Win.ValueList
        Dim dsData As DataTable
        Dim dsRow As DataRow
        ' Must run before "Room Category" is added, so that CategoryMuliple already holds this
        ' resort's categories when it is attached.
        MutliRoom()
        ' The table has no columns; it only supplies the row that appears as the grid's first line
        ' once it is bound below.
        dsData = New System.Data.DataTable
        dsRow = dsData.NewRow


        'Adding and formating the No. Column in Grid
        ugItemDetails.DisplayLayout.Bands(0).Columns.Add("SlNo")
        ' Index 0 in the column order; it stays in the grid but is never shown or edited.
        ugItemDetails.DisplayLayout.Bands(0).Columns("SlNo").Hidden = True 'Hiding the Serial Number
        ugItemDetails.DisplayLayout.Bands(0).Columns("SlNo").DataType = System.Type.GetType("System.String")
        ugItemDetails.DisplayLayout.Bands(0).Columns("SlNo").Style = ColumnStyle.Default
        ugItemDetails.DisplayLayout.Bands(0).Columns("SlNo").Width = 50
        ugItemDetails.DisplayLayout.Bands(0).Columns("SlNo").CellActivation = Activation.NoEdit

        ugItemDetails.DisplayLayout.Bands(0).Columns.Add("Room Category")
        ugItemDetails.DisplayLayout.Bands(0).Columns("Room Category").DataType = System.Type.GetType("System.String")
        ' Uses the list MutliRoom just filled, so cells keep category ids while showing codes.
        ugItemDetails.DisplayLayout.Bands(0).Columns("Room Category").ValueList = CategoryMuliple
        ugItemDetails.DisplayLayout.Bands(0).Columns("Room Category").Width = 260
        ugItemDetails.DisplayLayout.Bands(0).Columns("Room Category").Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
        ugItemDetails.DisplayLayout.Bands(0).Columns("Room Category").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center

        ugItemDetails.DisplayLayout.Bands(0).Columns.Add("Room Type")
        ugItemDetails.DisplayLayout.Bands(0).Columns("Room Type").DataType = System.Type.GetType("System.String")
        ugItemDetails.DisplayLayout.Bands(0).Columns("Room Type").Style = ColumnStyle.DropDownList
        ' The DropDownList style limits entry to items in the attached list, which is empty at
        ' this point.
        ugItemDetails.DisplayLayout.Bands(0).Columns("Room Type").ValueList = CategoryTL
        ugItemDetails.DisplayLayout.Bands(0).Columns("Room Type").Width = 240
        ugItemDetails.DisplayLayout.Bands(0).Columns("Room Type").Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
        ugItemDetails.DisplayLayout.Bands(0).Columns("Room Type").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center


        ugItemDetails.DisplayLayout.Bands(0).Columns.Add("Meal Plan")
        ugItemDetails.DisplayLayout.Bands(0).Columns("Meal Plan").DataType = System.Type.GetType("System.String")
        ' Attaches the shared meal-plan list; MealPlanLoad later refills that same object and
        ' reattaches it by index 3.
        ugItemDetails.DisplayLayout.Bands(0).Columns("Meal Plan").ValueList = strCategoryML
        ugItemDetails.DisplayLayout.Bands(0).Columns("Meal Plan").Width = 210
        ugItemDetails.DisplayLayout.Bands(0).Columns("Meal Plan").Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
        ugItemDetails.DisplayLayout.Bands(0).Columns("Meal Plan").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center

        ugItemDetails.DisplayLayout.Bands(0).Columns.Add("Rooms")
        ugItemDetails.DisplayLayout.Bands(0).Columns("Rooms").DataType = System.Type.GetType("System.String")
        ugItemDetails.DisplayLayout.Bands(0).Columns("Rooms").Style = ColumnStyle.Edit
        ugItemDetails.DisplayLayout.Bands(0).Columns("Rooms").Width = 130
        ' Room counts are kept as strings and limited to 10 characters.
        ugItemDetails.DisplayLayout.Bands(0).Columns("Rooms").MaxLength = 10
        ugItemDetails.DisplayLayout.Bands(0).Columns("Rooms").Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
        ugItemDetails.DisplayLayout.Bands(0).Columns("Rooms").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        ugItemDetails.DisplayLayout.Bands(0).Columns("Rooms").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center

        ugItemDetails.DisplayLayout.Bands(0).Columns.Add("Total Pax")
        ugItemDetails.DisplayLayout.Bands(0).Columns("Total Pax").DataType = System.Type.GetType("System.String")
        ugItemDetails.DisplayLayout.Bands(0).Columns("Total Pax").Style = ColumnStyle.Edit
        ugItemDetails.DisplayLayout.Bands(0).Columns("Total Pax").MaxLength = 10
        ugItemDetails.DisplayLayout.Bands(0).Columns("Total Pax").Width = 180
        ugItemDetails.DisplayLayout.Bands(0).Columns("Total Pax").Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
        ugItemDetails.DisplayLayout.Bands(0).Columns("Total Pax").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        ' This is the later of the two MaxLength assignments for Total Pax, so entries are limited
        ' to 7 characters, not 10.
        ugItemDetails.DisplayLayout.Bands(0).Columns("Total Pax").MaxLength = 7

        ugItemDetails.DisplayLayout.Bands(0).Columns.Add("Adult")
        ugItemDetails.DisplayLayout.Bands(0).Columns("Adult").DataType = System.Type.GetType("System.String")
        ' Raw data mode with IncludeBoth clip mode only matter if a mask is applied to the column;
        ' none is set here.
        ugItemDetails.DisplayLayout.Bands(0).Columns("Adult").MaskDataMode = Infragistics.Win.UltraWinMaskedEdit.MaskMode.Raw
        ugItemDetails.DisplayLayout.Bands(0).Columns("Adult").MaskClipMode = Infragistics.Win.UltraWinMaskedEdit.MaskMode.IncludeBoth
        ugItemDetails.DisplayLayout.Bands(0).Columns("Adult").MaxLength = 7
        ugItemDetails.DisplayLayout.Bands(0).Columns("Adult").Width = 100
        ugItemDetails.DisplayLayout.Bands(0).Columns("Adult").Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
        ugItemDetails.DisplayLayout.Bands(0).Columns("Adult").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center

        ugItemDetails.DisplayLayout.Bands(0).Columns.Add("Child")
        ugItemDetails.DisplayLayout.Bands(0).Columns("Child").DataType = System.Type.GetType("System.String")
        ugItemDetails.DisplayLayout.Bands(0).Columns("Child").Style = ColumnStyle.Edit
        ugItemDetails.DisplayLayout.Bands(0).Columns("Child").Width = 100
        ugItemDetails.DisplayLayout.Bands(0).Columns("Child").Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
        ugItemDetails.DisplayLayout.Bands(0).Columns("Child").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        ugItemDetails.DisplayLayout.Bands(0).Columns("Child").MaxLength = 7

        ugItemDetails.DisplayLayout.Bands(0).Columns.Add("Infant")
        ugItemDetails.DisplayLayout.Bands(0).Columns("Infant").DataType = System.Type.GetType("System.String")
        ugItemDetails.DisplayLayout.Bands(0).Columns("Infant").Style = ColumnStyle.Edit
        ugItemDetails.DisplayLayout.Bands(0).Columns("Infant").Width = 150
        ugItemDetails.DisplayLayout.Bands(0).Columns("Infant").Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
        ugItemDetails.DisplayLayout.Bands(0).Columns("Infant").Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
        ugItemDetails.DisplayLayout.Bands(0).Columns("Infant").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        ugItemDetails.DisplayLayout.Bands(0).Columns("Infant").MaxLength = 7


        ugItemDetails.DisplayLayout.Bands(0).Columns.Add("Arr Date")
        ' Arrival and departure are the only DateTime columns; every other value column is typed
        ' as String.
        ugItemDetails.DisplayLayout.Bands(0).Columns("Arr Date").DataType = System.Type.GetType("System.DateTime")
        ugItemDetails.DisplayLayout.Bands(0).Columns("Arr Date").Style = ColumnStyle.DropDownList
        ugItemDetails.DisplayLayout.Bands(0).Columns("Arr Date").Width = 250
        ugItemDetails.DisplayLayout.Bands(0).Columns("Arr Date").Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
        ugItemDetails.DisplayLayout.Bands(0).Columns("Arr Date").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center

        ugItemDetails.DisplayLayout.Bands(0).Columns.Add("Dep Date")
        ugItemDetails.DisplayLayout.Bands(0).Columns("Dep Date").DataType = System.Type.GetType("System.DateTime")
        ugItemDetails.DisplayLayout.Bands(0).Columns("Dep Date").Style = ColumnStyle.Default
        ugItemDetails.DisplayLayout.Bands(0).Columns("Dep Date").Width = 250
        ugItemDetails.DisplayLayout.Bands(0).Columns("Dep Date").Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
        ugItemDetails.DisplayLayout.Bands(0).Columns("Dep Date").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center

        ugItemDetails.DisplayLayout.Bands(0).Columns.Add("Free Nights")
        ugItemDetails.DisplayLayout.Bands(0).Columns("Free Nights").DataType = System.Type.GetType("System.String")
        ugItemDetails.DisplayLayout.Bands(0).Columns("Free Nights").Style = ColumnStyle.Edit
        ugItemDetails.DisplayLayout.Bands(0).Columns("Free Nights").Width = 155
        ugItemDetails.DisplayLayout.Bands(0).Columns("Free Nights").Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
        ugItemDetails.DisplayLayout.Bands(0).Columns("Free Nights").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center

        ugItemDetails.DisplayLayout.Bands(0).Columns.Add("TL")
        ugItemDetails.DisplayLayout.Bands(0).Columns("TL").DataType = System.Type.GetType("System.String")
        ugItemDetails.DisplayLayout.Bands(0).Columns("TL").Style = ColumnStyle.Edit
        ugItemDetails.DisplayLayout.Bands(0).Columns("TL").Width = 155
        ugItemDetails.DisplayLayout.Bands(0).Columns("TL").Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
        ugItemDetails.DisplayLayout.Bands(0).Columns("TL").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        ugItemDetails.DisplayLayout.Bands(0).Columns("TL").SortIndicator = SortIndicator.None
        ' This assignment follows SortIndicator.None, so TL ends with sorting disabled.
        ugItemDetails.DisplayLayout.Bands(0).Columns("TL").SortIndicator = SortIndicator.Disabled
        ugItemDetails.DisplayLayout.Bands(0).Columns("TL").MaxLength = 7

        ugItemDetails.DisplayLayout.Bands(0).Columns.Add("Same Pax")
        ' No DataType is given for this check box column, unlike the other added columns.
        ugItemDetails.DisplayLayout.Bands(0).Columns("Same Pax").Style = ColumnStyle.CheckBox
        ugItemDetails.DisplayLayout.Bands(0).Columns("Same Pax").Width = 155
        ugItemDetails.DisplayLayout.Bands(0).Columns("Same Pax").Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
        ugItemDetails.DisplayLayout.Bands(0).Columns("Same Pax").CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center

        ' The blank row is added only after all columns are set up, then the table is bound so the
        ' grid shows that one row.
        dsData.Rows.Add(dsRow)
        ugItemDetails.DataSource = dsData
        If objfrmReservationDetails1.OptG.Checked = False Then
            ' Counting from SlNo at 0, index 12 is "TL", which stays hidden unless the OptG option
            ' on the details form is checked.
            ugItemDetails.DisplayLayout.Bands(0).Columns(12).Hidden = True
        End If
    End Sub
#End Region
    Private Sub mfgResEntry_Enter(ByVal eventSender As Object, ByVal eventArgs As EventArgs)
        ' Entering the grid sets the shared EditFlag to 1, marking the reservation as being
        ' edited.
        EditFlag = 1
    End Sub
End Class
