/*
 * Models one 2026 1099-PATR form record. String box values sit behind properties that clip them
 * with Truncate, while amounts and check boxes are nullable. Two read-only properties build
 * combined city, state, ZIP and country lines through CityStateZipCountryFormatter. Validate
 * clears the shared _formErrors list and runs the payer and recipient checks only when the object
 * implements the matching interfaces. Those checks report failures through ValidateTrue, and
 * Validate folds the failed results into a JSON-like message inside a ValidationResult keyed by
 * Id. ToFieldData flattens the properties into a list of typed, named field values whose names end
 * in '#'.
 */
using FireFormInterfaces;
using FireFormInterfaces.Forms2026;
using FireFormValidations;
using System.Collections.Generic;
using System.Linq;

namespace RalriTo.Forms2026
{
    /// <summary>
    /// These attributes attach metadata to the class: the form year, the form type, and the class
    /// that handles its data operations.
    /// </summary>
    [FormYear(2026)]
    [FormType("1099-PATR")]
    [DataObject]
    [DataOperationClass(typeof(_1099_PATR_DatabaseOperations))]
    public class _1099_PATR : I_1099_PATR, IId, IFormValidation
    {
        /// <summary>
        /// These are the backing stores for the string properties below. Each setter truncates
        /// before storing, so assigning a field directly would bypass that length limit.
        /// </summary>
        string _Payer_phone_;
        string _PAYERS_Name1_;
        string _PAYERS_address1_;
        string _PAYERS_address2_;
        string _PAYERS_city_;
        string _PAYERS_state_;
        string _PAYERS_country_code_;
        string _PAYERS_ZIP_code_;
        string _PAYERS_telephone_number_;
        string _PAYERS_TIN_;
        string _RECIPIENTS_;
        string _RECIPIENTS_Name1_;
        string _RECIPIENTS_Name2_;
        string _RECIPIENTS_city_;
        string _RECIPIENTS_state_;
        string _RECIPIENTS_country_;
        string _RECIPIENTS_ZIP_;
        string _RECIPIENTS_Address1_;
        string _RECIPIENTS_Address2_;
        string _Account_number_;
        string _PAYERS_email_;
        string _RECIPIENTS_email_;
        string _RECIPIENTS_phone_;
        // State filing list
        private static readonly string[] StateFiling = new string[]{};
        /// <summary>
        /// Returns a new list on every call, so a caller can change the result without affecting
        /// the shared static array.
        /// </summary>
        public List<string> StateFilingList()
        {
            return new List<string>(StateFiling);
        }
        /// <summary>
        /// This list holds per-instance validation state. ValidateTrue adds to it during a Validate
        /// call, and Validate clears it first so results from an earlier run do not carry over.
        /// </summary>
        private List<ValidatorResult> _formErrors = new List<ValidatorResult>();
        /// <summary>
        /// When a failing field name appears in one of these sets, Validate adds isPayerValid or
        /// isRecipientValid as false to its message.
        /// </summary>
        private HashSet<string> _payerFields = new HashSet<string>();
        private HashSet<string> _recipientFields = new HashSet<string>();
        /// <summary>
        /// Validate copies this value into the ValidationResult so the caller can tell which record
        /// the result belongs to.
        /// </summary>
        public long Id { get; set; }
        public bool? VOID_ { get; set; }
        /// <summary>
        /// Every string property follows this pattern. The value goes through Truncate with a fixed
        /// limit on both set and get, and the ?. operator keeps null as null instead of calling
        /// Truncate.
        /// </summary>
        public string Payer_phone_
        { 
            get => _Payer_phone_?.Truncate(14);
            set => _Payer_phone_ = value?.Truncate(14);
        }
        public bool? CORRECTED_ { get; set; }
        public string PAYERS_Name1_
        { 
            get => _PAYERS_Name1_?.Truncate(40);
            set => _PAYERS_Name1_ = value?.Truncate(40);
        }
        public string PAYERS_address1_
        { 
            get => _PAYERS_address1_?.Truncate(40);
            set => _PAYERS_address1_ = value?.Truncate(40);
        }
        public string PAYERS_address2_
        { 
            get => _PAYERS_address2_?.Truncate(40);
            set => _PAYERS_address2_ = value?.Truncate(40);
        }
        public string PAYERS_city_
        { 
            get => _PAYERS_city_?.Truncate(40);
            set => _PAYERS_city_ = value?.Truncate(40);
        }
        public string PAYERS_state_
        { 
            // The payer state is limited to 2 characters, the same length as the codes that
            // PayerValidation accepts.
            get => _PAYERS_state_?.Truncate(2);
            set => _PAYERS_state_ = value?.Truncate(2);
        }
        public string PAYERS_country_code_
        { 
            get => _PAYERS_country_code_?.Truncate(2);
            set => _PAYERS_country_code_ = value?.Truncate(2);
        }
        public string PAYERS_ZIP_code_
        { 
            get => _PAYERS_ZIP_code_?.Truncate(15);
            set => _PAYERS_ZIP_code_ = value?.Truncate(15);
        }
        public string PAYERS_telephone_number_
        { 
            get => _PAYERS_telephone_number_?.Truncate(15);
            set => _PAYERS_telephone_number_ = value?.Truncate(15);
        }
        public string PAYERS_TIN_
        { 
            get => _PAYERS_TIN_?.Truncate(11);
            set => _PAYERS_TIN_ = value?.Truncate(11);
        }
        /// <summary>
        /// This property uses the same 11-character limit as PAYERS_TIN_.
        /// </summary>
        public string RECIPIENTS_
        { 
            get => _RECIPIENTS_?.Truncate(11);
            set => _RECIPIENTS_ = value?.Truncate(11);
        }
        public string RECIPIENTS_Name1_
        { 
            get => _RECIPIENTS_Name1_?.Truncate(40);
            set => _RECIPIENTS_Name1_ = value?.Truncate(40);
        }
        public string RECIPIENTS_Name2_
        { 
            get => _RECIPIENTS_Name2_?.Truncate(40);
            set => _RECIPIENTS_Name2_ = value?.Truncate(40);
        }
        public string RECIPIENTS_city_
        { 
            get => _RECIPIENTS_city_?.Truncate(40);
            set => _RECIPIENTS_city_ = value?.Truncate(40);
        }
        public string RECIPIENTS_state_
        { 
            // The recipient state allows 23 characters, unlike the 2-character payer state, so
            // values that are not two-letter codes can be stored here.
            get => _RECIPIENTS_state_?.Truncate(23);
            set => _RECIPIENTS_state_ = value?.Truncate(23);
        }
        public string RECIPIENTS_country_
        { 
            get => _RECIPIENTS_country_?.Truncate(2);
            set => _RECIPIENTS_country_ = value?.Truncate(2);
        }
        public string RECIPIENTS_ZIP_
        { 
            get => _RECIPIENTS_ZIP_?.Truncate(15);
            set => _RECIPIENTS_ZIP_ = value?.Truncate(15);
        }
        public string RECIPIENTS_Address1_
        { 
            get => _RECIPIENTS_Address1_?.Truncate(40);
            set => _RECIPIENTS_Address1_ = value?.Truncate(40);
        }
        public string RECIPIENTS_Address2_
        { 
            get => _RECIPIENTS_Address2_?.Truncate(40);
            set => _RECIPIENTS_Address2_ = value?.Truncate(40);
        }
        /// <summary>
        /// Money boxes and check boxes are nullable, so an unset box can be told apart from a zero
        /// or false value.
        /// </summary>
        public decimal? Fed_incometax_withheld_ { get; set; }
        public decimal? Patronage_dividends_ { get; set; }
        public decimal? Nonpatronage_distributions_ { get; set; }
        public decimal? retain_allocations_ { get; set; }
        public decimal? Redemption_nonqualified_notices_ { get; set; }
        public string Account_number_
        { 
            get => _Account_number_?.Truncate(20);
            set => _Account_number_ = value?.Truncate(20);
        }
        public decimal? Work_credit_ { get; set; }
        /// <summary>
        /// The leading underscore exists only because a C# identifier cannot start with a digit.
        /// ToFieldData emits this box as "10a_Other_credits_#".
        /// </summary>
        public decimal? _10a_Other_credits_ { get; set; }
        public decimal? Investment_credit_ { get; set; }
        public bool? _2nd_TIN_not_ { get; set; }
        public decimal? deduction_ { get; set; }
        public decimal? Qualified_payments_ { get; set; }
        public decimal? Qualified_items_ { get; set; }
        public decimal? SSTB_items_ { get; set; }
        public bool? Specified_Coop_ { get; set; }
        public string PAYERS_email_
        { 
            // Both email properties allow up to 250 characters.
            get => _PAYERS_email_?.Truncate(250);
            set => _PAYERS_email_ = value?.Truncate(250);
        }
        public string RECIPIENTS_email_
        { 
            get => _RECIPIENTS_email_?.Truncate(250);
            set => _RECIPIENTS_email_ = value?.Truncate(250);
        }
        public string RECIPIENTS_phone_
        { 
            get => _RECIPIENTS_phone_?.Truncate(14);
            set => _RECIPIENTS_phone_ = value?.Truncate(14);
        }
        /// <summary>
        /// This is a read-only value that is rebuilt on every read from the already-truncated payer
        /// properties. The exact layout of the combined line is decided by the formatter.
        /// </summary>
        public string PAYERS_city_state_country_zip_
        { 
            get {
                var formatter = new CityStateZipCountryFormatter(); 
                formatter.City = PAYERS_city_;
                formatter.State = PAYERS_state_;
                formatter.Zip = PAYERS_ZIP_code_;
                formatter.Country = PAYERS_country_code_;
                return formatter.Format();
            }
        }
        /// <summary>
        /// This works the same way as the payer line, but uses the recipient city, state, ZIP and
        /// country.
        /// </summary>
        public string RECIPIENTS_city_state_country_zip_
        { 
            get {
                var formatter = new CityStateZipCountryFormatter(); 
                formatter.City = RECIPIENTS_city_;
                formatter.State = RECIPIENTS_state_;
                formatter.Zip = RECIPIENTS_ZIP_;
                formatter.Country = RECIPIENTS_country_;
                return formatter.Format();
            }
        }
        private string PayerToField(string payerFieldName)
        {
            return "";
        }
        private string RecipientToField(string recipientFieldName)
        {
            return "";
        }
        /// <summary>
        /// Runs the checks, then groups the failures by field name. For example, two failures on
        /// field X with messages A and B give the entry "X":"A|B" and a form entry "A|B", so the
        /// message is { "X":"A|B", "form":"A|B" } and valid is false. With no failures the message
        /// is "{  }" and valid is true.
        /// </summary>
        public ValidationResult Validate()
        {
            _formErrors.Clear();
            // Each as-cast is a runtime interface check. The payer checks run only if this
            // instance implements IFireFormPayer, and the recipient checks only if it implements
            // IFireFormRecipient.
            if (this as IFireFormPayer != null)
            {
                PayerValidation((this as IFireFormPayer)!);
            }
            if (this as IFireFormRecipient != null)
            {
                RecipientValidation((this as IFireFormRecipient)!);
            }
            FormValidation();
            var valid = true;
            var payerIsValid = true;
            var recipientIsValid = true;
            var jsonItems = new List<string>();
            var formMessageItems = new HashSet<string>();
            // Only results with IsValid false are kept. They are grouped by their Field string, so
            // all messages for one field end up in a single group.
            var grouped = _formErrors.Where(q => !q.IsValid).GroupBy(q => q.Field, (key, g) => new { field = key, validators = g.ToList() });
            foreach (var group in grouped)
            {
                valid = false;
                var messageList = new List<string>();
                // The Contains check keeps each message once per field even when several results
                // share it. The form-wide set likewise keeps each message once across all fields.
                foreach (var v in group.validators.Distinct())
                {
                    if (!messageList.Contains(v.Message))
                        messageList.Add(v.Message);
                    formMessageItems.Add(v.Message);
                }
                var fieldMessages = string.Join("|", messageList);
                // A field name can be in both sets, in which case it clears both flags.
                if (_payerFields.Contains(group.field))
                    payerIsValid = false;
                if (_recipientFields.Contains(group.field))
                    recipientIsValid = false;
                // The entry is built as the text "field":"messages", with the messages for that
                // field joined by "|".
                jsonItems.Add($"\"{group.field}\":\"{fieldMessages}\"");
            }
            if (!payerIsValid)
                jsonItems.Add($"\"isPayerValid\":\"false\"");
            if (!recipientIsValid)
                jsonItems.Add($"\"isRecipientValid\":\"false\"");
            var formMessages = string.Join("|", formMessageItems);
            // The "form" key is added only when at least one failed message exists.
            if (formMessages.Length > 0)
                jsonItems.Add($"\"form\":\"{formMessages}\"");
            // The entries are joined with ", " and wrapped in braces to form a single JSON-like
            // string.
            var message = "{ " + string.Join(", ", jsonItems) + " }";
            return new ValidationResult(Id, valid, message);
        }
        private void FormValidation()
        {
        }
        /// <summary>
        /// Applies the payer rules through ValidateTrue, where each condition describes the failing
        /// case. TIN shape picks the name rule: NN-NNNNNNN is treated as an EIN and NNN-NN-NNNN as
        /// an SSN.
        /// </summary>
        private void PayerValidation(IFireFormPayer payer)
        {
            // The TIN is required on every path. The later name rules read TinNumber again, so an
            // empty TIN fails both the EIN and the SSN patterns.
            ValidateTrue(payer.TinNumber.IsEmpty(), "This field is required.", PayerToField("TinNumber"));
            // When this instance implements IFireFormPayerNames, which names are required depends
            // on the TIN shape rather than always requiring Name.
            if (this as IFireFormPayerNames != null)
            {
                var payerNames = (this as IFireFormPayerNames);
                // For example, TIN "12-3456789" with an empty Name adds the EIN message.
                ValidateTrue(payer.Name.IsEmpty() && payer.TinNumber.IsMatch(@"^\d{2}-\d{7}$"), "Payer\'s business or entity name is required when TIN type is EIN.", PayerToField("Name"));
                // This covers a TIN that fits neither shape, such as "123456789". An empty Name
                // then gets the general required message.
                ValidateTrue(payer.Name.IsEmpty() && !payer.TinNumber.IsMatch(@"^\d{2}-\d{7}$") && !payer.TinNumber.IsMatch(@"^\d{3}-\d{2}-\d{4}$"), "Payer\'s business or entity name is required.", PayerToField("Name"));
                // For example, TIN "123-45-6789" requires FirstName and LastName, while Name stays
                // optional under these two rules.
                ValidateTrue(payerNames.FirstName.IsEmpty() && payer.TinNumber.IsMatch(@"^\d{3}-\d{2}-\d{4}$"), "Payer\'s first name is required if TIN type is SSN.", PayerToField("FirstName"));
                ValidateTrue(payerNames.LastName.IsEmpty() && payer.TinNumber.IsMatch(@"^\d{3}-\d{2}-\d{4}$"), "Payer’s last name is required if TIN type is SSN.", PayerToField("LastName"));
            }
            else
            {
                // Without the separate name fields, Name is required whatever the TIN looks like.
                ValidateTrue(payer.Name.IsEmpty(), "Payer\'s name is required.", PayerToField("Name"));
            }
            // The allowed-character rule runs on every path, but only on a non-empty name. The
            // empty branch ^$ in the pattern is never reached because of the guard.
            ValidateTrue(!payer.Name.IsEmpty() && !payer.Name.IsMatch(@"^[a-zA-Z0-9,.&\'\- ]*$|^$"), "Payer name may only contain A-Z, 0-9, hyphens, apostrophes, period, comma, and ampersand.", PayerToField("Name"));
            ValidateTrue(payer.StreetAddress.IsEmpty(), "This field is required.", PayerToField("StreetAddress"));
            // An address made only of zeros after trimming, such as " 000 ", counts as invalid.
            ValidateTrue(!payer.StreetAddress.IsEmpty() && payer.StreetAddress.Trim().IsMatch(@"^[0]+$"), "Please enter a valid Address.", PayerToField("StreetAddress"));
            ValidateTrue(payer.Country.IsEmpty(), "This field is required.", PayerToField("Country"));
            // The payer country must be exactly US. Any other non-empty value adds this message,
            // and an empty value is caught by the rule above instead.
            ValidateTrue(!payer.Country.IsEmpty() && !payer.Country.IsMatch(@"^(US)$"), "Only US is accepted for Payer country.", PayerToField("Country"));
            ValidateTrue(payer.State.IsEmpty(), "This field is required.", PayerToField("State"));
            // The accepted state codes are the states, DC, the territories and the military postal
            // codes.
            ValidateTrue(!payer.State.IsEmpty() && !payer.State.IsMatch(@"^(AL|AK|AZ|AR|CA|CO|CT|DE|DC|FL|GA|HI|ID|IL|IN|IA|KS|KY|LA|ME|MD|MA|MI|MN|MS|MO|MT|NE|NV|NH|NJ|NM|NY|NC|ND|OH|OK|OR|PA|RI|SC|SD|TN|TX|UT|VT|VA|WA|WV|WI|WY|AS|GU|PR|VI|AA|AE|AP|FM|MP|MH|PW)$"), "Please enter a valid state code.", PayerToField("State"));
            ValidateTrue(payer.City.IsEmpty(), "This field is required.", PayerToField("City"));
            ValidateTrue(!payer.City.IsEmpty() && !payer.City.Trim().IsMatch(@"^[a-zA-Z0-9,.&\'\- ]*$|^$"), "Please enter a valid City.", PayerToField("City"));
            ValidateTrue(payer.PostalCode.IsEmpty(), "This field is required.", PayerToField("PostalCode"));
            // The ZIP format check is skipped when the object implements I_1042_S, but a ZIP is
            // still required.
            if (this as I_1042_S == null)
            {
                // The ZIP may be 5 digits, 9 digits, or 5 digits, a hyphen and 4 digits. For
                // example, "12345-6789" passes and "1234-5678" fails.
                ValidateTrue(!payer.PostalCode.IsEmpty() && !payer.PostalCode.IsMatch(@"^(\d{5})$|^(\d{9})$|^(\d{5})-(\d{4})$"), "Please enter a valid ZIP code.", PayerToField("PostalCode"));
            }
            // The phone format is checked only when the country is empty, US or CA. The lookaheads
            // reject repeated patterns such as 555-555-5555 and 123-456-7890, and an area code or
            // exchange of 000. A number such as (212) 555-0100 passes.
            ValidateTrue(!payer.PhoneNumber.IsEmpty() && (payer.Country.IsEmpty() || payer.Country.IsEqual("US") || payer.Country.IsEqual("CA")) && !payer.PhoneNumber.IsMatch(@"^(?!\(?111\)?-? *(111)-? *-?(1111))(?!\(?222\)?-? *(222)-? *-?(2222))(?!\(?333\)?-? *(333)-? *-?(3333))(?!\(?444\)?-? *(444)-? *-?(4444))(?!\(?555\)?-? *(555)-? *-?(5555))(?!\(?666\)?-? *(666)-? *-?(6666))(?!\(?777\)?-? *(777)-? *-?(7777))(?!\(?888\)?-? *(888)-? *-?(8888))(?!\(?999\)?-? *(999)-? *-?(9999))(?!\(?987\)?-? *(654)-? *-?(3210))(?!\(?123\)?-? *(456)-? *-?(7890))(?!\(?000\)?)\(?\d{3}\)?-? *(?!000)\d{3}-? *-?\d{4}$"), "Please enter a valid phone number.", PayerToField("PhoneNumber"));
            ValidateTrue(!payer.Email.IsEmpty() && !payer.Email.IsMatch(@"^(([A-Za-z0-9~!#$%^&*_+{}|?’=/`](\.|-|\+){0,1})+[A-Za-z0-9~!#$%^&*_+{}|?’=/`]|[A-Za-z0-9])\@([A-Za-z0-9])+((-){0,1}[A-Za-z0-9]+)+((\.){1}[A-Za-z0-9]+)+$"), "Please enter a valid email.", PayerToField("Email"));
            // Each block below makes the phone required with a label that depends on the form
            // interface this instance implements. If more than one block applies, Validate merges
            // their messages for the field with "|".
            if (this as I_1099_MISC != null || this as I_1099_NEC != null || this as I_1099_B != null || this as I_1099_DIV != null || this as I_1099_INT != null || this as I_1099_R != null || this as I_1099_G != null)
            {
                ValidateTrue(payer.PhoneNumber.IsEmpty(), "Please enter a valid Payer Telephone no.", PayerToField("PhoneNumber"));
            }
            if (this as IW_2 != null || this as IW_2C != null || this as I_1094_C != null || this as I_1095_C != null)
            {
                ValidateTrue(payer.PhoneNumber.IsEmpty(), "Please enter a valid Employer Telephone no.", PayerToField("PhoneNumber"));
            }
            if (this as I_1098_T != null || this as I_1099_S != null || this as I_1099_K != null)
            {
                ValidateTrue(payer.PhoneNumber.IsEmpty(), "Please enter a valid Filer Telephone no.", PayerToField("PhoneNumber"));
            }
            if (this as I_1095_B != null || this as I_5498_QA != null)
            {
                ValidateTrue(payer.PhoneNumber.IsEmpty(), "Please enter a valid Issuer Telephone no.", PayerToField("PhoneNumber"));
            }
            if (this as I_5498 != null)
            {
                ValidateTrue(payer.PhoneNumber.IsEmpty(), "Please enter a valid Trustee or Issuer Telephone no.", PayerToField("PhoneNumber"));
            }
            if (this as I_5498_SA != null || this as I_941 != null)
            {
                ValidateTrue(payer.PhoneNumber.IsEmpty(), "Please enter a valid Trustee Telephone no.", PayerToField("PhoneNumber"));
            }
            if (this as I_1098 != null)
            {
                ValidateTrue(payer.PhoneNumber.IsEmpty(), "Please enter a valid Lender Telephone no.", PayerToField("PhoneNumber"));
            }
            if (this as I_1099_C != null)
            {
                ValidateTrue(payer.PhoneNumber.IsEmpty(), "Please enter a valid Creditor Telephone no.", PayerToField("PhoneNumber"));
            }
            // This block is the phone-required counterpart to the I_1042_S ZIP exception above.
            if (this as I_1042_S != null)
            {
                ValidateTrue(payer.PhoneNumber.IsEmpty(), "Please enter a valid Witholding Agent Telephone no.", PayerToField("PhoneNumber"));
            }
            if (this as I_940 != null)
            {
                ValidateTrue(payer.PhoneNumber.IsEmpty(), "Please enter a valid Employer Telephone no.", PayerToField("PhoneNumber"));
            }
        }
        /// <summary>
        /// Applies the recipient rules in the same style as PayerValidation. The country is not
        /// limited to US, but the state and ZIP format checks apply only when the country is US.
        /// </summary>
        private void RecipientValidation(IFireFormRecipient recipient)
        {
            // The TIN is required for every form except those implementing I_1095_B.
            if (this as I_1095_B == null)
            {
                ValidateTrue(recipient.TinNumber.IsEmpty(), "This field is required.", RecipientToField("TinNumber"));
            }
            // FirstName is checked for allowed characters whenever it is present, before the
            // branch that decides whether it is required.
            ValidateTrue(!recipient.FirstName.IsEmpty() && !recipient.FirstName.IsMatch(@"^[a-zA-Z0-9,.&\'\- ]*$|^$"), "Recipient first name may only contain A-Z, 0-9, hyphens, apostrophes, period, comma, and ampersand.", RecipientToField("FirstName"));
            // When a separate business name exists, the TIN shape decides whether a business name
            // or a first and last name is required.
            if (this as IFireFormRecipientBusinessName != null)
            {
                var businessRecipient = (this as IFireFormRecipientBusinessName);
                // For example, TIN "12-3456789" with an empty BusinessName fails here.
                ValidateTrue(businessRecipient.BusinessName.IsEmpty() && recipient.TinNumber.IsMatch(@"^\d{2}-\d{7}$"), "Recipient's business or entity name is required when TIN type is EIN.", RecipientToField("BusinessName"));
                // For example, TIN "123-45-6789" requires both first and last name.
                ValidateTrue(recipient.FirstName.IsEmpty() && recipient.TinNumber.IsMatch(@"^\d{3}-\d{2}-\d{4}$"), "Recipient's first name is required if TIN type is SSN.", RecipientToField("FirstName"));
                ValidateTrue(recipient.LastName.IsEmpty() && recipient.TinNumber.IsMatch(@"^\d{3}-\d{2}-\d{4}$"), "Recipient's last name is required if TIN type is SSN.", RecipientToField("LastName"));
                // With a TIN of neither shape, the record needs a business name or both personal
                // names. The same message is recorded once for each of the three fields, so each
                // gets its own JSON entry.
                ValidateTrue(businessRecipient.BusinessName.IsEmpty() && (recipient.FirstName.IsEmpty() || recipient.LastName.IsEmpty()) && !recipient.TinNumber.IsMatch(@"^\d{3}-\d{2}-\d{4}$") && !recipient.TinNumber.IsMatch(@"^\d{2}-\d{7}$"), "You must enter either both first and last name or business or entity name.", RecipientToField("FirstName"), RecipientToField("LastName"), RecipientToField("BusinessName"));
            }
            else
            {
                // Without a business name field, LastName is always required.
                ValidateTrue(recipient.LastName.IsEmpty(), "Recipient's last name is required.", RecipientToField("LastName"));
            }
            ValidateTrue(!recipient.LastName.IsEmpty() && !recipient.LastName.IsMatch(@"^[a-zA-Z0-9,.&\'\- ]*$|^$"), "Recipient last name may only contain A-Z, 0-9, hyphens, apostrophes, period, comma, and ampersand.", RecipientToField("LastName"));
            // The middle name may contain letters only, with no digits, spaces or punctuation.
            ValidateTrue(!recipient.MiddleName.IsEmpty() && !recipient.MiddleName.IsMatch(@"^[a-zA-Z]*$|^$"), "Recipient\'s Middle Initial may only contain 1 alpha character.", RecipientToField("MiddleName"));
            ValidateTrue(!recipient.Suffix.IsEmpty() && !recipient.Suffix.IsMatch(@"^[a-zA-Z0-9,.&\'\- ]*$|^$"), "Recipient suffix may only contain A-Z, 0-9, hyphens, apostrophes, period, comma, and ampersand.", RecipientToField("Suffix"));
            ValidateTrue(recipient.StreetAddress1.IsEmpty(), "This field is required.", RecipientToField("StreetAddress1"));
            // As with the payer, an all-zero street address is rejected after trimming.
            ValidateTrue(!recipient.StreetAddress1.IsEmpty() && recipient.StreetAddress1.Trim().IsMatch(@"^[0]+$"), "Please enter a valid Address.", RecipientToField("StreetAddress1"));
            ValidateTrue(recipient.Country.IsEmpty(), "This field is required.", RecipientToField("Country"));
            // The country must be one of the two-letter codes listed here, and this list is
            // separate from the payer's US-only rule.
            ValidateTrue(!recipient.Country.IsEmpty() && !recipient.Country.IsMatch(@"^(AF|AX|AL|AG|AQ|AN|AO|AV|AY|AC|AR|AM|AA|AT|AS|AU|AJ|BF|BA|FQ|BG|BB|BO|BE|BH|BN|BD|BT|BL|BK|BC|BV|BR|IO|VI|BX|BU|UV|BM|BY|CB|CM|CA|CV|CJ|CT|CD|CI|CH|KT|IP|CK|CO|CN|CF|CG|CW|CR|CS|IV|HR|CU|UC|CY|EZ|DA|DX|DJ|DO|DR|TT|EC|EG|ES|EK|ER|EN|ET|FK|FO|FM|FJ|FI|FR|FP|FS|GB|GA|GG|GM|GH|GI|GR|GL|GJ|GQ|GT|GK|GV|PU|GY|HA|HM|VT|HO|HK|HQ|HU|IC|IN|ID|IR|IZ|EI|IS|IT|JM|JN|JA|DQ|JE|JQ|JO|KZ|KE|KQ|KR|KN|KS|KV|KU|KG|LA|LG|LE|LT|LI|LY|LS|LH|LU|MC|MK|MA|MI|MY|MV|ML|MT|IM|RM|MR|MP|MF|MX|MQ|MD|MN|MG|MJ|MH|MO|MZ|WA|NR|BQ|NP|NL|NC|NZ|NU|NG|NI|NE|NF|CQ|NO|MU|OC|PK|PS|LQ|PM|PP|PF|PA|PE|RP|PC|PL|PO|RQ|QA|RO|RS|RW|TB|RN|WS|SM|TP|SA|SG|RI|SE|SL|SN|NN|LO|SI|BP|SO|SF|SX|SP|PG|CE|SH|SC|ST|SB|VC|SU|NS|SV|WZ|SW|SZ|SY|TW|TI|TZ|TH|TO|TL|TN|TD|TS|TU|TX|TK|TV|UG|UP|AE|UK|US|UY|UZ|NH|VE|VM|VQ|WQ|WF|WI|YM|ZA|ZI|OD)$"), "Please enter a valid country code.", RecipientToField("Country"));
            // The state is required for every country, but its code is checked against the list
            // only when the country is US.
            ValidateTrue(recipient.State.IsEmpty(), "This field is required.", RecipientToField("State"));
            ValidateTrue(!recipient.Country.IsEmpty() && recipient.Country.IsEqual("US") && !recipient.State.IsEmpty() && !recipient.State.IsMatch(@"^(AL|AK|AZ|AR|CA|CO|CT|DE|DC|FL|GA|HI|ID|IL|IN|IA|KS|KY|LA|ME|MD|MA|MI|MN|MS|MO|MT|NE|NV|NH|NJ|NM|NY|NC|ND|OH|OK|OR|PA|RI|SC|SD|TN|TX|UT|VT|VA|WA|WV|WI|WY|AS|GU|PR|VI|AA|AE|AP|FM|MP|MH|PW)$"), "Please enter a valid state code.", RecipientToField("State"));
            ValidateTrue(recipient.City.IsEmpty(), "This field is required.", RecipientToField("City"));
            ValidateTrue(!recipient.City.IsEmpty() && !recipient.City.Trim().IsMatch(@"^[a-zA-Z0-9,.&\'\- ]*$|^$"), "Please enter a valid City.", RecipientToField("City"));
            ValidateTrue(recipient.PostalCode.IsEmpty(), "This field is required.", RecipientToField("PostalCode"));
            if (this as I_1042_S == null)
            {
                // The ZIP format is enforced only for US recipients and only outside I_1042_S,
                // using the same pattern as the payer ZIP.
                ValidateTrue(!recipient.Country.IsEmpty() && recipient.Country.IsEqual("US") && !recipient.PostalCode.IsEmpty() && !recipient.PostalCode.IsMatch(@"^(\d{5})$|^(\d{9})$|^(\d{5})-(\d{4})$"), "Please enter a valid ZIP code.", RecipientToField("PostalCode"));
            }
            // For an empty, US or CA country the phone uses the same pattern as the payer phone.
            ValidateTrue(!recipient.PhoneNumber.IsEmpty() && (recipient.Country.IsEmpty() || recipient.Country.IsEqual("US") || recipient.Country.IsEqual("CA")) && !recipient.PhoneNumber.IsMatch(@"^(?!\(?111\)?-? *(111)-? *-?(1111))(?!\(?222\)?-? *(222)-? *-?(2222))(?!\(?333\)?-? *(333)-? *-?(3333))(?!\(?444\)?-? *(444)-? *-?(4444))(?!\(?555\)?-? *(555)-? *-?(5555))(?!\(?666\)?-? *(666)-? *-?(6666))(?!\(?777\)?-? *(777)-? *-?(7777))(?!\(?888\)?-? *(888)-? *-?(8888))(?!\(?999\)?-? *(999)-? *-?(9999))(?!\(?987\)?-? *(654)-? *-?(3210))(?!\(?123\)?-? *(456)-? *-?(7890))(?!\(?000\)?)\(?\d{3}\)?-? *(?!000)\d{3}-? *-?\d{4}$"), "Please enter a valid phone number.", RecipientToField("PhoneNumber"));
            // For other countries the phone can be an optional leading + followed by up to 19
            // digits, spaces, parentheses or hyphens, or up to 20 of those without the +. An empty
            // country meets the conditions of both this rule and the one above, so its phone must
            // pass both patterns.
            ValidateTrue(!recipient.PhoneNumber.IsEmpty() && ((recipient.Country.IsEmpty() || (!recipient.Country.IsEqual("US") && !recipient.Country.IsEqual("CA"))) && !recipient.PhoneNumber.IsMatch(@"^([+][\d\s\(\)-]{1,19}|[\d\s\(\)-]{1,20})$")), "Please enter a valid phone number.", RecipientToField("PhoneNumber"));
            ValidateTrue(!recipient.Email.IsEmpty() && !recipient.Email.IsMatch(@"^(([A-Za-z0-9~!#$%^&*_+{}|?’=/`](\.|-|\+){0,1})+[A-Za-z0-9~!#$%^&*_+{}|?’=/`]|[A-Za-z0-9])\@([A-Za-z0-9])+((-){0,1}[A-Za-z0-9]+)+((\.){1}[A-Za-z0-9]+)+$"), "Please enter a valid email.", RecipientToField("Email"));
        }
        /// <summary>
        /// Records a failure when the condition is true, adding one invalid ValidatorResult with
        /// the same message for each field named. If no fields are passed, nothing is recorded.
        /// </summary>
        private void ValidateTrue(bool trueExpression, string message, params string[] fields)
        {
            if (trueExpression)
            {
                foreach (var f in fields)
                {
                    _formErrors.Add(new ValidatorResult(false, message, f));
                }
            }
        }
        private void ValidateFalse(bool falseExpression, string message, params string[] fields)
        {
            if (!falseExpression)
            {
                foreach (var f in fields)
                {
                    _formErrors.Add(new ValidatorResult(false, message, f));
                }
            }
        }
        /// <summary>
        /// Builds one entry per property, in declaration order, using a typed wrapper that matches
        /// the value type. Each name is the property name followed by "#", and values come through
        /// the getters, so string values are already truncated.
        /// </summary>
        public List<LanviLor.FieldData> ToFieldData()
        {
            var fields = new List<LanviLor.FieldData>();
            fields.Add(new LanviLor.FieldDataBool { Name = "VOID_#", Value = VOID_ });
            fields.Add(new LanviLor.FieldDataString { Name = "Payer_phone_#", Value = Payer_phone_ });
            fields.Add(new LanviLor.FieldDataBool { Name = "CORRECTED_#", Value = CORRECTED_ });
            fields.Add(new LanviLor.FieldDataString { Name = "PAYERS_Name1_#", Value = PAYERS_Name1_ });
            fields.Add(new LanviLor.FieldDataString { Name = "PAYERS_address1_#", Value = PAYERS_address1_ });
            fields.Add(new LanviLor.FieldDataString { Name = "PAYERS_address2_#", Value = PAYERS_address2_ });
            fields.Add(new LanviLor.FieldDataString { Name = "PAYERS_city_#", Value = PAYERS_city_ });
            fields.Add(new LanviLor.FieldDataString { Name = "PAYERS_state_#", Value = PAYERS_state_ });
            fields.Add(new LanviLor.FieldDataString { Name = "PAYERS_country_code_#", Value = PAYERS_country_code_ });
            fields.Add(new LanviLor.FieldDataString { Name = "PAYERS_ZIP_code_#", Value = PAYERS_ZIP_code_ });
            fields.Add(new LanviLor.FieldDataString { Name = "PAYERS_telephone_number_#", Value = PAYERS_telephone_number_ });
            fields.Add(new LanviLor.FieldDataString { Name = "PAYERS_TIN_#", Value = PAYERS_TIN_ });
            fields.Add(new LanviLor.FieldDataString { Name = "RECIPIENTS_#", Value = RECIPIENTS_ });
            fields.Add(new LanviLor.FieldDataString { Name = "RECIPIENTS_Name1_#", Value = RECIPIENTS_Name1_ });
            fields.Add(new LanviLor.FieldDataString { Name = "RECIPIENTS_Name2_#", Value = RECIPIENTS_Name2_ });
            fields.Add(new LanviLor.FieldDataString { Name = "RECIPIENTS_city_#", Value = RECIPIENTS_city_ });
            fields.Add(new LanviLor.FieldDataString { Name = "RECIPIENTS_state_#", Value = RECIPIENTS_state_ });
            fields.Add(new LanviLor.FieldDataString { Name = "RECIPIENTS_country_#", Value = RECIPIENTS_country_ });
            fields.Add(new LanviLor.FieldDataString { Name = "RECIPIENTS_ZIP_#", Value = RECIPIENTS_ZIP_ });
            fields.Add(new LanviLor.FieldDataString { Name = "RECIPIENTS_Address1_#", Value = RECIPIENTS_Address1_ });
            fields.Add(new LanviLor.FieldDataString { Name = "RECIPIENTS_Address2_#", Value = RECIPIENTS_Address2_ });
            fields.Add(new LanviLor.FieldDataDecimal { Name = "Fed_incometax_withheld_#", Value = Fed_incometax_withheld_ });
            fields.Add(new LanviLor.FieldDataDecimal { Name = "Patronage_dividends_#", Value = Patronage_dividends_ });
            fields.Add(new LanviLor.FieldDataDecimal { Name = "Nonpatronage_distributions_#", Value = Nonpatronage_distributions_ });
            fields.Add(new LanviLor.FieldDataDecimal { Name = "retain_allocations_#", Value = retain_allocations_ });
            fields.Add(new LanviLor.FieldDataDecimal { Name = "Redemption_nonqualified_notices_#", Value = Redemption_nonqualified_notices_ });
            fields.Add(new LanviLor.FieldDataString { Name = "Account_number_#", Value = Account_number_ });
            fields.Add(new LanviLor.FieldDataDecimal { Name = "Work_credit_#", Value = Work_credit_ });
            fields.Add(new LanviLor.FieldDataDecimal { Name = "10a_Other_credits_#", Value = _10a_Other_credits_ });
            fields.Add(new LanviLor.FieldDataDecimal { Name = "Investment_credit_#", Value = Investment_credit_ });
            fields.Add(new LanviLor.FieldDataBool { Name = "2nd_TIN_not_#", Value = _2nd_TIN_not_ });
            fields.Add(new LanviLor.FieldDataDecimal { Name = "deduction_#", Value = deduction_ });
            fields.Add(new LanviLor.FieldDataDecimal { Name = "Qualified_payments_#", Value = Qualified_payments_ });
            fields.Add(new LanviLor.FieldDataDecimal { Name = "Qualified_items_#", Value = Qualified_items_ });
            fields.Add(new LanviLor.FieldDataDecimal { Name = "SSTB_items_#", Value = SSTB_items_ });
            fields.Add(new LanviLor.FieldDataBool { Name = "Specified_Coop_#", Value = Specified_Coop_ });
            fields.Add(new LanviLor.FieldDataString { Name = "PAYERS_email_#", Value = PAYERS_email_ });
            fields.Add(new LanviLor.FieldDataString { Name = "RECIPIENTS_email_#", Value = RECIPIENTS_email_ });
            fields.Add(new LanviLor.FieldDataString { Name = "RECIPIENTS_phone_#", Value = RECIPIENTS_phone_ });

            // The two combined address lines are added last, after the individual fields they are
            // built from.
            fields.Add(new LanviLor.FieldDataString { Name = "PAYERS_city_state_country_zip_#", Value = PAYERS_city_state_country_zip_ });
            fields.Add(new LanviLor.FieldDataString { Name = "RECIPIENTS_city_state_country_zip_#", Value = RECIPIENTS_city_state_country_zip_ });
            return fields;
        }
        /// <summary>
        /// Removes one leading underscore only when a digit follows it. For example, "_10a" becomes
        /// "10a", while "_abc" and "_" are returned unchanged.
        /// </summary>
        private string StripLeadingUnderscore(string value)
        {
            // Check if the value has at least 2 characters and starts with underscore followed by a digit
            if (value.Length >= 2 && value[0] == '_' && char.IsDigit(value[1]))
            {
                return value.Substring(1);
            }
            return value;
        }
    }
}
