// Stand-in for SQL Server: T-SQL data types, the conversions between them (SQL Server's rules for
// CAST/CONVERT and implicit conversion) and the form values take in SQLite.
using System.Globalization;
using System.Text;
using System.Text.RegularExpressions;
using Microsoft.SqlServer.TransactSql.ScriptDom;

namespace SqlServerStandIn;

enum TK { Unknown, Bit, TinyInt, SmallInt, Int, BigInt, Decimal, Money, Float, Real, DateTime, Date, Time,
    Char, VarChar, NChar, NVarChar, Text, NText, Binary, VarBinary, Image, Guid }

sealed class SqlType
{
    public TK Kind;
    public int Length = 30;          // characters or bytes; -1 = max
    public byte Precision = 18, Scale;

    public SqlType(TK kind, int length = 30, byte precision = 18, byte scale = 0)
    { Kind = kind; Length = length; Precision = precision; Scale = scale; }

    public static readonly SqlType Unknown = new(TK.Unknown), Int = new(TK.Int), BigInt = new(TK.BigInt),
        Bit = new(TK.Bit), Float = new(TK.Float), DateTime = new(TK.DateTime), NVarChar = new(TK.NVarChar, 4000),
        VarChar = new(TK.VarChar, 8000), VarBinary = new(TK.VarBinary, -1), Identity = new(TK.Decimal, 0, 38, 0),
        Decimal = new(TK.Decimal, 0, 38, 6), SmallInt = new(TK.SmallInt), Money = new(TK.Money, 0, 19, 4);

    public bool IsString => Kind >= TK.Char && Kind <= TK.NText;
    public bool IsNumeric => Kind >= TK.Bit && Kind <= TK.Real;
    public bool IsInteger => Kind >= TK.Bit && Kind <= TK.BigInt;
    public bool IsDate => Kind >= TK.DateTime && Kind <= TK.Time;
    public bool IsBinary => Kind >= TK.Binary && Kind <= TK.Image;
    public bool IsUnicode => Kind is TK.NChar or TK.NVarChar or TK.NText;

    static readonly Dictionary<string, TK> names = new(StringComparer.OrdinalIgnoreCase)
    {
        ["bit"] = TK.Bit, ["tinyint"] = TK.TinyInt, ["smallint"] = TK.SmallInt, ["int"] = TK.Int, ["integer"] = TK.Int,
        ["bigint"] = TK.BigInt, ["decimal"] = TK.Decimal, ["numeric"] = TK.Decimal, ["money"] = TK.Money,
        ["smallmoney"] = TK.Money, ["float"] = TK.Float, ["real"] = TK.Real, ["datetime"] = TK.DateTime,
        ["smalldatetime"] = TK.DateTime, ["datetime2"] = TK.DateTime, ["datetimeoffset"] = TK.DateTime, ["date"] = TK.Date,
        ["time"] = TK.Time, ["char"] = TK.Char, ["varchar"] = TK.VarChar, ["nchar"] = TK.NChar, ["nvarchar"] = TK.NVarChar,
        ["text"] = TK.Text, ["ntext"] = TK.NText, ["binary"] = TK.Binary, ["varbinary"] = TK.VarBinary, ["image"] = TK.Image,
        ["uniqueidentifier"] = TK.Guid, ["sysname"] = TK.NVarChar, ["timestamp"] = TK.Binary, ["rowversion"] = TK.Binary,
        ["xml"] = TK.NText, ["sql_variant"] = TK.NVarChar,
    };

    /// <summary>A type from its name and arguments, as written in T-SQL or kept as a SQLite column's declared type.</summary>
    public static SqlType Parse(string decl)
    {
        if (string.IsNullOrWhiteSpace(decl)) return Unknown;
        var m = Regex.Match(decl.Trim(), @"^\[?(\w+)\]?\s*(?:\(\s*([-\w]+)\s*(?:,\s*(\d+)\s*)?\))?", RegexOptions.IgnoreCase);
        var n = m.Groups[1].Value;
        if (n.Equals("INTEGER", StringComparison.OrdinalIgnoreCase)) return Int;
        if (!names.TryGetValue(n, out var k)) return Unknown;
        string a = m.Groups[2].Value, b = m.Groups[3].Value;
        return Make(k, a == "" ? null : a, b == "" ? null : b, n.ToLowerInvariant());
    }

    public static SqlType From(DataTypeReference dt, bool cast = false)
    {
        if (dt is SqlDataTypeReference s)
        {
            string a = s.Parameters.Count > 0 ? s.Parameters[0].Value : null, b = s.Parameters.Count > 1 ? s.Parameters[1].Value : null;
            if (s.Parameters.Count > 0 && s.Parameters[0] is MaxLiteral) a = "max";
            return Make(names.TryGetValue(s.SqlDataTypeOption.ToString(), out var k) ? k : Parse(s.SqlDataTypeOption.ToString()).Kind,
                a, b, s.SqlDataTypeOption.ToString().ToLowerInvariant(), cast);
        }
        if (dt is UserDataTypeReference u) return Parse(u.Name.BaseIdentifier.Value);
        return Unknown;
    }

    static SqlType Make(TK k, string a, string b, string name, bool cast = false)
    {
        var t = new SqlType(k);
        switch (k)
        {
            case TK.Decimal:
                t.Precision = (byte)(a != null ? int.Parse(a) : 18); t.Scale = (byte)(b != null ? int.Parse(b) : 0); break;
            case TK.Money: t.Precision = 19; t.Scale = 4; break;
            case TK.Char: case TK.VarChar: case TK.NChar: case TK.NVarChar: case TK.Binary: case TK.VarBinary:
                t.Length = a == null ? (name == "sysname" ? 128 : name is "timestamp" or "rowversion" ? 8 : cast ? 30 : 1)
                    : a.Equals("max", StringComparison.OrdinalIgnoreCase) ? -1 : int.Parse(a);
                break;
            case TK.Text: case TK.NText: case TK.Image: t.Length = -1; break;
        }
        return t;
    }

    public string Decl() => Kind switch
    {
        TK.Decimal => $"decimal({Precision},{Scale})",
        TK.Char or TK.VarChar or TK.NChar or TK.NVarChar or TK.Binary or TK.VarBinary =>
            $"{Kind.ToString().ToLowerInvariant()}({(Length < 0 ? "max" : Length.ToString())})",
        TK.Guid => "uniqueidentifier",
        TK.Unknown => "",
        _ => Kind.ToString().ToLowerInvariant(),
    };

    public override string ToString() => Decl();

    /// <summary>The declared type of a SQLite column (SQLite takes no "max" in a type name).</summary>
    public string StoreDecl() => Decl().Replace("(max)", "(-1)");

    /// <summary>The type of an expression combining two others (SQL Server's type precedence).</summary>
    public static SqlType Wider(SqlType a, SqlType b)
    {
        if (a == null || a.Kind == TK.Unknown) return b ?? Unknown;
        if (b == null || b.Kind == TK.Unknown) return a;
        int Rank(TK k) => k switch
        {
            TK.DateTime => 20, TK.Date => 19, TK.Time => 18, TK.Float => 17, TK.Real => 16, TK.Decimal => 15, TK.Money => 14,
            TK.BigInt => 12, TK.Int => 11, TK.SmallInt => 10, TK.TinyInt => 9, TK.Bit => 8, TK.NText => 7, TK.Text => 6,
            TK.Image => 5, TK.Guid => 4, TK.NVarChar => 3, TK.NChar => 2, TK.VarChar => 1, _ => 0,
        };
        if (a.IsString && b.IsString)
            return new SqlType(a.IsUnicode || b.IsUnicode ? TK.NVarChar : TK.VarChar, a.Length < 0 || b.Length < 0 ? -1 : Math.Max(a.Length, b.Length));
        if (a.Kind == TK.Decimal && b.Kind == TK.Decimal)
            return new SqlType(TK.Decimal, 0, Math.Max(a.Precision, b.Precision), Math.Max(a.Scale, b.Scale));
        return Rank(a.Kind) >= Rank(b.Kind) ? a : b;
    }

    // ---- values -------------------------------------------------------------------------------

    /// <summary>Converts a value (as SQLite or the client hands it) to this type's .NET form; DBNull for NULL.</summary>
    public object Convert(object v, int style = -1)
    {
        if (v == null || v is DBNull) return DBNull.Value;
        switch (Kind)
        {
            case TK.Unknown: return v is bool bb ? (bb ? 1L : 0L) : v;
            case TK.Bit:
                if (v is string sb) { sb = sb.Trim(); if (sb.Equals("true", StringComparison.OrdinalIgnoreCase)) return true; if (sb.Equals("false", StringComparison.OrdinalIgnoreCase)) return false; }
                return ToDecimal(v) != 0;
            case TK.TinyInt: return (byte)ToInt(v, 0, 255);
            case TK.SmallInt: return (short)ToInt(v, short.MinValue, short.MaxValue);
            case TK.Int: return (int)ToInt(v, int.MinValue, int.MaxValue);
            case TK.BigInt: return ToInt(v, long.MinValue, long.MaxValue);
            case TK.Decimal: case TK.Money: return Math.Round(ToDecimal(v), Scale, MidpointRounding.AwayFromZero);
            case TK.Float: return ToDouble(v);
            case TK.Real: return (float)ToDouble(v);
            case TK.DateTime: case TK.Date: case TK.Time:
                var d = ToDateTime(v, style);
                return Kind == TK.Date ? d.Date : Kind == TK.Time ? new DateTime(1900, 1, 1) + d.TimeOfDay : d;
            case TK.Guid: return v is Guid g ? g : v is byte[] gb && gb.Length == 16 ? new Guid(gb) : Guid.Parse(v.ToString());
            case TK.Binary: case TK.VarBinary: case TK.Image:
                if (v is byte[] bin) return Length > 0 && bin.Length > Length ? bin[..Length] : bin;
                if (v is string bs) return Encoding.Unicode.GetBytes(bs);
                if (v is long bl) { var r = BitConverter.GetBytes((int)bl); Array.Reverse(r); return r; }
                if (v is Guid bg) return bg.ToByteArray();
                return Encoding.Unicode.GetBytes(ToText(v, style));
            default:
                var s = ToText(v, style);
                if (Length > 0 && s.Length > Length) s = s[..Length];
                if ((Kind == TK.Char || Kind == TK.NChar) && Length > 0 && s.Length < Length) s = s.PadRight(Length);
                return s;
        }
    }

    /// <summary>The form a value of this type is kept in inside SQLite.</summary>
    public static object ToStorage(object v) => v switch
    {
        null or DBNull => null,
        bool b => b ? 1L : 0L,
        DateTime d => Iso(d),
        DateTimeOffset o => Iso(o.DateTime),
        TimeSpan ts => Iso(new DateTime(1900, 1, 1) + ts),
        decimal m => m == Math.Truncate(m) && Math.Abs(m) < long.MaxValue ? (object)(long)m : (double)m,
        float f => (double)f,
        byte or short or int or sbyte or ushort or uint => System.Convert.ToInt64(v),
        Guid g => g.ToString().ToUpperInvariant(),
        char c => c.ToString(),
        _ => v,
    };

    public static string Iso(DateTime d) => d.ToString("yyyy-MM-dd HH:mm:ss.fff", CultureInfo.InvariantCulture);

    public static long ToInt(object v, long min, long max)
    {
        decimal d = v is string s ? ParseNumber(s, true) : ToDecimal(v);
        d = Math.Truncate(d);
        if (d < min || d > max) throw new SqlError(8115, $"Arithmetic overflow error converting expression to data type.");
        return (long)d;
    }

    public static decimal ToDecimal(object v) => v switch
    {
        long l => l, int i => i, short sh => sh, byte by => by, decimal m => m, bool b => b ? 1 : 0,
        double f => (decimal)f, float f4 => (decimal)f4,
        string s => ParseNumber(s, false),
        DateTime d => (decimal)(d - new DateTime(1900, 1, 1)).TotalDays,
        _ => System.Convert.ToDecimal(v, CultureInfo.InvariantCulture),
    };

    public static double ToDouble(object v) => v switch
    {
        double f => f, long l => l, string s => (double)ParseNumber(s, false), _ => (double)ToDecimal(v),
    };

    static decimal ParseNumber(string s, bool integer)
    {
        s = s.Trim();
        if (s == "") return 0;
        if (integer && long.TryParse(s, NumberStyles.AllowLeadingSign, CultureInfo.InvariantCulture, out var l)) return l;
        if (!integer && decimal.TryParse(s, NumberStyles.Float, CultureInfo.InvariantCulture, out var d)) return d;
        if (!integer && double.TryParse(s, NumberStyles.Float, CultureInfo.InvariantCulture, out var f)) return (decimal)f;
        throw new SqlError(integer ? 245 : 8114, $"Conversion failed when converting the varchar value '{s}' to data type {(integer ? "int" : "numeric")}.");
    }

    static readonly string[] dateFormats =
    {
        "yyyy-MM-dd HH:mm:ss.FFFFFFF", "yyyy-MM-dd HH:mm:ss", "yyyy-MM-dd HH:mm", "yyyy-MM-dd", "yyyy-MM-ddTHH:mm:ss.FFFFFFF",
        "yyyy-MM-ddTHH:mm:ss", "yyyyMMdd", "yyyyMMdd HH:mm:ss", "yyyyMMdd HH:mm", "yyyy/MM/dd", "yyyy/MM/dd HH:mm:ss", "yyyy.MM.dd",
        "M/d/yyyy", "M/d/yyyy H:mm", "M/d/yyyy H:mm:ss", "M/d/yyyy h:mm tt", "M/d/yyyy h:mm:ss tt", "M/d/yyyy h:mmtt",
        "M/d/yyyy H:mm:ss.FFF", "M-d-yyyy", "M-d-yyyy H:mm", "M-d-yyyy H:mm:ss", "M.d.yyyy", "M/d/yy", "M/d/yy H:mm",
        "d-MMM-yyyy", "d-MMM-yy", "d MMM yyyy", "d MMM yyyy H:mm:ss", "d MMM yyyy H:mm", "MMM d yyyy", "MMM d yyyy h:mmtt",
        "MMM d yyyy h:mm:ss:ffftt", "MMM d yyyy H:mm", "MMM d, yyyy", "d-MMM-yyyy H:mm:ss", "d-MMM-yyyy H:mm", "d-MMM-yyyy h:mm tt",
        "dd-MMM-yyyy hh:mm:ss tt", "dddd, MMMM d, yyyy", "MMMM d, yyyy", "MMMM yyyy", "MMM yyyy", "H:mm", "H:mm:ss", "h:mm tt",
        "h:mmtt", "H:mm:ss.FFF", "h:mm:ss tt", "yyyy-M-d", "yyyy-M-d H:mm:ss", "yyyy-M-d H:mm",
    };

    static readonly Dictionary<int, string> styleFormats = new()
    {
        [1] = "MM/dd/yy", [101] = "MM/dd/yyyy", [2] = "yy.MM.dd", [102] = "yyyy.MM.dd", [3] = "dd/MM/yy", [103] = "dd/MM/yyyy",
        [4] = "dd.MM.yy", [104] = "dd.MM.yyyy", [5] = "dd-MM-yy", [105] = "dd-MM-yyyy", [6] = "dd MMM yy", [106] = "dd MMM yyyy",
        [7] = "MMM dd, yy", [107] = "MMM dd, yyyy", [8] = "HH:mm:ss", [108] = "HH:mm:ss", [10] = "MM-dd-yy", [110] = "MM-dd-yyyy",
        [11] = "yy/MM/dd", [111] = "yyyy/MM/dd", [12] = "yyMMdd", [112] = "yyyyMMdd", [14] = "HH:mm:ss:fff", [114] = "HH:mm:ss:fff",
        [20] = "yyyy-MM-dd HH:mm:ss", [120] = "yyyy-MM-dd HH:mm:ss", [21] = "yyyy-MM-dd HH:mm:ss.fff", [121] = "yyyy-MM-dd HH:mm:ss.fff",
        [23] = "yyyy-MM-dd", [126] = "yyyy-MM-ddTHH:mm:ss.fff", [127] = "yyyy-MM-ddTHH:mm:ss.fff", [24] = "HH:mm:ss",
        [13] = "dd MMM yyyy HH:mm:ss:fff", [113] = "dd MMM yyyy HH:mm:ss:fff",
    };

    public static DateTime ToDateTime(object v, int style = -1)
    {
        switch (v)
        {
            case DateTime d: return d;
            case DateTimeOffset o: return o.DateTime;
            case long or int or double or decimal: return new DateTime(1900, 1, 1).AddDays((double)ToDecimal(v));
            case string s:
                if (s.Trim() == "") return new System.DateTime(1900, 1, 1);
                if (TryDate(s, style, out var r)) return r;
                throw new SqlError(241, "Conversion failed when converting date and/or time from character string.");
            default: throw new SqlError(529, $"Explicit conversion from data type {v.GetType().Name} to datetime is not allowed.");
        }
    }

    public static bool TryDate(string s, int style, out DateTime r)
    {
        s = Regex.Replace(s.Trim(), @"\s+", " ");
        var inv = CultureInfo.InvariantCulture;
        if (style is 3 or 103 or 4 or 104 or 5 or 105 or 13 or 113)
        {
            string[] dmy = { "d/M/yyyy", "d/M/yyyy H:mm", "d/M/yyyy H:mm:ss", "d.M.yyyy", "d-M-yyyy", "d/M/yy", "d-M-yy", "d.M.yy",
                "d/M/yyyy h:mm tt", "d/M/yyyy h:mm:ss tt", "d-M-yyyy H:mm:ss", "d MMM yyyy H:mm:ss:fff" };
            if (System.DateTime.TryParseExact(s, dmy, inv, DateTimeStyles.AllowWhiteSpaces, out r)) return true;
        }
        if (style >= 0 && styleFormats.TryGetValue(style, out var f) && System.DateTime.TryParseExact(s, f, inv, DateTimeStyles.None, out r)) return true;
        if (System.DateTime.TryParseExact(s, dateFormats, inv, DateTimeStyles.AllowWhiteSpaces, out r))
        {
            if (!s.Contains('-') && !s.Contains('/') && !s.Contains('.') && !Regex.IsMatch(s, @"[A-Za-z]{3}") && s.Length <= 12 && s.Contains(':'))
                r = new DateTime(1900, 1, 1) + r.TimeOfDay;   // a time alone is on 1900-01-01
            return true;
        }
        return System.DateTime.TryParse(s, inv, DateTimeStyles.AllowWhiteSpaces, out r);
    }

    public static string Str(object v) => v == null || v is DBNull ? null : ToText(v);

    /// <summary>A value as text, the way CAST/CONVERT(varchar, v[, style]) writes it.</summary>
    public static string ToText(object v, int style = -1)
    {
        switch (v)
        {
            case null or DBNull: return null;
            case string s: return s;
            case DateTime d:
                if (style >= 0 && styleFormats.TryGetValue(style, out var f)) return d.ToString(f, CultureInfo.InvariantCulture);
                if (style is 9 or 109) return d.ToString("MMM dd yyyy hh:mm:ss:ffftt", CultureInfo.InvariantCulture);
                return d.ToString("MMM ", CultureInfo.InvariantCulture) + d.Day.ToString().PadLeft(2) + d.ToString(" yyyy ", CultureInfo.InvariantCulture)
                    + d.ToString("%h", CultureInfo.InvariantCulture).PadLeft(2) + d.ToString(":mmtt", CultureInfo.InvariantCulture);
            case bool b: return b ? "1" : "0";
            case double db: return db.ToString(Math.Abs(db) < 1e15 && Math.Abs(db) >= 1e-4 || db == 0 ? "0.##############" : "0.#####e+0", CultureInfo.InvariantCulture);
            case float fl: return ((double)fl).ToString("0.#######", CultureInfo.InvariantCulture);
            case byte[] bytes: return Encoding.Unicode.GetString(bytes);
            case Guid g: return g.ToString().ToUpperInvariant();
            case IFormattable fm: return fm.ToString(null, CultureInfo.InvariantCulture);
            default: return v.ToString();
        }
    }
}

/// <summary>A T-SQL error raised to the client (number, severity, message).</summary>
sealed class SqlError : Exception
{
    public int Number; public byte Class = 16; public byte State = 1; public string Proc = ""; public int Line = 1;
    public SqlError(int number, string message, byte cls = 16) : base(message) { Number = number; Class = cls; }
}
