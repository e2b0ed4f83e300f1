Namespace ProcessHandleWatcher
''' <summary>
''' Login at start and for each new table while unregistered. Yes lets the program go on: after a
''' login the licence service accepts, or when the user goes on unregistered. A refused login
''' leaves the dialog open.
''' </summary>
Public Class FrmLogin

    ''' <summary>What the service is asked to do with the name and password.</summary>
    Protected Overridable ReadOnly Property ServiceAction As String
        Get
            Return "login"
        End Get
    End Property

    Private Sub FrmLogin_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = ImageResources.GetIcon01()
        If Me.Login_User_Name.Text = String.Empty Then Me.Login_User_Name.Text = My.Settings.UserName
    End Sub

    Private Sub BtnLogin_Click(sender As Object, e As EventArgs) Handles BtnLogin.Click
        Dim Answer As String = AppStateModule.AskLicenceService(ServiceAction, Me.Login_User_Name.Text, Me.Login_Password.Text)
        Select Case Answer
            Case "OK"
                My.Settings.UserName = Me.Login_User_Name.Text
                My.Settings.Password = Me.Login_Password.Text
                My.Settings.Save()
                LookupTables.IsReady = True
                FrmWelcome.ShowDialog()
                Me.DialogResult = DialogResult.Yes
            Case "WRONGUSER"
                FrmWrongUser.ShowMessage(Me.Login_User_Name.Text)
                FrmWrongUser.ShowDialog()
            Case Else
                FrmTxtError.Error_List_Figure.Image = SystemIcons.Exclamation.ToBitmap
                FrmTxtError.Error_List_Txt.Text = Messages.GetText27() & vbCrLf & vbCrLf & Answer
                FrmTxtError.ShowDialog()
        End Select
    End Sub

    Private Sub BtnUnregistered_Click(sender As Object, e As EventArgs) Handles BtnUnregistered.Click
        Me.DialogResult = DialogResult.Yes
    End Sub
End Class
End Namespace
