/*
 * Runs FormHost's PrintCommands on JSON record files written to a temporary folder and reads the
 * PDFs back with iTextSharp to check page counts, which slot each record lands in, and field
 * values. WriteRecords makes the input, and Pdf runs the "pdf" command on it, requires exit code 0
 * and opens the output. PageText and PageAndFormsText expose raw content streams for the text
 * checks. The print test instead sends its job to a spool folder named by an environment variable
 * and checks where the page is drawn.
 */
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
    /// The pdf and print jobs as FormHost runs them: records, each with its own value in one
    /// field, through a print layout, and the PDF read back: page count and field values
    /// ("Page2.Box#1" is field "Box#1" of page 2).
    /// </summary>
    public class PrintTests : IDisposable
    {
        // A print type the layouts below don't take as their final-copy flag, so their fields stay
        // readable (Print_5171_5498_2026_OUTPUT does, and gets Normal instead).
        const string KeepFields = "MultiPages";

        /// <summary>
        /// xUnit makes a new instance for each test, so each test gets its own folder, and Dispose
        /// deletes it with everything in it, spool files included.
        /// </summary>
        readonly string folder = Path.Combine(Path.GetTempPath(), "print-tests-" + Guid.NewGuid().ToString("N"));

        public PrintTests()
        {
            Directory.CreateDirectory(folder);
        }

        public void Dispose()
        {
            Directory.Delete(folder, true);
        }

        /// <summary>Writes count records, record i holding only Id = i and property = "V{i}", and returns the file.</summary>
        string WriteRecords(int count, string property)
        {
            var records = new JArray();
            for (int i = 1; i <= count; i++)
            {
                // For example, count 3 and "PAYERS_TIN_" give [{Id:1, PAYERS_TIN_:"V1"}, {Id:2,
                // …:"V2"}, {Id:3, …:"V3"}], so a field's value shows which record filled it.
                records.Add(new JObject { ["Id"] = i, [property] = "V" + i });
            }
            // The name is fixed, so a second call in the same test overwrites the first file;
            // ValuesAreFormattedByKind edits this file in place.
            var file = Path.Combine(folder, "records.json");
            File.WriteAllText(file, records.ToString());
            return file;
        }

        PdfReader Pdf(string formType, short year, string records, string layout, params string[] options)
        {
            // The output is named after the layout, so two runs of one layout in a test write the
            // same path.
            var output = Path.Combine(folder, layout + ".pdf");
            // Options go after the fixed arguments, e.g. "pdf 1099-G 2025 <records> <folder>/L.pdf
            // --layout L --kind Original --type MultiPages".
            var args = new[] { "pdf", formType, year.ToString(), records, output, "--layout", layout }.Concat(options).ToArray();
            Assert.Equal(0, PrintCommands.Run(args));
            return new PdfReader(output);
        }

        static string PageText(PdfReader pdf, int page)
        {
            // The checks look for literal string operands such as "(DRAFT)", so they depend on
            // that text being written as ASCII in the content bytes.
            return Encoding.ASCII.GetString(pdf.GetPageContent(page));
        }

        /// <summary>The page's content and that of the form XObjects it draws, such as flattened fields.</summary>
        static string PageAndFormsText(PdfReader pdf, int page)
        {
            var text = new StringBuilder(PageText(pdf, page));
            // A page without resources or without an XObject dictionary gives null here, and the
            // loop then runs over an empty list; only the page's own XObjects are read, not ones
            // nested inside them.
            var forms = pdf.GetPageN(page).GetAsDict(PdfName.Resources)?.GetAsDict(PdfName.Xobject);
            foreach (var key in forms?.Keys ?? new List<PdfName>())
            {
                // Entries that don't resolve to a stream are skipped.
                if (PdfReader.GetPdfObject(forms.Get(key)) is PrStream stream)
                    text.Append(Encoding.ASCII.GetString(PdfReader.GetStreamBytes(stream)));
            }
            return text.ToString();
        }

        // One layout of each family (the layouts of a part that share a body), with a FormKind that
        // selects the packed layout and a PrintType that keeps the fields.
        [Theory]
        [InlineData("5498", 2025, "Print_5171_5498_2025_OUTPUT", "Recipient", KeepFields, "PARTICIPANTS_TIN_", 2)]
        [InlineData("5498", 2026, "Print_5170_5498_2026_OUTPUT", "Original", KeepFields, "PARTICIPANTS_TIN_", 2)]
        [InlineData("5498", 2026, "Print_5171_5498_2026_OUTPUT", "Original", "Normal", "PARTICIPANTS_TIN_", 2)]
        [InlineData("1099-PATR", 2025, "Print_5167_1099PATR_2025_OUTPUT", "Original", KeepFields, "PAYERS_TIN_", 3)]
        [InlineData("1099-PATR", 2025, "Print_5167_1099PATR_2025_Backer", "Original", KeepFields, "PAYERS_TIN_", 0)]
        [InlineData("1099-G", 2025, "Print_5157_1099G_2025_OUTPUT", "Original", KeepFields, "RECIPIENTS_TIN_", 3)]
        [InlineData("1099-G", 2025, "Print_5156_1099G_2024_OUTPUT", "Original", KeepFields, "RECIPIENTS_TIN_", 3)]
        [InlineData("1094-B", 2025, "Print_1094BT_2024_OUTPUT", "Original", KeepFields, "Filers_name_", 1)]
        [InlineData("1098-E", 2026, "Print_5186_1098E_2026_OUTPUT", "Original", KeepFields, "BORROWERS_TIN_", 3)]
        [InlineData("W-2G", 2026, "Print_5230_W2G_2026_OUTPUT", "Original", KeepFields, "Winners_TIN_", 2)]
        [InlineData("W-2G", 2026, "Print_5231_W2G_2026_OUTPUT", "Original", KeepFields, "Winners_TIN_", 2)]
        [InlineData("W-2G", 2026, "Print_5230_W2G_2026_INPUT", "Original", KeepFields, "Winners_TIN_", 1)]
        [InlineData("W-2C", 2026, "PrintW2C_2026_Copy1_FrVwng", "Original", KeepFields, "Employees_SSN_", 1)]
        [InlineData("W-2C", 2026, "PrintW2C_2026_CopyB_FrVwng", "Original", KeepFields, "Employees_SSN_", 1)]
        [InlineData("W-2C", 2026, "PrintW2C_2026_Copy2_FrVwng", "Original", KeepFields, "Employees_SSN_", 1)]
        [InlineData("1095-C", 2025, "Print_1095CIRS_2024_OUTPUT_Lndscp", "Original", KeepFields, "Employees_SSN_", 1)]
        [InlineData("W-2C", 2025, "Print_5313_LW2CA_RevJune2024_OUTPUT", "Original", KeepFields, "Employees_SSN_", 1)]
        [InlineData("W-2C", 2025, "Print_5314_LW2CB_RevJune2024_OUTPUT", "Original", KeepFields, "Employees_SSN_", 1)]
        [InlineData("W-2C", 2025, "Print_5315_Copy1_RevJune2024_FrVwng", "Original", KeepFields, "Employees_SSN_", 1)]
        public void PdfPacksRecordsIntoSlots(string formType, short year, string layout, string kind, string printType, string property, int formsPerPage)
        {
            // Three records are enough to fill the two- and three-slot layouts or to spill onto a
            // second page.
            var pdf = Pdf(formType, year, WriteRecords(3, property), layout, "--kind", kind, "--type", printType);

            // With 0 forms per page every record still gets a page of its own, in slot 1.
            var perPage = Math.Max(formsPerPage, 1);
            // Ceiling division: 2 per page gives (3 + 1) / 2 = 2 pages, 3 per page gives 1, and 0
            // (made 1 above) gives 3.
            Assert.Equal((3 + perPage - 1) / perPage, pdf.NumberOfPages);
            for (int i = 0; i < 3; i++)
            {
                // With 2 per page, record i = 2 (value "V3") goes to "Page2.<property>#1"; with 0
                // per page every record is "#1" on pages 1 to 3.
                var name = $"Page{i / perPage + 1}.{property}#{i % perPage + 1}";
                Assert.Equal("V" + (i + 1), pdf.AcroFields.GetField(name));
            }
        }

        [Fact]
        public void SameRecipientLayoutRepeatsEachRecordOnItsOwnPage()
        {
            var records = WriteRecords(2, "RECIPIENTS_TIN_");

            // SingleRecipientPerPage gives each record a page of its own and repeats it in all
            // three slots, so two records give two pages.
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
            var records = WriteRecords(1, "RECIPIENTS_TIN_");

            // Under Original the one record fills slot 1 only, so only the slot 1 default shows
            // and slot 2 reads ""; under SingleRecipientPerPage the record fills every slot, so
            // each default shows in its own slot.
            var pdf = Pdf("1099-G", 2025, records, "Print_5157_1099G_2025_OUTPUT", "--type", KeepFields, "--kind", kind,
                "--default", "Account_number_#1=D1", "--default", "Account_number_#2=D2");

            Assert.Equal(slot1, pdf.AcroFields.GetField("Page1.Account_number_#1"));
            Assert.Equal(slot2, pdf.AcroFields.GetField("Page1.Account_number_#2"));
        }

        [Fact]
        public void ValuesAreFormattedByKind()
        {
            var records = WriteRecords(1, "RECIPIENTS_TIN_");
            var json = JArray.Parse(File.ReadAllText(records));
            // A JSON number with decimals, a whole number and two booleans; the expected text is
            // "12,345.60" with grouping and two decimals, "2024" plain, and the checkbox states
            // "Yes" and "Off".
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
            var records = WriteRecords(2, "RECIPIENTS_TIN_");

            // The draft mark must be on every page, so two records are used to get two pages.
            var draft = Pdf("1099-G", 2025, records, "Print_5158_1099G_2025_Copy1_Output", "--type", KeepFields, "--draft");
            Assert.Equal(2, draft.NumberOfPages);
            Assert.Contains("(DRAFT)", PageText(draft, 1));
            Assert.Contains("(DRAFT)", PageText(draft, 2));

            var notDraft = Pdf("1099-G", 2025, records, "Print_5158_1099G_2025_Copy1_Output", "--type", KeepFields);
            // The run without --draft has no "DRAFT" anywhere on its page, not only no "(DRAFT)"
            // operand.
            Assert.DoesNotContain("DRAFT", PageText(notDraft, 1));
        }

        [Fact]
        public void FinalCopyTypeFlattensTheFields()
        {
            var records = WriteRecords(1, "RECIPIENTS_TIN_");

            // Print_5157_1099G_2025_OUTPUT passes PrintType == Copy as Generate's final-copy flag.
            var pdf = Pdf("1099-G", 2025, records, "Print_5157_1099G_2025_OUTPUT", "--type", "Copy");

            // Flattening removes every form field, so the value is found only in the drawn
            // content; it may sit in an XObject, hence PageAndFormsText.
            Assert.Empty(pdf.AcroFields.Fields);
            Assert.Contains("(V1)", PageAndFormsText(pdf, 1));
        }

        [Fact]
        public void NoRecordsOfTheFormIsRefused()
        {
            var layout = new LanviLor.Forms2025.Print_5157_1099G_2025_OUTPUT();

            // xUnit's Assert.Throws matches the exact type, so this needs a plain Exception, not a
            // subclass.
            var error = Assert.Throws<Exception>(() =>
                PrintCommands.PrintToFile(layout, new List<object> { "not a form" }, new PrintParameters(), Path.Combine(folder, "none.pdf")));

            Assert.Equal("No printable forms found", error.Message);
        }

        [Fact]
        public void PrintSpoolsOneJobPlacedByTheOffsets()
        {
            var spool = Path.Combine(folder, "spool");
            // The variable is set for the whole process and isn't reset; the spool folder sits
            // under the test folder, so Dispose removes it.
            Environment.SetEnvironmentVariable(PrinterStub.Printer.SpoolFolderVariable, spool);
            var records = WriteRecords(4, "RECIPIENTS_TIN_");

            // Four records on a three-slot layout need two pages; "--size 6,-12" grows the width
            // by 6 and shrinks the height by 12.
            var exitCode = PrintCommands.Run(new[] { "print", "1099-G", "2025", records, "--layout", "Print_5157_1099G_2025_OUTPUT",
                "--offset", "10,20", "--size", "6,-12" });

            Assert.Equal(0, exitCode);
            var job = new PdfReader(Assert.Single(Directory.GetFiles(spool)));
            Assert.Equal(2, job.NumberOfPages);
            // The page (612 x 792 points) is drawn 10 right and 20 down, grown to 618 x 780: in PDF
            // coordinates, scaled by 618/612 and 780/792 with its bottom at 792 - 20 - 780 = -8.
            var placement = Regex.Match(PageText(job, 2), @"([-\d.]+) 0 0 ([-\d.]+) ([-\d.]+) ([-\d.]+) cm\s*(?:\d+ Tz\s*)?/\w+ Do");
            Assert.True(placement.Success);
            // Each value is compared to three decimal places: 1.0098, 0.9848, then the offsets 10
            // and -8.
            Assert.Equal(618.0 / 612, double.Parse(placement.Groups[1].Value), 3);
            Assert.Equal(780.0 / 792, double.Parse(placement.Groups[2].Value), 3);
            Assert.Equal(10, double.Parse(placement.Groups[3].Value), 3);
            Assert.Equal(-8, double.Parse(placement.Groups[4].Value), 3);
        }
    }
}
