/*
 * Fills a 1094-B PDF template with form data and either returns the result as an in-memory stream
 * or sends it to a printer. PrintToPDF and Print share one pipeline: keep the I_1094_B items, turn
 * each into a FieldData list, regroup those lists into per-page lists with FillFormsData, then
 * apply every page to a Generate built over the embedded template. Only the last step differs:
 * PrintToPDF copies a saved temp file into a MemoryStream, while Print passes the generator's
 * files to Render.
 */
namespace LanviLor.Forms2025
{
    using WelmeTixClasses;
    using FireFormInterfaces;
    using LanviLor;
    using PDFtk.Forms2025.Generator;

    using System;
    using System.Collections.Generic;
    using System.IO;
    using System.Linq;
    using System.Reflection;

    using FireFormInterfaces.Forms2025;

    /// <summary>
    /// The attributes tag the class as the 2025 printer for form type 1094-B, but the template this
    /// class actually loads is chosen by RESOURCE_NAME.
    /// </summary>
    [FormTypeAttribute("1094-B")]
    [FormYearAttribute(2025)]
    [PrintAttribute("1094BT-2024-FrVwng.pdf")]
    public class Print_1094BT_2024_FrVwng : IPrint, IPhysicalPrint
    {
        // The resource name of the PDF file that will be printed.
        public const string RESOURCE_NAME = "4ce0d0c9-91c1-4aff-8e6b-400c3e68f658";

        /// <summary>
        /// The number of forms that will be printed per page.
        /// </summary>
        public const int FORMS_PER_PAGE = 1;

        /// <summary>
        /// Keeps, in input order, only the objects whose runtime type is assignable to I_1094_B and
        /// drops the rest without error; a null entry makes GetType throw.
        /// </summary>
        public List<I_1094_B> ExtractOperableItems(List<object> objects)
        {
            Type type = typeof(I_1094_B);
            return objects.Where(q => type.IsAssignableFrom(q.GetType())).Select(q => (I_1094_B)q).ToList();
        }

        public Stream PrintToPDF(List<object> forms, PrintParameters parameters)
        {
            var form_data = ExtractOperableItems(forms);

            if (form_data.Count == 0)
            {
                throw new Exception("No printable forms found");
            }

            var fieldsData = new List<List<FieldData>>();

            foreach (var data in form_data)
            {
                // Each item must be the concrete RalriTo.Forms2025._1094_B class, because the
                // as-cast gives null for any other I_1094_B implementation and ToFieldData would
                // then be called on null.
                RalriTo.Forms2025._1094_B form = data as RalriTo.Forms2025._1094_B;

                List<FieldData> fields = form.ToFieldData();
                fieldsData.Add(fields);
            }

            // The third argument is true exactly when FormKind is NewRecipientOnEachPage.
            // DefaultData must not be null, since FillFormsData reads its Count.
            fieldsData = FillFormsData(fieldsData, FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.NewRecipientOnEachPage, parameters.DefaultData);

            var assembly = Assembly.GetExecutingAssembly();
            Stream pdfResource = assembly.GetManifestResourceStream(RESOURCE_NAME);
            var generator = new Generate(pdfResource, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.EVERYTHING);

            foreach (var field_data in fieldsData)
            {
                generator.ApplyDataToPage(field_data);
            }

   
    // Output to in-memory buffer
            string tempPath = Path.GetTempFileName();
            generator.Save(tempPath);
                      var memStream = new MemoryStream(File.ReadAllBytes(tempPath));
            memStream.Position = 0;
            // The PDF bytes are already in memStream, so the temp file can be removed before
            // returning, and the stream starts at position 0 for the caller.
            File.Delete(tempPath);

            return memStream;

        }

        public void Print(List<object> forms, PrintParameters parameters)
        {
            var form_data = ExtractOperableItems(forms);

            if (form_data.Count == 0)
            {
                throw new Exception("No printable forms found");
            }

            var fieldsData = new List<List<FieldData>>();

            foreach (var data in form_data)
            {
                RalriTo.Forms2025._1094_B form = data as RalriTo.Forms2025._1094_B;

                List<FieldData> fields = form.ToFieldData();
                fieldsData.Add(fields);
            }

            fieldsData = FillFormsData(fieldsData, FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.NewRecipientOnEachPage, parameters.DefaultData);



            var assembly = Assembly.GetExecutingAssembly();
            Stream pdfResource = assembly.GetManifestResourceStream(RESOURCE_NAME);
            var generator = new Generate(pdfResource, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.EVERYTHING);

            foreach (var field_data in fieldsData)
            {
                generator.ApplyDataToPage(field_data);
            }

            // Render gets the saved files together with PrePrintedOffset and PrePrintedSizeOffset,
            // taken unchanged from parameters.
            var files = generator.SaveToFiles();
            Render render = new Render(files, parameters.PrePrintedOffset, parameters.PrePrintedSizeOffset);
            render.PrintPdf();
        }
        /// <summary>
        /// Turns one FieldData list per recipient into one list per page, cloning every field so
        /// the input lists are never renamed. Names containing '#' get a slot number appended: with
        /// 2 forms per page in the packed branch, 'Name#' becomes 'Name#1' for a page's first
        /// recipient and 'Name#2' for its second. Empty input yields an empty list.
        /// </summary>
        private List<List<FieldData>> FillFormsData(
     List<List<FieldData>> data,
     int numberOfFormsPerPage,
     bool sameRecipientPerPage,
     List<FieldData> defaultData
 )
        {
            var newData = new List<List<FieldData>>();

            if (sameRecipientPerPage)
            {
                // Each recipient appears N times on its own page
                foreach (var form in data)
                {
                    var pageData = new List<FieldData>();

                    for (int j = 1; j <= numberOfFormsPerPage; j++)
                    {
                        foreach (var fd in form)
                        {
                            var clone = fd.Clone();
                            if (clone.Name.Contains("#"))
                                clone.Name += j;

                            pageData.Add(clone);
                        }

                        // Every default field is added after each copy, unfiltered, so with N
                        // copies the defaults occur N times on the page.
                        if (defaultData.Count > 0)
                            pageData.AddRange(defaultData);
                    }

                    newData.Add(pageData);
                }
            }
            else
            {
                // Fill all recipients page by page, with N recipients per page
                int formNo = 1;
                var pageData = new List<FieldData>();

                foreach (var form in data)
                {
                    foreach (var fd in form)
                    {
                        var clone = fd.Clone();
                        if (clone.Name.Contains("#"))
                            clone.Name += formNo;

                        pageData.Add(clone);
                    }

                    // Append default data for each recipient block
                    if (defaultData.Count > 0)
                    {
                        // Only defaults whose name ends in the current slot number join this
                        // recipient's block; for example, slot 1 takes any name ending in '1'.
                        var relevantDefaults = defaultData.Where(d => d.Name.EndsWith(formNo.ToString())).ToList();
                        pageData.AddRange(relevantDefaults);
                    }


                    // page is full yet?
                    if (formNo >= numberOfFormsPerPage)
                    {
                        newData.Add(pageData);
                        // Reset to 0 so the increment below starts the next page at slot 1. With
                        // FORMS_PER_PAGE at 1, every recipient therefore becomes its own page.
                        formNo = 0;
                        pageData = new List<FieldData>();
                    }

                    formNo++;
                }

                // Add last one.
                if (pageData.Count > 0)
                    newData.Add(pageData);
            }

            return newData;
        }


    }

}
