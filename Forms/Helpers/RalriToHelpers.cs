using System.Data;

namespace RalriTo
{
    public static class StringExtensions
    {
        /// <summary>Cuts the text to at most maxLength characters.</summary>
        public static string Truncate(this string s, int maxLength)
        {
            return s.Length <= maxLength ? s : s.Substring(0, maxLength);
        }
    }

    public static class SplitItemsByFormtype
    {
        /// <summary>Splits the list, in order, into lists of chunkSize items; the last holds the rest.</summary>
        public static IEnumerable<List<T>> ChunkBy<T>(this List<T> source, int chunkSize)
        {
            for (var start = 0; start < source.Count; start += chunkSize)
            {
                yield return source.GetRange(start, Math.Min(chunkSize, source.Count - start));
            }
        }
    }

    public static class TableValueColumns
    {
        /// <summary>
        /// The type of a table-valued parameter's column: decimal or DateTime where the form's property of that name
        /// holds one, so the server gets the value itself and not text in the user's culture; string otherwise.
        /// </summary>
        public static Type ColumnType(Type form, string column)
        {
            var type = form.GetProperty(column)?.PropertyType;
            var valueType = type == null ? null : Nullable.GetUnderlyingType(type) ?? type;
            return valueType == typeof(decimal) || valueType == typeof(DateTime) ? valueType : typeof(string);
        }

        /// <summary>Lets a typed column take null, as a string column does: an empty amount or date is stored as DBNull.</summary>
        public static void NullAsDBNull(object sender, DataColumnChangeEventArgs e)
        {
            e.ProposedValue ??= DBNull.Value;
        }
    }

    /// <summary>The city line of an address: "City, ST ZIP COUNTRY", leaving out the empty parts.</summary>
    public class CityStateZipCountryFormatter
    {
        public string City { get; set; }
        public string State { get; set; }
        public string Zip { get; set; }
        public string Country { get; set; }

        public string Format()
        {
            var stateZipCountry = JoinFilled(" ", State, Zip, Country);
            return JoinFilled(", ", City, stateZipCountry);
        }

        internal static string JoinFilled(string separator, params string[] parts)
        {
            return string.Join(separator, parts.Where(p => !string.IsNullOrWhiteSpace(p)).Select(p => p.Trim()));
        }
    }

    /// <summary>A payer's name as printed: first and last name, leaving out the empty parts.</summary>
    public class PayerFullNameFormatter
    {
        public string First { get; set; }
        public string Last { get; set; }

        public string Format()
        {
            return CityStateZipCountryFormatter.JoinFilled(" ", First, Last);
        }
    }

    /// <summary>A person's name as printed: first, middle, last and suffix, leaving out the empty parts.</summary>
    public class FullNameFormatter
    {
        public string First { get; set; }
        public string Middle { get; set; }
        public string Last { get; set; }
        public string Suffix { get; set; }

        public string Format()
        {
            return CityStateZipCountryFormatter.JoinFilled(" ", First, Middle, Last, Suffix);
        }
    }
}
