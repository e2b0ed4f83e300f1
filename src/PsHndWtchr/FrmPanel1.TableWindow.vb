Imports System.Globalization
Imports System.IO
Imports System.Threading

Namespace PsHndWtchr
Partial Public Class FrmPanel1
    Inherits Form

    ''' <summary>
    ''' Appended to the first line of every entry that HandleFormClosing writes to the error log.
    ''' </summary>
    Private ReadOnly LogSuffix As String

    ''' <summary>
    ''' Outer width of the table window, measured in FrmPanel_Shown. A width of 0, or any width from
    ''' 615 to 865, passes without a notice.
    ''' </summary>
    Private CaptureWidth As Integer
    ''' <summary>
    ''' Set by UpdateOddsFromText. It is 99000 when an error marker is found. Otherwise it is the
    ''' parsed number times 100, or 0 when nothing parses; a caller passing True turns that 0 into
    ''' 90000.
    ''' </summary>
    Private ThresholdLevel As Integer
    ''' <summary>
    ''' FrmPanel_Load sets these three to 1, 2 and 2 before ClearDisplay runs.
    ''' </summary>
    Private StartSeat As Integer
    Private SeatTwo As Integer
    Private SeatThree As Integer

    ''' <summary>
    ''' When this is True at closing, AppStateModule.RaisedAlertCount is decremented, which keeps
    ''' the shared counter in step with the open panels.
    ''' </summary>
    Private AlertRaised As Boolean
    ''' <summary>
    ''' Client width of the table divided by 800. For example, a 1000 px client area gives 1.25.
    ''' </summary>
    Private _tableScale As Double
    ''' <summary>
    ''' Client rectangle of the watched window, filled by GetClientRect in FrmPanel_Load.
    ''' </summary>
    Private _tableBounds As AppStateModule.IntBounds
    ''' <summary>
    ''' Previous value returned by SetWindowLong at index -8 (GWL_HWNDPARENT). It is written back if
    ''' the table's client rectangle cannot be read.
    ''' </summary>
    Private _originalWindowStyle As IntPtr
    ''' <summary>
    ''' Set in the Finally block, so the cleanup runs once even if FormClosing is raised again. This
    ''' holds whether the cleanup succeeded or threw.
    ''' </summary>
    Private IsClosingHandled As Boolean


    ''' <summary>
    ''' Hides the panel, decrements the open-panel count, refreshes the tray tooltip, stops three
    ''' timers and waits for the card worker. If any step throws, an entry is appended to the log
    ''' and the remaining steps are skipped.
    ''' </summary>
    Private Sub HandleFormClosing(sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        If IsClosingHandled Then Return
        Try
            Visible = False

            ' LookupTables.Level counts open panels. FrmPanel_Load increments it and this handler
            ' decrements it; the tray tooltip shows the current value.
            LookupTables.Level -= 1
            If AlertRaised Then AppStateModule.RaisedAlertCount -= 1
            ' Same tooltip formula as in FrmPanel_Load, now showing the lowered count.
            My.Forms.FrmMain.NotifyIcon1.Text = TextResources.GetString32() & StringTable.ly(-2064311699) & TextResources.GetString27() & LookupTables.Level.ToString(CultureInfo.CurrentCulture)
            GetPositionTimer().Stop()
            GetDelayTimer().Stop()
            GetSoundTimer().Stop()

            ' DoEvents pumps the UI thread's messages. A BackgroundWorker clears IsBusy in a
            ' completion callback that is posted back to this thread, so a loop without DoEvents
            ' would never see IsBusy turn False.
            If GetGroupCardsWorker().IsBusy Then
                Do
                    Application.DoEvents()
                Loop Until Not GetGroupCardsWorker().IsBusy
            End If
        Catch ex As Exception
            ' Opened in append mode. Each entry records LogSuffix, the current time, the last
            ' step, routine and subsystem state, the panel count and the exception message.
            Using sw As StreamWriter = New StreamWriter(AppStateModule.ApplicationDataPath & StringTable.ly(-2064311377), True)
                sw.WriteLine(StringTable.ly(-2064314684) & LogSuffix)
                sw.WriteLine(StringTable.ly(-2064311656) & DateAndTime.Now.ToString(CultureInfo.CurrentCulture))
                sw.WriteLine(StringTable.ly(-2064314732) & AppStateModule.LastStep & StringTable.ly(-2064311688) & AppStateModule.LastRoutine & StringTable.ly(-2064311688) & AppStateModule.SubSystemState & StringTable.ly(-2064311696) & LookupTables.Level & StringTable.ly(-2064311699) & ex.Message)
            End Using
            ' Leaving from the Catch block still runs the Finally block, so the handler is marked
            ' as handled even after a failure.
            Return
        Finally
            IsClosingHandled = True
        End Try
    End Sub

    ''' <summary>
    ''' Starts the panel invisible, counts it and makes it owned by the table window, then runs
    ''' three gates: the panel-count check, the size comparison and the licence check. After that it
    ''' reads the table's client area, computes the scale and applies the compact layout. Each
    ''' failed gate ends the method early.
    ''' </summary>
    Private Sub FrmPanel_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The panel stays transparent until FrmPanel_Shown has finished its checks and sets
        ' Opacity to full.
        Opacity = 0
        LookupTables.Level += 1
        My.Forms.FrmMain.NotifyIcon1.Text = TextResources.GetString32() & StringTable.ly(-2064311699) & TextResources.GetString27() & LookupTables.Level.ToString(CultureInfo.CurrentCulture)
        ' Index -8 is GWL_HWNDPARENT, so this makes the table window the owner of this form. The
        ' old value is kept so it can be put back later.
        _originalWindowStyle = NativeMethods.SetWindowLong(Handle, -8, WindowHandle)

        ' This check runs only while IsTrialExpired is False. The current panel count must equal
        ' one of two values from the string table; otherwise ShowErrorAndClose runs and loading
        ' stops.
        If Not AppStateModule.IsTrialExpired Then
            Dim cnt As Integer = LookupTables.Level

            Select Case cnt
                Case CInt(StringTable.ly(-2064313169)), CInt(StringTable.ly(-2064312015))
                    ' When the count matches, the trial flag is replaced with
                    ' LookupTables.IsReady, which the licence check below then reads.
                    AppStateModule.IsTrialExpired = LookupTables.IsReady
                Case Else
                    ShowErrorAndClose()
                    Return
            End Select
        End If

        Dim executableLength As Long = LookupTables.ExecutableSize

        ' ExecutableSize must equal the stored ElapsedTicks value. On a match it is stored again;
        ' any difference goes to HandleIntegrityFailure and loading stops.
        Select Case executableLength
            Case LookupTables.ElapsedTicks
                LookupTables.ElapsedTicks = LookupTables.ExecutableSize
            Case Else
                HandleIntegrityFailure()
                Return
        End Select

        ' Runs only when the trial flag is set and no licence validates. The message is shown
        ' modally, the saved password is cleared and saved, and the panel closes.
        If AppStateModule.IsTrialExpired AndAlso Not AppStateModule.HasValidLicense() Then
            My.Forms.FrmTxtError.Error_List_Figure.Image = SystemIcons.Exclamation.ToBitmap()
            My.Forms.FrmTxtError.Error_List_Txt.Text = Messages.GetText27()
            My.Forms.FrmTxtError.ShowDialog()
            My.Settings.Password = String.Empty
            My.Settings.Save()
            CloseWithoutLicense()
            Return
        End If

        GetHandLabel().Text = ResourceHolder.GetStatusText()

        ' A failed read is retried once after 10 ms. If the second read also fails, the original
        ' owner is restored and the form closes.
        If Not NativeMethods.GetClientRect(WindowHandle, _tableBounds) Then
            Thread.Sleep(10)
            If Not NativeMethods.GetClientRect(WindowHandle, _tableBounds) Then
                NativeMethods.SetWindowLong(Handle, -8, _originalWindowStyle)
                Close()
                Return
            End If
        End If

        ' Passing False leaves a zero result at 0 rather than replacing it with the 90000 default.
        UpdateOddsFromText(False)
        ' Relies on _tableBounds having just been filled by the read above. For example, Left 0
        ' and Right 1000 give 1.25.
        _tableScale = (_tableBounds.Right - _tableBounds.Left) / 800
        UpdateWindowSize()
        ' Keeps the highest number of panels that were ever open at once.
        If LookupTables.Level > LookupTables.MostOpenPanels Then LookupTables.MostOpenPanels = LookupTables.Level
        StartSeat = 1
        SeatTwo = 2
        SeatThree = 2
        ClearDisplay()

        ' A delay label wider than 36 px switches the panel to a fixed 256 by 67 layout. Four 218
        ' by 17 rows sit at y 0, 16, 32 and 48, to the right of a 35 px column that holds the
        ' delay label.
        If GetDelayLabel().Width > 36 Then
            Me.Size = New Size(256, 67)
            GetTopPanel().Location = New Point(35, 0)
            GetTopPanel().Size = New Size(218, 17)
            GetSidePanel().Location = New Point(35, 16)
            GetSidePanel().Size = New Size(218, 17)
            GetMiddlePanel().Location = New Point(35, 32)
            GetMiddlePanel().Size = New Size(218, 17)
            GetBottomPanel().Location = New Point(35, 48)
            GetBottomPanel().Size = New Size(218, 17)
            GetDelayLabel().Location = New Point(0, 0)
            GetDelayLabel().Size = New Size(35, 33)
            GetCard1Picture().Location = New Point(-1, -2)
            GetCard1Picture().Size = New Size(35, 20)
            GetCard2Picture().Location = New Point(34, -3)
            GetCard2Picture().Size = New Size(35, 20)
            GetPlateLabel().Location = New Point(93, -3)
            GetPlateLabel().Size = New Size(37, 19)
            GetGroupLabel().Location = New Point(68, -3)
            GetGroupLabel().Size = New Size(27, 19)
            GetHandLabel().Location = New Point(-1, -3)
            GetHandLabel().Size = New Size(224, 19)
            GetColorLabel().Location = New Point(172, -3)
            GetColorLabel().Size = New Size(45, 19)
            GetStraightLabel().Location = New Point(128, -3)
            GetStraightLabel().Size = New Size(45, 19)
            GetPotLabel().Location = New Point(-1, -3)
            GetPotLabel().Size = New Size(81, 19)
            GetBetLabel().Location = New Point(79, -3)
            GetBetLabel().Size = New Size(77, 19)
            GetPercentLabel().Location = New Point(155, -3)
            GetPercentLabel().Size = New Size(62, 19)
            GetOddsCalcLabel().Location = New Point(-1, -3)
            GetOddsCalcLabel().Size = New Size(160, 19)
            GetOddsPercentLabel().Location = New Point(155, -3)
            GetOddsPercentLabel().Size = New Size(62, 19)
        End If

        ' Blocks the UI thread for 200 ms before the Shown event can fire.
        Thread.Sleep(200)
    End Sub

    ''' <summary>
    ''' Verifies the table window and the window just above and left of the panel. If odds are
    ''' enabled it also checks the table's width. It then makes the panel visible and starts its
    ''' four timers.
    ''' </summary>
    Private Sub FrmPanel_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        ' If the first verification returns False, it is called once more and the result of that
        ' second call is ignored.
        If Not AppStateModule.VerifyWindowHandle(WindowHandle) Then AppStateModule.VerifyWindowHandle(WindowHandle)

        ' Looks up the window at the point 2 px above and left of the panel's corner. If that is a
        ' different window from the table, it is verified as well.
        Dim nxthwnd As IntPtr = NativeMethods.WindowFromPoint(Left - 2, Top - 2)

        If nxthwnd <> WindowHandle Then
            If Not AppStateModule.VerifyWindowHandle(nxthwnd) Then
                AppStateModule.VerifyWindowHandle(nxthwnd)
            End If
        End If

        Dim oddsrect As New AppStateModule.IntBounds
        If My.Settings.ShowOdds Then

            ' If the window rectangle cannot be read, the method exits before Opacity and the
            ' timers are set. The panel then stays invisible and idle.
            If Not NativeMethods.GetWindowRect(WindowHandle, oddsrect) Then

                Exit Sub

            End If
            ' A width under 100 px is read once more, and the second value is used whether or not
            ' it is larger.
            If oddsrect.Right - oddsrect.Left < 100 Then
                If Not NativeMethods.GetWindowRect(WindowHandle, oddsrect) Then
                    Exit Sub
                End If
            End If
            CaptureWidth = oddsrect.Right - oddsrect.Left

            ' For example, a width of 900 falls to Case Else and shows the notice with 900
            ' appended. The IsSizeNoticeShown flag is shared across panels, so the notice appears
            ' once per run; the panel is shown either way.
            Select Case CaptureWidth
                Case 0, 615 To 865

                Case Else
                    If Not LookupTables.IsSizeNoticeShown Then
                        LookupTables.IsSizeNoticeShown = True
                        My.Forms.FrmTxtError.Error_List_Figure.Image = SystemIcons.Information.ToBitmap()
                        My.Forms.FrmTxtError.Error_List_Txt.Text = Messages.GetText24() & CaptureWidth
                        My.Forms.FrmTxtError.ShowDialog()

                    End If
            End Select

        End If
        ' Form.Opacity treats values above 1 as fully opaque, so 100 has the same effect as 1.
        Opacity = 100
        GetSoundTimer().Start()
        GetDelayTimer().Start()
        GetPotTimer().Start()
        GetPositionTimer().Start()
    End Sub

    ''' <summary>
    ''' Takes the window text, turns "$" into "€" and commas into dots, and uses it only when both
    ''' marker strings are present. It drops every occurrence of the second marker, keeps the text
    ''' from the first marker onward, cuts it at the separator and parses the rest with invariant
    ''' culture. For example, "1,5" becomes "1.5", which gives 150.
    ''' </summary>
    Private Sub UpdateOddsFromText(useDefault As Boolean)
        If ContainsErrorMarker() Then
            ThresholdLevel = 99000
        Else
            Dim txt As String = AppStateModule.ReadWindowText(WindowHandle)
            ' A comma used as a thousands separator also becomes a dot. "1,234.50" turns into
            ' "1.234.50", which fails to parse and yields 0.
            txt = txt.Replace("$"c, "€"c).Replace(","c, "."c)
            If txt.Contains(StringTable.ly(-2064314753)) AndAlso txt.Contains(StringTable.ly(-2064314761)) Then
                txt = txt.Replace(StringTable.ly(-2064314761), String.Empty)
                txt = txt.Substring(txt.IndexOf(StringTable.ly(-2064314753), StringComparison.Ordinal))
                If txt.Contains(StringTable.ly(-2064311688)) Then txt = txt.Substring(0, txt.IndexOf(StringTable.ly(-2064311688), StringComparison.Ordinal))
                Dim num As Double
                If Double.TryParse(txt, NumberStyles.Any, NumberFormatInfo.InvariantInfo, num) Then
                    ' CInt rounds half to even. For example, 0.125 times 100 is 12.5, which
                    ' becomes 12.
                    ThresholdLevel = CInt(num * 100D)
                Else
                    ThresholdLevel = 0
                End If
            Else
                ThresholdLevel = 0
            End If
        End If
        ' Only a caller passing True turns a zero result into 90000; a marker-driven 99000 is kept
        ' as it is.
        If ThresholdLevel = 0 Then
            If useDefault Then ThresholdLevel = 90000
        End If
    End Sub

    ''' <summary>
    ''' Returns True as soon as the window text contains any one of the nineteen strings, using
    ''' String.Contains, which is ordinal and case-sensitive. It returns False only when none of
    ''' them occur.
    ''' </summary>
    Private Function ContainsErrorMarker() As Boolean

        Dim windowText As String = AppStateModule.ReadWindowText(WindowHandle)
        If windowText.Contains(StringTable.ly(-2064314772)) Then Return True
        If windowText.Contains(StringTable.ly(-2064314791)) Then Return True
        If windowText.Contains(StringTable.ly(-2064314802)) Then Return True
        If windowText.Contains(StringTable.ly(-2064314824)) Then Return True
        If windowText.Contains(StringTable.ly(-2064314840)) Then Return True
        If windowText.Contains(StringTable.ly(-2064314854)) Then Return True
        If windowText.Contains(StringTable.ly(-2064314857)) Then Return True
        If windowText.Contains(StringTable.ly(-2064314879)) Then Return True
        If windowText.Contains(StringTable.ly(-2064315918)) Then Return True
        If windowText.Contains(StringTable.ly(-2064315924)) Then Return True
        If windowText.Contains(StringTable.ly(-2064315949)) Then Return True
        If windowText.Contains(StringTable.ly(-2064315962)) Then Return True
        If windowText.Contains(StringTable.ly(-2064315984)) Then Return True
        If windowText.Contains(StringTable.ly(-2064315995)) Then Return True
        If windowText.Contains(StringTable.ly(-2064316009)) Then Return True
        If windowText.Contains(StringTable.ly(-2064316031)) Then Return True
        If windowText.Contains(StringTable.ly(-2064316048)) Then Return True
        If windowText.Contains(StringTable.ly(-2064316069)) Then Return True
        If windowText.Contains(StringTable.ly(-2064316086)) Then Return True
        Return False

    End Function

    ''' <summary>
    ''' Tests the patterns from top to bottom, and the first pattern whose seven row checks all pass
    ''' decides the result. Results run from 14 down to 2, and 0 means no pattern matched. Rows up
    ''' to index 8 are read, so the array needs at least nine elements.
    ''' </summary>
    Private Shared Function DetectLayoutIndex(rows As String()) As Integer
        If rows(0).Contains(StringTable.ly(-2064316092)) AndAlso rows(1).Contains(StringTable.ly(-2064316092)) AndAlso rows(2).Contains(StringTable.ly(-2064316106)) AndAlso rows(4).Contains(StringTable.ly(-2064316128)) AndAlso rows(5).Contains(StringTable.ly(-2064316128)) AndAlso rows(6).Contains(StringTable.ly(-2064316142)) AndAlso rows(8).Contains(StringTable.ly(-2064316148)) Then
            Return 14
        End If
        If rows(0).Contains(StringTable.ly(-2064316162)) AndAlso rows(1).Contains(StringTable.ly(-2064316181)) AndAlso rows(3).Contains(StringTable.ly(-2064316188)) AndAlso rows(4).Contains(StringTable.ly(-2064316188)) AndAlso rows(5).Contains(StringTable.ly(-2064316207)) AndAlso rows(6).Contains(StringTable.ly(-2064316181)) AndAlso rows(8).Contains(StringTable.ly(-2064316222)) Then
            Return 13
        End If
        If rows(0).Contains(StringTable.ly(-2064316225)) AndAlso rows(1).Contains(StringTable.ly(-2064316222)) AndAlso rows(4).Contains(StringTable.ly(-2064316222)) AndAlso rows(5).Contains(StringTable.ly(-2064316222)) AndAlso rows(6).Contains(StringTable.ly(-2064316248)) AndAlso rows(7).Contains(StringTable.ly(-2064316251)) AndAlso rows(8).Contains(StringTable.ly(-2064316225)) Then
            Return 12
        End If
        If rows(0).Contains(StringTable.ly(-2064316266)) AndAlso rows(1).Contains(StringTable.ly(-2064316266)) AndAlso rows(3).Contains(StringTable.ly(-2064316266)) AndAlso rows(5).Contains(StringTable.ly(-2064316266)) AndAlso rows(6).Contains(StringTable.ly(-2064316275)) AndAlso rows(7).Contains(StringTable.ly(-2064316275)) AndAlso rows(8).Contains(StringTable.ly(-2064316296)) Then
            Return 11
        End If
        If rows(0).Contains(StringTable.ly(-2064316297)) AndAlso rows(1).Contains(StringTable.ly(-2064316317)) AndAlso rows(2).Contains(StringTable.ly(-2064316317)) AndAlso rows(4).Contains(StringTable.ly(-2064316317)) AndAlso rows(5).Contains(StringTable.ly(-2064316317)) AndAlso rows(7).Contains(StringTable.ly(-2064316317)) AndAlso rows(8).Contains(StringTable.ly(-2064316317)) Then
            Return 10
        End If
        If rows(0).Contains(StringTable.ly(-2064316321)) AndAlso rows(1).Contains(StringTable.ly(-2064316341)) AndAlso rows(3).Contains(StringTable.ly(-2064316341)) AndAlso rows(4).Contains(StringTable.ly(-2064316345)) AndAlso rows(5).Contains(StringTable.ly(-2064316365)) AndAlso rows(7).Contains(StringTable.ly(-2064316341)) AndAlso rows(8).Contains(StringTable.ly(-2064316321)) Then
            Return 9
        End If
        ' This pattern shares rows 0, 1, 3, 7 and 8 with the pattern that returns 9. Text that
        ' satisfies both returns 9, because that pattern is tested first.
        If rows(0).Contains(StringTable.ly(-2064316321)) AndAlso rows(1).Contains(StringTable.ly(-2064316341)) AndAlso rows(3).Contains(StringTable.ly(-2064316341)) AndAlso rows(4).Contains(StringTable.ly(-2064316321)) AndAlso rows(5).Contains(StringTable.ly(-2064316341)) AndAlso rows(7).Contains(StringTable.ly(-2064316341)) AndAlso rows(8).Contains(StringTable.ly(-2064316321)) Then
            Return 8
        End If
        If rows(0).Contains(StringTable.ly(-2064316297)) AndAlso rows(1).Contains(StringTable.ly(-2064316365)) AndAlso rows(3).Contains(StringTable.ly(-2064316369)) AndAlso rows(4).Contains(StringTable.ly(-2064316317)) AndAlso rows(5).Contains(StringTable.ly(-2064316317)) AndAlso rows(6).Contains(StringTable.ly(-2064316389)) AndAlso rows(8).Contains(StringTable.ly(-2064316389)) Then
            Return 7
        End If
        If rows(0).Contains(StringTable.ly(-2064316321)) AndAlso rows(1).Contains(StringTable.ly(-2064316341)) AndAlso rows(3).Contains(StringTable.ly(-2064316393)) AndAlso rows(4).Contains(StringTable.ly(-2064316413)) AndAlso rows(5).Contains(StringTable.ly(-2064316341)) AndAlso rows(6).Contains(StringTable.ly(-2064316341)) AndAlso rows(8).Contains(StringTable.ly(-2064316321)) Then
            Return 6
        End If
        If rows(0).Contains(StringTable.ly(-2064316297)) AndAlso rows(1).Contains(StringTable.ly(-2064316393)) AndAlso rows(3).Contains(StringTable.ly(-2064316413)) AndAlso rows(4).Contains(StringTable.ly(-2064316341)) AndAlso rows(5).Contains(StringTable.ly(-2064316365)) AndAlso rows(7).Contains(StringTable.ly(-2064316341)) AndAlso rows(8).Contains(StringTable.ly(-2064315393)) Then
            Return 5
        End If
        If rows(0).Contains(StringTable.ly(-2064316369)) AndAlso rows(1).Contains(StringTable.ly(-2064315414)) AndAlso rows(2).Contains(StringTable.ly(-2064315414)) AndAlso rows(3).Contains(StringTable.ly(-2064315418)) AndAlso rows(5).Contains(StringTable.ly(-2064315438)) AndAlso rows(6).Contains(StringTable.ly(-2064316297)) AndAlso rows(8).Contains(StringTable.ly(-2064316369)) Then
            Return 4
        End If
        If rows(0).Contains(StringTable.ly(-2064316321)) AndAlso rows(1).Contains(StringTable.ly(-2064316341)) AndAlso rows(3).Contains(StringTable.ly(-2064316365)) AndAlso rows(4).Contains(StringTable.ly(-2064315414)) AndAlso rows(5).Contains(StringTable.ly(-2064316365)) AndAlso rows(7).Contains(StringTable.ly(-2064316341)) AndAlso rows(8).Contains(StringTable.ly(-2064316321)) Then
            Return 3
        End If
        If rows(0).Contains(StringTable.ly(-2064316321)) AndAlso rows(1).Contains(StringTable.ly(-2064316341)) AndAlso rows(2).Contains(StringTable.ly(-2064316365)) AndAlso rows(4).Contains(StringTable.ly(-2064316369)) AndAlso rows(6).Contains(StringTable.ly(-2064316389)) AndAlso rows(7).Contains(StringTable.ly(-2064316393)) AndAlso rows(8).Contains(StringTable.ly(-2064316297)) Then
            Return 2
        End If
        Return 0
    End Function

    ''' <summary>
    ''' Checks four three-row patterns in order and returns the string for the first one that
    ''' matches, or the last string when none match. Because AndAlso short-circuits, rows up to
    ''' index 8 are read only when the earlier checks pass.
    ''' </summary>
    Private Shared Function DetectScreenKind(rows As String()) As String
        If rows(3).Contains(StringTable.ly(-2064316321)) AndAlso rows(4).Contains(StringTable.ly(-2064316341)) AndAlso rows(8).Contains(StringTable.ly(-2064316321)) Then
            Return StringTable.ly(-2064315442)
        End If
        If rows(0).Contains(StringTable.ly(-2064316365)) AndAlso rows(1).Contains(StringTable.ly(-2064316365)) AndAlso rows(8).Contains(StringTable.ly(-2064316345)) Then
            Return StringTable.ly(-2064315450)
        End If
        If rows(0).Contains(StringTable.ly(-2064316393)) AndAlso rows(3).Contains(StringTable.ly(-2064315458)) AndAlso rows(4).Contains(StringTable.ly(-2064315478)) Then
            Return StringTable.ly(-2064315482)
        End If
        If rows(3).Contains(StringTable.ly(-2064316296)) AndAlso rows(4).Contains(StringTable.ly(-2064316275)) AndAlso rows(5).Contains(StringTable.ly(-2064315490)) Then
            Return StringTable.ly(-2064315499)
        End If
        Return StringTable.ly(-2064315507)
    End Function

End Class
End Namespace
