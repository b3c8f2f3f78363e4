using System.Collections.Generic;
using System.Drawing;
using System.IO;
using PdfSharp.Drawing;
using PdfSharp.Pdf;

namespace LanviLor
{
    /// <summary>
    /// Sends filled pages to the printer as one job. Each page is placed on a page of its own
    /// size, shifted by the pre-printed offset and stretched by the pre-printed size offset, so
    /// the values land in the boxes of pre-printed paper.
    /// </summary>
    public class Render
    {
        readonly List<string> _files;
        readonly PointF _offset;
        readonly SizeF _sizeOffset;

        /// <summary>
        /// The page files in print order, the shift in points (X to the right, Y down) and the
        /// points added to each page's width and height.
        /// </summary>
        public Render(List<string> files, PointF prePrintedOffset, SizeF prePrintedSizeOffset)
        {
            _files = files;
            _offset = prePrintedOffset;
            _sizeOffset = prePrintedSizeOffset;
        }

        /// <summary>
        /// Places every page of every file, hands the document to the printer and removes the
        /// page files, which are spent once the job is spooled.
        /// </summary>
        public void PrintPdf()
        {
            var document = Place();
            using (var output = new MemoryStream())
            {
                document.Save(output, false);
                PrinterStub.Printer.Print(output.ToArray());
            }
            foreach (var file in _files)
                File.Delete(file);
        }

        /// <summary>
        /// Builds the document to print: each source page drawn at (X, Y) with its width and
        /// height grown by the size offset.
        /// </summary>
        PdfDocument Place()
        {
            var document = new PdfDocument();
            foreach (var file in _files)
            {
                using (var form = XPdfForm.FromFile(file))
                {
                    for (int number = 1; number <= form.PageCount; number++)
                    {
                        form.PageNumber = number;
                        var page = document.AddPage();
                        page.Width = XUnit.FromPoint(form.PointWidth);
                        page.Height = XUnit.FromPoint(form.PointHeight);
                        using (var graphics = XGraphics.FromPdfPage(page))
                        {
                            graphics.DrawImage(form, _offset.X, _offset.Y,
                                form.PointWidth + _sizeOffset.Width, form.PointHeight + _sizeOffset.Height);
                        }
                    }
                }
            }
            return document;
        }
    }
}
