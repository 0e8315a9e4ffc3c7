/*
 * Runs a keyword search across the transaction types the user ticks in the tree, shows matching
 * records in the grid, and opens a chosen record in its own editing component. cmdfindNow_Click
 * calls Clsdatabase.searchdb once per checked type, merging every reply into one DataSet, then
 * hands it to gridsearchresult, which keeps only rows where a column from index 3 on passes the
 * chosen match test. While building that grid table it calls addMatchedField, which fills
 * matchedFields; ultraExplorerBar1_GroupClick later reads those slots to build the Search Results
 * pane, whose items filter the grid. The shared stopsearch flag, polled after Application.DoEvents
 * calls, lets the Stop button end a search that runs on the UI thread. Double-clicking a row runs
 * a security check and opens the matching component with connection settings read from the
 * "conres" setting.
 */
using System;
using System.Data;
using System.Windows.Forms;
using System.Text.RegularExpressions;
using System.Configuration;
namespace search
{
    public partial class FrmSearching : Form
    {
        /// <summary>
        /// Passed to searchdb, securityCheck and each opened component as the company; the caller
        /// must set it before Load.
        /// </summary>
        public int companyid;
        public int intrefaceid;
        /// <summary>
        /// Passed to securityCheck and to each opened component as the user.
        /// </summary>
        public int userid;

        /// <summary>
        /// Handed to each opened component as its process or product date.
        /// </summary>
        public DateTime prosdate;
        /// <summary>
        /// Caption for every message box here and the one passed to opened components.
        /// </summary>
        public string mesagecaption;
        public string ProjectKey;
        /// <summary>
        /// Only the value "All" has an effect: Load then checks the root "Transactions" node.
        /// </summary>
        public string trans;
        /// <summary>
        /// One slot per child node of treeViewTrans, in node order; each holds the '-'-joined
        /// column names that matched for that type. Slots stay null until the first Find Now sets
        /// them to "".
        /// </summary>
        string[] matchedFields = new string[9];
        public bool blnFirst;
        /// <summary>
        /// Set by the Stop button and read after each Application.DoEvents call in the search and
        /// formatting loops; whoever reads it as true resets it to false.
        /// </summary>
        public bool stopsearch=false;
        Clsdatabase dbcon;
        /// <summary>
        /// Read once in Load to show or hide the status bar.
        /// </summary>
        public Boolean statusbarvisible;
        public FrmSearching()
        {
            InitializeComponent();
        }
       
        /// <summary>
        /// Builds the nine child nodes once per form load. Their order is a contract:
        /// cmdfindNow_Click, addMatchedField and the Search Results pane all address a type by its
        /// child index, for example index 0 is Flight Schedule and slot 0 of matchedFields.
        /// </summary>
        private void FrmSearching_Load(object sender, EventArgs e)
        {
            if (statusbarvisible == true)
                stsBar.Visible = true;
            else if (statusbarvisible == false)
                stsBar.Visible = false;
            
            blnFirst = true;
            // The root is checked before the children exist, and the AfterCheck handler is empty,
            // so children start unchecked either way; a checked root counts as all types in
            // GroupClick.
            if (trans == "All")
                treeViewTrans.Nodes[0].Checked = true;

            // The key strings "1" to "9" and the image index both follow the child position plus
            // one, picking images 1 to 9 of imageList1.
            treeViewTrans.Nodes[0].Nodes.Add("1", "Flight Schedule", 1);
            treeViewTrans.Nodes[0].Nodes.Add("2", "Rates", 2);
            treeViewTrans.Nodes[0].Nodes.Add("3", "Special Offer", 3);
            treeViewTrans.Nodes[0].Nodes.Add("4", "Stop Sales", 4);
            treeViewTrans.Nodes[0].Nodes.Add("5", "Resort Contracts", 5);
            treeViewTrans.Nodes[0].Nodes.Add("6", "To Contracts", 6);
            treeViewTrans.Nodes[0].Nodes.Add("7", "Reservation", 7);
            treeViewTrans.Nodes[0].Nodes.Add("8", "Client Handling", 8);
            treeViewTrans.Nodes[0].Nodes.Add("9", "Ticket Handling", 9);
            
            // Without these the selected image would fall back to the tree's SelectedImageIndex of
            // 0, so each child would switch to the root's image when selected.
            treeViewTrans.Nodes[0].Nodes[0].SelectedImageIndex = 1;
            treeViewTrans.Nodes[0].Nodes[1].SelectedImageIndex = 2;
            treeViewTrans.Nodes[0].Nodes[2].SelectedImageIndex = 3;
            treeViewTrans.Nodes[0].Nodes[3].SelectedImageIndex = 4;
            treeViewTrans.Nodes[0].Nodes[4].SelectedImageIndex = 5;
            treeViewTrans.Nodes[0].Nodes[5].SelectedImageIndex = 6;
            treeViewTrans.Nodes[0].Nodes[6].SelectedImageIndex = 7;
            treeViewTrans.Nodes[0].Nodes[7].SelectedImageIndex = 8;
            treeViewTrans.Nodes[0].Nodes[8].SelectedImageIndex = 9;
            
            treeViewTrans.ExpandAll();
        }

        private void treeViewTrans_AfterSelect(object sender, TreeViewEventArgs e)
        {
        }

        private void ultraExplorerBar1_ItemClick(object sender, Infragistics.Win.UltraWinExplorerBar.ItemEventArgs e)
        {
            MessageBox.Show(e.Item.Text);
        }

        
        private void button1_Click(object sender, EventArgs e)
        {
            MessageBox.Show("asdasdasd");
        }

        private void treeViewTrans_AfterCheck(object sender, TreeViewEventArgs e)
        {
            
        }

        /// <summary>
        /// Rebuilds the Search Results pane from scratch on every click of that group, so it
        /// reflects the current checkboxes and the fields recorded by the latest search. Clicks on
        /// the other two groups do nothing here.
        /// </summary>
        private void ultraExplorerBar1_GroupClick(object sender, Infragistics.Win.UltraWinExplorerBar.GroupEventArgs e)
        {
            if (e.Group.Text == "Search Results")
            {
                ultraExplorerBarSearchResult.Groups.Clear();
                // The first group always holds a single item that clears every grid filter when
                // clicked.
                ultraExplorerBarSearchResult.Groups.Add("Show All Transactions", "Show All Transactions");
                ultraExplorerBarSearchResult.Groups["Show All Transactions"].Items.Add("Show All Transactions", "Show All Transactions");
                // The loop index doubles as the matchedFields slot, which is why node order and
                // slot order must agree.
                for (int i = 0; i <= treeViewTrans.Nodes[0].Nodes.Count - 1; i++)
                {
                        // A checked root adds all nine groups, even for types that were not
                        // searched; their slots are then empty and they get only the "Show All"
                        // item.
                        if (treeViewTrans.Nodes[0].Nodes[i].Checked == true || treeViewTrans.Nodes[0].Checked == true)
                        {
                            ultraExplorerBarSearchResult.Groups.Add(treeViewTrans.Nodes[0].Nodes[i].Text,treeViewTrans.Nodes[0].Nodes[i].Text);
                            // Split on '-' always leaves an empty last element after the trailing
                            // '-'. The loop stops one element short to drop it. For example,
                            // "Name-Code-" splits into three parts with upper bound 2, so only j =
                            // 0 and 1 are added. An empty matchedFields slot adds no field items, only "Show
                            // All".
                            string[] fieldnames = (matchedFields[i] ?? "").Split('-');
                            for (int j = 0; j <= fieldnames.GetUpperBound(0) - 1; j++)
                                ultraExplorerBarSearchResult.Groups[treeViewTrans.Nodes[0].Nodes[i].Text].Items.Add(fieldnames[j], fieldnames[j]);
                            // Added last in every group; ultraExplorerBarSearchResult_ItemClick
                            // treats this text as filtering by the group's transaction name alone.
                            ultraExplorerBarSearchResult.Groups[treeViewTrans.Nodes[0].Nodes[i].Text].Items.Add("Show All", "Show All");
                        }
                    }
            }
        }

        /// <summary>
        /// Runs the whole search synchronously on the UI thread; it is also reached from the Enter
        /// key in the search box. Nothing is searched and a message is shown if neither the root
        /// nor any child is checked.
        /// </summary>
        private void cmdfindNow_Click(object sender, EventArgs e)
        {
            // A checked root is enough to pass this check; the searches below each test only their
            // own child's checkbox.
            Boolean blnFind = false;
            if (treeViewTrans.Nodes[0].Checked == true)
                blnFind = true;
            else
            {
                for (int i = 0; i <= treeViewTrans.Nodes[0].Nodes.Count - 1; i++)
                    if (treeViewTrans.Nodes[0].Nodes[i].Checked == true)
                        blnFind = true;
            }
            if(blnFind)
            {
            // Filters left from a previous result pane click would otherwise hide rows of the new
            // result.
            ultraGridSercch.DisplayLayout.Bands[0].ColumnFilters.ClearAllFilters();
          // Clears any Stop click made while no search was running, so it cannot cut this search
          // short.
          stopsearch = false;
          Clsdatabase objdb=new Clsdatabase();
          int inttype=0;
          ultraGridSercch.Visible=true;
          // Maps the radio button to the match-type code sent to searchdb: Starts Like 1, Matches
          // Exactly 2, Contains 4. The same buttons are read again in gridsearchresult to choose
          // the local test.
          if(optStartsLike.Checked==true)
          inttype=1;
          else if(optMatchesLike.Checked==true)
          inttype=2;
          else if(optContains.Checked==true)
          inttype=4;
          // Collects every searchdb reply through Merge, so gridsearchresult reads them all from
          // Tables[0] as one table.
          DataSet dsresult = new DataSet();
          // matchedFields is reset on every search, so the Search Results pane lists only fields from this
          // run.
          for (int i = 0; i <= matchedFields.GetUpperBound(0); i++)
              matchedFields[i] = "";
          // Each block below follows one pattern: show the type on the progress bar, search it,
          // pump messages, and stop early if requested. The blocks run in the order Flight
          // Schedule, Rates, Special Offer, Stop Sales, To Contracts, Resort Contracts, Client
          // Handling, Ticket Handling, Reservation, which sets the row order of the merged table.
          if (treeViewTrans.Nodes[0].Nodes[0].Checked == true)
          {
              dsresult.Merge(objdb.searchdb("Flight Schedule", cboSearchText.Text, inttype, 1506, companyid));

              // Lets pending clicks, including Stop, run between two database calls while this
              // handler still holds the UI thread.
              Application.DoEvents();
              if (stopsearch == true)
              {
                  stopsearch = false;
                  // A stop still formats and shows what was found so far, but this return skips
                  // the column hiding and sizing at the end of the method.
                  ultraGridSercch.DataSource = gridsearchresult(dsresult);
                  return;
              }
          }
          
         
          if (treeViewTrans.Nodes[0].Nodes[1].Checked == true)
          {
              ultraProgressBarFimd.Text = "Searching " + treeViewTrans.Nodes[0].Nodes[1].Text;
              dsresult.Merge(objdb.searchdb("Rates", cboSearchText.Text, inttype,1002,companyid));
              Application.DoEvents();
              if (stopsearch == true)
              {
                  stopsearch = false;
                  ultraGridSercch.DataSource = gridsearchresult(dsresult);
                  return;
              }
          }
          if (treeViewTrans.Nodes[0].Nodes[2].Checked == true)
          {
              ultraProgressBarFimd.Text = "Searching " + treeViewTrans.Nodes[0].Nodes[2].Text;
              dsresult.Merge(objdb.searchdb("Special Offer", cboSearchText.Text, inttype,1509,companyid));
              Application.DoEvents();
              if (stopsearch == true)
              {
                  stopsearch = false;
                  ultraGridSercch.DataSource = gridsearchresult(dsresult);
                  return;
              }
          }
          if (treeViewTrans.Nodes[0].Nodes[3].Checked == true)
          {
              ultraProgressBarFimd.Text = "Searching " + treeViewTrans.Nodes[0].Nodes[3].Text;
              dsresult.Merge(objdb.searchdb("Stop Sales", cboSearchText.Text, inttype,1818,companyid));
              Application.DoEvents();
              if (stopsearch == true)
              {
                  stopsearch = false;
                  ultraGridSercch.DataSource = gridsearchresult(dsresult);
                  return;
              }
          }
          // Child index 5 is searched before index 4, so To Contracts rows come ahead of Resort
          // Contracts rows.
          if (treeViewTrans.Nodes[0].Nodes[5].Checked == true)
          {
              ultraProgressBarFimd.Text = "Searching " + treeViewTrans.Nodes[0].Nodes[5].Text;
              dsresult.Merge(objdb.searchdb("To Contracts", cboSearchText.Text, inttype,1502,companyid));
              Application.DoEvents();
              if (stopsearch == true)
              {
                  stopsearch = false;
                  ultraGridSercch.DataSource = gridsearchresult(dsresult);
                  return;
              }
          }
          if (treeViewTrans.Nodes[0].Nodes[4].Checked == true)
          {
              ultraProgressBarFimd.Text = "Searching " + treeViewTrans.Nodes[0].Nodes[4].Text;
              dsresult.Merge(objdb.searchdb("Resort Contracts", cboSearchText.Text, inttype,1501,companyid));
              Application.DoEvents();
              if (stopsearch == true)
              {
                  stopsearch = false;
                  ultraGridSercch.DataSource = gridsearchresult(dsresult);
                  return;
              }
          }
          if (treeViewTrans.Nodes[0].Nodes[7].Checked == true)
          {
              ultraProgressBarFimd.Text = "Searching " + treeViewTrans.Nodes[0].Nodes[7].Text;
              dsresult.Merge(objdb.searchdb("Client Handling", cboSearchText.Text, inttype, 1507, companyid));

              Application.DoEvents();
              if (stopsearch == true)
              {
                  stopsearch = false;
                  ultraGridSercch.DataSource = gridsearchresult(dsresult);
                  return;
              }
          }
          if (treeViewTrans.Nodes[0].Nodes[8].Checked == true)
          {
              ultraProgressBarFimd.Text = "Searching " + treeViewTrans.Nodes[0].Nodes[8].Text;
              dsresult.Merge(objdb.searchdb("Ticket Handling", cboSearchText.Text, inttype, 1008, companyid));
              Application.DoEvents();
              if (stopsearch == true)
              {
                  stopsearch = false;
                  ultraGridSercch.DataSource = gridsearchresult(dsresult);
                  return;
              }
          }
          // Child index 6 is searched last, after indexes 7 and 8.
          if (treeViewTrans.Nodes[0].Nodes[6].Checked == true)
          {
              ultraProgressBarFimd.Text = "Searching " + treeViewTrans.Nodes[0].Nodes[6].Text;
              dsresult.Merge(objdb.searchdb("Reservation", cboSearchText.Text, inttype, 1009, companyid));
              Application.DoEvents();
              if (stopsearch == true)
              {
                  stopsearch = false;
                  ultraGridSercch.DataSource = gridsearchresult(dsresult);
                  return;
              }
          }
          
         
          // gridsearchresult resets matchedFields contents through addMatchedField and may itself
          // stop early on a second Stop click.
          ultraGridSercch.DataSource = gridsearchresult(dsresult);
          // Columns 0 and 1 carry the two ids that ultraGridSercch_DoubleClickRow reads from
          // Cells[0] and Cells[1], so they stay in the data while hidden.
          ultraGridSercch.DisplayLayout.Bands[0].Columns[0].Hidden = true;
          ultraGridSercch.DisplayLayout.Bands[0].Columns[1].Hidden = true;
          ultraGridSercch.DisplayLayout.Bands[0].Columns[3].Width = 1000;
          
          this.Height = 480;
          this.Width = 477;
            }
          else
              MessageBox.Show("Please Select atransaction",mesagecaption);
        }

        /// <summary>
        /// Only raises the flag; it takes effect at the next DoEvents check in cmdfindNow_Click or
        /// gridsearchresult.
        /// </summary>
        private void cmdstop_Click(object sender, EventArgs e)
        {
            stopsearch = true;
        }

        /// <summary>
        /// Turns the merged search reply into the four-column grid table, adding one output row per
        /// matching column. Input columns 0, 1 and 2 are copied through as ids and transaction
        /// name, and only columns from index 3 on are tested against the search text.
        /// </summary>
        private DataSet gridsearchresult(DataSet ds)
        {
            DataSet dstoret = new DataSet();
            // Overwritten at the start of every input row, so this first value is never used.
            string strTaskNames="<-->";
            dstoret.Tables.Add("Result");
            dstoret.Tables[0].Columns.Add("intreid", typeof(int));
            dstoret.Tables[0].Columns.Add("trnmid", typeof(int));
            dstoret.Tables[0].Columns.Add("Transaction Name", typeof(string));
            dstoret.Tables[0].Columns.Add("Results Found in", typeof(string));
          
            // An empty reply with no table gets an empty one, so the Rows.Count reads below return
            // zero instead of failing.
            if (ds.Tables.Count == 0)
                ds.Tables.Add();
            ultraProgressBarFimd.Minimum = 0;
            // With 1 row the maximum is 0, and with 5 rows it is 4, matching the last value of i
            // assigned below.
            if (ds.Tables[0].Rows.Count - 1 > 0)
                ultraProgressBarFimd.Maximum = ds.Tables[0].Rows.Count - 1;
            else
                ultraProgressBarFimd.Maximum = 0;
            
            ultraProgressBarFimd.Text = "Formating Searched Data";
         
            for (int i = 0; i <= ds.Tables[0].Rows.Count - 1; i++)
            {
                // Reset per input row, so the matched column names gather only within one record.
                // For example, a row matching in columns Name and then Code yields two output
                // rows, with "--Name--" and then "--Name--Code--" in the Results Found in column.
                strTaskNames = "--";
                Application.DoEvents();
                ultraProgressBarFimd.Value = i;
                // A Stop here returns the rows built so far; the match count text and the message
                // picture below are then skipped.
                if (stopsearch == true)
                {
                    stopsearch = false;
                    return dstoret;
                }
                Application.DoEvents();
                // Starting at 3 keeps the id and name columns out of the text test.
                for (int j = 3; j <= ds.Tables[0].Columns.Count - 1; j++)
                {
                    // The cell is trimmed and upper-cased but the search text is only upper-cased,
                    // so leading or trailing spaces typed into the box must also be in the data.
                    // The three tests are separate ifs, each guarded by its own radio button, and
                    // only one button is checked at a time, so one test applies.
                    if (ds.Tables[0].Rows[i][j].ToString().Trim().ToUpper() == cboSearchText.Text.ToUpper() && optMatchesLike.Checked == true)
                    {
                        addMatchedField(ds.Tables[0].Columns[j].ColumnName, ds.Tables[0].Rows[i][2].ToString());
                        // The name is appended before the row is built, so each output row shows
                        // all columns matched so far in this input row.
                        strTaskNames = strTaskNames + ds.Tables[0].Columns[j].ColumnName + "--";
                        DataRow datarow;
                        datarow = dstoret.Tables[0].NewRow();
                        datarow[0] = ds.Tables[0].Rows[i][0];
                        datarow[1] = ds.Tables[0].Rows[i][1];
                        datarow[2] = ds.Tables[0].Rows[i][2];
                        datarow[3] = strTaskNames;
                        dstoret.Tables[0].Rows.Add(datarow);
                    }
                    // An empty search text matches every tested column here, since any string
                    // starts with the empty string.
                    if (ds.Tables[0].Rows[i][j].ToString().Trim().ToUpper().StartsWith(cboSearchText.Text.ToUpper()) == true && optStartsLike.Checked == true)
                    {
                        addMatchedField(ds.Tables[0].Columns[j].ColumnName, ds.Tables[0].Rows[i][2].ToString());
                        strTaskNames = strTaskNames + ds.Tables[0].Columns[j].ColumnName + "--";
                        DataRow datarow;
                        datarow = dstoret.Tables[0].NewRow();
                        datarow[0] = ds.Tables[0].Rows[i][0];
                        datarow[1] = ds.Tables[0].Rows[i][1];
                        datarow[2] = ds.Tables[0].Rows[i][2];
                        datarow[3] = strTaskNames;
                        dstoret.Tables[0].Rows.Add(datarow);
                    }
                    // As with Starts Like, an empty search text is contained in every cell, so
                    // every tested column matches.
                    if (ds.Tables[0].Rows[i][j].ToString().Trim().ToUpper().Contains(cboSearchText.Text.ToUpper()) == true && optContains.Checked == true)
                    {
                        addMatchedField(ds.Tables[0].Columns[j].ColumnName, ds.Tables[0].Rows[i][2].ToString());

                        strTaskNames = strTaskNames + ds.Tables[0].Columns[j].ColumnName + "--";
                        DataRow datarow;
                        datarow = dstoret.Tables[0].NewRow();
                        datarow[0] = ds.Tables[0].Rows[i][0];
                        datarow[1] = ds.Tables[0].Rows[i][1];
                        datarow[2] = ds.Tables[0].Rows[i][2];
                        datarow[3] = strTaskNames;

                        dstoret.Tables[0].Rows.Add(datarow);
                    }
                }
            }
            // Counts output rows, so a record that matched in three columns is counted three
            // times.
            ultraProgressBarFimd.Text=dstoret.Tables[0].Rows.Count.ToString()+" Matching Transactions found";
            // Stays visible until the mouse enters the grid, which runs
            // ultraGridSercch_MouseEnter.
            pictureBoxMessage.Visible=true;
            return dstoret;
        }

        /// <summary>
        /// Resets only the search box and progress bar; the grid rows, matchedFields and the Search
        /// Results pane keep the last search until Find Now runs again.
        /// </summary>
        private void cmdNewSearch_Click(object sender, EventArgs e)
        {
            cboSearchText.Text = "";
            ultraProgressBarFimd.Value = 0;
            ultraProgressBarFimd.Text = "";
            cboSearchText.Focus();
        }

        private void ultraGridSercch_InitializeLayout(object sender, Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs e)
        {
        }

        /// <summary>
        /// Records each field name that matched for a transaction type, so the Search Results pane
        /// can list it later. The transaction text from column 2 picks the matchedFields slot. Slot order must
        /// match the node order in treeViewTrans, because the pane reads matchedFields[i] for node i. Names
        /// are joined with '-'; for example "Name" then "Code" gives "Name-Code-". The Contains
        /// test skips repeats, but a name that is a substring of one already stored is skipped too.
        /// </summary>
        void addMatchedField(string result, string transaction)
        {
            // The name is matched exactly and case-sensitively against the nine node texts; any
            // other transaction text falls through every case and nothing is recorded.
            switch (transaction)
            {
                case "Flight Schedule":
                    {
                        if(matchedFields[0].Contains(result)==false)
                        matchedFields[0] = matchedFields[0] + result + "-";
                        break;
                    }
                case "Rates":
                    {
                        if (matchedFields[1].Contains(result) == false)
                        matchedFields[1] = matchedFields[1] + result + "-";
                        break;
                    }
                case "Special Offer":
                    {
                        if (matchedFields[2].Contains(result) == false)
                        matchedFields[2] = matchedFields[2] + result + "-";
                        break;
                    }
                case "Stop Sales":
                    {
                        if (matchedFields[3].Contains(result) == false)
                        matchedFields[3] = matchedFields[3] + result + "-";
                        break;
                    }
                case "Resort Contracts":
                    {
                        if (matchedFields[4].Contains(result) == false)
                        matchedFields[4] = matchedFields[4] + result + "-";
                        break;
                    }
                case "To Contracts":
                    {
                        if (matchedFields[5].Contains(result) == false)
                        matchedFields[5] = matchedFields[5] + result + "-";
                        break;
                    }
                case "Reservation":
                    {
                        if (matchedFields[6].Contains(result) == false)
                        matchedFields[6] = matchedFields[6] + result + "-";
                        break;
                    }
                case "Client Handling":
                    {
                        if (matchedFields[7].Contains(result) == false)
                        matchedFields[7] = matchedFields[7] + result + "-";
                        break;
                    }
                case "Ticket Handling":
                    {
                        if (matchedFields[8].Contains(result) == false)
                        matchedFields[8] = matchedFields[8] + result + "-";
                        break;
                    }

            }
        }

        /// <summary>
        /// Filters the grid by the pane item the user clicks, using the group text as the
        /// transaction name in column 2 and the item text as the matched field in column 3.
        /// </summary>
        private void ultraExplorerBarSearchResult_ItemClick(object sender, Infragistics.Win.UltraWinExplorerBar.ItemEventArgs e)
        {
            // Clearing first keeps conditions from earlier clicks from stacking with the new ones.
            ultraGridSercch.DisplayLayout.Bands[0].ColumnFilters.ClearAllFilters();
            // For example, clicking "Show All" under the Rates group adds Like "" on column 3 and
            // Like "Rates" on column 2.
            if (e.Item.Text == "Show All")
            {
                ultraGridSercch.DisplayLayout.Bands[0].ColumnFilters[3].FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, "");
                ultraGridSercch.DisplayLayout.Bands[0].ColumnFilters[2].FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, e.Item.Group.Text);
            }
            else if(e.Item.Text == "Show All Transactions")
            {
                ultraGridSercch.DisplayLayout.Bands[0].ColumnFilters.ClearAllFilters();
            }
            else
            {
                // A field item such as "Code" under Rates adds Like "Code" on Results Found in and
                // Like "Rates" on Transaction Name.
                ultraGridSercch.DisplayLayout.Bands[0].ColumnFilters[3].FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, e.Item.Text);
                ultraGridSercch.DisplayLayout.Bands[0].ColumnFilters[2].FilterConditions.Add(Infragistics.Win.UltraWinGrid.FilterComparisionOperator.Like, e.Item.Group.Text);
            }
        }

        /// <summary>
        /// Enter in the search box runs the same search as the Find Now button.
        /// </summary>
        private void cboSearchText_KeyDown(object sender, KeyEventArgs e)
        {
            if (e.KeyCode == Keys.Return)
                cmdfindNow_Click(cmdfindNow, EventArgs.Empty);
        }

        private void cboSearchText_SelectedIndexChanged(object sender, EventArgs e)
        {

        }

        private void treeViewTrans_AfterSelect_1(object sender, TreeViewEventArgs e)
        {

        }

        /// <summary>
        /// button1 is also the form's CancelButton, so Escape closes the form through this handler
        /// as well.
        /// </summary>
        private void button1_Click_1(object sender, EventArgs e)
        {
            Close();
        }

        private void ultraGridSercch_DoubleClick(object sender, EventArgs e)
        {
            
        }

        /// <summary>
        /// Opens the double-clicked record in the editing component for its type. Cell 0 holds the
        /// id that is checked against securityCheck and matched against a fixed number per branch,
        /// and cell 1 holds the record id handed to the component.
        /// </summary>
        private void ultraGridSercch_DoubleClickRow(object sender, Infragistics.Win.UltraWinGrid.DoubleClickRowEventArgs e)
        {
            dbcon = new Clsdatabase();
            AppSettingsReader configurationAppSettings = new AppSettingsReader();
            string conn = "";
            // Reads the connection string stored under the "conres" key of the application
            // settings.
            conn = ((string)(configurationAppSettings.GetValue("conres", conn.GetType())));
            string[] arrconnectstring = new string[5];

            // Splits on ';' into parts and each part on '='; for example "server=S;database=D"
            // fills slot 0 with S and slot 1 with D and leaves slots 2 and 3 null. Only the keys
            // server, database, user and pwd, matched exactly and case-sensitively, are kept.
            string[] conbuild = conn.Split(';');
            for (int i = 0; i <= conbuild.GetUpperBound(0); i++)
            {
                string[] conarray = conbuild[i].Split('=');
                for (int j = 0; j <= conarray.GetUpperBound(0); j++)
                {
                    switch (conarray[0])
                    { 
                        case "server":
                            arrconnectstring[0] = conarray[1];
                            break;
                        case "database":
                            arrconnectstring[1] = conarray[1];
                            break;
                        case "user":
                            arrconnectstring[2] = conarray[1];
                            break;
                        case "pwd":
                            arrconnectstring[3] = conarray[1];
                            break;
                    }
                }
            }
            
             // Each branch calls securityCheck again before comparing the id; branches are tried
             // in order and the first that passes both tests runs.
             if (dbcon.securityCheck(Convert.ToInt32(e.Row.Cells[0].Text.ToString()), companyid, userid) == true && Convert.ToInt32(e.Row.Cells[0].Text.ToString()) == 1502)
            {
            }
            else if (dbcon.securityCheck(Convert.ToInt32(e.Row.Cells[0].Text.ToString()), companyid, userid) == true && Convert.ToInt32(e.Row.Cells[0].Text.ToString()) == 1506)
            {
                // 1506 is the same number cmdfindNow_Click passes to searchdb for Flight Schedule.
                FlightSchedule.clsFlightShedule objfs = new FlightSchedule.clsFlightShedule();
                objfs.database = arrconnectstring[1];
                objfs.Server = arrconnectstring[0];
                objfs.userid = arrconnectstring[2];
                objfs.password = arrconnectstring[3];
                objfs.dtProcessDate = prosdate;
                objfs.intCompanyID = (short)companyid;
                objfs.intUserID = (short)userid;
                objfs.masterIdEdit = Convert.ToInt32(e.Row.Cells[1].Text.ToString());
                objfs.strMsgBoxCaption = mesagecaption;
                objfs.strProjectKey = ProjectKey;
                objfs.intInterfaceId = 1506;

                // Every component gets the four connection parts in the same slot order: server 0,
                // database 1, user 2, password 3.
                objfs.edit();
            }
            else if (dbcon.securityCheck(Convert.ToInt32(e.Row.Cells[0].Text.ToString()), companyid, userid) == true && Convert.ToInt32(e.Row.Cells[0].Text.ToString()) == 1507)
            {
                ClientHandling.clsClient objclient = new ClientHandling.clsClient();
                objclient.database = arrconnectstring[1];
                objclient.Server = arrconnectstring[0];
                objclient.userid = arrconnectstring[2];
                objclient.password = arrconnectstring[3];
                objclient.dtProcessDate = prosdate;
                objclient.gintCompanyID = (short)companyid;
                objclient.gintUserID = (short)userid;
                objclient.intClientID = Convert.ToInt32(e.Row.Cells[1].Text.ToString());
                objclient.strMsgboxCaption = mesagecaption;
                objclient.strProjectKey = ProjectKey;
               objclient.Edit();
            }
            else if (dbcon.securityCheck(Convert.ToInt32(e.Row.Cells[0].Text.ToString()), companyid, userid) == true && Convert.ToInt32(e.Row.Cells[0].Text.ToString()) == 1818)
            {
                // Besides the record id, this component also receives it as intMasterEditid and
                // gets intEditMode set to 1 before edit is called.
                StopSales.clsStopSales objstopsales = new StopSales.clsStopSales();
                objstopsales.database = arrconnectstring[1];
                objstopsales.server = arrconnectstring[0];
                objstopsales.Userid = arrconnectstring[2];
                objstopsales.password = arrconnectstring[3];
                objstopsales.dtProcessDate = prosdate;
                objstopsales.gintCompanyID = (short)companyid;
                objstopsales.gintUserID = (short)userid;
                objstopsales.intstopsalesid = Convert.ToInt32(e.Row.Cells[1].Text.ToString());
                objstopsales.strMsgboxCaption = mesagecaption;
                objstopsales.strProjectKey = ProjectKey;
                objstopsales.intMasterEditid = objstopsales.intstopsalesid;
                objstopsales.intEditMode = 1;
                objstopsales.edit();
            }
            else if (dbcon.securityCheck(Convert.ToInt32(e.Row.Cells[0].Text.ToString()), companyid, userid) == true && Convert.ToInt32(e.Row.Cells[0].Text.ToString()) == 1509)
            {
                SpecialRate.clsSpecialRate objspecialrate = new SpecialRate.clsSpecialRate();
                objspecialrate.database = arrconnectstring[1];
                objspecialrate.Server = arrconnectstring[0];
                objspecialrate.userid = arrconnectstring[2];
                objspecialrate.password = arrconnectstring[3];
                objspecialrate.dtProcessDate = prosdate;
                objspecialrate.intCompanyID = (short)companyid;
                objspecialrate.intUserID = (short)userid;
                objspecialrate.editMaster = Convert.ToInt32(e.Row.Cells[1].Text.ToString());
                objspecialrate.strMsgBoxCaption = mesagecaption;
                objspecialrate.strProjectKey = ProjectKey;
                objspecialrate.edit();
            }
            else if (dbcon.securityCheck(Convert.ToInt32(e.Row.Cells[0].Text.ToString()), companyid, userid) == true && Convert.ToInt32(e.Row.Cells[0].Text.ToString()) == 1501)
            {
                SolviVik.clsResortContract objresortcontract = new SolviVik.clsResortContract();
                objresortcontract.database = arrconnectstring[1];
                objresortcontract.Server = arrconnectstring[0];
                objresortcontract.userid = arrconnectstring[2];
                objresortcontract.password = arrconnectstring[3];
                objresortcontract.dtmProductDate = prosdate;
                objresortcontract.intCompanyID = (short)companyid;
                objresortcontract.intUserID = (short)userid;
                objresortcontract.ResortConID = Convert.ToInt32(e.Row.Cells[1].Text.ToString());
                objresortcontract.MsgBoxCaption = mesagecaption;
                objresortcontract.strProjectKey = ProjectKey;
                objresortcontract.Edit();
            }
            else
            {
                // Reached whenever no branch both passes securityCheck and matches its id, so the
                // message also appears for any id that none of the branches above names.
                MessageBox.Show("You dont have sufficient rights to view this transaction", mesagecaption);
            }
        }

        /// <summary>
        /// Hides the result-count picture that gridsearchresult shows after a finished search.
        /// </summary>
        private void ultraGridSercch_MouseEnter(object sender, EventArgs e)
        {
            pictureBoxMessage.Visible = false;
        }
    }
}
