' Works out odds figures for the FrmPanel1 form, shows them on its labels, and also holds two
' token-group parsers. UpdateDisplay copies LookupTables.Deck and removes the codes already in
' CollectedCodes. Each matching branch then counts and removes further entries, so later branches
' only see what earlier ones left. The total count picks a value from the LookupTables odds
' arrays, which is written to the labels and colored. ClearDisplay resets those labels to
' placeholders and hides the panels, which UpdateDisplay shows again. ParseTokensPrimary and
' ParseTokensSecondary walk blank-separated token groups and append one fixed entry per group to
' the string they return.
Option Strict On
Option Explicit On

Namespace PsHndWtchr
Partial Public Class FrmPanel1
    Inherits Form

    ''' <summary>
    ''' Scans tokens as groups separated by blank entries and appends exactly one result entry per
    ''' group, taken from the first branch whose pattern the group matches, or a default entry when
    ''' none does; with no group it returns Nothing. The inner scan stops only at a blank token, so
    ''' each group must be followed by one. Example: for {"a","b","","c","d","e",""} the first group
    ''' spans indexes 0 to 1 (endIndex 2) and the second spans 3 to 5 (endIndex 6), after which 6 +
    ''' 2 &gt; 7 ends the loop.
    ''' </summary>
    Private Shared Function ParseTokensPrimary(ByVal tokens() As String) As String
        Dim index, endIndex As Integer
        Dim result As String = Nothing
        index = -1 : endIndex = 0
        ' Continues only while at least one token lies after the previous group's closing blank
        ' (endIndex + 2 <= Length); index is also stopped before the final token, since a group
        ' needs a second token.
        Do While endIndex + 2 <= tokens.Length
            index += 1 : If index >= tokens.Length - 1 Then Exit Do
            ' Blank entries are separators, and skipping them here lets several blanks sit between
            ' groups.
            If tokens(index).Trim = String.Empty Then Continue Do
            ' The scan starts two past index, so the token right after a group's first one always
            ' belongs to the group even if it is blank, and every group has at least two tokens;
            ' endIndex stops on the closing blank.
            endIndex = index + 1
            Do
                endIndex += 1
            Loop While tokens(endIndex).Trim <> String.Empty
            ' A two-token group that matches neither pattern is not finished here; it falls
            ' through to the tests below.
            If endIndex - index = 2 Then
                If tokens(index) = StringTable.ly(-2064303895) AndAlso tokens(index + 1) = StringTable.ly(-2064303906) Then
                    ' Setting index to the closing blank makes the next pass start on the token
                    ' after it.
                    result += StringTable.ly(-2064311718) : index = endIndex : Continue Do
                ElseIf tokens(index).Contains(StringTable.ly(-2064302114)) Then
                    result += StringTable.ly(-2064312555) : index = endIndex : Continue Do
                End If
            End If
            ' Order matters: three-token groups are caught before the later tests that read index
            ' + 4; the first test reads it only where it lies in the array.
            If tokens(index) = StringTable.ly(-2064303921) AndAlso index + 4 < tokens.Length AndAlso tokens(index + 4) = StringTable.ly(-2064303921) Then
                result += StringTable.ly(-2064313169) : index = endIndex
            ElseIf endIndex - index = 3 Then
                result += StringTable.ly(-2064312015) : index = endIndex
            ElseIf tokens(index + 1) = StringTable.ly(-2064303940) AndAlso tokens(index + 4) = StringTable.ly(-2064303955) Then
                result += StringTable.ly(-2064313245) : index = endIndex
            ElseIf tokens(index + 1) = StringTable.ly(-2064303982) AndAlso tokens(index + 4) = StringTable.ly(-2064303997) Then
                result += StringTable.ly(-2064312661) : index = endIndex
            ElseIf tokens(index + 1) = StringTable.ly(-2064304016) AndAlso tokens(index + 4) = StringTable.ly(-2064304031) Then
                result += StringTable.ly(-2064312669) : index = endIndex
            ElseIf tokens(index) = StringTable.ly(-2064304042) AndAlso tokens(index + 2) = StringTable.ly(-2064304057) Then
                result += StringTable.ly(-2064312677) : index = endIndex
            ElseIf tokens(index) = StringTable.ly(-2064304076) AndAlso tokens(index + 4) = StringTable.ly(-2064304091) Then
                result += StringTable.ly(-2064312685) : index = endIndex
            ElseIf tokens(index + 1) = StringTable.ly(-2064304118) AndAlso tokens(index + 4) = StringTable.ly(-2064303109) Then
                result += StringTable.ly(-2064317968) : index = endIndex
            ElseIf tokens(index) = StringTable.ly(-2064303997) AndAlso tokens(index + 4) = StringTable.ly(-2064303997) Then
                result += StringTable.ly(-2064318137) : index = endIndex
            ElseIf tokens(index) = StringTable.ly(-2064303128) AndAlso tokens(index + 4) = StringTable.ly(-2064303143) Then
                result += StringTable.ly(-2064318195) : index = endIndex
            Else
                ' A group that matches no pattern still adds this default entry, which keeps the
                ' result at one entry per group.
                result += StringTable.ly(-2064315733) : index = endIndex
            End If
        Loop
        Return result
    End Function
    ''' <summary>
    ''' Uses the same group scan, result entries and branch order as ParseTokensPrimary, but
    ''' recognises groups by a different set of token patterns; its second branch tests positions 1
    ''' and 3 instead of a group length of three.
    ''' </summary>
    Private Shared Function ParseTokensSecondary(ByVal tokens() As String) As String
        Dim index, endIndex As Integer
        Dim result As String = Nothing
        index = -1 : endIndex = 0
        Do While endIndex + 2 <= tokens.Length
            index += 1 : If index >= tokens.Length - 1 Then Exit Do
            If tokens(index).Trim = String.Empty Then Continue Do
            endIndex = index + 1
            Do
                endIndex += 1
            Loop While tokens(endIndex).Trim <> String.Empty
            If endIndex - index = 2 Then
                If tokens(index) = StringTable.ly(-2064303154) AndAlso tokens(index + 1) = StringTable.ly(-2064303823) Then
                    result += StringTable.ly(-2064311718) : index = endIndex : Continue Do
                ElseIf tokens(index).Contains(StringTable.ly(-2064302114)) Then
                    result += StringTable.ly(-2064312555) : index = endIndex : Continue Do
                End If
            End If
            If tokens(index) = StringTable.ly(-2064303171) AndAlso index + 4 < tokens.Length AndAlso tokens(index + 4) = StringTable.ly(-2064303200) Then
                result += StringTable.ly(-2064313169) : index = endIndex
            ElseIf tokens(index + 1) = StringTable.ly(-2064303200) AndAlso tokens(index + 3) = StringTable.ly(-2064303209) Then
                result += StringTable.ly(-2064312015) : index = endIndex
            ElseIf tokens(index + 1) = StringTable.ly(-2064303238) AndAlso tokens(index + 4) = StringTable.ly(-2064303255) Then
                result += StringTable.ly(-2064313245) : index = endIndex
            ElseIf tokens(index + 1) = StringTable.ly(-2064303268) AndAlso tokens(index + 4) = StringTable.ly(-2064303293) Then
                result += StringTable.ly(-2064312661) : index = endIndex
            ElseIf tokens(index + 1) = StringTable.ly(-2064303306) AndAlso tokens(index + 3) = StringTable.ly(-2064303323) Then
                result += StringTable.ly(-2064312669) : index = endIndex
            ElseIf tokens(index) = StringTable.ly(-2064303352) AndAlso tokens(index + 2) = StringTable.ly(-2064303361) Then
                result += StringTable.ly(-2064312677) : index = endIndex
            ElseIf tokens(index + 1) = StringTable.ly(-2064302136) AndAlso tokens(index + 4) = StringTable.ly(-2064303268) Then
                result += StringTable.ly(-2064312685) : index = endIndex
            ElseIf tokens(index + 1) = StringTable.ly(-2064303238) AndAlso tokens(index + 4) = StringTable.ly(-2064303390) Then
                result += StringTable.ly(-2064317968) : index = endIndex
            ElseIf tokens(index) = StringTable.ly(-2064303407) AndAlso tokens(index + 4) = StringTable.ly(-2064303420) Then
                result += StringTable.ly(-2064318137) : index = endIndex
            ElseIf tokens(index) = StringTable.ly(-2064303445) AndAlso tokens(index + 4) = StringTable.ly(-2064303458) Then
                result += StringTable.ly(-2064318195) : index = endIndex
            Else
                result += StringTable.ly(-2064315733) : index = endIndex
            End If
        Loop
        Return result
    End Function
    ''' <summary>
    ''' Counts the entries of LookupTables.Deck still left after the collected and matched
    ''' codes are removed. It then maps that count through a step table and colors the percentage
    ''' against threshold.
    ''' </summary>
    Private Sub UpdateDisplay(ByVal threshold As Double)
        Dim stepValue As Double
        Dim foundFirst, foundMatch, foundOther As Boolean
        Dim foundEdge As Boolean
        ' When the trial has not expired and LookupTables.Level is above 2, no odds are computed:
        ' the label only turns violet with a fixed message, and the panels are left as they are.
        If AppStateModule.IsTrialExpired = False AndAlso LookupTables.Level > 2 Then
            GetOddsCalcLabel.BackColor = Color.Violet : GetOddsCalcLabel.Text = StringTable.ly(-2064303475)
        Else
            Dim remaining As List(Of String)
            ' Nothing for an Integer is 0, so hits starts at zero and every branch below only adds
            ' to it.
            Dim hits As Integer = Nothing
            Dim matchSuffix As String = String.Empty
            GetOddsCalcLabel.Text = String.Empty
            ' A new list is built so the removals below never touch LookupTables.Deck; List.Remove
            ' drops only the first equal entry, so each code in CollectedCodes removes one copy.
            remaining = New List(Of String)(LookupTables.Deck)
            For Each code As String In CollectedCodes : remaining.Remove(code) : Next
            Dim firstPrefix, secondary, candidate As String
            Dim secondaryBase, matchItem, highlight, other, otherPrefix, otherItem, lastPrefix, headPrefix As String
            Dim others As List(Of String)
            Dim edgeItem, singlePrefix, singleItem, captionPrefix As String
            Select Case HandScore
                ' A HandScore above 8 forces zero hits, which leads to the GetString18 message
                ' below.
                Case Is > 8
                    hits = 0
                Case Else
                    If MadeHandCards.Count = 2 Then
                        Select Case HandScore
                            ' Runs only when there are exactly two MadeHandCards and HandScore is
                            ' 3: every remaining entry containing the first two characters of the
                            ' first card is counted and removed.
                            Case 3 : firstPrefix = MadeHandCards(0).Substring(0, 2)
                                ' Each pass removes one match and leaves the For Each with Exit
                                ' For, since changing the list while enumerating it would throw;
                                ' the Do repeats until a pass finds nothing. For example, with
                                ' three matching entries left, the Do runs four passes and adds 3
                                ' to hits. The text after Loop While runs once, after the loop
                                ' ends, even when nothing matched.
                                Do
                                    For Each firstItem As String In remaining
                                        foundFirst = False
                                        If firstItem.Contains(firstPrefix) Then foundFirst = True : hits += 1 : remaining.Remove(firstItem) : Exit For
                                    Next
                                Loop While foundFirst = True : GetOddsCalcLabel.Text += TextResources.GetString30() & ResourceHolder.SetOutsText()
                        End Select
                    End If
                    If StraightDrawRanks.Count > 0 Then
                        For Each secondary In StraightDrawRanks
                            ' Counting happens first without removing anything, so enumerating
                            ' remaining here is allowed; an entry containing two of the ranks is
                            ' counted once for each rank.
                            For Each candidate In remaining
                                If candidate.Contains(secondary) Then hits += 1
                            Next
                        Next
                        For Each secondaryBase In StraightDrawRanks
                            ' After counting, the rank joined to each of four fixed suffixes is
                            ' removed, so the flush and made-hand loops below do not count those
                            ' entries again.
                            remaining.Remove(secondaryBase & StringTable.ly(-2064315482)) : remaining.Remove(secondaryBase & StringTable.ly(-2064315450)) : remaining.Remove(secondaryBase & StringTable.ly(-2064315442)) : remaining.Remove(secondaryBase & StringTable.ly(-2064315499))
                        Next
                        GetOddsCalcLabel.Text += TextResources.GetString30() & ResourceHolder.StraightOutsText()
                    End If
                    ' When FlushCards has exactly four entries, every remaining entry containing
                    ' the part of FlushCards(0) after its first two characters is counted and
                    ' removed, using the same repeat-until-no-match loop as above.
                    If FlushCards.Count = 4 Then
                        ' The suffix after the first two characters is matched, so
                        ' FlushCards(0) needs at least two characters.
                        matchSuffix = FlushCards(0).Substring(2)
                        Do
                            For Each matchItem In remaining
                                foundMatch = False
                                If matchItem.Contains(matchSuffix) Then foundMatch = True : hits += 1 : remaining.Remove(matchItem) : Exit For
                            Next
                        Loop While foundMatch = True : GetOddsCalcLabel.Text += TextResources.GetString30() & ResourceHolder.FlushOutsText()
                    End If
                    ' With three MadeHandCards, each collected code outside MadeHandCards gives
                    ' its two-character prefix, and all remaining entries with that prefix are
                    ' counted and removed.
                    If MadeHandCards.Count = 3 Then
                        ' Remove drops one copy per card, so a code that appears twice in
                        ' CollectedCodes but once in MadeHandCards stays in others.
                        others = New List(Of String)(CollectedCodes)
                        For Each highlight In MadeHandCards : others.Remove(highlight) : Next
                        For Each other In others
                            otherPrefix = other.Substring(0, 2)
                            Do
                                For Each otherItem In remaining
                                    foundOther = False
                                    If otherItem.Contains(otherPrefix) Then foundOther = True : hits += 1 : remaining.Remove(otherItem) : Exit For
                                Next
                            Loop While foundOther = True
                        Next
                        GetOddsCalcLabel.Text += TextResources.GetString30() & ResourceHolder.FullHouseOutsText()
                    ElseIf MadeHandCards.Count = 4 Then
                        ' With four MadeHandCards only the first and last cards' prefixes are
                        ' used; each pass removes one entry matching either of them, and the head
                        ' prefix is checked first.
                        headPrefix = MadeHandCards(0).Substring(0, 2)
                        lastPrefix = MadeHandCards(3).Substring(0, 2)
                        Do
                            For Each edgeItem In remaining
                                foundEdge = False
                                If edgeItem.Contains(headPrefix) Then foundEdge = True : hits += 1 : remaining.Remove(edgeItem) : Exit For
                                If edgeItem.Contains(lastPrefix) Then foundEdge = True : hits += 1 : remaining.Remove(edgeItem) : Exit For
                            Next
                        Loop While foundEdge = True
                        GetOddsCalcLabel.Text += TextResources.GetString30() & ResourceHolder.FullHouseOutsText()
                    End If
                    ' This block runs in addition to the three-card block above; with no Do around
                    ' the For Each, it counts and removes at most one further entry with the first
                    ' card's prefix.
                    If MadeHandCards.Count = 3 Then
                        singlePrefix = MadeHandCards(0).Substring(0, 2)
                        For Each singleItem In remaining
                            If singleItem.Contains(singlePrefix) Then hits += 1 : remaining.Remove(singleItem) : Exit For
                        Next
                        GetOddsCalcLabel.Text += TextResources.GetString30() & ResourceHolder.QuadsOutsText()
                    End If
            End Select
            ' Caps hits at 24 before it is used as an index into the odds arrays.
            If hits > 24 Then hits = 24
            ' Three to five collected codes read TwoCardOdds and six read OneCardOdds; any other
            ' count leaves stepValue at 0.
            Select Case CollectedCodes.Count
                Case 3, 4, 5 : stepValue = LookupTables.TwoCardOdds(hits)
                Case 6 : stepValue = LookupTables.OneCardOdds(hits)
            End Select
            ' Every section appended above begins with GetString30's text, and hits only grow in
            ' sections that append, so with any hits the text starts with that separator, whose
            ' first character is dropped here.
            If hits > 0 Then
                GetOddsCalcLabel.Text = GetOddsCalcLabel.Text.Remove(0, 1)
                ' If the separator still appears, more than one section was appended and
                ' GetString10 becomes the caption; otherwise GetString09 does.
                If GetOddsCalcLabel.Text.Contains(TextResources.GetString30()) Then captionPrefix = TextResources.GetString10() Else captionPrefix = TextResources.GetString09()
                GetOddsCalcLabel.Text = captionPrefix & GetOddsCalcLabel.Text
                Dim textSize As Size = TextRenderer.MeasureText(GetOddsCalcLabel.Text, GetOddsCalcLabel.Font)
                ' When the captioned text plus 4 pixels of margin is wider than the label, every
                ' occurrence of the caption is removed again, leaving only the section list.
                If textSize.Width + 4 > GetOddsCalcLabel.Width Then
                    GetOddsCalcLabel.Text = GetOddsCalcLabel.Text.Replace(captionPrefix, String.Empty)
                End If
                ' A threshold of 9999 is a special value: the percentage is replaced by the
                ' GetString13 text and no color is set.
                If threshold <> 9999 Then
                    ' stepValue is divided by 100 for display, while the comparison uses threshold
                    ' * 100, so both sides are on the same scale. Example: stepValue 3500 with
                    ' threshold 30 compares 3500 >= 3000, so the label turns green yellow.
                    GetOddsPercentLabel.Text = (stepValue / 100).ToString(StringTable.ly(-2064303492), Globalization.CultureInfo.CurrentCulture)
                    If stepValue >= threshold * 100 Then
                        GetOddsPercentLabel.BackColor = Color.GreenYellow
                    ElseIf stepValue < threshold * 100 Then
                        GetOddsPercentLabel.BackColor = Color.Tomato
                    End If
                Else
                    GetOddsPercentLabel.Text = TextResources.GetString13()
                End If
            Else
                ' With no hits, the GetString18 text replaces the sections, and a positive
                ' threshold shows the zero-hit table value in tomato (0 when the collected count
                ' is outside 3 to 6).
                GetOddsCalcLabel.Text = TextResources.GetString18()
                If threshold * 100 > 0 Then
                    GetOddsPercentLabel.Text = (stepValue / 100).ToString(StringTable.ly(-2064303492), Globalization.CultureInfo.CurrentCulture)
                    GetOddsPercentLabel.BackColor = Color.Tomato
                End If
            End If
            ' Shows both panels again after ClearDisplay has hidden them.
            GetMiddlePanel.Visible = True
            GetBottomPanel.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Resets the odds and amount labels to the GetString52 placeholder and restores the LightCyan
    ''' background that UpdateDisplay replaces, then hides both panels; the calc label keeps two
    ''' leading spaces before the placeholder.
    ''' </summary>
    Private Sub ClearDisplay()
        GetMiddlePanel.Visible = False : GetBottomPanel.Visible = False
        GetPotLabel.Text = TextResources.GetString52() : GetBetLabel.Text = TextResources.GetString52() : GetPercentLabel.Text = TextResources.GetString52()
        GetOddsCalcLabel.Text = Space(2) & TextResources.GetString52() : GetOddsPercentLabel.Text = TextResources.GetString52()
        GetOddsCalcLabel.BackColor = Color.LightCyan : GetOddsPercentLabel.BackColor = Color.LightCyan
    End Sub

End Class

End Namespace
