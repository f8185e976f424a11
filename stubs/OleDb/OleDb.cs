// Stand-in for System.Data.OleDb, which Mono does not implement: the OleDb calls that CreateHRU
// makes, handed on to SQLite through Mono.Data.Sqlite, so the database files are SQLite files.
// CreateHRU compiles this source in, so its "using System.Data.OleDb;" binds here.
using System.Data.Common;
using System.Text.RegularExpressions;
using Mono.Data.Sqlite;

namespace System.Data.OleDb
{
    public class OleDbConnection
    {
        internal readonly SqliteConnection connection;

        /// <summary>Takes "Provider=...; Data Source=file"; as with Jet, a file that does not exist fails to open.</summary>
        public OleDbConnection(string connectionString)
        {
            DbConnectionStringBuilder settings = new DbConnectionStringBuilder { ConnectionString = connectionString };
            connection = new SqliteConnection(new SqliteConnectionStringBuilder { DataSource = (string)settings["Data Source"], FailIfMissing = true }.ToString());
        }

        public void Open() { connection.Open(); }

        public void Close() { connection.Close(); }

        public DataTable GetSchema(string collectionName, string[] restrictionValues)
        {
            return connection.GetSchema(collectionName, restrictionValues);
        }
    }

    public class OleDbCommand
    {
        private readonly SqliteCommand command;

        public OleDbCommand(string commandText, OleDbConnection connection)
        {
            // Jet's "DELETE * FROM" is SQLite's "DELETE FROM", and as Jet's index names belong to their
            // table, unlike SQLite's, an index gets the table's name before its own; the rest of the
            // Jet SQL used runs as it is.
            commandText = Regex.Replace(commandText, @"^\s*DELETE\s+\*\s+FROM\b", "DELETE FROM", RegexOptions.IgnoreCase);
            commandText = Regex.Replace(commandText, @"^(\s*CREATE\s+(?:UNIQUE\s+)?INDEX\s+)(\w+)(\s+ON\s+)(\w+)", "$1$4_$2$3$4", RegexOptions.IgnoreCase);
            command = new SqliteCommand(commandText, connection.connection);
            Parameters = new OleDbParameterCollection(command);
        }

        public OleDbParameterCollection Parameters { get; private set; }

        public int ExecuteNonQuery() { return command.ExecuteNonQuery(); }

        public OleDbDataReader ExecuteReader() { return new OleDbDataReader(command.ExecuteReader()); }
    }

    public class OleDbParameterCollection
    {
        private readonly SqliteCommand command;

        internal OleDbParameterCollection(SqliteCommand command) { this.command = command; }

        /// <summary>As with OleDb, values fill the "?" placeholders in the order they are added; the name is not used.</summary>
        public void AddWithValue(string parameterName, object value)
        {
            command.Parameters.Add(new SqliteParameter { Value = value });
        }
    }

    public class OleDbDataReader
    {
        private readonly SqliteDataReader reader;

        internal OleDbDataReader(SqliteDataReader reader) { this.reader = reader; }

        public bool Read() { return reader.Read(); }

        public void Close() { reader.Close(); }

        public int GetInt32(int i) { return reader.GetInt32(i); }

        public object GetValue(int i) { return reader.GetValue(i); }

        public bool IsDBNull(int i) { return reader.IsDBNull(i); }
    }
}
