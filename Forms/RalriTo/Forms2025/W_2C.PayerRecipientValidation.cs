/*
 * Checks the payer and recipient blocks of a W-2C form and collects every failed rule as a
 * ValidatorResult in the shared _formErrors list. PayerValidation and RecipientValidation each run
 * a fixed sequence of field checks. Each check goes through ValidateTrue, which records one error
 * per named field whenever its condition holds. Some checks are switched on or off by `this is`
 * tests against form interfaces, so the rules that apply depend on which interfaces this object
 * implements. Nothing here clears the list, so errors from both methods, and from repeated calls,
 * pile up together.
 */
using System;
using System.Collections.Generic;
using FireFormCode;
using FireFormInterfaces;
using FireFormInterfaces.Forms2025;
using FireFormValidations;

namespace RalriTo.Forms2025
{
    /// <summary>
    /// W-2C form data model
    /// </summary>
    [FormYear(2025)]
    [FormType("W-2C")]
    [DataObject]
    [DataOperationClass(typeof(W_2C_DatabaseOperations))]
    public partial class W_2C : IW_2C, IId, IFormValidation, IFireFormPayer, IFireFormRecipient
    {

        /// <summary>
        /// Shared error sink for ValidateTrue and ValidateFalse; each entry is built with a false
        /// result flag, the message and one field name, and the methods in this file only ever
        /// append to it.
        /// </summary>
        private List<ValidatorResult> _formErrors = new List<ValidatorResult>();

        /// <summary>
        /// Most fields get a required check followed by a format check guarded by !IsEmpty, so an
        /// empty field yields exactly one "required" error rather than a required error plus a
        /// format error. Phone number is the exception: it has no unconditional required check and
        /// becomes required only through the form-type tests at the end.
        /// </summary>
        private void PayerValidation(IFireFormPayer payer)
        {
            // Payer's TIN
            this.ValidateTrue(payer.TinNumber.IsEmpty(),
                "This field is required.", PayerToField("TinNumber"));

            // Payer's name
            this.ValidateTrue(payer.Name.IsEmpty(),
                "This field is required.", PayerToField("Name"));
            // The allowed set is letters, digits, comma, period, ampersand, apostrophe, hyphen and
            // space, so "Smith & Sons, Inc." passes while "Smith/Sons" or "Acme #1" records an
            // error.
            this.ValidateTrue(
            !payer.Name.IsEmpty() && !payer.Name.IsMatch(@"^[a-zA-Z0-9,.&'\- ]*$|^$"),
            "Payer name may only contain A-Z, 0-9, hyphens, apostrophes, period, comma, and ampersand.",
             PayerToField("Name"));
            // Payer's Address
            this.ValidateTrue(payer.StreetAddress.IsEmpty(),
                "This field is required.", PayerToField("StreetAddress"));
                    // Catches addresses made only of zeros once surrounding whitespace is trimmed,
                    // such as "000" or " 0 ", which would otherwise satisfy the required check
                    // above.
                    this.ValidateTrue(
            !payer.StreetAddress.IsEmpty() && payer.StreetAddress.Trim().IsMatch(@"^[0]+$"),
            "Please enter a valid Address.",
             PayerToField("StreetAddress"));
            // Payer's country
            this.ValidateTrue(
                payer.Country.IsEmpty(),
                "This field is required.", PayerToField("Country"));
            // The pattern is anchored at both ends, so the payer country must be exactly "US"; any
            // other non-empty value, even a valid recipient country code, is rejected.
            this.ValidateTrue(
            !payer.Country.IsEmpty() &&
            !payer.Country.IsMatch(@"^(US)$"),
            "Only US is accepted for Payer country.",

                 PayerToField("Country"));
            // Payer's State/Province
            this.ValidateTrue(
                payer.State.IsEmpty(),
                "This field is required.", PayerToField("State"));
            // The same fixed list of two-letter codes is used for recipients further down. For the
            // payer it is applied unconditionally, because the payer country can only be US.
            this.ValidateTrue(
                !payer.State.IsEmpty() &&
                !payer.State.IsMatch(
                    @"^(AL|AK|AZ|AR|CA|CO|CT|DE|DC|FL|GA|HI|ID|IL|IN|IA|KS|KY|LA|ME|MD|MA|MI|MN|MS|MO|MT|NE|NV|NH|NJ|NM|NY|NC|ND|OH|OK|OR|PA|RI|SC|SD|TN|TX|UT|VT|VA|WA|WV|WI|WY|AS|GU|PR|VI|AA|AE|AP|FM|MP|MH|PW)$"),
                "Please enter a valid state code.", PayerToField("State"));
            // Payer's City
            this.ValidateTrue(payer.City.IsEmpty(),
                "This field is required.", PayerToField("City"));
            // City is trimmed before matching, and it uses the same character set as the name
            // check, so "St. Louis" passes but "Paris (Cedex)" fails.
            this.ValidateTrue(
            !payer.City.IsEmpty()  && !payer.City.Trim().IsMatch(@"^[a-zA-Z0-9,.&'\- ]*$|^$"),
             "Please enter a valid City.",
            PayerToField("City"));
            // Payer's Zip code
            this.ValidateTrue(payer.PostalCode.IsEmpty(),
                "This field is required.", PayerToField("PostalCode"));

            // For objects implementing I_1042_S the ZIP format check is skipped entirely, but the
            // required check just above still applies.
            if (!(this is I_1042_S))
            {
                // Accepts five digits, nine digits, or five digits, a hyphen and four digits:
                // "12345", "123456789" and "12345-6789" pass, while "1234" and "12345 6789" record
                // an error.
                this.ValidateTrue(!payer.PostalCode.IsEmpty() &&
                !payer.PostalCode.IsMatch(@"^(\d{5})$|^(\d{9})$|^(\d{5})-(\d{4})$"),
                "Please enter a valid ZIP code.", PayerToField("PostalCode"));
            }

            // Payer's Telephone number
            this.ValidateTrue(!payer.PhoneNumber.IsEmpty() &&
            (payer.Country.IsEmpty() || payer.Country.IsEqual("US") || payer.Country.IsEqual("CA")) &&
                !payer.PhoneNumber.IsMatch(
                    @"^(?!\(?111\)?-? *(111)-? *-?(1111))(?!\(?222\)?-? *(222)-? *-?(2222))(?!\(?333\)?-? *(333)-? *-?(3333))(?!\(?444\)?-? *(444)-? *-?(4444))(?!\(?555\)?-? *(555)-? *-?(5555))(?!\(?666\)?-? *(666)-? *-?(6666))(?!\(?777\)?-? *(777)-? *-?(7777))(?!\(?888\)?-? *(888)-? *-?(8888))(?!\(?999\)?-? *(999)-? *-?(9999))(?!\(?987\)?-? *(654)-? *-?(3210))(?!\(?123\)?-? *(456)-? *-?(7890))(?!\(?000\)?)\(?\d{3}\)?-? *(?!000)\d{3}-? *-?\d{4}$"),
                "Please enter a valid phone number.", PayerToField("PhoneNumber"));            

            // Payer's Email
            this.ValidateTrue(!payer.Email.IsEmpty() &&
                !payer.Email.IsMatch(@"^.+@[a-zA-Z0-9-]+\.[a-zA-Z0-9-.]+$"),
                "Please enter a valid email.", PayerToField("Email"));

            // Each test below checks whether this object implements the named interface and, if
            // so, makes the phone number required with a role-specific message. The tests are
            // independent ifs rather than else-ifs, so an object matching several interfaces gets
            // one error per match on the same field.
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
            // W_2C declares IW_2C, so this branch always applies here: a W-2C payer without a
            // phone number gets the "Employer's Contact number" error.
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
        /// Mirrors PayerValidation for the recipient, with some differences. The name is split into
        /// parts, and only the last name is required. Country may be any code from a fixed list
        /// rather than only US. State and ZIP format checks apply only when the country is US.
        /// Phone numbers get separate domestic and international patterns.
        /// </summary>
        private void RecipientValidation(IFireFormRecipient recipient)
        {
            // Without braces this if governs only the next statement. So only the TIN required
            // check is skipped for I_1095_B, and every later check still runs.
            if (!(this is I_1095_B))
            // Recipient's TIN
            this.ValidateTrue(recipient.TinNumber.IsEmpty(),
                "This field is required.", RecipientToField("TinNumber"));
            // Recipient's first name
            this.ValidateTrue(
            !recipient.FirstName.IsEmpty() && !recipient.FirstName.IsMatch(@"^[a-zA-Z0-9,.&'\- ]*$|^$"),
            "Recipient first name may only contain A-Z, 0-9, hyphens, apostrophes, period, comma, and ampersand.",
            RecipientToField("FirstName"));
            // Recipient's last name
            this.ValidateTrue(recipient.LastName.IsEmpty(),
                "This field is required.", RecipientToField("LastName"));
            this.ValidateTrue(
            !recipient.LastName.IsEmpty() && !recipient.LastName.IsMatch(@"^[a-zA-Z0-9,.&'\- ]*$|^$"),
             "Recipient last name may only contain A-Z, 0-9, hyphens, apostrophes, period, comma, and ampersand.",
            RecipientToField("LastName"));
            // Only letters are allowed, so "J" passes while "J." or "2" records an error.
            this.ValidateTrue(
            !recipient.MiddleName.IsEmpty() && !recipient.MiddleName.IsMatch(@"^[a-zA-Z]*$|^$"),
            "Recipient's Middle Initial may only contain 1 alpha character.",
             RecipientToField("MiddleName"));
            this.ValidateTrue(
            !recipient.Suffix.IsEmpty() && !recipient.Suffix.IsMatch(@"^[a-zA-Z0-9,.&'\- ]*$|^$"),
             "Recipient suffix may only contain A-Z, 0-9, hyphens, apostrophes, period, comma, and ampersand.",
            RecipientToField("Suffix"));
            // Recipient's Address
            this.ValidateTrue(recipient.StreetAddress1.IsEmpty(),
                "This field is required.", RecipientToField("StreetAddress1"));
            this.ValidateTrue(
            !recipient.StreetAddress1.IsEmpty() && recipient.StreetAddress1.Trim().IsMatch(@"^[0]+$"),
            "Please enter a valid Address.",
             RecipientToField("StreetAddress1"));
            // Recipient's country
            this.ValidateTrue(
                recipient.Country.IsEmpty(),
                "This field is required.", RecipientToField("Country"));
            // The country must match one entry in this fixed list of two-letter codes exactly;
            // "US" is in the list, and an unlisted value records an error.
            this.ValidateTrue(
           !recipient.Country.IsEmpty() &&
            !recipient.Country.IsMatch(
                        @"^(AF|AX|AL|AG|AQ|AN|AO|AV|AY|AC|AR|AM|AA|AT|AS|AU|AJ|BF|BA|FQ|BG|BB|BO|BE|BH|BN|BD|BT|BL|BK|BC|BV|BR|IO|VI|BX|BU|UV|BM|BY|CB|CM|CA|CV|CJ|CT|CD|CI|CH|KT|IP|CK|CO|CN|CF|CG|CW|CR|CS|IV|HR|CU|UC|CY|EZ|DA|DX|DJ|DO|DR|TT|EC|EG|ES|EK|ER|EN|ET|FK|FO|FM|FJ|FI|FR|FP|FS|GB|GA|GG|GM|GH|GI|GR|GL|GJ|GQ|GT|GK|GV|PU|GY|HA|HM|VT|HO|HK|HQ|HU|IC|IN|ID|IR|IZ|EI|IS|IT|JM|JN|JA|DQ|JE|JQ|JO|KZ|KE|KQ|KR|KN|KS|KV|KU|KG|LA|LG|LE|LT|LI|LY|LS|LH|LU|MC|MK|MA|MI|MY|MV|ML|MT|IM|RM|MR|MP|MF|MX|MQ|MD|MN|MG|MJ|MH|MO|MZ|WA|NR|BQ|NP|NL|NC|NZ|NU|NG|NI|NE|NF|CQ|NO|MU|OC|PK|PS|LQ|PM|PP|PF|PA|PE|RP|PC|PL|PO|RQ|QA|RO|RS|RW|TB|RN|WS|SM|TP|SA|SG|RI|SE|SL|SN|NN|LO|SI|BP|SO|SF|SX|SP|PG|CE|SH|SC|ST|SB|VC|SU|NS|SV|WZ|SW|SZ|SY|TW|TI|TZ|TH|TO|TL|TN|TD|TS|TU|TX|TK|TV|UG|UP|AE|UK|US|UY|UZ|NH|VE|VM|VQ|WQ|WF|WI|YM|ZA|ZI|OD)$"),
             "Please enter a valid country code.",
                 RecipientToField("Country"));
            // Recipient's State/Province
            this.ValidateTrue(
                recipient.State.IsEmpty(),
                "This field is required.", RecipientToField("State"));
            // The state required check above applies to every country, but the code list is
            // enforced only when the country equals "US". A recipient in another country can
            // therefore enter any non-empty state or province text.
            this.ValidateTrue(
            !recipient.Country.IsEmpty() && recipient.Country.IsEqual("US") && !recipient.State.IsEmpty() &&
            !recipient.State.IsMatch(
                    @"^(AL|AK|AZ|AR|CA|CO|CT|DE|DC|FL|GA|HI|ID|IL|IN|IA|KS|KY|LA|ME|MD|MA|MI|MN|MS|MO|MT|NE|NV|NH|NJ|NM|NY|NC|ND|OH|OK|OR|PA|RI|SC|SD|TN|TX|UT|VT|VA|WA|WV|WI|WY|AS|GU|PR|VI|AA|AE|AP|FM|MP|MH|PW)$"),
             "Please enter a valid state code.",
                 RecipientToField("State"));
            // Recipient's City
            this.ValidateTrue(recipient.City.IsEmpty(),
                "This field is required.", RecipientToField("City"));
            this.ValidateTrue(
            !recipient.City.IsEmpty() && !recipient.City.Trim().IsMatch(@"^[a-zA-Z0-9,.&'\- ]*$|^$"),
             "Please enter a valid City.",
            RecipientToField("City"));
            // Recipient's Zip code
            this.ValidateTrue(recipient.PostalCode.IsEmpty(),
                "This field is required.", RecipientToField("PostalCode"));

            // As for the payer, objects implementing I_1042_S skip the ZIP format check but not
            // the required check.
            if (!(this is I_1042_S))
            {
                // The ZIP format is enforced only for US recipients, so a foreign postal code such
                // as "SW1A 1AA" passes when the country is not "US".
                this.ValidateTrue(!recipient.Country.IsEmpty() && recipient.Country.IsEqual("US") && !recipient.PostalCode.IsEmpty() &&
                !recipient.PostalCode.IsMatch(@"^(\d{5})$|^(\d{9})$|^(\d{5})-(\d{4})$"),
                "Please enter a valid ZIP code.", RecipientToField("PostalCode"));
            }

            // Recipient's Telephone number
            this.ValidateTrue(!recipient.PhoneNumber.IsEmpty() &&
            (recipient.Country.IsEmpty() || recipient.Country.IsEqual("US") || recipient.Country.IsEqual("CA")) &&
                !recipient.PhoneNumber.IsMatch(
                    @"^(?!\(?111\)?-? *(111)-? *-?(1111))(?!\(?222\)?-? *(222)-? *-?(2222))(?!\(?333\)?-? *(333)-? *-?(3333))(?!\(?444\)?-? *(444)-? *-?(4444))(?!\(?555\)?-? *(555)-? *-?(5555))(?!\(?666\)?-? *(666)-? *-?(6666))(?!\(?777\)?-? *(777)-? *-?(7777))(?!\(?888\)?-? *(888)-? *-?(8888))(?!\(?999\)?-? *(999)-? *-?(9999))(?!\(?987\)?-? *(654)-? *-?(3210))(?!\(?123\)?-? *(456)-? *-?(7890))(?!\(?000\)?)\(?\d{3}\)?-? *(?!000)\d{3}-? *-?\d{4}$"),
                "Please enter a valid phone number.", RecipientToField("PhoneNumber"));

            // The check just above applies the ten-digit pattern when the country is blank, US or
            // CA; this one applies a looser pattern when the country is blank or anything else.
            // Both run for a blank country, so a number must then satisfy both patterns. The loose
            // pattern allows an optional leading "+" and up to 20 characters in total drawn from
            // digits, spaces, parentheses and hyphens: "+44 20 7946 0958" passes, while "020-7946
            // ext 1" fails. The ten-digit pattern rejects repeated-digit numbers such as
            // "111-111-1111", the sequences "123-456-7890" and "987-654-3210", and an area code or
            // exchange of "000", while "(212) 555-1234" passes.
            this.ValidateTrue(!recipient.PhoneNumber.IsEmpty() &&
            (recipient.Country.IsEmpty() || (!recipient.Country.IsEqual("US") && !recipient.Country.IsEqual("CA"))) &&
                !recipient.PhoneNumber.IsMatch(
                    @"^([+][\d\s\(\)-]{1,19}|[\d\s\(\)-]{1,20})$"),
                "Please enter a valid phone number.", RecipientToField("PhoneNumber"));


            // Recipient's Email
            this.ValidateTrue(!recipient.Email.IsEmpty() &&
                !recipient.Email.IsMatch(@"^.+@[a-zA-Z0-9-]+\.[a-zA-Z0-9-.]+$"),
                "Please enter a valid email.",
                RecipientToField("Email"));
        }

        /// <summary>
        /// The condition describes the failure, so a true value records an error. One
        /// ValidatorResult is added per field name, which means a call with several fields adds
        /// several entries with the same message. A call with no fields adds nothing even when the
        /// condition is true.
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
        /// Inverse of ValidateTrue: the condition describes the valid state, so an error is
        /// recorded per field only when it is false. For example, ValidateFalse(x &gt; 0, ...)
        /// records an error when x is 0.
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

    }
}
