/*
 * Holds the data for one W-3C form for tax year 2026, checks it, and flattens it into named field
 * records. Most string properties cut their value to a fixed length on both set and get. The money
 * amounts come in pairs, a value ending "_prev_" and one ending "_corr_", and are stored as given.
 * Validate clears the error list, runs the payer and recipient rule sets when this object
 * implements those interfaces, and then builds a one-level JSON string that maps each failing
 * field to its messages. ToFieldData runs separately and lists every property under its name with
 * a trailing '#'.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using System.Linq;
using FireFormCode;
using FireFormInterfaces;
using LanviLor;
using FireFormValidations;

using RalriTo.Forms2026;
using FireFormInterfaces.Forms2026;

namespace RalriTo.Forms2026
{
    /// <summary>
    /// The year and form-type attributes mark this class as the 2026 W-3C form. The
    /// DataOperationClass attribute points at W_3C_DatabaseOperations, so database work for this
    /// type goes through that class and not through this one.
    /// </summary>
    [FormYear(2026)]
    [FormType("W-3C")]
    [DataObject]
    [DataOperationClass(typeof(W_3C_DatabaseOperations))]
    public class W_3C : IW_3C, IId, IFormValidation
    {
        /// <summary>
        /// There are no state filings for this form, so the array is empty. Because it is static
        /// and read-only, every instance shares it.
        /// </summary>
        private static readonly String[] StateFiling = new String[0];

        /// <summary>
        /// Returns a new list on every call, so a caller can add to or remove from the result
        /// without touching the shared static array. With the empty array it returns an empty list.
        /// </summary>
        public List<String> StateFilingList() {
            return new List<String>( StateFiling );
        }

        /// <summary>
        /// Collects one ValidatorResult per failed rule and per affected field. Validate clears it
        /// at the start of each run, so it only holds meaningful data right after Validate and
        /// before the next call.
        /// </summary>
        List<ValidatorResult> _formErrors = new List<ValidatorResult>();
        /// <summary>
        /// Field names that count as payer fields. When a failing field is in this set, Validate
        /// adds "isPayerValid":"false" to the JSON.
        /// </summary>
        HashSet<String> _payerFields = new HashSet<String>();
        /// <summary>
        /// Works like _payerFields, but a failing field listed here adds "isRecipientValid":"false"
        /// to the JSON.
        /// </summary>
        HashSet<String> _recipientFields = new HashSet<String>();

        /// <summary>
        /// Constructor
        /// </summary>
        public W_3C()
        {
        }

        /// <summary>
        /// Record key from IId. Validate passes it into the ValidationResult so the result can be
        /// matched back to this form.
        /// </summary>
        public Int64 Id { get; set; }


        /// <summary>
        /// The tax year has no backing field, so unlike the neighbouring strings it is not cut to
        /// any length.
        /// </summary>
        public String Tax_year_ { get; set; }

        private String _Payer_phone_;
        public String Payer_phone_ {
            // Each string property with a backing field cuts its value to a fixed length both when
            // it is set and when it is read, so the stored value never exceeds that length whatever
            // path wrote it. Null passes through as null. For example, a 20-character phone becomes
            // its first 14 characters.
            get => _Payer_phone_?.Truncate( 14 );
            set => _Payer_phone_ = value?.Truncate( 14 );
        }


        private String _Form_corrected_;
        public String Form_corrected_ {
            get => _Form_corrected_?.Truncate( 8 );
            set => _Form_corrected_ = value?.Truncate( 8 );
        }


        /// <summary>
        /// An email address longer than 250 characters is cut to 250 characters, and the shortened
        /// address is what ToFieldData emits.
        /// </summary>
        private String _RECIPIENTS_email_;
        public String RECIPIENTS_email_ {
            get => _RECIPIENTS_email_?.Truncate( 250 );
            set => _RECIPIENTS_email_ = value?.Truncate( 250 );
        }


        private String _Employers_Name_;
        public String Employers_Name_ {
            get => _Employers_Name_?.Truncate( 57 );
            set => _Employers_Name_ = value?.Truncate( 57 );
        }


        private String _PAYERS_email_;
        public String PAYERS_email_ {
            get => _PAYERS_email_?.Truncate( 250 );
            set => _PAYERS_email_ = value?.Truncate( 250 );
        }


        private String _Employers_address_1_;
        public String Employers_address_1_ {
            get => _Employers_address_1_?.Truncate( 40 );
            set => _Employers_address_1_ = value?.Truncate( 40 );
        }


        private String _RECIPIENTS_phone_;
        public String RECIPIENTS_phone_ {
            get => _RECIPIENTS_phone_?.Truncate( 14 );
            set => _RECIPIENTS_phone_ = value?.Truncate( 14 );
        }


        private String _Employers_address_2_;
        public String Employers_address_2_ {
            get => _Employers_address_2_?.Truncate( 40 );
            set => _Employers_address_2_ = value?.Truncate( 40 );
        }


        private String _Employers_city_;
        public String Employers_city_ {
            get => _Employers_city_?.Truncate( 22 );
            set => _Employers_city_ = value?.Truncate( 22 );
        }


        private String _Employers_state_;
        public String Employers_state_ {
            get => _Employers_state_?.Truncate( 15 );
            set => _Employers_state_ = value?.Truncate( 15 );
        }


        private String _Employers_country_code_;
        public String Employers_country_code_ {
            // The two-character limit keeps only a two-letter code. For example, "USA" is stored
            // and read back as "US".
            get => _Employers_country_code_?.Truncate( 2 );
            set => _Employers_country_code_ = value?.Truncate( 2 );
        }


        private String _Employers_ZIP_code_;
        public String Employers_ZIP_code_ {
            get => _Employers_ZIP_code_?.Truncate( 15 );
            set => _Employers_ZIP_code_ = value?.Truncate( 15 );
        }


        private String _Number_Forms_W2c_;
        /// <summary>
        /// The form count is stored as a string of at most 5 characters, not as a number. For
        /// example, "123456" becomes "12345", and no digit check is made here.
        /// </summary>
        public String Number_Forms_W2c_ {
            get => _Number_Forms_W2c_?.Truncate( 5 );
            set => _Number_Forms_W2c_ = value?.Truncate( 5 );
        }


        private String _Establishment_number_;
        public String Establishment_number_ {
            get => _Establishment_number_?.Truncate( 20 );
            set => _Establishment_number_ = value?.Truncate( 20 );
        }


        private String _Employers_state_ID_;
        public String Employers_state_ID_ {
            get => _Employers_state_ID_?.Truncate( 20 );
            set => _Employers_state_ID_ = value?.Truncate( 20 );
        }


        /// <summary>
        /// Holds at most 10 characters, which fits an EIN written with a hyphen, such as two
        /// digits, a hyphen and seven digits.
        /// </summary>
        private String _Employers_originally_FedEIN_;
        public String Employers_originally_FedEIN_ {
            get => _Employers_originally_FedEIN_?.Truncate( 10 );
            set => _Employers_originally_FedEIN_ = value?.Truncate( 10 );
        }


        private String _Incorrect_establishment_number_;
        public String Incorrect_establishment_number_ {
            get => _Incorrect_establishment_number_?.Truncate( 20 );
            set => _Incorrect_establishment_number_ = value?.Truncate( 20 );
        }


        private String _Employers_incorrect_StID_;
        public String Employers_incorrect_StID_ {
            get => _Employers_incorrect_StID_?.Truncate( 20 );
            set => _Employers_incorrect_StID_ = value?.Truncate( 20 );
        }


        /// <summary>
        /// The money amounts are nullable decimals with no limits or rounding. Null means the box
        /// is left empty, and ToFieldData passes it on unchanged as a null FieldDataDecimal value.
        /// </summary>
        public Decimal? Wages_tips_other_prev_ { get; set; }

        public Decimal? Wages_tips_other_corr_ { get; set; }

        public Decimal? Federal_tax_withheld_prev_ { get; set; }

        public Decimal? Federal_tax_withheld_corr_ { get; set; }

        public Decimal? Social_security_wages_prev_ { get; set; }

        public Decimal? Social_security_wages_corr_ { get; set; }

        public Decimal? Social_security_withheld_prev_ { get; set; }

        public Decimal? Social_security_withheld_corr_ { get; set; }

        public Decimal? Medicare_wages_tips_prev_ { get; set; }

        public Decimal? Medicare_wages_tips_corr_ { get; set; }

        public Decimal? Medicare_tax_withheld_prev_ { get; set; }

        public Decimal? Medicare_tax_withheld_corr_ { get; set; }

        public Decimal? Social_security_tips_prev_ { get; set; }

        public Decimal? Social_security_tips_corr_ { get; set; }

        public Decimal? Allocated_tips_prev_ { get; set; }

        public Decimal? Allocated_tips_corr_ { get; set; }

        public Decimal? Dependent_care_benefits_prev_ { get; set; }

        public Decimal? Dependent_care_benefits_corr_ { get; set; }

        public Decimal? Deferred_compensation_prev_ { get; set; }

        public Decimal? Deferred_compensation_corr_ { get; set; }

        public Decimal? Nonqualified_457_prev_ { get; set; }

        public Decimal? Nonqualified_457_corr_ { get; set; }

        public Decimal? Income_tax_withheld_prev_ { get; set; }

        public Decimal? Income_tax_withheld_corr_ { get; set; }

        public Decimal? State_wages_tips_prev_ { get; set; }

        public Decimal? State_wages_tips_corr_ { get; set; }

        public Decimal? State_income_tax_prev_ { get; set; }

        public Decimal? State_income_tax_corr_ { get; set; }

        public Decimal? Local_wages_tips_prev_ { get; set; }

        public Decimal? Local_wages_tips_corr_ { get; set; }

        public Decimal? Local_income_tax_prev_ { get; set; }

        public Decimal? Local_income_tax_corr_ { get; set; }

        /// <summary>
        /// The two explanation lines are plain auto-properties, so unlike most other strings here
        /// they have no length limit.
        /// </summary>
        public String Explain_decreases_1_ { get; set; }

        public String Explain_decreases_2_ { get; set; }

        /// <summary>
        /// Nullable date, so a form that has no filing date emits a null FieldDataDate.
        /// </summary>
        public DateTime? Date_return_filed_ { get; set; }

        private String _Employers_contact_person_;
        public String Employers_contact_person_ {
            get => _Employers_contact_person_?.Truncate( 27 );
            set => _Employers_contact_person_ = value?.Truncate( 27 );
        }


        private String _Employers_telephone_number_;
        public String Employers_telephone_number_ {
            get => _Employers_telephone_number_?.Truncate( 15 );
            set => _Employers_telephone_number_ = value?.Truncate( 15 );
        }


        private String _Employers_fax_number_;
        public String Employers_fax_number_ {
            get => _Employers_fax_number_?.Truncate( 15 );
            set => _Employers_fax_number_ = value?.Truncate( 15 );
        }


        private String _Employers_email_address_;
        public String Employers_email_address_ {
            get => _Employers_email_address_?.Truncate( 250 );
            set => _Employers_email_address_ = value?.Truncate( 250 );
        }


        /// <summary>
        /// This enum and the two Kind_of_ enums are turned into text by ToFieldData. The member
        /// named NoSelection becomes an empty string.
        /// </summary>
        public eW_3CIRS_Choice_ IRS_Choice_ { get; set; }

        /// <summary>
        /// Nullable flag, so there are three states: yes, no and not answered. ToFieldData passes
        /// all three through as a FieldDataBool.
        /// </summary>
        public Boolean? ThirdParty_sick_pay_ { get; set; }

        public eW_3CKind_of_Payer_ Kind_of_Payer_ { get; set; }

        public eW_3CKind_of_Employer_ Kind_of_Employer_ { get; set; }


        /// <summary>
        /// Read-only and computed again on every read from the four employer address properties.
        /// Those properties are already truncated, so the formatter sees the shortened values. It
        /// has no setter or backing field, and only ToFieldData stores its result.
        /// </summary>
        public String Employers_City_State_Zip_ {
            get {
                var formatter = new CityStateZipCountryFormatter();
                formatter.City = Employers_city_;
                formatter.State = Employers_state_;
                formatter.Zip = Employers_ZIP_code_;
                formatter.Country = Employers_country_code_;
                return formatter.Format();
            }
        }

        /// <summary>
        /// Holds at most 10 characters, the same limit as the other EIN field above.
        /// </summary>
        private String _Employers_Federal_EIN_;
        public String Employers_Federal_EIN_ {
            get => _Employers_Federal_EIN_?.Truncate( 10 );
            set => _Employers_Federal_EIN_ = value?.Truncate( 10 );
        }



        private String PayerToField( String payerFieldName ) {
            return "";
        }

        private String RecipientToField( String recipientFieldName ) {
            return "";
        }


        /// <summary>
        /// Runs all rule sets and builds a result that both flags validity and carries a JSON text
        /// of the errors. For example, if the only failing field is "Name" with two different
        /// messages, the JSON is { "Name":"msg1|msg2", "form":"msg1|msg2" }, and validForm is
        /// false. With no errors the JSON is "{  }" and validForm stays true.
        /// </summary>
        public ValidationResult Validate() {
            // Without this line, errors from an earlier call would stay in the list and be
            // reported again.
            _formErrors.Clear();

            // The payer rules run only when this instance also implements IFireFormPayer. The
            // recipient rules below work the same way with IFireFormRecipient.
            if( this is IFireFormPayer payer ) {
                PayerValidation( payer );
            }
            if( this is IFireFormRecipient recipient ) {
                RecipientValidation( recipient );
            }
            // Form-specific rules run after the payer and recipient rules, so their results also
            // end up in _formErrors before grouping.
            FormValidation();

            Boolean validForm = true;
            Boolean payerValid = true;
            Boolean recValid = true;
            var resultsList = new List<String>();
            var allMessages = new HashSet<String>();

            // Only failed results are grouped by field name. Each group keeps every result for
            // that field, in the order they were added.
            var errorsByField = _formErrors
                .Where( q => !q.IsValid )
                .GroupBy( q => q.Field, ( key, g ) => new {
                    field = key,
                    validators = g.ToList()
                } );

            // Any group at all means at least one failure, so the form as a whole is marked
            // invalid.
            foreach( var item in errorsByField ) {
                validForm = false;
                List<String> messageList = new List<String>();
                // Repeated messages for one field are dropped, so a rule that fires twice for the
                // same field still shows its text only once. allMessages is a set, so it collects
                // each message at most once across all fields.
                foreach( var q in item.validators.Distinct() ) {
                    if( !messageList.Contains( q.Message ) ) {
                        messageList.Add( q.Message );
                    }
                    allMessages.Add( q.Message );
                }
                // The messages for one field are joined with "|", for example "This field is
                // required.|Please enter a valid state code.".
                String fieldMessages = String.Join( "|", messageList );
                if( _payerFields.Contains( item.field ) ) {
                    payerValid = false;
                }
                if( _recipientFields.Contains( item.field ) ) {
                    recValid = false;
                }
                // The field name and the joined messages are written as a "name":"messages" pair.
                // The text is inserted as it is, with no escaping.
                resultsList.Add( $"\"{item.field}\":\"{fieldMessages}\"" );
            }
            // The validity flags are added after all field entries, so they appear near the end of
            // the JSON object.
            if( !payerValid ) {
                resultsList.Add( $"\"{"isPayerValid"}\":\"{"false"}\"" );
            }
            if( !recValid ) {
                resultsList.Add( $"\"{"isRecipientValid"}\":\"{"false"}\"" );
            }

            // The "form" entry lists every distinct message from all fields. It is added only when
            // at least one message exists.
            var formMessages = String.Join( "|", allMessages );
            if( formMessages.Length > 0 ) {
                resultsList.Add( $"\"{"form"}\":\"{formMessages}\"" );
            }

            // The pairs are joined with ", " and wrapped in braces, giving one flat JSON object
            // whose values are all strings.
            String json = "{ " + String.Join( ", ", resultsList ) + " }";
            return new ValidationResult( Id, validForm, json );
        }

        void FormValidation() {
        }

        /// <summary>
        /// Checks the payer's TIN, name, address, contact details and required phone number. Each
        /// rule calls ValidateTrue, so a true condition means the input failed. Several rules can
        /// fail for the same field, and each failure is recorded on its own.
        /// </summary>
        void PayerValidation( IFireFormPayer payer ) {
            // A missing TIN is always reported, whatever this form's type is.
            ValidateTrue( payer.TinNumber.IsEmpty(), "This field is required.", PayerToField( "TinNumber" ) );

            // When the payer has separate first and last names, the name that is required depends
            // on the TIN format. The pattern with two digits, a hyphen and seven digits is treated
            // as an EIN and needs the business name. The pattern 3-2-4 digits is treated as an SSN
            // and needs first and last names.
            if( this is IFireFormPayerNames payerNames ) {
                ValidateTrue( payer.Name.IsEmpty() && payer.TinNumber.IsMatch( @"^\d{2}-\d{7}$" ), "Payer's business or entity name is required when TIN type is EIN.", PayerToField( "Name" ) );
                // If the TIN matches neither format, for example when it is empty or written
                // without hyphens, the business name is still required.
                ValidateTrue( payer.Name.IsEmpty() && !payer.TinNumber.IsMatch( @"^\d{2}-\d{7}$" ) && !payer.TinNumber.IsMatch( @"^\d{3}-\d{2}-\d{4}$" ), "Payer's business or entity name is required.", PayerToField( "Name" ) );
                ValidateTrue( payerNames.FirstName.IsEmpty() && payer.TinNumber.IsMatch( @"^\d{3}-\d{2}-\d{4}$" ), "Payer's first name is required if TIN type is SSN.", PayerToField( "FirstName" ) );
                ValidateTrue( payerNames.LastName.IsEmpty() && payer.TinNumber.IsMatch( @"^\d{3}-\d{2}-\d{4}$" ), "Payer’s last name is required if TIN type is SSN.", PayerToField( "LastName" ) );
            }
            else {
                ValidateTrue( payer.Name.IsEmpty(), "Payer's name is required.", PayerToField( "Name" ) );
            }

            // The name may use only letters, digits, space and the characters , . & ' -. An empty
            // value passes because of "|^$" and because of the IsEmpty guard.
            ValidateTrue( !payer.Name.IsEmpty() && !payer.Name.IsMatch( @"^[a-zA-Z0-9,.&'\- ]*$|^$" ), "Payer name may only contain A-Z, 0-9, hyphens, apostrophes, period, comma, and ampersand.", PayerToField( "Name" ) );

            ValidateTrue( payer.StreetAddress.IsEmpty(), "This field is required.", PayerToField( "StreetAddress" ) );
            // An address made only of zeros, such as "000", counts as invalid. The address is
            // trimmed first, so " 0 " is also rejected.
            ValidateTrue( !payer.StreetAddress.IsEmpty() && payer.StreetAddress.Trim().IsMatch( @"^0+$" ), "Please enter a valid Address.", PayerToField( "StreetAddress" ) );

            ValidateTrue( payer.Country.IsEmpty(), "This field is required.", PayerToField( "Country" ) );
            // For the payer, only the country value "US" is accepted. A value such as "CA" fails
            // here.
            ValidateTrue( !payer.Country.IsEmpty() && !payer.Country.IsMatch( @"^(US)$" ), "Only US is accepted for Payer country.", PayerToField( "Country" ) );
            ValidateTrue( payer.State.IsEmpty(), "This field is required.", PayerToField( "State" ) );
            // The state must match one of the listed two-letter codes exactly. The match is on the
            // whole string, so "NYC" or "ny" fails, unless IsMatch ignores case.
            ValidateTrue( !payer.State.IsEmpty() && !payer.State.IsMatch( @"^(AL|AK|AZ|AR|CA|CO|CT|DE|DC|FL|GA|HI|ID|IL|IN|IA|KS|KY|LA|ME|MD|MA|MI|MN|MS|MO|MT|NE|NV|NH|NJ|NM|NY|NC|ND|OH|OK|OR|PA|RI|SC|SD|TN|TX|UT|VT|VA|WA|WV|WI|WY|AS|GU|PR|VI|AA|AE|AP|FM|MP|MH|PW)$" ), "Please enter a valid state code.", PayerToField( "State" ) );
            ValidateTrue( payer.City.IsEmpty(), "This field is required.", PayerToField( "City" ) );
            ValidateTrue( !payer.City.IsEmpty() && !payer.City.Trim().IsMatch( @"^[a-zA-Z0-9,.&'\- ]*$|^$" ), "Please enter a valid City.", PayerToField( "City" ) );
            ValidateTrue( payer.PostalCode.IsEmpty(), "This field is required.", PayerToField( "PostalCode" ) );
            // Forms that implement I_1042_S skip the ZIP format check. The required check above
            // still applies to them.
            if( !(this is I_1042_S) ) {
                // The ZIP may be 5 digits, 9 digits, or 5 digits, a hyphen and 4 digits. For
                // example, "12345-6789" passes and "1234" fails.
                ValidateTrue( !payer.PostalCode.IsEmpty() && !payer.PostalCode.IsMatch( @"^(\d{5})$|^(\d{9})$|^(\d{5})-(\d{4})$" ), "Please enter a valid ZIP code.", PayerToField( "PostalCode" ) );
            }

            // The phone is checked only when the country is empty, US or CA. The pattern accepts
            // ten digits with optional brackets, hyphens and spaces. It rejects area code 000,
            // exchange 000, and sequences such as 111-111-1111 or 123-456-7890.
            ValidateTrue( !payer.PhoneNumber.IsEmpty() && (payer.Country.IsEmpty() || payer.Country.IsEqual( "US" ) || payer.Country.IsEqual( "CA" )) && !payer.PhoneNumber.IsMatch( @"^(?!\(?111\)?-? *(111)-? *-?(1111))(?!\(?222\)?-? *(222)-? *-?(2222))(?!\(?333\)?-? *(333)-? *-?(3333))(?!\(?444\)?-? *(444)-? *-?(4444))(?!\(?555\)?-? *(555)-? *-?(5555))(?!\(?666\)?-? *(666)-? *-?(6666))(?!\(?777\)?-? *(777)-? *-?(7777))(?!\(?888\)?-? *(888)-? *-?(8888))(?!\(?999\)?-? *(999)-? *-?(9999))(?!\(?987\)?-? *(654)-? *-?(3210))(?!\(?123\)?-? *(456)-? *-?(7890))(?!\(?000\)?)\(?\d{3}\)?-? *(?!000)\d{3}-? *-?\d{4}$" ), "Please enter a valid phone number.", PayerToField( "PhoneNumber" ) );
            ValidateTrue( !payer.Email.IsEmpty() && !payer.Email.IsMatch( @"^(([A-Za-z0-9~!#$%^&*_+{}|?’=/`](\.|-|\+){0,1})+[A-Za-z0-9~!#$%^&*_+{}|?’=/`]|[A-Za-z0-9])\@([A-Za-z0-9])+((-){0,1}[A-Za-z0-9]+)+((\.){1}[A-Za-z0-9]+)+$" ), "Please enter a valid email.", PayerToField( "Email" ) );
            // The double negation equals "is any of MISC, NEC, B, DIV, INT, R, or is G". For any
            // of those form types, an empty payer phone is an error.
            if( !(!(this is I_1099_MISC) && !(this is I_1099_NEC) && !(this is I_1099_B) && !(this is I_1099_DIV) && !(this is I_1099_INT) && !(this is I_1099_R)) || this is I_1099_G ) {
                ValidateTrue( payer.PhoneNumber.IsEmpty(), "Please enter a valid Payer Telephone no.", PayerToField( "PhoneNumber" ) );
            }
            // The same pattern applies here: W-2, W-2C, 1094-C or 1095-C. Only the word used for
            // the payer in the message changes between these blocks.
            if( !(!(this is IW_2) && !(this is IW_2C) && !(this is I_1094_C)) || this is I_1095_C ) {
                ValidateTrue( payer.PhoneNumber.IsEmpty(), "Please enter a valid Employer Telephone no.", PayerToField( "PhoneNumber" ) );
            }
            // This covers 1098-T, 1099-S or 1099-K.
            if( !(!(this is I_1098_T) && !(this is I_1099_S)) || this is I_1099_K ) {
                ValidateTrue( payer.PhoneNumber.IsEmpty(), "Please enter a valid Filer Telephone no.", PayerToField( "PhoneNumber" ) );
            }
            // Each block from here down checks the same thing, an empty payer phone. It changes
            // only the role word in the message to fit the matching form interface. A form that
            // matches more than one block gets more than one message.
            if( this is I_1095_B || this is I_5498_QA ) {
                ValidateTrue( payer.PhoneNumber.IsEmpty(), "Please enter a valid Issuer Telephone no.", PayerToField( "PhoneNumber" ) );
            }
            if( this is I_5498 ) {
                ValidateTrue( payer.PhoneNumber.IsEmpty(), "Please enter a valid Trustee or Issuer Telephone no.", PayerToField( "PhoneNumber" ) );
            }
            if( this is I_5498_SA || this is I_941 ) {
                ValidateTrue( payer.PhoneNumber.IsEmpty(), "Please enter a valid Trustee Telephone no.", PayerToField( "PhoneNumber" ) );
            }
            if( this is I_1098 ) {
                ValidateTrue( payer.PhoneNumber.IsEmpty(), "Please enter a valid Lender Telephone no.", PayerToField( "PhoneNumber" ) );
            }
            if( this is I_1099_C ) {
                ValidateTrue( payer.PhoneNumber.IsEmpty(), "Please enter a valid Creditor Telephone no.", PayerToField( "PhoneNumber" ) );
            }
            if( this is I_1042_S ) {
                ValidateTrue( payer.PhoneNumber.IsEmpty(), "Please enter a valid Witholding Agent Telephone no.", PayerToField( "PhoneNumber" ) );
            }
            if( this is I_940 ) {
                ValidateTrue( payer.PhoneNumber.IsEmpty(), "Please enter a valid Employer Telephone no.", PayerToField( "PhoneNumber" ) );
            }

        }

        /// <summary>
        /// Checks the recipient's TIN, names, address, country-dependent state, ZIP and phone, and
        /// email. The state, ZIP and phone formats are enforced only for the countries that the
        /// code tests for.
        /// </summary>
        void RecipientValidation( IFireFormRecipient recipient ) {
            // Forms that implement I_1095_B may leave the recipient TIN empty.
            if( !(this is I_1095_B) ) {
                ValidateTrue( recipient.TinNumber.IsEmpty(), "This field is required.", RecipientToField( "TinNumber" ) );
            }

            ValidateTrue( !recipient.FirstName.IsEmpty() && !recipient.FirstName.IsMatch( @"^[a-zA-Z0-9,.&'\- ]*$|^$" ), "Recipient first name may only contain A-Z, 0-9, hyphens, apostrophes, period, comma, and ampersand.", RecipientToField( "FirstName" ) );

            // When a business-name field exists, the required name depends on the TIN format, in
            // the same way as for the payer.
            if( this is IFireFormRecipientBusinessName businessRecipient ) {
                ValidateTrue( businessRecipient.BusinessName.IsEmpty() && recipient.TinNumber.IsMatch( @"^\d{2}-\d{7}$" ), "Recipient's business or entity name is required when TIN type is EIN.", RecipientToField( "BusinessName" ) );
                ValidateTrue( recipient.FirstName.IsEmpty() && recipient.TinNumber.IsMatch( @"^\d{3}-\d{2}-\d{4}$" ), "Recipient's first name is required if TIN type is SSN.", RecipientToField( "FirstName" ) );
                ValidateTrue( recipient.LastName.IsEmpty() && recipient.TinNumber.IsMatch( @"^\d{3}-\d{2}-\d{4}$" ), "Recipient's last name is required if TIN type is SSN.", RecipientToField( "LastName" ) );
                // When the TIN matches neither format, either a business name or both first and
                // last names must be present. ValidateTrue gets three field names, so one failure
                // records the same message under all three.
                ValidateTrue( businessRecipient.BusinessName.IsEmpty() && (recipient.FirstName.IsEmpty() || recipient.LastName.IsEmpty()) && !recipient.TinNumber.IsMatch( @"^\d{3}-\d{2}-\d{4}$" ) && !recipient.TinNumber.IsMatch( @"^\d{2}-\d{7}$" ), "You must enter either both first and last name or business or entity name.", RecipientToField( "FirstName" ), RecipientToField( "LastName" ), RecipientToField( "BusinessName" ) );
            }
            else {
                // If there is no business-name field, the last name is always required.
                ValidateTrue( recipient.LastName.IsEmpty(), "Recipient's last name is required.", RecipientToField( "LastName" ) );
            }

            ValidateTrue( !recipient.LastName.IsEmpty() && !recipient.LastName.IsMatch( @"^[a-zA-Z0-9,.&'\- ]*$|^$" ), "Recipient last name may only contain A-Z, 0-9, hyphens, apostrophes, period, comma, and ampersand.", RecipientToField( "LastName" ) );
            // The middle name may hold letters only. Digits and punctuation fail, and empty
            // passes.
            ValidateTrue( !recipient.MiddleName.IsEmpty() && !recipient.MiddleName.IsMatch( @"^[a-zA-Z]*$|^$" ), "Recipient's Middle Initial may only contain 1 alpha character.", RecipientToField( "MiddleName" ) );
            ValidateTrue( !recipient.Suffix.IsEmpty() && !recipient.Suffix.IsMatch( @"^[a-zA-Z0-9,.&'\- ]*$|^$" ), "Recipient suffix may only contain A-Z, 0-9, hyphens, apostrophes, period, comma, and ampersand.", RecipientToField( "Suffix" ) );

            ValidateTrue( recipient.StreetAddress1.IsEmpty(), "This field is required.", RecipientToField( "StreetAddress1" ) );
            ValidateTrue( !recipient.StreetAddress1.IsEmpty() && recipient.StreetAddress1.Trim().IsMatch( @"^0+$" ), "Please enter a valid Address.", RecipientToField( "StreetAddress1" ) );

            ValidateTrue( recipient.Country.IsEmpty(), "This field is required.", RecipientToField( "Country" ) );
            // The country must be one of the listed two-letter codes. Unlike the payer rule,
            // values other than US are accepted.
            ValidateTrue( !recipient.Country.IsEmpty() && !recipient.Country.IsMatch( @"^(AF|AX|AL|AG|AQ|AN|AO|AV|AY|AC|AR|AM|AA|AT|AS|AU|AJ|BF|BA|FQ|BG|BB|BO|BE|BH|BN|BD|BT|BL|BK|BC|BV|BR|IO|VI|BX|BU|UV|BM|BY|CB|CM|CA|CV|CJ|CT|CD|CI|CH|KT|IP|CK|CO|CN|CF|CG|CW|CR|CS|IV|HR|CU|UC|CY|EZ|DA|DX|DJ|DO|DR|TT|EC|EG|ES|EK|ER|EN|ET|FK|FO|FM|FJ|FI|FR|FP|FS|GB|GA|GG|GM|GH|GI|GR|GL|GJ|GQ|GT|GK|GV|PU|GY|HA|HM|VT|HO|HK|HQ|HU|IC|IN|ID|IR|IZ|EI|IS|IT|JM|JN|JA|DQ|JE|JQ|JO|KZ|KE|KQ|KR|KN|KS|KV|KU|KG|LA|LG|LE|LT|LI|LY|LS|LH|LU|MC|MK|MA|MI|MY|MV|ML|MT|IM|RM|MR|MP|MF|MX|MQ|MD|MN|MG|MJ|MH|MO|MZ|WA|NR|BQ|NP|NL|NC|NZ|NU|NG|NI|NE|NF|CQ|NO|MU|OC|PK|PS|LQ|PM|PP|PF|PA|PE|RP|PC|PL|PO|RQ|QA|RO|RS|RW|TB|RN|WS|SM|TP|SA|SG|RI|SE|SL|SN|NN|LO|SI|BP|SO|SF|SX|SP|PG|CE|SH|SC|ST|SB|VC|SU|NS|SV|WZ|SW|SZ|SY|TW|TI|TZ|TH|TO|TL|TN|TD|TS|TU|TX|TK|TV|UG|UP|AE|UK|US|UY|UZ|NH|VE|VM|VQ|WQ|WF|WI|YM|ZA|ZI|OD)$" ), "Please enter a valid country code.", RecipientToField( "Country" ) );
            ValidateTrue( recipient.State.IsEmpty(), "This field is required.", RecipientToField( "State" ) );
            // The state code is checked only when the country is US. For other countries any
            // non-empty state passes, but an empty state still fails the rule above.
            ValidateTrue( !recipient.Country.IsEmpty() && recipient.Country.IsEqual( "US" ) && !recipient.State.IsEmpty() && !recipient.State.IsMatch( @"^(AL|AK|AZ|AR|CA|CO|CT|DE|DC|FL|GA|HI|ID|IL|IN|IA|KS|KY|LA|ME|MD|MA|MI|MN|MS|MO|MT|NE|NV|NH|NJ|NM|NY|NC|ND|OH|OK|OR|PA|RI|SC|SD|TN|TX|UT|VT|VA|WA|WV|WI|WY|AS|GU|PR|VI|AA|AE|AP|FM|MP|MH|PW)$" ), "Please enter a valid state code.", RecipientToField( "State" ) );
            ValidateTrue( recipient.City.IsEmpty(), "This field is required.", RecipientToField( "City" ) );
            ValidateTrue( !recipient.City.IsEmpty() && !recipient.City.Trim().IsMatch( @"^[a-zA-Z0-9,.&'\- ]*$|^$" ), "Please enter a valid City.", RecipientToField( "City" ) );
            ValidateTrue( recipient.PostalCode.IsEmpty(), "This field is required.", RecipientToField( "PostalCode" ) );
            if( !(this is I_1042_S) ) {
                // The ZIP format is checked only for US recipients, and forms that implement
                // I_1042_S skip it entirely.
                ValidateTrue( !recipient.Country.IsEmpty() && recipient.Country.IsEqual( "US" ) && !recipient.PostalCode.IsEmpty() && !recipient.PostalCode.IsMatch( @"^(\d{5})$|^(\d{9})$|^(\d{5})-(\d{4})$" ), "Please enter a valid ZIP code.", RecipientToField( "PostalCode" ) );
            }

            // This phone pattern applies when the country is empty, US or CA. It is the same
            // pattern as the payer check.
            ValidateTrue( !recipient.PhoneNumber.IsEmpty() && (recipient.Country.IsEmpty() || recipient.Country.IsEqual( "US" ) || recipient.Country.IsEqual( "CA" )) && !recipient.PhoneNumber.IsMatch( @"^(?!\(?111\)?-? *(111)-? *-?(1111))(?!\(?222\)?-? *(222)-? *-?(2222))(?!\(?333\)?-? *(333)-? *-?(3333))(?!\(?444\)?-? *(444)-? *-?(4444))(?!\(?555\)?-? *(555)-? *-?(5555))(?!\(?666\)?-? *(666)-? *-?(6666))(?!\(?777\)?-? *(777)-? *-?(7777))(?!\(?888\)?-? *(888)-? *-?(8888))(?!\(?999\)?-? *(999)-? *-?(9999))(?!\(?987\)?-? *(654)-? *-?(3210))(?!\(?123\)?-? *(456)-? *-?(7890))(?!\(?000\)?)\(?\d{3}\)?-? *(?!000)\d{3}-? *-?\d{4}$" ), "Please enter a valid phone number.", RecipientToField( "PhoneNumber" ) );
            // For other countries the phone may be a "+" followed by up to 19 digits, spaces,
            // brackets or hyphens, or it may be up to 20 such characters without the "+". For
            // example, "+44 20 1234 5678" passes.
            ValidateTrue( !recipient.PhoneNumber.IsEmpty() && ((recipient.Country.IsEmpty() || !recipient.Country.IsEqual( "US" ) && !recipient.Country.IsEqual( "CA" )) && !recipient.PhoneNumber.IsMatch( @"^([+][\d\s\(\)-]{1,19}|[\d\s\(\)-]{1,20})$" )), "Please enter a valid phone number.", RecipientToField( "PhoneNumber" ) );
            ValidateTrue( !recipient.Email.IsEmpty() && !recipient.Email.IsMatch( @"^(([A-Za-z0-9~!#$%^&*_+{}|?’=/`](\.|-|\+){0,1})+[A-Za-z0-9~!#$%^&*_+{}|?’=/`]|[A-Za-z0-9])\@([A-Za-z0-9])+((-){0,1}[A-Za-z0-9]+)+((\.){1}[A-Za-z0-9]+)+$" ), "Please enter a valid email.", RecipientToField( "Email" ) );
        }


        /// <summary>
        /// Records one failed ValidatorResult for each field passed in, but only when the condition
        /// is true. If no field is passed, nothing is recorded even when the condition holds.
        /// </summary>
        void ValidateTrue( Boolean trueExpression, String message, params String[] fields ) {
            if( trueExpression ) {
                foreach( String field in fields ) {
                    _formErrors.Add( new ValidatorResult( false, message, field ) );
                }
            }
        }

        /// <summary>
        /// The mirror of ValidateTrue: it records failures when the expression is false.
        /// </summary>
        void ValidateFalse( Boolean falseExpression, String message, params String[] fields ) {
            if( !falseExpression ) {
                foreach( String field in fields ) {
                    _formErrors.Add( new ValidatorResult( false, message, field ) );
                }
            }
        }


        /// <summary>
        /// Lists the properties in a fixed order as FieldData records. Each name ends in '#'. The
        /// values come through the property getters, so truncated strings and the computed address
        /// line are what get emitted. Strings, decimals, the date and the flag each use their own
        /// FieldData type.
        /// </summary>
        public List<FieldData> ToFieldData() {
            var fields = new List<FieldData>();

            fields.Add( new FieldDataString { Name = $"Tax_year_#", Value = Tax_year_ } );
            fields.Add( new FieldDataString { Name = $"Payer_phone_#", Value = Payer_phone_ } );
            fields.Add( new FieldDataString { Name = $"Form_corrected_#", Value = Form_corrected_ } );
            fields.Add( new FieldDataString { Name = $"RECIPIENTS_email_#", Value = RECIPIENTS_email_ } );
            fields.Add( new FieldDataString { Name = $"Employers_Name_#", Value = Employers_Name_ } );
            fields.Add( new FieldDataString { Name = $"PAYERS_email_#", Value = PAYERS_email_ } );
            fields.Add( new FieldDataString { Name = $"Employers_address_1_#", Value = Employers_address_1_ } );
            fields.Add( new FieldDataString { Name = $"RECIPIENTS_phone_#", Value = RECIPIENTS_phone_ } );
            fields.Add( new FieldDataString { Name = $"Employers_address_2_#", Value = Employers_address_2_ } );
            fields.Add( new FieldDataString { Name = $"Employers_city_#", Value = Employers_city_ } );
            fields.Add( new FieldDataString { Name = $"Employers_state_#", Value = Employers_state_ } );
            fields.Add( new FieldDataString { Name = $"Employers_country_code_#", Value = Employers_country_code_ } );
            fields.Add( new FieldDataString { Name = $"Employers_ZIP_code_#", Value = Employers_ZIP_code_ } );
            fields.Add( new FieldDataString { Name = $"Number_Forms_W2c_#", Value = Number_Forms_W2c_ } );
            fields.Add( new FieldDataString { Name = $"Establishment_number_#", Value = Establishment_number_ } );
            fields.Add( new FieldDataString { Name = $"Employers_state_ID_#", Value = Employers_state_ID_ } );
            fields.Add( new FieldDataString { Name = $"Employers_originally_FedEIN_#", Value = Employers_originally_FedEIN_ } );
            fields.Add( new FieldDataString { Name = $"Incorrect_establishment_number_#", Value = Incorrect_establishment_number_ } );
            fields.Add( new FieldDataString { Name = $"Employers_incorrect_StID_#", Value = Employers_incorrect_StID_ } );
            fields.Add( new FieldDataDecimal { Name = $"Wages_tips_other_prev_#", Value = Wages_tips_other_prev_ } );
            fields.Add( new FieldDataDecimal { Name = $"Wages_tips_other_corr_#", Value = Wages_tips_other_corr_ } );
            fields.Add( new FieldDataDecimal { Name = $"Federal_tax_withheld_prev_#", Value = Federal_tax_withheld_prev_ } );
            fields.Add( new FieldDataDecimal { Name = $"Federal_tax_withheld_corr_#", Value = Federal_tax_withheld_corr_ } );
            fields.Add( new FieldDataDecimal { Name = $"Social_security_wages_prev_#", Value = Social_security_wages_prev_ } );
            fields.Add( new FieldDataDecimal { Name = $"Social_security_wages_corr_#", Value = Social_security_wages_corr_ } );
            fields.Add( new FieldDataDecimal { Name = $"Social_security_withheld_prev_#", Value = Social_security_withheld_prev_ } );
            fields.Add( new FieldDataDecimal { Name = $"Social_security_withheld_corr_#", Value = Social_security_withheld_corr_ } );
            fields.Add( new FieldDataDecimal { Name = $"Medicare_wages_tips_prev_#", Value = Medicare_wages_tips_prev_ } );
            fields.Add( new FieldDataDecimal { Name = $"Medicare_wages_tips_corr_#", Value = Medicare_wages_tips_corr_ } );
            fields.Add( new FieldDataDecimal { Name = $"Medicare_tax_withheld_prev_#", Value = Medicare_tax_withheld_prev_ } );
            fields.Add( new FieldDataDecimal { Name = $"Medicare_tax_withheld_corr_#", Value = Medicare_tax_withheld_corr_ } );
            fields.Add( new FieldDataDecimal { Name = $"Social_security_tips_prev_#", Value = Social_security_tips_prev_ } );
            fields.Add( new FieldDataDecimal { Name = $"Social_security_tips_corr_#", Value = Social_security_tips_corr_ } );
            fields.Add( new FieldDataDecimal { Name = $"Allocated_tips_prev_#", Value = Allocated_tips_prev_ } );
            fields.Add( new FieldDataDecimal { Name = $"Allocated_tips_corr_#", Value = Allocated_tips_corr_ } );
            fields.Add( new FieldDataDecimal { Name = $"Dependent_care_benefits_prev_#", Value = Dependent_care_benefits_prev_ } );
            fields.Add( new FieldDataDecimal { Name = $"Dependent_care_benefits_corr_#", Value = Dependent_care_benefits_corr_ } );
            fields.Add( new FieldDataDecimal { Name = $"Deferred_compensation_prev_#", Value = Deferred_compensation_prev_ } );
            fields.Add( new FieldDataDecimal { Name = $"Deferred_compensation_corr_#", Value = Deferred_compensation_corr_ } );
            fields.Add( new FieldDataDecimal { Name = $"Nonqualified_457_prev_#", Value = Nonqualified_457_prev_ } );
            fields.Add( new FieldDataDecimal { Name = $"Nonqualified_457_corr_#", Value = Nonqualified_457_corr_ } );
            fields.Add( new FieldDataDecimal { Name = $"Income_tax_withheld_prev_#", Value = Income_tax_withheld_prev_ } );
            fields.Add( new FieldDataDecimal { Name = $"Income_tax_withheld_corr_#", Value = Income_tax_withheld_corr_ } );
            fields.Add( new FieldDataDecimal { Name = $"State_wages_tips_prev_#", Value = State_wages_tips_prev_ } );
            fields.Add( new FieldDataDecimal { Name = $"State_wages_tips_corr_#", Value = State_wages_tips_corr_ } );
            fields.Add( new FieldDataDecimal { Name = $"State_income_tax_prev_#", Value = State_income_tax_prev_ } );
            fields.Add( new FieldDataDecimal { Name = $"State_income_tax_corr_#", Value = State_income_tax_corr_ } );
            fields.Add( new FieldDataDecimal { Name = $"Local_wages_tips_prev_#", Value = Local_wages_tips_prev_ } );
            fields.Add( new FieldDataDecimal { Name = $"Local_wages_tips_corr_#", Value = Local_wages_tips_corr_ } );
            fields.Add( new FieldDataDecimal { Name = $"Local_income_tax_prev_#", Value = Local_income_tax_prev_ } );
            fields.Add( new FieldDataDecimal { Name = $"Local_income_tax_corr_#", Value = Local_income_tax_corr_ } );
            fields.Add( new FieldDataString { Name = $"Explain_decreases_1_#", Value = Explain_decreases_1_ } );
            fields.Add( new FieldDataString { Name = $"Explain_decreases_2_#", Value = Explain_decreases_2_ } );
            fields.Add( new FieldDataDate { Name = $"Date_return_filed_#", Value = Date_return_filed_ } );
            fields.Add( new FieldDataString { Name = $"Employers_contact_person_#", Value = Employers_contact_person_ } );
            fields.Add( new FieldDataString { Name = $"Employers_telephone_number_#", Value = Employers_telephone_number_ } );
            fields.Add( new FieldDataString { Name = $"Employers_fax_number_#", Value = Employers_fax_number_ } );
            fields.Add( new FieldDataString { Name = $"Employers_email_address_#", Value = Employers_email_address_ } );
            // An enum set to NoSelection is written as an empty string. Any other value is written
            // as its member name, with StripLeadingUnderscore applied.
            if( StripLeadingUnderscore( IRS_Choice_.ToString() ).Equals( "NoSelection" ) ) {
                fields.Add( new FieldDataString { Name = $"IRS_Choice_#", Value = "" } );
            }
            else {
                fields.Add( new FieldDataString { Name = $"IRS_Choice_#", Value = StripLeadingUnderscore( IRS_Choice_.ToString() ) } );
            }
            // The nullable flag is passed as it is, so null stays distinct from false.
            fields.Add( new FieldDataBool { Name = $"ThirdParty_sick_pay_#", Value = ThirdParty_sick_pay_ } );
            if( StripLeadingUnderscore( Kind_of_Payer_.ToString() ).Equals( "NoSelection" ) ) {
                fields.Add( new FieldDataString { Name = $"Kind_of_Payer_#", Value = "" } );
            }
            else {
                fields.Add( new FieldDataString { Name = $"Kind_of_Payer_#", Value = StripLeadingUnderscore( Kind_of_Payer_.ToString() ) } );
            }
            if( StripLeadingUnderscore( Kind_of_Employer_.ToString() ).Equals( "NoSelection" ) ) {
                fields.Add( new FieldDataString { Name = $"Kind_of_Employer_#", Value = "" } );
            }
            else {
                fields.Add( new FieldDataString { Name = $"Kind_of_Employer_#", Value = StripLeadingUnderscore( Kind_of_Employer_.ToString() ) } );
            }
            // This entry is the formatted address line built by the getter at the time of this
            // call, not a stored value.
            fields.Add( new FieldDataString { Name = $"Employers_City_State_Zip_#", Value = Employers_City_State_Zip_ } );
            fields.Add( new FieldDataString { Name = $"Employers_Federal_EIN_#", Value = Employers_Federal_EIN_ } );

            return fields;
        }

        /// <summary>
        /// Removes a leading underscore only when a digit comes right after it. C# names cannot
        /// begin with a digit. For example, "_941" becomes "941", "_A" stays "_A", and a
        /// one-character value stays unchanged.
        /// </summary>
        String StripLeadingUnderscore( String value ) {
            if( value.Length >= 2 ) {
                if( value[0] == '_' && Char.IsDigit( value[1] ) ) {
                    return value.Substring( 1 );
                }
            }
            return value;
        }
    }
}
