/*
 * Produces a filled 5498 PDF from an embedded template, either as an in-memory stream (PrintToPDF)
 * or sent to a printer (Print). Both methods select IForm5498 items, convert each to a FieldData
 * list, let FillFormsData arrange those lists into pages, and write every page into a Generate
 * instance opened on the template resource. PrintToPDF then saves to a temporary file and reads it
 * back, whereas Print saves to files that Render prints with the pre-printed offsets.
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
    [PrintAttribute("5171-5498-2026-Backer.pdf")]
    public class Print_5171_5498_2026_Backer : IPrint, IPhysicalPrint { 
        public const string RESOURCE_NAME = "d8620241-68ad-415d-a3dd-115a14fc751b";
        /// <summary>
        /// Zero slots per page. In visual mode the copy loop never runs, and when grouping every
        /// form already meets the page-break test, so each form is its own page.
        /// </summary>
        public const int FORMS_PER_PAGE = 0;
        
        public List<IForm5498> ExtractOperableItems(List<object> objects)
        {
            var type = typeof(IForm5498);
            // Filters by runtime type and keeps input order; objects not implementing IForm5498
            // are ignored rather than reported.
            return objects.Where(q => type.IsAssignableFrom(q.GetType())).Select(q => (IForm5498)q).ToList();
        }
        
        public System.IO.Stream PrintToPDF(List<object> forms, PrintParameters parameters)
        {
            var operableForms = ExtractOperableItems(forms);
            
            // The check counts only filtered items, so a list holding no IForm5498 objects also
            // ends in this exception.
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
            // Read from the executing assembly, the one containing this class; the stream goes
            // straight into Generate.
            var formStream = thisAssembly.GetManifestResourceStream(RESOURCE_NAME);
            
            // Generate PDF with data
            var generate = new Generate(formStream, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.Normal);
            foreach (var page in filledData)
            {
                generate.ApplyDataToPage(page);
            }
            
            // Return as memory stream
            var tempFile = Path.GetTempFileName();
            // Save needs a path, so the PDF is written to a unique temporary file, loaded into
            // memory, and the file removed before the stream is returned.
            generate.Save(tempFile);
            var memoryStream = new MemoryStream(File.ReadAllBytes(tempFile));
            memoryStream.Position = 0;
            File.Delete(tempFile);
            
            return memoryStream;
        }
        
        public void Print(List<object> forms, PrintParameters parameters)
        {
            // Prepares pages exactly as PrintToPDF does; only the output step differs.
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
            var pdfRender = new Render(savedFilePaths, parameters.PrePrintedOffset, parameters.PrePrintedSizeOffset);
            pdfRender.PrintPdf();
        }
        
        /// <summary>
        /// Turns per-form field lists into per-page lists. Visual mode repeats each form
        /// numberOfFormsPerPage times on its own page; the other mode places consecutive forms into
        /// numbered slots. A '#' in a field name marks a per-slot field, and the slot number is
        /// appended to it.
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
                    // With numberOfFormsPerPage at 0 this loop runs zero times, so each form
                    // yields an empty page list and no defaults are added.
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
                            // Defaults go in unchanged once per copy, without the '#' renaming.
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
                        // Only defaults ending in the slot number join the page. Here the slot is
                        // always 1, so a default named 'Payer1' is kept and 'Payer2' is not.
                        var suffixedDefaults = defaultData.Where(q => q.Name.EndsWith(formNo.ToString())).ToList();
                        currentPage.AddRange(suffixedDefaults);
                    }
                    
                    // Trace with 0: after the first form, formNo 1 >= 0, so the page is closed,
                    // formNo drops to 0, and the increment returns it to 1 for the next form.
                    if (formNo >= numberOfFormsPerPage)
                    {
                        filledData.Add(currentPage);
                        formNo = 0;
                        currentPage = new List<FieldData>();
                    }
                    
                    formNo++;
                }
                
                // With a threshold of 0 every iteration closes its page, so currentPage is empty
                // at this point and nothing is added.
                if (currentPage.Count > 0)
                {
                    filledData.Add(currentPage);
                }
            }
            
            return filledData;
        }
    }
}
