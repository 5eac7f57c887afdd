Public Class F_Plata

    ''' <summary>
    ''' F_Main fills the dialog from these settings at start-up; the user name and e-mail typed here are
    ''' kept for the next start. The ID and the date are only shown.
    ''' </summary>
    Private Sub F_Plata_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        My.Settings.UserName = txtUserName.Text
        My.Settings.UserEmail = txtEmail.Text
        My.Settings.Save()
    End Sub

End Class
