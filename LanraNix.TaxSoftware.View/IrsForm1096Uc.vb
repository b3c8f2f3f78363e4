' Designer-side part of a Windows Forms user control, holding four event-bound check boxes plus
' view-model and key-code state for the rest of the partial class.
Imports LanraNix.TaxSoftware.ViewModel
Imports Enums = LanraNix.TaxSoftware.Enums

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class IrsForm1096Uc
    Inherits System.Windows.Forms.UserControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods elsewhere in the class bind to these check boxes through Handles
    ''' clauses.
    ''' </summary>
    Friend WithEvents IrsFormData1099K As CheckBox
    Friend WithEvents IrsFormData1098vli As CheckBox
    Friend WithEvents IrsFormData1099LPS As CheckBox
    Friend WithEvents IrsFormData5498TA As CheckBox

    Private _currMdiHostVm As MdiHostVm
    Private _currentRecipientVm As RecipientVm
    Public GetFormName As String

    Private _lastKeyCode As Integer

End Class
