''' <summary>
''' The rows the tests work on, ids 9201 and up: one resort with a room category, room type, meal
''' plan and transfer, one market, one tour operator, and rate sheets with one period (2030 unless
''' a test names its own). The screens look meal plans, rooms and room types up by their code or
''' description, so these are named as no other test names its rows.
''' </summary>
Public Module Seed
    ''' <summary>
    ''' Resort and Market share 9201, the same id that the hard-coded meal plan, room category, room
    ''' type and transfer use. The tour operator takes 9271.
    ''' </summary>
    Public Const Resort As Integer = 9201
    Public Const Market As Integer = 9201
    Public Const TourOp As Integer = 9271

    ''' <summary>
    ''' Each reference row is deleted and then inserted, so every test can call this again and still
    ''' start from the same values.
    ''' </summary>
    Public Sub Reference()
        Ui.Exec("delete from resort where resortid=@p0 and companyid=1", Resort)
        Ui.Exec("insert into resort(companyid,resortid,name,resortcode,blockresort) values(1,@p0,'Rate Test Island','RTI',0)", Resort)
        Ui.Exec("delete from resortroomcategory where resortid=@p0 and companyid=1", Resort)
        ' The resort is linked to the 9201 room category, room type, meal plan and transfer, which
        ' the sheets' rows below refer to.
        Ui.Exec("insert into resortroomcategory(companyid,resortid,roomcategoryid,dorder,active) values(1,@p0,9201,1,1)", Resort)
        Ui.Exec("delete from resortroomtype where resortid=@p0 and companyid=1", Resort)
        Ui.Exec("insert into resortroomtype(companyid,resortid,roomtypeid) values(1,@p0,9201)", Resort)
        Ui.Exec("delete from market where marketid=@p0 and companyid=1", Market)
        Ui.Exec("insert into market(companyid,marketid,marketcode,marketname) values(1,@p0,'RTEU','Rate Test Europe')", Market)
        Ui.Exec("delete from touroperator where toid=@p0 and companyid=1", TourOp)
        Ui.Exec("insert into touroperator(companyid,toid,toname,tocode) values(1,@p0,'Rate Test Tours','RTT')", TourOp)
        Ui.Exec("delete from mealplans where mealid=9201 and companyid=1")
        Ui.Exec("insert into mealplans(companyid,mealid,mealcode,mealdescription,dorder) values(1,9201,'RTHB','Rate Test Half Board',1)")
        Ui.Exec("delete from resortmealplans where resortid=@p0 and companyid=1", Resort)
        Ui.Exec("insert into resortmealplans(companyid,mealid,resortid) values(1,9201,@p0)", Resort)
        Ui.Exec("delete from roomcategory where roomcategoryid=9201 and companyid=1")
        Ui.Exec("insert into roomcategory(companyid,roomcategoryid,roomcategorycode,roomcategorydescription) values(1,9201,'RTVIL','Rate Test Villa')")
        Ui.Exec("delete from roomtype where roomtypeid=9201 and companyid=1")
        Ui.Exec("insert into roomtype(companyid,roomtypeid,roomtypecode,roomdescription,noofadult,noofpax,dorder) values(1,9201,'RTDBL','Rate Test Double',2,2,1)")
        Ui.Exec("delete from transfertype where transfertypeid=9201 and companyid=1")
        Ui.Exec("insert into transfertype(companyid,transfertypeid,transfertypecode,transferdescription,dorder,noinvoice) values(1,9201,'RTAP','Rate Test Airport',1,0)")
        Ui.Exec("delete from resorttransfertypes where resortid=@p0 and companyid=1", Resort)
        Ui.Exec("insert into resorttransfertypes(companyid,resortid,transfertypeid) values(1,@p0,9201)", Resort)
    End Sub

    ''' <summary>A buying sheet (tobit 0) of the given mode with one period, 2030-01-01..2030-12-31 unless given.</summary>
    Public Sub Sheet(ByVal id As Integer, ByVal code As String, ByVal verified As Boolean, Optional ByVal sprate As Integer = 0, Optional ByVal refno As Object = Nothing, Optional ByVal toid As Object = Nothing, Optional ByVal fromDate As String = "2030-01-01", Optional ByVal toDate As String = "2030-12-31")
        ' The sheet's rows are cleared first, so an id can be reseeded by any test or run.
        Clear(id)
        ' tobit is 1 only when a toid is given, and verified maps to 1 or 0. For example,
        ' Sheet(9213, "TI-USED", False, refno:=9212, toid:=9271) stores toid 9271, tobit 1 and
        ' refno 9212.
        Ui.Exec("insert into ratesheetheader(companyid,ratesheetid,resortid,toid,marketid,ratesheetcode,ratesheetdesc,infantbedrate,tobit,refno,edittobit,togen,sprate,verified,rtype,notes,currencyid) " &
                "values(1,@p0,@p1,@p2,@p3,@p4,@p5,0,@p6,@p7,0,0,@p8,@p9,'',' ',1)",
                id, Resort, toid, Market, code, code & " desc", If(toid Is Nothing, 0, 1), refno, sprate, If(verified, 1, 0))
        ' Every sheet gets period 1 with the given dates, plus one accommodation row at rate 150
        ' and child rate 40 for the 9201 category, type and meal plan.
        Ui.Exec("insert into ratesheetdetail(companyid,ratesheetid,ratecodeperiodid,startdate,enddate,tourleaderrate,childtransdiscount) values(1,@p0,1,@p1,@p2,0,0)", id, fromDate, toDate)
        Ui.Exec("insert into ratesheetaccodetail(companyid,ratesheetid,ratesheetperiodid,rateaccid,roomcategoryid,roomtypeid,mealplanid,rate,childrate,sprate) values(1,@p0,1,1,9201,9201,9201,150,40,0)", id)
    End Sub

    Public Sub Clear(ByVal id As Integer)
        ' Detail tables come before ratesheetheader, so the header goes last.
        For Each t As String In {"ratesheetaccodetail", "ratesheetsuppdetail", "ratesheettransferdetail", "ratesheetfacilitydetail", "ratesheetdetail", "cancellationpolicytype", "ratesheetheader"}
            Ui.Exec("delete from " & t & " where companyid=1 and ratesheetid=@p0", id)
        Next
    End Sub

    ''' <summary>Removes the sheets of the test resort that have a period in the year (left by earlier runs).</summary>
    Public Sub ClearYear(ByVal year As Integer)
        ' The ids come back from Rows joined by ";". RemoveEmptyEntries turns an empty result into
        ' no loop at all, and "9201;9202" clears 9201 and then 9202.
        Dim ids As String = Rows("select distinct h.ratesheetid from ratesheetheader h inner join ratesheetdetail d on d.companyid=h.companyid and d.ratesheetid=h.ratesheetid where h.companyid=1 and h.resortid=@p0 and year(d.startdate)=@p1", Resort, year)
        For Each id As String In ids.Split(New Char() {";"c}, StringSplitOptions.RemoveEmptyEntries)
            Clear(CInt(id))
        Next
    End Sub

    Public Function Count(ByVal table As String, ByVal id As Integer) As Integer
        ' The table name is put into the text and only the id is a parameter, so the count is for
        ' company 1 and that one sheet.
        Return CInt(Ui.Scalar("select count(*) from " & table & " where companyid=1 and ratesheetid=@p0", id))
    End Function

    ''' <summary>The rows of a query (values as @p0, @p1...): fields joined by |, rows by ;.</summary>
    Public Function Rows(ByVal sql As String, ByVal ParamArray values() As Object) As String
        Dim all As New List(Of String)
        ' The parameters are named @p0, @p1 and so on in the order the values are given. The Using
        ' blocks dispose both the reader and the connection, even when the query fails.
        Using con = Ui.Open(), cmd As New System.Data.SqlClient.SqlCommand(sql, con)
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            Using r = cmd.ExecuteReader()
                While r.Read()
                    Dim fields As New List(Of String)
                    For i As Integer = 0 To r.FieldCount - 1
                        ' NULL becomes the text "null", and other values are formatted in the
                        ' invariant culture, so the result does not depend on the machine's
                        ' culture.
                        fields.Add(If(r.IsDBNull(i), "null", Convert.ToString(r(i), Globalization.CultureInfo.InvariantCulture)))
                    Next
                    all.Add(String.Join("|", fields))
                End While
            End Using
        End Using
        ' For example, the rows (1, NULL) and (2, 'x') give "1|null;2|x", and no rows gives an
        ' empty string.
        Return String.Join(";", all)
    End Function
End Module
