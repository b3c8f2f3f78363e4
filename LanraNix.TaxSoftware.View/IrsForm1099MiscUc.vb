Imports LanraNix.TaxSoftware.ViewModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class IrsForm1099MiscUc
    Inherits System.Windows.Forms.UserControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents chkIsSecondTaxIdNotice As CheckBox
    Friend WithEvents plCalendar As Panel
    Friend WithEvents chkIsFatcaFilingRequirement As CheckBox
    Friend WithEvents plOverTime As Panel
    Friend WithEvents plCashTips As Panel
    Friend WithEvents plTTOC As Panel

    ''' <summary>
    ''' These fields start as Nothing until something assigns them, so code that reads them must run
    ''' after they are set.
    ''' </summary>
    Private _currMdiHostVm As MdiHostVm
    Private _currentRecipientVm As RecipientVm
    ''' <summary>
    ''' Both row indexes start at zero, and nothing in this declaration limits their range.
    ''' </summary>
    Private _readyRowIndex As Integer
    Private _notReadyRowIndex As Integer
    ''' <summary>
    ''' An Integer that starts at 0 until assigned.
    ''' </summary>
    Private _payerId As Integer
    ''' <summary>
    ''' Both strings start as Nothing, not as empty strings, so check for Nothing before using them.
    ''' </summary>
    Private payerName1 As String
    Private payerAddress As String
End Class
