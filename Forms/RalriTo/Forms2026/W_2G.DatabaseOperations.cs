/*
 * Reads and writes W-2G records in the SQL Server table [Forms2026].[W-2G], sending each batch of
 * objects as one table-valued parameter named @rows of type Forms2026.W-2G_tbl. The table type's
 * column list is read once from the system catalog and cached in a static list shared by every
 * instance. The insert, update and select statements, the parameter table and the mapping back to
 * objects are all built from that list plus Id. SetConnection must run first, and Select, Update
 * and Delete index the incoming objects by Id before any SQL is sent. Failures while a statement
 * runs come back as a DatabaseOperationResult carrying the exception and SQL text, while errors
 * outside that step still propagate.
 */
namespace RalriTo.Forms2026;

using System;
using System.Collections.Generic;
using System.Linq;
using System.Data;
using System.Data.SqlClient;
using System.Collections.Concurrent;
using FireFormInterfaces;
using FireFormInterfaces.Forms2026;

[FormType("W-2G")]
[FormYear(2026)]
[DataOperations]
public class W_2G_DatabaseOperations : IDatabaseOperations
{
    private delegate void SetSqlParameters(SqlParameterCollection parameters, IW_2G data);
    /// <summary>
    /// Null until SetConnection runs, which CheckConnection turns into an exception. ExecuteData,
    /// ExecuteSql and GetTableParameterColumnNames open it when it is Closed, and nothing in this
    /// class closes it again, so it stays open after any call.
    /// </summary>
    private SqlConnection? _connection;
    /// <summary>
    /// Optional. When set, it is attached to every command this class creates, including the
    /// catalog lookup, so all statements join the caller's transaction. SqlClient requires this
    /// when the connection has a pending local transaction.
    /// </summary>
    private SqlTransaction? _transaction;
    /// <summary>
    /// Maps each object's Id to the object itself for the current Select, Update or Delete.
    /// ExecuteData looks result rows up here, so it must be filled with the same items before the
    /// query runs.
    /// </summary>
    private Dictionary<long, IW_2G> _IdDataObjectDict = new();
    private Dictionary<Guid, IW_2G> _ObjectIdDataObjectDict = new();
    private Func<string, string>? _encrypt = null;
    private Func<string, string>? _decrypt = null;
    /// <summary>
    /// Static, so one list is shared by every instance in the process. An empty list means the
    /// catalog has not yet returned any columns; once filled, it is reused for every later call.
    /// </summary>
    private static List<string> _tableColumnNames = new List<string>();

    public void SetEncryptionMethods(Func<string, string> encrypt, Func<string, string> decrypt)
    {
        _encrypt = encrypt;
        _decrypt = decrypt;
    }

    /// <summary>
    /// Copies both references out of the wrapper. Calling it again simply rebinds later operations
    /// to the new connection and transaction. It must precede Select, Insert, Update and Delete,
    /// and GetTableParameterColumnNames depends on it too, though that method does not check.
    /// </summary>
    public void SetConnection(IDatabaseConnection connection)
    {
        _connection = connection.Connection;
        _transaction = connection.Transaction;
    }

    /// <summary>
    /// Loads the stored values of each given W-2G back into the caller's objects by matching Id.
    /// Items of other types are dropped. Items whose Id has no stored row are left untouched,
    /// because the inner join returns nothing for them.
    /// </summary>
    public DatabaseOperationResult Select(List<object> dataItems)
    {
        CheckConnection();
        // Building the SQL first also loads and caches the column list that ExecuteData and
        // FillObjectFromDataRow read afterwards.
        string sql = GetSelectSql();

        // The lookup must exist before ExecuteData maps rows by Id. Two items with the same Id
        // make ToDictionary throw here, before any SQL runs, and that exception is not turned into
        // a result.
        FillDictionary(ChangeListType(dataItems));
        return ExecuteData(ChangeListType(dataItems), sql);
    }

    /// <summary>
    /// Adds each given W-2G as a new row, taking the Id from the object. Small batches go out as
    /// one statement; larger ones are sent as several statements on the same connection and
    /// transaction.
    /// </summary>
    public DatabaseOperationResult Insert(List<object> dataItems)
    {
        CheckConnection();
        string sql = GetInsertSql();
        // Example: 999 items run as one INSERT, while 1,000 or more take the chunked path. An
        // empty list takes the single path, inserts nothing and still reports success.
        if (dataItems.Count < 1000)
        {
            return ExecuteSql(ChangeListType(dataItems), sql, _connection!, _transaction);
        }
        else
        {
            string? connectionString = _connection!.ConnectionString;
            ConcurrentBag<DatabaseOperationResult> results = new();
            // Grouping is done by the ChunkBy extension with a size argument of 500, and each
            // group becomes its own @rows table and INSERT.
            IEnumerable<List<object>> chunks = dataItems.ChunkBy(500);
            // Chunks run one after another, not in parallel. ExecuteSql catches its own errors, so
            // a failing chunk does not stop the later chunks from being attempted.
            foreach (List<object> chunk in chunks)
            {
                DatabaseOperationResult insertResult = ExecuteSql(ChangeListType(chunk), sql, _connection, _transaction);
                results.Add(insertResult);
            }
            // Any failed chunk's result is returned, with its exception and SQL. A ConcurrentBag
            // does not enumerate in insertion order, so when several chunks fail, the one returned
            // need not be the earliest.
            foreach (DatabaseOperationResult result in results)
            {
                if (!result.Success)
                {
                    return result;
                }
            }
            // Every chunk succeeded at this point, and each success result holds the same values,
            // so any one of them stands for the whole insert.
            results.TryTake(out DatabaseOperationResult? databaseOperationResult);
            return databaseOperationResult!;
        }
    }

    /// <summary>
    /// Overwrites every table-type column except Id on stored rows whose Id matches an item. Items
    /// with no matching row change nothing and the call still reports success.
    /// </summary>
    public DatabaseOperationResult Update(List<object> dataItems)
    {
        CheckConnection();
        string sql = GetUpdateSql();

        // As in Select, duplicate Ids among the items throw from ToDictionary before the UPDATE is
        // sent.
        FillDictionary(ChangeListType(dataItems));
        return ExecuteSql(ChangeListType(dataItems), sql, _connection!, _transaction);
    }

    public DatabaseOperationResult Delete(List<object> dataItems)
    {
        CheckConnection();
        string sql = GetDeleteSql();

        FillDictionary(ChangeListType(dataItems));
        return ExecuteSql(ChangeListType(dataItems), sql, _connection!, _transaction);
    }

    /// <summary>
    /// Keeps only items whose runtime type implements IW_2G and casts them; anything else is
    /// skipped silently. A null entry fails on GetType and throws.
    /// </summary>
    private List<IW_2G> ChangeListType(List<object> objects)
    {
        Type type = typeof(IW_2G);
        return objects
            .Where(q => (type.IsAssignableFrom(q.GetType())))
            .Select(q => (IW_2G)q)
            .ToList();
    }

    /// <summary>
    /// Applies the same filter as ChangeListType but returns the items still typed as object, so a
    /// caller can see which entries this class would act on.
    /// </summary>
    public List<object> ExtractOperableItems(List<object> objects)
    {
        Type type = typeof(IW_2G);
        return objects.Where(q => (type.IsAssignableFrom(q.GetType()))).ToList();
    }

    /// <summary>
    /// Guards the public operations only. The private helpers use the null-forgiving operator on
    /// the connection because this check has already passed by the time they run.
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
    /// Replaces the Id lookup with one built from the given items. ToDictionary needs unique keys,
    /// so a repeated Id throws ArgumentException. The preceding clear only empties the dictionary
    /// that is then discarded.
    /// </summary>
    private void FillDictionary(List<IW_2G> dataItems)
    {
        ClearDictionaries();
        _IdDataObjectDict = dataItems.ToDictionary(x => x.Id, x => x);
    }

    private DatabaseOperationResult ExecuteData(List<IW_2G> dataItems, string sql)
    {
        // Only the Closed state triggers Open. The connection is left open afterwards for later
        // calls.
        if (_connection!.State == ConnectionState.Closed)
        {
            _connection.Open();
        }

        using SqlCommand command = new();
        
        // Needed when the caller has begun a transaction on this connection, since SqlClient
        // rejects commands on such a connection that do not carry it.
        if (_transaction != null)
        {
            command.Transaction = _transaction;
        }

        command.Connection = _connection;
        command.CommandType = CommandType.Text;
        command.CommandText = sql;

        // Built outside the try, so an error while filling the table, such as a missing Id column,
        // propagates to the caller instead of becoming a result.
        DataTable dataTable = GetDataIntoTableValue(dataItems);
        // The parameter name must match the @rows used in the generated SQL. TypeName must name
        // the server's table type, whose columns the DataTable mirrors.
        SqlParameter paramRows = new("@rows", SqlDbType.Structured)
        {
            Value = dataTable,
            TypeName = "Forms2026.W-2G_tbl"
        };
        command.Parameters.Add(paramRows);

        try
        {
            using SqlDataAdapter adapter = new SqlDataAdapter(command);
            DataSet dataSet = new DataSet();
            // Because the connection is already open, Fill leaves it open. It reads the whole
            // result into memory before mapping begins.
            adapter.Fill(dataSet);
            // The statement returns a single result set, which lands in the first table.
            DataTable resultTable = dataSet.Tables[0];
            foreach (DataRow row in resultTable.Rows)
            {
                IW_2G? dataObject = FindDataObjectUsingDataRow(row);
                // A row whose Id is absent from the lookup throws, and the catch below turns that
                // into a failed result. Objects mapped from earlier rows keep the values already
                // written to them.
                if (dataObject == null)
                {
                    throw new Exception("Value not found when mapping results");
                }
                FillObjectFromDataRow(row, dataObject);
            }
            return new DatabaseOperationResult(true, null, "");
        }
        catch (Exception ex)
        {
            // The SQL text is returned alongside the exception so the caller can see which
            // statement failed.
            return new DatabaseOperationResult(false, ex, sql);
        }
    }

    /// <summary>
    /// Returns the object registered by FillDictionary for the row's Id, or null when there is
    /// none.
    /// </summary>
    private IW_2G? FindDataObjectUsingDataRow(DataRow row)
    {
        // Unboxing to long succeeds only when the column comes back as bigint. Any other type
        // throws InvalidCastException, which the catch in ExecuteData reports as a failure.
        long id = (long)row["Id"];

        if (_IdDataObjectDict.ContainsKey(id))
        {
            return _IdDataObjectDict[id];
        }
        return null;
    }

    /// <summary>
    /// Copies each column of the result row into the matching property. A property is set only when
    /// its column is in the cached table-type list. GetSelectSql selects exactly those columns, so
    /// every name checked here exists in the row.
    /// </summary>
    private void FillObjectFromDataRow(DataRow row, IW_2G dataObject)
    {
        // The list itself is cached, but the hash set is rebuilt for every row mapped.
        List<string> columnNames = GetTableParameterColumnNames("Forms2026", "W-2G_tbl");
        HashSet<string> columnNamesHash = new();
        foreach (string columnName in columnNames)
        {
            columnNamesHash.Add(columnName);
        }
        // Rewrites the Id the object was found by, so the value does not change.
        dataObject.Id = (long)row["Id"];
        if (columnNamesHash.Contains("VOID_"))
        {
            // Field with a nullable type argument returns null for a DBNull cell, so a NULL column
            // clears the property rather than throwing.
            dataObject.VOID_ = row.Field<bool?>("VOID_");
        }
        if (columnNamesHash.Contains("Select_Recipient_"))
        {
            dataObject.Select_Recipient_ = row.Field<string?>("Select_Recipient_");
        }
        if (columnNamesHash.Contains("CORRECTED_"))
        {
            dataObject.CORRECTED_ = row.Field<bool?>("CORRECTED_");
        }
        if (columnNamesHash.Contains("Payer_phone_"))
        {
            dataObject.Payer_phone_ = row.Field<string?>("Payer_phone_");
        }
        if (columnNamesHash.Contains("Select_Payer_"))
        {
            dataObject.Select_Payer_ = row.Field<string?>("Select_Payer_");
        }
        if (columnNamesHash.Contains("WINNERS_name1_"))
        {
            dataObject.WINNERS_name1_ = row.Field<string?>("WINNERS_name1_");
        }
        if (columnNamesHash.Contains("Recipient_phone_"))
        {
            dataObject.Recipient_phone_ = row.Field<string?>("Recipient_phone_");
        }
        if (columnNamesHash.Contains("WINNERS_name2_"))
        {
            dataObject.WINNERS_name2_ = row.Field<string?>("WINNERS_name2_");
        }
        if (columnNamesHash.Contains("WINNERS_City_"))
        {
            dataObject.WINNERS_City_ = row.Field<string?>("WINNERS_City_");
        }
        if (columnNamesHash.Contains("WINNERS_State_"))
        {
            dataObject.WINNERS_State_ = row.Field<string?>("WINNERS_State_");
        }
        if (columnNamesHash.Contains("Payer_email_"))
        {
            dataObject.Payer_email_ = row.Field<string?>("Payer_email_");
        }
        if (columnNamesHash.Contains("WINNERS_Country_"))
        {
            dataObject.WINNERS_Country_ = row.Field<string?>("WINNERS_Country_");
        }
        if (columnNamesHash.Contains("Recipient_email_"))
        {
            dataObject.Recipient_email_ = row.Field<string?>("Recipient_email_");
        }
        if (columnNamesHash.Contains("WINNERS_ZIP_"))
        {
            dataObject.WINNERS_ZIP_ = row.Field<string?>("WINNERS_ZIP_");
        }
        if (columnNamesHash.Contains("WINNERS_street_address1_"))
        {
            dataObject.WINNERS_street_address1_ = row.Field<string?>("WINNERS_street_address1_");
        }
        if (columnNamesHash.Contains("Type_of_wager_"))
        {
            dataObject.Type_of_wager_ = row.Field<string?>("Type_of_wager_");
        }
        if (columnNamesHash.Contains("WINNERS_street_address2_"))
        {
            dataObject.WINNERS_street_address2_ = row.Field<string?>("WINNERS_street_address2_");
        }
        if (columnNamesHash.Contains("Federal_income_tax_withheld_"))
        {
            // Amounts are read as decimal?, so the column must come back as a decimal type; Field
            // throws InvalidCastException for any other stored type.
            dataObject.Federal_income_tax_withheld_ = row.Field<decimal?>("Federal_income_tax_withheld_");
        }
        if (columnNamesHash.Contains("Race_"))
        {
            dataObject.Race_ = row.Field<string?>("Race_");
        }
        if (columnNamesHash.Contains("Transaction_"))
        {
            dataObject.Transaction_ = row.Field<string?>("Transaction_");
        }
        if (columnNamesHash.Contains("Winners_TIN_"))
        {
            dataObject.Winners_TIN_ = row.Field<string?>("Winners_TIN_");
        }
        if (columnNamesHash.Contains("Cashier_"))
        {
            dataObject.Cashier_ = row.Field<string?>("Cashier_");
        }
        if (columnNamesHash.Contains("Window_"))
        {
            dataObject.Window_ = row.Field<string?>("Window_");
        }
        if (columnNamesHash.Contains("Second_ID_"))
        {
            dataObject.Second_ID_ = row.Field<string?>("Second_ID_");
        }
        if (columnNamesHash.Contains("First_ID_"))
        {
            dataObject.First_ID_ = row.Field<string?>("First_ID_");
        }
        if (columnNamesHash.Contains("Winnings_identical_wagers_"))
        {
            dataObject.Winnings_identical_wagers_ = row.Field<decimal?>("Winnings_identical_wagers_");
        }
        if (columnNamesHash.Contains("State_winnings_"))
        {
            dataObject.State_winnings_ = row.Field<decimal?>("State_winnings_");
        }
        if (columnNamesHash.Contains("Local_winnings_"))
        {
            dataObject.Local_winnings_ = row.Field<decimal?>("Local_winnings_");
        }
        if (columnNamesHash.Contains("Name_of_Locality_"))
        {
            dataObject.Name_of_Locality_ = row.Field<string?>("Name_of_Locality_");
        }
        if (columnNamesHash.Contains("State_income_tax_withheld_"))
        {
            dataObject.State_income_tax_withheld_ = row.Field<decimal?>("State_income_tax_withheld_");
        }
        if (columnNamesHash.Contains("Local_income_tax_withheld_"))
        {
            dataObject.Local_income_tax_withheld_ = row.Field<decimal?>("Local_income_tax_withheld_");
        }
        if (columnNamesHash.Contains("Reportable_winnings_"))
        {
            dataObject.Reportable_winnings_ = row.Field<decimal?>("Reportable_winnings_");
        }
        if (columnNamesHash.Contains("Date_won_"))
        {
            // Dates come back as DateTime?, and a NULL date sets the property to null.
            dataObject.Date_won_ = row.Field<DateTime?>("Date_won_");
        }
        if (columnNamesHash.Contains("PAYERS_TIN_"))
        {
            dataObject.PAYERS_TIN_ = row.Field<string?>("PAYERS_TIN_");
        }
        if (columnNamesHash.Contains("PAYERS_Telephone_number_"))
        {
            dataObject.PAYERS_Telephone_number_ = row.Field<string?>("PAYERS_Telephone_number_");
        }
        if (columnNamesHash.Contains("WINNERS_street_address_"))
        {
            dataObject.WINNERS_street_address_ = row.Field<string?>("WINNERS_street_address_");
        }
        if (columnNamesHash.Contains("PAYERS_name1_"))
        {
            dataObject.PAYERS_name1_ = row.Field<string?>("PAYERS_name1_");
        }
        if (columnNamesHash.Contains("PAYERS_city_"))
        {
            dataObject.PAYERS_city_ = row.Field<string?>("PAYERS_city_");
        }
        if (columnNamesHash.Contains("PAYERS_State_"))
        {
            dataObject.PAYERS_State_ = row.Field<string?>("PAYERS_State_");
        }
        if (columnNamesHash.Contains("PAYERS_Country_"))
        {
            dataObject.PAYERS_Country_ = row.Field<string?>("PAYERS_Country_");
        }
        if (columnNamesHash.Contains("PAYERS_ZIP_"))
        {
            dataObject.PAYERS_ZIP_ = row.Field<string?>("PAYERS_ZIP_");
        }
        if (columnNamesHash.Contains("State_"))
        {
            dataObject.State_ = row.Field<string?>("State_");
        }
        if (columnNamesHash.Contains("State_identification_no_"))
        {
            dataObject.State_identification_no_ = row.Field<string?>("State_identification_no_");
        }
        if (columnNamesHash.Contains("PAYERS_street_address1_"))
        {
            dataObject.PAYERS_street_address1_ = row.Field<string?>("PAYERS_street_address1_");
        }
        if (columnNamesHash.Contains("PAYERS_street_address2_"))
        {
            dataObject.PAYERS_street_address2_ = row.Field<string?>("PAYERS_street_address2_");
        }
        if (columnNamesHash.Contains("PAYERS_email_"))
        {
            dataObject.PAYERS_email_ = row.Field<string?>("PAYERS_email_");
        }
        if (columnNamesHash.Contains("WINNERS_email_"))
        {
            dataObject.WINNERS_email_ = row.Field<string?>("WINNERS_email_");
        }
        if (columnNamesHash.Contains("WINNERS_phone_"))
        {
            dataObject.WINNERS_phone_ = row.Field<string?>("WINNERS_phone_");
        }
    }

    private DatabaseOperationResult ExecuteSql(List<IW_2G> dataItems, string sql, SqlConnection connection, SqlTransaction? transaction)
    {
        // Opens the connection only when it is Closed. A failure to open throws, since this
        // happens outside the try.
        if (connection!.State == ConnectionState.Closed)
        {
            connection.Open();
        }

        using SqlCommand command = new();
        
        if (transaction != null)
        {
            command.Transaction = transaction;
        }

        command.Connection = connection;
        command.CommandType = CommandType.Text;
        command.CommandText = sql;

        // As in ExecuteData, errors while building the table propagate rather than becoming a
        // result.
        DataTable dataTable = GetDataIntoTableValue(dataItems);
        SqlParameter paramRows = new("@rows", SqlDbType.Structured)
        {
            Value = dataTable,
            TypeName = "Forms2026.W-2G_tbl"
        };
        command.Parameters.Add(paramRows);

        try
        {
            // The affected-row count is not checked, so an UPDATE or DELETE that matches no Id
            // still reports success.
            command.ExecuteNonQuery();
            return new DatabaseOperationResult(true, null, "");
        }
        catch (Exception ex)
        {
            // SQL Server runs each statement atomically, so an error on any one row, such as a
            // constraint violation, fails the whole batch and lands here.
            return new DatabaseOperationResult(false, ex, sql);
        }
    }

    private DataTable GetDataIntoTableValue(List<IW_2G> dataItems)
    {
        DataTable dataTable = new();
        // ColumnChanging lets the handler replace a proposed value before it is stored. It is
        // registered before any column or row is added, so it sees the assignments made below.
        dataTable.ColumnChanging += TableValueColumns.NullAsDBNull;
        // Column order comes from column_id in the catalog query. Table-valued parameters are
        // matched to the type by position, not by name, so this order is what lines the values up
        // with the server's columns.
        List<string> columnNames = GetTableParameterColumnNames("Forms2026", "W-2G_tbl");
        HashSet<string> columnNamesHash = new();
        foreach (string columnName in columnNames)
        {
            // Amounts and dates get typed columns; the others are string columns. Numbers and
            // flags pass through their string form and are converted back by SQL Server.
            dataTable.Columns.Add(columnName, TableValueColumns.ColumnType(typeof(IW_2G), columnName));
            columnNamesHash.Add(columnName);
        }
        // Each item becomes exactly one row, in input order.
        foreach (IW_2G data in dataItems)
        {
            DataRow row = dataTable.NewRow();
            // Id is written unconditionally, so the table type must contain an Id column or the
            // DataRow indexer throws ArgumentException.
            row["Id"] = data.Id;
            // Each property is written only when the table type has that column. A column dropped
            // from the type is therefore simply left out of what is sent, and the matching SQL
            // omits it too.
            if (columnNamesHash.Contains("VOID_"))
            {
                // The two flags and the four state and local amounts write DBNull.Value themselves
                // when null. The other properties are assigned as they are.
                if (data.VOID_ != null)
                {
                    row["VOID_"] = data.VOID_;
                }
                else
                {
                    row["VOID_"] = DBNull.Value;
                }
            }
            if (columnNamesHash.Contains("CORRECTED_"))
            {
                if (data.CORRECTED_ != null)
                {
                    row["CORRECTED_"] = data.CORRECTED_;
                }
                else
                {
                    row["CORRECTED_"] = DBNull.Value;
                }
            }
            if (columnNamesHash.Contains("WINNERS_name1_"))
            {
                row["WINNERS_name1_"] = data.WINNERS_name1_;
            }
            if (columnNamesHash.Contains("WINNERS_name2_"))
            {
                row["WINNERS_name2_"] = data.WINNERS_name2_;
            }
            if (columnNamesHash.Contains("WINNERS_City_"))
            {
                row["WINNERS_City_"] = data.WINNERS_City_;
            }
            if (columnNamesHash.Contains("WINNERS_State_"))
            {
                row["WINNERS_State_"] = data.WINNERS_State_;
            }
            if (columnNamesHash.Contains("WINNERS_Country_"))
            {
                row["WINNERS_Country_"] = data.WINNERS_Country_;
            }
            if (columnNamesHash.Contains("WINNERS_ZIP_"))
            {
                row["WINNERS_ZIP_"] = data.WINNERS_ZIP_;
            }
            if (columnNamesHash.Contains("Type_of_wager_"))
            {
                row["Type_of_wager_"] = data.Type_of_wager_;
            }
            if (columnNamesHash.Contains("Federal_income_tax_withheld_"))
            {
                // Assigned without a null branch, so a null value boxes to a null reference and
                // reaches the ColumnChanging handler as the proposed value.
                row["Federal_income_tax_withheld_"] = data.Federal_income_tax_withheld_;
            }
            if (columnNamesHash.Contains("Race_"))
            {
                row["Race_"] = data.Race_;
            }
            if (columnNamesHash.Contains("Transaction_"))
            {
                row["Transaction_"] = data.Transaction_;
            }
            if (columnNamesHash.Contains("Winners_TIN_"))
            {
                row["Winners_TIN_"] = data.Winners_TIN_;
            }
            if (columnNamesHash.Contains("Cashier_"))
            {
                row["Cashier_"] = data.Cashier_;
            }
            if (columnNamesHash.Contains("Window_"))
            {
                row["Window_"] = data.Window_;
            }
            if (columnNamesHash.Contains("Second_ID_"))
            {
                row["Second_ID_"] = data.Second_ID_;
            }
            if (columnNamesHash.Contains("First_ID_"))
            {
                row["First_ID_"] = data.First_ID_;
            }
            if (columnNamesHash.Contains("Winnings_identical_wagers_"))
            {
                row["Winnings_identical_wagers_"] = data.Winnings_identical_wagers_;
            }
            if (columnNamesHash.Contains("State_winnings_"))
            {
                if (data.State_winnings_ != null)
                {
                    row["State_winnings_"] = data.State_winnings_;
                }
                else
                {
                    row["State_winnings_"] = DBNull.Value;
                }
            }
            if (columnNamesHash.Contains("Local_winnings_"))
            {
                if (data.Local_winnings_ != null)
                {
                    row["Local_winnings_"] = data.Local_winnings_;
                }
                else
                {
                    row["Local_winnings_"] = DBNull.Value;
                }
            }
            if (columnNamesHash.Contains("Name_of_Locality_"))
            {
                row["Name_of_Locality_"] = data.Name_of_Locality_;
            }
            if (columnNamesHash.Contains("State_income_tax_withheld_"))
            {
                if (data.State_income_tax_withheld_ != null)
                {
                    row["State_income_tax_withheld_"] = data.State_income_tax_withheld_;
                }
                else
                {
                    row["State_income_tax_withheld_"] = DBNull.Value;
                }
            }
            if (columnNamesHash.Contains("Local_income_tax_withheld_"))
            {
                if (data.Local_income_tax_withheld_ != null)
                {
                    row["Local_income_tax_withheld_"] = data.Local_income_tax_withheld_;
                }
                else
                {
                    row["Local_income_tax_withheld_"] = DBNull.Value;
                }
            }
            if (columnNamesHash.Contains("Reportable_winnings_"))
            {
                row["Reportable_winnings_"] = data.Reportable_winnings_;
            }
            if (columnNamesHash.Contains("Date_won_"))
            {
                // A DateTime? boxes either to its DateTime value or to null. The column type
                // chosen by TableValueColumns.ColumnType decides how the value is stored.
                row["Date_won_"] = data.Date_won_;
            }
            if (columnNamesHash.Contains("PAYERS_TIN_"))
            {
                row["PAYERS_TIN_"] = data.PAYERS_TIN_;
            }
            if (columnNamesHash.Contains("PAYERS_Telephone_number_"))
            {
                row["PAYERS_Telephone_number_"] = data.PAYERS_Telephone_number_;
            }
            if (columnNamesHash.Contains("WINNERS_street_address_"))
            {
                row["WINNERS_street_address_"] = data.WINNERS_street_address_;
            }
            if (columnNamesHash.Contains("PAYERS_name1_"))
            {
                row["PAYERS_name1_"] = data.PAYERS_name1_;
            }
            if (columnNamesHash.Contains("PAYERS_city_"))
            {
                row["PAYERS_city_"] = data.PAYERS_city_;
            }
            if (columnNamesHash.Contains("PAYERS_State_"))
            {
                row["PAYERS_State_"] = data.PAYERS_State_;
            }
            if (columnNamesHash.Contains("PAYERS_Country_"))
            {
                row["PAYERS_Country_"] = data.PAYERS_Country_;
            }
            if (columnNamesHash.Contains("PAYERS_ZIP_"))
            {
                row["PAYERS_ZIP_"] = data.PAYERS_ZIP_;
            }
            if (columnNamesHash.Contains("State_"))
            {
                row["State_"] = data.State_;
            }
            if (columnNamesHash.Contains("State_identification_no_"))
            {
                row["State_identification_no_"] = data.State_identification_no_;
            }
            if (columnNamesHash.Contains("PAYERS_street_address1_"))
            {
                row["PAYERS_street_address1_"] = data.PAYERS_street_address1_;
            }
            if (columnNamesHash.Contains("PAYERS_street_address2_"))
            {
                row["PAYERS_street_address2_"] = data.PAYERS_street_address2_;
            }
            if (columnNamesHash.Contains("PAYERS_email_"))
            {
                row["PAYERS_email_"] = data.PAYERS_email_;
            }
            if (columnNamesHash.Contains("WINNERS_email_"))
            {
                row["WINNERS_email_"] = data.WINNERS_email_;
            }
            if (columnNamesHash.Contains("WINNERS_phone_"))
            {
                row["WINNERS_phone_"] = data.WINNERS_phone_;
            }
            if (columnNamesHash.Contains("Payer_phone_"))
            {
                row["Payer_phone_"] = data.Payer_phone_;
            }
            if (columnNamesHash.Contains("Recipient_phone_"))
            {
                row["Recipient_phone_"] = data.Recipient_phone_;
            }
            if (columnNamesHash.Contains("Payer_email_"))
            {
                row["Payer_email_"] = data.Payer_email_;
            }
            if (columnNamesHash.Contains("Recipient_email_"))
            {
                row["Recipient_email_"] = data.Recipient_email_;
            }
            if (columnNamesHash.Contains("WINNERS_street_address1_"))
            {
                row["WINNERS_street_address1_"] = data.WINNERS_street_address1_;
            }
            if (columnNamesHash.Contains("WINNERS_street_address2_"))
            {
                row["WINNERS_street_address2_"] = data.WINNERS_street_address2_;
            }
            if (columnNamesHash.Contains("Select_Recipient_"))
            {
                row["Select_Recipient_"] = data.Select_Recipient_;
            }
            if (columnNamesHash.Contains("Select_Payer_"))
            {
                row["Select_Payer_"] = data.Select_Payer_;
            }

            // Columns of the type that no block above names keep the new row's default, DBNull,
            // and reach the server as NULL.
            dataTable.Rows.Add(row);
        }
        return dataTable;
    }

    private string GetInsertSql()
    {
        List<string> columnNames = GetTableParameterColumnNames("Forms2026", "W-2G_tbl");
        HashSet<string> columnNamesHash = new();
        foreach (string columnName in columnNames)
        {
            columnNamesHash.Add(columnName);
        }
        string sql = "INSERT INTO [Forms2026].[W-2G] (";
        // The values string starts with the closing parenthesis of the column list, so joining the
        // two strings gives valid syntax.
        string values = ") SELECT ";
        // Id is always inserted from the item, so the stored key is whatever the caller set on the
        // object.
        sql += "[Id], ";
        values += "[Id], ";
        // Each present column adds the same bracketed name to both lists, which keeps them the
        // same length and order.
        if (columnNamesHash.Contains("VOID_"))
        {
            sql += "[VOID_], ";
            values += "[VOID_], ";
        }
        if (columnNamesHash.Contains("CORRECTED_"))
        {
            sql += "[CORRECTED_], ";
            values += "[CORRECTED_], ";
        }
        if (columnNamesHash.Contains("WINNERS_name1_"))
        {
            sql += "[WINNERS_name1_], ";
            values += "[WINNERS_name1_], ";
        }
        if (columnNamesHash.Contains("WINNERS_name2_"))
        {
            sql += "[WINNERS_name2_], ";
            values += "[WINNERS_name2_], ";
        }
        if (columnNamesHash.Contains("WINNERS_City_"))
        {
            sql += "[WINNERS_City_], ";
            values += "[WINNERS_City_], ";
        }
        if (columnNamesHash.Contains("WINNERS_State_"))
        {
            sql += "[WINNERS_State_], ";
            values += "[WINNERS_State_], ";
        }
        if (columnNamesHash.Contains("WINNERS_Country_"))
        {
            sql += "[WINNERS_Country_], ";
            values += "[WINNERS_Country_], ";
        }
        if (columnNamesHash.Contains("WINNERS_ZIP_"))
        {
            sql += "[WINNERS_ZIP_], ";
            values += "[WINNERS_ZIP_], ";
        }
        if (columnNamesHash.Contains("Type_of_wager_"))
        {
            sql += "[Type_of_wager_], ";
            values += "[Type_of_wager_], ";
        }
        if (columnNamesHash.Contains("Federal_income_tax_withheld_"))
        {
            sql += "[Federal_income_tax_withheld_], ";
            values += "[Federal_income_tax_withheld_], ";
        }
        if (columnNamesHash.Contains("Race_"))
        {
            sql += "[Race_], ";
            values += "[Race_], ";
        }
        if (columnNamesHash.Contains("Transaction_"))
        {
            sql += "[Transaction_], ";
            values += "[Transaction_], ";
        }
        if (columnNamesHash.Contains("Winners_TIN_"))
        {
            sql += "[Winners_TIN_], ";
            values += "[Winners_TIN_], ";
        }
        if (columnNamesHash.Contains("Cashier_"))
        {
            sql += "[Cashier_], ";
            values += "[Cashier_], ";
        }
        if (columnNamesHash.Contains("Window_"))
        {
            sql += "[Window_], ";
            values += "[Window_], ";
        }
        if (columnNamesHash.Contains("Second_ID_"))
        {
            sql += "[Second_ID_], ";
            values += "[Second_ID_], ";
        }
        if (columnNamesHash.Contains("First_ID_"))
        {
            sql += "[First_ID_], ";
            values += "[First_ID_], ";
        }
        if (columnNamesHash.Contains("Winnings_identical_wagers_"))
        {
            sql += "[Winnings_identical_wagers_], ";
            values += "[Winnings_identical_wagers_], ";
        }
        if (columnNamesHash.Contains("State_winnings_"))
        {
            sql += "[State_winnings_], ";
            values += "[State_winnings_], ";
        }
        if (columnNamesHash.Contains("Local_winnings_"))
        {
            sql += "[Local_winnings_], ";
            values += "[Local_winnings_], ";
        }
        if (columnNamesHash.Contains("Name_of_Locality_"))
        {
            sql += "[Name_of_Locality_], ";
            values += "[Name_of_Locality_], ";
        }
        if (columnNamesHash.Contains("State_income_tax_withheld_"))
        {
            sql += "[State_income_tax_withheld_], ";
            values += "[State_income_tax_withheld_], ";
        }
        if (columnNamesHash.Contains("Local_income_tax_withheld_"))
        {
            sql += "[Local_income_tax_withheld_], ";
            values += "[Local_income_tax_withheld_], ";
        }
        if (columnNamesHash.Contains("Reportable_winnings_"))
        {
            sql += "[Reportable_winnings_], ";
            values += "[Reportable_winnings_], ";
        }
        if (columnNamesHash.Contains("Date_won_"))
        {
            sql += "[Date_won_], ";
            values += "[Date_won_], ";
        }
        if (columnNamesHash.Contains("PAYERS_TIN_"))
        {
            sql += "[PAYERS_TIN_], ";
            values += "[PAYERS_TIN_], ";
        }
        if (columnNamesHash.Contains("PAYERS_Telephone_number_"))
        {
            sql += "[PAYERS_Telephone_number_], ";
            values += "[PAYERS_Telephone_number_], ";
        }
        if (columnNamesHash.Contains("WINNERS_street_address_"))
        {
            sql += "[WINNERS_street_address_], ";
            values += "[WINNERS_street_address_], ";
        }
        if (columnNamesHash.Contains("PAYERS_name1_"))
        {
            sql += "[PAYERS_name1_], ";
            values += "[PAYERS_name1_], ";
        }
        if (columnNamesHash.Contains("PAYERS_city_"))
        {
            sql += "[PAYERS_city_], ";
            values += "[PAYERS_city_], ";
        }
        if (columnNamesHash.Contains("PAYERS_State_"))
        {
            sql += "[PAYERS_State_], ";
            values += "[PAYERS_State_], ";
        }
        if (columnNamesHash.Contains("PAYERS_Country_"))
        {
            sql += "[PAYERS_Country_], ";
            values += "[PAYERS_Country_], ";
        }
        if (columnNamesHash.Contains("PAYERS_ZIP_"))
        {
            sql += "[PAYERS_ZIP_], ";
            values += "[PAYERS_ZIP_], ";
        }
        if (columnNamesHash.Contains("State_"))
        {
            sql += "[State_], ";
            values += "[State_], ";
        }
        if (columnNamesHash.Contains("State_identification_no_"))
        {
            sql += "[State_identification_no_], ";
            values += "[State_identification_no_], ";
        }
        if (columnNamesHash.Contains("PAYERS_street_address1_"))
        {
            sql += "[PAYERS_street_address1_], ";
            values += "[PAYERS_street_address1_], ";
        }
        if (columnNamesHash.Contains("PAYERS_street_address2_"))
        {
            sql += "[PAYERS_street_address2_], ";
            values += "[PAYERS_street_address2_], ";
        }
        if (columnNamesHash.Contains("PAYERS_email_"))
        {
            sql += "[PAYERS_email_], ";
            values += "[PAYERS_email_], ";
        }
        if (columnNamesHash.Contains("WINNERS_email_"))
        {
            sql += "[WINNERS_email_], ";
            values += "[WINNERS_email_], ";
        }
        if (columnNamesHash.Contains("WINNERS_phone_"))
        {
            sql += "[WINNERS_phone_], ";
            values += "[WINNERS_phone_], ";
        }
        if (columnNamesHash.Contains("Payer_phone_"))
        {
            sql += "[Payer_phone_], ";
            values += "[Payer_phone_], ";
        }
        if (columnNamesHash.Contains("Recipient_phone_"))
        {
            sql += "[Recipient_phone_], ";
            values += "[Recipient_phone_], ";
        }
        if (columnNamesHash.Contains("Payer_email_"))
        {
            sql += "[Payer_email_], ";
            values += "[Payer_email_], ";
        }
        if (columnNamesHash.Contains("Recipient_email_"))
        {
            sql += "[Recipient_email_], ";
            values += "[Recipient_email_], ";
        }
        if (columnNamesHash.Contains("WINNERS_street_address1_"))
        {
            sql += "[WINNERS_street_address1_], ";
            values += "[WINNERS_street_address1_], ";
        }
        if (columnNamesHash.Contains("WINNERS_street_address2_"))
        {
            sql += "[WINNERS_street_address2_], ";
            values += "[WINNERS_street_address2_], ";
        }
        if (columnNamesHash.Contains("Select_Recipient_"))
        {
            sql += "[Select_Recipient_], ";
            values += "[Select_Recipient_], ";
        }
        if (columnNamesHash.Contains("Select_Payer_"))
        {
            sql += "[Select_Payer_], ";
            values += "[Select_Payer_], ";
        }
        // Each fragment ends with a comma and a space, and removing the last two characters drops
        // the final separator. Id is always appended first, so neither string is ever shorter than
        // two characters here.
        sql = sql.Substring(0, sql.Length -2);
        values = values.Substring(0, values.Length - 2);
        // The SELECT reads straight from the table parameter, so every row in @rows becomes one
        // inserted row.
        return sql + values + " FROM @rows";
    }

    private string GetUpdateSql()
    {
        List<string> columnNames = GetTableParameterColumnNames("Forms2026", "W-2G_tbl");
        HashSet<string> columnNamesHash = new();
        foreach (string columnName in columnNames)
        {
            columnNamesHash.Add(columnName);
        }
        string sql = "UPDATE a SET ";
        string values = " FROM [Forms2026].[W-2G] a INNER JOIN @rows b ";
        // Id is the join key and never appears in SET, so an update cannot change it. Ids in @rows
        // with no stored match are ignored by the inner join.
        string on = "ON a.[Id] = b.Id";
        if (columnNamesHash.Contains("VOID_"))
        {
            sql += "a.[VOID_] = b.[VOID_], ";
        }
        if (columnNamesHash.Contains("CORRECTED_"))
        {
            sql += "a.[CORRECTED_] = b.[CORRECTED_], ";
        }
        if (columnNamesHash.Contains("WINNERS_name1_"))
        {
            sql += "a.[WINNERS_name1_] = b.[WINNERS_name1_], ";
        }
        if (columnNamesHash.Contains("WINNERS_name2_"))
        {
            sql += "a.[WINNERS_name2_] = b.[WINNERS_name2_], ";
        }
        if (columnNamesHash.Contains("WINNERS_City_"))
        {
            sql += "a.[WINNERS_City_] = b.[WINNERS_City_], ";
        }
        if (columnNamesHash.Contains("WINNERS_State_"))
        {
            sql += "a.[WINNERS_State_] = b.[WINNERS_State_], ";
        }
        if (columnNamesHash.Contains("WINNERS_Country_"))
        {
            sql += "a.[WINNERS_Country_] = b.[WINNERS_Country_], ";
        }
        if (columnNamesHash.Contains("WINNERS_ZIP_"))
        {
            sql += "a.[WINNERS_ZIP_] = b.[WINNERS_ZIP_], ";
        }
        if (columnNamesHash.Contains("Type_of_wager_"))
        {
            sql += "a.[Type_of_wager_] = b.[Type_of_wager_], ";
        }
        if (columnNamesHash.Contains("Federal_income_tax_withheld_"))
        {
            sql += "a.[Federal_income_tax_withheld_] = b.[Federal_income_tax_withheld_], ";
        }
        if (columnNamesHash.Contains("Race_"))
        {
            sql += "a.[Race_] = b.[Race_], ";
        }
        if (columnNamesHash.Contains("Transaction_"))
        {
            sql += "a.[Transaction_] = b.[Transaction_], ";
        }
        if (columnNamesHash.Contains("Winners_TIN_"))
        {
            sql += "a.[Winners_TIN_] = b.[Winners_TIN_], ";
        }
        if (columnNamesHash.Contains("Cashier_"))
        {
            sql += "a.[Cashier_] = b.[Cashier_], ";
        }
        if (columnNamesHash.Contains("Window_"))
        {
            sql += "a.[Window_] = b.[Window_], ";
        }
        if (columnNamesHash.Contains("Second_ID_"))
        {
            sql += "a.[Second_ID_] = b.[Second_ID_], ";
        }
        if (columnNamesHash.Contains("First_ID_"))
        {
            sql += "a.[First_ID_] = b.[First_ID_], ";
        }
        if (columnNamesHash.Contains("Winnings_identical_wagers_"))
        {
            sql += "a.[Winnings_identical_wagers_] = b.[Winnings_identical_wagers_], ";
        }
        if (columnNamesHash.Contains("State_winnings_"))
        {
            sql += "a.[State_winnings_] = b.[State_winnings_], ";
        }
        if (columnNamesHash.Contains("Local_winnings_"))
        {
            sql += "a.[Local_winnings_] = b.[Local_winnings_], ";
        }
        if (columnNamesHash.Contains("Name_of_Locality_"))
        {
            sql += "a.[Name_of_Locality_] = b.[Name_of_Locality_], ";
        }
        if (columnNamesHash.Contains("State_income_tax_withheld_"))
        {
            sql += "a.[State_income_tax_withheld_] = b.[State_income_tax_withheld_], ";
        }
        if (columnNamesHash.Contains("Local_income_tax_withheld_"))
        {
            sql += "a.[Local_income_tax_withheld_] = b.[Local_income_tax_withheld_], ";
        }
        if (columnNamesHash.Contains("Reportable_winnings_"))
        {
            sql += "a.[Reportable_winnings_] = b.[Reportable_winnings_], ";
        }
        if (columnNamesHash.Contains("Date_won_"))
        {
            sql += "a.[Date_won_] = b.[Date_won_], ";
        }
        if (columnNamesHash.Contains("PAYERS_TIN_"))
        {
            sql += "a.[PAYERS_TIN_] = b.[PAYERS_TIN_], ";
        }
        if (columnNamesHash.Contains("PAYERS_Telephone_number_"))
        {
            sql += "a.[PAYERS_Telephone_number_] = b.[PAYERS_Telephone_number_], ";
        }
        if (columnNamesHash.Contains("WINNERS_street_address_"))
        {
            sql += "a.[WINNERS_street_address_] = b.[WINNERS_street_address_], ";
        }
        if (columnNamesHash.Contains("PAYERS_name1_"))
        {
            sql += "a.[PAYERS_name1_] = b.[PAYERS_name1_], ";
        }
        if (columnNamesHash.Contains("PAYERS_city_"))
        {
            sql += "a.[PAYERS_city_] = b.[PAYERS_city_], ";
        }
        if (columnNamesHash.Contains("PAYERS_State_"))
        {
            sql += "a.[PAYERS_State_] = b.[PAYERS_State_], ";
        }
        if (columnNamesHash.Contains("PAYERS_Country_"))
        {
            sql += "a.[PAYERS_Country_] = b.[PAYERS_Country_], ";
        }
        if (columnNamesHash.Contains("PAYERS_ZIP_"))
        {
            sql += "a.[PAYERS_ZIP_] = b.[PAYERS_ZIP_], ";
        }
        if (columnNamesHash.Contains("State_"))
        {
            sql += "a.[State_] = b.[State_], ";
        }
        if (columnNamesHash.Contains("State_identification_no_"))
        {
            sql += "a.[State_identification_no_] = b.[State_identification_no_], ";
        }
        if (columnNamesHash.Contains("PAYERS_street_address1_"))
        {
            sql += "a.[PAYERS_street_address1_] = b.[PAYERS_street_address1_], ";
        }
        if (columnNamesHash.Contains("PAYERS_street_address2_"))
        {
            sql += "a.[PAYERS_street_address2_] = b.[PAYERS_street_address2_], ";
        }
        if (columnNamesHash.Contains("PAYERS_email_"))
        {
            sql += "a.[PAYERS_email_] = b.[PAYERS_email_], ";
        }
        if (columnNamesHash.Contains("WINNERS_email_"))
        {
            sql += "a.[WINNERS_email_] = b.[WINNERS_email_], ";
        }
        if (columnNamesHash.Contains("WINNERS_phone_"))
        {
            sql += "a.[WINNERS_phone_] = b.[WINNERS_phone_], ";
        }
        if (columnNamesHash.Contains("Payer_phone_"))
        {
            sql += "a.[Payer_phone_] = b.[Payer_phone_], ";
        }
        if (columnNamesHash.Contains("Recipient_phone_"))
        {
            sql += "a.[Recipient_phone_] = b.[Recipient_phone_], ";
        }
        if (columnNamesHash.Contains("Payer_email_"))
        {
            sql += "a.[Payer_email_] = b.[Payer_email_], ";
        }
        if (columnNamesHash.Contains("Recipient_email_"))
        {
            sql += "a.[Recipient_email_] = b.[Recipient_email_], ";
        }
        if (columnNamesHash.Contains("WINNERS_street_address1_"))
        {
            sql += "a.[WINNERS_street_address1_] = b.[WINNERS_street_address1_], ";
        }
        if (columnNamesHash.Contains("WINNERS_street_address2_"))
        {
            sql += "a.[WINNERS_street_address2_] = b.[WINNERS_street_address2_], ";
        }
        if (columnNamesHash.Contains("Select_Recipient_"))
        {
            sql += "a.[Select_Recipient_] = b.[Select_Recipient_], ";
        }
        if (columnNamesHash.Contains("Select_Payer_"))
        {
            sql += "a.[Select_Payer_] = b.[Select_Payer_], ";
        }
        // Drops the separator after the last assignment. The values string begins with a space, so
        // the FROM clause stays apart from it.
        sql = sql.Substring(0, sql.Length - 2);
        return sql + values + on;
    }

    private string GetSelectSql()
    {
        List<string> columnNames = GetTableParameterColumnNames("Forms2026", "W-2G_tbl");
        HashSet<string> columnNamesHash = new();
        foreach (string columnName in columnNames)
        {
            columnNamesHash.Add(columnName);
        }
        // Id is always selected, because FindDataObjectUsingDataRow and FillObjectFromDataRow read
        // it from every row.
        string sql = "SELECT a.[Id], ";
        string values = " FROM [Forms2026].[W-2G] a INNER JOIN @rows b ";
        string on = "ON a.[Id] = b.Id";
        // Only columns in the type are selected, which is what lets FillObjectFromDataRow read by
        // name after checking the same list.
        if (columnNamesHash.Contains("VOID_"))
        {
            sql += "a.[VOID_], ";
        }
        if (columnNamesHash.Contains("CORRECTED_"))
        {
            sql += "a.[CORRECTED_], ";
        }
        if (columnNamesHash.Contains("WINNERS_name1_"))
        {
            sql += "a.[WINNERS_name1_], ";
        }
        if (columnNamesHash.Contains("WINNERS_name2_"))
        {
            sql += "a.[WINNERS_name2_], ";
        }
        if (columnNamesHash.Contains("WINNERS_City_"))
        {
            sql += "a.[WINNERS_City_], ";
        }
        if (columnNamesHash.Contains("WINNERS_State_"))
        {
            sql += "a.[WINNERS_State_], ";
        }
        if (columnNamesHash.Contains("WINNERS_Country_"))
        {
            sql += "a.[WINNERS_Country_], ";
        }
        if (columnNamesHash.Contains("WINNERS_ZIP_"))
        {
            sql += "a.[WINNERS_ZIP_], ";
        }
        if (columnNamesHash.Contains("Type_of_wager_"))
        {
            sql += "a.[Type_of_wager_], ";
        }
        if (columnNamesHash.Contains("Federal_income_tax_withheld_"))
        {
            sql += "a.[Federal_income_tax_withheld_], ";
        }
        if (columnNamesHash.Contains("Race_"))
        {
            sql += "a.[Race_], ";
        }
        if (columnNamesHash.Contains("Transaction_"))
        {
            sql += "a.[Transaction_], ";
        }
        if (columnNamesHash.Contains("Winners_TIN_"))
        {
            sql += "a.[Winners_TIN_], ";
        }
        if (columnNamesHash.Contains("Cashier_"))
        {
            sql += "a.[Cashier_], ";
        }
        if (columnNamesHash.Contains("Window_"))
        {
            sql += "a.[Window_], ";
        }
        if (columnNamesHash.Contains("Second_ID_"))
        {
            sql += "a.[Second_ID_], ";
        }
        if (columnNamesHash.Contains("First_ID_"))
        {
            sql += "a.[First_ID_], ";
        }
        if (columnNamesHash.Contains("Winnings_identical_wagers_"))
        {
            sql += "a.[Winnings_identical_wagers_], ";
        }
        if (columnNamesHash.Contains("State_winnings_"))
        {
            sql += "a.[State_winnings_], ";
        }
        if (columnNamesHash.Contains("Local_winnings_"))
        {
            sql += "a.[Local_winnings_], ";
        }
        if (columnNamesHash.Contains("Name_of_Locality_"))
        {
            sql += "a.[Name_of_Locality_], ";
        }
        if (columnNamesHash.Contains("State_income_tax_withheld_"))
        {
            sql += "a.[State_income_tax_withheld_], ";
        }
        if (columnNamesHash.Contains("Local_income_tax_withheld_"))
        {
            sql += "a.[Local_income_tax_withheld_], ";
        }
        if (columnNamesHash.Contains("Reportable_winnings_"))
        {
            sql += "a.[Reportable_winnings_], ";
        }
        if (columnNamesHash.Contains("Date_won_"))
        {
            sql += "a.[Date_won_], ";
        }
        if (columnNamesHash.Contains("PAYERS_TIN_"))
        {
            sql += "a.[PAYERS_TIN_], ";
        }
        if (columnNamesHash.Contains("PAYERS_Telephone_number_"))
        {
            sql += "a.[PAYERS_Telephone_number_], ";
        }
        if (columnNamesHash.Contains("WINNERS_street_address_"))
        {
            sql += "a.[WINNERS_street_address_], ";
        }
        if (columnNamesHash.Contains("PAYERS_name1_"))
        {
            sql += "a.[PAYERS_name1_], ";
        }
        if (columnNamesHash.Contains("PAYERS_city_"))
        {
            sql += "a.[PAYERS_city_], ";
        }
        if (columnNamesHash.Contains("PAYERS_State_"))
        {
            sql += "a.[PAYERS_State_], ";
        }
        if (columnNamesHash.Contains("PAYERS_Country_"))
        {
            sql += "a.[PAYERS_Country_], ";
        }
        if (columnNamesHash.Contains("PAYERS_ZIP_"))
        {
            sql += "a.[PAYERS_ZIP_], ";
        }
        if (columnNamesHash.Contains("State_"))
        {
            sql += "a.[State_], ";
        }
        if (columnNamesHash.Contains("State_identification_no_"))
        {
            sql += "a.[State_identification_no_], ";
        }
        if (columnNamesHash.Contains("PAYERS_street_address1_"))
        {
            sql += "a.[PAYERS_street_address1_], ";
        }
        if (columnNamesHash.Contains("PAYERS_street_address2_"))
        {
            sql += "a.[PAYERS_street_address2_], ";
        }
        if (columnNamesHash.Contains("PAYERS_email_"))
        {
            sql += "a.[PAYERS_email_], ";
        }
        if (columnNamesHash.Contains("WINNERS_email_"))
        {
            sql += "a.[WINNERS_email_], ";
        }
        if (columnNamesHash.Contains("WINNERS_phone_"))
        {
            sql += "a.[WINNERS_phone_], ";
        }
        if (columnNamesHash.Contains("Payer_phone_"))
        {
            sql += "a.[Payer_phone_], ";
        }
        if (columnNamesHash.Contains("Recipient_phone_"))
        {
            sql += "a.[Recipient_phone_], ";
        }
        if (columnNamesHash.Contains("Payer_email_"))
        {
            sql += "a.[Payer_email_], ";
        }
        if (columnNamesHash.Contains("Recipient_email_"))
        {
            sql += "a.[Recipient_email_], ";
        }
        if (columnNamesHash.Contains("WINNERS_street_address1_"))
        {
            sql += "a.[WINNERS_street_address1_], ";
        }
        if (columnNamesHash.Contains("WINNERS_street_address2_"))
        {
            sql += "a.[WINNERS_street_address2_], ";
        }
        if (columnNamesHash.Contains("Select_Recipient_"))
        {
            sql += "a.[Select_Recipient_], ";
        }
        if (columnNamesHash.Contains("Select_Payer_"))
        {
            sql += "a.[Select_Payer_], ";
        }
        // Removes the final comma and space. The order of the selected columns does not matter,
        // because rows are read by column name.
        sql = sql.Substring(0, sql.Length - 2);
        return sql + values + on;
    }

    private string GetDeleteSql()
    {
        string sql = "DELETE a ";
        string values = "FROM [Forms2026].[W-2G] a INNER JOIN @rows b ";
        string on = "ON a.[Id] = b.Id";
        return sql + values + on;
    }

    /// <summary>
    /// Returns the column names of the given table type in declaration order. It queries the
    /// catalog once and then serves the static cache.
    /// </summary>
    public List<string> GetTableParameterColumnNames(string schemaName, string tableTypeName)
    {
        // Once the cache is filled, it is returned whatever schema and type names are passed, so
        // each later caller gets the first list loaded.
        if (_tableColumnNames.Count > 0)
        {
            return _tableColumnNames;
        }
        // Relies on SetConnection having run, since this method does not call CheckConnection
        // itself.
        if (_connection!.State == ConnectionState.Closed)
        {
            _connection.Open();
        }

        List<string> columnNames = new List<string>();
        // Joins table types to their columns and schema. Ordering by column_id gives the
        // declaration order that the table-valued parameter is matched by; the type name is fixed
        // by the filter, so ordering by it has no effect.
        string sql = @"SELECT c.name AS ColumnName
                FROM sys.table_types tt
                	INNER JOIN sys.columns c ON c.object_id = tt.type_table_object_id
                	INNER JOIN sys.schemas s ON tt.schema_id=s.schema_id
                WHERE tt.name=@tableTypeName
                	AND s.name=@schemaName
                	ORDER BY tt.name, c.column_id";

        using SqlCommand command = new();
        
        // Attached for the same reason as in ExecuteData: a command on a connection with a pending
        // transaction must carry that transaction.
        if (_transaction != null)
        {
            command.Transaction = _transaction;
        }

        command.Connection = _connection;
        command.CommandType = CommandType.Text;
        command.CommandText = sql;
        // The names are sent as parameters rather than pasted into the query text.
        command.Parameters.AddWithValue("tableTypeName", tableTypeName);
        command.Parameters.AddWithValue("schemaName", schemaName);
        using var adapter = new SqlDataAdapter(command);
        DataSet dataSet = new DataSet();
        adapter.Fill(dataSet);
        DataTable columns = dataSet.Tables[0];
        foreach (DataRow row in columns.Rows)
        {
            // Each catalog row contributes one name, kept in query order.
            columnNames.Add(row["ColumnName"].ToString()!);
        }

        // Stored even when empty. The next call then sees a count of zero and queries the catalog
        // again, so a type that is not found is looked up on every call.
        _tableColumnNames = columnNames;

        return columnNames;
    }
}
