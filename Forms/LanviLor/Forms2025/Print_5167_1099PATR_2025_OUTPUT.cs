/*
 * Places 1099-PATR forms onto an embedded PDF template, three slots per page. Input objects are
 * filtered to I_1099_PATR, each becomes a field list, and FillFormsData groups the lists into
 * page-sized field sets. The field sets are applied one at a time to a Generate built from the
 * template stream. PrintToPDF returns the saved PDF as a memory stream, while Print hands the
 * saved files to Render with the pre-printed offsets.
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
    /// Tagged with the form type, tax year and template file it fills; three forms fit on a page.
    /// </summary>
    [FormType("1099-PATR")]
    [FormYear(2025)]
    [Print("5167-1099PATR-2025-OUTPUT.pdf")]
    public class Print_5167_1099PATR_2025_OUTPUT : IPrint, IPhysicalPrint
    {
        /// <summary>
        /// Resource name used to load the embedded template; it must equal the name the template is
        /// embedded under.
        /// </summary>
        public const string RESOURCE_NAME = "34844cb1-608c-479a-8632-8870619b1c3e";
        /// <summary>
        /// Number of slots per page. Seven non-recipient forms give three pages holding 3, 3 and 1
        /// forms.
        /// </summary>
        public const int FORMS_PER_PAGE = 3;

        /// <summary>
        /// Filters by runtime type against I_1099_PATR and keeps input order.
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
            // Stops before the template is opened or any file is written when no object matches.
            if(items.Count == 0) { throw new Exception("No printable forms found");}

            var formsData = new List<List<FieldData>>();
            foreach(var item in items)
            {
                var form = item as _1099_PATR;
                var fieldData = form.ToFieldData();
                formsData.Add(fieldData!);
            }

            // Recipient kind gives each form a full page of three identical slots; other kinds
            // place successive forms in successive slots.
            var duplicateFormsData = FillFormsData(formsData, FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.Recipient, parameters.DefaultData);
            
            var assembly = System.Reflection.Assembly.GetExecutingAssembly();
            var stream = assembly.GetManifestResourceStream(RESOURCE_NAME);
            
            // Generate is built from the template stream, the draft flag, and whether the print
            // type is PreProcessed.
            var generate = new Generate(stream!, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.PreProcessed);

            foreach (var duplicateFormData in duplicateFormsData)
            {
                generate.ApplyDataToPage(duplicateFormData);
            }

            // Save needs a path, so output goes through a temp file that is read back, deleted,
            // and returned as a rewound memory stream.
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

            // Saved files are rendered for printing using the pre-printed position and size
            // offsets.
            var files = generate.SaveToFiles();
            var render = new Render(files, parameters.PrePrintedOffset, parameters.PrePrintedSizeOffset);
            render.PrintPdf();
        }

        /// <summary>
        /// Groups form field lists into page field lists. Slots are numbered from 1, and names with
        /// '#' are tagged with their slot so each slot's fields stay distinct on the page.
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
                            // "X#" becomes "X#2" in slot 2; fields without '#' are repeated under
                            // the same name for every slot.
                            if (cloned.Name.Contains('#')) cloned.Name += formNo;
                            group.Add(cloned);
                        }

                        if (defaultData.Count > 0)
                        {
                            // The full default list is added once per slot, three times per page,
                            // as the same objects.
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
                        // Only defaults ending in the slot number are added, so slot 3 gets names
                        // ending in "3".
                        var defaults = defaultData.Where(q => q.Name.EndsWith(formNo.ToString())).ToList();
                        group.AddRange(defaults);
                    }

                    // After the third form the page is stored and formNo is set to 0, so the
                    // increment makes the next form slot 1.
                    if (formNo >= numberOfFormsPerPage)
                    {
                        result.Add(group);
                        formNo = 0;
                        group = new List<FieldData>();
                    }
                    formNo++;
                }
                // Adds the last page when forms run out before its slots are filled, such as the
                // single seventh form.
                if(group.Count > 0) result.Add(group);
            }

            return result;
        }
    }
}
