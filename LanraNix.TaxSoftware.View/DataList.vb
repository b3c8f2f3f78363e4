Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities
Imports LanraNix.Utilities.View.WinForms

''' <summary>
''' The host of the form controls, and their ParentForm: one filer's forms of one type. The grids
''' list the forms ready for filing and the recipients still without the form (column 0 holds
''' the recipient Id); choosing a row loads it into the form control. Save, Delete and the filing
''' method (cbGetEfile) act on the control shown.
''' </summary>
Public Class DataList

    Public WithEvents IrsForm1096Uc1 As IrsForm1096Uc
    Public WithEvents IrsForm1099MiscUc1 As IrsForm1099MiscUc
    Public WithEvents IrsForm1099Suc1 As IrsForm1099Suc

    ''' <summary>Set by the form controls when a delete they asked about has run.</summary>
    Public IsDeleted As Boolean

    Private ReadOnly _hostVm As MdiHostVm

    Public Sub New(hostVm As MdiHostVm, filer As FilerVm, irsForm As IrsFormEnum)
        InitializeComponent()
        _hostVm = hostVm
        SelectedFiler = filer
        SelectedIrsForm = irsForm
    End Sub

    Public Property SelectedFiler As FilerVm
    Public Property SelectedIrsForm As IrsFormEnum

    ''' <summary>The filing method chosen in cbGetEfile: 0 e-filed forms, 1 paper forms, 2 all.</summary>
    Public ReadOnly Property FilingMethod As Integer
        Get
            Select Case cbGetEfile.Text
                Case "E-File"
                    Return 0
                Case "Paper"
                    Return 1
                Case Else
                    Return 2
            End Select
        End Get
    End Property

    Private ReadOnly Property FormTable As String
        Get
            Return If(SelectedIrsForm = IrsFormEnum.Form1099S, "IrsFormData1099S", "IrsFormData1099Misc")
        End Get
    End Property

    Private Sub DataList_Load(sender As Object, e As EventArgs) Handles Me.Load
        Style.ChangeFormColors(Me)
        Dim filerName As String = If(String.IsNullOrEmpty(SelectedFiler.PersonNameLast), SelectedFiler.EntityName1,
                                     (SelectedFiler.PersonNameFirst & " " & SelectedFiler.PersonNameLast).Trim())
        Text = "Form " & EnumUtil.GetEnumDescription(SelectedIrsForm) & " - " & filerName
        lblFiler.Text = SelectedFiler.TaxId & "   " & filerName
        cbGetEfile.SelectedIndex = 0
        Select Case SelectedIrsForm
            Case IrsFormEnum.Form1096
                lblNotReady.Visible = False
                dgvRecipFormsNotReadyForFiling.Visible = False
                btnAddRecipient.Visible = False
                btnDelete.Visible = False
                IrsForm1096Uc1 = New IrsForm1096Uc With {.CurrentMdiHostVm = _hostVm}
                ' The contact fields are the ones the user edits; the control's designer leaves them read-only.
                For Each contactBox In {IrsForm1096Uc1.txtPersonName, IrsForm1096Uc1.txtPhone, IrsForm1096Uc1.txtFaxNum, IrsForm1096Uc1.txtEmailAddress}
                    contactBox.ReadOnly = False
                Next
                ShowFormControl(IrsForm1096Uc1)
                IrsForm1096Uc1.SetViewModel(SelectedFiler.Id)
            Case IrsFormEnum.Form1099Misc
                IrsForm1099MiscUc1 = New IrsForm1099MiscUc With {.CurrentMdiHostVm = _hostVm}
                ShowFormControl(IrsForm1099MiscUc1)
                IrsForm1099MiscUc1.ResetWithoutRecipient()
                CollectingRecipients()
            Case IrsFormEnum.Form1099S
                IrsForm1099Suc1 = New IrsForm1099Suc With {.CurrentMdiHostVm = _hostVm}
                ShowFormControl(IrsForm1099Suc1)
                IrsForm1099Suc1.ResetWithoutRecipient()
                CollectingRecipients()
        End Select
    End Sub

    ''' <summary>Adds the control and has it created, so its Load has run before data is loaded into it.</summary>
    Private Sub ShowFormControl(formControl As UserControl)
        formControl.Location = New Point(0, 0)
        pnlForm.Controls.Add(formControl)
        formControl.CreateControl()
    End Sub

    ''' <summary>
    ''' Lists the filer's forms again for the filing method: for 1099-MISC and 1099-S both grids,
    ''' for 1096 the forms of the form type checked.
    ''' </summary>
    Public Sub CollectingRecipients()
        If SelectedIrsForm = IrsFormEnum.Form1096 Then
            Dim checkedBox = IrsForm1096Vm.FormTypes.Select(Function(name) IrsForm1096Uc1.Controls.Find(name, True).FirstOrDefault()).
                OfType(Of CheckBox)().FirstOrDefault(Function(box) box.Checked)
            If checkedBox IsNot Nothing Then IrsForm1096Uc1.SetTaxForm(checkedBox.Name, SelectedFiler.Id, FilingMethod)
            Return
        End If
        dgvRecipFormsReadyForFiling.DataSource = _hostVm.GetReadyForms(SelectedFiler.Id, FormTable, FilingMethod)
        dgvRecipFormsNotReadyForFiling.DataSource = _hostVm.GetRecipientsWithoutForm(SelectedFiler.Id, FormTable)
        dgvRecipFormsReadyForFiling.ClearSelection()
        dgvRecipFormsNotReadyForFiling.ClearSelection()
    End Sub

    ''' <summary>
    ''' Loads the recipient's saved form clientId, or a new form for the recipient when clientId is
    ''' empty, once the changes of the form shown are saved or given up.
    ''' </summary>
    Public Sub OpenForm(recipientId As Integer, clientId As String)
        If Not KeepOrSaveChanges() Then Return
        Dim filerId As Integer = SelectedFiler.Id
        If SelectedIrsForm = IrsFormEnum.Form1099Misc Then
            If String.IsNullOrEmpty(clientId) Then
                IrsForm1099MiscUc1.SetNewViewModel(recipientId, filerId)
            Else
                IrsForm1099MiscUc1.SetViewModel(recipientId, filerId, clientId)
            End If
        ElseIf SelectedIrsForm = IrsFormEnum.Form1099S Then
            If String.IsNullOrEmpty(clientId) Then
                IrsForm1099Suc1.SetNewViewModel(recipientId, filerId)
            Else
                IrsForm1099Suc1.SetViewModel(recipientId, filerId, clientId)
            End If
        End If
        btnSave.Enabled = True
        btnDelete.Enabled = Not String.IsNullOrEmpty(clientId)
    End Sub

    ''' <summary>
    ''' Saves the form shown and returns the faults found: empty when it was stored, Nothing when
    ''' the control had no form to save. A stored 1099 form is then listed and shown again as saved.
    ''' </summary>
    Public Function SaveForm() As Dictionary(Of String, String)
        Select Case SelectedIrsForm
            Case IrsFormEnum.Form1096
                Return IrsForm1096Uc1.Save()
            Case IrsFormEnum.Form1099Misc
                Dim result = IrsForm1099MiscUc1.Save()
                If result IsNot Nothing AndAlso result.Count = 0 Then ShowSavedForm(IrsForm1099MiscUc1.Vm.RecipientId, IrsForm1099MiscUc1.Vm.TransId)
                Return result
            Case Else
                Dim result = IrsForm1099Suc1.Save()
                If result IsNot Nothing AndAlso result.Count = 0 Then ShowSavedForm(IrsForm1099Suc1.Vm.RecipientId, IrsForm1099Suc1.Vm.TransId)
                Return result
        End Select
    End Function

    Private Sub ShowSavedForm(recipientId As Integer, clientId As String)
        CollectingRecipients()
        Dim rowIndex As Integer = ReadyRowIndex(recipientId, clientId)
        If rowIndex >= 0 Then
            dgvRecipFormsReadyForFiling.Rows(rowIndex).Selected = True
            dgvRecipFormsReadyForFiling.CurrentCell = dgvRecipFormsReadyForFiling(1, rowIndex)
        End If
        OpenForm(recipientId, clientId)
    End Sub

    ''' <summary>The ready grid's row of the recipient's form clientId, or -1 when the grid does not list it.</summary>
    Public Function ReadyRowIndex(recipientId As Integer, clientId As String) As Integer
        Return dgvRecipFormsReadyForFiling.Rows.Cast(Of DataGridViewRow)().ToList().FindIndex(
            Function(row) CInt(row.Cells("RecipientId").Value) = recipientId AndAlso row.Cells("ClientId").Value.ToString().Trim() = clientId)
    End Function

    ''' <summary>
    ''' True when the form shown has no unsaved changes, or the user saved them or gave them up.
    ''' </summary>
    Private Function KeepOrSaveChanges() As Boolean
        Dim changed As Boolean
        Select Case SelectedIrsForm
            Case IrsFormEnum.Form1096
                changed = IrsForm1096Uc1 IsNot Nothing AndAlso IrsForm1096Uc1.Changes()
            Case IrsFormEnum.Form1099Misc
                changed = IrsForm1099MiscUc1 IsNot Nothing AndAlso IrsForm1099MiscUc1.Changes()
            Case Else
                changed = IrsForm1099Suc1 IsNot Nothing AndAlso IrsForm1099Suc1.Changes()
        End Select
        If Not changed Then Return True
        Select Case MsgBox("Do you want to save the changes of this form?", MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question, Text)
            Case MsgBoxResult.Yes
                Dim errors = SaveForm()
                If errors IsNot Nothing AndAlso errors.Count > 0 Then
                    ShowErrors(errors)
                    Return False
                End If
                Return True
            Case MsgBoxResult.No
                Return True
            Case Else
                Return False
        End Select
    End Function

    Private Sub ShowErrors(errors As Dictionary(Of String, String))
        MsgBox("The form was not saved:" & Environment.NewLine & String.Join(Environment.NewLine, errors.Values), MsgBoxStyle.Exclamation, Text)
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Dim errors = SaveForm()
        If errors Is Nothing Then Return
        If errors.Count > 0 Then
            ShowErrors(errors)
        Else
            MsgBox("The form has been saved.", MsgBoxStyle.Information, Text)
        End If
    End Sub

    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        IsDeleted = False
        If SelectedIrsForm = IrsFormEnum.Form1099Misc Then
            IrsForm1099MiscUc1.CanDelete()
        ElseIf SelectedIrsForm = IrsFormEnum.Form1099S Then
            IrsForm1099Suc1.CanDelete()
        End If
        If IsDeleted Then btnDelete.Enabled = False
    End Sub

    Private Sub btnAddRecipient_Click(sender As Object, e As EventArgs) Handles btnAddRecipient.Click
        Using editor As New Filer(_hostVm, SelectedFiler, Nothing, Filer.EntityTypeEnum.F1099Recipient)
            If editor.ShowDialog(Me) = DialogResult.OK Then CollectingRecipients()
        End Using
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Close()
    End Sub

    Private Sub cbGetEfile_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbGetEfile.SelectedIndexChanged
        If IrsForm1096Uc1 Is Nothing AndAlso IrsForm1099MiscUc1 Is Nothing AndAlso IrsForm1099Suc1 Is Nothing Then Return
        CollectingRecipients()
    End Sub

    Private Sub dgvRecipFormsReadyForFiling_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvRecipFormsReadyForFiling.CellClick
        If e.RowIndex < 0 OrElse SelectedIrsForm = IrsFormEnum.Form1096 Then Return
        Dim row = dgvRecipFormsReadyForFiling.Rows(e.RowIndex)
        OpenForm(CInt(row.Cells("RecipientId").Value), row.Cells("ClientId").Value.ToString().Trim())
    End Sub

    Private Sub dgvRecipFormsNotReadyForFiling_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvRecipFormsNotReadyForFiling.CellClick
        If e.RowIndex < 0 Then Return
        OpenForm(CInt(dgvRecipFormsNotReadyForFiling.Rows(e.RowIndex).Cells("RecipientId").Value), String.Empty)
    End Sub

    Private Sub DataList_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If Not KeepOrSaveChanges() Then e.Cancel = True
    End Sub

End Class
