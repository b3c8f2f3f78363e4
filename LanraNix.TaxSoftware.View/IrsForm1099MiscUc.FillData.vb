' Loads the first row of the filer table and the first row of the tax table into the current
' recipient view model and into this control's text boxes, and builds the payer display block and
' the address lines shown on the form. Tax ids are decrypted on the way in, and city/state/postal
' lines are formatted one way for US addresses and another way for all other countries. A separate
' entry point loads payer data for a given filer id, clears recipient and tax entries, and marks
' the control as unchanged and enabled.
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities
Imports LanraNix.Utilities.View


Partial Public Class IrsForm1099MiscUc
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Only row 0 of each table is read. Each table's section runs only when that table has rows,
    ''' so an empty table leaves its fields as they were.
    ''' </summary>
    Private Sub FillData()
        ' A RecipientVm is created when missing so that every later assignment through
        ' CurrRecipientVm has an object to write to.
        If Vm.CurrRecipientVm Is Nothing Then
            Vm.CurrRecipientVm = New RecipientVm
        End If

        If BaseIrsFormVm.DtFiler.Rows.Count > 0 Then
            If Vm.CurrRecipientVm.ParentFilerVm Is Nothing Then
                Vm.CurrRecipientVm.ParentFilerVm = New FilerVm()
            End If

            ' The tax id is kept decrypted in both the view model and the text box.
            Vm.CurrRecipientVm.ParentFilerVm.TaxId = DataEncryption.Decrypt(BaseIrsFormVm.DtFiler.Rows(0)("TaxId").ToString())
            Me.txtFilerFederalTaxId.Text = Vm.CurrRecipientVm.ParentFilerVm.TaxId
            Vm.CurrRecipientVm.ParentFilerVm.EntityName1 = BaseIrsFormVm.DtFiler.Rows(0)("EntityName1").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.AddressLine1 = BaseIrsFormVm.DtFiler.Rows(0)("AddressStreetLine1").ToString()
            Me.txtFilerAddressLine1.Text = BaseIrsFormVm.DtFiler.Rows(0)("AddressStreetLine1").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.AddressLine2 = BaseIrsFormVm.DtFiler.Rows(0)("AddressStreetLine2").ToString()
            Me.txtFilerAddressLine2.Text = BaseIrsFormVm.DtFiler.Rows(0)("AddressStreetLine2").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.City = BaseIrsFormVm.DtFiler.Rows(0)("AddressCity").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.StateOrProvince = BaseIrsFormVm.DtFiler.Rows(0)("AddressStateOrProvince").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.CountryCode = BaseIrsFormVm.DtFiler.Rows(0)("AddressCountryCode").ToString()
            Vm.CurrRecipientVm.ParentFilerVm.PostalCode = BaseIrsFormVm.DtFiler.Rows(0)("AddressPostalCode").ToString()

            Dim postalSuffix As String

            ' UCase makes the US check case-insensitive. For US the suffix is a space plus the
            ' postal code. Example: Austin, TX, 78701 gives "Austin, TX 78701". Otherwise the
            ' postal code and the name returned by GetCountryName follow, each after a comma.
            If (UCase(Vm.CurrRecipientVm.ParentFilerVm.CountryCode) <> "US") Then
                postalSuffix = ", " & Vm.CurrRecipientVm.ParentFilerVm.PostalCode & ", " & BaseIrsFormVm.GetCountryName(vm.CurrRecipientVm.ParentFilerVm.CountryCode)
            Else
                postalSuffix = Chr(32) + Vm.CurrRecipientVm.ParentFilerVm.PostalCode
            End If

            Me.txtFilerAddressCityStateZip.Text = Vm.CurrRecipientVm.ParentFilerVm.City & ", " & Vm.CurrRecipientVm.ParentFilerVm.StateOrProvince + postalSuffix

            ' The phone object is created on demand before its Number is set.
            If (Vm.CurrRecipientVm.ParentFilerVm.Phone Is Nothing) Then
                vm.CurrRecipientVm.ParentFilerVm.Phone = New PhoneNumberVm()
            End If
            Vm.CurrRecipientVm.ParentFilerVm.Phone.Number = BaseIrsFormVm.DtFiler.Rows(0)("Phone").ToString()

            Me.txtFilerPhone.Text = BaseIrsFormVm.DtFiler.Rows(0)("Phone").ToString()
            vm.CurrRecipientVm.ParentFilerVm.ContactPerson = BaseIrsFormVm.DtFiler.Rows(0)("CompContactName").ToString()
            vm.CurrRecipientVm.ParentFilerVm.ContactEmail = BaseIrsFormVm.DtFiler.Rows(0)("CompContactEmail").ToString()
            vm.CurrRecipientVm.ParentFilerVm.Id = BaseIrsFormVm.DtFiler.Rows(0)("filerId").ToString()

            ' When a personal last name exists, the payer name becomes "First Last" with the
            ' entity name on the next line. Otherwise it is just the entity name.
            If Not String.IsNullOrEmpty(BaseIrsFormVm.DtFiler.Rows(0)("PersNameLast").ToString()) Then
                vm.CurrRecipientVm.ParentFilerVm.PersonNameFirst = BaseIrsFormVm.DtFiler.Rows(0)("PersNameFirst").ToString()
                vm.CurrRecipientVm.ParentFilerVm.PersonNameLast = BaseIrsFormVm.DtFiler.Rows(0)("PersNameLast").ToString()
                payerName1 = vm.CurrRecipientVm.ParentFilerVm.PersonNameFirst & " " & vm.CurrRecipientVm.ParentFilerVm.PersonNameLast & vbCrLf & vm.CurrRecipientVm.ParentFilerVm.EntityName1

            Else
                payerName1 = vm.CurrRecipientVm.ParentFilerVm.EntityName1
            End If
            payerAddress = Me.txtFilerAddressLine1.Text.Trim
            If Not String.IsNullOrWhiteSpace(txtFilerAddressLine2.Text) Then
                payerAddress = payerAddress & vbCrLf & Me.txtFilerAddressLine2.Text.Trim
            End If
            ' The payer block is name, address, city line and phone, joined by CRLF and trimmed
            ' piece by piece.
            Me.lbPayerInfo.Text = payerName1.Trim & vbCrLf &
                                  payerAddress & vbCrLf &
                                  Me.txtFilerAddressCityStateZip.Text.Trim & vbCrLf &
                                  Me.txtFilerPhone.Text.Trim

        End If

        ' Recipient fields come from the tax table. ParentCompany and EntityName2 both take the
        ' EntityName2 column.
        If BaseIrsFormVm.DtTax.Rows.Count > 0 Then
            'RecipientList Data
            Vm.CurrRecipientVm.ParentCompany = BaseIrsFormVm.DtTax.Rows(0)("EntityName2").ToString()
            Vm.CurrRecipientVm.EntityName2 = BaseIrsFormVm.DtTax.Rows(0)("EntityName2").ToString()
            Me.txtCompanyName.Text = Vm.CurrRecipientVm.ParentCompany

            ' Decrypted the same way as the filer tax id.
            Vm.CurrRecipientVm.TaxId = DataEncryption.Decrypt(BaseIrsFormVm.DtTax.Rows(0)("TaxId").ToString())
            Me.txtRecipientTaxId.Text = Vm.CurrRecipientVm.TaxId
            Vm.CurrRecipientVm.IsTaxIdSsn = CType(BaseIrsFormVm.DtTax.Rows(0)("isTaxIdSSN"), Boolean)
            Vm.CurrRecipientVm.PersonNameFirst = BaseIrsFormVm.DtTax.Rows(0)("PersNameFirst").ToString()
            Me.txtRecipientNameFirst.Text = BaseIrsFormVm.DtTax.Rows(0)("PersNameFirst").ToString()
            Vm.CurrRecipientVm.PersonNameMiddle = BaseIrsFormVm.DtTax.Rows(0)("PersNameMiddle").ToString()
            Me.txtRecipientNameMiddleInitial.Text = BaseIrsFormVm.DtTax.Rows(0)("PersNameMiddle").ToString()
            Vm.CurrRecipientVm.PersonNameLast = BaseIrsFormVm.DtTax.Rows(0)("PersNameLast").ToString()
            Me.txtRecipientNameLast.Text = BaseIrsFormVm.DtTax.Rows(0)("PersNameLast").ToString()
            Vm.CurrRecipientVm.PersonNameSuffix = BaseIrsFormVm.DtTax.Rows(0)("PersNameSuffix").ToString()
            Me.txtRecipientNameSuffix.Text = BaseIrsFormVm.DtTax.Rows(0)("PersNameSuffix").ToString()

            Vm.CurrRecipientVm.AddressLine1 = BaseIrsFormVm.DtTax.Rows(0)("AddressStreetLine1").ToString()
            Me.txtRecipientAddressLine1.Text = BaseIrsFormVm.DtTax.Rows(0)("AddressStreetLine1").ToString()
            Vm.CurrRecipientVm.AddressLine2 = BaseIrsFormVm.DtTax.Rows(0)("AddressStreetLine2").ToString()
            Me.txtRecipientAddressLine2.Text = BaseIrsFormVm.DtTax.Rows(0)("AddressStreetLine2").ToString()
            Vm.CurrRecipientVm.CountryCode = BaseIrsFormVm.DtTax.Rows(0)("AddressCountryCode").ToString()
            Vm.CurrRecipientVm.City = BaseIrsFormVm.DtTax.Rows(0)("AddressCity").ToString()
            Vm.CurrRecipientVm.StateOrProvince = BaseIrsFormVm.DtTax.Rows(0)("AddressStateOrProvince").ToString()
            Vm.CurrRecipientVm.PostalCode = BaseIrsFormVm.DtTax.Rows(0)("AddressPostalCode").ToString()
            Vm.CurrRecipientVm.CountryCode = BaseIrsFormVm.DtTax.Rows(0)("AddressCountryCode").ToString()


            ' countrySuffix stays empty for US addresses and gets a comma plus the country name
            ' otherwise.
            Dim countrySuffix As String = ""
            If (UCase(BaseIrsFormVm.DtTax.Rows(0)("AddressCountryCode").ToString()) <> "US") Then
                countrySuffix = ", " & BaseIrsFormVm.GetCountryName(Vm.CurrRecipientVm.CountryCode)
                Me.txtRecipientAddressCityStateCountryPostalCode.Text = BaseIrsFormVm.DtTax.Rows(0)("AddressCity").ToString().Trim() & ", " & BaseIrsFormVm.DtTax.Rows(0)("AddressStateOrProvince").ToString() & ", " & BaseIrsFormVm.DtTax.Rows(0)("AddressPostalCode").ToString() & countrySuffix

            Else
                Me.txtRecipientAddressCityStateCountryPostalCode.Text = BaseIrsFormVm.DtTax.Rows(0)("AddressCity").ToString().Trim() & ", " & BaseIrsFormVm.DtTax.Rows(0)("AddressStateOrProvince").ToString() & " " & BaseIrsFormVm.DtTax.Rows(0)("AddressPostalCode").ToString()
            End If
            ' Removing " ," collapses an empty state. Example: Paris, empty state, 75001 first
            ' gives "Paris, , 75001, France" and then "Paris, 75001, France".
            Me.txtRecipientAddressCityStateCountryPostalCode.Text = Replace(Me.txtRecipientAddressCityStateCountryPostalCode.Text, " ,", "")

            ' RecipientId is parsed into an Integer for the view model, while lbId shows the raw
            ' column text.
            Vm.RecipientId = CType(BaseIrsFormVm.DtTax.Rows(0)("RecipientId").ToString(), Integer)
            Me.lbId.Text = BaseIrsFormVm.DtTax.Rows(0)("RecipientId").ToString()
            Vm.CurrRecipientVm.Id = BaseIrsFormVm.DtTax.Rows(0)("Id").ToString()
            ' The account number comes from ControlId only when the box is empty, so a value
            ' already typed is kept.
            If String.IsNullOrEmpty(txtAccountNumber.Text) Then
                Me.txtAccountNumber.Text = BaseIrsFormVm.DtTax.Rows(0)("ControlId").ToString()
            End If

            Dim objStateCode = New StateCodeVm()
            ' The state lookup uses the recipient's trimmed state code and the filer id from the
            ' filer table.
            Dim recipientStateCodes = objStateCode.GetStateByStateCode(BaseIrsFormVm.DtTax.Rows(0)("AddressStateOrProvince").ToString().Trim(), BaseIrsFormVm.DtFiler.Rows(0)("filerId").ToString())

            ' The first state slot is filled only when it is blank, the lookup found rows, and the
            ' recipient country is US. The StateID comes from the first lookup row.
            If txtStateCode1.Text.Trim() = "" AndAlso recipientStateCodes.Rows.Count > 0 AndAlso BaseIrsFormVm.DtTax.Rows(0)("AddressCountryCode").ToString().ToUpper.Trim = "US" Then
                txtStateCode1.Text = BaseIrsFormVm.DtTax.Rows(0)("AddressStateOrProvince").ToString().ToUpper.Trim
                txtStateId1.Text = recipientStateCodes.Rows(0)("StateID").ToString().Trim
            End If

        End If

        EnabledStateDirect()

        ' The year box always shows the software tax year, whatever the tables held.
        Me.txtYear.Text = BaseVm.SoftwareTaxYear.ToString()

    End Sub

    ''' <summary>
    ''' The order matters: the payer is loaded into the view model before FillPayerData shows it.
    ''' Recipient and tax entries are then reset, the payer id is stored, and the change flag is
    ''' cleared so this load does not count as a user edit.
    ''' </summary>
    Public Sub SetNewViewModelByBtn(ByRef filer As Integer)
        Vm.RetrievePayerData(filer)
        FillPayerData()
        ResetOnlyRecipientData()
        ResetTaxData()
        _payerId = filer
        BChange = False
        Enabled = True
    End Sub
End Class
