// Stand-in for SQL Server: a System.Data.SqlClient.SqlTransaction wrapping the SQLite transaction of the connection.
using Microsoft.Data.Sqlite;

namespace System.Data.SqlClient
{
    /// <summary>
    /// Commit or Rollback disposes the wrapped SQLite transaction and clears the connection's
    /// current transaction, so the connection can begin another.
    /// </summary>
    public sealed class SqlTransaction : IDisposable
    {
        readonly SqlConnection _connection;
        SqliteTransaction _sqlite;

        internal SqlTransaction(SqlConnection connection, SqliteTransaction sqlite)
        {
            _connection = connection;
            _sqlite = sqlite;
        }

        internal SqliteTransaction Sqlite => _sqlite ?? throw new InvalidOperationException("This SqlTransaction has completed; it is no longer usable.");

        public void Commit()
        {
            Sqlite.Commit();
            Complete();
        }

        public void Rollback()
        {
            Sqlite.Rollback();
            Complete();
        }

        public void Dispose()
        {
            if (_sqlite != null)
                Rollback();
        }

        void Complete()
        {
            _sqlite.Dispose();
            _sqlite = null;
            _connection.CurrentTransaction = null;
        }
    }
}
