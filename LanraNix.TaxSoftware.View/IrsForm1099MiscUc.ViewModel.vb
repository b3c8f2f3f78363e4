' A Windows Forms user control for a 1099-MISC record. It loads payer, recipient and tax data into
' an IrsForm1099MiscVm, copies the edited fields back into it, and validates before saving. It can
' also delete the record and disable itself afterwards. BChange is the shared unsaved-edits flag,
' cleared after every load, delete and clean save. Call SetNewViewModel or SetViewModel first, so
' that _payerId and the view model hold the current filer before Save or Delete runs.
Imports System.Collections.Generic
Imports LanraNix.TaxSoftware.ViewModel

Partial Public Class IrsForm1099MiscUc
    Inherits System.Windows.Forms.UserControl

    Public WithEvents Label43 As Label
    Public WithEvents Label44 As Label
    Public WithEvents Label22 As Label
    Public WithEvents txtYear As TextBox
    Public WithEvents Label47 As Label
    Public WithEvents Label34 As Label
    Public WithEvents Label19 As Label
    Public WithEvents Label23 As Label
    Public WithEvents Label36 As Label
    Public WithEvents Label55 As Label
    Public WithEvents Label62 As Label
    Public WithEvents Label63 As Label
    Public WithEvents Label56 As Label
    Public WithEvents Label64 As Label
    Public WithEvents Label58 As Label

    ''' <summary>
    ''' BChange is cleared after the designer controls exist, so a freshly built control reports no
    ''' pending edits through Changes.
    ''' </summary>
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        BChange = False
    End Sub

    Public Property CurrentMdiHostVm() As MdiHostVm
        Get
            Return _currMdiHostVm
        End Get
        Set
            _currMdiHostVm = Value
        End Set
    End Property

    ''' <summary>
    ''' Uppercases the text of whichever TextBox raised the event when focus leaves it, for example
    ''' "ca" becomes "CA". The cast throws if the sender is not a TextBox.
    ''' </summary>
    Private Sub StateBox_Leave(ByVal sender As Object,
                             ByVal e As EventArgs)
        Dim txtbox As TextBox = CType(sender, TextBox)
        txtbox.Text = UCase(txtbox.Text)
    End Sub

    ''' <summary>
    ''' The view model deletes first, and then the parent DataList reloads its recipients, so the
    ''' list no longer shows the removed record. The fields are then cleared, and the control and
    ''' the Save button are disabled until a SetNewViewModel or SetViewModel call enables the
    ''' control again.
    ''' </summary>
    Public Sub Delete()
        Dim dl As DataList = TryCast(ParentForm, DataList)
        Vm.Delete()
        dl.CollectingRecipients()
        ResetTaxData()
        ResetPayerAndRecipientData()
        BChange = False
        dl.IrsForm1099MiscUc1.Enabled = False
        dl.btnSave.Enabled = False
        Enabled = False
        BChange = False
    End Sub

    ''' <summary>
    ''' Reports the BChange flag, so callers can ask whether there are unsaved edits.
    ''' </summary>
    Public Function Changes() As Boolean
        If BChange Then
            Changes = True
        Else
            Changes = False
        End If
    End Function

    ''' <summary>
    ''' Public, so code outside this class can set or clear it directly.
    ''' </summary>
    Public BChange As Boolean = False

    ''' <summary>
    ''' Save returns Nothing when both the recipient last name and the company name are empty. If
    ''' either is filled in, for example a company name with no last name, the check passes.
    ''' </summary>
    Public Function Save() As Dictionary(Of String, String)
        If String.IsNullOrEmpty(txtRecipientNameLast.Text) AndAlso
            String.IsNullOrEmpty(txtCompanyName.Text) Then

            MsgBox("Please select a recipient first.", MsgBoxStyle.Information, "1099-MISC")
            BChange = False
            Return Nothing
        End If
        Dim errors As Dictionary(Of String, String)

        ' Must run before validation, because the validator reads the view model and not the
        ' controls.
        CopyViewToVm()

        Dim val1099 As New Validator1099Misc()
        ' A non-empty error dictionary returns at once, so nothing is written and BChange keeps
        ' its value.
        errors = val1099.Valid(Vm)
        If errors.Count > 0 Then
            Return errors
        Else
            If errors.Count = 0 Then
                errors = Vm.UpdateTaxData()
                ' Cleared after the UpdateTaxData call only when it returns no errors.
                If errors Is Nothing OrElse errors.Count = 0 Then
                    BChange = False
                End If
            End If
            Return errors
        End If
    End Function

    ''' <summary>
    ''' Loads payer and recipient data but no tax amounts, so the amount fields stay reset; only
    ''' FillData runs. Neither ByRef argument is reassigned here.
    ''' </summary>
    Public Sub SetNewViewModel(ByRef currentRecipient As Int32, ByRef filer As Int32)
        Vm.RetrievePayerData(filer)
        Vm.RetrieveRecipientData(currentRecipient, filer)
        ResetTaxData()
        FillData()
        ' Kept so that CopyViewToVm can stamp the filer id onto the view model at save time.
        _payerId = filer
        BChange = False
        Enabled = True
    End Sub

    ''' <summary>
    ''' Unlike SetNewViewModel, this also fetches the existing tax data for the recipient, filer and
    ''' transaction, and fills the amount fields after the reset.
    ''' </summary>
    Public Sub SetViewModel(ByRef currentRecipient As Int32, ByRef filer As Int32, ByRef trans As String)
        Vm.RetrievePayerData(filer)
        Vm.RetrieveTaxData(currentRecipient, filer, trans)
        ResetTaxData()
        FillData()
        FillTaxData()
        _payerId = filer
        BChange = False
        Enabled = True
    End Sub

    Public Vm As IrsForm1099MiscVm = New IrsForm1099MiscVm(_currentRecipientVm)

    Private Sub CopyViewToVm()
        Vm.CurrFilerId = _payerId

        Vm.HasPayerMadeDirectSalesGt5000 = chkHasPayerMadeDirectSalesGt5000.CheckState
        Vm.IsCorrected = chkIsCorrected.CheckState
        Vm.IsFatcaFilingRequirement = chkIsFatcaFilingRequirement.CheckState
        Vm.IsSecondTaxIdNotice = chkIsSecondTaxIdNotice.CheckState
        Vm.IsStateFiling1 = chkStateFiling1.CheckState
        Vm.IsStateFiling2 = chkStateFiling2.CheckState

        Vm.TransId = lblClientId.Text
        ' When the id label is empty, RecipientId keeps whatever value the view model already
        ' holds.
        If Not String.IsNullOrEmpty(lbId.Text) Then _
            Vm.RecipientId = CInt(lbId.Text)
        ' Only the account number is both uppercased and trimmed. State IDs are uppercased but not
        ' trimmed, and state codes are copied exactly as typed.
        Vm.AccountNumber = txtAccountNumber.Text.ToUpper.Trim()
        ' Rents, Royalties and OtherIncome are copied through TrimCommaSeparator like the other amounts.
        Vm.Rents = ValidationList.TrimCommaSeparator(txtRents.Text)
        Vm.Royalties = ValidationList.TrimCommaSeparator(txtRoyalties.Text)
        Vm.OtherIncome = ValidationList.TrimCommaSeparator(txtOtherIncome.Text)
        Vm.CropInsuranceProceeds = ValidationList.TrimCommaSeparator(txtCropInsuranceProceeds.Text)
        Vm.FederalTaxWithheld = ValidationList.TrimCommaSeparator(txtFederalTaxWithheld.Text)
        Vm.FishingBoatProceeds = ValidationList.TrimCommaSeparator(txtFishingBoatProceeds.Text)
        Vm.PmtGrossProceedsToAttorney = ValidationList.TrimCommaSeparator(txtPmtGrossProceedsToAttorney.Text)
        Vm.FishPurchased = ValidationList.TrimCommaSeparator(txtFishPurchased.Text)
        Vm.PmtMedicalAndHealthCare = ValidationList.TrimCommaSeparator(txtPmtMedicalAndHealthCare.Text)
        Vm.PmtSubstituteInLieuOfDivOrInt = ValidationList.TrimCommaSeparator(txtPmtSubstituteInLieuOfDivOrInt.Text)
        Vm.Section409ADeferrals = ValidationList.TrimCommaSeparator(txtSection409ADeferrals.Text)
        Vm.Section409AIncome = ValidationList.TrimCommaSeparator(txtSection409AIncome.Text)
        Vm.CashTips = ValidationList.TrimCommaSeparator(txtCashTips.Text)
        Vm.TTOC1 = ValidationList.TrimCommaSeparator(txtTTOC1.Text)
        Vm.TTOC2 = ValidationList.TrimCommaSeparator(txtTTOC2.Text)
        Vm.Overtime = ValidationList.TrimCommaSeparator(txtOvertime.Text)
        Vm.StateCode1 = txtStateCode1.Text
        Vm.StateCode2 = txtStateCode2.Text
        Vm.StateId1 = txtStateId1.Text.ToUpper()
        Vm.StateId2 = txtStateId2.Text.ToUpper()
        Vm.StateIncome1 = ValidationList.TrimCommaSeparator(txtStateIncome1.Text)
        Vm.StateIncome2 = ValidationList.TrimCommaSeparator(txtStateIncome2.Text)
        Vm.StateTaxWithheld1 = ValidationList.TrimCommaSeparator(txtStateTaxWithheld1.Text)
        Vm.StateTaxWithheld2 = ValidationList.TrimCommaSeparator(txtStateTaxWithheld2.Text)
    End Sub

End Class
