/*
 * Holds the filter for the maintenance tool's journal grid: an account ID and a start and end
 * date, which dl_Connection.GetGridDetails compares inclusively against the journal dates.
 */
using System;

namespace MaintenanceTool
{
    class ML_AccountJournal
    {
        private DateTime _EndDate;
        private DateTime _StartDate;
        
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

        private int _AccountID;
        public int AccountID
        {
            get { return _AccountID; }
            set { _AccountID = value; }
        }

    }

}
