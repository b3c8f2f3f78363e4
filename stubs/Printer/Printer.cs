// Stand-in for the printer device, which can't be had here. It takes each finished PDF job and
// writes it into a spool folder, so a run can be read back. The folder is named by the
// environment variable FORMS_PRINTER_SPOOL; without it, a "forms-printer-spool" folder in the
// temporary folder is used.

namespace PrinterStub
{
    /// <summary>
    /// The printer the forms print to. Each job lands in the spool folder as one PDF file.
    /// </summary>
    public static class Printer
    {
        /// <summary>
        /// Environment variable naming the spool folder.
        /// </summary>
        public const string SpoolFolderVariable = "FORMS_PRINTER_SPOOL";

        static int jobNumber;

        /// <summary>
        /// The spool folder: FORMS_PRINTER_SPOOL when set, otherwise "forms-printer-spool" in
        /// the temporary folder.
        /// </summary>
        public static string SpoolFolder
        {
            get
            {
                var folder = Environment.GetEnvironmentVariable(SpoolFolderVariable);
                if (string.IsNullOrWhiteSpace(folder))
                    folder = Path.Combine(Path.GetTempPath(), "forms-printer-spool");
                return folder;
            }
        }

        /// <summary>
        /// Spools one PDF job and returns the path of its file. Job files are named by time and
        /// a running number, so they sort in the order they were printed.
        /// </summary>
        public static string Print(byte[] pdf)
        {
            if (pdf == null || pdf.Length == 0)
                throw new ArgumentException("A print job needs a PDF document", nameof(pdf));

            var folder = SpoolFolder;
            Directory.CreateDirectory(folder);
            var number = Interlocked.Increment(ref jobNumber);
            var name = string.Format("{0:yyyyMMdd-HHmmss-fff}-{1}-{2:D4}.pdf",
                DateTime.Now, Environment.ProcessId, number);
            var path = Path.Combine(folder, name);
            File.WriteAllBytes(path, pdf);
            return path;
        }
    }
}
