/*
 * Saves, loads, updates and deletes 5498 form objects in the [Forms2026].[5498] table by sending
 * them as one table-valued parameter, @rows, of the server type Forms2026.5498_tbl. SetConnection
 * must be called before any operation. Each operation builds its SQL from the table type's column
 * names, which are read once from the system catalog and cached in a static list. It then copies
 * the items into a DataTable with those same columns and runs the command on the shared
 * connection, inside the shared transaction when there is one. Select also reads the returned rows
 * and writes them back onto the caller's objects, which it finds by Id in a dictionary filled just
 * before the query. When encryption functions are set, TRUSTEES_TIN_ is stored in and read from a
 * companion encrypted column.
 */
using FireFormInterfaces;
using FireFormInterfaces.Forms2026;
using System;
using System.Collections.Concurrent;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;
using System.Linq;

namespace RalriTo.Forms2026
{
	/// <summary>
	/// Database operations class for 5498 form.
	/// </summary>
	[FormType("5498")]
	[FormYear(2026)]
	[DataOperations]
	public class _5498_DatabaseOperations : IDatabaseOperations
	{
		/// <summary>
		/// Creates instance of _5498_DatabaseOperations.
		/// </summary>
		public _5498_DatabaseOperations()
		{
		}

		#region Data

		/// <summary>
		/// Maps each Id to the caller's object so that Select can find which object a returned row
		/// belongs to. FillDictionary replaces it on every Select, Update and Delete, so it only
		/// ever holds the current call's items.
		/// </summary>
		private Dictionary<long, IForm5498> _IdDataObjectDict = new Dictionary<long, IForm5498>();

		Dictionary<Guid, IForm5498> _ObjectIdDataObjectDict = new Dictionary<Guid, IForm5498>();

		/// <summary>
		/// Column names of the table type, in column order. The list is static, so every instance
		/// in the process shares it. Once it is filled, GetTableParameterColumnNames returns it
		/// without querying again, whatever schema or type name is passed.
		/// </summary>
		private static List<string> _tableColumnNames = new List<string>();

		delegate void SetSqlParameters(SqlParameterCollection parameters, IForm5498 data);

		/// <summary>
		/// Shared by every command this class runs. The class opens it when it finds it Closed and
		/// never closes or disposes it.
		/// </summary>
		private SqlConnection _connection;

		/// <summary>
		/// May be null. When it is set, every command, including the column-name query, is enlisted
		/// in it.
		/// </summary>
		private SqlTransaction _transaction;

		/// <summary>
		/// When set, GetDataIntoTableValue writes TRUSTEES_TIN_ through this function into the
		/// TRUSTEES_TIN__enc column and writes an empty string into the plain column.
		/// </summary>
		private Func<string, string> _encrypt;
		/// <summary>
		/// When set, FillObjectFromDataRow uses it to restore TRUSTEES_TIN_ from TRUSTEES_TIN__enc,
		/// but only when the plain column is null or whitespace.
		/// </summary>
		private Func<string, string> _decrypt;

		#endregion Data

		#region Interface implementations

		/// <summary>
		/// Sets encryption methods for protecting sensitive data.
		/// </summary>
		/// <param name="encrypt">Encryption function.</param>
		/// <param name="decrypt">Decryption function.</param>
		public void SetEncryptionMethods(Func<string, string> encrypt, Func<string, string> decrypt)
		{
			// Either function may be null, and each one independently turns its path on or off.
			// For example, with encrypt set and decrypt null, a saved TIN goes into the encrypted
			// column, and a later Select hands back the empty plain column as the TIN.
			_encrypt = encrypt;
			_decrypt = decrypt;
		}

		/// <summary>
		/// Sets connection and transaction.
		/// </summary>
		/// <param name="connection">The connection</param>
		public void SetConnection(IDatabaseConnection connection)
		{
			// Only the two references are copied. The same connection and transaction serve every
			// later call until SetConnection is called again. A null argument throws
			// NullReferenceException here.
			_connection = connection.Connection; 
			_transaction = connection.Transaction;
		}

		/// <summary>
		/// Refreshes the passed objects in place from the database; the result reports only success
		/// or failure. Items that do not implement IForm5498 are dropped. Objects whose Id has no
		/// row in the table get no row back and keep their current values.
		/// </summary>
		public DatabaseOperationResult Select(List<object> dataItems)
		{
			CheckConnection();

			// Building the SQL may run the column-name query first, which also opens the
			// connection if it is closed.
			string sql = GetSelectSql();

			// The dictionary must hold the current items before ExecuteData runs, because every
			// returned row is mapped back through it. Both ChangeListType calls yield the same
			// object references, so values written through the dictionary land on the caller's
			// objects. Duplicate Ids make ToDictionary throw ArgumentException here, before any
			// SQL runs.
			FillDictionary(ChangeListType(dataItems));

			return ExecuteData(ChangeListType(dataItems), sql);
		}

		/// <summary>
		/// Inserts every IForm5498 item as a new row, with Id taken from the object.
		/// </summary>
		public DatabaseOperationResult Insert(List<object> dataItems)
		{
			CheckConnection();

			string sql = GetInsertSql();

			// The count includes items that ChangeListType will later drop. With 999 items or
			// fewer, everything goes in one command; with 1000 or more, the list is split.
			if (dataItems.Count<1000)
			{
				return ExecuteSql(ChangeListType(dataItems), sql, _connection, _transaction);
			}

			else
			{
				// Larger item counts are sent in chunks of 500 items.
				string connectionString = _connection.ConnectionString;

				// Collects one result per chunk so the outcome can be decided after all chunks
				// have run.
				ConcurrentBag<DatabaseOperationResult> results = new ConcurrentBag<DatabaseOperationResult>();

				// Chunking is done on the unfiltered list, with 500 as the size argument, and each
				// chunk is filtered by ChangeListType afterwards. If ChunkBy returns consecutive
				// groups, 1200 items become commands of 500, 500 and 200.
				IEnumerable<List<object>> dataItemLists = SplitItemsByFormtype.ChunkBy(dataItems, 500);

				foreach (var itemsToProcess in dataItemLists)
				{
					// The chunks run one after another on the same connection and transaction. A
					// failed chunk does not stop the ones that follow. Without a transaction, each
					// chunk's insert commits on its own, so rows from the successful chunks stay
					// in the table.
					DatabaseOperationResult result = ExecuteSql(
						ChangeListType(itemsToProcess), 
						sql, _connection, 
						_transaction);

					results.Add(result);
				}

				// Check if there are error results.
				// If there are errors grab one an end.

				foreach (DatabaseOperationResult result in results)
				{
					// Returns the first failure the bag yields. ConcurrentBag does not guarantee
					// an order, so when several chunks fail, which failure is reported is not
					// defined.
					if (!result.Success)
					{
						return result;
					}
				}

				//At this point return one of the results.
				results.TryTake(out var returnResult);
				// Every chunk succeeded here, so any one of the successful results stands for the
				// whole call.
				return returnResult;
			}
		}

		/// <summary>
		/// Overwrites every table-type column except Id for each row whose Id matches an item.
		/// Items with no matching row change nothing and still count as a success.
		/// </summary>
		public DatabaseOperationResult Update(List<object> dataItems)
		{
			CheckConnection();

			string sql = GetUpdateSql();

			// ExecuteSql does not read the dictionary. Filling it still throws ArgumentException
			// for duplicate Ids before anything is sent.
			FillDictionary(ChangeListType(dataItems));

			return ExecuteSql(ChangeListType(dataItems), sql, _connection, _transaction);
		}

		/// <summary>
		/// Removes each table row whose Id matches an item. Only the Id values matter, but the full
		/// table-valued parameter is still built and sent.
		/// </summary>
		public DatabaseOperationResult Delete(List<object> dataItems)
		{
			CheckConnection();

			string sql = GetDeleteSql();

			// As with Update, filling the dictionary makes duplicate Ids throw before the delete
			// is sent.
			FillDictionary(ChangeListType(dataItems));

			return ExecuteSql(ChangeListType(dataItems), sql, _connection, _transaction);
		}

		#endregion Interface implementations

		#region Helpers

		/// <summary>
		/// Converts a List of object to a List of IForm5498 type.
		/// </summary>
		/// <param name="objects">List to convert</param>
		/// <returns>List of IForm5498 objects</returns>
		
		private List<IForm5498> ChangeListType(List<object> objects)
		{
			// The filter uses the runtime type, so any class or struct that implements IForm5498
			// passes. A null element throws NullReferenceException at GetType. Order is kept, and
			// empty input gives an empty list.
			Type myType = typeof(IForm5498);

			return objects.Where(q => myType.IsAssignableFrom(q.GetType())).Select(q => (IForm5498)q).ToList();
		}

		/// <summary>
		/// Extracts operable items assignable to IForm5498 type from mixed list.
		/// </summary>
		/// <param name="objects">List of objects</param>
		/// <returns>Filtered list of objects</returns>
		
		public List<object> ExtractOperableItems(List<object> objects)
		{
			// Same filter as ChangeListType, but it keeps the elements as object so that callers
			// can split a mixed list before handing part of it to this class.
			Type myType = typeof(IForm5498);

			return objects.Where(q => myType.IsAssignableFrom(q.GetType())).ToList();
		}

		/// <summary>
		/// Checks to see that the connection is not null.
		/// </summary>
		/// <exception cref="Exception">Thrown when connection is null</exception>
		private void CheckConnection()
		{
			// Only checks that SetConnection stored a reference. A closed connection passes here
			// and is opened later by the method that needs it.
			if(_connection == null)
			{
				throw new Exception("SetConnection must be called before other methods");
			}
		}

		private void ClearDictionaries()
		{
			// Empties the current dictionary instance before FillDictionary swaps in a new one.
			_IdDataObjectDict.Clear();
		}

		private void FillDictionary(List<IForm5498> dataItems)
		{
			ClearDictionaries();

			// A new dictionary replaces the old one on each call, so Select can only match objects
			// from its own call. Equal Ids throw ArgumentException.
			_IdDataObjectDict = dataItems.ToDictionary(x => x.Id, x => x);
		}

		private DatabaseOperationResult ExecuteData(List<IForm5498> dataItems, string sql)
		{
			// Only the Closed state triggers Open; a connection in any other state is used as it
			// is.
			if (_connection.State == System.Data.ConnectionState.Closed)
			{
				_connection.Open();
			}

			DatabaseOperationResult result;

			using (SqlCommand command = new SqlCommand())
			{
				// ADO.NET requires a command on a connection with a pending local transaction to
				// carry that transaction, so the transaction is attached whenever one is set.
				if (_transaction != null)
				{
					command.Transaction = _transaction;
				}

				command.Connection = _connection;
				command.CommandType = CommandType.Text;
				command.CommandText = sql;

				// The table is built outside the try block. Errors here, such as a missing column,
				// propagate to the caller instead of becoming a failed result.
				DataTable dataIntoTable = GetDataIntoTableValue(dataItems);

				// The name @rows must match the name used in the generated SQL. TypeName must be
				// the same server table type whose column names were used to build both the
				// DataTable and the SQL.
				SqlParameter parameter = new SqlParameter("@rows", SqlDbType.Structured)
				{
					Value = dataIntoTable,
					TypeName = "Forms2026.5498_tbl"
				};

				command.Parameters.Add(parameter);

				try
				{
					using (SqlDataAdapter adapter = new SqlDataAdapter(command))
					{
						DataSet rowsDataSet = new DataSet();

						// The adapter opens nothing here because the connection is already open.
						// It fills a new DataSet with the query's single result set.
						adapter.Fill(rowsDataSet);

						// The select statement returns exactly one result set, so the first table
						// holds all the matched rows.
						DataTable rowsDataTable = rowsDataSet.Tables[0];

						foreach (DataRow row in rowsDataTable.Rows)
						{
							// Returns null when the row's Id is not among the current items.
							IForm5498 dataObject = FindDataObjectUsingDataRow(row);

							// If not found that's a big issue.
							if (dataObject == null)
							{
								// This throw sits inside the try block, so it ends as a failed
								// result. Objects already filled from earlier rows keep their new
								// values.
								throw new Exception("Value not found when mapping results");
							}

							// A matched row overwrites each property whose column is in the table
							// type, including null values from the database.
							FillObjectFromDataRow(row, dataObject);
						}
					}

					// A success carries no exception and an empty SQL string; only failures carry
					// the SQL text.
					result = new DatabaseOperationResult(true, null, String.Empty);
				}
				catch (Exception ex)
				{
					// Catches errors from the query, from the Id lookup, from casting column
					// values and from the decrypt function.
					result = new DatabaseOperationResult(false, ex, sql);
				}
			}

			return result;
		}

		/// <summary>
		/// Looks up the in-memory object for a result row by its Id.
		/// </summary>
		private IForm5498 FindDataObjectUsingDataRow(DataRow row)
		{
			IForm5498 returnValue;

			// The unboxing cast needs the column to arrive as a 64-bit integer. A DBNull or an int
			// column throws InvalidCastException.
			long Id = (long)row["Id"];
			
			if (_IdDataObjectDict.ContainsKey(Id))
			{
				returnValue = _IdDataObjectDict[Id];
			}

			else
			{
				returnValue = null;
			}

			return returnValue;
		}

		/// <summary>
		/// Copies each column that exists in the table type from the row onto the object.
		/// Properties whose column is absent from the type are left untouched.
		/// </summary>
		private void FillObjectFromDataRow(DataRow row, IForm5498 dataObject)
		{
			// The list comes from the static cache after the first call, but the HashSet is
			// rebuilt for every row.
			List<string> columnNames = GetTableParameterColumnNames("Forms2026", "5498_tbl");

			HashSet<string> columnHash = new HashSet<string>();

			foreach (string columnName in columnNames)
			{
				columnHash.Add(columnName);
			}

			// Id is written back even though the row was found by it, so the object ends up
			// holding the database value.
			dataObject.Id = (long)row["Id"];

			// Resolves the TIN from two columns. A plain value that is not blank wins. Otherwise
			// the encrypted column is decrypted; for example, a plain "" with an encrypted "X"
			// gives _decrypt("X"). When both columns are null, _decrypt receives null.
			if (columnHash.Contains("TRUSTEES_TIN_"))
			{
				if (_decrypt != null)
				{
					// An unencrypted value is used when present, otherwise the encrypted column is decrypted.
					if (!string.IsNullOrWhiteSpace(row.Field<string>("TRUSTEES_TIN_")))
					{
						dataObject.TRUSTEES_TIN_ = row.Field<string>("TRUSTEES_TIN_");
					}

					else
					{
						dataObject.TRUSTEES_TIN_ = _decrypt(row.Field<string>("TRUSTEES_TIN__enc"));
					}
				}

				else
				{
					// Without a decrypt function, the plain column is used as it is, which is the
					// empty string when the row was saved with encryption.
					dataObject.TRUSTEES_TIN_ = row.Field<string>("TRUSTEES_TIN_");
				}
			}

			// Field<string> turns DBNull into null, so an empty database value clears the
			// property.
			if (columnHash.Contains("TRUSTEES_firstname_"))
			{
				dataObject.TRUSTEES_firstname_ = row.Field<string>("TRUSTEES_firstname_");
			}

			if (columnHash.Contains("TRUSTEES_lastname_"))
			{
				dataObject.TRUSTEES_lastname_ = row.Field<string>("TRUSTEES_lastname_");
			}

			if (columnHash.Contains("TRUSTEES_name1_"))
			{
				dataObject.TRUSTEES_name1_ = row.Field<string>("TRUSTEES_name1_");
			}

			if (columnHash.Contains("TRUSTEES_street_address1_"))
			{
				dataObject.TRUSTEES_street_address1_ = row.Field<string>("TRUSTEES_street_address1_");
			}

			if (columnHash.Contains("TRUSTEES_street_address2_"))
			{
				dataObject.TRUSTEES_street_address2_ = row.Field<string>("TRUSTEES_street_address2_");
			}

			if (columnHash.Contains("TRUSTEES_city_"))
			{
				dataObject.TRUSTEES_city_ = row.Field<string>("TRUSTEES_city_");
			}

			if (columnHash.Contains("TRUSTEES_state_"))
			{
				dataObject.TRUSTEES_state_ = row.Field<string>("TRUSTEES_state_");
			}

			if (columnHash.Contains("TRUSTEES_postal_code_"))
			{
				dataObject.TRUSTEES_postal_code_ = row.Field<string>("TRUSTEES_postal_code_");
			}

			if (columnHash.Contains("TRUSTEES_country_"))
			{
				dataObject.TRUSTEES_country_ = row.Field<string>("TRUSTEES_country_");
			}

			if (columnHash.Contains("TRUSTEES_telephone_number_"))
			{
				dataObject.TRUSTEES_telephone_number_ = row.Field<string>("TRUSTEES_telephone_number_");
			}

			if (columnHash.Contains("TRUSTEES_email_"))
			{
				dataObject.TRUSTEES_email_ = row.Field<string>("TRUSTEES_email_");
			}

			if (columnHash.Contains("TRUSTEES_contact_name_"))
			{
				dataObject.TRUSTEES_contact_name_ = row.Field<string>("TRUSTEES_contact_name_");
			}

			if (columnHash.Contains("PARTICIPANTS_TIN_"))
			{
				// PARTICIPANTS_TIN_ is read as plain text only; it has no encrypted counterpart.
				dataObject.PARTICIPANTS_TIN_ = row.Field<string>("PARTICIPANTS_TIN_");
			}

			if (columnHash.Contains("PARTICIPANTS_name1_"))
			{
				dataObject.PARTICIPANTS_name1_ = row.Field<string>("PARTICIPANTS_name1_");
			}

			if (columnHash.Contains("PARTICIPANTS_middle_"))
			{
				dataObject.PARTICIPANTS_middle_ = row.Field<string>("PARTICIPANTS_middle_");
			}

			if (columnHash.Contains("PARTICIPANTS_name2_"))
			{
				dataObject.PARTICIPANTS_name2_ = row.Field<string>("PARTICIPANTS_name2_");
			}

			if (columnHash.Contains("PARTICIPANTS_suffix_"))
			{
				dataObject.PARTICIPANTS_suffix_ = row.Field<string>("PARTICIPANTS_suffix_");
			}

			if (columnHash.Contains("PARTICIPANTS_businessname_"))
			{
				dataObject.PARTICIPANTS_businessname_ = row.Field<string>("PARTICIPANTS_businessname_");
			}

			if (columnHash.Contains("PARTICIPANTS_address1_"))
			{
				dataObject.PARTICIPANTS_address1_ = row.Field<string>("PARTICIPANTS_address1_");
			}

			if (columnHash.Contains("PARTICIPANTS_address2_"))
			{
				dataObject.PARTICIPANTS_address2_ = row.Field<string>("PARTICIPANTS_address2_");
			}

			if (columnHash.Contains("PARTICIPANTS_city_"))
			{
				dataObject.PARTICIPANTS_city_ = row.Field<string>("PARTICIPANTS_city_");
			}

			if (columnHash.Contains("PARTICIPANTS_state_"))
			{
				dataObject.PARTICIPANTS_state_ = row.Field<string>("PARTICIPANTS_state_");
			}

			if (columnHash.Contains("PARTICIPANTS_country_"))
			{
				dataObject.PARTICIPANTS_country_ = row.Field<string>("PARTICIPANTS_country_");
			}

			if (columnHash.Contains("PARTICIPANTS_ZIP_"))
			{
				dataObject.PARTICIPANTS_ZIP_ = row.Field<string>("PARTICIPANTS_ZIP_");
			}

			if (columnHash.Contains("PARTICIPANTS_phone_"))
			{
				dataObject.PARTICIPANTS_phone_ = row.Field<string>("PARTICIPANTS_phone_");
			}

			if (columnHash.Contains("PARTICIPANTS_email_"))
			{
				dataObject.PARTICIPANTS_email_ = row.Field<string>("PARTICIPANTS_email_");
			}

			// Field<decimal?> gives null for DBNull. It unboxes directly, so the SQL column must
			// come back as decimal or money, or the cast throws.
			if (columnHash.Contains("IRA_contributions_"))
			{
				dataObject.IRA_contributions_ = row.Field<decimal?>("IRA_contributions_");
			}

			if (columnHash.Contains("Rollover_contributions_"))
			{
				dataObject.Rollover_contributions_ = row.Field<decimal?>("Rollover_contributions_");
			}

			if (columnHash.Contains("Roth_IRA_conversion_amt_"))
			{
				dataObject.Roth_IRA_conversion_amt_ = row.Field<decimal?>("Roth_IRA_conversion_amt_");
			}

			if (columnHash.Contains("Recharacterized_contrib_"))
			{
				dataObject.Recharacterized_contrib_ = row.Field<decimal?>("Recharacterized_contrib_");
			}

			if (columnHash.Contains("FMV_of_account_"))
			{
				dataObject.FMV_of_account_ = row.Field<decimal?>("FMV_of_account_");
			}

			if (columnHash.Contains("Life_insurance_cost_"))
			{
				dataObject.Life_insurance_cost_ = row.Field<decimal?>("Life_insurance_cost_");
			}

			if (columnHash.Contains("Type_of_account_IRA_"))
			{
				// Account-type flags are read as nullable bools, which needs bit columns. A NULL
				// flag stays null rather than becoming false.
				dataObject.Type_of_account_IRA_ = row.Field<bool?>("Type_of_account_IRA_");
			}

			if (columnHash.Contains("Type_of_account_SEP_"))
			{
				dataObject.Type_of_account_SEP_ = row.Field<bool?>("Type_of_account_SEP_");
			}

			if (columnHash.Contains("Type_of_account_SIMPLE_"))
			{
				dataObject.Type_of_account_SIMPLE_ = row.Field<bool?>("Type_of_account_SIMPLE_");
			}

			if (columnHash.Contains("Type_of_account_Roth_IRA_"))
			{
				dataObject.Type_of_account_Roth_IRA_ = row.Field<bool?>("Type_of_account_Roth_IRA_");
			}

			if (columnHash.Contains("SEP_contributions_"))
			{
				dataObject.SEP_contributions_ = row.Field<decimal?>("SEP_contributions_");
			}

			if (columnHash.Contains("SIMPLE_contributions_"))
			{
				dataObject.SIMPLE_contributions_ = row.Field<decimal?>("SIMPLE_contributions_");
			}

			if (columnHash.Contains("Roth_IRA_contributions_"))
			{
				dataObject.Roth_IRA_contributions_ = row.Field<decimal?>("Roth_IRA_contributions_");
			}

			if (columnHash.Contains("RMD_for_2019_"))
			{
				dataObject.RMD_for_2019_ = row.Field<bool?>("RMD_for_2019_");
			}

			if (columnHash.Contains("RMD_date_"))
			{
				// A date or datetime column comes back as DateTime?, and NULL maps to null.
				dataObject.RMD_date_ = row.Field<DateTime?>("RMD_date_");
			}

			if (columnHash.Contains("RMD_amount_"))
			{
				dataObject.RMD_amount_ = row.Field<decimal?>("RMD_amount_");
			}

			if (columnHash.Contains("Late_contrib_"))
			{
				dataObject.Late_contrib_ = row.Field<decimal?>("Late_contrib_");
			}

			if (columnHash.Contains("Late_Contrib_Year_"))
			{
				// Field<int?> unboxes directly, so a smallint or bigint column would throw
				// InvalidCastException; the column must be int.
				dataObject.Late_Contrib_Year_ = row.Field<int?>("Late_Contrib_Year_");
			}

			if (columnHash.Contains("Late_Contrib_Code_"))
			{
				dataObject.Late_Contrib_Code_ = row.Field<string>("Late_Contrib_Code_");
			}

			if (columnHash.Contains("Repayments_"))
			{
				dataObject.Repayments_ = row.Field<decimal?>("Repayments_");
			}

			if (columnHash.Contains("Repayment_Code_"))
			{
				dataObject.Repayment_Code_ = row.Field<string>("Repayment_Code_");
			}

			if (columnHash.Contains("FMV_specified_assets_"))
			{
				dataObject.FMV_specified_assets_ = row.Field<decimal?>("FMV_specified_assets_");
			}

			if (columnHash.Contains("specified_asset_codes_"))
			{
				dataObject.specified_asset_codes_ = row.Field<string>("specified_asset_codes_");
			}

			if (columnHash.Contains("Account_number_"))
			{
				dataObject.Account_number_ = row.Field<string>("Account_number_");
			}

			if (columnHash.Contains("CORRECTED_"))
			{
				// CORRECTED_ and VOID_ are read as nullable bools, like the account-type flags.
				dataObject.CORRECTED_ = row.Field<bool?>("CORRECTED_");
			}

			if (columnHash.Contains("VOID_"))
			{
				dataObject.VOID_ = row.Field<bool?>("VOID_");
			}
		}

		private DatabaseOperationResult ExecuteSql(List<IForm5498> dataItems, string sql, SqlConnection connection, SqlTransaction transaction)
		{
			// Opens the passed connection only when it is Closed, the same rule ExecuteData
			// follows.
			if (connection.State == System.Data.ConnectionState.Closed)
			{
				connection.Open();
			}

			DatabaseOperationResult result;

			using (SqlCommand command = new SqlCommand())
			{
				if (transaction != null)
				{
					command.Transaction = transaction;
				}

				command.Connection = connection;
				command.CommandType = CommandType.Text;
				command.CommandText = sql;

				// Built outside the try block, so a column mismatch or a failing encrypt function
				// throws to the caller instead of giving a failed result.
				DataTable dataIntoTable = GetDataIntoTableValue(dataItems);

				SqlParameter parameter = new SqlParameter("@rows", SqlDbType.Structured)
				{
					Value = dataIntoTable,
					TypeName = "Forms2026.5498_tbl"
				};

				command.Parameters.Add(parameter);

				try
				{
					// Carries the whole item list in one statement through the table-valued
					// parameter.
					command.ExecuteNonQuery();

					result = new DatabaseOperationResult(true, null, String.Empty);
				}
				catch (Exception ex)
				{
					// Keeps the SQL text with the exception so the caller can see which statement
					// failed.
					result = new DatabaseOperationResult(false, ex, sql);
				}
			}

			return result;
		}

		/// <summary>
		/// Builds a DataTable shaped like the server table type. Its columns are added in column_id
		/// order because SQL Server matches table-valued parameter columns by position, not by
		/// name. Each item becomes one row.
		/// </summary>
		private DataTable GetDataIntoTableValue(List<IForm5498> dataItems)
		{
			DataTable table = new DataTable();
			// The TableValueColumns handler runs whenever a column value is about to change in
			// this table.
			table.ColumnChanging += TableValueColumns.NullAsDBNull;

			// Get Table Column List using a function call to GetTableParameterColumnNames
			List<string> columnNames = GetTableParameterColumnNames("Forms2026", "5498_tbl");

			HashSet<string> columnHash = new HashSet<string>();

			foreach (string columnName in columnNames)
			{
				// Amounts and dates get typed columns, the others type string. Their values are held
				// as text in the DataTable and converted when they are sent to the table type.
				table.Columns.Add(columnName, TableValueColumns.ColumnType(typeof(IForm5498), columnName));

				// The same names also go into a set so each property below is written only when
				// its column exists in the type.
				columnHash.Add(columnName);
			}

			// One row per item, in list order. An empty list gives an empty table, which still
			// goes to the server as @rows with no rows.
			foreach (IForm5498 dataObject in dataItems)
			{
				DataRow row = table.NewRow();

				// Id is written without a check, so the table type must have an Id column. If it
				// does not, this throws ArgumentException; the same happens when the column list
				// is empty because the type was not found.
				row["Id"] = dataObject.Id;

				// Nullable values are written as their value when they have one and as
				// DBNull.Value when they are empty, so a null property sends SQL NULL.
				if (columnHash.Contains("VOID_"))
				{
					if (dataObject.VOID_.HasValue)
					{
						row["VOID_"] = dataObject.VOID_;
					}

					else
					{
						row["VOID_"] = DBNull.Value;
					}
				}

				if (columnHash.Contains("CORRECTED_"))
				{
					if (dataObject.CORRECTED_.HasValue)
					{
						row["CORRECTED_"] = dataObject.CORRECTED_;
					}

					else
					{
						row["CORRECTED_"] = DBNull.Value;
					}
				}

				if (columnHash.Contains("RMD_for_2019_"))
				{
					if (dataObject.RMD_for_2019_.HasValue)
					{
						row["RMD_for_2019_"] = dataObject.RMD_for_2019_;
					}

					else
					{
						row["RMD_for_2019_"] = DBNull.Value;
					}
				}

				if (columnHash.Contains("IRA_contributions_"))
				{
					if (dataObject.IRA_contributions_.HasValue)
					{
						row["IRA_contributions_"] = dataObject.IRA_contributions_;
					}

					else
					{
						row["IRA_contributions_"] = DBNull.Value;
					}
				}

				if (columnHash.Contains("Rollover_contributions_"))
				{
					if (dataObject.Rollover_contributions_.HasValue)
					{
						row["Rollover_contributions_"] = dataObject.Rollover_contributions_;
					}

					else
					{
						row["Rollover_contributions_"] = DBNull.Value;
					}
				}

				if (columnHash.Contains("FMV_of_account_"))
				{
					if (dataObject.FMV_of_account_.HasValue)
					{
						row["FMV_of_account_"] = dataObject.FMV_of_account_;
					}

					else
					{
						row["FMV_of_account_"] = DBNull.Value;
					}
				}

				if (columnHash.Contains("Life_insurance_cost_"))
				{
					if (dataObject.Life_insurance_cost_.HasValue)
					{
						row["Life_insurance_cost_"] = dataObject.Life_insurance_cost_;
					}

					else
					{
						row["Life_insurance_cost_"] = DBNull.Value;
					}
				}

				if (columnHash.Contains("Roth_IRA_conversion_amt_"))
				{
					if (dataObject.Roth_IRA_conversion_amt_.HasValue)
					{
						row["Roth_IRA_conversion_amt_"] = dataObject.Roth_IRA_conversion_amt_;
					}

					else
					{
						row["Roth_IRA_conversion_amt_"] = DBNull.Value;
					}
				}

				if (columnHash.Contains("Recharacterized_contrib_"))
				{
					if (dataObject.Recharacterized_contrib_.HasValue)
					{
						row["Recharacterized_contrib_"] = dataObject.Recharacterized_contrib_;
					}

					else
					{
						row["Recharacterized_contrib_"] = DBNull.Value;
					}
				}

				if (columnHash.Contains("SEP_contributions_"))
				{
					if (dataObject.SEP_contributions_.HasValue)
					{
						row["SEP_contributions_"] = dataObject.SEP_contributions_;
					}

					else
					{
						row["SEP_contributions_"] = DBNull.Value;
					}
				}

				if (columnHash.Contains("SIMPLE_contributions_"))
				{
					if (dataObject.SIMPLE_contributions_.HasValue)
					{
						row["SIMPLE_contributions_"] = dataObject.SIMPLE_contributions_;
					}

					else
					{
						row["SIMPLE_contributions_"] = DBNull.Value;
					}
				}

				if (columnHash.Contains("RMD_amount_"))
				{
					if (dataObject.RMD_amount_.HasValue)
					{
						row["RMD_amount_"] = dataObject.RMD_amount_;
					}

					else
					{
						row["RMD_amount_"] = DBNull.Value;
					}
				}

				if (columnHash.Contains("Roth_IRA_contributions_"))
				{
					if (dataObject.Roth_IRA_contributions_.HasValue)
					{
						row["Roth_IRA_contributions_"] = dataObject.Roth_IRA_contributions_;
					}

					else
					{
						row["Roth_IRA_contributions_"] = DBNull.Value;
					}
				}

				if (columnHash.Contains("RMD_date_"))
				{
					if (dataObject.RMD_date_.HasValue)
					{
						row["RMD_date_"] = dataObject.RMD_date_;
					}

					else
					{
						row["RMD_date_"] = DBNull.Value;
					}
				}

				if (columnHash.Contains("Late_contrib_"))
				{
					if (dataObject.Late_contrib_.HasValue)
					{
						row["Late_contrib_"] = dataObject.Late_contrib_;
					}

					else
					{
						row["Late_contrib_"] = DBNull.Value;
					}
				}

				if (columnHash.Contains("Repayments_"))
				{
					if (dataObject.Repayments_.HasValue)
					{
						row["Repayments_"] = dataObject.Repayments_;
					}

					else
					{
						row["Repayments_"] = DBNull.Value;
					}
				}

				if (columnHash.Contains("FMV_specified_assets_"))
				{
					if (dataObject.FMV_specified_assets_.HasValue)
					{
						row["FMV_specified_assets_"] = dataObject.FMV_specified_assets_;
					}

					else
					{
						row["FMV_specified_assets_"] = DBNull.Value;
					}
				}

				if (columnHash.Contains("Late_Contrib_Year_"))
				{
					if (dataObject.Late_Contrib_Year_.HasValue)
					{
						row["Late_Contrib_Year_"] = dataObject.Late_Contrib_Year_;
					}

					else
					{
						row["Late_Contrib_Year_"] = DBNull.Value;
					}
				}

				if (columnHash.Contains("Late_Contrib_Code_"))
				{
					// Strings are assigned directly, null included, without the explicit DBNull
					// branch that nullable values use.
					row["Late_Contrib_Code_"] = dataObject.Late_Contrib_Code_;
				}

				if (columnHash.Contains("Repayment_Code_"))
				{
					row["Repayment_Code_"] = dataObject.Repayment_Code_;
				}

				if (columnHash.Contains("specified_asset_codes_"))
				{
					row["specified_asset_codes_"] = dataObject.specified_asset_codes_;
				}

				if (columnHash.Contains("TRUSTEES_name1_"))
				{
					row["TRUSTEES_name1_"] = dataObject.TRUSTEES_name1_;
				}

				if (columnHash.Contains("TRUSTEES_city_"))
				{
					row["TRUSTEES_city_"] = dataObject.TRUSTEES_city_;
				}

				if (columnHash.Contains("TRUSTEES_state_"))
				{
					row["TRUSTEES_state_"] = dataObject.TRUSTEES_state_;
				}

				if (columnHash.Contains("TRUSTEES_country_"))
				{
					row["TRUSTEES_country_"] = dataObject.TRUSTEES_country_;
				}

				if (columnHash.Contains("TRUSTEES_postal_code_"))
				{
					row["TRUSTEES_postal_code_"] = dataObject.TRUSTEES_postal_code_;
				}

				if (columnHash.Contains("TRUSTEES_telephone_number_"))
				{
					row["TRUSTEES_telephone_number_"] = dataObject.TRUSTEES_telephone_number_;
				}

				if (columnHash.Contains("TRUSTEES_TIN_"))
				{
					// With encryption, the plain column is blanked and the encrypted column gets
					// the function's output. For example, TIN "A" becomes plain "" with encrypted
					// _encrypt("A"). The table type must then also have TRUSTEES_TIN__enc, or the
					// assignment throws ArgumentException.
					if(_encrypt != null)
					{
						// This will clear out any unencrypted data saved over.
						row["TRUSTEES_TIN_"] = string.Empty;

						row["TRUSTEES_TIN__enc"] = _encrypt(dataObject.TRUSTEES_TIN_);
					}

					else
					{
						// This will clear out any encrypted data saved over.
						row["TRUSTEES_TIN_"] = dataObject.TRUSTEES_TIN_;
						// Without encryption, the TIN goes into the plain column and the encrypted
						// column is set to an empty string. Whichever column a save leaves blank
						// is what FillObjectFromDataRow later skips.
						row["TRUSTEES_TIN__enc"] = string.Empty;
					}
				}

				// PARTICIPANTS_TIN_ always goes in as plain text, whether or not encryption is
				// set.
				if (columnHash.Contains("PARTICIPANTS_TIN_"))
				{
					row["PARTICIPANTS_TIN_"] = dataObject.PARTICIPANTS_TIN_;
				}

				if (columnHash.Contains("PARTICIPANTS_name1_"))
				{
					row["PARTICIPANTS_name1_"] = dataObject.PARTICIPANTS_name1_;
				}

				if (columnHash.Contains("PARTICIPANTS_name2_"))
				{
					row["PARTICIPANTS_name2_"] = dataObject.PARTICIPANTS_name2_;
				}

				if (columnHash.Contains("PARTICIPANTS_address1_"))
				{
					row["PARTICIPANTS_address1_"] = dataObject.PARTICIPANTS_address1_;
				}

				if (columnHash.Contains("PARTICIPANTS_address2_"))
				{
					row["PARTICIPANTS_address2_"] = dataObject.PARTICIPANTS_address2_;
				}

				if (columnHash.Contains("PARTICIPANTS_city_"))
				{
					row["PARTICIPANTS_city_"] = dataObject.PARTICIPANTS_city_;
				}

				if (columnHash.Contains("PARTICIPANTS_state_"))
				{
					row["PARTICIPANTS_state_"] = dataObject.PARTICIPANTS_state_;
				}

				if (columnHash.Contains("PARTICIPANTS_country_"))
				{
					row["PARTICIPANTS_country_"] = dataObject.PARTICIPANTS_country_;
				}

				if (columnHash.Contains("PARTICIPANTS_ZIP_"))
				{
					row["PARTICIPANTS_ZIP_"] = dataObject.PARTICIPANTS_ZIP_;
				}

				if (columnHash.Contains("Account_number_"))
				{
					row["Account_number_"] = dataObject.Account_number_;
				}

				if (columnHash.Contains("TRUSTEES_email_"))
				{
					row["TRUSTEES_email_"] = dataObject.TRUSTEES_email_;
				}

				if (columnHash.Contains("PARTICIPANTS_email_"))
				{
					row["PARTICIPANTS_email_"] = dataObject.PARTICIPANTS_email_;
				}

				if (columnHash.Contains("PARTICIPANTS_phone_"))
				{
					row["PARTICIPANTS_phone_"] = dataObject.PARTICIPANTS_phone_;
				}

				if (columnHash.Contains("TRUSTEES_street_address2_"))
				{
					row["TRUSTEES_street_address2_"] = dataObject.TRUSTEES_street_address2_;
				}

				if (columnHash.Contains("TRUSTEES_street_address1_"))
				{
					row["TRUSTEES_street_address1_"] = dataObject.TRUSTEES_street_address1_;
				}

				if (columnHash.Contains("Type_of_account_Roth_IRA_"))
				{
					if (dataObject.Type_of_account_Roth_IRA_.HasValue)
					{
						row["Type_of_account_Roth_IRA_"] = dataObject.Type_of_account_Roth_IRA_;
					}

					else
					{
						row["Type_of_account_Roth_IRA_"] = DBNull.Value;
					}
				}

				if (columnHash.Contains("Type_of_account_SIMPLE_"))
				{
					if (dataObject.Type_of_account_SIMPLE_.HasValue)
					{
						row["Type_of_account_SIMPLE_"] = dataObject.Type_of_account_SIMPLE_;
					}

					else
					{
						row["Type_of_account_SIMPLE_"] = DBNull.Value;
					}
				}

				if (columnHash.Contains("Type_of_account_SEP_"))
				{
					if (dataObject.Type_of_account_SEP_.HasValue)
					{
						row["Type_of_account_SEP_"] = dataObject.Type_of_account_SEP_;
					}

					else
					{
						row["Type_of_account_SEP_"] = DBNull.Value;
					}
				}

				if (columnHash.Contains("Type_of_account_IRA_"))
				{
					if (dataObject.Type_of_account_IRA_.HasValue)
					{
						row["Type_of_account_IRA_"] = dataObject.Type_of_account_IRA_;
					}

					else
					{
						row["Type_of_account_IRA_"] = DBNull.Value;
					}
				}

				if (columnHash.Contains("TRUSTEES_firstname_"))
				{
					row["TRUSTEES_firstname_"] = dataObject.TRUSTEES_firstname_;
				}

				if (columnHash.Contains("TRUSTEES_lastname_"))
				{
					row["TRUSTEES_lastname_"] = dataObject.TRUSTEES_lastname_;
				}

				if (columnHash.Contains("TRUSTEES_contact_name_"))
				{
					row["TRUSTEES_contact_name_"] = dataObject.TRUSTEES_contact_name_;
				}

				if (columnHash.Contains("PARTICIPANTS_businessname_"))
				{
					row["PARTICIPANTS_businessname_"] = dataObject.PARTICIPANTS_businessname_;
				}

				if (columnHash.Contains("PARTICIPANTS_middle_"))
				{
					row["PARTICIPANTS_middle_"] = dataObject.PARTICIPANTS_middle_;
				}

				if (columnHash.Contains("PARTICIPANTS_suffix_"))
				{
					row["PARTICIPANTS_suffix_"] = dataObject.PARTICIPANTS_suffix_;
				}

				// Columns that were not assigned keep the DataColumn default, which is DBNull
				// unless the column type says otherwise.
				table.Rows.Add(row);
			}

			// The caller wraps this table in the @rows structured parameter.
			return table;
		}

		private string GetInsertSql()
		{
			List<string> columnNames = GetTableParameterColumnNames("Forms2026", "5498_tbl");

			// The set only tests which table-type columns exist. The statement's column order
			// comes from the fixed sequence of checks below.
			HashSet<string> columnHash = new HashSet<string>();

			foreach (string columnName in columnNames)
			{
				columnHash.Add(columnName);
			}

			string insertClause = $"INSERT INTO [Forms2026].[5498] (";

			string selectClause = $") SELECT ";

			// Id is always listed first, so both lists hold at least one entry and the
			// two-character clip below always removes a trailing ", ".
			insertClause += "[Id], ";
			selectClause += "[Id], ";

			// Each check appends the same column to both lists, so the INSERT columns and the
			// SELECT columns stay aligned by position.
			if (columnHash.Contains("VOID_"))
			{
				insertClause += "[VOID_], ";
				selectClause += "[VOID_], ";
			}

			if (columnHash.Contains("CORRECTED_"))
			{
				insertClause += "[CORRECTED_], ";
				selectClause += "[CORRECTED_], ";
			}

			if (columnHash.Contains("RMD_for_2019_"))
			{
				insertClause += "[RMD_for_2019_], ";
				selectClause += "[RMD_for_2019_], ";
			}

			if (columnHash.Contains("IRA_contributions_"))
			{
				insertClause += "[IRA_contributions_], ";
				selectClause += "[IRA_contributions_], ";
			}

			if (columnHash.Contains("Rollover_contributions_"))
			{
				insertClause += "[Rollover_contributions_], ";
				selectClause += "[Rollover_contributions_], ";
			}

			if (columnHash.Contains("FMV_of_account_"))
			{
				insertClause += "[FMV_of_account_], ";
				selectClause += "[FMV_of_account_], ";
			}

			if (columnHash.Contains("Life_insurance_cost_"))
			{
				insertClause += "[Life_insurance_cost_], ";
				selectClause += "[Life_insurance_cost_], ";
			}

			if (columnHash.Contains("Roth_IRA_conversion_amt_"))
			{
				insertClause += "[Roth_IRA_conversion_amt_], ";
				selectClause += "[Roth_IRA_conversion_amt_], ";
			}

			if (columnHash.Contains("Recharacterized_contrib_"))
			{
				insertClause += "[Recharacterized_contrib_], ";
				selectClause += "[Recharacterized_contrib_], ";
			}

			if (columnHash.Contains("SEP_contributions_"))
			{
				insertClause += "[SEP_contributions_], ";
				selectClause += "[SEP_contributions_], ";
			}

			if (columnHash.Contains("SIMPLE_contributions_"))
			{
				insertClause += "[SIMPLE_contributions_], ";
				selectClause += "[SIMPLE_contributions_], ";
			}

			if (columnHash.Contains("RMD_amount_"))
			{
				insertClause += "[RMD_amount_], ";
				selectClause += "[RMD_amount_], ";
			}

			if (columnHash.Contains("Roth_IRA_contributions_"))
			{
				insertClause += "[Roth_IRA_contributions_], ";
				selectClause += "[Roth_IRA_contributions_], ";
			}

			if (columnHash.Contains("RMD_date_"))
			{
				insertClause += "[RMD_date_], ";
				selectClause += "[RMD_date_], ";
			}

			if (columnHash.Contains("Late_contrib_"))
			{
				insertClause += "[Late_contrib_], ";
				selectClause += "[Late_contrib_], ";
			}

			if (columnHash.Contains("Repayments_"))
			{
				insertClause += "[Repayments_], ";
				selectClause += "[Repayments_], ";
			}

			if (columnHash.Contains("FMV_specified_assets_"))
			{
				insertClause += "[FMV_specified_assets_], ";
				selectClause += "[FMV_specified_assets_], ";
			}

			if (columnHash.Contains("Late_Contrib_Year_"))
			{
				insertClause += "[Late_Contrib_Year_], ";
				selectClause += "[Late_Contrib_Year_], ";
			}

			if (columnHash.Contains("Late_Contrib_Code_"))
			{
				insertClause += "[Late_Contrib_Code_], ";
				selectClause += "[Late_Contrib_Code_], ";
			}

			if (columnHash.Contains("Repayment_Code_"))
			{
				insertClause += "[Repayment_Code_], ";
				selectClause += "[Repayment_Code_], ";
			}

			if (columnHash.Contains("specified_asset_codes_"))
			{
				insertClause += "[specified_asset_codes_], ";
				selectClause += "[specified_asset_codes_], ";
			}

			if (columnHash.Contains("TRUSTEES_name1_"))
			{
				insertClause += "[TRUSTEES_name1_], ";
				selectClause += "[TRUSTEES_name1_], ";
			}

			if (columnHash.Contains("TRUSTEES_city_"))
			{
				insertClause += "[TRUSTEES_city_], ";
				selectClause += "[TRUSTEES_city_], ";
			}

			if (columnHash.Contains("TRUSTEES_state_"))
			{
				insertClause += "[TRUSTEES_state_], ";
				selectClause += "[TRUSTEES_state_], ";
			}

			if (columnHash.Contains("TRUSTEES_country_"))
			{
				insertClause += "[TRUSTEES_country_], ";
				selectClause += "[TRUSTEES_country_], ";
			}

			if (columnHash.Contains("TRUSTEES_postal_code_"))
			{
				insertClause += "[TRUSTEES_postal_code_], ";
				selectClause += "[TRUSTEES_postal_code_], ";
			}

			if (columnHash.Contains("TRUSTEES_telephone_number_"))
			{
				insertClause += "[TRUSTEES_telephone_number_], ";
				selectClause += "[TRUSTEES_telephone_number_], ";
			}

			// The encrypted companion column is named only together with the plain TIN column. The
			// table, like the table type, must therefore have both whenever the type has
			// TRUSTEES_TIN_.
			if (columnHash.Contains("TRUSTEES_TIN_"))
			{
				insertClause += "[TRUSTEES_TIN_], ";
				selectClause += "[TRUSTEES_TIN_], ";

				insertClause += "[TRUSTEES_TIN__enc], ";
				selectClause += "[TRUSTEES_TIN__enc], ";
			}

			if (columnHash.Contains("PARTICIPANTS_TIN_"))
			{
				insertClause += "[PARTICIPANTS_TIN_], ";
				selectClause += "[PARTICIPANTS_TIN_], ";
			}

			if (columnHash.Contains("PARTICIPANTS_name1_"))
			{
				insertClause += "[PARTICIPANTS_name1_], ";
				selectClause += "[PARTICIPANTS_name1_], ";
			}

			if (columnHash.Contains("PARTICIPANTS_name2_"))
			{
				insertClause += "[PARTICIPANTS_name2_], ";
				selectClause += "[PARTICIPANTS_name2_], ";
			}

			if (columnHash.Contains("PARTICIPANTS_address1_"))
			{
				insertClause += "[PARTICIPANTS_address1_], ";
				selectClause += "[PARTICIPANTS_address1_], ";
			}

			if (columnHash.Contains("PARTICIPANTS_address2_"))
			{
				insertClause += "[PARTICIPANTS_address2_], ";
				selectClause += "[PARTICIPANTS_address2_], ";
			}

			if (columnHash.Contains("PARTICIPANTS_city_"))
			{
				insertClause += "[PARTICIPANTS_city_], ";
				selectClause += "[PARTICIPANTS_city_], ";
			}

			if (columnHash.Contains("PARTICIPANTS_state_"))
			{
				insertClause += "[PARTICIPANTS_state_], ";
				selectClause += "[PARTICIPANTS_state_], ";
			}

			if (columnHash.Contains("PARTICIPANTS_country_"))
			{
				insertClause += "[PARTICIPANTS_country_], ";
				selectClause += "[PARTICIPANTS_country_], ";
			}

			if (columnHash.Contains("PARTICIPANTS_ZIP_"))
			{
				insertClause += "[PARTICIPANTS_ZIP_], ";
				selectClause += "[PARTICIPANTS_ZIP_], ";
			}

			if (columnHash.Contains("Account_number_"))
			{
				insertClause += "[Account_number_], ";
				selectClause += "[Account_number_], ";
			}

			if (columnHash.Contains("TRUSTEES_email_"))
			{
				insertClause += "[TRUSTEES_email_], ";
				selectClause += "[TRUSTEES_email_], ";
			}

			if (columnHash.Contains("PARTICIPANTS_email_"))
			{
				insertClause += "[PARTICIPANTS_email_], ";
				selectClause += "[PARTICIPANTS_email_], ";
			}

			if (columnHash.Contains("PARTICIPANTS_phone_"))
			{
				insertClause += "[PARTICIPANTS_phone_], ";
				selectClause += "[PARTICIPANTS_phone_], ";
			}

			if (columnHash.Contains("TRUSTEES_street_address2_"))
			{
				insertClause += "[TRUSTEES_street_address2_], ";
				selectClause += "[TRUSTEES_street_address2_], ";
			}

			if (columnHash.Contains("TRUSTEES_street_address1_"))
			{
				insertClause += "[TRUSTEES_street_address1_], ";
				selectClause += "[TRUSTEES_street_address1_], ";
			}

			if (columnHash.Contains("Type_of_account_Roth_IRA_"))
			{
				insertClause += "[Type_of_account_Roth_IRA_], ";
				selectClause += "[Type_of_account_Roth_IRA_], ";
			}

			if (columnHash.Contains("Type_of_account_SIMPLE_"))
			{
				insertClause += "[Type_of_account_SIMPLE_], ";
				selectClause += "[Type_of_account_SIMPLE_], ";
			}

			if (columnHash.Contains("Type_of_account_SEP_"))
			{
				insertClause += "[Type_of_account_SEP_], ";
				selectClause += "[Type_of_account_SEP_], ";
			}

			if (columnHash.Contains("Type_of_account_IRA_"))
			{
				insertClause += "[Type_of_account_IRA_], ";
				selectClause += "[Type_of_account_IRA_], ";
			}

			if (columnHash.Contains("TRUSTEES_firstname_"))
			{
				insertClause += "[TRUSTEES_firstname_], ";
				selectClause += "[TRUSTEES_firstname_], ";
			}

			if (columnHash.Contains("TRUSTEES_lastname_"))
			{
				insertClause += "[TRUSTEES_lastname_], ";
				selectClause += "[TRUSTEES_lastname_], ";
			}

			if (columnHash.Contains("TRUSTEES_contact_name_"))
			{
				insertClause += "[TRUSTEES_contact_name_], ";
				selectClause += "[TRUSTEES_contact_name_], ";
			}

			if (columnHash.Contains("PARTICIPANTS_businessname_"))
			{
				insertClause += "[PARTICIPANTS_businessname_], ";
				selectClause += "[PARTICIPANTS_businessname_], ";
			}

			if (columnHash.Contains("PARTICIPANTS_middle_"))
			{
				insertClause += "[PARTICIPANTS_middle_], ";
				selectClause += "[PARTICIPANTS_middle_], ";
			}

			if (columnHash.Contains("PARTICIPANTS_suffix_"))
			{
				insertClause += "[PARTICIPANTS_suffix_], ";
				selectClause += "[PARTICIPANTS_suffix_], ";
			}

			// Clip trailing commas.
			insertClause = insertClause.Substring(0, insertClause.Length - 2);
			// Removes the last ", " from the select list, just as the line above does for the
			// insert list.
			selectClause = selectClause.Substring(0, selectClause.Length - 2);

			// The clipped insert list ends without its closing parenthesis; the select text begins
			// with ") SELECT", which closes it.
			return insertClause + selectClause + " FROM @rows";
		}

		private string GetUpdateSql()
		{
			List<string> columnNames = GetTableParameterColumnNames("Forms2026", "5498_tbl");

			HashSet<string> columnHash = new HashSet<string>();

			foreach (string columnName in columnNames)
			{
				columnHash.Add(columnName);
			}

			// Id is not in the SET list; it only drives the join, so the key of an existing row is
			// never changed.
			string updateClause = "UPDATE a SET ";
			string fromClause = " FROM [Forms2026].[5498] a INNER JOIN @rows b ";
			string onClause = "ON a.[Id] = b.Id";

			// Each column of the type is overwritten from @rows, so a property left null on the
			// object writes NULL over the stored value.
			if (columnHash.Contains("VOID_"))
			{
				updateClause += "a.[VOID_] = b.[VOID_], ";
			}

			if (columnHash.Contains("CORRECTED_"))
			{
				updateClause += "a.[CORRECTED_] = b.[CORRECTED_], ";
			}

			if (columnHash.Contains("RMD_for_2019_"))
			{
				updateClause += "a.[RMD_for_2019_] = b.[RMD_for_2019_], ";
			}

			if (columnHash.Contains("IRA_contributions_"))
			{
				updateClause += "a.[IRA_contributions_] = b.[IRA_contributions_], ";
			}

			if (columnHash.Contains("Rollover_contributions_"))
			{
				updateClause += "a.[Rollover_contributions_] = b.[Rollover_contributions_], ";
			}

			if (columnHash.Contains("FMV_of_account_"))
			{
				updateClause += "a.[FMV_of_account_] = b.[FMV_of_account_], ";
			}

			if (columnHash.Contains("Life_insurance_cost_"))
			{
				updateClause += "a.[Life_insurance_cost_] = b.[Life_insurance_cost_], ";
			}

			if (columnHash.Contains("Roth_IRA_conversion_amt_"))
			{
				updateClause += "a.[Roth_IRA_conversion_amt_] = b.[Roth_IRA_conversion_amt_], ";
			}

			if (columnHash.Contains("Recharacterized_contrib_"))
			{
				updateClause += "a.[Recharacterized_contrib_] = b.[Recharacterized_contrib_], ";
			}

			if (columnHash.Contains("SEP_contributions_"))
			{
				updateClause += "a.[SEP_contributions_] = b.[SEP_contributions_], ";
			}

			if (columnHash.Contains("SIMPLE_contributions_"))
			{
				updateClause += "a.[SIMPLE_contributions_] = b.[SIMPLE_contributions_], ";
			}

			if (columnHash.Contains("RMD_amount_"))
			{
				updateClause += "a.[RMD_amount_] = b.[RMD_amount_], ";
			}

			if (columnHash.Contains("Roth_IRA_contributions_"))
			{
				updateClause += "a.[Roth_IRA_contributions_] = b.[Roth_IRA_contributions_], ";
			}

			if (columnHash.Contains("RMD_date_"))
			{
				updateClause += "a.[RMD_date_] = b.[RMD_date_], ";
			}

			if (columnHash.Contains("Late_contrib_"))
			{
				updateClause += "a.[Late_contrib_] = b.[Late_contrib_], ";
			}

			if (columnHash.Contains("Repayments_"))
			{
				updateClause += "a.[Repayments_] = b.[Repayments_], ";
			}

			if (columnHash.Contains("FMV_specified_assets_"))
			{
				updateClause += "a.[FMV_specified_assets_] = b.[FMV_specified_assets_], ";
			}

			if (columnHash.Contains("Late_Contrib_Year_"))
			{
				updateClause += "a.[Late_Contrib_Year_] = b.[Late_Contrib_Year_], ";
			}

			if (columnHash.Contains("Late_Contrib_Code_"))
			{
				updateClause += "a.[Late_Contrib_Code_] = b.[Late_Contrib_Code_], ";
			}

			if (columnHash.Contains("Repayment_Code_"))
			{
				updateClause += "a.[Repayment_Code_] = b.[Repayment_Code_], ";
			}

			if (columnHash.Contains("specified_asset_codes_"))
			{
				updateClause += "a.[specified_asset_codes_] = b.[specified_asset_codes_], ";
			}

			if (columnHash.Contains("TRUSTEES_name1_"))
			{
				updateClause += "a.[TRUSTEES_name1_] = b.[TRUSTEES_name1_], ";
			}

			if (columnHash.Contains("TRUSTEES_city_"))
			{
				updateClause += "a.[TRUSTEES_city_] = b.[TRUSTEES_city_], ";
			}

			if (columnHash.Contains("TRUSTEES_state_"))
			{
				updateClause += "a.[TRUSTEES_state_] = b.[TRUSTEES_state_], ";
			}

			if (columnHash.Contains("TRUSTEES_country_"))
			{
				updateClause += "a.[TRUSTEES_country_] = b.[TRUSTEES_country_], ";
			}

			if (columnHash.Contains("TRUSTEES_postal_code_"))
			{
				updateClause += "a.[TRUSTEES_postal_code_] = b.[TRUSTEES_postal_code_], ";
			}

			if (columnHash.Contains("TRUSTEES_telephone_number_"))
			{
				updateClause += "a.[TRUSTEES_telephone_number_] = b.[TRUSTEES_telephone_number_], ";
			}

			// Both TIN columns are always set together, which replaces whichever form the previous
			// save used with the form GetDataIntoTableValue just wrote.
			if (columnHash.Contains("TRUSTEES_TIN_"))
			{
				updateClause += "a.[TRUSTEES_TIN_] = b.[TRUSTEES_TIN_], ";
				updateClause += "a.[TRUSTEES_TIN__enc] = b.[TRUSTEES_TIN__enc], ";
			}

			if (columnHash.Contains("PARTICIPANTS_TIN_"))
			{
				updateClause += "a.[PARTICIPANTS_TIN_] = b.[PARTICIPANTS_TIN_], ";
			}

			if (columnHash.Contains("PARTICIPANTS_name1_"))
			{
				updateClause += "a.[PARTICIPANTS_name1_] = b.[PARTICIPANTS_name1_], ";
			}

			if (columnHash.Contains("PARTICIPANTS_name2_"))
			{
				updateClause += "a.[PARTICIPANTS_name2_] = b.[PARTICIPANTS_name2_], ";
			}

			if (columnHash.Contains("PARTICIPANTS_address1_"))
			{
				updateClause += "a.[PARTICIPANTS_address1_] = b.[PARTICIPANTS_address1_], ";
			}

			if (columnHash.Contains("PARTICIPANTS_address2_"))
			{
				updateClause += "a.[PARTICIPANTS_address2_] = b.[PARTICIPANTS_address2_], ";
			}

			if (columnHash.Contains("PARTICIPANTS_city_"))
			{
				updateClause += "a.[PARTICIPANTS_city_] = b.[PARTICIPANTS_city_], ";
			}

			if (columnHash.Contains("PARTICIPANTS_state_"))
			{
				updateClause += "a.[PARTICIPANTS_state_] = b.[PARTICIPANTS_state_], ";
			}

			if (columnHash.Contains("PARTICIPANTS_country_"))
			{
				updateClause += "a.[PARTICIPANTS_country_] = b.[PARTICIPANTS_country_], ";
			}

			if (columnHash.Contains("PARTICIPANTS_ZIP_"))
			{
				updateClause += "a.[PARTICIPANTS_ZIP_] = b.[PARTICIPANTS_ZIP_], ";
			}

			if (columnHash.Contains("Account_number_"))
			{
				updateClause += "a.[Account_number_] = b.[Account_number_], ";
			}

			if (columnHash.Contains("TRUSTEES_email_"))
			{
				updateClause += "a.[TRUSTEES_email_] = b.[TRUSTEES_email_], ";
			}

			if (columnHash.Contains("PARTICIPANTS_email_"))
			{
				updateClause += "a.[PARTICIPANTS_email_] = b.[PARTICIPANTS_email_], ";
			}

			if (columnHash.Contains("PARTICIPANTS_phone_"))
			{
				updateClause += "a.[PARTICIPANTS_phone_] = b.[PARTICIPANTS_phone_], ";
			}

			if (columnHash.Contains("TRUSTEES_street_address2_"))
			{
				updateClause += "a.[TRUSTEES_street_address2_] = b.[TRUSTEES_street_address2_], ";
			}

			if (columnHash.Contains("TRUSTEES_street_address1_"))
			{
				updateClause += "a.[TRUSTEES_street_address1_] = b.[TRUSTEES_street_address1_], ";
			}

			if (columnHash.Contains("Type_of_account_Roth_IRA_"))
			{
				updateClause += "a.[Type_of_account_Roth_IRA_] = b.[Type_of_account_Roth_IRA_], ";
			}

			if (columnHash.Contains("Type_of_account_SIMPLE_"))
			{
				updateClause += "a.[Type_of_account_SIMPLE_] = b.[Type_of_account_SIMPLE_], ";
			}

			if (columnHash.Contains("Type_of_account_SEP_"))
			{
				updateClause += "a.[Type_of_account_SEP_] = b.[Type_of_account_SEP_], ";
			}

			if (columnHash.Contains("Type_of_account_IRA_"))
			{
				updateClause += "a.[Type_of_account_IRA_] = b.[Type_of_account_IRA_], ";
			}

			if (columnHash.Contains("TRUSTEES_firstname_"))
			{
				updateClause += "a.[TRUSTEES_firstname_] = b.[TRUSTEES_firstname_], ";
			}

			if (columnHash.Contains("TRUSTEES_lastname_"))
			{
				updateClause += "a.[TRUSTEES_lastname_] = b.[TRUSTEES_lastname_], ";
			}

			if (columnHash.Contains("TRUSTEES_contact_name_"))
			{
				updateClause += "a.[TRUSTEES_contact_name_] = b.[TRUSTEES_contact_name_], ";
			}

			if (columnHash.Contains("PARTICIPANTS_businessname_"))
			{
				updateClause += "a.[PARTICIPANTS_businessname_] = b.[PARTICIPANTS_businessname_], ";
			}

			if (columnHash.Contains("PARTICIPANTS_middle_"))
			{
				updateClause += "a.[PARTICIPANTS_middle_] = b.[PARTICIPANTS_middle_], ";
			}

			if (columnHash.Contains("PARTICIPANTS_suffix_"))
			{
				updateClause += "a.[PARTICIPANTS_suffix_] = b.[PARTICIPANTS_suffix_], ";
			}

			// Clip trailing commas.
			updateClause = updateClause.Substring(0, updateClause.Length - 2);

			// The inner join limits the update to rows whose Id appears in @rows; items without a
			// matching row change nothing.
			return updateClause + fromClause + onClause;
		}

		private string GetSelectSql()
		{
			List<string> columnNames = GetTableParameterColumnNames("Forms2026", "5498_tbl");

			HashSet<string> columnHash = new HashSet<string>();

			foreach (string columnName in columnNames)
			{
				columnHash.Add(columnName);
			}

			// Id is always selected because FindDataObjectUsingDataRow and FillObjectFromDataRow
			// read it from every row.
			string selectClause = "SELECT a.[Id], ";
			string fromClause = " FROM [Forms2026].[5498] a INNER JOIN @rows b ";
			string onClause = "ON a.[Id] = b.Id";

			// Each selected column is qualified with the table alias, so values come from the
			// stored row, not from @rows.
			if (columnHash.Contains("VOID_"))
			{
				selectClause += "a.[VOID_], ";
			}

			if (columnHash.Contains("CORRECTED_"))
			{
				selectClause += "a.[CORRECTED_], ";
			}

			if (columnHash.Contains("RMD_for_2019_"))
			{
				selectClause += "a.[RMD_for_2019_], ";
			}

			if (columnHash.Contains("IRA_contributions_"))
			{
				selectClause += "a.[IRA_contributions_], ";
			}

			if (columnHash.Contains("Rollover_contributions_"))
			{
				selectClause += "a.[Rollover_contributions_], ";
			}

			if (columnHash.Contains("FMV_of_account_"))
			{
				selectClause += "a.[FMV_of_account_], ";
			}

			if (columnHash.Contains("Life_insurance_cost_"))
			{
				selectClause += "a.[Life_insurance_cost_], ";
			}

			if (columnHash.Contains("Roth_IRA_conversion_amt_"))
			{
				selectClause += "a.[Roth_IRA_conversion_amt_], ";
			}

			if (columnHash.Contains("Recharacterized_contrib_"))
			{
				selectClause += "a.[Recharacterized_contrib_], ";
			}

			if (columnHash.Contains("SEP_contributions_"))
			{
				selectClause += "a.[SEP_contributions_], ";
			}

			if (columnHash.Contains("SIMPLE_contributions_"))
			{
				selectClause += "a.[SIMPLE_contributions_], ";
			}

			if (columnHash.Contains("RMD_amount_"))
			{
				selectClause += "a.[RMD_amount_], ";
			}

			if (columnHash.Contains("Roth_IRA_contributions_"))
			{
				selectClause += "a.[Roth_IRA_contributions_], ";
			}

			if (columnHash.Contains("RMD_date_"))
			{
				selectClause += "a.[RMD_date_], ";
			}

			if (columnHash.Contains("Late_contrib_"))
			{
				selectClause += "a.[Late_contrib_], ";
			}

			if (columnHash.Contains("Repayments_"))
			{
				selectClause += "a.[Repayments_], ";
			}

			if (columnHash.Contains("FMV_specified_assets_"))
			{
				selectClause += "a.[FMV_specified_assets_], ";
			}

			if (columnHash.Contains("Late_Contrib_Year_"))
			{
				selectClause += "a.[Late_Contrib_Year_], ";
			}

			if (columnHash.Contains("Late_Contrib_Code_"))
			{
				selectClause += "a.[Late_Contrib_Code_], ";
			}

			if (columnHash.Contains("Repayment_Code_"))
			{
				selectClause += "a.[Repayment_Code_], ";
			}

			if (columnHash.Contains("specified_asset_codes_"))
			{
				selectClause += "a.[specified_asset_codes_], ";
			}

			if (columnHash.Contains("TRUSTEES_name1_"))
			{
				selectClause += "a.[TRUSTEES_name1_], ";
			}

			if (columnHash.Contains("TRUSTEES_city_"))
			{
				selectClause += "a.[TRUSTEES_city_], ";
			}

			if (columnHash.Contains("TRUSTEES_state_"))
			{
				selectClause += "a.[TRUSTEES_state_], ";
			}

			if (columnHash.Contains("TRUSTEES_country_"))
			{
				selectClause += "a.[TRUSTEES_country_], ";
			}

			if (columnHash.Contains("TRUSTEES_postal_code_"))
			{
				selectClause += "a.[TRUSTEES_postal_code_], ";
			}

			if (columnHash.Contains("TRUSTEES_telephone_number_"))
			{
				selectClause += "a.[TRUSTEES_telephone_number_], ";
			}

			// The encrypted companion column is selected together with the plain TIN column, so
			// the decrypt fallback has both values to work with.
			if (columnHash.Contains("TRUSTEES_TIN_"))
			{
				selectClause += "a.[TRUSTEES_TIN_], ";
				selectClause += "a.[TRUSTEES_TIN__enc], ";
			}

			if (columnHash.Contains("PARTICIPANTS_TIN_"))
			{
				selectClause += "a.[PARTICIPANTS_TIN_], ";
			}

			if (columnHash.Contains("PARTICIPANTS_name1_"))
			{
				selectClause += "a.[PARTICIPANTS_name1_], ";
			}

			if (columnHash.Contains("PARTICIPANTS_name2_"))
			{
				selectClause += "a.[PARTICIPANTS_name2_], ";
			}

			if (columnHash.Contains("PARTICIPANTS_address1_"))
			{
				selectClause += "a.[PARTICIPANTS_address1_], ";
			}

			if (columnHash.Contains("PARTICIPANTS_address2_"))
			{
				selectClause += "a.[PARTICIPANTS_address2_], ";
			}

			if (columnHash.Contains("PARTICIPANTS_city_"))
			{
				selectClause += "a.[PARTICIPANTS_city_], ";
			}

			if (columnHash.Contains("PARTICIPANTS_state_"))
			{
				selectClause += "a.[PARTICIPANTS_state_], ";
			}

			if (columnHash.Contains("PARTICIPANTS_country_"))
			{
				selectClause += "a.[PARTICIPANTS_country_], ";
			}

			if (columnHash.Contains("PARTICIPANTS_ZIP_"))
			{
				selectClause += "a.[PARTICIPANTS_ZIP_], ";
			}

			if (columnHash.Contains("Account_number_"))
			{
				selectClause += "a.[Account_number_], ";
			}

			if (columnHash.Contains("TRUSTEES_email_"))
			{
				selectClause += "a.[TRUSTEES_email_], ";
			}

			if (columnHash.Contains("PARTICIPANTS_email_"))
			{
				selectClause += "a.[PARTICIPANTS_email_], ";
			}

			if (columnHash.Contains("PARTICIPANTS_phone_"))
			{
				selectClause += "a.[PARTICIPANTS_phone_], ";
			}

			if (columnHash.Contains("TRUSTEES_street_address2_"))
			{
				selectClause += "a.[TRUSTEES_street_address2_], ";
			}

			if (columnHash.Contains("TRUSTEES_street_address1_"))
			{
				selectClause += "a.[TRUSTEES_street_address1_], ";
			}

			if (columnHash.Contains("Type_of_account_Roth_IRA_"))
			{
				selectClause += "a.[Type_of_account_Roth_IRA_], ";
			}

			if (columnHash.Contains("Type_of_account_SIMPLE_"))
			{
				selectClause += "a.[Type_of_account_SIMPLE_], ";
			}

			if (columnHash.Contains("Type_of_account_SEP_"))
			{
				selectClause += "a.[Type_of_account_SEP_], ";
			}

			if (columnHash.Contains("Type_of_account_IRA_"))
			{
				selectClause += "a.[Type_of_account_IRA_], ";
			}

			if (columnHash.Contains("TRUSTEES_firstname_"))
			{
				selectClause += "a.[TRUSTEES_firstname_], ";
			}

			if (columnHash.Contains("TRUSTEES_lastname_"))
			{
				selectClause += "a.[TRUSTEES_lastname_], ";
			}

			if (columnHash.Contains("TRUSTEES_contact_name_"))
			{
				selectClause += "a.[TRUSTEES_contact_name_], ";
			}

			if (columnHash.Contains("PARTICIPANTS_businessname_"))
			{
				selectClause += "a.[PARTICIPANTS_businessname_], ";
			}

			if (columnHash.Contains("PARTICIPANTS_middle_"))
			{
				selectClause += "a.[PARTICIPANTS_middle_], ";
			}

			if (columnHash.Contains("PARTICIPANTS_suffix_"))
			{
				selectClause += "a.[PARTICIPANTS_suffix_], ";
			}

			// Clip trailing commas.
			selectClause = selectClause.Substring(0, selectClause.Length - 2);

			// For a type with Id and VOID_, the result is "SELECT a.[Id], a.[VOID_] FROM
			// [Forms2026].[5498] a INNER JOIN @rows b ON a.[Id] = b.Id".
			return selectClause + fromClause + onClause;
		}

		private string GetDeleteSql()
		{
			string deleteClause = "DELETE a ";
			string fromClause = "FROM [Forms2026].[5498] a INNER JOIN @rows b ";
			string onClause = "ON a.[Id] = b.Id";

			// The result is "DELETE a FROM [Forms2026].[5498] a INNER JOIN @rows b ON a.[Id] =
			// b.Id", which removes every table row whose Id appears in @rows.
			return deleteClause + fromClause + onClause;
		}

		/// <summary>
		/// Get Column Names from Form Type Table in order for passing table parameter
		/// so that order of columns do not matter when sending from code to database.
		/// </summary>
		/// <param name="schemaName">The name of the database schema</param>
		/// <param name="tableTypeName">The name of the table type</param>
		public List<string> GetTableParameterColumnNames(string schemaName, string tableTypeName)
		{
			// Serves the cached static list when it has entries and otherwise queries the catalog.
			List<string> returnList;

			// Already Gotten column names return
			if(_tableColumnNames.Count > 0)
			{
				// The cached list itself is returned, not a copy, so every caller shares one
				// instance.
				returnList = _tableColumnNames;
			}

			else
			{
				// The first call may come from building SQL before any command has run, so the
				// connection is opened here if it is Closed.
				if (_connection.State == System.Data.ConnectionState.Closed)
				{
					_connection.Open();
				}

				List<string> columnNames = new List<string>();

				// Joins the table-type catalog views to list the named type's columns in column_id
				// order, the positional order in which SQL Server matches table-valued parameter
				// columns.
				string selectStatement =
					@"SELECT c.name AS ColumnName
                FROM sys.table_types tt
                	INNER JOIN sys.columns c ON c.object_id = tt.type_table_object_id
                	INNER JOIN sys.schemas s ON tt.schema_id=s.schema_id
                WHERE tt.name=@tableTypeName
                	AND s.name=@schemaName
                	ORDER BY tt.name, c.column_id";

				using (SqlCommand command = new SqlCommand())
				{
					// Enlists the catalog query in the shared transaction for the same reason as
					// the data commands.
					if (_transaction != null)
					{
						command.Transaction = _transaction;
					}

					command.Connection = _connection;
					command.CommandType = System.Data.CommandType.Text;
					command.CommandText = selectStatement;
					command.Parameters.AddWithValue("tableTypeName", tableTypeName);
					command.Parameters.AddWithValue("schemaName", schemaName);

					using (SqlDataAdapter adapter = new SqlDataAdapter(command))
					{
						DataSet rowsDataSet = new DataSet();
						adapter.Fill(rowsDataSet);
						DataTable rowsDataTable = rowsDataSet.Tables[0];

						foreach (DataRow row in rowsDataTable.Rows)
						{
							// Each result row holds one column name, and the names are kept in
							// column_id order.
							columnNames.Add(row["ColumnName"].ToString());
						}
					}
				}

				// Caches the result for the whole process. If the type is not found, the list is
				// empty, so the next call queries again, and GetDataIntoTableValue throws when it
				// sets Id.
				_tableColumnNames = columnNames;

				returnList = columnNames;
			}

			return returnList;
		}

		#endregion Helpers
	}
}
