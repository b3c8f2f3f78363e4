Namespace ViewModel

    ''' <summary>
    ''' State rules shared by the payer, recipient and form checks.
    ''' </summary>
    Public Class FilerAndRecipientValidator

        ''' <summary>
        ''' The two-letter codes of the states, the District of Columbia and the territories.
        ''' </summary>
        Friend Shared ReadOnly StateCodes As String() = {
            "AL", "AK", "AZ", "AR", "CA", "CO", "CT", "DE", "DC", "FL", "GA", "HI", "ID", "IL", "IN", "IA",
            "KS", "KY", "LA", "ME", "MD", "MA", "MI", "MN", "MS", "MO", "MT", "NE", "NV", "NH", "NJ", "NM",
            "NY", "NC", "ND", "OH", "OK", "OR", "PA", "RI", "SC", "SD", "TN", "TX", "UT", "VT", "VA", "WA",
            "WV", "WI", "WY", "AS", "GU", "MP", "PR", "VI"}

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

        Friend Shared Function IsStateCode(stateCode As String) As Boolean
            Return Array.IndexOf(StateCodes, If(stateCode, String.Empty).Trim().ToUpper()) >= 0
        End Function

    End Class

End Namespace
