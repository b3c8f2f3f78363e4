/*
 * Adds to the partial W_2C form model: length-capped text properties, combined city/state/zip
 * lines, the mapping of the payer, payer-contact and recipient interfaces onto the employer and
 * employee fields, and validation. Validate clears _formErrors and adds required-field checks. It
 * lists each employer field in _payerFields and each employee field in _recipientFields. It then
 * runs the payer, recipient and form-level validations and folds every failed result into a
 * JSON-like payload. Because the interface members read and write the same storage as the named
 * properties, checks that go through the interfaces see the form's own values.
 */
using System.Collections.Generic;
using System.Linq;
using FireFormInterfaces;
using FireFormInterfaces.Forms2026;

namespace RalriTo.Forms2026;

public partial class W_2C : IW_2C, IId, IFormValidation, IFireFormPayer, IFireFormPayerContact, IFireFormRecipient
{
	public string? Kind_of_Employer_Corrected_
	{
		// Both get and set pass the value through Truncate(25) and ToUpper, so a value written to
		// the backing field by another path is still capped and upper-cased when read; null stays
		// null through the ?. calls.
		get => _Kind_of_Employer_Corrected_?.Truncate(25).ToUpper();
		set => _Kind_of_Employer_Corrected_ = value?.Truncate(25).ToUpper();
	}
	public bool? Corrected_SSN_ { get; set; }
	public string? Employees_prev_SSN_ { get; set; }
	public string? Employees_prev_name_
	{
		get => _Employees_prev_name_?.Truncate(30);
		set => _Employees_prev_name_ = value?.Truncate(30);
	}
	public string? Prev_Initiat_
	{
		get => _Prev_Initiat_?.Truncate(1);
		set => _Prev_Initiat_ = value?.Truncate(1);
	}
	public string? Employees_prev_last_
	{
		get => _Employees_prev_last_?.Truncate(20);
		set => _Employees_prev_last_ = value?.Truncate(20);
	}
	public string? Prev_suff_
	{
		get => _Prev_suff_?.Truncate(3);
		set => _Prev_suff_ = value?.Truncate(3);
	}
	/// <summary>
	/// Computed on every read from the employer city, state, zip and country, so it has no setter
	/// and always reflects the current parts.
	/// </summary>
	public string? Employers_City_State_Zip_ => new CityStateZipCountryFormatter{City = Employers_city_, State = Employers_state_, Zip = Employers_code_, Country=Employers_country_}.Format();
	public string? Employees_City_State_Zip_ => new CityStateZipCountryFormatter{City = Employees_city_, State = Employees_state_, Zip = Employees_code_, Country = Employees_country_}.Format();
	public string? Tax_year_
	{
		get => _Tax_year_?.Truncate(4);
		set => _Tax_year_ = value?.Truncate(4);
	}

	# region Explicit Interface Implementations
	/// <summary>
	/// Each explicit member reads and writes the matching employer property, so a generic payer
	/// routine sees this form's data without knowing its field names.
	/// </summary>
	string? IFireFormPayer.TinNumber { get => Employers_FED_EIN_; set => Employers_FED_EIN_ = value; }
	string? IFireFormPayer.Name { get => Employers_name_; set => Employers_name_ = value; }
	string? IFireFormPayer.StreetAddress { get => Employers_address1_; set => Employers_address1_ = value; }
	string? IFireFormPayer.StreetAddress2 { get => Employers_address2_; set => Employers_address2_ = value; }
	string? IFireFormPayer.Country { get => Employers_country_; set => Employers_country_ = value; }
	string? IFireFormPayer.City { get => Employers_city_; set => Employers_city_ = value; }
	string? IFireFormPayer.State { get => Employers_state_; set => Employers_state_ = value; }
	string? IFireFormPayer.PostalCode { get => Employers_code_; set => Employers_code_ = value; }
	string? IFireFormPayer.PhoneNumber { get => Employers_phone_; set => Employers_phone_ = value; }
	string? IFireFormPayer.Email { get => Employers_email_; set => Employers_email_ = value; }
	string? IFireFormPayerContact.Contact { get => Employers_contact_name_; set => Employers_contact_name_ = value; }
	string? IFireFormRecipient.TinNumber { get => Employees_SSN_; set => Employees_SSN_ = value; }
	string? IFireFormRecipient.FirstName { get => Employees_first_; set => Employees_first_ = value; }
	string? IFireFormRecipient.MiddleName { get => Initiat_; set => Initiat_ = value; }
	string? IFireFormRecipient.LastName { get => Employees_last_; set => Employees_last_ = value; }
	string? IFireFormRecipient.Suffix { get => Suff_; set => Suff_ = value; }
	string? IFireFormRecipient.StreetAddress1 { get => Employees_address1_; set => Employees_address1_ = value; }
	string? IFireFormRecipient.StreetAddress2 { get => Employees_address2_; set => Employees_address2_ = value; }
	string? IFireFormRecipient.Country { get => Employees_country_; set => Employees_country_ = value; }
	string? IFireFormRecipient.City { get => Employees_city_; set => Employees_city_ = value; }
	string? IFireFormRecipient.State { get => Employees_state_; set => Employees_state_ = value; }
	string? IFireFormRecipient.PostalCode { get => Employees_code_; set => Employees_code_ = value; }
	string? IFireFormRecipient.PhoneNumber { get => Employees_phone_; set => Employees_phone_ = value; }
	string? IFireFormRecipient.Email { get => Employees_email_; set => Employees_email_ = value; }
	# endregion
	
    /// <summary>
    /// Turns a payer interface member name into this form's property name, for example "PostalCode"
    /// gives "Employers_code_"; a name it doesn't know gives an empty string.
    /// </summary>
    private string PayerToField(string payerFieldName)
    {
	    return payerFieldName switch
	    {
			"TinNumber" => nameof(Employers_FED_EIN_),
			"Name" => nameof(Employers_name_),
			"StreetAddress" => nameof(Employers_address1_),
			"StreetAddress2" => nameof(Employers_address2_),
			"Country" => nameof(Employers_country_),
			"City" => nameof(Employers_city_),
			"State" => nameof(Employers_state_),
			"PostalCode" => nameof(Employers_code_),
			"PhoneNumber" => nameof(Employers_phone_),
			"Email" => nameof(Employers_email_),
			"Contact" => nameof(Employers_contact_name_),
			_ => ""
		};
    }

    /// <summary>
    /// Same mapping for recipient names, for example "MiddleName" gives "Initiat_"; note the
    /// recipient side uses "StreetAddress1" while the payer side uses "StreetAddress".
    /// </summary>
    private string RecipientToField(string recipientFieldName)
    {
	    return recipientFieldName switch
	    {
			"TinNumber" => nameof(Employees_SSN_),
			"FirstName" => nameof(Employees_first_),
			"MiddleName" => nameof(Initiat_),
			"LastName" => nameof(Employees_last_),
			"Suffix" => nameof(Suff_),
			"StreetAddress1" => nameof(Employees_address1_),
			"StreetAddress2" => nameof(Employees_address2_),
			"Country" => nameof(Employees_country_),
			"City" => nameof(Employees_city_),
			"State" => nameof(Employees_state_),
			"PostalCode" => nameof(Employees_code_),
			"PhoneNumber" => nameof(Employees_phone_),
			"Email" => nameof(Employees_email_),
			_ => ""
		};
    }

	public ValidationResult Validate()
	{
		// Clearing first keeps results from an earlier call out of this one's payload.
		_formErrors.Clear();
		_payerFields.Add(nameof(Employers_FED_EIN_));
		_payerFields.Add(nameof(Employers_name_));
		// Only four fields get an IsRequired check here: the employer's first address line and the
		// employee's SSN, country and city.
		_formErrors.Add(Employers_address1_.IsRequired(nameof(Employers_address1_)));
		_payerFields.Add(nameof(Employers_address1_));
		_payerFields.Add(nameof(Employers_address2_));
		_payerFields.Add(nameof(Employers_country_));
		_payerFields.Add(nameof(Employers_city_));
		_payerFields.Add(nameof(Employers_state_));
		_payerFields.Add(nameof(Employers_code_));
		_payerFields.Add(nameof(Employers_phone_));
		_payerFields.Add(nameof(Employers_email_));
		_payerFields.Add(nameof(Employers_contact_name_));
		_formErrors.Add(Employees_SSN_.IsRequired(nameof(Employees_SSN_)));
		_recipientFields.Add(nameof(Employees_SSN_));
		_recipientFields.Add(nameof(Employees_first_));
		_recipientFields.Add(nameof(Initiat_));
		_recipientFields.Add(nameof(Employees_last_));
		_recipientFields.Add(nameof(Suff_));
		_recipientFields.Add(nameof(Employees_address1_));
		_recipientFields.Add(nameof(Employees_address2_));
		_formErrors.Add(Employees_country_.IsRequired(nameof(Employees_country_)));
		_recipientFields.Add(nameof(Employees_country_));
		_formErrors.Add(Employees_city_.IsRequired(nameof(Employees_city_)));
		_recipientFields.Add(nameof(Employees_city_));
		_recipientFields.Add(nameof(Employees_state_));
		_recipientFields.Add(nameof(Employees_code_));
		_recipientFields.Add(nameof(Employees_phone_));
		_recipientFields.Add(nameof(Employees_email_));
		

		// The class declares both interfaces, so both checks succeed and both validations always
		// run before FormValidation.
		if (this is IFireFormPayer payer) PayerValidation(payer);
		if (this is IFireFormRecipient recipient) RecipientValidation(recipient);
		FormValidation();

		var isValid = true;
		var isPayerValid = true;
		var isRecipientValid = true;
		var payloadParts = new List<string>();

		var allMessages = new HashSet<string>();
		// Group the messages by the field
		foreach (var fieldGroup in _formErrors.Where(x => x.Failed).GroupBy(x => x.Field, (field, validators) => new { field, validators = validators.ToList() }))
		{
			// build the message for the form body
			isValid = false;
			var fieldMessages = new List<string>();
			foreach (var validator in fieldGroup.validators.Distinct())
			{
				// Distinct removes repeated result objects, but two different results can still
				// carry the same text, so this check also removes repeated messages within the
				// field.
				if (!fieldMessages.Contains(validator.Message)) fieldMessages.Add(validator.Message);
				allMessages.Add(validator.Message);
			}
			var allMessagesForField = string.Join("|", fieldMessages);
			// A field name found in both lists would clear both flags; the flags only mark which
			// side failed and do not change isValid.
			if (_payerFields.Contains(fieldGroup.field)) isPayerValid = false;
			if (_recipientFields.Contains(fieldGroup.field)) isRecipientValid = false;
			payloadParts.Add($"\"{fieldGroup.field}\":\"{allMessagesForField}\"");
		}

		// These flags are added after all field entries, so they appear after the fields in the
		// payload.
		if (!isPayerValid) payloadParts.Add($"\"{nameof(isPayerValid)}\":\"false\"");
		if (!isRecipientValid) payloadParts.Add($"\"{nameof(isRecipientValid)}\":\"false\"");
		var formMessage = string.Join("|", allMessages);
		// allMessages is a set, so a message shared by several fields appears once here. For
		// example, if Employees_SSN_ and Employees_city_ both fail with "Required", the payload is
		// { "Employees_SSN_":"Required", "Employees_city_":"Required", "isRecipientValid":"false",
		// "form":"Required" }.
		if (formMessage.Length > 0) payloadParts.Add($"\"form\":\"{formMessage}\"");
		// With no failures payloadParts is empty and the payload is "{  }".
		var payload = "{ " + string.Join(", ", payloadParts) + " }";

		// isValid stays true only when no result failed, and Id ties the result back to this form.
		return new ValidationResult(Id, isValid, payload);
	}
}
