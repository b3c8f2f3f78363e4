/*
 * Holds one transmittal's values as nullable properties, exposes the ALE member's identity and
 * address through IFireFormPayer, and turns check results into one report. Validate clears the
 * shared error list, records which properties count as payer fields, runs the payer and form
 * checks, then groups failures by field into a JSON-like string. The explicit payer properties and
 * PayerToField must name the same ten properties: one feeds the payer checks, the other decides
 * which failing fields mark the payer invalid. Text, flags and counts are stored as entered, and
 * nothing in this part normalises them.
 */
using System.Collections.Generic;
using System.Linq;
using FireFormInterfaces;
using FireFormInterfaces.Forms2025;

namespace RalriTo.Forms2025
{
    /// <summary>
    /// The data of one 2025 1094-C transmittal: Part I (ALE member, contact, designated government
    /// entity, lines 18 to 19), Part II (lines 20 to 22), Part III (line 23 "All 12 months" and one
    /// row per month) and Part IV (other ALE members of the aggregated group, 36 to 65). The ALE
    /// member is the payer the shared payer rules check. Validation rules are in _1094_C.cs and
    /// _1094_C.PayerRecipientValidation.cs, the printed fields in _1094_C.FieldData.cs.
    /// </summary>
    [FormYear(2025)]
    [FormType("1094-C")]
    [DataObject]
    public partial class _1094_C : I_1094_C, IId, IFormValidation, IFireFormPayer
    {
        /// <summary>
        /// Collects the results of one run of the checks. Validate empties it first, so results
        /// from an earlier call never reach a later report.
        /// </summary>
        private List<ValidatorResult> _formErrors = new List<ValidatorResult>();
        /// <summary>
        /// Property names that count as the payer's. Validate adds the same ten names on every
        /// call, and since this is a set it keeps ten entries however often it runs.
        /// </summary>
        private HashSet<string> _payerFields = new HashSet<string>();

        /// <summary>
        /// Echoed unchanged into the ValidationResult, so each report carries the record it came
        /// from.
        /// </summary>
        public long Id { get; set; }

        /// <summary>
        /// The ten properties from here through ALE_Email_ are the storage behind the
        /// IFireFormPayer members below. A value set through either route is the same value.
        /// </summary>
        public string Employer_identification_number_ { get; set; }
        public string ALE_Name_ { get; set; }
        public string ALE_Address_ { get; set; }
        public string ALE_Address_2 { get; set; }
        public string ALE_City_ { get; set; }
        public string State_province_ { get; set; }
        public string ALE_Country_ { get; set; }
        public string ALE_zipcode_ { get; set; }
        public string ALE_Phone_Number_ { get; set; }
        public string ALE_Email_ { get; set; }
        public string Contact_Name_First_Name_ { get; set; }
        public string Contact_Middle_Initial_ { get; set; }
        public string Contact_Last_Name_ { get; set; }
        public string Contact_Suffix_ { get; set; }
        public string Contact_telephone_number_ { get; set; }
        public string Designated_Name_ { get; set; }
        public string Designated_EIN_ { get; set; }
        public string Designated_Address_ { get; set; }
        public string Designated_Govt_Entity_City_Town_ { get; set; }
        public string Designated_Govt_Entity_State_Province_ { get; set; }
        public string Designated_Govt_Entity_Country_code_ { get; set; }
        /// <summary>
        /// Sits among the designated entity's fields and is separate from ALE_zipcode_, which is
        /// the one the payer PostalCode maps to.
        /// </summary>
        public string ZIP_code_ { get; set; }
        public string Govt_Entity_First_name_ { get; set; }
        public string Govt_Entity_Middle_name_ { get; set; }
        public string Govt_Entity_Last_name_ { get; set; }
        public string Govt_Entity_Sufix_ { get; set; }
        public string Designated_Contact_phone_ { get; set; }
        /// <summary>
        /// Both form counts are strings, so their type enforces no numeric range, unlike the int?
        /// employee counts further down.
        /// </summary>
        public string Number_forms_transmittal_ { get; set; }
        public bool? Authoritative_ { get; set; }
        public string Total_forms_on_behalf_ { get; set; }
        /// <summary>
        /// Yes and No are two separate nullable flags. Nothing in this class keeps them exclusive,
        /// so both true, both false, or null are all representable, and the same holds for every
        /// month's offer pair.
        /// </summary>
        public bool? ALE_member_of_AggALE_Group_Yes_ { get; set; }
        public bool? ALE_member_of_AggALE_Group_No_ { get; set; }
        public bool? Qualifying_Offer_Method_ { get; set; }
        public bool? _98_Offer_Method_ { get; set; }
        public bool? _12Month_MEC_Yes_ { get; set; }
        public bool? _12Month_MEC_No_ { get; set; }
        /// <summary>
        /// Counts are int?, so null (nothing entered) stays distinct from 0 for the twelve-month
        /// row and every month.
        /// </summary>
        public int? _12Months_ALE_Member_FTE_Cnt_ { get; set; }
        public int? _12Months_Total_Employee_Cnt_ { get; set; }
        public bool? _12Months_Aggregated_Group_Ind_ { get; set; }
        public bool? Jan_MEC_Offer_Yes_ { get; set; }
        public bool? Jan_MEC_Offer_No_ { get; set; }
        public int? Jan_ALE_Member_FTE_Cnt_ { get; set; }
        public int? Jan_Total_Employee_Cnt_ { get; set; }
        public bool? Jan_Aggregated_Group_Ind_ { get; set; }
        public bool? Feb_MEC_Offer_Yes_ { get; set; }
        public bool? Feb_MEC_Offer_No_ { get; set; }
        public int? Feb_ALE_Member_FTE_Cnt_ { get; set; }
        public int? Feb_Total_Employee_Cnt_ { get; set; }
        public bool? Feb_Aggregated_Group_Ind_ { get; set; }
        public bool? Mar_MEC_Offer_Yes_ { get; set; }
        public bool? Mar_MEC_Offer_No_ { get; set; }
        public int? Mar_ALE_Member_FTE_Cnt_ { get; set; }
        public int? Mar_Total_Employee_Cnt_ { get; set; }
        public bool? Mar_Aggregated_Group_Ind_ { get; set; }
        public bool? Apr_MEC_Offer_Yes_ { get; set; }
        public bool? Apr_MEC_Offer_No_ { get; set; }
        public int? Apr_ALE_Member_FTE_Cnt_ { get; set; }
        public int? Apr_Total_Employee_Cnt_ { get; set; }
        /// <summary>
        /// April's and August's indicators end in _1, and June's offer flags use June_ while its
        /// counts use Jun_. Code that refers to these properties has to use the spelling as it
        /// stands.
        /// </summary>
        public bool? Apr_Aggregated_Group_Ind_1 { get; set; }
        public bool? May_MEC_Offer_Yes_ { get; set; }
        public bool? May_MEC_Offer_No_ { get; set; }
        public int? May_ALE_Member_FTE_Cnt_ { get; set; }
        public int? May_Total_Employee_Cnt_ { get; set; }
        public bool? May_Aggregated_Group_Ind_ { get; set; }
        public bool? June_MEC_Offer_Yes_ { get; set; }
        public bool? June_MEC_Offer_No_ { get; set; }
        public int? Jun_ALE_Member_FTE_Cnt_ { get; set; }
        public int? Jun_Total_Employee_Cnt_ { get; set; }
        public bool? Jun_Aggregated_Group_Ind_ { get; set; }
        public bool? Jul_MEC_Offer_Yes_ { get; set; }
        public bool? Jul_MEC_Offer_No_ { get; set; }
        public int? Jul_ALE_Member_FTE_Cnt_ { get; set; }
        public int? Jul_Total_Employee_Cnt_ { get; set; }
        public bool? Jul_Aggregated_Group_Ind_ { get; set; }
        public bool? Aug_MEC_Offer_Yes_ { get; set; }
        public bool? Aug_MEC_Offer_No_ { get; set; }
        public int? Aug_ALE_Member_FTE_Cnt_ { get; set; }
        public int? Aug_Total_Employee_Cnt_ { get; set; }
        public bool? Aug_Aggregated_Group_Ind_1 { get; set; }
        public bool? Sept_MEC_Offer_Yes_ { get; set; }
        public bool? Sept_MEC_Offer_No_ { get; set; }
        public int? Sept_ALE_Member_FTE_Cnt_ { get; set; }
        public int? Sept_Total_Employee_Cnt_ { get; set; }
        public bool? Sept_Aggregated_Group_Ind_ { get; set; }
        public bool? Oct_MEC_Offer_Yes_ { get; set; }
        public bool? Oct_MEC_Offer_No_ { get; set; }
        public int? Oct_ALE_Member_FTE_Cnt_ { get; set; }
        public int? Oct_Total_Employee_Cnt_ { get; set; }
        public bool? Oct_Aggregated_Group_Ind_ { get; set; }
        public bool? Nov_MEC_Offer_Yes_ { get; set; }
        public bool? Nov_MEC_Offer_No_ { get; set; }
        public int? Nov_ALE_Member_FTE_Cnt_ { get; set; }
        public int? Nov_Total_Employee_Cnt_ { get; set; }
        public bool? Nov_Aggregated_Group_Ind_ { get; set; }
        public bool? Dec_MEC_Offer_Yes_ { get; set; }
        public bool? Dec_MEC_Offer_No_ { get; set; }
        public int? Dec_ALE_Member_FTE_Cnt_ { get; set; }
        public int? Dec_Total_Employee_Cnt_ { get; set; }
        public bool? Dec_Aggregated_Group_Ind_ { get; set; }
        /// <summary>
        /// Name and EIN properties pair up by number from 36 to 65, thirty rows. Unset rows simply
        /// hold null strings.
        /// </summary>
        public string Other_Name36_1_ { get; set; }
        public string Other_EIN_36_ { get; set; }
        public string Other_Name37_1_ { get; set; }
        public string Other_EIN_37_ { get; set; }
        public string Other_Name38_1_ { get; set; }
        public string Other_EIN_38_ { get; set; }
        public string Other_Name39_1_ { get; set; }
        public string Other_EIN_39_ { get; set; }
        public string Other_Name40_1_ { get; set; }
        public string Other_EIN_40_ { get; set; }
        public string Other_Name41_1_ { get; set; }
        public string Other_EIN_41_ { get; set; }
        public string Other_Name42_1_ { get; set; }
        public string Other_EIN_42_ { get; set; }
        public string Other_Name43_1_ { get; set; }
        public string Other_EIN_43_ { get; set; }
        public string Other_Name44_1_ { get; set; }
        public string Other_EIN_44_ { get; set; }
        public string Other_Name45_1_ { get; set; }
        public string Other_EIN_45_ { get; set; }
        public string Other_Name46_1_ { get; set; }
        public string Other_EIN_46_ { get; set; }
        public string Other_Name47_1_ { get; set; }
        public string Other_EIN_47_ { get; set; }
        public string Other_Name48_1_ { get; set; }
        public string Other_EIN_48_ { get; set; }
        public string Other_Name49_1_ { get; set; }
        public string Other_EIN_49_ { get; set; }
        public string Other_Name50_1_ { get; set; }
        public string Other_EIN_50_ { get; set; }
        public string Other_Name51_1_ { get; set; }
        public string Other_EIN_51_ { get; set; }
        public string Other_Name52_1_ { get; set; }
        public string Other_EIN_52_ { get; set; }
        public string Other_Name53_1_ { get; set; }
        public string Other_EIN_53_ { get; set; }
        public string Other_Name54_1_ { get; set; }
        public string Other_EIN_54_ { get; set; }
        public string Other_Name55_1_ { get; set; }
        public string Other_EIN_55_ { get; set; }
        public string Other_Name56_1_ { get; set; }
        public string Other_EIN_56_ { get; set; }
        public string Other_Name57_1_ { get; set; }
        public string Other_EIN_57_ { get; set; }
        public string Other_Name58_1_ { get; set; }
        public string Other_EIN_58_ { get; set; }
        public string Other_Name59_1_ { get; set; }
        public string Other_EIN_59_ { get; set; }
        public string Other_Name60_1_ { get; set; }
        public string Other_EIN_60_ { get; set; }
        public string Other_Name61_1_ { get; set; }
        public string Other_EIN_61_ { get; set; }
        public string Other_Name62_1_ { get; set; }
        public string Other_EIN_62_ { get; set; }
        public string Other_Name63_1_ { get; set; }
        public string Other_EIN_63_ { get; set; }
        public string Other_Name64_1_ { get; set; }
        public string Other_EIN_64_ { get; set; }
        public string Other_Name65_1_ { get; set; }
        public string Other_EIN_65_ { get; set; }
        /// <summary>
        /// These combined values are stored on their own, not computed from the separate city,
        /// contact name or address parts. Keeping them in step is left to whoever sets them.
        /// </summary>
        public string ALE_city_state_country_zip_ { get; set; }
        public bool? Corrected_ { get; set; }
        public string Contact_First_Middle_Last_Suffix_ { get; set; }
        public string ALE_Combined_Address_ { get; set; }

        /// <summary>
        /// Explicit implementations are reachable only through an IFireFormPayer reference. That
        /// lets shared payer code read and write the ALE member's fields without knowing this
        /// form's property names.
        /// </summary>
        string IFireFormPayer.TinNumber { get => Employer_identification_number_; set => Employer_identification_number_ = value; }
        string IFireFormPayer.Name { get => ALE_Name_; set => ALE_Name_ = value; }
        string IFireFormPayer.StreetAddress { get => ALE_Address_; set => ALE_Address_ = value; }
        string IFireFormPayer.StreetAddress2 { get => ALE_Address_2; set => ALE_Address_2 = value; }
        string IFireFormPayer.City { get => ALE_City_; set => ALE_City_ = value; }
        string IFireFormPayer.State { get => State_province_; set => State_province_ = value; }
        string IFireFormPayer.PostalCode { get => ALE_zipcode_; set => ALE_zipcode_ = value; }
        string IFireFormPayer.Country { get => ALE_Country_; set => ALE_Country_ = value; }
        string IFireFormPayer.PhoneNumber { get => ALE_Phone_Number_; set => ALE_Phone_Number_ = value; }
        string IFireFormPayer.Email { get => ALE_Email_; set => ALE_Email_ = value; }

        /// <summary>
        /// Maps a payer member name to the ALE member's field name, under which its errors are
        /// reported. Unknown names give an empty string.
        /// </summary>
        private string PayerToField(string payerFieldName)
        {
            // The case labels must match both the IFireFormPayer member names and the array
            // Validate loops over. A mismatch sends that name to the empty-string fallback.
            switch (payerFieldName)
            {
                case "TinNumber": return nameof(Employer_identification_number_);
                case "Name": return nameof(ALE_Name_);
                case "StreetAddress": return nameof(ALE_Address_);
                case "StreetAddress2": return nameof(ALE_Address_2);
                case "City": return nameof(ALE_City_);
                case "State": return nameof(State_province_);
                case "PostalCode": return nameof(ALE_zipcode_);
                case "Country": return nameof(ALE_Country_);
                case "PhoneNumber": return nameof(ALE_Phone_Number_);
                case "Email": return nameof(ALE_Email_);
            }
            // An unknown name yields "", which Validate adds to _payerFields. A failing result
            // reported under an empty field name would then count as a payer failure.
            return "";
        }

        /// <summary>
        /// The transmittal has no recipient, so no recipient field exists to map to.
        /// </summary>
        private string RecipientToField(string recipientFieldName)
        {
            return "";
        }

        /// <summary>
        /// Runs the payer rules on the ALE member and the form rules, then returns the Id, whether
        /// all passed, and a JSON-like text naming each failing field with its messages joined by
        /// "|", "isPayerValid":"false" when an ALE member field failed, and all messages under "form".
        /// </summary>
        public ValidationResult Validate()
        {
            // Without this, results from a previous call would be grouped again and reported
            // twice.
            _formErrors.Clear();
            // This turns interface member names into property names, since the property name is
            // what a failing result's Field is compared with further down.
            foreach (var name in new[] { "TinNumber", "Name", "StreetAddress", "StreetAddress2", "City", "State", "PostalCode", "Country", "PhoneNumber", "Email" })
            {
                _payerFields.Add(PayerToField(name));
            }

            // Validate reads only _formErrors after these calls, so both calls must record their
            // findings there. GroupBy emits groups in the order each field first appears, so this
            // call order also sets the key order in the text.
            PayerValidation(this);
            FormValidation();

            // Both flags start true and only a failing group turns them false. With no failures
            // the text is "{  }" and isValid stays true.
            var isValid = true;
            var isPayerValid = true;
            var json = new List<string>();
            var formAllErrors = new HashSet<string>();
            // Passing results are dropped first, so a field with both passing and failing results
            // is reported only with its failures.
            var errorGroups = _formErrors.Where(vr => !vr.IsValid).GroupBy(vr => vr.Field, (field, validators) => new { field, validators = validators.ToList() });
            foreach (var error in errorGroups)
            {
                isValid = false;
                var fieldErrors = new List<string>();
                // Distinct relies on ValidatorResult's own equality. The Contains check then drops
                // repeated messages within one field while keeping first-seen order, so results
                // "A", "B", "A" on one field give "A|B".
                foreach (var item in error.validators.Distinct())
                {
                    if (!fieldErrors.Contains(item.Message))
                        fieldErrors.Add(item.Message);
                    // A set, so a message raised on several fields appears once in the form-wide
                    // list.
                    formAllErrors.Add(item.Message);
                }
                // Only a failure on one of the ten payer properties clears this flag. Failures on
                // contact, designated entity or monthly fields leave it true.
                if (_payerFields.Contains(error.field))
                    isPayerValid = false;
                // Each failing field becomes one "field":"messages" pair, with its distinct
                // messages joined by "|".
                json.Add($"\"{error.field}\":\"{string.Join("|", fieldErrors)}\"");
            }
            // The key is added only when false. Its absence means the payer fields passed.
            if (!isPayerValid)
                json.Add("\"isPayerValid\":\"false\"");
            var allErrors = string.Join("|", formAllErrors);
            // If every failing message is an empty string, the joined text is empty and "form" is
            // left out even though isValid is false.
            if (allErrors.Length > 0)
                json.Add($"\"form\":\"{allErrors}\"");

            // Example: ALE_Name_ fails with "A" and "B" and Designated_EIN_ fails with "A". The
            // text holds "ALE_Name_":"A|B", "Designated_EIN_":"A", "isPayerValid":"false", and a
            // "form" entry listing A and B once each, with isValid false.
            return new ValidationResult(Id, isValid, "{ " + string.Join(", ", json) + " }");
        }
    }
}
