Imports System.Globalization

''' <summary>The options dialog and the statistics popup.</summary>
<TestFixture>
Public Class DialogTests

    ''' <summary>
    ''' Each test starts from the state FreshStart builds.
    ''' </summary>
    <SetUp>
    Public Sub SetUp()
        FreshStart()
    End Sub

    <Test>
    Public Sub OptionsShowTheSettingsAndOkSavesThem()
        ' Per the assertion below, MainSound 4, "FRA", 13 and 2 appear as OptDoppia, optFra, optKK
        ' and OptRepeatImproved. The non-short-circuit And requires all four options to be
        ' checked.
        My.Settings.MainSound = 4
        My.Settings.Lang = "FRA"
        My.Settings.SuperBuzzs = 2
        My.Settings.SuperBB = 7
        My.Settings.AlertCards = 13
        Dim options As New FrmOpzioni
        options.Show()
        Assert.That(options.OptDoppia.Checked And options.optFra.Checked And options.optKK.Checked And options.OptRepeatImproved.Checked, [Is].True)
        Assert.That({options.cmbSuperBuzzs.Text, options.txtSuperBB.Text}, [Is].EqualTo({"2", "7"}))
        ' Showing the dialog applies the saved French language, whose text has a space before the
        ' colon, unlike the English "Tables: " below.
        Assert.That(TextResources.GetString27(), [Is].EqualTo("Tables : "))

        ' OptTris saves MainSound as 6 and optEng saves "ENG". ChkShowOdds enables OddsFileTimer,
        ' which is stopped afterwards.
        options.OptTris.Checked = True
        options.optEng.Checked = True
        options.ChkShowOdds.Checked = True
        options.cmbSuperBuzzs.Text = "3"
        options.txtSuperBB.Text = "12"
        options.BtnOk.PerformClick()
        ' AlertCards is not edited here, so it keeps 13.
        Assert.That({My.Settings.MainSound, My.Settings.SuperBuzzs, My.Settings.SuperBB, My.Settings.AlertCards}, [Is].EqualTo({6, 3, 12, 13}))
        Assert.That(My.Settings.Lang, [Is].EqualTo("ENG"))
        Assert.That(My.Forms.FrmMain.OddsFileTimer.Enabled, [Is].True)
        My.Forms.FrmMain.OddsFileTimer.Stop()
    End Sub

    <Test>
    Public Sub BigBlindsTakeDigitsOnlyAndNoBuzzSwitchesThePreflopAlertOff()
        My.Settings.SuperBB = 7
        My.Settings.SuperBuzzs = 1
        Dim options As New FrmOpzioni
        options.Show()
        ' "7x" is rejected: the digits-only message is recorded once and the box reverts to "7".
        options.txtSuperBB.Text = "7x"
        Assert.That(Shown, [Is].EqualTo({Messages.GetText17()}))
        Assert.That(options.txtSuperBB.Text, [Is].EqualTo("7"))

        ' Buzz index 0 disables the big-blind box and the preflop controls, and index 1 re-enables
        ' them.
        options.cmbSuperBuzzs.SelectedIndex = 0
        Assert.That(options.txtSuperBB.Enabled Or options.optAA.Enabled Or options.lblPreflopBuzzs.Enabled, [Is].False)
        options.cmbSuperBuzzs.SelectedIndex = 1
        Assert.That(options.txtSuperBB.Enabled, [Is].True)
        options.Close()
    End Sub

    <Test>
    Public Sub CancelUndoesTheLanguagePreviewAndDefaultsTouchOnlyTheControls()
        My.Settings.SuperBB = 9
        Dim options As New FrmOpzioni
        options.Show()
        ' Choosing Italian previews it at once. Default resets only the controls, and Cancel
        ' restores the English text and leaves SuperBB at 9.
        options.optIta.Checked = True
        Assert.That(TextResources.GetString27(), [Is].EqualTo("Tavoli: "))
        options.ChkPair.Checked = True
        options.BtnDefault.PerformClick()
        Assert.That(options.ChkPair.Checked, [Is].False)
        Assert.That({options.cmbSuperBuzzs.Text, options.txtSuperBB.Text}, [Is].EqualTo({"0", "5"}))
        options.BtnCancel.PerformClick()
        Assert.That(TextResources.GetString27(), [Is].EqualTo("Tables: "))
        Assert.That(My.Settings.SuperBB, [Is].EqualTo(9))
    End Sub

    <Test>
    Public Sub TrayClickTogglesStatisticsThatShowUptimeHandsStartAndKeepTheirPlace()
        Dim main As FrmMain = MainForm()
        ' A start time 3725 seconds ago is 1 h 2 min 5 s, so the uptime reads "01:02:05".
        AppStateModule.StartTime = Now.AddSeconds(-3725)
        AppStateModule.HandCount = 12
        My.Settings.StatsX = 30
        My.Settings.StatsY = 40
        Dim leftClick As New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)
        Try
            CallMember(main, "NotifyIcon1_MouseClick", Nothing, leftClick)
        Catch ex As EntryPointNotFoundException
            ' Shown asks user32 for the foreground window, which Mono does not have.
        End Try
        Dim stats As FrmStats = My.Forms.FrmStats
        Dim prefix As String = TextResources.GetString11() & "  "
        Assert.That({stats.lblTime.Text, stats.lblHands.Text, stats.lblStart.Text}, [Is].EqualTo({prefix & "01:02:05", prefix & "12", prefix & AppStateModule.StartTime.ToString(CultureInfo.CurrentCulture)}))
        Assert.That(stats.Location, [Is].EqualTo(New Point(30, 40)))

        ' The second click hides the popup and saves the moved position, 123 and 45, to the
        ' settings.
        stats.Location = New Point(123, 45)
        CallMember(main, "NotifyIcon1_MouseClick", Nothing, leftClick)
        Assert.That(stats.Visible, [Is].False)
        Assert.That({My.Settings.StatsX, My.Settings.StatsY}, [Is].EqualTo({123, 45}))
    End Sub
End Class
