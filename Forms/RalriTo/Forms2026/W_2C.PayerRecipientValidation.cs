/*
 * Validates the payer and recipient sections of a W-2C and records each failure as a
 * ValidatorResult in the shared _formErrors collection. PayerValidation and RecipientValidation
 * are long chains of ValidateTrue calls: each condition describes an invalid state, and a true
 * result appends one error per named field. No check returns early, so one field can collect
 * several messages in a single pass. The TIN format decides which name fields are required: a
 * dashed EIN ("12-3456789") or a dashed SSN ("123-45-6789"). Branches that test `this is` against
 * other form interfaces only take effect when this object implements them.
 */
using FireFormInterfaces;
using FireFormInterfaces.Forms2026;
using FireFormValidations;
using System;
using System.Collections.Concurrent;

namespace RalriTo.Forms2026
{
    #region W-2C Base
    /// <summary>
    /// Form W-2C: Corrected Wage and Tax Statement.
    /// </summary>
    public partial class W_2C : IW_2C, IId, IFormValidation, IFireFormPayer, IFireFormPayerContact, IFireFormRecipient
    {
        /// <summary>
        /// Runs every payer rule in order. An empty TIN gets "required" here and also matches
        /// neither TIN pattern below, so the generic name rule applies to it.
        /// </summary>
        private void PayerValidation(IFireFormPayer payer)
        {
            ValidateTrue(payer.TinNumber.IsEmpty(), "This field is required.", PayerToField(nameof(IFireFormPayer.TinNumber)));
            
            // Enhanced payer name validation for EIN/SSN TIN types
            if (this is IFireFormPayerNames namesPayer)
            {
                // Under the names interface, a TIN such as "12-3456789" matches the EIN pattern,
                // so an empty Name is reported with the EIN-specific message.
                ValidateTrue(payer.Name.IsEmpty() && payer.TinNumber.IsMatch("^\\d{2}-\\d{7}$"), "Payer's business or entity name is required when TIN type is EIN.", PayerToField(nameof(IFireFormPayer.Name)));
                // A TIN that fits neither pattern still needs Name. This includes an empty TIN or
                // an undashed "123456789".
                ValidateTrue(payer.Name.IsEmpty() && !payer.TinNumber.IsMatch("^\\d{2}-\\d{7}$") && !payer.TinNumber.IsMatch("^\\d{3}-\\d{2}-\\d{4}$"), "Payer's business or entity name is required.", PayerToField(nameof(IFireFormPayer.Name)));
                // For an SSN-shaped TIN, first and last names are required instead of Name. Name
                // is not demanded in that case.
                ValidateTrue(namesPayer.FirstName.IsEmpty() && payer.TinNumber.IsMatch("^\\d{3}-\\d{2}-\\d{4}$"), "Payer's first name is required if TIN type is SSN.", PayerToField(nameof(IFireFormPayerNames.FirstName)));
                ValidateTrue(namesPayer.LastName.IsEmpty() && payer.TinNumber.IsMatch("^\\d{3}-\\d{2}-\\d{4}$"), "Payer’s last name is required if TIN type is SSN.", PayerToField(nameof(IFireFormPayerNames.LastName)));
            }
            else
            {
                // Without the names interface, Name is required whatever the TIN looks like.
                ValidateTrue(payer.Name.IsEmpty(), "Payer's name is required.", PayerToField(nameof(IFireFormPayer.Name)));
            }
            
            // Name uses a character whitelist. "Acme & Sons, Inc." passes, while "Acme/Sons"
            // fails. Empty values are skipped here because the required rules above already cover
            // them.
            ValidateTrue(!payer.Name.IsEmpty() && !payer.Name.IsMatch("^[a-zA-Z0-9,.&'\\- ]*$|^$"), "Payer name may only contain A-Z, 0-9, hyphens, apostrophes, period, comma, and ampersand.", PayerToField(nameof(IFireFormPayer.Name)));
            ValidateTrue(payer.StreetAddress.IsEmpty(), "This field is required.", PayerToField(nameof(IFireFormPayer.StreetAddress)));
            // Rejects an address made up only of zeros after trimming, such as " 000 ".
            ValidateTrue(!payer.StreetAddress.IsEmpty() && payer.StreetAddress.Trim().IsMatch("^[0]+$"), "Please enter a valid Address.", PayerToField(nameof(IFireFormPayer.StreetAddress)));
            ValidateTrue(payer.Country.IsEmpty(), "This field is required.", PayerToField(nameof(IFireFormPayer.Country)));
            // The payer country must be exactly "US". Because of this, the non-US phone branch
            // seen for recipients has no payer counterpart.
            ValidateTrue(!payer.Country.IsEmpty() && !payer.Country.IsMatch("^(US)$"), "Only US is accepted for Payer country.", PayerToField(nameof(IFireFormPayer.Country)));
            ValidateTrue(payer.State.IsEmpty(), "This field is required.", PayerToField(nameof(IFireFormPayer.State)));
            // State codes include territories and military codes. An empty state gets only the
            // "required" message above, not this one as well.
            ValidateTrue(!payer.State.IsEmpty() && !payer.State.IsMatch("^(AL|AK|AZ|AR|CA|CO|CT|DE|DC|FL|GA|HI|ID|IL|IN|IA|KS|KY|LA|ME|MD|MA|MI|MN|MS|MO|MT|NE|NV|NH|NJ|NM|NY|NC|ND|OH|OK|OR|PA|RI|SC|SD|TN|TX|UT|VT|VA|WA|WV|WI|WY|AS|GU|PR|VI|AA|AE|AP|FM|MP|MH|PW)$"), "Please enter a valid state code.", PayerToField(nameof(IFireFormPayer.State)));
            ValidateTrue(payer.City.IsEmpty(), "This field is required.", PayerToField(nameof(IFireFormPayer.City)));
            ValidateTrue(!payer.City.IsEmpty() && !payer.City.Trim().IsMatch("^[a-zA-Z0-9,.&'\\- ]*$|^$"), "Please enter a valid City.", PayerToField(nameof(IFireFormPayer.City)));
            ValidateTrue(payer.PostalCode.IsEmpty(), "This field is required.", PayerToField(nameof(IFireFormPayer.PostalCode)));
            // For I_1042_S, only the presence of the postal code is checked, not its format.
            if (!(this is I_1042_S))
            {
                // Accepts "12345", "123456789" or "12345-6789". "1234-56789" fails.
                ValidateTrue(!payer.PostalCode.IsEmpty() && !payer.PostalCode.IsMatch("^(\\d{5})$|^(\\d{9})$|^(\\d{5})-(\\d{4})$"), "Please enter a valid ZIP code.", PayerToField(nameof(IFireFormPayer.PostalCode)));
            }
            // The area code may be in parentheses, with optional dashes and spaces. The lookaheads
            // reject repeated digits like 111-111-1111, the runs 123-456-7890 and 987-654-3210,
            // area code 000 and exchange 000. "(555) 123-4567" passes and "000-123-4567" fails.
            ValidateTrue(!(payer.PhoneNumber.IsEmpty()) && ((payer.Country.IsEmpty() || payer.Country.IsEqual("US") || payer.Country.IsEqual("CA")) && !payer.PhoneNumber.IsMatch("^(?!\\(?111\\)?-? *(111)-? *-?(1111))(?!\\(?222\\)?-? *(222)-? *-?(2222))(?!\\(?333\\)?-? *(333)-? *-?(3333))(?!\\(?444\\)?-? *(444)-? *-?(4444))(?!\\(?555\\)?-? *(555)-? *-?(5555))(?!\\(?666\\)?-? *(666)-? *-?(6666))(?!\\(?777\\)?-? *(777)-? *-?(7777))(?!\\(?888\\)?-? *(888)-? *-?(8888))(?!\\(?999\\)?-? *(999)-? *-?(9999))(?!\\(?987\\)?-? *(654)-? *-?(3210))(?!\\(?123\\)?-? *(456)-? *-?(7890))(?!\\(?000\\)?)\\(?\\d{3}\\)?-? *(?!000)\\d{3}-? *-?\\d{4}$")), "Please enter a valid phone number.", PayerToField(nameof(IFireFormPayer.PhoneNumber)));
            ValidateTrue(!(payer.Email.IsEmpty()) && !payer.Email.IsMatch("^(([A-Za-z0-9~!#$%^&*_+{}|?’=/`](\\.|-|\\+){0,1})+[A-Za-z0-9~!#$%^&*_+{}|?’=/`]|[A-Za-z0-9])\\@([A-Za-z0-9])+((-){0,1}[A-Za-z0-9]+)+((\\.){1}[A-Za-z0-9]+)+$"), "Please enter a valid email.", PayerToField(nameof(IFireFormPayer.Email)));
            // The phone number is always optional in the format check above. These role-specific
            // blocks make it required for the listed forms, and only the wording differs between
            // them.
            if (this is I_1099_MISC || this is I_1099_NEC || this is I_1099_B || this is I_1099_DIV || this is I_1099_INT || this is I_1099_R || this is I_1099_G)
            {
                ValidateTrue(payer.PhoneNumber.IsEmpty(), "Please enter a valid Payer Telephone no.", PayerToField(nameof(IFireFormPayer.PhoneNumber)));
            }
            // The W-2C itself matches this block through IW_2C, so an empty phone gets the
            // Employer message.
            if ((this is IW_2 || this is IW_2C || this is I_1094_C || this is I_1095_C))
            {
                ValidateTrue(payer.PhoneNumber.IsEmpty(), "Please enter a valid Employer Telephone no.", PayerToField(nameof(IFireFormPayer.PhoneNumber)));
            }
            if ((this is I_1098_T || this is I_1099_S || this is I_1099_K))
            {
                ValidateTrue(payer.PhoneNumber.IsEmpty(), "Please enter a valid Filer Telephone no.", PayerToField(nameof(IFireFormPayer.PhoneNumber)));
            }
            if ((this is I_1095_B || this is I_5498_QA))
            {
                ValidateTrue(payer.PhoneNumber.IsEmpty(), "Please enter a valid Issuer Telephone no.", PayerToField(nameof(IFireFormPayer.PhoneNumber)));
            }
            if (this is I_5498)
            {
                ValidateTrue(payer.PhoneNumber.IsEmpty(), "Please enter a valid Trustee or Issuer Telephone no.", PayerToField(nameof(IFireFormPayer.PhoneNumber)));
            }
            if (this is I_5498_SA || this is I_941)
            {
                ValidateTrue(payer.PhoneNumber.IsEmpty(), "Please enter a valid Trustee Telephone no.", PayerToField(nameof(IFireFormPayer.PhoneNumber)));
            }
            if ((this is I_1098))
            {
                ValidateTrue(payer.PhoneNumber.IsEmpty(), "Please enter a valid Lender Telephone no.", PayerToField(nameof(IFireFormPayer.PhoneNumber)));
            }
            if (this is I_1099_C)
            {
                ValidateTrue(payer.PhoneNumber.IsEmpty(), "Please enter a valid Creditor Telephone no.", PayerToField(nameof(IFireFormPayer.PhoneNumber)));
            }
            if ((this is I_1042_S))
            {
                ValidateTrue(payer.PhoneNumber.IsEmpty(), "Please enter a valid Witholding Agent Telephone no.", PayerToField(nameof(IFireFormPayer.PhoneNumber)));
            }
            // Uses the same message as the W-2 block. If more than one of these interfaces is
            // implemented, each matching block adds its own error.
            if ((this is I_940))
            {
                ValidateTrue(payer.PhoneNumber.IsEmpty(), "Please enter a valid Employer Telephone no.", PayerToField(nameof(IFireFormPayer.PhoneNumber)));
            }
        }

        /// <summary>
        /// Applies the recipient rules in order, appending errors the same way as for the payer.
        /// Address rules loosen for non-US countries.
        /// </summary>
        private void RecipientValidation(IFireFormRecipient recipient)
        {
            // The recipient TIN is optional only for I_1095_B.
            if (!(this is I_1095_B))
            {
                ValidateTrue(recipient.TinNumber.IsEmpty(), "This field is required.", RecipientToField(nameof(IFireFormRecipient.TinNumber)));
            }

            // The first-name characters are checked before and independently of the TIN-based
            // rules below.
            ValidateTrue(!recipient.FirstName.IsEmpty() && !recipient.FirstName.IsMatch("^[a-zA-Z0-9,.&'\\- ]*$|^$"), "Recipient first name may only contain A-Z, 0-9, hyphens, apostrophes, period, comma, and ampersand.", RecipientToField(nameof(recipient.FirstName)));
            if (this is IFireFormRecipientBusinessName busRec)
            {
                // An EIN-shaped TIN requires the business name, and the personal names stay
                // optional.
                ValidateTrue(busRec.BusinessName.IsEmpty() && recipient.TinNumber.IsMatch("^\\d{2}-\\d{7}$"), "Recipient's business or entity name is required when TIN type is EIN.", RecipientToField(nameof(busRec.BusinessName)));
                // An SSN-shaped TIN requires first and last names, and the business name stays
                // optional.
                ValidateTrue(recipient.FirstName.IsEmpty() && recipient.TinNumber.IsMatch("^\\d{3}-\\d{2}-\\d{4}$"), "Recipient's first name is required if TIN type is SSN.", RecipientToField(nameof(recipient.FirstName)));
                ValidateTrue(recipient.LastName.IsEmpty() && recipient.TinNumber.IsMatch("^\\d{3}-\\d{2}-\\d{4}$"), "Recipient's last name is required if TIN type is SSN.", RecipientToField(nameof(recipient.LastName)));
                // For any other TIN, including an empty one, the recipient needs either a business
                // name or both personal names. One failure adds three errors, one each on
                // FirstName, LastName and BusinessName. For example, TIN "123456789" with
                // FirstName "Ann" and nothing else triggers all three.
                ValidateTrue(busRec.BusinessName.IsEmpty() && (recipient.FirstName.IsEmpty() || recipient.LastName.IsEmpty()) && !recipient.TinNumber.IsMatch("^\\d{3}-\\d{2}-\\d{4}$") && !recipient.TinNumber.IsMatch("^\\d{2}-\\d{7}$"), "You must enter either both first and last name or business or entity name.", RecipientToField(nameof(recipient.FirstName)), RecipientToField(nameof(recipient.LastName)), RecipientToField(nameof(busRec.BusinessName)));
            }
            else
            {
                // Without the business-name interface, only the last name is required and the
                // first name stays optional.
                ValidateTrue(recipient.LastName.IsEmpty(), "Recipient's last name is required.", RecipientToField(nameof(recipient.LastName)));
            }
            ValidateTrue(!recipient.LastName.IsEmpty() && !recipient.LastName.IsMatch("^[a-zA-Z0-9,.&'\\- ]*$|^$"), "Recipient last name may only contain A-Z, 0-9, hyphens, apostrophes, period, comma, and ampersand.", RecipientToField(nameof(recipient.LastName)));
            // Only letters are accepted. "J." or "J1" fails, while a plain letter passes.
            ValidateTrue(!recipient.MiddleName.IsEmpty() && !recipient.MiddleName.IsMatch("^[a-zA-Z]*$|^$"), "Recipient's Middle Initial may only contain 1 alpha character.", RecipientToField(nameof(recipient.MiddleName)));
            ValidateTrue(!recipient.Suffix.IsEmpty() && !recipient.Suffix.IsMatch("^[a-zA-Z0-9,.&'\\- ]*$|^$"), "Recipient suffix may only contain A-Z, 0-9, hyphens, apostrophes, period, comma, and ampersand.", RecipientToField(nameof(recipient.Suffix)));
            ValidateTrue(recipient.StreetAddress1.IsEmpty(), "This field is required.", RecipientToField(nameof(recipient.StreetAddress1)));
            ValidateTrue(!recipient.StreetAddress1.IsEmpty() && recipient.StreetAddress1.Trim().IsMatch("^[0]+$"), "Please enter a valid Address.", RecipientToField(nameof(recipient.StreetAddress1)));
            ValidateTrue(recipient.Country.IsEmpty(), "This field is required.", RecipientToField(nameof(recipient.Country)));
            // The country must be one of the listed two-letter codes. Any other value, such as a
            // three-letter code, fails.
            ValidateTrue(!recipient.Country.IsEmpty() && !recipient.Country.IsMatch("^(AF|AX|AL|AG|AQ|AN|AO|AV|AY|AC|AR|AM|AA|AT|AS|AU|AJ|BF|BA|FQ|BG|BB|BO|BE|BH|BN|BD|BT|BL|BK|BC|BV|BR|IO|VI|BX|BU|UV|BM|BY|CB|CM|CA|CV|CJ|CT|CD|CI|CH|KT|IP|CK|CO|CN|CF|CG|CW|CR|CS|IV|HR|CU|UC|CY|EZ|DA|DX|DJ|DO|DR|TT|EC|EG|ES|EK|ER|EN|ET|FK|FO|FM|FJ|FI|FR|FP|FS|GB|GA|GG|GM|GH|GI|GR|GL|GJ|GQ|GT|GK|GV|PU|GY|HA|HM|VT|HO|HK|HQ|HU|IC|IN|ID|IR|IZ|EI|IS|IT|JM|JN|JA|DQ|JE|JQ|JO|KZ|KE|KQ|KR|KN|KS|KV|KU|KG|LA|LG|LE|LT|LI|LY|LS|LH|LU|MC|MK|MA|MI|MY|MV|ML|MT|IM|RM|MR|MP|MF|MX|MQ|MD|MN|MG|MJ|MH|MO|MZ|WA|NR|BQ|NP|NL|NC|NZ|NU|NG|NI|NE|NF|CQ|NO|MU|OC|PK|PS|LQ|PM|PP|PF|PA|PE|RP|PC|PL|PO|RQ|QA|RO|RS|RW|TB|RN|WS|SM|TP|SA|SG|RI|SE|SL|SN|NN|LO|SI|BP|SO|SF|SX|SP|PG|CE|SH|SC|ST|SB|VC|SU|NS|SV|WZ|SW|SZ|SY|TW|TI|TZ|TH|TO|TL|TN|TD|TS|TU|TX|TK|TV|UG|UP|AE|UK|US|UY|UZ|NH|VE|VM|VQ|WQ|WF|WI|YM|ZA|ZI|OD)$"), "Please enter a valid country code.", RecipientToField(nameof(recipient.Country)));
            // State is required even when the recipient country is not US.
            ValidateTrue(recipient.State.IsEmpty(), "This field is required.", RecipientToField(nameof(recipient.State)));
            // The state-code list is enforced only for US recipients, so foreign recipients may
            // enter any state text.
            ValidateTrue(!(recipient.Country.IsEmpty()) && recipient.Country.IsEqual("US") && !recipient.State.IsEmpty() && !recipient.State.IsMatch("^(AL|AK|AZ|AR|CA|CO|CT|DE|DC|FL|GA|HI|ID|IL|IN|IA|KS|KY|LA|ME|MD|MA|MI|MN|MS|MO|MT|NE|NV|NH|NJ|NM|NY|NC|ND|OH|OK|OR|PA|RI|SC|SD|TN|TX|UT|VT|VA|WA|WV|WI|WY|AS|GU|PR|VI|AA|AE|AP|FM|MP|MH|PW)$"), "Please enter a valid state code.", RecipientToField(nameof(recipient.State)));
            ValidateTrue(recipient.City.IsEmpty(), "This field is required.", RecipientToField(nameof(recipient.City)));
            ValidateTrue(!recipient.City.IsEmpty() && !recipient.City.Trim().IsMatch("^[a-zA-Z0-9,.&'\\- ]*$|^$"), "Please enter a valid City.", RecipientToField(nameof(recipient.City)));
            ValidateTrue(recipient.PostalCode.IsEmpty(), "This field is required.", RecipientToField(nameof(recipient.PostalCode)));
            if (!(this is I_1042_S))
            {
                // ZIP format applies only to US recipients on forms other than I_1042_S. Foreign
                // postal codes need only be present.
                ValidateTrue(!(recipient.Country.IsEmpty()) && recipient.Country.IsEqual("US") && !recipient.PostalCode.IsEmpty() && !recipient.PostalCode.IsMatch("^(\\d{5})$|^(\\d{9})$|^(\\d{5})-(\\d{4})$"), "Please enter a valid ZIP code.", RecipientToField(nameof(recipient.PostalCode)));
            }
            // This is the same North American pattern as the payer phone. It applies when the
            // country is empty, US or CA.
            ValidateTrue(!(recipient.PhoneNumber.IsEmpty()) && ((recipient.Country.IsEmpty() || recipient.Country.IsEqual("US") || recipient.Country.IsEqual("CA")) && !recipient.PhoneNumber.IsMatch("^(?!\\(?111\\)?-? *(111)-? *-?(1111))(?!\\(?222\\)?-? *(222)-? *-?(2222))(?!\\(?333\\)?-? *(333)-? *-?(3333))(?!\\(?444\\)?-? *(444)-? *-?(4444))(?!\\(?555\\)?-? *(555)-? *-?(5555))(?!\\(?666\\)?-? *(666)-? *-?(6666))(?!\\(?777\\)?-? *(777)-? *-?(7777))(?!\\(?888\\)?-? *(888)-? *-?(8888))(?!\\(?999\\)?-? *(999)-? *-?(9999))(?!\\(?987\\)?-? *(654)-? *-?(3210))(?!\\(?123\\)?-? *(456)-? *-?(7890))(?!\\(?000\\)?)\\(?\\d{3}\\)?-? *(?!000)\\d{3}-? *-?\\d{4}$")), "Please enter a valid phone number.", RecipientToField(nameof(recipient.PhoneNumber)));
            // The condition reads as empty OR (not US AND not CA), so an empty country runs both
            // phone patterns. The pattern allows an optional leading "+" and then digits, spaces,
            // parentheses and hyphens, up to 20 characters in all. "+44 20 7946 0000" passes.
            ValidateTrue(!(recipient.PhoneNumber.IsEmpty()) && ((recipient.Country.IsEmpty() || !(recipient.Country.IsEqual("US")) && !recipient.Country.IsEqual("CA")) && !recipient.PhoneNumber.IsMatch("^([+][\\d\\s\\(\\)-]{1,19}|[\\d\\s\\(\\)-]{1,20})$")), "Please enter a valid phone number.", RecipientToField(nameof(recipient.PhoneNumber)));
            ValidateTrue(!(recipient.Email.IsEmpty()) && !recipient.Email.IsMatch("^(([A-Za-z0-9~!#$%^&*_+{}|?’=/`](\\.|-|\\+){0,1})+[A-Za-z0-9~!#$%^&*_+{}|?’=/`]|[A-Za-z0-9])\\@([A-Za-z0-9])+((-){0,1}[A-Za-z0-9]+)+((\\.){1}[A-Za-z0-9]+)+$"), "Please enter a valid email.", RecipientToField(nameof(recipient.Email)));
        }

        /// <summary>
        /// Adds one failing ValidatorResult per field name when the condition is true. A call with
        /// no field names adds nothing, even when the condition holds. Errors only accumulate in
        /// _formErrors, and nothing here clears them.
        /// </summary>
        private void ValidateTrue(bool trueExpression, string message, params string[] fields)
        {
            if (trueExpression)
            {
                foreach (string field in fields)
                {
                    _formErrors.Add(new ValidatorResult(false, message, field));
                }
            }
        }

        /// <summary>
        /// The mirror of ValidateTrue: it records errors for each field when the expression is
        /// false, so callers can state the valid condition directly.
        /// </summary>
        private void ValidateFalse(bool falseExpression, string message, params string[] fields)
        {
            if (!falseExpression)
            {
                foreach (string field in fields)
                {
                    _formErrors.Add(new ValidatorResult(false, message, field));
                }
            }
        }
    }
    #endregion
}
