' Moves a 1099 form's saved tax and payer data from the DtTax and DtFiler tables into the view
' model and the on-screen controls, and wires every editable field to shared change, leave and key
' handlers. Clicks on the recipient tax number or the payer label open a Filer dialog, then reload
' data through Vm, refill the controls and rebuild the parent DataList grids. The stored ready and
' not-ready row indexes are used to select the form's row in those grids again afterwards.
' FillPayerData reads DtFiler, so SetNewViewModelByBtn calls Vm.RetrievePayerData first.
#Region "Option Statements"

Option Strict On
Option Explicit On
Option Infer Off

#End Region

#Region "Imports Statements"

Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.UpdateCheck
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.TaxSoftware.ViewModel.BaseIrsFormVm
Imports LanraNix.Utilities
Imports LanraNix.Utilities.View.WinForms

#End Region

Partial Public Class IrsForm1099Suc
    Inherits UserControl

#Region "Private Methods"

    ''' <summary>
    ''' Reads only the first row of DtTax, so any further rows are ignored; the tax year box is
    ''' filled whether or not a row exists.
    ''' </summary>
    Private Sub FillTaxData()
        ' With no saved row the branch is empty and the controls keep their current values.
        If Not DtTax.Rows.Count > 0 Then
        Else
            ' The void box is enabled only when a saved row exists, because there is nothing to
            ' void otherwise.
            chkIsVoid.Enabled = True

            chkIsCorrected.CheckState = If(CBool(DtTax.Rows(0).Item("IsCorrected")), CheckState.Checked, CheckState.Unchecked)
            ' RecipientId must hold text that CInt can parse as an integer, or this conversion
            ' throws.
            Vm.RecipientId = CInt(DtTax.Rows(0).Item("RecipientId").ToString)
            ' TransId comes from the ClientId column; Recipient_Click treats an empty TransId as a
            ' form in the not-ready list.
            Vm.TransId = DtTax.Rows(0).Item("ClientId").ToString
            chkIsVoid.CheckState = If(CBool(DtTax.Rows(0).Item("IsVoid")), CheckState.Checked, CheckState.Unchecked)
            txtAccountNumber.Text = DtTax.Rows(0).Item("AccountNumber").ToString
            ' A DBNull column gives an empty string here, so the picker keeps its gray placeholder
            ' from SetNewViewModelByBtn; a real date is written as MM/dd/yyyy and shown in black.
            If Not String.IsNullOrEmpty(DtTax.Rows(0).Item("ClosingDate").ToString) Then
                dtpClosingDate.Text = CDate(DtTax.Rows(0).Item("ClosingDate").ToString).ToString("MM/dd/yyyy")
                dtpClosingDate.ForeColor = Color.Black
            End If
            txtAmtGrossProceeds.Text = GetNumEmpty(DtTax.Rows(0).Item("AmtGrossProceeds").ToString)
            txtDescription1.Text = DtTax.Rows(0).Item("Description1").ToString.Trim
            txtDescription2.Text = DtTax.Rows(0).Item("Description2").ToString.Trim
            txtDescription3.Text = DtTax.Rows(0).Item("Description3").ToString.Trim
            txtAmtRealEstateTax.Text = GetNumEmpty(DtTax.Rows(0).Item("AmtRealEstateTax").ToString)
            chkIsServices.CheckState = If(CBool(DtTax.Rows(0).Item("IsServices")), CheckState.Checked, CheckState.Unchecked)
            chkIsForeigner.CheckState = If(CBool(DtTax.Rows(0).Item("IsForeigner")), CheckState.Checked, CheckState.Unchecked)
            ' Same rule as the closing date: it is only written and turned black when the column
            ' has a value.
            If Not String.IsNullOrEmpty(DtTax.Rows(0).Item("DigitalAssetDate").ToString) Then
                dtpDigitalAssetDate.Text = CDate(DtTax.Rows(0).Item("DigitalAssetDate").ToString).ToString("MM/dd/yyyy")
                dtpDigitalAssetDate.ForeColor = Color.Black
            End If
            txtAmtCashProceeds.Text = GetNumEmpty(DtTax.Rows(0).Item("AmtCashProceeds").ToString)
            txtAmtDigitalProceeds.Text = GetNumEmpty(DtTax.Rows(0).Item("AmtDigitalProceeds").ToString)
            ' Digital asset text fields are trimmed the same way as the descriptions.
            txtDigitalCode.Text = DtTax.Rows(0).Item("DigitalAssetCode").ToString.Trim
            txtDigitalName.Text = DtTax.Rows(0).Item("DigitalAssetName").ToString.Trim
            txtDigitalAssetNumber.Text = DtTax.Rows(0).Item("DigitalAssetNumber").ToString.Trim
        End If
        txtYear.Text = BaseVm.SoftwareTaxYear.ToString
    End Sub

    ''' <summary>
    ''' Each call adds another subscription, so this must run once per control instance or every
    ''' handler fires more than once.
    ''' </summary>
    Private Sub SetEventHandlers()
        ' chkIsVoid is not wired here, so toggling it alone does not reach
        ' CheckBox_CheckedChanged.
        AddHandler chkIsCorrected.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler chkIsServices.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler chkIsForeigner.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler txtAccountNumber.TextChanged, AddressOf TextBox_TextChanged
        AddHandler dtpClosingDate.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAmtGrossProceeds.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtDescription1.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtDescription2.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtDescription3.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAmtRealEstateTax.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAmtCashProceeds.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtAmtDigitalProceeds.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtDigitalCode.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtDigitalName.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtDigitalAssetNumber.TextChanged, AddressOf TextBox_TextChanged
        AddHandler dtpDigitalAssetDate.TextChanged, AddressOf TextBox_TextChanged

        ' Only the four money boxes get the Leave handler.
        AddHandler txtAmtRealEstateTax.Leave, AddressOf AmtBox_Leave
        AddHandler txtAmtGrossProceeds.Leave, AddressOf AmtBox_Leave
        AddHandler txtAmtCashProceeds.Leave, AddressOf AmtBox_Leave
        AddHandler txtAmtDigitalProceeds.Leave, AddressOf AmtBox_Leave
        AddHandler txtAmtGrossProceeds.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtAmtRealEstateTax.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtAmtCashProceeds.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtAmtDigitalProceeds.KeyPress, AddressOf AmtBox_KeyPress
        ' The digital asset number shares the amount key filter but not the Leave handler.
        AddHandler txtDigitalAssetNumber.KeyPress, AddressOf AmtBox_KeyPress
        ' Both date pickers get their own key filter instead of the amount filter.
        AddHandler dtpClosingDate.KeyPress, AddressOf DateBox_KeyPress
        AddHandler dtpDigitalAssetDate.KeyPress, AddressOf DateBox_KeyPress
    End Sub

    ''' <summary>
    ''' Remembers the selected row index before the dialog, because CollectingRecipients rebuilds
    ''' the grids and loses the selection. An empty TransId means the form is in the not-ready list;
    ''' otherwise it is in the ready list, where its row is found again by its ids after the refresh.
    ''' </summary>
    Private Sub Recipient_Click(sender As Object, e As EventArgs) Handles txtFederalNum.Click
        ' Assumes the hosting form is a DataList; every grid access below depends on it.
        Dim dl As DataList = TryCast(ParentForm, DataList)
        If String.IsNullOrEmpty(Vm.TransId) Then
            If dl.dgvRecipFormsNotReadyForFiling.CurrentCell Is Nothing Then
                _notReadyRowIndex = 0
            Else
                _notReadyRowIndex = dl.dgvRecipFormsNotReadyForFiling.CurrentCell.RowIndex
            End If
        Else
            _readyRowIndex = If(dl.dgvRecipFormsReadyForFiling.CurrentCell Is Nothing, 0, dl.dgvRecipFormsReadyForFiling.CurrentCell.RowIndex)
        End If

        ' An empty last name and an empty city line mean no recipient is loaded, so the dialog
        ' opens in "save" mode to create one.
        If String.IsNullOrEmpty(txtRecipientNameLast.Text) AndAlso String.IsNullOrEmpty(txtRecipientAddressCityStateZip.Text) Then
            Dim f As Filer = New Filer(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm, Nothing, Filer.EntityTypeEnum.F1099Recipient) With {.CheckSave = "save", .StartPosition = FormStartPosition.CenterParent}
            ' Cancel changes nothing here; any other result rebuilds the lists, clears the payer
            ' and recipient fields and disables this control.
            If f.ShowDialog = DialogResult.Cancel Then
            Else
                TryCast(ParentForm, DataList).CollectingRecipients()
                ResetPayerAndRecipientData()
                Enabled = False
            End If
            ' Once the dialog has closed, an empty SaveData is taken as a successful save, and the
            ' first not-ready row is then loaded.
            f.CheckSave = "return"
            If f.SaveData.Count = 0 Then
                dl.CollectingRecipients()
                If dl.dgvRecipFormsNotReadyForFiling.Rows.Count > 0 Then
                    dl.dgvRecipFormsNotReadyForFiling.Rows(0).Selected = True
                    ' The first cell of the selected row holds the recipient id used for the
                    ' lookup below.
                    Dim recipientIdValue As Object = dl.dgvRecipFormsNotReadyForFiling.SelectedRows(0).Cells(0).Value
                    Vm.RecipientId = CInt(dl.dgvRecipFormsNotReadyForFiling.SelectedRows(0).Cells(0).Value)
                    ' Setting CurrentCell to column 1 of row 0 also moves the grid's current row
                    ' to the row just selected.
                    dl.dgvRecipFormsNotReadyForFiling.CurrentCell = dl.dgvRecipFormsNotReadyForFiling(1, 0)
                    Vm.RetrieveRecipientData(CInt(recipientIdValue), dl.SelectedFiler.Id)
                    FillData()
                    Exit Sub
                End If
            End If
        Else
            ' An existing recipient is edited through a RecipientVm built for the current
            ' RecipientId.
            Dim rvm As RecipientVm = New RecipientVm(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm, Vm.RecipientId)
            Dim f As Filer = New Filer(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm, rvm, Filer.EntityTypeEnum.F1099Recipient)
            ' The dialog result is not checked, so payer and recipient data are reloaded and the
            ' lists rebuilt even when the dialog is cancelled.
            f.ShowDialog()
            Vm.RetrievePayerData(Vm.CurrRecipientVm.ParentFilerVm.Id)
            Vm.RetrieveRecipientData(Vm.CurrRecipientVm.Id, Vm.CurrRecipientVm.ParentFilerVm.Id)
            FillData()
            dl.CollectingRecipients()
            If Not String.IsNullOrEmpty(Vm.TransId) Then
                ' The new name can move the form's row, and the filing method shown can leave it
                ' out, so the row is found by the form's recipient and ClientId.
                _readyRowIndex = dl.ReadyRowIndex(Vm.RecipientId, Vm.TransId)
                ' A negative index means the form's row is not in the rebuilt ready list, so
                ' nothing is selected.
                If _readyRowIndex < 0 Then Exit Sub
                dl.dgvRecipFormsReadyForFiling.Rows(_readyRowIndex).Selected = True
                dl.dgvRecipFormsReadyForFiling.CurrentCell = dl.dgvRecipFormsReadyForFiling(1, _readyRowIndex)
                Dim recipientIdValue As Object = dl.dgvRecipFormsReadyForFiling.SelectedRows(0).Cells(0).Value
                ' RecipientId is read again from the row that was found, before the recipient data
                ' is fetched.
                Vm.RecipientId = CInt(dl.dgvRecipFormsReadyForFiling.SelectedRows(0).Cells(0).Value)
                Vm.RetrieveRecipientData(CInt(recipientIdValue), dl.SelectedFiler.Id)
                FillData()
                Exit Sub
            End If
            ' The not-ready grid is matched by position only, reusing the index saved at the top
            ' of this method, so that row must still exist after the rebuild.
            dl.dgvRecipFormsNotReadyForFiling.Rows(_notReadyRowIndex).Selected = True
        End If
    End Sub

    Private Sub Payer_Click(sender As Object, e As EventArgs) Handles lbPayerInfo.Click
        ' A new FilerVm is built from the parent filer's id, so the dialog edits a separate view
        ' model instead of the one this control holds.
        Dim fvm As FilerVm = New FilerVm(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm.Id, String.Empty)
        Dim f As Filer = New Filer(_currMdiHostVm, fvm, Nothing, Filer.EntityTypeEnum.FFiler)

        ' Both combo boxes show the enum descriptions as Value text and store the Key, and they
        ' are bound before GetData is called.
        f.cboKindOfPayer.DataSource = EnumUtil.GetListEnumDescriptions(Of KindOfPayerEnum)()
        f.cboKindOfPayer.DisplayMember = "Value"
        f.cboKindOfPayer.ValueMember = "Key"

        f.cboKindOfEmployer.DataSource = EnumUtil.GetListEnumDescriptions(Of KindOfEmployerEnum)()
        f.cboKindOfEmployer.DisplayMember = "Value"
        f.cboKindOfEmployer.ValueMember = "Key"

        f.GetData()
        f.StartPosition = FormStartPosition.CenterParent

        f.ShowDialog(Me)
        ' When neither a recipient first name nor a company name is shown, there is no recipient
        ' to reload, so only the payer is refreshed and the recipient and tax fields are cleared.
        If String.IsNullOrEmpty(txtRecipientNameFirst.Text) AndAlso String.IsNullOrEmpty(txtCompanyName.Text) Then
            SetNewViewModelByBtn(Vm.CurrRecipientVm.ParentFilerVm.Id)
        Else
            Vm.RetrievePayerData(Vm.CurrRecipientVm.ParentFilerVm.Id)
            Vm.RetrieveRecipientData(Vm.CurrRecipientVm.Id, Vm.CurrRecipientVm.ParentFilerVm.Id)
            FillData()
        End If
    End Sub

    ''' <summary>
    ''' Loads the given payer, clears the recipient and tax fields and records the payer id in
    ''' _payerId; filer is passed ByRef but never changed.
    ''' </summary>
    Public Sub SetNewViewModelByBtn(ByRef filer As Integer)
        Vm.RetrievePayerData(filer)
        FillPayerData()
        ResetOnlyRecipientData()
        ResetTaxData()
        _payerId = filer
        ' Puts back the gray placeholder that FillTaxData replaces with a black date when a saved
        ' value exists.
        dtpClosingDate.Text = "MM/DD/YYYY"
        dtpClosingDate.ForeColor = Color.Gray
        ' BChange is cleared after the resets and the placeholder text, which raise TextChanged
        ' through the handlers wired in SetEventHandlers.
        BChange = False
        Enabled = True
    End Sub

    ''' <summary>
    ''' Ensures CurrRecipientVm exists even when DtFiler is empty; with a row, it copies the payer
    ''' into ParentFilerVm and the payer text boxes, then builds the payer label from them.
    ''' </summary>
    Private Sub FillPayerData()
        If Vm.CurrRecipientVm Is Nothing Then
            Vm.CurrRecipientVm = New RecipientVm
        End If

        If DtFiler.Rows.Count > 0 Then
            If Vm.CurrRecipientVm.ParentFilerVm Is Nothing Then
                Vm.CurrRecipientVm.ParentFilerVm = New FilerVm
            End If
            ' The stored TaxId is decrypted before it goes into the view model and the visible
            ' box.
            Vm.CurrRecipientVm.ParentFilerVm.TaxId = DataEncryption.Decrypt(DtFiler.Rows(0).Item("TaxId").ToString)
            Vm.CurrRecipientVm.ParentFilerVm.EntityName1 = DtFiler.Rows(0).Item("EntityName1").ToString

            txtTaxpayerNo.Text = Vm.CurrRecipientVm.ParentFilerVm.TaxId

            Vm.CurrRecipientVm.ParentFilerVm.AddressLine1 = DtFiler.Rows(0).Item("AddressStreetLine1").ToString

            txtFilerAddressLine1.Text = Vm.CurrRecipientVm.ParentFilerVm.AddressLine1

            Vm.CurrRecipientVm.ParentFilerVm.AddressLine2 = DtFiler.Rows(0).Item("AddressStreetLine2").ToString

            txtFilerAddressLine2.Text = Vm.CurrRecipientVm.ParentFilerVm.AddressLine2
            Vm.CurrRecipientVm.ParentFilerVm.CountryCode = DtFiler.Rows(0).Item("AddressCountryCode").ToString
            Vm.CurrRecipientVm.ParentFilerVm.City = DtFiler.Rows(0).Item("AddressCity").ToString
            Vm.CurrRecipientVm.ParentFilerVm.StateOrProvince = DtFiler.Rows(0).Item("AddressStateOrProvince").ToString
            Vm.CurrRecipientVm.ParentFilerVm.PostalCode = DtFiler.Rows(0).Item("AddressPostalCode").ToString

            Dim postalSuffix As String
            ' UCase makes "us" count as US; for example "Springfield", "IL", "62701" gives
            ' "Springfield, IL 62701", while a non-US payer gets ", postal code, country name"
            ' after the province.
            If Not UCase(Vm.CurrRecipientVm.ParentFilerVm.CountryCode) = "US" Then
                postalSuffix = ", " & Vm.CurrRecipientVm.ParentFilerVm.PostalCode & ", " & GetCountryName(Vm.CurrRecipientVm.ParentFilerVm.CountryCode)
            Else
                postalSuffix = " " & Vm.CurrRecipientVm.ParentFilerVm.PostalCode
            End If

            txtFilerAddressCityStateZip.Text = Vm.CurrRecipientVm.ParentFilerVm.City & ", " &
                                               Vm.CurrRecipientVm.ParentFilerVm.StateOrProvince &
                                               postalSuffix

            If Vm.CurrRecipientVm.ParentFilerVm.Phone Is Nothing Then
                Vm.CurrRecipientVm.ParentFilerVm.Phone = New PhoneNumberVm
            End If

            Vm.CurrRecipientVm.ParentFilerVm.Phone.Number = DtFiler.Rows(0).Item("Phone").ToString
            txtFilerPhone.Text = Vm.CurrRecipientVm.ParentFilerVm.Phone.Number

            Vm.CurrRecipientVm.ParentFilerVm.ContactPerson = DtFiler.Rows(0).Item("CompContactName").ToString
            Vm.CurrRecipientVm.ParentFilerVm.ContactEmail = DtFiler.Rows(0).Item("CompContactEmail").ToString
            ' The filerId column must parse as an integer.
            Vm.CurrRecipientVm.ParentFilerVm.Id = CInt(DtFiler.Rows(0).Item("filerId").ToString)
            ' A last name decides the layout: with one, the label starts with "First Last" and
            ' puts the entity name on the next line; without one, only the entity name is shown.
            If Not String.IsNullOrEmpty(DtFiler.Rows(0).Item("PersNameLast").ToString) Then
                Vm.CurrRecipientVm.ParentFilerVm.PersonNameFirst = DtFiler.Rows(0).Item("PersNameFirst").ToString
                Vm.CurrRecipientVm.ParentFilerVm.PersonNameLast = DtFiler.Rows(0).Item("PersNameLast").ToString
                payerName1 = Vm.CurrRecipientVm.ParentFilerVm.PersonNameFirst &
                             " " & Vm.CurrRecipientVm.ParentFilerVm.PersonNameLast & vbCrLf &
                             Vm.CurrRecipientVm.ParentFilerVm.EntityName1
            Else
                payerName1 = Vm.CurrRecipientVm.ParentFilerVm.EntityName1
            End If
            payerAddress = txtFilerAddressLine1.Text.Trim
            ' The second street line is added only when it has visible text, so the label has no
            ' blank line.
            If Not String.IsNullOrWhiteSpace(txtFilerAddressLine2.Text) Then
                payerAddress = payerAddress & vbCrLf & txtFilerAddressLine2.Text.Trim
            End If

            ' The label lists name, street lines, city line and phone on separate lines, and
            ' clicking it runs Payer_Click.
            lbPayerInfo.Text = payerName1.Trim & vbCrLf &
                               payerAddress & vbCrLf &
                               txtFilerAddressCityStateZip.Text.Trim & vbCrLf &
                               txtFilerPhone.Text.Trim
        End If
    End Sub

    ''' <summary>
    ''' Leaves the payer and tax fields untouched; once cleared, the last name and city line are the
    ''' fields Recipient_Click tests to decide whether to create a new recipient.
    ''' </summary>
    Private Sub ResetOnlyRecipientData()
        txtRecipientNameFirst.Text = String.Empty
        txtRecipientNameMiddleInitial.Text = String.Empty
        txtRecipientNameLast.Text = String.Empty
        txtRecipientNameSuffix.Text = String.Empty
        txtCompanyName.Text = String.Empty
        txtFederalNum.Text = String.Empty
        txtRecipientAddressLine1.Text = String.Empty
        txtRecipientAddressLine2.Text = String.Empty
        txtRecipientAddressCityStateZip.Text = String.Empty
    End Sub

#End Region

End Class
