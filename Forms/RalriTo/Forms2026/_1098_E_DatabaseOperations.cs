/*
 * Saves, reloads and deletes 1098-E form objects in the SQL Server table [Forms2026].[1098-E].
 * Each call sends its objects as one table-valued parameter, @rows, of type Forms2026.1098-E_tbl,
 * and runs a generated INSERT, UPDATE, SELECT or DELETE joined on Id. The statement text and the
 * DataTable both follow the column list read from sys.table_types and sys.columns, so only columns
 * the table type defines are written or read. SetConnection must be called first, and
 * SetEncryptionMethods optionally moves the two TIN fields between their plain and _enc columns.
 * Select, Update and Delete first rebuild an Id-keyed map of the input objects, and Select uses
 * that map to copy result rows back into the same objects. Errors while a statement runs come back
 * as a failed DatabaseOperationResult, while errors in setup steps, such as the column lookup, a
 * duplicate Id or building the table, are thrown.
 */
namespace RalriTo.Forms2026
{
    using FireFormInterfaces;
    using System;
    using System.Collections.Generic;
    using System.Data;
    using System.Data.SqlClient;
    using System.Linq;
    using System.Collections.Concurrent;

    /// <summary>
    /// Marks the class with the 1098-E form type and form year 2026, the same pair the Forms2026
    /// schema and the 1098-E table and type names in the SQL below refer to.
    /// </summary>
    [FireFormInterfaces.DataOperations]
    [FireFormInterfaces.FormType("1098-E")]
    [FireFormInterfaces.FormYear(2026)]
    public class _1098_E_DatabaseOperations : FireFormInterfaces.IDatabaseOperations
    {

        /// <summary>
        /// Set only through SetConnection. CheckConnection is the only guard against using the
        /// instance before that call.
        /// </summary>
        private SqlConnection _connection;
        /// <summary>
        /// When present, it is attached to every command, including the column-name lookup. All
        /// work then joins the caller's transaction, and the caller owns its commit or rollback.
        /// </summary>
        private SqlTransaction? _transaction;

        /// <summary>
        /// When set, TINs are written only in the *_enc columns and the plain TIN columns get an
        /// empty string.
        /// </summary>
        private Func<string, string>? _encrypt;

        /// <summary>
        /// When set, a row whose plain TIN column is blank is read from its *_enc column. A row
        /// with a non-blank plain TIN is returned as stored, so rows written without encryption
        /// still read back correctly.
        /// </summary>
        private Func<string, string>? _decrypt;

        private delegate void SetSqlParameters(SqlParameterCollection parameters, FireFormInterfaces.Forms2026.I_1098_E data);

        /// <summary>
        /// Either delegate may be null. Writing checks only _encrypt and reading checks only
        /// _decrypt, so the two are independent.
        /// </summary>
        public void SetEncryptionMethods(Func<string, string>? encrypt, Func<string, string>? decrypt)
        {
            // Replaces any earlier pair. Passing null for both turns encryption and decryption off
            // for later calls on this instance, because the fields are read each time a row is
            // built or read rather than captured once.
            _encrypt = encrypt;
            _decrypt = decrypt;
        }

        /// <summary>
        /// Must run before Select, Insert, Update, Delete or GetTableParameterColumnNames, all of
        /// which use _connection directly. If the wrapper's Connection is null, null is stored and
        /// the next CheckConnection throws.
        /// </summary>
        public void SetConnection(IDatabaseConnection connection)
        {
            // Keeps the caller's connection rather than a copy. This class opens it if it is
            // closed but never closes it.
            _connection = connection.Connection!;
            // Assigned even when null, so a second SetConnection without a transaction detaches
            // later commands from a transaction set by an earlier call.
            _transaction = connection.Transaction;
        }

        /// <summary>
        /// Reloads the given objects in place from the table, matching on Id. Items that are not
        /// I_1098_E are ignored. A duplicate Id in the list throws from FillDictionary before any
        /// SQL runs, outside the result wrapper.
        /// </summary>
        public DatabaseOperationResult Select(List<object> dataItems)
        {
            // Runs before GetSelectSql because building the SQL can query the database for the
            // column list through _connection.
            CheckConnection();
            // On the first use in the process, this call also fills the static column cache that
            // GetDataIntoTableValue and FillObjectFromDataRow read later in the same call.
            string sql = GetSelectSql();
            // The Id map must be built before ExecuteData runs, because result rows are matched
            // back to objects through it.
            FillDictionary(ChangeListType(dataItems));
            // ChangeListType runs a second time and builds a new list holding the same object
            // references, so the objects found through the map are the caller's own objects. An
            // object whose Id has no table row is left unchanged, because the inner join returns
            // nothing for it.
            return ExecuteData(ChangeListType(dataItems), sql);
        }

        /// <summary>
        /// Under 1000 items, one statement inserts everything. At 1000 or more, the items go in
        /// successive ChunkBy(500) batches on the same connection and transaction.
        /// </summary>
        public DatabaseOperationResult Insert(List<object> dataItems)
        {
            CheckConnection();
            // Generated once and reused for every batch, since the column list is the same for all
            // of them.
            string sql = GetInsertSql();
            // The count includes items of other types, which ChangeListType drops later. For
            // example, 1200 objects of which 300 are foreign take the batched path and insert 900
            // rows.
            if (dataItems.Count < 1000)
            {
                return ExecuteSql(ChangeListType(dataItems), sql, _connection, _transaction);
            }
            else
            {
                string connString = _connection.ConnectionString;
                // Holds one result per batch. A ConcurrentBag does not promise to enumerate in
                // insertion order, so the failed result returned below is not necessarily from the
                // earliest failed batch.
                ConcurrentBag<DatabaseOperationResult> dbResults = new ConcurrentBag<DatabaseOperationResult>();
                // The batches run one after another. A failed batch does not stop later batches,
                // and batches that already ran are undone only if the caller rolls back the
                // transaction.
                var chunks = dataItems.ChunkBy(500);
                // Each chunk from ChunkBy is filtered separately and inserted as its own statement
                // with its own table parameter.
                foreach (var chunk in chunks)
                {
                    // Every batch uses the same connection and transaction. With no transaction,
                    // each INSERT commits on its own as soon as it completes.
                    DatabaseOperationResult result = ExecuteSql(ChangeListType(chunk), sql, _connection, _transaction);
                    dbResults.Add(result);
                }
                // If any batch failed, one failed result is returned. Otherwise a success result
                // is returned.
                foreach (DatabaseOperationResult result in dbResults)
                {
                    // Returns the first failed result found while enumerating the bag. Its
                    // Exception and SQL identify the failure, but not which batch it came from.
                    if (result.Success == false)
                    {
                        return result;
                    }
                }
                // When nothing failed, any one stored result is taken. All of them are successes
                // with a null exception and empty SQL, so it makes no difference which one.
                dbResults.TryTake(out var val);
                return val!;
            }
        }

        /// <summary>
        /// Overwrites every table-type column of existing rows, matched on Id, with the object's
        /// values, including nulls. Ids not in the table change nothing.
        /// </summary>
        public DatabaseOperationResult Update(List<object> dataItems)
        {
            CheckConnection();
            // Only columns that appear in the table type and also have a branch in GetUpdateSql
            // are assigned. A new type column without a branch here is sent in @rows but never
            // written.
            string sql = GetUpdateSql();
            // ToDictionary throws on duplicate Ids, so a list with repeated Ids fails here before
            // the update runs.
            FillDictionary(ChangeListType(dataItems));
            // Always runs as one statement, whatever the list size. Unlike Insert, this method
            // does not batch.
            return ExecuteSql(ChangeListType(dataItems), sql, _connection, _transaction);
        }

        /// <summary>
        /// Deletes the rows whose Id appears in the list. Only Id is meaningful in the rows sent,
        /// but a full row is still built for each item.
        /// </summary>
        public DatabaseOperationResult Delete(List<object> dataItems)
        {
            CheckConnection();
            // This statement needs no column lookup, but the table parameter built inside
            // ExecuteSql still reads the column list and fills every type column for each item.
            string sql = GetDeleteSql();
            // As in Update, a repeated Id makes ToDictionary throw here, outside the result
            // wrapper, so nothing is deleted.
            FillDictionary(ChangeListType(dataItems));
            // An Id that matches no row deletes nothing and is not reported. The result only says
            // whether the statement ran without error.
            return ExecuteSql(ChangeListType(dataItems), sql, _connection, _transaction);
        }

        /// <summary>
        /// Silently drops items of other types, so an empty or foreign list produces an empty table
        /// parameter and a statement that affects no rows.
        /// </summary>
        private List<FireFormInterfaces.Forms2026.I_1098_E> ChangeListType(List<object> objects)
        {
            // The check uses each item's runtime type, so any class implementing I_1098_E passes
            // whatever the list's declared element type. A null entry throws a
            // NullReferenceException from GetType.
            var operableType = typeof(FireFormInterfaces.Forms2026.I_1098_E);
            return objects
                .Where(q => operableType.IsAssignableFrom(q.GetType()))
                .Select(q => (FireFormInterfaces.Forms2026.I_1098_E)q)
                .ToList();
        }

        /// <summary>
        /// Same filter as ChangeListType, but the items keep their object type so callers can pass
        /// them back to the public operations.
        /// </summary>
        public List<object> ExtractOperableItems(List<object> objects)
        {
            // Keeps the input order and any duplicates. The returned list holds the same object
            // references as the input.
            var operableType = typeof(FireFormInterfaces.Forms2026.I_1098_E);
            return objects
                .Where(q => operableType.IsAssignableFrom(q.GetType()))
                .ToList();
        }

        private void CheckConnection()
        {
            // Checks only for null. A connection that is set but closed passes here and is opened
            // later by the execute helpers or the column lookup.
            if (_connection != null)
            {
                return;
            }
            // Thrown as a plain Exception rather than returned as a DatabaseOperationResult,
            // because every caller runs this before any try block.
            throw new Exception("SetConnection must be called before other methods");
        }

        private void ClearDictionaries()
        {
            // Empties the current map in place. FillDictionary then assigns a new dictionary to
            // the field, so the cleared instance is dropped.
            _IdDataObjectDict.Clear();
        }
        
        /// <summary>
        /// Rebuilds the Id-to-object map for the current call only. Mapping results back depends on
        /// Id being unique within one call.
        /// </summary>
        private void FillDictionary(List<FireFormInterfaces.Forms2026.I_1098_E> dataItems)
        {
            ClearDictionaries();
            // Keys use each object's Id as it is at this moment, so an Id changed afterwards is
            // not seen by the lookup. For Ids 5, 7, 5, ToDictionary throws an ArgumentException on
            // the second 5 and the field keeps the empty cleared dictionary.
            _IdDataObjectDict = dataItems.ToDictionary(x => x.Id, x=> x);
        }

        /// <summary>
        /// Runs a query whose result rows are copied back into the matching input objects. Any
        /// failure, including a result row with no matching Id, is returned as a failed result
        /// carrying the SQL, not thrown.
        /// </summary>
        private DatabaseOperationResult ExecuteData(List<FireFormInterfaces.Forms2026.I_1098_E> dataItems, string sql)
        {
            // Only a closed connection is opened. A connection left in another state by the caller
            // is used as is.
            if (_connection.State == ConnectionState.Closed)
            {
                _connection.Open();
            }
            DatabaseOperationResult dbResult;
            // The command is disposed when the using block ends. The connection it used stays
            // open.
            using (SqlCommand command = new SqlCommand())
            {
                // SqlClient requires a command on a connection with a pending local transaction to
                // carry that transaction, so this also keeps the select inside the caller's
                // transaction.
                if (_transaction != null)
                {
                    command.Transaction = _transaction;
                }
                command.Connection = _connection;
                command.CommandType = CommandType.Text;
                command.CommandText = sql;
                // The DataTable's columns follow the table type's column order, which the server
                // expects for a table-valued parameter.
                var dataTable = GetDataIntoTableValue(dataItems);
                // The table is built before the try, so exceptions from it reach the caller. It
                // calls _encrypt on each TIN even here, although the select uses only Id from
                // @rows. The name @rows must match the generated SQL, and TypeName must name the
                // server type whose column order the DataTable copied.
                SqlParameter parameter = new SqlParameter("@rows", System.Data.SqlDbType.Structured)
                {
                    Value = dataTable,
                    TypeName = "Forms2026.1098-E_tbl"
                };
                command.Parameters.Add(parameter);
                // Only execution and result mapping are inside the try. Building the command and
                // the table parameter above it can still throw to the caller.
                try
                {
                    using (SqlDataAdapter adapter = new SqlDataAdapter(command))
                    {
                        DataSet dataSet = new DataSet();
                        // Loads every result row into memory before any object is changed. Because
                        // mapping happens row by row afterwards, a failure partway through leaves
                        // the objects mapped earlier already updated.
                        adapter.Fill(dataSet);
                        // Only the first result set is read, since the select statement returns
                        // one.
                        DataTable dt = dataSet.Tables[0];
                        // Rows are handled in the order the server returns them. The SELECT has no
                        // ORDER BY, so that order is not fixed.
                        foreach(DataRow row in dt.Rows)
                        {
                            // Looks the row up in the Id map that Select filled before calling
                            // this method.
                            var dataObject = FindDataObjectUsingDataRow(row);
                            if (dataObject == null)
                            {
                                // Inside the try, so this surfaces as a failed
                                // DatabaseOperationResult rather than an exception to the caller.
                                throw new Exception("Value not found when mapping results");
                            }
                            // FillObjectFromDataRow asks for the column list on every row. After
                            // the first lookup this returns the cached static list without a round
                            // trip.
                            FillObjectFromDataRow(row, dataObject);
                        }
                    }
                    // A success carries a null exception and an empty SQL string. The SQL is kept
                    // only on failure.
                    dbResult = new DatabaseOperationResult(true, null, "");
                }
                catch (Exception ex)
                {
                    // Keeps the statement text so the caller can see which statement failed. The
                    // parameter values are not included.
                    dbResult = new DatabaseOperationResult(false, ex, sql);
                }
            }
            return dbResult;
        }

        /// <summary>
        /// Returns null when the Id is not among the objects sent in this call. row["Id"] must be a
        /// bigint, or the cast throws.
        /// </summary>
        private FireFormInterfaces.Forms2026.I_1098_E? FindDataObjectUsingDataRow(DataRow row)
        {
            // The unboxing cast needs exactly a boxed long. An int or decimal Id column throws an
            // InvalidCastException, which ExecuteData catches as a failed result.
            var id = (long)row["Id"];
            if (_IdDataObjectDict.ContainsKey(id))
            {
                return _IdDataObjectDict[id];
            }
            // A null here makes ExecuteData throw inside its try. One row with an unknown Id
            // therefore fails the whole Select, after the rows before it have already been copied.
            return null;
        }

        /// <summary>
        /// Copies only the columns the table type defines, so a column missing from the type leaves
        /// that property untouched. Nullable reads keep database NULL as null.
        /// </summary>
        private void FillObjectFromDataRow(DataRow row, FireFormInterfaces.Forms2026.I_1098_E dataObject)
        {
            //set columns from results
            var requestedColumns = GetTableParameterColumnNames("Forms2026", "1098-E_tbl");
            // Copied into a HashSet for the many Contains checks below. Since this method runs
            // once per row, the set is rebuilt for every row.
            HashSet<string> requestedColumnsHash = new HashSet<string>();
            foreach(var col in requestedColumns)
            {
                requestedColumnsHash.Add(col);
            }
            // Set without any condition, to the same value the map was keyed by, so it does not
            // change which object the row belongs to.
            dataObject.Id = (long)row["Id"];
            // Each branch is guarded by the table type's column list, not by the columns the
            // SELECT actually returned. GetSelectSql builds from the same list and the same names,
            // so every guarded column is present in the row.
            if (requestedColumnsHash.Contains("LENDERS_TIN_"))
            {
                if (_decrypt != null)
                {
                    // The plain column takes priority. Decryption is attempted only when the plain
                    // TIN is null, empty or whitespace.
                    if (string.IsNullOrWhiteSpace(row.Field<string?>("LENDERS_TIN_")) == false)
                    {
                        // Field<string> is safe here because the check above has already found a
                        // non-blank value.
                        dataObject.LENDERS_TIN_ = row.Field<string>("LENDERS_TIN_");
                    }
                    else
                    {
                        // Reached when the plain column is NULL, empty or whitespace. For a row
                        // written with encryption on, the plain column holds an empty string, so
                        // the _enc value goes through _decrypt and the result is stored.
                        dataObject.LENDERS_TIN_ = _decrypt(row.Field<string?>("LENDERS_TIN__enc")!);
                    }
                }
                else
                {
                    // With no decrypt delegate the plain column is returned as stored. A row
                    // written with encryption on therefore reads back as an empty string, not the
                    // TIN.
                    dataObject.LENDERS_TIN_ = row.Field<string>("LENDERS_TIN_");
                }
            }
            if (requestedColumnsHash.Contains("LENDERS_firstname_"))
            {
                // Field<string?> turns DBNull into null, so a NULL in the table clears the
                // property rather than keeping the value it had before the Select.
                dataObject.LENDERS_firstname_ = row.Field<string?>("LENDERS_firstname_");
            }
            if (requestedColumnsHash.Contains("LENDERS_lastname_"))
            {
                dataObject.LENDERS_lastname_ = row.Field<string?>("LENDERS_lastname_");
            }
            if (requestedColumnsHash.Contains("LENDERS_name1_"))
            {
                dataObject.LENDERS_name1_ = row.Field<string?>("LENDERS_name1_");
            }
            if (requestedColumnsHash.Contains("LENDERS_street_address1_"))
            {
                dataObject.LENDERS_street_address1_ = row.Field<string?>("LENDERS_street_address1_");
            }
            if (requestedColumnsHash.Contains("LENDERS_street_address2_"))
            {
                dataObject.LENDERS_street_address2_ = row.Field<string?>("LENDERS_street_address2_");
            }
            if (requestedColumnsHash.Contains("LENDERS_city_"))
            {
                dataObject.LENDERS_city_ = row.Field<string?>("LENDERS_city_");
            }
            if (requestedColumnsHash.Contains("LENDERS_state_"))
            {
                dataObject.LENDERS_state_ = row.Field<string?>("LENDERS_state_");
            }
            if (requestedColumnsHash.Contains("LENDERS_country_"))
            {
                dataObject.LENDERS_country_ = row.Field<string?>("LENDERS_country_");
            }
            if (requestedColumnsHash.Contains("LENDERS_postal_code_"))
            {
                dataObject.LENDERS_postal_code_ = row.Field<string?>("LENDERS_postal_code_");
            }
            if (requestedColumnsHash.Contains("LENDERS_telephone_number_"))
            {
                dataObject.LENDERS_telephone_number_ = row.Field<string?>("LENDERS_telephone_number_");
            }
            if (requestedColumnsHash.Contains("LENDERS_email_"))
            {
                dataObject.LENDERS_email_ = row.Field<string?>("LENDERS_email_");
            }
            if (requestedColumnsHash.Contains("LENDERS_contact_name_"))
            {
                dataObject.LENDERS_contact_name_ = row.Field<string?>("LENDERS_contact_name_");
            }
            // Same plain-first rule as the lender TIN above.
            if (requestedColumnsHash.Contains("BORROWERS_TIN_"))
            {
                if (_decrypt != null)
                {
                    if (string.IsNullOrWhiteSpace(row.Field<string?>("BORROWERS_TIN_")) == false)
                    {
                        dataObject.BORROWERS_TIN_ = row.Field<string>("BORROWERS_TIN_");
                    }
                    else
                    {
                        dataObject.BORROWERS_TIN_ = _decrypt(row.Field<string?>("BORROWERS_TIN__enc")!);
                    }
                }
                else
                {
                    dataObject.BORROWERS_TIN_ = row.Field<string>("BORROWERS_TIN_");
                }
            }
            if (requestedColumnsHash.Contains("BORROWERS_name1_"))
            {
                dataObject.BORROWERS_name1_ = row.Field<string?>("BORROWERS_name1_");
            }
            if (requestedColumnsHash.Contains("BORROWERS_middle_"))
            {
                dataObject.BORROWERS_middle_ = row.Field<string?>("BORROWERS_middle_");
            }
            if (requestedColumnsHash.Contains("BORROWERS_name2_"))
            {
                dataObject.BORROWERS_name2_ = row.Field<string?>("BORROWERS_name2_");
            }
            if (requestedColumnsHash.Contains("BORROWERS_suffix_"))
            {
                dataObject.BORROWERS_suffix_ = row.Field<string?>("BORROWERS_suffix_");
            }
            if (requestedColumnsHash.Contains("BORROWERS_businessname_"))
            {
                dataObject.BORROWERS_businessname_ = row.Field<string?>("BORROWERS_businessname_");
            }
            if (requestedColumnsHash.Contains("BORROWERS_address1_"))
            {
                dataObject.BORROWERS_address1_ = row.Field<string?>("BORROWERS_address1_");
            }
            if (requestedColumnsHash.Contains("BORROWERS_address2_"))
            {
                dataObject.BORROWERS_address2_ = row.Field<string?>("BORROWERS_address2_");
            }
            if (requestedColumnsHash.Contains("BORROWERS_city_"))
            {
                dataObject.BORROWERS_city_ = row.Field<string?>("BORROWERS_city_");
            }
            if (requestedColumnsHash.Contains("BORROWERS_state_"))
            {
                dataObject.BORROWERS_state_ = row.Field<string?>("BORROWERS_state_");
            }
            if (requestedColumnsHash.Contains("BORROWERS_country_"))
            {
                dataObject.BORROWERS_country_ = row.Field<string?>("BORROWERS_country_");
            }
            if (requestedColumnsHash.Contains("BORROWERS_ZIP_"))
            {
                dataObject.BORROWERS_ZIP_ = row.Field<string?>("BORROWERS_ZIP_");
            }
            if (requestedColumnsHash.Contains("BORROWERS_phone_"))
            {
                dataObject.BORROWERS_phone_ = row.Field<string?>("BORROWERS_phone_");
            }
            if (requestedColumnsHash.Contains("BORROWERS_email_"))
            {
                dataObject.BORROWERS_email_ = row.Field<string?>("BORROWERS_email_");
            }
            if (requestedColumnsHash.Contains("Student_loan_interest_"))
            {
                // Read as decimal?. The column must come back as a SQL decimal or money type, or
                // Field throws an InvalidCastException that ExecuteData reports as a failed
                // result.
                dataObject.Student_loan_interest_ = row.Field<decimal?>("Student_loan_interest_");
            }
            if (requestedColumnsHash.Contains("loan_origination_fees_"))
            {
                // Read as a nullable bool, like CORRECTED_ and VOID_, so the column must come back
                // as a bit.
                dataObject.loan_origination_fees_ = row.Field<bool?>("loan_origination_fees_");
            }
            if (requestedColumnsHash.Contains("Account_number_"))
            {
                dataObject.Account_number_ = row.Field<string?>("Account_number_");
            }
            if (requestedColumnsHash.Contains("CORRECTED_"))
            {
                dataObject.CORRECTED_ = row.Field<bool?>("CORRECTED_");
            }
            if (requestedColumnsHash.Contains("VOID_"))
            {
                dataObject.VOID_ = row.Field<bool?>("VOID_");
            }
        }
        
        /// <summary>
        /// Runs a statement that returns no rows. Connection and transaction are passed in, so
        /// batched callers share the caller's transaction. Errors are returned in the result, not
        /// thrown.
        /// </summary>
        private DatabaseOperationResult ExecuteSql(List<FireFormInterfaces.Forms2026.I_1098_E> dataItems, string sql, SqlConnection connection, SqlTransaction? transaction)
        {
            // Same open-if-closed rule as ExecuteData. The connection stays open after the call,
            // and closing it is left to its owner.
            if (connection.State == ConnectionState.Closed)
            {
                connection.Open();
            }
            DatabaseOperationResult dbResult;
            using (SqlCommand command = new SqlCommand())
            {
                // Same transaction rule as ExecuteData, so every batch and statement joins the
                // caller's transaction when there is one.
                if (transaction != null)
                {
                    command.Transaction = transaction;
                }
                command.Connection = connection;
                command.CommandType = CommandType.Text;
                command.CommandText = sql;
                // Built before the try, so an exception while filling rows, for example from
                // _encrypt, reaches the caller instead of becoming a failed result.
                var dataTable = GetDataIntoTableValue(dataItems);
                SqlParameter parameter = new SqlParameter("@rows", System.Data.SqlDbType.Structured)
                {
                    Value = dataTable,
                    TypeName = "Forms2026.1098-E_tbl"
                };
                command.Parameters.Add(parameter);
                try
                {
                    // The affected-row count is discarded. An Update or Delete that matches no
                    // rows, or an Insert of an empty table, still reports success.
                    command.ExecuteNonQuery();
                    dbResult = new DatabaseOperationResult(true, null, "");
                }
                catch (Exception ex)
                {
                    dbResult = new DatabaseOperationResult(false, ex, sql);
                }
            }
            return dbResult;
        }

        /// <summary>
        /// Builds the table-valued parameter. Columns are created in the table type's order, typed
        /// for amounts and dates and strings otherwise, and the server converts the values. Every type column exists in the table even
        /// when no value is set, so unset columns go as NULL.
        /// </summary>
        private DataTable GetDataIntoTableValue(List<FireFormInterfaces.Forms2026.I_1098_E> dataItems)
        {
            // Each call builds a new DataTable, so no rows carry over between calls or batches.
            var rowTable = new DataTable();
            rowTable.ColumnChanging += TableValueColumns.NullAsDBNull;
            var tableParameterColumns = GetTableParameterColumnNames("Forms2026", "1098-E_tbl");
            // Mirrors the DataTable's column names for the membership checks in the row loop
            // below.
            HashSet<string> tableParameterColumnsHash = new HashSet<string>();

            foreach (var col in tableParameterColumns)
            {
                // TableValueColumns.ColumnType picks each DataColumn's type from the interface and
                // the column name. The columns are added in the order the lookup returned.
                rowTable.Columns.Add(col, TableValueColumns.ColumnType(typeof(FireFormInterfaces.Forms2026.I_1098_E), col));
                tableParameterColumnsHash.Add(col);
            }
            foreach (var dataObj in dataItems)
            {
                DataRow rowValue = rowTable.NewRow();
                // Assumes the table type has an Id column; otherwise this assignment throws.
                rowValue["Id"] = dataObj.Id;
                // Every assignment below is guarded by the type's column list, so a property whose
                // column the type lacks is not sent. A guarded name is always a DataTable column,
                // so the assignment cannot miss.
                if (tableParameterColumnsHash.Contains("VOID_"))
                {
                    // Nullable flags are written as DBNull explicitly when they have no value.
                    if (dataObj.VOID_ != null)
                    {
                        rowValue["VOID_"] = dataObj.VOID_;
                    }
                    else
                    {
                        rowValue["VOID_"] = DBNull.Value;
                    }
                }
                if (tableParameterColumnsHash.Contains("CORRECTED_"))
                {
                    if (dataObj.CORRECTED_ != null)
                    {
                        rowValue["CORRECTED_"] = dataObj.CORRECTED_;
                    }
                    else
                    {
                        rowValue["CORRECTED_"] = DBNull.Value;
                    }
                }
                if (tableParameterColumnsHash.Contains("BORROWERS_TIN_"))
                {
                    // Assumes the table type also has a BORROWERS_TIN__enc column whenever it has
                    // BORROWERS_TIN_, since both are always assigned. Exactly one of the two ever
                    // holds the value; the other gets an empty string.
                    if (_encrypt != null)
                    {
                        rowValue["BORROWERS_TIN_"] = string.Empty;
                        rowValue["BORROWERS_TIN__enc"] = _encrypt(dataObj.BORROWERS_TIN_!);
                    }
                    else
                    {
                        // Without encryption the plain value, null included, goes to the plain
                        // column, and the _enc column gets an empty string rather than NULL.
                        rowValue["BORROWERS_TIN_"] = dataObj.BORROWERS_TIN_;
                        rowValue["BORROWERS_TIN__enc"] = string.Empty;
                    }
                }
                if (tableParameterColumnsHash.Contains("Student_loan_interest_"))
                {
                    // Assigned directly, without the explicit DBNull branch used for VOID_ and
                    // CORRECTED_. This pattern holds for every remaining property.
                    rowValue["Student_loan_interest_"] = dataObj.Student_loan_interest_;
                }
                if (tableParameterColumnsHash.Contains("BORROWERS_city_"))
                {
                    rowValue["BORROWERS_city_"] = dataObj.BORROWERS_city_;
                }
                if (tableParameterColumnsHash.Contains("BORROWERS_state_"))
                {
                    rowValue["BORROWERS_state_"] = dataObj.BORROWERS_state_;
                }
                if (tableParameterColumnsHash.Contains("BORROWERS_country_"))
                {
                    rowValue["BORROWERS_country_"] = dataObj.BORROWERS_country_;
                }
                if (tableParameterColumnsHash.Contains("BORROWERS_ZIP_"))
                {
                    rowValue["BORROWERS_ZIP_"] = dataObj.BORROWERS_ZIP_;
                }
                if (tableParameterColumnsHash.Contains("loan_origination_fees_"))
                {
                    // A nullable bool assigned directly, unlike the other two flags above.
                    rowValue["loan_origination_fees_"] = dataObj.loan_origination_fees_;
                }
                if (tableParameterColumnsHash.Contains("Account_number_"))
                {
                    rowValue["Account_number_"] = dataObj.Account_number_;
                }
                if (tableParameterColumnsHash.Contains("BORROWERS_email_"))
                {
                    rowValue["BORROWERS_email_"] = dataObj.BORROWERS_email_;
                }
                if (tableParameterColumnsHash.Contains("BORROWERS_phone_"))
                {
                    rowValue["BORROWERS_phone_"] = dataObj.BORROWERS_phone_;
                }
                if (tableParameterColumnsHash.Contains("LENDERS_telephone_number_"))
                {
                    rowValue["LENDERS_telephone_number_"] = dataObj.LENDERS_telephone_number_;
                }
                if (tableParameterColumnsHash.Contains("LENDERS_country_"))
                {
                    rowValue["LENDERS_country_"] = dataObj.LENDERS_country_;
                }
                if (tableParameterColumnsHash.Contains("LENDERS_contact_name_"))
                {
                    rowValue["LENDERS_contact_name_"] = dataObj.LENDERS_contact_name_;
                }
                if (tableParameterColumnsHash.Contains("BORROWERS_suffix_"))
                {
                    rowValue["BORROWERS_suffix_"] = dataObj.BORROWERS_suffix_;
                }
                if (tableParameterColumnsHash.Contains("BORROWERS_middle_"))
                {
                    rowValue["BORROWERS_middle_"] = dataObj.BORROWERS_middle_;
                }
                if (tableParameterColumnsHash.Contains("BORROWERS_businessname_"))
                {
                    rowValue["BORROWERS_businessname_"] = dataObj.BORROWERS_businessname_;
                }
                if (tableParameterColumnsHash.Contains("LENDERS_lastname_"))
                {
                    rowValue["LENDERS_lastname_"] = dataObj.LENDERS_lastname_;
                }
                if (tableParameterColumnsHash.Contains("LENDERS_firstname_"))
                {
                    rowValue["LENDERS_firstname_"] = dataObj.LENDERS_firstname_;
                }
                // Same paired-column rule as the borrower TIN: the plain column and the _enc
                // column are always set together.
                if (tableParameterColumnsHash.Contains("LENDERS_TIN_"))
                {
                    if (_encrypt != null)
                    {
                        // With encryption on, the plain column is blanked and the encrypted value
                        // goes to _enc, so a later read with _decrypt set falls through to the
                        // _enc column.
                        rowValue["LENDERS_TIN_"] = string.Empty;
                        rowValue["LENDERS_TIN__enc"] = _encrypt(dataObj.LENDERS_TIN_!);
                    }
                    else
                    {
                        rowValue["LENDERS_TIN_"] = dataObj.LENDERS_TIN_;
                        rowValue["LENDERS_TIN__enc"] = string.Empty;
                    }
                }
                if (tableParameterColumnsHash.Contains("LENDERS_name1_"))
                {
                    rowValue["LENDERS_name1_"] = dataObj.LENDERS_name1_;
                }
                if (tableParameterColumnsHash.Contains("LENDERS_city_"))
                {
                    rowValue["LENDERS_city_"] = dataObj.LENDERS_city_;
                }
                if (tableParameterColumnsHash.Contains("LENDERS_state_"))
                {
                    rowValue["LENDERS_state_"] = dataObj.LENDERS_state_;
                }
                if (tableParameterColumnsHash.Contains("LENDERS_postal_code_"))
                {
                    rowValue["LENDERS_postal_code_"] = dataObj.LENDERS_postal_code_;
                }
                if (tableParameterColumnsHash.Contains("BORROWERS_name1_"))
                {
                    rowValue["BORROWERS_name1_"] = dataObj.BORROWERS_name1_;
                }
                if (tableParameterColumnsHash.Contains("BORROWERS_name2_"))
                {
                    rowValue["BORROWERS_name2_"] = dataObj.BORROWERS_name2_;
                }
                if (tableParameterColumnsHash.Contains("BORROWERS_address1_"))
                {
                    rowValue["BORROWERS_address1_"] = dataObj.BORROWERS_address1_;
                }
                if (tableParameterColumnsHash.Contains("BORROWERS_address2_"))
                {
                    rowValue["BORROWERS_address2_"] = dataObj.BORROWERS_address2_;
                }
                if (tableParameterColumnsHash.Contains("LENDERS_email_"))
                {
                    rowValue["LENDERS_email_"] = dataObj.LENDERS_email_;
                }
                if (tableParameterColumnsHash.Contains("LENDERS_street_address1_"))
                {
                    rowValue["LENDERS_street_address1_"] = dataObj.LENDERS_street_address1_;
                }
                if (tableParameterColumnsHash.Contains("LENDERS_street_address2_"))
                {
                    rowValue["LENDERS_street_address2_"] = dataObj.LENDERS_street_address2_;
                }
                // One row per object, in input order. Insert does not build the Id map, so an Id
                // repeated in an Insert list becomes two rows in @rows, and the server decides
                // what happens to them.
                rowTable.Rows.Add(rowValue);
            }
            return rowTable;
        }

        private string GetInsertSql()
        {
            var requestedColumns = GetTableParameterColumnNames("Forms2026", "1098-E_tbl");
            HashSet<string> requestedColumnsHash = new HashSet<string>();

            // Same list-to-set copy as the other builders. After the first lookup the list comes
            // from the static cache.
            foreach (var col in requestedColumns)
            {
                requestedColumnsHash.Add(col);
            }
            string insertTop = "INSERT INTO [Forms2026].[1098-E] (";
            string sqlValues = ") SELECT ";
            // Id is added to both lists without a check, because GetDataIntoTableValue sets Id on
            // every row it builds.
            insertTop += "[Id], ";
            sqlValues += "[Id], ";
            if (requestedColumnsHash.Contains("VOID_"))
            {
                insertTop += "[VOID_], ";
                sqlValues += "[VOID_], ";
            }
            if (requestedColumnsHash.Contains("CORRECTED_"))
            {
                insertTop += "[CORRECTED_], ";
                sqlValues += "[CORRECTED_], ";
            }
            // The _enc companion is added only alongside its plain column, mirroring how
            // GetDataIntoTableValue fills both.
            if (requestedColumnsHash.Contains("BORROWERS_TIN_"))
            {
                insertTop += "[BORROWERS_TIN_], ";
                sqlValues += "[BORROWERS_TIN_], ";
                insertTop += "[BORROWERS_TIN__enc], ";
                sqlValues += "[BORROWERS_TIN__enc], ";
            }
            if (requestedColumnsHash.Contains("Student_loan_interest_"))
            {
                insertTop += "[Student_loan_interest_], ";
                sqlValues += "[Student_loan_interest_], ";
            }
            if (requestedColumnsHash.Contains("BORROWERS_city_"))
            {
                insertTop += "[BORROWERS_city_], ";
                sqlValues += "[BORROWERS_city_], ";
            }
            if (requestedColumnsHash.Contains("BORROWERS_state_"))
            {
                insertTop += "[BORROWERS_state_], ";
                sqlValues += "[BORROWERS_state_], ";
            }
            if (requestedColumnsHash.Contains("BORROWERS_country_"))
            {
                insertTop += "[BORROWERS_country_], ";
                sqlValues += "[BORROWERS_country_], ";
            }
            if (requestedColumnsHash.Contains("BORROWERS_ZIP_"))
            {
                insertTop += "[BORROWERS_ZIP_], ";
                sqlValues += "[BORROWERS_ZIP_], ";
            }
            if (requestedColumnsHash.Contains("loan_origination_fees_"))
            {
                insertTop += "[loan_origination_fees_], ";
                sqlValues += "[loan_origination_fees_], ";
            }
            if (requestedColumnsHash.Contains("Account_number_"))
            {
                insertTop += "[Account_number_], ";
                sqlValues += "[Account_number_], ";
            }
            if (requestedColumnsHash.Contains("BORROWERS_email_"))
            {
                insertTop += "[BORROWERS_email_], ";
                sqlValues += "[BORROWERS_email_], ";
            }
            if (requestedColumnsHash.Contains("BORROWERS_phone_"))
            {
                insertTop += "[BORROWERS_phone_], ";
                sqlValues += "[BORROWERS_phone_], ";
            }
            if (requestedColumnsHash.Contains("LENDERS_telephone_number_"))
            {
                insertTop += "[LENDERS_telephone_number_], ";
                sqlValues += "[LENDERS_telephone_number_], ";
            }
            if (requestedColumnsHash.Contains("LENDERS_country_"))
            {
                insertTop += "[LENDERS_country_], ";
                sqlValues += "[LENDERS_country_], ";
            }
            if (requestedColumnsHash.Contains("LENDERS_contact_name_"))
            {
                insertTop += "[LENDERS_contact_name_], ";
                sqlValues += "[LENDERS_contact_name_], ";
            }
            if (requestedColumnsHash.Contains("BORROWERS_suffix_"))
            {
                insertTop += "[BORROWERS_suffix_], ";
                sqlValues += "[BORROWERS_suffix_], ";
            }
            if (requestedColumnsHash.Contains("BORROWERS_middle_"))
            {
                insertTop += "[BORROWERS_middle_], ";
                sqlValues += "[BORROWERS_middle_], ";
            }
            if (requestedColumnsHash.Contains("BORROWERS_businessname_"))
            {
                insertTop += "[BORROWERS_businessname_], ";
                sqlValues += "[BORROWERS_businessname_], ";
            }
            if (requestedColumnsHash.Contains("LENDERS_lastname_"))
            {
                insertTop += "[LENDERS_lastname_], ";
                sqlValues += "[LENDERS_lastname_], ";
            }
            if (requestedColumnsHash.Contains("LENDERS_firstname_"))
            {
                insertTop += "[LENDERS_firstname_], ";
                sqlValues += "[LENDERS_firstname_], ";
            }
            if (requestedColumnsHash.Contains("LENDERS_TIN_"))
            {
                insertTop += "[LENDERS_TIN_], ";
                sqlValues += "[LENDERS_TIN_], ";
                insertTop += "[LENDERS_TIN__enc], ";
                sqlValues += "[LENDERS_TIN__enc], ";
            }
            if (requestedColumnsHash.Contains("LENDERS_name1_"))
            {
                insertTop += "[LENDERS_name1_], ";
                sqlValues += "[LENDERS_name1_], ";
            }
            if (requestedColumnsHash.Contains("LENDERS_city_"))
            {
                insertTop += "[LENDERS_city_], ";
                sqlValues += "[LENDERS_city_], ";
            }
            if (requestedColumnsHash.Contains("LENDERS_state_"))
            {
                insertTop += "[LENDERS_state_], ";
                sqlValues += "[LENDERS_state_], ";
            }
            if (requestedColumnsHash.Contains("LENDERS_postal_code_"))
            {
                insertTop += "[LENDERS_postal_code_], ";
                sqlValues += "[LENDERS_postal_code_], ";
            }
            if (requestedColumnsHash.Contains("BORROWERS_name1_"))
            {
                insertTop += "[BORROWERS_name1_], ";
                sqlValues += "[BORROWERS_name1_], ";
            }
            if (requestedColumnsHash.Contains("BORROWERS_name2_"))
            {
                insertTop += "[BORROWERS_name2_], ";
                sqlValues += "[BORROWERS_name2_], ";
            }
            if (requestedColumnsHash.Contains("BORROWERS_address1_"))
            {
                insertTop += "[BORROWERS_address1_], ";
                sqlValues += "[BORROWERS_address1_], ";
            }
            if (requestedColumnsHash.Contains("BORROWERS_address2_"))
            {
                insertTop += "[BORROWERS_address2_], ";
                sqlValues += "[BORROWERS_address2_], ";
            }
            if (requestedColumnsHash.Contains("LENDERS_email_"))
            {
                insertTop += "[LENDERS_email_], ";
                sqlValues += "[LENDERS_email_], ";
            }
            if (requestedColumnsHash.Contains("LENDERS_street_address1_"))
            {
                insertTop += "[LENDERS_street_address1_], ";
                sqlValues += "[LENDERS_street_address1_], ";
            }
            if (requestedColumnsHash.Contains("LENDERS_street_address2_"))
            {
                insertTop += "[LENDERS_street_address2_], ";
                sqlValues += "[LENDERS_street_address2_], ";
            }
            // Removes the trailing ", " from both lists. Id is always present, so neither list is
            // empty at this point.
            insertTop = insertTop.Substring(0, insertTop.Length - 2);
            sqlValues = sqlValues.Substring(0, sqlValues.Length - 2);
            // For example, if the type held only Id and VOID_, this returns INSERT INTO
            // [Forms2026].[1098-E] ([Id], [VOID_]) SELECT [Id], [VOID_] FROM @rows.
            return insertTop + sqlValues + " FROM @rows";
        }

        private string GetUpdateSql()
        {
            var requestedColumns = GetTableParameterColumnNames("Forms2026", "1098-E_tbl");
            HashSet<string> requestedColumnsHash = new HashSet<string>();

            foreach (var col in requestedColumns)
            {
                requestedColumnsHash.Add(col);
            }
            string updateColumns = "UPDATE a SET ";
            string fromTable = " FROM [Forms2026].[1098-E] a INNER JOIN @rows b ";
            string onClause = "ON a.[Id] = b.Id";

            if (requestedColumnsHash.Contains("VOID_"))
            {
                updateColumns += "a.[VOID_] = b.[VOID_], ";
            }
            if (requestedColumnsHash.Contains("CORRECTED_"))
            {
                updateColumns += "a.[CORRECTED_] = b.[CORRECTED_], ";
            }
            // Both TIN columns are overwritten together. A row first written without encryption
            // and updated with encryption on ends with an empty plain column and a filled _enc
            // column.
            if (requestedColumnsHash.Contains("BORROWERS_TIN_"))
            {
                updateColumns += "a.[BORROWERS_TIN_] = b.[BORROWERS_TIN_], ";
                updateColumns += "a.[BORROWERS_TIN__enc] = b.[BORROWERS_TIN__enc], ";
            }
            if (requestedColumnsHash.Contains("Student_loan_interest_"))
            {
                updateColumns += "a.[Student_loan_interest_] = b.[Student_loan_interest_], ";
            }
            if (requestedColumnsHash.Contains("BORROWERS_city_"))
            {
                updateColumns += "a.[BORROWERS_city_] = b.[BORROWERS_city_], ";
            }
            if (requestedColumnsHash.Contains("BORROWERS_state_"))
            {
                updateColumns += "a.[BORROWERS_state_] = b.[BORROWERS_state_], ";
            }
            if (requestedColumnsHash.Contains("BORROWERS_country_"))
            {
                updateColumns += "a.[BORROWERS_country_] = b.[BORROWERS_country_], ";
            }
            if (requestedColumnsHash.Contains("BORROWERS_ZIP_"))
            {
                updateColumns += "a.[BORROWERS_ZIP_] = b.[BORROWERS_ZIP_], ";
            }
            if (requestedColumnsHash.Contains("loan_origination_fees_"))
            {
                updateColumns += "a.[loan_origination_fees_] = b.[loan_origination_fees_], ";
            }
            if (requestedColumnsHash.Contains("Account_number_"))
            {
                updateColumns += "a.[Account_number_] = b.[Account_number_], ";
            }
            if (requestedColumnsHash.Contains("BORROWERS_email_"))
            {
                updateColumns += "a.[BORROWERS_email_] = b.[BORROWERS_email_], ";
            }
            if (requestedColumnsHash.Contains("BORROWERS_phone_"))
            {
                updateColumns += "a.[BORROWERS_phone_] = b.[BORROWERS_phone_], ";
            }
            if (requestedColumnsHash.Contains("LENDERS_telephone_number_"))
            {
                updateColumns += "a.[LENDERS_telephone_number_] = b.[LENDERS_telephone_number_], ";
            }
            if (requestedColumnsHash.Contains("LENDERS_country_"))
            {
                updateColumns += "a.[LENDERS_country_] = b.[LENDERS_country_], ";
            }
            if (requestedColumnsHash.Contains("LENDERS_contact_name_"))
            {
                updateColumns += "a.[LENDERS_contact_name_] = b.[LENDERS_contact_name_], ";
            }
            if (requestedColumnsHash.Contains("BORROWERS_suffix_"))
            {
                updateColumns += "a.[BORROWERS_suffix_] = b.[BORROWERS_suffix_], ";
            }
            if (requestedColumnsHash.Contains("BORROWERS_middle_"))
            {
                updateColumns += "a.[BORROWERS_middle_] = b.[BORROWERS_middle_], ";
            }
            if (requestedColumnsHash.Contains("BORROWERS_businessname_"))
            {
                updateColumns += "a.[BORROWERS_businessname_] = b.[BORROWERS_businessname_], ";
            }
            if (requestedColumnsHash.Contains("LENDERS_lastname_"))
            {
                updateColumns += "a.[LENDERS_lastname_] = b.[LENDERS_lastname_], ";
            }
            if (requestedColumnsHash.Contains("LENDERS_firstname_"))
            {
                updateColumns += "a.[LENDERS_firstname_] = b.[LENDERS_firstname_], ";
            }
            if (requestedColumnsHash.Contains("LENDERS_TIN_"))
            {
                updateColumns += "a.[LENDERS_TIN_] = b.[LENDERS_TIN_], ";
                updateColumns += "a.[LENDERS_TIN__enc] = b.[LENDERS_TIN__enc], ";
            }
            if (requestedColumnsHash.Contains("LENDERS_name1_"))
            {
                updateColumns += "a.[LENDERS_name1_] = b.[LENDERS_name1_], ";
            }
            if (requestedColumnsHash.Contains("LENDERS_city_"))
            {
                updateColumns += "a.[LENDERS_city_] = b.[LENDERS_city_], ";
            }
            if (requestedColumnsHash.Contains("LENDERS_state_"))
            {
                updateColumns += "a.[LENDERS_state_] = b.[LENDERS_state_], ";
            }
            if (requestedColumnsHash.Contains("LENDERS_postal_code_"))
            {
                updateColumns += "a.[LENDERS_postal_code_] = b.[LENDERS_postal_code_], ";
            }
            if (requestedColumnsHash.Contains("BORROWERS_name1_"))
            {
                updateColumns += "a.[BORROWERS_name1_] = b.[BORROWERS_name1_], ";
            }
            if (requestedColumnsHash.Contains("BORROWERS_name2_"))
            {
                updateColumns += "a.[BORROWERS_name2_] = b.[BORROWERS_name2_], ";
            }
            if (requestedColumnsHash.Contains("BORROWERS_address1_"))
            {
                updateColumns += "a.[BORROWERS_address1_] = b.[BORROWERS_address1_], ";
            }
            if (requestedColumnsHash.Contains("BORROWERS_address2_"))
            {
                updateColumns += "a.[BORROWERS_address2_] = b.[BORROWERS_address2_], ";
            }
            if (requestedColumnsHash.Contains("LENDERS_email_"))
            {
                updateColumns += "a.[LENDERS_email_] = b.[LENDERS_email_], ";
            }
            if (requestedColumnsHash.Contains("LENDERS_street_address1_"))
            {
                updateColumns += "a.[LENDERS_street_address1_] = b.[LENDERS_street_address1_], ";
            }
            if (requestedColumnsHash.Contains("LENDERS_street_address2_"))
            {
                updateColumns += "a.[LENDERS_street_address2_] = b.[LENDERS_street_address2_], ";
            }
            // Removes the final ", " after the last assignment.
            updateColumns = updateColumns.Substring(0, updateColumns.Length - 2);
            // For a type holding only Id and VOID_, this returns UPDATE a SET a.[VOID_] =
            // b.[VOID_] FROM [Forms2026].[1098-E] a INNER JOIN @rows b ON a.[Id] = b.Id.
            return updateColumns + fromTable + onClause;
        }

        private string GetSelectSql()
        {
            var requestedColumns = GetTableParameterColumnNames("Forms2026", "1098-E_tbl");
            HashSet<string> requestedColumnsHash = new HashSet<string>();

            foreach (var col in requestedColumns)
            {
                requestedColumnsHash.Add(col);
            }
            // Id is placed first but read by name in FindDataObjectUsingDataRow and
            // FillObjectFromDataRow, so its position does not matter to the mapping.
            string selectColumns = "SELECT a.[Id], ";
            string fromTable = " FROM [Forms2026].[1098-E] a INNER JOIN @rows b ";
            string onClause = "ON a.[Id] = b.Id";

            if (requestedColumnsHash.Contains("VOID_"))
            {
                selectColumns += "a.[VOID_], ";
            }
            if (requestedColumnsHash.Contains("CORRECTED_"))
            {
                selectColumns += "a.[CORRECTED_], ";
            }
            // Each _enc column is selected together with its plain column, so
            // FillObjectFromDataRow can fall back to it when decryption is on.
            if (requestedColumnsHash.Contains("BORROWERS_TIN_"))
            {
                selectColumns += "a.[BORROWERS_TIN_], ";
                selectColumns += "a.[BORROWERS_TIN__enc], ";
            }
            if (requestedColumnsHash.Contains("Student_loan_interest_"))
            {
                selectColumns += "a.[Student_loan_interest_], ";
            }
            if (requestedColumnsHash.Contains("BORROWERS_city_"))
            {
                selectColumns += "a.[BORROWERS_city_], ";
            }
            if (requestedColumnsHash.Contains("BORROWERS_state_"))
            {
                selectColumns += "a.[BORROWERS_state_], ";
            }
            if (requestedColumnsHash.Contains("BORROWERS_country_"))
            {
                selectColumns += "a.[BORROWERS_country_], ";
            }
            if (requestedColumnsHash.Contains("BORROWERS_ZIP_"))
            {
                selectColumns += "a.[BORROWERS_ZIP_], ";
            }
            if (requestedColumnsHash.Contains("loan_origination_fees_"))
            {
                selectColumns += "a.[loan_origination_fees_], ";
            }
            if (requestedColumnsHash.Contains("Account_number_"))
            {
                selectColumns += "a.[Account_number_], ";
            }
            if (requestedColumnsHash.Contains("BORROWERS_email_"))
            {
                selectColumns += "a.[BORROWERS_email_], ";
            }
            if (requestedColumnsHash.Contains("BORROWERS_phone_"))
            {
                selectColumns += "a.[BORROWERS_phone_], ";
            }
            if (requestedColumnsHash.Contains("LENDERS_telephone_number_"))
            {
                selectColumns += "a.[LENDERS_telephone_number_], ";
            }
            if (requestedColumnsHash.Contains("LENDERS_country_"))
            {
                selectColumns += "a.[LENDERS_country_], ";
            }
            if (requestedColumnsHash.Contains("LENDERS_contact_name_"))
            {
                selectColumns += "a.[LENDERS_contact_name_], ";
            }
            if (requestedColumnsHash.Contains("BORROWERS_suffix_"))
            {
                selectColumns += "a.[BORROWERS_suffix_], ";
            }
            if (requestedColumnsHash.Contains("BORROWERS_middle_"))
            {
                selectColumns += "a.[BORROWERS_middle_], ";
            }
            if (requestedColumnsHash.Contains("BORROWERS_businessname_"))
            {
                selectColumns += "a.[BORROWERS_businessname_], ";
            }
            if (requestedColumnsHash.Contains("LENDERS_lastname_"))
            {
                selectColumns += "a.[LENDERS_lastname_], ";
            }
            if (requestedColumnsHash.Contains("LENDERS_firstname_"))
            {
                selectColumns += "a.[LENDERS_firstname_], ";
            }
            if (requestedColumnsHash.Contains("LENDERS_TIN_"))
            {
                selectColumns += "a.[LENDERS_TIN_], ";
                selectColumns += "a.[LENDERS_TIN__enc], ";
            }
            if (requestedColumnsHash.Contains("LENDERS_name1_"))
            {
                selectColumns += "a.[LENDERS_name1_], ";
            }
            if (requestedColumnsHash.Contains("LENDERS_city_"))
            {
                selectColumns += "a.[LENDERS_city_], ";
            }
            if (requestedColumnsHash.Contains("LENDERS_state_"))
            {
                selectColumns += "a.[LENDERS_state_], ";
            }
            if (requestedColumnsHash.Contains("LENDERS_postal_code_"))
            {
                selectColumns += "a.[LENDERS_postal_code_], ";
            }
            if (requestedColumnsHash.Contains("BORROWERS_name1_"))
            {
                selectColumns += "a.[BORROWERS_name1_], ";
            }
            if (requestedColumnsHash.Contains("BORROWERS_name2_"))
            {
                selectColumns += "a.[BORROWERS_name2_], ";
            }
            if (requestedColumnsHash.Contains("BORROWERS_address1_"))
            {
                selectColumns += "a.[BORROWERS_address1_], ";
            }
            if (requestedColumnsHash.Contains("BORROWERS_address2_"))
            {
                selectColumns += "a.[BORROWERS_address2_], ";
            }
            if (requestedColumnsHash.Contains("LENDERS_email_"))
            {
                selectColumns += "a.[LENDERS_email_], ";
            }
            if (requestedColumnsHash.Contains("LENDERS_street_address1_"))
            {
                selectColumns += "a.[LENDERS_street_address1_], ";
            }
            if (requestedColumnsHash.Contains("LENDERS_street_address2_"))
            {
                selectColumns += "a.[LENDERS_street_address2_], ";
            }
            // Removes the trailing ", ". a.[Id] is always present, so the column list is never
            // empty.
            selectColumns = selectColumns.Substring(0, selectColumns.Length - 2);
            // For a type holding only Id and VOID_, this returns SELECT a.[Id], a.[VOID_] FROM
            // [Forms2026].[1098-E] a INNER JOIN @rows b ON a.[Id] = b.Id.
            return selectColumns + fromTable + onClause;
        }

        /// <summary>
        /// Deletes by Id join only. Its text does not depend on the table type's columns.
        /// </summary>
        private string GetDeleteSql()
        {
            string deleteTop = "DELETE a ";
            string fromTable = "FROM [Forms2026].[1098-E] a INNER JOIN @rows b ";
            string onClause = "ON a.[Id] = b.Id";
            // Returns DELETE a FROM [Forms2026].[1098-E] a INNER JOIN @rows b ON a.[Id] = b.Id.
            // Each table row is deleted once, however many @rows entries match it.
            return deleteTop + fromTable + onClause;
        }

        /// <summary>
        /// Static, so it is shared by every instance in the process and filled once by the first
        /// successful lookup.
        /// </summary>
        static List<string> _tableColumnNames = new List<string>();

        /// <summary>
        /// After the first call the cached list is returned whatever schema or type name is passed,
        /// and the database is not queried again. Column order follows column_id, which
        /// GetDataIntoTableValue relies on.
        /// </summary>
        public List<string> GetTableParameterColumnNames(string schemaName, string tableTypeName)
        {
            // An empty list counts as not cached, so a type with no columns is looked up again on
            // every call.
            if (_tableColumnNames.Count != 0)
            {
                // Returns the shared list itself, not a copy. A caller that changes the returned
                // list changes what every later call, in every instance, sees.
                return _tableColumnNames;
            }
            // The Select, Insert and Update SQL builders call this before the execute helpers run,
            // so a closed connection may first be opened here.
            if (_connection.State == ConnectionState.Closed)
            {
                _connection.Open();
            }
            List<string> results = new List<string>();
            // Joins the table type to its columns and its schema. Names are compared with the
            // server's collation, and the ORDER BY on column_id gives the type's declared column
            // order.
            string sql = @"SELECT c.name AS ColumnName
                FROM sys.table_types tt
                	INNER JOIN sys.columns c ON c.object_id = tt.type_table_object_id
                	INNER JOIN sys.schemas s ON tt.schema_id=s.schema_id
                WHERE tt.name=@tableTypeName
                	AND s.name=@schemaName
                	ORDER BY tt.name, c.column_id";
            using (SqlCommand command = new SqlCommand())
            {
                // Joins the caller's transaction for the same reason as the execute helpers, since
                // this metadata query runs on the same connection.
                if (_transaction != null)
                {
                    command.Transaction = _transaction;
                }
                command.Connection = _connection;
                command.CommandType = CommandType.Text;
                command.CommandText = sql;
                // The names are sent as parameters rather than concatenated into the text.
                command.Parameters.AddWithValue("tableTypeName", tableTypeName);
                command.Parameters.AddWithValue("schemaName", schemaName);
                using (SqlDataAdapter adapter = new SqlDataAdapter(command))
                {
                    DataSet dataSet = new DataSet();
                    adapter.Fill(dataSet);
                    DataTable dt = dataSet.Tables[0];
                    foreach (DataRow row in dt.Rows)
                    {
                        // Each name is added in the order the query returns it, which the ORDER BY
                        // fixes to column_id.
                        results.Add(row["ColumnName"].ToString()!);
                    }
                }
            }
            // Stored only after the whole read succeeds. An exception during the query leaves the
            // cache empty, so the next call queries again.
            _tableColumnNames = results;
            return results;
        }
        /// <summary>
        /// Holds the objects of the current call, keyed by Id. It is replaced on each Select,
        /// Update or Delete, so it must not be relied on across calls.
        /// </summary>
        private Dictionary<long, FireFormInterfaces.Forms2026.I_1098_E> _IdDataObjectDict = new Dictionary<long, FireFormInterfaces.Forms2026.I_1098_E>();

        private Dictionary<Guid, FireFormInterfaces.Forms2026.I_1098_E> _ObjectIdDataObjectDict = new Dictionary<Guid, FireFormInterfaces.Forms2026.I_1098_E>();
    }
}
