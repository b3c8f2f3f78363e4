// Stand-in for SQL Server: the SQL Server column types the schema declares, mapped to .NET types when results are
// read and to SQLite values when a table-valued parameter is loaded.
using System.Globalization;
using System.Text.RegularExpressions;
using Microsoft.Data.Sqlite;

namespace System.Data.SqlClient
{
    /// <summary>
    /// Maps declared SQL Server column types to .NET types for reading results and to SQLite values
    /// for rows of a table-valued parameter; a type it does not name maps to object and passes
    /// through unconverted.
    /// </summary>
    static class SqlTypes
    {
        /// <summary>The .NET type of a column declared with this SQL type ("decimal(18, 2)" or "decimal").</summary>
        internal static Type ClrType(string declaredType)
        {
            switch (BaseName(declaredType))
            {
                case "bit": return typeof(bool);
                case "tinyint": return typeof(byte);
                case "smallint": return typeof(short);
                case "int": return typeof(int);
                case "bigint":
                case "integer": return typeof(long);
                case "decimal":
                case "numeric":
                case "money":
                case "smallmoney": return typeof(decimal);
                case "float": return typeof(double);
                case "real": return typeof(float);
                case "date":
                case "datetime":
                case "datetime2":
                case "smalldatetime": return typeof(DateTime);
                case "uniqueidentifier": return typeof(Guid);
                case "char":
                case "nchar":
                case "varchar":
                case "nvarchar":
                case "text":
                case "ntext": return typeof(string);
                default: return typeof(object);
            }
        }

        static string BaseName(string declaredType)
        {
            var name = (declaredType ?? "").Trim().ToLowerInvariant();
            int bracket = name.IndexOf('(');
            return (bracket < 0 ? name : name.Substring(0, bracket)).Trim();
        }

        /// <summary>The numbers in the type's brackets: the length of nvarchar(20), precision and scale of decimal(18, 2).</summary>
        static int[] Arguments(string declaredType)
        {
            var match = Regex.Match(declaredType, @"\(([^)]*)\)");
            if (!match.Success)
                return Array.Empty<int>();
            return match.Groups[1].Value.Split(',').Select(x => int.Parse(x.Trim(), CultureInfo.InvariantCulture)).ToArray();
        }

        /// <summary>Reads column <paramref name="ordinal"/> of the current row as <paramref name="type"/>.</summary>
        internal static object Read(SqliteDataReader reader, int ordinal, Type type)
        {
            if (reader.IsDBNull(ordinal))
                return DBNull.Value;
            if (type == typeof(bool))
                return reader.GetInt64(ordinal) != 0;
            if (type == typeof(string))
                return reader.GetString(ordinal);
            if (type == typeof(decimal))
                return decimal.Parse(reader.GetString(ordinal), NumberStyles.Float, CultureInfo.InvariantCulture);
            if (type == typeof(DateTime))
                return DateTime.Parse(reader.GetString(ordinal), CultureInfo.InvariantCulture);
            if (type == typeof(Guid))
                return Guid.Parse(reader.GetString(ordinal));
            if (type == typeof(object))
                return reader.GetValue(ordinal);
            return Convert.ChangeType(reader.GetValue(ordinal), type, CultureInfo.InvariantCulture);
        }

        /// <summary>
        /// Converts a value of a table-valued parameter to the declared type of its column, as SQL Server does when it
        /// receives the rows; strings are read in the given culture, since the server does not know the client's.
        /// </summary>
        internal static object ToColumnValue(object value, string declaredType, string column, CultureInfo culture)
        {
            if (value == null || value == DBNull.Value)
                return DBNull.Value;
            var type = ClrType(declaredType);
            var text = value as string;
            switch (Type.GetTypeCode(type))
            {
                case TypeCode.Boolean:
                    if (text == null)
                        return Convert.ToBoolean(value, culture) ? 1L : 0L;
                    if (bool.TryParse(text, out var flag))
                        return flag ? 1L : 0L;
                    return long.Parse(text, culture) != 0 ? 1L : 0L;
                case TypeCode.Byte:
                case TypeCode.Int16:
                case TypeCode.Int32:
                case TypeCode.Int64:
                    if (value.GetType().IsEnum)
                        return Convert.ToInt64(value, culture);
                    return Convert.ChangeType(text == null ? value : long.Parse(text, NumberStyles.Integer, culture), type, culture);
                case TypeCode.Decimal:
                    var number = text == null ? Convert.ToDecimal(value, culture) : decimal.Parse(text, NumberStyles.Float, culture);
                    var numberArguments = Arguments(declaredType);
                    // Only the scale is applied here and precision is never checked, whereas SQL
                    // Server rejects digits beyond the precision; money and smallmoney, with no
                    // brackets, aren't rounded, while SQL Server keeps four decimals.
                    if (numberArguments.Length == 2)
                        number = Math.Round(number, numberArguments[1], MidpointRounding.AwayFromZero);
                    return number;
                case TypeCode.Double:
                case TypeCode.Single:
                    return text == null ? Convert.ToDouble(value, culture) : double.Parse(text, NumberStyles.Float, culture);
                case TypeCode.DateTime:
                    var date = text == null ? Convert.ToDateTime(value, culture) : DateTime.Parse(text, culture);
                    // datetime and smalldatetime keep up to seven fractional digits here, whereas
                    // SQL Server rounds datetime to about 3 ms steps and smalldatetime to the
                    // minute.
                    return BaseName(declaredType) == "date"
                        ? date.ToString("yyyy-MM-dd", CultureInfo.InvariantCulture)
                        : date.ToString("yyyy-MM-dd HH:mm:ss.FFFFFFF", CultureInfo.InvariantCulture);
                case TypeCode.String:
                    text ??= Convert.ToString(value, culture);
                    var lengthArguments = Arguments(declaredType);
                    if (lengthArguments.Length == 1 && text.Length > lengthArguments[0])
                        throw new InvalidOperationException($"String or binary data would be truncated in column '{column}' ({declaredType}).");
                    return text;
                default:
                    if (type == typeof(Guid))
                        return (text == null ? (Guid)value : Guid.Parse(text)).ToString();
                    return value;
            }
        }
    }
}
