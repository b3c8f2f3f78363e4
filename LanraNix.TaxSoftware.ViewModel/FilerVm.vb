Namespace ViewModel

    ''' <summary>
    ''' A payer (filer): its Filer row and BusinessEntity row, with the contact and kind fields
    ''' only payers have.
    ''' </summary>
    Public Class FilerVm
        Inherits BaseBusinessEntityVm

        Public Property ContactPerson As String = String.Empty
        Public Property ContactEmail As String = String.Empty
        Public Property OfficeCode As String = String.Empty
        ''' <summary>A KindOfPayerEnum member name, or empty.</summary>
        Public Property KindOfPayer As String = String.Empty
        ''' <summary>A KindOfEmployerEnum member name, or empty.</summary>
        Public Property KindOfEmployer As String = String.Empty

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Loads filer id (0 starts a new one). A taxId that is not empty replaces the tax id.
        ''' </summary>
        Public Sub New(hostVm As MdiHostVm, id As Integer, taxId As String)
            If id > 0 Then
                Dim rows = GetTable("SELECT f.Id, " & EntityColumns & ", b.CompContactName, b.CompContactEmail, b.CompOfficeCode,
                                         b.CompKindOfPayer, b.CompKindOfEmployer
                                     FROM Filer f INNER JOIN BusinessEntity b ON b.Id = f.FilerEntityId WHERE f.Id = @Id;", "@Id", id)
                If rows.Rows.Count = 0 Then Throw New ArgumentException("There is no filer " & id & ".", NameOf(id))
                Me.Id = id
                LoadEntity(rows.Rows(0))
                ContactPerson = rows.Rows(0)("CompContactName").ToString()
                ContactEmail = rows.Rows(0)("CompContactEmail").ToString()
                OfficeCode = rows.Rows(0)("CompOfficeCode").ToString()
                KindOfPayer = rows.Rows(0)("CompKindOfPayer").ToString()
                KindOfEmployer = rows.Rows(0)("CompKindOfEmployer").ToString()
            End If
            If Not String.IsNullOrEmpty(taxId) Then Me.TaxId = taxId
        End Sub

        Protected Overrides ReadOnly Property EntityType As String
            Get
                Return "F"
            End Get
        End Property

        Protected Overrides Function HasName() As Boolean
            Return Not String.IsNullOrWhiteSpace(EntityName1) OrElse Not String.IsNullOrWhiteSpace(PersonNameLast)
        End Function

        Public Overrides Function Validate() As List(Of String)
            Dim errors = MyBase.Validate()
            If Not String.IsNullOrWhiteSpace(ContactEmail) AndAlso Not ValidationList.IsEmail(ContactEmail) Then errors.Add("The contact e-mail address is not valid.")
            Return errors
        End Function

        ''' <summary>
        ''' Validates, then stores the payer (a new one gets its Filer row). Returns the messages of
        ''' the faults found; an empty list means it was stored.
        ''' </summary>
        Public Function Save() As List(Of String)
            Dim errors = Validate()
            If errors.Count > 0 Then Return errors
            SaveEntity()
            If Id = 0 Then
                ExecuteNonQuery("INSERT INTO Filer (FilerEntityId) VALUES (@EntityId);", "@EntityId", EntityId)
                Id = LastInsertId()
            End If
            Return errors
        End Function

        Protected Overrides Sub SaveOwnColumns()
            ExecuteNonQuery("UPDATE BusinessEntity SET CompContactName = @ContactName, CompContactEmail = @ContactEmail,
                                 CompOfficeCode = @OfficeCode, CompKindOfPayer = @KindOfPayer, CompKindOfEmployer = @KindOfEmployer
                             WHERE Id = @EntityId;",
                            "@ContactName", ContactPerson.Trim(), "@ContactEmail", ContactEmail.Trim(), "@OfficeCode", OfficeCode.Trim(),
                            "@KindOfPayer", KindOfPayer, "@KindOfEmployer", KindOfEmployer, "@EntityId", EntityId)
        End Sub

    End Class

End Namespace
