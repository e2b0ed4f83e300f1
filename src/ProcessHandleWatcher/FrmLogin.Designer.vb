Namespace ProcessHandleWatcher
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmLogin
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblUser = New System.Windows.Forms.Label()
        Me.Login_User_Name = New System.Windows.Forms.TextBox()
        Me.lblPassword = New System.Windows.Forms.Label()
        Me.Login_Password = New System.Windows.Forms.TextBox()
        Me.BtnLogin = New System.Windows.Forms.Button()
        Me.BtnUnregistered = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.lblUser.Location = New System.Drawing.Point(12, 15)
        Me.lblUser.Name = "lblUser"
        Me.lblUser.Size = New System.Drawing.Size(80, 20)
        Me.lblUser.Text = "User name"
        Me.Login_User_Name.Location = New System.Drawing.Point(98, 12)
        Me.Login_User_Name.Name = "Login_User_Name"
        Me.Login_User_Name.Size = New System.Drawing.Size(200, 20)
        Me.lblPassword.Location = New System.Drawing.Point(12, 41)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.Size = New System.Drawing.Size(80, 20)
        Me.lblPassword.Text = "Password"
        Me.Login_Password.Location = New System.Drawing.Point(98, 38)
        Me.Login_Password.Name = "Login_Password"
        Me.Login_Password.PasswordChar = "*"c
        Me.Login_Password.Size = New System.Drawing.Size(200, 20)
        Me.BtnLogin.Location = New System.Drawing.Point(98, 70)
        Me.BtnLogin.Name = "BtnLogin"
        Me.BtnLogin.Size = New System.Drawing.Size(75, 23)
        Me.BtnLogin.Text = "Login"
        Me.BtnUnregistered.Location = New System.Drawing.Point(179, 70)
        Me.BtnUnregistered.Name = "BtnUnregistered"
        Me.BtnUnregistered.Size = New System.Drawing.Size(119, 23)
        Me.BtnUnregistered.Text = "Go on unregistered"
        Me.AcceptButton = Me.BtnLogin
        Me.ClientSize = New System.Drawing.Size(312, 105)
        Me.Controls.Add(Me.lblUser)
        Me.Controls.Add(Me.Login_User_Name)
        Me.Controls.Add(Me.lblPassword)
        Me.Controls.Add(Me.Login_Password)
        Me.Controls.Add(Me.BtnLogin)
        Me.Controls.Add(Me.BtnUnregistered)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmLogin"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Login"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblUser As System.Windows.Forms.Label
    Friend WithEvents Login_User_Name As System.Windows.Forms.TextBox
    Friend WithEvents lblPassword As System.Windows.Forms.Label
    Friend WithEvents Login_Password As System.Windows.Forms.TextBox
    Friend WithEvents BtnLogin As System.Windows.Forms.Button
    Friend WithEvents BtnUnregistered As System.Windows.Forms.Button
End Class
End Namespace
