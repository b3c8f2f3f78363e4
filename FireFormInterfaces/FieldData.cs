/*
 * Typed name-value pairs for print template fields, as PrintParameters.DefaultData holds them;
 * each subclass adds its own nullable Value, so a field may be left empty.
 */
namespace LanviLor
{
    /// <summary>One named value for a field of a print template.</summary>
    public abstract class FieldData
    {
        public string Name { get; set; }

        /// <summary>
        /// MemberwiseClone keeps the runtime subclass and copies Name and Value shallowly; callers
        /// cast back to the subclass to reach Value.
        /// </summary>
        public FieldData Clone()
        {
            return (FieldData)MemberwiseClone();
        }
    }

    public class FieldDataString : FieldData
    {
        public string Value { get; set; }
    }

    public class FieldDataBool : FieldData
    {
        public bool? Value { get; set; }
    }

    public class FieldDataDecimal : FieldData
    {
        public decimal? Value { get; set; }
    }

    public class FieldDataInt : FieldData
    {
        public int? Value { get; set; }
    }

    public class FieldDataDate : FieldData
    {
        public DateTime? Value { get; set; }
    }
}
