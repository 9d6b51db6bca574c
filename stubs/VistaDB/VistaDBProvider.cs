// Stand-in for the VistaDB embedded database provider (VistaDB.Provider, VistaDB.DDA): the members
// the program calls, over SQLite through Mono.Data.Sqlite. A VistaDB file (the code database
// kodi.vdb6, a company or document database) is a SQLite file. The SQL it takes is VistaDB's
// T-SQL dialect; what SQLite does not know (IDENTITY, (MAX), added constraints, IDENTITY_INSERT,
// CREATE DATABASE) is turned into its SQLite form here. Text compares without regard to case.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Data;
using System.Data.Common;
using System.Globalization;
using System.IO;
using System.Text;
using System.Text.RegularExpressions;
using Mono.Data.Sqlite;

namespace VistaDB
{
    public enum VistaDBType
    {
        DateTime,
        NText,
        NVarChar
    }
}

namespace VistaDB.DDA
{
    public interface IVistaDBDDA
    {
        void PackDatabase(string fileName, string encryptionKeyString, bool backup, object operationCallback);
    }

    public interface IVistaDBDDAFactory
    {
        IVistaDBDDA OpenDDA();
    }

    public static class VistaDBEngine
    {
        public static IVistaDBDDAFactory Connections { get; } = new Engine();

        private sealed class Engine : IVistaDBDDAFactory, IVistaDBDDA
        {
            public IVistaDBDDA OpenDDA() => this;

            /// <summary>Packing rewrites the file without its free pages (SQLite's VACUUM).</summary>
            public void PackDatabase(string fileName, string encryptionKeyString, bool backup, object operationCallback)
            {
                // The encryption key, backup flag and progress callback that VistaDB's pack takes
                // are all ignored here; the file is only vacuumed in place.
                using (var c = new VistaDB.Provider.VistaDBConnection("Data Source=" + fileName))
                {
                    c.Open();
                    c.Run("VACUUM");
                }
            }
        }
    }
}

namespace VistaDB.Provider
{
    public class VistaDBConnection : DbConnection
    {
        private string _connectionString = "";
        private string _dataSource = "";
        private bool _readOnly;
        internal SqliteConnection Sqlite;

        public VistaDBConnection() { }

        public VistaDBConnection(string connectionString)
        {
            ConnectionString = connectionString;
        }

        public override string ConnectionString
        {
            get => _connectionString;
            set
            {
                if (Sqlite != null) throw new InvalidOperationException("The connection is open.");
                var b = new DbConnectionStringBuilder { ConnectionString = value ?? "" };
                _dataSource = b.TryGetValue("Data Source", out var s) ? LocalPath(Convert.ToString(s).Trim()) : "";
                // Only whether the Open Mode value ends in ReadOnly counts here. VistaDB's
                // exclusive and shared modes are not told apart, and SQLite's own file locking
                // applies instead.
                _readOnly = b.TryGetValue("Open Mode", out var m) && Convert.ToString(m).Trim().ToUpperInvariant().EndsWith("READONLY");
                _connectionString = value ?? "";
            }
        }

        /// <summary>A Windows path names the same file here with / between folders.</summary>
        internal static string LocalPath(string path) =>
            Path.DirectorySeparatorChar == '/' ? path.Replace('\\', '/') : path;

        public override string DataSource => _dataSource;
        public override string Database => _dataSource;
        public override string ServerVersion => "6";
        public override ConnectionState State => Sqlite == null ? ConnectionState.Closed : ConnectionState.Open;

        public override void Open()
        {
            if (Sqlite != null) throw new InvalidOperationException("The connection is already open.");
            if (!File.Exists(_dataSource)) throw new FileNotFoundException("Database file not found: " + _dataSource, _dataSource);
            var b = new SqliteConnectionStringBuilder { DataSource = _dataSource, FailIfMissing = true, ReadOnly = _readOnly };
            var c = new SqliteConnection(b.ConnectionString);
            c.Open();
            Sqlite = c;
        }

        public override void Close()
        {
            Sqlite?.Dispose();
            Sqlite = null;
        }

        internal void Run(string sql)
        {
            using (var c = Sqlite.CreateCommand())
            {
                c.CommandText = sql;
                c.ExecuteNonQuery();
            }
        }

        public override void ChangeDatabase(string databaseName) => throw new NotSupportedException();

        /// <summary>
        /// VistaDB connections support transactions, but this stub throws on BeginTransaction.
        /// </summary>
        protected override DbTransaction BeginDbTransaction(IsolationLevel isolationLevel) => throw new NotSupportedException();

        protected override DbCommand CreateDbCommand() => new VistaDBCommand("", this);

        protected override void Dispose(bool disposing)
        {
            if (disposing) Close();
            base.Dispose(disposing);
        }
    }

    public class VistaDBCommand : DbCommand
    {
        private VistaDBConnection _connection;
        private readonly VistaDBParameterCollection _parameters = new VistaDBParameterCollection();

        public VistaDBCommand() { }

        public VistaDBCommand(string commandText) => CommandText = commandText;

        public VistaDBCommand(string commandText, VistaDBConnection connection)
        {
            CommandText = commandText;
            _connection = connection;
        }

        public override string CommandText { get; set; } = "";
        public override int CommandTimeout { get; set; } = 30;
        public override CommandType CommandType { get; set; } = CommandType.Text;
        public override bool DesignTimeVisible { get; set; }
        public override UpdateRowSource UpdatedRowSource { get; set; }

        public new VistaDBConnection Connection
        {
            get => _connection;
            set => _connection = value;
        }

        protected override DbConnection DbConnection
        {
            get => _connection;
            set => _connection = (VistaDBConnection)value;
        }

        protected override DbTransaction DbTransaction { get; set; }

        public new VistaDBParameterCollection Parameters => _parameters;
        protected override DbParameterCollection DbParameterCollection => _parameters;
        protected override DbParameter CreateDbParameter() => new VistaDBParameter();
        public override void Cancel() { }
        public override void Prepare() { }

        private static readonly Regex CreateDatabase = new Regex(@"^\s*CREATE\s+DATABASE\s+'([^']*)'", RegexOptions.IgnoreCase);

        /// <summary>The statements of CommandText in SQLite form; those SQLite has no use for are left out.</summary>
        private List<string> Statements()
        {
            var result = new List<string>();
            foreach (var statement in Split(CommandText))
            {
                var s = Translate(statement);
                if (s != "") result.Add(s);
            }
            return result;
        }

        private static IEnumerable<string> Split(string sql)
        {
            var sb = new StringBuilder();
            char quote = '\0';
            foreach (var c in sql)
            {
                if (quote != '\0') { if (c == quote) quote = '\0'; }
                else if (c == '\'' || c == '[') quote = c == '[' ? ']' : c;
                else if (c == ';') { yield return sb.ToString(); sb.Clear(); continue; }
                sb.Append(c);
            }
            yield return sb.ToString();
        }

        private static string Translate(string s)
        {
            s = s.Trim();
            if (s == "" || Regex.IsMatch(s, @"^SET\s+IDENTITY_INSERT\b", RegexOptions.IgnoreCase)) return "";
            var constraint = Regex.Match(s, @"^ALTER\s+TABLE\s+(\S+)\s+ADD\s+CONSTRAINT\s+(\S+)\s+(PRIMARY\s+KEY|UNIQUE|FOREIGN\s+KEY)\s*(\([^)]*\))", RegexOptions.IgnoreCase);
            // Foreign key constraints are dropped, so references are not enforced here as VistaDB
            // enforces them. A primary key or unique constraint becomes a unique index rather than
            // the table's key. For example, ALTER TABLE Doc ADD CONSTRAINT PK_Doc PRIMARY KEY (Id)
            // becomes CREATE UNIQUE INDEX IF NOT EXISTS PK_Doc ON Doc (Id).
            if (constraint.Success)
                return constraint.Groups[3].Value.ToUpperInvariant().StartsWith("FOREIGN") ? ""
                    : "CREATE UNIQUE INDEX IF NOT EXISTS " + constraint.Groups[2].Value + " ON " + constraint.Groups[1].Value + " " + constraint.Groups[4].Value;
            s = Regex.Replace(s, @"\b(INT|INTEGER|BIGINT)\s+IDENTITY\s*\(\s*\d+\s*,\s*\d+\s*\)", "INTEGER PRIMARY KEY AUTOINCREMENT", RegexOptions.IgnoreCase);
            s = Regex.Replace(s, @"\(\s*MAX\s*\)", "", RegexOptions.IgnoreCase);
            if (Regex.IsMatch(s, @"^CREATE\s+TABLE\b", RegexOptions.IgnoreCase))
                s = Regex.Replace(s, @"(?<!\[)\b(N?VARCHAR|N?CHAR|N?TEXT)\b(?!\])(\s*\(\s*\d+\s*\))?", "$0 COLLATE NOCASE", RegexOptions.IgnoreCase);
            return s;
        }

        /// <summary>A command on a closed connection opens it for its own run (the program's
        /// callers rely on that); true when it did so.</summary>
        private bool OpenIfClosed()
        {
            if (_connection == null) throw new InvalidOperationException("The command has no connection.");
            if (_connection.Sqlite != null) return false;
            _connection.Open();
            return true;
        }

        private SqliteCommand SqliteCommand(string sql)
        {
            var c = _connection.Sqlite.CreateCommand();
            c.CommandText = sql;
            c.CommandTimeout = CommandTimeout;
            foreach (VistaDBParameter p in _parameters) c.Parameters.Add(p.ToSqlite());
            return c;
        }

        public override int ExecuteNonQuery()
        {
            var created = CreateDatabase.Match(CommandText);
            if (created.Success)
            {
                var file = VistaDBConnection.LocalPath(created.Groups[1].Value);
                if (File.Exists(file)) throw new IOException("Database already exists: " + file);
                using (var c = new SqliteConnection(new SqliteConnectionStringBuilder { DataSource = file }.ConnectionString)) c.Open();
                return 0;
            }
            var opened = OpenIfClosed();
            try
            {
                var n = 0;
                foreach (var s in Statements())
                    using (var c = SqliteCommand(s)) n += Math.Max(0, c.ExecuteNonQuery());
                return n;
            }
            finally
            {
                if (opened) _connection.Close();
            }
        }

        public override object ExecuteScalar()
        {
            using (var r = ExecuteReader())
                return r.FieldCount > 0 && r.Read() ? r.GetValue(0) : null;
        }

        public new VistaDBDataReader ExecuteReader() => ExecuteReader(CommandBehavior.Default);

        public new VistaDBDataReader ExecuteReader(CommandBehavior behavior)
        {
            var opened = OpenIfClosed();
            var c = SqliteCommand(string.Join(";", Statements()));
            return new VistaDBDataReader(c, c.ExecuteReader(behavior), opened ? _connection : null);
        }

        protected override DbDataReader ExecuteDbDataReader(CommandBehavior behavior) => ExecuteReader(behavior);
    }

    /// <summary>Rows as VistaDB gives them: int columns as Int32, datetime as DateTime.</summary>
    public class VistaDBDataReader : DbDataReader
    {
        private readonly SqliteCommand _command;
        private readonly SqliteDataReader _inner;
        private readonly VistaDBConnection _closeConnection;

        internal VistaDBDataReader(SqliteCommand command, SqliteDataReader inner, VistaDBConnection closeConnection)
        {
            _command = command;
            _inner = inner;
            _closeConnection = closeConnection;
        }

        private bool IsInt(int i)
        {
            var t = _inner.GetDataTypeName(i).ToUpperInvariant();
            return t == "INT" || t == "INTEGER";
        }

        public override object GetValue(int ordinal)
        {
            var v = _inner.GetValue(ordinal);
            return v is long l && IsInt(ordinal) ? (object)checked((int)l) : v;
        }

        public override Type GetFieldType(int ordinal) => IsInt(ordinal) ? typeof(int) : _inner.GetFieldType(ordinal);
        public override object this[int ordinal] => GetValue(ordinal);
        public override object this[string name] => GetValue(GetOrdinal(name));
        public override int GetOrdinal(string name) => _inner.GetOrdinal(name);
        public override string GetName(int ordinal) => _inner.GetName(ordinal);
        public override string GetDataTypeName(int ordinal) => _inner.GetDataTypeName(ordinal);
        public override int FieldCount => _inner.FieldCount;
        public override bool HasRows => _inner.HasRows;
        public override bool IsClosed => _inner.IsClosed;
        public override int RecordsAffected => _inner.RecordsAffected;
        public override int Depth => 0;
        public override bool Read() => _inner.Read();
        public override bool NextResult() => _inner.NextResult();
        public override bool IsDBNull(int ordinal) => _inner.IsDBNull(ordinal);
        public override DataTable GetSchemaTable() => _inner.GetSchemaTable();
        public override IEnumerator GetEnumerator() => new DbEnumerator(this);

        public override int GetValues(object[] values)
        {
            var n = Math.Min(values.Length, FieldCount);
            for (var i = 0; i < n; i++) values[i] = GetValue(i);
            return n;
        }

        public override void Close()
        {
            if (_inner.IsClosed) return;
            _inner.Close();
            _command.Dispose();
            _closeConnection?.Close();
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing) Close();
            base.Dispose(disposing);
        }

        public override bool GetBoolean(int ordinal) => Convert.ToBoolean(GetValue(ordinal));
        public override byte GetByte(int ordinal) => Convert.ToByte(GetValue(ordinal));
        public override char GetChar(int ordinal) => Convert.ToChar(GetValue(ordinal));
        public override DateTime GetDateTime(int ordinal) => _inner.GetDateTime(ordinal);
        public override decimal GetDecimal(int ordinal) => Convert.ToDecimal(GetValue(ordinal));
        public override double GetDouble(int ordinal) => Convert.ToDouble(GetValue(ordinal));
        public override float GetFloat(int ordinal) => Convert.ToSingle(GetValue(ordinal));
        public override Guid GetGuid(int ordinal) => _inner.GetGuid(ordinal);
        public override short GetInt16(int ordinal) => Convert.ToInt16(GetValue(ordinal));
        public override int GetInt32(int ordinal) => Convert.ToInt32(GetValue(ordinal));
        public override long GetInt64(int ordinal) => Convert.ToInt64(GetValue(ordinal));
        public override string GetString(int ordinal) => Convert.ToString(GetValue(ordinal));
        public override long GetBytes(int ordinal, long dataOffset, byte[] buffer, int bufferOffset, int length) =>
            _inner.GetBytes(ordinal, dataOffset, buffer, bufferOffset, length);
        public override long GetChars(int ordinal, long dataOffset, char[] buffer, int bufferOffset, int length) =>
            _inner.GetChars(ordinal, dataOffset, buffer, bufferOffset, length);
    }

    public class VistaDBDataAdapter : DbDataAdapter
    {
        public VistaDBDataAdapter() { }

        public VistaDBDataAdapter(string selectCommandText, VistaDBConnection connection) =>
            SelectCommand = new VistaDBCommand(selectCommandText, connection);

        public new VistaDBCommand SelectCommand
        {
            get => (VistaDBCommand)base.SelectCommand;
            set => base.SelectCommand = value;
        }
    }

    public class VistaDBParameter : DbParameter
    {
        public VistaDBParameter() { }

        public VistaDBParameter(string name, object value)
        {
            ParameterName = name;
            Value = value;
        }

        public VistaDBType VistaDBType { get; set; } = VistaDBType.NVarChar;
        public override DbType DbType { get; set; } = DbType.String;
        public override ParameterDirection Direction { get; set; } = ParameterDirection.Input;
        public override bool IsNullable { get; set; }
        public override string ParameterName { get; set; } = "";
        public override int Size { get; set; }
        public override string SourceColumn { get; set; } = "";
        public override bool SourceColumnNullMapping { get; set; }
        public override DataRowVersion SourceVersion { get; set; } = DataRowVersion.Current;
        public override object Value { get; set; }
        public override void ResetDbType() => DbType = DbType.String;

        /// <summary>Dates as 'yyyy-MM-dd HH:mm:ss' text, so that they compare in time order.</summary>
        internal SqliteParameter ToSqlite()
        {
            var v = Value ?? DBNull.Value;
            var p = new SqliteParameter(ParameterName.StartsWith("@") ? ParameterName : "@" + ParameterName);
            // The VistaDBType and DbType that callers set are not used here. The SQLite type
            // follows only the runtime .NET type of Value.
            switch (v)
            {
                // The text keeps whole seconds only, so fractions of a second are dropped; a
                // VistaDB DateTime keeps milliseconds.
                case DateTime d: p.DbType = DbType.String; v = d.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture); break;
                // Decimals are stored as double, so digits beyond about 15 to 17 significant
                // places are lost. For example, 12345678901234567.89m is stored as
                // 1.2345678901234568E+16, and GetDecimal later converts that double back.
                case decimal _: case double _: case float _: p.DbType = DbType.Double; v = Convert.ToDouble(v, CultureInfo.InvariantCulture); break;
                case bool b: p.DbType = DbType.Int32; v = b ? 1 : 0; break;
                case byte[] _: p.DbType = DbType.Binary; break;
                case int _: case long _: case short _: case byte _: case Enum _: p.DbType = DbType.Int64; v = Convert.ToInt64(v, CultureInfo.InvariantCulture); break;
                case DBNull _: p.DbType = DbType.String; break;
                default: p.DbType = DbType.String; v = Convert.ToString(v, CultureInfo.InvariantCulture); break;
            }
            p.Value = v;
            return p;
        }
    }

    public class VistaDBParameterCollection : DbParameterCollection
    {
        private readonly List<VistaDBParameter> _items = new List<VistaDBParameter>();

        public VistaDBParameter Add(string parameterName, VistaDBType dbType)
        {
            var p = new VistaDBParameter { ParameterName = parameterName, VistaDBType = dbType };
            _items.Add(p);
            return p;
        }

        public VistaDBParameter AddWithValue(string parameterName, object value)
        {
            var p = new VistaDBParameter(parameterName, value);
            _items.Add(p);
            return p;
        }

        public override int Add(object value)
        {
            _items.Add((VistaDBParameter)value);
            return _items.Count - 1;
        }

        public override void AddRange(Array values)
        {
            foreach (var v in values) Add(v);
        }

        public override void Clear() => _items.Clear();
        public override bool Contains(object value) => _items.Contains(value as VistaDBParameter);
        public override bool Contains(string value) => IndexOf(value) >= 0;
        public override void CopyTo(Array array, int index) => ((ICollection)_items).CopyTo(array, index);
        public override int Count => _items.Count;
        public override IEnumerator GetEnumerator() => _items.GetEnumerator();
        protected override DbParameter GetParameter(int index) => _items[index];
        protected override DbParameter GetParameter(string parameterName) => _items[IndexOf(parameterName)];
        public override int IndexOf(object value) => _items.IndexOf(value as VistaDBParameter);
        public override int IndexOf(string parameterName) =>
            _items.FindIndex(p => string.Equals(p.ParameterName, parameterName, StringComparison.OrdinalIgnoreCase));
        public override void Insert(int index, object value) => _items.Insert(index, (VistaDBParameter)value);
        public override void Remove(object value) => _items.Remove((VistaDBParameter)value);
        public override void RemoveAt(int index) => _items.RemoveAt(index);
        public override void RemoveAt(string parameterName) => _items.RemoveAt(IndexOf(parameterName));
        protected override void SetParameter(int index, DbParameter value) => _items[index] = (VistaDBParameter)value;
        protected override void SetParameter(string parameterName, DbParameter value) => _items[IndexOf(parameterName)] = (VistaDBParameter)value;
        public override object SyncRoot => ((ICollection)_items).SyncRoot;
    }
}
