// Stand-in for Microsoft SQL Server (see Program.cs): SQL Server data types, kept in SQLite's
// declared column types as "name_len_scale" (SQLite drops what is in parentheses) and converted
// between SQLite storage, CLR values and TDS.
using System.Globalization;

namespace SqlServerStandIn;

sealed class SqlT
{
    public string N; public int L; public int P, S;   // L: length (-1 = max, 0 = unspecified)
    public static SqlT Of(string n, int l = 0, int p = 0, int s = 0) => new SqlT { N = n, L = l, P = p, S = s };
    public static readonly SqlT Int = Of("int"), BigInt = Of("bigint"), Float = Of("float"), DateTime = Of("datetime"),
        NVarChar = Of("nvarchar", 4000), NVarMax = Of("nvarchar", -1), Bit = Of("bit"), Ident = Of("numeric", 0, 38, 0);

    public static SqlT Parse(string d)
    {
        if (string.IsNullOrEmpty(d)) return null;
        var parts = d.Trim().ToLowerInvariant().Replace(" ", "").Replace("(", "_").Replace(")", "").Replace(",", "_").Split('_');
        var t = new SqlT { N = parts[0] };
        if (t.N == "integer" || t.N == "int4") t.N = "int";
        if (t.N is "decimal" or "numeric") { t.P = parts.Length > 1 ? int.Parse(parts[1]) : 18; t.S = parts.Length > 2 ? int.Parse(parts[2]) : 0; }
        else if (parts.Length > 1) t.L = parts[1] == "max" ? -1 : int.TryParse(parts[1], out var l) ? l : 0;
        if (t.N == "float" && t.L > 0 && t.L <= 24) { t.N = "real"; t.L = 0; }
        return t;
    }
    public string Decl => N + (N is "decimal" or "numeric" ? $"_{P}_{S}" : L == -1 ? "_max" : L > 0 ? "_" + L : "");
    public string Kind => N switch
    {
        "int" or "bigint" or "smallint" or "tinyint" => "int",
        "bit" => "bit", "float" or "real" => "float", "decimal" or "numeric" => "dec",
        "money" or "smallmoney" => "money",
        "datetime" or "smalldatetime" or "date" or "datetime2" or "time" or "datetimeoffset" => "date",
        "binary" or "varbinary" or "image" or "timestamp" or "rowversion" => "bin",
        "uniqueidentifier" => "guid",
        _ => "str"
    };
    public bool IsStr => Kind == "str";
    public int IntSize => N switch { "bigint" => 8, "smallint" => 2, "tinyint" => 1, _ => 4 };

    // Numeric precedence for arithmetic result types.
    public static SqlT Wider(SqlT a, SqlT b)
    {
        if (a == null) return b; if (b == null) return a;
        if (a.IsStr || b.IsStr) return a.IsStr && b.IsStr ? NVarChar : (a.IsStr ? b : a);
        int R(SqlT t) => t.Kind switch { "date" => 6, "float" => 5, "dec" => 4, "money" => 3, "int" => t.N == "bigint" ? 2 : 1, _ => 0 };
        return R(a) >= R(b) ? a : b;
    }

    // Value from SQLite (long/double/string/byte[]/null) or CLR to the CLR value of this type.
    public object Clr(object v)
    {
        if (v == null || v is DBNull) return null;
        var ci = CultureInfo.InvariantCulture;
        try
        {
            switch (Kind)
            {
                case "int": return v is string si ? (long)decimal.Parse(si.Trim(), NumberStyles.Float, ci) : v is bool bi ? (bi ? 1L : 0L) : Convert.ToInt64(v is double dd ? Math.Truncate(dd) : v, ci);
                case "bit": return v is string sb ? (sb.Trim().Equals("true", StringComparison.OrdinalIgnoreCase) || (decimal.TryParse(sb, NumberStyles.Float, ci, out var db) && db != 0)) : Convert.ToDouble(v, ci) != 0;
                case "float": return v is string sf ? double.Parse(sf.Trim(), NumberStyles.Float, ci) : Convert.ToDouble(v, ci);
                case "dec": case "money": return v is string sd ? decimal.Parse(sd.Trim(), NumberStyles.Float, ci) : v is double d2 ? (decimal)d2 : Convert.ToDecimal(v, ci);
                case "date": return v is DateTime ? v : v is string s ? ParseDate(s) : v is DateTimeOffset o ? o.DateTime : null;
                case "bin": return v is byte[] ? v : v is string sbin ? System.Text.Encoding.Unicode.GetBytes(sbin) : v is Guid g0 ? g0.ToByteArray() : null;
                case "guid": return v is Guid ? v : v is byte[] gb && gb.Length == 16 ? new Guid(gb) : Guid.Parse(Convert.ToString(v, ci));
                default:
                    var str = Str(v);
                    return N is "char" or "nchar" && L > 0 && str.Length < L ? str.PadRight(L) : str;
            }
        }
        catch (Exception) when (Kind != "str") { return null; }
    }
    public static string Str(object v) => v switch
    {
        null or DBNull => null, string s => s, DateTime d => Sqlite.Date(d), bool b => b ? "1" : "0",
        double f => f.ToString("R", CultureInfo.InvariantCulture), IFormattable f => f.ToString(null, CultureInfo.InvariantCulture),
        byte[] b => System.Text.Encoding.Unicode.GetString(b), _ => v.ToString()
    };
    static readonly string[] DateFormats = { "yyyy-MM-dd HH:mm:ss.FFFFFFF", "yyyy-MM-dd HH:mm:ss", "yyyy-MM-dd", "yyyyMMdd", "yyyyMMdd HH:mm:ss", "yyyy-MM-ddTHH:mm:ss.FFFFFFF", "dd/MM/yyyy", "dd/MM/yyyy HH:mm:ss", "yyyy-MM-dd HH:mm" };
    public static DateTime? ParseDate(string s)
    {
        s = s.Trim();
        if (System.DateTime.TryParseExact(s, DateFormats, CultureInfo.InvariantCulture, DateTimeStyles.None, out var d)) return d;
        if (System.DateTime.TryParse(s, CultureInfo.InvariantCulture, DateTimeStyles.None, out d)) return d;
        return null;
    }

    // Type of a runtime value (for expression columns whose type nothing declares).
    public static SqlT OfValues(IEnumerable<object> vals)
    {
        SqlT t = null;
        foreach (var v in vals)
        {
            SqlT k = v switch
            {
                long l => l >= int.MinValue && l <= int.MaxValue ? Int : BigInt,
                int => Int, double => Float, decimal => Of("decimal", 0, 38, 10), bool => Bit, System.DateTime => DateTime,
                byte[] => Of("varbinary", -1), Guid => Of("uniqueidentifier"), string => NVarChar, _ => null
            };
            if (k == null) continue;
            if (t == null || (k.IsStr && !t.IsStr) || (t.Kind == k.Kind && k.N == "bigint") || (t.Kind == "int" && k.Kind is "float" or "dec")) t = k;
        }
        return t ?? Int;
    }
}

static class Sqlite
{
    public static string Date(DateTime d) => d.ToString("yyyy-MM-dd HH:mm:ss.fff", CultureInfo.InvariantCulture);
    // CLR value to what SQLite stores.
    public static object Store(object v) => v switch
    {
        null or DBNull => DBNull.Value, DateTime d => Date(d), bool b => b ? 1L : 0L, decimal m => (double)m,
        Guid g => g.ToString().ToUpperInvariant(), int i => (long)i, short s => (long)s, byte b => (long)b, float f => (double)f, _ => v
    };
}
