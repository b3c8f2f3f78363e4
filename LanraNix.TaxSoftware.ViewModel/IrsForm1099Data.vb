Imports Mono.Data.Sqlite

Namespace ViewModel

    ''' <summary>
    ''' The database work the 1099-MISC and 1099-S view models share: payer and recipient rows,
    ''' one form row of a recipient (a recipient's forms of one type are told apart by ClientId),
    ''' and parameterised queries on the program's database.
    ''' </summary>
    Friend Module IrsForm1099Data

        Private Const RecipientColumns As String =
            "be.EntityName2, be.TaxId, IFNULL(be.IsTaxIdSSN, 0) AS isTaxIdSSN, be.PersNameFirst, be.PersNameMiddle,
             be.PersNameLast, be.PersNameSuffix, be.AddressStreetLine1, be.AddressStreetLine2, be.AddressCity,
             be.AddressStateOrProvince, be.AddressPostalCode, be.AddressCountryCode, be.Phone, r.ControlId,
             r.Id AS RecipientId, r.Id AS Id "

        Friend Function QueryTable(sql As String, ParamArray parameters As SqliteParameter()) As DataTable
            Dim table As New DataTable()
            Using connection As New SqliteConnection(BaseVm.ConnectionString)
                connection.Open()
                Using command As New SqliteCommand(sql, connection)
                    command.Parameters.AddRange(parameters)
                    Using reader As SqliteDataReader = command.ExecuteReader()
                        table.Load(reader)
                    End Using
                End Using
            End Using
            Return table
        End Function

        Friend Function Execute(sql As String, ParamArray parameters As SqliteParameter()) As Integer
            Using connection As New SqliteConnection(BaseVm.ConnectionString)
                connection.Open()
                Using command As New SqliteCommand(sql, connection)
                    command.Parameters.AddRange(parameters)
                    Return command.ExecuteNonQuery()
                End Using
            End Using
        End Function

        ''' <summary>
        ''' The payer (Filer joined to its BusinessEntity), with the filer's Id as filerId.
        ''' </summary>
        Friend Function PayerTable(filerId As Integer) As DataTable
            Return QueryTable("SELECT be.*, f.Id AS filerId FROM Filer f INNER JOIN BusinessEntity be ON be.Id = f.FilerEntityId WHERE f.Id = @FilerId",
                              New SqliteParameter("@FilerId", filerId))
        End Function

        ''' <summary>
        ''' The recipient of the payer, without form data.
        ''' </summary>
        Friend Function RecipientTable(recipientId As Integer, filerId As Integer) As DataTable
            Return QueryTable("SELECT " & RecipientColumns & "FROM Recipient r INNER JOIN BusinessEntity be ON be.Id = r.RecipientEntityId
                               WHERE r.Id = @RecipientId AND r.FilerId = @FilerId",
                              New SqliteParameter("@RecipientId", recipientId), New SqliteParameter("@FilerId", filerId))
        End Function

        ''' <summary>
        ''' The recipient with one of its forms; formColumns are read from the form table (alias frm).
        ''' </summary>
        Friend Function RecipientFormTable(formTable As String, formColumns As String, recipientId As Integer, filerId As Integer, clientId As String) As DataTable
            Return QueryTable("SELECT " & RecipientColumns & ", frm.Id AS FormId, frm.ClientId, " & formColumns &
                              " FROM Recipient r INNER JOIN BusinessEntity be ON be.Id = r.RecipientEntityId
                               INNER JOIN " & formTable & " frm ON frm.RecipientId = r.Id
                               WHERE r.Id = @RecipientId AND r.FilerId = @FilerId AND frm.ClientId = @ClientId",
                              New SqliteParameter("@RecipientId", recipientId), New SqliteParameter("@FilerId", filerId),
                              New SqliteParameter("@ClientId", If(clientId, String.Empty)))
        End Function

        ''' <summary>
        ''' The ClientId for a recipient's next form of the type: "1" for the first, then the
        ''' highest one in use counted on (StringUtil.IncString).
        ''' </summary>
        Friend Function NextClientId(formTable As String, recipientId As Integer) As String
            Dim used As DataTable = QueryTable("SELECT ClientId FROM " & formTable & " WHERE RecipientId = @RecipientId",
                                               New SqliteParameter("@RecipientId", recipientId))
            Dim highest As String = String.Empty
            For Each row As DataRow In used.Rows
                Dim clientId As String = row("ClientId").ToString().Trim()
                If clientId.Length > highest.Length OrElse (clientId.Length = highest.Length AndAlso String.CompareOrdinal(clientId, highest) > 0) Then
                    highest = clientId
                End If
            Next
            Return LanraNix.Utilities.StringUtil.IncString(highest)
        End Function

        ''' <summary>
        ''' "True" when the flag column (IsPrinted, IsEFile) is set on the recipient's form, else "False".
        ''' </summary>
        Friend Function FormFlag(formTable As String, flagColumn As String, recipientId As Integer, clientId As String) As String
            Dim flags As DataTable = QueryTable("SELECT " & flagColumn & " FROM " & formTable & " WHERE RecipientId = @RecipientId AND ClientId = @ClientId",
                                                New SqliteParameter("@RecipientId", recipientId),
                                                New SqliteParameter("@ClientId", If(clientId, String.Empty)))
            If flags.Rows.Count > 0 AndAlso Not IsDBNull(flags.Rows(0)(0)) AndAlso CBool(flags.Rows(0)(0)) Then Return "True"
            Return "False"
        End Function

        Friend Sub DeleteForm(formTable As String, recipientId As Integer, clientId As String)
            If String.IsNullOrEmpty(clientId) Then Return
            Execute("DELETE FROM " & formTable & " WHERE RecipientId = @RecipientId AND ClientId = @ClientId",
                    New SqliteParameter("@RecipientId", recipientId), New SqliteParameter("@ClientId", clientId))
        End Sub

        ''' <summary>
        ''' An amount as typed (commas allowed) for the database; empty becomes NULL.
        ''' </summary>
        Friend Function AmountOrNull(amount As String) As Object
            Dim text As String = If(amount, String.Empty).Replace(",", String.Empty).Trim()
            If text = String.Empty Then Return DBNull.Value
            Return Decimal.Parse(text, Globalization.CultureInfo.InvariantCulture)
        End Function

        Friend Function TextOrNull(text As String) As Object
            If String.IsNullOrWhiteSpace(text) Then Return DBNull.Value
            Return text.Trim()
        End Function

    End Module

End Namespace
