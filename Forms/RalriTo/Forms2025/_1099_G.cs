/*
 * Holds one 1099-G record as box properties and checks it against payer, recipient and box-level
 * rules. It also emits the record's values as named, typed field data. Every string box is
 * truncated to its width on each get and set, and code boxes are upper-cased. Explicit
 * IFireFormPayer and IFireFormRecipient members forward generic names to those same properties.
 * Validate clears the shared error list, then runs the payer rules, the recipient rules and the
 * form rules, each adding failing ValidatorResults through ValidateTrue. It then groups the
 * results by field into a hand-built JSON-shaped string returned in a ValidationResult.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using FireFormInterfaces;
using FireFormInterfaces.Forms2025;
using FireFormValidations;
using System.Text.RegularExpressions;

namespace RalriTo.Forms2025
{
    /// <summary>
    /// The attributes tag the class with its form year and type and name a companion
    /// database-operations class. The payer and recipient interfaces are implemented explicitly, so
    /// the shared validation methods can read this form's boxes under generic names without
    /// widening its public surface.
    /// </summary>
    [FormYear(2025)]
    [FormType("1099-G")]
    [DataObject]
    [DataOperationClass(typeof(_1099_G_DatabaseOperations))]
    public class _1099_G : I_1099_G, IId, IFormValidation, IFireFormPayer, IFireFormRecipient
    {
        /// <summary>
        /// Backing stores for the string boxes. Nothing in the class writes them except the
        /// property setters, so every stored value has already been truncated and, for code boxes,
        /// upper-cased on its way in.
        /// </summary>
        private string _PAYERS_TIN_;
        private string _PAYERS_Name1_;
        private string _PAYERS_address1_;
        private string _PAYERS_address2_;
        private string _PAYERS_city_;
        private string _PAYERS_state_;
        private string _PAYERS_country_code_;
        private string _PAYERS_postal_code_;
        private string _PAYERS_telephone_no_;
        private string _PAYERS_email_;
        private string _RECIPIENTS_TIN_;
        private string _RECIPIENTS_name_1_;
        private string _RECIPIENTS_name_2_;
        private string _RECIPIENTS_address_1_;
        private string _RECIPIENTS_address_2_;
        private string _RECIPIENTS_city_;
        private string _RECIPIENTS_state_;
        private string _RECIPIENTS_country_;
        private string _RECIPIENTS_postal_code_;
        private string _RECIPIENTS_email_;
        private string _RECIPIENTS_phone_;
        private string _State_a1_;
        private string _State_identification_a_;
        private string _State_b1_;
        private string _State_identification_b_;
        private string _Account_number_;
        private string _Calendar_Year_;

        /// <summary>
        /// Codes accepted for direct state filing. The two supported-state rules test State_a1_ and
        /// State_b1_ against this list. Several rule messages spell out the same codes as literal
        /// text, so adding or removing a state here means editing those message strings as well.
        /// </summary>
        private static readonly string[] StateFiling = new[]
        {
            "AR",
            "CO",
            "GA",
            "ID",
            "IA",
            "KS",
            "KY",
            "LA",
            "MA",
            "MD",
            "ME",
            "MI",
            "MN",
            "MT",
            "ND",
            "OR",
            "RI",
            "SC",
            "UT",
            "VA",
            "VT",
            "WI",
        };

        /// <summary>
        /// Returns a fresh List built from the static array on every call, so a caller that adds or
        /// removes entries cannot alter the shared list. The supported-state rules call it once
        /// each per validation.
        /// </summary>
        public List<string> StateFilingList()
        {
            return new List<string>(StateFiling);
        }

        /// <summary>
        /// Seeds both country boxes with US and sets the calendar year before any input arrives.
        /// The payer default already satisfies the rule that accepts only US for the payer country.
        /// The recipient default keeps the ZIP and state-code rules, which apply only to US
        /// recipients, active unless the caller sets another country.
        /// </summary>
        public _1099_G()
        {
            PAYERS_country_code_ = "US";
            RECIPIENTS_country_ = "US";
            Calendar_Year_ = "2025";
        }

        /// <summary>
        /// Results collected by ValidateTrue during one Validate call. Validate and the rule
        /// methods share this list, and Validate clears it first, so results from an earlier call
        /// never reach a later result string.
        /// </summary>
        private List<ValidatorResult> _formErrors = new List<ValidatorResult>();
        /// <summary>
        /// Payer and recipient box property names that Validate uses to decide whether a failing
        /// field makes isPayerValid or isRecipientValid false. Validate adds the names on every
        /// call; because these are sets, the repeat adds leave them unchanged.
        /// </summary>
        private HashSet<string> _payerFields = new HashSet<string>();
        private HashSet<string> _recipientFields = new HashSet<string>();

        public long Id { get; set; }
        /// <summary>
        /// Each string box applies Truncate with its box width on both set and get. PAYERS_TIN_
        /// uses 11, names and address lines use 40, postal codes and phones use 15, and emails use
        /// 250.
        /// </summary>
        public string? PAYERS_TIN_ { get => _PAYERS_TIN_?.Truncate(11); set => _PAYERS_TIN_ = value?.Truncate(11); }
        public string? PAYERS_Name1_ { get => _PAYERS_Name1_?.Truncate(40); set => _PAYERS_Name1_ = value?.Truncate(40); }
        public string? PAYERS_address1_ { get => _PAYERS_address1_?.Truncate(40); set => _PAYERS_address1_ = value?.Truncate(40); }
        public string? PAYERS_address2_ { get => _PAYERS_address2_?.Truncate(40); set => _PAYERS_address2_ = value?.Truncate(40); }
        public string? PAYERS_city_ { get => _PAYERS_city_?.Truncate(40); set => _PAYERS_city_ = value?.Truncate(40); }
        /// <summary>
        /// The state and country codes are also upper-cased on the way in and out. An input of "ny"
        /// is therefore stored and read as "NY", which matches the upper-case code lists written
        /// into the payer and recipient rules.
        /// </summary>
        public string? PAYERS_state_ { get => _PAYERS_state_?.Truncate(2)?.ToUpper(); set => _PAYERS_state_ = value?.Truncate(2)?.ToUpper(); }
        public string? PAYERS_country_code_ { get => _PAYERS_country_code_?.Truncate(2)?.ToUpper(); set => _PAYERS_country_code_ = value?.Truncate(2)?.ToUpper(); }
        public string? PAYERS_postal_code_ { get => _PAYERS_postal_code_?.Truncate(15); set => _PAYERS_postal_code_ = value?.Truncate(15); }
        public string? PAYERS_telephone_no_ { get => _PAYERS_telephone_no_?.Truncate(15); set => _PAYERS_telephone_no_ = value?.Truncate(15); }
        public string? PAYERS_email_ { get => _PAYERS_email_?.Truncate(250); set => _PAYERS_email_ = value?.Truncate(250); }
        public string? RECIPIENTS_TIN_ { get => _RECIPIENTS_TIN_?.Truncate(11); set => _RECIPIENTS_TIN_ = value?.Truncate(11); }
        public string? RECIPIENTS_name_1_ { get => _RECIPIENTS_name_1_?.Truncate(40); set => _RECIPIENTS_name_1_ = value?.Truncate(40); }
        public string? RECIPIENTS_name_2_ { get => _RECIPIENTS_name_2_?.Truncate(40); set => _RECIPIENTS_name_2_ = value?.Truncate(40); }
        public string? RECIPIENTS_address_1_ { get => _RECIPIENTS_address_1_?.Truncate(40); set => _RECIPIENTS_address_1_ = value?.Truncate(40); }
        public string? RECIPIENTS_address_2_ { get => _RECIPIENTS_address_2_?.Truncate(40); set => _RECIPIENTS_address_2_ = value?.Truncate(40); }
        public string? RECIPIENTS_city_ { get => _RECIPIENTS_city_?.Truncate(40); set => _RECIPIENTS_city_ = value?.Truncate(40); }
        /// <summary>
        /// The recipient state allows 23 characters instead of 2, so a longer non-US region name is
        /// kept. The state-code list is applied only when RECIPIENTS_country_ is US, so such a
        /// value passes for foreign recipients.
        /// </summary>
        public string? RECIPIENTS_state_ { get => _RECIPIENTS_state_?.Truncate(23)?.ToUpper(); set => _RECIPIENTS_state_ = value?.Truncate(23)?.ToUpper(); }
        public string? RECIPIENTS_country_ { get => _RECIPIENTS_country_?.Truncate(2)?.ToUpper(); set => _RECIPIENTS_country_ = value?.Truncate(2)?.ToUpper(); }
        public string? RECIPIENTS_postal_code_ { get => _RECIPIENTS_postal_code_?.Truncate(15); set => _RECIPIENTS_postal_code_ = value?.Truncate(15); }
        public string? RECIPIENTS_email_ { get => _RECIPIENTS_email_?.Truncate(250); set => _RECIPIENTS_email_ = value?.Truncate(250); }
        public string? RECIPIENTS_phone_ { get => _RECIPIENTS_phone_?.Truncate(15); set => _RECIPIENTS_phone_ = value?.Truncate(15); }
        /// <summary>
        /// The money boxes are nullable, so a blank box stays distinct from zero. The rules rely on
        /// that difference: an uncorrected form needs a value above zero in Box 1, 2, 5, 6, 7 or 9,
        /// while a corrected form accepts zero as long as one of those boxes is present.
        /// </summary>
        public decimal? Unemployment_compensation_ { get; set; }
        public decimal? StateLocal_Tax_RefundsCredits_ { get; set; }
        /// <summary>
        /// Holds the value the messages call Box 3. It is an int, and it is checked both for a
        /// four-digit shape and for the year range written in its message.
        /// </summary>
        public int? Box2_amount_taxyear_ { get; set; }
        public decimal? Federal_tax_withheld_ { get; set; }
        public decimal? RTAA_payments_ { get; set; }
        public decimal? Taxable_grants_ { get; set; }
        public decimal? Agriculture_payments_ { get; set; }
        /// <summary>
        /// Box 8 flag. When it is true, the rules require Box 2 to be greater than zero.
        /// </summary>
        public bool? trade_business_income_ { get; set; }
        public decimal? Market_gain_ { get; set; }
        /// <summary>
        /// The a and b groups each describe one state line: a direct-filing flag, a two-letter code
        /// (Box 10a), an ID of up to 20 characters (Box 10b) and the withheld amount (Box 11). The
        /// rules for the two groups are identical apart from which properties they read.
        /// </summary>
        public bool? State_filing_a_ { get; set; }
        public string? State_a1_ { get => _State_a1_?.Truncate(2)?.ToUpper(); set => _State_a1_ = value?.Truncate(2)?.ToUpper(); }
        public string? State_identification_a_ { get => _State_identification_a_?.Truncate(20); set => _State_identification_a_ = value?.Truncate(20); }
        public decimal? State_tax_withheld_a_ { get; set; }
        public bool? State_filing_b_ { get; set; }
        public string? State_b1_ { get => _State_b1_?.Truncate(2)?.ToUpper(); set => _State_b1_ = value?.Truncate(2)?.ToUpper(); }
        public string? State_identification_b_ { get => _State_identification_b_?.Truncate(20); set => _State_identification_b_ = value?.Truncate(20); }
        public decimal? State_tax_withheld_b_ { get; set; }
        /// <summary>
        /// The account number is stored up to 50 characters, but a rule flags anything over 20. A
        /// 30-character number is therefore kept as typed and reported as an error; a 60-character
        /// one is cut to 50 and still reported.
        /// </summary>
        public string? Account_number_ { get => _Account_number_?.Truncate(50); set => _Account_number_ = value?.Truncate(50); }
        public bool? _2nd_TIN_not_ { get; set; }
        public bool? CORRECTED_ { get; set; }
        public bool? VOID_ { get; set; }
        /// <summary>
        /// The calendar year string keeps at most four characters; the constructor seeds it, and
        /// ToFieldData emits it as is.
        /// </summary>
        public string? Calendar_Year_ { get => _Calendar_Year_?.Truncate(4); set => _Calendar_Year_ = value?.Truncate(4); }
        /// <summary>
        /// Built on each read from the four truncated payer address parts by a new formatter.
        /// Nothing is cached and there is no setter, so the line always reflects the current city,
        /// state, postal code and country.
        /// </summary>
        public string? PAYERS_city_state_country_zip_
        {
            get
            {
                var formatter = new CityStateZipCountryFormatter();
                formatter.City = PAYERS_city_;
                formatter.State = PAYERS_state_;
                formatter.Zip = PAYERS_postal_code_;
                formatter.Country = PAYERS_country_code_;
                return formatter.Format();
            }
        }

        /// <summary>
        /// The same composition for the recipient, using RECIPIENTS_country_ as the country part.
        /// </summary>
        public string? RECIPIENTS_city_state_country_zip_
        {
            get
            {
                var formatter = new CityStateZipCountryFormatter();
                formatter.City = RECIPIENTS_city_;
                formatter.State = RECIPIENTS_state_;
                formatter.Zip = RECIPIENTS_postal_code_;
                formatter.Country = RECIPIENTS_country_;
                return formatter.Format();
            }
        }

        /// <summary>
        /// These explicit interface members forward to the box properties. Writes through
        /// IFireFormPayer or IFireFormRecipient therefore get the same truncation and upper-casing
        /// as direct writes, and PayerValidation and RecipientValidation read the real boxes.
        /// </summary>
        string? IFireFormPayer.TinNumber { get => PAYERS_TIN_; set => PAYERS_TIN_ = value; }
        string? IFireFormPayer.Name { get => PAYERS_Name1_; set => PAYERS_Name1_ = value; }
        string? IFireFormPayer.StreetAddress { get => PAYERS_address1_; set => PAYERS_address1_ = value; }
        string? IFireFormPayer.StreetAddress2 { get => PAYERS_address2_; set => PAYERS_address2_ = value; }
        string? IFireFormPayer.City { get => PAYERS_city_; set => PAYERS_city_ = value; }
        string? IFireFormPayer.State { get => PAYERS_state_; set => PAYERS_state_ = value; }
        string? IFireFormPayer.Country { get => PAYERS_country_code_; set => PAYERS_country_code_ = value; }
        string? IFireFormPayer.PostalCode { get => PAYERS_postal_code_; set => PAYERS_postal_code_ = value; }
        string? IFireFormPayer.PhoneNumber { get => PAYERS_telephone_no_; set => PAYERS_telephone_no_ = value; }
        string? IFireFormPayer.Email { get => PAYERS_email_; set => PAYERS_email_ = value; }
        string? IFireFormRecipient.TinNumber { get => RECIPIENTS_TIN_; set => RECIPIENTS_TIN_ = value; }
        /// <summary>
        /// FirstName maps to the first recipient name line and LastName to the second, so the
        /// LastName rules below apply to RECIPIENTS_name_2_.
        /// </summary>
        string? IFireFormRecipient.FirstName { get => RECIPIENTS_name_1_; set => RECIPIENTS_name_1_ = value; }
        string? IFireFormRecipient.LastName { get => RECIPIENTS_name_2_; set => RECIPIENTS_name_2_ = value; }
        string? IFireFormRecipient.StreetAddress1 { get => RECIPIENTS_address_1_; set => RECIPIENTS_address_1_ = value; }
        string? IFireFormRecipient.StreetAddress2 { get => RECIPIENTS_address_2_; set => RECIPIENTS_address_2_ = value; }
        string? IFireFormRecipient.City { get => RECIPIENTS_city_; set => RECIPIENTS_city_ = value; }
        string? IFireFormRecipient.State { get => RECIPIENTS_state_; set => RECIPIENTS_state_ = value; }
        string? IFireFormRecipient.Country { get => RECIPIENTS_country_; set => RECIPIENTS_country_ = value; }
        string? IFireFormRecipient.PostalCode { get => RECIPIENTS_postal_code_; set => RECIPIENTS_postal_code_ = value; }
        string? IFireFormRecipient.Email { get => RECIPIENTS_email_; set => RECIPIENTS_email_ = value; }
        string? IFireFormRecipient.PhoneNumber { get => RECIPIENTS_phone_; set => RECIPIENTS_phone_ = value; }
        /// <summary>
        /// This form has no middle-name or suffix box. Reads return an empty string, and writes are
        /// thrown away through the discard, so nothing set here is kept.
        /// </summary>
        string? IFireFormRecipient.MiddleName { get => ""; set => _ = value; }
        string? IFireFormRecipient.Suffix { get => ""; set => _ = value; }

        /// <summary>
        /// Maps an IFireFormPayer member name to the box property that payer errors are filed
        /// under. Errors therefore carry names such as PAYERS_TIN_, which appear in _payerFields
        /// and in the JSON output. Any name without a case returns an empty string.
        /// </summary>
        private string PayerToField(string payerFieldName)
        {
            switch (payerFieldName)
            {
                case "TinNumber":
                    return "PAYERS_TIN_";
                case "Name":
                    return "PAYERS_Name1_";
                case "StreetAddress":
                    return "PAYERS_address1_";
                case "StreetAddress2":
                    return "PAYERS_address2_";
                case "City":
                    return "PAYERS_city_";
                case "State":
                    return "PAYERS_state_";
                case "Country":
                    return "PAYERS_country_code_";
                case "PostalCode":
                    return "PAYERS_postal_code_";
                case "PhoneNumber":
                    return "PAYERS_telephone_no_";
                case "Email":
                    return "PAYERS_email_";
                default:
                    return "";
            }
        }

        /// <summary>
        /// Does the same for recipient members. MiddleName and Suffix have no case here, so errors
        /// from their rules are filed under the empty name. That name is not among the recipient
        /// property names, so those errors do not change isRecipientValid.
        /// </summary>
        private string RecipientToField(string recipientFieldName)
        {
            switch (recipientFieldName)
            {
                case "TinNumber":
                    return "RECIPIENTS_TIN_";
                case "FirstName":
                    return "RECIPIENTS_name_1_";
                case "LastName":
                    return "RECIPIENTS_name_2_";
                case "StreetAddress1":
                    return "RECIPIENTS_address_1_";
                case "StreetAddress2":
                    return "RECIPIENTS_address_2_";
                case "City":
                    return "RECIPIENTS_city_";
                case "State":
                    return "RECIPIENTS_state_";
                case "Country":
                    return "RECIPIENTS_country_";
                case "PostalCode":
                    return "RECIPIENTS_postal_code_";
                case "Email":
                    return "RECIPIENTS_email_";
                case "PhoneNumber":
                    return "RECIPIENTS_phone_";
                default:
                    return "";
            }
        }

        /// <summary>
        /// Runs every rule and packs the outcome into a ValidationResult holding Id, an overall
        /// flag and a JSON-shaped string. If the only failure is an empty payer TIN, the string is
        /// { "PAYERS_TIN_":"This field is required.", "isPayerValid":"false", "form":"This field is
        /// required." }.
        /// </summary>
        public ValidationResult Validate()
        {
            // Clearing first is needed because ValidateTrue only appends; without it, a second
            // call would report the first call's errors again alongside new ones.
            _formErrors.Clear();
            // Every name added here must match a string returned by PayerToField or
            // RecipientToField. Otherwise a failing payer or recipient field would not set its
            // group flag to false.
            _payerFields.Add("PAYERS_TIN_");
            _payerFields.Add("PAYERS_Name1_");
            _payerFields.Add("PAYERS_address1_");
            _payerFields.Add("PAYERS_address2_");
            _payerFields.Add("PAYERS_city_");
            _payerFields.Add("PAYERS_state_");
            _payerFields.Add("PAYERS_country_code_");
            _payerFields.Add("PAYERS_postal_code_");
            _payerFields.Add("PAYERS_telephone_no_");
            _payerFields.Add("PAYERS_email_");
            _recipientFields.Add("RECIPIENTS_TIN_");
            _recipientFields.Add("RECIPIENTS_name_1_");
            _recipientFields.Add("RECIPIENTS_name_2_");
            _recipientFields.Add("RECIPIENTS_address_1_");
            _recipientFields.Add("RECIPIENTS_address_2_");
            _recipientFields.Add("RECIPIENTS_city_");
            _recipientFields.Add("RECIPIENTS_state_");
            _recipientFields.Add("RECIPIENTS_country_");
            _recipientFields.Add("RECIPIENTS_postal_code_");
            _recipientFields.Add("RECIPIENTS_email_");
            _recipientFields.Add("RECIPIENTS_phone_");

            // The form views itself through each interface, so the shared payer and recipient
            // rules run against its own boxes by way of the forwarding members above.
            IFireFormPayer payer = this;
            if (payer != null)
            {
                PayerValidation(payer);
            }


            IFireFormRecipient recipient = this;
            if (recipient != null)
            {
                RecipientValidation(recipient);
            }


            // The form rules run last. GroupBy yields groups in order of each key's first
            // appearance, so payer fields come out first, then recipient fields, then box fields,
            // in the order their first failing rule ran.
            FormValidation();
            // Each flag starts true and is switched to false only by a failing result. A form with
            // no failures therefore reports true and the string "{  }", with two spaces between
            // the braces.
            var isFormValid = true;
            var isPayerValid = true;
            var isRecipientValid = true;
            var jsonEntries = new List<string>();
            var formErrorMessages = new HashSet<string>();
            // Results are grouped by field name. A field hit by several rules becomes one group
            // and yields one JSON entry, with its distinct messages joined by "|".
            var groupedErrors = _formErrors
                .Where(x => !x.IsValid)
                .GroupBy(
                    x => x.Field,
                    (key, g) => new { field = key, validators = g.ToList() }
                );

            foreach (var error in groupedErrors)
            {
                isFormValid = false;
                var messages = new List<string>();
                // Messages are de-duplicated per field, because two rules can give the same text
                // for one field. For example, with a blank country both recipient phone rules
                // report "Please enter a valid phone number." on RECIPIENTS_phone_.
                foreach (var validator in error.validators.Distinct())
                {
                    if (!messages.Contains(validator.Message))
                    {
                        messages.Add(validator.Message);
                    }
                    // The form-wide set keeps each distinct message once across all fields. The
                    // six-box rule for Boxes 1, 2, 5, 6, 7 and 9 yields six field entries but only
                    // one copy of its text in the form entry.
                    formErrorMessages.Add(validator.Message);
                }
                // Messages go into the quoted JSON value as written, without escaping. The Box 8
                // message already holds backslash-quote pairs, which stay valid inside that value.
                var stringMessages = string.Join("|", messages);

                // Box fields such as Unemployment_compensation_ sit in neither set, so their
                // failures affect only isFormValid and the form entry.
                if (_payerFields.Contains(error.field))
                {
                    isPayerValid = false;
                }
                if (_recipientFields.Contains(error.field))
                {
                    isRecipientValid = false;
                }
                jsonEntries.Add(string.Format("\"{0}\":\"{1}\"", error.field, stringMessages));
            }

            // The group flags are appended only when false, so a valid payer or recipient produces
            // no key at all rather than a "true" entry.
            if (isPayerValid == false)
            {
                jsonEntries.Add(string.Format("\"{0}\":\"{1}\"", "isPayerValid", "false"));
            }
            if (isRecipientValid == false)
            {
                jsonEntries.Add(string.Format("\"{0}\":\"{1}\"", "isRecipientValid", "false"));
            }
            var formErrorMessage = string.Join("|", formErrorMessages);
            // The form key is added only when at least one message exists, which happens exactly
            // when isFormValid has been set to false.
            if (formErrorMessage.Length > 0)
            {
                jsonEntries.Add(string.Format("\"{0}\":\"{1}\"", "form", formErrorMessage));
            }

            // The entries are joined with ", " inside "{ " and " }", and the record's Id is
            // carried in the result next to the overall flag.
            return new ValidationResult(Id, isFormValid, "{ " + string.Join(", ", jsonEntries) + " }");
        }

        #region Validation
        /// <summary>
        /// Box-level rules. Each condition is written as the failing case and flags every field it
        /// lists. Most conditions begin with an emptiness test, so a blank box is left to rules
        /// that require it, if any. The &amp;&amp; chains evaluate left to right.
        /// </summary>
        private void FormValidation()

        {
            // The first shape check allows an optional minus, up to ten whole digits and an
            // optional one- or two-digit fraction. For example, 1234567890.12 passes, while
            // 12345678901 (eleven digits) and 5.125 (three decimals) fail with the "up to 12
            // numeric characters" message for that box.
            ValidateTrue(!Unemployment_compensation_.IsEmpty() && !Unemployment_compensation_.IsMatch(@"^-?([0-9]{1,10}[.][0-9]{1,2}|[0-9]{1,10}|^$)$"), @"You can only enter up to 12 numeric characters in Box 1.", "Unemployment_compensation_");
            ValidateTrue(!StateLocal_Tax_RefundsCredits_.IsEmpty() && !StateLocal_Tax_RefundsCredits_.IsMatch(@"^-?([0-9]{1,10}[.][0-9]{1,2}|[0-9]{1,10}|^$)$"), @"You can only enter up to 12 numeric characters in Box 2.", "StateLocal_Tax_RefundsCredits_");
            ValidateTrue(!Federal_tax_withheld_.IsEmpty() && !Federal_tax_withheld_.IsMatch(@"^-?([0-9]{1,10}[.][0-9]{1,2}|[0-9]{1,10}|^$)$"), @"You can only enter up to 12 numeric characters in Box 4.", "Federal_tax_withheld_");
            ValidateTrue(!RTAA_payments_.IsEmpty() && !RTAA_payments_.IsMatch(@"^-?([0-9]{1,10}[.][0-9]{1,2}|[0-9]{1,10}|^$)$"), @"You can only enter up to 12 numeric characters in Box 5.", "RTAA_payments_");
            ValidateTrue(!Taxable_grants_.IsEmpty() && !Taxable_grants_.IsMatch(@"^-?([0-9]{1,10}[.][0-9]{1,2}|[0-9]{1,10}|^$)$"), @"You can only enter up to 12 numeric characters in Box 6.", "Taxable_grants_");
            ValidateTrue(!Agriculture_payments_.IsEmpty() && !Agriculture_payments_.IsMatch(@"^-?([0-9]{1,10}[.][0-9]{1,2}|[0-9]{1,10}|^$)$"), @"You can only enter up to 12 numeric characters in Box 7.", "Agriculture_payments_");
            ValidateTrue(!Market_gain_.IsEmpty() && !Market_gain_.IsMatch(@"^-?([0-9]{1,10}[.][0-9]{1,2}|[0-9]{1,10}|^$)$"), @"You can only enter up to 12 numeric characters in Box 9.", "Market_gain_");
            ValidateTrue(!State_tax_withheld_a_.IsEmpty() && !State_tax_withheld_a_.IsMatch(@"^-?([0-9]{1,10}[.][0-9]{1,2}|[0-9]{1,10}|^$)$"), @"You can only enter up to 12 numeric characters in Box 11.", "State_tax_withheld_a_");
            ValidateTrue(!State_tax_withheld_b_.IsEmpty() && !State_tax_withheld_b_.IsMatch(@"^-?([0-9]{1,10}[.][0-9]{1,2}|[0-9]{1,10}|^$)$"), @"You can only enter up to 12 numeric characters in Box 11.", "State_tax_withheld_b_");
            // The second shape check allows no sign: digits with an optional one- or two-digit
            // fraction. -5 passes the first check but fails this one with "Please enter a valid
            // amount.". -12345678901 fails both, so its field entry gets both messages joined by
            // "|".
            ValidateTrue(!Unemployment_compensation_.IsEmpty() && !Unemployment_compensation_.IsMatch(@"^\d+(\.?\d{1,2})?$"), @"Please enter a valid amount.", "Unemployment_compensation_");
            ValidateTrue(!StateLocal_Tax_RefundsCredits_.IsEmpty() && !StateLocal_Tax_RefundsCredits_.IsMatch(@"^\d+(\.?\d{1,2})?$"), @"Please enter a valid amount.", "StateLocal_Tax_RefundsCredits_");
            ValidateTrue(!Federal_tax_withheld_.IsEmpty() && !Federal_tax_withheld_.IsMatch(@"^\d+(\.?\d{1,2})?$"), @"Please enter a valid amount.", "Federal_tax_withheld_");
            ValidateTrue(!RTAA_payments_.IsEmpty() && !RTAA_payments_.IsMatch(@"^\d+(\.?\d{1,2})?$"), @"Please enter a valid amount.", "RTAA_payments_");
            ValidateTrue(!Taxable_grants_.IsEmpty() && !Taxable_grants_.IsMatch(@"^\d+(\.?\d{1,2})?$"), @"Please enter a valid amount.", "Taxable_grants_");
            ValidateTrue(!Agriculture_payments_.IsEmpty() && !Agriculture_payments_.IsMatch(@"^\d+(\.?\d{1,2})?$"), @"Please enter a valid amount.", "Agriculture_payments_");
            ValidateTrue(!Market_gain_.IsEmpty() && !Market_gain_.IsMatch(@"^\d+(\.?\d{1,2})?$"), @"Please enter a valid amount.", "Market_gain_");
            ValidateTrue(!State_tax_withheld_a_.IsEmpty() && !State_tax_withheld_a_.IsMatch(@"^\d+(\.?\d{1,2})?$"), @"Please enter a valid amount.", "State_tax_withheld_a_");
            ValidateTrue(!State_tax_withheld_b_.IsEmpty() && !State_tax_withheld_b_.IsMatch(@"^\d+(\.?\d{1,2})?$"), @"Please enter a valid amount.", "State_tax_withheld_b_");
            // When direct filing is requested for the a line on an uncorrected form, both the
            // state ID and the withheld amount must be present. The one message is filed on all
            // four a-line fields. Virginia additionally needs the amount above zero through its
            // own rule further down.
            ValidateTrue(!CORRECTED_.IsTrue() && State_filing_a_.IsTrue() && (State_identification_a_.IsEmpty() || State_tax_withheld_a_.IsEmpty()), @"Box 10b 'State identification no.', and Box 11 'State income tax withheld' are required when filing Direct-to-State. We support state filing for AR, CO, GA, ID, IA, KS, KY, LA, MA, MD, ME, MI, MN, MT, ND, OR, RI, SC, UT, VA, VT, WI.", "State_filing_a_", "State_a1_", "State_identification_a_", "State_tax_withheld_a_");
            ValidateTrue(!CORRECTED_.IsTrue() && State_filing_b_.IsTrue() && (State_identification_b_.IsEmpty() || State_tax_withheld_b_.IsEmpty()), @"Box 10b 'State identification no.', and Box 11 'State income tax withheld' are required when filing Direct-to-State. We support state filing for AR, CO, GA, ID, IA, KS, KY, LA, MA, MD, ME, MI, MN, MT, ND, OR, RI, SC, UT, VA, VT, WI.", "State_filing_b_", "State_b1_", "State_identification_b_", "State_tax_withheld_b_");
            // The two state lines must name different states. CA in both Box 10a entries flags
            // State_a1_ and State_b1_. Leaving either one blank skips this test.
            ValidateTrue(!State_a1_.IsEmpty() && !State_b1_.IsEmpty() && State_a1_.IsEqual(State_b1_), @"You cannot enter the same state in both Boxes 10a 'State'.", "State_a1_", "State_b1_");
            // Box 3 is checked twice. A three-digit value such as 201 fails both the four-digit
            // shape and the range rule, while a four-digit value outside the range fails only the
            // range rule.
            ValidateTrue(!Box2_amount_taxyear_.IsEmpty() && !Box2_amount_taxyear_.IsMatch(@"^[0-9]{4}$"), @"Box 3 must be a valid 4-digit year in format YYYY.", "Box2_amount_taxyear_");
            ValidateTrue(!Box2_amount_taxyear_.IsEmpty() && (Box2_amount_taxyear_ < 2014 || Box2_amount_taxyear_ > 2024), @"Box 3 must be a year between 2014 and 2024.", "Box2_amount_taxyear_");
            // The state codes are checked with IsValidState only when they are present; a blank
            // code is handled by the rules that tie Box 10a to Box 11.
            ValidateTrue(!State_a1_.IsEmpty() && !State_a1_.IsValidState(), @"Please enter a valid State Code in Box 10a.", "State_a1_");
            ValidateTrue(!State_b1_.IsEmpty() && !State_b1_.IsValidState(), @"Please enter a valid State Code in Box 10a.", "State_b1_");
            // On an uncorrected form, at least one of Boxes 1, 2, 5, 6, 7 or 9 must be above zero.
            // Box 4 is not in the list, so a form that has only federal tax withheld still fails.
            // The message is filed on all six boxes.
            ValidateTrue((Unemployment_compensation_.IsEmpty() || Unemployment_compensation_.IsZero()) && (StateLocal_Tax_RefundsCredits_.IsEmpty() || StateLocal_Tax_RefundsCredits_.IsZero()) && (RTAA_payments_.IsEmpty() || RTAA_payments_.IsZero()) && (Taxable_grants_.IsEmpty() || Taxable_grants_.IsZero()) && (Agriculture_payments_.IsEmpty() || Agriculture_payments_.IsZero()) && (Market_gain_.IsEmpty() || Market_gain_.IsZero()) && !CORRECTED_.IsTrue(), @"At least one value greater than zero is required in Box 1, 2, 5, 6, 7, or 9", "Unemployment_compensation_", "StateLocal_Tax_RefundsCredits_", "RTAA_payments_", "Taxable_grants_", "Agriculture_payments_", "Market_gain_");
            // Corrected forms use this rule instead: at least one of the same boxes must be
            // present, and zero counts. A correction with Box 1 set to 0 passes here, and the rule
            // before it is skipped because the form is corrected.
            ValidateTrue(Unemployment_compensation_.IsEmpty() && StateLocal_Tax_RefundsCredits_.IsEmpty() && RTAA_payments_.IsEmpty() && Taxable_grants_.IsEmpty() && Agriculture_payments_.IsEmpty() && Market_gain_.IsEmpty() && CORRECTED_.IsTrue(), @"At least one value is required in Box 1, 2, 5, 6, 7, or 9. Zero is accepted.", "Unemployment_compensation_", "StateLocal_Tax_RefundsCredits_", "RTAA_payments_", "Taxable_grants_", "Agriculture_payments_", "Market_gain_");
            // A filing flag paired with a code outside StateFiling is rejected on uncorrected
            // forms. With filing_a true, State_a1_ set to CA errors and WI does not. A blank code
            // skips this rule.
            ValidateTrue(!CORRECTED_.IsTrue() && State_filing_a_.IsTrue() && !State_a1_.IsEmpty() && !State_a1_.IsSupportedState(StateFilingList()), @"We do not support state filing for your selected state. Please remove 'TRUE' or update your state. We support the following states: AR, CO, GA, ID, IA, KS, KY, LA, MA, MD, ME, MI, MN, MT, ND, OR, RI, SC, UT, VA, VT, WI.", "State_filing_a_", "State_a1_");
            ValidateTrue(!CORRECTED_.IsTrue() && State_filing_b_.IsTrue() && !State_b1_.IsEmpty() && !State_b1_.IsSupportedState(StateFilingList()), @"We do not support state filing for your selected state. Please remove 'TRUE' or update your state. We support the following states: AR, CO, GA, ID, IA, KS, KY, LA, MA, MD, ME, MI, MN, MT, ND, OR, RI, SC, UT, VA, VT, WI.", "State_filing_b_", "State_b1_");
            // Box 11 needs Box 10a on each state line. A withheld amount with no state code flags
            // both the code and the amount.
            ValidateTrue(State_a1_.IsEmpty() && !State_tax_withheld_a_.IsEmpty(), @"You are required to enter a value in Box 10a if Box 11 is filled out.", "State_a1_", "State_tax_withheld_a_");
            ValidateTrue(State_b1_.IsEmpty() && !State_tax_withheld_b_.IsEmpty(), @"You are required to enter a value in Box 10a if Box 11 is filled out.", "State_b1_", "State_tax_withheld_b_");
            // Virginia direct filing needs Box 11 above zero, so a blank or 0 amount fails here
            // even when the general required-field rule for the a line is met.
            ValidateTrue(!CORRECTED_.IsTrue() && State_filing_a_.IsTrue() && !State_a1_.IsEmpty() && State_a1_.IsEqual("VA") && (State_tax_withheld_a_.IsEmpty() || State_tax_withheld_a_.IsZero()), @"Box 11 'State income tax withheld' must be greater than 0 when filing directly with the state of Virginia.", "State_a1_", "State_filing_a_", "State_tax_withheld_a_");
            ValidateTrue(!CORRECTED_.IsTrue() && State_filing_b_.IsTrue() && !State_b1_.IsEmpty() && State_b1_.IsEqual("VA") && (State_tax_withheld_b_.IsEmpty() || State_tax_withheld_b_.IsZero()), @"Box 11 'State income tax withheld' must be greater than 0 when filing directly with the state of Virginia.", "State_b1_", "State_filing_b_", "State_tax_withheld_b_");
            // Box 4 must be present once Box 5, 6 or 7 is above zero, and zero is allowed in Box
            // 4. Box 6 = 100 with Box 4 blank fails; the same form with Box 4 = 0 passes.
            ValidateTrue((Federal_tax_withheld_.IsEmpty()) && ((RTAA_payments_.IsGreaterThan(0)) || (Taxable_grants_.IsGreaterThan(0)) || (Agriculture_payments_.IsGreaterThan(0))), @"A value is required in Box 4 when Box 5, 6, or 7 has a value greater than zero. Zero is accepted in Box 4.", "Federal_tax_withheld_", "RTAA_payments_", "Taxable_grants_", "Agriculture_payments_");
            // With Box 8 true, Box 2 must be above zero, so a blank or 0 in Box 2 flags both
            // fields. The verbatim string's backslash-quote pairs put escaped quotes around True
            // in the stored message text.
            ValidateTrue(trade_business_income_.IsTrue() && !StateLocal_Tax_RefundsCredits_.IsGreaterThan(0), @"Box 2 must have a value greater than zero when Box 8 is \""True\"".", "trade_business_income_", "StateLocal_Tax_RefundsCredits_");
            // Corrected forms cannot request direct filing on either line, whatever the state
            // code. The supported-state and per-state ID rules all skip corrected forms, so this
            // is the only filing-flag message a corrected form receives.
            ValidateTrue(CORRECTED_.IsTrue() && State_filing_a_.IsTrue(), @"We do not support state filing on corrected forms. Please remove 'TRUE'.", "State_filing_a_", "State_a1_");
            ValidateTrue(CORRECTED_.IsTrue() && State_filing_b_.IsTrue(), @"We do not support state filing on corrected forms. Please remove 'TRUE'.", "State_filing_b_", "State_b1_");
            // All non-digits are stripped from both values before they are compared, so
            // punctuation cannot hide a match. Account 12-345-6789 against TIN 123-45-6789 reduces
            // both to 123456789 and is flagged. A null recipient TIN is replaced by an empty
            // string before stripping.
            ValidateTrue(!Account_number_.IsEmpty() && (Regex.Replace(Account_number_, @"[^0-9]+", "", RegexOptions.IgnoreCase)).IsEqual(Regex.Replace(RECIPIENTS_TIN_ ?? "", @"[^0-9]+", "", RegexOptions.IgnoreCase)), @"Box 'Account number (see instructions)' cannot be the recipient's TIN.", "Account_number_");
            // Two tests apply. Any character outside letters, digits and - ' . , & fails, and the
            // first character must be a letter or digit. "AB 12" fails on the space, and "-AB12"
            // fails on its first character. The character tests run only after the emptiness test
            // passes.
            ValidateTrue(!Account_number_.IsEmpty() && (Regex.IsMatch(Account_number_, @"[^A-Za-z0-9-'.,&]", RegexOptions.IgnoreCase) || Regex.IsMatch(Account_number_[0].ToString(), @"[^A-Za-z0-9]", RegexOptions.IgnoreCase)), @"Box 'Account number (see instructions)' may only include letters (A-Z), numbers (0-9), hyphens (-), apostrophes ('), periods (.), commas (,), and ampersands (&). It must begin with a letter or number.", "Account_number_");
            // The 20-character limit applies to the stored value, which the property has already
            // cut to at most 50 characters.
            ValidateTrue(!Account_number_.IsEmpty() && Account_number_.Length > 20, @"Box 'Account number (see instructions)' may only include up to 20 characters.", "Account_number_");
            // Per-state ID formats for the a line, one rule per supported state. Each runs only on
            // an uncorrected form with filing_a true and State_a1_ equal to that state, and it
            // flags the ID and the filing flag. WI needs 036-, ten digits, a hyphen and two
            // digits.
            ValidateTrue(!CORRECTED_.IsTrue() && !State_a1_.IsEmpty() && State_a1_.IsEqual("WI") && State_filing_a_.IsTrue() && !State_identification_a_.IsMatch(@"^(036-)[0-9]{10}-[0-9]{2}$"), @"Please enter a valid State identification no. in Box 10b.", "State_identification_a_", "State_filing_a_");
            // VT needs WHT, in any letter case, followed by eight digits.
            ValidateTrue(!CORRECTED_.IsTrue() && !State_a1_.IsEmpty() && State_a1_.IsEqual("VT") && State_filing_a_.IsTrue() && !State_identification_a_.IsMatch(@"^(?i)(WHT)[0-9]{8}$"), @"Please enter a valid State identification no. in Box 10b.", "State_identification_a_", "State_filing_a_");
            // VA accepts two shapes and errors only if both fail. One is 30-, nine digits, an F, a
            // hyphen and three digits; the other is two digits, a hyphen and seven digits. Each
            // shape also excludes the leading prefixes and repeated digit runs listed in its
            // lookahead.
            ValidateTrue(!CORRECTED_.IsTrue() && !State_a1_.IsEmpty() && State_a1_.IsEqual("VA") && State_filing_a_.IsTrue() && !State_identification_a_.IsMatch(@"^(30-)(?!00|07|08|09|17|18|19|28|29|49|69|70|78|79|89|123456789|987654321|000000000|111111111|222222222|333333333|444444444|555555555|666666666|777777777|888888888|999999999)[0-9]{9}[Ff]-[0-9]{3}$") && !State_identification_a_.IsMatch(@"^(?!00|07|08|09|17|18|19|28|29|49|69|70|78|79|89|12-3456789|98-7654321|00-0000000|11-1111111|22-2222222|33-3333333|44-4444444|55-5555555|66-6666666|77-7777777|88-8888888|99-9999999)([0-9]{2}-[0-9]{7})$"), @"Please enter a valid State identification no. in Box 10b.", "State_identification_a_", "State_filing_a_");
            // UT needs eleven digits followed by WTH in any letter case.
            ValidateTrue(!CORRECTED_.IsTrue() && !State_a1_.IsEmpty() && State_a1_.IsEqual("UT") && State_filing_a_.IsTrue() && !State_identification_a_.IsMatch(@"^[0-9]{11}[w|W][t|T][h|H]$"), @"Please enter a valid State identification no. in Box 10b.", "State_identification_a_", "State_filing_a_");
            // SC needs nine digits outside the excluded runs, and the ID must also differ from the
            // payer TIN with its hyphens removed. With a payer TIN of 12-4567890, an ID of
            // 124567890 fails even though its shape is valid.
            ValidateTrue(!CORRECTED_.IsTrue() && !State_a1_.IsEmpty() && State_a1_.IsEqual("SC") && State_filing_a_.IsTrue() && (!State_identification_a_.IsMatch(@"^(?!123456789|987654321|1{9}|2{9}|3{9}|4{9}|5{9}|6{9}|7{9}|8{9}|9{9}|0{9})([0-9]{9})$") || State_identification_a_.IsEqual((PAYERS_TIN_ ?? "").Replace("-", ""))), @"Please enter a valid State identification no. in Box 10b.", "State_identification_a_", "State_filing_a_");
            // RI needs 000 followed by seven more digits, ten characters in all.
            ValidateTrue(!CORRECTED_.IsTrue() && !State_a1_.IsEmpty() && State_a1_.IsEqual("RI") && State_filing_a_.IsTrue() && !State_identification_a_.IsMatch(@"^(000)[0-9]{7}$"), @"Please enter a valid State identification no. in Box 10b.", "State_identification_a_", "State_filing_a_");
            // OR needs a 0, seven digits, a hyphen and one digit, with 00000000-0 excluded by the
            // lookahead.
            ValidateTrue(!CORRECTED_.IsTrue() && !State_a1_.IsEmpty() && State_a1_.IsEqual("OR") && State_filing_a_.IsTrue() && !State_identification_a_.IsMatch(@"^(0)(?!0000000-0)([0-9]{7}-[0-9]{1})$"), @"Please enter a valid State identification no. in Box 10b.", "State_identification_a_", "State_filing_a_");
            // ND needs eleven digits ending in 0 and a digit from 1 to 9, with the listed leading
            // prefixes and digit runs excluded.
            ValidateTrue(!CORRECTED_.IsTrue() && !State_a1_.IsEmpty() && State_a1_.IsEqual("ND") && State_filing_a_.IsTrue() && !State_identification_a_.IsMatch(@"^(?!00|07|08|09|17|18|19|28|29|49|69|70|78|79|89|123456789|987654321|000000000|111111111|222222222|333333333|444444444|555555555|666666666|777777777|888888888|999999999)[0-9]{9}(0)[1-9]{1}$"), @"Please enter a valid State identification no. in Box 10b.", "State_identification_a_", "State_filing_a_");
            // MT needs seven digits, a hyphen, three digits, a hyphen and WTH in any letter case,
            // with the listed seven-digit runs excluded.
            ValidateTrue(!CORRECTED_.IsTrue() && !State_a1_.IsEmpty() && State_a1_.IsEqual("MT") && State_filing_a_.IsTrue() && !State_identification_a_.IsMatch(@"^(?!1234567|7654321|0000000|1111111|2222222|3333333|4444444|5555555|6666666|7777777|8888888|9999999)([0-9]{7}-[0-9]{3}-[Ww][Tt][Hh])$"), @"Please enter a valid State identification no. in Box 10b.", "State_identification_a_", "State_filing_a_");
            // MN needs exactly seven digits outside the listed runs.
            ValidateTrue(!CORRECTED_.IsTrue() && !State_a1_.IsEmpty() && State_a1_.IsEqual("MN") && State_filing_a_.IsTrue() && !State_identification_a_.IsMatch(@"^(?!1234567|0000000|1111111|2222222|3333333|4444444|5555555|6666666|7777777|8888888|9999999)([0-9]{7})$"), @"Please enter a valid State identification no. in Box 10b.", "State_identification_a_", "State_filing_a_");
            // MI accepts any of three shapes and errors only if all of them fail: nine plain
            // digits, two digits-hyphen-seven digits, or three-two-four digits joined by hyphens.
            // Each shape has its own exclusion list.
            ValidateTrue(!CORRECTED_.IsTrue() && !State_a1_.IsEmpty() && State_a1_.IsEqual("MI") && State_filing_a_.IsTrue() && !State_identification_a_.IsMatch(@"^(?!00|07|08|09|17|18|19|28|29|49|69|70|78|79|89|123456789|987654321|111111111|222222222|333333333|444444444|555555555|666666666|777777777|888888888|999999999)([0-9]{9})$") && !State_identification_a_.IsMatch(@"^(?!00|07|08|09|17|18|19|28|29|49|69|70|78|79|89|12-3456789|98-7654321|00-0000000|11-1111111|22-2222222|33-3333333|44-4444444|55-5555555|66-6666666|77-7777777|88-8888888|99-9999999)([0-9]{2}-[0-9]{7})$") && !State_identification_a_.IsMatch(@"^(?!000|666|123-45-6789|000-00-0000|111-11-1111|222-22-2222|333-33-3333|444-44-4444|555-55-5555|666-66-6666|777-77-7777|888-88-8888|999-99-9999|987-65-4321|[0-9]{3}-[0-9]{2}-0000)([0-9]{3}-[0-9]{2}-[0-9]{4})$"), @"Please enter a valid State identification no. in Box 10b.", "State_identification_a_", "State_filing_a_");
            // ME needs four digits, a hyphen and four digits, excluding the listed repeated and
            // sequential pairs.
            ValidateTrue(!CORRECTED_.IsTrue() && !State_a1_.IsEmpty() && State_a1_.IsEqual("ME") && State_filing_a_.IsTrue() && !State_identification_a_.IsMatch(@"^(?!1{4}-1{4}|2{4}-2{4}|3{4}-3{4}|4{4}-4{4}|5{4}-5{4}|6{4}-6{4}|7{4}-7{4}|8{4}-8{4}|9{4}-9{4}|0{4}-0{4}|1234-5678|8765-4321)([0-9]{4}-[0-9]{4})$"), @"Please enter a valid State identification no. in Box 10b.", "State_identification_a_", "State_filing_a_");
            // MD needs exactly eight digits outside the listed runs.
            ValidateTrue(!CORRECTED_.IsTrue() && !State_a1_.IsEmpty() && State_a1_.IsEqual("MD") && State_filing_a_.IsTrue() && !State_identification_a_.IsMatch(@"^(?!12345678|87654321|1{8}|2{8}|3{8}|4{8}|5{8}|6{8}|7{8}|8{8}|9{8}|0{8})([0-9]{8})$"), @"Please enter a valid State identification no. in Box 10b.", "State_identification_a_", "State_filing_a_");
            // MA needs two digits, a hyphen and seven digits, with the listed prefixes and runs
            // excluded.
            ValidateTrue(!CORRECTED_.IsTrue() && !State_a1_.IsEmpty() && State_a1_.IsEqual("MA") && State_filing_a_.IsTrue() && !State_identification_a_.IsMatch(@"^(?!00|07|08|09|17|18|19|28|29|49|69|70|78|79|89|12-3456789|98-7654321|00-0000000|11-1111111|22-2222222|33-3333333|44-4444444|55-5555555|66-6666666|77-7777777|88-8888888|99-9999999)([0-9]{2}-[0-9]{7})$"), @"Please enter a valid State identification no. in Box 10b.", "State_identification_a_", "State_filing_a_");
            // LA accepts either nine or ten plain digits, each with its own exclusion list, and
            // errors only if both fail.
            ValidateTrue(!CORRECTED_.IsTrue() && !State_a1_.IsEmpty() && State_a1_.IsEqual("LA") && State_filing_a_.IsTrue() && !State_identification_a_.IsMatch(@"^(?!123456789|987654321|000000000|111111111|222222222|333333333|444444444|555555555|666666666|777777777|888888888|999999999)([0-9]{9})$") && !State_identification_a_.IsMatch(@"^(?!1234567890|0987654321|0000000000|1111111111|2222222222|3333333333|4444444444|5555555555|6666666666|7777777777|8888888888|9999999999)([0-9]{10})$"), @"Please enter a valid State identification no. in Box 10b.", "State_identification_a_", "State_filing_a_");
            // KS accepts two shapes. One is 036-, nine digits, an F, a hyphen and 01, 02 or 03;
            // the other is 11-, four digits, a hyphen and one letter.
            ValidateTrue(!CORRECTED_.IsTrue() && !State_a1_.IsEmpty() && State_a1_.IsEqual("KS") && State_filing_a_.IsTrue() && !State_identification_a_.IsMatch(@"^(036-)(?!00|07|08|09|17|18|19|28|29|49|69|70|78|79|89|123456789|987654321|000000000|111111111|222222222|333333333|444444444|555555555|666666666|777777777|888888888|999999999)[0-9]{9}[Ff]-(01|02|03){1}$") && !State_identification_a_.IsMatch(@"^(11-)[0-9]{4}-[A-Za-z]{1}$"), @"Please enter a valid State identification no. in Box 10b.", "State_identification_a_", "State_filing_a_");
            // KY needs exactly six digits outside the listed runs.
            ValidateTrue(!CORRECTED_.IsTrue() && !State_a1_.IsEmpty() && State_a1_.IsEqual("KY") && State_filing_a_.IsTrue() && !State_identification_a_.IsMatch(@"^(?!123456|654321|1{6}|2{6}|3{6}|4{6}|5{6}|6{6}|7{6}|8{6}|9{6}|0{6})([0-9]{6})$"), @"Please enter a valid State identification no. in Box 10b.", "State_identification_a_", "State_filing_a_");
            // IA accepts twelve digits outright, or nine digits that are not excluded and do not
            // equal the payer TIN without hyphens. It errors only when neither holds.
            ValidateTrue(!CORRECTED_.IsTrue() && State_filing_a_.IsTrue() && !State_a1_.IsEmpty() && State_a1_.IsEqual("IA") && (!State_identification_a_.IsMatch(@"^(?!123456789|987654321|111111111|222222222|333333333|444444444|555555555|666666666|777777777|888888888|999999999)([0-9]{9})$") || State_identification_a_.IsEqual((PAYERS_TIN_ ?? "").Replace("-", ""))) && !State_identification_a_.IsMatch(@"^(?!111111111111|222222222222|333333333333|444444444444|555555555555|666666666666|777777777777|888888888888|999999999999)([0-9]{12})$"), @"Please enter a valid State identification no. in Box 10b.", "State_filing_a_", "State_identification_a_");
            // ID needs exactly nine digits outside the listed runs.
            ValidateTrue(!CORRECTED_.IsTrue() && !State_a1_.IsEmpty() && State_a1_.IsEqual("ID") && State_filing_a_.IsTrue() && !State_identification_a_.IsMatch(@"^(?!123456789|987654321|1{9}|2{9}|3{9}|4{9}|5{9}|6{9}|7{9}|8{9}|9{9}|0{9})([0-9]{9})$"), @"Please enter a valid State identification no. in Box 10b.", "State_identification_a_", "State_filing_a_");
            // GA needs seven digits followed by two letters.
            ValidateTrue(!CORRECTED_.IsTrue() && !State_a1_.IsEmpty() && State_a1_.IsEqual("GA") && State_filing_a_.IsTrue() && !State_identification_a_.IsMatch(@"^[0-9]{7}[A-Za-z]{2}$"), @"Please enter a valid State identification no. in Box 10b.", "State_identification_a_", "State_filing_a_");
            // CO needs exactly eight digits outside the listed runs.
            ValidateTrue(!CORRECTED_.IsTrue() && !State_a1_.IsEmpty() && State_a1_.IsEqual("CO") && State_filing_a_.IsTrue() && !State_identification_a_.IsMatch(@"^(?!12345678|87654321|00000000|11111111|22222222|33333333|44444444|55555555|66666666|77777777|88888888|99999999)([0-9]{8})$"), @"Please enter a valid State identification no. in Box 10b.", "State_identification_a_", "State_filing_a_");
            // AR needs eight digits followed by WHW in any letter case.
            ValidateTrue(!CORRECTED_.IsTrue() && !State_a1_.IsEmpty() && State_a1_.IsEqual("AR") && State_filing_a_.IsTrue() && !State_identification_a_.IsMatch(@"^[0-9]{8}(?i)(whw)$"), @"Please enter a valid State identification no. in Box 10b.", "State_identification_a_", "State_filing_a_");
            // The b-line rules repeat the a-line formats state by state against State_b1_,
            // State_identification_b_ and State_filing_b_. A change to one state's format has to
            // be made in both blocks to keep the lines consistent.
            ValidateTrue(!CORRECTED_.IsTrue() && !State_b1_.IsEmpty() && State_b1_.IsEqual("WI") && State_filing_b_.IsTrue() && !State_identification_b_.IsMatch(@"^(036-)[0-9]{10}-[0-9]{2}$"), @"Please enter a valid State identification no. in Box 10b.", "State_identification_b_", "State_filing_b_");
            ValidateTrue(!CORRECTED_.IsTrue() && !State_b1_.IsEmpty() && State_b1_.IsEqual("VT") && State_filing_b_.IsTrue() && !State_identification_b_.IsMatch(@"^(?i)(WHT)[0-9]{8}$"), @"Please enter a valid State identification no. in Box 10b.", "State_identification_b_", "State_filing_b_");
            ValidateTrue(!CORRECTED_.IsTrue() && !State_b1_.IsEmpty() && State_b1_.IsEqual("VA") && State_filing_b_.IsTrue() && !State_identification_b_.IsMatch(@"^(30-)(?!00|07|08|09|17|18|19|28|29|49|69|70|78|79|89|123456789|987654321|000000000|111111111|222222222|333333333|444444444|555555555|666666666|777777777|888888888|999999999)[0-9]{9}[Ff]-[0-9]{3}$") && !State_identification_b_.IsMatch(@"^(?!00|07|08|09|17|18|19|28|29|49|69|70|78|79|89|12-3456789|98-7654321|00-0000000|11-1111111|22-2222222|33-3333333|44-4444444|55-5555555|66-6666666|77-7777777|88-8888888|99-9999999)([0-9]{2}-[0-9]{7})$"), @"Please enter a valid State identification no. in Box 10b.", "State_identification_b_", "State_filing_b_");
            ValidateTrue(!CORRECTED_.IsTrue() && !State_b1_.IsEmpty() && State_b1_.IsEqual("UT") && State_filing_b_.IsTrue() && !State_identification_b_.IsMatch(@"^[0-9]{11}[w|W][t|T][h|H]$"), @"Please enter a valid State identification no. in Box 10b.", "State_identification_b_", "State_filing_b_");
            ValidateTrue(!CORRECTED_.IsTrue() && !State_b1_.IsEmpty() && State_b1_.IsEqual("SC") && State_filing_b_.IsTrue() && (!State_identification_b_.IsMatch(@"^(?!123456789|987654321|1{9}|2{9}|3{9}|4{9}|5{9}|6{9}|7{9}|8{9}|9{9}|0{9})([0-9]{9})$") || State_identification_b_.IsEqual((PAYERS_TIN_ ?? "").Replace("-", ""))), @"Please enter a valid State identification no. in Box 10b.", "State_identification_b_", "State_filing_b_");
            ValidateTrue(!CORRECTED_.IsTrue() && !State_b1_.IsEmpty() && State_b1_.IsEqual("RI") && State_filing_b_.IsTrue() && !State_identification_b_.IsMatch(@"^(000)[0-9]{7}$"), @"Please enter a valid State identification no. in Box 10b.", "State_identification_b_", "State_filing_b_");
            ValidateTrue(!CORRECTED_.IsTrue() && !State_b1_.IsEmpty() && State_b1_.IsEqual("OR") && State_filing_b_.IsTrue() && !State_identification_b_.IsMatch(@"^(0)(?!0000000-0)([0-9]{7}-[0-9]{1})$"), @"Please enter a valid State identification no. in Box 10b.", "State_identification_b_", "State_filing_b_");
            ValidateTrue(!CORRECTED_.IsTrue() && !State_b1_.IsEmpty() && State_b1_.IsEqual("ND") && State_filing_b_.IsTrue() && !State_identification_b_.IsMatch(@"^(?!00|07|08|09|17|18|19|28|29|49|69|70|78|79|89|123456789|987654321|000000000|111111111|222222222|333333333|444444444|555555555|666666666|777777777|888888888|999999999)[0-9]{9}(0)[1-9]{1}$"), @"Please enter a valid State identification no. in Box 10b.", "State_identification_b_", "State_filing_b_");
            ValidateTrue(!CORRECTED_.IsTrue() && !State_b1_.IsEmpty() && State_b1_.IsEqual("MT") && State_filing_b_.IsTrue() && !State_identification_b_.IsMatch(@"^(?!1234567|7654321|0000000|1111111|2222222|3333333|4444444|5555555|6666666|7777777|8888888|9999999)([0-9]{7}-[0-9]{3}-[Ww][Tt][Hh])$"), @"Please enter a valid State identification no. in Box 10b.", "State_identification_b_", "State_filing_b_");
            ValidateTrue(!CORRECTED_.IsTrue() && !State_b1_.IsEmpty() && State_b1_.IsEqual("MN") && State_filing_b_.IsTrue() && !State_identification_b_.IsMatch(@"^(?!1234567|0000000|1111111|2222222|3333333|4444444|5555555|6666666|7777777|8888888|9999999)([0-9]{7})$"), @"Please enter a valid State identification no. in Box 10b.", "State_identification_b_", "State_filing_b_");
            ValidateTrue(!CORRECTED_.IsTrue() && !State_b1_.IsEmpty() && State_b1_.IsEqual("MI") && State_filing_b_.IsTrue() && !State_identification_b_.IsMatch(@"^(?!00|07|08|09|17|18|19|28|29|49|69|70|78|79|89|123456789|987654321|111111111|222222222|333333333|444444444|555555555|666666666|777777777|888888888|999999999)([0-9]{9})$") && !State_identification_b_.IsMatch(@"^(?!00|07|08|09|17|18|19|28|29|49|69|70|78|79|89|12-3456789|98-7654321|00-0000000|11-1111111|22-2222222|33-3333333|44-4444444|55-5555555|66-6666666|77-7777777|88-8888888|99-9999999)([0-9]{2}-[0-9]{7})$") && !State_identification_b_.IsMatch(@"^(?!000|666|123-45-6789|000-00-0000|111-11-1111|222-22-2222|333-33-3333|444-44-4444|555-55-5555|666-66-6666|777-77-7777|888-88-8888|999-99-9999|987-65-4321|[0-9]{3}-[0-9]{2}-0000)([0-9]{3}-[0-9]{2}-[0-9]{4})$"), @"Please enter a valid State identification no. in Box 10b.", "State_identification_b_", "State_filing_b_");
            ValidateTrue(!CORRECTED_.IsTrue() && !State_b1_.IsEmpty() && State_b1_.IsEqual("ME") && State_filing_b_.IsTrue() && !State_identification_b_.IsMatch(@"^(?!1{4}-1{4}|2{4}-2{4}|3{4}-3{4}|4{4}-4{4}|5{4}-5{4}|6{4}-6{4}|7{4}-7{4}|8{4}-8{4}|9{4}-9{4}|0{4}-0{4}|1234-5678|8765-4321)([0-9]{4}-[0-9]{4})$"), @"Please enter a valid State identification no. in Box 10b.", "State_identification_b_", "State_filing_b_");
            ValidateTrue(!CORRECTED_.IsTrue() && !State_b1_.IsEmpty() && State_b1_.IsEqual("MD") && State_filing_b_.IsTrue() && !State_identification_b_.IsMatch(@"^(?!12345678|87654321|1{8}|2{8}|3{8}|4{8}|5{8}|6{8}|7{8}|8{8}|9{8}|0{8})([0-9]{8})$"), @"Please enter a valid State identification no. in Box 10b.", "State_identification_b_", "State_filing_b_");
            ValidateTrue(!CORRECTED_.IsTrue() && !State_b1_.IsEmpty() && State_b1_.IsEqual("MA") && State_filing_b_.IsTrue() && !State_identification_b_.IsMatch(@"^(?!00|07|08|09|17|18|19|28|29|49|69|70|78|79|89|12-3456789|98-7654321|00-0000000|11-1111111|22-2222222|33-3333333|44-4444444|55-5555555|66-6666666|77-7777777|88-8888888|99-9999999)([0-9]{2}-[0-9]{7})$"), @"Please enter a valid State identification no. in Box 10b.", "State_identification_b_", "State_filing_b_");
            ValidateTrue(!CORRECTED_.IsTrue() && !State_b1_.IsEmpty() && State_b1_.IsEqual("LA") && State_filing_b_.IsTrue() && !State_identification_b_.IsMatch(@"^(?!123456789|987654321|000000000|111111111|222222222|333333333|444444444|555555555|666666666|777777777|888888888|999999999)([0-9]{9})$") && !State_identification_b_.IsMatch(@"^(?!1234567890|0987654321|0000000000|1111111111|2222222222|3333333333|4444444444|5555555555|6666666666|7777777777|8888888888|9999999999)([0-9]{10})$"), @"Please enter a valid State identification no. in Box 10b.", "State_identification_b_", "State_filing_b_");
            ValidateTrue(!CORRECTED_.IsTrue() && !State_b1_.IsEmpty() && State_b1_.IsEqual("KS") && State_filing_b_.IsTrue() && !State_identification_b_.IsMatch(@"^(036-)(?!00|07|08|09|17|18|19|28|29|49|69|70|78|79|89|123456789|987654321|000000000|111111111|222222222|333333333|444444444|555555555|666666666|777777777|888888888|999999999)[0-9]{9}[Ff]-(01|02|03){1}$") && !State_identification_b_.IsMatch(@"^(11-)[0-9]{4}-[A-Za-z]{1}$"), @"Please enter a valid State identification no. in Box 10b.", "State_identification_b_", "State_filing_b_");
            ValidateTrue(!CORRECTED_.IsTrue() && !State_b1_.IsEmpty() && State_b1_.IsEqual("KY") && State_filing_b_.IsTrue() && !State_identification_b_.IsMatch(@"^(?!123456|654321|1{6}|2{6}|3{6}|4{6}|5{6}|6{6}|7{6}|8{6}|9{6}|0{6})([0-9]{6})$"), @"Please enter a valid State identification no. in Box 10b.", "State_identification_b_", "State_filing_b_");
            ValidateTrue(!CORRECTED_.IsTrue() && State_filing_b_.IsTrue() && !State_b1_.IsEmpty() && State_b1_.IsEqual("IA") && (!State_identification_b_.IsMatch(@"^(?!123456789|987654321|111111111|222222222|333333333|444444444|555555555|666666666|777777777|888888888|999999999)([0-9]{9})$") || State_identification_b_.IsEqual((PAYERS_TIN_ ?? "").Replace("-", ""))) && !State_identification_b_.IsMatch(@"^(?!111111111111|222222222222|333333333333|444444444444|555555555555|666666666666|777777777777|888888888888|999999999999)([0-9]{12})$"), @"Please enter a valid State identification no. in Box 10b.", "State_filing_b_", "State_identification_b_");
            ValidateTrue(!CORRECTED_.IsTrue() && !State_b1_.IsEmpty() && State_b1_.IsEqual("ID") && State_filing_b_.IsTrue() && !State_identification_b_.IsMatch(@"^(?!123456789|987654321|1{9}|2{9}|3{9}|4{9}|5{9}|6{9}|7{9}|8{9}|9{9}|0{9})([0-9]{9})$"), @"Please enter a valid State identification no. in Box 10b.", "State_identification_b_", "State_filing_b_");
            ValidateTrue(!CORRECTED_.IsTrue() && !State_b1_.IsEmpty() && State_b1_.IsEqual("GA") && State_filing_b_.IsTrue() && !State_identification_b_.IsMatch(@"^[0-9]{7}[A-Za-z]{2}$"), @"Please enter a valid State identification no. in Box 10b.", "State_identification_b_", "State_filing_b_");
            ValidateTrue(!CORRECTED_.IsTrue() && !State_b1_.IsEmpty() && State_b1_.IsEqual("CO") && State_filing_b_.IsTrue() && !State_identification_b_.IsMatch(@"^(?!12345678|87654321|00000000|11111111|22222222|33333333|44444444|55555555|66666666|77777777|88888888|99999999)([0-9]{8})$"), @"Please enter a valid State identification no. in Box 10b.", "State_identification_b_", "State_filing_b_");
            ValidateTrue(!CORRECTED_.IsTrue() && !State_b1_.IsEmpty() && State_b1_.IsEqual("AR") && State_filing_b_.IsTrue() && !State_identification_b_.IsMatch(@"^[0-9]{8}(?i)(whw)$"), @"Please enter a valid State identification no. in Box 10b.", "State_identification_b_", "State_filing_b_");
        }
        /// <summary>
        /// Payer rules, read through IFireFormPayer. Each rule takes its field name from
        /// PayerToField, so errors are keyed by box property names. Required checks and format
        /// checks are separate rules, and the format checks start by testing for a value, so a
        /// blank field gets only "This field is required.".
        /// </summary>
        private void PayerValidation(IFireFormPayer payer)
        {
            ValidateTrue(payer.TinNumber.IsEmpty(), @"This field is required.", PayerToField("TinNumber"));
            ValidateTrue(payer.Name.IsEmpty(), @"This field is required.", PayerToField("Name"));
            // The payer name may hold only letters, digits, commas, periods, ampersands,
            // apostrophes, hyphens and spaces; "Smith & Sons, Inc." passes and "Smith/Sons" fails.
            ValidateTrue(!payer.Name.IsEmpty() && !payer.Name.IsMatch(@"^[a-zA-Z0-9,.&'\- ]*$|^$"), @"Payer name may only contain A-Z, 0-9, hyphens, apostrophes, period, comma, and ampersand.", PayerToField("Name"));
            ValidateTrue(payer.StreetAddress.IsEmpty(), @"This field is required.", PayerToField("StreetAddress"));
            // An address made only of zeros after trimming, such as " 000 ", is rejected as
            // invalid.
            ValidateTrue(!payer.StreetAddress.IsEmpty() && payer.StreetAddress.Trim().IsMatch(@"^[0]+$"), @"Please enter a valid Address.", PayerToField("StreetAddress"));
            ValidateTrue(payer.Country.IsEmpty(), @"This field is required.", PayerToField("Country"));
            // Only US is accepted for the payer country, and the constructor's default already
            // meets this.
            ValidateTrue(!payer.Country.IsEmpty() && !payer.Country.IsMatch(@"^(US)$"), @"Only US is accepted for Payer country.", PayerToField("Country"));
            ValidateTrue(payer.State.IsEmpty(), @"This field is required.", PayerToField("State"));
            // The payer state must be one of the listed two-letter codes; since the property
            // upper-cases input, "tx" is read as TX and passes.
            ValidateTrue(!payer.State.IsEmpty() && !payer.State.IsMatch(@"^(AL|AK|AZ|AR|CA|CO|CT|DE|DC|FL|GA|HI|ID|IL|IN|IA|KS|KY|LA|ME|MD|MA|MI|MN|MS|MO|MT|NE|NV|NH|NJ|NM|NY|NC|ND|OH|OK|OR|PA|RI|SC|SD|TN|TX|UT|VT|VA|WA|WV|WI|WY|AS|GU|PR|VI|AA|AE|AP|FM|MP|MH|PW)$"), @"Please enter a valid state code.", PayerToField("State"));
            ValidateTrue(payer.City.IsEmpty(), @"This field is required.", PayerToField("City"));
            // The city is trimmed and then held to the same character set as the payer name.
            ValidateTrue(!payer.City.IsEmpty() && !payer.City.Trim().IsMatch(@"^[a-zA-Z0-9,.&'\- ]*$|^$"), @"Please enter a valid City.", PayerToField("City"));
            ValidateTrue(payer.PostalCode.IsEmpty(), @"This field is required.", PayerToField("PostalCode"));
            // The ZIP shape rule is skipped when the object also implements I_1042_S. Otherwise
            // 12345, 123456789 and 12345-6789 pass, and 1234 or 12345-678 fail.
            if (!(this is I_1042_S))
                ValidateTrue(!payer.PostalCode.IsEmpty() && !payer.PostalCode.IsMatch(@"^(\d{5})$|^(\d{9})$|^(\d{5})-(\d{4})$"), @"Please enter a valid ZIP code.", PayerToField("PostalCode"));
            // This applies when the payer country is blank, US or CA. It takes ten digits as a
            // three-digit group, a three-digit group and four digits, with optional parentheses,
            // hyphens and spaces. "(212) 555-0147" passes. The listed repeated or sequential
            // numbers are rejected, as is 000 in the first or second group.
            ValidateTrue(!payer.PhoneNumber.IsEmpty() && (payer.Country.IsEmpty() || payer.Country.IsEqual("US") || payer.Country.IsEqual("CA")) && !payer.PhoneNumber.IsMatch(@"^(?!\(?111\)?-? *(111)-? *-?(1111))(?!\(?222\)?-? *(222)-? *-?(2222))(?!\(?333\)?-? *(333)-? *-?(3333))(?!\(?444\)?-? *(444)-? *-?(4444))(?!\(?555\)?-? *(555)-? *-?(5555))(?!\(?666\)?-? *(666)-? *-?(6666))(?!\(?777\)?-? *(777)-? *-?(7777))(?!\(?888\)?-? *(888)-? *-?(8888))(?!\(?999\)?-? *(999)-? *-?(9999))(?!\(?987\)?-? *(654)-? *-?(3210))(?!\(?123\)?-? *(456)-? *-?(7890))(?!\(?000\)?)\(?\d{3}\)?-? *(?!000)\d{3}-? *-?\d{4}$"), @"Please enter a valid phone number.", PayerToField("PhoneNumber"));
            ValidateTrue(!payer.Email.IsEmpty() && !payer.Email.IsMatch(@"^.+@[a-zA-Z0-9-]+\.[a-zA-Z0-9-.]+$"), @"Please enter a valid email.", PayerToField("Email"));
        }
        /// <summary>
        /// Recipient rules, read through IFireFormRecipient. The TIN requirement is skipped when
        /// the object implements I_1095_B. The first name is optional but checked for allowed
        /// characters, while the last name is both required and checked.
        /// </summary>
        private void RecipientValidation(IFireFormRecipient recipient)
        {
            if (!(this is I_1095_B))
                ValidateTrue(recipient.TinNumber.IsEmpty(), @"This field is required.", RecipientToField("TinNumber"));
            ValidateTrue(!recipient.FirstName.IsEmpty() && !recipient.FirstName.IsMatch(@"^[a-zA-Z0-9,.&'\- ]*$|^$"), @"Recipient first name may only contain A-Z, 0-9, hyphens, apostrophes, period, comma, and ampersand.", RecipientToField("FirstName"));
            ValidateTrue(recipient.LastName.IsEmpty(), @"This field is required.", RecipientToField("LastName"));
            ValidateTrue(!recipient.LastName.IsEmpty() && !recipient.LastName.IsMatch(@"^[a-zA-Z0-9,.&'\- ]*$|^$"), @"Recipient last name may only contain A-Z, 0-9, hyphens, apostrophes, period, comma, and ampersand.", RecipientToField("LastName"));
            ValidateTrue(!recipient.MiddleName.IsEmpty() && !recipient.MiddleName.IsMatch(@"^[a-zA-Z]*$|^$"), @"Recipient's Middle Initial may only contain 1 alpha character.", RecipientToField("MiddleName"));
            ValidateTrue(!recipient.Suffix.IsEmpty() && !recipient.Suffix.IsMatch(@"^[a-zA-Z0-9,.&'\- ]*$|^$"), @"Recipient suffix may only contain A-Z, 0-9, hyphens, apostrophes, period, comma, and ampersand.", RecipientToField("Suffix"));
            ValidateTrue(recipient.StreetAddress1.IsEmpty(), @"This field is required.", RecipientToField("StreetAddress1"));
            // As for the payer, a street address made only of zeros after trimming is rejected.
            ValidateTrue(!recipient.StreetAddress1.IsEmpty() && recipient.StreetAddress1.Trim().IsMatch(@"^[0]+$"), @"Please enter a valid Address.", RecipientToField("StreetAddress1"));
            ValidateTrue(recipient.Country.IsEmpty(), @"This field is required.", RecipientToField("Country"));
            // The recipient country must be one of the listed two-letter codes, unlike the payer's
            // US-only rule, so foreign recipients can pass.
            ValidateTrue(!recipient.Country.IsEmpty() && !recipient.Country.IsMatch(@"^(AF|AX|AL|AG|AQ|AN|AO|AV|AY|AC|AR|AM|AA|AT|AS|AU|AJ|BF|BA|FQ|BG|BB|BO|BE|BH|BN|BD|BT|BL|BK|BC|BV|BR|IO|VI|BX|BU|UV|BM|BY|CB|CM|CA|CV|CJ|CT|CD|CI|CH|KT|IP|CK|CO|CN|CF|CG|CW|CR|CS|IV|HR|CU|UC|CY|EZ|DA|DX|DJ|DO|DR|TT|EC|EG|ES|EK|ER|EN|ET|FK|FO|FM|FJ|FI|FR|FP|FS|GB|GA|GG|GM|GH|GI|GR|GL|GJ|GQ|GT|GK|GV|PU|GY|HA|HM|VT|HO|HK|HQ|HU|IC|IN|ID|IR|IZ|EI|IS|IT|JM|JN|JA|DQ|JE|JQ|JO|KZ|KE|KQ|KR|KN|KS|KV|KU|KG|LA|LG|LE|LT|LI|LY|LS|LH|LU|MC|MK|MA|MI|MY|MV|ML|MT|IM|RM|MR|MP|MF|MX|MQ|MD|MN|MG|MJ|MH|MO|MZ|WA|NR|BQ|NP|NL|NC|NZ|NU|NG|NI|NE|NF|CQ|NO|MU|OC|PK|PS|LQ|PM|PP|PF|PA|PE|RP|PC|PL|PO|RQ|QA|RO|RS|RW|TB|RN|WS|SM|TP|SA|SG|RI|SE|SL|SN|NN|LO|SI|BP|SO|SF|SX|SP|PG|CE|SH|SC|ST|SB|VC|SU|NS|SV|WZ|SW|SZ|SY|TW|TI|TZ|TH|TO|TL|TN|TD|TS|TU|TX|TK|TV|UG|UP|AE|UK|US|UY|UZ|NH|VE|VM|VQ|WQ|WF|WI|YM|ZA|ZI|OD)$"), @"Please enter a valid country code.", RecipientToField("Country"));
            ValidateTrue(recipient.State.IsEmpty(), @"This field is required.", RecipientToField("State"));
            // The state is always required, but it is checked against the US code list only when
            // the country is US. Country CA with state ON passes.
            ValidateTrue(!recipient.Country.IsEmpty() && recipient.Country.IsEqual("US") && !recipient.State.IsEmpty() && !recipient.State.IsMatch(@"^(AL|AK|AZ|AR|CA|CO|CT|DE|DC|FL|GA|HI|ID|IL|IN|IA|KS|KY|LA|ME|MD|MA|MI|MN|MS|MO|MT|NE|NV|NH|NJ|NM|NY|NC|ND|OH|OK|OR|PA|RI|SC|SD|TN|TX|UT|VT|VA|WA|WV|WI|WY|AS|GU|PR|VI|AA|AE|AP|FM|MP|MH|PW)$"), @"Please enter a valid state code.", RecipientToField("State"));
            ValidateTrue(recipient.City.IsEmpty(), @"This field is required.", RecipientToField("City"));
            ValidateTrue(!recipient.City.IsEmpty() && !recipient.City.Trim().IsMatch(@"^[a-zA-Z0-9,.&'\- ]*$|^$"), @"Please enter a valid City.", RecipientToField("City"));
            ValidateTrue(recipient.PostalCode.IsEmpty(), @"This field is required.", RecipientToField("PostalCode"));
            // The ZIP shape is enforced only for US recipients, and not at all for I_1042_S
            // objects. A foreign postal code with letters passes when the country is not US.
            if (!(this is I_1042_S))
                ValidateTrue(!recipient.Country.IsEmpty() && recipient.Country.IsEqual("US") && !recipient.PostalCode.IsEmpty() && !recipient.PostalCode.IsMatch(@"^(\d{5})$|^(\d{9})$|^(\d{5})-(\d{4})$"), @"Please enter a valid ZIP code.", RecipientToField("PostalCode"));
            ValidateTrue(!recipient.PhoneNumber.IsEmpty() && (recipient.Country.IsEmpty() || recipient.Country.IsEqual("US") || recipient.Country.IsEqual("CA")) && !recipient.PhoneNumber.IsMatch(@"^(?!\(?111\)?-? *(111)-? *-?(1111))(?!\(?222\)?-? *(222)-? *-?(2222))(?!\(?333\)?-? *(333)-? *-?(3333))(?!\(?444\)?-? *(444)-? *-?(4444))(?!\(?555\)?-? *(555)-? *-?(5555))(?!\(?666\)?-? *(666)-? *-?(6666))(?!\(?777\)?-? *(777)-? *-?(7777))(?!\(?888\)?-? *(888)-? *-?(8888))(?!\(?999\)?-? *(999)-? *-?(9999))(?!\(?987\)?-? *(654)-? *-?(3210))(?!\(?123\)?-? *(456)-? *-?(7890))(?!\(?000\)?)\(?\d{3}\)?-? *(?!000)\d{3}-? *-?\d{4}$"), @"Please enter a valid phone number.", RecipientToField("PhoneNumber"));
            // Countries other than US and CA get a looser pattern: up to 20 digits, spaces,
            // parentheses or hyphens, or a leading + followed by up to 19 of those. "+44 20 7946
            // 0958" passes, and any letter fails.
            ValidateTrue(!recipient.PhoneNumber.IsEmpty() && (recipient.Country.IsEmpty() || (!recipient.Country.IsEqual("US") && !recipient.Country.IsEqual("CA"))) && !recipient.PhoneNumber.IsMatch(@"^([+][\d\s\(\)-]{1,19}|[\d\s\(\)-]{1,20})$"), @"Please enter a valid phone number.", RecipientToField("PhoneNumber"));
            ValidateTrue(!recipient.Email.IsEmpty() && !recipient.Email.IsMatch(@"^.+@[a-zA-Z0-9-]+\.[a-zA-Z0-9-.]+$"), @"Please enter a valid email.", RecipientToField("Email"));
        }
        /// <summary>
        /// Adds one failing result per field name when the condition is true, so a rule naming four
        /// fields produces four results carrying the same message. A false condition adds nothing.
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
        /// The opposite polarity: failing results are added for every listed field when the
        /// expression is false.
        /// </summary>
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
        #endregion

        #region FieldData
        /// <summary>
        /// Produces one typed name/value entry per box, plus the two composed address lines. Each
        /// value is read through its property, so the truncated and upper-cased values are emitted.
        /// Entry names are the property names with # appended, except that the _2nd_TIN_not_ box is
        /// written as 2nd_TIN_not_#, without its leading underscore.
        /// </summary>
        public List<LanviLor.FieldData> ToFieldData()
        {
            var fields = new List<LanviLor.FieldData>();

            fields.Add(new LanviLor.FieldDataString { Name = "PAYERS_TIN_#", Value = PAYERS_TIN_ });
            fields.Add(new LanviLor.FieldDataString { Name = "PAYERS_Name1_#", Value = PAYERS_Name1_ });
            fields.Add(new LanviLor.FieldDataString { Name = "PAYERS_address1_#", Value = PAYERS_address1_ });
            fields.Add(new LanviLor.FieldDataString { Name = "PAYERS_address2_#", Value = PAYERS_address2_ });
            fields.Add(new LanviLor.FieldDataString { Name = "PAYERS_city_#", Value = PAYERS_city_ });
            fields.Add(new LanviLor.FieldDataString { Name = "PAYERS_state_#", Value = PAYERS_state_ });
            fields.Add(new LanviLor.FieldDataString { Name = "PAYERS_country_code_#", Value = PAYERS_country_code_ });
            fields.Add(new LanviLor.FieldDataString { Name = "PAYERS_postal_code_#", Value = PAYERS_postal_code_ });
            fields.Add(new LanviLor.FieldDataString { Name = "PAYERS_telephone_no_#", Value = PAYERS_telephone_no_ });
            fields.Add(new LanviLor.FieldDataString { Name = "PAYERS_email_#", Value = PAYERS_email_ });
            fields.Add(new LanviLor.FieldDataString { Name = "RECIPIENTS_TIN_#", Value = RECIPIENTS_TIN_ });
            fields.Add(new LanviLor.FieldDataString { Name = "RECIPIENTS_name_1_#", Value = RECIPIENTS_name_1_ });
            fields.Add(new LanviLor.FieldDataString { Name = "RECIPIENTS_name_2_#", Value = RECIPIENTS_name_2_ });
            fields.Add(new LanviLor.FieldDataString { Name = "RECIPIENTS_address_1_#", Value = RECIPIENTS_address_1_ });
            fields.Add(new LanviLor.FieldDataString { Name = "RECIPIENTS_address_2_#", Value = RECIPIENTS_address_2_ });
            fields.Add(new LanviLor.FieldDataString { Name = "RECIPIENTS_city_#", Value = RECIPIENTS_city_ });
            fields.Add(new LanviLor.FieldDataString { Name = "RECIPIENTS_state_#", Value = RECIPIENTS_state_ });
            fields.Add(new LanviLor.FieldDataString { Name = "RECIPIENTS_country_#", Value = RECIPIENTS_country_ });
            fields.Add(new LanviLor.FieldDataString { Name = "RECIPIENTS_postal_code_#", Value = RECIPIENTS_postal_code_ });
            fields.Add(new LanviLor.FieldDataString { Name = "RECIPIENTS_email_#", Value = RECIPIENTS_email_ });
            fields.Add(new LanviLor.FieldDataString { Name = "RECIPIENTS_phone_#", Value = RECIPIENTS_phone_ });
            // The numeric and flag boxes use the FieldData subtype that matches their property
            // type, and the nullable value is assigned directly, so a blank box keeps a null Value
            // rather than 0.
            fields.Add(new LanviLor.FieldDataDecimal { Name = "Unemployment_compensation_#", Value = Unemployment_compensation_ });
            fields.Add(new LanviLor.FieldDataDecimal { Name = "StateLocal_Tax_RefundsCredits_#", Value = StateLocal_Tax_RefundsCredits_ });
            fields.Add(new LanviLor.FieldDataInt { Name = "Box2_amount_taxyear_#", Value = Box2_amount_taxyear_ });
            fields.Add(new LanviLor.FieldDataDecimal { Name = "Federal_tax_withheld_#", Value = Federal_tax_withheld_ });
            fields.Add(new LanviLor.FieldDataDecimal { Name = "RTAA_payments_#", Value = RTAA_payments_ });
            fields.Add(new LanviLor.FieldDataDecimal { Name = "Taxable_grants_#", Value = Taxable_grants_ });
            fields.Add(new LanviLor.FieldDataDecimal { Name = "Agriculture_payments_#", Value = Agriculture_payments_ });
            fields.Add(new LanviLor.FieldDataBool { Name = "trade_business_income_#", Value = trade_business_income_ });
            fields.Add(new LanviLor.FieldDataDecimal { Name = "Market_gain_#", Value = Market_gain_ });
            fields.Add(new LanviLor.FieldDataBool { Name = "State_filing_a_#", Value = State_filing_a_ });
            fields.Add(new LanviLor.FieldDataString { Name = "State_a1_#", Value = State_a1_ });
            fields.Add(new LanviLor.FieldDataString { Name = "State_identification_a_#", Value = State_identification_a_ });
            fields.Add(new LanviLor.FieldDataDecimal { Name = "State_tax_withheld_a_#", Value = State_tax_withheld_a_ });
            fields.Add(new LanviLor.FieldDataBool { Name = "State_filing_b_#", Value = State_filing_b_ });
            fields.Add(new LanviLor.FieldDataString { Name = "State_b1_#", Value = State_b1_ });
            fields.Add(new LanviLor.FieldDataString { Name = "State_identification_b_#", Value = State_identification_b_ });
            fields.Add(new LanviLor.FieldDataDecimal { Name = "State_tax_withheld_b_#", Value = State_tax_withheld_b_ });
            fields.Add(new LanviLor.FieldDataString { Name = "Account_number_#", Value = Account_number_ });
            fields.Add(new LanviLor.FieldDataBool { Name = "2nd_TIN_not_#", Value = _2nd_TIN_not_ });
            fields.Add(new LanviLor.FieldDataBool { Name = "CORRECTED_#", Value = CORRECTED_ });
            fields.Add(new LanviLor.FieldDataBool { Name = "VOID_#", Value = VOID_ });
            fields.Add(new LanviLor.FieldDataString { Name = "Calendar_Year_#", Value = Calendar_Year_ });
            // The composed address lines are built at this point from the current address parts,
            // through the same formatter getters used elsewhere.
            fields.Add(new LanviLor.FieldDataString { Name = "PAYERS_city_state_country_zip_#", Value = PAYERS_city_state_country_zip_ });
            fields.Add(new LanviLor.FieldDataString { Name = "RECIPIENTS_city_state_country_zip_#", Value = RECIPIENTS_city_state_country_zip_ });
            return fields;
        }

        #endregion

        #region Static Functions

        /// <summary>
        /// Drops a leading underscore only when a digit follows it. "_2nd_TIN_not_" becomes
        /// "2nd_TIN_not_", while "_abc" and a lone "_" come back unchanged, because the length test
        /// requires at least two characters.
        /// </summary>
        private string StripLeadingUnderscore(string value)
        {
            if (value.Length >= 2)
            {
                if (value[0] == '_' && char.IsDigit(value[1]))
                    return value.Substring(1);
            }
            return value;
        }

        #endregion
    }
}
