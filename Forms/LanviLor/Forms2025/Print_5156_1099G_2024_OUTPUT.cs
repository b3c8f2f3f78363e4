/*
 * Fills an embedded PDF template with 1099-G data, three forms to a page, and either returns the
 * result as an in-memory PDF or sends it to a printer. Both entry points follow the same path:
 * they filter the input to 1099-G items, turn each item into field values, group those values into
 * pages with FillFormsData, and apply each page to a Generate instance. Only the final step
 * differs: PrintToPDF saves to a stream, while Print renders for printing.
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
    [Print("5156-1099G-2024-OUTPUT.pdf")]
    public class Print_5156_1099G_2024_OUTPUT : IPrint, IPhysicalPrint
    {
        /// <summary>
        /// Manifest resource name of the template; GetManifestResourceStream returns null if no
        /// embedded resource has exactly this name.
        /// </summary>
        public const string RESOURCE_NAME = "d7c66115-82c8-494d-8a1c-3a15113199dc";
        /// <summary>
        /// Slots on one template page; FillFormsData uses this both as the number of copies per
        /// recipient and as the size of each page group.
        /// </summary>
        public const int FORMS_PER_PAGE = 3;
        /// <summary>
        /// Keeps, in input order, only objects whose runtime type is or implements I_1099_G; other
        /// objects are dropped without error.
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
                // ToFieldData is called on the concrete RalriTo.Forms2025._1099_G class, so each
                // item must be that class and not just any I_1099_G.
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

            // Generate saves to a path, so the output goes through a temp file whose bytes are
            // copied into memory before the file is deleted; the caller owns only the returned
            // stream.
            var tempPath = Path.GetTempFileName();
            generator.Save(tempPath);
            var stream = new MemoryStream(File.ReadAllBytes(tempPath));
            stream.Position = 0;
            File.Delete(tempPath);
            return stream;
        }

        /// <summary>
        /// Same preparation as PrintToPDF, but the generated files go to Render with the
        /// pre-printed position and size offsets instead of being returned.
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
        /// Turns one field list per form into one list per page. Each field is cloned, and a name
        /// containing "#" gets its slot number appended, so "Name#" becomes "Name#2" in slot 2;
        /// other names are copied unchanged.
        /// </summary>
        private List<List<FieldData>> FillFormsData(List<List<FieldData>> data, int numberOfFormsPerPage, bool sameRecipientPerPage, List<FieldData> defaultData)
        {
            List<List<FieldData>> output = new List<List<FieldData>>();
            // Per-recipient mode gives each form its own page, filled with copies in slots 1 to 3,
            // and appends the whole defaultData list after every copy.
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
                        // Only default fields whose name ends with the current slot number are
                        // added, which gives each slot its own defaults.
                        var defaultDataList = defaultData.Where(q => q.Name.EndsWith(formNo.ToString())).ToList();
                        list.AddRange(defaultDataList);

                    }
                    // A full page is flushed, and formNo returns to 1 after the increment below;
                    // with 7 forms the pages hold forms 1–3, 4–6 and 7, and form 7 takes slot 1.
                    if (formNo >= numberOfFormsPerPage)
                    {
                        output.Add(list);
                        formNo = 0;
                        list = new List<FieldData>();
                    }
                    formNo++;
                }
                // Keeps the last, partly filled page; with a multiple of three forms the list is
                // empty at this point and nothing is added.
                if (list.Count > 0)
                {
                    output.Add(list);
                }
            }
            return output;
        }
    }
}
