/*
 * Turns the pdf and print command lines into calls on print layouts. Run takes the fixed arguments
 * by position, and ReadParameters turns the remaining options into one PrintParameters and an
 * optional layout name before any plugin loads. Run then reads the records through the form's data
 * class and runs each matching layout in name order, writing a PDF through PrintToFile or calling
 * the layout's Print. A failing layout is reported and counted in the result while the others go
 * on, but an ArgumentException stops the whole run.
 */
using System.Drawing;
using System.Globalization;
using FireFormInterfaces;
using LanviLor;

namespace FormHost
{
    /// <summary>
    /// The print commands: the form records of a JSON file through one print layout, or through
    /// each layout of the form type and year, either to PDF files (IPrint.PrintToPDF) or to the
    /// printer (IPhysicalPrint.Print), with the PrintParameters given on the command line.
    /// </summary>
    public static class PrintCommands
    {
        public const string Usage =
            "usage: pdf <formType> <year> <file.json> <out.pdf> [options]\n" +
            "       print <formType> <year> <file.json> [options]\n" +
            "options: --layout <PrintClass> --kind <FormKind> --type <PrintType> --draft\n" +
            "         --offset <x>,<y> --size <width>,<height> --default <Name>=<Value> (repeatable)\n" +
            "Without --layout every layout of the form prints; pdf then writes <out>.<PrintClass>.pdf.";

        /// <summary>
        /// pdf|print … as in Usage. Returns 0 when every layout printed, 1 when a layout refused
        /// (for example "No printable forms found"), and throws ArgumentException on bad arguments.
        /// </summary>
        public static int Run(string[] args)
        {
            // Main has already rejected an empty array and sends only pdf or print here, so
            // args[0] is one of those two. pdf needs the extra output path, giving five fixed
            // arguments instead of four.
            var toPdf = args[0] == "pdf";
            var fixedCount = toPdf ? 5 : 4;
            if (args.Length < fixedCount)
            {
                throw new ArgumentException(Usage);
            }
            var formType = args[1];
            // The year is parsed with the invariant culture, so a value such as 2025 reads the
            // same on any machine.
            var year = short.Parse(args[2], CultureInfo.InvariantCulture);
            string layout = null;
            // Options are read first, so a bad option fails before any plugin or file is touched.
            var parameters = ReadParameters(args, fixedCount, ref layout);

            var plugins = Host.LoadPlugins();
            var dataClass = Host.FindClass(plugins, formType, year, typeof(DataObjectAttribute));
            var records = Host.ReadRecords(dataClass, args[3]);
            // Ordinal name order fixes the order in which layouts run and report, whatever order
            // the plugins give.
            var layouts = Host.FindClasses(plugins, formType, year, typeof(PrintAttribute))
                .OrderBy(t => t.Name, StringComparer.Ordinal)
                .ToList();
            if (layout != null)
            {
                // The chosen layout name must equal a class name exactly, including case.
                layouts = layouts.Where(t => t.Name == layout).ToList();
                if (layouts.Count == 0)
                {
                    throw new ArgumentException($"No print layout {layout} for {formType} {year}.");
                }
            }
            else if (layouts.Count == 0)
            {
                throw new ArgumentException($"No print layouts for {formType} {year}.");
            }

            var result = 0;
            foreach (var type in layouts)
            {
                try
                {
                    if (toPdf)
                    {
                        // With one chosen layout the output path is used as given. Otherwise each
                        // layout gets its own file, so out.pdf and layout Print_A give
                        // out.Print_A.pdf.
                        var path = layout != null ? args[4] : Path.ChangeExtension(args[4], type.Name + ".pdf");
                        PrintToFile((IPrint)Activator.CreateInstance(type), records, parameters, path);
                        Console.WriteLine($"{type.Name}: {path}");
                    }
                    else if (Activator.CreateInstance(type) is IPhysicalPrint printer)
                    {
                        printer.Print(records, parameters);
                        Console.WriteLine($"{type.Name}: printed to {PrinterStub.Printer.SpoolFolder}");
                    }
                    else
                    {
                        Console.Error.WriteLine($"{type.Name}: has no physical print");
                        result = 1;
                    }
                }
                catch (Exception ex) when (ex is not ArgumentException)
                {
                    // Argument errors pass through to Main, which ends the run with code 2. Any
                    // other failure only sets the result to 1, such as a layout finding no
                    // printable records or a class that is not an IPrint.
                    Console.Error.WriteLine($"{type.Name}: {ex.Message}");
                    result = 1;
                }
            }
            return result;
        }

        /// <summary>Writes the layout's PDF of the records to the file.</summary>
        public static void PrintToFile(IPrint layout, List<object> records, PrintParameters parameters, string path)
        {
            // Both streams are disposed after the copy. File.Create replaces an existing file, and
            // the copy starts at the PDF stream's current position.
            using (var pdf = layout.PrintToPDF(records, parameters))
            using (var file = File.Create(path))
            {
                pdf.CopyTo(file);
            }
        }

        /// <summary>Reads the options after the fixed arguments into PrintParameters.</summary>
        static PrintParameters ReadParameters(string[] args, int start, ref string layout)
        {
            var parameters = new PrintParameters();
            for (int i = start; i < args.Length; i++)
            {
                var option = args[i];
                // --draft is the only option without a value, so it does not consume the next
                // argument.
                if (option == "--draft")
                {
                    parameters.IsDraft = true;
                    continue;
                }
                if (i + 1 >= args.Length)
                {
                    throw new ArgumentException($"{option} needs a value.\n{Usage}");
                }
                // Advancing i here makes the loop resume after the value. A repeated option
                // overwrites the earlier value, except --default, which adds another field.
                var value = args[++i];
                switch (option)
                {
                    case "--layout":
                        layout = value;
                        break;
                    case "--kind":
                        parameters.FormKind = ParseEnum<PrintParameters.FormKindEnum>(value);
                        break;
                    case "--type":
                        parameters.PrintType = ParseEnum<PrintParameters.PrintTypeEnum>(value);
                        break;
                    case "--offset":
                        var offset = ParsePair(value);
                        parameters.PrePrintedOffset = new PointF(offset[0], offset[1]);
                        break;
                    case "--size":
                        var size = ParsePair(value);
                        parameters.PrePrintedSizeOffset = new SizeF(size[0], size[1]);
                        break;
                    case "--default":
                        var equals = value.IndexOf('=');
                        // An index of -1 (no '=') or 0 (empty name) is rejected. The split is at
                        // the first '=', so A=b=c gives name A and value b=c, and A= gives an
                        // empty value.
                        if (equals < 1)
                        {
                            throw new ArgumentException($"--default takes <Name>=<Value>, not {value}.");
                        }
                        parameters.DefaultData.Add(new FieldDataString { Name = value.Substring(0, equals), Value = value.Substring(equals + 1) });
                        break;
                    default:
                        throw new ArgumentException($"Unknown option {option}.\n{Usage}");
                }
            }
            return parameters;
        }

        static T ParseEnum<T>(string value) where T : struct, Enum
        {
            // Names match regardless of case. IsDefined also rejects numeric text such as 99,
            // which TryParse accepts even though no member has that value.
            if (!Enum.TryParse(value, true, out T parsed) || !Enum.IsDefined(parsed))
            {
                throw new ArgumentException($"{value} is not one of {string.Join(", ", Enum.GetNames<T>())}.");
            }
            return parsed;
        }

        static float[] ParsePair(string value)
        {
            // Exactly one comma is allowed and the numbers use the invariant culture, so 1.5,-2
            // gives 1.5 and -2. A malformed number throws FormatException, which Main reports.
            var parts = value.Split(',');
            if (parts.Length != 2)
            {
                throw new ArgumentException($"Expected two numbers as <a>,<b>, not {value}.");
            }
            return parts.Select(p => float.Parse(p, NumberStyles.Float, CultureInfo.InvariantCulture)).ToArray();
        }
    }
}
