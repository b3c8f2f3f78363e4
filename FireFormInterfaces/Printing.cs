namespace FireFormInterfaces
{
    /// <summary>A print layout that turns forms into a PDF.</summary>
    public interface IPrint
    {
        Stream PrintToPDF(List<object> forms, PrintParameters parameters);
    }

    /// <summary>A print layout that sends forms to the printer.</summary>
    public interface IPhysicalPrint
    {
        void Print(List<object> forms, PrintParameters parameters);
    }
}
