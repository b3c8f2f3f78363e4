' Decides, through a chain of dialogs, whether the form shown in this control may be deleted, and
' deletes it when the user confirms. Corrected and e-filed forms are refused outright, printed
' forms offer a correction instead, and other forms ask for a plain confirmation. Each outcome
' also sets the parent DataList's IsDeleted flag, and a refusal clears the void check box, so
' callers can read both the return value and that flag.
Imports LanraNix.TaxSoftware.ViewModel
Imports LanraNix.Utilities
Imports LanraNix.TaxSoftware.Enums
Imports LanraNix.Utilities.View.WinForms

Partial Public Class IrsForm1099MiscUc
    Inherits System.Windows.Forms.UserControl

    Public Function CanDelete() As Boolean
        Dim dl As DataList
        dl = TryCast(ParentForm, DataList)
        ' Starts as allowed; the printed, e-filed and plain checks below run only while it is
        ' still True.
        CanDelete = True
        If chkIsCorrected.Checked Then
            MsgBox(BaseIrsFormVm.VoidCorrectedForm, MsgBoxStyle.Critical, EnumUtil.GetEnumDescription(dl.SelectedIrsForm))
            Me.chkIsVoid.CheckState = CheckState.Unchecked
            CanDelete = False
            dl.IsDeleted = False
        End If

        'Alerts for only 99 User control
        If CanDelete Then
            ' The view model reports printed status as the string "True" for the selected form's
            ' description, and printed is tested before e-filed.
            If (Vm.IsPrinted1099Misc(EnumUtil.GetEnumDescription(dl.SelectedIrsForm)) = "True") Then
                StringUtil.RetVar = MyMsg.XMsgBox(BaseIrsFormVm.VoidPrintedForm, EnumUtil.GetEnumDescription(dl.SelectedIrsForm), MyMsg.FlagType.Exclamation, MyMsg.DefaultButton.DefaultButton3, 0, 0, "Correct Form", "Delete Form", "Cancel", Nothing, 0)
                ' A No result is the path that deletes, and Delete runs before IsDeleted is set.
                If StringUtil.RetVar = MsgBoxResult.No Then
                    CanDelete = True
                    Delete()
                    dl.IsDeleted = True
                ElseIf StringUtil.RetVar = MsgBoxResult.Yes Then 'this is what the user want to do
                    Me.chkIsVoid.CheckState = CheckState.Unchecked
                    CanDelete = False
                    dl.IsDeleted = False
                    ' Marking the form corrected and resetting its tax data turns the delete
                    ' request into a correction, followed by a modal message.
                    Me.chkIsCorrected.Checked = True
                    ResetTaxDataForCorrection()
                    Dim objCorrectMsg As New CorrectMessage
                    Call objCorrectMsg.ShowDialog(Me)
                Else
                    Me.chkIsVoid.CheckState = CheckState.Unchecked
                    CanDelete = False
                    dl.IsDeleted = False
                End If
            ElseIf Vm.IsEfiled1099Misc(EnumUtil.GetEnumDescription(dl.SelectedIrsForm)) = "True" Then
                MsgBox(BaseIrsFormVm.VoidEfiledForm, MsgBoxStyle.Critical, EnumUtil.GetEnumDescription(dl.SelectedIrsForm))
                Me.chkIsVoid.CheckState = CheckState.Unchecked
                CanDelete = False
                dl.IsDeleted = False
            Else
                StringUtil.RetVar = MyMsg.XMsgBox(BaseIrsFormVm.VoidRegularForm, EnumUtil.GetEnumDescription(dl.SelectedIrsForm), MyMsg.FlagType.Exclamation, MyMsg.DefaultButton.DefaultButton2, 0, 0, "Cancel", "Delete Form", String.Empty, Nothing, 0)
                ' Only No deletes here too; any other result keeps the form.
                If StringUtil.RetVar = MsgBoxResult.No Then
                    CanDelete = True
                    Delete()
                    dl.IsDeleted = True
                Else
                    Me.chkIsVoid.CheckState = CheckState.Unchecked
                    CanDelete = False
                    dl.IsDeleted = False
                End If
            End If
        End If

        Return CanDelete

    End Function


End Class
