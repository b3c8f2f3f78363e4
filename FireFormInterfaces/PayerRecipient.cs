namespace FireFormInterfaces
{
    /// <summary>The payer (filer) side of a form, as the shared payer rules read it.</summary>
    public interface IFireFormPayer
    {
        string TinNumber { get; set; }
        string Name { get; set; }
        string StreetAddress { get; set; }
        string StreetAddress2 { get; set; }
        string City { get; set; }
        string State { get; set; }
        string PostalCode { get; set; }
        string Country { get; set; }
        string PhoneNumber { get; set; }
        string Email { get; set; }
    }

    public interface IFireFormPayerContact
    {
        string Contact { get; set; }
    }

    /// <summary>A payer that may be a person, named by first and last name.</summary>
    public interface IFireFormPayerNames
    {
        string FirstName { get; set; }
        string LastName { get; set; }
    }

    /// <summary>The recipient side of a form, as the shared recipient rules read it.</summary>
    public interface IFireFormRecipient
    {
        string TinNumber { get; set; }
        string FirstName { get; set; }
        string MiddleName { get; set; }
        string LastName { get; set; }
        string Suffix { get; set; }
        string StreetAddress1 { get; set; }
        string StreetAddress2 { get; set; }
        string City { get; set; }
        string State { get; set; }
        string PostalCode { get; set; }
        string Country { get; set; }
        string PhoneNumber { get; set; }
        string Email { get; set; }
    }

    /// <summary>A recipient that may be a business.</summary>
    public interface IFireFormRecipientBusinessName
    {
        string BusinessName { get; set; }
    }
}
