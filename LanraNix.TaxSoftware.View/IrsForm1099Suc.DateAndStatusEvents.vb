' Manages the 1099 form's two date boxes and its Void and Corrected checkboxes. The date boxes
' clear their "MM/DD/YYYY" placeholder on focus or click and insert slashes while the user types.
' The KeyDown handlers store the last key in the shared _lastKeyCode field so that the TextChanged
' handlers can ignore Backspace. Checking Void goes through CanDelete, which looks at the
' corrected, printed and e-filed state and asks the user before anything is deleted. When
' CanDelete refuses, it clears the Void box and sets the list page's IsDeleted flag to False.
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities

Partial Public Class IrsForm1099Suc
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Inserts a slash after the month and day digits. Slashes are not counted, so typing "12"
    ''' makes "12/", and "12/31" makes "12/31/". Setting Text fires this handler again, but then the
    ''' last character is "/" and no second slash is added.
    ''' </summary>
    Private Sub dtpClosingDate_TextChanged(sender As Object, e As EventArgs) Handles dtpClosingDate.TextChanged
        ' Skipped after Backspace so a deleted slash is not put straight back, and skipped on
        ' empty text so Substring never gets an index of -1.
        If Not (_lastKeyCode = Keys.Back Or String.IsNullOrEmpty(sender.text)) Then
            dtpClosingDate.ForeColor = Color.Black
            If (Replace(sender.text, "/", "").Length = 2 Or Replace(sender.text, "/", "").Length = 4) AndAlso sender.text.Substring(sender.text.Length - 1) <> "/" Then
                sender.Text += "/"
                ' Moves the caret past the added slash so typing continues at the end.
                sender.SelectionStart = Len(sender.Text)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Applies the same slash-insertion rule to the digital asset date.
    ''' </summary>
    Private Sub dtpDigitalAssetDate_TextChanged(sender As Object, e As EventArgs) Handles dtpDigitalAssetDate.TextChanged
        If Not (_lastKeyCode = Keys.Back Or String.IsNullOrEmpty(sender.text)) Then
            dtpDigitalAssetDate.ForeColor = Color.Black
            If (Replace(sender.text, "/", "").Length = 2 Or Replace(sender.text, "/", "").Length = 4) AndAlso sender.text.Substring(sender.text.Length - 1) <> "/" Then
                sender.Text += "/"
                sender.SelectionStart = Len(sender.Text)
            End If
        End If
    End Sub

    ''' <summary>
    ''' KeyDown runs before TextChanged, so the handler that follows sees this key.
    ''' </summary>
    Private Sub dtpClosingDate_KeyDown(sender As Object, e As KeyEventArgs) Handles dtpClosingDate.KeyDown
        _lastKeyCode = e.keycode
    End Sub

    Private Sub dtpDigitalAssetDate_KeyDown(sender As Object, e As KeyEventArgs) Handles dtpDigitalAssetDate.KeyDown
        _lastKeyCode = e.keycode
    End Sub


    ''' <summary>
    ''' Clears the placeholder on a click; the Enter handler does the same for keyboard focus.
    ''' </summary>
    Private Sub dtpClosingDate_Click(sender As Object, e As EventArgs) Handles dtpClosingDate.Click
        If dtpClosingDate.Text = "MM/DD/YYYY" Then
            dtpClosingDate.Text = ""
            dtpClosingDate.ForeColor = Color.Black
        Else
            dtpClosingDate.ForeColor = Color.Black

        End If

    End Sub

    Private Sub dtpDigitalAssetDate_Click(sender As Object, e As EventArgs) Handles dtpDigitalAssetDate.Click
        If dtpDigitalAssetDate.Text = "MM/DD/YYYY" Then
            dtpDigitalAssetDate.Text = ""
            dtpDigitalAssetDate.ForeColor = Color.Black
        Else
            dtpDigitalAssetDate.ForeColor = Color.Black
        End If
    End Sub

    ''' <summary>
    ''' Unchecking Void does nothing here; only checking it starts the delete checks.
    ''' </summary>
    Private Sub chkIsVoid_CheckedChanged(sender As Object, e As EventArgs)

        If chkIsVoid.Checked Then
            If (Not CanDelete()) Then
                chkIsVoid.CheckState = CheckState.Unchecked
                Exit Sub
            Else
                Delete()

            End If
        End If

    End Sub

    ''' <summary>
    ''' Unchecking reloads saved data only when a transaction id exists, so a form that was never
    ''' saved keeps what was typed.
    ''' </summary>
    Private Sub chkIsCorrected_Click(sender As Object, e As EventArgs)
        If chkIsCorrected.Checked Then
            ResetTaxDataForCorrection()
            Call New CorrectMessage().ShowDialog(Me)
        Else
            If Not String.IsNullOrEmpty(Vm.TransId) Then
                FillTaxData()
            End If
            chkIsCorrected.CheckState = CheckState.Unchecked
        End If
    End Sub

    ''' <summary>
    ''' Trims spaces when focus leaves the box, so stored account numbers have no padding.
    ''' </summary>
    Private Sub txtAccountNumber_Leave(sender As Object, e As EventArgs)
        If Not String.IsNullOrEmpty(txtAccountNumber.Text) Then
            txtAccountNumber.Text = txtAccountNumber.Text.Trim()
        End If
    End Sub

    Private Sub dtpClosingDate_Enter(sender As Object, e As EventArgs) Handles dtpClosingDate.Enter
        If dtpClosingDate.Text = "MM/DD/YYYY" Then
            dtpClosingDate.Text = ""
            dtpClosingDate.ForeColor = Color.Black
        Else
            dtpClosingDate.ForeColor = Color.Black

        End If
    End Sub

    Private Sub dtpDigitalAssetDate_Enter(sender As Object, e As EventArgs) Handles dtpDigitalAssetDate.Enter
        If dtpDigitalAssetDate.Text = "MM/DD/YYYY" Then
            dtpDigitalAssetDate.Text = ""
            dtpDigitalAssetDate.ForeColor = Color.Black
        Else
            dtpDigitalAssetDate.ForeColor = Color.Black
        End If
    End Sub

    ''' <summary>
    ''' Returns True only when the user confirmed a delete. All refusal paths clear the Void box and
    ''' set ListPage.IsDeleted to False.
    ''' </summary>
    Public Function CanDelete() As Boolean

        Dim ReturnValue As Boolean

        Dim ListPage As DataList = TryCast(ParentForm, DataList)

        ' initialize true
        ReturnValue = True

        ' A corrected form cannot be voided, so it is refused before the printed or e-filed status
        ' is checked.
        If chkIsCorrected.Checked Then
            MsgBox(BaseIrsFormVm.VoidCorrectedForm, MsgBoxStyle.Critical, EnumUtil.GetEnumDescription(ListPage.SelectedIrsForm))
            chkIsVoid.CheckState = CheckState.Unchecked
            ReturnValue = False
            ListPage.IsDeleted = False
            Exit Function
        End If

        If ReturnValue Then
            ' The status is compared with the string "True", not with a Boolean.
            If Vm.IsPrinted1099S(EnumUtil.GetEnumDescription(ListPage.SelectedIrsForm)) = "True" Then

                ' Three buttons: "Correct Form" returns Yes, "Delete Form" returns No, and
                ' "Cancel" is the default.
                StringUtil.RetVar = MyMsg.XMsgBox(BaseIrsFormVm.VoidPrintedForm, EnumUtil.GetEnumDescription(ListPage.SelectedIrsForm), MyMsg.FlagType.MB_ICONQUESTION, MyMsg.DefaultButton.MB_DEFBUTTON3 + MyMsg.DefaultButton.MB_APPLMODAL, 0, 0, "Correct Form", "Delete Form", "Cancel", Nothing, 0)
                If StringUtil.RetVar = MsgBoxResult.No Then
                    ReturnValue = True
                    Delete()
                    ListPage.IsDeleted = True
                ElseIf StringUtil.RetVar = MsgBoxResult.Yes Then
                    chkIsVoid.CheckState = CheckState.Unchecked
                    ReturnValue = False
                    ListPage.IsDeleted = False
                    chkIsCorrected.Checked = True
                    ResetTaxDataForCorrection()
                    Call New CorrectMessage().ShowDialog(Me)
                Else
                    chkIsVoid.CheckState = CheckState.Unchecked
                    ReturnValue = False
                    ListPage.IsDeleted = False
                End If

            ElseIf (Vm.IsEfiled1099S(EnumUtil.GetEnumDescription(ListPage.SelectedIrsForm)) = "True") Then
                ' An e-filed form cannot be voided from here; the user is only told why.
                MsgBox(BaseIrsFormVm.VoidEfiledForm, MsgBoxStyle.Critical, EnumUtil.GetEnumDescription(ListPage.SelectedIrsForm))
                chkIsVoid.CheckState = CheckState.Unchecked
                ReturnValue = False
                ListPage.IsDeleted = False
            Else
                ' form has not been printed or offline-saved (i.e. not eFiled or Printed) so confirm delete.
                StringUtil.RetVar = MyMsg.XMsgBox(BaseIrsFormVm.VoidRegularForm, EnumUtil.GetEnumDescription(ListPage.SelectedIrsForm), MyMsg.FlagType.MB_ICONQUESTION, MyMsg.DefaultButton.MB_DEFBUTTON2, 0, 0, "Cancel", "Delete Form", Nothing, Nothing, 0)
                ' In this two-button dialog "Delete Form" maps to No, and "Cancel" maps to Yes.
                If StringUtil.RetVar = MsgBoxResult.No Then
                    ReturnValue = True
                    Delete()
                Else
                    chkIsVoid.CheckState = CheckState.Unchecked
                    ReturnValue = False
                    ListPage.IsDeleted = False
                End If
            End If
        End If

        Return ReturnValue


    End Function

    ''' <summary>
    ''' Left empty, so the digital asset number has no formatting while the user types.
    ''' </summary>
    Private Sub txtDigitalAssetNumber_TextChanged(sender As Object, e As EventArgs) Handles txtDigitalAssetNumber.TextChanged

    End Sub

End Class
