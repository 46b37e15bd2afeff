// Stand-in for the Oracle data provider Oracle.DataAccess.Client (unmanaged ODP.NET), which
// cannot be had here: only the members that DALWeldaRo (DALBase) and DalraBex (ModSql) call.
// There is no Oracle server either. Every call is handed on through SqlClient to the SQL Server
// that holds the same data (stubs/SqlServer):
//  - the connection string is passed on; a Data Source written the Oracle way, host:port/service
//    or a descriptor (DESCRIPTION=...(HOST=host)(PORT=port)...(SERVICE_NAME=service)), becomes
//    Data Source=host,port;Initial Catalog=service;
//  - bind variables :name become @name, parameters are bound by name;
//  - a command whose text is a procedure name runs that procedure with its input parameters by
//    name; a RefCursor output parameter is not sent: the procedure's result set is what fills;
//  - the few Oracle forms that the callers' SQL text uses (NVL, ||, FROM DUAL, SYSDATE,
//    NUMBER(n), LENGTH; TO_CHAR and TO_DATE with the masks they pass, LPAD, RPAD, TRANSLATE,
//    TRUNC of a date, INITCAP in ORDER BY) are rewritten to their T-SQL equivalents.
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.Common;
using System.Data.SqlClient;
using System.Text;
using System.Text.RegularExpressions;

namespace Oracle.DataAccess.Client
{
    public enum OracleDbType { Date, Int32, NVarchar2, RefCursor, Varchar2 }

    public sealed class OracleConnection : IDisposable
    {
        internal readonly SqlConnection Sql;

        public OracleConnection(string connectionString)
        {
            ConnectionString = connectionString;
            Sql = new SqlConnection(ToSqlServer(connectionString));
        }

        public string ConnectionString { get; }
        public ConnectionState State => Sql.State;
        public void Open() => Sql.Open();
        public void Close() => Sql.Close();
        public void Dispose() => Sql.Dispose();

        static string ToSqlServer(string connectionString)
        {
            var b = new DbConnectionStringBuilder { ConnectionString = connectionString };
            if (b.TryGetValue("Data Source", out var ds))
            {
                var m = Regex.Match(ds.ToString().Trim(), @"^([^:/,]+):(\d+)(?:/(.+))?$");
                if (!m.Success)
                    m = Regex.Match(ds.ToString(), @"\(HOST=([^)]+)\).*?\(PORT=(\d+)\)(?:.*?\(SERVICE_NAME=([^)]+)\))?", RegexOptions.IgnoreCase);
                if (m.Success)
                {
                    b["Data Source"] = m.Groups[1].Value + "," + m.Groups[2].Value;
                    if (m.Groups[3].Success) b["Initial Catalog"] = m.Groups[3].Value;
                }
            }
            return b.ConnectionString;
        }
    }

    public sealed class OracleParameter
    {
        public OracleParameter(string parameterName, OracleDbType type)
        {
            ParameterName = parameterName;
            OracleDbType = type;
        }

        public string ParameterName { get; set; }
        public OracleDbType OracleDbType { get; set; }
        public int Size { get; set; }
        public object Value { get; set; }
        public ParameterDirection Direction { get; set; } = ParameterDirection.Input;

        internal string SqlName => "@" + ParameterName.TrimStart(':', '@');

        internal SqlParameter ToSql()
        {
            SqlDbType t;
            switch (OracleDbType)
            {
                case OracleDbType.Date: t = SqlDbType.DateTime; break;
                case OracleDbType.Int32: t = SqlDbType.Int; break;
                case OracleDbType.NVarchar2: t = SqlDbType.NVarChar; break;
                default: t = SqlDbType.VarChar; break;
            }
            var p = new SqlParameter(SqlName, t) { Direction = Direction, Value = Value ?? DBNull.Value };
            if (t == SqlDbType.NVarChar || t == SqlDbType.VarChar) p.Size = Size;
            return p;
        }
    }

    public sealed class OracleParameterCollection : List<OracleParameter>
    {
        public new OracleParameter Add(OracleParameter p) { base.Add(p); return p; }

        public OracleParameter Add(string name, OracleDbType type, ParameterDirection direction) =>
            Add(new OracleParameter(name, type) { Direction = direction });

        public OracleParameter Add(string name, OracleDbType type, int size, object value, ParameterDirection direction) =>
            Add(new OracleParameter(name, type) { Size = size, Value = value, Direction = direction });
    }

    public sealed class OracleCommand : IDisposable
    {
        public OracleCommand() { }

        public OracleCommand(string commandText, OracleConnection connection)
        {
            CommandText = commandText;
            Connection = connection;
        }

        public string CommandText { get; set; }
        public CommandType CommandType { get; set; } = CommandType.Text;
        public int CommandTimeout { get; set; } = 30;
        public OracleConnection Connection { get; set; }
        public OracleParameterCollection Parameters { get; } = new OracleParameterCollection();

        public int ExecuteNonQuery()
        {
            using (var cmd = ToSql())
            {
                bool open = Connection.State == ConnectionState.Open;
                if (!open) Connection.Open();
                try { return cmd.ExecuteNonQuery(); }
                finally { if (!open) Connection.Close(); }
            }
        }

        public void Dispose() { }

        // The SqlClient command that does this command's work on the SQL Server.
        internal SqlCommand ToSql()
        {
            var cmd = new SqlCommand { Connection = Connection.Sql, CommandTimeout = CommandTimeout };
            var sent = new List<OracleParameter>();
            foreach (var p in Parameters)
                if (p.OracleDbType != OracleDbType.RefCursor) sent.Add(p);
            if (CommandType == CommandType.StoredProcedure)
            {
                var args = new List<string>();
                foreach (var p in sent) args.Add(p.SqlName + "=" + p.SqlName);
                cmd.CommandText = "exec " + CommandText.Trim() + " " + string.Join(",", args);
            }
            else
            {
                cmd.CommandText = ToTSql(CommandText);
            }
            foreach (var p in sent) cmd.Parameters.Add(p.ToSql());
            return cmd;
        }

        static readonly (Regex, string)[] Dialect =
        {
            (new Regex(@"\bNVL\s*\(", RegexOptions.IgnoreCase), "ISNULL("),
            (new Regex(@"\|\|"), "+"),
            (new Regex(@"\bFROM\s+DUAL\b", RegexOptions.IgnoreCase), ""),
            (new Regex(@"\bSYSDATE\b", RegexOptions.IgnoreCase), "GETDATE()"),
            (new Regex(@"\bNUMBER\s*\(", RegexOptions.IgnoreCase), "NUMERIC("),
            (new Regex(@"\bLENGTH\s*\(", RegexOptions.IgnoreCase), "LEN("),
            (new Regex(@"(?<![:\w]):(?=[A-Za-z_])"), "@"),
        };

        // TO_CHAR(date, mask) by its mask, as the T-SQL that writes the same text.
        static readonly Dictionary<string, string> ToChar = new Dictionary<string, string>
        {
            ["dd-mm-yyyy"] = "CONVERT(varchar(10), {0}, 105)",
            ["dd/mm/yyyy"] = "CONVERT(varchar(10), {0}, 103)",
            ["hh24:mi"] = "CONVERT(varchar(5), {0}, 108)",
            ["yyyy"] = "CONVERT(varchar(4), {0}, 112)",
            ["mm"] = "RIGHT(CONVERT(varchar(6), {0}, 112), 2)",
            ["dd"] = "RIGHT(CONVERT(varchar(8), {0}, 112), 2)",
            ["month"] = "CONVERT(char(9), DATENAME(month, {0}))",  // Oracle pads the name to nine
        };

        // TO_DATE(text, mask) by its mask, as the CONVERT style that reads the same text.
        static readonly Dictionary<string, int> ToDate = new Dictionary<string, int>
        {
            ["dd-mm-yyyy"] = 105,
            ["dd/mm/yyyy"] = 103,
        };

        static readonly Regex Call = new Regex(@"\G(TO_CHAR|TO_DATE|LPAD|RPAD|TRANSLATE|INITCAP|TRUNC)\s*\(", RegexOptions.IgnoreCase);

        // Rewrites the Oracle function calls of the text, their arguments first; a call of a form
        // not listed stays as it is.
        static string Calls(string text)
        {
            var sb = new StringBuilder();
            for (int i = 0; i < text.Length;)
            {
                if (text[i] == '\'')
                {
                    int end = LiteralEnd(text, i);
                    sb.Append(text, i, end - i);
                    i = end;
                    continue;
                }
                var m = Call.Match(text, i);
                if (m.Success && (i == 0 || !(char.IsLetterOrDigit(text[i - 1]) || text[i - 1] == '_')))
                {
                    var args = Arguments(text, m.Index + m.Length, out int end);
                    string to = args == null ? null : Rewrite(m.Groups[1].Value.ToUpperInvariant(), args.ConvertAll(Calls));
                    if (to != null)
                    {
                        sb.Append(to);
                        i = end;
                        continue;
                    }
                }
                sb.Append(text[i++]);
            }
            return sb.ToString();
        }

        static string Rewrite(string name, List<string> a)
        {
            string Literal(int k) => a.Count > k && a[k].Length > 1 && a[k][0] == '\'' ? a[k].Substring(1, a[k].Length - 2).Replace("''", "'") : null;
            switch (name)
            {
                case "TO_CHAR":
                    return a.Count == 2 && ToChar.TryGetValue(Literal(1)?.ToLowerInvariant() ?? "", out var f) ? string.Format(f, a[0]) : null;
                case "TO_DATE":
                    return a.Count == 2 && ToDate.TryGetValue(Literal(1)?.ToLowerInvariant() ?? "", out var st) ? $"CONVERT(datetime, {a[0]}, {st})" : null;
                case "LPAD":
                    return a.Count == 3 ? $"RIGHT(REPLICATE({a[2]}, {a[1]}) + LEFT({a[0]}, {a[1]}), {a[1]})" : null;
                case "RPAD":
                    return a.Count == 3 ? $"LEFT({a[0]} + REPLICATE({a[2]}, {a[1]}), {a[1]})" : null;
                case "TRUNC":
                    // A date cut to its day.
                    return a.Count == 1 ? $"CONVERT(date, {a[0]})" : null;
                case "INITCAP":
                    // The callers only order by it, and it orders as LOWER does.
                    return a.Count == 1 ? $"LOWER({a[0]})" : null;
                default: // TRANSLATE
                    // Each character of the second list becomes the one at its place in the third,
                    // or is dropped past the third's end; Oracle yields NULL for an empty result.
                    string from = Literal(1), into = Literal(2);
                    if (a.Count != 3 || from == null || into == null || into.IndexOfAny(from.ToCharArray()) >= 0) return null;
                    string r = a[0];
                    for (int k = 0; k < from.Length; k++)
                        r = $"REPLACE({r}, '{from[k].ToString().Replace("'", "''")}', '{(k < into.Length ? into[k].ToString().Replace("'", "''") : "")}')";
                    return $"NULLIF({r}, '')";
            }
        }

        // The top-level arguments of a call whose '(' ends before start, and where its ')' ends.
        static List<string> Arguments(string text, int start, out int end)
        {
            var args = new List<string>();
            int depth = 0, from = start;
            for (int j = start; j < text.Length; j++)
            {
                char c = text[j];
                if (c == '\'') { j = LiteralEnd(text, j) - 1; continue; }
                if (c == '(') depth++;
                else if (c == ',' && depth == 0) { args.Add(text.Substring(from, j - from).Trim()); from = j + 1; }
                else if (c == ')' && depth-- == 0)
                {
                    args.Add(text.Substring(from, j - from).Trim());
                    end = j + 1;
                    return args;
                }
            }
            end = text.Length;
            return null;
        }

        // Where the '...' literal that opens at q ends.
        static int LiteralEnd(string text, int q)
        {
            int end = q + 1;
            while (end < text.Length && (text[end] != '\'' || (end + 1 < text.Length && text[end + 1] == '\'')))
                end += text[end] == '\'' ? 2 : 1;
            return Math.Min(end + 1, text.Length);
        }

        // Rewrites the parts of the text outside '...' literals (the literals pass unchanged), then
        // the function calls.
        static string ToTSql(string text)
        {
            var sb = new StringBuilder();
            int i = 0;
            while (i < text.Length)
            {
                int q = text.IndexOf('\'', i);
                string code = q < 0 ? text.Substring(i) : text.Substring(i, q - i);
                foreach (var (re, to) in Dialect) code = re.Replace(code, to);
                sb.Append(code);
                if (q < 0) break;
                int end = LiteralEnd(text, q);
                sb.Append(text, q, end - q);
                i = end;
            }
            return Calls(sb.ToString());
        }
    }

    public sealed class OracleDataAdapter : IDisposable
    {
        public OracleDataAdapter() { }
        public OracleDataAdapter(OracleCommand selectCommand) { SelectCommand = selectCommand; }

        public OracleCommand SelectCommand { get; set; }

        public int Fill(DataSet dataSet) => Run(a => a.Fill(dataSet));
        public int Fill(DataSet dataSet, string srcTable) => Run(a => a.Fill(dataSet, srcTable));
        public int Fill(DataTable dataTable) => Run(a => a.Fill(dataTable));

        int Run(Func<SqlDataAdapter, int> fill)
        {
            using (var cmd = SelectCommand.ToSql())
            using (var a = new SqlDataAdapter(cmd))
                return fill(a);
        }

        public void Dispose() { }
    }

    public sealed class OracleBulkCopyColumnMappingCollection : List<KeyValuePair<string, string>>
    {
        public void Add(string sourceColumn, string destinationColumn) =>
            Add(new KeyValuePair<string, string>(sourceColumn, destinationColumn));
    }

    public sealed class OracleBulkCopy : IDisposable
    {
        readonly OracleConnection connection;

        public OracleBulkCopy(OracleConnection connection) { this.connection = connection; }

        public string DestinationTableName { get; set; }
        public int BulkCopyTimeout { get; set; } = 30;
        public OracleBulkCopyColumnMappingCollection ColumnMappings { get; } = new OracleBulkCopyColumnMappingCollection();

        public void WriteToServer(DataTable table)
        {
            bool open = connection.State == ConnectionState.Open;
            if (!open) connection.Open();
            try
            {
                using (var bulk = new SqlBulkCopy(connection.Sql))
                {
                    bulk.DestinationTableName = DestinationTableName;
                    bulk.BulkCopyTimeout = BulkCopyTimeout;
                    foreach (var m in ColumnMappings) bulk.ColumnMappings.Add(m.Key, m.Value);
                    bulk.WriteToServer(table);
                }
            }
            finally { if (!open) connection.Close(); }
        }

        public void Dispose() { }
    }
}
