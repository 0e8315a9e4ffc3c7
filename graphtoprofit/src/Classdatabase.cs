/*
 * Holds the settings a graph window needs and runs the report queries that feed it. The
 * constructor reads two connection strings from application settings and test-opens both. The
 * twelve query methods then build SQL text from their arguments and fill a new DataSet through the
 * second connection. They come in pairs over the vwreservationprofit view: one ranks tour
 * operators or resorts by profit, room nights or income within a date range, and the other totals
 * the same measure per invoice date for the company. Callers set the properties first, then call
 * show, which copies them into a new FrmGraph and opens it modally.
 */
#pragma warning disable 1591

namespace graphtoprofit
{
   using System;
   using System.Data;
   using System.Data.SqlClient ; 
  using System.Windows.Forms;
  public class Classdatabase
  {
      /// <summary>
      /// The fields down to intinterfaceid are read only by their property getters and by show;
      /// none of the query methods read them.
      /// </summary>
      int intCompanyid ;
       int intuserid ;
      string searchprojectkey;
       System.DateTime packagedate;
      string gstmessagecaption;
      string gstrgraphtype;
      int intinterfaceid;
      /// <summary>
      /// Built from the conres setting and left closed once the constructor finishes.
      /// </summary>
      System.Data.SqlClient.SqlConnection sqlcon;
      /// <summary>
      /// Built from the conacc setting and passed to every query adapter. It can stay closed
      /// between calls because SqlDataAdapter.Fill opens a closed connection itself and closes it
      /// again when done.
      /// </summary>
      System.Data.SqlClient.SqlConnection sqlconacc;
      /// <summary>
      /// Both connections are opened and closed here, so a missing or bad setting throws before any caller can use
      /// the object.
      /// </summary>
      public Classdatabase()
      {
          // AppSettingsReader.GetValue throws if the key is missing from the configuration file.
          // Passing value.GetType() asks for the setting as a string.
          System.Configuration.AppSettingsReader appReader = new System.Configuration.AppSettingsReader();
          string value = "";
          value = ((string)appReader.GetValue("conres", value.GetType()));
          sqlcon = new System.Data.SqlClient.SqlConnection(value);
          sqlcon.Open();
          sqlcon.Close();
          // The same local is reused for the second key, conacc, whose connection is the one every
          // query method uses.
          value = ((string)appReader.GetValue("conacc", value.GetType()));
          sqlconacc = new System.Data.SqlClient.SqlConnection(value);
          sqlconacc.Open();
          sqlconacc.Close();
      }
      public int Companyid
      {
          get { return intCompanyid; }
          set { intCompanyid = value; }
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
          get { return  searchprojectkey;}
          set{searchprojectkey=value;}
      }
      /// <summary>
      /// Backs the value that show passes on as FrmGraph.prosdate.
      /// </summary>
      public System.DateTime packeadate
      {
          get { return  packagedate;}
          set{packagedate=value;}
      }
      public string messagecaption
      {
          get { return  gstmessagecaption;}
          set{gstmessagecaption=value;}
      }
      public int intrefaceid
      {
          get { return  intinterfaceid;}
          set{intinterfaceid=value;}
      }
      /// <summary>
      /// Set the properties before calling this, because each call builds a new FrmGraph from the
      /// current field values. ShowDialog blocks until the user closes the form, so show returns
      /// only after that.
      /// </summary>
      public void show()
      {
          graphtoprofit.FrmGraph frm = new graphtoprofit.FrmGraph();
          frm.companyid = intCompanyid;
          frm.intrefaceid = intinterfaceid;
          frm.userid = intuserid;
          frm.mesagecaption = gstmessagecaption;
          // Goes through the projectkey property, which returns the searchprojectkey field.
          frm.ProjectKey =projectkey;
          frm.prosdate = packagedate;
          frm.graphtype = gstrgraphtype;

          frm.ShowDialog();
      }
      /// <summary>
      /// Ranks tour operators by profit for one company between fromdate and todate, with both
      /// bounds inclusive through &gt;= and &lt;=. Profit per operator is the sum of five
      /// differences, invoiced minus billed, for accommodation, transfer, supplement, facility and
      /// miscellaneous amounts. For example, invoiced 1000 and billed 700 for accommodation, with
      /// every other part zero, gives 300. Rows are sorted by profit descending, so counts = 5
      /// returns the five highest.
      /// </summary>
      public System.Data.DataSet graph_Tour_operator_Performance_Profit(int counts,System.DateTime fromdate,System.DateTime todate,int compnayid)
      {
          System.Data.SqlClient.SqlDataAdapter FillAdapter;

           System.Data.DataSet dataset  = new DataSet();
          // Each date is written inside quotes as eight digits, year then month then day, with no
          // separators. Operators are joined by toid and grouped by toname, so view rows with no
          // matching operator drop out, and two operators with the same name merge into one row.
          // If every value of a summed column is NULL within a group, that group's Profit is NULL.
          FillAdapter = new SqlDataAdapter("select top "+counts+"tope.toname as 'To Name',(sum(vwrespr.invoiceaccrate)-sum(vwrespr.billaccomodationrates)) + (sum(vwrespr.InvTransferAmount)-sum(vwrespr.BillTransferAmount))+(sum(vwrespr.invSuppamount)-sum(vwrespr.billSuppamount))+(sum(vwrespr.InvFacilityAmont)-sum(vwrespr.billFacilityAmont))+(sum(vwrespr.invoiceMiscAmount)-sum(vwrespr.BillMiscAmount)) as'Profit' from vwreservationprofit vwrespr,reservation.dbo.touroperator tope where (vwrespr.invoicedate>='"+String.Format("{0:yyyyMMdd}",fromdate)+"' and vwrespr.invoicedate<='"+String.Format("{0:yyyyMMdd}",todate)+"') and vwrespr.companyid="+compnayid+" and tope.toid=vwrespr.toid group by tope.toname order by Profit desc" , sqlconacc);
          // Sets a timeout of 1000 seconds. Queries without this line keep the SqlCommand default
          // of 30 seconds.
          FillAdapter.SelectCommand.CommandTimeout = 1000;
          // Fill puts the result into a single table, which the adapter names Table by default.
          FillAdapter.Fill(dataset);
          return dataset ;
      }
      /// <summary>
      /// Uses the same profit formula and date filter, but totals the whole company per invoice
      /// date instead of per operator, newest date first. There is no top clause, so every invoice
      /// date in the range comes back.
      /// </summary>
      public System.Data.DataSet graph_Tour_operator_Performance_Profit_Company(int counts,System.DateTime fromdate,System.DateTime todate,int compnayid)
      {
          System.Data.SqlClient.SqlDataAdapter FillAdapter;

           System.Data.DataSet dataset  = new DataSet();
          // The first column is the first 12 characters of invoicedate as text and has no alias,
          // so read it by position. Grouping uses the full invoicedate value, so two rows can
          // share a label if their dates differ after those characters.
          FillAdapter = new SqlDataAdapter("select  left(vwrespr.invoicedate,12),(sum(vwrespr.invoiceaccrate)-sum(vwrespr.billaccomodationrates)) + (sum(vwrespr.InvTransferAmount)-sum(vwrespr.BillTransferAmount))+(sum(vwrespr.invSuppamount)-sum(vwrespr.billSuppamount))+(sum(vwrespr.InvFacilityAmont)-sum(vwrespr.billFacilityAmont))+(sum(vwrespr.invoiceMiscAmount)-sum(vwrespr.BillMiscAmount)) as'Profit' from vwreservationprofit vwrespr where (vwrespr.invoicedate>='"+String.Format("{0:yyyyMMdd}",fromdate)+"' and vwrespr.invoicedate<='"+String.Format("{0:yyyyMMdd}",todate)+"') and vwrespr.companyid="+compnayid+" group by vwrespr.invoicedate  order by vwrespr.invoicedate desc" , sqlconacc);
          // Also raised to 1000 seconds.
          FillAdapter.SelectCommand.CommandTimeout = 1000;
          FillAdapter.Fill(dataset);
          return dataset;
      }
      /// <summary>
      /// Ranks operators by room nights, the sum of invoicebednight, using the same date filter,
      /// join and name grouping as the profit ranking. This query and all the queries after it run
      /// with the default command timeout.
      /// </summary>
      public System.Data.DataSet graph_Tour_operator_Performance_Room_nights(int counts,System.DateTime fromdate,System.DateTime todate,int compnayid )
      {
          System.Data.SqlClient.SqlDataAdapter FillAdapter;

           System.Data.DataSet dataset  = new DataSet();
          FillAdapter = new SqlDataAdapter("select top "+counts+" tope.toname as 'TO Name',sum(vwrespr.invoicebednight) as 'RoomNights' from vwreservationprofit vwrespr,reservation.dbo.touroperator tope where (vwrespr.invoicedate>='"+String.Format("{0:yyyyMMdd}",fromdate)+"' and vwrespr.invoicedate<='"+String.Format("{0:yyyyMMdd}",todate)+"') and vwrespr.companyid="+compnayid+" and tope.toid=vwrespr.toid group by tope.toname order by RoomNights desc " , sqlconacc);
          FillAdapter.Fill(dataset);
          return dataset ;
      }
      /// <summary>
      /// Totals room nights per invoice date for the company, newest first, with the same unaliased
      /// 12-character date label.
      /// </summary>
      public System.Data.DataSet graph_Tour_operator_Performance_Room_nights_Company(int counts,System.DateTime fromdate,System.DateTime todate,int compnayid )
      {
          System.Data.SqlClient.SqlDataAdapter FillAdapter;

           System.Data.DataSet dataset  = new DataSet();
          FillAdapter = new SqlDataAdapter("select left(vwrespr.invoicedate,12),sum(vwrespr.invoicebednight) as 'RoomNights' from vwreservationprofit vwrespr where (vwrespr.invoicedate>='"+String.Format("{0:yyyyMMdd}",fromdate)+"' and vwrespr.invoicedate<='"+String.Format("{0:yyyyMMdd}",todate)+"') and vwrespr.companyid="+compnayid+"  group by vwrespr.invoicedate order by vwrespr.invoicedate desc " , sqlconacc);
          FillAdapter.Fill(dataset);
          return dataset;
      }
      /// <summary>
      /// Ranks operators by income, which is the five invoiced amounts summed with nothing billed
      /// subtracted. For example, invoiced 1000 and billed 700 gives Income 1000, where Profit
      /// would be 300.
      /// </summary>
      public System.Data.DataSet graph_Tour_operator_Performance_Income(int counts,System.DateTime fromdate,System.DateTime todate,int compnayid)
      {
          System.Data.SqlClient.SqlDataAdapter FillAdapter;
           System.Data.DataSet dataset  = new DataSet();
          FillAdapter = new SqlDataAdapter("select top "+counts+" tope.toname as 'To Name',sum(vwrespr.invoiceaccrate) + sum(vwrespr.InvTransferAmount)+sum(vwrespr.invSuppamount)+sum(vwrespr.InvFacilityAmont)+sum(vwrespr.invoiceMiscAmount) as'Income' from vwreservationprofit vwrespr,reservation.dbo.touroperator tope where (vwrespr.invoicedate>='"+String.Format("{0:yyyyMMdd}",fromdate)+"' and vwrespr.invoicedate<='"+String.Format("{0:yyyyMMdd}",todate)+"') and vwrespr.companyid="+compnayid+" and tope.toid=vwrespr.toid group by tope.toname order by Income desc" , sqlconacc);
          FillAdapter.Fill(dataset);
          return dataset;
      }
      /// <summary>
      /// Totals company income per invoice date, newest first, with no row limit.
      /// </summary>
      public System.Data.DataSet graph_Tour_operator_Performance_Income_Company(int counts,System.DateTime fromdate,System.DateTime todate,int compnayid)
      {
          System.Data.SqlClient.SqlDataAdapter FillAdapter;
           System.Data.DataSet dataset  = new DataSet();
          FillAdapter = new SqlDataAdapter("select left(vwrespr.invoicedate,12),sum(vwrespr.invoiceaccrate) + sum(vwrespr.InvTransferAmount)+sum(vwrespr.invSuppamount)+sum(vwrespr.InvFacilityAmont)+sum(vwrespr.invoiceMiscAmount) as'Income' from vwreservationprofit vwrespr where (vwrespr.invoicedate>='"+String.Format("{0:yyyyMMdd}",fromdate)+"' and vwrespr.invoicedate<='"+String.Format("{0:yyyyMMdd}",todate)+"') and vwrespr.companyid="+compnayid+"  group by vwrespr.invoicedate order by vwrespr.invoicedate desc" , sqlconacc);
          FillAdapter.Fill(dataset);
          return dataset;
      }
      //-------// For Resort Profit Graph
      public System.Data.DataSet graph_Resort_Performance_Profit(int counts,System.DateTime fromdate,System.DateTime todate,int compnayid)
      {
          System.Data.SqlClient.SqlDataAdapter FillAdapter;

           System.Data.DataSet dataset  = new DataSet();
          FillAdapter = new SqlDataAdapter("select top "+counts+" resort.name as 'Resort Name',(sum(vwrespr.invoiceaccrate)-sum(vwrespr.billaccomodationrates))+ (sum(vwrespr.InvTransferAmount)-sum(vwrespr.BillTransferAmount))+(sum(vwrespr.invSuppamount)-sum(vwrespr.billSuppamount))+(sum(vwrespr.InvFacilityAmont)-sum(vwrespr.billFacilityAmont))+(sum(vwrespr.invoiceMiscAmount)-sum(vwrespr.BillMiscAmount)) as'Profit' from vwreservationprofit vwrespr,reservation.dbo.resort resort where (vwrespr.invoicedate>='"+String.Format("{0:yyyyMMdd}",fromdate)+"' and vwrespr.invoicedate<='"+String.Format("{0:yyyyMMdd}",todate)+"') and vwrespr.companyid="+compnayid+" and resort.resortid=vwrespr.resortid group by resort.name order by Profit desc" , sqlconacc);
          FillAdapter.Fill(dataset);
          return dataset ;
      }
      /// <summary>
      /// Its query text matches graph_Tour_operator_Performance_Profit_Company apart from the
      /// timeout, so both return the same per-date totals.
      /// </summary>
      public System.Data.DataSet graph_Resort_Performance_Profit_Company(int counts,System.DateTime fromdate,System.DateTime todate,int compnayid)
      {
          System.Data.SqlClient.SqlDataAdapter FillAdapter;

           System.Data.DataSet dataset  = new DataSet();
          FillAdapter = new SqlDataAdapter("select left(vwrespr.invoicedate,12),(sum(vwrespr.invoiceaccrate)-sum(vwrespr.billaccomodationrates))+ (sum(vwrespr.InvTransferAmount)-sum(vwrespr.BillTransferAmount))+(sum(vwrespr.invSuppamount)-sum(vwrespr.billSuppamount))+(sum(vwrespr.InvFacilityAmont)-sum(vwrespr.billFacilityAmont))+(sum(vwrespr.invoiceMiscAmount)-sum(vwrespr.BillMiscAmount)) as'Profit' from vwreservationprofit vwrespr where (vwrespr.invoicedate>='"+String.Format("{0:yyyyMMdd}",fromdate)+"' and vwrespr.invoicedate<='"+String.Format("{0:yyyyMMdd}",todate)+"') and vwrespr.companyid="+compnayid+" group by vwrespr.invoicedate order by vwrespr.invoicedate desc" , sqlconacc);
          FillAdapter.Fill(dataset);
          return dataset ;
      }
      /// <summary>
      /// Ranks resorts by summed invoicebednight, highest first, keeping the top counts rows.
      /// </summary>
      public System.Data.DataSet graph_Resort_Performance_Room_nights(int counts,System.DateTime fromdate,System.DateTime todate,int compnayid )
      {
          System.Data.SqlClient.SqlDataAdapter FillAdapter;

           System.Data.DataSet dataset  = new DataSet();
          FillAdapter = new SqlDataAdapter("select top "+counts+" resort.name as 'Resort Name',sum(vwrespr.invoicebednight) as 'RoomNights' from vwreservationprofit vwrespr,reservation.dbo.resort resort where (vwrespr.invoicedate>='"+String.Format("{0:yyyyMMdd}",fromdate)+"' and vwrespr.invoicedate<='"+String.Format("{0:yyyyMMdd}",todate)+"') and vwrespr.companyid="+compnayid+" and resort.resortid=vwrespr.resortid group by resort.name order by RoomNights desc" , sqlconacc);
          FillAdapter.Fill(dataset);
          return dataset;
      }
      /// <summary>
      /// Its query matches graph_Tour_operator_Performance_Room_nights_Company, so it returns the
      /// same rows.
      /// </summary>
      public System.Data.DataSet graph_Resort_Performance_Room_nights_Compnay(int counts,System.DateTime fromdate,System.DateTime todate,int compnayid )
      {
          System.Data.SqlClient.SqlDataAdapter FillAdapter;

           System.Data.DataSet dataset  = new DataSet();
          FillAdapter = new SqlDataAdapter("select left(vwrespr.invoicedate,12),sum(vwrespr.invoicebednight) as 'RoomNights' from vwreservationprofit vwrespr where (vwrespr.invoicedate>='"+String.Format("{0:yyyyMMdd}",fromdate)+"' and vwrespr.invoicedate<='"+String.Format("{0:yyyyMMdd}",todate)+"') and vwrespr.companyid="+compnayid+"  group by vwrespr.invoicedate order by vwrespr.invoicedate desc" , sqlconacc);
          FillAdapter.Fill(dataset);
          return dataset;
      }
      /// <summary>
      /// Ranks resorts by total invoiced amount across the five parts, highest first.
      /// </summary>
      public System.Data.DataSet graph_Resort_Performance_Income(int counts,System.DateTime fromdate,System.DateTime todate,int compnayid)
      {
          System.Data.SqlClient.SqlDataAdapter FillAdapter;
           System.Data.DataSet dataset  = new DataSet();
          FillAdapter = new SqlDataAdapter("select top "+counts+" resort.name as 'Resort Name',sum(vwrespr.invoiceaccrate)+ sum(vwrespr.InvTransferAmount)+sum(vwrespr.invSuppamount)+sum(vwrespr.InvFacilityAmont)+sum(vwrespr.invoiceMiscAmount) as'Income' from vwreservationprofit vwrespr,reservation.dbo.resort resort where (vwrespr.invoicedate>='"+String.Format("{0:yyyyMMdd}",fromdate)+"' and vwrespr.invoicedate<='"+String.Format("{0:yyyyMMdd}",todate)+"') and vwrespr.companyid="+compnayid+" and resort.resortid=vwrespr.resortid group by resort.name order by Income desc" , sqlconacc);
          FillAdapter.Fill(dataset);
          return dataset;
      }
      /// <summary>
      /// Its query matches graph_Tour_operator_Performance_Income_Company, so it returns the same
      /// rows.
      /// </summary>
      public System.Data.DataSet graph_Resort_Performance_Income_Company(int counts,System.DateTime fromdate,System.DateTime todate,int compnayid)
      {
          System.Data.SqlClient.SqlDataAdapter FillAdapter;
           System.Data.DataSet dataset  = new DataSet();
          FillAdapter = new SqlDataAdapter("select left(vwrespr.invoicedate,12),sum(vwrespr.invoiceaccrate)+ sum(vwrespr.InvTransferAmount)+sum(vwrespr.invSuppamount)+sum(vwrespr.InvFacilityAmont)+sum(vwrespr.invoiceMiscAmount) as'Income' from vwreservationprofit vwrespr where (vwrespr.invoicedate>='"+String.Format("{0:yyyyMMdd}",fromdate)+"' and vwrespr.invoicedate<='"+String.Format("{0:yyyyMMdd}",todate)+"') and vwrespr.companyid="+compnayid+"  group by vwrespr.invoicedate order by vwrespr.invoicedate desc" , sqlconacc);
          FillAdapter.Fill(dataset);
          return dataset;
      }
  }
}
