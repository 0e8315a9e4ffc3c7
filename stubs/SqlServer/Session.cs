// Stand-in for Microsoft SQL Server (speaks TDS, hands work to MariaDB): one client connection and its MariaDB connection.
using System.Collections.Concurrent;
using System.Diagnostics;
using System.Net.Sockets;
using System.Text;
using System.Text.RegularExpressions;
using MySqlConnector;

namespace SqlServerStandIn;

sealed record RpcParam(string Name, bool Output, Kind Kind, byte Scale, object Value, bool IsString);

sealed class Session(TcpClient client, Settings settings, ushort spid)
{
    const byte CmdSelect = 0xC1, CmdInsert = 0xC3, CmdDelete = 0xC4, CmdUpdate = 0xC5;
    static readonly HashSet<string> StatementWords = new(StringComparer.OrdinalIgnoreCase)
    {
        "select","insert","update","delete","with","create","alter","drop","truncate","declare","if","while","print","raiserror",
        "grant","revoke","set","use","begin","commit","rollback","save","backup","restore","exec","execute","merge","return","call",
        "open","close","fetch","deallocate","dbcc","checkpoint","kill","waitfor","replace","show","describe","explain","lock","unlock"
    };
    static long transactions;

    readonly TdsPackets io = new(client.GetStream());
    MySqlConnection db;
    string loginDatabase = "", user = "", password = "";
    bool dayFirst = true, noCount, fmtOnly;
    long transaction; // descriptor of the open transaction, 0 when none
    readonly BlockingCollection<(byte Type, byte Status, byte[] Data)?> inbox = new();
    volatile MySqlCommand running;

    void Log(string s) { if (settings.Log) Console.Error.WriteLine($"[{spid}] {s}"); }

    public void Run()
    {
        new Thread(ReadLoop) { IsBackground = true }.Start();
        try
        {
            while (inbox.Take() is { } msg)
            {
                var w = new TokenWriter();
                try
                {
                    if ((msg.Status & 0x18) != 0 && db != null) Reset(w);
                    switch (msg.Type)
                    {
                        case 0x12: io.Write(0x04, PreLogin()); continue;
                        case 0x10:
                            if (!Login(msg.Data, w)) { io.Write(0x04, w.ToArray()); return; }
                            break;
                        case 0x01:
                            {
                                var r = new TdsReader(msg.Data); r.AllHeaders();
                                Batch(r.Rest(), w, null, TokenWriter.TokDone);
                                break;
                            }
                        case 0x03: Rpc(msg.Data, w); break;
                        case 0x0E: TransactionRequest(msg.Data, w); break;
                        case 0x06: w.Done(TokenWriter.TokDone, TokenWriter.DoneAttn, 0, 0); break;
                        default:
                            w.Error(4002, "The incoming tabular data stream (TDS) protocol stream is incorrect.");
                            w.Done(TokenWriter.TokDone, TokenWriter.DoneError, 0, 0);
                            break;
                    }
                }
                catch (Exception e) when (e is not IOException)
                {
                    Console.Error.WriteLine($"[{spid}] {e}");
                    w = new TokenWriter();
                    w.Error(50000, e.Message);
                    w.Done(msg.Type == 0x03 ? TokenWriter.TokDoneProc : TokenWriter.TokDone, TokenWriter.DoneError, 0, 0);
                }
                io.Write(0x04, w.ToArray());
            }
        }
        catch (Exception e) { Console.Error.WriteLine($"[{spid}] connection ended: {e.Message}"); }
        finally { db?.Dispose(); client.Dispose(); }
    }

    /// <summary>Reads the client's messages as they come, so that an attention can cancel the statement MariaDB is running.</summary>
    void ReadLoop()
    {
        try
        {
            while (io.Read() is { } msg)
            {
                if (msg.Type == 0x06) { Log("attention"); running?.Cancel(); }
                inbox.Add(msg);
            }
        }
        catch (Exception e) { Log("read ended: " + e.Message); }
        finally { inbox.Add(null); }
    }

    // ---------- log-in ----------

    static byte[] PreLogin()
    {
        // VERSION, ENCRYPTION (ENCRYPT_NOT_SUP), INSTOPT, THREADID, MARS (off), terminator
        (byte Token, byte[] Data)[] options = [(0, [11, 0, 0x08, 0x34, 0, 0]), (1, [2]), (2, [0]), (3, [0, 0, 0, 0]), (4, [0])];
        var ms = new MemoryStream();
        int offset = options.Length * 5 + 1;
        foreach (var (token, data) in options)
        {
            ms.WriteByte(token); ms.WriteByte((byte)(offset >> 8)); ms.WriteByte((byte)offset);
            ms.WriteByte(0); ms.WriteByte((byte)data.Length);
            offset += data.Length;
        }
        ms.WriteByte(0xFF);
        foreach (var (_, data) in options) ms.Write(data);
        return ms.ToArray();
    }

    bool Login(byte[] data, TokenWriter w)
    {
        var r = new TdsReader(data) { Pos = 8 };
        int packetSize = r.I32();
        r.Pos = 36;
        string Field(bool isPassword = false)
        {
            int off = r.U16(), len = r.U16();
            if (!isPassword) return Encoding.Unicode.GetString(data, off, len * 2);
            var b = data.AsSpan(off, len * 2).ToArray();
            for (int i = 0; i < b.Length; i++) { int x = b[i] ^ 0xA5; b[i] = (byte)(((x & 0x0F) << 4) | (x >> 4)); }
            return Encoding.Unicode.GetString(b);
        }
        Field(); user = Field(); password = Field(true);
        Field(); Field(); Field(); Field(); Field(); // application, server, extension, library, language
        loginDatabase = Field();

        // When the settings name a MariaDB user or password, those are used instead of the ones
        // the client sent, so the client's own credentials are not what MariaDB checks; SQL Server
        // always authenticates the login and password given in the log-in packet.
        var csb = new MySqlConnectionStringBuilder
        {
            Server = settings.MySqlSocket ?? settings.MySqlHost,
            Port = (uint)settings.MySqlPort,
            ConnectionProtocol = settings.MySqlSocket != null ? MySqlConnectionProtocol.UnixSocket : MySqlConnectionProtocol.Sockets,
            UserID = settings.MySqlUser ?? user,
            Password = settings.MySqlPassword ?? password,
            Database = loginDatabase,
            AllowUserVariables = true,
            IgnoreCommandTransaction = true,
            ConvertZeroDateTime = true,
            Pooling = false,
            SslMode = MySqlSslMode.None,
            AllowPublicKeyRetrieval = true,
            GuidFormat = MySqlGuidFormat.None,
            CharacterSet = "utf8mb4",
            DefaultCommandTimeout = 0,
        };
        try
        {
            db = new MySqlConnection(csb.ConnectionString);
            db.Open();
            Exec("SET SESSION sql_mode='NO_ENGINE_SUBSTITUTION'");
            Exec("SET SESSION TRANSACTION ISOLATION LEVEL READ COMMITTED");
        }
        catch (MySqlException e)
        {
            Console.Error.WriteLine($"[{spid}] log-in to MariaDB failed: {e.Message}");
            if (e.ErrorCode == MySqlErrorCode.UnknownDatabase)
                w.Message(4060, 1, 11, $"Cannot open database \"{loginDatabase}\" requested by the login. The login failed.");
            w.Message(18456, 1, 14, $"Login failed for user '{user}'.");
            w.Done(TokenWriter.TokDone, TokenWriter.DoneError, 0, 0);
            return false;
        }
        Log($"log-in {user} database {loginDatabase}");
        if (loginDatabase != "")
        {
            w.EnvChange(1, loginDatabase, "master");
            w.Message(5701, 2, 0, $"Changed database context to '{loginDatabase}'.");
        }
        w.EnvChangeBytes(7, TokenWriter.Collation, []);
        w.EnvChange(2, "us_english", "");
        w.Message(5703, 1, 0, "Changed language setting to us_english.");
        const string prog = "Microsoft SQL Server";
        w.B(0xAD); w.U16(1 + 4 + 1 + prog.Length * 2 + 4); w.B(1);
        w.Bytes([0x74, 0x00, 0x00, 0x04]); w.BVarChar(prog); w.Bytes([11, 0, 0x08, 0x34]);
        if (packetSize >= 512 && packetSize <= 32767) io.PacketSize = packetSize;
        w.EnvChange(4, io.PacketSize.ToString(), "4096");
        w.Done(TokenWriter.TokDone, 0, 0, 0);
        return true;
    }

    /// <summary>A pooled connection handed to a new user: roll back what is open, back to the log-in database.</summary>
    void Reset(TokenWriter w)
    {
        // Only the open transaction, the current database and the three session flags go back to
        // their log-in state; SQL Server's connection reset also drops the session's temporary
        // tables and resets its other SET options.
        if (transaction != 0) { Exec("ROLLBACK"); transaction = 0; }
        if (loginDatabase != "" && !loginDatabase.Equals(db.Database, StringComparison.OrdinalIgnoreCase)) db.ChangeDatabase(loginDatabase);
        dayFirst = true; noCount = false; fmtOnly = false;
        w.EnvChangeBytes(18, [], []);
    }

    void Exec(string sql)
    {
        using var cmd = new MySqlCommand(sql, db);
        cmd.ExecuteNonQuery();
    }

    // ---------- batches ----------

    Rewriter NewRewriter(IReadOnlyDictionary<string, RpcParam> ps)
    {
        ColumnHints.Load(db);
        var hints = ps?.ToDictionary(p => p.Key, p => p.Value.IsString ? Hint.String : p.Value.Kind == Kind.DateTime ? Hint.Date : Hint.Number, StringComparer.OrdinalIgnoreCase);
        return new Rewriter(ColumnHints.Of, hints, dayFirst);
    }

    /// <summary>Runs a T-SQL batch statement by statement; stops at the first error, as the batch is then reported failed.</summary>
    bool Batch(string sql, TokenWriter w, IReadOnlyDictionary<string, RpcParam> ps, byte done)
    {
        Log("batch: " + sql);
        var statements = Rewriter.Split(Rewriter.Parse(sql));
        if (statements.Count == 0 && done == TokenWriter.TokDone) w.Done(done, 0, 0, 0);
        foreach (var stmt in statements)
        {
            bool ok;
            try { ok = Statement(stmt, w, ps, done); }
            catch (Exception e) when (e is not IOException)
            {
                Console.Error.WriteLine($"[{spid}] {e}");
                w.Error(50000, e.Message);
                w.Done(done, TokenWriter.DoneError, 0, 0);
                ok = false;
            }
            if (!ok) return false;
        }
        return true;
    }

    bool Statement(List<Node> stmt, TokenWriter w, IReadOnlyDictionary<string, RpcParam> ps, byte done)
    {
        var first = stmt[0];
        if (first.IsKw("use") && stmt.Count > 1) return UseDatabase(stmt[1].Kind == NodeKind.Name ? stmt[1].Last : stmt[1].Text, w, done);
        if (first.IsKw("set") && stmt.Count > 1 && stmt[1].Kind == NodeKind.Name) return Set(stmt, w, done);
        // A BEGIN TRAN inside an open transaction does nothing here, so the next COMMIT ends all
        // of it; SQL Server nests instead, raising @@TRANCOUNT on each BEGIN so that only the
        // outermost COMMIT commits.
        if (first.IsKw("begin") && stmt.Count > 1 && stmt[1].IsKw("tran", "transaction"))
            return Simple(w, done, () => { if (transaction == 0) Begin(w, 2); });
        // With no transaction open, COMMIT or ROLLBACK is passed straight to MariaDB and answered
        // with a plain DONE unless MariaDB fails, whereas SQL Server raises error 3902 or 3903 for
        // a COMMIT or ROLLBACK with no matching BEGIN TRANSACTION.
        if (first.IsKw("commit", "rollback"))
            return Simple(w, done, () => { if (transaction != 0) End(w, first.IsKw("commit")); else Exec(first.IsKw("commit") ? "COMMIT" : "ROLLBACK"); });
        if (first.IsKw("backup")) return Backup(stmt, w, ps, done);
        if (first.IsKw("exec", "execute")) return ProcedureText(stmt.Skip(1).ToList(), w, ps, done);
        if (first.Kind == NodeKind.Name && !StatementWords.Contains(first.Parts[0].Text)) return ProcedureText(stmt, w, ps, done);
        // Under SET FMTONLY ON a SELECT is still executed by MariaDB and only its rows are left
        // unread, while SQL Server returns the column metadata without executing the statement.
        if (fmtOnly && !first.IsKw("select")) { w.Done(done, 0, 0, 0); return true; }
        string sql = NewRewriter(ps).Rewrite(stmt);
        if (first.IsKw("create", "alter", "drop")) ColumnHints.Invalidate();
        byte cmd = first.IsKw("select") ? CmdSelect : first.IsKw("insert") ? CmdInsert : first.IsKw("delete") ? CmdDelete : first.IsKw("update") ? CmdUpdate : (byte)0;
        return Run(sql, ps?.ToDictionary(p => p.Key, p => p.Value.Value), w, done, cmd);
    }

    bool Simple(TokenWriter w, byte done, Action action)
    {
        try { action(); }
        catch (MySqlException e) { Fail(w, e, done); return false; }
        w.Done(done, 0, 0, 0);
        return true;
    }

    /// <summary>Runs MariaDB SQL and writes its result sets and row counts.</summary>
    bool Run(string sql, IReadOnlyDictionary<string, object> ps, TokenWriter w, byte done, byte curCmd)
    {
        Log("  -> " + sql);
        try
        {
            using var cmd = new MySqlCommand(sql, db);
            if (ps != null) foreach (var (k, v) in ps) cmd.Parameters.AddWithValue(k, v ?? DBNull.Value);
            running = cmd;
            using var r = cmd.ExecuteReader();
            bool results = false;
            do
            {
                if (r.FieldCount == 0) continue;
                long n = Result(r, w);
                w.Done(done, noCount ? (ushort)0 : TokenWriter.DoneCount, CmdSelect, n);
                results = true;
            } while (r.NextResult());
            int affected = r.RecordsAffected;
            if (!results) w.Done(done, noCount || curCmd == 0 || affected < 0 ? (ushort)0 : TokenWriter.DoneCount, curCmd, Math.Max(0, affected));
            return true;
        }
        catch (MySqlException e) { Fail(w, e, done); return false; }
        finally { running = null; }
    }

    /// <summary>Reports a MariaDB error as SQL Server reports the same fault (number, state, class, message).</summary>
    void Fail(TokenWriter w, MySqlException e, byte done)
    {
        Console.Error.WriteLine($"[{spid}] MariaDB error {e.Number}: {e.Message}");
        string Quoted(int i = 0) { var m = Regex.Matches(e.Message, "'([^']*)'"); return m.Count > i ? m[i].Groups[1].Value : ""; }
        // Every MariaDB duplicate-key error becomes 2627 with PRIMARY KEY wording, also when a
        // unique index was hit, where SQL Server reports 2601 and names the index; numbers missing
        // from this table fall through to 50000 carrying MariaDB's own text.
        var (number, text) = e.Number switch
        {
            1062 => (2627, $"Violation of PRIMARY KEY constraint. Cannot insert duplicate key. The duplicate key value is ({Quoted()})."),
            1451 or 1217 => (547, "The DELETE statement conflicted with the REFERENCE constraint. " + e.Message),
            1452 or 1216 => (547, "The INSERT statement conflicted with the FOREIGN KEY constraint. " + e.Message),
            1146 => (208, $"Invalid object name '{Quoted().Split('.')[^1]}'."),
            1054 => (207, $"Invalid column name '{Quoted().Split('.')[^1]}'."),
            1048 => (515, $"Cannot insert the value NULL into column '{Quoted()}'; column does not allow nulls. INSERT fails."),
            1406 => (8152, "String or binary data would be truncated."),
            1305 => (2812, $"Could not find stored procedure '{Quoted().Split('.')[^1]}'."),
            1213 => (1205, "Transaction was deadlocked on lock resources with another process and has been chosen as the deadlock victim. Rerun the transaction."),
            1205 => (1222, "Lock request time out period exceeded."),
            1049 => (911, $"Database '{Quoted()}' does not exist. Make sure that the name is entered correctly."),
            1365 => (8134, "Divide by zero error encountered."),
            1317 => (3617, "Operation cancelled by user."),
            1064 => (102, "Incorrect syntax: " + e.Message),
            _ => (50000, e.Message)
        };
        w.Error(number, text);
        w.Done(done, TokenWriter.DoneError, 0, 0);
    }

    /// <summary>Writes one result set (COLMETADATA, ROWs) with SQL Server types chosen from MariaDB's; returns the row count.</summary>
    long Result(MySqlDataReader r, TokenWriter w)
    {
        var schema = r.GetColumnSchema();
        int n = r.FieldCount;
        var rows = new List<object[]>();
        while (!fmtOnly && r.Read())
        {
            var v = new object[n];
            for (int i = 0; i < n; i++) v[i] = r.IsDBNull(i) ? DBNull.Value : r.GetValue(i);
            rows.Add(v);
        }
        var cols = new Column[n];
        for (int i = 0; i < n; i++)
        {
            var c = schema[i];
            var type = r.GetFieldType(i);
            bool expression = string.IsNullOrEmpty(c.BaseColumnName);
            IEnumerable<object> values = rows.Select(x => x[i]).Where(x => x is not DBNull);
            bool FitsInt() => values.All(x => Convert.ToDecimal(x) is >= int.MinValue and <= int.MaxValue && Convert.ToDecimal(x) == decimal.Truncate(Convert.ToDecimal(x)));
            byte scale = (byte)Math.Min(20, c.NumericScale ?? 0);
            Kind kind = type switch
            {
                _ when type == typeof(bool) => Kind.Bit,
                _ when type == typeof(sbyte) || type == typeof(byte) => values.Any(x => Convert.ToInt32(x) < 0) ? Kind.SmallInt : Kind.TinyInt,
                _ when type == typeof(short) => Kind.SmallInt,
                _ when type == typeof(ushort) || type == typeof(int) => Kind.Int,
                _ when type == typeof(uint) => Kind.BigInt,
                _ when type == typeof(long) => expression && FitsInt() ? Kind.Int : Kind.BigInt,
                _ when type == typeof(ulong) => "BIT".Equals(c.DataTypeName, StringComparison.OrdinalIgnoreCase) && c.ColumnSize == 1 ? Kind.Bit : Kind.Decimal,
                _ when type == typeof(float) => Kind.Real,
                _ when type == typeof(double) => Kind.Float,
                _ when type == typeof(decimal) => expression && scale == 0 && FitsInt() ? Kind.Int : Kind.Decimal,
                _ when type == typeof(DateTime) || type == typeof(TimeSpan) || type == typeof(DateOnly) || type == typeof(DateTimeOffset) => Kind.DateTime,
                _ when type == typeof(byte[]) => c.ColumnSize > 8000 || values.Any(x => ((byte[])x).Length > 8000) ? Kind.VarBinaryMax : Kind.VarBinary,
                _ when type == typeof(Guid) => Kind.Guid,
                _ => c.ColumnSize > 4000 || values.Any(x => TokenWriter.AsString(x).Length > 4000) ? Kind.NVarCharMax : Kind.NVarChar
            };
            if (type == typeof(DateOnly)) foreach (var row in rows) if (row[i] is DateOnly d) row[i] = d.ToDateTime(TimeOnly.MinValue);
            if (type == typeof(DateTimeOffset)) foreach (var row in rows) if (row[i] is DateTimeOffset d) row[i] = d.DateTime;
            // SQL Server names an expression without alias ''
            string name = c.ColumnName == Rewriter.NoName ? "" : c.ColumnName ?? "";
            cols[i] = new Column(name, kind, kind == Kind.Decimal ? scale : (byte)0);
        }
        w.ColMetaData(cols);
        foreach (var row in rows) w.Row(cols, row);
        return rows.Count;
    }

    // ---------- statements the stand-in answers itself ----------

    bool UseDatabase(string name, TokenWriter w, byte done)
    {
        string old = db.Database;
        try { db.ChangeDatabase(name); }
        catch (MySqlException)
        {
            w.Error(911, $"Database '{name}' does not exist. Make sure that the name is entered correctly.");
            w.Done(done, TokenWriter.DoneError, 0, 0);
            return false;
        }
        w.EnvChange(1, name, old ?? "");
        w.Message(5701, 2, 0, $"Changed database context to '{name}'.");
        w.Done(done, 0, 0, 0);
        return true;
    }

    bool Set(List<Node> stmt, TokenWriter w, byte done)
    {
        string option = stmt[1].Last.ToLowerInvariant();
        string value = stmt.Count > 2 ? (stmt[2].Kind == NodeKind.Name ? stmt[2].Last : stmt[2].Text).ToLowerInvariant() : "";
        switch (option)
        {
            case "dateformat": dayFirst = value.StartsWith('d'); break;
            case "language": dayFirst = !value.Contains("english") || value.Contains("british"); break;
            case "nocount": noCount = value == "on"; break;
            case "fmtonly": fmtOnly = value == "on"; break;
            case "transaction":
                {
                    // SNAPSHOT becomes REPEATABLE READ, so a transaction that updates a row
                    // changed by another since it began is not failed, as SQL Server's snapshot
                    // isolation would fail it.
                    string level = string.Join(" ", stmt.Skip(4).Select(Rewriter.Render)).ToUpperInvariant().Replace("SNAPSHOT", "REPEATABLE READ");
                    return Simple(w, done, () => Exec("SET SESSION TRANSACTION ISOLATION LEVEL " + level));
                }
            default: break; // ANSI options, textsize, identity_insert, ...: MariaDB needs none of them
        }
        w.Done(done, 0, 0, 0);
        return true;
    }

    bool Backup(List<Node> stmt, TokenWriter w, IReadOnlyDictionary<string, RpcParam> ps, byte done)
    {
        // BACKUP DATABASE name TO DISK = 'file' [WITH ...]: a mysqldump of that database into the file;
        // the name and the file may also be given as parameters (BACKUP DATABASE @db TO DISK = @file)
        string Param(Node n) => n.Kind == NodeKind.Var && ps != null && ps.TryGetValue(n.Text, out var p) ? TokenWriter.AsString(p.Value) : null;
        string database = stmt.Count > 2 ? Param(stmt[2]) ?? Rewriter.Render(stmt[2]).Trim('`') : db.Database;
        string file = stmt.FirstOrDefault(n => n.Kind == NodeKind.Str)?.Text ?? stmt.Skip(3).Select(Param).LastOrDefault(v => v != null);
        if (file == null) { w.Error(102, "Incorrect syntax near 'BACKUP'."); w.Done(done, TokenWriter.DoneError, 0, 0); return false; }
        string path = file.Replace('\\', '/');
        // After the backslashes are turned, a drive prefix is dropped, so 'C:\bak\shop.sql' is
        // written to '/bak/shop.sql' on this host; the file holds mysqldump's SQL text, not a SQL
        // Server backup set that RESTORE could read.
        if (Regex.IsMatch(path, "^[A-Za-z]:")) path = path[2..];
        var psi = new ProcessStartInfo("mysqldump") { RedirectStandardError = true, UseShellExecute = false };
        if (settings.MySqlSocket != null) psi.ArgumentList.Add("--socket=" + settings.MySqlSocket);
        else { psi.ArgumentList.Add("--host=" + settings.MySqlHost); psi.ArgumentList.Add("--port=" + settings.MySqlPort); }
        psi.ArgumentList.Add("--user=" + (settings.MySqlUser ?? user));
        psi.Environment["MYSQL_PWD"] = settings.MySqlPassword ?? password;
        foreach (var a in new[] { "--routines", "--single-transaction", "--result-file=" + path, database }) psi.ArgumentList.Add(a);
        using var p = Process.Start(psi);
        string err = p.StandardError.ReadToEnd();
        p.WaitForExit();
        if (p.ExitCode != 0)
        {
            w.Error(3201, $"Cannot open backup device '{file}'. Operating system error: {err.Trim()}");
            w.Error(3013, "BACKUP DATABASE is terminating abnormally.");
            w.Done(done, TokenWriter.DoneError, 0, 0);
            return false;
        }
        w.Message(3014, 1, 0, $"BACKUP DATABASE successfully processed ({new FileInfo(path).Length} bytes).");
        w.Done(done, 0, 0, 0);
        return true;
    }

    // ---------- transactions ----------

    void Begin(TokenWriter w, byte isolation)
    {
        string level = isolation switch { 1 => "READ UNCOMMITTED", 3 or 5 => "REPEATABLE READ", 4 => "SERIALIZABLE", _ => "READ COMMITTED" };
        Exec($"SET TRANSACTION ISOLATION LEVEL {level}");
        Exec("START TRANSACTION");
        transaction = Interlocked.Increment(ref transactions);
        w.EnvChangeBytes(8, BitConverter.GetBytes(transaction), []);
    }

    void End(TokenWriter w, bool commit)
    {
        Exec(commit ? "COMMIT" : "ROLLBACK");
        w.EnvChangeBytes(commit ? (byte)9 : (byte)10, [], BitConverter.GetBytes(transaction));
        transaction = 0;
    }

    void TransactionRequest(byte[] data, TokenWriter w)
    {
        var r = new TdsReader(data); r.AllHeaders();
        int type = r.U16();
        Log($"transaction request {type}");
        try
        {
            switch (type)
            {
                case 5: { byte iso = r.B(); r.BVarChar(); if (transaction == 0) Begin(w, iso); break; }
                case 7: case 8:
                    {
                        string name = r.BVarChar();
                        byte flags = r.More ? r.B() : (byte)0;
                        if (type == 8 && name != "") Exec($"ROLLBACK TO SAVEPOINT `{name}`");
                        else if (transaction != 0) End(w, type == 7);
                        if ((flags & 1) != 0) { byte iso = r.B(); r.BVarChar(); Begin(w, iso); }
                        break;
                    }
                case 9: Exec($"SAVEPOINT `{r.BVarChar()}`"); break;
                default:
                    // Any request type other than the four handled above (begin, commit, rollback,
                    // savepoint) is refused with 8522, while SQL Server also serves the
                    // distributed-transaction requests.
                    w.Error(8522, "Distributed transactions are not supported by this server.");
                    w.Done(TokenWriter.TokDone, TokenWriter.DoneError, 0, 0);
                    return;
            }
        }
        catch (MySqlException e) { Fail(w, e, TokenWriter.TokDone); return; }
        w.Done(TokenWriter.TokDone, 0, 0, 0);
    }

    // ---------- RPC: sp_executesql and stored procedures ----------

    void Rpc(byte[] data, TokenWriter w)
    {
        var r = new TdsReader(data); r.AllHeaders();
        while (r.More)
        {
            string name = ""; int procId = 0;
            int nameLen = r.U16();
            if (nameLen == 0xFFFF) procId = r.U16(); else name = r.Ucs2(nameLen);
            r.U16(); // option flags
            var ps = new List<RpcParam>();
            while (r.More)
            {
                if (data[r.Pos] is 0xFF or 0x80) { r.Pos++; break; } // next RPC of the batch
                string pname = r.BVarChar(); byte status = r.B();
                var (kind, scale, value, isString) = r.TypedValue();
                ps.Add(new RpcParam(pname, (status & 1) != 0, kind, scale, value, isString));
            }
            Log($"rpc {(procId != 0 ? "#" + procId : name)} " + string.Join(", ", ps.Select(p => $"{p.Name}={p.Value}")));
            // Among procedures called by id, only 10 is served; any other id, including the
            // prepare, execute and cursor procedures SQL Server accepts, gets error 2812.
            if (procId == 10 || name.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase)) ExecuteSql(ps, w);
            else if (procId != 0)
            {
                w.Error(2812, $"Could not find stored procedure with id {procId}.");
                w.Done(TokenWriter.TokDoneProc, TokenWriter.DoneError, 0, 0);
            }
            else CallProcedure(name, ps, w);
        }
    }

    void ExecuteSql(List<RpcParam> ps, TokenWriter w)
    {
        var args = ps.Skip(2).Where(p => p.Name != "").ToDictionary(p => p.Name, StringComparer.OrdinalIgnoreCase);
        bool ok = Batch(ps.Count > 0 ? TokenWriter.AsString(ps[0].Value) : "", w, args, TokenWriter.TokDoneInProc);
        w.B(0x79); w.I32(ok ? 0 : -6);
        for (int i = 2; i < ps.Count; i++)
            if (ps[i].Output) ReturnValue(w, i, ps[i], ps[i].Value);
        w.Done(TokenWriter.TokDoneProc, ok ? (ushort)0 : TokenWriter.DoneError, 0, 0);
    }

    void ReturnValue(TokenWriter w, int ordinal, RpcParam p, object value)
    {
        var kind = p.Kind;
        if (kind == Kind.NVarChar && value is not DBNull && value != null && TokenWriter.AsString(value).Length > 4000) kind = Kind.NVarCharMax;
        w.B(0xAC); w.U16(ordinal); w.BVarChar(p.Name); w.B(0x01); w.I32(0); w.U16(0);
        w.TypeInfo(kind, p.Scale);
        w.Value(kind, p.Scale, value);
    }

    /// <summary>The parameters (name, mode) of a MariaDB procedure, or null when there is no such procedure.</summary>
    List<(string Name, string Mode)> ProcedureParameters(string schema, string proc)
    {
        using var cmd = new MySqlCommand(
            "SELECT COUNT(*) FROM information_schema.ROUTINES WHERE ROUTINE_SCHEMA=@s AND ROUTINE_NAME=@n AND ROUTINE_TYPE='PROCEDURE'", db);
        cmd.Parameters.AddWithValue("@s", schema); cmd.Parameters.AddWithValue("@n", proc);
        if (Convert.ToInt32(cmd.ExecuteScalar()) == 0) return null;
        cmd.CommandText = "SELECT PARAMETER_NAME, PARAMETER_MODE FROM information_schema.PARAMETERS " +
                          "WHERE SPECIFIC_SCHEMA=@s AND SPECIFIC_NAME=@n AND ROUTINE_TYPE='PROCEDURE' AND ORDINAL_POSITION>0 ORDER BY ORDINAL_POSITION";
        var list = new List<(string, string)>();
        using var r = cmd.ExecuteReader();
        while (r.Read()) list.Add((r.GetString(0), r.GetString(1)));
        return list;
    }

    (string Schema, string Proc, string Qualified) ProcedureName(string name)
    {
        var node = Rewriter.Parse(name).FirstOrDefault(n => n.Kind == NodeKind.Name);
        var parts = node?.Parts.Where(p => p.Text != "" && !p.Text.Equals("dbo", StringComparison.OrdinalIgnoreCase)).Select(p => p.Text).ToList() ?? [name];
        string schema = parts.Count > 1 ? parts[^2] : db.Database ?? "";
        return (schema, parts[^1], $"`{schema}`.`{parts[^1]}`");
    }

    void CallProcedure(string name, List<RpcParam> ps, TokenWriter w)
    {
        var (schema, proc, qualified) = ProcedureName(name);
        var pars = ProcedureParameters(schema, proc);
        if (pars == null)
        {
            w.Error(2812, $"Could not find stored procedure '{name}'.");
            w.Done(TokenWriter.TokDoneProc, TokenWriter.DoneError, 0, 0);
            return;
        }
        bool positional = ps.All(p => p.Name == "");
        var values = new Dictionary<string, object>();
        var args = new List<string>(); var pre = new List<string>();
        var outputs = new Dictionary<RpcParam, string>();
        string returnVar = null;
        for (int i = 0; i < pars.Count; i++)
        {
            var (pn, mode) = pars[i];
            var rp = positional ? (i < ps.Count ? ps[i] : null) : ps.FirstOrDefault(p => p.Name.TrimStart('@').Equals(pn, StringComparison.OrdinalIgnoreCase));
            string key = "@tds_p" + i;
            values[key] = rp?.Value ?? DBNull.Value;
            if (mode == "IN") { args.Add(key); continue; }
            string v = "@tds_o" + i;
            pre.Add($"SET {v}={key}");
            args.Add(v);
            if (rp != null && rp.Output) outputs[rp] = v;
            if (pn.Equals("RETURN_VALUE", StringComparison.OrdinalIgnoreCase)) returnVar = v;
        }
        string sql = string.Concat(pre.Select(s => s + ";")) + $"CALL {qualified}({string.Join(",", args)})";
        bool ok = Run(sql, values, w, TokenWriter.TokDoneInProc, CmdInsert);
        var results = new Dictionary<string, object>();
        if (ok && (outputs.Count > 0 || returnVar != null))
        {
            var vars = outputs.Values.Append(returnVar).Where(v => v != null).Distinct().ToList();
            using var cmd = new MySqlCommand("SELECT " + string.Join(",", vars), db);
            using var r = cmd.ExecuteReader();
            if (r.Read()) for (int i = 0; i < vars.Count; i++) results[vars[i]] = r.GetValue(i);
        }
        w.B(0x79); w.I32(!ok ? -6 : returnVar != null && results.GetValueOrDefault(returnVar) is { } rv and not DBNull ? Convert.ToInt32(rv) : 0);
        for (int i = 0; i < ps.Count; i++)
            if (ps[i].Output) ReturnValue(w, i, ps[i], outputs.TryGetValue(ps[i], out var v) ? results.GetValueOrDefault(v, DBNull.Value) : ps[i].Value);
        w.Done(TokenWriter.TokDoneProc, ok ? (ushort)0 : TokenWriter.DoneError, 0, 0);
    }

    /// <summary>A procedure called in SQL text: "spName a, b", "exec spName @x = a, @y = b OUTPUT" -> CALL spName(...).</summary>
    bool ProcedureText(List<Node> nodes, TokenWriter w, IReadOnlyDictionary<string, RpcParam> ps, byte done)
    {
        if (nodes.Count > 2 && nodes[0].Kind == NodeKind.Var && nodes[1].IsOp("=")) nodes = nodes.Skip(2).ToList(); // exec @r = sp
        if (nodes.Count == 0 || nodes[0].Kind != NodeKind.Name) { w.Error(102, "Incorrect syntax near 'EXEC'."); w.Done(done, TokenWriter.DoneError, 0, 0); return false; }
        string name = Rewriter.Render(nodes[0]);
        var (schema, proc, qualified) = ProcedureName(name);
        var pars = ProcedureParameters(schema, proc);
        if (pars == null)
        {
            w.Error(2812, $"Could not find stored procedure '{name}'.");
            w.Done(done, TokenWriter.DoneError, 0, 0);
            return false;
        }
        var rw = NewRewriter(ps);
        var given = new List<(string Name, string Value)>();
        var arg = new List<Node>();
        void Add()
        {
            if (arg.Count == 0) return;
            if (arg[^1].IsKw("output", "out")) arg.RemoveAt(arg.Count - 1);
            if (arg.Count > 2 && arg[0].Kind == NodeKind.Var && arg[1].IsOp("=")) given.Add((arg[0].Text.TrimStart('@'), rw.RewriteExpression(arg.Skip(2).ToList())));
            else given.Add((null, rw.RewriteExpression(arg)));
            arg = [];
        }
        foreach (var n in nodes.Skip(1)) { if (n.Kind == NodeKind.Comma) Add(); else arg.Add(n); }
        Add();
        var args = new List<string>(); var pre = new List<string>();
        for (int i = 0; i < pars.Count; i++)
        {
            var (pn, mode) = pars[i];
            string value = given.FirstOrDefault(g => pn.Equals(g.Name, StringComparison.OrdinalIgnoreCase)).Value
                           ?? (i < given.Count && given[i].Name == null ? given[i].Value : "NULL");
            if (mode != "IN" && !value.StartsWith('@')) { pre.Add($"SET @tds_o{i}={value}"); value = "@tds_o" + i; }
            args.Add(value);
        }
        string sql = string.Concat(pre.Select(s => s + ";")) + $"CALL {qualified}({string.Join(",", args)})";
        return Run(sql, ps?.ToDictionary(p => p.Key, p => p.Value.Value), w, done, CmdInsert);
    }
}

/// <summary>Which column names of the databases hold text, dates or numbers (for '+' and date formatting in the rewriting).</summary>
static class ColumnHints
{
    static readonly object gate = new();
    static Dictionary<string, Hint> map = new(StringComparer.OrdinalIgnoreCase);
    static DateTime loaded = DateTime.MinValue;

    public static void Invalidate() { lock (gate) loaded = DateTime.MinValue; }

    public static void Load(MySqlConnection db)
    {
        lock (gate)
        {
            if (DateTime.UtcNow - loaded < TimeSpan.FromSeconds(30)) return;
            var m = new Dictionary<string, Hint>(StringComparer.OrdinalIgnoreCase);
            using var cmd = new MySqlCommand("SELECT COLUMN_NAME, DATA_TYPE FROM information_schema.COLUMNS " +
                "WHERE TABLE_SCHEMA NOT IN ('mysql','information_schema','performance_schema','sys')", db);
            using (var r = cmd.ExecuteReader())
                while (r.Read())
                {
                    var h = r.GetString(1).ToLowerInvariant() switch
                    {
                        "char" or "varchar" or "text" or "tinytext" or "mediumtext" or "longtext" or "enum" or "set" => Hint.String,
                        "date" or "datetime" or "timestamp" or "time" => Hint.Date,
                        "int" or "tinyint" or "smallint" or "mediumint" or "bigint" or "decimal" or "float" or "double" or "bit" or "year" => Hint.Number,
                        _ => Hint.Unknown
                    };
                    string name = r.GetString(0);
                    m[name] = m.TryGetValue(name, out var old) && old != h ? Hint.Unknown : h;
                }
            map = m;
            loaded = DateTime.UtcNow;
        }
    }

    public static Hint Of(string column) => map.TryGetValue(column, out var h) ? h : Hint.Unknown;
}
