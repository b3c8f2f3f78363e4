Namespace ViewModel

    ''' <summary>
    ''' A recipient of a payer's forms: its Recipient row and BusinessEntity row. The company name
    ''' is EntityName2 (ParentCompany shows it on the forms); AccountNumber is kept in
    ''' BusinessEntity.ControlId.
    ''' </summary>
    Public Class RecipientVm
        Inherits BaseBusinessEntityVm

        Public Property ParentFilerVm As FilerVm
        Public Property ParentCompany As String = String.Empty
        Public Property AccountNumber As String = String.Empty

        Public Sub New()
        End Sub

        ''' <summary>Loads recipient recipientId of the filer (0 starts a new one).</summary>
        Public Sub New(hostVm As MdiHostVm, filerVm As FilerVm, recipientId As Integer)
            ParentFilerVm = filerVm
            If recipientId > 0 Then
                Dim rows = GetTable("SELECT r.Id, " & EntityColumns & ", b.ControlId
                                     FROM Recipient r INNER JOIN BusinessEntity b ON b.Id = r.RecipientEntityId WHERE r.Id = @Id;", "@Id", recipientId)
                If rows.Rows.Count = 0 Then Throw New ArgumentException("There is no recipient " & recipientId & ".", NameOf(recipientId))
                Id = recipientId
                LoadEntity(rows.Rows(0))
                ParentCompany = EntityName2
                AccountNumber = rows.Rows(0)("ControlId").ToString()
            End If
        End Sub

        Protected Overrides ReadOnly Property EntityType As String
            Get
                Return "R"
            End Get
        End Property

        Protected Overrides Function HasName() As Boolean
            Return Not String.IsNullOrWhiteSpace(PersonNameLast) OrElse Not String.IsNullOrWhiteSpace(EntityName2)
        End Function

        ''' <summary>
        ''' Validates, then stores the recipient under its payer (a new one gets its Recipient
        ''' row). Returns the messages of the faults found; an empty list means it was stored.
        ''' </summary>
        Public Function Save() As List(Of String)
            Dim errors = Validate()
            If ParentFilerVm Is Nothing OrElse ParentFilerVm.Id = 0 Then errors.Add("Choose the payer first.")
            If errors.Count > 0 Then Return errors
            SaveEntity()
            ParentCompany = EntityName2
            If Id = 0 Then
                ExecuteNonQuery("INSERT INTO Recipient (FilerId, RecipientEntityId) VALUES (@FilerId, @EntityId);",
                                "@FilerId", ParentFilerVm.Id, "@EntityId", EntityId)
                Id = LastInsertId()
            End If
            Return errors
        End Function

        Protected Overrides Sub SaveOwnColumns()
            ExecuteNonQuery("UPDATE BusinessEntity SET ControlId = @AccountNumber WHERE Id = @EntityId;",
                            "@AccountNumber", AccountNumber.Trim().ToUpper(), "@EntityId", EntityId)
        End Sub

    End Class

End Namespace
