' Works out a panel's starting hand from its first two collected card codes on a background worker
' and shows it. BuildResult, the DoWork handler, orders the two cards by rank, loads their images,
' sets ArmedFlag for the preflop alert and puts a one-character pair marker plus a rating text in
' e.Result. ShowResult runs on completion and splits that result into the group and hand labels. A
' failure inside BuildResult's Try leaves e.Result empty, so ShowResult changes nothing, and the
' failure is appended to the program's log with the step marker reached.
Imports System.ComponentModel
Imports System.Globalization
Imports System.IO
Imports System.Threading

Namespace PsHndWtchr
    Partial Public Class FrmPanel1
        Inherits Form

        ''' <summary>
        ''' Set by BuildResult on each starting hand. It is True only when ThresholdLevel is under
        ''' 80000, SuperBuzzs is above zero, AlertCards is 13 or 14, and the unsuited hand key is
        ''' not among the keys listed for that setting.
        ''' </summary>
        Private ArmedFlag As Boolean

        ''' <summary>
        ''' Needs at least two entries in CollectedCodes, each in the deck's form of a two-digit
        ''' rank then a suit; fewer entries throw and go to the log.
        ''' </summary>
        Private Sub BuildResult(sender As Object, e As DoWorkEventArgs)
            ' Step marker written to the log on failure: 740 before the Try, then the value set
            ' before each stage. The markers are not in rising order: 755 means the end was
            ' reached and 756 means the alert step.
            Dim num As Integer = 740
            Dim firstRank As String = StringTable.ly(-2064315515)
            Dim secondRank As String = StringTable.ly(-2064315515)
            Dim firstSuit As String = StringTable.ly(-2064315515)
            Dim secondSuit As String = StringTable.ly(-2064315515)
            Try
                num = 750

                ' Example: codes "09c" and "12p" give ranks "09" and "12", which become "9" and
                ' "12" once the leading zero is dropped below; ranks 10 to 14 keep both digits.
                firstRank = Me.CollectedCodes(0).Substring(0, 2)
                secondRank = Me.CollectedCodes(1).Substring(0, 2)

                If firstRank.StartsWith("0", StringComparison.Ordinal) Then
                    firstRank = firstRank.Remove(0, 1)
                End If

                If secondRank.StartsWith("0", StringComparison.Ordinal) Then
                    secondRank = secondRank.Remove(0, 1)
                End If

                ' The suit is the code's last character, whatever the length of its rank.
                firstSuit = CStr(Me.CollectedCodes(0).Last())
                secondSuit = CStr(Me.CollectedCodes(1).Last())

                num = 751
                ' Ranks compare as numbers, not text, so "12" goes before "9" and the higher card
                ' always ends up first, together with its suit. In the example, firstRank becomes
                ' "12" with "p" and secondRank "9" with "c".
                If CInt(secondRank) > CInt(firstRank) Then
                    Dim tmp As String = secondRank
                    secondRank = firstRank
                    firstRank = tmp
                    tmp = secondSuit
                    secondSuit = firstSuit
                    firstSuit = tmp
                End If

                firstRank = firstRank.Replace(StringTable.ly(-2064317112), StringTable.ly(-2064317119)).Replace("C", "c").Replace("S", StringTable.ly(-2064317145)).Replace("L", "l")
                secondRank = secondRank.Replace(StringTable.ly(-2064317112), StringTable.ly(-2064317119)).Replace("C", "c").Replace("S", StringTable.ly(-2064317145)).Replace("L", "l")
                num = 752
                Dim imagesLoaded As Boolean
                Dim failures As Integer
                ' Repeats until both assignments run without throwing, waiting 100 ms after each
                ' failure. The tenth failure goes on to the log below.
                Do
                    Try
                        ' A missing image resource gives Nothing rather than an exception, so the
                        ' loop ends and ShowResult later skips the labels.
                        Me.GetCard1Picture().Image = FrmPanel1.LoadCardImage(firstRank, firstSuit)
                        Me.GetCard2Picture().Image = FrmPanel1.LoadCardImage(secondRank, secondSuit)
                        imagesLoaded = True
                    Catch exception1 As Exception When failures < 9
                        failures += 1
                        imagesLoaded = False
                        Application.DoEvents()
                        Thread.Sleep(100)
                    End Try
                Loop While Not (imagesLoaded = True)
                num = 756
                ' The key is built from the ordered ranks, so both card orders give the same key;
                ' in the example it is "129".
                Dim handKey As String = firstRank + secondRank
                ' ArmedFlag is tested against the key before the suited or offsuit letter is
                ' added, so both forms of a hand are treated alike.
                If (Me.ThresholdLevel < 80000 AndAlso My.Settings.SuperBuzzs > 0) Then
                    Select Case My.Settings.AlertCards
                        Case 14
                            Me.ArmedFlag = Not (handKey = StringTable.ly(-2064317172))
                        Case 13
                            Me.ArmedFlag = Not (handKey = StringTable.ly(-2064317172) OrElse handKey = StringTable.ly(-2064317179) OrElse handKey = StringTable.ly(-2064317198))
                        Case Else
                            Me.ArmedFlag = False
                    End Select
                Else
                    Me.ArmedFlag = False
                End If
                num = 757
                Dim pairPrefix As String = "-"
                ' An unpaired hand gets "s" when both suits match and "o" otherwise, giving "129o"
                ' in the example. A pair keeps the bare key and puts its rank in pairPrefix
                ' instead of "-".
                If (firstRank <> secondRank) Then
                    If (firstSuit = secondSuit) Then
                        handKey += "s"
                    Else
                        handKey += "o"
                    End If
                Else
                    pairPrefix = firstRank
                End If
                ' HandStrength picks how the rating is written; any value other than 1 or 2 uses
                ' the group text from ToCardLabel.
                Select Case My.Settings.HandStrength
                    Case 1
                        e.Result = pairPrefix + Me.ConvertToPercent(handKey)
                    Case 2
                        e.Result = pairPrefix + Me.GetPercentText(handKey)
                    Case Else
                        e.Result = pairPrefix + Me.ToCardLabel(handKey)
                End Select
                num = 755
            Catch exception2 As Exception
                ' Appends to this program's log in ApplicationDataPath, creating the file if it is
                ' absent. The entry carries the shared step counters from AppStateModule, the
                ' local marker, the open panel count, and whatever ranks and suits were parsed
                ' before the failure.
                Using sw As StreamWriter = New StreamWriter(AppStateModule.ApplicationDataPath & StringTable.ly(-2064311377), True)
                    sw.WriteLine("Error In Starting Hand: " + LogSuffix)
                    sw.WriteLine("Date : " & Now.ToString(CultureInfo.CurrentCulture))
                    sw.WriteLine("hand=" & AppStateModule.LastStep & StringTable.ly(-2064311688) & AppStateModule.LastRoutine & StringTable.ly(-2064311688) & AppStateModule.SubSystemState & StringTable.ly(-2064311688) & num & "; self=" & LookupTables.Level & "; Message: " & exception2.Message)

                    sw.WriteLine("Actual Hole Cards from Img: ")
                    ' ElementAtOrDefault keeps this line from throwing when fewer than two codes
                    ' were collected.
                    sw.WriteLine("Name from Site: " & Me.CollectedCodes.ElementAtOrDefault(0) & " ; Name expected: " & Me.CollectedCodes.ElementAtOrDefault(1) & " ; Lenght = " & Me.CollectedCodes.Count.ToString(CultureInfo.CurrentCulture) & _
                                 "ShortCard5-7: " & firstRank & firstSuit & " ; ShortCard8Bb: " & secondRank & secondSuit)
                End Using
            End Try
        End Sub

        ''' <summary>
        ''' RunWorkerCompleted handler for BuildResult; it runs after BuildResult whether that
        ''' finished or logged a failure.
        ''' </summary>
        Private Sub ShowResult(sender As Object, e As RunWorkerCompletedEventArgs)
            ' Updates the labels only when a result was built and both card images loaded.
            If Not (e.Result Is Nothing OrElse Me.GetCard1Picture().Image Is Nothing OrElse Me.GetCard2Picture().Image Is Nothing) Then
                ' The first character of the result is the pair rank or "-", and the rest is the
                ' rating. That single-character split needs pairPrefix to stay one character long.
                Me.GetGroupLabel().Text = e.Result.ToString().Substring(1)
                If (e.Result.ToString().StartsWith("-", StringComparison.Ordinal)) Then
                    Me.GetHandLabel().Text = ResourceHolder.NoPairText()
                Else
                    Me.GetHandLabel().Text = ResourceHolder.PocketPairText() + e.Result.ToString().Substring(0, 1)
                End If
            End If
        End Sub

        ''' <summary>
        ''' Maps an ordered key, with its s or o letter, to a group text from the string table,
        ''' after first turning the group label light cyan; several Case lists share one group text.
        ''' </summary>
        Private Function ToCardLabel(hand As String) As String
            Me.GetGroupLabel().BackColor = System.Drawing.Color.LightCyan

            Select Case hand
                Case StringTable.ly(-2064317172), StringTable.ly(-2064317198), StringTable.ly(-2064317345), StringTable.ly(-2064317356), _
                     StringTable.ly(-2064317363)
                    Return StringTable.ly(-2064312015)
                Case StringTable.ly(-2064317381), StringTable.ly(-2064317386), StringTable.ly(-2064317396), StringTable.ly(-2064317414), _
                     StringTable.ly(-2064317424)
                    Return StringTable.ly(-2064313245)
                Case StringTable.ly(-2064317426), StringTable.ly(-2064317433), StringTable.ly(-2064316430), StringTable.ly(-2064316440), _
                     StringTable.ly(-2064316442), StringTable.ly(-2064316451)
                    Return StringTable.ly(-2064312661)
                Case StringTable.ly(-2064316469), StringTable.ly(-2064316474), StringTable.ly(-2064316484), StringTable.ly(-2064316491), _
                     StringTable.ly(-2064316512), StringTable.ly(-2064316514), StringTable.ly(-2064316524), StringTable.ly(-2064316542)
                    Return StringTable.ly(-2064312669)
                Case StringTable.ly(-2064316551), StringTable.ly(-2064316554), StringTable.ly(-2064316564), StringTable.ly(-2064316582), _
                     StringTable.ly(-2064316591), StringTable.ly(-2064316593), StringTable.ly(-2064316603), StringTable.ly(-2064316624), _
                     StringTable.ly(-2064316626), StringTable.ly(-2064316636)
                    Return StringTable.ly(-2064312677)
                Case StringTable.ly(-2064316654), StringTable.ly(-2064316664), StringTable.ly(-2064316666), StringTable.ly(-2064316676), _
                     StringTable.ly(-2064316694), StringTable.ly(-2064316704), StringTable.ly(-2064316706), StringTable.ly(-2064316716)
                    Return StringTable.ly(-2064312677)
                Case StringTable.ly(-2064316734), StringTable.ly(-2064316741), StringTable.ly(-2064316746), StringTable.ly(-2064316753), _
                     StringTable.ly(-2064316763), StringTable.ly(-2064316784), StringTable.ly(-2064316785), StringTable.ly(-2064316795), _
                     StringTable.ly(-2064316813), StringTable.ly(-2064316823)
                    Return StringTable.ly(-2064312685)
                Case StringTable.ly(-2064316825), StringTable.ly(-2064316836), StringTable.ly(-2064316854), StringTable.ly(-2064316863), _
                     StringTable.ly(-2064316866), StringTable.ly(-2064316876), StringTable.ly(-2064316894), StringTable.ly(-2064316901), _
                     StringTable.ly(-2064316906), StringTable.ly(-2064316916), StringTable.ly(-2064317958)
                    Return StringTable.ly(-2064317968)
                Case StringTable.ly(-2064316795), StringTable.ly(-2064317976), StringTable.ly(-2064317978), StringTable.ly(-2064317988), _
                     StringTable.ly(-2064318006), StringTable.ly(-2064318016), StringTable.ly(-2064318018), StringTable.ly(-2064318028)
                    Return StringTable.ly(-2064317968)
                Case StringTable.ly(-2064318046), StringTable.ly(-2064318056), StringTable.ly(-2064318058), StringTable.ly(-2064318068), _
                     StringTable.ly(-2064318086), StringTable.ly(-2064318096), StringTable.ly(-2064318098), StringTable.ly(-2064318108), _
                     StringTable.ly(-2064318125), StringTable.ly(-2064318135)
                    Return StringTable.ly(-2064318137)
                Case StringTable.ly(-2064318145), StringTable.ly(-2064318155), StringTable.ly(-2064318173), StringTable.ly(-2064318183), _
                     StringTable.ly(-2064318185)
                    Return StringTable.ly(-2064318137)
                ' Any key in none of the lists, including an unrecognised one, gets this entry.
                Case Else
                    Return StringTable.ly(-2064318195)
            End Select

        End Function

        ''' <summary>
        ''' Builds the image resource name from "p", the rank and the suit, for example "p12p"; the
        ''' rank parameter is reused to hold the name.
        ''' </summary>
        Private Shared Function LoadCardImage(rank As String, suit As String) As Image

            rank = "p" & rank & suit
            ' With the four-colour deck setting, a "t" suit in either case adds an extra string
            ' table entry to the name, which selects a different image.
            If (My.Settings.ColorDeck4) Then
                Select Case suit
                    Case "t", "T"
                        rank += StringTable.ly(-2064312669)
                End Select
            End If
            ' DirectCast throws if the resource is not a Bitmap; a name with no resource returns
            ' Nothing.
            Return DirectCast(ImageResources.GetResourceManager().GetObject(rank), Bitmap)

        End Function
    End Class
End Namespace
