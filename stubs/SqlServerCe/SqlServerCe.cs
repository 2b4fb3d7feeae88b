// Stand-in for SQL Server Compact (System.Data.SqlServerCe): only the members the program uses, handing the
// work to SQLite through Mono.Data.Sqlite. It carries the SQL CE behaviour the given SQL relies on: dates kept
// as sortable 'yyyy-MM-dd HH:mm:ss' text (US dates in SQL text and parameters converted), '' in a datetime column
// read as 1/1/1900 (SQL CE's value for ''), 'x' + @p string joins, and WAL + a busy timeout for concurrent use.
using System.Collections.Generic;
using System.Globalization;
using System.Text;
using System.Text.RegularExpressions;
using Mono.Data.Sqlite;

namespace System.Data.SqlServerCe
{
    public sealed class SqlCeConnection : IDisposable
    {
        internal SqliteConnection Inner;

        public string ConnectionString { get; set; }

        public void Open()
        {
            if (Inner != null) throw new InvalidOperationException("The connection is already open.");
            var c = new SqliteConnection("Data Source=" + DatabasePath(ConnectionString) + ";Version=3;FailIfMissing=True;Journal Mode=WAL");
            c.Open();
            Inner = c;
            using (var cmd = new SqliteCommand("PRAGMA busy_timeout=10000", c)) cmd.ExecuteNonQuery();
        }

        public void Close()
        {
            if (Inner != null) Inner.Dispose();
            Inner = null;
        }

        public void Dispose() { Close(); }

        // "Data Source=|DataDirectory|\test11.sdf[;other=...]" -> file path; |DataDirectory| is the AppDomain's
        // DataDirectory if set, else the program's folder.
        static string DatabasePath(string cs)
        {
            foreach (string part in (cs ?? "").Split(';'))
            {
                int eq = part.IndexOf('=');
                if (eq < 0) continue;
                string key = part.Substring(0, eq).Trim();
                if (!key.Equals("Data Source", StringComparison.OrdinalIgnoreCase) && !key.Equals("DataSource", StringComparison.OrdinalIgnoreCase)) continue;
                string v = part.Substring(eq + 1).Trim().Trim('"');
                int k = v.IndexOf("|DataDirectory|", StringComparison.OrdinalIgnoreCase);
                if (k >= 0)
                {
                    string dir = AppDomain.CurrentDomain.GetData("DataDirectory") as string ?? AppDomain.CurrentDomain.BaseDirectory;
                    v = v.Substring(0, k) + dir.TrimEnd('/', '\\') + v.Substring(k + "|DataDirectory|".Length);
                }
                return v.Replace('\\', '/');
            }
            throw new ArgumentException("The connection string has no Data Source.");
        }
    }

    public sealed class SqlCeParameterCollection
    {
        internal readonly List<KeyValuePair<string, object>> Items = new List<KeyValuePair<string, object>>();

        public void AddWithValue(string parameterName, object value) { Items.Add(new KeyValuePair<string, object>(parameterName, value)); }

        public void Clear() { Items.Clear(); }
    }

    public sealed class SqlCeCommand
    {
        public SqlCeConnection Connection { get; set; }
        public string CommandText { get; set; }
        public SqlCeParameterCollection Parameters { get; } = new SqlCeParameterCollection();

        public int ExecuteNonQuery()
        {
            using (SqliteCommand c = Build()) return c.ExecuteNonQuery();
        }

        public SqlCeDataReader ExecuteReader()
        {
            SqliteCommand c = Build();
            try { return new SqlCeDataReader(c, c.ExecuteReader()); }
            catch { c.Dispose(); throw; }
        }

        SqliteCommand Build()
        {
            if (Connection == null || Connection.Inner == null) throw new InvalidOperationException("The command needs an open connection.");
            var c = new SqliteCommand(SqlText.Translate(CommandText), Connection.Inner);
            foreach (var p in Parameters.Items) c.Parameters.Add(new SqliteParameter(p.Key, SqlText.ToDb(p.Value)));
            return c;
        }
    }

    public sealed class SqlCeDataReader
    {
        readonly SqliteCommand command;
        readonly SqliteDataReader reader;
        bool?[] dateColumn;

        internal SqlCeDataReader(SqliteCommand command, SqliteDataReader reader)
        {
            this.command = command;
            this.reader = reader;
            dateColumn = new bool?[reader.FieldCount];
        }

        public int FieldCount { get { return reader.FieldCount; } }

        public bool Read() { return reader.Read(); }

        public string GetName(int i) { return reader.GetName(i); }

        public bool IsDBNull(int i) { return reader.IsDBNull(i); }

        // NULL -> DBNull.Value; a column declared DATE/DATETIME gives DateTime ('' gives 1/1/1900, as SQL CE would);
        // INTEGER -> Int64, REAL -> Double, TEXT -> String, expressions -> what SQLite holds.
        public object GetValue(int i)
        {
            if (reader.IsDBNull(i)) return DBNull.Value;
            if (dateColumn[i] == null)
            {
                string t = reader.GetDataTypeName(i) ?? "";
                dateColumn[i] = t.IndexOf("DATE", StringComparison.OrdinalIgnoreCase) >= 0 || t.IndexOf("TIME", StringComparison.OrdinalIgnoreCase) >= 0;
            }
            if (dateColumn[i] == true)
            {
                string s = null;
                try { s = reader.GetString(i); } catch (InvalidCastException) { }   // not stored as text
                if (s != null) return (object)SqlText.ParseStored(s) ?? s;
            }
            object v = reader.GetValue(i);
            return v is float ? reader.GetDouble(i) : v;   // Mono reads REAL columns as Single; keep the full double
        }

        public string GetString(int i) { return (string)GetValue(i); }   // throws on NULL and non-text, like SQL CE

        public DateTime GetDateTime(int i)
        {
            object v = GetValue(i);
            if (v is string s && SqlText.ParseStored(s) is DateTime d) return d;
            return (DateTime)v;
        }

        public void Close()
        {
            reader.Close();
            command.Dispose();
        }
    }

    public sealed class SqlCeDataAdapter
    {
        readonly string selectText;
        readonly SqlCeConnection connection;
        internal bool HasBuilder;

        public SqlCeDataAdapter(string selectCommandText, SqlCeConnection selectConnection)
        {
            selectText = selectCommandText;
            connection = selectConnection;
        }

        // Adds the rows of the SELECT to the table (rows with a known primary key are refreshed). Columns the table
        // lacks are added, typed after their values.
        public int Fill(DataTable dataTable)
        {
            bool wasOpen = connection.Inner != null;
            if (!wasOpen) connection.Open();
            try
            {
                var rows = new List<object[]>();
                SqlCeDataReader r = new SqlCeCommand { Connection = connection, CommandText = selectText }.ExecuteReader();
                int n = r.FieldCount;
                var names = new string[n];
                try
                {
                    for (int i = 0; i < n; i++) names[i] = r.GetName(i);
                    while (r.Read())
                    {
                        var a = new object[n];
                        for (int i = 0; i < n; i++) a[i] = r.GetValue(i);
                        rows.Add(a);
                    }
                }
                finally { r.Close(); }

                var map = new int[n];
                var used = new HashSet<string>(StringComparer.OrdinalIgnoreCase);
                for (int i = 0; i < n; i++)
                {
                    string name = names[i];
                    for (int k = 1; !used.Add(name); k++) name = names[i] + k;
                    DataColumn col = dataTable.Columns[name];
                    if (col == null)
                    {
                        Type t = null;
                        foreach (object[] a in rows)
                        {
                            if (a[i] == DBNull.Value) continue;
                            Type vt = a[i].GetType();
                            if (t == null) t = vt;
                            else if (t != vt) t = (t == typeof(long) || t == typeof(double)) && (vt == typeof(long) || vt == typeof(double)) ? typeof(double) : typeof(object);
                        }
                        col = dataTable.Columns.Add(name, t ?? typeof(string));
                    }
                    map[i] = col.Ordinal;
                }

                dataTable.BeginLoadData();
                try
                {
                    foreach (object[] a in rows)
                    {
                        var values = new object[dataTable.Columns.Count];
                        for (int i = 0; i < n; i++) values[map[i]] = a[i];
                        dataTable.LoadDataRow(values, true);
                    }
                }
                finally { dataTable.EndLoadData(); }
                return rows.Count;
            }
            finally { if (!wasOpen) connection.Close(); }
        }

        // Writes the table's added, changed and deleted rows back (needs a SqlCeCommandBuilder on this adapter);
        // rows are found by the table's primary key. Every column is written, so a row marked changed with equal values saves too.
        public int Update(DataTable dataTable)
        {
            if (!HasBuilder) throw new InvalidOperationException("Update needs a SqlCeCommandBuilder.");
            bool wasOpen = connection.Inner != null;
            if (!wasOpen) connection.Open();
            try
            {
                using (var select = new SqliteCommand(SqlText.Translate(selectText), connection.Inner))
                using (var da = new SqliteDataAdapter(select))
                using (var cb = new SqliteCommandBuilder(da))
                {
                    cb.ConflictOption = ConflictOption.OverwriteChanges;
                    cb.SetAllValues = true;
                    try { da.InsertCommand = cb.GetInsertCommand(); } catch (InvalidOperationException) { }
                    try { da.UpdateCommand = cb.GetUpdateCommand(); } catch (InvalidOperationException) { }
                    try { da.DeleteCommand = cb.GetDeleteCommand(); } catch (InvalidOperationException) { }
                    da.RowUpdating += (s, e) =>
                    {
                        foreach (SqliteParameter p in e.Command.Parameters)
                        {
                            object v = SqlText.ToDb(p.Value);
                            if (v is string && !(p.Value is string)) p.DbType = DbType.String;
                            if (v is double && !(p.Value is double)) p.DbType = DbType.Double;
                            p.Value = v;
                            DataColumn col = e.StatementType == StatementType.Insert ? dataTable.Columns[p.SourceColumn] : null;
                            if (col != null && col.AutoIncrement) p.Value = DBNull.Value;   // the database numbers new rows
                        }
                    };
                    return da.Update(dataTable);
                }
            }
            finally { if (!wasOpen) connection.Close(); }
        }
    }

    public sealed class SqlCeCommandBuilder
    {
        public SqlCeCommandBuilder(SqlCeDataAdapter adapter) { adapter.HasBuilder = true; }
    }

    // The SQL CE dialect bits the program's SQL relies on, mapped onto SQLite.
    static class SqlText
    {
        static readonly DateTime EmptyDate = new DateTime(1900, 1, 1);   // what SQL CE makes of '' in a datetime column
        static readonly Regex DateLike = new Regex(@"^\s*(\d{1,2}/\d{1,2}/(\d{4}|\d{2})(\s+\d{1,2}:\d{2}(:\d{2})?(\s*[AaPp][Mm])?)?|\d{4}-\d{2}-\d{2})\s*$");
        static readonly string[] InFormats = {
            "M/d/yyyy", "M/d/yyyy h:mm:ss tt", "M/d/yyyy h:mm tt", "M/d/yyyy H:mm:ss", "M/d/yyyy H:mm",
            "M/d/yy", "M/d/yy h:mm:ss tt", "M/d/yy h:mm tt", "M/d/yy H:mm:ss", "M/d/yy H:mm", "yyyy-MM-dd" };
        static readonly string[] StoredFormats = {
            "yyyy-MM-dd HH:mm:ss", "yyyy-MM-dd HH:mm:ss.FFFFFFF", "yyyy-MM-dd HH:mm", "yyyy-MM-dd", "yyyy-MM-ddTHH:mm:ss.FFFFFFF" };

        // Stored form of a date: sortable text; 1/1/1900 0:00 is kept as '' so that "col = ''" still finds it.
        internal static string FormatDate(DateTime d)
        {
            return d == EmptyDate ? "" : d.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture);
        }

        // A US date as VB writes it ('3/5/2024', '3/5/2024 2:07:09 PM', '1/15/24') or 'yyyy-MM-dd' -> stored form; else null.
        internal static string DateText(string s)
        {
            DateTime d;
            if (!DateLike.IsMatch(s)) return null;
            if (!DateTime.TryParseExact(s.Trim(), InFormats, CultureInfo.InvariantCulture, DateTimeStyles.AllowInnerWhite, out d)) return null;
            return FormatDate(d);
        }

        internal static DateTime? ParseStored(string s)
        {
            DateTime d;
            if (s.Trim().Length == 0) return EmptyDate;
            if (DateTime.TryParseExact(s.Trim(), StoredFormats, CultureInfo.InvariantCulture, DateTimeStyles.None, out d)) return d;
            if (DateTime.TryParseExact(s.Trim(), InFormats, CultureInfo.InvariantCulture, DateTimeStyles.AllowInnerWhite, out d)) return d;
            return null;
        }

        // Parameter value -> what SQLite gets: dates as stored text, decimals/singles as REAL, Nothing as NULL.
        internal static object ToDb(object v)
        {
            if (v == null) return DBNull.Value;
            if (v is DateTime) return FormatDate((DateTime)v);
            if (v is string) return DateText((string)v) ?? v;
            if (v is decimal || v is float) return Convert.ToDouble(v, CultureInfo.InvariantCulture);
            return v;
        }

        // Rewrites date literals to the stored form and '+' next to a string literal to '||'; the rest stays.
        internal static string Translate(string sql)
        {
            var sb = new StringBuilder(sql.Length + 16);
            bool afterLiteral = false;
            for (int i = 0; i < sql.Length; i++)
            {
                char ch = sql[i];
                if (ch == '\'')
                {
                    var lit = new StringBuilder();
                    int j = i + 1;
                    for (; j < sql.Length; j++)
                    {
                        if (sql[j] != '\'') { lit.Append(sql[j]); continue; }
                        if (j + 1 < sql.Length && sql[j + 1] == '\'') { lit.Append('\''); j++; continue; }
                        break;
                    }
                    if (j >= sql.Length) { sb.Append(sql, i, sql.Length - i); break; }   // unterminated: leave it to SQLite
                    string text = DateText(lit.ToString()) ?? lit.ToString();
                    sb.Append('\'').Append(text.Replace("'", "''")).Append('\'');
                    i = j;
                    afterLiteral = true;
                    continue;
                }
                if (ch == '[' || ch == '"')
                {
                    int j = sql.IndexOf(ch == '[' ? ']' : '"', i + 1);
                    if (j < 0) j = sql.Length - 1;
                    sb.Append(sql, i, j - i + 1);
                    i = j;
                    afterLiteral = false;
                    continue;
                }
                if (ch == '+')
                {
                    int k = i + 1;
                    while (k < sql.Length && char.IsWhiteSpace(sql[k])) k++;
                    if (afterLiteral || (k < sql.Length && sql[k] == '\''))
                    {
                        sb.Append("||");
                        afterLiteral = false;
                        continue;
                    }
                }
                if (!char.IsWhiteSpace(ch)) afterLiteral = false;
                sb.Append(ch);
            }
            return sb.ToString();
        }
    }
}
