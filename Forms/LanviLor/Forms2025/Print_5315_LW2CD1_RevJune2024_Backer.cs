/*
 * Fills an embedded W-2C template with records and either returns the PDF as a stream or prints
 * it. The incoming objects are filtered to IW_2C, converted to FieldData, paged by FillFormsData,
 * and applied in order to a Generate built from RESOURCE_NAME. PrintToPDF copies the saved file
 * into a rewound memory stream and deletes the file. Print hands saved files to Render with
 * pre-printed offsets. The slot count is 0, which shapes how FillFormsData pages the data.
 */
using RalriTo.Forms2025;
using FireFormInterfaces;
using FireFormInterfaces.Forms2025;
using System.Data.SqlClient;
using System.Reflection;

namespace LanviLor.Forms2025
{
    /// <summary>
    /// The class keeps no instance state; its behaviour rests on the arguments and the two
    /// constants.
    /// </summary>
    [FormType("W-2C")]
    [FormYear(2025)]
    [Print("5315_LW2CD1-RevJune2024-Backer.pdf")]
    public class Print_5315_LW2CD1_RevJune2024_Backer : IPrint, IPhysicalPrint
    {
        /// <summary>
        /// The template must be embedded under exactly this name; otherwise
        /// GetManifestResourceStream returns null.
        /// </summary>
        public const string RESOURCE_NAME = @"c7d3e2a3-1050-44b1-b926-cd4a4cfdf1a1";
        /// <summary>
        /// With 0 slots, the same-recipient loop never runs, so each record yields an empty page
        /// list. The other branch closes a page after every record, since 1 &gt;= 0.
        /// </summary>
        public const int FORMS_PER_PAGE = 0;

        public List<IW_2C> ExtractOperableItems(List<object> objects)
        {
            // Only objects whose runtime type implements IW_2C pass, in input order.
            Type type = typeof(IW_2C);
            return objects.Where(q =>
                type.IsAssignableFrom(q.GetType()))
                .Select(q => (IW_2C)q).ToList();
        }

        public Stream PrintToPDF(List<object> forms, PrintParameters parameters)
        {
            List<IW_2C> items = this.ExtractOperableItems(forms);
            // An input with no IW_2C objects ends here, before any template is read.
            if (items.Count == 0) throw new Exception("No printable forms found");

            List<List<FieldData>> dataToFill = new();

            foreach (IW_2C item in items)
            {
                W_2C form = item as W_2C;
                // One field list per record, from the W_2C class's ToFieldData.
                List<FieldData> fields = form.ToFieldData();
                dataToFill.Add(fields);
            }

            // The Vwing form kind selects the same-recipient branch of FillFormsData.
            var pages = FillFormsData(dataToFill, FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.Vwing, parameters.DefaultData);
            Assembly assembly = Assembly.GetExecutingAssembly();
            Stream template = assembly.GetManifestResourceStream(RESOURCE_NAME);
            // The draft and cover-page options are set before pages are applied.
            Generate gen = new Generate(template, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.CoverPage);
            foreach (var page in pages)
            {
                gen.ApplyDataToPage(page);
            }
            // The temp file only relays Generate's saved output into memory.
            string tmpPath = Path.GetTempFileName();
            gen.Save(tmpPath);
            var ms = new MemoryStream(File.ReadAllBytes(tmpPath));
            // Rewound so the caller starts reading at the first byte.
            ms.Position = 0;
            File.Delete(tmpPath);
            return ms;
        }

        public void Print(List<object> forms, PrintParameters parameters)
        {
            List<IW_2C> items = this.ExtractOperableItems(forms);
            if (items.Count == 0) throw new Exception("No printable forms found");

            List<List<FieldData>> dataToFill = new();

            foreach (IW_2C item in items)
            {
                W_2C form = item as W_2C;
                List<FieldData> fields = form.ToFieldData();
                dataToFill.Add(fields);
            }

            var pages = FillFormsData(dataToFill, FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.Vwing, parameters.DefaultData);
            Assembly assembly = Assembly.GetExecutingAssembly();
            Stream template = assembly.GetManifestResourceStream(RESOURCE_NAME);
            //generate the PDF
            Generate gen = new Generate(template, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.CoverPage);
            foreach (var page in pages)
            {
                gen.ApplyDataToPage(page);
            }
            // Print writes files for Render, which applies the pre-printed position and size
            // offsets.
            var files = gen.SaveToFiles();
            Render render = new Render(files, parameters.PrePrintedOffset, parameters.PrePrintedSizeOffset);
            render.PrintPdf();
        }

        /// <summary>
        /// Turns record field lists into page field lists. Fields are cloned, so the caller's names
        /// never change. A name containing '#' gets its slot number appended.
        /// </summary>
        private List<List<FieldData>> FillFormsData(List<List<FieldData>> data, int numberOfFormsPerPage, bool sameRecipientPerPage, List<FieldData> defaultData)
        {
            List<List<FieldData>> toReturn = new();
            if (sameRecipientPerPage)
            {
                // In same-recipient mode, one record's fields are repeated for every slot on its page.
                foreach (var oneSet in data)
                {
                    // Here newSet stays empty when numberOfFormsPerPage is 0, because the loop
                    // below never runs.
                    List<FieldData> newSet = new();
                    //iterate to the value for the forms per page
                    for (int i = 1; i <= numberOfFormsPerPage; i++)
                    {
                        //iterate through the fields
                        foreach (var item in oneSet)
                        {
                            //only process for a locator id
                            var entry = item.Clone();
                            if (entry.Name.Contains("#"))
                            {
                                entry.Name += i.ToString();
                            }
                            newSet.Add(entry);
                        }
                        // Defaults are added whole and uncloned once per slot.
                        if (defaultData.Count > 0)
                        {
                            //add any default values
                            newSet.AddRange(defaultData);
                        }
                    }
                    //after the per form is generated add to the stack
                    toReturn.Add(newSet);
                }
            }
            else
            {
                //iterate each so a locator matches each other the values for the first set
                //will be the master
                int formNo = 1;
                // Collects fields until the slot count is reached.
                List<FieldData> newSet = new();
                foreach (var oneSet in data)
                {
                    //iterate through the fields
                    foreach (var item in oneSet)
                    {
                        //only process for a locator id
                        var entry = item.Clone();
                        if (entry.Name.Contains("#"))
                        {
                            entry.Name += formNo.ToString();
                        }
                        newSet.Add(entry);
                    }
                    //add any default values
                    if (defaultData.Count > 0)
                    {
                        //filter all the items for the form
                        List<FieldData> tmp = defaultData.Where(q => q.Name.EndsWith(formNo.ToString())).ToList();
                        newSet.AddRange(tmp);
                    }
                    //increment
                    //test to see if the form is complete
                    if (formNo >= numberOfFormsPerPage)
                    {
                        //after the per form is generated add to the stack
                        toReturn.Add(newSet);
                        // Reset to 0 so the increment below restarts at 1. With 0 slots: record 1
                        // is placed in slot 1, 1 >= 0 closes the page, and every '#' name ends in
                        // 1.
                        formNo = 0;
                        newSet = new();
                    }
                    formNo++;
                }
                //test for an incomplete
                if (newSet.Count > 0)
                {
                    // A partial last page is kept; with 0 slots nothing is left over here.
                    toReturn.Add(newSet);
                }
            }
            return toReturn;
        }
    }
}
