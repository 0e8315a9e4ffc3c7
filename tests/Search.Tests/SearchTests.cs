using System;
using System.Data;
using System.Data.SqlClient;
using Xunit;

namespace Search.Tests
{
    /// <summary>
    /// The global search finds a booking by its pax name, number or tour operator, with the match
    /// modes of the search window, and gives rows the window can merge: interface id, reservation
    /// id and transaction type first.
    /// </summary>
    public class SearchTests
    {
        static void Seed(SqlConnection res)
        {
            Cleanup(res);
            Ui.Exec(res, "insert into touroperator (toid, companyid, tocode, toname) values (@p0, @p1, @p2, @p3)", 9301, 1, "STO", "Searchable Tours");
            Ui.Exec(res, "insert into resort (resortid, companyid, resortcode, name) values (@p0, @p1, @p2, @p3)", 9301, 1, "SRR", "Search Resort");
            Ui.Exec(res, "insert into reservationheader (reservationid, companyid, reservationno, resortid, toid, cancelledbit, resortrequestno, toreqno, resortconfirmrefno, resortremarks, specialrequest) values (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9, @p10)", 9301, 1, "SR-9301", 9301, 9301, false, "", "", "", "", "");
            Ui.Exec(res, "insert into reservationpaxdetails (reservationid, companyid, paxid, paxname) values (@p0, @p1, @p2, @p3)", 9301, 1, 9301, "Zebedee Quillfeather");
        }

        static void Cleanup(SqlConnection res)
        {
            Ui.Exec(res, "delete from reservationpaxdetails where reservationid=9301");
            Ui.Exec(res, "delete from reservationheader where reservationid=9301");
            Ui.Exec(res, "delete from resort where resortid=9301");
            Ui.Exec(res, "delete from touroperator where toid=9301");
        }

        static DataTable Find(string text, int matchtype)
        {
            var merged = new DataSet();
            merged.Merge(new search.Clsdatabase().searchdb("Reservation", text, matchtype, 1009, 1));
            return merged.Tables[0];
        }

        [Fact]
        public void FindsBookingByPaxNameNumberAndTourOperator()
        {
            using (var res = Ui.Open("conres"))
            {
                Seed(res);
                try
                {
                    DataTable contains = Find("Quillfeath", 4);
                    DataRow row = contains.Select("Tranid = 9301")[0];
                    Assert.Equal(1009, Convert.ToInt32(row[0]));
                    Assert.Equal("Reservation", row[2]);
                    Assert.Equal("SR-9301", row["Reservation No"]);
                    Assert.Equal("Zebedee Quillfeather", row["Pax Name"]);
                    Assert.Equal("Searchable Tours", row["To Name"]);

                    Assert.Single(Find("SR-93", 1).Select("Tranid = 9301"));
                    Assert.Single(Find("SR-9301", 2).Select("Tranid = 9301"));
                    Assert.Empty(Find("SR-93", 2).Select("Tranid = 9301"));
                    Assert.Single(Find("Searchable", 1).Select("Tranid = 9301"));
                    Assert.Empty(Find("Quillfeath", 1).Select("Tranid = 9301"));
                }
                finally
                {
                    Cleanup(res);
                }
            }
        }

        [Fact]
        public void SecurityCheckNeedsEditRight()
        {
            using (var res = Ui.Open("conres"))
            {
                Ui.Exec(res, "delete from userrightsdetails where userid=9301");
                Ui.Exec(res, "insert into userrightsdetails (companyid, userid, interfaceid, functionrights) values (@p0, @p1, @p2, @p3)", 1, 9301, 1009, "NEDP");
                Ui.Exec(res, "insert into userrightsdetails (companyid, userid, interfaceid, functionrights) values (@p0, @p1, @p2, @p3)", 1, 9301, 1506, "NP");
                try
                {
                    var db = new search.Clsdatabase();
                    Assert.True(db.securityCheck(1009, 1, 9301));
                    Assert.False(db.securityCheck(1506, 1, 9301));
                    Assert.False(db.securityCheck(1818, 1, 9301));
                }
                finally
                {
                    Ui.Exec(res, "delete from userrightsdetails where userid=9301");
                }
            }
        }
    }
}
