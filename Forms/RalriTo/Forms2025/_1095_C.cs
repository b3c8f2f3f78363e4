/*
 * Holds one 1095-C statement as flat nullable properties, checks its employer and employee data,
 * and flattens every value into named print fields. The employer and employee properties are also
 * exposed through explicit IFireFormPayer and IFireFormRecipient implementations. The rule passes
 * read values through those views, and PayerToField and RecipientToField turn each interface
 * member back into the property name that an error is filed under. Validate is the entry point: it
 * resets the shared error list, fills the payer and recipient name sets, runs the rule passes
 * through ValidateTrue, then folds the failures into a JSON-like string keyed by the same names
 * that ToFieldData prints before its "#". The error list and the name sets live on the instance,
 * so every call to Validate on one object shares them.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using FireFormInterfaces;
using FireFormInterfaces.Forms2025;
using FireFormValidations;
using LanviLor;

namespace RalriTo.Forms2025
{
    /// <summary>
    /// One 2025 1095-C statement. Part I: the employee (boxes 1 to 6, the recipient), the
    /// employee's age on January 1 and the plan start month, and the applicable large employer
    /// member (boxes 7 to 13, the payer). Part II: lines 14 to 17 for all 12 months and each month.
    /// Part III: the self-insured box and the covered individuals of lines 18 to 23, each with name,
    /// SSN or other TIN, date of birth, all 12 months and the months of coverage.
    /// </summary>
    [FormYear(2025)]
    [FormType("1095-C")]
    [DataObject]
    public class _1095_C : I_1095_C, IId, IFormValidation, IFireFormPayer, IFireFormRecipient
    {
        /// <summary>
        /// Every ValidatorResult added by the rule passes lands here. Validate clears the list
        /// before it runs the rules, so afterwards it holds only the latest run's results. It is
        /// not cleared again after Validate returns.
        /// </summary>
        private List<ValidatorResult> _formErrors = new List<ValidatorResult>();
        /// <summary>
        /// Employer property names that payer rules report under; Validate sets isPayerValid to
        /// false when a failing field is found here. Validate adds to it on every call and never
        /// clears it, but adding a name already present changes nothing, so after the first run it
        /// keeps the same ten names.
        /// </summary>
        private HashSet<string> _payerFields = new HashSet<string>();
        /// <summary>
        /// Employee property names that recipient rules report under, used the same way for
        /// isRecipientValid. It holds thirteen names after any run, for the same reason the payer
        /// set holds ten.
        /// </summary>
        private HashSet<string> _recipientFields = new HashSet<string>();

        /// <summary>
        /// Employee and employer are US addresses unless told otherwise, as in the other forms.
        /// </summary>
        public _1095_C()
        {
            // These defaults steer validation. The payer country rule accepts only "US". The
            // recipient State code and ZIP format checks run only when Country equals "US". The
            // strict phone pattern runs for "US", "CA" or empty. So a new form gets the US checks
            // until a caller changes the country.
            Employees_country_ = "US";
            Employers_country_ = "US";
        }

        /// <summary>
        /// Id is copied unchanged into the ValidationResult that Validate returns, so a caller can
        /// match the result to this record.
        /// </summary>
        public long Id { get; set; }
        /// <summary>
        /// VOID_ and CORRECTED_ are nullable flags that ToFieldData passes on as FieldDataBool. No
        /// rule in this class reads them.
        /// </summary>
        public bool? VOID_ { get; set; }
        public bool? CORRECTED_ { get; set; }
        /// <summary>
        /// The employee name fields back the recipient view. The first name is only pattern-checked
        /// when filled, while the last name must be filled and is then also pattern-checked.
        /// </summary>
        public string Employees_first_name_ { get; set; }
        public string Employees_middle_initial_ { get; set; }
        public string Employees_last_name_ { get; set; }
        public string Employees_suffix_ { get; set; }
        /// <summary>
        /// Employees_SSN_ is the recipient TinNumber. RecipientValidation requires it unless this
        /// object is I_1095_B, and applies no format pattern to it.
        /// </summary>
        public string Employees_SSN_ { get; set; }
        public string Employees_street_address_ { get; set; }
        public string Employees_street_address2_ { get; set; }
        public string Employees_city_ { get; set; }
        public string Employees_state_ { get; set; }
        /// <summary>
        /// The employee country chooses between recipient rule sets. With "US", the state code list
        /// and the ZIP pattern apply. With "US", "CA" or empty, the strict phone pattern applies.
        /// Any other value, or an empty one, gets the looser international phone pattern.
        /// </summary>
        public string Employees_country_ { get; set; }
        public string Employees_ZIP_code_ { get; set; }
        public string Employees_phone_ { get; set; }
        public string Employees_email_ { get; set; }
        /// <summary>
        /// The age is a nullable int, printed through FieldDataInt. The plan start month is kept as
        /// text. Neither is read by any rule here.
        /// </summary>
        public int? Employees_age_ { get; set; }
        public string Plan_start_month_ { get; set; }
        public string Employers_name_ { get; set; }
        /// <summary>
        /// Employers_EIN_ is the payer TinNumber; the payer rules only check that it is not empty.
        /// </summary>
        public string Employers_EIN_ { get; set; }
        public string Employers_street_address_ { get; set; }
        public string Employers_street_address2_ { get; set; }
        /// <summary>
        /// Employers_contact_telephone_ is the payer PhoneNumber. It takes both the general phone
        /// format rule and the I_1095_C rule that requires a value, so an empty number fails
        /// validation for this form.
        /// </summary>
        public string Employers_contact_telephone_ { get; set; }
        public string Employers_city_ { get; set; }
        public string Employers_state_ { get; set; }
        /// <summary>
        /// The payer country rule accepts only "US", so changing the constructor default to another
        /// value makes validation fail.
        /// </summary>
        public string Employers_country_ { get; set; }
        public string Employers_ZIP_code_ { get; set; }
        public string Employers_email_ { get; set; }

        public string Offer_of_coverage_All_12_months_ { get; set; }
        public string Offer_of_coverage_Jan_ { get; set; }
        public string Offer_of_coverage_Feb_ { get; set; }
        public string Offer_of_coverage_Mar_ { get; set; }
        public string Offer_of_coverage_Apr_ { get; set; }
        public string Offer_of_coverage_May_ { get; set; }
        public string Offer_of_coverage_Jun_ { get; set; }
        public string Offer_of_coverage_Jul_ { get; set; }
        public string Offer_of_coverage_Aug_ { get; set; }
        public string Offer_of_coverage_Sep_ { get; set; }
        public string Offer_of_coverage_Oct_ { get; set; }
        public string Offer_of_coverage_Nov_ { get; set; }
        public string Offer_of_coverage_Dec_ { get; set; }
        public decimal? Employee_required_contribution_All_12_months_ { get; set; }
        public decimal? Employee_required_contribution_Jan_ { get; set; }
        public decimal? Employee_required_contribution_Feb_ { get; set; }
        public decimal? Employee_required_contribution_Mar_ { get; set; }
        public decimal? Employee_required_contribution_Apr_ { get; set; }
        public decimal? Employee_required_contribution_May_ { get; set; }
        public decimal? Employee_required_contribution_Jun_ { get; set; }
        public decimal? Employee_required_contribution_Jul_ { get; set; }
        public decimal? Employee_required_contribution_Aug_ { get; set; }
        public decimal? Employee_required_contribution_Sep_ { get; set; }
        public decimal? Employee_required_contribution_Oct_ { get; set; }
        public decimal? Employee_required_contribution_Nov_ { get; set; }
        public decimal? Employee_required_contribution_Dec_ { get; set; }
        public string Safe_harbor_code_All_12_months_ { get; set; }
        public string Safe_harbor_code_Jan_ { get; set; }
        public string Safe_harbor_code_Feb_ { get; set; }
        public string Safe_harbor_code_Mar_ { get; set; }
        public string Safe_harbor_code_Apr_ { get; set; }
        public string Safe_harbor_code_May_ { get; set; }
        public string Safe_harbor_code_Jun_ { get; set; }
        public string Safe_harbor_code_Jul_ { get; set; }
        public string Safe_harbor_code_Aug_ { get; set; }
        public string Safe_harbor_code_Sep_ { get; set; }
        public string Safe_harbor_code_Oct_ { get; set; }
        public string Safe_harbor_code_Nov_ { get; set; }
        public string Safe_harbor_code_Dec_ { get; set; }
        public string ZIP_code_All_12_months_ { get; set; }
        public string ZIP_code_Jan_ { get; set; }
        public string ZIP_code_Feb_ { get; set; }
        public string ZIP_code_Mar_ { get; set; }
        public string ZIP_code_Apr_ { get; set; }
        public string ZIP_code_May_ { get; set; }
        public string ZIP_code_Jun_ { get; set; }
        public string ZIP_code_Jul_ { get; set; }
        public string ZIP_code_Aug_ { get; set; }
        public string ZIP_code_Sep_ { get; set; }
        public string ZIP_code_Oct_ { get; set; }
        public string ZIP_code_Nov_ { get; set; }
        public string ZIP_code_Dec_ { get; set; }

        /// <summary>
        /// Self-insured flag for Part III, passed to ToFieldData as a FieldDataBool.
        /// </summary>
        public bool? Self_insured_coverage_ { get; set; }
        public string Covered_First_name_18 { get; set; }
        public string Covered_Middle_initial_18 { get; set; }
        public string Covered_Last_name_18 { get; set; }
        public string Covered_Suffix_18 { get; set; }
        public string Covered_SSN_TIN_18 { get; set; }
        public DateTime? Covered_DOB_18 { get; set; }
        public bool? Covered_All_12_months_18 { get; set; }
        public bool? Covered_Jan_18 { get; set; }
        public bool? Covered_Feb_18 { get; set; }
        public bool? Covered_Mar_18 { get; set; }
        public bool? Covered_Apr_18 { get; set; }
        public bool? Covered_May_18 { get; set; }
        public bool? Covered_Jun_18 { get; set; }
        public bool? Covered_Jul_18 { get; set; }
        public bool? Covered_Aug_18 { get; set; }
        public bool? Covered_Sep_18 { get; set; }
        public bool? Covered_Oct_18 { get; set; }
        public bool? Covered_Nov_18 { get; set; }
        public bool? Covered_Dec_18 { get; set; }
        public string Covered_First_name_19 { get; set; }
        public string Covered_Middle_initial_19 { get; set; }
        public string Covered_Last_name_19 { get; set; }
        public string Covered_Suffix_19 { get; set; }
        public string Covered_SSN_TIN_19 { get; set; }
        public DateTime? Covered_DOB_19 { get; set; }
        public bool? Covered_All_12_months_19 { get; set; }
        public bool? Covered_Jan_19 { get; set; }
        public bool? Covered_Feb_19 { get; set; }
        public bool? Covered_Mar_19 { get; set; }
        public bool? Covered_Apr_19 { get; set; }
        public bool? Covered_May_19 { get; set; }
        public bool? Covered_Jun_19 { get; set; }
        public bool? Covered_Jul_19 { get; set; }
        public bool? Covered_Aug_19 { get; set; }
        public bool? Covered_Sep_19 { get; set; }
        public bool? Covered_Oct_19 { get; set; }
        public bool? Covered_Nov_19 { get; set; }
        public bool? Covered_Dec_19 { get; set; }
        public string Covered_First_name_20 { get; set; }
        public string Covered_Middle_initial_20 { get; set; }
        public string Covered_Last_name_20 { get; set; }
        public string Covered_Suffix_20 { get; set; }
        public string Covered_SSN_TIN_20 { get; set; }
        public DateTime? Covered_DOB_20 { get; set; }
        public bool? Covered_All_12_months_20 { get; set; }
        public bool? Covered_Jan_20 { get; set; }
        public bool? Covered_Feb_20 { get; set; }
        public bool? Covered_Mar_20 { get; set; }
        public bool? Covered_Apr_20 { get; set; }
        public bool? Covered_May_20 { get; set; }
        public bool? Covered_Jun_20 { get; set; }
        public bool? Covered_Jul_20 { get; set; }
        public bool? Covered_Aug_20 { get; set; }
        public bool? Covered_Sep_20 { get; set; }
        public bool? Covered_Oct_20 { get; set; }
        public bool? Covered_Nov_20 { get; set; }
        public bool? Covered_Dec_20 { get; set; }
        public string Covered_First_name_21 { get; set; }
        public string Covered_Middle_initial_21 { get; set; }
        public string Covered_Last_name_21 { get; set; }
        public string Covered_Suffix_21 { get; set; }
        public string Covered_SSN_TIN_21 { get; set; }
        public DateTime? Covered_DOB_21 { get; set; }
        public bool? Covered_All_12_months_21 { get; set; }
        public bool? Covered_Jan_21 { get; set; }
        public bool? Covered_Feb_21 { get; set; }
        public bool? Covered_Mar_21 { get; set; }
        public bool? Covered_Apr_21 { get; set; }
        public bool? Covered_May_21 { get; set; }
        public bool? Covered_Jun_21 { get; set; }
        public bool? Covered_Jul_21 { get; set; }
        public bool? Covered_Aug_21 { get; set; }
        public bool? Covered_Sep_21 { get; set; }
        public bool? Covered_Oct_21 { get; set; }
        public bool? Covered_Nov_21 { get; set; }
        public bool? Covered_Dec_21 { get; set; }
        public string Covered_First_name_22 { get; set; }
        public string Covered_Middle_initial_22 { get; set; }
        public string Covered_Last_name_22 { get; set; }
        public string Covered_Suffix_22 { get; set; }
        public string Covered_SSN_TIN_22 { get; set; }
        public DateTime? Covered_DOB_22 { get; set; }
        public bool? Covered_All_12_months_22 { get; set; }
        public bool? Covered_Jan_22 { get; set; }
        public bool? Covered_Feb_22 { get; set; }
        public bool? Covered_Mar_22 { get; set; }
        public bool? Covered_Apr_22 { get; set; }
        public bool? Covered_May_22 { get; set; }
        public bool? Covered_Jun_22 { get; set; }
        public bool? Covered_Jul_22 { get; set; }
        public bool? Covered_Aug_22 { get; set; }
        public bool? Covered_Sep_22 { get; set; }
        public bool? Covered_Oct_22 { get; set; }
        public bool? Covered_Nov_22 { get; set; }
        public bool? Covered_Dec_22 { get; set; }
        public string Covered_First_name_23 { get; set; }
        public string Covered_Middle_initial_23 { get; set; }
        public string Covered_Last_name_23 { get; set; }
        public string Covered_Suffix_23 { get; set; }
        public string Covered_SSN_TIN_23 { get; set; }
        public DateTime? Covered_DOB_23 { get; set; }
        public bool? Covered_All_12_months_23 { get; set; }
        public bool? Covered_Jan_23 { get; set; }
        public bool? Covered_Feb_23 { get; set; }
        public bool? Covered_Mar_23 { get; set; }
        public bool? Covered_Apr_23 { get; set; }
        public bool? Covered_May_23 { get; set; }
        public bool? Covered_Jun_23 { get; set; }
        public bool? Covered_Jul_23 { get; set; }
        public bool? Covered_Aug_23 { get; set; }
        public bool? Covered_Sep_23 { get; set; }
        public bool? Covered_Oct_23 { get; set; }
        public bool? Covered_Nov_23 { get; set; }
        public bool? Covered_Dec_23 { get; set; }

        /// <summary>
        /// Computed on every read from the employee's current city, state, ZIP and country, so it
        /// always reflects the latest values and stores nothing. ToFieldData reads it as its
        /// second-to-last entry.
        /// </summary>
        public string Employees_city_state_country_zip_ => new CityStateZipCountryFormatter { City = Employees_city_, State = Employees_state_, Zip = Employees_ZIP_code_, Country = Employees_country_ }.Format();
        /// <summary>
        /// The employer's combined line, built the same way from the employer properties and
        /// printed as the last entry of ToFieldData.
        /// </summary>
        public string Employers_city_state_country_zip_ => new CityStateZipCountryFormatter { City = Employers_city_, State = Employers_state_, Zip = Employers_ZIP_code_, Country = Employers_country_ }.Format();

        /// <summary>
        /// Explicit payer view over the employer properties. Getting or setting through
        /// IFireFormPayer reads and writes the same backing properties, so PayerValidation checks
        /// the form's own values. Each member here must map to the same property that PayerToField
        /// returns for its name; otherwise an error would be filed under a field other than the one
        /// holding the checked value.
        /// </summary>
        string IFireFormPayer.TinNumber { get => Employers_EIN_; set => Employers_EIN_ = value; }
        string IFireFormPayer.Name { get => Employers_name_; set => Employers_name_ = value; }
        string IFireFormPayer.StreetAddress { get => Employers_street_address_; set => Employers_street_address_ = value; }
        string IFireFormPayer.StreetAddress2 { get => Employers_street_address2_; set => Employers_street_address2_ = value; }
        string IFireFormPayer.City { get => Employers_city_; set => Employers_city_ = value; }
        string IFireFormPayer.State { get => Employers_state_; set => Employers_state_ = value; }
        string IFireFormPayer.PostalCode { get => Employers_ZIP_code_; set => Employers_ZIP_code_ = value; }
        string IFireFormPayer.Country { get => Employers_country_; set => Employers_country_ = value; }
        /// <summary>
        /// The payer PhoneNumber is the contact telephone property, so both the format rule and the
        /// required-phone rule report under Employers_contact_telephone_.
        /// </summary>
        string IFireFormPayer.PhoneNumber { get => Employers_contact_telephone_; set => Employers_contact_telephone_ = value; }
        string IFireFormPayer.Email { get => Employers_email_; set => Employers_email_ = value; }

        /// <summary>
        /// Explicit recipient view over the employee properties, under the same pairing rule with
        /// RecipientToField as the payer view has with PayerToField.
        /// </summary>
        string IFireFormRecipient.TinNumber { get => Employees_SSN_; set => Employees_SSN_ = value; }
        string IFireFormRecipient.FirstName { get => Employees_first_name_; set => Employees_first_name_ = value; }
        /// <summary>
        /// The recipient MiddleName maps onto the single middle-initial property, so the MiddleName
        /// rule checks Employees_middle_initial_.
        /// </summary>
        string IFireFormRecipient.MiddleName { get => Employees_middle_initial_; set => Employees_middle_initial_ = value; }
        string IFireFormRecipient.LastName { get => Employees_last_name_; set => Employees_last_name_ = value; }
        string IFireFormRecipient.Suffix { get => Employees_suffix_; set => Employees_suffix_ = value; }
        string IFireFormRecipient.StreetAddress1 { get => Employees_street_address_; set => Employees_street_address_ = value; }
        string IFireFormRecipient.StreetAddress2 { get => Employees_street_address2_; set => Employees_street_address2_ = value; }
        string IFireFormRecipient.City { get => Employees_city_; set => Employees_city_ = value; }
        string IFireFormRecipient.State { get => Employees_state_; set => Employees_state_ = value; }
        string IFireFormRecipient.PostalCode { get => Employees_ZIP_code_; set => Employees_ZIP_code_ = value; }
        string IFireFormRecipient.Country { get => Employees_country_; set => Employees_country_ = value; }
        /// <summary>
        /// The recipient PhoneNumber maps to Employees_phone_, which the two phone patterns in
        /// RecipientValidation check.
        /// </summary>
        string IFireFormRecipient.PhoneNumber { get => Employees_phone_; set => Employees_phone_ = value; }
        string IFireFormRecipient.Email { get => Employees_email_; set => Employees_email_ = value; }

        /// <summary>
        /// Maps a payer member name to the employer's field name; unknown names give an empty string.
        /// </summary>
        private string PayerToField(string payerFieldName)
        {
            // The case labels are IFireFormPayer member names written as strings. The results come
            // from nameof, so renaming an employer property updates the error field name, but
            // renaming an interface member does not update its case label.
            switch (payerFieldName)
            {
                case "TinNumber": return nameof(Employers_EIN_);
                case "Name": return nameof(Employers_name_);
                case "StreetAddress": return nameof(Employers_street_address_);
                case "StreetAddress2": return nameof(Employers_street_address2_);
                case "City": return nameof(Employers_city_);
                case "State": return nameof(Employers_state_);
                case "PostalCode": return nameof(Employers_ZIP_code_);
                case "Country": return nameof(Employers_country_);
                case "PhoneNumber": return nameof(Employers_contact_telephone_);
                case "Email": return nameof(Employers_email_);
            }
            // Validate and PayerValidation only pass names that have a case above, so this empty
            // result never reaches _payerFields in the shown calls.
            return "";
        }

        /// <summary>
        /// Maps a recipient member name to the employee's field name; unknown names give an empty
        /// string.
        /// </summary>
        private string RecipientToField(string recipientFieldName)
        {
            // Same scheme for IFireFormRecipient; the keys StreetAddress1 and MiddleName differ
            // from the payer side's StreetAddress and its lack of a middle name.
            switch (recipientFieldName)
            {
                case "TinNumber": return nameof(Employees_SSN_);
                case "FirstName": return nameof(Employees_first_name_);
                case "MiddleName": return nameof(Employees_middle_initial_);
                case "LastName": return nameof(Employees_last_name_);
                case "Suffix": return nameof(Employees_suffix_);
                case "StreetAddress1": return nameof(Employees_street_address_);
                case "StreetAddress2": return nameof(Employees_street_address2_);
                case "City": return nameof(Employees_city_);
                case "State": return nameof(Employees_state_);
                case "PostalCode": return nameof(Employees_ZIP_code_);
                case "Country": return nameof(Employees_country_);
                case "PhoneNumber": return nameof(Employees_phone_);
                case "Email": return nameof(Employees_email_);
            }
            // Only the names listed in Validate and RecipientValidation reach this method, and
            // each has a case, so this empty result is not produced by those calls.
            return "";
        }

        /// <summary>
        /// Runs the payer rules on the employer, the recipient rules on the employee and the form
        /// rules, then returns the Id, whether all passed, and a JSON-like text naming each failing
        /// field with its messages joined by "|", the isPayerValid/isRecipientValid flags of a failed
        /// side, and all messages under "form".
        /// </summary>
        public ValidationResult Validate()
        {
            // Clearing first keeps an earlier run's results out of this run's grouping and flags.
            _formErrors.Clear();
            // Converts the ten payer member names into the property names the payer rules file
            // under, so a failing field can be recognised as belonging to the employer.
            foreach (var name in new[] { "TinNumber", "Name", "StreetAddress", "StreetAddress2", "City", "State", "PostalCode", "Country", "PhoneNumber", "Email" })
            {
                _payerFields.Add(PayerToField(name));
            }
            // Converts the thirteen recipient member names in the same way for the employee side.
            foreach (var name in new[] { "TinNumber", "FirstName", "MiddleName", "LastName", "Suffix", "StreetAddress1", "StreetAddress2", "City", "State", "PostalCode", "Country", "PhoneNumber", "Email" })
            {
                _recipientFields.Add(RecipientToField(name));
            }

            // The passes append to _formErrors in this order. GroupBy keeps the order in which
            // each field first appears, so employer fields come before employee fields in the
            // output text.
            PayerValidation(this);
            RecipientValidation(this);
            FormValidation();

            // All three flags start true and only ever flip to false; isValid stays true exactly
            // when the loop below finds no group.
            var isValid = true;
            var isPayerValid = true;
            var isRecipientValid = true;
            var json = new List<string>();
            // A HashSet, so a message shared by several fields, such as "This field is required.",
            // appears only once in the "form" entry.
            var formAllErrors = new HashSet<string>();
            // Keeps the failing results and groups them by field name. For example, an empty EIN
            // and an empty employer name give two groups, "Employers_EIN_" and "Employers_name_",
            // each holding one result.
            var errorGroups = _formErrors.Where(vr => !vr.IsValid).GroupBy(vr => vr.Field, (field, validators) => new { field, validators = validators.ToList() });
            foreach (var error in errorGroups)
            {
                isValid = false;
                var fieldErrors = new List<string>();
                // How Distinct compares results depends on ValidatorResult equality. The Contains
                // check still keeps each message once per field. For example, with an empty
                // recipient country and the phone "abc", both phone rules fail with the same
                // message under Employees_phone_, but the message is listed once.
                foreach (var item in error.validators.Distinct())
                {
                    if (!fieldErrors.Contains(item.Message))
                        fieldErrors.Add(item.Message);
                    formAllErrors.Add(item.Message);
                }
                // Employer and employee property names never coincide (Employers_ versus
                // Employees_), so each group clears at most one of the two side flags.
                if (_payerFields.Contains(error.field))
                    isPayerValid = false;
                if (_recipientFields.Contains(error.field))
                    isRecipientValid = false;
                // Adds one pair per failing field, with its messages joined by "|". For example,
                // "Employers_name_":"Payer name may only contain A-Z, 0-9, hyphens, apostrophes,
                // period, comma, and ampersand.".
                json.Add($"\"{error.field}\":\"{string.Join("|", fieldErrors)}\"");
            }
            // Each side flag is written only when that side failed, so a clean side adds no key at
            // all.
            if (!isPayerValid)
                json.Add("\"isPayerValid\":\"false\"");
            if (!isRecipientValid)
                json.Add("\"isRecipientValid\":\"false\"");
            // Joins every distinct message from all fields with "|". When nothing failed, the join
            // is empty and no "form" key is added.
            var allErrors = string.Join("|", formAllErrors);
            if (allErrors.Length > 0)
                json.Add($"\"form\":\"{allErrors}\"");

            // Wraps the pairs in braces, separated by ", ". With no errors the text is "{  }",
            // with two spaces, and isValid is true. With an empty EIN only, it is {
            // "Employers_EIN_":"This field is required.", "isPayerValid":"false", "form":"This
            // field is required." }.
            return new ValidationResult(Id, isValid, "{ " + string.Join(", ", json) + " }");
        }

        private void FormValidation()
        {
        }

        /// <summary>
        /// Each ValidateTrue call gets a condition that is true when the value fails, plus the
        /// employer property name to file the message under. The format checks begin with
        /// !IsEmpty(), so on one field either the required message or the format message fires,
        /// never both. Because &amp;&amp; short-circuits, Trim and IsMatch run only after IsEmpty
        /// has returned false.
        /// </summary>
        private void PayerValidation(IFireFormPayer payer)
        {
            this.ValidateTrue(payer.TinNumber.IsEmpty(),
                "This field is required.", PayerToField("TinNumber"));

            this.ValidateTrue(payer.Name.IsEmpty(),
                "This field is required.", PayerToField("Name"));
            // Name pattern: letters, digits, comma, period, ampersand, apostrophe, hyphen and
            // space. For example, "Smith & Sons, Inc." passes and "Smith #2" fails.
            this.ValidateTrue(
            !payer.Name.IsEmpty() && !payer.Name.IsMatch(@"^[a-zA-Z0-9,.&'\- ]*$|^$"),
            "Payer name may only contain A-Z, 0-9, hyphens, apostrophes, period, comma, and ampersand.",
             PayerToField("Name"));
            this.ValidateTrue(payer.StreetAddress.IsEmpty(),
                "This field is required.", PayerToField("StreetAddress"));
                    // Fails when the trimmed address is made only of zeros. For example, "000" or
                    // " 0 " fail, while "100 Main St" passes.
                    this.ValidateTrue(
            !payer.StreetAddress.IsEmpty() && payer.StreetAddress.Trim().IsMatch(@"^[0]+$"),
            "Please enter a valid Address.",
             PayerToField("StreetAddress"));
            this.ValidateTrue(
                payer.Country.IsEmpty(),
                "This field is required.", PayerToField("Country"));
            // The payer country must match "US" exactly. Any other filled value fails here, even
            // though the recipient side accepts many country codes.
            this.ValidateTrue(
            !payer.Country.IsEmpty() &&
            !payer.Country.IsMatch(@"^(US)$"),
            "Only US is accepted for Payer country.",

                 PayerToField("Country"));
            this.ValidateTrue(
                payer.State.IsEmpty(),
                "This field is required.", PayerToField("State"));
            // The state must be one of the two-letter codes listed in the pattern. For example,
            // "TX" passes and "XX" fails. For the payer, this check does not depend on the
            // country.
            this.ValidateTrue(
                !payer.State.IsEmpty() &&
                !payer.State.IsMatch(
                    @"^(AL|AK|AZ|AR|CA|CO|CT|DE|DC|FL|GA|HI|ID|IL|IN|IA|KS|KY|LA|ME|MD|MA|MI|MN|MS|MO|MT|NE|NV|NH|NJ|NM|NY|NC|ND|OH|OK|OR|PA|RI|SC|SD|TN|TX|UT|VT|VA|WA|WV|WI|WY|AS|GU|PR|VI|AA|AE|AP|FM|MP|MH|PW)$"),
                "Please enter a valid state code.", PayerToField("State"));
            this.ValidateTrue(payer.City.IsEmpty(),
                "This field is required.", PayerToField("City"));
            // Same character set as the name pattern, tested on the trimmed city. For example,
            // "St. Louis" passes and "City 9!" fails.
            this.ValidateTrue(
            !payer.City.IsEmpty()  && !payer.City.Trim().IsMatch(@"^[a-zA-Z0-9,.&'\- ]*$|^$"),
             "Please enter a valid City.",
            PayerToField("City"));
            this.ValidateTrue(payer.PostalCode.IsEmpty(),
                "This field is required.", PayerToField("PostalCode"));

            // The ZIP format check is skipped only when this object is also I_1042_S; the required
            // check above runs either way.
            if (!(this is I_1042_S))
            {
                // Accepts five digits, nine digits, or five digits, a hyphen and four digits. For
                // example, "12345", "123456789" and "12345-6789" pass; "1234" and "12345 6789"
                // fail.
                this.ValidateTrue(!payer.PostalCode.IsEmpty() &&
                !payer.PostalCode.IsMatch(@"^(\d{5})$|^(\d{9})$|^(\d{5})-(\d{4})$"),
                "Please enter a valid ZIP code.", PayerToField("PostalCode"));
            }

            // Runs only when the payer country is empty, "US" or "CA". The lookaheads reject the
            // all-same-digit numbers from 111 through 999, the two sequential runs written in the
            // pattern, area code 000 and exchange 000. The rest allows optional parentheses,
            // hyphens and spaces around a 3-3-4 digit layout. For example, "(212) 555-1234" and
            // "2125551234" pass; "555-555-5555" and "000-123-4567" fail.
            this.ValidateTrue(!payer.PhoneNumber.IsEmpty() &&
            (payer.Country.IsEmpty() || payer.Country.IsEqual("US") || payer.Country.IsEqual("CA")) &&
                !payer.PhoneNumber.IsMatch(
                    @"^(?!\(?111\)?-? *(111)-? *-?(1111))(?!\(?222\)?-? *(222)-? *-?(2222))(?!\(?333\)?-? *(333)-? *-?(3333))(?!\(?444\)?-? *(444)-? *-?(4444))(?!\(?555\)?-? *(555)-? *-?(5555))(?!\(?666\)?-? *(666)-? *-?(6666))(?!\(?777\)?-? *(777)-? *-?(7777))(?!\(?888\)?-? *(888)-? *-?(8888))(?!\(?999\)?-? *(999)-? *-?(9999))(?!\(?987\)?-? *(654)-? *-?(3210))(?!\(?123\)?-? *(456)-? *-?(7890))(?!\(?000\)?)\(?\d{3}\)?-? *(?!000)\d{3}-? *-?\d{4}$"),
                "Please enter a valid phone number.", PayerToField("PhoneNumber"));            

            this.ValidateTrue(!payer.Email.IsEmpty() &&
                !payer.Email.IsMatch(@"^.+@[a-zA-Z0-9-]+\.[a-zA-Z0-9-.]+$"),
                "Please enter a valid email.", PayerToField("Email"));

            // From here on, each block requires a payer phone for particular form interfaces and
            // uses that form's wording; a block applies only when this object is that interface.
            // The format rule above needs a filled value and these need an empty one, so the two
            // never both fire.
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
            // This class declares I_1095_C, so this rule applies to it: an empty
            // Employers_contact_telephone_ gets this message.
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
        /// Checks the employee through the IFireFormRecipient view. Unlike the payer side, the
        /// employee may live outside the US. Several rules therefore test the country first, and
        /// the phone number is checked by one of two patterns depending on the country.
        /// </summary>
        private void RecipientValidation(IFireFormRecipient recipient)
        {
            // The TIN requirement is skipped only for I_1095_B objects. The unbraced if covers
            // just this one call, so every rule below runs regardless.
            if (!(this is I_1095_B))
            this.ValidateTrue(recipient.TinNumber.IsEmpty(),
                "This field is required.", RecipientToField("TinNumber"));
            // The first name may be empty; when filled, it must use the same character set as the
            // payer name.
            this.ValidateTrue(
            !recipient.FirstName.IsEmpty() && !recipient.FirstName.IsMatch(@"^[a-zA-Z0-9,.&'\- ]*$|^$"),
            "Recipient first name may only contain A-Z, 0-9, hyphens, apostrophes, period, comma, and ampersand.",
            RecipientToField("FirstName"));
            // The last name is required, and the following rule then checks its characters.
            this.ValidateTrue(recipient.LastName.IsEmpty(),
                "This field is required.", RecipientToField("LastName"));
            this.ValidateTrue(
            !recipient.LastName.IsEmpty() && !recipient.LastName.IsMatch(@"^[a-zA-Z0-9,.&'\- ]*$|^$"),
             "Recipient last name may only contain A-Z, 0-9, hyphens, apostrophes, period, comma, and ampersand.",
            RecipientToField("LastName"));
            // Letters only, with no length limit in the pattern. For example, "J" passes and "J."
            // fails; an empty value is accepted.
            this.ValidateTrue(
            !recipient.MiddleName.IsEmpty() && !recipient.MiddleName.IsMatch(@"^[a-zA-Z]*$|^$"),
            "Recipient's Middle Initial may only contain 1 alpha character.",
             RecipientToField("MiddleName"));
            this.ValidateTrue(
            !recipient.Suffix.IsEmpty() && !recipient.Suffix.IsMatch(@"^[a-zA-Z0-9,.&'\- ]*$|^$"),
             "Recipient suffix may only contain A-Z, 0-9, hyphens, apostrophes, period, comma, and ampersand.",
            RecipientToField("Suffix"));
            this.ValidateTrue(recipient.StreetAddress1.IsEmpty(),
                "This field is required.", RecipientToField("StreetAddress1"));
            // Same all-zeros rule as the payer street address, applied to the trimmed first
            // address line.
            this.ValidateTrue(
            !recipient.StreetAddress1.IsEmpty() && recipient.StreetAddress1.Trim().IsMatch(@"^[0]+$"),
            "Please enter a valid Address.",
             RecipientToField("StreetAddress1"));
            this.ValidateTrue(
                recipient.Country.IsEmpty(),
                "This field is required.", RecipientToField("Country"));
            // The country must be one of the two-letter codes listed in the pattern. "US" and "CA"
            // are both in the list, so those values pass this check and then pick the US or
            // Canadian branches below.
            this.ValidateTrue(
           !recipient.Country.IsEmpty() &&
            !recipient.Country.IsMatch(
                        @"^(AF|AX|AL|AG|AQ|AN|AO|AV|AY|AC|AR|AM|AA|AT|AS|AU|AJ|BF|BA|FQ|BG|BB|BO|BE|BH|BN|BD|BT|BL|BK|BC|BV|BR|IO|VI|BX|BU|UV|BM|BY|CB|CM|CA|CV|CJ|CT|CD|CI|CH|KT|IP|CK|CO|CN|CF|CG|CW|CR|CS|IV|HR|CU|UC|CY|EZ|DA|DX|DJ|DO|DR|TT|EC|EG|ES|EK|ER|EN|ET|FK|FO|FM|FJ|FI|FR|FP|FS|GB|GA|GG|GM|GH|GI|GR|GL|GJ|GQ|GT|GK|GV|PU|GY|HA|HM|VT|HO|HK|HQ|HU|IC|IN|ID|IR|IZ|EI|IS|IT|JM|JN|JA|DQ|JE|JQ|JO|KZ|KE|KQ|KR|KN|KS|KV|KU|KG|LA|LG|LE|LT|LI|LY|LS|LH|LU|MC|MK|MA|MI|MY|MV|ML|MT|IM|RM|MR|MP|MF|MX|MQ|MD|MN|MG|MJ|MH|MO|MZ|WA|NR|BQ|NP|NL|NC|NZ|NU|NG|NI|NE|NF|CQ|NO|MU|OC|PK|PS|LQ|PM|PP|PF|PA|PE|RP|PC|PL|PO|RQ|QA|RO|RS|RW|TB|RN|WS|SM|TP|SA|SG|RI|SE|SL|SN|NN|LO|SI|BP|SO|SF|SX|SP|PG|CE|SH|SC|ST|SB|VC|SU|NS|SV|WZ|SW|SZ|SY|TW|TI|TZ|TH|TO|TL|TN|TD|TS|TU|TX|TK|TV|UG|UP|AE|UK|US|UY|UZ|NH|VE|VM|VQ|WQ|WF|WI|YM|ZA|ZI|OD)$"),
             "Please enter a valid country code.",
                 RecipientToField("Country"));
            // The state is required whatever the country; only the code-list check below depends
            // on the country being "US".
            this.ValidateTrue(
                recipient.State.IsEmpty(),
                "This field is required.", RecipientToField("State"));
            // The state code list applies only when the country equals "US". For example, Country
            // "CA" with State "ON" passes, while Country "US" with State "ON" fails.
            this.ValidateTrue(
            !recipient.Country.IsEmpty() && recipient.Country.IsEqual("US") && !recipient.State.IsEmpty() &&
            !recipient.State.IsMatch(
                    @"^(AL|AK|AZ|AR|CA|CO|CT|DE|DC|FL|GA|HI|ID|IL|IN|IA|KS|KY|LA|ME|MD|MA|MI|MN|MS|MO|MT|NE|NV|NH|NJ|NM|NY|NC|ND|OH|OK|OR|PA|RI|SC|SD|TN|TX|UT|VT|VA|WA|WV|WI|WY|AS|GU|PR|VI|AA|AE|AP|FM|MP|MH|PW)$"),
             "Please enter a valid state code.",
                 RecipientToField("State"));
            this.ValidateTrue(recipient.City.IsEmpty(),
                "This field is required.", RecipientToField("City"));
            // Same trimmed city pattern as on the payer side.
            this.ValidateTrue(
            !recipient.City.IsEmpty() && !recipient.City.Trim().IsMatch(@"^[a-zA-Z0-9,.&'\- ]*$|^$"),
             "Please enter a valid City.",
            RecipientToField("City"));
            this.ValidateTrue(recipient.PostalCode.IsEmpty(),
                "This field is required.", RecipientToField("PostalCode"));

            if (!(this is I_1042_S))
            {
                // Unlike the payer check, the ZIP format applies only when the country equals
                // "US". A non-US postal code such as "SW1A 1AA" therefore passes as long as it is
                // filled.
                this.ValidateTrue(!recipient.Country.IsEmpty() && recipient.Country.IsEqual("US") && !recipient.PostalCode.IsEmpty() &&
                !recipient.PostalCode.IsMatch(@"^(\d{5})$|^(\d{9})$|^(\d{5})-(\d{4})$"),
                "Please enter a valid ZIP code.", RecipientToField("PostalCode"));
            }

            // Uses the same strict pattern as the payer phone, for "US", "CA" or an empty country.
            this.ValidateTrue(!recipient.PhoneNumber.IsEmpty() &&
            (recipient.Country.IsEmpty() || recipient.Country.IsEqual("US") || recipient.Country.IsEqual("CA")) &&
                !recipient.PhoneNumber.IsMatch(
                    @"^(?!\(?111\)?-? *(111)-? *-?(1111))(?!\(?222\)?-? *(222)-? *-?(2222))(?!\(?333\)?-? *(333)-? *-?(3333))(?!\(?444\)?-? *(444)-? *-?(4444))(?!\(?555\)?-? *(555)-? *-?(5555))(?!\(?666\)?-? *(666)-? *-?(6666))(?!\(?777\)?-? *(777)-? *-?(7777))(?!\(?888\)?-? *(888)-? *-?(8888))(?!\(?999\)?-? *(999)-? *-?(9999))(?!\(?987\)?-? *(654)-? *-?(3210))(?!\(?123\)?-? *(456)-? *-?(7890))(?!\(?000\)?)\(?\d{3}\)?-? *(?!000)\d{3}-? *-?\d{4}$"),
                "Please enter a valid phone number.", RecipientToField("PhoneNumber"));

            // For other countries, accepts up to twenty characters of digits, spaces, parentheses
            // and hyphens, or a "+" followed by up to nineteen of them. For example, "+44 (20)
            // 1234-5678" passes and "ext. 12" fails. An empty country also reaches this check, so
            // such a number must satisfy both patterns.
            this.ValidateTrue(!recipient.PhoneNumber.IsEmpty() &&
            (recipient.Country.IsEmpty() || (!recipient.Country.IsEqual("US") && !recipient.Country.IsEqual("CA"))) &&
                !recipient.PhoneNumber.IsMatch(
                    @"^([+][\d\s\(\)-]{1,19}|[\d\s\(\)-]{1,20})$"),
                "Please enter a valid phone number.", RecipientToField("PhoneNumber"));


            // Same email pattern as the payer; an empty value is allowed.
            this.ValidateTrue(!recipient.Email.IsEmpty() &&
                !recipient.Email.IsMatch(@"^.+@[a-zA-Z0-9-]+\.[a-zA-Z0-9-.]+$"),
                "Please enter a valid email.",
                RecipientToField("Email"));
        }

        /// <summary>
        /// A true condition means the check failed: one failing result is added per given field
        /// name, and a false condition adds nothing. Every call in this class passes exactly one
        /// field.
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
        /// combined city lines come last.
        /// </summary>
        public List<FieldData> ToFieldData()
        {
            // Builds a new list on every call. Each entry's type follows its property's type
            // (string, int, decimal, date or bool), and values are passed as they are, null
            // included.
            var fields = new List<FieldData>();
            // Entries follow the property declaration order, starting with the VOID and CORRECTED
            // flags.
            fields.Add(new FieldDataBool { Name = "VOID_#", Value = VOID_ });
            fields.Add(new FieldDataBool { Name = "CORRECTED_#", Value = CORRECTED_ });
            fields.Add(new FieldDataString { Name = "Employees_first_name_#", Value = Employees_first_name_ });
            fields.Add(new FieldDataString { Name = "Employees_middle_initial_#", Value = Employees_middle_initial_ });
            fields.Add(new FieldDataString { Name = "Employees_last_name_#", Value = Employees_last_name_ });
            fields.Add(new FieldDataString { Name = "Employees_suffix_#", Value = Employees_suffix_ });
            fields.Add(new FieldDataString { Name = "Employees_SSN_#", Value = Employees_SSN_ });
            fields.Add(new FieldDataString { Name = "Employees_street_address_#", Value = Employees_street_address_ });
            fields.Add(new FieldDataString { Name = "Employees_street_address2_#", Value = Employees_street_address2_ });
            fields.Add(new FieldDataString { Name = "Employees_city_#", Value = Employees_city_ });
            fields.Add(new FieldDataString { Name = "Employees_state_#", Value = Employees_state_ });
            fields.Add(new FieldDataString { Name = "Employees_country_#", Value = Employees_country_ });
            fields.Add(new FieldDataString { Name = "Employees_ZIP_code_#", Value = Employees_ZIP_code_ });
            fields.Add(new FieldDataString { Name = "Employees_phone_#", Value = Employees_phone_ });
            fields.Add(new FieldDataString { Name = "Employees_email_#", Value = Employees_email_ });
            fields.Add(new FieldDataInt { Name = "Employees_age_#", Value = Employees_age_ });
            fields.Add(new FieldDataString { Name = "Plan_start_month_#", Value = Plan_start_month_ });
            fields.Add(new FieldDataString { Name = "Employers_name_#", Value = Employers_name_ });
            fields.Add(new FieldDataString { Name = "Employers_EIN_#", Value = Employers_EIN_ });
            fields.Add(new FieldDataString { Name = "Employers_street_address_#", Value = Employers_street_address_ });
            fields.Add(new FieldDataString { Name = "Employers_street_address2_#", Value = Employers_street_address2_ });
            fields.Add(new FieldDataString { Name = "Employers_contact_telephone_#", Value = Employers_contact_telephone_ });
            fields.Add(new FieldDataString { Name = "Employers_city_#", Value = Employers_city_ });
            fields.Add(new FieldDataString { Name = "Employers_state_#", Value = Employers_state_ });
            fields.Add(new FieldDataString { Name = "Employers_country_#", Value = Employers_country_ });
            fields.Add(new FieldDataString { Name = "Employers_ZIP_code_#", Value = Employers_ZIP_code_ });
            fields.Add(new FieldDataString { Name = "Employers_email_#", Value = Employers_email_ });
            fields.Add(new FieldDataString { Name = "Offer_of_coverage_All_12_months_#", Value = Offer_of_coverage_All_12_months_ });
            fields.Add(new FieldDataString { Name = "Offer_of_coverage_Jan_#", Value = Offer_of_coverage_Jan_ });
            fields.Add(new FieldDataString { Name = "Offer_of_coverage_Feb_#", Value = Offer_of_coverage_Feb_ });
            fields.Add(new FieldDataString { Name = "Offer_of_coverage_Mar_#", Value = Offer_of_coverage_Mar_ });
            fields.Add(new FieldDataString { Name = "Offer_of_coverage_Apr_#", Value = Offer_of_coverage_Apr_ });
            fields.Add(new FieldDataString { Name = "Offer_of_coverage_May_#", Value = Offer_of_coverage_May_ });
            fields.Add(new FieldDataString { Name = "Offer_of_coverage_Jun_#", Value = Offer_of_coverage_Jun_ });
            fields.Add(new FieldDataString { Name = "Offer_of_coverage_Jul_#", Value = Offer_of_coverage_Jul_ });
            fields.Add(new FieldDataString { Name = "Offer_of_coverage_Aug_#", Value = Offer_of_coverage_Aug_ });
            fields.Add(new FieldDataString { Name = "Offer_of_coverage_Sep_#", Value = Offer_of_coverage_Sep_ });
            fields.Add(new FieldDataString { Name = "Offer_of_coverage_Oct_#", Value = Offer_of_coverage_Oct_ });
            fields.Add(new FieldDataString { Name = "Offer_of_coverage_Nov_#", Value = Offer_of_coverage_Nov_ });
            fields.Add(new FieldDataString { Name = "Offer_of_coverage_Dec_#", Value = Offer_of_coverage_Dec_ });
            fields.Add(new FieldDataDecimal { Name = "Employee_required_contribution_All_12_months_#", Value = Employee_required_contribution_All_12_months_ });
            fields.Add(new FieldDataDecimal { Name = "Employee_required_contribution_Jan_#", Value = Employee_required_contribution_Jan_ });
            fields.Add(new FieldDataDecimal { Name = "Employee_required_contribution_Feb_#", Value = Employee_required_contribution_Feb_ });
            fields.Add(new FieldDataDecimal { Name = "Employee_required_contribution_Mar_#", Value = Employee_required_contribution_Mar_ });
            fields.Add(new FieldDataDecimal { Name = "Employee_required_contribution_Apr_#", Value = Employee_required_contribution_Apr_ });
            fields.Add(new FieldDataDecimal { Name = "Employee_required_contribution_May_#", Value = Employee_required_contribution_May_ });
            fields.Add(new FieldDataDecimal { Name = "Employee_required_contribution_Jun_#", Value = Employee_required_contribution_Jun_ });
            fields.Add(new FieldDataDecimal { Name = "Employee_required_contribution_Jul_#", Value = Employee_required_contribution_Jul_ });
            fields.Add(new FieldDataDecimal { Name = "Employee_required_contribution_Aug_#", Value = Employee_required_contribution_Aug_ });
            fields.Add(new FieldDataDecimal { Name = "Employee_required_contribution_Sep_#", Value = Employee_required_contribution_Sep_ });
            fields.Add(new FieldDataDecimal { Name = "Employee_required_contribution_Oct_#", Value = Employee_required_contribution_Oct_ });
            fields.Add(new FieldDataDecimal { Name = "Employee_required_contribution_Nov_#", Value = Employee_required_contribution_Nov_ });
            fields.Add(new FieldDataDecimal { Name = "Employee_required_contribution_Dec_#", Value = Employee_required_contribution_Dec_ });
            fields.Add(new FieldDataString { Name = "Safe_harbor_code_All_12_months_#", Value = Safe_harbor_code_All_12_months_ });
            fields.Add(new FieldDataString { Name = "Safe_harbor_code_Jan_#", Value = Safe_harbor_code_Jan_ });
            fields.Add(new FieldDataString { Name = "Safe_harbor_code_Feb_#", Value = Safe_harbor_code_Feb_ });
            fields.Add(new FieldDataString { Name = "Safe_harbor_code_Mar_#", Value = Safe_harbor_code_Mar_ });
            fields.Add(new FieldDataString { Name = "Safe_harbor_code_Apr_#", Value = Safe_harbor_code_Apr_ });
            fields.Add(new FieldDataString { Name = "Safe_harbor_code_May_#", Value = Safe_harbor_code_May_ });
            fields.Add(new FieldDataString { Name = "Safe_harbor_code_Jun_#", Value = Safe_harbor_code_Jun_ });
            fields.Add(new FieldDataString { Name = "Safe_harbor_code_Jul_#", Value = Safe_harbor_code_Jul_ });
            fields.Add(new FieldDataString { Name = "Safe_harbor_code_Aug_#", Value = Safe_harbor_code_Aug_ });
            fields.Add(new FieldDataString { Name = "Safe_harbor_code_Sep_#", Value = Safe_harbor_code_Sep_ });
            fields.Add(new FieldDataString { Name = "Safe_harbor_code_Oct_#", Value = Safe_harbor_code_Oct_ });
            fields.Add(new FieldDataString { Name = "Safe_harbor_code_Nov_#", Value = Safe_harbor_code_Nov_ });
            fields.Add(new FieldDataString { Name = "Safe_harbor_code_Dec_#", Value = Safe_harbor_code_Dec_ });
            fields.Add(new FieldDataString { Name = "ZIP_code_All_12_months_#", Value = ZIP_code_All_12_months_ });
            fields.Add(new FieldDataString { Name = "ZIP_code_Jan_#", Value = ZIP_code_Jan_ });
            fields.Add(new FieldDataString { Name = "ZIP_code_Feb_#", Value = ZIP_code_Feb_ });
            fields.Add(new FieldDataString { Name = "ZIP_code_Mar_#", Value = ZIP_code_Mar_ });
            fields.Add(new FieldDataString { Name = "ZIP_code_Apr_#", Value = ZIP_code_Apr_ });
            fields.Add(new FieldDataString { Name = "ZIP_code_May_#", Value = ZIP_code_May_ });
            fields.Add(new FieldDataString { Name = "ZIP_code_Jun_#", Value = ZIP_code_Jun_ });
            fields.Add(new FieldDataString { Name = "ZIP_code_Jul_#", Value = ZIP_code_Jul_ });
            fields.Add(new FieldDataString { Name = "ZIP_code_Aug_#", Value = ZIP_code_Aug_ });
            fields.Add(new FieldDataString { Name = "ZIP_code_Sep_#", Value = ZIP_code_Sep_ });
            fields.Add(new FieldDataString { Name = "ZIP_code_Oct_#", Value = ZIP_code_Oct_ });
            fields.Add(new FieldDataString { Name = "ZIP_code_Nov_#", Value = ZIP_code_Nov_ });
            fields.Add(new FieldDataString { Name = "ZIP_code_Dec_#", Value = ZIP_code_Dec_ });
            // Part III: the self-insured flag, then the six covered individuals, each in the same
            // nineteen-entry layout with its line number before the "#".
            fields.Add(new FieldDataBool { Name = "Self_insured_coverage_#", Value = Self_insured_coverage_ });
            fields.Add(new FieldDataString { Name = "Covered_First_name_18#", Value = Covered_First_name_18 });
            fields.Add(new FieldDataString { Name = "Covered_Middle_initial_18#", Value = Covered_Middle_initial_18 });
            fields.Add(new FieldDataString { Name = "Covered_Last_name_18#", Value = Covered_Last_name_18 });
            fields.Add(new FieldDataString { Name = "Covered_Suffix_18#", Value = Covered_Suffix_18 });
            fields.Add(new FieldDataString { Name = "Covered_SSN_TIN_18#", Value = Covered_SSN_TIN_18 });
            fields.Add(new FieldDataDate { Name = "Covered_DOB_18#", Value = Covered_DOB_18 });
            fields.Add(new FieldDataBool { Name = "Covered_All_12_months_18#", Value = Covered_All_12_months_18 });
            fields.Add(new FieldDataBool { Name = "Covered_Jan_18#", Value = Covered_Jan_18 });
            fields.Add(new FieldDataBool { Name = "Covered_Feb_18#", Value = Covered_Feb_18 });
            fields.Add(new FieldDataBool { Name = "Covered_Mar_18#", Value = Covered_Mar_18 });
            fields.Add(new FieldDataBool { Name = "Covered_Apr_18#", Value = Covered_Apr_18 });
            fields.Add(new FieldDataBool { Name = "Covered_May_18#", Value = Covered_May_18 });
            fields.Add(new FieldDataBool { Name = "Covered_Jun_18#", Value = Covered_Jun_18 });
            fields.Add(new FieldDataBool { Name = "Covered_Jul_18#", Value = Covered_Jul_18 });
            fields.Add(new FieldDataBool { Name = "Covered_Aug_18#", Value = Covered_Aug_18 });
            fields.Add(new FieldDataBool { Name = "Covered_Sep_18#", Value = Covered_Sep_18 });
            fields.Add(new FieldDataBool { Name = "Covered_Oct_18#", Value = Covered_Oct_18 });
            fields.Add(new FieldDataBool { Name = "Covered_Nov_18#", Value = Covered_Nov_18 });
            fields.Add(new FieldDataBool { Name = "Covered_Dec_18#", Value = Covered_Dec_18 });
            fields.Add(new FieldDataString { Name = "Covered_First_name_19#", Value = Covered_First_name_19 });
            fields.Add(new FieldDataString { Name = "Covered_Middle_initial_19#", Value = Covered_Middle_initial_19 });
            fields.Add(new FieldDataString { Name = "Covered_Last_name_19#", Value = Covered_Last_name_19 });
            fields.Add(new FieldDataString { Name = "Covered_Suffix_19#", Value = Covered_Suffix_19 });
            fields.Add(new FieldDataString { Name = "Covered_SSN_TIN_19#", Value = Covered_SSN_TIN_19 });
            fields.Add(new FieldDataDate { Name = "Covered_DOB_19#", Value = Covered_DOB_19 });
            fields.Add(new FieldDataBool { Name = "Covered_All_12_months_19#", Value = Covered_All_12_months_19 });
            fields.Add(new FieldDataBool { Name = "Covered_Jan_19#", Value = Covered_Jan_19 });
            fields.Add(new FieldDataBool { Name = "Covered_Feb_19#", Value = Covered_Feb_19 });
            fields.Add(new FieldDataBool { Name = "Covered_Mar_19#", Value = Covered_Mar_19 });
            fields.Add(new FieldDataBool { Name = "Covered_Apr_19#", Value = Covered_Apr_19 });
            fields.Add(new FieldDataBool { Name = "Covered_May_19#", Value = Covered_May_19 });
            fields.Add(new FieldDataBool { Name = "Covered_Jun_19#", Value = Covered_Jun_19 });
            fields.Add(new FieldDataBool { Name = "Covered_Jul_19#", Value = Covered_Jul_19 });
            fields.Add(new FieldDataBool { Name = "Covered_Aug_19#", Value = Covered_Aug_19 });
            fields.Add(new FieldDataBool { Name = "Covered_Sep_19#", Value = Covered_Sep_19 });
            fields.Add(new FieldDataBool { Name = "Covered_Oct_19#", Value = Covered_Oct_19 });
            fields.Add(new FieldDataBool { Name = "Covered_Nov_19#", Value = Covered_Nov_19 });
            fields.Add(new FieldDataBool { Name = "Covered_Dec_19#", Value = Covered_Dec_19 });
            fields.Add(new FieldDataString { Name = "Covered_First_name_20#", Value = Covered_First_name_20 });
            fields.Add(new FieldDataString { Name = "Covered_Middle_initial_20#", Value = Covered_Middle_initial_20 });
            fields.Add(new FieldDataString { Name = "Covered_Last_name_20#", Value = Covered_Last_name_20 });
            fields.Add(new FieldDataString { Name = "Covered_Suffix_20#", Value = Covered_Suffix_20 });
            fields.Add(new FieldDataString { Name = "Covered_SSN_TIN_20#", Value = Covered_SSN_TIN_20 });
            fields.Add(new FieldDataDate { Name = "Covered_DOB_20#", Value = Covered_DOB_20 });
            fields.Add(new FieldDataBool { Name = "Covered_All_12_months_20#", Value = Covered_All_12_months_20 });
            fields.Add(new FieldDataBool { Name = "Covered_Jan_20#", Value = Covered_Jan_20 });
            fields.Add(new FieldDataBool { Name = "Covered_Feb_20#", Value = Covered_Feb_20 });
            fields.Add(new FieldDataBool { Name = "Covered_Mar_20#", Value = Covered_Mar_20 });
            fields.Add(new FieldDataBool { Name = "Covered_Apr_20#", Value = Covered_Apr_20 });
            fields.Add(new FieldDataBool { Name = "Covered_May_20#", Value = Covered_May_20 });
            fields.Add(new FieldDataBool { Name = "Covered_Jun_20#", Value = Covered_Jun_20 });
            fields.Add(new FieldDataBool { Name = "Covered_Jul_20#", Value = Covered_Jul_20 });
            fields.Add(new FieldDataBool { Name = "Covered_Aug_20#", Value = Covered_Aug_20 });
            fields.Add(new FieldDataBool { Name = "Covered_Sep_20#", Value = Covered_Sep_20 });
            fields.Add(new FieldDataBool { Name = "Covered_Oct_20#", Value = Covered_Oct_20 });
            fields.Add(new FieldDataBool { Name = "Covered_Nov_20#", Value = Covered_Nov_20 });
            fields.Add(new FieldDataBool { Name = "Covered_Dec_20#", Value = Covered_Dec_20 });
            fields.Add(new FieldDataString { Name = "Covered_First_name_21#", Value = Covered_First_name_21 });
            fields.Add(new FieldDataString { Name = "Covered_Middle_initial_21#", Value = Covered_Middle_initial_21 });
            fields.Add(new FieldDataString { Name = "Covered_Last_name_21#", Value = Covered_Last_name_21 });
            fields.Add(new FieldDataString { Name = "Covered_Suffix_21#", Value = Covered_Suffix_21 });
            fields.Add(new FieldDataString { Name = "Covered_SSN_TIN_21#", Value = Covered_SSN_TIN_21 });
            fields.Add(new FieldDataDate { Name = "Covered_DOB_21#", Value = Covered_DOB_21 });
            fields.Add(new FieldDataBool { Name = "Covered_All_12_months_21#", Value = Covered_All_12_months_21 });
            fields.Add(new FieldDataBool { Name = "Covered_Jan_21#", Value = Covered_Jan_21 });
            fields.Add(new FieldDataBool { Name = "Covered_Feb_21#", Value = Covered_Feb_21 });
            fields.Add(new FieldDataBool { Name = "Covered_Mar_21#", Value = Covered_Mar_21 });
            fields.Add(new FieldDataBool { Name = "Covered_Apr_21#", Value = Covered_Apr_21 });
            fields.Add(new FieldDataBool { Name = "Covered_May_21#", Value = Covered_May_21 });
            fields.Add(new FieldDataBool { Name = "Covered_Jun_21#", Value = Covered_Jun_21 });
            fields.Add(new FieldDataBool { Name = "Covered_Jul_21#", Value = Covered_Jul_21 });
            fields.Add(new FieldDataBool { Name = "Covered_Aug_21#", Value = Covered_Aug_21 });
            fields.Add(new FieldDataBool { Name = "Covered_Sep_21#", Value = Covered_Sep_21 });
            fields.Add(new FieldDataBool { Name = "Covered_Oct_21#", Value = Covered_Oct_21 });
            fields.Add(new FieldDataBool { Name = "Covered_Nov_21#", Value = Covered_Nov_21 });
            fields.Add(new FieldDataBool { Name = "Covered_Dec_21#", Value = Covered_Dec_21 });
            fields.Add(new FieldDataString { Name = "Covered_First_name_22#", Value = Covered_First_name_22 });
            fields.Add(new FieldDataString { Name = "Covered_Middle_initial_22#", Value = Covered_Middle_initial_22 });
            fields.Add(new FieldDataString { Name = "Covered_Last_name_22#", Value = Covered_Last_name_22 });
            fields.Add(new FieldDataString { Name = "Covered_Suffix_22#", Value = Covered_Suffix_22 });
            fields.Add(new FieldDataString { Name = "Covered_SSN_TIN_22#", Value = Covered_SSN_TIN_22 });
            fields.Add(new FieldDataDate { Name = "Covered_DOB_22#", Value = Covered_DOB_22 });
            fields.Add(new FieldDataBool { Name = "Covered_All_12_months_22#", Value = Covered_All_12_months_22 });
            fields.Add(new FieldDataBool { Name = "Covered_Jan_22#", Value = Covered_Jan_22 });
            fields.Add(new FieldDataBool { Name = "Covered_Feb_22#", Value = Covered_Feb_22 });
            fields.Add(new FieldDataBool { Name = "Covered_Mar_22#", Value = Covered_Mar_22 });
            fields.Add(new FieldDataBool { Name = "Covered_Apr_22#", Value = Covered_Apr_22 });
            fields.Add(new FieldDataBool { Name = "Covered_May_22#", Value = Covered_May_22 });
            fields.Add(new FieldDataBool { Name = "Covered_Jun_22#", Value = Covered_Jun_22 });
            fields.Add(new FieldDataBool { Name = "Covered_Jul_22#", Value = Covered_Jul_22 });
            fields.Add(new FieldDataBool { Name = "Covered_Aug_22#", Value = Covered_Aug_22 });
            fields.Add(new FieldDataBool { Name = "Covered_Sep_22#", Value = Covered_Sep_22 });
            fields.Add(new FieldDataBool { Name = "Covered_Oct_22#", Value = Covered_Oct_22 });
            fields.Add(new FieldDataBool { Name = "Covered_Nov_22#", Value = Covered_Nov_22 });
            fields.Add(new FieldDataBool { Name = "Covered_Dec_22#", Value = Covered_Dec_22 });
            fields.Add(new FieldDataString { Name = "Covered_First_name_23#", Value = Covered_First_name_23 });
            fields.Add(new FieldDataString { Name = "Covered_Middle_initial_23#", Value = Covered_Middle_initial_23 });
            fields.Add(new FieldDataString { Name = "Covered_Last_name_23#", Value = Covered_Last_name_23 });
            fields.Add(new FieldDataString { Name = "Covered_Suffix_23#", Value = Covered_Suffix_23 });
            fields.Add(new FieldDataString { Name = "Covered_SSN_TIN_23#", Value = Covered_SSN_TIN_23 });
            fields.Add(new FieldDataDate { Name = "Covered_DOB_23#", Value = Covered_DOB_23 });
            fields.Add(new FieldDataBool { Name = "Covered_All_12_months_23#", Value = Covered_All_12_months_23 });
            fields.Add(new FieldDataBool { Name = "Covered_Jan_23#", Value = Covered_Jan_23 });
            fields.Add(new FieldDataBool { Name = "Covered_Feb_23#", Value = Covered_Feb_23 });
            fields.Add(new FieldDataBool { Name = "Covered_Mar_23#", Value = Covered_Mar_23 });
            fields.Add(new FieldDataBool { Name = "Covered_Apr_23#", Value = Covered_Apr_23 });
            fields.Add(new FieldDataBool { Name = "Covered_May_23#", Value = Covered_May_23 });
            fields.Add(new FieldDataBool { Name = "Covered_Jun_23#", Value = Covered_Jun_23 });
            fields.Add(new FieldDataBool { Name = "Covered_Jul_23#", Value = Covered_Jul_23 });
            fields.Add(new FieldDataBool { Name = "Covered_Aug_23#", Value = Covered_Aug_23 });
            fields.Add(new FieldDataBool { Name = "Covered_Sep_23#", Value = Covered_Sep_23 });
            fields.Add(new FieldDataBool { Name = "Covered_Oct_23#", Value = Covered_Oct_23 });
            fields.Add(new FieldDataBool { Name = "Covered_Nov_23#", Value = Covered_Nov_23 });
            fields.Add(new FieldDataBool { Name = "Covered_Dec_23#", Value = Covered_Dec_23 });
            // The combined city lines are read last, so they are formatted from the values the
            // object holds at the time of this call.
            fields.Add(new FieldDataString { Name = "Employees_city_state_country_zip_#", Value = Employees_city_state_country_zip_ });
            fields.Add(new FieldDataString { Name = "Employers_city_state_country_zip_#", Value = Employers_city_state_country_zip_ });
            return fields;
        }
    }
}
