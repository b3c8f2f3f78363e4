/*
 * Fills an embedded PDF template with field data from IForm5498 records, then either returns the
 * result as an in-memory PDF or sends it to a printer. PrintToPDF and Print follow the same path.
 * ExtractOperableItems keeps the matching objects, each one becomes a field list through
 * ToFieldData, FillFormsData groups those lists into pages, and each page is applied in order to
 * one Generate object built over the template stream. Only the last step differs: PrintToPDF
 * copies the saved result through a temp file into a MemoryStream, while Print calls SaveToFiles
 * and then Render.PrintPdf.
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
    [Print("5171-5498-2025-Backer.pdf")]
    public class Print_5171_5498_2025_Backer : IPrint, IPhysicalPrint
    {
        public const string RESOURCE_NAME = "082fa20f-264d-4f4d-a4c3-28403d340d81";

        /// <summary>
        /// FillFormsData uses this as its slot count, and a value of 0 changes both of its paths.
        /// The Original path adds one empty field list per recipient, because its slot loop never
        /// runs. The other path puts each record on its own page, because formNo starts at 1 and is
        /// already at least 0, so every record's "#" fields get the suffix 1.
        /// </summary>
        public const int FORMS_PER_PAGE = 0;

        public List<IForm5498> ExtractOperableItems(List<object> objects)
        {
            // IsAssignableFrom is checked against each object's runtime type, so any IForm5498
            // implementation passes. ToList keeps the input order, and that is the order in which
            // pages are filled later.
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
                // The items are expected to be Form5498Data. Any other implementation yields a
                // null form here.
                var form = item as RalriTo.Forms2025.Form5498Data;
                var fieldData = form.ToFieldData();
                fieldDatas.Add(fieldData);
            }

            // An Original FormKind gives each recipient a whole page and adds all of DefaultData
            // to it. Every other kind packs records into shared pages and adds only the defaults
            // that match each slot number.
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
            var generation = new Generate(stream, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.AsForm);
            foreach (var item in data)
            {
                generation.ApplyDataToPage(item);
            }
            // GetTempFileName creates an empty file with a unique name. Save writes the PDF into
            // it, its bytes are copied into memory, and the file is deleted, so the caller gets
            // only the MemoryStream.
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
            var render = new Render(files, parameters.PrePrintedOffset, parameters.PrePrintedSizeOffset);
            render.PrintPdf();
        }

        /// <summary>
        /// Returns one FieldData list per output page. Every field is cloned first, and a name
        /// containing "#" gets its slot number appended. For example, "Box#" in slot 2 becomes
        /// "Box#2", so records that share a page land in differently named fields.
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
                    // Repeats the same recipient's fields once for each slot, numbered from 1 to
                    // numberOfFormsPerPage. The whole of defaultData is added again after every
                    // slot.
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
                    // Closes a full page and resets the counter to 0, which the increment below
                    // turns back into slot 1.
                    if (formNo >= numberOfFormsPerPage)
                    {
                        results.Add(forRecipient);
                        formNo = 0;
                        forRecipient = new List<FieldData>();
                    }
                    formNo++;
                }
                // Keeps the last page even when it is only partly filled. An empty data list adds
                // no page.
                if (forRecipient.Count > 0)
                    results.Add(forRecipient);
            }
            return results;
        }
    }
}
