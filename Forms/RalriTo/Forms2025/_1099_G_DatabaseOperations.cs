/*
 * Moves 1099-G form objects to and from the [Forms2025].[1099-G] table. The objects are packed
 * into a DataTable, sent as the single table-valued parameter @rows, and matched to table rows by
 * Id. The column set is read once from the Forms2025.1099-G_tbl table type and cached in a static
 * list. The INSERT, UPDATE and SELECT builders, the DataTable builder and the row reader all take
 * their columns from that list, so they stay aligned. Select, Update and Delete first index the
 * incoming objects by Id, which lets Select write each returned row back into the caller's own
 * object. SetConnection must run before Select, Insert, Update or Delete, and SetEncryptionMethods
 * optionally routes both TIN fields through an _enc companion column.
 */
using System;
using System.Collections.Concurrent;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;
using System.Linq;
using System.Reflection;
using FireFormInterfaces;
using FireFormInterfaces.Forms2025;

namespace RalriTo.Forms2025
{
    [FormType("1099-G")]
    [FormYear(2025)]
    [DataOperations]
    public class _1099_G_DatabaseOperations : IDatabaseOperations
    {
        #region Fields
        /// <summary>
        /// Column names of the table type, shared by every instance because the field is static.
        /// Once it is non-empty, GetTableParameterColumnNames returns it as-is, whatever schema and
        /// type names are passed later. It stays empty, and is re-queried on each call, only while
        /// the lookup finds no columns.
        /// </summary>
        static List<string> _tableColumnNames = new List<string>();
        /// <summary>
        /// Copied from the IDatabaseConnection in SetConnection. Every command built here runs on
        /// this connection and, when _transaction is not null, inside that transaction.
        /// </summary>
        private SqlConnection _connection;
        private SqlTransaction _transaction;
        /// <summary>
        /// Optional delegates for the two TIN fields, and each may be null independently of the
        /// other. With _encrypt set, writes put an empty string in the plain column and the
        /// encrypted text in the _enc column. With _decrypt set, reads decrypt the _enc column when
        /// the plain one is blank.
        /// </summary>
        private Func<string, string> _encrypt;
        private Func<string, string> _decrypt;
        /// <summary>
        /// Maps each Id to the object passed in the current Select, Update or Delete call, so
        /// ExecuteData can route each result row back to the caller's instance. FillDictionary
        /// replaces it on every such call.
        /// </summary>
        Dictionary<long, I_1099_G> _IdDataObjectDict = new Dictionary<long, I_1099_G>();
        Dictionary<Guid, I_1099_G> _ObjectIdDataObjectDict = new Dictionary<Guid, I_1099_G>();
        #endregion
        #region Delegates
        delegate void SetSqlParameters(SqlParameterCollection parameters, I_1099_G data);
        #endregion
        #region Methods
        #region Interface Implementations
        /// <summary>
        /// The delegates are read per row during each later operation, so calling this again
        /// changes how the next call stores and reads TINs.
        /// </summary>
        public void SetEncryptionMethods(Func<string, string> encrypt, Func<string, string> decrypt)
        {
            _encrypt = encrypt;
            _decrypt = decrypt;
        }
        /// <summary>
        /// Captures the connection and transaction references as they are at this moment. A
        /// transaction started on the wrapper afterwards is not used unless SetConnection is called
        /// again.
        /// </summary>
        public void SetConnection(IDatabaseConnection connection)
        {
            _connection = connection.Connection;
            _transaction = connection.Transaction;
        }
        /// <summary>
        /// Refreshes the given objects from the stored rows. Both ChangeListType calls return lists
        /// holding the same instances, so the objects indexed by FillDictionary are exactly the
        /// ones ExecuteData fills.
        /// </summary>
        public DatabaseOperationResult Select(List<object> dataItems)
        {
            CheckConnection();
            string sql = GetSelectSql();
            // Duplicate Ids make FillDictionary throw before any SQL runs, and that exception
            // escapes rather than becoming a DatabaseOperationResult.
            FillDictionary(ChangeListType(dataItems));
            return ExecuteData(ChangeListType(dataItems), sql);
        }
        /// <summary>
        /// Inserts rows using the Ids the objects already carry. No Id dictionary is built, since
        /// nothing is read back.
        /// </summary>
        public DatabaseOperationResult Insert(List<object> dataItems)
        {
            CheckConnection();
            string sql = GetInsertSql();
            // Example: 999 items go in one command. 1000 items take the chunked path as two chunks
            // of 500. 2,300 items become five commands of 500, 500, 500, 500 and 300, run one
            // after another on the same connection and transaction.
            if(dataItems.Count < 1000)
            {
                return ExecuteSql(ChangeListType(dataItems), sql, _connection, _transaction);
            }
            else
            {
                // break the items up into chunks to get around the parameter 
                // limit from SQL Server
                ConcurrentBag<DatabaseOperationResult> dbResults = new ConcurrentBag<DatabaseOperationResult>();
                // result will be a list of chunks of at most 500 items
                IEnumerable<List<object>> chunks = SplitItemsByFormtype.ChunkBy(dataItems, 500);
                // Every chunk is executed even after an earlier one has failed, and rows written
                // by earlier chunks are not undone here.
                foreach(var chunk in chunks)
                {
                    // execute each limited list of items
                    dbResults.Add(ExecuteSql(ChangeListType(chunk), sql, _connection, _transaction));
                }
                // loop through bag of results and return any that threw exception
                foreach(DatabaseOperationResult result in dbResults)
                {
                    // ConcurrentBag does not enumerate in insertion order, so when several chunks
                    // fail, which failure is returned is not fixed.
                    if(!result.Success)
                    {
                        return result;
                    }
                }
                // Reached only when every chunk succeeded, so any one of the success results
                // stands for the whole insert.
                dbResults.TryTake(out DatabaseOperationResult finalResult);
                return finalResult;
            }
        }
        /// <summary>
        /// Overwrites every table-type column of each stored row whose Id matches an incoming
        /// object. Properties without a value are sent as well, so they replace the stored value
        /// rather than being skipped. Objects whose Id has no stored row change nothing and raise
        /// no error.
        /// </summary>
        public DatabaseOperationResult Update(List<object> dataItems)
        {
            CheckConnection();
            string sql = GetUpdateSql();
            FillDictionary(ChangeListType(dataItems));
            return ExecuteSql(ChangeListType(dataItems), sql, _connection, _transaction);
        }
        /// <summary>
        /// Deletes by Id alone. The in-memory objects are left unchanged, and Ids with no stored
        /// row are ignored without error.
        /// </summary>
        public DatabaseOperationResult Delete(List<object> dataItems)
        {
            CheckConnection();
            string sql = GetDeleteSql();
            FillDictionary(ChangeListType(dataItems));
            return ExecuteSql(ChangeListType(dataItems), sql, _connection, _transaction);
        }
        /// <summary>
        /// Keeps, in input order, only the items whose runtime type implements I_1099_G, and casts
        /// them; other items are dropped silently. A null item throws NullReferenceException from
        /// GetType.
        /// </summary>
        List<I_1099_G> ChangeListType(List<object> objects)
        {
            Type t = typeof(I_1099_G);
            return objects.Where(q => t.IsAssignableFrom(q.GetType())).Select(q => (I_1099_G)q).ToList();
        }
        /// <summary>
        /// Applies the same filter as ChangeListType but keeps the items typed as object, so a
        /// mixed list can be narrowed to what this class handles.
        /// </summary>
        public List<object> ExtractOperableItems(List<object> objects)
        {
            Type t = typeof(I_1099_G);
            return objects.Where(q => t.IsAssignableFrom(q.GetType())).ToList();
        }
        #endregion
        #region Generic
        /// <summary>
        /// Guards the four public operations. The exception is thrown directly, not wrapped in a
        /// DatabaseOperationResult.
        /// </summary>
        private void CheckConnection()
        {
            if (_connection == null)
                throw new Exception("SetConnection must be called before other methods");
        }
        private void ClearDictionaries()
        {
            _IdDataObjectDict.Clear();
        }
        /// <summary>
        /// ToDictionary throws ArgumentException when two items share an Id, so the Ids within one
        /// call must be unique.
        /// </summary>
        private void FillDictionary(List<I_1099_G> dataItems)
        {
            ClearDictionaries();
            _IdDataObjectDict = dataItems.ToDictionary(x => x.Id, x => x);
        }
        #endregion
        #region _1099-G_tbl
        private DatabaseOperationResult ExecuteData(List<I_1099_G> dataItems, string sql)
        {
            if (_connection.State == ConnectionState.Closed)
            {
                _connection.Open();
            }
            DatabaseOperationResult result;
            using (SqlCommand sqlcmd = new SqlCommand())
            {
                // SqlClient rejects a command that lacks the transaction while its connection has
                // a pending local transaction, so the command must take it whenever one is set.
                if (_transaction != null)
                {
                    sqlcmd.Transaction = _transaction;
                }
                sqlcmd.Connection = _connection;
                sqlcmd.CommandType = CommandType.Text;
                sqlcmd.CommandText = sql;
                // Built outside the try, so an exception while filling the DataTable, for example
                // from _encrypt, propagates to the caller instead of becoming a failed result.
                DataTable dataTable = this.GetDataIntoTableValue(dataItems);
                // TypeName must name the same table type whose columns GetDataIntoTableValue used,
                // because table-valued parameter columns are matched to the type by position.
                SqlParameter parameter = new SqlParameter("@rows", SqlDbType.Structured) { Value = dataTable, TypeName = "Forms2025.1099-G_tbl" };
                sqlcmd.Parameters.Add(parameter);
                try
                {
                    // Fill leaves the connection in the state it found it, and the connection was
                    // opened above, so it is still open after the adapter is disposed.
                    using (SqlDataAdapter da = new SqlDataAdapter(sqlcmd))
                    {
                        DataSet ds = new DataSet();
                        da.Fill(ds);
                        // The SELECT produces one result set, so Tables[0] holds it. Objects whose
                        // Id has no stored row get no returned row and keep their current values.
                        DataTable returnedTable = ds.Tables[0];
                        foreach (DataRow row in returnedTable.Rows)
                        {
                            // find items to update
                            I_1099_G data = FindDataObjectUsingDataRow(row);
                            // The join returns only Ids that were in @rows, and @rows and the
                            // dictionary come from the same items, so a miss here means the two no
                            // longer match.
                            if (data == null)
                                throw new Exception("Value not found when mapping results");
                            FillObjectFromDataRow(row, data);
                        }
                    }
                    // Success is reported even when no rows came back, for example for an empty
                    // input list.
                    result = new DatabaseOperationResult(true, null, "");
                }
                catch (Exception e)
                {
                    result = new DatabaseOperationResult(false, e, sql);
                }
            }
            return result;
        }
        /// <summary>
        /// The cast requires Id to come back as a 64-bit integer. Any other SQL type throws
        /// InvalidCastException, which ExecuteData reports as a failed result.
        /// </summary>
        private I_1099_G FindDataObjectUsingDataRow(DataRow row)
        {
            long id = (long)row["Id"];
            if (_IdDataObjectDict.ContainsKey(id))
            {
                return _IdDataObjectDict[id];
            }
            return null;
        }
        /// <summary>
        /// Copies every column the table type declares from the row into the object. Columns
        /// outside the table type are neither selected nor read, so their properties keep their
        /// values. Field&lt;T&gt; returns null for DBNull, so a NULL column clears a nullable or
        /// string property.
        /// </summary>
        private void FillObjectFromDataRow(DataRow row, I_1099_G dataObject)
        {
            // After the first lookup this is served from the static cache, so calling it once per
            // row adds no query.
            List<string> tableColumns = GetTableParameterColumnNames("Forms2025", "1099-G_tbl");
            HashSet<string> propNames = new HashSet<string>();
            foreach (string column in tableColumns)
            {
                propNames.Add(column);
            }
			// Id is written back without a propNames check, so the table type must include an Id
			// column.
			dataObject.Id = (long)row["Id"];
			if (propNames.Contains("PAYERS_TIN_")) 
			{
				// With _decrypt set, a non-blank plain column wins, and the _enc column is
				// decrypted only when the plain value is null, empty or whitespace, so rows stored
				// either way read back. Example: a plain "" beside encrypted text takes the
				// decrypt path, while a value stored while _encrypt was null is returned as
				// stored.
				if(_decrypt != null)
				{
					if(!String.IsNullOrWhiteSpace(row.Field<String>("PAYERS_TIN_")))
					{
						dataObject.PAYERS_TIN_ = row.Field<String>("PAYERS_TIN_");
					}
					else
					{
						dataObject.PAYERS_TIN_ = _decrypt(row.Field<string>("PAYERS_TIN__enc"));
					}
				}
				else
				{
					// Without _decrypt the _enc column is ignored, so a row saved with encryption
					// reads back as the empty string held in the plain column.
					dataObject.PAYERS_TIN_ = row.Field<String>("PAYERS_TIN_");
				}
			}
			if (propNames.Contains("PAYERS_Name1_")) 
			{
				dataObject.PAYERS_Name1_ = row.Field<String>("PAYERS_Name1_");
			}
			if (propNames.Contains("PAYERS_address1_")) 
			{
				dataObject.PAYERS_address1_ = row.Field<String>("PAYERS_address1_");
			}
			if (propNames.Contains("PAYERS_address2_")) 
			{
				dataObject.PAYERS_address2_ = row.Field<String>("PAYERS_address2_");
			}
			if (propNames.Contains("PAYERS_city_")) 
			{
				dataObject.PAYERS_city_ = row.Field<String>("PAYERS_city_");
			}
			if (propNames.Contains("PAYERS_state_")) 
			{
				dataObject.PAYERS_state_ = row.Field<String>("PAYERS_state_");
			}
			if (propNames.Contains("PAYERS_country_code_")) 
			{
				dataObject.PAYERS_country_code_ = row.Field<String>("PAYERS_country_code_");
			}
			if (propNames.Contains("PAYERS_postal_code_")) 
			{
				dataObject.PAYERS_postal_code_ = row.Field<String>("PAYERS_postal_code_");
			}
			if (propNames.Contains("PAYERS_telephone_no_")) 
			{
				dataObject.PAYERS_telephone_no_ = row.Field<String>("PAYERS_telephone_no_");
			}
			if (propNames.Contains("PAYERS_email_")) 
			{
				dataObject.PAYERS_email_ = row.Field<String>("PAYERS_email_");
			}
			if (propNames.Contains("RECIPIENTS_TIN_")) 
			{
				// Mirrors the PAYERS_TIN_ rule, falling back to decrypting RECIPIENTS_TIN__enc
				// when the plain column is blank.
				if(_decrypt != null)
				{
					if(!String.IsNullOrWhiteSpace(row.Field<String>("RECIPIENTS_TIN_")))
					{
						dataObject.RECIPIENTS_TIN_ = row.Field<String>("RECIPIENTS_TIN_");
					}
					else
					{
						dataObject.RECIPIENTS_TIN_ = _decrypt(row.Field<string>("RECIPIENTS_TIN__enc"));
					}
				}
				else
				{
					dataObject.RECIPIENTS_TIN_ = row.Field<String>("RECIPIENTS_TIN_");
				}
			}
			if (propNames.Contains("RECIPIENTS_name_1_")) 
			{
				dataObject.RECIPIENTS_name_1_ = row.Field<String>("RECIPIENTS_name_1_");
			}
			if (propNames.Contains("RECIPIENTS_name_2_")) 
			{
				dataObject.RECIPIENTS_name_2_ = row.Field<String>("RECIPIENTS_name_2_");
			}
			if (propNames.Contains("RECIPIENTS_address_1_")) 
			{
				dataObject.RECIPIENTS_address_1_ = row.Field<String>("RECIPIENTS_address_1_");
			}
			if (propNames.Contains("RECIPIENTS_address_2_")) 
			{
				dataObject.RECIPIENTS_address_2_ = row.Field<String>("RECIPIENTS_address_2_");
			}
			if (propNames.Contains("RECIPIENTS_city_")) 
			{
				dataObject.RECIPIENTS_city_ = row.Field<String>("RECIPIENTS_city_");
			}
			if (propNames.Contains("RECIPIENTS_state_")) 
			{
				dataObject.RECIPIENTS_state_ = row.Field<String>("RECIPIENTS_state_");
			}
			if (propNames.Contains("RECIPIENTS_country_")) 
			{
				dataObject.RECIPIENTS_country_ = row.Field<String>("RECIPIENTS_country_");
			}
			if (propNames.Contains("RECIPIENTS_postal_code_")) 
			{
				dataObject.RECIPIENTS_postal_code_ = row.Field<String>("RECIPIENTS_postal_code_");
			}
			if (propNames.Contains("RECIPIENTS_email_")) 
			{
				dataObject.RECIPIENTS_email_ = row.Field<String>("RECIPIENTS_email_");
			}
			if (propNames.Contains("RECIPIENTS_phone_")) 
			{
				dataObject.RECIPIENTS_phone_ = row.Field<String>("RECIPIENTS_phone_");
			}
			if (propNames.Contains("Unemployment_compensation_")) 
			{
				// Amounts are read as decimal?, so the column must come back as decimal or
				// Field<T> throws InvalidCastException.
				dataObject.Unemployment_compensation_ = row.Field<decimal?>("Unemployment_compensation_");
			}
			if (propNames.Contains("StateLocal_Tax_RefundsCredits_")) 
			{
				dataObject.StateLocal_Tax_RefundsCredits_ = row.Field<decimal?>("StateLocal_Tax_RefundsCredits_");
			}
			if (propNames.Contains("Box2_amount_taxyear_")) 
			{
				// Unlike the amounts, this field is read as int?, so it needs an integer column.
				dataObject.Box2_amount_taxyear_ = row.Field<int?>("Box2_amount_taxyear_");
			}
			if (propNames.Contains("Federal_tax_withheld_")) 
			{
				dataObject.Federal_tax_withheld_ = row.Field<decimal?>("Federal_tax_withheld_");
			}
			if (propNames.Contains("RTAA_payments_")) 
			{
				dataObject.RTAA_payments_ = row.Field<decimal?>("RTAA_payments_");
			}
			if (propNames.Contains("Taxable_grants_")) 
			{
				dataObject.Taxable_grants_ = row.Field<decimal?>("Taxable_grants_");
			}
			if (propNames.Contains("Agriculture_payments_")) 
			{
				dataObject.Agriculture_payments_ = row.Field<decimal?>("Agriculture_payments_");
			}
			if (propNames.Contains("trade_business_income_")) 
			{
				// Flags are nullable bools, so a NULL bit column leaves the property null rather
				// than false.
				dataObject.trade_business_income_ = row.Field<bool?>("trade_business_income_");
			}
			if (propNames.Contains("Market_gain_")) 
			{
				dataObject.Market_gain_ = row.Field<decimal?>("Market_gain_");
			}
			if (propNames.Contains("State_filing_a_")) 
			{
				dataObject.State_filing_a_ = row.Field<bool?>("State_filing_a_");
			}
			if (propNames.Contains("State_a1_")) 
			{
				dataObject.State_a1_ = row.Field<String>("State_a1_");
			}
			if (propNames.Contains("State_identification_a_")) 
			{
				dataObject.State_identification_a_ = row.Field<String>("State_identification_a_");
			}
			if (propNames.Contains("State_tax_withheld_a_")) 
			{
				dataObject.State_tax_withheld_a_ = row.Field<decimal?>("State_tax_withheld_a_");
			}
			if (propNames.Contains("State_filing_b_")) 
			{
				dataObject.State_filing_b_ = row.Field<bool?>("State_filing_b_");
			}
			if (propNames.Contains("State_b1_")) 
			{
				dataObject.State_b1_ = row.Field<String>("State_b1_");
			}
			if (propNames.Contains("State_identification_b_")) 
			{
				dataObject.State_identification_b_ = row.Field<String>("State_identification_b_");
			}
			if (propNames.Contains("State_tax_withheld_b_")) 
			{
				dataObject.State_tax_withheld_b_ = row.Field<decimal?>("State_tax_withheld_b_");
			}
			if (propNames.Contains("Account_number_")) 
			{
				dataObject.Account_number_ = row.Field<String>("Account_number_");
			}
			if (propNames.Contains("_2nd_TIN_not_")) 
			{
				dataObject._2nd_TIN_not_ = row.Field<bool?>("_2nd_TIN_not_");
			}
			if (propNames.Contains("CORRECTED_")) 
			{
				dataObject.CORRECTED_ = row.Field<bool?>("CORRECTED_");
			}
			if (propNames.Contains("VOID_")) 
			{
				dataObject.VOID_ = row.Field<bool?>("VOID_");
			}
			if (propNames.Contains("Calendar_Year_")) 
			{
				// Calendar_Year_ is read as a string, not as a number.
				dataObject.Calendar_Year_ = row.Field<string>("Calendar_Year_");
			}
		}
        private DatabaseOperationResult ExecuteSql(List<I_1099_G> dataItems, string sql, SqlConnection connection, SqlTransaction transaction)
        {
            if (connection.State == ConnectionState.Closed)
            {
                connection.Open();
            }
            DatabaseOperationResult result;
            using (SqlCommand sqlcmd = new SqlCommand())
            {
                // Same transaction rule as in ExecuteData: a command on a connection with a
                // pending local transaction must carry it.
                if (transaction != null)
                {
                    sqlcmd.Transaction = transaction;
                }
                sqlcmd.Connection = connection;
                sqlcmd.CommandType = CommandType.Text;
                sqlcmd.CommandText = sql;
                // Built before the try, so errors while building the rows propagate rather than
                // becoming a failed result.
                DataTable dataTable = this.GetDataIntoTableValue(dataItems);
                SqlParameter parameter = new SqlParameter("@rows", SqlDbType.Structured) { Value = dataTable, TypeName = "Forms2025.1099-G_tbl" };
                sqlcmd.Parameters.Add(parameter);
                try
                {
                    // The affected-row count is discarded, so an UPDATE or DELETE that matches no
                    // rows still reports success.
                    sqlcmd.ExecuteNonQuery();
                    result = new DatabaseOperationResult(true, null, "");
                }
                catch (Exception e)
                {
                    result = new DatabaseOperationResult(false, e, sql);
                }
            }
            return result;
        }
        /// <summary>
        /// Amounts and dates go in typed columns, the rest as strings that SQL Server converts to the
        /// table type's column type; a value that cannot convert fails the whole command.
        /// </summary>
        private DataTable GetDataIntoTableValue(List<I_1099_G> dataItems)
        {
            // Columns are added in the table type's declared order, which is the order SQL Server
            // matches them by. The property assignments below go by column name, so their order
            // does not matter.
            DataTable dataTable = new DataTable();
            // Attached before any row exists, so the handler sees every value assigned below.
            dataTable.ColumnChanging += TableValueColumns.NullAsDBNull;
            List<string> tableColumns = GetTableParameterColumnNames("Forms2025", "1099-G_tbl");
            HashSet<string> propNames = new HashSet<string>();
            foreach (string column in tableColumns)
            {
                dataTable.Columns.Add(column, TableValueColumns.ColumnType(typeof(I_1099_G), column));
                propNames.Add(column);
            }
            foreach (var dataItem in dataItems)
            {
                DataRow row = dataTable.NewRow();
                // Id is set without a propNames check. A table type without an Id column makes
                // this indexer throw ArgumentException.
                row["Id"] = dataItem.Id;
				if(propNames.Contains("VOID_"))
				{
					if(dataItem.VOID_.HasValue)
					{
						// Nullable values with no value are written as DBNull.
						row["VOID_"] = dataItem.VOID_;
					}
					else
					{
						row["VOID_"] = DBNull.Value;
					}
				}
				if(propNames.Contains("PAYERS_city_"))
				{
					row["PAYERS_city_"] = dataItem.PAYERS_city_;
				}
				if(propNames.Contains("PAYERS_state_"))
				{
					row["PAYERS_state_"] = dataItem.PAYERS_state_;
				}
				if(propNames.Contains("PAYERS_country_code_"))
				{
					row["PAYERS_country_code_"] = dataItem.PAYERS_country_code_;
				}
				if(propNames.Contains("PAYERS_postal_code_"))
				{
					row["PAYERS_postal_code_"] = dataItem.PAYERS_postal_code_;
				}
				if(propNames.Contains("PAYERS_TIN_"))
				{
					// The plain and _enc columns are always written as a pair. With _encrypt,
					// plain gets String.Empty and _enc gets the ciphertext; without it, plain gets
					// the value and _enc gets String.Empty. The table type therefore needs
					// PAYERS_TIN__enc whenever it has PAYERS_TIN_, or the indexer throws.
					if(_encrypt != null)
					{
						row["PAYERS_TIN_"] = String.Empty;
						row["PAYERS_TIN__enc"] = _encrypt(dataItem.PAYERS_TIN_);
					}
					else
					{
						row["PAYERS_TIN_"] = dataItem.PAYERS_TIN_;
						row["PAYERS_TIN__enc"] = String.Empty;
					}
				}
				if(propNames.Contains("RECIPIENTS_TIN_"))
				{
					// Same pairing for RECIPIENTS_TIN_ and RECIPIENTS_TIN__enc.
					if(_encrypt != null)
					{
						row["RECIPIENTS_TIN_"] = String.Empty;
						row["RECIPIENTS_TIN__enc"] = _encrypt(dataItem.RECIPIENTS_TIN_);
					}
					else
					{
						row["RECIPIENTS_TIN_"] = dataItem.RECIPIENTS_TIN_;
						row["RECIPIENTS_TIN__enc"] = String.Empty;
					}
				}
				if(propNames.Contains("RECIPIENTS_name_1_"))
				{
					row["RECIPIENTS_name_1_"] = dataItem.RECIPIENTS_name_1_;
				}
				if(propNames.Contains("RECIPIENTS_name_2_"))
				{
					row["RECIPIENTS_name_2_"] = dataItem.RECIPIENTS_name_2_;
				}
				if(propNames.Contains("RECIPIENTS_address_1_"))
				{
					row["RECIPIENTS_address_1_"] = dataItem.RECIPIENTS_address_1_;
				}
				if(propNames.Contains("RECIPIENTS_city_"))
				{
					row["RECIPIENTS_city_"] = dataItem.RECIPIENTS_city_;
				}
				if(propNames.Contains("RECIPIENTS_state_"))
				{
					row["RECIPIENTS_state_"] = dataItem.RECIPIENTS_state_;
				}
				if(propNames.Contains("RECIPIENTS_country_"))
				{
					row["RECIPIENTS_country_"] = dataItem.RECIPIENTS_country_;
				}
				if(propNames.Contains("RECIPIENTS_postal_code_"))
				{
					row["RECIPIENTS_postal_code_"] = dataItem.RECIPIENTS_postal_code_;
				}
				if(propNames.Contains("Account_number_"))
				{
					row["Account_number_"] = dataItem.Account_number_;
				}
				if(propNames.Contains("Unemployment_compensation_"))
				{
					if(dataItem.Unemployment_compensation_.HasValue)
					{
						row["Unemployment_compensation_"] = dataItem.Unemployment_compensation_;
					}
					else
					{
						row["Unemployment_compensation_"] = DBNull.Value;
					}
				}
				// Box2_amount_taxyear_ is an int?, so the DataTable column must accept an integer
				// value.
				if(propNames.Contains("Box2_amount_taxyear_"))
				{
					if(dataItem.Box2_amount_taxyear_.HasValue)
					{
						row["Box2_amount_taxyear_"] = dataItem.Box2_amount_taxyear_;
					}
					else
					{
						row["Box2_amount_taxyear_"] = DBNull.Value;
					}
				}
				if(propNames.Contains("Taxable_grants_"))
				{
					if(dataItem.Taxable_grants_.HasValue)
					{
						row["Taxable_grants_"] = dataItem.Taxable_grants_;
					}
					else
					{
						row["Taxable_grants_"] = DBNull.Value;
					}
				}
				if(propNames.Contains("RTAA_payments_"))
				{
					if(dataItem.RTAA_payments_.HasValue)
					{
						row["RTAA_payments_"] = dataItem.RTAA_payments_;
					}
					else
					{
						row["RTAA_payments_"] = DBNull.Value;
					}
				}
				if(propNames.Contains("CORRECTED_"))
				{
					if(dataItem.CORRECTED_.HasValue)
					{
						row["CORRECTED_"] = dataItem.CORRECTED_;
					}
					else
					{
						row["CORRECTED_"] = DBNull.Value;
					}
				}
				if(propNames.Contains("Agriculture_payments_"))
				{
					if(dataItem.Agriculture_payments_.HasValue)
					{
						row["Agriculture_payments_"] = dataItem.Agriculture_payments_;
					}
					else
					{
						row["Agriculture_payments_"] = DBNull.Value;
					}
				}
				if(propNames.Contains("Market_gain_"))
				{
					if(dataItem.Market_gain_.HasValue)
					{
						row["Market_gain_"] = dataItem.Market_gain_;
					}
					else
					{
						row["Market_gain_"] = DBNull.Value;
					}
				}
				// String properties are assigned as they are, with no HasValue branch; a null
				// string reaches the row through the ColumnChanging handler.
				if(propNames.Contains("State_a1_"))
				{
					row["State_a1_"] = dataItem.State_a1_;
				}
				if(propNames.Contains("State_identification_a_"))
				{
					row["State_identification_a_"] = dataItem.State_identification_a_;
				}
				if(propNames.Contains("State_tax_withheld_a_"))
				{
					if(dataItem.State_tax_withheld_a_.HasValue)
					{
						row["State_tax_withheld_a_"] = dataItem.State_tax_withheld_a_;
					}
					else
					{
						row["State_tax_withheld_a_"] = DBNull.Value;
					}
				}
				if(propNames.Contains("State_b1_"))
				{
					row["State_b1_"] = dataItem.State_b1_;
				}
				if(propNames.Contains("State_identification_b_"))
				{
					row["State_identification_b_"] = dataItem.State_identification_b_;
				}
				if(propNames.Contains("State_tax_withheld_b_"))
				{
					if(dataItem.State_tax_withheld_b_.HasValue)
					{
						row["State_tax_withheld_b_"] = dataItem.State_tax_withheld_b_;
					}
					else
					{
						row["State_tax_withheld_b_"] = DBNull.Value;
					}
				}
				if(propNames.Contains("RECIPIENTS_address_2_"))
				{
					row["RECIPIENTS_address_2_"] = dataItem.RECIPIENTS_address_2_;
				}
				if(propNames.Contains("PAYERS_telephone_no_"))
				{
					row["PAYERS_telephone_no_"] = dataItem.PAYERS_telephone_no_;
				}
				if(propNames.Contains("PAYERS_Name1_"))
				{
					row["PAYERS_Name1_"] = dataItem.PAYERS_Name1_;
				}
				if(propNames.Contains("PAYERS_address1_"))
				{
					row["PAYERS_address1_"] = dataItem.PAYERS_address1_;
				}
				if(propNames.Contains("PAYERS_address2_"))
				{
					row["PAYERS_address2_"] = dataItem.PAYERS_address2_;
				}
				if(propNames.Contains("StateLocal_Tax_RefundsCredits_"))
				{
					if(dataItem.StateLocal_Tax_RefundsCredits_.HasValue)
					{
						row["StateLocal_Tax_RefundsCredits_"] = dataItem.StateLocal_Tax_RefundsCredits_;
					}
					else
					{
						row["StateLocal_Tax_RefundsCredits_"] = DBNull.Value;
					}
				}
				if(propNames.Contains("Federal_tax_withheld_"))
				{
					if(dataItem.Federal_tax_withheld_.HasValue)
					{
						row["Federal_tax_withheld_"] = dataItem.Federal_tax_withheld_;
					}
					else
					{
						row["Federal_tax_withheld_"] = DBNull.Value;
					}
				}
				if(propNames.Contains("trade_business_income_"))
				{
					if(dataItem.trade_business_income_.HasValue)
					{
						row["trade_business_income_"] = dataItem.trade_business_income_;
					}
					else
					{
						row["trade_business_income_"] = DBNull.Value;
					}
				}
				if(propNames.Contains("_2nd_TIN_not_"))
				{
					if(dataItem._2nd_TIN_not_.HasValue)
					{
						row["_2nd_TIN_not_"] = dataItem._2nd_TIN_not_;
					}
					else
					{
						row["_2nd_TIN_not_"] = DBNull.Value;
					}
				}
				if(propNames.Contains("PAYERS_email_"))
				{
					row["PAYERS_email_"] = dataItem.PAYERS_email_;
				}
				if(propNames.Contains("RECIPIENTS_email_"))
				{
					row["RECIPIENTS_email_"] = dataItem.RECIPIENTS_email_;
				}
				if(propNames.Contains("RECIPIENTS_phone_"))
				{
					row["RECIPIENTS_phone_"] = dataItem.RECIPIENTS_phone_;
				}
				// Calendar_Year_ is sent as a string, matching how FillObjectFromDataRow reads it
				// back.
				if(propNames.Contains("Calendar_Year_"))
				{
					row["Calendar_Year_"] = dataItem.Calendar_Year_;
				}
				if(propNames.Contains("State_filing_a_"))
				{
					if(dataItem.State_filing_a_.HasValue)
					{
						row["State_filing_a_"] = dataItem.State_filing_a_;
					}
					else
					{
						row["State_filing_a_"] = DBNull.Value;
					}
				}
				if(propNames.Contains("State_filing_b_"))
				{
					if(dataItem.State_filing_b_.HasValue)
					{
						row["State_filing_b_"] = dataItem.State_filing_b_;
					}
					else
					{
						row["State_filing_b_"] = DBNull.Value;
					}
				}
                // Each item becomes exactly one row, so @rows holds the items in input order,
                // duplicates included.
                dataTable.Rows.Add(row);
            }
            return dataTable;
        }
        private string GetInsertSql()
        {
            List<string> tableColumns = GetTableParameterColumnNames("Forms2025", "1099-G_tbl");
            HashSet<string> propNames = new HashSet<string>();
            foreach (string column in tableColumns)
            {
                propNames.Add(column);
            }
            string sql = "INSERT INTO [Forms2025].[1099-G] (";
            string selectList = ") SELECT ";
            // Id is always first and always present, so there is always a trailing ", " for the
            // trim below to remove.
            sql += "[Id], ";
            selectList += "[Id], ";
			if(propNames.Contains("VOID_"))
			{
				sql += "[VOID_], ";
				selectList += "[VOID_], ";
			}
			if(propNames.Contains("PAYERS_city_"))
			{
				sql += "[PAYERS_city_], ";
				selectList += "[PAYERS_city_], ";
			}
			if(propNames.Contains("PAYERS_state_"))
			{
				sql += "[PAYERS_state_], ";
				selectList += "[PAYERS_state_], ";
			}
			if(propNames.Contains("PAYERS_country_code_"))
			{
				sql += "[PAYERS_country_code_], ";
				selectList += "[PAYERS_country_code_], ";
			}
			if(propNames.Contains("PAYERS_postal_code_"))
			{
				sql += "[PAYERS_postal_code_], ";
				selectList += "[PAYERS_postal_code_], ";
			}
			// The _enc companion columns appear only together with their plain TIN columns,
			// matching how GetDataIntoTableValue fills them.
			if(propNames.Contains("PAYERS_TIN_"))
			{
				sql += "[PAYERS_TIN_], ";
				selectList += "[PAYERS_TIN_], ";
				sql += "[PAYERS_TIN__enc], ";
				selectList += "[PAYERS_TIN__enc], ";
			}
			if(propNames.Contains("RECIPIENTS_TIN_"))
			{
				sql += "[RECIPIENTS_TIN_], ";
				selectList += "[RECIPIENTS_TIN_], ";
				sql += "[RECIPIENTS_TIN__enc], ";
				selectList += "[RECIPIENTS_TIN__enc], ";
			}
			if(propNames.Contains("RECIPIENTS_name_1_"))
			{
				sql += "[RECIPIENTS_name_1_], ";
				selectList += "[RECIPIENTS_name_1_], ";
			}
			if(propNames.Contains("RECIPIENTS_name_2_"))
			{
				sql += "[RECIPIENTS_name_2_], ";
				selectList += "[RECIPIENTS_name_2_], ";
			}
			if(propNames.Contains("RECIPIENTS_address_1_"))
			{
				sql += "[RECIPIENTS_address_1_], ";
				selectList += "[RECIPIENTS_address_1_], ";
			}
			if(propNames.Contains("RECIPIENTS_city_"))
			{
				sql += "[RECIPIENTS_city_], ";
				selectList += "[RECIPIENTS_city_], ";
			}
			if(propNames.Contains("RECIPIENTS_state_"))
			{
				sql += "[RECIPIENTS_state_], ";
				selectList += "[RECIPIENTS_state_], ";
			}
			if(propNames.Contains("RECIPIENTS_country_"))
			{
				sql += "[RECIPIENTS_country_], ";
				selectList += "[RECIPIENTS_country_], ";
			}
			if(propNames.Contains("RECIPIENTS_postal_code_"))
			{
				sql += "[RECIPIENTS_postal_code_], ";
				selectList += "[RECIPIENTS_postal_code_], ";
			}
			if(propNames.Contains("Account_number_"))
			{
				sql += "[Account_number_], ";
				selectList += "[Account_number_], ";
			}
			if(propNames.Contains("Unemployment_compensation_"))
			{
				sql += "[Unemployment_compensation_], ";
				selectList += "[Unemployment_compensation_], ";
			}
			if(propNames.Contains("Box2_amount_taxyear_"))
			{
				sql += "[Box2_amount_taxyear_], ";
				selectList += "[Box2_amount_taxyear_], ";
			}
			if(propNames.Contains("Taxable_grants_"))
			{
				sql += "[Taxable_grants_], ";
				selectList += "[Taxable_grants_], ";
			}
			if(propNames.Contains("RTAA_payments_"))
			{
				sql += "[RTAA_payments_], ";
				selectList += "[RTAA_payments_], ";
			}
			if(propNames.Contains("CORRECTED_"))
			{
				sql += "[CORRECTED_], ";
				selectList += "[CORRECTED_], ";
			}
			if(propNames.Contains("Agriculture_payments_"))
			{
				sql += "[Agriculture_payments_], ";
				selectList += "[Agriculture_payments_], ";
			}
			if(propNames.Contains("Market_gain_"))
			{
				sql += "[Market_gain_], ";
				selectList += "[Market_gain_], ";
			}
			if(propNames.Contains("State_a1_"))
			{
				sql += "[State_a1_], ";
				selectList += "[State_a1_], ";
			}
			if(propNames.Contains("State_identification_a_"))
			{
				sql += "[State_identification_a_], ";
				selectList += "[State_identification_a_], ";
			}
			if(propNames.Contains("State_tax_withheld_a_"))
			{
				sql += "[State_tax_withheld_a_], ";
				selectList += "[State_tax_withheld_a_], ";
			}
			if(propNames.Contains("State_b1_"))
			{
				sql += "[State_b1_], ";
				selectList += "[State_b1_], ";
			}
			if(propNames.Contains("State_identification_b_"))
			{
				sql += "[State_identification_b_], ";
				selectList += "[State_identification_b_], ";
			}
			if(propNames.Contains("State_tax_withheld_b_"))
			{
				sql += "[State_tax_withheld_b_], ";
				selectList += "[State_tax_withheld_b_], ";
			}
			if(propNames.Contains("RECIPIENTS_address_2_"))
			{
				sql += "[RECIPIENTS_address_2_], ";
				selectList += "[RECIPIENTS_address_2_], ";
			}
			if(propNames.Contains("PAYERS_telephone_no_"))
			{
				sql += "[PAYERS_telephone_no_], ";
				selectList += "[PAYERS_telephone_no_], ";
			}
			if(propNames.Contains("PAYERS_Name1_"))
			{
				sql += "[PAYERS_Name1_], ";
				selectList += "[PAYERS_Name1_], ";
			}
			if(propNames.Contains("PAYERS_address1_"))
			{
				sql += "[PAYERS_address1_], ";
				selectList += "[PAYERS_address1_], ";
			}
			if(propNames.Contains("PAYERS_address2_"))
			{
				sql += "[PAYERS_address2_], ";
				selectList += "[PAYERS_address2_], ";
			}
			if(propNames.Contains("StateLocal_Tax_RefundsCredits_"))
			{
				sql += "[StateLocal_Tax_RefundsCredits_], ";
				selectList += "[StateLocal_Tax_RefundsCredits_], ";
			}
			if(propNames.Contains("Federal_tax_withheld_"))
			{
				sql += "[Federal_tax_withheld_], ";
				selectList += "[Federal_tax_withheld_], ";
			}
			if(propNames.Contains("trade_business_income_"))
			{
				sql += "[trade_business_income_], ";
				selectList += "[trade_business_income_], ";
			}
			if(propNames.Contains("_2nd_TIN_not_"))
			{
				sql += "[_2nd_TIN_not_], ";
				selectList += "[_2nd_TIN_not_], ";
			}
			if(propNames.Contains("PAYERS_email_"))
			{
				sql += "[PAYERS_email_], ";
				selectList += "[PAYERS_email_], ";
			}
			if(propNames.Contains("RECIPIENTS_email_"))
			{
				sql += "[RECIPIENTS_email_], ";
				selectList += "[RECIPIENTS_email_], ";
			}
			if(propNames.Contains("RECIPIENTS_phone_"))
			{
				sql += "[RECIPIENTS_phone_], ";
				selectList += "[RECIPIENTS_phone_], ";
			}
			if(propNames.Contains("Calendar_Year_"))
			{
				sql += "[Calendar_Year_], ";
				selectList += "[Calendar_Year_], ";
			}
			if(propNames.Contains("State_filing_a_"))
			{
				sql += "[State_filing_a_], ";
				selectList += "[State_filing_a_], ";
			}
			if(propNames.Contains("State_filing_b_"))
			{
				sql += "[State_filing_b_], ";
				selectList += "[State_filing_b_], ";
			}
            // Trims the final ", " from each list. Example with only VOID_ in the table type:
            // "INSERT INTO [Forms2025].[1099-G] ([Id], [VOID_]" + ") SELECT [Id], [VOID_]" + "
            // FROM @rows".
            sql = sql.Substring(0, sql.Length - 2);
            selectList = selectList.Substring(0, selectList.Length - 2);
            return sql 
                + selectList 
                + " FROM @rows";
        }
        private string GetUpdateSql()
        {
            List<string> tableColumns = GetTableParameterColumnNames("Forms2025", "1099-G_tbl");
            HashSet<string> propNames = new HashSet<string>();
            foreach (string column in tableColumns)
            {
                propNames.Add(column);
            }
            string sql = "UPDATE a SET ";
            string fromJoin = " FROM [Forms2025].[1099-G] a INNER JOIN @rows b ";
            string onClause = "ON a.[Id] = b.Id";
			if(propNames.Contains("VOID_"))
			{
				sql += "a.[VOID_] = b.[VOID_], ";
			}
			if(propNames.Contains("PAYERS_city_"))
			{
				sql += "a.[PAYERS_city_] = b.[PAYERS_city_], ";
			}
			if(propNames.Contains("PAYERS_state_"))
			{
				sql += "a.[PAYERS_state_] = b.[PAYERS_state_], ";
			}
			if(propNames.Contains("PAYERS_country_code_"))
			{
				sql += "a.[PAYERS_country_code_] = b.[PAYERS_country_code_], ";
			}
			if(propNames.Contains("PAYERS_postal_code_"))
			{
				sql += "a.[PAYERS_postal_code_] = b.[PAYERS_postal_code_], ";
			}
			// Both TIN columns are overwritten together, so switching encryption on or off
			// rewrites the pair consistently.
			if(propNames.Contains("PAYERS_TIN_"))
			{
				sql += "a.[PAYERS_TIN_] = b.[PAYERS_TIN_], ";
				sql += "a.[PAYERS_TIN__enc] = b.[PAYERS_TIN__enc], ";
			}
			if(propNames.Contains("RECIPIENTS_TIN_"))
			{
				sql += "a.[RECIPIENTS_TIN_] = b.[RECIPIENTS_TIN_], ";
				sql += "a.[RECIPIENTS_TIN__enc] = b.[RECIPIENTS_TIN__enc], ";
			}
			if(propNames.Contains("RECIPIENTS_name_1_"))
			{
				sql += "a.[RECIPIENTS_name_1_] = b.[RECIPIENTS_name_1_], ";
			}
			if(propNames.Contains("RECIPIENTS_name_2_"))
			{
				sql += "a.[RECIPIENTS_name_2_] = b.[RECIPIENTS_name_2_], ";
			}
			if(propNames.Contains("RECIPIENTS_address_1_"))
			{
				sql += "a.[RECIPIENTS_address_1_] = b.[RECIPIENTS_address_1_], ";
			}
			if(propNames.Contains("RECIPIENTS_city_"))
			{
				sql += "a.[RECIPIENTS_city_] = b.[RECIPIENTS_city_], ";
			}
			if(propNames.Contains("RECIPIENTS_state_"))
			{
				sql += "a.[RECIPIENTS_state_] = b.[RECIPIENTS_state_], ";
			}
			if(propNames.Contains("RECIPIENTS_country_"))
			{
				sql += "a.[RECIPIENTS_country_] = b.[RECIPIENTS_country_], ";
			}
			if(propNames.Contains("RECIPIENTS_postal_code_"))
			{
				sql += "a.[RECIPIENTS_postal_code_] = b.[RECIPIENTS_postal_code_], ";
			}
			if(propNames.Contains("Account_number_"))
			{
				sql += "a.[Account_number_] = b.[Account_number_], ";
			}
			if(propNames.Contains("Unemployment_compensation_"))
			{
				sql += "a.[Unemployment_compensation_] = b.[Unemployment_compensation_], ";
			}
			if(propNames.Contains("Box2_amount_taxyear_"))
			{
				sql += "a.[Box2_amount_taxyear_] = b.[Box2_amount_taxyear_], ";
			}
			if(propNames.Contains("Taxable_grants_"))
			{
				sql += "a.[Taxable_grants_] = b.[Taxable_grants_], ";
			}
			if(propNames.Contains("RTAA_payments_"))
			{
				sql += "a.[RTAA_payments_] = b.[RTAA_payments_], ";
			}
			if(propNames.Contains("CORRECTED_"))
			{
				sql += "a.[CORRECTED_] = b.[CORRECTED_], ";
			}
			if(propNames.Contains("Agriculture_payments_"))
			{
				sql += "a.[Agriculture_payments_] = b.[Agriculture_payments_], ";
			}
			if(propNames.Contains("Market_gain_"))
			{
				sql += "a.[Market_gain_] = b.[Market_gain_], ";
			}
			if(propNames.Contains("State_a1_"))
			{
				sql += "a.[State_a1_] = b.[State_a1_], ";
			}
			if(propNames.Contains("State_identification_a_"))
			{
				sql += "a.[State_identification_a_] = b.[State_identification_a_], ";
			}
			if(propNames.Contains("State_tax_withheld_a_"))
			{
				sql += "a.[State_tax_withheld_a_] = b.[State_tax_withheld_a_], ";
			}
			if(propNames.Contains("State_b1_"))
			{
				sql += "a.[State_b1_] = b.[State_b1_], ";
			}
			if(propNames.Contains("State_identification_b_"))
			{
				sql += "a.[State_identification_b_] = b.[State_identification_b_], ";
			}
			if(propNames.Contains("State_tax_withheld_b_"))
			{
				sql += "a.[State_tax_withheld_b_] = b.[State_tax_withheld_b_], ";
			}
			if(propNames.Contains("RECIPIENTS_address_2_"))
			{
				sql += "a.[RECIPIENTS_address_2_] = b.[RECIPIENTS_address_2_], ";
			}
			if(propNames.Contains("PAYERS_telephone_no_"))
			{
				sql += "a.[PAYERS_telephone_no_] = b.[PAYERS_telephone_no_], ";
			}
			if(propNames.Contains("PAYERS_Name1_"))
			{
				sql += "a.[PAYERS_Name1_] = b.[PAYERS_Name1_], ";
			}
			if(propNames.Contains("PAYERS_address1_"))
			{
				sql += "a.[PAYERS_address1_] = b.[PAYERS_address1_], ";
			}
			if(propNames.Contains("PAYERS_address2_"))
			{
				sql += "a.[PAYERS_address2_] = b.[PAYERS_address2_], ";
			}
			if(propNames.Contains("StateLocal_Tax_RefundsCredits_"))
			{
				sql += "a.[StateLocal_Tax_RefundsCredits_] = b.[StateLocal_Tax_RefundsCredits_], ";
			}
			if(propNames.Contains("Federal_tax_withheld_"))
			{
				sql += "a.[Federal_tax_withheld_] = b.[Federal_tax_withheld_], ";
			}
			if(propNames.Contains("trade_business_income_"))
			{
				sql += "a.[trade_business_income_] = b.[trade_business_income_], ";
			}
			if(propNames.Contains("_2nd_TIN_not_"))
			{
				sql += "a.[_2nd_TIN_not_] = b.[_2nd_TIN_not_], ";
			}
			if(propNames.Contains("PAYERS_email_"))
			{
				sql += "a.[PAYERS_email_] = b.[PAYERS_email_], ";
			}
			if(propNames.Contains("RECIPIENTS_email_"))
			{
				sql += "a.[RECIPIENTS_email_] = b.[RECIPIENTS_email_], ";
			}
			if(propNames.Contains("RECIPIENTS_phone_"))
			{
				sql += "a.[RECIPIENTS_phone_] = b.[RECIPIENTS_phone_], ";
			}
			if(propNames.Contains("Calendar_Year_"))
			{
				sql += "a.[Calendar_Year_] = b.[Calendar_Year_], ";
			}
			if(propNames.Contains("State_filing_a_"))
			{
				sql += "a.[State_filing_a_] = b.[State_filing_a_], ";
			}
			if(propNames.Contains("State_filing_b_"))
			{
				sql += "a.[State_filing_b_] = b.[State_filing_b_], ";
			}
            // Example with only VOID_ and CORRECTED_: "UPDATE a SET a.[VOID_] = b.[VOID_],
            // a.[CORRECTED_] = b.[CORRECTED_]", followed by the FROM and ON clauses.
            sql = sql.Substring(0, sql.Length - 2);
            return sql + fromJoin + onClause;
        }
        private string GetSelectSql()
        {
            List<string> tableColumns = GetTableParameterColumnNames("Forms2025", "1099-G_tbl");
            HashSet<string> propNames = new HashSet<string>();
            foreach (string column in tableColumns)
            {
                propNames.Add(column);
            }
            string sql = "SELECT a.[Id], ";
            string fromJoin = " FROM [Forms2025].[1099-G] a INNER JOIN @rows b ";
            string onClause = "ON a.[Id] = b.Id";
			if(propNames.Contains("VOID_"))
			{
				sql += "a.[VOID_], ";
			}
			if(propNames.Contains("PAYERS_city_"))
			{
				sql += "a.[PAYERS_city_], ";
			}
			if(propNames.Contains("PAYERS_state_"))
			{
				sql += "a.[PAYERS_state_], ";
			}
			if(propNames.Contains("PAYERS_country_code_"))
			{
				sql += "a.[PAYERS_country_code_], ";
			}
			if(propNames.Contains("PAYERS_postal_code_"))
			{
				sql += "a.[PAYERS_postal_code_], ";
			}
			// Both TIN columns are selected so that FillObjectFromDataRow can fall back to the
			// _enc column.
			if(propNames.Contains("PAYERS_TIN_"))
			{
				sql += "a.[PAYERS_TIN_], ";
				sql += "a.[PAYERS_TIN__enc], ";
			}
			if(propNames.Contains("RECIPIENTS_TIN_"))
			{
				sql += "a.[RECIPIENTS_TIN_], ";
				sql += "a.[RECIPIENTS_TIN__enc], ";
			}
			if(propNames.Contains("RECIPIENTS_name_1_"))
			{
				sql += "a.[RECIPIENTS_name_1_], ";
			}
			if(propNames.Contains("RECIPIENTS_name_2_"))
			{
				sql += "a.[RECIPIENTS_name_2_], ";
			}
			if(propNames.Contains("RECIPIENTS_address_1_"))
			{
				sql += "a.[RECIPIENTS_address_1_], ";
			}
			if(propNames.Contains("RECIPIENTS_city_"))
			{
				sql += "a.[RECIPIENTS_city_], ";
			}
			if(propNames.Contains("RECIPIENTS_state_"))
			{
				sql += "a.[RECIPIENTS_state_], ";
			}
			if(propNames.Contains("RECIPIENTS_country_"))
			{
				sql += "a.[RECIPIENTS_country_], ";
			}
			if(propNames.Contains("RECIPIENTS_postal_code_"))
			{
				sql += "a.[RECIPIENTS_postal_code_], ";
			}
			if(propNames.Contains("Account_number_"))
			{
				sql += "a.[Account_number_], ";
			}
			if(propNames.Contains("Unemployment_compensation_"))
			{
				sql += "a.[Unemployment_compensation_], ";
			}
			if(propNames.Contains("Box2_amount_taxyear_"))
			{
				sql += "a.[Box2_amount_taxyear_], ";
			}
			if(propNames.Contains("Taxable_grants_"))
			{
				sql += "a.[Taxable_grants_], ";
			}
			if(propNames.Contains("RTAA_payments_"))
			{
				sql += "a.[RTAA_payments_], ";
			}
			if(propNames.Contains("CORRECTED_"))
			{
				sql += "a.[CORRECTED_], ";
			}
			if(propNames.Contains("Agriculture_payments_"))
			{
				sql += "a.[Agriculture_payments_], ";
			}
			if(propNames.Contains("Market_gain_"))
			{
				sql += "a.[Market_gain_], ";
			}
			if(propNames.Contains("State_a1_"))
			{
				sql += "a.[State_a1_], ";
			}
			if(propNames.Contains("State_identification_a_"))
			{
				sql += "a.[State_identification_a_], ";
			}
			if(propNames.Contains("State_tax_withheld_a_"))
			{
				sql += "a.[State_tax_withheld_a_], ";
			}
			if(propNames.Contains("State_b1_"))
			{
				sql += "a.[State_b1_], ";
			}
			if(propNames.Contains("State_identification_b_"))
			{
				sql += "a.[State_identification_b_], ";
			}
			if(propNames.Contains("State_tax_withheld_b_"))
			{
				sql += "a.[State_tax_withheld_b_], ";
			}
			if(propNames.Contains("RECIPIENTS_address_2_"))
			{
				sql += "a.[RECIPIENTS_address_2_], ";
			}
			if(propNames.Contains("PAYERS_telephone_no_"))
			{
				sql += "a.[PAYERS_telephone_no_], ";
			}
			if(propNames.Contains("PAYERS_Name1_"))
			{
				sql += "a.[PAYERS_Name1_], ";
			}
			if(propNames.Contains("PAYERS_address1_"))
			{
				sql += "a.[PAYERS_address1_], ";
			}
			if(propNames.Contains("PAYERS_address2_"))
			{
				sql += "a.[PAYERS_address2_], ";
			}
			if(propNames.Contains("StateLocal_Tax_RefundsCredits_"))
			{
				sql += "a.[StateLocal_Tax_RefundsCredits_], ";
			}
			if(propNames.Contains("Federal_tax_withheld_"))
			{
				sql += "a.[Federal_tax_withheld_], ";
			}
			if(propNames.Contains("trade_business_income_"))
			{
				sql += "a.[trade_business_income_], ";
			}
			if(propNames.Contains("_2nd_TIN_not_"))
			{
				sql += "a.[_2nd_TIN_not_], ";
			}
			if(propNames.Contains("PAYERS_email_"))
			{
				sql += "a.[PAYERS_email_], ";
			}
			if(propNames.Contains("RECIPIENTS_email_"))
			{
				sql += "a.[RECIPIENTS_email_], ";
			}
			if(propNames.Contains("RECIPIENTS_phone_"))
			{
				sql += "a.[RECIPIENTS_phone_], ";
			}
			if(propNames.Contains("Calendar_Year_"))
			{
				sql += "a.[Calendar_Year_], ";
			}
			if(propNames.Contains("State_filing_a_"))
			{
				sql += "a.[State_filing_a_], ";
			}
			if(propNames.Contains("State_filing_b_"))
			{
				sql += "a.[State_filing_b_], ";
			}
            // a.[Id] always heads the list, so the trim always removes a real ", ".
            sql = sql.Substring(0, sql.Length - 2);
            return sql + fromJoin + onClause;
        }
        private string GetDeleteSql()
        {
            string sql = "DELETE a ";
            string fromJoin = "FROM [Forms2025].[1099-G] a INNER JOIN @rows b ";
            string onClause = "ON a.[Id] = b.Id";
            return sql
                + fromJoin
                + onClause;
        }
        /// <summary>
        /// Looks up the columns of a user-defined table type in the SQL Server catalog views and
        /// caches them in the static list. Every later call, from any instance and with any
        /// arguments, returns that same list object, so callers must not modify it.
        /// </summary>
        public List<string> GetTableParameterColumnNames(string schemaName, string tableTypeName)
        {
            // An empty cache means either that no lookup has run yet or that the last one found no
            // columns; both cases query again.
            if (_tableColumnNames.Count > 0)
            {
                return _tableColumnNames;
            }
            // Opens a closed connection so the lookup can run before any operation has opened it.
            // CheckConnection is not called here.
            if (_connection.State == ConnectionState.Closed)
            {
                _connection.Open();
            }
            List<string> columnNames = new List<string>();
            // ORDER BY c.column_id returns the names in declaration order, which is the order the
            // DataTable columns must follow for the positional match.
            string sql = @"SELECT c.name AS ColumnName
                FROM sys.table_types tt
                	INNER JOIN sys.columns c ON c.object_id = tt.type_table_object_id
                	INNER JOIN sys.schemas s ON tt.schema_id=s.schema_id
                WHERE tt.name=@tableTypeName
                	AND s.name=@schemaName
                	ORDER BY tt.name, c.column_id";
            using (SqlCommand sqlcmd = new SqlCommand())
            {
                if (_transaction != null)
                {
                    sqlcmd.Transaction = _transaction;
                }
                sqlcmd.Connection = _connection;
                sqlcmd.CommandType = CommandType.Text;
                sqlcmd.CommandText = sql;
                // The type and schema names travel as parameters, not as text spliced into the
                // query.
                sqlcmd.Parameters.AddWithValue("tableTypeName", tableTypeName);
                sqlcmd.Parameters.AddWithValue("schemaName", schemaName);
                using (SqlDataAdapter da = new SqlDataAdapter(sqlcmd))
                {
                    DataSet ds = new DataSet();
                    da.Fill(ds);
                    DataTable returnedTable = ds.Tables[0];
                    foreach (DataRow row in returnedTable.Rows)
                    {
                        columnNames.Add(row["ColumnName"].ToString());
                    }
                }
            }
            // Assigned only after a successful read, so a failing query throws out of this method
            // and leaves the cache as it was.
            _tableColumnNames = columnNames;
            return columnNames;
        }
        #endregion
        #endregion
    }
}
