' Turns a hand string into a percentile text and handles three background events for the form. The
' events are a tick counter shown in a label, a worker that plays a sound file several times, and
' a refresh tick that captures a screen region. GetPercentText strips a marker string and
' dispatches on the first character to one of seven case groups. Inside that group it maps the
' full string to a rank between 1 and 169, then scales the rank to a value from 1 to 99.
' RunPlaybackWork and OnRefreshElapsed share state with the rest of the form through
' IsBuzzStopped, _buzzSoundPath and WindowHandle. OnRefreshElapsed does nothing until
' LookupTables.IsOddsLoaded becomes true.
Imports System.ComponentModel
Imports System.Globalization
Imports System.Threading

Namespace PsHndWtchr
Partial Public Class FrmPanel1
    Inherits Form

    ''' <summary>
    ''' Path of the sound file that RunPlaybackWork plays on each loop pass. It is ReadOnly, so only
    ''' a constructor can set it.
    ''' </summary>
    Private ReadOnly _buzzSoundPath As String
    ''' <summary>
    ''' OnRefreshElapsed reads this handle and calls CaptureRegion only while it is nonzero. Being
    ''' ReadOnly, it keeps the value assigned during construction.
    ''' </summary>
    Private ReadOnly WindowHandle As IntPtr
    ''' <summary>
    ''' Stop flag for RunPlaybackWork, read once before each play. A sound that is already playing
    ''' with WaitToComplete finishes before the loop sees the flag and exits.
    ''' </summary>
    Private IsBuzzStopped As Boolean
    ''' <summary>
    ''' Number of OnTimerTick calls, shown in the delay label. Nothing in this file resets it, so
    ''' the displayed count keeps rising across ticks.
    ''' </summary>
    Private TimerTicks As Integer

    ''' <summary>
    ''' Every call sets the group label's BackColor to Khaki before any lookup, even when the hand
    ''' is not recognised. The result is either a percentile string from 1 to 99 or the fixed "not
    ''' found" text returned when no entry matches.
    ''' </summary>
    Private Function GetPercentText(ByVal hand As String) As String
        Dim rank As Integer = 0
        GetGroupLabel().BackColor = Color.Khaki
        ' Removes every occurrence of the marker string, so the lookup sees the hand without it.
        ' If that leaves an empty string, Substring(0, 1) throws ArgumentOutOfRangeException. A
        ' Nothing hand fails earlier, at Replace.
        hand = hand.Replace(StringTable.ly(-2064317213), String.Empty)
        ' Only the first character picks the group; the inner Select then compares the whole
        ' cleaned string.
        Dim firstChar As String = hand.Substring(0, 1)
        ' Two-level dispatch. A string whose first character selects a group, but which matches
        ' none of that group's entries, leaves rank at 0 and reaches the not-found return.
        Select Case firstChar
            Case StringTable.ly(-2064317164)
                ' Within a group the Case order does not change the result, because Select Case
                ' takes the first entry that equals the string. The listed ranks do not have to be
                ' ascending: rank 84 sits between 50 and 53 in the next group.
                Select Case hand
                    Case StringTable.ly(-2064317172)
                        rank = 1
                    Case StringTable.ly(-2064317363)
                        rank = 5
                    Case StringTable.ly(-2064317179)
                        rank = 7
                    Case StringTable.ly(-2064317386)
                        rank = 8
                    Case StringTable.ly(-2064317396)
                        rank = 10
                    Case StringTable.ly(-2064318342)
                        rank = 11
                    Case StringTable.ly(-2064316442)
                        rank = 13
                    Case StringTable.ly(-2064318349)
                        rank = 15
                    Case StringTable.ly(-2064316654)
                        rank = 21
                    Case StringTable.ly(-2064318360)
                        rank = 22
                    Case StringTable.ly(-2064316664)
                        rank = 24
                    Case StringTable.ly(-2064316666)
                        rank = 28
                    Case StringTable.ly(-2064316694)
                        rank = 29
                    Case StringTable.ly(-2064316704)
                        rank = 31
                    Case StringTable.ly(-2064316676)
                        rank = 32
                    Case StringTable.ly(-2064316706)
                        rank = 35
                    Case StringTable.ly(-2064318387)
                        rank = 39
                    Case StringTable.ly(-2064316716)
                        rank = 42
                    Case StringTable.ly(-2064318362)
                        rank = 45
                    Case StringTable.ly(-2064318369)
                        rank = 54
                    Case StringTable.ly(-2064318380)
                        rank = 57
                    Case StringTable.ly(-2064318413)
                        rank = 60
                    Case StringTable.ly(-2064318406)
                        rank = 68
                    Case StringTable.ly(-2064318424)
                        rank = 71
                    Case StringTable.ly(-2064318431)
                        rank = 76
                End Select
            Case StringTable.ly(-2064317145)
                Select Case hand
                    Case StringTable.ly(-2064317198)
                        rank = 2
                    Case StringTable.ly(-2064317414)
                        rank = 14
                    Case StringTable.ly(-2064316440)
                        rank = 17
                    Case StringTable.ly(-2064316542)
                        rank = 19
                    Case StringTable.ly(-2064318434)
                        rank = 20
                    Case StringTable.ly(-2064318441)
                        rank = 27
                    Case StringTable.ly(-2064316795)
                        rank = 30
                    Case StringTable.ly(-2064318452)
                        rank = 37
                    Case StringTable.ly(-2064317976)
                        rank = 41
                    Case StringTable.ly(-2064317978)
                        rank = 43
                    Case StringTable.ly(-2064317988)
                        rank = 50
                    Case StringTable.ly(-2064317471)
                        ' This entry is out of ascending order with its neighbours. It still
                        ' yields 84 for its string, since matching uses equality and not position.
                        rank = 84
                    Case StringTable.ly(-2064318006)
                        rank = 53
                    Case StringTable.ly(-2064318016)
                        rank = 55
                    Case StringTable.ly(-2064317446)
                        rank = 56
                    Case StringTable.ly(-2064318018)
                        rank = 59
                    Case StringTable.ly(-2064318028)
                        rank = 66
                    Case StringTable.ly(-2064317453)
                        rank = 75
                    Case StringTable.ly(-2064317464)
                        rank = 79
                    Case StringTable.ly(-2064317474)
                        rank = 89
                    Case StringTable.ly(-2064317481)
                        rank = 99
                    Case StringTable.ly(-2064317492)
                        rank = 106
                    Case StringTable.ly(-2064317499)
                        rank = 114
                End Select
            Case StringTable.ly(-2064317130)
                Select Case hand
                    Case StringTable.ly(-2064317345)
                        rank = 3
                    Case StringTable.ly(-2064316430)
                        rank = 18
                    Case StringTable.ly(-2064316491)
                        rank = 25
                    Case StringTable.ly(-2064316564)
                        rank = 34
                    Case StringTable.ly(-2064317518)
                        rank = 38
                    Case StringTable.ly(-2064317525)
                        rank = 46
                    Case StringTable.ly(-2064316906)
                        rank = 47
                    Case StringTable.ly(-2064317535)
                        rank = 61
                    Case StringTable.ly(-2064317538)
                        rank = 63
                    Case StringTable.ly(-2064317548)
                        rank = 65
                    Case StringTable.ly(-2064317566)
                        rank = 70
                    Case StringTable.ly(-2064317583)
                        rank = 77
                    Case StringTable.ly(-2064317585)
                        rank = 85
                    Case StringTable.ly(-2064317614)
                        rank = 86
                    Case StringTable.ly(-2064317576)
                        rank = 91
                    Case StringTable.ly(-2064317595)
                        rank = 105
                    Case StringTable.ly(-2064317624)
                        rank = 112
                    Case StringTable.ly(-2064317631)
                        rank = 120
                    Case StringTable.ly(-2064317634)
                        rank = 125
                    Case StringTable.ly(-2064317641)
                        rank = 130
                    Case StringTable.ly(-2064317652)
                        rank = 138
                End Select
            Case StringTable.ly(-2064317119)
                Select Case hand
                    Case StringTable.ly(-2064317356)
                        rank = 4
                    Case StringTable.ly(-2064317433)
                        rank = 26
                    Case StringTable.ly(-2064316514)
                        rank = 36
                    Case StringTable.ly(-2064317659)
                        rank = 48
                    Case StringTable.ly(-2064316813)
                        rank = 49
                    Case StringTable.ly(-2064318058)
                        rank = 67
                    Case StringTable.ly(-2064317677)
                        rank = 72
                    Case StringTable.ly(-2064317695)
                        rank = 82
                    Case StringTable.ly(-2064317697)
                        rank = 83
                    Case StringTable.ly(-2064317688)
                        rank = 93
                    Case StringTable.ly(-2064317707)
                        rank = 94
                    Case StringTable.ly(-2064317736)
                        rank = 100
                    Case StringTable.ly(-2064317738)
                        rank = 107
                    Case StringTable.ly(-2064317725)
                        rank = 110
                    Case StringTable.ly(-2064317748)
                        rank = 129
                    Case StringTable.ly(-2064317755)
                        rank = 133
                    Case StringTable.ly(-2064317774)
                        rank = 141
                    Case StringTable.ly(-2064317781)
                        rank = 147
                    Case StringTable.ly(-2064317792)
                        rank = 151
                End Select
            Case StringTable.ly(-2064312015)
                Select Case hand
                    Case StringTable.ly(-2064317381)
                        rank = 6
                    Case StringTable.ly(-2064316469)
                        rank = 40
                    Case StringTable.ly(-2064316582)
                        rank = 52
                    Case StringTable.ly(-2064316901)
                        rank = 64
                    Case StringTable.ly(-2064317799)
                        rank = 73
                    Case StringTable.ly(-2064317811)
                        rank = 87
                    Case StringTable.ly(-2064317801)
                        rank = 95
                    Case StringTable.ly(-2064317843)
                        rank = 102
                    Case StringTable.ly(-2064317834)
                        rank = 103
                    Case StringTable.ly(-2064317866)
                        rank = 113
                    Case StringTable.ly(-2064317832)
                        rank = 116
                    Case StringTable.ly(-2064317875)
                        rank = 122
                    Case StringTable.ly(-2064317864)
                        rank = 134
                    Case StringTable.ly(-2064317896)
                        rank = 148
                    Case StringTable.ly(-2064317898)
                        rank = 149
                    Case StringTable.ly(-2064317908)
                        rank = 155
                    Case StringTable.ly(-2064317926)
                        rank = 158
                End Select
            Case StringTable.ly(-2064318195)
                Select Case hand
                    Case StringTable.ly(-2064317426)
                        rank = 9
                    Case StringTable.ly(-2064316512)
                        rank = 51
                    Case StringTable.ly(-2064316626)
                        rank = 69
                    Case StringTable.ly(-2064318046)
                        rank = 81
                    Case StringTable.ly(-2064317936)
                        rank = 96
                    Case StringTable.ly(-2064317946)
                        rank = 98
                    Case StringTable.ly(-2064317943)
                        rank = 109
                    Case StringTable.ly(-2064302603)
                        rank = 115
                    Case StringTable.ly(-2064302621)
                        rank = 123
                    Case StringTable.ly(-2064302634)
                        rank = 126
                    Case StringTable.ly(-2064302596)
                        rank = 127
                    Case StringTable.ly(-2064302631)
                        rank = 145
                    Case StringTable.ly(-2064302644)
                        rank = 157
                    Case StringTable.ly(-2064302651)
                        rank = 159
                    Case StringTable.ly(-2064302670)
                        rank = 161
                End Select
            ' Case Else catches every first character not handled by the six named groups, so it
            ' holds the largest set of entries, ranks 12 up to 169.
            Case Else
                Select Case hand
                    Case StringTable.ly(-2064316484)
                        rank = 12
                    Case StringTable.ly(-2064316551)
                        rank = 16
                    Case StringTable.ly(-2064316734)
                        rank = 23
                    Case StringTable.ly(-2064316746)
                        rank = 33
                    Case StringTable.ly(-2064316825)
                        rank = 44
                    Case StringTable.ly(-2064316863)
                        rank = 58
                    Case StringTable.ly(-2064316554)
                        rank = 62
                    Case StringTable.ly(-2064316894)
                        rank = 74
                    Case StringTable.ly(-2064316624)
                        rank = 78
                    Case StringTable.ly(-2064316753)
                        rank = 80
                    Case StringTable.ly(-2064316636)
                        rank = 88
                    Case StringTable.ly(-2064316823)
                        rank = 90
                    Case StringTable.ly(-2064316785)
                        rank = 92
                    Case StringTable.ly(-2064318056)
                        rank = 97
                    Case StringTable.ly(-2064316876)
                        rank = 101
                    Case StringTable.ly(-2064302677)
                        rank = 104
                    Case StringTable.ly(-2064318068)
                        rank = 108
                    Case StringTable.ly(-2064316916)
                        rank = 111
                    Case StringTable.ly(-2064302695)
                        rank = 117
                    Case StringTable.ly(-2064317958)
                        rank = 118
                    Case StringTable.ly(-2064302756)
                        rank = 119
                    Case StringTable.ly(-2064302688)
                        rank = 121
                    Case StringTable.ly(-2064302697)
                        rank = 124
                    Case StringTable.ly(-2064302743)
                        rank = 128
                    Case StringTable.ly(-2064302812)
                        rank = 131
                    Case StringTable.ly(-2064302745)
                        rank = 132
                    Case StringTable.ly(-2064302733)
                        rank = 135
                    Case StringTable.ly(-2064318125)
                        rank = 136
                    Case StringTable.ly(-2064302708)
                        rank = 137
                    Case StringTable.ly(-2064302726)
                        rank = 139
                    Case StringTable.ly(-2064302794)
                        rank = 140
                    Case StringTable.ly(-2064302830)
                        rank = 142
                    Case StringTable.ly(-2064313188)
                        rank = 143
                    Case StringTable.ly(-2064318135)
                        rank = 144
                    Case StringTable.ly(-2064302792)
                        rank = 146
                    Case StringTable.ly(-2064302801)
                        rank = 150
                    Case StringTable.ly(-2064302857)
                        rank = 152
                    Case StringTable.ly(-2064302781)
                        rank = 153
                    Case StringTable.ly(-2064302774)
                        rank = 154
                    Case StringTable.ly(-2064302875)
                        rank = 156
                    Case StringTable.ly(-2064302868)
                        rank = 160
                    Case StringTable.ly(-2064302850)
                        rank = 162
                    Case StringTable.ly(-2064302901)
                        rank = 163
                    Case StringTable.ly(-2064302919)
                        rank = 164
                    Case StringTable.ly(-2064302840)
                        rank = 165
                    Case StringTable.ly(-2064302847)
                        rank = 166
                    Case StringTable.ly(-2064302912)
                        rank = 167
                    Case StringTable.ly(-2064302922)
                        rank = 168
                    Case StringTable.ly(-2064302894)
                        rank = 169
                End Select
        End Select
        ' A rank of 0 means no Case matched. A fixed table string is returned instead of a number,
        ' so callers get text in both outcomes.
        If rank = 0 Then
            Return StringTable.ly(-2064302929)
        End If

        ' The / operator does Double division and CInt rounds to the nearest integer, with halves
        ' going to the even value. Rank 1 gives 0.59, which becomes 1. Rank 84 gives 49.70, which
        ' becomes 50. Rank 169 gives exactly 100.
        rank = CInt(rank * 100 / 169)
        ' These branches keep the output within 1 to 99. Rank 169 scales to 100 and is reported as
        ' 99, so a two-digit result is never exceeded.
        If rank = 0 Then
            rank = 1
        ElseIf rank = 100 Then
            rank = 99
        End If
        ' Formatting uses CurrentCulture, so the digits follow the user's regional settings rather
        ' than the invariant culture.
        Return rank.ToString(CultureInfo.CurrentCulture)
    End Function

    ''' <summary>
    ''' Runs on each Elapsed event of a System.Timers timer. It adds one to TimerTicks and writes
    ''' the new count into the delay label. Refresh repaints the label immediately instead of
    ''' waiting for the next paint message. SuspendLayout and ResumeLayout bracket the update so the
    ''' form lays out once.
    ''' </summary>
    Private Sub OnTimerTick(ByVal sender As Object, ByVal e As Timers.ElapsedEventArgs)
        TimerTicks += 1
        SuspendLayout()
        ' The label shows the running total of ticks, not elapsed time. With a one-second interval
        ' the two happen to match.
        GetDelayLabel().Text = TimerTicks.ToString(CultureInfo.CurrentCulture)
        GetDelayLabel().Refresh()
        ResumeLayout()
    End Sub

    ''' <summary>
    ''' DoWork handler of a BackgroundWorker, so it runs off the UI thread and blocking calls here
    ''' do not freeze the form. My.Settings.SuperBuzzs sets the upper bound of plays. With 3 the
    ''' sound plays up to three times. With 0 or a negative value the loop body never runs.
    ''' </summary>
    Private Sub RunPlaybackWork(ByVal sender As Object, ByVal e As DoWorkEventArgs)
        For i As Integer = 1 To My.Settings.SuperBuzzs
            ' The flag is read before each play, so stopping takes effect between sounds, not in
            ' the middle of one.
            If IsBuzzStopped Then
                Exit For
            End If

            ' WaitToComplete blocks this worker thread until the sound ends. Each play therefore
            ' finishes before the next begins, and the plays never overlap.
            My.Computer.Audio.Play(_buzzSoundPath, AudioPlayMode.WaitToComplete)
            ' A short 20-millisecond gap separates consecutive plays after each one completes.
            Thread.Sleep(20)
        Next
    End Sub

    ''' <summary>
    ''' Refresh handler that does nothing until the odds tables report they are loaded, so no
    ''' capture runs against empty lookup data. Once they are loaded it stops the pot timer, shows
    ''' the middle and bottom panels, captures region 0 if a window handle exists, and restarts the
    ''' timer.
    ''' </summary>
    Private Sub OnRefreshElapsed(ByVal sender As Object, ByVal e As Timers.ElapsedEventArgs)
        If Not LookupTables.IsOddsLoaded Then
            Return
        End If
        ' Stopping the pot timer first keeps it from firing while the capture is in progress.
        ' Start, placed after the Try block, re-enables it.
        GetPotTimer().[Stop]()
        ' Both panels are made visible before the capture, so the controls that show its results
        ' are on screen.
        GetMiddlePanel().Visible = True
        GetBottomPanel().Visible = True

        Try
            ' An IntPtr.Zero handle means there is no window to read from, so the capture is
            ' skipped. The timer is still restarted below.
            If WindowHandle <> IntPtr.Zero Then
                CaptureRegion(0)
            End If
        Catch ex As Exception

        End Try

        ' This call sits outside the Try block. Because the Catch block is empty and swallows any
        ' exception from CaptureRegion, the timer restarts whether or not the capture succeeded.
        GetPotTimer().Start()

    End Sub

End Class
End Namespace
