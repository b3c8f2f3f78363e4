/*
 * Extends the W_2C partial class with a text helper that removes a single underscore only when a
 * digit follows it, plus a shared empty string array.
 */
using FireFormInterfaces;
using FireFormInterfaces.Forms2026;
using RalriTo.Utils;
using RalriTo.DataTransfer;

namespace RalriTo.Forms2026
{
    public partial class W_2C : IW_2C, IId, IFormValidation, IFireFormPayer, IFireFormPayerContact, IFireFormRecipient
    {
        /// <summary>
        /// Needs a non-null value. "_12" becomes "12", while "_", "_a" and "__1" come back
        /// unchanged.
        /// </summary>
        private string StripLeadingUnderscore(string value) =>
            value.Length >= 2 && value[0] == '_' && char.IsDigit(value[1])
                ? value.Substring(1)
                : value;

        /// <summary>
        /// Has zero elements and one static instance shared by every W_2C.
        /// </summary>
        private static readonly string[] StateFiling = new string[0];
    }
}
