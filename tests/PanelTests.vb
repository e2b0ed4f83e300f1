Imports System.Drawing.Imaging
Imports System.IO

''' <summary>A table panel, fed with the client's log lines as FrmMain hands them on.</summary>
<TestFixture>
Public Class PanelTests

    <SetUp>
    Public Sub SetUp()
        ' Each test starts from reset settings, new temporary folders, cleared handle slots and
        ' counters, English texts and an empty list of shown dialog texts. Settings a test
        ' changes, such as SuperBuzzs, AlertCards, HandStrength or Level, therefore never carry
        ' into the next test.
        FreshStart()
    End Sub

    ''' <summary>A panel on table ABCD after a new hand, its hole cards and the board lines given.</summary>
    Private Shared Function Hand(ByVal hole As String, ParamArray board() As String) As FrmPanel1
        ' NewPanel sets WindowHandle before building the panel, so the panel belongs to table
        ' &HABCD. The log lines name that table as eight hex digits, 0000ABCD.
        Dim panel As FrmPanel1 = NewPanel(&HABCD)
        ' NEWHAND goes first so the hand is reset and counted before the hole cards are read. Feed
        ' returns only after the starting-hand worker has finished.
        Feed(panel, "TABLE 0000ABCD NEWHAND", "TABLE 0000ABCD HOLE " & hole)
        ' Each board string becomes its own BOARD line. A flop, turn and river given separately
        ' arrive as three lines in one Feed call.
        If board.Length > 0 Then Feed(panel, board.Select(Function(cards) "TABLE 0000ABCD BOARD " & cards).ToArray)
        Return panel
    End Function

    <Test>
    Public Sub StartingHandShowsItsCardsRatingAndArmsTheAlert()
        ' A SuperBuzzs of 1 is what arms the alert for this hand. Under the reset settings the
        ' same cards leave ArmedFlag False.
        My.Settings.SuperBuzzs = 1
        Dim panel As FrmPanel1 = Hand("14c 13c")
        ' Both hole card codes, 14c and 13c, have to produce an image.
        Assert.That(DirectCast(CallMember(panel, "GetCard1Picture"), PictureBox).Image, [Is].Not.Null)
        Assert.That(DirectCast(CallMember(panel, "GetCard2Picture"), PictureBox).Image, [Is].Not.Null)
        Assert.That(Label(panel, "GroupLabel").Text, [Is].EqualTo(StringTable.ly(-2064318195)))
        ' The tint checked here comes with the reset HandStrength setting. The TestCase below
        ' shows strengths 1 and 2 giving other tints.
        Assert.That(Label(panel, "GroupLabel").BackColor, [Is].EqualTo(Color.LightCyan))
        Assert.That(Label(panel, "HandLabel").Text, [Is].EqualTo(ResourceHolder.NoPairText()))
        Assert.That(GetField(panel, "ArmedFlag"), [Is].True)

        ' A second NEWHAND on the same panel replaces the hand. The pocket pair is shown with its
        ' rank as "7", without the leading zero of "07c".
        Feed(panel, "TABLE 0000ABCD NEWHAND", "TABLE 0000ABCD HOLE 07c 07k")
        Assert.That(Label(panel, "HandLabel").Text, [Is].EqualTo(ResourceHolder.PocketPairText() & "7"))
        ' Two, because each NEWHAND line of this table is counted once: one from Hand and one
        ' here.
        Assert.That(AppStateModule.HandCount, [Is].EqualTo(2))
    End Sub

    <TestCase(1, "Lavender"), TestCase(2, "Khaki")>
    Public Sub PercentileRatingsAnswerUnknownHandsWithTheirFixedText(ByVal strength As Integer, ByVal tint As String)
        My.Settings.HandStrength = strength
        Dim panel As FrmPanel1 = Hand("14c 13k")
        Assert.That(Label(panel, "GroupLabel").Text, [Is].EqualTo(StringTable.ly(-2064302929)))
        Assert.That(Label(panel, "GroupLabel").BackColor, [Is].EqualTo(Color.FromName(tint)))
    End Sub

    <Test>
    Public Sub AlertIsArmedOnlyWithBuzzesBelowTheThresholdForKnownAlertCards()
        ' Under the reset settings the suited 14c 13c hand does not arm the alert.
        Assert.That(GetField(Hand("14c 13c"), "ArmedFlag"), [Is].False)
        My.Settings.SuperBuzzs = 2
        My.Settings.AlertCards = 13
        ' SuperBuzzs 2 with AlertCards 13 arms it, while AlertCards 12 below does not.
        Assert.That(GetField(Hand("14c 13c"), "ArmedFlag"), [Is].True)
        My.Settings.AlertCards = 12
        Assert.That(GetField(Hand("14c 13c"), "ArmedFlag"), [Is].False)
        My.Settings.AlertCards = 14
        ' No NEWHAND line is sent here, so only the HOLE line is read. ThresholdLevel is raised to
        ' 80000 before it arrives, and the alert stays off.
        Dim panel As FrmPanel1 = NewPanel(&HABCD)
        SetField(panel, "ThresholdLevel", 80000)
        Feed(panel, "TABLE 0000ABCD HOLE 14c 13c")
        Assert.That(GetField(panel, "ArmedFlag"), [Is].False)
    End Sub

    <Test>
    Public Sub OnlyTheLinesOfThisTableCount()
        Dim panel As FrmPanel1 = NewPanel(&HABCD)
        ' The line for table 00001234 is ignored. The lowercase "table 0000abcd" line still
        ' counts, so its CALL sets CallAmount to 2.5. "0000ABCDNEWHAND", with no space after the
        ' table, is not read as a new hand, so HandCount stays 0.
        Feed(panel, "TABLE 00001234 NEWHAND", "table 0000abcd CALL 2.50", "TABLE 0000ABCDNEWHAND")
        Assert.That(AppStateModule.HandCount, [Is].EqualTo(0))
        Assert.That(GetField(panel, "CallAmount"), [Is].EqualTo(2.5))
    End Sub

    ''' <summary>
    ''' Columns are hole, flop, turn, river and the expected text in "|"-separated pieces. For
    ''' example, "db|14|dc|7" becomes ResourceText("db") &amp; "14" &amp; ResourceText("dc") &amp;
    ''' "7".
    ''' </summary>
    <TestCase("14c 13k", "14p 07t 02c", "", "", "cz|14| top")>
    <TestCase("14c 07k", "14p 02t 03c", "07c", "", "db|14|dc|7")>
    <TestCase("07c 07k", "07p 14t 02c", "", "", "ds|7")>
    <TestCase("09c 10k", "11p 12t 02c", "13c", "02k", "dm|13")>
    <TestCase("14c 09c", "02c 05c 11c", "", "", "cx|14")>
    <TestCase("14c 14k", "14p 07t 07c", "", "", "dd|14|dc|7")>
    <TestCase("14c 14k", "14p 14t 02c", "", "", "di|14")>
    <TestCase("09c 10c", "11c 12c 13c", "", "", "dn|13")>
    <TestCase("09c 10k", "11p 12t 02c", "", "", "cv|(12)| + |open-ended")>
    <TestCase("14c 09c", "02c 07c 13k", "", "", "cv|14| + |dk")>
    Public Sub BoardDescribesTheMadeHandAndTheDraws(ByVal hole As String, ByVal flop As String, ByVal turn As String, ByVal river As String, ByVal expected As String)
        ' Empty turn and river strings are dropped, so a flop-only case sends one BOARD line. The
        ' fourth case sends three lines.
        Dim board = {flop, turn, river}.Where(Function(cards) cards <> String.Empty).ToArray
        ' Only two-character pieces that begin with a letter are resource keys. "14" starts with a
        ' digit and "(12)" has four characters, so both are kept as written, as are "7" and "
        ' top".
        Dim words = expected.Split("|"c).Select(Function(word) If(word.Length = 2 AndAlso Char.IsLetter(word(0)), Messages.ResourceText(word), word))
        Assert.That(Label(Hand(hole, board), "HandLabel").Text, [Is].EqualTo(String.Concat(words)))
    End Sub

    <Test>
    Public Sub OutsAreCountedAndTheirOddsColouredAgainstPotOdds()
        ' Two hole clubs with two clubs on the flop and two cards to come: the figure must be
        ' TwoCardOdds(9), beside the flush outs text.
        Dim panel As FrmPanel1 = Hand("14c 09c", "02c 07c 13k")
        ' The argument is the figure the odds are coloured against: 25 gives GreenYellow and 40
        ' gives Tomato for the same nine outs.
        CallMember(panel, "UpdateDisplay", 25.0)
        Assert.That(Label(panel, "OddsCalcLabel").Text, [Is].EqualTo(TextResources.GetString09() & ResourceHolder.FlushOutsText()))
        Assert.That(Label(panel, "OddsPercentLabel").BackColor, [Is].EqualTo(Color.GreenYellow))
        ' The table value is divided by 100 before formatting. An entry of 5000, as the odds file
        ' test loads, would be shown as 50 in that format.
        Assert.That(Label(panel, "OddsPercentLabel").Text, [Is].EqualTo((LookupTables.TwoCardOdds(9) / 100).ToString(StringTable.ly(-2064303492))))
        CallMember(panel, "UpdateDisplay", 40.0)
        Assert.That(Label(panel, "OddsPercentLabel").BackColor, [Is].EqualTo(Color.Tomato))
        ' An argument as large as 9999 replaces the figure with a fixed text.
        CallMember(panel, "UpdateDisplay", 9999.0)
        Assert.That(Label(panel, "OddsPercentLabel").Text, [Is].EqualTo(TextResources.GetString13()))

        ' A turn card leaves one card to come, so the same nine outs are read from OneCardOdds
        ' instead.
        Feed(panel, "TABLE 0000ABCD BOARD 03k")
        CallMember(panel, "UpdateDisplay", 15.0)
        Assert.That(Label(panel, "OddsPercentLabel").Text, [Is].EqualTo((LookupTables.OneCardOdds(9) / 100).ToString(StringTable.ly(-2064303492))))

        ' With no draw the panel shows GetString18, and the percent label turns Tomato at the same
        ' argument of 25.
        panel = Hand("14c 13k", "14p 07t 02c")
        CallMember(panel, "UpdateDisplay", 25.0)
        Assert.That(Label(panel, "OddsCalcLabel").Text, [Is].EqualTo(TextResources.GetString18()))
        Assert.That(Label(panel, "OddsPercentLabel").BackColor, [Is].EqualTo(Color.Tomato))

        ' Level 3 turns OddsCalcLabel Violet. FreshStart sets Level back to 0 for later tests.
        LookupTables.Level = 3
        CallMember(panel, "UpdateDisplay", 25.0)
        Assert.That(Label(panel, "OddsCalcLabel").BackColor, [Is].EqualTo(Color.Violet))
    End Sub

    <Test>
    Public Sub CapturedPixelsAreTurnedIntoColumnsAndRead()
        Dim panel As FrmPanel1 = NewPanel(&HABCD)
        ' CaptureWidth is set before the frame is written.
        SetField(panel, "CaptureWidth", 700)
        Using frame As New Bitmap(20, 12, PixelFormat.Format32bppArgb)
            Using painter As Graphics = Graphics.FromImage(frame)
                painter.Clear(Color.White)
                ' A white 20×12 frame with one black 4×8 block at (2,2) is the only dark area the
                ' reader sees.
                painter.FillRectangle(Brushes.Black, 2, 2, 4, 8)
            End Using
            ' The frame is accepted, but no pot is read from it, which leaves PotAmount at -10.
            Assert.That(CallMember(panel, "WriteAsciiFrame", frame, 0), [Is].True)
            Assert.That(GetField(panel, "PotAmount"), [Is].EqualTo(-10))
            Assert.That(CallMember(GetType(FrmPanel1), "ReadCardCorner", frame), [Is].EqualTo("00" & StringTable.ly(-2064315507)))
        End Using
        ' Each string is one column of the glyph, "***" filled and "   " empty. The blank columns
        ' split this array into a four-column glyph and a two-column glyph, which decode to two
        ' characters.
        Dim columns As String() = {"   ", "***", "***", "***", "***", "   ", "***", "***", "   "}
        ' The array is cast to Object so it reaches the method as one argument. Passed as String()
        ' to a ParamArray of Object it would be spread into separate arguments.
        Assert.That(CallMember(GetType(FrmPanel1), "DecodeSegmentsA", DirectCast(columns, Object)), [Is].EqualTo(StringTable.ly(-2064312015) & StringTable.ly(-2064315733)))
        ' A three-column glyph at the end, and a two-column one at the start.
        Dim lastGlyph As String() = {StringTable.ly(-2064303921), "*", "*", " "}
        Assert.That(CallMember(GetType(FrmPanel1), "ParseTokensPrimary", DirectCast(lastGlyph, Object)), [Is].EqualTo(StringTable.ly(-2064312015)))
        ' Only the first column changes, and the secondary parser then reads a different character
        ' from the same trailing columns.
        lastGlyph(0) = StringTable.ly(-2064303171)
        Assert.That(CallMember(GetType(FrmPanel1), "ParseTokensSecondary", DirectCast(lastGlyph, Object)), [Is].EqualTo(StringTable.ly(-2064315733)))
        Dim firstGlyph As String() = {StringTable.ly(-2064303154), StringTable.ly(-2064303823), " "}
        Assert.That(CallMember(GetType(FrmPanel1), "ParseTokensSecondary", DirectCast(firstGlyph, Object)), [Is].EqualTo(StringTable.ly(-2064311718)))
    End Sub

    <Test>
    Public Sub StartingHandFailuresAreLoggedAndLeaveTheLabels()
        ' The panel writes its errors to this file in the data folder, not to the program's own
        ' log.
        Dim panelLog As String = AppStateModule.ApplicationDataPath & StringTable.ly(-2064311377)
        Dim panel As FrmPanel1 = Hand("14c 13c")
        ' An unreadable hole line is logged and hands on no result; the last rating stays.
        Feed(panel, "TABLE 0000ABCD HOLE 5c 7c")
        StringAssert.Contains("Error In Starting Hand", File.ReadAllText(panelLog))
        ' A completed worker with no result leaves the rating from the earlier hand on GroupLabel.
        CallMember(panel, "ShowResult", Nothing, New ComponentModel.RunWorkerCompletedEventArgs(Nothing, Nothing, False))
        Assert.That(Label(panel, "GroupLabel").Text, [Is].EqualTo(StringTable.ly(-2064318195)))

        ' The codes can be cleared by a new hand while the worker reads them.
        SetField(panel, "CollectedCodes", New List(Of String) From {"14c"})
        ' BuildResult is called on the test thread with one collected code. The log entry shows
        ' the expected name as empty.
        CallMember(panel, "BuildResult", Nothing, New ComponentModel.DoWorkEventArgs(Nothing))
        StringAssert.Contains("Name from Site: 14c ; Name expected:  ;", File.ReadAllText(panelLog))
    End Sub

    <Test>
    Public Sub PanelsFreeTheirSlotsAndRepeatedTablesAreClosed()
        Dim table As New IntPtr(&HABCD)
        AppStateModule.HandleSlots(1) = table
        ' Closing a panel clears the slot that held its table handle.
        NewPanel(&HABCD).Close()
        Assert.That(AppStateModule.HandleSlots(1), [Is].EqualTo(IntPtr.Zero))

        AppStateModule.HandleSlots(1) = table
        AppStateModule.HandleSlots(2) = table
        ' Reading Handle makes sure the second panel's window exists before repeated panels are
        ' closed.
        Dim created As IntPtr = My.Forms.FrmPanel2.Handle
        CallMember(GetType(FrmMain), "CloseRepeatedPanels")
        ' Of two slots holding the same table, slot 2 is cleared and slot 1 keeps the table.
        Assert.That(AppStateModule.HandleSlots(2), [Is].EqualTo(IntPtr.Zero))
        Assert.That(AppStateModule.HandleSlots(1), [Is].EqualTo(table))
    End Sub

    <Test>
    Public Sub TimersCountTheHandBuzzOnceAndReadThePotWhileOddsAreOn()
        My.Settings.SuperBuzzs = 1
        Dim panel As FrmPanel1 = Hand("14c 13c")
        CallMember(panel, "OnTimerTick", Nothing, Nothing)
        CallMember(panel, "OnTimerTick", Nothing, Nothing)
        ' Each tick adds one to DelayLabel, so two ticks show "2".
        Assert.That(Label(panel, "DelayLabel").Text, [Is].EqualTo("2"))

        CallMember(panel, "OnSoundElapsed", Nothing, Nothing)
        CallMember(panel, "OnSoundElapsed", Nothing, Nothing)
        ' Two sound events in one hand raise the alert count only once.
        Assert.That(AppStateModule.RaisedAlertCount, [Is].EqualTo(1))
        Feed(panel, "TABLE 0000ABCD NEWHAND")
        ' A new hand sets the count back to 0.
        Assert.That(AppStateModule.RaisedAlertCount, [Is].EqualTo(0))

        Dim potTimer = DirectCast(CallMember(panel, "GetPotTimer"), Timers.Timer)
        CallMember(panel, "OnRefreshElapsed", Nothing, Nothing)
        ' Without loaded odds the refresh leaves the pot timer off. Once IsOddsLoaded is True, the
        ' same call starts it.
        Assert.That(potTimer.Enabled, [Is].False)
        LookupTables.IsOddsLoaded = True
        CallMember(panel, "OnRefreshElapsed", Nothing, Nothing)
        Assert.That(potTimer.Enabled, [Is].True)
        ' The timer is stopped so it cannot fire during later tests.
        potTimer.Stop()
    End Sub
End Class
