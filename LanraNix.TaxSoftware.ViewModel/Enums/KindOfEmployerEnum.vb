Imports System.ComponentModel

Namespace Enums

    ''' <summary>
    ''' Kind of employer of a filer (box b of Form W-3), stored by member name in
    ''' BusinessEntity.CompKindOfEmployer.
    ''' </summary>
    Public Enum KindOfEmployerEnum
        <Description("None apply")> NoneApply
        <Description("501c non-government")> NonGovernment501c
        <Description("State/local non-501c")> StateLocalNon501c
        <Description("State/local 501c")> StateLocal501c
        <Description("Federal government")> FederalGovernment
    End Enum

End Namespace
