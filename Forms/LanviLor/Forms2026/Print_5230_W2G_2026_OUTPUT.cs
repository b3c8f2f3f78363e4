/*
 * Turns W-2G form objects into filled PDF pages from a template embedded in the assembly, and
 * either returns the PDF as an in-memory stream or prints it. PrintToPDF and Print both filter the
 * input with ExtractOperableItems, convert each form to field data, and pass that through
 * FillFormsData. FillFormsData lays two forms onto each page by adding the slot number to field
 * names that contain "#". Distributable output repeats each form in every slot of its own page,
 * while other kinds pack consecutive forms onto shared pages. The pages are then applied to a
 * Generate instance in order.
 */
using RalriTo;
using RalriTo.Forms2026;
using FireFormInterfaces;
using FireFormInterfaces.Forms2026;
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Reflection;

namespace LanviLor.Forms2026
{
    [FormType("W-2G")]
    [FormYear(2026)]
    [Print("5230-W2G-2026-OUTPUT.pdf")]
    public class Print_5230_W2G_2026_OUTPUT : IPrint, IPhysicalPrint
    {
        /// <summary>
        /// Manifest resource name of the PDF template; both output paths load the template from the
        /// executing assembly under this name.
        /// </summary>
        public const string RESOURCE_NAME = "63c37706-0b1c-4de8-aee8-2dee6dc96fcc";
        /// <summary>
        /// Slot count per page. FillFormsData uses it as the number of copies in the repeated
        /// layout and as the packing size otherwise.
        /// </summary>
        public const int FORMS_PER_PAGE = 2;

        /// <summary>
        /// Only W_2G instances pass, so the callers' later casts of each item back to W_2G are
        /// never null.
        /// </summary>
        public List<IW_2G> ExtractOperableItems(List<object> objects)
        {
            // Items that are not a W_2G are dropped without error. A null item throws,
            // because GetType is called on it.
            return (from q in objects
                    where typeof(IW_2G).IsAssignableFrom(q.GetType()) && q is W_2G
                    select (IW_2G)q).ToList();
        }

        public Stream PrintToPDF(List<object> forms, PrintParameters parameters)
        {
            List<IW_2G> formsToPrint = ExtractOperableItems(forms);
            // Rejecting an empty selection here means FillFormsData never hands zero pages to the
            // generator.
            if (formsToPrint.Count == 0)
            {
                throw new Exception("No printable forms found");
            }

            // Prepare data for all forms
            var allFormsData = new List<List<FieldData>>();
            foreach (var form in formsToPrint)
            {
                var w2g = form as W_2G;
                var formData = w2g.ToFieldData();
                allFormsData.Add(formData);
            }

            // Fill forms data for multiple forms per page
            var filledData = FillFormsData(allFormsData, FORMS_PER_PAGE,
                parameters.FormKind == PrintParameters.FormKindEnum.Distributable,
                parameters.DefaultData);

            // Load template
            Assembly assembly = Assembly.GetExecutingAssembly();
            // A fresh template stream is read on each call; GetManifestResourceStream returns null
            // if no resource has this name.
            Stream templateStream = assembly.GetManifestResourceStream(RESOURCE_NAME);

            // Generate PDF
            Generate pdf = new Generate(templateStream, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.BypassPrinter);

            // Apply data for each page
            foreach (var pageData in filledData)
            {
                pdf.ApplyDataToPage(pageData);
            }

            // Save and return stream
            string tempFile = Path.GetTempFileName();
            // The PDF is saved by path to a temporary file, copied into memory, and the file
            // deleted, so the returned stream has no file behind it.
            pdf.Save(tempFile);

            var result = new MemoryStream(File.ReadAllBytes(tempFile));
            result.Position = 0;
            File.Delete(tempFile);

            return result;
        }

        public void Print(List<object> forms, PrintParameters parameters)
        {
            List<IW_2G> formsToPrint = ExtractOperableItems(forms);
            if (formsToPrint.Count == 0)
            {
                throw new Exception("No printable forms found");
            }

            // Prepare data for all forms
            var allFormsData = new List<List<FieldData>>();
            foreach (var form in formsToPrint)
            {
                var w2g = form as W_2G;
                var formData = w2g.ToFieldData();
                allFormsData.Add(formData);
            }

            // Fill forms data for multiple forms per page
            var filledData = FillFormsData(allFormsData, FORMS_PER_PAGE,
                parameters.FormKind == PrintParameters.FormKindEnum.Distributable,
                parameters.DefaultData);

            // Load template
            Assembly assembly = Assembly.GetExecutingAssembly();
            Stream templateStream = assembly.GetManifestResourceStream(RESOURCE_NAME);

            // Generate PDF
            Generate pdf = new Generate(templateStream, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.BypassPrinter);

            // Apply data for each page
            foreach (var pageData in filledData)
            {
                pdf.ApplyDataToPage(pageData);
            }

            // Save to individual files and print
            List<string> files = pdf.SaveToFiles();
            Render render = new Render(files, parameters.PrePrintedOffset, parameters.PrePrintedSizeOffset);
            render.PrintPdf();
        }

        /// <summary>
        /// Fill multiple forms onto a single page (2 forms per page)
        /// </summary>
        private List<List<FieldData>> FillFormsData(List<List<FieldData>> data, int numberOfFormsPerPage,
            bool sameRecipientPerPage, List<FieldData> defaultData)
        {
            var result = new List<List<FieldData>>();

            // Distributable output gives each form its own page with one copy per slot. For
            // example, with two slots a field "Name#" becomes "Name#1" and "Name#2" on the same
            // page.
            if (sameRecipientPerPage)
            {
                // Same form repeated in every slot of its page
                foreach (var formData in data)
                {
                    var pageFields = new List<FieldData>();
                    for (int i = 1; i <= numberOfFormsPerPage; i++)
                    {
                        foreach (var field in formData)
                        {
                            var newField = field.Clone();
                            if (newField.Name.Contains("#"))
                            {
                                newField.Name += i.ToString();
                            }
                            pageFields.Add(newField);
                        }
                        if (defaultData.Count > 0)
                        {
                            // Default fields are added whole, without filtering or cloning, once
                            // per slot, so with two slots each default appears twice on the page.
                            pageFields.AddRange(defaultData);
                        }
                    }
                    result.Add(pageFields);
                }
            }
            else
            {
                // Different forms on each page
                int formNo = 1;
                var pageFields = new List<FieldData>();
                // Packs consecutive forms into slots 1 to N. With three forms and two slots, forms
                // one and two fill page one as slots 1 and 2. At formNo 2 the page is flushed, and
                // formNo resets to 0 and then rises to 1, so form three opens page two in slot 1.
                foreach (var formData in data)
                {
                    foreach (var field in formData)
                    {
                        var newField = field.Clone();
                        if (newField.Name.Contains("#"))
                        {
                            newField.Name += formNo.ToString();
                        }
                        pageFields.Add(newField);
                    }
                    if (defaultData.Count > 0)
                    {
                        // Only defaults whose name ends with the current slot number are copied
                        // for this form.
                        var defaultFields = defaultData.Where(q => q.Name.EndsWith(formNo.ToString())).ToList();
                        pageFields.AddRange(defaultFields);
                    }

                    if (formNo >= numberOfFormsPerPage)
                    {
                        result.Add(pageFields);
                        formNo = 0;
                        pageFields = new List<FieldData>();
                    }
                    formNo++;
                }

                // A last, partly filled page, such as the single form in the trace above, is kept;
                // its unused slots get no fields.
                if (pageFields.Count > 0)
                {
                    result.Add(pageFields);
                }
            }

            return result;
        }
    }
}
