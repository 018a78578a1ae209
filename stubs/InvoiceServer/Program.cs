// Stand-in for the e-invoice web API that ServiceHoadon.ServicesHoadon calls. It listens on
// 127.0.0.1 and keeps in memory the invoices it is sent. POST /token signs in (one user, given on
// the command line) and hands out a bearer token; POST /api/invoice-api/create keeps an invoice
// under the id it carries; DELETE /api/invoice-api/delete/{id} removes it; POST
// /api/print/invoices-express/ takes a JSON array of ids and answers with a PDF listing them.
// A bad login, a missing token and an unknown id answer with an error status and
// { succeeded: false, code, message }.
// Usage: InvoiceServer <port> [userName] [password]
using System.Collections.Concurrent;
using System.Net;
using System.Text;
using System.Text.Json;
using System.Text.Json.Nodes;

var port = args.Length > 0 ? int.Parse(args[0]) : 5090;
var user = args.Length > 1 ? args[1] : "hoadon";
var password = args.Length > 2 ? args[2] : "hoadon";
var tokens = new ConcurrentDictionary<string, bool>();
var invoices = new ConcurrentDictionary<string, JsonObject>();
var invoiceNo = 0;

var listener = new HttpListener();
listener.Prefixes.Add($"http://127.0.0.1:{port}/");
listener.Start();
Console.WriteLine($"invoice server on http://127.0.0.1:{port}/ (user {user})");
while (true)
{
    var ctx = await listener.GetContextAsync();
    try { Handle(ctx); }
    catch (Exception ex) { Answer(ctx, 500, Error(500, ex.Message)); }
}

void Handle(HttpListenerContext ctx)
{
    var req = ctx.Request;
    var path = req.Url.AbsolutePath.TrimEnd('/');
    var body = new StreamReader(req.InputStream, Encoding.UTF8).ReadToEnd();
    Console.WriteLine($"{req.HttpMethod} {path}");
    if (req.HttpMethod == "POST" && path == "/token")
    {
        var login = JsonNode.Parse(body);
        if ((string)login?["userName"] != user || (string)login?["password"] != password)
        {
            Answer(ctx, 401, Error(401, "Tên đăng nhập hoặc mật khẩu không đúng"));
            return;
        }
        var token = Guid.NewGuid().ToString("N");
        tokens[token] = true;
        Answer(ctx, 200, new JsonObject
        {
            ["succeeded"] = true, ["code"] = 200, ["message"] = "",
            ["data"] = new JsonObject
            {
                ["token"] = token,
                ["expireOn"] = DateTime.Now.AddHours(1).ToString("s"),
                ["validFor"] = "3600"
            }
        });
        return;
    }
    var auth = req.Headers["Authorization"] ?? "";
    // The token is reported to expire after an hour, but this check only looks it up, so a token
    // stays valid for as long as the server runs.
    if (!auth.StartsWith("Bearer ") || !tokens.ContainsKey(auth.Substring(7)))
    {
        Answer(ctx, 401, Error(401, "Chưa đăng nhập"));
        return;
    }
    if (req.HttpMethod == "POST" && path == "/api/invoice-api/create")
    {
        var invoice = JsonNode.Parse(body).AsObject();
        var id = (string)invoice["id"];
        if (string.IsNullOrEmpty(id)) id = Guid.NewGuid().ToString();
        var no = Interlocked.Increment(ref invoiceNo).ToString("0000000");
        invoice["invoiceNo"] = no;
        invoices[id] = invoice;
        Answer(ctx, 200, new JsonObject
        {
            ["succeeded"] = true, ["code"] = 200, ["message"] = "Tạo hóa đơn thành công",
            ["data"] = Result(id, no)
        });
        return;
    }
    if (req.HttpMethod == "DELETE" && path.StartsWith("/api/invoice-api/delete/"))
    {
        var id = Uri.UnescapeDataString(path.Substring("/api/invoice-api/delete/".Length));
        if (!invoices.TryRemove(id, out var removed))
        {
            Answer(ctx, 404, Error(404, "Không tìm thấy hóa đơn " + id));
            return;
        }
        Answer(ctx, 200, new JsonObject
        {
            ["succeeded"] = true, ["code"] = 200, ["message"] = "Xóa hóa đơn thành công",
            ["data"] = Result(id, (string)removed["invoiceNo"])
        });
        return;
    }
    if (req.HttpMethod == "POST" && path == "/api/print/invoices-express")
    {
        var lines = new List<string>();
        foreach (var id in JsonSerializer.Deserialize<List<string>>(body))
        {
            if (!invoices.TryGetValue(id, out var inv))
            {
                Answer(ctx, 404, Error(404, "Không tìm thấy hóa đơn " + id));
                return;
            }
            lines.Add($"Invoice {inv["invoiceNo"]}  id {id}");
            lines.Add($"Date {inv["invoiceDate"]}  template {inv["templateNo"]}  serial {inv["serialNo"]}");
            lines.Add($"Buyer {inv["buyerCode"]}  total {inv["totalPaymentAmount"]} {inv["currency"]}");
            foreach (var d in inv["invoiceDetails"]?.AsArray() ?? new JsonArray())
                lines.Add($"  {d["productId"]}  {d["quantity"]} x {d["unitPrice"]} = {d["amount"]}");
        }
        var pdf = Pdf(lines);
        ctx.Response.StatusCode = 200;
        ctx.Response.ContentType = "application/pdf";
        ctx.Response.ContentLength64 = pdf.Length;
        ctx.Response.OutputStream.Write(pdf);
        ctx.Response.Close();
        return;
    }
    Answer(ctx, 404, Error(404, "Không có " + req.HttpMethod + " " + path));
}

static JsonObject Result(string id, string no) => new JsonObject
{
    ["idErp"] = id, ["idTransaction"] = Guid.NewGuid().ToString(), ["id"] = id,
    ["invoiceNo"] = no, ["InvoiceStatus"] = "1", ["signStatus"] = "0"
};

static JsonObject Error(int code, string message) =>
    new JsonObject { ["succeeded"] = false, ["code"] = code, ["message"] = message, ["data"] = null };

static void Answer(HttpListenerContext ctx, int status, JsonObject json)
{
    var bytes = Encoding.UTF8.GetBytes(json.ToJsonString());
    ctx.Response.StatusCode = status;
    ctx.Response.ContentType = "application/json; charset=utf-8";
    ctx.Response.ContentLength64 = bytes.Length;
    ctx.Response.OutputStream.Write(bytes);
    ctx.Response.Close();
}

// One-page PDF with the lines in Helvetica (ASCII only).
static byte[] Pdf(List<string> lines)
{
    var text = new StringBuilder("BT /F1 11 Tf 50 800 Td 14 TL\n");
    foreach (var l in lines)
    {
        var ascii = new string(l.Select(c => c < 128 ? c : '?').ToArray());
        text.Append('(').Append(ascii.Replace("\\", "\\\\").Replace("(", "\\(").Replace(")", "\\)")).Append(") ' \n");
    }
    text.Append("ET");
    var objs = new[]
    {
        "<< /Type /Catalog /Pages 2 0 R >>",
        "<< /Type /Pages /Kids [3 0 R] /Count 1 >>",
        "<< /Type /Page /Parent 2 0 R /MediaBox [0 0 595 842] /Resources << /Font << /F1 4 0 R >> >> /Contents 5 0 R >>",
        "<< /Type /Font /Subtype /Type1 /BaseFont /Helvetica >>",
        $"<< /Length {text.Length} >>\nstream\n{text}\nendstream"
    };
    var pdf = new StringBuilder("%PDF-1.4\n");
    var offsets = new List<int>();
    for (int i = 0; i < objs.Length; i++)
    {
        offsets.Add(pdf.Length);
        pdf.Append($"{i + 1} 0 obj\n{objs[i]}\nendobj\n");
    }
    var xref = pdf.Length;
    pdf.Append($"xref\n0 {objs.Length + 1}\n0000000000 65535 f \n");
    foreach (var o in offsets) pdf.Append($"{o:D10} 00000 n \n");
    pdf.Append($"trailer\n<< /Size {objs.Length + 1} /Root 1 0 R >>\nstartxref\n{xref}\n%%EOF\n");
    return Encoding.ASCII.GetBytes(pdf.ToString());
}
