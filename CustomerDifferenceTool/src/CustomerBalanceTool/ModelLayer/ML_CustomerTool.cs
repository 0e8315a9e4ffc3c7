/*
 * Carries the filter for one customer difference query: an inclusive date range, a type selector
 * and a company ID, which the data layer splices into its SQL.
 */
using System;

namespace CustomerBalanceTool.ModelLayer
{
    class ML_CustomerTool
    {
        private DateTime _EndDate;
        private DateTime _StartDate;
        private int _TypeID;
        private int _companyID;

        public DateTime EndDate
        {
            get { return _EndDate; }
            set { _EndDate = value; }
        }

        public DateTime StartDate
        {
            get { return _StartDate; }
            set { _StartDate = value; }
        }

        public int TypeID
        {
            get { return _TypeID; }
            set { _TypeID = value; }
        }

        /// <summary>
        /// Backs _companyID; the data layer reads it under this spelling.
        /// </summary>
        public int comapnyID
        {
            get { return _companyID; }
            set { _companyID = value; }
        }
        

    }
}
