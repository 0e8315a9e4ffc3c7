/*
 * Shows a room allocation chart in a DataGridView. For a date range, tour operator, resort and
 * room category it builds one row per numbered room and one column per day, marks the contracted
 * allotment, paints each reservation as a bar across its nights, and flags empty cells covered by
 * stop sales. The date pickers drive a cascade of list loads: Touroperator, then Resort, then
 * roomcategory. The toloaded and resortloading flags stop combo box change events from reloading
 * lists that are still being rebound. cmdShowchart_Click checks the selections and runs loadgraph
 * followed by checkStopSales; in full-screen mode each timer1 tick repeats that pair while
 * rotating through resorts and categories. All queries go through three SQL Server connections
 * opened in Form1_Load.
 */
using System;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Windows.Forms;
using System.Configuration;
using System.Data.SqlClient;
using System.IO;
using FiesMessageBox;

namespace rommallocationchart
{
    public partial class FormRoomAllocationResortwise : Form
    {

        /// <summary>
        /// Main connection, built from the conres setting. The list loads, the chart queries and
        /// the category description all run on it.
        /// </summary>
        SqlConnection sqlcon;
        /// <summary>
        /// Second connection on the same conres setting, opened last in Form1_Load. checkStopSales
        /// runs its readers on it.
        /// </summary>
        SqlConnection sqlcon1;

        /// <summary>
        /// Connection built from the conacc setting; it is used only to read the company logo in
        /// Cmdfullscreen_Click.
        /// </summary>
        SqlConnection sqlconacc;
        /// <summary>
        /// Holds the resort list DataSet most recently filled by Resort.
        /// </summary>
        DataSet ds;
        /// <summary>
        /// Company id, parsed from the part before the first colon of the first command-line
        /// argument. It filters the tour operator, resort, category, reservation, description and
        /// logo queries.
        /// </summary>
        int companyid;
        bool ff;
        /// <summary>
        /// Becomes true only once CboTo has been bound. While it is false,
        /// CboTo_SelectedIndexChanged and cboResort_SelectedIndexChanged do nothing.
        /// </summary>
        bool toloaded;
        /// <summary>
        /// True while Resort rebinds cboResort, so the change events raised by that binding do not
        /// each call roomcategory. Resort calls roomcategory once itself when the binding is done.
        /// </summary>
        bool resortloading;
        /// <summary>
        /// Maps a room category id, used directly as the index into a 2000-slot array, to that
        /// category's largest contracted room count. roomcategory fills it and loadgraph reads it
        /// to decide how many room rows to build.
        /// </summary>
        int[] roomsbycategory;
        /// <summary>
        /// Caption for every message box. Form1_Load replaces this default with the newest build
        /// version read from the database.
        /// </summary>
        string gstrMessageboxCaption = "Albatross 2008";

        public FormRoomAllocationResortwise()
        {
            InitializeComponent();
        }
       
        

        /// <summary>
        /// Needs at least one command-line argument, because args[0] is the program path; a missing
        /// argument or a non-numeric company id throws here.
        /// </summary>
        private void Form1_Load(object sender, EventArgs e)
        {
          string[] args = System.Environment.GetCommandLineArgs();
          AppSettingsReader appReader= new AppSettingsReader();
          string[] data = args[1].Split(':');
          companyid = Convert.ToInt16(data[0].ToString());
          string strcon;
          
          strcon = "";
          // AppSettingsReader looks the key up in the appSettings section of the application
          // configuration file.
          strcon = appReader.GetValue("conres", strcon.GetType()).ToString();
          sqlcon = new SqlConnection(strcon);
          sqlcon.Open();
           strcon = "";
          strcon = appReader.GetValue("conacc", strcon.GetType()).ToString();
          sqlconacc = new SqlConnection(strcon);
          sqlconacc.Open();

                              // MAX(BuildId) selects the latest row of the build table, and its
                              // Version becomes the caption of every message box shown afterwards.
                              SqlCommand comver = new SqlCommand("Select Version from build where BuildId = (select MAX(BuildId) from Build)", sqlcon);
                              gstrMessageboxCaption = comver .ExecuteScalar().ToString();


          // Touroperator must run first, because Resort filters on CboTo.SelectedValue, which only
          // exists once CboTo is bound. Resort then loads the categories as well.
          Touroperator();
          Resort();

          AppSettingsReader appReader1 = new AppSettingsReader();
          string strcon1 = "";
          strcon1 = appReader1.GetValue("conres", strcon1.GetType()).ToString();
          // sqlcon1 is opened only after the lists are loaded; checkStopSales is its only user.
          sqlcon1 = new SqlConnection(strcon1);
          sqlcon1.Open();
        }

        /// <summary>
        /// A new resort rebuilds the category list, except during start-up before the tour
        /// operators are bound and while Resort itself is rebinding this combo.
        /// </summary>
        private void cboResort_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (toloaded == true && !resortloading)
                roomcategory();
        }
        #region Function_Touroperator
        /// <summary>
        /// Lists, sorted by name, the company's tour operators that have a reservation overlapping
        /// the From–To range, and binds them to CboTo with TOID as the value. Any failure shows the
        /// message and exits the application.
        /// </summary>
        private void Touroperator()
        {
            try
            {
                // toloaded stays false while the tour operator list is rebound, so
                // CboTo_SelectedIndexChanged does not call Resort() on a half-built list.
                toloaded = false;
                CboTo.DataSource = null;
                CboTo.Items.Clear();
                SqlDataAdapter da;

                // A stay matches if it arrives inside the range, or departs inside the range
                // having arrived by the From date, or spans the whole range. For a range of the
                // 10th to the 12th, stays of 11th–15th, 8th–11th and 5th–20th each match one
                // clause. yyyyMMdd is the unseparated form that SQL Server reads the same way
                // under any language setting.
                da = new SqlDataAdapter("select distinct tope.TOID,tope.TOName from ReservationAccomodationDetails rd, reservationheader rh,TourOperator tope where ((arrdate between '" + string.Format("{0:yyyyMMdd}", dtpFromDate.Value) + "' and '" + string.Format("{0:yyyyMMdd}", dtpToDate.Value) + "'and  depdate>='" + string.Format("{0:yyyyMMdd}", dtpFromDate.Value) + "') or (depdate between '" + string.Format("{0:yyyyMMdd}", dtpFromDate.Value) + "' and '" + string.Format("{0:yyyyMMdd}", dtpToDate.Value) + "'and  arrdate<='" + string.Format("{0:yyyyMMdd}", dtpFromDate.Value) + "') or (arrdate <='" + string.Format("{0:yyyyMMdd}", dtpFromDate.Value) + "' and  depdate>='" + string.Format("{0:yyyyMMdd}", dtpToDate.Value) + "')) and rd.reservationid=rh.reservationid and  tope.TOID=rh.TOID  and tope.CompanyID=" + companyid + " order by tope.TOName", sqlcon);
                DataSet ds = new DataSet();
                da.Fill(ds);
                CboTo.DataSource = ds.Tables[0];
                // Column 1 is TOName and column 0 is TOID, so the combo shows names while
                // SelectedValue yields the id.
                CboTo.DisplayMember = ds.Tables[0].Columns[1].ToString();
                CboTo.ValueMember = ds.Tables[0].Columns[0].ToString();
                ds.Dispose();
                da.Dispose();
                toloaded = true;
            }
            catch (Exception ex)
            {
                FiesMsgBox.Show(ex.Message, gstrMessageboxCaption, FiesMsgBox.CYButtons.OK, FiesMsgBox.CYIcon.Error);

                Application.Exit();
            }
        }
        #endregion
        #region Function_RoomCategory
        /// <summary>
        /// Loads the room categories contracted to the selected tour operator at the selected
        /// resort, and records the largest allotment of each in roomsbycategory. A null selection
        /// converts to id 0 through Convert.ToInt16. Failures show the message and exit.
        /// </summary>
        private void roomcategory()
        {
            try
            {
                this.Cursor = Cursors.WaitCursor;
                int i = 0;
                SqlDataAdapter da;
                // Keeps non-cancelled contract details that start on or before the From date and
                // joins their allotments. Grouping by category gives each category once, with
                // MAX(noofrooms). Rows with no category code, which include details without a
                // matching allotment, are dropped.
                da = new SqlDataAdapter("select RC.RoomCategoryID,RC.RoomCategoryCode,max(TCAD.noofrooms) as noofrooms from TOContractHeader TCH LEFT OUTER JOIN TOContractDetail TCD ON TCH.TOContractID=TCD.TOContractID AND TCH.CompanyID=TCD.CompanyID LEFT OUTER JOIN ToContractAllotmentDetail TCAD ON TCAD.CompanyId=TCD.CompanyID AND TCAD.ToContractId=TCD.TOContractID AND TCAD.ToContractDetailID=TCD.TOContractDetailID LEFT OUTER JOIN RoomCategory RC ON RC.RoomCategoryID=TCAD.RoomCategoryID AND RC.CompanyID=TCAD.CompanyId LEFT OUTER JOIN TourOperator T ON T.TOID=TCH.TOID AND T.CompanyID=TCH.CompanyID LEFT OUTER JOIN  Resort R on R.resortid=TCD.resortid where ('" + string.Format("{0:yyyyMMdd}", dtpFromDate.Value) + "' between TCD.fromdate and '" + string.Format("{0:yyyyMMdd}", dtpToDate.Value) + "') and (TCD.todate<='" + string.Format("{0:yyyyMMdd}", dtpToDate.Value) + "' or TCD.todate>='" + string.Format("{0:yyyyMMdd}", dtpToDate.Value) + "') AND TCH.companyid="+companyid+" and TCH.TOID="+Convert.ToInt16(CboTo.SelectedValue)+"  AND TCH.cancelled=0 AND TCD.resortid="+Convert.ToInt16(cboResort.SelectedValue)+"  and RC.roomcategorycode is not null GROUP BY RC.roomcategorycode,RC.roomcategoryid", sqlcon);
                DataSet ds = new DataSet();
                da.Fill(ds);
                cboroomcategory.Text = "";
                cboroomcategory.DataSource = ds.Tables[0];
                cboroomcategory.DisplayMember = ds.Tables[0].Columns[1].ToString();
                cboroomcategory.ValueMember = ds.Tables[0].Columns[0].ToString();
                // A fresh array on every load, so counts from the previous resort or operator do
                // not linger. A category id of 2000 or more throws and ends in the catch below.
                roomsbycategory=new int[2000];
                if(ds.Tables[0].Rows.Count>0)
                {
                    for(i=0;i<=ds.Tables[0].Rows.Count-1;i++)
                    {
                        // Column 0 is the category id and column 2 the allotment; a row (14, code,
                        // 6), for example, sets roomsbycategory[14] to 6.
                        roomsbycategory[Convert.ToInt16(ds.Tables[0].Rows[i][0])]=Convert.ToInt16(ds.Tables[0].Rows[i][2]);
                    }
                }
                da.Dispose();
                ds.Dispose();
                this.Cursor = Cursors.Arrow;
            }
            catch (Exception ex)
            {
                FiesMsgBox.Show(ex.Message, gstrMessageboxCaption, FiesMsgBox.CYButtons.OK, FiesMsgBox.CYIcon.Error);
                Application.Exit();
            }
        }
        #endregion
        #region Function_noofalowedroomsperday
        /// <summary>
        /// Returns the contracted room count for one operator, category and day, taken from
        /// allotments whose contract detail period covers that day. With no matching row,
        /// ExecuteScalar returns null and Convert.ToInt16 turns it into 0. With several distinct
        /// counts, the first row returned is used.
        /// </summary>
        private int noofalowedroomsperday(int toid, DateTime reserdate, int roomcatid)
        {
            int noofrooms;
            try
            {
                SqlCommand cmdfindrooms = new SqlCommand("select distinct ta.noofrooms from TOContractDetail td,ToContractAllotmentDetail ta,TOContractHeader th ,RoomCategory rc where '" + string.Format("{0:yyyyMMdd}", reserdate) + "' between fromdate and todate and ta.tocontractid=td.tocontractid and ta.roomcategoryid=" + roomcatid + " and th.tocontractid=td.tocontractid and th.toid=" + toid + " and ta.tocontractdetailid=td.tocontractdetailid", sqlcon);
                noofrooms = Convert.ToInt16(cmdfindrooms.ExecuteScalar());
            }
            catch (Exception ex)
            {
                FiesMsgBox.Show(ex.Message, gstrMessageboxCaption, FiesMsgBox.CYButtons.OK, FiesMsgBox.CYIcon.Error);
                Application.Exit();
                noofrooms = 0;
            }
            return noofrooms;
        }
        #endregion
        #region Function_getreservationdetails
        /// <summary>
        /// Returns, ordered by arrival, the non-cancelled reservations of the given resort,
        /// category and operator that arrive inside the range or depart on or after the From date.
        /// loadgraph reads the columns by position: 2 rooms, 3 operator, 4 nights, 5 arrival, 6
        /// reservation number, 7 pax count, 8 pax name, 9 country. Because of the join with
        /// ReservationPaxDetails, a reservation appears once for each of its pax detail rows.
        /// </summary>
        private DataSet getreservationdetails(int resortid, int roomcatid, int toid)
        {
            System.Data.DataSet dsroomdetails;
            SqlDataAdapter reservationda;
            try
            {
                reservationda = new SqlDataAdapter("select rh.reservationid,rd.roomcategoryid,rd.noofrooms ,rh.toid,datediff(day,arrdate,depdate) as noofdays,arrdate,reservationno,noofadults+noofchild+noofinfants as noofpax,paxname,c.countryname  from ReservationAccomodationDetails  rd,ReservationHeader rh,ReservationPaxDetails pxd, Country c  where (arrdate between '" + string.Format("{0:yyyyMMdd}", dtpFromDate.Value) + "' and '" + string.Format("{0:yyyyMMdd}", dtpToDate.Value) + "'or depdate>='" + string.Format("{0:yyyyMMdd}", dtpFromDate.Value) + "') and roomcategoryid=" + roomcatid + " and rh.companyid=" + companyid + " and rh.resortid=" + resortid + " and toid=" + toid + " and rh.reservationid=rd.reservationid and pxd.reservationid=rh.reservationid and pxd.countryid=c.countryid and c.companyid=" + companyid + " and rh.CancelledBit=0 order by  arrdate", sqlcon);
                dsroomdetails = new DataSet();
                reservationda.Fill(dsroomdetails);
                return dsroomdetails;

            }
            catch (Exception ex)
            {
                FiesMsgBox.Show(ex.Message, gstrMessageboxCaption, FiesMsgBox.CYButtons.OK, FiesMsgBox.CYIcon.Error);
                Application.Exit();
                return ds;
            }


        }
        #endregion

        /// <summary>
        /// Cuts the grid back to row 0 and column 0, dropping every other row and column of the
        /// previous chart, so that loadgraph can rebuild it by index from there.
        /// </summary>
        private void resetchartgrid()
        {
            ultraGridroomchart.ColumnCount = 1;
            ultraGridroomchart.RowCount = 1;
        }
        #region Else

        private void button1_Click(object sender, EventArgs e)
        {

        }
        #endregion

        #region Function_findfreerow
        /// <summary>
        /// Returns the first room row, counting down from row 1, whose cell in the given day column
        /// has not been painted by a booking. GhostWhite marks a contracted free room and Empty
        /// marks a cell with no colour of its own. The hidden pointer row's cells never get a
        /// colour, so in a built chart the result is at most that row's index.
        /// </summary>
        private int findfreerow(int columndays)
        {
            int i;
            for (i = 1; i <= ultraGridroomchart.Rows.Count - 1; i++)
            {
                if (ultraGridroomchart.Rows[i].Cells[columndays].Style.BackColor == Color.GhostWhite || ultraGridroomchart.Rows[i].Cells[columndays].Style.BackColor == Color.Empty)
                {
                    return i;
                }
            }
            return i;
        }
        #endregion

        #region Function_loadgraph
        /// <summary>
        /// Rebuilds the whole chart for the current operator, resort and category: a frozen header
        /// row of dates, numbered room rows, allotted cells in GhostWhite and reservation bars in
        /// Aquamarine. The last row is hidden; for each day column it stores the index of the next
        /// free room row, which placement reads and findfreerow updates. While building, one spare
        /// column is kept ahead of the dates, and it is removed at the end.
        /// </summary>
        private void loadgraph(int roomcat)
        {
            int m,i;
            this.Cursor = Cursors.WaitCursor;
            resetchartgrid();

            ultraGridroomchart.ColumnHeadersVisible = false;//for Hide the columns headings in Grid
            ultraGridroomchart.RowHeadersVisible = false;//for Hide the Rows headings in Grid
            ultraGridroomchart.ReadOnly = true;//for Hide the direct Edting in Grid
            ultraGridroomchart.Columns[0].Frozen = true;//to freeze the first column
            
            // Column 1 is added before the day loop, so that Cells[m + 1] already exists when the
            // loop writes to it.
            ultraGridroomchart.Columns.Add("", "");
            ultraGridroomchart.Rows.Add();
            ultraGridroomchart.Rows[0].Frozen = true;
            ultraGridroomchart.Rows[0].Cells[0].Value = cboroomcategory.Text.ToString();
            ultraGridroomchart.Rows[0].Height = 30;
            ultraGridroomchart.Columns[0].DefaultCellStyle.BackColor = Color.Thistle;
            ultraGridroomchart.Rows[0].DefaultCellStyle.BackColor = Color.Thistle;
            DataGridViewCellStyle dcs = new DataGridViewCellStyle();
            ultraGridroomchart.Columns[0].DefaultCellStyle.Font = new Font("", 7, FontStyle.Bold);
            ultraGridroomchart.Rows[0].DefaultCellStyle.Font = new Font("", 7, FontStyle.Bold);

            // The loop is inclusive, so N contracted rooms add N + 1 rows after the one added
            // above. For N = 3 this gives row 0 for dates, rows 1–4 labelled 1 to 4, and row 5,
            // which is hidden below as the pointer row.
            for (m = 0; m <= roomsbycategory[Convert.ToInt16(cboroomcategory.SelectedValue)]; m++)
            {

                ultraGridroomchart.Rows.Add();
                ultraGridroomchart.Rows[m + 1].Cells[0].Value = (m + 1).ToString();
                ultraGridroomchart.Rows[m + 1].Height = 60;

            }

            DateTime initialdate;
            initialdate = dtpFromDate.Value;
            TimeSpan diff = dtpToDate.Value.Subtract(dtpFromDate.Value);
            // Both end dates count: the 1st to the 3rd is a difference of 2 days and gives a
            // daycount of 3.
            int daycount = Convert.ToInt16(diff.Days.ToString()) + 1;

            ultraGridroomchart.Rows[ultraGridroomchart.Rows.Count - 1].Visible = false;
           
            // Each pass adds the next spare column and writes the day's date into the column
            // before it. For the 1st to the 3rd, columns 1–3 get dates and column 4 stays spare;
            // the break on the To date ends the loop on the third pass.
            for (m = 0; m <= daycount; m++)
            {
                ultraGridroomchart.Columns.Add("", "");
                ultraGridroomchart.Rows[0].Cells[m + 1].Value = initialdate.ToShortDateString();
                ultraGridroomchart.Columns[0].Width = 40;
                ultraGridroomchart.Columns[m + 1].Width = 80;
                // The bound is evaluated again on every pass, so the allotment query runs once per
                // allotted room plus once more for each day. The date is parsed back from the
                // header text written just above.
                for (i = 1; i <= noofalowedroomsperday(Convert.ToInt16(CboTo.SelectedValue), Convert.ToDateTime(ultraGridroomchart.Rows[0].Cells[m + 1].Value), Convert.ToInt16(cboroomcategory.SelectedValue)); i++)
                {
                    // Allotted rooms beyond the labelled rows are not painted, which also keeps
                    // the hidden pointer row without a colour.
                    if (i <= ultraGridroomchart.RowCount - 2)
                    {
                        ultraGridroomchart.Rows[i].Cells[m + 1].Style.BackColor = Color.GhostWhite;
                    }
                }

                // Each day starts with row 1 as its next free room.
                ultraGridroomchart.Rows[ultraGridroomchart.Rows.Count - 1].Cells[m + 1].Value = 1;
                //upto the date pages select then break the loop
                if (initialdate == dtpToDate.Value)
                    break;
                //upto the date pages select then break the loop


                initialdate = initialdate.AddDays(1);

            }

            int daycol = 0;
            int colmn = 0;
            int roomrow = 0;
            DataSet dsreservationdetails = getreservationdetails(Convert.ToInt16(cboResort.SelectedValue), Convert.ToInt16(cboroomcategory.SelectedValue), Convert.ToInt16(CboTo.SelectedValue));
            if (dsreservationdetails.Tables[0].Rows.Count > 0)
            {
                for (i = 0; i <= dsreservationdetails.Tables[0].Rows.Count - 1; i++)
                {
                    // Finds the first day column dated on or after the arrival, so an arrival
                    // before the From date lands in column 1. If the arrival is after the last
                    // date, colmn keeps its previous value, and the date test below stops any
                    // painting.
                    for (int j = 1; j <= daycount; j++)
                    {
                        if (Convert.ToDateTime(ultraGridroomchart.Rows[0].Cells[j].Value) >= Convert.ToDateTime(dsreservationdetails.Tables[0].Rows[i][5]))
                        {
                            colmn = j;
                            break;
                        }
                    }
                    int toid = Convert.ToInt16(dsreservationdetails.Tables[0].Rows[i][3].ToString());

                    // Each booked room of the reservation is drawn as its own horizontal bar,
                    // starting at the arrival column and running to its last night; the nights of a
                    // stay before the From date are not drawn.
                    for (m = 1; m <= Convert.ToInt16(dsreservationdetails.Tables[0].Rows[i][2]); m++)
                    {
                        daycol = colmn;
                        // The room row is read once per booked room, from the pointer at the
                        // arrival column, and kept for the whole stay, so each bar stays on a
                        // single row.
                        roomrow = Convert.ToInt16(ultraGridroomchart.Rows[ultraGridroomchart.Rows.Count - 1].Cells[colmn].Value);




                        // j starts past the nights already spent before the From date. An arrival
                        // 2 days before From with 5 nights runs j from 3 to 5 and draws three
                        // cells starting at column 1.
                        for (int j = 1 + Math.Max(0, (dtpFromDate.Value.Date - Convert.ToDateTime(dsreservationdetails.Tables[0].Rows[i][5]).Date).Days); j <= Convert.ToInt16(dsreservationdetails.Tables[0].Rows[i][4]); j++)
                        {
                            // Painting stops at the last column, is skipped for arrivals after the
                            // last date, and keeps to rows below RowCount - 2. With 3 contracted
                            // rooms that means rows 1 to 3.
                            if (daycol <= ultraGridroomchart.ColumnCount - 1 && Convert.ToDateTime(dsreservationdetails.Tables[0].Rows[i][5]) <= Convert.ToDateTime(ultraGridroomchart.Rows[0].Cells[daycount].Value) && roomrow < ultraGridroomchart.RowCount - 2)
                            {
                                ultraGridroomchart.Rows[roomrow].Cells[daycol].Style.BackColor = System.Drawing.Color.Aquamarine;
                                // The cell text has four lines: reservation number, pax count, pax
                                // name and country. The wrap mode set in InitializeComponent lets
                                // the text wrap within the 60-pixel rows.
                                ultraGridroomchart.Rows[roomrow].Cells[daycol].Value = dsreservationdetails.Tables[0].Rows[i][6].ToString() + "\n" + "No of Pax:" + dsreservationdetails.Tables[0].Rows[i][7].ToString() + "\n" + dsreservationdetails.Tables[0].Rows[i][8].ToString().Trim() + "\n" + dsreservationdetails.Tables[0].Rows[i][9].ToString();
                                // Once this cell is taken, the pointer for that day moves to the
                                // next unpainted row, for example from 1 to 2, so the next booking
                                // for that day starts below it.
                                ultraGridroomchart.Rows[ultraGridroomchart.Rows.Count - 1].Cells[daycol].Value = findfreerow(daycol);
                            daycol = daycol + 1;
                        }

                        }
                    }
                    daycol = 0;

                }

            }
            // Drops the spare column left at the right edge by the day loop.
            ultraGridroomchart.Columns.RemoveAt(ultraGridroomchart.Columns.Count - 1);
            this.Cursor = Cursors.Arrow;
        }
        #endregion
        /// <summary>
        /// A valid range reloads operators, resorts and categories in that order; since Resort
        /// already ends by calling roomcategory, the categories are loaded twice. An inverted range
        /// empties the resort and category lists and leaves CboTo as it was.
        /// </summary>
        private void dtpFromDate_ValueChanged(object sender, EventArgs e)
        {
            if (dtpFromDate.Value <= dtpToDate.Value)
            {
                Touroperator();
                Resort();
                roomcategory();
            }
            else
            {
                cboResort.DataSource = null;
                cboroomcategory.DataSource = null;

                cboResort.Items.Clear();
                cboroomcategory.Items.Clear();

            }
        }

        /// <summary>
        /// Same handling as dtpFromDate_ValueChanged, for a change of the To date.
        /// </summary>
        private void dtpToDate_ValueChanged(object sender, EventArgs e)
        {
            if (dtpFromDate.Value <= dtpToDate.Value)
            {
                Touroperator();
                Resort();
                roomcategory();
            }
            else
            {
                cboResort.DataSource = null;
                cboroomcategory.DataSource = null;

                cboResort.Items.Clear();
                cboroomcategory.Items.Clear();
            }
        }
        
        /// <summary>
        /// Checks in turn the date range, operator, resort and category, and puts focus on the
        /// first control that fails. An empty operator or resort list gets its own message instead
        /// of a request to make a selection.
        /// </summary>
        private void cmdShowchart_Click(object sender, EventArgs e)
        {
            if (dtpFromDate.Value <= dtpToDate.Value)
            {
                if (CboTo.SelectedIndex != -1)
                {
                    if (cboResort.SelectedIndex != -1)
                    {
                        if (cboroomcategory.SelectedIndex != -1)
                        {
                            // checkStopSales must come after loadgraph: it only marks cells that
                            // loadgraph left without a value, so booked cells are never
                            // overwritten.
                            loadgraph(0);
                            checkStopSales();

                        }
                        else
                        {  
                            
                            FiesMessageBox.FiesMsgBox.Show("Please select a room category", gstrMessageboxCaption, FiesMessageBox.FiesMsgBox.CYButtons .OK, FiesMessageBox.FiesMsgBox.CYIcon .Error);
                            cboroomcategory.Focus();
                        }
                    }
                    else
                    {   if (cboResort.Items.Count == 0)
                    {
                        FiesMsgBox.Show( "There are no room contract avilable for the selected period,You can't view the chart unit you enter room contract for the selectd Tour Operator.", gstrMessageboxCaption, FiesMsgBox.CYButtons.OK, FiesMsgBox.CYIcon.Error);
                    }
                    else
                    {
                        
                        FiesMessageBox.FiesMsgBox.Show("Please select a resort", gstrMessageboxCaption, FiesMessageBox.FiesMsgBox.CYButtons.OK, FiesMessageBox.FiesMsgBox.CYIcon.Error);
                        
                      }
                        cboResort.Focus();
                    }
              
               }
                else
                {
                    if (CboTo.Items.Count == 0)
                    {
                     FiesMsgBox.Show("There are no reservations for the selected date range", gstrMessageboxCaption,FiesMsgBox.CYButtons.OK,FiesMsgBox.CYIcon.Error);
                    
                    dtpFromDate.Focus();
                    }
                    else
                    {
                    FiesMsgBox.Show("Please select a tour Operator", gstrMessageboxCaption, FiesMsgBox.CYButtons.OK, FiesMsgBox.CYIcon.Error);

                    CboTo.Focus();
                    }
                }
            }

            else
            {
                FiesMessageBox.FiesMsgBox.Show("From date should be lessthan To date", gstrMessageboxCaption, FiesMessageBox.FiesMsgBox.CYButtons.OK, FiesMessageBox.FiesMsgBox.CYIcon.Error);
                dtpFromDate.Focus();
            }

        }
        /// <summary>
        /// For each empty room cell, looks up stop sales for the selected resort and operator on
        /// that column's date. It first checks for a header-wide stop (roomcategory = 0) and, only
        /// if there is none, for a stop listed in the details for the selected category
        /// (roomcategory = 1). A match writes Stop Sales on red. With up to two queries per empty
        /// cell, the cost grows with rooms times days.
        /// </summary>
        private void checkStopSales()
        {

            // This walks the room rows between the header and the hidden pointer row, and every
            // day column through the last one.
            for (int roomrow = 1; roomrow < ultraGridroomchart.Rows.Count - 1; roomrow++)
            {
                for (int daycol = 1; daycol <= ultraGridroomchart.ColumnCount - 1; daycol++)
                {



                    if (ultraGridroomchart.Rows[roomrow].Cells[daycol].Value == null)
                    {
                        string sqlstopsalescommand;
                        SqlDataReader sqlstopsalesdatareader;
                        SqlCommand sqlcommand;
                        // The date is read back from the header text and reformatted as yyyyMMdd
                        // for the @stopdate parameter.
                        string stopdate = string.Format("{0:yyyyMMdd}", Convert.ToDateTime(ultraGridroomchart.Rows[0].Cells[daycol].Value));

                        sqlstopsalescommand = "select CompanyId,StopSalesID,ResortID,FromDate,ToDate,null RoomCategoryID from stopsalesheader  ssh where resortid=@resortid and touroperatorid=@toid and  @stopdate between ssh.fromdate and ssh.todate and roomcategory=0";
                        sqlcommand = new SqlCommand(sqlstopsalescommand, sqlcon1);
                        sqlcommand.Parameters.AddWithValue("@resortid", cboResort.SelectedValue ?? DBNull.Value);
                        sqlcommand.Parameters.AddWithValue("@toid", CboTo.SelectedValue ?? DBNull.Value);
                        sqlcommand.Parameters.AddWithValue("@stopdate", stopdate);
                        // Closing and reopening sqlcon1 releases any reader the previous cell left
                        // open on it, since the reader is not closed after a match.
                        sqlcon1.Close();
                        sqlcon1.Open();
                        sqlstopsalesdatareader = sqlcommand.ExecuteReader();

                        if (sqlstopsalesdatareader.HasRows)
                        {
                            ultraGridroomchart.Rows[roomrow].Cells[daycol].Value = "Stop Sales";
                            ultraGridroomchart.Rows[roomrow].Cells[daycol].Style.BackColor = System.Drawing.Color.Red;
                            ultraGridroomchart.Rows[roomrow].Cells[daycol].Style.ForeColor = System.Drawing.Color.White;
                            // This centres the text of the whole column, not only this cell,
                            // because it sets the column's default style.
                            ultraGridroomchart.Rows[roomrow].Cells[daycol].OwningColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter;
                        }
                        else
                        {
                                sqlstopsalesdatareader.Close();

                                // Detail-level stops apply per category, so this query also
                                // filters on the selected category through stopsalesdetails.
                                sqlstopsalescommand = " select ssh.CompanyId,ssh.StopSalesID,ssh.ResortID,ssd.FromDate,ssd.ToDate,dRoomCategoryID  from stopsalesheader ssh inner join stopsalesdetails ssd on ssh.companyid=ssd.companyid and "
                                + "  ssh.stopsalesid=ssd.stopsalesheadid where resortid=@resortid and  touroperatorid=@toid and  @stopdate "
                                + "between ssd.fromdate and ssd.todate and droomcategoryid=@roomcatid and roomcategory=1";
                            sqlcommand = new SqlCommand(sqlstopsalescommand, sqlcon1);
                            sqlcommand.Parameters.AddWithValue("@resortid", cboResort.SelectedValue ?? DBNull.Value);
                            sqlcommand.Parameters.AddWithValue("@toid", CboTo.SelectedValue ?? DBNull.Value);
                            sqlcommand.Parameters.AddWithValue("@stopdate", stopdate);
                            sqlcommand.Parameters.AddWithValue("@roomcatid", cboroomcategory.SelectedValue ?? DBNull.Value);
                            sqlcon.Close();
                            sqlcon.Open();
                            sqlstopsalesdatareader = sqlcommand.ExecuteReader();

                            if (sqlstopsalesdatareader.HasRows)
                            {
                                ultraGridroomchart.Rows[roomrow].Cells[daycol].Value = "Stop Sales";
                                ultraGridroomchart.Rows[roomrow].Cells[daycol].Style.BackColor = System.Drawing.Color.Red;
                            }
                        }

                    }
                }

            }
        }
        private void button1_Click_1(object sender, EventArgs e)
        {
        }

        private void label5_Click(object sender, EventArgs e)
        {

        }

        /// <summary>
        /// Switches to the unattended full-screen view. timer1 starts rotating resorts and
        /// categories and timer3 starts the clock; the inputs are hidden and the heading and footer
        /// panels are shown. The chart itself is not reloaded here, so the next reload happens on
        /// timer1's first tick.
        /// </summary>
        private void Cmdfullscreen_Click(object sender, EventArgs e)
        {
            if (cboResort.SelectedIndex != -1)
            {      
            
            timer1.Enabled = true;
            timer3.Enabled = true;

            this.BackColor = Color.Black;
            ultraGridroomchart.BackgroundColor = Color.Black;
            lblroomcategoryhead.Text =cboroomcategory .Text;
            lblresortheading.Text =cboResort .Text;
            lbltoheading.Text = CboTo.Text;

            this.FormBorderStyle =FormBorderStyle.None;
            this.WindowState = FormWindowState.Normal;
            this.Height=Screen.PrimaryScreen.Bounds.Height;
            this.Width = Screen.PrimaryScreen.Bounds.Width;
            ultraGridroomchart.Location=new System.Drawing .Point (14,116);
            lblroomcatheading.Location=new System.Drawing .Point(14,100);
            paneldate.Location=new System.Drawing .Point (61,100);
            cboResort.Visible = false;
            cboroomcategory.Visible = false;
            CboTo.Visible = false;
            dtpFromDate.Visible = false;
            dtpToDate.Visible = false;
            cmdShowchart.Visible = false;
            Cmdfullscreen.Visible = false;
            label1.Visible=false;
            label2.Visible = false;
            label3.Visible = false;
            label4.Visible = false;
            label8.Visible = false;
            this.lbldelay.Visible = false;
            this.Cbodelay.Visible = false;
            panelheading.Visible = true;
            panelfooter.Visible = true;

            // A NULL logo becomes an empty string through DBNull's ToString, so the image is only
            // built when a value is stored. The second query reads the same column again, this
            // time as bytes.
            SqlCommand comlogo = new SqlCommand("Select Companylogo from companymaster where companyID=" + companyid + "", sqlconacc);
            string result = comlogo.ExecuteScalar().ToString();
            if (result != "")
            {
                SqlCommand com = new SqlCommand("Select Companylogo from companymaster where companyID=" + companyid + "", sqlconacc);
                byte[] imagebt = (byte[])com.ExecuteScalar();
                MemoryStream ms = new MemoryStream(imagebt);
                // GDI+ keeps reading from the source stream for as long as the Bitmap lives, so
                // the MemoryStream must stay undisposed while pictureBox1 shows the image.
                Bitmap bm = new Bitmap(ms);
                pictureBox1.Image = bm;
            }

              
                WindowState = FormWindowState.Maximized;

     }
            else
            {
  
                 // Same messages as cmdShowchart_Click gives when no resort is selected.
                 if (cboResort.Items.Count == 0)
                    {
                      FiesMsgBox.Show( "There are no room contract avilable for the selected period,You can't view the chart unit you enter room contract for the selectd Tour Operator.", gstrMessageboxCaption, FiesMsgBox.CYButtons.OK, FiesMsgBox.CYIcon.Error);
                    }
                    else
                    {  FiesMsgBox.Show("Please select a resort", gstrMessageboxCaption, FiesMsgBox.CYButtons.OK, FiesMsgBox.CYIcon.Error);}
            
                        cboResort.Focus();
                    }
        
        
        }

        private void Form1_KeyUp(object sender, KeyEventArgs e)
        {
        }


        /// <summary>
        /// button1 is the form's CancelButton, so Escape also lands here. timer1 is only switched
        /// on in Cmdfullscreen_Click, so when it is stopped the form closes. The remaining steps
        /// undo the full-screen view: they stop the timers and restore the colours, border, layout
        /// and hidden controls.
        /// </summary>
        private void button1_Click_2(object sender, EventArgs e)
        {

            if (timer1.Enabled == false)
            {
                Close();
            }
            this.timer1.Enabled = false;
            this.timer2.Enabled = false;
            this.timer3.Enabled = false;
            this.BackColor = Color.Empty;
             ultraGridroomchart.BackgroundColor = Color.White;
            this.BackColor = Color.FromArgb(216, 228, 248);
            this.FormBorderStyle = FormBorderStyle.Sizable;
            this.WindowState = FormWindowState.Maximized;

            ultraGridroomchart.Location = new System.Drawing.Point(14, 122);
            lblroomcatheading.Location = new System.Drawing.Point(14,103);
             paneldate.Location=new System.Drawing .Point (84,103);


            cboResort.Visible = true;
            cboroomcategory.Visible = true;
            CboTo.Visible = true;
            dtpFromDate.Visible = true;
            dtpToDate.Visible = true;
            cmdShowchart.Visible = true;
            Cmdfullscreen.Visible = true;
            label1.Visible = true;
            label2.Visible = true;
            label3.Visible = true;
            label4.Visible = true;
            label8.Visible = true;
            this.lbldelay.Visible = true;
            this.Cbodelay.Visible = true;
            panelheading.Visible = false;
            panelfooter.Visible = false;
        } 

        /// <summary>
        /// Advances the full-screen rotation by one step and redraws. The category index moves on
        /// each tick and wraps to 0 past the end; when the current category is index 0, the resort
        /// moves on first, wrapping after the last one. Setting cboResort.SelectedIndex raises
        /// cboResort_SelectedIndexChanged, which rebuilds the category list before the new index is
        /// applied to it.
        /// </summary>
        private void timer1_Tick(object sender, EventArgs e)
        {
            int resortindex,roomindex;
            resortindex=cboResort .SelectedIndex;
            roomindex=cboroomcategory .SelectedIndex;
            // For example, with 3 categories and index 2 showing, a tick selects index 0. The next
            // tick sees 0, moves to the next resort, rebuilds its categories and selects index 1,
            // or index 0 if that resort has only one category.
            if (roomindex == 0)
            {
                resortindex = resortindex + 1;
                if (resortindex > cboResort.Items.Count - 1)
                {
                    cboResort.SelectedIndex = 0;
                }
                else
                {
                    cboResort.SelectedIndex = resortindex;
                }
 
            }
            roomindex = roomindex + 1;
            if (roomindex > cboroomcategory.Items.Count - 1)
            {
                cboroomcategory.SelectedIndex = 0;
            }
            else
            {
                cboroomcategory.SelectedIndex = roomindex;


            }


            // The heading shows the category description from RoomCategory, whereas
            // Cmdfullscreen_Click showed the combo text.
            SqlCommand cmdcategorydesc = new SqlCommand("select roomcategorydescription from RoomCategory where roomcategoryid=@roomcatid and companyid=" + companyid+"", sqlcon);
            cmdcategorydesc.Parameters.AddWithValue("@roomcatid", cboroomcategory.SelectedValue ?? DBNull.Value);
            lblroomcategoryhead.Text = cmdcategorydesc .ExecuteScalar().ToString();
            lblresortheading.Text = cboResort.Text;

            // Same pair of calls as cmdShowchart_Click, in the same order.
            loadgraph(0);
            checkStopSales();
            
        }

        private void timer2_Tick(object sender, EventArgs e)
        {
        }

        /// <summary>
        /// Ticks every second while in full screen and refreshes the footer date and time.
        /// </summary>
        private void timer3_Tick(object sender, EventArgs e)
        {
         
                lbldate.Text = System.DateTime.Now.ToShortDateString();
                lbltime.Text = System.DateTime.Now.ToShortTimeString();
            

        }

        #region CboTo_SelectedIndexChanged
        /// <summary>
        /// Once the operator list is complete, reloads the resorts for the newly selected operator;
        /// Resort then reloads the categories.
        /// </summary>
        private void CboTo_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (toloaded == true)
            {
                Resort();
            }
        }
#endregion

        #region FuntionResort
        /// <summary>
        /// Lists, sorted by name, the resorts with a non-cancelled contract detail for the selected
        /// operator whose period covers the From date. It binds them to cboResort and then loads
        /// the categories for the resort now selected. Failures show the message and exit the
        /// application.
        /// </summary>
        private void Resort()
        {
            SqlDataAdapter Resortda;
            {
                try
                {
                    this.Cursor = Cursors.WaitCursor;
                    cboResort.DataSource = null;
                    cboResort.Items.Clear();
                    // Set before the new DataSource is bound, because that binding raises the
                    // selection events that cboResort_SelectedIndexChanged must ignore.
                    resortloading = true;

                    Resortda = new SqlDataAdapter("select distinct td.resortid,rn.[name] from TOContractDetail td, TOContractHeader th, Resort rn where ('" + 
                        string.Format("{0:yyyyMMdd}", dtpFromDate.Value) + "'  between td.fromdate and td.todate) and (td.todate<='" + 
                        string.Format("{0:yyyyMMdd}", dtpToDate.Value) + "' or td.todate>='" + 
                        string.Format("{0:yyyyMMdd}", dtpToDate.Value) + "') and td.tocontractid=th.tocontractid and rn.resortid=td.resortid and td.companyid=" + companyid  + 
                        " and th.TOID=" + Convert.ToInt16(CboTo.SelectedValue)+ "  and th.cancelled=0 order by rn.[name]", sqlcon);
                    
                    ds = new DataSet();
                    Resortda.Fill(ds);
                    cboResort.DataSource = ds.Tables[0];
                    cboResort.DisplayMember = ds.Tables[0].Columns[1].ToString();
                    cboResort.ValueMember = ds.Tables[0].Columns[0].ToString();
                    ds.Dispose();
                    Resortda.Dispose();
                    resortloading = false;
                    // Called once here, after resortloading is cleared, for the resort the binding
                    // selected.
                    roomcategory();
                    this.Cursor = Cursors.Arrow;
                }
                catch (Exception ex)
                {
                    FiesMsgBox.Show(ex.Message, gstrMessageboxCaption, FiesMsgBox.CYButtons.OK, FiesMsgBox.CYIcon.Error);

                    Application.Exit();
                }
            }
        }
#endregion

        #region Cbodelay_SelectedIndexChanged
        /// <summary>
        /// The items are seconds, so 05 gives 5000 ms. Until this handler runs, timer1 keeps the
        /// 8000 ms set in InitializeComponent, even though the box shows 5.
        /// </summary>
        private void Cbodelay_SelectedIndexChanged(object sender, EventArgs e)
        {
            timer1.Interval = Convert.ToInt32(Cbodelay.Text) * 1000;
        }
        #endregion

        /// <summary>
        /// Runs on every close, including the Close call in button1_Click_2; disposing each
        /// connection also closes it.
        /// </summary>
        private void FormRoomAllocationResortwise_FormClosing(object sender, FormClosingEventArgs e)
        {
            sqlcon.Dispose();
            sqlconacc.Dispose();
            GC.Collect();
        }

        private void dtpFromDate_KeyUp(object sender, KeyEventArgs e)
        {
            // Enter acts as Tab and moves focus to the next control in tab order: From, To,
            // operator, resort, then category.
            if (e.KeyCode == Keys.Enter)
            {
                SendKeys.Send("{Tab}");
            }
        }

        private void dtpToDate_KeyUp(object sender, KeyEventArgs e)
        {
            // Enter moves focus on, as in dtpFromDate_KeyUp.
            if (e.KeyCode == Keys.Enter)
            {
                SendKeys.Send("{Tab}");
            }
        }

        private void CboTo_KeyUp(object sender, KeyEventArgs e)
        {
            // Enter moves focus on, as in dtpFromDate_KeyUp.
            if (e.KeyCode == Keys.Enter)
            {
                SendKeys.Send("{Tab}");
            }
        }

        private void cboResort_KeyUp(object sender, KeyEventArgs e)
        {
            // Enter moves focus on, as in dtpFromDate_KeyUp.
            if (e.KeyCode == Keys.Enter)
            {
                SendKeys.Send("{Tab}");
            }
        }

        private void cboroomcategory_SelectedIndexChanged(object sender, EventArgs e)
        {

        }

        private void cboroomcategory_KeyUp(object sender, KeyEventArgs e)
        {
            // Enter moves focus on, as in dtpFromDate_KeyUp.
            if (e.KeyCode == Keys.Enter)
            {
                SendKeys.Send("{Tab}");
            }
        }

        private void cmdShowchart_KeyUp(object sender, KeyEventArgs e)
        {
        }

        private void Cbodelay_KeyUp(object sender, KeyEventArgs e)
        {
            // Enter moves focus on, as in dtpFromDate_KeyUp.
            if (e.KeyCode == Keys.Enter)
            {
                SendKeys.Send("{Tab}");
            }
        }

        private void ultraGridroomchart_KeyUp(object sender, KeyEventArgs e)
        {
            // In the chart, the Tab sent for Enter moves the current cell to the next cell,
            // because a DataGridView handles Tab itself unless StandardTab is set.
            if (e.KeyCode == Keys.Enter)
            {
                SendKeys.Send("{Tab}");
            }
        }
    }
}
