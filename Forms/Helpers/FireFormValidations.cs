using System.Globalization;
using System.Text.RegularExpressions;
using FireFormInterfaces;

namespace FireFormValidations
{
    /// <summary>
    /// Tests the form rules are written with. An empty value is null (or white space for text);
    /// a null value never matches, equals zero or compares greater or less. Where several values
    /// are compared against, their sum is used, an empty one counting as zero.
    /// </summary>
    public static class ValidationExtensions
    {
        public static bool IsEmpty(this string value)
        {
            return string.IsNullOrWhiteSpace(value);
        }

        public static bool IsEmpty(this decimal? value)
        {
            return !value.HasValue;
        }

        public static bool IsEmpty(this bool? value)
        {
            return !value.HasValue;
        }

        public static bool IsEmpty(this int? value)
        {
            return !value.HasValue;
        }

        public static bool IsEmpty(this DateTime? value)
        {
            return !value.HasValue;
        }

        public static bool IsMatch(this string value, string pattern)
        {
            return value != null && Regex.IsMatch(value, pattern);
        }

        public static bool IsMatch(this decimal? value, string pattern)
        {
            return value.HasValue && Regex.IsMatch(value.Value.ToString(CultureInfo.InvariantCulture), pattern);
        }

        public static bool IsMatch(this int? value, string pattern)
        {
            return value.HasValue && Regex.IsMatch(value.Value.ToString(CultureInfo.InvariantCulture), pattern);
        }

        public static bool IsEqual(this string value, string other)
        {
            return string.Equals(value, other, StringComparison.Ordinal);
        }

        public static bool IsEqual(this decimal? value, decimal? other)
        {
            return value == other;
        }

        public static bool IsZero(this decimal? value)
        {
            return value == 0m;
        }

        public static bool IsTrue(this bool? value)
        {
            return value == true;
        }

        public static bool IsGreaterThan(this decimal? value, params decimal?[] others)
        {
            return value.HasValue && value.Value > Sum(others);
        }

        /// <summary>Whole counts compare the same way (the 1094-C Part III columns).</summary>
        public static bool IsGreaterThan(this int? value, params int?[] others)
        {
            return value.HasValue && value.Value > others.Sum(v => v ?? 0);
        }

        public static bool IsLessThan(this decimal? value, params decimal?[] others)
        {
            return value.HasValue && value.Value < Sum(others);
        }

        public static bool IsGreaterThanOrEqualTo(this decimal? value, params decimal?[] others)
        {
            return value.HasValue && value.Value >= Sum(others);
        }

        /// <summary>A US state, territory or military post code.</summary>
        public static bool IsValidState(this string value)
        {
            return value != null && Validators.ValidRecipientState("US", value);
        }

        public static bool IsSupportedState(this string value, List<string> states)
        {
            return value != null && states.Contains(value);
        }

        /// <summary>
        /// A = 943 (Agricultural), H = Household, M = Military, Q = Medicare Government Emp.,
        /// X = Railroad (CT-1), F = 944 (Annual), R = 941 (Regular).
        /// </summary>
        public static bool IsSupportedPayerKind(this string value)
        {
            return value.IsMatch("^[AHMQXFR]$");
        }

        /// <summary>
        /// F = Federal govt., S = State/local non-501c, T = 501c non-govt, Y = State/local 501c, N = None Apply.
        /// </summary>
        public static bool IsSupportedEmployerKind(this string value)
        {
            return value.IsMatch("^[FSTYN]$");
        }

        private static decimal Sum(decimal?[] values)
        {
            return values.Sum(v => v ?? 0m);
        }
    }
}
