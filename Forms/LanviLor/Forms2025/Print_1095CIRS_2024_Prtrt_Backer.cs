/*
 * Fills an embedded 1095-C PDF template and returns it as a stream or sends it to a renderer.
 * Objects implementing I_1095_C are extracted, each becomes a FieldData list, and FillFormsData
 * turns these into page lists, appending slot numbers to names containing "#" and adding default
 * fields. Generate applies the page lists in order; PrintToPDF copies the saved result from a temp
 * file into memory, and Print passes Generate's saved files to Render. Because FORMS_PER_PAGE is 0
 * here, the two FormKind branches give different page contents.
 */
using RalriTo.Data;
using RalriTo.Forms2025;
using FireFormInterfaces;
using FireFormInterfaces.Forms2025;
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Reflection;

namespace LanviLor.Forms2025
{
    [FormType("1095-C")]
    [FormYear((short) 2025)]
    [Print("1095CIRS-2024-Prtrt-Backer.pdf")]
    public class Print_1095CIRS_2024_Prtrt_Backer : IPrint, IPhysicalPrint
    {

        /// <summary>
        /// Manifest resource name of the template in the executing assembly.
        /// </summary>
        public const string RESOURCE_NAME = "69531490-c073-4fc4-ba2e-466d576f18f9";
        /// <summary>
        /// With 0, the Single branch of FillFormsData yields an empty field list per form, while
        /// the other branch still closes a page after each form.
        /// </summary>
        public const int FORMS_PER_PAGE = 0;


        /// <summary>
        /// Keeps objects whose runtime type implements I_1095_C, in order; a null element throws on
        /// GetType.
        /// </summary>
        public List<I_1095_C> ExtractOperableItems(List<object> objects)
        {
            Type t = typeof(I_1095_C);
            return objects.Where(q => t.IsAssignableFrom(q.GetType())).Select(q => (I_1095_C)q).ToList();
        }

        public Stream PrintToPDF(List<object> forms, PrintParameters parameters)
        {
            // Throws when no 1095-C form is among the inputs.
            List<I_1095_C> formsReal = this.ExtractOperableItems(forms);
            if (formsReal.Count == 0)
            {
                throw new Exception("No printable forms found");
            }

            List<List<FieldData>> formList = new List<List<FieldData>>();

            foreach (var item in formsReal)
            {
                // Null for an I_1095_C of another type, and the next line then throws.
                var extractObj = item as _1095_C;
                List<FieldData> fields = extractObj!.ToFieldData();

                formList.Add(fields);
            }

            // Single FormKind selects the branch that loops over slots, which here does not run.
            var tmp = this.FillFormsData(formList, Print_1095CIRS_2024_Prtrt_Backer.FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.Single, parameters.DefaultData);

            var assembly = Assembly.GetExecutingAssembly();

            // Null when no resource matches RESOURCE_NAME.
            Stream? stream = assembly.GetManifestResourceStream(RESOURCE_NAME);

            Generate gen = new Generate(stream, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.From);
            foreach (var item in tmp)
            {
                gen.ApplyDataToPage(item);
            }

			// Save takes a path, so the file is read back into a MemoryStream rewound to 0 and the
			// temp file deleted before returning.
			var path = System.IO.Path.GetTempFileName();
			gen.Save(path);
			var retStream = new System.IO.MemoryStream(System.IO.File.ReadAllBytes(path));
			retStream.Position = 0;
			System.IO.File.Delete(path);
			return retStream;
        }

        /// <summary>
        /// Prepares the pages the same way, then saves to files and renders them with the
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

            var tmp = this.FillFormsData(formList, Print_1095CIRS_2024_Prtrt_Backer.FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.Single, parameters.DefaultData);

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
        /// Returns one FieldData list per page built from cloned fields; clones with "#" in the
        /// name get the slot number appended.
        /// </summary>
        private List<List<FieldData>> FillFormsData(List<List<FieldData>> data, int numberOfFormsPerPage, bool sameRecipientPerPage, List<FieldData> defaultData)
        {
            List<List<FieldData>> ret = new List<List<FieldData>>();
            if (sameRecipientPerPage)
            {

                foreach (var item in data)
                {
                    List<FieldData> formsPerPage = new List<FieldData>();
                    // With numberOfFormsPerPage 0 the loop runs from 1 to 0, never executes, and
                    // the page list below stays empty, without default fields.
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
                            formsPerPage.AddRange(defaultData);
                        }
                    }
                    ret.Add(formsPerPage);
                }
            }
            else
            {
                // Slot counter for the current page, starting at 1.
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
                        // Default fields whose names end in the slot number; with formNo 1, names
                        // ending in "1".
                        var defData = defaultData.Where(q => q.Name.EndsWith(formNo.ToString())).ToList();
                        singlePage.AddRange(defData);
                    }

                    // Since 1 >= 0, each form closes its page; formNo goes to 0 and the increment
                    // returns it to 1, so every form is numbered slot 1.
                    if (formNo >= numberOfFormsPerPage)
                    {
                        ret.Add(singlePage);
                        formNo = 0;
                        singlePage = new List<FieldData>();
                    }
                    formNo++;
                }
                // A leftover page; with FORMS_PER_PAGE 0 it is always empty here.
                if (singlePage.Count > 0)
                {
                    ret.Add(singlePage);
                }

            }
            return ret;
        }
    }
}
