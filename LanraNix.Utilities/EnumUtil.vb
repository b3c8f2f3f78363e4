Imports System.ComponentModel

''' <summary>
''' Display texts of enum members: the DescriptionAttribute when a member has one, otherwise the
''' member name.
''' </summary>
Public NotInheritable Class EnumUtil

    Private Sub New()
    End Sub

    Public Shared Function GetEnumDescription(enumValue As [Enum]) As String
        Dim member = enumValue.GetType().GetField(enumValue.ToString())
        If member Is Nothing Then Return enumValue.ToString()
        Dim description = CType(Attribute.GetCustomAttribute(member, GetType(DescriptionAttribute)), DescriptionAttribute)
        Return If(description Is Nothing, enumValue.ToString(), description.Description)
    End Function

    ''' <summary>
    ''' One pair per member in declaration order, for binding a list with ValueMember "Key" (the
    ''' member) and DisplayMember "Value" (its description).
    ''' </summary>
    Public Shared Function GetListEnumDescriptions(Of TEnum As Structure)() As List(Of KeyValuePair(Of TEnum, String))
        Dim list As New List(Of KeyValuePair(Of TEnum, String))
        For Each value As TEnum In [Enum].GetValues(GetType(TEnum))
            list.Add(New KeyValuePair(Of TEnum, String)(value, GetEnumDescription(CType(CObj(value), [Enum]))))
        Next
        Return list
    End Function

End Class
