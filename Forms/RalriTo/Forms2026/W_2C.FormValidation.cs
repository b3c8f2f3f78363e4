/*
 * Validates a W-2c correction form by calling ValidateTrue once per rule from the single private
 * method FormValidation, passing a message and the names of the fields to highlight.
 * Corrected_SSN_ picks one of two rule sets. The type 2 set checks the previously reported SSN and
 * name, and flags each filled amount, code, checkbox, state and locality field it lists. The type
 * 1 set forbids the previous SSN and name, then checks amount format, previous/correct pairing,
 * unchanged values, box 12 codes, cross-box sums and caps, household minimums, box 14
 * descriptions, the EIN, state codes and a province code. Rules after the branch run on both paths
 * and cover kind of payer and employer, the Q and X payer limits, the previous SSN format,
 * previous-name lengths and the employer contact fields. The method only reads the form's
 * properties and contains no early return, so one bad entry can raise several messages, in the
 * order the rules are written.
 */
namespace RalriTo.Forms2026;


using FireFormValidations;
using FireFormInterfaces;
using FireFormInterfaces.Forms2026;



    public partial class W_2C: IW_2C  {

    /// <summary>
    /// Runs every rule for the form in one pass. Each ValidateTrue call reports its message against
    /// the listed fields when its condition is true, so every condition below describes the bad
    /// case. Corrected_SSN_ splits the body: the true branch handles a type 2 correction (employee
    /// number or name), and the else branch handles a type 1 correction (amounts). The
    /// kind-of-payer, kind-of-employer, previous-name and contact rules after the branch run for
    /// both types.
    /// </summary>
    private void FormValidation()
    {
			// FV00023: A type 2 correction requires a previously reported SSN or name
			if(Corrected_SSN_ ==true){
				// This fires only when every previous SSN and previous name part is empty. A type
				// 2 correction needs at least one of field f or the g fields.
				ValidateTrue((Employees_prev_SSN_.IsEmpty() &&
						 Employees_prev_name_.IsEmpty() &&
						 Prev_Initiat_.IsEmpty() &&
						 Employees_prev_last_.IsEmpty() &&
						 Prev_suff_.IsEmpty()),
				    "A value is required in field f and/or field(s) g when field e is \\\"True\\\". If you are not trying to make a type 2 correction, leave Box e blank or enter \\\"False\\\".",
				    nameof(Employees_prev_SSN_), nameof(Corrected_SSN_), nameof(Employees_prev_name_), nameof(Prev_Initiat_), nameof(Employees_prev_last_), nameof(Prev_suff_));
			// FV00024: Employee's previously reported SSN field f = 9 zeroes then name fields should be filled in
				ValidateTrue(Employees_prev_SSN_.IsMatch("^000-00-0000|000000000$") &&
				             (Employees_prev_name_.IsEmpty() &&
				             Employees_prev_last_.IsEmpty()),
				    "A value is required in field g 'Employee's previously reported first name' or Field g \\\"Employee’s previously reported last name\\\" when field f 'Employee's previously reported SSN' is all zero. If the original W-2 was filed with all zeros in employee SSN and without a name, then you must contact the SSA at 1-800-772-6270.",
				    nameof(Employees_prev_SSN_), nameof(Corrected_SSN_), nameof(Employees_prev_name_), nameof(Employees_prev_last_));

			// FV00025: Employee's previous name is filled is not the same as employee's name
			ValidateTrue(((Employees_prev_name_ ?? "").ToLower().IsEqual((Employees_first_ ?? "").ToLower()) &&
					 (Prev_Initiat_ ?? "").ToLower().IsEqual((Initiat_ ?? "").ToLower()) &&
					 (Employees_prev_last_ ?? "").ToLower().IsEqual((Employees_last_ ?? "").ToLower())),
				    "At least one value entered into field(s) g for employee’s previously reported name must be different than its corresponding employee name field(s) when making a type 2 correction.",
				    nameof(Prev_Initiat_), nameof(Corrected_SSN_), nameof(Employees_prev_name_), nameof(Employees_prev_last_), nameof(Employees_first_), nameof(Initiat_), nameof(Employees_last_));

			// FV00026: Type 2 Employee's previous SSN is not the same as Employee SSN
			ValidateTrue((Employees_prev_SSN_ ?? "").IsEqual((Employees_SSN_ ?? "")),
				    "Field f 'Employee's previously reported SSN' must be different than field 'Employee's correct social security number (SSN)' when making type 2 corrections.",
				    nameof(Employees_prev_SSN_), nameof(Corrected_SSN_), nameof(Employees_SSN_));

			// FV00027-48: Type 2 fields should not contain values
			ValidateTrue(!(Wages_tips_prev_.IsEmpty()),
				              "You can only make one type of correction: Type 1 to correct form fields or Type 2 to correct employee SSN and/or Name. Please remove \\\"True\\\" from field e. and values entered in field f and field(s) g to continue with a type 1 correction. Or, remove any values from previously reported and/or correct information fields 1 through 20 to continue with a type 2 correction.",
				              nameof(Wages_tips_prev_));
			// From here to the end of the branch, each rule flags one amount, code, state or
			// locality field that holds a value during a type 2 correction. All of these rules
			// share one message. To cover a new box for type 2, add a rule here as well as in the
			// else branch.
			ValidateTrue(!(Wages_tips_corr_.IsEmpty()),
				              "You can only make one type of correction: Type 1 to correct form fields or Type 2 to correct employee SSN and/or Name. Please remove \\\"True\\\" from field e. and values entered in field f and field(s) g to continue with a type 1 correction. Or, remove any values from previously reported and/or correct information fields 1 through 20 to continue with a type 2 correction.",
				              nameof(Wages_tips_corr_));
			// This is Box 3 on the previously reported side. On this path the only other rules
			// that read it are the Q and X payer rules after the branch. Its format, pairing and
			// limit rules run only in the else branch.
			ValidateTrue(!(Social_security_wages_prev_.IsEmpty()),
				              "You can only make one type of correction: Type 1 to correct form fields or Type 2 to correct employee SSN and/or Name. Please remove \\\"True\\\" from field e. and values entered in field f and field(s) g to continue with a type 1 correction. Or, remove any values from previously reported and/or correct information fields 1 through 20 to continue with a type 2 correction.",
				              nameof(Social_security_wages_prev_));
			// This is Box 3 on the correct-information side. Only this field is named, not
			// Corrected_SSN_, so the message attaches to the box that holds the value rather than
			// to field e.
			ValidateTrue(!(Social_security_wages_corr_.IsEmpty()),
				              "You can only make one type of correction: Type 1 to correct form fields or Type 2 to correct employee SSN and/or Name. Please remove \\\"True\\\" from field e. and values entered in field f and field(s) g to continue with a type 1 correction. Or, remove any values from previously reported and/or correct information fields 1 through 20 to continue with a type 2 correction.",
				              nameof(Social_security_wages_corr_));
			// This is Box 5 on the previously reported side. A malformed value such as "abc" still
			// gets only this message, because the amount format rules run only in the else branch.
			ValidateTrue(!(Medicare_wages_prev_.IsEmpty()),
				              "You can only make one type of correction: Type 1 to correct form fields or Type 2 to correct employee SSN and/or Name. Please remove \\\"True\\\" from field e. and values entered in field f and field(s) g to continue with a type 1 correction. Or, remove any values from previously reported and/or correct information fields 1 through 20 to continue with a type 2 correction.",
				              nameof(Medicare_wages_prev_));
			// This is Box 5 on the correct-information side. The rules are independent, so filling
			// Box 5 on both sides gives two copies of the shared message, one for each field.
			ValidateTrue(!(Medicare_wages_corr_.IsEmpty()),
				              "You can only make one type of correction: Type 1 to correct form fields or Type 2 to correct employee SSN and/or Name. Please remove \\\"True\\\" from field e. and values entered in field f and field(s) g to continue with a type 1 correction. Or, remove any values from previously reported and/or correct information fields 1 through 20 to continue with a type 2 correction.",
				              nameof(Medicare_wages_corr_));
			// This is Box 7 on the previously reported side. With previous payer kind Q or X, a
			// value here also trips the Box 7 blank rule after the branch, so two messages can
			// name this field.
			ValidateTrue(!(Social_security_tips_prev_.IsEmpty()),
				              "You can only make one type of correction: Type 1 to correct form fields or Type 2 to correct employee SSN and/or Name. Please remove \\\"True\\\" from field e. and values entered in field f and field(s) g to continue with a type 1 correction. Or, remove any values from previously reported and/or correct information fields 1 through 20 to continue with a type 2 correction.",
				              nameof(Social_security_tips_prev_));
			// This is Box 7 on the correct-information side, tested on its own. Unlike the
			// household minimum rules in the else branch, it does not matter here whether Box 3
			// also holds a value.
			ValidateTrue(!(Social_security_tips_corr_.IsEmpty()),
				              "You can only make one type of correction: Type 1 to correct form fields or Type 2 to correct employee SSN and/or Name. Please remove \\\"True\\\" from field e. and values entered in field f and field(s) g to continue with a type 1 correction. Or, remove any values from previously reported and/or correct information fields 1 through 20 to continue with a type 2 correction.",
				              nameof(Social_security_tips_corr_));
			// This is Box 11 on the previously reported side. The test is only the negation of
			// IsEmpty, so any content counts as a value whatever its format or sign.
			ValidateTrue(!(Nonqualified_457_prev_.IsEmpty()),
				              "You can only make one type of correction: Type 1 to correct form fields or Type 2 to correct employee SSN and/or Name. Please remove \\\"True\\\" from field e. and values entered in field f and field(s) g to continue with a type 1 correction. Or, remove any values from previously reported and/or correct information fields 1 through 20 to continue with a type 2 correction.",
				              nameof(Nonqualified_457_prev_));
			// This is Box 11 on the correct-information side. In the else branch this pair is one
			// of the seventeen amount pairs that can satisfy the at-least-one-amount rule.
			ValidateTrue(!(Nonqualified_457_corr_.IsEmpty()),
				              "You can only make one type of correction: Type 1 to correct form fields or Type 2 to correct employee SSN and/or Name. Please remove \\\"True\\\" from field e. and values entered in field f and field(s) g to continue with a type 1 correction. Or, remove any values from previously reported and/or correct information fields 1 through 20 to continue with a type 2 correction.",
				              nameof(Nonqualified_457_corr_));
			// For the checkbox fields the rule tests IsTrue instead of emptiness. A stored "false"
			// therefore does not count as a value for type 2.
			ValidateTrue((Statutory_employee_prev_.IsTrue()),
				              "You can only make one type of correction: Type 1 to correct form fields or Type 2 to correct employee SSN and/or Name. Please remove \\\"True\\\" from field e. and values entered in field f and field(s) g to continue with a type 1 correction. Or, remove any values from previously reported and/or correct information fields 1 through 20 to continue with a type 2 correction.",
				              nameof(Statutory_employee_prev_));
			// This is the statutory employee checkbox on the correct-information side. No rule in
			// the else branch or after it reads either statutory-employee field, so these two
			// checks are their only ones in the method.
			ValidateTrue((Statutory_employee_corr_.IsTrue()),
				              "You can only make one type of correction: Type 1 to correct form fields or Type 2 to correct employee SSN and/or Name. Please remove \\\"True\\\" from field e. and values entered in field f and field(s) g to continue with a type 1 correction. Or, remove any values from previously reported and/or correct information fields 1 through 20 to continue with a type 2 correction.",
				              nameof(Statutory_employee_corr_));
			// This is the retirement plan checkbox on the previously reported side. No rule
			// outside this branch reads it, so a type 1 correction puts no condition on it in this
			// method.
			ValidateTrue((Retirement_plan_prev_.IsTrue()),
				              "You can only make one type of correction: Type 1 to correct form fields or Type 2 to correct employee SSN and/or Name. Please remove \\\"True\\\" from field e. and values entered in field f and field(s) g to continue with a type 1 correction. Or, remove any values from previously reported and/or correct information fields 1 through 20 to continue with a type 2 correction.",
				              nameof(Retirement_plan_prev_));
			// This is the retirement plan checkbox on the correct-information side. Each side is
			// checked separately, so true on both sides gives two messages, each naming one field.
			ValidateTrue((Retirement_plan_corr_.IsTrue()),
				              "You can only make one type of correction: Type 1 to correct form fields or Type 2 to correct employee SSN and/or Name. Please remove \\\"True\\\" from field e. and values entered in field f and field(s) g to continue with a type 1 correction. Or, remove any values from previously reported and/or correct information fields 1 through 20 to continue with a type 2 correction.",
				              nameof(Retirement_plan_corr_));
			// This is the third-party sick pay checkbox on the previously reported side. It shares
			// the amount message, so the single field name passed is what tells the user which
			// checkbox is at fault.
			ValidateTrue((Thirdparty_sick_pay_prev_.IsTrue()),
				              "You can only make one type of correction: Type 1 to correct form fields or Type 2 to correct employee SSN and/or Name. Please remove \\\"True\\\" from field e. and values entered in field f and field(s) g to continue with a type 1 correction. Or, remove any values from previously reported and/or correct information fields 1 through 20 to continue with a type 2 correction.",
				              nameof(Thirdparty_sick_pay_prev_));
			// This is the third-party sick pay checkbox on the correct-information side. Like the
			// other checkboxes, it is read nowhere outside this branch.
			ValidateTrue((Thirdparty_sick_pay_corr_.IsTrue()),
				              "You can only make one type of correction: Type 1 to correct form fields or Type 2 to correct employee SSN and/or Name. Please remove \\\"True\\\" from field e. and values entered in field f and field(s) g to continue with a type 1 correction. Or, remove any values from previously reported and/or correct information fields 1 through 20 to continue with a type 2 correction.",
				              nameof(Thirdparty_sick_pay_corr_));
			// This is the Box 14 description for slot A on the previously reported side. Although
			// it is text, it is tested for emptiness like the amounts. In the else branch it has a
			// 16-character limit and must pair with Other_amt_prev_a_.
			ValidateTrue(!(Other_prev_a_.IsEmpty()),
				              "You can only make one type of correction: Type 1 to correct form fields or Type 2 to correct employee SSN and/or Name. Please remove \\\"True\\\" from field e. and values entered in field f and field(s) g to continue with a type 1 correction. Or, remove any values from previously reported and/or correct information fields 1 through 20 to continue with a type 2 correction.",
				              nameof(Other_prev_a_));
			// This is the Box 14 description for slot A on the correct-information side. Its
			// 16-character limit lives only in the else branch, so an overlong description here
			// gets only this message.
			ValidateTrue(!(Other_corr_a_.IsEmpty()),
				              "You can only make one type of correction: Type 1 to correct form fields or Type 2 to correct employee SSN and/or Name. Please remove \\\"True\\\" from field e. and values entered in field f and field(s) g to continue with a type 1 correction. Or, remove any values from previously reported and/or correct information fields 1 through 20 to continue with a type 2 correction.",
				              nameof(Other_corr_a_));
			// This is the Box 14 amount for slot A on the previously reported side. A description
			// and an amount in the same slot raise two separate messages on this path.
			ValidateTrue(!(Other_amt_prev_a_.IsEmpty()),
				              "You can only make one type of correction: Type 1 to correct form fields or Type 2 to correct employee SSN and/or Name. Please remove \\\"True\\\" from field e. and values entered in field f and field(s) g to continue with a type 1 correction. Or, remove any values from previously reported and/or correct information fields 1 through 20 to continue with a type 2 correction.",
				              nameof(Other_amt_prev_a_));
			// This is the Box 14 amount for slot A on the correct-information side. In the else
			// branch it is also an addend in the Box 2 limit, beside Box 1 and amounts B and C.
			ValidateTrue(!(Other_amt_corr_a_.IsEmpty()),
				              "You can only make one type of correction: Type 1 to correct form fields or Type 2 to correct employee SSN and/or Name. Please remove \\\"True\\\" from field e. and values entered in field f and field(s) g to continue with a type 1 correction. Or, remove any values from previously reported and/or correct information fields 1 through 20 to continue with a type 2 correction.",
				              nameof(Other_amt_corr_a_));
			// This is the Box 14 description for slot B on the previously reported side. It is
			// checked the same way as slot A, with one rule per side and per slot.
			ValidateTrue(!(Other_prev_b_.IsEmpty()),
				              "You can only make one type of correction: Type 1 to correct form fields or Type 2 to correct employee SSN and/or Name. Please remove \\\"True\\\" from field e. and values entered in field f and field(s) g to continue with a type 1 correction. Or, remove any values from previously reported and/or correct information fields 1 through 20 to continue with a type 2 correction.",
				              nameof(Other_prev_b_));
			// This is the Box 14 description for slot B on the correct-information side. Its
			// emptiness is tested independently of the slot B amount.
			ValidateTrue(!(Other_corr_b_.IsEmpty()),
				              "You can only make one type of correction: Type 1 to correct form fields or Type 2 to correct employee SSN and/or Name. Please remove \\\"True\\\" from field e. and values entered in field f and field(s) g to continue with a type 1 correction. Or, remove any values from previously reported and/or correct information fields 1 through 20 to continue with a type 2 correction.",
				              nameof(Other_corr_b_));
			// This is the Box 14 amount for slot B on the previously reported side. In type 1 this
			// amount is format-checked, paired and no-change-checked, but none of that happens on
			// this path.
			ValidateTrue(!(Other_amt_prev_b_.IsEmpty()),
				              "You can only make one type of correction: Type 1 to correct form fields or Type 2 to correct employee SSN and/or Name. Please remove \\\"True\\\" from field e. and values entered in field f and field(s) g to continue with a type 1 correction. Or, remove any values from previously reported and/or correct information fields 1 through 20 to continue with a type 2 correction.",
				              nameof(Other_amt_prev_b_));
			// This is the Box 14 amount for slot B on the correct-information side. In the else
			// branch it is one of the four addends summed against Box 2.
			ValidateTrue(!(Other_amt_corr_b_.IsEmpty()),
				              "You can only make one type of correction: Type 1 to correct form fields or Type 2 to correct employee SSN and/or Name. Please remove \\\"True\\\" from field e. and values entered in field f and field(s) g to continue with a type 1 correction. Or, remove any values from previously reported and/or correct information fields 1 through 20 to continue with a type 2 correction.",
				              nameof(Other_amt_corr_b_));
			// This is the Box 14 description for slot C on the previously reported side. The same
			// emptiness test applies as for slots A and B.
			ValidateTrue(!(Other_prev_c_.IsEmpty()),
				              "You can only make one type of correction: Type 1 to correct form fields or Type 2 to correct employee SSN and/or Name. Please remove \\\"True\\\" from field e. and values entered in field f and field(s) g to continue with a type 1 correction. Or, remove any values from previously reported and/or correct information fields 1 through 20 to continue with a type 2 correction.",
				              nameof(Other_prev_c_));
			// This is the Box 14 description for slot C on the correct-information side. It is
			// flagged even if the matching amount is empty.
			ValidateTrue(!(Other_corr_c_.IsEmpty()),
				              "You can only make one type of correction: Type 1 to correct form fields or Type 2 to correct employee SSN and/or Name. Please remove \\\"True\\\" from field e. and values entered in field f and field(s) g to continue with a type 1 correction. Or, remove any values from previously reported and/or correct information fields 1 through 20 to continue with a type 2 correction.",
				              nameof(Other_corr_c_));
			// This is the Box 14 amount for slot C on the previously reported side. Its format
			// rules appear only in the else branch.
			ValidateTrue(!(Other_amt_prev_c_.IsEmpty()),
				              "You can only make one type of correction: Type 1 to correct form fields or Type 2 to correct employee SSN and/or Name. Please remove \\\"True\\\" from field e. and values entered in field f and field(s) g to continue with a type 1 correction. Or, remove any values from previously reported and/or correct information fields 1 through 20 to continue with a type 2 correction.",
				              nameof(Other_amt_prev_c_));
			// This is the Box 14 amount for slot C on the correct-information side. It completes
			// the Box 14 group. Each of the twelve Box 14 fields has its own rule here.
			ValidateTrue(!(Other_amt_corr_c_.IsEmpty()),
				              "You can only make one type of correction: Type 1 to correct form fields or Type 2 to correct employee SSN and/or Name. Please remove \\\"True\\\" from field e. and values entered in field f and field(s) g to continue with a type 1 correction. Or, remove any values from previously reported and/or correct information fields 1 through 20 to continue with a type 2 correction.",
				              nameof(Other_amt_corr_c_));
			// This is Box 2 on the previously reported side. In type 1 only the corrected Box 2 is
			// compared with Box 1 plus Box 14, so this side gets only the format, pairing and
			// no-change rules there.
			ValidateTrue(!(Federal_tax_withheld_prev_.IsEmpty()),
				              "You can only make one type of correction: Type 1 to correct form fields or Type 2 to correct employee SSN and/or Name. Please remove \\\"True\\\" from field e. and values entered in field f and field(s) g to continue with a type 1 correction. Or, remove any values from previously reported and/or correct information fields 1 through 20 to continue with a type 2 correction.",
				              nameof(Federal_tax_withheld_prev_));
			// This is Box 2 on the correct-information side. In the else branch it is capped by
			// the sum of corrected Box 1 and the three Box 14 amounts.
			ValidateTrue(!(Federal_tax_withheld_corr_.IsEmpty()),
				              "You can only make one type of correction: Type 1 to correct form fields or Type 2 to correct employee SSN and/or Name. Please remove \\\"True\\\" from field e. and values entered in field f and field(s) g to continue with a type 1 correction. Or, remove any values from previously reported and/or correct information fields 1 through 20 to continue with a type 2 correction.",
				              nameof(Federal_tax_withheld_corr_));
			// This is Box 4 on the previously reported side. In the else branch it also has the
			// 11439 cap, and it must be blank when the previous payer kind is Q or X.
			ValidateTrue(!(Social_security_withheld_prev_.IsEmpty()),
				              "You can only make one type of correction: Type 1 to correct form fields or Type 2 to correct employee SSN and/or Name. Please remove \\\"True\\\" from field e. and values entered in field f and field(s) g to continue with a type 1 correction. Or, remove any values from previously reported and/or correct information fields 1 through 20 to continue with a type 2 correction.",
				              nameof(Social_security_withheld_prev_));
			// This is Box 4 on the correct-information side. In the else branch several rules
			// compare it with Box 3 and Box 7, and all of them are skipped on this path.
			ValidateTrue(!(Social_security_withheld_corr_.IsEmpty()),
				              "You can only make one type of correction: Type 1 to correct form fields or Type 2 to correct employee SSN and/or Name. Please remove \\\"True\\\" from field e. and values entered in field f and field(s) g to continue with a type 1 correction. Or, remove any values from previously reported and/or correct information fields 1 through 20 to continue with a type 2 correction.",
				              nameof(Social_security_withheld_corr_));
			// This is Box 6 on the previously reported side. For previous payer kind X, the rule
			// after the branch also flags it, so a value here can draw two messages.
			ValidateTrue(!(Medicare_tax_withheld_prev_.IsEmpty()),
				              "You can only make one type of correction: Type 1 to correct form fields or Type 2 to correct employee SSN and/or Name. Please remove \\\"True\\\" from field e. and values entered in field f and field(s) g to continue with a type 1 correction. Or, remove any values from previously reported and/or correct information fields 1 through 20 to continue with a type 2 correction.",
				              nameof(Medicare_tax_withheld_prev_));
			// This is Box 6 on the correct-information side. Its comparison with Box 5 lives only
			// in the else branch.
			ValidateTrue(!(Medicare_tax_withheld_corr_.IsEmpty()),
				              "You can only make one type of correction: Type 1 to correct form fields or Type 2 to correct employee SSN and/or Name. Please remove \\\"True\\\" from field e. and values entered in field f and field(s) g to continue with a type 1 correction. Or, remove any values from previously reported and/or correct information fields 1 through 20 to continue with a type 2 correction.",
				              nameof(Medicare_tax_withheld_corr_));
			// This is Box 8 on the previously reported side. In type 1 this box has no cross-box
			// rule, only format, pairing and no-change.
			ValidateTrue(!(Allocated_tips_prev_.IsEmpty()),
				              "You can only make one type of correction: Type 1 to correct form fields or Type 2 to correct employee SSN and/or Name. Please remove \\\"True\\\" from field e. and values entered in field f and field(s) g to continue with a type 1 correction. Or, remove any values from previously reported and/or correct information fields 1 through 20 to continue with a type 2 correction.",
				              nameof(Allocated_tips_prev_));
			// This is Box 8 on the correct-information side. It is flagged on any non-empty value,
			// the same as its previous side.
			ValidateTrue(!(Allocated_tips_corr_.IsEmpty()),
				              "You can only make one type of correction: Type 1 to correct form fields or Type 2 to correct employee SSN and/or Name. Please remove \\\"True\\\" from field e. and values entered in field f and field(s) g to continue with a type 1 correction. Or, remove any values from previously reported and/or correct information fields 1 through 20 to continue with a type 2 correction.",
				              nameof(Allocated_tips_corr_));
			// This is Box 10 on the previously reported side. It is one of the seventeen amount
			// pairs used by the at-least-one-amount rule in type 1.
			ValidateTrue(!(Dependent_care_prev_.IsEmpty()),
				              "You can only make one type of correction: Type 1 to correct form fields or Type 2 to correct employee SSN and/or Name. Please remove \\\"True\\\" from field e. and values entered in field f and field(s) g to continue with a type 1 correction. Or, remove any values from previously reported and/or correct information fields 1 through 20 to continue with a type 2 correction.",
				              nameof(Dependent_care_prev_));
			// This is Box 10 on the correct-information side. Like every rule in this block, it
			// does not look at the other side of the pair.
			ValidateTrue(!(Dependent_care_corr_.IsEmpty()),
				              "You can only make one type of correction: Type 1 to correct form fields or Type 2 to correct employee SSN and/or Name. Please remove \\\"True\\\" from field e. and values entered in field f and field(s) g to continue with a type 1 correction. Or, remove any values from previously reported and/or correct information fields 1 through 20 to continue with a type 2 correction.",
				              nameof(Dependent_care_corr_));
			// This is the box 12a code on the previously reported side. Here any code is flagged.
			// In type 1 a code needs an amount beside it instead.
			ValidateTrue(!(_12_code_a_prev_.IsEmpty()),
				              "You can only make one type of correction: Type 1 to correct form fields or Type 2 to correct employee SSN and/or Name. Please remove \\\"True\\\" from field e. and values entered in field f and field(s) g to continue with a type 1 correction. Or, remove any values from previously reported and/or correct information fields 1 through 20 to continue with a type 2 correction.",
				              nameof(_12_code_a_prev_));
			// This is the box 12a code on the correct-information side. The list of accepted
			// codes, the uniqueness check and the FF cap all run only in the else branch.
			ValidateTrue(!(_12_code_a_corr_.IsEmpty()),
				              "You can only make one type of correction: Type 1 to correct form fields or Type 2 to correct employee SSN and/or Name. Please remove \\\"True\\\" from field e. and values entered in field f and field(s) g to continue with a type 1 correction. Or, remove any values from previously reported and/or correct information fields 1 through 20 to continue with a type 2 correction.",
				              nameof(_12_code_a_corr_));
			// This is the box 12a amount on the previously reported side. It is flagged
			// independently of the 12a code, so a filled code and amount give two messages.
			ValidateTrue(!(_12_prev_amt_a_.IsEmpty()),
				              "You can only make one type of correction: Type 1 to correct form fields or Type 2 to correct employee SSN and/or Name. Please remove \\\"True\\\" from field e. and values entered in field f and field(s) g to continue with a type 1 correction. Or, remove any values from previously reported and/or correct information fields 1 through 20 to continue with a type 2 correction.",
				              nameof(_12_prev_amt_a_));
			// This is the box 12a amount on the correct-information side. In type 1 it is capped
			// at 13100 when the corrected 12a code is FF, but that cap does not apply here.
			ValidateTrue(!(_12_corr_amt_a_.IsEmpty()),
				              "You can only make one type of correction: Type 1 to correct form fields or Type 2 to correct employee SSN and/or Name. Please remove \\\"True\\\" from field e. and values entered in field f and field(s) g to continue with a type 1 correction. Or, remove any values from previously reported and/or correct information fields 1 through 20 to continue with a type 2 correction.",
				              nameof(_12_corr_amt_a_));
			// This is the box 12b code on the previously reported side. The same four-field
			// pattern repeats for slots b, c and d.
			ValidateTrue(!(_12_code_b_prev_.IsEmpty()),
				              "You can only make one type of correction: Type 1 to correct form fields or Type 2 to correct employee SSN and/or Name. Please remove \\\"True\\\" from field e. and values entered in field f and field(s) g to continue with a type 1 correction. Or, remove any values from previously reported and/or correct information fields 1 through 20 to continue with a type 2 correction.",
				              nameof(_12_code_b_prev_));
			// This is the box 12b code on the correct-information side. The uniqueness checks
			// against the 12a, 12c and 12d codes run only in type 1.
			ValidateTrue(!(_12_code_b_corr_.IsEmpty()),
				              "You can only make one type of correction: Type 1 to correct form fields or Type 2 to correct employee SSN and/or Name. Please remove \\\"True\\\" from field e. and values entered in field f and field(s) g to continue with a type 1 correction. Or, remove any values from previously reported and/or correct information fields 1 through 20 to continue with a type 2 correction.",
				              nameof(_12_code_b_corr_));
			// This is the box 12b amount on the previously reported side. Its format is not
			// checked on this path.
			ValidateTrue(!(_12_prev_amt_b_.IsEmpty()),
				              "You can only make one type of correction: Type 1 to correct form fields or Type 2 to correct employee SSN and/or Name. Please remove \\\"True\\\" from field e. and values entered in field f and field(s) g to continue with a type 1 correction. Or, remove any values from previously reported and/or correct information fields 1 through 20 to continue with a type 2 correction.",
				              nameof(_12_prev_amt_b_));
			// This is the box 12b amount on the correct-information side. Any non-empty value is
			// reported.
			ValidateTrue(!(_12_corr_amt_b_.IsEmpty()),
				              "You can only make one type of correction: Type 1 to correct form fields or Type 2 to correct employee SSN and/or Name. Please remove \\\"True\\\" from field e. and values entered in field f and field(s) g to continue with a type 1 correction. Or, remove any values from previously reported and/or correct information fields 1 through 20 to continue with a type 2 correction.",
				              nameof(_12_corr_amt_b_));
			// This is the box 12c code on the previously reported side. Previous-side codes are
			// never checked against the code list anywhere in the method.
			ValidateTrue(!(_12_code_c_prev_.IsEmpty()),
				              "You can only make one type of correction: Type 1 to correct form fields or Type 2 to correct employee SSN and/or Name. Please remove \\\"True\\\" from field e. and values entered in field f and field(s) g to continue with a type 1 correction. Or, remove any values from previously reported and/or correct information fields 1 through 20 to continue with a type 2 correction.",
				              nameof(_12_code_c_prev_));
			// This is the box 12c code on the correct-information side. It is reported here
			// whether or not it is one of the accepted codes.
			ValidateTrue(!(_12_code_c_corr_.IsEmpty()),
				              "You can only make one type of correction: Type 1 to correct form fields or Type 2 to correct employee SSN and/or Name. Please remove \\\"True\\\" from field e. and values entered in field f and field(s) g to continue with a type 1 correction. Or, remove any values from previously reported and/or correct information fields 1 through 20 to continue with a type 2 correction.",
				              nameof(_12_code_c_corr_));
			// This is the box 12c amount on the previously reported side. Like the other box 12
			// amounts, it is only tested for emptiness.
			ValidateTrue(!(_12_prev_amt_c_.IsEmpty()),
				              "You can only make one type of correction: Type 1 to correct form fields or Type 2 to correct employee SSN and/or Name. Please remove \\\"True\\\" from field e. and values entered in field f and field(s) g to continue with a type 1 correction. Or, remove any values from previously reported and/or correct information fields 1 through 20 to continue with a type 2 correction.",
				              nameof(_12_prev_amt_c_));
			// This is the box 12c amount on the correct-information side. The pairing rules that
			// would require its previous counterpart run only in type 1.
			ValidateTrue(!(_12_corr_amt_c_.IsEmpty()),
				              "You can only make one type of correction: Type 1 to correct form fields or Type 2 to correct employee SSN and/or Name. Please remove \\\"True\\\" from field e. and values entered in field f and field(s) g to continue with a type 1 correction. Or, remove any values from previously reported and/or correct information fields 1 through 20 to continue with a type 2 correction.",
				              nameof(_12_corr_amt_c_));
			// This is the box 12d code on the previously reported side, the last slot in the box
			// 12 group.
			ValidateTrue(!(_12_code_d_prev_.IsEmpty()),
				              "You can only make one type of correction: Type 1 to correct form fields or Type 2 to correct employee SSN and/or Name. Please remove \\\"True\\\" from field e. and values entered in field f and field(s) g to continue with a type 1 correction. Or, remove any values from previously reported and/or correct information fields 1 through 20 to continue with a type 2 correction.",
				              nameof(_12_code_d_prev_));
			// This is the box 12d code on the correct-information side. It is flagged by emptiness
			// alone.
			ValidateTrue(!(_12_code_d_corr_.IsEmpty()),
				              "You can only make one type of correction: Type 1 to correct form fields or Type 2 to correct employee SSN and/or Name. Please remove \\\"True\\\" from field e. and values entered in field f and field(s) g to continue with a type 1 correction. Or, remove any values from previously reported and/or correct information fields 1 through 20 to continue with a type 2 correction.",
				              nameof(_12_code_d_corr_));
			// This is the box 12d amount on the previously reported side. It gets no format or
			// code check on this path.
			ValidateTrue(!(_12_prev_amt_d_.IsEmpty()),
				              "You can only make one type of correction: Type 1 to correct form fields or Type 2 to correct employee SSN and/or Name. Please remove \\\"True\\\" from field e. and values entered in field f and field(s) g to continue with a type 1 correction. Or, remove any values from previously reported and/or correct information fields 1 through 20 to continue with a type 2 correction.",
				              nameof(_12_prev_amt_d_));
			// This is the box 12d amount on the correct-information side, and it closes the box 12
			// group of sixteen rules.
			ValidateTrue(!(_12_corr_amt_d_.IsEmpty()),
				              "You can only make one type of correction: Type 1 to correct form fields or Type 2 to correct employee SSN and/or Name. Please remove \\\"True\\\" from field e. and values entered in field f and field(s) g to continue with a type 1 correction. Or, remove any values from previously reported and/or correct information fields 1 through 20 to continue with a type 2 correction.",
				              nameof(_12_corr_amt_d_));
			// This is the state code for slot A on the previously reported side. IsValidState runs
			// only in the else branch, so an unknown code here is reported only as a second
			// correction type.
			ValidateTrue(!(State_prev_a_.IsEmpty()),
				              "You can only make one type of correction: Type 1 to correct form fields or Type 2 to correct employee SSN and/or Name. Please remove \\\"True\\\" from field e. and values entered in field f and field(s) g to continue with a type 1 correction. Or, remove any values from previously reported and/or correct information fields 1 through 20 to continue with a type 2 correction.",
				              nameof(State_prev_a_));
			// This is the state code for slot A on the correct-information side. It is tested
			// separately from the slot A amounts and ID.
			ValidateTrue(!(State_corr_a_.IsEmpty()),
				              "You can only make one type of correction: Type 1 to correct form fields or Type 2 to correct employee SSN and/or Name. Please remove \\\"True\\\" from field e. and values entered in field f and field(s) g to continue with a type 1 correction. Or, remove any values from previously reported and/or correct information fields 1 through 20 to continue with a type 2 correction.",
				              nameof(State_corr_a_));
			// This is the employer state ID for slot A on the previously reported side. In type 1
			// this field has only the pairing rules and no format check.
			ValidateTrue(!(Employers_state_ID_prev_no_a_.IsEmpty()),
				              "You can only make one type of correction: Type 1 to correct form fields or Type 2 to correct employee SSN and/or Name. Please remove \\\"True\\\" from field e. and values entered in field f and field(s) g to continue with a type 1 correction. Or, remove any values from previously reported and/or correct information fields 1 through 20 to continue with a type 2 correction.",
				              nameof(Employers_state_ID_prev_no_a_));
			// This is the employer state ID for slot A on the correct-information side. It is
			// flagged on any non-empty content.
			ValidateTrue(!(Employers_state_ID_corr_no_a_.IsEmpty()),
				              "You can only make one type of correction: Type 1 to correct form fields or Type 2 to correct employee SSN and/or Name. Please remove \\\"True\\\" from field e. and values entered in field f and field(s) g to continue with a type 1 correction. Or, remove any values from previously reported and/or correct information fields 1 through 20 to continue with a type 2 correction.",
				              nameof(Employers_state_ID_corr_no_a_));
			// This is Box 16 for slot A on the previously reported side. Its format and no-change
			// rules appear only in type 1.
			ValidateTrue(!(State_wages_tips_prev_a_.IsEmpty()),
				              "You can only make one type of correction: Type 1 to correct form fields or Type 2 to correct employee SSN and/or Name. Please remove \\\"True\\\" from field e. and values entered in field f and field(s) g to continue with a type 1 correction. Or, remove any values from previously reported and/or correct information fields 1 through 20 to continue with a type 2 correction.",
				              nameof(State_wages_tips_prev_a_));
			// This is Box 16 for slot A on the correct-information side. Nothing in this block
			// links it to the slot A state code.
			ValidateTrue(!(State_wages_tips_corr_a_.IsEmpty()),
				              "You can only make one type of correction: Type 1 to correct form fields or Type 2 to correct employee SSN and/or Name. Please remove \\\"True\\\" from field e. and values entered in field f and field(s) g to continue with a type 1 correction. Or, remove any values from previously reported and/or correct information fields 1 through 20 to continue with a type 2 correction.",
				              nameof(State_wages_tips_corr_a_));
			// This is Box 17 for slot A on the previously reported side. It is reported here
			// regardless of the Box 16 value.
			ValidateTrue(!(State_income_tax_prev_a_.IsEmpty()),
				              "You can only make one type of correction: Type 1 to correct form fields or Type 2 to correct employee SSN and/or Name. Please remove \\\"True\\\" from field e. and values entered in field f and field(s) g to continue with a type 1 correction. Or, remove any values from previously reported and/or correct information fields 1 through 20 to continue with a type 2 correction.",
				              nameof(State_income_tax_prev_a_));
			// This is Box 17 for slot A on the correct-information side, the last of the slot A
			// state fields.
			ValidateTrue(!(State_income_tax_corr_a_.IsEmpty()),
				              "You can only make one type of correction: Type 1 to correct form fields or Type 2 to correct employee SSN and/or Name. Please remove \\\"True\\\" from field e. and values entered in field f and field(s) g to continue with a type 1 correction. Or, remove any values from previously reported and/or correct information fields 1 through 20 to continue with a type 2 correction.",
				              nameof(State_income_tax_corr_a_));
			// This is the state code for slot B on the previously reported side. Slot B repeats
			// the slot A rules field for field.
			ValidateTrue(!(State_prev_b_.IsEmpty()),
				              "You can only make one type of correction: Type 1 to correct form fields or Type 2 to correct employee SSN and/or Name. Please remove \\\"True\\\" from field e. and values entered in field f and field(s) g to continue with a type 1 correction. Or, remove any values from previously reported and/or correct information fields 1 through 20 to continue with a type 2 correction.",
				              nameof(State_prev_b_));
			// This is the state code for slot B on the correct-information side. In type 1 it also
			// takes part in the repeated-state rule.
			ValidateTrue(!(State_corr_b_.IsEmpty()),
				              "You can only make one type of correction: Type 1 to correct form fields or Type 2 to correct employee SSN and/or Name. Please remove \\\"True\\\" from field e. and values entered in field f and field(s) g to continue with a type 1 correction. Or, remove any values from previously reported and/or correct information fields 1 through 20 to continue with a type 2 correction.",
				              nameof(State_corr_b_));
			// This is the employer state ID for slot B on the previously reported side. Like slot
			// A, it has no format rule anywhere in the method.
			ValidateTrue(!(Employers_state_ID_prev_no_b_.IsEmpty()),
				              "You can only make one type of correction: Type 1 to correct form fields or Type 2 to correct employee SSN and/or Name. Please remove \\\"True\\\" from field e. and values entered in field f and field(s) g to continue with a type 1 correction. Or, remove any values from previously reported and/or correct information fields 1 through 20 to continue with a type 2 correction.",
				              nameof(Employers_state_ID_prev_no_b_));
			// This is the employer state ID for slot B on the correct-information side. It is
			// checked by emptiness only.
			ValidateTrue(!(Employers_state_ID_corr_no_b_.IsEmpty()),
				              "You can only make one type of correction: Type 1 to correct form fields or Type 2 to correct employee SSN and/or Name. Please remove \\\"True\\\" from field e. and values entered in field f and field(s) g to continue with a type 1 correction. Or, remove any values from previously reported and/or correct information fields 1 through 20 to continue with a type 2 correction.",
				              nameof(Employers_state_ID_corr_no_b_));
			// This is Box 16 for slot B on the previously reported side. It is reported
			// independently of slot A.
			ValidateTrue(!(State_wages_tips_prev_b_.IsEmpty()),
				              "You can only make one type of correction: Type 1 to correct form fields or Type 2 to correct employee SSN and/or Name. Please remove \\\"True\\\" from field e. and values entered in field f and field(s) g to continue with a type 1 correction. Or, remove any values from previously reported and/or correct information fields 1 through 20 to continue with a type 2 correction.",
				              nameof(State_wages_tips_prev_b_));
			// This is Box 16 for slot B on the correct-information side. Any non-empty value is
			// flagged.
			ValidateTrue(!(State_wages_tips_corr_b_.IsEmpty()),
				              "You can only make one type of correction: Type 1 to correct form fields or Type 2 to correct employee SSN and/or Name. Please remove \\\"True\\\" from field e. and values entered in field f and field(s) g to continue with a type 1 correction. Or, remove any values from previously reported and/or correct information fields 1 through 20 to continue with a type 2 correction.",
				              nameof(State_wages_tips_corr_b_));
			// This is Box 17 for slot B on the previously reported side. It gets no format check
			// on this path.
			ValidateTrue(!(State_income_tax_prev_b_.IsEmpty()),
				              "You can only make one type of correction: Type 1 to correct form fields or Type 2 to correct employee SSN and/or Name. Please remove \\\"True\\\" from field e. and values entered in field f and field(s) g to continue with a type 1 correction. Or, remove any values from previously reported and/or correct information fields 1 through 20 to continue with a type 2 correction.",
				              nameof(State_income_tax_prev_b_));
			// This is Box 17 for slot B on the correct-information side, and it closes the state
			// group.
			ValidateTrue(!(State_income_tax_corr_b_.IsEmpty()),
				              "You can only make one type of correction: Type 1 to correct form fields or Type 2 to correct employee SSN and/or Name. Please remove \\\"True\\\" from field e. and values entered in field f and field(s) g to continue with a type 1 correction. Or, remove any values from previously reported and/or correct information fields 1 through 20 to continue with a type 2 correction.",
				              nameof(State_income_tax_corr_b_));
			// This is Box 18 for slot A on the previously reported side. The local fields follow
			// the same one-rule-per-field pattern as the state fields.
			ValidateTrue(!(Local_wages_tips_prev_a_.IsEmpty()),
				              "You can only make one type of correction: Type 1 to correct form fields or Type 2 to correct employee SSN and/or Name. Please remove \\\"True\\\" from field e. and values entered in field f and field(s) g to continue with a type 1 correction. Or, remove any values from previously reported and/or correct information fields 1 through 20 to continue with a type 2 correction.",
				              nameof(Local_wages_tips_prev_a_));
			// This is Box 18 for slot A on the correct-information side. It is flagged on any
			// non-empty value.
			ValidateTrue(!(Local_wages_tips_corr_a_.IsEmpty()),
				              "You can only make one type of correction: Type 1 to correct form fields or Type 2 to correct employee SSN and/or Name. Please remove \\\"True\\\" from field e. and values entered in field f and field(s) g to continue with a type 1 correction. Or, remove any values from previously reported and/or correct information fields 1 through 20 to continue with a type 2 correction.",
				              nameof(Local_wages_tips_corr_a_));
			// This is Box 19 for slot A on the previously reported side. Its format is checked
			// only in type 1.
			ValidateTrue(!(Local_income_tax_prev_a_.IsEmpty()),
				              "You can only make one type of correction: Type 1 to correct form fields or Type 2 to correct employee SSN and/or Name. Please remove \\\"True\\\" from field e. and values entered in field f and field(s) g to continue with a type 1 correction. Or, remove any values from previously reported and/or correct information fields 1 through 20 to continue with a type 2 correction.",
				              nameof(Local_income_tax_prev_a_));
			// This is Box 19 for slot A on the correct-information side. It is tested by emptiness
			// alone.
			ValidateTrue(!(Local_income_tax_corr_a_.IsEmpty()),
				              "You can only make one type of correction: Type 1 to correct form fields or Type 2 to correct employee SSN and/or Name. Please remove \\\"True\\\" from field e. and values entered in field f and field(s) g to continue with a type 1 correction. Or, remove any values from previously reported and/or correct information fields 1 through 20 to continue with a type 2 correction.",
				              nameof(Local_income_tax_corr_a_));
			// This is the locality name for slot A on the previously reported side. In type 1 it
			// is only required to pair with its corrected counterpart.
			ValidateTrue(!(Locality_name_prev_a_.IsEmpty()),
				              "You can only make one type of correction: Type 1 to correct form fields or Type 2 to correct employee SSN and/or Name. Please remove \\\"True\\\" from field e. and values entered in field f and field(s) g to continue with a type 1 correction. Or, remove any values from previously reported and/or correct information fields 1 through 20 to continue with a type 2 correction.",
				              nameof(Locality_name_prev_a_));
			// This is the locality name for slot A on the correct-information side. No length or
			// character rule applies to locality names anywhere in the method.
			ValidateTrue(!(Locality_name_corr_a_.IsEmpty()),
				              "You can only make one type of correction: Type 1 to correct form fields or Type 2 to correct employee SSN and/or Name. Please remove \\\"True\\\" from field e. and values entered in field f and field(s) g to continue with a type 1 correction. Or, remove any values from previously reported and/or correct information fields 1 through 20 to continue with a type 2 correction.",
				              nameof(Locality_name_corr_a_));
			// This is Box 18 for slot B on the previously reported side. Slot B mirrors slot A.
			ValidateTrue(!(Local_wages_tips_prev_b_.IsEmpty()),
				              "You can only make one type of correction: Type 1 to correct form fields or Type 2 to correct employee SSN and/or Name. Please remove \\\"True\\\" from field e. and values entered in field f and field(s) g to continue with a type 1 correction. Or, remove any values from previously reported and/or correct information fields 1 through 20 to continue with a type 2 correction.",
				              nameof(Local_wages_tips_prev_b_));
			// This is Box 18 for slot B on the correct-information side. Any content is reported
			// as a second correction type.
			ValidateTrue(!(Local_wages_tips_corr_b_.IsEmpty()),
				              "You can only make one type of correction: Type 1 to correct form fields or Type 2 to correct employee SSN and/or Name. Please remove \\\"True\\\" from field e. and values entered in field f and field(s) g to continue with a type 1 correction. Or, remove any values from previously reported and/or correct information fields 1 through 20 to continue with a type 2 correction.",
				              nameof(Local_wages_tips_corr_b_));
			// This is Box 19 for slot B on the previously reported side. It is checked
			// independently of Box 18.
			ValidateTrue(!(Local_income_tax_prev_b_.IsEmpty()),
				              "You can only make one type of correction: Type 1 to correct form fields or Type 2 to correct employee SSN and/or Name. Please remove \\\"True\\\" from field e. and values entered in field f and field(s) g to continue with a type 1 correction. Or, remove any values from previously reported and/or correct information fields 1 through 20 to continue with a type 2 correction.",
				              nameof(Local_income_tax_prev_b_));
			// This is Box 19 for slot B on the correct-information side. It is flagged by
			// emptiness only.
			ValidateTrue(!(Local_income_tax_corr_b_.IsEmpty()),
				              "You can only make one type of correction: Type 1 to correct form fields or Type 2 to correct employee SSN and/or Name. Please remove \\\"True\\\" from field e. and values entered in field f and field(s) g to continue with a type 1 correction. Or, remove any values from previously reported and/or correct information fields 1 through 20 to continue with a type 2 correction.",
				              nameof(Local_income_tax_corr_b_));
			// This is the locality name for slot B on the previously reported side. It gets only
			// this check on the type 2 path.
			ValidateTrue(!(Locality_name_prev_b_.IsEmpty()),
				              "You can only make one type of correction: Type 1 to correct form fields or Type 2 to correct employee SSN and/or Name. Please remove \\\"True\\\" from field e. and values entered in field f and field(s) g to continue with a type 1 correction. Or, remove any values from previously reported and/or correct information fields 1 through 20 to continue with a type 2 correction.",
				              nameof(Locality_name_prev_b_));
			// This is the locality name for slot B on the correct-information side. It is the last
			// field rule before the type 1 branch begins.
			ValidateTrue(!(Locality_name_corr_b_.IsEmpty()),
				              "You can only make one type of correction: Type 1 to correct form fields or Type 2 to correct employee SSN and/or Name. Please remove \\\"True\\\" from field e. and values entered in field f and field(s) g to continue with a type 1 correction. Or, remove any values from previously reported and/or correct information fields 1 through 20 to continue with a type 2 correction.",
				              nameof(Locality_name_corr_b_));
			}
			else {
			// FV00044: If type 2 items are false, all the type 2 boxes must be null
			ValidateTrue((!Employees_prev_SSN_.IsEmpty()),
				             "Field f 'Employee's previously reported SSN' and fields g for employee's previously reported name must be blank if field e. 'Corrected SSN and/or name' is blank or \\\"False\\\". Please enter \\\"True\\\" in Field e. 'Corrected SSN and/or name' if you are trying to make a type 2 correction or remove the value(s) from fields f and/or g.",
				              nameof(Employees_prev_SSN_), nameof(Corrected_SSN_));
			// When Corrected_SSN_ is not true, each previous-name part must be blank. The previous
			// SSN gets the same check just above. Each field is flagged on its own, so the user
			// sees every filled box.
			ValidateTrue((!Employees_prev_name_.IsEmpty()),
				             "Field f 'Employee's previously reported SSN' and fields g for employee's previously reported name must be blank if field e. 'Corrected SSN and/or name' is blank or \\\"False\\\". Please enter \\\"True\\\" in Field e. 'Corrected SSN and/or name' if you are trying to make a type 2 correction or remove the value(s) from fields f and/or g.",
				              nameof(Employees_prev_name_), nameof(Corrected_SSN_));
			// This rule covers the previous last name. The 20-character limit after the branch
			// still runs, so an overlong last name on a type 1 correction raises both that message
			// and this one.
			ValidateTrue((!Employees_prev_last_.IsEmpty()),
				             "Field f 'Employee's previously reported SSN' and fields g for employee's previously reported name must be blank if field e. 'Corrected SSN and/or name' is blank or \\\"False\\\". Please enter \\\"True\\\" in Field e. 'Corrected SSN and/or name' if you are trying to make a type 2 correction or remove the value(s) from fields f and/or g.",
				              nameof(Employees_prev_last_), nameof(Corrected_SSN_));
			// This rule covers the previous suffix. Prev_suff_ has no length rule after the branch
			// and is left out of the type 2 name comparison, so on this path this is the only rule
			// that reads it.
			ValidateTrue((!Prev_suff_.IsEmpty()),
				             "Field f 'Employee's previously reported SSN' and fields g for employee's previously reported name must be blank if field e. 'Corrected SSN and/or name' is blank or \\\"False\\\". Please enter \\\"True\\\" in Field e. 'Corrected SSN and/or name' if you are trying to make a type 2 correction or remove the value(s) from fields f and/or g.",
				              nameof(Prev_suff_), nameof(Corrected_SSN_));
			// This rule covers the previous middle initial. Its 15-character limit after the
			// branch also runs on this path.
			ValidateTrue((!Prev_Initiat_.IsEmpty()),
				             "Field f 'Employee's previously reported SSN' and fields g for employee's previously reported name must be blank if field e. 'Corrected SSN and/or name' is blank or \\\"False\\\". Please enter \\\"True\\\" in Field e. 'Corrected SSN and/or name' if you are trying to make a type 2 correction or remove the value(s) from fields f and/or g.",
				              nameof(Prev_Initiat_), nameof(Corrected_SSN_));

			// NON-FORMVAL: Prev_a and Corr_a are not empty, but are not numbers
			ValidateTrue(!Wages_tips_prev_.IsEmpty() &&
							  !Wages_tips_prev_.IsMatch(@"^-?([0-9]{1,9}[.][0-9]{1,2}|[0-9]{1,9}|^$)$"), "You can only enter up to 11 numeric characters in Box 1.",
											nameof(Wages_tips_prev_));
		// The first format rule for each amount allows an optional minus sign, up to 9 whole
		// digits and up to 2 decimals. For example, "123456789.99" (11 digits) passes, and
		// "1234567890" (10 whole digits) fails. The |^$ alternative only matters for an empty
		// string, and that case is already excluded by the IsEmpty guard.
		ValidateTrue(!Federal_tax_withheld_prev_.IsEmpty() &&
							  !Federal_tax_withheld_prev_.IsMatch(@"^-?([0-9]{1,9}[.][0-9]{1,2}|[0-9]{1,9}|^$)$"), "You can only enter up to 11 numeric characters in Box 2.",
											nameof(Federal_tax_withheld_prev_));
		// This is the Box 3 previous amount. "12,500.00" fails because the comma is outside the
		// allowed characters, which are digits, one dot and a leading minus.
		ValidateTrue(!Social_security_wages_prev_.IsEmpty() &&
							  !Social_security_wages_prev_.IsMatch(@"^-?([0-9]{1,9}[.][0-9]{1,2}|[0-9]{1,9}|^$)$"), "You can only enter up to 11 numeric characters in Box 3.",
											nameof(Social_security_wages_prev_));
		// This is the Box 4 previous amount. ".75" fails because at least one whole digit must
		// come before the dot.
		ValidateTrue(!Social_security_withheld_prev_.IsEmpty() &&
							  !Social_security_withheld_prev_.IsMatch(@"^-?([0-9]{1,9}[.][0-9]{1,2}|[0-9]{1,9}|^$)$"), "You can only enter up to 11 numeric characters in Box 4.",
											nameof(Social_security_withheld_prev_));
		// This is the Box 5 previous amount. "250." fails because a dot must be followed by one or
		// two digits.
		ValidateTrue(!Medicare_wages_prev_.IsEmpty() &&
							  !Medicare_wages_prev_.IsMatch(@"^-?([0-9]{1,9}[.][0-9]{1,2}|[0-9]{1,9}|^$)$"), "You can only enter up to 11 numeric characters in Box 5.",
											nameof(Medicare_wages_prev_));
		// This is the Box 6 previous amount. "-36.25" passes this rule and is then flagged by the
		// second format rule, which has no minus sign.
		ValidateTrue(!Medicare_tax_withheld_prev_.IsEmpty() &&
							  !Medicare_tax_withheld_prev_.IsMatch(@"^-?([0-9]{1,9}[.][0-9]{1,2}|[0-9]{1,9}|^$)$"), "You can only enter up to 11 numeric characters in Box 6.",
											nameof(Medicare_tax_withheld_prev_));
		// This is the Box 7 previous amount. "18.125" fails on its three decimals. It fails the
		// second rule too, so this field gets two messages.
		ValidateTrue(!Social_security_tips_prev_.IsEmpty() &&
							  !Social_security_tips_prev_.IsMatch(@"^-?([0-9]{1,9}[.][0-9]{1,2}|[0-9]{1,9}|^$)$"), "You can only enter up to 11 numeric characters in Box 7.",
											nameof(Social_security_tips_prev_));
		// This is the Box 8 previous amount. Nine zeros pass, because leading zeros count toward
		// the nine-digit limit but are not otherwise restricted.
		ValidateTrue(!Allocated_tips_prev_.IsEmpty() &&
							  !Allocated_tips_prev_.IsMatch(@"^-?([0-9]{1,9}[.][0-9]{1,2}|[0-9]{1,9}|^$)$"), "You can only enter up to 11 numeric characters in Box 8.",
											nameof(Allocated_tips_prev_));
		// This is the Box 10 previous amount. "+500" fails because only a minus sign is accepted
		// before the digits.
		ValidateTrue(!Dependent_care_prev_.IsEmpty() &&
							  !Dependent_care_prev_.IsMatch(@"^-?([0-9]{1,9}[.][0-9]{1,2}|[0-9]{1,9}|^$)$"), "You can only enter up to 11 numeric characters in Box 10.",
											nameof(Dependent_care_prev_));
		// This is the Box 11 previous amount. "1e6" fails, since exponent notation is outside the
		// pattern.
		ValidateTrue(!Nonqualified_457_prev_.IsEmpty() &&
							  !Nonqualified_457_prev_.IsMatch(@"^-?([0-9]{1,9}[.][0-9]{1,2}|[0-9]{1,9}|^$)$"), "You can only enter up to 11 numeric characters in Box 11.",
											nameof(Nonqualified_457_prev_));
		// This is the box 12a previous amount. The 12a code is not read here, so a malformed
		// amount is flagged whatever code is beside it.
		ValidateTrue(!_12_prev_amt_a_.IsEmpty() &&
							  !_12_prev_amt_a_.IsMatch(@"^-?([0-9]{1,9}[.][0-9]{1,2}|[0-9]{1,9}|^$)$"), "You can only enter up to 11 numeric characters in Box 12a.",
											nameof(_12_prev_amt_a_));
		// This is the box 12b previous amount. "999999999.99" is the largest positive value that
		// passes: nine whole digits and two decimals.
		ValidateTrue(!_12_prev_amt_b_.IsEmpty() &&
							  !_12_prev_amt_b_.IsMatch(@"^-?([0-9]{1,9}[.][0-9]{1,2}|[0-9]{1,9}|^$)$"), "You can only enter up to 11 numeric characters in Box 12b.",
											nameof(_12_prev_amt_b_));
		// This is the box 12c previous amount. "-0" passes this rule but fails the second, which
		// rejects any minus sign.
		ValidateTrue(!_12_prev_amt_c_.IsEmpty() &&
							  !_12_prev_amt_c_.IsMatch(@"^-?([0-9]{1,9}[.][0-9]{1,2}|[0-9]{1,9}|^$)$"), "You can only enter up to 11 numeric characters in Box 12c.",
											nameof(_12_prev_amt_c_));
		// This is the box 12d previous amount. "1000000000" has ten whole digits and fails here
		// but passes the second rule, so it raises one message.
		ValidateTrue(!_12_prev_amt_d_.IsEmpty() &&
							  !_12_prev_amt_d_.IsMatch(@"^-?([0-9]{1,9}[.][0-9]{1,2}|[0-9]{1,9}|^$)$"), "You can only enter up to 11 numeric characters in Box 12d.",
											nameof(_12_prev_amt_d_));
		// This is the Box 14 slot A previous amount. Only the amount is checked. The description
		// beside it has its own 16-character rule further down.
		ValidateTrue(!Other_amt_prev_a_.IsEmpty() &&
							  !Other_amt_prev_a_.IsMatch(@"^-?([0-9]{1,9}[.][0-9]{1,2}|[0-9]{1,9}|^$)$"), "You can only enter up to 11 numeric characters in Box 14a.",
											nameof(Other_amt_prev_a_));
		// This is the Box 14 slot B previous amount. It uses the same pattern and the same
		// 11-digit message as every amount.
		ValidateTrue(!Other_amt_prev_b_.IsEmpty() &&
							  !Other_amt_prev_b_.IsMatch(@"^-?([0-9]{1,9}[.][0-9]{1,2}|[0-9]{1,9}|^$)$"), "You can only enter up to 11 numeric characters in Box 14b.",
											nameof(Other_amt_prev_b_));
		// This is the Box 14 slot C previous amount. An empty value skips this rule because of the
		// IsEmpty guard on the left.
		ValidateTrue(!Other_amt_prev_c_.IsEmpty() &&
							  !Other_amt_prev_c_.IsMatch(@"^-?([0-9]{1,9}[.][0-9]{1,2}|[0-9]{1,9}|^$)$"), "You can only enter up to 11 numeric characters in Box 14c.",
											nameof(Other_amt_prev_c_));
		// This is the Box 16 slot A previous amount. Both Box 16 slots share one message, so the
		// field name passed is the only thing that tells them apart.
		ValidateTrue(!State_wages_tips_prev_a_.IsEmpty() &&
							  !State_wages_tips_prev_a_.IsMatch(@"^-?([0-9]{1,9}[.][0-9]{1,2}|[0-9]{1,9}|^$)$"), "You can only enter up to 11 numeric characters in Box 16.",
											nameof(State_wages_tips_prev_a_));
		// This is the Box 16 slot B previous amount. It is checked whether or not a slot B state
		// code is present.
		ValidateTrue(!State_wages_tips_prev_b_.IsEmpty() &&
							  !State_wages_tips_prev_b_.IsMatch(@"^-?([0-9]{1,9}[.][0-9]{1,2}|[0-9]{1,9}|^$)$"), "You can only enter up to 11 numeric characters in Box 16.",
											nameof(State_wages_tips_prev_b_));
		// This is the Box 17 slot A previous amount. "4.5" passes, since one decimal digit is
		// enough.
		ValidateTrue(!State_income_tax_prev_a_.IsEmpty() &&
							  !State_income_tax_prev_a_.IsMatch(@"^-?([0-9]{1,9}[.][0-9]{1,2}|[0-9]{1,9}|^$)$"), "You can only enter up to 11 numeric characters in Box 17.",
											nameof(State_income_tax_prev_a_));
		// This is the Box 17 slot B previous amount. It carries the same message as slot A.
		ValidateTrue(!State_income_tax_prev_b_.IsEmpty() &&
							  !State_income_tax_prev_b_.IsMatch(@"^-?([0-9]{1,9}[.][0-9]{1,2}|[0-9]{1,9}|^$)$"), "You can only enter up to 11 numeric characters in Box 17.",
											nameof(State_income_tax_prev_b_));
		// This is the Box 18 slot A previous amount. "1 200" fails because a space is not allowed
		// between digits.
		ValidateTrue(!Local_wages_tips_prev_a_.IsEmpty() &&
							  !Local_wages_tips_prev_a_.IsMatch(@"^-?([0-9]{1,9}[.][0-9]{1,2}|[0-9]{1,9}|^$)$"), "You can only enter up to 11 numeric characters in Box 18.",
											nameof(Local_wages_tips_prev_a_));
		// This is the Box 18 slot B previous amount. It follows the same pattern as slot A.
		ValidateTrue(!Local_wages_tips_prev_b_.IsEmpty() &&
							  !Local_wages_tips_prev_b_.IsMatch(@"^-?([0-9]{1,9}[.][0-9]{1,2}|[0-9]{1,9}|^$)$"), "You can only enter up to 11 numeric characters in Box 18.",
											nameof(Local_wages_tips_prev_b_));
		// This is the Box 19 slot A previous amount. "0" passes as a single whole digit.
		ValidateTrue(!Local_income_tax_prev_a_.IsEmpty() &&
							  !Local_income_tax_prev_a_.IsMatch(@"^-?([0-9]{1,9}[.][0-9]{1,2}|[0-9]{1,9}|^$)$"), "You can only enter up to 11 numeric characters in Box 19.",
											nameof(Local_income_tax_prev_a_));
		// This is the Box 19 slot B previous amount. It is the last previous-side length rule, and
		// the corrected side follows.
		ValidateTrue(!Local_income_tax_prev_b_.IsEmpty() &&
							  !Local_income_tax_prev_b_.IsMatch(@"^-?([0-9]{1,9}[.][0-9]{1,2}|[0-9]{1,9}|^$)$"), "You can only enter up to 11 numeric characters in Box 19.",
											nameof(Local_income_tax_prev_b_));
		// This is the Box 1 corrected amount. The corrected and previous values are checked
		// independently, so both sides of a pair can fail at once.
		ValidateTrue(!Wages_tips_corr_.IsEmpty() &&
							  !Wages_tips_corr_.IsMatch(@"^-?([0-9]{1,9}[.][0-9]{1,2}|[0-9]{1,9}|^$)$"), "You can only enter up to 11 numeric characters in Box 1.",
											nameof(Wages_tips_corr_));
		// This is the Box 2 corrected amount. "$150.00" fails because currency symbols are outside
		// the pattern.
		ValidateTrue(!Federal_tax_withheld_corr_.IsEmpty() &&
							  !Federal_tax_withheld_corr_.IsMatch(@"^-?([0-9]{1,9}[.][0-9]{1,2}|[0-9]{1,9}|^$)$"), "You can only enter up to 11 numeric characters in Box 2.",
											nameof(Federal_tax_withheld_corr_));
		// This is the Box 3 corrected amount. A value that passes here can still be flagged by the
		// household minimum and cap rules later in the branch.
		ValidateTrue(!Social_security_wages_corr_.IsEmpty() &&
							  !Social_security_wages_corr_.IsMatch(@"^-?([0-9]{1,9}[.][0-9]{1,2}|[0-9]{1,9}|^$)$"), "You can only enter up to 11 numeric characters in Box 3.",
											nameof(Social_security_wages_corr_));
		// This is the Box 4 corrected amount. "11439.00" passes this format rule, and the cap rule
		// further down sees the same value.
		ValidateTrue(!Social_security_withheld_corr_.IsEmpty() &&
							  !Social_security_withheld_corr_.IsMatch(@"^-?([0-9]{1,9}[.][0-9]{1,2}|[0-9]{1,9}|^$)$"), "You can only enter up to 11 numeric characters in Box 4.",
											nameof(Social_security_withheld_corr_));
		// This is the Box 5 corrected amount. "1500.5" passes this rule with one decimal digit.
		ValidateTrue(!Medicare_wages_corr_.IsEmpty() &&
							  !Medicare_wages_corr_.IsMatch(@"^-?([0-9]{1,9}[.][0-9]{1,2}|[0-9]{1,9}|^$)$"), "You can only enter up to 11 numeric characters in Box 5.",
											nameof(Medicare_wages_corr_));
		// This is the Box 6 corrected amount. "-20" passes here but is flagged by the second rule.
		ValidateTrue(!Medicare_tax_withheld_corr_.IsEmpty() &&
							  !Medicare_tax_withheld_corr_.IsMatch(@"^-?([0-9]{1,9}[.][0-9]{1,2}|[0-9]{1,9}|^$)$"), "You can only enter up to 11 numeric characters in Box 6.",
											nameof(Medicare_tax_withheld_corr_));
		// This is the Box 7 corrected amount. "7.999" fails on its three decimals.
		ValidateTrue(!Social_security_tips_corr_.IsEmpty() &&
							  !Social_security_tips_corr_.IsMatch(@"^-?([0-9]{1,9}[.][0-9]{1,2}|[0-9]{1,9}|^$)$"), "You can only enter up to 11 numeric characters in Box 7.",
											nameof(Social_security_tips_corr_));
		// This is the Box 8 corrected amount. It is checked the same way as its previous
		// counterpart above.
		ValidateTrue(!Allocated_tips_corr_.IsEmpty() &&
							  !Allocated_tips_corr_.IsMatch(@"^-?([0-9]{1,9}[.][0-9]{1,2}|[0-9]{1,9}|^$)$"), "You can only enter up to 11 numeric characters in Box 8.",
											nameof(Allocated_tips_corr_));
		// This is the Box 10 corrected amount. "5,000" fails on the comma.
		ValidateTrue(!Dependent_care_corr_.IsEmpty() &&
							  !Dependent_care_corr_.IsMatch(@"^-?([0-9]{1,9}[.][0-9]{1,2}|[0-9]{1,9}|^$)$"), "You can only enter up to 11 numeric characters in Box 10.",
											nameof(Dependent_care_corr_));
		// This is the Box 11 corrected amount. Twelve digits with no dot fail, because the whole
		// part is limited to nine digits.
		ValidateTrue(!Nonqualified_457_corr_.IsEmpty() &&
							  !Nonqualified_457_corr_.IsMatch(@"^-?([0-9]{1,9}[.][0-9]{1,2}|[0-9]{1,9}|^$)$"), "You can only enter up to 11 numeric characters in Box 11.",
											nameof(Nonqualified_457_corr_));
		// This is the box 12a corrected amount. A value that passes here is still subject to the
		// FF cap when the 12a code is FF.
		ValidateTrue(!_12_corr_amt_a_.IsEmpty() &&
							  !_12_corr_amt_a_.IsMatch(@"^-?([0-9]{1,9}[.][0-9]{1,2}|[0-9]{1,9}|^$)$"), "You can only enter up to 11 numeric characters in Box 12a.",
											nameof(_12_corr_amt_a_));
		// This is the box 12b corrected amount. Its format is checked regardless of the code in
		// _12_code_b_corr_.
		ValidateTrue(!_12_corr_amt_b_.IsEmpty() &&
							  !_12_corr_amt_b_.IsMatch(@"^-?([0-9]{1,9}[.][0-9]{1,2}|[0-9]{1,9}|^$)$"), "You can only enter up to 11 numeric characters in Box 12b.",
											nameof(_12_corr_amt_b_));
		// This is the box 12c corrected amount. "12." fails because a digit must follow the dot.
		ValidateTrue(!_12_corr_amt_c_.IsEmpty() &&
							  !_12_corr_amt_c_.IsMatch(@"^-?([0-9]{1,9}[.][0-9]{1,2}|[0-9]{1,9}|^$)$"), "You can only enter up to 11 numeric characters in Box 12c.",
											nameof(_12_corr_amt_c_));
		// This is the box 12d corrected amount. It is checked in the same way as the other box 12
		// amounts.
		ValidateTrue(!_12_corr_amt_d_.IsEmpty() &&
							  !_12_corr_amt_d_.IsMatch(@"^-?([0-9]{1,9}[.][0-9]{1,2}|[0-9]{1,9}|^$)$"), "You can only enter up to 11 numeric characters in Box 12d.",
											nameof(_12_corr_amt_d_));
		// This is the Box 14 slot A corrected amount. Once it passes, it is also summed in the Box
		// 2 limit rule.
		ValidateTrue(!Other_amt_corr_a_.IsEmpty() &&
							  !Other_amt_corr_a_.IsMatch(@"^-?([0-9]{1,9}[.][0-9]{1,2}|[0-9]{1,9}|^$)$"), "You can only enter up to 11 numeric characters in Box 14a.",
											nameof(Other_amt_corr_a_));
		// This is the Box 14 slot B corrected amount. It uses the same 9-digit-plus-2 limit as
		// every amount.
		ValidateTrue(!Other_amt_corr_b_.IsEmpty() &&
							  !Other_amt_corr_b_.IsMatch(@"^-?([0-9]{1,9}[.][0-9]{1,2}|[0-9]{1,9}|^$)$"), "You can only enter up to 11 numeric characters in Box 14b.",
											nameof(Other_amt_corr_b_));
		// This is the Box 14 slot C corrected amount. An empty value is skipped by the guard.
		ValidateTrue(!Other_amt_corr_c_.IsEmpty() &&
							  !Other_amt_corr_c_.IsMatch(@"^-?([0-9]{1,9}[.][0-9]{1,2}|[0-9]{1,9}|^$)$"), "You can only enter up to 11 numeric characters in Box 14c.",
											nameof(Other_amt_corr_c_));
		// This is the Box 16 slot A corrected amount. The slot is named only through the field
		// name passed.
		ValidateTrue(!State_wages_tips_corr_a_.IsEmpty() &&
							  !State_wages_tips_corr_a_.IsMatch(@"^-?([0-9]{1,9}[.][0-9]{1,2}|[0-9]{1,9}|^$)$"), "You can only enter up to 11 numeric characters in Box 16.",
											nameof(State_wages_tips_corr_a_));
		// This is the Box 16 slot B corrected amount. It is checked independently of slot A.
		ValidateTrue(!State_wages_tips_corr_b_.IsEmpty() &&
							  !State_wages_tips_corr_b_.IsMatch(@"^-?([0-9]{1,9}[.][0-9]{1,2}|[0-9]{1,9}|^$)$"), "You can only enter up to 11 numeric characters in Box 16.",
											nameof(State_wages_tips_corr_b_));
		// This is the Box 17 slot A corrected amount. "300.10" passes with two decimals.
		ValidateTrue(!State_income_tax_corr_a_.IsEmpty() &&
							  !State_income_tax_corr_a_.IsMatch(@"^-?([0-9]{1,9}[.][0-9]{1,2}|[0-9]{1,9}|^$)$"), "You can only enter up to 11 numeric characters in Box 17.",
											nameof(State_income_tax_corr_a_));
		// This is the Box 17 slot B corrected amount. It follows the same pattern as slot A.
		ValidateTrue(!State_income_tax_corr_b_.IsEmpty() &&
							  !State_income_tax_corr_b_.IsMatch(@"^-?([0-9]{1,9}[.][0-9]{1,2}|[0-9]{1,9}|^$)$"), "You can only enter up to 11 numeric characters in Box 17.",
											nameof(State_income_tax_corr_b_));
		// This is the Box 18 slot A corrected amount. "abc" fails both this rule and the second
		// one, which gives two messages.
		ValidateTrue(!Local_wages_tips_corr_a_.IsEmpty() &&
							  !Local_wages_tips_corr_a_.IsMatch(@"^-?([0-9]{1,9}[.][0-9]{1,2}|[0-9]{1,9}|^$)$"), "You can only enter up to 11 numeric characters in Box 18.",
											nameof(Local_wages_tips_corr_a_));
		// This is the Box 18 slot B corrected amount. It is checked in the same way as slot A.
		ValidateTrue(!Local_wages_tips_corr_b_.IsEmpty() &&
							  !Local_wages_tips_corr_b_.IsMatch(@"^-?([0-9]{1,9}[.][0-9]{1,2}|[0-9]{1,9}|^$)$"), "You can only enter up to 11 numeric characters in Box 18.",
											nameof(Local_wages_tips_corr_b_));
		// This is the Box 19 slot A corrected amount. "-1.5" passes here and fails the second
		// rule.
		ValidateTrue(!Local_income_tax_corr_a_.IsEmpty() &&
							  !Local_income_tax_corr_a_.IsMatch(@"^-?([0-9]{1,9}[.][0-9]{1,2}|[0-9]{1,9}|^$)$"), "You can only enter up to 11 numeric characters in Box 19.",
											nameof(Local_income_tax_corr_a_));
		// This is the Box 19 slot B corrected amount, the last rule of the first format block.
		ValidateTrue(!Local_income_tax_corr_b_.IsEmpty() &&
							  !Local_income_tax_corr_b_.IsMatch(@"^-?([0-9]{1,9}[.][0-9]{1,2}|[0-9]{1,9}|^$)$"), "You can only enter up to 11 numeric characters in Box 19.",
											nameof(Local_income_tax_corr_b_));
		// The second format rule for each amount has no minus sign, so negative values that passed
		// the length rule above are reported here as "not a valid amount." The optional dot in \.?
		// also lets "10005" match as 100 followed by "05". A single value can therefore raise both
		// messages, and the order of the two blocks decides the order of the messages.
		ValidateTrue(!Wages_tips_corr_.IsEmpty() &&
							  !Wages_tips_corr_.IsMatch(@"^\d+(\.?\d{1,2})?$"), "Please enter a valid amount.",
											nameof(Wages_tips_corr_));
		// This is the Box 2 corrected amount. "1234567890" passes here even though the first block
		// flagged it, because this pattern has no digit limit.
		ValidateTrue(!Federal_tax_withheld_corr_.IsEmpty() &&
							  !Federal_tax_withheld_corr_.IsMatch(@"^\d+(\.?\d{1,2})?$"), "Please enter a valid amount.",
											nameof(Federal_tax_withheld_corr_));
		// This is the Box 3 corrected amount. "2500.75" passes: the digits, then a dot, then two
		// decimals.
		ValidateTrue(!Social_security_wages_corr_.IsEmpty() &&
							  !Social_security_wages_corr_.IsMatch(@"^\d+(\.?\d{1,2})?$"), "Please enter a valid amount.",
											nameof(Social_security_wages_corr_));
		// This is the Box 4 corrected amount. "-10" fails here because the pattern begins with a
		// digit.
		ValidateTrue(!Social_security_withheld_corr_.IsEmpty() &&
							  !Social_security_withheld_corr_.IsMatch(@"^\d+(\.?\d{1,2})?$"), "Please enter a valid amount.",
											nameof(Social_security_withheld_corr_));
		// This is the Box 5 corrected amount. ".5" fails, since at least one digit must come
		// first.
		ValidateTrue(!Medicare_wages_corr_.IsEmpty() &&
							  !Medicare_wages_corr_.IsMatch(@"^\d+(\.?\d{1,2})?$"), "Please enter a valid amount.",
											nameof(Medicare_wages_corr_));
		// This is the Box 6 corrected amount. "12.505" fails because no split of the digits ends
		// the match within two decimals.
		ValidateTrue(!Medicare_tax_withheld_corr_.IsEmpty() &&
							  !Medicare_tax_withheld_corr_.IsMatch(@"^\d+(\.?\d{1,2})?$"), "Please enter a valid amount.",
											nameof(Medicare_tax_withheld_corr_));
		// This is the Box 7 corrected amount. "0.5" passes as one whole digit and one decimal.
		ValidateTrue(!Social_security_tips_corr_.IsEmpty() &&
							  !Social_security_tips_corr_.IsMatch(@"^\d+(\.?\d{1,2})?$"), "Please enter a valid amount.",
											nameof(Social_security_tips_corr_));
		// This is the Box 8 corrected amount. "8." fails because the optional group needs a digit
		// after the dot.
		ValidateTrue(!Allocated_tips_corr_.IsEmpty() &&
							  !Allocated_tips_corr_.IsMatch(@"^\d+(\.?\d{1,2})?$"), "Please enter a valid amount.",
											nameof(Allocated_tips_corr_));
		// This is the Box 10 corrected amount. "1,500" fails on the comma.
		ValidateTrue(!Dependent_care_corr_.IsEmpty() &&
							  !Dependent_care_corr_.IsMatch(@"^\d+(\.?\d{1,2})?$"), "Please enter a valid amount.",
											nameof(Dependent_care_corr_));
		// This is the Box 11 corrected amount. "100.00" passes.
		ValidateTrue(!Nonqualified_457_corr_.IsEmpty() &&
							  !Nonqualified_457_corr_.IsMatch(@"^\d+(\.?\d{1,2})?$"), "Please enter a valid amount.",
											nameof(Nonqualified_457_corr_));
		// This is the box 12a corrected amount. A negative box 12 amount is reported here, after
		// it passed the length rule.
		ValidateTrue(!_12_corr_amt_a_.IsEmpty() &&
							  !_12_corr_amt_a_.IsMatch(@"^\d+(\.?\d{1,2})?$"), "Please enter a valid amount.",
											nameof(_12_corr_amt_a_));
		// This is the box 12b corrected amount. It is checked in the same way as 12a.
		ValidateTrue(!_12_corr_amt_b_.IsEmpty() &&
							  !_12_corr_amt_b_.IsMatch(@"^\d+(\.?\d{1,2})?$"), "Please enter a valid amount.",
											nameof(_12_corr_amt_b_));
		// This is the box 12c corrected amount. "7.5.0" fails because only one dot can appear.
		ValidateTrue(!_12_corr_amt_c_.IsEmpty() &&
							  !_12_corr_amt_c_.IsMatch(@"^\d+(\.?\d{1,2})?$"), "Please enter a valid amount.",
											nameof(_12_corr_amt_c_));
		// This is the box 12d corrected amount. "45" passes with no decimal part.
		ValidateTrue(!_12_corr_amt_d_.IsEmpty() &&
							  !_12_corr_amt_d_.IsMatch(@"^\d+(\.?\d{1,2})?$"), "Please enter a valid amount.",
											nameof(_12_corr_amt_d_));
		// This is the Box 14 slot A corrected amount. "12a" fails because letters are not allowed.
		ValidateTrue(!Other_amt_corr_a_.IsEmpty() &&
							  !Other_amt_corr_a_.IsMatch(@"^\d+(\.?\d{1,2})?$"), "Please enter a valid amount.",
											nameof(Other_amt_corr_a_));
		// This is the Box 14 slot B corrected amount. It follows the same pattern as slot A.
		ValidateTrue(!Other_amt_corr_b_.IsEmpty() &&
							  !Other_amt_corr_b_.IsMatch(@"^\d+(\.?\d{1,2})?$"), "Please enter a valid amount.",
											nameof(Other_amt_corr_b_));
		// This is the Box 14 slot C corrected amount. "-0.01" fails here on the minus sign.
		ValidateTrue(!Other_amt_corr_c_.IsEmpty() &&
							  !Other_amt_corr_c_.IsMatch(@"^\d+(\.?\d{1,2})?$"), "Please enter a valid amount.",
											nameof(Other_amt_corr_c_));
		// This is the Box 16 slot A corrected amount. "$100" fails because of the currency symbol.
		ValidateTrue(!State_wages_tips_corr_a_.IsEmpty() &&
							  !State_wages_tips_corr_a_.IsMatch(@"^\d+(\.?\d{1,2})?$"), "Please enter a valid amount.",
											nameof(State_wages_tips_corr_a_));
		// This is the Box 16 slot B corrected amount. It is checked independently of slot A.
		ValidateTrue(!State_wages_tips_corr_b_.IsEmpty() &&
							  !State_wages_tips_corr_b_.IsMatch(@"^\d+(\.?\d{1,2})?$"), "Please enter a valid amount.",
											nameof(State_wages_tips_corr_b_));
		// This is the Box 17 slot A corrected amount. "3000" passes.
		ValidateTrue(!State_income_tax_corr_a_.IsEmpty() &&
							  !State_income_tax_corr_a_.IsMatch(@"^\d+(\.?\d{1,2})?$"), "Please enter a valid amount.",
											nameof(State_income_tax_corr_a_));
		// This is the Box 17 slot B corrected amount. It is checked in the same way as slot A.
		ValidateTrue(!State_income_tax_corr_b_.IsEmpty() &&
							  !State_income_tax_corr_b_.IsMatch(@"^\d+(\.?\d{1,2})?$"), "Please enter a valid amount.",
											nameof(State_income_tax_corr_b_));
		// This is the Box 18 slot A corrected amount. "1 000" fails because of the space.
		ValidateTrue(!Local_wages_tips_corr_a_.IsEmpty() &&
							  !Local_wages_tips_corr_a_.IsMatch(@"^\d+(\.?\d{1,2})?$"), "Please enter a valid amount.",
											nameof(Local_wages_tips_corr_a_));
		// This is the Box 18 slot B corrected amount. It follows the same pattern.
		ValidateTrue(!Local_wages_tips_corr_b_.IsEmpty() &&
							  !Local_wages_tips_corr_b_.IsMatch(@"^\d+(\.?\d{1,2})?$"), "Please enter a valid amount.",
											nameof(Local_wages_tips_corr_b_));
		// This is the Box 19 slot A corrected amount. "19.9" passes with one decimal.
		ValidateTrue(!Local_income_tax_corr_a_.IsEmpty() &&
							  !Local_income_tax_corr_a_.IsMatch(@"^\d+(\.?\d{1,2})?$"), "Please enter a valid amount.",
											nameof(Local_income_tax_corr_a_));
		// This is the Box 19 slot B corrected amount, the last corrected-side rule. The previous
		// side follows.
		ValidateTrue(!Local_income_tax_corr_b_.IsEmpty() &&
							  !Local_income_tax_corr_b_.IsMatch(@"^\d+(\.?\d{1,2})?$"), "Please enter a valid amount.",
											nameof(Local_income_tax_corr_b_));
		// This is the Box 1 previous amount. This block repeats the check for previously reported
		// values, in the same box order.
		ValidateTrue(!Wages_tips_prev_.IsEmpty() &&
							  !Wages_tips_prev_.IsMatch(@"^\d+(\.?\d{1,2})?$"), "Please enter a valid amount.",
											nameof(Wages_tips_prev_));
		// This is the Box 2 previous amount. "-5" fails here after passing the length rule.
		ValidateTrue(!Federal_tax_withheld_prev_.IsEmpty() &&
							  !Federal_tax_withheld_prev_.IsMatch(@"^\d+(\.?\d{1,2})?$"), "Please enter a valid amount.",
											nameof(Federal_tax_withheld_prev_));
		// This is the Box 3 previous amount. "184500" passes this format rule. The cap rule later
		// handles the size.
		ValidateTrue(!Social_security_wages_prev_.IsEmpty() &&
							  !Social_security_wages_prev_.IsMatch(@"^\d+(\.?\d{1,2})?$"), "Please enter a valid amount.",
											nameof(Social_security_wages_prev_));
		// This is the Box 4 previous amount. "11439.01" passes here and is then flagged by the
		// previous-side cap rule.
		ValidateTrue(!Social_security_withheld_prev_.IsEmpty() &&
							  !Social_security_withheld_prev_.IsMatch(@"^\d+(\.?\d{1,2})?$"), "Please enter a valid amount.",
											nameof(Social_security_withheld_prev_));
		// This is the Box 5 previous amount. "2999.99" passes here, and the household minimum rule
		// may still flag it.
		ValidateTrue(!Medicare_wages_prev_.IsEmpty() &&
							  !Medicare_wages_prev_.IsMatch(@"^\d+(\.?\d{1,2})?$"), "Please enter a valid amount.",
											nameof(Medicare_wages_prev_));
		// This is the Box 6 previous amount. "10.123" fails because it has three decimals.
		ValidateTrue(!Medicare_tax_withheld_prev_.IsEmpty() &&
							  !Medicare_tax_withheld_prev_.IsMatch(@"^\d+(\.?\d{1,2})?$"), "Please enter a valid amount.",
											nameof(Medicare_tax_withheld_prev_));
		// This is the Box 7 previous amount. It is checked whatever the payer kind, so a Q or X
		// payer can also get the blank rule for Box 7.
		ValidateTrue(!Social_security_tips_prev_.IsEmpty() &&
							  !Social_security_tips_prev_.IsMatch(@"^\d+(\.?\d{1,2})?$"), "Please enter a valid amount.",
											nameof(Social_security_tips_prev_));
		// This is the Box 8 previous amount. "0" passes.
		ValidateTrue(!Allocated_tips_prev_.IsEmpty() &&
							  !Allocated_tips_prev_.IsMatch(@"^\d+(\.?\d{1,2})?$"), "Please enter a valid amount.",
											nameof(Allocated_tips_prev_));
		// This is the Box 10 previous amount. "10." fails because a digit must follow the dot.
		ValidateTrue(!Dependent_care_prev_.IsEmpty() &&
							  !Dependent_care_prev_.IsMatch(@"^\d+(\.?\d{1,2})?$"), "Please enter a valid amount.",
											nameof(Dependent_care_prev_));
		// This is the Box 11 previous amount. Long digit strings pass here, since there is no
		// digit limit.
		ValidateTrue(!Nonqualified_457_prev_.IsEmpty() &&
							  !Nonqualified_457_prev_.IsMatch(@"^\d+(\.?\d{1,2})?$"), "Please enter a valid amount.",
											nameof(Nonqualified_457_prev_));
		// This is the box 12a previous amount. It is checked independently of the previous 12a
		// code.
		ValidateTrue(!_12_prev_amt_a_.IsEmpty() &&
							  !_12_prev_amt_a_.IsMatch(@"^\d+(\.?\d{1,2})?$"), "Please enter a valid amount.",
											nameof(_12_prev_amt_a_));
		// This is the box 12b previous amount. It follows the same pattern as 12a.
		ValidateTrue(!_12_prev_amt_b_.IsEmpty() &&
							  !_12_prev_amt_b_.IsMatch(@"^\d+(\.?\d{1,2})?$"), "Please enter a valid amount.",
											nameof(_12_prev_amt_b_));
		// This is the box 12c previous amount. "3.14" passes.
		ValidateTrue(!_12_prev_amt_c_.IsEmpty() &&
							  !_12_prev_amt_c_.IsMatch(@"^\d+(\.?\d{1,2})?$"), "Please enter a valid amount.",
											nameof(_12_prev_amt_c_));
		// This is the box 12d previous amount. "n/a" fails.
		ValidateTrue(!_12_prev_amt_d_.IsEmpty() &&
							  !_12_prev_amt_d_.IsMatch(@"^\d+(\.?\d{1,2})?$"), "Please enter a valid amount.",
											nameof(_12_prev_amt_d_));
		// This is the Box 14 slot A previous amount. Its description is not read here.
		ValidateTrue(!Other_amt_prev_a_.IsEmpty() &&
							  !Other_amt_prev_a_.IsMatch(@"^\d+(\.?\d{1,2})?$"), "Please enter a valid amount.",
											nameof(Other_amt_prev_a_));
		// This is the Box 14 slot B previous amount. It is checked in the same way.
		ValidateTrue(!Other_amt_prev_b_.IsEmpty() &&
							  !Other_amt_prev_b_.IsMatch(@"^\d+(\.?\d{1,2})?$"), "Please enter a valid amount.",
											nameof(Other_amt_prev_b_));
		// This is the Box 14 slot C previous amount. "-1" fails.
		ValidateTrue(!Other_amt_prev_c_.IsEmpty() &&
							  !Other_amt_prev_c_.IsMatch(@"^\d+(\.?\d{1,2})?$"), "Please enter a valid amount.",
											nameof(Other_amt_prev_c_));
		// This is the Box 16 slot A previous amount. "5000.5" passes.
		ValidateTrue(!State_wages_tips_prev_a_.IsEmpty() &&
							  !State_wages_tips_prev_a_.IsMatch(@"^\d+(\.?\d{1,2})?$"), "Please enter a valid amount.",
											nameof(State_wages_tips_prev_a_));
		// This is the Box 16 slot B previous amount. It is checked independently of slot A.
		ValidateTrue(!State_wages_tips_prev_b_.IsEmpty() &&
							  !State_wages_tips_prev_b_.IsMatch(@"^\d+(\.?\d{1,2})?$"), "Please enter a valid amount.",
											nameof(State_wages_tips_prev_b_));
		// This is the Box 17 slot A previous amount. "250.00" passes.
		ValidateTrue(!State_income_tax_prev_a_.IsEmpty() &&
							  !State_income_tax_prev_a_.IsMatch(@"^\d+(\.?\d{1,2})?$"), "Please enter a valid amount.",
											nameof(State_income_tax_prev_a_));
		// This is the Box 17 slot B previous amount. It follows the same pattern.
		ValidateTrue(!State_income_tax_prev_b_.IsEmpty() &&
							  !State_income_tax_prev_b_.IsMatch(@"^\d+(\.?\d{1,2})?$"), "Please enter a valid amount.",
											nameof(State_income_tax_prev_b_));
		// This is the Box 18 slot A previous amount. "1.2.3" fails.
		ValidateTrue(!Local_wages_tips_prev_a_.IsEmpty() &&
							  !Local_wages_tips_prev_a_.IsMatch(@"^\d+(\.?\d{1,2})?$"), "Please enter a valid amount.",
											nameof(Local_wages_tips_prev_a_));
		// This is the Box 18 slot B previous amount. It is checked in the same way as slot A.
		ValidateTrue(!Local_wages_tips_prev_b_.IsEmpty() &&
							  !Local_wages_tips_prev_b_.IsMatch(@"^\d+(\.?\d{1,2})?$"), "Please enter a valid amount.",
											nameof(Local_wages_tips_prev_b_));
		// This is the Box 19 slot A previous amount. "99" passes.
		ValidateTrue(!Local_income_tax_prev_a_.IsEmpty() &&
							  !Local_income_tax_prev_a_.IsMatch(@"^\d+(\.?\d{1,2})?$"), "Please enter a valid amount.",
											nameof(Local_income_tax_prev_a_));
		// This is the Box 19 slot B previous amount. It closes the second format block.
		ValidateTrue(!Local_income_tax_prev_b_.IsEmpty() &&
							  !Local_income_tax_prev_b_.IsMatch(@"^\d+(\.?\d{1,2})?$"), "Please enter a valid amount.",
											nameof(Local_income_tax_prev_b_));

			// At least one amount box needs both a Previously Reported and a Correct Information value
			ValidateTrue((!Wages_tips_prev_.IsEmpty() && Wages_tips_corr_.IsEmpty() || Wages_tips_prev_.IsEmpty() && !Wages_tips_corr_.IsEmpty() || Wages_tips_prev_.IsEmpty() && Wages_tips_corr_.IsEmpty()) &&
				(!Federal_tax_withheld_prev_.IsEmpty() && Federal_tax_withheld_corr_.IsEmpty() || Federal_tax_withheld_prev_.IsEmpty() && !Federal_tax_withheld_corr_.IsEmpty() || Federal_tax_withheld_prev_.IsEmpty() && Federal_tax_withheld_corr_.IsEmpty()) &&
					(!Social_security_wages_prev_.IsEmpty() && Social_security_wages_corr_.IsEmpty() || Social_security_wages_prev_.IsEmpty() && !Social_security_wages_corr_.IsEmpty() || Social_security_wages_prev_.IsEmpty() && Social_security_wages_corr_.IsEmpty()) &&
						(!Social_security_withheld_prev_.IsEmpty() && Social_security_withheld_corr_.IsEmpty() || Social_security_withheld_prev_.IsEmpty() && !Social_security_withheld_corr_.IsEmpty() || Social_security_withheld_prev_.IsEmpty() && Social_security_withheld_corr_.IsEmpty()) &&
							(!Medicare_wages_prev_.IsEmpty() && Medicare_wages_corr_.IsEmpty() || Medicare_wages_prev_.IsEmpty() && !Medicare_wages_corr_.IsEmpty() || Medicare_wages_prev_.IsEmpty() && Medicare_wages_corr_.IsEmpty()) &&
								(!Medicare_tax_withheld_prev_.IsEmpty() && Medicare_tax_withheld_corr_.IsEmpty() || Medicare_tax_withheld_prev_.IsEmpty() && !Medicare_tax_withheld_corr_.IsEmpty() || Medicare_tax_withheld_prev_.IsEmpty() && Medicare_tax_withheld_corr_.IsEmpty()) &&
									(!Social_security_tips_prev_.IsEmpty() && Social_security_tips_corr_.IsEmpty() || Social_security_tips_prev_.IsEmpty() && !Social_security_tips_corr_.IsEmpty() || Social_security_tips_prev_.IsEmpty() && Social_security_tips_corr_.IsEmpty()) &&
										(!Allocated_tips_prev_.IsEmpty() && Allocated_tips_corr_.IsEmpty() || Allocated_tips_prev_.IsEmpty() && !Allocated_tips_corr_.IsEmpty() || Allocated_tips_prev_.IsEmpty() && Allocated_tips_corr_.IsEmpty()) &&
											(!Dependent_care_prev_.IsEmpty() && Dependent_care_corr_.IsEmpty() || Dependent_care_prev_.IsEmpty() && !Dependent_care_corr_.IsEmpty() || Dependent_care_prev_.IsEmpty() && Dependent_care_corr_.IsEmpty()) &&
												(!Nonqualified_457_prev_.IsEmpty() && Nonqualified_457_corr_.IsEmpty() || Nonqualified_457_prev_.IsEmpty() && !Nonqualified_457_corr_.IsEmpty() || Nonqualified_457_prev_.IsEmpty() && Nonqualified_457_corr_.IsEmpty()) &&
													(!_12_prev_amt_a_.IsEmpty() && _12_corr_amt_a_.IsEmpty() || _12_prev_amt_a_.IsEmpty() && !_12_corr_amt_a_.IsEmpty() || _12_prev_amt_a_.IsEmpty() && _12_corr_amt_a_.IsEmpty()) &&
														(!_12_prev_amt_b_.IsEmpty() && _12_corr_amt_b_.IsEmpty() || _12_prev_amt_b_.IsEmpty() && !_12_corr_amt_b_.IsEmpty() || _12_prev_amt_b_.IsEmpty() && _12_corr_amt_b_.IsEmpty()) &&
															(!_12_prev_amt_c_.IsEmpty() && _12_corr_amt_c_.IsEmpty() || _12_prev_amt_c_.IsEmpty() && !_12_corr_amt_c_.IsEmpty() || _12_prev_amt_c_.IsEmpty() && _12_corr_amt_c_.IsEmpty()) &&
																(!_12_prev_amt_d_.IsEmpty() && _12_corr_amt_d_.IsEmpty() || _12_prev_amt_d_.IsEmpty() && !_12_corr_amt_d_.IsEmpty() || _12_prev_amt_d_.IsEmpty() && _12_corr_amt_d_.IsEmpty()) &&
																	(!Other_amt_prev_a_.IsEmpty() && Other_amt_corr_a_.IsEmpty() || Other_amt_prev_a_.IsEmpty() && !Other_amt_corr_a_.IsEmpty() || Other_amt_prev_a_.IsEmpty() && Other_amt_corr_a_.IsEmpty()) &&
																		(!Other_amt_prev_b_.IsEmpty() && Other_amt_corr_b_.IsEmpty() || Other_amt_prev_b_.IsEmpty() && !Other_amt_corr_b_.IsEmpty() || Other_amt_prev_b_.IsEmpty() && Other_amt_corr_b_.IsEmpty()) &&
																			(!Other_amt_prev_c_.IsEmpty() && Other_amt_corr_c_.IsEmpty() || Other_amt_prev_c_.IsEmpty() && !Other_amt_corr_c_.IsEmpty() || Other_amt_prev_c_.IsEmpty() && Other_amt_corr_c_.IsEmpty()),
																										 "You are required to fill out at least one Previously Reported amount field and its associated Correct information amount field in boxes 1, 2, 3, 4, 5, 6, 7, 8, 10, 11, 12a, 12b, 12c, 12d, or 14.",
																										 nameof(Wages_tips_prev_), nameof(Federal_tax_withheld_prev_), nameof(Social_security_wages_prev_), nameof(Social_security_withheld_prev_), nameof(Medicare_wages_prev_), nameof(Medicare_tax_withheld_prev_), nameof(Social_security_tips_prev_), nameof(Allocated_tips_prev_), nameof(Dependent_care_prev_), nameof(Nonqualified_457_prev_), nameof(_12_prev_amt_a_), nameof(_12_prev_amt_b_), nameof(_12_prev_amt_c_), nameof(_12_prev_amt_d_), nameof(Other_amt_prev_a_), nameof(Other_amt_prev_b_), nameof(Other_amt_prev_c_));

			// FV00054: Corrected social security withheld must be less than corrected wages
			ValidateTrue((!Social_security_withheld_corr_.IsEmpty() &&
						 !Social_security_withheld_corr_.IsZero() &&
						 (!Social_security_wages_corr_.IsEmpty() || !Social_security_tips_corr_.IsEmpty()) &&
						 !Social_security_withheld_corr_.IsLessThan(Social_security_wages_corr_, Social_security_tips_corr_)),
				    "Amount in Correct Information Box 4 must be less than sum of Correction Information Box 3 and Correct Information Box 7.",
				    nameof(Social_security_withheld_corr_), nameof(Social_security_wages_corr_), nameof(Social_security_tips_corr_));

			// FV00247: Current amount must NOT equal Earlier amount
			ValidateTrue((!Wages_tips_corr_.IsEmpty() && !Wages_tips_prev_.IsEmpty() &&
						 !Wages_tips_corr_.IsGreaterThan(Wages_tips_prev_) && !Wages_tips_corr_.IsLessThan(Wages_tips_prev_)),
				    "The Correct Information value should not equal the Previously Reported value.",
				    nameof(Wages_tips_prev_), nameof(Wages_tips_corr_));

			// The same "no change" rule is repeated for each box. corr equal to prev is detected
			// as neither greater nor less. The check needs both values present, so a one-sided
			// pair is left to the prev/corr pairing rules further down.
			ValidateTrue((!Federal_tax_withheld_corr_.IsEmpty() && !Federal_tax_withheld_prev_.IsEmpty() &&
						 !Federal_tax_withheld_corr_.IsGreaterThan(Federal_tax_withheld_prev_) && !Federal_tax_withheld_corr_.IsLessThan(Federal_tax_withheld_prev_)),
				     "The Correct Information value should not equal the Previously Reported value.",
				     nameof(Federal_tax_withheld_prev_), nameof(Federal_tax_withheld_corr_));

			// This is the Box 3 pair. For example, previous 20000 and corrected 20000 are flagged,
			// while previous 20000 and corrected 21000 pass.
			ValidateTrue((!Social_security_wages_corr_.IsEmpty() && !Social_security_wages_prev_.IsEmpty() &&
						 !Social_security_wages_corr_.IsGreaterThan(Social_security_wages_prev_) && !Social_security_wages_corr_.IsLessThan(Social_security_wages_prev_)),
				    "The Correct Information value should not equal the Previously Reported value.",
				    nameof(Social_security_wages_prev_), nameof(Social_security_wages_corr_));

			// This is the Box 4 pair. Both values must be present. A corrected 0 against a
			// previous 0 compares equal and is flagged.
			ValidateTrue((!Social_security_withheld_corr_.IsEmpty() && !Social_security_withheld_prev_.IsEmpty() &&
						 !Social_security_withheld_corr_.IsGreaterThan(Social_security_withheld_prev_) && !Social_security_withheld_corr_.IsLessThan(Social_security_withheld_prev_)),
				     "The Correct Information value should not equal the Previously Reported value.",
				     nameof(Social_security_withheld_prev_), nameof(Social_security_withheld_corr_));
			// Medicare boxes 5 and 6 skip the no-change rule when the previous payer kind is "Q".
			// That case is covered by a separate Q rule further down, which requires a change in
			// box 5 or box 6.
			ValidateTrue((!Kind_of_Payer_Previous_.IsEqual("Q") &&
						 !Medicare_wages_corr_.IsEmpty() && !Medicare_wages_prev_.IsEmpty() &&
						 !Medicare_wages_corr_.IsGreaterThan(Medicare_wages_prev_) && !Medicare_wages_corr_.IsLessThan(Medicare_wages_prev_)),
				    "The Correct Information value should not equal the Previously Reported value.",
				    nameof(Medicare_wages_prev_), nameof(Medicare_wages_corr_));

			// This is the Box 6 pair. With previous payer kind R, for example, an unchanged Box 6
			// is flagged. Only Kind_of_Payer_Previous_ is tested, not the corrected kind.
			ValidateTrue((!Kind_of_Payer_Previous_.IsEqual("Q") &&
						 !Medicare_tax_withheld_corr_.IsEmpty() && !Medicare_tax_withheld_prev_.IsEmpty() &&
						 !Medicare_tax_withheld_corr_.IsGreaterThan(Medicare_tax_withheld_prev_) && !Medicare_tax_withheld_corr_.IsLessThan(Medicare_tax_withheld_prev_)),
				     "The Correct Information value should not equal the Previously Reported value.",
				     nameof(Medicare_tax_withheld_prev_), nameof(Medicare_tax_withheld_corr_));

			// This is the Box 7 pair. Only the two Box 7 values are compared. Box 3 does not
			// affect this rule.
			ValidateTrue((!Social_security_tips_corr_.IsEmpty() && !Social_security_tips_prev_.IsEmpty() &&
						 !Social_security_tips_corr_.IsGreaterThan(Social_security_tips_prev_) && !Social_security_tips_corr_.IsLessThan(Social_security_tips_prev_)),
				    "The Correct Information value should not equal the Previously Reported value.",
				    nameof(Social_security_tips_prev_), nameof(Social_security_tips_corr_));

			// This is the Box 8 pair. For example, 400 corrected to 400 is flagged.
			ValidateTrue((!Allocated_tips_corr_.IsEmpty() && !Allocated_tips_prev_.IsEmpty() &&
						 !Allocated_tips_corr_.IsGreaterThan(Allocated_tips_prev_) && !Allocated_tips_corr_.IsLessThan(Allocated_tips_prev_)),
				    "The Correct Information value should not equal the Previously Reported value.",
				    nameof(Allocated_tips_prev_), nameof(Allocated_tips_corr_));

			// This is the Box 10 pair. It is skipped if either side is empty, and the pairing
			// rules below report that case.
			ValidateTrue((!Dependent_care_corr_.IsEmpty() && !Dependent_care_prev_.IsEmpty() &&
						 !Dependent_care_corr_.IsGreaterThan(Dependent_care_prev_) && !Dependent_care_corr_.IsLessThan(Dependent_care_prev_)),
					    "The Correct Information value should not equal the Previously Reported value.",
				    nameof(Dependent_care_prev_), nameof(Dependent_care_corr_));

			// This is the Box 11 pair. It uses the same greater-or-less test as the other boxes.
			ValidateTrue((!Nonqualified_457_corr_.IsEmpty() && !Nonqualified_457_prev_.IsEmpty() &&
						 !Nonqualified_457_corr_.IsGreaterThan(Nonqualified_457_prev_) && !Nonqualified_457_corr_.IsLessThan(Nonqualified_457_prev_)),
					    "The Correct Information value should not equal the Previously Reported value.",
				    nameof(Nonqualified_457_prev_), nameof(Nonqualified_457_corr_));
			// This is the Box 14 slot A amounts. The description is not compared, so an unchanged
			// amount is flagged even if the description text changed.
			ValidateTrue((!Other_amt_corr_a_.IsEmpty() && !Other_amt_prev_a_.IsEmpty() &&
						 !Other_amt_corr_a_.IsGreaterThan(Other_amt_prev_a_) && !Other_amt_corr_a_.IsLessThan(Other_amt_prev_a_)),
				    "The Correct Information value should not equal the Previously Reported value.",
				    nameof(Other_amt_prev_a_), nameof(Other_amt_corr_a_));

			// This is the Box 14 slot B amounts. As with slot A, only the amounts decide this
			// rule.
			ValidateTrue((!Other_amt_corr_b_.IsEmpty() && !Other_amt_prev_b_.IsEmpty() &&
						 !Other_amt_corr_b_.IsGreaterThan(Other_amt_prev_b_) && !Other_amt_corr_b_.IsLessThan(Other_amt_prev_b_)),
				    "The Correct Information value should not equal the Previously Reported value.",
				    nameof(Other_amt_prev_b_), nameof(Other_amt_corr_b_));

			// This is the Box 14 slot C amounts. They are compared in the same way as A and B.
			ValidateTrue((!Other_amt_corr_c_.IsEmpty() && !Other_amt_prev_c_.IsEmpty() &&
						 !Other_amt_corr_c_.IsGreaterThan(Other_amt_prev_c_) && !Other_amt_corr_c_.IsLessThan(Other_amt_prev_c_)),
				    "The Correct Information value should not equal the Previously Reported value.",
				    nameof(Other_amt_prev_c_), nameof(Other_amt_corr_c_));

			// This is the Box 16 slot A amounts. The state codes and IDs are not compared, so an
			// unchanged amount is flagged even when the state code changed.
			ValidateTrue((!State_wages_tips_corr_a_.IsEmpty() && !State_wages_tips_prev_a_.IsEmpty() &&
						 !State_wages_tips_corr_a_.IsGreaterThan(State_wages_tips_prev_a_) && !State_wages_tips_corr_a_.IsLessThan(State_wages_tips_prev_a_)),
				    "The Correct Information value should not equal the Previously Reported value.",
				    nameof(State_wages_tips_prev_a_), nameof(State_wages_tips_corr_a_));

			// This is the Box 16 slot B amounts. As with slot A, only the amounts are read.
			ValidateTrue((!State_wages_tips_corr_b_.IsEmpty() && !State_wages_tips_prev_b_.IsEmpty() &&
						 !State_wages_tips_corr_b_.IsGreaterThan(State_wages_tips_prev_b_) && !State_wages_tips_corr_b_.IsLessThan(State_wages_tips_prev_b_)),
				    "The Correct Information value should not equal the Previously Reported value.",
				    nameof(State_wages_tips_prev_b_), nameof(State_wages_tips_corr_b_));

			// This is the Box 17 slot A amounts. For example, 120 corrected to 120 is flagged
			// whatever else changed in the slot.
			ValidateTrue((!State_income_tax_corr_a_.IsEmpty() && !State_income_tax_prev_a_.IsEmpty() &&
						 !State_income_tax_corr_a_.IsGreaterThan(State_income_tax_prev_a_) && !State_income_tax_corr_a_.IsLessThan(State_income_tax_prev_a_)),
				    "The Correct Information value should not equal the Previously Reported value.",
				    nameof(State_income_tax_prev_a_), nameof(State_income_tax_corr_a_));

			// This is the Box 17 slot B amounts. They are compared in the same way.
			ValidateTrue((!State_income_tax_corr_b_.IsEmpty() && !State_income_tax_prev_b_.IsEmpty() &&
						 !State_income_tax_corr_b_.IsGreaterThan(State_income_tax_prev_b_) && !State_income_tax_corr_b_.IsLessThan(State_income_tax_prev_b_)),
				    "The Correct Information value should not equal the Previously Reported value.",
				    nameof(State_income_tax_prev_b_), nameof(State_income_tax_corr_b_));

			// This is the Box 18 slot A amounts. The locality name is not part of the comparison.
			ValidateTrue((!Local_wages_tips_corr_a_.IsEmpty() && !Local_wages_tips_prev_a_.IsEmpty() &&
						 !Local_wages_tips_corr_a_.IsGreaterThan(Local_wages_tips_prev_a_) && !Local_wages_tips_corr_a_.IsLessThan(Local_wages_tips_prev_a_)),
				    "The Correct Information value should not equal the Previously Reported value.",
				    nameof(Local_wages_tips_prev_a_), nameof(Local_wages_tips_corr_a_));

			// This is the Box 18 slot B amounts. They follow the same pattern as slot A.
			ValidateTrue((!Local_wages_tips_corr_b_.IsEmpty() && !Local_wages_tips_prev_b_.IsEmpty() &&
						 !Local_wages_tips_corr_b_.IsGreaterThan(Local_wages_tips_prev_b_) && !Local_wages_tips_corr_b_.IsLessThan(Local_wages_tips_prev_b_)),
				    "The Correct Information value should not equal the Previously Reported value.",
				    nameof(Local_wages_tips_prev_b_), nameof(Local_wages_tips_corr_b_));

			// This is the Box 19 slot A amounts. An unchanged amount is flagged even if the
			// locality name differs.
			ValidateTrue((!Local_income_tax_corr_a_.IsEmpty() && !Local_income_tax_prev_a_.IsEmpty() &&
						 !Local_income_tax_corr_a_.IsGreaterThan(Local_income_tax_prev_a_) && !Local_income_tax_corr_a_.IsLessThan(Local_income_tax_prev_a_)),
				    "The Correct Information value should not equal the Previously Reported value.",
				    nameof(Local_income_tax_prev_a_), nameof(Local_income_tax_corr_a_));

			// This is the Box 19 slot B amounts, the last box-level no-change rule before box 12.
			ValidateTrue((!Local_income_tax_corr_b_.IsEmpty() && !Local_income_tax_prev_b_.IsEmpty() &&
						 !Local_income_tax_corr_b_.IsGreaterThan(Local_income_tax_prev_b_) && !Local_income_tax_corr_b_.IsLessThan(Local_income_tax_prev_b_)),
				    "The Correct Information value should not equal the Previously Reported value.",
				    nameof(Local_income_tax_prev_b_), nameof(Local_income_tax_corr_b_));
			// For box 12, an unchanged amount counts as an error only when the previous code
			// equals the corrected code. Keeping the amount while changing the code is a valid
			// correction.
			ValidateTrue((!_12_code_a_prev_.IsEmpty() && !_12_code_a_corr_.IsEmpty() &&
						  !_12_corr_amt_a_.IsEmpty() && !_12_prev_amt_a_.IsEmpty() &&
						  _12_code_a_prev_.IsEqual(_12_code_a_corr_) && !_12_corr_amt_a_.IsGreaterThan(_12_prev_amt_a_) && !_12_corr_amt_a_.IsLessThan(_12_prev_amt_a_)),
				    "The Correct Information value should not equal the Previously Reported value.",
				    nameof(_12_code_a_corr_), nameof(_12_code_a_prev_), nameof(_12_corr_amt_a_), nameof(_12_prev_amt_a_));

			// This is slot 12b. With code D on both sides and 500 on both sides, the rule fires.
			// With code D corrected to E, it does not. Any empty code or amount skips it.
			ValidateTrue((!_12_code_b_prev_.IsEmpty() && !_12_code_b_corr_.IsEmpty() &&
						  !_12_corr_amt_b_.IsEmpty() && !_12_prev_amt_b_.IsEmpty() &&
						  _12_code_b_prev_.IsEqual(_12_code_b_corr_) && !_12_corr_amt_b_.IsGreaterThan(_12_prev_amt_b_) && !_12_corr_amt_b_.IsLessThan(_12_prev_amt_b_)),
				    "The Correct Information value should not equal the Previously Reported value.",
				    nameof(_12_code_b_corr_), nameof(_12_code_b_prev_), nameof(_12_corr_amt_b_), nameof(_12_prev_amt_b_));

			// This is slot 12c. The codes are compared with IsEqual, and the amounts only when
			// those codes match.
			ValidateTrue((!_12_code_c_prev_.IsEmpty() && !_12_code_c_corr_.IsEmpty() &&
						  !_12_corr_amt_c_.IsEmpty() && !_12_prev_amt_c_.IsEmpty() &&
						  _12_code_c_prev_.IsEqual(_12_code_c_corr_) && !_12_corr_amt_c_.IsGreaterThan(_12_prev_amt_c_) && !_12_corr_amt_c_.IsLessThan(_12_prev_amt_c_)),
				    "The Correct Information value should not equal the Previously Reported value.",
				    nameof(_12_code_c_corr_), nameof(_12_code_c_prev_), nameof(_12_corr_amt_c_), nameof(_12_prev_amt_c_));

			// This is slot 12d. It is checked in the same way as 12a through 12c.
			ValidateTrue((!_12_code_d_prev_.IsEmpty() && !_12_code_d_corr_.IsEmpty() &&
						  !_12_corr_amt_d_.IsEmpty() && !_12_prev_amt_d_.IsEmpty() &&
						  _12_code_d_prev_.IsEqual(_12_code_d_corr_) && !_12_corr_amt_d_.IsGreaterThan(_12_prev_amt_d_) && !_12_corr_amt_d_.IsLessThan(_12_prev_amt_d_)),
				    "The Correct Information value should not equal the Previously Reported value.",
				    nameof(_12_code_d_corr_), nameof(_12_code_d_prev_), nameof(_12_corr_amt_d_), nameof(_12_prev_amt_d_));

			// Box 'Employee's first name' required
			ValidateTrue(Employees_first_.IsEmpty(),
						"Box 'Employee's first name' is required when filing Form W-2C.",
						nameof(Employees_first_));

		 	// FV00084: Corrected value cannot be used w/o previos value
			// FV00085: previous value cannot be used w/o correct value
			ValidateTrue((!(Wages_tips_corr_.IsEmpty()) && Wages_tips_prev_.IsEmpty()),
					"You must provide a Previously Reported value if you entered a corresponding Correct Information value.",
					nameof(Wages_tips_prev_), nameof(Wages_tips_corr_));
			// Each of these rules flags a corrected value that has no previous value beside it.
			// The matching block below flags the reverse. Together they require every prev/corr
			// pair to be both filled or both empty.
			ValidateTrue((!(Federal_tax_withheld_corr_.IsEmpty()) && Federal_tax_withheld_prev_.IsEmpty()),
					"You must provide a Previously Reported value if you entered a corresponding Correct Information value.",
					nameof(Federal_tax_withheld_prev_), nameof(Federal_tax_withheld_corr_));
			// This is the Box 3 pair. With corrected 5000 and no previous value it fires, and the
			// no-change rule above skips the pair.
			ValidateTrue((!(Social_security_wages_corr_.IsEmpty()) && Social_security_wages_prev_.IsEmpty()),
					"You must provide a Previously Reported value if you entered a corresponding Correct Information value.",
					nameof(Social_security_wages_prev_), nameof(Social_security_wages_corr_));
			// This is the Box 4 pair. A one-sided Box 4 also cannot help the at-least-one-amount
			// rule, which needs both sides filled.
			ValidateTrue((!(Social_security_withheld_corr_.IsEmpty()) && Social_security_withheld_prev_.IsEmpty()),
					"You must provide a Previously Reported value if you entered a corresponding Correct Information value.",
					nameof(Social_security_withheld_prev_), nameof(Social_security_withheld_corr_));
			// This is the Box 5 pair. Both field names are passed, so each side of the pair is
			// highlighted.
			ValidateTrue((!(Medicare_wages_corr_.IsEmpty()) && Medicare_wages_prev_.IsEmpty()),
					"You must provide a Previously Reported value if you entered a corresponding Correct Information value.",
					nameof(Medicare_wages_prev_), nameof(Medicare_wages_corr_));
			// This is the Box 6 pair. It is checked independently of the Box 5 pairing above.
			ValidateTrue((!(Medicare_tax_withheld_corr_.IsEmpty()) && Medicare_tax_withheld_prev_.IsEmpty()),
					"You must provide a Previously Reported value if you entered a corresponding Correct Information value.",
					nameof(Medicare_tax_withheld_prev_), nameof(Medicare_tax_withheld_corr_));
			// This is the Box 7 pair. A corrected Box 7 with no previous value fires here.
			ValidateTrue((!(Social_security_tips_corr_.IsEmpty()) && Social_security_tips_prev_.IsEmpty()),
					"You must provide a Previously Reported value if you entered a corresponding Correct Information value.",
					nameof(Social_security_tips_prev_), nameof(Social_security_tips_corr_));
			// This is the Box 8 pair. It fires only when corrected is filled and previous is
			// empty.
			ValidateTrue((!(Allocated_tips_corr_.IsEmpty()) && Allocated_tips_prev_.IsEmpty()),
					"You must provide a Previously Reported value if you entered a corresponding Correct Information value.",
					nameof(Allocated_tips_prev_), nameof(Allocated_tips_corr_));
			// This is the Box 10 pair. It follows the same test as the boxes above.
			ValidateTrue((!(Dependent_care_corr_.IsEmpty()) && Dependent_care_prev_.IsEmpty()),
					"You must provide a Previously Reported value if you entered a corresponding Correct Information value.",
					nameof(Dependent_care_prev_), nameof(Dependent_care_corr_));
			// This is the Box 11 pair. It is one of the seventeen amount pairs.
			ValidateTrue((!(Nonqualified_457_corr_.IsEmpty()) && Nonqualified_457_prev_.IsEmpty()),
					"You must provide a Previously Reported value if you entered a corresponding Correct Information value.",
					nameof(Nonqualified_457_prev_), nameof(Nonqualified_457_corr_));
			// This is the 12a code pair. The codes are paired separately from the amounts. A
			// corrected code with no previous code fires here even if both amounts are filled.
			ValidateTrue((!(_12_code_a_corr_.IsEmpty()) && _12_code_a_prev_.IsEmpty()),
					"You must provide a Previously Reported value if you entered a corresponding Correct Information value.",
					nameof(_12_code_a_prev_), nameof(_12_code_a_corr_));
			// This is the 12b code pair. It is checked in the same way as 12a.
			ValidateTrue((!(_12_code_b_corr_.IsEmpty()) && _12_code_b_prev_.IsEmpty()),
					"You must provide a Previously Reported value if you entered a corresponding Correct Information value.",
					nameof(_12_code_b_prev_), nameof(_12_code_b_corr_));
			// This is the 12c code pair. Unlike the uniqueness rules, it does not compare the code
			// values.
			ValidateTrue((!(_12_code_c_corr_.IsEmpty()) && _12_code_c_prev_.IsEmpty()),
					"You must provide a Previously Reported value if you entered a corresponding Correct Information value.",
					nameof(_12_code_c_prev_), nameof(_12_code_c_corr_));
			// This is the 12d code pair. It completes the code pairings.
			ValidateTrue((!(_12_code_d_corr_.IsEmpty()) && _12_code_d_prev_.IsEmpty()),
					"You must provide a Previously Reported value if you entered a corresponding Correct Information value.",
					nameof(_12_code_d_prev_), nameof(_12_code_d_corr_));
			// This is the 12a amount pair. It is separate from the 12a code pairing, so a slot can
			// raise both messages.
			ValidateTrue((!(_12_corr_amt_a_.IsEmpty()) && _12_prev_amt_a_.IsEmpty()),
					"You must provide a Previously Reported value if you entered a corresponding Correct Information value.",
					nameof(_12_prev_amt_a_), nameof(_12_corr_amt_a_));
			// This is the 12b amount pair. It follows the same test as 12a.
			ValidateTrue((!(_12_corr_amt_b_.IsEmpty()) && _12_prev_amt_b_.IsEmpty()),
					"You must provide a Previously Reported value if you entered a corresponding Correct Information value.",
					nameof(_12_prev_amt_b_), nameof(_12_corr_amt_b_));
			// This is the 12c amount pair. It is checked independently of the 12c code.
			ValidateTrue((!(_12_corr_amt_c_.IsEmpty()) && _12_prev_amt_c_.IsEmpty()),
					"You must provide a Previously Reported value if you entered a corresponding Correct Information value.",
					nameof(_12_prev_amt_c_), nameof(_12_corr_amt_c_));
			// This is the 12d amount pair. It closes the box 12 pairings.
			ValidateTrue((!(_12_corr_amt_d_.IsEmpty()) && _12_prev_amt_d_.IsEmpty()),
					"You must provide a Previously Reported value if you entered a corresponding Correct Information value.",
					nameof(_12_prev_amt_d_), nameof(_12_corr_amt_d_));
			// This is the Box 14 slot A description pair. Descriptions must pair across sides just
			// like amounts.
			ValidateTrue((!(Other_corr_a_.IsEmpty()) && Other_prev_a_.IsEmpty()),
					"You must provide a Previously Reported value if you entered a corresponding Correct Information value.",
					nameof(Other_prev_a_), nameof(Other_corr_a_));
			// This is the Box 14 slot B description pair. It is the same test as slot A.
			ValidateTrue((!(Other_corr_b_.IsEmpty()) && Other_prev_b_.IsEmpty()),
					"You must provide a Previously Reported value if you entered a corresponding Correct Information value.",
					nameof(Other_prev_b_), nameof(Other_corr_b_));
			// This is the Box 14 slot C description pair. It is tested by emptiness only.
			ValidateTrue((!(Other_corr_c_.IsEmpty()) && Other_prev_c_.IsEmpty()),
					"You must provide a Previously Reported value if you entered a corresponding Correct Information value.",
					nameof(Other_prev_c_), nameof(Other_corr_c_));
			// This is the Box 14 slot A amount pair. It is separate from the description pairing
			// above.
			ValidateTrue((!(Other_amt_corr_a_.IsEmpty()) && Other_amt_prev_a_.IsEmpty()),
					"You must provide a Previously Reported value if you entered a corresponding Correct Information value.",
					nameof(Other_amt_prev_a_), nameof(Other_amt_corr_a_));
			// This is the Box 14 slot B amount pair. It is checked in the same way.
			ValidateTrue((!(Other_amt_corr_b_.IsEmpty()) && Other_amt_prev_b_.IsEmpty()),
					"You must provide a Previously Reported value if you entered a corresponding Correct Information value.",
					nameof(Other_amt_prev_b_), nameof(Other_amt_corr_b_));
			// This is the Box 14 slot C amount pair. It closes the Box 14 pairings.
			ValidateTrue((!(Other_amt_corr_c_.IsEmpty()) && Other_amt_prev_c_.IsEmpty()),
					"You must provide a Previously Reported value if you entered a corresponding Correct Information value.",
					nameof(Other_amt_prev_c_), nameof(Other_amt_corr_c_));
			// This is the slot A state code pair. A corrected state code with no previous code
			// fires here, and IsValidState still checks the corrected code further down.
			ValidateTrue((!(State_corr_a_.IsEmpty()) && State_prev_a_.IsEmpty()),
					"You must provide a Previously Reported value if you entered a corresponding Correct Information value.",
					nameof(State_prev_a_), nameof(State_corr_a_));
			// This is the slot B state code pair. It is independent of the slot B amounts.
			ValidateTrue((!(State_corr_b_.IsEmpty()) && State_prev_b_.IsEmpty()),
					"You must provide a Previously Reported value if you entered a corresponding Correct Information value.",
					nameof(State_prev_b_), nameof(State_corr_b_));
			// This is the slot A employer state ID pair. Pairing is the only rule that reads the
			// state ID fields in type 1.
			ValidateTrue((!(Employers_state_ID_corr_no_a_.IsEmpty()) && Employers_state_ID_prev_no_a_.IsEmpty()),
					"You must provide a Previously Reported value if you entered a corresponding Correct Information value.",
					nameof(Employers_state_ID_prev_no_a_), nameof(Employers_state_ID_corr_no_a_));
			// This is the slot B employer state ID pair. It is checked in the same way as slot A.
			ValidateTrue((!(Employers_state_ID_corr_no_b_.IsEmpty()) && Employers_state_ID_prev_no_b_.IsEmpty()),
					"You must provide a Previously Reported value if you entered a corresponding Correct Information value.",
					nameof(Employers_state_ID_prev_no_b_), nameof(Employers_state_ID_corr_no_b_));
			// This is the Box 16 slot A pair. It is not linked to the slot A state code.
			ValidateTrue((!(State_wages_tips_corr_a_.IsEmpty()) && State_wages_tips_prev_a_.IsEmpty()),
					"You must provide a Previously Reported value if you entered a corresponding Correct Information value.",
					nameof(State_wages_tips_prev_a_), nameof(State_wages_tips_corr_a_));
			// This is the Box 16 slot B pair. It follows the same test.
			ValidateTrue((!(State_wages_tips_corr_b_.IsEmpty()) && State_wages_tips_prev_b_.IsEmpty()),
					"You must provide a Previously Reported value if you entered a corresponding Correct Information value.",
					nameof(State_wages_tips_prev_b_), nameof(State_wages_tips_corr_b_));
			// This is the Box 17 slot A pair. It fires on a corrected amount with no previous
			// amount.
			ValidateTrue((!(State_income_tax_corr_a_.IsEmpty()) && State_income_tax_prev_a_.IsEmpty()),
					"You must provide a Previously Reported value if you entered a corresponding Correct Information value.",
					nameof(State_income_tax_prev_a_), nameof(State_income_tax_corr_a_));
			// This is the Box 17 slot B pair. It is checked in the same way as slot A.
			ValidateTrue((!(State_income_tax_corr_b_.IsEmpty()) && State_income_tax_prev_b_.IsEmpty()),
					"You must provide a Previously Reported value if you entered a corresponding Correct Information value.",
					nameof(State_income_tax_prev_b_), nameof(State_income_tax_corr_b_));
			// This is the Box 18 slot A pair. The local fields are paired the same way as the
			// state fields.
			ValidateTrue((!(Local_wages_tips_corr_a_.IsEmpty()) && Local_wages_tips_prev_a_.IsEmpty()),
					"You must provide a Previously Reported value if you entered a corresponding Correct Information value.",
					nameof(Local_wages_tips_prev_a_), nameof(Local_wages_tips_corr_a_));
			// This is the Box 18 slot B pair. It follows the same test.
			ValidateTrue((!(Local_wages_tips_corr_b_.IsEmpty()) && Local_wages_tips_prev_b_.IsEmpty()),
					"You must provide a Previously Reported value if you entered a corresponding Correct Information value.",
					nameof(Local_wages_tips_prev_b_), nameof(Local_wages_tips_corr_b_));
			// This is the Box 19 slot A pair. It is checked independently of Box 18.
			ValidateTrue((!(Local_income_tax_corr_a_.IsEmpty()) && Local_income_tax_prev_a_.IsEmpty()),
					"You must provide a Previously Reported value if you entered a corresponding Correct Information value.",
					nameof(Local_income_tax_prev_a_), nameof(Local_income_tax_corr_a_));
			// This is the Box 19 slot B pair. It is the same test as slot A.
			ValidateTrue((!(Local_income_tax_corr_b_.IsEmpty()) && Local_income_tax_prev_b_.IsEmpty()),
					"You must provide a Previously Reported value if you entered a corresponding Correct Information value.",
					nameof(Local_income_tax_prev_b_), nameof(Local_income_tax_corr_b_));
			// This is the locality name slot A pair. Pairing is the only type 1 rule on locality
			// names.
			ValidateTrue((!(Locality_name_corr_a_.IsEmpty()) && Locality_name_prev_a_.IsEmpty()),
					"You must provide a Previously Reported value if you entered a corresponding Correct Information value.",
					nameof(Locality_name_prev_a_), nameof(Locality_name_corr_a_));
			// This is the locality name slot B pair. It closes the corrected-without-previous
			// block.
			ValidateTrue((!(Locality_name_corr_b_.IsEmpty()) && Locality_name_prev_b_.IsEmpty()),
					"You must provide a Previously Reported value if you entered a corresponding Correct Information value.",
					nameof(Locality_name_prev_b_), nameof(Locality_name_corr_b_));
			// This is the mirror of the block above: a previous value with no corrected value.
			ValidateTrue((Wages_tips_corr_.IsEmpty() && !(Wages_tips_prev_.IsEmpty())),
					"You must provide a Correct Information value if you entered a corresponding Previously Reported value.",
					nameof(Wages_tips_prev_), nameof(Wages_tips_corr_));
			// This is the Box 2 pair. Previous 300 with an empty corrected side fires here.
			ValidateTrue((Federal_tax_withheld_corr_.IsEmpty() && !(Federal_tax_withheld_prev_.IsEmpty())),
					"You must provide a Correct Information value if you entered a corresponding Previously Reported value.",
					nameof(Federal_tax_withheld_prev_), nameof(Federal_tax_withheld_corr_));
			// This is the Box 3 pair. The check is the reverse of the one in the previous block,
			// so at most one of the two fires for a pair.
			ValidateTrue((Social_security_wages_corr_.IsEmpty() && !(Social_security_wages_prev_.IsEmpty())),
					"You must provide a Correct Information value if you entered a corresponding Previously Reported value.",
					nameof(Social_security_wages_prev_), nameof(Social_security_wages_corr_));
			// This is the Box 4 pair. A previous Box 4 without a corrected value also skips the
			// corrected-side Box 4 rules further down.
			ValidateTrue((Social_security_withheld_corr_.IsEmpty() && !(Social_security_withheld_prev_.IsEmpty())),
					"You must provide a Correct Information value if you entered a corresponding Previously Reported value.",
					nameof(Social_security_withheld_prev_), nameof(Social_security_withheld_corr_));
			// This is the Box 5 pair. For previous payer kind Q, the rule requiring both Box 5
			// values also fires here.
			ValidateTrue((Medicare_wages_corr_.IsEmpty() && !(Medicare_wages_prev_.IsEmpty())),
					"You must provide a Correct Information value if you entered a corresponding Previously Reported value.",
					nameof(Medicare_wages_prev_), nameof(Medicare_wages_corr_));
			// This is the Box 6 pair. It fires when only the previous side holds a value.
			ValidateTrue((Medicare_tax_withheld_corr_.IsEmpty() && !(Medicare_tax_withheld_prev_.IsEmpty())),
					"You must provide a Correct Information value if you entered a corresponding Previously Reported value.",
					nameof(Medicare_tax_withheld_prev_), nameof(Medicare_tax_withheld_corr_));
			// This is the Box 7 pair. It follows the same test as the other boxes.
			ValidateTrue((Social_security_tips_corr_.IsEmpty() && !(Social_security_tips_prev_.IsEmpty())),
					"You must provide a Correct Information value if you entered a corresponding Previously Reported value.",
					nameof(Social_security_tips_prev_), nameof(Social_security_tips_corr_));
			// This is the Box 8 pair. It is the mirror of the earlier Box 8 pairing.
			ValidateTrue((Allocated_tips_corr_.IsEmpty() && !(Allocated_tips_prev_.IsEmpty())),
					"You must provide a Correct Information value if you entered a corresponding Previously Reported value.",
					nameof(Allocated_tips_prev_), nameof(Allocated_tips_corr_));
			// This is the Box 10 pair. It is checked in the same way.
			ValidateTrue((Dependent_care_corr_.IsEmpty() && !(Dependent_care_prev_.IsEmpty())),
					"You must provide a Correct Information value if you entered a corresponding Previously Reported value.",
					nameof(Dependent_care_prev_), nameof(Dependent_care_corr_));
			// This is the Box 11 pair. It completes the numbered-box mirrors.
			ValidateTrue((Nonqualified_457_corr_.IsEmpty() && !(Nonqualified_457_prev_.IsEmpty())),
					"You must provide a Correct Information value if you entered a corresponding Previously Reported value.",
					nameof(Nonqualified_457_prev_), nameof(Nonqualified_457_corr_));
			// This is the 12a code pair. A previous code with no corrected code fires, even if the
			// amounts are paired.
			ValidateTrue((_12_code_a_corr_.IsEmpty() && !(_12_code_a_prev_.IsEmpty())),
					"You must provide a Correct Information value if you entered a corresponding Previously Reported value.",
					nameof(_12_code_a_prev_), nameof(_12_code_a_corr_));
			// This is the 12b code pair. It follows the same test as 12a.
			ValidateTrue((_12_code_b_corr_.IsEmpty() && !(_12_code_b_prev_.IsEmpty())),
					"You must provide a Correct Information value if you entered a corresponding Previously Reported value.",
					nameof(_12_code_b_prev_), nameof(_12_code_b_corr_));
			// This is the 12c code pair. It is tested by emptiness only.
			ValidateTrue((_12_code_c_corr_.IsEmpty() && !(_12_code_c_prev_.IsEmpty())),
					"You must provide a Correct Information value if you entered a corresponding Previously Reported value.",
					nameof(_12_code_c_prev_), nameof(_12_code_c_corr_));
			// This is the 12d code pair. It closes the code mirrors.
			ValidateTrue((_12_code_d_corr_.IsEmpty() && !(_12_code_d_prev_.IsEmpty())),
					"You must provide a Correct Information value if you entered a corresponding Previously Reported value.",
					nameof(_12_code_d_prev_), nameof(_12_code_d_corr_));
			// This is the 12a amount pair. It is the reverse of the earlier 12a amount rule.
			ValidateTrue((_12_corr_amt_a_.IsEmpty() && !(_12_prev_amt_a_.IsEmpty())),
					"You must provide a Correct Information value if you entered a corresponding Previously Reported value.",
					nameof(_12_prev_amt_a_), nameof(_12_corr_amt_a_));
			// This is the 12b amount pair. It is checked in the same way.
			ValidateTrue((_12_corr_amt_b_.IsEmpty() && !(_12_prev_amt_b_.IsEmpty())),
					"You must provide a Correct Information value if you entered a corresponding Previously Reported value.",
					nameof(_12_prev_amt_b_), nameof(_12_corr_amt_b_));
			// This is the 12c amount pair. It is independent of the 12c codes.
			ValidateTrue((_12_corr_amt_c_.IsEmpty() && !(_12_prev_amt_c_.IsEmpty())),
					"You must provide a Correct Information value if you entered a corresponding Previously Reported value.",
					nameof(_12_prev_amt_c_), nameof(_12_corr_amt_c_));
			// This is the 12d amount pair. It closes the box 12 amount mirrors.
			ValidateTrue((_12_corr_amt_d_.IsEmpty() && !(_12_prev_amt_d_.IsEmpty())),
					"You must provide a Correct Information value if you entered a corresponding Previously Reported value.",
					nameof(_12_prev_amt_d_), nameof(_12_corr_amt_d_));
			// This is the Box 14 slot A description pair. A previous description with no corrected
			// one fires.
			ValidateTrue((Other_corr_a_.IsEmpty() && !(Other_prev_a_.IsEmpty())),
					"You must provide a Correct Information value if you entered a corresponding Previously Reported value.",
					nameof(Other_prev_a_), nameof(Other_corr_a_));
			// This is the Box 14 slot B description pair. It follows the same test.
			ValidateTrue((Other_corr_b_.IsEmpty() && !(Other_prev_b_.IsEmpty())),
					"You must provide a Correct Information value if you entered a corresponding Previously Reported value.",
					nameof(Other_prev_b_), nameof(Other_corr_b_));
			// This is the Box 14 slot C description pair. It is checked in the same way.
			ValidateTrue((Other_corr_c_.IsEmpty() && !(Other_prev_c_.IsEmpty())),
					"You must provide a Correct Information value if you entered a corresponding Previously Reported value.",
					nameof(Other_prev_c_), nameof(Other_corr_c_));
			// This is the Box 14 slot A amount pair. It is the mirror of the earlier amount rule.
			ValidateTrue((Other_amt_corr_a_.IsEmpty() && !(Other_amt_prev_a_.IsEmpty())),
					"You must provide a Correct Information value if you entered a corresponding Previously Reported value.",
					nameof(Other_amt_prev_a_), nameof(Other_amt_corr_a_));
			// This is the Box 14 slot B amount pair. It is tested by emptiness only.
			ValidateTrue((Other_amt_corr_b_.IsEmpty() && !(Other_amt_prev_b_.IsEmpty())),
					"You must provide a Correct Information value if you entered a corresponding Previously Reported value.",
					nameof(Other_amt_prev_b_), nameof(Other_amt_corr_b_));
			// This is the Box 14 slot C amount pair. It closes the Box 14 mirrors.
			ValidateTrue((Other_amt_corr_c_.IsEmpty() && !(Other_amt_prev_c_.IsEmpty())),
					"You must provide a Correct Information value if you entered a corresponding Previously Reported value.",
					nameof(Other_amt_prev_c_), nameof(Other_amt_corr_c_));
			// This is the slot A state code pair. A previous code with no corrected code fires
			// here.
			ValidateTrue((State_corr_a_.IsEmpty() && !(State_prev_a_.IsEmpty())),
					"You must provide a Correct Information value if you entered a corresponding Previously Reported value.",
					nameof(State_prev_a_), nameof(State_corr_a_));
			// This is the slot B state code pair. It is checked in the same way as slot A.
			ValidateTrue((State_corr_b_.IsEmpty() && !(State_prev_b_.IsEmpty())),
					"You must provide a Correct Information value if you entered a corresponding Previously Reported value.",
					nameof(State_prev_b_), nameof(State_corr_b_));
			// This is the slot A employer state ID pair. It is the reverse of the earlier ID rule.
			ValidateTrue((Employers_state_ID_corr_no_a_.IsEmpty() && !(Employers_state_ID_prev_no_a_.IsEmpty())),
					"You must provide a Correct Information value if you entered a corresponding Previously Reported value.",
					nameof(Employers_state_ID_prev_no_a_), nameof(Employers_state_ID_corr_no_a_));
			// This is the slot B employer state ID pair. It follows the same test.
			ValidateTrue((Employers_state_ID_corr_no_b_.IsEmpty() && !(Employers_state_ID_prev_no_b_.IsEmpty())),
					"You must provide a Correct Information value if you entered a corresponding Previously Reported value.",
					nameof(Employers_state_ID_prev_no_b_), nameof(Employers_state_ID_corr_no_b_));
			// This is the Box 16 slot A pair. It fires on a previous amount alone.
			ValidateTrue((State_wages_tips_corr_a_.IsEmpty() && !(State_wages_tips_prev_a_.IsEmpty())),
					"You must provide a Correct Information value if you entered a corresponding Previously Reported value.",
					nameof(State_wages_tips_prev_a_), nameof(State_wages_tips_corr_a_));
			// This is the Box 16 slot B pair. It is checked in the same way.
			ValidateTrue((State_wages_tips_corr_b_.IsEmpty() && !(State_wages_tips_prev_b_.IsEmpty())),
					"You must provide a Correct Information value if you entered a corresponding Previously Reported value.",
					nameof(State_wages_tips_prev_b_), nameof(State_wages_tips_corr_b_));
			// This is the Box 17 slot A pair. It is the mirror test for Box 17.
			ValidateTrue((State_income_tax_corr_a_.IsEmpty() && !(State_income_tax_prev_a_.IsEmpty())),
					"You must provide a Correct Information value if you entered a corresponding Previously Reported value.",
					nameof(State_income_tax_prev_a_), nameof(State_income_tax_corr_a_));
			// This is the Box 17 slot B pair. It follows the same test.
			ValidateTrue((State_income_tax_corr_b_.IsEmpty() && !(State_income_tax_prev_b_.IsEmpty())),
					"You must provide a Correct Information value if you entered a corresponding Previously Reported value.",
					nameof(State_income_tax_prev_b_), nameof(State_income_tax_corr_b_));
			// This is the Box 18 slot A pair. It fires when only the previous side is filled.
			ValidateTrue((Local_wages_tips_corr_a_.IsEmpty() && !(Local_wages_tips_prev_a_.IsEmpty())),
					"You must provide a Correct Information value if you entered a corresponding Previously Reported value.",
					nameof(Local_wages_tips_prev_a_), nameof(Local_wages_tips_corr_a_));
			// This is the Box 18 slot B pair. It is checked in the same way.
			ValidateTrue((Local_wages_tips_corr_b_.IsEmpty() && !(Local_wages_tips_prev_b_.IsEmpty())),
					"You must provide a Correct Information value if you entered a corresponding Previously Reported value.",
					nameof(Local_wages_tips_prev_b_), nameof(Local_wages_tips_corr_b_));
			// This is the Box 19 slot A pair. It is the mirror of the earlier Box 19 rule.
			ValidateTrue((Local_income_tax_corr_a_.IsEmpty() && !(Local_income_tax_prev_a_.IsEmpty())),
					"You must provide a Correct Information value if you entered a corresponding Previously Reported value.",
					nameof(Local_income_tax_prev_a_), nameof(Local_income_tax_corr_a_));
			// This is the Box 19 slot B pair. It follows the same test.
			ValidateTrue((Local_income_tax_corr_b_.IsEmpty() && !(Local_income_tax_prev_b_.IsEmpty())),
					"You must provide a Correct Information value if you entered a corresponding Previously Reported value.",
					nameof(Local_income_tax_prev_b_), nameof(Local_income_tax_corr_b_));
			// This is the locality name slot A pair. A previous name with no corrected name fires.
			ValidateTrue((Locality_name_corr_a_.IsEmpty() && !(Locality_name_prev_a_.IsEmpty())),
					"You must provide a Correct Information value if you entered a corresponding Previously Reported value.",
					nameof(Locality_name_prev_a_), nameof(Locality_name_corr_a_));
			// This is the locality name slot B pair. It closes the previous-without-corrected
			// block.
			ValidateTrue((Locality_name_corr_b_.IsEmpty() && !(Locality_name_prev_b_.IsEmpty())),
					"You must provide a Correct Information value if you entered a corresponding Previously Reported value.",
					nameof(Locality_name_prev_b_), nameof(Locality_name_corr_b_));
			// Each box 12 code needs an amount on the same side, previous or corrected. A zero
			// amount counts as filled.
			ValidateTrue((!(_12_code_a_prev_.IsEmpty()) &&
						 _12_prev_amt_a_.IsEmpty()),
				    "An amount must be entered if a code is entered in its corresponding Previously Reported Box 12a, 12b, 12c, or 12d. A value of zero is allowed.",
				    nameof(_12_code_a_prev_), nameof(_12_prev_amt_a_));
			// This is the corrected side of slot 12a. The code and amount always come from the
			// same column, and are never mixed with the previous column.
			ValidateTrue((!(_12_code_a_corr_.IsEmpty()) &&
						 _12_corr_amt_a_.IsEmpty()),
				    "An amount must be entered if a code is entered in its corresponding Correct Information Box 12a, 12b, 12c, or 12d. A value of zero is allowed.",
				    nameof(_12_code_a_corr_), nameof(_12_corr_amt_a_));
			// This is the previous side of slot 12b. A code with an empty amount fires here.
			ValidateTrue((!(_12_code_b_prev_.IsEmpty()) &&
						 _12_prev_amt_b_.IsEmpty()),
				    "An amount must be entered if a code is entered in its corresponding Previously Reported Box 12a, 12b, 12c, or 12d. A value of zero is allowed.",
				    nameof(_12_code_b_prev_), nameof(_12_prev_amt_b_));
			// This is the corrected side of slot 12b. It is the same test as the previous side.
			ValidateTrue((!(_12_code_b_corr_.IsEmpty()) &&
						 _12_corr_amt_b_.IsEmpty()),
				    "An amount must be entered if a code is entered in its corresponding Correct Information Box 12a, 12b, 12c, or 12d. A value of zero is allowed.",
				    nameof(_12_code_b_corr_), nameof(_12_corr_amt_b_));
			// This is the previous side of slot 12c. It is checked independently of the corrected
			// side.
			ValidateTrue((!(_12_code_c_prev_.IsEmpty()) &&
						 _12_prev_amt_c_.IsEmpty()),
				    "An amount must be entered if a code is entered in its corresponding Previously Reported Box 12a, 12b, 12c, or 12d. A value of zero is allowed.",
				    nameof(_12_code_c_prev_), nameof(_12_prev_amt_c_));
			// This is the corrected side of slot 12c. It follows the same pattern.
			ValidateTrue((!(_12_code_c_corr_.IsEmpty()) &&
						 _12_corr_amt_c_.IsEmpty()),
				    "An amount must be entered if a code is entered in its corresponding Correct Information Box 12a, 12b, 12c, or 12d. A value of zero is allowed.",
				    nameof(_12_code_c_corr_), nameof(_12_corr_amt_c_));
			// This is the previous side of slot 12d. A code with no amount fires.
			ValidateTrue((!(_12_code_d_prev_.IsEmpty()) &&
						 _12_prev_amt_d_.IsEmpty()),
				    "An amount must be entered if a code is entered in its corresponding Previously Reported Box 12a, 12b, 12c, or 12d. A value of zero is allowed.",
				    nameof(_12_code_d_prev_), nameof(_12_prev_amt_d_));
			// This is the corrected side of slot 12d. It closes the code-needs-amount group.
			ValidateTrue((!(_12_code_d_corr_.IsEmpty()) &&
						 _12_corr_amt_d_.IsEmpty()),
				    "An amount must be entered if a code is entered in its corresponding Correct Information Box 12a, 12b, 12c, or 12d. A value of zero is allowed.",
				    nameof(_12_code_d_corr_), nameof(_12_corr_amt_d_));
			// Each unordered pair of corrected box 12 codes is checked twice, once from each side.
			// A duplicate therefore produces two messages, each naming the same two fields. Empty
			// codes never collide, because the left-hand code must be non-empty.
			ValidateTrue((!(_12_code_a_corr_.IsEmpty()) && _12_code_a_corr_.IsEqual(_12_code_b_corr_)),
					"The codes in Correct Information Boxes 12a, 12b, 12c, and 12d must be unique.",
				    nameof(_12_code_a_corr_), nameof(_12_code_b_corr_));
			// This compares 12a with 12c. If 12a, 12b and 12c all hold D, the pairs ab, ac and bc
			// each fire twice, giving six messages.
			ValidateTrue((!(_12_code_a_corr_.IsEmpty()) && _12_code_a_corr_.IsEqual(_12_code_c_corr_)),
					"The codes in Correct Information Boxes 12a, 12b, 12c, and 12d must be unique.",
				    nameof(_12_code_a_corr_), nameof(_12_code_c_corr_));
			// This compares 12a with 12d. An empty 12a skips it even when 12d holds a code.
			ValidateTrue((!(_12_code_a_corr_.IsEmpty()) && _12_code_a_corr_.IsEqual(_12_code_d_corr_)),
					"The codes in Correct Information Boxes 12a, 12b, 12c, and 12d must be unique.",
				    nameof(_12_code_a_corr_), nameof(_12_code_d_corr_));
			// This compares 12b with 12a. It is the reverse of the 12a-with-12b rule and passes
			// the same two names in the same order.
			ValidateTrue((!(_12_code_b_corr_.IsEmpty()) && _12_code_b_corr_.IsEqual(_12_code_a_corr_)),
					"The codes in Correct Information Boxes 12a, 12b, 12c, and 12d must be unique.",
				    nameof(_12_code_a_corr_), nameof(_12_code_b_corr_));
			// This compares 12b with 12c. Only corrected codes are checked. Previous-side codes
			// may repeat.
			ValidateTrue((!(_12_code_b_corr_.IsEmpty()) && _12_code_b_corr_.IsEqual(_12_code_c_corr_)),
					"The codes in Correct Information Boxes 12a, 12b, 12c, and 12d must be unique.",
				    nameof(_12_code_b_corr_), nameof(_12_code_c_corr_));
			// This compares 12b with 12d. It is the same test as the others.
			ValidateTrue((!(_12_code_b_corr_.IsEmpty()) && _12_code_b_corr_.IsEqual(_12_code_d_corr_)),
					"The codes in Correct Information Boxes 12a, 12b, 12c, and 12d must be unique.",
				    nameof(_12_code_b_corr_), nameof(_12_code_d_corr_));
			// This compares 12c with 12a. It is the reverse of the 12a-with-12c rule.
			ValidateTrue((!(_12_code_c_corr_.IsEmpty()) && _12_code_c_corr_.IsEqual(_12_code_a_corr_)),
					"The codes in Correct Information Boxes 12a, 12b, 12c, and 12d must be unique.",
				    nameof(_12_code_a_corr_), nameof(_12_code_c_corr_));
			// This compares 12c with 12b. It is the reverse of the 12b-with-12c rule.
			ValidateTrue((!(_12_code_c_corr_.IsEmpty()) && _12_code_c_corr_.IsEqual(_12_code_b_corr_)),
					"The codes in Correct Information Boxes 12a, 12b, 12c, and 12d must be unique.",
				    nameof(_12_code_b_corr_), nameof(_12_code_c_corr_));
			// This compares 12c with 12d. It fires when both hold the same non-empty code.
			ValidateTrue((!(_12_code_c_corr_.IsEmpty()) && _12_code_c_corr_.IsEqual(_12_code_d_corr_)),
					"The codes in Correct Information Boxes 12a, 12b, 12c, and 12d must be unique.",
				    nameof(_12_code_c_corr_), nameof(_12_code_d_corr_));
			// This compares 12d with 12a. It is the reverse of the 12a-with-12d rule.
			ValidateTrue((!(_12_code_d_corr_.IsEmpty()) && _12_code_d_corr_.IsEqual(_12_code_a_corr_)),
					"The codes in Correct Information Boxes 12a, 12b, 12c, and 12d must be unique.",
				    nameof(_12_code_a_corr_), nameof(_12_code_d_corr_));
			// This compares 12d with 12b. It is the reverse of the 12b-with-12d rule.
			ValidateTrue((!(_12_code_d_corr_.IsEmpty()) && _12_code_d_corr_.IsEqual(_12_code_b_corr_)),
					"The codes in Correct Information Boxes 12a, 12b, 12c, and 12d must be unique.",
				    nameof(_12_code_b_corr_), nameof(_12_code_d_corr_));
			// This compares 12d with 12c. It is the last of the twelve directed pairs.
			ValidateTrue((!(_12_code_d_corr_.IsEmpty()) && _12_code_d_corr_.IsEqual(_12_code_c_corr_)),
					"The codes in Correct Information Boxes 12a, 12b, 12c, and 12d must be unique.",
				    nameof(_12_code_c_corr_), nameof(_12_code_d_corr_));
			// IsLessThan is given two arguments here, and the message treats this as box 3 plus
			// box 7. The rule fires when 184500 is less than that sum. For example, 180000 + 5000
			// = 185000 is flagged, while a sum of exactly 184500 passes.
			ValidateTrue((((decimal?)new decimal(184500)).IsLessThan(Social_security_wages_corr_, Social_security_tips_corr_)),
					"The sum of Correct Information Box 3 and Correct Information Box 7 must not be greater than $184,500.00.",
				    nameof(Social_security_wages_corr_), nameof(Social_security_tips_corr_));
			// This is the previous-side cap. For example, previous Box 3 of 184000 plus previous
			// Box 7 of 600 gives 184600, which is flagged.
			ValidateTrue((((decimal?)new decimal(184500)).IsLessThan(Social_security_wages_prev_, Social_security_tips_prev_)),
					"The sum of Previously Reported Box 3 and Previously Reported Box 7 must not be greater than $184,500.00",
				    nameof(Social_security_wages_prev_), nameof(Social_security_tips_prev_));
			// The box 4 cap is 11439. Exactly 11439.00 passes, and 11439.01 is flagged.
			ValidateTrue((!(Social_security_withheld_corr_.IsZero())
						  && Social_security_withheld_corr_.IsGreaterThan(System.Convert.ToDecimal(11439))),
					"Correct Information Social Security Tax withheld (Box 4) cannot exceed $11,439.00.",
				    nameof(Social_security_withheld_corr_));
			// This is the previous Box 4 cap. It is tested against the previous value alone,
			// independently of the corrected cap above.
			ValidateTrue((!(Social_security_withheld_prev_.IsZero())
						  && Social_security_withheld_prev_.IsGreaterThan(System.Convert.ToDecimal(11439))),
					"Previously Reported Social Security Tax withheld (Box 4) cannot exceed $11,439.00.",
				    nameof(Social_security_withheld_prev_));

			// This is the mirror of the code-needs-amount rules: an amount in box 12 with no code
			// beside it.
			ValidateTrue((_12_code_a_prev_.IsEmpty()
						  && !_12_prev_amt_a_.IsEmpty()),
					"A code must be entered if an amount is entered in its corresponding Previously Reported Box 12a, 12b, 12c, or 12d.",
				    nameof(_12_code_a_prev_), nameof(_12_prev_amt_a_));

			// This is the corrected side of slot 12a. Together with the code-needs-amount rules,
			// each column's code and amount must both be filled or both be empty.
			ValidateTrue((_12_code_a_corr_.IsEmpty()
						  && !_12_corr_amt_a_.IsEmpty()),
					"A code must be entered if an amount is entered in its corresponding Correct Information Box 12a, 12b, 12c, or 12d.",
				    nameof(_12_code_a_corr_), nameof(_12_corr_amt_a_));
			// This is the previous side of slot 12b. An amount with no code fires here.
			ValidateTrue((_12_code_b_prev_.IsEmpty()
						  && !_12_prev_amt_b_.IsEmpty()),
					"A code must be entered if an amount is entered in its corresponding Previously Reported Box 12a, 12b, 12c, or 12d.",
				    nameof(_12_code_b_prev_), nameof(_12_prev_amt_b_));
			// This is the corrected side of slot 12b. It is the same test.
			ValidateTrue((_12_code_b_corr_.IsEmpty()
						  && !_12_corr_amt_b_.IsEmpty()),
					"A code must be entered if an amount is entered in its corresponding Correct Information Box 12a, 12b, 12c, or 12d.",
				    nameof(_12_code_b_corr_), nameof(_12_corr_amt_b_));
			// This is the previous side of slot 12c. It is checked independently of the corrected
			// side.
			ValidateTrue((_12_code_c_prev_.IsEmpty()
						  && !_12_prev_amt_c_.IsEmpty()),
					"A code must be entered if an amount is entered in its corresponding Previously Reported Box 12a, 12b, 12c, or 12d.",
				    nameof(_12_code_c_prev_), nameof(_12_prev_amt_c_));
			// This is the corrected side of slot 12c. An amount with no code also skips the FF
			// cap, which needs the code.
			ValidateTrue((_12_code_c_corr_.IsEmpty()
						  && !_12_corr_amt_c_.IsEmpty()),
					"A code must be entered if an amount is entered in its corresponding Correct Information Box 12a, 12b, 12c, or 12d.",
				    nameof(_12_code_c_corr_), nameof(_12_corr_amt_c_));
			// This is the previous side of slot 12d. It follows the same pattern.
			ValidateTrue((_12_code_d_prev_.IsEmpty()
						  && !_12_prev_amt_d_.IsEmpty()),
					"A code must be entered if an amount is entered in its corresponding Previously Reported Box 12a, 12b, 12c, or 12d.",
				    nameof(_12_code_d_prev_), nameof(_12_prev_amt_d_));
			// This is the corrected side of slot 12d. It closes the amount-needs-code group.
			ValidateTrue((_12_code_d_corr_.IsEmpty()
						  && !_12_corr_amt_d_.IsEmpty()),
					"A code must be entered if an amount is entered in its corresponding Correct Information Box 12a, 12b, 12c, or 12d.",
				    nameof(_12_code_d_corr_), nameof(_12_corr_amt_d_));
			// H-Rule: household employer minimums for social security and Medicare wages
			ValidateTrue((Kind_of_Payer_Corrected_.IsEqual("H")
						  && !Social_security_wages_corr_.IsZero()
						  && !Social_security_tips_corr_.IsZero()
						  && Social_security_wages_corr_.IsGreaterThanOrEqualTo(0)
						  && Social_security_tips_corr_.IsGreaterThanOrEqualTo(0)
						  && ((decimal?)new decimal(3000)).IsGreaterThan(Social_security_wages_corr_, Social_security_tips_corr_)),
					"If Kind of Payer is Household Employer, then the sum of Correct Information Boxes 3 and 7 cannot be less than the current year minimum of $3,000.00 unless you enter 0.",
				    nameof(Social_security_wages_corr_), nameof(Social_security_tips_corr_), nameof(Kind_of_Payer_Corrected_));
			// The three household ("H") rules for boxes 3 and 7 split on which boxes are zero or
			// empty. Zero in a box exempts it from the 3000 minimum. For example, wages 2000 with
			// tips 500 gives a sum of 2500, which is flagged. Wages 2000 with tips empty is
			// checked by this rule alone, and is flagged because 2000 is below 3000.
			ValidateTrue((Kind_of_Payer_Corrected_.IsEqual("H")
						  && !Social_security_wages_corr_.IsZero()
						  && (Social_security_tips_corr_.IsZero() || Social_security_tips_corr_.IsEmpty())
						  && ((decimal?)new decimal(3000)).IsGreaterThan(Social_security_wages_corr_)),
					"If Kind of Payer is Household Employer, then the sum of Correct Information Boxes 3 and 7 cannot be less than the current year minimum of $3,000.00 unless you enter 0.",
				    nameof(Social_security_wages_corr_), nameof(Social_security_tips_corr_), nameof(Kind_of_Payer_Corrected_));
			// This covers the tips-only case. Tips of 2500 with wages 0 or empty are flagged, tips
			// of 0 are skipped, and tips of exactly 3000 pass because 3000 is not greater than
			// 3000.
			ValidateTrue((Kind_of_Payer_Corrected_.IsEqual("H")
						  && !Social_security_tips_corr_.IsZero()
						  && (Social_security_wages_corr_.IsZero()|| Social_security_wages_corr_.IsEmpty()) 
						  && ((decimal?)new decimal(3000)).IsGreaterThan(Social_security_tips_corr_)),
					"If Kind of Payer is Household Employer, then the sum of Correct Information Boxes 3 and 7 cannot be less than the current year minimum of $3,000.00 unless you enter 0.",
				    nameof(Social_security_wages_corr_), nameof(Social_security_tips_corr_), nameof(Kind_of_Payer_Corrected_));

			// For "H", box 5 below 3000 is flagged unless it is zero. The corrected side is tested
			// against the corrected payer kind, and the previous side against the previous payer
			// kind.
			ValidateTrue((Kind_of_Payer_Corrected_.IsEqual("H")
						  && !Medicare_wages_corr_.IsZero()
						  && Medicare_wages_corr_.IsLessThan(System.Convert.ToDecimal(3000))),
					"If Kind of Payer is Household Employer, then Correct Information Box 5 Medicare Wages cannot be less than the current year minimum of $3,000.00, unless you enter 0.",
				    nameof(Medicare_wages_corr_), nameof(Kind_of_Payer_Corrected_));

			// This is the previous side. With previous payer kind H, 2999.99 is flagged, while 0
			// and 3000 pass.
			ValidateTrue((Kind_of_Payer_Previous_.IsEqual("H")
						  &&!Medicare_wages_prev_.IsZero()
						  && Medicare_wages_prev_.IsLessThan(System.Convert.ToDecimal(3000))),
					"If Kind of Payer is Household Employer, then Previously Reported Box 5 Medicare Wages cannot be less than the current year minimum of $3,000.00, unless you enter 0.",
				    nameof(Medicare_wages_prev_), nameof(Kind_of_Payer_Previous_));

			// For previous payer kind "Q", this fires if box 5 on either side, previous box 6, or
			// corrected box 6 is empty.
			ValidateTrue(((!(!Medicare_wages_prev_.IsEmpty() && !Medicare_tax_withheld_prev_.IsEmpty() && !Medicare_wages_corr_.IsEmpty()) || Medicare_tax_withheld_corr_.IsEmpty())
						  && Kind_of_Payer_Previous_.IsEqual("Q")),
					"When \\\"Q\\\" is entered in Previously Reported Kind of Payer, Previously Reported and Correct Information Box 5 and 6 are required.",
				    nameof(Medicare_wages_prev_), nameof(Medicare_tax_withheld_prev_), nameof(Medicare_wages_corr_), nameof(Medicare_tax_withheld_corr_), nameof(Kind_of_Payer_Previous_));

			// Box 5 must be at least box 3 plus box 7 on the same side. For example, 3 = 1000 and
			// 7 = 200 need box 5 to be at least 1200.
			ValidateTrue((!Medicare_wages_corr_.IsEmpty() && Medicare_wages_corr_.IsLessThan(Social_security_wages_corr_, Social_security_tips_corr_)),
					"Amount in Correct Information Box 5 must be greater than or equal to the sum of Correct Information Box 7 and Box 3.",
				    nameof(Medicare_wages_corr_), nameof(Social_security_wages_corr_), nameof(Social_security_tips_corr_));

			// This is the previous side. Box 3 of 1000 and Box 7 of 200 with Box 5 of 1199 is
			// flagged. It is skipped when Box 5 is empty.
			ValidateTrue((!Medicare_wages_prev_.IsEmpty() && Medicare_wages_prev_.IsLessThan(Social_security_wages_prev_, Social_security_tips_prev_)),
					"Amount in Previously Reported Box 5 must be greater than or equal to the sum of Previously Reported Box 7 and Box 3.",
				    nameof(Medicare_wages_prev_), nameof(Social_security_wages_prev_), nameof(Social_security_tips_prev_));


			// The FF cap is applied only to corrected amounts, and only to the 12 slot whose own
			// code is FF.
			ValidateTrue((_12_code_a_corr_.IsEqual("FF")
						  && _12_corr_amt_a_.IsGreaterThan(System.Convert.ToDecimal(13100))), "The maximum amount in Box 12 cannot exceed $13,100.00 when code FF is selected.",
					nameof(_12_code_a_corr_), nameof(_12_corr_amt_a_));

			// This is slot 12b. The code and amount come from the same slot, so FF in 12b does not
			// cap the amount in 12a.
			ValidateTrue((_12_code_b_corr_.IsEqual("FF")
						  && _12_corr_amt_b_.IsGreaterThan(System.Convert.ToDecimal(13100))), "The maximum amount in Box 12 cannot exceed $13,100.00 when code FF is selected.",
					nameof(_12_code_b_corr_), nameof(_12_corr_amt_b_));

			// This is slot 12c. An amount of 13100.00 passes, and 13100.01 is flagged.
			ValidateTrue((_12_code_c_corr_.IsEqual("FF")
						  && _12_corr_amt_c_.IsGreaterThan(System.Convert.ToDecimal(13100))), "The maximum amount in Box 12 cannot exceed $13,100.00 when code FF is selected.",
					nameof(_12_code_c_corr_), nameof(_12_corr_amt_c_));

			// This is slot 12d. It is checked in the same way as the other slots.
			ValidateTrue((_12_code_d_corr_.IsEqual("FF")
						  && _12_corr_amt_d_.IsGreaterThan(System.Convert.ToDecimal(13100))), "The maximum amount in Box 12 cannot exceed $13,100.00 when code FF is selected.",
					nameof(_12_code_d_corr_), nameof(_12_corr_amt_d_));

			// Box 2 may not exceed box 1 plus boxes 14 a–c, all corrected values. This is checked
			// only when box 2 is non-zero and at least one addend is present.
			ValidateTrue((!Federal_tax_withheld_corr_.IsZero() && (!Wages_tips_corr_.IsEmpty() || !Other_amt_corr_a_.IsEmpty() || !Other_amt_corr_b_.IsEmpty() || !Other_amt_corr_c_.IsEmpty())
						  && Federal_tax_withheld_corr_.IsGreaterThan(Wages_tips_corr_, Other_amt_corr_a_, Other_amt_corr_b_, Other_amt_corr_c_)),
					"Amount in Correct Information Box 2 must be less than or equal to sum of Correct Information Box 1 and Correct Information Boxes 14 Other amount A, B, C.",
				    nameof(Wages_tips_corr_),nameof(Other_amt_corr_a_), nameof(Other_amt_corr_b_), nameof(Other_amt_corr_c_), nameof(Federal_tax_withheld_corr_));

			// This restates the box 4 versus box 3+7 rule from earlier with positivity guards. One
			// bad box 4 can therefore raise the same message twice.
			ValidateTrue((!Social_security_withheld_corr_.IsZero()) && Social_security_withheld_corr_.IsGreaterThan(decimal.Zero)
				&& (!Social_security_withheld_corr_.IsEmpty() || !Social_security_tips_corr_.IsEmpty())
				&& (Social_security_wages_corr_.IsGreaterThan(decimal.Zero) || Social_security_tips_corr_.IsGreaterThan(decimal.Zero))
					  && !Social_security_withheld_corr_.IsLessThan(Social_security_wages_corr_, Social_security_tips_corr_),
					"Amount in Correct Information Box 4 must be less than sum of Correction Information Box 3 and Correct Information Box 7.",
				    nameof(Social_security_withheld_corr_), nameof(Social_security_wages_corr_), nameof(Social_security_tips_corr_));

			// Box 6 must be below box 5. The second alternative catches a non-zero box 6 when box
			// 5 is zero, which matches the "blank or zero" part of the message.
			ValidateTrue(!(Medicare_tax_withheld_corr_.IsZero() ||Medicare_wages_corr_.IsZero() || Medicare_wages_corr_.IsEmpty() || !Medicare_tax_withheld_corr_.IsGreaterThanOrEqualTo(Medicare_wages_corr_))
						|| (!Medicare_tax_withheld_corr_.IsZero() && Medicare_wages_corr_.IsZero() && Medicare_tax_withheld_corr_.IsGreaterThanOrEqualTo(Medicare_wages_corr_)), "Amount in Correct Information Box 6 must be less than amount in Correct Information Box 5. if Medicare wages and tips (Box 5) is blank or zero, then Medicare tax withheld (Box 6) must also be blank or zero.",
					nameof(Medicare_wages_corr_), nameof(Medicare_tax_withheld_corr_));

			// Box 4 against box 3 alone. The guards skip cases where both are zero or both are
			// empty, and a zero box 4 when box 3 is empty, or the reverse.
			ValidateTrue(((!Social_security_withheld_corr_.IsZero() || !Social_security_wages_corr_.IsZero()) && (!Social_security_withheld_corr_.IsEmpty() || !Social_security_wages_corr_.IsEmpty())
						&& ( Social_security_withheld_corr_.IsZero() || !Social_security_wages_corr_.IsEmpty())
						&& ( !Social_security_withheld_corr_.IsEmpty() || !Social_security_wages_corr_.IsZero())
						&& Social_security_withheld_corr_.IsGreaterThanOrEqualTo(Social_security_wages_corr_)), "Amount in Correct Information Box 4 must be less than amount in Correction Information Box 3.",
					nameof(Social_security_wages_corr_), nameof(Social_security_withheld_corr_));

			// The 14 descriptions are limited to 16 characters each, on both the previous and
			// corrected sides.
			ValidateTrue((!Other_corr_a_.IsEmpty() && Other_corr_a_.Length > 16), "You can only enter up to 16 characters.",
					nameof(Other_corr_a_));

			// This is the slot B corrected description. A 17-character description is flagged, and
			// exactly 16 passes.
			ValidateTrue((!Other_corr_b_.IsEmpty() && Other_corr_b_.Length > 16), "You can only enter up to 16 characters.",
					nameof(Other_corr_b_));

			// This is the slot C corrected description. Length counts every character, spaces
			// included.
			ValidateTrue((!Other_corr_c_.IsEmpty() && Other_corr_c_.Length > 16), "You can only enter up to 16 characters.",
					nameof(Other_corr_c_));

			// This is the slot A previous description. It is checked the same way as the corrected
			// side.
			ValidateTrue((!Other_prev_a_.IsEmpty() && Other_prev_a_.Length > 16), "You can only enter up to 16 characters.",
					nameof(Other_prev_a_));

			// This is the slot B previous description. An empty value is skipped by the guard.
			ValidateTrue((!Other_prev_b_.IsEmpty() && Other_prev_b_.Length > 16), "You can only enter up to 16 characters.",
					nameof(Other_prev_b_));

			// This is the slot C previous description. It closes the Box 14 length group.
			ValidateTrue((!Other_prev_c_.IsEmpty() && Other_prev_c_.Length > 16), "You can only enter up to 16 characters.",
					nameof(Other_prev_c_));

			// A 14 description and its amount must come as a pair. This block flags a description
			// with no amount, and the block after it flags an amount with no description.
			ValidateTrue((!Other_prev_a_.IsEmpty() && Other_amt_prev_a_.IsEmpty()), "A corresponding value must be entered if a description is entered in Box 14 Other A, 14 Other B, or 14 Other C.", 
					nameof(Other_prev_a_), nameof(Other_amt_prev_a_));

			// This is the slot B previous description without a previous amount.
			ValidateTrue((!Other_prev_b_.IsEmpty() && Other_amt_prev_b_.IsEmpty()), "A corresponding value must be entered if a description is entered in Box 14 Other A, 14 Other B, or 14 Other C.", 
					nameof(Other_prev_b_), nameof(Other_amt_prev_b_));

			// This is the slot C previous description without a previous amount.
			ValidateTrue((!Other_prev_c_.IsEmpty() && Other_amt_prev_c_.IsEmpty()), "A corresponding value must be entered if a description is entered in Box 14 Other A, 14 Other B, or 14 Other C.", 
					nameof(Other_prev_c_), nameof(Other_amt_prev_c_));

			// This is the slot A corrected description without a corrected amount. The previous
			// column is not read.
			ValidateTrue((!Other_corr_a_.IsEmpty() && Other_amt_corr_a_.IsEmpty()), "A corresponding value must be entered if a description is entered in Box 14 Other A, 14 Other B, or 14 Other C.", 
					nameof(Other_corr_a_), nameof(Other_amt_corr_a_));

			// This is the slot B corrected description without a corrected amount.
			ValidateTrue((!Other_corr_b_.IsEmpty() && Other_amt_corr_b_.IsEmpty()), "A corresponding value must be entered if a description is entered in Box 14 Other A, 14 Other B, or 14 Other C.", 
					nameof(Other_corr_b_), nameof(Other_amt_corr_b_));

			// This is the slot C corrected description without a corrected amount.
			ValidateTrue((!Other_corr_c_.IsEmpty() && Other_amt_corr_c_.IsEmpty()), "A corresponding value must be entered if a description is entered in Box 14 Other A, 14 Other B, or 14 Other C.", 
					nameof(Other_corr_c_), nameof(Other_amt_corr_c_));

			// This is the slot A previous amount without a previous description. It starts the
			// reverse block.
			ValidateTrue((Other_prev_a_.IsEmpty() && !Other_amt_prev_a_.IsEmpty()), "A corresponding description must be entered if a value is entered in Box 14 Other Amount A, 14 Other Amount B, or 14 Other Amount C.", 
					nameof(Other_prev_a_), nameof(Other_amt_prev_a_));

			// This is the slot B previous amount without a description.
			ValidateTrue((Other_prev_b_.IsEmpty() && !Other_amt_prev_b_.IsEmpty()), "A corresponding description must be entered if a value is entered in Box 14 Other Amount A, 14 Other Amount B, or 14 Other Amount C.", 
					nameof(Other_prev_b_), nameof(Other_amt_prev_b_));

			// This is the slot C previous amount without a description.
			ValidateTrue((Other_prev_c_.IsEmpty() && !Other_amt_prev_c_.IsEmpty()), "A corresponding description must be entered if a value is entered in Box 14 Other Amount A, 14 Other Amount B, or 14 Other Amount C.", 
					nameof(Other_prev_c_), nameof(Other_amt_prev_c_));

			// This is the slot A corrected amount without a description. Together with the rule
			// above it, this makes each slot and side all or nothing.
			ValidateTrue((Other_corr_a_.IsEmpty() && !Other_amt_corr_a_.IsEmpty()), "A corresponding description must be entered if a value is entered in Box 14 Other Amount A, 14 Other Amount B, or 14 Other Amount C.", 
					nameof(Other_corr_a_), nameof(Other_amt_corr_a_));

			// This is the slot B corrected amount without a description.
			ValidateTrue((Other_corr_b_.IsEmpty() && !Other_amt_corr_b_.IsEmpty()), "A corresponding description must be entered if a value is entered in Box 14 Other Amount A, 14 Other Amount B, or 14 Other Amount C.", 
					nameof(Other_corr_b_), nameof(Other_amt_corr_b_));

			// This is the slot C corrected amount without a description. It is the last Box 14
			// rule.
			ValidateTrue((Other_corr_c_.IsEmpty() && !Other_amt_corr_c_.IsEmpty()), "A corresponding description must be entered if a value is entered in Box 14 Other Amount A, 14 Other Amount B, or 14 Other Amount C.", 
					nameof(Other_corr_c_), nameof(Other_amt_corr_c_));

			// Employer's Federal EIN
			ValidateTrue(!(Employers_FED_EIN_.IsEmpty() || Employers_FED_EIN_.IsMatch(@"^(?!00|07|08|09|17|18|19|28|29|49|69|70|78|79|89|12-3456789|98-7654321|00-0000000|11-1111111|22-2222222|33-3333333|44-4444444|55-5555555|66-6666666|77-7777777|88-8888888|99-9999999)([0-9]{2}-[0-9]{7})$")),
						 "Box 'Employer identification number (EIN)' must be a valid EIN.",
						 nameof(Employers_FED_EIN_));

			// State codes valid
			ValidateTrue(!State_prev_a_.IsEmpty() && !State_prev_a_.IsValidState(), "Please enter a valid State Code.",
						 nameof(State_prev_a_));
			// IsValidState runs only on non-empty codes. An empty state is left to the pairing
			// rules.
			ValidateTrue(!State_corr_a_.IsEmpty() && !State_corr_a_.IsValidState(), "Please enter a valid State Code.",
						 nameof(State_corr_a_));
			// This is the slot B previous state code. It is validated only when non-empty.
			ValidateTrue(!State_prev_b_.IsEmpty() && !State_prev_b_.IsValidState(), "Please enter a valid State Code.",
						 nameof(State_prev_b_));
			// This is the slot B corrected state code. It is checked the same way as slot A.
			ValidateTrue(!State_corr_b_.IsEmpty() && !State_corr_b_.IsValidState(), "Please enter a valid State Code.",
				    nameof(State_corr_b_));

			// no dup states
			ValidateTrue((!State_prev_a_.IsEmpty() && !State_prev_b_.IsEmpty() && !State_corr_a_.IsEmpty() && !State_corr_b_.IsEmpty() &&
						  State_prev_a_.IsEqual(State_prev_b_) && State_prev_a_.IsEqual(State_corr_a_) && State_prev_a_.IsEqual(State_corr_b_)), "You cannot enter the same state twice.",
				    nameof(State_prev_a_), nameof(State_prev_b_), nameof(State_corr_a_), nameof(State_corr_b_));

			// Box 12a Code A - Corr
			ValidateTrue((!_12_code_a_corr_.IsEqual("A") && !_12_code_a_corr_.IsEqual("B") && !_12_code_a_corr_.IsEqual("C") && !_12_code_a_corr_.IsEqual("D") && !_12_code_a_corr_.IsEqual("E")
						&& !_12_code_a_corr_.IsEqual("F") && !_12_code_a_corr_.IsEqual("G") && !_12_code_a_corr_.IsEqual("H") && !_12_code_a_corr_.IsEqual("J") && !_12_code_a_corr_.IsEqual("K")
						&& !_12_code_a_corr_.IsEqual("L") && !_12_code_a_corr_.IsEqual("M") && !_12_code_a_corr_.IsEqual("N") && !_12_code_a_corr_.IsEqual("P") && !_12_code_a_corr_.IsEqual("Q")
						&& !_12_code_a_corr_.IsEqual("R") && !_12_code_a_corr_.IsEqual("S") && !_12_code_a_corr_.IsEqual("T") && !_12_code_a_corr_.IsEqual("V") && !_12_code_a_corr_.IsEqual("W")
						&& !_12_code_a_corr_.IsEqual("Y") && !_12_code_a_corr_.IsEqual("Z") && !_12_code_a_corr_.IsEqual("AA") && !_12_code_a_corr_.IsEqual("BB") && !_12_code_a_corr_.IsEqual("DD")
						&& !_12_code_a_corr_.IsEqual("EE") && !_12_code_a_corr_.IsEqual("FF") && !_12_code_a_corr_.IsEqual("GG") && !_12_code_a_corr_.IsEqual("HH") && !_12_code_a_corr_.IsEqual("II")
						&& !_12_code_a_corr_.IsEqual("TA") && !_12_code_a_corr_.IsEqual("TP") && !_12_code_a_corr_.IsEqual("TT") )
						&& !_12_code_a_corr_.IsEmpty(), "Please enter a valid code in Correct Information Box 12a Code A.",
				    nameof(_12_code_a_corr_));

			// Box 12b Code B - Corr
			ValidateTrue((!_12_code_b_corr_.IsEqual("A") && !_12_code_b_corr_.IsEqual("B") && !_12_code_b_corr_.IsEqual("C") && !_12_code_b_corr_.IsEqual("D") && !_12_code_b_corr_.IsEqual("E")
						&& !_12_code_b_corr_.IsEqual("F") && !_12_code_b_corr_.IsEqual("G") && !_12_code_b_corr_.IsEqual("H") && !_12_code_b_corr_.IsEqual("J") && !_12_code_b_corr_.IsEqual("K")
						&& !_12_code_b_corr_.IsEqual("L") && !_12_code_b_corr_.IsEqual("M") && !_12_code_b_corr_.IsEqual("N") && !_12_code_b_corr_.IsEqual("P") && !_12_code_b_corr_.IsEqual("Q")
						&& !_12_code_b_corr_.IsEqual("R") && !_12_code_b_corr_.IsEqual("S") && !_12_code_b_corr_.IsEqual("T") && !_12_code_b_corr_.IsEqual("V") && !_12_code_b_corr_.IsEqual("W")
						&& !_12_code_b_corr_.IsEqual("Y") && !_12_code_b_corr_.IsEqual("Z") && !_12_code_b_corr_.IsEqual("AA") && !_12_code_b_corr_.IsEqual("BB") && !_12_code_b_corr_.IsEqual("DD")
						&& !_12_code_b_corr_.IsEqual("EE") && !_12_code_b_corr_.IsEqual("FF") && !_12_code_b_corr_.IsEqual("GG") && !_12_code_b_corr_.IsEqual("HH") && !_12_code_b_corr_.IsEqual("II")
						&& !_12_code_b_corr_.IsEqual("TA") && !_12_code_b_corr_.IsEqual("TP") && !_12_code_b_corr_.IsEqual("TT"))
						&& !_12_code_b_corr_.IsEmpty(), "Please enter a valid code in Correct Information Box 12b Code B.",
				    nameof(_12_code_b_corr_));
			// Box 12c Code C - Corr
			ValidateTrue((!_12_code_c_corr_.IsEqual("A") && !_12_code_c_corr_.IsEqual("B") && !_12_code_c_corr_.IsEqual("C") && !_12_code_c_corr_.IsEqual("D") && !_12_code_c_corr_.IsEqual("E")
						&& !_12_code_c_corr_.IsEqual("F") && !_12_code_c_corr_.IsEqual("G") && !_12_code_c_corr_.IsEqual("H") && !_12_code_c_corr_.IsEqual("J") && !_12_code_c_corr_.IsEqual("K")
						&& !_12_code_c_corr_.IsEqual("L") && !_12_code_c_corr_.IsEqual("M") && !_12_code_c_corr_.IsEqual("N") && !_12_code_c_corr_.IsEqual("P") && !_12_code_c_corr_.IsEqual("Q")
						&& !_12_code_c_corr_.IsEqual("R") && !_12_code_c_corr_.IsEqual("S") && !_12_code_c_corr_.IsEqual("T") && !_12_code_c_corr_.IsEqual("V") && !_12_code_c_corr_.IsEqual("W")
						&& !_12_code_c_corr_.IsEqual("Y") && !_12_code_c_corr_.IsEqual("Z") && !_12_code_c_corr_.IsEqual("AA") && !_12_code_c_corr_.IsEqual("BB") && !_12_code_c_corr_.IsEqual("DD")
						&& !_12_code_c_corr_.IsEqual("EE") && !_12_code_c_corr_.IsEqual("FF") && !_12_code_c_corr_.IsEqual("GG") && !_12_code_c_corr_.IsEqual("HH") && !_12_code_c_corr_.IsEqual("II")
						&& !_12_code_c_corr_.IsEqual("TA") && !_12_code_c_corr_.IsEqual("TP") && !_12_code_c_corr_.IsEqual("TT"))
						&& !_12_code_c_corr_.IsEmpty(), "Please enter a valid code in Correct Information Box 12c Code C.",
				    nameof(_12_code_c_corr_));
			// Box 12d Code D - Corr
			ValidateTrue((!_12_code_d_corr_.IsEqual("A") && !_12_code_d_corr_.IsEqual("B") && !_12_code_d_corr_.IsEqual("C") && !_12_code_d_corr_.IsEqual("D") && !_12_code_d_corr_.IsEqual("E")
						&& !_12_code_d_corr_.IsEqual("F") && !_12_code_d_corr_.IsEqual("G") && !_12_code_d_corr_.IsEqual("H") && !_12_code_d_corr_.IsEqual("J") && !_12_code_d_corr_.IsEqual("K")
						&& !_12_code_d_corr_.IsEqual("L") && !_12_code_d_corr_.IsEqual("M") && !_12_code_d_corr_.IsEqual("N") && !_12_code_d_corr_.IsEqual("P") && !_12_code_d_corr_.IsEqual("Q")
						&& !_12_code_d_corr_.IsEqual("R") && !_12_code_d_corr_.IsEqual("S") && !_12_code_d_corr_.IsEqual("T") && !_12_code_d_corr_.IsEqual("V") && !_12_code_d_corr_.IsEqual("W")
						&& !_12_code_d_corr_.IsEqual("Y") && !_12_code_d_corr_.IsEqual("Z") && !_12_code_d_corr_.IsEqual("AA") && !_12_code_d_corr_.IsEqual("BB") && !_12_code_d_corr_.IsEqual("DD")
						&& !_12_code_d_corr_.IsEqual("EE") && !_12_code_d_corr_.IsEqual("FF") && !_12_code_d_corr_.IsEqual("GG") && !_12_code_d_corr_.IsEqual("HH") && !_12_code_d_corr_.IsEqual("II")
						&& !_12_code_d_corr_.IsEqual("TA") && !_12_code_d_corr_.IsEqual("TP") && !_12_code_d_corr_.IsEqual("TT"))
						&& !_12_code_d_corr_.IsEmpty(), "Please enter a valid code in Correct Information Box 12d Code D.",
				    nameof(_12_code_d_corr_));

			// Province codes valid
			ValidateTrue(((Employees_country_.IsMatch("CA")) && (!Employees_state_.IsEmpty()) && !Employees_state_.IsMatch("^(AB|BC|MB|NB|NL|NS|NT|NU|ON|PE|QC|SK|YT)$")),
						"Please enter a valid Canadian Province or Territory code in Employee Box 'State or province'.", 
							nameof(Employees_state_));
			}

			// All employers must enter a value
		
			ValidateTrue((Kind_of_Payer_Previous_.IsEmpty() || Kind_of_Payer_Corrected_.IsEmpty()), "Both Previously Reported and Correct Information Kind of Payer are required. You may enter the same value in each.", nameof(Kind_of_Payer_Previous_), nameof(Kind_of_Payer_Corrected_));
			// Kind of payer and kind of employer are required on both sides, whichever correction
			// type applies. The same code may be entered on both sides.
			ValidateTrue((Kind_of_Employer_Previous_.IsEmpty() || Kind_of_Employer_Corrected_.IsEmpty()), "Both Previously Reported and Correct Information Kind of Employer are required. You may enter the same value for each.", nameof(Kind_of_Employer_Previous_), nameof(Kind_of_Employer_Corrected_));
			// The previous code is flagged when it is present and unsupported. The corrected code
			// is checked the same way. The help text lists the accepted payer codes.
			ValidateTrue(!(Kind_of_Payer_Previous_.IsEmpty() || Kind_of_Payer_Previous_.IsSupportedPayerKind()) ||
					(!Kind_of_Payer_Corrected_.IsEmpty() && !Kind_of_Payer_Corrected_.IsSupportedPayerKind()), "Please enter a valid Previously Reported and Correct Information Kind of Payer. Enter only the single character code: A = 943 (Agricultural); H = Household Payer's; M = Military; Q = Medicare Government Emp.; X = Railroad (CT-1); F = 944 (Annual); or R = 941 (Regular). You may enter the same value in both fields.",
						nameof(Kind_of_Payer_Previous_), nameof(Kind_of_Payer_Corrected_));

			// This applies the same pattern to kind of employer. For example, previous Z is
			// flagged if IsSupportedEmployerKind rejects it. Two empty values are left to the
			// required rule above.
			ValidateTrue(!(Kind_of_Employer_Previous_.IsEmpty() || Kind_of_Employer_Previous_.IsSupportedEmployerKind()) ||
					(!Kind_of_Employer_Corrected_.IsEmpty() && !Kind_of_Employer_Corrected_.IsSupportedEmployerKind()), "Please enter a valid Previously Reported and Correct Information Kind of Employer. Enter only the single character code: F = Federal govt.; S = State/local non-501c; T = 501c non-govt; Y = State/local 501c; or N = None Apply. You may enter the same value in both fields.",
						nameof(Kind_of_Employer_Previous_), nameof(Kind_of_Employer_Corrected_));
			// If Q = Medicare Govt. employee in Box 'Previously Reported', then Q must be the value in Box 'Correct Information' 
			ValidateTrue((Kind_of_Payer_Previous_.IsEqual("Q") && !Kind_of_Payer_Corrected_.IsEqual("Q")),
						"If \\\"Q\\\" for Medicare govt. emp. is entered in Previously Reported field 'Kind of Payer', you cannot enter a different code in Correct Information field 'Kind of Payer'. Please contact your Employer Services Liaison Officer (ESLO) for assistance.", nameof(Kind_of_Payer_Previous_), nameof(Kind_of_Payer_Corrected_));

			// "Q" and "X" may not be added or removed by a correction: the previous and corrected
			// kinds must agree on each of them. The previous-side payer rules below rely on this.
			ValidateTrue((!Kind_of_Payer_Previous_.IsEqual("Q") && Kind_of_Payer_Corrected_.IsEqual("Q")),
						"If a value other than \\\"Q\\\" for Medicare govt. emp. is entered in Previously Reported field 'Kind of Payer', you cannot enter \\\"Q\\\" in Correct Information field 'Kind of Payer'. Please contact your Employer Services Liaison Officer (ESLO) for assistance.", nameof(Kind_of_Payer_Previous_), nameof(Kind_of_Payer_Corrected_));

			// This fires when previous X is paired with any other corrected value, empty included.
			ValidateTrue((Kind_of_Payer_Previous_.IsEqual("X") && !Kind_of_Payer_Corrected_.IsEqual("X")),
						"If \\\"X\\\" for CT-1 Railroad is entered in Previously Reported field 'Kind of Payer', you cannot enter a different code in Correct Information field 'Kind of Payer'. Please contact your Employer Services Liaison Officer (ESLO) for assistance.", nameof(Kind_of_Payer_Previous_), nameof(Kind_of_Payer_Corrected_));

			// This fires when the corrected kind is X but the previous kind is not, for example
			// empty previous with corrected X.
			ValidateTrue((!Kind_of_Payer_Previous_.IsEqual("X") && Kind_of_Payer_Corrected_.IsEqual("X")),
						"If a value other than \\\"X\\\" for CT-1 Railroad is entered in Previously Reported field 'Kind of Payer', you cannot enter \\\"X\\\" in Correct Information field 'Kind of Payer'. Please contact your Employer Services Liaison Officer (ESLO) for assistance.", nameof(Kind_of_Payer_Previous_), nameof(Kind_of_Payer_Corrected_));

			// With previous payer kind "Q", social security boxes 3, 4 and 7 must be blank on both
			// sides. Box 5 and box 6 stay allowed.
			ValidateTrue(Kind_of_Payer_Previous_.IsEqual("Q")
						&& (!Social_security_tips_corr_.IsEmpty() ||!Social_security_tips_prev_.IsEmpty()),
				    "When \\\"Q\\\" is entered in Previously Reported Box 'Kind of Payer', Previously Reported Box 7 'Social security tips' and Correct information Box 7 'Social security tips' must be blank.", nameof(Kind_of_Payer_Previous_), nameof(Social_security_tips_corr_), nameof(Social_security_tips_prev_));

			// This covers Box 3 under Q. It runs on both paths, while the rule requiring the Q
			// Medicare boxes runs only in type 1.
			ValidateTrue(Kind_of_Payer_Previous_.IsEqual("Q")
						&& (!Social_security_wages_corr_.IsEmpty() || !Social_security_wages_prev_.IsEmpty()),
				    "When \\\"Q\\\" is entered in Previously Reported Box 'Kind of Payer', Previously Reported Box 3 'Social security wages' and Correct information Box 3 'Social security wages' must be blank.", nameof(Kind_of_Payer_Previous_), nameof(Social_security_wages_corr_), nameof(Social_security_wages_prev_));

			// This covers Box 4 under Q. A value on either side fires, and both fields are named.
			ValidateTrue(Kind_of_Payer_Previous_.IsEqual("Q")
						&& (!Social_security_withheld_corr_.IsEmpty() || !Social_security_withheld_prev_.IsEmpty()),
				    "When \\\"Q\\\" is entered in Previously Reported Box 'Kind of Payer', Previously Reported Box 4 'Social security tax withheld' and Correct information Box 4 'Social security tax withheld' must be blank.", nameof(Kind_of_Payer_Previous_), nameof(Social_security_withheld_corr_), nameof(Social_security_withheld_prev_));

			// For "Q", this fires only when both Medicare pairs are positive and unchanged. It
			// does not fire if either box changes or any value is zero or empty.
			ValidateTrue(Kind_of_Payer_Previous_.IsEqual("Q")
						&& (Medicare_wages_corr_.IsGreaterThan(decimal.Zero)
						&& Medicare_tax_withheld_corr_.IsGreaterThan(decimal.Zero)
						&& Medicare_wages_prev_.IsGreaterThan(decimal.Zero)
						&& Medicare_tax_withheld_prev_.IsGreaterThan(decimal.Zero)
					    && Medicare_wages_corr_.IsEqual(Medicare_wages_prev_)
						&& Medicare_tax_withheld_corr_.IsEqual(Medicare_tax_withheld_prev_)),
				    "When \\\"Q\\\" is entered in Previously Reported Kind of Payer, a correction is required for Box 5 or Box 6.",  nameof(Kind_of_Payer_Previous_), nameof(Medicare_wages_corr_), nameof(Medicare_tax_withheld_corr_), nameof(Medicare_wages_prev_), nameof(Medicare_tax_withheld_prev_));

			// With previous payer kind "X", boxes 3 through 7 must be blank on both sides.
			ValidateTrue(Kind_of_Payer_Previous_.IsEqual("X")
						&& (!Social_security_tips_corr_.IsEmpty() || !Social_security_tips_prev_.IsEmpty()),
				    "When \\\"X\\\" is entered in Previously Reported Kind of Payer, Box 7 'Previously Reported Social security tips' and Box 7 'Correct information Social security tips' must be blank.", nameof(Kind_of_Payer_Previous_), nameof(Social_security_tips_corr_), nameof(Social_security_tips_prev_));

			// This covers Box 3 under X. A value on either side fires.
			ValidateTrue(Kind_of_Payer_Previous_.IsEqual("X")
						&& (!Social_security_wages_corr_.IsEmpty() || !Social_security_wages_prev_.IsEmpty()),
				    "When \\\"X\\\" is entered in Previously Reported Kind of Payer, Box 3 'Previously Reported Social security wages' and Box 3 'Correct information Social security wages' must be blank.", nameof(Kind_of_Payer_Previous_), nameof(Social_security_wages_corr_), nameof(Social_security_wages_prev_));

			// This covers Box 4 under X. It follows the same pattern as Box 3.
			ValidateTrue(Kind_of_Payer_Previous_.IsEqual("X")
						&& (!Social_security_withheld_corr_.IsEmpty() || !Social_security_withheld_prev_.IsEmpty()),
				    "When \\\"X\\\" is entered in Previously Reported Kind of Payer, Box 4 'Previously Reported Social security tax withheld' and Box 4 'Correct information Social security tax withheld' must be blank.", nameof(Kind_of_Payer_Previous_), nameof(Social_security_withheld_corr_), nameof(Social_security_withheld_prev_));

			// This covers Box 6 under X. Unlike Q, X also blanks the Medicare boxes.
			ValidateTrue(Kind_of_Payer_Previous_.IsEqual("X")
						&& (!Medicare_tax_withheld_corr_.IsEmpty() || !Medicare_tax_withheld_prev_.IsEmpty()),
				    "When \\\"X\\\" is entered in Previously Reported Kind of Payer, Box 6 'Previously Reported Medicare tax withheld' and Box 6 'Correct information Medicare tax withheld' must be blank.", nameof(Kind_of_Payer_Previous_), nameof(Medicare_tax_withheld_corr_), nameof(Medicare_tax_withheld_prev_));

			// This covers Box 5 under X. It is the last of the payer-kind blank rules.
			ValidateTrue(Kind_of_Payer_Previous_.IsEqual("X")
						&& (!Medicare_wages_corr_.IsEmpty() || !Medicare_wages_prev_.IsEmpty()),
				    "When \\\"X\\\" is entered in Previously Reported Kind of Payer, Box 5 'Previously Reported Medicare wages and tips' and Box 5 'Correct information Medicare wages and tips' must be blank.",  nameof(Kind_of_Payer_Previous_), nameof(Medicare_wages_corr_), nameof(Medicare_wages_prev_));

			// Employee's previously reported SSN
			ValidateTrue((!Employees_prev_SSN_.IsEmpty()) && (!Employees_prev_SSN_.IsMatch(@"^(\d{3}-\d{2}-\d{4}|\d{9})$")),
					"Field f 'Employee's previously reported SSN' must be in SSN (xxx-xx-xxxx) or Unknown (xxxxxxxxx) format.",
						nameof(Employees_prev_SSN_));

			// FV00034 & FV00095: Must be at most 20 characters
			ValidateTrue(!(Employees_prev_last_.IsEmpty()) && (Employees_prev_last_.Length > 20),
					"You can only enter up to 20 characters in Field g 'Employee's previously reported last name'.",
						nameof(Employees_prev_last_));

			// FV00033 & FV00097: Must be at most 15 characters
			ValidateTrue(!(Prev_Initiat_.IsEmpty()) && (Prev_Initiat_.Length > 15),
					"You can only enter up to 15 characters in Field g 'Employee's previously reported middle initial'.",
						nameof(Prev_Initiat_));

			// FV00032 & FV00096: Must be at most 15 characters
			ValidateTrue(!(Employees_prev_name_.IsEmpty()) && (Employees_prev_name_.Length > 15),
					"You can only enter up to 15 characters in Field g 'Employee's previously reported first name'.",
						nameof(Employees_prev_name_));

			// FV00021:
			ValidateTrue(Employers_contact_name_.IsEmpty(),
					"Employer contact name is required.",
						nameof(Employers_contact_name_));

			// FV00103:
			ValidateTrue(!(Employers_contact_name_.IsEmpty()) && (Employers_contact_name_.Length > 27),
					"Employer contact name must be 27 characters or less.",
						nameof(Employers_contact_name_));

			// FV00104: Contact name can not contain special chars other than space - . '
			ValidateTrue(!(Employers_contact_name_.IsEmpty()) && (!Employers_contact_name_.IsMatch("^[A-Za-z0-9- .']+$") || Employers_contact_name_.Contains("  ")),
					"Employer contact name may only contain letters (a-z), numbers (0-9), spaces, hyphens (-), periods (.), apostrophes ( ’ ).",
						nameof(Employers_contact_name_));

			// Email is required
			ValidateTrue((Employers_email_.IsEmpty()), "Employer contact email is required.",
					nameof(Employers_email_));

			// Email must be at most 40 characters
			ValidateTrue(!(Employers_email_.IsEmpty()) && (Employers_email_.Length > 40), "Employer contact email must be 40 characters or less.",
					nameof(Employers_email_));
 			}
    }
