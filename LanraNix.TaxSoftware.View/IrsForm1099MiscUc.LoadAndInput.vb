' Loads payer (filer) details from the first row of DtFiler into the view model and the payer
' boxes, and builds a multi-line payer summary label. It also wires change tracking, keystroke
' filtering and amount formatting onto the 1099-MISC input controls, and clears those controls for
' a new or a corrected record. The Load handler sets BChange to False and then calls
' SetEventHandlers, so only edits made after that point flip BChange through TextBox_TextChanged
' or CheckBox_CheckedChanged. The reset routines and FillPayerData all work on the shared Vm
' object and these controls.
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.TaxSoftware.ViewModel.BaseIrsFormVm
Imports LanraNix.Utilities
Imports EnumsNS = LanraNix.TaxSoftware.Enums
Imports LanraNix.Utilities.View.WinForms

Partial Public Class IrsForm1099MiscUc
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Declared WithEvents so that Handles clauses can bind to them, such as the KeyPress handler
    ''' below for txtTTOC1 and txtTTOC2.
    ''' </summary>
    Public WithEvents pnlFilingDirect As Panel
    Public WithEvents lbDirectStates As Label
    Public WithEvents txtRents As TextBox
    Public WithEvents txtCropInsuranceProceeds As TextBox
    Public WithEvents txtPmtGrossProceedsToAttorney As TextBox
    Public WithEvents txtSection409ADeferrals As TextBox
    Public WithEvents txtSection409AIncome As TextBox
    Public WithEvents txtFishPurchased As TextBox
    Public WithEvents txtAccountNumber As TextBox
    Public WithEvents txtOvertime As TextBox
    Public WithEvents txtCashTips As TextBox
    Public WithEvents txtTTOC1 As TextBox
    Public WithEvents txtTTOC2 As TextBox
    Public WithEvents lbPayerInfo As Label

    ''' <summary>
    ''' Copies filer row 0 into Vm.CurrRecipientVm.ParentFilerVm and the payer boxes, creating the
    ''' recipient, filer and phone objects on demand; when DtFiler has no rows only the recipient
    ''' may be created and nothing else changes.
    ''' </summary>
    Private Sub FillPayerData()
        If Vm.CurrRecipientVm Is Nothing Then
            Vm.CurrRecipientVm = New RecipientVm
        End If

        If DtFiler.Rows.Count > 0 Then
            If Vm.CurrRecipientVm.ParentFilerVm Is Nothing Then
                Vm.CurrRecipientVm.ParentFilerVm = New FilerVm
            End If

            ' The tax id is stored encrypted in the table, so it is decrypted before it goes into
            ' the view model and the visible box.
            Vm.CurrRecipientVm.ParentFilerVm.TaxId = DataEncryption.Decrypt(DtFiler.Rows(0).Item("TaxId").ToString)
            txtFilerFederalTaxId.Text = Vm.CurrRecipientVm.ParentFilerVm.TaxId

            Vm.CurrRecipientVm.ParentFilerVm.EntityName1 = DtFiler.Rows(0).Item("EntityName1").ToString
            Vm.CurrRecipientVm.ParentFilerVm.AddressLine1 = DtFiler.Rows(0).Item("AddressStreetLine1").ToString
            txtFilerAddressLine1.Text = DtFiler.Rows(0).Item("AddressStreetLine1").ToString

            Vm.CurrRecipientVm.ParentFilerVm.AddressLine2 = DtFiler.Rows(0).Item("AddressStreetLine2").ToString

            txtFilerAddressLine2.Text = DtFiler.Rows(0).Item("AddressStreetLine2").ToString

            Vm.CurrRecipientVm.ParentFilerVm.CountryCode = DtFiler.Rows(0).Item("AddressCountryCode").ToString
            Vm.CurrRecipientVm.ParentFilerVm.City = DtFiler.Rows(0).Item("AddressCity").ToString
            Vm.CurrRecipientVm.ParentFilerVm.StateOrProvince = DtFiler.Rows(0).Item("AddressStateOrProvince").ToString
            Vm.CurrRecipientVm.ParentFilerVm.PostalCode = DtFiler.Rows(0).Item("AddressPostalCode").ToString

            Dim postalString As String

            ' UCase makes the check case-insensitive, so "us" also takes the US branch. For
            ' example, Springfield / IL / 62701 / US gives "Springfield, IL 62701". A non-US code
            ' instead gives "City, ST, 12345, " followed by GetCountryName(code).
            If UCase(Vm.CurrRecipientVm.ParentFilerVm.CountryCode) <> "US" Then
                postalString = ", " & Vm.CurrRecipientVm.ParentFilerVm.PostalCode & ", " & GetCountryName(Vm.CurrRecipientVm.ParentFilerVm.CountryCode)

            Else
                postalString = " " & Vm.CurrRecipientVm.ParentFilerVm.PostalCode
            End If
            txtFilerAddressCityStateZip.Text = Vm.CurrRecipientVm.ParentFilerVm.City & ", " & Vm.CurrRecipientVm.ParentFilerVm.StateOrProvince &
                postalString

            ' Phone is created only if missing, so an existing PhoneNumberVm keeps its other
            ' members and only Number is overwritten.
            If Vm.CurrRecipientVm.ParentFilerVm.Phone Is Nothing Then
                Vm.CurrRecipientVm.ParentFilerVm.Phone = New PhoneNumberVm
            End If
            Vm.CurrRecipientVm.ParentFilerVm.Phone.Number = DtFiler.Rows(0).Item("Phone").ToString

            txtFilerPhone.Text = DtFiler.Rows(0).Item("Phone").ToString

            Vm.CurrRecipientVm.ParentFilerVm.ContactPerson = DtFiler.Rows(0).Item("CompContactName").ToString
            Vm.CurrRecipientVm.ParentFilerVm.ContactEmail = DtFiler.Rows(0).Item("CompContactEmail").ToString
            Vm.CurrRecipientVm.ParentFilerVm.Id = DtFiler.Rows(0).Item("filerId").ToString


            If DtFiler.Rows(0).Item("PersNameLast").ToString <> String.Empty Then
                Vm.CurrRecipientVm.ParentFilerVm.PersonNameFirst = DtFiler.Rows(0).Item("PersNameFirst").ToString
                Vm.CurrRecipientVm.ParentFilerVm.PersonNameLast = DtFiler.Rows(0).Item("PersNameLast").ToString
                payerName1 = Vm.CurrRecipientVm.ParentFilerVm.PersonNameFirst & " " & Vm.CurrRecipientVm.ParentFilerVm.PersonNameLast & vbNewLine & Vm.CurrRecipientVm.ParentFilerVm.EntityName1
            Else
                payerName1 = Vm.CurrRecipientVm.ParentFilerVm.EntityName1
            End If

            payerAddress = txtFilerAddressLine1.Text.Trim
            If Not String.IsNullOrWhiteSpace(txtFilerAddressLine2.Text) Then payerAddress &=
                vbNewLine & txtFilerAddressLine2.Text.Trim
            ' The label stacks name, address, city/state/zip and phone, each trimmed and separated
            ' by vbNewLine.
            lbPayerInfo.Text = payerName1.Trim & vbNewLine & payerAddress & vbNewLine &
                               txtFilerAddressCityStateZip.Text.Trim & vbNewLine & txtFilerPhone.Text.Trim
        End If
    End Sub

    ''' <summary>
    ''' Styling runs first, then BChange is cleared before handlers are attached, so setup does not
    ''' count as a user edit. The notice and state-list labels are filled from NoticeGeneral and
    ''' StateFilingList_MISC.
    ''' </summary>
    Private Sub frm1099MISC_Load(eventSender As Object, eventArgs As EventArgs) Handles MyBase.Load
        Style.ChangeFormColors(Me)
        Style.ChangeControlColors(Me)
        pnlFilingDirect.BackColor = Color.Beige
        BChange = False
        SetEventHandlers()
        lbNotice.Text = NoticeGeneral
        lbDirectStates.Text = StateFilingList_MISC
    End Sub


    ''' <summary>
    ''' Clears every tax input plus the corrected flag, account number, client id label and
    ''' Vm.TransId for a brand-new record. Once SetEventHandlers has run, clearing a non-empty box
    ''' fires TextChanged and sets BChange to True; this routine does not reset BChange.
    ''' </summary>
    Private Sub ResetTaxData()
        ' Assigning False to CheckState converts to 0, which is CheckState.Unchecked.
        chkIsCorrected.CheckState = False
        chkIsVoid.Enabled = False

        chkIsVoid.CheckState = False
        txtAccountNumber.Text = String.Empty

        chkIsFatcaFilingRequirement.CheckState = False
        chkIsSecondTaxIdNotice.CheckState = False
        txtRents.Text = String.Empty
        txtRoyalties.Text = String.Empty
        txtOtherIncome.Text = String.Empty
        txtFederalTaxWithheld.Text = String.Empty
        txtFishingBoatProceeds.Text = String.Empty
        txtPmtMedicalAndHealthCare.Text = String.Empty
        txtPmtSubstituteInLieuOfDivOrInt.Text = String.Empty
        chkHasPayerMadeDirectSalesGt5000.CheckState = False
        txtCropInsuranceProceeds.Text = String.Empty
        txtPmtGrossProceedsToAttorney.Text = String.Empty
        txtFishPurchased.Text = String.Empty
        txtSection409ADeferrals.Text = String.Empty
        txtCashTips.Text = String.Empty
        txtTTOC1.Text = String.Empty
        txtTTOC2.Text = String.Empty
        txtOvertime.Text = String.Empty
        txtSection409AIncome.Text = String.Empty
        txtStateTaxWithheld1.Text = String.Empty
        txtStateTaxWithheld2.Text = String.Empty
        txtStateCode1.Text = String.Empty
        txtStateCode2.Text = String.Empty
        txtStateId1.Text = String.Empty
        txtStateId2.Text = String.Empty
        txtStateIncome1.Text = String.Empty
        txtStateIncome2.Text = String.Empty

        ' The state filing boxes are unchecked and disabled together, so they cannot be ticked
        ' until other code enables them.
        chkStateFiling1.CheckState = CheckState.Unchecked
        chkStateFiling2.CheckState = CheckState.Unchecked
        chkStateFiling1.Enabled = False
        chkStateFiling2.Enabled = False

        lblClientId.Text = String.Empty
        Vm.TransId = String.Empty
    End Sub

    ''' <summary>
    ''' Same clearing as ResetTaxData, but chkIsCorrected, txtAccountNumber, lblClientId and
    ''' Vm.TransId are left intact, so the record identity survives while its amounts are emptied
    ''' for re-entry.
    ''' </summary>
    Private Sub ResetTaxDataForCorrection()
        chkIsVoid.Enabled = False

        chkIsVoid.CheckState = False

        chkIsFatcaFilingRequirement.CheckState = False
        chkIsSecondTaxIdNotice.CheckState = False
        txtRents.Text = String.Empty
        txtRoyalties.Text = String.Empty
        txtOtherIncome.Text = String.Empty
        txtFederalTaxWithheld.Text = String.Empty
        txtFishingBoatProceeds.Text = String.Empty
        txtPmtMedicalAndHealthCare.Text = String.Empty
        txtPmtSubstituteInLieuOfDivOrInt.Text = String.Empty
        chkHasPayerMadeDirectSalesGt5000.CheckState = False
        txtCropInsuranceProceeds.Text = String.Empty
        txtPmtGrossProceedsToAttorney.Text = String.Empty
        txtFishPurchased.Text = String.Empty
        txtSection409ADeferrals.Text = String.Empty
        txtCashTips.Text = String.Empty
        txtTTOC1.Text = String.Empty
        txtTTOC2.Text = String.Empty
        txtOvertime.Text = String.Empty
        txtSection409AIncome.Text = String.Empty
        txtStateTaxWithheld1.Text = String.Empty
        txtStateTaxWithheld2.Text = String.Empty
        txtStateCode1.Text = String.Empty
        txtStateCode2.Text = String.Empty
        txtStateId1.Text = String.Empty
        txtStateId2.Text = String.Empty
        txtStateIncome1.Text = String.Empty
        txtStateIncome2.Text = String.Empty

        chkStateFiling1.CheckState = CheckState.Unchecked
        chkStateFiling2.CheckState = CheckState.Unchecked
        chkStateFiling1.Enabled = False
        chkStateFiling2.Enabled = False

    End Sub


    ''' <summary>
    ''' Opens the instruction file at the application directory\Vm.StrFolder\Vm.F1099MiscInstruction
    ''' through WebApiCall.OpenSite, then puts the cursor back to the default.
    ''' </summary>
    Private Sub lblInstruction_Click(eventSender As Object, eventArgs As EventArgs) Handles lblInstruction.Click
        WebApiCall.OpenSite(My.Application.Info.DirectoryPath & "\" & Vm.StrFolder & "\" & Vm.F1099MiscInstruction)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Shared by all amount boxes and txtTTOC1/txtTTOC2 through SetEventHandlers; any text change
    ''' marks the form as having unsaved edits.
    ''' </summary>
    Private Sub TextBox_TextChanged(sender As Object, e As EventArgs)
        BChange = True
    End Sub

    ''' <summary>
    ''' Shared by the six check boxes wired in SetEventHandlers; chkIsVoid is not among them, so
    ''' toggling it leaves BChange alone.
    ''' </summary>
    Private Sub CheckBox_CheckedChanged(sender As Object, e As EventArgs)
        BChange = True
    End Sub

    ''' <summary>
    ''' Lets through digits, backspace (ASCII 8) and a period, and suppresses the rest. Typing "-"
    ''' or "," is blocked, but commas can still arrive by paste; AmtBox_Leave strips those.
    ''' </summary>
    Private Sub AmtBox_KeyPress(sender As Object, e As KeyPressEventArgs)
        If Not (Char.IsNumber(e.KeyChar) OrElse (Asc(e.KeyChar) = 8) OrElse e.KeyChar = "."c) Then e.Handled = True

    End Sub
    ''' <summary>
    ''' Unlike AmtBox_KeyPress, this also rejects the period, so txtTTOC1 and txtTTOC2 accept whole
    ''' digits and backspace only. Those two boxes get no AmtBox_KeyPress or AmtBox_Leave, so their
    ''' text is never formatted.
    ''' </summary>
    Private Sub IrsForm1099miscUC_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress, txtTTOC1.KeyPress, txtTTOC2.KeyPress
        If Not (Char.IsNumber(e.KeyChar) OrElse (Asc(e.KeyChar) = 8)) Then e.Handled = True


    End Sub

    ''' <summary>
    ''' Strips commas and reformats the box through ValidationList.FormatNumber when focus leaves.
    ''' For example, "1,234.5" becomes "1234.5" before formatting. The Boolean passed is True when
    ''' the record is marked corrected or the box is one of the four state tax/income boxes, and
    ''' False otherwise.
    ''' </summary>
    Private Sub AmtBox_Leave(sender As Object, e As EventArgs)
        Dim s As String
        Dim t As TextBox = sender
        s = t.Text
        ' MaxLength limits only later typing; WinForms does not truncate text already in the box
        ' or text assigned by code, such as the formatted result below.
        t.MaxLength = 16
        s = Replace(s, ",", String.Empty)
        If chkIsCorrected.Checked Then
            t.Text = ValidationList.FormatNumber(s, True)
        Else
            ' sender.name is resolved late-bound at run time, so renaming one of these controls
            ' silently sends it to the False branch.
            If sender.name = "txtStateTaxWithheld1" Then
                t.Text = ValidationList.FormatNumber(s, True)

            ElseIf sender.name = "txtStateTaxWithheld2" Then
                t.Text = ValidationList.FormatNumber(s, True)

            ElseIf sender.name = "txtStateIncome1" Then
                t.Text = ValidationList.FormatNumber(s, True)

            ElseIf sender.name = "txtStateIncome2" Then
                t.Text = ValidationList.FormatNumber(s, True)
            Else
                t.Text = ValidationList.FormatNumber(s, False)

            End If
        End If

    End Sub

    ''' <summary>
    ''' Called from Load; each AddHandler adds a subscription, so each call attaches one more copy
    ''' of every handler below.
    ''' </summary>
    Private Sub SetEventHandlers()
        ' Check boxes feed only the change flag; chkIsVoid and txtAccountNumber get no handlers
        ' here.
        AddHandler chkHasPayerMadeDirectSalesGt5000.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler chkIsFatcaFilingRequirement.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler chkIsSecondTaxIdNotice.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler chkIsCorrected.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler chkStateFiling1.CheckedChanged, AddressOf CheckBox_CheckedChanged
        AddHandler chkStateFiling2.CheckedChanged, AddressOf CheckBox_CheckedChanged

        ' txtStateCode1/2 are absent from this list, so editing a state code does not set BChange.
        AddHandler txtRents.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtRoyalties.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtOtherIncome.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtFederalTaxWithheld.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtFishingBoatProceeds.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtPmtMedicalAndHealthCare.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtPmtSubstituteInLieuOfDivOrInt.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtCropInsuranceProceeds.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtCashTips.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtTTOC1.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtTTOC2.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtOvertime.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtPmtGrossProceedsToAttorney.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtFishPurchased.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtSection409ADeferrals.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtSection409AIncome.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtStateTaxWithheld1.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtStateTaxWithheld2.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtStateIncome1.TextChanged, AddressOf TextBox_TextChanged
        AddHandler txtStateIncome2.TextChanged, AddressOf TextBox_TextChanged

        ' State code boxes get StateBox_Leave; the money boxes get AmtBox_Leave for comma
        ' stripping and formatting.
        AddHandler txtStateCode1.Leave, AddressOf StateBox_Leave
        AddHandler txtStateCode2.Leave, AddressOf StateBox_Leave
        AddHandler txtRents.Leave, AddressOf AmtBox_Leave
        AddHandler txtRoyalties.Leave, AddressOf AmtBox_Leave
        AddHandler txtOtherIncome.Leave, AddressOf AmtBox_Leave
        AddHandler txtFederalTaxWithheld.Leave, AddressOf AmtBox_Leave
        AddHandler txtFishingBoatProceeds.Leave, AddressOf AmtBox_Leave
        AddHandler txtPmtMedicalAndHealthCare.Leave, AddressOf AmtBox_Leave
        AddHandler txtPmtSubstituteInLieuOfDivOrInt.Leave, AddressOf AmtBox_Leave
        AddHandler txtCropInsuranceProceeds.Leave, AddressOf AmtBox_Leave
        AddHandler txtCashTips.Leave, AddressOf AmtBox_Leave
        AddHandler txtOvertime.Leave, AddressOf AmtBox_Leave
        AddHandler txtPmtGrossProceedsToAttorney.Leave, AddressOf AmtBox_Leave
        AddHandler txtFishPurchased.Leave, AddressOf AmtBox_Leave
        AddHandler txtSection409ADeferrals.Leave, AddressOf AmtBox_Leave
        AddHandler txtSection409AIncome.Leave, AddressOf AmtBox_Leave
        AddHandler txtStateTaxWithheld1.Leave, AddressOf AmtBox_Leave
        AddHandler txtStateTaxWithheld2.Leave, AddressOf AmtBox_Leave
        AddHandler txtStateIncome1.Leave, AddressOf AmtBox_Leave
        AddHandler txtStateIncome2.Leave, AddressOf AmtBox_Leave

        ' This is the same set of boxes as the Leave list above, so each box that is formatted on
        ' leave also filters keystrokes to digits, backspace and a period.
        AddHandler txtRents.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtRoyalties.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtOtherIncome.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtFederalTaxWithheld.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtFishingBoatProceeds.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtPmtMedicalAndHealthCare.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtPmtSubstituteInLieuOfDivOrInt.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtCropInsuranceProceeds.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtCashTips.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtOvertime.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtPmtGrossProceedsToAttorney.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtFishPurchased.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtSection409ADeferrals.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtSection409AIncome.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtStateTaxWithheld1.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtStateTaxWithheld2.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtStateIncome1.KeyPress, AddressOf AmtBox_KeyPress
        AddHandler txtStateIncome2.KeyPress, AddressOf AmtBox_KeyPress
    End Sub

End Class
