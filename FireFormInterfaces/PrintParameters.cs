using System.Drawing;
using LanviLor;

namespace FireFormInterfaces
{
    /// <summary>What the host asks of a print: which copy, how it is printed, and the data every form shares.</summary>
    public class PrintParameters
    {
        public enum FormKindEnum
        {
            Original,
            Recipient,
            SingleRecipientPerPage,
            SameRecipientPerPage,
            Vwing,
            Visual,
            Single,
            SameForm,
            MultiplForms,
            ManyRecipient,
            Copy1ToRecipient,
            SameDataForAll,
            NewRecipientOnEachPage,
            Distributable,
            CopyB
        }

        public enum PrintTypeEnum
        {
            AsForm,
            PrePrinted,
            PrintFront,
            Physical,
            Normal,
            From,
            Font,
            Digital,
            CoverPage,
            Copy,
            SSN,
            PreProcessed,
            IRS,
            EVERYTHING,
            VectorGraphics,
            MultiPages,
            BypassPrinter
        }

        public FormKindEnum FormKind { get; set; }

        public PrintTypeEnum PrintType { get; set; }

        public bool IsDraft { get; set; }

        public List<FieldData> DefaultData { get; set; } = new List<FieldData>();

        /// <summary>Points the printed content is shifted by on pre-printed paper.</summary>
        public PointF PrePrintedOffset { get; set; }

        /// <summary>Points added to the page width and height on pre-printed paper.</summary>
        public SizeF PrePrintedSizeOffset { get; set; }
    }
}
