/*
 * Flattens one W_2C form into a list of named, typed field entries. Each entry pairs a fixed name
 * string with the current value of one property on this instance. Text goes into FieldDataString,
 * amounts into FieldDataDecimal and checkboxes into FieldDataBool. Values are read in a single
 * pass and assigned unchanged: nothing here checks, trims, formats or skips them. The list order
 * follows the order of the Add calls, grouped as employer, employee, money boxes, box 12,
 * checkboxes, other, TTOC, two state/local blocks, kind-of fields, prior identity data, then the
 * combined address lines and tax year.
 */
using FireFormCode;
using FireFormInterfaces;
using FireFormInterfaces.Forms2026;
using LanviLor;

using System.Collections.Generic;

namespace RalriTo.Forms2026
{
	public partial class W_2C : IW_2C, IId, IFormValidation, IFireFormPayer, IFireFormPayerContact, IFireFormRecipient
	{
		/// <summary>
		/// Builds a fresh list on every call, so callers can change the returned list without
		/// affecting the form or later calls. Nothing in this method changes the form's own state.
		/// Each entry's Name is the property name with "#" appended, for example Employers_FED_EIN_
		/// becomes "Employers_FED_EIN_#". Properties whose names begin with "_12_" drop that
		/// leading underscore in the Name, so _12_code_a_prev_ is sent as "12_code_a_prev_#". When
		/// adding a property, follow the same rule and pick the FieldData subtype that matches its
		/// value type.
		/// </summary>
		public List<FieldData> ToFieldData()
		{
			// Starts empty and is filled strictly in call order, so moving an Add call changes
			// where that entry appears in the result.
			List<FieldData> fields = new List<FieldData>();
			// Employer identity and contact fields. They are all sent as strings, so a blank value
			// still produces an entry rather than being left out.
			fields.Add(new FieldDataString()
			{
				Name = "Employers_FED_EIN_#",
				Value = Employers_FED_EIN_
			});
			fields.Add(new FieldDataString()
			{
				Name = "Employers_name_#",
				Value = Employers_name_
			});
			fields.Add(new FieldDataString()
			{
				Name = "Employers_address1_#",
				Value = Employers_address1_
			});
			fields.Add(new FieldDataString()
			{
				Name = "Employers_address2_#",
				Value = Employers_address2_
			});
			fields.Add(new FieldDataString()
			{
				Name = "Employers_country_#",
				Value = Employers_country_
			});
			fields.Add(new FieldDataString()
			{
				Name = "Employers_city_#",
				Value = Employers_city_
			});
			fields.Add(new FieldDataString()
			{
				Name = "Employers_state_#",
				Value = Employers_state_
			});
			fields.Add(new FieldDataString()
			{
				Name = "Employers_code_#",
				Value = Employers_code_
			});
			fields.Add(new FieldDataString()
			{
				Name = "Employers_phone_#",
				Value = Employers_phone_
			});
			fields.Add(new FieldDataString()
			{
				Name = "Employers_email_#",
				Value = Employers_email_
			});
			fields.Add(new FieldDataString()
			{
				Name = "Employers_contact_name_#",
				Value = Employers_contact_name_
			});
			// Employee fields start here. The names are sent as first name, Initiat_, last name
			// and Suff_ in that order. Prev_Initiat_ and Prev_suff_ near the end of the list
			// follow the same pattern for the prior name.
			fields.Add(new FieldDataString()
			{
				Name = "Employees_SSN_#",
				Value = Employees_SSN_
			});
			fields.Add(new FieldDataString()
			{
				Name = "Employees_first_#",
				Value = Employees_first_
			});
			fields.Add(new FieldDataString()
			{
				Name = "Initiat_#",
				Value = Initiat_
			});
			fields.Add(new FieldDataString()
			{
				Name = "Employees_last_#",
				Value = Employees_last_
			});
			fields.Add(new FieldDataString()
			{
				Name = "Suff_#",
				Value = Suff_
			});
			fields.Add(new FieldDataString()
			{
				Name = "Employees_address1_#",
				Value = Employees_address1_
			});
			fields.Add(new FieldDataString()
			{
				Name = "Employees_address2_#",
				Value = Employees_address2_
			});
			fields.Add(new FieldDataString()
			{
				Name = "Employees_country_#",
				Value = Employees_country_
			});
			fields.Add(new FieldDataString()
			{
				Name = "Employees_city_#",
				Value = Employees_city_
			});
			fields.Add(new FieldDataString()
			{
				Name = "Employees_state_#",
				Value = Employees_state_
			});
			fields.Add(new FieldDataString()
			{
				Name = "Employees_code_#",
				Value = Employees_code_
			});
			fields.Add(new FieldDataString()
			{
				Name = "Employees_phone_#",
				Value = Employees_phone_
			});
			fields.Add(new FieldDataString()
			{
				Name = "Employees_email_#",
				Value = Employees_email_
			});
			// Money boxes come in pairs, a _prev_ entry followed by its _corr_ entry, both as
			// decimals. Keep each new pair in that order and under that naming scheme, because
			// nothing here links the two entries except their names.
			fields.Add(new FieldDataDecimal()
			{
				Name = "Wages_tips_prev_#",
				Value = Wages_tips_prev_
			});
			fields.Add(new FieldDataDecimal()
			{
				Name = "Wages_tips_corr_#",
				Value = Wages_tips_corr_
			});
			fields.Add(new FieldDataDecimal()
			{
				Name = "Federal_tax_withheld_prev_#",
				Value = Federal_tax_withheld_prev_
			});
			fields.Add(new FieldDataDecimal()
			{
				Name = "Federal_tax_withheld_corr_#",
				Value = Federal_tax_withheld_corr_
			});
			fields.Add(new FieldDataDecimal()
			{
				Name = "Social_security_wages_prev_#",
				Value = Social_security_wages_prev_
			});
			fields.Add(new FieldDataDecimal()
			{
				Name = "Social_security_wages_corr_#",
				Value = Social_security_wages_corr_
			});
			fields.Add(new FieldDataDecimal()
			{
				Name = "Social_security_withheld_prev_#",
				Value = Social_security_withheld_prev_
			});
			fields.Add(new FieldDataDecimal()
			{
				Name = "Social_security_withheld_corr_#",
				Value = Social_security_withheld_corr_
			});
			fields.Add(new FieldDataDecimal()
			{
				Name = "Medicare_wages_prev_#",
				Value = Medicare_wages_prev_
			});
			fields.Add(new FieldDataDecimal()
			{
				Name = "Medicare_wages_corr_#",
				Value = Medicare_wages_corr_
			});
			fields.Add(new FieldDataDecimal()
			{
				Name = "Medicare_tax_withheld_prev_#",
				Value = Medicare_tax_withheld_prev_
			});
			fields.Add(new FieldDataDecimal()
			{
				Name = "Medicare_tax_withheld_corr_#",
				Value = Medicare_tax_withheld_corr_
			});
			fields.Add(new FieldDataDecimal()
			{
				Name = "Social_security_tips_prev_#",
				Value = Social_security_tips_prev_
			});
			fields.Add(new FieldDataDecimal()
			{
				Name = "Social_security_tips_corr_#",
				Value = Social_security_tips_corr_
			});
			fields.Add(new FieldDataDecimal()
			{
				Name = "Allocated_tips_prev_#",
				Value = Allocated_tips_prev_
			});
			fields.Add(new FieldDataDecimal()
			{
				Name = "Allocated_tips_corr_#",
				Value = Allocated_tips_corr_
			});
			fields.Add(new FieldDataDecimal()
			{
				Name = "Dependent_care_prev_#",
				Value = Dependent_care_prev_
			});
			fields.Add(new FieldDataDecimal()
			{
				Name = "Dependent_care_corr_#",
				Value = Dependent_care_corr_
			});
			fields.Add(new FieldDataDecimal()
			{
				Name = "Nonqualified_457_prev_#",
				Value = Nonqualified_457_prev_
			});
			fields.Add(new FieldDataDecimal()
			{
				Name = "Nonqualified_457_corr_#",
				Value = Nonqualified_457_corr_
			});
			// Box 12 has four slots, a to d. Each slot sends two code strings (prev, corr)
			// followed by two decimal amounts (prev, corr). The amount names put the suffix last
			// (12_prev_amt_a_#), while the code names put it before prev/corr (12_code_a_prev_#).
			fields.Add(new FieldDataString()
			{
				Name = "12_code_a_prev_#",
				Value = _12_code_a_prev_
			});
			fields.Add(new FieldDataString()
			{
				Name = "12_code_a_corr_#",
				Value = _12_code_a_corr_
			});
			fields.Add(new FieldDataDecimal()
			{
				Name = "12_prev_amt_a_#",
				Value = _12_prev_amt_a_
			});
			fields.Add(new FieldDataDecimal()
			{
				Name = "12_corr_amt_a_#",
				Value = _12_corr_amt_a_
			});
			fields.Add(new FieldDataString()
			{
				Name = "12_code_b_prev_#",
				Value = _12_code_b_prev_
			});
			fields.Add(new FieldDataString()
			{
				Name = "12_code_b_corr_#",
				Value = _12_code_b_corr_
			});
			fields.Add(new FieldDataDecimal()
			{
				Name = "12_prev_amt_b_#",
				Value = _12_prev_amt_b_
			});
			fields.Add(new FieldDataDecimal()
			{
				Name = "12_corr_amt_b_#",
				Value = _12_corr_amt_b_
			});
			fields.Add(new FieldDataString()
			{
				Name = "12_code_c_prev_#",
				Value = _12_code_c_prev_
			});
			fields.Add(new FieldDataString()
			{
				Name = "12_code_c_corr_#",
				Value = _12_code_c_corr_
			});
			fields.Add(new FieldDataDecimal()
			{
				Name = "12_prev_amt_c_#",
				Value = _12_prev_amt_c_
			});
			fields.Add(new FieldDataDecimal()
			{
				Name = "12_corr_amt_c_#",
				Value = _12_corr_amt_c_
			});
			fields.Add(new FieldDataString()
			{
				Name = "12_code_d_prev_#",
				Value = _12_code_d_prev_
			});
			fields.Add(new FieldDataString()
			{
				Name = "12_code_d_corr_#",
				Value = _12_code_d_corr_
			});
			fields.Add(new FieldDataDecimal()
			{
				Name = "12_prev_amt_d_#",
				Value = _12_prev_amt_d_
			});
			fields.Add(new FieldDataDecimal()
			{
				Name = "12_corr_amt_d_#",
				Value = _12_corr_amt_d_
			});
			// Checkbox entries use FieldDataBool, again as prev/corr pairs for each of the three
			// boxes.
			fields.Add(new FieldDataBool()
			{
				Name = "Statutory_employee_prev_#",
				Value = Statutory_employee_prev_
			});
			fields.Add(new FieldDataBool()
			{
				Name = "Statutory_employee_corr_#",
				Value = Statutory_employee_corr_
			});
			fields.Add(new FieldDataBool()
			{
				Name = "Retirement_plan_prev_#",
				Value = Retirement_plan_prev_
			});
			fields.Add(new FieldDataBool()
			{
				Name = "Retirement_plan_corr_#",
				Value = Retirement_plan_corr_
			});
			fields.Add(new FieldDataBool()
			{
				Name = "Thirdparty_sick_pay_prev_#",
				Value = Thirdparty_sick_pay_prev_
			});
			fields.Add(new FieldDataBool()
			{
				Name = "Thirdparty_sick_pay_corr_#",
				Value = Thirdparty_sick_pay_corr_
			});
			// The Other lines a to c each send two description strings and then two decimal
			// amounts. The amount names insert amt before prev/corr, for example
			// Other_amt_prev_a_#.
			fields.Add(new FieldDataString()
			{
				Name = "Other_prev_a_#",
				Value = Other_prev_a_
			});
			fields.Add(new FieldDataString()
			{
				Name = "Other_corr_a_#",
				Value = Other_corr_a_
			});
			fields.Add(new FieldDataDecimal()
			{
				Name = "Other_amt_prev_a_#",
				Value = Other_amt_prev_a_
			});
			fields.Add(new FieldDataDecimal()
			{
				Name = "Other_amt_corr_a_#",
				Value = Other_amt_corr_a_
			});
			fields.Add(new FieldDataString()
			{
				Name = "Other_prev_b_#",
				Value = Other_prev_b_
			});
			fields.Add(new FieldDataString()
			{
				Name = "Other_corr_b_#",
				Value = Other_corr_b_
			});
			fields.Add(new FieldDataDecimal()
			{
				Name = "Other_amt_prev_b_#",
				Value = Other_amt_prev_b_
			});
			fields.Add(new FieldDataDecimal()
			{
				Name = "Other_amt_corr_b_#",
				Value = Other_amt_corr_b_
			});
			fields.Add(new FieldDataString()
			{
				Name = "Other_prev_c_#",
				Value = Other_prev_c_
			});
			fields.Add(new FieldDataString()
			{
				Name = "Other_corr_c_#",
				Value = Other_corr_c_
			});
			fields.Add(new FieldDataDecimal()
			{
				Name = "Other_amt_prev_c_#",
				Value = Other_amt_prev_c_
			});
			fields.Add(new FieldDataDecimal()
			{
				Name = "Other_amt_corr_c_#",
				Value = Other_amt_corr_c_
			});
			// The TTOC entries are all strings. Unlike the other pairs, they are ordered as both
			// prev values (1, 2) and then both corr values (1, 2).
			fields.Add(new FieldDataString()
			{
				Name = "TTOC_prev_1_#",
				Value = TTOC_prev_1_
			});
			fields.Add(new FieldDataString()
			{
				Name = "TTOC_prev_2_#",
				Value = TTOC_prev_2_
			});
			fields.Add(new FieldDataString()
			{
				Name = "TTOC_corr_1_#",
				Value = TTOC_corr_1_
			});
			fields.Add(new FieldDataString()
			{
				Name = "TTOC_corr_2_#",
				Value = TTOC_corr_2_
			});
			// First state/local block, with suffix a: state code, employer state ID, state wages
			// and tax, local wages and tax, and locality name, each as a prev/corr pair.
			fields.Add(new FieldDataString()
			{
				Name = "State_prev_a_#",
				Value = State_prev_a_
			});
			fields.Add(new FieldDataString()
			{
				Name = "State_corr_a_#",
				Value = State_corr_a_
			});
			fields.Add(new FieldDataString()
			{
				Name = "Employers_state_ID_prev_no_a_#",
				Value = Employers_state_ID_prev_no_a_
			});
			fields.Add(new FieldDataString()
			{
				Name = "Employers_state_ID_corr_no_a_#",
				Value = Employers_state_ID_corr_no_a_
			});
			fields.Add(new FieldDataDecimal()
			{
				Name = "State_wages_tips_prev_a_#",
				Value = State_wages_tips_prev_a_
			});
			fields.Add(new FieldDataDecimal()
			{
				Name = "State_wages_tips_corr_a_#",
				Value = State_wages_tips_corr_a_
			});
			fields.Add(new FieldDataDecimal()
			{
				Name = "State_income_tax_prev_a_#",
				Value = State_income_tax_prev_a_
			});
			fields.Add(new FieldDataDecimal()
			{
				Name = "State_income_tax_corr_a_#",
				Value = State_income_tax_corr_a_
			});
			fields.Add(new FieldDataDecimal()
			{
				Name = "Local_wages_tips_prev_a_#",
				Value = Local_wages_tips_prev_a_
			});
			fields.Add(new FieldDataDecimal()
			{
				Name = "Local_wages_tips_corr_a_#",
				Value = Local_wages_tips_corr_a_
			});
			fields.Add(new FieldDataDecimal()
			{
				Name = "Local_income_tax_prev_a_#",
				Value = Local_income_tax_prev_a_
			});
			fields.Add(new FieldDataDecimal()
			{
				Name = "Local_income_tax_corr_a_#",
				Value = Local_income_tax_corr_a_
			});
			fields.Add(new FieldDataString()
			{
				Name = "Locality_name_prev_a_#",
				Value = Locality_name_prev_a_
			});
			fields.Add(new FieldDataString()
			{
				Name = "Locality_name_corr_a_#",
				Value = Locality_name_corr_a_
			});
			// Second state/local block, with suffix b. Its layout and types are the same as block
			// a, so a change to one block's names or order needs the same change in the other.
			fields.Add(new FieldDataString()
			{
				Name = "State_prev_b_#",
				Value = State_prev_b_
			});
			fields.Add(new FieldDataString()
			{
				Name = "State_corr_b_#",
				Value = State_corr_b_
			});
			fields.Add(new FieldDataString()
			{
				Name = "Employers_state_ID_prev_no_b_#",
				Value = Employers_state_ID_prev_no_b_
			});
			fields.Add(new FieldDataString()
			{
				Name = "Employers_state_ID_corr_no_b_#",
				Value = Employers_state_ID_corr_no_b_
			});
			fields.Add(new FieldDataDecimal()
			{
				Name = "State_wages_tips_prev_b_#",
				Value = State_wages_tips_prev_b_
			});
			fields.Add(new FieldDataDecimal()
			{
				Name = "State_wages_tips_corr_b_#",
				Value = State_wages_tips_corr_b_
			});
			fields.Add(new FieldDataDecimal()
			{
				Name = "State_income_tax_prev_b_#",
				Value = State_income_tax_prev_b_
			});
			fields.Add(new FieldDataDecimal()
			{
				Name = "State_income_tax_corr_b_#",
				Value = State_income_tax_corr_b_
			});
			fields.Add(new FieldDataDecimal()
			{
				Name = "Local_wages_tips_prev_b_#",
				Value = Local_wages_tips_prev_b_
			});
			fields.Add(new FieldDataDecimal()
			{
				Name = "Local_wages_tips_corr_b_#",
				Value = Local_wages_tips_corr_b_
			});
			fields.Add(new FieldDataDecimal()
			{
				Name = "Local_income_tax_prev_b_#",
				Value = Local_income_tax_prev_b_
			});
			fields.Add(new FieldDataDecimal()
			{
				Name = "Local_income_tax_corr_b_#",
				Value = Local_income_tax_corr_b_
			});
			fields.Add(new FieldDataString()
			{
				Name = "Locality_name_prev_b_#",
				Value = Locality_name_prev_b_
			});
			fields.Add(new FieldDataString()
			{
				Name = "Locality_name_corr_b_#",
				Value = Locality_name_corr_b_
			});
			// Kind-of-payer and kind-of-employer values are sent as plain strings under
			// spelled-out Previous/Corrected names, not the prev/corr abbreviations used above.
			fields.Add(new FieldDataString()
			{
				Name = "Kind_of_Payer_Previous_#",
				Value = Kind_of_Payer_Previous_
			});
			fields.Add(new FieldDataString()
			{
				Name = "Kind_of_Payer_Corrected_#",
				Value = Kind_of_Payer_Corrected_
			});
			fields.Add(new FieldDataString()
			{
				Name = "Kind_of_Employer_Previous_#",
				Value = Kind_of_Employer_Previous_
			});
			fields.Add(new FieldDataString()
			{
				Name = "Kind_of_Employer_Corrected_#",
				Value = Kind_of_Employer_Corrected_
			});
			// The Corrected_SSN_ flag is sent on its own, not as a prev/corr pair, and ahead of
			// the previous SSN and name fields it relates to.
			fields.Add(new FieldDataBool()
			{
				Name = "Corrected_SSN_#",
				Value = Corrected_SSN_
			});
			// The previous SSN and the parts of the previous name are strings, sent whatever the
			// Corrected_SSN_ flag holds, since this method applies no conditions.
			fields.Add(new FieldDataString()
			{
				Name = "Employees_prev_SSN_#",
				Value = Employees_prev_SSN_
			});
			fields.Add(new FieldDataString()
			{
				Name = "Employees_prev_name_#",
				Value = Employees_prev_name_
			});
			fields.Add(new FieldDataString()
			{
				Name = "Prev_Initiat_#",
				Value = Prev_Initiat_
			});
			fields.Add(new FieldDataString()
			{
				Name = "Employees_prev_last_#",
				Value = Employees_prev_last_
			});
			fields.Add(new FieldDataString()
			{
				Name = "Prev_suff_#",
				Value = Prev_suff_
			});
			// The combined city/state/zip fields are sent alongside the separate city, state and
			// code fields. Both sets reach the form; the combined fields are computed from the
			// separate ones (see W_2C.cs).
			fields.Add(new FieldDataString()
			{
				Name = "Employers_City_State_Zip_#",
				Value = Employers_City_State_Zip_
			});
			// The employee combined-address entry follows the employer one under the same naming
			// pattern.
			fields.Add(new FieldDataString()
			{
				Name = "Employees_City_State_Zip_#",
				Value = Employees_City_State_Zip_
			});
			// Tax_year_ is sent as a string entry and is the final Add, so it is always the last
			// element of the list.
			fields.Add(new FieldDataString()
			{
				Name = "Tax_year_#",
				Value = Tax_year_
			});
			// Returns the filled list. Its length is fixed by the Add calls above and does not
			// depend on which values are set.
			return fields;
		}
	}
}
