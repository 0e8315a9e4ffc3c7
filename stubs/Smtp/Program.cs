// Stand-in for a mail (SMTP) server, which the code reaches through System.Net.Mail at the host and port its
// settings name. It listens on 127.0.0.1, takes each message (EHLO/HELO, optional AUTH, MAIL, RCPT, DATA) and
// stores it as a .eml file in the given folder: the message as sent, after two header lines naming the envelope
// sender and recipients (X-Envelope-From, X-Envelope-To; Bcc recipients appear only there).
//
// Start:  dotnet Smtp.dll PORT FOLDER      e.g. dotnet Smtp.dll 2525 /tmp/mail
// It prints "listening on 127.0.0.1:PORT" when ready. Files are named yyyyMMdd-HHmmss-fff-N.eml and appear
// whole (written under another name, then renamed).
using System.Net;
using System.Net.Sockets;
using System.Text;

namespace SmtpStandIn;

static class Program
{
    static string _folder;
    static int _count;

    static async Task<int> Main(string[] args)
    {
        if (args.Length < 2 || !int.TryParse(args[0], out int port))
        {
            Console.Error.WriteLine("usage: dotnet Smtp.dll PORT FOLDER");
            return 2;
        }
        _folder = Path.GetFullPath(args[1]);
        Directory.CreateDirectory(_folder);
        var listener = new TcpListener(IPAddress.Loopback, port);
        listener.Start();
        Console.WriteLine($"listening on 127.0.0.1:{port}");
        while (true)
        {
            var client = await listener.AcceptTcpClientAsync();
            _ = Task.Run(() => Serve(client));
        }
    }

    static async Task Serve(TcpClient client)
    {
        using (client)
        using (var stream = client.GetStream())
        {
            var reader = new LineReader(stream);
            async Task Say(string line)
            {
                byte[] b = Encoding.ASCII.GetBytes(line + "\r\n");
                await stream.WriteAsync(b);
            }
            try
            {
                await Say("220 localhost SMTP stand-in ready");
                string from = null;
                var to = new List<string>();
                while (true)
                {
                    byte[] raw = await reader.ReadLineAsync();
                    if (raw == null) return;
                    string line = Encoding.ASCII.GetString(raw);
                    string verb = line.Split(' ', 2)[0].ToUpperInvariant();
                    string arg = line.Length > verb.Length ? line.Substring(verb.Length).Trim() : "";
                    switch (verb)
                    {
                        case "EHLO":
                            await Say("250-localhost");
                            await Say("250-8BITMIME");
                            await Say("250 AUTH PLAIN LOGIN");
                            break;
                        case "HELO":
                            await Say("250 localhost");
                            break;
                        case "AUTH":
                            // any account is taken: the stand-in only collects mail
                            string[] a = arg.Split(' ');
                            if (a[0].Equals("LOGIN", StringComparison.OrdinalIgnoreCase))
                            {
                                if (a.Length < 2) { await Say("334 VXNlcm5hbWU6"); if (await reader.ReadLineAsync() == null) return; }
                                await Say("334 UGFzc3dvcmQ6");
                                if (await reader.ReadLineAsync() == null) return;
                            }
                            else if (a.Length < 2)
                            {
                                await Say("334 ");
                                if (await reader.ReadLineAsync() == null) return;
                            }
                            await Say("235 2.7.0 Authentication successful");
                            break;
                        case "MAIL":
                            from = Address(arg);
                            to.Clear();
                            await Say("250 OK");
                            break;
                        case "RCPT":
                            if (from == null) { await Say("503 MAIL first"); break; }
                            to.Add(Address(arg));
                            await Say("250 OK");
                            break;
                        case "DATA":
                            if (from == null || to.Count == 0) { await Say("503 MAIL and RCPT first"); break; }
                            await Say("354 End data with <CR><LF>.<CR><LF>");
                            var body = new MemoryStream();
                            while (true)
                            {
                                byte[] l = await reader.ReadLineAsync();
                                if (l == null) return;
                                if (l.Length == 1 && l[0] == (byte)'.') break;
                                int skip = l.Length > 0 && l[0] == (byte)'.' ? 1 : 0; // dot-stuffing
                                body.Write(l, skip, l.Length - skip);
                                body.Write("\r\n"u8);
                            }
                            string name = Store(from, to, body.ToArray());
                            await Say("250 OK stored as " + name);
                            from = null;
                            to.Clear();
                            break;
                        case "RSET":
                            from = null;
                            to.Clear();
                            await Say("250 OK");
                            break;
                        case "NOOP":
                            await Say("250 OK");
                            break;
                        case "QUIT":
                            await Say("221 Bye");
                            return;
                        default:
                            await Say("502 Command not implemented");
                            break;
                    }
                }
            }
            catch (IOException) { }
            catch (SocketException) { }
        }
    }

    static string Address(string arg)
    {
        int colon = arg.IndexOf(':');
        string a = colon >= 0 ? arg.Substring(colon + 1).Trim() : arg;
        int sp = a.IndexOf(' ');
        if (sp >= 0) a = a.Substring(0, sp); // drop SIZE=, BODY= parameters
        return a.Trim('<', '>');
    }

    static string Store(string from, List<string> to, byte[] message)
    {
        int n = Interlocked.Increment(ref _count);
        string name = $"{DateTime.Now:yyyyMMdd-HHmmss-fff}-{n}.eml";
        string tmp = Path.Combine(_folder, name + ".part");
        using (var f = File.Create(tmp))
        {
            f.Write(Encoding.ASCII.GetBytes($"X-Envelope-From: <{from}>\r\nX-Envelope-To: {string.Join(", ", to.Select(t => "<" + t + ">"))}\r\n"));
            f.Write(message);
        }
        File.Move(tmp, Path.Combine(_folder, name));
        Console.WriteLine($"stored {name} from {from} to {string.Join(", ", to)}");
        return name;
    }

    /// <summary>Reads CRLF- (or LF-) ended lines as bytes, so 8-bit message text is kept as sent.</summary>
    sealed class LineReader(Stream s)
    {
        readonly byte[] _buf = new byte[8192];
        int _pos, _len;

        public async Task<byte[]> ReadLineAsync()
        {
            var line = new MemoryStream();
            while (true)
            {
                if (_pos == _len)
                {
                    _len = await s.ReadAsync(_buf);
                    _pos = 0;
                    if (_len == 0) return line.Length > 0 ? line.ToArray() : null;
                }
                byte b = _buf[_pos++];
                if (b == (byte)'\n')
                {
                    byte[] r = line.ToArray();
                    return r.Length > 0 && r[^1] == (byte)'\r' ? r[..^1] : r;
                }
                line.WriteByte(b);
            }
        }
    }
}
