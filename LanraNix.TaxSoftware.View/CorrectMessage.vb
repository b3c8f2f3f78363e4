Imports LanraNix.Utilities.View.WinForms

''' <summary>
''' Tells the user how a corrected form is entered, when Corrected is checked on a form.
''' </summary>
Public Class CorrectMessage

    Private Sub CorrectMessage_Load(sender As Object, e As EventArgs) Handles Me.Load
        Style.ChangeFormColors(Me)
        lblMessage.Text = "You are entering a corrected form." & Environment.NewLine & Environment.NewLine &
            "Enter every amount and box as it should have been reported, including the ones that were right on the original form. " &
            "An amount left empty is reported as zero." & Environment.NewLine & Environment.NewLine &
            "Send the corrected form to the recipient and file it with the IRS; it takes the place of the original form."
    End Sub

End Class
