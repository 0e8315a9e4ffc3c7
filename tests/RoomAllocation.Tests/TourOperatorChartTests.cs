/*
 * Seeds two tour operators and a contract for the first one, giving one resort and one room
 * category for the month. It then books both operators into that resort and category. It builds
 * the T/O-wise chart form through reflection without its Load handler, picks the operator, resort
 * and category, and presses Show Chart. Room 1's cells are copied out on the window thread and
 * checked after Ui.Run returns, so the other operator's nights must stay blank. Cleanup runs
 * before seeding and again in finally.
 */
using System;
using System.Data.SqlClient;
using System.Reflection;
using System.Windows.Forms;
using Xunit;

namespace RoomAllocation.Tests
{
    /// <summary>
    /// The T/O-wise chart (rommallocationchartto.exe) lists the tour operators with bookings in the
    /// period, the resorts and room categories of the chosen operator's contracts, and draws that
    /// operator's booked rooms as runs of cells, one per night; another operator's booking of the same
    /// resort and room category stays off the chart. The seed keeps the room category ids below 2000
    /// (the chart's array is indexed by them) and starts the operator's contract period on the chart's
    /// From date (its resort and category lists take contract periods that hold the From date).
    /// </summary>
    public class TourOperatorChartTests
    {
        [Fact]
        public void ChartShowsTheOperatorsBookedRoomForEachNight()
        {
            using (var res = Ui.Open("conres"))
            {
                // Clears rows left by an interrupted run, so ids 1922 and 1923 are free.
                Cleanup(res);
                Ui.Exec(res, "insert into country (CompanyID, CountryID, CountryCode, CountryName) values (@p0, @p1, @p2, @p3)", 1, 1922, "TC", "Tourland");
                Ui.Exec(res, "insert into touroperator (toid, companyid, tocode, toname) values (@p0, @p1, @p2, @p3)", 1922, 1, "TCO", "Chart Operator");
                // The second operator has no contract; its booking tests that the chart filters by
                // operator.
                Ui.Exec(res, "insert into touroperator (toid, companyid, tocode, toname) values (@p0, @p1, @p2, @p3)", 1923, 1, "TCX", "Chart Other Operator");
                Ui.Exec(res, "insert into resort (resortid, companyid, resortcode, name) values (@p0, @p1, @p2, @p3)", 1922, 1, "TCR", "Operator Chart Resort");
                Ui.Exec(res, "insert into roomcategory (roomcategoryid, companyid, roomcategorycode, roomcategorydescription) values (@p0, @p1, @p2, @p3)", 1922, 1, "TCSUP", "Chart Superior");
                Ui.Exec(res, "insert into tocontractheader (tocontractid, companyid, toid, cancelled, contractno) values (@p0, @p1, @p2, @p3, @p4)", 1922, 1, 1922, false, "TC-1922");
                // The contract detail ties the resort to the contract and starts on day 1, the
                // chart's From date, so the resort and category lists can include them.
                Ui.Exec(res, "insert into tocontractdetail (tocontractdetailid, tocontractid, companyid, resortid, fromdate, todate) values (@p0, @p1, @p2, @p3, @p4, @p5)", 1922, 1922, 1, 1922, new DateTime(2030, 3, 1), new DateTime(2030, 3, 31));
                Ui.Exec(res, "insert into tocontractallotmentdetail (tcadid, tocontractid, tocontractdetailid, companyid, roomcategoryid, noofrooms) values (@p0, @p1, @p2, @p3, @p4, @p5)", 1922, 1922, 1922, 1, 1922, 3);
                // The chosen operator's guest arrives on day 2 and leaves on day 5, staying nights
                // 2, 3 and 4.
                Booking(res, 1922, "TC-1922", 1922, "Operator Guest", new DateTime(2030, 3, 2), new DateTime(2030, 3, 5));
                // The other operator's booking covers nights 6 and 7, inside the chart's period
                // but for another operator.
                Booking(res, 1923, "TC-1923", 1923, "Other Guest", new DateTime(2030, 3, 6), new DateTime(2030, 3, 8));
                try
                {
                    string[] cells = null;
                    var messages = Ui.Run(() => OpenChart(), form =>
                    {
                        // With From on day 1 and To on day 10, the date columns run 1 to 10, so
                        // column c is day c.
                        Ui.Find<DateTimePicker>(form, "dtpToDate").Value = new DateTime(2030, 3, 10);
                        Ui.Find<DateTimePicker>(form, "dtpFromDate").Value = new DateTime(2030, 3, 1);
                        ComboBox to = Ui.Find<ComboBox>(form, "CboTo");
                        // The operator is chosen first, because the resort and category lists
                        // below are built from the chosen operator's contracts.
                        to.SelectedValue = 1922;
                        Assert.Equal("Chart Operator", to.Text);
                        ComboBox resort = Ui.Find<ComboBox>(form, "cboResort");
                        resort.SelectedValue = 1922;
                        Assert.Equal("Operator Chart Resort", resort.Text);
                        ComboBox category = Ui.Find<ComboBox>(form, "cboroomcategory");
                        category.SelectedValue = 1922;
                        Assert.Equal("TCSUP", category.Text);
                        // PerformClick builds the chart synchronously, so the grid is filled when
                        // it returns.
                        Ui.Find<Button>(form, "cmdShowchart").PerformClick();
                        DataGridView chart = Ui.Find<DataGridView>(form, "ultraGridroomchart");
                        // row 0: dates from column 1; room 1 is row 1
                        cells = new string[chart.ColumnCount];
                        for (int c = 0; c < chart.ColumnCount; c++)
                            cells[c] = Convert.ToString(chart.Rows[1].Cells[c].Value);
                        // Column 2 holding day 2 and the last column holding day 10 pin the layout
                        // the cell checks rely on.
                        Assert.Equal(new DateTime(2030, 3, 2).ToShortDateString(), Convert.ToString(chart.Rows[0].Cells[2].Value));
                        Assert.Equal(new DateTime(2030, 3, 10).ToShortDateString(), Convert.ToString(chart.Rows[0].Cells[chart.ColumnCount - 1].Value));
                    });
                    // No dialog may appear while the chart is built.
                    Assert.Empty(messages);
                    // Day 1 comes before the arrival, so room 1 is empty there.
                    Assert.Equal("", cells[1]);
                    // Each of the nights 2, 3 and 4 carries the booking number, pax count, guest
                    // name and country name.
                    for (int night = 2; night <= 4; night++)
                    {
                        Assert.StartsWith("TC-1922", cells[night]);
                        Assert.Contains("No of Pax:2", cells[night]);
                        Assert.Contains("Operator Guest", cells[night]);
                        Assert.Contains("Tourland", cells[night]);
                    }
                    // Day 5 is the departure day, and days 6 and 7 belong to the other operator's
                    // booking, so every cell from 5 to the end stays empty.
                    for (int day = 5; day < cells.Length; day++)
                        Assert.Equal("", cells[day]);
                }
                finally
                {
                    // Runs even when an assert fails.
                    Cleanup(res);
                }
            }
        }

        /// <summary>
        /// Seeds one booking at resort and category 1922: one room, two adults, and one pax from
        /// country 1922. The booking, stay and pax rows share id, and toid sets which operator
        /// booked it.
        /// </summary>
        static void Booking(SqlConnection res, int id, string no, int toid, string pax, DateTime arr, DateTime dep)
        {
            Ui.Exec(res, "insert into reservationheader (reservationid, companyid, reservationno, resortid, toid, cancelledbit) values (@p0, @p1, @p2, @p3, @p4, @p5)", id, 1, no, 1922, toid, false);
            Ui.Exec(res, "insert into reservationaccomodationdetails (reservationid, companyid, roomcategoryid, noofrooms, noofadults, noofchild, noofinfants, arrdate, depdate) values (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8)", id, 1, 1922, 1, 2, 0, 0, arr, dep);
            Ui.Exec(res, "insert into reservationpaxdetails (reservationid, companyid, paxid, paxname, countryid) values (@p0, @p1, @p2, @p3, @p4)", id, 1, id, pax, 1922);
        }

        /// <summary>
        /// The window reads its company from the program's argument in Load; the test instead sets
        /// what that Load sets (company 1 and the three connections) and drops the handler.
        /// </summary>
        static Form OpenChart()
        {
            // The namespace and class name are the same as the resort-wise chart's; the assembly
            // part, rommallocationchartto, decides which program's form is created.
            Type type = Type.GetType("rommallocationchart.FormRoomAllocationResortwise, rommallocationchartto", true);
            Form form = (Form)Activator.CreateInstance(type);
            // A delegate bound to the same form and method equals the subscribed handler, so -=
            // unhooks Form1_Load before the form is shown.
            form.Load -= (EventHandler)Delegate.CreateDelegate(typeof(EventHandler), form, "Form1_Load");
            BindingFlags f = BindingFlags.NonPublic | BindingFlags.Instance;
            // Sets through reflection the private fields that Load would have set; a misspelt name
            // makes GetField return null and SetValue throw.
            type.GetField("companyid", f).SetValue(form, 1);
            type.GetField("sqlcon", f).SetValue(form, Ui.Open("conres"));
            type.GetField("sqlcon1", f).SetValue(form, Ui.Open("conres"));
            type.GetField("sqlconacc", f).SetValue(form, Ui.Open("conacc"));
            return form;
        }

        /// <summary>
        /// Removes both bookings first, then the contract rows, then the master rows, including
        /// both operators.
        /// </summary>
        static void Cleanup(SqlConnection res)
        {
            Ui.Exec(res, "delete from reservationpaxdetails where reservationid in (1922, 1923)");
            Ui.Exec(res, "delete from reservationaccomodationdetails where reservationid in (1922, 1923)");
            Ui.Exec(res, "delete from reservationheader where reservationid in (1922, 1923)");
            Ui.Exec(res, "delete from tocontractallotmentdetail where tcadid=1922");
            Ui.Exec(res, "delete from tocontractdetail where tocontractdetailid=1922");
            Ui.Exec(res, "delete from tocontractheader where tocontractid=1922");
            Ui.Exec(res, "delete from roomcategory where roomcategoryid=1922");
            Ui.Exec(res, "delete from resort where resortid=1922");
            Ui.Exec(res, "delete from touroperator where toid in (1922, 1923)");
            Ui.Exec(res, "delete from country where CountryID=1922");
        }
    }
}
