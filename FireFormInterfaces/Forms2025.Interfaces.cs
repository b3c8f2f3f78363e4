/*
 * Declares the members of three 2025 forms, so code can read and write a form's values through an
 * interface rather than its concrete class. Each interface extends IId and so also carries the
 * long Id. Amounts are decimal?, check boxes bool?, dates DateTime?, and the remaining fields
 * mostly strings. A null value stands for a field left unset.
 */
namespace FireFormInterfaces.Forms2025
{
    /// <summary>
    /// Lender and borrower each have their own name, address, TIN and contact members; Name1 and
    /// Name2 are separate strings.
    /// </summary>
    public interface I_1099_A : IId
    {
        /// <summary>
        /// VOID_ and CORRECTED_ are bool?, so null is distinct from an explicit false.
        /// </summary>
        bool? VOID_ { get; set; }
        /// <summary>
        /// Calendar_year_ is a string here, while Late_Contrib_Year_ of IForm5498 is an int?.
        /// </summary>
        string Calendar_year_ { get; set; }
        bool? CORRECTED_ { get; set; }
        DateTime? Date_closing_ { get; set; }
        string Account_number_ { get; set; }
        decimal? Gross_proceeds_ { get; set; }
        string Description_property_ { get; set; }
        bool? borrower_liable_ { get; set; }
        decimal? Balance_principal_ { get; set; }
        string LENDERS_Name1_ { get; set; }
        string LENDERS_Name2_ { get; set; }
        string LENDERS_address1_ { get; set; }
        string LENDERS_address2_ { get; set; }
        string LENDERS_city_ { get; set; }
        string LENDERS_state_ { get; set; }
        /// <summary>
        /// The lender's country is LENDERS_country_code_ but the borrower's is BORROWERS_country_,
        /// so code copying between the two sides must use each name as it stands.
        /// </summary>
        string LENDERS_country_code_ { get; set; }
        string LENDERS_ZIP_code_ { get; set; }
        string LENDERS_telephone_number_ { get; set; }
        string LENDERS_TIN_ { get; set; }
        string BORROWERS_TIN_ { get; set; }
        string BORROWERS_Name1_ { get; set; }
        string BORROWERS_Name2_ { get; set; }
        string BORROWERS_Address_ { get; set; }
        string BORROWERS_city_ { get; set; }
        string BORROWERS_state_ { get; set; }
        string BORROWERS_country_ { get; set; }
        string BORROWERS_ZIP_ { get; set; }
        string LENDERS_email_ { get; set; }
        string BORROWERS_email_ { get; set; }
        string BORROWERS_phone_ { get; set; }
    }

    /// <summary>
    /// Separate from the member-less I_5498 marker in FireFormInterfaces: an `is I_5498` test does
    /// not match a class that implements only IForm5498.
    /// </summary>
    public interface IForm5498 : IId
    {
        string TRUSTEES_TIN_ { get; set; }
        string TRUSTEES_name1_ { get; set; }
        string TRUSTEES_street_address1_ { get; set; }
        string TRUSTEES_street_address2_ { get; set; }
        string TRUSTEES_city_ { get; set; }
        string TRUSTEES_state_ { get; set; }
        string TRUSTEES_country_ { get; set; }
        string TRUSTEES_postal_code_ { get; set; }
        string TRUSTEES_telephone_number_ { get; set; }
        string TRUSTEES_email_ { get; set; }
        string PARTICIPANTS_TIN_ { get; set; }
        string PARTICIPANTS_name1_ { get; set; }
        string PARTICIPANTS_name2_ { get; set; }
        string PARTICIPANTS_address1_ { get; set; }
        string PARTICIPANTS_address2_ { get; set; }
        string PARTICIPANTS_city_ { get; set; }
        string PARTICIPANTS_state_ { get; set; }
        string PARTICIPANTS_country_ { get; set; }
        string PARTICIPANTS_ZIP_ { get; set; }
        string PARTICIPANTS_email_ { get; set; }
        string PARTICIPANTS_phone_ { get; set; }
        decimal? IRA_contributions_ { get; set; }
        decimal? Rollover_contributions_ { get; set; }
        decimal? Roth_IRA_conversion_amt_ { get; set; }
        decimal? Recharacterized_contrib_ { get; set; }
        decimal? FMV_of_account_ { get; set; }
        decimal? Life_insurance_cost_ { get; set; }
        /// <summary>
        /// Four independent bool? flags mark the account type; nothing here stops more than one
        /// from being true.
        /// </summary>
        bool? Type_of_account_IRA_ { get; set; }
        bool? Type_of_account_SEP_ { get; set; }
        bool? Type_of_account_SIMPLE_ { get; set; }
        bool? Type_of_account_Roth_IRA_ { get; set; }
        decimal? SEP_contributions_ { get; set; }
        decimal? SIMPLE_contributions_ { get; set; }
        decimal? Roth_IRA_contributions_ { get; set; }
        /// <summary>
        /// RMD_for_2019_, RMD_date_ and RMD_amount_ are independent members; the interface does not
        /// tie the date or amount to the flag.
        /// </summary>
        bool? RMD_for_2019_ { get; set; }
        DateTime? RMD_date_ { get; set; }
        decimal? RMD_amount_ { get; set; }
        decimal? Late_contrib_ { get; set; }
        /// <summary>
        /// Note the casing: Late_contrib_ holds the amount, while Late_Contrib_Year_ and
        /// Late_Contrib_Code_ go with it.
        /// </summary>
        int? Late_Contrib_Year_ { get; set; }
        string Late_Contrib_Code_ { get; set; }
        decimal? Repayments_ { get; set; }
        string Repayment_Code_ { get; set; }
        decimal? FMV_specified_assets_ { get; set; }
        string specified_asset_codes_ { get; set; }
        string Account_number_ { get; set; }
        bool? CORRECTED_ { get; set; }
        bool? VOID_ { get; set; }
    }

    /// <summary>
    /// Forms2026.I_1099_G, with the same name, is a separate, empty marker; a 2026 check does not
    /// match this interface.
    /// </summary>
    public interface I_1099_G : IId
    {
        string PAYERS_TIN_ { get; set; }
        string PAYERS_Name1_ { get; set; }
        string PAYERS_address1_ { get; set; }
        string PAYERS_address2_ { get; set; }
        string PAYERS_city_ { get; set; }
        string PAYERS_state_ { get; set; }
        string PAYERS_country_code_ { get; set; }
        string PAYERS_postal_code_ { get; set; }
        string PAYERS_telephone_no_ { get; set; }
        string PAYERS_email_ { get; set; }
        string RECIPIENTS_TIN_ { get; set; }
        string RECIPIENTS_name_1_ { get; set; }
        string RECIPIENTS_name_2_ { get; set; }
        string RECIPIENTS_address_1_ { get; set; }
        string RECIPIENTS_address_2_ { get; set; }
        string RECIPIENTS_city_ { get; set; }
        string RECIPIENTS_state_ { get; set; }
        string RECIPIENTS_country_ { get; set; }
        string RECIPIENTS_postal_code_ { get; set; }
        string RECIPIENTS_email_ { get; set; }
        string RECIPIENTS_phone_ { get; set; }
        decimal? Unemployment_compensation_ { get; set; }
        decimal? StateLocal_Tax_RefundsCredits_ { get; set; }
        /// <summary>
        /// Box2_amount_taxyear_ is an int?, a whole number, unlike the decimal? amounts around it.
        /// </summary>
        int? Box2_amount_taxyear_ { get; set; }
        decimal? Federal_tax_withheld_ { get; set; }
        decimal? RTAA_payments_ { get; set; }
        decimal? Taxable_grants_ { get; set; }
        decimal? Agriculture_payments_ { get; set; }
        bool? trade_business_income_ { get; set; }
        decimal? Market_gain_ { get; set; }
        /// <summary>
        /// Two parallel groups, suffixed a and b, each hold a filing flag, a state, a state
        /// identification and a withheld amount, so one form holds at most two states.
        /// </summary>
        bool? State_filing_a_ { get; set; }
        string State_a1_ { get; set; }
        string State_identification_a_ { get; set; }
        decimal? State_tax_withheld_a_ { get; set; }
        bool? State_filing_b_ { get; set; }
        string State_b1_ { get; set; }
        string State_identification_b_ { get; set; }
        decimal? State_tax_withheld_b_ { get; set; }
        string Account_number_ { get; set; }
        /// <summary>
        /// The leading underscore is needed because a C# identifier cannot begin with a digit.
        /// </summary>
        bool? _2nd_TIN_not_ { get; set; }
        bool? CORRECTED_ { get; set; }
        bool? VOID_ { get; set; }
        /// <summary>
        /// Calendar_Year_ is capitalised differently from Calendar_year_ in I_1099_A, so any lookup
        /// by exact name must match each one.
        /// </summary>
        string Calendar_Year_ { get; set; }
    }
}
