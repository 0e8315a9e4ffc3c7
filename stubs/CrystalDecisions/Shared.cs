// Stand-in for the Crystal Reports .NET runtime (CrystalDecisions.Shared), which cannot be had here:
// parameter values and connection (log-on) information, as the code sets them. Only the members used.
using System.Collections.ObjectModel;

namespace CrystalDecisions.Shared
{
    public abstract class ParameterValue { }

    public class ParameterDiscreteValue : ParameterValue
    {
        public object Value { get; set; }
    }

    public class ParameterValues : Collection<ParameterValue> { }

    /// <summary>Where a report's data comes from and who logs on to it.</summary>
    public class ConnectionInfo
    {
        public string ServerName { get; set; } = "";
        public string DatabaseName { get; set; } = "";
        public string UserID { get; set; } = "";
        public string Password { get; set; } = "";
        public bool IntegratedSecurity { get; set; }

        public void SetLogon(string user, string password)
        {
            UserID = user;
            Password = password;
        }
    }
}
