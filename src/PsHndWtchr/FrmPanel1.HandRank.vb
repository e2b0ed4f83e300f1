' Turns a text key into a rank through fixed-string lookup tables, then into a whole-number
' percentage string from 1 to 99; it also shows an error and shuts the forms down.
' ConvertToPercent removes a fixed substring from its input, picks a table group by the first
' character, and compares the whole string against that group's entries. The rank it finds is
' scaled against 169, the largest rank in the tables, and then clamped. Input that matches no
' entry returns a fixed fallback string instead. ShowErrorAndClose runs in a fixed order: a modal
' error dialog, then a restore of a saved window value on this form, then closing this form and
' the main form.
Imports System.Globalization
Namespace PsHndWtchr
Partial Public Class FrmPanel1
    Inherits Form

    ''' <summary>
    ''' Looks up the rank for hand and returns it as a percentage of 169 in text form, or a fixed
    ''' fallback string when nothing matches. Lower ranks give lower percentages: rank 1 gives "1",
    ''' rank 84 gives "50" and rank 169 gives "99". A null hand throws at Replace. A hand that is
    ''' empty after stripping throws at Substring, because Substring(0, 1) needs at least one
    ''' character.
    ''' </summary>
    Private Function ConvertToPercent(ByVal hand As String) As String
        ' This runs on every call before any check, so the label from GetGroupLabel turns lavender
        ' even when hand is unknown or the method later throws.
        GetGroupLabel().BackColor = Color.Lavender
        ' Every occurrence of this fixed substring is removed before matching. The table entries
        ' below are therefore compared against the stripped form, and an entry that still
        ' contained the substring could never match.
        hand = hand.Replace(StringTable.ly(-2064317213), String.Empty)
        ' Stays at its default of 0 when no case matches. The check after the lookup treats 0 as
        ' "not found", so no table entry may assign rank 0.
        Dim rank As Integer
        ' The lookup has two levels: the first character picks a group, and the whole string is
        ' compared only within that group. A new entry must go in the group whose key equals its
        ' first character, or in Case Else if that character matches no key; otherwise it is never
        ' reached.
        Select Case hand.Substring(0, 1)
            ' This group carries the lowest ranks, 1 to 44, so a match here gives at most 26
            ' percent (44 * 100 / 169 = 26.04).
            Case StringTable.ly(-2064317164)
                Select Case hand
                    Case StringTable.ly(-2064317172)
                        rank = 1
                    Case StringTable.ly(-2064317363)
                        rank = 3
                    Case StringTable.ly(-2064317179)
                        rank = 5
                    Case StringTable.ly(-2064317386)
                        rank = 7
                    Case StringTable.ly(-2064318342)
                        rank = 9
                    Case StringTable.ly(-2064317396)
                        rank = 11
                    Case StringTable.ly(-2064316442)
                        rank = 13
                    Case StringTable.ly(-2064318349)
                        rank = 14
                    Case StringTable.ly(-2064318360)
                        rank = 17
                    Case StringTable.ly(-2064316654)
                        rank = 18
                    Case StringTable.ly(-2064316664)
                        rank = 20
                    Case StringTable.ly(-2064316666)
                        rank = 24
                    Case StringTable.ly(-2064316694)
                        rank = 26
                    Case StringTable.ly(-2064318362)
                        rank = 27
                    Case StringTable.ly(-2064316676)
                        rank = 28
                    Case StringTable.ly(-2064316704)
                        rank = 29
                    Case StringTable.ly(-2064318369)
                        rank = 32
                    Case StringTable.ly(-2064316706)
                        rank = 33
                    Case StringTable.ly(-2064316716)
                        rank = 35
                    Case StringTable.ly(-2064318380)
                        rank = 36
                    Case StringTable.ly(-2064318387)
                        ' Rank 23 sits between 36 and 37. Each value is tied to its string, so the
                        ' order of cases has no effect on the result.
                        rank = 23
                    Case StringTable.ly(-2064318406)
                        rank = 37
                    Case StringTable.ly(-2064318413)
                        rank = 38
                    Case StringTable.ly(-2064318424)
                        rank = 41
                    Case StringTable.ly(-2064318431)
                        rank = 44
                End Select
            ' Groups hold scattered ranks rather than contiguous ranges; this one runs from 2 to
            ' 74. The matching group alone therefore does not settle the percentage.
            Case StringTable.ly(-2064317145)
                Select Case hand
                    Case StringTable.ly(-2064317198)
                        rank = 2
                    Case StringTable.ly(-2064317414)
                        rank = 21
                    Case StringTable.ly(-2064316440)
                        rank = 25
                    Case StringTable.ly(-2064316542)
                        rank = 31
                    Case StringTable.ly(-2064318434)
                        rank = 34
                    Case StringTable.ly(-2064318441)
                        rank = 39
                    Case StringTable.ly(-2064316795)
                        rank = 43
                    Case StringTable.ly(-2064318452)
                        rank = 45
                    Case StringTable.ly(-2064317976)
                        rank = 47
                    Case StringTable.ly(-2064317978)
                        rank = 48
                    Case StringTable.ly(-2064317446)
                        rank = 50
                    Case StringTable.ly(-2064317988)
                        rank = 51
                    Case StringTable.ly(-2064318006)
                        rank = 54
                    Case StringTable.ly(-2064317453)
                        rank = 55
                    Case StringTable.ly(-2064318016)
                        rank = 56
                    Case StringTable.ly(-2064317464)
                        rank = 58
                    Case StringTable.ly(-2064318018)
                        rank = 59
                    Case StringTable.ly(-2064318028)
                        rank = 60
                    Case StringTable.ly(-2064317471)
                        rank = 62
                    Case StringTable.ly(-2064317474)
                        rank = 64
                    Case StringTable.ly(-2064317481)
                        rank = 67
                    Case StringTable.ly(-2064317492)
                        rank = 71
                    Case StringTable.ly(-2064317499)
                        rank = 74
                End Select
            ' This group has 21 entries, ranked 4 to 99, which give percentages from 2 (4 * 100 /
            ' 169 = 2.37) up to 59 (99 * 100 / 169 = 58.58).
            Case StringTable.ly(-2064317130)
                Select Case hand
                    Case StringTable.ly(-2064317345)
                        rank = 4
                    Case StringTable.ly(-2064316430)
                        rank = 40
                    Case StringTable.ly(-2064316491)
                        rank = 46
                    Case StringTable.ly(-2064317518)
                        rank = 52
                    Case StringTable.ly(-2064316564)
                        rank = 53
                    Case StringTable.ly(-2064317525)
                        rank = 57
                    Case StringTable.ly(-2064316906)
                        rank = 61
                    Case StringTable.ly(-2064317535)
                        rank = 65
                    Case StringTable.ly(-2064317538)
                        rank = 68
                    Case StringTable.ly(-2064317548)
                        rank = 70
                    Case StringTable.ly(-2064317566)
                        rank = 73
                    Case StringTable.ly(-2064317576)
                        rank = 75
                    Case StringTable.ly(-2064317583)
                        rank = 76
                    Case StringTable.ly(-2064317585)
                        rank = 78
                    Case StringTable.ly(-2064317595)
                        rank = 81
                    Case StringTable.ly(-2064317614)
                        rank = 82
                    Case StringTable.ly(-2064317624)
                        rank = 83
                    Case StringTable.ly(-2064317631)
                        rank = 85
                    Case StringTable.ly(-2064317634)
                        rank = 91
                    Case StringTable.ly(-2064317641)
                        rank = 94
                    Case StringTable.ly(-2064317652)
                        rank = 99
                End Select
            ' Ranks here run from 6 to 122, giving percentages from 4 (6 * 100 / 169 = 3.55) up to
            ' 72 (122 * 100 / 169 = 72.19).
            Case StringTable.ly(-2064317119)
                Select Case hand
                    Case StringTable.ly(-2064317356)
                        rank = 6
                    Case StringTable.ly(-2064317433)
                        rank = 49
                    Case StringTable.ly(-2064316514)
                        rank = 63
                    Case StringTable.ly(-2064317659)
                        rank = 66
                    Case StringTable.ly(-2064316813)
                        rank = 72
                    Case StringTable.ly(-2064317677)
                        rank = 77
                    Case StringTable.ly(-2064318058)
                        rank = 80
                    Case StringTable.ly(-2064317688)
                        rank = 86
                    Case StringTable.ly(-2064317695)
                        rank = 88
                    Case StringTable.ly(-2064317697)
                        rank = 90
                    Case StringTable.ly(-2064317707)
                        rank = 92
                    Case StringTable.ly(-2064317725)
                        rank = 93
                    Case StringTable.ly(-2064317736)
                        rank = 97
                    Case StringTable.ly(-2064317738)
                        rank = 100
                    Case StringTable.ly(-2064317748)
                        rank = 102
                    Case StringTable.ly(-2064317755)
                        rank = 106
                    Case StringTable.ly(-2064317774)
                        rank = 110
                    Case StringTable.ly(-2064317781)
                        rank = 116
                    Case StringTable.ly(-2064317792)
                        rank = 122
                End Select
            ' Ranks here run from 8 to 136, giving percentages from 5 (4.73 rounded) up to 80
            ' (80.47 rounded).
            Case StringTable.ly(-2064312015)
                Select Case hand
                    Case StringTable.ly(-2064317381)
                        rank = 8
                    Case StringTable.ly(-2064316469)
                        rank = 69
                    Case StringTable.ly(-2064316582)
                        rank = 79
                    Case StringTable.ly(-2064317799)
                        rank = 87
                    Case StringTable.ly(-2064316901)
                        rank = 89
                    Case StringTable.ly(-2064317801)
                        rank = 96
                    Case StringTable.ly(-2064317811)
                        rank = 98
                    Case StringTable.ly(-2064317832)
                        rank = 104
                    Case StringTable.ly(-2064317834)
                        rank = 107
                    Case StringTable.ly(-2064317843)
                        rank = 108
                    Case StringTable.ly(-2064317864)
                        rank = 111
                    Case StringTable.ly(-2064317866)
                        rank = 113
                    Case StringTable.ly(-2064317875)
                        rank = 117
                    Case StringTable.ly(-2064317896)
                        rank = 121
                    Case StringTable.ly(-2064317898)
                        rank = 125
                    Case StringTable.ly(-2064317908)
                        rank = 131
                    Case StringTable.ly(-2064317926)
                        rank = 136
                End Select
            ' Ranks here run from 10 to 149, giving percentages from 6 (5.92 rounded) up to 88
            ' (88.17 rounded).
            Case StringTable.ly(-2064318195)
                Select Case hand
                    Case StringTable.ly(-2064317426)
                        rank = 10
                    Case StringTable.ly(-2064316512)
                        rank = 84
                    Case StringTable.ly(-2064316626)
                        rank = 95
                    Case StringTable.ly(-2064317936)
                        rank = 103
                    Case StringTable.ly(-2064318046)
                        rank = 105
                    Case StringTable.ly(-2064317943)
                        rank = 112
                    Case StringTable.ly(-2064317946)
                        rank = 115
                    Case StringTable.ly(-2064302596)
                        rank = 120
                    Case StringTable.ly(-2064302603)
                        rank = 124
                    Case StringTable.ly(-2064302621)
                        rank = 128
                    Case StringTable.ly(-2064302631)
                        rank = 130
                    Case StringTable.ly(-2064302634)
                        rank = 133
                    Case StringTable.ly(-2064302644)
                        rank = 140
                    Case StringTable.ly(-2064302651)
                        rank = 144
                    Case StringTable.ly(-2064302670)
                        rank = 149
                End Select
            ' Takes every first character not listed above. It is the largest group and holds the
            ' top rank 169, which is the divisor used by the scaling below.
            Case Else
                Select Case hand
                    Case StringTable.ly(-2064316484)
                        rank = 12
                    Case StringTable.ly(-2064316551)
                        rank = 15
                    Case StringTable.ly(-2064316734)
                        rank = 16
                    Case StringTable.ly(-2064316746)
                        rank = 19
                    Case StringTable.ly(-2064316825)
                        rank = 22
                    Case StringTable.ly(-2064316863)
                        rank = 30
                    Case StringTable.ly(-2064316894)
                        rank = 42
                    Case StringTable.ly(-2064316554)
                        rank = 101
                    Case StringTable.ly(-2064316753)
                        rank = 109
                    Case StringTable.ly(-2064316624)
                        rank = 114
                    Case StringTable.ly(-2064302677)
                        rank = 118
                    Case StringTable.ly(-2064318056)
                        rank = 119
                    Case StringTable.ly(-2064316823)
                        rank = 123
                    Case StringTable.ly(-2064316636)
                        rank = 126
                    Case StringTable.ly(-2064302688)
                        rank = 127
                    Case StringTable.ly(-2064302695)
                        rank = 129
                    Case StringTable.ly(-2064302697)
                        rank = 132
                    Case StringTable.ly(-2064318068)
                        rank = 134
                    Case StringTable.ly(-2064316785)
                        rank = 135
                    Case StringTable.ly(-2064313188)
                        rank = 137
                    Case StringTable.ly(-2064316876)
                        rank = 138
                    Case StringTable.ly(-2064302708)
                        rank = 139
                    Case StringTable.ly(-2064302726)
                        rank = 141
                    Case StringTable.ly(-2064302733)
                        rank = 142
                    Case StringTable.ly(-2064302743)
                        rank = 143
                    Case StringTable.ly(-2064302745)
                        rank = 145
                    Case StringTable.ly(-2064316916)
                        rank = 146
                    Case StringTable.ly(-2064302756)
                        rank = 147
                    Case StringTable.ly(-2064302774)
                        rank = 148
                    Case StringTable.ly(-2064317958)
                        rank = 150
                    Case StringTable.ly(-2064302781)
                        rank = 151
                    Case StringTable.ly(-2064302792)
                        rank = 152
                    Case StringTable.ly(-2064302794)
                        rank = 153
                    Case StringTable.ly(-2064302801)
                        rank = 154
                    Case StringTable.ly(-2064302812)
                        rank = 155
                    Case StringTable.ly(-2064302830)
                        rank = 156
                    Case StringTable.ly(-2064302840)
                        rank = 157
                    Case StringTable.ly(-2064318125)
                        rank = 158
                    Case StringTable.ly(-2064302847)
                        rank = 159
                    Case StringTable.ly(-2064302850)
                        rank = 160
                    Case StringTable.ly(-2064302857)
                        rank = 161
                    Case StringTable.ly(-2064302868)
                        rank = 162
                    Case StringTable.ly(-2064318135)
                        rank = 163
                    Case StringTable.ly(-2064302875)
                        rank = 164
                    Case StringTable.ly(-2064302894)
                        rank = 165
                    Case StringTable.ly(-2064302901)
                        rank = 166
                    Case StringTable.ly(-2064302912)
                        rank = 167
                    Case StringTable.ly(-2064302919)
                        rank = 168
                    Case StringTable.ly(-2064302922)
                        rank = 169
                End Select
        End Select
        ' For an Integer, comparing with Nothing is the same as comparing with 0, so this catches
        ' the unmatched case and returns a fixed string without scaling.
        If rank = Nothing Then
            Return StringTable.ly(-2064302929)
        End If
        ' The / operator divides as Double, and CInt rounds to the nearest integer with ties going
        ' to even. For example, rank 84 gives 8400 / 169 = 49.70, which rounds to 50; rank 3 gives
        ' 1.78, which rounds to 2; rank 2 gives 1.18, which rounds to 1.
        rank = CInt(rank * 100 / 169)
        ' Keeps the result between 1 and 99. A zero result is turned into 1; rank 1 itself scales
        ' to 0.59 and already rounds to 1. At the top, rank 169 scales to exactly 100 and is
        ' turned into 99, while 168 (99.41) and 167 (98.82) already round to 99.
        If rank = Nothing Then
            rank = 1
        ElseIf rank = 100 Then
            rank = 99
        End If
        ' Formats with the current culture. Callers get the number only; no percent sign is added
        ' here.
        Return rank.ToString(CultureInfo.CurrentCulture)
    End Function

    ''' <summary>
    ''' Shows an error and then shuts down. Each step waits for the one before, because ShowDialog
    ''' blocks until the user dismisses the dialog.
    ''' </summary>
    Private Sub ShowErrorAndClose()
        ' Uses the default FrmTxtError instance from My.Forms, which is created on first access.
        ' Setting its controls here prepares the same instance that ShowDialog shows next.
        My.Forms.FrmTxtError.Error_List_Figure.Image = SystemIcons.Error.ToBitmap
        ' The message is a fixed prefix followed by the text from Messages.GetText18.
        My.Forms.FrmTxtError.Error_List_Txt.Text = StringTable.ly(-2064302940) & Messages.GetText18()
        ' Blocks here; the restore and close steps below run only after the dialog returns.
        My.Forms.FrmTxtError.ShowDialog()
        ' Passes this form's Handle, index -8 and the saved _originalWindowStyle to
        ' NativeMethods.SetWindowLong. It runs before Close so that Handle still refers to the
        ' window this form has open.
        NativeMethods.SetWindowLong(Handle, -8, _originalWindowStyle)
        Close()
        ' Closes the main form after this panel. If no default instance of FrmMain exists yet,
        ' My.Forms creates one when it is accessed here.
        My.Forms.FrmMain.Close()
    End Sub
End Class
End Namespace
