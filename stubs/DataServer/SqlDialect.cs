// Part of the data server stand-in: turns the SQL Server dialect of the project's given SQL
// into PostgreSQL's, and a stored-procedure call into a call of the function of that name.
using System.Text;
using System.Text.RegularExpressions;
using Npgsql;

static class SqlDialect
{
    // Run once at start: string concatenation with + as SQL Server has it.
    public static void Prepare(string connString)
    {
        using var cn = new NpgsqlConnection(connString);
        cn.Open();
        using var cmd = cn.CreateCommand();
        cmd.CommandText = @"DO $$ BEGIN
            IF NOT EXISTS (SELECT 1 FROM pg_operator WHERE oprname = '+' AND oprleft = 'text'::regtype AND oprright = 'text'::regtype) THEN
                CREATE OPERATOR + (LEFTARG = text, RIGHTARG = text, FUNCTION = textcat);
            END IF;
        END $$;";
        cmd.ExecuteNonQuery();
    }

    public static string FunctionName(string name) =>
        Regex.Replace(name.Trim(), @"^(\[?dbo\]?\.)", "", RegexOptions.IgnoreCase).Trim('[', ']').ToLowerInvariant();

    public static string CallFunction(string name, List<string> paramNames)
    {
        var fn = FunctionName(name);
        var args = string.Join(", ", paramNames.Select(n => $"{n.ToLowerInvariant()} => @{n}"));
        return $"SELECT * FROM {fn.ToLowerInvariant()}({args})";
    }

    public static string Translate(string sql)
    {
        // Work outside string literals only: split into literal and code pieces.
        var sb = new StringBuilder();
        int i = 0;
        while (i < sql.Length)
        {
            int q = sql.IndexOf('\'', i);
            if (q < 0) { sb.Append(Code(sql.Substring(i))); break; }
            var code = sql.Substring(i, q - i);
            bool national = code.EndsWith("N") && (code.Length == 1 || !char.IsLetterOrDigit(code[code.Length - 2]) && code[code.Length - 2] != '_');
            if (national) code = code.Substring(0, code.Length - 1);
            sb.Append(Code(code));
            int e = q + 1;
            while (e < sql.Length)
            {
                if (sql[e] == '\'' && e + 1 < sql.Length && sql[e + 1] == '\'') { e += 2; continue; }
                if (sql[e] == '\'') break;
                e++;
            }
            sb.Append(sql, q, Math.Min(e + 1, sql.Length) - q);
            i = e + 1;
        }
        return Top(sb.ToString());
    }

    static string Code(string s)
    {
        s = Regex.Replace(s, @"\[([^\]]+)\]", "$1");
        s = Regex.Replace(s, @"\bdbo\.", "", RegexOptions.IgnoreCase);
        // LOCALTIMESTAMP gives the start time of the current transaction, while SQL Server's
        // GETDATE gives the current time.
        s = Regex.Replace(s, @"\bGETDATE\s*\(\s*\)", "LOCALTIMESTAMP", RegexOptions.IgnoreCase);
        // PostgreSQL's LENGTH counts trailing spaces in text, unlike SQL Server's LEN, which
        // leaves them out.
        s = Regex.Replace(s, @"\bLEN\s*\(", "LENGTH(", RegexOptions.IgnoreCase);
        s = Regex.Replace(s, @"\bDATALENGTH\s*\(", "OCTET_LENGTH(", RegexOptions.IgnoreCase);
        s = Regex.Replace(s, @"\bWITH\s*\(\s*NOLOCK\s*\)", "", RegexOptions.IgnoreCase);
        s = ConvertCalls(s);
        return s;
    }

    // CONVERT(type, expr[, style]) -> CAST(expr AS type)
    static string ConvertCalls(string s)
    {
        var m = Regex.Match(s, @"\bCONVERT\s*\(", RegexOptions.IgnoreCase);
        while (m.Success)
        {
            int start = m.Index, open = m.Index + m.Length - 1, depth = 0, comma = -1, comma2 = -1, close = -1;
            for (int k = open; k < s.Length; k++)
            {
                char c = s[k];
                if (c == '(') depth++;
                else if (c == ')') { depth--; if (depth == 0) { close = k; break; } }
                else if (c == ',' && depth == 1) { if (comma < 0) comma = k; else if (comma2 < 0) comma2 = k; }
            }
            if (close < 0 || comma < 0) break;
            var type = MapType(s.Substring(open + 1, comma - open - 1).Trim());
            // The style argument is dropped, so dates convert in PostgreSQL's default format
            // rather than the one SQL Server's style selects.
            var expr = s.Substring(comma + 1, (comma2 > 0 ? comma2 : close) - comma - 1).Trim();
            var repl = $"CAST({expr} AS {type})";
            s = s.Substring(0, start) + repl + s.Substring(close + 1);
            m = Regex.Match(s, @"\bCONVERT\s*\(", RegexOptions.IgnoreCase);
        }
        return s;
    }

    static string MapType(string t)
    {
        var l = t.ToLowerInvariant().Replace(" ", "");
        if (l.StartsWith("nvarchar") || l.StartsWith("varchar") || l.StartsWith("nchar") || l.StartsWith("char")) return "text";
        if (l == "datetime" || l == "smalldatetime" || l == "datetime2") return "timestamp";
        if (l == "bit" || l == "tinyint" || l == "smallint") return "integer";
        if (l == "float" || l == "real") return "double precision";
        if (l == "money") return "numeric";
        return t;
    }

    // SELECT TOP n ... -> SELECT ... LIMIT n (one TOP, in the outer query)
    static string Top(string s)
    {
        var m = Regex.Match(s, @"^\s*SELECT\s+(DISTINCT\s+)?TOP\s*\(?\s*(\d+)\s*\)?\s+", RegexOptions.IgnoreCase);
        if (!m.Success) return s;
        var head = "SELECT " + m.Groups[1].Value;
        return head + s.Substring(m.Length).TrimEnd().TrimEnd(';') + " LIMIT " + m.Groups[2].Value;
    }
}
