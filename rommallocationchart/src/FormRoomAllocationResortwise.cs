/*
 * Draws a room allocation chart for one resort and one room category over a date range. Rows are
 * room slots, columns are dates, and booked cells are coloured by tour operator. Load reads the
 * company id from the command line and opens connections named in the application settings.
 * Changing either date reloads the resorts that have overlapping reservations, then the categories
 * that have contract allotments. Show runs loadgraph and then checkStopSales; loadgraph paints the
 * allotted free cells and then places reservations using a hidden tracker row. Full screen mode
 * hides the inputs and uses three timers to cycle categories, rotate tour operator names in the
 * footer and show the clock, and the Cancel button leaves that mode or closes the form.
 */
using System;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Windows.Forms;
using System.Data.SqlClient;
using System.Configuration;

namespace rommallocationchart
{
    public partial class FormRoomAllocationResortwise : Form
    {
        /// <summary>
        /// Opened in Load from the "conres" setting; every chart, legend, contract and category
        /// query runs on it.
        /// </summary>
        SqlConnection sqlcon;
        /// <summary>
        /// A second connection on the same "conres" setting, used by checkStopSales for its
        /// readers.
        /// </summary>
        SqlConnection sqlcon1;
        /// <summary>
        /// Opened from the "conacc" setting; only the company logo query in full screen mode uses
        /// it.
        /// </summary>
        SqlConnection sqlconacc;

        /// <summary>
        /// Shared adapter, replaced by each query method and disposed by most of them.
        /// </summary>
        SqlDataAdapter da;
        private string gstrMessageboxCaption = "Albatross 2008";
        /// <summary>
        /// Set by Resort; getreservationdetails returns this field from its catch block.
        /// </summary>
        private System.Data.DataSet ds;
        /// <summary>
        /// Taken from the first command-line argument and used to filter every query.
        /// </summary>
        int companyid;
        /// <summary>
        /// Stays false until Load has opened the connections, so the resort handler cannot query
        /// before then.
        /// </summary>
        bool formloaded;
        /// <summary>
        /// True while Resort rebinds the resort list, so the binding's own SelectedIndexChanged
        /// does not reload categories halfway through.
        /// </summary>
        bool resortloading = false;
        /// <summary>
        /// Indexed by room category id and holding the largest allotted room count, filled by
        /// roomcategory; loadgraph reads it to size the room rows. Category ids must be below 2000.
        /// </summary>
        int[] roomsbycategory;
        /// <summary>
        /// Indexed by tour operator id, with slots 0, 1 and 2 holding the red, green and blue parts
        /// of that operator's colour. Ids must be below 2000.
        /// </summary>
        int[,] legend;
        /// <summary>
        /// Index of the legend row that timer2 shows next in the footer.
        /// </summary>
        int legentcount;
        public FormRoomAllocationResortwise()
        {
            InitializeComponent();
        }

        private void Form1_Load(object sender, EventArgs e)
        {
            string[] args = System.Environment.GetCommandLineArgs();
            AppSettingsReader appReader = new AppSettingsReader();
            string[] data = new string[5];



            // The argument is split on colons and only the first part is used, so "12:xyz" gives
            // company 12. A missing argument or a value outside the Int16 range throws before any
            // connection is opened.
            data = args[1].Split(':');
            companyid = Convert.ToInt16(data[0]);


            string strcon = "";
            strcon = appReader.GetValue("conres", strcon.GetType()).ToString();
            sqlcon = new SqlConnection(strcon);
            sqlcon.Open();
            strcon = appReader.GetValue("conacc", strcon.GetType()).ToString();
            sqlconacc = new SqlConnection(strcon);
            sqlconacc.Open();


            // Set only after both connections are open, because the combo box handlers query
            // through them.
            formloaded = true;

            // Stays disabled until cboroomcategory_SelectedIndexChanged sees a selected category.
            this.Cmdfullscreen.Enabled = false;

            AppSettingsReader appReader1 = new AppSettingsReader();
            string strcon1 = "";
            strcon1 = appReader1.GetValue("conres", strcon1.GetType()).ToString();
            sqlcon1 = new SqlConnection(strcon1);
            sqlcon1.Open();

        }

        private void cboResort_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Runs only for user changes after Load. During Resort's rebinding the date handlers
            // call roomcategory themselves.
            if (formloaded && resortloading == false)
            {
                roomcategory();

            }

        }
        /// <summary>
        /// Fills the category list and roomsbycategory from the contract allotments for the chosen
        /// resort and range. The date handlers run it right after Resort.
        /// </summary>
        private void roomcategory()
        {

            try
            {
                this.Cursor = Cursors.WaitCursor;
                // A contract detail matches when its own period overlaps the chart range (its from
                // date on or before the To date, and its to date on or after the From date). Rows
                // are grouped per category and keep the largest noofrooms. Dates are sent as
                // yyyyMMdd strings.
                da = new SqlDataAdapter("select rc.roomcategoryid,rc.roomcategorycode,max(ra.noofrooms) as noofrooms from ResortContractDetail rd left outer join ResortContractHeader rh on rd.rescontractid=rh.rescontractid and rh.companyid=@companyid and rh.resortid=@resortid and rh.cancelled=0 left outer join ResortContractAllotmentDetail ra on ra.rescontractid=rh.rescontractid  left outer join RoomCategory rc on rc.roomcategoryid=ra.roomcategoryid and rc.companyid=@companyid where fromdate<=@todate and todate>=@fromdate and rc.roomcategorycode is not null GROUP BY rc.roomcategorycode,rc.roomcategoryid", sqlcon);
                da.SelectCommand.Parameters.AddWithValue("@companyid", companyid);
                da.SelectCommand.Parameters.AddWithValue("@resortid", Convert.ToInt16(cboResort.SelectedValue));
                da.SelectCommand.Parameters.AddWithValue("@fromdate", string.Format("{0:yyyyMMdd}", dtpFromDate.Value));
                da.SelectCommand.Parameters.AddWithValue("@todate", string.Format("{0:yyyyMMdd}", dtpToDate.Value));

                DataSet ds = new DataSet();
                da.Fill(ds);

                this.cboroomcategory.Text = "";
                // Binding shows the category code (column 1) and stores the category id (column 0)
                // as the value, which loadgraph and the stop-sales query read.
                this.cboroomcategory.DataSource = ds.Tables[0];
                this.cboroomcategory.DisplayMember = ds.Tables[0].Columns[1].ToString();
                this.cboroomcategory.ValueMember = ds.Tables[0].Columns[0].ToString();

                // A new array on each call, so any category not returned here keeps 0 rooms.
                roomsbycategory = new int[2000];

                if (ds.Tables[0].Rows.Count > 0)
                {
                    for (int i = 0; i <= ds.Tables[0].Rows.Count - 1; i++)
                    {
                        // A row (7, "DLX", 12) sets roomsbycategory[7] to 12.
                        roomsbycategory[Convert.ToInt16(ds.Tables[0].Rows[i][0])] = Convert.ToInt16(ds.Tables[0].Rows[i][2]);
                    }

                }
                ds.Dispose();
                da.Dispose();
                this.Cursor = Cursors.Arrow;



            }
            catch (Exception ex)
            {
                // Every query method in this form follows this pattern: on any exception it shows
                // the message and exits the application.
                FiesMessageBox.FiesMsgBox.Show(ex.Message.ToString(), gstrMessageboxCaption, FiesMessageBox.FiesMsgBox.CYButtons.CYOK, FiesMessageBox.FiesMsgBox.CYIcon.CYInformation);
                Application.Exit();

            }

        }
        private void Resort()
        {

            try
            {
                this.Cursor = Cursors.WaitCursor;
                resortloading = true;
                // A reservation overlaps the range in one of three cases. For a range from the
                // 10th to the 15th: a stay from the 12th to the 18th matches the first clause, one
                // from the 8th to the 12th matches the second, and one from the 8th to the 20th
                // matches the third. A stay from the 16th to the 18th matches none.
                da = new SqlDataAdapter("select distinct res.resortid,res.name from ReservationAccomodationDetails rd, reservationheader rh,resort res where ((arrdate between @fromdate and @todate and  depdate>=@fromdate) or (depdate between @fromdate and @todate and  arrdate<=@fromdate) or (arrdate <=@fromdate and  depdate>=@todate)) and rd.reservationid=rh.reservationid and  res.resortid=rh.resortid  and res.companyid=@companyid order by res.name", sqlcon);
                da.SelectCommand.Parameters.AddWithValue("@fromdate", string.Format("{0:yyyyMMdd}", dtpFromDate.Value));
                da.SelectCommand.Parameters.AddWithValue("@todate", string.Format("{0:yyyyMMdd}", dtpToDate.Value));
                da.SelectCommand.Parameters.AddWithValue("@companyid", companyid);

                ds = new System.Data.DataSet();
                da.Fill(ds);

                // Only the category text is cleared here. Categories are reloaded by the caller's
                // next roomcategory call.
                this.cboroomcategory.Text = "";
                this.cboResort.DataSource = ds.Tables[0];
                this.cboResort.DisplayMember = ds.Tables[0].Columns[1].ToString();
                this.cboResort.ValueMember = ds.Tables[0].Columns[0].ToString();
                ds.Dispose();
                da.Dispose();
                resortloading = false;
                // Control returns to the To date after the list is rebuilt.
                dtpToDate.Focus();
                this.Cursor = Cursors.Arrow;
            }
            catch (Exception ex)
            {
                FiesMessageBox.FiesMsgBox.Show(ex.Message.ToString(), gstrMessageboxCaption, FiesMessageBox.FiesMsgBox.CYButtons.CYOK, FiesMessageBox.FiesMsgBox.CYIcon.CYInformation);
                Application.Exit();

            }


        }
        /// <summary>
        /// Builds the legend for the tour operators that have non-cancelled reservations in the
        /// selected resort, category and range, and stores their colours in legend for loadgraph.
        /// </summary>
        private void loadlegent()
        {
            try
            {
                legend = new int[2000, 3];

                da = new SqlDataAdapter("select distinct rh.toid,tor.toname,tor.tocode from ReservationAccomodationDetails  rd,ReservationHeader rh ,TourOperator tor where ((arrdate between @fromdate and @todate and  depdate>=@fromdate) or (depdate between @fromdate and @todate and  arrdate<=@fromdate) or (arrdate <=@fromdate and  depdate>=@todate)) and roomcategoryid=@roomcategoryid and rh.companyid=@companyid and rh.resortid=@resortid and rh.reservationid=rd.reservationid and tor.toid=rh.toid and rh.cancelledbit=0", sqlcon);
                da.SelectCommand.Parameters.AddWithValue("@fromdate", string.Format("{0:yyyyMMdd}", dtpFromDate.Value));
                da.SelectCommand.Parameters.AddWithValue("@todate", string.Format("{0:yyyyMMdd}", dtpToDate.Value));
                da.SelectCommand.Parameters.AddWithValue("@roomcategoryid", Convert.ToInt16(cboroomcategory.SelectedValue));
                da.SelectCommand.Parameters.AddWithValue("@companyid", companyid);
                da.SelectCommand.Parameters.AddWithValue("@resortid", Convert.ToInt16(cboResort.SelectedValue));
                DataSet ds = new DataSet();

                da.Fill(ds);



                ultrgridlegent.DataSource = ds.Tables[0];
                // The id and full name columns are hidden, so only the tour operator code shows as
                // a colour swatch. The full name stays in column 1 for the click handler and the
                // footer.
                ultrgridlegent.DisplayLayout.Bands[0].Columns[0].Hidden = true;
                ultrgridlegent.DisplayLayout.Bands[0].Columns[1].Hidden = true;
                Random r;
                r = new Random();
                int red, green, blue;
                for (int row = 0; row <= ultrgridlegent.Rows.Count - 1; row++)
                {
                    // Next(100, 250) gives values from 100 to 249 per channel. The colours are
                    // drawn again on every call, so an operator's colour changes each time the
                    // chart is rebuilt.
                    red = r.Next(100, 250);
                    green = r.Next(100, 250);
                    blue = r.Next(100, 250);
                    ultrgridlegent.Rows[row].Cells[2].Appearance.BackColor = System.Drawing.Color.FromArgb(red, green, blue);
                    // The grid row's hidden toid cell is the index, so the chart can colour a
                    // booking from its reservation's toid.
                    legend[Convert.ToInt16(ultrgridlegent.Rows[row].Cells[0].Value), 0] = red;
                    legend[Convert.ToInt16(ultrgridlegent.Rows[row].Cells[0].Value), 1] = green;
                    legend[Convert.ToInt16(ultrgridlegent.Rows[row].Cells[0].Value), 2] = blue;
                }
                // A last "Free" row is added in GhostWhite, the colour loadgraph gives allotted
                // but unbooked cells. timer2 also cycles through this row.
                ultrgridlegent.DisplayLayout.Bands[0].AddNew();
                ultrgridlegent.Rows[ultrgridlegent.Rows.Count - 1].Cells[1].Value = "Available free rooms";
                ultrgridlegent.Rows[ultrgridlegent.Rows.Count - 1].Cells[2].Value = "Free";
                ultrgridlegent.Rows[ultrgridlegent.Rows.Count - 1].Cells[2].Appearance.BackColor = System.Drawing.Color.GhostWhite;
                da.Dispose();
                ds.Dispose();
            }
            catch (Exception ex)
            {
                FiesMessageBox.FiesMsgBox.Show(ex.Message.ToString(), gstrMessageboxCaption, FiesMessageBox.FiesMsgBox.CYButtons.CYOK, FiesMessageBox.FiesMsgBox.CYIcon.CYInformation);
                Application.Exit();

            }


        }
        /// <summary>
        /// Returns the contracted room count for one resort, category and date, from the contract
        /// detail whose period covers that date.
        /// </summary>
        private int noofalowedroomsperday(int resortid, DateTime reserdate, int roomcatid)
        {
            try
            {
                SqlCommand com = new System.Data.SqlClient.SqlCommand("select distinct ra.noofrooms from ResortContractDetail rd,ResortContractAllotmentDetail ra,ResortContractHeader rh where @reserdate between fromdate and todate and ra.rescontractid=rd.rescontractid and ra.roomcategoryid=@roomcatid and rh.rescontractid=rd.rescontractid and rh.resortid=@resortid and ra.rescontractdetailid=rd.resortcontractdetailid", sqlcon);
                com.Parameters.AddWithValue("@reserdate", string.Format("{0:yyyyMMdd}", reserdate));
                com.Parameters.AddWithValue("@roomcatid", roomcatid);
                com.Parameters.AddWithValue("@resortid", resortid);
                // ExecuteScalar returns the first column of the first row, or null when there is
                // none. Convert.ToInt16(null) is 0, so a date without a contract gets no free
                // cells.
                return Convert.ToInt16(com.ExecuteScalar());

            }
            catch (Exception ex)
            {
                FiesMessageBox.FiesMsgBox.Show(ex.Message.ToString(), gstrMessageboxCaption, FiesMessageBox.FiesMsgBox.CYButtons.CYOK, FiesMessageBox.FiesMsgBox.CYIcon.CYInformation);
                Application.Exit();

                return 0;
            }

        }
        /// <summary>
        /// Returns the non-cancelled reservations for the resort and category that overlap the
        /// range. loadgraph reads the columns by index: 2 rooms, 3 toid, 4 nights, 5 arrival, 6
        /// reservation number, 7 total pax, 8 pax name, 9 country.
        /// </summary>
        private DataSet getreservationdetails(int resortid, int roomcatid)
        {
            try
            {
                // Sorting by arrival date means earlier arrivals claim the lower room rows in
                // loadgraph first.
                da = new SqlDataAdapter("select rh.reservationid,rd.roomcategoryid,rd.noofrooms ,rh.toid,datediff(day,arrdate,depdate) as noofdays,arrdate,reservationno,noofadults+noofchild+noofinfants,paxname,c.countryname from ReservationAccomodationDetails  rd,ReservationHeader rh,ReservationPaxDetails pxd, Country c where ((arrdate between @fromdate and @todate and  depdate>=@fromdate) or (depdate between @fromdate and @todate and  arrdate<=@fromdate) or (arrdate <=@fromdate and  depdate>=@todate)) and roomcategoryid=@roomcatid and rh.companyid=@companyid and rh.resortid=@resortid and rh.cancelledbit=0 and rh.reservationid=rd.reservationid and pxd.reservationid=rh.reservationid and pxd.countryid=c.countryid and c.companyid=@companyid order by  arrdate", sqlcon);
                da.SelectCommand.Parameters.AddWithValue("@fromdate", string.Format("{0:yyyyMMdd}", dtpFromDate.Value));
                da.SelectCommand.Parameters.AddWithValue("@todate", string.Format("{0:yyyyMMdd}", dtpToDate.Value));
                da.SelectCommand.Parameters.AddWithValue("@roomcatid", roomcatid);
                da.SelectCommand.Parameters.AddWithValue("@companyid", companyid);
                da.SelectCommand.Parameters.AddWithValue("@resortid", resortid);

                DataSet ds = new DataSet();
                da.Fill(ds);
                return ds;


            }
            catch (Exception ex)
            {
                FiesMessageBox.FiesMsgBox.Show(ex.Message.ToString(), gstrMessageboxCaption, FiesMessageBox.FiesMsgBox.CYButtons.CYOK, FiesMessageBox.FiesMsgBox.CYIcon.CYInformation);
                Application.Exit();

                return ds;
            }

        }
        private void resetchartgrid()
        {

            // Shrinks the chart to a single cell so loadgraph can rebuild all rows and columns
            // from scratch.
            ultraGridroomchart.ColumnCount = 1;
            ultraGridroomchart.RowCount = 1;


        }

        private void button1_Click(object sender, EventArgs e)
        {

        }

        /// <summary>
        /// Returns the first room row, from row 1 down, whose cell in the given column is
        /// GhostWhite or has no colour, meaning no booking has been painted there.
        /// </summary>
        private int findfreerow(int columndays)
        {
            int i;
            i = 1;
            for (; i <= ultraGridroomchart.Rows.Count - 1; i++)
            {
                if (ultraGridroomchart.Rows[i].Cells[columndays].Style.BackColor == System.Drawing.Color.GhostWhite | ultraGridroomchart.Rows[i].Cells[columndays].Style.BackColor == System.Drawing.Color.Empty)
                {
                    return i;
                }

            }
            // The scan also reaches the hidden tracker row, whose cells are never coloured. So
            // when every room row in the column is taken it returns that row's index, and
            // loadgraph's row guard then rejects it.
            return i;
        }
        /// <summary>
        /// Rebuilds the chart for the selected resort and category. It adds one frozen header row
        /// of dates and one frozen column of room labels, marks each date's allotted rooms
        /// GhostWhite, then paints each reservation across its nights. Callers run checkStopSales
        /// after it, because that pass reads which cells stayed empty.
        /// </summary>
        private void loadgraph(int roomcat)
        {
            this.Cursor = Cursors.WaitCursor;


            resetchartgrid();

            // The legend must exist first, because placement reads each operator's colour from
            // legend.
            loadlegent();
            ultraGridroomchart.ColumnHeadersVisible = (false);
            ultraGridroomchart.RowHeadersVisible = (false);
            ultraGridroomchart.ReadOnly = true;
            // The frozen column 0 holds room numbers and the frozen row 0 holds dates, so both
            // stay visible while scrolling.
            ultraGridroomchart.Columns[0].Frozen = true;
            ultraGridroomchart.Columns.Add("", "");
            ultraGridroomchart.Rows.Add();
            ultraGridroomchart.Rows[0].Frozen = true;
            ultraGridroomchart.Rows[0].Cells[0].Value = this.cboroomcategory.Text.ToString();
            ultraGridroomchart.Columns[0].DefaultCellStyle.BackColor = System.Drawing.Color.Thistle;
            ultraGridroomchart.Rows[0].DefaultCellStyle.BackColor = System.Drawing.Color.Thistle;
            DataGridViewCellStyle celstyle = new DataGridViewCellStyle();
            ultraGridroomchart.Columns[0].DefaultCellStyle.Font = new System.Drawing.Font("", 7, FontStyle.Bold);
            ultraGridroomchart.Rows[0].DefaultCellStyle.Font = new Font("", 7, FontStyle.Bold);
            int j;
            // With n the category's roomsbycategory entry, the loop runs n+1 times, so RowCount
            // ends as n+2. That is the header, n room rows and the hidden tracker row. For n=10,
            // rows 1..10 are rooms and row 11 is the tracker.
            for (j = 0; j <= roomsbycategory[Convert.ToInt16(cboroomcategory.SelectedValue)]; j++)
            {
                ultraGridroomchart.Rows.Add();
                ultraGridroomchart.Rows[j + 1].Cells[0].Value = (j + 1).ToString();
                ultraGridroomchart.Rows[j + 1].Height = 60;
            }


            DateTime chartdate = dtpFromDate.Value;
            TimeSpan ts = dtpToDate.Value.Subtract(dtpFromDate.Value);
            // datediff counts both ends: From on the 1st and To on the 3rd at the same time of day
            // give Days = 2, so datediff is 3.
            int datediff = Convert.ToInt16(ts.Days.ToString()) + 1;

            // The last row is the tracker: for each date column its cell holds the row where the
            // next arriving room goes.
            ultraGridroomchart.Rows[ultraGridroomchart.Rows.Count - 1].Visible = (false);
            // Each pass adds a column and writes the date into row 0. From the 1st to the 3rd at
            // the same time, columns 1 to 3 get dates and the loop stops there. One column with no
            // date is always left at the right end.
            for (int loopcount = 0; loopcount <= datediff; loopcount++)
            {
                ultraGridroomchart.Columns.Add("", "");
                ultraGridroomchart.Rows[0].Cells[loopcount + 1].Value = chartdate.ToShortDateString();
                ultraGridroomchart.Columns[0].Width = 40;
                ultraGridroomchart.Columns[loopcount + 1].Width = 80;
                // The loop condition queries the allotment again on each test. It paints that many
                // rows from row 1 down GhostWhite, but never past the last labelled room row, so
                // the tracker row stays uncoloured.
                for (int roomcount = 1; roomcount <= noofalowedroomsperday(Convert.ToInt16(cboResort.SelectedValue), Convert.ToDateTime(this.ultraGridroomchart.Rows[0].Cells[loopcount + 1].Value), Convert.ToInt16(cboroomcategory.SelectedValue)); roomcount++)
                {
                    if (roomcount <= (ultraGridroomchart.RowCount - 2))
                    {
                        ultraGridroomchart.Rows[roomcount].Cells[loopcount + 1].Style.BackColor = System.Drawing.Color.GhostWhite;
                    }
                }
                // Every date starts with row 1 as its next free row.
                this.ultraGridroomchart.Rows[ultraGridroomchart.Rows.Count - 1].Cells[loopcount + 1].Value = 1;
                // DateTime equality includes the time of day. So this break fires only when both
                // pickers carry the same time; otherwise the datediff bound ends the loop.
                if (chartdate == dtpToDate.Value)
                {
                    break;
                }
                chartdate = chartdate.AddDays(1);
            }

            Int32 daycol = 0;
            Int32 datepointer = 0;
            Int32 roomrow = 0;

            DataSet ds = getreservationdetails(Convert.ToInt16(cboResort.SelectedValue), Convert.ToInt16(cboroomcategory.SelectedValue));

            if (ds.Tables[0].Rows.Count > 0)
            {

                for (int rescount = 0; rescount <= ds.Tables[0].Rows.Count - 1; rescount++)
                {
                    for (int chartdatecount = 1; chartdatecount <= datediff; chartdatecount++)
                    {
                        // Finds the first date column on or after the arrival day. An arrival
                        // before the From date maps to column 1; one on the 2nd, with From on the
                        // 1st, maps to column 2.
                        if (Convert.ToDateTime(this.ultraGridroomchart.Rows[0].Cells[chartdatecount].Value) >= Convert.ToDateTime(ds.Tables[0].Rows[rescount][5]))
                        {
                            datepointer = chartdatecount;
                            break;
                        }

                    }

                    // The tour operator id indexes legend to get the booking's colour.
                    int TO_Id = Convert.ToInt16(ds.Tables[0].Rows[rescount][3].ToString());
                    // Each booked room is placed separately. It takes the row the tracker names
                    // for its arrival column and then fills one cell per night to the right, from
                    // the first night on or after the From date.
                    for (int allotedcount = 1; allotedcount <= Convert.ToInt16(ds.Tables[0].Rows[rescount][2]); allotedcount++)
                    {
                        daycol = datepointer;
                        roomrow = Convert.ToInt16(this.ultraGridroomchart.Rows[ultraGridroomchart.Rows.Count - 1].Cells[datepointer].Value);
                        // Nights before the first chart column are skipped. An arrival two days
                        // before From gives a start of 1 + 2 = 3, so a 5-night stay paints nights
                        // 3, 4 and 5 into columns 1, 2 and 3.
                        for (int stayavcount = 1 + (Convert.ToDateTime(this.ultraGridroomchart.Rows[0].Cells[datepointer].Value) - Convert.ToDateTime(ds.Tables[0].Rows[rescount][5]).Date).Days; stayavcount <= Convert.ToInt16(ds.Tables[0].Rows[rescount][4]); stayavcount++)
                        {
                            // A night is painted only while its column exists, the arrival is no
                            // later than the last dated column, and the row is above the last
                            // labelled row and the tracker row. When this test fails, daycol does
                            // not move.
                            if (daycol <= (ultraGridroomchart.ColumnCount - 1) && Convert.ToDateTime(ds.Tables[0].Rows[rescount][5]) <= Convert.ToDateTime(this.ultraGridroomchart.Rows[0].Cells[datediff].Value) && roomrow < (ultraGridroomchart.RowCount - 2))
                            {
                                ultraGridroomchart.Rows[roomrow].Cells[daycol].Style.BackColor = System.Drawing.Color.FromArgb(legend[TO_Id, 0], legend[TO_Id, 1], legend[TO_Id, 2]);
                                // The cell text holds four lines: reservation number, pax count,
                                // pax name and country. Rows are 60 pixels high to fit them.
                                ultraGridroomchart.Rows[roomrow].Cells[daycol].Value = ds.Tables[0].Rows[rescount][6].ToString() + "\nNo of Pax:" + ds.Tables[0].Rows[rescount][7].ToString() + "\n" + ds.Tables[0].Rows[rescount][8].ToString().Trim() + "\n" + ds.Tables[0].Rows[rescount][9].ToString();
                                // After each painted cell, the tracker for that column moves to
                                // the next free row. That is how the next room arriving on that
                                // date finds its row.
                                ultraGridroomchart.Rows[ultraGridroomchart.Rows.Count - 1].Cells[daycol].Value = findfreerow(daycol);

                                daycol = daycol + 1;
                            }
                        }

                    }
                    daycol = 0;


                } 
                // Removes the trailing column that never got a date. This happens only when there
                // were reservations; otherwise the column stays, and checkStopSales stops at it.
                ultraGridroomchart.Columns.RemoveAt(ultraGridroomchart.Columns.Count - 1);
          
            }
            this.Cursor = Cursors.Arrow;
        }





        private void dtpFromDate_ValueChanged(object sender, EventArgs e)
        {
            // With a valid range, resorts are reloaded first and then categories, because
            // roomcategory reads the newly selected resort.
            if (dtpFromDate.Value <= dtpToDate.Value)
            {
                Resort();
                roomcategory();
            }
            else
            {
                // DataSource must be cleared before Items.Clear, because a data-bound ComboBox
                // does not allow its items list to be changed.
                this.cboResort.DataSource = null;
                this.cboroomcategory.DataSource = null;
                this.cboResort.Items.Clear();
                this.cboroomcategory.Items.Clear();

            }

        }

        private void dtpToDate_ValueChanged(object sender, EventArgs e)
        {
            if (dtpFromDate.Value <= dtpToDate.Value)
            {
                Resort();
                roomcategory();
            }
            else
            {
                this.cboResort.DataSource = null;
                this.cboroomcategory.DataSource = null;
                this.cboResort.Items.Clear();
                this.cboroomcategory.Items.Clear();

            }
        }

        private void cmdShowchart_Click(object sender, EventArgs e)
        {
            // Checks run in order: date range, then resort, then category. An empty list gets a
            // different message from an unselected one.
            if (dtpFromDate.Value > dtpToDate.Value)
            {
                FiesMessageBox.FiesMsgBox.Show("From date should be lessthan To date", gstrMessageboxCaption, FiesMessageBox.FiesMsgBox.CYButtons.CYOK, FiesMessageBox.FiesMsgBox.CYIcon.CYInformation);
                dtpFromDate.Focus();
            }
            else if (cboResort.SelectedIndex == -1)
            {
                if (cboResort.Items.Count == 0)
                {
                    FiesMessageBox.FiesMsgBox.Show("There are no reservations for the selected date range", gstrMessageboxCaption, FiesMessageBox.FiesMsgBox.CYButtons.CYOK, FiesMessageBox.FiesMsgBox.CYIcon.CYInformation);
                    dtpFromDate.Focus();
                }
                else
                {
                    FiesMessageBox.FiesMsgBox.Show("Please select a resort", gstrMessageboxCaption, FiesMessageBox.FiesMsgBox.CYButtons.CYOK, FiesMessageBox.FiesMsgBox.CYIcon.CYInformation);
                    cboResort.Focus();

                }

            }
            else if (cboroomcategory.SelectedIndex == -1)
            {
                if (cboroomcategory.Items.Count == 0)
                {
                    FiesMessageBox.FiesMsgBox.Show("There are no room contracts available for the selected period,You can't view the chart unit you enter room contract for the selectd resort.", gstrMessageboxCaption, FiesMessageBox.FiesMsgBox.CYButtons.CYOK, FiesMessageBox.FiesMsgBox.CYIcon.CYInformation);

                }
                else
                {
                    FiesMessageBox.FiesMsgBox.Show("Please select a room category", gstrMessageboxCaption, FiesMessageBox.FiesMsgBox.CYButtons.CYOK, FiesMessageBox.FiesMsgBox.CYIcon.CYInformation);

                }

                cboroomcategory.Focus();

            }
            else
            {
                // checkStopSales must follow loadgraph, since it marks only the cells that
                // loadgraph left without a value.
                loadgraph(0);
                checkStopSales();
            }

        }
        /// <summary>
        /// For every room cell that has no booking, checks whether a stop sale covers that date:
        /// first one for the whole resort, then one for this category. Each hit shows "Stop Sales"
        /// in red. A cell can cost two queries.
        /// </summary>
        private void checkStopSales()
        {
            for (int y = 1; y <= ultraGridroomchart.Rows.Count - 3; y++)
            {
                // The null test on the date cell stops the scan at the undated trailing column,
                // which remains when no reservation was placed.
                for (int x = 1; x <= ultraGridroomchart.ColumnCount - 1 && ultraGridroomchart.Rows[0].Cells[x].Value != null; x++)
                {
                    if (ultraGridroomchart.Rows[y].Cells[x].Value == null)
                    {
                        // A header with roomcategory = 0 stops sales for the whole resort between
                        // its own from and to dates.
                        string str = "select CompanyId,StopSalesID,ResortID,FromDate,ToDate,null RoomCategoryID from stopsalesheader  ssh where resortid=@resortid and  @chartdate between ssh.fromdate and ssh.todate and roomcategory=0";
                        SqlCommand com = new SqlCommand(str, sqlcon1);
                        com.Parameters.AddWithValue("@resortid", Convert.ToString(cboResort.SelectedValue));
                        com.Parameters.AddWithValue("@chartdate", string.Format("{0:yyyyMMdd}", Convert.ToDateTime(ultraGridroomchart.Rows[0].Cells[x].Value)));
                        // Closing and reopening sqlcon1 ends any reader still open from the
                        // previous cell, since a hit leaves its reader unclosed.
                        sqlcon1.Close();
                        sqlcon1.Open();
                        SqlDataReader dr = com.ExecuteReader();

                        if (dr.HasRows)
                        {

                            ultraGridroomchart.Rows[y].Cells[x].Value = "Stop Sales";
                            ultraGridroomchart.Rows[y].Cells[x].Style.BackColor = Color.Red;

                        }
                        else
                        {
                            dr.Close();
                            // With roomcategory = 1 the stop applies only to the detail row's room
                            // category, within that detail's own dates.
                            str = " select ssh.CompanyId,ssh.StopSalesID,ssh.ResortID,ssd.FromDate,ssd.ToDate,dRoomCategoryID  from stopsalesheader ssh inner join stopsalesdetails ssd on ssh.companyid=ssd.companyid and   ssh.stopsalesid=ssd.stopsalesheadid where resortid=@resortid and  @chartdate between ssd.fromdate and ssd.todate and droomcategoryid=@roomcategoryid and roomcategory=1";
                            SqlCommand com1 = new SqlCommand(str, sqlcon1);
                            com1.Parameters.AddWithValue("@resortid", Convert.ToString(cboResort.SelectedValue));
                            com1.Parameters.AddWithValue("@chartdate", string.Format("{0:yyyyMMdd}", Convert.ToDateTime(ultraGridroomchart.Rows[0].Cells[x].Value)));
                            com1.Parameters.AddWithValue("@roomcategoryid", cboroomcategory.SelectedValue);
                            sqlcon.Close();
                            sqlcon.Open();
                            dr = com1.ExecuteReader();
                            if (dr.HasRows)
                            {
                                ultraGridroomchart.Rows[y].Cells[x].Value = "Stop Sales";
                                ultraGridroomchart.Rows[y].Cells[x].Style.BackColor = Color.Red;
                            }
                        }

                    }

                }
            }
        }


        private void button1_Click_1(object sender, EventArgs e)
        {
        }

        private void ultrgridlegent_Click(object sender, EventArgs e)
        {
            if (ultrgridlegent.Rows.Count > 0)
            {
                // Shows the full name from the hidden column 1 of the clicked legend row.
                lbllegenttoname.Text = Convert.ToString(ultrgridlegent.Rows[ultrgridlegent.ActiveRow.Index].Cells[1].Value);
            }


        }

        private void label5_Click(object sender, EventArgs e)
        {

        }

        private void Cmdfullscreen_Click(object sender, EventArgs e)
        {

            // Full screen rebuilds the chart and then starts three timers: timer1 cycles
            // categories, timer2 rotates legend names in the footer every second, and timer3
            // updates the clock every second.
            loadgraph(0);
            checkStopSales();
            timer1.Enabled = true;
            timer2.Enabled = true;
            timer3.Enabled = true;
            this.BackColor = System.Drawing.Color.Black;
            ultraGridroomchart.BackgroundColor =System.Drawing.Color.Black ;

            lblroomcategoryhead.Text = cboroomcategory.Text;
            lblresortheading.Text = cboResort.Text;
            // With no border and the window set to the primary screen's size, the form covers the
            // whole screen.
            this.FormBorderStyle = FormBorderStyle.None;
            this.WindowState = FormWindowState.Normal;
            this.Width = Screen.PrimaryScreen.Bounds.Width;
            this.Height = Screen.PrimaryScreen.Bounds.Height;
            this.ultraGridroomchart.Location = new Point(14, 90);
            this.ultrgridlegent.Location = new Point(929, 90);
            this.lbllegenetheader.Location = new Point(930, 74);
            this.lblroomcatheading.Location = new Point(15, 74);
            this.paneldate.Location = new Point(63, 74);
            this.cboResort.Visible = false;
            this.cboroomcategory.Visible = false;
            this.dtpFromDate.Visible = false;
            this.dtpToDate.Visible = false;
            this.cmdShowchart.Visible = false;
            this.Cmdfullscreen.Visible = false;
            this.label1.Visible = false;
            this.label2.Visible = false;
            this.label3.Visible = false;
            this.label4.Visible = false;
            this.lbldelay.Visible = false;
            this.Cbodelay.Visible = false;
            this.lbllegenttoname.Visible = false;
            this.panelheading.Visible = true;
            this.panelfooter.Visible = true;


            SqlCommand com;
            // The logo is stored as image bytes in the accounts database and read through
            // sqlconacc.
            com = new SqlCommand("Select Companylogo from companymaster where companyID=@companyid", sqlconacc);
            com.Parameters.AddWithValue("@companyid", companyid);
            byte[] imgbyte = (byte[])(com.ExecuteScalar());
            // The stream is left open, because a Bitmap created from a stream needs that stream
            // for as long as the image is used.
            System.IO.MemoryStream buf = new System.IO.MemoryStream(imgbyte);
            Bitmap bmap = new Bitmap(buf);
            this.pictureBox1.Image = bmap;

        }

        private void Form1_KeyUp(object sender, KeyEventArgs e)
        {

        }

        private void button1_Click_2(object sender, EventArgs e)
        {
            // button1 is the form's CancelButton, so Escape triggers it. Outside full screen
            // timer1 is off, so the form closes; otherwise the timers stop and the normal layout
            // returns.
            if (timer1.Enabled == false)
            {
                this.Close();
            }
            timer1.Enabled = false;
            timer2.Enabled = false;
            timer3.Enabled = false;
            ultraGridroomchart.BackgroundColor = Color.White;
            this.BackColor = System.Drawing.Color.FromArgb(216, 228, 248);
            this.FormBorderStyle = FormBorderStyle.Sizable;
            this.WindowState = FormWindowState.Maximized;
            this.ultraGridroomchart.Location = new Point(14, 93);
            this.ultrgridlegent.Location = new Point(929, 93);
            this.lbllegenetheader.Location = new Point(930, 77);
            this.lblroomcatheading.Location = new Point(16, 77);
            this.paneldate.Location = new Point(64, 77);
            this.cboResort.Visible = true;
            this.cboroomcategory.Visible = true;
            this.dtpFromDate.Visible = true;
            this.dtpToDate.Visible = true;
            this.cmdShowchart.Visible = true;
            this.Cmdfullscreen.Visible = true;
            this.label1.Visible = true;
            this.label2.Visible = true;
            this.label3.Visible = true;
            this.label4.Visible = true;
            this.lbldelay.Visible = true;
            this.Cbodelay.Visible = true;
            this.lbllegenttoname.Visible = true;
            this.panelheading.Visible = false;
            this.panelfooter.Visible = false;

        }

        private void timer1_Tick(object sender, EventArgs e)
        {
            // Resets the footer so it starts again from the first legend entry of the new
            // category.
            legentcount = 0;
            int categoryindex;
            categoryindex = cboroomcategory.SelectedIndex;

            // Steps to the next category and wraps around: with three categories, index 2 goes
            // back to 0.
            categoryindex++;
            if (categoryindex > cboroomcategory.Items.Count - 1)
            {


                // Setting SelectedIndex fires cboroomcategory_SelectedIndexChanged, which only
                // changes the full screen button. The chart is rebuilt below.
                cboroomcategory.SelectedIndex = 0;
            }
            else
            {
                cboroomcategory.SelectedIndex = categoryindex;
            }
            loadgraph(0);
            checkStopSales();
            SqlCommand com;
            // The heading shows the category description from the database, not the code shown in
            // the combo box.
            com = new SqlCommand("select roomcategorydescription from RoomCategory where roomcategoryid=@roomcategoryid and companyid=@companyid", sqlcon);
            com.Parameters.AddWithValue("@roomcategoryid", cboroomcategory.SelectedValue);
            com.Parameters.AddWithValue("@companyid", companyid);
            lblroomcategoryhead.Text = com.ExecuteScalar().ToString();

            lblresortheading.Text = cboResort.Text;
        }

        private void timer2_Tick(object sender, EventArgs e)
        {
            // Wraps to the first legend row after the last one, which is the "Free" row.
            if (legentcount > ultrgridlegent.Rows.Count - 1)
            {
                legentcount = 0;
            }
            // Shows the code and full name, such as "ABC--->full name", over that operator's
            // colour.
            lbltoname.Text = ultrgridlegent.Rows[legentcount].Cells[2].Text + "--->" + ultrgridlegent.Rows[legentcount].Cells[1].Text;
            lbltoname.BackColor = ultrgridlegent.Rows[legentcount].Cells[2].Appearance.BackColor;
            legentcount++;


        }

        private void timer3_Tick(object sender, EventArgs e)
        {
            this.lbldate.Text = System.DateTime.Now.ToShortDateString();
            this.lbltime.Text = System.DateTime.Now.ToShortTimeString();
        }



        private void ultraGridroomchart_Paint(object sender, PaintEventArgs e)
        {
            int tot;
            tot = ultraGridroomchart.RowCount;
        }

        private void cboroomcategory_SelectedIndexChanged(object sender, EventArgs e)
        {

            // Full screen needs a selected category, because loadgraph and timer1 both read it.
            if (cboroomcategory.SelectedIndex < 0)
            {
                Cmdfullscreen.Enabled = false;
            }
            else
            {
                Cmdfullscreen.Enabled = true;
            }


        }



        private void Cbodelay_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Sets the category cycle time in seconds: choosing "20" gives 20000 ms. The 5000 ms
            // set in the designer matches the default text "5".
            timer1.Interval = Convert.ToInt32(Cbodelay.Text) * 1000;
        }

        private void dtpFromDate_KeyDown(object sender, KeyEventArgs e)
        {
            // Enter moves to the next control, like Tab. The other input handlers below do the
            // same on key release.
            if (e.KeyCode == Keys.Return)
            {
                SendKeys.Send("{Tab}");
            }
        }

        private void dtpToDate_KeyUp(object sender, KeyEventArgs e)
        {
            if (e.KeyCode == Keys.Return)
            {
                SendKeys.Send("{Tab}");
            }
        }

        private void cboroomcategory_KeyUp(object sender, KeyEventArgs e)
        {
            if (e.KeyCode == Keys.Return)
            {
                SendKeys.Send("{Tab}");
            }
        }

        private void cboResort_KeyUp(object sender, KeyEventArgs e)
        {
            if (e.KeyCode == Keys.Return)
            {
                SendKeys.Send("{Tab}");
            }
        }

        private void Cbodelay_KeyUp(object sender, KeyEventArgs e)
        {
            if (e.KeyCode == Keys.Return)
            {
                SendKeys.Send("{Tab}");
            }
        }

        private void ultraGridroomchart_KeyUp(object sender, KeyEventArgs e)
        {
            if (e.KeyCode == Keys.Return)
            {
                SendKeys.Send("{Tab}");
            }
        }

        private void ultrgridlegent_KeyUp(object sender, KeyEventArgs e)
        {
            // Any key released in the legend returns focus to the From date.
            dtpFromDate.Focus();
        }

        private void FormRoomAllocationResortwise_FormClosed(object sender, FormClosedEventArgs e)
        {
            // Both connections opened in Load for the form's queries are disposed when the form
            // closes.
            sqlconacc.Dispose();
            sqlcon.Dispose();
            GC.Collect();
        }

    }
}
