/*
 * Fills an embedded PDF template with 1095-C form data and either returns the result as a stream
 * or renders it. Input objects are filtered to I_1095_C, each is flattened to FieldData through
 * ToFieldData, and FillFormsData splits the lists into page lists, appending slot numbers to names
 * containing "#" and mixing in default fields. Generate applies each page list in turn; PrintToPDF
 * saves via a temp file into memory, and Print passes Generate's saved files to Render. Each call
 * builds its own objects, so nothing carries over.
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
    [Print("1095CIRS-2024-OUTPUT-Lndscp.pdf")]
    public class Print_1095CIRS_2024_OUTPUT_Lndscp : IPrint, IPhysicalPrint
    {

        /// <summary>
        /// Name of the embedded template resource read from the executing assembly.
        /// </summary>
        public const string RESOURCE_NAME = "4fd3c58e-c059-4ebb-a8d3-fd35bcbe1c80";
        /// <summary>
        /// One form per page, so each repeated field gets the suffix "1".
        /// </summary>
        public const int FORMS_PER_PAGE = 1;


        /// <summary>
        /// Filters by runtime type assignability to I_1095_C and keeps input order; a null element
        /// makes GetType throw.
        /// </summary>
        public List<I_1095_C> ExtractOperableItems(List<object> objects)
        {
            Type t = typeof(I_1095_C);
            return objects.Where(q => t.IsAssignableFrom(q.GetType())).Select(q => (I_1095_C)q).ToList();
        }

        public Stream PrintToPDF(List<object> forms, PrintParameters parameters)
        {
            // Throws when no input object is a 1095-C form.
            List<I_1095_C> formsReal = this.ExtractOperableItems(forms);
            if (formsReal.Count == 0)
            {
                throw new Exception("No printable forms found");
            }

            List<List<FieldData>> formList = new List<List<FieldData>>();

            foreach (var item in formsReal)
            {
                // The as cast gives null for other I_1095_C types, and ToFieldData on it then
                // throws.
                var extractObj = item as _1095_C;
                List<FieldData> fields = extractObj!.ToFieldData();

                formList.Add(fields);
            }

            // True for FormKind Single, which puts each form on a page by itself.
            var tmp = this.FillFormsData(formList, Print_1095CIRS_2024_OUTPUT_Lndscp.FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.Single, parameters.DefaultData);

            var assembly = Assembly.GetExecutingAssembly();

            // Null when no resource is embedded under RESOURCE_NAME.
            Stream? stream = assembly.GetManifestResourceStream(RESOURCE_NAME);

            Generate gen = new Generate(stream, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.From);
            foreach (var item in tmp)
            {
                gen.ApplyDataToPage(item);
            }

			// Save needs a file path; the bytes are copied into memory and the position reset to
			// 0, so the temp file can be deleted before returning.
			var path = System.IO.Path.GetTempFileName();
			gen.Save(path);
			var retStream = new System.IO.MemoryStream(System.IO.File.ReadAllBytes(path));
			retStream.Position = 0;
			System.IO.File.Delete(path);
			return retStream;
        }

        /// <summary>
        /// Runs the same page preparation, then saves to files and hands them to Render along with
        /// the pre-printed offsets.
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

            var tmp = this.FillFormsData(formList, Print_1095CIRS_2024_OUTPUT_Lndscp.FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.Single, parameters.DefaultData);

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
        /// Builds one FieldData list per page from cloned fields, so the caller's lists are left as
        /// they are. A clone whose name contains "#" gets its slot number appended.
        /// </summary>
        private List<List<FieldData>> FillFormsData(List<List<FieldData>> data, int numberOfFormsPerPage, bool sameRecipientPerPage, List<FieldData> defaultData)
        {
            List<List<FieldData>> ret = new List<List<FieldData>>();
            if (sameRecipientPerPage)
            {

                foreach (var item in data)
                {
                    List<FieldData> formsPerPage = new List<FieldData>();
                    // Repeats the form for each slot; with FORMS_PER_PAGE 1 there is one pass and
                    // the suffix is "1".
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
                            // All default fields are added in this branch, whatever their names
                            // end with.
                            formsPerPage.AddRange(defaultData);
                        }
                    }
                    ret.Add(formsPerPage);
                }
            }
            else
            {
                // Slot counter for the page being filled, starting at 1.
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
                        // Picks default fields whose names end in the current slot number as text.
                        var defData = defaultData.Where(q => q.Name.EndsWith(formNo.ToString())).ToList();
                        singlePage.AddRange(defData);
                    }

                    // Closes the page when the last slot is filled; formNo goes to 0 so the
                    // increment restores it to 1. With one form per page each form gets its own
                    // page.
                    if (formNo >= numberOfFormsPerPage)
                    {
                        ret.Add(singlePage);
                        formNo = 0;
                        singlePage = new List<FieldData>();
                    }
                    formNo++;
                }
                // Keeps a final page left partly filled; with one form per page nothing remains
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
