using FireFormInterfaces;
using FireFormInterfaces.Forms2025;
using FireFormValidations;
using static FireFormInterfaces.Validators;

namespace RalriTo.Forms2025
{
    public partial class _1094_C : I_1094_C, IId, IFormValidation, IFireFormPayer
    {
        private void FormValidation () 
        {
            //Employer EIN is in correct format, EIN regex
            ValidateTrue(!Employer_identification_number_.IsEmpty() && !Employer_identification_number_.IsMatch ("^[A-Z0-9]{2}-[A-Z0-9]{7}$"),
                "Name of ALE Member (Employer) must have an EIN.", nameof(Employer_identification_number_));

            // First name or last name is empty
            ValidateTrue(Contact_Name_First_Name_.IsEmpty() || Contact_Last_Name_.IsEmpty(),
                "Box 7 Name of person to contact is required, you must enter both First and Last name.", nameof(Contact_Name_First_Name_), nameof (Contact_Last_Name_));

            //Contact Telephone number is empty
            ValidateTrue(Contact_telephone_number_.IsEmpty(),
                "Box 8: Contact Telephone Number is required.", nameof(Contact_telephone_number_));
            //Contact Telephone number is not 10 digits
            ValidateTrue(!Contact_telephone_number_.IsEmpty() && !Contact_telephone_number_.IsMatch("^\\(?\\d{3}\\)?-? *\\d{3}-? *-?\\d{4}$"),
                "Box 8: Please enter a valid phone number.", nameof(Contact_telephone_number_));

            
            // When Box 19 is False, Lines 20, 21 and Parts III and IV forms must be blank
            ValidateTrue (!Authoritative_.IsTrue() && 
                !(Total_forms_on_behalf_.IsEmpty() &&
              !ALE_member_of_AggALE_Group_Yes_.IsTrue () && !ALE_member_of_AggALE_Group_No_.IsTrue () &&
              !Qualifying_Offer_Method_.IsTrue () &&
              !_98_Offer_Method_.IsTrue () &&
              !_12Month_MEC_Yes_.IsTrue () && !_12Month_MEC_No_.IsTrue () &&
              _12Months_ALE_Member_FTE_Cnt_.IsEmpty () &&
              _12Months_Total_Employee_Cnt_.IsEmpty () &&
              !_12Months_Aggregated_Group_Ind_.IsTrue () &&
              !Jan_MEC_Offer_Yes_.IsTrue () && !Jan_MEC_Offer_No_.IsTrue () &&
              Jan_ALE_Member_FTE_Cnt_.IsEmpty () &&
              Jan_Total_Employee_Cnt_.IsEmpty () &&
              !Jan_Aggregated_Group_Ind_.IsTrue () &&
              !Feb_MEC_Offer_Yes_.IsTrue () && !Feb_MEC_Offer_No_.IsTrue () &&
              Feb_ALE_Member_FTE_Cnt_.IsEmpty () &&
              Feb_Total_Employee_Cnt_.IsEmpty () &&
              !Feb_Aggregated_Group_Ind_.IsTrue () &&
              !Mar_MEC_Offer_Yes_.IsTrue () && !Mar_MEC_Offer_No_.IsTrue () &&
              Mar_ALE_Member_FTE_Cnt_.IsEmpty () &&
              Mar_Total_Employee_Cnt_.IsEmpty () &&
              !Mar_Aggregated_Group_Ind_.IsTrue () &&
              !Apr_MEC_Offer_Yes_.IsTrue () && !Apr_MEC_Offer_No_.IsTrue () &&
              Apr_ALE_Member_FTE_Cnt_.IsEmpty () &&
              Apr_Total_Employee_Cnt_.IsEmpty () &&
              !Apr_Aggregated_Group_Ind_1.IsTrue () &&
              !May_MEC_Offer_Yes_.IsTrue () && !May_MEC_Offer_No_.IsTrue () &&
              May_ALE_Member_FTE_Cnt_.IsEmpty () &&
              May_Total_Employee_Cnt_.IsEmpty () &&
              !May_Aggregated_Group_Ind_.IsTrue () &&
              !June_MEC_Offer_Yes_.IsTrue () && !June_MEC_Offer_No_.IsTrue () &&
              Jun_ALE_Member_FTE_Cnt_.IsEmpty () &&
              Jun_Total_Employee_Cnt_.IsEmpty () &&
              !Jun_Aggregated_Group_Ind_.IsTrue () &&
              !Jul_MEC_Offer_Yes_.IsTrue () && !Jul_MEC_Offer_No_.IsTrue () &&
              Jul_ALE_Member_FTE_Cnt_.IsEmpty () &&
              Jul_Total_Employee_Cnt_.IsEmpty () &&
              !Jul_Aggregated_Group_Ind_.IsTrue () &&
              !Aug_MEC_Offer_Yes_.IsTrue () && !Aug_MEC_Offer_No_.IsTrue () &&
              Aug_ALE_Member_FTE_Cnt_.IsEmpty () &&
              Aug_Total_Employee_Cnt_.IsEmpty () &&
              !Aug_Aggregated_Group_Ind_1.IsTrue () &&
              !Sept_MEC_Offer_Yes_.IsTrue () && !Sept_MEC_Offer_No_.IsTrue () &&
              Sept_ALE_Member_FTE_Cnt_.IsEmpty () &&
              Sept_Total_Employee_Cnt_.IsEmpty () &&
              !Sept_Aggregated_Group_Ind_.IsTrue () &&
              !Oct_MEC_Offer_Yes_.IsTrue () && !Oct_MEC_Offer_No_.IsTrue () &&
              Oct_ALE_Member_FTE_Cnt_.IsEmpty () &&
              Oct_Total_Employee_Cnt_.IsEmpty () &&
              !Oct_Aggregated_Group_Ind_.IsTrue () &&
              !Nov_MEC_Offer_Yes_.IsTrue () && !Nov_MEC_Offer_No_.IsTrue () &&
              Nov_ALE_Member_FTE_Cnt_.IsEmpty () &&
              Nov_Total_Employee_Cnt_.IsEmpty () &&
              !Nov_Aggregated_Group_Ind_.IsTrue () &&
              !Dec_MEC_Offer_Yes_.IsTrue () && !Dec_MEC_Offer_No_.IsTrue () &&
              Dec_ALE_Member_FTE_Cnt_.IsEmpty () &&
              Dec_Total_Employee_Cnt_.IsEmpty () &&
              !Dec_Aggregated_Group_Ind_.IsTrue () &&
              Other_Name36_1_.IsEmpty () && Other_EIN_36_.IsEmpty () &&
              Other_Name37_1_.IsEmpty () && Other_EIN_37_.IsEmpty () &&
              Other_Name38_1_.IsEmpty () && Other_EIN_38_.IsEmpty () &&
              Other_Name39_1_.IsEmpty () && Other_EIN_39_.IsEmpty () &&
              Other_Name40_1_.IsEmpty () && Other_EIN_40_.IsEmpty () &&
              Other_Name41_1_.IsEmpty () && Other_EIN_41_.IsEmpty () &&
              Other_Name42_1_.IsEmpty () && Other_EIN_42_.IsEmpty () &&
              Other_Name43_1_.IsEmpty () && Other_EIN_43_.IsEmpty () &&
              Other_Name44_1_.IsEmpty () && Other_EIN_44_.IsEmpty () &&
              Other_Name45_1_.IsEmpty () && Other_EIN_45_.IsEmpty () &&
              Other_Name46_1_.IsEmpty () && Other_EIN_46_.IsEmpty () &&
              Other_Name47_1_.IsEmpty () && Other_EIN_47_.IsEmpty () &&
              Other_Name48_1_.IsEmpty () && Other_EIN_48_.IsEmpty () &&
              Other_Name49_1_.IsEmpty () && Other_EIN_49_.IsEmpty () &&
              Other_Name50_1_.IsEmpty () && Other_EIN_50_.IsEmpty () &&
              Other_Name51_1_.IsEmpty () && Other_EIN_51_.IsEmpty () &&
              Other_Name52_1_.IsEmpty () && Other_EIN_52_.IsEmpty () &&
              Other_Name53_1_.IsEmpty () && Other_EIN_53_.IsEmpty () &&
              Other_Name54_1_.IsEmpty () && Other_EIN_54_.IsEmpty () &&
              Other_Name55_1_.IsEmpty () && Other_EIN_55_.IsEmpty () &&
              Other_Name56_1_.IsEmpty () && Other_EIN_56_.IsEmpty () &&
              Other_Name57_1_.IsEmpty () && Other_EIN_57_.IsEmpty () &&
              Other_Name58_1_.IsEmpty () && Other_EIN_58_.IsEmpty () &&
              Other_Name59_1_.IsEmpty () && Other_EIN_59_.IsEmpty () &&
              Other_Name60_1_.IsEmpty () && Other_EIN_60_.IsEmpty () &&
              Other_Name61_1_.IsEmpty () && Other_EIN_61_.IsEmpty () &&
              Other_Name62_1_.IsEmpty () && Other_EIN_62_.IsEmpty () &&
              Other_Name63_1_.IsEmpty () && Other_EIN_63_.IsEmpty () &&
              Other_Name64_1_.IsEmpty () && Other_EIN_64_.IsEmpty () &&
              !(!Other_Name65_1_.IsEmpty () || !Other_EIN_65_.IsEmpty ())),
              "If Box 19 is not true, parts II, III, and IV must be blank.", nameof(Authoritative_),
              nameof (Total_forms_on_behalf_), nameof (ALE_member_of_AggALE_Group_Yes_),
              nameof (ALE_member_of_AggALE_Group_No_), nameof (Qualifying_Offer_Method_),
              nameof (_98_Offer_Method_), nameof (_12Month_MEC_Yes_), nameof (_12Month_MEC_No_),
              nameof (_12Months_ALE_Member_FTE_Cnt_), nameof (_12Months_Total_Employee_Cnt_),
              nameof (_12Months_Aggregated_Group_Ind_), nameof (Jan_MEC_Offer_Yes_),
              nameof (Feb_MEC_Offer_Yes_), nameof (Mar_MEC_Offer_Yes_), nameof (Apr_MEC_Offer_Yes_),
              nameof (May_MEC_Offer_Yes_), nameof (June_MEC_Offer_Yes_), nameof (Jul_MEC_Offer_Yes_),
              nameof (Aug_MEC_Offer_Yes_), nameof (Sept_MEC_Offer_Yes_), nameof (Oct_MEC_Offer_Yes_),
              nameof (Nov_MEC_Offer_Yes_), nameof (Dec_MEC_Offer_Yes_), nameof (Jan_MEC_Offer_No_),
              nameof (Feb_MEC_Offer_No_), nameof (Mar_MEC_Offer_No_), nameof (Apr_MEC_Offer_No_),
              nameof (May_MEC_Offer_No_), nameof (June_MEC_Offer_No_), nameof (Jul_MEC_Offer_No_),
              nameof (Aug_MEC_Offer_No_), nameof (Sept_MEC_Offer_No_), nameof (Oct_MEC_Offer_No_),
              nameof (Nov_MEC_Offer_No_), nameof (Dec_MEC_Offer_No_), nameof (Jan_ALE_Member_FTE_Cnt_),
              nameof (Feb_ALE_Member_FTE_Cnt_), nameof (Mar_ALE_Member_FTE_Cnt_),
              nameof (Apr_ALE_Member_FTE_Cnt_), nameof (May_ALE_Member_FTE_Cnt_),
              nameof (Jun_ALE_Member_FTE_Cnt_), nameof (Jul_ALE_Member_FTE_Cnt_),
              nameof (Aug_ALE_Member_FTE_Cnt_), nameof (Sept_ALE_Member_FTE_Cnt_),
              nameof (Oct_ALE_Member_FTE_Cnt_), nameof (Nov_ALE_Member_FTE_Cnt_),
              nameof (Dec_ALE_Member_FTE_Cnt_), nameof (Jan_Total_Employee_Cnt_),
              nameof (Feb_Total_Employee_Cnt_), nameof (Mar_Total_Employee_Cnt_),
              nameof (Apr_Total_Employee_Cnt_), nameof (May_Total_Employee_Cnt_),
              nameof (Jun_Total_Employee_Cnt_), nameof (Jul_Total_Employee_Cnt_),
              nameof (Aug_Total_Employee_Cnt_), nameof (Sept_Total_Employee_Cnt_),
              nameof (Oct_Total_Employee_Cnt_), nameof (Nov_Total_Employee_Cnt_),
              nameof (Dec_Total_Employee_Cnt_), nameof (Jan_Aggregated_Group_Ind_),
              nameof (Feb_Aggregated_Group_Ind_), nameof (Mar_Aggregated_Group_Ind_),
              nameof (Apr_Aggregated_Group_Ind_1), nameof (May_Aggregated_Group_Ind_),
              nameof (Jun_Aggregated_Group_Ind_), nameof (Jul_Aggregated_Group_Ind_),
              nameof (Aug_Aggregated_Group_Ind_1), nameof (Sept_Aggregated_Group_Ind_),
              nameof (Oct_Aggregated_Group_Ind_), nameof (Nov_Aggregated_Group_Ind_),
              nameof (Dec_Aggregated_Group_Ind_), nameof (Other_Name36_1_), nameof (Other_Name37_1_),
              nameof (Other_Name38_1_), nameof (Other_Name39_1_), nameof (Other_Name40_1_),
              nameof (Other_Name41_1_), nameof (Other_Name42_1_), nameof (Other_Name43_1_),
              nameof (Other_Name44_1_), nameof (Other_Name45_1_), nameof (Other_Name46_1_),
              nameof (Other_Name47_1_), nameof (Other_Name48_1_), nameof (Other_Name49_1_),
              nameof (Other_Name50_1_), nameof (Other_Name51_1_), nameof (Other_Name52_1_),
              nameof (Other_Name53_1_), nameof (Other_Name54_1_), nameof (Other_Name55_1_),
              nameof (Other_Name56_1_), nameof (Other_Name57_1_), nameof (Other_Name58_1_),
              nameof (Other_Name59_1_), nameof (Other_Name60_1_), nameof (Other_Name61_1_),
              nameof (Other_Name62_1_), nameof (Other_Name63_1_), nameof (Other_Name64_1_),
              nameof (Other_Name65_1_), nameof (Other_EIN_36_), nameof (Other_EIN_37_),
              nameof (Other_EIN_38_), nameof (Other_EIN_39_), nameof (Other_EIN_40_),
              nameof (Other_EIN_41_), nameof (Other_EIN_42_), nameof (Other_EIN_43_),
              nameof (Other_EIN_44_), nameof (Other_EIN_45_), nameof (Other_EIN_46_),
              nameof (Other_EIN_47_), nameof (Other_EIN_48_), nameof (Other_EIN_49_),
              nameof (Other_EIN_50_), nameof (Other_EIN_51_), nameof (Other_EIN_52_),
              nameof (Other_EIN_53_), nameof (Other_EIN_54_), nameof (Other_EIN_55_),
              nameof (Other_EIN_56_), nameof (Other_EIN_57_), nameof (Other_EIN_58_),
              nameof (Other_EIN_59_), nameof (Other_EIN_60_), nameof (Other_EIN_61_),
              nameof (Other_EIN_62_), nameof (Other_EIN_63_), nameof (Other_EIN_64_),
              nameof (Other_EIN_65_));
            // Line 18 is empty
            ValidateTrue(Number_forms_transmittal_.IsEmpty (),
              "Total number of 1095-C forms is required in Box 18.", nameof(Number_forms_transmittal_));

            // When Box 19 is True, Line 20 must be provided
            ValidateTrue(Authoritative_.IsTrue () && Total_forms_on_behalf_.IsEmpty (),
              "Line 20 - Total number of 1095-C forms filed is required if you have True in Line 19.", nameof (Authoritative_),
              nameof(Total_forms_on_behalf_));
            
            //Box 19 Is true, and parts III, IV are all empty
            ValidateTrue (Authoritative_.IsTrue () &&
                         (!_12Month_MEC_Yes_.IsTrue () && !_12Month_MEC_No_.IsTrue () &&
                          _12Months_ALE_Member_FTE_Cnt_.IsEmpty () &&
                          _12Months_Total_Employee_Cnt_.IsEmpty () &&
                          !_12Months_Aggregated_Group_Ind_.IsTrue () &&
                          !Jan_MEC_Offer_Yes_.IsTrue () && !Jan_MEC_Offer_No_.IsTrue () &&
                          Jan_ALE_Member_FTE_Cnt_.IsEmpty () &&
                          Jan_Total_Employee_Cnt_.IsEmpty () &&
                          !Jan_Aggregated_Group_Ind_.IsTrue () &&
                          !Feb_MEC_Offer_Yes_.IsTrue () && !Feb_MEC_Offer_No_.IsTrue () &&
                          Feb_ALE_Member_FTE_Cnt_.IsEmpty () &&
                          Feb_Total_Employee_Cnt_.IsEmpty () &&
                          !Feb_Aggregated_Group_Ind_.IsTrue () &&
                          !Mar_MEC_Offer_Yes_.IsTrue () && !Mar_MEC_Offer_No_.IsTrue () &&
                          Mar_ALE_Member_FTE_Cnt_.IsEmpty () &&
                          Mar_Total_Employee_Cnt_.IsEmpty () &&
                          !Mar_Aggregated_Group_Ind_.IsTrue () &&
                          !Apr_MEC_Offer_Yes_.IsTrue () && !Apr_MEC_Offer_No_.IsTrue () &&
                          Apr_ALE_Member_FTE_Cnt_.IsEmpty () &&
                          Apr_Total_Employee_Cnt_.IsEmpty () &&
                          !Apr_Aggregated_Group_Ind_1.IsTrue () &&
                          !May_MEC_Offer_Yes_.IsTrue () && !May_MEC_Offer_No_.IsTrue () &&
                          May_ALE_Member_FTE_Cnt_.IsEmpty () &&
                          May_Total_Employee_Cnt_.IsEmpty () &&
                          !May_Aggregated_Group_Ind_.IsTrue () &&
                          !June_MEC_Offer_Yes_.IsTrue () && !June_MEC_Offer_No_.IsTrue () &&
                          Jun_ALE_Member_FTE_Cnt_.IsEmpty () &&
                          Jun_Total_Employee_Cnt_.IsEmpty () &&
                          !Jun_Aggregated_Group_Ind_.IsTrue () &&
                          !Jul_MEC_Offer_Yes_.IsTrue () && !Jul_MEC_Offer_No_.IsTrue () &&
                          Jul_ALE_Member_FTE_Cnt_.IsEmpty () &&
                          Jul_Total_Employee_Cnt_.IsEmpty () &&
                          !Jul_Aggregated_Group_Ind_.IsTrue () &&
                          !Aug_MEC_Offer_Yes_.IsTrue () && !Aug_MEC_Offer_No_.IsTrue () &&
                          Aug_ALE_Member_FTE_Cnt_.IsEmpty () &&
                          Aug_Total_Employee_Cnt_.IsEmpty () &&
                          !Aug_Aggregated_Group_Ind_1.IsTrue () &&
                          !Sept_MEC_Offer_Yes_.IsTrue () && !Sept_MEC_Offer_No_.IsTrue () &&
                          Sept_ALE_Member_FTE_Cnt_.IsEmpty () &&
                          Sept_Total_Employee_Cnt_.IsEmpty () &&
                          !Sept_Aggregated_Group_Ind_.IsTrue () &&
                          !Oct_MEC_Offer_Yes_.IsTrue () && !Oct_MEC_Offer_No_.IsTrue () &&
                          Oct_ALE_Member_FTE_Cnt_.IsEmpty () &&
                          Oct_Total_Employee_Cnt_.IsEmpty () &&
                          !Oct_Aggregated_Group_Ind_.IsTrue () &&
                          !Nov_MEC_Offer_Yes_.IsTrue () && !Nov_MEC_Offer_No_.IsTrue () &&
                          Nov_ALE_Member_FTE_Cnt_.IsEmpty () &&
                          Nov_Total_Employee_Cnt_.IsEmpty () &&
                          !Nov_Aggregated_Group_Ind_.IsTrue () &&
                          !Dec_MEC_Offer_Yes_.IsTrue () && !Dec_MEC_Offer_No_.IsTrue () &&
                          Dec_ALE_Member_FTE_Cnt_.IsEmpty () &&
                          Dec_Total_Employee_Cnt_.IsEmpty () &&
                          !Dec_Aggregated_Group_Ind_.IsTrue ()),
              "You must complete either row 23 “All 12 months” or at least one of rows " +
              "24 to 35 in Part III when you have Line 19 as True.", nameof (Authoritative_),
              nameof (_12Month_MEC_Yes_), nameof (_12Month_MEC_No_),
              nameof (_12Months_ALE_Member_FTE_Cnt_), nameof (_12Months_Total_Employee_Cnt_),
              nameof (_12Months_Aggregated_Group_Ind_), nameof (Jan_MEC_Offer_Yes_),
              nameof (Feb_MEC_Offer_Yes_), nameof (Mar_MEC_Offer_Yes_), nameof (Apr_MEC_Offer_Yes_),
              nameof (May_MEC_Offer_Yes_), nameof (June_MEC_Offer_Yes_), nameof (Jul_MEC_Offer_Yes_),
              nameof (Aug_MEC_Offer_Yes_), nameof (Sept_MEC_Offer_Yes_), nameof (Oct_MEC_Offer_Yes_),
              nameof (Nov_MEC_Offer_Yes_), nameof (Dec_MEC_Offer_Yes_), nameof (Jan_MEC_Offer_No_),
              nameof (Feb_MEC_Offer_No_), nameof (Mar_MEC_Offer_No_), nameof (Apr_MEC_Offer_No_),
              nameof (May_MEC_Offer_No_), nameof (June_MEC_Offer_No_), nameof (Jul_MEC_Offer_No_),
              nameof (Aug_MEC_Offer_No_), nameof (Sept_MEC_Offer_No_), nameof (Oct_MEC_Offer_No_),
              nameof (Nov_MEC_Offer_No_), nameof (Dec_MEC_Offer_No_), nameof (Jan_ALE_Member_FTE_Cnt_),
              nameof (Feb_ALE_Member_FTE_Cnt_), nameof (Mar_ALE_Member_FTE_Cnt_),
              nameof (Apr_ALE_Member_FTE_Cnt_), nameof (May_ALE_Member_FTE_Cnt_),
              nameof (Jun_ALE_Member_FTE_Cnt_), nameof (Jul_ALE_Member_FTE_Cnt_),
              nameof (Aug_ALE_Member_FTE_Cnt_), nameof (Sept_ALE_Member_FTE_Cnt_),
              nameof (Oct_ALE_Member_FTE_Cnt_), nameof (Nov_ALE_Member_FTE_Cnt_),
              nameof (Dec_ALE_Member_FTE_Cnt_), nameof (Jan_Total_Employee_Cnt_),
              nameof (Feb_Total_Employee_Cnt_), nameof (Mar_Total_Employee_Cnt_),
              nameof (Apr_Total_Employee_Cnt_), nameof (May_Total_Employee_Cnt_),
              nameof (Jun_Total_Employee_Cnt_), nameof (Jul_Total_Employee_Cnt_),
              nameof (Aug_Total_Employee_Cnt_), nameof (Sept_Total_Employee_Cnt_),
              nameof (Oct_Total_Employee_Cnt_), nameof (Nov_Total_Employee_Cnt_),
              nameof (Dec_Total_Employee_Cnt_), nameof (Jan_Aggregated_Group_Ind_),
              nameof (Feb_Aggregated_Group_Ind_), nameof (Mar_Aggregated_Group_Ind_),
              nameof (Apr_Aggregated_Group_Ind_1), nameof (May_Aggregated_Group_Ind_),
              nameof (Jun_Aggregated_Group_Ind_), nameof (Jul_Aggregated_Group_Ind_),
              nameof (Aug_Aggregated_Group_Ind_1), nameof (Sept_Aggregated_Group_Ind_),
              nameof (Oct_Aggregated_Group_Ind_), nameof (Nov_Aggregated_Group_Ind_),
              nameof (Dec_Aggregated_Group_Ind_));
            // Part III Line 23a is true but some of rows 24 to 35 are filled
            ValidateTrue ((_12Month_MEC_Yes_.IsTrue () || _12Month_MEC_No_.IsTrue ()) &&
                          !(!Jan_MEC_Offer_Yes_.IsTrue () && !Jan_MEC_Offer_No_.IsTrue () &&
                          Jan_ALE_Member_FTE_Cnt_.IsEmpty () &&
                          Jan_Total_Employee_Cnt_.IsEmpty () &&
                          !Jan_Aggregated_Group_Ind_.IsTrue () &&
                          !Feb_MEC_Offer_Yes_.IsTrue () && !Feb_MEC_Offer_No_.IsTrue () &&
                          Feb_ALE_Member_FTE_Cnt_.IsEmpty () &&
                          Feb_Total_Employee_Cnt_.IsEmpty () &&
                          !Feb_Aggregated_Group_Ind_.IsTrue () &&
                          !Mar_MEC_Offer_Yes_.IsTrue () && !Mar_MEC_Offer_No_.IsTrue () &&
                          Mar_ALE_Member_FTE_Cnt_.IsEmpty () &&
                          Mar_Total_Employee_Cnt_.IsEmpty () &&
                          !Mar_Aggregated_Group_Ind_.IsTrue () &&
                          !Apr_MEC_Offer_Yes_.IsTrue () && !Apr_MEC_Offer_No_.IsTrue () &&
                          Apr_ALE_Member_FTE_Cnt_.IsEmpty () &&
                          Apr_Total_Employee_Cnt_.IsEmpty () &&
                          !Apr_Aggregated_Group_Ind_1.IsTrue () &&
                          !May_MEC_Offer_Yes_.IsTrue () && !May_MEC_Offer_No_.IsTrue () &&
                          May_ALE_Member_FTE_Cnt_.IsEmpty () &&
                          May_Total_Employee_Cnt_.IsEmpty () &&
                          !May_Aggregated_Group_Ind_.IsTrue () &&
                          !June_MEC_Offer_Yes_.IsTrue () && !June_MEC_Offer_No_.IsTrue () &&
                          Jun_ALE_Member_FTE_Cnt_.IsEmpty () &&
                          Jun_Total_Employee_Cnt_.IsEmpty () &&
                          !Jun_Aggregated_Group_Ind_.IsTrue () &&
                          !Jul_MEC_Offer_Yes_.IsTrue () && !Jul_MEC_Offer_No_.IsTrue () &&
                          Jul_ALE_Member_FTE_Cnt_.IsEmpty () &&
                          Jul_Total_Employee_Cnt_.IsEmpty () &&
                          !Jul_Aggregated_Group_Ind_.IsTrue () &&
                          !Aug_MEC_Offer_Yes_.IsTrue () && !Aug_MEC_Offer_No_.IsTrue () &&
                          Aug_ALE_Member_FTE_Cnt_.IsEmpty () &&
                          Aug_Total_Employee_Cnt_.IsEmpty () &&
                          !Aug_Aggregated_Group_Ind_1.IsTrue () &&
                          !Sept_MEC_Offer_Yes_.IsTrue () && !Sept_MEC_Offer_No_.IsTrue () &&
                          Sept_ALE_Member_FTE_Cnt_.IsEmpty () &&
                          Sept_Total_Employee_Cnt_.IsEmpty () &&
                          !Sept_Aggregated_Group_Ind_.IsTrue () &&
                          !Oct_MEC_Offer_Yes_.IsTrue () && !Oct_MEC_Offer_No_.IsTrue () &&
                          Oct_ALE_Member_FTE_Cnt_.IsEmpty () &&
                          Oct_Total_Employee_Cnt_.IsEmpty () &&
                          !Oct_Aggregated_Group_Ind_.IsTrue () &&
                          !Nov_MEC_Offer_Yes_.IsTrue () && !Nov_MEC_Offer_No_.IsTrue () &&
                          Nov_ALE_Member_FTE_Cnt_.IsEmpty () &&
                          Nov_Total_Employee_Cnt_.IsEmpty () &&
                          !Nov_Aggregated_Group_Ind_.IsTrue () &&
                          !Dec_MEC_Offer_Yes_.IsTrue () && !Dec_MEC_Offer_No_.IsTrue () &&
                          Dec_ALE_Member_FTE_Cnt_.IsEmpty () &&
                          Dec_Total_Employee_Cnt_.IsEmpty () &&
                          !Dec_Aggregated_Group_Ind_.IsTrue ()),

              "If Yes or No is True for Line 23a, Lines 24 - 35 must be blank.", nameof (_12Month_MEC_Yes_),
              nameof (_12Month_MEC_No_), nameof (Jan_MEC_Offer_Yes_), nameof (Feb_MEC_Offer_Yes_), 
              nameof (Mar_MEC_Offer_Yes_), nameof (Apr_MEC_Offer_Yes_), nameof (May_MEC_Offer_Yes_),
              nameof (June_MEC_Offer_Yes_), nameof (Jul_MEC_Offer_Yes_), nameof (Aug_MEC_Offer_Yes_), 
              nameof (Sept_MEC_Offer_Yes_), nameof (Oct_MEC_Offer_Yes_), nameof (Nov_MEC_Offer_Yes_),
              nameof (Dec_MEC_Offer_Yes_), nameof (Jan_MEC_Offer_No_), nameof (Feb_MEC_Offer_No_), 
              nameof (Mar_MEC_Offer_No_), nameof (Apr_MEC_Offer_No_), nameof (May_MEC_Offer_No_),
              nameof (June_MEC_Offer_No_), nameof (Jul_MEC_Offer_No_), nameof (Aug_MEC_Offer_No_), 
              nameof (Sept_MEC_Offer_No_), nameof (Oct_MEC_Offer_No_), nameof (Nov_MEC_Offer_No_),
              nameof (Dec_MEC_Offer_No_), nameof (Jan_ALE_Member_FTE_Cnt_), nameof (Feb_ALE_Member_FTE_Cnt_),
              nameof (Mar_ALE_Member_FTE_Cnt_), nameof (Apr_ALE_Member_FTE_Cnt_), nameof (May_ALE_Member_FTE_Cnt_),
              nameof (Jun_ALE_Member_FTE_Cnt_), nameof (Jul_ALE_Member_FTE_Cnt_), nameof (Aug_ALE_Member_FTE_Cnt_),
              nameof (Sept_ALE_Member_FTE_Cnt_), nameof (Oct_ALE_Member_FTE_Cnt_), nameof (Nov_ALE_Member_FTE_Cnt_),
              nameof (Dec_ALE_Member_FTE_Cnt_), nameof (Jan_Total_Employee_Cnt_), nameof (Feb_Total_Employee_Cnt_),
              nameof (Mar_Total_Employee_Cnt_), nameof (Apr_Total_Employee_Cnt_), nameof (May_Total_Employee_Cnt_),
              nameof (Jun_Total_Employee_Cnt_), nameof (Jul_Total_Employee_Cnt_), nameof (Aug_Total_Employee_Cnt_),
              nameof (Sept_Total_Employee_Cnt_), nameof (Oct_Total_Employee_Cnt_), nameof (Nov_Total_Employee_Cnt_),
              nameof (Dec_Total_Employee_Cnt_), nameof (Jan_Aggregated_Group_Ind_), nameof (Feb_Aggregated_Group_Ind_),
              nameof (Mar_Aggregated_Group_Ind_), nameof (Apr_Aggregated_Group_Ind_1), nameof (May_Aggregated_Group_Ind_),
              nameof (Jun_Aggregated_Group_Ind_), nameof (Jul_Aggregated_Group_Ind_), nameof (Aug_Aggregated_Group_Ind_1),
              nameof (Sept_Aggregated_Group_Ind_), nameof (Oct_Aggregated_Group_Ind_), nameof (Nov_Aggregated_Group_Ind_),
              nameof (Dec_Aggregated_Group_Ind_));

            
            // Under the 98% Offer Method, column b must be blank on row 23 and on every month row.
            // There is one call per row so that each filled cell is named by itself. These checks
            // only apply when Box 19 is true. When it is false, any filled count is already
            // reported by the Box 19 blank rule above. Column c is still required under this
            // method; the checks further down enforce that.
            ValidateTrue (Authoritative_.IsTrue () && _98_Offer_Method_.IsTrue () &&
              !_12Months_ALE_Member_FTE_Cnt_.IsEmpty (),
              "23b - 35b must be blank when 22d - 98% Offer Method is true.", nameof(_98_Offer_Method_),
              nameof (_12Months_ALE_Member_FTE_Cnt_));
            // January row of the same column b rule. The February to December calls below follow
            // the same pattern.
            ValidateTrue (Authoritative_.IsTrue () && _98_Offer_Method_.IsTrue () &&
              !Jan_ALE_Member_FTE_Cnt_.IsEmpty (),
              "23b - 35b must be blank when 22d - 98% Offer Method is true.", nameof(_98_Offer_Method_),
              nameof (Jan_ALE_Member_FTE_Cnt_));
            // February row of the column b blank rule. The test is IsEmpty, not a number, so an
            // entry of 0 in Feb b still fires it, and under 22d the cell has to be left with
            // nothing in it. Example: Box 19 true, 22d checked and Feb b = 0 raises this message,
            // naming _98_Offer_Method_ and Feb_ALE_Member_FTE_Cnt_.
            ValidateTrue (Authoritative_.IsTrue () && _98_Offer_Method_.IsTrue () &&
              !Feb_ALE_Member_FTE_Cnt_.IsEmpty (),
              "23b - 35b must be blank when 22d - 98% Offer Method is true.", nameof(_98_Offer_Method_),
              nameof (Feb_ALE_Member_FTE_Cnt_));
            // March row. Column c of the same month is not read here, so Mar b = 20 with Mar c
            // blank raises only this message from this group. The March column c requirement is
            // checked separately further down. With 22d unchecked, the same Mar b entry would
            // instead be wanted, because the month presence rule then asks for both cells.
            ValidateTrue (Authoritative_.IsTrue () && _98_Offer_Method_.IsTrue () &&
              !Mar_ALE_Member_FTE_Cnt_.IsEmpty (),
              "23b - 35b must be blank when 22d - 98% Offer Method is true.", nameof(_98_Offer_Method_),
              nameof (Mar_ALE_Member_FTE_Cnt_));
            // April row. This comparison does not look at 22d. So under 22d, Apr b = 60 with Apr c
            // = 50 raises this message and also the column b versus column c comparison for April
            // further down.
            ValidateTrue (Authoritative_.IsTrue () && _98_Offer_Method_.IsTrue () &&
              !Apr_ALE_Member_FTE_Cnt_.IsEmpty (),
              "23b - 35b must be blank when 22d - 98% Offer Method is true.", nameof(_98_Offer_Method_),
              nameof (Apr_ALE_Member_FTE_Cnt_));
            // May row. Row 23 has its own call above, so filling row 23 b does not silence this
            // one. Under 22d, a form with row 23 b = 30 and May b = 30 gets two messages, one for
            // each cell.
            ValidateTrue (Authoritative_.IsTrue () && _98_Offer_Method_.IsTrue () &&
              !May_ALE_Member_FTE_Cnt_.IsEmpty (),
              "23b - 35b must be blank when 22d - 98% Offer Method is true.", nameof(_98_Offer_Method_),
              nameof (May_ALE_Member_FTE_Cnt_));
            ValidateTrue (Authoritative_.IsTrue () && _98_Offer_Method_.IsTrue () &&
              !Jun_ALE_Member_FTE_Cnt_.IsEmpty (),
              "23b - 35b must be blank when 22d - 98% Offer Method is true.", nameof(_98_Offer_Method_),
              nameof (Jun_ALE_Member_FTE_Cnt_));
            ValidateTrue (Authoritative_.IsTrue () && _98_Offer_Method_.IsTrue () &&
              !Jul_ALE_Member_FTE_Cnt_.IsEmpty (),
              "23b - 35b must be blank when 22d - 98% Offer Method is true.", nameof(_98_Offer_Method_),
              nameof (Jul_ALE_Member_FTE_Cnt_));
            // August row. The month's aggregated group checkbox is not part of this test, so
            // ticking August column d under 22d is allowed here; only a count in column b is
            // refused. Example: Aug d ticked with Aug b blank passes, while Aug b = 3 fires.
            ValidateTrue (Authoritative_.IsTrue () && _98_Offer_Method_.IsTrue () &&
              !Aug_ALE_Member_FTE_Cnt_.IsEmpty (),
              "23b - 35b must be blank when 22d - 98% Offer Method is true.", nameof(_98_Offer_Method_),
              nameof (Aug_ALE_Member_FTE_Cnt_));
            // September row. Column b is refused whatever column c holds. Sept b = 10 with Sept c
            // = 10 still fires this call, even though the pair would not break the size
            // comparison.
            ValidateTrue (Authoritative_.IsTrue () && _98_Offer_Method_.IsTrue () &&
              !Sept_ALE_Member_FTE_Cnt_.IsEmpty (),
              "23b - 35b must be blank when 22d - 98% Offer Method is true.", nameof(_98_Offer_Method_),
              nameof (Sept_ALE_Member_FTE_Cnt_));
            // October row. With Box 19 true, 22d ticked and Oct b blank, nothing here fires.
            // October still needs a column c value unless row 23 c is filled, and the column c
            // rules below enforce that.
            ValidateTrue (Authoritative_.IsTrue () && _98_Offer_Method_.IsTrue () &&
              !Oct_ALE_Member_FTE_Cnt_.IsEmpty (),
              "23b - 35b must be blank when 22d - 98% Offer Method is true.", nameof(_98_Offer_Method_),
              nameof (Oct_ALE_Member_FTE_Cnt_));
            // November row. Any entry counts as filled because only IsEmpty is asked, and the
            // content of Nov b is never parsed here. Example: Nov b = 1 and Nov b = 999 fire
            // alike.
            ValidateTrue (Authoritative_.IsTrue () && _98_Offer_Method_.IsTrue () &&
              !Nov_ALE_Member_FTE_Cnt_.IsEmpty (),
              "23b - 35b must be blank when 22d - 98% Offer Method is true.", nameof(_98_Offer_Method_),
              nameof (Nov_ALE_Member_FTE_Cnt_));
            // December row, the last of the twelve column b checks under the 98% method.
            ValidateTrue (Authoritative_.IsTrue () && _98_Offer_Method_.IsTrue () &&
              !Dec_ALE_Member_FTE_Cnt_.IsEmpty (),
              "23b - 35b must be blank when 22d - 98% Offer Method is true.", nameof(_98_Offer_Method_),
              nameof (Dec_ALE_Member_FTE_Cnt_));
            //Box 21 Is true and Part III column d or Part IV is empty
            ValidateTrue (ALE_member_of_AggALE_Group_Yes_.IsTrue () &&
                         (!(_12Months_Aggregated_Group_Ind_.IsTrue () ||
                           Jan_Aggregated_Group_Ind_.IsTrue () || Feb_Aggregated_Group_Ind_.IsTrue () ||
                           Mar_Aggregated_Group_Ind_.IsTrue () || Apr_Aggregated_Group_Ind_1.IsTrue () ||
                           May_Aggregated_Group_Ind_.IsTrue () || Jun_Aggregated_Group_Ind_.IsTrue () ||
                           Jul_Aggregated_Group_Ind_.IsTrue () || Aug_Aggregated_Group_Ind_1.IsTrue () ||
                           Sept_Aggregated_Group_Ind_.IsTrue () || Oct_Aggregated_Group_Ind_.IsTrue () ||
                           Nov_Aggregated_Group_Ind_.IsTrue () || Dec_Aggregated_Group_Ind_.IsTrue ()) ||
                           Other_Name36_1_.IsEmpty () && Other_EIN_36_.IsEmpty () &&
                           Other_Name37_1_.IsEmpty () && Other_EIN_37_.IsEmpty () &&
                           Other_Name38_1_.IsEmpty () && Other_EIN_38_.IsEmpty () &&
                           Other_Name39_1_.IsEmpty () && Other_EIN_39_.IsEmpty () &&
                           Other_Name40_1_.IsEmpty () && Other_EIN_40_.IsEmpty () &&
                           Other_Name41_1_.IsEmpty () && Other_EIN_41_.IsEmpty () &&
                           Other_Name42_1_.IsEmpty () && Other_EIN_42_.IsEmpty () &&
                           Other_Name43_1_.IsEmpty () && Other_EIN_43_.IsEmpty () &&
                           Other_Name44_1_.IsEmpty () && Other_EIN_44_.IsEmpty () &&
                           Other_Name45_1_.IsEmpty () && Other_EIN_45_.IsEmpty () &&
                           Other_Name46_1_.IsEmpty () && Other_EIN_46_.IsEmpty () &&
                           Other_Name47_1_.IsEmpty () && Other_EIN_47_.IsEmpty () &&
                           Other_Name48_1_.IsEmpty () && Other_EIN_48_.IsEmpty () &&
                           Other_Name49_1_.IsEmpty () && Other_EIN_49_.IsEmpty () &&
                           Other_Name50_1_.IsEmpty () && Other_EIN_50_.IsEmpty () &&
                           Other_Name51_1_.IsEmpty () && Other_EIN_51_.IsEmpty () &&
                           Other_Name52_1_.IsEmpty () && Other_EIN_52_.IsEmpty () &&
                           Other_Name53_1_.IsEmpty () && Other_EIN_53_.IsEmpty () &&
                           Other_Name54_1_.IsEmpty () && Other_EIN_54_.IsEmpty () &&
                           Other_Name55_1_.IsEmpty () && Other_EIN_55_.IsEmpty () &&
                           Other_Name56_1_.IsEmpty () && Other_EIN_56_.IsEmpty () &&
                           Other_Name57_1_.IsEmpty () && Other_EIN_57_.IsEmpty () &&
                           Other_Name58_1_.IsEmpty () && Other_EIN_58_.IsEmpty () &&
                           Other_Name59_1_.IsEmpty () && Other_EIN_59_.IsEmpty () &&
                           Other_Name60_1_.IsEmpty () && Other_EIN_60_.IsEmpty () &&
                           Other_Name61_1_.IsEmpty () && Other_EIN_61_.IsEmpty () &&
                           Other_Name62_1_.IsEmpty () && Other_EIN_62_.IsEmpty () &&
                           Other_Name63_1_.IsEmpty () && Other_EIN_63_.IsEmpty () &&
                           Other_Name64_1_.IsEmpty () && Other_EIN_64_.IsEmpty () &&
                           Other_Name65_1_.IsEmpty () && Other_EIN_65_.IsEmpty ()),
              "If Yes is True on Line 21, then you must fill out at least one box in Part III column " +
              "d and at least one entry in Part IV.", nameof (ALE_member_of_AggALE_Group_Yes_),
              nameof (_12Months_Aggregated_Group_Ind_), nameof (Jan_Aggregated_Group_Ind_),
              nameof (Feb_Aggregated_Group_Ind_), nameof (Mar_Aggregated_Group_Ind_),
              nameof (Apr_Aggregated_Group_Ind_1), nameof (May_Aggregated_Group_Ind_),
              nameof (Jun_Aggregated_Group_Ind_), nameof (Jul_Aggregated_Group_Ind_),
              nameof (Aug_Aggregated_Group_Ind_1), nameof (Sept_Aggregated_Group_Ind_),
              nameof (Oct_Aggregated_Group_Ind_), nameof (Nov_Aggregated_Group_Ind_),
              nameof (Dec_Aggregated_Group_Ind_), nameof (Other_Name36_1_), nameof (Other_Name37_1_),
              nameof (Other_Name38_1_), nameof (Other_Name39_1_), nameof (Other_Name40_1_),
              nameof (Other_Name41_1_), nameof (Other_Name42_1_), nameof (Other_Name43_1_),
              nameof (Other_Name44_1_), nameof (Other_Name45_1_), nameof (Other_Name46_1_),
              nameof (Other_Name47_1_), nameof (Other_Name48_1_), nameof (Other_Name49_1_),
              nameof (Other_Name50_1_), nameof (Other_Name51_1_), nameof (Other_Name52_1_),
              nameof (Other_Name53_1_), nameof (Other_Name54_1_), nameof (Other_Name55_1_),
              nameof (Other_Name56_1_), nameof (Other_Name57_1_), nameof (Other_Name58_1_),
              nameof (Other_Name59_1_), nameof (Other_Name60_1_), nameof (Other_Name61_1_),
              nameof (Other_Name62_1_), nameof (Other_Name63_1_), nameof (Other_Name64_1_),
              nameof (Other_Name65_1_), nameof (Other_EIN_36_), nameof (Other_EIN_37_),
              nameof (Other_EIN_38_), nameof (Other_EIN_39_), nameof (Other_EIN_40_),
              nameof (Other_EIN_41_), nameof (Other_EIN_42_), nameof (Other_EIN_43_),
              nameof (Other_EIN_44_), nameof (Other_EIN_45_), nameof (Other_EIN_46_),
              nameof (Other_EIN_47_), nameof (Other_EIN_48_), nameof (Other_EIN_49_),
              nameof (Other_EIN_50_), nameof (Other_EIN_51_), nameof (Other_EIN_52_),
              nameof (Other_EIN_53_), nameof (Other_EIN_54_), nameof (Other_EIN_55_),
              nameof (Other_EIN_56_), nameof (Other_EIN_57_), nameof (Other_EIN_58_),
              nameof (Other_EIN_59_), nameof (Other_EIN_60_), nameof (Other_EIN_61_),
              nameof (Other_EIN_62_), nameof (Other_EIN_63_), nameof (Other_EIN_64_),
              nameof (Other_EIN_65_));

            //Line 22d is false Line 19 is true and either _12Month, or Month rows are blank
            ValidateTrue (Authoritative_.IsTrue () && !_98_Offer_Method_.IsTrue () &&
              ((Jan_ALE_Member_FTE_Cnt_.IsEmpty () || Jan_Total_Employee_Cnt_.IsEmpty ()) &&
              _12Months_ALE_Member_FTE_Cnt_.IsEmpty () && _12Months_Total_Employee_Cnt_.IsEmpty ()),
              "There must be a value in 23b and 23c or 24-35b and 24-35c when 22d - 98% Offer " +
              "Method is not checked. Zero is accepted.", nameof (_98_Offer_Method_),
              nameof (Jan_ALE_Member_FTE_Cnt_), nameof (Jan_Total_Employee_Cnt_));
            // February row of the rule that starts with January above. When Box 19 is true and 22d
            // is not checked, a month fires if its column b or its column c is blank. The month
            // checks only apply while both row 23 cells are blank, so filling either row 23 cell
            // turns all twelve of them off. The tests check emptiness, not the number, which is
            // why the message says zero is accepted. Example: with row 23 blank, Feb b = 40 and
            // Feb c blank, this call fires for February.
            ValidateTrue (Authoritative_.IsTrue () && !_98_Offer_Method_.IsTrue () &&
              ((Feb_ALE_Member_FTE_Cnt_.IsEmpty () || Feb_Total_Employee_Cnt_.IsEmpty ()) &&
              _12Months_ALE_Member_FTE_Cnt_.IsEmpty () && _12Months_Total_Employee_Cnt_.IsEmpty ()),
              "There must be a value in 23b and 23c or 24-35b and 24-35c when 22d - 98% Offer " +
              "Method is not checked. Zero is accepted.", nameof (_98_Offer_Method_),
              nameof (Feb_ALE_Member_FTE_Cnt_), nameof (Feb_Total_Employee_Cnt_));
            // March row of the same month rule; it is gated by a fully blank row 23.
            ValidateTrue (Authoritative_.IsTrue () && !_98_Offer_Method_.IsTrue () &&
              ((Mar_ALE_Member_FTE_Cnt_.IsEmpty () || Mar_Total_Employee_Cnt_.IsEmpty ()) &&
              _12Months_ALE_Member_FTE_Cnt_.IsEmpty () && _12Months_Total_Employee_Cnt_.IsEmpty ()),
              "There must be a value in 23b and 23c or 24-35b and 24-35c when 22d - 98% Offer " +
              "Method is not checked. Zero is accepted.", nameof (_98_Offer_Method_),
              nameof (Mar_ALE_Member_FTE_Cnt_), nameof (Mar_Total_Employee_Cnt_));
            // April row of the month presence rule. Either blank cell fires it. Apr b = 10 with
            // Apr c blank, and Apr b blank with Apr c = 10, both raise this message naming
            // _98_Offer_Method_ and both April cells. Apr b = 0 with Apr c = 0 passes, since both
            // cells hold a value.
            ValidateTrue (Authoritative_.IsTrue () && !_98_Offer_Method_.IsTrue () &&
              ((Apr_ALE_Member_FTE_Cnt_.IsEmpty () || Apr_Total_Employee_Cnt_.IsEmpty ()) &&
              _12Months_ALE_Member_FTE_Cnt_.IsEmpty () && _12Months_Total_Employee_Cnt_.IsEmpty ()),
              "There must be a value in 23b and 23c or 24-35b and 24-35c when 22d - 98% Offer " +
              "Method is not checked. Zero is accepted.", nameof (_98_Offer_Method_),
              nameof (Apr_ALE_Member_FTE_Cnt_), nameof (Apr_Total_Employee_Cnt_));
            // May row. While row 23 is blank, every month needs both counts. A form that fills
            // January to April fully and then stops raises this call and the calls for June to
            // December, eight messages in all.
            ValidateTrue (Authoritative_.IsTrue () && !_98_Offer_Method_.IsTrue () &&
              ((May_ALE_Member_FTE_Cnt_.IsEmpty () || May_Total_Employee_Cnt_.IsEmpty ()) &&
              _12Months_ALE_Member_FTE_Cnt_.IsEmpty () && _12Months_Total_Employee_Cnt_.IsEmpty ()),
              "There must be a value in 23b and 23c or 24-35b and 24-35c when 22d - 98% Offer " +
              "Method is not checked. Zero is accepted.", nameof (_98_Offer_Method_),
              nameof (May_ALE_Member_FTE_Cnt_), nameof (May_Total_Employee_Cnt_));
            // June row. This call is off when 22d is true. June column b is then refused by the
            // 98% column b rule, and column c is required by the column c rules, so the same blank
            // June cells are judged by different calls depending on 22d.
            ValidateTrue (Authoritative_.IsTrue () && !_98_Offer_Method_.IsTrue () &&
              ((Jun_ALE_Member_FTE_Cnt_.IsEmpty () || Jun_Total_Employee_Cnt_.IsEmpty ()) &&
              _12Months_ALE_Member_FTE_Cnt_.IsEmpty () && _12Months_Total_Employee_Cnt_.IsEmpty ()),
              "There must be a value in 23b and 23c or 24-35b and 24-35c when 22d - 98% Offer " +
              "Method is not checked. Zero is accepted.", nameof (_98_Offer_Method_),
              nameof (Jun_ALE_Member_FTE_Cnt_), nameof (Jun_Total_Employee_Cnt_));
            // July row. The two counts are not compared here. Jul b = 90 with Jul c = 10 passes
            // because both cells hold something; the size order is left to the b versus c
            // comparison for July further down.
            ValidateTrue (Authoritative_.IsTrue () && !_98_Offer_Method_.IsTrue () &&
              ((Jul_ALE_Member_FTE_Cnt_.IsEmpty () || Jul_Total_Employee_Cnt_.IsEmpty ()) &&
              _12Months_ALE_Member_FTE_Cnt_.IsEmpty () && _12Months_Total_Employee_Cnt_.IsEmpty ()),
              "There must be a value in 23b and 23c or 24-35b and 24-35c when 22d - 98% Offer " +
              "Method is not checked. Zero is accepted.", nameof (_98_Offer_Method_),
              nameof (Jul_ALE_Member_FTE_Cnt_), nameof (Jul_Total_Employee_Cnt_));
            // August row. Example: row 23 b = 40, row 23 c blank, Aug b = 40 and Aug c blank. This
            // call is silent because row 23 b is filled. The row 23 call below is also silent
            // because Aug b holds a value. So neither incomplete row is reported by this group of
            // calls.
            ValidateTrue (Authoritative_.IsTrue () && !_98_Offer_Method_.IsTrue () &&
              ((Aug_ALE_Member_FTE_Cnt_.IsEmpty () || Aug_Total_Employee_Cnt_.IsEmpty ()) &&
              _12Months_ALE_Member_FTE_Cnt_.IsEmpty () && _12Months_Total_Employee_Cnt_.IsEmpty ()),
              "There must be a value in 23b and 23c or 24-35b and 24-35c when 22d - 98% Offer " +
              "Method is not checked. Zero is accepted.", nameof (_98_Offer_Method_),
              nameof (Aug_ALE_Member_FTE_Cnt_), nameof (Aug_Total_Employee_Cnt_));
            // September row. Sept b = 30 with Sept c = 25 passes this call because both cells are
            // filled. Whether the pair is in the right order is left to the later September
            // comparison of column b with column c.
            ValidateTrue (Authoritative_.IsTrue () && !_98_Offer_Method_.IsTrue () &&
              ((Sept_ALE_Member_FTE_Cnt_.IsEmpty () || Sept_Total_Employee_Cnt_.IsEmpty ()) &&
              _12Months_ALE_Member_FTE_Cnt_.IsEmpty () && _12Months_Total_Employee_Cnt_.IsEmpty ()),
              "There must be a value in 23b and 23c or 24-35b and 24-35c when 22d - 98% Offer " +
              "Method is not checked. Zero is accepted.", nameof (_98_Offer_Method_),
              nameof (Sept_ALE_Member_FTE_Cnt_), nameof (Sept_Total_Employee_Cnt_));
            // October row. The gate is Box 19 true and 22d not true, so with Box 19 false no month
            // is checked here. Example: Box 19 false and Oct b = 5 gives no message from this
            // call; the count is reported by the Box 19 blank rule instead.
            ValidateTrue (Authoritative_.IsTrue () && !_98_Offer_Method_.IsTrue () &&
              ((Oct_ALE_Member_FTE_Cnt_.IsEmpty () || Oct_Total_Employee_Cnt_.IsEmpty ()) &&
              _12Months_ALE_Member_FTE_Cnt_.IsEmpty () && _12Months_Total_Employee_Cnt_.IsEmpty ()),
              "There must be a value in 23b and 23c or 24-35b and 24-35c when 22d - 98% Offer " +
              "Method is not checked. Zero is accepted.", nameof (_98_Offer_Method_),
              nameof (Oct_ALE_Member_FTE_Cnt_), nameof (Oct_Total_Employee_Cnt_));
            // November row. Each message names the method field together with the two November
            // cells. As a result, the 22d box is flagged once per failing month: a form with six
            // failing months flags _98_Offer_Method_ in six messages.
            ValidateTrue (Authoritative_.IsTrue () && !_98_Offer_Method_.IsTrue () &&
              ((Nov_ALE_Member_FTE_Cnt_.IsEmpty () || Nov_Total_Employee_Cnt_.IsEmpty ()) &&
              _12Months_ALE_Member_FTE_Cnt_.IsEmpty () && _12Months_Total_Employee_Cnt_.IsEmpty ()),
              "There must be a value in 23b and 23c or 24-35b and 24-35c when 22d - 98% Offer " +
              "Method is not checked. Zero is accepted.", nameof (_98_Offer_Method_),
              nameof (Nov_ALE_Member_FTE_Cnt_), nameof (Nov_Total_Employee_Cnt_));
            // December row, the last of the month rule calls gated by a blank row 23.
            ValidateTrue (Authoritative_.IsTrue () && !_98_Offer_Method_.IsTrue () &&
              ((Dec_ALE_Member_FTE_Cnt_.IsEmpty () || Dec_Total_Employee_Cnt_.IsEmpty ()) &&
              _12Months_ALE_Member_FTE_Cnt_.IsEmpty () && _12Months_Total_Employee_Cnt_.IsEmpty ()),
              "There must be a value in 23b and 23c or 24-35b and 24-35c when 22d - 98% Offer " +
              "Method is not checked. Zero is accepted.", nameof (_98_Offer_Method_),
              nameof (Dec_ALE_Member_FTE_Cnt_), nameof (Dec_Total_Employee_Cnt_));
            // This is the row 23 side of the same requirement. It fires when row 23 is missing b
            // or c and every month cell in both columns is blank. Example: row 23 b = 40, row 23 c
            // blank and no month entries raises this on the row 23 fields. If any month cell holds
            // a value, this call stays silent.
            ValidateTrue (Authoritative_.IsTrue () && !_98_Offer_Method_.IsTrue () &&
              (_12Months_ALE_Member_FTE_Cnt_.IsEmpty () || _12Months_Total_Employee_Cnt_.IsEmpty ()) &&
              Jan_ALE_Member_FTE_Cnt_.IsEmpty () && Jan_Total_Employee_Cnt_.IsEmpty () &&
              Feb_ALE_Member_FTE_Cnt_.IsEmpty () && Feb_Total_Employee_Cnt_.IsEmpty () &&
              Mar_ALE_Member_FTE_Cnt_.IsEmpty () && Mar_Total_Employee_Cnt_.IsEmpty () &&
              Apr_ALE_Member_FTE_Cnt_.IsEmpty () && Apr_Total_Employee_Cnt_.IsEmpty () &&
              May_ALE_Member_FTE_Cnt_.IsEmpty () && May_Total_Employee_Cnt_.IsEmpty () &&
              Jun_ALE_Member_FTE_Cnt_.IsEmpty () && Jun_Total_Employee_Cnt_.IsEmpty () &&
              Jul_ALE_Member_FTE_Cnt_.IsEmpty () && Jul_Total_Employee_Cnt_.IsEmpty () &&
              Aug_ALE_Member_FTE_Cnt_.IsEmpty () && Aug_Total_Employee_Cnt_.IsEmpty () &&
              Sept_ALE_Member_FTE_Cnt_.IsEmpty () && Sept_Total_Employee_Cnt_.IsEmpty () &&
              Oct_ALE_Member_FTE_Cnt_.IsEmpty () && Oct_Total_Employee_Cnt_.IsEmpty () &&
              Nov_ALE_Member_FTE_Cnt_.IsEmpty () && Nov_Total_Employee_Cnt_.IsEmpty () &&
              Dec_ALE_Member_FTE_Cnt_.IsEmpty () && Dec_Total_Employee_Cnt_.IsEmpty (),
              "There must be a value in 23b and 23c or 24-35b and 24-35c when 22d - 98% Offer " +
              "Method is not checked. Zero is accepted.", nameof (_98_Offer_Method_),
              nameof (_12Months_ALE_Member_FTE_Cnt_), nameof (_12Months_Total_Employee_Cnt_));

            // Part III Line 22D 98% is checked all column C are either empty or filled, some form of 12Month or month_1-12 values must be given
            ValidateTrue (Authoritative_.IsTrue () && _98_Offer_Method_.IsTrue () &&
              _12Months_Total_Employee_Cnt_.IsEmpty () &&
              Jan_Total_Employee_Cnt_.IsEmpty () && Feb_Total_Employee_Cnt_.IsEmpty () &&
              Mar_Total_Employee_Cnt_.IsEmpty () && Apr_Total_Employee_Cnt_.IsEmpty () &&
              May_Total_Employee_Cnt_.IsEmpty () && Jun_Total_Employee_Cnt_.IsEmpty () &&
              Jul_Total_Employee_Cnt_.IsEmpty () && Aug_Total_Employee_Cnt_.IsEmpty () &&
              Sept_Total_Employee_Cnt_.IsEmpty () && Oct_Total_Employee_Cnt_.IsEmpty () &&
              Nov_Total_Employee_Cnt_.IsEmpty () && Dec_Total_Employee_Cnt_.IsEmpty (),
              "Part III Column C must have a value if 22d - 98% Offer Method is checked for either " +
              "Line 23 or Lines 24-35. Zero is accepted.", nameof (_98_Offer_Method_),
              nameof (_12Months_Total_Employee_Cnt_),
              nameof (Jan_Total_Employee_Cnt_), nameof (Feb_Total_Employee_Cnt_),
              nameof (Mar_Total_Employee_Cnt_), nameof (Apr_Total_Employee_Cnt_),
              nameof (May_Total_Employee_Cnt_), nameof (Jun_Total_Employee_Cnt_),
              nameof (Jul_Total_Employee_Cnt_), nameof (Aug_Total_Employee_Cnt_),
              nameof (Sept_Total_Employee_Cnt_), nameof (Oct_Total_Employee_Cnt_),
              nameof (Nov_Total_Employee_Cnt_), nameof (Dec_Total_Employee_Cnt_));
            // Under the 98% method, once any month's column c is used, every month's column c
            // becomes required unless row 23 column c is filled. The trailing group means "not all
            // twelve months blank". It is written as January to November all blank, with December
            // tested on its own. The all-blank case is reported once by the call above, so this
            // call skips it to avoid a second message per month. Example: with row 23 c blank, Mar
            // c = 50 and the other months blank, this fires for January and for every other month
            // except March.
            ValidateTrue (Authoritative_.IsTrue () && _98_Offer_Method_.IsTrue () &&
              _12Months_Total_Employee_Cnt_.IsEmpty () &&
              Jan_Total_Employee_Cnt_.IsEmpty () &&
              (!(Jan_Total_Employee_Cnt_.IsEmpty () && Feb_Total_Employee_Cnt_.IsEmpty () &&
              Mar_Total_Employee_Cnt_.IsEmpty () && Apr_Total_Employee_Cnt_.IsEmpty () &&
              May_Total_Employee_Cnt_.IsEmpty () && Jun_Total_Employee_Cnt_.IsEmpty () &&
              Jul_Total_Employee_Cnt_.IsEmpty () && Aug_Total_Employee_Cnt_.IsEmpty () &&
              Sept_Total_Employee_Cnt_.IsEmpty () && Oct_Total_Employee_Cnt_.IsEmpty () &&
              Nov_Total_Employee_Cnt_.IsEmpty ()) || !Dec_Total_Employee_Cnt_.IsEmpty ()),
              "Part III Column C must have a value if 22d - 98% Offer Method is checked for either " +
              "Line 23 or Lines 24-35. Zero is accepted.", nameof (_98_Offer_Method_),
              nameof (Jan_Total_Employee_Cnt_));
            // February row of the same rule. The month's own cell also sits inside the trailing
            // group, which is harmless because it is already known to be blank there.
            ValidateTrue (Authoritative_.IsTrue () && _98_Offer_Method_.IsTrue () &&
              _12Months_Total_Employee_Cnt_.IsEmpty () &&
              Feb_Total_Employee_Cnt_.IsEmpty () &&
              (!(Jan_Total_Employee_Cnt_.IsEmpty () && Feb_Total_Employee_Cnt_.IsEmpty () &&
              Mar_Total_Employee_Cnt_.IsEmpty () && Apr_Total_Employee_Cnt_.IsEmpty () &&
              May_Total_Employee_Cnt_.IsEmpty () && Jun_Total_Employee_Cnt_.IsEmpty () &&
              Jul_Total_Employee_Cnt_.IsEmpty () && Aug_Total_Employee_Cnt_.IsEmpty () &&
              Sept_Total_Employee_Cnt_.IsEmpty () && Oct_Total_Employee_Cnt_.IsEmpty () &&
              Nov_Total_Employee_Cnt_.IsEmpty ()) || !Dec_Total_Employee_Cnt_.IsEmpty ()),
              "Part III Column C must have a value if 22d - 98% Offer Method is checked for either " +
              "Line 23 or Lines 24-35. Zero is accepted.", nameof (_98_Offer_Method_),
              nameof (Feb_Total_Employee_Cnt_));
            // March row of the rule that column c must be filled in every month once any month's
            // column c is used.
            ValidateTrue (Authoritative_.IsTrue () && _98_Offer_Method_.IsTrue () &&
              _12Months_Total_Employee_Cnt_.IsEmpty () &&
              Mar_Total_Employee_Cnt_.IsEmpty () &&
              (!(Jan_Total_Employee_Cnt_.IsEmpty () && Feb_Total_Employee_Cnt_.IsEmpty () &&
              Mar_Total_Employee_Cnt_.IsEmpty () && Apr_Total_Employee_Cnt_.IsEmpty () &&
              May_Total_Employee_Cnt_.IsEmpty () && Jun_Total_Employee_Cnt_.IsEmpty () &&
              Jul_Total_Employee_Cnt_.IsEmpty () && Aug_Total_Employee_Cnt_.IsEmpty () &&
              Sept_Total_Employee_Cnt_.IsEmpty () && Oct_Total_Employee_Cnt_.IsEmpty () &&
              Nov_Total_Employee_Cnt_.IsEmpty ()) || !Dec_Total_Employee_Cnt_.IsEmpty ()),
              "Part III Column C must have a value if 22d - 98% Offer Method is checked for either " +
              "Line 23 or Lines 24-35. Zero is accepted.", nameof (_98_Offer_Method_),
              nameof (Mar_Total_Employee_Cnt_));
            // April row of the column c rule. Example: row 23 c blank, Jan c = 10 and Apr c blank
            // fires here, naming _98_Offer_Method_ and Apr_Total_Employee_Cnt_. Filling Apr c with
            // any value, 0 included, silences it.
            ValidateTrue (Authoritative_.IsTrue () && _98_Offer_Method_.IsTrue () &&
              _12Months_Total_Employee_Cnt_.IsEmpty () &&
              Apr_Total_Employee_Cnt_.IsEmpty () &&
              (!(Jan_Total_Employee_Cnt_.IsEmpty () && Feb_Total_Employee_Cnt_.IsEmpty () &&
              Mar_Total_Employee_Cnt_.IsEmpty () && Apr_Total_Employee_Cnt_.IsEmpty () &&
              May_Total_Employee_Cnt_.IsEmpty () && Jun_Total_Employee_Cnt_.IsEmpty () &&
              Jul_Total_Employee_Cnt_.IsEmpty () && Aug_Total_Employee_Cnt_.IsEmpty () &&
              Sept_Total_Employee_Cnt_.IsEmpty () && Oct_Total_Employee_Cnt_.IsEmpty () &&
              Nov_Total_Employee_Cnt_.IsEmpty ()) || !Dec_Total_Employee_Cnt_.IsEmpty ()),
              "Part III Column C must have a value if 22d - 98% Offer Method is checked for either " +
              "Line 23 or Lines 24-35. Zero is accepted.", nameof (_98_Offer_Method_),
              nameof (Apr_Total_Employee_Cnt_));
            // May row. Row 23 c = 0 is not empty, so it silences this call and all the other month
            // calls at once, whatever the months hold. That one row 23 value satisfies the column
            // c requirement under 22d.
            ValidateTrue (Authoritative_.IsTrue () && _98_Offer_Method_.IsTrue () &&
              _12Months_Total_Employee_Cnt_.IsEmpty () &&
              May_Total_Employee_Cnt_.IsEmpty () &&
              (!(Jan_Total_Employee_Cnt_.IsEmpty () && Feb_Total_Employee_Cnt_.IsEmpty () &&
              Mar_Total_Employee_Cnt_.IsEmpty () && Apr_Total_Employee_Cnt_.IsEmpty () &&
              May_Total_Employee_Cnt_.IsEmpty () && Jun_Total_Employee_Cnt_.IsEmpty () &&
              Jul_Total_Employee_Cnt_.IsEmpty () && Aug_Total_Employee_Cnt_.IsEmpty () &&
              Sept_Total_Employee_Cnt_.IsEmpty () && Oct_Total_Employee_Cnt_.IsEmpty () &&
              Nov_Total_Employee_Cnt_.IsEmpty ()) || !Dec_Total_Employee_Cnt_.IsEmpty ()),
              "Part III Column C must have a value if 22d - 98% Offer Method is checked for either " +
              "Line 23 or Lines 24-35. Zero is accepted.", nameof (_98_Offer_Method_),
              nameof (May_Total_Employee_Cnt_));
            // June row. Only column c is read; Jun b is ignored here and handled by the June
            // column b blank rule. Example: Jun b = 5 and Jun c blank, with another month's c
            // filled, raises both messages.
            ValidateTrue (Authoritative_.IsTrue () && _98_Offer_Method_.IsTrue () &&
              _12Months_Total_Employee_Cnt_.IsEmpty () &&
              Jun_Total_Employee_Cnt_.IsEmpty () &&
              (!(Jan_Total_Employee_Cnt_.IsEmpty () && Feb_Total_Employee_Cnt_.IsEmpty () &&
              Mar_Total_Employee_Cnt_.IsEmpty () && Apr_Total_Employee_Cnt_.IsEmpty () &&
              May_Total_Employee_Cnt_.IsEmpty () && Jun_Total_Employee_Cnt_.IsEmpty () &&
              Jul_Total_Employee_Cnt_.IsEmpty () && Aug_Total_Employee_Cnt_.IsEmpty () &&
              Sept_Total_Employee_Cnt_.IsEmpty () && Oct_Total_Employee_Cnt_.IsEmpty () &&
              Nov_Total_Employee_Cnt_.IsEmpty ()) || !Dec_Total_Employee_Cnt_.IsEmpty ()),
              "Part III Column C must have a value if 22d - 98% Offer Method is checked for either " +
              "Line 23 or Lines 24-35. Zero is accepted.", nameof (_98_Offer_Method_),
              nameof (Jun_Total_Employee_Cnt_));
            // July row. Like the others, it needs Box 19 true and 22d true. If Box 19 is false,
            // none of the column c calls can fire, and a blank Jul c is not reported by this
            // group.
            ValidateTrue (Authoritative_.IsTrue () && _98_Offer_Method_.IsTrue () &&
              _12Months_Total_Employee_Cnt_.IsEmpty () &&
              Jul_Total_Employee_Cnt_.IsEmpty () &&
              (!(Jan_Total_Employee_Cnt_.IsEmpty () && Feb_Total_Employee_Cnt_.IsEmpty () &&
              Mar_Total_Employee_Cnt_.IsEmpty () && Apr_Total_Employee_Cnt_.IsEmpty () &&
              May_Total_Employee_Cnt_.IsEmpty () && Jun_Total_Employee_Cnt_.IsEmpty () &&
              Jul_Total_Employee_Cnt_.IsEmpty () && Aug_Total_Employee_Cnt_.IsEmpty () &&
              Sept_Total_Employee_Cnt_.IsEmpty () && Oct_Total_Employee_Cnt_.IsEmpty () &&
              Nov_Total_Employee_Cnt_.IsEmpty ()) || !Dec_Total_Employee_Cnt_.IsEmpty ()),
              "Part III Column C must have a value if 22d - 98% Offer Method is checked for either " +
              "Line 23 or Lines 24-35. Zero is accepted.", nameof (_98_Offer_Method_),
              nameof (Jul_Total_Employee_Cnt_));
            // August row. December sits outside the grouped test, so a December value on its own
            // also counts as a used month. Example: only Dec c = 5 is filled. The January to
            // November group is all blank, the !Dec term is true, and this call fires for August,
            // as do the calls for the other ten blank months.
            ValidateTrue (Authoritative_.IsTrue () && _98_Offer_Method_.IsTrue () &&
              _12Months_Total_Employee_Cnt_.IsEmpty () &&
              Aug_Total_Employee_Cnt_.IsEmpty () &&
              (!(Jan_Total_Employee_Cnt_.IsEmpty () && Feb_Total_Employee_Cnt_.IsEmpty () &&
              Mar_Total_Employee_Cnt_.IsEmpty () && Apr_Total_Employee_Cnt_.IsEmpty () &&
              May_Total_Employee_Cnt_.IsEmpty () && Jun_Total_Employee_Cnt_.IsEmpty () &&
              Jul_Total_Employee_Cnt_.IsEmpty () && Aug_Total_Employee_Cnt_.IsEmpty () &&
              Sept_Total_Employee_Cnt_.IsEmpty () && Oct_Total_Employee_Cnt_.IsEmpty () &&
              Nov_Total_Employee_Cnt_.IsEmpty ()) || !Dec_Total_Employee_Cnt_.IsEmpty ()),
              "Part III Column C must have a value if 22d - 98% Offer Method is checked for either " +
              "Line 23 or Lines 24-35. Zero is accepted.", nameof (_98_Offer_Method_),
              nameof (Aug_Total_Employee_Cnt_));
            // September row. The all-blank call above lists thirteen column c cells, but this call
            // names only the method field and Sept_Total_Employee_Cnt_, so each missing month is
            // pointed to by itself.
            ValidateTrue (Authoritative_.IsTrue () && _98_Offer_Method_.IsTrue () &&
              _12Months_Total_Employee_Cnt_.IsEmpty () &&
              Sept_Total_Employee_Cnt_.IsEmpty () &&
              (!(Jan_Total_Employee_Cnt_.IsEmpty () && Feb_Total_Employee_Cnt_.IsEmpty () &&
              Mar_Total_Employee_Cnt_.IsEmpty () && Apr_Total_Employee_Cnt_.IsEmpty () &&
              May_Total_Employee_Cnt_.IsEmpty () && Jun_Total_Employee_Cnt_.IsEmpty () &&
              Jul_Total_Employee_Cnt_.IsEmpty () && Aug_Total_Employee_Cnt_.IsEmpty () &&
              Sept_Total_Employee_Cnt_.IsEmpty () && Oct_Total_Employee_Cnt_.IsEmpty () &&
              Nov_Total_Employee_Cnt_.IsEmpty ()) || !Dec_Total_Employee_Cnt_.IsEmpty ()),
              "Part III Column C must have a value if 22d - 98% Offer Method is checked for either " +
              "Line 23 or Lines 24-35. Zero is accepted.", nameof (_98_Offer_Method_),
              nameof (Sept_Total_Employee_Cnt_));
            // October row. Example: with row 23 c blank and Jan to Sept c filled, only the calls
            // for October, November and December fire, three messages in total.
            ValidateTrue (Authoritative_.IsTrue () && _98_Offer_Method_.IsTrue () &&
              _12Months_Total_Employee_Cnt_.IsEmpty () &&
              Oct_Total_Employee_Cnt_.IsEmpty () &&
              (!(Jan_Total_Employee_Cnt_.IsEmpty () && Feb_Total_Employee_Cnt_.IsEmpty () &&
              Mar_Total_Employee_Cnt_.IsEmpty () && Apr_Total_Employee_Cnt_.IsEmpty () &&
              May_Total_Employee_Cnt_.IsEmpty () && Jun_Total_Employee_Cnt_.IsEmpty () &&
              Jul_Total_Employee_Cnt_.IsEmpty () && Aug_Total_Employee_Cnt_.IsEmpty () &&
              Sept_Total_Employee_Cnt_.IsEmpty () && Oct_Total_Employee_Cnt_.IsEmpty () &&
              Nov_Total_Employee_Cnt_.IsEmpty ()) || !Dec_Total_Employee_Cnt_.IsEmpty ()),
              "Part III Column C must have a value if 22d - 98% Offer Method is checked for either " +
              "Line 23 or Lines 24-35. Zero is accepted.", nameof (_98_Offer_Method_),
              nameof (Oct_Total_Employee_Cnt_));
            // November row. November is part of the grouped test as well as the month under test.
            // Example: with only Nov c filled, the group is not all blank, so the other eleven
            // month calls fire, while this one stays silent because Nov c is not empty.
            ValidateTrue (Authoritative_.IsTrue () && _98_Offer_Method_.IsTrue () &&
              _12Months_Total_Employee_Cnt_.IsEmpty () &&
              Nov_Total_Employee_Cnt_.IsEmpty () &&
              (!(Jan_Total_Employee_Cnt_.IsEmpty () && Feb_Total_Employee_Cnt_.IsEmpty () &&
              Mar_Total_Employee_Cnt_.IsEmpty () && Apr_Total_Employee_Cnt_.IsEmpty () &&
              May_Total_Employee_Cnt_.IsEmpty () && Jun_Total_Employee_Cnt_.IsEmpty () &&
              Jul_Total_Employee_Cnt_.IsEmpty () && Aug_Total_Employee_Cnt_.IsEmpty () &&
              Sept_Total_Employee_Cnt_.IsEmpty () && Oct_Total_Employee_Cnt_.IsEmpty () &&
              Nov_Total_Employee_Cnt_.IsEmpty ()) || !Dec_Total_Employee_Cnt_.IsEmpty ()),
              "Part III Column C must have a value if 22d - 98% Offer Method is checked for either " +
              "Line 23 or Lines 24-35. Zero is accepted.", nameof (_98_Offer_Method_),
              nameof (Nov_Total_Employee_Cnt_));
            // December row. Here December is both the month under test and the term split out of
            // the group, so the condition reduces to December blank while at least one of January
            // to November is filled.
            ValidateTrue (Authoritative_.IsTrue () && _98_Offer_Method_.IsTrue () &&
              _12Months_Total_Employee_Cnt_.IsEmpty () &&
              Dec_Total_Employee_Cnt_.IsEmpty () &&
              (!(Jan_Total_Employee_Cnt_.IsEmpty () && Feb_Total_Employee_Cnt_.IsEmpty () &&
              Mar_Total_Employee_Cnt_.IsEmpty () && Apr_Total_Employee_Cnt_.IsEmpty () &&
              May_Total_Employee_Cnt_.IsEmpty () && Jun_Total_Employee_Cnt_.IsEmpty () &&
              Jul_Total_Employee_Cnt_.IsEmpty () && Aug_Total_Employee_Cnt_.IsEmpty () &&
              Sept_Total_Employee_Cnt_.IsEmpty () && Oct_Total_Employee_Cnt_.IsEmpty () &&
              Nov_Total_Employee_Cnt_.IsEmpty ()) || !Dec_Total_Employee_Cnt_.IsEmpty ()),
              "Part III Column C must have a value if 22d - 98% Offer Method is checked for either " +
              "Line 23 or Lines 24-35. Zero is accepted.", nameof (_98_Offer_Method_),
              nameof (Dec_Total_Employee_Cnt_));
            ValidateTrue (!Designated_Govt_Entity_State_Province_.IsEmpty () &&
              !Designated_Govt_Entity_Country_code_.IsEmpty () &&
              !ValidRecipientState (Designated_Govt_Entity_Country_code_, Designated_Govt_Entity_State_Province_),
              "Please enter valid state initials in Box 13.", nameof (Designated_Govt_Entity_State_Province_));
            //Line 19 is true but Line 21 has neither Yes nor No
            ValidateTrue (Authoritative_.IsTrue () && (!(ALE_member_of_AggALE_Group_Yes_.IsTrue () || ALE_member_of_AggALE_Group_No_.IsTrue ()) ||
              (ALE_member_of_AggALE_Group_Yes_.IsEmpty () && ALE_member_of_AggALE_Group_No_.IsEmpty ())),
              "Yes or No is required in Line 21 when Box 19 is True.", nameof(Authoritative_), nameof(ALE_member_of_AggALE_Group_Yes_),
              nameof(ALE_member_of_AggALE_Group_No_));

            ValidateTrue(Authoritative_.IsTrue() && ALE_member_of_AggALE_Group_Yes_.IsTrue() && ALE_member_of_AggALE_Group_No_.IsTrue(),
             "Yes or No is required in Line 21, but not both when Box 19 is True.", nameof(Authoritative_), nameof(ALE_member_of_AggALE_Group_Yes_),
             nameof(ALE_member_of_AggALE_Group_No_));
            // Box 18 must be digits only, with no sign, separator or decimal point. Example:
            // "1200" passes, while "1,200" and "-5" fail. An empty value skips this check because
            // the required check earlier already reports it.
            ValidateTrue(!Number_forms_transmittal_.IsEmpty() && !Number_forms_transmittal_.IsMatch(@"^[0-9]+$"),
               "Box 18 should only accept numeric characters.", nameof(Number_forms_transmittal_));

            // The Box 20 format is checked only when Box 19 is true. When Box 19 is false, any Box
            // 20 entry is already reported by the Box 19 blank rule, so it is not checked twice.
            ValidateTrue(Authoritative_.IsTrue() && !Total_forms_on_behalf_.IsEmpty() && !Total_forms_on_behalf_.IsMatch(@"^[0-9]+$"),
               "Box 20 should only accept numeric characters.", nameof(Total_forms_on_behalf_));
            // A corrected transmittal must also be authoritative. The message is tied to
            // Authoritative_ alone, so Box 19 is the field that gets flagged.
            ValidateTrue (Corrected_.IsTrue () && !Authoritative_.IsTrue (),
              "1094-C Authoritative Correction Transmittal must be ‘TRUE’.", nameof(Authoritative_));

            ValidateTrue((!Designated_Name_.IsEmpty() || !Designated_EIN_.IsEmpty()
             || !Designated_Address_.IsEmpty() || !Designated_Govt_Entity_City_Town_.IsEmpty()
             || !Designated_Govt_Entity_State_Province_.IsEmpty() || !ZIP_code_.IsEmpty()
             || !Designated_Govt_Entity_Country_code_.IsEmpty()
             || !Govt_Entity_First_name_.IsEmpty() || !Govt_Entity_Middle_name_.IsEmpty()
             || !Govt_Entity_Last_name_.IsEmpty() || !Govt_Entity_Sufix_.IsEmpty()
             || !Designated_Contact_phone_.IsEmpty())
             && (Designated_Name_.IsEmpty() || Designated_EIN_.IsEmpty()
             || Designated_Address_.IsEmpty() || Designated_Govt_Entity_City_Town_.IsEmpty()
             || Designated_Govt_Entity_State_Province_.IsEmpty() || ZIP_code_.IsEmpty()
             || Designated_Govt_Entity_Country_code_.IsEmpty()
             || Govt_Entity_First_name_.IsEmpty() || Govt_Entity_Last_name_.IsEmpty()
             || Designated_Contact_phone_.IsEmpty()),
             "You are using lines 9-16. Therefore lines 9-16 are all required except box 15 (Middle Name) and box 15 (Suffix Name).",
             nameof(Designated_Name_), nameof(Designated_EIN_), nameof(Designated_Address_),
             nameof(Designated_Govt_Entity_City_Town_), nameof(Designated_Govt_Entity_State_Province_),
             nameof(ZIP_code_), nameof(Designated_Govt_Entity_Country_code_), nameof(Govt_Entity_First_name_),
             nameof(Govt_Entity_Last_name_), nameof(Designated_Contact_phone_));

            // Column b may not exceed column c. This applies to row 23 and then to each month row
            // on its own, and only when Box 19 is true. The pair is compared only when both cells
            // hold something. A row with one or both cells blank is left to the presence checks
            // above.
            ValidateTrue (Authoritative_.IsTrue () && !_12Months_ALE_Member_FTE_Cnt_.IsEmpty () &&
              !_12Months_Total_Employee_Cnt_.IsEmpty () &&
              _12Months_ALE_Member_FTE_Cnt_.IsGreaterThan(_12Months_Total_Employee_Cnt_),
              "The value entered in Part III column B cannot be greater than the value in column C in Line 23-35.",
              nameof(_12Months_ALE_Member_FTE_Cnt_), nameof(_12Months_Total_Employee_Cnt_));
            // January row of the column b versus column c comparison. The February to December
            // calls below repeat it with that month's fields.
            ValidateTrue (Authoritative_.IsTrue () && !Jan_ALE_Member_FTE_Cnt_.IsEmpty () &&
              !Jan_Total_Employee_Cnt_.IsEmpty () &&
              Jan_ALE_Member_FTE_Cnt_.IsGreaterThan (Jan_Total_Employee_Cnt_),
              "The value entered in Part III column B cannot be greater than the value in column C in Line 23-35.",
              nameof(Jan_ALE_Member_FTE_Cnt_), nameof(Jan_Total_Employee_Cnt_));
            // February row of the b versus c comparison. Both cells must be non-empty before
            // IsGreaterThan is called. So Feb b = 45 with Feb c blank is not compared here; the
            // month presence rule or the column c rule reports that case, depending on 22d.
            ValidateTrue (Authoritative_.IsTrue () && !Feb_ALE_Member_FTE_Cnt_.IsEmpty () &&
              !Feb_Total_Employee_Cnt_.IsEmpty () &&
              Feb_ALE_Member_FTE_Cnt_.IsGreaterThan (Feb_Total_Employee_Cnt_),
              "The value entered in Part III column B cannot be greater than the value in column C in Line 23-35.",
              nameof(Feb_ALE_Member_FTE_Cnt_), nameof(Feb_Total_Employee_Cnt_));
            // March row. The comparison is not gated by 22d. Under 22d column b should be blank,
            // so normally nothing is compared. If Mar b is filled anyway, it is refused by the
            // column b rule and also compared with Mar c here.
            ValidateTrue (Authoritative_.IsTrue () && !Mar_ALE_Member_FTE_Cnt_.IsEmpty () &&
              !Mar_Total_Employee_Cnt_.IsEmpty () &&
              Mar_ALE_Member_FTE_Cnt_.IsGreaterThan (Mar_Total_Employee_Cnt_),
              "The value entered in Part III column B cannot be greater than the value in column C in Line 23-35.",
              nameof(Mar_ALE_Member_FTE_Cnt_), nameof(Mar_Total_Employee_Cnt_));
            // April row. Example: Apr b = 120 and Apr c = 100 fires this call, naming both April
            // cells so the pair is flagged together.
            ValidateTrue (Authoritative_.IsTrue () && !Apr_ALE_Member_FTE_Cnt_.IsEmpty () &&
              !Apr_Total_Employee_Cnt_.IsEmpty () &&
              Apr_ALE_Member_FTE_Cnt_.IsGreaterThan (Apr_Total_Employee_Cnt_),
              "The value entered in Part III column B cannot be greater than the value in column C in Line 23-35.",
              nameof(Apr_ALE_Member_FTE_Cnt_), nameof(Apr_Total_Employee_Cnt_));
            // May row. Box 19 false turns the comparison off even if both May cells are filled.
            // Such a form is already reported by the Box 19 blank rule, which lists both May count
            // fields.
            ValidateTrue (Authoritative_.IsTrue () && !May_ALE_Member_FTE_Cnt_.IsEmpty () &&
              !May_Total_Employee_Cnt_.IsEmpty () &&
              May_ALE_Member_FTE_Cnt_.IsGreaterThan (May_Total_Employee_Cnt_),
              "The value entered in Part III column B cannot be greater than the value in column C in Line 23-35.",
              nameof(May_ALE_Member_FTE_Cnt_), nameof(May_Total_Employee_Cnt_));
            // June row. Each month is compared only with itself. A June column b larger than row
            // 23 column c, or larger than another month's column c, is not examined by any of
            // these calls.
            ValidateTrue (Authoritative_.IsTrue () && !Jun_ALE_Member_FTE_Cnt_.IsEmpty () &&
              !Jun_Total_Employee_Cnt_.IsEmpty () &&
              Jun_ALE_Member_FTE_Cnt_.IsGreaterThan (Jun_Total_Employee_Cnt_),
              "The value entered in Part III column B cannot be greater than the value in column C in Line 23-35.",
              nameof(Jun_ALE_Member_FTE_Cnt_), nameof(Jun_Total_Employee_Cnt_));
            // July row. The receiver is Jul b and the argument is Jul c, which matches the message
            // that column b must not exceed column c; the order of the two operands matters.
            ValidateTrue (Authoritative_.IsTrue () && !Jul_ALE_Member_FTE_Cnt_.IsEmpty () &&
              !Jul_Total_Employee_Cnt_.IsEmpty () &&
              Jul_ALE_Member_FTE_Cnt_.IsGreaterThan (Jul_Total_Employee_Cnt_),
              "The value entered in Part III column B cannot be greater than the value in column C in Line 23-35.",
              nameof(Jul_ALE_Member_FTE_Cnt_), nameof(Jul_Total_Employee_Cnt_));
            // August row. It does not depend on the presence rules. An August pair that is filled
            // and out of order is reported here, whatever those rules found for other months.
            ValidateTrue (Authoritative_.IsTrue () && !Aug_ALE_Member_FTE_Cnt_.IsEmpty () &&
              !Aug_Total_Employee_Cnt_.IsEmpty () &&
              Aug_ALE_Member_FTE_Cnt_.IsGreaterThan (Aug_Total_Employee_Cnt_),
              "The value entered in Part III column B cannot be greater than the value in column C in Line 23-35.",
              nameof(Aug_ALE_Member_FTE_Cnt_), nameof(Aug_Total_Employee_Cnt_));
            // September row. Example: Sept b = 30 with Sept c = 25 passes the month presence rule
            // because both cells hold values, and is caught only by this call.
            ValidateTrue (Authoritative_.IsTrue () && !Sept_ALE_Member_FTE_Cnt_.IsEmpty () &&
              !Sept_Total_Employee_Cnt_.IsEmpty () &&
              Sept_ALE_Member_FTE_Cnt_.IsGreaterThan (Sept_Total_Employee_Cnt_),
              "The value entered in Part III column B cannot be greater than the value in column C in Line 23-35.",
              nameof(Sept_ALE_Member_FTE_Cnt_), nameof(Sept_Total_Employee_Cnt_));
            // October row. Row 23 and the months are compared independently. A form with row 23 b
            // = 10, row 23 c = 20, Oct b = 50 and Oct c = 40 fires only the October comparison.
            ValidateTrue (Authoritative_.IsTrue () && !Oct_ALE_Member_FTE_Cnt_.IsEmpty () &&
              !Oct_Total_Employee_Cnt_.IsEmpty () &&
              Oct_ALE_Member_FTE_Cnt_.IsGreaterThan (Oct_Total_Employee_Cnt_),
              "The value entered in Part III column B cannot be greater than the value in column C in Line 23-35.",
              nameof(Oct_ALE_Member_FTE_Cnt_), nameof(Oct_Total_Employee_Cnt_));
            // November row. With the row 23 call and the other month calls, there are thirteen
            // comparisons, one for each Part III row that has columns b and c.
            ValidateTrue (Authoritative_.IsTrue () && !Nov_ALE_Member_FTE_Cnt_.IsEmpty () &&
              !Nov_Total_Employee_Cnt_.IsEmpty () &&
              Nov_ALE_Member_FTE_Cnt_.IsGreaterThan (Nov_Total_Employee_Cnt_),
              "The value entered in Part III column B cannot be greater than the value in column C in Line 23-35.",
              nameof(Nov_ALE_Member_FTE_Cnt_), nameof(Nov_Total_Employee_Cnt_));
            // December row, the last of the column b versus column c comparisons.
            ValidateTrue (Authoritative_.IsTrue () && !Dec_ALE_Member_FTE_Cnt_.IsEmpty () &&
              !Dec_Total_Employee_Cnt_.IsEmpty () &&
              Dec_ALE_Member_FTE_Cnt_.IsGreaterThan (Dec_Total_Employee_Cnt_),
              "The value entered in Part III column B cannot be greater than the value in column C in Line 23-35.",
              nameof(Dec_ALE_Member_FTE_Cnt_), nameof(Dec_Total_Employee_Cnt_));
            
            //===========================Part IV ============================
            // All form : A is populated, but not the same row in form : B
            ValidateTrue (!Other_Name36_1_.IsEmpty () && Other_EIN_36_.IsEmpty () || Other_Name36_1_.IsEmpty () && !Other_EIN_36_.IsEmpty (),
              "Please enter a Name and a Valid Employer Identification Number (EIN).", nameof(Other_EIN_36_),
              nameof(Other_Name36_1_));
            // Row 37 of Part IV follows the same rule as row 36 above: name and EIN must be both
            // filled or both blank. The && operator binds tighter than ||, so the condition reads
            // as (name without EIN) or (EIN without name). Adding brackets around either pair does
            // not change the meaning, but mixing the pairs differently would. Rows 38 to 65 below
            // repeat this per row. A row counts on its own, so gaps between used rows are allowed.
            ValidateTrue (!Other_Name37_1_.IsEmpty () && Other_EIN_37_.IsEmpty () || Other_Name37_1_.IsEmpty () && !Other_EIN_37_.IsEmpty (),
              "Please enter a Name and a Valid Employer Identification Number (EIN).", nameof(Other_EIN_37_),
              nameof(Other_Name37_1_));
            // Row 38 pair. Example: Other_Name38_1_ filled and Other_EIN_38_ blank fires this
            // call. The message lists the EIN field first and then the name field.
            ValidateTrue (!Other_Name38_1_.IsEmpty () && Other_EIN_38_.IsEmpty () || Other_Name38_1_.IsEmpty () && !Other_EIN_38_.IsEmpty (),
              "Please enter a Name and a Valid Employer Identification Number (EIN).", nameof(Other_EIN_38_),
              nameof(Other_Name38_1_));
            // Row 39 pair. The reverse case fails too: an EIN in Other_EIN_39_ with no name beside
            // it fires, because the second half of the condition tests for an empty name with a
            // filled EIN.
            ValidateTrue (!Other_Name39_1_.IsEmpty () && Other_EIN_39_.IsEmpty () || Other_Name39_1_.IsEmpty () && !Other_EIN_39_.IsEmpty (),
              "Please enter a Name and a Valid Employer Identification Number (EIN).", nameof(Other_EIN_39_),
              nameof(Other_Name39_1_));
            // Row 40 pair. Only presence is tested. The EIN here is never matched against a
            // pattern, unlike the employer EIN at the top of the method, so any non-empty text in
            // Other_EIN_40_ beside a name passes.
            ValidateTrue (!Other_Name40_1_.IsEmpty () && Other_EIN_40_.IsEmpty () || Other_Name40_1_.IsEmpty () && !Other_EIN_40_.IsEmpty (),
              "Please enter a Name and a Valid Employer Identification Number (EIN).", nameof(Other_EIN_40_),
              nameof(Other_Name40_1_));
            // Row 41 pair. A row with both cells blank passes, so an unused row never raises this
            // message, whatever the other rows hold.
            ValidateTrue (!Other_Name41_1_.IsEmpty () && Other_EIN_41_.IsEmpty () || Other_Name41_1_.IsEmpty () && !Other_EIN_41_.IsEmpty (),
              "Please enter a Name and a Valid Employer Identification Number (EIN).", nameof(Other_EIN_41_),
              nameof(Other_Name41_1_));
            ValidateTrue (!Other_Name42_1_.IsEmpty () && Other_EIN_42_.IsEmpty () || Other_Name42_1_.IsEmpty () && !Other_EIN_42_.IsEmpty (),
              "Please enter a Name and a Valid Employer Identification Number (EIN).", nameof(Other_EIN_42_),
              nameof(Other_Name42_1_));
            // Row 43 pair. These calls are not gated by Box 19. With Box 19 false, a name in row
            // 43 without an EIN raises both this message and the Box 19 blank rule message.
            ValidateTrue (!Other_Name43_1_.IsEmpty () && Other_EIN_43_.IsEmpty () || Other_Name43_1_.IsEmpty () && !Other_EIN_43_.IsEmpty (),
              "Please enter a Name and a Valid Employer Identification Number (EIN).", nameof(Other_EIN_43_),
              nameof(Other_Name43_1_));
            ValidateTrue (!Other_Name44_1_.IsEmpty () && Other_EIN_44_.IsEmpty () || Other_Name44_1_.IsEmpty () && !Other_EIN_44_.IsEmpty (),
              "Please enter a Name and a Valid Employer Identification Number (EIN).", nameof(Other_EIN_44_),
              nameof(Other_Name44_1_));
            // Row 45 pair. Rows are not compared with each other, so the same name or EIN entered
            // in row 45 and in another row is not detected by any of these calls.
            ValidateTrue (!Other_Name45_1_.IsEmpty () && Other_EIN_45_.IsEmpty () || Other_Name45_1_.IsEmpty () && !Other_EIN_45_.IsEmpty (),
              "Please enter a Name and a Valid Employer Identification Number (EIN).", nameof(Other_EIN_45_),
              nameof(Other_Name45_1_));
            // Row 46 pair. All thirty rows share the same message text, so the two field names
            // passed here are what point the user to row 46.
            ValidateTrue (!Other_Name46_1_.IsEmpty () && Other_EIN_46_.IsEmpty () || Other_Name46_1_.IsEmpty () && !Other_EIN_46_.IsEmpty (),
              "Please enter a Name and a Valid Employer Identification Number (EIN).", nameof(Other_EIN_46_),
              nameof(Other_Name46_1_));
            // Row 47 pair. Example: name and EIN both filled, or both blank, leave the condition
            // false; only the two mixed states make it true.
            ValidateTrue (!Other_Name47_1_.IsEmpty () && Other_EIN_47_.IsEmpty () || Other_Name47_1_.IsEmpty () && !Other_EIN_47_.IsEmpty (),
              "Please enter a Name and a Valid Employer Identification Number (EIN).", nameof(Other_EIN_47_),
              nameof(Other_Name47_1_));
            // Row 48 pair. The condition is an exclusive or of the two empty tests, written out as
            // two and-terms: name filled with EIN blank, or name blank with EIN filled.
            ValidateTrue (!Other_Name48_1_.IsEmpty () && Other_EIN_48_.IsEmpty () || Other_Name48_1_.IsEmpty () && !Other_EIN_48_.IsEmpty (),
              "Please enter a Name and a Valid Employer Identification Number (EIN).", nameof(Other_EIN_48_),
              nameof(Other_Name48_1_));
            // Row 49 pair. Both flagged names come from nameof, so renaming Other_Name49_1_ or
            // Other_EIN_49_ keeps this condition and its flagged names in step.
            ValidateTrue (!Other_Name49_1_.IsEmpty () && Other_EIN_49_.IsEmpty () || Other_Name49_1_.IsEmpty () && !Other_EIN_49_.IsEmpty (),
              "Please enter a Name and a Valid Employer Identification Number (EIN).", nameof(Other_EIN_49_),
              nameof(Other_Name49_1_));
            ValidateTrue (!Other_Name50_1_.IsEmpty () && Other_EIN_50_.IsEmpty () || Other_Name50_1_.IsEmpty () && !Other_EIN_50_.IsEmpty (),
              "Please enter a Name and a Valid Employer Identification Number (EIN).", nameof(Other_EIN_50_),
              nameof(Other_Name50_1_));
            // Row 51 pair. With Box 19 false, a complete row 51 passes this call but still fires
            // the Box 19 blank rule, since that rule wants every Part IV cell empty.
            ValidateTrue (!Other_Name51_1_.IsEmpty () && Other_EIN_51_.IsEmpty () || Other_Name51_1_.IsEmpty () && !Other_EIN_51_.IsEmpty (),
              "Please enter a Name and a Valid Employer Identification Number (EIN).", nameof(Other_EIN_51_),
              nameof(Other_Name51_1_));
            ValidateTrue (!Other_Name52_1_.IsEmpty () && Other_EIN_52_.IsEmpty () || Other_Name52_1_.IsEmpty () && !Other_EIN_52_.IsEmpty (),
              "Please enter a Name and a Valid Employer Identification Number (EIN).", nameof(Other_EIN_52_),
              nameof(Other_Name52_1_));
            // Row 53 pair. A failing row raises one message naming both of its fields, not one
            // message per field. Example: a name only in row 53 gives one message flagging
            // Other_EIN_53_ and Other_Name53_1_.
            ValidateTrue (!Other_Name53_1_.IsEmpty () && Other_EIN_53_.IsEmpty () || Other_Name53_1_.IsEmpty () && !Other_EIN_53_.IsEmpty (),
              "Please enter a Name and a Valid Employer Identification Number (EIN).", nameof(Other_EIN_53_),
              nameof(Other_Name53_1_));
            // Row 54 pair. Several half-filled rows each raise their own message. Example: a name
            // only in row 54 and an EIN only in row 55 give two messages.
            ValidateTrue (!Other_Name54_1_.IsEmpty () && Other_EIN_54_.IsEmpty () || Other_Name54_1_.IsEmpty () && !Other_EIN_54_.IsEmpty (),
              "Please enter a Name and a Valid Employer Identification Number (EIN).", nameof(Other_EIN_54_),
              nameof(Other_Name54_1_));
            ValidateTrue (!Other_Name55_1_.IsEmpty () && Other_EIN_55_.IsEmpty () || Other_Name55_1_.IsEmpty () && !Other_EIN_55_.IsEmpty (),
              "Please enter a Name and a Valid Employer Identification Number (EIN).", nameof(Other_EIN_55_),
              nameof(Other_Name55_1_));
            // Row 56 pair. Both halves are needed. Testing only for a name without an EIN would
            // let an EIN with no name pass, so the pair rule would hold in one direction only.
            ValidateTrue (!Other_Name56_1_.IsEmpty () && Other_EIN_56_.IsEmpty () || Other_Name56_1_.IsEmpty () && !Other_EIN_56_.IsEmpty (),
              "Please enter a Name and a Valid Employer Identification Number (EIN).", nameof(Other_EIN_56_),
              nameof(Other_Name56_1_));
            ValidateTrue (!Other_Name57_1_.IsEmpty () && Other_EIN_57_.IsEmpty () || Other_Name57_1_.IsEmpty () && !Other_EIN_57_.IsEmpty (),
              "Please enter a Name and a Valid Employer Identification Number (EIN).", nameof(Other_EIN_57_),
              nameof(Other_Name57_1_));
            ValidateTrue (!Other_Name58_1_.IsEmpty () && Other_EIN_58_.IsEmpty () || Other_Name58_1_.IsEmpty () && !Other_EIN_58_.IsEmpty (),
              "Please enter a Name and a Valid Employer Identification Number (EIN).", nameof(Other_EIN_58_),
              nameof(Other_Name58_1_));
            // Row 59 pair. An EIN alone in Other_EIN_59_ also counts as a filled Part IV cell in
            // the Box 19 blank rule, so with Box 19 false that rule and this one fire together.
            ValidateTrue (!Other_Name59_1_.IsEmpty () && Other_EIN_59_.IsEmpty () || Other_Name59_1_.IsEmpty () && !Other_EIN_59_.IsEmpty (),
              "Please enter a Name and a Valid Employer Identification Number (EIN).", nameof(Other_EIN_59_),
              nameof(Other_Name59_1_));
            // Row 60 pair. Both cells of the row are flagged even though only one is blank, so the
            // user sees the pair highlighted together.
            ValidateTrue (!Other_Name60_1_.IsEmpty () && Other_EIN_60_.IsEmpty () || Other_Name60_1_.IsEmpty () && !Other_EIN_60_.IsEmpty (),
              "Please enter a Name and a Valid Employer Identification Number (EIN).", nameof(Other_EIN_60_),
              nameof(Other_Name60_1_));
            // Row 61 pair. Example: Other_Name61_1_ blank and Other_EIN_61_ filled makes the first
            // half false and the second true, so the call fires.
            ValidateTrue (!Other_Name61_1_.IsEmpty () && Other_EIN_61_.IsEmpty () || Other_Name61_1_.IsEmpty () && !Other_EIN_61_.IsEmpty (),
              "Please enter a Name and a Valid Employer Identification Number (EIN).", nameof(Other_EIN_61_),
              nameof(Other_Name61_1_));
            // Row 62 pair. Example: with both cells filled, the first half fails on the EIN test
            // and the second on the name test, so the call stays silent.
            ValidateTrue (!Other_Name62_1_.IsEmpty () && Other_EIN_62_.IsEmpty () || Other_Name62_1_.IsEmpty () && !Other_EIN_62_.IsEmpty (),
              "Please enter a Name and a Valid Employer Identification Number (EIN).", nameof(Other_EIN_62_),
              nameof(Other_Name62_1_));
            ValidateTrue (!Other_Name63_1_.IsEmpty () && Other_EIN_63_.IsEmpty () || Other_Name63_1_.IsEmpty () && !Other_EIN_63_.IsEmpty (),
              "Please enter a Name and a Valid Employer Identification Number (EIN).", nameof(Other_EIN_63_),
              nameof(Other_Name63_1_));
            ValidateTrue (!Other_Name64_1_.IsEmpty () && Other_EIN_64_.IsEmpty () || Other_Name64_1_.IsEmpty () && !Other_EIN_64_.IsEmpty (),
              "Please enter a Name and a Valid Employer Identification Number (EIN).", nameof(Other_EIN_64_),
              nameof(Other_Name64_1_));
            // Row 65 pair, the last Part IV row. In the Box 19 blank rule, row 65 is written as
            // !(!name || !EIN). By De Morgan's law that is name empty and EIN empty, the same test
            // the other rows use there.
            ValidateTrue (!Other_Name65_1_.IsEmpty () && Other_EIN_65_.IsEmpty () || Other_Name65_1_.IsEmpty () && !Other_EIN_65_.IsEmpty (),
              "Please enter a Name and a Valid Employer Identification Number (EIN).", nameof(Other_EIN_65_),
              nameof(Other_Name65_1_));

        }
    }
}
