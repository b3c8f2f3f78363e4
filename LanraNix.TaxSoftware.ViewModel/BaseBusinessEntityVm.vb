Imports System.Text.RegularExpressions
Imports LanraNix.Utilities

Namespace ViewModel

    ''' <summary>
    ''' A payer or recipient and its BusinessEntity row. Id is the Filer or Recipient row, EntityId
    ''' the BusinessEntity row. TaxId holds the plain tax id; the table holds it encrypted.
    ''' </summary>
    Public MustInherit Class BaseBusinessEntityVm
        Inherits BaseVm

        ''' <summary>
        ''' The Filer or Recipient row's Id, 0 until stored; FilerVm.Save inserts the Filer row only
        ''' while this is still 0, and that happens after SaveEntity.
        ''' </summary>
        Public Property Id As Integer
        ''' <summary>
        ''' SaveEntity inserts a new BusinessEntity row while this is 0 and then sets it to that
        ''' row's Id; any other value makes SaveEntity update the row with this Id.
        ''' </summary>
        Public Property EntityId As Integer
        ''' <summary>
        ''' The string properties start empty rather than Nothing because SaveEntity calls Trim on
        ''' them, and a Nothing value there would throw before anything is written.
        ''' </summary>
        Public Property TaxId As String = String.Empty
        Public Property IsTaxIdSsn As Boolean
        Public Property EntityName1 As String = String.Empty
        Public Property EntityName2 As String = String.Empty
        Public Property PersonNameFirst As String = String.Empty
        Public Property PersonNameMiddle As String = String.Empty
        Public Property PersonNameLast As String = String.Empty
        Public Property PersonNameSuffix As String = String.Empty
        Public Property AddressLine1 As String = String.Empty
        Public Property AddressLine2 As String = String.Empty
        Public Property City As String = String.Empty
        Public Property StateOrProvince As String = String.Empty
        Public Property PostalCode As String = String.Empty
        ''' <summary>
        ''' With "US" as the default, Validate runs the state and ZIP checks on a new entity until
        ''' another country is chosen.
        ''' </summary>
        Public Property CountryCode As String = "US"
        ''' <summary>
        ''' Validate and SaveEntity read Phone through ?., so a Nothing Phone counts as no number.
        ''' </summary>
        Public Property Phone As PhoneNumberVm = New PhoneNumberVm
        Public Property Fax As String = String.Empty
        Public Property Email As String = String.Empty

        ''' <summary>"F" for a payer, "R" for a recipient (BusinessEntity.EntityType).</summary>
        Protected MustOverride ReadOnly Property EntityType As String

        ''' <summary>Whether the entity has the name its kind needs.</summary>
        Protected MustOverride Function HasName() As Boolean

        ''' <summary>
        ''' The row needs every column named in EntityColumns, with b.Id aliased as EntityId; NULL
        ''' text columns become empty strings through ToString, but a NULL EntityId or IsTaxIdSSN
        ''' would make CInt or CBool throw.
        ''' </summary>
        Protected Overridable Sub LoadEntity(row As DataRow)
            EntityId = CInt(row("EntityId"))
            ' The stored value was formatted by GetFormattedTaxId before encryption, so TaxId
            ' comes back in that formatted form.
            TaxId = DataEncryption.Decrypt(row("TaxId").ToString())
            IsTaxIdSsn = CBool(row("IsTaxIdSSN"))
            EntityName1 = row("EntityName1").ToString()
            EntityName2 = row("EntityName2").ToString()
            PersonNameFirst = row("PersNameFirst").ToString()
            PersonNameMiddle = row("PersNameMiddle").ToString()
            PersonNameLast = row("PersNameLast").ToString()
            PersonNameSuffix = row("PersNameSuffix").ToString()
            AddressLine1 = row("AddressStreetLine1").ToString()
            AddressLine2 = row("AddressStreetLine2").ToString()
            City = row("AddressCity").ToString()
            StateOrProvince = row("AddressStateOrProvince").ToString()
            PostalCode = row("AddressPostalCode").ToString()
            CountryCode = row("AddressCountryCode").ToString()
            ' A fresh PhoneNumberVm replaces the previous object, so nothing from the last
            ' entity's phone carries over.
            Phone = New PhoneNumberVm With {.Number = row("Phone").ToString()}
            Fax = row("Fax").ToString()
            Email = row("EMail").ToString()
        End Sub

        ''' <summary>
        ''' Checks what every payer and recipient needs and returns one message per fault.
        ''' </summary>
        Public Overridable Function Validate() As List(Of String)
            Dim errors As New List(Of String)
            If Not HasName() Then errors.Add("Enter a last name or a company name.")
            ' Dashes go first, then outer spaces: "12-3456789" becomes "123456789" and passes, but
            ' an inner space, as in "123 456789", stays and fails the 9-digit test.
            Dim digits As String = If(TaxId, String.Empty).Replace("-", String.Empty).Trim()
            ' \A and \z anchor the whole string, so even a trailing newline fails. The EIN prefix
            ' lookup runs only for an EIN that already has 9 digits, so Substring(0, 2) cannot
            ' overrun; for "123456789" it looks up "12".
            If Not Regex.IsMatch(digits, "\A\d{9}\z") Then
                errors.Add("The tax ID must have 9 digits.")
            ElseIf Not IsTaxIdSsn AndAlso ExecuteScalar("SELECT EinPrefix FROM lkupEinValidPrefix WHERE EinPrefix = @Prefix;", "@Prefix", digits.Substring(0, 2)) Is Nothing Then
                errors.Add("The EIN prefix " & digits.Substring(0, 2) & " is not a valid prefix.")
            End If
            ' Street and city are required whatever the country.
            If String.IsNullOrWhiteSpace(AddressLine1) Then errors.Add("Enter the street address.")
            If String.IsNullOrWhiteSpace(City) Then errors.Add("Enter the city.")
            ' An empty country is the only fault reported here; the comparison with "US" ignores
            ' case, and any other country skips the state and ZIP checks.
            If String.IsNullOrWhiteSpace(CountryCode) Then
                errors.Add("Choose the country.")
            ElseIf CountryCode.ToUpper() = "US" Then
                If ExecuteScalar("SELECT StateOrProvinceCode FROM lkupStateOrProvince WHERE StateOrProvinceCode = @Code;", "@Code", If(StateOrProvince, String.Empty).Trim()) Is Nothing Then
                    errors.Add("Enter a valid state code.")
                End If
                ' "12345", "123456789" and "12345-6789" pass; "1234", "12345-678" and "12345 6789"
                ' fail.
                If Not Regex.IsMatch(If(PostalCode, String.Empty).Trim(), "\A\d{5}(-?\d{4})?\z") Then errors.Add("The ZIP code must have 5 or 9 digits.")
            End If
            ' E-mail, phone and fax are optional and are checked only when they hold more than
            ' white space.
            If Not String.IsNullOrWhiteSpace(Email) AndAlso Not ValidationList.IsEmail(Email) Then errors.Add("The e-mail address is not valid.")
            If Not String.IsNullOrWhiteSpace(Phone?.Number) AndAlso Not ValidationList.IsPhoneNumber(Phone.Number) Then errors.Add("The phone number must have 10 digits.")
            If Not String.IsNullOrWhiteSpace(Fax) AndAlso Not ValidationList.IsPhoneNumber(Fax) Then errors.Add("The fax number must have 10 digits.")
            Return errors
        End Function

        ''' <summary>
        ''' Inserts or updates the BusinessEntity row with the columns every entity has, then the
        ''' kind's own columns through SaveOwnColumns.
        ''' </summary>
        Protected Sub SaveEntity()
            ' Name/value pairs for CreateCommand, shared by both statements; only the UPDATE uses
            ' @EntityId. State and country codes are upper-cased, the tax id is formatted and then
            ' encrypted, and the phone and fax pass through NorthAmericaPhoneNumber before
            ' storage.
            Dim values As Object() = {
                "@EntityType", EntityType,
                "@TaxId", DataEncryption.Encrypt(StringUtil.GetFormattedTaxId(TaxId.Trim(), IsTaxIdSsn)),
                "@IsTaxIdSSN", IsTaxIdSsn,
                "@EntityName1", EntityName1.Trim(), "@EntityName2", EntityName2.Trim(),
                "@PersNameFirst", PersonNameFirst.Trim(), "@PersNameMiddle", PersonNameMiddle.Trim(),
                "@PersNameLast", PersonNameLast.Trim(), "@PersNameSuffix", PersonNameSuffix.Trim(),
                "@AddressStreetLine1", AddressLine1.Trim(), "@AddressStreetLine2", AddressLine2.Trim(),
                "@AddressCity", City.Trim(), "@AddressStateOrProvince", StateOrProvince.Trim().ToUpper(),
                "@AddressPostalCode", PostalCode.Trim(), "@AddressCountryCode", CountryCode.Trim().ToUpper(),
                "@Phone", StringUtil.NorthAmericaPhoneNumber(Phone?.Number), "@Fax", StringUtil.NorthAmericaPhoneNumber(Fax),
                "@EMail", Email.Trim(), "@EntityId", EntityId}
            ' CompIsSelfComp is set to 0 only when the row is inserted; an update leaves that
            ' column as it is.
            If EntityId = 0 Then
                ExecuteNonQuery("INSERT INTO BusinessEntity (EntityType, TaxId, IsTaxIdSSN, EntityName1, EntityName2, PersNameFirst, PersNameMiddle,
                                     PersNameLast, PersNameSuffix, AddressStreetLine1, AddressStreetLine2, AddressCity, AddressStateOrProvince,
                                     AddressPostalCode, AddressCountryCode, Phone, Fax, EMail, CompIsSelfComp)
                                 VALUES (@EntityType, @TaxId, @IsTaxIdSSN, @EntityName1, @EntityName2, @PersNameFirst, @PersNameMiddle,
                                     @PersNameLast, @PersNameSuffix, @AddressStreetLine1, @AddressStreetLine2, @AddressCity, @AddressStateOrProvince,
                                     @AddressPostalCode, @AddressCountryCode, @Phone, @Fax, @EMail, 0);", values)
                ' last_insert_rowid belongs to the shared connection, so this must follow the
                ' INSERT with no other insert run in between.
                EntityId = LastInsertId()
            Else
                ExecuteNonQuery("UPDATE BusinessEntity SET EntityType = @EntityType, TaxId = @TaxId, IsTaxIdSSN = @IsTaxIdSSN,
                                     EntityName1 = @EntityName1, EntityName2 = @EntityName2, PersNameFirst = @PersNameFirst,
                                     PersNameMiddle = @PersNameMiddle, PersNameLast = @PersNameLast, PersNameSuffix = @PersNameSuffix,
                                     AddressStreetLine1 = @AddressStreetLine1, AddressStreetLine2 = @AddressStreetLine2, AddressCity = @AddressCity,
                                     AddressStateOrProvince = @AddressStateOrProvince, AddressPostalCode = @AddressPostalCode,
                                     AddressCountryCode = @AddressCountryCode, Phone = @Phone, Fax = @Fax, EMail = @EMail
                                 WHERE Id = @EntityId;", values)
            End If
            ' This is set only after the write, so TaxId in memory then matches the formatted
            ' value that was encrypted into the row.
            TaxId = StringUtil.GetFormattedTaxId(TaxId.Trim(), IsTaxIdSsn)
            ' This runs after EntityId holds the new row's Id, so the kind's own columns are
            ' written to the row just inserted or updated.
            SaveOwnColumns()
        End Sub

        ''' <summary>Writes the BusinessEntity columns only this kind of entity has.</summary>
        Protected MustOverride Sub SaveOwnColumns()

        ''' <summary>The BusinessEntity columns LoadEntity reads, for a query joining it as "b".</summary>
        Protected Const EntityColumns As String = "b.Id AS EntityId, b.TaxId, b.IsTaxIdSSN, b.EntityName1, b.EntityName2, b.PersNameFirst,
            b.PersNameMiddle, b.PersNameLast, b.PersNameSuffix, b.AddressStreetLine1, b.AddressStreetLine2, b.AddressCity,
            b.AddressStateOrProvince, b.AddressPostalCode, b.AddressCountryCode, b.Phone, b.Fax, b.EMail"

    End Class

End Namespace
