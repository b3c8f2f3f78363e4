/*
 * Turns one W-2C correction record into a flat list of named, typed values for output. ToFieldData
 * reads each printable property and wraps it in a FieldDataString, FieldDataDecimal or
 * FieldDataBool, matching the property's type. It copies the values as they are, without checking
 * or formatting them, so a record that FormValidation would reject still comes out in full. Each
 * call builds a fresh list in the order the Add calls appear: the employer block, then the
 * employee block, then the boxes, with each Previously Reported entry just before its Correct
 * Information entry.
 */
using System.Collections.Generic;
using FireFormInterfaces;
using FireFormInterfaces.Forms2025;
using LanviLor;

namespace RalriTo.Forms2025
{
    public partial class W_2C : IW_2C, IId, IFormValidation, IFireFormPayer, IFireFormRecipient
    {
        /// <summary>
        /// One entry per printable field, named after its property with a trailing "#"; box 12
        /// names drop the leading underscore ("12_code_a_prev_#"). Values pass as they are, nulls
        /// included, and the combined city lines and the tax year come last.
        /// </summary>
        public List<FieldData> ToFieldData()
        {
            // The list is new on every call, so a caller can add to it, remove from it or reorder
            // it without affecting later calls or the record.
            List<FieldData> fields = new List<FieldData>();
            // The wrapper follows the property's type: text goes in FieldDataString, amounts in
            // FieldDataDecimal and checkboxes in FieldDataBool. If a property's type changes, its
            // wrapper here has to change with it.
            fields.Add(new FieldDataString { Name = "Employers_FED_EIN_#", Value = Employers_FED_EIN_ });
            fields.Add(new FieldDataString { Name = "Employers_name_#", Value = Employers_name_ });
            fields.Add(new FieldDataString { Name = "Employers_address1_#", Value = Employers_address1_ });
            fields.Add(new FieldDataString { Name = "Employers_address2_#", Value = Employers_address2_ });
            fields.Add(new FieldDataString { Name = "Employers_country_#", Value = Employers_country_ });
            fields.Add(new FieldDataString { Name = "Employers_city_#", Value = Employers_city_ });
            fields.Add(new FieldDataString { Name = "Employers_state_#", Value = Employers_state_ });
            fields.Add(new FieldDataString { Name = "Employers_code_#", Value = Employers_code_ });
            fields.Add(new FieldDataString { Name = "Employers_phone_#", Value = Employers_phone_ });
            fields.Add(new FieldDataString { Name = "Employers_email_#", Value = Employers_email_ });
            // The names are string literals, not nameof, so renaming a property leaves its field
            // name unchanged until the literal is edited too.
            fields.Add(new FieldDataString { Name = "Employees_SSN_#", Value = Employees_SSN_ });
            fields.Add(new FieldDataString { Name = "Employees_first_#", Value = Employees_first_ });
            // Initiat_ and Suff_ sit between the first and last name. FormValidation compares the
            // previous name parts in the same order: first name, Initiat_, last name.
            fields.Add(new FieldDataString { Name = "Initiat_#", Value = Initiat_ });
            fields.Add(new FieldDataString { Name = "Employees_last_#", Value = Employees_last_ });
            fields.Add(new FieldDataString { Name = "Suff_#", Value = Suff_ });
            fields.Add(new FieldDataString { Name = "Employees_address1_#", Value = Employees_address1_ });
            fields.Add(new FieldDataString { Name = "Employees_address2_#", Value = Employees_address2_ });
            fields.Add(new FieldDataString { Name = "Employees_country_#", Value = Employees_country_ });
            fields.Add(new FieldDataString { Name = "Employees_city_#", Value = Employees_city_ });
            fields.Add(new FieldDataString { Name = "Employees_state_#", Value = Employees_state_ });
            fields.Add(new FieldDataString { Name = "Employees_code_#", Value = Employees_code_ });
            fields.Add(new FieldDataString { Name = "Employees_phone_#", Value = Employees_phone_ });
            fields.Add(new FieldDataString { Name = "Employees_email_#", Value = Employees_email_ });
            // Boxes 1 to 11 start here as prev/corr pairs. Amounts go out as they are, with no
            // rounding, sign handling or formatting, so any formatting is left to whatever
            // consumes the list.
            fields.Add(new FieldDataDecimal { Name = "Wages_tips_prev_#", Value = Wages_tips_prev_ });
            fields.Add(new FieldDataDecimal { Name = "Wages_tips_corr_#", Value = Wages_tips_corr_ });
            fields.Add(new FieldDataDecimal { Name = "Federal_tax_withheld_prev_#", Value = Federal_tax_withheld_prev_ });
            fields.Add(new FieldDataDecimal { Name = "Federal_tax_withheld_corr_#", Value = Federal_tax_withheld_corr_ });
            fields.Add(new FieldDataDecimal { Name = "Social_security_wages_prev_#", Value = Social_security_wages_prev_ });
            fields.Add(new FieldDataDecimal { Name = "Social_security_wages_corr_#", Value = Social_security_wages_corr_ });
            fields.Add(new FieldDataDecimal { Name = "Social_security_withheld_prev_#", Value = Social_security_withheld_prev_ });
            fields.Add(new FieldDataDecimal { Name = "Social_security_withheld_corr_#", Value = Social_security_withheld_corr_ });
            fields.Add(new FieldDataDecimal { Name = "Medicare_wages_prev_#", Value = Medicare_wages_prev_ });
            fields.Add(new FieldDataDecimal { Name = "Medicare_wages_corr_#", Value = Medicare_wages_corr_ });
            fields.Add(new FieldDataDecimal { Name = "Medicare_tax_withheld_prev_#", Value = Medicare_tax_withheld_prev_ });
            fields.Add(new FieldDataDecimal { Name = "Medicare_tax_withheld_corr_#", Value = Medicare_tax_withheld_corr_ });
            fields.Add(new FieldDataDecimal { Name = "Social_security_tips_prev_#", Value = Social_security_tips_prev_ });
            fields.Add(new FieldDataDecimal { Name = "Social_security_tips_corr_#", Value = Social_security_tips_corr_ });
            fields.Add(new FieldDataDecimal { Name = "Allocated_tips_prev_#", Value = Allocated_tips_prev_ });
            fields.Add(new FieldDataDecimal { Name = "Allocated_tips_corr_#", Value = Allocated_tips_corr_ });
            fields.Add(new FieldDataDecimal { Name = "Dependent_care_prev_#", Value = Dependent_care_prev_ });
            fields.Add(new FieldDataDecimal { Name = "Dependent_care_corr_#", Value = Dependent_care_corr_ });
            fields.Add(new FieldDataDecimal { Name = "Nonqualified_457_prev_#", Value = Nonqualified_457_prev_ });
            fields.Add(new FieldDataDecimal { Name = "Nonqualified_457_corr_#", Value = Nonqualified_457_corr_ });
            // Box 12 slot a lists the code pair, then the amount pair. The code names put
            // prev/corr after "code" and the amount names put it before "amt" ("12_prev_amt_a_#"),
            // because each copies its own property name.
            fields.Add(new FieldDataString { Name = "12_code_a_prev_#", Value = _12_code_a_prev_ });
            fields.Add(new FieldDataString { Name = "12_code_a_corr_#", Value = _12_code_a_corr_ });
            fields.Add(new FieldDataDecimal { Name = "12_prev_amt_a_#", Value = _12_prev_amt_a_ });
            fields.Add(new FieldDataDecimal { Name = "12_corr_amt_a_#", Value = _12_corr_amt_a_ });
            fields.Add(new FieldDataString { Name = "12_code_b_prev_#", Value = _12_code_b_prev_ });
            fields.Add(new FieldDataString { Name = "12_code_b_corr_#", Value = _12_code_b_corr_ });
            fields.Add(new FieldDataDecimal { Name = "12_prev_amt_b_#", Value = _12_prev_amt_b_ });
            fields.Add(new FieldDataDecimal { Name = "12_corr_amt_b_#", Value = _12_corr_amt_b_ });
            fields.Add(new FieldDataString { Name = "12_code_c_prev_#", Value = _12_code_c_prev_ });
            fields.Add(new FieldDataString { Name = "12_code_c_corr_#", Value = _12_code_c_corr_ });
            fields.Add(new FieldDataDecimal { Name = "12_prev_amt_c_#", Value = _12_prev_amt_c_ });
            fields.Add(new FieldDataDecimal { Name = "12_corr_amt_c_#", Value = _12_corr_amt_c_ });
            // Slot d ends box 12. These four slots a to d are the same four that FormValidation
            // checks for unique correct codes and for a code-amount match.
            fields.Add(new FieldDataString { Name = "12_code_d_prev_#", Value = _12_code_d_prev_ });
            fields.Add(new FieldDataString { Name = "12_code_d_corr_#", Value = _12_code_d_corr_ });
            fields.Add(new FieldDataDecimal { Name = "12_prev_amt_d_#", Value = _12_prev_amt_d_ });
            fields.Add(new FieldDataDecimal { Name = "12_corr_amt_d_#", Value = _12_corr_amt_d_ });
            // Box 13 checkboxes come in prev/corr pairs. FormValidation counts a checkbox as
            // filled only when it is true, but here false and unset values both pass through
            // unchanged.
            fields.Add(new FieldDataBool { Name = "Statutory_employee_prev_#", Value = Statutory_employee_prev_ });
            fields.Add(new FieldDataBool { Name = "Statutory_employee_corr_#", Value = Statutory_employee_corr_ });
            fields.Add(new FieldDataBool { Name = "Retirement_plan_prev_#", Value = Retirement_plan_prev_ });
            fields.Add(new FieldDataBool { Name = "Retirement_plan_corr_#", Value = Retirement_plan_corr_ });
            fields.Add(new FieldDataBool { Name = "Thirdparty_sick_pay_prev_#", Value = Thirdparty_sick_pay_prev_ });
            fields.Add(new FieldDataBool { Name = "Thirdparty_sick_pay_corr_#", Value = Thirdparty_sick_pay_corr_ });
            // Box 14 slots a to c list the description pair, then the amount pair. Descriptions
            // pass at any length here; the 16-character limit exists only in FormValidation.
            fields.Add(new FieldDataString { Name = "Other_prev_a_#", Value = Other_prev_a_ });
            fields.Add(new FieldDataString { Name = "Other_corr_a_#", Value = Other_corr_a_ });
            fields.Add(new FieldDataDecimal { Name = "Other_amt_prev_a_#", Value = Other_amt_prev_a_ });
            fields.Add(new FieldDataDecimal { Name = "Other_amt_corr_a_#", Value = Other_amt_corr_a_ });
            fields.Add(new FieldDataString { Name = "Other_prev_b_#", Value = Other_prev_b_ });
            fields.Add(new FieldDataString { Name = "Other_corr_b_#", Value = Other_corr_b_ });
            fields.Add(new FieldDataDecimal { Name = "Other_amt_prev_b_#", Value = Other_amt_prev_b_ });
            fields.Add(new FieldDataDecimal { Name = "Other_amt_corr_b_#", Value = Other_amt_corr_b_ });
            fields.Add(new FieldDataString { Name = "Other_prev_c_#", Value = Other_prev_c_ });
            fields.Add(new FieldDataString { Name = "Other_corr_c_#", Value = Other_corr_c_ });
            fields.Add(new FieldDataDecimal { Name = "Other_amt_prev_c_#", Value = Other_amt_prev_c_ });
            fields.Add(new FieldDataDecimal { Name = "Other_amt_corr_c_#", Value = Other_amt_corr_c_ });
            // The TTOC entries do not follow the pairing used elsewhere: both previous entries
            // come first, then both correct entries.
            fields.Add(new FieldDataString { Name = "TTOC_prev_1_#", Value = TTOC_prev_1_ });
            fields.Add(new FieldDataString { Name = "TTOC_prev_2_#", Value = TTOC_prev_2_ });
            fields.Add(new FieldDataString { Name = "TTOC_corr_1_#", Value = TTOC_corr_1_ });
            fields.Add(new FieldDataString { Name = "TTOC_corr_2_#", Value = TTOC_corr_2_ });
            // State line a covers state, state ID, state wages, state tax, local wages, local tax
            // and locality name, each as a prev/corr pair.
            fields.Add(new FieldDataString { Name = "State_prev_a_#", Value = State_prev_a_ });
            fields.Add(new FieldDataString { Name = "State_corr_a_#", Value = State_corr_a_ });
            fields.Add(new FieldDataString { Name = "Employers_state_ID_prev_no_a_#", Value = Employers_state_ID_prev_no_a_ });
            fields.Add(new FieldDataString { Name = "Employers_state_ID_corr_no_a_#", Value = Employers_state_ID_corr_no_a_ });
            fields.Add(new FieldDataDecimal { Name = "State_wages_tips_prev_a_#", Value = State_wages_tips_prev_a_ });
            fields.Add(new FieldDataDecimal { Name = "State_wages_tips_corr_a_#", Value = State_wages_tips_corr_a_ });
            fields.Add(new FieldDataDecimal { Name = "State_income_tax_prev_a_#", Value = State_income_tax_prev_a_ });
            fields.Add(new FieldDataDecimal { Name = "State_income_tax_corr_a_#", Value = State_income_tax_corr_a_ });
            fields.Add(new FieldDataDecimal { Name = "Local_wages_tips_prev_a_#", Value = Local_wages_tips_prev_a_ });
            fields.Add(new FieldDataDecimal { Name = "Local_wages_tips_corr_a_#", Value = Local_wages_tips_corr_a_ });
            fields.Add(new FieldDataDecimal { Name = "Local_income_tax_prev_a_#", Value = Local_income_tax_prev_a_ });
            fields.Add(new FieldDataDecimal { Name = "Local_income_tax_corr_a_#", Value = Local_income_tax_corr_a_ });
            fields.Add(new FieldDataString { Name = "Locality_name_prev_a_#", Value = Locality_name_prev_a_ });
            fields.Add(new FieldDataString { Name = "Locality_name_corr_a_#", Value = Locality_name_corr_a_ });
            // State line b repeats line a's order exactly, so the two lines differ only in their
            // _a_/_b_ suffix.
            fields.Add(new FieldDataString { Name = "State_prev_b_#", Value = State_prev_b_ });
            fields.Add(new FieldDataString { Name = "State_corr_b_#", Value = State_corr_b_ });
            fields.Add(new FieldDataString { Name = "Employers_state_ID_prev_no_b_#", Value = Employers_state_ID_prev_no_b_ });
            fields.Add(new FieldDataString { Name = "Employers_state_ID_corr_no_b_#", Value = Employers_state_ID_corr_no_b_ });
            fields.Add(new FieldDataDecimal { Name = "State_wages_tips_prev_b_#", Value = State_wages_tips_prev_b_ });
            fields.Add(new FieldDataDecimal { Name = "State_wages_tips_corr_b_#", Value = State_wages_tips_corr_b_ });
            fields.Add(new FieldDataDecimal { Name = "State_income_tax_prev_b_#", Value = State_income_tax_prev_b_ });
            fields.Add(new FieldDataDecimal { Name = "State_income_tax_corr_b_#", Value = State_income_tax_corr_b_ });
            fields.Add(new FieldDataDecimal { Name = "Local_wages_tips_prev_b_#", Value = Local_wages_tips_prev_b_ });
            fields.Add(new FieldDataDecimal { Name = "Local_wages_tips_corr_b_#", Value = Local_wages_tips_corr_b_ });
            fields.Add(new FieldDataDecimal { Name = "Local_income_tax_prev_b_#", Value = Local_income_tax_prev_b_ });
            fields.Add(new FieldDataDecimal { Name = "Local_income_tax_corr_b_#", Value = Local_income_tax_corr_b_ });
            fields.Add(new FieldDataString { Name = "Locality_name_prev_b_#", Value = Locality_name_prev_b_ });
            fields.Add(new FieldDataString { Name = "Locality_name_corr_b_#", Value = Locality_name_corr_b_ });
            // Kind of payer and kind of employer use Previous and Corrected instead of prev and
            // corr, because they copy their property names.
            fields.Add(new FieldDataString { Name = "Kind_of_Payer_Previous_#", Value = Kind_of_Payer_Previous_ });
            fields.Add(new FieldDataString { Name = "Kind_of_Payer_Corrected_#", Value = Kind_of_Payer_Corrected_ });
            fields.Add(new FieldDataString { Name = "Kind_of_Employer_Previous_#", Value = Kind_of_Employer_Previous_ });
            fields.Add(new FieldDataString { Name = "Kind_of_Employer_Corrected_#", Value = Kind_of_Employer_Corrected_ });
            // Corrected_SSN_ is the field e checkbox. The previous SSN and previous name parts
            // after it are fields f and g, which are the letters the validation messages use.
            fields.Add(new FieldDataBool { Name = "Corrected_SSN_#", Value = Corrected_SSN_ });
            fields.Add(new FieldDataString { Name = "Employees_prev_SSN_#", Value = Employees_prev_SSN_ });
            fields.Add(new FieldDataString { Name = "Employees_prev_name_#", Value = Employees_prev_name_ });
            fields.Add(new FieldDataString { Name = "Prev_Initiat_#", Value = Prev_Initiat_ });
            fields.Add(new FieldDataString { Name = "Employees_prev_last_#", Value = Employees_prev_last_ });
            fields.Add(new FieldDataString { Name = "Prev_suff_#", Value = Prev_suff_ });
            // This method reads the combined city, state and zip lines from their own properties
            // and does not build them from the separate city, state and code values above. Both
            // the separate values and the combined line end up in the list.
            fields.Add(new FieldDataString { Name = "Employers_City_State_Zip_#", Value = Employers_City_State_Zip_ });
            fields.Add(new FieldDataString { Name = "Employees_City_State_Zip_#", Value = Employees_City_State_Zip_ });
            // Tax_year_ is a string property, so it is sent as text.
            fields.Add(new FieldDataString { Name = "Tax_year_#", Value = Tax_year_ });
            // Nothing is filtered out, so every record yields the same 122 entries, one per Add
            // call, whether its values are blank or filled.
            return fields;
        }
    }
}
