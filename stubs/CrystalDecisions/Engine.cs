// Stand-in for the Crystal Reports .NET runtime (CrystalDecisions.CrystalReports.Engine), which cannot be
// had here; the .rpt files are absent too. No report is rendered: a ReportDocument remembers which report
// file was asked for and what the code set on it (parameters, formulas, record selection, log-on,
// subreports), and the viewer shows that. Only the members the code calls.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Configuration;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Text;
using CrystalDecisions.Shared;

namespace CrystalDecisions.CrystalReports.Engine
{
    public class ReportDocument : Component
    {
        private readonly ReportDocument _parent;
        internal readonly List<KeyValuePair<string, object>> ParameterSettings = new List<KeyValuePair<string, object>>();
        internal readonly List<string[]> Logons = new List<string[]>();

        public ReportDocument()
        {
            DataDefinition = new DataDefinition();
            Subreports = new Subreports(this);
            DataSourceConnections = new DataSourceConnections(this);
        }

        private ReportDocument(ReportDocument parent, string name) : this() { _parent = parent; Name = name; }

        /// <summary>The report file asked for; "" until Load.</summary>
        public string FileName { get; private set; } = "";
        public string Name { get; private set; } = "";
        public bool IsLoaded { get; private set; }
        public bool IsSubreport => _parent != null;
        /// <summary>False when the report file named in Load is not there (the .rpt files are not in the project).</summary>
        public bool FileFound { get; private set; }

        public string RecordSelectionFormula { get; set; } = "";
        public DataDefinition DataDefinition { get; }
        public Subreports Subreports { get; }
        public DataSourceConnections DataSourceConnections { get; }

        /// <summary>Remembers the report file; a missing file is noted, not thrown, as no .rpt file is shipped.</summary>
        public void Load(string filename)
        {
            FileName = filename ?? "";
            Name = Path.GetFileNameWithoutExtension(FileName.Replace('\\', '/'));
            FileFound = File.Exists(FileName) || File.Exists(FileName.Replace('\\', '/'));
            IsLoaded = true;
        }

        public ReportDocument OpenSubreport(string subreportName) => Subreports[subreportName];

        internal static ReportDocument NewSubreport(ReportDocument parent, string name) => new ReportDocument(parent, name);

        public void SetParameterValue(string name, object val) => SetParameter(name, val);
        public void SetParameterValue(int index, object val) => SetParameter("#" + index.ToString(CultureInfo.InvariantCulture), val);

        private void SetParameter(string name, object val)
        {
            ParameterSettings.RemoveAll(p => p.Key == name);
            ParameterSettings.Add(new KeyValuePair<string, object>(name, val));
        }

        /// <summary>Log-on for every table of the report: user, password, server, database.</summary>
        public void SetDatabaseLogon(string user, string password, string server, string database) =>
            Logons.Add(new[] { user, password, server, database });

        public void SetDatabaseLogon(string user, string password) => Logons.Add(new[] { user, password, "", "" });

        /// <summary>
        /// The records the record selection names (read from the database each time they are asked for). With no
        /// record selection the report's records are those its own file selects, which is absent: they are not read.
        /// </summary>
        public Rows Rows
        {
            get
            {
                string sql = SelectionSql();
                return new Rows(sql == null ? null : Selection.Run(sql, ConnectionString()));
            }
        }

        /// <summary>Data is read whenever it is asked for: nothing is kept to refresh.</summary>
        public void Refresh() { }

        internal string SelectionSql() => Selection.ToSql(RecordSelectionFormula, ParameterValue);

        private object ParameterValue(string name)
        {
            foreach (var p in ParameterSettings)
                if (string.Equals(p.Key, name, StringComparison.OrdinalIgnoreCase)) return p.Value;
            var f = DataDefinition.ParameterFields.Items.FirstOrDefault(x => string.Equals(x.Name, name, StringComparison.OrdinalIgnoreCase));
            if (f == null || f.CurrentValues.Count == 0) throw new InvalidOperationException("no value for parameter " + name);
            return (f.CurrentValues[f.CurrentValues.Count - 1] as ParameterDiscreteValue)?.Value;
        }

        /// <summary>The last log-on given (SetDatabaseLogon; user and password from a later SetLogon), its server resolved.</summary>
        internal string ConnectionString()
        {
            string user = "", password = "", server = "", database = "";
            foreach (var l in Logons) { user = l[0]; password = l[1]; if (l[2] != "") server = l[2]; if (l[3] != "") database = l[3]; }
            foreach (var c in DataSourceConnections.Items)
            {
                if (c.UserID != "") { user = c.UserID; password = c.Password; }
                if (c.ServerName != "") server = c.ServerName;
                if (c.DatabaseName != "") database = c.DatabaseName;
            }
            if (_parent != null && server == "") return _parent.ConnectionString();
            return new System.Data.SqlClient.SqlConnectionStringBuilder { DataSource = ResolveServer(server, database), InitialCatalog = database, UserID = user, Password = password, ConnectTimeout = 5 }.ConnectionString;
        }

        /// <summary>
        /// A report's server is a data-source name (an ODBC name such as "reservation", or a host) that the
        /// machine's settings resolve. Here the setting beside the program does: the server of its conres or
        /// conacc setting (appSettings, "user=..;database=..;pwd=..;server=..") whose database is the report's,
        /// else of conres. The name is used as it stands only when the program has neither setting.
        /// </summary>
        internal static string ResolveServer(string server, string database)
        {
            string fallback = null;
            foreach (string key in new[] { "conres", "conacc" })
            {
                string s = "", db = "";
                foreach (var part in (ConfigurationManager.AppSettings[key] ?? "").Split(';').Select(p => p.Split(new[] { '=' }, 2)).Where(p => p.Length == 2))
                {
                    if (part[0].Trim().Equals("server", StringComparison.OrdinalIgnoreCase)) s = part[1].Trim();
                    if (part[0].Trim().Equals("database", StringComparison.OrdinalIgnoreCase)) db = part[1].Trim();
                }
                if (s == "") continue;
                if (string.Equals(db, database, StringComparison.OrdinalIgnoreCase)) return s;
                if (fallback == null) fallback = s;
            }
            return fallback ?? server;
        }

        public void Close()
        {
            IsLoaded = false;
        }

        /// <summary>What was asked of this report, in readable lines (the viewer shows these).</summary>
        public string Describe()
        {
            var sb = new StringBuilder();
            string indent = IsSubreport ? "    " : "";
            if (IsSubreport) sb.AppendLine("Subreport: " + Name);
            else
            {
                sb.AppendLine("Report: " + (Name.Length > 0 ? Name : "(none loaded)"));
                sb.AppendLine("File: " + FileName + (IsLoaded && !FileFound ? "  (file not found: the report layout is not available)" : ""));
            }
            if (!string.IsNullOrEmpty(RecordSelectionFormula)) sb.AppendLine(indent + "Record selection: " + RecordSelectionFormula);
            var pars = ParameterSettings.Select(p => new KeyValuePair<string, string>(p.Key, ValueText(p.Value)))
                .Concat(DataDefinition.ParameterFields.Items.Where(p => p.CurrentValues.Count > 0)
                    .Select(p => new KeyValuePair<string, string>(p.Name, string.Join(", ", p.CurrentValues.Select(v => ValueText((v as ParameterDiscreteValue)?.Value))))))
                .ToList();
            if (pars.Count > 0)
            {
                sb.AppendLine(indent + "Parameters:");
                foreach (var p in pars) sb.AppendLine(indent + "  " + p.Key + " = " + p.Value);
            }
            var formulas = DataDefinition.FormulaFields.Items.Where(f => f.Text != null).ToList();
            if (formulas.Count > 0)
            {
                sb.AppendLine(indent + "Formulas:");
                foreach (var f in formulas) sb.AppendLine(indent + "  " + f.Name + " = " + f.Text);
            }
            foreach (var l in Logons.Concat(DataSourceConnections.Items.Select(c => new[] { c.UserID, c.Password, c.ServerName, c.DatabaseName })))
                sb.AppendLine(indent + "Log-on: user " + l[0] + (string.IsNullOrEmpty(l[2]) ? "" : ", server " + l[2]) + (string.IsNullOrEmpty(l[3]) ? "" : ", database " + l[3]));
            foreach (var s in Subreports.Items) sb.Append(s.Describe());
            return sb.ToString();
        }

        internal static string ValueText(object v)
        {
            if (v == null || v is DBNull) return "(null)";
            if (v is string s) return s;
            if (v is System.Collections.IEnumerable e) return "[" + string.Join(", ", e.Cast<object>().Select(ValueText)) + "]";
            return Convert.ToString(v, CultureInfo.CurrentCulture);
        }
    }

    /// <summary>The subreports of a report; as the layout is absent, a subreport exists once the code names it.</summary>
    public class Subreports
    {
        private readonly ReportDocument _owner;
        internal readonly List<ReportDocument> Items = new List<ReportDocument>();
        internal Subreports(ReportDocument owner) { _owner = owner; }
        public int Count => Items.Count;

        public ReportDocument this[string name]
        {
            get
            {
                var r = Items.FirstOrDefault(s => string.Equals(s.Name, name, StringComparison.OrdinalIgnoreCase));
                if (r == null) Items.Add(r = ReportDocument.NewSubreport(_owner, name));
                return r;
            }
        }

        /// <summary>By position; an unknown position is remembered under its number.</summary>
        public ReportDocument this[int index]
        {
            get
            {
                while (Items.Count <= index) Items.Add(ReportDocument.NewSubreport(_owner, "#" + Items.Count.ToString(CultureInfo.InvariantCulture)));
                return Items[index];
            }
        }
    }

    /// <summary>A table of the report and the report's tables; the hub's confirmation forms declare them and set nothing on them.</summary>
    public class Table { }
    public class Tables { }

    public class DataSourceConnections
    {
        private readonly ReportDocument _owner;
        internal readonly List<ConnectionInfo> Items = new List<ConnectionInfo>();
        internal DataSourceConnections(ReportDocument owner) { _owner = owner; }
        public int Count => Items.Count;

        public ConnectionInfo this[int index]
        {
            get
            {
                while (Items.Count <= index) Items.Add(new ConnectionInfo());
                return Items[index];
            }
        }
    }

    public class DataDefinition
    {
        public FormulaFieldDefinitions FormulaFields { get; } = new FormulaFieldDefinitions();
        public ParameterFieldDefinitions ParameterFields { get; } = new ParameterFieldDefinitions();
    }

    public class FormulaFieldDefinition
    {
        internal FormulaFieldDefinition(string name) { Name = name; }
        public string Name { get; }
        public string FormulaName => "{@" + Name + "}";
        public string Text { get; set; }
    }

    public class FormulaFieldDefinitions
    {
        internal readonly List<FormulaFieldDefinition> Items = new List<FormulaFieldDefinition>();
        public int Count => Items.Count;

        public FormulaFieldDefinition this[string fieldName]
        {
            get
            {
                var f = Items.FirstOrDefault(x => string.Equals(x.Name, fieldName, StringComparison.OrdinalIgnoreCase));
                if (f == null) Items.Add(f = new FormulaFieldDefinition(fieldName));
                return f;
            }
        }

        public FormulaFieldDefinition this[int index] => Items[index];
    }

    public class ParameterFieldDefinition
    {
        internal ParameterFieldDefinition(string name) { Name = name; }
        public string Name { get; }
        public string ParameterFieldName => Name;
        public ParameterValues CurrentValues { get; } = new ParameterValues();

        /// <summary>Takes a copy of the values: the caller may go on changing its collection.</summary>
        public void ApplyCurrentValues(ParameterValues currentValues)
        {
            CurrentValues.Clear();
            foreach (var v in currentValues)
                CurrentValues.Add(v is ParameterDiscreteValue d ? new ParameterDiscreteValue { Value = d.Value } : v);
        }
    }

    public class ParameterFieldDefinitions
    {
        internal readonly List<ParameterFieldDefinition> Items = new List<ParameterFieldDefinition>();
        public int Count => Items.Count;

        public ParameterFieldDefinition this[string fieldName]
        {
            get
            {
                var p = Items.FirstOrDefault(x => string.Equals(x.Name, fieldName, StringComparison.OrdinalIgnoreCase));
                if (p == null) Items.Add(p = new ParameterFieldDefinition(fieldName));
                return p;
            }
        }

        public ParameterFieldDefinition this[int index] => Items[index];
    }

    /// <summary>Declared by the code, not used.</summary>
    public class ReportObject
    {
        public string Name { get; set; }
    }

    /// <summary>Declared by the code, not used.</summary>
    public class SubreportObject : ReportObject
    {
        public string SubreportName { get; set; }
    }
}
