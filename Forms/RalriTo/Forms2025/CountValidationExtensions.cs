namespace FireFormValidations
{
    /// <summary>
    /// The comparison the 1094-C rules make between whole counts (Part III columns b and c), the
    /// same as the decimal one: a null count never compares greater, and several counts compared
    /// against are summed, an empty one counting as zero.
    /// </summary>
    public static class CountValidationExtensions
    {
        public static bool IsGreaterThan(this int? value, params int?[] others)
        {
            return value.HasValue && value.Value > others.Sum(v => v ?? 0);
        }
    }
}
