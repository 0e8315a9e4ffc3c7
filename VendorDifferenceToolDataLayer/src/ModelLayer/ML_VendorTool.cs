/*
 * Holds a query filter as plain get/set properties: a start date, an end date, a type ID and a
 * company ID. Each property is backed by one private field and has no checks, so unset dates stay
 * DateTime.MinValue and unset integers stay 0.
 */
using System;

namespace VendorBalanceTool.ModelLayer
{
    /// <summary>
    /// The filter for DL_VendotTool.GetGridDetails: TypeID 1 or 3 chooses the query.
    /// </summary>
    class ML_VendorTool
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
        /// The property comapnyID reads and writes _companyID, so callers must use that spelling.
        /// </summary>
        public int comapnyID
        {
            get { return _companyID; }
            set { _companyID = value; }
        }
    }
}
