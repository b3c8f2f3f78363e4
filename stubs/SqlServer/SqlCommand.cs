// Stand-in for SQL Server: System.Data.SqlClient.SqlCommand running T-SQL on SQLite. CREATE SCHEMA and CREATE TYPE …
// AS TABLE go to the catalog; a structured parameter is loaded into a temporary table, each value converted to the
// declared type of its column, and the SQL reads that table where it names the parameter; the T-SQL forms
// "UPDATE a SET … FROM t a INNER JOIN s b ON …" and "DELETE a FROM t a INNER JOIN s b ON …" are written the way
// SQLite says the same thing; any other SQL runs as it is.
using System.Globalization;
using System.Text.RegularExpressions;
using Microsoft.Data.Sqlite;

namespace System.Data.SqlClient
{
    public sealed class SqlCommand : IDisposable
    {
        public SqlCommand()
        {
        }

        public SqlCommand(string commandText, SqlConnection connection)
        {
            CommandText = commandText;
            Connection = connection;
        }

        public SqlConnection Connection { get; set; }

        public SqlTransaction Transaction { get; set; }

        public CommandType CommandType { get; set; } = CommandType.Text;

        public string CommandText { get; set; }

        public SqlParameterCollection Parameters { get; } = new SqlParameterCollection();

        public int ExecuteNonQuery()
        {
            return Execute(command => command.ExecuteNonQuery());
        }

        public void Dispose()
        {
        }

        const RegexOptions Options = RegexOptions.IgnoreCase | RegexOptions.Singleline;
        const string Name = @"(?:\[[^\]]+\]|\w+)";
        const string TableName = @"(?:" + Name + @"\.)*" + Name;

        /// <summary>Runs the command's SQL on SQLite: <paramref name="run"/> gets the SQLite command to execute.</summary>
        internal T Execute<T>(Func<SqliteCommand, T> run)
        {
            if (Connection == null)
                throw new InvalidOperationException("ExecuteNonQuery: Connection property has not been initialized.");
            if (Connection.State != ConnectionState.Open)
                throw new InvalidOperationException("ExecuteNonQuery requires an open and available Connection.");
            if (CommandType != CommandType.Text)
                throw new NotSupportedException("Only CommandType.Text is supported.");
            if (Transaction != Connection.CurrentTransaction)
                throw new InvalidOperationException(Transaction == null
                    ? "ExecuteNonQuery requires the command to have a transaction when the connection assigned to the command is in a pending local transaction."
                    : "The transaction is either not associated with the current connection or has been completed.");

            var sql = CommandText ?? "";
            // Comment lines before a CREATE SCHEMA or CREATE TYPE don't hide it.
            var statement = Regex.Replace(sql, @"--[^\r\n]*", "");
            var schema = Regex.Match(statement, @"^\s*CREATE\s+SCHEMA\s+(?<schema>" + Name + @")\s*;?\s*$", Options);
            if (schema.Success)
            {
                Catalog.CreateSchema(Connection, Unquote(schema.Groups["schema"].Value));
                return default;
            }
            var type = Regex.Match(statement, @"^\s*CREATE\s+TYPE\s+(?:(?<schema>" + Name + @")\.)?(?<type>" + Name + @")\s+AS\s+TABLE\s*\((?<columns>.*)\)\s*;?\s*$", Options);
            if (type.Success)
            {
                Catalog.CreateTableType(Connection, type.Groups["schema"].Success ? Unquote(type.Groups["schema"].Value) : "dbo",
                    Unquote(type.Groups["type"].Value), type.Groups["columns"].Value);
                return default;
            }

            using var command = Connection.Sqlite.CreateCommand();
            command.Transaction = Connection.CurrentTransaction?.Sqlite;
            var tables = new List<string>();
            try
            {
                foreach (var parameter in Parameters)
                {
                    if (parameter.SqlDbType == SqlDbType.Structured)
                    {
                        var table = "temp.[" + parameter.SqlName + "]";
                        tables.Add(table);
                        LoadTableParameter(table, parameter);
                        sql = Regex.Replace(sql, @"(?<![\w@])" + Regex.Escape(parameter.SqlName) + @"\b", table);
                    }
                    else
                    {
                        command.Parameters.AddWithValue(parameter.SqlName, parameter.Value ?? DBNull.Value);
                    }
                }
                command.CommandText = Rewrite(sql);
                return run(command);
            }
            finally
            {
                foreach (var table in tables)
                    RunSqlite("DROP TABLE IF EXISTS " + table);
            }
        }

        /// <summary>Writes the T-SQL joined UPDATE and DELETE the way SQLite says the same.</summary>
        internal static string Rewrite(string sql)
        {
            var join = @"\s+FROM\s+(?<table>" + TableName + @")\s+(?:AS\s+)?\k<alias>\s+INNER\s+JOIN\s+(?<source>" + TableName +
                @")\s+(?:AS\s+)?(?<sourceAlias>\w+)\s+ON\s+(?<on>.*?)\s*;?\s*$";
            var update = Regex.Match(sql, @"^\s*UPDATE\s+(?<alias>\w+)\s+SET\s+(?<set>.*?)" + join, Options);
            if (update.Success)
            {
                var alias = update.Groups["alias"].Value;
                var set = Regex.Replace(update.Groups["set"].Value, @"(^|,)\s*" + Regex.Escape(alias) + @"\.", "$1 ", Options);
                return $"UPDATE {update.Groups["table"].Value} AS {alias} SET {set} FROM {update.Groups["source"].Value} AS {update.Groups["sourceAlias"].Value} WHERE {update.Groups["on"].Value}";
            }
            var delete = Regex.Match(sql, @"^\s*DELETE\s+(?<alias>\w+)" + join, Options);
            if (delete.Success)
            {
                return $"DELETE FROM {delete.Groups["table"].Value} AS {delete.Groups["alias"].Value} WHERE EXISTS " +
                    $"(SELECT 1 FROM {delete.Groups["source"].Value} AS {delete.Groups["sourceAlias"].Value} WHERE {delete.Groups["on"].Value})";
            }
            return sql;
        }

        /// <summary>Creates the temporary table of a structured parameter with its table type's columns and loads its rows.</summary>
        void LoadTableParameter(string table, SqlParameter parameter)
        {
            var columns = Catalog.TableTypeColumns(Connection, parameter.TypeName);
            var data = parameter.Value as DataTable
                ?? throw new ArgumentException($"The table type parameter '{parameter.ParameterName}' must have a DataTable value.");
            if (data.Columns.Count != columns.Count)
                throw new ArgumentException($"Trying to pass a table-valued parameter with {data.Columns.Count} column(s) where the corresponding user-defined table type requires {columns.Count} column(s).");

            RunSqlite("DROP TABLE IF EXISTS " + table);
            RunSqlite($"CREATE TABLE {table} ({string.Join(", ", columns.Select(c => $"[{c.Name}] {c.DeclaredType}"))})");
            using var insert = Connection.Sqlite.CreateCommand();
            insert.Transaction = Connection.CurrentTransaction?.Sqlite;
            insert.CommandText = $"INSERT INTO {table} VALUES ({string.Join(", ", columns.Select((c, i) => "@p" + i))})";
            var values = columns.Select((c, i) => insert.Parameters.Add(new SqliteParameter("@p" + i, null))).ToList();
            foreach (DataRow row in data.Rows)
            {
                // Columns are matched by position, as SQL Server matches the columns of a table-valued parameter.
                for (int i = 0; i < columns.Count; i++)
                    values[i].Value = SqlTypes.ToColumnValue(row[i], columns[i].DeclaredType, columns[i].Name, CultureInfo.InvariantCulture);
                insert.ExecuteNonQuery();
            }
        }

        void RunSqlite(string sql)
        {
            using var command = Connection.Sqlite.CreateCommand();
            command.Transaction = Connection.CurrentTransaction?.Sqlite;
            command.CommandText = sql;
            command.ExecuteNonQuery();
        }

        static string Unquote(string name)
        {
            return name.Trim('[', ']');
        }
    }
}
