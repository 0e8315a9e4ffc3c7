// Stand-in for Microsoft.ApplicationBlocks.Data.SqlHelper (Data Access Application Block):
// only the members the code calls, done over System.Data.SqlClient.
using System.Data;
using System.Data.SqlClient;

namespace Microsoft.ApplicationBlocks.Data
{
    public sealed class SqlHelper
    {
        private SqlHelper() { }

        public static DataSet ExecuteDataset(string connectionString, CommandType commandType, string commandText)
        {
            using (var cn = new SqlConnection(connectionString))
            using (var cmd = new SqlCommand(commandText, cn) { CommandType = commandType })
            using (var da = new SqlDataAdapter(cmd))
            {
                var ds = new DataSet();
                cn.Open();
                da.Fill(ds);
                return ds;
            }
        }
    }
}
