Namespace ProcessHandleWatcher
''' <summary>
''' Register, from the tray menu: the login dialog asking the licence service to register the name
''' and password, with no way on unregistered.
''' </summary>
Public Class FrmSessionPassword
    Inherits FrmLogin

    Protected Overrides ReadOnly Property ServiceAction As String
        Get
            Return "register"
        End Get
    End Property

    Private Sub FrmSessionPassword_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = "Register"
        Me.BtnLogin.Text = "Register"
        Me.BtnUnregistered.Visible = False
    End Sub
End Class
End Namespace
