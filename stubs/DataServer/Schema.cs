// Part of the data server stand-in: what SQL Server would tell a client about result columns and
// PostgreSQL does not. Names: SQL Server names a column as the query's text writes it (an alias or a
// column reference), else as its table or procedure declares it; PostgreSQL folds both to lower case,
// so the names are read from the query's select lists and from database/*.sql (tables, ADD COLUMN,
// and the RETURNS TABLE / RETURNS SETOF of the functions that stand for stored procedures).
// bit: the columns database/ declares with the domain bit_ (an integer there, so that the given SQL's
// = 1 and SET x = 0 run) come back as Boolean, as SQL Server's bit does.
using System.Collections.Concurrent;
using System.Text.RegularExpressions;
using Npgsql;

class Schema
{
    // table or function (lower case) -> column (lower case) -> (name as declared, declared bit_)
    readonly Dictionary<string, Dictionary<string, (string Name, bool Bit)>> objects = new();
    // column (lower case) -> name as declared somewhere, for columns of no known table
    readonly Dictionary<string, string> anyTable = new();
    // (table OID, column number), as a result column gives them -> table and column names (lower case)
    readonly ConcurrentDictionary<(uint, short), (string Table, string Column)> sources = new();
    readonly string connString;

    public Schema(string dir, string connString)
    {
        this.connString = connString;
        if (dir == null || !Directory.Exists(dir)) return;
        foreach (var f in Directory.GetFiles(dir, "*.sql").OrderBy(f => f, StringComparer.Ordinal))
        {
            var t = Regex.Replace(File.ReadAllText(f), @"--[^\n]*", "");
            foreach (Match m in Regex.Matches(t, @"\bCREATE\s+TABLE\s+(?:IF\s+NOT\s+EXISTS\s+)?(\w+)\s*\(", RegexOptions.IgnoreCase))
                Items(m.Groups[1].Value, t, m.Index + m.Length);
            foreach (Match m in Regex.Matches(t, @"\bFUNCTION\s+(\w+)\s*\((?:[^()]|\([^()]*\))*\)\s*RETURNS\s+TABLE\s*\(", RegexOptions.IgnoreCase))
                Items(m.Groups[1].Value, t, m.Index + m.Length);
            foreach (Match m in Regex.Matches(t, @"\bALTER\s+TABLE\s+(?:IF\s+EXISTS\s+)?(\w+)\s+([^;]*)", RegexOptions.IgnoreCase))
                foreach (Match c in Regex.Matches(m.Groups[2].Value, @"\bADD\s+COLUMN\s+(?:IF\s+NOT\s+EXISTS\s+)?(\w+)\s+(\w+)", RegexOptions.IgnoreCase))
                    Add(m.Groups[1].Value, c.Groups[1].Value, c.Groups[2].Value);
            foreach (Match m in Regex.Matches(t, @"\bFUNCTION\s+(\w+)\s*\((?:[^()]|\([^()]*\))*\)\s*RETURNS\s+SETOF\s+(\w+)", RegexOptions.IgnoreCase))
                if (objects.TryGetValue(m.Groups[2].Value.ToLowerInvariant(), out var cols))
                    objects[m.Groups[1].Value.ToLowerInvariant()] = cols;
        }
    }

    // The column declarations between the parenthesis opened before start and its match.
    void Items(string owner, string t, int start)
    {
        int depth = 1, from = start;
        for (int k = start; k < t.Length && depth > 0; k++)
        {
            if (t[k] == '(') depth++;
            else if (t[k] == ')') depth--;
            if ((t[k] == ',' && depth == 1) || depth == 0)
            {
                var w = t.Substring(from, k - from).Split((char[])null, StringSplitOptions.RemoveEmptyEntries);
                if (w.Length >= 2 && !Regex.IsMatch(w[0], "^(PRIMARY|UNIQUE|FOREIGN|CONSTRAINT|CHECK|EXCLUDE|LIKE)$", RegexOptions.IgnoreCase))
                    Add(owner, w[0].Trim('"'), w[1]);
                from = k + 1;
            }
        }
    }

    void Add(string owner, string col, string type)
    {
        var o = owner.ToLowerInvariant(); var c = col.ToLowerInvariant();
        if (!objects.TryGetValue(o, out var cols)) objects[o] = cols = new();
        bool bit = type.Equals("bit_", StringComparison.OrdinalIgnoreCase);
        // The first declaration gives the type; a name written with capitals is the one meant.
        if (!cols.TryGetValue(c, out var old)) cols[c] = (col, bit);
        else if (old.Name == c && col != c) cols[c] = (col, old.Bit);
        if (!anyTable.TryGetValue(c, out var any) || (any == c && col != c)) anyTable[c] = col;
    }

    // Names written in the select lists of the query's text: aliases and column references.
    public static Dictionary<string, string> Written(string sql)
    {
        var names = new Dictionary<string, string>();
        var s = Regex.Replace(sql, @"'(?:[^']|'')*'", "''");
        foreach (Match m in Regex.Matches(s, @"\bSELECT\b", RegexOptions.IgnoreCase))
        {
            int depth = 0, from = m.Index + m.Length, k = from;
            var items = new List<string>();
            for (; k < s.Length; k++)
            {
                char ch = s[k];
                if (ch == '(') depth++;
                else if (ch == ')') { if (--depth < 0) break; }
                else if (depth == 0 && (ch == ',' || ch == ';')) { items.Add(s.Substring(from, k - from)); from = k + 1; if (ch == ';') break; }
                else if (depth == 0 && Regex.IsMatch(s.Substring(k, Math.Min(8, s.Length - k)), @"^(FROM|INTO|WHERE|UNION|ORDER|GROUP|EXCEPT|LIMIT)\b", RegexOptions.IgnoreCase)
                         && k > 0 && !char.IsLetterOrDigit(s[k - 1]) && s[k - 1] != '_') break;
            }
            if (k >= s.Length || s[k] != ';') items.Add(s.Substring(from, Math.Min(k, s.Length) - from));
            foreach (var raw in items)
            {
                var item = Regex.Replace(raw.Trim(), @"^(DISTINCT\s+)?(TOP\s*\(?\s*\d+\s*\)?\s+)?", "", RegexOptions.IgnoreCase);
                var a = Regex.Match(item, @"(?:\bAS\s+|[\s)])""?(\w+)""?$", RegexOptions.IgnoreCase);
                var r = Regex.Match(item, @"^(?:\w+\.)*""?(\w+)""?$");
                var name = r.Success ? r.Groups[1].Value : a.Success && !Regex.IsMatch(a.Groups[1].Value, "^(END|NULL)$", RegexOptions.IgnoreCase) ? a.Groups[1].Value : null;
                if (name != null) names.TryAdd(name.ToLowerInvariant(), name);
            }
        }
        return names;
    }

    // The name and the Boolean-ness of a result column: from the query's text, else from the
    // table the column comes from (by the OID the result gives) or the procedure declaring it.
    public (string Name, bool Bit) Column(string name, uint tableOid, short? attnum, Dictionary<string, string> written, string function)
    {
        var c = name.ToLowerInvariant();
        (string Name, bool Bit) decl = (null, false);
        var (owner, source) = tableOid != 0 && attnum > 0 ? Source(tableOid, attnum.Value) : (function, c);
        if (owner != null && objects.TryGetValue(owner, out var cols) && cols.TryGetValue(source, out var d))
            decl = source == c ? d : (null, d.Bit);
        var shown = written.TryGetValue(c, out var w) ? w : decl.Name ?? (anyTable.TryGetValue(c, out var any) ? any : name);
        return (shown, decl.Bit);
    }

    // Looked up on a connection of its own: the one running the query is still reading.
    (string, string) Source(uint oid, short attnum) => sources.GetOrAdd((oid, attnum), k =>
    {
        using var cn = new NpgsqlConnection(connString);
        cn.Open();
        using var cmd = new NpgsqlCommand("SELECT c.relname, a.attname FROM pg_attribute a JOIN pg_class c ON c.oid = a.attrelid WHERE a.attrelid = @o AND a.attnum = @n", cn);
        cmd.Parameters.AddWithValue("o", NpgsqlTypes.NpgsqlDbType.Oid, k.Item1);
        cmd.Parameters.AddWithValue("n", k.Item2);
        using var rd = cmd.ExecuteReader();
        return rd.Read() ? (rd.GetString(0).ToLowerInvariant(), rd.GetString(1).ToLowerInvariant()) : (null, null);
    });
}
