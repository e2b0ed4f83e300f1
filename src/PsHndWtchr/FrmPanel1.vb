Imports System.Globalization
Imports System.Drawing.Imaging

Namespace PsHndWtchr
Partial Public Class FrmPanel1
    Inherits Form

    ''' <summary>Where the board cards' corners lie in a 792 x 546 table: the first, and the step to the next.</summary>
    Private Shared ReadOnly BoardCardCorner As New Point(262, 190)
    Private Const BoardCardStep As Integer = 54

    Public Sub New()
        InitializeComponent()
        ' ProgramConnection sets the table's handle just before it shows the panel.
        WindowHandle = AppStateModule.WindowHandle
        LogSuffix = Numero()
        _buzzSoundPath = Application.StartupPath & PathSeparator & "Sounds" & PathSeparator & "buzz.wav"
        CollectedCodes = New List(Of String)
        FlushCards = New List(Of String)
        StraightDrawRanks = New List(Of String)
        MadeHandCards = New List(Of String)
        StraightTops = New List(Of Integer)
    End Sub

    ''' <summary>
    ''' Frees slot 1 so a new panel can take it, then disposes.
    ''' </summary>
    Protected Overridable Sub FrmPanelFormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        AppStateModule.HandleSlots(1) = IntPtr.Zero
        Dispose()
    End Sub

    ''' <summary>
    ''' This panel's identifier from the string table, the suffix of its log entries.
    ''' </summary>
    Protected Overridable Function Numero() As String
        Return StringTable.ly(-2064312015)
    End Function

    ''' <summary>
    ''' Takes the lines of the client's log that name this panel's table, "TABLE" and the table
    ''' window's handle in eight hex digits, and turns them into the panel's state: NEWHAND starts a
    ''' hand, HOLE gives the two hole cards, BOARD board cards (?? is read from the table window)
    ''' and CALL the amount to call.
    ''' </summary>
    Friend Sub AddLogText(ByVal LogText As String)
        Dim tableTag As String = "TABLE " & WindowHandle.ToInt64().ToString("X8", CultureInfo.InvariantCulture) & " "
        For Each logLine As String In LogText.Split(New Char() {ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
            If Not logLine.StartsWith(tableTag, StringComparison.OrdinalIgnoreCase) Then Continue For
            Dim fields As String() = logLine.Substring(tableTag.Length).Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
            Select Case fields(0).ToUpperInvariant()
                Case "NEWHAND"
                    StartHand()
                Case "HOLE"
                    CollectedCodes.Clear()
                    CollectedCodes.AddRange(fields.Skip(1).Take(2))
                    If CollectedCodes.Count = 2 AndAlso Not GetGroupCardsWorker().IsBusy Then GetGroupCardsWorker().RunWorkerAsync()
                Case "BOARD"
                    For Each card As String In fields.Skip(1)
                        CollectedCodes.Add(If(card = "??", ReadBoardCard(CollectedCodes.Count - 2), card))
                    Next
                    ' The board is described once the hole cards' pictures are in.
                    Do While GetGroupCardsWorker().IsBusy
                        Application.DoEvents()
                    Loop
                    If CollectedCodes.Count >= 5 Then
                        RefreshDisplay()
                        If LookupTables.IsOddsLoaded Then CaptureRegion(0)
                    End If
                Case "CALL"
                    CallAmount = Double.Parse(fields(1), NumberStyles.Any, CultureInfo.InvariantCulture)
            End Select
        Next
    End Sub

    ''' <summary>
    ''' A new hand: counts it, stops a buzz that is playing, and clears the cards and the display.
    ''' </summary>
    Private Sub StartHand()
        AppStateModule.HandCount += 1
        IsBuzzStopped = True
        ArmedFlag = False
        If AlertRaised Then AppStateModule.RaisedAlertCount -= 1
        AlertRaised = False
        CollectedCodes.Clear()
        CallAmount = 0
        GetCard1Picture().Image = Nothing
        GetCard2Picture().Image = Nothing
        GetGroupLabel().Text = String.Empty
        GetColorLabel().Text = String.Empty
        GetHandLabel().Text = ResourceHolder.GetStatusText()
        GetHandLabel().BackColor = Color.LightCyan
        ClearDisplay()
    End Sub

    ''' <summary>
    ''' Reads a board card from the table window: its corner is cut from a capture as CaptureRegion
    ''' cuts the pot, then read by ReadCardCorner.
    ''' </summary>
    Private Function ReadBoardCard(ByVal index As Integer) As String
        Dim bounds As AppStateModule.IntBounds
        If Not NativeMethods.GetClientRect(Me.WindowHandle, bounds) Then Return String.Empty
        Dim scaleX = (bounds.Right - bounds.Left) / 792
        Dim scaleY = (bounds.Bottom - bounds.Top) / 546
        Using bmp As New Bitmap(bounds.Right - bounds.Left, bounds.Bottom - bounds.Top, PixelFormat.Format32bppArgb)
            Using gr = Graphics.FromImage(bmp)
                Dim hdc As IntPtr = gr.GetHdc
                NativeMethods.PrintWindow(Me.WindowHandle, hdc, 1)
                gr.ReleaseHdc()
            End Using
            Using corner As Bitmap = bmp.Clone(New Rectangle(CInt((BoardCardCorner.X + index * BoardCardStep) * scaleX), CInt(BoardCardCorner.Y * scaleY), 14, 20), PixelFormat.Format32bppArgb)
                Return ReadCardCorner(corner)
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Turns a card's corner into rows, * for opaque black as WriteAsciiFrame does, and reads them:
    ''' the rank in two digits, then the suit.
    ''' </summary>
    Private Shared Function ReadCardCorner(ByVal corner As Bitmap) As String
        Dim rows(corner.Height - 1) As String
        For y = 0 To corner.Height - 1
            Dim row As New Text.StringBuilder
            For x = 0 To corner.Width - 1
                row.Append(If(corner.GetPixel(x, y).ToArgb() = Color.Black.ToArgb(), "*"c, " "c))
            Next
            rows(y) = row.ToString
        Next
        Return DetectLayoutIndex(rows).ToString("00", CultureInfo.InvariantCulture) & DetectScreenKind(rows)
    End Function

    ''' <summary>
    ''' The longest run of consecutive ranks (ascending, repeats allowed); an ace also counts as 1.
    ''' Unless told not to, it puts the top of every five in a row into StraightTops, highest first.
    ''' </summary>
    Private Function CountStraight(ByVal ranks As List(Of Integer), Optional ByVal recordTops As Boolean = True) As Integer
        Dim held As New SortedSet(Of Integer)(ranks)
        If held.Contains(14) Then held.Add(1)
        If recordTops Then StraightTops.Clear()
        Dim longest, run As Integer
        Dim previous As Integer = -1
        For Each rank As Integer In held
            If rank = previous + 1 Then run += 1 Else run = 1
            If run > longest Then longest = run
            If recordTops AndAlso run >= 5 Then StraightTops.Insert(0, rank)
            previous = rank
        Next
        Return longest
    End Function

    ''' <summary>
    ''' For four to a straight: each rank that completes five in a row goes into StraightDrawRanks
    ''' (1 for the ace below the 2), the tops of the straights they make into StraightTops, the
    ''' rank below the first of them into PreviousValue and their number into StreakLength.
    ''' </summary>
    Private Sub FindStraightDraws(ByVal ranks As List(Of Integer))
        Dim held As New SortedSet(Of Integer)(ranks)
        If held.Contains(14) Then held.Add(1)
        StraightTops.Clear()
        For candidate = 1 To 14
            If held.Contains(candidate) OrElse (candidate = 14 AndAlso StraightDrawRanks.Contains("1")) Then Continue For
            held.Add(candidate)
            Dim tops = Enumerable.Range(Math.Max(candidate, 5), Math.Min(candidate + 4, 14) - Math.Max(candidate, 5) + 1).Where(Function(top) Enumerable.Range(top - 4, 5).All(AddressOf held.Contains)).ToList
            held.Remove(candidate)
            If tops.Count > 0 Then
                StraightDrawRanks.Add(candidate.ToString(CultureInfo.InvariantCulture))
                StraightTops.AddRange(tops)
            End If
        Next
        StreakLength = StraightDrawRanks.Count
        If StreakLength > 0 Then PreviousValue = CInt(StraightDrawRanks(0)) - 1
    End Sub

    ''' <summary>
    ''' The board's most frequent suit and its count, in fixed places: the suit at 7 and the count
    ''' at 15, as in "Suit: p Count:3".
    ''' </summary>
    Private Shared Function GetHandSummary(ByVal codes As List(Of String)) As String
        Return GetSuitSummary(codes.Skip(2))
    End Function

    ''' <summary>
    ''' The same over all the cards, hole cards included: the suit a flush would be in.
    ''' </summary>
    Private Shared Function GetFlushSummary(ByVal codes As List(Of String)) As String
        Return GetSuitSummary(codes)
    End Function

    Private Shared Function GetSuitSummary(ByVal codes As IEnumerable(Of String)) As String
        Dim topSuit = codes.GroupBy(Function(code) code.Last()).OrderByDescending(Function(suit) suit.Count()).First()
        Return "Suit: " & topSuit.Key & " Count:" & topSuit.Count().ToString(CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' The board cards' ranks, highest first.
    ''' </summary>
    Private Shared Function GetBoardRanks(ByVal codes As List(Of String)) As Integer()
        Return codes.Skip(2).Select(Function(code) CInt(code.Substring(0, 2).Trim)).OrderByDescending(Function(rank) rank).ToArray
    End Function

    ''' <summary>
    ''' Scales the panel with its table: _tableScale is the table's width over 800.
    ''' </summary>
    Private Sub UpdateWindowSize()
        If _tableScale > 0 Then Scale(New SizeF(CSng(_tableScale), CSng(_tableScale)))
    End Sub

    ''' <summary>
    ''' The executable has changed: says so, then closes this panel and the program.
    ''' </summary>
    Private Sub HandleIntegrityFailure()
        LookupTables.ReportTampering(String.Empty)
        NativeMethods.SetWindowLong(Handle, -8, _originalWindowStyle)
        Close()
        My.Forms.FrmMain.Close()
    End Sub

    ''' <summary>
    ''' The licence was not confirmed: gives the table window back and closes this panel.
    ''' </summary>
    Private Sub CloseWithoutLicense()
        NativeMethods.SetWindowLong(Handle, -8, _originalWindowStyle)
        Close()
    End Sub

    ''' <summary>
    ''' Keeps the panel on its table's top left corner, and closes it when the table is gone.
    ''' </summary>
    Private Sub OnPositionElapsed(ByVal sender As Object, ByVal e As Timers.ElapsedEventArgs)
        Dim tableBounds As AppStateModule.IntBounds
        If Not NativeMethods.GetWindowRect(WindowHandle, tableBounds) Then
            Close()
            Return
        End If
        Location = New Point(tableBounds.Left + 8, tableBounds.Top + 30)
    End Sub

    ''' <summary>
    ''' Buzzes once for each alert: a starting hand that armed it, or a monster draw.
    ''' </summary>
    Private Sub OnSoundElapsed(ByVal sender As Object, ByVal e As Timers.ElapsedEventArgs)
        If AlertRaised OrElse Not (ArmedFlag OrElse LookupTables.IsMonsterDrawPending) OrElse GetSoundWorker().IsBusy Then Return
        AlertRaised = True
        AppStateModule.RaisedAlertCount += 1
        IsBuzzStopped = False
        GetSoundWorker().RunWorkerAsync()
    End Sub
End Class
End Namespace
