/*
 * Fills an embedded PDF template with 1099-G data, three forms to a page, and returns it as a
 * stream or prints it. PrintToPDF and Print share one sequence: they select the 1099-G items, turn
 * each into field values, group those values into page lists with FillFormsData, and apply each
 * list to a Generate instance made from the template. They differ only in whether the generator's
 * output is copied into memory or passed to Render for printing.
 */
using FireFormCode;
using FireFormInterfaces;
using FireFormInterfaces.Forms2025;
using System;
using System.Collections.Concurrent;
using System.Collections.Generic;
using System.Data.Common;
using System.Data.SqlClient;
using System.IO;
using System.Linq;
using System.Reflection;

namespace LanviLor.Forms2025
{
    [FormType("1099-G")]
    [FormYear((short)2025)]
    [Print("5158-1099G-2024-Copy2-1-Output.pdf")]
    public class Print_5158_1099G_2024_Copy2_1_Output : IPrint, IPhysicalPrint
    {
        /// <summary>
        /// Manifest resource name of the template; a name with no exact embedded match makes
        /// GetManifestResourceStream return null.
        /// </summary>
        public const string RESOURCE_NAME = "2d0e0581-155b-4c64-ada0-15447cefded6";
        /// <summary>
        /// Slots on each template page, used by FillFormsData as the count of copies per recipient
        /// and as the page group size.
        /// </summary>
        public const int FORMS_PER_PAGE = 3;
        /// <summary>
        /// Filters to objects whose runtime type is or implements I_1099_G, keeping their order and
        /// silently ignoring the rest.
        /// </summary>
        public List<I_1099_G> ExtractOperableItems(List<object> objects)
        {
            var type = typeof(I_1099_G);
            return objects.Where(q => type.IsAssignableFrom(q.GetType())).Select(q => (I_1099_G)q).ToList();
        }

        public Stream PrintToPDF(List<object> forms, PrintParameters parameters)
        {
            var f = ExtractOperableItems(forms);
            if (f.Count == 0)
            {
                throw new Exception("No printable forms found");
            }

            List<List<FieldData>> data = new List<List<FieldData>>();
            foreach (var form in f)
            {
                // ToFieldData is called through the concrete RalriTo.Forms2025._1099_G class, so
                // each item has to be that class, not merely an I_1099_G.
                var form1099G = form as RalriTo.Forms2025._1099_G;
                var fd = form1099G.ToFieldData();
                data.Add(fd);
            }

            var fdd = FillFormsData(data, FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.SameRecipientPerPage, parameters.DefaultData);

            Assembly assembly = Assembly.GetExecutingAssembly();
            var resourceStream = assembly.GetManifestResourceStream(RESOURCE_NAME);
            Generate generator = new Generate(resourceStream, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.SSN);

            foreach (var ff in fdd)
            {
                generator.ApplyDataToPage(ff);
            }

            // Output passes through a temp file because Generate saves to a path; its bytes are
            // copied to a MemoryStream and the file is removed, leaving the caller owner of the
            // stream.
            var tempPath = Path.GetTempFileName();
            generator.Save(tempPath);
            var stream = new MemoryStream(File.ReadAllBytes(tempPath));
            stream.Position = 0;
            File.Delete(tempPath);
            return stream;
        }

        /// <summary>
        /// Prepares pages exactly as PrintToPDF does, then passes the saved files and the
        /// pre-printed position and size offsets to Render instead of returning a stream.
        /// </summary>
        public void Print(List<object> forms, PrintParameters parameters)
        {
            var f = ExtractOperableItems(forms);
            if (f.Count == 0)
            {
                throw new Exception("No printable forms found");
            }

            List<List<FieldData>> data = new List<List<FieldData>>();
            foreach (var form in f)
            {
                var form1099G = form as RalriTo.Forms2025._1099_G;
                var fd = form1099G.ToFieldData();
                data.Add(fd);
            }

            var fdd = FillFormsData(data, FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.SameRecipientPerPage, parameters.DefaultData);

            Assembly assembly = Assembly.GetExecutingAssembly();
            var resourceStream = assembly.GetManifestResourceStream(RESOURCE_NAME);
            Generate generator = new Generate(resourceStream, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.SSN);

            foreach (var ff in fdd)
            {
                generator.ApplyDataToPage(ff);
            }

            var tempFiles = generator.SaveToFiles();
            var render = new Render(tempFiles, parameters.PrePrintedOffset, parameters.PrePrintedSizeOffset);
            render.PrintPdf();
        }
        /// <summary>
        /// Maps one field list per form onto one list per page. Every field is cloned, and a name
        /// containing "#" gains the slot number, so "Name#" in slot 3 becomes "Name#3"; other names
        /// stay as they are.
        /// </summary>
        private List<List<FieldData>> FillFormsData(List<List<FieldData>> data, int numberOfFormsPerPage, bool sameRecipientPerPage, List<FieldData> defaultData)
        {
            List<List<FieldData>> output = new List<List<FieldData>>();
            // In per-recipient mode each form fills all three slots of its own page, and the full
            // defaultData list is appended once per copy.
            if (sameRecipientPerPage)
            {
                foreach (var list in data)
                {
                    var page = new List<FieldData>();
                    for (int i = 1; i <= numberOfFormsPerPage; i++)
                    {
                        foreach (var item in list)
                        {
                            var clone = item.Clone();
                            if (clone.Name.Contains("#"))
                            {
                                clone.Name = clone.Name + i.ToString();
                            }
                            page.Add(clone);
                        }
                        if(defaultData.Count > 0)
                        {
                            page.AddRange(defaultData);
                        }
                    }
                    output.Add(page);
                }
            }
            else
            {
                var formNo = 1;
                var list = new List<FieldData>();
                foreach (var formList in data)
                {
                    foreach (var item in formList)
                    {
                        var clone = item.Clone();
                        if (clone.Name.Contains("#"))
                        {
                            clone.Name = clone.Name + formNo.ToString();
                        }
                        list.Add(clone);
                    }
                    if (defaultData.Count > 0)
                    {
                        // Adds only the default fields whose name ends with the current slot
                        // number, so each slot gets its own defaults.
                        var defaultDataList = defaultData.Where(q => q.Name.EndsWith(formNo.ToString())).ToList();
                        list.AddRange(defaultDataList);

                    }
                    // When slot 3 is filled the page is emitted, and formNo goes back to 1 after
                    // the increment; 5 forms give pages with forms 1–3 and 4–5, forms 4 and 5
                    // taking slots 1 and 2.
                    if (formNo >= numberOfFormsPerPage)
                    {
                        output.Add(list);
                        formNo = 0;
                        list = new List<FieldData>();
                    }
                    formNo++;
                }
                // Emits the trailing partial page; when the form count divides by three the list
                // is empty here and is skipped.
                if (list.Count > 0)
                {
                    output.Add(list);
                }
            }
            return output;
        }
    }
}
