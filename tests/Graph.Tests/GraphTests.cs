/*
 * Drives the graph window end to end against the reservation and accounts databases. Each theory
 * case clears and seeds a fixed set of ids in both databases, then opens FrmGraph for one graph
 * type. It reads the chart's bound DataTable twice: first for the default top view, then after
 * switching to the company view and pressing Show. Both reads are compared with expected strings
 * built by Rows. Seed inserts the data, and Cleanup deletes it by the same ids before and after
 * the run. The second test only presses Show repeatedly on whatever data exists and checks that
 * nothing is reported.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using System.Linq;
using Infragistics.Win.UltraWinChart;
using Xunit;

namespace Graph.Tests
{
    /// <summary>
    /// Each of the six performance graphs draws the best tour operators or resorts of the period
    /// (profit = invoiced minus billed, room nights, income = invoiced), and with "Company" the
    /// company's totals per invoice date, newest first. Seed: operator/resort A has an invoice of
    /// 2030-03-02 (accommodation 100 for 2 rooms x 3 nights, transfer 20) and bills of 70 and 15;
    /// operator/resort B an invoice of 2030-03-05 (300, 1 room x 1 night) and a bill of 280; a cancelled
    /// invoice of 1000 for A's operator at B's resort counts nowhere.
    /// </summary>
    public class GraphTests
    {
        /// <summary>
        /// Expected values trace from the seed: profit A = (100 + 20) invoiced − (70 + 15) billed =
        /// 35, and B = 300 − 280 = 20. Room nights: A = 2 rooms × 3 nights (2 to 5 March) = 6, and
        /// B = 1 × 1 = 1. Income: A = 120 and B = 300. Top rows go highest value first; company
        /// rows go by invoice date, 5 March (B) before 2 March (A), so their order can differ from
        /// the top rows.
        /// </summary>
        [Theory]
        [InlineData("TOPP", "Graph Tours A=35|Graph Tours B=20", "20|35")]
        [InlineData("TOPRN", "Graph Tours A=6|Graph Tours B=1", "1|6")]
        [InlineData("TOPI", "Graph Tours B=300|Graph Tours A=120", "300|120")]
        [InlineData("RPP", "Graph Resort A=35|Graph Resort B=20", "20|35")]
        [InlineData("RPRN", "Graph Resort A=6|Graph Resort B=1", "1|6")]
        [InlineData("RPI", "Graph Resort B=300|Graph Resort A=120", "300|120")]
        public void GraphWindowDrawsTopAndCompanyRows(string graphtype, string top, string company)
        {
            using (var res = Ui.Open("conres"))
            using (var acc = Ui.Open("conacc"))
            {
                // Cleanup runs first so rows left by an interrupted earlier run cannot make the
                // inserts collide on the fixed ids.
                Cleanup(res, acc);
                Seed(res, acc);
                try
                {
                    string topRows = null, companyRows = null;
                    var messages = Ui.Run(() => new graphtoprofit.FrmGraph { companyid = 1, userid = 1, intrefaceid = 1819, mesagecaption = "Graph test", ProjectKey = "CALDANIX/VB/PROJ/002", prosdate = new DateTime(2030, 3, 31), graphtype = graphtype }, form =>
                    {
                        // The same chart object is read twice, and the expectations differ between
                        // the views, so topRows must be taken before Show is pressed in company
                        // mode replaces the chart's DataSource.
                        UltraChart chart = Ui.Find<UltraChart>(form, "ultraChart1");
                        topRows = Rows((DataTable)chart.DataSource, true);
                        Ui.Find<System.Windows.Forms.RadioButton>(form, "optCompany").Checked = true;
                        Ui.Find<System.Windows.Forms.Button>(form, "cmdShow").PerformClick();
                        companyRows = Rows((DataTable)chart.DataSource, false);
                        Assert.NotEqual("", chart.TitleTop.Text);
                    });
                    // These asserts run after Ui.Run has returned; an empty list means no message
                    // was collected while the form loaded or redrew.
                    Assert.Empty(messages);
                    Assert.Equal(top, topRows);
                    Assert.Equal(company, companyRows);
                }
                finally
                {
                    // Cleanup in finally removes the seed even when an assertion fails, so the
                    // next case starts from the same state.
                    Cleanup(res, acc);
                }
            }
        }

        /// <summary>A graph shown again and again (more times than the connection pool holds) keeps drawing.</summary>
        [Fact]
        public void GraphShownManyTimesKeepsDrawing()
        {
            var messages = Ui.Run(() => new graphtoprofit.FrmGraph { companyid = 1, userid = 1, intrefaceid = 1819, mesagecaption = "Graph test", ProjectKey = "CALDANIX/VB/PROJ/002", prosdate = new DateTime(2030, 3, 31), graphtype = "TOPP" }, form =>
            {
                // The loop presses Show 201 times, more than the 100 connections SqlClient pools
                // by default, so a Show that kept its connection open would exhaust the pool
                // before the loop ends. Nothing is seeded here; only the absence of messages is
                // checked.
                for (int i = 0; i <= 200; i++)
                    Ui.Find<System.Windows.Forms.Button>(form, "cmdShow").PerformClick();
            });
            Assert.Empty(messages);
        }

        /// <summary>
        /// Joins rows with | as name=value, or value alone when withName is false. Column 1 is read
        /// as decimal and printed with at most two decimals and no trailing zeros, so 35.00 becomes
        /// 35.
        /// </summary>
        static string Rows(DataTable t, bool withName)
        {
            return string.Join("|", t.Rows.Cast<DataRow>().Select(r =>
                (withName ? Convert.ToString(r[0]) + "=" : "") + Convert.ToDecimal(r[1]).ToString("0.##")));
        }

        /// <summary>
        /// Reservation 1933 pairs operator A with resort B and is invoiced only by invoice 1933,
        /// which is cancelled. Its 4 rooms × 4 nights = 16 nights and 1000 would change the
        /// operator A and resort B figures if they were counted. Reservation ids equal the invoice
        /// ids that price them.
        /// </summary>
        static void Seed(SqlConnection res, SqlConnection acc)
        {
            Ui.Exec(res, "insert into touroperator (toid, companyid, tocode, toname) values (@p0, @p1, @p2, @p3)", 1931, 1, "GTA", "Graph Tours A");
            Ui.Exec(res, "insert into touroperator (toid, companyid, tocode, toname) values (@p0, @p1, @p2, @p3)", 1932, 1, "GTB", "Graph Tours B");
            Ui.Exec(res, "insert into resort (resortid, companyid, resortcode, name) values (@p0, @p1, @p2, @p3)", 1931, 1, "GRA", "Graph Resort A");
            Ui.Exec(res, "insert into resort (resortid, companyid, resortcode, name) values (@p0, @p1, @p2, @p3)", 1932, 1, "GRB", "Graph Resort B");
            Ui.Exec(res, "insert into reservationheader (reservationid, companyid, reservationno, resortid, toid, cancelledbit) values (@p0, @p1, @p2, @p3, @p4, @p5)", 1931, 1, "GR-1931", 1931, 1931, false);
            Ui.Exec(res, "insert into reservationheader (reservationid, companyid, reservationno, resortid, toid, cancelledbit) values (@p0, @p1, @p2, @p3, @p4, @p5)", 1932, 1, "GR-1932", 1932, 1932, false);
            Ui.Exec(res, "insert into reservationheader (reservationid, companyid, reservationno, resortid, toid, cancelledbit) values (@p0, @p1, @p2, @p3, @p4, @p5)", 1933, 1, "GR-1933", 1932, 1931, false);
            string invoice = "insert into resaccountsinvoice (invoiceid, companyid, currencyid, proforma, cancelled, invoicedate) values (@p0, @p1, @p2, @p3, @p4, @p5)";
            Ui.Exec(acc, invoice, 1931, 1, 1, 0, false, new DateTime(2030, 3, 2));
            Ui.Exec(acc, invoice, 1932, 1, 1, 0, false, new DateTime(2030, 3, 5));
            Ui.Exec(acc, invoice, 1933, 1, 1, 0, true, new DateTime(2030, 3, 5));
            string accrate = "insert into resaccomodationrates (invoiceid, companyid, reservationid, fromdate, todate, noofrooms, amount) values (@p0, @p1, @p2, @p3, @p4, @p5, @p6)";
            Ui.Exec(acc, accrate, 1931, 1, 1931, new DateTime(2030, 3, 2), new DateTime(2030, 3, 5), 2, 100m);
            Ui.Exec(acc, accrate, 1932, 1, 1932, new DateTime(2030, 3, 5), new DateTime(2030, 3, 6), 1, 300m);
            Ui.Exec(acc, accrate, 1933, 1, 1933, new DateTime(2030, 3, 5), new DateTime(2030, 3, 9), 4, 1000m);
            Ui.Exec(acc, "insert into restransferrates (invoiceid, companyid, reservationid, amount) values (@p0, @p1, @p2, @p3)", 1931, 1, 1931, 20m);
            Ui.Exec(acc, "insert into resaccountsbill (billid, companyid, cancelled) values (@p0, @p1, @p2)", 1931, 1, false);
            Ui.Exec(acc, "insert into resaccountsbill (billid, companyid, cancelled) values (@p0, @p1, @p2)", 1932, 1, false);
            Ui.Exec(acc, "insert into resaccomodationbillrates (billid, companyid, reservationid, amount) values (@p0, @p1, @p2, @p3)", 1931, 1, 1931, 70m);
            Ui.Exec(acc, "insert into restransferbillrates (billid, companyid, reservationid, amount) values (@p0, @p1, @p2, @p3)", 1931, 1, 1931, 15m);
            Ui.Exec(acc, "insert into resaccomodationbillrates (billid, companyid, reservationid, amount) values (@p0, @p1, @p2, @p3)", 1932, 1, 1932, 280m);
        }

        /// <summary>
        /// Deletes rate rows before the bills and invoices they name, and reservations before the
        /// resorts and operators. Every delete uses the exact ids the seed inserts, so other rows
        /// in the shared databases are left untouched.
        /// </summary>
        static void Cleanup(SqlConnection res, SqlConnection acc)
        {
            Ui.Exec(acc, "delete from resaccomodationbillrates where billid in (1931, 1932)");
            Ui.Exec(acc, "delete from restransferbillrates where billid in (1931, 1932)");
            Ui.Exec(acc, "delete from resaccountsbill where billid in (1931, 1932)");
            Ui.Exec(acc, "delete from restransferrates where invoiceid in (1931, 1932, 1933)");
            Ui.Exec(acc, "delete from resaccomodationrates where invoiceid in (1931, 1932, 1933)");
            Ui.Exec(acc, "delete from resaccountsinvoice where invoiceid in (1931, 1932, 1933)");
            Ui.Exec(res, "delete from reservationheader where reservationid in (1931, 1932, 1933)");
            Ui.Exec(res, "delete from resort where resortid in (1931, 1932)");
            Ui.Exec(res, "delete from touroperator where toid in (1931, 1932)");
        }
    }
}
