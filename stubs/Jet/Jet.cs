// Stand-in for the Microsoft Jet/ACE OLE DB provider behind System.Data.OleDb, used because Mono's
// System.Data.OleDb throws NotImplementedException and the Jet/ACE engine cannot be had here.
// An Access file (.mdb/.accdb) is an SQLite file opened through Mono.Data.Sqlite; an Excel file
// (Extended Properties=Excel ...) is read with ExcelDataReader into an in-memory SQLite database,
// one read-only table per sheet named "Name$", the first row giving the column names. The Jet SQL
// the program sends is translated to SQLite and its Jet functions are registered. The password is
// ignored. The types sit in the global namespace and again in namespace OleDb, so the VB files bind
// to them before System.Data.OleDb. Only the members the program calls are here.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Data;
using System.Data.Common;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Text.RegularExpressions;
using ExcelDataReader;
using Mono.Data.Sqlite;

public class OleDbConnection : DbConnection
{
    string cs = "";
    ConnectionState state = ConnectionState.Closed;
    internal SqliteConnection Db;

    static OleDbConnection()
    {
        foreach (var t in new[] { typeof(JetCDate), typeof(JetDateDiff), typeof(JetDay), typeof(JetMonth), typeof(JetYear), typeof(JetFormat), typeof(JetStr) })
            SqliteFunction.RegisterFunction(t);
    }
    public OleDbConnection() { }
    public OleDbConnection(string connectionString) { cs = connectionString ?? ""; }

    public override string ConnectionString { get { return cs; } set { cs = value ?? ""; } }
    public override string Database { get { return ""; } }
    public override string DataSource { get { return Part("Data Source"); } }
    public override string ServerVersion { get { return "04.00.0000"; } }
    public override ConnectionState State { get { return state; } }

    string Part(string key)
    {
        foreach (var p in cs.Split(';'))
        {
            int i = p.IndexOf('=');
            if (i > 0 && p.Substring(0, i).Trim().Equals(key, StringComparison.OrdinalIgnoreCase)) return p.Substring(i + 1).Trim();
        }
        return "";
    }

    public override void Open()
    {
        if (state == ConnectionState.Open) throw new InvalidOperationException("The connection is already open.");
        string path = DataSource.Replace('\\', '/');
        if (!File.Exists(path)) throw new FileNotFoundException("Could not find file '" + path + "'.", path);
        bool excel = Part("Extended Properties").StartsWith("Excel", StringComparison.OrdinalIgnoreCase);
        Db = new SqliteConnection("Data Source=" + (excel ? ":memory:" : path));
        Db.Open();
        if (excel)
            try { LoadExcel(path); } catch { Db.Dispose(); Db = null; throw; }
        state = ConnectionState.Open;
    }

    // Each sheet becomes table [Name$]; a column takes the type all its cells share, else text.
    void LoadExcel(string path)
    {
        using (var s = File.Open(path, FileMode.Open, FileAccess.Read, FileShare.ReadWrite))
        using (var x = ExcelReaderFactory.CreateReader(s))
            do
            {
                string[] names = null;
                var rows = new List<object[]>();
                while (x.Read())
                {
                    var v = new object[x.FieldCount];
                    for (int i = 0; i < v.Length; i++) v[i] = x.GetValue(i);
                    if (names == null) names = v.Select((o, i) => o == null ? "F" + (i + 1) : o.ToString()).ToArray();
                    else if (v.Any(o => o != null)) rows.Add(v);
                }
                if (names == null) continue;
                var types = names.Select((n, i) =>
                {
                    var ts = rows.Select(r => r[i]).Where(o => o != null).Select(o => o.GetType()).Distinct().ToList();
                    return ts.Count != 1 ? "TEXT COLLATE NOCASE" : ts[0] == typeof(double) ? "DOUBLE" : ts[0] == typeof(DateTime) ? "DATETIME" : ts[0] == typeof(bool) ? "YESNO" : "TEXT COLLATE NOCASE";
                }).ToArray();
                using (var c = Db.CreateCommand())
                {
                    c.CommandText = "create table [" + x.Name + "$] (" + string.Join(", ", names.Select((n, i) => "[" + n + "] " + types[i])) + ")";
                    c.ExecuteNonQuery();
                    c.CommandText = "insert into [" + x.Name + "$] values (" + string.Join(", ", names.Select((n, i) => "@p" + i)) + ")";
                    foreach (var r in rows)
                    {
                        c.Parameters.Clear();
                        for (int i = 0; i < names.Length; i++)
                            c.Parameters.Add(new SqliteParameter("@p" + i, r[i] == null ? DBNull.Value : types[i][0] == 'T' ? Convert.ToString(r[i], CultureInfo.InvariantCulture) : r[i]));
                        c.ExecuteNonQuery();
                    }
                }
            } while (x.NextResult());
    }

    public override void Close()
    {
        if (Db != null) Db.Dispose();
        Db = null;
        state = ConnectionState.Closed;
    }
    protected override void Dispose(bool disposing)
    {
        if (disposing) Close();
        base.Dispose(disposing);
    }
    public override void ChangeDatabase(string databaseName) { throw new NotSupportedException(); }
    protected override DbTransaction BeginDbTransaction(IsolationLevel isolationLevel) { return Db.BeginTransaction(isolationLevel); }
    protected override DbCommand CreateDbCommand() { return new OleDbCommand { Connection = this }; }

    public override DataTable GetSchema(string collectionName) { return GetSchema(collectionName, null); }

    // Only the "Tables" collection: TABLE_CATALOG, TABLE_SCHEMA, TABLE_NAME, TABLE_TYPE (TABLE or VIEW).
    public override DataTable GetSchema(string collectionName, string[] restrictionValues)
    {
        if (!"Tables".Equals(collectionName, StringComparison.OrdinalIgnoreCase)) throw new ArgumentException("The requested collection (" + collectionName + ") is not defined.");
        if (Db == null) throw new InvalidOperationException("Invalid operation. The connection is closed.");
        var t = new DataTable("Tables");
        foreach (var n in new[] { "TABLE_CATALOG", "TABLE_SCHEMA", "TABLE_NAME", "TABLE_TYPE" }) t.Columns.Add(n);
        using (var c = Db.CreateCommand())
        {
            c.CommandText = "select name, upper(type) from sqlite_master where type in ('table','view') and name not like 'sqlite\\_%' escape '\\' order by name";
            using (var r = c.ExecuteReader())
                while (r.Read())
                {
                    var row = new object[] { null, null, r.GetString(0), r.GetString(1) };
                    if (restrictionValues == null || restrictionValues.Select((v, i) => v == null || i > 3 || v.Equals(row[i] as string, StringComparison.OrdinalIgnoreCase)).All(b => b))
                        t.Rows.Add(row);
                }
        }
        return t;
    }
    public DataTable GetOleDbSchemaTable(Guid schema, object[] restrictions)
    {
        if (schema != OleDbSchemaGuid.Tables) throw new ArgumentException("Unsupported schema " + schema);
        return GetSchema("Tables", restrictions == null ? null : restrictions.Select(o => o == null ? null : o.ToString()).ToArray());
    }
}

public static class OleDbSchemaGuid
{
    public static readonly Guid Tables = new Guid("c8b52229-5cf3-11ce-ade5-00aa0044773d");
}

public class OleDbCommand : DbCommand
{
    OleDbConnection conn;
    readonly OleDbParameterCollection ps = new OleDbParameterCollection();

    public OleDbCommand() { }
    public OleDbCommand(string cmdText, OleDbConnection connection) { CommandText = cmdText; conn = connection; }
    public override string CommandText { get; set; } = "";
    public override int CommandTimeout { get; set; } = 30;
    public override CommandType CommandType { get; set; } = CommandType.Text;
    public override bool DesignTimeVisible { get; set; }
    public override UpdateRowSource UpdatedRowSource { get; set; }
    public new OleDbConnection Connection { get { return conn; } set { conn = value; } }
    protected override DbConnection DbConnection { get { return conn; } set { conn = (OleDbConnection)value; } }
    public new OleDbParameterCollection Parameters { get { return ps; } }
    protected override DbParameterCollection DbParameterCollection { get { return ps; } }
    protected override DbTransaction DbTransaction { get; set; }
    public override void Cancel() { }
    public override void Prepare() { }
    protected override DbParameter CreateDbParameter() { return new OleDbParameter(); }

    // A stored procedure is a saved query, i.e. a view. '?' parameters bind by position.
    SqliteCommand Make()
    {
        if (conn == null || conn.State != ConnectionState.Open) throw new InvalidOperationException("The command requires an open and available Connection.");
        var c = conn.Db.CreateCommand();
        c.CommandText = CommandType == CommandType.StoredProcedure ? "select * from [" + CommandText + "]" : JetSql.Translate(CommandText);
        for (int i = 0; i < ps.Count; i++) c.Parameters.Add(new SqliteParameter("@p" + i, ps[i].Value ?? DBNull.Value));
        return c;
    }
    public override int ExecuteNonQuery() { using (var c = Make()) return c.ExecuteNonQuery(); }
    public override object ExecuteScalar() { using (var c = Make()) return c.ExecuteScalar(); }
    protected override DbDataReader ExecuteDbDataReader(CommandBehavior behavior) { return Make().ExecuteReader(behavior); }
    public new OleDbDataReader ExecuteReader() { return new OleDbDataReader(ExecuteDbDataReader(CommandBehavior.Default)); }
}

public class OleDbDataReader : IDisposable
{
    readonly DbDataReader r;
    internal OleDbDataReader(DbDataReader reader) { r = reader; }
    public bool Read() { return r.Read(); }
    public object this[int i] { get { return r[i]; } }
    public object this[string name] { get { return r[name]; } }
    public void Close() { r.Close(); }
    public void Dispose() { r.Dispose(); }
}

public class OleDbParameter : DbParameter
{
    public override DbType DbType { get; set; } = DbType.String;
    public override ParameterDirection Direction { get; set; } = ParameterDirection.Input;
    public override bool IsNullable { get; set; }
    public override string ParameterName { get; set; } = "";
    public override int Size { get; set; }
    public override string SourceColumn { get; set; } = "";
    public override bool SourceColumnNullMapping { get; set; }
    public override DataRowVersion SourceVersion { get; set; } = DataRowVersion.Current;
    public override object Value { get; set; }
    public override void ResetDbType() { DbType = DbType.String; }
}

public class OleDbParameterCollection : DbParameterCollection
{
    readonly List<OleDbParameter> l = new List<OleDbParameter>();
    public new OleDbParameter this[int i] { get { return l[i]; } }
    public OleDbParameter AddWithValue(string name, object value)
    {
        var p = new OleDbParameter { ParameterName = name, Value = value };
        l.Add(p);
        return p;
    }
    public override int Add(object value) { l.Add((OleDbParameter)value); return l.Count - 1; }
    public override void AddRange(Array values) { foreach (var v in values) Add(v); }
    public override void Clear() { l.Clear(); }
    public override bool Contains(object value) { return l.Contains(value); }
    public override bool Contains(string value) { return IndexOf(value) >= 0; }
    public override void CopyTo(Array array, int index) { ((ICollection)l).CopyTo(array, index); }
    public override int Count { get { return l.Count; } }
    public override IEnumerator GetEnumerator() { return l.GetEnumerator(); }
    protected override DbParameter GetParameter(int index) { return l[index]; }
    protected override DbParameter GetParameter(string name) { return l[IndexOf(name)]; }
    public override int IndexOf(object value) { return l.IndexOf((OleDbParameter)value); }
    public override int IndexOf(string name) { return l.FindIndex(p => p.ParameterName == name); }
    public override void Insert(int index, object value) { l.Insert(index, (OleDbParameter)value); }
    public override bool IsFixedSize { get { return false; } }
    public override bool IsReadOnly { get { return false; } }
    public override bool IsSynchronized { get { return false; } }
    public override void Remove(object value) { l.Remove((OleDbParameter)value); }
    public override void RemoveAt(int index) { l.RemoveAt(index); }
    public override void RemoveAt(string name) { l.RemoveAt(IndexOf(name)); }
    protected override void SetParameter(int index, DbParameter value) { l[index] = (OleDbParameter)value; }
    protected override void SetParameter(string name, DbParameter value) { l[IndexOf(name)] = (OleDbParameter)value; }
    public override object SyncRoot { get { return l; } }
}

public class OleDbDataAdapter : DbDataAdapter
{
    internal EventHandler<RowUpdatingEventArgs> Updating;
    public OleDbDataAdapter(OleDbCommand selectCommand) { SelectCommand = selectCommand; }
    public OleDbDataAdapter(string selectCommandText, OleDbConnection selectConnection)
    {
        SelectCommand = new OleDbCommand { CommandText = selectCommandText, Connection = selectConnection };
    }
    protected override void OnRowUpdating(RowUpdatingEventArgs value) { if (Updating != null) Updating(this, value); }
}

// Derives the insert, update and delete commands from the adapter's select, with '?' placeholders.
public class OleDbCommandBuilder : DbCommandBuilder
{
    public OleDbCommandBuilder(OleDbDataAdapter adapter)
    {
        QuotePrefix = "[";
        QuoteSuffix = "]";
        DataAdapter = adapter;
    }
    protected override void ApplyParameterInfo(DbParameter parameter, DataRow row, StatementType statementType, bool whereClause) { }
    protected override string GetParameterName(int parameterOrdinal) { return "p" + parameterOrdinal; }
    protected override string GetParameterName(string parameterName) { return parameterName; }
    protected override string GetParameterPlaceholder(int parameterOrdinal) { return "?"; }
    protected override void SetRowUpdatingHandler(DbDataAdapter adapter)
    {
        var a = (OleDbDataAdapter)adapter;
        a.Updating = a.Updating == null ? (s, e) => RowUpdatingHandler(e) : (EventHandler<RowUpdatingEventArgs>)null;
    }
}

// Jet SQL to SQLite: #MM/dd/yyyy# and 'dd/MM/yyyy' dates (the program's setting, else the current
// culture's, else MM/dd as Jet reads a date that is no valid day/month) become 'yyyy-MM-dd HH:mm:ss'
// (the form Mono.Data.Sqlite stores), '?' becomes @p0.., '&' and a string '+' become '||', True/False
// become 1/0, an ORDER BY before UNION moves to the end and "union (select ...)" loses its brackets.
static class JetSql
{
    static readonly Regex Tok = new Regex(@"'(?:[^']|'')*'|#[^#]*#|\[[^\]]*\]|`[^`]*`|""[^""]*""|\w+|\s+|<>|<=|>=|.", RegexOptions.Singleline);
    static readonly Regex DateText = new Regex(@"^\d{1,2}/\d{1,2}/\d{4}( \d{1,2}:\d{2}(:\d{2})?( ?[AaPp][Mm])?)?$");
    static readonly string[] TextFuncs = { "str", "trim", "ltrim", "rtrim", "format", "left", "right", "mid", "ucase", "lcase" };
    internal const string Iso = "yyyy-MM-dd HH:mm:ss";

    internal static string Translate(string sql)
    {
        var t = Tok.Matches(sql).Cast<Match>().Select(m => m.Value).ToList();
        int n = 0;
        for (int i = 0; i < t.Count; i++)
        {
            string s = t[i];
            if (s[0] == '\'' && DateText.IsMatch(s.Substring(1, s.Length - 2))) t[i] = "'" + JetDate.Parse(s.Substring(1, s.Length - 2), false) + "'";
            else if (s[0] == '#') t[i] = "'" + JetDate.Parse(s.Trim('#'), true) + "'";
            else if (s == "?") t[i] = "@p" + n++;
            else if (s == "&") t[i] = "||";
            else if (s.Equals("true", StringComparison.OrdinalIgnoreCase)) t[i] = "1";
            else if (s.Equals("false", StringComparison.OrdinalIgnoreCase)) t[i] = "0";
            else if (s == "+" && (IsText(t, Skip(t, i, -1)) || IsText(t, Skip(t, i, 1)))) t[i] = "||";
        }
        int u = Top(t, 0, "union");
        if (u >= 0)
        {
            int o = Skip(t, u, 1);
            if (o >= 0 && t[o].Equals("all", StringComparison.OrdinalIgnoreCase)) o = Skip(t, o, 1);
            if (o >= 0 && t[o] == "(") { t.RemoveAt(Match(t, o, 1)); t[o] = ""; }
            int ob = Top(t, 0, "order");
            if (ob >= 0 && ob < u)
            {
                string order = string.Concat(t.GetRange(ob, u - ob));
                t.RemoveRange(ob, u - ob);
                t.Insert(ob, " ");
                t.Add(" " + order);
            }
        }
        return string.Concat(t);
    }
    static int Skip(List<string> t, int i, int d)
    {
        for (i += d; i >= 0 && i < t.Count; i += d) if (t[i].Trim() != "") return i;
        return -1;
    }
    static int Match(List<string> t, int i, int d)
    {
        for (int depth = 0; i >= 0 && i < t.Count; i += d)
        {
            depth += t[i] == "(" ? d : t[i] == ")" ? -d : 0;
            if (depth == 0) return i;
        }
        return -1;
    }
    static int Top(List<string> t, int from, string word)
    {
        int depth = 0;
        for (int i = from; i < t.Count; i++)
        {
            depth += t[i] == "(" ? 1 : t[i] == ")" ? -1 : 0;
            if (depth == 0 && t[i].Equals(word, StringComparison.OrdinalIgnoreCase)) return i;
        }
        return -1;
    }
    // A string literal, or a call to a function that returns text.
    static bool IsText(List<string> t, int i)
    {
        if (i < 0) return false;
        if (t[i][0] == '\'') return true;
        if (t[i] != ")") return false;
        int f = Skip(t, Match(t, i, -1), -1);
        return f >= 0 && TextFuncs.Contains(t[f].ToLowerInvariant());
    }
}

// Dates for the Jet functions below, which give NULL for what is not a date. Like Jet, a date that
// is no valid day/month is read as month/day.
static class JetDate
{
    static readonly string[] Forms = { JetSql.Iso, "yyyy-MM-dd HH:mm:ss.FFFFFFF", "yyyy-MM-dd", "yyyy-MM-ddTHH:mm:ss", "d/M/yyyy", "d/M/yyyy H:mm", "d/M/yyyy H:mm:ss", "d/M/yyyy h:mm tt", "d/M/yyyy h:mm:ss tt", "d/M/yyyy h:mmtt", "M-yyyy", "MMM-yyyy" };
    static readonly string[] UsForms = { "M/d/yyyy", "M/d/yyyy H:mm", "M/d/yyyy H:mm:ss", "M/d/yyyy h:mm tt", "M/d/yyyy h:mm:ss tt" };

    internal static string Parse(string s, bool us)
    {
        DateTime d;
        if (us && DateTime.TryParseExact(s.Trim(), UsForms, CultureInfo.InvariantCulture, DateTimeStyles.None, out d)) return d.ToString(JetSql.Iso, CultureInfo.InvariantCulture);
        var v = Of(s);
        if (v == null) throw new FormatException("Syntax error in date in query expression '" + s + "'.");
        return v.Value.ToString(JetSql.Iso, CultureInfo.InvariantCulture);
    }
    internal static DateTime? Of(object o)
    {
        if (o == null || o is DBNull) return null;
        if (o is DateTime) return (DateTime)o;
        DateTime d;
        string s = Convert.ToString(o, CultureInfo.InvariantCulture).Trim();
        return DateTime.TryParseExact(s, Forms, CultureInfo.InvariantCulture, DateTimeStyles.None, out d) || DateTime.TryParse(s, CultureInfo.CurrentCulture, DateTimeStyles.None, out d) || DateTime.TryParseExact(s, UsForms, CultureInfo.InvariantCulture, DateTimeStyles.None, out d) ? d : (DateTime?)null;
    }
}

[SqliteFunction(Name = "cdate", Arguments = 1, FuncType = FunctionType.Scalar)]
class JetCDate : SqliteFunction
{
    public override object Invoke(object[] a) { var d = JetDate.Of(a[0]); return d == null ? null : d.Value.ToString(JetSql.Iso, CultureInfo.InvariantCulture); }
}

// DateDiff('d'|'m'|'yyyy', a, b): calendar boundaries crossed from a to b.
[SqliteFunction(Name = "datediff", Arguments = 3, FuncType = FunctionType.Scalar)]
class JetDateDiff : SqliteFunction
{
    public override object Invoke(object[] a)
    {
        DateTime? x = JetDate.Of(a[1]), y = JetDate.Of(a[2]);
        if (x == null || y == null) return null;
        switch (a[0].ToString().ToLowerInvariant())
        {
            case "d": return (long)(y.Value.Date - x.Value.Date).TotalDays;
            case "m": return (long)((y.Value.Year - x.Value.Year) * 12 + y.Value.Month - x.Value.Month);
            case "yyyy": return (long)(y.Value.Year - x.Value.Year);
            default: return null;
        }
    }
}

[SqliteFunction(Name = "day", Arguments = 1, FuncType = FunctionType.Scalar)]
class JetDay : SqliteFunction
{
    public override object Invoke(object[] a) { var d = JetDate.Of(a[0]); return d == null ? null : (object)(long)d.Value.Day; }
}

[SqliteFunction(Name = "month", Arguments = 1, FuncType = FunctionType.Scalar)]
class JetMonth : SqliteFunction
{
    public override object Invoke(object[] a) { var d = JetDate.Of(a[0]); return d == null ? null : (object)(long)d.Value.Month; }
}

[SqliteFunction(Name = "year", Arguments = 1, FuncType = FunctionType.Scalar)]
class JetYear : SqliteFunction
{
    public override object Invoke(object[] a) { var d = JetDate.Of(a[0]); return d == null ? null : (object)(long)d.Value.Year; }
}

// Format(date, 'dd/MM' | 'mmm-yyyy' ...): Jet's m is the month whatever its case.
[SqliteFunction(Name = "format", Arguments = 2, FuncType = FunctionType.Scalar)]
class JetFormat : SqliteFunction
{
    public override object Invoke(object[] a)
    {
        var d = JetDate.Of(a[0]);
        return d == null ? null : d.Value.ToString(a[1].ToString().Replace('m', 'M'), CultureInfo.InvariantCulture);
    }
}

// Str(n): the number with a leading space when it is not negative.
[SqliteFunction(Name = "str", Arguments = 1, FuncType = FunctionType.Scalar)]
class JetStr : SqliteFunction
{
    public override object Invoke(object[] a)
    {
        if (a[0] == null || a[0] is DBNull) return null;
        double v = Convert.ToDouble(a[0], CultureInfo.InvariantCulture);
        return (v >= 0 ? " " : "") + v.ToString(CultureInfo.InvariantCulture);
    }
}

namespace OleDb
{
    public class OleDbConnection : global::OleDbConnection
    {
        public OleDbConnection() { }
        public OleDbConnection(string connectionString) : base(connectionString) { }
    }
    public class OleDbCommand : global::OleDbCommand
    {
        public OleDbCommand() { }
        public OleDbCommand(string cmdText, global::OleDbConnection connection) : base(cmdText, connection) { }
    }
    public class OleDbDataAdapter : global::OleDbDataAdapter
    {
        public OleDbDataAdapter(global::OleDbCommand selectCommand) : base(selectCommand) { }
        public OleDbDataAdapter(string selectCommandText, global::OleDbConnection selectConnection) : base(selectCommandText, selectConnection) { }
    }
    public class OleDbCommandBuilder : global::OleDbCommandBuilder
    {
        public OleDbCommandBuilder(global::OleDbDataAdapter adapter) : base(adapter) { }
    }
}
