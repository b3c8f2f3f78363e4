// Stand-in for SQL Server: SQL Server can't run here, so this System.Data.SqlClient.SqlConnection hands the work
// to SQLite (Microsoft.Data.Sqlite). The connection string names a database file ("Data Source=forms.db"); the
// catalog (schemas, table types and their columns) is the "sys" database file beside it, and each schema is a
// database file beside it too, attached under the schema's name, so that [Schema].[Table] names resolve as they do on SQL Server.
using System.Data;
using Microsoft.Data.Sqlite;

namespace System.Data.SqlClient
{
    public sealed class SqlConnection : IDisposable
    {
        SqliteConnection _sqlite;

        public SqlConnection(string connectionString)
        {
            ConnectionString = connectionString;
        }

        public string ConnectionString { get; }

        public ConnectionState State => _sqlite == null ? ConnectionState.Closed : _sqlite.State;

        internal SqliteConnection Sqlite => _sqlite ?? throw new InvalidOperationException("The connection is not open.");

        internal SqlTransaction CurrentTransaction { get; set; }

        /// <summary>The database file named by the connection string.</summary>
        internal string DatabaseFile
        {
            get
            {
                var builder = new SqliteConnectionStringBuilder(ConnectionString);
                return Path.GetFullPath(builder.DataSource);
            }
        }

        public void Open()
        {
            if (State == ConnectionState.Open)
                throw new InvalidOperationException("The connection was not closed.");
            if (string.IsNullOrWhiteSpace(ConnectionString))
                throw new InvalidOperationException("The ConnectionString property has not been initialized.");

            _sqlite = new SqliteConnection(new SqliteConnectionStringBuilder { DataSource = DatabaseFile, Pooling = false }.ToString());
            _sqlite.Open();
            Catalog.Prepare(this);
        }

        public SqlTransaction BeginTransaction()
        {
            if (CurrentTransaction != null)
                throw new InvalidOperationException("SqlConnection does not support parallel transactions.");
            CurrentTransaction = new SqlTransaction(this, Sqlite.BeginTransaction());
            return CurrentTransaction;
        }

        public void Close()
        {
            CurrentTransaction?.Rollback();
            _sqlite?.Dispose();
            _sqlite = null;
        }

        public void Dispose()
        {
            Close();
        }

        /// <summary>The file that holds a schema's tables: "forms.db" and Forms2025 give "forms.Forms2025.db".</summary>
        internal string SchemaFile(string schemaName)
        {
            var file = DatabaseFile;
            return Path.Combine(Path.GetDirectoryName(file), Path.GetFileNameWithoutExtension(file) + "." + schemaName + ".db");
        }
    }
}
