/*
 * Keeps one 5498 record of trustee, participant and box values, checks it against the filing
 * rules, and turns it into named values for the printable form. Every text value is shaped inside
 * its property, so the constructor, the public setters and the explicit interface members all
 * store the same result. Validate() empties the shared _formErrors list and then runs
 * PayerValidation, RecipientValidation and FormValidation in that order. Each of those records
 * failures only through ValidateTrue, and Validate then groups the failures by field name into one
 * string that goes back with Id. ToFieldData() reads the same properties, including the computed
 * name and address lines, at the time it is called.
 */
using System;
using System.Collections.Generic;
using System.Text.RegularExpressions;
using System.Linq;
using FireFormCode;
using FireFormValidations;
using FireFormInterfaces;
using FireFormInterfaces.Forms2026;

namespace RalriTo.Forms2026
{
	/// <summary>
	/// Form data for one 5498 record. Each stored string property except specified_asset_codes_
	/// truncates to a fixed width on set and on get, Validate() collects every rule failure into a
	/// JSON summary, and ToFieldData() lists the values for the printable form.
	/// </summary>
	[FormYear(FormYears.Year2026), FormType("5498"), DataObject, DataOperationClass(typeof(_5498_DatabaseOperations))]
	public class Form5498Data : IForm5498, IId, IFormValidation, IFireFormPayer, IFireFormPayerContact, IFireFormPayerNames, IFireFormRecipient, IFireFormRecipientBusinessName
	{
/// <summary>
/// Builds a new list from the static StateFiling array on every call, so a caller can change the
/// list without touching the shared array. With the array as declared, the list comes back empty.
/// </summary>
public System.Collections.Generic.List<string> StateFilingList()
{
	return new System.Collections.Generic.List<string>(StateFiling);
}


		#region Fields

		#region Payer(s) Fields
		/// <summary>
		/// Backing stores for the trustee (payer) section. In this class they are read and written
		/// only through their properties, which apply Truncate, so code that sets a field directly
		/// would skip that step.
		/// </summary>
		private string _TRUSTEES_TIN_;             
		private string _TRUSTEES_firstname_;             
		private string _TRUSTEES_lastname_;             
		private string _TRUSTEES_name1_;             
		private string _TRUSTEES_street_address1_;             
		private string _TRUSTEES_street_address2_;             
		private string _TRUSTEES_city_;             
		private string _TRUSTEES_state_;             
		private string _TRUSTEES_postal_code_;             
		private string _TRUSTEES_country_;             
		private string _TRUSTEES_telephone_number_;             
		private string _TRUSTEES_email_;             
		private string _TRUSTEES_contact_name_;             
		#endregion

		#region Recipient(s) Fields
		/// <summary>
		/// Backing stores for the participant (recipient) section. The state and country stores
		/// hold upper-cased text, because their setters call ToUpper before storing.
		/// </summary>
		private string _PARTICIPANTS_TIN_;             
		private string _PARTICIPANTS_name1_;             
		private string _PARTICIPANTS_middle_;             
		private string _PARTICIPANTS_name2_;             
		private string _PARTICIPANTS_suffix_;             
		private string _PARTICIPANTS_businessname_;             
		private string _PARTICIPANTS_address1_;             
		private string _PARTICIPANTS_address2_;             
		private string _PARTICIPANTS_city_;             
		private string _PARTICIPANTS_state_;             
		private string _PARTICIPANTS_country_;             
		private string _PARTICIPANTS_ZIP_;             
		private string _PARTICIPANTS_phone_;             
		private string _PARTICIPANTS_email_;             
		#endregion


		/// <summary>
		/// Code stores for Box 13c and Box 14b, as the validation messages name them. Their setters
		/// upper-case the text, so the code lists in FormValidation also match codes typed in lower
		/// case.
		/// </summary>
		private string _Late_Contrib_Code_;             
		private string _Repayment_Code_;             
		/// <summary>
		/// Holds the Box 15b code. Its property calls ToUpper but no Truncate, so no width is
		/// passed for this value.
		/// </summary>
		private string _specified_asset_codes_;             
		private string _Account_number_;             
		#endregion


		#region Privates
		/// <summary>
		/// Holds the failures from one Validate call. ValidateTrue appends to it, and Validate
		/// clears it first, so failures from an earlier call never show up in a later result.
		/// </summary>
		private List<ValidatorResult> _formErrors = new List<ValidatorResult>();
		/// <summary>
		/// Field-name sets that Validate uses to mark the payer or recipient section invalid.
		/// Validate refills them on each call, and because they are HashSets the repeated Add calls
		/// leave one copy of each name.
		/// </summary>
		private HashSet<string> _payerFields = new HashSet<string>();
		private HashSet<string> _recipientFields = new HashSet<string>();
		#endregion

		/// <summary>
		/// Both countries start as "US" through the properties, so the ToUpper and Truncate steps
		/// still apply. A new record therefore passes both country-required checks, and it meets
		/// the payer rule that accepts only US without any input.
		/// </summary>
		public Form5498Data()
		{
			TRUSTEES_country_ = "US";
			PARTICIPANTS_country_ = "US";

		}

		#region Properties

		/// <summary>
		/// Record key. Validate passes it into the ValidationResult so the caller can match the
		/// error summary to this record.
		/// </summary>
		public Int64 Id {get; set; }
		#region Payer(s) Properties		
		
		/// <summary>
		/// Truncate(11) runs on both set and get, and the null-conditional call leaves null as
		/// null. PayerValidation reads this value through IFireFormPayer.TinNumber, and its shape
		/// decides which name fields are required: 12-3456789 counts as EIN-shaped and 123-45-6789
		/// as SSN-shaped.
		/// </summary>
		public string TRUSTEES_TIN_
		{
		    get
		    {
			    return _TRUSTEES_TIN_?.Truncate(11);
		    }
		    set
		    {
			    _TRUSTEES_TIN_ = value?.Truncate(11);
		    }
	    }



		
		/// <summary>
		/// PayerValidation requires the first and last names only when the trustee TIN is
		/// SSN-shaped. Both names also feed TRUSTEES_combined_name_.
		/// </summary>
		public string TRUSTEES_firstname_
		{
		    get
		    {
			    return _TRUSTEES_firstname_?.Truncate(20);
		    }
		    set
		    {
			    _TRUSTEES_firstname_ = value?.Truncate(20);
		    }
	    }



		
		public string TRUSTEES_lastname_
		{
		    get
		    {
			    return _TRUSTEES_lastname_?.Truncate(20);
		    }
		    set
		    {
			    _TRUSTEES_lastname_ = value?.Truncate(20);
		    }
	    }



		
		/// <summary>
		/// Business or entity name. It is required when the TIN is EIN-shaped or has neither shape,
		/// and PayerValidation allows only letters, digits, spaces and the marks , . &amp; ' - in
		/// it.
		/// </summary>
		public string TRUSTEES_name1_
		{
		    get
		    {
			    return _TRUSTEES_name1_?.Truncate(60);
		    }
		    set
		    {
			    _TRUSTEES_name1_ = value?.Truncate(60);
		    }
	    }



		
		public string TRUSTEES_street_address1_
		{
		    get
		    {
			    return _TRUSTEES_street_address1_?.Truncate(70);
		    }
		    set
		    {
			    _TRUSTEES_street_address1_ = value?.Truncate(70);
		    }
	    }



		
		public string TRUSTEES_street_address2_
		{
		    get
		    {
			    return _TRUSTEES_street_address2_?.Truncate(70);
		    }
		    set
		    {
			    _TRUSTEES_street_address2_ = value?.Truncate(70);
		    }
	    }



		
		public string TRUSTEES_city_
		{
		    get
		    {
			    return _TRUSTEES_city_?.Truncate(35);
		    }
		    set
		    {
			    _TRUSTEES_city_ = value?.Truncate(35);
		    }
	    }



		
		/// <summary>
		/// Unlike the participant state, this value is not upper-cased, so an entry such as ny is
		/// stored as typed before it is compared with the state-code list in PayerValidation.
		/// </summary>
		public string TRUSTEES_state_
		{
		    get
		    {
			    return _TRUSTEES_state_?.Truncate(2);
		    }
		    set
		    {
			    _TRUSTEES_state_ = value?.Truncate(2);
		    }
	    }



		
		/// <summary>
		/// Unless the record is an I_1042_S, PayerValidation accepts 12345, 123456789 or 12345-6789
		/// here. An empty value gets only the required-field message, not the ZIP-format message.
		/// </summary>
		public string TRUSTEES_postal_code_
		{
		    get
		    {
			    return _TRUSTEES_postal_code_?.Truncate(12);
		    }
		    set
		    {
			    _TRUSTEES_postal_code_ = value?.Truncate(12);
		    }
	    }



		
		/// <summary>
		/// Set to US by the constructor. PayerValidation rejects any other value with the "Only US"
		/// message.
		/// </summary>
		public string TRUSTEES_country_
		{
		    get
		    {
			    return _TRUSTEES_country_?.Truncate(20);
		    }
		    set
		    {
			    _TRUSTEES_country_ = value?.Truncate(20);
		    }
	    }



		
		/// <summary>
		/// This record implements IForm5498, so an empty value gets the "Trustee or Issuer
		/// Telephone" message from PayerValidation, along with any other form-type message whose
		/// test also matches.
		/// </summary>
		public string TRUSTEES_telephone_number_
		{
		    get
		    {
			    return _TRUSTEES_telephone_number_?.Truncate(15);
		    }
		    set
		    {
			    _TRUSTEES_telephone_number_ = value?.Truncate(15);
		    }
	    }



		
		public string TRUSTEES_email_
		{
		    get
		    {
			    return _TRUSTEES_email_?.Truncate(250);
		    }
		    set
		    {
			    _TRUSTEES_email_ = value?.Truncate(250);
		    }
	    }



		
		/// <summary>
		/// Reached as IFireFormPayerContact.Contact. PayerValidation has no rule for this value, so
		/// it is optional as far as this class checks.
		/// </summary>
		public string TRUSTEES_contact_name_
		{
		    get
		    {
			    return _TRUSTEES_contact_name_?.Truncate(35);
		    }
		    set
		    {
			    _TRUSTEES_contact_name_ = value?.Truncate(35);
		    }
	    }




		/// <summary>
		/// Built again on every read by passing the current first and last names to
		/// PayerFullNameFormatter. Nothing is stored, so a change to either name shows up on the
		/// next read. The business name is not part of this value.
		/// </summary>
		public string TRUSTEES_combined_name_
		{
			get
			{
				PayerFullNameFormatter f = new PayerFullNameFormatter();
				f.First = TRUSTEES_firstname_;
				f.Last = TRUSTEES_lastname_;

				return f.Format();
			}
		}		

		#endregion

		#region Recipient(s) Properties		
		/// <summary>
		/// Computed on each read from all four participant name parts (first, middle, last,
		/// suffix), with the formatting left to FullNameFormatter. The business name is not
		/// included.
		/// </summary>
		public string PARTICIPANTS_combined_name_
		{
			get
			{
				FullNameFormatter f = new FullNameFormatter();
				f.First = PARTICIPANTS_name1_;
				f.Middle = PARTICIPANTS_middle_;
				f.Last = PARTICIPANTS_name2_;
				f.Suffix = PARTICIPANTS_suffix_;

				return f.Format();
			}
		}		
		
		/// <summary>
		/// Besides the required-field check, FormValidation strips this value and Account_number_
		/// down to their digits and compares them, so the TIN cannot be reused as the account
		/// number.
		/// </summary>
		public string PARTICIPANTS_TIN_
		{
		    get
		    {
			    return _PARTICIPANTS_TIN_?.Truncate(11);
		    }
		    set
		    {
			    _PARTICIPANTS_TIN_ = value?.Truncate(11);
		    }
	    }



		
		/// <summary>
		/// name1 is the participant's first name and name2 the last name; RecipientToField and the
		/// IFireFormRecipient members map them that way.
		/// </summary>
		public string PARTICIPANTS_name1_
		{
		    get
		    {
			    return _PARTICIPANTS_name1_?.Truncate(40);
		    }
		    set
		    {
			    _PARTICIPANTS_name1_ = value?.Truncate(40);
		    }
	    }



		
		/// <summary>
		/// Truncate(1) keeps this to one character, and RecipientValidation adds a letters-only
		/// check. A value such as "J." is cut to "J" before that check sees it.
		/// </summary>
		public string PARTICIPANTS_middle_
		{
		    get
		    {
			    return _PARTICIPANTS_middle_?.Truncate(1);
		    }
		    set
		    {
			    _PARTICIPANTS_middle_ = value?.Truncate(1);
		    }
	    }



		
		public string PARTICIPANTS_name2_
		{
		    get
		    {
			    return _PARTICIPANTS_name2_?.Truncate(40);
		    }
		    set
		    {
			    _PARTICIPANTS_name2_ = value?.Truncate(40);
		    }
	    }



		
		public string PARTICIPANTS_suffix_
		{
		    get
		    {
			    return _PARTICIPANTS_suffix_?.Truncate(20);
		    }
		    set
		    {
			    _PARTICIPANTS_suffix_ = value?.Truncate(20);
		    }
	    }



		
		/// <summary>
		/// When the TIN is EIN-shaped this name is required. When the TIN has neither shape, it can
		/// take the place of a full first-and-last-name pair.
		/// </summary>
		public string PARTICIPANTS_businessname_
		{
		    get
		    {
			    return _PARTICIPANTS_businessname_?.Truncate(40);
		    }
		    set
		    {
			    _PARTICIPANTS_businessname_ = value?.Truncate(40);
		    }
	    }



		
		public string PARTICIPANTS_address1_
		{
		    get
		    {
			    return _PARTICIPANTS_address1_?.Truncate(40);
		    }
		    set
		    {
			    _PARTICIPANTS_address1_ = value?.Truncate(40);
		    }
	    }



		
		public string PARTICIPANTS_address2_
		{
		    get
		    {
			    return _PARTICIPANTS_address2_?.Truncate(40);
		    }
		    set
		    {
			    _PARTICIPANTS_address2_ = value?.Truncate(40);
		    }
	    }



		
		public string PARTICIPANTS_city_
		{
		    get
		    {
			    return _PARTICIPANTS_city_?.Truncate(35);
		    }
		    set
		    {
			    _PARTICIPANTS_city_ = value?.Truncate(35);
		    }
	    }



		
		/// <summary>
		/// Upper-cased on both set and get, so ny becomes NY before the state-code check in
		/// RecipientValidation. That check runs only when the country is US, although every
		/// participant must still supply some state.
		/// </summary>
		public string PARTICIPANTS_state_
		{
		    get
		    {
			    return _PARTICIPANTS_state_?.Truncate(2)?.ToUpper();
		    }
		    set
		    {
			    _PARTICIPANTS_state_ = value?.Truncate(2)?.ToUpper();
		    }
	    }



		
		/// <summary>
		/// Upper-cased, so us is stored as US. RecipientValidation checks this value against its
		/// two-letter country list and compares it with IsEqual("US") to choose the state, ZIP and
		/// phone rules.
		/// </summary>
		public string PARTICIPANTS_country_
		{
		    get
		    {
			    return _PARTICIPANTS_country_?.Truncate(20)?.ToUpper();
		    }
		    set
		    {
			    _PARTICIPANTS_country_ = value?.Truncate(20)?.ToUpper();
		    }
	    }



		
		/// <summary>
		/// RecipientValidation checks the ZIP format only for a US participant; other countries
		/// need only a non-empty value.
		/// </summary>
		public string PARTICIPANTS_ZIP_
		{
		    get
		    {
			    return _PARTICIPANTS_ZIP_?.Truncate(12);
		    }
		    set
		    {
			    _PARTICIPANTS_ZIP_ = value?.Truncate(12);
		    }
	    }



		
		/// <summary>
		/// The phone pattern depends on the country. Empty, US and CA use the North American
		/// pattern, and any other country uses a looser pattern that allows digits, spaces,
		/// parentheses, hyphens and a leading plus sign.
		/// </summary>
		public string PARTICIPANTS_phone_
		{
		    get
		    {
			    return _PARTICIPANTS_phone_?.Truncate(14);
		    }
		    set
		    {
			    _PARTICIPANTS_phone_ = value?.Truncate(14);
		    }
	    }



		
		public string PARTICIPANTS_email_
		{
		    get
		    {
			    return _PARTICIPANTS_email_?.Truncate(250);
		    }
		    set
		    {
			    _PARTICIPANTS_email_ = value?.Truncate(250);
		    }
	    }

		#endregion


		/// <summary>
		/// Plain nullable amounts with no shaping. Following the validation messages, these are
		/// Boxes 1, 2, 3, 4, 5 and 6, and null is treated as an empty box.
		/// </summary>
		public decimal? IRA_contributions_ {get; set; }
		public decimal? Rollover_contributions_ {get; set; }
		public decimal? Roth_IRA_conversion_amt_ {get; set; }
		public decimal? Recharacterized_contrib_ {get; set; }
		public decimal? FMV_of_account_ {get; set; }
		public decimal? Life_insurance_cost_ {get; set; }
		/// <summary>
		/// Box 7 account-type flags. FormValidation requires at least one flag when Box 2, 5 or 15a
		/// is above zero, and it rejects any three flags together and the pairs IRA+SEP,
		/// IRA+SIMPLE, IRA+Roth and SEP+SIMPLE.
		/// </summary>
		public bool? Type_of_account_IRA_ {get; set; }
		public bool? Type_of_account_SEP_ {get; set; }
		public bool? Type_of_account_SIMPLE_ {get; set; }
		public bool? Type_of_account_Roth_IRA_ {get; set; }
		public decimal? SEP_contributions_ {get; set; }
		public decimal? SIMPLE_contributions_ {get; set; }
		public decimal? Roth_IRA_contributions_ {get; set; }
		/// <summary>
		/// No rule in Validate reads this flag; it is only passed out by ToFieldData.
		/// </summary>
		public bool? RMD_for_2019_ {get; set; }
		/// <summary>
		/// Box 12a date and Box 12b amount must be filled together. Either one alone raises a
		/// failure listed under both fields.
		/// </summary>
		public DateTime? RMD_date_ {get; set; }
		public decimal? RMD_amount_ {get; set; }
		/// <summary>
		/// Box 13a amount and Box 13b year. Once either of these or the Box 13c code is filled, all
		/// three are required, and FormValidation rejects a year after 2025.
		/// </summary>
		public decimal? Late_contrib_ {get; set; }
		public int? Late_Contrib_Year_ {get; set; }


		
		/// <summary>
		/// Box 13c code. FormValidation accepts only the listed codes (FD, PO, SC, EO13239,
		/// EO12744, EO13119, PL106-21, PL115-97), and the upper-casing here lets a lower-case fd
		/// match FD.
		/// </summary>
		public string Late_Contrib_Code_
		{
		    get
		    {
			    return _Late_Contrib_Code_?.Truncate(10)?.ToUpper();
		    }
		    set
		    {
			    _Late_Contrib_Code_ = value?.Truncate(10)?.ToUpper();
		    }
	    }


		/// <summary>
		/// Box 14a amount. It must be filled together with the Box 14b code below, and either one
		/// alone is a failure.
		/// </summary>
		public decimal? Repayments_ {get; set; }


		
		/// <summary>
		/// Box 14b code. After upper-casing it must be one of QR, DD, BA, EP, TI, DA or HP.
		/// </summary>
		public string Repayment_Code_
		{
		    get
		    {
			    return _Repayment_Code_?.Truncate(10)?.ToUpper();
		    }
		    set
		    {
			    _Repayment_Code_ = value?.Truncate(10)?.ToUpper();
		    }
	    }


		public decimal? FMV_specified_assets_ {get; set; }


		
		/// <summary>
		/// Box 15b code. FormValidation accepts a single letter from A to H, or two different
		/// letters from A to G in either order. For example, ab is stored as AB and accepted, while
		/// HA and AA are rejected.
		/// </summary>
		public string specified_asset_codes_
		{
		    get
		    {
			    return _specified_asset_codes_?.ToUpper()
			   ;
		    }
		    set
		    {
			    _specified_asset_codes_ = value?.ToUpper()
			   ;
		    }
	    }



		
		/// <summary>
		/// FormValidation allows letters, digits and - ' . , &amp; here and requires a letter or
		/// digit first. It also rejects a value whose digits equal the digits of either TIN.
		/// </summary>
		public string Account_number_
		{
		    get
		    {
			    return _Account_number_?.Truncate(20);
		    }
		    set
		    {
			    _Account_number_ = value?.Truncate(20);
		    }
	    }

		/// <summary>
		/// CORRECTED_ decides which total-amount rule applies in FormValidation. VOID_ is only
		/// passed out by ToFieldData.
		/// </summary>
		public bool? CORRECTED_ {get; set; }
		public bool? VOID_ {get; set; }


		/// <summary>
		/// Computed on each read from the current trustee city, state, postal code and country;
		/// CityStateZipCountryFormatter decides how they are joined. The participant line below
		/// does the same with the participant values.
		/// </summary>
		public string TRUSTEES_city_state_country_zip_
		{
			get
			{
				CityStateZipCountryFormatter f = new CityStateZipCountryFormatter();
				f.City = TRUSTEES_city_;
				f.State = TRUSTEES_state_;
				f.Zip = TRUSTEES_postal_code_;
				f.Country = TRUSTEES_country_;

				return f.Format();
			}
		}

		public string PARTICIPANTS_city_state_country_zip_
		{
			get
			{
				CityStateZipCountryFormatter f = new CityStateZipCountryFormatter();
				f.City = PARTICIPANTS_city_;
				f.State = PARTICIPANTS_state_;
				f.Zip = PARTICIPANTS_ZIP_;
				f.Country = PARTICIPANTS_country_;

				return f.Format();
			}
		}
		

		#region interface properties
		#region IFireFormPayer properties
		/// <summary>
		/// The explicit interface members below go through the public properties, so Truncate and
		/// ToUpper apply no matter which view sets a value. PayerValidation and RecipientValidation
		/// read the record only through these views.
		/// </summary>
		string IFireFormPayer.TinNumber {
			get { return TRUSTEES_TIN_; }
			set { TRUSTEES_TIN_ = value; }
		}
		string IFireFormPayer.Name {
			get { return TRUSTEES_name1_; }
			set { TRUSTEES_name1_ = value; }
		}
		string IFireFormPayer.StreetAddress {
			get { return TRUSTEES_street_address1_; }
			set { TRUSTEES_street_address1_ = value; }
		}
		string IFireFormPayer.StreetAddress2 {
			get { return TRUSTEES_street_address2_; }
			set { TRUSTEES_street_address2_ = value; }
		}
		string IFireFormPayer.City {
			get { return TRUSTEES_city_; }
			set { TRUSTEES_city_ = value; }
		}
		string IFireFormPayer.State {
			get { return TRUSTEES_state_; }
			set { TRUSTEES_state_ = value; }
		}
		string IFireFormPayer.PostalCode {
			get { return TRUSTEES_postal_code_; }
			set { TRUSTEES_postal_code_ = value; }
		}
		string IFireFormPayer.Country {
			get { return TRUSTEES_country_; }
			set { TRUSTEES_country_ = value; }
		}
		string IFireFormPayer.PhoneNumber {
			get { return TRUSTEES_telephone_number_; }
			set { TRUSTEES_telephone_number_ = value; }
		}
		string IFireFormPayer.Email {
			get { return TRUSTEES_email_; }
			set { TRUSTEES_email_ = value; }
		}
		#endregion
		#region IFireFormPayerContact properties
		string IFireFormPayerContact.Contact {
			get { return TRUSTEES_contact_name_; }
			set { TRUSTEES_contact_name_ = value; }
		}
		#endregion
		#region IFireFormPayerNames properties
		string IFireFormPayerNames.FirstName {
			get { return TRUSTEES_firstname_; }
			set { TRUSTEES_firstname_ = value; }
		}
		string IFireFormPayerNames.LastName {
			get { return TRUSTEES_lastname_; }
			set { TRUSTEES_lastname_ = value; }
		}
		#endregion
		#region IFireFormRecipient properties
		string IFireFormRecipient.TinNumber {
			get { return PARTICIPANTS_TIN_; }
			set { PARTICIPANTS_TIN_ = value; }
		}
		string IFireFormRecipient.FirstName {
			get { return PARTICIPANTS_name1_; }
			set { PARTICIPANTS_name1_ = value; }
		}
		string IFireFormRecipient.MiddleName {
			get { return PARTICIPANTS_middle_; }
			set { PARTICIPANTS_middle_ = value; }
		}
		string IFireFormRecipient.LastName {
			get { return PARTICIPANTS_name2_; }
			set { PARTICIPANTS_name2_ = value; }
		}
		string IFireFormRecipient.Suffix {
			get { return PARTICIPANTS_suffix_; }
			set { PARTICIPANTS_suffix_ = value; }
		}
		string IFireFormRecipient.StreetAddress1 {
			get { return PARTICIPANTS_address1_; }
			set { PARTICIPANTS_address1_ = value; }
		}
		string IFireFormRecipient.StreetAddress2 {
			get { return PARTICIPANTS_address2_; }
			set { PARTICIPANTS_address2_ = value; }
		}
		string IFireFormRecipient.City {
			get { return PARTICIPANTS_city_; }
			set { PARTICIPANTS_city_ = value; }
		}
		string IFireFormRecipient.State {
			get { return PARTICIPANTS_state_; }
			set { PARTICIPANTS_state_ = value; }
		}
		string IFireFormRecipient.Country {
			get { return PARTICIPANTS_country_; }
			set { PARTICIPANTS_country_ = value; }
		}
		string IFireFormRecipient.PostalCode {
			get { return PARTICIPANTS_ZIP_; }
			set { PARTICIPANTS_ZIP_ = value; }
		}
		string IFireFormRecipient.PhoneNumber {
			get { return PARTICIPANTS_phone_; }
			set { PARTICIPANTS_phone_ = value; }
		}
		string IFireFormRecipient.Email {
			get { return PARTICIPANTS_email_; }
			set { PARTICIPANTS_email_ = value; }
		}
		#endregion
		#region IFireFormRecipientBusinessName properties
		string IFireFormRecipientBusinessName.BusinessName {
			get { return PARTICIPANTS_businessname_; }
			set { PARTICIPANTS_businessname_ = value; }
		}
		#endregion
		#endregion

		#endregion

		#region Methods

		#region MapToField
		// Maps Payer field names to payer-specific properties
		private string PayerToField(string payerFieldName)
		{
			// Turns an IFireFormPayer member name into this class's property name, so payer
			// failures are filed under the same keys as _payerFields. An unknown name gives "",
			// and failures under "" match neither section set.
			switch(payerFieldName)
			{
				case "TinNumber": return "TRUSTEES_TIN_";
				case "FirstName": return "TRUSTEES_firstname_";
				case "LastName": return "TRUSTEES_lastname_";
				case "Name": return "TRUSTEES_name1_";
				case "StreetAddress": return "TRUSTEES_street_address1_";
				case "StreetAddress2": return "TRUSTEES_street_address2_";
				case "City": return "TRUSTEES_city_";
				case "State": return "TRUSTEES_state_";
				case "PostalCode": return "TRUSTEES_postal_code_";
				case "Country": return "TRUSTEES_country_";
				case "PhoneNumber": return "TRUSTEES_telephone_number_";
				case "Email": return "TRUSTEES_email_";
				case "Contact": return "TRUSTEES_contact_name_";
				default: return "";
			}
		}

		// Maps Recipient field names to recipient-specific properties
		private string RecipientToField(string recipientFieldName)
		{
			// Recipient counterpart of PayerToField. Its results match the entries of
			// _recipientFields, which is how Validate marks the recipient section invalid.
			switch(recipientFieldName)
			{
				case "TinNumber": return "PARTICIPANTS_TIN_";
				case "FirstName": return "PARTICIPANTS_name1_";
				case "MiddleName": return "PARTICIPANTS_middle_";
				case "LastName": return "PARTICIPANTS_name2_";
				case "Suffix": return "PARTICIPANTS_suffix_";
				case "BusinessName": return "PARTICIPANTS_businessname_";
				case "StreetAddress1": return "PARTICIPANTS_address1_";
				case "StreetAddress2": return "PARTICIPANTS_address2_";
				case "City": return "PARTICIPANTS_city_";
				case "State": return "PARTICIPANTS_state_";
				case "Country": return "PARTICIPANTS_country_";
				case "PostalCode": return "PARTICIPANTS_ZIP_";
				case "PhoneNumber": return "PARTICIPANTS_phone_";
				case "Email": return "PARTICIPANTS_email_";
				default: return "";
			}
		}
		#endregion

		#region Validations

		public ValidationResult Validate()
		{
			// Clearing first makes each call start from an empty list, so the returned summary
			// covers only the current values.
			_formErrors.Clear();

			// These names must match what PayerToField and RecipientToField return. A field
			// failing under any other key still makes isValid false but marks no section.
			_payerFields.Add("TRUSTEES_TIN_");
			_payerFields.Add("TRUSTEES_firstname_");
			_payerFields.Add("TRUSTEES_lastname_");
			_payerFields.Add("TRUSTEES_name1_");
			_payerFields.Add("TRUSTEES_street_address1_");
			_payerFields.Add("TRUSTEES_street_address2_");
			_payerFields.Add("TRUSTEES_city_");
			_payerFields.Add("TRUSTEES_state_");
			_payerFields.Add("TRUSTEES_postal_code_");
			_payerFields.Add("TRUSTEES_country_");
			_payerFields.Add("TRUSTEES_telephone_number_");
			_payerFields.Add("TRUSTEES_email_");
			_payerFields.Add("TRUSTEES_contact_name_");

			_recipientFields.Add("PARTICIPANTS_TIN_");
			_recipientFields.Add("PARTICIPANTS_name1_");
			_recipientFields.Add("PARTICIPANTS_middle_");
			_recipientFields.Add("PARTICIPANTS_name2_");
			_recipientFields.Add("PARTICIPANTS_suffix_");
			_recipientFields.Add("PARTICIPANTS_businessname_");
			_recipientFields.Add("PARTICIPANTS_address1_");
			_recipientFields.Add("PARTICIPANTS_address2_");
			_recipientFields.Add("PARTICIPANTS_city_");
			_recipientFields.Add("PARTICIPANTS_state_");
			_recipientFields.Add("PARTICIPANTS_country_");
			_recipientFields.Add("PARTICIPANTS_ZIP_");
			_recipientFields.Add("PARTICIPANTS_phone_");
			_recipientFields.Add("PARTICIPANTS_email_");

			// The class implements both IFireFormPayer and IFireFormRecipient, so both casts
			// succeed here and both section checks run.
			var payer = this as IFireFormPayer;
			if (payer != null)
			{
				// General payer field validation
				PayerValidation(payer);
			}

			var recipient = this as IFireFormRecipient;
			if (recipient != null)
			{
				// General recipient field validation
				RecipientValidation(recipient);
			}

			// Form rules run after the section rules. The order changes only the order of messages
			// in the summary, not which failures are found.
			FormValidation();
		
			// Each flag starts true and is only ever switched to false, so any single failing
			// field makes isValid false.
			bool isValid = true, isPayerValid = true, isRecipientValid = true;
			List<string> errList = new List<string>();

			HashSet<string> formLevelErrors = new HashSet<string>();

			// Get errors that apply to particular fields
			var fieldErrors = from error in _formErrors where !error.IsValid group error by error.Field into g select new { Key = g.Key, validators = g.ToList() };

			// Each group is one field name with all of its failures. A rule that lists several
			// fields creates one group entry per field, so its message appears under each of those
			// keys.
			foreach(var g in fieldErrors)
			{
				isValid = false;

				List<string> fieldErrMsgs = new List<string>();

				// The Contains check keeps each message once per field even when several rules
				// produce the same text for it. The formLevelErrors HashSet keeps each message
				// once across all fields.
				foreach(var v in g.validators.Distinct())
				{
					if (fieldErrMsgs.Contains(v.Message) == false)
					{
						fieldErrMsgs.Add(v.Message);
					}

					// Add all messages to one Form-Level Error bundle
					formLevelErrors.Add(v.Message);
				}

				// Messages for one field are joined with "|". For example, a TRUSTEES_TIN_ key
				// with two failures becomes "first message|second message".
				string combinedFieldErrors = string.Join("|", fieldErrMsgs);

				// Validate Payer-only validation
				if (_payerFields.Contains(g.Key))
				{
			  		// A field name can appear in at most one of the two sets, so a failing key
			  		// marks at most one section.
			  		isPayerValid = false;
				}
				
				// Validate Recipient-only validation
				if (_recipientFields.Contains(g.Key))
				{
			  		isRecipientValid = false;
				}

				// Add to error bundle
				errList.Add(string.Format("\"{0}\":\"{1}\"", g.Key, combinedFieldErrors));
			}
	
			// Add payer section validation
			if (isPayerValid == false)
			{
				// The section markers are added after all field entries, and only when that
				// section has a failing field.
				errList.Add(string.Format("\"{0}\":\"{1}\"", "isPayerValid", "false"));
			}

			// Add recipient section validation
			if (isRecipientValid == false)
			{
				errList.Add(string.Format("\"{0}\":\"{1}\"", "isRecipientValid", "false"));
			}

			// Add form-level errors
			string combinedFormErrors = string.Join("|", formLevelErrors);
			// formLevelErrors is empty exactly when no failure was recorded, so the "form" entry
			// appears only when something failed.
			if (combinedFormErrors.Length > 0)
			{
				errList.Add(string.Format("\"{0}\":\"{1}\"", "form", combinedFormErrors));
			}

			// If the only failure is a missing trustee TIN, the result is { "TRUSTEES_TIN_":"This
			// field is required.", "isPayerValid":"false", "form":"This field is required." }.
			// With no failures it is "{  }" and isValid stays true.
			string combinedErrorJson = "{ " + string.Join(", ", errList) + " }";

			// The caller gets Id, the overall flag and the summary string; the per-field
			// ValidatorResult entries stay in _formErrors until the next call.
			return new ValidationResult(Id, isValid, combinedErrorJson);
		}

		private void FormValidation()
		{
			// Box 6 must not be larger than Box 1, and Box 6 without Box 1 also fails. For
			// example, Box 6 = 50 with Box 1 = 40 fails, and Box 6 = 10 with Box 1 empty fails
			// too. The failure is filed under both fields.
			ValidateTrue((Life_insurance_cost_.IsEmpty() == false && Life_insurance_cost_.IsGreaterThan(IRA_contributions_) == true) ||
				(IRA_contributions_.IsEmpty() == true && Life_insurance_cost_.IsEmpty() == false),
				"The amount in Box 6 cannot be greater than the amount in Box 1.",
				"IRA_contributions_", "Life_insurance_cost_");

			// Box 7 flags gathered once, then reused by the three account-type rules below.
			var typeOfAccounts = new bool?[] { Type_of_account_IRA_, Type_of_account_SEP_, Type_of_account_SIMPLE_, Type_of_account_Roth_IRA_, };
			// Fails when any Box 7 flag is true while Boxes 2, 5 and 15a are all empty or zero.
			// For example, the IRA flag with Box 5 = 0 and the other two boxes empty fails, and
			// the failure is listed under all seven fields.
			ValidateTrue((Rollover_contributions_.IsEmpty() || Rollover_contributions_.IsEqual(0.00m))
			&& (FMV_of_account_.IsEmpty() || FMV_of_account_.IsEqual(0.00m))
			&& (FMV_specified_assets_.IsEmpty() || FMV_specified_assets_.IsEqual(0.00m))
			&& typeOfAccounts.Any(f => f.IsTrue()), "A value greater than zero is required in Box 2, Box 5, or Box 15a when Box 7 is “True”.",
				"Rollover_contributions_", "FMV_of_account_", "Type_of_account_IRA_", "Type_of_account_SEP_",
				"Type_of_account_SIMPLE_", "Type_of_account_Roth_IRA_", "FMV_specified_assets_");

			// The reverse of the rule above: it fails when Box 2, 5 or 15a is above zero and no
			// Box 7 flag is true. For example, Box 5 = 1000 with every flag null or false fails.
			ValidateTrue((Rollover_contributions_.IsGreaterThan(0.00m)
			|| FMV_of_account_.IsGreaterThan(0.00m)
			|| FMV_specified_assets_.IsGreaterThan(0.00m))
			&& typeOfAccounts.All(f => f.IsTrue() == false || f.IsEmpty() == true),
				"A selection is required in Box 7 when Box 2, Box 5 and/or Box 15a are greater than zero.",
				"Rollover_contributions_", "FMV_of_account_", "Type_of_account_IRA_", "Type_of_account_SEP_",
				"Type_of_account_SIMPLE_", "Type_of_account_Roth_IRA_", "FMV_specified_assets_");


			// Pairs that may not be checked together. Any pair not listed here is allowed, such as
			// SEP+Roth or SIMPLE+Roth.
			var invalidComboTypeOfAccount = new bool?[][]
			{
				new bool?[] { Type_of_account_IRA_, Type_of_account_SEP_ },
				new bool?[] { Type_of_account_IRA_, Type_of_account_SIMPLE_ },
				new bool?[] { Type_of_account_IRA_, Type_of_account_Roth_IRA_ },
				new bool?[] { Type_of_account_SEP_, Type_of_account_SIMPLE_ },
			};


			// Fails when more than two flags are true or when both flags of any listed pair are
			// true. For example, IRA+Roth fails on the pair list, SEP+SIMPLE+Roth fails on the
			// count, and SIMPLE+Roth passes.
			ValidateTrue(
				typeOfAccounts.Count(f => f.IsTrue() == true) > 2
				||
				(invalidComboTypeOfAccount.Any(combo => combo.All(f => f.IsTrue() == true))),
			 	"The account selection(s) in Box 7 is not allowed.",
				"Type_of_account_IRA_", "Type_of_account_SEP_", "Type_of_account_SIMPLE_", "Type_of_account_Roth_IRA_");

			// These two rules together require Box 12a and Box 12b to be filled together; each
			// rule covers one direction.
			ValidateTrue(RMD_date_.IsEmpty() == false && RMD_amount_.IsEmpty() == true,
			   "A value is required in Box 12b when there is a date in Box 12a.",
				"RMD_date_", "RMD_amount_");

			ValidateTrue(RMD_date_.IsEmpty() == true && RMD_amount_.IsEmpty() == false,
			   "A date is required in Box 12a when there is a value in Box 12b.",
				"RMD_date_", "RMD_amount_");

			// Fails for a year of 2026 or later. For example, 2025 passes and 2026 raises "Box 13b
			// can only be a prior year."
			ValidateTrue(Late_Contrib_Year_.IsEmpty() == false && Late_Contrib_Year_ > 2025, "Box 13b can only be a prior year.", "Late_Contrib_Year_");

			// Checks that a filled year is made of exactly four digits; an empty year skips the
			// check.
			ValidateTrue(Late_Contrib_Year_.IsEmpty() == false && !Late_Contrib_Year_.IsMatch(@"^\d{4}$"), "Please enter a valid year in Box 13b.", 
				"Late_Contrib_Year_");

			// An empty code skips this check. Otherwise the upper-cased code must match one listed
			// value exactly, so FD passes and FDX fails.
			ValidateTrue(!Late_Contrib_Code_.IsEmpty() && !Late_Contrib_Code_.IsMatch(@"^(FD|PO|SC|EO13239|EO12744|EO13119|PL106-21|PL115-97)$"), "Please enter a valid postponed contribution code in Box 13C.", 
				"Late_Contrib_Code_");

			// Boxes 13a, 13b and 13c must all be filled or all empty. This rule covers an empty
			// 13a; the next covers a filled 13a with 13b or 13c missing. For example, 13a = 500
			// with a year but no code fails the next rule.
			ValidateTrue(Late_contrib_.IsEmpty() && (Late_Contrib_Year_.IsEmpty() == false || Late_Contrib_Code_.IsEmpty() == false), "A value is required in Box 13a when there is a value in Box 13b and/or Box 13c.",
				"Late_contrib_", "Late_Contrib_Year_", "Late_Contrib_Code_");

			ValidateTrue(Late_contrib_.IsEmpty() == false && (Late_Contrib_Year_.IsEmpty() || Late_Contrib_Code_.IsEmpty()), "A value is required in Box 13b and Box 13c when there is a value in Box 13a.",
				"Late_contrib_", "Late_Contrib_Year_", "Late_Contrib_Code_");

			// Same pattern as Box 13: the code is checked against its list, and then the next two
			// rules require Box 14a and 14b together, one direction each.
			ValidateTrue(!Repayment_Code_.IsEmpty() && !Repayment_Code_.IsMatch(@"^(QR|DD|BA|EP|TI|DA|HP)$"), "Please enter a valid repayment code in Box 14b.",
				"Repayment_Code_");

			ValidateTrue((Repayments_.IsEmpty() && Repayment_Code_.IsEmpty() == false), "A value is required in Box 14a when there is a value in Box 14b.",
				"Repayments_", "Repayment_Code_");

			ValidateTrue(Repayments_.IsEmpty() == false && Repayment_Code_.IsEmpty(), "Box 14b Code is required when Box 14a Repayments is not blank.",
				"Repayments_", "Repayment_Code_");

			// Each IsEqual test excludes one allowed code, so the rule fires only when a non-empty
			// code matches none of them. To add a code, add one more IsEqual term.
			ValidateTrue(!specified_asset_codes_.IsEmpty() && !specified_asset_codes_.IsEqual("A") && !specified_asset_codes_.IsEqual("B") && !specified_asset_codes_.IsEqual("C") && !specified_asset_codes_.IsEqual("D") && !specified_asset_codes_.IsEqual("E") && !specified_asset_codes_.IsEqual("F") && !specified_asset_codes_.IsEqual("G") && !specified_asset_codes_.IsEqual("H") && !specified_asset_codes_.IsEqual("AB") && !specified_asset_codes_.IsEqual("AC") && !specified_asset_codes_.IsEqual("AD") && !specified_asset_codes_.IsEqual("AE") && !specified_asset_codes_.IsEqual("AF") && !specified_asset_codes_.IsEqual("AG") && !specified_asset_codes_.IsEqual("BA") && !specified_asset_codes_.IsEqual("BC") && !specified_asset_codes_.IsEqual("BD") && !specified_asset_codes_.IsEqual("BE") && !specified_asset_codes_.IsEqual("BF") && !specified_asset_codes_.IsEqual("BG") && !specified_asset_codes_.IsEqual("CA") && !specified_asset_codes_.IsEqual("CB") && !specified_asset_codes_.IsEqual("CD") && !specified_asset_codes_.IsEqual("CE") && !specified_asset_codes_.IsEqual("CF") && !specified_asset_codes_.IsEqual("CG") && !specified_asset_codes_.IsEqual("DA") && !specified_asset_codes_.IsEqual("DB") && !specified_asset_codes_.IsEqual("DC") && !specified_asset_codes_.IsEqual("DE") && !specified_asset_codes_.IsEqual("DF") && !specified_asset_codes_.IsEqual("DG") && !specified_asset_codes_.IsEqual("EA") && !specified_asset_codes_.IsEqual("EB") && !specified_asset_codes_.IsEqual("EC") && !specified_asset_codes_.IsEqual("ED") && !specified_asset_codes_.IsEqual("EF") && !specified_asset_codes_.IsEqual("EG") && !specified_asset_codes_.IsEqual("FA") && !specified_asset_codes_.IsEqual("FB") && !specified_asset_codes_.IsEqual("FC") && !specified_asset_codes_.IsEqual("FD") && !specified_asset_codes_.IsEqual("FE") && !specified_asset_codes_.IsEqual("FG") && !specified_asset_codes_.IsEqual("GA") && !specified_asset_codes_.IsEqual("GB") && !specified_asset_codes_.IsEqual("GC") && !specified_asset_codes_.IsEqual("GD") && !specified_asset_codes_.IsEqual("GE") && !specified_asset_codes_.IsEqual("GF"), "Please enter a valid code in Box 15b.",
				"specified_asset_codes_");

			// Box 15a and 15b must both be filled or both empty, with one rule for each direction.
			// Each failure is filed under both fields.
			ValidateTrue(FMV_specified_assets_.IsEmpty() && !specified_asset_codes_.IsEmpty(), "A value is required in Box 15a when there is a value in Box 15b.",
				"FMV_specified_assets_", "specified_asset_codes_");

			ValidateTrue(!FMV_specified_assets_.IsEmpty() && specified_asset_codes_.IsEmpty(), "A value is required in Box 15b when there is a value in Box 15a.",
				"FMV_specified_assets_", "specified_asset_codes_");


			// The first pattern fires on any character outside the allowed set, and the second
			// looks only at the first character. Account_number_[0] is read only after the empty
			// check, because && stops early. For example, "#12" fails on its first character and
			// "AB 12" fails because of the space.
			ValidateTrue(!Account_number_.IsEmpty() && (Regex.IsMatch(Account_number_, @"[^A-Za-z0-9-'.,&]", RegexOptions.Compiled) || Regex.IsMatch(Account_number_[0].ToString(), @"[^A-Za-z0-9]", RegexOptions.Compiled)),
				"Only characters including A-Z, 0-9, hyphens ( - ), apostrophes ('), period (.), comma (,) and ampersand (&) can be used in Account Number. Must start with letter or number.",
				"Account_number_");
			ValidateTrue(!Account_number_.IsEmpty() && Account_number_.Length > 20, "You can only enter up to 20 characters in Box Account number.", "Account_number_");

			// Both sides are reduced to their digits before comparing. For example, an account
			// number of 123-45-6789 and a participant TIN of 123456789 both become 123456789,
			// which fails.
			ValidateTrue(!Account_number_.IsEmpty() && !PARTICIPANTS_TIN_.IsEmpty() && Regex.Replace(Account_number_, "[^0-9]+", "", RegexOptions.Compiled).IsEqual(Regex.Replace(PARTICIPANTS_TIN_, "[^0-9]+", "", RegexOptions.Compiled)),
				"Account number cannot be the participant's TIN.", "Account_number_");

			// Same digits-only comparison as above, this time against the trustee TIN.
			ValidateTrue(!Account_number_.IsEmpty() && !TRUSTEES_TIN_.IsEmpty() && Regex.Replace(Account_number_, "[^0-9]+", "", RegexOptions.Compiled).IsEqual(Regex.Replace(TRUSTEES_TIN_, "[^0-9]+", "", RegexOptions.Compiled)),
				"Account number cannot be the trustee's or issuer's TIN.", "Account_number_");



			// Unique IRA Form Validation
			ValidateTrue(CORRECTED_.IsTrue() == false && (IRA_contributions_.IsEmpty() || IRA_contributions_.IsZero()) && (Rollover_contributions_.IsEmpty() || Rollover_contributions_.IsZero()) && (Roth_IRA_conversion_amt_.IsEmpty() || Roth_IRA_conversion_amt_.IsZero()) && (Recharacterized_contrib_.IsEmpty() || Recharacterized_contrib_.IsZero()) && (FMV_of_account_.IsEmpty() || FMV_of_account_.IsZero()) && (SEP_contributions_.IsEmpty() || SEP_contributions_.IsZero()) && (SIMPLE_contributions_.IsEmpty() || SIMPLE_contributions_.IsZero()) && (Roth_IRA_contributions_.IsEmpty() || Roth_IRA_contributions_.IsZero()) && (RMD_amount_.IsEmpty() || RMD_amount_.IsZero()) && (Late_contrib_.IsEmpty() || Late_contrib_.IsZero()) && (Repayments_.IsEmpty() || Repayments_.IsZero()) && (FMV_specified_assets_.IsEmpty() || FMV_specified_assets_.IsZero()),
					"An amount greater than zero is required in Box 1, 2, 3, 4, 5, 8, 9, 10, 12b, 13a, 14a, or 15a.",
					"IRA_contributions_", "Rollover_contributions_",
					"Roth_IRA_conversion_amt_", "Recharacterized_contrib_",
					"FMV_of_account_", "SEP_contributions_", "SIMPLE_contributions_",
					"Roth_IRA_contributions_", "RMD_amount_", "Late_contrib_", "Repayments_", "FMV_specified_assets_");
			// When the form is not corrected, the rule above needs at least one of the twelve
			// boxes to be above zero. For a corrected form, this rule needs only one of them to be
			// filled, so Box 1 = 0 passes. Box 6 is in neither list.
			ValidateTrue(CORRECTED_.IsTrue() == true && IRA_contributions_.IsEmpty() && Rollover_contributions_.IsEmpty() && Roth_IRA_conversion_amt_.IsEmpty() && Recharacterized_contrib_.IsEmpty() && FMV_of_account_.IsEmpty() && SEP_contributions_.IsEmpty() && SIMPLE_contributions_.IsEmpty() && Roth_IRA_contributions_.IsEmpty() && RMD_amount_.IsEmpty() && Late_contrib_.IsEmpty() && Repayments_.IsEmpty() && FMV_specified_assets_.IsEmpty(),
						"An amount is required in Box 1, 2, 3, 4, 5, 8, 9, 10, 12b, 13a, 14a, or 15a. Zero is accepted.",
						"IRA_contributions_", "Rollover_contributions_",
						"Roth_IRA_conversion_amt_", "Recharacterized_contrib_",
						"FMV_of_account_", "SEP_contributions_", "SIMPLE_contributions_",
						"Roth_IRA_contributions_", "RMD_amount_", "Late_contrib_", "Repayments_", "FMV_specified_assets_");
			// The pattern allows an optional minus sign, up to 10 whole digits and 1 or 2 decimal
			// places. For example, 1234567890.12 matches and 12345678901 does not. The same
			// pattern repeats for each amount box that follows.
			ValidateTrue(IRA_contributions_.IsEmpty() == false && !IRA_contributions_.IsMatch(@"^-?([0-9]{1,10}[\.][0-9]{1,2}|[0-9]{1,10}|^$)$"), "You can only enter up to 12 numeric characters in Box 1.", "IRA_contributions_");
			ValidateTrue(Rollover_contributions_.IsEmpty() == false && !Rollover_contributions_.IsMatch(@"^-?([0-9]{1,10}[\.][0-9]{1,2}|[0-9]{1,10}|^$)$"), "You can only enter up to 12 numeric characters in Box 2.", "Rollover_contributions_");
			ValidateTrue(Roth_IRA_conversion_amt_.IsEmpty() == false && !Roth_IRA_conversion_amt_.IsMatch(@"^-?([0-9]{1,10}[\.][0-9]{1,2}|[0-9]{1,10}|^$)$"), "You can only enter up to 12 numeric characters in Box 3.", "Roth_IRA_conversion_amt_");
			ValidateTrue(Recharacterized_contrib_.IsEmpty() == false && !Recharacterized_contrib_.IsMatch(@"^-?([0-9]{1,10}[\.][0-9]{1,2}|[0-9]{1,10}|^$)$"), "You can only enter up to 12 numeric characters in Box 4.", "Recharacterized_contrib_");
			ValidateTrue(FMV_of_account_.IsEmpty() == false && !FMV_of_account_.IsMatch(@"^-?([0-9]{1,10}[\.][0-9]{1,2}|[0-9]{1,10}|^$)$"), "You can only enter up to 12 numeric characters in Box 5.", "FMV_of_account_");
			ValidateTrue(Life_insurance_cost_.IsEmpty() == false && !Life_insurance_cost_.IsMatch(@"^-?([0-9]{1,10}[\.][0-9]{1,2}|[0-9]{1,10}|^$)$"), "You can only enter up to 12 numeric characters in Box 6.", "Life_insurance_cost_");
			ValidateTrue(SEP_contributions_.IsEmpty() == false && !SEP_contributions_.IsMatch(@"^-?([0-9]{1,10}[\.][0-9]{1,2}|[0-9]{1,10}|^$)$"), "You can only enter up to 12 numeric characters in Box 8.", "SEP_contributions_");
			ValidateTrue(SIMPLE_contributions_.IsEmpty() == false && !SIMPLE_contributions_.IsMatch(@"^-?([0-9]{1,10}[\.][0-9]{1,2}|[0-9]{1,10}|^$)$"), "You can only enter up to 12 numeric characters in Box 9.", "SIMPLE_contributions_");
			ValidateTrue(Roth_IRA_contributions_.IsEmpty() == false && !Roth_IRA_contributions_.IsMatch(@"^-?([0-9]{1,10}[\.][0-9]{1,2}|[0-9]{1,10}|^$)$"), "You can only enter up to 12 numeric characters in Box 10.", "Roth_IRA_contributions_");
			ValidateTrue(RMD_amount_.IsEmpty() == false && !RMD_amount_.IsMatch(@"^-?([0-9]{1,10}[\.][0-9]{1,2}|[0-9]{1,10}|^$)$"), "You can only enter up to 12 numeric characters in Box 12b.", "RMD_amount_");
			ValidateTrue(Late_contrib_.IsEmpty() == false && !Late_contrib_.IsMatch(@"^-?([0-9]{1,10}[\.][0-9]{1,2}|[0-9]{1,10}|^$)$"), "You can only enter up to 12 numeric characters in Box 13a.", "Late_contrib_");
			ValidateTrue(Repayments_.IsEmpty() == false && !Repayments_.IsMatch(@"^-?([0-9]{1,10}[\.][0-9]{1,2}|[0-9]{1,10}|^$)$"), "You can only enter up to 12 numeric characters in Box 14a.", "Repayments_");
			ValidateTrue(FMV_specified_assets_.IsEmpty() == false && !FMV_specified_assets_.IsMatch(@"^-?([0-9]{1,10}[\.][0-9]{1,2}|[0-9]{1,10}|^$)$"), "You can only enter up to 12 numeric characters in Box 15a.", "FMV_specified_assets_");

			// This second pattern allows no minus sign, so a negative amount that passes the width
			// check above still fails here with the "valid amount" message.
			ValidateTrue(IRA_contributions_.IsEmpty() == false && !IRA_contributions_.IsMatch(@"^\d+(\.?\d{1,2})?$"), "Please enter a valid amount in Box 1.", "IRA_contributions_");
			ValidateTrue(Rollover_contributions_.IsEmpty() == false && !Rollover_contributions_.IsMatch(@"^\d+(\.?\d{1,2})?$"), "Please enter a valid amount in Box 2.", "Rollover_contributions_");
			ValidateTrue(Roth_IRA_conversion_amt_.IsEmpty() == false && !Roth_IRA_conversion_amt_.IsMatch(@"^\d+(\.?\d{1,2})?$"), "Please enter a valid amount in Box 3.", "Roth_IRA_conversion_amt_");
			ValidateTrue(Recharacterized_contrib_.IsEmpty() == false && !Recharacterized_contrib_.IsMatch(@"^\d+(\.?\d{1,2})?$"), "Please enter a valid amount in Box 4.", "Recharacterized_contrib_");
			ValidateTrue(FMV_of_account_.IsEmpty() == false && !FMV_of_account_.IsMatch(@"^\d+(\.?\d{1,2})?$"), "Please enter a valid amount in Box 5.", "FMV_of_account_");
			ValidateTrue(Life_insurance_cost_.IsEmpty() == false && !Life_insurance_cost_.IsMatch(@"^\d+(\.?\d{1,2})?$"), "Please enter a valid amount in Box 6.", "Life_insurance_cost_");
			ValidateTrue(SEP_contributions_.IsEmpty() == false && !SEP_contributions_.IsMatch(@"^\d+(\.?\d{1,2})?$"), "Please enter a valid amount in Box 8.", "SEP_contributions_");
			ValidateTrue(SIMPLE_contributions_.IsEmpty() == false && !SIMPLE_contributions_.IsMatch(@"^\d+(\.?\d{1,2})?$"), "Please enter a valid amount in Box 9.", "SIMPLE_contributions_");
			ValidateTrue(Roth_IRA_contributions_.IsEmpty() == false && !Roth_IRA_contributions_.IsMatch(@"^\d+(\.?\d{1,2})?$"), "Please enter a valid amount in Box 10.", "Roth_IRA_contributions_");
			ValidateTrue(RMD_amount_.IsEmpty() == false && !RMD_amount_.IsMatch(@"^\d+(\.?\d{1,2})?$"), "Please enter a valid amount in Box 12b.", "RMD_amount_");
			ValidateTrue(Late_contrib_.IsEmpty() == false && !Late_contrib_.IsMatch(@"^\d+(\.?\d{1,2})?$"), "Please enter a valid amount in Box 13a.", "Late_contrib_");
			ValidateTrue(Repayments_.IsEmpty() == false && !Repayments_.IsMatch(@"^\d+(\.?\d{1,2})?$"), "Please enter a valid amount in Box 14a.", "Repayments_");
			ValidateTrue(FMV_specified_assets_.IsEmpty() == false && !FMV_specified_assets_.IsMatch(@"^\d+(\.?\d{1,2})?$"), "Please enter a valid amount in Box 15a.", "FMV_specified_assets_");
		}

		/// <summary>
	    /// Payer field validation
	    /// </summary>
		private void PayerValidation(IFireFormPayer payer)
		{
			// Every payer rule below files its failures under the property name from PayerToField,
			// so the summary keys match _payerFields.
			ValidateTrue(payer.TinNumber.IsEmpty(), "This field is required.", 
				PayerToField("TinNumber"));

			// This class implements IFireFormPayerNames, so the branch that chooses names by TIN
			// shape runs, and the plain "Payer's name is required" branch below does not.
			var payerNames = this as IFireFormPayerNames;

			if (payerNames != null)
			{
				// only required when there is no TinType property
				ValidateTrue(payer.Name.IsEmpty() && payer.TinNumber.IsMatch(@"^\d{2}-\d{7}$"), "Payer's business or entity name is required when TIN type is EIN.", 
					PayerToField("Name"));

				// Covers a TIN with neither shape. For example, 123456789 without hyphens makes
				// the business name required and leaves the first and last names optional.
				ValidateTrue(payer.Name.IsEmpty() && payer.TinNumber.IsMatch(@"^\d{2}-\d{7}$") == false && payer.TinNumber.IsMatch(@"^\d{3}-\d{2}-\d{4}$") == false, "Payer's business or entity name is required.",
					PayerToField("Name"));

				// An SSN-shaped TIN needs first and last names but, by these rules, no business
				// name.
				ValidateTrue(payerNames.FirstName.IsEmpty() && payer.TinNumber.IsMatch(@"^\d{3}-\d{2}-\d{4}$"), "Payer's first name is required if TIN type is SSN.", 
					PayerToField("FirstName"));

				ValidateTrue(payerNames.LastName.IsEmpty() && payer.TinNumber.IsMatch(@"^\d{3}-\d{2}-\d{4}$"), "Payer’s last name is required if TIN type is SSN.", 
					PayerToField("LastName"));
			}
			else
			{
				ValidateTrue(payer.Name.IsEmpty(), "Payer's name is required.", 
					PayerToField("Name"));
			}

			// The alternative ^$ in the pattern lets an empty string pass. In practice the IsEmpty
			// guard in front already skips empty names.
			ValidateTrue(payer.Name.IsEmpty() == false && payer.Name.IsMatch(@"^[a-zA-Z0-9,\.&'\- ]*$|^$") == false, "Payer name may only contain A-Z, 0-9, hyphens, apostrophes, period, comma, and ampersand.", 
				PayerToField("Name"));

			ValidateTrue(payer.StreetAddress.IsEmpty(), "This field is required.", 
				PayerToField("StreetAddress"));

			// Rejects an address made only of zeros after trimming, such as "000" or " 0 ".
			ValidateTrue(payer.StreetAddress.IsEmpty() == false && payer.StreetAddress.Trim().IsMatch(@"^[0]+$"), "Please enter a valid Address.", 
				PayerToField("StreetAddress"));

			ValidateTrue(payer.Country.IsEmpty(), "This field is required.",
				PayerToField("Country"));

			// Any country other than US fails, even one that would pass the recipient country
			// list.
			ValidateTrue(payer.Country.IsEmpty() == false && payer.Country.IsMatch("^(US)$") == false, "Only US is accepted for Payer country.", 
				PayerToField("Country"));

			ValidateTrue(payer.State.IsEmpty(), "This field is required.", 
				PayerToField("State"));

			// The list holds the states and DC, the territories and the military codes AA, AE and
			// AP. The value is matched as stored, and the trustee state is not upper-cased.
			ValidateTrue(payer.State.IsEmpty() == false && payer.State.IsMatch("^(AL|AK|AZ|AR|CA|CO|CT|DE|DC|FL|GA|HI|ID|IL|IN|IA|KS|KY|LA|ME|MD|MA|MI|MN|MS|MO|MT|NE|NV|NH|NJ|NM|NY|NC|ND|OH|OK|OR|PA|RI|SC|SD|TN|TX|UT|VT|VA|WA|WV|WI|WY|AS|GU|PR|VI|AA|AE|AP|FM|MP|MH|PW)$") == false, 
				"Please enter a valid state code.",
				PayerToField("State"));

			ValidateTrue(payer.City.IsEmpty(), "This field is required.", 
				PayerToField("City"));

			// City is trimmed before the character check, so leading or trailing spaces do not
			// cause a failure.
			ValidateTrue(payer.City.IsEmpty() == false && payer.City.Trim().IsMatch(@"^[a-zA-Z0-9,\.&'\- ]*$|^$") == false, "Please enter a valid City.",
				PayerToField("City"));

			ValidateTrue(payer.PostalCode.IsEmpty(), "This field is required.", 
				PayerToField("PostalCode"));

			// There are no zip checks in 1042-S
			if ((this is I_1042_S) == false)
			{
				// An empty postal code is excluded here, so it gets only the required message from
				// the rule above rather than two messages.
				ValidateTrue(!(payer.PostalCode.IsEmpty() || payer.PostalCode.IsMatch(@"^(\d{5})$|^(\d{9})$|^(\d{5})-(\d{4})$")),
					"Please enter a valid ZIP code.", PayerToField("PostalCode"));
			}

			// Accepts North American numbers such as (212) 555-0147, 212-555-0147 or 2125550147.
			// It rejects the repeated sequences 111-111-1111 through 999-999-9999, 987-654-3210
			// and 123-456-7890, an area code of 000 and an exchange of 000.
			ValidateTrue(payer.PhoneNumber.IsEmpty() == false &&
				// The following checks the phone number format (US or CA)
				(payer.Country.IsEmpty() || payer.Country.IsEqual("US") || payer.Country.IsEqual("CA")) &&
						payer.PhoneNumber.IsMatch(
						@"^(?!\(?111\)?-? *(111)-? *-?(1111))(?!\(?222\)?-? *(222)-? *-?(2222))(?!\(?333\)?-? *(333)-? *-?(3333))(?!\(?444\)?-? *(444)-? *-?(4444))(?!\(?555\)?-? *(555)-? *-?(5555))(?!\(?666\)?-? *(666)-? *-?(6666))(?!\(?777\)?-? *(777)-? *-?(7777))(?!\(?888\)?-? *(888)-? *-?(8888))(?!\(?999\)?-? *(999)-? *-?(9999))(?!\(?987\)?-? *(654)-? *-?(3210))(?!\(?123\)?-? *(456)-? *-?(7890))(?!\(?000\)?)\(?\d{3}\)?-? *(?!000)\d{3}-? *-?\d{4}$") == false,
						// End condition, meaning, this is NOT a phone number
						"Please enter a valid phone number.",
						 PayerToField("PhoneNumber"));

			ValidateTrue(payer.Email.IsEmpty() == false && payer.Email.IsMatch(@"^(([A-Za-z0-9~!#$%^&*_+{}|?’=/`](\.|-|\+){0,1})+[A-Za-z0-9~!#$%^&*_+{}|?’=/`]|[A-Za-z0-9])\@([A-Za-z0-9])+((-){0,1}[A-Za-z0-9]+)+((\.){1}[A-Za-z0-9]+)+$") == false, 
					"Please enter a valid email.", 
					PayerToField("Email"));

			// Each form type has its own wording for the missing-phone message. This record
			// implements IForm5498, so the IForm5498 check below is the one that applies here. A
			// form matching several tests would get one message for each.
			if (this is I_1099_MISC || this is I_1099_NEC || this is I_1099_B || this is I_1099_DIV || this is I_1099_INT || this is I_1099_R || this is I_1099_G)
			{
				ValidateTrue(payer.PhoneNumber.IsEmpty(), "Please enter a valid Payer Telephone no.", PayerToField("PhoneNumber"));
			}

			if (this is IW_2 || this is IW_2C || this is I_1094_C || this is I_1095_C)
			{
				ValidateTrue(payer.PhoneNumber.IsEmpty(), "Please enter a valid Employer Telephone no.", PayerToField("PhoneNumber"));
			}
			
			if (this is I_1098_T || this is I_1099_S || this is I_1099_K)
			{
				ValidateTrue(payer.PhoneNumber.IsEmpty(), "Please enter a valid Filer Telephone no.", PayerToField("PhoneNumber"));
			}
			
			if (this is I_1095_B || this is I_5498_QA)
			{
				ValidateTrue(payer.PhoneNumber.IsEmpty(), "Please enter a valid Issuer Telephone no.", PayerToField("PhoneNumber"));
			}
			
			if (this is IForm5498)
			{
				ValidateTrue(payer.PhoneNumber.IsEmpty(), "Please enter a valid Trustee or Issuer Telephone no.", PayerToField("PhoneNumber"));
			}
			
			if (this is I_5498_SA || this is I_941)
			{
				ValidateTrue(payer.PhoneNumber.IsEmpty(), "Please enter a valid Trustee Telephone no.", PayerToField("PhoneNumber"));
			}
			
			if (this is I_1098)
			{
				ValidateTrue(payer.PhoneNumber.IsEmpty(), "Please enter a valid Lender Telephone no.", PayerToField("PhoneNumber"));
			}
			
			if (this is I_1099_C)
			{
				ValidateTrue(payer.PhoneNumber.IsEmpty(), "Please enter a valid Creditor Telephone no.", PayerToField("PhoneNumber"));
			}
			
			if (this is I_1042_S)
			{
				ValidateTrue(payer.PhoneNumber.IsEmpty(), "Please enter a valid Witholding Agent Telephone no.", PayerToField("PhoneNumber"));
			}
			
			if (this is I_940)
			{
				ValidateTrue(payer.PhoneNumber.IsEmpty(), "Please enter a valid Employer Telephone no.", PayerToField("PhoneNumber"));
			}
		}


		/// <summary>
		/// Recipient specific validation
		/// </summary>
		private void RecipientValidation(IFireFormRecipient recipient)
		{
			// Every record type except I_1095_B needs the participant TIN.
			if (this is I_1095_B == false)
			{
				ValidateTrue(recipient.TinNumber.IsEmpty(), "This field is required.", 
					RecipientToField("TinNumber"));
			}

			// Only the character set is checked here; the name itself becomes required only
			// through the TIN-shape rules below.
			ValidateTrue(recipient.FirstName.IsEmpty() == false && recipient.FirstName.IsMatch(@"^[a-zA-Z0-9,\.&'\- ]*$|^$") == false, "Recipient first name may only contain A-Z, 0-9, hyphens, apostrophes, period, comma, and ampersand.", 
				RecipientToField("FirstName"));

			// This class implements IFireFormRecipientBusinessName, so this branch runs, and the
			// else branch that always requires a last name does not.
			var recipientBusiness = this as IFireFormRecipientBusinessName;

			if (recipientBusiness != null)
			{
				// only required when there is no TinType property
				ValidateTrue(recipientBusiness.BusinessName.IsEmpty() && recipient.TinNumber.IsMatch(@"^\d{2}-\d{7}$"), "Recipient's business or entity name is required when TIN type is EIN.", 
					RecipientToField("BusinessName"));

				ValidateTrue(recipient.FirstName.IsEmpty() && recipient.TinNumber.IsMatch(@"^\d{3}-\d{2}-\d{4}$"), "Recipient's first name is required if TIN type is SSN.", 
					RecipientToField("FirstName"));

				ValidateTrue(recipient.LastName.IsEmpty() && recipient.TinNumber.IsMatch(@"^\d{3}-\d{2}-\d{4}$"), "Recipient's last name is required if TIN type is SSN.", 
					RecipientToField("LastName"));

				// Applies only when the TIN is neither SSN- nor EIN-shaped. The participant then
				// needs a business name or both first and last names, and the failure is filed
				// under all three name fields.
				ValidateTrue(
						(recipientBusiness.BusinessName.IsEmpty() 
						&& (recipient.FirstName.IsEmpty() || recipient.LastName.IsEmpty())
						 && recipient.TinNumber.IsMatch(@"^\d{3}-\d{2}-\d{4}$") == false
						  && recipient.TinNumber.IsMatch(@"^\d{2}-\d{7}$") == false), 
						"You must enter either both first and last name or business or entity name.", 
					RecipientToField("FirstName"), RecipientToField("LastName"), RecipientToField("BusinessName"));
			}
			else
			{
				ValidateTrue(recipient.LastName.IsEmpty(), "Recipient's last name is required.", 
					RecipientToField("LastName"));
			}

			ValidateTrue(recipient.LastName.IsEmpty() == false && recipient.LastName.IsMatch(@"^[a-zA-Z0-9,\.&'\- ]*$|^$") == false, "Recipient last name may only contain A-Z, 0-9, hyphens, apostrophes, period, comma, and ampersand.", 
				RecipientToField("LastName"));

			// Letters only. Together with Truncate(1), a valid middle initial is exactly one
			// letter.
			ValidateTrue(recipient.MiddleName.IsEmpty() == false && recipient.MiddleName.IsMatch(@"^[a-zA-Z]*$|^$") == false, "Recipient's Middle Initial may only contain 1 alpha character.", 
				RecipientToField("MiddleName"));

			ValidateTrue(recipient.Suffix.IsEmpty() == false && recipient.Suffix.IsMatch(@"^[a-zA-Z0-9,\.&'\- ]*$|^$") == false, "Recipient suffix may only contain A-Z, 0-9, hyphens, apostrophes, period, comma, and ampersand.", 
				RecipientToField("Suffix"));

			ValidateTrue(recipient.StreetAddress1.IsEmpty(), "This field is required.",
				RecipientToField("StreetAddress1"));

			// Same all-zeros rejection as the payer address, applied to the first address line
			// only.
			ValidateTrue(recipient.StreetAddress1.IsEmpty() == false 
							&& recipient.StreetAddress1.Trim().IsMatch(@"^[0]+$"), "Please enter a valid Address.", 
							RecipientToField("StreetAddress1"));

			
			ValidateTrue(recipient.Country.IsEmpty(), "This field is required.", 
				RecipientToField("Country"));

			// Country must match *ONE of* the IRS' two char codes
			ValidateTrue(recipient.Country.IsEmpty() == false && recipient.Country.IsMatch(@"^(AF|AX|AL|AG|AQ|AN|AO|AV|AY|AC|AR|AM|AA|AT|AS|AU|AJ|BF|BA|FQ|BG|BB|BO|BE|BH|BN|BD|BT|BL|BK|BC|BV|BR|IO|VI|BX|BU|UV|BM|BY|CB|CM|CA|CV|CJ|CT|CD|CI|CH|KT|IP|CK|CO|CN|CF|CG|CW|CR|CS|IV|HR|CU|UC|CY|EZ|DA|DX|DJ|DO|DR|TT|EC|EG|ES|EK|ER|EN|ET|FK|FO|FM|FJ|FI|FR|FP|FS|GB|GA|GG|GM|GH|GI|GR|GL|GJ|GQ|GT|GK|GV|PU|GY|HA|HM|VT|HO|HK|HQ|HU|IC|IN|ID|IR|IZ|EI|IS|IT|JM|JN|JA|DQ|JE|JQ|JO|KZ|KE|KQ|KR|KN|KS|KV|KU|KG|LA|LG|LE|LT|LI|LY|LS|LH|LU|MC|MK|MA|MI|MY|MV|ML|MT|IM|RM|MR|MP|MF|MX|MQ|MD|MN|MG|MJ|MH|MO|MZ|WA|NR|BQ|NP|NL|NC|NZ|NU|NG|NI|NE|NF|CQ|NO|MU|OC|PK|PS|LQ|PM|PP|PF|PA|PE|RP|PC|PL|PO|RQ|QA|RO|RS|RW|TB|RN|WS|SM|TP|SA|SG|RI|SE|SL|SN|NN|LO|SI|BP|SO|SF|SX|SP|PG|CE|SH|SC|ST|SB|VC|SU|NS|SV|WZ|SW|SZ|SY|TW|TI|TZ|TH|TO|TL|TN|TD|TS|TU|TX|TK|TV|UG|UP|AE|UK|US|UY|UZ|NH|VE|VM|VQ|WQ|WF|WI|YM|ZA|ZI|OD)$") == false, "Please enter a valid country code.",
					RecipientToField("Country"));

			ValidateTrue(recipient.State.IsEmpty(), "This field is required.", 
				RecipientToField("State"));

			// The state-code list is checked only for US. For example, a CA country with state ON
			// passes, while the required-state rule above still applies to every country.
			ValidateTrue(recipient.Country.IsEmpty() == false && recipient.Country.IsEqual("US") && recipient.State.IsEmpty() == false && recipient.State.IsMatch(@"^(AL|AK|AZ|AR|CA|CO|CT|DE|DC|FL|GA|HI|ID|IL|IN|IA|KS|KY|LA|ME|MD|MA|MI|MN|MS|MO|MT|NE|NV|NH|NJ|NM|NY|NC|ND|OH|OK|OR|PA|RI|SC|SD|TN|TX|UT|VT|VA|WA|WV|WI|WY|AS|GU|PR|VI|AA|AE|AP|FM|MP|MH|PW)$") == false, 
				"Please enter a valid state code.",
				RecipientToField("State"));

			ValidateTrue(recipient.City.IsEmpty(), "This field is required.", 
				RecipientToField("City"));

			ValidateTrue(recipient.City.IsEmpty() == false && recipient.City.Trim().IsMatch(@"^[a-zA-Z0-9,\.&'\- ]*$|^$") == false, "Please enter a valid City.", 
				RecipientToField("City"));

			ValidateTrue(recipient.PostalCode.IsEmpty(), "This field is required.", 
				RecipientToField("PostalCode"));

			// There are no zip checks in 1042-S
			if ((this is I_1042_S) == false)
			{
				// The ZIP format is checked only for US participants, so a Canadian postal code
				// such as K1A 0B1 passes as long as it is not empty.
				ValidateTrue(recipient.Country.IsEmpty() == false && recipient.Country.IsEqual("US") && !(recipient.PostalCode.IsEmpty() || recipient.PostalCode.IsMatch(@"^(\d{5})$|^(\d{9})$|^(\d{5})-(\d{4})$")),
				 "Please enter a valid ZIP code.", RecipientToField("PostalCode"));
			}

			// This rule uses the North American pattern when the country is empty, US or CA. The
			// next rule handles every other country with the looser digits-and-spaces pattern, so
			// only one of the two can fire for a given country.
			ValidateTrue(recipient.PhoneNumber.IsEmpty() == false 
			// The following checks the phone number format (US or CA)
			&& ((recipient.Country.IsEmpty() || recipient.Country.IsEqual("US") || recipient.Country.IsEqual("CA")) 
					&&

						recipient.PhoneNumber.IsMatch(
						@"^(?!\(?111\)?-? *(111)-? *-?(1111))(?!\(?222\)?-? *(222)-? *-?(2222))(?!\(?333\)?-? *(333)-? *-?(3333))(?!\(?444\)?-? *(444)-? *-?(4444))(?!\(?555\)?-? *(555)-? *-?(5555))(?!\(?666\)?-? *(666)-? *-?(6666))(?!\(?777\)?-? *(777)-? *-?(7777))(?!\(?888\)?-? *(888)-? *-?(8888))(?!\(?999\)?-? *(999)-? *-?(9999))(?!\(?987\)?-? *(654)-? *-?(3210))(?!\(?123\)?-? *(456)-? *-?(7890))(?!\(?000\)?)\(?\d{3}\)?-? *(?!000)\d{3}-? *-?\d{4}$") == false), // End condition, meaning, this is NOT a phone number
				"Please enter a valid phone number.",
				RecipientToField("PhoneNumber"));

			// The \s is important because we are relying on RegEx, so spaces in international phone numbers must be accounted for
			ValidateTrue(recipient.PhoneNumber.IsEmpty() == false
			&& ((recipient.Country.IsEmpty() || (recipient.Country.IsEqual("US") == false && recipient.Country.IsEqual("CA") == false)) && recipient.PhoneNumber.IsMatch(@"^([+][\d\s\(\)-]{1,19}|[\d\s\(\)-]{1,20})$") == false), "Please enter a valid phone number.",
				RecipientToField("PhoneNumber"));


			// Same email pattern as the payer rule.
			ValidateTrue(recipient.Email.IsEmpty() == false && recipient.Email.IsMatch(@"^(([A-Za-z0-9~!#$%^&*_+{}|?’=/`](\.|-|\+){0,1})+[A-Za-z0-9~!#$%^&*_+{}|?’=/`]|[A-Za-z0-9])\@([A-Za-z0-9])+((-){0,1}[A-Za-z0-9]+)+((\.){1}[A-Za-z0-9]+)+$") == false, 
					  "Please enter a valid email.", 
					RecipientToField("Email"));
		}


        /// <summary>
        /// Adds a validation failure for each of the fields when the expression is true.
        /// </summary>
        private void ValidateTrue(bool trueExpression, string message, params string[] fields)
		{
			// If the expression is true and fields A and B are given, two ValidatorResult entries
			// carrying the same message are appended. Validate then lists the message under both
			// keys but only once under "form". If no fields are given, nothing is recorded.
			if (trueExpression)
			{
				foreach (var field in fields)
				{
					_formErrors.Add(new ValidatorResult(false, message, field));
				}
			}
		}

		/// <summary>
	    /// Adds a validation failure for each of the fields when the expression is false.
	    /// </summary>
	    private void ValidateFalse(bool falseExpression, string message, params string[] fields)
		{
			// Inverse of ValidateTrue: with a false expression and two fields, two failures
			// carrying the same message are appended.
			if (falseExpression == false)
			{
				foreach(var field in fields)
				{
					_formErrors.Add(new ValidatorResult(false, message, field));
				}
			}
		}

		#endregion

		#region Converters
		/// <summary>
		/// Each entry is named after its property with "#" appended and uses the wrapper type that
		/// matches the value. Values are read through the getters, so Truncate and ToUpper have
		/// already been applied, and null values are passed on unchanged.
		/// </summary>
		public List<LanviLor.FieldData> ToFieldData()
		{
			List<LanviLor.FieldData> fieldData = new List<LanviLor.FieldData>();


			#region Payer(s) Fields			
			// Trustee values come first, in the same order as the backing fields, followed by the
			// computed combined name.
			fieldData.Add(new LanviLor.FieldDataString
			{
				Name = "TRUSTEES_TIN_#",
				Value = TRUSTEES_TIN_,
			});
			fieldData.Add(new LanviLor.FieldDataString
			{
				Name = "TRUSTEES_firstname_#",
				Value = TRUSTEES_firstname_,
			});
			fieldData.Add(new LanviLor.FieldDataString
			{
				Name = "TRUSTEES_lastname_#",
				Value = TRUSTEES_lastname_,
			});
			fieldData.Add(new LanviLor.FieldDataString
			{
				Name = "TRUSTEES_name1_#",
				Value = TRUSTEES_name1_,
			});
			fieldData.Add(new LanviLor.FieldDataString
			{
				Name = "TRUSTEES_street_address1_#",
				Value = TRUSTEES_street_address1_,
			});
			fieldData.Add(new LanviLor.FieldDataString
			{
				Name = "TRUSTEES_street_address2_#",
				Value = TRUSTEES_street_address2_,
			});
			fieldData.Add(new LanviLor.FieldDataString
			{
				Name = "TRUSTEES_city_#",
				Value = TRUSTEES_city_,
			});
			fieldData.Add(new LanviLor.FieldDataString
			{
				Name = "TRUSTEES_state_#",
				Value = TRUSTEES_state_,
			});
			fieldData.Add(new LanviLor.FieldDataString
			{
				Name = "TRUSTEES_postal_code_#",
				Value = TRUSTEES_postal_code_,
			});
			fieldData.Add(new LanviLor.FieldDataString
			{
				Name = "TRUSTEES_country_#",
				Value = TRUSTEES_country_,
			});
			fieldData.Add(new LanviLor.FieldDataString
			{
				Name = "TRUSTEES_telephone_number_#",
				Value = TRUSTEES_telephone_number_,
			});
			fieldData.Add(new LanviLor.FieldDataString
			{
				Name = "TRUSTEES_email_#",
				Value = TRUSTEES_email_,
			});
			fieldData.Add(new LanviLor.FieldDataString
			{
				Name = "TRUSTEES_contact_name_#",
				Value = TRUSTEES_contact_name_,
			});
			// The combined name is computed at this moment, so it matches the first and last names
			// exported just above.
			fieldData.Add(new LanviLor.FieldDataString
			{
				Name = "TRUSTEES_combined_name_#",
				Value = TRUSTEES_combined_name_,
			});
			#endregion
			#region Recipient(s) Fields			
			// The participant block starts with its computed name, then lists the stored
			// participant values.
			fieldData.Add(new LanviLor.FieldDataString
			{
				Name = "PARTICIPANTS_combined_name_#",
				Value = PARTICIPANTS_combined_name_,
			});
			fieldData.Add(new LanviLor.FieldDataString
			{
				Name = "PARTICIPANTS_TIN_#",
				Value = PARTICIPANTS_TIN_,
			});
			fieldData.Add(new LanviLor.FieldDataString
			{
				Name = "PARTICIPANTS_name1_#",
				Value = PARTICIPANTS_name1_,
			});
			fieldData.Add(new LanviLor.FieldDataString
			{
				Name = "PARTICIPANTS_middle_#",
				Value = PARTICIPANTS_middle_,
			});
			fieldData.Add(new LanviLor.FieldDataString
			{
				Name = "PARTICIPANTS_name2_#",
				Value = PARTICIPANTS_name2_,
			});
			fieldData.Add(new LanviLor.FieldDataString
			{
				Name = "PARTICIPANTS_suffix_#",
				Value = PARTICIPANTS_suffix_,
			});
			fieldData.Add(new LanviLor.FieldDataString
			{
				Name = "PARTICIPANTS_businessname_#",
				Value = PARTICIPANTS_businessname_,
			});
			fieldData.Add(new LanviLor.FieldDataString
			{
				Name = "PARTICIPANTS_address1_#",
				Value = PARTICIPANTS_address1_,
			});
			fieldData.Add(new LanviLor.FieldDataString
			{
				Name = "PARTICIPANTS_address2_#",
				Value = PARTICIPANTS_address2_,
			});
			fieldData.Add(new LanviLor.FieldDataString
			{
				Name = "PARTICIPANTS_city_#",
				Value = PARTICIPANTS_city_,
			});
			fieldData.Add(new LanviLor.FieldDataString
			{
				Name = "PARTICIPANTS_state_#",
				Value = PARTICIPANTS_state_,
			});
			fieldData.Add(new LanviLor.FieldDataString
			{
				Name = "PARTICIPANTS_country_#",
				Value = PARTICIPANTS_country_,
			});
			fieldData.Add(new LanviLor.FieldDataString
			{
				Name = "PARTICIPANTS_ZIP_#",
				Value = PARTICIPANTS_ZIP_,
			});
			fieldData.Add(new LanviLor.FieldDataString
			{
				Name = "PARTICIPANTS_phone_#",
				Value = PARTICIPANTS_phone_,
			});
			fieldData.Add(new LanviLor.FieldDataString
			{
				Name = "PARTICIPANTS_email_#",
				Value = PARTICIPANTS_email_,
			});
			#endregion
			// Box amounts go out as decimals, so a null box becomes a null value rather than zero.
			fieldData.Add(new LanviLor.FieldDataDecimal
			{
				Name = "IRA_contributions_#",
				Value = IRA_contributions_,
			});
			fieldData.Add(new LanviLor.FieldDataDecimal
			{
				Name = "Rollover_contributions_#",
				Value = Rollover_contributions_,
			});
			fieldData.Add(new LanviLor.FieldDataDecimal
			{
				Name = "Roth_IRA_conversion_amt_#",
				Value = Roth_IRA_conversion_amt_,
			});
			fieldData.Add(new LanviLor.FieldDataDecimal
			{
				Name = "Recharacterized_contrib_#",
				Value = Recharacterized_contrib_,
			});
			fieldData.Add(new LanviLor.FieldDataDecimal
			{
				Name = "FMV_of_account_#",
				Value = FMV_of_account_,
			});
			fieldData.Add(new LanviLor.FieldDataDecimal
			{
				Name = "Life_insurance_cost_#",
				Value = Life_insurance_cost_,
			});
			// Box 7 flags are exported one by one. Nothing here enforces the account-type
			// combination rules, which only Validate checks.
			fieldData.Add(new LanviLor.FieldDataBool
			{
				Name = "Type_of_account_IRA_#",
				Value = Type_of_account_IRA_,
			});
			fieldData.Add(new LanviLor.FieldDataBool
			{
				Name = "Type_of_account_SEP_#",
				Value = Type_of_account_SEP_,
			});
			fieldData.Add(new LanviLor.FieldDataBool
			{
				Name = "Type_of_account_SIMPLE_#",
				Value = Type_of_account_SIMPLE_,
			});
			fieldData.Add(new LanviLor.FieldDataBool
			{
				Name = "Type_of_account_Roth_IRA_#",
				Value = Type_of_account_Roth_IRA_,
			});
			fieldData.Add(new LanviLor.FieldDataDecimal
			{
				Name = "SEP_contributions_#",
				Value = SEP_contributions_,
			});
			fieldData.Add(new LanviLor.FieldDataDecimal
			{
				Name = "SIMPLE_contributions_#",
				Value = SIMPLE_contributions_,
			});
			fieldData.Add(new LanviLor.FieldDataDecimal
			{
				Name = "Roth_IRA_contributions_#",
				Value = Roth_IRA_contributions_,
			});
			fieldData.Add(new LanviLor.FieldDataBool
			{
				Name = "RMD_for_2019_#",
				Value = RMD_for_2019_,
			});
			// The RMD date keeps its DateTime value. Formatting is left to the receiver of the
			// field data.
			fieldData.Add(new LanviLor.FieldDataDate
			{
				Name = "RMD_date_#",
				Value = RMD_date_,
			});
			fieldData.Add(new LanviLor.FieldDataDecimal
			{
				Name = "RMD_amount_#",
				Value = RMD_amount_,
			});
			fieldData.Add(new LanviLor.FieldDataDecimal
			{
				Name = "Late_contrib_#",
				Value = Late_contrib_,
			});
			// The Box 13b year is exported as an integer, separate from the Box 13c code that
			// follows.
			fieldData.Add(new LanviLor.FieldDataInt
			{
				Name = "Late_Contrib_Year_#",
				Value = Late_Contrib_Year_,
			});
			fieldData.Add(new LanviLor.FieldDataString
			{
				Name = "Late_Contrib_Code_#",
				Value = Late_Contrib_Code_,
			});
			fieldData.Add(new LanviLor.FieldDataDecimal
			{
				Name = "Repayments_#",
				Value = Repayments_,
			});
			fieldData.Add(new LanviLor.FieldDataString
			{
				Name = "Repayment_Code_#",
				Value = Repayment_Code_,
			});
			fieldData.Add(new LanviLor.FieldDataDecimal
			{
				Name = "FMV_specified_assets_#",
				Value = FMV_specified_assets_,
			});
			fieldData.Add(new LanviLor.FieldDataString
			{
				Name = "specified_asset_codes_#",
				Value = specified_asset_codes_,
			});
			fieldData.Add(new LanviLor.FieldDataString
			{
				Name = "Account_number_#",
				Value = Account_number_,
			});
			fieldData.Add(new LanviLor.FieldDataBool
			{
				Name = "CORRECTED_#",
				Value = CORRECTED_,
			});
			fieldData.Add(new LanviLor.FieldDataBool
			{
 				Name = "VOID_#",
				Value = VOID_,
			});
			// The two computed address lines come last, built from the current city, state, postal
			// code and country values.
			fieldData.Add(new LanviLor.FieldDataString
			{
				Name = "TRUSTEES_city_state_country_zip_#",
				Value = TRUSTEES_city_state_country_zip_,
			});
			fieldData.Add(new LanviLor.FieldDataString
			{
				Name = "PARTICIPANTS_city_state_country_zip_#",
				Value = PARTICIPANTS_city_state_country_zip_,
			});

			// The list is newly built on every call, so changes a caller makes to it do not affect
			// this record.
			return fieldData;
		}

		/// <summary>
		/// Strips a leading underscore when it is followed by a digit.
		/// </summary>
		private string StripLeadingUnderscore(string value)
		{
			// A value shorter than two characters, or one not starting with an underscore followed
			// by a digit, is returned as is. A null value throws, because Length is read first.
			if (value.Length < 2 || (value[0] == '_' && char.IsDigit(value[1])) == false)
			{
				return value;
			}

			// For example, "_5498" becomes "5498", while "_a1" and "5498" come back unchanged.
			return value.Substring(1);
		}

		#endregion

		#endregion


		#region State Fields

		/// <summary>
		/// Shared by all instances and empty as declared. StateFilingList hands out copies of it.
		/// </summary>
		static readonly string[] StateFiling = new string[]{
				
			};
		#endregion
	}
}
