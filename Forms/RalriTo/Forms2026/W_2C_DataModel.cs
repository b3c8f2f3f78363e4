/*
 * Holds the field values of one W-2C correction record, and the attributes tie the class to form
 * type W-2C, year 2026 and W_2C_DatabaseOperations. Each text field keeps a private backing string
 * behind a public property that passes the value through Truncate with a fixed limit on both write
 * and read, and some fields are also upper-cased. Money boxes are nullable decimals and check
 * boxes are nullable booleans, kept in previously-reported and corrected pairs. A new instance
 * gets its tax year from the constructor and starts with empty error and field-name collections.
 */
using FireFormInterfaces;
using FireFormInterfaces.Forms2026;
using System.Collections.Generic;

/// <summary>
/// IRS Form W-2C — Tax Year 2026
/// Corrects one W-2 wage and tax statement per form.
/// </summary>

namespace RalriTo.Forms2026
{

	[FormYear(2026)]
	[FormType("W-2C")]
	[DataObject]
	[DataOperationClass(typeof(W_2C_DatabaseOperations))]
	public partial class W_2C : IW_2C, IId, IFormValidation, IFireFormPayer, IFireFormPayerContact, IFireFormRecipient
	{
		/// <summary>
		/// Backing string for the tax year. The constructor fills it through the Tax_year_ property
		/// rather than writing the field directly, so whatever that setter applies also applies to
		/// the default "2026".
		/// </summary>
		private string _Tax_year_;
		/// <summary>
		/// Copies the items of StateFiling into a new list, so a caller that adds or removes
		/// entries leaves StateFiling unchanged. If StateFiling is null, the List&lt;string&gt;
		/// constructor throws ArgumentNullException.
		/// </summary>
		public List<string> StateFilingList()
		{
			return new List<string>(StateFiling);
		}

		/// <summary>
		/// Created when the instance is created, so code adding results never meets a null list,
		/// and each W_2C gets its own list.
		/// </summary>
		private List<ValidatorResult> _formErrors = new List<ValidatorResult>();
		/// <summary>
		/// Because this is a HashSet, adding the same field name twice keeps a single entry.
		/// _recipientFields below behaves the same way.
		/// </summary>
		private HashSet<string> _payerFields = new HashSet<string>();
		private HashSet<string> _recipientFields = new HashSet<string>();

		/// <summary>
		/// Sets the tax year for each new record. Every other value stays at its default (null
		/// strings, null nullable values, Id 0) until it is assigned.
		/// </summary>
		public W_2C()
		{
			Tax_year_ = "2026";
		}

		/// <summary>
		/// Plain long, so it reads 0 until it is assigned.
		/// </summary>
		public long Id { get; set; }

        /// <summary>
        /// In this pattern the setter stores value?.Truncate(10), and the getter applies
        /// Truncate(10) again. A direct write to the backing field from elsewhere in the class
        /// therefore still comes out under the same limit. Assigning null stores null and reads
        /// back null, because ?. stops the chain before Truncate is called.
        /// </summary>
        private string _Employers_FED_EIN_;
        public string Employers_FED_EIN_ { get => _Employers_FED_EIN_?.Truncate(10); set => _Employers_FED_EIN_ = value?.Truncate(10); }

        private string _Employers_name_;
        public string Employers_name_ { get => _Employers_name_?.Truncate(57); set => _Employers_name_ = value?.Truncate(57); }

        private string _Employers_address1_;
        public string Employers_address1_ { get => _Employers_address1_?.Truncate(40); set => _Employers_address1_ = value?.Truncate(40); }

        private string _Employers_address2_;
        public string Employers_address2_ { get => _Employers_address2_?.Truncate(40); set => _Employers_address2_ = value?.Truncate(40); }

        private string _Employers_country_;
        /// <summary>
        /// The setter calls ToUpper after Truncate, and ToUpper uses the current culture. Because
        /// the getter repeats both steps, reading the property always gives the upper-cased form. A
        /// null value skips both calls, since ?. covers the whole chain.
        /// </summary>
        public string Employers_country_ { get => _Employers_country_?.Truncate(100).ToUpper(); set => _Employers_country_ = value?.Truncate(100).ToUpper(); }

        private string _Employers_city_;
        public string Employers_city_ { get => _Employers_city_?.Truncate(60); set => _Employers_city_ = value?.Truncate(60); }

        private string _Employers_state_;
        public string Employers_state_ { get => _Employers_state_?.Truncate(25).ToUpper(); set => _Employers_state_ = value?.Truncate(25).ToUpper(); }

        private string _Employers_code_;
        public string Employers_code_ { get => _Employers_code_?.Truncate(15); set => _Employers_code_ = value?.Truncate(15); }

        private string _Employers_phone_;
        public string Employers_phone_ { get => _Employers_phone_?.Truncate(25); set => _Employers_phone_ = value?.Truncate(25); }

        private string _Employers_email_;
        public string Employers_email_ { get => _Employers_email_?.Truncate(250); set => _Employers_email_ = value?.Truncate(250); }

        private string _Employers_contact_name_;
        public string Employers_contact_name_ { get => _Employers_contact_name_?.Truncate(35); set => _Employers_contact_name_ = value?.Truncate(35); }

        /// <summary>
        /// Unlike the text fields around it, this is a plain auto-property. Whatever string is
        /// assigned is stored and returned unchanged, with no Truncate and no upper-casing.
        /// </summary>
        public string Employees_SSN_ { get; set; }

        private string _Employees_first_;
        public string Employees_first_ { get => _Employees_first_?.Truncate(30); set => _Employees_first_ = value?.Truncate(30); }

        private string _Initiat_;
        /// <summary>
        /// Limited to 1 through Truncate, which matches a single-letter entry. Suff_ below uses 3
        /// in the same way.
        /// </summary>
        public string Initiat_ { get => _Initiat_?.Truncate(1); set => _Initiat_ = value?.Truncate(1); }

        private string _Employees_last_;
        public string Employees_last_ { get => _Employees_last_?.Truncate(20); set => _Employees_last_ = value?.Truncate(20); }

        private string _Suff_;
        public string Suff_ { get => _Suff_?.Truncate(3); set => _Suff_ = value?.Truncate(3); }

        private string _Employees_address1_;
        public string Employees_address1_ { get => _Employees_address1_?.Truncate(40); set => _Employees_address1_ = value?.Truncate(40); }

        private string _Employees_address2_;
        public string Employees_address2_ { get => _Employees_address2_?.Truncate(40); set => _Employees_address2_ = value?.Truncate(40); }

        private string _Employees_country_;
        public string Employees_country_ { get => _Employees_country_?.Truncate(100).ToUpper(); set => _Employees_country_ = value?.Truncate(100).ToUpper(); }

        private string _Employees_city_;
        public string Employees_city_ { get => _Employees_city_?.Truncate(60); set => _Employees_city_ = value?.Truncate(60); }

        private string _Employees_state_;
        public string Employees_state_ { get => _Employees_state_?.Truncate(25).ToUpper(); set => _Employees_state_ = value?.Truncate(25).ToUpper(); }

        private string _Employees_code_;
        public string Employees_code_ { get => _Employees_code_?.Truncate(15); set => _Employees_code_ = value?.Truncate(15); }

        private string _Employees_phone_;
        public string Employees_phone_ { get => _Employees_phone_?.Truncate(25); set => _Employees_phone_ = value?.Truncate(25); }

        private string _Employees_email_;
        public string Employees_email_ { get => _Employees_email_?.Truncate(250); set => _Employees_email_ = value?.Truncate(250); }

        // ---------------------------------------------------------------
        // Wages & Tax — Previously Reported and Corrected
        // ---------------------------------------------------------------
        public decimal? Wages_tips_prev_ { get; set; }
        /// <summary>
        /// Each box comes as a _prev_/_corr_ pair of nullable decimals, so null (not entered) stays
        /// distinct from 0m. Nothing here compares or derives one value from the other; both are
        /// stored exactly as assigned.
        /// </summary>
        public decimal? Wages_tips_corr_ { get; set; }
        public decimal? Federal_tax_withheld_prev_ { get; set; }
        public decimal? Federal_tax_withheld_corr_ { get; set; }
        public decimal? Social_security_wages_prev_ { get; set; }
        public decimal? Social_security_wages_corr_ { get; set; }
        public decimal? Social_security_withheld_prev_ { get; set; }
        public decimal? Social_security_withheld_corr_ { get; set; }
        public decimal? Medicare_wages_prev_ { get; set; }
        public decimal? Medicare_wages_corr_ { get; set; }
        public decimal? Medicare_tax_withheld_prev_ { get; set; }
        public decimal? Medicare_tax_withheld_corr_ { get; set; }
        public decimal? Social_security_tips_prev_ { get; set; }
        public decimal? Social_security_tips_corr_ { get; set; }
        public decimal? Allocated_tips_prev_ { get; set; }
        public decimal? Allocated_tips_corr_ { get; set; }
        public decimal? Dependent_care_prev_ { get; set; }
        public decimal? Dependent_care_corr_ { get; set; }
        public decimal? Nonqualified_457_prev_ { get; set; }
        public decimal? Nonqualified_457_corr_ { get; set; }

        private string __12_code_a_prev_;
        /// <summary>
        /// Box 12 code slots a–d, each with a prev and a corr side, pass through Truncate(2) and
        /// then ToUpper on both set and get. The amount properties that follow each code share its
        /// slot letter.
        /// </summary>
        public string _12_code_a_prev_ { get => __12_code_a_prev_?.Truncate(2).ToUpper(); set => __12_code_a_prev_ = value?.Truncate(2).ToUpper(); }

        private string __12_code_a_corr_;
        public string _12_code_a_corr_ { get => __12_code_a_corr_?.Truncate(2).ToUpper(); set => __12_code_a_corr_ = value?.Truncate(2).ToUpper(); }

        /// <summary>
        /// The amount for slot a. It has no link to _12_code_a_prev_ or _12_code_a_corr_ in code,
        /// so setting the amount without a code, or a code without an amount, is accepted.
        /// </summary>
        public decimal? _12_prev_amt_a_ { get; set; }
        public decimal? _12_corr_amt_a_ { get; set; }

        private string __12_code_b_prev_;
        public string _12_code_b_prev_ { get => __12_code_b_prev_?.Truncate(2).ToUpper(); set => __12_code_b_prev_ = value?.Truncate(2).ToUpper(); }

        private string __12_code_b_corr_;
        public string _12_code_b_corr_ { get => __12_code_b_corr_?.Truncate(2).ToUpper(); set => __12_code_b_corr_ = value?.Truncate(2).ToUpper(); }

        public decimal? _12_prev_amt_b_ { get; set; }
        public decimal? _12_corr_amt_b_ { get; set; }

        private string __12_code_c_prev_;
        public string _12_code_c_prev_ { get => __12_code_c_prev_?.Truncate(2).ToUpper(); set => __12_code_c_prev_ = value?.Truncate(2).ToUpper(); }

        private string __12_code_c_corr_;
        public string _12_code_c_corr_ { get => __12_code_c_corr_?.Truncate(2).ToUpper(); set => __12_code_c_corr_ = value?.Truncate(2).ToUpper(); }

        public decimal? _12_prev_amt_c_ { get; set; }
        public decimal? _12_corr_amt_c_ { get; set; }

        private string __12_code_d_prev_;
        public string _12_code_d_prev_ { get => __12_code_d_prev_?.Truncate(2).ToUpper(); set => __12_code_d_prev_ = value?.Truncate(2).ToUpper(); }

        private string __12_code_d_corr_;
        public string _12_code_d_corr_ { get => __12_code_d_corr_?.Truncate(2).ToUpper(); set => __12_code_d_corr_ = value?.Truncate(2).ToUpper(); }

        public decimal? _12_prev_amt_d_ { get; set; }
        public decimal? _12_corr_amt_d_ { get; set; }

        /// <summary>
        /// Nullable bools give three states: true, false and null. Null means no value was
        /// assigned, which is separate from an explicit false.
        /// </summary>
        public bool? Statutory_employee_prev_ { get; set; }
        public bool? Statutory_employee_corr_ { get; set; }
        public bool? Retirement_plan_prev_ { get; set; }
        public bool? Retirement_plan_corr_ { get; set; }
        public bool? Thirdparty_sick_pay_prev_ { get; set; }
        public bool? Thirdparty_sick_pay_corr_ { get; set; }

        private string _Other_prev_a_;
        /// <summary>
        /// The three Other lines a–c each pair a 25-limited text with a nullable amount, on both
        /// the previous and the corrected side.
        /// </summary>
        public string Other_prev_a_ { get => _Other_prev_a_?.Truncate(25); set => _Other_prev_a_ = value?.Truncate(25); }

        private string _Other_corr_a_;
        public string Other_corr_a_ { get => _Other_corr_a_?.Truncate(25); set => _Other_corr_a_ = value?.Truncate(25); }

        public decimal? Other_amt_prev_a_ { get; set; }
        public decimal? Other_amt_corr_a_ { get; set; }

        private string _Other_prev_b_;
        public string Other_prev_b_ { get => _Other_prev_b_?.Truncate(25); set => _Other_prev_b_ = value?.Truncate(25); }

        private string _Other_corr_b_;
        public string Other_corr_b_ { get => _Other_corr_b_?.Truncate(25); set => _Other_corr_b_ = value?.Truncate(25); }

        public decimal? Other_amt_prev_b_ { get; set; }
        public decimal? Other_amt_corr_b_ { get; set; }

        private string _Other_prev_c_;
        public string Other_prev_c_ { get => _Other_prev_c_?.Truncate(25); set => _Other_prev_c_ = value?.Truncate(25); }

        private string _Other_corr_c_;
        public string Other_corr_c_ { get => _Other_corr_c_?.Truncate(25); set => _Other_corr_c_ = value?.Truncate(25); }

        public decimal? Other_amt_prev_c_ { get; set; }
        public decimal? Other_amt_corr_c_ { get; set; }

        private string _TTOC_prev_1_;
        /// <summary>
        /// Two TTOC text lines are kept for each side, and each is limited to 13 through Truncate.
        /// They have no uppercase step.
        /// </summary>
        public string TTOC_prev_1_ { get => _TTOC_prev_1_?.Truncate(13); set => _TTOC_prev_1_ = value?.Truncate(13); }

        private string _TTOC_prev_2_;
        public string TTOC_prev_2_ { get => _TTOC_prev_2_?.Truncate(13); set => _TTOC_prev_2_ = value?.Truncate(13); }

        private string _TTOC_corr_1_;
        public string TTOC_corr_1_ { get => _TTOC_corr_1_?.Truncate(13); set => _TTOC_corr_1_ = value?.Truncate(13); }

        private string _TTOC_corr_2_;
        public string TTOC_corr_2_ { get => _TTOC_corr_2_?.Truncate(13); set => _TTOC_corr_2_ = value?.Truncate(13); }

        private string _State_prev_a_;
        /// <summary>
        /// The state slot passes through Truncate(2) and then ToUpper on both set and get.
        /// </summary>
        public string State_prev_a_ { get => _State_prev_a_?.Truncate(2).ToUpper(); set => _State_prev_a_ = value?.Truncate(2).ToUpper(); }

        private string _State_corr_a_;
        public string State_corr_a_ { get => _State_corr_a_?.Truncate(2).ToUpper(); set => _State_corr_a_ = value?.Truncate(2).ToUpper(); }

        private string _Employers_state_ID_prev_no_a_;
        /// <summary>
        /// The employer state ID is limited to 20 on each side. It has no case change, so letters
        /// are kept as entered.
        /// </summary>
        public string Employers_state_ID_prev_no_a_ { get => _Employers_state_ID_prev_no_a_?.Truncate(20); set => _Employers_state_ID_prev_no_a_ = value?.Truncate(20); }

        private string _Employers_state_ID_corr_no_a_;
        public string Employers_state_ID_corr_no_a_ { get => _Employers_state_ID_corr_no_a_?.Truncate(20); set => _Employers_state_ID_corr_no_a_ = value?.Truncate(20); }

        /// <summary>
        /// State and local amounts for slot a, kept as prev/corr nullable decimal pairs. Locality
        /// names for the slot follow, limited to 15.
        /// </summary>
        public decimal? State_wages_tips_prev_a_ { get; set; }
        public decimal? State_wages_tips_corr_a_ { get; set; }
        public decimal? State_income_tax_prev_a_ { get; set; }
        public decimal? State_income_tax_corr_a_ { get; set; }
        public decimal? Local_wages_tips_prev_a_ { get; set; }
        public decimal? Local_wages_tips_corr_a_ { get; set; }
        public decimal? Local_income_tax_prev_a_ { get; set; }
        public decimal? Local_income_tax_corr_a_ { get; set; }

        private string _Locality_name_prev_a_;
        public string Locality_name_prev_a_ { get => _Locality_name_prev_a_?.Truncate(15); set => _Locality_name_prev_a_ = value?.Truncate(15); }

        private string _Locality_name_corr_a_;
        public string Locality_name_corr_a_ { get => _Locality_name_corr_a_?.Truncate(15); set => _Locality_name_corr_a_ = value?.Truncate(15); }

        /// <summary>
        /// Slot b repeats slot a with the same limits and case handling, so the record carries at
        /// most two state/local rows.
        /// </summary>
        private string _State_prev_b_;
        public string State_prev_b_ { get => _State_prev_b_?.Truncate(2).ToUpper(); set => _State_prev_b_ = value?.Truncate(2).ToUpper(); }

        private string _State_corr_b_;
        public string State_corr_b_ { get => _State_corr_b_?.Truncate(2).ToUpper(); set => _State_corr_b_ = value?.Truncate(2).ToUpper(); }

        private string _Employers_state_ID_prev_no_b_;
        public string Employers_state_ID_prev_no_b_ { get => _Employers_state_ID_prev_no_b_?.Truncate(20); set => _Employers_state_ID_prev_no_b_ = value?.Truncate(20); }

        private string _Employers_state_ID_corr_no_b_;
        public string Employers_state_ID_corr_no_b_ { get => _Employers_state_ID_corr_no_b_?.Truncate(20); set => _Employers_state_ID_corr_no_b_ = value?.Truncate(20); }

        public decimal? State_wages_tips_prev_b_ { get; set; }
        public decimal? State_wages_tips_corr_b_ { get; set; }
        public decimal? State_income_tax_prev_b_ { get; set; }
        public decimal? State_income_tax_corr_b_ { get; set; }
        public decimal? Local_wages_tips_prev_b_ { get; set; }
        public decimal? Local_wages_tips_corr_b_ { get; set; }
        public decimal? Local_income_tax_prev_b_ { get; set; }
        public decimal? Local_income_tax_corr_b_ { get; set; }

        private string _Locality_name_prev_b_;
        public string Locality_name_prev_b_ { get => _Locality_name_prev_b_?.Truncate(15); set => _Locality_name_prev_b_ = value?.Truncate(15); }

        private string _Locality_name_corr_b_;
        public string Locality_name_corr_b_ { get => _Locality_name_corr_b_?.Truncate(15); set => _Locality_name_corr_b_ = value?.Truncate(15); }

        private string _Kind_of_Payer_Previous_;
        /// <summary>
        /// Kind of payer, previous and corrected, is limited to 25 through Truncate and then
        /// upper-cased on both set and get. Kind_of_Employer_Previous_ below follows the same rule.
        /// </summary>
        public string Kind_of_Payer_Previous_ { get => _Kind_of_Payer_Previous_?.Truncate(25).ToUpper(); set => _Kind_of_Payer_Previous_ = value?.Truncate(25).ToUpper(); }

        private string _Kind_of_Payer_Corrected_;
        public string Kind_of_Payer_Corrected_ { get => _Kind_of_Payer_Corrected_?.Truncate(25).ToUpper(); set => _Kind_of_Payer_Corrected_ = value?.Truncate(25).ToUpper(); }

        private string _Kind_of_Employer_Previous_;
        public string Kind_of_Employer_Previous_ { get => _Kind_of_Employer_Previous_?.Truncate(25).ToUpper(); set => _Kind_of_Employer_Previous_ = value?.Truncate(25).ToUpper(); }

        private string _Kind_of_Employer_Corrected_;

        private string _Employees_prev_name_;

        private string _Prev_Initiat_;

        private string _Employees_prev_last_;

        private string _Prev_suff_;
	}
}
