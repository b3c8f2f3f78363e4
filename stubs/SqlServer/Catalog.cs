// Stand-in for SQL Server: schemas and table types. The catalog is the "sys" database, attached from a file beside
// the connection's database file, with the tables schemas, table_types and columns that SQL Server's catalog views
// of the same names show, so the catalog queries of the code run on it as they are written.
using System.Text.RegularExpressions;
using Microsoft.Data.Sqlite;

namespace System.Data.SqlClient
{
    static class Catalog
    {
        /// <summary>Attaches the catalog, creating its tables when missing, and every schema's database file.</summary>
        internal static void Prepare(SqlConnection connection)
        {
            Run(connection, "ATTACH DATABASE @file AS sys", ("@file", connection.SchemaFile("sys")));
            // Unlike SQL Server, whose sys.schemas already holds dbo and its other built-in
            // schemas, this catalog starts empty, so even dbo exists only after a CREATE SCHEMA;
            // sys.columns here keeps each declared type as text rather than SQL Server's type ids,
            // lengths and nullability.
            Run(connection, @"CREATE TABLE IF NOT EXISTS sys.schemas (schema_id INTEGER PRIMARY KEY, name nvarchar(128) NOT NULL UNIQUE);
                CREATE TABLE IF NOT EXISTS sys.table_types (user_type_id INTEGER PRIMARY KEY, name nvarchar(128) NOT NULL,
                    schema_id int NOT NULL, type_table_object_id int NOT NULL, UNIQUE (schema_id, name));
                CREATE TABLE IF NOT EXISTS sys.columns (object_id int NOT NULL, column_id int NOT NULL, name nvarchar(128) NOT NULL,
                    declared_type nvarchar(128) NOT NULL, PRIMARY KEY (object_id, column_id));");
            foreach (var schema in Query(connection, "SELECT name FROM sys.schemas"))
                Run(connection, $"ATTACH DATABASE @file AS [{schema}]", ("@file", connection.SchemaFile(schema)));
        }

        /// <summary>CREATE SCHEMA [name]: a new database file, attached under the schema's name.</summary>
        internal static void CreateSchema(SqlConnection connection, string schema)
        {
            if (Query(connection, "SELECT name FROM sys.schemas WHERE name = @name", ("@name", schema)).Any())
                throw new InvalidOperationException($"There is already an object named '{schema}' in the database.");
            Run(connection, $"ATTACH DATABASE @file AS [{schema}]", ("@file", connection.SchemaFile(schema)));
            Run(connection, "INSERT INTO sys.schemas (name) VALUES (@name)", ("@name", schema));
        }

        /// <summary>CREATE TYPE [schema].[name] AS TABLE (columns): the type and its columns, in their order.</summary>
        internal static void CreateTableType(SqlConnection connection, string schema, string name, string columnList)
        {
            var schemaId = Query(connection, "SELECT schema_id FROM sys.schemas WHERE name = @name", ("@name", schema)).SingleOrDefault()
                ?? throw new InvalidOperationException($"The specified schema name \"{schema}\" either does not exist or you do not have permission to use it.");
            // Object ids here count up from 1 over table types alone, while SQL Server takes them
            // from the object ids that all its objects share.
            var objectId = long.Parse(Query(connection, "SELECT COALESCE(MAX(type_table_object_id), 0) + 1 FROM sys.table_types").Single());
            Run(connection, "INSERT INTO sys.table_types (name, schema_id, type_table_object_id) VALUES (@name, @schema, @object)",
                ("@name", name), ("@schema", schemaId), ("@object", objectId));
            int columnId = 0;
            foreach (var definition in SplitTopLevel(columnList))
            {
                var match = Regex.Match(definition, @"^\s*(?:\[(?<name>[^\]]+)\]|(?<name>\w+))\s+(?<type>\w+(?:\s*\([^)]*\))?)", RegexOptions.Singleline);
                // Table-level constraint lines are dropped, and only each column's name and type
                // are kept, so keys, NOT NULL and defaults given in CREATE TYPE leave no trace
                // here, while SQL Server records them.
                if (!match.Success || Regex.IsMatch(definition, @"^\s*(PRIMARY|UNIQUE|CHECK|INDEX|CONSTRAINT)\b", RegexOptions.IgnoreCase))
                    continue;
                Run(connection, "INSERT INTO sys.columns (object_id, column_id, name, declared_type) VALUES (@object, @column, @name, @type)",
                    ("@object", objectId), ("@column", ++columnId), ("@name", match.Groups["name"].Value), ("@type", match.Groups["type"].Value));
            }
        }

        /// <summary>The columns of a table type named "Schema.Type", "[Schema].[Type]" or "Type" (schema dbo): name and declared type.</summary>
        internal static List<(string Name, string DeclaredType)> TableTypeColumns(SqlConnection connection, string typeName)
        {
            var parts = typeName.Split('.').Select(x => x.Trim().Trim('[', ']')).ToArray();
            var schema = parts.Length > 1 ? parts[0] : "dbo";
            var columns = new List<(string, string)>();
            using var command = connection.Sqlite.CreateCommand();
            command.Transaction = connection.CurrentTransaction?.Sqlite;
            command.CommandText = @"SELECT c.name, c.declared_type FROM sys.table_types tt
                INNER JOIN sys.columns c ON c.object_id = tt.type_table_object_id
                INNER JOIN sys.schemas s ON tt.schema_id = s.schema_id
                WHERE tt.name = @name AND s.name = @schema ORDER BY c.column_id";
            command.Parameters.AddWithValue("@name", parts[^1]);
            command.Parameters.AddWithValue("@schema", schema);
            using var reader = command.ExecuteReader();
            while (reader.Read())
                columns.Add((reader.GetString(0), reader.GetString(1)));
            if (columns.Count == 0)
                throw new InvalidOperationException($"Cannot find data type {typeName}.");
            return columns;
        }

        /// <summary>Splits a column list at the commas outside brackets.</summary>
        static IEnumerable<string> SplitTopLevel(string list)
        {
            int depth = 0, start = 0;
            for (int i = 0; i < list.Length; i++)
            {
                if (list[i] == '(') depth++;
                else if (list[i] == ')') depth--;
                else if (list[i] == ',' && depth == 0)
                {
                    yield return list.Substring(start, i - start);
                    start = i + 1;
                }
            }
            yield return list.Substring(start);
        }

        static void Run(SqlConnection connection, string sql, params (string Name, object Value)[] parameters)
        {
            using var command = Command(connection, sql, parameters);
            command.ExecuteNonQuery();
        }

        static List<string> Query(SqlConnection connection, string sql, params (string Name, object Value)[] parameters)
        {
            using var command = Command(connection, sql, parameters);
            using var reader = command.ExecuteReader();
            var values = new List<string>();
            while (reader.Read())
                values.Add(reader.GetString(0));
            return values;
        }

        static SqliteCommand Command(SqlConnection connection, string sql, (string Name, object Value)[] parameters)
        {
            var command = connection.Sqlite.CreateCommand();
            command.Transaction = connection.CurrentTransaction?.Sqlite;
            command.CommandText = sql;
            foreach (var (name, value) in parameters)
                command.Parameters.AddWithValue(name, value);
            return command;
        }
    }
}
