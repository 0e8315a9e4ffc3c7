/*
 * Does the search window's database work over one SQL Server connection, built from the "conres"
 * setting. The constructor opens and closes that connection once, so a bad setting fails at once.
 * show copies the session properties into a new window. searchdb builds one parameterized query
 * per transaction type and fills a DataSet. securityCheck reads the user's rights string. Both
 * methods share the connection field and expect it to be closed when they are called: the adapter
 * in searchdb opens and closes it, and securityCheck opens it itself and closes it in a finally
 * block.
 */
using System;
using System.Configuration;
using System.Data;
using System.Data.SqlClient;

namespace search
{
    /// <summary>
    /// Launcher and data access of the search window. The hub sets the session values and calls
    /// show(); the window calls searchdb for each checked transaction type and securityCheck before
    /// it opens a found record. The reservation connection comes from the "conres" setting.
    /// </summary>
    public class Clsdatabase
    {
        private int intCompanyid;
        private int intuserid;
        private string searchprojectkey;
        private DateTime packagedate;
        private string gstmessagecaption;
        private int intinterfaceid;
        /// <summary>
        /// This connection lives as long as the object and is left closed between calls; calling
        /// securityCheck while it is open would throw on Open.
        /// </summary>
        SqlConnection sqlcon;

        /// <summary>
        /// AppSettingsReader.GetValue throws when the conres key is missing. The Open-then-Close
        /// pair makes an unreachable server or bad connection string fail here, before any search.
        /// </summary>
        public Clsdatabase()
        {
            AppSettingsReader appReader = new AppSettingsReader();
            string connect = "";
            connect = appReader.GetValue("conres", connect.GetType()).ToString();
            sqlcon = new SqlConnection(connect);
            sqlcon.Open();
            sqlcon.Close();
        }

        /// <summary>
        /// These six properties only store values. In this class only show reads them; searchdb and
        /// securityCheck take their ids as arguments instead.
        /// </summary>
        public int Companyid
        {
            get { return intCompanyid; }
            set { intCompanyid = value; }
        }
        public int userid
        {
            get { return intuserid; }
            set { intuserid = value; }
        }
        public string projectkey
        {
            get { return searchprojectkey; }
            set { searchprojectkey = value; }
        }
        public DateTime packeadate
        {
            get { return packagedate; }
            set { packagedate = value; }
        }
        public string messagecaption
        {
            get { return gstmessagecaption; }
            set { gstmessagecaption = value; }
        }
        public int intrefaceid
        {
            get { return intinterfaceid; }
            set { intinterfaceid = value; }
        }

        /// <summary>
        /// Opens a search window that carries this object's session values.
        /// </summary>
        public void show()
        {
            // Each call makes a separate window. The values are copied now, so changing a property
            // later does not reach a window that is already open.
            FrmSearching frm = new FrmSearching();
            frm.companyid = intCompanyid;
            frm.intrefaceid = intinterfaceid;
            frm.userid = intuserid;
            frm.mesagecaption = gstmessagecaption;
            frm.ProjectKey = searchprojectkey;
            frm.prosdate = packagedate;
            // Show is non-modal, so this method returns while the window stays open.
            frm.Show();
        }

        /// <summary>
        /// Finds the records of one transaction type whose text fields, tour operator or resort match
        /// searchstring. matchtype: 1 starts with, 2 matches exactly, 4 contains (3 as 1). Each row
        /// holds the interface id, the record id and the transaction type (the tree's text, which the
        /// window groups its results by), then the searched fields.
        /// </summary>
        public DataSet searchdb(string searchtran, string searchstring, int matchtype, int searchintrefaceid, int intCompanyid)
        {
            // A null search string becomes empty. With matchtype 4 that gives the pattern "%",
            // which matches every non-null searched field.
            string likevar = searchstring ?? "";
            // For searchstring "Sun": matchtype 1 or 3 gives "Sun%" and 4 gives "%Sun%". Matchtype
            // 2, or any other number, keeps "Sun" as it is, so LIKE matches exactly, unless the
            // text itself holds % or _ wildcards.
            switch (matchtype)
            {
                case 1:
                case 3:
                    likevar = likevar + "%";
                    break;
                case 4:
                    likevar = "%" + likevar + "%";
                    break;
            }
            // These subqueries are spliced into most queries below and reuse @like and @companyid.
            // A record is therefore also found when its tour operator's or resort's name matches
            // the pattern.
            string toids = "select toid from touroperator where toname like @like and companyid=@companyid";
            string resortids = "select resortid from resort where name like @like and companyid=@companyid";
            string query = "";
            // The names are matched exactly and case-sensitively. Any other name leaves query
            // empty and returns a DataSet with no tables.
            switch (searchtran)
            {
                case "Flight Schedule":
                    // Flight schedules are searched only on their own columns; no tour operator or
                    // resort lookup applies.
                    query = "select @interfaceid as 'Intrefaceid',flightsheduleid as 'Tranid',@transaction as 'Transaction', validfrom as 'Valid From',validto as 'Valid To',arrfltno as 'Arrival Flight No',arrfltday as 'Arrival Day',arrfrom as 'Arrival From',depfltno as 'Dep Floght No',depfltday as 'Dep Day',depto AS 'Dep To',aircrafttype as 'Aircraft Type',Remark as 'Remarks' from FlightSchedules where (arrfltno like @like or arrfltday like @like or arrfrom like @like or depfltno like @like or depfltday like @like or depto like @like or aircrafttype like @like or route like @like or remark like @like) and companyid=@companyid";
                    break;
                case "Rates":
                    // The two halves are joined with union all. Rate sheets with tobit 0 have no
                    // tour operator and get an empty column. Those with tobit 1 are joined to
                    // touroperator for its name. The result columns take their names from the
                    // first half, so that column is named toname. Only sprate 0 sheets are listed
                    // here.
                    query = "select @interfaceid as 'Intrefaceid',ratesheetid as 'Tranid',@transaction as 'Transaction',rs.ratesheetcode as 'Rates Sheet Code',rs.ratesheetdesc as 'Description',rs.notes as 'Notes','' as toname ,resort.name as 'Resort Name' from RateSheetHeader rs,resort resort where (rs.ratesheetcode like @like or rs.ratesheetdesc like @like or rs.notes like @like or rs.toid in(" + toids + ") or rs.resortid in(" + resortids + ")) and (rs.companyid=@companyid and rs.sprate=0 and rs.resortid=resort.resortid and rs.tobit=0) union all select @interfaceid as 'Intrefaceid',rs.ratesheetid as 'Tranid',@transaction as 'Transaction',rs.ratesheetcode as 'Rates Sheet Code',rs.ratesheetdesc as 'Description',rs.notes as 'Notes',toop.toname as 'To Name',resort.name as 'Resort Name' from RateSheetHeader rs,touroperator toop,resort resort where (rs.ratesheetcode like @like or rs.ratesheetdesc like @like or rs.notes like @like or rs.toid in(" + toids + ") or rs.resortid in(" + resortids + ")) and (rs.companyid=@companyid and rs.sprate=0 and rs.toid=toop.toid and rs.resortid=resort.resortid and rs.tobit=1)";
                    break;
                case "Special Offer":
                    // Same shape as Rates, but it lists only rate sheets with sprate 1.
                    query = "select @interfaceid as 'Intrefaceid',ratesheetid as 'Tranid',@transaction as 'Transaction',rs.ratesheetcode as 'Rates Sheet Code',rs.ratesheetdesc as 'Description',rs.notes as 'Notes','' as toname ,resort.name as 'Resort Name' from RateSheetHeader rs,resort resort where (rs.ratesheetcode like @like or rs.ratesheetdesc like @like or rs.notes like @like or rs.toid in(" + toids + ") or rs.resortid in(" + resortids + ")) and (rs.companyid=@companyid and rs.sprate=1 and rs.resortid=resort.resortid and tobit=0) union all select @interfaceid as 'Intrefaceid',rs.ratesheetid as 'Tranid',@transaction as 'Transaction',rs.ratesheetcode as 'Rates Sheet Code',rs.ratesheetdesc as 'Description',rs.notes as 'Notes',toop.toname as 'To Name',resort.name as 'Resort Name' from RateSheetHeader rs,touroperator toop,resort resort where (rs.ratesheetcode like @like or rs.ratesheetdesc like @like or rs.notes like @like or rs.toid in(" + toids + ") or rs.resortid in(" + resortids + ")) and (rs.companyid=@companyid and rs.sprate=1 and rs.toid=toop.toid and rs.resortid=resort.resortid and tobit=1)";
                    break;
                case "Stop Sales":
                    // Inner joins to touroperator and resort leave out any stop sale whose
                    // operator or resort row is missing. Cancelled stop sales are excluded.
                    query = "select @interfaceid as 'Intrefaceid',stopsalesid as 'Tranid',@transaction as 'Transaction',ss.stopsalesno as 'Stop Sales No',ss.remarks as 'Remarks' ,toop.toname as 'To Name',resort.name as 'Resort Name' from StopSalesHeader ss ,touroperator toop,resort resort where (ss.remarks like @like or ss.stopsalesno like @like or ss.touroperatorid in(" + toids + ") or ss.resortid in(" + resortids + ")) and (ss.cancelled=0 and ss.companyid=@companyid and ss.touroperatorid=toop.toid and ss.resortid=resort.resortid)";
                    break;
                case "To Contracts":
                    // Only contracts that are not cancelled and whose tour operator row exists are
                    // returned.
                    query = "select @interfaceid as 'Intrefaceid',tocontractid as 'Tranid',@transaction as 'Transaction',tch.remarks as 'Remarks',tch.contractno as 'To Contract no',tch.signedby as 'Signed by',toop.toname as 'To Name' from TOContractHeader tch ,touroperator toop where (tch.remarks like @like or tch.contractno like @like or tch.signedby like @like or tch.toid in(" + toids + ")) and tch.cancelled=0 and tch.companyid=@companyid and tch.toid=toop.toid";
                    break;
                case "Resort Contracts":
                    // Only contracts that are not cancelled and whose resort row exists are
                    // returned.
                    query = "select @interfaceid as 'Intrefaceid',rch.rescontractid as 'Tranid',@transaction as 'Transaction',rch.remarks as 'Remarks',rch.contractno as 'Resort Contract no',rch.signedby as 'Signed by',resort.name as 'Resort Name' from resortContractHeader rch ,resort resort where (rch.remarks like @like or rch.contractno like @like or rch.signedby like @like or rch.resortid in(" + resortids + ")) and rch.cancelled=0 and rch.companyid=@companyid and rch.resortid=resort.resortid";
                    break;
                case "Client Handling":
                    // This joins ClientDetails, so a header that matches on its own fields comes
                    // back once per detail row. A header with three detail lines gives three rows.
                    query = "select @interfaceid as 'Intrefaceid',ch.clientheaderid as 'Tranid',@transaction as 'Transaction',ch.remarks as 'Remarks',ch.clienthandlingno as 'client Handling no' ,ch.bookingrefno as 'Booking Ref No',cd.paxname as 'Pax Name',toop.toname as 'To Name',resort.name as 'Resort Name' from ClientHeader ch,ClientDetails cd,touroperator toop,resort resort where (remarks like @like or ch.clienthandlingno like @like or ch.bookingrefno like @like or cd.paxname like @like or ch.toid in(" + toids + ") or cd.resortid in(" + resortids + ")) and ch.cancelled=0 and ch.companyid=@companyid and ch.clientheaderid=cd.clientheaderid and ch.toid=toop.toid and cd.resortid=resort.resortid";
                    break;
                case "Ticket Handling":
                    // Tranid here is the reservation id. The tour operator and resort come from
                    // the linked ReservationHeader row, not from the ticket.
                    query = "select @interfaceid as 'Intrefaceid',rth.reservationid as 'Tranid',@transaction as 'Transaction',rth.ticketconfirmno as 'Ticket No',rth.contactperson as 'Pax Name',rth.remarks as 'Remarks',rth.status as 'Status',toop.toname as 'To Name',resort.name as 'Resort Name' from ReservationTicketHandling rth ,ReservationHeader rh,touroperator toop,resort resort where (rth.ticketconfirmno like @like or rth.contactperson like @like or rth.remarks like @like or rth.status like @like or rh.toid in(" + toids + ") or rh.resortid in(" + resortids + ")) and rth.companyid=@companyid and rth.reservationid=rh.reservationid and rh.toid=toop.toid and rh.resortid=resort.resortid";
                    break;
                case "Reservation":
                    // This yields one row per passenger, so a reservation with two passengers that
                    // matches on its number gives two rows. The company filter is on the passenger
                    // rows.
                    query = "select @interfaceid as 'Intrefaceid',rh.reservationid as 'Tranid',@transaction as 'Transaction' ,rh.reservationno as 'Reservation No',rh.resortrequestno as 'Resort Req No',rh.toreqno as 'To Req No' ,rh.resortconfirmrefno as 'Resort Confurm no',rh.resortremarks as 'Remarks',rh.specialrequest as 'Specila Request',rp.paxname as 'Pax Name',toop.toname as 'To Name',resort.name as 'Resort Name' from ReservationHeader rh, ReservationPaxDetails rp,touroperator toop,resort resort where (rh.reservationid like @like OR rh.reservationno like @like OR rh.resortrequestno like @like OR rh.toreqno like @like OR rh.resortconfirmrefno like @like OR rh.resortremarks like @like OR rh.specialrequest like @like OR rp.paxname like @like or rh.toid in(" + toids + ") or rh.resortid in(" + resortids + ")) and rp.companyid=@companyid and rp.reservationid=rh.reservationid and rh.toid=toop.toid and rh.resortid=resort.resortid";
                    break;
            }
            DataSet dataset = new DataSet();
            if (query == "")
                return dataset;
            // Fill opens the closed connection and closes it again when it finishes.
            SqlDataAdapter da = new SqlDataAdapter(query, sqlcon);
            da.SelectCommand.Parameters.AddWithValue("@interfaceid", searchintrefaceid);
            da.SelectCommand.Parameters.AddWithValue("@transaction", searchtran);
            da.SelectCommand.Parameters.AddWithValue("@like", likevar);
            da.SelectCommand.Parameters.AddWithValue("@companyid", intCompanyid);
            // The rows go into a table named "Table". A search with no matches still gives that
            // table, with no rows.
            da.Fill(dataset);
            return dataset;
        }

        /// <summary>
        /// True when the user's function rights on the interface include edit ("E").
        /// </summary>
        public bool securityCheck(int interfaceid, int companyid, int userid)
        {
            // ExecuteScalar returns the first column of the first row, or null when the user has
            // no rights row for this interface.
            SqlCommand cmd = new SqlCommand("Select FunctionRights from userrightsdetails where companyid = @companyid and userid = @userid and interfaceid = @interfaceid", sqlcon);
            cmd.Parameters.AddWithValue("@companyid", companyid);
            cmd.Parameters.AddWithValue("@userid", userid);
            cmd.Parameters.AddWithValue("@interfaceid", interfaceid);
            // A command does not open its own connection, unlike the adapter. The finally block
            // closes the connection even when the query throws.
            sqlcon.Open();
            string rights;
            try
            {
                // Convert.ToString turns null or DBNull into an empty string, so a missing row
                // makes the check below false instead of throwing.
                rights = Convert.ToString(cmd.ExecuteScalar());
            }
            finally
            {
                sqlcon.Close();
            }
            // The match is case-sensitive and can sit anywhere in the string: "VE" or "AEV"
            // passes, "e" does not.
            return rights.Contains("E");
        }
    }
}
