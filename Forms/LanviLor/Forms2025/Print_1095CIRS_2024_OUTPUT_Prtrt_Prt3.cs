/*
 * Produces printed 1095-C output from an embedded PDF template, either as a returned stream or
 * through a renderer. Matching objects are picked out by type, converted to FieldData lists, and
 * grouped by FillFormsData into one list per page, with slot numbers appended to field names
 * containing "#" and default fields added. A Generate created from the template receives each page
 * list in order; PrintToPDF saves through a temp file into a MemoryStream, and Print sends
 * Generate's saved files to Render. Calls share nothing but the constants.
 */
using RalriTo.Data;
using RalriTo.Forms2025;
using FireFormInterfaces.Forms2025;
using System.Reflection;
using System.Linq;
using System;
using System.Collections.Generic;
using FireFormInterfaces;
using System.IO;

namespace LanviLor.Forms2025
{
    [FormType("1095-C")]
    [FormYear((short) 2025)]
    [Print("1095CIRS-2024-OUTPUT-Prtrt-Prt3.pdf")]
    public class Print_1095CIRS_2024_OUTPUT_Prtrt_Prt3 : IPrint, IPhysicalPrint
    {

        /// <summary>
        /// Resource name used to load the template from the executing assembly's manifest.
        /// </summary>
        public const string RESOURCE_NAME = "e57268d2-6ab9-4f5b-9c1d-10e989c4da5a";
        /// <summary>
        /// Slots per page passed to FillFormsData; with 1, each form fills a page alone.
        /// </summary>
        public const int FORMS_PER_PAGE = 1;


        /// <summary>
        /// Returns the objects implementing I_1095_C in input order; others are skipped, and a null
        /// element throws on GetType.
        /// </summary>
        public List<I_1095_C> ExtractOperableItems(List<object> objects)
        {
            Type t = typeof(I_1095_C);
            return objects.Where(q => t.IsAssignableFrom(q.GetType())).Select(q => (I_1095_C)q).ToList();
        }

        public Stream PrintToPDF(List<object> forms, PrintParameters parameters)
        {
            // Throws when the list holds no 1095-C form.
            List<I_1095_C> formsReal = this.ExtractOperableItems(forms);
            if (formsReal.Count == 0)
            {
                throw new Exception("No printable forms found");
            }

            List<List<FieldData>> formList = new List<List<FieldData>>();

            foreach (var item in formsReal)
            {
                // Null for an I_1095_C that is not a _1095_C, which makes ToFieldData throw.
                var extractObj = item as _1095_C;
                List<FieldData> fields = extractObj!.ToFieldData();

                formList.Add(fields);
            }

            // Single FormKind gives each form its own page; other kinds fill pages in input order.
            var tmp = this.FillFormsData(formList, Print_1095CIRS_2024_OUTPUT_Prtrt_Prt3.FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.Single, parameters.DefaultData);

            var assembly = Assembly.GetExecutingAssembly();

            // GetManifestResourceStream returns null if nothing is embedded under this name.
            Stream? stream = assembly.GetManifestResourceStream(RESOURCE_NAME);

            Generate gen = new Generate(stream, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.From);
            foreach (var item in tmp)
            {
                gen.ApplyDataToPage(item);
            }

			// Writes the document to a temp file, reads it back into memory and deletes the file,
			// so the stream returned from position 0 does not depend on disk.
			var path = System.IO.Path.GetTempFileName();
			gen.Save(path);
			var retStream = new System.IO.MemoryStream(System.IO.File.ReadAllBytes(path));
			retStream.Position = 0;
			System.IO.File.Delete(path);
			return retStream;
        }

        /// <summary>
        /// Same steps as PrintToPDF up to Generate, then the saved files go to Render with the
        /// pre-printed offsets.
        /// </summary>
        public void Print(List<object> forms, PrintParameters parameters)
        {
            List<I_1095_C> formsReal = this.ExtractOperableItems(forms);
            if (formsReal.Count == 0)
            {
                throw new Exception("No printable forms found");
            }

            List<List<FieldData>> formList = new List<List<FieldData>>();

            foreach (var item in formsReal)
            {
                var extractObj = item as _1095_C;
                List<FieldData> fields = extractObj!.ToFieldData();

                formList.Add(fields);
            }

            var tmp = this.FillFormsData(formList, Print_1095CIRS_2024_OUTPUT_Prtrt_Prt3.FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.Single, parameters.DefaultData);

            var assembly = Assembly.GetExecutingAssembly();

            Stream? stream = assembly.GetManifestResourceStream(RESOURCE_NAME);

            Generate gen = new Generate(stream, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.From);
            foreach (var item in tmp)
            {
                gen.ApplyDataToPage(item);
            }

            var files = gen.SaveToFiles();

            Render rend = new Render(files, parameters.PrePrintedOffset, parameters.PrePrintedSizeOffset);
            rend.PrintPdf();
        }

        /// <summary>
        /// Returns one FieldData list per page. Fields are cloned before a name containing "#" gets
        /// the slot number appended, so the input lists are not renamed.
        /// </summary>
        private List<List<FieldData>> FillFormsData(List<List<FieldData>> data, int numberOfFormsPerPage, bool sameRecipientPerPage, List<FieldData> defaultData)
        {
            List<List<FieldData>> ret = new List<List<FieldData>>();
            if (sameRecipientPerPage)
            {

                foreach (var item in data)
                {
                    List<FieldData> formsPerPage = new List<FieldData>();
                    // One pass per slot, each copying the whole form; with one slot every "#" name
                    // gets "1".
                    for (int i = 1; i <= numberOfFormsPerPage; i++)
                    {
                        // Look for the fields that were duplicated
                        foreach (var field in item)
                        {
                            // Clone the field data and add the form number to the name
                            var newField = field.Clone();
                            // These are the fields that are duplicated per form, they need to be updated
                            if (newField.Name.Contains("#"))
                            {
                                newField.Name = newField.Name + i.ToString();
                            }
                            formsPerPage.Add(newField);
                        }
                        if (defaultData.Count > 0)
                        {
                            // Adds the full default list for each slot, unfiltered.
                            formsPerPage.AddRange(defaultData);
                        }
                    }
                    ret.Add(formsPerPage);
                }
            }
            else
            {
                // Slot number of the next form on the current page, from 1.
                int formNo = 1;
                List<FieldData> singlePage = new List<FieldData>();
                foreach (var item in data)
                {
                    foreach (var field in item)
                    {
                        var newField = field.Clone();
                        if (newField.Name.Contains("#"))
                        {
                            newField.Name = newField.Name + formNo.ToString();
                        }
                        singlePage.Add(newField);
                    }
                    if (defaultData.Count > 0)
                    {
                        // Only default fields whose names end in the slot number are taken; for
                        // slot 1, any name ending in "1".
                        var defData = defaultData.Where(q => q.Name.EndsWith(formNo.ToString())).ToList();
                        singlePage.AddRange(defData);
                    }

                    // With one form per page this holds for each form: the page is stored, formNo
                    // is reset to 0 and raised back to 1 below, so four forms make four pages.
                    if (formNo >= numberOfFormsPerPage)
                    {
                        ret.Add(singlePage);
                        formNo = 0;
                        singlePage = new List<FieldData>();
                    }
                    formNo++;
                }
                // Stores a last page that did not fill up; with one slot per page it is empty
                // here.
                if (singlePage.Count > 0)
                {
                    ret.Add(singlePage);
                }

            }
            return ret;
        }
    }
}
