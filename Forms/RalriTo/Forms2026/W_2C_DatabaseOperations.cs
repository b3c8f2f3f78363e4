/*
 * Moves IW_2C objects to and from the [Forms2026].[W-2C] table by packing them into a DataTable
 * that is sent as the table-valued parameter @rows. Select, Insert, Update and Delete each check
 * the connection, keep only IW_2C items, build their SQL, fill the DataTable and run one command
 * on the connection and optional transaction given to SetConnection. Select then copies the result
 * rows back onto the same objects through an Id lookup. The SQL builders, the row builder and the
 * row reader all test names against one statically cached list of the table type's columns, which
 * keeps them in step. Two columns pass through optional encrypt and decrypt delegates.
 */
using System;
using System.Collections.Concurrent;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;
using System.Diagnostics.CodeAnalysis;
using System.Linq;
using System.Reflection;
using FireFormInterfaces;
using FireFormInterfaces.Forms2026;

namespace RalriTo.Forms2026
{
    /// <summary>
    /// One instance holds its connection, transaction, delegates and Id lookup as fields, and
    /// Select, Update and Delete replace that lookup on every call. Calls on one instance must
    /// therefore not overlap, since Select maps its rows through whichever lookup the latest call
    /// installed. The column list is different: it is static, so every instance in the process
    /// shares it once it is filled.
    /// </summary>
    [FormType("W-2C"), FormYear(2026), DataOperations]
    public class W_2C_DatabaseOperations : IDatabaseOperations
    {
        /// <summary>
        /// Static cache filled by GetTableParameterColumnNames. It stays empty until the first
        /// lookup finds columns, and is never cleared after that.
        /// </summary>
        private static List<string> _tableColumnNames = new List<string>();
        /// <summary>
        /// Maps each item's Id to the item itself for the current batch. FillDictionary replaces it
        /// on each Select, Update and Delete, and FindDataObjectUsingDataRow reads it while Select
        /// maps rows. Insert leaves it untouched, so after an Insert it still holds the objects of
        /// the previous Select, Update or Delete.
        /// </summary>
        private Dictionary<long, IW_2C> _IdDataObjectDict = new Dictionary<long, IW_2C>();
        private Dictionary<Guid, IW_2C> _ObjectIdDataObjectDict = new Dictionary<Guid, IW_2C>();
        /// <summary>
        /// Both are copied from the wrapper in SetConnection and used by every command this class
        /// creates, including the catalog lookup for the column list. The class opens the
        /// connection when it finds it closed, but no method here closes or disposes the connection
        /// or the transaction.
        /// </summary>
        private SqlConnection _connection;
        private SqlTransaction _transaction;
        private Func<string, string> _encrypt;
        private Func<string, string> _decrypt;
        private delegate void SetSqlParameters(SqlParameterCollection parameters, IW_2C data);

        /// <summary>
        /// Sets the functions used to encrypt and decrypt specific values
        /// </summary>
        /// <param name="encrypt">String incoming is the decrpyted string, function returns the encrpyted string</param>
        /// <param name="decrypt">String inoming is the encrypted string, function returns the decrypted string</param>
        public void SetEncryptionMethods(Func<string, string> encrypt, Func<string, string> decrypt)
        {
            // Either function may be null. A null encrypt stores plain text, and a null decrypt
            // reads only the plain columns.
            _encrypt = encrypt;
            _decrypt = decrypt;
        }

        /// <summary>
        /// Keeps the connection and transaction from the wrapper. A null Transaction means commands
        /// run without one.
        /// </summary>
        public void SetConnection(IDatabaseConnection connection)
        {
            // Reads both properties once and does not keep the wrapper. If the wrapper later moves
            // to a new transaction, call this again, or commands keep enlisting in the one
            // captured here. A null wrapper throws NullReferenceException on this line, and
            // nothing is stored.
            _connection = connection.Connection;
            _transaction = connection.Transaction;
        }

        /// <summary>
        /// Reloads the given items from the table by Id. Items that are not IW_2C are dropped
        /// before the query.
        /// </summary>
        public DatabaseOperationResult Select(List<object> dataItems)
        {
            // Checked before the SQL is built, because building it can need the connection for the
            // one-time column lookup. Without this check a missing connection would surface as a
            // NullReferenceException inside that lookup instead of the clear message.
            CheckConnection();

            // Built before the items are examined, so even an empty list triggers the column
            // lookup on first use in the process. Once the cache is filled, this is string work
            // only and makes no round trip to the server.
            var sql = GetSelectSql();
            // Indexes the items by Id so result rows can be mapped back to them. Duplicate Ids
            // make ToDictionary throw ArgumentException before any SQL runs.
            FillDictionary(ChangeListType(dataItems));
            // ChangeListType runs again and returns a second list, but it holds the same objects
            // that went into the dictionary, so filling the row for an Id updates the very object
            // the caller passed in. A list with no IW_2C items gives a DataTable with no rows, and
            // with nothing returned there is nothing to fill.
            return ExecuteData(ChangeListType(dataItems), sql);
        }

        /// <summary>
        /// Inserts the items in one statement for fewer than 1000 items. Otherwise it sends batches
        /// of at most 500. Example: 1200 items go as 500, 500 and 200.
        /// </summary>
        public DatabaseOperationResult Insert(List<object> dataItems)
        {
            // Insert is the one write path that skips FillDictionary, so duplicate Ids among the
            // items are not rejected in memory; they reach the INSERT exactly as sent.
            CheckConnection();

            // The same statement text serves the single-statement path and every chunk, since it
            // depends only on the cached column list and not on the items.
            var sql = GetInsertSql();
            // The count includes items that are not IW_2C, which ChangeListType filters out later.
            // So the threshold is tested on the unfiltered list.
            if (dataItems.Count < 1000)
                return ExecuteSql(ChangeListType(dataItems), sql, _connection, _transaction);

            // For larger amounts of records that need to be inserted, first split the list into
            //  chunks of at most 500 items and insert them one chunk at a time

            // Step 1 - collect the connection string from the opened connection
            var connectionString = _connection.ConnectionString;

            // Step 2 - chunk the data into pieces of 500 and process them
            var results = new ConcurrentBag<DatabaseOperationResult>();
            // All chunks run one after another on the same connection and transaction. A failed
            // chunk does not stop the later chunks from running.
            foreach (var chunk in dataItems.ChunkBy(500))
            {
                // Each chunk is filtered and sent as its own INSERT ... SELECT FROM @rows.
                var returnVal = ExecuteSql(ChangeListType(chunk), sql, _connection, _transaction);
                // Every chunk's result is kept, failed or not, so the loop runs to the end after
                // an error. Example: with 1200 items and a failure in the second chunk, the third
                // chunk of 200 is still sent. A throw while building a chunk's rows is different:
                // it escapes ExecuteSql, stops this loop, and leaves earlier chunks already
                // executed.
                results.Add(returnVal);
            }

            // Step 3 - check the results for any errors
            foreach (var item in results)
                if (!item.Success)
                    return item;

            // When every chunk succeeded, any one success is returned, since they all carry the
            // same values.
            results.TryTake(out var result);
            // This branch runs only with at least 1000 items, so with chunks of at most 500 the
            // bag holds at least two results and TryTake yields one. ConcurrentBag does not
            // promise insertion order when enumerated, so when several chunks fail, the failure
            // returned by the loop above need not belong to the earliest chunk.
            return result;
        }

        /// <summary>
        /// Overwrites every table-type column of matching rows with the item's values. Rows are
        /// matched by Id, and Ids not in the table are ignored.
        /// </summary>
        public DatabaseOperationResult Update(List<object> dataItems)
        {
            // Needs the same precondition as Select: GetUpdateSql may query the catalog on this
            // connection the first time the column list is needed.
            CheckConnection();

            // Because the shared row builder runs the encrypt delegate, an Update made with
            // encryption set moves each Employers_FED_EIN_ and Employees_SSN_ value into its _enc
            // column and writes an empty string to the plain one. An Update made without it does
            // the reverse.
            var sql = GetUpdateSql();
            // Duplicate Ids throw here, before any SQL runs.
            FillDictionary(ChangeListType(dataItems));
            // Success means the statement ran without error, not that any row matched; ExecuteSql
            // discards the affected-row count, so a batch whose Ids are all missing from the table
            // also reports success.
            return ExecuteSql(ChangeListType(dataItems), sql, _connection, _transaction);
        }

        public DatabaseOperationResult Delete(List<object> dataItems)
        {
            CheckConnection();

            // The DELETE text needs no column list, so building it never triggers the catalog
            // lookup; GetDataIntoTableValue inside ExecuteSql still reads the list.
            var sql = GetDeleteSql();
            FillDictionary(ChangeListType(dataItems));
            // Full rows are built here as well, so a table type lacking an _enc companion, a value
            // a column type rejects, or a throwing encrypt delegate stops a Delete with an
            // exception even though only Id is used.
            return ExecuteSql(ChangeListType(dataItems), sql, _connection, _transaction);
        }

        /// <summary>
        /// Keeps only items implementing IW_2C, in their original order. Other items are dropped
        /// without error. A null item throws on GetType.
        /// </summary>
        private List<IW_2C> ChangeListType(List<object> objects)
        {
            // IsAssignableFrom on the runtime type accepts any class or struct that implements
            // IW_2C, so subclasses and other implementations all pass.
            var convertType = typeof(IW_2C);
            // Example: the list [W-2C item A, a string, W-2C item B] yields [A, B]. ToList forces
            // the lazy Where at once, so a null element throws a NullReferenceException here,
            // before any SQL is built or sent.
            return objects.Where(q => convertType.IsAssignableFrom(q.GetType())).Select(q => (IW_2C)q).ToList();
        }

        /// <summary>
        /// Same filter as ChangeListType, but the objects are returned uncast.
        /// </summary>
        public List<object> ExtractOperableItems(List<object> objects)
        {
            // Returns the same references in input order, typed as object, so the result can be
            // passed straight back into Select, Insert, Update or Delete. It needs no connection
            // and touches no state.
            var convertType = typeof(IW_2C);
            // Example: an empty input, or one with no IW_2C items, returns an empty list; a null
            // element throws on GetType, as in ChangeListType.
            return objects.Where(q => convertType.IsAssignableFrom(q.GetType())).ToList();
        }

        /// <summary>
        /// Every public data operation needs SetConnection first. This only checks the connection,
        /// not the transaction.
        /// </summary>
        private void CheckConnection()
        {
            // Throws a plain Exception, so callers catching a narrower exception type will not see
            // it. A connection that was set but has since been closed passes this check, because
            // the execute methods reopen it.
            if (_connection == null)
                throw new Exception("SetConnection must be called before other methods");
        }

        /// <summary>
        /// Empties the current Id lookup in place. FillDictionary calls this and then assigns a new
        /// dictionary, so the dictionary emptied is the outgoing one.
        /// </summary>
        private void ClearDictionaries()
        {
            _IdDataObjectDict.Clear();
        }

        /// <summary>
        /// Replaces the lookup with a fresh dictionary for the current batch. Ids must be unique
        /// within dataItems.
        /// </summary>
        private void FillDictionary(List<IW_2C> dataItems)
        {
            // If ToDictionary then throws on a duplicate Id, the lookup has already been emptied,
            // so the instance is left with an empty lookup rather than the previous batch.
            ClearDictionaries();

            // Example: items with Ids 5, 9 and 5 throw ArgumentException on the second 5, and the
            // Select, Update or Delete never reaches its data statement. An Id of 0 or a negative
            // Id is indexed like any other value.
            _IdDataObjectDict = dataItems.ToDictionary(x => x.Id, x => x);
        }

        private DatabaseOperationResult ExecuteData(List<IW_2C> dataItems, string sql)
        {
            // The connection is opened here if it is closed, and it is not closed again in this
            // method. The caller owns its lifetime.
            if (_connection.State == ConnectionState.Closed)
                _connection.Open();

            DatabaseOperationResult result;
            // The command lives only for this call and is disposed when the using block ends,
            // after the adapter inside the try has been disposed.
            using (var cmd = new SqlCommand())
            {
                // The command must enlist in the caller's transaction when there is one. SqlClient
                // rejects a command without it on a connection that has a pending transaction.
                if (_transaction != null)
                    cmd.Transaction = _transaction;
                // Uses the class fields directly, whereas ExecuteSql receives its connection and
                // transaction as arguments; both end up on the same objects.
                cmd.Connection = _connection;
                cmd.CommandType = CommandType.Text;
                // The text from GetSelectSql holds only bracketed column names and the @rows name,
                // so the single table parameter added below is the only parameter it needs.
                cmd.CommandText = sql;

                // Built before the try, as in ExecuteSql, so an error while building rows is
                // thrown to the caller instead of becoming a failed result. Select sends full rows
                // too, so every column of @rows is filled and the encrypt delegate runs on every
                // item.
                var dtvalue = GetDataIntoTableValue(dataItems);

                // The table-valued type named here must be the same one
                // GetTableParameterColumnNames reads, or the DataTable columns will not line up
                // with it.
                var tableParameter = new SqlParameter("@rows", SqlDbType.Structured)
                {
                    Value = dtvalue,
                    TypeName = "Forms2026.W-2C_tbl"
                };
                cmd.Parameters.Add(tableParameter);

                try
                {
                    // A data adapter is used instead of a reader, so every result row is buffered
                    // into the DataSet before the loop below changes any object.
                    using(var adapter = new SqlDataAdapter(cmd))
                    {
                        DataSet ds = new DataSet();
                        // Fill runs the command; because the connection is already open, it leaves
                        // it open afterwards. A server error, an unknown table type or a
                        // conversion failure in @rows surfaces here and is caught below.
                        adapter.Fill(ds);

                        // The SELECT is one statement, so its rows are in the first table.
                        // Example: items with Ids 4, 7 and 11 give three rows when all three
                        // exist; if Id 7 is not in the table, two rows come back and item 7 keeps
                        // its in-memory values.
                        var results = ds.Tables[0];
                        foreach (DataRow row in results.Rows)
                        {
                            // Result rows are matched to objects through _IdDataObjectDict, which
                            // the caller must have filled for this batch.
                            var dataObject = FindDataObjectUsingDataRow(row);
                            // A throw here ends the loop; objects already filled from earlier rows
                            // keep their new values, since nothing in memory is rolled back.
                            if (dataObject == null)
                                throw new Exception("Value not found when mapping results");

                            // Objects are filled in the order the server returns rows, not in list
                            // order.
                            FillObjectFromDataRow(row, dataObject);
                        }
                    }

					// If we make it here, it was successful
                    result = new DatabaseOperationResult(true, null, "");
						   
                }
                catch (Exception ex)
                {
                    // The failure is returned as a result instead of thrown. The using block
                    // disposes only the command; the connection stays open.
                    result = new DatabaseOperationResult(false, ex, sql);
                }
            }

            // Success means the query ran and every returned row found its item; it does not mean
            // every item was found in the table.
            return result;
        }

        /// <summary>
        /// Returns null when the Id is not among the items passed in. That makes ExecuteData fail.
        /// </summary>
        private IW_2C FindDataObjectUsingDataRow(DataRow row)
        {
            // Same cast rule as FillObjectFromDataRow: Id must come back as bigint.
            var id = (long)row["Id"];
            // Keys are longs and the cast above already forces the row value to long, so the
            // lookup compares Ids exactly, with no conversion between integer types.
            if (_IdDataObjectDict.ContainsKey(id))
                return _IdDataObjectDict[id];

            return null;
        }

        /// <summary>
        /// Copies one result row into the matching object. A field is touched only when its column
        /// is in the table type, so fields outside the type keep their in-memory values.
        /// </summary>
        private void FillObjectFromDataRow(DataRow row, IW_2C dataObject)
        {
            // Uses the cached column list, so the fields read here are the same ones GetSelectSql
            // selected.
            var colNames = GetTableParameterColumnNames("Forms2026", "W-2C_tbl");
            // A new set is built for every row, but from the cached list, so after the first
            // lookup this makes no query. The set gives constant-time membership tests for the
            // many checks below.
            var colNameHash = new HashSet<string>();
            foreach (var col in colNames)
                colNameHash.Add(col);

            // The cast requires Id to come back as a 64-bit integer (bigint). Any other type
            // throws InvalidCastException, which ExecuteData turns into a failed result.
            dataObject.Id = (long)row["Id"];

            // The encrypted column is read only when a decrypt function is set. Then GetSelectSql
            // must also have returned Employers_FED_EIN__enc.
            if (colNameHash.Contains("Employers_FED_EIN_"))
            {
                if (_decrypt != null)
                {
                    // A non-blank plain value wins. Only when the plain column is null, empty or
                    // whitespace is the encrypted column decrypted, so rows saved before
                    // encryption was turned on still load.
                    if (!string.IsNullOrWhiteSpace(row.Field<string>("Employers_FED_EIN_")))
                        dataObject.Employers_FED_EIN_ = row.Field<string>("Employers_FED_EIN_");
                    else
                        dataObject.Employers_FED_EIN_ = _decrypt(row.Field<string>("Employers_FED_EIN__enc"));
                }
                else
                    dataObject.Employers_FED_EIN_ = row.Field<string>("Employers_FED_EIN_");
            }
            // Field<string> returns null for a DBNull cell, so a stored NULL clears the property
            // rather than leaving its previous value. Text is copied as stored, without trimming.
            if (colNameHash.Contains("Employers_name_"))
                dataObject.Employers_name_ = row.Field<string>("Employers_name_");
            if (colNameHash.Contains("Employers_address1_"))
                dataObject.Employers_address1_ = row.Field<string>("Employers_address1_");
            if (colNameHash.Contains("Employers_address2_"))
                dataObject.Employers_address2_ = row.Field<string>("Employers_address2_");
            if (colNameHash.Contains("Employers_country_"))
                dataObject.Employers_country_ = row.Field<string>("Employers_country_");
            if (colNameHash.Contains("Employers_city_"))
                dataObject.Employers_city_ = row.Field<string>("Employers_city_");
            if (colNameHash.Contains("Employers_state_"))
                dataObject.Employers_state_ = row.Field<string>("Employers_state_");
            if (colNameHash.Contains("Employers_code_"))
                dataObject.Employers_code_ = row.Field<string>("Employers_code_");
            if (colNameHash.Contains("Employers_phone_"))
                dataObject.Employers_phone_ = row.Field<string>("Employers_phone_");
            if (colNameHash.Contains("Employers_email_"))
                dataObject.Employers_email_ = row.Field<string>("Employers_email_");
            if (colNameHash.Contains("Employers_contact_name_"))
                dataObject.Employers_contact_name_ = row.Field<string>("Employers_contact_name_");
            // Same fallback as the employer identifier: use the plain SSN when present, otherwise
            // decrypt Employees_SSN__enc.
            if (colNameHash.Contains("Employees_SSN_"))
            {
                if (_decrypt != null)
                {
                    if (!string.IsNullOrWhiteSpace(row.Field<string>("Employees_SSN_")))
                        dataObject.Employees_SSN_ = row.Field<string>("Employees_SSN_");
                    else
                        dataObject.Employees_SSN_ = _decrypt(row.Field<string>("Employees_SSN__enc"));
                }
                else
                    dataObject.Employees_SSN_ = row.Field<string>("Employees_SSN_");
            }
            // Each assignment reads its own column by name, so the order of these blocks need not
            // match the SELECT order or the column_id order; it differs from both without effect.
            if (colNameHash.Contains("Employees_first_"))
                dataObject.Employees_first_ = row.Field<string>("Employees_first_");
            if (colNameHash.Contains("Initiat_"))
                dataObject.Initiat_ = row.Field<string>("Initiat_");
            if (colNameHash.Contains("Employees_last_"))
                dataObject.Employees_last_ = row.Field<string>("Employees_last_");
            if (colNameHash.Contains("Suff_"))
                dataObject.Suff_ = row.Field<string>("Suff_");
            if (colNameHash.Contains("Employees_address1_"))
                dataObject.Employees_address1_ = row.Field<string>("Employees_address1_");
            if (colNameHash.Contains("Employees_address2_"))
                dataObject.Employees_address2_ = row.Field<string>("Employees_address2_");
            if (colNameHash.Contains("Employees_country_"))
                dataObject.Employees_country_ = row.Field<string>("Employees_country_");
            if (colNameHash.Contains("Employees_city_"))
                dataObject.Employees_city_ = row.Field<string>("Employees_city_");
            if (colNameHash.Contains("Employees_state_"))
                dataObject.Employees_state_ = row.Field<string>("Employees_state_");
            if (colNameHash.Contains("Employees_code_"))
                dataObject.Employees_code_ = row.Field<string>("Employees_code_");
            if (colNameHash.Contains("Employees_phone_"))
                dataObject.Employees_phone_ = row.Field<string>("Employees_phone_");
            if (colNameHash.Contains("Employees_email_"))
                dataObject.Employees_email_ = row.Field<string>("Employees_email_");
            // Field<decimal?> returns null for a DBNull cell. The column must hold a decimal, or
            // the call throws InvalidCastException.
            if (colNameHash.Contains("Wages_tips_prev_"))
                dataObject.Wages_tips_prev_ = row.Field<decimal?>("Wages_tips_prev_");
            if (colNameHash.Contains("Wages_tips_corr_"))
                dataObject.Wages_tips_corr_ = row.Field<decimal?>("Wages_tips_corr_");
            if (colNameHash.Contains("Federal_tax_withheld_prev_"))
                dataObject.Federal_tax_withheld_prev_ = row.Field<decimal?>("Federal_tax_withheld_prev_");
            if (colNameHash.Contains("Federal_tax_withheld_corr_"))
                dataObject.Federal_tax_withheld_corr_ = row.Field<decimal?>("Federal_tax_withheld_corr_");
            if (colNameHash.Contains("Social_security_wages_prev_"))
                dataObject.Social_security_wages_prev_ = row.Field<decimal?>("Social_security_wages_prev_");
            if (colNameHash.Contains("Social_security_wages_corr_"))
                dataObject.Social_security_wages_corr_ = row.Field<decimal?>("Social_security_wages_corr_");
            if (colNameHash.Contains("Social_security_withheld_prev_"))
                dataObject.Social_security_withheld_prev_ = row.Field<decimal?>("Social_security_withheld_prev_");
            if (colNameHash.Contains("Social_security_withheld_corr_"))
                dataObject.Social_security_withheld_corr_ = row.Field<decimal?>("Social_security_withheld_corr_");
            if (colNameHash.Contains("Medicare_wages_prev_"))
                dataObject.Medicare_wages_prev_ = row.Field<decimal?>("Medicare_wages_prev_");
            if (colNameHash.Contains("Medicare_wages_corr_"))
                dataObject.Medicare_wages_corr_ = row.Field<decimal?>("Medicare_wages_corr_");
            if (colNameHash.Contains("Social_security_tips_prev_"))
                dataObject.Social_security_tips_prev_ = row.Field<decimal?>("Social_security_tips_prev_");
            if (colNameHash.Contains("Social_security_tips_corr_"))
                dataObject.Social_security_tips_corr_ = row.Field<decimal?>("Social_security_tips_corr_");
            if (colNameHash.Contains("Medicare_tax_withheld_prev_"))
                dataObject.Medicare_tax_withheld_prev_ = row.Field<decimal?>("Medicare_tax_withheld_prev_");
            if (colNameHash.Contains("Medicare_tax_withheld_corr_"))
                dataObject.Medicare_tax_withheld_corr_ = row.Field<decimal?>("Medicare_tax_withheld_corr_");
            if (colNameHash.Contains("Allocated_tips_prev_"))
                dataObject.Allocated_tips_prev_ = row.Field<decimal?>("Allocated_tips_prev_");
            if (colNameHash.Contains("Allocated_tips_corr_"))
                dataObject.Allocated_tips_corr_ = row.Field<decimal?>("Allocated_tips_corr_");
            if (colNameHash.Contains("Dependent_care_prev_"))
                dataObject.Dependent_care_prev_ = row.Field<decimal?>("Dependent_care_prev_");
            if (colNameHash.Contains("Dependent_care_corr_"))
                dataObject.Dependent_care_corr_ = row.Field<decimal?>("Dependent_care_corr_");
            if (colNameHash.Contains("Nonqualified_457_prev_"))
                dataObject.Nonqualified_457_prev_ = row.Field<decimal?>("Nonqualified_457_prev_");
            if (colNameHash.Contains("Nonqualified_457_corr_"))
                dataObject.Nonqualified_457_corr_ = row.Field<decimal?>("Nonqualified_457_corr_");
            // The code and amount of each lettered _12_ pair are read independently, as string and
            // decimal?, so a code with a null amount, or the reverse, loads exactly as stored with
            // no check between them.
            if (colNameHash.Contains("_12_code_a_prev_"))
                dataObject._12_code_a_prev_ = row.Field<string>("_12_code_a_prev_");
            if (colNameHash.Contains("_12_code_a_corr_"))
                dataObject._12_code_a_corr_ = row.Field<string>("_12_code_a_corr_");
            if (colNameHash.Contains("_12_prev_amt_a_"))
                dataObject._12_prev_amt_a_ = row.Field<decimal?>("_12_prev_amt_a_");
            if (colNameHash.Contains("_12_corr_amt_a_"))
                dataObject._12_corr_amt_a_ = row.Field<decimal?>("_12_corr_amt_a_");
            if (colNameHash.Contains("_12_code_b_prev_"))
                dataObject._12_code_b_prev_ = row.Field<string>("_12_code_b_prev_");
            if (colNameHash.Contains("_12_code_b_corr_"))
                dataObject._12_code_b_corr_ = row.Field<string>("_12_code_b_corr_");
            if (colNameHash.Contains("_12_prev_amt_b_"))
                dataObject._12_prev_amt_b_ = row.Field<decimal?>("_12_prev_amt_b_");
            if (colNameHash.Contains("_12_corr_amt_b_"))
                dataObject._12_corr_amt_b_ = row.Field<decimal?>("_12_corr_amt_b_");
            if (colNameHash.Contains("_12_code_c_prev_"))
                dataObject._12_code_c_prev_ = row.Field<string>("_12_code_c_prev_");
            if (colNameHash.Contains("_12_code_c_corr_"))
                dataObject._12_code_c_corr_ = row.Field<string>("_12_code_c_corr_");
            if (colNameHash.Contains("_12_prev_amt_c_"))
                dataObject._12_prev_amt_c_ = row.Field<decimal?>("_12_prev_amt_c_");
            if (colNameHash.Contains("_12_corr_amt_c_"))
                dataObject._12_corr_amt_c_ = row.Field<decimal?>("_12_corr_amt_c_");
            if (colNameHash.Contains("_12_code_d_prev_"))
                dataObject._12_code_d_prev_ = row.Field<string>("_12_code_d_prev_");
            if (colNameHash.Contains("_12_code_d_corr_"))
                dataObject._12_code_d_corr_ = row.Field<string>("_12_code_d_corr_");
            if (colNameHash.Contains("_12_prev_amt_d_"))
                dataObject._12_prev_amt_d_ = row.Field<decimal?>("_12_prev_amt_d_");
            if (colNameHash.Contains("_12_corr_amt_d_"))
                dataObject._12_corr_amt_d_ = row.Field<decimal?>("_12_corr_amt_d_");
            // Field<bool?> requires a bit column. Null cells become null.
            if (colNameHash.Contains("Statutory_employee_prev_"))
                dataObject.Statutory_employee_prev_ = row.Field<bool?>("Statutory_employee_prev_");
            if (colNameHash.Contains("Statutory_employee_corr_"))
                dataObject.Statutory_employee_corr_ = row.Field<bool?>("Statutory_employee_corr_");
            if (colNameHash.Contains("Retirement_plan_prev_"))
                dataObject.Retirement_plan_prev_ = row.Field<bool?>("Retirement_plan_prev_");
            if (colNameHash.Contains("Retirement_plan_corr_"))
                dataObject.Retirement_plan_corr_ = row.Field<bool?>("Retirement_plan_corr_");
            if (colNameHash.Contains("Thirdparty_sick_pay_prev_"))
                dataObject.Thirdparty_sick_pay_prev_ = row.Field<bool?>("Thirdparty_sick_pay_prev_");
            if (colNameHash.Contains("Thirdparty_sick_pay_corr_"))
                dataObject.Thirdparty_sick_pay_corr_ = row.Field<bool?>("Thirdparty_sick_pay_corr_");
            // The Other_ groups follow the same split: letters a, b and c each have a text part
            // and an amount part, for prev and corr, read as string and decimal? respectively.
            if (colNameHash.Contains("Other_prev_a_"))
                dataObject.Other_prev_a_ = row.Field<string>("Other_prev_a_");
            if (colNameHash.Contains("Other_corr_a_"))
                dataObject.Other_corr_a_ = row.Field<string>("Other_corr_a_");
            if (colNameHash.Contains("Other_amt_prev_a_"))
                dataObject.Other_amt_prev_a_ = row.Field<decimal?>("Other_amt_prev_a_");
            if (colNameHash.Contains("Other_amt_corr_a_"))
                dataObject.Other_amt_corr_a_ = row.Field<decimal?>("Other_amt_corr_a_");
            if (colNameHash.Contains("Other_prev_b_"))
                dataObject.Other_prev_b_ = row.Field<string>("Other_prev_b_");
            if (colNameHash.Contains("Other_corr_b_"))
                dataObject.Other_corr_b_ = row.Field<string>("Other_corr_b_");
            if (colNameHash.Contains("Other_amt_prev_b_"))
                dataObject.Other_amt_prev_b_ = row.Field<decimal?>("Other_amt_prev_b_");
            if (colNameHash.Contains("Other_amt_corr_b_"))
                dataObject.Other_amt_corr_b_ = row.Field<decimal?>("Other_amt_corr_b_");
            if (colNameHash.Contains("Other_prev_c_"))
                dataObject.Other_prev_c_ = row.Field<string>("Other_prev_c_");
            if (colNameHash.Contains("Other_corr_c_"))
                dataObject.Other_corr_c_ = row.Field<string>("Other_corr_c_");
            if (colNameHash.Contains("Other_amt_prev_c_"))
                dataObject.Other_amt_prev_c_ = row.Field<decimal?>("Other_amt_prev_c_");
            if (colNameHash.Contains("Other_amt_corr_c_"))
                dataObject.Other_amt_corr_c_ = row.Field<decimal?>("Other_amt_corr_c_");
            // The four TTOC_ columns are plain text, read as stored; none has an encrypted
            // companion, so _decrypt never applies to them.
            if (colNameHash.Contains("TTOC_prev_1_"))
                dataObject.TTOC_prev_1_ = row.Field<string>("TTOC_prev_1_");
            if (colNameHash.Contains("TTOC_prev_2_"))
                dataObject.TTOC_prev_2_ = row.Field<string>("TTOC_prev_2_");
            if (colNameHash.Contains("TTOC_corr_1_"))
                dataObject.TTOC_corr_1_ = row.Field<string>("TTOC_corr_1_");
            if (colNameHash.Contains("TTOC_corr_2_"))
                dataObject.TTOC_corr_2_ = row.Field<string>("TTOC_corr_2_");
            // The State_, Employers_state_ID_, Local_ and Locality_ fields come as two parallel
            // blocks, a and b, each name tested on its own, so a column present in the type for
            // block a is not assumed for block b.
            if (colNameHash.Contains("State_prev_a_"))
                dataObject.State_prev_a_ = row.Field<string>("State_prev_a_");
            if (colNameHash.Contains("State_corr_a_"))
                dataObject.State_corr_a_ = row.Field<string>("State_corr_a_");
            // State ID numbers are read through Field<string>, so the column must be a character
            // type, and any leading zeros stored there survive the read.
            if (colNameHash.Contains("Employers_state_ID_prev_no_a_"))
                dataObject.Employers_state_ID_prev_no_a_ = row.Field<string>("Employers_state_ID_prev_no_a_");
            if (colNameHash.Contains("Employers_state_ID_corr_no_a_"))
                dataObject.Employers_state_ID_corr_no_a_ = row.Field<string>("Employers_state_ID_corr_no_a_");
            if (colNameHash.Contains("State_wages_tips_prev_a_"))
                dataObject.State_wages_tips_prev_a_ = row.Field<decimal?>("State_wages_tips_prev_a_");
            if (colNameHash.Contains("State_wages_tips_corr_a_"))
                dataObject.State_wages_tips_corr_a_ = row.Field<decimal?>("State_wages_tips_corr_a_");
            if (colNameHash.Contains("State_income_tax_prev_a_"))
                dataObject.State_income_tax_prev_a_ = row.Field<decimal?>("State_income_tax_prev_a_");
            if (colNameHash.Contains("State_income_tax_corr_a_"))
                dataObject.State_income_tax_corr_a_ = row.Field<decimal?>("State_income_tax_corr_a_");
            if (colNameHash.Contains("Local_wages_tips_prev_a_"))
                dataObject.Local_wages_tips_prev_a_ = row.Field<decimal?>("Local_wages_tips_prev_a_");
            if (colNameHash.Contains("Local_wages_tips_corr_a_"))
                dataObject.Local_wages_tips_corr_a_ = row.Field<decimal?>("Local_wages_tips_corr_a_");
            if (colNameHash.Contains("Local_income_tax_prev_a_"))
                dataObject.Local_income_tax_prev_a_ = row.Field<decimal?>("Local_income_tax_prev_a_");
            if (colNameHash.Contains("Local_income_tax_corr_a_"))
                dataObject.Local_income_tax_corr_a_ = row.Field<decimal?>("Local_income_tax_corr_a_");
            if (colNameHash.Contains("Locality_name_prev_a_"))
                dataObject.Locality_name_prev_a_ = row.Field<string>("Locality_name_prev_a_");
            if (colNameHash.Contains("Locality_name_corr_a_"))
                dataObject.Locality_name_corr_a_ = row.Field<string>("Locality_name_corr_a_");
            if (colNameHash.Contains("State_prev_b_"))
                dataObject.State_prev_b_ = row.Field<string>("State_prev_b_");
            if (colNameHash.Contains("State_corr_b_"))
                dataObject.State_corr_b_ = row.Field<string>("State_corr_b_");
            if (colNameHash.Contains("Employers_state_ID_prev_no_b_"))
                dataObject.Employers_state_ID_prev_no_b_ = row.Field<string>("Employers_state_ID_prev_no_b_");
            if (colNameHash.Contains("Employers_state_ID_corr_no_b_"))
                dataObject.Employers_state_ID_corr_no_b_ = row.Field<string>("Employers_state_ID_corr_no_b_");
            if (colNameHash.Contains("State_wages_tips_prev_b_"))
                dataObject.State_wages_tips_prev_b_ = row.Field<decimal?>("State_wages_tips_prev_b_");
            if (colNameHash.Contains("State_wages_tips_corr_b_"))
                dataObject.State_wages_tips_corr_b_ = row.Field<decimal?>("State_wages_tips_corr_b_");
            if (colNameHash.Contains("State_income_tax_prev_b_"))
                dataObject.State_income_tax_prev_b_ = row.Field<decimal?>("State_income_tax_prev_b_");
            if (colNameHash.Contains("State_income_tax_corr_b_"))
                dataObject.State_income_tax_corr_b_ = row.Field<decimal?>("State_income_tax_corr_b_");
            if (colNameHash.Contains("Local_wages_tips_prev_b_"))
                dataObject.Local_wages_tips_prev_b_ = row.Field<decimal?>("Local_wages_tips_prev_b_");
            if (colNameHash.Contains("Local_wages_tips_corr_b_"))
                dataObject.Local_wages_tips_corr_b_ = row.Field<decimal?>("Local_wages_tips_corr_b_");
            if (colNameHash.Contains("Local_income_tax_prev_b_"))
                dataObject.Local_income_tax_prev_b_ = row.Field<decimal?>("Local_income_tax_prev_b_");
            if (colNameHash.Contains("Local_income_tax_corr_b_"))
                dataObject.Local_income_tax_corr_b_ = row.Field<decimal?>("Local_income_tax_corr_b_");
            if (colNameHash.Contains("Locality_name_prev_b_"))
                dataObject.Locality_name_prev_b_ = row.Field<string>("Locality_name_prev_b_");
            if (colNameHash.Contains("Locality_name_corr_b_"))
                dataObject.Locality_name_corr_b_ = row.Field<string>("Locality_name_corr_b_");
            // The Kind_of_ columns are text and are copied as stored, with no check against a set
            // of allowed values.
            if (colNameHash.Contains("Kind_of_Payer_Previous_"))
                dataObject.Kind_of_Payer_Previous_ = row.Field<string>("Kind_of_Payer_Previous_");
            if (colNameHash.Contains("Kind_of_Payer_Corrected_"))
                dataObject.Kind_of_Payer_Corrected_ = row.Field<string>("Kind_of_Payer_Corrected_");
            if (colNameHash.Contains("Kind_of_Employer_Previous_"))
                dataObject.Kind_of_Employer_Previous_ = row.Field<string>("Kind_of_Employer_Previous_");
            if (colNameHash.Contains("Kind_of_Employer_Corrected_"))
                dataObject.Kind_of_Employer_Corrected_ = row.Field<string>("Kind_of_Employer_Corrected_");
            // Corrected_SSN_ is a bit column read as bool?. Employees_prev_SSN_ below is plain
            // text with no _enc companion, so the decrypt delegate is never applied to it.
            if (colNameHash.Contains("Corrected_SSN_"))
                dataObject.Corrected_SSN_ = row.Field<bool?>("Corrected_SSN_");
            if (colNameHash.Contains("Employees_prev_SSN_"))
                dataObject.Employees_prev_SSN_ = row.Field<string>("Employees_prev_SSN_");
            if (colNameHash.Contains("Employees_prev_name_"))
                dataObject.Employees_prev_name_ = row.Field<string>("Employees_prev_name_");
            if (colNameHash.Contains("Prev_Initiat_"))
                dataObject.Prev_Initiat_ = row.Field<string>("Prev_Initiat_");
            if (colNameHash.Contains("Employees_prev_last_"))
                dataObject.Employees_prev_last_ = row.Field<string>("Employees_prev_last_");
            if (colNameHash.Contains("Prev_suff_"))
                dataObject.Prev_suff_ = row.Field<string>("Prev_suff_");
            // Tax_year_ is read as a string, so the column must be a character type; a numeric
            // column would make Field<string> throw InvalidCastException, which ExecuteData
            // reports as a failed result.
            if (colNameHash.Contains("Tax_year_"))
                dataObject.Tax_year_ = row.Field<string>("Tax_year_");
        }

        private DatabaseOperationResult ExecuteSql(List<IW_2C> dataItems, string sql, SqlConnection connection, SqlTransaction transaction)
        {
            // Opens the connection if needed and leaves it open for the caller.
            if (connection.State == ConnectionState.Closed)
                connection.Open();

            DatabaseOperationResult result;
            using (var cmd = new SqlCommand())
            {
                // Commands enlist in the transaction so that all chunks of a large insert commit
                // or roll back together with the caller's work.
                if (transaction != null)
                    cmd.Transaction = transaction;
                // The command is bound to the given connection; if a transaction was set above, it
                // must belong to this same connection, or SqlClient rejects the command when it
                // executes.
                cmd.Connection = connection;
                cmd.CommandType = CommandType.Text;
                cmd.CommandText = sql;

                // Rows are built before the try, so failures while building them, such as a
                // missing _enc column, a value a column type rejects, or an exception from the
                // encrypt delegate, are thrown to the caller rather than returned as a failed
                // result.
                var dtvalue = GetDataIntoTableValue(dataItems);

                // SqlDbType.Structured with a TypeName is how SqlClient passes a DataTable as a
                // table-valued parameter; the schema-qualified type name must resolve on the
                // server in the connection's database.
                var tableParameter = new SqlParameter("@rows", SqlDbType.Structured)
                {
                    Value = dtvalue,
                    TypeName = "Forms2026.W-2C_tbl"
                };
                // The parameter name @rows is the one all four SQL builders join or select from,
                // so renaming it means changing each of their FROM and JOIN clauses as well.
                cmd.Parameters.Add(tableParameter);

                try
                {
                    // The affected-row count is discarded, so an UPDATE or DELETE that matches
                    // nothing still reports success. Constraint violations, server-side conversion
                    // errors and timeouts all land in the catch below.
                    cmd.ExecuteNonQuery();
					
                    // If we make it here, it was successful
                    result = new DatabaseOperationResult(true, null, "");
                }
                catch (Exception ex)
                {
                    // The failure is returned as a result instead of thrown. The using block
                    // disposes only the command; the connection stays open.
                    result = new DatabaseOperationResult(false, ex, sql);
                }
            }

            return result;
        }

        private DataTable GetDataIntoTableValue(List<IW_2C> dataItems)
        {
            var dataTable = new DataTable();
            // The handler is attached before any column or row exists, so it is in place for every
            // assignment made below.
            dataTable.ColumnChanging += TableValueColumns.NullAsDBNull;

            // Get the column names for the table type assume all columns are needed
            var colNames = GetTableParameterColumnNames("Forms2026", "W-2C_tbl");
            var colNameHash = new HashSet<string>();

            // Amounts and dates get typed columns; the others default to string. Numbers,
            // booleans and nulls stored as text are converted when the parameter is sent to the
            // server.
            foreach (var col in colNames)
            {
                // SqlClient matches DataTable columns to a table type by position, not by name,
                // which is why the list is read in column_id order and the columns are added in
                // exactly that order. Reordering this list, or adding a column the type lacks,
                // would shift every value after it.
                dataTable.Columns.Add(col, TableValueColumns.ColumnType(typeof(IW_2C), col));
                colNameHash.Add(col);
            }

            // Rows are added in the order ChangeListType produced. An empty list gives a table
            // with all its columns and no rows.
            foreach (var data in dataItems)
            {
                // NewRow returns a detached row whose columns stay DBNull until set, which covers
                // any table-type column that no branch below writes.
                var row = dataTable.NewRow();
                // Id is always set, so the table type must have an Id column. Otherwise this
                // assignment throws.
                row["Id"] = data.Id;
                // A property is written only when the table type has a column of that name.
                // Columns left unset stay DBNull in the row.
                if (colNameHash.Contains("Employers_name_"))
                    row["Employers_name_"] = data.Employers_name_;
                // The encrypted pair is written only when the plain column is in the table type.
                // The table type must then also contain Employers_FED_EIN__enc, or the indexer
                // throws.
                if (colNameHash.Contains("Employers_FED_EIN_"))
                {
                    // With an encrypt function, the plain column is saved empty and only the
                    // ciphertext is kept. Without one, the plain value is saved and the encrypted
                    // column is empty. A row therefore never holds both.
                    if (_encrypt != null)
                    {
                        row["Employers_FED_EIN_"] = string.Empty;
                        row["Employers_FED_EIN__enc"] = _encrypt(data.Employers_FED_EIN_);
                    }
                    else
                    {
                        row["Employers_FED_EIN_"] = data.Employers_FED_EIN_;
                        row["Employers_FED_EIN__enc"] = string.Empty;
                    }
                }
                // Some properties are assigned as they are and others are mapped null to
                // DBNull.Value. Either way the column ends up null when the property has no value.
                if (colNameHash.Contains("Wages_tips_prev_"))
                    row["Wages_tips_prev_"] = data.Wages_tips_prev_;
                if (colNameHash.Contains("Wages_tips_corr_"))
                    row["Wages_tips_corr_"] = data.Wages_tips_corr_ == null ? DBNull.Value : (object)data.Wages_tips_corr_;
                if (colNameHash.Contains("Federal_tax_withheld_prev_"))
                    row["Federal_tax_withheld_prev_"] = data.Federal_tax_withheld_prev_;
                if (colNameHash.Contains("Federal_tax_withheld_corr_"))
                    row["Federal_tax_withheld_corr_"] = data.Federal_tax_withheld_corr_ == null ? DBNull.Value : (object)data.Federal_tax_withheld_corr_;
                if (colNameHash.Contains("Social_security_wages_prev_"))
                    row["Social_security_wages_prev_"] = data.Social_security_wages_prev_;
                if (colNameHash.Contains("Social_security_wages_corr_"))
                    row["Social_security_wages_corr_"] = data.Social_security_wages_corr_ == null ? DBNull.Value : (object)data.Social_security_wages_corr_;
                if (colNameHash.Contains("Social_security_withheld_prev_"))
                    row["Social_security_withheld_prev_"] = data.Social_security_withheld_prev_;
                if (colNameHash.Contains("Social_security_withheld_corr_"))
                    row["Social_security_withheld_corr_"] = data.Social_security_withheld_corr_ == null ? DBNull.Value : (object)data.Social_security_withheld_corr_;
                // The block order here differs from the reader's and from the table type's. That
                // does not matter, because each value is written to its column by name, and each
                // column's position was fixed when the columns were added.
                if (colNameHash.Contains("Kind_of_Employer_Previous_"))
                    row["Kind_of_Employer_Previous_"] = data.Kind_of_Employer_Previous_;
                // Same rule as the employer identifier. With encryption the plain column is empty
                // and the ciphertext goes to Employees_SSN__enc, which must exist in the table
                // type.
                if (colNameHash.Contains("Employees_SSN_"))
                {
                    if (_encrypt != null)
                    {
                        row["Employees_SSN_"] = string.Empty;
                        row["Employees_SSN__enc"] = _encrypt(data.Employees_SSN_);
                    }
                    else
                    {
                        row["Employees_SSN_"] = data.Employees_SSN_;
                        row["Employees_SSN__enc"] = string.Empty;
                    }
                }
                if (colNameHash.Contains("Kind_of_Payer_Previous_"))
                    row["Kind_of_Payer_Previous_"] = data.Kind_of_Payer_Previous_;
                if (colNameHash.Contains("Medicare_wages_prev_"))
                    row["Medicare_wages_prev_"] = data.Medicare_wages_prev_;
                if (colNameHash.Contains("Medicare_wages_corr_"))
                    row["Medicare_wages_corr_"] = data.Medicare_wages_corr_ == null ? DBNull.Value : (object)data.Medicare_wages_corr_;
                if (colNameHash.Contains("Social_security_tips_prev_"))
                    row["Social_security_tips_prev_"] = data.Social_security_tips_prev_;
                if (colNameHash.Contains("Social_security_tips_corr_"))
                    row["Social_security_tips_corr_"] = data.Social_security_tips_corr_ == null ? DBNull.Value : (object)data.Social_security_tips_corr_;
                if (colNameHash.Contains("Medicare_tax_withheld_prev_"))
                    row["Medicare_tax_withheld_prev_"] = data.Medicare_tax_withheld_prev_;
                if (colNameHash.Contains("Medicare_tax_withheld_corr_"))
                    row["Medicare_tax_withheld_corr_"] = data.Medicare_tax_withheld_corr_ == null ? DBNull.Value : (object)data.Medicare_tax_withheld_corr_;
                if (colNameHash.Contains("Allocated_tips_prev_"))
                    row["Allocated_tips_prev_"] = data.Allocated_tips_prev_;
                if (colNameHash.Contains("Allocated_tips_corr_"))
                    row["Allocated_tips_corr_"] = data.Allocated_tips_corr_ == null ? DBNull.Value : (object)data.Allocated_tips_corr_;
                if (colNameHash.Contains("Dependent_care_prev_"))
                    row["Dependent_care_prev_"] = data.Dependent_care_prev_;
                if (colNameHash.Contains("Dependent_care_corr_"))
                    row["Dependent_care_corr_"] = data.Dependent_care_corr_ == null ? DBNull.Value : (object)data.Dependent_care_corr_;
                if (colNameHash.Contains("Nonqualified_457_prev_"))
                    row["Nonqualified_457_prev_"] = data.Nonqualified_457_prev_;
                if (colNameHash.Contains("Nonqualified_457_corr_"))
                    row["Nonqualified_457_corr_"] = data.Nonqualified_457_corr_ == null ? DBNull.Value : (object)data.Nonqualified_457_corr_;
                // The codes and amounts of the lettered _12_ groups are written as separate
                // columns with nothing linking them, so a code without an amount is stored as
                // given.
                if (colNameHash.Contains("_12_code_a_prev_"))
                    row["_12_code_a_prev_"] = data._12_code_a_prev_;
                if (colNameHash.Contains("_12_code_b_prev_"))
                    row["_12_code_b_prev_"] = data._12_code_b_prev_;
                if (colNameHash.Contains("_12_code_c_prev_"))
                    row["_12_code_c_prev_"] = data._12_code_c_prev_;
                if (colNameHash.Contains("_12_code_d_prev_"))
                    row["_12_code_d_prev_"] = data._12_code_d_prev_;
                // Assigning a value into a column of another type makes the DataRow convert it,
                // and a value it cannot convert throws ArgumentException here, before the execute
                // method's try block.
                if (colNameHash.Contains("_12_prev_amt_a_"))
                    row["_12_prev_amt_a_"] = data._12_prev_amt_a_;
                if (colNameHash.Contains("_12_prev_amt_b_"))
                    row["_12_prev_amt_b_"] = data._12_prev_amt_b_;
                if (colNameHash.Contains("_12_prev_amt_c_"))
                    row["_12_prev_amt_c_"] = data._12_prev_amt_c_;
                if (colNameHash.Contains("_12_prev_amt_d_"))
                    row["_12_prev_amt_d_"] = data._12_prev_amt_d_;
                // State ID numbers are strings and go to the parameter as text.
                if (colNameHash.Contains("Employers_state_ID_prev_no_a_"))
                    row["Employers_state_ID_prev_no_a_"] = data.Employers_state_ID_prev_no_a_;
                if (colNameHash.Contains("Employers_state_ID_prev_no_b_"))
                    row["Employers_state_ID_prev_no_b_"] = data.Employers_state_ID_prev_no_b_;
                if (colNameHash.Contains("Employers_state_ID_corr_no_a_"))
                    row["Employers_state_ID_corr_no_a_"] = data.Employers_state_ID_corr_no_a_;
                if (colNameHash.Contains("Employers_state_ID_corr_no_b_"))
                    row["Employers_state_ID_corr_no_b_"] = data.Employers_state_ID_corr_no_b_;
                // Every state and local amount, prev and corr, uses the explicit mapping. Example:
                // State_income_tax_corr_b_ of 125.50 goes in as 125.50, while a null goes in as
                // DBNull.Value.
                if (colNameHash.Contains("State_wages_tips_prev_a_"))
                    row["State_wages_tips_prev_a_"] = data.State_wages_tips_prev_a_ == null ? DBNull.Value : (object)data.State_wages_tips_prev_a_;
                if (colNameHash.Contains("State_wages_tips_prev_b_"))
                    row["State_wages_tips_prev_b_"] = data.State_wages_tips_prev_b_ == null ? DBNull.Value : (object)data.State_wages_tips_prev_b_;
                if (colNameHash.Contains("State_wages_tips_corr_a_"))
                    row["State_wages_tips_corr_a_"] = data.State_wages_tips_corr_a_ == null ? DBNull.Value : (object)data.State_wages_tips_corr_a_;
                if (colNameHash.Contains("State_wages_tips_corr_b_"))
                    row["State_wages_tips_corr_b_"] = data.State_wages_tips_corr_b_ == null ? DBNull.Value : (object)data.State_wages_tips_corr_b_;
                if (colNameHash.Contains("State_income_tax_prev_a_"))
                    row["State_income_tax_prev_a_"] = data.State_income_tax_prev_a_ == null ? DBNull.Value : (object)data.State_income_tax_prev_a_;
                if (colNameHash.Contains("State_income_tax_prev_b_"))
                    row["State_income_tax_prev_b_"] = data.State_income_tax_prev_b_ == null ? DBNull.Value : (object)data.State_income_tax_prev_b_;
                if (colNameHash.Contains("State_income_tax_corr_a_"))
                    row["State_income_tax_corr_a_"] = data.State_income_tax_corr_a_ == null ? DBNull.Value : (object)data.State_income_tax_corr_a_;
                if (colNameHash.Contains("State_income_tax_corr_b_"))
                    row["State_income_tax_corr_b_"] = data.State_income_tax_corr_b_ == null ? DBNull.Value : (object)data.State_income_tax_corr_b_;
                if (colNameHash.Contains("Local_wages_tips_prev_a_"))
                    row["Local_wages_tips_prev_a_"] = data.Local_wages_tips_prev_a_ == null ? DBNull.Value : (object)data.Local_wages_tips_prev_a_;
                if (colNameHash.Contains("Local_wages_tips_prev_b_"))
                    row["Local_wages_tips_prev_b_"] = data.Local_wages_tips_prev_b_ == null ? DBNull.Value : (object)data.Local_wages_tips_prev_b_;
                if (colNameHash.Contains("Local_wages_tips_corr_a_"))
                    row["Local_wages_tips_corr_a_"] = data.Local_wages_tips_corr_a_ == null ? DBNull.Value : (object)data.Local_wages_tips_corr_a_;
                if (colNameHash.Contains("Local_wages_tips_corr_b_"))
                    row["Local_wages_tips_corr_b_"] = data.Local_wages_tips_corr_b_ == null ? DBNull.Value : (object)data.Local_wages_tips_corr_b_;
                if (colNameHash.Contains("Local_income_tax_prev_a_"))
                    row["Local_income_tax_prev_a_"] = data.Local_income_tax_prev_a_ == null ? DBNull.Value : (object)data.Local_income_tax_prev_a_;
                if (colNameHash.Contains("Local_income_tax_prev_b_"))
                    row["Local_income_tax_prev_b_"] = data.Local_income_tax_prev_b_ == null ? DBNull.Value : (object)data.Local_income_tax_prev_b_;
                if (colNameHash.Contains("Local_income_tax_corr_a_"))
                    row["Local_income_tax_corr_a_"] = data.Local_income_tax_corr_a_ == null ? DBNull.Value : (object)data.Local_income_tax_corr_a_;
                if (colNameHash.Contains("Local_income_tax_corr_b_"))
                    row["Local_income_tax_corr_b_"] = data.Local_income_tax_corr_b_ == null ? DBNull.Value : (object)data.Local_income_tax_corr_b_;
                if (colNameHash.Contains("Locality_name_prev_a_"))
                    row["Locality_name_prev_a_"] = data.Locality_name_prev_a_;
                if (colNameHash.Contains("Locality_name_prev_b_"))
                    row["Locality_name_prev_b_"] = data.Locality_name_prev_b_;
                if (colNameHash.Contains("Locality_name_corr_a_"))
                    row["Locality_name_corr_a_"] = data.Locality_name_corr_a_;
                if (colNameHash.Contains("Locality_name_corr_b_"))
                    row["Locality_name_corr_b_"] = data.Locality_name_corr_b_;
                // The Other_ text parts and amount parts for letters a, b and c are written as
                // independent columns, matching the way the reader loads them.
                if (colNameHash.Contains("Other_prev_a_"))
                    row["Other_prev_a_"] = data.Other_prev_a_;
                if (colNameHash.Contains("Other_prev_b_"))
                    row["Other_prev_b_"] = data.Other_prev_b_;
                if (colNameHash.Contains("Other_prev_c_"))
                    row["Other_prev_c_"] = data.Other_prev_c_;
                if (colNameHash.Contains("Other_corr_a_"))
                    row["Other_corr_a_"] = data.Other_corr_a_;
                if (colNameHash.Contains("Other_corr_b_"))
                    row["Other_corr_b_"] = data.Other_corr_b_;
                if (colNameHash.Contains("Other_corr_c_"))
                    row["Other_corr_c_"] = data.Other_corr_c_;
                if (colNameHash.Contains("Other_amt_prev_a_"))
                    row["Other_amt_prev_a_"] = data.Other_amt_prev_a_;
                if (colNameHash.Contains("Other_amt_prev_b_"))
                    row["Other_amt_prev_b_"] = data.Other_amt_prev_b_;
                if (colNameHash.Contains("Other_amt_prev_c_"))
                    row["Other_amt_prev_c_"] = data.Other_amt_prev_c_;
                if (colNameHash.Contains("Other_amt_corr_a_"))
                    row["Other_amt_corr_a_"] = data.Other_amt_corr_a_ == null ? DBNull.Value : (object)data.Other_amt_corr_a_;
                if (colNameHash.Contains("Other_amt_corr_b_"))
                    row["Other_amt_corr_b_"] = data.Other_amt_corr_b_ == null ? DBNull.Value : (object)data.Other_amt_corr_b_;
                if (colNameHash.Contains("Other_amt_corr_c_"))
                    row["Other_amt_corr_c_"] = data.Other_amt_corr_c_ == null ? DBNull.Value : (object)data.Other_amt_corr_c_;
                if (colNameHash.Contains("Kind_of_Employer_Corrected_"))
                    row["Kind_of_Employer_Corrected_"] = data.Kind_of_Employer_Corrected_;
                // The six bool? flags, prev and corr, are mapped null to DBNull.Value; true and
                // false go to the column as given.
                if (colNameHash.Contains("Statutory_employee_prev_"))
                    row["Statutory_employee_prev_"] = data.Statutory_employee_prev_ == null ? DBNull.Value : (object)data.Statutory_employee_prev_;
                if (colNameHash.Contains("Retirement_plan_prev_"))
                    row["Retirement_plan_prev_"] = data.Retirement_plan_prev_ == null ? DBNull.Value : (object)data.Retirement_plan_prev_;
                if (colNameHash.Contains("Thirdparty_sick_pay_prev_"))
                    row["Thirdparty_sick_pay_prev_"] = data.Thirdparty_sick_pay_prev_ == null ? DBNull.Value : (object)data.Thirdparty_sick_pay_prev_;
                if (colNameHash.Contains("Statutory_employee_corr_"))
                    row["Statutory_employee_corr_"] = data.Statutory_employee_corr_ == null ? DBNull.Value : (object)data.Statutory_employee_corr_;
                if (colNameHash.Contains("Retirement_plan_corr_"))
                    row["Retirement_plan_corr_"] = data.Retirement_plan_corr_ == null ? DBNull.Value : (object)data.Retirement_plan_corr_;
                if (colNameHash.Contains("Thirdparty_sick_pay_corr_"))
                    row["Thirdparty_sick_pay_corr_"] = data.Thirdparty_sick_pay_corr_ == null ? DBNull.Value : (object)data.Thirdparty_sick_pay_corr_;
                if (colNameHash.Contains("_12_corr_amt_a_"))
                    row["_12_corr_amt_a_"] = data._12_corr_amt_a_ == null ? DBNull.Value : (object)data._12_corr_amt_a_;
                if (colNameHash.Contains("_12_corr_amt_b_"))
                    row["_12_corr_amt_b_"] = data._12_corr_amt_b_ == null ? DBNull.Value : (object)data._12_corr_amt_b_;
                if (colNameHash.Contains("_12_corr_amt_c_"))
                    row["_12_corr_amt_c_"] = data._12_corr_amt_c_ == null ? DBNull.Value : (object)data._12_corr_amt_c_;
                if (colNameHash.Contains("_12_corr_amt_d_"))
                    row["_12_corr_amt_d_"] = data._12_corr_amt_d_ == null ? DBNull.Value : (object)data._12_corr_amt_d_;
                if (colNameHash.Contains("_12_code_a_corr_"))
                    row["_12_code_a_corr_"] = data._12_code_a_corr_;
                if (colNameHash.Contains("_12_code_b_corr_"))
                    row["_12_code_b_corr_"] = data._12_code_b_corr_;
                if (colNameHash.Contains("_12_code_c_corr_"))
                    row["_12_code_c_corr_"] = data._12_code_c_corr_;
                if (colNameHash.Contains("_12_code_d_corr_"))
                    row["_12_code_d_corr_"] = data._12_code_d_corr_;
                // Name parts are written exactly as held on the item, with no trimming or case
                // change, and reach the table in that form.
                if (colNameHash.Contains("Employees_first_"))
                    row["Employees_first_"] = data.Employees_first_ ;
                if (colNameHash.Contains("Kind_of_Payer_Corrected_"))
                    row["Kind_of_Payer_Corrected_"] = data.Kind_of_Payer_Corrected_;
                if (colNameHash.Contains("Initiat_"))
                    row["Initiat_"] = data.Initiat_;
                if (colNameHash.Contains("Employees_last_"))
                    row["Employees_last_"] = data.Employees_last_;
                if (colNameHash.Contains("Suff_"))
                    row["Suff_"] = data.Suff_;
                if (colNameHash.Contains("Employers_city_"))
                    row["Employers_city_"] = data.Employers_city_;
                if (colNameHash.Contains("Employers_state_"))
                    row["Employers_state_"] = data.Employers_state_;
                if (colNameHash.Contains("Employers_code_"))
                    row["Employers_code_"] = data.Employers_code_;
                if (colNameHash.Contains("Employees_city_"))
                    row["Employees_city_"] = data.Employees_city_;
                if (colNameHash.Contains("Employees_state_"))
                    row["Employees_state_"] = data.Employees_state_;
                if (colNameHash.Contains("Employees_country_"))
                    row["Employees_country_"] = data.Employees_country_;
                if (colNameHash.Contains("Employees_code_"))
                    row["Employees_code_"] = data.Employees_code_;
                if (colNameHash.Contains("Employers_phone_"))
                    row["Employers_phone_"] = data.Employers_phone_;
                if (colNameHash.Contains("Employees_phone_"))
                    row["Employees_phone_"] = data.Employees_phone_;
                if (colNameHash.Contains("Employers_email_"))
                    row["Employers_email_"] = data.Employers_email_;
                if (colNameHash.Contains("Employees_email_"))
                    row["Employees_email_"] = data.Employees_email_;
                if (colNameHash.Contains("Employers_address1_"))
                    row["Employers_address1_"] = data.Employers_address1_;
                if (colNameHash.Contains("Employers_address2_"))
                    row["Employers_address2_"] = data.Employers_address2_;
                if (colNameHash.Contains("Employees_address1_"))
                    row["Employees_address1_"] = data.Employees_address1_;
                if (colNameHash.Contains("Employees_address2_"))
                    row["Employees_address2_"] = data.Employees_address2_;
                if (colNameHash.Contains("State_prev_a_"))
                    row["State_prev_a_"] = data.State_prev_a_;
                if (colNameHash.Contains("State_corr_a_"))
                    row["State_corr_a_"] = data.State_corr_a_;
                if (colNameHash.Contains("State_prev_b_"))
                    row["State_prev_b_"] = data.State_prev_b_;
                if (colNameHash.Contains("State_corr_b_"))
                    row["State_corr_b_"] = data.State_corr_b_;
                if (colNameHash.Contains("Employers_country_"))
                    row["Employers_country_"] = data.Employers_country_;
                // Employees_prev_SSN_ is written as plain text whatever _encrypt is set to; in
                // this method only Employees_SSN_ and Employers_FED_EIN_ go through the delegate.
                if (colNameHash.Contains("Employees_prev_SSN_"))
                    row["Employees_prev_SSN_"] = data.Employees_prev_SSN_;
                if (colNameHash.Contains("Corrected_SSN_"))
                    row["Corrected_SSN_"] = data.Corrected_SSN_ == null ? DBNull.Value : (object)data.Corrected_SSN_;
                if (colNameHash.Contains("Employees_prev_name_"))
                    row["Employees_prev_name_"] = data.Employees_prev_name_;
                if (colNameHash.Contains("Prev_Initiat_"))
                    row["Prev_Initiat_"] = data.Prev_Initiat_;
                if (colNameHash.Contains("Employees_prev_last_"))
                    row["Employees_prev_last_"] = data.Employees_prev_last_;
                if (colNameHash.Contains("Prev_suff_"))
                    row["Prev_suff_"] = data.Prev_suff_;
                if (colNameHash.Contains("Tax_year_"))
                    row["Tax_year_"] = data.Tax_year_;
                if (colNameHash.Contains("TTOC_corr_2_"))
                    row["TTOC_corr_2_"] = data.TTOC_corr_2_;
                if (colNameHash.Contains("TTOC_corr_1_"))
                    row["TTOC_corr_1_"] = data.TTOC_corr_1_;
                if (colNameHash.Contains("TTOC_prev_2_"))
                    row["TTOC_prev_2_"] = data.TTOC_prev_2_;
                if (colNameHash.Contains("TTOC_prev_1_"))
                    row["TTOC_prev_1_"] = data.TTOC_prev_1_;
                if (colNameHash.Contains("Employers_contact_name_"))
                    row["Employers_contact_name_"] = data.Employers_contact_name_;
                // Each row is added only after all of its columns are set.
                dataTable.Rows.Add(row);
            }

            // The table is handed to the caller, which places it in the @rows parameter at once.
            return dataTable;
        }

        private string GetInsertSql()
        {
            // The schema and type names passed here are ignored once the cache is filled;
            // GetTableParameterColumnNames then returns the cached list whatever it is given.
            var colNames = GetTableParameterColumnNames("Forms2026", "W-2C_tbl");
            var colNameHash = new HashSet<string>();
            foreach (var col in colNames)
                colNameHash.Add(col);

            // The statement is assembled as two strings in parallel: iSql collects the target
            // column list and sSql the source list. Each branch appends the same name to both,
            // which keeps the two lists the same length and order.
            var iSql = "INSERT INTO [Forms2026].[W-2C] (";
            // The ")" at the start of sSql closes iSql's column list, which is why the trimming
            // below can cut both strings the same way.
            var sSql = ") SELECT ";

            // Id is copied from the items, so the caller supplies the key values.
            iSql += "[Id], ";
            // Because Id is always present, both strings end with ", " before trimming, so the
            // two-character trim below never cuts into a bracket or keyword.
            sSql += "[Id], ";
            // Example: a table type holding only Id and Employers_name_ yields INSERT INTO
            // [Forms2026].[W-2C] ([Id], [Employers_name_]) SELECT [Id], [Employers_name_] FROM
            // @rows.
            if (colNameHash.Contains("Employers_name_"))
            {
                iSql += "[Employers_name_], ";
                sSql += "[Employers_name_], ";
            }
            // The encrypted column is paired with the plain one in the same order in both lists,
            // as in the row builder.
            if (colNameHash.Contains("Employers_FED_EIN_"))
            {
                iSql += "[Employers_FED_EIN_], ";
                sSql += "[Employers_FED_EIN_], ";
                iSql += "[Employers_FED_EIN__enc], ";
                sSql += "[Employers_FED_EIN__enc], ";
            }
            // Amount columns are listed the same way for prev and corr; what each row carries, a
            // number or NULL, is decided by the row builder, not by this list.
            if (colNameHash.Contains("Wages_tips_prev_"))
            {
                iSql += "[Wages_tips_prev_], ";
                sSql += "[Wages_tips_prev_], ";
            }
            if (colNameHash.Contains("Wages_tips_corr_"))
            {
                iSql += "[Wages_tips_corr_], ";
                sSql += "[Wages_tips_corr_], ";
            }
            if (colNameHash.Contains("Federal_tax_withheld_prev_"))
            {
                iSql += "[Federal_tax_withheld_prev_], ";
                sSql += "[Federal_tax_withheld_prev_], ";
            }
            if (colNameHash.Contains("Federal_tax_withheld_corr_"))
            {
                iSql += "[Federal_tax_withheld_corr_], ";
                sSql += "[Federal_tax_withheld_corr_], ";
            }
            if (colNameHash.Contains("Social_security_wages_prev_"))
            {
                iSql += "[Social_security_wages_prev_], ";
                sSql += "[Social_security_wages_prev_], ";
            }
            if (colNameHash.Contains("Social_security_wages_corr_"))
            {
                iSql += "[Social_security_wages_corr_], ";
                sSql += "[Social_security_wages_corr_], ";
            }
            if (colNameHash.Contains("Social_security_withheld_prev_"))
            {
                iSql += "[Social_security_withheld_prev_], ";
                sSql += "[Social_security_withheld_prev_], ";
            }
            if (colNameHash.Contains("Social_security_withheld_corr_"))
            {
                iSql += "[Social_security_withheld_corr_], ";
                sSql += "[Social_security_withheld_corr_], ";
            }
            if (colNameHash.Contains("Kind_of_Employer_Previous_"))
            {
                iSql += "[Kind_of_Employer_Previous_], ";
                sSql += "[Kind_of_Employer_Previous_], ";
            }
            // The Employees_SSN_ pair mirrors the employer identifier block: both columns are
            // inserted together, one carrying the value and the other the empty string set by the
            // row builder.
            if (colNameHash.Contains("Employees_SSN_"))
            {
                iSql += "[Employees_SSN_], ";
                sSql += "[Employees_SSN_], ";
                iSql += "[Employees_SSN__enc], ";
                sSql += "[Employees_SSN__enc], ";
            }
            if (colNameHash.Contains("Kind_of_Payer_Previous_"))
            {
                iSql += "[Kind_of_Payer_Previous_], ";
                sSql += "[Kind_of_Payer_Previous_], ";
            }
            if (colNameHash.Contains("Medicare_wages_prev_"))
            {
                iSql += "[Medicare_wages_prev_], ";
                sSql += "[Medicare_wages_prev_], ";
            }
            if (colNameHash.Contains("Medicare_wages_corr_"))
            {
                iSql += "[Medicare_wages_corr_], ";
                sSql += "[Medicare_wages_corr_], ";
            }
            if (colNameHash.Contains("Social_security_tips_prev_"))
            {
                iSql += "[Social_security_tips_prev_], ";
                sSql += "[Social_security_tips_prev_], ";
            }
            if (colNameHash.Contains("Social_security_tips_corr_"))
            {
                iSql += "[Social_security_tips_corr_], ";
                sSql += "[Social_security_tips_corr_], ";
            }
            if (colNameHash.Contains("Medicare_tax_withheld_prev_"))
            {
                iSql += "[Medicare_tax_withheld_prev_], ";
                sSql += "[Medicare_tax_withheld_prev_], ";
            }
            if (colNameHash.Contains("Medicare_tax_withheld_corr_"))
            {
                iSql += "[Medicare_tax_withheld_corr_], ";
                sSql += "[Medicare_tax_withheld_corr_], ";
            }
            if (colNameHash.Contains("Allocated_tips_prev_"))
            {
                iSql += "[Allocated_tips_prev_], ";
                sSql += "[Allocated_tips_prev_], ";
            }
            if (colNameHash.Contains("Allocated_tips_corr_"))
            {
                iSql += "[Allocated_tips_corr_], ";
                sSql += "[Allocated_tips_corr_], ";
            }
            if (colNameHash.Contains("Dependent_care_prev_"))
            {
                iSql += "[Dependent_care_prev_], ";
                sSql += "[Dependent_care_prev_], ";
            }
            if (colNameHash.Contains("Dependent_care_corr_"))
            {
                iSql += "[Dependent_care_corr_], ";
                sSql += "[Dependent_care_corr_], ";
            }
            if (colNameHash.Contains("Nonqualified_457_prev_"))
            {
                iSql += "[Nonqualified_457_prev_], ";
                sSql += "[Nonqualified_457_prev_], ";
            }
            if (colNameHash.Contains("Nonqualified_457_corr_"))
            {
                iSql += "[Nonqualified_457_corr_], ";
                sSql += "[Nonqualified_457_corr_], ";
            }
            // Branch order here follows the row builder's order rather than the table type's; for
            // INSERT ... SELECT only the agreement between the two lists matters.
            if (colNameHash.Contains("_12_code_a_prev_"))
            {
                iSql += "[_12_code_a_prev_], ";
                sSql += "[_12_code_a_prev_], ";
            }
            if (colNameHash.Contains("_12_code_b_prev_"))
            {
                iSql += "[_12_code_b_prev_], ";
                sSql += "[_12_code_b_prev_], ";
            }
            if (colNameHash.Contains("_12_code_c_prev_"))
            {
                iSql += "[_12_code_c_prev_], ";
                sSql += "[_12_code_c_prev_], ";
            }
            if (colNameHash.Contains("_12_code_d_prev_"))
            {
                iSql += "[_12_code_d_prev_], ";
                sSql += "[_12_code_d_prev_], ";
            }
            if (colNameHash.Contains("_12_prev_amt_a_"))
            {
                iSql += "[_12_prev_amt_a_], ";
                sSql += "[_12_prev_amt_a_], ";
            }
            if (colNameHash.Contains("_12_prev_amt_b_"))
            {
                iSql += "[_12_prev_amt_b_], ";
                sSql += "[_12_prev_amt_b_], ";
            }
            if (colNameHash.Contains("_12_prev_amt_c_"))
            {
                iSql += "[_12_prev_amt_c_], ";
                sSql += "[_12_prev_amt_c_], ";
            }
            if (colNameHash.Contains("_12_prev_amt_d_"))
            {
                iSql += "[_12_prev_amt_d_], ";
                sSql += "[_12_prev_amt_d_], ";
            }
            if (colNameHash.Contains("Employers_state_ID_prev_no_a_"))
            {
                iSql += "[Employers_state_ID_prev_no_a_], ";
                sSql += "[Employers_state_ID_prev_no_a_], ";
            }
            if (colNameHash.Contains("Employers_state_ID_prev_no_b_"))
            {
                iSql += "[Employers_state_ID_prev_no_b_], ";
                sSql += "[Employers_state_ID_prev_no_b_], ";
            }
            if (colNameHash.Contains("Employers_state_ID_corr_no_a_"))
            {
                iSql += "[Employers_state_ID_corr_no_a_], ";
                sSql += "[Employers_state_ID_corr_no_a_], ";
            }
            if (colNameHash.Contains("Employers_state_ID_corr_no_b_"))
            {
                iSql += "[Employers_state_ID_corr_no_b_], ";
                sSql += "[Employers_state_ID_corr_no_b_], ";
            }
            if (colNameHash.Contains("State_wages_tips_prev_a_"))
            {
                iSql += "[State_wages_tips_prev_a_], ";
                sSql += "[State_wages_tips_prev_a_], ";
            }
            if (colNameHash.Contains("State_wages_tips_prev_b_"))
            {
                iSql += "[State_wages_tips_prev_b_], ";
                sSql += "[State_wages_tips_prev_b_], ";
            }
            if (colNameHash.Contains("State_wages_tips_corr_a_"))
            {
                iSql += "[State_wages_tips_corr_a_], ";
                sSql += "[State_wages_tips_corr_a_], ";
            }
            if (colNameHash.Contains("State_wages_tips_corr_b_"))
            {
                iSql += "[State_wages_tips_corr_b_], ";
                sSql += "[State_wages_tips_corr_b_], ";
            }
            if (colNameHash.Contains("State_income_tax_prev_a_"))
            {
                iSql += "[State_income_tax_prev_a_], ";
                sSql += "[State_income_tax_prev_a_], ";
            }
            if (colNameHash.Contains("State_income_tax_prev_b_"))
            {
                iSql += "[State_income_tax_prev_b_], ";
                sSql += "[State_income_tax_prev_b_], ";
            }
            if (colNameHash.Contains("State_income_tax_corr_a_"))
            {
                iSql += "[State_income_tax_corr_a_], ";
                sSql += "[State_income_tax_corr_a_], ";
            }
            if (colNameHash.Contains("State_income_tax_corr_b_"))
            {
                iSql += "[State_income_tax_corr_b_], ";
                sSql += "[State_income_tax_corr_b_], ";
            }
            if (colNameHash.Contains("Local_wages_tips_prev_a_"))
            {
                iSql += "[Local_wages_tips_prev_a_], ";
                sSql += "[Local_wages_tips_prev_a_], ";
            }
            if (colNameHash.Contains("Local_wages_tips_prev_b_"))
            {
                iSql += "[Local_wages_tips_prev_b_], ";
                sSql += "[Local_wages_tips_prev_b_], ";
            }
            if (colNameHash.Contains("Local_wages_tips_corr_a_"))

            {
                iSql += "[Local_wages_tips_corr_a_], ";
                sSql += "[Local_wages_tips_corr_a_], ";
            }
            if (colNameHash.Contains("Local_wages_tips_corr_b_"))
            {
                iSql += "[Local_wages_tips_corr_b_], ";
                sSql += "[Local_wages_tips_corr_b_], ";
            }
            if (colNameHash.Contains("Local_income_tax_prev_a_"))
            {
                iSql += "[Local_income_tax_prev_a_], ";
                sSql += "[Local_income_tax_prev_a_], ";
            }
            if (colNameHash.Contains("Local_income_tax_prev_b_"))
            {
                iSql += "[Local_income_tax_prev_b_], ";
                sSql += "[Local_income_tax_prev_b_], ";
            }
            if (colNameHash.Contains("Local_income_tax_corr_a_"))
            {
                iSql += "[Local_income_tax_corr_a_], ";
                sSql += "[Local_income_tax_corr_a_], ";
            }
            if (colNameHash.Contains("Local_income_tax_corr_b_"))
            {
                iSql += "[Local_income_tax_corr_b_], ";
                sSql += "[Local_income_tax_corr_b_], ";
            }
            if (colNameHash.Contains("Locality_name_prev_a_"))
            {
                iSql += "[Locality_name_prev_a_], ";
                sSql += "[Locality_name_prev_a_], ";
            }
            if (colNameHash.Contains("Locality_name_prev_b_"))
            {
                iSql += "[Locality_name_prev_b_], ";
                sSql += "[Locality_name_prev_b_], ";
            }
            if (colNameHash.Contains("Locality_name_corr_a_"))
            {
                iSql += "[Locality_name_corr_a_], ";
                sSql += "[Locality_name_corr_a_], ";
            }
            if (colNameHash.Contains("Locality_name_corr_b_"))
            {
                iSql += "[Locality_name_corr_b_], ";
                sSql += "[Locality_name_corr_b_], ";
            }
            if (colNameHash.Contains("Other_prev_a_"))
            {
                iSql += "[Other_prev_a_], ";
                sSql += "[Other_prev_a_], ";
            }
            if (colNameHash.Contains("Other_prev_b_"))
            {
                iSql += "[Other_prev_b_], ";
                sSql += "[Other_prev_b_], ";
            }
            if (colNameHash.Contains("Other_prev_c_"))
            {
                iSql += "[Other_prev_c_], ";
                sSql += "[Other_prev_c_], ";
            }
            if (colNameHash.Contains("Other_corr_a_"))
            {
                iSql += "[Other_corr_a_], ";
                sSql += "[Other_corr_a_], ";
            }
            if (colNameHash.Contains("Other_corr_b_"))
            {
                iSql += "[Other_corr_b_], ";
                sSql += "[Other_corr_b_], ";
            }
            if (colNameHash.Contains("Other_corr_c_"))
            {
                iSql += "[Other_corr_c_], ";
                sSql += "[Other_corr_c_], ";
            }
            if (colNameHash.Contains("Other_amt_prev_a_"))
            {
                iSql += "[Other_amt_prev_a_], ";
                sSql += "[Other_amt_prev_a_], ";
            }
            if (colNameHash.Contains("Other_amt_prev_b_"))
            {
                iSql += "[Other_amt_prev_b_], ";
                sSql += "[Other_amt_prev_b_], ";
            }
            if (colNameHash.Contains("Other_amt_prev_c_"))
            {
                iSql += "[Other_amt_prev_c_], ";
                sSql += "[Other_amt_prev_c_], ";
            }
            if (colNameHash.Contains("Other_amt_corr_a_"))
            {
                iSql += "[Other_amt_corr_a_], ";
                sSql += "[Other_amt_corr_a_], ";
            }
            if (colNameHash.Contains("Other_amt_corr_b_"))
            {
                iSql += "[Other_amt_corr_b_], ";
                sSql += "[Other_amt_corr_b_], ";
            }
            if (colNameHash.Contains("Other_amt_corr_c_"))
            {
                iSql += "[Other_amt_corr_c_], ";
                sSql += "[Other_amt_corr_c_], ";
            }
            if (colNameHash.Contains("Kind_of_Employer_Corrected_"))
            {
                iSql += "[Kind_of_Employer_Corrected_], ";
                sSql += "[Kind_of_Employer_Corrected_], ";
            }
            // A column in the type that no branch names is still sent in @rows but is never
            // inserted, updated or selected; a new column needs a branch in the row builder, the
            // reader and each of the three column-listing builders.
            if (colNameHash.Contains("Statutory_employee_prev_"))
            {
                iSql += "[Statutory_employee_prev_], ";
                sSql += "[Statutory_employee_prev_], ";
            }
            if (colNameHash.Contains("Retirement_plan_prev_"))
            {
                iSql += "[Retirement_plan_prev_], ";
                sSql += "[Retirement_plan_prev_], ";
            }
            if (colNameHash.Contains("Thirdparty_sick_pay_prev_"))
            {
                iSql += "[Thirdparty_sick_pay_prev_], ";
                sSql += "[Thirdparty_sick_pay_prev_], ";
            }
            if (colNameHash.Contains("Statutory_employee_corr_"))
            {
                iSql += "[Statutory_employee_corr_], ";
                sSql += "[Statutory_employee_corr_], ";
            }
            if (colNameHash.Contains("Retirement_plan_corr_"))
            {
                iSql += "[Retirement_plan_corr_], ";
                sSql += "[Retirement_plan_corr_], ";
            }
            if (colNameHash.Contains("Thirdparty_sick_pay_corr_"))
            {
                iSql += "[Thirdparty_sick_pay_corr_], ";
                sSql += "[Thirdparty_sick_pay_corr_], ";
            }
            if (colNameHash.Contains("_12_corr_amt_a_"))
            {
                iSql += "[_12_corr_amt_a_], ";
                sSql += "[_12_corr_amt_a_], ";
            }
            if (colNameHash.Contains("_12_corr_amt_b_"))
            {
                iSql += "[_12_corr_amt_b_], ";
                sSql += "[_12_corr_amt_b_], ";
            }
            if (colNameHash.Contains("_12_corr_amt_c_"))
            {
                iSql += "[_12_corr_amt_c_], ";
                sSql += "[_12_corr_amt_c_], ";
            }
            if (colNameHash.Contains("_12_corr_amt_d_"))
            {
                iSql += "[_12_corr_amt_d_], ";
                sSql += "[_12_corr_amt_d_], ";
            }
            if (colNameHash.Contains("_12_code_a_corr_"))
            {
                iSql += "[_12_code_a_corr_], ";
                sSql += "[_12_code_a_corr_], ";
            }
            if (colNameHash.Contains("_12_code_b_corr_"))
            {
                iSql += "[_12_code_b_corr_], ";
                sSql += "[_12_code_b_corr_], ";
            }
            if (colNameHash.Contains("_12_code_c_corr_"))
            {
                iSql += "[_12_code_c_corr_], ";
                sSql += "[_12_code_c_corr_], ";
            }
            if (colNameHash.Contains("_12_code_d_corr_"))
            {
                iSql += "[_12_code_d_corr_], ";
                sSql += "[_12_code_d_corr_], ";
            }
            if (colNameHash.Contains("Employees_first_"))
            {
                iSql += "[Employees_first_], ";
                sSql += "[Employees_first_], ";
            }
            if (colNameHash.Contains("Kind_of_Payer_Corrected_"))
            {
                iSql += "[Kind_of_Payer_Corrected_], ";
                sSql += "[Kind_of_Payer_Corrected_], ";
            }
            if (colNameHash.Contains("Initiat_"))
            {
                iSql += "[Initiat_], ";
                sSql += "[Initiat_], ";
            }
            if (colNameHash.Contains("Employees_last_"))
            {
                iSql += "[Employees_last_], ";
                sSql += "[Employees_last_], ";
            }
            if (colNameHash.Contains("Suff_"))
            {
                iSql += "[Suff_], ";
                sSql += "[Suff_], ";
            }
            if (colNameHash.Contains("Employers_city_"))
            {
                iSql += "[Employers_city_], ";
                sSql += "[Employers_city_], ";
            }
            if (colNameHash.Contains("Employers_state_"))
            {
                iSql += "[Employers_state_], ";
                sSql += "[Employers_state_], ";
            }
            if (colNameHash.Contains("Employers_code_"))
            {
                iSql += "[Employers_code_], ";
                sSql += "[Employers_code_], ";
            }
            if (colNameHash.Contains("Employees_city_"))
            {
                iSql += "[Employees_city_], ";
                sSql += "[Employees_city_], ";
            }
            if (colNameHash.Contains("Employees_state_"))
            {
                iSql += "[Employees_state_], ";
                sSql += "[Employees_state_], ";
            }
            if (colNameHash.Contains("Employees_country_"))
            {
                iSql += "[Employees_country_], ";
                sSql += "[Employees_country_], ";
            }
            if (colNameHash.Contains("Employees_code_"))
            {
                iSql += "[Employees_code_], ";
                sSql += "[Employees_code_], ";
            }
            if (colNameHash.Contains("Employers_phone_"))
            {
                iSql += "[Employers_phone_], ";
                sSql += "[Employers_phone_], ";
            }
            if (colNameHash.Contains("Employees_phone_"))
            {
                iSql += "[Employees_phone_], ";
                sSql += "[Employees_phone_], ";
            }
            if (colNameHash.Contains("Employers_email_"))
            {
                iSql += "[Employers_email_], ";
                sSql += "[Employers_email_], ";
            }
            if (colNameHash.Contains("Employees_email_"))
            {
                iSql += "[Employees_email_], ";
                sSql += "[Employees_email_], ";
            }
            if (colNameHash.Contains("Employers_address1_"))
            {
                iSql += "[Employers_address1_], ";
                sSql += "[Employers_address1_], ";
            }
            if (colNameHash.Contains("Employers_address2_"))
            {
                iSql += "[Employers_address2_], ";
                sSql += "[Employers_address2_], ";
            }
            if (colNameHash.Contains("Employees_address1_"))
            {
                iSql += "[Employees_address1_], ";
                sSql += "[Employees_address1_], ";
            }
            if (colNameHash.Contains("Employees_address2_"))
            {
                iSql += "[Employees_address2_], ";
                sSql += "[Employees_address2_], ";
            }
            if (colNameHash.Contains("State_prev_a_"))
            {
                iSql += "[State_prev_a_], ";
                sSql += "[State_prev_a_], ";
            }
            if (colNameHash.Contains("State_corr_a_"))
            {
                iSql += "[State_corr_a_], ";
                sSql += "[State_corr_a_], ";
            }
            if (colNameHash.Contains("State_prev_b_"))
            {
                iSql += "[State_prev_b_], ";
                sSql += "[State_prev_b_], ";
            }
            if (colNameHash.Contains("State_corr_b_"))
            {
                iSql += "[State_corr_b_], ";
                sSql += "[State_corr_b_], ";
            }
            if (colNameHash.Contains("Employers_country_"))
            {
                iSql += "[Employers_country_], ";
                sSql += "[Employers_country_], ";
            }
            // Employees_prev_SSN_ has no _enc companion, so only one column is added for it.
            if (colNameHash.Contains("Employees_prev_SSN_"))
            {
                iSql += "[Employees_prev_SSN_], ";
                sSql += "[Employees_prev_SSN_], ";
            }
            if (colNameHash.Contains("Corrected_SSN_"))
            {
                iSql += "[Corrected_SSN_], ";
                sSql += "[Corrected_SSN_], ";
            }
            if (colNameHash.Contains("Employees_prev_name_"))
            {
                iSql += "[Employees_prev_name_], ";
                sSql += "[Employees_prev_name_], ";
            }
            if (colNameHash.Contains("Prev_Initiat_"))
            {
                iSql += "[Prev_Initiat_], ";
                sSql += "[Prev_Initiat_], ";
            }
            if (colNameHash.Contains("Employees_prev_last_"))
            {
                iSql += "[Employees_prev_last_], ";
                sSql += "[Employees_prev_last_], ";
            }
            if (colNameHash.Contains("Prev_suff_"))
            {
                iSql += "[Prev_suff_], ";
                sSql += "[Prev_suff_], ";
            }
            if (colNameHash.Contains("Tax_year_"))
            {
                iSql += "[Tax_year_], ";
                sSql += "[Tax_year_], ";
            }
            if (colNameHash.Contains("TTOC_corr_2_"))
            {
                iSql += "[TTOC_corr_2_], ";
                sSql += "[TTOC_corr_2_], ";
            }
            if (colNameHash.Contains("TTOC_corr_1_"))
            {
                iSql += "[TTOC_corr_1_], ";
                sSql += "[TTOC_corr_1_], ";
            }
            if (colNameHash.Contains("TTOC_prev_2_"))
            {
                iSql += "[TTOC_prev_2_], ";
                sSql += "[TTOC_prev_2_], ";
            }
            if (colNameHash.Contains("TTOC_prev_1_"))
            {
                iSql += "[TTOC_prev_1_], ";
                sSql += "[TTOC_prev_1_], ";
            }
            if (colNameHash.Contains("Employers_contact_name_"))
            {
                iSql += "[Employers_contact_name_], ";
                sSql += "[Employers_contact_name_], ";
            }

            // Removes the trailing ", " left by the last column appended.
            iSql = iSql.Substring(0, iSql.Length - 2);
            // Both strings are trimmed the same way; the result reads ...[last]) SELECT ...[last]
            // once joined.
            sSql = sSql.Substring(0, sSql.Length - 2);

            // Column names come from the table-type metadata, not from item values. Data reaches
            // the server only through @rows.
            return iSql + sSql + " FROM @rows";
        }

        /// <returns>An SQL statement ready for parameters to be added</returns>
        private string GetUpdateSql()
        {
            // Reads the same cached list as the other builders, so the SET list covers the same
            // columns that the row builder fills.
            var colNames = GetTableParameterColumnNames("Forms2026", "W-2C_tbl");
            var colNameHash = new HashSet<string>();
            foreach (var col in colNames)
                colNameHash.Add(col);

            // Builds UPDATE a SET a.[col] = b.[col], ... FROM [Forms2026].[W-2C] a INNER JOIN
            // @rows b ON a.[Id] = b.Id. Id itself is never assigned.
            var updateSql = "UPDATE a SET ";
            // Alias a is the stored table and b the parameter rows; every assignment takes its
            // value from b.
            var fromSql = " FROM [Forms2026].[W-2C] a INNER JOIN @rows b ";
            // The join is the only filter. FillDictionary has already rejected duplicate Ids, so
            // each table row joins at most one @rows row.
            var whereSql = "ON a.[Id] = b.Id";

            // Example: a type with Id, Employers_name_ and Tax_year_ gives UPDATE a SET
            // a.[Employers_name_] = b.[Employers_name_], a.[Tax_year_] = b.[Tax_year_] FROM
            // [Forms2026].[W-2C] a INNER JOIN @rows b ON a.[Id] = b.Id.
            if (colNameHash.Contains("Employers_name_"))
                updateSql += "a.[Employers_name_] = b.[Employers_name_], ";
            // Both the plain and encrypted columns are copied, so switching encryption on or off
            // overwrites whichever column was used before.
            if (colNameHash.Contains("Employers_FED_EIN_"))
            {
                updateSql += "a.[Employers_FED_EIN_] = b.[Employers_FED_EIN_], ";
                updateSql += "a.[Employers_FED_EIN__enc] = b.[Employers_FED_EIN__enc], ";
            }
            // Unlike INSERT, the SET list has no Id entry to fall back on: at least one non-Id
            // column must be in the type, since the trim below assumes a trailing ", " after an
            // assignment.
            if (colNameHash.Contains("Wages_tips_prev_"))
                updateSql += "a.[Wages_tips_prev_] = b.[Wages_tips_prev_], ";
            if (colNameHash.Contains("Wages_tips_corr_"))
                updateSql += "a.[Wages_tips_corr_] = b.[Wages_tips_corr_], ";
            if (colNameHash.Contains("Federal_tax_withheld_prev_"))
                updateSql += "a.[Federal_tax_withheld_prev_] = b.[Federal_tax_withheld_prev_], ";
            if (colNameHash.Contains("Federal_tax_withheld_corr_"))
                updateSql += "a.[Federal_tax_withheld_corr_] = b.[Federal_tax_withheld_corr_], ";
            if (colNameHash.Contains("Social_security_wages_prev_"))
                updateSql += "a.[Social_security_wages_prev_] = b.[Social_security_wages_prev_], ";
            if (colNameHash.Contains("Social_security_wages_corr_"))
                updateSql += "a.[Social_security_wages_corr_] = b.[Social_security_wages_corr_], ";
            if (colNameHash.Contains("Social_security_withheld_prev_"))
                updateSql += "a.[Social_security_withheld_prev_] = b.[Social_security_withheld_prev_], ";
            if (colNameHash.Contains("Social_security_withheld_corr_"))
                updateSql += "a.[Social_security_withheld_corr_] = b.[Social_security_withheld_corr_], ";
            if (colNameHash.Contains("Kind_of_Employer_Previous_"))
                updateSql += "a.[Kind_of_Employer_Previous_] = b.[Kind_of_Employer_Previous_], ";
            if (colNameHash.Contains("Employees_SSN_"))
            {
                updateSql += "a.[Employees_SSN_] = b.[Employees_SSN_], ";
                updateSql += "a.[Employees_SSN__enc] = b.[Employees_SSN__enc], ";
            }
            if (colNameHash.Contains("Kind_of_Payer_Previous_"))
                updateSql += "a.[Kind_of_Payer_Previous_] = b.[Kind_of_Payer_Previous_], ";
            if (colNameHash.Contains("Medicare_wages_prev_"))
                updateSql += "a.[Medicare_wages_prev_] = b.[Medicare_wages_prev_], ";
            if (colNameHash.Contains("Medicare_wages_corr_"))
                updateSql += "a.[Medicare_wages_corr_] = b.[Medicare_wages_corr_], ";
            if (colNameHash.Contains("Social_security_tips_prev_"))
                updateSql += "a.[Social_security_tips_prev_] = b.[Social_security_tips_prev_], ";
            if (colNameHash.Contains("Social_security_tips_corr_"))
                updateSql += "a.[Social_security_tips_corr_] = b.[Social_security_tips_corr_], ";
            if (colNameHash.Contains("Medicare_tax_withheld_prev_"))
                updateSql += "a.[Medicare_tax_withheld_prev_] = b.[Medicare_tax_withheld_prev_], ";
            if (colNameHash.Contains("Medicare_tax_withheld_corr_"))
                updateSql += "a.[Medicare_tax_withheld_corr_] = b.[Medicare_tax_withheld_corr_], ";
            if (colNameHash.Contains("Allocated_tips_prev_"))
                updateSql += "a.[Allocated_tips_prev_] = b.[Allocated_tips_prev_], ";
            if (colNameHash.Contains("Allocated_tips_corr_"))
                updateSql += "a.[Allocated_tips_corr_] = b.[Allocated_tips_corr_], ";
            if (colNameHash.Contains("Dependent_care_prev_"))
                updateSql += "a.[Dependent_care_prev_] = b.[Dependent_care_prev_], ";
            if (colNameHash.Contains("Dependent_care_corr_"))
                updateSql += "a.[Dependent_care_corr_] = b.[Dependent_care_corr_], ";
            if (colNameHash.Contains("Nonqualified_457_prev_"))
                updateSql += "a.[Nonqualified_457_prev_] = b.[Nonqualified_457_prev_], ";
            if (colNameHash.Contains("Nonqualified_457_corr_"))
                updateSql += "a.[Nonqualified_457_corr_] = b.[Nonqualified_457_corr_], ";
            if (colNameHash.Contains("_12_code_a_prev_"))
                updateSql += "a.[_12_code_a_prev_] = b.[_12_code_a_prev_], ";
            if (colNameHash.Contains("_12_code_b_prev_"))
                updateSql += "a.[_12_code_b_prev_] = b.[_12_code_b_prev_], ";
            if (colNameHash.Contains("_12_code_c_prev_"))
                updateSql += "a.[_12_code_c_prev_] = b.[_12_code_c_prev_], ";
            if (colNameHash.Contains("_12_code_d_prev_"))
                updateSql += "a.[_12_code_d_prev_] = b.[_12_code_d_prev_], ";
            if (colNameHash.Contains("_12_prev_amt_a_"))
                updateSql += "a.[_12_prev_amt_a_] = b.[_12_prev_amt_a_], ";
            if (colNameHash.Contains("_12_prev_amt_b_"))
                updateSql += "a.[_12_prev_amt_b_] = b.[_12_prev_amt_b_], ";
            if (colNameHash.Contains("_12_prev_amt_c_"))
                updateSql += "a.[_12_prev_amt_c_] = b.[_12_prev_amt_c_], ";
            if (colNameHash.Contains("_12_prev_amt_d_"))
                updateSql += "a.[_12_prev_amt_d_] = b.[_12_prev_amt_d_], ";
            if (colNameHash.Contains("Employers_state_ID_prev_no_a_"))
                updateSql += "a.[Employers_state_ID_prev_no_a_] = b.[Employers_state_ID_prev_no_a_], ";
            if (colNameHash.Contains("Employers_state_ID_prev_no_b_"))
                updateSql += "a.[Employers_state_ID_prev_no_b_] = b.[Employers_state_ID_prev_no_b_], ";
            if (colNameHash.Contains("Employers_state_ID_corr_no_a_"))
                updateSql += "a.[Employers_state_ID_corr_no_a_] = b.[Employers_state_ID_corr_no_a_], ";
            if (colNameHash.Contains("Employers_state_ID_corr_no_b_"))
                updateSql += "a.[Employers_state_ID_corr_no_b_] = b.[Employers_state_ID_corr_no_b_], ";
            if (colNameHash.Contains("State_wages_tips_prev_a_"))
                updateSql += "a.[State_wages_tips_prev_a_] = b.[State_wages_tips_prev_a_], ";
            if (colNameHash.Contains("State_wages_tips_prev_b_"))
                updateSql += "a.[State_wages_tips_prev_b_] = b.[State_wages_tips_prev_b_], ";
            if (colNameHash.Contains("State_wages_tips_corr_a_"))
                updateSql += "a.[State_wages_tips_corr_a_] = b.[State_wages_tips_corr_a_], ";
            if (colNameHash.Contains("State_wages_tips_corr_b_"))
                updateSql += "a.[State_wages_tips_corr_b_] = b.[State_wages_tips_corr_b_], ";
            if (colNameHash.Contains("State_income_tax_prev_a_"))
                updateSql += "a.[State_income_tax_prev_a_] = b.[State_income_tax_prev_a_], ";
            if (colNameHash.Contains("State_income_tax_prev_b_"))
                updateSql += "a.[State_income_tax_prev_b_] = b.[State_income_tax_prev_b_], ";
            if (colNameHash.Contains("State_income_tax_corr_a_"))
                updateSql += "a.[State_income_tax_corr_a_] = b.[State_income_tax_corr_a_], ";
            if (colNameHash.Contains("State_income_tax_corr_b_"))
                updateSql += "a.[State_income_tax_corr_b_] = b.[State_income_tax_corr_b_], ";
            if (colNameHash.Contains("Local_wages_tips_prev_a_"))
                updateSql += "a.[Local_wages_tips_prev_a_] = b.[Local_wages_tips_prev_a_], ";
            if (colNameHash.Contains("Local_wages_tips_prev_b_"))
                updateSql += "a.[Local_wages_tips_prev_b_] = b.[Local_wages_tips_prev_b_], ";
            if (colNameHash.Contains("Local_wages_tips_corr_a_"))
                updateSql += "a.[Local_wages_tips_corr_a_] = b.[Local_wages_tips_corr_a_], ";
            if (colNameHash.Contains("Local_wages_tips_corr_b_"))
                updateSql += "a.[Local_wages_tips_corr_b_] = b.[Local_wages_tips_corr_b_], ";
            if (colNameHash.Contains("Local_income_tax_prev_a_"))
                updateSql += "a.[Local_income_tax_prev_a_] = b.[Local_income_tax_prev_a_], ";
            if (colNameHash.Contains("Local_income_tax_prev_b_"))
                updateSql += "a.[Local_income_tax_prev_b_] = b.[Local_income_tax_prev_b_], ";
            if (colNameHash.Contains("Local_income_tax_corr_a_"))
                updateSql += "a.[Local_income_tax_corr_a_] = b.[Local_income_tax_corr_a_], ";
            if (colNameHash.Contains("Local_income_tax_corr_b_"))
                updateSql += "a.[Local_income_tax_corr_b_] = b.[Local_income_tax_corr_b_], ";
            if (colNameHash.Contains("Locality_name_prev_a_"))
                updateSql += "a.[Locality_name_prev_a_] = b.[Locality_name_prev_a_], ";
            if (colNameHash.Contains("Locality_name_prev_b_"))
                updateSql += "a.[Locality_name_prev_b_] = b.[Locality_name_prev_b_], ";
            if (colNameHash.Contains("Locality_name_corr_a_"))
                updateSql += "a.[Locality_name_corr_a_] = b.[Locality_name_corr_a_], ";
            if (colNameHash.Contains("Locality_name_corr_b_"))
                updateSql += "a.[Locality_name_corr_b_] = b.[Locality_name_corr_b_], ";
            if (colNameHash.Contains("Other_prev_a_"))
                updateSql += "a.[Other_prev_a_] = b.[Other_prev_a_], ";
            if (colNameHash.Contains("Other_prev_b_"))
                updateSql += "a.[Other_prev_b_] = b.[Other_prev_b_], ";
            if (colNameHash.Contains("Other_prev_c_"))
                updateSql += "a.[Other_prev_c_] = b.[Other_prev_c_], ";
            if (colNameHash.Contains("Other_corr_a_"))
                updateSql += "a.[Other_corr_a_] = b.[Other_corr_a_], ";
            if (colNameHash.Contains("Other_corr_b_"))
                updateSql += "a.[Other_corr_b_] = b.[Other_corr_b_], ";
            if (colNameHash.Contains("Other_corr_c_"))
                updateSql += "a.[Other_corr_c_] = b.[Other_corr_c_], ";
            if (colNameHash.Contains("Other_amt_prev_a_"))
                updateSql += "a.[Other_amt_prev_a_] = b.[Other_amt_prev_a_], ";
            if (colNameHash.Contains("Other_amt_prev_b_"))
                updateSql += "a.[Other_amt_prev_b_] = b.[Other_amt_prev_b_], ";
            if (colNameHash.Contains("Other_amt_prev_c_"))
                updateSql += "a.[Other_amt_prev_c_] = b.[Other_amt_prev_c_], ";
            if (colNameHash.Contains("Other_amt_corr_a_"))
                updateSql += "a.[Other_amt_corr_a_] = b.[Other_amt_corr_a_], ";
            if (colNameHash.Contains("Other_amt_corr_b_"))
                updateSql += "a.[Other_amt_corr_b_] = b.[Other_amt_corr_b_], ";
            if (colNameHash.Contains("Other_amt_corr_c_"))
                updateSql += "a.[Other_amt_corr_c_] = b.[Other_amt_corr_c_], ";
            if (colNameHash.Contains("Kind_of_Employer_Corrected_"))
                updateSql += "a.[Kind_of_Employer_Corrected_] = b.[Kind_of_Employer_Corrected_], ";
            if (colNameHash.Contains("Statutory_employee_prev_"))
                updateSql += "a.[Statutory_employee_prev_] = b.[Statutory_employee_prev_], ";
            if (colNameHash.Contains("Retirement_plan_prev_"))
                updateSql += "a.[Retirement_plan_prev_] = b.[Retirement_plan_prev_], ";
            if (colNameHash.Contains("Thirdparty_sick_pay_prev_"))
                updateSql += "a.[Thirdparty_sick_pay_prev_] = b.[Thirdparty_sick_pay_prev_], ";
            if (colNameHash.Contains("Statutory_employee_corr_"))
                updateSql += "a.[Statutory_employee_corr_] = b.[Statutory_employee_corr_], ";
            if (colNameHash.Contains("Retirement_plan_corr_"))
                updateSql += "a.[Retirement_plan_corr_] = b.[Retirement_plan_corr_], ";
            if (colNameHash.Contains("Thirdparty_sick_pay_corr_"))
                updateSql += "a.[Thirdparty_sick_pay_corr_] = b.[Thirdparty_sick_pay_corr_], ";
            if (colNameHash.Contains("_12_corr_amt_a_"))
                updateSql += "a.[_12_corr_amt_a_] = b.[_12_corr_amt_a_], ";
            if (colNameHash.Contains("_12_corr_amt_b_"))
                updateSql += "a.[_12_corr_amt_b_] = b.[_12_corr_amt_b_], ";
            if (colNameHash.Contains("_12_corr_amt_c_"))
                updateSql += "a.[_12_corr_amt_c_] = b.[_12_corr_amt_c_], ";
            if (colNameHash.Contains("_12_corr_amt_d_"))
                updateSql += "a.[_12_corr_amt_d_] = b.[_12_corr_amt_d_], ";
            if (colNameHash.Contains("_12_code_a_corr_"))
                updateSql += "a.[_12_code_a_corr_] = b.[_12_code_a_corr_], ";
            if (colNameHash.Contains("_12_code_b_corr_"))
                updateSql += "a.[_12_code_b_corr_] = b.[_12_code_b_corr_], ";
            if (colNameHash.Contains("_12_code_c_corr_"))
                updateSql += "a.[_12_code_c_corr_] = b.[_12_code_c_corr_], ";
            if (colNameHash.Contains("_12_code_d_corr_"))
                updateSql += "a.[_12_code_d_corr_] = b.[_12_code_d_corr_], ";
            if (colNameHash.Contains("Employees_first_"))
                updateSql += "a.[Employees_first_] = b.[Employees_first_], ";
            if (colNameHash.Contains("Kind_of_Payer_Corrected_"))
                updateSql += "a.[Kind_of_Payer_Corrected_] = b.[Kind_of_Payer_Corrected_], ";
            if (colNameHash.Contains("Initiat_"))
                updateSql += "a.[Initiat_] = b.[Initiat_], ";
            if (colNameHash.Contains("Employees_last_"))
                updateSql += "a.[Employees_last_] = b.[Employees_last_], ";
            if (colNameHash.Contains("Suff_"))
                updateSql += "a.[Suff_] = b.[Suff_], ";
            if (colNameHash.Contains("Employers_city_"))
                updateSql += "a.[Employers_city_] = b.[Employers_city_], ";
            if (colNameHash.Contains("Employers_state_"))
                updateSql += "a.[Employers_state_] = b.[Employers_state_], ";
            if (colNameHash.Contains("Employers_code_"))
                updateSql += "a.[Employers_code_] = b.[Employers_code_], ";
            if (colNameHash.Contains("Employees_city_"))
                updateSql += "a.[Employees_city_] = b.[Employees_city_], ";
            if (colNameHash.Contains("Employees_state_"))
                updateSql += "a.[Employees_state_] = b.[Employees_state_], ";
            if (colNameHash.Contains("Employees_country_"))
                updateSql += "a.[Employees_country_] = b.[Employees_country_], ";
            if (colNameHash.Contains("Employees_code_"))
                updateSql += "a.[Employees_code_] = b.[Employees_code_], ";
            if (colNameHash.Contains("Employers_phone_"))
                updateSql += "a.[Employers_phone_] = b.[Employers_phone_], ";
            if (colNameHash.Contains("Employees_phone_"))
                updateSql += "a.[Employees_phone_] = b.[Employees_phone_], ";
            if (colNameHash.Contains("Employers_email_"))
                updateSql += "a.[Employers_email_] = b.[Employers_email_], ";
            if (colNameHash.Contains("Employees_email_"))
                updateSql += "a.[Employees_email_] = b.[Employees_email_], ";
            if (colNameHash.Contains("Employers_address1_"))
                updateSql += "a.[Employers_address1_] = b.[Employers_address1_], ";
            if (colNameHash.Contains("Employers_address2_"))
                updateSql += "a.[Employers_address2_] = b.[Employers_address2_], ";
            if (colNameHash.Contains("Employees_address1_"))
                updateSql += "a.[Employees_address1_] = b.[Employees_address1_], ";
            if (colNameHash.Contains("Employees_address2_"))
                updateSql += "a.[Employees_address2_] = b.[Employees_address2_], ";
            if (colNameHash.Contains("State_prev_a_"))
                updateSql += "a.[State_prev_a_] = b.[State_prev_a_], ";
            if (colNameHash.Contains("State_corr_a_"))
                updateSql += "a.[State_corr_a_] = b.[State_corr_a_], ";
            if (colNameHash.Contains("State_prev_b_"))
                updateSql += "a.[State_prev_b_] = b.[State_prev_b_], ";
            if (colNameHash.Contains("State_corr_b_"))
                updateSql += "a.[State_corr_b_] = b.[State_corr_b_], ";
            if (colNameHash.Contains("Employers_country_"))
                updateSql += "a.[Employers_country_] = b.[Employers_country_], ";
            if (colNameHash.Contains("Employees_prev_SSN_"))
                updateSql += "a.[Employees_prev_SSN_] = b.[Employees_prev_SSN_], ";
            if (colNameHash.Contains("Corrected_SSN_"))
                updateSql += "a.[Corrected_SSN_] = b.[Corrected_SSN_], ";
            if (colNameHash.Contains("Employees_prev_name_"))
                updateSql += "a.[Employees_prev_name_] = b.[Employees_prev_name_], ";
            if (colNameHash.Contains("Prev_Initiat_"))
                updateSql += "a.[Prev_Initiat_] = b.[Prev_Initiat_], ";
            if (colNameHash.Contains("Employees_prev_last_"))
                updateSql += "a.[Employees_prev_last_] = b.[Employees_prev_last_], ";
            if (colNameHash.Contains("Prev_suff_"))
                updateSql += "a.[Prev_suff_] = b.[Prev_suff_], ";
            if (colNameHash.Contains("Tax_year_"))
                updateSql += "a.[Tax_year_] = b.[Tax_year_], ";
            if (colNameHash.Contains("TTOC_corr_2_"))
                updateSql += "a.[TTOC_corr_2_] = b.[TTOC_corr_2_], ";
            if (colNameHash.Contains("TTOC_corr_1_"))
                updateSql += "a.[TTOC_corr_1_] = b.[TTOC_corr_1_], ";
            if (colNameHash.Contains("TTOC_prev_2_"))
                updateSql += "a.[TTOC_prev_2_] = b.[TTOC_prev_2_], ";
            if (colNameHash.Contains("TTOC_prev_1_"))
                updateSql += "a.[TTOC_prev_1_] = b.[TTOC_prev_1_], ";
            if (colNameHash.Contains("Employers_contact_name_"))
                updateSql += "a.[Employers_contact_name_] = b.[Employers_contact_name_], ";

            // Drops the trailing ", " after the last assignment.
            updateSql = updateSql.Substring(0, updateSql.Length - 2);

            return updateSql + fromSql + whereSql;
        }

        private string GetSelectSql()
        {
            var colNames = GetTableParameterColumnNames("Forms2026", "W-2C_tbl");
            var colNameHash = new HashSet<string>();
            foreach (var col in colNames)
                colNameHash.Add(col);

            // Id comes first so each result row can be mapped back to its item.
            var selectSql = "SELECT a.[Id], ";
            // The inner join limits results to Ids sent in @rows, so Ids not in the table return
            // no row instead of a row of NULLs.
            var fromSql = " FROM [Forms2026].[W-2C] a INNER JOIN @rows b ";
            var whereSql = "ON a.[Id] = b.Id";

            if (colNameHash.Contains("Employers_name_"))
                selectSql += "a.[Employers_name_], ";
            // The encrypted column is selected along with the plain one so the decrypt fallback
            // has a value to read.
            if (colNameHash.Contains("Employers_FED_EIN_"))
            {
                selectSql += "a.[Employers_FED_EIN_], ";
                selectSql += "a.[Employers_FED_EIN__enc], ";
            }
            // Every column FillObjectFromDataRow reads must appear here under the same name,
            // because the reader looks values up by name and a name missing from the result makes
            // the row indexer throw ArgumentException.
            if (colNameHash.Contains("Wages_tips_prev_"))
                selectSql += "a.[Wages_tips_prev_], ";
            if (colNameHash.Contains("Wages_tips_corr_"))
                selectSql += "a.[Wages_tips_corr_], ";
            if (colNameHash.Contains("Federal_tax_withheld_prev_"))
                selectSql += "a.[Federal_tax_withheld_prev_], ";
            if (colNameHash.Contains("Federal_tax_withheld_corr_"))
                selectSql += "a.[Federal_tax_withheld_corr_], ";
            if (colNameHash.Contains("Social_security_wages_prev_"))
                selectSql += "a.[Social_security_wages_prev_], ";
            if (colNameHash.Contains("Social_security_wages_corr_"))
                selectSql += "a.[Social_security_wages_corr_], ";
            if (colNameHash.Contains("Social_security_withheld_prev_"))
                selectSql += "a.[Social_security_withheld_prev_], ";
            if (colNameHash.Contains("Social_security_withheld_corr_"))
                selectSql += "a.[Social_security_withheld_corr_], ";
            if (colNameHash.Contains("Kind_of_Employer_Previous_"))
                selectSql += "a.[Kind_of_Employer_Previous_], ";
            // The _enc column is selected even when no decrypt delegate is set; the reader then
            // leaves it alone.
            if (colNameHash.Contains("Employees_SSN_"))
            {
                selectSql += "a.[Employees_SSN_], ";
                selectSql += "a.[Employees_SSN__enc], ";
            }
            if (colNameHash.Contains("Kind_of_Payer_Previous_"))
                selectSql += "a.[Kind_of_Payer_Previous_], ";
            if (colNameHash.Contains("Medicare_wages_prev_"))
                selectSql += "a.[Medicare_wages_prev_], ";
            if (colNameHash.Contains("Medicare_wages_corr_"))
                selectSql += "a.[Medicare_wages_corr_], ";
            if (colNameHash.Contains("Social_security_tips_prev_"))
                selectSql += "a.[Social_security_tips_prev_], ";
            if (colNameHash.Contains("Social_security_tips_corr_"))
                selectSql += "a.[Social_security_tips_corr_], ";
            if (colNameHash.Contains("Medicare_tax_withheld_prev_"))
                selectSql += "a.[Medicare_tax_withheld_prev_], ";
            if (colNameHash.Contains("Medicare_tax_withheld_corr_"))
                selectSql += "a.[Medicare_tax_withheld_corr_], ";
            if (colNameHash.Contains("Allocated_tips_prev_"))
                selectSql += "a.[Allocated_tips_prev_], ";
            if (colNameHash.Contains("Allocated_tips_corr_"))
                selectSql += "a.[Allocated_tips_corr_], ";
            if (colNameHash.Contains("Dependent_care_prev_"))
                selectSql += "a.[Dependent_care_prev_], ";
            if (colNameHash.Contains("Dependent_care_corr_"))
                selectSql += "a.[Dependent_care_corr_], ";
            if (colNameHash.Contains("Nonqualified_457_prev_"))
                selectSql += "a.[Nonqualified_457_prev_], ";
            if (colNameHash.Contains("Nonqualified_457_corr_"))
                selectSql += "a.[Nonqualified_457_corr_], ";
            if (colNameHash.Contains("_12_code_a_prev_"))
                selectSql += "a.[_12_code_a_prev_], ";
            if (colNameHash.Contains("_12_code_b_prev_"))
                selectSql += "a.[_12_code_b_prev_], ";
            if (colNameHash.Contains("_12_code_c_prev_"))
                selectSql += "a.[_12_code_c_prev_], ";
            if (colNameHash.Contains("_12_code_d_prev_"))
                selectSql += "a.[_12_code_d_prev_], ";
            if (colNameHash.Contains("_12_prev_amt_a_"))
                selectSql += "a.[_12_prev_amt_a_], ";
            if (colNameHash.Contains("_12_prev_amt_b_"))
                selectSql += "a.[_12_prev_amt_b_], ";
            if (colNameHash.Contains("_12_prev_amt_c_"))
                selectSql += "a.[_12_prev_amt_c_], ";
            if (colNameHash.Contains("_12_prev_amt_d_"))
                selectSql += "a.[_12_prev_amt_d_], ";
            if (colNameHash.Contains("Employers_state_ID_prev_no_a_"))
                selectSql += "a.[Employers_state_ID_prev_no_a_], ";
            if (colNameHash.Contains("Employers_state_ID_prev_no_b_"))
                selectSql += "a.[Employers_state_ID_prev_no_b_], ";
            if (colNameHash.Contains("Employers_state_ID_corr_no_a_"))
                selectSql += "a.[Employers_state_ID_corr_no_a_], ";
            if (colNameHash.Contains("Employers_state_ID_corr_no_b_"))
                selectSql += "a.[Employers_state_ID_corr_no_b_], ";
            if (colNameHash.Contains("State_wages_tips_prev_a_"))
                selectSql += "a.[State_wages_tips_prev_a_], ";
            if (colNameHash.Contains("State_wages_tips_prev_b_"))
                selectSql += "a.[State_wages_tips_prev_b_], ";
            if (colNameHash.Contains("State_wages_tips_corr_a_"))
                selectSql += "a.[State_wages_tips_corr_a_], ";
            if (colNameHash.Contains("State_wages_tips_corr_b_"))
                selectSql += "a.[State_wages_tips_corr_b_], ";
            if (colNameHash.Contains("State_income_tax_prev_a_"))
                selectSql += "a.[State_income_tax_prev_a_], ";
            if (colNameHash.Contains("State_income_tax_prev_b_"))
                selectSql += "a.[State_income_tax_prev_b_], ";
            if (colNameHash.Contains("State_income_tax_corr_a_"))
                selectSql += "a.[State_income_tax_corr_a_], ";
            if (colNameHash.Contains("State_income_tax_corr_b_"))
                selectSql += "a.[State_income_tax_corr_b_], ";
            if (colNameHash.Contains("Local_wages_tips_prev_a_"))
                selectSql += "a.[Local_wages_tips_prev_a_], ";
            if (colNameHash.Contains("Local_wages_tips_prev_b_"))
                selectSql += "a.[Local_wages_tips_prev_b_], ";
            if (colNameHash.Contains("Local_wages_tips_corr_a_"))
                selectSql += "a.[Local_wages_tips_corr_a_], ";
            if (colNameHash.Contains("Local_wages_tips_corr_b_"))
                selectSql += "a.[Local_wages_tips_corr_b_], ";
            if (colNameHash.Contains("Local_income_tax_prev_a_"))
                selectSql += "a.[Local_income_tax_prev_a_], ";
            if (colNameHash.Contains("Local_income_tax_prev_b_"))
                selectSql += "a.[Local_income_tax_prev_b_], ";
            if (colNameHash.Contains("Local_income_tax_corr_a_"))
                selectSql += "a.[Local_income_tax_corr_a_], ";
            if (colNameHash.Contains("Local_income_tax_corr_b_"))
                selectSql += "a.[Local_income_tax_corr_b_], ";
            if (colNameHash.Contains("Locality_name_prev_a_"))
                selectSql += "a.[Locality_name_prev_a_], ";
            if (colNameHash.Contains("Locality_name_prev_b_"))
                selectSql += "a.[Locality_name_prev_b_], ";
            if (colNameHash.Contains("Locality_name_corr_a_"))
                selectSql += "a.[Locality_name_corr_a_], ";
            if (colNameHash.Contains("Locality_name_corr_b_"))
                selectSql += "a.[Locality_name_corr_b_], ";
            if (colNameHash.Contains("Other_prev_a_"))
                selectSql += "a.[Other_prev_a_], ";
            if (colNameHash.Contains("Other_prev_b_"))
                selectSql += "a.[Other_prev_b_], ";
            if (colNameHash.Contains("Other_prev_c_"))
                selectSql += "a.[Other_prev_c_], ";
            if (colNameHash.Contains("Other_corr_a_"))
                selectSql += "a.[Other_corr_a_], ";
            if (colNameHash.Contains("Other_corr_b_"))
                selectSql += "a.[Other_corr_b_], ";
            if (colNameHash.Contains("Other_corr_c_"))
                selectSql += "a.[Other_corr_c_], ";
            if (colNameHash.Contains("Other_amt_prev_a_"))
                selectSql += "a.[Other_amt_prev_a_], ";
            if (colNameHash.Contains("Other_amt_prev_b_"))
                selectSql += "a.[Other_amt_prev_b_], ";
            if (colNameHash.Contains("Other_amt_prev_c_"))
                selectSql += "a.[Other_amt_prev_c_], ";
            if (colNameHash.Contains("Other_amt_corr_a_"))
                selectSql += "a.[Other_amt_corr_a_], ";
            if (colNameHash.Contains("Other_amt_corr_b_"))
                selectSql += "a.[Other_amt_corr_b_], ";
            if (colNameHash.Contains("Other_amt_corr_c_"))
                selectSql += "a.[Other_amt_corr_c_], ";
            if (colNameHash.Contains("Kind_of_Employer_Corrected_"))
                selectSql += "a.[Kind_of_Employer_Corrected_], ";
            if (colNameHash.Contains("Statutory_employee_prev_"))
                selectSql += "a.[Statutory_employee_prev_], ";
            if (colNameHash.Contains("Retirement_plan_prev_"))
                selectSql += "a.[Retirement_plan_prev_], ";
            if (colNameHash.Contains("Thirdparty_sick_pay_prev_"))
                selectSql += "a.[Thirdparty_sick_pay_prev_], ";
            if (colNameHash.Contains("Statutory_employee_corr_"))
                selectSql += "a.[Statutory_employee_corr_], ";
            if (colNameHash.Contains("Retirement_plan_corr_"))
                selectSql += "a.[Retirement_plan_corr_], ";
            if (colNameHash.Contains("Thirdparty_sick_pay_corr_"))
                selectSql += "a.[Thirdparty_sick_pay_corr_], ";
            if (colNameHash.Contains("_12_corr_amt_a_"))
                selectSql += "a.[_12_corr_amt_a_], ";
            if (colNameHash.Contains("_12_corr_amt_b_"))
                selectSql += "a.[_12_corr_amt_b_], ";
            if (colNameHash.Contains("_12_corr_amt_c_"))
                selectSql += "a.[_12_corr_amt_c_], ";
            if (colNameHash.Contains("_12_corr_amt_d_"))
                selectSql += "a.[_12_corr_amt_d_], ";
            if (colNameHash.Contains("_12_code_a_corr_"))
                selectSql += "a.[_12_code_a_corr_], ";
            if (colNameHash.Contains("_12_code_b_corr_"))
                selectSql += "a.[_12_code_b_corr_], ";
            if (colNameHash.Contains("_12_code_c_corr_"))
                selectSql += "a.[_12_code_c_corr_], ";
            if (colNameHash.Contains("_12_code_d_corr_"))
                selectSql += "a.[_12_code_d_corr_], ";
            if (colNameHash.Contains("Employees_first_"))
                selectSql += "a.[Employees_first_], ";
            if (colNameHash.Contains("Kind_of_Payer_Corrected_"))
                selectSql += "a.[Kind_of_Payer_Corrected_], ";
            if (colNameHash.Contains("Initiat_"))
                selectSql += "a.[Initiat_], ";
            if (colNameHash.Contains("Employees_last_"))
                selectSql += "a.[Employees_last_], ";
            if (colNameHash.Contains("Suff_"))
                selectSql += "a.[Suff_], ";
            if (colNameHash.Contains("Employers_city_"))
                selectSql += "a.[Employers_city_], ";
            if (colNameHash.Contains("Employers_state_"))
                selectSql += "a.[Employers_state_], ";
            if (colNameHash.Contains("Employers_code_"))
                selectSql += "a.[Employers_code_], ";
            if (colNameHash.Contains("Employees_city_"))
                selectSql += "a.[Employees_city_], ";
            if (colNameHash.Contains("Employees_state_"))
                selectSql += "a.[Employees_state_], ";
            if (colNameHash.Contains("Employees_country_"))
                selectSql += "a.[Employees_country_], ";
            if (colNameHash.Contains("Employees_code_"))
                selectSql += "a.[Employees_code_], ";
            if (colNameHash.Contains("Employers_phone_"))
                selectSql += "a.[Employers_phone_], ";
            if (colNameHash.Contains("Employees_phone_"))
                selectSql += "a.[Employees_phone_], ";
            if (colNameHash.Contains("Employers_email_"))
                selectSql += "a.[Employers_email_], ";
            if (colNameHash.Contains("Employees_email_"))
                selectSql += "a.[Employees_email_], ";
            if (colNameHash.Contains("Employers_address1_"))
                selectSql += "a.[Employers_address1_], ";
            if (colNameHash.Contains("Employers_address2_"))
                selectSql += "a.[Employers_address2_], ";
            if (colNameHash.Contains("Employees_address1_"))
                selectSql += "a.[Employees_address1_], ";
            if (colNameHash.Contains("Employees_address2_"))
                selectSql += "a.[Employees_address2_], ";
            if (colNameHash.Contains("State_prev_a_"))
                selectSql += "a.[State_prev_a_], ";
            if (colNameHash.Contains("State_corr_a_"))
                selectSql += "a.[State_corr_a_], ";
            if (colNameHash.Contains("State_prev_b_"))
                selectSql += "a.[State_prev_b_], ";
            if (colNameHash.Contains("State_corr_b_"))
                selectSql += "a.[State_corr_b_], ";
            if (colNameHash.Contains("Employers_country_"))
                selectSql += "a.[Employers_country_], ";
            if (colNameHash.Contains("Employees_prev_SSN_"))
                selectSql += "a.[Employees_prev_SSN_], ";
            if (colNameHash.Contains("Corrected_SSN_"))
                selectSql += "a.[Corrected_SSN_], ";
            if (colNameHash.Contains("Employees_prev_name_"))
                selectSql += "a.[Employees_prev_name_], ";
            if (colNameHash.Contains("Prev_Initiat_"))
                selectSql += "a.[Prev_Initiat_], ";
            if (colNameHash.Contains("Employees_prev_last_"))
                selectSql += "a.[Employees_prev_last_], ";
            if (colNameHash.Contains("Prev_suff_"))
                selectSql += "a.[Prev_suff_], ";
            if (colNameHash.Contains("Tax_year_"))
                selectSql += "a.[Tax_year_], ";
            if (colNameHash.Contains("TTOC_corr_2_"))
                selectSql += "a.[TTOC_corr_2_], ";
            if (colNameHash.Contains("TTOC_corr_1_"))
                selectSql += "a.[TTOC_corr_1_], ";
            if (colNameHash.Contains("TTOC_prev_2_"))
                selectSql += "a.[TTOC_prev_2_], ";
            if (colNameHash.Contains("TTOC_prev_1_"))
                selectSql += "a.[TTOC_prev_1_], ";
            if (colNameHash.Contains("Employers_contact_name_"))
                selectSql += "a.[Employers_contact_name_], ";

            // Removes the trailing ", " after the last selected column.
            selectSql = selectSql.Substring(0, selectSql.Length - 2);

            return selectSql + fromSql + whereSql;
        }

        private string GetDeleteSql()
        {
            var deleteSql = "DELETE a ";
            // Joining on @rows means only rows whose Id was sent are deleted; an empty @rows
            // deletes nothing.
            var fromSql = "FROM [Forms2026].[W-2C] a INNER JOIN @rows b ";
            var whereSql = "ON a.[Id] = b.Id";

            return deleteSql + fromSql + whereSql;
        }

        /// <summary>
        /// Returns the column names of the table type in column_id order. The first non-empty
        /// result is cached in a static list and shared by every instance, so later calls return
        /// that same list whatever schema or type name they pass. Only an empty result leads to
        /// another query.
        /// </summary>
        public List<string> GetTableParameterColumnNames(string schemaName, string tableTypeName)
        {
            // The count test is the only cache key; the arguments are not compared. Example: once
            // a first call with ("Forms2026", "W-2C_tbl") has returned that type's names, a later
            // call with any other schema or type name returns those same names.
            if (_tableColumnNames.Count > 0)
                return _tableColumnNames;

            // The connection is needed only on a cache miss; once the list is filled, this method
            // works without SetConnection. On a miss with no connection set, _connection is null
            // and this line throws NullReferenceException.
            if (_connection.State == ConnectionState.Closed)
                _connection.Open();

            var colNames = new List<string>();

            // Joins the catalog views for user-defined table types, their columns and schemas,
            // filtered by the two names. Ordering by column_id gives the declared column order
            // that the DataTable builder relies on; tt.name is the same on every row, so it does
            // not change the order.
            var sql = @"SELECT c.name AS ColumnName
                FROM sys.table_types tt
                	INNER JOIN sys.columns c ON c.object_id = tt.type_table_object_id
                	INNER JOIN sys.schemas s ON tt.schema_id=s.schema_id
                WHERE tt.name=@tableTypeName
                	AND s.name=@schemaName
                	ORDER BY tt.name, c.column_id";

            using (var cmd = new SqlCommand())
            {
                // The lookup runs inside the caller's transaction when there is one, so it can see
                // a table type created earlier in that same transaction.
                if (_transaction != null)
                    cmd.Transaction = _transaction;
                cmd.Connection = _connection;
                cmd.CommandType = CommandType.Text;
                cmd.CommandText = sql;
                // Both names are bound as parameters rather than concatenated into the query text.
                cmd.Parameters.AddWithValue("tableTypeName", tableTypeName); 
                cmd.Parameters.AddWithValue("schemaName", schemaName);

                using (SqlDataAdapter adapter = new SqlDataAdapter(cmd))
                {
                    DataSet ds = new DataSet();
                    // An unknown schema or type name raises no error; the query just returns no
                    // rows. The empty list that results makes GetDataIntoTableValue throw when it
                    // sets Id.
                    adapter.Fill(ds);

                    DataTable results = ds.Tables[0];
                    foreach (DataRow row in results.Rows)
                    {
                        // Column names in the catalog are never NULL, so ToString yields each name
                        // as stored, with its original casing.
                        colNames.Add(row["ColumnName"].ToString());
                    }
                }
            }
            // Caches the list for all later calls. If the type has no columns the list is empty,
            // so the next call queries the server again.
            _tableColumnNames = colNames;
            // The returned list is the cached instance itself, so a caller that changes it changes
            // what every later call, in every instance, sees.
            return colNames;
        }
    }
}
