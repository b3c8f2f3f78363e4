/*
 * Fills an embedded PDF template with one record per page and produces either a returned PDF
 * stream or a physical print. The forms are narrowed to IForm5498 and each is converted with
 * ToFieldData. FillFormsData then arranges the field lists into pages with numbered field names,
 * and each page is applied in turn to a Generate object over the template. The two public methods
 * share this path and part only at output: a temp-file copy into a MemoryStream, or SaveToFiles
 * followed by Render.PrintPdf.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using FireFormInterfaces;
using FireFormInterfaces.Forms2025;

namespace LanviLor.Forms2025
{
    /*
    5171-5498-2025-FrVwng.pdf
   
    */

    [FormType("5498")]
    [FormYear((short)2025)]
    [Print("5171-5498-2025-FrVwng.pdf")]
    public class Print_5171_5498_2025_FrVwng : IPrint, IPhysicalPrint
    {
        public const string RESOURCE_NAME = "fd5c2a48-936c-4273-93ad-c51243d851b5";

        /// <summary>
        /// Slot count for FillFormsData. A value of 1 means each page holds a single record, so two
        /// records become two pages whose "#" fields both end in 1.
        /// </summary>
        public const int FORMS_PER_PAGE = 1;

        public List<IForm5498> ExtractOperableItems(List<object> objects)
        {
            var targetType = typeof(IForm5498);
            // An object is kept when its runtime type implements IForm5498, and ToList preserves
            // the original order.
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
            if (onlyFormsIKnow.Count == 0)
            {
                throw new Exception("No printable forms found");
            }

            var fieldDatas =
                    new List<List<FieldData>>();
            foreach (var item in onlyFormsIKnow)
            {
                // The items must be Form5498Data. Any other implementation leaves form null.
                var form = item as RalriTo.Forms2025.Form5498Data;
                var fieldData = form.ToFieldData();
                fieldDatas.Add(fieldData);
            }

            // Only the Original form kind turns on the per-recipient layout. Every other kind uses
            // the packing layout, which adds the defaults slot by slot.
            var data = FillFormsData(
                    fieldDatas,
                    FORMS_PER_PAGE,
                    parameters.FormKind == PrintParameters.FormKindEnum.Original,
                    parameters.DefaultData
            );

            // We have to dig out the resource of the file that we are going to print
            // Then apply all pages to that same single object, and output it
            var assembly = System.Reflection.Assembly.GetExecutingAssembly();
            // The template is read from the assembly's embedded resources by RESOURCE_NAME, not
            // from disk. A name with no match gives a null stream.
            var stream = assembly.GetManifestResourceStream(RESOURCE_NAME);
            var generation = new Generate(stream, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.AsForm);
            foreach (var item in data)
            {
                generation.ApplyDataToPage(item);
            }
            // GetTempFileName reserves an empty, uniquely named file for Save to write into.
            // Reading that file whole into a MemoryStream lets it be deleted before the method
            // returns.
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
            // Print returns nothing. SaveToFiles feeds Render, which also receives the pre-printed
            // offsets from the parameters.
            var files = generation.SaveToFiles();
            var render = new Render(files, parameters.PrePrintedOffset, parameters.PrePrintedSizeOffset);
            render.PrintPdf();
        }

        /// <summary>
        /// Returns one FieldData list per page. Every field is cloned, and a name containing "#"
        /// gets the slot number appended, so "Box#" in slot 2 becomes "Box#2". This keeps the field
        /// names of records that share a page distinct.
        /// </summary>
        List<List<FieldData>> FillFormsData(
                                     List<List<FieldData>> data,
                                     int numberOfFormsPerPage,
                                     bool sameRecipientPerPage,
                                     List<FieldData> defaultData)
        {
            var results = new List<List<FieldData>>();

            if (sameRecipientPerPage)
            {
                foreach (var item in data)
                {
                    var forRecipient = new List<FieldData>();
                    // Runs once per slot, numbered from 1. Each pass adds the same record's fields
                    // and the full defaultData again.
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
                        var matchingData = defaultData.Where(q => q.Name.EndsWith(formNo.ToString())).ToList();
                        forRecipient.AddRange(matchingData);
                    }
                    // When the current slot reaches the per-page count, the page is closed. formNo
                    // is reset to 0 so that the increment below restarts at slot 1.
                    if (formNo >= numberOfFormsPerPage)
                    {
                        results.Add(forRecipient);
                        formNo = 0;
                        forRecipient = new List<FieldData>();
                    }
                    formNo++;
                }
                // A page left partly filled after the last record is still returned.
                if (forRecipient.Count > 0)
                    results.Add(forRecipient);
            }
            return results;
        }
    }
}
