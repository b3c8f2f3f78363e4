/*
 * Flattens a _1094_C object into an ordered list of named values, one FieldData entry per
 * property, with no filtering, formatting or checks. ToFieldData reads each property of this
 * partial class once and wraps it in a FieldDataString, FieldDataBool or FieldDataInt under a
 * hand-written name string. Each call builds a fresh list from the property values as they stand
 * at that moment. Nothing is cached or shared between calls, so the method can be called any
 * number of times in any order.
 */
using System.Collections.Generic;
using LanviLor;

namespace RalriTo.Forms2025 {
	public partial class _1094_C : FireFormInterfaces.Forms2025.I_1094_C, FireFormInterfaces.IId, FireFormInterfaces.IFormValidation, FireFormInterfaces.IFireFormPayer {
		/// <summary>
		/// Returns 163 entries on every call, one for each line that adds to the list, in the order
		/// written. No entry depends on a value, so null strings and false or zero values still
		/// produce their entry. Removing or reordering entries in the returned list does not affect
		/// this object.
		/// </summary>
		public List<FieldData> ToFieldData() {
			// The list starts empty and entries are appended, so list index equals line order
			// counted from zero. For example, the employer identification number is index 0 and
			// Corrected_ is index 160.
			List<FieldData> fields=new();
			// Each Name is the property name with a trailing "#", and the property's own trailing
			// underscore stays in place. For example, Employer_identification_number_ becomes
			// "Employer_identification_number_#". The strings are typed by hand, so renaming a
			// property does not rename its entry, and editing a string changes the Name seen in
			// the output.
			fields.Add(new FieldDataString{Name="Employer_identification_number_#",Value=Employer_identification_number_});
			fields.Add(new FieldDataString{Name="ALE_Name_#",Value=ALE_Name_});
			fields.Add(new FieldDataString{Name="ALE_Address_#",Value=ALE_Address_});
			// This property has no trailing underscore, so the Name ends in "2#" rather than "_#";
			// the key follows the property exactly.
			fields.Add(new FieldDataString{Name="ALE_Address_2#",Value=ALE_Address_2});
			fields.Add(new FieldDataString{Name="ALE_City_#",Value=ALE_City_});
			fields.Add(new FieldDataString{Name="State_province_#",Value=State_province_});
			fields.Add(new FieldDataString{Name="ALE_Country_#",Value=ALE_Country_});
			fields.Add(new FieldDataString{Name="ALE_zipcode_#",Value=ALE_zipcode_});
			fields.Add(new FieldDataString{Name="ALE_Phone_Number_#",Value=ALE_Phone_Number_});
			fields.Add(new FieldDataString{Name="ALE_Email_#",Value=ALE_Email_});
			fields.Add(new FieldDataString{Name="Contact_Name_First_Name_#",Value=Contact_Name_First_Name_});
			fields.Add(new FieldDataString{Name="Contact_Middle_Initial_#",Value=Contact_Middle_Initial_});
			fields.Add(new FieldDataString{Name="Contact_Last_Name_#",Value=Contact_Last_Name_});
			fields.Add(new FieldDataString{Name="Contact_Suffix_#",Value=Contact_Suffix_});
			fields.Add(new FieldDataString{Name="Contact_telephone_number_#",Value=Contact_telephone_number_});
			fields.Add(new FieldDataString{Name="Designated_Name_#",Value=Designated_Name_});
			fields.Add(new FieldDataString{Name="Designated_EIN_#",Value=Designated_EIN_});
			fields.Add(new FieldDataString{Name="Designated_Address_#",Value=Designated_Address_});
			fields.Add(new FieldDataString{Name="Designated_Govt_Entity_City_Town_#",Value=Designated_Govt_Entity_City_Town_});
			fields.Add(new FieldDataString{Name="Designated_Govt_Entity_State_Province_#",Value=Designated_Govt_Entity_State_Province_});
			fields.Add(new FieldDataString{Name="Designated_Govt_Entity_Country_code_#",Value=Designated_Govt_Entity_Country_code_});
			fields.Add(new FieldDataString{Name="ZIP_code_#",Value=ZIP_code_});
			fields.Add(new FieldDataString{Name="Govt_Entity_First_name_#",Value=Govt_Entity_First_name_});
			fields.Add(new FieldDataString{Name="Govt_Entity_Middle_name_#",Value=Govt_Entity_Middle_name_});
			fields.Add(new FieldDataString{Name="Govt_Entity_Last_name_#",Value=Govt_Entity_Last_name_});
			// Govt_Entity_Sufix_ keeps that spelling in both the property and the Name.
			fields.Add(new FieldDataString{Name="Govt_Entity_Sufix_#",Value=Govt_Entity_Sufix_});
			fields.Add(new FieldDataString{Name="Designated_Contact_phone_#",Value=Designated_Contact_phone_});
			// Number_forms_transmittal_ goes out as a string entry, unlike the counts further down
			// that use FieldDataInt. Each wrapper's Value must accept its property's type, so
			// changing a property's type means changing its wrapper here too.
			fields.Add(new FieldDataString{Name="Number_forms_transmittal_#",Value=Number_forms_transmittal_});
			// Authoritative_ is the first FieldDataBool, and a false value is still added.
			// Consumers therefore see an explicit false rather than a missing entry.
			fields.Add(new FieldDataBool{Name="Authoritative_#",Value=Authoritative_});
			fields.Add(new FieldDataString{Name="Total_forms_on_behalf_#",Value=Total_forms_on_behalf_});
			// The Yes and No flags are separate properties and separate entries. Nothing here
			// keeps them exclusive, so both, one or neither may be true in the output.
			fields.Add(new FieldDataBool{Name="ALE_member_of_AggALE_Group_Yes_#",Value=ALE_member_of_AggALE_Group_Yes_});
			fields.Add(new FieldDataBool{Name="ALE_member_of_AggALE_Group_No_#",Value=ALE_member_of_AggALE_Group_No_});
			fields.Add(new FieldDataBool{Name="Qualifying_Offer_Method_#",Value=Qualifying_Offer_Method_});
			// C# identifiers cannot start with a digit, so the property carries a leading
			// underscore while the Name keeps the digit first. For example, _98_Offer_Method_ maps
			// to "98_Offer_Method_#".
			fields.Add(new FieldDataBool{Name="98_Offer_Method_#",Value=_98_Offer_Method_});
			// The five 12Month/12Months entries follow the same leading-underscore rule. They have
			// the same shape as each month block below: MEC Yes, MEC No, FTE count, total employee
			// count and aggregated group flag.
			fields.Add(new FieldDataBool{Name="12Month_MEC_Yes_#",Value=_12Month_MEC_Yes_});
			fields.Add(new FieldDataBool{Name="12Month_MEC_No_#",Value=_12Month_MEC_No_});
			// Counts go out as FieldDataInt, so zero is emitted unchanged like any other value.
			fields.Add(new FieldDataInt{Name="12Months_ALE_Member_FTE_Cnt_#",Value=_12Months_ALE_Member_FTE_Cnt_});
			fields.Add(new FieldDataInt{Name="12Months_Total_Employee_Cnt_#",Value=_12Months_Total_Employee_Cnt_});
			fields.Add(new FieldDataBool{Name="12Months_Aggregated_Group_Ind_#",Value=_12Months_Aggregated_Group_Ind_});
			// Twelve month blocks follow, January through December, each adding five entries in a
			// fixed order. An entry's index is 39 + 5 × (month − 1) + position, with position
			// counted from zero. For example, Mar_Total_Employee_Cnt_ is 39 + 10 + 3 = 52.
			fields.Add(new FieldDataBool{Name="Jan_MEC_Offer_Yes_#",Value=Jan_MEC_Offer_Yes_});
			fields.Add(new FieldDataBool{Name="Jan_MEC_Offer_No_#",Value=Jan_MEC_Offer_No_});
			fields.Add(new FieldDataInt{Name="Jan_ALE_Member_FTE_Cnt_#",Value=Jan_ALE_Member_FTE_Cnt_});
			fields.Add(new FieldDataInt{Name="Jan_Total_Employee_Cnt_#",Value=Jan_Total_Employee_Cnt_});
			fields.Add(new FieldDataBool{Name="Jan_Aggregated_Group_Ind_#",Value=Jan_Aggregated_Group_Ind_});
			fields.Add(new FieldDataBool{Name="Feb_MEC_Offer_Yes_#",Value=Feb_MEC_Offer_Yes_});
			fields.Add(new FieldDataBool{Name="Feb_MEC_Offer_No_#",Value=Feb_MEC_Offer_No_});
			fields.Add(new FieldDataInt{Name="Feb_ALE_Member_FTE_Cnt_#",Value=Feb_ALE_Member_FTE_Cnt_});
			fields.Add(new FieldDataInt{Name="Feb_Total_Employee_Cnt_#",Value=Feb_Total_Employee_Cnt_});
			fields.Add(new FieldDataBool{Name="Feb_Aggregated_Group_Ind_#",Value=Feb_Aggregated_Group_Ind_});
			fields.Add(new FieldDataBool{Name="Mar_MEC_Offer_Yes_#",Value=Mar_MEC_Offer_Yes_});
			fields.Add(new FieldDataBool{Name="Mar_MEC_Offer_No_#",Value=Mar_MEC_Offer_No_});
			fields.Add(new FieldDataInt{Name="Mar_ALE_Member_FTE_Cnt_#",Value=Mar_ALE_Member_FTE_Cnt_});
			fields.Add(new FieldDataInt{Name="Mar_Total_Employee_Cnt_#",Value=Mar_Total_Employee_Cnt_});
			fields.Add(new FieldDataBool{Name="Mar_Aggregated_Group_Ind_#",Value=Mar_Aggregated_Group_Ind_});
			fields.Add(new FieldDataBool{Name="Apr_MEC_Offer_Yes_#",Value=Apr_MEC_Offer_Yes_});
			fields.Add(new FieldDataBool{Name="Apr_MEC_Offer_No_#",Value=Apr_MEC_Offer_No_});
			fields.Add(new FieldDataInt{Name="Apr_ALE_Member_FTE_Cnt_#",Value=Apr_ALE_Member_FTE_Cnt_});
			fields.Add(new FieldDataInt{Name="Apr_Total_Employee_Cnt_#",Value=Apr_Total_Employee_Cnt_});
			// This Name and property end in "_1" instead of "_", unlike most other months'
			// Aggregated_Group_Ind entries. The key matches the property name exactly as it
			// stands.
			fields.Add(new FieldDataBool{Name="Apr_Aggregated_Group_Ind_1#",Value=Apr_Aggregated_Group_Ind_1});
			fields.Add(new FieldDataBool{Name="May_MEC_Offer_Yes_#",Value=May_MEC_Offer_Yes_});
			fields.Add(new FieldDataBool{Name="May_MEC_Offer_No_#",Value=May_MEC_Offer_No_});
			fields.Add(new FieldDataInt{Name="May_ALE_Member_FTE_Cnt_#",Value=May_ALE_Member_FTE_Cnt_});
			fields.Add(new FieldDataInt{Name="May_Total_Employee_Cnt_#",Value=May_Total_Employee_Cnt_});
			fields.Add(new FieldDataBool{Name="May_Aggregated_Group_Ind_#",Value=May_Aggregated_Group_Ind_});
			// June uses "June_" for its two MEC offer entries but "Jun_" for the next three, in
			// both the Name and the property. Any lookup by name must use these exact spellings.
			fields.Add(new FieldDataBool{Name="June_MEC_Offer_Yes_#",Value=June_MEC_Offer_Yes_});
			fields.Add(new FieldDataBool{Name="June_MEC_Offer_No_#",Value=June_MEC_Offer_No_});
			// From here the June block switches to the "Jun_" prefix in both the Name and the
			// property.
			fields.Add(new FieldDataInt{Name="Jun_ALE_Member_FTE_Cnt_#",Value=Jun_ALE_Member_FTE_Cnt_});
			fields.Add(new FieldDataInt{Name="Jun_Total_Employee_Cnt_#",Value=Jun_Total_Employee_Cnt_});
			fields.Add(new FieldDataBool{Name="Jun_Aggregated_Group_Ind_#",Value=Jun_Aggregated_Group_Ind_});
			fields.Add(new FieldDataBool{Name="Jul_MEC_Offer_Yes_#",Value=Jul_MEC_Offer_Yes_});
			fields.Add(new FieldDataBool{Name="Jul_MEC_Offer_No_#",Value=Jul_MEC_Offer_No_});
			fields.Add(new FieldDataInt{Name="Jul_ALE_Member_FTE_Cnt_#",Value=Jul_ALE_Member_FTE_Cnt_});
			fields.Add(new FieldDataInt{Name="Jul_Total_Employee_Cnt_#",Value=Jul_Total_Employee_Cnt_});
			fields.Add(new FieldDataBool{Name="Jul_Aggregated_Group_Ind_#",Value=Jul_Aggregated_Group_Ind_});
			fields.Add(new FieldDataBool{Name="Aug_MEC_Offer_Yes_#",Value=Aug_MEC_Offer_Yes_});
			fields.Add(new FieldDataBool{Name="Aug_MEC_Offer_No_#",Value=Aug_MEC_Offer_No_});
			fields.Add(new FieldDataInt{Name="Aug_ALE_Member_FTE_Cnt_#",Value=Aug_ALE_Member_FTE_Cnt_});
			fields.Add(new FieldDataInt{Name="Aug_Total_Employee_Cnt_#",Value=Aug_Total_Employee_Cnt_});
			// August, like April, uses the "_1" suffix for its aggregated group entry, in both the
			// Name and the property.
			fields.Add(new FieldDataBool{Name="Aug_Aggregated_Group_Ind_1#",Value=Aug_Aggregated_Group_Ind_1});
			// September is spelled "Sept_" in both the names and the properties.
			fields.Add(new FieldDataBool{Name="Sept_MEC_Offer_Yes_#",Value=Sept_MEC_Offer_Yes_});
			fields.Add(new FieldDataBool{Name="Sept_MEC_Offer_No_#",Value=Sept_MEC_Offer_No_});
			fields.Add(new FieldDataInt{Name="Sept_ALE_Member_FTE_Cnt_#",Value=Sept_ALE_Member_FTE_Cnt_});
			fields.Add(new FieldDataInt{Name="Sept_Total_Employee_Cnt_#",Value=Sept_Total_Employee_Cnt_});
			fields.Add(new FieldDataBool{Name="Sept_Aggregated_Group_Ind_#",Value=Sept_Aggregated_Group_Ind_});
			fields.Add(new FieldDataBool{Name="Oct_MEC_Offer_Yes_#",Value=Oct_MEC_Offer_Yes_});
			fields.Add(new FieldDataBool{Name="Oct_MEC_Offer_No_#",Value=Oct_MEC_Offer_No_});
			fields.Add(new FieldDataInt{Name="Oct_ALE_Member_FTE_Cnt_#",Value=Oct_ALE_Member_FTE_Cnt_});
			fields.Add(new FieldDataInt{Name="Oct_Total_Employee_Cnt_#",Value=Oct_Total_Employee_Cnt_});
			fields.Add(new FieldDataBool{Name="Oct_Aggregated_Group_Ind_#",Value=Oct_Aggregated_Group_Ind_});
			fields.Add(new FieldDataBool{Name="Nov_MEC_Offer_Yes_#",Value=Nov_MEC_Offer_Yes_});
			fields.Add(new FieldDataBool{Name="Nov_MEC_Offer_No_#",Value=Nov_MEC_Offer_No_});
			fields.Add(new FieldDataInt{Name="Nov_ALE_Member_FTE_Cnt_#",Value=Nov_ALE_Member_FTE_Cnt_});
			fields.Add(new FieldDataInt{Name="Nov_Total_Employee_Cnt_#",Value=Nov_Total_Employee_Cnt_});
			fields.Add(new FieldDataBool{Name="Nov_Aggregated_Group_Ind_#",Value=Nov_Aggregated_Group_Ind_});
			fields.Add(new FieldDataBool{Name="Dec_MEC_Offer_Yes_#",Value=Dec_MEC_Offer_Yes_});
			fields.Add(new FieldDataBool{Name="Dec_MEC_Offer_No_#",Value=Dec_MEC_Offer_No_});
			fields.Add(new FieldDataInt{Name="Dec_ALE_Member_FTE_Cnt_#",Value=Dec_ALE_Member_FTE_Cnt_});
			fields.Add(new FieldDataInt{Name="Dec_Total_Employee_Cnt_#",Value=Dec_Total_Employee_Cnt_});
			fields.Add(new FieldDataBool{Name="Dec_Aggregated_Group_Ind_#",Value=Dec_Aggregated_Group_Ind_});
			// Thirty numbered pairs follow, numbered 36 to 65, each adding a name string and then
			// an EIN string. The number appears in both the property and the Name, and name
			// entries carry an extra "_1" after it while EIN entries do not. For example,
			// Other_Name36_1_ and Other_EIN_36_ form the first pair, at indices 99 and 100.
			fields.Add(new FieldDataString{Name="Other_Name36_1_#",Value=Other_Name36_1_});
			fields.Add(new FieldDataString{Name="Other_EIN_36_#",Value=Other_EIN_36_});
			fields.Add(new FieldDataString{Name="Other_Name37_1_#",Value=Other_Name37_1_});
			fields.Add(new FieldDataString{Name="Other_EIN_37_#",Value=Other_EIN_37_});
			fields.Add(new FieldDataString{Name="Other_Name38_1_#",Value=Other_Name38_1_});
			fields.Add(new FieldDataString{Name="Other_EIN_38_#",Value=Other_EIN_38_});
			fields.Add(new FieldDataString{Name="Other_Name39_1_#",Value=Other_Name39_1_});
			fields.Add(new FieldDataString{Name="Other_EIN_39_#",Value=Other_EIN_39_});
			fields.Add(new FieldDataString{Name="Other_Name40_1_#",Value=Other_Name40_1_});
			fields.Add(new FieldDataString{Name="Other_EIN_40_#",Value=Other_EIN_40_});
			fields.Add(new FieldDataString{Name="Other_Name41_1_#",Value=Other_Name41_1_});
			fields.Add(new FieldDataString{Name="Other_EIN_41_#",Value=Other_EIN_41_});
			fields.Add(new FieldDataString{Name="Other_Name42_1_#",Value=Other_Name42_1_});
			fields.Add(new FieldDataString{Name="Other_EIN_42_#",Value=Other_EIN_42_});
			fields.Add(new FieldDataString{Name="Other_Name43_1_#",Value=Other_Name43_1_});
			fields.Add(new FieldDataString{Name="Other_EIN_43_#",Value=Other_EIN_43_});
			fields.Add(new FieldDataString{Name="Other_Name44_1_#",Value=Other_Name44_1_});
			fields.Add(new FieldDataString{Name="Other_EIN_44_#",Value=Other_EIN_44_});
			fields.Add(new FieldDataString{Name="Other_Name45_1_#",Value=Other_Name45_1_});
			fields.Add(new FieldDataString{Name="Other_EIN_45_#",Value=Other_EIN_45_});
			fields.Add(new FieldDataString{Name="Other_Name46_1_#",Value=Other_Name46_1_});
			fields.Add(new FieldDataString{Name="Other_EIN_46_#",Value=Other_EIN_46_});
			fields.Add(new FieldDataString{Name="Other_Name47_1_#",Value=Other_Name47_1_});
			fields.Add(new FieldDataString{Name="Other_EIN_47_#",Value=Other_EIN_47_});
			fields.Add(new FieldDataString{Name="Other_Name48_1_#",Value=Other_Name48_1_});
			fields.Add(new FieldDataString{Name="Other_EIN_48_#",Value=Other_EIN_48_});
			fields.Add(new FieldDataString{Name="Other_Name49_1_#",Value=Other_Name49_1_});
			fields.Add(new FieldDataString{Name="Other_EIN_49_#",Value=Other_EIN_49_});
			fields.Add(new FieldDataString{Name="Other_Name50_1_#",Value=Other_Name50_1_});
			fields.Add(new FieldDataString{Name="Other_EIN_50_#",Value=Other_EIN_50_});
			fields.Add(new FieldDataString{Name="Other_Name51_1_#",Value=Other_Name51_1_});
			fields.Add(new FieldDataString{Name="Other_EIN_51_#",Value=Other_EIN_51_});
			fields.Add(new FieldDataString{Name="Other_Name52_1_#",Value=Other_Name52_1_});
			fields.Add(new FieldDataString{Name="Other_EIN_52_#",Value=Other_EIN_52_});
			fields.Add(new FieldDataString{Name="Other_Name53_1_#",Value=Other_Name53_1_});
			fields.Add(new FieldDataString{Name="Other_EIN_53_#",Value=Other_EIN_53_});
			fields.Add(new FieldDataString{Name="Other_Name54_1_#",Value=Other_Name54_1_});
			fields.Add(new FieldDataString{Name="Other_EIN_54_#",Value=Other_EIN_54_});
			fields.Add(new FieldDataString{Name="Other_Name55_1_#",Value=Other_Name55_1_});
			fields.Add(new FieldDataString{Name="Other_EIN_55_#",Value=Other_EIN_55_});
			fields.Add(new FieldDataString{Name="Other_Name56_1_#",Value=Other_Name56_1_});
			fields.Add(new FieldDataString{Name="Other_EIN_56_#",Value=Other_EIN_56_});
			fields.Add(new FieldDataString{Name="Other_Name57_1_#",Value=Other_Name57_1_});
			fields.Add(new FieldDataString{Name="Other_EIN_57_#",Value=Other_EIN_57_});
			fields.Add(new FieldDataString{Name="Other_Name58_1_#",Value=Other_Name58_1_});
			fields.Add(new FieldDataString{Name="Other_EIN_58_#",Value=Other_EIN_58_});
			fields.Add(new FieldDataString{Name="Other_Name59_1_#",Value=Other_Name59_1_});
			fields.Add(new FieldDataString{Name="Other_EIN_59_#",Value=Other_EIN_59_});
			fields.Add(new FieldDataString{Name="Other_Name60_1_#",Value=Other_Name60_1_});
			fields.Add(new FieldDataString{Name="Other_EIN_60_#",Value=Other_EIN_60_});
			fields.Add(new FieldDataString{Name="Other_Name61_1_#",Value=Other_Name61_1_});
			fields.Add(new FieldDataString{Name="Other_EIN_61_#",Value=Other_EIN_61_});
			fields.Add(new FieldDataString{Name="Other_Name62_1_#",Value=Other_Name62_1_});
			fields.Add(new FieldDataString{Name="Other_EIN_62_#",Value=Other_EIN_62_});
			fields.Add(new FieldDataString{Name="Other_Name63_1_#",Value=Other_Name63_1_});
			fields.Add(new FieldDataString{Name="Other_EIN_63_#",Value=Other_EIN_63_});
			fields.Add(new FieldDataString{Name="Other_Name64_1_#",Value=Other_Name64_1_});
			fields.Add(new FieldDataString{Name="Other_EIN_64_#",Value=Other_EIN_64_});
			// The last pair, number 65, ends at index 158, just before the combined fields.
			fields.Add(new FieldDataString{Name="Other_Name65_1_#",Value=Other_Name65_1_});
			fields.Add(new FieldDataString{Name="Other_EIN_65_#",Value=Other_EIN_65_});
			// Four entries follow the numbered pairs: a combined city, state, country and zip
			// string, the Corrected_ flag, a combined contact name string and a combined address.
			// Each is read from its own property. This method does not build them from the
			// separate parts added above.
			fields.Add(new FieldDataString{Name="ALE_city_state_country_zip_#",Value=ALE_city_state_country_zip_});
			// Corrected_ sits near the end rather than with the header fields, so its index of 160
			// shifts if any entry is added or removed before it.
			fields.Add(new FieldDataBool{Name="Corrected_#",Value=Corrected_});
			// Contact_First_Middle_Last_Suffix_ is read as one stored string. It is not joined
			// here from the separate contact name entries, so the two can disagree if they are set
			// apart.
			fields.Add(new FieldDataString{Name="Contact_First_Middle_Last_Suffix_#",Value=Contact_First_Middle_Last_Suffix_});
			fields.Add(new FieldDataString{Name="ALE_Combined_Address_#",Value=ALE_Combined_Address_});
			// The list is returned as built and not kept. Callers that need it again either keep
			// this instance or call again to pick up any property changes.
			return fields;
		}

	}
}
