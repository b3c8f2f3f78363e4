namespace FireFormInterfaces
{
    /// <summary>The form a class belongs to, such as "1099-PATR" or "W-2C".</summary>
    [AttributeUsage(AttributeTargets.Class)]
    public class FormTypeAttribute : Attribute
    {
        public FormTypeAttribute(string formType)
        {
            FormType = formType;
        }

        public string FormType { get; }
    }

    /// <summary>The tax year a class belongs to.</summary>
    [AttributeUsage(AttributeTargets.Class)]
    public class FormYearAttribute : Attribute
    {
        public FormYearAttribute(short year)
        {
            Year = year;
        }

        public short Year { get; }
    }

    /// <summary>Marks a print layout and names its template file.</summary>
    [AttributeUsage(AttributeTargets.Class)]
    public class PrintAttribute : Attribute
    {
        public PrintAttribute(string templateFile)
        {
            TemplateFile = templateFile;
        }

        public string TemplateFile { get; }
    }

    /// <summary>Marks the class that stores the data of a form in the database.</summary>
    [AttributeUsage(AttributeTargets.Class)]
    public class DataOperationsAttribute : Attribute
    {
    }

    /// <summary>Marks the class that holds the data of one form.</summary>
    [AttributeUsage(AttributeTargets.Class)]
    public class DataObjectAttribute : Attribute
    {
    }

    /// <summary>Names the class that stores a data class in the database.</summary>
    [AttributeUsage(AttributeTargets.Class, Inherited = false)]
    public class DataOperationClassAttribute : Attribute
    {
        public DataOperationClassAttribute(Type operationsClass)
        {
            OperationsClass = operationsClass;
        }

        public Type OperationsClass { get; }
    }

    public static class FormYears
    {
        public const short Year2026 = 2026;
    }
}
