/*
 * Fills the W-2C output template for each matching object and delivers the pages as a PDF stream
 * or as printed output. PrintToPDF and Print run the same steps up to page generation. They filter
 * the input to IW_2C objects, convert each to field data, and group the data into pages through
 * FillFormsData, which numbers '#' field names by slot. The pages are then applied in sequence to
 * a Generate instance created from the embedded template. PrintToPDF reads a temporary saved file
 * back into a MemoryStream, while Print sends saved files through Render.
 */
using RalriTo.Forms2026;
using FireFormInterfaces;
using FireFormInterfaces.Forms2026;
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Reflection;

namespace LanviLor.Forms2026
{
    [FormType("W-2C")]
    [FormYear(2026)]
    [PrintAttribute("5315-W2C-OUTPUT.pdf")]
    public class Print_5315_W2C_OUTPUT : IPrint, IPhysicalPrint
    {
        #region fields
        /// <summary>
        /// Exact manifest resource name of the template; a mismatch makes GetManifestResourceStream
        /// return null.
        /// </summary>
        public const string RESOURCE_NAME = "35d047e3-ee5e-4363-9b57-302ff8fd3e39";
        /// <summary>
        /// One slot per page, so FillFormsData yields a page per form and '#' fields receive suffix
        /// '1'.
        /// </summary>
        public const int FORMS_PER_PAGE = 1;
        #endregion

        #region Constructors
        public Print_5315_W2C_OUTPUT()
        {
        }
        #endregion

        #region Functions
        public List<IW_2C> ExtractOperableItems(List<object> objects)
        {
            Type type = typeof(IW_2C);
            // Runtime-type check: any IW_2C implementer is kept in order, and the rest are
            // ignored.
            return objects.Where(q => type.IsAssignableFrom(q.GetType())).Select(q => (IW_2C)q).ToList();
        }
        public Stream PrintToPDF(List<object> forms, PrintParameters parameters)
        {
            List<IW_2C> items = ExtractOperableItems(forms);
            // No IW_2C object in the input, including an empty list, ends the call here.
            if (items.Count == 0)
            {
                throw new Exception("No printable forms found");
            }

            List<List<FieldData>> data = new();
            foreach (IW_2C item in items)
            {
                W_2C form = item as W_2C;
                List<FieldData> fields = form.ToFieldData();
                data.Add(fields);
            }

            // Only Copy1ToRecipient turns on same-recipient mode; other kinds pack forms into
            // slots.
            List<List<FieldData>> dataLists = FillFormsData(data, FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.Copy1ToRecipient, parameters.DefaultData);
            Assembly assembly = Assembly.GetExecutingAssembly();
            Stream template = assembly.GetManifestResourceStream(RESOURCE_NAME);

            // Third argument is true only for the PrePrinted print type.
            Generate generator = new(template, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.PrePrinted);
            foreach (var page in dataLists)
            {

                generator.ApplyDataToPage(page);
            }

            // GetTempFileName makes an empty unique file that Save overwrites.
            string tempPath = Path.GetTempFileName();
            generator.Save(tempPath);

            // The file is fully loaded before deletion, so the returned stream outlives it.
            MemoryStream ms = new(File.ReadAllBytes(tempPath));
            ms.Position = 0; // Reset position to the beginning

            File.Delete(tempPath);

            return ms;
        }

        /// <summary>
        /// Will print to physical printer
        /// </summary>
        /// <param name="forms"></param>
        /// <param name="parameters"></param>
        public void Print(List<object> forms, PrintParameters parameters)
        {
            List<IW_2C> items = ExtractOperableItems(forms);
            if (items.Count == 0)
            {
                throw new Exception("No printable forms found");
            }


            List<List<FieldData>> data = new();
            foreach (IW_2C item in items)
            {
                W_2C form = item as W_2C;
                List<FieldData> fields = form.ToFieldData();
                data.Add(fields);
            }

            List<List<FieldData>> dataLists = FillFormsData(data, FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.Copy1ToRecipient, parameters.DefaultData);
            Assembly assembly = Assembly.GetExecutingAssembly();
            Stream template = assembly.GetManifestResourceStream(RESOURCE_NAME);

            Generate generator = new(template, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.PrePrinted);
            foreach (var page in dataLists)
            {
                generator.ApplyDataToPage(page);
            }

            // Render takes the saved file paths together with the pre-printed offsets.
            List<string> files = generator.SaveToFiles();
            Render render = new(files, parameters.PrePrintedOffset, parameters.PrePrintedSizeOffset);
            render.PrintPdf();

        }
        #endregion

        #region Supporting Functions
        /// <summary>
        /// Builds page lists from form field lists, cloning every field and suffixing '#' names
        /// with the slot number. With 2 slots in packing mode, forms A, B, C become [A#1, B#2] and
        /// [C#1].
        /// </summary>
        private List<List<FieldData>> FillFormsData(List<List<FieldData>> data, int numberOfFormsPerPage, bool sameRecipientPerPage, List<FieldData> defaultData)
        {
            List<List<FieldData>> dataLists = new();
            if (sameRecipientPerPage)
            {
                foreach (List<FieldData> onePerson in data)
                {
                    List<FieldData> dataList = new();

                    // Same-recipient mode puts each form on its own page, repeated once per slot,
                    // with fresh clones for each slot.
                    for (int i = 1; i <= numberOfFormsPerPage; i++)
                    {
                        foreach (FieldData field in onePerson)
                        {
                            FieldData clone = field.Clone();
                            if (clone.Name.Contains("#"))
                            {
                                clone.Name += i.ToString();
                            }
                            dataList.Add(clone);
                        }
                        if(defaultData.Count() > 0)
                        {
                            // Every default field is appended after each copy, unfiltered and not
                            // cloned.
                            dataList.AddRange(defaultData);
                        }
                    }
                    dataLists.Add(dataList);
                }
            }
            else
            {
                // Packing mode tracks the 1-based slot the next form fills.
                int formNo = 1;
                List<FieldData> dataList = new();

                foreach (List<FieldData> onePerson in data)
                {
                    foreach (FieldData field in onePerson)
                    {
                        FieldData clone = field.Clone();
                        if (clone.Name.Contains("#"))
                        {
                            clone.Name += formNo.ToString();
                        }
                        dataList.Add(clone);
                    }

                    if(defaultData.Count() > 0)
                    {
                        // Text suffix match on the slot number, so slot 1 also takes names ending
                        // in '11' or '21'.
                        var defaultFields = defaultData.Where(q => q.Name.EndsWith(formNo.ToString())).ToList();
                        dataList.AddRange(defaultFields);
                    }

                    // Stores a full page; resetting to 0 lets the increment restart at slot 1.
                    if (formNo >= numberOfFormsPerPage)
                    {
                        dataLists.Add(dataList);
                        formNo = 0;
                        dataList = new();
                    }

                    formNo++;
                }
                // Stores the unfilled last page, for example the fifth form at 2 per page.
                if (dataList.Count > 0)
                {
                    dataLists.Add(dataList);
                }
            }

            return dataLists;
        }
        #endregion
    }
}
