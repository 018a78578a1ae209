// Stand-in for the SMTP server that GarviLin.UniLibrary.PushNotification mails new passwords
// through. It listens on 127.0.0.1, accepts every message (HELO/EHLO, MAIL, RCPT, DATA, RSET,
// NOOP, QUIT) and keeps each one as a file <n>.eml in the folder given, envelope sender and
// recipients first, then the message as sent.
// Usage: SmtpSink <port> <folder>
using System.Net;
using System.Net.Sockets;
using System.Text;

// Unlike a real SMTP server, it checks no command order: RCPT before MAIL and DATA with no
// recipients both get 250. Only the first four characters of a line choose the command, so any
// longer word starting with a known one is treated as that command.
var port = args.Length > 0 ? int.Parse(args[0]) : 2525;
var folder = args.Length > 1 ? args[1] : Path.Combine(Path.GetTempPath(), "smtpsink");
Directory.CreateDirectory(folder);
var count = 0;
var listener = new TcpListener(IPAddress.Loopback, port);
listener.Start();
Console.WriteLine($"smtp sink on 127.0.0.1:{port}, messages in {folder}");
while (true)
{
    var client = await listener.AcceptTcpClientAsync();
    _ = Task.Run(() => Serve(client));
}

void Serve(TcpClient client)
{
    using var _ = client;
    using var stream = client.GetStream();
    using var reader = new StreamReader(stream, Encoding.UTF8);
    using var writer = new StreamWriter(stream, new UTF8Encoding(false)) { NewLine = "\r\n", AutoFlush = true };
    writer.WriteLine("220 127.0.0.1 SMTP sink");
    string from = "";
    var to = new List<string>();
    string line;
    while ((line = reader.ReadLine()) != null)
    {
        var cmd = line.Length >= 4 ? line.Substring(0, 4).ToUpperInvariant() : line.ToUpperInvariant();
        switch (cmd)
        {
            case "EHLO": writer.WriteLine("250-127.0.0.1"); writer.WriteLine("250 8BITMIME"); break;
            case "HELO": writer.WriteLine("250 127.0.0.1"); break;
            case "MAIL": from = line.Substring(line.IndexOf(':') + 1).Trim(); to.Clear(); writer.WriteLine("250 OK"); break;
            case "RCPT": to.Add(line.Substring(line.IndexOf(':') + 1).Trim()); writer.WriteLine("250 OK"); break;
            case "DATA":
            {
                writer.WriteLine("354 End data with <CR><LF>.<CR><LF>");
                var body = new StringBuilder();
                while ((line = reader.ReadLine()) != null && line != ".")
                    body.Append(line.StartsWith("..") ? line.Substring(1) : line).Append("\r\n");
                var n = Interlocked.Increment(ref count);
                File.WriteAllText(Path.Combine(folder, $"{n}.eml"), $"X-Envelope-From: {from}\r\nX-Envelope-To: {string.Join(", ", to)}\r\n{body}");
                writer.WriteLine("250 OK: queued as " + n);
                break;
            }
            case "RSET": from = ""; to.Clear(); writer.WriteLine("250 OK"); break;
            case "NOOP": writer.WriteLine("250 OK"); break;
            case "QUIT": writer.WriteLine("221 Bye"); return;
            default: writer.WriteLine("502 Command not implemented"); break;
        }
    }
}
