''' <summary>
''' The rows the tests work on, ids 9201 and up: one resort with a room category, room type and
''' meal plan, one market, one tour operator, and rate sheets with one period in 2030.
''' </summary>
Public Module Seed
    Public Const Resort As Integer = 9201
    Public Const Market As Integer = 9201
    Public Const TourOp As Integer = 9201

    Public Sub Reference()
        Ui.Exec("delete from resort where resortid=@p0 and companyid=1", Resort)
        Ui.Exec("insert into resort(companyid,resortid,name,resortcode) values(1,@p0,'Test Island','TI')", Resort)
        Ui.Exec("delete from market where marketid=@p0 and companyid=1", Market)
        Ui.Exec("insert into market(companyid,marketid,marketcode,marketname) values(1,@p0,'EU','Europe')", Market)
        Ui.Exec("delete from touroperator where toid=@p0 and companyid=1", TourOp)
        Ui.Exec("insert into touroperator(companyid,toid,toname,tocode) values(1,@p0,'Test Tours','TT')", TourOp)
        Ui.Exec("delete from mealplans where mealid=9201 and companyid=1")
        Ui.Exec("insert into mealplans(companyid,mealid,mealcode,mealdescription,dorder) values(1,9201,'HB','Half board',1)")
        Ui.Exec("delete from resortmealplans where resortid=@p0 and companyid=1", Resort)
        Ui.Exec("insert into resortmealplans(companyid,mealid,resortid) values(1,9201,@p0)", Resort)
        Ui.Exec("delete from roomcategory where roomcategoryid=9201 and companyid=1")
        Ui.Exec("insert into roomcategory(companyid,roomcategoryid,roomcategorycode,roomcategorydescription) values(1,9201,'VIL','Villa')")
        Ui.Exec("delete from roomtype where roomtypeid=9201 and companyid=1")
        Ui.Exec("insert into roomtype(companyid,roomtypeid,roomtypecode,roomdescription,noofadult,noofpax,dorder) values(1,9201,'DBL','Double',2,2,1)")
    End Sub

    ''' <summary>A buying sheet (tobit 0) of the given mode with one period 2030-01-01..2030-12-31.</summary>
    Public Sub Sheet(ByVal id As Integer, ByVal code As String, ByVal verified As Boolean, Optional ByVal sprate As Integer = 0, Optional ByVal refno As Object = Nothing, Optional ByVal toid As Object = Nothing)
        Clear(id)
        Ui.Exec("insert into ratesheetheader(companyid,ratesheetid,resortid,toid,marketid,ratesheetcode,ratesheetdesc,infantbedrate,tobit,refno,edittobit,togen,sprate,verified,rtype,notes,currencyid) " &
                "values(1,@p0,@p1,@p2,@p3,@p4,@p5,0,@p6,@p7,0,0,@p8,@p9,'',' ',1)",
                id, Resort, toid, Market, code, code & " desc", If(toid Is Nothing, 0, 1), refno, sprate, If(verified, 1, 0))
        Ui.Exec("insert into ratesheetdetail(companyid,ratesheetid,ratecodeperiodid,startdate,enddate,tourleaderrate,childtransdiscount) values(1,@p0,1,'2030-01-01','2030-12-31',0,0)", id)
        Ui.Exec("insert into ratesheetaccodetail(companyid,ratesheetid,ratesheetperiodid,rateaccid,roomcategoryid,roomtypeid,mealplanid,rate,childrate,sprate) values(1,@p0,1,1,9201,9201,9201,150,40,0)", id)
    End Sub

    Public Sub Clear(ByVal id As Integer)
        For Each t As String In {"ratesheetaccodetail", "ratesheetsuppdetail", "ratesheettransferdetail", "ratesheetfacilitydetail", "ratesheetdetail", "cancellationpolicytype", "ratesheetheader"}
            Ui.Exec("delete from " & t & " where companyid=1 and ratesheetid=@p0", id)
        Next
    End Sub

    Public Function Count(ByVal table As String, ByVal id As Integer) As Integer
        Return CInt(Ui.Scalar("select count(*) from " & table & " where companyid=1 and ratesheetid=@p0", id))
    End Function
End Module
