/*
 * Moves batches of W-3C form objects between memory and the [Forms2026].[W-3C] table. Each batch
 * is packed into a DataTable and sent as the table-valued parameter @rows, and one set-based SQL
 * statement per batch copies from it or joins to it. The column list of the user-defined table
 * type is read once from the catalog and cached statically. That list drives every step: which
 * DataTable columns exist, which fields are copied in, which columns the generated INSERT, UPDATE
 * and SELECT text names, and which fields are read back. Select, Update and Delete first index the
 * batch by Id, and Select uses that index to write each returned row into the caller's own
 * objects. Errors while a statement runs come back inside a DatabaseOperationResult, while errors
 * before that point, such as a missing connection or duplicate Ids, are thrown.
 */
using System;
using System.Collections.Concurrent;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;
using System.Linq;
using RalriTo;
using FireFormInterfaces;
using FireFormInterfaces.Forms2026;

namespace RalriTo.Forms2026
{
    /// <summary>
    /// Handles batch data operations for the 2026 W-3C form table. The attributes let the host pick
    /// this class by form type and year. SetConnection must run before Select, Insert, Update or
    /// Delete.
    /// </summary>
    [FormType("W-3C")]
    [FormYear(2026)]    
    [DataOperations]
    public class W_3C_DatabaseOperations : IDatabaseOperations
    {
        /// <summary>
        /// Set only by SetConnection, and CheckConnection tests it only for null. ExecuteData,
        /// ExecuteSql and GetTableParameterColumnNames open it when its state is Closed. Nothing in
        /// this class closes or disposes it, so after the first operation it stays open until its
        /// owner closes it. Every command built here, including the catalog lookup, runs on this
        /// one connection.
        /// </summary>
        private SqlConnection _connection;
        /// <summary>
        /// May be null, in which case commands run without an explicit transaction. When it is set,
        /// every command built here is enlisted in it, including the catalog lookup. Nothing in
        /// this class commits or rolls back, so whether the chunks of a large Insert or a partly
        /// mapped Select end up kept is decided by whoever owns the transaction.
        /// </summary>
        private SqlTransaction _transaction;
        private Func<string, string> _encrypt;
        private Func<string, string> _decrypt;

        // ===================================================================
        // sets 
        // ===================================================================
        
        public void SetEncryptionMethods(Func<string, string> encrypt, Func<string, string> decrypt)
        {
            // The encryption delegates are stored when this is called.
            _encrypt = encrypt;
            _decrypt = decrypt;
        }
        
        /// <summary>
        /// A null argument throws NullReferenceException on the first property read, before either
        /// field changes. A wrapper whose Connection is null stores null, and the next operation
        /// then stops in CheckConnection. The static column cache is not reset here, so pointing
        /// this instance at another database keeps the column list read through the earlier
        /// connection.
        /// </summary>
        public void SetConnection(IDatabaseConnection connection)
        {
            // The connection and transaction are copied as they are at this call. If the caller
            // later starts a new transaction, SetConnection has to be called again.
            _connection = connection.Connection;
            _transaction = connection.Transaction;
        }
        
        // ===================================================================
        // Data operations
        // ===================================================================
        public DatabaseOperationResult Select(List<object> dataItems)
        {
            // Runs before GetSelectSql because building the SQL may already query the catalog
            // through _connection. Without it, a missing connection would surface as a
            // NullReferenceException from deeper code instead of the explicit message.
            CheckConnection();
            
            // GetSelectSql reads the cached column list. On the first operation in the process,
            // this is where the catalog query runs and where the connection may first be opened.
            var sql = GetSelectSql();        
            
            // The Id lookup is rebuilt before the query, because ExecuteData maps each returned
            // row through it. Duplicate Ids make ToDictionary throw here, outside the try block,
            // so the exception reaches the caller instead of being returned as a result.
            FillDictionary(ChangeListType(dataItems));
            
            // ChangeListType is called a second time to build the rows for @rows. The filter only
            // casts, so both lists hold the same object references, and the objects indexed by
            // FillDictionary are the caller's own. ExecuteData therefore writes the selected
            // values straight into them. For example, an item with Id 7 is updated in place when
            // the table returns row 7, while an item whose Id has no table row keeps the values it
            // had.
            return ExecuteData(ChangeListType(dataItems), sql);
        }

        /// <summary>
        /// Inserts every IW_3C item. Items of other types are dropped silently.
        /// </summary>
        public DatabaseOperationResult Insert(List<object> dataItems)
        {
            // Throws before any SQL is built when SetConnection has not supplied a connection.
            // This matters because GetInsertSql may need the connection for the catalog lookup.
            CheckConnection();
            // The INSERT text is built once and shared by every chunk below, since all chunks
            // carry the same table-type columns.
            string sql = GetInsertSql();
            // Batches of fewer than 1000 rows go in one statement. An empty list also takes this
            // path and sends an empty @rows.
            if(dataItems.Count < 1000)
            {
                // The size check counts the list before filtering, so items that are not IW_3C
                // still count toward the 1000 limit. A list of 999 objects with only 10 matching
                // items sends one 10-row statement. The result of that single call is returned as
                // it is.
                return ExecuteSql(ChangeListType(dataItems), sql, _connection, _transaction);
            }
            else
            {
                String connectionstr = _connection.ConnectionString;
                // Results are collected per chunk and inspected only after the loop. ConcurrentBag
                // is an unordered collection, so when several chunks fail, the failing result
                // returned below is not necessarily the one from the earliest chunk.
                ConcurrentBag<DatabaseOperationResult> results = new ConcurrentBag<DatabaseOperationResult>();
                
                // Larger batches are split into chunks of 500. For example, 1200 items become
                // three statements of 500, 500 and 200 rows. They run one after another on the
                // same connection and transaction.
                IEnumerable<List<object>> chunks = SplitItemsByFormtype.ChunkBy(dataItems, 500);
                // The split is made on the unfiltered list, and each chunk is filtered on its own.
                // Items of other types still take up chunk slots, and the size check above counted
                // them too. For example, 900 IW_3C items plus 200 other objects total 1100, so
                // they come down this path even though only 900 rows are sent.
                foreach (var chunk in chunks)
                {
                    // Each chunk gets its own ExecuteSql call, so each builds its own DataTable
                    // and command. A statement that fails inside ExecuteSql's try block comes back
                    // as a failed result and the loop goes on. An exception thrown before that try
                    // block, for example while building the table, leaves Insert at once, and the
                    // later chunks are not sent.
                    var result = ExecuteSql(ChangeListType(chunk), sql, _connection, _transaction);
                    results.Add(result);
                }
                
                // Every chunk has already executed by this point, including chunks that come after
                // one that failed. Any failing result is returned.
                foreach (DatabaseOperationResult result in results)
                {
                    if(!result.Success)
                    {
                        return result;
                    }
                }
                // When no chunk failed, one of the successful results is returned.
                results.TryTake(out DatabaseOperationResult anyRes);
                // Every successful result is built from the same values (true, no exception, empty
                // text), so it makes no difference which one TryTake picks.
                return anyRes;
            }
        }
                
        /// <summary>
        /// Overwrites every table-type column of each matching row, including with NULLs. Rows
        /// whose Id is not in the table are left unchanged.
        /// </summary>
        public DatabaseOperationResult Update(List<object> dataItems)
        {
            // Throws before GetUpdateSql, which may need the connection for the catalog lookup.
            CheckConnection();
            
            // The SET list is rebuilt from the cached column names on every call, so it always
            // matches the columns GetDataIntoTableValue puts into @rows.
            string sql = GetUpdateSql();
            // ExecuteSql never reads the Id lookup, so the visible effect of this call is to
            // reject a batch with repeated Ids: ToDictionary throws ArgumentException before any
            // SQL is sent. Without it, two rows of @rows with the same Id would both join the same
            // table row. Only one of them would take effect, with no defined choice.
            FillDictionary(ChangeListType(dataItems));
            return ExecuteSql(ChangeListType(dataItems), sql, _connection, _transaction);
        }

        public DatabaseOperationResult Delete(List<object> dataItems)
        {
            // Throws before any SQL is built when no connection has been set.
            CheckConnection();
            
            string sql = GetDeleteSql();
            // As in Update, the delete itself does not use the lookup. Duplicate Ids are rejected
            // here with an ArgumentException that reaches the caller. Only the Id column of @rows
            // takes part in the DELETE join, yet ExecuteSql still fills every table-type column
            // for each item.
            FillDictionary(ChangeListType(dataItems));
            return ExecuteSql(ChangeListType(dataItems), sql, _connection, _transaction);
        }

        // ===================================================================
        // Preparation methods 
        // ===================================================================

        private List<IW_3C> ChangeListType(List<object> objects)
        {
            // Filters and casts in one pass and keeps the input order. IsAssignableFrom on the
            // runtime type accepts any class or boxed struct that implements IW_3C. A null entry
            // makes q.GetType() throw NullReferenceException, so a batch must contain no nulls. An
            // empty input gives an empty list, not null.
            Type type = typeof(IW_3C);
            return objects
                .Where(q => type.IsAssignableFrom(q.GetType()))
                .Select(q => (IW_3C)q)
                .ToList();
        }

        /// <summary>
        /// Uses the same filter as ChangeListType but keeps the items typed as object, so callers
        /// can tell which items this class will handle.
        /// </summary>
        public List<object> ExtractOperableItems(List<object> objects)
        {
            // Returns the same object references in their original order, without copying them. A
            // null entry throws NullReferenceException here just as it does in ChangeListType.
            Type type = typeof(IW_3C);
            return objects
                .Where(q => type.IsAssignableFrom(q.GetType()))
                .ToList();
        }

        /// <summary>
        /// Select, Insert, Update and Delete all call this before using the connection.
        /// </summary>
        private void CheckConnection()
        {
            // Only null is checked. A connection in any state passes, and a Closed one is opened
            // later by the execution methods. Unlike the execution methods, this throws instead of
            // returning a failed DatabaseOperationResult, so callers must be ready for both
            // outcomes.
            if (_connection == null)
            {
                throw new Exception("SetConnection must be called before other methods");
            }
        }

        private void ClearDictionaries()
        {
            // Empties the dictionary object the field holds right now. FillDictionary assigns a
            // new dictionary just after this, so the clear only shows when ToDictionary throws.
            // The field then still refers to the old, now empty, dictionary, and a later lookup
            // finds nothing from the previous batch.
            _IdDataObjectDict.Clear();
        }

        /// <summary>
        /// Replaces the Id lookup with a new dictionary built from the current batch. Ids must be
        /// unique within the batch.
        /// </summary>
        private void FillDictionary(List<IW_3C> dataItems)
        {
            ClearDictionaries();
            // Items with Ids 5 and 9 give a map from 5 and 9 to those two objects. Items with Ids
            // 5 and 5 make ToDictionary throw ArgumentException, which no code in this class
            // catches. The map is an instance field that Select relies on until its ExecuteData
            // finishes, so operations on one instance must not overlap.
            _IdDataObjectDict = dataItems.ToDictionary(x => x.Id, x => x);
        }


        // ===================================================================
        // Execution methods
        // ===================================================================
        
        private DatabaseOperationResult ExecuteData(List<IW_3C> dataItems, string sql)
        {
            // The connection is opened only if it is fully closed. Other states are passed through
            // to SqlClient unchanged.
            if (_connection.State == ConnectionState.Closed)
            {
                _connection.Open();
            }

            using (var command = new SqlCommand())
            {
                if (_transaction != null)
                {
                    command.Transaction = _transaction;
                }

                command.Connection = _connection;
                command.CommandType = CommandType.Text;
                command.CommandText = sql;
                
                // The whole batch goes into one DataTable, one row per item, sent as a single
                // structured parameter. Only its Id column takes part in the SELECT join, but
                // every known column is still filled.
                var table = GetDataIntoTableValue(dataItems);
                    
                // The parameter name must match the @rows in the generated SQL text. TypeName must
                // name the same table type whose columns GetTableParameterColumnNames read, or the
                // DataTable's column layout will not match what the server expects.
                var tableParameter = new SqlParameter("@rows", SqlDbType.Structured)
                {
                    Value = table,
                    TypeName = "Forms2026.W-3C_tbl"
                };
                command.Parameters.Add(tableParameter);



                try
                {
                    
                    // SqlDataAdapter.Fill opens and closes the connection itself only when it
                    // finds it closed. The connection was opened above, so it is still open after
                    // Fill.
                    using var adapter = new SqlDataAdapter(command);
                    var ds = new DataSet();
                    adapter.Fill(ds);
                    
                    // Only the first result set is read.
                    DataTable resDataTable = ds.Tables[0];
                    // Rows come back in whatever order the server returns them. Each row is
                    // matched to its object by Id, not by position, so that order has no effect on
                    // the mapping.
                    foreach (DataRow row in resDataTable.Rows)
                    {
                        var dataObject = FindDataObjectUsingDataRow(row);
                        // A returned row whose Id is not in the batch aborts the mapping. The
                        // exception is caught below and returned as a failed result, and objects
                        // mapped earlier keep their new values.
                        if(dataObject == null)
                        {
                            throw new Exception("Value not found when mapping results");
                        }
                        // FillObjectFromDataRow reads the column list again for every row. Thanks
                        // to the static cache this is a list lookup, not a database query.
                        FillObjectFromDataRow(row, dataObject);
                    }
                    // Success is reported even when fewer rows come back than items were sent.
                    // Items with no matching table row are not touched, and nothing here counts
                    // them.
                    return new DatabaseOperationResult(true, null, "");
                }
                catch (Exception e)
                {
                    // Failures are returned rather than thrown. The SQL text is included so the
                    // caller can report it.
                    return new DatabaseOperationResult(false, e, sql);
                }
            }
        }

        /// <summary>
        /// Row Id values must be bigint. The cast to Int64 throws for any other type.
        /// </summary>
        private IW_3C FindDataObjectUsingDataRow(DataRow row)
        {
            // A NULL Id arrives as DBNull, and the unboxing cast throws InvalidCastException,
            // which ExecuteData catches and returns as a failed result.
            var itemId = (Int64)row["Id"];
            if (_IdDataObjectDict.ContainsKey(itemId))
            {
                // A hit does two dictionary lookups, ContainsKey and then the indexer. A miss
                // returns null so that ExecuteData can raise its own mapping error.
                return _IdDataObjectDict[itemId];
            }
            
            return null;
        }
        
        /// <summary>
        /// Each field is read only if the table type has that column. GetSelectSql selects exactly
        /// the same set, so every column checked here is present in the row.
        /// </summary>
        private void FillObjectFromDataRow(DataRow row, IW_3C dataObject)
        {
            // The HashSet gives constant-time membership tests for the long run of checks below.
            // It is rebuilt on every call, which means once per returned row.
            List<string> columnNames = GetTableParameterColumnNames("Forms2026", "W-3C_tbl");
            HashSet<string> columnNameSet = new HashSet<string>();
            foreach (string columnName in columnNames)
            {
               columnNameSet.Add(columnName);
            }
            
            // Id is assigned again from the row. It equals the lookup key, so its value does not
            // change.
            dataObject.Id = (Int64)row["Id"];
            if(columnNameSet.Contains("Tax_year_"))
            {
               // Field<String> returns null for a database NULL, so a NULL in the table overwrites
               // whatever string the object held before.
               dataObject.Tax_year_ = row.Field<String>("Tax_year_");
            }
            if(columnNameSet.Contains("Payer_phone_"))
            {
               // Payer_phone_ and three other fields are read here among the employer fields,
               // while GetDataIntoTableValue and the SQL builders handle them last. Reading is by
               // column name, so the order of these reads does not matter.
               dataObject.Payer_phone_ = row.Field<String>("Payer_phone_");
            }
            if(columnNameSet.Contains("Form_corrected_"))
            {
               dataObject.Form_corrected_ = row.Field<String>("Form_corrected_");
            }
            if(columnNameSet.Contains("RECIPIENTS_email_"))
            {
               dataObject.RECIPIENTS_email_ = row.Field<String>("RECIPIENTS_email_");
            }
            if(columnNameSet.Contains("Employers_Name_"))
            {
               dataObject.Employers_Name_ = row.Field<String>("Employers_Name_");
            }
            if(columnNameSet.Contains("PAYERS_email_"))
            {
               dataObject.PAYERS_email_ = row.Field<String>("PAYERS_email_");
            }
            if(columnNameSet.Contains("Employers_address_1_"))
            {
               dataObject.Employers_address_1_ = row.Field<String>("Employers_address_1_");
            }
            if(columnNameSet.Contains("RECIPIENTS_phone_"))
            {
               dataObject.RECIPIENTS_phone_ = row.Field<String>("RECIPIENTS_phone_");
            }
            if(columnNameSet.Contains("Employers_address_2_"))
            {
               dataObject.Employers_address_2_ = row.Field<String>("Employers_address_2_");
            }
            if(columnNameSet.Contains("Employers_city_"))
            {
               dataObject.Employers_city_ = row.Field<String>("Employers_city_");
            }
            if(columnNameSet.Contains("Employers_state_"))
            {
               dataObject.Employers_state_ = row.Field<String>("Employers_state_");
            }
            if(columnNameSet.Contains("Employers_country_code_"))
            {
               dataObject.Employers_country_code_ = row.Field<String>("Employers_country_code_");
            }
            if(columnNameSet.Contains("Employers_ZIP_code_"))
            {
               dataObject.Employers_ZIP_code_ = row.Field<String>("Employers_ZIP_code_");
            }
            if(columnNameSet.Contains("Number_Forms_W2c_"))
            {
               dataObject.Number_Forms_W2c_ = row.Field<String>("Number_Forms_W2c_");
            }
            if(columnNameSet.Contains("Establishment_number_"))
            {
               dataObject.Establishment_number_ = row.Field<String>("Establishment_number_");
            }
            if(columnNameSet.Contains("Employers_state_ID_"))
            {
               dataObject.Employers_state_ID_ = row.Field<String>("Employers_state_ID_");
            }
            if(columnNameSet.Contains("Employers_originally_FedEIN_"))
            {
               dataObject.Employers_originally_FedEIN_ = row.Field<String>("Employers_originally_FedEIN_");
            }
            if(columnNameSet.Contains("Incorrect_establishment_number_"))
            {
               dataObject.Incorrect_establishment_number_ = row.Field<String>("Incorrect_establishment_number_");
            }
            if(columnNameSet.Contains("Employers_incorrect_StID_"))
            {
               dataObject.Employers_incorrect_StID_ = row.Field<String>("Employers_incorrect_StID_");
            }
            if(columnNameSet.Contains("Wages_tips_other_prev_"))
            {
               // Amounts are read as Decimal?, so NULL becomes null. A non-null value must already
               // be a decimal in the row, because Field<T> casts without converting. A column of
               // another numeric type would throw InvalidCastException, and that fails the whole
               // Select through ExecuteData's catch.
               dataObject.Wages_tips_other_prev_ = row.Field<Decimal?>("Wages_tips_other_prev_");
            }
            if(columnNameSet.Contains("Wages_tips_other_corr_"))
            {
               dataObject.Wages_tips_other_corr_ = row.Field<Decimal?>("Wages_tips_other_corr_");
            }
            if(columnNameSet.Contains("Federal_tax_withheld_prev_"))
            {
               dataObject.Federal_tax_withheld_prev_ = row.Field<Decimal?>("Federal_tax_withheld_prev_");
            }
            if(columnNameSet.Contains("Federal_tax_withheld_corr_"))
            {
               dataObject.Federal_tax_withheld_corr_ = row.Field<Decimal?>("Federal_tax_withheld_corr_");
            }
            if(columnNameSet.Contains("Social_security_wages_prev_"))
            {
               dataObject.Social_security_wages_prev_ = row.Field<Decimal?>("Social_security_wages_prev_");
            }
            if(columnNameSet.Contains("Social_security_wages_corr_"))
            {
               dataObject.Social_security_wages_corr_ = row.Field<Decimal?>("Social_security_wages_corr_");
            }
            if(columnNameSet.Contains("Social_security_withheld_prev_"))
            {
               dataObject.Social_security_withheld_prev_ = row.Field<Decimal?>("Social_security_withheld_prev_");
            }
            if(columnNameSet.Contains("Social_security_withheld_corr_"))
            {
               dataObject.Social_security_withheld_corr_ = row.Field<Decimal?>("Social_security_withheld_corr_");
            }
            if(columnNameSet.Contains("Medicare_wages_tips_prev_"))
            {
               dataObject.Medicare_wages_tips_prev_ = row.Field<Decimal?>("Medicare_wages_tips_prev_");
            }
            if(columnNameSet.Contains("Medicare_wages_tips_corr_"))
            {
               dataObject.Medicare_wages_tips_corr_ = row.Field<Decimal?>("Medicare_wages_tips_corr_");
            }
            if(columnNameSet.Contains("Medicare_tax_withheld_prev_"))
            {
               dataObject.Medicare_tax_withheld_prev_ = row.Field<Decimal?>("Medicare_tax_withheld_prev_");
            }
            if(columnNameSet.Contains("Medicare_tax_withheld_corr_"))
            {
               dataObject.Medicare_tax_withheld_corr_ = row.Field<Decimal?>("Medicare_tax_withheld_corr_");
            }
            if(columnNameSet.Contains("Social_security_tips_prev_"))
            {
               dataObject.Social_security_tips_prev_ = row.Field<Decimal?>("Social_security_tips_prev_");
            }
            if(columnNameSet.Contains("Social_security_tips_corr_"))
            {
               dataObject.Social_security_tips_corr_ = row.Field<Decimal?>("Social_security_tips_corr_");
            }
            if(columnNameSet.Contains("Allocated_tips_prev_"))
            {
               dataObject.Allocated_tips_prev_ = row.Field<Decimal?>("Allocated_tips_prev_");
            }
            if(columnNameSet.Contains("Allocated_tips_corr_"))
            {
               dataObject.Allocated_tips_corr_ = row.Field<Decimal?>("Allocated_tips_corr_");
            }
            if(columnNameSet.Contains("Dependent_care_benefits_prev_"))
            {
               dataObject.Dependent_care_benefits_prev_ = row.Field<Decimal?>("Dependent_care_benefits_prev_");
            }
            if(columnNameSet.Contains("Dependent_care_benefits_corr_"))
            {
               dataObject.Dependent_care_benefits_corr_ = row.Field<Decimal?>("Dependent_care_benefits_corr_");
            }
            if(columnNameSet.Contains("Deferred_compensation_prev_"))
            {
               dataObject.Deferred_compensation_prev_ = row.Field<Decimal?>("Deferred_compensation_prev_");
            }
            if(columnNameSet.Contains("Deferred_compensation_corr_"))
            {
               dataObject.Deferred_compensation_corr_ = row.Field<Decimal?>("Deferred_compensation_corr_");
            }
            if(columnNameSet.Contains("Nonqualified_457_prev_"))
            {
               dataObject.Nonqualified_457_prev_ = row.Field<Decimal?>("Nonqualified_457_prev_");
            }
            if(columnNameSet.Contains("Nonqualified_457_corr_"))
            {
               dataObject.Nonqualified_457_corr_ = row.Field<Decimal?>("Nonqualified_457_corr_");
            }
            if(columnNameSet.Contains("Income_tax_withheld_prev_"))
            {
               dataObject.Income_tax_withheld_prev_ = row.Field<Decimal?>("Income_tax_withheld_prev_");
            }
            if(columnNameSet.Contains("Income_tax_withheld_corr_"))
            {
               dataObject.Income_tax_withheld_corr_ = row.Field<Decimal?>("Income_tax_withheld_corr_");
            }
            if(columnNameSet.Contains("State_wages_tips_prev_"))
            {
               dataObject.State_wages_tips_prev_ = row.Field<Decimal?>("State_wages_tips_prev_");
            }
            if(columnNameSet.Contains("State_wages_tips_corr_"))
            {
               dataObject.State_wages_tips_corr_ = row.Field<Decimal?>("State_wages_tips_corr_");
            }
            if(columnNameSet.Contains("State_income_tax_prev_"))
            {
               dataObject.State_income_tax_prev_ = row.Field<Decimal?>("State_income_tax_prev_");
            }
            if(columnNameSet.Contains("State_income_tax_corr_"))
            {
               dataObject.State_income_tax_corr_ = row.Field<Decimal?>("State_income_tax_corr_");
            }
            if(columnNameSet.Contains("Local_wages_tips_prev_"))
            {
               dataObject.Local_wages_tips_prev_ = row.Field<Decimal?>("Local_wages_tips_prev_");
            }
            if(columnNameSet.Contains("Local_wages_tips_corr_"))
            {
               dataObject.Local_wages_tips_corr_ = row.Field<Decimal?>("Local_wages_tips_corr_");
            }
            if(columnNameSet.Contains("Local_income_tax_prev_"))
            {
               dataObject.Local_income_tax_prev_ = row.Field<Decimal?>("Local_income_tax_prev_");
            }
            if(columnNameSet.Contains("Local_income_tax_corr_"))
            {
               dataObject.Local_income_tax_corr_ = row.Field<Decimal?>("Local_income_tax_corr_");
            }
            if(columnNameSet.Contains("Explain_decreases_1_"))
            {
               dataObject.Explain_decreases_1_ = row.Field<String>("Explain_decreases_1_");
            }
            if(columnNameSet.Contains("Explain_decreases_2_"))
            {
               dataObject.Explain_decreases_2_ = row.Field<String>("Explain_decreases_2_");
            }
            if(columnNameSet.Contains("Date_return_filed_"))
            {
               // DateTime? here and Boolean? further down follow the same rule as the amounts:
               // NULL becomes null, and other values must already have exactly that type in the
               // row.
               dataObject.Date_return_filed_ = row.Field<DateTime?>("Date_return_filed_");
            }
            if(columnNameSet.Contains("Employers_contact_person_"))
            {
               dataObject.Employers_contact_person_ = row.Field<String>("Employers_contact_person_");
            }
            if(columnNameSet.Contains("Employers_telephone_number_"))
            {
               dataObject.Employers_telephone_number_ = row.Field<String>("Employers_telephone_number_");
            }
            if(columnNameSet.Contains("Employers_fax_number_"))
            {
               dataObject.Employers_fax_number_ = row.Field<String>("Employers_fax_number_");
            }
            if(columnNameSet.Contains("Employers_email_address_"))
            {
               dataObject.Employers_email_address_ = row.Field<String>("Employers_email_address_");
            }
            if(columnNameSet.Contains("IRS_Choice_"))
            {
               // The enum is not nullable, so a NULL in this column throws InvalidCastException,
               // and through ExecuteData's catch the whole Select fails. A non-null value is
               // unboxed straight to eW_3CIRS_Choice_. That works only when the column's CLR type
               // is the enum's underlying type.
               dataObject.IRS_Choice_ = row.Field<eW_3CIRS_Choice_>("IRS_Choice_");
            }
            if(columnNameSet.Contains("ThirdParty_sick_pay_"))
            {
               dataObject.ThirdParty_sick_pay_ = row.Field<Boolean?>("ThirdParty_sick_pay_");
            }
            if(columnNameSet.Contains("Kind_of_Payer_"))
            {
               // Follows the same NULL rule as IRS_Choice_. GetDataIntoTableValue stores this
               // column as (int)Kind_of_Payer_, and this line turns that stored value back into
               // the enum.
               dataObject.Kind_of_Payer_ = row.Field<eW_3CKind_of_Payer_>("Kind_of_Payer_");
            }
            if(columnNameSet.Contains("Kind_of_Employer_"))
            {
               dataObject.Kind_of_Employer_ = row.Field<eW_3CKind_of_Employer_>("Kind_of_Employer_");
            }
            if(columnNameSet.Contains("Employers_Federal_EIN_"))
            {
               dataObject.Employers_Federal_EIN_ = row.Field<String>("Employers_Federal_EIN_");
            }

        }
        
        private DatabaseOperationResult ExecuteSql(List<IW_3C> dataItems, string sql, SqlConnection connection,
            SqlTransaction transaction)
        {
            // Uses the connection and transaction passed in rather than the fields. Every call in
            // this class passes _connection and _transaction, so the connection handling matches
            // ExecuteData's.
            if (connection.State == ConnectionState.Closed)
            {
                connection.Open();
            }

            using (var command = new SqlCommand())
            {
                if (transaction != null)
                {
                    command.Transaction = transaction;
                }
                command.Connection = connection;
                command.CommandType = CommandType.Text;
                command.CommandText = sql;

                // The table is built before the try block. An exception here, such as the missing
                // Id column noted in GetDataIntoTableValue or a value that a typed DataTable
                // column cannot store, is thrown to the caller instead of coming back as a failed
                // result.
                var table = GetDataIntoTableValue(dataItems);
                    
                    // This uses the same parameter name and type name as ExecuteData. The
                    // generated INSERT, UPDATE and DELETE text all read from @rows.
                    var tableParameter = new SqlParameter("@rows", SqlDbType.Structured)
                    {
                        Value = table,
                        TypeName = "Forms2026.W-3C_tbl"
                    };
                    command.Parameters.Add(tableParameter);

                try
                {
                    // The affected row count is discarded. An UPDATE or DELETE that matches no
                    // rows still reports success.
                    command.ExecuteNonQuery();
                    return new DatabaseOperationResult(true, null, "");
                }
                catch (Exception e)
                {
                    // The SQL in the result is the generated statement text only. The row values
                    // sent in @rows are not part of it.
                    return new DatabaseOperationResult(false, e, sql);
                }
            }
        }

        private DataTable GetDataIntoTableValue(List<IW_3C> dataItems)
        {
            // A new DataTable is built on every call, and nothing is kept between batches. An
            // empty list gives a table that has columns but no rows, which is sent as an empty
            // table-valued parameter.
            DataTable tbl = new DataTable();
            // The handler is attached before any column or row exists, so it is already in place
            // for every value assigned below.
            tbl.ColumnChanging += TableValueColumns.NullAsDBNull;
            // Columns are added in the order the catalog query returns them, which is column_id
            // order. A structured parameter maps DataTable columns to the table type by position,
            // so this order has to match the type's definition.
            List<string> columnNames = GetTableParameterColumnNames("Forms2026", "W-3C_tbl");
            HashSet<string> columnNameSet = new HashSet<string>();
            foreach (string columnName in columnNames)
            {
                // Amounts and dates get typed columns; the DataTable types the others as string,
                // and their values are converted to string when they are stored in the row.
                tbl.Columns.Add(columnName, TableValueColumns.ColumnType(typeof(IW_3C), columnName));
                columnNameSet.Add(columnName);
            }

            foreach (IW_3C localData in dataItems)
            {
                // NewRow gives a detached row with the table's columns. A column that is not
                // assigned below, such as a table-type column this method does not know about,
                // keeps its default and is sent as NULL. None of the generated statements names
                // such a column, so its value is never used.
                var dr = tbl.NewRow();
                // Id is written without checking that the column exists. If the table type has no
                // Id column, this indexer throws.
                dr["Id"] = localData.Id;
                if(columnNameSet.Contains("Tax_year_"))
                {
                    // String fields are assigned directly with no null check, unlike the nullable
                    // amounts further down. A null string therefore goes straight to the
                    // ColumnChanging handler attached above.
                    dr["Tax_year_"] = localData.Tax_year_;
                }
                if(columnNameSet.Contains("Form_corrected_"))
                {
                    dr["Form_corrected_"] = localData.Form_corrected_;
                }
                if(columnNameSet.Contains("Employers_Name_"))
                {
                    dr["Employers_Name_"] = localData.Employers_Name_;
                }
                if(columnNameSet.Contains("Employers_address_1_"))
                {
                    dr["Employers_address_1_"] = localData.Employers_address_1_;
                }
                if(columnNameSet.Contains("Employers_address_2_"))
                {
                    dr["Employers_address_2_"] = localData.Employers_address_2_;
                }
                if(columnNameSet.Contains("Employers_city_"))
                {
                    dr["Employers_city_"] = localData.Employers_city_;
                }
                if(columnNameSet.Contains("Employers_state_"))
                {
                    dr["Employers_state_"] = localData.Employers_state_;
                }
                if(columnNameSet.Contains("Employers_country_code_"))
                {
                    dr["Employers_country_code_"] = localData.Employers_country_code_;
                }
                if(columnNameSet.Contains("Employers_ZIP_code_"))
                {
                    dr["Employers_ZIP_code_"] = localData.Employers_ZIP_code_;
                }
                if(columnNameSet.Contains("Number_Forms_W2c_"))
                {
                    dr["Number_Forms_W2c_"] = localData.Number_Forms_W2c_;
                }
                if(columnNameSet.Contains("Establishment_number_"))
                {
                    dr["Establishment_number_"] = localData.Establishment_number_;
                }
                if(columnNameSet.Contains("Employers_state_ID_"))
                {
                    dr["Employers_state_ID_"] = localData.Employers_state_ID_;
                }
                if(columnNameSet.Contains("Employers_originally_FedEIN_"))
                {
                    dr["Employers_originally_FedEIN_"] = localData.Employers_originally_FedEIN_;
                }
                if(columnNameSet.Contains("Incorrect_establishment_number_"))
                {
                    dr["Incorrect_establishment_number_"] = localData.Incorrect_establishment_number_;
                }
                if(columnNameSet.Contains("Employers_incorrect_StID_"))
                {
                    dr["Employers_incorrect_StID_"] = localData.Employers_incorrect_StID_;
                }
                if(columnNameSet.Contains("Wages_tips_other_prev_"))
                {
                    // Null nullable values become DBNull.Value, which the server receives as SQL
                    // NULL.
                    if (localData.Wages_tips_other_prev_ == null)
                    {
                        dr["Wages_tips_other_prev_"] = DBNull.Value;
                    }
                    else
                    {
                        // A non-null Decimal? is boxed as a plain decimal, so the column receives
                        // the value itself and not a Nullable wrapper.
                        dr["Wages_tips_other_prev_"] = localData.Wages_tips_other_prev_;
                    }
                }
                if(columnNameSet.Contains("Wages_tips_other_corr_"))
                {
                    if (localData.Wages_tips_other_corr_ == null)
                    {
                        dr["Wages_tips_other_corr_"] = DBNull.Value;
                    }
                    else
                    {
                        dr["Wages_tips_other_corr_"] = localData.Wages_tips_other_corr_;
                    }
                }
                if(columnNameSet.Contains("Federal_tax_withheld_prev_"))
                {
                    if (localData.Federal_tax_withheld_prev_ == null)
                    {
                        dr["Federal_tax_withheld_prev_"] = DBNull.Value;
                    }
                    else
                    {
                        dr["Federal_tax_withheld_prev_"] = localData.Federal_tax_withheld_prev_;
                    }
                }
                if(columnNameSet.Contains("Federal_tax_withheld_corr_"))
                {
                    if (localData.Federal_tax_withheld_corr_ == null)
                    {
                        dr["Federal_tax_withheld_corr_"] = DBNull.Value;
                    }
                    else
                    {
                        dr["Federal_tax_withheld_corr_"] = localData.Federal_tax_withheld_corr_;
                    }
                }
                if(columnNameSet.Contains("Social_security_wages_prev_"))
                {
                    if (localData.Social_security_wages_prev_ == null)
                    {
                        dr["Social_security_wages_prev_"] = DBNull.Value;
                    }
                    else
                    {
                        dr["Social_security_wages_prev_"] = localData.Social_security_wages_prev_;
                    }
                }
                if(columnNameSet.Contains("Social_security_wages_corr_"))
                {
                    if (localData.Social_security_wages_corr_ == null)
                    {
                        dr["Social_security_wages_corr_"] = DBNull.Value;
                    }
                    else
                    {
                        dr["Social_security_wages_corr_"] = localData.Social_security_wages_corr_;
                    }
                }
                if(columnNameSet.Contains("Social_security_withheld_prev_"))
                {
                    if (localData.Social_security_withheld_prev_ == null)
                    {
                        dr["Social_security_withheld_prev_"] = DBNull.Value;
                    }
                    else
                    {
                        dr["Social_security_withheld_prev_"] = localData.Social_security_withheld_prev_;
                    }
                }
                if(columnNameSet.Contains("Social_security_withheld_corr_"))
                {
                    if (localData.Social_security_withheld_corr_ == null)
                    {
                        dr["Social_security_withheld_corr_"] = DBNull.Value;
                    }
                    else
                    {
                        dr["Social_security_withheld_corr_"] = localData.Social_security_withheld_corr_;
                    }
                }
                if(columnNameSet.Contains("Medicare_wages_tips_prev_"))
                {
                    if (localData.Medicare_wages_tips_prev_ == null)
                    {
                        dr["Medicare_wages_tips_prev_"] = DBNull.Value;
                    }
                    else
                    {
                        dr["Medicare_wages_tips_prev_"] = localData.Medicare_wages_tips_prev_;
                    }
                }
                if(columnNameSet.Contains("Medicare_wages_tips_corr_"))
                {
                    if (localData.Medicare_wages_tips_corr_ == null)
                    {
                        dr["Medicare_wages_tips_corr_"] = DBNull.Value;
                    }
                    else
                    {
                        dr["Medicare_wages_tips_corr_"] = localData.Medicare_wages_tips_corr_;
                    }
                }
                if(columnNameSet.Contains("Medicare_tax_withheld_prev_"))
                {
                    if (localData.Medicare_tax_withheld_prev_ == null)
                    {
                        dr["Medicare_tax_withheld_prev_"] = DBNull.Value;
                    }
                    else
                    {
                        dr["Medicare_tax_withheld_prev_"] = localData.Medicare_tax_withheld_prev_;
                    }
                }
                if(columnNameSet.Contains("Medicare_tax_withheld_corr_"))
                {
                    if (localData.Medicare_tax_withheld_corr_ == null)
                    {
                        dr["Medicare_tax_withheld_corr_"] = DBNull.Value;
                    }
                    else
                    {
                        dr["Medicare_tax_withheld_corr_"] = localData.Medicare_tax_withheld_corr_;
                    }
                }
                if(columnNameSet.Contains("Social_security_tips_prev_"))
                {
                    if (localData.Social_security_tips_prev_ == null)
                    {
                        dr["Social_security_tips_prev_"] = DBNull.Value;
                    }
                    else
                    {
                        dr["Social_security_tips_prev_"] = localData.Social_security_tips_prev_;
                    }
                }
                if(columnNameSet.Contains("Social_security_tips_corr_"))
                {
                    if (localData.Social_security_tips_corr_ == null)
                    {
                        dr["Social_security_tips_corr_"] = DBNull.Value;
                    }
                    else
                    {
                        dr["Social_security_tips_corr_"] = localData.Social_security_tips_corr_;
                    }
                }
                if(columnNameSet.Contains("Allocated_tips_prev_"))
                {
                    if (localData.Allocated_tips_prev_ == null)
                    {
                        dr["Allocated_tips_prev_"] = DBNull.Value;
                    }
                    else
                    {
                        dr["Allocated_tips_prev_"] = localData.Allocated_tips_prev_;
                    }
                }
                if(columnNameSet.Contains("Allocated_tips_corr_"))
                {
                    if (localData.Allocated_tips_corr_ == null)
                    {
                        dr["Allocated_tips_corr_"] = DBNull.Value;
                    }
                    else
                    {
                        dr["Allocated_tips_corr_"] = localData.Allocated_tips_corr_;
                    }
                }
                if(columnNameSet.Contains("Dependent_care_benefits_prev_"))
                {
                    if (localData.Dependent_care_benefits_prev_ == null)
                    {
                        dr["Dependent_care_benefits_prev_"] = DBNull.Value;
                    }
                    else
                    {
                        dr["Dependent_care_benefits_prev_"] = localData.Dependent_care_benefits_prev_;
                    }
                }
                if(columnNameSet.Contains("Dependent_care_benefits_corr_"))
                {
                    if (localData.Dependent_care_benefits_corr_ == null)
                    {
                        dr["Dependent_care_benefits_corr_"] = DBNull.Value;
                    }
                    else
                    {
                        dr["Dependent_care_benefits_corr_"] = localData.Dependent_care_benefits_corr_;
                    }
                }
                if(columnNameSet.Contains("Deferred_compensation_prev_"))
                {
                    if (localData.Deferred_compensation_prev_ == null)
                    {
                        dr["Deferred_compensation_prev_"] = DBNull.Value;
                    }
                    else
                    {
                        dr["Deferred_compensation_prev_"] = localData.Deferred_compensation_prev_;
                    }
                }
                if(columnNameSet.Contains("Deferred_compensation_corr_"))
                {
                    if (localData.Deferred_compensation_corr_ == null)
                    {
                        dr["Deferred_compensation_corr_"] = DBNull.Value;
                    }
                    else
                    {
                        dr["Deferred_compensation_corr_"] = localData.Deferred_compensation_corr_;
                    }
                }
                if(columnNameSet.Contains("Nonqualified_457_prev_"))
                {
                    if (localData.Nonqualified_457_prev_ == null)
                    {
                        dr["Nonqualified_457_prev_"] = DBNull.Value;
                    }
                    else
                    {
                        dr["Nonqualified_457_prev_"] = localData.Nonqualified_457_prev_;
                    }
                }
                if(columnNameSet.Contains("Nonqualified_457_corr_"))
                {
                    if (localData.Nonqualified_457_corr_ == null)
                    {
                        dr["Nonqualified_457_corr_"] = DBNull.Value;
                    }
                    else
                    {
                        dr["Nonqualified_457_corr_"] = localData.Nonqualified_457_corr_;
                    }
                }
                if(columnNameSet.Contains("Income_tax_withheld_prev_"))
                {
                    if (localData.Income_tax_withheld_prev_ == null)
                    {
                        dr["Income_tax_withheld_prev_"] = DBNull.Value;
                    }
                    else
                    {
                        dr["Income_tax_withheld_prev_"] = localData.Income_tax_withheld_prev_;
                    }
                }
                if(columnNameSet.Contains("Income_tax_withheld_corr_"))
                {
                    if (localData.Income_tax_withheld_corr_ == null)
                    {
                        dr["Income_tax_withheld_corr_"] = DBNull.Value;
                    }
                    else
                    {
                        dr["Income_tax_withheld_corr_"] = localData.Income_tax_withheld_corr_;
                    }
                }
                if(columnNameSet.Contains("State_wages_tips_prev_"))
                {
                    if (localData.State_wages_tips_prev_ == null)
                    {
                        dr["State_wages_tips_prev_"] = DBNull.Value;
                    }
                    else
                    {
                        dr["State_wages_tips_prev_"] = localData.State_wages_tips_prev_;
                    }
                }
                if(columnNameSet.Contains("State_wages_tips_corr_"))
                {
                    if (localData.State_wages_tips_corr_ == null)
                    {
                        dr["State_wages_tips_corr_"] = DBNull.Value;
                    }
                    else
                    {
                        dr["State_wages_tips_corr_"] = localData.State_wages_tips_corr_;
                    }
                }
                if(columnNameSet.Contains("State_income_tax_prev_"))
                {
                    if (localData.State_income_tax_prev_ == null)
                    {
                        dr["State_income_tax_prev_"] = DBNull.Value;
                    }
                    else
                    {
                        dr["State_income_tax_prev_"] = localData.State_income_tax_prev_;
                    }
                }
                if(columnNameSet.Contains("State_income_tax_corr_"))
                {
                    if (localData.State_income_tax_corr_ == null)
                    {
                        dr["State_income_tax_corr_"] = DBNull.Value;
                    }
                    else
                    {
                        dr["State_income_tax_corr_"] = localData.State_income_tax_corr_;
                    }
                }
                if(columnNameSet.Contains("Local_wages_tips_prev_"))
                {
                    if (localData.Local_wages_tips_prev_ == null)
                    {
                        dr["Local_wages_tips_prev_"] = DBNull.Value;
                    }
                    else
                    {
                        dr["Local_wages_tips_prev_"] = localData.Local_wages_tips_prev_;
                    }
                }
                if(columnNameSet.Contains("Local_wages_tips_corr_"))
                {
                    if (localData.Local_wages_tips_corr_ == null)
                    {
                        dr["Local_wages_tips_corr_"] = DBNull.Value;
                    }
                    else
                    {
                        dr["Local_wages_tips_corr_"] = localData.Local_wages_tips_corr_;
                    }
                }
                if(columnNameSet.Contains("Local_income_tax_prev_"))
                {
                    if (localData.Local_income_tax_prev_ == null)
                    {
                        dr["Local_income_tax_prev_"] = DBNull.Value;
                    }
                    else
                    {
                        dr["Local_income_tax_prev_"] = localData.Local_income_tax_prev_;
                    }
                }
                if(columnNameSet.Contains("Local_income_tax_corr_"))
                {
                    if (localData.Local_income_tax_corr_ == null)
                    {
                        dr["Local_income_tax_corr_"] = DBNull.Value;
                    }
                    else
                    {
                        dr["Local_income_tax_corr_"] = localData.Local_income_tax_corr_;
                    }
                }
                if(columnNameSet.Contains("Explain_decreases_1_"))
                {
                    dr["Explain_decreases_1_"] = localData.Explain_decreases_1_;
                }
                if(columnNameSet.Contains("Explain_decreases_2_"))
                {
                    dr["Explain_decreases_2_"] = localData.Explain_decreases_2_;
                }
                if(columnNameSet.Contains("Date_return_filed_"))
                {
                    if (localData.Date_return_filed_ == null)
                    {
                        dr["Date_return_filed_"] = DBNull.Value;
                    }
                    else
                    {
                        // Uses the same null handling as the amounts. A non-null DateTime? is
                        // boxed as a plain DateTime.
                        dr["Date_return_filed_"] = localData.Date_return_filed_;
                    }
                }
                if(columnNameSet.Contains("Employers_contact_person_"))
                {
                    dr["Employers_contact_person_"] = localData.Employers_contact_person_;
                }
                if(columnNameSet.Contains("Employers_telephone_number_"))
                {
                    dr["Employers_telephone_number_"] = localData.Employers_telephone_number_;
                }
                if(columnNameSet.Contains("Employers_fax_number_"))
                {
                    dr["Employers_fax_number_"] = localData.Employers_fax_number_;
                }
                if(columnNameSet.Contains("Employers_email_address_"))
                {
                    dr["Employers_email_address_"] = localData.Employers_email_address_;
                }
                if(columnNameSet.Contains("IRS_Choice_"))
                {
                    // Enums are sent as their underlying int value. FillObjectFromDataRow reads
                    // these columns back as the same enum types.
                    dr["IRS_Choice_"] = (int)localData.IRS_Choice_;
                }
                if(columnNameSet.Contains("ThirdParty_sick_pay_"))
                {
                    if (localData.ThirdParty_sick_pay_ == null)
                    {
                        dr["ThirdParty_sick_pay_"] = DBNull.Value;
                    }
                    else
                    {
                        // Boolean? follows the same pattern: null becomes DBNull.Value, and true
                        // or false is stored as a plain bool.
                        dr["ThirdParty_sick_pay_"] = localData.ThirdParty_sick_pay_;
                    }
                }
                if(columnNameSet.Contains("Kind_of_Payer_"))
                {
                    // Kind_of_Payer_ and, below, Kind_of_Employer_ are non-nullable enums with no
                    // DBNull branch. On this path these columns are never sent as NULL.
                    dr["Kind_of_Payer_"] = (int)localData.Kind_of_Payer_;
                }
                if(columnNameSet.Contains("Kind_of_Employer_"))
                {
                    dr["Kind_of_Employer_"] = (int)localData.Kind_of_Employer_;
                }
                if(columnNameSet.Contains("Employers_Federal_EIN_"))
                {
                    dr["Employers_Federal_EIN_"] = localData.Employers_Federal_EIN_;
                }

        // These four fields are written after the others, but placement here does not matter.
        // Column order comes from the table definition, not from the order of these assignments.
        if(columnNameSet.Contains("Payer_phone_"))
        {
            dr["Payer_phone_"] = localData.Payer_phone_;
        }
        if(columnNameSet.Contains("RECIPIENTS_email_"))
        {
            dr["RECIPIENTS_email_"] = localData.RECIPIENTS_email_;
        }
        if(columnNameSet.Contains("PAYERS_email_"))
        {
            dr["PAYERS_email_"] = localData.PAYERS_email_;
        }
        if(columnNameSet.Contains("RECIPIENTS_phone_"))
        {
            dr["RECIPIENTS_phone_"] = localData.RECIPIENTS_phone_;
        }
                // The row is added only after every field is set. The SQL statements join on Id,
                // so the order of rows in @rows does not affect which table row each one reaches.
                tbl.Rows.Add(dr);
            }

            return tbl;
        }

        private string GetInsertSql()
        {
            // Column names come from the static cache, so after the first lookup building this
            // text needs no database call.
            List<string> columnNames = GetTableParameterColumnNames("Forms2026", "W-3C_tbl");
            HashSet<string> columnNameSet = new HashSet<string>();
            foreach (string columnName in columnNames)
            {
                columnNameSet.Add(columnName);
            }

            // The statement copies every row of @rows in one INSERT ... SELECT. The two lists grow
            // in lockstep, so the n-th target column always receives the n-th selected column.
            // With only Id and Tax_year_ in the type, the result is INSERT INTO [Forms2026].[W-3C]
            // ([Id], [Tax_year_]) SELECT [Id], [Tax_year_] FROM @rows.
            string sqlInsert = $"INSERT INTO [Forms2026].[W-3C] (";
            string sqlSelect = $") SELECT ";
            // ----------------------------------------------------
            
            sqlInsert = sqlInsert + "[Id], ";
            // Id is added unconditionally, unlike the other columns. The insert therefore always
            // writes the key taken from the objects, and no generated key is read back.
            sqlSelect = sqlSelect + "[Id], ";            
            if(columnNameSet.Contains("Tax_year_"))
            {
                sqlInsert = sqlInsert + "[Tax_year_], ";
                sqlSelect = sqlSelect + "[Tax_year_], ";
            }
            if(columnNameSet.Contains("Form_corrected_"))
            {
                sqlInsert = sqlInsert + "[Form_corrected_], ";
                sqlSelect = sqlSelect + "[Form_corrected_], ";
            }
            if(columnNameSet.Contains("Employers_Name_"))
            {
                sqlInsert = sqlInsert + "[Employers_Name_], ";
                sqlSelect = sqlSelect + "[Employers_Name_], ";
            }
            if(columnNameSet.Contains("Employers_address_1_"))
            {
                sqlInsert = sqlInsert + "[Employers_address_1_], ";
                sqlSelect = sqlSelect + "[Employers_address_1_], ";
            }
            if(columnNameSet.Contains("Employers_address_2_"))
            {
                sqlInsert = sqlInsert + "[Employers_address_2_], ";
                sqlSelect = sqlSelect + "[Employers_address_2_], ";
            }
            if(columnNameSet.Contains("Employers_city_"))
            {
                sqlInsert = sqlInsert + "[Employers_city_], ";
                sqlSelect = sqlSelect + "[Employers_city_], ";
            }
            if(columnNameSet.Contains("Employers_state_"))
            {
                sqlInsert = sqlInsert + "[Employers_state_], ";
                sqlSelect = sqlSelect + "[Employers_state_], ";
            }
            if(columnNameSet.Contains("Employers_country_code_"))
            {
                sqlInsert = sqlInsert + "[Employers_country_code_], ";
                sqlSelect = sqlSelect + "[Employers_country_code_], ";
            }
            if(columnNameSet.Contains("Employers_ZIP_code_"))
            {
                sqlInsert = sqlInsert + "[Employers_ZIP_code_], ";
                sqlSelect = sqlSelect + "[Employers_ZIP_code_], ";
            }
            if(columnNameSet.Contains("Number_Forms_W2c_"))
            {
                sqlInsert = sqlInsert + "[Number_Forms_W2c_], ";
                sqlSelect = sqlSelect + "[Number_Forms_W2c_], ";
            }
            if(columnNameSet.Contains("Establishment_number_"))
            {
                sqlInsert = sqlInsert + "[Establishment_number_], ";
                sqlSelect = sqlSelect + "[Establishment_number_], ";
            }
            if(columnNameSet.Contains("Employers_state_ID_"))
            {
                sqlInsert = sqlInsert + "[Employers_state_ID_], ";
                sqlSelect = sqlSelect + "[Employers_state_ID_], ";
            }
            if(columnNameSet.Contains("Employers_originally_FedEIN_"))
            {
                sqlInsert = sqlInsert + "[Employers_originally_FedEIN_], ";
                sqlSelect = sqlSelect + "[Employers_originally_FedEIN_], ";
            }
            if(columnNameSet.Contains("Incorrect_establishment_number_"))
            {
                sqlInsert = sqlInsert + "[Incorrect_establishment_number_], ";
                sqlSelect = sqlSelect + "[Incorrect_establishment_number_], ";
            }
            if(columnNameSet.Contains("Employers_incorrect_StID_"))
            {
                sqlInsert = sqlInsert + "[Employers_incorrect_StID_], ";
                sqlSelect = sqlSelect + "[Employers_incorrect_StID_], ";
            }
            if(columnNameSet.Contains("Wages_tips_other_prev_"))
            {
                sqlInsert = sqlInsert + "[Wages_tips_other_prev_], ";
                sqlSelect = sqlSelect + "[Wages_tips_other_prev_], ";
            }
            if(columnNameSet.Contains("Wages_tips_other_corr_"))
            {
                sqlInsert = sqlInsert + "[Wages_tips_other_corr_], ";
                sqlSelect = sqlSelect + "[Wages_tips_other_corr_], ";
            }
            if(columnNameSet.Contains("Federal_tax_withheld_prev_"))
            {
                sqlInsert = sqlInsert + "[Federal_tax_withheld_prev_], ";
                sqlSelect = sqlSelect + "[Federal_tax_withheld_prev_], ";
            }
            if(columnNameSet.Contains("Federal_tax_withheld_corr_"))
            {
                sqlInsert = sqlInsert + "[Federal_tax_withheld_corr_], ";
                sqlSelect = sqlSelect + "[Federal_tax_withheld_corr_], ";
            }
            if(columnNameSet.Contains("Social_security_wages_prev_"))
            {
                sqlInsert = sqlInsert + "[Social_security_wages_prev_], ";
                sqlSelect = sqlSelect + "[Social_security_wages_prev_], ";
            }
            if(columnNameSet.Contains("Social_security_wages_corr_"))
            {
                sqlInsert = sqlInsert + "[Social_security_wages_corr_], ";
                sqlSelect = sqlSelect + "[Social_security_wages_corr_], ";
            }
            if(columnNameSet.Contains("Social_security_withheld_prev_"))
            {
                sqlInsert = sqlInsert + "[Social_security_withheld_prev_], ";
                sqlSelect = sqlSelect + "[Social_security_withheld_prev_], ";
            }
            if(columnNameSet.Contains("Social_security_withheld_corr_"))
            {
                sqlInsert = sqlInsert + "[Social_security_withheld_corr_], ";
                sqlSelect = sqlSelect + "[Social_security_withheld_corr_], ";
            }
            if(columnNameSet.Contains("Medicare_wages_tips_prev_"))
            {
                sqlInsert = sqlInsert + "[Medicare_wages_tips_prev_], ";
                sqlSelect = sqlSelect + "[Medicare_wages_tips_prev_], ";
            }
            if(columnNameSet.Contains("Medicare_wages_tips_corr_"))
            {
                sqlInsert = sqlInsert + "[Medicare_wages_tips_corr_], ";
                sqlSelect = sqlSelect + "[Medicare_wages_tips_corr_], ";
            }
            if(columnNameSet.Contains("Medicare_tax_withheld_prev_"))
            {
                sqlInsert = sqlInsert + "[Medicare_tax_withheld_prev_], ";
                sqlSelect = sqlSelect + "[Medicare_tax_withheld_prev_], ";
            }
            if(columnNameSet.Contains("Medicare_tax_withheld_corr_"))
            {
                sqlInsert = sqlInsert + "[Medicare_tax_withheld_corr_], ";
                sqlSelect = sqlSelect + "[Medicare_tax_withheld_corr_], ";
            }
            if(columnNameSet.Contains("Social_security_tips_prev_"))
            {
                sqlInsert = sqlInsert + "[Social_security_tips_prev_], ";
                sqlSelect = sqlSelect + "[Social_security_tips_prev_], ";
            }
            if(columnNameSet.Contains("Social_security_tips_corr_"))
            {
                sqlInsert = sqlInsert + "[Social_security_tips_corr_], ";
                sqlSelect = sqlSelect + "[Social_security_tips_corr_], ";
            }
            if(columnNameSet.Contains("Allocated_tips_prev_"))
            {
                sqlInsert = sqlInsert + "[Allocated_tips_prev_], ";
                sqlSelect = sqlSelect + "[Allocated_tips_prev_], ";
            }
            if(columnNameSet.Contains("Allocated_tips_corr_"))
            {
                sqlInsert = sqlInsert + "[Allocated_tips_corr_], ";
                sqlSelect = sqlSelect + "[Allocated_tips_corr_], ";
            }
            if(columnNameSet.Contains("Dependent_care_benefits_prev_"))
            {
                sqlInsert = sqlInsert + "[Dependent_care_benefits_prev_], ";
                sqlSelect = sqlSelect + "[Dependent_care_benefits_prev_], ";
            }
            if(columnNameSet.Contains("Dependent_care_benefits_corr_"))
            {
                sqlInsert = sqlInsert + "[Dependent_care_benefits_corr_], ";
                sqlSelect = sqlSelect + "[Dependent_care_benefits_corr_], ";
            }
            if(columnNameSet.Contains("Deferred_compensation_prev_"))
            {
                sqlInsert = sqlInsert + "[Deferred_compensation_prev_], ";
                sqlSelect = sqlSelect + "[Deferred_compensation_prev_], ";
            }
            if(columnNameSet.Contains("Deferred_compensation_corr_"))
            {
                sqlInsert = sqlInsert + "[Deferred_compensation_corr_], ";
                sqlSelect = sqlSelect + "[Deferred_compensation_corr_], ";
            }
            if(columnNameSet.Contains("Nonqualified_457_prev_"))
            {
                sqlInsert = sqlInsert + "[Nonqualified_457_prev_], ";
                sqlSelect = sqlSelect + "[Nonqualified_457_prev_], ";
            }
            if(columnNameSet.Contains("Nonqualified_457_corr_"))
            {
                sqlInsert = sqlInsert + "[Nonqualified_457_corr_], ";
                sqlSelect = sqlSelect + "[Nonqualified_457_corr_], ";
            }
            if(columnNameSet.Contains("Income_tax_withheld_prev_"))
            {
                sqlInsert = sqlInsert + "[Income_tax_withheld_prev_], ";
                sqlSelect = sqlSelect + "[Income_tax_withheld_prev_], ";
            }
            if(columnNameSet.Contains("Income_tax_withheld_corr_"))
            {
                sqlInsert = sqlInsert + "[Income_tax_withheld_corr_], ";
                sqlSelect = sqlSelect + "[Income_tax_withheld_corr_], ";
            }
            if(columnNameSet.Contains("State_wages_tips_prev_"))
            {
                sqlInsert = sqlInsert + "[State_wages_tips_prev_], ";
                sqlSelect = sqlSelect + "[State_wages_tips_prev_], ";
            }
            if(columnNameSet.Contains("State_wages_tips_corr_"))
            {
                sqlInsert = sqlInsert + "[State_wages_tips_corr_], ";
                sqlSelect = sqlSelect + "[State_wages_tips_corr_], ";
            }
            if(columnNameSet.Contains("State_income_tax_prev_"))
            {
                sqlInsert = sqlInsert + "[State_income_tax_prev_], ";
                sqlSelect = sqlSelect + "[State_income_tax_prev_], ";
            }
            if(columnNameSet.Contains("State_income_tax_corr_"))
            {
                sqlInsert = sqlInsert + "[State_income_tax_corr_], ";
                sqlSelect = sqlSelect + "[State_income_tax_corr_], ";
            }
            if(columnNameSet.Contains("Local_wages_tips_prev_"))
            {
                sqlInsert = sqlInsert + "[Local_wages_tips_prev_], ";
                sqlSelect = sqlSelect + "[Local_wages_tips_prev_], ";
            }
            if(columnNameSet.Contains("Local_wages_tips_corr_"))
            {
                sqlInsert = sqlInsert + "[Local_wages_tips_corr_], ";
                sqlSelect = sqlSelect + "[Local_wages_tips_corr_], ";
            }
            if(columnNameSet.Contains("Local_income_tax_prev_"))
            {
                sqlInsert = sqlInsert + "[Local_income_tax_prev_], ";
                sqlSelect = sqlSelect + "[Local_income_tax_prev_], ";
            }
            if(columnNameSet.Contains("Local_income_tax_corr_"))
            {
                sqlInsert = sqlInsert + "[Local_income_tax_corr_], ";
                sqlSelect = sqlSelect + "[Local_income_tax_corr_], ";
            }
            if(columnNameSet.Contains("Explain_decreases_1_"))
            {
                sqlInsert = sqlInsert + "[Explain_decreases_1_], ";
                sqlSelect = sqlSelect + "[Explain_decreases_1_], ";
            }
            if(columnNameSet.Contains("Explain_decreases_2_"))
            {
                sqlInsert = sqlInsert + "[Explain_decreases_2_], ";
                sqlSelect = sqlSelect + "[Explain_decreases_2_], ";
            }
            if(columnNameSet.Contains("Date_return_filed_"))
            {
                sqlInsert = sqlInsert + "[Date_return_filed_], ";
                sqlSelect = sqlSelect + "[Date_return_filed_], ";
            }
            if(columnNameSet.Contains("Employers_contact_person_"))
            {
                sqlInsert = sqlInsert + "[Employers_contact_person_], ";
                sqlSelect = sqlSelect + "[Employers_contact_person_], ";
            }
            if(columnNameSet.Contains("Employers_telephone_number_"))
            {
                sqlInsert = sqlInsert + "[Employers_telephone_number_], ";
                sqlSelect = sqlSelect + "[Employers_telephone_number_], ";
            }
            if(columnNameSet.Contains("Employers_fax_number_"))
            {
                sqlInsert = sqlInsert + "[Employers_fax_number_], ";
                sqlSelect = sqlSelect + "[Employers_fax_number_], ";
            }
            if(columnNameSet.Contains("Employers_email_address_"))
            {
                sqlInsert = sqlInsert + "[Employers_email_address_], ";
                sqlSelect = sqlSelect + "[Employers_email_address_], ";
            }
            if(columnNameSet.Contains("IRS_Choice_"))
            {
                sqlInsert = sqlInsert + "[IRS_Choice_], ";
                sqlSelect = sqlSelect + "[IRS_Choice_], ";
            }
            if(columnNameSet.Contains("ThirdParty_sick_pay_"))
            {
                sqlInsert = sqlInsert + "[ThirdParty_sick_pay_], ";
                sqlSelect = sqlSelect + "[ThirdParty_sick_pay_], ";
            }
            if(columnNameSet.Contains("Kind_of_Payer_"))
            {
                sqlInsert = sqlInsert + "[Kind_of_Payer_], ";
                sqlSelect = sqlSelect + "[Kind_of_Payer_], ";
            }
            if(columnNameSet.Contains("Kind_of_Employer_"))
            {
                sqlInsert = sqlInsert + "[Kind_of_Employer_], ";
                sqlSelect = sqlSelect + "[Kind_of_Employer_], ";
            }
            if(columnNameSet.Contains("Employers_Federal_EIN_"))
            {
                sqlInsert = sqlInsert + "[Employers_Federal_EIN_], ";
                sqlSelect = sqlSelect + "[Employers_Federal_EIN_], ";
            }

            // These four columns come after Employers_Federal_EIN_ in both lists. Their position
            // in the INSERT list only has to match the SELECT list, not the table's column order,
            // because both lists name their columns explicitly.
            if(columnNameSet.Contains("Payer_phone_"))
            {
                sqlInsert = sqlInsert + "[Payer_phone_], ";
                sqlSelect = sqlSelect + "[Payer_phone_], ";
            }
            if(columnNameSet.Contains("RECIPIENTS_email_"))
            {
                sqlInsert = sqlInsert + "[RECIPIENTS_email_], ";
                sqlSelect = sqlSelect + "[RECIPIENTS_email_], ";
            }
            if(columnNameSet.Contains("PAYERS_email_"))
            {
                sqlInsert = sqlInsert + "[PAYERS_email_], ";
                sqlSelect = sqlSelect + "[PAYERS_email_], ";
            }
            if(columnNameSet.Contains("RECIPIENTS_phone_"))
            {
                sqlInsert = sqlInsert + "[RECIPIENTS_phone_], ";
                sqlSelect = sqlSelect + "[RECIPIENTS_phone_], ";
            }
            // Removes the trailing ", ". For example, "[Id], [Tax_year_], " becomes "[Id],
            // [Tax_year_]". Id is always present, so the list is never empty.
            sqlInsert = sqlInsert.Substring(0, sqlInsert.Length - 2);
            sqlSelect = sqlSelect.Substring(0, sqlSelect.Length - 2);
            // The unbracketed @rows here must match the name of the structured parameter that
            // ExecuteSql adds to the command.
            return sqlInsert + sqlSelect + " FROM @rows";
        }
        
        private string GetUpdateSql()
        {
            // Each table-type column this method knows about becomes one a.[X] = b.[X] assignment.
            // Id is left out because it is the join key.
            List<string> columnNames = GetTableParameterColumnNames("Forms2026", "W-3C_tbl");
            HashSet<string> columnNameSet = new HashSet<string>();
            foreach (string columnName in columnNames)
            {
                columnNameSet.Add(columnName);
            }

            // With only Id and Tax_year_ in the type, the result is UPDATE a SET a.[Tax_year_] =
            // b.[Tax_year_] FROM [Forms2026].[W-3C] a INNER JOIN @rows b ON a.[Id] = b.Id. The
            // alias a makes the UPDATE target the joined table, so only rows whose Id appears in
            // @rows change.
            string sqlUpdate = $"UPDATE a SET ";
            string sqlFrom = $" FROM [Forms2026].[W-3C] a INNER JOIN @rows b ";
            string sqlOn = $"ON a.[Id] = b.Id";        
            // ----------------------------------------------------
                        if(columnNameSet.Contains("Tax_year_"))
                        {
                            sqlUpdate = sqlUpdate + "a.[Tax_year_] = b.[Tax_year_], ";
                        }
                        if(columnNameSet.Contains("Form_corrected_"))
                        {
                            sqlUpdate = sqlUpdate + "a.[Form_corrected_] = b.[Form_corrected_], ";
                        }
                        if(columnNameSet.Contains("Employers_Name_"))
                        {
                            sqlUpdate = sqlUpdate + "a.[Employers_Name_] = b.[Employers_Name_], ";
                        }
                        if(columnNameSet.Contains("Employers_address_1_"))
                        {
                            sqlUpdate = sqlUpdate + "a.[Employers_address_1_] = b.[Employers_address_1_], ";
                        }
                        if(columnNameSet.Contains("Employers_address_2_"))
                        {
                            sqlUpdate = sqlUpdate + "a.[Employers_address_2_] = b.[Employers_address_2_], ";
                        }
                        if(columnNameSet.Contains("Employers_city_"))
                        {
                            sqlUpdate = sqlUpdate + "a.[Employers_city_] = b.[Employers_city_], ";
                        }
                        if(columnNameSet.Contains("Employers_state_"))
                        {
                            sqlUpdate = sqlUpdate + "a.[Employers_state_] = b.[Employers_state_], ";
                        }
                        if(columnNameSet.Contains("Employers_country_code_"))
                        {
                            sqlUpdate = sqlUpdate + "a.[Employers_country_code_] = b.[Employers_country_code_], ";
                        }
                        if(columnNameSet.Contains("Employers_ZIP_code_"))
                        {
                            sqlUpdate = sqlUpdate + "a.[Employers_ZIP_code_] = b.[Employers_ZIP_code_], ";
                        }
                        if(columnNameSet.Contains("Number_Forms_W2c_"))
                        {
                            sqlUpdate = sqlUpdate + "a.[Number_Forms_W2c_] = b.[Number_Forms_W2c_], ";
                        }
                        if(columnNameSet.Contains("Establishment_number_"))
                        {
                            sqlUpdate = sqlUpdate + "a.[Establishment_number_] = b.[Establishment_number_], ";
                        }
                        if(columnNameSet.Contains("Employers_state_ID_"))
                        {
                            sqlUpdate = sqlUpdate + "a.[Employers_state_ID_] = b.[Employers_state_ID_], ";
                        }
                        if(columnNameSet.Contains("Employers_originally_FedEIN_"))
                        {
                            sqlUpdate = sqlUpdate + "a.[Employers_originally_FedEIN_] = b.[Employers_originally_FedEIN_], ";
                        }
                        if(columnNameSet.Contains("Incorrect_establishment_number_"))
                        {
                            sqlUpdate = sqlUpdate + "a.[Incorrect_establishment_number_] = b.[Incorrect_establishment_number_], ";
                        }
                        if(columnNameSet.Contains("Employers_incorrect_StID_"))
                        {
                            sqlUpdate = sqlUpdate + "a.[Employers_incorrect_StID_] = b.[Employers_incorrect_StID_], ";
                        }
                        if(columnNameSet.Contains("Wages_tips_other_prev_"))
                        {
                            sqlUpdate = sqlUpdate + "a.[Wages_tips_other_prev_] = b.[Wages_tips_other_prev_], ";
                        }
                        if(columnNameSet.Contains("Wages_tips_other_corr_"))
                        {
                            sqlUpdate = sqlUpdate + "a.[Wages_tips_other_corr_] = b.[Wages_tips_other_corr_], ";
                        }
                        if(columnNameSet.Contains("Federal_tax_withheld_prev_"))
                        {
                            sqlUpdate = sqlUpdate + "a.[Federal_tax_withheld_prev_] = b.[Federal_tax_withheld_prev_], ";
                        }
                        if(columnNameSet.Contains("Federal_tax_withheld_corr_"))
                        {
                            sqlUpdate = sqlUpdate + "a.[Federal_tax_withheld_corr_] = b.[Federal_tax_withheld_corr_], ";
                        }
                        if(columnNameSet.Contains("Social_security_wages_prev_"))
                        {
                            sqlUpdate = sqlUpdate + "a.[Social_security_wages_prev_] = b.[Social_security_wages_prev_], ";
                        }
                        if(columnNameSet.Contains("Social_security_wages_corr_"))
                        {
                            sqlUpdate = sqlUpdate + "a.[Social_security_wages_corr_] = b.[Social_security_wages_corr_], ";
                        }
                        if(columnNameSet.Contains("Social_security_withheld_prev_"))
                        {
                            sqlUpdate = sqlUpdate + "a.[Social_security_withheld_prev_] = b.[Social_security_withheld_prev_], ";
                        }
                        if(columnNameSet.Contains("Social_security_withheld_corr_"))
                        {
                            sqlUpdate = sqlUpdate + "a.[Social_security_withheld_corr_] = b.[Social_security_withheld_corr_], ";
                        }
                        if(columnNameSet.Contains("Medicare_wages_tips_prev_"))
                        {
                            sqlUpdate = sqlUpdate + "a.[Medicare_wages_tips_prev_] = b.[Medicare_wages_tips_prev_], ";
                        }
                        if(columnNameSet.Contains("Medicare_wages_tips_corr_"))
                        {
                            sqlUpdate = sqlUpdate + "a.[Medicare_wages_tips_corr_] = b.[Medicare_wages_tips_corr_], ";
                        }
                        if(columnNameSet.Contains("Medicare_tax_withheld_prev_"))
                        {
                            sqlUpdate = sqlUpdate + "a.[Medicare_tax_withheld_prev_] = b.[Medicare_tax_withheld_prev_], ";
                        }
                        if(columnNameSet.Contains("Medicare_tax_withheld_corr_"))
                        {
                            sqlUpdate = sqlUpdate + "a.[Medicare_tax_withheld_corr_] = b.[Medicare_tax_withheld_corr_], ";
                        }
                        if(columnNameSet.Contains("Social_security_tips_prev_"))
                        {
                            sqlUpdate = sqlUpdate + "a.[Social_security_tips_prev_] = b.[Social_security_tips_prev_], ";
                        }
                        if(columnNameSet.Contains("Social_security_tips_corr_"))
                        {
                            sqlUpdate = sqlUpdate + "a.[Social_security_tips_corr_] = b.[Social_security_tips_corr_], ";
                        }
                        if(columnNameSet.Contains("Allocated_tips_prev_"))
                        {
                            sqlUpdate = sqlUpdate + "a.[Allocated_tips_prev_] = b.[Allocated_tips_prev_], ";
                        }
                        if(columnNameSet.Contains("Allocated_tips_corr_"))
                        {
                            sqlUpdate = sqlUpdate + "a.[Allocated_tips_corr_] = b.[Allocated_tips_corr_], ";
                        }
                        if(columnNameSet.Contains("Dependent_care_benefits_prev_"))
                        {
                            sqlUpdate = sqlUpdate + "a.[Dependent_care_benefits_prev_] = b.[Dependent_care_benefits_prev_], ";
                        }
                        if(columnNameSet.Contains("Dependent_care_benefits_corr_"))
                        {
                            sqlUpdate = sqlUpdate + "a.[Dependent_care_benefits_corr_] = b.[Dependent_care_benefits_corr_], ";
                        }
                        if(columnNameSet.Contains("Deferred_compensation_prev_"))
                        {
                            sqlUpdate = sqlUpdate + "a.[Deferred_compensation_prev_] = b.[Deferred_compensation_prev_], ";
                        }
                        if(columnNameSet.Contains("Deferred_compensation_corr_"))
                        {
                            sqlUpdate = sqlUpdate + "a.[Deferred_compensation_corr_] = b.[Deferred_compensation_corr_], ";
                        }
                        if(columnNameSet.Contains("Nonqualified_457_prev_"))
                        {
                            sqlUpdate = sqlUpdate + "a.[Nonqualified_457_prev_] = b.[Nonqualified_457_prev_], ";
                        }
                        if(columnNameSet.Contains("Nonqualified_457_corr_"))
                        {
                            sqlUpdate = sqlUpdate + "a.[Nonqualified_457_corr_] = b.[Nonqualified_457_corr_], ";
                        }
                        if(columnNameSet.Contains("Income_tax_withheld_prev_"))
                        {
                            sqlUpdate = sqlUpdate + "a.[Income_tax_withheld_prev_] = b.[Income_tax_withheld_prev_], ";
                        }
                        if(columnNameSet.Contains("Income_tax_withheld_corr_"))
                        {
                            sqlUpdate = sqlUpdate + "a.[Income_tax_withheld_corr_] = b.[Income_tax_withheld_corr_], ";
                        }
                        if(columnNameSet.Contains("State_wages_tips_prev_"))
                        {
                            sqlUpdate = sqlUpdate + "a.[State_wages_tips_prev_] = b.[State_wages_tips_prev_], ";
                        }
                        if(columnNameSet.Contains("State_wages_tips_corr_"))
                        {
                            sqlUpdate = sqlUpdate + "a.[State_wages_tips_corr_] = b.[State_wages_tips_corr_], ";
                        }
                        if(columnNameSet.Contains("State_income_tax_prev_"))
                        {
                            sqlUpdate = sqlUpdate + "a.[State_income_tax_prev_] = b.[State_income_tax_prev_], ";
                        }
                        if(columnNameSet.Contains("State_income_tax_corr_"))
                        {
                            sqlUpdate = sqlUpdate + "a.[State_income_tax_corr_] = b.[State_income_tax_corr_], ";
                        }
                        if(columnNameSet.Contains("Local_wages_tips_prev_"))
                        {
                            sqlUpdate = sqlUpdate + "a.[Local_wages_tips_prev_] = b.[Local_wages_tips_prev_], ";
                        }
                        if(columnNameSet.Contains("Local_wages_tips_corr_"))
                        {
                            sqlUpdate = sqlUpdate + "a.[Local_wages_tips_corr_] = b.[Local_wages_tips_corr_], ";
                        }
                        if(columnNameSet.Contains("Local_income_tax_prev_"))
                        {
                            sqlUpdate = sqlUpdate + "a.[Local_income_tax_prev_] = b.[Local_income_tax_prev_], ";
                        }
                        if(columnNameSet.Contains("Local_income_tax_corr_"))
                        {
                            sqlUpdate = sqlUpdate + "a.[Local_income_tax_corr_] = b.[Local_income_tax_corr_], ";
                        }
                        if(columnNameSet.Contains("Explain_decreases_1_"))
                        {
                            sqlUpdate = sqlUpdate + "a.[Explain_decreases_1_] = b.[Explain_decreases_1_], ";
                        }
                        if(columnNameSet.Contains("Explain_decreases_2_"))
                        {
                            sqlUpdate = sqlUpdate + "a.[Explain_decreases_2_] = b.[Explain_decreases_2_], ";
                        }
                        if(columnNameSet.Contains("Date_return_filed_"))
                        {
                            sqlUpdate = sqlUpdate + "a.[Date_return_filed_] = b.[Date_return_filed_], ";
                        }
                        if(columnNameSet.Contains("Employers_contact_person_"))
                        {
                            sqlUpdate = sqlUpdate + "a.[Employers_contact_person_] = b.[Employers_contact_person_], ";
                        }
                        if(columnNameSet.Contains("Employers_telephone_number_"))
                        {
                            sqlUpdate = sqlUpdate + "a.[Employers_telephone_number_] = b.[Employers_telephone_number_], ";
                        }
                        if(columnNameSet.Contains("Employers_fax_number_"))
                        {
                            sqlUpdate = sqlUpdate + "a.[Employers_fax_number_] = b.[Employers_fax_number_], ";
                        }
                        if(columnNameSet.Contains("Employers_email_address_"))
                        {
                            sqlUpdate = sqlUpdate + "a.[Employers_email_address_] = b.[Employers_email_address_], ";
                        }
                        if(columnNameSet.Contains("IRS_Choice_"))
                        {
                            // Enum columns are copied from @rows as the int values that
                            // GetDataIntoTableValue stored, so no conversion happens in SQL.
                            sqlUpdate = sqlUpdate + "a.[IRS_Choice_] = b.[IRS_Choice_], ";
                        }
                        if(columnNameSet.Contains("ThirdParty_sick_pay_"))
                        {
                            sqlUpdate = sqlUpdate + "a.[ThirdParty_sick_pay_] = b.[ThirdParty_sick_pay_], ";
                        }
                        if(columnNameSet.Contains("Kind_of_Payer_"))
                        {
                            sqlUpdate = sqlUpdate + "a.[Kind_of_Payer_] = b.[Kind_of_Payer_], ";
                        }
                        if(columnNameSet.Contains("Kind_of_Employer_"))
                        {
                            sqlUpdate = sqlUpdate + "a.[Kind_of_Employer_] = b.[Kind_of_Employer_], ";
                        }
                        if(columnNameSet.Contains("Employers_Federal_EIN_"))
                        {
                            sqlUpdate = sqlUpdate + "a.[Employers_Federal_EIN_] = b.[Employers_Federal_EIN_], ";
                        }


                        // These are the same four late fields as in GetInsertSql. Every assignment
                        // takes its value from b, so the order of SET assignments does not change
                        // the result.
                        if(columnNameSet.Contains("Payer_phone_"))
                        {
                            sqlUpdate = sqlUpdate + "a.[Payer_phone_] = b.[Payer_phone_], ";
                        }
                        if(columnNameSet.Contains("RECIPIENTS_email_"))
                        {
                            sqlUpdate = sqlUpdate + "a.[RECIPIENTS_email_] = b.[RECIPIENTS_email_], ";
                        }
                        if(columnNameSet.Contains("PAYERS_email_"))
                        {
                            sqlUpdate = sqlUpdate + "a.[PAYERS_email_] = b.[PAYERS_email_], ";
                        }
                        if(columnNameSet.Contains("RECIPIENTS_phone_"))
                        {
                            sqlUpdate = sqlUpdate + "a.[RECIPIENTS_phone_] = b.[RECIPIENTS_phone_], ";
                        }                
            // Removes the trailing ", " left by the last assignment.
            sqlUpdate = sqlUpdate.Substring(0, sqlUpdate.Length - 2);
            return sqlUpdate + sqlFrom + sqlOn;
        }

        private string GetSelectSql()
        {
            // Only columns of the W-3C table are selected, all through alias a. The b side of the
            // join serves only to filter by Id.
            List<string> columnNames = GetTableParameterColumnNames("Forms2026", "W-3C_tbl");
            HashSet<string> columnNameSet = new HashSet<string>();
            foreach (string columnName in columnNames)
            {
                columnNameSet.Add(columnName);
            }

            // The a. prefix keeps the result column names identical to the plain column names that
            // FillObjectFromDataRow looks up.
            string sqlSelect = $"SELECT a.[Id], ";
            // Because of the INNER JOIN, an item whose Id is not in the table produces no row, and
            // a table row whose Id is not in @rows is never read.
            string sqlFrom = $" FROM [Forms2026].[W-3C] a INNER JOIN @rows b ";
            string sqlOn = $"ON a.[Id] = b.Id";        
            // ----------------------------------------------------
            
            if(columnNameSet.Contains("Tax_year_"))
            {
                sqlSelect = sqlSelect + "a.[Tax_year_], ";
            }
            if(columnNameSet.Contains("Form_corrected_"))
            {
                sqlSelect = sqlSelect + "a.[Form_corrected_], ";
            }
            if(columnNameSet.Contains("Employers_Name_"))
            {
                sqlSelect = sqlSelect + "a.[Employers_Name_], ";
            }
            if(columnNameSet.Contains("Employers_address_1_"))
            {
                sqlSelect = sqlSelect + "a.[Employers_address_1_], ";
            }
            if(columnNameSet.Contains("Employers_address_2_"))
            {
                sqlSelect = sqlSelect + "a.[Employers_address_2_], ";
            }
            if(columnNameSet.Contains("Employers_city_"))
            {
                sqlSelect = sqlSelect + "a.[Employers_city_], ";
            }
            if(columnNameSet.Contains("Employers_state_"))
            {
                sqlSelect = sqlSelect + "a.[Employers_state_], ";
            }
            if(columnNameSet.Contains("Employers_country_code_"))
            {
                sqlSelect = sqlSelect + "a.[Employers_country_code_], ";
            }
            if(columnNameSet.Contains("Employers_ZIP_code_"))
            {
                sqlSelect = sqlSelect + "a.[Employers_ZIP_code_], ";
            }
            if(columnNameSet.Contains("Number_Forms_W2c_"))
            {
                sqlSelect = sqlSelect + "a.[Number_Forms_W2c_], ";
            }
            if(columnNameSet.Contains("Establishment_number_"))
            {
                sqlSelect = sqlSelect + "a.[Establishment_number_], ";
            }
            if(columnNameSet.Contains("Employers_state_ID_"))
            {
                sqlSelect = sqlSelect + "a.[Employers_state_ID_], ";
            }
            if(columnNameSet.Contains("Employers_originally_FedEIN_"))
            {
                sqlSelect = sqlSelect + "a.[Employers_originally_FedEIN_], ";
            }
            if(columnNameSet.Contains("Incorrect_establishment_number_"))
            {
                sqlSelect = sqlSelect + "a.[Incorrect_establishment_number_], ";
            }
            if(columnNameSet.Contains("Employers_incorrect_StID_"))
            {
                sqlSelect = sqlSelect + "a.[Employers_incorrect_StID_], ";
            }
            if(columnNameSet.Contains("Wages_tips_other_prev_"))
            {
                sqlSelect = sqlSelect + "a.[Wages_tips_other_prev_], ";
            }
            if(columnNameSet.Contains("Wages_tips_other_corr_"))
            {
                sqlSelect = sqlSelect + "a.[Wages_tips_other_corr_], ";
            }
            if(columnNameSet.Contains("Federal_tax_withheld_prev_"))
            {
                sqlSelect = sqlSelect + "a.[Federal_tax_withheld_prev_], ";
            }
            if(columnNameSet.Contains("Federal_tax_withheld_corr_"))
            {
                sqlSelect = sqlSelect + "a.[Federal_tax_withheld_corr_], ";
            }
            if(columnNameSet.Contains("Social_security_wages_prev_"))
            {
                sqlSelect = sqlSelect + "a.[Social_security_wages_prev_], ";
            }
            if(columnNameSet.Contains("Social_security_wages_corr_"))
            {
                sqlSelect = sqlSelect + "a.[Social_security_wages_corr_], ";
            }
            if(columnNameSet.Contains("Social_security_withheld_prev_"))
            {
                sqlSelect = sqlSelect + "a.[Social_security_withheld_prev_], ";
            }
            if(columnNameSet.Contains("Social_security_withheld_corr_"))
            {
                sqlSelect = sqlSelect + "a.[Social_security_withheld_corr_], ";
            }
            if(columnNameSet.Contains("Medicare_wages_tips_prev_"))
            {
                sqlSelect = sqlSelect + "a.[Medicare_wages_tips_prev_], ";
            }
            if(columnNameSet.Contains("Medicare_wages_tips_corr_"))
            {
                sqlSelect = sqlSelect + "a.[Medicare_wages_tips_corr_], ";
            }
            if(columnNameSet.Contains("Medicare_tax_withheld_prev_"))
            {
                sqlSelect = sqlSelect + "a.[Medicare_tax_withheld_prev_], ";
            }
            if(columnNameSet.Contains("Medicare_tax_withheld_corr_"))
            {
                sqlSelect = sqlSelect + "a.[Medicare_tax_withheld_corr_], ";
            }
            if(columnNameSet.Contains("Social_security_tips_prev_"))
            {
                sqlSelect = sqlSelect + "a.[Social_security_tips_prev_], ";
            }
            if(columnNameSet.Contains("Social_security_tips_corr_"))
            {
                sqlSelect = sqlSelect + "a.[Social_security_tips_corr_], ";
            }
            if(columnNameSet.Contains("Allocated_tips_prev_"))
            {
                sqlSelect = sqlSelect + "a.[Allocated_tips_prev_], ";
            }
            if(columnNameSet.Contains("Allocated_tips_corr_"))
            {
                sqlSelect = sqlSelect + "a.[Allocated_tips_corr_], ";
            }
            if(columnNameSet.Contains("Dependent_care_benefits_prev_"))
            {
                sqlSelect = sqlSelect + "a.[Dependent_care_benefits_prev_], ";
            }
            if(columnNameSet.Contains("Dependent_care_benefits_corr_"))
            {
                sqlSelect = sqlSelect + "a.[Dependent_care_benefits_corr_], ";
            }
            if(columnNameSet.Contains("Deferred_compensation_prev_"))
            {
                sqlSelect = sqlSelect + "a.[Deferred_compensation_prev_], ";
            }
            if(columnNameSet.Contains("Deferred_compensation_corr_"))
            {
                sqlSelect = sqlSelect + "a.[Deferred_compensation_corr_], ";
            }
            if(columnNameSet.Contains("Nonqualified_457_prev_"))
            {
                sqlSelect = sqlSelect + "a.[Nonqualified_457_prev_], ";
            }
            if(columnNameSet.Contains("Nonqualified_457_corr_"))
            {
                sqlSelect = sqlSelect + "a.[Nonqualified_457_corr_], ";
            }
            if(columnNameSet.Contains("Income_tax_withheld_prev_"))
            {
                sqlSelect = sqlSelect + "a.[Income_tax_withheld_prev_], ";
            }
            if(columnNameSet.Contains("Income_tax_withheld_corr_"))
            {
                sqlSelect = sqlSelect + "a.[Income_tax_withheld_corr_], ";
            }
            if(columnNameSet.Contains("State_wages_tips_prev_"))
            {
                sqlSelect = sqlSelect + "a.[State_wages_tips_prev_], ";
            }
            if(columnNameSet.Contains("State_wages_tips_corr_"))
            {
                sqlSelect = sqlSelect + "a.[State_wages_tips_corr_], ";
            }
            if(columnNameSet.Contains("State_income_tax_prev_"))
            {
                sqlSelect = sqlSelect + "a.[State_income_tax_prev_], ";
            }
            if(columnNameSet.Contains("State_income_tax_corr_"))
            {
                sqlSelect = sqlSelect + "a.[State_income_tax_corr_], ";
            }
            if(columnNameSet.Contains("Local_wages_tips_prev_"))
            {
                sqlSelect = sqlSelect + "a.[Local_wages_tips_prev_], ";
            }
            if(columnNameSet.Contains("Local_wages_tips_corr_"))
            {
                sqlSelect = sqlSelect + "a.[Local_wages_tips_corr_], ";
            }
            if(columnNameSet.Contains("Local_income_tax_prev_"))
            {
                sqlSelect = sqlSelect + "a.[Local_income_tax_prev_], ";
            }
            if(columnNameSet.Contains("Local_income_tax_corr_"))
            {
                sqlSelect = sqlSelect + "a.[Local_income_tax_corr_], ";
            }
            if(columnNameSet.Contains("Explain_decreases_1_"))
            {
                sqlSelect = sqlSelect + "a.[Explain_decreases_1_], ";
            }
            if(columnNameSet.Contains("Explain_decreases_2_"))
            {
                sqlSelect = sqlSelect + "a.[Explain_decreases_2_], ";
            }
            if(columnNameSet.Contains("Date_return_filed_"))
            {
                sqlSelect = sqlSelect + "a.[Date_return_filed_], ";
            }
            if(columnNameSet.Contains("Employers_contact_person_"))
            {
                sqlSelect = sqlSelect + "a.[Employers_contact_person_], ";
            }
            if(columnNameSet.Contains("Employers_telephone_number_"))
            {
                sqlSelect = sqlSelect + "a.[Employers_telephone_number_], ";
            }
            if(columnNameSet.Contains("Employers_fax_number_"))
            {
                sqlSelect = sqlSelect + "a.[Employers_fax_number_], ";
            }
            if(columnNameSet.Contains("Employers_email_address_"))
            {
                sqlSelect = sqlSelect + "a.[Employers_email_address_], ";
            }
            if(columnNameSet.Contains("IRS_Choice_"))
            {
                sqlSelect = sqlSelect + "a.[IRS_Choice_], ";
            }
            if(columnNameSet.Contains("ThirdParty_sick_pay_"))
            {
                sqlSelect = sqlSelect + "a.[ThirdParty_sick_pay_], ";
            }
            if(columnNameSet.Contains("Kind_of_Payer_"))
            {
                sqlSelect = sqlSelect + "a.[Kind_of_Payer_], ";
            }
            if(columnNameSet.Contains("Kind_of_Employer_"))
            {
                sqlSelect = sqlSelect + "a.[Kind_of_Employer_], ";
            }
            if(columnNameSet.Contains("Employers_Federal_EIN_"))
            {
                sqlSelect = sqlSelect + "a.[Employers_Federal_EIN_], ";
            }

            // Result column order does not matter to FillObjectFromDataRow, which reads every
            // field by name, so these four can come last.
            if(columnNameSet.Contains("Payer_phone_"))
            {
                sqlSelect = sqlSelect + "a.[Payer_phone_], ";
            }
            if(columnNameSet.Contains("RECIPIENTS_email_"))
            {
                sqlSelect = sqlSelect + "a.[RECIPIENTS_email_], ";
            }
            if(columnNameSet.Contains("PAYERS_email_"))
            {
                sqlSelect = sqlSelect + "a.[PAYERS_email_], ";
            }
            if(columnNameSet.Contains("RECIPIENTS_phone_"))
            {
                sqlSelect = sqlSelect + "a.[RECIPIENTS_phone_], ";
            }
            // Removes the trailing ", ". "SELECT a.[Id], " always starts the list, so at least Id
            // remains.
            sqlSelect = sqlSelect.Substring(0, sqlSelect.Length - 2);
            // With only Id and Tax_year_ in the type, the result is SELECT a.[Id], a.[Tax_year_]
            // FROM [Forms2026].[W-3C] a INNER JOIN @rows b ON a.[Id] = b.Id.
            return sqlSelect + sqlFrom + sqlOn;
        }
        
        
        private string GetDeleteSql()
        {
            // The text is fixed and needs no column list. The result is DELETE a FROM
            // [Forms2026].[W-3C] a INNER JOIN @rows b ON a.[Id] = b.Id, which removes exactly the
            // table rows whose Id appears in @rows. Ids with no table row are passed over without
            // error.
            string sqlDelete = "DELETE a ";
            string sqlFrom = "FROM [Forms2026].[W-3C] a INNER JOIN @rows b ";
            string sqlOn = "ON a.[Id] = b.Id";
            return sqlDelete + sqlFrom + sqlOn;
        }
        
        /// <summary>
        /// This cache is static, so every instance in the process shares it. The first non-empty
        /// result is returned for all later calls, whatever schema or type name is passed. Changes
        /// to the table type in the database are not seen until the process restarts.
        /// </summary>
        private static List<string> _tableColumnNames = new List<string>();
        /// <summary>
        /// Unlike the four operations, this method does not call CheckConnection. With an empty
        /// cache and no connection set, reading _connection.State throws NullReferenceException.
        /// </summary>
        public List<string> GetTableParameterColumnNames(string schemaName, string tableTypeName)
        {
            // A cached list is returned only when it is non-empty. If the type has no columns, the
            // query runs again on every call.
            if(_tableColumnNames.Count != 0)
            {
                return _tableColumnNames;
            }

            // The connection is opened here when Closed because this lookup can run before either
            // execution method opens it, from inside the SQL builders or GetDataIntoTableValue.
            if (_connection.State == ConnectionState.Closed)
            {
                _connection.Open();
            }
            
            // get column names from db
            List<string> resNames = new List<string>();
            // This looks up the column names of a user-defined table type through the catalog
            // views. The schema and type names are passed as parameters, not spliced into the SQL
            // text.
            string sql = $@"SELECT c.name AS ColumnName
                FROM sys.table_types tt
                	INNER JOIN sys.columns c ON c.object_id = tt.type_table_object_id
                	INNER JOIN sys.schemas s ON tt.schema_id=s.schema_id
                WHERE tt.name=@tableTypeName
                	AND s.name=@schemaName
                	ORDER BY tt.name, c.column_id";

            using (var command = new SqlCommand())
            {
                // A command on a connection that has an open local transaction must carry that
                // transaction, or SqlClient throws when it executes.
                if (_transaction != null)
                {
                    command.Transaction = _transaction;
                }

                command.Connection = _connection;
                command.CommandType = CommandType.Text;
                command.CommandText = sql;

                // Both names are bound as parameters. Every call in this class passes Forms2026
                // and W-3C_tbl.
                command.Parameters.AddWithValue("tableTypeName", tableTypeName);
                command.Parameters.AddWithValue("schemaName", schemaName);


                using var adapter = new SqlDataAdapter(command);
                var ds = new DataSet();
                adapter.Fill(ds);

                // A misspelled type or schema gives an empty result set rather than an error. The
                // method then returns an empty list, and the callers build statements and tables
                // from Id alone.
                DataTable resDataTable = ds.Tables[0];
                foreach (DataRow row in resDataTable.Rows)
                {
                    // The plain column name returned here serves both as the DataTable column name
                    // and as the key for every columnNameSet check. Those HashSets compare with
                    // the default case-sensitive string comparer, so a column named tax_year_
                    // would not match Tax_year_.
                    resNames.Add(row["ColumnName"].ToString());
                }
            }

            // The first result is stored in the static cache, so later calls skip the database
            // round trip.
            _tableColumnNames = resNames;
            // Every later caller receives this same list object, so a caller that changed its
            // contents would change the cache for the whole process.
            return resNames;
        }

        // +++ data members

        private Dictionary<Int64, IW_3C> _IdDataObjectDict = new Dictionary<Int64, IW_3C>();
        private Dictionary<Guid, IW_3C> _ObjectIdDataObjectDict = new Dictionary<Guid, IW_3C>();

        private delegate void SetSqlParameters(SqlParameterCollection parameters, IW_3C data);
    }
}
