/*
 * Fills an embedded 1098-E template that holds three forms per page, and returns the result as a
 * PDF stream or prints it. PrintToPDF and Print share one path. ExtractOperableItems picks the
 * I_1098_E items, ToFieldData converts each one, FillFormsData lays the field lists out in slots,
 * and Generate applies one list per page in order. FormKind decides whether a page holds three
 * different forms or three copies of one.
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
    [Print("5186-1098E-2026-OUTPUT.pdf")]
    public class Print_5186_1098E_2026_OUTPUT : IPrint, IPhysicalPrint
    {
        /// <summary>
        /// Name of the template resource. It must match exactly, or the lookup returns null.
        /// </summary>
        public const string RESOURCE_NAME = "ba8bda2d-a493-4e1b-9b3d-81bda9cf63c9";
        /// <summary>
        /// Three slots per page. "#" field names get suffix 1, 2 or 3 depending on the slot they
        /// fill.
        /// </summary>
        public const int FORMS_PER_PAGE = 3;

        /// <summary>
        /// Keeps only objects whose runtime type implements I_1098_E, in input order, and skips
        /// others silently. A null entry throws at GetType.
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
            // Throws when no I_1098_E object remains, including for an empty list.
            if (supportedForms.Count == 0)
            {
                throw new Exception("No printable forms found");
            }

            List<List<FieldData>> data = new List<List<FieldData>>();
            foreach (FireFormInterfaces.Forms2026.I_1098_E item in supportedForms)
            {
                // Needs each item to be a _1098_E. Otherwise form is null and ToFieldData throws.
                _1098_E form = item as _1098_E;
                List<FieldData> fields = form.ToFieldData();
                data.Add(fields);
            }

            // ManyRecipient selects the branch that repeats each form in all three slots of its
            // own page.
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
            // The temporary file is read fully into memory and deleted, so the returned stream
            // stands alone.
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
            // Render prints the saved files, applying the pre-printed position and size offsets.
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

            // Each form gives one page with its fields cloned three times, so "Amount#" becomes
            // "Amount#1", "Amount#2" and "Amount#3".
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
                        // The full default list is appended after each copy, so it appears three
                        // times on every page.
                        if (defaultData.Count > 0) fields.AddRange(defaultData);
                    }
                    result.Add(fields);
                }
            }
            else
            {
                // Distinct forms fill slots 1 to 3 in turn. formNo tracks the slot.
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
                        // Only default entries ending in the slot number are added. For the second
                        // form on a page, that means names ending in "2".
                        var addendum = defaultData.Where(q => q.Name.EndsWith(formNo.ToString())).ToList();
                        fields.AddRange(addendum);
                    }
                    // The page closes after slot 3. For seven forms, forms 1 to 3 and 4 to 6 fill
                    // two pages here.
                    if (formNo >= numberOfFormsPerPage)
                    {
                        result.Add(fields);
                        formNo = 0;
                        fields = new List<FieldData>();
                    }
                    formNo++;
                }
                // Keeps the remainder. In the seven-form case, form 7 sits alone in slot 1 of a
                // last page.
                if (fields.Count > 0)
                {
                    result.Add(fields);
                }
            }
            return result;
        }
    }
}
