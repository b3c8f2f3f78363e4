/*
 * Moves I_1099_A objects to and from the SQL Server table [Forms2025].[1099-A]. The objects are
 * packed into a DataTable and sent as the table-valued parameter @rows of type
 * Forms2025.1099-A_tbl, and each generated statement selects from or joins against it. The column
 * list of that table type is read from sys.table_types and sys.columns and kept in a static cache.
 * That list decides which properties are packed, which columns the INSERT, UPDATE and SELECT texts
 * name, and which properties a select writes back. SetConnection must run before Select, Insert,
 * Update or Delete, which all share its connection and optional transaction. Errors raised while a
 * command runs come back as a failed DatabaseOperationResult holding the exception and the SQL
 * text instead of being thrown.
 */
using FireFormInterfaces;
using System;
using System.Collections.Generic;
using System.Collections.Concurrent;
using System.Data;
using System.Data.SqlClient;
using System.Linq;
using FireFormInterfaces.Forms2025;

namespace RalriTo.Forms2025;

/// <summary>
/// Instance fields hold the connection, the transaction and the Id lookup, and each Select, Update
/// or Delete replaces that lookup with one built from its own items.
/// </summary>
[FormType("1099-A")]
[FormYear(2025)]
[DataOperations()]
public class _1099_A_DatabaseOperations : IDatabaseOperations
{
	/// <summary>
	/// Copied from the IDatabaseConnection in SetConnection and used by every command built here.
	/// When the transaction is not null it is attached to each command, so all statements run
	/// inside it.
	/// </summary>
	SqlConnection _connection;
	SqlTransaction _transaction;
	Func<string?, string?> _encrypt;
	Func<string?, string?> _decrypt;

	/// <summary>
	/// Maps Id to the caller's own object for the current call, and ExecuteData uses it to find
	/// which object a result row belongs to. FillDictionary replaces it on each call rather than
	/// merging into it.
	/// </summary>
	private Dictionary<Int64, I_1099_A> _IdDataObjectDict = new();
	private Dictionary<Guid, I_1099_A> _ObjectIdDataObjectDict = new();

	public void SetEncryptionMethods(Func<string?, string?> encrypt, Func<string?, string?> decrypt)
	{
		_encrypt = encrypt;
		_decrypt = decrypt;
	}

	/// <summary>
	/// Copies the two references once, so later changes to the wrapper's Connection or Transaction
	/// are not seen here unless this is called again.
	/// </summary>
	public void SetConnection(IDatabaseConnection connection)
	{
		_connection = connection.Connection;
		_transaction = connection.Transaction;
	}

	public DatabaseOperationResult Select(List<object> dataItems)
	{
		CheckConnection();
		string sql = GetSelectSql();
		// Duplicate Ids among the items make ToDictionary throw here, outside the try in
		// ExecuteData, so that exception reaches the caller. Both ChangeListType calls yield the
		// same object references, so the objects in the lookup are the ones the caller passed in.
		FillDictionary(ChangeListType(dataItems));
		return ExecuteData(ChangeListType(dataItems), sql);
	}

	/// <summary>
	/// Inserts each I_1099_A item as a new row, using the Id the object already carries. Fewer than
	/// 1000 items go out in one command. From 1000 up, the list is split by ChunkBy(500) and each
	/// chunk is sent as its own command, one after another on the same connection and transaction.
	/// Example: 999 items make one command, while 1000 items take the chunked path.
	/// </summary>
	public DatabaseOperationResult Insert(List<object> dataItems)
	{
		CheckConnection();
		string sql = GetInsertSql();
		if (dataItems.Count < 1000)
		{
			return ExecuteSql(ChangeListType(dataItems), sql, _connection, _transaction);
		}

		// Each chunk is still sent after an earlier one fails, because results are only inspected
		// once the loop has ended.
		var chunkResults = new ConcurrentBag<DatabaseOperationResult>();
		var chunkedList = dataItems.ChunkBy(500);

		// Without a transaction each chunk commits by itself, so rows from chunks that succeeded
		// stay in the table even if another chunk fails.
		foreach (var chunk in chunkedList)
		{
			chunkResults.Add(ExecuteSql(ChangeListType(chunk), sql, _connection, _transaction));
		}

		// Returns the first failed result the bag yields. ConcurrentBag does not keep insertion
		// order, so when several chunks fail, which failure is returned is not fixed.
		foreach (var res in chunkResults)
		{
			if (!res.Success)
			{
				return res;
			}
		}

		// With no failure, any one success result stands for the whole batch. Every success is
		// built as (true, null, ""), so none carries per-chunk detail.
		chunkResults.TryTake(out var result);
		return result;
	}

	/// <summary>
	/// Overwrites every table-type column except Id on the stored rows whose Id matches an item;
	/// items with no matching row change nothing. Duplicate Ids make FillDictionary throw before
	/// any SQL runs.
	/// </summary>
	public DatabaseOperationResult Update(List<object> dataItems)
	{
		CheckConnection();
		string sql = GetUpdateSql();
		FillDictionary(ChangeListType(dataItems));
		return ExecuteSql(ChangeListType(dataItems), sql, _connection, _transaction);
	}

	public DatabaseOperationResult Delete(List<object> dataItems)
	{
		CheckConnection();
		string sql = GetDeleteSql();
		FillDictionary(ChangeListType(dataItems));
		return ExecuteSql(ChangeListType(dataItems), sql, _connection, _transaction);
	}

	/// <summary>
	/// Keeps only items whose runtime type implements I_1099_A and casts them, silently dropping
	/// the others. A null item throws at q.GetType().
	/// </summary>
	private List<I_1099_A> ChangeListType(List<object> objects)
	{
		Type type = typeof(I_1099_A);

		return objects
			.Where(q => type.IsAssignableFrom(q.GetType()))
			.Select(q => (I_1099_A)q)
			.ToList();
	}
	/// <summary>
	/// Applies the same filter as ChangeListType but returns the original objects uncast, so a
	/// caller can see which items this class would act on.
	/// </summary>
	public List<object> ExtractOperableItems(List<object> objects)
	{
		Type type = typeof(I_1099_A);

		return objects
			.Where(q => type.IsAssignableFrom(q.GetType()))
			.ToList();
	}


	/// <summary>
	/// Checks only _connection. A null transaction is allowed and means commands run outside any
	/// transaction.
	/// </summary>
	private void CheckConnection()
	{
		if (_connection is null)
		{
			throw new Exception("SetConnection must be called before other methods");
		}
	}

	private void ClearDictionaries()
	{
		_IdDataObjectDict.Clear();
	}
	/// <summary>
	/// Clears the old lookup and then replaces it with a dictionary built from this call's items,
	/// so no entry from an earlier call survives. Example: items with Ids 5 and 9 give a two-entry
	/// lookup, but a second item with Id 5 makes ToDictionary throw ArgumentException.
	/// </summary>
	private void FillDictionary(List<I_1099_A> dataItems)
	{
		ClearDictionaries();
		_IdDataObjectDict = dataItems.ToDictionary(x => x.Id, x => x);
	}

	private DatabaseOperationResult ExecuteData(List<I_1099_A> dataItems, string sql)
	{
		if (_connection.State == ConnectionState.Closed)
		{
			_connection.Open();
		}

		using var command = new SqlCommand();
		// SqlClient refuses to run a command on a connection that has a pending local transaction
		// unless the command carries that transaction, so it is attached whenever one was set.
		if (_transaction != null)
		{
			command.Transaction = _transaction;
		}
		command.Connection = _connection;
		command.CommandType = System.Data.CommandType.Text;
		command.CommandText = sql;

		DataTable parameterValue = GetDataIntoTableValue(dataItems);
		// TypeName must name the user-defined table type on the server. A structured parameter's
		// DataTable columns bind to that type by position, which is why GetDataIntoTableValue adds
		// them in column_id order.
		var parameter = new SqlParameter("@rows", SqlDbType.Structured) { Value = parameterValue, TypeName = "Forms2025.1099-A_tbl" };
		command.Parameters.Add(parameter);

		DatabaseOperationResult result;
		try
		{
			using var adapter = new SqlDataAdapter(command);
			var dataset = new DataSet();
			adapter.Fill(dataset);
			// The only result set is the SELECT, with one row for each stored row whose Id was
			// also sent in @rows.
			var dataTable = dataset.Tables[0];
			foreach (DataRow row in dataTable.Rows)
			{
				var data = FindDataObjectUsingDataRow(row);
				if (data is null)
				{
					// Reached if the server returns an Id that is not in the lookup. The throw is
					// caught below and becomes a failed result.
					throw new Exception("Value not found when mapping results");
				}

				FillObjectFromDataRow(row, data);
			}
			result = new DatabaseOperationResult(true, null, "");
		}
		catch (Exception ex)
		{
			result = new DatabaseOperationResult(false, ex, sql);
		}
		return result;
	}

	/// <summary>
	/// The (Int64) unboxing requires Id to come back as bigint; any other type throws
	/// InvalidCastException, which ExecuteData turns into a failed result. Returns null when the Id
	/// is not in the lookup.
	/// </summary>
	private I_1099_A FindDataObjectUsingDataRow(DataRow row)
	{
		Int64 id = (Int64)row["Id"];
		if (_IdDataObjectDict.ContainsKey(id))
		{
			return _IdDataObjectDict[id];
		}
		return null;
	}

	/// <summary>
	/// Writes only properties whose column is in the cached table-type list, which is the same list
	/// GetSelectSql used for its SELECT list, so every column read here is present in the row.
	/// Field&lt;T&gt; turns DBNull into null for these nullable targets. The column set is rebuilt
	/// for each row from the cached list, with no database call after the first fill.
	/// </summary>
	private void FillObjectFromDataRow(DataRow row, I_1099_A dataObject)
	{
		List<string> availableColumns = GetTableParameterColumnNames("Forms2025", "1099-A_tbl");
		HashSet<string> availableColumnSet = new();
		foreach (string col in availableColumns)
		{
			availableColumnSet.Add(col);
		}
		// Reassigns the same Id the row was matched by.
		dataObject.Id = (Int64)row["Id"];
		if (availableColumnSet.Contains("VOID_"))
		{
			dataObject.VOID_ = row.Field<Nullable<Boolean>>("VOID_");
		}
		if (availableColumnSet.Contains("Calendar_year_"))
		{
			dataObject.Calendar_year_ = row.Field<String?>("Calendar_year_");
		}
		if (availableColumnSet.Contains("CORRECTED_"))
		{
			dataObject.CORRECTED_ = row.Field<Nullable<Boolean>>("CORRECTED_");
		}
		if (availableColumnSet.Contains("Date_closing_"))
		{
			dataObject.Date_closing_ = row.Field<Nullable<DateTime>>("Date_closing_");
		}
		if (availableColumnSet.Contains("Account_number_"))
		{
			dataObject.Account_number_ = row.Field<String?>("Account_number_");
		}
		if (availableColumnSet.Contains("Gross_proceeds_"))
		{
			dataObject.Gross_proceeds_ = row.Field<Nullable<Decimal>>("Gross_proceeds_");
		}
		if (availableColumnSet.Contains("Description_property_"))
		{
			dataObject.Description_property_ = row.Field<String?>("Description_property_");
		}
		if (availableColumnSet.Contains("borrower_liable_"))
		{
			dataObject.borrower_liable_ = row.Field<Nullable<Boolean>>("borrower_liable_");
		}
		if (availableColumnSet.Contains("Balance_principal_"))
		{
			dataObject.Balance_principal_ = row.Field<Nullable<Decimal>>("Balance_principal_");
		}
		if (availableColumnSet.Contains("LENDERS_Name1_"))
		{
			dataObject.LENDERS_Name1_ = row.Field<String?>("LENDERS_Name1_");
		}
		if (availableColumnSet.Contains("LENDERS_Name2_"))
		{
			dataObject.LENDERS_Name2_ = row.Field<String?>("LENDERS_Name2_");
		}
		if (availableColumnSet.Contains("LENDERS_address1_"))
		{
			dataObject.LENDERS_address1_ = row.Field<String?>("LENDERS_address1_");
		}
		if (availableColumnSet.Contains("LENDERS_address2_"))
		{
			dataObject.LENDERS_address2_ = row.Field<String?>("LENDERS_address2_");
		}
		if (availableColumnSet.Contains("LENDERS_city_"))
		{
			dataObject.LENDERS_city_ = row.Field<String?>("LENDERS_city_");
		}
		if (availableColumnSet.Contains("LENDERS_state_"))
		{
			dataObject.LENDERS_state_ = row.Field<String?>("LENDERS_state_");
		}
		if (availableColumnSet.Contains("LENDERS_country_code_"))
		{
			dataObject.LENDERS_country_code_ = row.Field<String?>("LENDERS_country_code_");
		}
		if (availableColumnSet.Contains("LENDERS_ZIP_code_"))
		{
			dataObject.LENDERS_ZIP_code_ = row.Field<String?>("LENDERS_ZIP_code_");
		}
		if (availableColumnSet.Contains("LENDERS_telephone_number_"))
		{
			dataObject.LENDERS_telephone_number_ = row.Field<String?>("LENDERS_telephone_number_");
		}
		if (availableColumnSet.Contains("LENDERS_TIN_"))
		{
			dataObject.LENDERS_TIN_ = row.Field<String?>("LENDERS_TIN_");
		}
		if (availableColumnSet.Contains("BORROWERS_TIN_"))
		{
			dataObject.BORROWERS_TIN_ = row.Field<String?>("BORROWERS_TIN_");
		}
		if (availableColumnSet.Contains("BORROWERS_Name1_"))
		{
			dataObject.BORROWERS_Name1_ = row.Field<String?>("BORROWERS_Name1_");
		}
		if (availableColumnSet.Contains("BORROWERS_Name2_"))
		{
			dataObject.BORROWERS_Name2_ = row.Field<String?>("BORROWERS_Name2_");
		}
		if (availableColumnSet.Contains("BORROWERS_Address_"))
		{
			dataObject.BORROWERS_Address_ = row.Field<String?>("BORROWERS_Address_");
		}
		if (availableColumnSet.Contains("BORROWERS_city_"))
		{
			dataObject.BORROWERS_city_ = row.Field<String?>("BORROWERS_city_");
		}
		if (availableColumnSet.Contains("BORROWERS_state_"))
		{
			dataObject.BORROWERS_state_ = row.Field<String?>("BORROWERS_state_");
		}
		if (availableColumnSet.Contains("BORROWERS_country_"))
		{
			dataObject.BORROWERS_country_ = row.Field<String?>("BORROWERS_country_");
		}
		if (availableColumnSet.Contains("BORROWERS_ZIP_"))
		{
			dataObject.BORROWERS_ZIP_ = row.Field<String?>("BORROWERS_ZIP_");
		}
		if (availableColumnSet.Contains("LENDERS_email_"))
		{
			dataObject.LENDERS_email_ = row.Field<String?>("LENDERS_email_");
		}
		if (availableColumnSet.Contains("BORROWERS_email_"))
		{
			dataObject.BORROWERS_email_ = row.Field<String?>("BORROWERS_email_");
		}
		if (availableColumnSet.Contains("BORROWERS_phone_"))
		{
			dataObject.BORROWERS_phone_ = row.Field<String?>("BORROWERS_phone_");
		}
	}

	private DatabaseOperationResult ExecuteSql(List<I_1099_A> dataItems, string sql, SqlConnection connection, SqlTransaction transaction)
	{
		if (connection.State == ConnectionState.Closed)
		{
			connection.Open();
		}

		using var command = new SqlCommand();
		// Attached for the same reason as in ExecuteData: a command on a connection with a pending
		// transaction must carry it.
		if (transaction != null)
		{
			command.Transaction = transaction;
		}
		command.Connection = connection;
		command.CommandType = System.Data.CommandType.Text;
		command.CommandText = sql;

		DataTable parameterValue = GetDataIntoTableValue(dataItems);
		// Same table type as the select, so all four operations pack @rows identically.
		var parameter = new SqlParameter("@rows", SqlDbType.Structured) { Value = parameterValue, TypeName = "Forms2025.1099-A_tbl" };
		command.Parameters.Add(parameter);

		DatabaseOperationResult result;
		try
		{
			command.ExecuteNonQuery();
			result = new DatabaseOperationResult(true, null, "");
		}
		catch (Exception ex)
		{
			result = new DatabaseOperationResult(false, ex, sql);
		}
		return result;
	}

	private DataTable GetDataIntoTableValue(List<I_1099_A> dataItems)
	{
		DataTable dataTable = new DataTable();
		// Attached before any value is set, so the handler sees every assignment made below.
		dataTable.ColumnChanging += TableValueColumns.NullAsDBNull;

		// Amounts and dates get typed columns, so the server gets their values and not text in the
		// user's culture. The other columns hold strings, and the server converts them to the table
		// type's column types.
		List<string> availableColumns = GetTableParameterColumnNames("Forms2025", "1099-A_tbl");
		HashSet<string> availableColumnSet = new();
		foreach (string col in availableColumns)
		{
			// This order is what the server matches against the table type, since structured
			// parameters bind by position. GetTableParameterColumnNames orders by column_id for
			// exactly this reason.
			dataTable.Columns.Add(col, TableValueColumns.ColumnType(typeof(I_1099_A), col));
			availableColumnSet.Add(col);
		}

		foreach (var dataObject in dataItems)
		{
			var row = dataTable.NewRow();
			// Written without a check, so the table type must have an Id column, or this indexer
			// throws ArgumentException.
			row["Id"] = dataObject.Id;
			if (availableColumnSet.Contains("VOID_"))
			{
				// Nullable bool and decimal values are tested, and DBNull is written explicitly
				// when they are null. The string and date properties below are assigned directly,
				// so a null there goes through the ColumnChanging handler attached above.
				if (dataObject.VOID_ != null)
				{
					row["VOID_"] = dataObject.VOID_;
				}
				else
				{
					row["VOID_"] = DBNull.Value;
				}
			}
			if (availableColumnSet.Contains("CORRECTED_"))
			{
				if (dataObject.CORRECTED_ != null)
				{
					row["CORRECTED_"] = dataObject.CORRECTED_;
				}
				else
				{
					row["CORRECTED_"] = DBNull.Value;
				}
			}
			if (availableColumnSet.Contains("Date_closing_"))
			{
				// Assigned directly like the strings, so a null date also passes through that
				// handler.
				row["Date_closing_"] = dataObject.Date_closing_;
			}
			if (availableColumnSet.Contains("Account_number_"))
			{
				row["Account_number_"] = dataObject.Account_number_;
			}
			if (availableColumnSet.Contains("Gross_proceeds_"))
			{
				if (dataObject.Gross_proceeds_ != null)
				{
					row["Gross_proceeds_"] = dataObject.Gross_proceeds_;
				}
				else
				{
					row["Gross_proceeds_"] = DBNull.Value;
				}
			}
			if (availableColumnSet.Contains("Description_property_"))
			{
				row["Description_property_"] = dataObject.Description_property_;
			}
			if (availableColumnSet.Contains("borrower_liable_"))
			{
				if (dataObject.borrower_liable_ != null)
				{
					row["borrower_liable_"] = dataObject.borrower_liable_;
				}
				else
				{
					row["borrower_liable_"] = DBNull.Value;
				}
			}
			if (availableColumnSet.Contains("Balance_principal_"))
			{
				if (dataObject.Balance_principal_ != null)
				{
					row["Balance_principal_"] = dataObject.Balance_principal_;
				}
				else
				{
					row["Balance_principal_"] = DBNull.Value;
				}
			}
			if (availableColumnSet.Contains("LENDERS_Name1_"))
			{
				row["LENDERS_Name1_"] = dataObject.LENDERS_Name1_;
			}
			if (availableColumnSet.Contains("LENDERS_Name2_"))
			{
				row["LENDERS_Name2_"] = dataObject.LENDERS_Name2_;
			}
			if (availableColumnSet.Contains("LENDERS_address1_"))
			{
				row["LENDERS_address1_"] = dataObject.LENDERS_address1_;
			}
			if (availableColumnSet.Contains("LENDERS_address2_"))
			{
				row["LENDERS_address2_"] = dataObject.LENDERS_address2_;
			}
			if (availableColumnSet.Contains("LENDERS_city_"))
			{
				row["LENDERS_city_"] = dataObject.LENDERS_city_;
			}
			if (availableColumnSet.Contains("LENDERS_state_"))
			{
				row["LENDERS_state_"] = dataObject.LENDERS_state_;
			}
			if (availableColumnSet.Contains("LENDERS_country_code_"))
			{
				row["LENDERS_country_code_"] = dataObject.LENDERS_country_code_;
			}
			if (availableColumnSet.Contains("LENDERS_ZIP_code_"))
			{
				row["LENDERS_ZIP_code_"] = dataObject.LENDERS_ZIP_code_;
			}
			if (availableColumnSet.Contains("LENDERS_telephone_number_"))
			{
				row["LENDERS_telephone_number_"] = dataObject.LENDERS_telephone_number_;
			}
			if (availableColumnSet.Contains("LENDERS_TIN_"))
			{
				row["LENDERS_TIN_"] = dataObject.LENDERS_TIN_;
			}
			if (availableColumnSet.Contains("BORROWERS_TIN_"))
			{
				row["BORROWERS_TIN_"] = dataObject.BORROWERS_TIN_;
			}
			if (availableColumnSet.Contains("BORROWERS_Name1_"))
			{
				row["BORROWERS_Name1_"] = dataObject.BORROWERS_Name1_;
			}
			if (availableColumnSet.Contains("BORROWERS_Name2_"))
			{
				row["BORROWERS_Name2_"] = dataObject.BORROWERS_Name2_;
			}
			if (availableColumnSet.Contains("BORROWERS_Address_"))
			{
				row["BORROWERS_Address_"] = dataObject.BORROWERS_Address_;
			}
			if (availableColumnSet.Contains("BORROWERS_city_"))
			{
				row["BORROWERS_city_"] = dataObject.BORROWERS_city_;
			}
			if (availableColumnSet.Contains("BORROWERS_state_"))
			{
				row["BORROWERS_state_"] = dataObject.BORROWERS_state_;
			}
			if (availableColumnSet.Contains("BORROWERS_country_"))
			{
				row["BORROWERS_country_"] = dataObject.BORROWERS_country_;
			}
			if (availableColumnSet.Contains("BORROWERS_ZIP_"))
			{
				row["BORROWERS_ZIP_"] = dataObject.BORROWERS_ZIP_;
			}
			if (availableColumnSet.Contains("LENDERS_email_"))
			{
				row["LENDERS_email_"] = dataObject.LENDERS_email_;
			}
			if (availableColumnSet.Contains("BORROWERS_email_"))
			{
				row["BORROWERS_email_"] = dataObject.BORROWERS_email_;
			}
			if (availableColumnSet.Contains("BORROWERS_phone_"))
			{
				row["BORROWERS_phone_"] = dataObject.BORROWERS_phone_;
			}
			if (availableColumnSet.Contains("Calendar_year_"))
			{
				row["Calendar_year_"] = dataObject.Calendar_year_;
			}
			dataTable.Rows.Add(row);
		}
		return dataTable;
	}

	private string GetInsertSql()
	{
		List<string> availableColumns = GetTableParameterColumnNames("Forms2025", "1099-A_tbl");
		HashSet<string> availableColumnSet = new();
		foreach (string col in availableColumns)
		{
			availableColumnSet.Add(col);
		}
		string sql = "INSERT INTO [Forms2025].[1099-A] (";
		string sqlValues = ") SELECT ";
		sql += "[Id], ";
		sqlValues += "[Id], ";
		if (availableColumnSet.Contains("VOID_"))
		{
			sql += "[VOID_], ";
			sqlValues += "[VOID_], ";
		}
		if (availableColumnSet.Contains("CORRECTED_"))
		{
			sql += "[CORRECTED_], ";
			sqlValues += "[CORRECTED_], ";
		}
		if (availableColumnSet.Contains("Date_closing_"))
		{
			sql += "[Date_closing_], ";
			sqlValues += "[Date_closing_], ";
		}
		if (availableColumnSet.Contains("Account_number_"))
		{
			sql += "[Account_number_], ";
			sqlValues += "[Account_number_], ";
		}
		if (availableColumnSet.Contains("Gross_proceeds_"))
		{
			sql += "[Gross_proceeds_], ";
			sqlValues += "[Gross_proceeds_], ";
		}
		if (availableColumnSet.Contains("Description_property_"))
		{
			sql += "[Description_property_], ";
			sqlValues += "[Description_property_], ";
		}
		if (availableColumnSet.Contains("borrower_liable_"))
		{
			sql += "[borrower_liable_], ";
			sqlValues += "[borrower_liable_], ";
		}
		if (availableColumnSet.Contains("Balance_principal_"))
		{
			sql += "[Balance_principal_], ";
			sqlValues += "[Balance_principal_], ";
		}
		if (availableColumnSet.Contains("LENDERS_Name1_"))
		{
			sql += "[LENDERS_Name1_], ";
			sqlValues += "[LENDERS_Name1_], ";
		}
		if (availableColumnSet.Contains("LENDERS_Name2_"))
		{
			sql += "[LENDERS_Name2_], ";
			sqlValues += "[LENDERS_Name2_], ";
		}
		if (availableColumnSet.Contains("LENDERS_address1_"))
		{
			sql += "[LENDERS_address1_], ";
			sqlValues += "[LENDERS_address1_], ";
		}
		if (availableColumnSet.Contains("LENDERS_address2_"))
		{
			sql += "[LENDERS_address2_], ";
			sqlValues += "[LENDERS_address2_], ";
		}
		if (availableColumnSet.Contains("LENDERS_city_"))
		{
			sql += "[LENDERS_city_], ";
			sqlValues += "[LENDERS_city_], ";
		}
		if (availableColumnSet.Contains("LENDERS_state_"))
		{
			sql += "[LENDERS_state_], ";
			sqlValues += "[LENDERS_state_], ";
		}
		if (availableColumnSet.Contains("LENDERS_country_code_"))
		{
			sql += "[LENDERS_country_code_], ";
			sqlValues += "[LENDERS_country_code_], ";
		}
		if (availableColumnSet.Contains("LENDERS_ZIP_code_"))
		{
			sql += "[LENDERS_ZIP_code_], ";
			sqlValues += "[LENDERS_ZIP_code_], ";
		}
		if (availableColumnSet.Contains("LENDERS_telephone_number_"))
		{
			sql += "[LENDERS_telephone_number_], ";
			sqlValues += "[LENDERS_telephone_number_], ";
		}
		if (availableColumnSet.Contains("LENDERS_TIN_"))
		{
			sql += "[LENDERS_TIN_], ";
			sqlValues += "[LENDERS_TIN_], ";
		}
		if (availableColumnSet.Contains("BORROWERS_TIN_"))
		{
			sql += "[BORROWERS_TIN_], ";
			sqlValues += "[BORROWERS_TIN_], ";
		}
		if (availableColumnSet.Contains("BORROWERS_Name1_"))
		{
			sql += "[BORROWERS_Name1_], ";
			sqlValues += "[BORROWERS_Name1_], ";
		}
		if (availableColumnSet.Contains("BORROWERS_Name2_"))
		{
			sql += "[BORROWERS_Name2_], ";
			sqlValues += "[BORROWERS_Name2_], ";
		}
		if (availableColumnSet.Contains("BORROWERS_Address_"))
		{
			sql += "[BORROWERS_Address_], ";
			sqlValues += "[BORROWERS_Address_], ";
		}
		if (availableColumnSet.Contains("BORROWERS_city_"))
		{
			sql += "[BORROWERS_city_], ";
			sqlValues += "[BORROWERS_city_], ";
		}
		if (availableColumnSet.Contains("BORROWERS_state_"))
		{
			sql += "[BORROWERS_state_], ";
			sqlValues += "[BORROWERS_state_], ";
		}
		if (availableColumnSet.Contains("BORROWERS_country_"))
		{
			sql += "[BORROWERS_country_], ";
			sqlValues += "[BORROWERS_country_], ";
		}
		if (availableColumnSet.Contains("BORROWERS_ZIP_"))
		{
			sql += "[BORROWERS_ZIP_], ";
			sqlValues += "[BORROWERS_ZIP_], ";
		}
		if (availableColumnSet.Contains("LENDERS_email_"))
		{
			sql += "[LENDERS_email_], ";
			sqlValues += "[LENDERS_email_], ";
		}
		if (availableColumnSet.Contains("BORROWERS_email_"))
		{
			sql += "[BORROWERS_email_], ";
			sqlValues += "[BORROWERS_email_], ";
		}
		if (availableColumnSet.Contains("BORROWERS_phone_"))
		{
			sql += "[BORROWERS_phone_], ";
			sqlValues += "[BORROWERS_phone_], ";
		}
		if (availableColumnSet.Contains("Calendar_year_"))
		{
			sql += "[Calendar_year_], ";
			sqlValues += "[Calendar_year_], ";
		}
		// Each appended piece ends in ", ", so cutting two characters from both strings drops
		// exactly the last separator.
		sql = sql.Substring(0, sql.Length - 2);
		sqlValues = sqlValues.Substring(0, sqlValues.Length - 2);
		return sql + sqlValues + " FROM @rows";
	}

	private string GetUpdateSql()
	{
		List<string> availableColumns = GetTableParameterColumnNames("Forms2025", "1099-A_tbl");
		HashSet<string> availableColumnSet = new();
		foreach (string col in availableColumns)
		{
			availableColumnSet.Add(col);
		}
		string sql = "UPDATE a SET ";
		string leftSql = " FROM [Forms2025].[1099-A] a INNER JOIN @rows b ";
		string rightSql = "ON a.[Id] = b.Id";
		if (availableColumnSet.Contains("VOID_"))
		{
			sql += "a.[VOID_] = b.[VOID_], ";
		}
		if (availableColumnSet.Contains("CORRECTED_"))
		{
			sql += "a.[CORRECTED_] = b.[CORRECTED_], ";
		}
		if (availableColumnSet.Contains("Date_closing_"))
		{
			sql += "a.[Date_closing_] = b.[Date_closing_], ";
		}
		if (availableColumnSet.Contains("Account_number_"))
		{
			sql += "a.[Account_number_] = b.[Account_number_], ";
		}
		if (availableColumnSet.Contains("Gross_proceeds_"))
		{
			sql += "a.[Gross_proceeds_] = b.[Gross_proceeds_], ";
		}
		if (availableColumnSet.Contains("Description_property_"))
		{
			sql += "a.[Description_property_] = b.[Description_property_], ";
		}
		if (availableColumnSet.Contains("borrower_liable_"))
		{
			sql += "a.[borrower_liable_] = b.[borrower_liable_], ";
		}
		if (availableColumnSet.Contains("Balance_principal_"))
		{
			sql += "a.[Balance_principal_] = b.[Balance_principal_], ";
		}
		if (availableColumnSet.Contains("LENDERS_Name1_"))
		{
			sql += "a.[LENDERS_Name1_] = b.[LENDERS_Name1_], ";
		}
		if (availableColumnSet.Contains("LENDERS_Name2_"))
		{
			sql += "a.[LENDERS_Name2_] = b.[LENDERS_Name2_], ";
		}
		if (availableColumnSet.Contains("LENDERS_address1_"))
		{
			sql += "a.[LENDERS_address1_] = b.[LENDERS_address1_], ";
		}
		if (availableColumnSet.Contains("LENDERS_address2_"))
		{
			sql += "a.[LENDERS_address2_] = b.[LENDERS_address2_], ";
		}
		if (availableColumnSet.Contains("LENDERS_city_"))
		{
			sql += "a.[LENDERS_city_] = b.[LENDERS_city_], ";
		}
		if (availableColumnSet.Contains("LENDERS_state_"))
		{
			sql += "a.[LENDERS_state_] = b.[LENDERS_state_], ";
		}
		if (availableColumnSet.Contains("LENDERS_country_code_"))
		{
			sql += "a.[LENDERS_country_code_] = b.[LENDERS_country_code_], ";
		}
		if (availableColumnSet.Contains("LENDERS_ZIP_code_"))
		{
			sql += "a.[LENDERS_ZIP_code_] = b.[LENDERS_ZIP_code_], ";
		}
		if (availableColumnSet.Contains("LENDERS_telephone_number_"))
		{
			sql += "a.[LENDERS_telephone_number_] = b.[LENDERS_telephone_number_], ";
		}
		if (availableColumnSet.Contains("LENDERS_TIN_"))
		{
			sql += "a.[LENDERS_TIN_] = b.[LENDERS_TIN_], ";
		}
		if (availableColumnSet.Contains("BORROWERS_TIN_"))
		{
			sql += "a.[BORROWERS_TIN_] = b.[BORROWERS_TIN_], ";
		}
		if (availableColumnSet.Contains("BORROWERS_Name1_"))
		{
			sql += "a.[BORROWERS_Name1_] = b.[BORROWERS_Name1_], ";
		}
		if (availableColumnSet.Contains("BORROWERS_Name2_"))
		{
			sql += "a.[BORROWERS_Name2_] = b.[BORROWERS_Name2_], ";
		}
		if (availableColumnSet.Contains("BORROWERS_Address_"))
		{
			sql += "a.[BORROWERS_Address_] = b.[BORROWERS_Address_], ";
		}
		if (availableColumnSet.Contains("BORROWERS_city_"))
		{
			sql += "a.[BORROWERS_city_] = b.[BORROWERS_city_], ";
		}
		if (availableColumnSet.Contains("BORROWERS_state_"))
		{
			sql += "a.[BORROWERS_state_] = b.[BORROWERS_state_], ";
		}
		if (availableColumnSet.Contains("BORROWERS_country_"))
		{
			sql += "a.[BORROWERS_country_] = b.[BORROWERS_country_], ";
		}
		if (availableColumnSet.Contains("BORROWERS_ZIP_"))
		{
			sql += "a.[BORROWERS_ZIP_] = b.[BORROWERS_ZIP_], ";
		}
		if (availableColumnSet.Contains("LENDERS_email_"))
		{
			sql += "a.[LENDERS_email_] = b.[LENDERS_email_], ";
		}
		if (availableColumnSet.Contains("BORROWERS_email_"))
		{
			sql += "a.[BORROWERS_email_] = b.[BORROWERS_email_], ";
		}
		if (availableColumnSet.Contains("BORROWERS_phone_"))
		{
			sql += "a.[BORROWERS_phone_] = b.[BORROWERS_phone_], ";
		}
		if (availableColumnSet.Contains("Calendar_year_"))
		{
			sql += "a.[Calendar_year_] = b.[Calendar_year_], ";
		}
		// The trim expects at least one assignment to have been appended, so the table type needs
		// a column besides Id. With Id alone, the two characters cut would come from "SET ".
		sql = sql.Substring(0, sql.Length - 2);
		return sql + leftSql + rightSql;
	}

	private string GetSelectSql()
	{
		List<string> availableColumns = GetTableParameterColumnNames("Forms2025", "1099-A_tbl");
		HashSet<string> availableColumnSet = new();
		foreach (string col in availableColumns)
		{
			availableColumnSet.Add(col);
		}
		string sql = "SELECT a.[Id], ";
		string leftSql = " FROM [Forms2025].[1099-A] a INNER JOIN @rows b ";
		string rightSql = "ON a.[Id] = b.Id";
		if (availableColumnSet.Contains("VOID_"))
		{
			sql += "a.[VOID_], ";
		}
		if (availableColumnSet.Contains("CORRECTED_"))
		{
			sql += "a.[CORRECTED_], ";
		}
		if (availableColumnSet.Contains("Date_closing_"))
		{
			sql += "a.[Date_closing_], ";
		}
		if (availableColumnSet.Contains("Account_number_"))
		{
			sql += "a.[Account_number_], ";
		}
		if (availableColumnSet.Contains("Gross_proceeds_"))
		{
			sql += "a.[Gross_proceeds_], ";
		}
		if (availableColumnSet.Contains("Description_property_"))
		{
			sql += "a.[Description_property_], ";
		}
		if (availableColumnSet.Contains("borrower_liable_"))
		{
			sql += "a.[borrower_liable_], ";
		}
		if (availableColumnSet.Contains("Balance_principal_"))
		{
			sql += "a.[Balance_principal_], ";
		}
		if (availableColumnSet.Contains("LENDERS_Name1_"))
		{
			sql += "a.[LENDERS_Name1_], ";
		}
		if (availableColumnSet.Contains("LENDERS_Name2_"))
		{
			sql += "a.[LENDERS_Name2_], ";
		}
		if (availableColumnSet.Contains("LENDERS_address1_"))
		{
			sql += "a.[LENDERS_address1_], ";
		}
		if (availableColumnSet.Contains("LENDERS_address2_"))
		{
			sql += "a.[LENDERS_address2_], ";
		}
		if (availableColumnSet.Contains("LENDERS_city_"))
		{
			sql += "a.[LENDERS_city_], ";
		}
		if (availableColumnSet.Contains("LENDERS_state_"))
		{
			sql += "a.[LENDERS_state_], ";
		}
		if (availableColumnSet.Contains("LENDERS_country_code_"))
		{
			sql += "a.[LENDERS_country_code_], ";
		}
		if (availableColumnSet.Contains("LENDERS_ZIP_code_"))
		{
			sql += "a.[LENDERS_ZIP_code_], ";
		}
		if (availableColumnSet.Contains("LENDERS_telephone_number_"))
		{
			sql += "a.[LENDERS_telephone_number_], ";
		}
		if (availableColumnSet.Contains("LENDERS_TIN_"))
		{
			sql += "a.[LENDERS_TIN_], ";
		}
		if (availableColumnSet.Contains("BORROWERS_TIN_"))
		{
			sql += "a.[BORROWERS_TIN_], ";
		}
		if (availableColumnSet.Contains("BORROWERS_Name1_"))
		{
			sql += "a.[BORROWERS_Name1_], ";
		}
		if (availableColumnSet.Contains("BORROWERS_Name2_"))
		{
			sql += "a.[BORROWERS_Name2_], ";
		}
		if (availableColumnSet.Contains("BORROWERS_Address_"))
		{
			sql += "a.[BORROWERS_Address_], ";
		}
		if (availableColumnSet.Contains("BORROWERS_city_"))
		{
			sql += "a.[BORROWERS_city_], ";
		}
		if (availableColumnSet.Contains("BORROWERS_state_"))
		{
			sql += "a.[BORROWERS_state_], ";
		}
		if (availableColumnSet.Contains("BORROWERS_country_"))
		{
			sql += "a.[BORROWERS_country_], ";
		}
		if (availableColumnSet.Contains("BORROWERS_ZIP_"))
		{
			sql += "a.[BORROWERS_ZIP_], ";
		}
		if (availableColumnSet.Contains("LENDERS_email_"))
		{
			sql += "a.[LENDERS_email_], ";
		}
		if (availableColumnSet.Contains("BORROWERS_email_"))
		{
			sql += "a.[BORROWERS_email_], ";
		}
		if (availableColumnSet.Contains("BORROWERS_phone_"))
		{
			sql += "a.[BORROWERS_phone_], ";
		}
		if (availableColumnSet.Contains("Calendar_year_"))
		{
			sql += "a.[Calendar_year_], ";
		}
		sql = sql.Substring(0, sql.Length - 2);
		return sql + leftSql + rightSql;
	}

	private string GetDeleteSql()
	{
		string sql = "DELETE a ";
		string leftSql = "FROM [Forms2025].[1099-A] a INNER JOIN @rows b ";
		string rightSql = "ON a.[Id] = b.Id";
		return sql + leftSql + rightSql;
	}

	/// <summary>
	/// Static, so one cache serves every instance in the process. It is filled by the first query
	/// that returns columns and is never refreshed.
	/// </summary>
	static List<String> _tableColumnNames = new();

	/// <summary>
	/// Returns the cached list whenever it is non-empty, whatever schemaName and tableTypeName are
	/// passed, and hands callers the cached list itself rather than a copy. It uses _connection
	/// directly, so SetConnection must have run before the first call.
	/// </summary>
	public List<string> GetTableParameterColumnNames(string schemaName, string tableTypeName)
	{
		if (null != _tableColumnNames && _tableColumnNames.Count > 0)
		{
			return _tableColumnNames;
		}
		if (_connection.State == ConnectionState.Closed)
		{
			_connection.Open();
		}
		List<string> columnNames = new();
		// ORDER BY c.column_id gives the table type's declared column order, which the DataTable
		// built for @rows must follow.
		string sql = @"SELECT c.name AS ColumnName
                FROM sys.table_types tt
                	INNER JOIN sys.columns c ON c.object_id = tt.type_table_object_id
                	INNER JOIN sys.schemas s ON tt.schema_id=s.schema_id
                WHERE tt.name=@tableTypeName
                	AND s.name=@schemaName
                	ORDER BY tt.name, c.column_id";
		using var command = new SqlCommand();
		if (_transaction != null)
		{
			command.Transaction = _transaction;
		}
		command.Connection = _connection;
		command.CommandType = System.Data.CommandType.Text;
		command.CommandText = sql;
		command.Parameters.AddWithValue("tableTypeName", tableTypeName);
		command.Parameters.AddWithValue("schemaName", schemaName);

		using var adapter = new SqlDataAdapter(command);
		var dataset = new DataSet();
		adapter.Fill(dataset);
		var dataTable = dataset.Tables[0];
		foreach (DataRow row in dataTable.Rows)
		{
			columnNames.Add(row["ColumnName"].ToString());
		}
		// Assigned even when no columns came back. The Count check at the top then sends the next
		// call to the database again instead of returning an empty cache.
		_tableColumnNames = columnNames;
		return columnNames;
	}
}
