// Stand-in for SQL Server: System.Data.SqlClient parameters, bound to SQLite by SqlCommand.
namespace System.Data.SqlClient
{
    /// <summary>
    /// A parameter made with the (name, value) constructor keeps SqlDbType NVarChar in this stub,
    /// whereas the real SqlParameter infers its SqlDbType from the value.
    /// </summary>
    public sealed class SqlParameter
    {
        public SqlParameter(string parameterName, SqlDbType dbType)
        {
            ParameterName = parameterName;
            SqlDbType = dbType;
        }

        public SqlParameter(string parameterName, object value)
        {
            ParameterName = parameterName;
            Value = value;
        }

        public string ParameterName { get; set; }

        public SqlDbType SqlDbType { get; set; } = SqlDbType.NVarChar;

        /// <summary>For a structured parameter, the table type, as "Schema.Type".</summary>
        public string TypeName { get; set; }

        public object Value { get; set; }

        /// <summary>The name as SQL writes it, with its "@".</summary>
        internal string SqlName => ParameterName.StartsWith('@') ? ParameterName : "@" + ParameterName;
    }

    public sealed class SqlParameterCollection : IEnumerable<SqlParameter>
    {
        readonly List<SqlParameter> _parameters = new List<SqlParameter>();

        public SqlParameter Add(SqlParameter parameter)
        {
            _parameters.Add(parameter);
            return parameter;
        }

        public SqlParameter AddWithValue(string parameterName, object value)
        {
            return Add(new SqlParameter(parameterName, value));
        }

        public IEnumerator<SqlParameter> GetEnumerator()
        {
            return _parameters.GetEnumerator();
        }

        System.Collections.IEnumerator System.Collections.IEnumerable.GetEnumerator()
        {
            return GetEnumerator();
        }
    }
}
