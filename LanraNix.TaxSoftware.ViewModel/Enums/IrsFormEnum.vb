Imports System.ComponentModel

Namespace Enums

    ''' <summary>
    ''' The forms a filer's data list works on; the description is the form's name.
    ''' </summary>
    Public Enum IrsFormEnum
        <Description("1096")> Form1096
        <Description("1099-MISC")> Form1099Misc
        <Description("1099-S")> Form1099S
    End Enum

End Namespace
