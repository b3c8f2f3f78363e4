/*
 * Holds the lender and borrower data for one 2026 1098-E record, checks it, and flattens it into
 * typed field entries. Every string property clamps its value to a fixed length on both set and
 * get, and state and country values are also uppercased, so every reader sees the clamped text.
 * The lender and borrower properties are also exposed through the generic payer and recipient
 * interfaces, and the validators read the data through those interfaces. Validate clears the
 * shared _formErrors list and then runs PayerValidation, RecipientValidation and FormValidation,
 * each of which appends failures through ValidateTrue. Validate then groups those failures by
 * field into a JSON-style string.
 */
using FireFormInterfaces;
using FireFormInterfaces.Forms2026;
using FireFormValidations;
using LanviLor;
using System;
using System.Collections.Generic;
using System.Linq;
using System.Text.RegularExpressions;

namespace RalriTo.Forms2026
{
    /// <summary>
    /// The attributes tag the class with form year 2026 and form type "1098-E" and name
    /// _1098_E_DatabaseOperations as its data-operation class.
    /// </summary>
    [FormYear(2026)]
    [FormType("1098-E")]
    [DataObject]
    [DataOperationClass(typeof(_1098_E_DatabaseOperations))]
    public class _1098_E : I_1098_E, IId, IFormValidation, IFireFormPayer, IFireFormPayerContact, IFireFormPayerNames, IFireFormRecipient, IFireFormRecipientBusinessName
    {
        /// <summary>
        /// Backing fields hold values the setters have already truncated; the getters truncate
        /// again, so a field's value never exceeds its limit whichever way it is read.
        /// </summary>
        private string _LENDERS_TIN_;
        private string _LENDERS_firstname_;
        private string _LENDERS_lastname_;
        private string _LENDERS_name1_;
        private string _LENDERS_street_address1_;
        private string _LENDERS_street_address2_;
        private string _LENDERS_city_;
        private string _LENDERS_state_;
        private string _LENDERS_country_;
        private string _LENDERS_postal_code_;
        private string _LENDERS_telephone_number_;
        private string _LENDERS_email_;
        private string _LENDERS_contact_name_;
        private string _BORROWERS_TIN_;
        private string _BORROWERS_name1_;
        private string _BORROWERS_middle_;
        private string _BORROWERS_name2_;
        private string _BORROWERS_suffix_;
        private string _BORROWERS_businessname_;
        private string _BORROWERS_address1_;
        private string _BORROWERS_address2_;
        private string _BORROWERS_city_;
        private string _BORROWERS_state_;
        private string _BORROWERS_country_;
        private string _BORROWERS_ZIP_;
        private string _BORROWERS_phone_;
        private string _BORROWERS_email_;
        private string _Account_number_;
        /// <summary>
        /// Returns a new list built from the static array, so a caller can change the list without
        /// touching StateFiling; with the array empty, the result is an empty list.
        /// </summary>
        public List<string> StateFilingList() { return new List<string>(StateFiling); }
        private static readonly string[] StateFiling = { };

        /// <summary>
        /// Collects one ValidatorResult per failing field during a Validate call; it is instance
        /// state shared by the three validation methods and ValidateTrue, and it is cleared at the
        /// start of each Validate.
        /// </summary>
        private List<ValidatorResult> _formErrors = new List<ValidatorResult>();
        /// <summary>
        /// Field-name sets that Validate uses to decide whether an error field belongs to the
        /// lender or to the borrower; as HashSets they take the repeated Adds of later Validate
        /// calls without growing.
        /// </summary>
        private HashSet<string> _payerFields = new HashSet<string>();
        private HashSet<string> _recipientFields = new HashSet<string>();

        /// <summary>
        /// Only the lender country is defaulted; all other fields start as null until set.
        /// </summary>
        public _1098_E(){
            
            
            
            
            // Goes through the setter, which uppercases, so the default already satisfies
            // PayerValidation's "^(US)$" country rule.
            LENDERS_country_ = "US";
            
        }


        /// <summary>
        /// Copied into the ValidationResult so a caller can tie the outcome back to this record.
        /// </summary>
        public long Id { get; set; }


        /// <summary>
        /// Computed on every read from the already-truncated first and last names; no middle name
        /// or suffix takes part for the lender.
        /// </summary>
        public string LENDERS_combined_name_ { get { return new PayerFullNameFormatter
        {
            Last = this.LENDERS_lastname_, 
            First = this.LENDERS_firstname_, 
            }.Format(); } }
        /// <summary>
        /// Built from all four borrower name parts, each read through its truncating getter, so a
        /// middle initial longer than 2 characters never reaches the formatter.
        /// </summary>
        public string BORROWERS_combined_name_ { get { return new FullNameFormatter
        {
            First = this.BORROWERS_name1_, 
            Middle = this.BORROWERS_middle_, 
            Last = this.BORROWERS_name2_, 
            Suffix = this.BORROWERS_suffix_, 
            }.Format(); } }
        /// <summary>
        /// 11 characters fits both TIN shapes the validators recognise: "12-3456789" (10
        /// characters, EIN form) and "123-45-6789" (11 characters, SSN form). A longer input such
        /// as "123-45-67890" is cut to "123-45-6789" before any check runs.
        /// </summary>
        public string LENDERS_TIN_
        {
            get => _LENDERS_TIN_?.Truncate(11); set { _LENDERS_TIN_ = value?.Truncate(11); }
        }
        public string LENDERS_firstname_
        {
            get => _LENDERS_firstname_?.Truncate(20); set { _LENDERS_firstname_ = value?.Truncate(20); }
        }
        public string LENDERS_lastname_
        {
            get => _LENDERS_lastname_?.Truncate(20); set { _LENDERS_lastname_ = value?.Truncate(20); }
        }
        public string LENDERS_name1_
        {
            get => _LENDERS_name1_?.Truncate(60); set { _LENDERS_name1_ = value?.Truncate(60); }
        }
        public string LENDERS_street_address1_
        {
            get => _LENDERS_street_address1_?.Truncate(70); set { _LENDERS_street_address1_ = value?.Truncate(70); }
        }
        public string LENDERS_street_address2_
        {
            get => _LENDERS_street_address2_?.Truncate(70); set { _LENDERS_street_address2_ = value?.Truncate(70); }
        }
        public string LENDERS_city_
        {
            get => _LENDERS_city_?.Truncate(60); set { _LENDERS_city_ = value?.Truncate(60); }
        }
        public string LENDERS_state_
        {
            // Truncation happens before uppercasing, so "ca" is stored as "CA" and passes the
            // uppercase-only state allow-list in PayerValidation.
            get => _LENDERS_state_?.Truncate(25).ToUpper(); set { _LENDERS_state_ = value?.Truncate(25).ToUpper(); }
        }
        public string LENDERS_country_
        {
            // Uppercasing lets "us" match the exact "^(US)$" test in PayerValidation and the "US"
            // comparison used for the phone rules.
            get => _LENDERS_country_?.Truncate(100).ToUpper(); set { _LENDERS_country_ = value?.Truncate(100).ToUpper(); }
        }
        public string LENDERS_postal_code_
        {
            get => _LENDERS_postal_code_?.Truncate(15); set { _LENDERS_postal_code_ = value?.Truncate(15); }
        }
        public string LENDERS_telephone_number_
        {
            get => _LENDERS_telephone_number_?.Truncate(25); set { _LENDERS_telephone_number_ = value?.Truncate(25); }
        }
        public string LENDERS_email_
        {
            get => _LENDERS_email_?.Truncate(250); set { _LENDERS_email_ = value?.Truncate(250); }
        }
        public string LENDERS_contact_name_
        {
            get => _LENDERS_contact_name_?.Truncate(35); set { _LENDERS_contact_name_ = value?.Truncate(35); }
        }
        /// <summary>
        /// Built on each read from the clamped city, state, postal code and country getters; it is
        /// only used as an output value in ToFieldData.
        /// </summary>
        public string LENDERS_city_state_country_zip_ { get { return new CityStateZipCountryFormatter
        {
            City = this.LENDERS_city_, 
            State = this.LENDERS_state_, 
            Zip = this.LENDERS_postal_code_, 
            Country = this.LENDERS_country_, 
            }.Format(); } }
        public string BORROWERS_TIN_
        {
            get => _BORROWERS_TIN_?.Truncate(11); set { _BORROWERS_TIN_ = value?.Truncate(11); }
        }
        public string BORROWERS_name1_
        {
            get => _BORROWERS_name1_?.Truncate(40); set { _BORROWERS_name1_ = value?.Truncate(40); }
        }
        public string BORROWERS_middle_
        {
            // The 2-character cap means the letters-only middle-name check in RecipientValidation
            // only ever sees at most two characters.
            get => _BORROWERS_middle_?.Truncate(2); set { _BORROWERS_middle_ = value?.Truncate(2); }
        }
        public string BORROWERS_name2_
        {
            get => _BORROWERS_name2_?.Truncate(40); set { _BORROWERS_name2_ = value?.Truncate(40); }
        }
        public string BORROWERS_suffix_
        {
            get => _BORROWERS_suffix_?.Truncate(20); set { _BORROWERS_suffix_ = value?.Truncate(20); }
        }
        public string BORROWERS_businessname_
        {
            get => _BORROWERS_businessname_?.Truncate(40); set { _BORROWERS_businessname_ = value?.Truncate(40); }
        }
        public string BORROWERS_address1_
        {
            get => _BORROWERS_address1_?.Truncate(70); set { _BORROWERS_address1_ = value?.Truncate(70); }
        }
        public string BORROWERS_address2_
        {
            get => _BORROWERS_address2_?.Truncate(70); set { _BORROWERS_address2_ = value?.Truncate(70); }
        }
        public string BORROWERS_city_
        {
            get => _BORROWERS_city_?.Truncate(60); set { _BORROWERS_city_ = value?.Truncate(60); }
        }
        /// <summary>
        /// Uppercased like the lender state, so the US state allow-list in RecipientValidation
        /// matches lowercase input too.
        /// </summary>
        public string BORROWERS_state_
        {
            get => _BORROWERS_state_?.Truncate(25).ToUpper(); set { _BORROWERS_state_ = value?.Truncate(25).ToUpper(); }
        }
        public string BORROWERS_country_
        {
            get => _BORROWERS_country_?.Truncate(100).ToUpper(); set { _BORROWERS_country_ = value?.Truncate(100).ToUpper(); }
        }
        public string BORROWERS_ZIP_
        {
            get => _BORROWERS_ZIP_?.Truncate(15); set { _BORROWERS_ZIP_ = value?.Truncate(15); }
        }
        public string BORROWERS_phone_
        {
            get => _BORROWERS_phone_?.Truncate(25); set { _BORROWERS_phone_ = value?.Truncate(25); }
        }
        public string BORROWERS_email_
        {
            get => _BORROWERS_email_?.Truncate(250); set { _BORROWERS_email_ = value?.Truncate(250); }
        }
        /// <summary>
        /// Not truncated; its format and presence are checked in FormValidation as Box 1.
        /// </summary>
        public decimal? Student_loan_interest_
        {
            get; set;
        }
        /// <summary>
        /// No validation rule reads this flag; it only flows out through ToFieldData.
        /// </summary>
        public bool? loan_origination_fees_
        {
            get; set;
        }
        public string Account_number_
        {
            // The 20-character clamp applies before FormValidation compares the account number
            // with the TINs and checks its characters.
            get => _Account_number_?.Truncate(20); set { _Account_number_ = value?.Truncate(20); }
        }
        /// <summary>
        /// Uses BORROWERS_ZIP_ as the postal code; it is recomputed on each read, like the lender
        /// version.
        /// </summary>
        public string BORROWERS_city_state_country_zip_ { get { return new CityStateZipCountryFormatter
        {
            City = this.BORROWERS_city_, 
            State = this.BORROWERS_state_, 
            Zip = this.BORROWERS_ZIP_, 
            Country = this.BORROWERS_country_, 
            }.Format(); } }
        /// <summary>
        /// CORRECTED_ and VOID_ are plain nullable flags with no validation; they are only emitted
        /// by ToFieldData.
        /// </summary>
        public bool? CORRECTED_
        {
            get; set;
        }
        public bool? VOID_
        {
            get; set;
        }


        /// <summary>
        /// Explicit interface members route the generic payer properties to the lender properties,
        /// so writes through the interface still pass through the truncating setters. Reads through
        /// the interface see the clamped values that the validators check.
        /// </summary>
        string IFireFormPayer.TinNumber { get => LENDERS_TIN_; set => LENDERS_TIN_ = value; }
        string IFireFormPayer.Name { get => LENDERS_name1_; set => LENDERS_name1_ = value; }
        string IFireFormPayer.StreetAddress { get => LENDERS_street_address1_; set => LENDERS_street_address1_ = value; }
        string IFireFormPayer.StreetAddress2 { get => LENDERS_street_address2_; set => LENDERS_street_address2_ = value; }
        string IFireFormPayer.City { get => LENDERS_city_; set => LENDERS_city_ = value; }
        string IFireFormPayer.State { get => LENDERS_state_; set => LENDERS_state_ = value; }
        string IFireFormPayer.Country { get => LENDERS_country_; set => LENDERS_country_ = value; }
        string IFireFormPayer.PostalCode { get => LENDERS_postal_code_; set => LENDERS_postal_code_ = value; }
        string IFireFormPayer.PhoneNumber { get => LENDERS_telephone_number_; set => LENDERS_telephone_number_ = value; }
        string IFireFormPayer.Email { get => LENDERS_email_; set => LENDERS_email_ = value; }
        /// <summary>
        /// The contact name is reachable only through IFireFormPayerContact; PayerValidation never
        /// reads it.
        /// </summary>
        string IFireFormPayerContact.Contact { get => LENDERS_contact_name_; set => LENDERS_contact_name_ = value; }
        /// <summary>
        /// Implementing IFireFormPayerNames is what selects the TIN-dependent name rules in
        /// PayerValidation instead of the plain name-required rule.
        /// </summary>
        string IFireFormPayerNames.FirstName { get => LENDERS_firstname_; set => LENDERS_firstname_ = value; }
        string IFireFormPayerNames.LastName { get => LENDERS_lastname_; set => LENDERS_lastname_ = value; }

        /// <summary>
        /// Recipient members map to the borrower properties; name1 is the first name and name2 the
        /// last name, matching how BORROWERS_combined_name_ uses them.
        /// </summary>
        string IFireFormRecipient.TinNumber { get => BORROWERS_TIN_; set => BORROWERS_TIN_ = value; }
        string IFireFormRecipient.FirstName { get => BORROWERS_name1_; set => BORROWERS_name1_ = value; }

        // MiddleName using BORROWERS_middle_
        string IFireFormRecipient.MiddleName { get => BORROWERS_middle_; set => BORROWERS_middle_ = value; }

        string IFireFormRecipient.LastName { get => BORROWERS_name2_; set => BORROWERS_name2_ = value; }
        string IFireFormRecipient.Suffix { get => BORROWERS_suffix_; set => BORROWERS_suffix_ = value; }
        string IFireFormRecipient.StreetAddress1 { get => BORROWERS_address1_; set => BORROWERS_address1_ = value; }
        string IFireFormRecipient.StreetAddress2 { get => BORROWERS_address2_; set => BORROWERS_address2_ = value; }
        string IFireFormRecipient.City { get => BORROWERS_city_; set => BORROWERS_city_ = value; }
        string IFireFormRecipient.State { get => BORROWERS_state_; set => BORROWERS_state_ = value; }
        string IFireFormRecipient.Country { get => BORROWERS_country_; set => BORROWERS_country_ = value; }
        string IFireFormRecipient.PostalCode { get => BORROWERS_ZIP_; set => BORROWERS_ZIP_ = value; }
        string IFireFormRecipient.PhoneNumber { get => BORROWERS_phone_; set => BORROWERS_phone_ = value; }
        string IFireFormRecipient.Email { get => BORROWERS_email_; set => BORROWERS_email_ = value; }

        /// <summary>
        /// Implementing IFireFormRecipientBusinessName selects the business-name branch in
        /// RecipientValidation.
        /// </summary>
        string IFireFormRecipientBusinessName.BusinessName { get => BORROWERS_businessname_; set => BORROWERS_businessname_ = value; }

        /// <summary>
        /// Returns the name of the Payer's form field for the given calculated Payer property name. 
        /// </summary>
        /// <param name="payerFieldName">Calculated Payer property name. Example, TinNumber.</param>
        /// <returns>Form property name.</returns>
        private string PayerToField(string payerFieldName)
        {
            // The callers pass nameof of an interface property, for example
            // nameof(payer.TinNumber), which is "TinNumber" and maps to "LENDERS_TIN_". The
            // returned names match the entries in _payerFields, which is how Validate marks an
            // error as a payer error. An unmapped name yields "", and the error is then keyed
            // under an empty field name.
            switch (payerFieldName)
            {
                case "TinNumber":
                    return "LENDERS_TIN_";
                case "FirstName":
                    return "LENDERS_firstname_";
                case "LastName":
                    return "LENDERS_lastname_";
                case "Name":
                    return "LENDERS_name1_";
                case "StreetAddress":
                    return "LENDERS_street_address1_";
                case "StreetAddress2":
                    return "LENDERS_street_address2_";
                case "City":
                    return "LENDERS_city_";
                case "State":
                    return "LENDERS_state_";
                case "Country":
                    return "LENDERS_country_";
                case "PostalCode":
                    return "LENDERS_postal_code_";
                case "PhoneNumber":
                    return "LENDERS_telephone_number_";
                case "Email":
                    return "LENDERS_email_";
                case "Contact":
                    return "LENDERS_contact_name_";
                default:
                    return "";
            }
        }

        /// <summary>
        /// Returns the name of the Recipient's form field for the given calculated Recipient property name. 
        /// </summary>
        /// <param name="recipientFieldName">Calculated Recipient property name. Example, LastName.</param>
        /// <returns>Form property name.</returns>
        private string RecipientToField(string recipientFieldName)
        {
            // Recipient names differ from the payer's: the address is "StreetAddress1", not
            // "StreetAddress". Every returned name is also listed in _recipientFields.
            switch (recipientFieldName)
            {
                case "TinNumber":
                    return "BORROWERS_TIN_";
                case "FirstName":
                    return "BORROWERS_name1_";
                case "MiddleName":
                    return "BORROWERS_middle_";
                case "LastName":
                    return "BORROWERS_name2_";
                case "Suffix":
                    return "BORROWERS_suffix_";
                case "BusinessName":
                    return "BORROWERS_businessname_";
                case "StreetAddress1":
                    return "BORROWERS_address1_";
                case "StreetAddress2":
                    return "BORROWERS_address2_";
                case "City":
                    return "BORROWERS_city_";
                case "State":
                    return "BORROWERS_state_";
                case "Country":
                    return "BORROWERS_country_";
                case "PostalCode":
                    return "BORROWERS_ZIP_";
                case "PhoneNumber":
                    return "BORROWERS_phone_";
                case "Email":
                    return "BORROWERS_email_";
                default:
                    return "";
            }
        }

        /// <summary>
        /// Returns a ValidationResult whose second argument is true only when no check failed. The
        /// third argument is the JSON-style text built below.
        /// </summary>
        public ValidationResult Validate()
        {
            // Without this, errors from an earlier call would be grouped again and could mark a
            // fixed form as invalid.
            _formErrors.Clear();
            

            // field names that relate to payerTIN
            _payerFields.Add("LENDERS_TIN_");
            // Account_number_ and Student_loan_interest_ are in neither set, so their errors make
            // the form invalid without setting isPayerValid or isRecipientValid to false.
            _payerFields.Add("LENDERS_firstname_");
            _payerFields.Add("LENDERS_lastname_");
            _payerFields.Add("LENDERS_name1_");
            _payerFields.Add("LENDERS_street_address1_");
            _payerFields.Add("LENDERS_street_address2_");
            _payerFields.Add("LENDERS_city_");
            _payerFields.Add("LENDERS_state_");
            _payerFields.Add("LENDERS_country_");
            _payerFields.Add("LENDERS_postal_code_");
            _payerFields.Add("LENDERS_telephone_number_");
            _payerFields.Add("LENDERS_email_");
            _payerFields.Add("LENDERS_contact_name_");
            

            // field names that relate to recipientTIN
            _recipientFields.Add("BORROWERS_TIN_");
            _recipientFields.Add("BORROWERS_name1_");
            _recipientFields.Add("BORROWERS_middle_");
            _recipientFields.Add("BORROWERS_name2_");
            _recipientFields.Add("BORROWERS_suffix_");
            _recipientFields.Add("BORROWERS_businessname_");
            _recipientFields.Add("BORROWERS_address1_");
            _recipientFields.Add("BORROWERS_address2_");
            _recipientFields.Add("BORROWERS_city_");
            _recipientFields.Add("BORROWERS_state_");
            _recipientFields.Add("BORROWERS_country_");
            _recipientFields.Add("BORROWERS_ZIP_");
            _recipientFields.Add("BORROWERS_phone_");
            _recipientFields.Add("BORROWERS_email_");
            
            // The class implements IFireFormPayer, so this cast succeeds and the payer checks run
            // on every call.
            var payer = this as IFireFormPayer;
            if (payer != null)
                PayerValidation(payer);

            var recipient = this as IFireFormRecipient;
            if (recipient != null)
                RecipientValidation(recipient);

            // Runs after the party checks, so Box 1 and account-number fields come after payer and
            // recipient fields in the grouped output, because GroupBy keeps the order in which
            // keys first appear.
            FormValidation();

            bool validForm = true;
            bool isPayerValid = true;
            bool isRecipientValid = true;
            var errors = new List<string>();
            var messages = new HashSet<string>();

            // ValidateTrue only adds results built with false, so the filter keeps them all.
            // GroupBy then produces one entry per field name with every message recorded against
            // it.
            foreach (var err in _formErrors.Where(q => !q.IsValid)
                                          .GroupBy(q => q.Field, (field, validators) => new { field, validators = validators.ToList() }))
            {

                validForm = false;
                var tempMessages = new List<string>();
                // tempMessages keeps each message once per field, and messages keeps it once
                // across the whole form. For example, if both lender and borrower city are empty,
                // each city field gets "This field is required." once, and the form summary holds
                // it once.
                foreach(var error in err.validators.Distinct())
                {
                    if (!tempMessages.Contains(error.Message))
                    {
                        tempMessages.Add(error.Message);

                    }
                    messages.Add(error.Message);

                }
                // Several messages for one field become one value, for example "This field is
                // required.|Please enter a valid state code.".
                var errorMessage = String.Join("|", tempMessages);

                // One field can only be in one set, but a form can have both payer and recipient
                // errors, so both flags can turn false in one call.
                if (_payerFields.Contains(err.field))
                    isPayerValid = false;
                if (_recipientFields.Contains(err.field))
                    isRecipientValid = false;

                // construct Json error object
                errors.Add($"\"{err.field}\":\"{errorMessage}\"");
            }
            
            
            // The flags are written as the string "false", not a JSON boolean, and they are added
            // only when false, so a valid party produces no entry.
            if (!isPayerValid) 
            {
                errors.Add($"\"{"isPayerValid"}\":\"{ "false" }\"");
            }
            
            if (!isRecipientValid)
            {
                errors.Add($"\"{"isRecipientValid"}\":\"{"false"}\"");
            }
            
            

            // The "form" entry lists every distinct message from all fields; it is absent when
            // there were no errors.
            string message = string.Join("|", messages);
            if (message.Length > 0)
            {
                errors.Add($"\"{"form"}\":\"{message}\"");
            }

            // With errors for LENDERS_TIN_ only, the text is { "LENDERS_TIN_":"This field is
            // required.", "isPayerValid":"false", "form":"This field is required." }. With no
            // errors it is "{  }".
            var json = "{ " + String.Join(", ", errors) + " }";

            return new ValidationResult(Id, validForm, json);
        }

        /// <summary>
        /// Validate conditionally
        /// </summary>
        private void FormValidation()
        {
            
            // Both values are stripped to digits before comparing. Account "12-3456789" and lender
            // TIN "12-3456789" both become "123456789" and the account number is flagged. The
            // check applies only when both values are non-empty.
            ValidateTrue(
                !Account_number_.IsEmpty() && !LENDERS_TIN_.IsEmpty() && (Regex.Replace(Account_number_, @"[^0-9]+", "", RegexOptions.Compiled).IsEqual(Regex.Replace(LENDERS_TIN_, @"[^0-9]+", "", RegexOptions.Compiled))),
                "Account number cannot be the Recipient/Lender's EIN.",new []{
                nameof(Account_number_)}
                );
            
            // The same digit-only comparison, against the borrower TIN: account "123 45 6789" and
            // TIN "123-45-6789" both reduce to "123456789".
            ValidateTrue(
                !Account_number_.IsEmpty() && !BORROWERS_TIN_.IsEmpty() && (Regex.Replace(Account_number_, @"[^0-9]+", "", RegexOptions.Compiled).IsEqual(Regex.Replace(BORROWERS_TIN_, @"[^0-9]+", "", RegexOptions.Compiled))),
                "Account number cannot be the Borrower's TIN.",new []{
                nameof(Account_number_)}
                );
            
            // Two ways to fail: any character outside letters, digits and - ' . , &, or a first
            // character that is not a letter or digit. "A#1" fails on '#', "-A12" fails on its
            // first character, and a space anywhere fails the first test.
            ValidateTrue(
                !Account_number_.IsEmpty() && (Regex.IsMatch(Account_number_, @"[^A-Za-z0-9-'.,&]", RegexOptions.Compiled)||Regex.IsMatch(Account_number_[0].ToString(), @"[^A-Za-z0-9]", RegexOptions.Compiled)),
                "Only characters including A-Z, 0-9, hyphens ( - ), apostrophes ('), period (.), comma (,) and ampersand (&) can be used in Account Number. Must start with letter or number.",new []{
                nameof(Account_number_)}
                );
            
            // Allows an optional minus, up to 10 integer digits and an optional one- or two-digit
            // fraction. "1234.5" passes, while an 11-digit whole number fails. The check is
            // skipped when IsEmpty reports Box 1 empty.
            ValidateTrue(
                !Student_loan_interest_.IsEmpty() && !Student_loan_interest_.IsMatch(@"^-?([0-9]{1,10}[.][0-9]{1,2}|[0-9]{1,10}|^$)$"),
                "You can only enter up to 12 numeric characters in Box 1.",new []{
                nameof(Student_loan_interest_)}
                );
            
            // This pattern has no minus sign, so a negative amount such as "-5" passes the rule
            // above but fails here with the "valid amount" message.
            ValidateTrue(
                !Student_loan_interest_.IsEmpty() && !Student_loan_interest_.IsMatch(@"^\d+(\.?\d{1,2})?$"),
                "Please enter a valid amount in Box 1.",new []{
                nameof(Student_loan_interest_)}
                );
            
            // The only presence rule for Box 1. The two format rules above are guarded by the
            // opposite condition, so an empty Box 1 gets exactly this one message.
            ValidateTrue(
                Student_loan_interest_.IsEmpty(),
                "A value is required in Box 1. Zero is accepted",new []{
                nameof(Student_loan_interest_)}
                );
        }

        /// <summary>
        /// All failures are recorded against lender property names by way of PayerToField, so
        /// Validate counts them toward isPayerValid.
        /// </summary>
        private void PayerValidation(IFireFormPayer payer)
        {
            // TIN is required whatever its format; the rules below use its shape to decide which
            // name fields are needed.
            ValidateTrue(
                payer.TinNumber.IsEmpty(),
                "This field is required.",
                    PayerToField(nameof(payer.TinNumber)));
            
            // The class implements IFireFormPayerNames, so the TIN-dependent rules in this branch
            // are the ones applied here.
            var namedPayer = this as IFireFormPayerNames;
            if(namedPayer != null)
            {
                // A TIN in EIN shape, two digits, a hyphen and seven digits such as "12-3456789",
                // requires the entity name.
                ValidateTrue(
                    payer.Name.IsEmpty() && payer.TinNumber.IsMatch(@"^\d{2}-\d{7}$"),
                        "Payer's business or entity name is required when TIN type is EIN.",
                        PayerToField(nameof(payer.Name)));

                // A TIN in neither hyphenated shape, such as "123456789", also requires the name.
                // The name is optional only for an SSN-shaped TIN such as "123-45-6789", where
                // first and last names are required instead.
                ValidateTrue(
                    payer.Name.IsEmpty() && !payer.TinNumber.IsMatch(@"^\d{2}-\d{7}$") && !payer.TinNumber.IsMatch(@"^\d{3}-\d{2}-\d{4}$"),
                        "Payer's business or entity name is required.",
                        PayerToField(nameof(payer.Name)));

                ValidateTrue(
                    namedPayer.FirstName.IsEmpty() && payer.TinNumber.IsMatch(@"^\d{3}-\d{2}-\d{4}$"),
                        "Payer's first name is required if TIN type is SSN.",
                        PayerToField(nameof(namedPayer.FirstName)));

                ValidateTrue(
                    namedPayer.LastName.IsEmpty() && payer.TinNumber.IsMatch(@"^\d{3}-\d{2}-\d{4}$"),
                        "Payer’s last name is required if TIN type is SSN.",
                        PayerToField(nameof(namedPayer.LastName)));
            }
            else
            {
                ValidateTrue(
                    payer.Name.IsEmpty(),
                        "Payer's name is required.",
                        PayerToField(nameof(payer.Name)));
            }

            // Checked whenever a name is present, whichever TIN branch ran. Letters, digits, space
            // and , . & ' - are allowed, so "Smith & Co." passes and "Smith/Co" fails.
            ValidateTrue(
                !payer.Name.IsEmpty() && !payer.Name.IsMatch(@"^[a-zA-Z0-9,.&'\- ]*$|^$"),
                    "Payer name may only contain A-Z, 0-9, hyphens, apostrophes, period, comma, and ampersand.",
                    PayerToField(nameof(payer.Name)));

            ValidateTrue(
                payer.StreetAddress.IsEmpty(),
                    "This field is required.",
                    PayerToField(nameof(payer.StreetAddress)));

            // Trimming first means " 000 " still counts as all zeros and is rejected; "10 Main St"
            // passes.
            ValidateTrue(
                !payer.StreetAddress.IsEmpty() && payer.StreetAddress.Trim().IsMatch("^[0]+$"),
                    "Please enter a valid Address.",
                    PayerToField(nameof(payer.StreetAddress)));

            ValidateTrue(
                payer.Country.IsEmpty(),
                    "This field is required.",
                    PayerToField(nameof(payer.Country)));

            // Only an exact "US" passes; since the setter uppercases, "us" passes too, while "USA"
            // fails.
            ValidateTrue(
                !payer.Country.IsEmpty() && !payer.Country.IsMatch(@"^(US)$"),
                    "Only US is accepted for Payer country.",
                    PayerToField(nameof(payer.Country)));

            ValidateTrue(
                payer.State.IsEmpty(),
                    "This field is required.",
                    PayerToField(nameof(payer.State)));

            // The state must be one of the listed two-letter codes, which include DC and several
            // territory and military codes.
            ValidateTrue(
                !payer.State.IsEmpty() && !payer.State.IsMatch(@"^(AL|AK|AZ|AR|CA|CO|CT|DE|DC|FL|GA|HI|ID|IL|IN|IA|KS|KY|LA|ME|MD|MA|MI|MN|MS|MO|MT|NE|NV|NH|NJ|NM|NY|NC|ND|OH|OK|OR|PA|RI|SC|SD|TN|TX|UT|VT|VA|WA|WV|WI|WY|AS|GU|PR|VI|AA|AE|AP|FM|MP|MH|PW)$"),
                    "Please enter a valid state code.",
                    PayerToField(nameof(payer.State)));

            ValidateTrue(
                payer.City.IsEmpty(),
                    "This field is required.",
                    PayerToField(nameof(payer.City)));

            // Trimming means leading or trailing spaces never decide the result; the allowed
            // characters are the same as for the payer name.
            ValidateTrue(
                !payer.City.IsEmpty() && !payer.City.Trim().IsMatch(@"^[a-zA-Z0-9,.&'\- ]*$|^$"),
                    "Please enter a valid City.",
                    PayerToField(nameof(payer.City)));

            // Presence is required for every form type; only the format check below is skipped for
            // I_1042_S.
            ValidateTrue(
               payer.PostalCode.IsEmpty(),
                   "This field is required.",
                   PayerToField(nameof(payer.PostalCode)));


            // For forms that are not I_1042_S, the ZIP must be 5 digits, 9 digits, or 5+4 with a
            // hyphen: "12345", "123456789" and "12345-6789" pass, and "1234" or "12345-678" fail.
            if(!(this is I_1042_S))
            {
                ValidateTrue(
                    !payer.PostalCode.IsEmpty() && !payer.PostalCode.IsMatch(@"^(\d{5})$|^(\d{9})$|^(\d{5})-(\d{4})$"),
                    "Please enter a valid ZIP code.",
                    PayerToField(nameof(payer.PostalCode)));
            }
            
            // Applies when the country is empty, US or CA. It takes 3+3+4 digits with optional
            // parentheses, hyphens and spaces, so "(212) 555-1234" passes. It rejects runs such as
            // "555-555-5555", "123-456-7890" and "987-654-3210", an area code of 000, and a 000
            // exchange.
            ValidateTrue(
                !payer.PhoneNumber.IsEmpty() &&
                (payer.Country.IsEmpty() || payer.Country.IsEqual("US") || payer.Country.IsEqual("CA")) &&
                !payer.PhoneNumber.IsMatch(@"^(?!\(?111\)?-? *(111)-? *-?(1111))(?!\(?222\)?-? *(222)-? *-?(2222))(?!\(?333\)?-? *(333)-? *-?(3333))(?!\(?444\)?-? *(444)-? *-?(4444))(?!\(?555\)?-? *(555)-? *-?(5555))(?!\(?666\)?-? *(666)-? *-?(6666))(?!\(?777\)?-? *(777)-? *-?(7777))(?!\(?888\)?-? *(888)-? *-?(8888))(?!\(?999\)?-? *(999)-? *-?(9999))(?!\(?987\)?-? *(654)-? *-?(3210))(?!\(?123\)?-? *(456)-? *-?(7890))(?!\(?000\)?)\(?\d{3}\)?-? *(?!000)\d{3}-? *-?\d{4}$"),
                "Please enter a valid phone number.",
                PayerToField(nameof(payer.PhoneNumber)));

            // email valid validation
            ValidateTrue(
                !payer.Email.IsEmpty() && !payer.Email.IsMatch(@"^(([A-Za-z0-9~!#$%^&*_+{}|?’=/`](\.|-|\+){0,1})+[A-Za-z0-9~!#$%^&*_+{}|?’=/`]|[A-Za-z0-9])\@([A-Za-z0-9])+((-){0,1}[A-Za-z0-9]+)+((\.){1}[A-Za-z0-9]+)+$"),
                "Please enter a valid email.",
                PayerToField(nameof(payer.Email)));
            // Each type test below is independent, so the phone-required message depends on which
            // form interfaces the object has. A form matching none of them gets only the optional
            // format check above.
            if (this is I_1099_MISC || this is I_1099_NEC || this is I_1099_B || this is I_1099_DIV || this is I_1099_INT || this is I_1099_R || this is I_1099_G)
            {
                ValidateTrue(
                     payer.PhoneNumber.IsEmpty(),"Please enter a valid Payer Telephone no.", PayerToField(nameof(payer.PhoneNumber))
            );
            }

              // W-2, W-2C, 1094-C and 1095-C share the "Employer" wording with I_940 further down.
              if (this is IW_2 || this is IW_2C || this is I_1094_C || this is I_1095_C)
            {
                ValidateTrue(
                     payer.PhoneNumber.IsEmpty(),"Please enter a valid Employer Telephone no.", PayerToField(nameof(payer.PhoneNumber))
            );
            }

              if (this is I_1098_T || this is I_1099_S || this is I_1099_K)
            {
                ValidateTrue(
                     payer.PhoneNumber.IsEmpty(),"Please enter a valid Filer Telephone no.", PayerToField(nameof(payer.PhoneNumber))
            );
            }

              if (this is I_1095_B || this is I_5498_QA)
            {
                ValidateTrue(
                     payer.PhoneNumber.IsEmpty(),"Please enter a valid Issuer Telephone no.", PayerToField(nameof(payer.PhoneNumber))
            );
            }

              if (this is I_5498)
            {
                ValidateTrue(
                     payer.PhoneNumber.IsEmpty(),"Please enter a valid Trustee or Issuer Telephone no.", PayerToField(nameof(payer.PhoneNumber))
            );
            }

              if (this is I_5498_SA || this is I_941)
            {
                ValidateTrue(
                     payer.PhoneNumber.IsEmpty(),"Please enter a valid Trustee Telephone no.", PayerToField(nameof(payer.PhoneNumber))
            );
            }

              // I_1098 uses the "Lender" wording; these blocks add a message only when the phone
              // is empty.
              if (this is I_1098)
            {
                ValidateTrue(
                     payer.PhoneNumber.IsEmpty(),"Please enter a valid Lender Telephone no.", PayerToField(nameof(payer.PhoneNumber))
            );
            }

              if (this is I_1099_C)
            {
                ValidateTrue(
                     payer.PhoneNumber.IsEmpty(),"Please enter a valid Creditor Telephone no.", PayerToField(nameof(payer.PhoneNumber))
            );
            }

              if (this is I_1042_S)
            {
                ValidateTrue(
                     payer.PhoneNumber.IsEmpty(),"Please enter a valid Witholding Agent Telephone no.", PayerToField(nameof(payer.PhoneNumber))
            );
            }

              if (this is I_940)
            {
                ValidateTrue(
                     payer.PhoneNumber.IsEmpty(),"Please enter a valid Employer Telephone no.", PayerToField(nameof(payer.PhoneNumber))
            );
            }
        }

       
    /// <summary>
    /// Failures are recorded against borrower property names through RecipientToField, so Validate
    /// counts them toward isRecipientValid.
    /// </summary>
    private void RecipientValidation(IFireFormRecipient recipient)
    {
        // The borrower TIN is required unless the object is an I_1095_B.
        if (!(this is I_1095_B))
        {
            ValidateTrue(
                recipient.TinNumber.IsEmpty(),
                "This field is required.",
                    RecipientToField(nameof(recipient.TinNumber)));
        }

            // The character rule runs for any present first name, before and regardless of the
            // business-name branch.
            ValidateTrue(
                !recipient.FirstName.IsEmpty() && !recipient.FirstName.IsMatch(@"^[a-zA-Z0-9,.&'\- ]*$|^$"),
                    "Recipient first name may only contain A-Z, 0-9, hyphens, apostrophes, period, comma, and ampersand.",
                    RecipientToField(nameof(recipient.FirstName)));

        // The class implements IFireFormRecipientBusinessName, so this branch is the one taken
        // here and the last name alone is not made mandatory.
        var businessRecipient = this as IFireFormRecipientBusinessName;
        if(businessRecipient != null)
        {
            // An EIN-shaped borrower TIN requires the business name, mirroring the payer rule.
            ValidateTrue(
                businessRecipient.BusinessName.IsEmpty() && recipient.TinNumber.IsMatch(@"^\d{2}-\d{7}$"),
                    "Recipient's business or entity name is required when TIN type is EIN.",
                    RecipientToField(nameof(businessRecipient.BusinessName)));

            // An SSN-shaped TIN such as "123-45-6789" requires both first and last names; the
            // business name stays optional.
            ValidateTrue(
                 recipient.FirstName.IsEmpty() && recipient.TinNumber.IsMatch(@"^\d{3}-\d{2}-\d{4}$"),
                    "Recipient's first name is required if TIN type is SSN.",
                    RecipientToField(nameof(recipient.FirstName)));

            ValidateTrue(
                 recipient.LastName.IsEmpty() && recipient.TinNumber.IsMatch(@"^\d{3}-\d{2}-\d{4}$"),
                    "Recipient's last name is required if TIN type is SSN.",
                    RecipientToField(nameof(recipient.LastName)));

            // For a TIN in neither shape, either the business name or both personal names must be
            // present. With TIN "123456789", no business name, first "Ann" and no last name, the
            // same message is recorded on all three fields.
            ValidateTrue(
                 businessRecipient.BusinessName.IsEmpty() && (recipient.FirstName.IsEmpty() || recipient.LastName.IsEmpty()) && !recipient.TinNumber.IsMatch(@"^\d{3}-\d{2}-\d{4}$") && !recipient.TinNumber.IsMatch(@"^\d{2}-\d{7}$"),
                    "You must enter either both first and last name or business or entity name.",
                    RecipientToField(nameof(recipient.FirstName)), RecipientToField(nameof(recipient.LastName)), RecipientToField(nameof(businessRecipient.BusinessName)));
        }
        else
        {
            // Without the business-name interface, only the last name is required.
            ValidateTrue(
                recipient.LastName.IsEmpty(),
                    "Recipient's last name is required.",
                    RecipientToField(nameof(recipient.LastName)));
        }

        ValidateTrue(
            !recipient.LastName.IsEmpty() && !recipient.LastName.IsMatch(@"^[a-zA-Z0-9,.&'\- ]*$|^$"),
                "Recipient last name may only contain A-Z, 0-9, hyphens, apostrophes, period, comma, and ampersand.",
                RecipientToField(nameof(recipient.LastName)));

        // Only letters pass, such as "J"; the setter caps the value at 2 characters, so "J." fails
        // on the period.
        ValidateTrue(
            !recipient.MiddleName.IsEmpty() && !recipient.MiddleName.IsMatch(@"^[a-zA-Z]*$|^$"),
                "Recipient's Middle Initial may only contain 1 alpha character.",
                RecipientToField(nameof(recipient.MiddleName)));

        ValidateTrue(
            !recipient.Suffix.IsEmpty() && !recipient.Suffix.IsMatch(@"^[a-zA-Z0-9,.&'\- ]*$|^$"),
                "Recipient suffix may only contain A-Z, 0-9, hyphens, apostrophes, period, comma, and ampersand.",
                RecipientToField(nameof(recipient.Suffix)));


        // Required and zero-only address rules match the payer's; trimming means "  0 " is
        // rejected.
        ValidateTrue(
            recipient.StreetAddress1.IsEmpty(),
                "This field is required.",
                RecipientToField(nameof(recipient.StreetAddress1)));

        ValidateTrue(
            !recipient.StreetAddress1.IsEmpty() && recipient.StreetAddress1.Trim().IsMatch("^[0]+$"),
                "Please enter a valid Address.",
                RecipientToField(nameof(recipient.StreetAddress1)));

        ValidateTrue(
            recipient.Country.IsEmpty(),
                "This field is required.",
                RecipientToField(nameof(recipient.Country)));

        // Unlike the payer, the borrower may use any code in this two-letter allow-list, and "US"
        // is in it.
        ValidateTrue(
            !recipient.Country.IsEmpty() && !recipient.Country.IsMatch(@"^(AF|AX|AL|AG|AQ|AN|AO|AV|AY|AC|AR|AM|AA|AT|AS|AU|AJ|BF|BA|FQ|BG|BB|BO|BE|BH|BN|BD|BT|BL|BK|BC|BV|BR|IO|VI|BX|BU|UV|BM|BY|CB|CM|CA|CV|CJ|CT|CD|CI|CH|KT|IP|CK|CO|CN|CF|CG|CW|CR|CS|IV|HR|CU|UC|CY|EZ|DA|DX|DJ|DO|DR|TT|EC|EG|ES|EK|ER|EN|ET|FK|FO|FM|FJ|FI|FR|FP|FS|GB|GA|GG|GM|GH|GI|GR|GL|GJ|GQ|GT|GK|GV|PU|GY|HA|HM|VT|HO|HK|HQ|HU|IC|IN|ID|IR|IZ|EI|IS|IT|JM|JN|JA|DQ|JE|JQ|JO|KZ|KE|KQ|KR|KN|KS|KV|KU|KG|LA|LG|LE|LT|LI|LY|LS|LH|LU|MC|MK|MA|MI|MY|MV|ML|MT|IM|RM|MR|MP|MF|MX|MQ|MD|MN|MG|MJ|MH|MO|MZ|WA|NR|BQ|NP|NL|NC|NZ|NU|NG|NI|NE|NF|CQ|NO|MU|OC|PK|PS|LQ|PM|PP|PF|PA|PE|RP|PC|PL|PO|RQ|QA|RO|RS|RW|TB|RN|WS|SM|TP|SA|SG|RI|SE|SL|SN|NN|LO|SI|BP|SO|SF|SX|SP|PG|CE|SH|SC|ST|SB|VC|SU|NS|SV|WZ|SW|SZ|SY|TW|TI|TZ|TH|TO|TL|TN|TD|TS|TU|TX|TK|TV|UG|UP|AE|UK|US|UY|UZ|NH|VE|VM|VQ|WQ|WF|WI|YM|ZA|ZI|OD)$"),
                "Please enter a valid country code.",
                RecipientToField(nameof(recipient.Country)));
        
        // State is required for every country, but the allow-list below is applied only when the
        // country is "US".
        ValidateTrue(
            recipient.State.IsEmpty(),
                "This field is required.",
                RecipientToField(nameof(recipient.State)));

        // Requires a non-empty country equal to "US"; a borrower in another country can enter any
        // non-empty state text.
        ValidateTrue(
            !recipient.Country.IsEmpty() 
            && recipient.Country.IsEqual("US")
            && !recipient.State.IsEmpty() && !recipient.State.IsMatch(@"^(AL|AK|AZ|AR|CA|CO|CT|DE|DC|FL|GA|HI|ID|IL|IN|IA|KS|KY|LA|ME|MD|MA|MI|MN|MS|MO|MT|NE|NV|NH|NJ|NM|NY|NC|ND|OH|OK|OR|PA|RI|SC|SD|TN|TX|UT|VT|VA|WA|WV|WI|WY|AS|GU|PR|VI|AA|AE|AP|FM|MP|MH|PW)$"),
                "Please enter a valid state code.",
                RecipientToField(nameof(recipient.State)));

        ValidateTrue(
            recipient.City.IsEmpty(),
                "This field is required.",
                RecipientToField(nameof(recipient.City)));

        ValidateTrue(
            !recipient.City.IsEmpty() && !recipient.City.Trim().IsMatch(@"^[a-zA-Z0-9,.&'\- ]*$|^$"),
                "Please enter a valid City.",
                RecipientToField(nameof(recipient.City)));

        // Presence is always required; the ZIP format check below applies only to US borrowers on
        // forms that are not I_1042_S.
        ValidateTrue(
            recipient.PostalCode.IsEmpty(),
                "This field is required.",
                RecipientToField(nameof(recipient.PostalCode)));

        if (!(this is I_1042_S))
        {
            // A borrower with country "CA" and postal code "K1A 0B1" passes, while a "US" borrower
            // with "K1A 0B1" fails.
            ValidateTrue(
                !recipient.Country.IsEmpty()
                && recipient.Country.IsEqual("US")
                && !recipient.PostalCode.IsEmpty() && (!recipient.PostalCode.IsMatch(@"^(\d{5})$|^(\d{9})$|^(\d{5})-(\d{4})$")),
                "Please enter a valid ZIP code.",
                RecipientToField(nameof(recipient.PostalCode)));
        }
        
        // Same North American rule as the payer phone, used when the country is empty, US or CA.
        ValidateTrue(
            !recipient.PhoneNumber.IsEmpty() &&
            (recipient.Country.IsEmpty() || recipient.Country.IsEqual("US") || recipient.Country.IsEqual("CA")) &&
            !recipient.PhoneNumber.IsMatch(@"^(?!\(?111\)?-? *(111)-? *-?(1111))(?!\(?222\)?-? *(222)-? *-?(2222))(?!\(?333\)?-? *(333)-? *-?(3333))(?!\(?444\)?-? *(444)-? *-?(4444))(?!\(?555\)?-? *(555)-? *-?(5555))(?!\(?666\)?-? *(666)-? *-?(6666))(?!\(?777\)?-? *(777)-? *-?(7777))(?!\(?888\)?-? *(888)-? *-?(8888))(?!\(?999\)?-? *(999)-? *-?(9999))(?!\(?987\)?-? *(654)-? *-?(3210))(?!\(?123\)?-? *(456)-? *-?(7890))(?!\(?000\)?)\(?\d{3}\)?-? *(?!000)\d{3}-? *-?\d{4}$"),
            "Please enter a valid phone number.",
            RecipientToField(nameof(recipient.PhoneNumber)));


        // For other countries, the number may have an optional leading + and then digits, spaces,
        // parentheses and hyphens, up to 20 characters in all. "+44 20 7946 0000" passes and
        // "12345x" fails.
        ValidateTrue(
            !recipient.PhoneNumber.IsEmpty() &&
            (recipient.Country.IsEmpty() || (!recipient.Country.IsEqual("US") && !recipient.Country.IsEqual("CA"))) &&
            !recipient.PhoneNumber.IsMatch(@"^([+][\d\s\(\)-]{1,19}|[\d\s\(\)-]{1,20})$"),
            "Please enter a valid phone number.",
            RecipientToField(nameof(recipient.PhoneNumber)));


        // email valid validation
        ValidateTrue(
            !recipient.Email.IsEmpty() && !recipient.Email.IsMatch(@"^(([A-Za-z0-9~!#$%^&*_+{}|?’=/`](\.|-|\+){0,1})+[A-Za-z0-9~!#$%^&*_+{}|?’=/`]|[A-Za-z0-9])\@([A-Za-z0-9])+((-){0,1}[A-Za-z0-9]+)+((\.){1}[A-Za-z0-9]+)+$"),
            "Please enter a valid email.",
            RecipientToField(nameof(recipient.Email)));

    }

        /// <summary>
        /// The boolean is the failure condition: when true, one invalid ValidatorResult is added
        /// per listed field, so the rule with three fields adds three entries. When false, or when
        /// no fields are passed, nothing is recorded.
        /// </summary>
        private void ValidateTrue(bool trueExpression, string message, params string[] fields)
        {
            if (trueExpression)
                foreach (var field in fields)
                {
                    _formErrors.Add(new ValidatorResult(false, message, field));
                }
        }

        /// <summary>
        /// The mirror of ValidateTrue: it records failures when its condition is false, adding one
        /// entry per field.
        /// </summary>
        private void ValidateFalse(bool falseExpression, string message, params string[] fields)
        {
            if (!falseExpression)
                foreach (var field in fields)
                {
                    _formErrors.Add(new ValidatorResult(false, message, field));
                }
        }



        /// <summary>
        /// Produces one entry per property in a fixed order, each name suffixed with "#". Values
        /// are read through the getters, so strings arrive truncated, state and country uppercased,
        /// and combined names freshly formatted.
        /// </summary>
        public List<FieldData> ToFieldData()
        {
            var fields = new List<FieldData>();
                    
                fields.Add(new FieldDataString() { Name = "LENDERS_combined_name_#", Value = LENDERS_combined_name_ });
                
                fields.Add(new FieldDataString() { Name = "BORROWERS_combined_name_#", Value = BORROWERS_combined_name_ });
                
                fields.Add(new FieldDataString() { Name = "LENDERS_TIN_#", Value = LENDERS_TIN_ });
                
                fields.Add(new FieldDataString() { Name = "LENDERS_firstname_#", Value = LENDERS_firstname_ });
                
                fields.Add(new FieldDataString() { Name = "LENDERS_lastname_#", Value = LENDERS_lastname_ });
                
                fields.Add(new FieldDataString() { Name = "LENDERS_name1_#", Value = LENDERS_name1_ });
                
                fields.Add(new FieldDataString() { Name = "LENDERS_street_address1_#", Value = LENDERS_street_address1_ });
                
                fields.Add(new FieldDataString() { Name = "LENDERS_street_address2_#", Value = LENDERS_street_address2_ });
                
                fields.Add(new FieldDataString() { Name = "LENDERS_city_#", Value = LENDERS_city_ });
                
                fields.Add(new FieldDataString() { Name = "LENDERS_state_#", Value = LENDERS_state_ });
                
                fields.Add(new FieldDataString() { Name = "LENDERS_country_#", Value = LENDERS_country_ });
                
                fields.Add(new FieldDataString() { Name = "LENDERS_postal_code_#", Value = LENDERS_postal_code_ });
                
                fields.Add(new FieldDataString() { Name = "LENDERS_telephone_number_#", Value = LENDERS_telephone_number_ });
                
                fields.Add(new FieldDataString() { Name = "LENDERS_email_#", Value = LENDERS_email_ });
                
                fields.Add(new FieldDataString() { Name = "LENDERS_contact_name_#", Value = LENDERS_contact_name_ });
                
                fields.Add(new FieldDataString() { Name = "LENDERS_city_state_country_zip_#", Value = LENDERS_city_state_country_zip_ });
                
                fields.Add(new FieldDataString() { Name = "BORROWERS_TIN_#", Value = BORROWERS_TIN_ });
                
                fields.Add(new FieldDataString() { Name = "BORROWERS_name1_#", Value = BORROWERS_name1_ });
                
                fields.Add(new FieldDataString() { Name = "BORROWERS_middle_#", Value = BORROWERS_middle_ });
                
                fields.Add(new FieldDataString() { Name = "BORROWERS_name2_#", Value = BORROWERS_name2_ });
                
                fields.Add(new FieldDataString() { Name = "BORROWERS_suffix_#", Value = BORROWERS_suffix_ });
                
                fields.Add(new FieldDataString() { Name = "BORROWERS_businessname_#", Value = BORROWERS_businessname_ });
                
                fields.Add(new FieldDataString() { Name = "BORROWERS_address1_#", Value = BORROWERS_address1_ });
                
                fields.Add(new FieldDataString() { Name = "BORROWERS_address2_#", Value = BORROWERS_address2_ });
                
                fields.Add(new FieldDataString() { Name = "BORROWERS_city_#", Value = BORROWERS_city_ });
                
                fields.Add(new FieldDataString() { Name = "BORROWERS_state_#", Value = BORROWERS_state_ });
                
                fields.Add(new FieldDataString() { Name = "BORROWERS_country_#", Value = BORROWERS_country_ });
                
                fields.Add(new FieldDataString() { Name = "BORROWERS_ZIP_#", Value = BORROWERS_ZIP_ });
                
                fields.Add(new FieldDataString() { Name = "BORROWERS_phone_#", Value = BORROWERS_phone_ });
                
                fields.Add(new FieldDataString() { Name = "BORROWERS_email_#", Value = BORROWERS_email_ });
                
                // Decimal and bool properties use typed entries that carry the nullable value
                // as-is, so an unset Box 1 or flag is passed on as null.
                fields.Add(new FieldDataDecimal() { Name = "Student_loan_interest_#", Value = Student_loan_interest_ });
                
                fields.Add(new FieldDataBool() { Name = "loan_origination_fees_#", Value = loan_origination_fees_ });
                
                fields.Add(new FieldDataString() { Name = "Account_number_#", Value = Account_number_ });
                
                // The borrower combined address line is emitted after the account number, unlike
                // the lender's, which follows the contact name.
                fields.Add(new FieldDataString() { Name = "BORROWERS_city_state_country_zip_#", Value = BORROWERS_city_state_country_zip_ });
                
                fields.Add(new FieldDataBool() { Name = "CORRECTED_#", Value = CORRECTED_ });
                
                fields.Add(new FieldDataBool() { Name = "VOID_#", Value = VOID_ });
            return fields;

        }

        /// <summary>
        /// Removes a leading underscore when it is followed by a digit.
        /// </summary>
        private string StripLeadingUnderscore(string value)
        {
            // Strings shorter than 2 characters cannot have an underscore followed by a digit, and
            // this guard keeps the value[1] index in range.
            if (value.Length < 2)
                return value;

                if (value[0] == '_' && char.IsDigit(value[1]))
                return value.Substring(1);
            
            return value;
        }
    }
}
