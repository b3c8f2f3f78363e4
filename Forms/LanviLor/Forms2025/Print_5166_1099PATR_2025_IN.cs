/*
 * Turns 1099-PATR form objects into filled pages of a PDF template embedded in the assembly, with
 * one form per page. Both public methods follow the same path. ExtractOperableItems filters the
 * input, each form becomes a field list, FillFormsData groups those lists into per-page sets, and
 * a Generate built from the template stream gets one ApplyDataToPage call per set. PrintToPDF
 * returns the result as an in-memory stream, while Print saves it to files and hands them to
 * Render with the pre-printed offsets.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using RalriTo.Forms2025;
using FireFormInterfaces;
using FireFormInterfaces.Forms2025;

namespace LanviLor.Forms2025
{
    /// <summary>
    /// Tagged with the form type, tax year and template file it prints; each page holds a single
    /// form.
    /// </summary>
    [FormType("1099-PATR")]
    [FormYear(2025)]
    [Print("5166-1099PATR-2025-IN.pdf")]
    public class Print_5166_1099PATR_2025_IN : IPrint, IPhysicalPrint
    {
        /// <summary>
        /// Name passed to GetManifestResourceStream to load the PDF template; it must match the
        /// name the template is embedded under.
        /// </summary>
        public const string RESOURCE_NAME = "c663604a-fe43-4577-80ff-cdb12a774711";
        /// <summary>
        /// Passed to FillFormsData as the slot count; with 1, every form gets its own page and
        /// every '#' field name gains the suffix 1.
        /// </summary>
        public const int FORMS_PER_PAGE = 1;

        /// <summary>
        /// Keeps only objects whose runtime type implements I_1099_PATR, in input order; an empty
        /// result makes both print methods throw.
        /// </summary>
        public List<I_1099_PATR> ExtractOperableItems(List<object> objects)
        {
            var type = typeof(I_1099_PATR);
            return objects
                .Where(q => type.IsAssignableFrom(q.GetType()))
                .Select(q => q as I_1099_PATR)
                .ToList();
        }

        public Stream PrintToPDF(List<object> forms, PrintParameters parameters)
        {
            var items = ExtractOperableItems(forms);
            // Throwing here means no template is loaded and no file is written when nothing
            // matches.
            if(items.Count == 0) { throw new Exception("No printable forms found");}

            var formsData = new List<List<FieldData>>();
            foreach(var item in items)
            {
                var form = item as _1099_PATR;
                var fieldData = form.ToFieldData();
                formsData.Add(fieldData!);
            }

            // Recipient copies repeat each form's fields across every slot of its own page, and
            // other kinds pack consecutive forms onto shared pages; with one slot both give one
            // page per form.
            var duplicateFormsData = FillFormsData(formsData, FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.Recipient, parameters.DefaultData);
            
            var assembly = System.Reflection.Assembly.GetExecutingAssembly();
            var stream = assembly.GetManifestResourceStream(RESOURCE_NAME);
            
            // Generate receives the draft flag and whether the print type is PreProcessed along
            // with the template stream.
            var generate = new Generate(stream!, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.PreProcessed);

            foreach (var duplicateFormData in duplicateFormsData)
            {
                generate.ApplyDataToPage(duplicateFormData);
            }

            // Generate saves to a path, so the PDF goes through a temp file that is read into
            // memory and deleted; the stream is rewound so callers read from the start.
            var tempFilePath = Path.GetTempFileName();
            generate.Save(tempFilePath);
            
            var memoryStream = new MemoryStream(File.ReadAllBytes(tempFilePath));
            memoryStream.Position = 0;
            File.Delete(tempFilePath);
            return memoryStream;
        }

        public void Print(List<object> forms, PrintParameters parameters)
        {
            var items = ExtractOperableItems(forms);
            if(items.Count == 0) { throw new System.Exception("No printable forms found"); }
            
            var formsData = new List<List<FieldData>>();
            foreach (var item in items)
            {
                var form = item as _1099_PATR;
                var fieldData = form.ToFieldData();
                formsData.Add(fieldData!);
            }

            var duplicateFormsData =
                FillFormsData(formsData, FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.Recipient, parameters.DefaultData);
            
            var assembly = System.Reflection.Assembly.GetExecutingAssembly();
            var stream = assembly.GetManifestResourceStream(RESOURCE_NAME);
            
            var generate =
                new Generate(stream!, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.PreProcessed);
            
            foreach (var duplicateFormData in duplicateFormsData)
            {
                generate.ApplyDataToPage(duplicateFormData);
            }

            // The output stays as files here and goes to Render with the pre-printed position and
            // size offsets.
            var files = generate.SaveToFiles();
            var render = new Render(files, parameters.PrePrintedOffset, parameters.PrePrintedSizeOffset);
            render.PrintPdf();
        }

        /// <summary>
        /// Builds one field list per page, either filling every slot with the same form or filling
        /// slots with successive forms and closing a page after numberOfFormsPerPage of them.
        /// </summary>
        private List<List<FieldData>> FillFormsData(List<List<FieldData>> data, int numberOfFormsPerPage,
            bool sameRecipientPerPage, List<FieldData> defaultData)
        {
            var result = new List<List<FieldData>>();
            if (sameRecipientPerPage)
            {
                foreach (var formData in data)
                {
                    var group = new List<FieldData>();
                    for (var formNo = 1; formNo <= numberOfFormsPerPage; formNo++)
                    {
                        foreach (var fieldData in formData)
                        {
                            var cloned = fieldData.Clone();
                            // Names containing '#' get the slot number appended, so "X#" becomes
                            // "X#1"; other names are added unchanged for each slot.
                            if (cloned.Name.Contains('#')) cloned.Name += formNo;
                            group.Add(cloned);
                        }

                        if (defaultData.Count > 0)
                        {
                            // The whole default list is added once per slot, as the same objects
                            // rather than clones.
                            group.AddRange(defaultData);
                        }
                    }
                    result.Add(group);
                }
            }
            else
            {
                var formNo = 1;
                var group = new List<FieldData>();
                foreach (var formData in data)
                {
                    foreach (var fieldData in formData)
                    {
                        var cloned = fieldData.Clone();
                        if (cloned.Name.Contains('#')) cloned.Name += formNo;
                        group.Add(cloned);
                    }

                    if (defaultData.Count > 0)
                    {
                        // Only defaults whose names end with the current slot number are added, so
                        // slot 1 takes names ending in "1".
                        var defaults = defaultData.Where(q => q.Name.EndsWith(formNo.ToString())).ToList();
                        group.AddRange(defaults);
                    }

                    // At the per-page limit the page is stored and formNo is set to 0, so the
                    // increment below restarts it at 1.
                    if (formNo >= numberOfFormsPerPage)
                    {
                        result.Add(group);
                        formNo = 0;
                        group = new List<FieldData>();
                    }
                    formNo++;
                }
                // Keeps a final page that holds fewer forms than the limit; with one slot per page
                // the group is always empty by this point.
                if(group.Count > 0) result.Add(group);
            }

            return result;
        }
    }
}
