/*
 * Fills the W-2G backer PDF template embedded in this assembly from W_2G records. The result is
 * either saved to a temp file and returned as a memory stream, or written out as files for Render
 * to print. Both routes filter the input, convert each record to a FieldData list, regroup the
 * lists into pages with FillFormsData, and apply each page to a Generate that reads the template.
 * FORMS_PER_PAGE is 0 here, and the traces below show how FillFormsData handles that value.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Reflection;
using FireFormInterfaces;
using FireFormInterfaces.Forms2026;

namespace  LanviLor.Forms2026
{
    [FormType("W-2G")]
    [FormYear(2026)]
    [Print("5232-W2G-2026-Backer.pdf")]
    public class Print_5232_W2G_2026_Backer : IPrint, IPhysicalPrint
    {
        /// <summary>
        /// Name looked up with GetManifestResourceStream in both print methods; it must match an
        /// embedded resource exactly.
        /// </summary>
        public const string RESOURCE_NAME = "efb10be1-9e3a-4195-8b2d-3a8c84c743d2";
        /// <summary>
        /// Passed to FillFormsData as the copy count and as the threshold for closing a page.
        /// </summary>
        public const int FORMS_PER_PAGE = 0;

        /// <summary>
        /// Only IW_2G items of the concrete W_2G class pass. They keep their input order, and
        /// that order decides the page order.
        /// </summary>
        public List<IW_2G> ExtractOperableItems(List<object> objects)
        {
            Type type = typeof(IW_2G);
            // Calling GetType on a null entry throws NullReferenceException; objects that are not
            // W_2G are skipped without error.
            return objects.Where(q=> type.IsAssignableFrom(q.GetType()) && q is RalriTo.Forms2026.W_2G).Select(q=>(IW_2G)q).ToList();   
        }

        public Stream PrintToPDF(List<object> forms, PrintParameters parameters)
        {
            List<IW_2G> formToBePrint = ExtractOperableItems(forms);
            // An input with no W_2G items throws here, before any template stream or temp file is
            // used.
            if (formToBePrint.Count == 0)
            {
                throw new Exception("No printable forms found");
            }


            List<List<FieldData>> formFieldList = new List<List<FieldData>>();
            List<FieldData> fieldList;

            foreach (IW_2G f in formToBePrint)
            {
                // Non-null by construction, because only W_2G instances survive the filter.
                RalriTo.Forms2026.W_2G specificForm = f as RalriTo.Forms2026.W_2G;   
                fieldList = specificForm.ToFieldData();
                formFieldList.Add(fieldList);
            }


            // The FormKind test picks the branch: SameDataForAll copies each record, any other
            // value packs records in order.
            List<List<FieldData>> newFormFieldList = this.FillFormsData(formFieldList, Print_5232_W2G_2026_Backer.FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.SameDataForAll, parameters.DefaultData);



            Assembly assembly = Assembly.GetExecutingAssembly();
            Stream fileStream = assembly.GetManifestResourceStream(RESOURCE_NAME);
            Generate g = new Generate(fileStream, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.PrePrinted);
            foreach (List<FieldData> f in newFormFieldList)
            {
                g.ApplyDataToPage(f);
            }

            string tempPath = Path.GetTempFileName();
            // Path.GetTempFileName has already created an empty file at tempPath, and Save writes
            // the PDF there.
            g.Save(tempPath);
            // The bytes are copied into memory so the file can be removed at once; disposing the
            // stream is left to the caller.
            MemoryStream ms = new MemoryStream(File.ReadAllBytes(tempPath));
            ms.Position = 0;
            File.Delete(tempPath);
            return ms;
        }

        /// <summary>
        /// Same steps as PrintToPDF until the data is applied, then the output files from
        /// SaveToFiles go to Render with the pre-printed offsets from parameters.
        /// </summary>
        public void Print(List<object> forms, PrintParameters parameters)
        {
            List<IW_2G> formToBePrint = ExtractOperableItems(forms);
            if (formToBePrint.Count == 0)
            {
                throw new Exception("No printable forms found");
            }


            List<List<FieldData>> formFieldList = new List<List<FieldData>>();
            List<FieldData> fieldList;

            foreach (IW_2G f in formToBePrint)
            {
                RalriTo.Forms2026.W_2G specificForm = f as RalriTo.Forms2026.W_2G;   
                fieldList = specificForm.ToFieldData();
                formFieldList.Add(fieldList);
            }


            List<List<FieldData>> newFormFieldList = FillFormsData(formFieldList, Print_5232_W2G_2026_Backer.FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.SameDataForAll, parameters.DefaultData);


            Assembly assembly = Assembly.GetExecutingAssembly();
            Stream fileStream = assembly.GetManifestResourceStream(RESOURCE_NAME);
            Generate g = new Generate(fileStream, parameters.IsDraft,
                                    parameters.PrintType == PrintParameters.PrintTypeEnum.PrePrinted);
            foreach (List<FieldData> f in newFormFieldList)
            {
                g.ApplyDataToPage(f);
            }

            List<string> listOfFiles = g.SaveToFiles();    
            Render r = new Render(listOfFiles, parameters.PrePrintedOffset, parameters.PrePrintedSizeOffset);
            r.PrintPdf();
        }

        /// <summary>
        /// Regroups per-record field lists into per-page lists. Field names containing # get the
        /// slot number appended, on clones, so the inputs are not changed.
        /// </summary>
        private List<List<FieldData>> FillFormsData(List<List<FieldData>> data, int numberOfFormsPerPage, bool sameRecipientPerPage,List<FieldData> defaultData)
        {
            List<List<FieldData>> newFormFieldList = new List<List<FieldData>>();

            // Expand to number of Forms
            if (sameRecipientPerPage)
            {
                foreach (List<FieldData> fieldDatas in data)
                {
                    List<FieldData> newFieldDatas = new List<FieldData>();
                    // With FORMS_PER_PAGE 0 this loop body never runs, so each record adds one
                    // empty page list and no defaults.
                    for (int i=1; i <= numberOfFormsPerPage; i++)
                    {
                        foreach (var fieldData in fieldDatas)
                        {
                            FieldData clone = fieldData.Clone();
                            if (clone.Name.Contains("#"))
                            {
                                clone.Name = clone.Name + i;
                            }
                            newFieldDatas.Add(clone);
                        }

                        if (defaultData.Count > 0)
                        {
                            // The default fields themselves are appended, not copies, and are not
                            // renamed.
                            newFieldDatas.AddRange(defaultData);
                        }
                    }
                    newFormFieldList.Add(newFieldDatas);
                }
            }
            else
            {
                int formNo = 1;
                List<FieldData> newRecipientFieldData = new List<FieldData>();
                foreach (List<FieldData> fieldDatas in data)
                {
                    foreach (var fieldData in fieldDatas)
                    {
                        FieldData clone = fieldData.Clone();
                        if (clone.Name.Contains("#"))
                        {
                            clone.Name = clone.Name + formNo;
                        }
                        newRecipientFieldData.Add(clone);
                    }
                    
                    if (defaultData.Count > 0)
                    {
                        // Picks defaults whose names end with the slot number as text, so slot 1
                        // matches any name ending in 1.
                        List<FieldData> def = defaultData.Where(q=>q.Name.EndsWith(formNo.ToString())).ToList();
                        newRecipientFieldData.AddRange(def);
                    }

                    // With 0 per page the test is true on the first record (1 >= 0), so every
                    // record is closed as its own page with suffix 1; setting formNo to 0 makes
                    // the increment below restart at 1.
                    if (formNo >= numberOfFormsPerPage)
                    {
                        newFormFieldList.Add(newRecipientFieldData);
                        formNo = 0;
                        newRecipientFieldData = new List<FieldData>();
                    }
                    formNo++;
                }
                // Adds the last partial page; with 0 per page every record is already closed, so
                // this list is empty.
                if (newRecipientFieldData.Count > 0)
                {
                    newFormFieldList.Add(newRecipientFieldData);
                }
            }

            return newFormFieldList;
        }
    }
}
