using System.Text;
using System.Text.RegularExpressions;
using FireFormInterfaces;
using FormHost;
using iTextSharp.text.pdf;
using Newtonsoft.Json.Linq;
using Xunit;

namespace Forms.Tests
{
    /// <summary>
    /// The pdf and print jobs as FormHost runs them: records from Records/{form}-{year}.json (the
    /// first record, copied and given its own value in one field) through a print layout, and
    /// the PDF read back: page count and field values ("Page2.Box#1" is field "Box#1" of page 2).
    /// </summary>
    public class PrintTests : IDisposable
    {
        // A print type none of the layouts below takes as its final-copy flag, so fields stay readable.
        const string KeepFields = "MultiPages";

        readonly string folder = Path.Combine(Path.GetTempPath(), "print-tests-" + Guid.NewGuid().ToString("N"));

        public PrintTests()
        {
            Directory.CreateDirectory(folder);
        }

        public void Dispose()
        {
            Directory.Delete(folder, true);
        }

        /// <summary>Writes count records, record i having property = "V{i}", and returns the file.</summary>
        string WriteRecords(string formType, short year, int count, string property)
        {
            var first = (JObject)JArray.Parse(File.ReadAllText(Path.Combine(AppContext.BaseDirectory, "Records", $"{formType}-{year}.json")))[0];
            var records = new JArray();
            for (int i = 1; i <= count; i++)
            {
                var record = (JObject)first.DeepClone();
                record["Id"] = i;
                record[property] = "V" + i;
                records.Add(record);
            }
            var file = Path.Combine(folder, "records.json");
            File.WriteAllText(file, records.ToString());
            return file;
        }

        PdfReader Pdf(string formType, short year, string records, string layout, params string[] options)
        {
            var output = Path.Combine(folder, layout + ".pdf");
            var args = new[] { "pdf", formType, year.ToString(), records, output, "--layout", layout }.Concat(options).ToArray();
            Assert.Equal(0, PrintCommands.Run(args));
            return new PdfReader(output);
        }

        static string PageText(PdfReader pdf, int page)
        {
            return Encoding.ASCII.GetString(pdf.GetPageContent(page));
        }

        /// <summary>The page's content and that of the form XObjects it draws, such as flattened fields.</summary>
        static string PageAndFormsText(PdfReader pdf, int page)
        {
            var text = new StringBuilder(PageText(pdf, page));
            var forms = pdf.GetPageN(page).GetAsDict(PdfName.Resources)?.GetAsDict(PdfName.Xobject);
            foreach (var key in forms?.Keys ?? new List<PdfName>())
            {
                if (PdfReader.GetPdfObject(forms.Get(key)) is PrStream stream)
                    text.Append(Encoding.ASCII.GetString(PdfReader.GetStreamBytes(stream)));
            }
            return text.ToString();
        }

        [Theory]
        [InlineData("5498", 2026, "Print_5170_5498_2026_OUTPUT", "PARTICIPANTS_TIN_", 2)]
        [InlineData("1099-G", 2025, "Print_5157_1099G_2025_OUTPUT", "RECIPIENTS_TIN_", 3)]
        [InlineData("1098-E", 2026, "Print_5186_1098E_2026_OUTPUT", "BORROWERS_TIN_", 3)]
        [InlineData("W-2G", 2026, "Print_5230_W2G_2026_OUTPUT", "Winners_TIN_", 2)]
        [InlineData("W-2C", 2026, "PrintW2C_2026_Copy1_FrVwng", "Employees_SSN_", 1)]
        public void PdfPacksRecordsIntoSlots(string formType, short year, string layout, string property, int formsPerPage)
        {
            var pdf = Pdf(formType, year, WriteRecords(formType, year, 3, property), layout, "--type", KeepFields);

            Assert.Equal((3 + formsPerPage - 1) / formsPerPage, pdf.NumberOfPages);
            for (int i = 0; i < 3; i++)
            {
                var name = $"Page{i / formsPerPage + 1}.{property}#{i % formsPerPage + 1}";
                Assert.Equal("V" + (i + 1), pdf.AcroFields.GetField(name));
            }
        }

        [Fact]
        public void SameRecipientLayoutRepeatsEachRecordOnItsOwnPage()
        {
            var records = WriteRecords("1099-G", 2025, 2, "RECIPIENTS_TIN_");

            var pdf = Pdf("1099-G", 2025, records, "Print_5157_1099G_2025_OUTPUT", "--type", KeepFields, "--kind", "SingleRecipientPerPage");

            Assert.Equal(2, pdf.NumberOfPages);
            foreach (var slot in new[] { 1, 2, 3 })
            {
                Assert.Equal("V1", pdf.AcroFields.GetField($"Page1.RECIPIENTS_TIN_#{slot}"));
                Assert.Equal("V2", pdf.AcroFields.GetField($"Page2.RECIPIENTS_TIN_#{slot}"));
            }
        }

        [Theory]
        [InlineData("Original", "D1", "")]
        [InlineData("SingleRecipientPerPage", "D1", "D2")]
        public void DefaultDataGoesToMatchingSlots(string kind, string slot1, string slot2)
        {
            var records = WriteRecords("1099-G", 2025, 1, "RECIPIENTS_TIN_");

            var pdf = Pdf("1099-G", 2025, records, "Print_5157_1099G_2025_OUTPUT", "--type", KeepFields, "--kind", kind,
                "--default", "Account_number_#1=D1", "--default", "Account_number_#2=D2");

            Assert.Equal(slot1, pdf.AcroFields.GetField("Page1.Account_number_#1"));
            Assert.Equal(slot2, pdf.AcroFields.GetField("Page1.Account_number_#2"));
        }

        [Fact]
        public void ValuesAreFormattedByKind()
        {
            var records = WriteRecords("1099-G", 2025, 1, "RECIPIENTS_TIN_");
            var json = JArray.Parse(File.ReadAllText(records));
            json[0]["Unemployment_compensation_"] = 12345.6m;
            json[0]["Box2_amount_taxyear_"] = 2024;
            json[0]["VOID_"] = true;
            json[0]["CORRECTED_"] = false;
            File.WriteAllText(records, json.ToString());

            var fields = Pdf("1099-G", 2025, records, "Print_5157_1099G_2025_OUTPUT", "--type", KeepFields).AcroFields;

            Assert.Equal("12,345.60", fields.GetField("Page1.Unemployment_compensation_#1"));
            Assert.Equal("2024", fields.GetField("Page1.Box2_amount_taxyear_#1"));
            Assert.Equal("Yes", fields.GetField("Page1.VOID_#1"));
            Assert.Equal("Off", fields.GetField("Page1.CORRECTED_#1"));
        }

        [Fact]
        public void DraftIsMarkedOnEveryPage()
        {
            var records = WriteRecords("1099-G", 2025, 2, "RECIPIENTS_TIN_");

            var draft = Pdf("1099-G", 2025, records, "Print_5158_1099G_2025_Copy1_Output", "--type", KeepFields, "--draft");
            Assert.Equal(2, draft.NumberOfPages);
            Assert.Contains("(DRAFT)", PageText(draft, 1));
            Assert.Contains("(DRAFT)", PageText(draft, 2));

            var notDraft = Pdf("1099-G", 2025, records, "Print_5158_1099G_2025_Copy1_Output", "--type", KeepFields);
            Assert.DoesNotContain("DRAFT", PageText(notDraft, 1));
        }

        [Fact]
        public void FinalCopyTypeFlattensTheFields()
        {
            var records = WriteRecords("1099-G", 2025, 1, "RECIPIENTS_TIN_");

            // Print_5157_1099G_2025_OUTPUT passes PrintType == Copy as Generate's final-copy flag.
            var pdf = Pdf("1099-G", 2025, records, "Print_5157_1099G_2025_OUTPUT", "--type", "Copy");

            Assert.Empty(pdf.AcroFields.Fields);
            Assert.Contains("(V1)", PageAndFormsText(pdf, 1));
        }

        [Fact]
        public void NoRecordsOfTheFormIsRefused()
        {
            var layout = new LanviLor.Forms2025.Print_5157_1099G_2025_OUTPUT();

            var error = Assert.Throws<Exception>(() =>
                PrintCommands.PrintToFile(layout, new List<object> { "not a form" }, new PrintParameters(), Path.Combine(folder, "none.pdf")));

            Assert.Equal("No printable forms found", error.Message);
        }

        [Fact]
        public void PrintSpoolsOneJobPlacedByTheOffsets()
        {
            var spool = Path.Combine(folder, "spool");
            Environment.SetEnvironmentVariable(PrinterStub.Printer.SpoolFolderVariable, spool);
            var records = WriteRecords("1099-G", 2025, 4, "RECIPIENTS_TIN_");

            var exitCode = PrintCommands.Run(new[] { "print", "1099-G", "2025", records, "--layout", "Print_5157_1099G_2025_OUTPUT",
                "--offset", "10,20", "--size", "6,-12" });

            Assert.Equal(0, exitCode);
            var job = new PdfReader(Assert.Single(Directory.GetFiles(spool)));
            Assert.Equal(2, job.NumberOfPages);
            // The page (612 x 792 points) is drawn 10 right and 20 down, grown to 618 x 780: in PDF
            // coordinates, scaled by 618/612 and 780/792 with its bottom at 792 - 20 - 780 = -8.
            var placement = Regex.Match(PageText(job, 2), @"([-\d.]+) 0 0 ([-\d.]+) ([-\d.]+) ([-\d.]+) cm\s*(?:\d+ Tz\s*)?/\w+ Do");
            Assert.True(placement.Success);
            Assert.Equal(618.0 / 612, double.Parse(placement.Groups[1].Value), 3);
            Assert.Equal(780.0 / 792, double.Parse(placement.Groups[2].Value), 3);
            Assert.Equal(10, double.Parse(placement.Groups[3].Value), 3);
            Assert.Equal(-8, double.Parse(placement.Groups[4].Value), 3);
        }
    }
}
