' Shows both user names so the user can compare them: the saved one from settings and the one
' passed to ShowMessage. The user can then close the form or clear the saved credentials.
Namespace ProcessHandleWatcher
Public Class FrmWrongUser

    Friend Sub ShowMessage(ByVal userName As String)
        Me.lblUser2.Text = userName
    End Sub

    Private Sub FrmWrongUser_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Icon = ImageResources.GetIcon01()

        Me.lblUser1.Text = My.Settings.UserName

    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click

        Me.Close()

    End Sub

    Private Sub btnContinue_Click(sender As Object, e As EventArgs) Handles btnContinue.Click

        ' Both settings are saved as empty, so the stored user name and password are cleared for
        ' later runs.
        My.Settings.UserName = String.Empty
        My.Settings.Password = String.Empty
        My.Settings.Save()
        Me.Close()

    End Sub
End Class
End Namespace
