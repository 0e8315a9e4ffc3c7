/*
 * Runs the maintenance tool's read queries through SqlHelper, using a connection string read once
 * in the constructor. Each method returns the raw DataSet. GetGridDetails casts its argument to
 * ML_AccountJournal and builds its select list, joins and filter from separate strings.
 */
using System.Configuration;
using System.Data;
using Microsoft.ApplicationBlocks.Data;

namespace MaintenanceTool
{
    class dl_Connection
    {
        string _conString = string.Empty;
        public dl_Connection()
        {
            AppSettingsReader settingsReader = new AppSettingsReader();
            // Reads the Constring app setting as a string; AppSettingsReader throws if the key is
            // missing.
            _conString = settingsReader.GetValue("Constring",
                 _conString.GetType()).ToString();
        }
        public DataSet GetPackageSettings()
        {
            string strSQL = "select * from apackagesettings";
            DataSet objDS;
            objDS = SqlHelper.ExecuteDataset(_conString, CommandType.Text, strSQL);
            return objDS;
        }
        public DataSet GetAccountHeads()
        {
            string strSQL = "select AccountID,AccountDesc from aaccountmaster where active=1";
            DataSet objDS;
            objDS = SqlHelper.ExecuteDataset(_conString, CommandType.Text, strSQL);
            return objDS;
        }
        public DataSet GetGridDetails(object obj)
        {
            ML_AccountJournal objML = (ML_AccountJournal)obj;
            string strSQLFROM, strSQL, strSQLWhere;
            strSQL = @"JournalNo as ""Journal No"" ,JournalTransDate as ""Journal Date"",
                                  DepartmentName as ""Department"",
                                  Amount,case when JournalTransCredit=1 then 'Debit' else 'Credit'  end as ""Mode""";


            // Dates go out as yyyyMMdd text and both ends of the range are inclusive. The account
            // ID is quoted, so 12 becomes AccountID='12'.
            strSQLWhere = "AccountID='" + objML.AccountID + "' and Cancelled=0 and JournalTransDate>='" + objML.StartDate.ToString("yyyyMMdd") + "' and JournalTransDate<='" +
                 objML.EndDate.ToString("yyyyMMdd") + "' ";

            // The inner joins drop journals that have no detail rows or no matching department.
            strSQLFROM = @"JournalTransHeader JTH 
                                  INNER JOIN JournalTransDetails JTD ON 
                                  JTD.JournalTransID=JTH.JournalTransID 
                                  AND JTD.CompanyID=JTH.CompanyID
                                  INNER JOIN aDepartmentMaster D ON D.DepartmentID=JTH.DepartmentID";


            // The pieces are joined here with the keywords and spaces they lack on their own.
            strSQL = " select " + strSQL + " from " + strSQLFROM + " where " + strSQLWhere;

            DataSet objDs;
            objDs = SqlHelper.ExecuteDataset(_conString, CommandType.Text, strSQL);
            return objDs;

        }

    }
}
