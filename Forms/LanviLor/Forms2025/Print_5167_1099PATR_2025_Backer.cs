/*
 * Prints 1099-PATR backer pages. From a mixed list of objects it keeps the 1099-PATR records,
 * turns each one into field data, groups those fields into per-page lists, and applies the lists
 * to a PDF template read from an embedded resource. PrintToPDF returns the filled document as an
 * in-memory stream, while Print saves page files and hands them to a renderer. Both methods share
 * the filtering, field extraction and grouping steps, and both throw when no record matches.
 */
using RalriTo;
using RalriTo.FormData1099;
using RalriTo.Forms2025;
using FireFormInterfaces;
using FireFormInterfaces.Forms2025;
using LanviLor;
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Reflection;

namespace LanviLor.Forms2025
{
    [FormType("1099-PATR")]
    [FormYear(2025)]
    [Print("5167-1099PATR-2025-Backer.pdf")]
    public class Print_5167_1099PATR_2025_Backer : IPrint, IPhysicalPrint
    {
        /// <summary>
        /// Manifest resource name in the executing assembly that holds the PDF template; both print
        /// paths open it.
        /// </summary>
        public const string RESOURCE_NAME = "cd884b25-fec3-41ed-8f74-ba5ef5066087";

        /// <summary>
        /// Zero gives one page per record in both FillFormsData modes.
        /// </summary>
        public const int FORMS_PER_PAGE = 0;

        /// <summary>
        /// Keeps the items whose runtime type implements I_1099_PATR, in input order, and drops
        /// other objects without error.
        /// </summary>
        public List<I_1099_PATR> ExtractOperableItems(List<object> objects)
        {
            var type = typeof(I_1099_PATR);
            return objects.Where(q => type.IsAssignableFrom(q.GetType())).Select(q => (I_1099_PATR)q).ToList();
        }

        public Stream PrintToPDF(List<object> forms, PrintParameters parameters)
        {
            var operable = ExtractOperableItems(forms);


            if (operable.Count == 0)
            {
                throw new Exception("No printable forms found");
            }

            var collection = new List<List<FieldData>>();
            foreach (var opt in operable)
            {
                var data = opt as _1099_PATR;
                var fields = data.ToFieldData();

                collection.Add(fields);
            }

            // With FORMS_PER_PAGE at 0, Copy B gives each recipient one page with no fields.
            var pages = FillFormsData(collection, FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.CopyB, parameters.DefaultData);

            var assembly = Assembly.GetExecutingAssembly();
            Stream main_doc = assembly.GetManifestResourceStream(RESOURCE_NAME);

            Generate g = new Generate(main_doc, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.VectorGraphics);

            foreach (var page in pages)
            {
                g.ApplyDataToPage(page);
            }

            // The generator saves only to a path, so the result goes through a temporary file
            // whose bytes are copied into memory. Deleting the file afterwards leaves the returned
            // stream readable.
            var tempFile = Path.GetTempFileName();
            g.Save(tempFile);
            var stream = new MemoryStream(File.ReadAllBytes(tempFile));
            stream.Position = 0;
            File.Delete(tempFile); // clean-up after yourself appreciate

            return stream;
        }

        public void Print(List<object> forms, PrintParameters parameters)
        {
            var operable = ExtractOperableItems(forms);

            if (operable.Count == 0)
            {
                throw new Exception("No printable forms found");
            }

            var collection = new List<List<FieldData>>();
            foreach (var opt in operable)
            {
                var data = opt as _1099_PATR;
                var fields = data.ToFieldData();

                collection.Add(fields);
            }

            var pages = FillFormsData(collection, FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.CopyB, parameters.DefaultData);
            var assembly = Assembly.GetExecutingAssembly();
            Stream main_doc = assembly.GetManifestResourceStream(RESOURCE_NAME);

            Generate g = new Generate(main_doc, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.VectorGraphics);

            foreach (var page in pages)
            {
                g.ApplyDataToPage(page);
            }

            // The saved page files go to Render, which applies the pre-printed position and size
            // offsets before printing.
            List <string> files = g.SaveToFiles();

            Render r = new Render(files, parameters.PrePrintedOffset, parameters.PrePrintedSizeOffset);
            r.PrintPdf();
        }

        /// <summary>
        /// Builds one field list per output page. A field whose name contains '#' gets its slot
        /// number appended, so one template page can hold several forms. Each field is cloned so
        /// that renaming never changes the record's own list.
        /// </summary>
        private List<List<FieldData>> FillFormsData(List<List<FieldData>> data, int numberOfFormsPerPage, bool sameRecipientPerPage, List<FieldData> defaultData)
        {
            List<List<FieldData>> pages = new List<List<FieldData>>();

            if (sameRecipientPerPage)
            {
                foreach (var form in data)
                {
                    List<FieldData> page = new List<FieldData>();
                    for (int formNo = 1; formNo <= numberOfFormsPerPage; formNo++)
                    {
                        foreach (var field in form)
                        {
                            var f = field.Clone();
                            if (f.Name.Contains("#"))
                            {
                                f.Name += formNo.ToString();
                            }
                            page.Add(f);
                        }

                        if (defaultData.Count > 0)
                        {
                            page.AddRange(defaultData);
                        }
                    }

                    pages.Add(page);
                }
            }
            else
            {
                // Packing mode fills slots in order and closes a page when formNo reaches
                // numberOfFormsPerPage. With 0, the first record already meets formNo >= 0 and is
                // closed on slot 1; formNo resets to 0 and then increments back to 1, so each page
                // holds one record suffixed 1.
                var formNo = 1;
                List<FieldData> page = new List<FieldData>();
                foreach (var form in data)
                {
                    foreach (var field in form)
                    {
                        var f = field.Clone();
                        if (f.Name.Contains("#"))
                        {
                            f.Name += formNo.ToString();
                        }
                        page.Add(f);
                    }

                    if (defaultData.Count > 0)
                    {
                        // Adds only the default fields whose names end with the current slot
                        // number, so each slot gets its own defaults.
                        var personalized = defaultData.Where(q => q.Name.EndsWith(formNo.ToString())).ToList();
                        page.AddRange(personalized);
                    }

                    if (formNo >= numberOfFormsPerPage)
                    {
                        pages.Add(page);
                        formNo = 0;

                        page = new List<FieldData>();
                    }

                    formNo++;
                }

                // A partly filled last page is kept. When the last record closed its page, this
                // list is empty and nothing is added.
                if (page.Count > 0)
                {
                    pages.Add(page);
                }
            }

            return pages;
        }

    }
}
