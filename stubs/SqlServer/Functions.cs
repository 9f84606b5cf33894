// Stand-in for Microsoft SQL Server: the T-SQL built-in functions SQLite lacks (CONVERT with styles, DATEADD, DATEDIFF, DATEPART, CHARINDEX).
using System.Globalization;

namespace SqlServer;

static class Functions
{
    static object N(object v) => v is DBNull ? null : v;

    /// <summary>__convert('type', value[, style]).</summary>
    public static object Convert(object[] a)
    {
        string type = (N(a[0]) as string ?? "").Trim().ToUpperInvariant();
        object v = a.Length > 1 ? N(a[1]) : null;
        int? style = a.Length > 2 && N(a[2]) != null ? (int?)Conv.ToLong(N(a[2])) : null;
        if (v == null) return null;
        var ct = ColType.Parse(type);
        switch (ct?.Kind)
        {
            case Kind.DateTime:
            {
                DateTime? d = v is string s ? Conv.ParseDate(s, style is 103 or 104 or 105 or 3 or 4 or 5) : Conv.ToDate(v);
                if (d == null) throw new InvalidOperationException("Conversion failed when converting date and/or time from character string.");
                return Conv.DateText(type.StartsWith("DATE") && !type.StartsWith("DATETIME") ? d.Value.Date : d.Value);
            }
            case Kind.NVarChar:
            {
                string r;
                if (style != null && v is string s && s.Length >= 8 && Conv.ParseDate(s) is DateTime d) r = d.ToString(StyleFormat(style.Value), CultureInfo.InvariantCulture);
                else r = Conv.ToText(v);
                // Without a length in parentheses the text is left whole, whereas SQL Server's
                // CONVERT to NVARCHAR with no length cuts it to 30 characters.
                if (ct.Length > 0 && r.Length > ct.Length && !type.StartsWith("NVARCHAR(MAX") && type.Contains('(')) r = r[..ct.Length];
                return r;
            }
            case Kind.Int: case Kind.BigInt: case Kind.SmallInt: case Kind.TinyInt: return Conv.ToLong(v);
            case Kind.Bit: return Conv.ToBool(v) is bool b ? (b ? 1L : 0L) : null;
            case Kind.Decimal: case Kind.Money:
            {
                var m = Conv.ToDecimal(v); if (m == null) return null;
                return Conv.Store(Math.Round(m.Value, ct.Scale, MidpointRounding.AwayFromZero));
            }
            case Kind.Float: case Kind.Real: return Conv.ToDouble(v);
            case Kind.Guid: return Conv.ToGuid(v)?.ToString("D").ToUpperInvariant();
            case Kind.VarBinary: case Kind.Binary: case Kind.RowVersion: return Conv.ToBytes(v);
            // An unknown target type returns the value unchanged, while SQL Server rejects a type
            // that is not defined.
            default: return v;
        }
    }

    static string StyleFormat(int style) => style switch
    {
        1 => "MM/dd/yy", 101 => "MM/dd/yyyy", 2 => "yy.MM.dd", 102 => "yyyy.MM.dd", 3 => "dd/MM/yy", 103 => "dd/MM/yyyy",
        4 => "dd.MM.yy", 104 => "dd.MM.yyyy", 5 => "dd-MM-yy", 105 => "dd-MM-yyyy", 6 => "dd MMM yy", 106 => "dd MMM yyyy",
        8 or 108 or 24 => "HH:mm:ss", 10 => "MM-dd-yy", 110 => "MM-dd-yyyy", 11 => "yy/MM/dd", 111 => "yyyy/MM/dd", 12 => "yyMMdd", 112 => "yyyyMMdd",
        20 or 120 => "yyyy-MM-dd HH:mm:ss", 21 or 121 => "yyyy-MM-dd HH:mm:ss.fff", 126 => "yyyy-MM-ddTHH:mm:ss.fff",
        _ => "MMM d yyyy h:mmtt",
    };

    static string Part(object p) => (N(p) as string ?? "").ToLowerInvariant() switch
    {
        "year" or "yy" or "yyyy" => "y", "quarter" or "qq" or "q" => "q", "month" or "mm" or "m" => "M", "dayofyear" or "dy" or "y" => "dy",
        "day" or "dd" or "d" => "d", "week" or "wk" or "ww" => "w", "weekday" or "dw" => "dw", "hour" or "hh" => "h", "minute" or "mi" or "n" => "mi",
        "second" or "ss" or "s" => "s", "millisecond" or "ms" => "ms", var x => x,
    };

    public static object DateAdd(object[] a)
    {
        var d = Conv.ToDate(N(a[2])); var n = Conv.ToDouble(N(a[1]));
        if (d == null || n == null) return null;
        int k = (int)n.Value;
        // A date part the switch does not name adds days here, where SQL Server rejects an
        // unrecognized date part.
        DateTime r = Part(a[0]) switch
        {
            "y" => d.Value.AddYears(k), "q" => d.Value.AddMonths(3 * k), "M" => d.Value.AddMonths(k), "w" => d.Value.AddDays(7 * k),
            "h" => d.Value.AddHours(k), "mi" => d.Value.AddMinutes(k), "s" => d.Value.AddSeconds(k), "ms" => d.Value.AddMilliseconds(k),
            _ => d.Value.AddDays(k),
        };
        return Conv.DateText(r);
    }

    public static object DateDiff(object[] a)
    {
        var x = Conv.ToDate(N(a[1])); var y = Conv.ToDate(N(a[2]));
        if (x == null || y == null) return null;
        DateTime p = x.Value, q = y.Value;
        return Part(a[0]) switch
        {
            "y" => (long)(q.Year - p.Year), "q" => (long)((q.Year * 12 + q.Month - 1) / 3 - (p.Year * 12 + p.Month - 1) / 3), "M" => (long)(q.Year * 12 + q.Month - p.Year * 12 - p.Month),
            "w" => (long)Math.Floor(((q.Date - p.Date).TotalDays + (int)p.DayOfWeek) / 7), "h" => (long)Math.Floor((q - p.Date.AddHours(p.Hour)).TotalHours) ,
            "mi" => (long)Math.Floor((q - p.Date.AddHours(p.Hour).AddMinutes(p.Minute)).TotalMinutes), "s" => (long)Math.Floor((q - p.AddTicks(-(p.Ticks % TimeSpan.TicksPerSecond))).TotalSeconds),
            "ms" => (long)(q - p).TotalMilliseconds, _ => (long)(q.Date - p.Date).TotalDays,
        };
    }

    public static object DatePart(object[] a)
    {
        var d = Conv.ToDate(N(a[1])); if (d == null) return null;
        var v = d.Value;
        // Weekday always counts Sunday as 1 and ignores SET DATEFIRST, which SQL Server applies.
        return Part(a[0]) switch
        {
            "y" => (long)v.Year, "q" => (long)((v.Month - 1) / 3 + 1), "M" => (long)v.Month, "dy" => (long)v.DayOfYear, "w" => (long)CultureInfo.InvariantCulture.Calendar.GetWeekOfYear(v, CalendarWeekRule.FirstDay, DayOfWeek.Sunday),
            "dw" => (long)v.DayOfWeek + 1, "h" => (long)v.Hour, "mi" => (long)v.Minute, "s" => (long)v.Second, "ms" => (long)v.Millisecond, _ => (long)v.Day,
        };
    }

    public static object CharIndex(object[] a)
    {
        string f = Conv.ToText(N(a[0])), s = Conv.ToText(N(a[1]));
        if (f == null || s == null) return null;
        int start = a.Length > 2 ? (int)(Conv.ToLong(N(a[2])) ?? 1) - 1 : 0;
        if (start < 0) start = 0; if (start > s.Length) return 0L;
        return (long)(s.IndexOf(f, start, StringComparison.OrdinalIgnoreCase) + 1);
    }
}
