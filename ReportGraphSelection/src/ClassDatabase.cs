/*
 * Carries a company, user, interface id, project key, date, caption and graph type into a new
 * graph selection form, and answers whether a user may open a given interface by looking for an
 * uppercase P in that user's stored rights. Callers must set the properties before calling show,
 * because show copies only the values held at that moment.
 */
using System;
using System.Data.SqlClient;
using System.Configuration;

namespace ReportGraphSelection
{
    /// <summary>
    /// Holds the graph parameters and checks user rights against UserRightsDetails. Both
    /// connections are opened and closed again in the constructor; securitycheck opens sqlcon only while it runs.
    /// </summary>
    public class ClassDatabase
    {
        private int intCompanyid;
        private int intuserid;
        private string searchprojectkey;
        private DateTime packagedate;
        private string gstmessagecaption;
        private string gstrgraphtype;
        private int intinterfaceid;
        SqlConnection sqlcon;
        SqlConnection sqlconacc;
        public ClassDatabase()
        {
            AppSettingsReader appReader = new AppSettingsReader();
            string connect = "";
            // Reads the conres appSettings entry. AppSettingsReader throws if the key is absent,
            // so a missing entry makes construction fail before any connection object exists.
            connect = appReader.GetValue("conres", connect.GetType()).ToString();
            sqlcon = new SqlConnection(connect);
            // Opening and closing at once makes an unreachable server or a bad connection string
            // throw here, not at the first query.
            sqlcon.Open();
            sqlcon.Close();
            connect=appReader.GetValue("conacc", connect.GetType()).ToString();
            sqlconacc = new SqlConnection(connect);
            sqlconacc.Open();
            sqlconacc.Close();

        }

        public int Companyid
        {
            get {return intCompanyid; }
            set { intCompanyid= value; }
        }

        public string graphtype
        {
            get { return gstrgraphtype; }
            set { gstrgraphtype = value; }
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
        /// Each call creates a separate non-modal form. That form's Load handler then resets
        /// graphtype to TOPP, so the graph type copied here does not survive into the form.
        /// </summary>
        public void show()
        {
            FrmGraphSelection frm = new FrmGraphSelection();
            frm.companyid = intCompanyid;
            frm.intrefaceid = intinterfaceid;
            frm.userid = intuserid;
            frm.mesagecaption = gstmessagecaption;
            frm.ProjectKey=projectkey;
            frm.prosdate = packagedate;
            frm.graphtype = gstrgraphtype;
            frm.Show();
        }

        /// <summary>
        /// Returns true only when the functionrights text of the matching row contains an uppercase
        /// P. The test is case-sensitive, so "VP" passes and "vp" fails. With no matching row or a
        /// NULL column, the value converts to an empty string and the result is false.
        /// </summary>
        public bool securitycheck(int companyid, int userid, int intrefaceid)
        {
            string gstrfunctionrights;
            SqlCommand sscommand = new SqlCommand("select functionrights from UserRightsDetails where userid=@userid and interfaceid=@interfaceid and companyid=@companyid", sqlcon);
            sscommand.Parameters.AddWithValue("@userid", userid);
            sscommand.Parameters.AddWithValue("@interfaceid", intrefaceid);
            sscommand.Parameters.AddWithValue("@companyid", companyid);
            sqlcon.Open();
            try
            {
                gstrfunctionrights = Convert.ToString(sscommand.ExecuteScalar());
            }
            finally
            {
                // Closing in finally frees the connection even when the query throws, and the
                // exception still reaches the caller.
                sqlcon.Close();
            }
            if (gstrfunctionrights.Contains("P"))
            {
                return true;
            }
            else
            {
                return false;
            }
        }
    }
}
