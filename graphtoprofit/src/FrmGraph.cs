/*
 * Opens on a date range, sets its title and draws the chart at once, then redraws whenever Show is
 * clicked. The public fields must be set before the form is shown, because Load reads graphtype
 * and prosdate. Each draw builds a new Classdatabase and picks one of twelve queries by graphtype
 * and the Top/Company choice. It then binds the first returned table to the chart. Any failure is
 * shown in a message box, and the form stays open.
 */
using System;
using System.Data;
using System.Windows.Forms;

namespace graphtoprofit
{
    /// <summary>
    /// Shows one of the six performance graphs, chosen by graphtype: TOPP, TOPRN and TOPI (tour
    /// operators by profit, room nights and income) and RPP, RPRN and RPI (the same for resorts).
    /// "Top" lists the best operators or resorts of the period, "Company" the company's totals per
    /// invoice date. The data comes from Classdatabase's graph queries.
    /// </summary>
    public partial class FrmGraph : Form
    {
        /// <summary>
        /// companyid is passed to every query as the company filter, and mesagecaption is used as
        /// the error box caption.
        /// </summary>
        public int companyid;
        public int intrefaceid;
        public int userid;
        public string mesagecaption;
        public string ProjectKey;
        /// <summary>
        /// prosdate left at DateTime.MinValue makes Load use today instead.
        /// </summary>
        public DateTime prosdate;
        public string graphtype;

        public FrmGraph()
        {
            InitializeComponent();
        }

        private void FrmGraph_Load(object sender, EventArgs e)
        {
            // A prosdate in mid-March gives a range from January 1 of that year to that mid-March
            // day.
            DateTime day = prosdate == DateTime.MinValue ? DateTime.Today : prosdate;
            dtpFromDate.Value = new DateTime(day.Year, 1, 1);
            dtpToDate.Value = day;
            // An unmatched graphtype keeps the designer title "Graph", and showgraph then binds no
            // data.
            switch (graphtype)
            {
                case "TOPP": this.Text = "Tour Operator Performance - Profit"; break;
                case "TOPRN": this.Text = "Tour Operator Performance - Room Nights"; break;
                case "TOPI": this.Text = "Tour Operator Performance - Income"; break;
                case "RPP": this.Text = "Resort Performance - Profit"; break;
                case "RPRN": this.Text = "Resort Performance - Room Nights"; break;
                case "RPI": this.Text = "Resort Performance - Income"; break;
            }
            // Drawing here fills the chart before the user clicks Show.
            showgraph();
        }

        private void cmdShow_Click(object sender, EventArgs e)
        {
            showgraph();
        }

        private void cmdClose_Click(object sender, EventArgs e)
        {
            this.Close();
        }

        /// <summary>
        /// Runs the query of the current graph type for the chosen period and draws its rows.
        /// </summary>
        private void showgraph()
        {
            try
            {
                this.Cursor = Cursors.WaitCursor;
                // A new instance is made on each draw, and its constructor opens and closes both
                // connections. A bad connection setting therefore ends up in the catch below.
                Classdatabase db = new Classdatabase();
                // nudCount allows 1 to 1000, so counts stays in that range. The Company queries
                // ignore counts.
                int counts = Convert.ToInt32(nudCount.Value);
                DateTime fromdate = dtpFromDate.Value;
                DateTime todate = dtpToDate.Value;
                bool company = optCompany.Checked;
                DataSet ds = null;
                switch (graphtype)
                {
                    case "TOPP":
                        ds = company ? db.graph_Tour_operator_Performance_Profit_Company(counts, fromdate, todate, companyid) : db.graph_Tour_operator_Performance_Profit(counts, fromdate, todate, companyid);
                        break;
                    case "TOPRN":
                        ds = company ? db.graph_Tour_operator_Performance_Room_nights_Company(counts, fromdate, todate, companyid) : db.graph_Tour_operator_Performance_Room_nights(counts, fromdate, todate, companyid);
                        break;
                    case "TOPI":
                        ds = company ? db.graph_Tour_operator_Performance_Income_Company(counts, fromdate, todate, companyid) : db.graph_Tour_operator_Performance_Income(counts, fromdate, todate, companyid);
                        break;
                    case "RPP":
                        ds = company ? db.graph_Resort_Performance_Profit_Company(counts, fromdate, todate, companyid) : db.graph_Resort_Performance_Profit(counts, fromdate, todate, companyid);
                        break;
                    case "RPRN":
                        ds = company ? db.graph_Resort_Performance_Room_nights_Compnay(counts, fromdate, todate, companyid) : db.graph_Resort_Performance_Room_nights(counts, fromdate, todate, companyid);
                        break;
                    case "RPI":
                        ds = company ? db.graph_Resort_Performance_Income_Company(counts, fromdate, todate, companyid) : db.graph_Resort_Performance_Income(counts, fromdate, todate, companyid);
                        break;
                }
                ultraChart1.TitleTop.Text = this.Text;
                // ds is null only when graphtype matched no case. Tables[0] holds the rows that
                // the query filled.
                ultraChart1.DataSource = ds == null ? null : ds.Tables[0];
                ultraChart1.DataBind();
                this.Cursor = Cursors.Default;
            }
            catch (Exception ex)
            {
                // The cursor is reset on both paths because there is no finally block.
                this.Cursor = Cursors.Default;
                // An error thrown before binding leaves the previous chart on screen.
                MessageBox.Show(ex.Message, mesagecaption);
            }
        }
    }
}
