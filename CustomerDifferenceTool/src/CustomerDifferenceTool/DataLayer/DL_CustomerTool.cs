/*
 * Builds and runs the SQL behind the customer difference screen through SqlHelper on a fixed
 * connection string. GetCompany lists the companies, and GetGridDetails casts its argument to
 * ML_CustomerTool, splices its company ID and dates into two queries, and returns their results as
 * two named tables.
 */
using System;
using System.Data;
using Microsoft.ApplicationBlocks.Data;
using CustomerBalanceTool.ModelLayer;


namespace CustomerDifferenceTool.DataLayer
{
    class DL_CustomerTool
    {
        string _conString = string.Empty;
        string StrViewName;
        string StrjournalHeaderName;
        string StrjournalDetailsName;
        string strCustomerName;
        string strCustomerAccid;
       
       

        public DL_CustomerTool()
        {
            _conString = "DSN=AccountsDSN;Uid=accounts;Pwd=YOUR_PASSWORD";

            // Derived table that sums the ledger amounts per transaction number, date and company,
            // so each transaction appears once before the join.
            StrViewName = " ( select tDate,tNo,CompanyId, SUM(invamt)invamt, SUM(PmtAmt)PmtAmt, SUM(cinvamt)cinvamt, SUM(cPmtAmt)cPmtAmt from  vwCustomerLedger group by  tDate,tNo,CompanyId ) ";
            strCustomerName="CustomerMaster";
            strCustomerAccid="debtortypeid";
            StrjournalHeaderName="journalheader";
            StrjournalDetailsName="journaldetails";
        }

        public DataSet GetGridDetails(object obj)

        {
            ML_CustomerTool objML = (ML_CustomerTool)obj;
            string strSQLFROM = "";
            string strSQL = "";
            DataSet objDs = new DataSet();
            DataTable dtDifference;
            DataTable dtJournal;
            // Both queries are built only when TypeID is 1.
            if (objML.TypeID == 1)

            {
                // Difference is transaction value minus journal total. For example, cinvamt 100
                // and cpmtamt -20 give 80. Credits of 70 and debits of 20 on the same ReferenceNo
                // give an LAmount of abs(50) = 50, so the difference is 30. With no matching
                // journal, LAmount becomes 0 and the difference stays 80.
                strSQLFROM = "select tno as TransactionNo ,tdate as Date ,cinvamt+cpmtamt TransactionValue,isnull(LAmount,0)LedgerValue,((cinvamt+cpmtamt)-isnull(LAmount,0))Difference from " +
                    StrViewName + " vsl left outer join\r\n" +
                  "                         (select ReferenceNo,abs(sum(case when JournalCredit =1 then Amount else - Amount end  )) LAmount from " + StrjournalHeaderName + " dh ," +
                  StrjournalDetailsName + " dt where \r\n" +
                  "                         dh.JournalID=dt.JournalID and dh.Cancel=0 and  dh.CompanyId = " + objML.comapnyID + "  and  dh.CompanyId=dt.CompanyId and CustomerID is not null group by ReferenceNo)vw\r\n" +
                    "                         on tno=vw.ReferenceNo where   CompanyId = " + objML.comapnyID + "  and tdate>='" + objML.StartDate.ToString("yyyyMMdd") + "' and tdate<='" + objML.EndDate.ToString("yyyyMMdd") + "' ";

                // Lists non-cancelled type 'j' journal lines posted to any account held in the
                // company's customer debtortypeid column, labelled CR when JournalCredit is 1 and
                // DR otherwise.
                strSQL = "select ReferenceNo,JournalDate,Amount as Amount, case when JournalCredit=1 then 'CR'else 'DR' end Type  from " +
                     StrjournalHeaderName + " dh ," + StrjournalDetailsName + " dt where dh.CompanyId=dt.CompanyId  and dh.JournalID=dt.JournalID and dh.Cancel=0  and AccountID in (select isnull(" + strCustomerAccid +
                     " ,0) from " + strCustomerName + " where  CompanyId = " + objML.comapnyID + "  ) and  dh.CompanyId = " + objML.comapnyID + "  and  type='j'  and JournalDate>='" + objML.StartDate.ToString("yyyyMMdd") + "' and JournalDate<='"
                     + objML.EndDate.ToString("yyyyMMdd") + "'";

            }

            dtDifference = SqlHelper.ExecuteDataset(_conString, CommandType.Text, strSQLFROM).Tables[0];
            // Copy is needed because a DataTable can belong to only one DataSet. The results end
            // up at index 0 and 1 under these names.
            objDs.Tables.Add(dtDifference.Copy());
            objDs.Tables[0].TableName = "tblCustomerdifference";

            dtJournal = SqlHelper.ExecuteDataset(_conString, CommandType.Text, strSQL).Tables[0];
            objDs.Tables.Add(dtJournal.Copy());
            objDs.Tables[1].TableName = "tblCustomerjournal";
            return objDs;

        }

        public DataSet GetCompany()
        {
            
            string strSQL = "select CompanyID, Name  from CompanyMaster";
            DataSet objDs;

            objDs = SqlHelper.ExecuteDataset(_conString, CommandType.Text, strSQL);
            return objDs;
        }

    }
}
