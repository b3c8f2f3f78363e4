/*
 * Fills an embedded PDF template with 1099-G data and either returns it as an in-memory PDF or
 * prints it. FORMS_PER_PAGE is zero, so FillFormsData yields one page per form. Both entry points
 * filter the input to 1099-G items, convert each to field values, group those values into pages,
 * and apply each page to a Generate instance built from the template. PrintToPDF then saves to a
 * stream, while Print renders temporary files.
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
    [Print("5157-1099G-2025-Backer.pdf")]
    public class Print_5157_1099G_2025_Backer : IPrint, IPhysicalPrint
    {
        /// <summary>
        /// Manifest resource name of the template; GetManifestResourceStream gives null when no
        /// embedded resource matches it exactly.
        /// </summary>
        public const string RESOURCE_NAME = "37b84063-0613-400d-a641-a1ad75ac9095";
        /// <summary>
        /// Zero slots: in per-recipient mode FillFormsData's copy loop never runs, so each page
        /// list is empty, and in packing mode every form fills a page by itself.
        /// </summary>
        public const int FORMS_PER_PAGE = 0;
        /// <summary>
        /// Returns, in input order, the objects assignable to I_1099_G, cast to it; anything else
        /// is skipped silently.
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
                // ToFieldData is reached through the concrete RalriTo.Forms2025._1099_G class, so
                // items must be of that class rather than another I_1099_G type.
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

            // The generator writes to a file path, so the PDF is saved to a temp file, read into a
            // MemoryStream, and the file deleted before the stream is returned to the caller.
            var tempPath = Path.GetTempFileName();
            generator.Save(tempPath);
            var stream = new MemoryStream(File.ReadAllBytes(tempPath));
            stream.Position = 0;
            File.Delete(tempPath);
            return stream;
        }

        /// <summary>
        /// Shares PrintToPDF's preparation but hands the saved files to Render along with the
        /// pre-printed position and size offsets and returns nothing.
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
        /// Produces one field list per page from one list per form. Fields are cloned first, and
        /// names containing "#" get the slot number appended, for example "Name#" becoming
        /// "Name#1".
        /// </summary>
        private List<List<FieldData>> FillFormsData(List<List<FieldData>> data, int numberOfFormsPerPage, bool sameRecipientPerPage, List<FieldData> defaultData)
        {
            List<List<FieldData>> output = new List<List<FieldData>>();
            if (sameRecipientPerPage)
            {
                foreach (var list in data)
                {
                    var page = new List<FieldData>();
                    // With numberOfFormsPerPage at 0 this loop does not execute, so neither form
                    // fields nor defaultData reach the page, yet one page per form is still added.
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
                        // Picks only the default fields whose name ends with the slot number; with
                        // zero slots that number is always 1.
                        var defaultDataList = defaultData.Where(q => q.Name.EndsWith(formNo.ToString())).ToList();
                        list.AddRange(defaultDataList);

                    }
                    // formNo starts at 1, which already meets a limit of 0, so each form is
                    // flushed alone, formNo resets to 1, and every "#" field gets suffix 1.
                    if (formNo >= numberOfFormsPerPage)
                    {
                        output.Add(list);
                        formNo = 0;
                        list = new List<FieldData>();
                    }
                    formNo++;
                }
                // After each form is flushed the list is empty, so with zero slots nothing is
                // added here; this only keeps a partial last page when the limit is positive.
                if (list.Count > 0)
                {
                    output.Add(list);
                }
            }
            return output;
        }
    }
}
