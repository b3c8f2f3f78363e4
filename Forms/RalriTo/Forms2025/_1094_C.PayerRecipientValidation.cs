/*
 * Checks payer and recipient data against required-field and format rules. Each failing rule adds
 * one error record to the shared _formErrors collection, and checking continues after a failure
 * instead of stopping at the first one. PayerValidation and RecipientValidation each evaluate a
 * fixed sequence of conditions and pass every result to ValidateTrue, which records an error only
 * when its condition holds. Field identifiers come from PayerToField or RecipientToField, so each
 * error names the property it concerns. Format checks are guarded by non-empty tests, so a blank
 * field gets only the required-field error and not a format error as well.
 */
using FireFormInterfaces;
using FireFormInterfaces.Forms2025;
using FireFormValidations;
using System;


namespace RalriTo.Forms2025
{
    public partial class _1094_C : FireFormInterfaces.Forms2025.I_1094_C, IId, IFormValidation, IFireFormPayer
    {
        /// <summary>
        /// Every check runs regardless of earlier results, so one payer can collect several errors.
        /// The state list is checked without regard to the country value.
        /// </summary>
        private void PayerValidation(IFireFormPayer payer)
        {
            ValidateTrue(payer.TinNumber.IsEmpty(), "This field is required.", PayerToField(nameof(payer.TinNumber)));
            ValidateTrue(payer.Name.IsEmpty(), "This field is required.", PayerToField(nameof(payer.Name)));
            // The name may hold letters, digits, spaces and the characters , . & ' -; for example
            // 'Smith & Co.' passes while 'Smith/Co' adds the error.
            ValidateTrue(!payer.Name.IsEmpty() && !payer.Name.IsMatch("^[a-zA-Z0-9,.&'\\- ]*$|^$"), "Payer name may only contain A-Z, 0-9, hyphens, apostrophes, period, comma, and ampersand.", PayerToField(nameof(payer.Name)));
            ValidateTrue(payer.StreetAddress.IsEmpty(), "This field is required.", PayerToField(nameof(payer.StreetAddress)));
            // A street address made only of zeros, such as '000' or ' 0 ' after trimming, is
            // rejected; any other non-empty text passes this check.
            ValidateTrue(!payer.StreetAddress.IsEmpty() && payer.StreetAddress.Trim().IsMatch("^[0]+$"), "Please enter a valid Address.", PayerToField(nameof(payer.StreetAddress)));
            ValidateTrue(payer.Country.IsEmpty(), "This field is required.", PayerToField(nameof(payer.Country)));
            // The pattern is anchored at both ends, so only the whole value US passes; 'USA'
            // fails.
            ValidateTrue(!payer.Country.IsEmpty() && !payer.Country.IsMatch("^(US)$"), "Only US is accepted for Payer country.", PayerToField(nameof(payer.Country)));
            ValidateTrue(payer.State.IsEmpty(), "This field is required.", PayerToField(nameof(payer.State)));
            // The state must be one of a fixed list of two-letter codes, which also includes codes
            // such as PR, GU, AA, AE and AP.
            ValidateTrue(!payer.State.IsEmpty()  && !payer.State.IsMatch("^(AL|AK|AZ|AR|CA|CO|CT|DE|DC|FL|GA|HI|ID|IL|IN|IA|KS|KY|LA|ME|MD|MA|MI|MN|MS|MO|MT|NE|NV|NH|NJ|NM|NY|NC|ND|OH|OK|OR|PA|RI|SC|SD|TN|TX|UT|VT|VA|WA|WV|WI|WY|AS|GU|PR|VI|AA|AE|AP|FM|MP|MH|PW)$"), "Please enter a valid state code.", PayerToField(nameof(payer.State)));
            ValidateTrue(payer.City.IsEmpty(), "This field is required.", PayerToField(nameof(payer.City)));
            ValidateTrue(!payer.City.IsEmpty() && !payer.City.Trim().IsMatch("^[a-zA-Z0-9,.&'\\- ]*$|^$"), "Please enter a valid City.", PayerToField(nameof(payer.City)));
            ValidateTrue(payer.PostalCode.IsEmpty(), "This field is required.", PayerToField(nameof(payer.PostalCode)));
            // The ZIP format check is skipped when this instance also implements I_1042_S; the
            // required check above still applies. Accepted forms are '12345', '123456789' and
            // '12345-6789', while '1234' or '12345 6789' fail.
            if(this is I_1042_S==false)
                ValidateTrue(!payer.PostalCode.IsEmpty() && !payer.PostalCode.IsMatch("^(\\d{5})$|^(\\d{9})$|^(\\d{5})-(\\d{4})$"), "Please enter a valid ZIP code.", PayerToField(nameof(payer.PostalCode)));
            // The phone format is checked only when the country is empty, US or CA. Negative
            // lookaheads reject repeated-digit numbers from 111-111-1111 through 999-999-9999, the
            // sequences 987-654-3210 and 123-456-7890, area code 000 and exchange 000. Otherwise
            // ten digits are accepted, with optional parentheses around the area code and optional
            // hyphens or spaces, e.g. '(212) 555-0100'.
            ValidateTrue(!payer.PhoneNumber.IsEmpty() && (payer.Country.IsEmpty() || payer.Country.IsEqual("US") || payer.Country.IsEqual("CA")) && !payer.PhoneNumber.IsMatch(@"^(?!\(?111\)?-? *(111)-? *-?(1111))(?!\(?222\)?-? *(222)-? *-?(2222))(?!\(?333\)?-? *(333)-? *-?(3333))(?!\(?444\)?-? *(444)-? *-?(4444))(?!\(?555\)?-? *(555)-? *-?(5555))(?!\(?666\)?-? *(666)-? *-?(6666))(?!\(?777\)?-? *(777)-? *-?(7777))(?!\(?888\)?-? *(888)-? *-?(8888))(?!\(?999\)?-? *(999)-? *-?(9999))(?!\(?987\)?-? *(654)-? *-?(3210))(?!\(?123\)?-? *(456)-? *-?(7890))(?!\(?000\)?)\(?\d{3}\)?-? *(?!000)\d{3}-? *-?\d{4}$"), "Please enter a valid phone number.", PayerToField(nameof(payer.PhoneNumber)));
            ValidateTrue(!payer.Email.IsEmpty() && !payer.Email.IsMatch("^.+@[a-zA-Z0-9-]+\\.[a-zA-Z0-9-.]+$"), "Please enter a valid email.", PayerToField(nameof(payer.Email)));
        }
        
        //call for recipients
        private void RecipientValidation(IFireFormRecipient recipient)
        {
            // The TIN is required unless this instance implements I_1095_B; the first name has no
            // required check, unlike the last name.
            if (this is I_1095_B == false)
                ValidateTrue(recipient.TinNumber.IsEmpty(), "This field is required.", RecipientToField(nameof(recipient.TinNumber)));
            
            ValidateTrue(!recipient.FirstName.IsEmpty() && !recipient.FirstName.IsMatch("^[a-zA-Z0-9,.&'\\- ]*$|^$"), "Recipient first name may only contain A-Z, 0-9, hyphens, apostrophes, period, comma, and ampersand.", RecipientToField(nameof(recipient.FirstName)));
            ValidateTrue(recipient.LastName.IsEmpty(), "This field is required.", RecipientToField(nameof(recipient.LastName)));
            ValidateTrue(!recipient.LastName.IsEmpty() && !recipient.LastName.IsMatch("^[a-zA-Z0-9,.&'\\- ]*$|^$"), "Recipient last name may only contain A-Z, 0-9, hyphens, apostrophes, period, comma, and ampersand.", RecipientToField(nameof(recipient.LastName)));
            // A middle name passes only when it is made up solely of letters A-Z or a-z.
            ValidateTrue(!recipient.MiddleName.IsEmpty() && !recipient.MiddleName.IsMatch("^[a-zA-Z]*$|^$"), "Recipient's Middle Initial may only contain 1 alpha character.", RecipientToField(nameof(recipient.MiddleName)));
            ValidateTrue(!recipient.Suffix.IsEmpty() && !recipient.Suffix.IsMatch("^[a-zA-Z0-9,.&'\\- ]*$|^$"), "Recipient suffix may only contain A-Z, 0-9, hyphens, apostrophes, period, comma, and ampersand.", RecipientToField(nameof(recipient.Suffix)));
            ValidateTrue(recipient.StreetAddress1.IsEmpty(), "This field is required.", RecipientToField(nameof(recipient.StreetAddress1)));
            ValidateTrue(!recipient.StreetAddress1.IsEmpty() && recipient.StreetAddress1.Trim().IsMatch("^[0]+$"), "Please enter a valid Address.", RecipientToField(nameof(recipient.StreetAddress1)));
            ValidateTrue(recipient.Country.IsEmpty(), "This field is required.", RecipientToField(nameof(recipient.Country)));
            // The country must be one of a fixed list of two-letter codes, and both US and CA
            // appear in it.
            ValidateTrue(!recipient.Country.IsEmpty() && !recipient.Country.IsMatch("^(AF|AX|AL|AG|AQ|AN|AO|AV|AY|AC|AR|AM|AA|AT|AS|AU|AJ|BF|BA|FQ|BG|BB|BO|BE|BH|BN|BD|BT|BL|BK|BC|BV|BR|IO|VI|BX|BU|UV|BM|BY|CB|CM|CA|CV|CJ|CT|CD|CI|CH|KT|IP|CK|CO|CN|CF|CG|CW|CR|CS|IV|HR|CU|UC|CY|EZ|DA|DX|DJ|DO|DR|TT|EC|EG|ES|EK|ER|EN|ET|FK|FO|FM|FJ|FI|FR|FP|FS|GB|GA|GG|GM|GH|GI|GR|GL|GJ|GQ|GT|GK|GV|PU|GY|HA|HM|VT|HO|HK|HQ|HU|IC|IN|ID|IR|IZ|EI|IS|IT|JM|JN|JA|DQ|JE|JQ|JO|KZ|KE|KQ|KR|KN|KS|KV|KU|KG|LA|LG|LE|LT|LI|LY|LS|LH|LU|MC|MK|MA|MI|MY|MV|ML|MT|IM|RM|MR|MP|MF|MX|MQ|MD|MN|MG|MJ|MH|MO|MZ|WA|NR|BQ|NP|NL|NC|NZ|NU|NG|NI|NE|NF|CQ|NO|MU|OC|PK|PS|LQ|PM|PP|PF|PA|PE|RP|PC|PL|PO|RQ|QA|RO|RS|RW|TB|RN|WS|SM|TP|SA|SG|RI|SE|SL|SN|NN|LO|SI|BP|SO|SF|SX|SP|PG|CE|SH|SC|ST|SB|VC|SU|NS|SV|WZ|SW|SZ|SY|TW|TI|TZ|TH|TO|TL|TN|TD|TS|TU|TX|TK|TV|UG|UP|AE|UK|US|UY|UZ|NH|VE|VM|VQ|WQ|WF|WI|YM|ZA|ZI|OD)$"), "Please enter a valid country code.", RecipientToField(nameof(recipient.Country)));
            ValidateTrue(recipient.State.IsEmpty(), "This field is required.", RecipientToField(nameof(recipient.State)));
            // The state is always required, but its code list is enforced only when the country is
            // US; for example, country 'CA' with state 'ON' passes.
            ValidateTrue(!recipient.Country.IsEmpty() && recipient.Country.IsEqual("US") && !recipient.State.IsEmpty() && !recipient.State.IsMatch("^(AL|AK|AZ|AR|CA|CO|CT|DE|DC|FL|GA|HI|ID|IL|IN|IA|KS|KY|LA|ME|MD|MA|MI|MN|MS|MO|MT|NE|NV|NH|NJ|NM|NY|NC|ND|OH|OK|OR|PA|RI|SC|SD|TN|TX|UT|VT|VA|WA|WV|WI|WY|AS|GU|PR|VI|AA|AE|AP|FM|MP|MH|PW)$"), "Please enter a valid state code.", RecipientToField(nameof(recipient.State)));
            ValidateTrue(recipient.City.IsEmpty(), "This field is required.", RecipientToField(nameof(recipient.City)));
            ValidateTrue(!recipient.City.IsEmpty() && !recipient.City.Trim().IsMatch("^[a-zA-Z0-9,.&'\\- ]*$|^$"), "Please enter a valid City.", RecipientToField(nameof(recipient.City)));
            ValidateTrue(recipient.PostalCode.IsEmpty(), "This field is required.", RecipientToField(nameof(recipient.PostalCode)));
            // The ZIP format applies only to US recipients, and only when this instance doesn't
            // implement I_1042_S.
            if(this is I_1042_S==false)
                ValidateTrue(!recipient.Country.IsEmpty() && recipient.Country.IsEqual("US") && !recipient.PostalCode.IsEmpty() && !recipient.PostalCode.IsMatch("^(\\d{5})$|^(\\d{9})$|^(\\d{5})-(\\d{4})$"), "Please enter a valid ZIP code.", RecipientToField(nameof(recipient.PostalCode)));
            // This is the same ten-digit rule as for the payer, applied when the recipient country
            // is empty, US or CA.
            ValidateTrue(!recipient.PhoneNumber.IsEmpty() && (recipient.Country.IsEmpty() || recipient.Country.IsEqual("US") || recipient.Country.IsEqual("CA")) && !recipient.PhoneNumber.IsMatch(@"^(?!\(?111\)?-? *(111)-? *-?(1111))(?!\(?222\)?-? *(222)-? *-?(2222))(?!\(?333\)?-? *(333)-? *-?(3333))(?!\(?444\)?-? *(444)-? *-?(4444))(?!\(?555\)?-? *(555)-? *-?(5555))(?!\(?666\)?-? *(666)-? *-?(6666))(?!\(?777\)?-? *(777)-? *-?(7777))(?!\(?888\)?-? *(888)-? *-?(8888))(?!\(?999\)?-? *(999)-? *-?(9999))(?!\(?987\)?-? *(654)-? *-?(3210))(?!\(?123\)?-? *(456)-? *-?(7890))(?!\(?000\)?)\(?\d{3}\)?-? *(?!000)\d{3}-? *-?\d{4}$"), "Please enter a valid phone number.", RecipientToField(nameof(recipient.PhoneNumber)));
            // For any other country, and also for an empty one, a looser format is used: up to 20
            // digits, spaces, parentheses or hyphens, or a leading + followed by up to 19 of them,
            // e.g. '+44 20 7946 0000'. With an empty country both phone checks run, so a bad
            // number can add two errors.
            ValidateTrue(!recipient.PhoneNumber.IsEmpty() && (recipient.Country.IsEmpty() || (!recipient.Country.IsEqual("US") && !recipient.Country.IsEqual("CA"))) && !recipient.PhoneNumber.IsMatch("^([+][\\d\\s\\(\\)-]{1,19}|[\\d\\s\\(\\)-]{1,20})$"), "Please enter a valid phone number.", RecipientToField(nameof(recipient.PhoneNumber)));
            ValidateTrue(!recipient.Email.IsEmpty() && !recipient.Email.IsMatch("^.+@[a-zA-Z0-9-]+\\.[a-zA-Z0-9-.]+$"), "Please enter a valid email.", RecipientToField(nameof(recipient.Email)));            
        }
        
        /// <summary>
        /// When the condition is true, this adds one failed ValidatorResult per field name, each
        /// with the same message. With no field names, nothing is added even if the condition
        /// holds.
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
        /// This mirrors ValidateTrue: it records one error per field when the expression is false
        /// instead of true.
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
