Namespace ViewModel

    ''' <summary>
    ''' The state ID list of a payer: one state ID per state code, kept in the State ID form.
    ''' </summary>
    Public Class StateCodeVm

        ''' <summary>
        ''' Rows of the payer's state ID list for the state code, with the column StateID. No row
        ''' means the payer has no state ID for that state yet. The code is matched without regard
        ''' to case or surrounding spaces.
        ''' </summary>
        Public Function GetStateByStateCode(stateCode As String, filerId As Integer) As DataTable
            Return BaseVm.GetTable("SELECT StateCode, StateID FROM PayerStateId WHERE FilerId = @FilerId AND StateCode = @StateCode ORDER BY Id;",
                                   "@FilerId", filerId, "@StateCode", If(stateCode, String.Empty).Trim())
        End Function

    End Class

End Namespace
