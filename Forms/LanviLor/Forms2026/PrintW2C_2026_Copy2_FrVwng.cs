/*
 * Fills an embedded PDF template with data from W_2C records and either returns the result as a
 * stream or prints it. PrintToPDF and Print share the same path: filter the input to IW_2C items,
 * turn each into a FieldData list, group the lists into pages with FillFormsData, then apply each
 * page through one Generate instance. They differ only in output: PrintToPDF reads a single
 * temporary file back into memory, while Print passes page files to Render.
 */
using System.Data;
using RalriTo.Forms2026;
using FireFormInterfaces;
using FireFormInterfaces.Forms2026;
using System.Reflection;

namespace LanviLor.Forms2026;

[FormYear((short)2026)]
[Print("W2C-2026-Copy2-FrVwng.pdf")]
[FormType("W-2C")]
public class PrintW2C_2026_Copy2_FrVwng : IPrint, IPhysicalPrint
{
    /// <summary>
    /// Manifest resource name of the blank template; GetManifestResourceStream returns null when
    /// the assembly has no resource with this name.
    /// </summary>
    public const string RESOURCE_NAME = "653e8180-9340-4e23-a211-fba98111728e";

    /// <summary>
    /// Copies per template page; with 1, FillFormsData closes a page after every record, so each
    /// record gets a page of its own.
    /// </summary>
    public const int FORMS_PER_PAGE = 1;

    /// <summary>
    /// Keeps, in input order, only objects whose runtime type implements or derives from IW_2C; all
    /// other objects are dropped without an error.
    /// </summary>
    public List<IW_2C> ExtractOperableItems(List<object> objects)
    {
        Type type = typeof(IW_2C);

        return objects
            .Where(q => type.IsAssignableFrom(q.GetType()))
            .Select(q => (IW_2C)q)
            .ToList();
    }
        /// <summary>
        /// Throws before the template is loaded when no IW_2C item is present; otherwise returns
        /// the whole filled document as a MemoryStream.
        /// </summary>
        public System.IO.Stream PrintToPDF(List<object> forms, PrintParameters parameters)
        {
            // Extract forms for printing.
            List<IW_2C> FormsData = ExtractOperableItems(forms);
            if (FormsData.Count == 0) { throw new Exception("No printable forms found"); }

            // Convert all records to FieldData.
            List<List<FieldData>> formsDataFields = new List< List<FieldData>>();
            foreach (var item in FormsData)
            {
                // Conversion relies on each extracted item being a W_2C record, since ToFieldData
                // is called on the result of this cast.
                W_2C rec = item as W_2C;
                List<FieldData> fields = rec.ToFieldData();
                formsDataFields.Add(fields);
            }

            // Duplicate the fields if specified.
            List<List<FieldData>> res = this.FillFormsData(formsDataFields, PrintW2C_2026_Copy2_FrVwng.FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.MultiplForms, parameters.DefaultData);

            // Load the form.
            System.Reflection.Assembly assembly = System.Reflection.Assembly.GetExecutingAssembly();
            System.IO.Stream resource_stream = assembly.GetManifestResourceStream(PrintW2C_2026_Copy2_FrVwng.RESOURCE_NAME);
            // The template, the draft flag and whether the print type is Physical are fixed here,
            // before any page data is applied.
            Generate generator = new Generate(resource_stream, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.Physical);

            // Print all forms.
            foreach (var page in res)
            {
                generator.ApplyDataToPage(page);
            }

            // Write the result to a file in stream.
            var tempFile = System.IO.Path.GetTempFileName();
            generator.Save(tempFile);
            // Reading the bytes into memory before the delete below lets the returned stream
            // outlive the temporary file.
            var memoryStream = new System.IO.MemoryStream(System.IO.File.ReadAllBytes(tempFile));
            memoryStream.Position = 0;
            System.IO.File.Delete(tempFile);
            return memoryStream;
        }
    
        public void Print(List<object> forms, PrintParameters parameters)
        {
            // Extract forms for printing.
            List<IW_2C> FormsData = ExtractOperableItems(forms);
            if (FormsData.Count == 0) { throw new Exception("No printable forms found"); }

            // Convert all records to FieldData.
            List<List<FieldData>> formsDataFields = new List< List<FieldData>>();
            foreach (var item in FormsData)
            {
                W_2C rec = item as W_2C;
                List<FieldData> fields = rec.ToFieldData();
                formsDataFields.Add(fields);
            }

            // Duplicate the fields if specified.
            List<List<FieldData>> res = this.FillFormsData(formsDataFields, PrintW2C_2026_Copy2_FrVwng.FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.MultiplForms, parameters.DefaultData);

            // Load the form.
            System.Reflection.Assembly assembly = System.Reflection.Assembly.GetExecutingAssembly();
            System.IO.Stream resource_stream = assembly.GetManifestResourceStream(PrintW2C_2026_Copy2_FrVwng.RESOURCE_NAME);
            Generate generator = new Generate(resource_stream, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.Physical);

            // Print all forms.
            foreach (var page in res)
            {
                generator.ApplyDataToPage(page);
            }

            // Generate all pages to temporary files.
            List<string> printThese = generator.SaveToFiles();
            // SaveToFiles yields the generated pages as file paths, which Render prints with the
            // pre-printed position and size offsets from the parameters.
            Render printer = new Render(printThese, parameters.PrePrintedOffset, parameters.PrePrintedSizeOffset);
            printer.PrintPdf();
        }

        /// <summary>
        /// Groups record field lists into pages. The same-recipient branch, taken when FormKind is
        /// MultiplForms, gives every record its own page, repeated numberOfFormsPerPage times. The
        /// other branch lets consecutive records share a page until it holds numberOfFormsPerPage
        /// of them.
        /// </summary>
        private List<List<FieldData>> FillFormsData(List<List<FieldData>> data, int numberOfFormsPerPage, bool sameRecipientPerPage, List<FieldData> defaultData)
        {
            // Prepare forms data for printing.
            List<List<FieldData>> res = new List<List<FieldData>>();

            // Same recipient per page?
            if (sameRecipientPerPage)
            {
                foreach (var recipient in data)
                {
                    List<FieldData> form_fields = new  List<FieldData>();

                    // Print recipient X times per page.
                    for (int form_no = 1; form_no <= numberOfFormsPerPage; form_no++)
                    {
                        // Print form.
                        foreach (var field in recipient)
                        {
                            FieldData clone_field = field.Clone();
                            // Only names containing # get the copy number appended, so with one
                            // form per page A# becomes A#1 while other names stay unchanged.
                            if (clone_field.Name.Contains("#"))
                            {
                                clone_field.Name = clone_field.Name + form_no.ToString();
                            }
                            form_fields.Add(clone_field);
                        }

                        // Print data duplication(s).
                        if (defaultData.Count > 0)
                        {
                            // In this branch the full default list is appended after every copy,
                            // without filtering by copy number.
                            form_fields.AddRange(defaultData);
                        }

                    }
                    res.Add(form_fields);
                }
            }
            else
            {
                int formNo = 1;
                List<FieldData> form_fields = new List<FieldData>();
                foreach (var recipient in data)
                {
                    foreach (var field in recipient)
                    {
                        FieldData clone_field = field.Clone();
                        if (clone_field.Name.Contains("#"))
                        {
                            clone_field.Name = clone_field.Name + formNo.ToString();
                        }
                        form_fields.Add(clone_field);
                    }

                    // Print data duplication(s).
                    if (defaultData.Count > 0)
                    {
                        // Only defaults whose name ends with the current slot number are added,
                        // which ties each default to one position on a page.
                        var defaults = defaultData.Where(q => q.Name.EndsWith(formNo.ToString())).ToList();
                        form_fields.AddRange(defaults);
                    }


                    // Recipient complete
                    if (formNo >= numberOfFormsPerPage)
                    {
                        // Reaching the slot count closes the page and resets formNo to 0, so the
                        // increment below starts the next page at slot 1. With one form per page,
                        // records A, B and C give three pages, each using slot 1.
                        res.Add(form_fields);
                        formNo = 0;
                        form_fields = new List<FieldData>();
                    }
                    formNo++;
                }
                // Keeps a partly filled last page; when numberOfFormsPerPage is 1 the list is
                // always empty at this point.
                if (form_fields.Count > 0)
                {
                    res.Add(form_fields);
                }
            }

            return res;
        }
}
