/*
 * Moves batches of 1099-PATR form objects between memory and the [Forms2026].[1099-PATR] table by
 * packing them into a table-valued parameter @rows of type Forms2026.1099-PATR_tbl. SetConnection
 * must run first, and Select, Insert, Update and Delete each call CheckConnection before doing
 * anything else. Each of these builds its SQL text from the table type's column list and fills a
 * DataTable from the objects. It then runs one command per batch, or one per chunk for large
 * inserts. The column list is read once from the SQL Server catalog and cached in a static field,
 * so the SQL text, the DataTable layout and the result mapping all follow the same column set.
 * Select also keys the batch by Id and writes the returned row values back into the same objects,
 * while errors raised while a command runs come back as a DatabaseOperationResult instead of an
 * exception.
 */
using System;
using System.Collections.Concurrent;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;
using System.Linq;
using FireFormInterfaces;

namespace RalriTo.Forms2026;

/// <summary>
/// The attributes tag the class with a form type and a year next to DataOperations. The instance
/// keeps a connection, an optional transaction and a per-call map of objects by Id, all set or
/// rebuilt by the public methods below.
/// </summary>
[DataOperations]
[FormType("1099-PATR")]
[FormYear(2026)]
public class _1099_PATR_DatabaseOperations : IDatabaseOperations
{
    /// <summary>
    /// Assigned only by SetConnection; Select, Insert, Update and Delete all call CheckConnection,
    /// which throws while this is still null.
    /// </summary>
    private SqlConnection _connection;

    /// <summary>
    /// When non-null it is attached to every command built here, including the catalog query,
    /// because a SqlCommand on a connection with a pending local transaction must carry that
    /// transaction or execution fails.
    /// </summary>
    private SqlTransaction? _transaction;

    /// <summary>
    /// Maps each Id in the current batch to the caller's own object so Select can write returned
    /// columns into those same instances; Select, Update and Delete rebuild it through
    /// FillDictionary, while Insert leaves it as it is.
    /// </summary>
    private Dictionary<long, FireFormInterfaces.Forms2026.I_1099_PATR> _IdDataObjectDict = new();
    private Dictionary<Guid, FireFormInterfaces.Forms2026.I_1099_PATR> _ObjectIdDataObjectDict = new();
    /// <summary>
    /// Static, so a single cached column list is shared by every instance in the process; it is
    /// filled by the first GetTableParameterColumnNames call that finds columns and reused from
    /// then on.
    /// </summary>
    private static List<string> _tableColumnNames = new();
    private Func<string, string>? _encrypt = null;
    private Func<string, string>? _decrypt = null;

    private delegate void SetSqlParameters(SqlParameterCollection parameters, FireFormInterfaces.Forms2026.I_1099_PATR data);

    public void SetEncryptionMethods(Func<string, string>? encrypt, Func<string, string>? decrypt)
    {
        this._encrypt = encrypt;
        this._decrypt = decrypt;
    }

    /// <summary>
    /// Takes both the connection and the transaction from the wrapper; a null Transaction means
    /// commands run outside any transaction. The connection is not opened here, because the
    /// execution paths open it on demand when its state is Closed.
    /// </summary>
    public void SetConnection(IDatabaseConnection connection)
    {
        this._connection = connection.Connection;
        this._transaction = connection.Transaction;
    }

    public DatabaseOperationResult Select(List<object> dataItems)
    {
        CheckConnection();
        string sql = GetSelectSql();
        // ChangeListType runs twice and yields two lists holding the same object references, so
        // the map and the table parameter refer to the same instances. A repeated Id makes
        // ToDictionary throw here, outside ExecuteData's try, so that exception reaches the
        // caller.
        FillDictionary(ChangeListType(dataItems));
        return ExecuteData(ChangeListType(dataItems), sql);
    }

    public DatabaseOperationResult Insert(List<object> dataItems)
    {
        CheckConnection();
        var sql = GetInsertSql();

        // Below 1000 items, one command carries the whole batch. For example, 999 items take a
        // single call, while exactly 1000 items take the chunked path.
        if (dataItems.Count < 1000)
        {
            return ExecuteSql(ChangeListType(dataItems), sql, this._connection, this._transaction);
        }
        else
        {
            var connectionString = _connection.ConnectionString;
            var results = new ConcurrentBag<DatabaseOperationResult>();
            // Each chunk from ChunkBy(500) is a List<object> that goes through ChangeListType and
            // is sent as its own command on the same connection and transaction, one chunk after
            // another.
            var chunks = dataItems.ChunkBy(500);
            // Every chunk is executed before any result is inspected, so a failed early chunk does
            // not stop later chunks from running. Nothing here commits or rolls back the
            // transaction, which stays with its owner.
            foreach (var chunk in chunks)
            {
                var chunkResult = ExecuteSql(ChangeListType(chunk), sql, this._connection, this._transaction);
                results.Add(chunkResult);
            }

            // Returns the first unsuccessful result found in the bag, with its exception and SQL
            // text. ConcurrentBag does not keep insertion order, so when several chunks fail,
            // which failure is returned is not fixed.
            foreach (var res in results)
            {
                if (!res.Success)
                {
                    return res;
                }
            }

            // Reached only when every chunk succeeded; any one of the equal success results is
            // taken out and returned.
            results.TryTake(out var successResult);
            return successResult!;
        }
    }

    /// <summary>
    /// Overwrites every table-type column except Id in the table rows whose Id matches an item. An
    /// item with no matching row changes nothing and still yields success. FillDictionary runs
    /// first, so a repeated Id throws to the caller before any SQL executes.
    /// </summary>
    public DatabaseOperationResult Update(List<object> dataItems)
    {
        CheckConnection();
        var sql = GetUpdateSql();
        FillDictionary(ChangeListType(dataItems));
        return ExecuteSql(ChangeListType(dataItems), sql, this._connection, this._transaction);
    }

    /// <summary>
    /// Removes the table rows whose Id appears in the batch. Only Id takes part in the join, yet
    /// the full table parameter with every column is still built and sent.
    /// </summary>
    public DatabaseOperationResult Delete(List<object> dataItems)
    {
        CheckConnection();
        string sql = GetDeleteSql();
        FillDictionary(ChangeListType(dataItems));
        return ExecuteSql(ChangeListType(dataItems), sql, this._connection, this._transaction);
    }

    /// <summary>
    /// Keeps only items that implement the form interface and casts them, in their original order.
    /// For example, a list of three where one entry is a string yields two items, and the string is
    /// dropped silently. A null entry throws NullReferenceException at GetType.
    /// </summary>
    private List<FireFormInterfaces.Forms2026.I_1099_PATR> ChangeListType(List<object> objects)
    {
        Type type = typeof(FireFormInterfaces.Forms2026.I_1099_PATR);
        return objects.Where(x => type.IsAssignableFrom(x.GetType())).Select(x => (FireFormInterfaces.Forms2026.I_1099_PATR)x).ToList();
    }

    /// <summary>
    /// Applies the same filter as ChangeListType but leaves the items typed as object, so the same
    /// null behaviour applies. A mixed list comes back holding only the form items.
    /// </summary>
    public List<object> ExtractOperableItems(List<object> objects)
    {
        Type type = typeof(FireFormInterfaces.Forms2026.I_1099_PATR);
        return objects.Where(x => type.IsAssignableFrom(x.GetType())).ToList();
    }

    /// <summary>
    /// Checks only that a connection was supplied, not that it is open or usable; opening happens
    /// later, in the execution methods.
    /// </summary>
    private void CheckConnection()
    {
        if (this._connection != null)
        {
            return;
        }

        throw new Exception("SetConnection must be called before other methods");
    }

    /// <summary>
    /// Empties the current Id map in place; FillDictionary then replaces it with a new dictionary.
    /// </summary>
    private void ClearDictionaries()
    {
        this._IdDataObjectDict.Clear();
    }

    /// <summary>
    /// Afterwards the map holds exactly the items of the current batch, so lookups in ExecuteData
    /// never match objects from an earlier call. ToDictionary throws ArgumentException on a
    /// repeated Id, for example two items that both have Id 7.
    /// </summary>
    private void FillDictionary(List<FireFormInterfaces.Forms2026.I_1099_PATR> dataItems)
    {
        ClearDictionaries();
        this._IdDataObjectDict = dataItems.ToDictionary(x => x.Id, x => x);
    }

    /// <summary>
    /// Used only by Select: runs the query through a SqlDataAdapter and copies each returned row
    /// into the object with the same Id. Rows are handled in result order, so if mapping fails
    /// partway through, the objects updated before the failure keep their new values.
    /// </summary>
    private DatabaseOperationResult ExecuteData(List<FireFormInterfaces.Forms2026.I_1099_PATR> dataItems, string sql)
    {
        // A connection in the Closed state is opened here and left open afterwards; in any other
        // state, such as Open, it is used as it is.
        if (this._connection.State == System.Data.ConnectionState.Closed)
        {
            this._connection.Open();
        }

        using var command = new SqlCommand();
        // Attaching the transaction keeps the SELECT inside the caller's transaction, so it sees
        // that transaction's uncommitted writes. Without it, a pending transaction on the
        // connection would make execution fail.
        if (this._transaction != null)
        {
            command.Transaction = this._transaction;
        }

        command.Connection = this._connection;
        command.CommandType = CommandType.Text;
        command.CommandText = sql;
        // The table parameter is built from the whole batch. Its columns follow the table type's
        // declared order, and SQL Server matches DataTable columns to a structured type by
        // position.
        System.Data.DataTable dataTable = GetDataIntoTableValue(dataItems);
        var parameterRows = new SqlParameter("@rows", System.Data.SqlDbType.Structured);
        parameterRows.Value = dataTable;
        // TypeName must name the user-defined table type in the database. The same schema and type
        // name are used for the column lookup, so the DataTable and the type agree.
        parameterRows.TypeName = "Forms2026.1099-PATR_tbl";
        command.Parameters.Add(parameterRows);

        try
        {
            // Because the connection is already open, Fill leaves it open. All rows are read into
            // the DataSet before any mapping starts.
            using var dataAdapter = new SqlDataAdapter(command);
            var dataSet = new DataSet();
            dataAdapter.Fill(dataSet);
            // The SELECT yields a single result set, which is read as the first table.
            var results_dt = dataSet.Tables[0];
            foreach (DataRow row in results_dt.Rows)
            {
                var obj = FindDataObjectUsingDataRow(row);
                // A row whose Id is not in the map raises an exception, which the catch below
                // turns into a failed result. Rows copied before it keep their values.
                if (obj == null)
                {
                    throw new Exception("Value not found when mapping results");
                }

                FillObjectFromDataRow(row, obj);
            }

            // On success the result carries no exception and an empty SQL string; on failure it
            // carries the exception and the SQL text that was run.
            return new DatabaseOperationResult(true, null, "");
        }
        catch (Exception e)
        {
            // The connection opening and GetDataIntoTableValue sit outside the try, so exceptions
            // from them propagate instead of ending up here.
            return new DatabaseOperationResult(false, e, sql);
        }
    }

    /// <summary>
    /// Finds the batch object for a result row by its Id and returns null when that Id is not in
    /// the current map.
    /// </summary>
    private FireFormInterfaces.Forms2026.I_1099_PATR? FindDataObjectUsingDataRow(DataRow row)
    {
        // The unboxing cast requires the Id column to come back as a 64-bit integer; any other
        // type throws InvalidCastException, which ExecuteData catches.
        long Id = (long)row["Id"];
        if (this._IdDataObjectDict.ContainsKey(Id))
        {
            return this._IdDataObjectDict[Id];
        }

        return null;
    }

    /// <summary>
    /// Writes every column the table type defines into the object, starting with Id. Field&lt;T&gt;
    /// turns DBNull into null for the nullable bool and decimal properties and for strings.
    /// GetSelectSql picks its columns from the same cached list, so every column checked here is
    /// present in the result row.
    /// </summary>
    private void FillObjectFromDataRow(DataRow row, FireFormInterfaces.Forms2026.I_1099_PATR dataObject)
    {
        // After the first call this is served from the static cache, so the catalog is not queried
        // again for each row.
        var tableColumnNames = GetTableParameterColumnNames("Forms2026", "1099-PATR_tbl");
        // Copying the names into a HashSet makes each Contains check below a constant-time lookup.
        var tableColumnNameHashSet = new HashSet<string>();
        foreach (var tableColumnName in tableColumnNames)
        {
            tableColumnNameHashSet.Add(tableColumnName);
        }

        // Reassigns Id from the row; the object was found by this same Id, so the value does not
        // change.
        dataObject.Id = (long)row["Id"];
        // Each read is guarded because Field throws ArgumentException for a column the row lacks.
        // The SELECT only returns columns that the table type has.
        if (tableColumnNameHashSet.Contains("VOID_"))
        {
            dataObject.VOID_ = row.Field<bool?>("VOID_");
        }

        if (tableColumnNameHashSet.Contains("Payer_phone_"))
        {
            dataObject.Payer_phone_ = row.Field<string>("Payer_phone_");
        }

        if (tableColumnNameHashSet.Contains("CORRECTED_"))
        {
            dataObject.CORRECTED_ = row.Field<bool?>("CORRECTED_");
        }

        if (tableColumnNameHashSet.Contains("PAYERS_Name1_"))
        {
            dataObject.PAYERS_Name1_ = row.Field<string>("PAYERS_Name1_");
        }

        if (tableColumnNameHashSet.Contains("PAYERS_address1_"))
        {
            dataObject.PAYERS_address1_ = row.Field<string>("PAYERS_address1_");
        }

        if (tableColumnNameHashSet.Contains("PAYERS_address2_"))
        {
            dataObject.PAYERS_address2_ = row.Field<string>("PAYERS_address2_");
        }

        if (tableColumnNameHashSet.Contains("PAYERS_city_"))
        {
            dataObject.PAYERS_city_ = row.Field<string>("PAYERS_city_");
        }

        if (tableColumnNameHashSet.Contains("PAYERS_state_"))
        {
            dataObject.PAYERS_state_ = row.Field<string>("PAYERS_state_");
        }

        if (tableColumnNameHashSet.Contains("PAYERS_country_code_"))
        {
            dataObject.PAYERS_country_code_ = row.Field<string>("PAYERS_country_code_");
        }

        if (tableColumnNameHashSet.Contains("PAYERS_ZIP_code_"))
        {
            dataObject.PAYERS_ZIP_code_ = row.Field<string>("PAYERS_ZIP_code_");
        }

        if (tableColumnNameHashSet.Contains("PAYERS_telephone_number_"))
        {
            dataObject.PAYERS_telephone_number_ = row.Field<string>("PAYERS_telephone_number_");
        }

        if (tableColumnNameHashSet.Contains("PAYERS_TIN_"))
        {
            dataObject.PAYERS_TIN_ = row.Field<string>("PAYERS_TIN_");
        }

        if (tableColumnNameHashSet.Contains("RECIPIENTS_"))
        {
            dataObject.RECIPIENTS_ = row.Field<string>("RECIPIENTS_");
        }

        if (tableColumnNameHashSet.Contains("RECIPIENTS_Name1_"))
        {
            dataObject.RECIPIENTS_Name1_ = row.Field<string>("RECIPIENTS_Name1_");
        }

        if (tableColumnNameHashSet.Contains("RECIPIENTS_Name2_"))
        {
            dataObject.RECIPIENTS_Name2_ = row.Field<string>("RECIPIENTS_Name2_");
        }

        if (tableColumnNameHashSet.Contains("RECIPIENTS_city_"))
        {
            dataObject.RECIPIENTS_city_ = row.Field<string>("RECIPIENTS_city_");
        }

        if (tableColumnNameHashSet.Contains("RECIPIENTS_state_"))
        {
            dataObject.RECIPIENTS_state_ = row.Field<string>("RECIPIENTS_state_");
        }

        if (tableColumnNameHashSet.Contains("RECIPIENTS_country_"))
        {
            dataObject.RECIPIENTS_country_ = row.Field<string>("RECIPIENTS_country_");
        }

        if (tableColumnNameHashSet.Contains("RECIPIENTS_ZIP_"))
        {
            dataObject.RECIPIENTS_ZIP_ = row.Field<string>("RECIPIENTS_ZIP_");
        }

        if (tableColumnNameHashSet.Contains("RECIPIENTS_Address1_"))
        {
            dataObject.RECIPIENTS_Address1_ = row.Field<string>("RECIPIENTS_Address1_");
        }

        if (tableColumnNameHashSet.Contains("RECIPIENTS_Address2_"))
        {
            dataObject.RECIPIENTS_Address2_ = row.Field<string>("RECIPIENTS_Address2_");
        }

        if (tableColumnNameHashSet.Contains("Fed_incometax_withheld_"))
        {
            // Amounts are read as decimal?, so a NULL in the table leaves the property null
            // instead of zero.
            dataObject.Fed_incometax_withheld_ = row.Field<decimal?>("Fed_incometax_withheld_");
        }

        if (tableColumnNameHashSet.Contains("Patronage_dividends_"))
        {
            dataObject.Patronage_dividends_ = row.Field<decimal?>("Patronage_dividends_");
        }

        if (tableColumnNameHashSet.Contains("Nonpatronage_distributions_"))
        {
            dataObject.Nonpatronage_distributions_ = row.Field<decimal?>("Nonpatronage_distributions_");
        }

        if (tableColumnNameHashSet.Contains("retain_allocations_"))
        {
            dataObject.retain_allocations_ = row.Field<decimal?>("retain_allocations_");
        }

        if (tableColumnNameHashSet.Contains("Redemption_nonqualified_notices_"))
        {
            dataObject.Redemption_nonqualified_notices_ = row.Field<decimal?>("Redemption_nonqualified_notices_");
        }

        if (tableColumnNameHashSet.Contains("Account_number_"))
        {
            dataObject.Account_number_ = row.Field<string>("Account_number_");
        }

        if (tableColumnNameHashSet.Contains("Work_credit_"))
        {
            dataObject.Work_credit_ = row.Field<decimal?>("Work_credit_");
        }

        if (tableColumnNameHashSet.Contains("_10a_Other_credits_"))
        {
            dataObject._10a_Other_credits_ = row.Field<decimal?>("_10a_Other_credits_");
        }

        if (tableColumnNameHashSet.Contains("Investment_credit_"))
        {
            dataObject.Investment_credit_ = row.Field<decimal?>("Investment_credit_");
        }

        if (tableColumnNameHashSet.Contains("_2nd_TIN_not_"))
        {
            dataObject._2nd_TIN_not_ = row.Field<bool?>("_2nd_TIN_not_");
        }

        if (tableColumnNameHashSet.Contains("deduction_"))
        {
            dataObject.deduction_ = row.Field<decimal?>("deduction_");
        }

        if (tableColumnNameHashSet.Contains("Qualified_payments_"))
        {
            dataObject.Qualified_payments_ = row.Field<decimal?>("Qualified_payments_");
        }

        if (tableColumnNameHashSet.Contains("Qualified_items_"))
        {
            dataObject.Qualified_items_ = row.Field<decimal?>("Qualified_items_");
        }

        if (tableColumnNameHashSet.Contains("SSTB_items_"))
        {
            dataObject.SSTB_items_ = row.Field<decimal?>("SSTB_items_");
        }

        if (tableColumnNameHashSet.Contains("Specified_Coop_"))
        {
            dataObject.Specified_Coop_ = row.Field<bool?>("Specified_Coop_");
        }

        if (tableColumnNameHashSet.Contains("PAYERS_email_"))
        {
            dataObject.PAYERS_email_ = row.Field<string>("PAYERS_email_");
        }

        if (tableColumnNameHashSet.Contains("RECIPIENTS_email_"))
        {
            dataObject.RECIPIENTS_email_ = row.Field<string>("RECIPIENTS_email_");
        }

        if (tableColumnNameHashSet.Contains("RECIPIENTS_phone_"))
        {
            dataObject.RECIPIENTS_phone_ = row.Field<string>("RECIPIENTS_phone_");
        }
    }

    private DatabaseOperationResult ExecuteSql(List<FireFormInterfaces.Forms2026.I_1099_PATR> dataItems, string sql, SqlConnection connection, SqlTransaction? transaction)
    {
        // Uses the same open-on-demand rule as ExecuteData: a Closed connection is opened and left
        // open.
        if (connection.State == System.Data.ConnectionState.Closed)
        {
            connection.Open();
        }

        using var command = new SqlCommand();
        if (transaction != null)
        {
            command.Transaction = transaction;
        }

        command.Connection = connection;
        command.CommandType = CommandType.Text;
        command.CommandText = sql;
        // Built outside the try, so a DataTable error, such as a table type without an Id column,
        // propagates to the caller instead of becoming a failed result.
        System.Data.DataTable dataTable = GetDataIntoTableValue(dataItems);
        var parameterRows = new SqlParameter("@rows", System.Data.SqlDbType.Structured);
        parameterRows.Value = dataTable;
        parameterRows.TypeName = "Forms2026.1099-PATR_tbl";
        command.Parameters.Add(parameterRows);

        try
        {
            // Exceptions raised here, for example a key violation on insert, are returned as a
            // failed result that carries the SQL text.
            command.ExecuteNonQuery();
            return new DatabaseOperationResult(true, null, "");
        }
        catch (Exception e)
        {
            return new DatabaseOperationResult(false, e, sql);
        }
    }

    /// <summary>
    /// Builds the table parameter with one DataTable column per table-type column, typed through
    /// TableValueColumns.ColumnType for the form interface, and then one row per item. Table-type
    /// columns that no branch below fills stay DBNull, the default for a new DataRow.
    /// </summary>
    private System.Data.DataTable GetDataIntoTableValue(List<FireFormInterfaces.Forms2026.I_1099_PATR> dataItems)
    {
        var dt = new System.Data.DataTable();
        // The ColumnChanging handler is attached before any value is set, so it sees every column
        // assignment made below.
        dt.ColumnChanging += TableValueColumns.NullAsDBNull;
        var tableColumnNames = GetTableParameterColumnNames("Forms2026", "1099-PATR_tbl");
        HashSet<string> tableColumnNameHashSet = new();
        foreach (var tableColumnName in tableColumnNames)
        {
            // Columns are added in the catalog's column_id order, which keeps the DataTable
            // aligned by position with the table type.
            dt.Columns.Add(tableColumnName, TableValueColumns.ColumnType(typeof(FireFormInterfaces.Forms2026.I_1099_PATR), tableColumnName));
            tableColumnNameHashSet.Add(tableColumnName);
        }

        foreach (var dataItem in dataItems)
        {
            var row = dt.NewRow();
            // Id is written without a check, so the table type must have an Id column; otherwise
            // the indexer throws ArgumentException.
            row["Id"] = dataItem.Id;
            if (tableColumnNameHashSet.Contains("VOID_"))
            {
                // Nullable values are written as DBNull.Value explicitly when they have no value.
                if (dataItem.VOID_ != null)
                {
                    row["VOID_"] = dataItem.VOID_;
                }
                else
                {
                    row["VOID_"] = DBNull.Value;
                }
            }

            if (tableColumnNameHashSet.Contains("CORRECTED_"))
            {
                if (dataItem.CORRECTED_ != null)
                {
                    row["CORRECTED_"] = dataItem.CORRECTED_;
                }
                else
                {
                    row["CORRECTED_"] = DBNull.Value;
                }
            }

            // String properties are assigned directly, with no DBNull branch; a null string still
            // passes through the ColumnChanging handler attached when the table was created.
            if (tableColumnNameHashSet.Contains("PAYERS_Name1_"))
            {
                row["PAYERS_Name1_"] = dataItem.PAYERS_Name1_;
            }

            if (tableColumnNameHashSet.Contains("PAYERS_address1_"))
            {
                row["PAYERS_address1_"] = dataItem.PAYERS_address1_;
            }

            if (tableColumnNameHashSet.Contains("PAYERS_address2_"))
            {
                row["PAYERS_address2_"] = dataItem.PAYERS_address2_;
            }

            if (tableColumnNameHashSet.Contains("PAYERS_city_"))
            {
                row["PAYERS_city_"] = dataItem.PAYERS_city_;
            }

            if (tableColumnNameHashSet.Contains("PAYERS_state_"))
            {
                row["PAYERS_state_"] = dataItem.PAYERS_state_;
            }

            if (tableColumnNameHashSet.Contains("PAYERS_country_code_"))
            {
                row["PAYERS_country_code_"] = dataItem.PAYERS_country_code_;
            }

            if (tableColumnNameHashSet.Contains("PAYERS_ZIP_code_"))
            {
                row["PAYERS_ZIP_code_"] = dataItem.PAYERS_ZIP_code_;
            }

            if (tableColumnNameHashSet.Contains("PAYERS_telephone_number_"))
            {
                row["PAYERS_telephone_number_"] = dataItem.PAYERS_telephone_number_;
            }

            if (tableColumnNameHashSet.Contains("PAYERS_TIN_"))
            {
                row["PAYERS_TIN_"] = dataItem.PAYERS_TIN_;
            }

            if (tableColumnNameHashSet.Contains("RECIPIENTS_"))
            {
                row["RECIPIENTS_"] = dataItem.RECIPIENTS_;
            }

            if (tableColumnNameHashSet.Contains("RECIPIENTS_Name1_"))
            {
                row["RECIPIENTS_Name1_"] = dataItem.RECIPIENTS_Name1_;
            }

            if (tableColumnNameHashSet.Contains("RECIPIENTS_Name2_"))
            {
                row["RECIPIENTS_Name2_"] = dataItem.RECIPIENTS_Name2_;
            }

            if (tableColumnNameHashSet.Contains("RECIPIENTS_city_"))
            {
                row["RECIPIENTS_city_"] = dataItem.RECIPIENTS_city_;
            }

            if (tableColumnNameHashSet.Contains("RECIPIENTS_state_"))
            {
                row["RECIPIENTS_state_"] = dataItem.RECIPIENTS_state_;
            }

            if (tableColumnNameHashSet.Contains("RECIPIENTS_country_"))
            {
                row["RECIPIENTS_country_"] = dataItem.RECIPIENTS_country_;
            }

            if (tableColumnNameHashSet.Contains("RECIPIENTS_ZIP_"))
            {
                row["RECIPIENTS_ZIP_"] = dataItem.RECIPIENTS_ZIP_;
            }

            if (tableColumnNameHashSet.Contains("RECIPIENTS_Address1_"))
            {
                row["RECIPIENTS_Address1_"] = dataItem.RECIPIENTS_Address1_;
            }

            if (tableColumnNameHashSet.Contains("RECIPIENTS_Address2_"))
            {
                row["RECIPIENTS_Address2_"] = dataItem.RECIPIENTS_Address2_;
            }

            if (tableColumnNameHashSet.Contains("Fed_incometax_withheld_"))
            {
                if (dataItem.Fed_incometax_withheld_ != null)
                {
                    row["Fed_incometax_withheld_"] = dataItem.Fed_incometax_withheld_;
                }
                else
                {
                    row["Fed_incometax_withheld_"] = DBNull.Value;
                }
            }

            if (tableColumnNameHashSet.Contains("Patronage_dividends_"))
            {
                if (dataItem.Patronage_dividends_ != null)
                {
                    row["Patronage_dividends_"] = dataItem.Patronage_dividends_;
                }
                else
                {
                    row["Patronage_dividends_"] = DBNull.Value;
                }
            }

            if (tableColumnNameHashSet.Contains("Nonpatronage_distributions_"))
            {
                if (dataItem.Nonpatronage_distributions_ != null)
                {
                    row["Nonpatronage_distributions_"] = dataItem.Nonpatronage_distributions_;
                }
                else
                {
                    row["Nonpatronage_distributions_"] = DBNull.Value;
                }
            }

            if (tableColumnNameHashSet.Contains("retain_allocations_"))
            {
                if (dataItem.retain_allocations_ != null)
                {
                    row["retain_allocations_"] = dataItem.retain_allocations_;
                }
                else
                {
                    row["retain_allocations_"] = DBNull.Value;
                }
            }

            if (tableColumnNameHashSet.Contains("Redemption_nonqualified_notices_"))
            {
                if (dataItem.Redemption_nonqualified_notices_ != null)
                {
                    row["Redemption_nonqualified_notices_"] = dataItem.Redemption_nonqualified_notices_;
                }
                else
                {
                    row["Redemption_nonqualified_notices_"] = DBNull.Value;
                }
            }

            if (tableColumnNameHashSet.Contains("Account_number_"))
            {
                row["Account_number_"] = dataItem.Account_number_;
            }

            if (tableColumnNameHashSet.Contains("Work_credit_"))
            {
                if (dataItem.Work_credit_ != null)
                {
                    row["Work_credit_"] = dataItem.Work_credit_;
                }
                else
                {
                    row["Work_credit_"] = DBNull.Value;
                }
            }

            if (tableColumnNameHashSet.Contains("_10a_Other_credits_"))
            {
                if (dataItem._10a_Other_credits_ != null)
                {
                    row["_10a_Other_credits_"] = dataItem._10a_Other_credits_;
                }
                else
                {
                    row["_10a_Other_credits_"] = DBNull.Value;
                }
            }

            if (tableColumnNameHashSet.Contains("Investment_credit_"))
            {
                if (dataItem.Investment_credit_ != null)
                {
                    row["Investment_credit_"] = dataItem.Investment_credit_;
                }
                else
                {
                    row["Investment_credit_"] = DBNull.Value;
                }
            }

            if (tableColumnNameHashSet.Contains("_2nd_TIN_not_"))
            {
                if (dataItem._2nd_TIN_not_ != null)
                {
                    row["_2nd_TIN_not_"] = dataItem._2nd_TIN_not_;
                }
                else
                {
                    row["_2nd_TIN_not_"] = DBNull.Value;
                }
            }

            if (tableColumnNameHashSet.Contains("deduction_"))
            {
                if (dataItem.deduction_ != null)
                {
                    row["deduction_"] = dataItem.deduction_;
                }
                else
                {
                    row["deduction_"] = DBNull.Value;
                }
            }

            if (tableColumnNameHashSet.Contains("Qualified_payments_"))
            {
                if (dataItem.Qualified_payments_ != null)
                {
                    row["Qualified_payments_"] = dataItem.Qualified_payments_;
                }
                else
                {
                    row["Qualified_payments_"] = DBNull.Value;
                }
            }

            if (tableColumnNameHashSet.Contains("Qualified_items_"))
            {
                if (dataItem.Qualified_items_ != null)
                {
                    row["Qualified_items_"] = dataItem.Qualified_items_;
                }
                else
                {
                    row["Qualified_items_"] = DBNull.Value;
                }
            }

            if (tableColumnNameHashSet.Contains("SSTB_items_"))
            {
                if (dataItem.SSTB_items_ != null)
                {
                    row["SSTB_items_"] = dataItem.SSTB_items_;
                }
                else
                {
                    row["SSTB_items_"] = DBNull.Value;
                }
            }

            if (tableColumnNameHashSet.Contains("Specified_Coop_"))
            {
                if (dataItem.Specified_Coop_ != null)
                {
                    row["Specified_Coop_"] = dataItem.Specified_Coop_;
                }
                else
                {
                    row["Specified_Coop_"] = DBNull.Value;
                }
            }

            if (tableColumnNameHashSet.Contains("PAYERS_email_"))
            {
                row["PAYERS_email_"] = dataItem.PAYERS_email_;
            }

            if (tableColumnNameHashSet.Contains("RECIPIENTS_email_"))
            {
                row["RECIPIENTS_email_"] = dataItem.RECIPIENTS_email_;
            }

            if (tableColumnNameHashSet.Contains("RECIPIENTS_phone_"))
            {
                row["RECIPIENTS_phone_"] = dataItem.RECIPIENTS_phone_;
            }

            if (tableColumnNameHashSet.Contains("Payer_phone_"))
            {
                row["Payer_phone_"] = dataItem.Payer_phone_;
            }

            // Each row is appended only after all its columns are set, and rows keep the batch
            // order.
            dt.Rows.Add(row);
        }

        return dt;
    }

    private string GetInsertSql()
    {
        var tableColumnNames = GetTableParameterColumnNames("Forms2026", "1099-PATR_tbl");
        HashSet<string> tableColumnNameHashSet = new();
        foreach (var tableColumnName in tableColumnNames)
        {
            tableColumnNameHashSet.Add(tableColumnName);
        }

        string sql = "INSERT INTO [Forms2026].[1099-PATR] (";
        // The select part starts with the closing parenthesis of the column list, so the two
        // strings join into one statement.
        string selectSql = ") SELECT ";
        // Id is always listed, so neither list is ever empty and the trim at the end cannot cut
        // into the keywords.
        sql += "[Id], ";
        selectSql += "[Id], ";
        // Each check adds the column to both lists together; adding it to only one would misalign
        // the target columns and the selected values.
        if (tableColumnNameHashSet.Contains("VOID_"))
        {
            sql += "[VOID_], ";
            selectSql += "[VOID_], ";
        }

        if (tableColumnNameHashSet.Contains("CORRECTED_"))
        {
            sql += "[CORRECTED_], ";
            selectSql += "[CORRECTED_], ";
        }

        if (tableColumnNameHashSet.Contains("PAYERS_Name1_"))
        {
            sql += "[PAYERS_Name1_], ";
            selectSql += "[PAYERS_Name1_], ";
        }

        if (tableColumnNameHashSet.Contains("PAYERS_address1_"))
        {
            sql += "[PAYERS_address1_], ";
            selectSql += "[PAYERS_address1_], ";
        }

        if (tableColumnNameHashSet.Contains("PAYERS_address2_"))
        {
            sql += "[PAYERS_address2_], ";
            selectSql += "[PAYERS_address2_], ";
        }

        if (tableColumnNameHashSet.Contains("PAYERS_city_"))
        {
            sql += "[PAYERS_city_], ";
            selectSql += "[PAYERS_city_], ";
        }

        if (tableColumnNameHashSet.Contains("PAYERS_state_"))
        {
            sql += "[PAYERS_state_], ";
            selectSql += "[PAYERS_state_], ";
        }

        if (tableColumnNameHashSet.Contains("PAYERS_country_code_"))
        {
            sql += "[PAYERS_country_code_], ";
            selectSql += "[PAYERS_country_code_], ";
        }

        if (tableColumnNameHashSet.Contains("PAYERS_ZIP_code_"))
        {
            sql += "[PAYERS_ZIP_code_], ";
            selectSql += "[PAYERS_ZIP_code_], ";
        }

        if (tableColumnNameHashSet.Contains("PAYERS_telephone_number_"))
        {
            sql += "[PAYERS_telephone_number_], ";
            selectSql += "[PAYERS_telephone_number_], ";
        }

        if (tableColumnNameHashSet.Contains("PAYERS_TIN_"))
        {
            sql += "[PAYERS_TIN_], ";
            selectSql += "[PAYERS_TIN_], ";
        }

        if (tableColumnNameHashSet.Contains("RECIPIENTS_"))
        {
            sql += "[RECIPIENTS_], ";
            selectSql += "[RECIPIENTS_], ";
        }

        if (tableColumnNameHashSet.Contains("RECIPIENTS_Name1_"))
        {
            sql += "[RECIPIENTS_Name1_], ";
            selectSql += "[RECIPIENTS_Name1_], ";
        }

        if (tableColumnNameHashSet.Contains("RECIPIENTS_Name2_"))
        {
            sql += "[RECIPIENTS_Name2_], ";
            selectSql += "[RECIPIENTS_Name2_], ";
        }

        if (tableColumnNameHashSet.Contains("RECIPIENTS_city_"))
        {
            sql += "[RECIPIENTS_city_], ";
            selectSql += "[RECIPIENTS_city_], ";
        }

        if (tableColumnNameHashSet.Contains("RECIPIENTS_state_"))
        {
            sql += "[RECIPIENTS_state_], ";
            selectSql += "[RECIPIENTS_state_], ";
        }

        if (tableColumnNameHashSet.Contains("RECIPIENTS_country_"))
        {
            sql += "[RECIPIENTS_country_], ";
            selectSql += "[RECIPIENTS_country_], ";
        }

        if (tableColumnNameHashSet.Contains("RECIPIENTS_ZIP_"))
        {
            sql += "[RECIPIENTS_ZIP_], ";
            selectSql += "[RECIPIENTS_ZIP_], ";
        }

        if (tableColumnNameHashSet.Contains("RECIPIENTS_Address1_"))
        {
            sql += "[RECIPIENTS_Address1_], ";
            selectSql += "[RECIPIENTS_Address1_], ";
        }

        if (tableColumnNameHashSet.Contains("RECIPIENTS_Address2_"))
        {
            sql += "[RECIPIENTS_Address2_], ";
            selectSql += "[RECIPIENTS_Address2_], ";
        }

        if (tableColumnNameHashSet.Contains("Fed_incometax_withheld_"))
        {
            sql += "[Fed_incometax_withheld_], ";
            selectSql += "[Fed_incometax_withheld_], ";
        }

        if (tableColumnNameHashSet.Contains("Patronage_dividends_"))
        {
            sql += "[Patronage_dividends_], ";
            selectSql += "[Patronage_dividends_], ";
        }

        if (tableColumnNameHashSet.Contains("Nonpatronage_distributions_"))
        {
            sql += "[Nonpatronage_distributions_], ";
            selectSql += "[Nonpatronage_distributions_], ";
        }

        if (tableColumnNameHashSet.Contains("retain_allocations_"))
        {
            sql += "[retain_allocations_], ";
            selectSql += "[retain_allocations_], ";
        }

        if (tableColumnNameHashSet.Contains("Redemption_nonqualified_notices_"))
        {
            sql += "[Redemption_nonqualified_notices_], ";
            selectSql += "[Redemption_nonqualified_notices_], ";
        }

        if (tableColumnNameHashSet.Contains("Account_number_"))
        {
            sql += "[Account_number_], ";
            selectSql += "[Account_number_], ";
        }

        if (tableColumnNameHashSet.Contains("Work_credit_"))
        {
            sql += "[Work_credit_], ";
            selectSql += "[Work_credit_], ";
        }

        if (tableColumnNameHashSet.Contains("_10a_Other_credits_"))
        {
            sql += "[_10a_Other_credits_], ";
            selectSql += "[_10a_Other_credits_], ";
        }

        if (tableColumnNameHashSet.Contains("Investment_credit_"))
        {
            sql += "[Investment_credit_], ";
            selectSql += "[Investment_credit_], ";
        }

        if (tableColumnNameHashSet.Contains("_2nd_TIN_not_"))
        {
            sql += "[_2nd_TIN_not_], ";
            selectSql += "[_2nd_TIN_not_], ";
        }

        if (tableColumnNameHashSet.Contains("deduction_"))
        {
            sql += "[deduction_], ";
            selectSql += "[deduction_], ";
        }

        if (tableColumnNameHashSet.Contains("Qualified_payments_"))
        {
            sql += "[Qualified_payments_], ";
            selectSql += "[Qualified_payments_], ";
        }

        if (tableColumnNameHashSet.Contains("Qualified_items_"))
        {
            sql += "[Qualified_items_], ";
            selectSql += "[Qualified_items_], ";
        }

        if (tableColumnNameHashSet.Contains("SSTB_items_"))
        {
            sql += "[SSTB_items_], ";
            selectSql += "[SSTB_items_], ";
        }

        if (tableColumnNameHashSet.Contains("Specified_Coop_"))
        {
            sql += "[Specified_Coop_], ";
            selectSql += "[Specified_Coop_], ";
        }

        if (tableColumnNameHashSet.Contains("PAYERS_email_"))
        {
            sql += "[PAYERS_email_], ";
            selectSql += "[PAYERS_email_], ";
        }

        if (tableColumnNameHashSet.Contains("RECIPIENTS_email_"))
        {
            sql += "[RECIPIENTS_email_], ";
            selectSql += "[RECIPIENTS_email_], ";
        }

        if (tableColumnNameHashSet.Contains("RECIPIENTS_phone_"))
        {
            sql += "[RECIPIENTS_phone_], ";
            selectSql += "[RECIPIENTS_phone_], ";
        }

        if (tableColumnNameHashSet.Contains("Payer_phone_"))
        {
            sql += "[Payer_phone_], ";
            selectSql += "[Payer_phone_], ";
        }

        // Each list ends with ", " after its last column, and these two Substring calls remove it.
        sql = sql.Substring(0, sql.Length - 2);
        selectSql = selectSql.Substring(0, selectSql.Length - 2);
        // The values come straight from the table parameter with no join against the table, so
        // every item in the batch becomes a new row.
        return sql + selectSql + " FROM @rows";
    }

    private string GetUpdateSql()
    {
        var tableColumnNames = GetTableParameterColumnNames("Forms2026", "1099-PATR_tbl");
        HashSet<string> tableColumnNameHashSet = new();
        foreach (var tableColumnName in tableColumnNames)
        {
            tableColumnNameHashSet.Add(tableColumnName);
        }

        // Id serves only as the join key and is never assigned, so rows are matched but never
        // renumbered.
        string sql = "UPDATE a SET ";
        string fromSql = " FROM [Forms2026].[1099-PATR] a INNER JOIN @rows b ";
        string onSql = "ON a.[Id] = b.Id";
        // Every listed column is overwritten from @rows, including with NULL when the item's
        // property was null; there is no per-field skipping of unset values.
        if (tableColumnNameHashSet.Contains("VOID_"))
        {
            sql += "a.[VOID_] = b.[VOID_], ";
        }

        if (tableColumnNameHashSet.Contains("CORRECTED_"))
        {
            sql += "a.[CORRECTED_] = b.[CORRECTED_], ";
        }

        if (tableColumnNameHashSet.Contains("PAYERS_Name1_"))
        {
            sql += "a.[PAYERS_Name1_] = b.[PAYERS_Name1_], ";
        }

        if (tableColumnNameHashSet.Contains("PAYERS_address1_"))
        {
            sql += "a.[PAYERS_address1_] = b.[PAYERS_address1_], ";
        }

        if (tableColumnNameHashSet.Contains("PAYERS_address2_"))
        {
            sql += "a.[PAYERS_address2_] = b.[PAYERS_address2_], ";
        }

        if (tableColumnNameHashSet.Contains("PAYERS_city_"))
        {
            sql += "a.[PAYERS_city_] = b.[PAYERS_city_], ";
        }

        if (tableColumnNameHashSet.Contains("PAYERS_state_"))
        {
            sql += "a.[PAYERS_state_] = b.[PAYERS_state_], ";
        }

        if (tableColumnNameHashSet.Contains("PAYERS_country_code_"))
        {
            sql += "a.[PAYERS_country_code_] = b.[PAYERS_country_code_], ";
        }

        if (tableColumnNameHashSet.Contains("PAYERS_ZIP_code_"))
        {
            sql += "a.[PAYERS_ZIP_code_] = b.[PAYERS_ZIP_code_], ";
        }

        if (tableColumnNameHashSet.Contains("PAYERS_telephone_number_"))
        {
            sql += "a.[PAYERS_telephone_number_] = b.[PAYERS_telephone_number_], ";
        }

        if (tableColumnNameHashSet.Contains("PAYERS_TIN_"))
        {
            sql += "a.[PAYERS_TIN_] = b.[PAYERS_TIN_], ";
        }

        if (tableColumnNameHashSet.Contains("RECIPIENTS_"))
        {
            sql += "a.[RECIPIENTS_] = b.[RECIPIENTS_], ";
        }

        if (tableColumnNameHashSet.Contains("RECIPIENTS_Name1_"))
        {
            sql += "a.[RECIPIENTS_Name1_] = b.[RECIPIENTS_Name1_], ";
        }

        if (tableColumnNameHashSet.Contains("RECIPIENTS_Name2_"))
        {
            sql += "a.[RECIPIENTS_Name2_] = b.[RECIPIENTS_Name2_], ";
        }

        if (tableColumnNameHashSet.Contains("RECIPIENTS_city_"))
        {
            sql += "a.[RECIPIENTS_city_] = b.[RECIPIENTS_city_], ";
        }

        if (tableColumnNameHashSet.Contains("RECIPIENTS_state_"))
        {
            sql += "a.[RECIPIENTS_state_] = b.[RECIPIENTS_state_], ";
        }

        if (tableColumnNameHashSet.Contains("RECIPIENTS_country_"))
        {
            sql += "a.[RECIPIENTS_country_] = b.[RECIPIENTS_country_], ";
        }

        if (tableColumnNameHashSet.Contains("RECIPIENTS_ZIP_"))
        {
            sql += "a.[RECIPIENTS_ZIP_] = b.[RECIPIENTS_ZIP_], ";
        }

        if (tableColumnNameHashSet.Contains("RECIPIENTS_Address1_"))
        {
            sql += "a.[RECIPIENTS_Address1_] = b.[RECIPIENTS_Address1_], ";
        }

        if (tableColumnNameHashSet.Contains("RECIPIENTS_Address2_"))
        {
            sql += "a.[RECIPIENTS_Address2_] = b.[RECIPIENTS_Address2_], ";
        }

        if (tableColumnNameHashSet.Contains("Fed_incometax_withheld_"))
        {
            sql += "a.[Fed_incometax_withheld_] = b.[Fed_incometax_withheld_], ";
        }

        if (tableColumnNameHashSet.Contains("Patronage_dividends_"))
        {
            sql += "a.[Patronage_dividends_] = b.[Patronage_dividends_], ";
        }

        if (tableColumnNameHashSet.Contains("Nonpatronage_distributions_"))
        {
            sql += "a.[Nonpatronage_distributions_] = b.[Nonpatronage_distributions_], ";
        }

        if (tableColumnNameHashSet.Contains("retain_allocations_"))
        {
            sql += "a.[retain_allocations_] = b.[retain_allocations_], ";
        }

        if (tableColumnNameHashSet.Contains("Redemption_nonqualified_notices_"))
        {
            sql += "a.[Redemption_nonqualified_notices_] = b.[Redemption_nonqualified_notices_], ";
        }

        if (tableColumnNameHashSet.Contains("Account_number_"))
        {
            sql += "a.[Account_number_] = b.[Account_number_], ";
        }

        if (tableColumnNameHashSet.Contains("Work_credit_"))
        {
            sql += "a.[Work_credit_] = b.[Work_credit_], ";
        }

        if (tableColumnNameHashSet.Contains("_10a_Other_credits_"))
        {
            sql += "a.[_10a_Other_credits_] = b.[_10a_Other_credits_], ";
        }

        if (tableColumnNameHashSet.Contains("Investment_credit_"))
        {
            sql += "a.[Investment_credit_] = b.[Investment_credit_], ";
        }

        if (tableColumnNameHashSet.Contains("_2nd_TIN_not_"))
        {
            sql += "a.[_2nd_TIN_not_] = b.[_2nd_TIN_not_], ";
        }

        if (tableColumnNameHashSet.Contains("deduction_"))
        {
            sql += "a.[deduction_] = b.[deduction_], ";
        }

        if (tableColumnNameHashSet.Contains("Qualified_payments_"))
        {
            sql += "a.[Qualified_payments_] = b.[Qualified_payments_], ";
        }

        if (tableColumnNameHashSet.Contains("Qualified_items_"))
        {
            sql += "a.[Qualified_items_] = b.[Qualified_items_], ";
        }

        if (tableColumnNameHashSet.Contains("SSTB_items_"))
        {
            sql += "a.[SSTB_items_] = b.[SSTB_items_], ";
        }

        if (tableColumnNameHashSet.Contains("Specified_Coop_"))
        {
            sql += "a.[Specified_Coop_] = b.[Specified_Coop_], ";
        }

        if (tableColumnNameHashSet.Contains("PAYERS_email_"))
        {
            sql += "a.[PAYERS_email_] = b.[PAYERS_email_], ";
        }

        if (tableColumnNameHashSet.Contains("RECIPIENTS_email_"))
        {
            sql += "a.[RECIPIENTS_email_] = b.[RECIPIENTS_email_], ";
        }

        if (tableColumnNameHashSet.Contains("RECIPIENTS_phone_"))
        {
            sql += "a.[RECIPIENTS_phone_] = b.[RECIPIENTS_phone_], ";
        }

        if (tableColumnNameHashSet.Contains("Payer_phone_"))
        {
            sql += "a.[Payer_phone_] = b.[Payer_phone_], ";
        }

        // The trim presumes at least one SET assignment was appended, which needs the table type
        // to have a column besides Id.
        sql = sql.Substring(0, sql.Length - 2);
        // fromSql begins with a space, so it joins cleanly after the trimmed SET list.
        return sql + fromSql + onSql;
    }

    private string GetSelectSql()
    {
        var tableColumnNames = GetTableParameterColumnNames("Forms2026", "1099-PATR_tbl");
        HashSet<string> tableColumnNameHashSet = new();
        foreach (var tableColumnName in tableColumnNames)
        {
            tableColumnNameHashSet.Add(tableColumnName);
        }

        // Starting with a.[Id] gives the trim below an entry to keep and gives
        // FindDataObjectUsingDataRow its key.
        string sql = "SELECT a.[Id], ";
        string fromSql = " FROM [Forms2026].[1099-PATR] a INNER JOIN @rows b ";
        string onSql = "ON a.[Id] = b.Id";
        // The a. prefix is needed because @rows, aliased b, has the same column names, so an
        // unqualified name would be ambiguous.
        if (tableColumnNameHashSet.Contains("VOID_"))
        {
            sql += "a.[VOID_], ";
        }

        if (tableColumnNameHashSet.Contains("CORRECTED_"))
        {
            sql += "a.[CORRECTED_], ";
        }

        if (tableColumnNameHashSet.Contains("PAYERS_Name1_"))
        {
            sql += "a.[PAYERS_Name1_], ";
        }

        if (tableColumnNameHashSet.Contains("PAYERS_address1_"))
        {
            sql += "a.[PAYERS_address1_], ";
        }

        if (tableColumnNameHashSet.Contains("PAYERS_address2_"))
        {
            sql += "a.[PAYERS_address2_], ";
        }

        if (tableColumnNameHashSet.Contains("PAYERS_city_"))
        {
            sql += "a.[PAYERS_city_], ";
        }

        if (tableColumnNameHashSet.Contains("PAYERS_state_"))
        {
            sql += "a.[PAYERS_state_], ";
        }

        if (tableColumnNameHashSet.Contains("PAYERS_country_code_"))
        {
            sql += "a.[PAYERS_country_code_], ";
        }

        if (tableColumnNameHashSet.Contains("PAYERS_ZIP_code_"))
        {
            sql += "a.[PAYERS_ZIP_code_], ";
        }

        if (tableColumnNameHashSet.Contains("PAYERS_telephone_number_"))
        {
            sql += "a.[PAYERS_telephone_number_], ";
        }

        if (tableColumnNameHashSet.Contains("PAYERS_TIN_"))
        {
            sql += "a.[PAYERS_TIN_], ";
        }

        if (tableColumnNameHashSet.Contains("RECIPIENTS_"))
        {
            sql += "a.[RECIPIENTS_], ";
        }

        if (tableColumnNameHashSet.Contains("RECIPIENTS_Name1_"))
        {
            sql += "a.[RECIPIENTS_Name1_], ";
        }

        if (tableColumnNameHashSet.Contains("RECIPIENTS_Name2_"))
        {
            sql += "a.[RECIPIENTS_Name2_], ";
        }

        if (tableColumnNameHashSet.Contains("RECIPIENTS_city_"))
        {
            sql += "a.[RECIPIENTS_city_], ";
        }

        if (tableColumnNameHashSet.Contains("RECIPIENTS_state_"))
        {
            sql += "a.[RECIPIENTS_state_], ";
        }

        if (tableColumnNameHashSet.Contains("RECIPIENTS_country_"))
        {
            sql += "a.[RECIPIENTS_country_], ";
        }

        if (tableColumnNameHashSet.Contains("RECIPIENTS_ZIP_"))
        {
            sql += "a.[RECIPIENTS_ZIP_], ";
        }

        if (tableColumnNameHashSet.Contains("RECIPIENTS_Address1_"))
        {
            sql += "a.[RECIPIENTS_Address1_], ";
        }

        if (tableColumnNameHashSet.Contains("RECIPIENTS_Address2_"))
        {
            sql += "a.[RECIPIENTS_Address2_], ";
        }

        if (tableColumnNameHashSet.Contains("Fed_incometax_withheld_"))
        {
            sql += "a.[Fed_incometax_withheld_], ";
        }

        if (tableColumnNameHashSet.Contains("Patronage_dividends_"))
        {
            sql += "a.[Patronage_dividends_], ";
        }

        if (tableColumnNameHashSet.Contains("Nonpatronage_distributions_"))
        {
            sql += "a.[Nonpatronage_distributions_], ";
        }

        if (tableColumnNameHashSet.Contains("retain_allocations_"))
        {
            sql += "a.[retain_allocations_], ";
        }

        if (tableColumnNameHashSet.Contains("Redemption_nonqualified_notices_"))
        {
            sql += "a.[Redemption_nonqualified_notices_], ";
        }

        if (tableColumnNameHashSet.Contains("Account_number_"))
        {
            sql += "a.[Account_number_], ";
        }

        if (tableColumnNameHashSet.Contains("Work_credit_"))
        {
            sql += "a.[Work_credit_], ";
        }

        if (tableColumnNameHashSet.Contains("_10a_Other_credits_"))
        {
            sql += "a.[_10a_Other_credits_], ";
        }

        if (tableColumnNameHashSet.Contains("Investment_credit_"))
        {
            sql += "a.[Investment_credit_], ";
        }

        if (tableColumnNameHashSet.Contains("_2nd_TIN_not_"))
        {
            sql += "a.[_2nd_TIN_not_], ";
        }

        if (tableColumnNameHashSet.Contains("deduction_"))
        {
            sql += "a.[deduction_], ";
        }

        if (tableColumnNameHashSet.Contains("Qualified_payments_"))
        {
            sql += "a.[Qualified_payments_], ";
        }

        if (tableColumnNameHashSet.Contains("Qualified_items_"))
        {
            sql += "a.[Qualified_items_], ";
        }

        if (tableColumnNameHashSet.Contains("SSTB_items_"))
        {
            sql += "a.[SSTB_items_], ";
        }

        if (tableColumnNameHashSet.Contains("Specified_Coop_"))
        {
            sql += "a.[Specified_Coop_], ";
        }

        if (tableColumnNameHashSet.Contains("PAYERS_email_"))
        {
            sql += "a.[PAYERS_email_], ";
        }

        if (tableColumnNameHashSet.Contains("RECIPIENTS_email_"))
        {
            sql += "a.[RECIPIENTS_email_], ";
        }

        if (tableColumnNameHashSet.Contains("RECIPIENTS_phone_"))
        {
            sql += "a.[RECIPIENTS_phone_], ";
        }

        if (tableColumnNameHashSet.Contains("Payer_phone_"))
        {
            sql += "a.[Payer_phone_], ";
        }

        sql = sql.Substring(0, sql.Length - 2);
        return sql + fromSql + onSql;
    }

    private string GetDeleteSql()
    {
        string sql = "DELETE a ";
        string fromSql = "FROM [Forms2026].[1099-PATR] a INNER JOIN @rows b ";
        string onSql = "ON a.[Id] = b.Id";
        return sql + fromSql + onSql;
    }

    /// <summary>
    /// Returns the column names of the user-defined table type in declared order, read from
    /// sys.table_types, sys.columns and sys.schemas. The first non-empty answer is cached in the
    /// static field and returned to every later call, whatever schema and type names are passed.
    /// </summary>
    public List<string> GetTableParameterColumnNames(string schemaName, string tableTypeName)
    {
        // A non-empty cache returns before the connection is touched. If the type is not found,
        // the list stays empty and each call queries the catalog again.
        if (_tableColumnNames.Count > 0)
        {
            return _tableColumnNames;
        }

        // On a first call this may open the connection, which needs _connection to have been set
        // by SetConnection.
        if (this._connection.State == System.Data.ConnectionState.Closed)
        {
            this._connection.Open();
        }

        var columnNames = new List<string>();
        // The query filters on both schema and type name because a table type name is unique only
        // within its schema; ORDER BY c.column_id gives the declaration order that the DataTable
        // relies on.
        string sql = @"SELECT c.name AS ColumnName
                FROM sys.table_types tt
                	INNER JOIN sys.columns c ON c.object_id = tt.type_table_object_id
                	INNER JOIN sys.schemas s ON tt.schema_id=s.schema_id
                WHERE tt.name=@tableTypeName
                	AND s.name=@schemaName
                	ORDER BY tt.name, c.column_id";

        using var command = new SqlCommand();
        if (this._transaction != null)
        {
            command.Transaction = this._transaction;
        }

        command.Connection = this._connection;
        command.CommandType = CommandType.Text;
        command.CommandText = sql;
        // AddWithValue infers the parameter types from the .NET strings passed in.
        command.Parameters.AddWithValue("tableTypeName", tableTypeName);
        command.Parameters.AddWithValue("schemaName", schemaName);
        using var dataAdapter = new SqlDataAdapter(command);
        var dataSet = new DataSet();
        dataAdapter.Fill(dataSet);
        var dataTable = dataSet.Tables[0];
        foreach (DataRow row in dataTable.Rows)
        {
            // Names are collected in the query's column_id order.
            columnNames.Add(row["ColumnName"].ToString());
        }

        // Stored even when empty; an empty list fails the Count check above, so it does not block
        // later lookups.
        _tableColumnNames = columnNames;
        // Returns the same list instance that is now cached, so a caller that changed it would
        // change the column set for every instance.
        return columnNames;
    }
}
