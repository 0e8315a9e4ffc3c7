// Stand-in for Microsoft SQL Server (speaks TDS, hands work to MariaDB): rewrites the T-SQL the programs send into MariaDB SQL.
using System.Globalization;
using System.Text;
using System.Text.RegularExpressions;

namespace SqlServerStandIn;

enum NodeKind { Name, Str, Num, Var, Op, Comma, Semi, Group, Raw }

/// <summary>What an expression gives back, as far as the rewriting needs to know (for '+' and date formatting).</summary>
enum Hint { Unknown, String, Number, Date }

/// <summary>One token, or a parenthesised group of them. A Name is a (possibly dotted) identifier or keyword.</summary>
sealed class Node
{
    public NodeKind Kind;
    public string Text = "";                  // Str: the value; Num, Var, Op, Raw: the text
    public List<(string Text, bool Quoted)> Parts; // Name
    public List<Node> Kids;                   // Group
    public Hint Hint;                         // Raw
    public bool HasLimit;                     // Group whose query got a LIMIT

    public bool IsKw(params string[] words) =>
        Kind == NodeKind.Name && Parts.Count == 1 && !Parts[0].Quoted && words.Any(w => w.Equals(Parts[0].Text, StringComparison.OrdinalIgnoreCase));
    public bool IsOp(string op) => Kind == NodeKind.Op && Text == op;
    public string Last => Parts[^1].Text;
    public static Node Raw(string text, Hint hint) => new() { Kind = NodeKind.Raw, Text = text, Hint = hint };
    public static Node Word(string w) => new() { Kind = NodeKind.Name, Parts = [(w, false)] };
}

/// <summary>T-SQL to MariaDB. The code's SQL stays as it is; this class changes only what is sent on.</summary>
sealed class Rewriter(Func<string, Hint> columnHint, IReadOnlyDictionary<string, Hint> paramHints, bool dayFirst)
{
    static readonly HashSet<string> Keywords = new(StringComparer.OrdinalIgnoreCase)
    {
        "select","from","where","and","or","not","as","on","set","when","then","else","end","case","by","group","order","having",
        "union","all","in","like","between","is","join","inner","left","right","outer","full","cross","values","into","insert","update",
        "delete","distinct","top","asc","desc","exists","with","limit","if","begin","exec","execute","declare","use","commit","rollback",
        "create","alter","drop","truncate","backup","print","percent","escape","any","some","except","intersect","over","partition"
    };
    static readonly HashSet<string> TableHints = new(StringComparer.OrdinalIgnoreCase)
        { "nolock", "readuncommitted", "readcommitted", "rowlock", "updlock", "holdlock", "readpast", "tablock", "tablockx", "paglock", "xlock", "serializable", "repeatableread" };

    // ---------- tokens ----------

    public static List<Node> Parse(string sql)
    {
        var stack = new Stack<List<Node>>();
        var cur = new List<Node>();
        foreach (var t in Tokenize(sql))
        {
            if (t.IsOp("(")) { stack.Push(cur); cur = []; }
            else if (t.IsOp(")") && stack.Count > 0) { var g = new Node { Kind = NodeKind.Group, Kids = cur }; cur = stack.Pop(); cur.Add(g); }
            else cur.Add(t);
        }
        while (stack.Count > 0) { var g = new Node { Kind = NodeKind.Group, Kids = cur }; cur = stack.Pop(); cur.Add(g); }
        return cur;
    }

    static IEnumerable<Node> Tokenize(string s)
    {
        int i = 0, n = s.Length;
        bool PartStart(int k) => k < n && (char.IsLetter(s[k]) || s[k] == '_' || s[k] == '#' || s[k] == '[' || s[k] == '"' || s[k] == '`');
        (string, bool) Part()
        {
            char c = s[i];
            if (c == '[' || c == '"' || c == '`')
            {
                char close = c == '[' ? ']' : c;
                var sb = new StringBuilder(); i++;
                while (i < n) { if (s[i] == close) { if (i + 1 < n && s[i + 1] == close) { sb.Append(close); i += 2; continue; } i++; break; } sb.Append(s[i++]); }
                return (sb.ToString(), true);
            }
            int st = i;
            while (i < n && (char.IsLetterOrDigit(s[i]) || s[i] == '_' || s[i] == '#' || s[i] == '$' || s[i] == '@')) i++;
            return (s[st..i], false);
        }
        while (i < n)
        {
            char c = s[i];
            if (char.IsWhiteSpace(c)) { i++; continue; }
            if (c == '-' && i + 1 < n && s[i + 1] == '-') { while (i < n && s[i] != '\n') i++; continue; }
            if (c == '/' && i + 1 < n && s[i + 1] == '*') { int e = s.IndexOf("*/", i + 2, StringComparison.Ordinal); i = e < 0 ? n : e + 2; continue; }
            if (c == '\'' || ((c == 'N' || c == 'n') && i + 1 < n && s[i + 1] == '\''))
            {
                if (c != '\'') i++;
                var sb = new StringBuilder(); i++;
                while (i < n) { if (s[i] == '\'') { if (i + 1 < n && s[i + 1] == '\'') { sb.Append('\''); i += 2; continue; } i++; break; } sb.Append(s[i++]); }
                yield return new Node { Kind = NodeKind.Str, Text = sb.ToString() };
                continue;
            }
            if (char.IsDigit(c) || (c == '.' && i + 1 < n && char.IsDigit(s[i + 1])))
            {
                int st = i;
                if (c == '0' && i + 1 < n && (s[i + 1] == 'x' || s[i + 1] == 'X')) { i += 2; while (i < n && Uri.IsHexDigit(s[i])) i++; }
                else
                {
                    while (i < n && (char.IsDigit(s[i]) || s[i] == '.')) i++;
                    if (i < n && (s[i] == 'e' || s[i] == 'E') && i + 1 < n && (char.IsDigit(s[i + 1]) || ((s[i + 1] == '-' || s[i + 1] == '+') && i + 2 < n && char.IsDigit(s[i + 2]))))
                    { i += 2; while (i < n && char.IsDigit(s[i])) i++; }
                }
                yield return new Node { Kind = NodeKind.Num, Text = s[st..i] };
                continue;
            }
            if (c == '@')
            {
                int st = i; i++;
                if (i < n && s[i] == '@') i++;
                while (i < n && (char.IsLetterOrDigit(s[i]) || s[i] == '_' || s[i] == '#' || s[i] == '$')) i++;
                yield return new Node { Kind = NodeKind.Var, Text = s[st..i] };
                continue;
            }
            if (PartStart(i))
            {
                var parts = new List<(string, bool)> { Part() };
                while (i < n && s[i] == '.')
                {
                    i++;
                    while (i < n && s[i] is ' ' or '\t') i++; // T-SQL allows "alias. column"
                    if (i < n && s[i] == '.') { parts.Add(("", false)); continue; }
                    if (i < n && s[i] == '*') { parts.Add(("*", false)); i++; break; }
                    if (PartStart(i)) parts.Add(Part()); else break;
                }
                yield return new Node { Kind = NodeKind.Name, Parts = parts };
                continue;
            }
            if (c == ',') { i++; yield return new Node { Kind = NodeKind.Comma, Text = "," }; continue; }
            if (c == ';') { i++; yield return new Node { Kind = NodeKind.Semi, Text = ";" }; continue; }
            string two = i + 1 < n ? s.Substring(i, 2) : "";
            if (two is "<=" or ">=" or "<>" or "!=" or "!<" or "!>")
            { i += 2; yield return new Node { Kind = NodeKind.Op, Text = two == "!<" ? ">=" : two == "!>" ? "<=" : two }; continue; }
            i++;
            yield return new Node { Kind = NodeKind.Op, Text = c.ToString() };
        }
    }

    /// <summary>Splits a batch into statements: at ';', GO, and where a new statement plainly begins.</summary>
    public static List<List<Node>> Split(List<Node> nodes)
    {
        var list = new List<List<Node>>();
        var cur = new List<Node>();
        void Flush() { if (cur.Count > 0) list.Add(cur); cur = []; }
        foreach (var n in nodes)
        {
            if (n.Kind == NodeKind.Semi || (n.IsKw("go") && cur.Count == 0)) { Flush(); continue; }
            if (n.IsKw("go") && cur.Count > 0 && !cur[^1].IsKw("as")) { Flush(); continue; }
            if (cur.Count > 0 && StartsStatement(cur, n)) Flush();
            cur.Add(n);
        }
        Flush();
        return list;
    }

    static bool StartsStatement(List<Node> cur, Node n)
    {
        var first = cur[0];
        if (first.IsKw("create", "alter")) return false;
        if (n.IsKw("insert", "delete", "exec", "execute", "declare", "use", "print", "backup", "commit", "rollback", "truncate")) return true;
        if (n.IsKw("update")) return !cur[^1].IsKw("for");
        if (n.IsKw("set")) return !first.IsKw("update") && cur.Count > 1;
        if (n.IsKw("select"))
        {
            if (cur[^1].IsKw("union", "all", "except", "intersect")) return false;
            if (first.IsKw("insert")) return cur.Any(x => x.IsKw("values", "select"));
            return first.IsKw("select", "update", "delete", "set", "use");
        }
        return false;
    }

    // ---------- rewriting ----------

    public string Rewrite(List<Node> stmt)
    {
        var nodes = new List<Node>(stmt);
        // T-SQL allows DELETE without FROM
        if (nodes.Count > 1 && nodes[0].IsKw("delete") && !nodes[1].IsKw("from")) nodes.Insert(1, Node.Word("FROM"));
        // T-SQL sorts a UNION by the first select's alias.column; MariaDB only by the column's own name
        int union = nodes.FindIndex(n => n.IsKw("union")), order = nodes.FindLastIndex(n => n.IsKw("order"));
        if (union >= 0 && order > union)
            for (int i = order; i < nodes.Count; i++) if (nodes[i].Kind == NodeKind.Name && nodes[i].Parts.Count > 1) nodes[i] = new Node { Kind = NodeKind.Name, Parts = [nodes[i].Parts[^1]] };
        return Render(NameExpressions(Level(nodes)));
    }

    /// <summary>The alias the stand-in gives unnamed expressions of the outer select list; their columns go back without a name, as SQL Server's do.</summary>
    public const string NoName = "tds_noname";

    static List<Node> NameExpressions(List<Node> a)
    {
        int i = a.FindIndex(n => n.IsKw("select"));
        if (i < 0) return a;
        i++;
        while (i < a.Count && a[i].IsKw("distinct", "all")) i++;
        var outp = a.Take(i).ToList();
        var item = new List<Node>();
        void Flush()
        {
            bool named = item.Count == 1 && (item[0].Kind == NodeKind.Name || item[0].IsOp("*"))
                || item.Count >= 2 && (item[^2].IsKw("as") || ((item[^1].Kind == NodeKind.Str || (item[^1].Kind == NodeKind.Name && !Keywords.Contains(item[^1].Parts[0].Text)))
                                                              && item[^2].Kind != NodeKind.Op))
                || item.Count >= 2 && item[1].IsOp("=") || item.Count == 0 || item[0].Kind == NodeKind.Var;
            outp.AddRange(item);
            if (!named) { outp.Add(Node.Word("AS")); outp.Add(Node.Word(NoName)); }
            item = [];
        }
        for (; i < a.Count; i++)
        {
            if (a[i].IsKw("from", "into", "where", "union", "order", "group", "having", "limit", "for")) break;
            if (a[i].Kind == NodeKind.Comma) { Flush(); outp.Add(a[i]); } else item.Add(a[i]);
        }
        Flush();
        outp.AddRange(a.Skip(i));
        return outp;
    }

    public string RewriteExpression(List<Node> nodes) => Render(Level(nodes));

    /// <summary>Rewrites one nesting level (groups first, then calls, TOP, hints, then '+' chains).</summary>
    List<Node> Level(List<Node> nodes)
    {
        var a = new List<Node>();
        int? limit = null;
        for (int i = 0; i < nodes.Count; i++)
        {
            var n = nodes[i];
            switch (n.Kind)
            {
                case NodeKind.Group:
                    {
                        // table hints: WITH (NOLOCK) or (NOLOCK)
                        if (n.Kids.Count > 0 && n.Kids.All(k => k.Kind == NodeKind.Comma || (k.Kind == NodeKind.Name && TableHints.Contains(k.Last))))
                        {
                            if (a.Count > 0 && a[^1].IsKw("with")) a.RemoveAt(a.Count - 1);
                            continue;
                        }
                        var g = new Node { Kind = NodeKind.Group, Kids = Level(n.Kids) };
                        g.HasLimit = g.Kids.Count > 1 && g.Kids[^2].IsKw("limit");
                        // MariaDB refuses LIMIT directly inside IN (...): wrap it in a derived table
                        if (g.HasLimit && a.Count > 0 && a[^1].IsKw("in", "any", "all", "some"))
                            g.Kids = [Node.Raw("SELECT * FROM (" + Render(g.Kids) + ") AS tds_in", Hint.Unknown)];
                        // a known function call
                        if (a.Count > 0 && a[^1].Kind == NodeKind.Name && a[^1].Parts.Count == 1 && !a[^1].Parts[0].Quoted)
                        {
                            var call = Call(a[^1].Parts[0].Text.ToLowerInvariant(), g);
                            if (call != null) { a[^1] = call; continue; }
                        }
                        a.Add(g);
                        continue;
                    }
                case NodeKind.Name:
                    {
                        if (n.Parts.Count > 1)
                        {
                            var parts = n.Parts.Where(p => p.Text != "" && !p.Text.Equals("dbo", StringComparison.OrdinalIgnoreCase)).ToList();
                            a.Add(new Node { Kind = NodeKind.Name, Parts = parts });
                            continue;
                        }
                        // SELECT [DISTINCT] TOP n [PERCENT] -> LIMIT n at the end of this level
                        if (n.IsKw("top") && a.Count > 0 && (a[^1].IsKw("select") || (a[^1].IsKw("distinct", "all") && a.Count > 1 && a[^2].IsKw("select"))))
                        {
                            var cnt = i + 1 < nodes.Count ? nodes[i + 1] : null;
                            string num = cnt?.Kind == NodeKind.Num ? cnt.Text : cnt?.Kind == NodeKind.Group ? Render(Level(cnt.Kids)) : null;
                            if (num != null)
                            {
                                i++;
                                if (i + 1 < nodes.Count && nodes[i + 1].IsKw("percent")) i++;
                                else limit = (int)double.Parse(num, CultureInfo.InvariantCulture);
                                continue;
                            }
                        }
                        a.Add(n);
                        continue;
                    }
                case NodeKind.Str:
                    a.Add(new Node { Kind = NodeKind.Str, Text = DateLiteral(n.Text) });
                    continue;
                case NodeKind.Var:
                    {
                        var v = n.Text.ToLowerInvariant();
                        a.Add(v switch
                        {
                            "@@identity" => Node.Raw("LAST_INSERT_ID()", Hint.Number),
                            "@@rowcount" => Node.Raw("ROW_COUNT()", Hint.Number),
                            "@@error" => Node.Raw("0", Hint.Number),
                            "@@spid" => Node.Raw("CONNECTION_ID()", Hint.Number),
                            _ => n
                        });
                        continue;
                    }
                default:
                    a.Add(n);
                    continue;
            }
        }
        a = Concatenations(a);
        if (limit != null) { a.Add(Node.Word("LIMIT")); a.Add(new Node { Kind = NodeKind.Num, Text = limit.Value.ToString(CultureInfo.InvariantCulture) }); }
        return a;
    }

    // ---------- functions ----------

    static List<List<Node>> Args(Node group)
    {
        var list = new List<List<Node>> { new() };
        foreach (var k in group.Kids) { if (k.Kind == NodeKind.Comma) list.Add([]); else list[^1].Add(k); }
        if (list.Count == 1 && list[0].Count == 0) list.Clear();
        return list;
    }

    /// <summary>A T-SQL function call turned into MariaDB's, or null when it stays as written.</summary>
    Node Call(string f, Node g)
    {
        var a = Args(g);
        string A(int i) => i < a.Count ? Render(a[i]) : "NULL";
        Hint H(int i) => i < a.Count ? HintOf(a[i]) : Hint.Unknown;
        string Unit() => a.Count > 0 ? Render(a[0]).Trim('\'').ToLowerInvariant() : "";
        string DateOrText(int i) => H(i) == Hint.Date ? Styled(A(i), 0) : A(i);
        string All() => string.Join(",", a.Select(Render));
        switch (f)
        {
            case "isnull":
                {
                    // ISNULL gives the type of its first argument: '' or 0 for a date is 1900-01-01, '' for a number 0
                    bool literal = a.Count > 1 && a[1].Count == 1 && a[1][0].Kind is NodeKind.Str or NodeKind.Num;
                    string other = !literal ? A(1)
                        : H(0) == Hint.Date && (a[1][0].Text is "" or "0") ? "CAST('1900-01-01' AS DATETIME)"
                        : H(0) == Hint.Number && a[1][0].Kind == NodeKind.Str && a[1][0].Text.Trim() == "" ? "0" : A(1);
                    return Node.Raw($"IFNULL({A(0)},{other})", H(0) != Hint.Unknown ? H(0) : H(1));
                }
            case "getdate": case "sysdatetime": return Node.Raw("NOW()", Hint.Date);
            case "getutcdate": return Node.Raw("UTC_TIMESTAMP()", Hint.Date);
            case "len": return Node.Raw($"CHAR_LENGTH(RTRIM({A(0)}))", Hint.Number);
            case "datalength": return Node.Raw($"LENGTH({A(0)})", Hint.Number);
            case "left": case "right": return Node.Raw($"{f.ToUpperInvariant()}({DateOrText(0)},{A(1)})", Hint.String);
            case "substring": return Node.Raw($"SUBSTRING({DateOrText(0)},{A(1)},{A(2)})", Hint.String);
            case "ltrim": case "rtrim": case "upper": case "lower": case "replace": case "space": case "reverse":
                return Node.Raw($"{f.ToUpperInvariant()}({All()})", Hint.String);
            case "replicate": return Node.Raw($"REPEAT({A(0)},{A(1)})", Hint.String);
            case "stuff": return Node.Raw($"INSERT({A(0)},{A(1)},{A(2)},{A(3)})", Hint.String);
            case "charindex": return Node.Raw(a.Count > 2 ? $"LOCATE({A(0)},{A(1)},{A(2)})" : $"LOCATE({A(0)},{A(1)})", Hint.Number);
            case "soundex": return Node.Raw($"RPAD(LEFT(SOUNDEX({A(0)}),4),4,'0')", Hint.String);
            case "isnumeric":
                return Node.Raw($"IFNULL(CONCAT('',{A(0)}) REGEXP '^[[:space:]]*[-+]?([0-9]+[.]?[0-9]*|[.][0-9]+)([eE][-+]?[0-9]+)?[[:space:]]*$',0)", Hint.Number);
            case "scope_identity": return Node.Raw("LAST_INSERT_ID()", Hint.Number);
            case "ident_current":
                return Node.Raw($"(SELECT IFNULL(MAX(AUTO_INCREMENT),1)-1 FROM information_schema.TABLES WHERE TABLE_SCHEMA=DATABASE() AND TABLE_NAME={A(0)})", Hint.Number);
            case "newid": return Node.Raw("UUID()", Hint.String);
            case "iif": return Node.Raw($"IF({All()})", H(1) != Hint.Unknown ? H(1) : H(2));
            case "char": case "nchar": return Node.Raw($"CHAR({A(0)} USING utf8mb4)", Hint.String);
            case "square": return Node.Raw($"POW({A(0)},2)", Hint.Number);
            case "count_big": return Node.Raw($"COUNT({All()})", Hint.Number);
            case "round": return Node.Raw(a.Count > 2 && A(2) != "0" ? $"TRUNCATE({A(0)},{A(1)})" : $"ROUND({All()})", Hint.Number);
            case "str":
                {
                    string len = a.Count > 1 ? A(1) : "10", dec = a.Count > 2 ? A(2) : "0";
                    return Node.Raw($"LPAD(CAST(ROUND({A(0)},{dec}) AS DECIMAL(38,{dec})),{len},' ')", Hint.String);
                }
            case "min": case "max": case "coalesce": return Node.Raw($"{f.ToUpperInvariant()}({All()})", H(0));
            case "year": case "month": case "day": case "sum": case "avg": case "count": case "abs": case "floor": case "ceiling": case "power": case "sqrt":
                return Node.Raw($"{f.ToUpperInvariant()}({All()})", Hint.Number);
            case "datepart": return Node.Raw(DatePart(Unit(), A(1)), Hint.Number);
            case "datename":
                return Unit() switch
                {
                    "month" or "mm" or "m" => Node.Raw($"MONTHNAME({A(1)})", Hint.String),
                    "weekday" or "dw" => Node.Raw($"DAYNAME({A(1)})", Hint.String),
                    var u => Node.Raw($"CAST({DatePart(u, A(1))} AS CHAR)", Hint.String)
                };
            case "datediff": return Node.Raw(DateDiff(Unit(), A(1), A(2)), Hint.Number);
            case "dateadd":
                {
                    var (unit, factor) = IntervalUnit(Unit());
                    return Node.Raw($"TIMESTAMPADD({unit},{(factor == 1 ? A(1) : $"({A(1)})*{factor}")},{A(2)})", Hint.Date);
                }
            case "convert":
                if (a.Count < 2) return null;
                return ConvertTo(a[0], a[1], a.Count > 2 ? A(2) : null);
            case "cast":
                {
                    int asAt = g.Kids.FindLastIndex(k => k.IsKw("as"));
                    if (asAt < 0) return null;
                    return ConvertTo(g.Kids.Skip(asAt + 1).ToList(), g.Kids.Take(asAt).ToList(), null);
                }
            default: return null;
        }
    }

    /// <summary>CONVERT(type, expr[, style]) and CAST(expr AS type).</summary>
    Node ConvertTo(List<Node> type, List<Node> expr, string style)
    {
        if (type.Count == 0 || type[0].Kind != NodeKind.Name) return null;
        string t = type[0].Last.ToLowerInvariant();
        var size = type.Count > 1 && type[1].Kind == NodeKind.Group ? Args(type[1]).Select(Render).ToList() : [];
        string e = Render(expr);
        Hint h = HintOf(expr);
        switch (t)
        {
            case "varchar": case "nvarchar": case "char": case "nchar": case "text": case "ntext": case "sysname":
                {
                    bool date = h == Hint.Date || (style != null && h == Hint.Unknown);
                    string s = date ? Styled(e, style == null ? 0 : int.Parse(style, CultureInfo.InvariantCulture))
                             : h == Hint.String ? e : $"CAST({e} AS CHAR)";
                    int len = size.Count > 0 && int.TryParse(size[0], out var l) ? l : 0;
                    if (len > 0 && t is "char" or "nchar") return Node.Raw($"RPAD({s},{len},' ')", Hint.String);
                    return Node.Raw(len > 0 ? $"LEFT({s},{len})" : s, Hint.String);
                }
            case "datetime": case "smalldatetime": case "date": case "datetime2":
                {
                    string target = t == "date" ? "DATE" : "DATETIME";
                    if (style != null && !(expr.Count == 1 && expr[0].Kind == NodeKind.Str) && h != Hint.Date)
                        return Node.Raw($"STR_TO_DATE({e},'{StyleFormat(int.Parse(style, CultureInfo.InvariantCulture), true)}')", Hint.Date);
                    return Node.Raw($"CAST({e} AS {target})", Hint.Date);
                }
            case "int": case "integer": case "bigint": case "smallint": case "tinyint":
                return Node.Raw(h == Hint.Date ? $"DATEDIFF({e},'1900-01-01')" : $"CAST(TRUNCATE({e},0) AS SIGNED)", Hint.Number);
            case "decimal": case "numeric":
                return Node.Raw($"CAST({e} AS DECIMAL({(size.Count > 0 ? size[0] : "18")},{(size.Count > 1 ? size[1] : "0")}))", Hint.Number);
            case "money": case "smallmoney": return Node.Raw($"CAST({e} AS DECIMAL(19,4))", Hint.Number);
            case "float": case "real": return Node.Raw($"CAST({e} AS DOUBLE)", Hint.Number);
            case "bit": return Node.Raw($"IF({e} IS NULL,NULL,{e}<>0)", Hint.Number);
            case "varbinary": case "binary": case "image": return Node.Raw($"CAST({e} AS BINARY)", Hint.Unknown);
            default: return null;
        }
    }

    static string DatePart(string unit, string e) => unit switch
    {
        "year" or "yy" or "yyyy" => $"YEAR({e})",
        "quarter" or "qq" or "q" => $"QUARTER({e})",
        "month" or "mm" or "m" => $"MONTH({e})",
        "dayofyear" or "dy" or "y" => $"DAYOFYEAR({e})",
        "day" or "dd" or "d" => $"DAY({e})",
        "week" or "wk" or "ww" => $"(WEEK({e},0)+(DAYOFWEEK(MAKEDATE(YEAR({e}),1))<>1))",
        "weekday" or "dw" => $"DAYOFWEEK({e})",
        "hour" or "hh" => $"HOUR({e})",
        "minute" or "mi" or "n" => $"MINUTE({e})",
        "second" or "ss" or "s" => $"SECOND({e})",
        "millisecond" or "ms" => $"FLOOR(MICROSECOND({e})/1000)",
        _ => $"DAY({e})"
    };

    static (string Unit, int Factor) IntervalUnit(string unit) => unit switch
    {
        "year" or "yy" or "yyyy" => ("YEAR", 1),
        "quarter" or "qq" or "q" => ("QUARTER", 1),
        "month" or "mm" or "m" => ("MONTH", 1),
        "week" or "wk" or "ww" => ("WEEK", 1),
        "hour" or "hh" => ("HOUR", 1),
        "minute" or "mi" or "n" => ("MINUTE", 1),
        "second" or "ss" or "s" => ("SECOND", 1),
        "millisecond" or "ms" => ("MICROSECOND", 1000),
        _ => ("DAY", 1)
    };

    /// <summary>DATEDIFF counts the unit boundaries crossed between two dates, as SQL Server does.</summary>
    static string DateDiff(string unit, string a, string b) => unit switch
    {
        "year" or "yy" or "yyyy" => $"(YEAR({b})-YEAR({a}))",
        "quarter" or "qq" or "q" => $"((YEAR({b})-YEAR({a}))*4+QUARTER({b})-QUARTER({a}))",
        "month" or "mm" or "m" => $"((YEAR({b})-YEAR({a}))*12+MONTH({b})-MONTH({a}))",
        "week" or "wk" or "ww" => $"((TO_DAYS({b})-DAYOFWEEK({b})-TO_DAYS({a})+DAYOFWEEK({a})) DIV 7)",
        "hour" or "hh" => $"TIMESTAMPDIFF(HOUR,DATE_FORMAT({a},'%Y-%m-%d %H:00:00'),DATE_FORMAT({b},'%Y-%m-%d %H:00:00'))",
        "minute" or "mi" or "n" => $"TIMESTAMPDIFF(MINUTE,DATE_FORMAT({a},'%Y-%m-%d %H:%i:00'),DATE_FORMAT({b},'%Y-%m-%d %H:%i:00'))",
        "second" or "ss" or "s" => $"TIMESTAMPDIFF(SECOND,DATE_FORMAT({a},'%Y-%m-%d %H:%i:%s'),DATE_FORMAT({b},'%Y-%m-%d %H:%i:%s'))",
        "millisecond" or "ms" => $"(TIMESTAMPDIFF(MICROSECOND,{a},{b}) DIV 1000)",
        _ => $"DATEDIFF({b},{a})"
    };

    /// <summary>A date as text in one of SQL Server's CONVERT styles (0 = 'Mon dd yyyy hh:miAM').</summary>
    static string Styled(string e, int style) => style switch
    {
        0 or 100 => $"CONCAT(DATE_FORMAT({e},'%b '),LPAD(DAY({e}),2,' '),DATE_FORMAT({e},' %Y '),LPAD(DATE_FORMAT({e},'%l'),2,' '),DATE_FORMAT({e},':%i%p'))",
        9 or 109 => $"CONCAT(DATE_FORMAT({e},'%b '),LPAD(DAY({e}),2,' '),DATE_FORMAT({e},' %Y '),LPAD(DATE_FORMAT({e},'%l'),2,' '),DATE_FORMAT({e},':%i:%s:'),LEFT(DATE_FORMAT({e},'%f'),3),DATE_FORMAT({e},'%p'))",
        13 or 113 or 14 or 114 or 21 or 121 => $"CONCAT(DATE_FORMAT({e},'{StyleFormat(style, false)}'),LEFT(DATE_FORMAT({e},'%f'),3))",
        _ => $"DATE_FORMAT({e},'{StyleFormat(style, false)}')"
    };

    static string StyleFormat(int style, bool parsing) => style switch
    {
        1 => "%m/%d/%y", 101 => "%m/%d/%Y", 2 => "%y.%m.%d", 102 => "%Y.%m.%d", 3 => "%d/%m/%y", 103 => "%d/%m/%Y",
        4 => "%d.%m.%y", 104 => "%d.%m.%Y", 5 => "%d-%m-%y", 105 => "%d-%m-%Y", 6 => "%d %b %y", 106 => "%d %b %Y",
        7 => "%b %d, %y", 107 => "%b %d, %Y", 8 or 108 => "%H:%i:%s", 10 => "%m-%d-%y", 110 => "%m-%d-%Y",
        11 => "%y/%m/%d", 111 => "%Y/%m/%d", 12 => "%y%m%d", 112 => "%Y%m%d",
        13 or 113 => parsing ? "%d %b %Y %H:%i:%s" : "%d %b %Y %H:%i:%s:", 14 or 114 => parsing ? "%H:%i:%s" : "%H:%i:%s:",
        20 or 120 => "%Y-%m-%d %H:%i:%s", 21 or 121 => parsing ? "%Y-%m-%d %H:%i:%s" : "%Y-%m-%d %H:%i:%s.",
        23 => "%Y-%m-%d", 126 => "%Y-%m-%dT%H:%i:%s",
        _ => parsing ? "%b %d %Y %h:%i%p" : "%b %d %Y %h:%i%p"
    };

    // ---------- dates written as text ----------

    static readonly Regex NumericDate = new(@"^\s*(\d{1,2})\s*[/.-]\s*(\d{1,2})\s*[/.-]\s*(\d{2}|\d{4})(?:\s+(\d{1,2}):(\d{2})(?::(\d{2})(?:[.:](\d{1,3}))?)?\s*([AaPp][Mm])?)?\s*$");
    static readonly Regex NamedDate = new(@"^\s*(\d{1,2})[\s/-]*([A-Za-z]{3,9})[\s/,-]*(\d{2}|\d{4})(?:\s+(\d{1,2}):(\d{2})(?::(\d{2})(?:[.:](\d{1,3}))?)?\s*([AaPp][Mm])?)?\s*$");
    static readonly Regex MonthFirstDate = new(@"^\s*([A-Za-z]{3,9})\s+(\d{1,2}),?\s+(\d{4})(?:\s+(\d{1,2}):(\d{2})(?::(\d{2})(?:[.:](\d{1,3}))?)?\s*([AaPp][Mm])?)?\s*$");

    static readonly Regex TimeOnly = new(@"^\s*(\d{1,2}):(\d{2})(?::(\d{2})(?:\.(\d{1,3}))?)?\s*([AaPp][Mm])?\s*$");

    /// <summary>
    /// A date the code wrote as dd/MM/yyyy (SET DATEFORMAT dmy, en-GB), dd/MMM/yyyy or 'Mon dd yyyy', as ISO text; a time
    /// alone ('10:00:00') as the datetime SQL Server makes of it (1900-01-01 10:00:00); other text unchanged.
    /// </summary>
    string DateLiteral(string s)
    {
        if (TimeOnly.Match(s) is { Success: true } tm)
        {
            int h = int.Parse(tm.Groups[1].Value), mi = int.Parse(tm.Groups[2].Value), sec = tm.Groups[3].Success ? int.Parse(tm.Groups[3].Value) : 0;
            if (tm.Groups[5].Success) { if (h == 0 || h > 12) return s; if (h == 12) h = 0; if (char.ToUpperInvariant(tm.Groups[5].Value[0]) == 'P') h += 12; }
            if (h > 23 || mi > 59 || sec > 59) return s;
            return $"1900-01-01 {h:00}:{mi:00}:{sec:00}" + (tm.Groups[4].Success ? "." + tm.Groups[4].Value.PadRight(3, '0') : "");
        }
        if (s.Length < 6 || s.Length > 32 || !char.IsLetterOrDigit(s.TrimStart().FirstOrDefault())) return s;
        Match m; int day, month, year; int hourGroup = 4;
        if ((m = NumericDate.Match(s)).Success)
        {
            int x = int.Parse(m.Groups[1].Value), y = int.Parse(m.Groups[2].Value);
            (day, month) = dayFirst ? (x, y) : (y, x);
        }
        else if ((m = NamedDate.Match(s)).Success) { day = int.Parse(m.Groups[1].Value); month = MonthOf(m.Groups[2].Value); }
        else if ((m = MonthFirstDate.Match(s)).Success) { month = MonthOf(m.Groups[1].Value); day = int.Parse(m.Groups[2].Value); }
        else return s;
        year = int.Parse(m.Groups[3].Value);
        if (year < 100) year += year < 50 ? 2000 : 1900;
        if (month < 1 || month > 12 || day < 1 || day > DateTime.DaysInMonth(year, month)) return s;
        var iso = $"{year:0000}-{month:00}-{day:00}";
        if (m.Groups[hourGroup].Success)
        {
            int hh = int.Parse(m.Groups[hourGroup].Value), mi = int.Parse(m.Groups[hourGroup + 1].Value);
            int ss = m.Groups[hourGroup + 2].Success ? int.Parse(m.Groups[hourGroup + 2].Value) : 0;
            if (m.Groups[hourGroup + 4].Success) { bool pm = char.ToUpperInvariant(m.Groups[hourGroup + 4].Value[0]) == 'P'; if (hh == 12) hh = 0; if (pm) hh += 12; }
            iso += $" {hh:00}:{mi:00}:{ss:00}";
            if (m.Groups[hourGroup + 3].Success) iso += "." + m.Groups[hourGroup + 3].Value.PadRight(3, '0');
        }
        return iso;
    }

    static int MonthOf(string name)
    {
        var names = CultureInfo.InvariantCulture.DateTimeFormat.AbbreviatedMonthNames;
        for (int i = 0; i < 12; i++) if (name.StartsWith(names[i], StringComparison.OrdinalIgnoreCase)) return i + 1;
        return 0;
    }

    // ---------- '+' on strings ----------

    /// <summary>
    /// a + b + c at one level becomes CONCAT(a, b, c) when every operator is '+', one operand is text (a quoted literal,
    /// a text function, a char column of the schema, a text parameter) and none is a number (SQL Server then adds numbers,
    /// as MariaDB's '+' does); date + n adds days.
    /// </summary>
    List<Node> Concatenations(List<Node> a)
    {
        if (!a.Any(x => x.IsOp("+") || x.IsOp("-"))) return a;
        var outp = new List<Node>();
        int i = 0;
        while (i < a.Count)
        {
            if (!IsOperand(a[i])) { outp.Add(a[i++]); continue; }
            var operands = new List<List<Node>> { ReadOperand(a, ref i) };
            var ops = new List<string>();
            int start = i;
            while (i + 1 < a.Count && a[i].Kind == NodeKind.Op && a[i].Text is "+" or "-" or "*" or "/" or "%" && IsOperand(a[i + 1]))
            {
                ops.Add(a[i].Text); i++;
                operands.Add(ReadOperand(a, ref i));
            }
            var hints = operands.Select(HintOf).ToList();
            if (ops.Count > 0 && ops.All(o => o == "+") && hints.Contains(Hint.String) && !hints.Contains(Hint.Number))
                outp.Add(Node.Raw("CONCAT(" + string.Join(",", operands.Select(Render)) + ")", Hint.String));
            else if (ops.Count == 1 && hints[0] == Hint.Date && hints[1] == Hint.Number && ops[0] is "+" or "-")
                outp.Add(Node.Raw($"TIMESTAMPADD(DAY,{(ops[0] == "-" ? "-" : "")}({Render(operands[1])}),{Render(operands[0])})", Hint.Date));
            else
            {
                for (int k = 0; k < operands.Count; k++)
                {
                    if (k > 0) outp.Add(new Node { Kind = NodeKind.Op, Text = ops[k - 1] });
                    outp.AddRange(operands[k]);
                }
            }
        }
        return outp;
    }

    static bool IsOperand(Node n) => n.IsKw("case") || n.Kind switch
    {
        NodeKind.Name => !Keywords.Contains(n.Parts[0].Text) || n.Parts.Count > 1 || n.Parts[0].Quoted,
        NodeKind.Str or NodeKind.Num or NodeKind.Var or NodeKind.Group or NodeKind.Raw => true,
        _ => false
    };

    static List<Node> ReadOperand(List<Node> a, ref int i)
    {
        var op = new List<Node> { a[i++] };
        if (op[0].IsKw("case")) // CASE ... END is one operand
        {
            for (int depth = 1; i < a.Count && depth > 0; i++)
            {
                depth += a[i].IsKw("case") ? 1 : a[i].IsKw("end") ? -1 : 0;
                op.Add(a[i]);
            }
            return op;
        }
        if (op[0].Kind == NodeKind.Name && i < a.Count && a[i].Kind == NodeKind.Group) op.Add(a[i++]); // a call left as written
        return op;
    }

    Hint HintOf(List<Node> e)
    {
        if (e.Count == 1) return HintOf(e[0]);
        if (e.Count > 0 && e[0].IsKw("case"))
        {
            for (int i = 1; i < e.Count; i++)
                if (e[i - 1].IsKw("then", "else") && HintOf(e[i]) is var h && h != Hint.Unknown) return h;
        }
        return Hint.Unknown;
    }

    Hint HintOf(Node n) => n.Kind switch
    {
        NodeKind.Str => Hint.String,
        NodeKind.Num => Hint.Number,
        NodeKind.Raw => n.Hint,
        NodeKind.Group => HintOf(n.Kids),
        NodeKind.Var => paramHints != null && paramHints.TryGetValue(n.Text, out var h) ? h : Hint.Unknown,
        NodeKind.Name when n.IsKw("current_timestamp") => Hint.Date,
        NodeKind.Name when n.Parts.Count == 1 && !n.Parts[0].Quoted && Keywords.Contains(n.Last) => Hint.Unknown,
        NodeKind.Name => columnHint(n.Last),
        _ => Hint.Unknown
    };

    // ---------- output ----------

    public static string Render(IEnumerable<Node> nodes)
    {
        var sb = new StringBuilder();
        Node prev = null;
        foreach (var n in nodes)
        {
            bool space = prev != null && n.Kind != NodeKind.Comma && !(n.Kind == NodeKind.Group && prev.Kind == NodeKind.Name);
            if (space) sb.Append(' ');
            sb.Append(Render(n));
            prev = n;
        }
        return sb.ToString();
    }

    public static string Render(Node n) => n.Kind switch
    {
        NodeKind.Str => "'" + n.Text.Replace("\\", "\\\\").Replace("'", "''") + "'", // T-SQL's backslash is plain text
        NodeKind.Group => "(" + Render(n.Kids) + ")",
        NodeKind.Name => string.Join(".", n.Parts.Select(p => p.Quoted || p.Text.Contains('#') ? "`" + p.Text.Replace("`", "``") + "`" : p.Text)),
        _ => n.Text
    };
}
