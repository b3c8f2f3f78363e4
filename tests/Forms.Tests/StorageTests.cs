/*
 * Tests FormHost's storage commands against a database file created in its own temporary folder
 * for each test instance. Each test finds the form's data class through the plugin lookup and
 * builds records whose values come from a seed. The records go through DatabaseCommands.Execute as
 * "insert", "select", "update" or "delete", and the JSON of what was written is compared with what
 * a select fills back in. Some tests drive the per-form operations class directly on a connection
 * and transaction the test owns, to check chunked inserts, row matching, encrypted columns and the
 * shared table-type column list.
 */
using System.Data;
using System.Data.SqlClient;
using System.Globalization;
using System.Reflection;
using FireFormInterfaces;
using FormHost;
using Newtonsoft.Json;
using Xunit;

namespace Forms.Tests
{
    /// <summary>Storing forms through FormHost's database commands, on a fresh database file per test.</summary>
    public class StorageTests : IDisposable
    {
        /// <summary>
        /// xUnit creates a new instance for every test, so each test gets its own folder and
        /// database; Dispose deletes the folder recursively.
        /// </summary>
        readonly string _folder = Directory.CreateTempSubdirectory("storage").FullName;
        readonly string _database;

        public StorageTests()
        {
            _database = Path.Combine(_folder, "forms.db");
            // Building the schema here means every test starts from empty tables, and no test
            // depends on rows left by another.
            DatabaseCommands.CreateDatabase(_database, DatabaseCommands.SchemaFolder());
        }

        public void Dispose()
        {
            Directory.Delete(_folder, true);
        }

        static Type DataClass(string formType, short year)
        {
            // Plugins are loaded on every call, and the class marked with DataObjectAttribute is
            // chosen; FindClass throws InvalidOperationException when no class matches the type
            // and year.
            return Host.FindClass(Host.LoadPlugins(), formType, year, typeof(DataObjectAttribute));
        }

        /// <summary>The columns of the form's table, [Forms&lt;year&gt;].[&lt;formType&gt;].</summary>
        List<string> Columns(string formType, short year)
        {
            using var connection = DatabaseCommands.Open(_database);
            // The table is usually empty here, but the adapter still fills in the column schema,
            // so this gives the column names without any rows.
            return Query(connection, null, $"SELECT * FROM [Forms{year}].[{formType}]").Columns.Cast<DataColumn>().Select(c => c.ColumnName).ToList();
        }

        /// <summary>A record with Id and, for a seed above 0, a value in every property that has a column.</summary>
        static object Record(Type dataClass, long id, int seed, List<string> columns = null)
        {
            // The data class needs a public parameterless constructor and must implement IId.
            var record = Activator.CreateInstance(dataClass);
            ((IId)record).Id = id;
            // When columns is null, columns?.Contains gives null, and null != false is true, so
            // every property is kept; with a list, only properties that have a column of the same
            // name are kept.
            var properties = dataClass.GetProperties().Where(p => p.CanRead && p.SetMethod?.IsPublic == true && p.Name != "Id" && columns?.Contains(p.Name) != false).ToList();
            // With seed 0 the loop never runs, so the record carries only its Id; that is the
            // shape Select sends and the shape a missing row reads back as.
            for (int i = 0; seed > 0 && i < properties.Count; i++)
            {
                var type = Nullable.GetUnderlyingType(properties[i].PropertyType) ?? properties[i].PropertyType;
                // For seed 2 and property index 3: a string gets "23", a decimal 203.25, an int 5
                // and a bool false. An enum gets the value at index seed modulo the value count.
                // The date's day of month is the seed, so only seeds 1 to 31 work. Other types
                // give null and keep their default.
                object value =
                    type == typeof(string) ? $"{seed}{i}" :
                    type == typeof(bool) ? seed % 2 == 1 :
                    type == typeof(decimal) ? seed * 100 + i + 0.25m :
                    type == typeof(int) ? seed + i :
                    type == typeof(DateTime) ? new DateTime(2025, 1, seed) :
                    type.IsEnum ? Enum.GetValues(type).GetValue(seed % Enum.GetValues(type).Length) : null;
                if (value != null)
                {
                    properties[i].SetValue(record, value);
                }
            }
            return record;
        }

        static string Json(IEnumerable<object> records)
        {
            // Comparing through JSON checks every public property by value, so separate objects
            // with the same contents compare equal.
            return JsonConvert.SerializeObject(records);
        }

        List<object> Select(Type dataClass, params long[] ids)
        {
            // The test relies on the select command filling these Id-only objects in place,
            // because it returns the same objects it sent.
            var records = ids.Select(id => Record(dataClass, id, 0)).ToList();
            Assert.True(DatabaseCommands.Execute("select", dataClass, records, _database).Success);
            return records;
        }

        /// <summary>The form types and years that have a storage class.</summary>
        public static TheoryData<string, short> StoredForms => new()
        {
            { "1099-PATR", 2026 }, { "5498", 2026 }, { "1099-G", 2025 }, { "1099-A", 2026 }, { "1098-E", 2026 }, { "W-3C", 2026 },
            { "W-2G", 2026 }, { "W-2C", 2026 }, { "5498", 2025 }, { "1099-A", 2025 }, { "W-2C", 2025 },
        };

        /// <summary>
        /// Every StoredForms pair runs the full insert, select, update and delete cycle against its
        /// own fresh database.
        /// </summary>
        [Theory]
        [MemberData(nameof(StoredForms))]
        public void RecordsAreInsertedSelectedUpdatedAndDeleted(string formType, short year)
        {
            var dataClass = DataClass(formType, year);
            var columns = Columns(formType, year);
            // Passing columns leaves properties without a column at their defaults, because values
            // set on those properties would not round-trip.
            var written = new List<object> { Record(dataClass, 1, 1, columns), Record(dataClass, 2, 2, columns) };

            Assert.True(DatabaseCommands.Execute("insert", dataClass, written, _database).Success);
            Assert.Equal(Json(written), Json(Select(dataClass, 1, 2)));

            var changed = new List<object> { Record(dataClass, 2, 3, columns) };
            Assert.True(DatabaseCommands.Execute("update", dataClass, changed, _database).Success);
            // The update for Id 2 with seed 3 replaces every column value of that row, and record
            // 1 stays as it was inserted.
            Assert.Equal(Json(new[] { written[0], changed[0] }), Json(Select(dataClass, 1, 2)));

            // A delete needs only the Id. After the delete, selecting Id 1 finds no row, so the
            // sent record keeps only its Id and equals Record(dataClass, 1, 0).
            Assert.True(DatabaseCommands.Execute("delete", dataClass, new List<object> { Record(dataClass, 1, 0) }, _database).Success);
            Assert.Equal(Json(new[] { Record(dataClass, 1, 0), changed[0] }), Json(Select(dataClass, 1, 2)));
        }

        /// <summary>
        /// Amounts and dates go to the server as it reads them, also where the user's culture writes
        /// decimal commas and day-first dates.
        /// </summary>
        [Theory]
        [MemberData(nameof(StoredForms))]
        public void RecordsAreStoredUnderACultureWithDecimalCommas(string formType, short year)
        {
            var dataClass = DataClass(formType, year);
            // The second record has seed 0, so default and null values are also stored under the
            // changed culture.
            var written = new List<object> { Record(dataClass, 1, 1, Columns(formType, year)), Record(dataClass, 2, 0) };
            var culture = CultureInfo.CurrentCulture;
            // Under de-DE a decimal such as 203.25 is written "203,25" and dates are written day
            // first, so any culture-dependent formatting in the SQL would fail or store wrong
            // values.
            CultureInfo.CurrentCulture = new CultureInfo("de-DE");
            try
            {
                Assert.True(DatabaseCommands.Execute("insert", dataClass, written, _database).Success);
            }
            finally
            {
                // The culture is restored in finally so the select and any later code on this
                // thread do not run under de-DE.
                CultureInfo.CurrentCulture = culture;
            }
            Assert.Equal(Json(written), Json(Select(dataClass, 1, 2)));
        }

        [Fact]
        public void FailedInsertComesBackAsFailedResultWithItsSqlAndStoresNothing()
        {
            var dataClass = DataClass("W-2G", 2026);
            // Id 1 is stored first so that the next batch collides with it.
            DatabaseCommands.Execute("insert", dataClass, new List<object> { Record(dataClass, 1, 1) }, _database);

            var result = DatabaseCommands.Execute("insert", dataClass, new List<object> { Record(dataClass, 2, 1), Record(dataClass, 1, 1) }, _database);

            Assert.False(result.Success);
            Assert.StartsWith("INSERT INTO [Forms2026].[W-2G]", result.Message);
            // Id 2 came before the duplicate in the failed batch, yet it reads back as a bare Id,
            // so the whole batch was undone.
            Assert.Equal(Json(new[] { Record(dataClass, 2, 0) }), Json(Select(dataClass, 2)));
        }

        /// <summary>
        /// The second list item 700 repeats the Id of item 0. Sent in one statement nothing is stored; sent in
        /// chunks of 500, the chunks before and after the failing one stay in the transaction.
        /// </summary>
        [Theory]
        [InlineData(999, 0)]
        [InlineData(1200, 700)]
        public void InsertsOfThousandOrMoreGoInChunksOf500(int count, long stored)
        {
            var dataClass = DataClass("W-2G", 2026);
            // Item 701 (index 700) gets Id 1 again. With 999 items all go in one statement, so 0
            // rows remain. With 1200 items the chunks are 1–500, 501–1000 and 1001–1200; the first
            // and last store 500 + 200 = 700 rows, and the middle one fails.
            var records = Enumerable.Range(1, count).Select(i => Record(dataClass, i == 701 ? 1 : i, 0)).ToList();
            using var connection = DatabaseCommands.Open(_database);
            // The test never commits this transaction, and disposing it rolls everything back.
            using var transaction = connection.BeginTransaction();
            var operations = new RalriTo.Forms2026.W_2G_DatabaseOperations();
            operations.SetConnection(new DatabaseCommands.DatabaseConnection(connection, transaction));

            Assert.False(operations.Insert(records).Success);

            // The count runs inside the same transaction, because only that transaction sees its
            // own uncommitted rows.
            Assert.Equal(stored, Query(connection, transaction, "SELECT COUNT(*) AS Number FROM [Forms2026].[W-2G]").Rows[0]["Number"]);
        }

        /// <summary>A record whose Id reads 1 for the lookup and 2 for the rows sent, so the stored row 2 comes back unmatched.</summary>
        [Fact]
        public void SelectedRowMatchingNoSentObjectGivesFailedResult()
        {
            var dataClass = DataClass("1099-A", 2026);
            DatabaseCommands.Execute("insert", dataClass, new List<object> { Record(dataClass, 2, 1) }, _database);
            // DispatchProxy gives an object that implements the form interface, with every member
            // call routed to ShiftingIdRecord.Invoke.
            var record = DispatchProxy.Create<FireFormInterfaces.Forms2026.I_1099_A, ShiftingIdRecord>();

            var result = DatabaseCommands.Execute("select", dataClass, new List<object> { record }, _database);

            Assert.False(result.Success);
            Assert.StartsWith("SELECT a.[Id]", result.Message);
        }

        public class ShiftingIdRecord : DispatchProxy
        {
            int _idReads;

            protected override object Invoke(MethodInfo targetMethod, object[] args)
            {
                if (targetMethod.Name == "get_Id")
                {
                    // Each proxy keeps its own counter: the first Id read gives 1, and every later
                    // read gives 2.
                    return ++_idReads == 1 ? 1L : 2L;
                }
                // Other getters return a zeroed value type or null. Setters return void, so they
                // get null and the written value is dropped.
                return targetMethod.ReturnType.IsValueType && targetMethod.ReturnType != typeof(void) ? Activator.CreateInstance(targetMethod.ReturnType) : null;
            }
        }

        /// <summary>
        /// Only these form types and years have encrypted columns; Assert.NotEmpty below fails for
        /// any pair without them.
        /// </summary>
        [Theory]
        [InlineData("5498", 2026)]
        [InlineData("1099-G", 2025)]
        [InlineData("1098-E", 2026)]
        [InlineData("W-2C", 2026)]
        [InlineData("5498", 2025)]
        [InlineData("W-2C", 2025)]
        public void EncryptedColumnsHoldNoClearText(string formType, short year)
        {
            // The TIN is written into every property that backs an encrypted column, and then the
            // raw row is searched for it.
            const string tin = "98-7654321";
            var dataClass = DataClass(formType, year);
            var record = Record(dataClass, 1, 1);
            // For a column named P__enc, [..^4] drops only "_enc", so the value is set on property
            // P_.
            var encrypted = Columns(formType, year).Where(c => c.EndsWith("__enc")).ToList();
            Assert.NotEmpty(encrypted);
            encrypted.ForEach(c => dataClass.GetProperty(c[..^4]).SetValue(record, tin));

            Assert.True(DatabaseCommands.Execute("insert", dataClass, new List<object> { record }, _database).Success);

            using var connection = DatabaseCommands.Open(_database);
            var row = Query(connection, null, $"SELECT * FROM [Forms{year}].[{formType}]").Rows[0];
            Assert.All(encrypted, c => Assert.NotEmpty((string)row[c]));
            // Every cell of the raw row is checked, not only the encrypted columns, so the clear
            // text must not be stored in any column.
            Assert.DoesNotContain(row.ItemArray, cell => cell is string text && text.Contains(tin));
        }

        [Fact]
        public void TableTypeColumnsAreReadOnceAndSharedByEveryInstance()
        {
            using var connection = DatabaseCommands.Open(_database);
            var first = new RalriTo.Forms2026.W_2G_DatabaseOperations();
            first.SetConnection(new DatabaseCommands.DatabaseConnection(connection, null));
            // The first call reads the column names of the W-2G_tbl table type through the open
            // connection.
            var columns = first.GetTableParameterColumnNames("Forms2026", "W-2G_tbl");

            // This connection is never opened and no database is created at that path, so the
            // second instance can only answer from the list the first one read.
            using var empty = new SqlConnection("Data Source=" + Path.Combine(_folder, "empty.db"));
            var second = new RalriTo.Forms2026.W_2G_DatabaseOperations();
            second.SetConnection(new DatabaseCommands.DatabaseConnection(empty, null));

            // Assert.Same requires the very same list object, not just equal contents, so the list
            // is shared by every instance.
            Assert.Same(columns, second.GetTableParameterColumnNames("Forms2026", "W-2G_tbl"));
            Assert.Equal("Id", columns[0]);
            // The table type must list the same columns in the same order as the table, starting
            // with Id.
            Assert.Equal(Query(connection, null, "SELECT * FROM [Forms2026].[W-2G]").Columns.Cast<DataColumn>().Select(c => c.ColumnName), columns);
        }

        static DataTable Query(SqlConnection connection, SqlTransaction transaction, string sql)
        {
            // A command on a connection with an open local transaction must carry that
            // transaction, so callers pass it here or null when there is none.
            using var command = new SqlCommand { Connection = connection, Transaction = transaction, CommandText = sql };
            var dataSet = new DataSet();
            new SqlDataAdapter(command).Fill(dataSet);
            return dataSet.Tables[0];
        }
    }
}
