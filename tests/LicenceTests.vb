''' <summary>Login, Register and the licence check, with no licence service accepting.</summary>
<TestFixture>
Public Class LicenceTests

    <SetUp>
    Public Sub SetUp()
        ' Each test starts from the state FreshStart builds.
        FreshStart()
    End Sub

    <Test>
    Public Sub RefusedLoginLeavesTheDialogOpenUntilTheUserGoesOnUnregistered()
        Dim clicks As Integer = 0
        ' The assertion that clicks exceeds 1 shows this callback runs more than once. The first
        ' call fills in credentials and clicks Login; a later call, after the refusal message has
        ' been recorded, clicks Unregistered.
        Answer(GetType(FrmLogin), Sub(f)
                                      Dim login = DirectCast(f, FrmLogin)
                                      clicks += 1
                                      If clicks = 1 Then
                                          login.Login_User_Name.Text = "player"
                                          login.Login_Password.Text = "secret"
                                          login.BtnLogin.PerformClick()
                                      ElseIf Shown.Count > 0 Then
                                          login.BtnUnregistered.PerformClick()
                                      End If
                                  End Sub)
        My.Forms.FrmLogin.ShowDialog()
        ' Going on unregistered closes the dialog with Yes. The refusal is shown exactly once, the
        ' password is cleared and IsReady stays False.
        Assert.That(My.Forms.FrmLogin.DialogResult, [Is].EqualTo(DialogResult.Yes))
        Assert.That(clicks, [Is].GreaterThan(1))
        StringAssert.StartsWith(Messages.GetText27(), Shown.Single)
        Assert.That(My.Settings.Password, [Is].Empty)
        Assert.That(LookupTables.IsReady, [Is].False)
        My.Forms.FrmLogin.Dispose()
    End Sub

    <Test>
    Public Sub RegisterIsRefusedAndCannotGoOnUnregistered()
        Answer(GetType(FrmSessionPassword), Sub(f)
                                                Dim register = DirectCast(f, FrmSessionPassword)
                                                ' Register is clicked only before any message has
                                                ' been recorded. After the refusal appears, the
                                                ' dialog is closed, and the Unregistered button is
                                                ' expected to stay hidden.
                                                If Shown.Count = 0 Then register.BtnLogin.PerformClick() Else register.Close()
                                            End Sub)
        My.Forms.FrmSessionPassword.ShowDialog()
        Assert.That(My.Forms.FrmSessionPassword.BtnUnregistered.Visible, [Is].False)
        StringAssert.StartsWith(Messages.GetText27(), Shown.Single)
        My.Forms.FrmSessionPassword.Dispose()
    End Sub

    <Test>
    Public Sub NoLicenceWithoutTheService()
        ' Stored credentials are not enough: with the service refusing, HasValidLicense returns
        ' False.
        My.Settings.UserName = "player"
        My.Settings.Password = "secret"
        Assert.That(AppStateModule.HasValidLicense(), [Is].False)
    End Sub
End Class
