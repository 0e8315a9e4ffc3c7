/*
 * Seeds a resort contract of three rooms in one category for the month, one three-night booking
 * for two adults, and a one-day stop sale, all under id 1921. It builds the resort-wise chart form
 * through reflection, skipping its Load handler, then sets the dates and selections and presses
 * Show Chart. Room 1's cells are copied out on the window thread and checked after Ui.Run returns.
 * A second chart starting later in the month checks a stay that began before the chart. Cleanup
 * runs before seeding and again in finally.
 */
using System;
using System.Data.SqlClient;
using System.Reflection;
using System.Windows.Forms;
using Xunit;

namespace RoomAllocation.Tests
{
    /// <summary>
    /// The resort-wise chart (rommallocationchart.exe) lists the resorts booked in the period and the
    /// contracted room categories, and draws each booked room as a run of cells, one per night,
    /// holding the reservation number, pax count, name and country.
    /// The seed keeps the room category and tour operator ids below 2000 (the chart's arrays are indexed
    /// by them).
    /// </summary>
    public class ResortChartTests
    {
        [Fact]
        public void ChartShowsBookedRoomForEachNight()
        {
            using (var res = Ui.Open("conres"))
            {
                // Clears rows left by an interrupted run, so the inserts below cannot collide on
                // id 1921.
                Cleanup(res);
                Ui.Exec(res, "insert into country (CompanyID, CountryID, CountryCode, CountryName) values (@p0, @p1, @p2, @p3)", 1, 1921, "CT", "Chartland");
                Ui.Exec(res, "insert into touroperator (toid, companyid, tocode, toname) values (@p0, @p1, @p2, @p3)", 1921, 1, "CTO", "Chart Tours");
                Ui.Exec(res, "insert into resort (resortid, companyid, resortcode, name) values (@p0, @p1, @p2, @p3)", 1921, 1, "CHR", "Chart Resort");
                Ui.Exec(res, "insert into roomcategory (roomcategoryid, companyid, roomcategorycode, roomcategorydescription) values (@p0, @p1, @p2, @p3)", 1921, 1, "CHDLX", "Chart Deluxe");
                Ui.Exec(res, "insert into resortcontractheader (rescontractid, companyid, resortid, cancelled, contractno) values (@p0, @p1, @p2, @p3, @p4)", 1921, 1, 1921, false, "RC-1921");
                Ui.Exec(res, "insert into resortcontractdetail (resortcontractdetailid, rescontractid, companyid, fromdate, todate) values (@p0, @p1, @p2, @p3, @p4)", 1921, 1921, 1, new DateTime(2030, 3, 1), new DateTime(2030, 3, 31));
                Ui.Exec(res, "insert into resortcontractallotmentdetail (rcadid, rescontractid, rescontractdetailid, companyid, roomcategoryid, noofrooms) values (@p0, @p1, @p2, @p3, @p4, @p5)", 1921, 1921, 1921, 1, 1921, 3);
                Ui.Exec(res, "insert into reservationheader (reservationid, companyid, reservationno, resortid, toid, cancelledbit) values (@p0, @p1, @p2, @p3, @p4, @p5)", 1921, 1, "CH-1921", 1921, 1921, false);
                // One room, two adults and no children or infants, arriving on day 2 and leaving
                // on day 5: three nights, with a pax count of 2+0+0.
                Ui.Exec(res, "insert into reservationaccomodationdetails (reservationid, companyid, roomcategoryid, noofrooms, noofadults, noofchild, noofinfants, arrdate, depdate) values (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8)", 1921, 1, 1921, 1, 2, 0, 0, new DateTime(2030, 3, 2), new DateTime(2030, 3, 5));
                Ui.Exec(res, "insert into reservationpaxdetails (reservationid, companyid, paxid, paxname, countryid) values (@p0, @p1, @p2, @p3, @p4)", 1921, 1, 1921, "Chart Guest", 1921);
                // The stop sale covers day 10 only, which is the last day of the first chart; its
                // room category is 0.
                Ui.Exec(res, "insert into stopsalesheader (stopsalesid, companyid, resortid, roomcategory, fromdate, todate) values (@p0, @p1, @p2, @p3, @p4, @p5)", 1921, 1, 1921, 0, new DateTime(2030, 3, 10), new DateTime(2030, 3, 10));
                try
                {
                    // The action copies the grid's cells into these arrays so the asserts can run
                    // after Ui.Run returns.
                    string[] cells = null, later = new string[4];
                    var messages = Ui.Run(() => OpenChart(), form =>
                    {
                        // With From on day 1 and To on day 10, the date row runs over columns 1 to
                        // 10, so column c is day c of the month.
                        Ui.Find<DateTimePicker>(form, "dtpToDate").Value = new DateTime(2030, 3, 10);
                        Ui.Find<DateTimePicker>(form, "dtpFromDate").Value = new DateTime(2030, 3, 1);
                        ComboBox resort = Ui.Find<ComboBox>(form, "cboResort");
                        // Selecting by id and then checking the shown text proves that the resort
                        // list holds the seeded resort.
                        resort.SelectedValue = 1921;
                        Assert.Equal("Chart Resort", resort.Text);
                        ComboBox category = Ui.Find<ComboBox>(form, "cboroomcategory");
                        // The category list shows codes, not descriptions.
                        category.SelectedValue = 1921;
                        Assert.Equal("CHDLX", category.Text);
                        // PerformClick raises Click synchronously on the window thread, so the
                        // grid is filled when it returns.
                        Ui.Find<Button>(form, "cmdShowchart").PerformClick();
                        DataGridView chart = Ui.Find<DataGridView>(form, "ultraGridroomchart");
                        // row 0: dates from column 1; room 1 is row 1
                        cells = new string[chart.ColumnCount];
                        for (int c = 0; c < chart.ColumnCount; c++)
                            cells[c] = Convert.ToString(chart.Rows[1].Cells[c].Value);
                        // Column 2 holding day 2 confirms the one-column-per-day layout that the
                        // cell checks depend on.
                        Assert.Equal(new DateTime(2030, 3, 2).ToShortDateString(), Convert.ToString(chart.Rows[0].Cells[2].Value));
                        // from the 3rd: the contract and the stay began before the chart
                        Ui.Find<DateTimePicker>(form, "dtpFromDate").Value = new DateTime(2030, 3, 3);
                        // Resort and category are selected again after the From change, and the
                        // category text is checked again, before the second chart is built.
                        resort.SelectedValue = 1921;
                        category.SelectedValue = 1921;
                        Assert.Equal("CHDLX", category.Text);
                        Ui.Find<Button>(form, "cmdShowchart").PerformClick();
                        // Only the first four columns of the second chart are read, which cover
                        // days 3 to 6.
                        for (int c = 0; c < later.Length; c++)
                            later[c] = Convert.ToString(chart.Rows[1].Cells[c].Value);
                    });
                    // No dialog may appear while either chart is built.
                    Assert.Empty(messages);
                    // Day 1 comes before the arrival, so room 1 is empty there.
                    Assert.Equal("", cells[1]);
                    // Each of the nights 2, 3 and 4 carries the booking number, pax count, guest
                    // name and country name.
                    for (int night = 2; night <= 4; night++)
                    {
                        Assert.StartsWith("CH-1921", cells[night]);
                        Assert.Contains("No of Pax:2", cells[night]);
                        Assert.Contains("Chart Guest", cells[night]);
                        Assert.Contains("Chartland", cells[night]);
                    }
                    // Day 5 is the departure day, not a night of the stay, so its cell stays
                    // empty.
                    Assert.Equal("", cells[5]);
                    // Day 10 shows the stop sale in the room's cell.
                    Assert.Equal("Stop Sales", cells[10]);
                    // From day 3, the stay that began on day 2 still shows in columns 1 and 2
                    // (days 3 and 4), and column 3 (departure day 5) is empty.
                    Assert.StartsWith("CH-1921", later[1]);
                    Assert.StartsWith("CH-1921", later[2]);
                    Assert.Equal("", later[3]);
                }
                finally
                {
                    // Runs even when an assert fails, so id 1921 is free for the next run.
                    Cleanup(res);
                }
            }
        }

        /// <summary>
        /// The window reads its company from the program's argument in Load; the test instead sets
        /// what that Load sets (company 1 and the three connections) and drops the handler.
        /// </summary>
        static Form OpenChart()
        {
            // Loads the form type by assembly-qualified name; throwOnError makes a missing chart
            // assembly fail here instead of returning null.
            Type type = Type.GetType("rommallocationchart.FormRoomAllocationResortwise, rommallocationchart", true);
            Form form = (Form)Activator.CreateInstance(type);
            // CreateDelegate binds the form's own Form1_Load method, and a delegate with the same
            // target and method equals the subscribed one, so -= removes it before Application.Run
            // shows the form.
            form.Load -= (EventHandler)Delegate.CreateDelegate(typeof(EventHandler), form, "Form1_Load");
            BindingFlags f = BindingFlags.NonPublic | BindingFlags.Instance;
            // The private fields are set through reflection in place of Load; a misspelt field
            // name makes GetField return null and SetValue throw.
            type.GetField("companyid", f).SetValue(form, 1);
            type.GetField("sqlcon", f).SetValue(form, Ui.Open("conres"));
            type.GetField("sqlcon1", f).SetValue(form, Ui.Open("conres"));
            // The third connection uses the conacc setting instead of conres.
            type.GetField("sqlconacc", f).SetValue(form, Ui.Open("conacc"));
            // formloaded is also set to true here, which the T/O chart's helper does not do.
            type.GetField("formloaded", f).SetValue(form, true);
            return form;
        }

        static void Cleanup(SqlConnection res)
        {
            // Deletes go from the rows that name others (stop sale, pax, stay, booking, contract
            // parts) down to the master rows they name.
            Ui.Exec(res, "delete from stopsalesheader where stopsalesid=1921");
            Ui.Exec(res, "delete from reservationpaxdetails where reservationid=1921");
            Ui.Exec(res, "delete from reservationaccomodationdetails where reservationid=1921");
            Ui.Exec(res, "delete from reservationheader where reservationid=1921");
            Ui.Exec(res, "delete from resortcontractallotmentdetail where rcadid=1921");
            Ui.Exec(res, "delete from resortcontractdetail where resortcontractdetailid=1921");
            Ui.Exec(res, "delete from resortcontractheader where rescontractid=1921");
            Ui.Exec(res, "delete from roomcategory where roomcategoryid=1921");
            Ui.Exec(res, "delete from resort where resortid=1921");
            Ui.Exec(res, "delete from touroperator where toid=1921");
            Ui.Exec(res, "delete from country where CountryID=1921");
        }
    }
}
