/*
 * Holds one 1099-A record tagged for 2026: flags, a closing date, amounts, an account number, a
 * property description, and lender and borrower name, address, TIN and contact fields. String
 * properties cut values to fixed lengths when they are set and again when they are read. Validate
 * runs payer and recipient checks only when the object also implements IFireFormPayer or
 * IFireFormRecipient. Those checks add failures to the shared _formErrors list through
 * ValidateTrue, and Validate then groups them by field into a hand-built JSON-style string.
 * ToFieldData flattens the properties into typed FieldData entries whose names end in "#",
 * including two composed city/state/ZIP/country lines.
 */
using System.Collections.Generic;
using LanviLor;
using FireFormInterfaces;
using RalriTo.Forms2026;
using FireFormInterfaces.Forms2026;
using FireFormValidations;
using System.Data.Common;
using System;
using System.Linq;




namespace RalriTo.Forms2026
{
    /// <summary>
    /// The attributes tag the class with year 2026 and the form type string "1099-A", and name
    /// _1099_A_DatabaseOperations as its data operation class.
    /// </summary>
    [FormYear(2026)]
    [FormType("1099-A")]
    [DataObject]
    [DataOperationClass(typeof(_1099_A_DatabaseOperations))]
    public class _1099_A: I_1099_A , IId, IFormValidation
    {
        /// <summary>
        /// Shared by all instances and empty, so StateFilingList returns an empty list.
        /// </summary>
        private static readonly string[] StateFiling = new string[0];

        /// <summary>
        /// Builds a new List from the shared array on each call, so a caller can change the
        /// returned list without touching StateFiling or another caller's list.
        /// </summary>
        public List<string> StateFilingList() 
        {
            
            return new List<string>(StateFiling);
        }


        /// <summary>
        /// Creates an instance with every nullable value null and every string backing field unset;
        /// it has no setup of its own.
        /// </summary>
        public _1099_A()
        {
        



        }
        /// <summary>
        /// Copied into the ValidationResult that Validate returns, so a result can be matched to
        /// its record.
        /// </summary>
        public long Id { get; set; }

        /// <summary>
        /// The "= null!" initializer leaves the nullable bool null, the same as its default; the
        /// other nullable box values work the same way.
        /// </summary>
        public bool? VOID_ { get; set; } = null!;
        public bool? CORRECTED_ { get; set; } = null!;
        public DateTime? Date_closing_ { get; set; } = null;
        string _Account_number_;
        /// <summary>
        /// The setter and the getter both apply Truncate(20), so a longer value is stored cut to 20
        /// characters, and null passes through as null because of "?.". The "!" only silences the
        /// nullable warning; the getter can still return null. The other string properties follow
        /// this pattern with their own limits.
        /// </summary>
        public string Account_number_ { get { return _Account_number_?.Truncate(20)!; } set { _Account_number_ = value?.Truncate(20); } }
        public decimal? Gross_proceeds_ { get; set; } = null!;
        string _Description_property_;
        public string Description_property_ { get { return _Description_property_?.Truncate(118)!; } set { _Description_property_ = value?.Truncate(118); } }
        public bool? borrower_liable_ { get; set; } = null!;
        public decimal? Balance_principal_ { get; set; } = null!;
        string _LENDERS_Name1_;
        public string LENDERS_Name1_ { get { return _LENDERS_Name1_?.Truncate(40)!; } set { _LENDERS_Name1_ = value?.Truncate(40); } }
        string _LENDERS_Name2_;
        public string LENDERS_Name2_ { get { return _LENDERS_Name2_?.Truncate(40)!; } set { _LENDERS_Name2_ = value?.Truncate(40); } }
        string _LENDERS_address1_;
        public string LENDERS_address1_ { get { return _LENDERS_address1_?.Truncate(40)!; } set { _LENDERS_address1_ = value?.Truncate(40); } }
        string _LENDERS_address2_;
        public string LENDERS_address2_ { get { return _LENDERS_address2_?.Truncate(40)!; } set { _LENDERS_address2_ = value?.Truncate(40); } }
        string _LENDERS_city_;
        public string LENDERS_city_ { get { return _LENDERS_city_?.Truncate(40)!; } set { _LENDERS_city_ = value?.Truncate(40); } }
        string _LENDERS_state_;
        /// <summary>
        /// Cut to 2 characters, so "CAL" is stored as "CA".
        /// </summary>
        public string LENDERS_state_ { get { return _LENDERS_state_?.Truncate(2)!; } set { _LENDERS_state_ = value?.Truncate(2); } }
        string _LENDERS_country_;
        public string LENDERS_country_ { get { return _LENDERS_country_?.Truncate(2)!; } set { _LENDERS_country_ = value?.Truncate(2); } }
        string _LENDERS_postal_code_;
        public string LENDERS_postal_code_ { get { return _LENDERS_postal_code_?.Truncate(15)!; } set { _LENDERS_postal_code_ = value?.Truncate(15); } }
        string _LENDERS_telephone_number_;
        public string LENDERS_telephone_number_ { get { return _LENDERS_telephone_number_?.Truncate(15)!; } set { _LENDERS_telephone_number_ = value?.Truncate(15); } }
        string _LENDERS_TIN_;
        public string LENDERS_TIN_ { get { return _LENDERS_TIN_?.Truncate(11)!; } set { _LENDERS_TIN_ = value?.Truncate(11); } }
        string _BORROWERS_TIN_;
        public string BORROWERS_TIN_ { get { return _BORROWERS_TIN_?.Truncate(11)!; } set { _BORROWERS_TIN_ = value?.Truncate(11); } }
        string _BORROWERS_Name1_;
        public string BORROWERS_Name1_ { get { return _BORROWERS_Name1_?.Truncate(40)!; } set { _BORROWERS_Name1_ = value?.Truncate(40); } }
        string _BORROWERS_Name2_;
        public string BORROWERS_Name2_ { get { return _BORROWERS_Name2_?.Truncate(40)!; } set { _BORROWERS_Name2_ = value?.Truncate(40); } }
        string _BORROWERS_Address_;
        public string BORROWERS_Address_ { get { return _BORROWERS_Address_?.Truncate(40)!; } set { _BORROWERS_Address_ = value?.Truncate(40); } }
        string _BORROWERS_city_;
        public string BORROWERS_city_ { get { return _BORROWERS_city_?.Truncate(40)!; } set { _BORROWERS_city_ = value?.Truncate(40); } }
        string _BORROWERS_state_;
        /// <summary>
        /// The borrower state allows 23 characters, while the lender state allows 2.
        /// </summary>
        public string BORROWERS_state_ { get { return _BORROWERS_state_?.Truncate(23)!; } set { _BORROWERS_state_ = value?.Truncate(23); } }
        string _BORROWERS_country_;
        public string BORROWERS_country_ { get { return _BORROWERS_country_?.Truncate(2)!; } set { _BORROWERS_country_ = value?.Truncate(2); } }
        string _BORROWERS_ZIP_;
        public string BORROWERS_ZIP_ { get { return _BORROWERS_ZIP_?.Truncate(15)!; } set { _BORROWERS_ZIP_ = value?.Truncate(15); } }
        string _LENDERS_email_;
        /// <summary>
        /// Both email properties keep up to 250 characters.
        /// </summary>
        public string LENDERS_email_ { get { return _LENDERS_email_?.Truncate(250)!; } set { _LENDERS_email_ = value?.Truncate(250); } }
        string _BORROWERS_email_;
        public string BORROWERS_email_ { get { return _BORROWERS_email_?.Truncate(250)!; } set { _BORROWERS_email_ = value?.Truncate(250); } }
        string _BORROWERS_phone_;
        /// <summary>
        /// Cut to 14 characters, while the lender telephone number keeps up to 15.
        /// </summary>
        public string BORROWERS_phone_ { get { return _BORROWERS_phone_?.Truncate(14)!; } set { _BORROWERS_phone_ = value?.Truncate(14); } }
        /// <summary>
        /// Field is combination of LENDERS_city, LENDERS_state, LENDERS_postal_code and LENDERS_country
        /// </summary>
        public string? LENDERS_city_state_country_zip_ => new CityStateZipCountryFormatter
        {
            City = LENDERS_city_,
            State = LENDERS_state_,
            Zip = LENDERS_postal_code_,
            Country = LENDERS_country_
        }.Format();

        /// <summary>
        /// Field is combination of BORROWERS_city_, BORROWERS_state_, BORROWERS_ZIP_ and
        /// BORROWERS_country_
        /// </summary>
        public string? BORROWERS_city_state_country_zip_ => new CityStateZipCountryFormatter
        {
            City = BORROWERS_city_,
            State = BORROWERS_state_,
            Zip = BORROWERS_ZIP_,
            Country = BORROWERS_country_
        }.Format();

        //what fields have error
        HashSet<string> _payerFields = new HashSet<string>();
        /// <summary>
        /// Validate marks the payer or the recipient section invalid only when a failing field name
        /// appears in one of these two sets.
        /// </summary>
        HashSet<string> _recipientFields = new HashSet<string>();
        //validator message results
        List<ValidatorResult> _formErrors = new List<ValidatorResult>();

        /// <summary>
        /// Returns the field name for the payer since it can be named differently.
        /// </summary>
        /// <param name="payerFieldName"></param>
        /// <returns></returns>
        private string PayerToField(string payerFieldName)
        {
            // Returns the name unchanged, so each error key Validate emits for the payer is the
            // literal name passed in, such as "TinNumber".
            return payerFieldName;
        }
        /// <summary>
        /// Returns the field name for the recipient since it can be named differently.
        /// </summary>
        /// <param name="recipientFieldName"></param>
        /// <returns></returns>
        private string RecipientToField(string recipientFieldName)
        {
            // Returns the name unchanged, in the same way as PayerToField.
            return recipientFieldName;
        }

        /// <summary>
        /// This is used to validate the form if it's been filled appropriately.
        /// </summary>
        /// <returns></returns>
        public ValidationResult Validate()
        {
            // Clears errors from any earlier call first; without this, a second Validate would
            // report failures that have since been corrected.
            _formErrors.Clear();
            // The "as" cast gives null when the object does not implement IFireFormPayer, and the
            // payer checks are then skipped.
            var payer = this as IFireFormPayer;
            if (payer is not null)
            {
                PayerValidation(payer);
            }
            // Recipient checks run only when the object implements IFireFormRecipient.
            // FormValidation runs after both and has an empty body.
            var recipient = this as IFireFormRecipient;
            if (recipient is not null)
            {
                RecipientValidation(recipient);
            }
            //Form validation
            FormValidation();

            //Interface JSON format to determine which fields had errors -- catch all that are hidden or not implemented in the interface.
            bool Valid = true;
            // Valid becomes false as soon as any field fails. The two section flags only change
            // for fields listed in _payerFields or _recipientFields.
            bool PayerValid = true;
            bool RecipientValid = true;
            List<string> toolTips = new List<string>();
            HashSet<string> allMessages = new HashSet<string>();
            // Keeps only failing results and groups them by field name. For example, two failures
            // on "Name" with messages A and B and one on "City" with A give two groups: Name with
            // A and B, and City with A.
            var groupedFields = _formErrors.Where(q => !q.IsValid).GroupBy(q => q.Field, (key, g) => new { field = key, validators = g.ToList() });
            foreach (var fieldGroup in groupedFields)
            {
                Valid = false;
                List<string> messages = new List<string>();
                
                // Distinct uses ValidatorResult's own equality. The Contains check below also
                // keeps each message text once within a field, even if two results carry the same
                // text.
                foreach (var result in fieldGroup.validators.Distinct())
                {
                    if (!messages.Contains(result.Message))
                    {
                        messages.Add(result.Message);
                    }
                    // The HashSet keeps each message once across all fields, so in the example
                    // above the "form" entry lists A and B once each.
                    allMessages.Add(result.Message);
                }
                // Joins a field's messages with "|", so Name becomes "A|B".
                string validationMessage = string.Join("|", messages);
                if (_payerFields.Contains(fieldGroup.field))
                {
                    PayerValid = false;
                }
                if (_recipientFields.Contains(fieldGroup.field))
                {
                    RecipientValid = false;
                }
                // Both branches add the same "field":"messages" pair, so a dotted field name is
                // emitted the same way as a plain one.
                if (fieldGroup.field.Contains("."))
                {
                  
                    // The JSON is built by string interpolation, so message and field text is
                    // inserted exactly as written.
                    toolTips.Add($"\"{fieldGroup.field}\":\"{validationMessage}\"");

                }
                else
                {
                    toolTips.Add($"\"{fieldGroup.field}\":\"{validationMessage}\"");
                }
            }
            // These flag entries are added after all field entries, so they come last before
            // "form".
            if (!PayerValid)
            {
                toolTips.Add($"\"isPayerValid\":\"false\"");
            }
            if (!RecipientValid)
            {
                toolTips.Add($"\"isRecipientValid\":\"false\"");
            }
            // Adds the "form" entry only when at least one failure exists. With no failures, the
            // result is "{  }" and Valid stays true.
            string message = string.Join("|", allMessages);
            if (message.Length > 0)
            {
                toolTips.Add($"\"form\":\"{message}\"");
            }

            // Joins the pairs with ", " inside braces. In the earlier example this gives {
            // "Name":"A|B", "City":"A", "form":"A|B" }, though the order of the messages in "form"
            // follows the HashSet.
            string jsonResult = "{ " + string.Join(", ", toolTips) + " }";
            // Returns the record Id, the overall flag and the JSON string together.
            return new ValidationResult(Id, Valid, jsonResult);
        }
        /// <summary>
        /// Form for additional validation as well as calculations.
        /// </summary>
        private void FormValidation()
        {
        }

        /// <summary>
        /// This is used to validate the Payer section for various types of fields.
        /// </summary>
        /// <param name="payer"></param>
        private void PayerValidation(IFireFormPayer payer)
        {
            // Runs every payer check in turn against the IFireFormPayer view of this object. Each
            // check adds its message only when its condition is true, so one field can collect
            // several messages.
            ValidateTrue(payer.TinNumber.IsEmpty(), "This field is required.", PayerToField("TinNumber"));
            // Which name rule applies depends on whether the object also exposes separate first
            // and last payer names.
            var payerName = this as IFireFormPayerNames;
            if (payerName is not null)
            {
                // A TIN shaped like "12-3456789" (two digits, hyphen, seven digits) requires the
                // business name, as the message for EIN states.
                ValidateTrue(payer.Name.IsEmpty() && payer.TinNumber.IsMatch(@"^\d{2}-\d{7}$"), "Payer's business or entity name is required when TIN type is EIN.", PayerToField("Name"));
                // A TIN matching neither hyphenated shape, such as "123456789", still requires the
                // business name, but with a generic message.
                ValidateTrue(payer.Name.IsEmpty() && !payer.TinNumber.IsMatch(@"^\d{2}-\d{7}$") && !payer.TinNumber.IsMatch(@"^\d{3}-\d{2}-\d{4}$"), "Payer's business or entity name is required.", PayerToField("Name"));
                // A TIN shaped like "123-45-6789" requires the first name, and the next line
                // requires the last name, as the messages for SSN state.
                ValidateTrue(payerName.FirstName.IsEmpty() && payer.TinNumber.IsMatch(@"^\d{3}-\d{2}-\d{4}$"), "Payer's first name is required if TIN type is SSN.", PayerToField("FirstName"));
                ValidateTrue(payerName.LastName.IsEmpty() && payer.TinNumber.IsMatch(@"^\d{3}-\d{2}-\d{4}$"), "Payer’s last name is required if TIN type is SSN.", PayerToField("LastName"));
            }
            else
            {
                // Without the separate name view, only the single Name field is required, whatever
                // the TIN format.
                ValidateTrue(payer.Name.IsEmpty(), "Payer's name is required.", PayerToField("Name"));
            }
            // Allows letters, digits, comma, period, ampersand, apostrophe, hyphen and space.
            // "Smith & Co." passes, but "Smith/Co" fails. The "|^$" alternative also accepts an
            // empty string.
            ValidateTrue(!payer.Name.IsEmpty() && !payer.Name.IsMatch(@"^[a-zA-Z0-9,.&'\- ]*$|^$"), "Payer name may only contain A-Z, 0-9, hyphens, apostrophes, period, comma, and ampersand.", PayerToField("Name"));
            ValidateTrue(payer.StreetAddress.IsEmpty(), "This field is required.", PayerToField("StreetAddress"));
            // Checks the trimmed address, so a value of only zeros, such as " 000 ", is rejected.
            ValidateTrue(!payer.StreetAddress.IsEmpty() && payer.StreetAddress.Trim().IsMatch(@"^[0]+$"), "Please enter a valid Address.", PayerToField("StreetAddress"));
            ValidateTrue(payer.Country.IsEmpty(), "This field is required.", PayerToField("Country"));
            // Only the exact value "US" passes for the payer country.
            ValidateTrue(!payer.Country.IsEmpty() && !payer.Country.IsMatch(@"^(US)$"), "Only US is accepted for Payer country.", PayerToField("Country"));
            ValidateTrue(payer.State.IsEmpty(), "This field is required.", PayerToField("State"));
            // The state must be one of the listed two-letter codes, matched as a whole value.
            ValidateTrue(!payer.State.IsEmpty() && !payer.State.IsMatch(@"^(AL|AK|AZ|AR|CA|CO|CT|DE|DC|FL|GA|HI|ID|IL|IN|IA|KS|KY|LA|ME|MD|MA|MI|MN|MS|MO|MT|NE|NV|NH|NJ|NM|NY|NC|ND|OH|OK|OR|PA|RI|SC|SD|TN|TX|UT|VT|VA|WA|WV|WI|WY|AS|GU|PR|VI|AA|AE|AP|FM|MP|MH|PW)$"), "Please enter a valid state code.", PayerToField("State"));
            ValidateTrue(payer.City.IsEmpty(), "This field is required.", PayerToField("City"));
            ValidateTrue(!payer.City.IsEmpty() && !payer.City.Trim().IsMatch(@"^[a-zA-Z0-9,.&'\- ]*$|^$"), "Please enter a valid City.", PayerToField("City"));
            ValidateTrue(payer.PostalCode.IsEmpty(), "This field is required.", PayerToField("PostalCode"));
            // The ZIP format check is skipped when this object is I_1042_S, though a postal code
            // is still required above.
            if (this is not I_1042_S)
            {
                // Accepts 5 digits, 9 digits, or 5+4 digits with a hyphen: "12345", "123456789"
                // and "12345-6789" pass, while "1234" and "12345 6789" fail.
                ValidateTrue(!payer.PostalCode.IsEmpty() && !payer.PostalCode.IsMatch(@"^(\d{5})$|^(\d{9})$|^(\d{5})-(\d{4})$"), "Please enter a valid ZIP code.", PayerToField("PostalCode"));
            }
            // Applies only when the payer country is empty, US or CA. The lookaheads reject
            // numbers with a repeated digit pattern such as 111-111-1111, the sequences
            // 123-456-7890 and 987-654-3210, and an area code or exchange of 000. "(312) 234-5678"
            // passes.
            ValidateTrue(!payer.PhoneNumber.IsEmpty() && (payer.Country.IsEmpty() || payer.Country.IsEqual("US") || payer.Country.IsEqual("CA")) && !payer.PhoneNumber.IsMatch(@"^(?!\(?111\)?-? *(111)-? *-?(1111))(?!\(?222\)?-? *(222)-? *-?(2222))(?!\(?333\)?-? *(333)-? *-?(3333))(?!\(?444\)?-? *(444)-? *-?(4444))(?!\(?555\)?-? *(555)-? *-?(5555))(?!\(?666\)?-? *(666)-? *-?(6666))(?!\(?777\)?-? *(777)-? *-?(7777))(?!\(?888\)?-? *(888)-? *-?(8888))(?!\(?999\)?-? *(999)-? *-?(9999))(?!\(?987\)?-? *(654)-? *-?(3210))(?!\(?123\)?-? *(456)-? *-?(7890))(?!\(?000\)?)\(?\d{3}\)?-? *(?!000)\d{3}-? *-?\d{4}$"), "Please enter a valid phone number.", PayerToField("PhoneNumber"));
            ValidateTrue(!payer.Email.IsEmpty() && !payer.Email.IsMatch(@"^(([A-Za-z0-9~!#$%^&*_+{}|?’=/`](\.|-|\+){0,1})+[A-Za-z0-9~!#$%^&*_+{}|?’=/`]|[A-Za-z0-9])\@([A-Za-z0-9])+((-){0,1}[A-Za-z0-9]+)+((\.){1}[A-Za-z0-9]+)+$"), "Please enter a valid email.", PayerToField("Email"));
            // Because && binds tighter than ||, this runs when the form is none of the six listed
            // interfaces, or when it is I_1099_G.
            if ((this is not I_1099_MISC) && (this is not I_1099_NEC) && (this is not I_1099_B) && (this is not I_1099_DIV) && (this is not I_1099_INT) && (this is not I_1099_R) || (this is I_1099_G))
                ValidateTrue(payer.PhoneNumber.IsEmpty(), "Please enter a valid Payer Telephone no.", PayerToField("PhoneNumber"));

            // This and the following blocks are checked independently, so more than one can add a
            // required-phone message, and Validate then joins them under PhoneNumber with "|".
            if ((this is not IW_2) && (this is not IW_2C) && (this is not I_1094_C) || (this is I_1095_C))
                ValidateTrue(payer.PhoneNumber.IsEmpty(), "Please enter a valid Employer Telephone no.", PayerToField("PhoneNumber"));

            // By the same precedence, this runs when the form is neither I_1098_T nor I_1099_S, or
            // when it is I_1099_K.
            if ((this is not I_1098_T) && (this is not I_1099_S) || (this is I_1099_K))
                ValidateTrue(payer.PhoneNumber.IsEmpty(), "Please enter a valid Filer Telephone no.", PayerToField("PhoneNumber"));

            if ((this is I_1095_B) || (this is I_5498_QA))
                ValidateTrue(payer.PhoneNumber.IsEmpty(), "Please enter a valid Issuer Telephone no.", PayerToField("PhoneNumber"));

            if ((this is I_5498))
                ValidateTrue(payer.PhoneNumber.IsEmpty(), "Please enter a valid Trustee or Issuer Telephone no.", PayerToField("PhoneNumber"));

            if ((this is I_5498_SA) || (this is I_941))
                ValidateTrue(payer.PhoneNumber.IsEmpty(), "Please enter a valid Trustee Telephone no.", PayerToField("PhoneNumber"));

            if ((this is I_1098))
                ValidateTrue(payer.PhoneNumber.IsEmpty(), "Please enter a valid Lender Telephone no.", PayerToField("PhoneNumber"));

            if ((this is I_1099_C))
                ValidateTrue(payer.PhoneNumber.IsEmpty(), "Please enter a valid Creditor Telephone no.", PayerToField("PhoneNumber"));

            if ((this is I_1042_S))
                ValidateTrue(payer.PhoneNumber.IsEmpty(), "Please enter a valid Witholding Agent Telephone no.", PayerToField("PhoneNumber"));

            if ((this is I_940))
                ValidateTrue(payer.PhoneNumber.IsEmpty(), "Please enter a valid Employer Telephone no.", PayerToField("PhoneNumber"));
        }
        /// <summary>
        /// This is used to valid the recipient  section for various types of fields.
        /// </summary>
        /// <param name="recipient"></param>
        private void RecipientValidation(IFireFormRecipient recipient)
        {
            // Runs every recipient check against the IFireFormRecipient view; the TIN is required
            // unless this object is I_1095_B.
            if (this is not I_1095_B)
                ValidateTrue(recipient.TinNumber.IsEmpty(), "This field is required.", RecipientToField("TinNumber"));
            // The first name's character rule applies whenever a first name is present, whether or
            // not the business-name view exists.
            ValidateTrue(!recipient.FirstName.IsEmpty() && !recipient.FirstName.IsMatch(@"^[a-zA-Z0-9,.&'\- ]*$|^$"), "Recipient first name may only contain A-Z, 0-9, hyphens, apostrophes, period, comma, and ampersand.", RecipientToField("FirstName"));
            // When a separate business name is available, which name is required depends on the
            // TIN format, as in the payer checks.
            var recipientBusiness = this as IFireFormRecipientBusinessName;
            if (recipientBusiness is not null)
            {
                ValidateTrue(recipientBusiness.BusinessName.IsEmpty() && recipient.TinNumber.IsMatch(@"^\d{2}-\d{7}$"), "Recipient's business or entity name is required when TIN type is EIN.", RecipientToField("BusinessName"));
                ValidateTrue(recipient.FirstName.IsEmpty() && recipient.TinNumber.IsMatch(@"^\d{3}-\d{2}-\d{4}$"), "Recipient's first name is required if TIN type is SSN.", RecipientToField("FirstName"));
                ValidateTrue(recipient.LastName.IsEmpty() && recipient.TinNumber.IsMatch(@"^\d{3}-\d{2}-\d{4}$"), "Recipient's last name is required if TIN type is SSN.", RecipientToField("LastName"));
                // For a TIN matching neither hyphenated shape, such as "987654321", with no
                // business name and only a first name "Ann", the same message is added to
                // FirstName, LastName and BusinessName through the params array.
                ValidateTrue((recipientBusiness.BusinessName.IsEmpty() && (recipient.FirstName.IsEmpty() || recipient.LastName.IsEmpty()) && !recipient.TinNumber.IsMatch(@"^\d{3}-\d{2}-\d{4}$") && !recipient.TinNumber.IsMatch(@"^\d{2}-\d{7}$")), "You must enter either both first and last name or business or entity name.", RecipientToField("FirstName"), RecipientToField("LastName"), RecipientToField("BusinessName"));
            }
            else
            {
                // Without a business-name view, only the last name is required.
                ValidateTrue(recipient.LastName.IsEmpty(), "Recipient's last name is required.", RecipientToField("LastName"));
            }
            ValidateTrue(!recipient.LastName.IsEmpty() && !recipient.LastName.IsMatch(@"^[a-zA-Z0-9,.&'\- ]*$|^$"), "Recipient last name may only contain A-Z, 0-9, hyphens, apostrophes, period, comma, and ampersand.", RecipientToField("LastName"));
            // Accepts letters only, so "J" passes, while "J." or "2" fails.
            ValidateTrue(!recipient.MiddleName.IsEmpty() && !recipient.MiddleName.IsMatch(@"^[a-zA-Z]*$|^$"), "Recipient's Middle Initial may only contain 1 alpha character.", RecipientToField("MiddleName"));
            ValidateTrue(!recipient.Suffix.IsEmpty() && !recipient.Suffix.IsMatch(@"^[a-zA-Z0-9,.&'\- ]*$|^$"), "Recipient suffix may only contain A-Z, 0-9, hyphens, apostrophes, period, comma, and ampersand.", RecipientToField("Suffix"));
            ValidateTrue(recipient.StreetAddress1.IsEmpty(), "This field is required.", RecipientToField("StreetAddress1"));
            // A trimmed street address made only of zeros is rejected, as in the payer check.
            ValidateTrue(!recipient.StreetAddress1.IsEmpty() && recipient.StreetAddress1.Trim().IsMatch(@"^[0]+$"), "Please enter a valid Address.", RecipientToField("StreetAddress1"));
            ValidateTrue(recipient.Country.IsEmpty(), "This field is required.", RecipientToField("Country"));
            // The country must be one of the listed two-letter codes, and "US" is among them.
            ValidateTrue(!recipient.Country.IsEmpty() && !recipient.Country.IsMatch(@"^(AF|AX|AL|AG|AQ|AN|AO|AV|AY|AC|AR|AM|AA|AT|AS|AU|AJ|BF|BA|FQ|BG|BB|BO|BE|BH|BN|BD|BT|BL|BK|BC|BV|BR|IO|VI|BX|BU|UV|BM|BY|CB|CM|CA|CV|CJ|CT|CD|CI|CH|KT|IP|CK|CO|CN|CF|CG|CW|CR|CS|IV|HR|CU|UC|CY|EZ|DA|DX|DJ|DO|DR|TT|EC|EG|ES|EK|ER|EN|ET|FK|FO|FM|FJ|FI|FR|FP|FS|GB|GA|GG|GM|GH|GI|GR|GL|GJ|GQ|GT|GK|GV|PU|GY|HA|HM|VT|HO|HK|HQ|HU|IC|IN|ID|IR|IZ|EI|IS|IT|JM|JN|JA|DQ|JE|JQ|JO|KZ|KE|KQ|KR|KN|KS|KV|KU|KG|LA|LG|LE|LT|LI|LY|LS|LH|LU|MC|MK|MA|MI|MY|MV|ML|MT|IM|RM|MR|MP|MF|MX|MQ|MD|MN|MG|MJ|MH|MO|MZ|WA|NR|BQ|NP|NL|NC|NZ|NU|NG|NI|NE|NF|CQ|NO|MU|OC|PK|PS|LQ|PM|PP|PF|PA|PE|RP|PC|PL|PO|RQ|QA|RO|RS|RW|TB|RN|WS|SM|TP|SA|SG|RI|SE|SL|SN|NN|LO|SI|BP|SO|SF|SX|SP|PG|CE|SH|SC|ST|SB|VC|SU|NS|SV|WZ|SW|SZ|SY|TW|TI|TZ|TH|TO|TL|TN|TD|TS|TU|TX|TK|TV|UG|UP|AE|UK|US|UY|UZ|NH|VE|VM|VQ|WQ|WF|WI|YM|ZA|ZI|OD)$"), "Please enter a valid country code.", RecipientToField("Country"));
            // The state is required for every country, but its code list is checked only when the
            // country is exactly "US".
            ValidateTrue(recipient.State.IsEmpty(), "This field is required.", RecipientToField("State"));
            ValidateTrue(!recipient.Country.IsEmpty() && recipient.Country.IsEqual("US") && !recipient.State.IsEmpty() && !recipient.State.IsMatch(@"^(AL|AK|AZ|AR|CA|CO|CT|DE|DC|FL|GA|HI|ID|IL|IN|IA|KS|KY|LA|ME|MD|MA|MI|MN|MS|MO|MT|NE|NV|NH|NJ|NM|NY|NC|ND|OH|OK|OR|PA|RI|SC|SD|TN|TX|UT|VT|VA|WA|WV|WI|WY|AS|GU|PR|VI|AA|AE|AP|FM|MP|MH|PW)$"), "Please enter a valid state code.", RecipientToField("State"));
            ValidateTrue(recipient.City.IsEmpty(), "This field is required.", RecipientToField("City"));
            ValidateTrue(!recipient.City.IsEmpty() && !recipient.City.Trim().IsMatch(@"^[a-zA-Z0-9,.&'\- ]*$|^$"), "Please enter a valid City.", RecipientToField("City"));
            ValidateTrue(recipient.PostalCode.IsEmpty(), "This field is required.", RecipientToField("PostalCode"));
            if (this is not I_1042_S)
            {
                // The ZIP format is checked only for a US recipient and only when this object is
                // not I_1042_S, so a foreign postal code such as "SW1A 1AA" passes.
                ValidateTrue(!recipient.Country.IsEmpty() && recipient.Country.IsEqual("US") && !recipient.PostalCode.IsEmpty() && !recipient.PostalCode.IsMatch(@"^(\d{5})$|^(\d{9})$|^(\d{5})-(\d{4})$"), "Please enter a valid ZIP code.", RecipientToField("PostalCode"));
            }
            // Uses the strict North American pattern for an empty, US or CA country, with the same
            // rules as the payer phone check.
            ValidateTrue(!recipient.PhoneNumber.IsEmpty() && (recipient.Country.IsEmpty() || recipient.Country.IsEqual("US") || recipient.Country.IsEqual("CA")) && !recipient.PhoneNumber.IsMatch(@"^(?!\(?111\)?-? *(111)-? *-?(1111))(?!\(?222\)?-? *(222)-? *-?(2222))(?!\(?333\)?-? *(333)-? *-?(3333))(?!\(?444\)?-? *(444)-? *-?(4444))(?!\(?555\)?-? *(555)-? *-?(5555))(?!\(?666\)?-? *(666)-? *-?(6666))(?!\(?777\)?-? *(777)-? *-?(7777))(?!\(?888\)?-? *(888)-? *-?(8888))(?!\(?999\)?-? *(999)-? *-?(9999))(?!\(?987\)?-? *(654)-? *-?(3210))(?!\(?123\)?-? *(456)-? *-?(7890))(?!\(?000\)?)\(?\d{3}\)?-? *(?!000)\d{3}-? *-?\d{4}$"), "Please enter a valid phone number.", RecipientToField("PhoneNumber"));
            // Other countries allow an optional leading "+" followed by up to 19 digits, spaces,
            // parentheses or hyphens, or 1 to 20 such characters without "+". "+44 20 7946 0000"
            // passes. An empty country meets both this condition and the one above, so such a
            // number must pass both patterns.
            ValidateTrue(!recipient.PhoneNumber.IsEmpty() && (recipient.Country.IsEmpty() || (!recipient.Country.IsEqual("US") && !recipient.Country.IsEqual("CA"))) && !recipient.PhoneNumber.IsMatch(@"^([+][\d\s\(\)-]{1,19}|[\d\s\(\)-]{1,20})$"), "Please enter a valid phone number.", RecipientToField("PhoneNumber"));
            ValidateTrue(!recipient.Email.IsEmpty() && !recipient.Email.IsMatch(@"^(([A-Za-z0-9~!#$%^&*_+{}|?’=/`](\.|-|\+){0,1})+[A-Za-z0-9~!#$%^&*_+{}|?’=/`]|[A-Za-z0-9])\@([A-Za-z0-9])+((-){0,1}[A-Za-z0-9]+)+((\.){1}[A-Za-z0-9]+)+$"), "Please enter a valid email.", RecipientToField("Email"));
        }

        /// <summary>
        /// Adds one failing ValidatorResult per field name when the condition is true. A false
        /// condition, or an empty field list, adds nothing.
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
        /// Adds one failing result per field name when the expression is false, the reverse of
        /// ValidateTrue.
        /// </summary>
        private void ValidateFalse(bool falseExpression, string message, params string[] fields)
        {
            if (falseExpression == false)
            {
                foreach (var field in fields)
                {
                    _formErrors.Add(new ValidatorResult(false, message, field));
                }
            }
        }
        /// <summary>
        /// Builds a new list on each call, in a fixed order. Each entry's type matches the property
        /// type, and each name is the property name followed by "#".
        /// </summary>
        public List<FieldData> ToFieldData()
        {
            List<FieldData> FieldList = new List<FieldData>();

            FieldList.Add(new FieldDataBool() { Name = "VOID_#", Value = VOID_ });
            FieldList.Add(new FieldDataBool() { Name = "CORRECTED_#", Value = CORRECTED_ });
            FieldList.Add(new FieldDataDate() { Name = "Date_closing_#", Value = Date_closing_ });
            // String values come from the getters, so they are already cut to their limits.
            FieldList.Add(new FieldDataString() { Name = "Account_number_#", Value = Account_number_ });
            FieldList.Add(new FieldDataDecimal() { Name = "Gross_proceeds_#", Value = Gross_proceeds_ });
            FieldList.Add(new FieldDataString() { Name = "Description_property_#", Value = Description_property_ });
            FieldList.Add(new FieldDataBool() { Name = "borrower_liable_#", Value = borrower_liable_ });
            FieldList.Add(new FieldDataDecimal() { Name = "Balance_principal_#", Value = Balance_principal_ });
            FieldList.Add(new FieldDataString() { Name = "LENDERS_Name1_#", Value = LENDERS_Name1_ });
            FieldList.Add(new FieldDataString() { Name = "LENDERS_Name2_#", Value = LENDERS_Name2_ });
            FieldList.Add(new FieldDataString() { Name = "LENDERS_address1_#", Value = LENDERS_address1_ });
            FieldList.Add(new FieldDataString() { Name = "LENDERS_address2_#", Value = LENDERS_address2_ });
            FieldList.Add(new FieldDataString() { Name = "LENDERS_city_#", Value = LENDERS_city_ });
            FieldList.Add(new FieldDataString() { Name = "LENDERS_state_#", Value = LENDERS_state_ });
            FieldList.Add(new FieldDataString() { Name = "LENDERS_country_#", Value = LENDERS_country_ });
            FieldList.Add(new FieldDataString() { Name = "LENDERS_postal_code_#", Value = LENDERS_postal_code_ });
            FieldList.Add(new FieldDataString() { Name = "LENDERS_telephone_number_#", Value = LENDERS_telephone_number_ });
            FieldList.Add(new FieldDataString() { Name = "LENDERS_TIN_#", Value = LENDERS_TIN_ });
            FieldList.Add(new FieldDataString() { Name = "BORROWERS_TIN_#", Value = BORROWERS_TIN_ });
            FieldList.Add(new FieldDataString() { Name = "BORROWERS_Name1_#", Value = BORROWERS_Name1_ });
            FieldList.Add(new FieldDataString() { Name = "BORROWERS_Name2_#", Value = BORROWERS_Name2_ });
            FieldList.Add(new FieldDataString() { Name = "BORROWERS_Address_#", Value = BORROWERS_Address_ });
            FieldList.Add(new FieldDataString() { Name = "BORROWERS_city_#", Value = BORROWERS_city_ });
            FieldList.Add(new FieldDataString() { Name = "BORROWERS_state_#", Value = BORROWERS_state_ });
            FieldList.Add(new FieldDataString() { Name = "BORROWERS_country_#", Value = BORROWERS_country_ });
            FieldList.Add(new FieldDataString() { Name = "BORROWERS_ZIP_#", Value = BORROWERS_ZIP_ });
            FieldList.Add(new FieldDataString() { Name = "LENDERS_email_#", Value = LENDERS_email_ });
            FieldList.Add(new FieldDataString() { Name = "BORROWERS_email_#", Value = BORROWERS_email_ });
            FieldList.Add(new FieldDataString() { Name = "BORROWERS_phone_#", Value = BORROWERS_phone_ });
            // The two composed entries are formatted again from the current city, state, ZIP and
            // country values each time the list is built.
            FieldList.Add(new FieldDataString() { Name = "LENDERS_city_state_country_zip_#", Value = LENDERS_city_state_country_zip_ });
            FieldList.Add(new FieldDataString() { Name = "BORROWERS_city_state_country_zip_#", Value = BORROWERS_city_state_country_zip_ });

            return FieldList;
        }

        /// <summary>
        /// Some older PDF forms use _## instead of just ## for the radiobuttonlist names.
        /// This function removes the leading underscore so it doesn't break. 
        /// </summary>
        /// <param name="value"></param>
        /// <returns></returns>
        private string StripLeadingUnderscore(string value)
        {
            // The value must not be null because Length is read directly. Values shorter than two
            // characters are returned unchanged, so value[1] is never read out of range.
            if (value.Length < 2)
                return value;

            // Removes the underscore only when a digit follows it: "_12" becomes "12", while "_a1"
            // and "1_" stay as they are.
            if (value[0] == '_' && char.IsDigit(value[1]))
            {
                return value.Substring(1);
            }

            return value;
        }
    }
}
