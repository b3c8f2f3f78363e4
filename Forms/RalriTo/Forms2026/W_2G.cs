/*
 * Holds the data of a 2026 W-2G form as nullable properties, checks it, and flattens it for
 * output. Most string properties pass through Truncate in both setter and getter, so stored and
 * read values share one limit. Two read-only properties build combined city, state, ZIP and
 * country lines from the payer and winner address parts. Validate clears a shared error list, runs
 * payer and recipient rules only when the instance also implements the matching interfaces, and
 * groups the failures into a brace-wrapped string of "field":"message" pairs. ToFieldData reads
 * each form property through its getter into a typed, name-tagged list.
 */
using System;
using System.Collections.Concurrent;
using System.Collections.Generic;
using System.Linq;
using System.Linq.Expressions;

using FireFormInterfaces;
using FireFormInterfaces.Forms2026;
using FireFormValidations;

namespace RalriTo.Forms2026
{
    /// <summary>
    /// The attributes tag the class with form year 2026 and form type "W-2G" and mark it as a data
    /// object whose data operations go to W_2G_DatabaseOperations. The class supplies the IW_2G
    /// properties, the long Id from IId and Validate from IFormValidation.
    /// </summary>
    [FormYear(2026)]
    [FormType("W-2G")]
    
    [DataObject]
    [DataOperationClass(typeof(W_2G_DatabaseOperations))]
    
    
    
    public class W_2G : FireFormInterfaces.Forms2026.IW_2G, IId, IFormValidation
    {
        #region backing fields

        /// <summary>
        /// Private stores behind the length-limited string properties. Each is assigned only in its
        /// own property setter, after Truncate, so no value reaches these fields without its limit.
        /// Properties without a limit are auto-properties and have no entry here.
        /// </summary>
        private System.String? _Payer_phone_;
        private System.String? _WINNERS_name1_;
        private System.String? _Recipient_phone_;
        private System.String? _WINNERS_name2_;
        private System.String? _WINNERS_City_;
        private System.String? _WINNERS_State_;
        private System.String? _Payer_email_;
        private System.String? _WINNERS_Country_;
        private System.String? _Recipient_email_;
        private System.String? _WINNERS_ZIP_;
        private System.String? _WINNERS_street_address1_;
        private System.String? _WINNERS_street_address2_;
        private System.String? _Race_;
        private System.String? _Transaction_;
        private System.String? _Winners_TIN_;
        private System.String? _Cashier_;
        private System.String? _Window_;
        private System.String? _Second_ID_;
        private System.String? _First_ID_;
        private System.String? _Name_of_Locality_;
        private System.String? _PAYERS_TIN_;
        private System.String? _PAYERS_Telephone_number_;
        private System.String? _WINNERS_street_address_;
        private System.String? _PAYERS_name1_;
        private System.String? _PAYERS_city_;
        private System.String? _PAYERS_State_;
        private System.String? _PAYERS_Country_;
        private System.String? _PAYERS_ZIP_;
        private System.String? _State_identification_no_;
        private System.String? _PAYERS_street_address1_;
        private System.String? _PAYERS_street_address2_;
        private System.String? _PAYERS_email_;
        private System.String? _WINNERS_email_;
        private System.String? _WINNERS_phone_;

        #endregion

        #region IId fields

        /// <summary>
        /// Record key. Validate passes it into the ValidationResult so a result can be matched back
        /// to this form, and ToFieldData leaves it out.
        /// </summary>
        public long Id
        {
            get;set;
        }

        #endregion

        #region IW_2G fields

        /// <summary>
        /// Flags, selections, amounts and the date are plain auto-properties: no length limit or
        /// format is applied on set, and null means the box is empty.
        /// </summary>
        public System.Nullable<System.Boolean> VOID_
        {
            get;set;
        }

        public System.String? Select_Recipient_
        {
            get;set;
        }

        public System.Nullable<System.Boolean> CORRECTED_
        {
            get;set;
        }

        /// <summary>
        /// Setter and getter both pass the value through Truncate with the same limit. The
        /// null-conditional keeps null as null instead of calling Truncate on it. The same pattern,
        /// with other limits, repeats for every property that has a backing field.
        /// </summary>
        public System.String? Payer_phone_
        {
            get => _Payer_phone_?.Truncate(14);
            set => _Payer_phone_ = value?.Truncate(14);
        }

        public System.String? Select_Payer_
        {
            get;set;
        }

        public System.String? WINNERS_name1_
        {
            get => _WINNERS_name1_?.Truncate(40);
            set => _WINNERS_name1_ = value?.Truncate(40);
        }

        public System.String? Recipient_phone_
        {
            get => _Recipient_phone_?.Truncate(14);
            set => _Recipient_phone_ = value?.Truncate(14);
        }

        public System.String? WINNERS_name2_
        {
            get => _WINNERS_name2_?.Truncate(40);
            set => _WINNERS_name2_ = value?.Truncate(40);
        }

        public System.String? WINNERS_City_
        {
            get => _WINNERS_City_?.Truncate(40);
            set => _WINNERS_City_ = value?.Truncate(40);
        }

        public System.String? WINNERS_State_
        {
            get => _WINNERS_State_?.Truncate(23);
            set => _WINNERS_State_ = value?.Truncate(23);
        }

        /// <summary>
        /// Payer_email_ is limited to 50 and Recipient_email_ to 20, while PAYERS_email_ and
        /// WINNERS_email_ below use 250. Each property keeps its own limit, so copying a value from
        /// one to another can shorten it.
        /// </summary>
        public System.String? Payer_email_
        {
            get => _Payer_email_?.Truncate(50);
            set => _Payer_email_ = value?.Truncate(50);
        }

        /// <summary>
        /// Limited to 2, the same width as the two-letter country codes used in the validation
        /// patterns.
        /// </summary>
        public System.String? WINNERS_Country_
        {
            get => _WINNERS_Country_?.Truncate(2);
            set => _WINNERS_Country_ = value?.Truncate(2);
        }

        public System.String? Recipient_email_
        {
            get => _Recipient_email_?.Truncate(20);
            set => _Recipient_email_ = value?.Truncate(20);
        }

        public System.String? WINNERS_ZIP_
        {
            get => _WINNERS_ZIP_?.Truncate(15);
            set => _WINNERS_ZIP_ = value?.Truncate(15);
        }

        public System.String? WINNERS_street_address1_
        {
            get => _WINNERS_street_address1_?.Truncate(40);
            set => _WINNERS_street_address1_ = value?.Truncate(40);
        }

        public System.String? Type_of_wager_
        {
            get;set;
        }

        public System.String? WINNERS_street_address2_
        {
            get => _WINNERS_street_address2_?.Truncate(40);
            set => _WINNERS_street_address2_ = value?.Truncate(40);
        }

        /// <summary>
        /// Amounts are stored as given. This class enforces no rounding, no sign check and no
        /// relation between winnings and withholding.
        /// </summary>
        public System.Nullable<System.Decimal> Federal_income_tax_withheld_
        {
            get;set;
        }

        public System.String? Race_
        {
            get => _Race_?.Truncate(5);
            set => _Race_ = value?.Truncate(5);
        }

        public System.String? Transaction_
        {
            get => _Transaction_?.Truncate(15);
            set => _Transaction_ = value?.Truncate(15);
        }

        /// <summary>
        /// The limit of 11 fits both hyphenated TIN shapes that the validation rules test for: 11
        /// characters for 123-45-6789 and 10 for 12-3456789.
        /// </summary>
        public System.String? Winners_TIN_
        {
            get => _Winners_TIN_?.Truncate(11);
            set => _Winners_TIN_ = value?.Truncate(11);
        }

        public System.String? Cashier_
        {
            get => _Cashier_?.Truncate(5);
            set => _Cashier_ = value?.Truncate(5);
        }

        public System.String? Window_
        {
            get => _Window_?.Truncate(5);
            set => _Window_ = value?.Truncate(5);
        }

        public System.String? Second_ID_
        {
            get => _Second_ID_?.Truncate(15);
            set => _Second_ID_ = value?.Truncate(15);
        }

        public System.String? First_ID_
        {
            get => _First_ID_?.Truncate(15);
            set => _First_ID_ = value?.Truncate(15);
        }

        public System.Nullable<System.Decimal> Winnings_identical_wagers_
        {
            get;set;
        }

        public System.Nullable<System.Decimal> State_winnings_
        {
            get;set;
        }

        public System.Nullable<System.Decimal> Local_winnings_
        {
            get;set;
        }

        public System.String? Name_of_Locality_
        {
            get => _Name_of_Locality_?.Truncate(13);
            set => _Name_of_Locality_ = value?.Truncate(13);
        }

        public System.Nullable<System.Decimal> State_income_tax_withheld_
        {
            get;set;
        }

        public System.Nullable<System.Decimal> Local_income_tax_withheld_
        {
            get;set;
        }

        public System.Nullable<System.Decimal> Reportable_winnings_
        {
            get;set;
        }

        /// <summary>
        /// Keeps the full DateTime, including any time part; ToFieldData hands it on as a
        /// FieldDataDate.
        /// </summary>
        public System.Nullable<System.DateTime> Date_won_
        {
            get;set;
        }

        public System.String? PAYERS_TIN_
        {
            get => _PAYERS_TIN_?.Truncate(11);
            set => _PAYERS_TIN_ = value?.Truncate(11);
        }

        public System.String? PAYERS_Telephone_number_
        {
            get => _PAYERS_Telephone_number_?.Truncate(15);
            set => _PAYERS_Telephone_number_ = value?.Truncate(15);
        }

        public System.String? WINNERS_street_address_
        {
            get => _WINNERS_street_address_?.Truncate(40);
            set => _WINNERS_street_address_ = value?.Truncate(40);
        }

        public System.String? PAYERS_name1_
        {
            get => _PAYERS_name1_?.Truncate(40);
            set => _PAYERS_name1_ = value?.Truncate(40);
        }

        public System.String? PAYERS_city_
        {
            get => _PAYERS_city_?.Truncate(40);
            set => _PAYERS_city_ = value?.Truncate(40);
        }

        public System.String? PAYERS_State_
        {
            get => _PAYERS_State_?.Truncate(2);
            set => _PAYERS_State_ = value?.Truncate(2);
        }

        public System.String? PAYERS_Country_
        {
            get => _PAYERS_Country_?.Truncate(2);
            set => _PAYERS_Country_ = value?.Truncate(2);
        }

        public System.String? PAYERS_ZIP_
        {
            get => _PAYERS_ZIP_?.Truncate(15);
            set => _PAYERS_ZIP_ = value?.Truncate(15);
        }

        /// <summary>
        /// State_ has no length limit, unlike PAYERS_State_ (2) and WINNERS_State_ (23).
        /// </summary>
        public System.String? State_
        {
            get;set;
        }

        public System.String? State_identification_no_
        {
            get => _State_identification_no_?.Truncate(15);
            set => _State_identification_no_ = value?.Truncate(15);
        }

        public System.String? PAYERS_street_address1_
        {
            get => _PAYERS_street_address1_?.Truncate(40);
            set => _PAYERS_street_address1_ = value?.Truncate(40);
        }

        public System.String? PAYERS_street_address2_
        {
            get => _PAYERS_street_address2_?.Truncate(40);
            set => _PAYERS_street_address2_ = value?.Truncate(40);
        }

        /// <summary>
        /// Read-only composite. A new CityStateZipCountryFormatter is built on each read from the
        /// already-limited payer getters, so the text always reflects the current parts and nothing
        /// is cached. With no setter, the line changes only through its four parts.
        /// </summary>
        public System.String? PAYERS_city_state_country_zip_
        {
            get
            {
                var formatter = new CityStateZipCountryFormatter();
                formatter.City = this.PAYERS_city_;
                formatter.State = this.PAYERS_State_;
                formatter.Zip = this.PAYERS_ZIP_;
                formatter.Country = this.PAYERS_Country_;
                return formatter.Format();
            }
        }

        /// <summary>
        /// Same composite for the winner's address, fed from WINNERS_City_, WINNERS_State_,
        /// WINNERS_ZIP_ and WINNERS_Country_.
        /// </summary>
        public System.String? WINNERS_city_state_country_zip_
        {
            get
            {
                var formatter = new CityStateZipCountryFormatter();
                formatter.City = this.WINNERS_City_;
                formatter.State = this.WINNERS_State_;
                formatter.Zip = this.WINNERS_ZIP_;
                formatter.Country = this.WINNERS_Country_;
                return formatter.Format();
            }
        }

        public System.String? PAYERS_email_
        {
            get => _PAYERS_email_?.Truncate(250);
            set => _PAYERS_email_ = value?.Truncate(250);
        }

        public System.String? WINNERS_email_
        {
            get => _WINNERS_email_?.Truncate(250);
            set => _WINNERS_email_ = value?.Truncate(250);
        }

        public System.String? WINNERS_phone_
        {
            get => _WINNERS_phone_?.Truncate(14);
            set => _WINNERS_phone_ = value?.Truncate(14);
        }

        #endregion

        /// <summary>
        /// Shared list of state filing codes for this form; it has no entries.
        /// </summary>
        private static readonly string[] StateFiling = new string[0];

        /// <summary>
        /// Returns a fresh copy on each call, so a caller that adds to the list cannot change the
        /// static array. For this form the copy is always empty.
        /// </summary>
        public List<string> StateFilingList()
        {
            return new List<string>(StateFiling);
        }

        #region IFormValidation

        /// <summary>
        /// Holds one invalid ValidatorResult per failed rule per field. Validate clears it first,
        /// so it only holds the results of the latest call.
        /// </summary>
        private List<ValidatorResult> _formErrors = new List<ValidatorResult>();
        /// <summary>
        /// Field names counted as payer or recipient fields. When a failing field is in one of
        /// these sets, Validate adds isPayerValid or isRecipientValid "false" to its output.
        /// </summary>
        private HashSet<string> _payerFields = new HashSet<string>();
        private HashSet<string> _recipientFields = new HashSet<string>();


        /// <summary>
        /// Builds the result in three passes: gather rule failures, group them by field, then emit
        /// one "field":"messages" pair per field plus optional payer, recipient and form-wide
        /// entries. isValidForm turns false as soon as any field has a failure and stays true only
        /// when no invalid result was recorded.
        /// </summary>
        public ValidationResult Validate()
        {
            // Clearing first keeps errors from an earlier call out of this one; without it, each
            // repeat call would also report stale failures.
            _formErrors.Clear();

            // The as-casts make the payer and recipient checks optional. When the instance does
            // not implement IFireFormPayer or IFireFormRecipient, the cast gives null and that
            // whole block of rules is skipped.
            IFireFormPayer payer = this as IFireFormPayer;
            if (payer != null)
            {
                PayerValidation(payer);
            }

            IFireFormRecipient recipient = this as IFireFormRecipient;
            if (recipient != null)
            {
                RecipientValidation(recipient);
            }

            FormValidation();

            var isValidForm = true;
            var payerValid = true;
            var recipientValid = true;

            List<string> fieldStatuses = new List<string>();
            var formStatuses = new HashSet<string>();

            // Only invalid results are kept, then grouped by field name in order of first
            // appearance. For example, two failures on field A and one on B give group A with 2
            // results and group B with 1.
            var errorsByField = _formErrors
                .Where(q => !q.IsValid)
                .GroupBy(q => q.Field, (key, g) => new { field = key, validators = g.ToList() });

            foreach (var errorField in errorsByField)
            {
                isValidForm = false;
                var fieldMessages = new List<string>();
                // Distinct works on ValidatorResult's own equality, so the Contains check is what
                // removes repeats by message text. Two results for one field that both say "This
                // field is required." yield that message once.
                foreach (var item in errorField.validators.Distinct())
                {
                    if (!fieldMessages.Contains(item.Message))
                    {
                        fieldMessages.Add(item.Message);
                    }
                    // formStatuses is a HashSet, so a message shared by several fields appears
                    // once in the form-wide entry; its enumeration order is not guaranteed to
                    // follow insertion.
                    formStatuses.Add(item.Message);
                }
                // Several messages for one field are joined with "|"; messages M1 and M2 give
                // "M1|M2".
                var message = string.Join("|", fieldMessages);
                // A field listed in both sets clears both flags.
                if (_payerFields.Contains(errorField.field))
                {
                    payerValid = false;
                }
                if (_recipientFields.Contains(errorField.field))
                {
                    recipientValid = false;
                }

                // Produces a pair such as "F":"M1|M2", with the field name and joined messages
                // placed inside literal quotes.
                fieldStatuses.Add(string.Format("\"{0}\":\"{1}\"", errorField.field, message));
            }

            // The payer and recipient flags are appended only when false; a valid side adds
            // nothing rather than "true".
            if (!payerValid)
            {
                fieldStatuses.Add(string.Format("\"{0}\":\"{1}\"", "isPayerValid", "false"));
            }

            if (!recipientValid)
            {
                fieldStatuses.Add(string.Format("\"{0}\":\"{1}\"", "isRecipientValid", "false"));
            }

            // The form entry collects each distinct message across all fields. With no errors the
            // joined text is empty and the entry is omitted.
            var errorMessage = string.Join("|", formStatuses);
            if (errorMessage.Length > 0)
            {
                fieldStatuses.Add(string.Format("\"{0}\":\"{1}\"", "form", errorMessage));
            }

            // With no errors the result is "{  }" and isValidForm stays true. With one failing
            // field F carrying message M and neither set involved, it is { "F":"M", "form":"M" }.
            var formattedError = "{ " + string.Join(", ", fieldStatuses) + " }";
            return new ValidationResult(this.Id, isValidForm, formattedError);
        }

        private void FormValidation()
        {
            
        }


        /// <summary>
        /// Adds payer failures through ValidateTrue. Every rule is evaluated and none stops the
        /// others, so one field can collect several messages. Format rules fire only when the value
        /// is not empty, leaving the empty case to the separate required rule.
        /// </summary>
        private void PayerValidation(IFireFormPayer payer)
        {
            ValidateTrue(payer.TinNumber.IsEmpty(), "This field is required.", PayerToField("TinNumber"));

            // With split name fields, the rule depends on the TIN shape. "12-3456789" requires
            // Name, and "123-45-6789" requires FirstName and LastName. Any other shape, such as
            // "123456789", requires Name with the generic message. Without split name fields, Name
            // is always required.
            IFireFormPayerNames namePayer = this as IFireFormPayerNames;
            if (namePayer != null)
            {
                ValidateTrue(payer.Name.IsEmpty() && payer.TinNumber.IsMatch("^\\d{2}-\\d{7}$"), "Payer's business or entity name is required when TIN type is EIN.", PayerToField("Name"));
                ValidateTrue(payer.Name.IsEmpty() && !payer.TinNumber.IsMatch("^\\d{2}-\\d{7}$") && !payer.TinNumber.IsMatch("^\\d{3}-\\d{2}-\\d{4}$"), "Payer's business or entity name is required.", PayerToField("Name"));

                ValidateTrue(namePayer.FirstName.IsEmpty() && payer.TinNumber.IsMatch("^\\d{3}-\\d{2}-\\d{4}$"), "Payer's first name is required if TIN type is SSN.", PayerToField("FirstName"));
                ValidateTrue(namePayer.LastName.IsEmpty() && payer.TinNumber.IsMatch("^\\d{3}-\\d{2}-\\d{4}$"), "Payer’s last name is required if TIN type is SSN.", PayerToField("LastName"));
            }
            else
            {
                ValidateTrue(payer.Name.IsEmpty(), "Payer's name is required.", PayerToField("Name"));
            }

            // The "|^$" alternative also accepts an empty string. Allowed characters are letters,
            // digits, comma, period, ampersand, apostrophe, hyphen and space, so "Smith & Co."
            // passes and "Smith/Co" fails.
            ValidateTrue(!payer.Name.IsEmpty() && !payer.Name.IsMatch("^[a-zA-Z0-9,.&'\\- ]*$|^$"), "Payer name may only contain A-Z, 0-9, hyphens, apostrophes, period, comma, and ampersand.", PayerToField("Name"));

            ValidateTrue(payer.StreetAddress.IsEmpty(), "This field is required.", PayerToField("StreetAddress"));
            // Rejects an address made only of zeros after trimming, such as " 000 "; "0 Main St"
            // passes.
            ValidateTrue(!payer.StreetAddress.IsEmpty() && payer.StreetAddress.Trim().IsMatch("^[0]+$"), "Please enter a valid Address.", PayerToField("StreetAddress"));

            ValidateTrue(payer.Country.IsEmpty(), "This field is required.", PayerToField("Country"));
            // The payer country pattern accepts only "US".
            ValidateTrue(!payer.Country.IsEmpty() && !payer.Country.IsMatch("^(US)$"), "Only US is accepted for Payer country.", PayerToField("Country"));

            ValidateTrue(payer.State.IsEmpty(), "This field is required.", PayerToField("State"));
            // The payer state must be one of the listed two-letter codes, which include DC,
            // territories such as PR and GU, and AA, AE and AP.
            ValidateTrue(!payer.State.IsEmpty() && !payer.State.IsMatch("^(AL|AK|AZ|AR|CA|CO|CT|DE|DC|FL|GA|HI|ID|IL|IN|IA|KS|KY|LA|ME|MD|MA|MI|MN|MS|MO|MT|NE|NV|NH|NJ|NM|NY|NC|ND|OH|OK|OR|PA|RI|SC|SD|TN|TX|UT|VT|VA|WA|WV|WI|WY|AS|GU|PR|VI|AA|AE|AP|FM|MP|MH|PW)$"), "Please enter a valid state code.", PayerToField("State"));

            ValidateTrue(payer.City.IsEmpty(), "This field is required.", PayerToField("City"));
            ValidateTrue(!payer.City.IsEmpty() && !payer.City.Trim().IsMatch("^[a-zA-Z0-9,.&'\\- ]*$|^$"), "Please enter a valid City.", PayerToField("City"));

            ValidateTrue(payer.PostalCode.IsEmpty(), "This field is required.", PayerToField("PostalCode"));
            // The ZIP format is skipped for instances implementing I_1042_S. Elsewhere it accepts
            // 12345, 123456789 and 12345-6789, and rejects 1234 or 12345-678.
            if (!(this is I_1042_S))
            {
                ValidateTrue(!payer.PostalCode.IsEmpty() && !payer.PostalCode.IsMatch("^(\\d{5})$|^(\\d{9})$|^(\\d{5})-(\\d{4})$"), "Please enter a valid ZIP code.", PayerToField("PostalCode"));
            }

            // Runs when the country is empty, US or CA. The pattern takes a three-digit area code,
            // optionally in parentheses, then three and four digits with optional hyphens or
            // spaces, so "(212) 555-0123" passes. Lookaheads reject same-digit sequences such as
            // 555-555-5555, the runs 123-456-7890 and 987-654-3210, an area code of 000 and an
            // exchange of 000.
            ValidateTrue(!payer.PhoneNumber.IsEmpty() && (payer.Country.IsEmpty() || payer.Country.IsEqual("US")|| payer.Country.IsEqual("CA")) && !payer.PhoneNumber.IsMatch("^(?!\\(?111\\)?-? *(111)-? *-?(1111))(?!\\(?222\\)?-? *(222)-? *-?(2222))(?!\\(?333\\)?-? *(333)-? *-?(3333))(?!\\(?444\\)?-? *(444)-? *-?(4444))(?!\\(?555\\)?-? *(555)-? *-?(5555))(?!\\(?666\\)?-? *(666)-? *-?(6666))(?!\\(?777\\)?-? *(777)-? *-?(7777))(?!\\(?888\\)?-? *(888)-? *-?(8888))(?!\\(?999\\)?-? *(999)-? *-?(9999))(?!\\(?987\\)?-? *(654)-? *-?(3210))(?!\\(?123\\)?-? *(456)-? *-?(7890))(?!\\(?000\\)?)\\(?\\d{3}\\)?-? *(?!000)\\d{3}-? *-?\\d{4}$"), "Please enter a valid phone number.", PayerToField("PhoneNumber"));
            // The email pattern needs a local part, "@", a domain label of at least two characters
            // and at least one dot-separated part after it, so a value like a@b fails.
            ValidateTrue(!payer.Email.IsEmpty() && !payer.Email.IsMatch("^(([A-Za-z0-9~!#$%^&*_+{}|?’=/`](\\.|-|\\+){0,1})+[A-Za-z0-9~!#$%^&*_+{}|?’=/`]|[A-Za-z0-9])\\@([A-Za-z0-9])+((-){0,1}[A-Za-z0-9]+)+((\\.){1}[A-Za-z0-9]+)+$"), "Please enter a valid email.", PayerToField("Email"));

            // These blocks make the phone required by form type. Each block adds its error only
            // when the instance implements one of the listed interfaces. The blocks are
            // independent, so one instance can match several and collect several messages. IW_2
            // and I_940 share the "Employer" text, which Validate then shows once.
            if (this is I_1099_MISC || this is I_1099_NEC || this is I_1099_B || this is I_1099_DIV || this is I_1099_INT || this is I_1099_R || this is I_1099_G)
            {
                ValidateTrue(payer.PhoneNumber.IsEmpty(), "Please enter a valid Payer Telephone no.", PayerToField("PhoneNumber"));
            }

            if (this is IW_2 || this is IW_2C || this is I_1094_C || this is I_1095_C)
            {
                ValidateTrue(payer.PhoneNumber.IsEmpty(), "Please enter a valid Employer Telephone no.", PayerToField("PhoneNumber"));
            }

            if (this is I_1098_T || this is I_1099_S || this is I_1099_K)
            {
                ValidateTrue(payer.PhoneNumber.IsEmpty(), "Please enter a valid Filer Telephone no.", PayerToField("PhoneNumber"));
            }

            if (this is I_1095_B || this is I_5498_QA)
            {
                ValidateTrue(payer.PhoneNumber.IsEmpty(), "Please enter a valid Issuer Telephone no.", PayerToField("PhoneNumber"));
            }

            if (this is I_5498)
            {
                ValidateTrue(payer.PhoneNumber.IsEmpty(), "Please enter a valid Trustee or Issuer Telephone no.", PayerToField("PhoneNumber"));
            }

            if (this is I_5498_SA || this is I_941)
            {
                ValidateTrue(payer.PhoneNumber.IsEmpty(), "Please enter a valid Trustee Telephone no.", PayerToField("PhoneNumber"));
            }

            if (this is I_1098)
            {
                ValidateTrue(payer.PhoneNumber.IsEmpty(), "Please enter a valid Lender Telephone no.", PayerToField("PhoneNumber"));
            }

            if (this is I_1099_C)
            {
                ValidateTrue(payer.PhoneNumber.IsEmpty(), "Please enter a valid Creditor Telephone no.", PayerToField("PhoneNumber"));
            }

            if (this is I_1042_S)
            {
                ValidateTrue(payer.PhoneNumber.IsEmpty(), "Please enter a valid Witholding Agent Telephone no.", PayerToField("PhoneNumber"));
            }

            if (this is I_940)
            {
                ValidateTrue(payer.PhoneNumber.IsEmpty(), "Please enter a valid Employer Telephone no.", PayerToField("PhoneNumber"));
            }

        }

        /// <summary>
        /// The recipient rules mirror the payer rules but accept foreign addresses: the state, ZIP
        /// and phone format checks depend on the country value.
        /// </summary>
        private void RecipientValidation(IFireFormRecipient recipient)
        {
            // The TIN is required except for instances implementing I_1095_B.
            if (!(this is I_1095_B))
            {
                ValidateTrue(recipient.TinNumber.IsEmpty(), "This field is required.", RecipientToField("TinNumber"));
            }

            ValidateTrue(!recipient.FirstName.IsEmpty() && !recipient.FirstName.IsMatch("^[a-zA-Z0-9,.&'\\- ]*$|^$"), "Recipient first name may only contain A-Z, 0-9, hyphens, apostrophes, period, comma, and ampersand.", RecipientToField("FirstName"));

            // With a business-name field, an EIN-shaped TIN requires BusinessName and an
            // SSN-shaped TIN requires first and last name. Any other TIN needs BusinessName or
            // both names. That last rule passes three field names, so ValidateTrue records the
            // same message against each of them.
            IFireFormRecipientBusinessName nameRecipient = this as IFireFormRecipientBusinessName;
            if (nameRecipient != null)
            {
                ValidateTrue(nameRecipient.BusinessName.IsEmpty() && recipient.TinNumber.IsMatch("^\\d{2}-\\d{7}$"), "Recipient's business or entity name is required when TIN type is EIN.", RecipientToField("BusinessName"));
                ValidateTrue(recipient.FirstName.IsEmpty() && recipient.TinNumber.IsMatch("^\\d{3}-\\d{2}-\\d{4}$"), "Recipient's first name is required if TIN type is SSN.", RecipientToField("FirstName"));
                ValidateTrue(recipient.LastName.IsEmpty() && recipient.TinNumber.IsMatch("^\\d{3}-\\d{2}-\\d{4}$"), "Recipient's last name is required if TIN type is SSN.", RecipientToField("LastName"));
                ValidateTrue(nameRecipient.BusinessName.IsEmpty() && (recipient.FirstName.IsEmpty() || recipient.LastName.IsEmpty()) && !recipient.TinNumber.IsMatch("^\\d{3}-\\d{2}-\\d{4}$") && !recipient.TinNumber.IsMatch("^\\d{2}-\\d{7}$"), "You must enter either both first and last name or business or entity name.", RecipientToField("FirstName"), RecipientToField("LastName"), RecipientToField("BusinessName"));
            }
            else
            {
                // Without a business-name field, the last name is always required.
                ValidateTrue(recipient.LastName.IsEmpty(), "Recipient's last name is required.", RecipientToField("LastName"));
            }

            ValidateTrue(!recipient.LastName.IsEmpty() && !recipient.LastName.IsMatch("^[a-zA-Z0-9,.&'\\- ]*$|^$"), "Recipient last name may only contain A-Z, 0-9, hyphens, apostrophes, period, comma, and ampersand.", RecipientToField("LastName"));
            // Accepts letters only, so "J" passes and "J." fails.
            ValidateTrue(!recipient.MiddleName.IsEmpty() && !recipient.MiddleName.IsMatch("^[a-zA-Z]*$|^$"), "Recipient's Middle Initial may only contain 1 alpha character.", RecipientToField("MiddleName"));
            ValidateTrue(!recipient.Suffix.IsEmpty() && !recipient.Suffix.IsMatch("^[a-zA-Z0-9,.&'\\- ]*$|^$"), "Recipient suffix may only contain A-Z, 0-9, hyphens, apostrophes, period, comma, and ampersand.", RecipientToField("Suffix"));
            ValidateTrue(recipient.StreetAddress1.IsEmpty(), "This field is required.", RecipientToField("StreetAddress1"));
            ValidateTrue(!recipient.StreetAddress1.IsEmpty() && recipient.StreetAddress1.Trim().IsMatch("^[0]+$"), "Please enter a valid Address.", RecipientToField("StreetAddress1"));
            ValidateTrue(recipient.Country.IsEmpty(), "This field is required.", RecipientToField("Country"));
            // The country must be one of the listed two-letter codes, with US and CA among them;
            // an empty country is left to the required rule above.
            ValidateTrue(!recipient.Country.IsEmpty() && !recipient.Country.IsMatch("^(AF|AX|AL|AG|AQ|AN|AO|AV|AY|AC|AR|AM|AA|AT|AS|AU|AJ|BF|BA|FQ|BG|BB|BO|BE|BH|BN|BD|BT|BL|BK|BC|BV|BR|IO|VI|BX|BU|UV|BM|BY|CB|CM|CA|CV|CJ|CT|CD|CI|CH|KT|IP|CK|CO|CN|CF|CG|CW|CR|CS|IV|HR|CU|UC|CY|EZ|DA|DX|DJ|DO|DR|TT|EC|EG|ES|EK|ER|EN|ET|FK|FO|FM|FJ|FI|FR|FP|FS|GB|GA|GG|GM|GH|GI|GR|GL|GJ|GQ|GT|GK|GV|PU|GY|HA|HM|VT|HO|HK|HQ|HU|IC|IN|ID|IR|IZ|EI|IS|IT|JM|JN|JA|DQ|JE|JQ|JO|KZ|KE|KQ|KR|KN|KS|KV|KU|KG|LA|LG|LE|LT|LI|LY|LS|LH|LU|MC|MK|MA|MI|MY|MV|ML|MT|IM|RM|MR|MP|MF|MX|MQ|MD|MN|MG|MJ|MH|MO|MZ|WA|NR|BQ|NP|NL|NC|NZ|NU|NG|NI|NE|NF|CQ|NO|MU|OC|PK|PS|LQ|PM|PP|PF|PA|PE|RP|PC|PL|PO|RQ|QA|RO|RS|RW|TB|RN|WS|SM|TP|SA|SG|RI|SE|SL|SN|NN|LO|SI|BP|SO|SF|SX|SP|PG|CE|SH|SC|ST|SB|VC|SU|NS|SV|WZ|SW|SZ|SY|TW|TI|TZ|TH|TO|TL|TN|TD|TS|TU|TX|TK|TV|UG|UP|AE|UK|US|UY|UZ|NH|VE|VM|VQ|WQ|WF|WI|YM|ZA|ZI|OD)$"), "Please enter a valid country code.", RecipientToField("Country"));
            ValidateTrue(recipient.State.IsEmpty(), "This field is required.", RecipientToField("State"));
            // The state code list applies only when the country is US; any other country accepts
            // any non-empty state.
            ValidateTrue(!recipient.Country.IsEmpty() && recipient.Country.IsEqual("US") && !recipient.State.IsEmpty() && !recipient.State.IsMatch("^(AL|AK|AZ|AR|CA|CO|CT|DE|DC|FL|GA|HI|ID|IL|IN|IA|KS|KY|LA|ME|MD|MA|MI|MN|MS|MO|MT|NE|NV|NH|NJ|NM|NY|NC|ND|OH|OK|OR|PA|RI|SC|SD|TN|TX|UT|VT|VA|WA|WV|WI|WY|AS|GU|PR|VI|AA|AE|AP|FM|MP|MH|PW)$"), "Please enter a valid state code.", RecipientToField("State"));
            ValidateTrue(recipient.City.IsEmpty(), "This field is required.", RecipientToField("City"));
            ValidateTrue(!recipient.City.IsEmpty() && !recipient.City.Trim().IsMatch("^[a-zA-Z0-9,.&'\\- ]*$|^$"), "Please enter a valid City.", RecipientToField("City"));
            ValidateTrue(recipient.PostalCode.IsEmpty(), "This field is required.", RecipientToField("PostalCode"));
            if (!(this is I_1042_S))
            {
                // The ZIP format is checked only for US recipients and never for I_1042_S, so a
                // foreign postal code only has to be non-empty.
                ValidateTrue(!recipient.Country.IsEmpty() && recipient.Country.IsEqual("US") && !recipient.PostalCode.IsEmpty() && !recipient.PostalCode.IsMatch("^(\\d{5})$|^(\\d{9})$|^(\\d{5})-(\\d{4})$"), "Please enter a valid ZIP code.", RecipientToField("PostalCode"));
            }
            // Same phone pattern as for the payer, used when the country is empty, US or CA.
            ValidateTrue(!recipient.PhoneNumber.IsEmpty() && (recipient.Country.IsEmpty() || recipient.Country.IsEqual("US") || recipient.Country.IsEqual("CA")) && !recipient.PhoneNumber.IsMatch("^(?!\\(?111\\)?-? *(111)-? *-?(1111))(?!\\(?222\\)?-? *(222)-? *-?(2222))(?!\\(?333\\)?-? *(333)-? *-?(3333))(?!\\(?444\\)?-? *(444)-? *-?(4444))(?!\\(?555\\)?-? *(555)-? *-?(5555))(?!\\(?666\\)?-? *(666)-? *-?(6666))(?!\\(?777\\)?-? *(777)-? *-?(7777))(?!\\(?888\\)?-? *(888)-? *-?(8888))(?!\\(?999\\)?-? *(999)-? *-?(9999))(?!\\(?987\\)?-? *(654)-? *-?(3210))(?!\\(?123\\)?-? *(456)-? *-?(7890))(?!\\(?000\\)?)\\(?\\d{3}\\)?-? *(?!000)\\d{3}-? *-?\\d{4}$"), "Please enter a valid phone number.", RecipientToField("PhoneNumber"));
            // For other countries, or an empty one, a looser pattern allows digits, spaces,
            // parentheses and hyphens: up to 20 such characters, or a leading "+" and up to 19
            // more. A 21-digit value without "+" fails. With an empty country both phone rules
            // run, and their shared message is deduplicated in Validate.
            ValidateTrue(!recipient.PhoneNumber.IsEmpty() && (recipient.Country.IsEmpty() || (!recipient.Country.IsEqual("US") && !recipient.Country.IsEqual("CA"))) && !recipient.PhoneNumber.IsMatch("^([+][\\d\\s\\(\\)-]{1,19}|[\\d\\s\\(\\)-]{1,20})$"), "Please enter a valid phone number.", RecipientToField("PhoneNumber"));
            // Same email pattern as for the payer, checked only when an email is present.
            ValidateTrue(!recipient.Email.IsEmpty() && !recipient.Email.IsMatch("^(([A-Za-z0-9~!#$%^&*_+{}|?’=/`](\\.|-|\\+){0,1})+[A-Za-z0-9~!#$%^&*_+{}|?’=/`]|[A-Za-z0-9])\\@([A-Za-z0-9])+((-){0,1}[A-Za-z0-9]+)+((\\.){1}[A-Za-z0-9]+)+$"), "Please enter a valid email.", RecipientToField("Email"));
        }


        /// <summary>
        /// Records one invalid ValidatorResult per given field name when the condition is true;
        /// with no field names it records nothing. Every rule passed here is written so that a true
        /// condition means failure.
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

        private void ValidateFalse(bool falseExpression, string message, params string[] fields)
        {
            if (!falseExpression)
            {
                foreach (var field in fields)
                {
                    _formErrors.Add(new ValidatorResult(false, message, field));
                }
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

        #endregion

        /// <summary>
        /// Returns 50 entries in a fixed order, each named after its property with a "#" suffix and
        /// typed by value as bool, string, decimal or date. Values come through the getters, so
        /// truncated text and the two composite address lines appear as read.
        /// </summary>
        public List<LanviLor.FieldData> ToFieldData()
        {
            var fields = new List<LanviLor.FieldData>();

            fields.Add(new LanviLor.FieldDataBool { Name = "VOID_#", Value = VOID_ });
fields.Add(new LanviLor.FieldDataString { Name = "Select_Recipient_#", Value = Select_Recipient_ });
fields.Add(new LanviLor.FieldDataBool { Name = "CORRECTED_#", Value = CORRECTED_ });
fields.Add(new LanviLor.FieldDataString { Name = "Payer_phone_#", Value = Payer_phone_ });
fields.Add(new LanviLor.FieldDataString { Name = "Select_Payer_#", Value = Select_Payer_ });
fields.Add(new LanviLor.FieldDataString { Name = "WINNERS_name1_#", Value = WINNERS_name1_ });
fields.Add(new LanviLor.FieldDataString { Name = "Recipient_phone_#", Value = Recipient_phone_ });
fields.Add(new LanviLor.FieldDataString { Name = "WINNERS_name2_#", Value = WINNERS_name2_ });
fields.Add(new LanviLor.FieldDataString { Name = "WINNERS_City_#", Value = WINNERS_City_ });
fields.Add(new LanviLor.FieldDataString { Name = "WINNERS_State_#", Value = WINNERS_State_ });
fields.Add(new LanviLor.FieldDataString { Name = "Payer_email_#", Value = Payer_email_ });
fields.Add(new LanviLor.FieldDataString { Name = "WINNERS_Country_#", Value = WINNERS_Country_ });
fields.Add(new LanviLor.FieldDataString { Name = "Recipient_email_#", Value = Recipient_email_ });
fields.Add(new LanviLor.FieldDataString { Name = "WINNERS_ZIP_#", Value = WINNERS_ZIP_ });
fields.Add(new LanviLor.FieldDataString { Name = "WINNERS_street_address1_#", Value = WINNERS_street_address1_ });
fields.Add(new LanviLor.FieldDataString { Name = "Type_of_wager_#", Value = Type_of_wager_ });
fields.Add(new LanviLor.FieldDataString { Name = "WINNERS_street_address2_#", Value = WINNERS_street_address2_ });
fields.Add(new LanviLor.FieldDataDecimal { Name = "Federal_income_tax_withheld_#", Value = Federal_income_tax_withheld_ });
fields.Add(new LanviLor.FieldDataString { Name = "Race_#", Value = Race_ });
fields.Add(new LanviLor.FieldDataString { Name = "Transaction_#", Value = Transaction_ });
fields.Add(new LanviLor.FieldDataString { Name = "Winners_TIN_#", Value = Winners_TIN_ });
fields.Add(new LanviLor.FieldDataString { Name = "Cashier_#", Value = Cashier_ });
fields.Add(new LanviLor.FieldDataString { Name = "Window_#", Value = Window_ });
fields.Add(new LanviLor.FieldDataString { Name = "Second_ID_#", Value = Second_ID_ });
fields.Add(new LanviLor.FieldDataString { Name = "First_ID_#", Value = First_ID_ });
fields.Add(new LanviLor.FieldDataDecimal { Name = "Winnings_identical_wagers_#", Value = Winnings_identical_wagers_ });
fields.Add(new LanviLor.FieldDataDecimal { Name = "State_winnings_#", Value = State_winnings_ });
fields.Add(new LanviLor.FieldDataDecimal { Name = "Local_winnings_#", Value = Local_winnings_ });
fields.Add(new LanviLor.FieldDataString { Name = "Name_of_Locality_#", Value = Name_of_Locality_ });
fields.Add(new LanviLor.FieldDataDecimal { Name = "State_income_tax_withheld_#", Value = State_income_tax_withheld_ });
fields.Add(new LanviLor.FieldDataDecimal { Name = "Local_income_tax_withheld_#", Value = Local_income_tax_withheld_ });
fields.Add(new LanviLor.FieldDataDecimal { Name = "Reportable_winnings_#", Value = Reportable_winnings_ });
fields.Add(new LanviLor.FieldDataDate { Name = "Date_won_#", Value = Date_won_ });
fields.Add(new LanviLor.FieldDataString { Name = "PAYERS_TIN_#", Value = PAYERS_TIN_ });
fields.Add(new LanviLor.FieldDataString { Name = "PAYERS_Telephone_number_#", Value = PAYERS_Telephone_number_ });
fields.Add(new LanviLor.FieldDataString { Name = "WINNERS_street_address_#", Value = WINNERS_street_address_ });
fields.Add(new LanviLor.FieldDataString { Name = "PAYERS_name1_#", Value = PAYERS_name1_ });
fields.Add(new LanviLor.FieldDataString { Name = "PAYERS_city_#", Value = PAYERS_city_ });
fields.Add(new LanviLor.FieldDataString { Name = "PAYERS_State_#", Value = PAYERS_State_ });
fields.Add(new LanviLor.FieldDataString { Name = "PAYERS_Country_#", Value = PAYERS_Country_ });
fields.Add(new LanviLor.FieldDataString { Name = "PAYERS_ZIP_#", Value = PAYERS_ZIP_ });
fields.Add(new LanviLor.FieldDataString { Name = "State_#", Value = State_ });
fields.Add(new LanviLor.FieldDataString { Name = "State_identification_no_#", Value = State_identification_no_ });
fields.Add(new LanviLor.FieldDataString { Name = "PAYERS_street_address1_#", Value = PAYERS_street_address1_ });
fields.Add(new LanviLor.FieldDataString { Name = "PAYERS_street_address2_#", Value = PAYERS_street_address2_ });
// The composite lines are computed at this point from the current city, state, ZIP and country
// values.
fields.Add(new LanviLor.FieldDataString { Name = "PAYERS_city_state_country_zip_#", Value = PAYERS_city_state_country_zip_ });
fields.Add(new LanviLor.FieldDataString { Name = "WINNERS_city_state_country_zip_#", Value = WINNERS_city_state_country_zip_ });
fields.Add(new LanviLor.FieldDataString { Name = "PAYERS_email_#", Value = PAYERS_email_ });
fields.Add(new LanviLor.FieldDataString { Name = "WINNERS_email_#", Value = WINNERS_email_ });
fields.Add(new LanviLor.FieldDataString { Name = "WINNERS_phone_#", Value = WINNERS_phone_ });

            return fields;
        }

        private string StripLeadingUnderscore(string value)
        {
            if (value.Length < 2)
                return value;

            if (value[0] == '_' && char.IsDigit(value[1]))
                return value.Substring(1);

            return value;
        }
    }
}
