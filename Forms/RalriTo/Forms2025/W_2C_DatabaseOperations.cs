using System;
using System.Collections.Concurrent;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;
using System.Globalization;
using System.Linq;
using System.Reflection;
using FireFormInterfaces;
using FireFormInterfaces.Forms2025;

namespace RalriTo.Forms2025
{
    /// <summary>
    /// Saves, loads, updates and deletes 2025 W-2C records in [Forms2025].[W-2C], sending them as
    /// rows of the Forms2025.W-2C_tbl table type. Each column of that type is read from and written
    /// to the W_2C property of the same name. With an encrypt function the employer EIN and the
    /// employee SSN are stored only in their *_enc columns, as in the 2026 W-2C.
    /// </summary>
    [FormType("W-2C"), FormYear(2025), DataOperations]
    public class W_2C_DatabaseOperations : IDatabaseOperations
    {
        private static readonly string[] EncryptedColumns = { "Employers_FED_EIN_", "Employees_SSN_" };

        private static List<string> _tableColumnNames = new List<string>();
        private Dictionary<long, W_2C> _IdDataObjectDict = new Dictionary<long, W_2C>();
        private SqlConnection _connection;
        private SqlTransaction _transaction;
        private Func<string, string> _encrypt;
        private Func<string, string> _decrypt;

        /// <summary>
        /// Sets the functions used to encrypt and decrypt the TINs. Either may be null: a null
        /// encrypt stores plain text, and a null decrypt reads only the plain columns.
        /// </summary>
        public void SetEncryptionMethods(Func<string, string> encrypt, Func<string, string> decrypt)
        {
            _encrypt = encrypt;
            _decrypt = decrypt;
        }

        public void SetConnection(IDatabaseConnection connection)
        {
            _connection = connection.Connection;
            _transaction = connection.Transaction;
        }

        /// <summary>
        /// Reloads the given records from the table by Id, filling them in place.
        /// </summary>
        public DatabaseOperationResult Select(List<object> dataItems)
        {
            CheckConnection();

            var sql = GetSelectSql();
            FillDictionary(ChangeListType(dataItems));
            return ExecuteData(ChangeListType(dataItems), sql);
        }

        /// <summary>
        /// Inserts the records in one statement below 1000 of them, otherwise in chunks of 500 on the
        /// same connection and transaction; a failed chunk's result is returned if any failed.
        /// </summary>
        public DatabaseOperationResult Insert(List<object> dataItems)
        {
            CheckConnection();

            var sql = GetInsertSql();
            if (dataItems.Count < 1000)
                return ExecuteSql(ChangeListType(dataItems), sql, _connection, _transaction);

            var results = new ConcurrentBag<DatabaseOperationResult>();
            foreach (var chunk in dataItems.ChunkBy(500))
                results.Add(ExecuteSql(ChangeListType(chunk), sql, _connection, _transaction));

            foreach (var item in results)
                if (!item.Success)
                    return item;

            results.TryTake(out var result);
            return result;
        }

        public DatabaseOperationResult Update(List<object> dataItems)
        {
            CheckConnection();

            var sql = GetUpdateSql();
            FillDictionary(ChangeListType(dataItems));
            return ExecuteSql(ChangeListType(dataItems), sql, _connection, _transaction);
        }

        public DatabaseOperationResult Delete(List<object> dataItems)
        {
            CheckConnection();

            var sql = GetDeleteSql();
            FillDictionary(ChangeListType(dataItems));
            return ExecuteSql(ChangeListType(dataItems), sql, _connection, _transaction);
        }

        /// <summary>
        /// Keeps only the 2025 W-2C records, in their order; anything else is dropped without error.
        /// </summary>
        private List<W_2C> ChangeListType(List<object> objects)
        {
            return objects.OfType<W_2C>().ToList();
        }

        /// <summary>
        /// The objects that are 2025 W-2C records (they implement IW_2C of 2025), uncast.
        /// </summary>
        public List<object> ExtractOperableItems(List<object> objects)
        {
            var recordType = typeof(IW_2C);
            return objects.Where(q => recordType.IsAssignableFrom(q.GetType())).ToList();
        }

        private void CheckConnection()
        {
            if (_connection == null)
                throw new Exception("SetConnection must be called before other methods");
        }

        /// <summary>
        /// Indexes the records of the current call by Id, so result rows find their record. Ids
        /// must be unique.
        /// </summary>
        private void FillDictionary(List<W_2C> dataItems)
        {
            _IdDataObjectDict = dataItems.ToDictionary(x => x.Id, x => x);
        }

        private DatabaseOperationResult ExecuteData(List<W_2C> dataItems, string sql)
        {
            if (_connection.State == ConnectionState.Closed)
                _connection.Open();

            DatabaseOperationResult result;
            using (var cmd = CreateCommand(dataItems, sql, _connection, _transaction))
            {
                try
                {
                    using (var adapter = new SqlDataAdapter(cmd))
                    {
                        var ds = new DataSet();
                        adapter.Fill(ds);

                        foreach (DataRow row in ds.Tables[0].Rows)
                        {
                            var id = (long)row["Id"];
                            if (!_IdDataObjectDict.TryGetValue(id, out var dataObject))
                                throw new Exception("Value not found when mapping results");
                            FillObjectFromDataRow(row, dataObject);
                        }
                    }
                    result = new DatabaseOperationResult(true, null, "");
                }
                catch (Exception ex)
                {
                    result = new DatabaseOperationResult(false, ex, sql);
                }
            }

            return result;
        }

        private DatabaseOperationResult ExecuteSql(List<W_2C> dataItems, string sql, SqlConnection connection, SqlTransaction transaction)
        {
            if (connection.State == ConnectionState.Closed)
                connection.Open();

            DatabaseOperationResult result;
            using (var cmd = CreateCommand(dataItems, sql, connection, transaction))
            {
                try
                {
                    cmd.ExecuteNonQuery();
                    result = new DatabaseOperationResult(true, null, "");
                }
                catch (Exception ex)
                {
                    result = new DatabaseOperationResult(false, ex, sql);
                }
            }

            return result;
        }

        /// <summary>
        /// A command on the connection, in the transaction if there is one, with the records as the
        /// structured @rows parameter.
        /// </summary>
        private SqlCommand CreateCommand(List<W_2C> dataItems, string sql, SqlConnection connection, SqlTransaction transaction)
        {
            var cmd = new SqlCommand();
            if (transaction != null)
                cmd.Transaction = transaction;
            cmd.Connection = connection;
            cmd.CommandType = CommandType.Text;
            cmd.CommandText = sql;
            cmd.Parameters.Add(new SqlParameter("@rows", SqlDbType.Structured)
            {
                Value = GetDataIntoTableValue(dataItems),
                TypeName = "Forms2025.W-2C_tbl"
            });
            return cmd;
        }

        /// <summary>
        /// The W_2C property a column holds, or null for Id, the *_enc columns and unknown names.
        /// </summary>
        private static PropertyInfo ColumnProperty(string column)
        {
            if (column == "Id" || column.EndsWith("__enc"))
                return null;
            var property = typeof(W_2C).GetProperty(column, BindingFlags.Public | BindingFlags.Instance);
            return property != null && property.CanRead && property.CanWrite ? property : null;
        }

        /// <summary>
        /// Copies one result row into its record. An encrypted column is decrypted only when the
        /// plain column is blank, so rows saved before encryption was turned on still load.
        /// </summary>
        private void FillObjectFromDataRow(DataRow row, W_2C dataObject)
        {
            dataObject.Id = (long)row["Id"];
            foreach (var column in GetTableParameterColumnNames("Forms2025", "W-2C_tbl"))
            {
                var property = ColumnProperty(column);
                if (property == null)
                    continue;

                var value = row[column] == DBNull.Value ? null : row[column];
                if (EncryptedColumns.Contains(column) && _decrypt != null && string.IsNullOrWhiteSpace(value as string))
                    value = _decrypt(row.Field<string>(column + "_enc"));

                var type = Nullable.GetUnderlyingType(property.PropertyType) ?? property.PropertyType;
                property.SetValue(dataObject, value == null ? null : Convert.ChangeType(value, type, CultureInfo.InvariantCulture));
            }
        }

        /// <summary>
        /// One row per record with every column of the table type; a property's null stays DBNull.
        /// </summary>
        private DataTable GetDataIntoTableValue(List<W_2C> dataItems)
        {
            var dataTable = new DataTable();
            var colNames = GetTableParameterColumnNames("Forms2025", "W-2C_tbl");
            foreach (var col in colNames)
                dataTable.Columns.Add(col);

            foreach (var data in dataItems)
            {
                var row = dataTable.NewRow();
                row["Id"] = data.Id;
                foreach (var column in colNames)
                {
                    var property = ColumnProperty(column);
                    if (property == null)
                        continue;

                    var value = property.GetValue(data);
                    if (EncryptedColumns.Contains(column))
                    {
                        // With an encrypt function only the ciphertext is kept; without one only
                        // the plain value.
                        row[column] = _encrypt != null ? string.Empty : value;
                        row[column + "_enc"] = _encrypt != null ? _encrypt((string)value) : string.Empty;
                    }
                    else if (value != null)
                    {
                        row[column] = Convert.ToString(value, CultureInfo.InvariantCulture);
                    }
                }
                dataTable.Rows.Add(row);
            }

            return dataTable;
        }

        /// <summary>
        /// The columns of the table type that hold a property, with their encrypted twins.
        /// </summary>
        private List<string> StoredColumns()
        {
            var colNames = GetTableParameterColumnNames("Forms2025", "W-2C_tbl");
            return colNames.Where(c => ColumnProperty(c) != null || (c.EndsWith("__enc") && colNames.Contains(c.Substring(0, c.Length - 4)))).ToList();
        }

        private string GetInsertSql()
        {
            var columns = new[] { "Id" }.Concat(StoredColumns()).Select(c => $"[{c}]").ToList();
            return "INSERT INTO [Forms2025].[W-2C] (" + string.Join(", ", columns) + ") SELECT " + string.Join(", ", columns) + " FROM @rows";
        }

        private string GetUpdateSql()
        {
            return "UPDATE a SET " + string.Join(", ", StoredColumns().Select(c => $"a.[{c}] = b.[{c}]")) +
                " FROM [Forms2025].[W-2C] a INNER JOIN @rows b ON a.[Id] = b.Id";
        }

        private string GetSelectSql()
        {
            return "SELECT " + string.Join(", ", new[] { "Id" }.Concat(StoredColumns()).Select(c => $"a.[{c}]")) +
                " FROM [Forms2025].[W-2C] a INNER JOIN @rows b ON a.[Id] = b.Id";
        }

        private string GetDeleteSql()
        {
            return "DELETE a FROM [Forms2025].[W-2C] a INNER JOIN @rows b ON a.[Id] = b.Id";
        }

        /// <summary>
        /// The column names of the table type in column order. The first non-empty answer is kept
        /// for every later call.
        /// </summary>
        public List<string> GetTableParameterColumnNames(string schemaName, string tableTypeName)
        {
            if (_tableColumnNames.Count > 0)
                return _tableColumnNames;

            if (_connection.State == ConnectionState.Closed)
                _connection.Open();

            var colNames = new List<string>();
            var sql = @"SELECT c.name AS ColumnName
                FROM sys.table_types tt
                	INNER JOIN sys.columns c ON c.object_id = tt.type_table_object_id
                	INNER JOIN sys.schemas s ON tt.schema_id=s.schema_id
                WHERE tt.name=@tableTypeName
                	AND s.name=@schemaName
                	ORDER BY tt.name, c.column_id";

            using (var cmd = new SqlCommand())
            {
                if (_transaction != null)
                    cmd.Transaction = _transaction;
                cmd.Connection = _connection;
                cmd.CommandType = CommandType.Text;
                cmd.CommandText = sql;
                cmd.Parameters.AddWithValue("tableTypeName", tableTypeName);
                cmd.Parameters.AddWithValue("schemaName", schemaName);

                using (var adapter = new SqlDataAdapter(cmd))
                {
                    var ds = new DataSet();
                    adapter.Fill(ds);
                    foreach (DataRow row in ds.Tables[0].Rows)
                        colNames.Add(row["ColumnName"].ToString());
                }
            }
            _tableColumnNames = colNames;
            return colNames;
        }
    }
}
