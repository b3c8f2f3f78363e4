Imports System.ComponentModel

Namespace Enums

    ''' <summary>
    ''' Kind of payer of a filer (box b of Form W-3), stored by member name in
    ''' BusinessEntity.CompKindOfPayer.
    ''' </summary>
    Public Enum KindOfPayerEnum
        <Description("941")> Form941
        <Description("Military")> Military
        <Description("943")> Form943
        <Description("944")> Form944
        <Description("CT-1")> CT1
        <Description("Household employer")> Household
        <Description("Medicare government employer")> MedicareGovernment
    End Enum

End Namespace
