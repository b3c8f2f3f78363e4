/*
 * Fills an embedded PDF template with one record per page and either returns the result as a PDF
 * stream or prints it. PrintToPDF and Print share every step up to saving. IForm5498 items are
 * picked out, turned into field lists, grouped into pages by FillFormsData, and applied one by one
 * to a single Generate object. PrintToPDF then copies the saved PDF through a temp file into
 * memory, while Print passes the saved files to Render together with the pre-printed offsets.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using FireFormInterfaces;
using FireFormInterfaces.Forms2025;

namespace LanviLor.Forms2025
{

    [FormType("5498")]
    [FormYear((short)2025)]
    [Print("5171-5498-2025-Backer-FrVwng.pdf")]
    public class Print_5171_5498_2025_Backer_FrVwng : IPrint, IPhysicalPrint
    {
        /// <summary>
        /// Name of the embedded template that both print methods read. If the executing assembly
        /// holds no resource with this name, GetManifestResourceStream returns null.
        /// </summary>
        public const string RESOURCE_NAME = "55d3dc7f-4a5d-435c-824f-3e01b1fcc9a1";

        /// <summary>
        /// With one slot per page, both FillFormsData paths give one page per record, and every "#"
        /// field gets the suffix 1. The paths differ only in defaults: the Original path adds all
        /// of DefaultData, and the other adds just the defaults whose names end in "1".
        /// </summary>
        public const int FORMS_PER_PAGE = 1;

        public List<IForm5498> ExtractOperableItems(List<object> objects)
        {
            var targetType = typeof(IForm5498);
            return objects
                .Where(q => targetType.IsAssignableFrom(q.GetType()))
                .Select(q => (IForm5498)q)
                .ToList();
        }

        /// <summary>
        /// This one prints just one output file, as the form indicates it should be printed
        /// </summary>
        public Stream PrintToPDF(List<object> forms, PrintParameters parameters)
        {
            var onlyFormsIKnow = ExtractOperableItems(forms);
            // Only the count after filtering is checked. A list whose objects are all of other
            // types therefore fails the same way as an empty list.
            if (onlyFormsIKnow.Count == 0)
            {
                throw new Exception("No printable forms found");
            }

            var fieldDatas =
                    new List<List<FieldData>>();
            foreach (var item in onlyFormsIKnow)
            {
                // Each item must be a Form5498Data. Any other IForm5498 implementation leaves
                // form null, and the next call then fails.
                var form = item as RalriTo.Forms2025.Form5498Data;
                var fieldData = form.ToFieldData();
                fieldDatas.Add(fieldData);
            }

            var data = FillFormsData(
                    fieldDatas,
                    FORMS_PER_PAGE,
                    parameters.FormKind == PrintParameters.FormKindEnum.Original,
                    parameters.DefaultData
            );

            // We have to dig out the resource of the file that we are going to print
            // Then apply all pages to that same single object, and output it
            var assembly = System.Reflection.Assembly.GetExecutingAssembly();
            var stream = assembly.GetManifestResourceStream(RESOURCE_NAME);
            // Every page goes into this one Generate instance in the order FillFormsData produced
            // them, and that order follows the input order of the forms.
            var generation = new Generate(stream, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.AsForm);
            foreach (var item in data)
            {
                generation.ApplyDataToPage(item);
            }
            // The temp file only carries the saved PDF into memory. It is deleted once its bytes
            // are in the MemoryStream, so the returned stream does not depend on it.
            var tempFile = System.IO.Path.GetTempFileName();
            generation.Save(tempFile);
            var pdfStream = new MemoryStream(File.ReadAllBytes(tempFile));
            pdfStream.Position = 0;
            File.Delete(tempFile);
            return pdfStream;
        }

        /// <summary>
        /// This one prints out a number of physical printable items based on what is required.
        /// </summary>
        public void Print(List<object> forms, PrintParameters parameters)
        {
            var onlyFormsIKnow = ExtractOperableItems(forms);
            if (onlyFormsIKnow.Count == 0)
            {
                throw new Exception("No printable forms found");
            }

            var fieldDatas =
                    new List<List<FieldData>>();
            foreach (var item in onlyFormsIKnow)
            {
                var form = item as RalriTo.Forms2025.Form5498Data;
                var fieldData = form.ToFieldData();
                fieldDatas.Add(fieldData);
            }

            var data = FillFormsData(
                    fieldDatas,
                    FORMS_PER_PAGE,
                    parameters.FormKind == PrintParameters.FormKindEnum.Original,
                    parameters.DefaultData
            );

            // We have to dig out the resource of the file that we are going to print
            // Then apply all pages to that same single object, and print it
            var assembly = System.Reflection.Assembly.GetExecutingAssembly();
            var stream = assembly.GetManifestResourceStream(RESOURCE_NAME);
            var generation = new Generate(stream, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.AsForm);
            foreach (var item in data)
            {
                generation.ApplyDataToPage(item);
            }
            var files = generation.SaveToFiles();
            // PrePrintedOffset and PrePrintedSizeOffset are used only on this printing path;
            // PrintToPDF does not pass them anywhere.
            var render = new Render(files, parameters.PrePrintedOffset, parameters.PrePrintedSizeOffset);
            render.PrintPdf();
        }

        List<List<FieldData>> FillFormsData(
                                     List<List<FieldData>> data,
                                     int numberOfFormsPerPage,
                                     bool sameRecipientPerPage,
                                     List<FieldData> defaultData)
        {
            var results = new List<List<FieldData>>();

            if (sameRecipientPerPage)
            {
                // For the Original kind, each record becomes its own page, and its fields are
                // repeated once for every slot.
                foreach (var item in data)
                {
                    var forRecipient = new List<FieldData>();
                    for (int i = 1; i <= numberOfFormsPerPage; i++)
                    {
                        foreach (var field in item)
                        {
                            var clone = field.Clone();
                            if (clone.Name.Contains("#"))
                                clone.Name = clone.Name + i.ToString();
                            forRecipient.Add(clone);
                        }
                        if (defaultData.Count > 0)
                            forRecipient.AddRange(defaultData);
                    }
                    results.Add(forRecipient);
                }
            }
            else
            {
                // Packing path: records fill slots 1 to numberOfFormsPerPage in turn, and a new
                // page starts after the last slot is used.
                int formNo = 1;
                var forRecipient = new List<FieldData>();
                foreach (var item in data)
                {
                    foreach (var field in item)
                    {
                        var clone = field.Clone();
                        if (clone.Name.Contains("#"))
                            clone.Name = clone.Name + formNo.ToString();
                        forRecipient.Add(clone);
                    }
                    if (defaultData.Count > 0)
                    {
                        // Defaults are chosen per slot: only names that end with the current slot
                        // number, compared as text, are added.
                        var matchingData = defaultData.Where(q => q.Name.EndsWith(formNo.ToString())).ToList();
                        forRecipient.AddRange(matchingData);
                    }
                    if (formNo >= numberOfFormsPerPage)
                    {
                        results.Add(forRecipient);
                        formNo = 0;
                        forRecipient = new List<FieldData>();
                    }
                    formNo++;
                }
                // Keeps a final page that holds fewer records than there are slots. An empty data
                // list yields no pages.
                if (forRecipient.Count > 0)
                    results.Add(forRecipient);
            }
            return results;
        }
    }
}
