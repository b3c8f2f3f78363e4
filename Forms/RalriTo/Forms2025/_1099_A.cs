using FireFormInterfaces;
using FireFormInterfaces.Forms2025;

namespace RalriTo.Forms2025
{
    /// <summary>
    /// One 2025 1099-A record: the 2026 record plus the calendar year, with the lender's country and
    /// ZIP code under their 2025 column names. Those two names read and write the same values as
    /// LENDERS_country_ and LENDERS_postal_code_, so the printed fields and the combined
    /// city/state/ZIP line show what was stored.
    /// </summary>
    [FormYear(2025)]
    [FormType("1099-A")]
    [DataObject]
    [DataOperationClass(typeof(_1099_A_DatabaseOperations))]
    public class _1099_A : RalriTo.Forms2026._1099_A, I_1099_A
    {
        string _Calendar_year_;

        /// <summary>
        /// A new record carries the form year, as the 2025 1099-G does.
        /// </summary>
        public _1099_A()
        {
            Calendar_year_ = "2025";
        }

        public string Calendar_year_ { get { return _Calendar_year_?.Truncate(4)!; } set { _Calendar_year_ = value?.Truncate(4); } }
        public string LENDERS_country_code_ { get { return LENDERS_country_; } set { LENDERS_country_ = value; } }
        public string LENDERS_ZIP_code_ { get { return LENDERS_postal_code_; } set { LENDERS_postal_code_ = value; } }
    }
}
