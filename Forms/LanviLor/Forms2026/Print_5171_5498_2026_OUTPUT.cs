/*
 * Turns the objects it is given into filled pages of a PDF template embedded in the assembly, then
 * either returns that PDF as a stream or sends it to a printer. Both public methods keep only the
 * IForm5498 items, convert each to a list of fields and group those lists into one list per page
 * through FillFormsData. Each page list is then applied to a Generate built from the embedded
 * template. If no item qualifies, both methods throw.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Reflection;
using RalriTo.Forms2026;
using FireFormInterfaces;
using FireFormInterfaces.Forms2026;

namespace LanviLor.Forms2026
{
    [FormType("5498")]
    [FormYear(2026)]
    [Print("5171-5498-2026-OUTPUT.pdf")]
    public class Print_5171_5498_2026_OUTPUT : IPrint, IPhysicalPrint
    {
        /// <summary>
        /// GetManifestResourceStream looks the template up by this exact string, so it must match
        /// the embedded resource's manifest name.
        /// </summary>
        public const string RESOURCE_NAME = "fd0de4cf-cc27-4c48-810e-a5b6c01ee2d4";

        /// <summary>
        /// Number of form slots on one template page; FillFormsData uses it to number field names
        /// and to decide when a page is full.
        /// </summary>
        public const int FORMS_PER_PAGE = 2;

        /// <summary>
        /// Objects whose runtime type does not implement IForm5498 are dropped without error, and
        /// the input order is kept.
        /// </summary>
        public List<IForm5498> ExtractOperableItems(List<object> objects)
        {
            var type = typeof(IForm5498);
            return objects.Where(q => type.IsAssignableFrom(q.GetType())).Select(q=>(IForm5498)q).ToList();
        }

        public Stream PrintToPDF(List<object> forms, PrintParameters parameters)
        {
            var printableForms = ExtractOperableItems(forms);
            if (printableForms.Count == 0)
            {
                throw new Exception("No printable forms found");
            }
            List<List<FieldData>> datas = new List<List<FieldData>>();
            foreach (var printableForm in printableForms)
            {
                // ToFieldData is called on the concrete Form5498Data, so each item is cast to that
                // type first.
                Form5498Data form = printableForm as Form5498Data;
                var fields = (form).ToFieldData();
                datas.Add(fields);
            }
            // The Recipient kind gives each form its own page, repeated in every slot; any other
            // kind packs consecutive forms into slots.
            var filledData = FillFormsData(datas, FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.Recipient, parameters.DefaultData);
            var assembly = Assembly.GetExecutingAssembly();
            var stream = assembly.GetManifestResourceStream(RESOURCE_NAME);
            Generate generate = new Generate(stream, parameters.IsDraft, parameters.PrintType==PrintParameters.PrintTypeEnum.MultiPages);
            foreach (var data in filledData)
            {
                generate.ApplyDataToPage(data);
            }

            // Generate saves to a path, so the PDF goes through a temporary file. Its bytes are
            // copied into memory, the position is reset so callers read from the start, and the
            // file is deleted.
            var tempPath = Path.GetTempFileName();
            generate.Save(tempPath);

            var result = new MemoryStream(File.ReadAllBytes(tempPath));
            result.Position = 0;
            File.Delete(tempPath);
            return result;
        }

        public void Print(List<object> forms, PrintParameters parameters)
        {
            var printableForms = ExtractOperableItems(forms);
            if (printableForms.Count == 0)
            {
                throw new Exception("No printable forms found");
            }
            List<List<FieldData>> datas = new List<List<FieldData>>();
            foreach (var printableForm in printableForms)
            {
                Form5498Data form = printableForm as Form5498Data;
                var fields = (form).ToFieldData();
                datas.Add(fields);
            }
            var filledData = FillFormsData(datas, FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.Recipient, parameters.DefaultData);
            var assembly = Assembly.GetExecutingAssembly();
            var stream = assembly.GetManifestResourceStream(RESOURCE_NAME);
            Generate generate = new Generate(stream, parameters.IsDraft, parameters.PrintType==PrintParameters.PrintTypeEnum.MultiPages);
            foreach (var data in filledData)
            {
                generate.ApplyDataToPage(data);
            }

            var files = generate.SaveToFiles();

            // Render prints the files from SaveToFiles, adjusted by the pre-printed offset and
            // size offset in the parameters.
            Render render = new Render(files, parameters.PrePrintedOffset, parameters.PrePrintedSizeOffset);
            render.PrintPdf();
        }

        /// <summary>
        /// Returns one field list per page. Any field whose name contains "#" gets its slot number
        /// appended, which routes it into that slot of the template.
        /// </summary>
        private List<List<FieldData>> FillFormsData(List<List<FieldData>> data, int numberOfFormsPerPage, bool sameRecipientPerPage, List<FieldData> defaultData)
        {
            List<List<FieldData>> result = new List<List<FieldData>>();
            if (sameRecipientPerPage)
            {
                foreach (var recipient in data)
                {
                    List<FieldData> fieldDatasByPage = new List<FieldData>();
                    // Example with two slots: a field "Name#" becomes "Name#1" and then "Name#2"
                    // on the same page.
                    for (int i = 1; i <= numberOfFormsPerPage; i++)
                    {
                        foreach (var field in recipient)
                        {
                            var fieldClone = field.Clone();
                            if (fieldClone.Name.Contains("#"))
                            {
                                fieldClone.Name = fieldClone.Name + i.ToString();
                            }
                            fieldDatasByPage.Add(fieldClone);
                        }
                        // The whole default list is added once per slot, so with two slots it
                        // appears twice on the page.
                        if (defaultData.Count > 0)
                            fieldDatasByPage.AddRange(defaultData);
                    }
                    result.Add(fieldDatasByPage);
                }
            }
            else
            {
                // Example with two slots and three forms: forms one and two fill page one as slots
                // 1 and 2, and form three starts page two as slot 1.
                int formNo = 1;
                var fieldDatasByPage = new List<FieldData>();
                foreach (var recipient in data)
                {
                    foreach (var field in recipient)
                    {
                        var fieldClone = field.Clone();
                        if (fieldClone.Name.Contains("#"))
                        {
                            fieldClone.Name = fieldClone.Name + formNo.ToString();
                        }
                        fieldDatasByPage.Add(fieldClone);
                    }
                    if (defaultData.Count > 0)
                    {
                        // Only default fields whose names end with the current slot number are
                        // added, so each slot receives its own defaults.
                        var defaultDataByPage = defaultData.Where(q => q.Name.EndsWith(formNo.ToString())).ToList();
                        fieldDatasByPage.AddRange(defaultDataByPage);
                    }
                    if (formNo>= numberOfFormsPerPage)
                    {
                        result.Add(fieldDatasByPage);
                        // The counter is set to 0 because the increment below makes it 1 for the
                        // next page.
                        formNo = 0;
                        fieldDatasByPage = new List<FieldData>();
                    }
                    formNo++;
                }
                // Adds the last page when the form count is not a multiple of the slots per page.
                if (fieldDatasByPage.Count>0)
                {
                    result.Add(fieldDatasByPage);
                }
            }
            return result;
        }

    }

}
