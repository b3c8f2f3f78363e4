/*
 * Fills the W-2C template held as an embedded resource, either into an in-memory PDF or for
 * physical printing. PrintToPDF and Print take the same path: keep the IW_2C objects, turn each
 * one into a field list with the concrete W_2C type's ToFieldData, group the lists into pages with
 * FillFormsData, then apply every page to one Generate built from the template stream. PrintToPDF
 * saves through a temporary file and returns the bytes. Print saves to files and hands their names
 * to Render.
 */
using FireFormInterfaces; // For IPrint, PrintParameters
using FireFormInterfaces.Forms2025; // For IW_2C
using iText.IO.Font.Constants;
using iText.Kernel.Colors;
using iText.Kernel.Font;
using iText.Kernel.Pdf;
using iText.Kernel.Pdf.Canvas;
using iText.Layout.Element;
using iText.Layout.Properties;
using System;
using System.Collections.Concurrent;
using System.Collections.Generic;
using System.Data.Common;
using System.Drawing;
using System.IO;
using System.Linq;
using iText.Layout;
using Path = System.IO.Path;

namespace LanviLor.Forms2025
{
    // Tax Year 2025 formInterfaces for "W-2C"

    [FireFormInterfaces.FormType("W-2C")]
    [FireFormInterfaces.Print("5313-LW2CA-RevJune2024-OUTPUT.pdf")]
    [FormYear(2025)]

    public class Print_5313_LW2CA_RevJune2024_OUTPUT : IPrint, IPhysicalPrint
    {
        /// <summary>
        /// Manifest resource name of the PDF template. It must match a resource compiled into this
        /// assembly, because GetManifestResourceStream returns null when no resource has this name.
        /// </summary>
        public const string RESOURCE_NAME = "c6a5f12c-a324-4c47-8bf6-a7e7c9249666";
        public const int FORMS_PER_PAGE = 1;

        /// <summary>
        /// Keeps, in their original order, the objects whose runtime type implements IW_2C and
        /// casts them. Any other object in the list is dropped without an error.
        /// </summary>
        public List<IW_2C> ExtractOperableItems(List<object> objects)
        {
            var type = typeof(IW_2C);
            return objects
                .Where(q => type.IsAssignableFrom(q.GetType()))
                .Select(q => (IW_2C)q)
                .ToList();
        }

        public Stream PrintToPDF(List<object> forms, PrintParameters parameters)
        {
            #region Transform WelmeTix data to PDF Data
            List<IW_2C> operableItems = ExtractOperableItems(forms);

            if (operableItems.Count == 0)
                throw new Exception("No printable forms found");

            List<List<FieldData>> formsData = new();  
            foreach (IW_2C item in operableItems)
            {
                RalriTo.Forms2025.W_2C form = item as RalriTo.Forms2025.W_2C;
                List<FieldData> items = form.ToFieldData();
                formsData.Add(items);
            }
            #endregion

            // SameForm selects the FillFormsData branch that repeats one form's fields in every
            // slot of a page. Any other FormKind packs consecutive forms onto pages.
            var filledData = FillFormsData(formsData, FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.SameForm, parameters.DefaultData);

            var assembly = System.Reflection.Assembly.GetExecutingAssembly();
            var resourceStream = assembly.GetManifestResourceStream(RESOURCE_NAME);
            var generator = new Generate(resourceStream, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.Font);
            foreach (var data in filledData)
            {
                generator.ApplyDataToPage(data);
            }

            // Save takes a file path, so the PDF is written to a temporary file first.
            // GetTempFileName creates that file empty before Save fills it.
            string tempFilename = Path.GetTempFileName();
            generator.Save(tempFilename);

            var stream = new MemoryStream(File.ReadAllBytes(tempFilename));
            stream.Position = 0;
            File.Delete(tempFilename);

            return stream;
        }


        public void Print(List<object> forms, PrintParameters parameters)
        {
            #region Transform WelmeTix data to PDF Data
            List<IW_2C> operableItems = ExtractOperableItems(forms);

            if (operableItems.Count == 0)
                throw new Exception("No printable forms found");

            List<List<FieldData>> formsData = new();
            foreach (IW_2C item in operableItems)
            {
                RalriTo.Forms2025.W_2C form = item as RalriTo.Forms2025.W_2C;
                List<FieldData> items = form.ToFieldData();
                formsData.Add(items);
            }
            #endregion


            var filledData = FillFormsData(formsData, FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.SameForm, parameters.DefaultData);

            var assembly = System.Reflection.Assembly.GetExecutingAssembly();
            var resourceStream = assembly.GetManifestResourceStream(RESOURCE_NAME);
            var generator = new Generate(resourceStream, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.Font);
            foreach (var data in filledData)
            {
                generator.ApplyDataToPage(data);
            }

            // Unlike PrintToPDF, the saved files are kept here, and their names go to Render
            // together with the pre-printed position and size offsets.
            List<string> tempFilenames = generator.SaveToFiles();

            Render render = new Render(tempFilenames, parameters.PrePrintedOffset, parameters.PrePrintedSizeOffset);

            render.PrintPdf();
        }

        /// <summary>
        /// Groups the per-form field lists into per-page lists. Example in the packing branch, with
        /// 2 forms per page and forms A, B and C: A's "#" fields get suffix 1 and B's get suffix 2,
        /// then the page is closed. C starts a new page with suffix 1, which gives the pages [A1,
        /// B2] and [C1].
        /// </summary>
        private List<List<FieldData>> FillFormsData(List<List<FieldData>> data, int numberOfFormsPerPage, bool sameRecipientPerPage, List<FieldData> defaultData)
        {
            List<List<FieldData>> toPrint = new();

            if (sameRecipientPerPage)
            {
                foreach (List<FieldData> formFields in data)
                {
                    List<FieldData> page = new();
                    for (int i = 1; i <= numberOfFormsPerPage; i++)
                    {
                        foreach (FieldData f in formFields)
                        {
                            FieldData field = f.Clone();
                            if (field.Name.Contains("#"))
                                field.Name += i.ToString();
                            page.Add(field);
                        }
                        // Add default data items for this form
                        if (defaultData.Count > 0)
                        {
                            page.AddRange(defaultData);
                        }
                    }
                    toPrint.Add(page);
                }
            }
            else
            {
                int formNo = 1;
                List<FieldData> page = new();
                foreach (List<FieldData> formFields in data)
                {
                    foreach (FieldData f in formFields)
                    {
                        FieldData field = f.Clone();
                        if (field.Name.Contains("#"))
                            field.Name += formNo.ToString();
                        page.Add(field);                       
                    }
                    // Add corresponding default data items for this form
                    if (defaultData.Count > 0)
                    {
                        // The form number is appended to the name, I need to match that
                        List<FieldData> defaultItems = defaultData.Where(q =>
                            q.Name.EndsWith(formNo.ToString())).ToList();
                        page.AddRange(defaultItems); 
                    }
                    // A full page is emitted, and formNo is set to 0 so that the increment below
                    // restarts the numbering at 1.
                    if (formNo >= numberOfFormsPerPage)
                    {
                        toPrint.Add(page);
                        formNo = 0;
                        page = new();
                    }
                    formNo++;
                }
                // A last page that holds fewer forms than the limit is still emitted. With
                // FORMS_PER_PAGE at 1 it is always empty here and is skipped.
                if (page.Count > 0)
                    toPrint.Add(page);
            }
            return toPrint;
        }
    }
}
