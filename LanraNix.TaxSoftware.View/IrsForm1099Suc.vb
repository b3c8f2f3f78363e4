' Designer-managed half of a Windows Forms user control, holding the panels, labels and check
' boxes that make up its layout. They are declared WithEvents so that handlers in other parts of
' this partial class can attach through Handles clauses. The class also keeps view-model
' references, row indexes and payer values, and disposes the designer's component container when
' the control is disposed. Option Strict Off allows late binding and implicit narrowing
' conversions throughout this file.
Option Strict Off

Imports LanraNix.TaxSoftware.ViewModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class IrsForm1099Suc
    Inherits System.Windows.Forms.UserControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The check boxes chkIsCorrected, chkIsVoid, chkIsServices and chkIsForeigner are the only
    ''' input controls declared here; the panels and labels only lay out the form.
    ''' </summary>
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Label12 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents Panel14 As Panel
    Friend WithEvents Label23 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Panel5 As Panel
    Friend WithEvents Label43 As Label
    Friend WithEvents Panel6 As Panel
    Friend WithEvents Label38 As Label
    Friend WithEvents Label19 As Label
    Friend WithEvents Label22 As Label
    Friend WithEvents Panel24 As Panel
    Friend WithEvents Label1 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents chkIsCorrected As CheckBox
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Label41 As Label
    Friend WithEvents Panel9 As Panel
    Friend WithEvents Label26 As Label
    Friend WithEvents chkIsVoid As CheckBox
    Friend WithEvents lblInstruction As Label
    Friend WithEvents Label36 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Panel11 As Panel
    Friend WithEvents Label6 As Label
    Friend WithEvents Label60 As Label
    Friend WithEvents Label58 As Label
    Friend WithEvents Panel21 As Panel
    Friend WithEvents Label52 As Label
    Friend WithEvents Label51 As Label
    Friend WithEvents Panel20 As Panel
    Friend WithEvents chkIsServices As CheckBox
    Friend WithEvents Panel16 As Panel
    Friend WithEvents Panel10 As Panel
    Friend WithEvents Panel1 As Panel
    Friend WithEvents chkIsForeigner As CheckBox
    Friend WithEvents Panel25 As Panel
    Friend WithEvents Panel7 As Panel
    Friend WithEvents Panel8 As Panel
    Friend WithEvents Panel12 As Panel
    Friend WithEvents Panel13 As Panel
    Friend WithEvents Panel15 As Panel
    Friend WithEvents Panel17 As Panel
    Friend WithEvents Panel18 As Panel
    Friend WithEvents Panel26 As Panel

    ''' <summary>
    ''' Both view-model references stay Nothing until they are assigned.
    ''' </summary>
    Private _currMdiHostVm As MdiHostVm
    Private _currentRecipientVm As RecipientVm

    ''' <summary>
    ''' The Integer fields start at 0 and the String fields at Nothing until they are set.
    ''' </summary>
    Private _lastKeyCode As Integer
    Private _readyRowIndex As Integer
    Private _notReadyRowIndex As Integer
    Private _payerId As Integer
    Private payerName1 As String
    Private payerAddress As String

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes sure the base Dispose still runs if disposing the container throws.
        Try
            ' Components are released only on explicit disposal, and the Nothing check covers a
            ' control that never created a container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
