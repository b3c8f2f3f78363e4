/*
 * Produces the W-2G backer page from a PDF template embedded in this assembly, filled with W_2G
 * record data. PrintToPDF returns the filled PDF as a memory stream, and Print writes the pages to
 * files and passes them to Render. The data flows through ExtractOperableItems, each record's
 * ToFieldData, FillFormsData for page grouping, and Generate.ApplyDataToPage once per page, in
 * that order. FORMS_PER_PAGE is set to 0, which decides how FillFormsData groups and numbers the
 * fields.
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
    [Print("5233-W2G-2026-Backer.pdf")]
    public class Print_5233_W2G_2026_Backer : IPrint, IPhysicalPrint
    {
        /// <summary>
        /// Embedded resource name of the PDF template; both print methods open a fresh stream from
        /// it.
        /// </summary>
        public const string RESOURCE_NAME = "7a86795f-2c79-4485-b72e-c5f197728213";
        /// <summary>
        /// FillFormsData uses this as the number of copies in same-data mode and as the page-close
        /// limit when packing.
        /// </summary>
        public const int FORMS_PER_PAGE = 0;

        /// <summary>
        /// Filters by the concrete W_2G class and keeps the input order, so the page order follows
        /// the order of the objects passed in.
        /// </summary>
        public List<IW_2G> ExtractOperableItems(List<object> objects)
        {
            Type type = typeof(IW_2G);
            // Non-W_2G objects are dropped; a null element makes q.GetType() throw
            // NullReferenceException.
            return objects.Where(q=> type.IsAssignableFrom(q.GetType()) && q is RalriTo.Forms2026.W_2G).Select(q=>(IW_2G)q).ToList();   
        }

        public Stream PrintToPDF(List<object> forms, PrintParameters parameters)
        {
            List<IW_2G> formToBePrint = ExtractOperableItems(forms);
            // Failing here keeps an input without usable records from reaching the template or the
            // temp directory.
            if (formToBePrint.Count == 0)
            {
                throw new Exception("No printable forms found");
            }


            List<List<FieldData>> formFieldList = new List<List<FieldData>>();
            List<FieldData> fieldList;

            foreach (IW_2G f in formToBePrint)
            {
                // The filter admits only W_2G, so this cast yields a usable instance.
                RalriTo.Forms2026.W_2G specificForm = f as RalriTo.Forms2026.W_2G;   
                fieldList = specificForm.ToFieldData();
                formFieldList.Add(fieldList);
            }


            // Only FormKind SameDataForAll takes the copy branch; every other kind fills pages
            // record by record.
            List<List<FieldData>> newFormFieldList = this.FillFormsData(formFieldList, Print_5233_W2G_2026_Backer.FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.SameDataForAll, parameters.DefaultData);



            Assembly assembly = Assembly.GetExecutingAssembly();
            Stream fileStream = assembly.GetManifestResourceStream(RESOURCE_NAME);
            Generate g = new Generate(fileStream, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.PrePrinted);
            foreach (List<FieldData> f in newFormFieldList)
            {
                g.ApplyDataToPage(f);
            }

            string tempPath = Path.GetTempFileName();
            // Writes into the empty file that GetTempFileName created.
            g.Save(tempPath);
            // After the copy into memory the temp file is deleted; the stream handed back belongs
            // to the caller.
            MemoryStream ms = new MemoryStream(File.ReadAllBytes(tempPath));
            ms.Position = 0;
            File.Delete(tempPath);
            return ms;
        }

        /// <summary>
        /// Builds the pages exactly as PrintToPDF does, but sends them through SaveToFiles and
        /// Render, using the pre-printed position and size offsets.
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


            List<List<FieldData>> newFormFieldList = FillFormsData(formFieldList, Print_5233_W2G_2026_Backer.FORMS_PER_PAGE, parameters.FormKind == PrintParameters.FormKindEnum.SameDataForAll, parameters.DefaultData);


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
        /// Turns per-record field lists into per-page lists, appending the slot number to cloned
        /// fields whose name has a #; the records' own lists are left untouched.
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
                    // Since FORMS_PER_PAGE is 0, i starts at 1 and the loop ends at once: each
                    // record yields one empty page list, and its defaults are not added.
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
                            // Appends the shared default instances without cloning or renaming
                            // them.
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
                        // Filters defaults by the slot number as a suffix, e.g. slot 1 keeps any
                        // name ending in 1.
                        List<FieldData> def = defaultData.Where(q=>q.Name.EndsWith(formNo.ToString())).ToList();
                        newRecipientFieldData.AddRange(def);
                    }

                    // With a limit of 0, 1 >= 0 holds on the first record, so each record becomes
                    // its own page numbered 1; formNo goes to 0 and the increment below makes it 1
                    // again.
                    if (formNo >= numberOfFormsPerPage)
                    {
                        newFormFieldList.Add(newRecipientFieldData);
                        formNo = 0;
                        newRecipientFieldData = new List<FieldData>();
                    }
                    formNo++;
                }
                // Closes a trailing partial page; with a limit of 0 nothing is left here, so no
                // page is added.
                if (newRecipientFieldData.Count > 0)
                {
                    newFormFieldList.Add(newRecipientFieldData);
                }
            }

            return newFormFieldList;
        }
    }
}
