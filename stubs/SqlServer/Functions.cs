// Stand-in for SQL Server: T-SQL's built-in functions, case-insensitive collation and LIKE, registered
// on each SQLite connection so translated statements behave as they do on SQL Server.
using System.Collections.Concurrent;
using System.Globalization;
using System.Text;
using System.Text.RegularExpressions;
using Microsoft.Data.Sqlite;

namespace SqlServerStandIn;

static class Functions
{
    static readonly CultureInfo Inv = CultureInfo.InvariantCulture;

    static bool Null(object v) => v == null || v is DBNull;
    static string Str(object v) => Null(v) ? null : v is string s ? s : SqlType.ToText(v);
    static object Out(object v) => v == null ? DBNull.Value : SqlType.ToStorage(v) ?? DBNull.Value;
    static DateTime Dt(object v) => SqlType.ToDateTime(v);
    static long Lng(object v) => (long)Math.Truncate(SqlType.ToDecimal(v));

    public static void Register(SqliteConnection c, Session s)
    {
        c.CreateCollation("TSQL", (a, b) => string.Compare(a.TrimEnd(' '), b.TrimEnd(' '), StringComparison.OrdinalIgnoreCase));
        F(c, "like", (object p, object v) => Like(p, v, null), true);
        F(c, "like", (object p, object v, object e) => Like(p, v, e), true);

        F(c, "tsql_convert", (object v, object to, object style, object from) =>
        {
            if (Null(v)) return DBNull.Value;
            int st = Null(style) ? -1 : (int)Lng(style);
            var src = SqlType.Parse(Str(from));
            object val = src.Kind == TK.Unknown ? v : src.Convert(v);
            return Out(SqlType.Parse(Str(to)).Convert(val, st));
        }, true);
        F(c, "tsql_dt", (object v) => Null(v) ? DBNull.Value : Out(Dt(v)), true);
        F(c, "tsql_num", (object v) => Null(v) ? DBNull.Value : v is string str ? Out(SqlType.ToDecimal(str)) : v, true);
        F(c, "tsql_add", (object a, object b) =>
        {
            if (Null(a) || Null(b)) return DBNull.Value;
            if (a is string sa && b is string sb) return sa + sb;
            if (a is string && b is not string) return Out(SqlType.ToDecimal(a) + SqlType.ToDecimal(b));
            if (a is long la && b is long lb) return la + lb;
            return SqlType.ToDouble(a) + SqlType.ToDouble(b);
        }, true);
        F(c, "tsql_getdate", () => SqlType.Iso(DateTime.Now), false);
        F(c, "tsql_getutcdate", () => SqlType.Iso(DateTime.UtcNow), false);
        F(c, "tsql_dateadd", (object part, object n, object d) =>
        {
            if (Null(d) || Null(n)) return DBNull.Value;
            var t = Dt(d); var k = SqlType.ToDecimal(n); int i = (int)Math.Truncate(k);
            t = Part(Str(part)) switch
            {
                "year" => t.AddYears(i), "quarter" => t.AddMonths(3 * i), "month" => t.AddMonths(i),
                "week" => t.AddDays(7 * i), "hour" => t.AddHours(i), "minute" => t.AddMinutes(i), "second" => t.AddSeconds(i),
                "millisecond" => t.AddMilliseconds(i), "day" or "dayofyear" or "weekday" => t.AddDays(i),
                _ => throw new SqlError(155, $"'{Str(part)}' is not a recognized dateadd option."),
            };
            return SqlType.Iso(t);
        }, true);
        F(c, "tsql_datediff", (object part, object a, object b) =>
        {
            if (Null(a) || Null(b)) return DBNull.Value;
            DateTime x = Dt(a), y = Dt(b);
            long r = Part(Str(part)) switch
            {
                "year" => y.Year - x.Year,
                "quarter" => (y.Year - x.Year) * 4 + (y.Month - 1) / 3 - (x.Month - 1) / 3,
                "month" => (y.Year - x.Year) * 12 + y.Month - x.Month,
                "week" => ((y.Date.AddDays(-(int)y.DayOfWeek)) - x.Date.AddDays(-(int)x.DayOfWeek)).Days / 7,
                "hour" => (long)(Trunc(y, TimeSpan.TicksPerHour) - Trunc(x, TimeSpan.TicksPerHour)).TotalHours,
                "minute" => (long)(Trunc(y, TimeSpan.TicksPerMinute) - Trunc(x, TimeSpan.TicksPerMinute)).TotalMinutes,
                "second" => (long)(Trunc(y, TimeSpan.TicksPerSecond) - Trunc(x, TimeSpan.TicksPerSecond)).TotalSeconds,
                "millisecond" => (long)(y - x).TotalMilliseconds,
                "day" or "dayofyear" or "weekday" => (y.Date - x.Date).Days,
                _ => throw new SqlError(155, $"'{Str(part)}' is not a recognized datediff option."),
            };
            return r;
        }, true);
        F(c, "tsql_datepart", (object part, object d) => Null(d) ? DBNull.Value : (object)DatePart(Str(part), Dt(d)), true);
        F(c, "tsql_datename", (object part, object d) =>
        {
            if (Null(d)) return DBNull.Value;
            var t = Dt(d);
            return Part(Str(part)) switch
            {
                "month" => t.ToString("MMMM", Inv), "weekday" => t.ToString("dddd", Inv),
                _ => (object)DatePart(Str(part), t).ToString(Inv),
            };
        }, true);
        F(c, "tsql_eomonth", (object d) => Null(d) ? DBNull.Value : SqlType.Iso(new DateTime(Dt(d).Year, Dt(d).Month, 1).AddMonths(1).AddDays(-1)), true);
        F(c, "tsql_datefromparts", (object y, object m, object d) =>
            Null(y) || Null(m) || Null(d) ? DBNull.Value : SqlType.Iso(new DateTime((int)Lng(y), (int)Lng(m), (int)Lng(d))), true);
        F(c, "tsql_isdate", (object v) => !Null(v) && SqlType.TryDate(Str(v), -1, out _) ? 1L : 0L, true);

        F(c, "tsql_len", (object v) => Null(v) ? DBNull.Value : (object)(long)Str(v).TrimEnd(' ').Length, true);
        F(c, "tsql_datalength", (object v, object unicode) =>
            Null(v) ? DBNull.Value : v is byte[] b ? b.Length : v is long ? 8L : v is double ? 8L : (object)(long)(Str(v).Length * (Lng(unicode) != 0 ? 2 : 1)), true);
        F(c, "tsql_space", (object n) => Null(n) ? DBNull.Value : new string(' ', Math.Max(0, (int)Lng(n))), true);
        F(c, "tsql_replicate", (object v, object n) =>
            Null(v) || Null(n) ? DBNull.Value : (object)(Lng(n) < 0 ? null : new StringBuilder().Insert(0, Str(v), (int)Lng(n)).ToString()), true);
        F(c, "tsql_charindex", (object sub, object v, object start) =>
        {
            if (Null(sub) || Null(v)) return DBNull.Value;
            string a = Str(sub), b = Str(v); int st = Null(start) ? 0 : Math.Max(0, (int)Lng(start) - 1);
            if (st > b.Length) return 0L;
            return (object)(long)(b.IndexOf(a, st, StringComparison.OrdinalIgnoreCase) + 1);
        }, true);
        F(c, "tsql_patindex", (object p, object v) =>
        {
            if (Null(p) || Null(v)) return DBNull.Value;
            var pat = Str(p); bool lead = pat.StartsWith('%'), trail = pat.EndsWith('%') && pat.Length > 1;
            var core = pat[(lead ? 1 : 0)..(trail ? pat.Length - 1 : pat.Length)];
            var re = LikeRegex(core, null, false);
            var m = new Regex((lead ? "" : "^") + re + (trail ? "" : "$"), re.Options).Match(Str(v));
            return m.Success ? m.Index + 1L : 0L;
        }, true);
        F(c, "tsql_substring", (object v, object start, object len) =>
        {
            if (Null(v) || Null(start) || Null(len)) return DBNull.Value;
            long st = Lng(start), n = Lng(len);
            if (n < 0) throw new SqlError(537, "Invalid length parameter passed to the LEFT or SUBSTRING function.");
            long end = st + n; st = Math.Max(1, st);
            if (v is byte[] b) { long e2 = Math.Min(b.Length + 1, end); return e2 <= st ? Array.Empty<byte>() : b[(int)(st - 1)..(int)(e2 - 1)]; }
            var s = Str(v); long e = Math.Min(s.Length + 1, end);
            return e <= st ? "" : s.Substring((int)st - 1, (int)(e - st));
        }, true);
        F(c, "tsql_left", (object v, object n) =>
        {
            if (Null(v) || Null(n)) return DBNull.Value;
            var s = Str(v); long k = Lng(n);
            if (k < 0) throw new SqlError(537, "Invalid length parameter passed to the LEFT or SUBSTRING function.");
            return s.Length <= k ? s : s[..(int)k];
        }, true);
        F(c, "tsql_right", (object v, object n) =>
        {
            if (Null(v) || Null(n)) return DBNull.Value;
            var s = Str(v); long k = Lng(n);
            if (k < 0) throw new SqlError(536, "Invalid length parameter passed to the RIGHT function.");
            return s.Length <= k ? s : s[^(int)k..];
        }, true);
        F(c, "tsql_ltrim", (object v) => Null(v) ? DBNull.Value : Str(v).TrimStart(' '), true);
        F(c, "tsql_rtrim", (object v) => Null(v) ? DBNull.Value : Str(v).TrimEnd(' '), true);
        F(c, "tsql_trim", (object v) => Null(v) ? DBNull.Value : Str(v).Trim(' '), true);
        F(c, "tsql_upper", (object v) => Null(v) ? DBNull.Value : Str(v).ToUpperInvariant(), true);
        F(c, "tsql_lower", (object v) => Null(v) ? DBNull.Value : Str(v).ToLowerInvariant(), true);
        F(c, "tsql_reverse", (object v) => { if (Null(v)) return DBNull.Value; var a = Str(v).ToCharArray(); Array.Reverse(a); return new string(a); }, true);
        F(c, "tsql_replace", (object v, object a, object b) =>
            Null(v) || Null(a) || Null(b) ? DBNull.Value : Str(a) == "" ? Str(v) : Str(v).Replace(Str(a), Str(b), StringComparison.OrdinalIgnoreCase), true);
        F(c, "tsql_stuff", (object v, object start, object len, object ins) =>
        {
            if (Null(v) || Null(start) || Null(len)) return DBNull.Value;
            var s = Str(v); int st = (int)Lng(start) - 1, n = (int)Lng(len);
            if (st < 0 || st >= s.Length || n < 0) return DBNull.Value;
            return s.Remove(st, Math.Min(n, s.Length - st)).Insert(st, Str(ins) ?? "");
        }, true);
        c.CreateFunction<object>("tsql_concat", (object[] a) => string.Concat(a.Select(x => Null(x) ? "" : Str(x))), true);
        F(c, "tsql_quotename", (object v) => Null(v) ? DBNull.Value : "[" + Str(v).Replace("]", "]]") + "]", true);
        F(c, "tsql_char", (object v) => Null(v) ? DBNull.Value : ((char)Lng(v)).ToString(), true);
        F(c, "tsql_ascii", (object v) => Null(v) || Str(v) == "" ? DBNull.Value : (object)(long)Str(v)[0], true);
        F(c, "tsql_str", (object v, object len, object dec) =>
        {
            if (Null(v)) return DBNull.Value;
            int l = Null(len) ? 10 : (int)Lng(len), d = Null(dec) ? 0 : (int)Lng(dec);
            var s = Math.Round(SqlType.ToDecimal(v), d, MidpointRounding.AwayFromZero).ToString("F" + d, Inv);
            return s.Length > l ? new string('*', l) : s.PadLeft(l);
        }, true);
        F(c, "tsql_format", (object v, object fmt) =>
        {
            if (Null(v) || Null(fmt)) return DBNull.Value;
            var f = Str(fmt);
            if (v is string sv && SqlType.TryDate(sv, -1, out var dv) && sv.Contains('-')) return dv.ToString(f, Inv);
            return v is long l ? l.ToString(f, Inv) : SqlType.ToDouble(v).ToString(f, Inv);
        }, true);
        F(c, "tsql_isnumeric", (object v) =>
            Null(v) ? 0L : v is long or double ? 1L : decimal.TryParse(Str(v).Trim(), NumberStyles.Float | NumberStyles.AllowThousands | NumberStyles.AllowCurrencySymbol, Inv, out _) && Str(v).Trim() != "" ? 1L : 0L, true);
        F(c, "tsql_newid", () => Guid.NewGuid().ToString().ToUpperInvariant(), false);

        F(c, "tsql_round", (object v, object n, object trunc) =>
        {
            if (Null(v) || Null(n)) return DBNull.Value;
            int d = (int)Lng(n); bool t = !Null(trunc) && Lng(trunc) != 0;
            if (v is long l && d >= 0) return l;
            decimal x = SqlType.ToDecimal(v), f = 1;
            for (int i = 0; i < Math.Abs(d); i++) f *= 10;
            decimal r = d >= 0 ? (t ? Math.Truncate(x * f) / f : Math.Round(x, d, MidpointRounding.AwayFromZero))
                : (t ? Math.Truncate(x / f) * f : Math.Round(x / f, 0, MidpointRounding.AwayFromZero) * f);
            return v is long ? (object)(long)r : (double)r;
        }, true);
        F(c, "tsql_floor", (object v) => Null(v) ? DBNull.Value : v is long ? v : Out(Math.Floor(SqlType.ToDecimal(v))), true);
        F(c, "tsql_ceiling", (object v) => Null(v) ? DBNull.Value : v is long ? v : Out(Math.Ceiling(SqlType.ToDecimal(v))), true);
        F(c, "tsql_power", (object a, object b) => Null(a) || Null(b) ? DBNull.Value : Out(Math.Pow(SqlType.ToDouble(a), SqlType.ToDouble(b))), true);
        F(c, "tsql_sqrt", (object a) => Null(a) ? DBNull.Value : (object)Math.Sqrt(SqlType.ToDouble(a)), true);
        F(c, "tsql_sign", (object a) => Null(a) ? DBNull.Value : (object)(long)Math.Sign(SqlType.ToDouble(a)), true);
        F(c, "tsql_log", (object a) => Null(a) ? DBNull.Value : (object)Math.Log(SqlType.ToDouble(a)), true);
        F(c, "tsql_rand", () => Random.Shared.NextDouble(), false);

        // session-bound values
        F(c, "tsql_setvar", (object i, object v) => { s.SetVarFromQuery((int)Lng(i), v); return 0L; }, false);
        F(c, "tsql_getvar", (object i) => s.GetVarForQuery((int)Lng(i)), false);
        F(c, "tsql_objname", (object v) => Null(v) ? DBNull.Value : Session.ObjectName(Str(v)), true);
        F(c, "tsql_dbname", () => s.Database, false);
        F(c, "tsql_typename", (object decl) => Null(decl) ? DBNull.Value : SqlType.Parse(Str(decl)).Kind switch
        {
            TK.Unknown => Str(decl).ToLowerInvariant(), var k => (object)Regex.Match(SqlType.Parse(Str(decl)).Decl(), @"^\w+").Value
        }, true);
        F(c, "tsql_typelen", (object decl) =>
        {
            var t = SqlType.Parse(Str(decl));
            return t.IsString || t.IsBinary ? t.Length : (object)DBNull.Value;
        }, true);
    }

    /// <summary>The T-SQL error a function raised, handed back to the statement that called it (SQLite keeps only its text).</summary>
    [ThreadStatic] public static SqlError Raised;

    static T Guard<T>(Func<T> f) { try { return f(); } catch (SqlError e) { Raised = e; throw; } }
    static void F(SqliteConnection c, string n, Func<object> f, bool det) => c.CreateFunction(n, () => Guard(f), det);
    static void F(SqliteConnection c, string n, Func<object, object> f, bool det) => c.CreateFunction<object, object>(n, a => Guard(() => f(a)), det);
    static void F(SqliteConnection c, string n, Func<object, object, object> f, bool det) => c.CreateFunction<object, object, object>(n, (a, b) => Guard(() => f(a, b)), det);
    static void F(SqliteConnection c, string n, Func<object, object, object, object> f, bool det) => c.CreateFunction<object, object, object, object>(n, (a, b, d) => Guard(() => f(a, b, d)), det);
    static void F(SqliteConnection c, string n, Func<object, object, object, object, object> f, bool det) => c.CreateFunction<object, object, object, object, object>(n, (a, b, d, e) => Guard(() => f(a, b, d, e)), det);

    static DateTime Trunc(DateTime d, long unit) => new(d.Ticks / unit * unit);

    static string Part(string p) => p.ToLowerInvariant() switch
    {
        "yy" or "yyyy" or "year" => "year", "qq" or "q" or "quarter" => "quarter", "mm" or "m" or "month" => "month",
        "dy" or "y" or "dayofyear" => "dayofyear", "dd" or "d" or "day" => "day", "wk" or "ww" or "week" => "week",
        "dw" or "w" or "weekday" => "weekday", "hh" or "hour" => "hour", "mi" or "n" or "minute" => "minute",
        "ss" or "s" or "second" => "second", "ms" or "millisecond" => "millisecond", var x => x,
    };

    static long DatePart(string part, DateTime t) => Part(part) switch
    {
        "year" => t.Year, "quarter" => (t.Month - 1) / 3 + 1, "month" => t.Month, "dayofyear" => t.DayOfYear, "day" => t.Day,
        "week" => (t.DayOfYear + (int)new DateTime(t.Year, 1, 1).DayOfWeek - 1) / 7 + 1, "weekday" => (int)t.DayOfWeek + 1,
        "hour" => t.Hour, "minute" => t.Minute, "second" => t.Second, "millisecond" => t.Millisecond,
        _ => throw new SqlError(155, $"'{part}' is not a recognized datepart option."),
    };

    static readonly ConcurrentDictionary<string, Regex> likeCache = new();

    static object Like(object pattern, object value, object escape)
    {
        if (Null(pattern) || Null(value)) return DBNull.Value;
        return LikeRegex(Str(pattern), Null(escape) ? null : Str(escape), true).IsMatch(Str(value)) ? 1L : 0L;
    }

    /// <summary>T-SQL LIKE pattern (%, _, [set], [^set], ESCAPE) as a case-insensitive regular expression.</summary>
    static Regex LikeRegex(string p, string esc, bool whole) => likeCache.GetOrAdd((whole ? "1" : "0") + esc + "\0" + p, _ =>
    {
        var sb = new StringBuilder(whole ? "^" : "");
        for (int i = 0; i < p.Length; i++)
        {
            char ch = p[i];
            if (esc != null && esc.Length > 0 && ch == esc[0] && i + 1 < p.Length) { sb.Append(Regex.Escape(p[++i].ToString())); continue; }
            if (ch == '%') sb.Append(".*");
            else if (ch == '_') sb.Append('.');
            else if (ch == '[')
            {
                int end = p.IndexOf(']', i + 1);
                if (end < 0) { sb.Append("\\["); continue; }
                var set = p.Substring(i + 1, end - i - 1);
                bool neg = set.StartsWith('^'); if (neg) set = set[1..];
                sb.Append('[').Append(neg ? "^" : "").Append(set.Replace("\\", "\\\\").Replace("[", "\\[")).Append(']');
                i = end;
            }
            else sb.Append(Regex.Escape(ch.ToString()));
        }
        if (whole) sb.Append(" *$");
        return new Regex(sb.ToString(), RegexOptions.IgnoreCase | RegexOptions.Singleline | RegexOptions.CultureInvariant);
    });
}
