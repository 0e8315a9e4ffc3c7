/*
 * Tests the global search against the conres database. Seed and Cleanup bracket each test with
 * rows under fixed ids, and Find runs searchdb for reservations. The asserts pin the match modes
 * (1 begins with, 2 whole value, 4 contains), the leading result columns, the rate-sheet filter
 * and the rights check. The window tests build FrmSearching and drive its tree, options and Find
 * Now through Ui.Run. The editor that a double-clicked row opens is caught there as the other
 * form.
 */
using System;
using System.Collections.Generic;
using System.Reflection;
using System.Windows.Forms;
using Infragistics.Win.UltraWinGrid;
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
        /// <summary>
        /// Seeds one booking, SR-9301, with operator Searchable Tours and a pax name containing
        /// Quillfeath, all under id 9301; the empty strings fill the header's text fields.
        /// </summary>
        static void Seed(SqlConnection res)
        {
            // Clears rows left by an interrupted run before inserting.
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

        /// <summary>
        /// Runs a Reservation search for company 1 under interface 1009, merges the result into a
        /// new DataSet and returns its first table.
        /// </summary>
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
                    // Mode 4 matches anywhere in a field: Quillfeath lies inside the pax name.
                    DataTable contains = Find("Quillfeath", 4);
                    // Filters to the seeded booking, because other rows in the database may also
                    // match; [0] throws when the booking is missing.
                    DataRow row = contains.Select("Tranid = 9301")[0];
                    // Column 0 repeats the interface id passed to searchdb, and column 2 holds the
                    // transaction type.
                    Assert.Equal(1009, Convert.ToInt32(row[0]));
                    Assert.Equal("Reservation", row[2]);
                    Assert.Equal("SR-9301", row["Reservation No"]);
                    Assert.Equal("Zebedee Quillfeather", row["Pax Name"]);
                    Assert.Equal("Searchable Tours", row["To Name"]);

                    // Mode 1 matches from the start of a field: SR-93 begins SR-9301.
                    Assert.Single(Find("SR-93", 1).Select("Tranid = 9301"));
                    // Mode 2 needs the whole value, so SR-9301 matches and SR-93 does not.
                    Assert.Single(Find("SR-9301", 2).Select("Tranid = 9301"));
                    Assert.Empty(Find("SR-93", 2).Select("Tranid = 9301"));
                    // Searchable begins the operator's name, but Quillfeath sits inside the pax
                    // name, so mode 1 misses it.
                    Assert.Single(Find("Searchable", 1).Select("Tranid = 9301"));
                    Assert.Empty(Find("Quillfeath", 1).Select("Tranid = 9301"));
                }
                finally
                {
                    Cleanup(res);
                }
            }
        }

        /// <summary>Rates finds the standard sheets, resort- and T/O-wise, by the pattern of the match mode; a special offer is not a rate sheet.</summary>
        [Fact]
        public void RatesFindsStandardSheetsByPattern()
        {
            using (var res = Ui.Open("conres"))
            {
                Seed(res);
                try
                {
                    // Three sheets, coded QRS-9305 to QRS-9307: 9305 is resort-wise (tobit false),
                    // 9306 is T/O-wise, and 9307 has sprate 1, making it the special offer.
                    foreach (var sheet in new[] { new object[] { 9305, 0, false }, new object[] { 9306, 0, true }, new object[] { 9307, 1, true } })
                        Ui.Exec(res, "insert into ratesheetheader (companyid, ratesheetid, ratesheetcode, ratesheetdesc, notes, resortid, toid, sprate, tobit) values (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8)", 1, sheet[0], "QRS-" + sheet[0], "", "", 9301, 9301, sheet[1], sheet[2]);
                    var merged = new DataSet();
                    // Mode 4 finds RS-930 inside every code, so only the special-offer flag keeps
                    // 9307 out of the result.
                    merged.Merge(new search.Clsdatabase().searchdb("Rates", "RS-930", 4, 1508, 1));
                    var ids = new List<int>();
                    // Sorted by Tranid, so the comparison does not depend on row order.
                    foreach (DataRow row in merged.Tables[0].Select("Tranid >= 9305 and Tranid <= 9307", "Tranid")) ids.Add(Convert.ToInt32(row["Tranid"]));
                    Assert.Equal(new[] { 9305, 9306 }, ids);
                }
                finally
                {
                    // Deletes the rate sheets before Cleanup removes the resort and operator they
                    // name.
                    Ui.Exec(res, "delete from ratesheetheader where companyid=1 and ratesheetid in (9305, 9306, 9307)");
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
                // User 9301 gets NEDP on interface 1009 and NP on 1506, and has no row for 1818.
                Ui.Exec(res, "insert into userrightsdetails (companyid, userid, interfaceid, functionrights) values (@p0, @p1, @p2, @p3)", 1, 9301, 1009, "NEDP");
                Ui.Exec(res, "insert into userrightsdetails (companyid, userid, interfaceid, functionrights) values (@p0, @p1, @p2, @p3)", 1, 9301, 1506, "NP");
                try
                {
                    var db = new search.Clsdatabase();
                    // Only the NEDP interface passes; NP lacks its E and D letters, and a missing
                    // rights row fails as well.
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

        /// <summary>
        /// A found flight schedule, double-clicked in the result grid, opens in the flight schedule
        /// editor (FlightSchedule's launcher) for that schedule, when the user may edit flight schedules.
        /// </summary>
        [Fact]
        public void DoubleClickedFlightOpensInItsEditor()
        {
            using (var res = Ui.Open("conres"))
            {
                // Clears the schedules, their detail rows and user 9303's rights before seeding.
                FlightCleanup(res);
                Ui.Exec(res, "insert into flightschedules (CompanyID, FlightSheduleID, ValidFrom, ValidTo, ArrFltNo, ArrFltDay, ArrFrom, DepFltNo, DepFltDay, DepTo, ArrTime, DepTime, Date, FlightSheduleNo) values (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9, @p10, @p11, @p12, @p13)", 1, 9303, new DateTime(2030, 1, 1), new DateTime(2030, 12, 31), "ZQ9303", "Monday", "Quillport", "ZQ9304", "Friday", "Quillport", new DateTime(1900, 1, 1, 10, 30, 0), new DateTime(1900, 1, 1, 18, 45, 0), 0, "FS-9303");
                Ui.Exec(res, "insert into flightschedules (CompanyID, FlightSheduleID, ValidFrom, ValidTo, ArrFltNo, ArrFltDay, ArrFrom, DepFltNo, DepFltDay, DepTo, ArrTime, DepTime, Date, FlightSheduleNo) values (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9, @p10, @p11, @p12, @p13)", 1, 9304, new DateTime(2030, 1, 1), new DateTime(2030, 12, 31), "ZQ9305", "Tuesday", "Quillport", "ZQ9306", "Saturday", "Quillport", new DateTime(1900, 1, 1, 11, 30, 0), new DateTime(1900, 1, 1, 19, 45, 0), 0, "FS-9304");
                // Gives edit rights on 1506, the interface id that the search reports for the
                // flight row asserted below.
                Ui.Exec(res, "insert into userrightsdetails (companyid, userid, interfaceid, functionrights) values (@p0, @p1, @p2, @p3)", 1, 9303, 1506, "NEDP");
                try
                {
                    var opened = new List<string>();
                    // Builds the search window directly, with the session values its launcher
                    // would set.
                    var messages = Ui.Run(() => new search.FrmSearching { companyid = 1, userid = 9303, intrefaceid = 1827, mesagecaption = "Search test", ProjectKey = "CALDANIX/VB/PROJ/002", prosdate = new DateTime(2030, 3, 1) }, form =>
                    {
                        var tree = Ui.Find<TreeView>(form, "treeViewTrans");
                        // Checks the first type under the tree's root; the flight row found below
                        // comes from that type.
                        tree.Nodes[0].Nodes[0].Checked = true;
                        // Contains mode; both schedules have Quillport as arrival origin and
                        // departure target, so both can match.
                        Ui.Find<RadioButton>(form, "optContains").Checked = true;
                        Ui.Find<ComboBox>(form, "cboSearchText").Text = "Quillport";
                        Ui.Find<Button>(form, "cmdfindNow").PerformClick();
                        var grid = Ui.Find<UltraGrid>(form, "ultraGridSercch");
                        UltraGridRow found = null;
                        // Column 1 holds the schedule id. Picking 9304 rather than the first row
                        // makes the editor prove it opened the right schedule.
                        for (int i = 0; i < grid.Rows.Count; i++)
                            if (grid.Rows[i].Cells[1].Text == "9304") found = grid.Rows[i];
                        Assert.NotNull(found);
                        Assert.Equal("1506", found.Cells[0].Text);
                        // The grid keeps its DoubleClickRow subscribers in a private field of that
                        // name. Invoking that delegate with the grid as sender runs them as a real
                        // double-click would.
                        var handler = (Delegate)typeof(UltraGrid).GetField("DoubleClickRow", BindingFlags.Instance | BindingFlags.NonPublic).GetValue(grid);
                        handler.DynamicInvoke(grid, new DoubleClickRowEventArgs(found));
                    }, other =>
                    {
                        // The editor is the form that Ui.Run closes; its name and arrival flight
                        // box are recorded before it closes.
                        var arr = other.Controls.Find("txtArrFlt", true);
                        opened.Add(other.Name + "|" + (arr.Length > 0 ? arr[0].Text : ""));
                    });
                    // Exactly one form, the editor, must have been closed; the noted texts become
                    // the failure message.
                    Assert.True(messages.Count == 1, string.Join(" | ", messages));
                    // ZQ9305 is schedule 9304's arrival flight, so the editor loaded the
                    // double-clicked schedule and not 9303.
                    Assert.Equal(new[] { "frmFlightShedule|ZQ9305" }, opened);
                }
                finally
                {
                    FlightCleanup(res);
                }
            }
        }

        /// <summary>Find Now with only the tree's root checked searches no type and shows an empty result.</summary>
        [Fact]
        public void FindNowWithOnlyTheRootCheckedShowsNoRows()
        {
            // Starting at -1 tells an action that never reached the count apart from an empty
            // grid.
            int rows = -1;
            var messages = Ui.Run(() => new search.FrmSearching { companyid = 1, userid = 1, mesagecaption = "Search test" }, form =>
            {
                // Only the root is checked, so no transaction type beneath it is chosen.
                Ui.Find<TreeView>(form, "treeViewTrans").Nodes[0].Checked = true;
                Ui.Find<ComboBox>(form, "cboSearchText").Text = "Quillport";
                Ui.Find<Button>(form, "cmdfindNow").PerformClick();
                rows = Ui.Find<UltraGrid>(form, "ultraGridSercch").Rows.Count;
            });
            // Find Now with no type chosen must raise no dialog.
            Assert.Empty(messages);
            Assert.Equal(0, rows);
        }

        static void FlightCleanup(SqlConnection res)
        {
            // Removes the schedules' detail rows before the schedules, and also removes the user's
            // rights row.
            Ui.Exec(res, "delete from flightsheduledetails where companyid=1 and flightsheduleid in (9303, 9304)");
            Ui.Exec(res, "delete from flightschedules where companyid=1 and flightsheduleid in (9303, 9304)");
            Ui.Exec(res, "delete from userrightsdetails where userid=9303");
        }
    }
}
