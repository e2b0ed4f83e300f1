Imports System.ComponentModel
Imports System.IO

''' <summary>The tray form: start, its own log, the client's log, odds file, menu, update check and exit.</summary>
<TestFixture>
Public Class StartTests

    ''' <summary>
    ''' Root is the temporary folder from FreshStart. The update check reads version.txt from it.
    ''' </summary>
    Private Root As String

    <SetUp>
    Public Sub SetUp()
        Root = FreshStart()
    End Sub

    Private Function OwnLog() As String
        ' The program's own log sits in the data folder, apart from the panel log.
        Return File.ReadAllText(AppStateModule.ApplicationDataPath & PathLogFile)
    End Function

    <Test>
    Public Sub StartGoesOnUnregisteredAndWritesTheStartBlock()
        Dim main As FrmMain = MainForm()
        ' The load handler is called directly. The login dialog is answered with BtnUnregistered,
        ' and the licence address set in FreshStart gets no answer.
        CallMember(main, "FrmMain_Load", main, EventArgs.Empty)
        StringAssert.StartsWith("Application Start" & Environment.NewLine & "Program Starting at ", OwnLog())
        StringAssert.Contains("PsHndWtchr 1.0.0.0", OwnLog())
        Assert.That(AppStateModule.IsRegistered, [Is].False)
        ' No error dialog may appear during a normal start.
        Assert.That(Shown, [Is].Empty)
    End Sub

    <Test>
    Public Sub OwnLogRollsOverPast100KB()
        Dim main As FrmMain = MainForm()
        File.WriteAllText(AppStateModule.ApplicationDataPath & PathLogFile, "old" & vbCrLf)
        CallMember(main, "FrmMain_Load", main, EventArgs.Empty)
        ' A small existing log is kept and appended to, and no archive is made.
        StringAssert.StartsWith("old", OwnLog())
        Assert.That(File.Exists(AppStateModule.ApplicationDataPath & ArcLogFile), [Is].False)

        ' 102401 bytes is 100 × 1024 + 1, one byte over 100 KB. That is enough to move the whole
        ' file to the archive, which is why the archive has exactly that length.
        File.WriteAllText(AppStateModule.ApplicationDataPath & PathLogFile, New String("x"c, 102401))
        CallMember(main, "FrmMain_Load", main, EventArgs.Empty)
        Assert.That(New FileInfo(AppStateModule.ApplicationDataPath & ArcLogFile).Length, [Is].EqualTo(102401))
        StringAssert.StartsWith("Application Start", OwnLog())
    End Sub

    <Test>
    Public Sub RequiredFilesAreChecked()
        Assert.That(CallMember(GetType(FrmMain), "CheckFiles"), [Is].True)
        Dim required As String = Path.Combine(Application.StartupPath, "el.dll")
        ' One required file is moved away. The Finally puts it back even if the assertion fails,
        ' so later tests still find it.
        File.Move(required, required & ".away")
        Try
            Assert.That(CallMember(GetType(FrmMain), "CheckFiles"), [Is].False)
        Finally
            File.Move(required & ".away", required)
        End Try
        ' The missing file's name is shown once, after the GetText08 text.
        Assert.That(Shown, [Is].EqualTo({Messages.GetText08() & "el.dll"}))
    End Sub

    <Test>
    Public Sub CheckRunnedBeforeLetsOnlyTheFirstLevelOn()
        ' At "0" the first call is allowed and "1" is refused. With True as the second argument,
        ' "7" is allowed too.
        Assert.That(CallMember(GetType(FrmMain), "CheckRunnedBefore", "0", False), [Is].True)
        Assert.That(CallMember(GetType(FrmMain), "CheckRunnedBefore", "1", False), [Is].False)
        Assert.That(CallMember(GetType(FrmMain), "CheckRunnedBefore", "7", True), [Is].True)
    End Sub

    <Test>
    Public Sub TraduciSwitchesTheTextsSetAtRunTime()
        LookupTables.Traduci("ITA")
        Assert.That(TextResources.GetString27(), [Is].EqualTo("Tavoli: "))
        LookupTables.Traduci(HW.Dizionario.Rus)
        Assert.That(Messages.GetText17(), [Is].EqualTo("Число больших блайндов — только цифры."))
        ' An unknown language code falls back to the English texts.
        LookupTables.Traduci("XYZ")
        Assert.That(TextResources.GetString27(), [Is].EqualTo("Tables: "))
    End Sub

    <Test>
    Public Sub OddsFileLoadsAndReloadsWhenItChanges()
        Dim main As FrmMain = MainForm()
        ' The current table is kept so the Finally can put it back.
        Dim defaults As Double() = LookupTables.TwoCardOdds
        Dim oddsFile As String = AppStateModule.LocalDataPath & PathMyOdds
        Try
            ' The "#" line is skipped. Row 9 replaces only the nine-outs entries, so entry 8 keeps
            ' its default.
            File.WriteAllText(oddsFile, "# outs two-cards one-card" & vbCrLf & "9 5000 2500" & vbCrLf)
            CallMember(main, "OddsFileTimer_Elapsed", Nothing, Nothing)
            Assert.That(LookupTables.IsOddsLoaded, [Is].True)
            Assert.That(LookupTables.TwoCardOdds(9), [Is].EqualTo(5000))
            Assert.That(LookupTables.TwoCardOdds(8), [Is].EqualTo(defaults(8)))

            File.WriteAllText(oddsFile, "9 4100 2000" & vbCrLf)
            ' The file is reloaded only when its write time changes. Moving the time ahead makes
            ' the change certain even when both writes fall within the same clock tick.
            File.SetLastWriteTime(oddsFile, Now.AddMinutes(1))
            CallMember(main, "OddsFileTimer_Elapsed", Nothing, Nothing)
            Assert.That(LookupTables.TwoCardOdds(9), [Is].EqualTo(4100))

            File.WriteAllText(oddsFile, "9 lots" & vbCrLf)
            File.SetLastWriteTime(oddsFile, Now.AddMinutes(2))
            CallMember(main, "OddsFileTimer_Elapsed", Nothing, Nothing)
            ' An unreadable row marks the odds as not loaded, but keeps the values from the last
            ' good load.
            Assert.That(LookupTables.IsOddsLoaded, [Is].False)
            Assert.That(LookupTables.TwoCardOdds(9), [Is].EqualTo(4100))
        Finally
            LookupTables.TwoCardOdds = defaults
        End Try
    End Sub

    <Test>
    Public Sub IntegrityCheckFiresWhenTheExecutableChanges()
        ' The two values agree while the executable is unchanged. Appending one byte makes them
        ' differ.
        Assert.That(LookupTables.ExecutableSize, [Is].EqualTo(LookupTables.ElapsedTicks))
        Dim executable As String = GetType(FrmMain).Assembly.Location
        Dim size As Long = New FileInfo(executable).Length
        Using changed As New FileStream(executable, FileMode.Append)
            changed.WriteByte(0)
        End Using
        Try
            Assert.That(LookupTables.ExecutableSize, [Is].Not.EqualTo(LookupTables.ElapsedTicks))
        Finally
            Using restored As New FileStream(executable, FileMode.Open)
                ' Truncating to the saved length restores the executable for later tests.
                restored.SetLength(size)
            End Using
        End Try
        LookupTables.ReportTampering(String.Empty)
        ' The report shows BigErr and GetText18 in a single dialog.
        Assert.That(Shown, [Is].EqualTo({BigErr & ": " & Messages.GetText18()}))
    End Sub

    <Test>
    Public Sub DialogsTakeTheMenuItemsAndGiveThemBack()
        Dim main As FrmMain = MainForm()
        CallMember(main, "InfoToolStripMenuItem_Click", Nothing, EventArgs.Empty)
        ' While the info dialog is open the three menu items are disabled and Help stays enabled.
        ' Closing the dialog enables them again.
        Assert.That(main.RegisterToolStripMenuItem.Enabled Or main.InfoToolStripMenuItem.Enabled Or main.OptionsToolStripMenuItem.Enabled, [Is].False)
        Assert.That(main.HelpToolStripMenuItem.Enabled, [Is].True)
        My.Forms.FrmTxtInfo.Close()
        Assert.That(main.RegisterToolStripMenuItem.Enabled And main.InfoToolStripMenuItem.Enabled And main.OptionsToolStripMenuItem.Enabled, [Is].True)

        CallMember(main, "OptionsToolStripMenuItem_Click", Nothing, EventArgs.Empty)
        Assert.That(main.OptionsToolStripMenuItem.Enabled, [Is].False)
        ' Cancelling the options dialog also gives the Options item back.
        My.Forms.FrmOpzioni.BtnCancel.PerformClick()
        Assert.That(main.OptionsToolStripMenuItem.Enabled, [Is].True)
    End Sub

    <Test>
    Public Sub UpdateCheckOffersOnlyANewerVersion()
        Dim main As FrmMain = MainForm()
        Dim offered As Integer = 0
        ' Each offer is counted, then answered with btnLater so the dialog closes.
        Answer(GetType(FrmUpdateInfo), Sub(f)
                                           offered += 1
                                           DirectCast(f, FrmUpdateInfo).btnLater.PerformClick()
                                       End Sub)
        For Each answered As String In {"99", "101"}
            File.WriteAllText(Path.Combine(Root, "version.txt"), answered & vbLf)
            ' The worker's DoWork and completion handlers are called in order on the test thread.
            ' A version of 99 brings no offer and 101 brings one.
            CallMember(main, "UpdateWorker_DoWork", Nothing, New DoWorkEventArgs(Nothing))
            CallMember(main, "UpdateWorker_RunWorkerCompleted", Nothing, New RunWorkerCompletedEventArgs(Nothing, Nothing, False))
            Assert.That(offered, [Is].EqualTo(If(answered = "99", 0, 1)))
        Next
    End Sub

    <Test>
    Public Sub ClientLogIsForwardedAndFollowedAcrossItsRollOver()
        Dim main As FrmMain = MainForm()
        Dim clientLog As String = CStr(GetField(main, "ClientLog"))
        Dim rotatedLog As String = CStr(GetField(main, "RotatedClientLog"))
        ' The slot and WindowHandle both name table ABCD, so forwarded lines reach a panel for
        ' that table.
        AppStateModule.HandleSlots(1) = New IntPtr(&HABCD)
        AppStateModule.WindowHandle = New IntPtr(&HABCD)
        LookupTables.Level = 1
        Dim newHand As String = "TABLE 0000ABCD NEWHAND" & vbCrLf
        ' The first tick reads the existing log, which MainForm filled with one line of "#". Only
        ' lines appended after it are counted.
        CallMember(main, "LogTimer_Elapsed", Nothing, Nothing)
        File.AppendAllText(clientLog, newHand & "TABLE 00001234 NEWHAND" & vbCrLf)
        CallMember(main, "LogTimer_Elapsed", Nothing, Nothing)
        ' The ABCD line counts and the 00001234 line does not.
        Assert.That(AppStateModule.HandCount, [Is].EqualTo(1))

        ' The rotated file holds the old content plus one new hand that had not been read yet. The
        ' new file holds one more, so both are counted: 1 + 1 + 1 = 3.
        File.WriteAllText(rotatedLog, File.ReadAllText(clientLog) & newHand)
        File.WriteAllText(clientLog, newHand)
        CallMember(main, "LogTimer_Elapsed", Nothing, Nothing)
        Assert.That(AppStateModule.HandCount, [Is].EqualTo(3))
        Assert.That(Label(My.Forms.FrmPanel1, "HandLabel").Text, [Is].EqualTo(ResourceHolder.GetStatusText()))
        My.Forms.FrmPanel1.Dispose()

        ' A log that cannot be opened is logged once and read again on the next tick.
        File.Delete(clientLog)
        ' The tick runs on another thread with a three-second wait, so a tick that hangs fails the
        ' test instead of blocking it.
        Dim tick = Threading.Tasks.Task.Run(Sub() CallMember(main, "LogTimer_Elapsed", Nothing, Nothing))
        Dim ended As Boolean = tick.Wait(3000)
        ' The log is written again so later ticks can open it.
        File.WriteAllText(clientLog, newHand)
        Assert.That(ended, [Is].True)
        StringAssert.Contains("Add Log Read Error", OwnLog())
    End Sub

    <Test>
    Public Sub KeyPairsHashAndServeAsDictionaryKeys()
        Dim pairs As New Dictionary(Of KeyPair(Of Integer, String), Integer) From {{New KeyPair(Of Integer, String)(1, "a"), 7}}
        Assert.That(pairs(New KeyPair(Of Integer, String)(1, "a")), [Is].EqualTo(7))
        ' A key with the same first value but Nothing as the second is a different key.
        Assert.That(pairs.ContainsKey(New KeyPair(Of Integer, String)(1, Nothing)), [Is].False)
    End Sub

    <Test>
    Public Sub ExitWritesTheExitBlock()
        Dim main As FrmMain = MainForm()
        ' The closing handler is called directly, so the form is not closed, which would end the
        ' test process.
        CallMember(main, "FrmMain_FormClosing", main, New FormClosingEventArgs(CloseReason.UserClosing, False))
        StringAssert.EndsWith("Bye Bye ;-)" & Environment.NewLine & "**********" & Environment.NewLine, OwnLog())
        StringAssert.Contains("Program Exit at ", OwnLog())
        ' Visible is set back so later tests find the tray form shown as MainForm left it.
        main.Visible = True
    End Sub
End Class
