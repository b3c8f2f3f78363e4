/*
 * Maps the W-2C employer and employee properties onto the shared payer and recipient interfaces so
 * that generic code can read and write them without knowing this form's field names. Validate
 * checks the form and gathers any failures into a single ValidationResult. That result carries a
 * JSON-style object keyed by field name. Validate also records which field names belong to the
 * payer and which to the recipient, so a failure can be charged to that party.
 */
using FireFormInterfaces;
using FireFormInterfaces.Forms2025;
using System;
using System.Collections.Generic;
using System.Linq;

namespace RalriTo.Forms2025
{
    public partial class W_2C : IW_2C, IId, IFormValidation, IFireFormPayer, IFireFormRecipient
    {
        /// <summary>
        /// These explicit implementations have no storage of their own; each reads and writes the
        /// matching Employers_ property, so a change through IFireFormPayer is visible on the form
        /// and the reverse.
        /// </summary>
        string IFireFormPayer.TinNumber { get => Employers_FED_EIN_; set => Employers_FED_EIN_ = value; }

        string IFireFormPayer.Name { get => Employers_name_; set => Employers_name_ = value; }

        string IFireFormPayer.StreetAddress { get => Employers_address1_; set => Employers_address1_ = value; }

        string IFireFormPayer.StreetAddress2 { get => Employers_address2_; set => Employers_address2_ = value; }

        string IFireFormPayer.City { get => Employers_city_; set => Employers_city_ = value; }

        string IFireFormPayer.State { get => Employers_state_; set => Employers_state_ = value; }

        string IFireFormPayer.Country { get => Employers_country_; set => Employers_country_ = value; }

        string IFireFormPayer.PostalCode { get => Employers_code_; set => Employers_code_ = value; }

        string IFireFormPayer.PhoneNumber { get => Employers_phone_; set => Employers_phone_ = value; }

        string IFireFormPayer.Email { get => Employers_email_; set => Employers_email_ = value; }

        /// <summary>
        /// The recipient side maps onto the Employees_ properties in the same way; MiddleName and
        /// Suffix go to Initiat_ and Suff_.
        /// </summary>
        string IFireFormRecipient.TinNumber { get => Employees_SSN_; set => Employees_SSN_ = value; }

        string IFireFormRecipient.FirstName { get => Employees_first_; set => Employees_first_ = value; }

        string IFireFormRecipient.MiddleName { get => Initiat_; set => Initiat_ = value; }

        string IFireFormRecipient.LastName { get => Employees_last_; set => Employees_last_ = value; }

        string IFireFormRecipient.Suffix { get => Suff_; set => Suff_ = value; }

        string IFireFormRecipient.StreetAddress1 { get => Employees_address1_; set => Employees_address1_ = value; }

        string IFireFormRecipient.StreetAddress2 { get => Employees_address2_; set => Employees_address2_ = value; }

        string IFireFormRecipient.City { get => Employees_city_; set => Employees_city_ = value; }

        string IFireFormRecipient.State { get => Employees_state_; set => Employees_state_ = value; }

        string IFireFormRecipient.Country { get => Employees_country_; set => Employees_country_ = value; }

        string IFireFormRecipient.PostalCode { get => Employees_code_; set => Employees_code_ = value; }

        string IFireFormRecipient.PhoneNumber { get => Employees_phone_; set => Employees_phone_ = value; }

        string IFireFormRecipient.Email { get => Employees_email_; set => Employees_email_ = value; }

        /// <summary>
        /// The previous-name fields pass through Truncate on both set and get, with a limit of 250,
        /// or 25 for the suffix.
        /// </summary>
        public string Employees_prev_name_ { get => _Employees_prev_name_?.Truncate(250); set => _Employees_prev_name_ = value?.Truncate(250); }

        public string Prev_Initiat_ { get => _Prev_Initiat_?.Truncate(250); set => _Prev_Initiat_ = value?.Truncate(250); }

        public string Employees_prev_last_ { get => _Employees_prev_last_?.Truncate(250); set => _Employees_prev_last_ = value?.Truncate(250); }

        public string Prev_suff_ { get => _Prev_suff_?.Truncate(25); set => _Prev_suff_ = value?.Truncate(25); }

        /// <summary>
        /// Read-only line built afresh on each read from the city, state, postal code and country
        /// currently stored, so it never goes stale.
        /// </summary>
        public string Employers_City_State_Zip_ { get => new CityStateZipCountryFormatter() { City = Employers_city_, State = Employers_state_, Zip = Employers_code_, Country = Employers_country_ }.Format(); }
        public string Employees_City_State_Zip_ { get => new CityStateZipCountryFormatter() { City = Employees_city_, State = Employees_state_, Zip = Employees_code_, Country = Employees_country_ }.Format(); }

        /// <summary>
        /// The tax year is passed through Truncate(4) on both set and get.
        /// </summary>
        public string Tax_year_ { get => _Tax_year_?.Truncate(4); set => _Tax_year_ = value?.Truncate(4); }


        /// <summary>
        /// Turns an IFireFormPayer property name into the form field that backs it, for example
        /// "PostalCode" to "Employers_code_". It returns an empty string for a name it does not
        /// know.
        /// </summary>
        private string PayerToField(string payerFieldName)
        {
            switch (payerFieldName)
            {
                case "TinNumber" : return "Employers_FED_EIN_";
                case "Name" : return "Employers_name_";
                case "StreetAddress" : return "Employers_address1_";
                case "StreetAddress2" : return "Employers_address2_";
                case "City" : return "Employers_city_";
                case "State" : return "Employers_state_";
                case "Country" : return "Employers_country_";
                case "PostalCode" : return "Employers_code_";
                case "PhoneNumber" : return "Employers_phone_";
                case "Email" : return "Employers_email_";
            }
            return "";
        }


        /// <summary>
        /// Recipient version of PayerToField; an unknown name likewise yields an empty string.
        /// </summary>
        private string RecipientToField(string recipientFieldName)
        {
            switch (recipientFieldName)
            {
                 case "TinNumber" : return "Employees_SSN_";
                 case "FirstName" : return "Employees_first_";
                 case "MiddleName" : return "Initiat_";
                 case "LastName" : return "Employees_last_";
                 case "Suffix" : return "Suff_";
                 case "StreetAddress1" : return "Employees_address1_";
                 case "StreetAddress2" : return "Employees_address2_";
                 case "City" : return "Employees_city_";
                 case "State" : return "Employees_state_";
                 case "Country" : return "Employees_country_";
                 case "PostalCode" : return "Employees_code_";
                 case "PhoneNumber" : return "Employees_phone_";
                 case "Email" : return "Employees_email_";
            }
            return "";
        }

        /// <summary>
        /// Builds the result in three steps: gather validator results into _formErrors, group the
        /// failures by field, then write the JSON-style string.
        /// </summary>
        public ValidationResult Validate()
        {
            // Clearing first means a repeated call reports only this run's checks.
            _formErrors.Clear();
            // Every payer and recipient field is listed here, not just the required ones. A
            // failure added later by payer, recipient or form validation can then still be matched
            // to its party.
            _payerFields.Add("Employers_FED_EIN_");
            _payerFields.Add("Employers_name_");
            // Required checks are interleaved with the field registrations; the order does not
            // change the result, since grouping happens afterwards.
            _formErrors.Add(Validators.IsRequired(this.Employers_address1_, "Employers_address1_"));
            _payerFields.Add("Employers_address1_");
            _payerFields.Add("Employers_address2_");
            _payerFields.Add("Employers_city_");
            _payerFields.Add("Employers_state_");
            _payerFields.Add("Employers_country_");
            _payerFields.Add("Employers_code_");
            _payerFields.Add("Employers_phone_");
            _payerFields.Add("Employers_email_");
            _formErrors.Add(Validators.IsRequired(this.Employees_SSN_, "Employees_SSN_"));
            _recipientFields.Add("Employees_SSN_");
            _recipientFields.Add("Employees_first_");
            _recipientFields.Add("Initiat_");
            _recipientFields.Add("Employees_last_");
            _recipientFields.Add("Suff_");
            _recipientFields.Add("Employees_address1_");
            _recipientFields.Add("Employees_address2_");
            _formErrors.Add(Validators.IsRequired(this.Employees_city_, "Employees_city_"));
            _recipientFields.Add("Employees_city_");
            _recipientFields.Add("Employees_state_");
            _formErrors.Add(Validators.IsRequired(this.Employees_country_, "Employees_country_"));
            _recipientFields.Add("Employees_country_");
            _recipientFields.Add("Employees_code_");
            _recipientFields.Add("Employees_phone_");
            _recipientFields.Add("Employees_email_");
            // Runs payer checks, then recipient checks, then form-level checks. All of them add to
            // _formErrors, which is read only after the last one.
            IFireFormPayer payer = this;
            if (payer != null)
                this.PayerValidation(payer);

            IFireFormRecipient recipient = this;
            if (recipient != null)
                this.RecipientValidation(recipient);

            this.FormValidation();

            var isValid = true;
            var isPayerValid = true;
            var isRecipientValid = true;
            var json = new List<string>();
            var formAllErrors = new HashSet<string>();

            // Only failed results count, and they are grouped by Field, so each field name yields
            // one JSON key however many checks failed on it.
            var errorGroups = _formErrors.Where(vr => !vr.IsValid).GroupBy(vr => vr.Field, (field, validators) => new { field, validators = validators.ToList() });

            foreach (var error in errorGroups)
            {
                isValid = false;
                var fieldMessages = new List<string>();
                // The Contains test keeps each message once per field. The HashSet gathers the
                // messages once across the whole form. For example, two failures on
                // Employees_city_ with messages "A" and "B" give the entry
                // "Employees_city_":"A|B".
                foreach (var item in error.validators.Distinct())
                {
                    if (!fieldMessages.Contains(item.Message))
                        fieldMessages.Add(item.Message);
                    formAllErrors.Add(item.Message);
                }
                var fieldErrors = string.Join("|", fieldMessages);
                // A field can clear both flags only if it is in both lists. A field in neither
                // list, such as one checked only by form validation, clears neither flag but still
                // makes isValid false.
                if (_payerFields.Contains(error.field))
                    isPayerValid = false;
                if (_recipientFields.Contains(error.field))
                    isRecipientValid = false;

                json.Add($"\"{error.field}\":\"{fieldErrors}\"");
            }

            // The party flags are added only when false; a missing key means that side had no
            // failures.
            if (!isPayerValid)
                json.Add($"\"{"isPayerValid"}\":\"{"false"}\"");

            if (!isRecipientValid)
                json.Add($"\"{"isRecipientValid"}\":\"{"false"}\"");

            // The "form" entry repeats every distinct message from all fields, joined with "|",
            // and is left out when nothing failed.
            var allErrors = string.Join("|", formAllErrors);
            if (allErrors.Length > 0)
                json.Add($"\"{"form"}\":\"{allErrors}\"");

            // With no failures, isValid stays true and the text is "{" and "}" with two spaces
            // between them.
            return new ValidationResult(Id, isValid, "{ " + string.Join(", ", json) + " }");
        }
    }
}
