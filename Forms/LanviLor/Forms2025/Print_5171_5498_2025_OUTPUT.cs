/*
 * Fills an embedded PDF template two records to a page, then returns the result as a PDF stream or
 * prints it. The object list passes through ExtractOperableItems, and each IForm5498 is turned
 * into fields with ToFieldData. FillFormsData then lays the records into numbered slots or, for
 * Original forms, gives each recipient a full page. Every page is applied to one Generate object
 * in order. PrintToPDF ends by saving through a temp file into memory, and Print ends by rendering
 * the saved files to a printer.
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
    5171-5498-2025-OUTPUT.pdf
   
    */

    [FormType("5498")]
    [FormYear((short)2025)]
    [Print("5171-5498-2025-OUTPUT.pdf")]
    public class Print_5171_5498_2025_OUTPUT : IPrint, IPhysicalPrint
    {
        public const string RESOURCE_NAME = "743ec628-7a85-4c37-aa03-1db85a175f7a";

        /// <summary>
        /// Two slots per page. With three records in the packing path, page 1 holds records 1 and 2
        /// with suffixes 1 and 2, and page 2 holds record 3 with suffix 1. In the Original path
        /// each record fills both slots of its own page.
        /// </summary>
        public const int FORMS_PER_PAGE = 2;

        public List<IForm5498> ExtractOperableItems(List<object> objects)
        {
            // Objects are matched by runtime type against IForm5498, so any implementation passes,
            // and objects of other types are dropped silently.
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
            if (onlyFormsIKnow.Count == 0)
            {
                throw new Exception("No printable forms found");
            }

            var fieldDatas =
                    new List<List<FieldData>>();
            foreach (var item in onlyFormsIKnow)
            {
                // Each item is assumed to be a Form5498Data, or form is null.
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
            // Generate receives the IsDraft flag and whether PrintType is AsForm. All pages are
            // applied to this single instance, so the output holds them in the order FillFormsData
            // produced.
            var generation = new Generate(stream, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.AsForm);
            foreach (var item in data)
            {
                generation.ApplyDataToPage(item);
            }
            // The saved PDF is read back whole into memory and the temp file is removed, so the
            // caller receives a stream with no file behind it.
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
            // The offsets from PrintParameters are applied only here, when printing, and not in
            // PrintToPDF.
            var files = generation.SaveToFiles();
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
                foreach (var item in data)
                {
                    var forRecipient = new List<FieldData>();
                    // Slot numbers run from 1 to numberOfFormsPerPage. With 2 slots, each "#"
                    // field appears twice, as name+"1" and name+"2", and all of defaultData is
                    // added after each copy.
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
                // formNo tracks which slot of the open page the next record takes, starting at 1.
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
                        // formNo is compared as text, so in slot 2 only the defaults whose names
                        // end in "2" are added.
                        var matchingData = defaultData.Where(q => q.Name.EndsWith(formNo.ToString())).ToList();
                        forRecipient.AddRange(matchingData);
                    }
                    // Once slot 2 is filled, the page is closed and a fresh list is started.
                    // Resetting formNo to 0 lets the increment bring it back to 1.
                    if (formNo >= numberOfFormsPerPage)
                    {
                        results.Add(forRecipient);
                        formNo = 0;
                        forRecipient = new List<FieldData>();
                    }
                    formNo++;
                }
                // Keeps the last half-filled page, such as one holding a lone third record.
                if (forRecipient.Count > 0)
                    results.Add(forRecipient);
            }
            return results;
        }
    }
}
