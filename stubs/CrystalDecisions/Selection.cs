// Stand-in for the Crystal Reports .NET runtime, which cannot be had here: as the .rpt files are absent, the
// rows of a report are the rows its record selection formula names. The formula ({table.field} comparisons,
// and/or/not, in [..], date(y,m,d), True/False, strings, numbers, {?parameter}) is turned into one SQL query
// over the tables it names and run with the report's log-on (SetDatabaseLogon / SetLogon) through SqlClient,
// the log-on's server name resolved through the program's own conres/conacc setting (ReportDocument.ResolveServer).
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;
using System.Globalization;
using System.Linq;
using System.Text;

namespace CrystalDecisions.CrystalReports.Engine
{
    /// <summary>The records of a report, as its record selection names them; Table is null when they were not read.</summary>
    public class Rows
    {
        internal Rows(DataTable table) { Table = table; }
        internal DataTable Table { get; }
        /// <summary>The records read; a report whose records were not read (no record selection) is not taken for empty: 1.</summary>
        public int Count => Table == null ? 1 : Table.Rows.Count;
    }

    internal static class Selection
    {
        /// <summary>The SQL for a record selection formula; null when the formula names no table.</summary>
        public static string ToSql(string formula, Func<string, object> parameter)
        {
            var sql = new StringBuilder();
            var tables = new List<string>();
            int i = 0;
            string f = formula ?? "";
            while (i < f.Length)
            {
                char c = f[i];
                if (char.IsWhiteSpace(c)) { sql.Append(' '); i++; continue; }
                if (c == '{')
                {
                    int end = f.IndexOf('}', i);
                    if (end < 0) throw new FormatException("unclosed { in record selection: " + f);
                    string name = f.Substring(i + 1, end - i - 1).Trim();
                    i = end + 1;
                    if (name.StartsWith("?")) { sql.Append(Literal(parameter(name.Substring(1)))); continue; }
                    int dot = name.LastIndexOf('.');
                    if (name.StartsWith("@") || dot < 0) throw new NotSupportedException("record selection names a formula field: " + name);
                    string table = name.Substring(0, dot);
                    if (!tables.Any(t => string.Equals(t, table, StringComparison.OrdinalIgnoreCase))) tables.Add(table);
                    sql.Append(name);
                    continue;
                }
                if (c == '"' || c == '\'')
                {
                    var s = new StringBuilder();
                    i++;
                    while (i < f.Length)
                    {
                        if (f[i] == c) { if (i + 1 < f.Length && f[i + 1] == c) { s.Append(c); i += 2; continue; } break; }
                        s.Append(f[i++]);
                    }
                    i++;
                    sql.Append(Literal(s.ToString()));
                    continue;
                }
                if (char.IsDigit(c) || (c == '.' && i + 1 < f.Length && char.IsDigit(f[i + 1])) || (c == '-' && i + 1 < f.Length && char.IsDigit(f[i + 1])))
                {
                    int start = i++;
                    while (i < f.Length && (char.IsDigit(f[i]) || f[i] == '.')) i++;
                    sql.Append(f, start, i - start);
                    continue;
                }
                if (char.IsLetter(c))
                {
                    int start = i;
                    while (i < f.Length && (char.IsLetterOrDigit(f[i]) || f[i] == '_')) i++;
                    string word = f.Substring(start, i - start).ToLowerInvariant();
                    switch (word)
                    {
                        case "and": case "or": case "not": case "in": sql.Append(' ').Append(word.ToUpperInvariant()).Append(' '); break;
                        case "true": sql.Append('1'); break;
                        case "false": sql.Append('0'); break;
                        case "date":
                        case "datetime":
                            int open = f.IndexOf('(', i), close = f.IndexOf(')', i);
                            if (open < 0 || close < open || f.Substring(i, open - i).Trim().Length > 0) throw new FormatException("date(...) expected in record selection: " + f);
                            int[] n = f.Substring(open + 1, close - open - 1).Split(',').Select(p => int.Parse(p.Trim(), CultureInfo.InvariantCulture)).ToArray();
                            var d = new DateTime(n[0], n[1], n[2], n.Length > 3 ? n[3] : 0, n.Length > 4 ? n[4] : 0, n.Length > 5 ? n[5] : 0);
                            sql.Append(Literal(d));
                            i = close + 1;
                            break;
                        default: throw new NotSupportedException("record selection uses '" + word + "': " + f);
                    }
                    continue;
                }
                switch (c)
                {
                    case '[': sql.Append('('); break;
                    case ']': sql.Append(')'); break;
                    case '(': case ')': case ',': case '=': case '<': case '>': sql.Append(c); break;
                    default: throw new NotSupportedException("record selection uses '" + c + "': " + f);
                }
                i++;
            }
            if (tables.Count == 0) return null;
            return "SELECT * FROM " + string.Join(", ", tables) + " WHERE " + sql.ToString().Trim();
        }

        internal static string Literal(object v)
        {
            if (v == null || v is DBNull) return "NULL";
            if (v is bool b) return b ? "1" : "0";
            if (v is DateTime d) return "'" + d.ToString(d.TimeOfDay == TimeSpan.Zero ? "yyyy-MM-dd" : "yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture) + "'";
            if (v is string s) return "'" + s.Replace("'", "''") + "'";
            if (v is IConvertible n && !(v is char)) return Convert.ToString(n, CultureInfo.InvariantCulture);
            return "'" + Convert.ToString(v, CultureInfo.InvariantCulture).Replace("'", "''") + "'";
        }

        public static DataTable Run(string sql, string connectionString)
        {
            var table = new DataTable("Rows");
            using (var cn = new SqlConnection(connectionString))
            using (var da = new SqlDataAdapter(sql, cn))
                da.Fill(table);
            return table;
        }
    }
}
