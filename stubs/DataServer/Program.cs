// Stand-in for the data API server that GarviLin.Machine.UDB calls over HTTP. It listens on
// 127.0.0.1, runs each call on PostgreSQL and answers with the DataTable (schema included), the
// count of rows changed, or the error text with status 500. SQL Server's dialect, which the
// project's given SQL is written in, is turned into PostgreSQL's by SqlDialect.
// Usage: DataServer <port> <npgsql connection string> [database/ folder, for the columns' names and bit]
using System.Data;
using System.Net;
using System.Text;
using System.Xml.Linq;
using Npgsql;
using NpgsqlTypes;

var port = args.Length > 0 ? int.Parse(args[0]) : 5080;
var connString = args.Length > 1 ? args[1] : "Host=127.0.0.1;Username=postgres;Database=evrenia";
var schema = new Schema(args.Length > 2 ? args[2] : null, connString);
var listener = new HttpListener();
listener.Prefixes.Add($"http://127.0.0.1:{port}/");
listener.Start();
Console.WriteLine($"data server on http://127.0.0.1:{port}/ -> {connString}");
SqlDialect.Prepare(connString);
while (true)
{
    var ctx = await listener.GetContextAsync();
    _ = Task.Run(() => Handle(ctx, connString, schema));
}

static void Handle(HttpListenerContext ctx, string connString, Schema schema)
{
    string answer; int status = 200;
    try
    {
        using var reader = new StreamReader(ctx.Request.InputStream, Encoding.UTF8);
        var call = XElement.Parse(reader.ReadToEnd());
        try { answer = Run(call, connString, schema); }
        catch (PostgresException pe) when (pe.SqlState == "42883" && pe.MessageText.StartsWith("operator does not exist") && pe.MessageText.Contains(" + "))
        {
            // A database made anew lacks the + on text: give it, then run the call again.
            SqlDialect.Prepare(connString);
            answer = Run(call, connString, schema);
        }
    }
    catch (Exception ex)
    {
        status = 500;
        answer = ex is PostgresException pe ? pe.MessageText : ex.Message;
        Console.Error.WriteLine("error: " + answer);
    }
    var bytes = Encoding.UTF8.GetBytes(answer);
    ctx.Response.StatusCode = status;
    ctx.Response.ContentType = "application/xml; charset=utf-8";
    ctx.Response.KeepAlive = false;
    ctx.Response.ContentLength64 = bytes.Length;
    ctx.Response.OutputStream.Write(bytes);
    ctx.Response.Close();
}

static string Run(XElement call, string connString, Schema schema)
{
    var op = (string)call.Attribute("op");
    var text = (string)call.Element("text") ?? "";
    using var cn = new NpgsqlConnection(connString);
    cn.Open();
    using var cmd = cn.CreateCommand();
    var names = new List<string>();
    foreach (var p in call.Elements("param"))
    {
        var name = ((string)p.Attribute("name") ?? "").TrimStart('@');
        names.Add(name);
        var np = new NpgsqlParameter { ParameterName = name };
        if ((string)p.Attribute("null") == "1") { np.Value = DBNull.Value; np.NpgsqlDbType = NpgsqlDbType.Unknown; }
        else if ((string)p.Attribute("type") == "bytes") { np.Value = Convert.FromBase64String(p.Value); np.NpgsqlDbType = NpgsqlDbType.Bytea; }
        // SQL Server takes the text True / False for a bit as 1 / 0.
        else { np.Value = p.Value.Equals("True", StringComparison.OrdinalIgnoreCase) ? "1" : p.Value.Equals("False", StringComparison.OrdinalIgnoreCase) ? "0" : p.Value; np.NpgsqlDbType = NpgsqlDbType.Unknown; }
        cmd.Parameters.Add(np);
    }
    switch (op)
    {
        case "ping":
            cmd.CommandText = "SELECT 1";
            cmd.ExecuteScalar();
            return "1";
        case "select":
            cmd.CommandText = SqlDialect.Translate(text);
            return TableXml(cmd, schema, Schema.Written(cmd.CommandText), null);
        case "selectsp":
            cmd.CommandText = SqlDialect.CallFunction(text, names);
            return TableXml(cmd, schema, new Dictionary<string, string>(), SqlDialect.FunctionName(text));
        case "execsp":
        {
            cmd.CommandText = SqlDialect.CallFunction(text, names);
            var v = cmd.ExecuteScalar();
            return v is int or long or short ? Convert.ToString(v) : "1";
        }
        case "exec":
            cmd.CommandText = SqlDialect.Translate(text);
            return cmd.ExecuteNonQuery().ToString();
        default:
            throw new InvalidOperationException("unknown call " + op);
    }
}

static string TableXml(NpgsqlCommand cmd, Schema schema, Dictionary<string, string> written, string function)
{
    var dt = new DataTable("Table");
    using (var rd = cmd.ExecuteReader())
    {
        // Several statements: the last result set that has columns is the answer. Each column is
        // named and typed as SQL Server would give it (Schema).
        do
        {
            if (rd.FieldCount == 0) continue;
            dt = new DataTable("Table");
            var bits = new bool[rd.FieldCount];
            var cols = rd.GetColumnSchema();
            for (int i = 0; i < rd.FieldCount; i++)
            {
                var (name, bit) = schema.Column(rd.GetName(i), cols[i].TableOID, cols[i].ColumnAttributeNumber, written, function);
                bits[i] = bit && rd.GetFieldType(i) == typeof(int);
                var unique = name;
                for (int n = 1; dt.Columns.Contains(unique); n++) unique = name + n;
                dt.Columns.Add(unique, bits[i] ? typeof(bool) : rd.GetFieldType(i));
            }
            var values = new object[rd.FieldCount];
            while (rd.Read())
            {
                rd.GetValues(values);
                for (int i = 0; i < values.Length; i++)
                    if (bits[i] && values[i] is int v) values[i] = v != 0;
                dt.Rows.Add(values);
            }
        } while (rd.NextResult());
    }
    dt.TableName = "Table";
    foreach (DataColumn c in dt.Columns)
    {
        c.ReadOnly = false; c.AllowDBNull = true; c.AutoIncrement = false; c.MaxLength = -1;
        if (c.DataType == typeof(DateTime)) c.DateTimeMode = DataSetDateTime.Unspecified;
    }
    dt.PrimaryKey = null;
    foreach (var k in dt.Constraints.Cast<Constraint>().ToList()) dt.Constraints.Remove(k);
    var ds = new DataSet("Data");
    ds.Tables.Add(dt);
    using var sw = new StringWriter();
    ds.WriteXml(sw, XmlWriteMode.WriteSchema);
    return sw.ToString();
}
