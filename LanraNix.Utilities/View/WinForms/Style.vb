Imports System.Drawing
Imports System.Windows.Forms

Namespace View.WinForms

    ''' <summary>
    ''' The program's colours: the form background, and white or beige edit boxes for editable or
    ''' read-only text.
    ''' </summary>
    Public NotInheritable Class Style

        Public Shared ReadOnly FormBackColor As Color = SystemColors.ControlLight
        Public Shared ReadOnly EditBackColor As Color = Color.White
        Public Shared ReadOnly ReadOnlyBackColor As Color = Color.Beige

        Private Sub New()
        End Sub

        Public Shared Sub ChangeFormColors(target As Control)
            target.BackColor = FormBackColor
        End Sub

        ''' <summary>
        ''' Walks every nested control and colours its text boxes by whether they can be edited.
        ''' </summary>
        Public Shared Sub ChangeControlColors(target As Control)
            For Each child As Control In target.Controls
                Dim box = TryCast(child, TextBoxBase)
                If box IsNot Nothing Then
                    box.BackColor = If(box.ReadOnly OrElse Not box.Enabled, ReadOnlyBackColor, EditBackColor)
                End If
                ChangeControlColors(child)
            Next
        End Sub

    End Class

End Namespace
