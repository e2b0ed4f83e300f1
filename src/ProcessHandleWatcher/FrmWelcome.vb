' Shows a welcome dialog that marks the application as registered and locks four main-window menus
' until it closes. Load greets the saved user and disables the menus, and a timer counts down
' before Button1 can be used. Clicking Button1 returns Yes, and FormClosed then re-enables the
' same menus.
Imports System.Timers

Namespace ProcessHandleWatcher
Public Class FrmWelcome
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        ' Only this button sets the Yes result, and it stays disabled until the countdown ends.
        Me.DialogResult = System.Windows.Forms.DialogResult.Yes
        Me.Close()

    End Sub

    Private Sub FrmWelcome_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed

        ' These are the same four items that Load disabled, so they are restored however the form
        ' closes.
        My.Forms.FrmMain.InfoToolStripMenuItem.Enabled = True
        My.Forms.FrmMain.RegisterToolStripMenuItem.Enabled = True
        My.Forms.FrmMain.OptionsToolStripMenuItem.Enabled = True
        My.Forms.FrmMain.HelpToolStripMenuItem.Enabled = True
    End Sub

    Private Sub FrmWelcome_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.PictureBox1.Image = ImageResources.GetIcon02().ToBitmap()
        Me.Label3.Text &= My.Settings.UserName & TextResources.GetString54()
        AppStateModule.IsRegistered = True
        My.Forms.FrmMain.InfoToolStripMenuItem.Enabled = False
        My.Forms.FrmMain.RegisterToolStripMenuItem.Enabled = False
        My.Forms.FrmMain.OptionsToolStripMenuItem.Enabled = False
        My.Forms.FrmMain.HelpToolStripMenuItem.Enabled = False

    End Sub

    Private Sub Timer1_Elapsed(sender As Object, e As ElapsedEventArgs) Handles Timer1.Elapsed

        ' Static keeps the count between ticks, so three ticks take it from 3 through 2 and 1 to
        ' 0.
        Static iTime As System.Int32 = 3

        iTime -= 1

        Me.Button1.Text = TextResources.GetString51() + iTime.ToString(Globalization.CultureInfo.CurrentCulture) + TextResources.GetString51()

        If iTime = 0 Then

            Me.Timer1.Stop()
            Me.Button1.Enabled = True
            Me.Button1.Text = ResourceHolder.WelcomeButtonText

        End If

    End Sub
End Class
End Namespace
