Namespace ViewModel

    ''' <summary>
    ''' State rules shared by the payer, recipient and form checks.
    ''' </summary>
    Public Class FilerAndRecipientValidator

        ''' <summary>
        ''' The states a 1099-MISC can be filed with directly from here (BaseIrsFormVm.StateFilingList_MISC
        ''' shows the same list to the user).
        ''' </summary>
        Friend Shared ReadOnly DirectFilingStatesMisc As String() = {
            "AL", "AR", "CT", "DE", "GA", "ID", "IN", "KS", "MA", "MD", "ME", "MI", "MN", "MS", "MT", "NC",
            "ND", "NE", "NJ", "OH", "OK", "OR", "PA", "RI", "SC", "VA", "VT", "WI", "WV"}

        ''' <summary>
        ''' True when the code names a state that takes the 1099-MISC directly. The caller passes
        ''' the code upper-cased; an empty code is never a direct-filing state.
        ''' </summary>
        Public Function StateFilingDirectMISC(stateCode As String) As Boolean
            Return Array.IndexOf(DirectFilingStatesMisc, If(stateCode, String.Empty).Trim()) >= 0
        End Function

        ''' <summary>
        ''' True for a code of lkupStateOrProvince (the states, DC and the territories).
        ''' </summary>
        Friend Shared Function IsStateCode(stateCode As String) As Boolean
            Return BaseVm.ExecuteScalar("SELECT 1 FROM lkupStateOrProvince WHERE StateOrProvinceCode = @Code;", "@Code", If(stateCode, String.Empty).Trim()) IsNot Nothing
        End Function

    End Class

End Namespace
