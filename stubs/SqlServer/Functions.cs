// Stand-in for SQL Server for this project's runs and tests: value conversions, T-SQL type names,
// and the T-SQL built-in functions that SQLite lacks (registered as tsql_* functions).
using System;
using System.Collections.Generic;
using System.Globalization;
using System.Text;
using System.Text.RegularExpressions;

namespace SqlServerStandIn
{
    sealed class TsqlError : Exception
    {
        public int Number; public byte Severity;
        public TsqlError(int number, string msg, byte severity = 16) : base(msg) { Number = number; Severity = severity; }
    }

    // T-SQL type names as strings ("int", "decimal(18,2)", "nvarchar(50)").
    static class SqlTypes
    {
        public static string Base(string t)
        {
            if (string.IsNullOrEmpty(t)) return "";
            int i = t.IndexOf('(');
            return (i < 0 ? t : t.Substring(0, i)).Trim().ToLowerInvariant();
        }
        static string[] Args(string t)
        {
            int i = t?.IndexOf('(') ?? -1;
            return i < 0 ? new string[0] : t.Substring(i + 1).TrimEnd(')', ' ').Split(',');
        }
        public static int Precision(string t) { var a = Args(t); return a.Length > 0 && int.TryParse(a[0], out int p) ? p : 18; }
        public static int Scale(string t)
        {
            var b = Base(t);
            if (b == "money" || b == "smallmoney") return 4;
            var a = Args(t); return a.Length > 1 && int.TryParse(a[1], out int s) ? s : 0;
        }
        public static int Length(string t) { var a = Args(t); return a.Length > 0 && int.TryParse(a[0], out int n) ? n : -1; }
        public static bool IsString(string t) => Base(t) is "char" or "varchar" or "nchar" or "nvarchar" or "text" or "ntext" or "sysname" or "xml";
        public static bool IsUnicode(string t) => Base(t) is "nchar" or "nvarchar" or "ntext" or "sysname";
        public static bool IsDate(string t) => Base(t) is "datetime" or "smalldatetime" or "date" or "datetime2" or "datetimeoffset";
        public static bool IsDecimal(string t) => Base(t) is "decimal" or "numeric" or "money" or "smallmoney";
        public static bool IsNumeric(string t) => Rank(t) > 0;
        public static bool IsInt(string t) => Base(t) is "int" or "bigint" or "smallint" or "tinyint" or "bit" or "integer";
        // Data type precedence among numeric types (higher wins).
        public static int Rank(string t) => Base(t) switch
        {
            "float" => 9, "real" => 8, "decimal" or "numeric" => 7, "money" => 6, "smallmoney" => 5,
            "bigint" => 4, "int" or "integer" => 3, "smallint" => 2, "tinyint" => 1, "bit" => 1, _ => 0
        };
        // SQLite storage names (from expressions) and declared names, to a T-SQL type.
        public static string FromDecl(string decl)
        {
            if (string.IsNullOrEmpty(decl)) return null;
            switch (decl.ToUpperInvariant())
            {
                case "INTEGER": return "int";
                case "REAL": return "float";
                case "TEXT": return "nvarchar(max)";
                case "BLOB": return "varbinary(max)";
                case "NUM": case "NUMERIC": return "decimal(38,4)";
                case "INT": return "int";
            }
            return decl.ToLowerInvariant();
        }
    }

    static class Conv
    {
        static readonly CultureInfo Inv = CultureInfo.InvariantCulture;
        public static string Iso(DateTime d) => d.ToString("yyyy-MM-dd HH:mm:ss.fff", Inv);

        public static object Norm(object v) => v is DBNull ? null : v;

        public static DateTime? ToDate(object v, int style = 0)
        {
            v = Norm(v);
            switch (v)
            {
                case null: return null;
                case DateTime d: return d;
                case long l: return new DateTime(1900, 1, 1).AddDays(l);
                case double x: return new DateTime(1900, 1, 1).AddDays(x);
            }
            var s = v.ToString().Trim();
            if (s.Length == 0) return new DateTime(1900, 1, 1);
            string[] iso = { "yyyy-MM-dd HH:mm:ss.fff", "yyyy-MM-dd HH:mm:ss", "yyyy-MM-dd", "yyyy-MM-ddTHH:mm:ss.FFFFFFF", "yyyy-MM-dd HH:mm:ss.FFFFFFF", "yyyyMMdd", "yyyyMMdd HH:mm:ss", "yyyy-MM-dd HH:mm" };
            if (DateTime.TryParseExact(s, iso, Inv, DateTimeStyles.AllowWhiteSpaces, out var r)) return r;
            if (style == 103 || style == 104 || style == 105)
                if (DateTime.TryParse(s, new CultureInfo("fr-FR"), DateTimeStyles.AllowWhiteSpaces, out r)) return r;
            if (DateTime.TryParse(s, Inv, DateTimeStyles.AllowWhiteSpaces, out r)) return r;
            return null;
        }

        public static string DtText(object v)
        {
            v = Norm(v);
            if (v == null) return null;
            var d = ToDate(v);
            if (d == null) throw new TsqlError(241, "Conversion failed when converting date and/or time from character string.");
            return Iso(d.Value);
        }

        public static long ToLong(object v)
        {
            switch (Norm(v))
            {
                case long l: return l;
                case int i: return i;
                case double d: return (long)d;
                case bool b: return b ? 1 : 0;
                case string s:
                    if (long.TryParse(s.Trim(), NumberStyles.Integer, Inv, out long r)) return r;
                    // Text holding a fraction such as '1.5' is truncated to 1 here, and 'true' or
                    // 'false' gives 1 or 0, whereas SQL Server fails a CAST of such text to int
                    // with error 245.
                    if (double.TryParse(s.Trim(), NumberStyles.Float, Inv, out double x)) return (long)x;
                    if (bool.TryParse(s.Trim(), out bool bb)) return bb ? 1 : 0;
                    throw new TsqlError(245, "Conversion failed when converting the nvarchar value '" + s + "' to data type int.");
                case null: return 0;
                default: return Convert.ToInt64(v, Inv);
            }
        }

        public static double ToDouble(object v)
        {
            switch (Norm(v))
            {
                case long l: return l;
                case double d: return d;
                case string s:
                    if (double.TryParse(s.Trim(), NumberStyles.Float, Inv, out double r)) return r;
                    throw new TsqlError(8114, "Error converting data type nvarchar to numeric.");
                case null: return 0;
                default: return Convert.ToDouble(v, Inv);
            }
        }

        public static decimal ToDecimal(object v)
        {
            switch (Norm(v))
            {
                case long l: return l;
                case double d: return (decimal)d;
                case string s:
                    if (decimal.TryParse(s.Trim(), NumberStyles.Float, Inv, out decimal r)) return r;
                    throw new TsqlError(8114, "Error converting data type nvarchar to numeric.");
                default: return Convert.ToDecimal(Norm(v) ?? 0, Inv);
            }
        }

        public static bool ToBool(object v)
        {
            v = Norm(v);
            if (v is string s)
            {
                if (bool.TryParse(s.Trim(), out bool b)) return b;
                return ToDouble(s) != 0;
            }
            return ToDouble(v) != 0;
        }

        public static string ToStr(object v)
        {
            switch (Norm(v))
            {
                case null: return null;
                case string s: return s;
                case double d: return d.ToString("0.###############", Inv);
                case byte[] b: return Encoding.UTF8.GetString(b);
                default: return Convert.ToString(v, Inv);
            }
        }

        // Converts a value to what a variable or column of the given T-SQL type holds in SQLite.
        public static object ToType(object v, string type)
        {
            v = Norm(v);
            if (v == null || string.IsNullOrEmpty(type)) return v;
            var b = SqlTypes.Base(type);
            // No range check is made for the integer types, so a value such as 300 is kept for
            // tinyint, where SQL Server raises an arithmetic overflow error.
            if (SqlTypes.IsInt(b)) return b == "bit" ? (ToBool(v) ? 1L : 0L) : ToLong(v is double d ? Math.Truncate(d) : v);
            // Decimal and money values are held as double and rounded to at most 15 places, and
            // the declared precision is never checked, unlike SQL Server, which keeps exact
            // decimals and raises an arithmetic overflow error when a value needs more digits than
            // the precision allows.
            if (SqlTypes.IsDecimal(b)) return Math.Round(ToDouble(v), Math.Min(15, SqlTypes.Scale(type)), MidpointRounding.AwayFromZero);
            if (b is "float" or "real") return ToDouble(v);
            if (SqlTypes.IsDate(b)) return b == "date" ? Iso(ToDate(v)?.Date ?? throw new TsqlError(241, "Conversion failed when converting date and/or time from character string.")) : DtText(v);
            // The text is only upper-cased, with no check of its form, whereas SQL Server fails
            // the conversion of text that is not a valid uniqueidentifier.
            if (b == "uniqueidentifier") return ToStr(v).ToUpperInvariant();
            if (b is "varbinary" or "binary" or "image") return v is byte[] ? v : Encoding.UTF8.GetBytes(ToStr(v));
            if (SqlTypes.IsString(b)) { var s = ToStr(v); int n = SqlTypes.Length(type); return n > 0 && s.Length > n ? s.Substring(0, n) : s; }
            return v;
        }
    }

    // Implementations behind the tsql_* SQLite functions.
    static class Fn
    {
        static readonly CultureInfo Inv = CultureInfo.InvariantCulture;

        public static object Add(object a, object b)
        {
            a = Conv.Norm(a); b = Conv.Norm(b);
            if (a == null || b == null) return null;
            if (a is string sa && b is string sb) return sa + sb;
            if (a is string || b is string)
            {
                // T-SQL turns the text into the number's type; text that is no number is joined as text.
                var s = a as string ?? (string)b; var o = a is string ? b : a;
                if (o is long lo && long.TryParse(s.Trim(), NumberStyles.Integer, Inv, out long ls)) return lo + ls;
                if (double.TryParse(s.Trim(), NumberStyles.Float, Inv, out double ds)) return Conv.ToDouble(o) + ds;
                // SQL Server does not join text here: adding text that is not a number to an
                // integer fails with a conversion error there.
                return a is string ? s + Conv.ToStr(o) : Conv.ToStr(o) + s;
            }
            if (a is long la && b is long lb) return la + lb;
            return Conv.ToDouble(a) + Conv.ToDouble(b);
        }

        public static string GetDate() => Conv.Iso(DateTime.Now);

        static string Part(object p)
        {
            var s = Conv.ToStr(p).ToLowerInvariant();
            return s switch
            {
                "yy" or "yyyy" => "year", "qq" or "q" => "quarter", "mm" or "m" => "month", "dy" or "y" => "dayofyear",
                "dd" or "d" => "day", "wk" or "ww" => "week", "dw" or "w" => "weekday", "hh" => "hour", "mi" or "n" => "minute",
                "ss" or "s" => "second", "ms" => "millisecond", _ => s
            };
        }

        public static object DatePart(object part, object d)
        {
            var dt = Conv.ToDate(d); if (dt == null) return null;
            var t = dt.Value;
            // Weekday always counts Sunday as 1 because SET DATEFIRST is not consulted, while SQL
            // Server's weekday result follows the session's DATEFIRST setting.
            return Part(part) switch
            {
                "year" => t.Year, "quarter" => (t.Month - 1) / 3 + 1, "month" => t.Month, "dayofyear" => t.DayOfYear,
                "day" => t.Day, "weekday" => (int)t.DayOfWeek + 1,
                "week" => (t.DayOfYear + (int)new DateTime(t.Year, 1, 1).DayOfWeek - 1) / 7 + 1,
                "hour" => t.Hour, "minute" => t.Minute, "second" => t.Second, "millisecond" => t.Millisecond,
                _ => throw new TsqlError(155, "'" + Conv.ToStr(part) + "' is not a recognized datepart option.")
            };
        }

        public static object DateAdd(object part, object n, object d)
        {
            var dt = Conv.ToDate(d); if (dt == null || Conv.Norm(n) == null) return null;
            var t = dt.Value; long k = Conv.ToLong(n);
            t = Part(part) switch
            {
                "year" => t.AddYears((int)k), "quarter" => t.AddMonths((int)k * 3), "month" => t.AddMonths((int)k),
                "dayofyear" or "day" or "weekday" => t.AddDays(k), "week" => t.AddDays(7 * k), "hour" => t.AddHours(k),
                "minute" => t.AddMinutes(k), "second" => t.AddSeconds(k), "millisecond" => t.AddMilliseconds(k),
                _ => throw new TsqlError(155, "'" + Conv.ToStr(part) + "' is not a recognized dateadd option.")
            };
            return Conv.Iso(t);
        }

        public static object DateDiff(object part, object a, object b)
        {
            var x = Conv.ToDate(a); var y = Conv.ToDate(b); if (x == null || y == null) return null;
            var s = x.Value; var e = y.Value;
            return Part(part) switch
            {
                "year" => e.Year - s.Year, "quarter" => (e.Year - s.Year) * 4 + (e.Month - 1) / 3 - (s.Month - 1) / 3,
                "month" => (e.Year - s.Year) * 12 + e.Month - s.Month, "dayofyear" or "day" or "weekday" => (long)(e.Date - s.Date).TotalDays,
                "week" => (long)(e.Date.AddDays(-(int)e.DayOfWeek) - s.Date.AddDays(-(int)s.DayOfWeek)).TotalDays / 7,
                "hour" => (long)(Trunc(e, TimeSpan.TicksPerHour) - Trunc(s, TimeSpan.TicksPerHour)).TotalHours,
                "minute" => (long)(Trunc(e, TimeSpan.TicksPerMinute) - Trunc(s, TimeSpan.TicksPerMinute)).TotalMinutes,
                "second" => (long)(Trunc(e, TimeSpan.TicksPerSecond) - Trunc(s, TimeSpan.TicksPerSecond)).TotalSeconds,
                "millisecond" => (long)(e - s).TotalMilliseconds,
                _ => throw new TsqlError(155, "'" + Conv.ToStr(part) + "' is not a recognized datediff option.")
            };
        }
        static DateTime Trunc(DateTime d, long unit) => new DateTime(d.Ticks - d.Ticks % unit);

        public static object Replicate(object s, object n)
        {
            if (Conv.Norm(s) == null || Conv.Norm(n) == null) return null;
            long k = Conv.ToLong(n); if (k < 0) return null;
            var sb = new StringBuilder(); var t = Conv.ToStr(s);
            for (long i = 0; i < k; i++) sb.Append(t);
            return sb.ToString();
        }

        public static object DataLength(object v, long unicode)
        {
            switch (Conv.Norm(v))
            {
                case null: return null;
                case byte[] b: return (long)b.Length;
                // Every integer gives 8 bytes here, where SQL Server's DATALENGTH gives 4 for an
                // int, 2 for a smallint and 1 for a tinyint.
                case long: return 8L;
                case double: return 8L;
                default: var s = Conv.ToStr(v); return unicode == 1 ? 2L * s.Length : (long)Encoding.UTF8.GetByteCount(s);
            }
        }

        public static object Len(object v) { var s = Conv.ToStr(v); return s == null ? null : (object)(long)s.TrimEnd(' ').Length; }

        public static object Right(object v, object n)
        {
            var s = Conv.ToStr(v); if (s == null || Conv.Norm(n) == null) return null;
            int k = (int)Conv.ToLong(n); if (k < 0) throw new TsqlError(536, "Invalid length parameter passed to the right function.");
            return k >= s.Length ? s : s.Substring(s.Length - k);
        }

        public static object CharIndex(object needle, object hay, object start)
        {
            var n = Conv.ToStr(needle); var h = Conv.ToStr(hay); if (n == null || h == null) return null;
            int st = Math.Max(0, (int)Conv.ToLong(start ?? 1L) - 1);
            if (st > h.Length) return 0L;
            // Matching always ignores case through an ordinal comparison, while SQL Server follows
            // the collation, so under a case-sensitive collation SQL Server can return 0 where
            // this returns a position.
            return (long)(h.IndexOf(n, st, StringComparison.OrdinalIgnoreCase) + 1);
        }

        public static object Round(object v, object n, object trunc)
        {
            v = Conv.Norm(v); if (v == null) return null;
            int k = (int)Conv.ToLong(n ?? 0L); bool t = Conv.Norm(trunc) != null && Conv.ToLong(trunc) != 0;
            if (v is long l)
            {
                if (k >= 0) return l;
                long p = (long)Math.Pow(10, -k);
                return t ? l / p * p : (long)Math.Round((double)l / p, MidpointRounding.AwayFromZero) * p;
            }
            decimal d = Conv.ToDecimal(v);
            if (k >= 0) return (double)(t ? Math.Truncate(d * Pow(k)) / Pow(k) : Math.Round(d, k, MidpointRounding.AwayFromZero));
            var q = Pow(-k);
            return (double)((t ? Math.Truncate(d / q) : Math.Round(d / q, MidpointRounding.AwayFromZero)) * q);
        }
        static decimal Pow(int k) { decimal r = 1; while (k-- > 0) r *= 10; return r; }

        public static object Floor(object v, bool ceiling)
        {
            v = Conv.Norm(v); if (v == null) return null; if (v is long) return v;
            var d = Conv.ToDouble(v); return ceiling ? Math.Ceiling(d) : Math.Floor(d);
        }

        // CAST/CONVERT to a character type: kind is the source type name, style the CONVERT style.
        public static object Str(object v, object kind, object scale, object len, object style)
        {
            v = Conv.Norm(v); if (v == null) return null;
            string k = Conv.ToStr(kind) ?? "", s;
            int st = Conv.Norm(style) == null ? -1 : (int)Conv.ToLong(style);
            if (v is string txt && (SqlTypes.IsDate(k) || (st >= 0 && !SqlTypes.IsNumeric(k) && txt.Length >= 8 && txt[4] == '-')) && Conv.ToDate(txt) is DateTime dt)
                s = DateText(dt, st < 0 ? 0 : st);
            else if (v is double d)
            {
                if (SqlTypes.IsDecimal(k)) { int sc = (int)Conv.ToLong(scale ?? 0L); if (SqlTypes.Base(k).EndsWith("money")) sc = 2; s = Math.Round((decimal)d, sc, MidpointRounding.AwayFromZero).ToString("F" + sc, Inv); }
                else s = d.ToString("G6", Inv);
            }
            else if (v is long l && SqlTypes.IsDecimal(k)) { int sc = SqlTypes.Base(k).EndsWith("money") ? 2 : (int)Conv.ToLong(scale ?? 0L); s = ((decimal)l).ToString("F" + sc, Inv); }
            else s = Conv.ToStr(v);
            long n = Conv.Norm(len) == null ? -1 : Conv.ToLong(len);
            if (n == -2) return s;
            if (n < 0) n = 30;
            return s.Length > n ? s.Substring(0, (int)n) : s;
        }

        static string DateText(DateTime d, int style) => style switch
        {
            1 => d.ToString("MM/dd/yy", Inv), 101 => d.ToString("MM/dd/yyyy", Inv), 3 => d.ToString("dd/MM/yy", Inv),
            103 => d.ToString("dd/MM/yyyy", Inv), 104 => d.ToString("dd.MM.yyyy", Inv), 105 => d.ToString("dd-MM-yyyy", Inv),
            108 => d.ToString("HH:mm:ss", Inv), 110 => d.ToString("MM-dd-yyyy", Inv), 111 => d.ToString("yyyy/MM/dd", Inv),
            112 => d.ToString("yyyyMMdd", Inv), 120 => d.ToString("yyyy-MM-dd HH:mm:ss", Inv),
            121 => d.ToString("yyyy-MM-dd HH:mm:ss.fff", Inv), 126 => d.ToString("yyyy-MM-ddTHH:mm:ss.fff", Inv),
            _ => d.ToString("MMM dd yyyy hh:mmtt", Inv).Replace(" 0", "  ")
        };

        public static object Bit(object v) { v = Conv.Norm(v); return v == null ? null : (object)(Conv.ToBool(v) ? 1L : 0L); }

        public static object IsNumeric(object v)
        {
            v = Conv.Norm(v);
            if (v is long || v is double) return 1L;
            return v is string s && double.TryParse(s.Trim(), NumberStyles.Float | NumberStyles.AllowCurrencySymbol, Inv, out _) ? 1L : 0L;
        }

        static readonly Dictionary<string, Regex> likeCache = new Dictionary<string, Regex>();
        // T-SQL LIKE: case-insensitive, with % _ [abc] [^abc] and an optional escape character.
        public static bool Like(string pattern, string value, string escape)
        {
            if (pattern == null || value == null) return false;
            string key = pattern + "\u0001" + escape;
            if (!likeCache.TryGetValue(key, out var re))
            {
                var sb = new StringBuilder("^");
                for (int i = 0; i < pattern.Length; i++)
                {
                    char c = pattern[i];
                    if (escape != null && escape.Length == 1 && c == escape[0] && i + 1 < pattern.Length) { sb.Append(Regex.Escape(pattern[++i].ToString())); continue; }
                    if (c == '%') sb.Append(".*");
                    else if (c == '_') sb.Append('.');
                    else if (c == '[')
                    {
                        int j = pattern.IndexOf(']', i + 1);
                        if (j < 0) { sb.Append("\\["); continue; }
                        var set = pattern.Substring(i + 1, j - i - 1); i = j;
                        bool neg = set.StartsWith("^"); if (neg) set = set.Substring(1);
                        sb.Append('[').Append(neg ? "^" : "").Append(set.Replace("\\", "\\\\").Replace("[", "\\[")).Append(']');
                    }
                    else sb.Append(Regex.Escape(c.ToString()));
                }
                sb.Append('$');
                if (likeCache.Count > 2000) likeCache.Clear();
                // Patterns always match without regard to case and culture, while SQL Server's
                // LIKE follows the collation of its operands.
                likeCache[key] = re = new Regex(sb.ToString(), RegexOptions.IgnoreCase | RegexOptions.Singleline | RegexOptions.CultureInvariant);
            }
            return re.IsMatch(value);
        }
    }
}
