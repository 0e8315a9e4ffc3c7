/*
 * Passes form requests to the data layer and keeps database errors from reaching the form as
 * exceptions. Each method creates a fresh DL_CustomerTool, and on any exception it shows the
 * message in a message box and returns an empty DataTable or DataSet.
 */
using System;
using System.Data;
using CustomerDifferenceTool.DataLayer;
using System.Windows.Forms;

namespace CustomerDifferenceTool.BusinessLayer
{
    class BL_CustomerTool
    {

        public DataTable GetCompany()
        {
            DL_CustomerTool objCustomerTool = new DL_CustomerTool();
            try
            {
                return objCustomerTool.GetCompany().Tables[0];
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message);
                return new DataTable();
            }
            finally
            {
                objCustomerTool = null;
            }
        }


        /// <summary>
        /// obj must be an ML_CustomerTool, since the data layer casts it to that type.
        /// </summary>
        public DataSet PopulateGrid(object obj)
        {
            DL_CustomerTool objCustomerTool = new DL_CustomerTool();
            try
            {
                return objCustomerTool.GetGridDetails(obj);
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message);
                return new DataSet();
            }
            finally
            {
                objCustomerTool = null;
            }
        }
    }
}
