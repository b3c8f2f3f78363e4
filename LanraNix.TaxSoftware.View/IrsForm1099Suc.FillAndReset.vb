' Loads payer and recipient details from the first rows of two shared data tables into view models
' and text boxes, and clears those controls again. FillData reads DtFiler row 0 into the current
' recipient's parent filer view model and its text boxes, then composes the payer label from those
' boxes, so the boxes must be filled first; it then reads DtTax row 0 into the recipient view
' model the same way. ResetWithoutRecipient chains the two clearing routines, disables the control
' and clears BChange, the flag the TextChanged and CheckedChanged handlers set. Key-press handlers
' limit amount and date boxes to digits, and amount boxes are reformatted when focus leaves them.
Imports LanraNix.Utilities
Imports LanraNix.TaxSoftware.ViewModel

Partial Public Class IrsForm1099Suc
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Declared WithEvents so the control can handle their events; FillData writes their Text and
    ''' ResetPayerAndRecipientData blanks it.
    ''' </summary>
    Public WithEvents txtTaxpayerNo As TextBox
    Public WithEvents txtRecipientNameSuffix As TextBox
    Public WithEvents txtRecipientNameFirst As TextBox
    Public WithEvents txtRecipientNameMiddleInitial As TextBox
    Public WithEvents txtFilerName As TextBox
    Public WithEvents txtFilerAddressLine1 As TextBox
    Public WithEvents txtFilerAddressLine2 As TextBox
    Public WithEvents txtRecipientAddressCityStateZip As TextBox
    Public WithEvents txtFilerAddressCityStateZip As TextBox
    Public WithEvents txtFilerPhone As TextBox
    Public WithEvents txtRecipientAddressLine1 As TextBox
    Public WithEvents txtRecipientAddressLine2 As TextBox

    ''' <summary>
    ''' View models are created only when missing, so existing ones are reused; each table is read
    ''' only when it has at least one row, and then only row 0, while txtYear is set even when both
    ''' tables are empty.
    ''' </summary>
    Private Sub FillData()
        If Vm.CurrRecipientVm Is Nothing Then Vm.CurrRecipientVm = New RecipientVm
        If BaseIrsFormVm.DtFiler.Rows.Count > 0 Then
            If Vm.CurrRecipientVm.ParentFilerVm Is Nothing Then Vm.CurrRecipientVm.ParentFilerVm = New FilerVm()

            ' The stored TaxId is decrypted before use, so the view model and txtTaxpayerNo both
            ' hold the readable value.
            Vm.CurrRecipientVm.ParentFilerVm.TaxId = DataEncryption.Decrypt(BaseIrsFormVm.DtFiler.Rows(0)("TaxId").ToString)
            Vm.CurrRecipientVm.ParentFilerVm.EntityName1 = BaseIrsFormVm.DtFiler.Rows(0)("EntityName1").ToString()
            txtTaxpayerNo.Text = Vm.CurrRecipientVm.ParentFilerVm.TaxId

            Vm.CurrRecipientVm.ParentFilerVm.AddressLine1 = BaseIrsFormVm.DtFiler.Rows(0)("AddressStreetLine1").ToString
            txtFilerAddressLine1.Text = Vm.CurrRecipientVm.ParentFilerVm.AddressLine1

            Vm.CurrRecipientVm.ParentFilerVm.AddressLine2 = BaseIrsFormVm.DtFiler.Rows(0)("AddressStreetLine2").ToString
            txtFilerAddressLine2.Text = Vm.CurrRecipientVm.ParentFilerVm.AddressLine2

            Vm.CurrRecipientVm.ParentFilerVm.CountryCode = BaseIrsFormVm.DtFiler.Rows(0)("AddressCountryCode").ToString

            Vm.CurrRecipientVm.ParentFilerVm.City = BaseIrsFormVm.DtFiler.Rows(0)("AddressCity").ToString

            Vm.CurrRecipientVm.ParentFilerVm.StateOrProvince = BaseIrsFormVm.DtFiler.Rows(0)("AddressStateOrProvince").ToString

            Vm.CurrRecipientVm.ParentFilerVm.PostalCode = BaseIrsFormVm.DtFiler.Rows(0)("AddressPostalCode").ToString

            Dim countryTextInAddress As String
            ' UCase makes the check case-insensitive; for example code "ca", city "Toronto", state
            ' "ON", postal "M5V" gives "Toronto, ON, M5V, " plus the looked-up country name, while
            ' "US" with "Austin", "TX", "78701" gives "Austin, TX 78701".
            If UCase(Vm.CurrRecipientVm.ParentFilerVm.CountryCode) <> "US" Then
                countryTextInAddress = ", " & Vm.CurrRecipientVm.ParentFilerVm.PostalCode & ", " & BaseIrsFormVm.GetCountryName(Vm.CurrRecipientVm.ParentFilerVm.CountryCode)
            Else
                countryTextInAddress = " " & Vm.CurrRecipientVm.ParentFilerVm.PostalCode
            End If
            txtFilerAddressCityStateZip.Text = Vm.CurrRecipientVm.ParentFilerVm.City & ", " & Vm.CurrRecipientVm.ParentFilerVm.StateOrProvince & countryTextInAddress

            ' Phone is created on first use so the Number assignment below has an object to write
            ' to.
            If Vm.CurrRecipientVm.ParentFilerVm.Phone Is Nothing Then Vm.CurrRecipientVm.ParentFilerVm.Phone = New PhoneNumberVm()
            Vm.CurrRecipientVm.ParentFilerVm.Phone.Number = BaseIrsFormVm.DtFiler.Rows(0)("Phone").ToString
            txtFilerPhone.Text = Vm.CurrRecipientVm.ParentFilerVm.Phone.Number
            Vm.CurrRecipientVm.ParentFilerVm.ContactPerson = BaseIrsFormVm.DtFiler.Rows(0)("CompContactName").ToString
            Vm.CurrRecipientVm.ParentFilerVm.ContactEmail = BaseIrsFormVm.DtFiler.Rows(0)("CompContactEmail").ToString

            Vm.CurrRecipientVm.ParentFilerVm.Id = BaseIrsFormVm.DtFiler.Rows(0)("filerId").ToString()

            ' A non-empty last name selects the two-line form "First Last" then EntityName1;
            ' otherwise only EntityName1 is used.
            If Not String.IsNullOrEmpty(BaseIrsFormVm.DtFiler.Rows(0)("PersNameLast").ToString()) Then
                Vm.CurrRecipientVm.ParentFilerVm.PersonNameFirst = BaseIrsFormVm.DtFiler.Rows(0)("PersNameFirst").ToString()
                Vm.CurrRecipientVm.ParentFilerVm.PersonNameLast = BaseIrsFormVm.DtFiler.Rows(0)("PersNameLast").ToString()
                payerName1 = Vm.CurrRecipientVm.ParentFilerVm.PersonNameFirst & " " & Vm.CurrRecipientVm.ParentFilerVm.PersonNameLast & vbCrLf & Vm.CurrRecipientVm.ParentFilerVm.EntityName1
            Else
                payerName1 = Vm.CurrRecipientVm.ParentFilerVm.EntityName1
            End If
            ' The second address line is added only when it has visible text, so the label gets no
            ' blank line between street and city.
            payerAddress = txtFilerAddressLine1.Text.Trim
            If Not String.IsNullOrWhiteSpace(txtFilerAddressLine2.Text) Then
                payerAddress = payerAddress & vbCrLf & txtFilerAddressLine2.Text.Trim
            End If
            ' Built from the trimmed text box contents rather than the view model, so it shows
            ' exactly what the boxes above were given.
            lbPayerInfo.Text = payerName1.Trim & vbCrLf _
                & payerAddress & vbCrLf _
                & txtFilerAddressCityStateZip.Text.Trim & vbCrLf _
                & txtFilerPhone.Text.Trim
        End If
        If BaseIrsFormVm.DtTax.Rows.Count > 0 Then
            ' The same EntityName2 column feeds both ParentCompany and EntityName2, and
            ' ParentCompany is what the company box shows.
            Vm.CurrRecipientVm.ParentCompany = BaseIrsFormVm.DtTax.Rows(0)("EntityName2").ToString()
            Vm.CurrRecipientVm.EntityName2 = BaseIrsFormVm.DtTax.Rows(0)("EntityName2").ToString()
            txtCompanyName.Text = Vm.CurrRecipientVm.ParentCompany

            Vm.CurrRecipientVm.TaxId = DataEncryption.Decrypt(BaseIrsFormVm.DtTax.Rows(0)("TaxId").ToString)
            txtFederalNum.Text = Vm.CurrRecipientVm.TaxId

            Vm.CurrRecipientVm.PersonNameFirst = BaseIrsFormVm.DtTax.Rows(0)("PersNameFirst").ToString()
            txtRecipientNameFirst.Text = Vm.CurrRecipientVm.PersonNameFirst

            Vm.CurrRecipientVm.PersonNameMiddle = BaseIrsFormVm.DtTax.Rows(0)("PersNameMiddle").ToString()
            txtRecipientNameMiddleInitial.Text = Vm.CurrRecipientVm.PersonNameMiddle

            Vm.CurrRecipientVm.PersonNameLast = BaseIrsFormVm.DtTax.Rows(0)("PersNameLast").ToString()
            txtRecipientNameLast.Text = Vm.CurrRecipientVm.PersonNameLast

            Vm.CurrRecipientVm.PersonNameSuffix = BaseIrsFormVm.DtTax.Rows(0)("PersNameSuffix").ToString()
            txtRecipientNameSuffix.Text = Vm.CurrRecipientVm.PersonNameSuffix

            Vm.CurrRecipientVm.AddressLine1 = BaseIrsFormVm.DtTax.Rows(0)("AddressStreetLine1").ToString()
            txtRecipientAddressLine1.Text = Vm.CurrRecipientVm.AddressLine1

            Vm.CurrRecipientVm.AddressLine2 = BaseIrsFormVm.DtTax.Rows(0)("AddressStreetLine2").ToString()
            txtRecipientAddressLine2.Text = Vm.CurrRecipientVm.AddressLine2

            Vm.CurrRecipientVm.CountryCode = BaseIrsFormVm.DtTax.Rows(0)("AddressCountryCode").ToString()
            Vm.CurrRecipientVm.City = BaseIrsFormVm.DtTax.Rows(0)("AddressCity").ToString()
            Vm.CurrRecipientVm.StateOrProvince = BaseIrsFormVm.DtTax.Rows(0)("AddressStateOrProvince").ToString()
            Vm.CurrRecipientVm.PostalCode = BaseIrsFormVm.DtTax.Rows(0)("AddressPostalCode").ToString()
            Vm.CurrRecipientVm.CountryCode = BaseIrsFormVm.DtTax.Rows(0)("AddressCountryCode").ToString()
            ' Unlike the filer branch, this reads the city, state and postal code straight from
            ' the row; non-US addresses put the postal code after a comma and append the country
            ' name, US ones join state and postal code with a space.
            If UCase(BaseIrsFormVm.DtTax.Rows(0)("AddressCountryCode").ToString) <> "US" Then
                Dim countryTextInAddress As String = ", " & BaseIrsFormVm.GetCountryName(Vm.CurrRecipientVm.CountryCode)
                txtRecipientAddressCityStateZip.Text = BaseIrsFormVm.DtTax.Rows(0)("AddressCity").ToString.Trim & ", " &
                        BaseIrsFormVm.DtTax.Rows(0)("AddressStateOrProvince").ToString & ", " &
                        BaseIrsFormVm.DtTax.Rows(0)("AddressPostalCode").ToString & countryTextInAddress
            Else
                txtRecipientAddressCityStateZip.Text = BaseIrsFormVm.DtTax.Rows(0)("AddressCity").ToString.Trim & ", " &
                        BaseIrsFormVm.DtTax.Rows(0)("AddressStateOrProvince").ToString & " " &
                        BaseIrsFormVm.DtTax.Rows(0)("AddressPostalCode").ToString
            End If

            ' Every space-comma pair is removed, comma included; a state stored as "ON " yields
            ' "Toronto, ON , M5V, ..." and becomes "Toronto, ON M5V, ...".
            txtRecipientAddressCityStateZip.Text = Replace(txtRecipientAddressCityStateZip.Text, " ,", "")

            Vm.RecipientId = BaseIrsFormVm.DtTax.Rows(0)("RecipientId").ToString()
            Vm.CurrRecipientVm.Id = BaseIrsFormVm.DtTax.Rows(0)("Id").ToString()
            Vm.CurrRecipientVm.Phone.Number = BaseIrsFormVm.DtTax.Rows(0)("Phone").ToString()

            ' ControlId fills the account number only when the box is empty, so a value already
            ' there is kept.
            If String.IsNullOrEmpty(txtAccountNumber.Text) Then txtAccountNumber.Text = BaseIrsFormVm.DtTax.Rows(0)("ControlId").ToString()
        End If
        txtYear.Text = BaseVm.SoftwareTaxYear.ToString()

    End Sub

    ''' <summary>
    ''' Disables the whole control and blanks both the party and the tax fields; BChange is cleared
    ''' after the blanking, so any change flag raised by those Text assignments is discarded.
    ''' </summary>
    Public Sub ResetWithoutRecipient()
        Enabled = False
        ResetPayerAndRecipientData()
        ResetTaxData()
        BChange = False
        txtYear.Text = String.Empty
    End Sub

    ''' <summary>
    ''' Besides the text boxes, this resets the payer label's background to transparent.
    ''' </summary>
    Private Sub ResetPayerAndRecipientData()
        txtFilerName.Text = String.Empty
        txtFilerAddressLine1.Text = String.Empty
        txtFilerAddressLine2.Text = String.Empty
        txtFilerAddressCityStateZip.Text = String.Empty
        txtFilerPhone.Text = String.Empty

        txtCompanyName.Text = String.Empty
        txtTaxpayerNo.Text = String.Empty
        lbPayerInfo.Text = String.Empty
        lbPayerInfo.BackColor = Color.Transparent

        txtRecipientNameFirst.Text = String.Empty
        txtRecipientNameMiddleInitial.Text = String.Empty
        txtRecipientNameLast.Text = String.Empty
        txtRecipientNameSuffix.Text = String.Empty
        txtFederalNum.Text = String.Empty

        txtRecipientAddressLine1.Text = String.Empty
        txtRecipientAddressLine2.Text = String.Empty
        txtRecipientAddressCityStateZip.Text = String.Empty
        txtYear.Text = String.Empty

    End Sub

    ''' <summary>
    ''' Also clears the account number and Vm.TransId and unchecks chkIsCorrected, and leaves
    ''' chkIsVoid disabled.
    ''' </summary>
    Private Sub ResetTaxData()
        chkIsCorrected.CheckState = CheckState.Unchecked
        chkIsVoid.Enabled = False
        chkIsVoid.CheckState = CheckState.Unchecked
        txtAccountNumber.Text = String.Empty
        dtpClosingDate.Text = String.Empty
        dtpClosingDate.Text = String.Empty
        txtAmtGrossProceeds.Text = String.Empty
        txtDescription1.Text = String.Empty
        txtDescription2.Text = String.Empty
        txtDescription3.Text = String.Empty
        txtAmtRealEstateTax.Text = String.Empty
        chkIsServices.CheckState = CheckState.Unchecked
        chkIsForeigner.CheckState = CheckState.Unchecked
        dtpDigitalAssetDate.Text = String.Empty
        dtpDigitalAssetDate.Text = String.Empty
        txtAmtCashProceeds.Text = String.Empty
        txtAmtDigitalProceeds.Text = String.Empty
        txtDigitalCode.Text = String.Empty
        txtDigitalName.Text = String.Empty
        txtDigitalAssetNumber.Text = String.Empty
        Vm.TransId = String.Empty
    End Sub

    ''' <summary>
    ''' Same clearing as ResetTaxData except that chkIsCorrected, the account number and Vm.TransId
    ''' keep their values.
    ''' </summary>
    Private Sub ResetTaxDataForCorrection()
        chkIsVoid.Enabled = False
        chkIsVoid.CheckState = CheckState.Unchecked
        dtpClosingDate.Text = String.Empty
        dtpClosingDate.Text = String.Empty
        txtAmtGrossProceeds.Text = String.Empty
        txtDescription1.Text = String.Empty
        txtDescription2.Text = String.Empty
        txtDescription3.Text = String.Empty
        txtAmtRealEstateTax.Text = String.Empty
        chkIsServices.CheckState = CheckState.Unchecked
        chkIsForeigner.CheckState = CheckState.Unchecked
        dtpDigitalAssetDate.Text = String.Empty
        dtpDigitalAssetDate.Text = String.Empty
        txtAmtCashProceeds.Text = String.Empty
        txtAmtDigitalProceeds.Text = String.Empty
        txtDigitalCode.Text = String.Empty
        txtDigitalName.Text = String.Empty
        txtDigitalAssetNumber.Text = String.Empty
    End Sub

    Private Sub lbInstruction_Click(sender As Object, e As EventArgs)
        ' The instruction file path is the application directory, then Vm.StrFolder, then
        ' Vm.F1099SInstruction, joined with backslashes; the cursor is put back to the default
        ' afterwards.
        WebApiCall.OpenSite(My.Application.Info.DirectoryPath & "\" & Vm.StrFolder & "\" & Vm.F1099SInstruction)
        Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Any edit marks the form as changed; ResetWithoutRecipient is what sets the flag back to
    ''' False.
    ''' </summary>
    Private Sub TextBox_TextChanged(sender As Object, e As EventArgs)
        BChange = True
    End Sub

    Private Sub CheckBox_CheckedChanged(sender As Object, e As EventArgs)
        BChange = True
    End Sub

    Private Sub AmtBox_Leave(sender As Object, e As EventArgs)
        ' Names of the three proceeds boxes, which always get the True formatting mode whatever
        ' chkIsCorrected says.
        Dim proceedsBoxes = New String() {"txtAmtGrossProceeds", "txtAmtCashProceeds", "txtAmtDigitalProceeds"}
        Dim amt As String
        Dim box As TextBox = CType(sender, TextBox)
        amt = box.Text
        box.MaxLength = 16
        ' Commas are removed before formatting, so "1,234.50" reaches FormatNumber as "1234.50".
        amt = Replace(amt, ",", String.Empty)
        ' The second argument follows chkIsCorrected for ordinary amount boxes; for a proceeds box
        ' the result is overwritten below with the True mode.
        If chkIsCorrected.Checked Then
            box.Text = ValidationList.FormatNumber(amt, True)
        Else
            box.Text = ValidationList.FormatNumber(amt, False)
        End If

        If proceedsBoxes.Contains(box.Name) Then
            box.Text = ValidationList.FormatNumber(amt, True)
        End If
    End Sub

    Private Sub AmtBox_KeyPress(sender As Object, e As KeyPressEventArgs)
        ' Only digits, backspace (ChrW(8)) and the period pass; any other key is swallowed by
        ' setting Handled, so commas cannot be typed here even though AmtBox_Leave strips them.
        If Not (Char.IsNumber(e.KeyChar)) AndAlso Not (e.KeyChar = ChrW(8)) AndAlso Not (e.KeyChar = "."c) Then
            e.Handled = True
        End If
    End Sub
    Private Sub DateBox_KeyPress(sender As Object, e As KeyPressEventArgs)
        ' Same filter as AmtBox_KeyPress but without the period, leaving only digits and
        ' backspace.
        If Not (Char.IsNumber(e.KeyChar)) AndAlso Not (e.KeyChar = ChrW(8)) Then
            e.Handled = True
        End If
    End Sub

End Class
