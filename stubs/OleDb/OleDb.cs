// Stand-in for System.Data.OleDb (Mono has no OLE DB), compiled into 001: runs DBUtils' calls on the SQLite file named by the connection string's Data Source.
using System.Collections.Generic;
using System.Data.Common;
using System.Globalization;
using System.Text.RegularExpressions;
using Mono.Data.Sqlite;

namespace System.Data.OleDb
{
    internal class OleDbConnection : IDbConnection
    {
        internal readonly SqliteConnection Sqlite;

        public OleDbConnection(string connectionString)
        {
            ConnectionString = connectionString;
            var source = (string)new DbConnectionStringBuilder { ConnectionString = connectionString }["Data Source"];
            Sqlite = new SqliteConnection(new SqliteConnectionStringBuilder { DataSource = source.Replace('\\', '/'), FailIfMissing = true }.ToString());
        }

        public string ConnectionString { get; set; }
        public ConnectionState State => Sqlite.State;
        public void Open() => Sqlite.Open();
        public void Close() => Sqlite.Close();
        public void Dispose() => Sqlite.Dispose();
        public OleDbCommand CreateCommand() => new OleDbCommand(null, this);
        IDbCommand IDbConnection.CreateCommand() => CreateCommand();
        int IDbConnection.ConnectionTimeout => Sqlite.ConnectionTimeout;
        string IDbConnection.Database => Sqlite.Database;
        IDbTransaction IDbConnection.BeginTransaction() => Sqlite.BeginTransaction();
        IDbTransaction IDbConnection.BeginTransaction(IsolationLevel il) => Sqlite.BeginTransaction(il);
        void IDbConnection.ChangeDatabase(string databaseName) => Sqlite.ChangeDatabase(databaseName);
    }

    internal class OleDbCommand : IDbCommand
    {
        public OleDbCommand(string cmdText, OleDbConnection connection)
        {
            CommandText = cmdText;
            Connection = connection;
        }

        public string CommandText { get; set; }
        public OleDbConnection Connection { get; set; }
        public OleDbParameterCollection Parameters { get; } = new OleDbParameterCollection();
        IDbConnection IDbCommand.Connection { get => Connection; set => Connection = (OleDbConnection)value; }
        IDataParameterCollection IDbCommand.Parameters => Parameters;
        /// <summary>
        /// The transaction set here is only stored and never given to the SQLite command, unlike
        /// OleDbCommand, where the command runs in it.
        /// </summary>
        IDbTransaction IDbCommand.Transaction { get; set; }
        int IDbCommand.CommandTimeout { get; set; }
        /// <summary>
        /// This stub defaults to 0 rather than Text and never reads the value, while OleDbCommand
        /// defaults to Text.
        /// </summary>
        CommandType IDbCommand.CommandType { get; set; }
        UpdateRowSource IDbCommand.UpdatedRowSource { get; set; }
        /// <summary>
        /// Prepare and Cancel do nothing in this stub, unlike OleDbCommand, which hands them to the
        /// provider.
        /// </summary>
        void IDbCommand.Prepare() { }
        void IDbCommand.Cancel() { }
        /// <summary>
        /// This gives a SqliteParameter rather than the OleDbParameter that OleDbCommand creates.
        /// </summary>
        IDbDataParameter IDbCommand.CreateParameter() => new SqliteParameter();
        void IDisposable.Dispose() { }

        public int ExecuteNonQuery()
        {
            using (var command = ToSqlite())
                return command.ExecuteNonQuery();
        }

        // SQLite's integers are 64-bit; Jet and SQL Server give Integer (Int32) for COUNT and int columns.
        public object ExecuteScalar()
        {
            object value;
            using (var command = ToSqlite())
                value = command.ExecuteScalar();
            return value is long l && l >= int.MinValue && l <= int.MaxValue ? (int)l : value;
        }

        public IDataReader ExecuteReader(CommandBehavior behavior) => ToSqlite().ExecuteReader(behavior);
        IDataReader IDbCommand.ExecuteReader() => ToSqlite().ExecuteReader();

        // The OLE DB '?' parameters bind by position; their names are ignored, as in OLE DB.
        SqliteCommand ToSqlite()
        {
            var command = new SqliteCommand(ToSqliteSql(CommandText), Connection.Sqlite);
            foreach (var p in Parameters)
                command.Parameters.Add(new SqliteParameter { Value = p.Value is string s ? DateText(s, false) ?? s : p.Value });
            return command;
        }

        static readonly Regex Literal = new Regex(@"'(?:[^']|'')*'|#[^#\r\n]*#");

        // Rewrites the Jet and T-SQL forms that SQLite lacks: SELECT TOP n, DELETE * FROM and date literals.
        internal static string ToSqliteSql(string sql)
        {
            sql = Regex.Replace(sql, @"\bDELETE\s+\*\s+FROM\b", "DELETE FROM", RegexOptions.IgnoreCase);
            var top = Regex.Match(sql, @"^\s*SELECT\s+TOP\s+(\d+)\s+", RegexOptions.IgnoreCase);
            if (top.Success)
                sql = "SELECT " + sql.Substring(top.Length).TrimEnd().TrimEnd(';') + " LIMIT " + top.Groups[1].Value;
            return Literal.Replace(sql, m => DateText(m.Value.Substring(1, m.Length - 2), m.Value[0] == '#') is string iso ? "'" + iso + "'" : m.Value);
        }

        // Dates are stored as 'yyyy-MM-dd HH:mm:ss' text, which sorts and compares like the dates themselves.
        // Jet reads #...# and its locale's text; SQL Server reads 'yyyyMMdd[ HH:mm:ss]'. A Jet time alone falls on 1899-12-30.
        static string DateText(string text, bool jet)
        {
            DateTime d;
            if (jet ? !DateTime.TryParse(text, CultureInfo.InvariantCulture, DateTimeStyles.NoCurrentDateDefault, out d)
                    : !DateTime.TryParseExact(text, new[] { "yyyyMMdd", "yyyyMMdd HH:mm:ss" }, CultureInfo.InvariantCulture, DateTimeStyles.None, out d)
                      && !DateTime.TryParseExact(text, "G", CultureInfo.CurrentCulture, DateTimeStyles.None, out d))
                return null;
            if (d.Date == DateTime.MinValue) d = new DateTime(1899, 12, 30) + d.TimeOfDay;
            return d.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture);
        }
    }

    internal class OleDbParameterCollection : List<IDataParameter>, IDataParameterCollection
    {
        object IDataParameterCollection.this[string name] { get => this[IndexOf(name)]; set => this[IndexOf(name)] = (IDataParameter)value; }
        public bool Contains(string name) => IndexOf(name) >= 0;
        public int IndexOf(string name) => FindIndex(p => p.ParameterName == name);
        public void RemoveAt(string name) => RemoveAt(IndexOf(name));
    }

    internal class OleDbParameter : IDataParameter
    {
        public OleDbParameter(string name, object value)
        {
            ParameterName = name;
            Value = value;
        }

        public string ParameterName { get; set; }
        public object Value { get; set; }
        DbType IDataParameter.DbType { get; set; }
        ParameterDirection IDataParameter.Direction { get; set; } = ParameterDirection.Input;
        /// <summary>
        /// This always reports true, unlike OleDbParameter, whose IsNullable can be set and
        /// defaults to false.
        /// </summary>
        bool IDataParameter.IsNullable => true;
        string IDataParameter.SourceColumn { get; set; }
        DataRowVersion IDataParameter.SourceVersion { get; set; }
    }

    internal class OleDbDataAdapter : DbDataAdapter
    {
        public OleDbDataAdapter(OleDbCommand selectCommand) => ((IDbDataAdapter)this).SelectCommand = selectCommand;
    }
}
