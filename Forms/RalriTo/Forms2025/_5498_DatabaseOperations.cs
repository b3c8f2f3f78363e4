/*
 * Moves 2025 form 5498 records between in-memory objects and a SQL Server table, sending every
 * statement's rows through one table-valued parameter named @rows. A caller sets a connection,
 * with an optional transaction, and may set encryption delegates; it then calls Select, Insert,
 * Update or Delete with a list of objects. Each of these calls filters the list to the form
 * interface, builds its SQL from the table type's column list, packs the items into a DataTable
 * and runs the command. Select writes the returned values back onto the objects passed in, through
 * a map keyed by Id. The column list is read once from the SQL Server catalog views and cached, so
 * the SQL text, the DataTable shape and the read-back all follow that one list.
 */
using System;
using System.Collections.Concurrent;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;
using System.Linq;
using FireFormInterfaces;
using FireFormInterfaces.Forms2025;
using IForm = FireFormInterfaces.Forms2025.IForm5498;

namespace RalriTo.Forms2025
{
	/// <summary>
	/// The attributes tag the class with form type 5498, year 2025 and a data-operations role. An
	/// instance keeps its connection, transaction, delegates and the Id map from its last Select,
	/// Update or Delete between calls. The column-name list is static, so every instance in the
	/// process shares it.
	/// </summary>
	[FormType("5498")]
	[FormYear(2025)]
	[DataOperations]
	public class _5498_DatabaseOperations : IDatabaseOperations
	{
		// Do not modify - Inserted by TranslateService
		private static List<string> _tableColumnNames = new List<string>();

		// Do not modify - Inserted by TranslateService
		private Dictionary<long, IForm> _IdDataObjectDict = new Dictionary<long, IForm>();
		/// <summary>
		/// Declared, but no code in this class fills or reads it.
		/// </summary>
		private Dictionary<Guid, IForm> _ObjectIdDataObjectDict = new Dictionary<Guid, IForm>();

		// Do not modify - Inserted by TranslateService
		private SqlConnection _connection;
		/// <summary>
		/// Stays null when the supplied connection object has no transaction. When set, it is
		/// attached to every command this class builds, including the catalog query for column
		/// names, because SqlClient refuses a command on a connection with a pending local
		/// transaction unless that command carries the transaction.
		/// </summary>
		private SqlTransaction _transaction;
		/// <summary>
		/// Applied only to the trustee TIN on the write path. The participant TIN and every other
		/// field are sent as they are. When this is null, the plain column holds the trustee TIN.
		/// </summary>
		private Func<string, string> _encrypt;
		/// <summary>
		/// Used only while mapping Select results back onto objects, and only for the trustee TIN.
		/// </summary>
		private Func<string, string> _decrypt;

		// Do not modify - Inserted by TranslateService
		public void SetEncryptionMethods(Func<string, string> encrypt, Func<string, string> decrypt)
		{
			// The two delegates are stored independently, and either may be null. If rows were
			// written with an encryptor but no decryptor is set when reading, the read path
			// returns the plain column, which was written as an empty string, so the TIN reads
			// back empty.
			_encrypt = encrypt;
			_decrypt = decrypt;
		}

		// Do not modify - Inserted by TranslateService
		public void SetConnection(IDatabaseConnection connection)
		{
			// Borrows both the connection and the transaction from the supplied object; this class
			// never disposes or commits either.
			_connection = connection.Connection;
			// Calling this again replaces both references, so later commands use the new pair. The
			// static column cache is not reset, so a new connection to a database whose table type
			// differs still uses the first list that was read.
			_transaction = connection.Transaction;
		}

		// Do not modify - Inserted by TranslateService
		public DatabaseOperationResult Select(List<object> dataItems)
		{
			// Fails fast with a plain Exception when no connection is set, before any SQL text is
			// built, because building that text may query the catalog on the connection.
			CheckConnection();

			// On the first call in the process, building the SELECT runs the catalog query and may
			// open the connection.
			var sql = GetSelectSql();
			// ChangeListType is called twice, giving two separate lists built from the same
			// objects. The dictionary filled here and the rows sent to the server therefore come
			// from the same items.
			FillDictionary(ChangeListType(dataItems));

			// The objects in dataItems are updated in place, and the result only reports success
			// or carries the exception and SQL text. Objects whose Id has no stored row are not
			// returned by the inner join, so they keep their values and raise no error.
			return ExecuteData(ChangeListType(dataItems), sql);
		}

		// Do not modify - Inserted by TranslateService
		public DatabaseOperationResult Insert(List<object> dataItems)
		{
			// Insert reads nothing back, so it neither fills nor clears the Id map. The map from
			// an earlier Select, Update or Delete stays as it was.
			CheckConnection();

			// The INSERT copies Id from each sent row, so the Id values come from the objects
			// themselves and are not created by the server.
			var sql = GetInsertSql();

			// Below 1000 items one statement sends everything; at or above it the items go out in
			// chunks of 500 on the same connection and transaction. For example, 1200 items become
			// three commands of 500, 500 and 200.
			if(dataItems.Count < 1000) {
					// An empty list takes this path too: a table with zero rows is sent, the
					// INSERT copies nothing, and the result is success. The count is taken before
					// filtering, so a list of 1000 objects that are mostly of other types still
					// goes through chunking.
					return ExecuteSql(ChangeListType(dataItems), sql, _connection, _transaction);
				}
			// The chunks below run one after another on this thread; the bag only collects their
			// results.
			var chunkResults = new ConcurrentBag<DatabaseOperationResult>();
			// Chunks hold the unfiltered objects, so each chunk is filtered to the form interface
			// on its own and may send fewer rows than its size.
			var chunks = SplitItemsByFormtype.ChunkBy(dataItems, 500);

			foreach(var chunk in chunks) {
				// ExecuteSql catches its own errors and returns a failed result, so a failing
				// chunk does not stop the later chunks from running.
				chunkResults.Add(ExecuteSql(ChangeListType(chunk), sql, _connection, _transaction));
			}

			// The first failed chunk found is returned. Chunks before it, and any after it, have
			// already been executed, so this does not undo work unless the caller rolls back the
			// transaction.
			foreach(var chunkResult in chunkResults) {
				if(!chunkResult.Success) {
					return chunkResult;
				}
			}

			// When every chunk succeeded, any one success result stands for the whole batch.
			chunkResults.TryTake(out var result);
			// Given the chunking described above, at least two results exist here, so TryTake
			// finds one. Since none failed, it is a success result with a null exception.
			return result;
		}

		// Do not modify - Inserted by TranslateService
		public DatabaseOperationResult Update(List<object> dataItems)
		{
			CheckConnection();

			// The UPDATE assigns every listed column from @rows, so it replaces the whole stored
			// record. An amount, flag or date left null is sent as DBNull and stored as NULL; the
			// old value is not kept.
			var sql = GetUpdateSql();
			// Filling the map rejects duplicate Ids first, so the UPDATE join never meets two
			// @rows entries for the same stored row.
			FillDictionary(ChangeListType(dataItems));

			// Rows whose Id is absent from the table are skipped by the inner join. The
			// affected-row count is not checked, so such items still yield success.
			return ExecuteSql(ChangeListType(dataItems), sql, _connection, _transaction);
		}

		// Do not modify - Inserted by TranslateService
		public DatabaseOperationResult Delete(List<object> dataItems)
		{
			CheckConnection();

			var sql = GetDeleteSql();
			FillDictionary(ChangeListType(dataItems));

			// As with Update, Ids with no stored row delete nothing, and the call still returns
			// success.
			return ExecuteSql(ChangeListType(dataItems), sql, _connection, _transaction);
		}

		// Do not modify - Inserted by TranslateService
		private List<IForm> ChangeListType(List<object> objects)
		{
			// A null element makes q.GetType() throw. That exception leaves the public method
			// uncaught, before any statement runs.
			Type targetType = typeof(IForm);
			// Items that are not the form interface are dropped without error, so a mixed list is
			// processed only for its matching entries.
			return objects
				.Where(q => targetType.IsAssignableFrom(q.GetType()))
				.Select(q => (IForm)q)
				.ToList();
		}

		// Do not modify - Inserted by TranslateService
		public List<object> ExtractOperableItems(List<object> objects)
		{
			// Applies the same filter as ChangeListType but keeps the items typed as object, so a
			// caller can pick out the entries this class handles. It touches no connection and
			// works before SetConnection.
			Type targetType = typeof(IForm);
			return objects
				.Where(q => targetType.IsAssignableFrom(q.GetType()))
				.ToList();
		}

		// Do not modify - Inserted by TranslateService
		private void CheckConnection()
		{
			// Only the connection is checked; a transaction is optional and left null when the
			// supplied connection has none.
			if(_connection != null) {
					return;
				}
			// A connection that is set but closed passes this check; the methods that run commands
			// open it when they find it closed.
			throw new Exception("SetConnection must be called before other methods");
		}

		// Do not modify - Inserted by TranslateService
		private void ClearDictionaries()
		{
			_IdDataObjectDict.Clear();
		}

		// Do not modify - Inserted by TranslateService
		private void FillDictionary(List<IForm> dataItems)
		{
			// Clearing and then replacing the field leaves the map holding only this call's items.
			// If ToDictionary throws on a duplicate, the field keeps the cleared, empty map.
			ClearDictionaries();
			// ToDictionary throws on duplicate Ids, so Select, Update and Delete all throw before
			// any SQL runs when two items share an Id.
			_IdDataObjectDict = dataItems.ToDictionary(x => x.Id, x => x);
		}

		// Do not modify - Inserted by TranslateService
		private DatabaseOperationResult ExecuteData(List<IForm> dataItems, string sql)
		{
			// An already open connection is left open and never closed here; the owner of the
			// connection closes it.
			if(_connection.State == ConnectionState.Closed) {
					_connection.Open();
				}

			// Only the command is disposed when this block ends. The borrowed connection stays
			// open for the next call.
			using(var cmd = new SqlCommand()) {
					if(_transaction != null) {
							cmd.Transaction = _transaction;
						}

					cmd.Connection = _connection;
					cmd.CommandType = CommandType.Text;
					cmd.CommandText = sql;
					// The DataTable is built outside the try block. An exception from building
					// rows, such as a missing column, therefore propagates to the caller instead
					// of becoming a failed result.
					var dataTable = GetDataIntoTableValue(dataItems);

					// The table-valued parameter type name must match the schema and type whose
					// columns are read, since the DataTable columns are built from that same type.
					var rowsParameter = new SqlParameter("@rows", SqlDbType.Structured);
					rowsParameter.Value = dataTable;
					rowsParameter.TypeName = "Forms2025.5498_tbl";
					cmd.Parameters.Add(rowsParameter);

					// Errors from the query or from mapping the rows are turned into a failed
					// result carrying the SQL text rather than thrown. Rows mapped before the
					// error stay filled in.
					try {
							using(var dataAdapter = new SqlDataAdapter(cmd)) {
									var ds = new DataSet();
									// Fill runs the SELECT and loads its result set as the first
									// table of the DataSet. A query that matches no Ids gives an
									// empty table and a success result.
									dataAdapter.Fill(ds);
									var returnTable = ds.Tables[0];

									foreach(DataRow row in returnTable.Rows) {
											// Rows are matched by Id alone, so the order in which
											// the server returns them does not matter.
											var dataObject = FindDataObjectUsingDataRow(row);
											if(dataObject == null) {
													// Every returned row must match an object handed in,
													// because the dictionary is keyed only by the
													// objects passed to Select.
													throw new Exception("Value not found when mapping results");
												} else {
													// For example, a returned row with Id 7 fills the
													// object that was sent with Id 7. Each of its other
													// properties is overwritten from the row, guarded by
													// the column list.
													FillObjectFromDataRow(row, dataObject);
												}
										}
								}

							return new DatabaseOperationResult(true, null, "");
						} catch(Exception ex) {
							// The SQL text goes into the failed result so the caller can see which
							// statement failed; the success result above carries an empty string
							// instead.
							return new DatabaseOperationResult(false, ex, sql);
						}
				}
		}

		// Do not modify - Inserted by TranslateService
		private IForm FindDataObjectUsingDataRow(DataRow row)
		{
			// Assumes the Id column comes back as a non-null bigint; any other type makes the
			// unboxing cast throw, and ExecuteData then reports it as a failed result.
			var id = (long)row["Id"];
			// Returning null for an unknown Id leaves ExecuteData to throw its own message, which
			// then becomes a failed result.
			if(_IdDataObjectDict.ContainsKey(id)) {
					return _IdDataObjectDict[id];
				}
			return null;
		}

		// Do not modify - Inserted by TranslateService
		private void FillObjectFromDataRow(DataRow row, IForm dataObject)
		{
			// The column set decides which properties get filled; properties whose column is
			// absent from the table type keep their current values.
			var dbColumns = GetTableParameterColumnNames("Forms2025", "5498_tbl");

			// The set is rebuilt from the cached list for every returned row and is used only for
			// membership tests.
			var dbColumnTable = new HashSet<string>();
			foreach(var item in dbColumns) {
				dbColumnTable.Add(item);
			}
			// Id is written back with the same value it was matched by, so this step does not
			// change the object's Id.
			dataObject.Id = (long)row["Id"];
			// The TIN is read from either the plain column or the encrypted one. When a decryptor
			// is set, a non-blank plain value wins and is returned as stored; only a blank or
			// whitespace plain value makes the encrypted column get decrypted. Rows written
			// without encryption therefore still read back correctly after decryption is turned
			// on.
			if(dbColumnTable.Contains("TRUSTEES_TIN_")) {
					if(_decrypt != null) {
							if(!string.IsNullOrWhiteSpace(row.Field<string>("TRUSTEES_TIN_"))) {
									dataObject.TRUSTEES_TIN_ = row.Field<string>("TRUSTEES_TIN_");
								} else {
									dataObject.TRUSTEES_TIN_ =
										_decrypt(row.Field<string>("TRUSTEES_TIN__enc"));
								}
						} else {
							dataObject.TRUSTEES_TIN_ = row.Field<string>("TRUSTEES_TIN_");
						}
				}
			if(dbColumnTable.Contains("TRUSTEES_name1_")) {
					// row.Field<string> returns null for a NULL database value, so a NULL column
					// clears the property rather than leaving it unchanged.
					dataObject.TRUSTEES_name1_ =
						row.Field<string>("TRUSTEES_name1_");
				}
			if(dbColumnTable.Contains("TRUSTEES_street_address1_")) {
					dataObject.TRUSTEES_street_address1_ =
						row.Field<string>("TRUSTEES_street_address1_");
				}
			if(dbColumnTable.Contains("TRUSTEES_street_address2_")) {
					dataObject.TRUSTEES_street_address2_ =
						row.Field<string>("TRUSTEES_street_address2_");
				}
			if(dbColumnTable.Contains("TRUSTEES_city_")) {
					dataObject.TRUSTEES_city_ =
						row.Field<string>("TRUSTEES_city_");
				}
			if(dbColumnTable.Contains("TRUSTEES_state_")) {
					dataObject.TRUSTEES_state_ =
						row.Field<string>("TRUSTEES_state_");
				}
			if(dbColumnTable.Contains("TRUSTEES_country_")) {
					dataObject.TRUSTEES_country_ =
						row.Field<string>("TRUSTEES_country_");
				}
			if(dbColumnTable.Contains("TRUSTEES_postal_code_")) {
					dataObject.TRUSTEES_postal_code_ =
						row.Field<string>("TRUSTEES_postal_code_");
				}
			if(dbColumnTable.Contains("TRUSTEES_telephone_number_")) {
					dataObject.TRUSTEES_telephone_number_ =
						row.Field<string>("TRUSTEES_telephone_number_");
				}
			if(dbColumnTable.Contains("TRUSTEES_email_")) {
					dataObject.TRUSTEES_email_ =
						row.Field<string>("TRUSTEES_email_");
				}
			if(dbColumnTable.Contains("PARTICIPANTS_TIN_")) {
					dataObject.PARTICIPANTS_TIN_ =
						row.Field<string>("PARTICIPANTS_TIN_");
				}
			if(dbColumnTable.Contains("PARTICIPANTS_name1_")) {
					dataObject.PARTICIPANTS_name1_ =
						row.Field<string>("PARTICIPANTS_name1_");
				}
			if(dbColumnTable.Contains("PARTICIPANTS_name2_")) {
					dataObject.PARTICIPANTS_name2_ =
						row.Field<string>("PARTICIPANTS_name2_");
				}
			if(dbColumnTable.Contains("PARTICIPANTS_address1_")) {
					dataObject.PARTICIPANTS_address1_ =
						row.Field<string>("PARTICIPANTS_address1_");
				}
			if(dbColumnTable.Contains("PARTICIPANTS_address2_")) {
					dataObject.PARTICIPANTS_address2_ =
						row.Field<string>("PARTICIPANTS_address2_");
				}
			if(dbColumnTable.Contains("PARTICIPANTS_city_")) {
					dataObject.PARTICIPANTS_city_ =
						row.Field<string>("PARTICIPANTS_city_");
				}
			if(dbColumnTable.Contains("PARTICIPANTS_state_")) {
					dataObject.PARTICIPANTS_state_ =
						row.Field<string>("PARTICIPANTS_state_");
				}
			if(dbColumnTable.Contains("PARTICIPANTS_country_")) {
					dataObject.PARTICIPANTS_country_ =
						row.Field<string>("PARTICIPANTS_country_");
				}
			if(dbColumnTable.Contains("PARTICIPANTS_ZIP_")) {
					dataObject.PARTICIPANTS_ZIP_ =
						row.Field<string>("PARTICIPANTS_ZIP_");
				}
			if(dbColumnTable.Contains("PARTICIPANTS_email_")) {
					dataObject.PARTICIPANTS_email_ =
						row.Field<string>("PARTICIPANTS_email_");
				}
			if(dbColumnTable.Contains("PARTICIPANTS_phone_")) {
					dataObject.PARTICIPANTS_phone_ =
						row.Field<string>("PARTICIPANTS_phone_");
				}
			if(dbColumnTable.Contains("IRA_contributions_")) {
					// Amounts are read as decimal?, and NULL becomes null. A column of another SQL
					// type makes the cast throw inside ExecuteData's try block, which gives a
					// failed result.
					dataObject.IRA_contributions_ =
						row.Field<decimal?>("IRA_contributions_");
				}
			if(dbColumnTable.Contains("Rollover_contributions_")) {
					dataObject.Rollover_contributions_ =
						row.Field<decimal?>("Rollover_contributions_");
				}
			if(dbColumnTable.Contains("Roth_IRA_conversion_amt_")) {
					dataObject.Roth_IRA_conversion_amt_ =
						row.Field<decimal?>("Roth_IRA_conversion_amt_");
				}
			if(dbColumnTable.Contains("Recharacterized_contrib_")) {
					dataObject.Recharacterized_contrib_ =
						row.Field<decimal?>("Recharacterized_contrib_");
				}
			if(dbColumnTable.Contains("FMV_of_account_")) {
					dataObject.FMV_of_account_ =
						row.Field<decimal?>("FMV_of_account_");
				}
			if(dbColumnTable.Contains("Life_insurance_cost_")) {
					dataObject.Life_insurance_cost_ =
						row.Field<decimal?>("Life_insurance_cost_");
				}
			if(dbColumnTable.Contains("Type_of_account_IRA_")) {
					// Account-type flags are read as bool?, which matches a bit column; NULL
					// leaves the flag as null.
					dataObject.Type_of_account_IRA_ =
						row.Field<bool?>("Type_of_account_IRA_");
				}
			if(dbColumnTable.Contains("Type_of_account_SEP_")) {
					dataObject.Type_of_account_SEP_ =
						row.Field<bool?>("Type_of_account_SEP_");
				}
			if(dbColumnTable.Contains("Type_of_account_SIMPLE_")) {
					dataObject.Type_of_account_SIMPLE_ =
						row.Field<bool?>("Type_of_account_SIMPLE_");
				}
			if(dbColumnTable.Contains("Type_of_account_Roth_IRA_")) {
					dataObject.Type_of_account_Roth_IRA_ =
						row.Field<bool?>("Type_of_account_Roth_IRA_");
				}
			if(dbColumnTable.Contains("SEP_contributions_")) {
					dataObject.SEP_contributions_ =
						row.Field<decimal?>("SEP_contributions_");
				}
			if(dbColumnTable.Contains("SIMPLE_contributions_")) {
					dataObject.SIMPLE_contributions_ =
						row.Field<decimal?>("SIMPLE_contributions_");
				}
			if(dbColumnTable.Contains("Roth_IRA_contributions_")) {
					dataObject.Roth_IRA_contributions_ =
						row.Field<decimal?>("Roth_IRA_contributions_");
				}
			if(dbColumnTable.Contains("RMD_for_2019_")) {
					dataObject.RMD_for_2019_ =
						row.Field<bool?>("RMD_for_2019_");
				}
			if(dbColumnTable.Contains("RMD_date_")) {
					// The date is read as DateTime?, which matches a date or datetime column;
					// Field<T> throws when the stored value has any other type.
					dataObject.RMD_date_ =
						row.Field<DateTime?>("RMD_date_");
				}
			if(dbColumnTable.Contains("RMD_amount_")) {
					dataObject.RMD_amount_ =
						row.Field<decimal?>("RMD_amount_");
				}
			if(dbColumnTable.Contains("Late_contrib_")) {
					dataObject.Late_contrib_ =
						row.Field<decimal?>("Late_contrib_");
				}
			if(dbColumnTable.Contains("Late_Contrib_Year_")) {
					// The year is read as int?, so the column must map to a 32-bit integer. A
					// smallint column would come back as short and make the cast throw.
					dataObject.Late_Contrib_Year_ =
						row.Field<int?>("Late_Contrib_Year_");
				}
			if(dbColumnTable.Contains("Late_Contrib_Code_")) {
					dataObject.Late_Contrib_Code_ =
						row.Field<string>("Late_Contrib_Code_");
				}
			if(dbColumnTable.Contains("Repayments_")) {
					dataObject.Repayments_ =
						row.Field<decimal?>("Repayments_");
				}
			if(dbColumnTable.Contains("Repayment_Code_")) {
					dataObject.Repayment_Code_ =
						row.Field<string>("Repayment_Code_");
				}
			if(dbColumnTable.Contains("FMV_specified_assets_")) {
					dataObject.FMV_specified_assets_ =
						row.Field<decimal?>("FMV_specified_assets_");
				}
			if(dbColumnTable.Contains("specified_asset_codes_")) {
					dataObject.specified_asset_codes_ =
						row.Field<string>("specified_asset_codes_");
				}
			if(dbColumnTable.Contains("Account_number_")) {
					dataObject.Account_number_ =
						row.Field<string>("Account_number_");
				}
			if(dbColumnTable.Contains("CORRECTED_")) {
					dataObject.CORRECTED_ =
						row.Field<bool?>("CORRECTED_");
				}
			if(dbColumnTable.Contains("VOID_")) {
					// This is the last field read. Properties not listed in this method are never
					// touched by Select.
					dataObject.VOID_ = row.Field<bool?>("VOID_");
				}
		}

		// Do not modify - Inserted by TranslateService
		private DatabaseOperationResult ExecuteSql(List<IForm> dataItems, string sql, SqlConnection connection, SqlTransaction transaction)
		{
			// Follows the same open-if-closed rule as ExecuteData, but the connection and
			// transaction arrive as arguments; every caller here passes the instance fields.
			if(connection.State == ConnectionState.Closed) {
					connection.Open();
				}

			using(var cmd = new SqlCommand()) {
					if(transaction != null) {
							cmd.Transaction = transaction;
						}

					cmd.Connection = connection;
					cmd.CommandType = CommandType.Text;
					cmd.CommandText = sql;
					var dataTable = GetDataIntoTableValue(dataItems);

					var rowsParameter = new SqlParameter("@rows", SqlDbType.Structured);
					rowsParameter.Value = dataTable;
					rowsParameter.TypeName = "Forms2025.5498_tbl";
					cmd.Parameters.Add(rowsParameter);

					try {
							// The affected-row count from ExecuteNonQuery is discarded, so success
							// only means the statement ran without an error.
							cmd.ExecuteNonQuery();
							return new DatabaseOperationResult(true, null, "");
						} catch(Exception ex) {
							return new DatabaseOperationResult(false, ex, sql);
						}
				}
		}

		// Do not modify - Inserted by TranslateService
		private DataTable GetDataIntoTableValue(List<IForm> dataItems)
		{
			// DataTable columns are added in the order the type's columns come back, sorted by
			// column_id, because a table-valued parameter is matched by position. Amounts and
			// dates get typed columns, the rest strings, and any not set below stay null.
			var dataTable = new DataTable();
			// The handler is attached before any column or row exists, so it sees every value
			// assigned below.
			dataTable.ColumnChanging += TableValueColumns.NullAsDBNull;
			var dbColumns = GetTableParameterColumnNames("Forms2025", "5498_tbl");

			var dbColumnTable = new HashSet<string>();
			foreach(var item in dbColumns) {
				// Each column's CLR type comes from TableValueColumns.ColumnType for the interface
				// and the column name, so every value assigned below must fit that type.
				dataTable.Columns.Add(item, TableValueColumns.ColumnType(typeof(IForm), item));
				dbColumnTable.Add(item);
			}
			foreach(var dataItem in dataItems) {
				var row = dataTable.NewRow();
				// Id is assigned without checking the column set, so the table type must declare
				// an Id column. The INSERT, UPDATE, SELECT and DELETE statements all depend on it
				// as well.
				row["Id"] = dataItem.Id;
				if(dbColumnTable.Contains("VOID_")) {
						// A nullable value is written only when it has a value; otherwise the cell
						// is set to DBNull explicitly, and SQL Server receives it as NULL.
						if(dataItem.VOID_.HasValue) {
								row["VOID_"] = dataItem.VOID_;
							} else {
								row["VOID_"] = DBNull.Value;
							}
					}
				if(dbColumnTable.Contains("CORRECTED_")) {
						if(dataItem.CORRECTED_.HasValue) {
								row["CORRECTED_"] = dataItem.CORRECTED_;
							} else {
								row["CORRECTED_"] = DBNull.Value;
							}
					}
				if(dbColumnTable.Contains("RMD_for_2019_")) {
						if(dataItem.RMD_for_2019_.HasValue) {
								row["RMD_for_2019_"] = dataItem.RMD_for_2019_;
							} else {
								row["RMD_for_2019_"] = DBNull.Value;
							}
					}
				if(dbColumnTable.Contains("IRA_contributions_")) {
						if(dataItem.IRA_contributions_.HasValue) {
								row["IRA_contributions_"] = dataItem.IRA_contributions_;
							} else {
								row["IRA_contributions_"] = DBNull.Value;
							}
					}
				if(dbColumnTable.Contains("Rollover_contributions_")) {
						if(dataItem.Rollover_contributions_.HasValue) {
								row["Rollover_contributions_"] =
									dataItem.Rollover_contributions_;
							} else {
								row["Rollover_contributions_"] = DBNull.Value;
							}
					}
				if(dbColumnTable.Contains("FMV_of_account_")) {
						if(dataItem.FMV_of_account_.HasValue) {
								row["FMV_of_account_"] = dataItem.FMV_of_account_;
							} else {
								row["FMV_of_account_"] = DBNull.Value;
							}
					}
				if(dbColumnTable.Contains("Life_insurance_cost_")) {
						if(dataItem.Life_insurance_cost_.HasValue) {
								row["Life_insurance_cost_"] =
									dataItem.Life_insurance_cost_;
							} else {
								row["Life_insurance_cost_"] = DBNull.Value;
							}
					}
				if(dbColumnTable.Contains("Roth_IRA_conversion_amt_")) {
						if(dataItem.Roth_IRA_conversion_amt_.HasValue) {
								row["Roth_IRA_conversion_amt_"] =
									dataItem.Roth_IRA_conversion_amt_;
							} else {
								row["Roth_IRA_conversion_amt_"] = DBNull.Value;
							}
					}
				if(dbColumnTable.Contains("Recharacterized_contrib_")) {
						if(dataItem.Recharacterized_contrib_.HasValue) {
								row["Recharacterized_contrib_"] =
									dataItem.Recharacterized_contrib_;
							} else {
								row["Recharacterized_contrib_"] = DBNull.Value;
							}
					}
				if(dbColumnTable.Contains("SEP_contributions_")) {
						if(dataItem.SEP_contributions_.HasValue) {
								row["SEP_contributions_"] = dataItem.SEP_contributions_;
							} else {
								row["SEP_contributions_"] = DBNull.Value;
							}
					}
				if(dbColumnTable.Contains("SIMPLE_contributions_")) {
						if(dataItem.SIMPLE_contributions_.HasValue) {
								row["SIMPLE_contributions_"] =
									dataItem.SIMPLE_contributions_;
							} else {
								row["SIMPLE_contributions_"] = DBNull.Value;
							}
					}
				if(dbColumnTable.Contains("RMD_amount_")) {
						if(dataItem.RMD_amount_.HasValue) {
								row["RMD_amount_"] = dataItem.RMD_amount_;
							} else {
								row["RMD_amount_"] = DBNull.Value;
							}
					}
				if(dbColumnTable.Contains("Roth_IRA_contributions_")) {
						if(dataItem.Roth_IRA_contributions_.HasValue) {
								row["Roth_IRA_contributions_"] =
									dataItem.Roth_IRA_contributions_;
							} else {
								row["Roth_IRA_contributions_"] = DBNull.Value;
							}
					}
				if(dbColumnTable.Contains("RMD_date_")) {
						if(dataItem.RMD_date_.HasValue) {
								row["RMD_date_"] = dataItem.RMD_date_;
							} else {
								row["RMD_date_"] = DBNull.Value;
							}
					}
				if(dbColumnTable.Contains("Late_contrib_")) {
						if(dataItem.Late_contrib_.HasValue) {
								row["Late_contrib_"] = dataItem.Late_contrib_;
							} else {
								row["Late_contrib_"] = DBNull.Value;
							}
					}
				if(dbColumnTable.Contains("Repayments_")) {
						if(dataItem.Repayments_.HasValue) {
								row["Repayments_"] = dataItem.Repayments_;
							} else {
								row["Repayments_"] = DBNull.Value;
							}
					}
				if(dbColumnTable.Contains("FMV_specified_assets_")) {
						if(dataItem.FMV_specified_assets_.HasValue) {
								row["FMV_specified_assets_"] = dataItem.FMV_specified_assets_;
							} else {
								row["FMV_specified_assets_"] = DBNull.Value;
							}
					}
				if(dbColumnTable.Contains("Late_Contrib_Year_")) {
						if(dataItem.Late_Contrib_Year_.HasValue) {
								row["Late_Contrib_Year_"] = dataItem.Late_Contrib_Year_;
							} else {
								row["Late_Contrib_Year_"] = DBNull.Value;
							}
					}
				// Plain strings are assigned directly; a null string is treated like DBNull when
				// the table is sent as a parameter.
				if(dbColumnTable.Contains("Late_Contrib_Code_")) {
						row["Late_Contrib_Code_"] = dataItem.Late_Contrib_Code_;
					}
				if(dbColumnTable.Contains("Repayment_Code_")) {
						row["Repayment_Code_"] = dataItem.Repayment_Code_;
					}
				if(dbColumnTable.Contains("specified_asset_codes_")) {
						row["specified_asset_codes_"] = dataItem.specified_asset_codes_;
					}
				if(dbColumnTable.Contains("TRUSTEES_name1_")) {
						row["TRUSTEES_name1_"] = dataItem.TRUSTEES_name1_;
					}
				if(dbColumnTable.Contains("TRUSTEES_city_")) {
						row["TRUSTEES_city_"] = dataItem.TRUSTEES_city_;
					}
				if(dbColumnTable.Contains("TRUSTEES_state_")) {
						row["TRUSTEES_state_"] = dataItem.TRUSTEES_state_;
					}
				if(dbColumnTable.Contains("TRUSTEES_country_")) {
						row["TRUSTEES_country_"] = dataItem.TRUSTEES_country_;
					}
				if(dbColumnTable.Contains("TRUSTEES_postal_code_")) {
						row["TRUSTEES_postal_code_"] = dataItem.TRUSTEES_postal_code_;
					}
				if(dbColumnTable.Contains("TRUSTEES_telephone_number_")) {
						row["TRUSTEES_telephone_number_"] =
							dataItem.TRUSTEES_telephone_number_;
					}
				if(dbColumnTable.Contains("TRUSTEES_TIN_")) {
						// With an encryptor set, the plain column is written as an empty string
						// and only the encrypted column holds the value; without one the reverse
						// holds. Exactly one of the pair carries the TIN, which is what the read
						// path relies on to choose between them.
						if(_encrypt != null) {
								// The row indexer throws for a column the DataTable lacks, so
								// whenever the table type declares TRUSTEES_TIN_ it must also
								// declare TRUSTEES_TIN__enc.
								row["TRUSTEES_TIN_"] = string.Empty;
								row["TRUSTEES_TIN__enc"] =
									_encrypt(dataItem.TRUSTEES_TIN_);
							} else {
								row["TRUSTEES_TIN_"] = dataItem.TRUSTEES_TIN_;
								row["TRUSTEES_TIN__enc"] = string.Empty;
							}
					}
				if(dbColumnTable.Contains("PARTICIPANTS_TIN_")) {
						// The participant TIN is sent as it is, whether or not an encryptor is
						// set.
						row["PARTICIPANTS_TIN_"] = dataItem.PARTICIPANTS_TIN_;
					}
				if(dbColumnTable.Contains("PARTICIPANTS_name1_")) {
						row["PARTICIPANTS_name1_"] = dataItem.PARTICIPANTS_name1_;
					}
				if(dbColumnTable.Contains("PARTICIPANTS_name2_")) {
						row["PARTICIPANTS_name2_"] = dataItem.PARTICIPANTS_name2_;
					}
				if(dbColumnTable.Contains("PARTICIPANTS_address1_")) {
						row["PARTICIPANTS_address1_"] =
							dataItem.PARTICIPANTS_address1_;
					}
				if(dbColumnTable.Contains("PARTICIPANTS_address2_")) {
						row["PARTICIPANTS_address2_"] =
							dataItem.PARTICIPANTS_address2_;
					}
				if(dbColumnTable.Contains("PARTICIPANTS_city_")) {
						row["PARTICIPANTS_city_"] = dataItem.PARTICIPANTS_city_;
					}
				if(dbColumnTable.Contains("PARTICIPANTS_state_")) {
						row["PARTICIPANTS_state_"] = dataItem.PARTICIPANTS_state_;
					}
				if(dbColumnTable.Contains("PARTICIPANTS_country_")) {
						row["PARTICIPANTS_country_"] =
							dataItem.PARTICIPANTS_country_;
					}
				if(dbColumnTable.Contains("PARTICIPANTS_ZIP_")) {
						row["PARTICIPANTS_ZIP_"] = dataItem.PARTICIPANTS_ZIP_;
					}
				if(dbColumnTable.Contains("Account_number_")) {
						row["Account_number_"] = dataItem.Account_number_;
					}
				if(dbColumnTable.Contains("TRUSTEES_email_")) {
						row["TRUSTEES_email_"] = dataItem.TRUSTEES_email_;
					}
				if(dbColumnTable.Contains("PARTICIPANTS_email_")) {
						row["PARTICIPANTS_email_"] = dataItem.PARTICIPANTS_email_;
					}
				if(dbColumnTable.Contains("PARTICIPANTS_phone_")) {
						row["PARTICIPANTS_phone_"] = dataItem.PARTICIPANTS_phone_;
					}
				if(dbColumnTable.Contains("TRUSTEES_street_address2_")) {
						row["TRUSTEES_street_address2_"] =
							dataItem.TRUSTEES_street_address2_;
					}
				if(dbColumnTable.Contains("TRUSTEES_street_address1_")) {
						row["TRUSTEES_street_address1_"] =
							dataItem.TRUSTEES_street_address1_;
					}
				if(dbColumnTable.Contains("Type_of_account_Roth_IRA_")) {
						if(dataItem.Type_of_account_Roth_IRA_.HasValue) {
								row["Type_of_account_Roth_IRA_"] =
									dataItem.Type_of_account_Roth_IRA_;
							} else {
								row["Type_of_account_Roth_IRA_"] = DBNull.Value;
							}
					}
				if(dbColumnTable.Contains("Type_of_account_SIMPLE_")) {
						if(dataItem.Type_of_account_SIMPLE_.HasValue) {
								row["Type_of_account_SIMPLE_"] =
									dataItem.Type_of_account_SIMPLE_;
							} else {
								row["Type_of_account_SIMPLE_"] = DBNull.Value;
							}
					}
				if(dbColumnTable.Contains("Type_of_account_SEP_")) {
						if(dataItem.Type_of_account_SEP_.HasValue) {
								row["Type_of_account_SEP_"] = dataItem.Type_of_account_SEP_;
							} else {
								row["Type_of_account_SEP_"] = DBNull.Value;
							}
					}
				if(dbColumnTable.Contains("Type_of_account_IRA_")) {
						if(dataItem.Type_of_account_IRA_.HasValue) {
								row["Type_of_account_IRA_"] = dataItem.Type_of_account_IRA_;
							} else {
								row["Type_of_account_IRA_"] = DBNull.Value;
							}
					}

				// A row joins the table only after every cell is set, so a failure partway through
				// leaves no half-filled row in it.
				dataTable.Rows.Add(row);
			}

			// The returned table has one row per filtered item, in list order. An empty list gives
			// a table with columns and no rows.
			return dataTable;
		}

		// Do not modify - Inserted by TranslateService
		private string GetInsertSql()
		{
			var dbColumns = GetTableParameterColumnNames("Forms2025", "5498_tbl");

			var dbColumnTable = new HashSet<string>();
			foreach(var item in dbColumns) {
				dbColumnTable.Add(item);
			}
			// Builds an INSERT ... SELECT from the @rows parameter. With a type holding only Id,
			// VOID_ and CORRECTED_, the result is "INSERT INTO [Forms2025].[5498] ([Id], [VOID_],
			// [CORRECTED_]) SELECT [Id], [VOID_], [CORRECTED_] FROM @rows".
			var columnList = "INSERT INTO [Forms2025].[5498] (";
			var selectList = ") SELECT ";
			// Id is added outside the column checks, so it appears exactly once even when the
			// type's list also holds it.
			columnList += "[Id], ";
			selectList += "[Id], ";
			// Columns are named here in a fixed order that differs from the type's column_id
			// order. This works because the SELECT reads @rows columns by name; only the DataTable
			// has to follow column_id order.
			if(dbColumnTable.Contains("VOID_")) {
					columnList += "[VOID_], ";
					selectList += "[VOID_], ";
				}
			if(dbColumnTable.Contains("CORRECTED_")) {
					columnList += "[CORRECTED_], ";
					selectList += "[CORRECTED_], ";
				}
			if(dbColumnTable.Contains("RMD_for_2019_")) {
					columnList += "[RMD_for_2019_], ";
					selectList += "[RMD_for_2019_], ";
				}
			if(dbColumnTable.Contains("IRA_contributions_")) {
					columnList += "[IRA_contributions_], ";
					selectList += "[IRA_contributions_], ";
				}
			if(dbColumnTable.Contains("Rollover_contributions_")) {
					columnList += "[Rollover_contributions_], ";
					selectList += "[Rollover_contributions_], ";
				}
			if(dbColumnTable.Contains("FMV_of_account_")) {
					columnList += "[FMV_of_account_], ";
					selectList += "[FMV_of_account_], ";
				}
			if(dbColumnTable.Contains("Life_insurance_cost_")) {
					columnList += "[Life_insurance_cost_], ";
					selectList += "[Life_insurance_cost_], ";
				}
			if(dbColumnTable.Contains("Roth_IRA_conversion_amt_")) {
					columnList += "[Roth_IRA_conversion_amt_], ";
					selectList += "[Roth_IRA_conversion_amt_], ";
				}
			if(dbColumnTable.Contains("Recharacterized_contrib_")) {
					columnList += "[Recharacterized_contrib_], ";
					selectList += "[Recharacterized_contrib_], ";
				}
			if(dbColumnTable.Contains("SEP_contributions_")) {
					columnList += "[SEP_contributions_], ";
					selectList += "[SEP_contributions_], ";
				}
			if(dbColumnTable.Contains("SIMPLE_contributions_")) {
					columnList += "[SIMPLE_contributions_], ";
					selectList += "[SIMPLE_contributions_], ";
				}
			if(dbColumnTable.Contains("RMD_amount_")) {
					columnList += "[RMD_amount_], ";
					selectList += "[RMD_amount_], ";
				}
			if(dbColumnTable.Contains("Roth_IRA_contributions_")) {
					columnList += "[Roth_IRA_contributions_], ";
					selectList += "[Roth_IRA_contributions_], ";
				}
			if(dbColumnTable.Contains("RMD_date_")) {
					columnList += "[RMD_date_], ";
					selectList += "[RMD_date_], ";
				}
			if(dbColumnTable.Contains("Late_contrib_")) {
					columnList += "[Late_contrib_], ";
					selectList += "[Late_contrib_], ";
				}
			if(dbColumnTable.Contains("Repayments_")) {
					columnList += "[Repayments_], ";
					selectList += "[Repayments_], ";
				}
			if(dbColumnTable.Contains("FMV_specified_assets_")) {
					columnList += "[FMV_specified_assets_], ";
					selectList += "[FMV_specified_assets_], ";
				}
			if(dbColumnTable.Contains("Late_Contrib_Year_")) {
					columnList += "[Late_Contrib_Year_], ";
					selectList += "[Late_Contrib_Year_], ";
				}
			if(dbColumnTable.Contains("Late_Contrib_Code_")) {
					columnList += "[Late_Contrib_Code_], ";
					selectList += "[Late_Contrib_Code_], ";
				}
			if(dbColumnTable.Contains("Repayment_Code_")) {
					columnList += "[Repayment_Code_], ";
					selectList += "[Repayment_Code_], ";
				}
			if(dbColumnTable.Contains("specified_asset_codes_")) {
					columnList += "[specified_asset_codes_], ";
					selectList += "[specified_asset_codes_], ";
				}
			if(dbColumnTable.Contains("TRUSTEES_name1_")) {
					columnList += "[TRUSTEES_name1_], ";
					selectList += "[TRUSTEES_name1_], ";
				}
			if(dbColumnTable.Contains("TRUSTEES_city_")) {
					columnList += "[TRUSTEES_city_], ";
					selectList += "[TRUSTEES_city_], ";
				}
			if(dbColumnTable.Contains("TRUSTEES_state_")) {
					columnList += "[TRUSTEES_state_], ";
					selectList += "[TRUSTEES_state_], ";
				}
			if(dbColumnTable.Contains("TRUSTEES_country_")) {
					columnList += "[TRUSTEES_country_], ";
					selectList += "[TRUSTEES_country_], ";
				}
			if(dbColumnTable.Contains("TRUSTEES_postal_code_")) {
					columnList += "[TRUSTEES_postal_code_], ";
					selectList += "[TRUSTEES_postal_code_], ";
				}
			if(dbColumnTable.Contains("TRUSTEES_telephone_number_")) {
					columnList += "[TRUSTEES_telephone_number_], ";
					selectList += "[TRUSTEES_telephone_number_], ";
				}
			// The encrypted column is only listed when the plain TIN column exists in the table
			// type, so both must exist together in the type and in the target table or the
			// statement fails.
			if(dbColumnTable.Contains("TRUSTEES_TIN_")) {
					columnList += "[TRUSTEES_TIN_], ";
					selectList += "[TRUSTEES_TIN_], ";
					columnList += "[TRUSTEES_TIN__enc], ";
					selectList += "[TRUSTEES_TIN__enc], ";
				}
			if(dbColumnTable.Contains("PARTICIPANTS_TIN_")) {
					columnList += "[PARTICIPANTS_TIN_], ";
					selectList += "[PARTICIPANTS_TIN_], ";
				}
			if(dbColumnTable.Contains("PARTICIPANTS_name1_")) {
					columnList += "[PARTICIPANTS_name1_], ";
					selectList += "[PARTICIPANTS_name1_], ";
				}
			if(dbColumnTable.Contains("PARTICIPANTS_name2_")) {
					columnList += "[PARTICIPANTS_name2_], ";
					selectList += "[PARTICIPANTS_name2_], ";
				}
			if(dbColumnTable.Contains("PARTICIPANTS_address1_")) {
					columnList += "[PARTICIPANTS_address1_], ";
					selectList += "[PARTICIPANTS_address1_], ";
				}
			if(dbColumnTable.Contains("PARTICIPANTS_address2_")) {
					columnList += "[PARTICIPANTS_address2_], ";
					selectList += "[PARTICIPANTS_address2_], ";
				}
			if(dbColumnTable.Contains("PARTICIPANTS_city_")) {
					columnList += "[PARTICIPANTS_city_], ";
					selectList += "[PARTICIPANTS_city_], ";
				}
			if(dbColumnTable.Contains("PARTICIPANTS_state_")) {
					columnList += "[PARTICIPANTS_state_], ";
					selectList += "[PARTICIPANTS_state_], ";
				}
			if(dbColumnTable.Contains("PARTICIPANTS_country_")) {
					columnList += "[PARTICIPANTS_country_], ";
					selectList += "[PARTICIPANTS_country_], ";
				}
			if(dbColumnTable.Contains("PARTICIPANTS_ZIP_")) {
					columnList += "[PARTICIPANTS_ZIP_], ";
					selectList += "[PARTICIPANTS_ZIP_], ";
				}
			if(dbColumnTable.Contains("Account_number_")) {
					columnList += "[Account_number_], ";
					selectList += "[Account_number_], ";
				}
			if(dbColumnTable.Contains("TRUSTEES_email_")) {
					columnList += "[TRUSTEES_email_], ";
					selectList += "[TRUSTEES_email_], ";
				}
			if(dbColumnTable.Contains("PARTICIPANTS_email_")) {
					columnList += "[PARTICIPANTS_email_], ";
					selectList += "[PARTICIPANTS_email_], ";
				}
			if(dbColumnTable.Contains("PARTICIPANTS_phone_")) {
					columnList += "[PARTICIPANTS_phone_], ";
					selectList += "[PARTICIPANTS_phone_], ";
				}
			if(dbColumnTable.Contains("TRUSTEES_street_address2_")) {
					columnList += "[TRUSTEES_street_address2_], ";
					selectList += "[TRUSTEES_street_address2_], ";
				}
			if(dbColumnTable.Contains("TRUSTEES_street_address1_")) {
					columnList += "[TRUSTEES_street_address1_], ";
					selectList += "[TRUSTEES_street_address1_], ";
				}
			if(dbColumnTable.Contains("Type_of_account_Roth_IRA_")) {
					columnList += "[Type_of_account_Roth_IRA_], ";
					selectList += "[Type_of_account_Roth_IRA_], ";
				}
			if(dbColumnTable.Contains("Type_of_account_SIMPLE_")) {
					columnList += "[Type_of_account_SIMPLE_], ";
					selectList += "[Type_of_account_SIMPLE_], ";
				}
			if(dbColumnTable.Contains("Type_of_account_SEP_")) {
					columnList += "[Type_of_account_SEP_], ";
					selectList += "[Type_of_account_SEP_], ";
				}
			if(dbColumnTable.Contains("Type_of_account_IRA_")) {
					columnList += "[Type_of_account_IRA_], ";
					selectList += "[Type_of_account_IRA_], ";
				}
			// Every column fragment ends in ", ", so the last two characters are cut off. The Id
			// column is always added first, so the list is never empty here.
			columnList = columnList.Substring(0, columnList.Length - 2);
			selectList = selectList.Substring(0, selectList.Length - 2);
			return columnList + selectList + " FROM @rows";
		}

		// Do not modify - Inserted by TranslateService
		private string GetUpdateSql()
		{
			var dbColumns = GetTableParameterColumnNames("Forms2025", "5498_tbl");

			var dbColumnTable = new HashSet<string>();
			foreach(var item in dbColumns) {
				dbColumnTable.Add(item);
			}
			// An UPDATE with a FROM join uses the alias a as the target and reads the new values
			// from b. With only VOID_ in the type list, the text becomes "UPDATE a SET a.[VOID_] =
			// b.[VOID_] FROM [Forms2025].[5498] a INNER JOIN @rows b ON a.[Id] = b.Id".
			var sql = "UPDATE a SET ";
			var fromJoin = " FROM [Forms2025].[5498] a INNER JOIN @rows b ";
			var onClause = "ON a.[Id] = b.Id";
			// Id is never in the SET list, so the stored Id of a matched row is left unchanged.
			if(dbColumnTable.Contains("VOID_")) {
					sql += "a.[VOID_] = b.[VOID_], ";
				}
			if(dbColumnTable.Contains("CORRECTED_")) {
					sql += "a.[CORRECTED_] = b.[CORRECTED_], ";
				}
			if(dbColumnTable.Contains("RMD_for_2019_")) {
					sql += "a.[RMD_for_2019_] = b.[RMD_for_2019_], ";
				}
			if(dbColumnTable.Contains("IRA_contributions_")) {
					sql += "a.[IRA_contributions_] = b.[IRA_contributions_], ";
				}
			if(dbColumnTable.Contains("Rollover_contributions_")) {
					sql += "a.[Rollover_contributions_] = b.[Rollover_contributions_], ";
				}
			if(dbColumnTable.Contains("FMV_of_account_")) {
					sql += "a.[FMV_of_account_] = b.[FMV_of_account_], ";
				}
			if(dbColumnTable.Contains("Life_insurance_cost_")) {
					sql += "a.[Life_insurance_cost_] = b.[Life_insurance_cost_], ";
				}
			if(dbColumnTable.Contains("Roth_IRA_conversion_amt_")) {
					sql += "a.[Roth_IRA_conversion_amt_] = b.[Roth_IRA_conversion_amt_], ";
				}
			if(dbColumnTable.Contains("Recharacterized_contrib_")) {
					sql += "a.[Recharacterized_contrib_] = b.[Recharacterized_contrib_], ";
				}
			if(dbColumnTable.Contains("SEP_contributions_")) {
					sql += "a.[SEP_contributions_] = b.[SEP_contributions_], ";
				}
			if(dbColumnTable.Contains("SIMPLE_contributions_")) {
					sql += "a.[SIMPLE_contributions_] = b.[SIMPLE_contributions_], ";
				}
			if(dbColumnTable.Contains("RMD_amount_")) {
					sql += "a.[RMD_amount_] = b.[RMD_amount_], ";
				}
			if(dbColumnTable.Contains("Roth_IRA_contributions_")) {
					sql += "a.[Roth_IRA_contributions_] = b.[Roth_IRA_contributions_], ";
				}
			if(dbColumnTable.Contains("RMD_date_")) {
					sql += "a.[RMD_date_] = b.[RMD_date_], ";
				}
			if(dbColumnTable.Contains("Late_contrib_")) {
					sql += "a.[Late_contrib_] = b.[Late_contrib_], ";
				}
			if(dbColumnTable.Contains("Repayments_")) {
					sql += "a.[Repayments_] = b.[Repayments_], ";
				}
			if(dbColumnTable.Contains("FMV_specified_assets_")) {
					sql += "a.[FMV_specified_assets_] = b.[FMV_specified_assets_], ";
				}
			if(dbColumnTable.Contains("Late_Contrib_Year_")) {
					sql += "a.[Late_Contrib_Year_] = b.[Late_Contrib_Year_], ";
				}
			if(dbColumnTable.Contains("Late_Contrib_Code_")) {
					sql += "a.[Late_Contrib_Code_] = b.[Late_Contrib_Code_], ";
				}
			if(dbColumnTable.Contains("Repayment_Code_")) {
					sql += "a.[Repayment_Code_] = b.[Repayment_Code_], ";
				}
			if(dbColumnTable.Contains("specified_asset_codes_")) {
					sql += "a.[specified_asset_codes_] = b.[specified_asset_codes_], ";
				}
			if(dbColumnTable.Contains("TRUSTEES_name1_")) {
					sql += "a.[TRUSTEES_name1_] = b.[TRUSTEES_name1_], ";
				}
			if(dbColumnTable.Contains("TRUSTEES_city_")) {
					sql += "a.[TRUSTEES_city_] = b.[TRUSTEES_city_], ";
				}
			if(dbColumnTable.Contains("TRUSTEES_state_")) {
					sql += "a.[TRUSTEES_state_] = b.[TRUSTEES_state_], ";
				}
			if(dbColumnTable.Contains("TRUSTEES_country_")) {
					sql += "a.[TRUSTEES_country_] = b.[TRUSTEES_country_], ";
				}
			if(dbColumnTable.Contains("TRUSTEES_postal_code_")) {
					sql += "a.[TRUSTEES_postal_code_] = b.[TRUSTEES_postal_code_], ";
				}
			if(dbColumnTable.Contains("TRUSTEES_telephone_number_")) {
					sql += "a.[TRUSTEES_telephone_number_] = b.[TRUSTEES_telephone_number_], ";
				}
			// Both TIN columns are assigned together, so each update rewrites both halves of the
			// pair in the form the current encryptor setting produced.
			if(dbColumnTable.Contains("TRUSTEES_TIN_")) {
					sql += "a.[TRUSTEES_TIN_] = b.[TRUSTEES_TIN_], ";
					sql += "a.[TRUSTEES_TIN__enc] = b.[TRUSTEES_TIN__enc], ";
				}
			if(dbColumnTable.Contains("PARTICIPANTS_TIN_")) {
					sql += "a.[PARTICIPANTS_TIN_] = b.[PARTICIPANTS_TIN_], ";
				}
			if(dbColumnTable.Contains("PARTICIPANTS_name1_")) {
					sql += "a.[PARTICIPANTS_name1_] = b.[PARTICIPANTS_name1_], ";
				}
			if(dbColumnTable.Contains("PARTICIPANTS_name2_")) {
					sql += "a.[PARTICIPANTS_name2_] = b.[PARTICIPANTS_name2_], ";
				}
			if(dbColumnTable.Contains("PARTICIPANTS_address1_")) {
					sql += "a.[PARTICIPANTS_address1_] = b.[PARTICIPANTS_address1_], ";
				}
			if(dbColumnTable.Contains("PARTICIPANTS_address2_")) {
					sql += "a.[PARTICIPANTS_address2_] = b.[PARTICIPANTS_address2_], ";
				}
			if(dbColumnTable.Contains("PARTICIPANTS_city_")) {
					sql += "a.[PARTICIPANTS_city_] = b.[PARTICIPANTS_city_], ";
				}
			if(dbColumnTable.Contains("PARTICIPANTS_state_")) {
					sql += "a.[PARTICIPANTS_state_] = b.[PARTICIPANTS_state_], ";
				}
			if(dbColumnTable.Contains("PARTICIPANTS_country_")) {
					sql += "a.[PARTICIPANTS_country_] = b.[PARTICIPANTS_country_], ";
				}
			if(dbColumnTable.Contains("PARTICIPANTS_ZIP_")) {
					sql += "a.[PARTICIPANTS_ZIP_] = b.[PARTICIPANTS_ZIP_], ";
				}
			if(dbColumnTable.Contains("Account_number_")) {
					sql += "a.[Account_number_] = b.[Account_number_], ";
				}
			if(dbColumnTable.Contains("TRUSTEES_email_")) {
					sql += "a.[TRUSTEES_email_] = b.[TRUSTEES_email_], ";
				}
			if(dbColumnTable.Contains("PARTICIPANTS_email_")) {
					sql += "a.[PARTICIPANTS_email_] = b.[PARTICIPANTS_email_], ";
				}
			if(dbColumnTable.Contains("PARTICIPANTS_phone_")) {
					sql += "a.[PARTICIPANTS_phone_] = b.[PARTICIPANTS_phone_], ";
				}
			if(dbColumnTable.Contains("TRUSTEES_street_address2_")) {
					sql += "a.[TRUSTEES_street_address2_] = b.[TRUSTEES_street_address2_], ";
				}
			if(dbColumnTable.Contains("TRUSTEES_street_address1_")) {
					sql += "a.[TRUSTEES_street_address1_] = b.[TRUSTEES_street_address1_], ";
				}
			if(dbColumnTable.Contains("Type_of_account_Roth_IRA_")) {
					sql += "a.[Type_of_account_Roth_IRA_] = b.[Type_of_account_Roth_IRA_], ";
				}
			if(dbColumnTable.Contains("Type_of_account_SIMPLE_")) {
					sql += "a.[Type_of_account_SIMPLE_] = b.[Type_of_account_SIMPLE_], ";
				}
			if(dbColumnTable.Contains("Type_of_account_SEP_")) {
					sql += "a.[Type_of_account_SEP_] = b.[Type_of_account_SEP_], ";
				}
			if(dbColumnTable.Contains("Type_of_account_IRA_")) {
					sql += "a.[Type_of_account_IRA_] = b.[Type_of_account_IRA_], ";
				}
			// Unlike insert, Id is not part of the SET list, so if the table type held only Id the
			// SET list would be empty and this cut would damage the statement text.
			sql = sql.Substring(0, sql.Length - 2);
			return sql + fromJoin + onClause;
		}

		// Do not modify - Inserted by TranslateService
		private string GetSelectSql()
		{
			var dbColumns = GetTableParameterColumnNames("Forms2025", "5498_tbl");

			var dbColumnTable = new HashSet<string>();
			foreach(var item in dbColumns) {
				dbColumnTable.Add(item);
			}
			// Id is always selected first so each returned row can be matched back to its object
			// before the other fields are filled.
			var sql = "SELECT a.[Id], ";
			// The inner join limits results to stored rows whose Id was sent. No ORDER BY is
			// given, because rows are matched by Id afterwards.
			var fromJoin = " FROM [Forms2025].[5498] a INNER JOIN @rows b ";
			var onClause = "ON a.[Id] = b.Id";
			if(dbColumnTable.Contains("VOID_")) {
					sql += "a.[VOID_], ";
				}
			if(dbColumnTable.Contains("CORRECTED_")) {
					sql += "a.[CORRECTED_], ";
				}
			if(dbColumnTable.Contains("RMD_for_2019_")) {
					sql += "a.[RMD_for_2019_], ";
				}
			if(dbColumnTable.Contains("IRA_contributions_")) {
					sql += "a.[IRA_contributions_], ";
				}
			if(dbColumnTable.Contains("Rollover_contributions_")) {
					sql += "a.[Rollover_contributions_], ";
				}
			if(dbColumnTable.Contains("FMV_of_account_")) {
					sql += "a.[FMV_of_account_], ";
				}
			if(dbColumnTable.Contains("Life_insurance_cost_")) {
					sql += "a.[Life_insurance_cost_], ";
				}
			if(dbColumnTable.Contains("Roth_IRA_conversion_amt_")) {
					sql += "a.[Roth_IRA_conversion_amt_], ";
				}
			if(dbColumnTable.Contains("Recharacterized_contrib_")) {
					sql += "a.[Recharacterized_contrib_], ";
				}
			if(dbColumnTable.Contains("SEP_contributions_")) {
					sql += "a.[SEP_contributions_], ";
				}
			if(dbColumnTable.Contains("SIMPLE_contributions_")) {
					sql += "a.[SIMPLE_contributions_], ";
				}
			if(dbColumnTable.Contains("RMD_amount_")) {
					sql += "a.[RMD_amount_], ";
				}
			if(dbColumnTable.Contains("Roth_IRA_contributions_")) {
					sql += "a.[Roth_IRA_contributions_], ";
				}
			if(dbColumnTable.Contains("RMD_date_")) {
					sql += "a.[RMD_date_], ";
				}
			if(dbColumnTable.Contains("Late_contrib_")) {
					sql += "a.[Late_contrib_], ";
				}
			if(dbColumnTable.Contains("Repayments_")) {
					sql += "a.[Repayments_], ";
				}
			if(dbColumnTable.Contains("FMV_specified_assets_")) {
					sql += "a.[FMV_specified_assets_], ";
				}
			if(dbColumnTable.Contains("Late_Contrib_Year_")) {
					sql += "a.[Late_Contrib_Year_], ";
				}
			if(dbColumnTable.Contains("Late_Contrib_Code_")) {
					sql += "a.[Late_Contrib_Code_], ";
				}
			if(dbColumnTable.Contains("Repayment_Code_")) {
					sql += "a.[Repayment_Code_], ";
				}
			if(dbColumnTable.Contains("specified_asset_codes_")) {
					sql += "a.[specified_asset_codes_], ";
				}
			if(dbColumnTable.Contains("TRUSTEES_name1_")) {
					sql += "a.[TRUSTEES_name1_], ";
				}
			if(dbColumnTable.Contains("TRUSTEES_city_")) {
					sql += "a.[TRUSTEES_city_], ";
				}
			if(dbColumnTable.Contains("TRUSTEES_state_")) {
					sql += "a.[TRUSTEES_state_], ";
				}
			if(dbColumnTable.Contains("TRUSTEES_country_")) {
					sql += "a.[TRUSTEES_country_], ";
				}
			if(dbColumnTable.Contains("TRUSTEES_postal_code_")) {
					sql += "a.[TRUSTEES_postal_code_], ";
				}
			if(dbColumnTable.Contains("TRUSTEES_telephone_number_")) {
					sql += "a.[TRUSTEES_telephone_number_], ";
				}
			if(dbColumnTable.Contains("TRUSTEES_TIN_")) {
					// The encrypted TIN column is selected along with the plain one so the read
					// path can choose between them.
					sql += "a.[TRUSTEES_TIN_], ";
					sql += "a.[TRUSTEES_TIN__enc], ";
				}
			if(dbColumnTable.Contains("PARTICIPANTS_TIN_")) {
					sql += "a.[PARTICIPANTS_TIN_], ";
				}
			if(dbColumnTable.Contains("PARTICIPANTS_name1_")) {
					sql += "a.[PARTICIPANTS_name1_], ";
				}
			if(dbColumnTable.Contains("PARTICIPANTS_name2_")) {
					sql += "a.[PARTICIPANTS_name2_], ";
				}
			if(dbColumnTable.Contains("PARTICIPANTS_address1_")) {
					sql += "a.[PARTICIPANTS_address1_], ";
				}
			if(dbColumnTable.Contains("PARTICIPANTS_address2_")) {
					sql += "a.[PARTICIPANTS_address2_], ";
				}
			if(dbColumnTable.Contains("PARTICIPANTS_city_")) {
					sql += "a.[PARTICIPANTS_city_], ";
				}
			if(dbColumnTable.Contains("PARTICIPANTS_state_")) {
					sql += "a.[PARTICIPANTS_state_], ";
				}
			if(dbColumnTable.Contains("PARTICIPANTS_country_")) {
					sql += "a.[PARTICIPANTS_country_], ";
				}
			if(dbColumnTable.Contains("PARTICIPANTS_ZIP_")) {
					sql += "a.[PARTICIPANTS_ZIP_], ";
				}
			if(dbColumnTable.Contains("Account_number_")) {
					sql += "a.[Account_number_], ";
				}
			if(dbColumnTable.Contains("TRUSTEES_email_")) {
					sql += "a.[TRUSTEES_email_], ";
				}
			if(dbColumnTable.Contains("PARTICIPANTS_email_")) {
					sql += "a.[PARTICIPANTS_email_], ";
				}
			if(dbColumnTable.Contains("PARTICIPANTS_phone_")) {
					sql += "a.[PARTICIPANTS_phone_], ";
				}
			if(dbColumnTable.Contains("TRUSTEES_street_address2_")) {
					sql += "a.[TRUSTEES_street_address2_], ";
				}
			if(dbColumnTable.Contains("TRUSTEES_street_address1_")) {
					sql += "a.[TRUSTEES_street_address1_], ";
				}
			if(dbColumnTable.Contains("Type_of_account_Roth_IRA_")) {
					sql += "a.[Type_of_account_Roth_IRA_], ";
				}
			if(dbColumnTable.Contains("Type_of_account_SIMPLE_")) {
					sql += "a.[Type_of_account_SIMPLE_], ";
				}
			if(dbColumnTable.Contains("Type_of_account_SEP_")) {
					sql += "a.[Type_of_account_SEP_], ";
				}
			if(dbColumnTable.Contains("Type_of_account_IRA_")) {
					sql += "a.[Type_of_account_IRA_], ";
				}
			// The trailing ", " is cut off; Id is always in the list, so it is never empty. With
			// only VOID_ in the type list, the text is "SELECT a.[Id], a.[VOID_] FROM
			// [Forms2025].[5498] a INNER JOIN @rows b ON a.[Id] = b.Id".
			sql = sql.Substring(0, sql.Length - 2);
			return sql + fromJoin + onClause;
		}

		// Do not modify - Inserted by TranslateService
		private string GetDeleteSql()
		{
			// Deletes by Id alone, so only the Id column of each sent row matters; the other
			// columns are still filled and sent.
			var sql = "DELETE a ";
			// The DELETE text ends in a space, so this join text needs no leading one, and the
			// full statement is "DELETE a FROM [Forms2025].[5498] a INNER JOIN @rows b ON a.[Id] =
			// b.Id". This method reads no column list, but ExecuteSql still does when it builds
			// the rows.
			var fromJoin = "FROM [Forms2025].[5498] a INNER JOIN @rows b ";
			var onClause = "ON a.[Id] = b.Id";

			return sql + fromJoin + onClause;
		}

		// Do not modify - Inserted by TranslateService
		private delegate void SetSqlParameters(SqlParameterCollection parameters,
			IForm data);
		// Do not modify - Inserted by TranslateService
		public List<string> GetTableParameterColumnNames(string schemaName, string tableTypeName)
		{
			// The column list is cached in a static field after the first successful query and
			// never refreshed, so every instance in the process shares it and the schema and type
			// name passed on later calls are ignored. A change to the table type's columns is only
			// picked up after a restart.
			if(_tableColumnNames.Count != 0) {
					return _tableColumnNames;
				}

			// This public method does not call CheckConnection, so SetConnection must come first.
			// A closed connection is opened here and left open.
			if(_connection.State == ConnectionState.Closed) {
					_connection.Open();
				}

			var items = new List<string>();
			// The catalog views hold user-defined table types, and joining columns through
			// type_table_object_id lists that type's columns. Ordering by column_id gives the
			// declared order, which the DataTable and the positional table-valued parameter rely
			// on.
			var query = @"SELECT c.name AS ColumnName
                FROM sys.table_types tt
                	INNER JOIN sys.columns c ON c.object_id = tt.type_table_object_id
                	INNER JOIN sys.schemas s ON tt.schema_id=s.schema_id
                WHERE tt.name=@tableTypeName
                	AND s.name=@schemaName
                	ORDER BY tt.name, c.column_id";

			using(var cmd = new SqlCommand()) {
					if(_transaction != null) {
							cmd.Transaction = _transaction;
						}

					cmd.Connection = _connection;
					cmd.CommandType = CommandType.Text;
					cmd.CommandText = query;
					// The parameter names are given without the "@" prefix; SqlClient adds it when
					// matching them to the query.
					cmd.Parameters.AddWithValue("tableTypeName", tableTypeName);
					cmd.Parameters.AddWithValue("schemaName", schemaName);
					using(var dataAdapter = new SqlDataAdapter(cmd)) {
							var ds = new DataSet();
							dataAdapter.Fill(ds);
							var returnTable = ds.Tables[0];

							foreach(DataRow row in returnTable.Rows) {
									// Names are taken as text in catalog order; because the query
									// filters on both schema and type name, each column name
									// appears once.
									items.Add(row["ColumnName"].ToString());
								}
						}
				}
			// An empty result is cached too, but the check above treats a count of zero as not
			// cached, so a missing type is queried again on every call.
			_tableColumnNames = items;
			return items;
		}
	}
}
