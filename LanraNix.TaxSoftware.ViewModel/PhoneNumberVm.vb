Namespace ViewModel

    Public Class PhoneNumberVm

        ''' <summary>The number as it is shown and stored, for example "(555) 123-4567".</summary>
        Public Property Number As String = String.Empty

    End Class

End Namespace
