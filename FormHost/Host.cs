using System.Reflection;
using FireFormInterfaces;
using Newtonsoft.Json.Linq;

namespace FormHost
{
    /// <summary>
    /// What a forms host does with the plug-ins: load the plug-in assembly, find its classes by
    /// their attributes, read form records from JSON, and validate them.
    /// </summary>
    public static class Host
    {
        public const string PluginFile = "Forms.dll";

        /// <summary>Loads the plug-in assembly that lies next to the program.</summary>
        public static Assembly LoadPlugins()
        {
            return Assembly.LoadFrom(Path.Combine(AppContext.BaseDirectory, PluginFile));
        }

        /// <summary>The classes of the form type and year that carry the role attribute, such as DataObjectAttribute.</summary>
        public static List<Type> FindClasses(Assembly plugins, string formType, short year, Type role)
        {
            return plugins.GetTypes()
                .Where(t => t.IsClass && !t.IsAbstract && t.IsDefined(role, false))
                .Where(t => t.GetCustomAttribute<FormTypeAttribute>()?.FormType == formType)
                .Where(t => t.GetCustomAttribute<FormYearAttribute>()?.Year == year)
                .ToList();
        }

        /// <summary>The one class of the form type and year with the role attribute.</summary>
        public static Type FindClass(Assembly plugins, string formType, short year, Type role)
        {
            var found = FindClasses(plugins, formType, year, role);
            if (found.Count != 1)
            {
                throw new InvalidOperationException(
                    $"Expected one [{role.Name.Replace("Attribute", "")}] class for {formType} {year}, found {found.Count}.");
            }
            return found[0];
        }

        /// <summary>Reads a JSON array of records, each becoming an object of the data class.</summary>
        public static List<object> ReadRecords(Type dataClass, string file)
        {
            var records = JArray.Parse(File.ReadAllText(file));
            return records.Select(r => r.ToObject(dataClass)).ToList();
        }

        /// <summary>
        /// validate &lt;formType&gt; &lt;year&gt; &lt;file.json&gt;: prints whether each record is valid and,
        /// for each failing field, its messages. Returns 0 when every record is valid, else 1.
        /// </summary>
        public static int Validate(string[] args, TextWriter output)
        {
            if (args.Length != 4)
            {
                throw new ArgumentException("usage: validate <formType> <year> <file.json>");
            }
            var dataClass = FindClass(LoadPlugins(), args[1], short.Parse(args[2]), typeof(DataObjectAttribute));
            var allValid = true;
            var number = 0;
            foreach (var record in ReadRecords(dataClass, args[3]))
            {
                number++;
                var result = ((IFormValidation)record).Validate();
                allValid &= result.IsValid;
                output.WriteLine($"Record {number} (Id {result.Id}): {(result.IsValid ? "valid" : "invalid")}");
                foreach (var line in MessageLines(result))
                {
                    output.WriteLine("  " + line);
                }
            }
            return allValid ? 0 : 1;
        }

        /// <summary>
        /// One line per failing field and message, plus the payer/recipient flags. The "form" entry,
        /// which repeats every message, is left out. Text that is not JSON is shown as it is.
        /// </summary>
        public static List<string> MessageLines(ValidationResult result)
        {
            var lines = new List<string>();
            JObject messages;
            try
            {
                messages = JObject.Parse(result.Message);
            }
            catch (Newtonsoft.Json.JsonReaderException)
            {
                lines.Add(result.Message);
                return lines;
            }
            foreach (var entry in messages.Properties().Where(p => p.Name != "form"))
            {
                foreach (var message in ((string)entry.Value).Split('|'))
                {
                    lines.Add($"{entry.Name}: {message}");
                }
            }
            return lines;
        }
    }
}
