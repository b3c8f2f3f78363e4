/*
 * Holds one 2025 1094-B transmittal and checks it. The filer's fields are exposed a second time
 * through the payer interface, so the shared payer rules can read them under payer names.
 * PayerToField then turns those names back into the property names that errors are filed under.
 * Validate clears the error list, records which fields belong to the filer, runs the payer rules
 * and then the form rules, and folds the failures into one JSON-like text. ToFieldData turns the
 * same properties into named values for printing.
 */
using System.Collections.Generic;
using System.Linq;
using FireFormInterfaces;
using FireFormInterfaces.Forms2025;
using FireFormValidations;
using LanviLor;

namespace RalriTo.Forms2025
{
    /// <summary>
    /// One 2025 1094-B transmittal: the filer (boxes 1 to 8, the payer the shared payer rules
    /// check) and box 9, the number of Forms 1095-B sent with it.
    /// </summary>
    [FormYear(2025)]
    [FormType("1094-B")]
    [DataObject]
    public class _1094_B : I_1094_B, IId, IFormValidation, IFireFormPayer
    {
        /// <summary>
        /// Failures of the current Validate call only. Validate clears it first, and ValidateTrue
        /// is the single place that adds to it.
        /// </summary>
        private List<ValidatorResult> _formErrors = new List<ValidatorResult>();
        /// <summary>
        /// Property names of the filer fields, used to decide isPayerValid. A failure on any of
        /// these sets it to false. Because it is a set, refilling it on each Validate call adds no
        /// duplicates.
        /// </summary>
        private HashSet<string> _payerFields = new HashSet<string>();

        /// <summary>
        /// The filer is a US filer unless told otherwise, as in the other forms.
        /// </summary>
        public _1094_B()
        {
            // The payer rules accept only the exact country US, so a new record passes the country
            // rule until Country_ is changed.
            Country_ = "US";
        }

        public long Id { get; set; }
        public string Filers_name_ { get; set; }
        public string Employer_identification_number_ { get; set; }
        public string Contact_name_ { get; set; }
        public string Contact_telephone_number_ { get; set; }
        public string Street_address_ { get; set; }
        public string Street_address2_ { get; set; }
        public string City_town_ { get; set; }
        public string State_province_ { get; set; }
        public string Country_ { get; set; }
        public string ZIP_code_ { get; set; }
        public string Filers_email_ { get; set; }
        public int? Total_forms_1095B_ { get; set; }

        /// <summary>
        /// Read-only and not a payer member, so no rule checks it. It is built anew from the four
        /// address parts on every read and is printed as the last field.
        /// </summary>
        public string City_state_country_zip_ => new CityStateZipCountryFormatter { City = City_town_, State = State_province_, Zip = ZIP_code_, Country = Country_ }.Format();

        /// <summary>
        /// Each payer member reads and writes the filer's own property, so a change made through
        /// the interface changes this record directly. These ten member names are the ones Validate
        /// and PayerToField use.
        /// </summary>
        string IFireFormPayer.TinNumber { get => Employer_identification_number_; set => Employer_identification_number_ = value; }
        string IFireFormPayer.Name { get => Filers_name_; set => Filers_name_ = value; }
        string IFireFormPayer.StreetAddress { get => Street_address_; set => Street_address_ = value; }
        string IFireFormPayer.StreetAddress2 { get => Street_address2_; set => Street_address2_ = value; }
        string IFireFormPayer.City { get => City_town_; set => City_town_ = value; }
        string IFireFormPayer.State { get => State_province_; set => State_province_ = value; }
        string IFireFormPayer.PostalCode { get => ZIP_code_; set => ZIP_code_ = value; }
        string IFireFormPayer.Country { get => Country_; set => Country_ = value; }
        string IFireFormPayer.PhoneNumber { get => Contact_telephone_number_; set => Contact_telephone_number_ = value; }
        string IFireFormPayer.Email { get => Filers_email_; set => Filers_email_ = value; }

        /// <summary>
        /// Maps a payer member name to the filer's field name; unknown names give an empty string.
        /// </summary>
        private string PayerToField(string payerFieldName)
        {
            // The returned name goes into each error's field. For example, a failing TinNumber
            // rule is keyed under Employer_identification_number_.
            switch (payerFieldName)
            {
                case "TinNumber": return nameof(Employer_identification_number_);
                case "Name": return nameof(Filers_name_);
                case "StreetAddress": return nameof(Street_address_);
                case "StreetAddress2": return nameof(Street_address2_);
                case "City": return nameof(City_town_);
                case "State": return nameof(State_province_);
                case "PostalCode": return nameof(ZIP_code_);
                case "Country": return nameof(Country_);
                case "PhoneNumber": return nameof(Contact_telephone_number_);
                case "Email": return nameof(Filers_email_);
            }
            // An unknown payer name gives an empty string, so an error filed with it would be
            // keyed under an empty field name.
            return "";
        }

        /// <summary>
        /// Runs the payer rules on the filer and the form rules, then returns the Id, whether all
        /// passed, and a JSON-like text naming each failing field with its messages joined by "|",
        /// "isPayerValid":"false" when a filer field failed, and all messages under "form".
        /// </summary>
        public ValidationResult Validate()
        {
            _formErrors.Clear();
            // Every one of the ten payer names is mapped, so the set ends up holding exactly the
            // ten filer properties named in PayerToField.
            foreach (var name in new[] { "TinNumber", "Name", "StreetAddress", "StreetAddress2", "City", "State", "PostalCode", "Country", "PhoneNumber", "Email" })
            {
                _payerFields.Add(PayerToField(name));
            }

            // The payer rules get this record through its payer interface, so they check the filer
            // properties under payer names before the form rules run.
            PayerValidation(this);
            FormValidation();

            var isValid = true;
            var isPayerValid = true;
            var json = new List<string>();
            var formAllErrors = new HashSet<string>();
            // Only failing results are kept, grouped per field in order of first failure. Each
            // group becomes one entry of the text.
            var errorGroups = _formErrors.Where(vr => !vr.IsValid).GroupBy(vr => vr.Field, (field, validators) => new { field, validators = validators.ToList() });
            foreach (var error in errorGroups)
            {
                isValid = false;
                var fieldErrors = new List<string>();
                // Messages are deduplicated twice: per field in fieldErrors, keeping first-seen
                // order, and across all fields in formAllErrors.
                foreach (var item in error.validators.Distinct())
                {
                    if (!fieldErrors.Contains(item.Message))
                        fieldErrors.Add(item.Message);
                    formAllErrors.Add(item.Message);
                }
                if (_payerFields.Contains(error.field))
                    isPayerValid = false;
                // For an empty filer name and an empty city the text is { "Filers_name_":"This
                // field is required.", "City_town_":"This field is required.",
                // "isPayerValid":"false", "form":"This field is required." }. The shared message
                // appears once under form.
                json.Add($"\"{error.field}\":\"{string.Join("|", fieldErrors)}\"");
            }
            if (!isPayerValid)
                json.Add("\"isPayerValid\":\"false\"");
            var allErrors = string.Join("|", formAllErrors);
            // With no failures nothing is added, so the text is "{  }" and isValid stays true.
            if (allErrors.Length > 0)
                json.Add($"\"form\":\"{allErrors}\"");

            return new ValidationResult(Id, isValid, "{ " + string.Join(", ", json) + " }");
        }

        private void FormValidation()
        {
        }

        private void PayerValidation(IFireFormPayer payer)
        {
            // ValidateTrue records an error when its expression is true, so each expression below
            // states the failing case, not the valid one.
            this.ValidateTrue(payer.TinNumber.IsEmpty(),
                "This field is required.", PayerToField("TinNumber"));

            this.ValidateTrue(payer.Name.IsEmpty(),
                "This field is required.", PayerToField("Name"));
            // The format check runs only on a non-empty name, so an empty name gets just the
            // required message. For example, "Smith & Co." passes and "Smith/Co" fails.
            this.ValidateTrue(
            !payer.Name.IsEmpty() && !payer.Name.IsMatch(@"^[a-zA-Z0-9,.&'\- ]*$|^$"),
            "Payer name may only contain A-Z, 0-9, hyphens, apostrophes, period, comma, and ampersand.",
             PayerToField("Name"));
            this.ValidateTrue(payer.StreetAddress.IsEmpty(),
                "This field is required.", PayerToField("StreetAddress"));
                    // A street address made only of zeros after trimming, such as "000", is
                    // rejected.
                    this.ValidateTrue(
            !payer.StreetAddress.IsEmpty() && payer.StreetAddress.Trim().IsMatch(@"^[0]+$"),
            "Please enter a valid Address.",
             PayerToField("StreetAddress"));
            this.ValidateTrue(
                payer.Country.IsEmpty(),
                "This field is required.", PayerToField("Country"));
            // Only the exact text US passes, so a Country_ of CA fails here even though the phone
            // rule below accepts CA.
            this.ValidateTrue(
            !payer.Country.IsEmpty() &&
            !payer.Country.IsMatch(@"^(US)$"),
            "Only US is accepted for Payer country.",

                 PayerToField("Country"));
            this.ValidateTrue(
                payer.State.IsEmpty(),
                "This field is required.", PayerToField("State"));
            // The accepted codes include DC, the territories, and the military codes AA, AE and
            // AP.
            this.ValidateTrue(
                !payer.State.IsEmpty() &&
                !payer.State.IsMatch(
                    @"^(AL|AK|AZ|AR|CA|CO|CT|DE|DC|FL|GA|HI|ID|IL|IN|IA|KS|KY|LA|ME|MD|MA|MI|MN|MS|MO|MT|NE|NV|NH|NJ|NM|NY|NC|ND|OH|OK|OR|PA|RI|SC|SD|TN|TX|UT|VT|VA|WA|WV|WI|WY|AS|GU|PR|VI|AA|AE|AP|FM|MP|MH|PW)$"),
                "Please enter a valid state code.", PayerToField("State"));
            this.ValidateTrue(payer.City.IsEmpty(),
                "This field is required.", PayerToField("City"));
            // City is trimmed before matching, so leading or trailing spaces do not fail it.
            // Letters, digits, spaces and , . & ' - are allowed.
            this.ValidateTrue(
            !payer.City.IsEmpty()  && !payer.City.Trim().IsMatch(@"^[a-zA-Z0-9,.&'\- ]*$|^$"),
             "Please enter a valid City.",
            PayerToField("City"));
            this.ValidateTrue(payer.PostalCode.IsEmpty(),
                "This field is required.", PayerToField("PostalCode"));

            // The ZIP format is checked only when this record does not implement I_1042_S. The
            // required check above applies either way.
            if (!(this is I_1042_S))
            {
                // Accepts 12345, 123456789 and 12345-6789. Inputs such as 1234 or "12345 6789"
                // fail.
                this.ValidateTrue(!payer.PostalCode.IsEmpty() &&
                !payer.PostalCode.IsMatch(@"^(\d{5})$|^(\d{9})$|^(\d{5})-(\d{4})$"),
                "Please enter a valid ZIP code.", PayerToField("PostalCode"));
            }

            // An empty phone skips this rule. It also applies only when the country is empty, US
            // or CA. The pattern rejects one repeated digit such as 111-111-1111, the sequences
            // 123-456-7890 and 987-654-3210, and an area code or exchange of 000.
            this.ValidateTrue(!payer.PhoneNumber.IsEmpty() &&
            (payer.Country.IsEmpty() || payer.Country.IsEqual("US") || payer.Country.IsEqual("CA")) &&
                !payer.PhoneNumber.IsMatch(
                    @"^(?!\(?111\)?-? *(111)-? *-?(1111))(?!\(?222\)?-? *(222)-? *-?(2222))(?!\(?333\)?-? *(333)-? *-?(3333))(?!\(?444\)?-? *(444)-? *-?(4444))(?!\(?555\)?-? *(555)-? *-?(5555))(?!\(?666\)?-? *(666)-? *-?(6666))(?!\(?777\)?-? *(777)-? *-?(7777))(?!\(?888\)?-? *(888)-? *-?(8888))(?!\(?999\)?-? *(999)-? *-?(9999))(?!\(?987\)?-? *(654)-? *-?(3210))(?!\(?123\)?-? *(456)-? *-?(7890))(?!\(?000\)?)\(?\d{3}\)?-? *(?!000)\d{3}-? *-?\d{4}$"),
                "Please enter a valid phone number.", PayerToField("PhoneNumber"));            

            this.ValidateTrue(!payer.Email.IsEmpty() &&
                !payer.Email.IsMatch(@"^.+@[a-zA-Z0-9-]+\.[a-zA-Z0-9-.]+$"),
                "Please enter a valid email.", PayerToField("Email"));

            // These per-form checks make the phone required, each with its own form's wording.
            // Since the tests are on this object's type, which ones apply depends on the
            // interfaces it implements.
            if (this is I_1099_MISC || this is I_1099_NEC || this is IW_2 || this is I_1099_B
                || this is I_1099_DIV || this is I_1099_INT || this is I_1099_R || this is I_1099_G)
                this.ValidateTrue(payer.PhoneNumber.IsEmpty(),
                    "Please enter a valid Payer's Telephone no.", PayerToField("PhoneNumber"));
            if (this is I_1098_T || this is I_1099_S || this is I_1099_K)
                this.ValidateTrue(payer.PhoneNumber.IsEmpty(),
                    "Please enter a valid Filers's Telephone no.", PayerToField("PhoneNumber"));
            if (this is I_1095_B || this is I_5498_QA)
                this.ValidateTrue(payer.PhoneNumber.IsEmpty(),
                    "Please enter a valid Issuer's Telephone no.", PayerToField("PhoneNumber"));
            if (this is I_5498 || this is I_5498_SA || this is I_941)
                this.ValidateTrue(payer.PhoneNumber.IsEmpty(),
                    "Please enter a valid Trustee's Telephone no.", PayerToField("PhoneNumber"));
            if (this is I_1098)
                this.ValidateTrue(payer.PhoneNumber.IsEmpty(),
                    "Please enter a valid Lender's Telephone no.", PayerToField("PhoneNumber"));
            if (this is I_1099_C)
                this.ValidateTrue(payer.PhoneNumber.IsEmpty(),
                    "Please enter a valid Creditors's Telephone no.", PayerToField("PhoneNumber"));
            if (this is IW_2C)
                this.ValidateTrue(payer.PhoneNumber.IsEmpty(),
                    "Please enter a valid Employer's Contact number", PayerToField("PhoneNumber"));
            if (this is I_1094_C)
                this.ValidateTrue(payer.PhoneNumber.IsEmpty(),
                    "Please enter a valid ALE Member's Telephone no.", PayerToField("PhoneNumber"));
            if (this is I_1095_C)
                this.ValidateTrue(payer.PhoneNumber.IsEmpty(),
                    "Please enter a valid Employer's Contact telephone number.", PayerToField("PhoneNumber"));
            if (this is I_940)
                this.ValidateTrue(payer.PhoneNumber.IsEmpty(),
                    "Please enter a valid Employer's Telephone no.", PayerToField("PhoneNumber"));
            if (this is I_1042_S)
                this.ValidateTrue(payer.PhoneNumber.IsEmpty(),
                    "Please enter a valid Witholding Agent's Contact number.", PayerToField("PhoneNumber"));

        }

        /// <summary>
        /// Adds one failing result per listed field when the expression is true. Every caller here
        /// passes a single field.
        /// </summary>
        private void ValidateTrue(bool trueExpression, string message, params string[] fields)
        {
            if (trueExpression)
            {
                foreach (var field in fields)
                {
                    _formErrors.Add(new ValidatorResult(false, message, field));
                }
            }
        }

        /// <summary>
        /// One entry per printable field, named after its property with a trailing "#"; the
        /// combined city line comes last.
        /// </summary>
        public List<FieldData> ToFieldData()
        {
            // Each entry's name is the property name plus "#", and callers receive the entries in
            // the order they are added here.
            var fields = new List<FieldData>();
            fields.Add(new FieldDataString { Name = "Filers_name_#", Value = Filers_name_ });
            fields.Add(new FieldDataString { Name = "Employer_identification_number_#", Value = Employer_identification_number_ });
            fields.Add(new FieldDataString { Name = "Contact_name_#", Value = Contact_name_ });
            fields.Add(new FieldDataString { Name = "Contact_telephone_number_#", Value = Contact_telephone_number_ });
            fields.Add(new FieldDataString { Name = "Street_address_#", Value = Street_address_ });
            fields.Add(new FieldDataString { Name = "Street_address2_#", Value = Street_address2_ });
            fields.Add(new FieldDataString { Name = "City_town_#", Value = City_town_ });
            fields.Add(new FieldDataString { Name = "State_province_#", Value = State_province_ });
            fields.Add(new FieldDataString { Name = "Country_#", Value = Country_ });
            fields.Add(new FieldDataString { Name = "ZIP_code_#", Value = ZIP_code_ });
            fields.Add(new FieldDataString { Name = "Filers_email_#", Value = Filers_email_ });
            // Box 9 is the only integer entry, so its value stays an int? rather than text.
            fields.Add(new FieldDataInt { Name = "Total_forms_1095B_#", Value = Total_forms_1095B_ });
            fields.Add(new FieldDataString { Name = "City_state_country_zip_#", Value = City_state_country_zip_ });
            return fields;
        }
    }
}
