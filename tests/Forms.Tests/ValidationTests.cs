/*
 * Runs Host.Validate the way the command line does. Its input is a temporary JSON file built from
 * the stored valid record of a form and year, with a test's changes merged into the first record.
 * The tests check the printed lines and the exit code. A valid record prints one "valid" line and
 * exits 0. A faulty one prints an "invalid" header with indented lines naming each field and its
 * message, and exits 1. The theories pin individual rules: required fields, names that depend on
 * the TIN, state and ZIP patterns, limits that differ by year, and a minimum for household
 * employers.
 */
using FireFormInterfaces;
using FormHost;
using Newtonsoft.Json.Linq;
using Xunit;

namespace Forms.Tests
{
    /// <summary>
    /// The validate job as FormHost runs it: find the data class by form type and year, read the
    /// records from JSON, validate them and print the result. Each form's valid record lies in
    /// Records/{form}-{year}.json; a test changes some of its values first.
    /// </summary>
    public class ValidationTests
    {
        /// <summary>
        /// The default "{}" merges nothing, so the stored record is validated unchanged.
        /// </summary>
        static (int ExitCode, string Output) Validate(string formType, short year, string changes = "{}")
        {
            var recordsFile = Path.Combine(AppContext.BaseDirectory, "Records", $"{formType}-{year}.json");
            // Only element 0 of the array is changed. The merge below uses
            // MergeNullValueHandling.Merge so that a null in the changes clears the field instead
            // of being skipped.
            var records = JArray.Parse(File.ReadAllText(recordsFile));
            ((JObject)records[0]).Merge(JObject.Parse(changes), new JsonMergeSettings { MergeNullValueHandling = MergeNullValueHandling.Merge });
            // GetTempFileName creates an empty file; the finally block deletes it even if Validate
            // throws.
            var file = Path.GetTempFileName();
            try
            {
                File.WriteAllText(file, records.ToString());
                var output = new StringWriter();
                // The arguments follow the command line: verb, form type, year, then the file
                // path. Output goes to a StringWriter so the test can read it.
                var exitCode = Host.Validate(new[] { "validate", formType, year.ToString(), file }, output);
                return (exitCode, output.ToString());
            }
            finally
            {
                File.Delete(file);
            }
        }

        [Theory]
        [InlineData("1099-PATR", 2026)]
        [InlineData("5498", 2026)]
        [InlineData("1099-G", 2025)]
        [InlineData("1099-A", 2026)]
        [InlineData("1098-E", 2026)]
        [InlineData("W-3C", 2026)]
        [InlineData("W-2G", 2026)]
        [InlineData("W-2C", 2026)]
        [InlineData("5498", 2025)]
        [InlineData("1099-PATR", 2025)]
        [InlineData("1099-A", 2025)]
        [InlineData("W-2C", 2025)]
        [InlineData("1094-C", 2025)]
        [InlineData("1094-B", 2025)]
        [InlineData("1095-C", 2025)]
        public void ValidRecordPasses(string formType, short year)
        {
            var (exitCode, output) = Validate(formType, year);

            // Records are numbered from 1 and shown with their Id, and a valid record prints
            // exactly this one line.
            Assert.Equal("Record 1 (Id 1): valid" + Environment.NewLine, output);
            Assert.Equal(0, exitCode);
        }

        [Theory]
        [InlineData("5498", 2026, """{ "PARTICIPANTS_TIN_": null }""", "PARTICIPANTS_TIN_: This field is required.")]
        [InlineData("1099-G", 2025, """{ "RECIPIENTS_postal_code_": "8030" }""", "RECIPIENTS_postal_code_: Please enter a valid ZIP code.")]
        [InlineData("1098-E", 2026, """{ "BORROWERS_state_": "XX" }""", "BORROWERS_state_: Please enter a valid state code.")]
        [InlineData("W-2C", 2026, """{ "Employees_SSN_": " " }""", "Employees_SSN_: This field is required.")]
        // The 2025 social security wage base, not the 2026 one.
        [InlineData("W-2C", 2025, """{ "Social_security_wages_prev_": 170000.00, "Social_security_wages_corr_": 180000.00 }""",
            "Social_security_wages_corr_: The sum of Correct Information Box 3 and Correct Information Box 7 must not be greater than $176,100.00.")]
        [InlineData("W-2C", 2025, """{ "Corrected_SSN_": true, "Employees_prev_SSN_": "412-58-3307" }""",
            "Wages_tips_corr_: You can only make one type of correction")]
        [InlineData("1094-C", 2025, """{ "Authoritative_": true, "Total_forms_on_behalf_": "120", "ALE_member_of_AggALE_Group_No_": true, "_12Month_MEC_Yes_": true, "_12Months_ALE_Member_FTE_Cnt_": 60, "_12Months_Total_Employee_Cnt_": 50 }""",
            "_12Months_ALE_Member_FTE_Cnt_: The value entered in Part III column B cannot be greater than the value in column C in Line 23-35.")]
        [InlineData("1094-B", 2025, """{ "Employer_identification_number_": null }""", "Employer_identification_number_: This field is required.")]
        [InlineData("1095-C", 2025, """{ "Employers_contact_telephone_": null }""", "Employers_contact_telephone_: Please enter a valid Employer's Contact telephone number.")]
        public void RecordWithMistakeFailsNamingField(string formType, short year, string changes, string expectedLine)
        {
            // An invalid record must give exit code 1, not only the printed message.
            var (exitCode, output) = Validate(formType, year, changes);

            Assert.StartsWith("Record 1 (Id 1): invalid", output);
            // Contains is used because the record can print other error lines next to the expected
            // one, each indented by two spaces.
            Assert.Contains("  " + expectedLine, output);
            Assert.Equal(1, exitCode);
        }

        [Fact]
        public void FormOfAnotherYearIsNotFound()
        {
            // 1099-G has a data class only for 2025, so the lookup for 2026 finds 0 classes and
            // throws.
            var error = Assert.Throws<InvalidOperationException>(() => Host.FindClass(Host.LoadPlugins(), "1099-G", 2026, typeof(DataObjectAttribute)));

            Assert.Contains("1099-G 2026, found 0", error.Message);
        }

        // The TIN decides which names are required: NN-NNNNNNN is an EIN and needs a business name,
        // NNN-NN-NNNN is an SSN and needs first and last names, any other TIN needs one or the other.
        [Theory]
        [InlineData("""{ "TRUSTEES_name1_": null }""", "TRUSTEES_name1_: Payer's business or entity name is required when TIN type is EIN.")]
        [InlineData("""{ "TRUSTEES_TIN_": "412-58-3306", "TRUSTEES_firstname_": null, "TRUSTEES_lastname_": "Hale" }""", "TRUSTEES_firstname_: Payer's first name is required if TIN type is SSN.")]
        [InlineData("""{ "TRUSTEES_TIN_": "452837164", "TRUSTEES_name1_": null }""", "TRUSTEES_name1_: Payer's business or entity name is required.")]
        [InlineData("""{ "PARTICIPANTS_TIN_": "45-2837164" }""", "PARTICIPANTS_businessname_: Recipient's business or entity name is required when TIN type is EIN.")]
        [InlineData("""{ "PARTICIPANTS_name2_": null }""", "PARTICIPANTS_name2_: Recipient's last name is required if TIN type is SSN.")]
        [InlineData("""{ "PARTICIPANTS_TIN_": "412583306", "PARTICIPANTS_name2_": null }""", "PARTICIPANTS_businessname_: You must enter either both first and last name or business or entity name.")]
        [InlineData("""{ "PARTICIPANTS_name1_": "Ruth!" }""", "PARTICIPANTS_name1_: Recipient first name may only contain A-Z, 0-9, hyphens, apostrophes, period, comma, and ampersand.")]
        public void TinAndNameRules(string changes, string expectedLine)
        {
            var (_, output) = Validate("5498", 2026, changes);

            // Appending NewLine makes the whole message match up to its line end, not just a
            // prefix of a longer message.
            Assert.Contains("  " + expectedLine + Environment.NewLine, output);
        }

        [Theory]
        [InlineData("""{ "PARTICIPANTS_TIN_": "45-2837164", "PARTICIPANTS_businessname_": "Calder Holdings" }""")]
        [InlineData("""{ "TRUSTEES_TIN_": "412-58-3306", "TRUSTEES_firstname_": "Ivy", "TRUSTEES_lastname_": "Hale", "TRUSTEES_name1_": null }""")]
        public void TinAndNameRulesAcceptMatchingNames(string changes)
        {
            // Only the exit code is checked: with names that match the TIN type, the record must
            // stay valid.
            Assert.Equal(0, Validate("5498", 2026, changes).ExitCode);
        }

        // Recipient states are checked against the US list only for US recipients; ZIP codes take
        // five digits, nine digits, or five and four joined by a hyphen.
        [Theory]
        [InlineData("""{ "BORROWERS_ZIP_": "45402-1234" }""", true)]
        [InlineData("""{ "BORROWERS_ZIP_": "454021234" }""", true)]
        [InlineData("""{ "BORROWERS_ZIP_": "45402-123" }""", false)]
        [InlineData("""{ "BORROWERS_ZIP_": "4540" }""", false)]
        [InlineData("""{ "BORROWERS_country_": "CA", "BORROWERS_state_": "ON", "BORROWERS_ZIP_": "K1A 0B1" }""", true)]
        [InlineData("""{ "LENDERS_state_": "ZZ" }""", false)]
        public void StateAndZipPatterns(string changes, bool valid)
        {
            // In the rows above, "45402-123" fails because only three digits follow the hyphen,
            // and "4540" fails because it has four digits.
            Assert.Equal(valid ? 0 : 1, Validate("1098-E", 2026, changes).ExitCode);
        }

        // A household employer's corrected social security wages and tips (boxes 3 and 7), both
        // given, may not add up to less than 3000.
        [Theory]
        [InlineData(2000, 500, true)]
        [InlineData(2000, 1500, false)]
        public void HouseholdMinimumComparesWithTheSumOfWagesAndTips(int wages, int tips, bool flagged)
        {
            // With $$ the interpolation holes are {{ }}, so single braces stay literal JSON
            // braces.
            var changes = $$"""
                { "Kind_of_Payer_Previous_": "H", "Kind_of_Payer_Corrected_": "H",
                  "Social_security_wages_corr_": {{wages}}, "Social_security_tips_corr_": {{tips}} }
                """;

            var (_, output) = Validate("W-2C", 2026, changes);

            // For 2000 + 500 = 2500 the sum is below 3000 and the message appears; for 2000 + 1500
            // = 3500 it does not.
            Assert.Equal(flagged, output.Contains("Social_security_tips_corr_: If Kind of Payer is Household Employer, then the sum of Correct Information Boxes 3 and 7"));
        }
    }
}
