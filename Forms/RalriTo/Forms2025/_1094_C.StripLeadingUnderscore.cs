/*
 * Adds a helper to this form class that drops one leading underscore when a digit follows it.
 */
using System.ComponentModel.DataAnnotations;
using System.Data.SqlClient;
using FireFormCode;
using FireFormInterfaces;
using FireFormInterfaces.Forms2025;

namespace RalriTo.Forms2025;

public partial class _1094_C : I_1094_C, IId, IFormValidation, IFireFormPayer
{
    private static readonly string[] StateFiling = new string[0];

    private string StripLeadingUnderscore(string value)
    {
        // "_1094" gives "1094", while "_" and "_x" come back unchanged; a null value throws when
        // Length is read.
        if (value.Length >= 2 && value[0] == '_' && char.IsDigit(value[1]))
            return value.Substring(1);
        return value;
    }
}
