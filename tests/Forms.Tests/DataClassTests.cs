using FireFormInterfaces;
using FormHost;
using Newtonsoft.Json;
using Newtonsoft.Json.Linq;
using Xunit;

namespace Forms.Tests
{
    /// <summary>
    /// The validate and store jobs of the 2025 data classes as FormHost runs them. Each form's valid
    /// record lies in Records/{form}-2025.json; a validation test changes some of its values first.
    /// </summary>
    public class DataClassTests
    {
        static (int ExitCode, string Output) Validate(string formType, string changes = "{}")
        {
            var records = JArray.Parse(File.ReadAllText(Path.Combine(AppContext.BaseDirectory, "Records", $"{formType}-2025.json")));
            ((JObject)records[0]).Merge(JObject.Parse(changes), new JsonMergeSettings { MergeNullValueHandling = MergeNullValueHandling.Merge });
            var file = Path.GetTempFileName();
            try
            {
                File.WriteAllText(file, records.ToString());
                var output = new StringWriter();
                var exitCode = Host.Validate(new[] { "validate", formType, "2025", file }, output);
                return (exitCode, output.ToString());
            }
            finally
            {
                File.Delete(file);
            }
        }

        [Theory]
        [InlineData("5498")]
        [InlineData("1099-PATR")]
        [InlineData("1099-A")]
        [InlineData("W-2C")]
        [InlineData("1094-C")]
        [InlineData("1094-B")]
        [InlineData("1095-C")]
        public void ValidRecordPasses(string formType)
        {
            var (exitCode, output) = Validate(formType);

            Assert.Equal("Record 1 (Id 1): valid" + Environment.NewLine, output);
            Assert.Equal(0, exitCode);
        }

        [Theory]
        [InlineData("5498", """{ "PARTICIPANTS_TIN_": null }""", "PARTICIPANTS_TIN_: This field is required.")]
        // The 2025 social security wage base, not the 2026 one.
        [InlineData("W-2C", """{ "Social_security_wages_prev_": 170000.00, "Social_security_wages_corr_": 180000.00 }""",
            "Social_security_wages_corr_: The sum of Correct Information Box 3 and Correct Information Box 7 must not be greater than $176,100.00.")]
        [InlineData("W-2C", """{ "Corrected_SSN_": true, "Employees_prev_SSN_": "412-58-3307" }""",
            "Wages_tips_corr_: You can only make one type of correction")]
        [InlineData("1094-C", """{ "Authoritative_": true, "Total_forms_on_behalf_": "120", "ALE_member_of_AggALE_Group_No_": true, "_12Month_MEC_Yes_": true, "_12Months_ALE_Member_FTE_Cnt_": 60, "_12Months_Total_Employee_Cnt_": 50 }""",
            "_12Months_ALE_Member_FTE_Cnt_: The value entered in Part III column B cannot be greater than the value in column C in Line 23-35.")]
        [InlineData("1094-B", """{ "Employer_identification_number_": null }""", "Employer_identification_number_: This field is required.")]
        [InlineData("1095-C", """{ "Employers_contact_telephone_": null }""", "Employers_contact_telephone_: Please enter a valid Employer's Contact telephone number.")]
        public void RecordWithMistakeFailsNamingField(string formType, string changes, string expectedLine)
        {
            var (exitCode, output) = Validate(formType, changes);

            Assert.StartsWith("Record 1 (Id 1): invalid", output);
            Assert.Contains("  " + expectedLine, output);
            Assert.Equal(1, exitCode);
        }
    
        /// <summary>A record with the Id and a value in every property it can be given, the seed making them differ.</summary>
        static object Filled(Type dataClass, long id, int seed)
        {
            var record = Activator.CreateInstance(dataClass);
            var properties = dataClass.GetProperties().Where(p => p.CanRead && p.SetMethod?.IsPublic == true && p.Name != "Id").ToList();
            for (int i = 0; i < properties.Count; i++)
            {
                var type = Nullable.GetUnderlyingType(properties[i].PropertyType) ?? properties[i].PropertyType;
                properties[i].SetValue(record,
                    type == typeof(string) ? $"{seed}{i}" :
                    type == typeof(bool) ? seed % 2 == 1 :
                    type == typeof(decimal) ? seed * 1000 + i + 0.25m :
                    type == typeof(DateTime) ? new DateTime(2025, 1, seed) : null);
            }
            ((IId)record).Id = id;
            return record;
        }

        [Theory]
        [InlineData("1099-A")]
        [InlineData("W-2C")]
        public void RecordIsStoredReadBackUpdatedAndDeleted(string formType)
        {
            var folder = Directory.CreateTempSubdirectory("dataclass").FullName;
            try
            {
                var database = Path.Combine(folder, "forms.db");
                DatabaseCommands.CreateDatabase(database, DatabaseCommands.SchemaFolder());
                var dataClass = Host.FindClass(Host.LoadPlugins(), formType, 2025, typeof(DataObjectAttribute));
                object Read()
                {
                    var record = Activator.CreateInstance(dataClass);
                    ((IId)record).Id = 1;
                    Assert.True(DatabaseCommands.Execute("select", dataClass, new List<object> { record }, database).Success);
                    return JsonConvert.SerializeObject(record);
                }
                var unstored = Read();

                var written = Filled(dataClass, 1, 1);
                Assert.True(DatabaseCommands.Execute("insert", dataClass, new List<object> { written }, database).Success);
                Assert.Equal(JsonConvert.SerializeObject(written), Read());

                var changed = Filled(dataClass, 1, 2);
                Assert.True(DatabaseCommands.Execute("update", dataClass, new List<object> { changed }, database).Success);
                Assert.Equal(JsonConvert.SerializeObject(changed), Read());

                Assert.True(DatabaseCommands.Execute("delete", dataClass, new List<object> { changed }, database).Success);
                Assert.Equal(unstored, Read());
            }
            finally
            {
                Directory.Delete(folder, true);
            }
        }
    }
}
