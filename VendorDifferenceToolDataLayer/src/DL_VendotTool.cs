/*
 * Reads vendor transaction totals and their matching journal entries for one company and date
 * range, and returns them as named tables in a DataSet. The constructor fixes the connection
 * string and the table and view names that the queries are built from. GetGridDetails builds two
 * queries from the request. The first compares each transaction's value with the net journal
 * amount posted against it. The second lists the vendor journal lines themselves. GetCompany
 * supplies the company list used as the company filter.
 */
using System;
using VendorBalanceTool.ModelLayer;
using System.Data.Odbc;
using Microsoft.ApplicationBlocks.Data;
using System.Data;

namespace VendorDifferenceTool.DataLayer
{
    class DL_VendotTool
    {

        private string _conString = string.Empty;
        string StrViewName;
        string StrjournalHeaderName;
        string StrjournalDetailsName;
        string strVendorName;
        string strVendorAccid;
        public DL_VendotTool()
        {
            _conString = "DSN=AccountsDSN;Uid=accounts;Pwd=YOUR_PASSWORD";
            // Derived table that sums the detailed supplier ledger per transaction number, date
            // and company, so a transaction split across several ledger rows yields one row.
            StrViewName = "(select tDate,tNo,CompanyId, SUM(BillAmt)BillAmt, SUM(PmtAmt)PmtAmt, SUM(cBillAmt)cBillAmt, SUM(cPmtAmt)cPmtAmt from  vwsupplierledgerdetailed"
                + " group by  tDate,tNo,CompanyId )";
            StrjournalHeaderName = "journalheader";
            StrjournalDetailsName = "journaldetails";
            strVendorName = "VendorMaster";
            strVendorAccid = "creditorTypeID";
        }
        public DataSet GetGridDetails(object obj)
        {
            // The argument must be an ML_VendorTool, or the cast throws InvalidCastException.
            ML_VendorTool objML = (ML_VendorTool)obj;
            string strSql = "";
            string strSql1 = "";
            DataSet ds = new DataSet();
            if (objML.TypeID == 1)
            {
                // The left join keeps transactions with no journal posting, and isnull turns their
                // ledger value into 0. Credits add and debits subtract before abs. For example, a
                // 500 transaction with credits of 300 and a debit of 100 gives a LedgerValue of
                // 200 and a Difference of 300. Dates are compared as yyyyMMdd strings, and both
                // bounds are inclusive.
                strSql = "select tno as TransactionNo ,tdate as Date ,cBillAmt+cpmtamt TransactionValue,isnull(LAmount,0)LedgerValue,((cBillAmt+cpmtamt)-isnull(LAmount,0))Difference from "
                        + StrViewName + " vsl left outer join\r\n                         (select ReferenceNo,abs(sum(case when JournalCredit =1 then Amount else - Amount end  )) LAmount from "
                        + StrjournalHeaderName + " dh ," + StrjournalDetailsName + " dt where \r\n                         "
                        + "dh.JournalID=dt.JournalID and dh.Cancel=0 and dh.CompanyId=dt.CompanyId  and VendorID is not null and dh.CompanyId = " + objML.comapnyID + "  group by ReferenceNo)vw\r\n                         "
                        + "on tno=vw.ReferenceNo where  CompanyId = " + objML.comapnyID + " and tdate>='" + objML.StartDate.ToString("yyyyMMdd") + "' and tdate<='" + objML.EndDate.ToString("yyyyMMdd") + "' ";
                // Journal lines of type 'j' whose account appears in the vendor master's
                // creditorTypeID column for the company are returned with a CR or DR label.
                strSql1 = "select ReferenceNo,JournalDate,Amount as Amount, case when JournalCredit=1 then 'CR'else 'DR' end Type   from "
                        + StrjournalHeaderName + " dh ," + StrjournalDetailsName + " dt where  dh.CompanyId=dt.CompanyId   and dh.CompanyId = " + objML.comapnyID
                        + " and dh.JournalID=dt.JournalID and dh.Cancel=0  and AccountID in (select isnull(" + strVendorAccid + " ,0) from " + strVendorName + " where CompanyId = " + objML.comapnyID
                        + "  ) and  type='j'  and JournalDate>='" + objML.StartDate.ToString("yyyyMMdd") + "' and JournalDate<='" + objML.EndDate.ToString("yyyyMMdd") + "'";

            }
            else if (objML.TypeID == 3)
            {
                // Same comparison as TypeID 1, but it uses the unprefixed bill and payment sums
                // against the summed ActualAmount instead of Amount.
                strSql = "select tno as TransactionNo ,tdate as Date ,BillAmt+pmtamt TransactionValue,isnull(AAmount,0)LedgerValue,((BillAmt+pmtamt)-isnull(AAmount,0))Difference from "
                    + StrViewName + "  vsl left outer join\r\n                         (select ReferenceNo, abs(sum(case when JournalCredit =1 then ActualAmount else - ActualAmount end  ))  AAmount from "
                    + StrjournalHeaderName + " dh ," + StrjournalDetailsName + " dt where \r\n                         "
                    + "dh.JournalID=dt.JournalID and dh.Cancel=0  and dh.CompanyId=dt.CompanyId  and VendorID is not null and dh.CompanyId = " + objML.comapnyID + " group by ReferenceNo)vw\r\n                         "
                    + "on tno=vw.ReferenceNo where  CompanyId = " + objML.comapnyID + " and  tdate>='" + objML.StartDate.ToString("yyyyMMdd") + "' and tdate<='" + objML.EndDate.ToString("yyyyMMdd") + "' ";
                strSql1 = "select ReferenceNo,JournalDate,ActualAmount as Amount , case when JournalCredit=1 then 'CR'else 'DR' end Type  from " + StrjournalHeaderName + " dh ,"
                    + StrjournalDetailsName + " dt where \r\n                          "
                    + "dh.CompanyId=dt.CompanyId   and  dh.JournalID=dt.JournalID and dh.Cancel=0  and AccountID in (select isnull(" + strVendorAccid + ",0) from " + strVendorName + " where CompanyId = " + objML.comapnyID + " ) and  type='j'\r\n                         "
                    + "and  dh.CompanyId = " + objML.comapnyID + "  and JournalDate>='" + objML.StartDate.ToString("yyyyMMdd") + "' and JournalDate<='" + objML.EndDate.ToString("yyyyMMdd") + "'";

            }



            DataTable dtSqldetails = SqlHelper.ExecuteDataset(_conString, CommandType.Text, strSql).Tables[0];
            // Copy is needed because a DataTable already belongs to the DataSet returned by
            // ExecuteDataset, and adding it to a second DataSet throws. Tables are renamed by
            // position, so the comparison table must be added first.
            ds.Tables.Add(dtSqldetails.Copy());
            ds.Tables[0].TableName = "tblvedordifference";

            DataTable dtSqldetails1 = SqlHelper.ExecuteDataset(_conString, CommandType.Text, strSql1).Tables[0];
            ds.Tables.Add(dtSqldetails1.Copy());
            ds.Tables[1].TableName = "tblvedorjournal";

            return ds;
        }

        public DataSet GetCompany()
        {
            string strSql = "select CompanyID, Name  from CompanyMaster";
            // Returns the SqlHelper DataSet directly, with company ID and name columns in its
            // first table.
            return SqlHelper.ExecuteDataset(_conString, CommandType.Text, strSql);
        }
    }
}
