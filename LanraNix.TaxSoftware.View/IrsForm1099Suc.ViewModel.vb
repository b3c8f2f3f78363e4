' Provides the editing control for a 1099-S record, with text boxes for proceeds, descriptions,
' dates and digital-asset details, all backed by one view model, Vm. SetNewViewModel or
' SetViewModel loads payer and recipient or stored tax data into Vm and fills the controls. Save
' copies the control text back into Vm, validates it with Validator1099S and stores it. Delete
' removes the record and disables the control. The BChange flag is shared across these steps, and
' a load must run before Save so that _payerId holds the filer.
Option Explicit On
Imports System.ComponentModel
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.Enums.Enums
Imports LanraNix.TaxSoftware.View.ViewTools
Imports LanraNix.TaxSoftware.ViewModel

Partial Public Class IrsForm1099Suc
    Inherits System.Windows.Forms.UserControl

    Public WithEvents txtAmtGrossProceeds As TextBox
    Public WithEvents txtDescription1 As TextBox
    Public WithEvents txtCompanyName As TextBox
    Public WithEvents txtRecipientNameLast As TextBox
    Public WithEvents txtAccountNumber As TextBox
    Public WithEvents lbNotice As Label
    Public WithEvents txtDescription2 As TextBox
    Public WithEvents txtAmtRealEstateTax As TextBox
    Public WithEvents Label56 As Label
    Public WithEvents txtFederalNum As TextBox
    Public WithEvents Label33 As Label
    Public WithEvents txtDescription3 As TextBox
    Public WithEvents Label59 As Label
    Public WithEvents Label5 As Label
    Public WithEvents Label7 As Label
    Public WithEvents lblEfileMsg As Label
    Public WithEvents dtpClosingDate As TextBox
    Public WithEvents Label37 As Label
    Public WithEvents Label14 As Label
    Public WithEvents txtYear As TextBox
    Public WithEvents Label47 As Label
    Public WithEvents Label16 As Label
    Public WithEvents txtDigitalCode As TextBox
    Public WithEvents Label15 As Label
    Public WithEvents Label18 As Label
    Public WithEvents txtDigitalAssetNumber As TextBox
    Public WithEvents Label20 As Label
    Public WithEvents Label21 As Label
    Public WithEvents Label24 As Label
    Public WithEvents Label25 As Label
    Public WithEvents txtDigitalName As TextBox
    Public WithEvents Label27 As Label
    Public WithEvents Label24_3 As Label
    Public WithEvents Label28 As Label
    Public WithEvents Label29 As Label
    Public WithEvents Label24_4 As Label
    Public WithEvents Label30 As Label
    Public WithEvents Label31 As Label
    Public WithEvents Label34 As Label
    Public WithEvents txtAmtCashProceeds As TextBox
    Public WithEvents txtAmtDigitalProceeds As TextBox
    Public WithEvents dtpDigitalAssetDate As TextBox
    Public WithEvents lbPayerInfo As Label

    Public Property CurrentMdiHostVm As MdiHostVm
        Get
            Return _currMdiHostVm
        End Get
        Set(value As MdiHostVm)
            _currMdiHostVm = value
        End Set
    End Property

    ''' <summary>
    ''' Marks unsaved edits, and Changes reports its value. The constructor, Load, both loaders,
    ''' Delete and a successful Save clear it.
    ''' </summary>
    Public BChange As Boolean = False

    ''' <summary>
    ''' Built once when the control is constructed and reused afterwards. The loaders refill this
    ''' instance instead of replacing it.
    ''' </summary>
    Public Vm As New IrsForm1099Svm(_currentRecipientVm)

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        BChange = False

    End Sub

#Region "PROCESS"

    Public Sub Delete()

        ' Delete relies on the parent form being a DataList. After the view model deletes the
        ' record, the form's recipient list is refreshed and the fields are cleared. The control
        ' and the form's Save button stay disabled until a loader re-enables the control.
        Dim dataForm As DataList = TryCast(ParentForm, DataList)
        Vm.Delete()
        dataForm.CollectingRecipients()

        ResetTaxData()
        ResetPayerAndRecipientData()

        dataForm.IrsForm1099Suc1.Enabled = False
        dataForm.btnSave.Enabled = False
        Enabled = False
        BChange = False

    End Sub

    Public Function Changes() As Boolean
        If BChange = True Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function Save() As Dictionary(Of String, String)
        ' A recipient counts as selected when a load has filled either the last name or the
        ' company name. Returning Nothing tells the caller that nothing was attempted, which
        ' differs from an empty or non-empty result.
        If String.IsNullOrEmpty(txtRecipientNameLast.Text) AndAlso String.IsNullOrEmpty(txtCompanyName.Text) Then
            MsgBox("Please select a recipient first.", MsgBoxStyle.Information, Vm.GetFormTitle())
            Return Nothing
        End If

        ' The copy runs first, so the placeholder checks below can overwrite the dates it just
        ' stored.
        CopyViewToVm()

        Dim v As New Validator1099S
        ' "MM/DD/YYYY" is the gray placeholder that SetNewViewModel puts in both date boxes. It is
        ' turned into an empty date so the validator sees no date rather than that text.
        If (dtpClosingDate.Text = "MM/DD/YYYY") Then
            Vm.ClosingDate = ""
        End If
        If (dtpDigitalAssetDate.Text = "MM/DD/YYYY") Then
            Vm.DigitalAssetDate = ""
        End If
        ' Validation problems come back as a non-empty dictionary and are returned without storing
        ' anything. An empty dictionary lets the update go ahead.
        Dim result As Dictionary(Of String, String) = v.Valid(Vm)
        If result.Count > 0 Then
            Return result
        End If
        If result.Count = 0 Then result = Vm.UpdateTaxData
        ' The changed flag is only cleared once UpdateTaxData has stored the data. A failed
        ' validation or update leaves the edits marked as unsaved.
        If result.Count = 0 Then BChange = False
        Return result

    End Function

    ''' <summary>
    ''' Used for a recipient with no stored tax record. Payer and recipient data are loaded, the tax
    ''' fields are blanked, and both dates show the placeholder.
    ''' </summary>
    Public Sub SetNewViewModel(ByRef currentRecipient As Integer, ByRef filer As Integer)
        Vm.RetrievePayerData(filer)
        Vm.RetrieveRecipientData(currentRecipient, filer)

        ResetTaxData()
        FillData()

        ' CopyViewToVm later writes this filer into Vm.CurrFilerId when saving.
        _payerId = filer

        dtpClosingDate.Text = "MM/DD/YYYY"
        dtpClosingDate.ForeColor = Color.Gray
        dtpDigitalAssetDate.Text = "MM/DD/YYYY"
        dtpDigitalAssetDate.ForeColor = Color.Gray
        BChange = False
        Enabled = True


    End Sub

    ''' <summary>
    ''' Used for an existing record identified by trans. FillTaxData runs after the reset so the
    ''' stored tax values replace the blanked fields.
    ''' </summary>
    Public Sub SetViewModel(ByRef currentRecipient As Integer, ByRef filer As Integer, ByRef trans As String)
        Vm.RetrievePayerData(filer)
        Vm.RetrieveTaxData(currentRecipient, filer, trans)

        ResetTaxData()
        FillData()
        FillTaxData()

        _payerId = filer
        BChange = False
        Enabled = True

    End Sub
#End Region

#Region "Form Events"

    ''' <summary>
    ''' Applies the shared colours, wires the event handlers and shows the general notice text.
    ''' </summary>
    Private Sub IrsFor1099SUC_Load(eventSender As Object, eventArgs As EventArgs) Handles MyBase.Load
        LanraNix.Utilities.View.WinForms.Style.ChangeFormColors(Me)
        LanraNix.Utilities.View.WinForms.Style.ChangeControlColors(Me)
        BChange = False

        SetEventHandlers()

        lbNotice.Text = BaseIrsFormVm.NoticeGeneral
    End Sub

#End Region

#Region "Support Functions"

    Private Sub CopyViewToVm()
        Vm.CurrFilerId = _payerId
        Vm.IsVoid = chkIsVoid.CheckState
        Vm.ClosingDate = dtpClosingDate.Text
        Vm.IsCorrected = chkIsCorrected.CheckState

        Vm.AccountNumber = txtAccountNumber.Text.ToUpper.Trim
        Vm.AmtGrossProceeds = ValidationList.TrimCommaSeparator(txtAmtGrossProceeds.Text)
        Vm.Description1 = txtDescription1.Text.Trim
        Vm.Description2 = txtDescription2.Text.Trim
        Vm.Description3 = txtDescription3.Text.Trim
        Vm.AmtRealEstateTax = ValidationList.TrimCommaSeparator(txtAmtRealEstateTax.Text)
        ' CStr of a Boolean stores the checkbox state as the text "True" or "False".
        Vm.IsServices = CStr(chkIsServices.Checked)
        Vm.IsForeigner = CStr(chkIsForeigner.Checked)
        Vm.AmtCashProceeds = ValidationList.TrimCommaSeparator(txtAmtCashProceeds.Text)
        Vm.AmtDigitalProceeds = ValidationList.TrimCommaSeparator(txtAmtDigitalProceeds.Text)
        Vm.DigitalAssetCode = txtDigitalCode.Text
        Vm.DigitalAssetName = txtDigitalName.Text
        Vm.DigitalAssetNumber = txtDigitalAssetNumber.Text
        Vm.DigitalAssetDate = dtpDigitalAssetDate.Text
        ' A digital-asset number typed with a leading dot gets a leading zero, so ".5" is stored
        ' as "0.5". An empty number is left unchanged.
        If Not String.IsNullOrEmpty(Vm.DigitalAssetNumber) Then
            If CStr(Vm.DigitalAssetNumber.First) = "." Then
                Vm.DigitalAssetNumber = "0" & Vm.DigitalAssetNumber
            End If
        End If
    End Sub


#End Region

End Class
