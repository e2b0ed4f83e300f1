' Works out and shows the made hand for the cards in CollectedCodes, where entries 0 and 1 are the
' hole cards and the later entries are the board. RefreshDisplay resets the shared fields, groups
' the ranks to find quads, full houses and pairs, and tests flush, straight and suited straight.
' As it goes it writes text, colour and a numeric score into HandScore and the hand label. It also
' gathers suited cards, draw ranks and made-hand cards into the list fields, and appends draw
' notes when the AddDraws setting is on. With seven cards and the panel flag off, it calls
' HighlightMatches, which reads HandScore and other labels to add a hint and a Yellow colour.
Imports System.Globalization

Namespace PsHndWtchr
Partial Public Class FrmPanel1
    Inherits Form

    ''' <summary>
    ''' PreviousValue and StreakLength are zeroed at the start of each RefreshDisplay.
    ''' HighlightMatches reads them only for a straight (score 8).
    ''' </summary>
    Private PreviousValue As Integer
    Private StreakLength As Integer
    ''' <summary>
    ''' Cards of flushSuit, filled only when no quads or full house were found. Its final count
    ''' drives the flush-draw note (exactly four) and the alert (more than three).
    ''' </summary>
    Private FlushCards As List(Of String)
    ''' <summary>
    ''' Draw ranks read after FindStraightDraws runs on a four-card straight before the river;
    ''' RefreshDisplay then rewrites its entries into two-character form. One entry gives the
    ''' one-way draw note; more than one gives the other draw note and, with four or more flush
    ''' cards, the alert.
    ''' </summary>
    Private StraightDrawRanks As List(Of String)
    ''' <summary>
    ''' Holds the codes of the cards that make trips, or both pairs when a two pair scores 4 or 5,
    ''' or both hole cards of a pocket pair. It is cleared at each refresh.
    ''' </summary>
    Private MadeHandCards As List(Of String)
    ''' <summary>
    ''' Candidate top ranks for a straight, read here but not filled. The plain straight label shows
    ''' entry 0, the suited straight check tries the entries in order, and HighlightMatches looks
    ''' for 14 in it.
    ''' </summary>
    Private StraightTops As List(Of Integer)
    ''' <summary>
    ''' HandScore holds the score RefreshDisplay gives the hand: 12 suited straight, 11 quads, 10
    ''' full house, 9 flush, 8 straight, and 0 to 7 for trips, pairs and high cards.
    ''' HighlightMatches switches on this score.
    ''' </summary>
    Private HandScore, HighestSuitValue, CurrentRank, LastPick, TopValue As Integer, PanelVisibleFlag As Boolean

    ''' <summary>
    ''' Rebuilds the hand label from CollectedCodes and sets HandScore, running the checks strongest
    ''' first. Rank groups come first, then the flush only if nothing scored, then the straight,
    ''' then pairs and high cards only while HandScore is still 0. It needs at least two cards, and
    ''' boardRanks is read up to index 2 without a count check in the pair branches.
    ''' </summary>
    Private Sub RefreshDisplay()
        Dim secondPair, firstPair, quadRank, secondTrips, firstTrips As Integer
        ' Nothing happens until the second card picture holds an image, so the labels keep their
        ' old text and colour until then.
        If GetCard2Picture().Image Is Nothing Then Exit Sub

        ' Every shared field is reset first, so values from the previous hand never reach this
        ' one; HighlightMatches reads several of them.
        HighestSuitValue = 0 : CurrentRank = 0 : LastPick = 0 : TopValue = 0 : PreviousValue = 0 : StreakLength = 0
        FlushCards.Clear() : StraightDrawRanks.Clear() : MadeHandCards.Clear()

        Dim handSummary As String = GetHandSummary(CollectedCodes)
        ' Mid is 1-based, so summarySuit is the seventh character of the summary. It goes to
        ' HighlightMatches as the suit whose board ranks are checked for a run.
        Dim summarySuit As String = Mid(handSummary, 7, 1)

        ' CInt of a single character, so the count is a digit from 0 to 9. Below 3 the colour
        ' label turns PaleGreen, at 3 PeachPuff, and at 4 or more LightSalmon. At 0 or 1 only the
        ' colour changes, and the old text stays.
        Dim suitCount As Integer = CInt(Mid(handSummary, 15, 1))

        Select Case suitCount
            Case Is < 3 : GetColorLabel().BackColor = Color.PaleGreen
            Case 3 : GetColorLabel().BackColor = Color.PeachPuff
            Case Is > 3 : GetColorLabel().BackColor = Color.LightSalmon
        End Select
        If suitCount > 1 Then GetColorLabel().Text = suitCount.ToString(CultureInfo.CurrentCulture) & TextResources.GetString39() & ResourceHolder.FlushDrawText()

        ' Later code treats index 0 of boardRanks as the top board rank. It compares the other
        ' indexes by position in the pair ladders.
        Dim boardRanks As Integer() = GetBoardRanks(CollectedCodes)
        Dim flushSuit As String = String.Empty
        ' HandScore starts at 0, the value each later stage tests to see that nothing stronger was
        ' found.
        HandScore = 0

        ' Each card code holds the rank in its first two characters and the suit as its last
        ' character. Entries 0 and 1 give the hole ranks.
        Dim holeRanks As New List(Of Integer)({CInt(CollectedCodes(0).Substring(0, 2).Trim), CInt(CollectedCodes(1).Substring(0, 2).Trim)})
        Dim allRanks As New List(Of Integer)

        For Each card In CollectedCodes
            allRanks.Add(CInt(card.Substring(0, 2).Trim))
        Next
        ' Sorting high to low lets GroupBy, which keeps first-seen order, visit the highest rank
        ' first, so firstTrips and firstPair get the highest ones. With ranks 13,13,9,9,4,4,2,
        ' firstPair is 13 and secondPair is 9; the third pair is counted but stored nowhere.
        allRanks.Sort()
        allRanks.Reverse()

        Dim rankGroups = allRanks.GroupBy(Function(rank) rank)

        ' The array is indexed by group size, and only slots 2 and 3 are used. Quads are not
        ' counted; only their rank is kept.
        Dim groupCounts(3) As Integer

        For Each rankGroup In rankGroups
            Select Case rankGroup.Count()
                Case 4
                    ' The last group of four sets quadRank; seven cards can hold at most one.
                    quadRank = rankGroup.Key
                Case 3
                    groupCounts(3) += 1
                    If groupCounts(3) = 1 Then
                        firstTrips = rankGroup.Key
                    ElseIf groupCounts(3) = 2 Then
                        secondTrips = rankGroup.Key
                    End If
                Case 2
                    groupCounts(2) += 1
                    If groupCounts(2) = 1 Then
                        firstPair = rankGroup.Key
                    ElseIf groupCounts(2) = 2 Then
                        secondPair = rankGroup.Key
                    End If
            End Select
        Next

        ' A rank of zero in these variables means that no group of that size was found.
        If quadRank > 0 Then
            GetHandLabel().Text = ResourceHolder.QuadsText() & quadRank.ToString(CultureInfo.CurrentCulture)
            If Not PanelVisibleFlag Then
                GetHandLabel().BackColor = Color.Yellow
            End If
            HandScore = 11

        ElseIf firstTrips > 0 AndAlso secondTrips > 0 Then
            ' Two trips make a full house of the higher trips over the lower one, and this is
            ' checked before trips with a pair.
            GetHandLabel().Text = ResourceHolder.FullHouseText() & firstTrips.ToString(CultureInfo.CurrentCulture) & ResourceHolder.AndText() & secondTrips.ToString(CultureInfo.CurrentCulture)
            If Not PanelVisibleFlag Then GetHandLabel().BackColor = Color.Yellow
            HandScore = 10

        ElseIf firstTrips > 0 AndAlso firstPair > 0 Then
            ' Trips with a pair use the highest pair, so trips 5 with pairs 13 and 9 show 5 and
            ' 13.
            GetHandLabel().Text = ResourceHolder.FullHouseText() & firstTrips.ToString(CultureInfo.CurrentCulture) & ResourceHolder.AndText() & firstPair.ToString(CultureInfo.CurrentCulture)
            If Not PanelVisibleFlag Then GetHandLabel().BackColor = Color.Yellow
            HandScore = 10
        End If

        ' The flush suit is character 7 of the flush summary. The suited straight check and
        ' HighlightMatches use it again.
        flushSuit = Mid(GetFlushSummary(CollectedCodes), 7, 1)

        ' The flush is tested only when no quads or full house set HandScore. FlushCards is
        ' filled only here, so the four-suited draw note and the alert below never follow those
        ' hands.
        If HandScore = 0 Then
            For i = 0 To CollectedCodes.Count - 1
                ' Last() returns a Char that is compared with the one-character flushSuit, so only
                ' cards ending in that suit are kept.
                If CollectedCodes(i).Last() = flushSuit Then FlushCards.Add(CollectedCodes(i))
            Next
            Dim flushCount As Integer = FlushCards.Count
            ' Five or more suited cards make a flush. With exactly four, FlushCards.Count stays 4
            ' for the draw note further down.
            If flushCount > 4 Then
                If Not PanelVisibleFlag Then GetHandLabel().BackColor = Color.Yellow
                ' After the codes are sorted, the label shows the rank prefix of whichever card
                ' sorts last.
                FlushCards.Sort()
                GetHandLabel().Text = ResourceHolder.FlushText() & FlushCards(FlushCards.Count - 1).Substring(0, 2).Trim
                HandScore = 9
            End If
        End If

        ' allRanks goes back to ascending order before CountStraight, and FindStraightDraws also
        ' gets it ascending.
        allRanks.Reverse()

        ' Five or more means a made straight; exactly four before the river is treated as a draw.
        Dim straightLength As Integer = CountStraight(allRanks)

        If straightLength > 4 Then
            If HandScore = 9 Then 'set up for suited straights
                ' A flush is already known, so this checks whether five cards of flushSuit form a
                ' run. The work is done on a copy, so the extra entry added below never reaches
                ' CollectedCodes.
                Dim straightCards = New List(Of String)

                For Each card In CollectedCodes
                    straightCards.Add(card)
                Next

                ' When a given code of flushSuit is present, another code of the same suit goes in
                ' at index 0 of the copy. This gives the matching below one more entry to count.
                If straightCards.Contains(StringTable.ly(-2064317153) & flushSuit) Then _
                    straightCards.Insert(0, StringTable.ly(-2064318222) & flushSuit)

                Dim matchCount As Integer = 0

                ' Each candidate top counts the cards of flushSuit from topCard down to topCard -
                ' 4. For top 9 and suit s, the cards 9s, 8s, 7s, 6s and 5s must all be present.
                ' The first top in StraightTops that reaches five wins, so the list order decides
                ' which straight is shown. If no top reaches five, the flush score of 9 and its
                ' label stay.
                For Each topCard In StraightTops
                    matchCount = 0 'num straight cards
                    Dim lastIndex = straightCards.Count - 1

                    For j = 0 To lastIndex
                        ' Each trimmed card is compared with the five codes from top down to top
                        ' minus 4, each written with two digits plus the suit. Cards that match
                        ' none are skipped; the rest are counted.
                        If straightCards.Item(j).Trim <> topCard.ToString("00", CultureInfo.InvariantCulture) & flushSuit AndAlso _
                            straightCards.Item(j).Trim <> (topCard - 1).ToString("00", CultureInfo.InvariantCulture) & flushSuit AndAlso _
                            straightCards.Item(j).Trim <> (topCard - 2).ToString("00", CultureInfo.InvariantCulture) & flushSuit AndAlso _
                            straightCards.Item(j).Trim <> (topCard - 3).ToString("00", CultureInfo.InvariantCulture) & flushSuit AndAlso _
                            straightCards.Item(j).Trim <> (topCard - 4).ToString("00", CultureInfo.InvariantCulture) & flushSuit Then
                            Continue For
                        End If

                        matchCount += 1
                    Next
                    ' Exactly five matches turn the flush into a straight flush scoring 12, which
                    ' also makes HighlightMatches return at once.
                    If matchCount = 5 Then
                        If Not PanelVisibleFlag Then GetHandLabel().BackColor = Color.Orange
                        GetHandLabel().Text = ResourceHolder.StraightFlushText() & topCard.ToString(CultureInfo.CurrentCulture)
                        HandScore = 12
                        Exit For
                    End If
                Next

            Else
                ' StraightTops must hold at least one entry whenever the straight length is five
                ' or more.
                GetHandLabel().Text = ResourceHolder.StraightText() & StraightTops(0).ToString(CultureInfo.CurrentCulture)
                HandScore = 8

                ' Like every hand-label colour change in RefreshDisplay, Khaki is set only while
                ' the panel flag is off.
                If Not PanelVisibleFlag Then GetHandLabel().BackColor = Color.Khaki
            End If

        ElseIf straightLength = 4 AndAlso CollectedCodes.Count < 7 Then
            ' FindStraightDraws is skipped once a flush has scored, which leaves StraightDrawRanks
            ' empty.
            If HandScore < 9 Then Me.FindStraightDraws(allRanks)

            ' Each draw rank is normalised. A one-character entry gets a prefix to make it two
            ' characters long. An entry that starts with one code has that code swapped for
            ' another, the same pair of codes the suited straight copy uses, in reverse.
            For j = 0 To StraightDrawRanks.Count - 1
                If StraightDrawRanks(j).Length = 1 Then StraightDrawRanks.Item(j) = StringTable.ly(-2064313169) & StraightDrawRanks(j)
                If StraightDrawRanks(j).StartsWith(StringTable.ly(-2064318222), StringComparison.Ordinal) Then StraightDrawRanks(j) = StraightDrawRanks(j).Replace(StringTable.ly(-2064318222), StringTable.ly(-2064317153))
            Next

        End If

        ' At this point HandScore is 0 or at least 8. Pairs and trips are therefore described
        ' only when no straight, flush or stronger hand was found.
        Select Case HandScore
            Case Is <= 7
                If firstTrips > 0 Then
                    ' The trips rank is padded to two characters so that Contains finds every code
                    ' of that rank. All of them go into MadeHandCards before the label is chosen.
                    Dim rankText As String = Strings.Right(StringTable.ly(-2064313169) & firstTrips.ToString(CultureInfo.InvariantCulture), 2)

                    For Each card In CollectedCodes
                        If card.Contains(rankText) Then
                            MadeHandCards.Add(card)
                        End If
                    Next

                    ' Both hole cards matching the trips make a set (7), and one matching hole
                    ' card makes trips (6). Otherwise the trips are all on the board and score 1.
                    ' They score 2 only when Brackets is off, the panel flag is off and a hole
                    ' card is 14.
                    If holeRanks(0) = firstTrips AndAlso holeRanks(1) = firstTrips Then
                        GetHandLabel().Text = ResourceHolder.SetText() & firstTrips.ToString(CultureInfo.CurrentCulture)
                        If Not PanelVisibleFlag Then GetHandLabel().BackColor = Color.Khaki
                        HandScore = 7

                    ElseIf holeRanks(0) = firstTrips Then
                        GetHandLabel().Text = ResourceHolder.TripsText() & firstTrips.ToString(CultureInfo.CurrentCulture)
                        If Not PanelVisibleFlag Then GetHandLabel().BackColor = Color.LightYellow
                        HandScore = 6

                    ElseIf holeRanks(1) = firstTrips Then
                        GetHandLabel().Text = ResourceHolder.TripsText() & firstTrips.ToString(CultureInfo.CurrentCulture)
                        If Not PanelVisibleFlag Then GetHandLabel().BackColor = Color.LightYellow
                        HandScore = 6

                    ElseIf My.Settings.Brackets Then
                        ' Brackets wraps the rank between TextResources strings 28 and 07. The
                        ' same wrapping is used below for each rank that comes only from the
                        ' board.
                        GetHandLabel().Text = ResourceHolder.BoardTripsText() & TextResources.GetString28() & firstTrips.ToString(CultureInfo.CurrentCulture) & TextResources.GetString07()
                        HandScore = 1
                    Else
                        GetHandLabel().Text = ResourceHolder.BoardTripsText() & firstTrips.ToString(CultureInfo.CurrentCulture)
                        HandScore = 1
                        If Not PanelVisibleFlag Then
                            If holeRanks(0) = 14 OrElse holeRanks(1) = 14 Then
                                GetHandLabel().BackColor = Color.LightYellow : HandScore = 2
                            End If
                        End If
                    End If

                ElseIf firstPair > 0 AndAlso secondPair > 0 Then
                    ' The two pairs are held highest first. Both hole cards matching the two pairs
                    ' scores 5, and one hole card in either pair scores 4. A pocket pair that
                    ' equals one of them takes a one-hole branch.
                    If (holeRanks(1) = firstPair AndAlso holeRanks(0) = secondPair) OrElse (holeRanks(1) = secondPair AndAlso holeRanks(0) = firstPair) Then
                        GetHandLabel().Text = ResourceHolder.TwoPairText() & firstPair.ToString(CultureInfo.CurrentCulture) & ResourceHolder.AndText() & secondPair.ToString(CultureInfo.CurrentCulture)
                        If Not PanelVisibleFlag Then GetHandLabel().BackColor = Color.LightYellow
                        HandScore = 5

                    ElseIf holeRanks(1) = firstPair OrElse holeRanks(0) = firstPair Then
                        If My.Settings.Brackets Then
                            GetHandLabel().Text = ResourceHolder.TwoPairText() & firstPair.ToString(CultureInfo.CurrentCulture) & ResourceHolder.AndText() & TextResources.GetString28() & secondPair.ToString(CultureInfo.CurrentCulture) & TextResources.GetString07()
                        Else
                            GetHandLabel().Text = ResourceHolder.TwoPairText() & firstPair.ToString(CultureInfo.CurrentCulture) & ResourceHolder.AndText() & secondPair.ToString(CultureInfo.CurrentCulture)
                        End If
                        HandScore = 4
                        If Not PanelVisibleFlag Then GetHandLabel().BackColor = Color.LightYellow

                    ElseIf holeRanks(1) = secondPair OrElse holeRanks(0) = secondPair Then
                        If My.Settings.Brackets Then
                            GetHandLabel().Text = ResourceHolder.TwoPairText() & TextResources.GetString28() & firstPair.ToString(CultureInfo.CurrentCulture) & TextResources.GetString07() & ResourceHolder.AndText() & secondPair.ToString(CultureInfo.CurrentCulture)
                        Else
                            GetHandLabel().Text = ResourceHolder.TwoPairText() & firstPair.ToString(CultureInfo.CurrentCulture) & ResourceHolder.AndText() & secondPair.ToString(CultureInfo.CurrentCulture)
                        End If
                        HandScore = 4
                        If Not PanelVisibleFlag Then GetHandLabel().BackColor = Color.LightYellow

                    ElseIf holeRanks(1) <> firstPair AndAlso holeRanks(1) <> secondPair AndAlso (Not holeRanks(0) = firstPair And Not holeRanks(0) = secondPair) Then
                        If My.Settings.Brackets Then
                            GetHandLabel().Text = ResourceHolder.TwoPairText() & TextResources.GetString28() & firstPair.ToString(CultureInfo.CurrentCulture) & TextResources.GetString07() & ResourceHolder.AndText() & TextResources.GetString28() & secondPair.ToString(CultureInfo.CurrentCulture) & TextResources.GetString07()
                            HandScore = 1
                        Else
                            GetHandLabel().Text = ResourceHolder.TwoPairText() & firstPair.ToString(CultureInfo.CurrentCulture) & ResourceHolder.AndText() & secondPair.ToString(CultureInfo.CurrentCulture)
                            If Not PanelVisibleFlag Then GetHandLabel().BackColor = Color.LightYellow
                            HandScore = 4
                        End If
                    End If

                    ' Only scores 4 and 5 record the pair cards, so a bracketed board two pair
                    ' adds nothing to MadeHandCards. A third pair is never added.
                    If HandScore = 4 OrElse HandScore = 5 Then
                        Dim rankText As String = Strings.Right(StringTable.ly(-2064313169) & firstPair.ToString(CultureInfo.InvariantCulture), 2)
                        For Each card In CollectedCodes
                            If card.Contains(rankText) Then
                                MadeHandCards.Add(card)
                            End If
                        Next

                        rankText = Strings.Right(StringTable.ly(-2064313169) & secondPair.ToString(CultureInfo.InvariantCulture), 2)
                        For Each card In CollectedCodes
                            If card.Contains(rankText) Then
                                MadeHandCards.Add(card)
                            End If
                        Next
                    End If

                ElseIf firstPair > 0 Then 'single pair prompts
                    ' For a pocket pair, both hole cards are recorded. A pair of 14, or one above
                    ' boardRanks(0), is an overpair scoring 3; any other pocket pair scores 1 and
                    ' gets a hint for where it sits.
                    If holeRanks(0) = firstPair AndAlso holeRanks(1) = firstPair Then
                        MadeHandCards.Add(CollectedCodes(0))
                        MadeHandCards.Add(CollectedCodes(1))

                        If holeRanks(0) = 14 Then
                            GetHandLabel().Text = ResourceHolder.OverpairText() & firstPair.ToString(CultureInfo.CurrentCulture) & TextResources.GetString34()
                            If Not PanelVisibleFlag Then GetHandLabel().BackColor = Color.LightYellow
                            HandScore = 3
                        ElseIf holeRanks(0) > boardRanks(0) Then
                            GetHandLabel().Text = ResourceHolder.OverpairText() & firstPair.ToString(CultureInfo.CurrentCulture) & TextResources.GetString34()
                            If Not PanelVisibleFlag Then GetHandLabel().BackColor = Color.LightYellow
                            HandScore = 3
                        Else
                            If holeRanks(0) > 11 AndAlso Not PanelVisibleFlag Then GetHandLabel().BackColor = Color.LightYellow
                            GetHandLabel().Text = ResourceHolder.OnePairText() & firstPair.ToString(CultureInfo.CurrentCulture)
                            HandScore = 1

                            Dim pairHint As String = String.Empty
                            ' The first board index whose rank the pair meets or beats picks the
                            ' hint. With pocket 8s and board ranks 12, 10, 7, index 1 fails (8 <
                            ' 10) and index 2 passes, giving string 36. Indexes 3 and 4 are read
                            ' only when the board has that many ranks.
                            If holeRanks(0) >= boardRanks(1) Then
                                pairHint = TextResources.GetString35()
                            ElseIf holeRanks(0) >= boardRanks(2) Then
                                pairHint = TextResources.GetString36()
                            ElseIf boardRanks.Count > 3 AndAlso holeRanks(0) >= boardRanks(3) Then
                                pairHint = TextResources.GetString37()
                            ElseIf boardRanks.Count > 4 AndAlso holeRanks(0) >= boardRanks(4) Then
                                pairHint = TextResources.GetString38()
                            End If
                            GetHandLabel().Text += pairHint
                            pairHint = Nothing
                        End If

                    ElseIf holeRanks(0) = firstPair Then
                        ' For a pair made with hole card 0, meeting boardRanks(0) adds string 34
                        ' and raises the score to 2. Lower board positions change only the hint.
                        GetHandLabel().Text = ResourceHolder.OnePairText() & firstPair.ToString(CultureInfo.CurrentCulture)
                        HandScore = 1
                        Dim pairHint As String = String.Empty

                        If holeRanks(0) >= boardRanks(0) Then
                            pairHint = TextResources.GetString34()
                            HandScore = 2
                        ElseIf holeRanks(0) >= boardRanks(1) Then
                            pairHint = TextResources.GetString35()
                        ElseIf holeRanks(0) >= boardRanks(2) Then
                            pairHint = TextResources.GetString36()
                        ElseIf boardRanks.Count >= 3 AndAlso holeRanks(0) >= boardRanks(3) Then
                            pairHint = TextResources.GetString37()
                        ElseIf boardRanks.Count >= 4 AndAlso holeRanks(0) >= boardRanks(4) Then
                            pairHint = TextResources.GetString38()
                        End If
                        GetHandLabel().Text += pairHint
                        pairHint = Nothing

                    ElseIf holeRanks(1) = firstPair Then
                        ' Same ladder as above, for a pair made with hole card 1.
                        GetHandLabel().Text = ResourceHolder.OnePairText() & firstPair.ToString(CultureInfo.CurrentCulture)
                        HandScore = 1
                        Dim pairHint As String = String.Empty

                        If holeRanks(1) >= boardRanks(0) Then
                            pairHint = TextResources.GetString34()
                            HandScore = 2
                        ElseIf holeRanks(1) >= boardRanks(1) Then
                            pairHint = TextResources.GetString35()
                        ElseIf holeRanks(1) >= boardRanks(2) Then
                            pairHint = TextResources.GetString36()
                        ElseIf boardRanks.Count > 3 AndAlso holeRanks(1) >= boardRanks(3) Then
                            pairHint = TextResources.GetString37()
                        ElseIf boardRanks.Count > 4 AndAlso holeRanks(1) >= boardRanks(4) Then
                            pairHint = TextResources.GetString38()
                        End If
                        GetHandLabel().Text += pairHint
                        pairHint = Nothing

                    ElseIf My.Settings.Brackets Then
                        ' The pair is on the board; the score stays 1 in both the bracketed and
                        ' plain forms.
                        GetHandLabel().Text = ResourceHolder.OnePairText() & TextResources.GetString28() & firstPair.ToString(CultureInfo.CurrentCulture) & TextResources.GetString07()
                        HandScore = 1
                    Else
                        GetHandLabel().Text = ResourceHolder.OnePairText() & firstPair.ToString(CultureInfo.CurrentCulture)
                        HandScore = 1
                    End If

                ElseIf firstPair = 0 Then
                    ' Without a pair, two hole cards above the top board rank are overcards, shown
                    ' with hole card 1 first. Otherwise the first hole card that meets the top
                    ' board rank is shown as high card, checking hole card 1 first. If neither
                    ' does, the top board rank is shown; only its bracketed form scores 0.
                    If holeRanks(0) > boardRanks(0) AndAlso holeRanks(1) > boardRanks(0) Then
                        GetHandLabel().Text = ResourceHolder.OvercardsText() & holeRanks(1).ToString(CultureInfo.CurrentCulture) & ResourceHolder.AndText() & holeRanks(0).ToString(CultureInfo.CurrentCulture)
                        HandScore = 1
                    ElseIf holeRanks(1) >= boardRanks(0) Then
                        GetHandLabel().Text = ResourceHolder.HighCardText() & holeRanks(1).ToString(CultureInfo.CurrentCulture)
                        HandScore = 1
                    ElseIf holeRanks(0) >= boardRanks(0) Then
                        GetHandLabel().Text = ResourceHolder.HighCardText() & holeRanks(0).ToString(CultureInfo.CurrentCulture)
                        HandScore = 1
                    ElseIf My.Settings.Brackets Then
                        GetHandLabel().Text = ResourceHolder.HighCardText() & TextResources.GetString28() & boardRanks(0).ToString(CultureInfo.CurrentCulture) & TextResources.GetString07()
                        HandScore = 0
                    Else
                        GetHandLabel().Text = ResourceHolder.HighCardText() & boardRanks(0).ToString(CultureInfo.CurrentCulture)
                        HandScore = 1
                    End If
                End If
        End Select

        ' This runs after every branch, so it also rewrites the flush, straight and suited
        ' straight labels. It replaces four codes in the text with TextResources strings 01, 15,
        ' 33 and 14.
        GetHandLabel().Text = GetHandLabel().Text.Replace(StringTable.ly(-2064317153), TextResources.GetString01()) _
            .Replace(StringTable.ly(-2064317138), TextResources.GetString15()) _
            .Replace(StringTable.ly(-2064317127), TextResources.GetString33()) _
            .Replace(StringTable.ly(-2064317112), TextResources.GetString14())

        ' Draw notes are added only with five or six cards, each joined with string 43. FlushCards
        ' holds exactly four only when the flush check ran and found four cards of flushSuit.
        If My.Settings.AddDraws Then
            Select Case CollectedCodes.Count
                Case 5, 6
                    If StraightDrawRanks.Count = 1 Then
                        GetHandLabel().Text += TextResources.GetString43() & ResourceHolder.OneWayStraightDrawText()
                    ElseIf StraightDrawRanks.Count > 1 Then
                        GetHandLabel().Text += TextResources.GetString43() & TextResources.GetString02()
                    End If
                    If FlushCards.Count = 4 Then
                        GetHandLabel().Text += TextResources.GetString43() & ResourceHolder.FlushDrawText()
                    End If
            End Select
        End If

        ' The river hint needs all seven cards and the panel flag off. It must run after the
        ' scoring above, because HighlightMatches reads HandScore.
        If CollectedCodes.Count = 7 AndAlso Not PanelVisibleFlag Then
            Me.HighlightMatches(holeRanks, boardRanks, summarySuit, flushSuit)
        End If

        ' The alert is raised only when the SoundIfMonster option is on, but it is cleared
        ' whenever the condition fails. So when the condition holds and the option is off,
        ' IsMonsterDrawPending keeps whatever value it already had.
        If FlushCards.Count > 3 AndAlso StraightDrawRanks.Count > 1 Then
            If My.Settings.SoundIfMonster Then
                LookupTables.IsMonsterDrawPending = True
            End If
        Else
            LookupTables.IsMonsterDrawPending = False
        End If

    End Sub

    ''' <summary>
    ''' Appends a river hint to the hand label and colours it Yellow, depending on the score in
    ''' HandScore, the plate label and the hole ranks. The hint text depends on the count returned
    ''' for the board cards of the given suit.
    ''' </summary>
    Private Sub HighlightMatches(holeRanks As List(Of Integer), boardRanks As Integer(), suit As String, flushSuit As String)
        ' topRank stays 0 when neither hole card is of flushSuit, and then the flush case adds no
        ' hint.
        Dim topRank As Integer
        Dim straightLength As Integer = 0

        Dim hint As String

        ' A straight flush gets no hint. Scores 0 to 6 reach Case Else below and get none either.
        If HandScore >= 12 Then Exit Sub

        Dim suitRanks As New List(Of Integer)
        ' Only board cards, entries 2 to 6, of the summary suit are gathered. Substring(2) keeps
        ' what follows the two-character rank, so it must be the one-character suit.
        For i = 2 To 6
            If CollectedCodes.Item(i).Substring(2) = suit Then
                suitRanks.Add(CInt(CollectedCodes.Item(i).Substring(0, 2)))
            End If
        Next

        suitRanks.Sort()

        ' The run length among those suited board ranks picks the hint: 3 gives string 25, 4 gives
        ' 26, and anything else gives 24. A run of five or more ends the method before any hint is
        ' added.
        straightLength = Me.CountStraight(suitRanks, False)

        If straightLength = 3 Then
            hint = TextResources.GetString25()
        ElseIf straightLength = 4 Then
            hint = TextResources.GetString26()
        Else
            hint = TextResources.GetString24()
        End If

        If straightLength > 4 Then Exit Sub

        Select Case HandScore
            ' For a set, both the straight label and the colour label must be PaleGreen. The plate
            ' label text then decides which hole cards must equal CurrentRank or LastPick. The
            ' second text also needs CurrentRank below TopValue.
            Case 7
                If Not (GetStraightLabel().BackColor = Color.PaleGreen) _
                OrElse Not (GetColorLabel().BackColor = Color.PaleGreen) Then Exit Sub
                Dim plateText As String = GetPlateLabel().Text
                If plateText = StringTable.ly(-2064315515) Then
                    If holeRanks(1) = CurrentRank AndAlso holeRanks(0) = CurrentRank Then
                        GetHandLabel().Text += hint
                        GetHandLabel().BackColor = Color.Yellow
                    End If
                ElseIf plateText = StringTable.ly(-2064313245) AndAlso CurrentRank < TopValue Then
                    If LastPick = holeRanks(0) OrElse LastPick = holeRanks(1) Then
                        GetHandLabel().Text += hint
                        GetHandLabel().BackColor = Color.Yellow
                    End If
                End If
            Case 8
                ' For a straight, the plate and colour labels must be PaleGreen. With 14 among
                ' StraightTops, the hint follows when a hole card is 14, a hole card is 13 with 14
                ' on the board, or a hole card is 12 with 14 and 13 on the board. The return after
                ' the 13 case keeps the 12 check from adding the hint twice.
                If Not (GetPlateLabel().BackColor = Color.PaleGreen) _
                OrElse Not (GetColorLabel().BackColor = Color.PaleGreen) Then Exit Sub

                If StraightTops.Contains(14) Then
                    If holeRanks(0) = 14 OrElse holeRanks(1) = 14 Then
                        GetHandLabel().Text += hint
                        GetHandLabel().BackColor = Color.Yellow
                    Else
                        If boardRanks.Contains(14) Then
                            If holeRanks(0) = 13 OrElse holeRanks(1) = 13 Then
                                GetHandLabel().Text += hint
                                GetHandLabel().BackColor = Color.Yellow
                                Exit Sub
                            End If
                        End If
                        If boardRanks.Contains(14) AndAlso boardRanks.Contains(13) AndAlso (holeRanks(0) = 12 OrElse holeRanks(1) = 12) Then
                            GetHandLabel().Text += hint
                            GetHandLabel().BackColor = Color.Yellow
                        End If
                    End If
                ElseIf StreakLength = 2 Then
                    GetHandLabel().Text += hint
                    GetHandLabel().BackColor = Color.Yellow
                ElseIf StreakLength = 1 Then
                    If holeRanks(0) = PreviousValue + 1 _
                    OrElse holeRanks(1) = PreviousValue + 1 Then
                        GetHandLabel().Text += hint
                        GetHandLabel().BackColor = Color.Yellow
                    End If
                End If

            Case 9
                ' For a flush, only the plate label must be PaleGreen. topRank becomes the highest
                ' hole rank of flushSuit.
                If Not (GetPlateLabel().BackColor = Color.PaleGreen) Then Exit Sub

                If CollectedCodes.Item(0).Substring(2) = flushSuit AndAlso CollectedCodes.Item(1).Substring(2) = flushSuit Then
                    If holeRanks(0) > holeRanks(1) Then
                        topRank = holeRanks(0)
                    Else
                        topRank = holeRanks(1)
                    End If
                ElseIf CollectedCodes.Item(0).Substring(2) = flushSuit Then
                    topRank = holeRanks(0)
                ElseIf CollectedCodes.Item(1).Substring(2) = flushSuit Then
                    topRank = holeRanks(1)
                End If

                ' A 14 gets the hint at once. Case Is > 10 then covers 11, 12 and 13, since 14 was
                ' taken first; lower tops add nothing.
                Select Case topRank
                    Case 14
                        GetHandLabel().Text += hint
                        GetHandLabel().BackColor = Color.Yellow
                    Case Is > 10
                        ' Each board card of flushSuit is appended after a separator code, so the
                        ' Contains checks look for whole board codes. A 13 needs one given code on
                        ' the board, a 12 needs two and an 11 needs three.
                        Dim suitedCards As String = String.Empty
                        For j = 2 To 6
                            If CollectedCodes.Item(j).Substring(2) = flushSuit Then
                                suitedCards += StringTable.ly(-2064318229) & CollectedCodes.Item(j).ToString(CultureInfo.CurrentCulture)
                            End If
                        Next
                        Select Case topRank
                            Case 10
                            Case 13
                                If suitedCards.Contains(StringTable.ly(-2064318237)) Then
                                    GetHandLabel().Text += hint
                                    GetHandLabel().BackColor = Color.Yellow
                                End If
                            Case 12
                                If suitedCards.Contains(StringTable.ly(-2064318237)) AndAlso suitedCards.Contains(StringTable.ly(-2064318247)) Then
                                    GetHandLabel().Text += hint
                                    GetHandLabel().BackColor = Color.Yellow
                                End If
                            Case 11
                                If suitedCards.Contains(StringTable.ly(-2064318237)) _
                                    AndAlso suitedCards.Contains(StringTable.ly(-2064318247)) _
                                    AndAlso suitedCards.Contains(StringTable.ly(-2064318249)) Then
                                    GetHandLabel().Text += hint
                                    GetHandLabel().BackColor = Color.Yellow
                                End If
                        End Select
                End Select
            Case 10
                ' For a full house, the first plate text needs both TopValue and LastPick among
                ' the hole ranks, and the second needs only TopValue. Either way TopValue must be
                ' above CurrentRank, and any other plate text ends the method.
                Dim plateText As String = GetPlateLabel().Text
                If plateText = StringTable.ly(-2064318259) Then
                    If TopValue <= CurrentRank Then Exit Sub
                    If holeRanks.Contains(TopValue) AndAlso holeRanks.Contains(LastPick) Then
                        GetHandLabel().Text += hint
                        GetHandLabel().BackColor = Color.Yellow
                    End If
                    Exit Sub
                ElseIf plateText = StringTable.ly(-2064313245) Then
                    If TopValue <= CurrentRank Then Exit Sub
                    If holeRanks.Contains(TopValue) Then
                        GetHandLabel().Text += hint
                        GetHandLabel().BackColor = Color.Yellow
                    End If
                    Exit Sub
                Else : Exit Sub

                End If
            Case 11
                ' For quads, the plate text picks the rule. The first text needs a hole card equal
                ' to HighestSuitValue when that is above TopValue, and otherwise both hole cards
                ' at TopValue. The second needs both hole cards at TopValue, the third a hole card
                ' at HighestSuitValue, and the fourth always adds the hint.
                Dim plateText As String = GetPlateLabel().Text

                If plateText = StringTable.ly(-2064318277) Then
                    If HighestSuitValue > TopValue Then
                        If HighestSuitValue = holeRanks(0) OrElse HighestSuitValue = holeRanks(1) Then
                            GetHandLabel().Text += hint
                            GetHandLabel().BackColor = Color.Yellow
                        End If
                    Else
                        If TopValue = holeRanks(0) AndAlso TopValue = holeRanks(1) Then
                            GetHandLabel().Text += hint
                            GetHandLabel().BackColor = Color.Yellow
                        End If
                    End If
                ElseIf plateText = StringTable.ly(-2064318259) Then
                    If TopValue = holeRanks(0) AndAlso TopValue = holeRanks(1) Then
                        GetHandLabel().Text += hint
                        GetHandLabel().BackColor = Color.Yellow
                    End If
                ElseIf plateText = StringTable.ly(-2064312661) Then
                    If HighestSuitValue = holeRanks(0) OrElse HighestSuitValue = holeRanks(1) Then
                        GetHandLabel().Text += hint
                        GetHandLabel().BackColor = Color.Yellow
                    End If
                ElseIf plateText = StringTable.ly(-2064313245) Then
                    GetHandLabel().Text += hint
                    GetHandLabel().BackColor = Color.Yellow
                End If
            Case Else : Exit Select
        End Select

    End Sub

End Class
End Namespace
