/*
 * Fills an embedded PDF template with 5498 form data and either returns the filled PDF as a stream
 * or prints it. PrintToPDF and Print share the same path. They filter the input to IForm5498
 * items, turn each into a FieldData list, group those lists into per-page lists with
 * FillFormsData, and apply each page to a Generate built over the template resource. Only the last
 * step differs: PrintToPDF round-trips through a temporary file into memory, while Print hands the
 * saved files to Render with the pre-printed offsets.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Text.RegularExpressions;
using FireFormCode;
using System.Collections.Concurrent;
using System.Data.SqlClient;

using RalriTo.Forms2026;
using FireFormInterfaces;
using FireFormInterfaces.Forms2026;
namespace LanviLor.Forms2026
{     
    [FormTypeAttribute("5498")]
    [FormYearAttribute(2026)]
    [PrintAttribute("5170-5498-2026-OUTPUT.pdf")]
    public class Print_5170_5498_2026_OUTPUT : IPrint, IPhysicalPrint { 
        /// <summary>
        /// Name of the manifest resource holding the template; GetManifestResourceStream returns
        /// null when no embedded resource has this name.
        /// </summary>
        public const string RESOURCE_NAME = "5be24af5-bb28-43c2-9de2-19a8aed0575e";
        /// <summary>
        /// Slots per page, used as the copy count in visual mode and as the page-break threshold
        /// when grouping, so a grouped page holds at most two forms.
        /// </summary>
        public const int FORMS_PER_PAGE = 2;
        
        public List<IForm5498> ExtractOperableItems(List<object> objects)
        {
            // Keeps, in input order, only objects whose runtime type implements IForm5498;
            // anything else is dropped without error.
            var type = typeof(IForm5498);
            return objects.Where(q => type.IsAssignableFrom(q.GetType())).Select(q => (IForm5498)q).ToList();
        }
        
        public System.IO.Stream PrintToPDF(List<object> forms, PrintParameters parameters)
        {
            var operableForms = ExtractOperableItems(forms);
            
            if (operableForms.Count == 0)
            {
                throw new Exception("No printable forms found");
            }
            
            var data = new List<List<FieldData>>();
            foreach (var f in operableForms)
            {
                // Each kept item becomes one FieldData list, taken from ToFieldData on the
                // concrete Form5498Data type.
                var specificForm = f as Form5498Data;
                var fieldData = specificForm.ToFieldData();
                data.Add(fieldData);
            }
            
            // Fill forms per page data
            var filledData = FillFormsData(data, FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.Visual, parameters.DefaultData);
            
            // Get the embedded PDF form resource
            var thisAssembly = Assembly.GetExecutingAssembly();
            var formStream = thisAssembly.GetManifestResourceStream(RESOURCE_NAME);
            
            // Generate PDF with data
            var generate = new Generate(formStream, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.Normal);
            foreach (var page in filledData)
            {
                generate.ApplyDataToPage(page);
            }
            
            // Return as memory stream
            var tempFile = Path.GetTempFileName();
            // GetTempFileName creates an empty, uniquely named file that Save then writes. The
            // bytes are copied into memory first so the file can be deleted before the stream is
            // returned.
            generate.Save(tempFile);
            var memoryStream = new MemoryStream(File.ReadAllBytes(tempFile));
            memoryStream.Position = 0;
            File.Delete(tempFile);
            
            return memoryStream;
        }
        
        public void Print(List<object> forms, PrintParameters parameters)
        {
            var operableForms = ExtractOperableItems(forms);
            
            if (operableForms.Count == 0)
            {
                throw new Exception("No printable forms found");
            }
            
            var data = new List<List<FieldData>>();
            foreach (var f in operableForms)
            {
                var specificForm = f as Form5498Data;
                var fieldData = specificForm.ToFieldData();
                data.Add(fieldData);
            }
            
            // Fill forms per page data
            var filledData = FillFormsData(data, FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.Visual, parameters.DefaultData);
            
            // Get the embedded PDF form resource
            var thisAssembly = Assembly.GetExecutingAssembly();
            var formStream = thisAssembly.GetManifestResourceStream(RESOURCE_NAME);
            
            // Generate PDF with data
            var generate = new Generate(formStream, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.Normal);
            foreach (var page in filledData)
            {
                generate.ApplyDataToPage(page);
            }
            
            // Save and print
            var savedFilePaths = generate.SaveToFiles();
            // Pre-printed position and size offsets pass unchanged to Render, which prints the
            // saved files.
            var pdfRender = new Render(savedFilePaths, parameters.PrePrintedOffset, parameters.PrePrintedSizeOffset);
            pdfRender.PrintPdf();
        }
        
        /// <summary>
        /// Builds one field list per page. In visual mode each form gets its own page, repeated
        /// once per slot; otherwise consecutive forms fill slots 1 to numberOfFormsPerPage. Any
        /// field name containing '#' gets its slot number appended, so 'Amount#' becomes 'Amount#1'
        /// and 'Amount#2' and each copy lands in a separate PDF field.
        /// </summary>
        private List<List<FieldData>> FillFormsData(List<List<FieldData>> data, int numberOfFormsPerPage, bool sameRecipientPerPage, List<FieldData> defaultData)
        {
            var filledData = new List<List<FieldData>>();
            
            if (sameRecipientPerPage)
            {
                // For each form, repeat fields for numberOfFormsPerPage
                foreach (var formData in data)
                {
                    var pageData = new List<FieldData>();
                    for (var i = 1; i <= numberOfFormsPerPage; i++)
                    {
                        foreach (var field in formData)
                        {
                            var newField = field.Clone();
                            if (newField.Name.Contains("#"))
                            {
                                newField.Name = newField.Name + i.ToString();
                            }
                            pageData.Add(newField);
                        }
                        
                        // Add default data for this form
                        if (defaultData.Count > 0)
                        {
                            // Defaults are added unrenamed once per copy, so with two copies each
                            // default appears twice in the page list.
                            pageData.AddRange(defaultData);
                        }
                    }
                    filledData.Add(pageData);
                }
            }
            else
            {
                // Group multiple forms per page
                var formNo = 1;
                var currentPage = new List<FieldData>();
                
                foreach (var formData in data)
                {
                    foreach (var field in formData)
                    {
                        var newField = field.Clone();
                        if (newField.Name.Contains("#"))
                        {
                            newField.Name = newField.Name + formNo.ToString();
                        }
                        currentPage.Add(newField);
                    }
                    
                    // Add default data suffixed with form number
                    if (defaultData.Count > 0)
                    {
                        // Only defaults whose name ends in the current slot number are kept: slot
                        // 2 takes 'Payer2' but not 'Payer1'.
                        var suffixedDefaults = defaultData.Where(q => q.Name.EndsWith(formNo.ToString())).ToList();
                        currentPage.AddRange(suffixedDefaults);
                    }
                    
                    // With forms A, B and C, A takes slot 1 and B takes slot 2, which closes page
                    // one. formNo is reset to 0, so the increment below puts C in slot 1 of a new
                    // page.
                    if (formNo >= numberOfFormsPerPage)
                    {
                        filledData.Add(currentPage);
                        formNo = 0;
                        currentPage = new List<FieldData>();
                    }
                    
                    formNo++;
                }
                
                // Flushes a partly filled last page, such as the one holding only C; an empty data
                // list adds nothing.
                if (currentPage.Count > 0)
                {
                    filledData.Add(currentPage);
                }
            }
            
            return filledData;
        }
    }
}
