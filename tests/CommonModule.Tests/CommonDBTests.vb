Imports System.Data.SqlClient
Imports CommonModule
Imports Xunit

''' <summary>
''' ClsCommonDB against the SQL Server stand-in (database reservation), as the parts use it. Every row the tests
''' write belongs to company 9301, which no seed row uses; each test clears that company before and after.
''' </summary>
Public Class CommonDBTests
    Implements IDisposable

    ''' <summary>
    ''' Every row these tests write, and every delete they run, is scoped to company 9301, so
    ''' cleanup removes only what the tests made.
    ''' </summary>
    Private Const Company As Integer = 9301
    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test gets its own ClsCommonDB and its own
    ''' connection settings.
    ''' </summary>
    Private ReadOnly db As New ClsCommonDB

    Public Sub New()
        ' The connection settings must be in place before any fn* call; Clear runs straight after
        ' so rows left by an interrupted run do not skew counts or collide with the inserts.
        db.initializeConnection(Server, "reservation", "sa", "sa")
        Clear()
    End Sub

    ''' <summary>127.0.0.1, or 127.0.0.1,TDS_PORT when another port is set.</summary>
    Private Shared ReadOnly Property Server As String
        Get
            Dim port As String = Environment.GetEnvironmentVariable("TDS_PORT")
            If String.IsNullOrEmpty(port) OrElse port = "1433" Then Return "127.0.0.1"
            Return "127.0.0.1," & port
        End Get
    End Property

    Private Sub Clear()
        ' These three tables are the ones the tests here write to; the criterion is joined from
        ' the constant company id.
        For Each table As String In {"market", "ratesheetaccodetail", "ratesheetheader"}
            db.fnDeleteSelectedRecord(table, "CompanyID = " & Company)
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Clearing again after the test leaves no rows of company 9301 behind; ConString is then
        ' closed, since several tests open it themselves.
        Clear()
        db.ConString.Close()
    End Sub

    Private Sub AddMarket(ByVal id As Integer, ByVal code As String, ByVal name As String)
        ' Values are joined into the SQL text, and the codes and names passed here contain no
        ' quotes.
        db.fnInsertRecord("insert into Market (CompanyID, MarketID, MarketCode, MarketName) values (" & Company & "," & id & ",'" & code & "','" & name & "')")
    End Sub

    <Fact>
    Public Sub Inserted_row_reads_back_through_field_and_table()
        ' Two rows, so the row count and the descending order can both be checked.
        AddMarket(1, "EU", "Europe")
        AddMarket(2, "AS", "Asia")

        Assert.Equal("Europe", db.fnReturnField("select MarketName from [dbo].[Market] where CompanyID = " & Company & " and MarketID = 1"))
        ' A query that matches no row reads back as an empty string, not Nothing.
        Assert.Equal("", db.fnReturnField("select MarketName from Market where CompanyID = " & Company & " and MarketID = 3"))

        Dim dt As DataTable = db.fnReturnDataTable("select MarketID, MarketCode, MarketName from Market where CompanyID = " & Company & " order by MarketID desc")
        Assert.Equal(2, dt.Rows.Count)
        ' fnReturnDataTable keeps the database's integer column type, so Rows(0)("MarketID")
        ' compares equal to the Integer 2.
        Assert.Equal(GetType(Integer), dt.Columns("MarketID").DataType)
        Assert.Equal(2, dt.Rows(0)("MarketID"))
        Assert.Equal("AS", dt.Rows(0)("MarketCode"))
        Assert.Equal("Europe", dt.Rows(1)("MarketName"))
    End Sub

    <Fact>
    Public Sub Update_and_delete_change_only_the_rows_their_criteria_name()
        AddMarket(1, "EU", "Europe")
        AddMarket(2, "AS", "Asia")

        ' Only MarketID 1 is named, and the next two reads show row 2 still reads "Asia".
        db.fnUpdateSelectedRecord("update Market set MarketName = 'Western Europe' where CompanyID = " & Company & " and MarketID = 1")
        Assert.Equal("Western Europe", db.fnReturnField("select MarketName from Market where CompanyID = " & Company & " and MarketID = 1"))
        Assert.Equal("Asia", db.fnReturnField("select MarketName from Market where CompanyID = " & Company & " and MarketID = 2"))

        ' The delete helper takes the table and the criterion separately and builds the statement
        ' itself.
        db.fnDeleteSelectedRecord("Market", "CompanyID = " & Company & " and MarketID = 1")
        Dim dt As DataTable = db.fnReturnDataTable("select MarketID from Market where CompanyID = " & Company)
        Assert.Equal(1, dt.Rows.Count)
        Assert.Equal(2, dt.Rows(0)("MarketID"))
    End Sub

    <Fact>
    Public Sub Next_max_number_is_one_for_no_rows_then_one_past_the_highest()
        ' With no rows for the company the next number is 1; after ids 7 and 3 it is 7 + 1 = 8, so
        ' it follows the highest id, not the row count or the insert order.
        Assert.Equal(1, db.fnGetNextMaxNo("Market", "MarketID", "CompanyID = " & Company))
        AddMarket(7, "EU", "Europe")
        AddMarket(3, "AS", "Asia")
        Assert.Equal(8, db.fnGetNextMaxNo("Market", "MarketID", "CompanyID = " & Company))
    End Sub

    ''' <summary>As the parts do: ConString opened, BeginTransaction, the Transaction* helpers, then Commit or Rollback.</summary>
    <Theory>
    <InlineData(True)>
    <InlineData(False)>
    Public Sub Transaction_keeps_its_writes_only_when_committed(ByVal commit As Boolean)
        AddMarket(1, "EU", "Europe")
        ' ConString is the helper's own SqlConnection; it is closed first when left open, because
        ' SqlConnection.Open throws on a connection that is already open.
        Dim con As SqlConnection = db.ConString
        If con.State = ConnectionState.Open Then con.Close()
        con.Open()
        Dim trans As SqlTransaction = con.BeginTransaction()
        ' Inside the transaction the highest MarketID is 1, so the next is 2.
        Dim id As Integer = db.TransactionfnGetNextMaxNo("Market", "MarketID", trans, con, "CompanyID = " & Company)
        Assert.Equal(2, id)
        ' No column list: the values rely on the table's column order being CompanyID, MarketID,
        ' MarketCode, MarketName.
        db.TransactionfnInsertRecord("insert into Market values (" & Company & "," & id & ",'AS','Asia')", trans, con)
        db.TransactionfnUpdateSelectedRecord("update Market set MarketName = 'Old Europe' where CompanyID = " & Company & " and MarketID = 1", trans, con)
        ' The read runs on the same transaction, so it sees the insert that is not yet committed.
        Assert.Equal("Asia", db.TransactionfnReturnField("select MarketName from Market where CompanyID = " & Company & " and MarketID = 2", trans, con))
        db.TransactionfnDeleteSelectedRecord("Market", trans, con, "CompanyID = " & Company & " and MarketID = 1")
        ' After inserting 2 and deleting 1, the highest id is 2, so the next is 3.
        Assert.Equal(3, db.TransactionfnGetNextMaxNo("Market", "MarketID", trans, con, "CompanyID = " & Company))
        If commit Then trans.Commit() Else trans.Rollback()

        ' Either way one row remains: after a commit only the Asia row 2, after a rollback the
        ' original row 1, with the name update undone too.
        Dim dt As DataTable = db.fnReturnDataTable("select MarketID, MarketName from Market where CompanyID = " & Company)
        Assert.Equal(1, dt.Rows.Count)
        If commit Then
            Assert.Equal(2, dt.Rows(0)("MarketID"))
        Else
            Assert.Equal(1, dt.Rows(0)("MarketID"))
            Assert.Equal("Europe", dt.Rows(0)("MarketName"))
        End If
    End Sub

    ''' <summary>As StopSales and Admin do: a SqlCommand on ConString with AddWithValue parameters.</summary>
    <Fact>
    Public Sub Parameterised_command_stores_and_finds_values_as_given()
        Dim con As SqlConnection = db.ConString
        If con.State = ConnectionState.Open Then con.Close()
        con.Open()
        ' Quotes, a comment marker, a semicolon and 1=1 in one value show that parameter values
        ' are stored and compared verbatim.
        Dim name As String = "O'Brien's -- ""Isles"" ; 1=1"
        Dim cmd As New SqlCommand("insert into Market (CompanyID, MarketID, MarketCode, MarketName) values (@CompanyID, @ID, @Code, @Name)", con)
        cmd.Parameters.AddWithValue("@CompanyID", Company)
        cmd.Parameters.AddWithValue("@ID", 5)
        cmd.Parameters.AddWithValue("@Code", "IE")
        cmd.Parameters.AddWithValue("@Name", name)
        Assert.Equal(1, cmd.ExecuteNonQuery())

        cmd = New SqlCommand("select MarketID from Market where CompanyID = @CompanyID and MarketName = @Name", con)
        cmd.Parameters.AddWithValue("@CompanyID", Company)
        cmd.Parameters.AddWithValue("@Name", name)
        Assert.Equal(5, cmd.ExecuteScalar())
        cmd.Parameters("@Name").Value = "O'Brien"
        ' Equality matches only the whole name, so a prefix of it finds no row and ExecuteScalar
        ' returns Nothing.
        Assert.Null(cmd.ExecuteScalar())

        ' The helper's plain-text read returns the same string that went in through parameters.
        Assert.Equal(name, db.fnReturnField("select MarketName from Market where CompanyID = " & Company & " and MarketID = 5"))
    End Sub

    ''' <summary>As ReservationSystem's frmResort.checkUsage calls spCheckMealPlanUsed: typed inputs and a smallint output.</summary>
    <Fact>
    Public Sub Stored_procedure_returns_its_output_parameter()
        Const resort As Integer = 11, meal As Integer = 4
        ' Before any rate-sheet rows exist, the usage count is 0.
        Assert.Equal(0, MealPlanUsage(meal, resort))

        db.fnInsertRecord("insert into RateSheetHeader (CompanyID, RateSheetID, ResortID) values (" & Company & ", 1, " & resort & ")")
        db.fnInsertRecord("insert into RateSheetHeader (CompanyID, RateSheetID, ResortID) values (" & Company & ", 2, 12)")
        ' Each string supplies RateSheetID, RateAccID, MealPlanID: sheet 1 (resort 11) holds meal
        ' 4 twice and meal 5 once, sheet 2 (resort 12) holds meal 4 once, which gives the expected
        ' counts 2, 1 and 1 below.
        For Each row As String In {"1, 1, " & meal, "1, 2, " & meal, "1, 3, 5", "2, 4, " & meal}
            db.fnInsertRecord("insert into RateSheetAccoDetail (CompanyID, RateSheetID, RateAccID, MealPlanID) values (" & Company & ", " & row & ")")
        Next
        Assert.Equal(2, MealPlanUsage(meal, resort))
        Assert.Equal(1, MealPlanUsage(5, resort))
        Assert.Equal(1, MealPlanUsage(meal, 12))
    End Sub

    Private Function MealPlanUsage(ByVal mealPlan As Integer, ByVal resort As Integer) As Integer
        Dim conn As SqlConnection = db.ConString
        If conn.State = ConnectionState.Open Then conn.Close()
        conn.Open()
        Dim cmd As New SqlCommand("spCheckMealPlanUsed", conn)
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Parameters.Add("@intMealPlanID", SqlDbType.Int)
        cmd.Parameters("@intMealPlanID").Value = mealPlan
        cmd.Parameters.Add("@intCompanyID", SqlDbType.Int)
        cmd.Parameters("@intCompanyID").Value = Company
        cmd.Parameters.Add("@intResortID", SqlDbType.Int)
        cmd.Parameters("@intResortID").Value = resort
        cmd.Parameters.Add("@chrType", SqlDbType.Char)
        ' @chrType receives a single space character.
        cmd.Parameters("@chrType").Value = Chr(32)
        ' The output is declared SmallInt; IsType confirms it comes back as Short before the late
        ' conversion to Integer on return.
        Dim pResult As New SqlParameter("@IntUsed", SqlDbType.SmallInt)
        pResult.Direction = ParameterDirection.Output
        cmd.Parameters.Add(pResult)
        cmd.ExecuteNonQuery()
        Assert.IsType(Of Short)(pResult.Value)
        Return pResult.Value
    End Function

End Class
