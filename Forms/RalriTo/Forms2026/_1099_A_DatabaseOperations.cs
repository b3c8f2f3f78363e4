/*
 * Reads and writes 1099-A records in the SQL Server table [Forms2026].[1099-A] by sending the
 * caller's I_1099_A objects as one table-valued parameter, @rows, of type Forms2026.1099-A_tbl,
 * and joining on Id. The column list of that table type is queried once and cached in a static
 * list. Every SQL builder and the row mapping include only the known columns that the table type
 * actually has. SetConnection must be called before Select, Insert, Update or Delete. Select
 * copies the stored values back into the same objects passed in, and the other three report only
 * success or failure.
 */
using FireFormInterfaces;
using FireFormInterfaces.Forms2026;
using System.Collections.Generic;
using System.Linq;
using System.Data.SqlClient;
using System.Data;
using System;
using System.Collections.Concurrent;

namespace RalriTo.Forms2026
{
    /// <summary>
    /// An instance holds the connection and transaction from SetConnection plus an Id-to-object map
    /// that Select, Update and Delete rebuild on every call, so that map only reflects the most
    /// recent call on this instance.
    /// </summary>
    [FormType("1099-A")]
    [FormYear(2026)]

    [DataOperations()]
    public class _1099_A_DatabaseOperations : IDatabaseOperations
    {
        /// <summary>
        /// Both are taken from the caller's IDatabaseConnection. This class opens the connection
        /// when it finds it closed, but it never closes it, disposes it, commits or rolls back, so
        /// the caller decides the outcome of the transaction.
        /// </summary>
        SqlConnection _connection = null;
        SqlTransaction _transaction = null;
        Func<string, string> _encrypt = null;
        Func<string, string> _decrypt = null;

        /// <summary>
        /// Maps each Id to the caller's own object. ExecuteData writes query results into these
        /// same instances, which is how Select hands data back without returning a new list.
        /// </summary>
        Dictionary<long, I_1099_A> _IdDataObjectDict = new Dictionary<long, I_1099_A>();
        Dictionary<Guid, I_1099_A> _ObjectIdDataObjectDict = new Dictionary<Guid, I_1099_A>();

        public void SetEncryptionMethods(Func<string, string> encrypt, Func<string, string> decrypt)
        {
            _encrypt = encrypt;
            _decrypt = decrypt;
        }


        
        /// <summary>
        /// The transaction may be null, in which case commands run without one. CheckConnection
        /// only tests the connection, so a null transaction is accepted.
        /// </summary>
        public void SetConnection(IDatabaseConnection connection)
        {
            _connection = connection.Connection;
            _transaction = connection.Transaction;
        }

        public DatabaseOperationResult Select(List<object> dataItems)
        {
            CheckConnection();

            var sql = GetSelectSql();
            // ToDictionary throws ArgumentException on a duplicate Id, and this happens before the
            // try in ExecuteData, so the exception leaves Select instead of becoming a failed
            // result. The two ChangeListType calls build separate lists that hold the same object
            // references, so the map and the list refer to the same objects.
            FillDictionary(ChangeListType(dataItems));

            return (ExecuteData(ChangeListType(dataItems), sql));

        }

        
        /// <summary>
        /// Insert writes Id explicitly along with the other columns, so each object must already
        /// carry the Id it should be stored under.
        /// </summary>
        public DatabaseOperationResult Insert(List<object> dataItems)
        {
            CheckConnection();

            var sql = GetInsertSql();

            // With 999 items the whole list goes out as one statement. With 1000 or more, it is
            // split with ChunkBy(500) and each chunk is sent as its own statement.
            if (dataItems.Count < 1000)
            {
                return ExecuteSql(ChangeListType(dataItems), sql, _connection, _transaction);
            }

            // The loop below runs one chunk at a time, so the bag only collects results. Results
            // taken from it come out in no fixed order.
            ConcurrentBag<DatabaseOperationResult> resultsList = new ConcurrentBag<DatabaseOperationResult>();

            var chunkedLists = dataItems.ChunkBy(500);

            foreach (var itemList in chunkedLists)
            {
                // Every chunk uses the same connection and transaction. A failed chunk does not
                // stop the loop, so later chunks are still sent, and undoing the earlier ones
                // depends on the caller rolling back the transaction.
                var result = ExecuteSql(ChangeListType(itemList), sql, _connection, _transaction);
                resultsList.Add(result);
            }


            // Returns the first failure found while enumerating the bag. When several chunks fail,
            // which failure is returned depends on the bag's order.
            foreach (var result in resultsList)
            {
                if (!result.Success)
                {
                    return (result);
                }
            }

            // This point is reached only when every chunk succeeded. Each success is built as
            // (true, null, ""), so whichever result TryTake returns carries the same content.
            resultsList.TryTake(out DatabaseOperationResult finalResult);

            return (finalResult);

        }


        /// <summary>
        /// Updates every table-type column except Id on rows whose Id matches. An object whose Id
        /// has no row changes nothing and still counts as success, because ExecuteSql ignores the
        /// affected-row count. Duplicate Ids throw from FillDictionary before any SQL runs.
        /// </summary>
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
        /// Keeps only items whose runtime type implements I_1099_A and casts them. Other items are
        /// dropped without notice, and a null element throws NullReferenceException at GetType.
        /// </summary>
        private List<I_1099_A> ChangeListType(List<object> objects)
        {
            var type = typeof(I_1099_A);

            return objects.Where(q => type.IsAssignableFrom(q.GetType())).Select(q => (I_1099_A)q).ToList();
        }
        
        /// <summary>
        /// Applies the same filter as ChangeListType but keeps the items typed as object, so the
        /// result can be passed straight back to Select, Insert, Update or Delete.
        /// </summary>
        public List<object> ExtractOperableItems(List<object> objects)
        {
            var type = typeof(I_1099_A);
            return objects.Where(q => type.IsAssignableFrom(q.GetType())).ToList();
        }

        /// <summary>
        /// Guards every public operation. Without it, the first use of _connection would fail with
        /// a NullReferenceException instead of this message.
        /// </summary>
        void CheckConnection()
        {
            if (_connection == null)
                throw new Exception("SetConnection must be called before other methods");
        }

        void ClearDictionaries()
        {
            _IdDataObjectDict.Clear();

        }

        /// <summary>
        /// Replaces the map outright with a new dictionary built from this call's items. An Id that
        /// appears twice throws ArgumentException here, before any command is built.
        /// </summary>
        void FillDictionary(List<I_1099_A> dataItems)
        {
            ClearDictionaries();

            _IdDataObjectDict = dataItems.ToDictionary(q => q.Id, x => x);

        }

        /// <summary>
        /// Runs a query whose result rows must include an Id column. Each returned row is matched
        /// back to a caller object through _IdDataObjectDict, so FillDictionary must run first with
        /// the same items.
        /// </summary>
        DatabaseOperationResult ExecuteData(List<I_1099_A> dataItems, string sql)
        {
            // Only the Closed state triggers Open. After the call the connection stays open for
            // the caller or for the next operation.
            if (_connection.State == ConnectionState.Closed)
                _connection.Open();

            using (var command = new SqlCommand())
            {
                if (_transaction != null) command.Transaction = _transaction;
                command.Connection = _connection;
                command.CommandType = CommandType.Text;
                command.CommandText = sql;

                var table = GetDataIntoTableValue(dataItems);

                // The name @rows must match the name used in the generated SQL. TypeName must name
                // the same table type whose columns GetTableParameterColumnNames read, or the
                // server will reject the DataTable's shape.
                var parameter = new SqlParameter("@rows", SqlDbType.Structured);
                parameter.Value = table;
                parameter.TypeName = "Forms2026.1099-A_tbl";

                command.Parameters.Add(parameter);
                try
                {
                    using (var sqlAdapter = new SqlDataAdapter(command))
                    {
                        DataSet dataSet = new DataSet();

                        // The select statement returns one result set, so Tables[0] holds all
                        // matched rows.
                        sqlAdapter.Fill(dataSet);

                        var resultTable = dataSet.Tables[0];

                        foreach (DataRow row in resultTable.Rows)
                        {
                            var matchedDataObject = FindDataObjectUsingDataRow(row);

                            // This exception is caught below and turned into a failed result.
                            // Objects already filled from earlier rows keep their new values.
                            if (matchedDataObject == null) throw new Exception("Value not found when mapping results");

                            FillObjectFromDataRow(row, matchedDataObject);
                        }
                    }

                    return (new DatabaseOperationResult(true, null, ""));
                }
                catch (Exception ex)
                {
                    // A failure result carries the exception and the SQL text that was run. A
                    // success carries no exception and an empty string.
                    return (new DatabaseOperationResult(false, ex, sql));
                }
            }

        }

        /// <summary>
        /// The cast to long requires the Id column to come back as a non-null bigint. Any other
        /// type throws InvalidCastException, which ExecuteData turns into a failed result.
        /// </summary>
        I_1099_A FindDataObjectUsingDataRow(DataRow row)
        {
            var id = (long)row["Id"];

            if (_IdDataObjectDict.ContainsKey(id))
            {
                return (_IdDataObjectDict[id]);
            }

            return (null);
        }

        /// <summary>
        /// Copies each column that the table type has from the row into the object. Field&lt;T?&gt;
        /// turns DBNull into null, so a NULL in the database clears the property. A column whose
        /// SQL type does not match the property type throws InvalidCastException, which ExecuteData
        /// catches.
        /// </summary>
        void FillObjectFromDataRow(DataRow row, I_1099_A dataObject)
        {
            // This runs once per result row. After the first lookup it only reads the static
            // cache, so no extra query is sent per row.
            var tableColumns = GetTableParameterColumnNames("Forms2026", "1099-A_tbl");
            var tableColumnsSet = new HashSet<string>();

            foreach (var item in tableColumns)
            {
                tableColumnsSet.Add(item);
            }


            // Id was already the lookup key, so this writes back the same value.
            dataObject.Id = (long)row["Id"];

            if (tableColumnsSet.Contains("VOID_")) dataObject.VOID_ = row.Field<bool?>("VOID_");
            if (tableColumnsSet.Contains("CORRECTED_")) dataObject.CORRECTED_ = row.Field<bool?>("CORRECTED_");
            if (tableColumnsSet.Contains("Date_closing_")) dataObject.Date_closing_ = row.Field<DateTime?>("Date_closing_");
            if (tableColumnsSet.Contains("Account_number_")) dataObject.Account_number_ = row.Field<string?>("Account_number_");
            if (tableColumnsSet.Contains("Gross_proceeds_")) dataObject.Gross_proceeds_ = row.Field<decimal?>("Gross_proceeds_");
            if (tableColumnsSet.Contains("Description_property_")) dataObject.Description_property_ = row.Field<string?>("Description_property_");
            if (tableColumnsSet.Contains("borrower_liable_")) dataObject.borrower_liable_ = row.Field<bool?>("borrower_liable_");
            if (tableColumnsSet.Contains("Balance_principal_")) dataObject.Balance_principal_ = row.Field<decimal?>("Balance_principal_");
            if (tableColumnsSet.Contains("LENDERS_Name1_")) dataObject.LENDERS_Name1_ = row.Field<string?>("LENDERS_Name1_");
            if (tableColumnsSet.Contains("LENDERS_Name2_")) dataObject.LENDERS_Name2_ = row.Field<string?>("LENDERS_Name2_");
            if (tableColumnsSet.Contains("LENDERS_address1_")) dataObject.LENDERS_address1_ = row.Field<string?>("LENDERS_address1_");
            if (tableColumnsSet.Contains("LENDERS_address2_")) dataObject.LENDERS_address2_ = row.Field<string?>("LENDERS_address2_");
            if (tableColumnsSet.Contains("LENDERS_city_")) dataObject.LENDERS_city_ = row.Field<string?>("LENDERS_city_");
            if (tableColumnsSet.Contains("LENDERS_state_")) dataObject.LENDERS_state_ = row.Field<string?>("LENDERS_state_");
            if (tableColumnsSet.Contains("LENDERS_country_")) dataObject.LENDERS_country_ = row.Field<string?>("LENDERS_country_");
            if (tableColumnsSet.Contains("LENDERS_postal_code_")) dataObject.LENDERS_postal_code_ = row.Field<string?>("LENDERS_postal_code_");
            if (tableColumnsSet.Contains("LENDERS_telephone_number_")) dataObject.LENDERS_telephone_number_ = row.Field<string?>("LENDERS_telephone_number_");
            if (tableColumnsSet.Contains("LENDERS_TIN_")) dataObject.LENDERS_TIN_ = row.Field<string?>("LENDERS_TIN_");
            if (tableColumnsSet.Contains("BORROWERS_TIN_")) dataObject.BORROWERS_TIN_ = row.Field<string?>("BORROWERS_TIN_");
            if (tableColumnsSet.Contains("BORROWERS_Name1_")) dataObject.BORROWERS_Name1_ = row.Field<string?>("BORROWERS_Name1_");
            if (tableColumnsSet.Contains("BORROWERS_Name2_")) dataObject.BORROWERS_Name2_ = row.Field<string?>("BORROWERS_Name2_");
            if (tableColumnsSet.Contains("BORROWERS_Address_")) dataObject.BORROWERS_Address_ = row.Field<string?>("BORROWERS_Address_");
            if (tableColumnsSet.Contains("BORROWERS_city_")) dataObject.BORROWERS_city_ = row.Field<string?>("BORROWERS_city_");
            if (tableColumnsSet.Contains("BORROWERS_state_")) dataObject.BORROWERS_state_ = row.Field<string?>("BORROWERS_state_");
            if (tableColumnsSet.Contains("BORROWERS_country_")) dataObject.BORROWERS_country_ = row.Field<string?>("BORROWERS_country_");
            if (tableColumnsSet.Contains("BORROWERS_ZIP_")) dataObject.BORROWERS_ZIP_ = row.Field<string?>("BORROWERS_ZIP_");
            if (tableColumnsSet.Contains("LENDERS_email_")) dataObject.LENDERS_email_ = row.Field<string?>("LENDERS_email_");
            if (tableColumnsSet.Contains("BORROWERS_email_")) dataObject.BORROWERS_email_ = row.Field<string?>("BORROWERS_email_");
            if (tableColumnsSet.Contains("BORROWERS_phone_")) dataObject.BORROWERS_phone_ = row.Field<string?>("BORROWERS_phone_");


        }

        DatabaseOperationResult ExecuteSql(List<I_1099_A> dataItems, string sql,SqlConnection connection,SqlTransaction transaction)
        {
            if (connection.State == ConnectionState.Closed)
                connection.Open();

            using (var command = new SqlCommand())
            {
                if (transaction != null) command.Transaction = transaction;
                command.Connection = connection;
                command.CommandType = CommandType.Text;
                command.CommandText = sql;

                var table = GetDataIntoTableValue(dataItems);

                var parameter = new SqlParameter("@rows", SqlDbType.Structured);
                parameter.Value = table;
                parameter.TypeName = "Forms2026.1099-A_tbl";

                command.Parameters.Add(parameter);
                try
                {
                    // The affected-row count is discarded, so zero matched rows still counts as
                    // success.
                    command.ExecuteNonQuery();
                    return (new DatabaseOperationResult(true, null,""));
                }
                catch (Exception e)
                {
                    return (new DatabaseOperationResult(false, e,sql));
                }

            }

        }

        private DataTable GetDataIntoTableValue(List<I_1099_A> dataItems)
        {
            DataTable table = new DataTable();

            var tableColumns = GetTableParameterColumnNames("Forms2026", "1099-A_tbl");
            var tableColumnsSet = new HashSet<string>();

            foreach (var item in tableColumns)
            {
                // Columns are added in the table type's own order; dates and amounts are typed,
                // the rest are strings. Any column not set below stays DBNull. The first column
                // listed must be "Id", because Id is always written.
                table.Columns.Add(item, TableValueColumns.ColumnType(typeof(I_1099_A), item));
                tableColumnsSet.Add(item);
            }

            foreach (var item in dataItems)
            {

                DataRow row = table.NewRow();
                // Setting "Id" throws ArgumentException if the table type has no such column. This
                // happens before the try in ExecuteSql and ExecuteData, so the exception reaches
                // the caller.
                row["Id"] = item.Id;

                // Nullable value types are written as DBNull explicitly when empty. Strings are
                // assigned directly, so a null reference leaves the column at its default DBNull.
                if (tableColumnsSet.Contains("VOID_"))
                {
                    if (item.VOID_.HasValue) row["VOID_"] = item.VOID_;
                    else row["VOID_"] = DBNull.Value;
                }
                if (tableColumnsSet.Contains("CORRECTED_"))
                {
                    if (item.CORRECTED_.HasValue) row["CORRECTED_"] = item.CORRECTED_;
                    else row["CORRECTED_"] = DBNull.Value;
                }
                // Casting the nullable DateTime to object gives null when it has no value, so ??
                // substitutes DBNull. A value such as a set closing date is boxed as a DateTime
                // instead.
                if (tableColumnsSet.Contains("Date_closing_")) row["Date_closing_"] = (object)item.Date_closing_ ?? DBNull.Value;
                if (tableColumnsSet.Contains("Account_number_")) row["Account_number_"] = item.Account_number_;
                if (tableColumnsSet.Contains("Gross_proceeds_"))
                {
                    if (item.Gross_proceeds_.HasValue) row["Gross_proceeds_"] = item.Gross_proceeds_;
                    else row["Gross_proceeds_"] = DBNull.Value;
                }
                if (tableColumnsSet.Contains("Description_property_")) row["Description_property_"] = item.Description_property_;
                if (tableColumnsSet.Contains("borrower_liable_"))
                {
                    if (item.borrower_liable_.HasValue) row["borrower_liable_"] = item.borrower_liable_;
                    else row["borrower_liable_"] = DBNull.Value;
                }
                if (tableColumnsSet.Contains("Balance_principal_"))
                {
                    if (item.Balance_principal_.HasValue) row["Balance_principal_"] = item.Balance_principal_;
                    else row["Balance_principal_"] = DBNull.Value;
                }
                if (tableColumnsSet.Contains("LENDERS_Name1_")) row["LENDERS_Name1_"] = item.LENDERS_Name1_;
                if (tableColumnsSet.Contains("LENDERS_Name2_")) row["LENDERS_Name2_"] = item.LENDERS_Name2_;
                if (tableColumnsSet.Contains("LENDERS_address1_")) row["LENDERS_address1_"] = item.LENDERS_address1_;
                if (tableColumnsSet.Contains("LENDERS_address2_")) row["LENDERS_address2_"] = item.LENDERS_address2_;
                if (tableColumnsSet.Contains("LENDERS_city_")) row["LENDERS_city_"] = item.LENDERS_city_;
                if (tableColumnsSet.Contains("LENDERS_state_")) row["LENDERS_state_"] = item.LENDERS_state_;
                if (tableColumnsSet.Contains("LENDERS_country_")) row["LENDERS_country_"] = item.LENDERS_country_;
                if (tableColumnsSet.Contains("LENDERS_postal_code_")) row["LENDERS_postal_code_"] = item.LENDERS_postal_code_;
                if (tableColumnsSet.Contains("LENDERS_telephone_number_")) row["LENDERS_telephone_number_"] = item.LENDERS_telephone_number_;
                if (tableColumnsSet.Contains("LENDERS_TIN_")) row["LENDERS_TIN_"] = item.LENDERS_TIN_;
                if (tableColumnsSet.Contains("BORROWERS_TIN_")) row["BORROWERS_TIN_"] = item.BORROWERS_TIN_;
                if (tableColumnsSet.Contains("BORROWERS_Name1_")) row["BORROWERS_Name1_"] = item.BORROWERS_Name1_;
                if (tableColumnsSet.Contains("BORROWERS_Name2_")) row["BORROWERS_Name2_"] = item.BORROWERS_Name2_;
                if (tableColumnsSet.Contains("BORROWERS_Address_")) row["BORROWERS_Address_"] = item.BORROWERS_Address_;
                if (tableColumnsSet.Contains("BORROWERS_city_")) row["BORROWERS_city_"] = item.BORROWERS_city_;
                if (tableColumnsSet.Contains("BORROWERS_state_")) row["BORROWERS_state_"] = item.BORROWERS_state_;
                if (tableColumnsSet.Contains("BORROWERS_country_")) row["BORROWERS_country_"] = item.BORROWERS_country_;
                if (tableColumnsSet.Contains("BORROWERS_ZIP_")) row["BORROWERS_ZIP_"] = item.BORROWERS_ZIP_;
                if (tableColumnsSet.Contains("LENDERS_email_")) row["LENDERS_email_"] = item.LENDERS_email_;
                if (tableColumnsSet.Contains("BORROWERS_email_")) row["BORROWERS_email_"] = item.BORROWERS_email_;
                if (tableColumnsSet.Contains("BORROWERS_phone_")) row["BORROWERS_phone_"] = item.BORROWERS_phone_;


                // With an empty input list the table has columns but no rows, and the statement
                // then matches or inserts nothing.
                table.Rows.Add(row);

            }

            return (table);
        }


        delegate void SetSqlParameters(SqlParameterCollection parameters, I_1099_A data);


        string GetInsertSql()
        {
            var tableColumns = GetTableParameterColumnNames("Forms2026", "1099-A_tbl");
            var tableColumnsSet = new HashSet<string>();

            foreach (var item in tableColumns)
            {
                tableColumnsSet.Add(item);
            }

            string insertSql = "INSERT INTO [Forms2026].[1099-A] (";
            string selectSql = ") SELECT ";


            // Id is always added, so both strings already end with ", " before the trim below and
            // the trim can never cut into the fixed text.
            insertSql = insertSql + "[Id], ";
            selectSql = selectSql + "[Id], ";

            if (tableColumnsSet.Contains("VOID_"))
            {
                insertSql = insertSql + "[VOID_], ";
                selectSql = selectSql + "[VOID_], ";
            }
            if (tableColumnsSet.Contains("CORRECTED_"))
            {
                insertSql = insertSql + "[CORRECTED_], ";
                selectSql = selectSql + "[CORRECTED_], ";
            }
            if (tableColumnsSet.Contains("Date_closing_"))
            {
                insertSql = insertSql + "[Date_closing_], ";
                selectSql = selectSql + "[Date_closing_], ";
            }
            if (tableColumnsSet.Contains("Account_number_"))
            {
                insertSql = insertSql + "[Account_number_], ";
                selectSql = selectSql + "[Account_number_], ";
            }
            if (tableColumnsSet.Contains("Gross_proceeds_"))
            {
                insertSql = insertSql + "[Gross_proceeds_], ";
                selectSql = selectSql + "[Gross_proceeds_], ";
            }
            if (tableColumnsSet.Contains("Description_property_"))
            {
                insertSql = insertSql + "[Description_property_], ";
                selectSql = selectSql + "[Description_property_], ";
            }
            if (tableColumnsSet.Contains("borrower_liable_"))
            {
                insertSql = insertSql + "[borrower_liable_], ";
                selectSql = selectSql + "[borrower_liable_], ";
            }
            if (tableColumnsSet.Contains("Balance_principal_"))
            {
                insertSql = insertSql + "[Balance_principal_], ";
                selectSql = selectSql + "[Balance_principal_], ";
            }
            if (tableColumnsSet.Contains("LENDERS_Name1_"))
            {
                insertSql = insertSql + "[LENDERS_Name1_], ";
                selectSql = selectSql + "[LENDERS_Name1_], ";
            }
            if (tableColumnsSet.Contains("LENDERS_Name2_"))
            {
                insertSql = insertSql + "[LENDERS_Name2_], ";
                selectSql = selectSql + "[LENDERS_Name2_], ";
            }
            if (tableColumnsSet.Contains("LENDERS_address1_"))
            {
                insertSql = insertSql + "[LENDERS_address1_], ";
                selectSql = selectSql + "[LENDERS_address1_], ";
            }
            if (tableColumnsSet.Contains("LENDERS_address2_"))
            {
                insertSql = insertSql + "[LENDERS_address2_], ";
                selectSql = selectSql + "[LENDERS_address2_], ";
            }
            if (tableColumnsSet.Contains("LENDERS_city_"))
            {
                insertSql = insertSql + "[LENDERS_city_], ";
                selectSql = selectSql + "[LENDERS_city_], ";
            }
            if (tableColumnsSet.Contains("LENDERS_state_"))
            {
                insertSql = insertSql + "[LENDERS_state_], ";
                selectSql = selectSql + "[LENDERS_state_], ";
            }
            if (tableColumnsSet.Contains("LENDERS_country_"))
            {
                insertSql = insertSql + "[LENDERS_country_], ";
                selectSql = selectSql + "[LENDERS_country_], ";
            }
            if (tableColumnsSet.Contains("LENDERS_postal_code_"))
            {
                insertSql = insertSql + "[LENDERS_postal_code_], ";
                selectSql = selectSql + "[LENDERS_postal_code_], ";
            }
            if (tableColumnsSet.Contains("LENDERS_telephone_number_"))
            {
                insertSql = insertSql + "[LENDERS_telephone_number_], ";
                selectSql = selectSql + "[LENDERS_telephone_number_], ";
            }
            if (tableColumnsSet.Contains("LENDERS_TIN_"))
            {
                insertSql = insertSql + "[LENDERS_TIN_], ";
                selectSql = selectSql + "[LENDERS_TIN_], ";
            }
            if (tableColumnsSet.Contains("BORROWERS_TIN_"))
            {
                insertSql = insertSql + "[BORROWERS_TIN_], ";
                selectSql = selectSql + "[BORROWERS_TIN_], ";
            }
            if (tableColumnsSet.Contains("BORROWERS_Name1_"))
            {
                insertSql = insertSql + "[BORROWERS_Name1_], ";
                selectSql = selectSql + "[BORROWERS_Name1_], ";
            }
            if (tableColumnsSet.Contains("BORROWERS_Name2_"))
            {
                insertSql = insertSql + "[BORROWERS_Name2_], ";
                selectSql = selectSql + "[BORROWERS_Name2_], ";
            }
            if (tableColumnsSet.Contains("BORROWERS_Address_"))
            {
                insertSql = insertSql + "[BORROWERS_Address_], ";
                selectSql = selectSql + "[BORROWERS_Address_], ";
            }
            if (tableColumnsSet.Contains("BORROWERS_city_"))
            {
                insertSql = insertSql + "[BORROWERS_city_], ";
                selectSql = selectSql + "[BORROWERS_city_], ";
            }
            if (tableColumnsSet.Contains("BORROWERS_state_"))
            {
                insertSql = insertSql + "[BORROWERS_state_], ";
                selectSql = selectSql + "[BORROWERS_state_], ";
            }
            if (tableColumnsSet.Contains("BORROWERS_country_"))
            {
                insertSql = insertSql + "[BORROWERS_country_], ";
                selectSql = selectSql + "[BORROWERS_country_], ";
            }
            if (tableColumnsSet.Contains("BORROWERS_ZIP_"))
            {
                insertSql = insertSql + "[BORROWERS_ZIP_], ";
                selectSql = selectSql + "[BORROWERS_ZIP_], ";
            }
            if (tableColumnsSet.Contains("LENDERS_email_"))
            {
                insertSql = insertSql + "[LENDERS_email_], ";
                selectSql = selectSql + "[LENDERS_email_], ";
            }
            if (tableColumnsSet.Contains("BORROWERS_email_"))
            {
                insertSql = insertSql + "[BORROWERS_email_], ";
                selectSql = selectSql + "[BORROWERS_email_], ";
            }
            if (tableColumnsSet.Contains("BORROWERS_phone_"))
            {
                insertSql = insertSql + "[BORROWERS_phone_], ";
                selectSql = selectSql + "[BORROWERS_phone_], ";
            }

            // Removes the trailing ", ". For example, "...([Id], [VOID_], " becomes "...([Id],
            // [VOID_]".
            insertSql = insertSql.Substring(0, insertSql.Length - 2);
            selectSql = selectSql.Substring(0, selectSql.Length - 2);

            // selectSql begins with ") SELECT ", which closes the column list opened in insertSql.
            return insertSql + selectSql + " FROM @rows";

        }

        /// <summary>
        /// Builds the SET list from every known column the table type has, always leaving out Id
        /// because Id is the join key. The table type must have at least one listed column other
        /// than Id, since an empty list makes the Substring below throw
        /// ArgumentOutOfRangeException.
        /// </summary>
        string GetUpdateSql()
        {
            var tableColumns = GetTableParameterColumnNames("Forms2026", "1099-A_tbl");
            var tableColumnsSet = new HashSet<string>();

            foreach (var item in tableColumns)
            {
                tableColumnsSet.Add(item);
            }

            //Hardcode Values
            string sqlStart = "UPDATE a SET ";
            string sqlMiddle = " FROM [Forms2026].[1099-A] a INNER JOIN @rows b ";
            string sqlEnd = "ON a.[Id] = b.Id";

            // Changeable middle Values
            string middleValues = "";

            if (tableColumnsSet.Contains("VOID_")) middleValues = middleValues + "a.[VOID_] = b.[VOID_], ";
            if (tableColumnsSet.Contains("CORRECTED_")) middleValues = middleValues + "a.[CORRECTED_] = b.[CORRECTED_], ";
            if (tableColumnsSet.Contains("Date_closing_")) middleValues = middleValues + "a.[Date_closing_] = b.[Date_closing_], ";
            if (tableColumnsSet.Contains("Account_number_")) middleValues = middleValues + "a.[Account_number_] = b.[Account_number_], ";
            if (tableColumnsSet.Contains("Gross_proceeds_")) middleValues = middleValues + "a.[Gross_proceeds_] = b.[Gross_proceeds_], ";
            if (tableColumnsSet.Contains("Description_property_")) middleValues = middleValues + "a.[Description_property_] = b.[Description_property_], ";
            if (tableColumnsSet.Contains("borrower_liable_")) middleValues = middleValues + "a.[borrower_liable_] = b.[borrower_liable_], ";
            if (tableColumnsSet.Contains("Balance_principal_")) middleValues = middleValues + "a.[Balance_principal_] = b.[Balance_principal_], ";
            if (tableColumnsSet.Contains("LENDERS_Name1_")) middleValues = middleValues + "a.[LENDERS_Name1_] = b.[LENDERS_Name1_], ";
            if (tableColumnsSet.Contains("LENDERS_Name2_")) middleValues = middleValues + "a.[LENDERS_Name2_] = b.[LENDERS_Name2_], ";
            if (tableColumnsSet.Contains("LENDERS_address1_")) middleValues = middleValues + "a.[LENDERS_address1_] = b.[LENDERS_address1_], ";
            if (tableColumnsSet.Contains("LENDERS_address2_")) middleValues = middleValues + "a.[LENDERS_address2_] = b.[LENDERS_address2_], ";
            if (tableColumnsSet.Contains("LENDERS_city_")) middleValues = middleValues + "a.[LENDERS_city_] = b.[LENDERS_city_], ";
            if (tableColumnsSet.Contains("LENDERS_state_")) middleValues = middleValues + "a.[LENDERS_state_] = b.[LENDERS_state_], ";
            if (tableColumnsSet.Contains("LENDERS_country_")) middleValues = middleValues + "a.[LENDERS_country_] = b.[LENDERS_country_], ";
            if (tableColumnsSet.Contains("LENDERS_postal_code_")) middleValues = middleValues + "a.[LENDERS_postal_code_] = b.[LENDERS_postal_code_], ";
            if (tableColumnsSet.Contains("LENDERS_telephone_number_")) middleValues = middleValues + "a.[LENDERS_telephone_number_] = b.[LENDERS_telephone_number_], ";
            if (tableColumnsSet.Contains("LENDERS_TIN_")) middleValues = middleValues + "a.[LENDERS_TIN_] = b.[LENDERS_TIN_], ";
            if (tableColumnsSet.Contains("BORROWERS_TIN_")) middleValues = middleValues + "a.[BORROWERS_TIN_] = b.[BORROWERS_TIN_], ";
            if (tableColumnsSet.Contains("BORROWERS_Name1_")) middleValues = middleValues + "a.[BORROWERS_Name1_] = b.[BORROWERS_Name1_], ";
            if (tableColumnsSet.Contains("BORROWERS_Name2_")) middleValues = middleValues + "a.[BORROWERS_Name2_] = b.[BORROWERS_Name2_], ";
            if (tableColumnsSet.Contains("BORROWERS_Address_")) middleValues = middleValues + "a.[BORROWERS_Address_] = b.[BORROWERS_Address_], ";
            if (tableColumnsSet.Contains("BORROWERS_city_")) middleValues = middleValues + "a.[BORROWERS_city_] = b.[BORROWERS_city_], ";
            if (tableColumnsSet.Contains("BORROWERS_state_")) middleValues = middleValues + "a.[BORROWERS_state_] = b.[BORROWERS_state_], ";
            if (tableColumnsSet.Contains("BORROWERS_country_")) middleValues = middleValues + "a.[BORROWERS_country_] = b.[BORROWERS_country_], ";
            if (tableColumnsSet.Contains("BORROWERS_ZIP_")) middleValues = middleValues + "a.[BORROWERS_ZIP_] = b.[BORROWERS_ZIP_], ";
            if (tableColumnsSet.Contains("LENDERS_email_")) middleValues = middleValues + "a.[LENDERS_email_] = b.[LENDERS_email_], ";
            if (tableColumnsSet.Contains("BORROWERS_email_")) middleValues = middleValues + "a.[BORROWERS_email_] = b.[BORROWERS_email_], ";
            if (tableColumnsSet.Contains("BORROWERS_phone_")) middleValues = middleValues + "a.[BORROWERS_phone_] = b.[BORROWERS_phone_], ";

            // Removes the trailing ", ". If no column matched, the length is 0 and Substring(0,
            // -2) throws.
            middleValues = middleValues.Substring(0, middleValues.Length - 2);

            // For a table type with Id and VOID_ this gives UPDATE a SET a.[VOID_] = b.[VOID_]
            // FROM [Forms2026].[1099-A] a INNER JOIN @rows b ON a.[Id] = b.Id.
            return sqlStart + middleValues + sqlMiddle + sqlEnd;

        }


        string GetSelectSql()
        {
            var tableColumns = GetTableParameterColumnNames("Forms2026", "1099-A_tbl");
            var tableColumnsSet = new HashSet<string>();

            foreach (var item in tableColumns)
            {
                tableColumnsSet.Add(item);
            }

            //Hardcode Values
            string sqlStart = "SELECT a.[Id], ";
            string sqlMiddle = " FROM [Forms2026].[1099-A] a INNER JOIN @rows b ";
            string sqlEnd = "ON a.[Id] = b.Id";

            // Changeable middle Values
            string middleValues = "";

            if (tableColumnsSet.Contains("VOID_")) middleValues = middleValues + "a.[VOID_], ";
            if (tableColumnsSet.Contains("CORRECTED_")) middleValues = middleValues + "a.[CORRECTED_], ";
            if (tableColumnsSet.Contains("Date_closing_")) middleValues = middleValues + "a.[Date_closing_], ";
            if (tableColumnsSet.Contains("Account_number_")) middleValues = middleValues + "a.[Account_number_], ";
            if (tableColumnsSet.Contains("Gross_proceeds_")) middleValues = middleValues + "a.[Gross_proceeds_], ";
            if (tableColumnsSet.Contains("Description_property_")) middleValues = middleValues + "a.[Description_property_], ";
            if (tableColumnsSet.Contains("borrower_liable_")) middleValues = middleValues + "a.[borrower_liable_], ";
            if (tableColumnsSet.Contains("Balance_principal_")) middleValues = middleValues + "a.[Balance_principal_], ";
            if (tableColumnsSet.Contains("LENDERS_Name1_")) middleValues = middleValues + "a.[LENDERS_Name1_], ";
            if (tableColumnsSet.Contains("LENDERS_Name2_")) middleValues = middleValues + "a.[LENDERS_Name2_], ";
            if (tableColumnsSet.Contains("LENDERS_address1_")) middleValues = middleValues + "a.[LENDERS_address1_], ";
            if (tableColumnsSet.Contains("LENDERS_address2_")) middleValues = middleValues + "a.[LENDERS_address2_], ";
            if (tableColumnsSet.Contains("LENDERS_city_")) middleValues = middleValues + "a.[LENDERS_city_], ";
            if (tableColumnsSet.Contains("LENDERS_state_")) middleValues = middleValues + "a.[LENDERS_state_], ";
            if (tableColumnsSet.Contains("LENDERS_country_")) middleValues = middleValues + "a.[LENDERS_country_], ";
            if (tableColumnsSet.Contains("LENDERS_postal_code_")) middleValues = middleValues + "a.[LENDERS_postal_code_], ";
            if (tableColumnsSet.Contains("LENDERS_telephone_number_")) middleValues = middleValues + "a.[LENDERS_telephone_number_], ";
            if (tableColumnsSet.Contains("LENDERS_TIN_")) middleValues = middleValues + "a.[LENDERS_TIN_], ";
            if (tableColumnsSet.Contains("BORROWERS_TIN_")) middleValues = middleValues + "a.[BORROWERS_TIN_], ";
            if (tableColumnsSet.Contains("BORROWERS_Name1_")) middleValues = middleValues + "a.[BORROWERS_Name1_], ";
            if (tableColumnsSet.Contains("BORROWERS_Name2_")) middleValues = middleValues + "a.[BORROWERS_Name2_], ";
            if (tableColumnsSet.Contains("BORROWERS_Address_")) middleValues = middleValues + "a.[BORROWERS_Address_], ";
            if (tableColumnsSet.Contains("BORROWERS_city_")) middleValues = middleValues + "a.[BORROWERS_city_], ";
            if (tableColumnsSet.Contains("BORROWERS_state_")) middleValues = middleValues + "a.[BORROWERS_state_], ";
            if (tableColumnsSet.Contains("BORROWERS_country_")) middleValues = middleValues + "a.[BORROWERS_country_], ";
            if (tableColumnsSet.Contains("BORROWERS_ZIP_")) middleValues = middleValues + "a.[BORROWERS_ZIP_], ";
            if (tableColumnsSet.Contains("LENDERS_email_")) middleValues = middleValues + "a.[LENDERS_email_], ";
            if (tableColumnsSet.Contains("BORROWERS_email_")) middleValues = middleValues + "a.[BORROWERS_email_], ";
            if (tableColumnsSet.Contains("BORROWERS_phone_")) middleValues = middleValues + "a.[BORROWERS_phone_], ";

            // As in GetUpdateSql, at least one column besides Id must match, or this Substring
            // throws.
            middleValues = middleValues.Substring(0, middleValues.Length - 2);

            return sqlStart + middleValues + sqlMiddle + sqlEnd;

        }

        string GetDeleteSql()
        {
            string startString = "DELETE a ";
            string middleString = "FROM [Forms2026].[1099-A] a INNER JOIN @rows b ";
            string endString = "ON a.[Id] = b.Id";

            return startString + middleString + endString;
        }


        /// <summary>
        /// Static, so the list is shared by every instance in the process and is filled by the
        /// first lookup. Later schema changes to the table type are not seen until the process
        /// restarts.
        /// </summary>
        static List<string> _tableColumnNames = new List<string>();

        /// <summary>
        /// Returns the cached list whenever it is non-empty, and in that case schemaName and
        /// tableTypeName are ignored. Otherwise it queries the catalog through _connection, which
        /// must already be set by SetConnection.
        /// </summary>
        public List<string> GetTableParameterColumnNames(string schemaName, string tableTypeName)
        {
            if (_tableColumnNames.Count > 0)
                return (_tableColumnNames);

            if (_connection.State == ConnectionState.Closed)
                _connection.Open();

            List<string> result = new List<string>();
            // Joins the table types to their columns and schemas, and orders by column_id so that
            // the names come back in the table type's declared order. GetDataIntoTableValue
            // depends on this order when it adds the DataTable columns.
            string sqltxt = @"SELECT c.name AS ColumnName
                FROM sys.table_types tt
                	INNER JOIN sys.columns c ON c.object_id = tt.type_table_object_id
                	INNER JOIN sys.schemas s ON tt.schema_id=s.schema_id
                WHERE tt.name=@tableTypeName
                	AND s.name=@schemaName
                	ORDER BY tt.name, c.column_id";

            using (var command = new SqlCommand())
            {
                if (_transaction != null) command.Transaction = _transaction;
                command.Connection = _connection;
                command.CommandType = CommandType.Text;
                command.CommandText = sqltxt;

                command.Parameters.AddWithValue("tableTypeName", tableTypeName);
                command.Parameters.AddWithValue("schemaName", schemaName);

                using (var sqlAdapter = new SqlDataAdapter(command))
                {
                    DataSet dataSet = new DataSet();

                    sqlAdapter.Fill(dataSet);

                    var table = dataSet.Tables[0];

                    foreach (DataRow item in table.Rows)
                    {
                        // Each row holds one column name. A table type that does not exist returns
                        // no rows and leaves the list empty.
                        result.Add(item["ColumnName"].ToString());
                    }

                }

            }

            // An empty result is stored too, but because the check above requires Count > 0, the
            // next call queries the catalog again.
            _tableColumnNames = result;
            return (result);

        }

    }
}
