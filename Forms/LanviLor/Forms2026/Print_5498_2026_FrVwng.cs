/*
 * Generates 5498 PDFs from an embedded template, returning the filled document as a stream or
 * sending it to a printer. Input objects are narrowed to IForm5498, each is turned into FieldData,
 * FillFormsData lays the lists out as pages, and each page is applied to Generate in turn. The two
 * public methods differ only at the end: PrintToPDF reads the saved PDF back from a temporary file
 * into memory, and Print passes saved files to Render along with the pre-printed offsets.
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
    /// <summary>
    /// Marks the class with form type 5498, year 2026 and a PDF name; the template content itself
    /// is loaded from the resource named by RESOURCE_NAME.
    /// </summary>
    [FormTypeAttribute("5498")]
    [FormYearAttribute(2026)]
    [PrintAttribute("5498-2026-FrVwng.pdf")]
    public class Print_5498_2026_FrVwng : IPrint, IPhysicalPrint { 
        public const string RESOURCE_NAME = "c93d940c-f016-451b-ae24-e30ceeadf49f";
        /// <summary>
        /// With one slot per page, visual mode yields a single copy per page and grouping puts each
        /// form on its own page, so both modes give one page per form.
        /// </summary>
        public const int FORMS_PER_PAGE = 1;
        
        public List<IForm5498> ExtractOperableItems(List<object> objects)
        {
            var type = typeof(IForm5498);
            // The type test uses the runtime type, so any implementer of IForm5498 is kept, in
            // input order.
            return objects.Where(q => type.IsAssignableFrom(q.GetType())).Select(q => (IForm5498)q).ToList();
        }
        
        public System.IO.Stream PrintToPDF(List<object> forms, PrintParameters parameters)
        {
            var operableForms = ExtractOperableItems(forms);
            
            // Counted after filtering, so input holding nothing printable stops here before any
            // template is opened.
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
            // Loaded from the assembly that contains this class.
            var formStream = thisAssembly.GetManifestResourceStream(RESOURCE_NAME);
            
            // Generate PDF with data
            var generate = new Generate(formStream, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.Normal);
            foreach (var page in filledData)
            {
                generate.ApplyDataToPage(page);
            }
            
            // Return as memory stream
            var tempFile = Path.GetTempFileName();
            // GetTempFileName creates a unique empty file for Save to fill; reading it back and
            // deleting it leaves only the in-memory copy.
            generate.Save(tempFile);
            var memoryStream = new MemoryStream(File.ReadAllBytes(tempFile));
            memoryStream.Position = 0;
            File.Delete(tempFile);
            
            return memoryStream;
        }
        
        public void Print(List<object> forms, PrintParameters parameters)
        {
            // Shares every preparation step with PrintToPDF; the result is printed rather than
            // returned.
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
        /// Lays out per-form field lists as pages. Visual mode gives each form one page holding
        /// numberOfFormsPerPage copies; otherwise consecutive forms take slots 1 to
        /// numberOfFormsPerPage. Any field whose name contains '#' gets its slot number appended so
        /// copies do not share a PDF field.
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
                                // With one slot, i is only 1, so 'Name#' becomes 'Name#1'.
                                newField.Name = newField.Name + i.ToString();
                            }
                            pageData.Add(newField);
                        }
                        
                        // Add default data for this form
                        if (defaultData.Count > 0)
                        {
                            // Defaults are appended unrenamed after each copy's fields.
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
                        // Only defaults ending in the slot number are added; with one slot that is
                        // '1', so 'Payer1' joins the page and 'Payer2' does not.
                        var suffixedDefaults = defaultData.Where(q => q.Name.EndsWith(formNo.ToString())).ToList();
                        currentPage.AddRange(suffixedDefaults);
                    }
                    
                    // After each form, formNo 1 reaches the threshold of 1 and the page is stored;
                    // formNo then goes to 0, so the increment below restarts it at 1.
                    if (formNo >= numberOfFormsPerPage)
                    {
                        filledData.Add(currentPage);
                        formNo = 0;
                        currentPage = new List<FieldData>();
                    }
                    
                    formNo++;
                }
                
                // With a threshold of 1 the loop closes every page itself, leaving currentPage
                // empty here.
                if (currentPage.Count > 0)
                {
                    filledData.Add(currentPage);
                }
            }
            
            return filledData;
        }
    }
}
