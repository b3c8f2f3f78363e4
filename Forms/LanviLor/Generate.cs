using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using iTextSharp.text;
using iTextSharp.text.pdf;

namespace LanviLor
{
    /// <summary>
    /// Fills a print's PDF template, one page of data at a time. Each ApplyDataToPage call adds
    /// a copy of the template with its AcroForm fields filled by FieldData name; names the
    /// template lacks are skipped. Save writes all pages as one document, SaveToFiles one file
    /// per page for the printer.
    /// </summary>
    /// <remarks>
    /// The third constructor argument asks for the final copy (the front-only, digital or
    /// physical variant the print types name): each page is flattened, its values drawn into the
    /// page and its fields removed, so only the filled face of the form remains and nothing is
    /// left to edit. Without it the saved document keeps its fields, each page's under a parent
    /// field "Page1", "Page2", … so that equal names on different pages keep their own values.
    /// Page files for the printer are always flattened.
    /// A draft has "DRAFT" written across each page.
    /// </remarks>
    public class Generate
    {
        /// <summary>
        /// Name of the parent field holding a page's fields in a saved document: "Page" and the
        /// page number.
        /// </summary>
        public const string PAGE_FIELD_PREFIX = "Page";

        const string DRAFT_TEXT = "DRAFT";

        readonly byte[] _template;
        readonly bool _isDraft;
        readonly bool _finalCopy;
        readonly List<byte[]> _pages = new List<byte[]>();

        /// <summary>
        /// Reads the template whole. A null template (no embedded resource of that name) throws.
        /// </summary>
        public Generate(Stream template, bool isDraft, bool finalCopy)
        {
            if (template == null)
                throw new ArgumentNullException(nameof(template), "The PDF template was not found");
            using (var memory = new MemoryStream())
            {
                template.CopyTo(memory);
                _template = memory.ToArray();
            }
            _isDraft = isDraft;
            _finalCopy = finalCopy;
        }

        /// <summary>
        /// Adds one page: a copy of the template with the given fields filled.
        /// </summary>
        public void ApplyDataToPage(List<FieldData> page)
        {
            var reader = new PdfReader(_template);
            using (var output = new MemoryStream())
            {
                var stamper = new PdfStamper(reader, output);
                var fields = stamper.AcroFields;
                foreach (var field in page)
                {
                    if (fields.GetFieldItem(field.Name) == null)
                        continue;
                    if (field is FieldDataBool check)
                        SetCheck(fields, field.Name, check.Value == true);
                    else
                        fields.SetField(field.Name, FormatValue(field));
                }
                if (_isDraft)
                    MarkDraft(stamper, reader.NumberOfPages);
                stamper.FormFlattening = _finalCopy;
                stamper.Close();
                reader.Close();
                _pages.Add(output.ToArray());
            }
        }

        /// <summary>
        /// Writes all pages, in the order they were applied, as one PDF.
        /// </summary>
        public void Save(string path)
        {
            if (_pages.Count == 0)
                throw new InvalidOperationException("No pages to save");

            using (var file = new FileStream(path, FileMode.Create, FileAccess.Write))
            {
                var copy = new PdfCopyFields(file);
                for (int i = 0; i < _pages.Count; i++)
                {
                    var page = _finalCopy ? _pages[i] : NestFields(_pages[i], PAGE_FIELD_PREFIX + (i + 1).ToString());
                    copy.AddDocument(new PdfReader(page));
                }
                copy.Close();
            }
        }

        /// <summary>
        /// Writes each page to its own flattened PDF file in the temporary folder and returns the
        /// paths in page order.
        /// </summary>
        public List<string> SaveToFiles()
        {
            var run = Guid.NewGuid().ToString("N");
            var files = new List<string>();
            for (int i = 0; i < _pages.Count; i++)
            {
                var path = Path.Combine(Path.GetTempPath(), string.Format("forms-{0}-page-{1:D4}.pdf", run, i + 1));
                File.WriteAllBytes(path, _finalCopy ? _pages[i] : Flatten(_pages[i]));
                files.Add(path);
            }
            return files;
        }

        /// <summary>
        /// Text as is, decimals as money (1,234.56), dates as MM/dd/yyyy, integers as digits;
        /// a null value leaves the field empty.
        /// </summary>
        static string FormatValue(FieldData field)
        {
            switch (field)
            {
                case FieldDataString text:
                    return text.Value ?? "";
                case FieldDataDecimal amount:
                    return amount.Value?.ToString("#,##0.00", CultureInfo.InvariantCulture) ?? "";
                case FieldDataDate date:
                    return date.Value?.ToString("MM/dd/yyyy", CultureInfo.InvariantCulture) ?? "";
                case FieldDataInt number:
                    return number.Value?.ToString(CultureInfo.InvariantCulture) ?? "";
                case FieldDataBool check:
                    return check.Value == true ? "X" : "";
                default:
                    throw new NotSupportedException("Unknown field data kind " + field.GetType().Name);
            }
        }

        /// <summary>
        /// Checks or clears a check box by its "on" appearance state; a text field takes an "X".
        /// </summary>
        static void SetCheck(AcroFields fields, string name, bool value)
        {
            if (fields.GetFieldType(name) != AcroFields.FIELD_TYPE_CHECKBOX)
            {
                fields.SetField(name, value ? "X" : "");
                return;
            }
            var onState = "Yes";
            foreach (var state in fields.GetAppearanceStates(name))
            {
                if (state != "Off")
                {
                    onState = state;
                    break;
                }
            }
            fields.SetField(name, value ? onState : "Off");
        }

        /// <summary>
        /// Writes "DRAFT" in light grey across each page, over the content.
        /// </summary>
        static void MarkDraft(PdfStamper stamper, int pageCount)
        {
            var font = BaseFont.CreateFont(BaseFont.HELVETICA_BOLD, BaseFont.WINANSI, BaseFont.NOT_EMBEDDED);
            for (int page = 1; page <= pageCount; page++)
            {
                var size = stamper.Reader.GetPageSize(page);
                var content = stamper.GetOverContent(page);
                content.SaveState();
                content.SetGrayFill(0.75f);
                content.BeginText();
                content.SetFontAndSize(font, 96);
                content.ShowTextAligned(Element.ALIGN_CENTER, DRAFT_TEXT,
                    (size.Left + size.Right) / 2, (size.Bottom + size.Top) / 2, 45);
                content.EndText();
                content.RestoreState();
            }
        }

        static byte[] Flatten(byte[] page)
        {
            var reader = new PdfReader(page);
            using (var output = new MemoryStream())
            {
                var stamper = new PdfStamper(reader, output);
                stamper.FormFlattening = true;
                stamper.Close();
                reader.Close();
                return output.ToArray();
            }
        }

        /// <summary>
        /// Puts the page's top-level fields under one parent field of the given name, so "Box#1"
        /// becomes "Page2.Box#1".
        /// </summary>
        static byte[] NestFields(byte[] page, string parentName)
        {
            var reader = new PdfReader(page);
            var form = reader.Catalog.GetAsDict(PdfName.Acroform);
            var fields = form?.GetAsArray(PdfName.Fields);
            if (fields == null || fields.Size == 0)
            {
                reader.Close();
                return page;
            }
            var parent = new PdfDictionary();
            parent.Put(PdfName.T, new PdfString(parentName));
            parent.Put(PdfName.Kids, fields);
            var parentReference = reader.AddPdfObject(parent);
            for (int i = 0; i < fields.Size; i++)
            {
                var field = (PdfDictionary)PdfReader.GetPdfObject(fields[i]);
                field.Put(PdfName.Parent, parentReference);
            }
            form.Put(PdfName.Fields, new PdfArray(parentReference));
            using (var output = new MemoryStream())
            {
                var stamper = new PdfStamper(reader, output);
                stamper.Close();
                reader.Close();
                return output.ToArray();
            }
        }
    }
}
