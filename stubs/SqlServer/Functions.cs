// Stand-in for Microsoft SQL Server (see Program.cs): T-SQL built-ins that SQLite lacks, and the
// server's default collation (case-insensitive, trailing blanks ignored).
using System.Globalization;
using Microsoft.Data.Sqlite;

namespace SqlServerStandIn;

static class Functions
{
    static readonly CultureInfo Inv = CultureInfo.InvariantCulture;
    static object N(object v) => v is DBNull ? null : v;
    static DateTime? D(object v) => N(v) switch { string s => SqlT.ParseDate(s), long l => new DateTime(1900, 1, 1).AddDays(l), double d => new DateTime(1900, 1, 1).AddDays(d), _ => null };
    static bool Num(object v, out double d) { d = 0; return v is long or double ? (d = Convert.ToDouble(v, Inv)) == d : v is string s && double.TryParse(s.Trim(), NumberStyles.Float, Inv, out d); }

    public static object Add(object a, object b)
    {
        a = N(a); b = N(b);
        if (a == null || b == null) return null;
        if (a is string || b is string)
        {
            if (a is string sa && b is string sb) return sa + sb;
            if (Num(a, out var x) && Num(b, out var y)) return a is long && b is long || (a is long && b is string bs && long.TryParse(bs.Trim(), out _)) || (b is long && a is string as2 && long.TryParse(as2.Trim(), out _)) ? (long)x + (long)y : x + y;
            // A non-numeric string plus a number is concatenated here ('a' + 1 gives 'a1'), and
            // '1.5' + 1 gives 2.5. SQL Server converts the string to int and raises a conversion
            // error in both cases.
            return SqlT.Str(a) + SqlT.Str(b);
        }
        if (a is byte[] ba && b is byte[] bb) return ba.Concat(bb).ToArray();
        if (a is long la && b is long lb) return la + lb;
        return Convert.ToDouble(a, Inv) + Convert.ToDouble(b, Inv);
    }

    static string Part(string p) => p switch
    {
        "yy" or "yyyy" or "year" => "year", "mm" or "m" or "month" => "month", "dd" or "d" or "day" => "day", "hh" or "hour" => "hour",
        "mi" or "n" or "minute" => "minute", "ss" or "s" or "second" => "second", "ms" or "millisecond" => "ms", "wk" or "ww" or "week" => "week",
        "dw" or "weekday" => "weekday", "dy" or "y" or "dayofyear" => "dayofyear", "qq" or "q" or "quarter" => "quarter", _ => p
    };

    public static void Register(SqliteConnection c)
    {
        c.CreateCollation("TSQL", (a, b) => string.Compare(a.TrimEnd(' '), b.TrimEnd(' '), Inv, CompareOptions.IgnoreCase));
        c.CreateFunction<object, object, object>("tadd", Add, true);
        c.CreateFunction<object, object, object>("tdiv", (a, b) =>
        {
            a = N(a); b = N(b); if (a == null || b == null) return null;
            if (!Num(a, out var x) || !Num(b, out var y)) throw new InvalidOperationException("Conversion failed when converting the value to a number.");
            if (y == 0) throw new DivideByZeroException("Divide by zero error encountered.");
            // A numeric string divided by an integer divides as real here, so '6' / 4 gives 1.5.
            // SQL Server converts the string to int and gives 1.
            return a is long && b is long ? (long)a / (long)b : x / y;
        }, true);
        c.CreateFunction<object, object>("tnum", v => N(v) is string s ? (long.TryParse(s.Trim(), out var l) ? l : double.TryParse(s.Trim(), NumberStyles.Float, Inv, out var d) ? d : s) : N(v), true);
        c.CreateFunction<object, object>("tdate", v => D(v) is DateTime d ? Sqlite.Date(d) : null, true);
        c.CreateFunction<object, object, object, object>("tfmt", (v, style, len) =>
        {
            v = N(v); if (v == null) return null;
            var st = Convert.ToInt32(N(style) ?? 0L, Inv); string r = null;
            if (st != 0 && v is string && D(v) is DateTime d)
                r = d.ToString(st switch
                {
                    101 => "MM/dd/yyyy", 103 => "dd/MM/yyyy", 104 => "dd.MM.yyyy", 105 => "dd-MM-yyyy", 110 => "MM-dd-yyyy", 111 => "yyyy/MM/dd",
                    112 => "yyyyMMdd", 108 => "HH:mm:ss", 120 => "yyyy-MM-dd HH:mm:ss", 121 => "yyyy-MM-dd HH:mm:ss.fff", 23 => "yyyy-MM-dd",
                    126 => "yyyy-MM-ddTHH:mm:ss.fff", _ => "yyyy-MM-dd HH:mm:ss.fff"
                }, Inv);
            r ??= v is double f && f == Math.Floor(f) && Math.Abs(f) < 1e15 ? ((long)f).ToString(Inv) : SqlT.Str(v);
            var l = Convert.ToInt32(N(len) ?? 0L, Inv);
            return l > 0 && r.Length > l ? r.Substring(0, l) : r;
        }, true);
        c.CreateFunction<string, object, object, object>("tdateadd", (p, n, v) =>
        {
            if (D(v) is not DateTime d || N(n) == null) return null; var k = Convert.ToDouble(n, Inv); int i = (int)k;
            return Sqlite.Date(Part(p) switch
            {
                "year" => d.AddYears(i), "quarter" => d.AddMonths(3 * i), "month" => d.AddMonths(i), "week" => d.AddDays(7 * i), "hour" => d.AddHours(i),
                "minute" => d.AddMinutes(i), "second" => d.AddSeconds(i), "ms" => d.AddMilliseconds(i), _ => d.AddDays(i)
            });
        }, true);
        c.CreateFunction<string, object, object, object>("tdatediff", (p, a, b) =>
        {
            if (D(a) is not DateTime x || D(b) is not DateTime y) return null;
            return Part(p) switch
            {
                "year" => (long)(y.Year - x.Year), "quarter" => (long)((y.Year - x.Year) * 4 + (y.Month - 1) / 3 - (x.Month - 1) / 3),
                "month" => (long)((y.Year - x.Year) * 12 + y.Month - x.Month), "week" => (long)((y.Date.AddDays(-(int)y.DayOfWeek) - x.Date.AddDays(-(int)x.DayOfWeek)).Days / 7),
                "hour" => (long)Math.Floor((y - x.Date).TotalHours) - (long)Math.Floor((x - x.Date).TotalHours),
                "minute" => (long)(new DateTime(y.Ticks - y.Ticks % TimeSpan.TicksPerMinute) - new DateTime(x.Ticks - x.Ticks % TimeSpan.TicksPerMinute)).TotalMinutes,
                "second" => (long)(new DateTime(y.Ticks - y.Ticks % TimeSpan.TicksPerSecond) - new DateTime(x.Ticks - x.Ticks % TimeSpan.TicksPerSecond)).TotalSeconds,
                "ms" => (long)(y - x).TotalMilliseconds, _ => (long)(y.Date - x.Date).Days
            };
        }, true);
        c.CreateFunction<string, object, object>("tdatepart", (p, v) =>
        {
            if (D(v) is not DateTime d) return null;
            return (long)(Part(p) switch
            {
                "year" => d.Year, "quarter" => (d.Month - 1) / 3 + 1, "month" => d.Month, "hour" => d.Hour, "minute" => d.Minute, "second" => d.Second,
                "ms" => d.Millisecond, "weekday" => (int)d.DayOfWeek + 1, "dayofyear" => d.DayOfYear,
                "week" => Inv.Calendar.GetWeekOfYear(d, CalendarWeekRule.FirstDay, DayOfWeek.Sunday), _ => d.Day
            });
        }, true);
        c.CreateFunction("tnewid", () => Guid.NewGuid().ToString().ToUpperInvariant());
        c.CreateFunction<object, object, object, object>("tcharindex", (n, h, s) =>
        {
            if (N(n) == null || N(h) == null) return null; var hay = SqlT.Str(h); var st = Math.Max(1, Convert.ToInt32(N(s) ?? 1L, Inv));
            return st > hay.Length ? 0L : (long)(hay.IndexOf(SqlT.Str(n), st - 1, StringComparison.OrdinalIgnoreCase) + 1);
        }, true);
        c.CreateFunction<object, object, object>("tright", (v, n) =>
        {
            if (N(v) == null || N(n) == null) return null; var s = SqlT.Str(v); var k = Convert.ToInt32(n, Inv);
            // A negative length gives an empty string here, while SQL Server's RIGHT raises an
            // invalid length error.
            return k >= s.Length ? s : s.Substring(s.Length - Math.Max(0, k));
        }, true);
        // A negative count gives an empty string here, where SQL Server's REPLICATE and SPACE
        // return NULL.
        c.CreateFunction<object, object, object>("trepl", (v, n) => N(v) == null || N(n) == null ? null : string.Concat(Enumerable.Repeat(SqlT.Str(v), Math.Max(0, Convert.ToInt32(n, Inv)))), true);
        c.CreateFunction<object[], object>("tconcat", a => string.Concat(a.Select(x => SqlT.Str(N(x)) ?? "")), true);
        // Currency symbols are not accepted here, so '$5' gives 0, where SQL Server's ISNUMERIC
        // gives 1.
        c.CreateFunction<object, object>("tisnumeric", v => Num(N(v), out _) ? 1L : 0L, true);
        c.CreateFunction<object, object>("tfloor", v => N(v) switch { null => null, long l => l, var x => Math.Floor(Convert.ToDouble(x, Inv)) }, true);
        c.CreateFunction<object, object, object>("ttrunc", (v, n) =>
        {
            // An integer is returned unchanged whatever the digits, so ROUND(1234, -2, 1) stays
            // 1234, while SQL Server gives 1200.
            if (N(v) == null) return null; if (v is long) return v; var m = Math.Pow(10, Convert.ToInt32(N(n) ?? 0L, Inv));
            return Math.Truncate(Convert.ToDouble(v, Inv) * m) / m;
        }, true);
    }
}
