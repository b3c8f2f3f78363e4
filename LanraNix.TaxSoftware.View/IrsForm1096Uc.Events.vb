' Lets the user pick one information-return type from a group of check boxes. It then loads that
' type's finished recipient records for the current filer into the parent DataList's grid and
' rebuilds the 1096 summary data. IrsFormData_CheckedChanged calls SetTaxForm, which queries
' through the view model and calls PopulateFilledRecipientsChange to fill the grid, then runs
' ResetTaxData, FillTaxData and FormatTaxData in that order. The chosen box's control name is kept
' in _selectedFormType and mapped to a display name in GetFormName. Phone and fax boxes share key
' handlers that use _lastKeyCode to insert punctuation while digits are typed.
Imports LanraNix.Utilities
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.TaxSoftware.Enums

Partial Public Class IrsForm1096Uc
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Checking a box records its name as the selection, passes it to ResetCheckbox and loads the
    ''' type; a result of "1" means no rows, so the selection is cleared and the box is unchecked
    ''' again. Unchecking only acts when that box is the current selection, so change events from
    ''' other boxes leave the loaded data alone.
    ''' </summary>
    Private Sub IrsFormData_CheckedChanged(sender As Object, e As EventArgs) Handles IrsFormData1098.CheckedChanged, IrsFormData1098E.CheckedChanged, IrsFormData1098t.CheckedChanged, IrsFormData1099A.CheckedChanged, IrsFormData1099b.CheckedChanged, IrsFormData1099c.CheckedChanged, IrsFormData1099Div.CheckedChanged, IrsFormData1099G.CheckedChanged, IrsFormData1099Int.CheckedChanged, IrsFormData1099Misc.CheckedChanged, IrsFormData1099Nec.CheckedChanged, IrsFormData1099Patr.CheckedChanged, IrsFormData1099R.CheckedChanged, IrsFormData1099S.CheckedChanged, IrsFormData5498.CheckedChanged, IrsFormDataW2g.CheckedChanged
        If sender.CheckState = CheckState.Checked Then
            _selectedFormType = sender.Name
            ResetCheckbox(sender)

            ' The check box name is passed on as formType, which PopulateFilledRecipientsChange
            ' uses as the table name in its query; findAll keeps its default of 2.
            If SetTaxForm(sender.Name, Me.Vm.CurrRecipientVm.ParentFilerVm.Id) = "1" Then
                MsgBox("No 1096 information for this form type.", vbExclamation, "1096")
                _selectedFormType = String.Empty
                sender.CheckState = False
            Else
                ' After a successful load, the parent's e-file filter combo is reset to "All".
                TryCast(Me.ParentForm, DataList).cbGetEfile.Text = "All"

            End If

            ' With no data, _selectedFormType was cleared above, so Case Else leaves GetFormName empty.
            Select Case _selectedFormType
                Case "IrsFormData1098"
                    GetFormName = "1098"
                Case "IrsFormData1098E"
                    GetFormName = "1098-E"
                Case "IrsFormData1098t"
                    GetFormName = "1098-T"
                Case "IrsFormData1099A"
                    GetFormName = "1099-A"
                Case "IrsFormData1099b"
                    GetFormName = "1099-B"
                Case "IrsFormData1099c"
                    GetFormName = "1099-C"
                Case "IrsFormData1099Div"
                    GetFormName = "1099-DIV"
                Case "IrsFormData1099G"
                    GetFormName = "1099-G"
                Case "IrsFormData1099Int"
                    GetFormName = "1099-INT"
                Case "IrsFormData1099Misc"
                    GetFormName = "1099-MISC"
                Case "IrsFormData1099Nec"
                    GetFormName = "1099-NEC"
                Case "IrsFormData1099Patr"
                    GetFormName = "1099-PATR"
                Case "IrsFormData1099R"
                    GetFormName = "1099-R"
                Case "IrsFormData1099S"
                    GetFormName = "1099-S"
                Case "IrsFormData5498"
                    GetFormName = "5498"
                Case "IrsFormDataW2g"
                    GetFormName = "W-2G"
                Case Else
                    GetFormName = String.Empty
            End Select
        ElseIf sender.CheckState = CheckState.Unchecked AndAlso sender.name = _selectedFormType Then
            ' Passing an empty form type to SetTaxForm takes its clearing branch, which empties
            ' the shared tax table and detaches the grid.
            sender.checkstate = CheckState.Unchecked
            _selectedFormType = String.Empty
            SetTaxForm(String.Empty, Vm.CurrRecipientVm.ParentFilerVm.Id)
        End If
    End Sub

    ''' <summary>
    ''' Returns "1" when the view model yields no rows for the type, otherwise an empty string. Any
    ''' exception is shown in a message box, and the empty result is returned.
    ''' </summary>
    Function SetTaxForm(formType As String, filerId As String, Optional findAll As Integer = 2) As String
        Dim returnValue As String = String.Empty
        Try
            If Not String.IsNullOrEmpty(formType) Then
                Dim dt = Vm.RetrieveTaxData(formType, filerId, findAll)
                If Not dt Is Nothing Then
                    Dim dg = TryCast(Me.ParentForm, DataList)
                    ' filerId is converted to the Integer id parameter here, so it must hold a
                    ' numeric value. findAll becomes notEfileFiling, and rows whose IsEFile equals
                    ' it are left out.
                    PopulateFilledRecipientsChange(filerId, dg.dgvRecipFormsReadyForFiling, formType, findAll)
                    dg.dgvRecipFormsReadyForFiling.Refresh()
                    dg.dgvRecipFormsReadyForFiling.ClearSelection()
                End If
                Dim tranDt = Vm.RetrieveTaxData(formType, filerId, findAll)
                If tranDt.Rows.Count = 0 Then
                    returnValue = "1"
                End If

            Else
                BaseIrsFormVm.DtTax.Clear()
                Dim dg = TryCast(Me.ParentForm, DataList)
                dg.dgvRecipFormsReadyForFiling.DataSource = Nothing
                dg.dgvRecipFormsReadyForFiling.ClearSelection()
            End If

            ' The summary is rebuilt on both branches, after the grid has been updated or cleared.
            ResetTaxData()
            FillTaxData()
            FormatTaxData()
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "Set Form 1096")
        End Try
        Return returnValue
    End Function

    ''' <summary>
    ''' Selects distinct finished, non-void records of the given form table for one filer, joined to
    ''' their recipient and business entity. Each TIN is decrypted in place before binding. Errors
    ''' are swallowed, which leaves the grid as it was.
    ''' </summary>
    Sub PopulateFilledRecipientsChange(id As Integer, ByVal dgv As DataGridView, formType As String, notEfileFiling As Integer)
        Try
            Dim sql As String = "Select distinct recip.RecipientEntityId As Id, bus.TaxId as RecipientTIN, bus.PersNameFirst as RecipientFirstName, bus.PersNameLast as RecipientLastName, ifnull(bus.EntityName2, '') as RecipientCompanyName, recip.Id as RecipId, irs.ClientId as ClientId" &
                                " from BusinessEntity bus, Recipient recip, " & formType & " irs" &
                                " where recip.RecipientEntityId = bus.Id And irs.RecipientId = recip.Id" &
                                " And irs.IsVoid = 0 And irs.IsFinished = 1 and recip.FilerId = " & id & " And irs.IsEFile <> " & notEfileFiling

            Dim dtSqLite As DataTable = _currMdiHostVm.GetDetails(sql)

            ' Replaces each stored TIN with its decrypted text so the grid shows readable values.
            For row As Integer = 0 To dtSqLite.Rows.Count - 1
                dtSqLite.Rows(row)("RecipientTIN") = DataEncryption.Decrypt(dtSqLite.Rows(row)("RecipientTIN"))
            Next

            dgv.DataSource = dtSqLite
            dgv.ClearSelection()
        Catch ex As Exception
        End Try
    End Sub

#Region "Edit Flags and Text"

    ''' <summary>
    ''' Accepts only digits, backspace and period; every other key is marked handled and dropped.
    ''' </summary>
    Private Sub txtPhone_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtPhone.KeyPress, txtFaxNum.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not e.KeyChar = ChrW(Keys.Back) AndAlso Not e.KeyChar = "."c Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Records the key so TextChanged can skip auto-punctuation after a backspace and let the user
    ''' delete it.
    ''' </summary>
    Private Sub txtPhone_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtPhone.KeyDown, txtFaxNum.KeyDown
        _lastKeyCode = e.KeyCode
    End Sub

    ''' <summary>
    ''' Example: typing 5 gives "(5". At "(555", length 4, ") " is appended, giving "(555) ". At
    ''' "(555) 123", length 9, "-" is appended, giving "(555) 123-". Each Text assignment fires this
    ''' handler again, but those lengths match no rule.
    ''' </summary>
    Private Sub txtPhone_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtPhone.TextChanged, txtFaxNum.TextChanged
        'Go ahead and put in the punctuation if allowed
        If Not (_lastKeyCode = Keys.Back Or String.IsNullOrEmpty(sender.text)) Then
            'Add opening paren for phone number
            If sender.text.Length = 1 And sender.text.StartsWith("(") = False Then
                sender.text = "(" + sender.text
                ' Assigning Text moves the caret to the start, so it is put back at the end for
                ' further typing.
                sender.SelectionStart = Len(sender.Text)
            End If
            'Add closeing paren for phone number
            If sender.text.Length = 4 And Len(sender.Text) - Len(Replace(sender.text, ")", "")) = 0 Then
                sender.text += ") "
                sender.SelectionStart = Len(sender.Text)
            End If
            'Add dash for phone number
            If sender.text.Length = 9 And Len(sender.Text) - Len(Replace(sender.text, "-", "")) = 0 Then
                sender.text += "-"
                sender.SelectionStart = Len(sender.Text)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only warns when the filing method combo lacks "Paper"; the click itself is not blocked and
    ''' the field is not changed.
    ''' </summary>
    Private Sub txtNoPaper_Click(sender As Object, e As EventArgs) Handles txtPersonName.Click, txtPhone.Click, txtFaxNum.Click, txtEmailAddress.Click
        If Not TryCast(Me.ParentForm, DataList).cbGetEfile.Text.Contains("Paper") Then
            MsgBox("The 'Paper' filing method must be selected in order to edit this field.", MsgBoxStyle.Exclamation, "1096")
        End If
    End Sub

#End Region

    Private Sub IrsFormData1099Misc_CheckedChanged(sender As Object, e As EventArgs) Handles IrsFormData1099Misc.CheckedChanged

    End Sub

End Class
