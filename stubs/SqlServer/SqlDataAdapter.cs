// Stand-in for SQL Server: System.Data.SqlClient.SqlDataAdapter, filling a DataSet from the SQLite results of a
// SqlCommand, each column typed from its declared SQL type.
namespace System.Data.SqlClient
{
    public sealed class SqlDataAdapter : IDisposable
    {
        readonly SqlCommand _selectCommand;

        public SqlDataAdapter(SqlCommand selectCommand)
        {
            _selectCommand = selectCommand;
        }

        /// <summary>Adds one table per result set ("Table", "Table1", …) and returns the number of rows added.</summary>
        public int Fill(DataSet dataSet)
        {
            return _selectCommand.Execute(command =>
            {
                int rows = 0;
                using var reader = command.ExecuteReader();
                do
                {
                    var table = new DataTable(dataSet.Tables.Count == 0 ? "Table" : "Table" + dataSet.Tables.Count);
                    for (int i = 0; i < reader.FieldCount; i++)
                        table.Columns.Add(reader.GetName(i), SqlTypes.ClrType(reader.GetDataTypeName(i)));
                    while (reader.Read())
                    {
                        var row = table.NewRow();
                        for (int i = 0; i < reader.FieldCount; i++)
                            row[i] = SqlTypes.Read(reader, i, table.Columns[i].DataType);
                        table.Rows.Add(row);
                        rows++;
                    }
                    dataSet.Tables.Add(table);
                }
                while (reader.NextResult());
                return rows;
            });
        }

        public void Dispose()
        {
        }
    }
}
