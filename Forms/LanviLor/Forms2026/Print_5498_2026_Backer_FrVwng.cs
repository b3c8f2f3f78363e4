/*
 * Fills an embedded 5498 template with one form per page and delivers it as a PDF stream or a
 * print job. The public methods keep only IForm5498 items and build a FieldData list from each.
 * They pass the lists through FillFormsData to get one field list per page, then apply those pages
 * in order to a Generate instance over the template resource. PrintToPDF finishes through a
 * temporary file copied into memory; Print instead saves files for Render, which receives the
 * pre-printed offsets.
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
    [PrintAttribute("5498-2026-Backer-FrVwng.pdf")]
    public class Print_5498_2026_Backer_FrVwng : IPrint, IPhysicalPrint { 
        /// <summary>
        /// The template is loaded by this resource name, not by the file name in PrintAttribute.
        /// </summary>
        public const string RESOURCE_NAME = "23f7a75a-d8e8-4548-8a31-bba810565cbe";
        /// <summary>
        /// One slot per page, so every field containing '#' ends in '1' and each form gets a page
        /// of its own in both modes.
        /// </summary>
        public const int FORMS_PER_PAGE = 1;
        
        public List<IForm5498> ExtractOperableItems(List<object> objects)
        {
            var type = typeof(IForm5498);
            // Keeps input order and silently drops objects that do not implement IForm5498.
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
                // Each form is converted through the concrete Form5498Data type into its own
                // FieldData list, one list per form in input order.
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
                // Pages are written in the order FillFormsData produced them, which follows the
                // input order of the forms.
                generate.ApplyDataToPage(page);
            }
            
            // Return as memory stream
            var tempFile = Path.GetTempFileName();
            generate.Save(tempFile);
            // The bytes are read into memory so the temporary file can be deleted while the caller
            // still gets the whole PDF.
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
            // Render takes the saved file paths together with the pre-printed position and size
            // offsets and performs the physical print.
            var pdfRender = new Render(savedFilePaths, parameters.PrePrintedOffset, parameters.PrePrintedSizeOffset);
            pdfRender.PrintPdf();
        }
        
        /// <summary>
        /// Groups per-form field lists into per-page lists. In visual mode, each form's fields are
        /// copied once per slot onto a page of its own; otherwise forms fill numbered slots in
        /// sequence. Names containing '#' get the slot number appended, e.g. 'Box#' becomes
        /// 'Box#1'.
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
                            // All defaults are added as they are, once per copy; with one slot
                            // that is once per page.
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
                        // Keeps defaults whose name ends in the slot number, which here is 1, so
                        // 'Payer1' is kept and 'Payer2' is dropped.
                        var suffixedDefaults = defaultData.Where(q => q.Name.EndsWith(formNo.ToString())).ToList();
                        currentPage.AddRange(suffixedDefaults);
                    }
                    
                    // With one slot, formNo 1 meets the threshold after every form: the page is
                    // closed, formNo is set to 0, and the increment brings it back to 1.
                    if (formNo >= numberOfFormsPerPage)
                    {
                        filledData.Add(currentPage);
                        formNo = 0;
                        currentPage = new List<FieldData>();
                    }
                    
                    formNo++;
                }
                
                // Every iteration closes its page when the threshold is 1, so currentPage is empty
                // here after the loop and no extra page is added.
                if (currentPage.Count > 0)
                {
                    filledData.Add(currentPage);
                }
            }
            
            return filledData;
        }
    }
}
