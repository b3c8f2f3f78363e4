Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities
Imports LanraNix.Utilities.View.WinForms

''' <summary>
''' Adds or edits a payer (FFiler) or a recipient of a payer (F1099Recipient). SaveData stores
''' what is shown when CheckSave is "save" and returns the faults found (empty when it was
''' stored); with CheckSave "return" it only returns the faults of the last save.
''' </summary>
Public Class Filer

    ''' <summary>
    ''' FFiler makes the dialog read and write the payer view model and show the payer-only fields;
    ''' F1099Recipient uses the recipient view model and shows the account number instead.
    ''' </summary>
    Public Enum EntityTypeEnum
        F1099Recipient
        FFiler
    End Enum

    ''' <summary>"save": reading SaveData stores the entity; "return": it only reports the last save.</summary>
    Public Property CheckSave As String = "save"

    Private ReadOnly _entityType As EntityTypeEnum
    Private ReadOnly _filerVm As FilerVm
    Private ReadOnly _recipientVm As RecipientVm
    ''' <summary>
    ''' Each field's caption label, keyed by the field; ShowField and the caption change in New look
    ''' fields up here, so a field must have been added through AddField before it is shown, hidden
    ''' or relabeled.
    ''' </summary>
    Private ReadOnly _fieldLabels As New Dictionary(Of Control, Label)
    ''' <summary>
    ''' Faults of the last save; it starts empty, so reading SaveData with CheckSave "return" before
    ''' any save gives an empty list.
    ''' </summary>
    Private _saveMessages As New List(Of String)

    ''' <summary>
    ''' filerVm is the payer to edit (Id 0: a new payer), or the payer of the recipient. A
    ''' recipientVm of Nothing adds a new recipient.
    ''' </summary>
    Public Sub New(hostVm As MdiHostVm, filerVm As FilerVm, recipientVm As RecipientVm, entityType As EntityTypeEnum)
        InitializeComponent()
        _entityType = entityType
        _filerVm = filerVm
        ' With no recipient given, a new one with Id 0 is made for the payer, so the recipient
        ' path always has a view model to show and fill.
        _recipientVm = If(recipientVm, New RecipientVm(hostVm, filerVm, 0))

        ' The lists are bound before GetData runs, so the SelectedValue it sets can match Code for
        ' the country and the enum Key for the two kind lists.
        cboCountry.DataSource = hostVm.GetCountries()
        cboCountry.DisplayMember = "Name"
        cboCountry.ValueMember = "Code"
        cboKindOfPayer.DataSource = EnumUtil.GetListEnumDescriptions(Of KindOfPayerEnum)()
        cboKindOfPayer.DisplayMember = "Value"
        cboKindOfPayer.ValueMember = "Key"
        cboKindOfEmployer.DataSource = EnumUtil.GetListEnumDescriptions(Of KindOfEmployerEnum)()
        cboKindOfEmployer.DisplayMember = "Value"
        cboKindOfEmployer.ValueMember = "Key"

        ' Payers see the six payer-only fields and not the account number; recipients see the
        ' reverse.
        Dim isPayer As Boolean = entityType = EntityTypeEnum.FFiler
        For Each payerField As Control In {txtEntityName1, txtContactName, txtContactEmail, txtOfficeCode, cboKindOfPayer, cboKindOfEmployer}
            ShowField(payerField, isPayer)
        Next
        ShowField(txtAccountNumber, Not isPayer)
        _fieldLabels(txtEntityName2).Text = If(isPayer, "Name line 2", "Company name")
        ' Id 0 marks a new entity: a recipient dialog opened with Nothing, as DataList does, is
        ' titled "Recipient (new)".
        Text = If(isPayer, "Payer", "Recipient") & If(Entity.Id = 0, " (new)", String.Empty)
        GetData()
    End Sub

    Private ReadOnly Property Entity As BaseBusinessEntityVm
        Get
            ' Shared fields go through this base view model; payer-only and recipient-only fields
            ' are read and written on _filerVm or _recipientVm directly.
            Return If(_entityType = EntityTypeEnum.FFiler, CType(_filerVm, BaseBusinessEntityVm), _recipientVm)
        End Get
    End Property

    Private Sub AddField(caption As String, field As Control)
        Dim fieldLabel As New Label With {.Text = caption, .AutoSize = True, .Anchor = AnchorStyles.Left}
        ' The new auto-sized row is the last one, at index RowStyles.Count - 1, so the label goes
        ' in column 0 and the field in column 1 of that row; with two rows already, both land in
        ' row 2.
        field.Width = 280
        tblFields.RowStyles.Add(New RowStyle(SizeType.AutoSize))
        tblFields.Controls.Add(fieldLabel, 0, tblFields.RowStyles.Count - 1)
        tblFields.Controls.Add(field, 1, tblFields.RowStyles.Count - 1)
        _fieldLabels(field) = fieldLabel
    End Sub

    Private Sub ShowField(field As Control, isShown As Boolean)
        field.Visible = isShown
        _fieldLabels(field).Visible = isShown
    End Sub

    ''' <summary>Shows the payer's or recipient's values.</summary>
    Public Sub GetData()
        Dim shown = Entity
        rbSsn.Checked = shown.IsTaxIdSsn
        rbEin.Checked = Not shown.IsTaxIdSsn
        txtTaxId.Text = shown.TaxId
        txtEntityName1.Text = shown.EntityName1
        txtEntityName2.Text = shown.EntityName2
        txtFirstName.Text = shown.PersonNameFirst
        txtMiddleName.Text = shown.PersonNameMiddle
        txtLastName.Text = shown.PersonNameLast
        txtSuffix.Text = shown.PersonNameSuffix
        txtAddress1.Text = shown.AddressLine1
        txtAddress2.Text = shown.AddressLine2
        txtCity.Text = shown.City
        txtState.Text = shown.StateOrProvince
        txtPostalCode.Text = shown.PostalCode
        ' An empty country code selects "US"; a stored code is upper-cased before it is matched,
        ' so "ca" is matched as "CA".
        cboCountry.SelectedValue = If(String.IsNullOrEmpty(shown.CountryCode), "US", shown.CountryCode.ToUpper())
        ' With no phone object stored, the box is left empty.
        txtPhone.Text = shown.Phone?.Number
        txtFax.Text = shown.Fax
        txtEmail.Text = shown.Email
        If _entityType = EntityTypeEnum.FFiler Then
            txtContactName.Text = _filerVm.ContactPerson
            txtContactEmail.Text = _filerVm.ContactEmail
            txtOfficeCode.Text = _filerVm.OfficeCode
            SelectMember(cboKindOfPayer, GetType(KindOfPayerEnum), _filerVm.KindOfPayer)
            SelectMember(cboKindOfEmployer, GetType(KindOfEmployerEnum), _filerVm.KindOfEmployer)
        Else
            txtAccountNumber.Text = _recipientVm.AccountNumber
        End If
    End Sub

    Private Shared Sub SelectMember(list As ComboBox, enumType As Type, memberName As String)
        ' An empty name, or one that is not a member of the enum, clears the selection; otherwise
        ' the parsed enum value matches the Key the list was bound with.
        If String.IsNullOrEmpty(memberName) OrElse Not [Enum].IsDefined(enumType, memberName) Then
            list.SelectedIndex = -1
        Else
            list.SelectedValue = [Enum].Parse(enumType, memberName)
        End If
    End Sub

    Private Sub CopyViewToVm()
        Dim edited = Entity
        edited.IsTaxIdSsn = rbSsn.Checked
        edited.TaxId = txtTaxId.Text.Trim()
        edited.EntityName1 = txtEntityName1.Text
        edited.EntityName2 = txtEntityName2.Text
        edited.PersonNameFirst = txtFirstName.Text
        edited.PersonNameMiddle = txtMiddleName.Text
        edited.PersonNameLast = txtLastName.Text
        edited.PersonNameSuffix = txtSuffix.Text
        edited.AddressLine1 = txtAddress1.Text
        edited.AddressLine2 = txtAddress2.Text
        edited.City = txtCity.Text
        edited.StateOrProvince = txtState.Text
        edited.PostalCode = txtPostalCode.Text
        ' With no country selected, an empty code is stored.
        edited.CountryCode = If(cboCountry.SelectedValue, String.Empty).ToString()
        ' A new phone object replaces the stored one and carries only the number typed.
        edited.Phone = New PhoneNumberVm With {.Number = txtPhone.Text}
        edited.Fax = txtFax.Text
        edited.Email = txtEmail.Text
        If _entityType = EntityTypeEnum.FFiler Then
            _filerVm.ContactPerson = txtContactName.Text
            _filerVm.ContactEmail = txtContactEmail.Text
            _filerVm.OfficeCode = txtOfficeCode.Text
            ' No selection is stored as an empty string, which SelectMember turns back into no
            ' selection on the next GetData; otherwise the member name is stored.
            _filerVm.KindOfPayer = If(cboKindOfPayer.SelectedValue Is Nothing, String.Empty, cboKindOfPayer.SelectedValue.ToString())
            _filerVm.KindOfEmployer = If(cboKindOfEmployer.SelectedValue Is Nothing, String.Empty, cboKindOfEmployer.SelectedValue.ToString())
        Else
            _recipientVm.AccountNumber = txtAccountNumber.Text
        End If
    End Sub

    ''' <summary>
    ''' With CheckSave "save", stores what is shown and returns the faults found (empty when it
    ''' was stored); otherwise returns the faults of the last save.
    ''' </summary>
    Public ReadOnly Property SaveData As List(Of String)
        Get
            ' Only the exact text "save" copies the view and saves; the save's result replaces the
            ' kept list, which any other CheckSave value just returns.
            If CheckSave = "save" Then
                CopyViewToVm()
                _saveMessages = If(_entityType = EntityTypeEnum.FFiler, _filerVm.Save(), _recipientVm.Save())
            End If
            Return _saveMessages
        End Get
    End Property

    Private Sub Filer_Load(sender As Object, e As EventArgs) Handles Me.Load
        Style.ChangeFormColors(Me)
        Style.ChangeControlColors(Me)
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        ' CheckSave is forced to "save" so a click always stores, even after a caller set
        ' "return". DialogResult OK is set only with no faults; DataList re-lists its recipients
        ' only on OK.
        CheckSave = "save"
        Dim messages = SaveData
        If messages.Count = 0 Then
            DialogResult = DialogResult.OK
        Else
            MsgBox(String.Join(Environment.NewLine, messages), MsgBoxStyle.Exclamation, Text)
        End If
    End Sub

End Class
