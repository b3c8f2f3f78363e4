/*
 * Fills an embedded W-2G PDF template with form data and either returns the result as a stream or
 * prints it. PrintToPDF and Print share one pipeline. ExtractOperableItems filters the input, each
 * W_2G becomes a field list, FillFormsData groups those lists into pages of FORMS_PER_PAGE slots,
 * and Generate adds one page per list. Only the final step differs: a temporary PDF read back into
 * memory, or files passed to Render.
 */
using System;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Collections.Generic;
using RalriTo.Forms2026;
using LanviLor.Forms2026;
using FireFormInterfaces;
using FireFormInterfaces.Forms2026;

namespace LanviLor.Forms2026 {
    [FormType("W-2G")]
    [FormYear((short) 2026)]
    [Print("5231-W2G-2026-OUTPUT.pdf")]
    public class Print_5231_W2G_2026_OUTPUT : IPrint, IPhysicalPrint {
        /// <summary>
        /// Manifest resource name of the blank template, looked up by this exact string.
        /// </summary>
        public const string RESOURCE_NAME = "9a6ee5ff-b81c-4b30-a90b-b34943a8746f";

        /// <summary>
        /// Drives FillFormsData: the number of copies on recipient pages, and the number of forms
        /// packed per page otherwise.
        /// </summary>
        public const int FORMS_PER_PAGE = 2;

        /// <summary>
        /// Keeps only W_2G instances, in input order, so the later `as W_2G` cast in the print
        /// methods always succeeds for them.
        /// </summary>
        public List<IW_2G> ExtractOperableItems(List<object> objects) {
            Type type = typeof(IW_2G);
            return objects.Where(q => type.IsAssignableFrom(q.GetType()) && q is W_2G)
                    .Select(q => (IW_2G) q)
                    .ToList();
        }

        public Stream PrintToPDF(List<Object> forms, PrintParameters parameters) {

            List<IW_2G> w2gForms = ExtractOperableItems(forms);

            // An empty selection stops here, before any template is loaded or file written.
            if (w2gForms.Count == 0) {
                throw new Exception("No printable forms found");
            }

            List<List<FieldData>> dataLists = new List<List<FieldData>>();

            foreach (IW_2G form in w2gForms) {
                W_2G? w2gForm = form as W_2G;
                var fd = w2gForm.ToFieldData();
                dataLists.Add(fd);
            }

            // Recipient copies repeat one form across the page; other kinds pack different forms
            // into the slots.
            dataLists = FillFormsData(
            dataLists,
            FORMS_PER_PAGE,
            parameters.FormKind == PrintParameters.FormKindEnum.Recipient,
            parameters.DefaultData);
            
            Assembly assembly = Assembly.GetExecutingAssembly();
            Stream? stream = assembly.GetManifestResourceStream(RESOURCE_NAME);
            
            Generate gen = new Generate(stream, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.IRS);
            foreach (var pageData in dataLists) {
                gen.ApplyDataToPage(pageData);
            }
            
            // Generate saves to a path, so a temporary file bridges to the returned stream.
            // Position 0 lets the caller read from the start, and the file is removed once its
            // bytes are in memory.
            string tempFileName = Path.GetTempFileName();
            gen.Save(tempFileName);
            var outStream = new MemoryStream(File.ReadAllBytes(tempFileName)) {
                Position = 0
            };
            File.Delete(tempFileName);
            
            return outStream;
        }

        public void Print(List<object> forms, PrintParameters parameters) {
            List<IW_2G> w2gForms = ExtractOperableItems(forms);

            if (w2gForms.Count == 0) {
                throw new Exception("No printable forms found");
            }

            List<List<FieldData>> dataLists = new List<List<FieldData>>();

            foreach (IW_2G form in w2gForms) {
                W_2G? w2gForm = form as W_2G;
                var fd = w2gForm.ToFieldData();
                dataLists.Add(fd);
            }

            dataLists = FillFormsData(
            dataLists,
            FORMS_PER_PAGE,
            parameters.FormKind == PrintParameters.FormKindEnum.Recipient,
            parameters.DefaultData);
            
            Assembly assembly = Assembly.GetExecutingAssembly();
            Stream? stream = assembly.GetManifestResourceStream(RESOURCE_NAME);
            
            Generate gen = new Generate(stream, parameters.IsDraft, parameters.PrintType == PrintParameters.PrintTypeEnum.IRS);
            foreach (var pageData in dataLists) {
                gen.ApplyDataToPage(pageData);
            }
            
            List<string> files = gen.SaveToFiles();
            
            // Prints the saved files, shifted by the pre-printed position and size offsets from
            // the parameters.
            Render pr = new Render(files, parameters.PrePrintedOffset, parameters.PrePrintedSizeOffset);            
            pr.PrintPdf();
        }

        /// <summary>
        /// Turns one field list per form into one field list per page. Names containing # get the
        /// slot number appended, so Amount# becomes Amount#1 or Amount#2 and fills its own slot.
        /// </summary>
        private List<List<FieldData>> FillFormsData(List<List<FieldData>> data, int numberOfFormsPerPage, bool sameRecipientPerPage, List<FieldData> defaultData) {
            List<List<FieldData>> result = new List<List<FieldData>>();
            if (sameRecipientPerPage) {
                foreach (var formFields in data) {
                    List<FieldData> pageData = new List<FieldData>();
                    // Each form fills every slot of its own page. The whole defaultData list is
                    // appended once per slot, so with two slots it appears twice.
                    for (int i = 1; i <= numberOfFormsPerPage; i++) {
                        foreach (FieldData fieldData in formFields) {
                            // The suffix goes on the clone, so the input names stay unsuffixed for
                            // the next slot instead of growing into Amount#12.
                            FieldData newFieldData = fieldData.Clone();
                            if (newFieldData.Name.Contains("#")) {
                                newFieldData.Name = newFieldData.Name + i.ToString();
                            }
                            pageData.Add(newFieldData);
                        }

                        if (defaultData.Count > 0) {
                            pageData.AddRange(defaultData);
                        }
                    }
                    result.Add(pageData);
                }
            } else {
                int formNo = 1;
                List<FieldData> pageData = new List<FieldData>();
                foreach (var formFields in data) {
                    foreach (FieldData fieldData in formFields) {
                        FieldData newFieldData = fieldData.Clone();
                        if (newFieldData.Name.Contains("#")) {
                            newFieldData.Name = newFieldData.Name + formNo.ToString();
                        }

                        pageData.Add(newFieldData);
                    }
                    if (defaultData.Count > 0) {
                        // Adds only defaults whose names end with the slot number; for slot 1 this
                        // also matches names ending in 11.
                        var dd = defaultData.Where(q=>q.Name.EndsWith(formNo.ToString())).ToList();
                        pageData.AddRange(dd);
                    }

                    // Three forms with two slots: forms 1 and 2 close page one, form 3 starts page
                    // two in slot 1, and that partial page is added after the loop.
                    if (formNo >= numberOfFormsPerPage) {
                        result.Add(pageData);
                        formNo = 0;
                        pageData = new List<FieldData>();

                    }
                    formNo++;
                    
                }
                
                if (pageData.Count > 0) {
                    result.Add(pageData);
                }
            }
            return result;
        }
    }
}
