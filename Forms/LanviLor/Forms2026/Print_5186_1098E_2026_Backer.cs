/*
 * Fills an embedded 1098-E template with form data and returns the PDF as a stream or sends it to
 * print. PrintToPDF and Print share one path. Input objects are filtered to I_1098_E items, each
 * is turned into field data, FillFormsData groups the field lists into pages, and Generate applies
 * each page in order. FORMS_PER_PAGE is 0 here, which FillFormsData receives as its slot count.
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
    [FormType("1098-E")]
    [FormYear(2026)]
    [Print("5186-1098E-2026-Backer.pdf")]
    public class Print_5186_1098E_2026_Backer : IPrint, IPhysicalPrint
    {
        /// <summary>
        /// Template resource name. GetManifestResourceStream matches it exactly and returns null
        /// when absent.
        /// </summary>
        public const string RESOURCE_NAME = "55385519-3f85-4757-9ef8-2c967f240af1";
        /// <summary>
        /// Slot count passed to FillFormsData. The page-closing test there compares formNo, which
        /// starts at 1, against this value.
        /// </summary>
        public const int FORMS_PER_PAGE = 0;

        /// <summary>
        /// Returns, in the original order, the objects whose runtime type implements I_1098_E and
        /// skips every other object. A null entry throws at GetType.
        /// </summary>
        public List<I_1098_E> ExtractOperableItems(List<object> objects)
        {
            Type operableType = typeof(I_1098_E);
            return objects.
                Where(q => operableType.IsAssignableFrom(q.GetType())).
                Select(q => (I_1098_E)q).
                ToList();
        }

        public Stream PrintToPDF(List<object> forms, PrintParameters parameters)
        {
            var supportedForms = ExtractOperableItems(forms);
            // Stops the call when filtering leaves nothing, whether the input was empty or held
            // only other types.
            if (supportedForms.Count == 0)
            {
                throw new Exception("No printable forms found");
            }

            List<List<FieldData>> data = new List<List<FieldData>>();
            foreach (FireFormInterfaces.Forms2026.I_1098_E item in supportedForms)
            {
                // Assumes the concrete class _1098_E. Other I_1098_E types give a null form and a
                // throw on ToFieldData.
                _1098_E form = item as _1098_E;
                List<FieldData> fields = form.ToFieldData();
                data.Add(fields);
            }

            // The ManyRecipient check decides which FillFormsData branch builds the pages.
            var datums = FillFormsData(data, FORMS_PER_PAGE,
                parameters.FormKind == PrintParameters.FormKindEnum.ManyRecipient,
                parameters.DefaultData);

            //
            //      Create the document in memory
            Assembly assembly = Assembly.GetExecutingAssembly();
            Stream inputStream = assembly.GetManifestResourceStream(RESOURCE_NAME);

            Generate doc = new Generate(inputStream,
                parameters.IsDraft,
                parameters.PrintType == PrintParameters.PrintTypeEnum.Digital);
            foreach (var datum in datums)
            {
                doc.ApplyDataToPage(datum);
            }
            // Saves to a temporary file, loads it fully into memory and deletes it, so the
            // returned stream does not depend on the file.
            string temp = Path.GetTempFileName();
            doc.Save(temp);
            var result = new MemoryStream(File.ReadAllBytes(temp));
            result.Position = 0;
            File.Delete(temp);
            return result;
        }

        public void Print(List<object> forms, PrintParameters parameters)
        {
            var supportedForms = ExtractOperableItems(forms);
            if (supportedForms.Count == 0)
            {
                throw new Exception("No printable forms found");
            }

            List<List<FieldData>> data = new List<List<FieldData>>();
            foreach (FireFormInterfaces.Forms2026.I_1098_E item in supportedForms)
            {
                _1098_E form = item as _1098_E;
                List<FieldData> fields = form.ToFieldData();
                data.Add(fields);
            }

            var datums = FillFormsData(data, FORMS_PER_PAGE,
                parameters.FormKind == PrintParameters.FormKindEnum.ManyRecipient,
                parameters.DefaultData);

            //
            //      Create the document in memory
            Assembly assembly = Assembly.GetExecutingAssembly();
            Stream inputStream = assembly.GetManifestResourceStream(RESOURCE_NAME);

            Generate doc = new Generate(inputStream,
                parameters.IsDraft,
                parameters.PrintType == PrintParameters.PrintTypeEnum.Digital);
            foreach (var datum in datums)
            {
                doc.ApplyDataToPage(datum);
            }
            // The paths from SaveToFiles are printed by Render, shifted by the pre-printed
            // position and size offsets.
            List<string> fileNames = doc.SaveToFiles();
            //
            //      Print it now
            Render render = new Render(fileNames, parameters.PrePrintedOffset, parameters.PrePrintedSizeOffset);
            render.PrintPdf();
        }

        private List<List<FieldData>> FillFormsData(List<List<FieldData>> data, 
            int numberOfFormsPerPage, bool sameRecipientPerPage, 
            List<FieldData> defaultData)
        {
            var result = new List<List<FieldData>>();

            // ManyRecipient branch: one page per form. The slot loop runs from 1 to the slot
            // count, appending that index to "#" names.
            if (sameRecipientPerPage)
            {
                foreach (List<FieldData> datum in data)
                {
                    List<FieldData> fields = new List<FieldData>();
                    for (int index = 1; index <= numberOfFormsPerPage; index++)
                    {
                        foreach (FieldData field in datum)
                        {
                            FieldData clone = field.Clone();
                            if (clone.Name.Contains("#")) clone.Name += index.ToString();
                            fields.Add(clone);
                        }
                        // The full default list is added after each slot copy, without filtering.
                        if (defaultData.Count > 0) fields.AddRange(defaultData);
                    }
                    result.Add(fields);
                }
            }
            else
            {
                // Places forms into consecutive slots. formNo is the current slot, starting at 1.
                int formNo = 1;
                List<FieldData> fields = new List<FieldData>();
                foreach (List<FieldData> datum in data)
                {
                    foreach (FieldData field in datum)
                    {
                        FieldData clone = field.Clone();
                        if (clone.Name.Contains("#")) clone.Name += formNo.ToString();
                        fields.Add(clone);
                    }
                    if (defaultData.Count > 0)
                    {
                        // Adds only default entries whose names end with the current slot number,
                        // for example "Note1" at slot 1.
                        var addendum = defaultData.Where(q => q.Name.EndsWith(formNo.ToString())).ToList();
                        fields.AddRange(addendum);
                    }
                    // formNo starts at 1, so with a slot count of 0 this test holds after every
                    // form. Each form gets its own page and slot number 1.
                    if (formNo >= numberOfFormsPerPage)
                    {
                        result.Add(fields);
                        formNo = 0;
                        fields = new List<FieldData>();
                    }
                    formNo++;
                }
                // Adds a final partial page. With a slot count of 0, every page has already been
                // closed inside the loop.
                if (fields.Count > 0)
                {
                    result.Add(fields);
                }
            }
            return result;
        }
    }
}
