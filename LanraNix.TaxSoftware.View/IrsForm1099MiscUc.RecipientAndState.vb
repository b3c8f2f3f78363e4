' Part of the 1099-MISC entry control: it copies the first row of DtTax into the form's controls,
' clears the payer and recipient fields, and handles clicks that open the Filer dialog to add or
' edit a recipient or payer. After those dialogs, Vm reloads payer and recipient data before
' FillData runs, and the parent DataList's grids are rebuilt and a row is selected again. The
' state code and state ID boxes look up the payer's state list through StateCodeVm, using
' _payerId, to fill in or check the state ID. EnabledStateDirect runs after each of these changes
' and decides which of the two state filing boxes can be ticked.
#Region " Imports "

Option Explicit On
Option Infer Off
Option Strict On

Imports System.ComponentModel
Imports System.IO
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.TaxSoftware.ViewModel.BaseIrsFormVm
Imports LanraNix.Utilities
Imports LanraNix.Utilities.CommonUtil
Imports LanraNix.Utilities.Drawing
Imports LanraNix.Utilities.View.WinForms

#End Region

Partial Public Class IrsForm1099MiscUc
    Inherits UserControl

    ''' <summary>
    ''' Fills the tax data.
    ''' </summary>
    Private Sub FillTaxData()

        ' Only row 0 of DtTax is read. With no rows, every tax control keeps its current value,
        ' chkIsVoid is left as it was, and only the year box is set.
        If (DtTax.Rows.Count > 0) Then
            chkIsVoid.Enabled = True

            'Section A

            chkIsCorrected.CheckState = If(CBool(DtTax.Rows(0)("IsCorrected")), CheckState.Checked, CheckState.Unchecked)
            txtAccountNumber.Text = DtTax.Rows(0)("AccountNumber").ToString.Trim
            chkIsFatcaFilingRequirement.CheckState = If(CBool(DtTax.Rows(0)("IsFATCA")), CheckState.Checked, CheckState.Unchecked)
            chkIsSecondTaxIdNotice.CheckState = If(CBool(DtTax.Rows(0)("IsSecondTaxIdNoted")), CheckState.Checked, CheckState.Unchecked)

            'Section B
            'decimals - amt
            txtRents.Text = GetNumEmpty(DtTax.Rows(0)("AmtRent").ToString)
            txtRoyalties.Text = GetNumEmpty(DtTax.Rows(0)("AmtRoyalties").ToString)
            txtOtherIncome.Text = GetNumEmpty(DtTax.Rows(0)("AmtOtherIncome").ToString)
            txtFederalTaxWithheld.Text = GetNumEmpty(DtTax.Rows(0)("AmtFederalIncomeTaxWithheld").ToString)
            txtFishingBoatProceeds.Text = GetNumEmpty(DtTax.Rows(0)("AmtFishingBoatProceeds").ToString)
            txtPmtMedicalAndHealthCare.Text = GetNumEmpty(DtTax.Rows(0)("AmtMedicalPayments").ToString)
            txtFishPurchased.Text = GetNumEmpty(DtTax.Rows(0)("AmtFishPurchased").ToString)
            txtPmtSubstituteInLieuOfDivOrInt.Text = GetNumEmpty(DtTax.Rows(0)("AmtSubstitutePayInLieuDivOrInt").ToString)
            chkHasPayerMadeDirectSalesGt5000.CheckState = If(CBool(DtTax.Rows(0)("IsSoldResaleProducts5000Plus")), CheckState.Checked, CheckState.Unchecked)
            txtCropInsuranceProceeds.Text = GetNumEmpty(DtTax.Rows(0)("AmtCropInsuranceProceeds").ToString)
            txtPmtGrossProceedsToAttorney.Text = GetNumEmpty(DtTax.Rows(0)("AmtGrossProceedsPaidAttorney").ToString)
            txtCashTips.Text = GetNumEmpty(DtTax.Rows(0)("AmtCashTips").ToString)
            'textboxes
            txtTTOC1.Text = DtTax.Rows(0)("TTOC1").ToString()
            txtTTOC2.Text = DtTax.Rows(0)("TTOC2").ToString()
            txtOvertime.Text = GetNumEmpty(DtTax.Rows(0)("AmtOverTime").ToString)
            txtSection409ADeferrals.Text = GetNumEmpty(DtTax.Rows(0)("AmtSection409ADeferrals").ToString)
            txtSection409AIncome.Text = GetNumEmpty(DtTax.Rows(0)("AmtSection409AIncome").ToString)

            'Section C
            txtStateTaxWithheld1.Text = GetNumEmpty(DtTax.Rows(0)("AmtTaxWithheldState01").ToString)
            txtStateTaxWithheld2.Text = GetNumEmpty(DtTax.Rows(0)("AmtTaxWithheldState02").ToString)
            ' State codes are upper-cased for display, while the payer state IDs are trimmed
            ' instead.
            txtStateCode1.Text = DtTax.Rows(0)("StateCode01").ToString.ToUpper
            txtStateCode2.Text = DtTax.Rows(0)("StateCode02").ToString.ToUpper
            txtStateId1.Text = DtTax.Rows(0)("PayerStateCode01").ToString.Trim
            txtStateId2.Text = DtTax.Rows(0)("PayerStateCode02").ToString.Trim
            txtStateIncome1.Text = GetNumEmpty(DtTax.Rows(0)("AmtIncomeState01").ToString)
            txtStateIncome2.Text = GetNumEmpty(DtTax.Rows(0)("AmtIncomeState02").ToString)
            chkStateFiling1.CheckState = If(CBool(DtTax.Rows(0)("IsStateFiling1")), CheckState.Checked, CheckState.Unchecked)
            chkStateFiling2.CheckState = If(CBool(DtTax.Rows(0)("IsStateFiling2")), CheckState.Checked, CheckState.Unchecked)

            ' ClientId fills both the label and Vm.TransId. A non-empty TransId is what
            ' Recipient_Click and chkIsCorrected_Click test to choose their branch.
            lblClientId.Text = DtTax.Rows(0)("ClientId").ToString
            ' RecipientId is converted from its string form with CInt, so the column must hold
            ' numeric text.
            Vm.RecipientId = CInt(DtTax.Rows(0)("RecipientId").ToString)
            Vm.TransId = DtTax.Rows(0)("ClientId").ToString
            ' Runs last so the state filing boxes follow the state codes and the corrected flag
            ' that were just loaded.
            EnabledStateDirect()

        End If

        ' Set outside the If, so the software's tax year is shown even when DtTax is empty.
        txtYear.Text = BaseVm.SoftwareTaxYear.ToString
    End Sub

    ''' <summary>
    ''' Resets the payer and recipient data.
    ''' </summary>
    Private Sub ResetPayerAndRecipientData()
        ' Clears the payer block, including the payer info label's text and its background colour.
        txtFilerFederalTaxId.Text = String.Empty
        txtFilerEntityName1.Text = String.Empty
        txtFilerEntityName2.Text = String.Empty
        txtFilerAddressLine1.Text = String.Empty
        txtFilerAddressLine2.Text = String.Empty
        txtFilerAddressCityStateZip.Text = String.Empty
        txtFilerPhone.Text = String.Empty
        lbPayerInfo.Text = String.Empty
        lbPayerInfo.BackColor = Color.Transparent

        txtCompanyName.Text = String.Empty
        txtRecipientAddressLine1.Text = String.Empty
        txtRecipientAddressLine2.Text = String.Empty
        txtRecipientTaxId.Text = String.Empty
        txtRecipientNameFirst.Text = String.Empty
        txtRecipientNameMiddleInitial.Text = String.Empty
        txtRecipientNameLast.Text = String.Empty
        txtRecipientNameSuffix.Text = String.Empty
        txtRecipientAddressLine2.Text = String.Empty
        txtRecipientAddressCityStateCountryPostalCode.Text = String.Empty
        lbId.Text = String.Empty

        ' The year is cleared here as well, so it stays empty until FillTaxData runs again.
        txtYear.Text = String.Empty
    End Sub

    ''' <summary>
    ''' Reset Only recipient data
    ''' </summary>
    Private Sub ResetOnlyRecipientData()
        ' Clears only recipient identity and address fields; the payer block and the year keep
        ' their values.
        txtRecipientTaxId.Text = String.Empty
        txtRecipientNameFirst.Text = String.Empty
        txtRecipientNameMiddleInitial.Text = String.Empty
        txtRecipientNameLast.Text = String.Empty
        txtRecipientNameSuffix.Text = String.Empty
        txtCompanyName.Text = String.Empty
        txtRecipientAddressLine1.Text = String.Empty
        txtRecipientAddressLine2.Text = String.Empty
        txtRecipientAddressCityStateCountryPostalCode.Text = String.Empty
        lbId.Text = String.Empty
        txtCompanyName.Text = String.Empty
    End Sub
    
    ''' <summary>
    ''' Resets the without recipient.
    ''' </summary>
    Public Sub ResetWithoutRecipient()
        ' The control is disabled before the fields are cleared and stays disabled afterwards.
        Enabled = False
        'must disable ChangeIsCorrected event for reset

        ResetPayerAndRecipientData()
        ResetTaxData()
        ' BChange is set to False only after both resets have run.
        BChange = False
        txtYear.Text = String.Empty
    End Sub

#Region " Data Entry Events "

    ''' <summary>
    ''' Handles the Click event of the Recipient control.
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="EventArgs"/> instance containing the event data.</param>
    Private Sub Recipient_Click(sender As Object, e As EventArgs) Handles txtRecipientAddressCityStateCountryPostalCode.Click, txtRecipientAddressLine2.Click, txtRecipientAddressLine1.Click, txtRecipientTaxId.Click, txtRecipientNameSuffix.Click, txtRecipientNameLast.Click, txtRecipientNameFirst.Click, txtRecipientNameMiddleInitial.Click, txtCompanyName.Click
        ' The parent form must be a DataList. TryCast yields Nothing otherwise, and the grid
        ' access below would then fail.
        Dim mainForm As DataList = TryCast(ParentForm, DataList)
       
        ' Saves the current row of the grid that holds this form: the ready grid when TransId is
        ' set, the not-ready grid otherwise. It uses 0 when that grid has no current cell.
        If Not String.IsNullOrEmpty(Vm.TransId) Then
            ' The row is found again by the form's ids after the editor closes.
            _readyRowIndex = If(mainForm.dgvRecipFormsReadyForFiling.CurrentCell Is Nothing, 0, mainForm.dgvRecipFormsReadyForFiling.CurrentCell.RowIndex)
        Else
            _notReadyRowIndex = If(mainForm.dgvRecipFormsNotReadyForFiling.CurrentCell Is Nothing, 0, mainForm.dgvRecipFormsNotReadyForFiling.CurrentCell.RowIndex)

        End If

        ' No last name and no company name means no recipient is loaded, so the add path runs.
        If String.IsNullOrEmpty(txtRecipientNameLast.Text) AndAlso String.IsNullOrEmpty(txtCompanyName.Text) Then
            'Add recipient

            Dim recipientForm As New Filer(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm, Nothing, Filer.EntityTypeEnum.F1099Recipient) With {.CheckSave = "save", .StartPosition = FormStartPosition.CenterParent}

            ' The add dialog is opened with CheckSave set to "save".
            Dim answer As DialogResult = recipientForm.ShowDialog()

            ' On any result other than Cancel, the parent's recipient list is rebuilt and this
            ' control is cleared and disabled.
            If answer <> DialogResult.Cancel Then
                TryCast(ParentForm, DataList).CollectingRecipients()
                ResetPayerAndRecipientData()
                Enabled = False
            End If

            ' The same dialog object is then switched to "return" and SaveData is called. An empty
            ' message list is taken as success and leads to loading a recipient.
            recipientForm.CheckSave = "return"
            Dim lMessagesEntity As List(Of String) = recipientForm.SaveData
            If lMessagesEntity.Count = 0 Then
                Dim recipientIdValue As Object
                mainForm.CollectingRecipients()

                ' On success, row 0 of the not-ready grid is selected, and its column-0 value
                ' becomes RecipientId. That recipient is then reloaded for the parent's selected
                ' filer. If the grid is empty, the handler leaves without loading anything.
                If mainForm.dgvRecipFormsNotReadyForFiling.Rows.Count > 0 Then
                    mainForm.dgvRecipFormsNotReadyForFiling.Rows(0).Selected = True
                    recipientIdValue = mainForm.dgvRecipFormsNotReadyForFiling.SelectedRows(0).Cells(0).Value
                    Vm.RecipientId = CInt(mainForm.dgvRecipFormsNotReadyForFiling.SelectedRows(0).Cells(0).Value)
                    ' The current cell is moved to column 1 of row 0 so that it matches the
                    ' selected row.
                    mainForm.dgvRecipFormsNotReadyForFiling.CurrentCell = mainForm.dgvRecipFormsNotReadyForFiling(1, 0)
                    Vm.RetrieveRecipientData(CInt(recipientIdValue), mainForm.SelectedFiler.Id)
                    FillData()
                Else
                    Exit Sub
                End If

            End If

        Else
            'Update recipient
            Dim currentRecipient As New RecipientVm(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm, Vm.RecipientId)
            Dim recipientForm As New Filer(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm, currentRecipient, Filer.EntityTypeEnum.F1099Recipient)

            recipientForm.ShowDialog()

            ' Payer data is loaded before recipient data, then the controls are filled, and only
            ' after that are the parent's grids rebuilt.
            Vm.RetrievePayerData(Vm.CurrRecipientVm.ParentFilerVm.Id)
            Vm.RetrieveRecipientData(Vm.CurrRecipientVm.Id, Vm.CurrRecipientVm.ParentFilerVm.Id)
            FillData()
            mainForm.CollectingRecipients()

            If Not String.IsNullOrEmpty(Vm.TransId) Then
                Dim recipientIdValue As Object

                ' The new name can move the form's row, and the filing method shown can leave it
                ' out, so the row is found by the form's recipient and ClientId. The recipient is
                ' reloaded by the id in column 0 of that row.
                _readyRowIndex = mainForm.ReadyRowIndex(Vm.RecipientId, Vm.TransId)
                ' A negative result means no ready row matches the recipient and ClientId. The
                ' control then keeps the freshly reloaded data and no row is selected.
                If _readyRowIndex < 0 Then Exit Sub
                mainForm.dgvRecipFormsReadyForFiling.Rows(_readyRowIndex).Selected = True
                mainForm.dgvRecipFormsReadyForFiling.CurrentCell = mainForm.dgvRecipFormsReadyForFiling(1, _readyRowIndex)

                recipientIdValue = mainForm.dgvRecipFormsReadyForFiling.SelectedRows(0).Cells(0).Value
                Vm.RecipientId = CInt(mainForm.dgvRecipFormsReadyForFiling.SelectedRows(0).Cells(0).Value)
                Vm.RetrieveRecipientData(CInt(recipientIdValue), mainForm.SelectedFiler.Id)
                FillData()

            Else
                ' Reuses the index saved when the handler started. After CollectingRecipients has
                ' rebuilt the grid, that row must still exist.
                mainForm.dgvRecipFormsNotReadyForFiling.Rows(_notReadyRowIndex).Selected = True
            End If


        End If
    End Sub


    ''' <summary>
    ''' Handles the Click event of the Payer control.
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="EventArgs"/> instance containing the event data.</param>
    Private Sub Payer_Click(sender As Object, e As EventArgs) Handles lbPayerInfo.Click, txtFilerEntityName1.Click, txtFilerEntityName2.Click, txtFilerFederalTaxId.Click, txtFilerPhone.Click, txtFilerAddressCityStateZip.Click, txtFilerAddressLine2.Click, txtFilerAddressLine1.Click
        ' A new FilerVm is built from the current recipient's parent filer id, so the payer dialog
        ' reads the stored payer rather than the one held in Vm.
        Dim currPayerVm As FilerVm = New FilerVm(_currMdiHostVm, Vm.CurrRecipientVm.ParentFilerVm.Id, String.Empty)
        Dim frm As New Filer(_currMdiHostVm, currPayerVm, Nothing, Filer.EntityTypeEnum.FFiler)
        ' Both combo boxes are bound to enum descriptions as Key/Value pairs before GetData is
        ' called on the dialog.
        frm.cboKindOfPayer.DataSource = EnumUtil.GetListEnumDescriptions(Of KindOfPayerEnum)()
        frm.cboKindOfPayer.DisplayMember = "Value"
        frm.cboKindOfPayer.ValueMember = "Key"


        frm.cboKindOfEmployer.DataSource = EnumUtil.GetListEnumDescriptions(Of KindOfEmployerEnum)()
        frm.cboKindOfEmployer.DisplayMember = "Value"
        frm.cboKindOfEmployer.ValueMember = "Key"

        frm.GetData()
        frm.StartPosition = FormStartPosition.CenterParent

        ' The dialog is modal with this control as its owner, and its result is not checked.
        frm.ShowDialog(Me)


        ' This test looks at the first name and the company name. When both are empty, a new view
        ' model is set up for the filer; otherwise payer and recipient are reloaded and the
        ' controls filled.
        If String.IsNullOrEmpty(txtRecipientNameFirst.Text) AndAlso String.IsNullOrEmpty(txtCompanyName.Text) Then
            
            SetNewViewModelByBtn(Vm.CurrRecipientVm.ParentFilerVm.Id)
        Else
            
            Vm.RetrievePayerData(Vm.CurrRecipientVm.ParentFilerVm.Id)
            Vm.RetrieveRecipientData(Vm.CurrRecipientVm.Id, Vm.CurrRecipientVm.ParentFilerVm.Id)
            FillData()
        End If


    End Sub

    ''' <summary>
    ''' Handles the CheckedChanged event of the chkIsVoid control.
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="EventArgs"/> instance containing the event data.</param>
    Private Sub chkIsVoid_CheckedChanged(sender As Object, e As EventArgs) Handles chkIsVoid.CheckedChanged

        ' Only ticking the box does anything. When CanDelete refuses, the box is unticked again;
        ' that raises this event a second time, but with Checked False it does nothing.
        If chkIsVoid.Checked Then
            'is this recipient is void?
            If Not CanDelete() Then
                chkIsVoid.CheckState = CheckState.Unchecked
                Exit Sub
            Else
                Delete()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Runs on every key release. The filing box is unticked first, and a match in the payer's
    ''' state list replaces the state ID with the stored StateID even if one was already typed. When
    ''' nothing matches, the typed ID is left as it is.
    ''' </summary>
    Private Sub txtStateCode2_KeyUp(sender As Object, e As KeyEventArgs) Handles txtStateCode2.KeyUp

        chkStateFiling2.CheckState = CheckState.Unchecked
        Dim currentState As New StateCodeVm()

        ' The lookup runs twice when it matches: once to test the row count and once to read the
        ' row.
        If currentState.GetStateByStateCode(txtStateCode2.Text, _payerId).Rows.Count > 0 Then

            txtStateId2.Text = currentState.GetStateByStateCode(txtStateCode2.Text, _payerId).Rows(0)("StateID").ToString.Trim

        End If
        EnabledStateDirect()
    End Sub

    ''' <summary>
    ''' Same steps as for the second state: untick, look up, overwrite the ID on a match, then
    ''' recompute which filing boxes are enabled.
    ''' </summary>
    Private Sub txtStateCode1_KeyUp(sender As Object, e As KeyEventArgs) Handles txtStateCode1.KeyUp

        chkStateFiling1.CheckState = CheckState.Unchecked


        Dim currentState As New StateCodeVm()

        If currentState.GetStateByStateCode(txtStateCode1.Text, _payerId).Rows.Count > 0 Then

            txtStateId1.Text = currentState.GetStateByStateCode(txtStateCode1.Text, _payerId).Rows(0)("StateID").ToString.Trim

        End If

        EnabledStateDirect()

    End Sub

    ''' <summary>
    ''' Handles the Click event of the chkIsCorrected control.
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="EventArgs"/> instance containing the event data.</param>
    '' adding the handler here since we are adding it in another parital file which will not understand the designer logic and so would not otherwise wire up the click handler.
    Private Sub chkIsCorrected_Click(sender As Object, e As EventArgs) Handles chkIsCorrected.Click
        ' Ticking first resets the tax data for a correction and then shows CorrectMessage.
        ' Unticking reloads the tax values from DtTax only when TransId is set; otherwise the
        ' controls keep their current values.
        If chkIsCorrected.Checked Then

            ResetTaxDataForCorrection()

            Dim correctMessage As New CorrectMessage()
            correctMessage.ShowDialog(Me)

        Else
            If Not String.IsNullOrEmpty(Vm.TransId) Then

                FillTaxData()

            End If

            chkIsCorrected.Checked = False

        End If

        ' Called on both branches so the state filing boxes follow the new corrected state.
        EnabledStateDirect()

    End Sub

#End Region

    Private Sub txtStateCode1_Leave(sender As Object, e As EventArgs) Handles txtStateCode1.Leave
        ' A blank code clears the ID and returns before EnabledStateDirect is called.
        If txtStateCode1.Text.Trim = "" Then
            txtStateId1.Text = String.Empty
            Return
        End If
        Dim currentState As New StateCodeVm()
        ' An unknown code shows a message and clears both boxes. It then opens the StateId form
        ' for this payer, using the payer's federal tax id from the form.
        If currentState.GetStateByStateCode(txtStateCode1.Text, _payerId).Rows.Count = 0 Then

            MsgBox("Please create State Id list for this payer in the State ID form.", MsgBoxStyle.Information, "State ID List")
            txtStateCode1.Text = ""
            txtStateId1.Text = ""

            Dim formState As New StateId(_payerId, txtFilerFederalTaxId.Text)
            formState.ShowDialog(Me)
        End If

        ' When the code was not found, the box has just been cleared, so this lookup uses the
        ' empty text. Unlike KeyUp, a match here fills the ID only when it is blank.
        If currentState.GetStateByStateCode(txtStateCode1.Text, _payerId).Rows.Count > 0 Then

            If txtStateId1.Text.Trim = "" Then
                txtStateId1.Text = currentState.GetStateByStateCode(txtStateCode1.Text, _payerId).Rows(0)("StateID").ToString.Trim

            End If
        End If
        EnabledStateDirect()
    End Sub

    ''' <summary>
    ''' Only warns. A mismatching ID is kept as typed. The typed ID is trimmed and upper-cased
    ''' before the comparison, while the stored StateID is only trimmed. Nothing is checked when the
    ''' state code has no entry.
    ''' </summary>
    Private Sub txtStateId1_Leave(sender As Object, e As EventArgs) Handles txtStateId1.Leave

        Dim currentState As New StateCodeVm()

        If currentState.GetStateByStateCode(txtStateCode1.Text, _payerId).Rows.Count > 0 Then
            If (txtStateId1.Text.Trim <> "") And (txtStateId1.Text.Trim.ToUpper <> currentState.GetStateByStateCode(txtStateCode1.Text, _payerId).Rows(0)("StateID").ToString.Trim) Then
                MsgBox("Please use the same State ID for this state.", MsgBoxStyle.Exclamation, "State ID")
            End If
        End If



    End Sub

    ''' <summary>
    ''' Same rules as for the first state code: blank clears the ID, an unknown code opens the
    ''' StateId form, and a match fills only a blank ID.
    ''' </summary>
    Private Sub txtStateCode2_Leave(sender As Object, e As EventArgs) Handles txtStateCode2.Leave

        If txtStateCode2.Text.Trim = "" Then
            txtStateId2.Text = String.Empty
            Return
        End If


        Dim currentState As New StateCodeVm()
        If currentState.GetStateByStateCode(txtStateCode2.Text, _payerId).Rows.Count = 0 Then

            MsgBox("Please create State Id list for this payer in the State ID form.", MsgBoxStyle.Information, "State ID List")
            txtStateCode2.Text = ""
            txtStateId2.Text = ""

            Dim formState As New StateId(_payerId, txtFilerFederalTaxId.Text)
            formState.ShowDialog(Me)
        End If

        If currentState.GetStateByStateCode(txtStateCode2.Text, _payerId).Rows.Count > 0 Then

            If txtStateId2.Text.Trim = "" Then
                txtStateId2.Text = currentState.GetStateByStateCode(txtStateCode2.Text, _payerId).Rows(0)("StateID").ToString.Trim

            End If
        End If
        EnabledStateDirect()
    End Sub

    ''' <summary>
    ''' Unlike the first state's check, this one runs the lookup only when the second state code box
    ''' is not empty.
    ''' </summary>
    Private Sub txtStateId2_Leave(sender As Object, e As EventArgs) Handles txtStateId2.Leave

        If txtStateCode2.Text <> String.Empty Then
            Dim currentState As New StateCodeVm()

            If currentState.GetStateByStateCode(txtStateCode2.Text, _payerId).Rows.Count > 0 Then
                If (txtStateId2.Text.Trim <> "") And (txtStateId2.Text.Trim.ToUpper <> currentState.GetStateByStateCode(txtStateCode2.Text, _payerId).Rows(0)("StateID").ToString.Trim) Then
                    MsgBox("Please use the same State ID for this state.", MsgBoxStyle.Exclamation, "State ID")
                End If
            End If
        End If


    End Sub


    ''' <summary>
    ''' There is no validation onAccountNumberLeave, need to trim all spaces.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub txtAccountNumber_Leave(sender As Object, e As EventArgs) Handles txtAccountNumber.Leave
        ' Trimming is the only change made to the account number; no other validation happens
        ' here.
        If Not String.IsNullOrEmpty(txtAccountNumber.Text) Then
            txtAccountNumber.Text = txtAccountNumber.Text.Trim
        End If
    End Sub


    ''' <summary>
    ''' When the form is marked corrected, both state filing boxes are unticked and disabled.
    ''' Otherwise each box is enabled only if StateFilingDirectMISC accepts its upper-cased state
    ''' code. In that branch a box that gets disabled keeps its ticked state, because only the
    ''' corrected branch unticks them.
    ''' </summary>
    Private Sub EnabledStateDirect()

        If chkIsCorrected.CheckState = CheckState.Checked Then
            chkStateFiling1.CheckState = CheckState.Unchecked
            chkStateFiling2.CheckState = CheckState.Unchecked
            chkStateFiling1.Enabled = False
            chkStateFiling2.Enabled = False
        Else
            Dim ifrv As New FilerAndRecipientValidator()
            If ifrv.StateFilingDirectMISC(UCase(txtStateCode1.Text)) Then
                chkStateFiling1.Enabled = True
            Else
                chkStateFiling1.Enabled = False
            End If

            If ifrv.StateFilingDirectMISC(UCase(txtStateCode2.Text)) Then
                chkStateFiling2.Enabled = True
            Else
                chkStateFiling2.Enabled = False
            End If

        End If

    End Sub
End Class
