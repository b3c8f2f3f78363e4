/*
 * Fills the W-2G PDF template embedded in this assembly with data from W_2G records, and either
 * returns the result as an in-memory PDF or passes the generated files to Render. Both public
 * paths run the same steps in order: filter the input, turn each record into a FieldData list,
 * regroup those lists into one list per page with FillFormsData, then apply each page list to a
 * Generate built from the template stream. FORMS_PER_PAGE is 1, so each record gets its own page
 * and numbered field names get the suffix 1.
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
    [Print("5230-W2G-2026-INPUT.pdf")]
    public class Print_5230_W2G_2026_INPUT : IPrint, IPhysicalPrint
    {
        /// <summary>
        /// Manifest resource name of the PDF template that both print paths open; the exact string
        /// must match the embedded resource.
        /// </summary>
        public const string RESOURCE_NAME = "8b74ee46-bc52-41f3-ab09-52bb3282bda5";
        /// <summary>
        /// Used by FillFormsData as the copy count in same-data mode and as the point where a page
        /// is closed in packing mode.
        /// </summary>
        public const int FORMS_PER_PAGE = 1;

        /// <summary>
        /// Keeps only items of the concrete W_2G class and drops everything else without an error. The
        /// order of the input list is kept, and that order sets the page order.
        /// </summary>
        public List<IW_2G> ExtractOperableItems(List<object> objects)
        {
            Type type = typeof(IW_2G);
            // A null entry throws NullReferenceException from q.GetType(); entries of any other
            // type are dropped.
            return objects.Where(q=> type.IsAssignableFrom(q.GetType()) && q is RalriTo.Forms2026.W_2G).Select(q=>(IW_2G)q).ToList();   
        }

        public Stream PrintToPDF(List<object> forms, PrintParameters parameters)
        {
            List<IW_2G> formToBePrint = ExtractOperableItems(forms);
            // This runs before the template is opened, so a list with no W_2G items fails without
            // touching the file system.
            if (formToBePrint.Count == 0)
            {
                throw new Exception("No printable forms found");
            }


            List<List<FieldData>> formFieldList = new List<List<FieldData>>();
            List<FieldData> fieldList;

            foreach (IW_2G f in formToBePrint)
            {
                // The cast cannot give null, since ExtractOperableItems lets only W_2G instances
                // through.
                RalriTo.Forms2026.W_2G specificForm = f as RalriTo.Forms2026.W_2G;   
                fieldList = specificForm.ToFieldData();
                formFieldList.Add(fieldList);
            }


            // SameDataForAll selects the copy branch of FillFormsData; any other FormKind packs
            // records onto pages in input order.
            List<List<FieldData>> newFormFieldList = this.FillFormsData(formFieldList, Print_5230_W2G_2026_INPUT.FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.SameDataForAll, parameters.DefaultData);



            Assembly assembly = Assembly.GetExecutingAssembly();
            Stream fileStream = assembly.GetManifestResourceStream(RESOURCE_NAME);
            Generate g = new Generate(fileStream, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.PrePrinted);
            foreach (List<FieldData> f in newFormFieldList)
            {
                g.ApplyDataToPage(f);
            }

            // GetTempFileName creates a uniquely named empty file that Save then writes to.
            string tempPath = Path.GetTempFileName();
            g.Save(tempPath);
            // Loading all bytes into memory lets the temp file be deleted before returning; the
            // caller owns the returned stream.
            MemoryStream ms = new MemoryStream(File.ReadAllBytes(tempPath));
            ms.Position = 0;
            File.Delete(tempPath);
            return ms;
        }

        /// <summary>
        /// Shares every step with PrintToPDF up to the filled Generate, then passes the files from
        /// SaveToFiles and the pre-printed position and size offsets to Render.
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


            List<List<FieldData>> newFormFieldList = FillFormsData(formFieldList, Print_5230_W2G_2026_INPUT.FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.SameDataForAll, parameters.DefaultData);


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
        /// Builds per-page lists from per-record lists. Each field is cloned before renaming, so
        /// the records' own lists stay unchanged.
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
                    // Each record becomes one page with numberOfFormsPerPage copies; with 1, a
                    // field named X# appears once as X#1.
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
                            // Defaults are added as the same instances, not clones, once per copy
                            // and without a suffix.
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
                        // Only defaults whose name ends in the slot number are taken; for slot 1
                        // that means any name ending in 1.
                        List<FieldData> def = defaultData.Where(q=>q.Name.EndsWith(formNo.ToString())).ToList();
                        newRecipientFieldData.AddRange(def);
                    }

                    // With 1 per page, formNo is 1 for every record, so each record is closed as
                    // its own page; the reset to 0 lets the increment below bring it back to 1.
                    if (formNo >= numberOfFormsPerPage)
                    {
                        newFormFieldList.Add(newRecipientFieldData);
                        formNo = 0;
                        newRecipientFieldData = new List<FieldData>();
                    }
                    formNo++;
                }
                // Adds a final, partly filled page; with 1 per page this list is empty here, so
                // nothing is added.
                if (newRecipientFieldData.Count > 0)
                {
                    newFormFieldList.Add(newRecipientFieldData);
                }
            }

            return newFormFieldList;
        }
    }
}
