/*
 * Checks one 2025 W-2C record against the form's filing rules. Each rule is reported through
 * ValidateTrue, which gets a condition that is true when the rule is broken, a message, and the
 * names of the properties to flag. FormValidation first collects the paired previous/correct boxes
 * into local tuple arrays so that repeated rules can run in loops. It then branches on
 * Corrected_SSN_: the type 2 branch requires a previous SSN or name and blank boxes, and the type
 * 1 branch checks formats, pairing, dollar limits and sums across boxes. After the branch, the
 * kind-of-payer, kind-of-employer, previous-name and email rules run for both types. The method
 * has no early return, so every rule on the chosen path is evaluated and one record can collect
 * many messages.
 */
using System.Linq;
using FireFormInterfaces;
using FireFormInterfaces.Forms2025;
using FireFormValidations;

namespace RalriTo.Forms2025
{
    public partial class W_2C : IW_2C, IId, IFormValidation, IFireFormPayer, IFireFormRecipient
    {
        // 2025 amounts: social security wage base and its largest tax, the household employer
        // minimum and the largest code FF amount.
        private const decimal SocialSecurityWageBase = 176100m;
        /// <summary>
        /// This equals the wage base times the 6.2% employee rate: 176,100 × 0.062 = 10,918.20.
        /// Both sides of box 4 are capped at this value unless they are zero.
        /// </summary>
        private const decimal SocialSecurityTaxMaximum = 10918.20m;
        /// <summary>
        /// This is the floor for boxes 3 plus 7, and for box 5, when the kind of payer is H. Each H
        /// rule skips a box that holds zero.
        /// </summary>
        private const decimal HouseholdWagesMinimum = 2800m;
        /// <summary>
        /// This caps a correct box 12 amount whose correct code is FF. Previous amounts with code
        /// FF are not capped.
        /// </summary>
        private const decimal CodeFFMaximum = 12800m;

        /// <summary>
        /// Every blank-box rule of a type 2 correction uses this message. In the literal, each \\\"
        /// becomes a backslash followed by a quote, so the message text itself contains escaped
        /// quotes around True.
        /// </summary>
        private const string OneCorrectionTypeMessage = "You can only make one type of correction: Type 1 to correct form fields or Type 2 to correct employee SSN and/or Name. Please remove \\\"True\\\" from field e. and values entered in field f and field(s) g to continue with a type 1 correction. Or, remove any values from previously reported and/or correct information fields 1 through 20 to continue with a type 2 correction.";
        /// <summary>
        /// The unchanged-amount rule and the unchanged box 12 slot rule both use this message, and
        /// each flags the previous and correct fields together.
        /// </summary>
        private const string NoChangeMessage = "The Correct Information value should not equal the Previously Reported value.";

        /// <summary>
        /// This lists 33 accepted codes, and each correct box 12 code is compared to them with
        /// IsEqual. Previous codes are never checked against this list, and a blank correct code is
        /// left to the pairing rules.
        /// </summary>
        private static readonly string[] Box12Codes = { "A", "B", "C", "D", "E", "F", "G", "H", "J", "K", "L", "M", "N", "P", "Q", "R", "S", "T", "V", "W", "Y", "Z", "AA", "BB", "DD", "EE", "FF", "GG", "HH", "II", "TA", "TP", "TT" };

        /// <summary>
        /// The form rules of the W-2C, the same as the 2026 form's with the 2025 amounts. Each
        /// condition describes the error. Corrected_SSN_ splits them: true is a type 2 correction
        /// (employee SSN or name), where every box must stay blank; otherwise a type 1 correction
        /// (amounts). The kind of payer/employer, previous-name and email rules apply to both.
        /// </summary>
        private void FormValidation()
        {
            // The amount boxes as previously reported and correct pairs, with the box number the
            // messages name. The first 17 are boxes 1 to 14.
            var amounts = new (decimal? prev, decimal? corr, string prevName, string corrName, string box)[]
            {
                (Wages_tips_prev_, Wages_tips_corr_, nameof(Wages_tips_prev_), nameof(Wages_tips_corr_), "1"),
                (Federal_tax_withheld_prev_, Federal_tax_withheld_corr_, nameof(Federal_tax_withheld_prev_), nameof(Federal_tax_withheld_corr_), "2"),
                (Social_security_wages_prev_, Social_security_wages_corr_, nameof(Social_security_wages_prev_), nameof(Social_security_wages_corr_), "3"),
                (Social_security_withheld_prev_, Social_security_withheld_corr_, nameof(Social_security_withheld_prev_), nameof(Social_security_withheld_corr_), "4"),
                (Medicare_wages_prev_, Medicare_wages_corr_, nameof(Medicare_wages_prev_), nameof(Medicare_wages_corr_), "5"),
                (Medicare_tax_withheld_prev_, Medicare_tax_withheld_corr_, nameof(Medicare_tax_withheld_prev_), nameof(Medicare_tax_withheld_corr_), "6"),
                (Social_security_tips_prev_, Social_security_tips_corr_, nameof(Social_security_tips_prev_), nameof(Social_security_tips_corr_), "7"),
                (Allocated_tips_prev_, Allocated_tips_corr_, nameof(Allocated_tips_prev_), nameof(Allocated_tips_corr_), "8"),
                (Dependent_care_prev_, Dependent_care_corr_, nameof(Dependent_care_prev_), nameof(Dependent_care_corr_), "10"),
                (Nonqualified_457_prev_, Nonqualified_457_corr_, nameof(Nonqualified_457_prev_), nameof(Nonqualified_457_corr_), "11"),
                (_12_prev_amt_a_, _12_corr_amt_a_, nameof(_12_prev_amt_a_), nameof(_12_corr_amt_a_), "12a"),
                (_12_prev_amt_b_, _12_corr_amt_b_, nameof(_12_prev_amt_b_), nameof(_12_corr_amt_b_), "12b"),
                (_12_prev_amt_c_, _12_corr_amt_c_, nameof(_12_prev_amt_c_), nameof(_12_corr_amt_c_), "12c"),
                (_12_prev_amt_d_, _12_corr_amt_d_, nameof(_12_prev_amt_d_), nameof(_12_corr_amt_d_), "12d"),
                (Other_amt_prev_a_, Other_amt_corr_a_, nameof(Other_amt_prev_a_), nameof(Other_amt_corr_a_), "14a"),
                (Other_amt_prev_b_, Other_amt_corr_b_, nameof(Other_amt_prev_b_), nameof(Other_amt_corr_b_), "14b"),
                (Other_amt_prev_c_, Other_amt_corr_c_, nameof(Other_amt_prev_c_), nameof(Other_amt_corr_c_), "14c"),
                (State_wages_tips_prev_a_, State_wages_tips_corr_a_, nameof(State_wages_tips_prev_a_), nameof(State_wages_tips_corr_a_), "16"),
                (State_wages_tips_prev_b_, State_wages_tips_corr_b_, nameof(State_wages_tips_prev_b_), nameof(State_wages_tips_corr_b_), "16"),
                (State_income_tax_prev_a_, State_income_tax_corr_a_, nameof(State_income_tax_prev_a_), nameof(State_income_tax_corr_a_), "17"),
                (State_income_tax_prev_b_, State_income_tax_corr_b_, nameof(State_income_tax_prev_b_), nameof(State_income_tax_corr_b_), "17"),
                (Local_wages_tips_prev_a_, Local_wages_tips_corr_a_, nameof(Local_wages_tips_prev_a_), nameof(Local_wages_tips_corr_a_), "18"),
                (Local_wages_tips_prev_b_, Local_wages_tips_corr_b_, nameof(Local_wages_tips_prev_b_), nameof(Local_wages_tips_corr_b_), "18"),
                (Local_income_tax_prev_a_, Local_income_tax_corr_a_, nameof(Local_income_tax_prev_a_), nameof(Local_income_tax_corr_a_), "19"),
                (Local_income_tax_prev_b_, Local_income_tax_corr_b_, nameof(Local_income_tax_prev_b_), nameof(Local_income_tax_corr_b_), "19"),
            };
            // Text pairs have no box label, so the rules that loop over them use messages that
            // name no box. The box 12 codes and box 14 descriptions also appear in box12 and
            // box14, where they are paired with their amounts.
            var texts = new (string prev, string corr, string prevName, string corrName)[]
            {
                (_12_code_a_prev_, _12_code_a_corr_, nameof(_12_code_a_prev_), nameof(_12_code_a_corr_)),
                (_12_code_b_prev_, _12_code_b_corr_, nameof(_12_code_b_prev_), nameof(_12_code_b_corr_)),
                (_12_code_c_prev_, _12_code_c_corr_, nameof(_12_code_c_prev_), nameof(_12_code_c_corr_)),
                (_12_code_d_prev_, _12_code_d_corr_, nameof(_12_code_d_prev_), nameof(_12_code_d_corr_)),
                (Other_prev_a_, Other_corr_a_, nameof(Other_prev_a_), nameof(Other_corr_a_)),
                (Other_prev_b_, Other_corr_b_, nameof(Other_prev_b_), nameof(Other_corr_b_)),
                (Other_prev_c_, Other_corr_c_, nameof(Other_prev_c_), nameof(Other_corr_c_)),
                (State_prev_a_, State_corr_a_, nameof(State_prev_a_), nameof(State_corr_a_)),
                (State_prev_b_, State_corr_b_, nameof(State_prev_b_), nameof(State_corr_b_)),
                (Employers_state_ID_prev_no_a_, Employers_state_ID_corr_no_a_, nameof(Employers_state_ID_prev_no_a_), nameof(Employers_state_ID_corr_no_a_)),
                (Employers_state_ID_prev_no_b_, Employers_state_ID_corr_no_b_, nameof(Employers_state_ID_prev_no_b_), nameof(Employers_state_ID_corr_no_b_)),
                (Locality_name_prev_a_, Locality_name_corr_a_, nameof(Locality_name_prev_a_), nameof(Locality_name_corr_a_)),
                (Locality_name_prev_b_, Locality_name_corr_b_, nameof(Locality_name_prev_b_), nameof(Locality_name_corr_b_)),
            };
            // Box 12 slots a to d: previous and correct code and amount, and the slot letter.
            var box12 = new (string prevCode, string corrCode, decimal? prevAmount, decimal? corrAmount, string prevCodeName, string corrCodeName, string prevAmountName, string corrAmountName, string slot)[]
            {
                (_12_code_a_prev_, _12_code_a_corr_, _12_prev_amt_a_, _12_corr_amt_a_, nameof(_12_code_a_prev_), nameof(_12_code_a_corr_), nameof(_12_prev_amt_a_), nameof(_12_corr_amt_a_), "a"),
                (_12_code_b_prev_, _12_code_b_corr_, _12_prev_amt_b_, _12_corr_amt_b_, nameof(_12_code_b_prev_), nameof(_12_code_b_corr_), nameof(_12_prev_amt_b_), nameof(_12_corr_amt_b_), "b"),
                (_12_code_c_prev_, _12_code_c_corr_, _12_prev_amt_c_, _12_corr_amt_c_, nameof(_12_code_c_prev_), nameof(_12_code_c_corr_), nameof(_12_prev_amt_c_), nameof(_12_corr_amt_c_), "c"),
                (_12_code_d_prev_, _12_code_d_corr_, _12_prev_amt_d_, _12_corr_amt_d_, nameof(_12_code_d_prev_), nameof(_12_code_d_corr_), nameof(_12_prev_amt_d_), nameof(_12_corr_amt_d_), "d"),
            };
            // Box 14 slots a to c: previous and correct description and amount.
            var box14 = new (string prevText, string corrText, decimal? prevAmount, decimal? corrAmount, string prevTextName, string corrTextName, string prevAmountName, string corrAmountName)[]
            {
                (Other_prev_a_, Other_corr_a_, Other_amt_prev_a_, Other_amt_corr_a_, nameof(Other_prev_a_), nameof(Other_corr_a_), nameof(Other_amt_prev_a_), nameof(Other_amt_corr_a_)),
                (Other_prev_b_, Other_corr_b_, Other_amt_prev_b_, Other_amt_corr_b_, nameof(Other_prev_b_), nameof(Other_corr_b_), nameof(Other_amt_prev_b_), nameof(Other_amt_corr_b_)),
                (Other_prev_c_, Other_corr_c_, Other_amt_prev_c_, Other_amt_corr_c_, nameof(Other_prev_c_), nameof(Other_corr_c_), nameof(Other_amt_prev_c_), nameof(Other_amt_corr_c_)),
            };

            // The nullable flag is compared with == true, so both null and false go to the type 1
            // branch. An unset field e therefore means a type 1 correction.
            if (Corrected_SSN_ == true)
            {
                // FV00023: A type 2 correction requires a previously reported SSN or name
                ValidateTrue(Employees_prev_SSN_.IsEmpty() && Employees_prev_name_.IsEmpty() && Prev_Initiat_.IsEmpty() && Employees_prev_last_.IsEmpty() && Prev_suff_.IsEmpty(),
                    "A value is required in field f and/or field(s) g when field e is \\\"True\\\". If you are not trying to make a type 2 correction, leave Box e blank or enter \\\"False\\\".",
                    nameof(Employees_prev_SSN_), nameof(Corrected_SSN_), nameof(Employees_prev_name_), nameof(Prev_Initiat_), nameof(Employees_prev_last_), nameof(Prev_suff_));
                // FV00024: a previous SSN of all zeros needs a previous name
                ValidateTrue(Employees_prev_SSN_.IsMatch("^000-00-0000|000000000$") && Employees_prev_name_.IsEmpty() && Employees_prev_last_.IsEmpty(),
                    "A value is required in field g 'Employee's previously reported first name' or Field g \\\"Employee’s previously reported last name\\\" when field f 'Employee's previously reported SSN' is all zero. If the original W-2 was filed with all zeros in employee SSN and without a name, then you must contact the SSA at 1-800-772-6270.",
                    nameof(Employees_prev_SSN_), nameof(Corrected_SSN_), nameof(Employees_prev_name_), nameof(Employees_prev_last_));
                // FV00025: the previous name must differ from the employee's name
                ValidateTrue((Employees_prev_name_ ?? "").ToLower().IsEqual((Employees_first_ ?? "").ToLower()) &&
                    (Prev_Initiat_ ?? "").ToLower().IsEqual((Initiat_ ?? "").ToLower()) &&
                    (Employees_prev_last_ ?? "").ToLower().IsEqual((Employees_last_ ?? "").ToLower()),
                    "At least one value entered into field(s) g for employee’s previously reported name must be different than its corresponding employee name field(s) when making a type 2 correction.",
                    nameof(Prev_Initiat_), nameof(Corrected_SSN_), nameof(Employees_prev_name_), nameof(Employees_prev_last_), nameof(Employees_first_), nameof(Initiat_), nameof(Employees_last_));
                // FV00026: the previous SSN must differ from the employee's SSN
                ValidateTrue((Employees_prev_SSN_ ?? "").IsEqual(Employees_SSN_ ?? ""),
                    "Field f 'Employee's previously reported SSN' must be different than field 'Employee's correct social security number (SSN)' when making type 2 corrections.",
                    nameof(Employees_prev_SSN_), nameof(Corrected_SSN_), nameof(Employees_SSN_));

                // FV00027-48: every box stays blank in a type 2 correction; a checkbox counts only
                // when it is true.
                foreach (var a in amounts)
                {
                    // All 25 amount entries are checked, including boxes 16 to 19, and each filled
                    // side gets its own message. For example, box 1 filled on both sides produces
                    // two messages, one per field.
                    ValidateTrue(!a.prev.IsEmpty(), OneCorrectionTypeMessage, a.prevName);
                    ValidateTrue(!a.corr.IsEmpty(), OneCorrectionTypeMessage, a.corrName);
                }
                // Box 12 codes, box 14 descriptions, states, state IDs and locality names must
                // also be blank in a type 2 correction, and each filled side is flagged
                // separately.
                foreach (var t in texts)
                {
                    ValidateTrue(!t.prev.IsEmpty(), OneCorrectionTypeMessage, t.prevName);
                    ValidateTrue(!t.corr.IsEmpty(), OneCorrectionTypeMessage, t.corrName);
                }
                // The six checkboxes are not in the amounts or texts arrays, so each one is tested
                // individually.
                ValidateTrue(Statutory_employee_prev_.IsTrue(), OneCorrectionTypeMessage, nameof(Statutory_employee_prev_));
                ValidateTrue(Statutory_employee_corr_.IsTrue(), OneCorrectionTypeMessage, nameof(Statutory_employee_corr_));
                ValidateTrue(Retirement_plan_prev_.IsTrue(), OneCorrectionTypeMessage, nameof(Retirement_plan_prev_));
                ValidateTrue(Retirement_plan_corr_.IsTrue(), OneCorrectionTypeMessage, nameof(Retirement_plan_corr_));
                ValidateTrue(Thirdparty_sick_pay_prev_.IsTrue(), OneCorrectionTypeMessage, nameof(Thirdparty_sick_pay_prev_));
                ValidateTrue(Thirdparty_sick_pay_corr_.IsTrue(), OneCorrectionTypeMessage, nameof(Thirdparty_sick_pay_corr_));
            }
            else
            {
                // FV00044: without a type 2 correction, fields f and g stay blank
                foreach (var (value, name) in new[] { (Employees_prev_SSN_, nameof(Employees_prev_SSN_)), (Employees_prev_name_, nameof(Employees_prev_name_)), (Employees_prev_last_, nameof(Employees_prev_last_)), (Prev_suff_, nameof(Prev_suff_)), (Prev_Initiat_, nameof(Prev_Initiat_)) })
                {
                    // Each of the five fields is flagged separately and always together with
                    // Corrected_SSN_. The user can resolve it either by clearing the field or by
                    // setting field e to true.
                    ValidateTrue(!value.IsEmpty(),
                        "Field f 'Employee's previously reported SSN' and fields g for employee's previously reported name must be blank if field e. 'Corrected SSN and/or name' is blank or \\\"False\\\". Please enter \\\"True\\\" in Field e. 'Corrected SSN and/or name' if you are trying to make a type 2 correction or remove the value(s) from fields f and/or g.",
                        name, nameof(Corrected_SSN_));
                }

                // An amount has an optional minus sign, up to 9 whole digits and up to 2 decimals;
                // a valid amount has no sign.
                foreach (var a in amounts)
                {
                    // For example, 1234567890 has ten whole digits and fails, producing the
                    // 11-character message. 123456789.12 passes, because its 9 whole digits and 2
                    // decimal digits are the 11 characters the message counts. A leading minus
                    // sign passes this check and is caught by the next loop.
                    ValidateTrue(!a.prev.IsEmpty() && !a.prev.IsMatch(@"^-?([0-9]{1,9}[.][0-9]{1,2}|[0-9]{1,9}|^$)$"), $"You can only enter up to 11 numeric characters in Box {a.box}.", a.prevName);
                    ValidateTrue(!a.corr.IsEmpty() && !a.corr.IsMatch(@"^-?([0-9]{1,9}[.][0-9]{1,2}|[0-9]{1,9}|^$)$"), $"You can only enter up to 11 numeric characters in Box {a.box}.", a.corrName);
                }
                foreach (var a in amounts)
                {
                    // This pattern allows no minus sign, so -25.00 passes the length check above
                    // but gets "Please enter a valid amount." here. 25 and 25.5 match; 25.505 does
                    // not.
                    ValidateTrue(!a.corr.IsEmpty() && !a.corr.IsMatch(@"^\d+(\.?\d{1,2})?$"), "Please enter a valid amount.", a.corrName);
                    // The previous side gets the same test, so a negative previously reported
                    // amount is flagged as well.
                    ValidateTrue(!a.prev.IsEmpty() && !a.prev.IsMatch(@"^\d+(\.?\d{1,2})?$"), "Please enter a valid amount.", a.prevName);
                }

                // At least one of boxes 1 to 14 needs both a Previously Reported and a Correct
                // Information value.
                var boxes1To14 = amounts.Take(17).ToArray();
                // This is true when none of the first 17 boxes has both sides filled, and the
                // message then flags all 17 previous fields. A record whose only filled pair is
                // box 16 still fails, because the state and local boxes come after the first 17
                // entries.
                ValidateTrue(boxes1To14.All(a => a.prev.IsEmpty() || a.corr.IsEmpty()),
                    "You are required to fill out at least one Previously Reported amount field and its associated Correct information amount field in boxes 1, 2, 3, 4, 5, 6, 7, 8, 10, 11, 12a, 12b, 12c, 12d, or 14.",
                    boxes1To14.Select(a => a.prevName).ToArray());

                // FV00054: Corrected social security withheld must be less than corrected wages
                ValidateTrue(!Social_security_withheld_corr_.IsEmpty() && !Social_security_withheld_corr_.IsZero() &&
                    (!Social_security_wages_corr_.IsEmpty() || !Social_security_tips_corr_.IsEmpty()) &&
                    !Social_security_withheld_corr_.IsLessThan(Social_security_wages_corr_, Social_security_tips_corr_),
                    "Amount in Correct Information Box 4 must be less than sum of Correction Information Box 3 and Correct Information Box 7.",
                    nameof(Social_security_withheld_corr_), nameof(Social_security_wages_corr_), nameof(Social_security_tips_corr_));

                // FV00247: Current amount must NOT equal Earlier amount. Boxes 5 and 6 are left to
                // the "Q" rule below when the previous kind of payer is "Q"; a box 12 amount may
                // stay when its code changes.
                foreach (var a in amounts.Where(a => !a.box.StartsWith("12")))
                {
                    // Box labels are compared as text, so this matches exactly boxes 5 and 6.
                    var medicare = a.box == "5" || a.box == "6";
                    // Equality is tested as "neither greater nor less". For example, box 1 with
                    // 500.00 on both sides gets NoChangeMessage on both fields, while 500.00 and
                    // 500.01 pass. Labels 16 to 19 each appear twice in amounts, so both state
                    // lines are checked.
                    ValidateTrue(!(medicare && Kind_of_Payer_Previous_.IsEqual("Q")) &&
                        !a.corr.IsEmpty() && !a.prev.IsEmpty() && !a.corr.IsGreaterThan(a.prev) && !a.corr.IsLessThan(a.prev),
                        NoChangeMessage, a.prevName, a.corrName);
                }
                foreach (var b in box12)
                {
                    // For example, slot a with code D and 1,000.00 on both sides is flagged on all
                    // four fields. Changing the correct code to E with the same amount passes. If
                    // any of the four values is blank, the rule is skipped.
                    ValidateTrue(!b.prevCode.IsEmpty() && !b.corrCode.IsEmpty() && !b.corrAmount.IsEmpty() && !b.prevAmount.IsEmpty() &&
                        b.prevCode.IsEqual(b.corrCode) && !b.corrAmount.IsGreaterThan(b.prevAmount) && !b.corrAmount.IsLessThan(b.prevAmount),
                        NoChangeMessage, b.corrCodeName, b.prevCodeName, b.corrAmountName, b.prevAmountName);
                }

                // Previously Reported and Correct Information values come in pairs.
                foreach (var a in amounts)
                    ValidateTrue(!a.corr.IsEmpty() && a.prev.IsEmpty(), "You must provide a Previously Reported value if you entered a corresponding Correct Information value.", a.prevName, a.corrName);
                // For text pairs, a correct state, state ID, locality name, box 12 code or box 14
                // description without its previous value is flagged on both fields.
                foreach (var t in texts)
                    ValidateTrue(!t.corr.IsEmpty() && t.prev.IsEmpty(), "You must provide a Previously Reported value if you entered a corresponding Correct Information value.", t.prevName, t.corrName);
                // This is the reverse direction. Across these four loops, a half-filled pair gets
                // exactly one message naming both of its fields.
                foreach (var a in amounts)
                    ValidateTrue(a.corr.IsEmpty() && !a.prev.IsEmpty(), "You must provide a Correct Information value if you entered a corresponding Previously Reported value.", a.prevName, a.corrName);
                foreach (var t in texts)
                    ValidateTrue(t.corr.IsEmpty() && !t.prev.IsEmpty(), "You must provide a Correct Information value if you entered a corresponding Previously Reported value.", t.prevName, t.corrName);

                // Box 12: a code needs an amount (zero allowed) and an amount needs a code; the
                // correct codes must differ, and only listed codes are accepted.
                foreach (var b in box12)
                {
                    // At slot level, a previous code needs its previous amount. Zero counts as an
                    // entered amount, as the message says.
                    ValidateTrue(!b.prevCode.IsEmpty() && b.prevAmount.IsEmpty(),
                        "An amount must be entered if a code is entered in its corresponding Previously Reported Box 12a, 12b, 12c, or 12d. A value of zero is allowed.",
                        b.prevCodeName, b.prevAmountName);
                    // The correct side is checked independently, so one slot can get a message for
                    // each side.
                    ValidateTrue(!b.corrCode.IsEmpty() && b.corrAmount.IsEmpty(),
                        "An amount must be entered if a code is entered in its corresponding Correct Information Box 12a, 12b, 12c, or 12d. A value of zero is allowed.",
                        b.corrCodeName, b.corrAmountName);
                }
                for (var i = 0; i < box12.Length; i++)
                {
                    // Each pair of slots is compared once because j starts after i, so four slots
                    // give six comparisons (a-b, a-c, a-d, b-c, b-d, c-d). For example, correct
                    // code D in slot a and in slot c flags both code fields.
                    for (var j = i + 1; j < box12.Length; j++)
                    {
                        // Only slot i is tested for empty, so two blank slots are skipped rather
                        // than treated as duplicates.
                        ValidateTrue(!box12[i].corrCode.IsEmpty() && box12[i].corrCode.IsEqual(box12[j].corrCode),
                            "The codes in Correct Information Boxes 12a, 12b, 12c, and 12d must be unique.",
                            box12[i].corrCodeName, box12[j].corrCodeName);
                    }
                }

                // Following the message, the comparison uses the sum of boxes 3 and 7. For
                // example, 170,000.00 plus 6,200.00 is 176,200.00, which is over 176,100.00 and
                // gets the message; a sum of exactly 176,100.00 passes.
                ValidateTrue(((decimal?)SocialSecurityWageBase).IsLessThan(Social_security_wages_corr_, Social_security_tips_corr_),
                    "The sum of Correct Information Box 3 and Correct Information Box 7 must not be greater than $176,100.00.",
                    nameof(Social_security_wages_corr_), nameof(Social_security_tips_corr_));
                // The previous side has the same cap, so a previously reported sum above the wage
                // base is rejected too.
                ValidateTrue(((decimal?)SocialSecurityWageBase).IsLessThan(Social_security_wages_prev_, Social_security_tips_prev_),
                    "The sum of Previously Reported Box 3 and Previously Reported Box 7 must not be greater than $176,100.00",
                    nameof(Social_security_wages_prev_), nameof(Social_security_tips_prev_));
                // Zero is exempt. 10,918.21 is flagged and 10,918.20 passes.
                ValidateTrue(!Social_security_withheld_corr_.IsZero() && Social_security_withheld_corr_.IsGreaterThan(SocialSecurityTaxMaximum),
                    "Correct Information Social Security Tax withheld (Box 4) cannot exceed $10,918.20.",
                    nameof(Social_security_withheld_corr_));
                // The previous box 4 has the same cap, and zero is exempt here as well.
                ValidateTrue(!Social_security_withheld_prev_.IsZero() && Social_security_withheld_prev_.IsGreaterThan(SocialSecurityTaxMaximum),
                    "Previously Reported Social Security Tax withheld (Box 4) cannot exceed $10,918.20.",
                    nameof(Social_security_withheld_prev_));

                foreach (var b in box12)
                {
                    // This is the converse of the code-needs-amount rules above: an amount without
                    // its code. With both rules in place, a slot's code and amount on each side
                    // are either both filled or both blank.
                    ValidateTrue(b.prevCode.IsEmpty() && !b.prevAmount.IsEmpty(),
                        "A code must be entered if an amount is entered in its corresponding Previously Reported Box 12a, 12b, 12c, or 12d.",
                        b.prevCodeName, b.prevAmountName);
                    // The correct side is checked separately, so a slot with amounts but no codes
                    // on both sides gets two messages.
                    ValidateTrue(b.corrCode.IsEmpty() && !b.corrAmount.IsEmpty(),
                        "A code must be entered if an amount is entered in its corresponding Correct Information Box 12a, 12b, 12c, or 12d.",
                        b.corrCodeName, b.corrAmountName);
                }

                // H-Rule: household employer minimums for social security and Medicare wages; a
                // zero box is exempt.
                const string householdMessage = "If Kind of Payer is Household Employer, then the sum of Correct Information Boxes 3 and 7 cannot be less than the current year minimum of $2,800.00 unless you enter 0.";
                // This applies when boxes 3 and 7 are both nonzero and not negative. For example,
                // wages of 2,000.00 and tips of 500.00 sum to 2,500.00, which is below 2,800.00,
                // so both boxes and the kind of payer are flagged.
                ValidateTrue(Kind_of_Payer_Corrected_.IsEqual("H") && !Social_security_wages_corr_.IsZero() && !Social_security_tips_corr_.IsZero() &&
                    Social_security_wages_corr_.IsGreaterThanOrEqualTo(0) && Social_security_tips_corr_.IsGreaterThanOrEqualTo(0) &&
                    ((decimal?)HouseholdWagesMinimum).IsGreaterThan(Social_security_wages_corr_, Social_security_tips_corr_),
                    householdMessage, nameof(Social_security_wages_corr_), nameof(Social_security_tips_corr_), nameof(Kind_of_Payer_Corrected_));
                // This covers box 3 alone when box 7 is zero or blank: wages of 2,000.00 are
                // flagged, 2,800.00 passes, and 0 is exempt.
                ValidateTrue(Kind_of_Payer_Corrected_.IsEqual("H") && !Social_security_wages_corr_.IsZero() &&
                    (Social_security_tips_corr_.IsZero() || Social_security_tips_corr_.IsEmpty()) &&
                    ((decimal?)HouseholdWagesMinimum).IsGreaterThan(Social_security_wages_corr_),
                    householdMessage, nameof(Social_security_wages_corr_), nameof(Social_security_tips_corr_), nameof(Kind_of_Payer_Corrected_));
                // This is the mirror case: box 7 alone when box 3 is zero or blank.
                ValidateTrue(Kind_of_Payer_Corrected_.IsEqual("H") && !Social_security_tips_corr_.IsZero() &&
                    (Social_security_wages_corr_.IsZero() || Social_security_wages_corr_.IsEmpty()) &&
                    ((decimal?)HouseholdWagesMinimum).IsGreaterThan(Social_security_tips_corr_),
                    householdMessage, nameof(Social_security_wages_corr_), nameof(Social_security_tips_corr_), nameof(Kind_of_Payer_Corrected_));
                // Box 5 is checked on its own against the same floor, using the correct side and
                // the corrected kind of payer.
                ValidateTrue(Kind_of_Payer_Corrected_.IsEqual("H") && !Medicare_wages_corr_.IsZero() && Medicare_wages_corr_.IsLessThan(HouseholdWagesMinimum),
                    "If Kind of Payer is Household Employer, then Correct Information Box 5 Medicare Wages cannot be less than the current year minimum of $2,800.00, unless you enter 0.",
                    nameof(Medicare_wages_corr_), nameof(Kind_of_Payer_Corrected_));
                // The previous box 5 is tied to the previous kind of payer, so changing away from
                // H on the correct side does not remove this rule.
                ValidateTrue(Kind_of_Payer_Previous_.IsEqual("H") && !Medicare_wages_prev_.IsZero() && Medicare_wages_prev_.IsLessThan(HouseholdWagesMinimum),
                    "If Kind of Payer is Household Employer, then Previously Reported Box 5 Medicare Wages cannot be less than the current year minimum of $2,800.00, unless you enter 0.",
                    nameof(Medicare_wages_prev_), nameof(Kind_of_Payer_Previous_));

                // This fires when the previous payer is Q and any of previous box 5, previous box
                // 6, correct box 5 or correct box 6 is blank. Under Q, all four values must be
                // present.
                ValidateTrue((!(!Medicare_wages_prev_.IsEmpty() && !Medicare_tax_withheld_prev_.IsEmpty() && !Medicare_wages_corr_.IsEmpty()) || Medicare_tax_withheld_corr_.IsEmpty()) &&
                    Kind_of_Payer_Previous_.IsEqual("Q"),
                    "When \\\"Q\\\" is entered in Previously Reported Kind of Payer, Previously Reported and Correct Information Box 5 and 6 are required.",
                    nameof(Medicare_wages_prev_), nameof(Medicare_tax_withheld_prev_), nameof(Medicare_wages_corr_), nameof(Medicare_tax_withheld_corr_), nameof(Kind_of_Payer_Previous_));

                // Box 5 is at least box 3 plus box 7 on the same side.
                ValidateTrue(!Medicare_wages_corr_.IsEmpty() && Medicare_wages_corr_.IsLessThan(Social_security_wages_corr_, Social_security_tips_corr_),
                    "Amount in Correct Information Box 5 must be greater than or equal to the sum of Correct Information Box 7 and Box 3.",
                    nameof(Medicare_wages_corr_), nameof(Social_security_wages_corr_), nameof(Social_security_tips_corr_));
                // For example, a previous box 3 of 50,000.00 and box 7 of 1,000.00 require a
                // previous box 5 of at least 51,000.00, so 50,500.00 is flagged. A blank box 5
                // skips the rule.
                ValidateTrue(!Medicare_wages_prev_.IsEmpty() && Medicare_wages_prev_.IsLessThan(Social_security_wages_prev_, Social_security_tips_prev_),
                    "Amount in Previously Reported Box 5 must be greater than or equal to the sum of Previously Reported Box 7 and Box 3.",
                    nameof(Medicare_wages_prev_), nameof(Social_security_wages_prev_), nameof(Social_security_tips_prev_));

                foreach (var b in box12)
                {
                    // This is checked per slot on the correct side only: FF with 12,800.01 is
                    // flagged and 12,800.00 passes.
                    ValidateTrue(b.corrCode.IsEqual("FF") && b.corrAmount.IsGreaterThan(CodeFFMaximum),
                        "The maximum amount in Box 12 cannot exceed $12,800.00 when code FF is selected.",
                        b.corrCodeName, b.corrAmountName);
                }

                // Box 2 is at most box 1 plus boxes 14 a to c.
                ValidateTrue(!Federal_tax_withheld_corr_.IsZero() && (!Wages_tips_corr_.IsEmpty() || !Other_amt_corr_a_.IsEmpty() || !Other_amt_corr_b_.IsEmpty() || !Other_amt_corr_c_.IsEmpty()) &&
                    Federal_tax_withheld_corr_.IsGreaterThan(Wages_tips_corr_, Other_amt_corr_a_, Other_amt_corr_b_, Other_amt_corr_c_),
                    "Amount in Correct Information Box 2 must be less than or equal to sum of Correct Information Box 1 and Correct Information Boxes 14 Other amount A, B, C.",
                    nameof(Wages_tips_corr_), nameof(Other_amt_corr_a_), nameof(Other_amt_corr_b_), nameof(Other_amt_corr_c_), nameof(Federal_tax_withheld_corr_));

                // This produces the box 4 versus box 3 plus box 7 message under narrower
                // conditions: correct box 4 above zero, box 3 or box 7 above zero, and box 4 not
                // below their sum.
                ValidateTrue(!Social_security_withheld_corr_.IsZero() && Social_security_withheld_corr_.IsGreaterThan(decimal.Zero) &&
                    (!Social_security_withheld_corr_.IsEmpty() || !Social_security_tips_corr_.IsEmpty()) &&
                    (Social_security_wages_corr_.IsGreaterThan(decimal.Zero) || Social_security_tips_corr_.IsGreaterThan(decimal.Zero)) &&
                    !Social_security_withheld_corr_.IsLessThan(Social_security_wages_corr_, Social_security_tips_corr_),
                    "Amount in Correct Information Box 4 must be less than sum of Correction Information Box 3 and Correct Information Box 7.",
                    nameof(Social_security_withheld_corr_), nameof(Social_security_wages_corr_), nameof(Social_security_tips_corr_));

                // Box 6 is below box 5; with box 5 blank or zero, box 6 is blank or zero too.
                ValidateTrue(!(Medicare_tax_withheld_corr_.IsZero() || Medicare_wages_corr_.IsZero() || Medicare_wages_corr_.IsEmpty() || !Medicare_tax_withheld_corr_.IsGreaterThanOrEqualTo(Medicare_wages_corr_)) ||
                    (!Medicare_tax_withheld_corr_.IsZero() && Medicare_wages_corr_.IsZero() && Medicare_tax_withheld_corr_.IsGreaterThanOrEqualTo(Medicare_wages_corr_)),
                    "Amount in Correct Information Box 6 must be less than amount in Correct Information Box 5. if Medicare wages and tips (Box 5) is blank or zero, then Medicare tax withheld (Box 6) must also be blank or zero.",
                    nameof(Medicare_wages_corr_), nameof(Medicare_tax_withheld_corr_));

                // Box 4 is below box 3.
                ValidateTrue((!Social_security_withheld_corr_.IsZero() || !Social_security_wages_corr_.IsZero()) && (!Social_security_withheld_corr_.IsEmpty() || !Social_security_wages_corr_.IsEmpty()) &&
                    (Social_security_withheld_corr_.IsZero() || !Social_security_wages_corr_.IsEmpty()) &&
                    (!Social_security_withheld_corr_.IsEmpty() || !Social_security_wages_corr_.IsZero()) &&
                    Social_security_withheld_corr_.IsGreaterThanOrEqualTo(Social_security_wages_corr_),
                    "Amount in Correct Information Box 4 must be less than amount in Correction Information Box 3.",
                    nameof(Social_security_wages_corr_), nameof(Social_security_withheld_corr_));

                // Box 14: descriptions of up to 16 characters, each with its amount.
                foreach (var o in box14)
                {
                    // Length is tested only when the description is filled. "Health insurance" has
                    // 16 characters and passes; "Health insurances" has 17 and is flagged.
                    ValidateTrue(!o.corrText.IsEmpty() && o.corrText.Length > 16, "You can only enter up to 16 characters.", o.corrTextName);
                    // The previous description has the same 16-character limit and is checked
                    // separately.
                    ValidateTrue(!o.prevText.IsEmpty() && o.prevText.Length > 16, "You can only enter up to 16 characters.", o.prevTextName);
                }
                foreach (var o in box14)
                {
                    // For each slot and side, a description without an amount is flagged first,
                    // then an amount without a description, so one slot can get up to four
                    // messages.
                    ValidateTrue(!o.prevText.IsEmpty() && o.prevAmount.IsEmpty(), "A corresponding value must be entered if a description is entered in Box 14 Other A, 14 Other B, or 14 Other C.", o.prevTextName, o.prevAmountName);
                    ValidateTrue(!o.corrText.IsEmpty() && o.corrAmount.IsEmpty(), "A corresponding value must be entered if a description is entered in Box 14 Other A, 14 Other B, or 14 Other C.", o.corrTextName, o.corrAmountName);
                    ValidateTrue(o.prevText.IsEmpty() && !o.prevAmount.IsEmpty(), "A corresponding description must be entered if a value is entered in Box 14 Other Amount A, 14 Other Amount B, or 14 Other Amount C.", o.prevTextName, o.prevAmountName);
                    ValidateTrue(o.corrText.IsEmpty() && !o.corrAmount.IsEmpty(), "A corresponding description must be entered if a value is entered in Box 14 Other Amount A, 14 Other Amount B, or 14 Other Amount C.", o.corrTextName, o.corrAmountName);
                }

                // Employer's Federal EIN
                ValidateTrue(!(Employers_FED_EIN_.IsEmpty() || Employers_FED_EIN_.IsMatch(@"^(?!00|07|08|09|17|18|19|28|29|49|69|70|78|79|89|12-3456789|98-7654321|00-0000000|11-1111111|22-2222222|33-3333333|44-4444444|55-5555555|66-6666666|77-7777777|88-8888888|99-9999999)([0-9]{2}-[0-9]{7})$")),
                    "Box 'Employer identification number (EIN)' must be a valid EIN.",
                    nameof(Employers_FED_EIN_));

                // State codes valid, and no state entered twice
                foreach (var (value, name) in new[] { (State_prev_a_, nameof(State_prev_a_)), (State_corr_a_, nameof(State_corr_a_)), (State_prev_b_, nameof(State_prev_b_)), (State_corr_b_, nameof(State_corr_b_)) })
                {
                    // Each filled state field is checked on its own with IsValidState, and blank
                    // ones are skipped.
                    ValidateTrue(!value.IsEmpty() && !value.IsValidState(), "Please enter a valid State Code.", name);
                }
                ValidateTrue(!State_prev_a_.IsEmpty() && !State_prev_b_.IsEmpty() && !State_corr_a_.IsEmpty() && !State_corr_b_.IsEmpty() &&
                    State_prev_a_.IsEqual(State_prev_b_) && State_prev_a_.IsEqual(State_corr_a_) && State_prev_a_.IsEqual(State_corr_b_),
                    "You cannot enter the same state twice.",
                    nameof(State_prev_a_), nameof(State_prev_b_), nameof(State_corr_a_), nameof(State_corr_b_));

                foreach (var b in box12)
                {
                    // Only correct codes are checked. For example, code X in slot b produces
                    // "Please enter a valid code in Correct Information Box 12b Code B.", which
                    // uses the slot letter once as it is and once in upper case.
                    ValidateTrue(!Box12Codes.Any(code => b.corrCode.IsEqual(code)) && !b.corrCode.IsEmpty(),
                        $"Please enter a valid code in Correct Information Box 12{b.slot} Code {b.slot.ToUpper()}.",
                        b.corrCodeName);
                }

                // Province codes valid
                ValidateTrue(Employees_country_.IsMatch("CA") && !Employees_state_.IsEmpty() && !Employees_state_.IsMatch("^(AB|BC|MB|NB|NL|NS|NT|NU|ON|PE|QC|SK|YT)$"),
                    "Please enter a valid Canadian Province or Territory code in Employee Box 'State or province'.",
                    nameof(Employees_state_));
            }

            // All employers must enter a value
            ValidateTrue(Kind_of_Payer_Previous_.IsEmpty() || Kind_of_Payer_Corrected_.IsEmpty(), "Both Previously Reported and Correct Information Kind of Payer are required. You may enter the same value in each.", nameof(Kind_of_Payer_Previous_), nameof(Kind_of_Payer_Corrected_));
            // From here on, the rules run for both correction types. If either side of kind of
            // employer is blank, both fields are flagged; the same value on both sides is
            // accepted.
            ValidateTrue(Kind_of_Employer_Previous_.IsEmpty() || Kind_of_Employer_Corrected_.IsEmpty(), "Both Previously Reported and Correct Information Kind of Employer are required. You may enter the same value for each.", nameof(Kind_of_Employer_Previous_), nameof(Kind_of_Employer_Corrected_));
            // !(blank || supported) means the field is filled with an unsupported code. A blank
            // side is left to the required-value rules above, and an unsupported code on either
            // side flags both fields.
            ValidateTrue(!(Kind_of_Payer_Previous_.IsEmpty() || Kind_of_Payer_Previous_.IsSupportedPayerKind()) ||
                (!Kind_of_Payer_Corrected_.IsEmpty() && !Kind_of_Payer_Corrected_.IsSupportedPayerKind()),
                "Please enter a valid Previously Reported and Correct Information Kind of Payer. Enter only the single character code: A = 943 (Agricultural); H = Household Payer's; M = Military; Q = Medicare Government Emp.; X = Railroad (CT-1); F = 944 (Annual); or R = 941 (Regular). You may enter the same value in both fields.",
                nameof(Kind_of_Payer_Previous_), nameof(Kind_of_Payer_Corrected_));
            // Kind of employer follows the same pattern, using IsSupportedEmployerKind.
            ValidateTrue(!(Kind_of_Employer_Previous_.IsEmpty() || Kind_of_Employer_Previous_.IsSupportedEmployerKind()) ||
                (!Kind_of_Employer_Corrected_.IsEmpty() && !Kind_of_Employer_Corrected_.IsSupportedEmployerKind()),
                "Please enter a valid Previously Reported and Correct Information Kind of Employer. Enter only the single character code: F = Federal govt.; S = State/local non-501c; T = 501c non-govt; Y = State/local 501c; or N = None Apply. You may enter the same value in both fields.",
                nameof(Kind_of_Employer_Previous_), nameof(Kind_of_Employer_Corrected_));

            // "Q" and "X" can be neither added nor removed by a correction.
            ValidateTrue(Kind_of_Payer_Previous_.IsEqual("Q") && !Kind_of_Payer_Corrected_.IsEqual("Q"),
                "If \\\"Q\\\" for Medicare govt. emp. is entered in Previously Reported field 'Kind of Payer', you cannot enter a different code in Correct Information field 'Kind of Payer'. Please contact your Employer Services Liaison Officer (ESLO) for assistance.", nameof(Kind_of_Payer_Previous_), nameof(Kind_of_Payer_Corrected_));
            // Together with the rule above, this requires Q on both sides or on neither. Previous
            // R with correct Q is flagged here, and previous Q with correct R is flagged above.
            ValidateTrue(!Kind_of_Payer_Previous_.IsEqual("Q") && Kind_of_Payer_Corrected_.IsEqual("Q"),
                "If a value other than \\\"Q\\\" for Medicare govt. emp. is entered in Previously Reported field 'Kind of Payer', you cannot enter \\\"Q\\\" in Correct Information field 'Kind of Payer'. Please contact your Employer Services Liaison Officer (ESLO) for assistance.", nameof(Kind_of_Payer_Previous_), nameof(Kind_of_Payer_Corrected_));
            // X has the same two-way lock: it cannot be removed by the correction.
            ValidateTrue(Kind_of_Payer_Previous_.IsEqual("X") && !Kind_of_Payer_Corrected_.IsEqual("X"),
                "If \\\"X\\\" for CT-1 Railroad is entered in Previously Reported field 'Kind of Payer', you cannot enter a different code in Correct Information field 'Kind of Payer'. Please contact your Employer Services Liaison Officer (ESLO) for assistance.", nameof(Kind_of_Payer_Previous_), nameof(Kind_of_Payer_Corrected_));
            // X also cannot be added: previous R with correct X is flagged here.
            ValidateTrue(!Kind_of_Payer_Previous_.IsEqual("X") && Kind_of_Payer_Corrected_.IsEqual("X"),
                "If a value other than \\\"X\\\" for CT-1 Railroad is entered in Previously Reported field 'Kind of Payer', you cannot enter \\\"X\\\" in Correct Information field 'Kind of Payer'. Please contact your Employer Services Liaison Officer (ESLO) for assistance.", nameof(Kind_of_Payer_Previous_), nameof(Kind_of_Payer_Corrected_));

            // With "Q", boxes 3, 4 and 7 stay blank on both sides and box 5 or 6 changes.
            ValidateTrue(Kind_of_Payer_Previous_.IsEqual("Q") && (!Social_security_tips_corr_.IsEmpty() || !Social_security_tips_prev_.IsEmpty()),
                "When \\\"Q\\\" is entered in Previously Reported Box 'Kind of Payer', Previously Reported Box 7 'Social security tips' and Correct information Box 7 'Social security tips' must be blank.", nameof(Kind_of_Payer_Previous_), nameof(Social_security_tips_corr_), nameof(Social_security_tips_prev_));
            // Each Q blank-box rule flags both sides of one box together with the previous kind of
            // payer, whichever side is filled.
            ValidateTrue(Kind_of_Payer_Previous_.IsEqual("Q") && (!Social_security_wages_corr_.IsEmpty() || !Social_security_wages_prev_.IsEmpty()),
                "When \\\"Q\\\" is entered in Previously Reported Box 'Kind of Payer', Previously Reported Box 3 'Social security wages' and Correct information Box 3 'Social security wages' must be blank.", nameof(Kind_of_Payer_Previous_), nameof(Social_security_wages_corr_), nameof(Social_security_wages_prev_));
            ValidateTrue(Kind_of_Payer_Previous_.IsEqual("Q") && (!Social_security_withheld_corr_.IsEmpty() || !Social_security_withheld_prev_.IsEmpty()),
                "When \\\"Q\\\" is entered in Previously Reported Box 'Kind of Payer', Previously Reported Box 4 'Social security tax withheld' and Correct information Box 4 'Social security tax withheld' must be blank.", nameof(Kind_of_Payer_Previous_), nameof(Social_security_withheld_corr_), nameof(Social_security_withheld_prev_));
            // This fires only when all four box 5 and box 6 values are above zero and both pairs
            // are equal. For example, box 5 of 40,000.00 and box 6 of 580.00 on both sides is
            // flagged, while changing either correct value passes. A zero or blank value skips the
            // rule.
            ValidateTrue(Kind_of_Payer_Previous_.IsEqual("Q") &&
                Medicare_wages_corr_.IsGreaterThan(decimal.Zero) && Medicare_tax_withheld_corr_.IsGreaterThan(decimal.Zero) &&
                Medicare_wages_prev_.IsGreaterThan(decimal.Zero) && Medicare_tax_withheld_prev_.IsGreaterThan(decimal.Zero) &&
                Medicare_wages_corr_.IsEqual(Medicare_wages_prev_) && Medicare_tax_withheld_corr_.IsEqual(Medicare_tax_withheld_prev_),
                "When \\\"Q\\\" is entered in Previously Reported Kind of Payer, a correction is required for Box 5 or Box 6.", nameof(Kind_of_Payer_Previous_), nameof(Medicare_wages_corr_), nameof(Medicare_tax_withheld_corr_), nameof(Medicare_wages_prev_), nameof(Medicare_tax_withheld_prev_));

            // With "X", boxes 3 to 7 stay blank on both sides.
            ValidateTrue(Kind_of_Payer_Previous_.IsEqual("X") && (!Social_security_tips_corr_.IsEmpty() || !Social_security_tips_prev_.IsEmpty()),
                "When \\\"X\\\" is entered in Previously Reported Kind of Payer, Box 7 'Previously Reported Social security tips' and Box 7 'Correct information Social security tips' must be blank.", nameof(Kind_of_Payer_Previous_), nameof(Social_security_tips_corr_), nameof(Social_security_tips_prev_));
            // Under X, each rule names both sides of one box and the previous kind of payer, and a
            // filled value on either side triggers it.
            ValidateTrue(Kind_of_Payer_Previous_.IsEqual("X") && (!Social_security_wages_corr_.IsEmpty() || !Social_security_wages_prev_.IsEmpty()),
                "When \\\"X\\\" is entered in Previously Reported Kind of Payer, Box 3 'Previously Reported Social security wages' and Box 3 'Correct information Social security wages' must be blank.", nameof(Kind_of_Payer_Previous_), nameof(Social_security_wages_corr_), nameof(Social_security_wages_prev_));
            // X clears box 4 on both sides, the same as Q does.
            ValidateTrue(Kind_of_Payer_Previous_.IsEqual("X") && (!Social_security_withheld_corr_.IsEmpty() || !Social_security_withheld_prev_.IsEmpty()),
                "When \\\"X\\\" is entered in Previously Reported Kind of Payer, Box 4 'Previously Reported Social security tax withheld' and Box 4 'Correct information Social security tax withheld' must be blank.", nameof(Kind_of_Payer_Previous_), nameof(Social_security_withheld_corr_), nameof(Social_security_withheld_prev_));
            // Box 6 must be blank under X, although under Q it is required.
            ValidateTrue(Kind_of_Payer_Previous_.IsEqual("X") && (!Medicare_tax_withheld_corr_.IsEmpty() || !Medicare_tax_withheld_prev_.IsEmpty()),
                "When \\\"X\\\" is entered in Previously Reported Kind of Payer, Box 6 'Previously Reported Medicare tax withheld' and Box 6 'Correct information Medicare tax withheld' must be blank.", nameof(Kind_of_Payer_Previous_), nameof(Medicare_tax_withheld_corr_), nameof(Medicare_tax_withheld_prev_));
            // Box 5 must be blank under X, although under Q it is required.
            ValidateTrue(Kind_of_Payer_Previous_.IsEqual("X") && (!Medicare_wages_corr_.IsEmpty() || !Medicare_wages_prev_.IsEmpty()),
                "When \\\"X\\\" is entered in Previously Reported Kind of Payer, Box 5 'Previously Reported Medicare wages and tips' and Box 5 'Correct information Medicare wages and tips' must be blank.", nameof(Kind_of_Payer_Previous_), nameof(Medicare_wages_corr_), nameof(Medicare_wages_prev_));

            // Employee's previously reported SSN and name
            ValidateTrue(!Employees_prev_SSN_.IsEmpty() && !Employees_prev_SSN_.IsMatch(@"^(\d{3}-\d{2}-\d{4}|\d{9})$"),
                "Field f 'Employee's previously reported SSN' must be in SSN (xxx-xx-xxxx) or Unknown (xxxxxxxxx) format.",
                nameof(Employees_prev_SSN_));
            // These length limits apply to both types, even though the type 1 branch already
            // requires these fields to be blank. In a type 1 record, a value that is too long gets
            // both messages.
            ValidateTrue(!Employees_prev_last_.IsEmpty() && Employees_prev_last_.Length > 20,
                "You can only enter up to 20 characters in Field g 'Employee's previously reported last name'.",
                nameof(Employees_prev_last_));
            // The previous middle initial allows 15 characters, the same as the previous first
            // name below.
            ValidateTrue(!Prev_Initiat_.IsEmpty() && Prev_Initiat_.Length > 15,
                "You can only enter up to 15 characters in Field g 'Employee's previously reported middle initial'.",
                nameof(Prev_Initiat_));
            // A previous first name of 16 characters is flagged; 15 characters pass.
            ValidateTrue(!Employees_prev_name_.IsEmpty() && Employees_prev_name_.Length > 15,
                "You can only enter up to 15 characters in Field g 'Employee's previously reported first name'.",
                nameof(Employees_prev_name_));

            // Employer email is required and at most 40 characters
            ValidateTrue(Employers_email_.IsEmpty(), "Employer contact email is required.",
                nameof(Employers_email_));
            // The empty check means a blank email gets only the "required" message above. An email
            // of 41 characters or more is flagged.
            ValidateTrue(!Employers_email_.IsEmpty() && Employers_email_.Length > 40, "Employer contact email must be 40 characters or less.",
                nameof(Employers_email_));
        }
    }
}
