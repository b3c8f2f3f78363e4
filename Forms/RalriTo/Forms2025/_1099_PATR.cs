using FireFormInterfaces;
using FireFormInterfaces.Forms2025;

namespace RalriTo.Forms2025
{
    /// <summary>
    /// One 2025 1099-PATR record. The boxes, their length limits, Validate() and ToFieldData() are
    /// those of the 2026 record; this class carries the 2025 form year and interface that the 2025
    /// prints look for.
    /// </summary>
    [FormYear(2025)]
    [FormType("1099-PATR")]
    [DataObject]
    public class _1099_PATR : RalriTo.Forms2026._1099_PATR, I_1099_PATR
    {
    }
}
