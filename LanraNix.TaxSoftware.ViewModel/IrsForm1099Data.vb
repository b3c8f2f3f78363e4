Namespace ViewModel

    ''' <summary>
    ''' The database work the 1099-MISC and 1099-S view models share: payer and recipient rows and
    ''' one form row of a recipient (a recipient's forms of one type are told apart by ClientId).
    ''' </summary>
    Friend Module IrsForm1099Data

        Private Const RecipientColumns As String =
            "be.EntityName2, be.TaxId, be.IsTaxIdSSN AS isTaxIdSSN, be.PersNameFirst, be.PersNameMiddle, be.PersNameLast,
             be.PersNameSuffix, be.AddressStreetLine1, be.AddressStreetLine2, be.AddressCity, be.AddressStateOrProvince,
             be.AddressPostalCode, be.AddressCountryCode, be.Phone, be.ControlId, r.Id AS RecipientId, r.Id AS Id "

        ''' <summary>
        ''' The payer (Filer joined to its BusinessEntity), with the filer's Id as filerId.
        ''' </summary>
        Friend Function PayerTable(filerId As Integer) As DataTable
            Return BaseVm.GetTable("SELECT be.*, f.Id AS filerId FROM Filer f INNER JOIN BusinessEntity be ON be.Id = f.FilerEntityId
                                    WHERE f.Id = @FilerId;", "@FilerId", filerId)
        End Function

        ''' <summary>
        ''' The recipient of the payer, without form data.
        ''' </summary>
        Friend Function RecipientTable(recipientId As Integer, filerId As Integer) As DataTable
            Return BaseVm.GetTable("SELECT " & RecipientColumns & "FROM Recipient r INNER JOIN BusinessEntity be ON be.Id = r.RecipientEntityId
                                    WHERE r.Id = @RecipientId AND r.FilerId = @FilerId;", "@RecipientId", recipientId, "@FilerId", filerId)
        End Function

        ''' <summary>
        ''' The recipient with one of its forms; formColumns are read from the form table (alias frm).
        ''' </summary>
        Friend Function RecipientFormTable(formTable As String, formColumns As String, recipientId As Integer, filerId As Integer, clientId As String) As DataTable
            Return BaseVm.GetTable("SELECT " & RecipientColumns & ", frm.ClientId, " & formColumns & "
                                    FROM Recipient r INNER JOIN BusinessEntity be ON be.Id = r.RecipientEntityId
                                    INNER JOIN " & formTable & " frm ON frm.RecipientId = r.Id
                                    WHERE r.Id = @RecipientId AND r.FilerId = @FilerId AND frm.ClientId = @ClientId;",
                                   "@RecipientId", recipientId, "@FilerId", filerId, "@ClientId", If(clientId, String.Empty))
        End Function

        ''' <summary>
        ''' Inserts the form (empty clientId) or updates the saved one; returns its ClientId.
        ''' </summary>
        Friend Function SaveForm(formTable As String, recipientId As Integer, clientId As String, values As List(Of Object)) As String
            If String.IsNullOrEmpty(clientId) Then Return InsertForm(formTable, recipientId, values)
            UpdateForm(formTable, recipientId, clientId, values)
            Return clientId
        End Function

        ''' <summary>
        ''' Inserts the form row with the values (name/value pairs, names being the columns) under
        ''' a new ClientId, which it returns: "1" for the recipient's first form of the type, then
        ''' the highest one in use counted on (StringUtil.IncString).
        ''' </summary>
        Private Function InsertForm(formTable As String, recipientId As Integer, values As List(Of Object)) As String
            Dim highest As String = String.Empty
            For Each row As DataRow In BaseVm.GetTable("SELECT ClientId FROM " & formTable & " WHERE RecipientId = @RecipientId;", "@RecipientId", recipientId).Rows
                Dim used As String = row("ClientId").ToString().Trim()
                If used.Length > highest.Length OrElse (used.Length = highest.Length AndAlso String.CompareOrdinal(used, highest) > 0) Then highest = used
            Next
            Dim clientId As String = LanraNix.Utilities.StringUtil.IncString(highest)
            Dim all As New List(Of Object)(values) From {"RecipientId", recipientId, "ClientId", clientId, "TaxYear", BaseVm.SoftwareTaxYear, "IsFinished", True}
            Dim columns = Enumerable.Range(0, all.Count \ 2).Select(Function(i) CStr(all(2 * i))).ToList()
            BaseVm.ExecuteNonQuery("INSERT INTO " & formTable & " (" & String.Join(", ", columns) & ") VALUES (@" & String.Join(", @", columns) & ");",
                                   Parameters(all))
            Return clientId
        End Function

        Private Sub UpdateForm(formTable As String, recipientId As Integer, clientId As String, values As List(Of Object))
            Dim columns = Enumerable.Range(0, values.Count \ 2).Select(Function(i) CStr(values(2 * i))).ToList()
            Dim all As New List(Of Object)(values) From {"RecipientId", recipientId, "ClientId", clientId}
            BaseVm.ExecuteNonQuery("UPDATE " & formTable & " SET " & String.Join(", ", columns.Select(Function(c) c & " = @" & c)) &
                                   " WHERE RecipientId = @RecipientId AND ClientId = @ClientId;", Parameters(all))
        End Sub

        ''' <summary>
        ''' "True" when the flag column (IsPrinted, IsEFile) is set on the recipient's form, else "False".
        ''' </summary>
        Friend Function FormFlag(formTable As String, flagColumn As String, recipientId As Integer, clientId As String) As String
            Dim flag As Object = BaseVm.ExecuteScalar("SELECT " & flagColumn & " FROM " & formTable & " WHERE RecipientId = @RecipientId AND ClientId = @ClientId;",
                                                      "@RecipientId", recipientId, "@ClientId", If(clientId, String.Empty))
            Return If(flag IsNot Nothing AndAlso CBool(flag), "True", "False")
        End Function

        Friend Sub DeleteForm(formTable As String, recipientId As Integer, clientId As String)
            If String.IsNullOrEmpty(clientId) Then Return
            BaseVm.ExecuteNonQuery("DELETE FROM " & formTable & " WHERE RecipientId = @RecipientId AND ClientId = @ClientId;",
                                   "@RecipientId", recipientId, "@ClientId", clientId)
        End Sub

        ''' <summary>
        ''' An amount as typed (commas allowed) for the database; empty becomes NULL.
        ''' </summary>
        Friend Function AmountOrNull(amount As String) As Object
            Dim text As String = ValidationList.TrimCommaSeparator(amount).Trim()
            If text = String.Empty Then Return Nothing
            Return Decimal.Parse(text, Globalization.CultureInfo.InvariantCulture)
        End Function

        Friend Function TextOrNull(text As String) As Object
            If String.IsNullOrWhiteSpace(text) Then Return Nothing
            Return text.Trim()
        End Function

        ''' <summary>Column/value pairs as BaseVm's parameter pairs ("@Column", value).</summary>
        Private Function Parameters(values As List(Of Object)) As Object()
            Return values.Select(Function(item, i) If(i Mod 2 = 0, "@" & CStr(item), item)).ToArray()
        End Function

    End Module

End Namespace
