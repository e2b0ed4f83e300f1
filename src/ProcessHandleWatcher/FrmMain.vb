' Runs a tray program that watches a client's windows and log. On load it checks for required
' files, asks for a login when no password is saved, starts an update check on a background
' worker, writes a start entry to its own log (rotating that log once it passes 100 KB) and then
' starts three timers. SyncTimer fetches the current window handles and places each new one in the
' first free entry of the 24 slots in AppStateModule.HandleSlots, showing that slot's FrmPanelN.
' LogTimer reads the client log from a remembered byte offset, follows the rotated file when the
' log shrinks, and SendToPanels passes the new text to every panel whose slot is filled.
' OddsFileTimer reloads an odds table into LookupTables when the file's write time changes, and
' the handlers update AppStateModule.LastStep so that error entries record where a failure
' happened.
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports System.Text
Imports System.Net
Imports System.Threading
Imports System.ComponentModel
Imports System.Globalization
Imports Microsoft.Win32

Namespace ProcessHandleWatcher
Public Class FrmMain

    ''' <summary>
    ''' Fixed when the form is constructed. ProgramConnection compares LookupTables.Level against
    ''' it, and a larger Level with IsTrialExpired False shows an error and closes the program.
    ''' </summary>
    Private ReadOnly ExitCode As Integer = A0
    ''' <summary>
    ''' The path is concatenated once in the field initializer, so a later change to
    ''' AppStateModule.LocalDataPath does not move the file that LogTimer reads.
    ''' </summary>
    Private ReadOnly ClientLog As String = AppStateModule.LocalDataPath & ClientLogFile
    ''' <summary>
    ''' LogTimer reads the rest of this file when the client log becomes shorter than the offset
    ''' already forwarded.
    ''' </summary>
    Private ReadOnly RotatedClientLog As String = AppStateModule.LocalDataPath & RotatedClientLogFile
    ''' <summary>
    ''' UpdateWorker_DoWork writes this on a worker thread, and RunWorkerCompleted reads it and
    ''' resets it on the UI thread. Nothing means there was no reply or the request failed.
    ''' </summary>
    Private LatestVersion As String
    ''' <summary>
    ''' Reused by every LogTimer tick and cleared at the start of each one, so it only holds text
    ''' read during the current tick.
    ''' </summary>
    Private sb As New StringBuilder
    ''' <summary>
    ''' Each SyncTimer tick replaces this with the list returned by AppStateModule.GetTableWindows,
    ''' and nothing carries over between ticks.
    ''' </summary>
    Private TableHandles As New ObjectModel.Collection(Of IntPtr)

    ''' <summary>
    ''' This is the last link in the shutdown chain FormClosing, FormClosed, Dispose, Disposed. End
    ''' stops the whole process at once, so closing this form also ends every other form and the
    ''' update worker.
    ''' </summary>
    Private Sub FrmMain_Disposed(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Disposed
        Application.Exit()
        End
    End Sub

    ''' <summary>
    ''' Disposing here raises Disposed, which ends the process.
    ''' </summary>
    Private Sub FrmMain_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Hides the form, closes every other open form, then appends a goodbye block to the program's
    ''' own log.
    ''' </summary>
    Private Sub FrmMain_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles MyBase.FormClosing

        Me.Visible = False

        Try
            ' The loop runs from the highest index down because each Close removes a form from
            ' OpenForms, and the lower indices still to be visited stay valid.
            For OpenFormNumber As Integer = My.Application.OpenForms.Count - 1 To 0 Step -1
                If Not My.Application.OpenForms.Item(OpenFormNumber) Is Me Then
                    My.Application.OpenForms.Item(OpenFormNumber).Close()
                End If
            Next

            ' Append mode adds to the existing log and creates the file if it is missing.
            Using LogFile As New IO.StreamWriter(AppStateModule.ApplicationDataPath & PathLogFile, True)
                LogFile.WriteLine("")
                LogFile.WriteLine("Program Close Requested by User = " & AppStateModule.HandCount.ToString(CultureInfo.CurrentCulture) & " . Program Waiting SubSystem State = " & LookupTables.MostOpenPanels.ToString(CultureInfo.CurrentCulture))
                LogFile.WriteLine("Program Exit at " & Now.ToString(CultureInfo.CurrentCulture))
                LogFile.WriteLine("Bye Bye ;-)")
                LogFile.WriteLine("**********")
            End Using
        Catch ex As Exception
            ' If the error entry itself cannot be written, the empty Catch drops that failure so
            ' the closing sequence still completes.
            Try
                Using LogFile As New IO.StreamWriter(AppStateModule.ApplicationDataPath & PathLogFile, True)
                    LogFile.WriteLine("")
                    LogFile.WriteLine("Add Exit Error at " & Now.ToString(CultureInfo.CurrentCulture))
                    LogFile.WriteLine("On Sub Number = " & AppStateModule.LastStep & " - On Routine = " & AppStateModule.LastRoutine & " - SubSystem State = " & AppStateModule.SubSystemState & " - Execution Number = " & LookupTables.Level & " - Error = " & ex.Message)
                    LogFile.WriteLine("Bye Bye ;-)")
                    LogFile.WriteLine("**********")
                End Using
            Catch
            End Try
        End Try

    End Sub

    ''' <summary>
    ''' Startup order matters. The file check, the login and the client-log check can each end the
    ''' program before any timer starts, and the timers start only if Load gets past them.
    ''' </summary>
    Private Sub FrmMain_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load

        Dim ProcessLabel As String = String.Empty
        Dim OsLabel As String = String.Empty

        Try

            ' The tray icon is the program's visible surface, and the main form stays hidden.
            Me.Visible = False
            Icon = ImageResources.GetIcon01()
            NotifyIcon1.Icon = ImageResources.GetIcon01()
            NotifyIcon1.Text = TextResources.GetString32() & " - " & TextResources.GetString27() & LookupTables.Level.ToString(CultureInfo.CurrentCulture)

            ' LastStep records the last step reached, and the error handlers write it to the log.
            AppStateModule.LastStep = 101
            ' CheckFiles has already shown which file is missing. Close then runs the shutdown
            ' chain.
            If CheckFiles() = False Then
                Close()
                Exit Sub
            End If

            AppStateModule.LastStep = 104
            ' With no saved password the login dialog repeats until it returns Yes, so it cannot
            ' be dismissed any other way. After each result other than Yes, the "UserName - "
            ' prefix is removed from the name field.
            If My.Settings.Password = String.Empty Then
                Do
                    FrmLogin.ShowDialog()
                    If FrmLogin.DialogResult <> DialogResult.Yes Then
                        FrmLogin.Login_User_Name.Text = FrmLogin.Login_User_Name.Text.Replace(My.Settings.UserName & " - ", String.Empty)
                    End If
                Loop Until FrmLogin.DialogResult = DialogResult.Yes
                ' Disposing the default instance means a later FrmLogin access creates a new one.
                FrmLogin.Dispose()
            Else
                ' A saved password marks the session as registered, and ProgramConnection then
                ' skips its login dialog.
                AppStateModule.IsRegistered = True
            End If

            AppStateModule.LastStep = 105
            ' The Integer is converted to CheckRunnedBefore's String parameter, and the 0 converts
            ' to its False flag. With that flag the result is True only when the value matches
            ' ExitSubSystem.
            Dim StartWorker As Integer = 0
            If CheckRunnedBefore(StartWorker, 0) Then
                ' DoWork runs on a thread-pool thread, and RunWorkerCompleted is raised back on
                ' the UI thread once the request ends.
                UpdateWorker.RunWorkerAsync()
            End If

            ' LogTimer reads the length of this file when it first runs, so the program does not
            ' go on without it.
            If Not My.Computer.FileSystem.FileExists(ClientLog) Then
                FrmTxtError.Error_List_Figure.Image = SystemIcons.Exclamation.ToBitmap
                FrmTxtError.Error_List_Txt.Text = EnErr & " = " & ClientLog & " !" & vbCrLf & vbCrLf & Messages.GetText10()
                FrmTxtError.ShowDialog()
                Me.Close()
                Exit Sub
            End If

            ' A failure while setting up the program's own log shows an information notice and
            ' closes the program. It does not reach the outer Catch.
            Try
                If Not My.Computer.FileSystem.DirectoryExists(AppStateModule.ApplicationDataPath) Then
                    My.Computer.FileSystem.CreateDirectory(AppStateModule.ApplicationDataPath)
                End If
                ' These two labels are used only in the text of the log entries below.
                If Environment.Is64BitOperatingSystem Then
                    OsLabel = "-x86"
                Else
                    OsLabel = String.Empty
                End If
                If Environment.Is64BitProcess Then
                    ProcessLabel = "/x64"
                Else
                    ProcessLabel = "/x86"
                End If

                ' There are three cases: no log yet creates it, a log over 102400 bytes is
                ' archived and restarted, and a smaller log is appended to. For example, a
                ' 150000-byte log is renamed and a new one begun, while a 90000-byte log just gets
                ' a new start block.
                If Not My.Computer.FileSystem.FileExists(AppStateModule.ApplicationDataPath & PathLogFile) Then
                    Using LogFile As IO.StreamWriter = IO.File.CreateText(AppStateModule.ApplicationDataPath & PathLogFile)
                        LogFile.WriteLine("Application Start")
                        LogFile.WriteLine("Program Starting at " & Now.ToString(CultureInfo.CurrentCulture))
                        LogFile.WriteLine("----------")
                        LogFile.WriteLine("Ver. : " & My.Computer.Info.OSFullName.Replace("Microsoft Windows ", String.Empty) & OsLabel & " - " & CultureInfo.CurrentCulture.ThreeLetterISOLanguageName)
                        LogFile.WriteLine("PsHndWtchr " & My.Application.Info.Version.ToString & ProcessLabel & " - Shows Odds = " & My.Settings.ShowOdds.ToString() & " - OverWrite Draws = " & My.Settings.AddDraws.ToString)
                    End Using
                Else
                    If My.Computer.FileSystem.GetFileInfo(AppStateModule.ApplicationDataPath & PathLogFile).Length > 102400 Then
                        ' Any earlier archive is deleted first so that the rename below does not
                        ' collide with it.
                        If My.Computer.FileSystem.FileExists(AppStateModule.ApplicationDataPath & ArcLogFile) Then
                            My.Computer.FileSystem.DeleteFile(AppStateModule.ApplicationDataPath & ArcLogFile)
                        End If
                        ' RenameFile takes only the new file name, so the archive stays in the
                        ' ApplicationDataPath folder.
                        My.Computer.FileSystem.RenameFile(AppStateModule.ApplicationDataPath & PathLogFile, ArcLogFile)
                        Using LogFile As IO.StreamWriter = IO.File.CreateText(AppStateModule.ApplicationDataPath & PathLogFile)
                            LogFile.WriteLine("Application Start")
                            LogFile.WriteLine("Program Starting at " & Now.ToString(CultureInfo.CurrentCulture))
                            LogFile.WriteLine("----------")
                            LogFile.WriteLine("Ver. : " & My.Computer.Info.OSFullName.Replace("Microsoft Windows ", String.Empty) & OsLabel & " - " & CultureInfo.CurrentCulture.ThreeLetterISOLanguageName)
                            LogFile.WriteLine("PsHndWtchr " & My.Application.Info.Version.ToString & ProcessLabel & " - Shows Odds = " & My.Settings.ShowOdds.ToString & " - OverWrite Draws = " & My.Settings.AddDraws.ToString)
                        End Using
                    Else
                        Using LogFile As New IO.StreamWriter(AppStateModule.ApplicationDataPath & PathLogFile, True)
                            LogFile.WriteLine("Application Start")
                            LogFile.WriteLine("Program Starting at " & Now.ToString(CultureInfo.CurrentCulture))
                            LogFile.WriteLine("----------")
                            LogFile.WriteLine("Ver. : " & My.Computer.Info.OSFullName.Replace("Microsoft Windows ", String.Empty) & OsLabel & " - " & CultureInfo.CurrentCulture.ThreeLetterISOLanguageName)
                            LogFile.WriteLine("PsHndWtchr " & My.Application.Info.Version.ToString & ProcessLabel & " - Shows Odds = " & My.Settings.ShowOdds.ToString & " - OverWrite Draws = " & My.Settings.AddDraws.ToString)
                        End Using
                    End If
                End If
            Catch ex As Exception
                FrmTxtError.Error_List_Figure.Image = SystemIcons.Information.ToBitmap
                FrmTxtError.Error_List_Txt.Text = EnInfo & " " & Messages.GetText13()
                FrmTxtError.ShowDialog()
                Close()
                Exit Sub
            End Try

        Catch ex As Exception

            ' This outer handler logs the failure and Load then continues to start the timers.
            ' OsLabel and ProcessLabel are still empty if the failure came before they were set.
            ' An exception thrown in this handler is not caught.
            If Not My.Computer.FileSystem.DirectoryExists(AppStateModule.ApplicationDataPath) Then
                My.Computer.FileSystem.CreateDirectory(AppStateModule.ApplicationDataPath)
            End If
            If Not My.Computer.FileSystem.FileExists(AppStateModule.ApplicationDataPath & PathLogFile) Then
                Using LogFile As IO.StreamWriter = IO.File.CreateText(AppStateModule.ApplicationDataPath & PathLogFile)
                    LogFile.WriteLine("Application Load Error")
                    LogFile.WriteLine("Windows Version = " & My.Computer.Info.OSFullName & OsLabel)
                    LogFile.WriteLine("PsHndWtchr Version = " & My.Application.Info.Version.ToString & ProcessLabel)
                    LogFile.WriteLine("Program Starting at " & Now.ToString(CultureInfo.CurrentCulture))
                    LogFile.WriteLine("On Log File Creation & Revision Control with code = " & AppStateModule.LastStep & " - On Routine = " & AppStateModule.LastRoutine & " - SubSystem State = " & AppStateModule.SubSystemState & " - Execution Number = " & LookupTables.Level & " - Error = " & ex.Message)
                End Using
            Else
                Using LogFile As New IO.StreamWriter(AppStateModule.ApplicationDataPath & PathLogFile, True)
                    LogFile.WriteLine("Application Load Error")
                    LogFile.WriteLine("Windows Version = " & My.Computer.Info.OSFullName & OsLabel)
                    LogFile.WriteLine("PsHndWtchr Version = " & My.Application.Info.Version.ToString & ProcessLabel)
                    LogFile.WriteLine("Program Starting at " & Now.ToString(CultureInfo.CurrentCulture))
                    LogFile.WriteLine("On Log File Creation & Revision Control with code = " & AppStateModule.LastStep & " - On Routine = " & AppStateModule.LastRoutine & " - SubSystem State = " & AppStateModule.SubSystemState & " - Execution Number = " & LookupTables.Level & " - Error = " & ex.Message)
                End Using
            End If

        End Try

        ' This point is reached after a normal load and after the outer Catch, but not after the
        ' Exit Sub paths above, which have already closed the form.
        SyncTimer.Start()
        LogTimer.Start()

        ' The odds file is loaded once now. OddsFileTimer then reloads it every 15 s when its
        ' write time changes.
        If My.Settings.ShowOdds Then
            ' The flag records whether the most recent load attempt succeeded. A failed load keeps
            ' the previous tables.
            If GetMyOddsFromFile() Then
                LookupTables.IsOddsLoaded = True
            Else
                LookupTables.IsOddsLoaded = False
            End If
            OddsFileTimer.Start()
        End If

    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ExitToolStripMenuItem.Click
        Close()
    End Sub

    ''' <summary>
    ''' SyncTimer, LogTimer and OddsFileTimer all have SynchronizingObject set to this form, so
    ''' their Elapsed handlers run on the UI thread and can touch forms directly. Any Sleep in them
    ''' blocks the UI.
    ''' </summary>
    Private Sub SyncTimer_Elapsed(ByVal sender As Object, ByVal EventArgs As System.Timers.ElapsedEventArgs) Handles SyncTimer.Elapsed

        ' Each tick does one pass of slot matching in ProgramConnection.
        ProgramConnection()

    End Sub

    ''' <summary>
    ''' Matches the current client windows to the 24 panel slots. Several early exits leave the
    ''' slots untouched, a shortfall of windows goes to CloseRepeatedPanels, and each handle that is
    ''' in no slot is placed in the first empty slot and its panel is shown.
    ''' </summary>
    Private Sub ProgramConnection()

        Dim TableIndex As Integer, SlotIndex As Integer
        Dim IsInSlot As Boolean

        Dim CheckSub As Integer = 0
        ' This check sits outside the Try, so exiting here does not go through the Finally
        ' restart.
        If CheckRunnedBefore(CheckSub, 0) = False Then
            Exit Sub
        End If

        Try

            AppStateModule.LastStep = 141

            TableHandles = AppStateModule.GetTableWindows()

            If AppStateModule.ClientWindowCount = 0 Then
                Exit Sub
            End If

            ' When the handle count equals LookupTables.Level, the tick ends without any change.
            If TableHandles.Count = LookupTables.Level Then
                Exit Sub
            End If

            ' More expected than found, allowing RaisedAlertCount of slack, sends control to
            ' CloseRepeatedPanels, which closes displays whose handle repeats an earlier slot.
            If LookupTables.Level > TableHandles.Count + AppStateModule.RaisedAlertCount Then
                AppStateModule.LastStep = 143
                CloseRepeatedPanels()
                Exit Sub
            End If
            ' This is reached only when Level does not exceed Count plus RaisedAlertCount, and an
            ' empty list still has nothing to place.
            If TableHandles.Count = 0 Then
                Exit Sub
            End If

            ' With IsTrialExpired False, only a Level equal to ExitSubSystem or RaceEndSubSystem
            ' lets the tick go on. The assignments of False leave the flag as it was.
            If AppStateModule.IsTrialExpired = False Then
                Select Case LookupTables.Level
                    Case ExitSubSystem
                        AppStateModule.IsTrialExpired = False
                    Case RaceEndSubSystem
                        AppStateModule.IsTrialExpired = False
                    Case Else
                        Exit Sub
                End Select
            End If

            ' More than three handles above Level stops SyncTimer for the rest of this tick, and
            ' Finally starts it again. For example, 6 handles with Level 2 gives 4 > 3, so the
            ' timer stops.
            If TableHandles.Count - LookupTables.Level > 3 Then
                SyncTimer.Stop()
            End If

            ' Each handle is looked up among slots 1 to 24, and only a handle that is not found is
            ' placed.
            For TableIndex = 0 To TableHandles.Count - 1

                ' Empty slots are skipped, and the search stops at the first slot that holds this
                ' handle.
                For SlotIndex = 1 To 24
                    If AppStateModule.HandleSlots(SlotIndex) = IntPtr.Zero Then
                        Continue For
                    End If
                    IsInSlot = False
                    If AppStateModule.HandleSlots(SlotIndex) = TableHandles(TableIndex) Then
                        IsInSlot = True
                        Exit For
                    End If
                Next

                AppStateModule.LastStep = 146

                ' A handle already in a slot needs no action.
                If IsInSlot Then
                Else
                    ' The handle being placed is recorded in AppStateModule.WindowHandle before a
                    ' slot is filled for it.
                    AppStateModule.WindowHandle = TableHandles(TableIndex)
                    ' This is the same gate as above, checked again for each new handle. Exit Sub
                    ' here also skips the remaining handles, but Finally still runs.
                    If AppStateModule.IsTrialExpired = False Then
                        Select Case LookupTables.Level
                            Case ExitSubSystem, RaceEndSubSystem
                                AppStateModule.IsTrialExpired = False
                            Case Else
                                Exit Sub
                        End Select
                    End If
                    If AppStateModule.IsRegistered = False Then
                        ' No tick may start while the modal login is open; Finally restarts it.
                        SyncTimer.Stop()
                        FrmLogin.ShowDialog()
                        ' Disposing the default instance means the next ShowDialog gets a new
                        ' login form.
                        FrmLogin.Dispose()
                    End If

                    ' When LookupTables is not ready, a Level from A0 to IsoletoSyncCode ends the
                    ' tick, and any other Level marks the session as registered.
                    If LookupTables.IsReady = False Then
                        Select Case LookupTables.Level
                            Case A0 To IsoletoSyncCode
                                Exit Sub
                            Case Else
                                AppStateModule.IsRegistered = True
                        End Select
                    End If

                    ' An unmatched ID goes into the first free slot, and that slot's display is
                    ' shown. With all 24 slots taken nothing is shown, because this loop never
                    ' passes 25 to ShowPanel.
                    For TempLoop = 1 To 24
                        If AppStateModule.HandleSlots(TempLoop) = IntPtr.Zero Then
                            AppStateModule.HandleSlots(TempLoop) = TableHandles(TableIndex)
                            AppStateModule.LastStep = 148
                            ShowPanel(TempLoop)
                            Exit For
                        End If
                    Next
                End If

                ' This runs on the UI thread, so 10 handles block the interface for about half a
                ' second per tick.
                Thread.Sleep(50)
                If AppStateModule.IsTrialExpired = False Then
                    ' Closing here runs the shutdown chain and ends the process.
                    If ExitCode < LookupTables.Level Then
                        FrmTxtError.Error_List_Figure.Image = SystemIcons.Error.ToBitmap
                        FrmTxtError.Error_List_Txt.Text = BigErr & " " & Messages.GetText18()
                        FrmTxtError.ShowDialog()
                        Close()
                        Exit Sub
                    End If
                End If
            Next

        Catch ex As Exception

            ' The log entry includes LastStep, so it shows which numbered step inside
            ' ProgramConnection failed.
            Using LogFile As New IO.StreamWriter(AppStateModule.ApplicationDataPath & PathLogFile, True)
                LogFile.WriteLine("")
                LogFile.WriteLine("Add Connection Error at " & Now.ToString(CultureInfo.CurrentCulture))
                LogFile.WriteLine("On Sub Number = " & AppStateModule.LastStep & " - On Routine = " & AppStateModule.LastRoutine & " - SubSystem State = " & AppStateModule.SubSystemState & " - Execution Number = " & LookupTables.Level & " - Error = " & ex.Message)
            End Using

        Finally

            ' This runs on every exit from the Try, including Exit Sub and exceptions. It restarts
            ' the timer whether it was stopped above or for the login dialog.
            If Not SyncTimer.Enabled Then
                SyncTimer.Start()
            End If

        End Try

    End Sub

    ''' <summary>
    ''' Compares each filled slot with every later slot, and closes the panel of each later slot
    ''' holding the same handle, so the lowest slot keeps its panel. Slot 1 is never closed because
    ''' the inner loop starts at 2, and the slot values are not cleared here. For example, one
    ''' handle in slots 3 and 7 closes FrmPanel7.
    ''' </summary>
    Private Shared Sub CloseRepeatedPanels()

        For TempLoop As Integer = 1 To 23
            If AppStateModule.HandleSlots(TempLoop) <> IntPtr.Zero Then
                For CompLoop As Integer = TempLoop + 1 To 24
                    If AppStateModule.HandleSlots(CompLoop) = AppStateModule.HandleSlots(TempLoop) Then
                        Select Case CompLoop

                            Case 2
                                FrmPanel2.Close()
                            Case 3
                                FrmPanel3.Close()
                            Case 4
                                FrmPanel4.Close()
                            Case 5
                                FrmPanel5.Close()
                            Case 6
                                FrmPanel6.Close()
                            Case 7
                                FrmPanel7.Close()
                            Case 8
                                FrmPanel8.Close()
                            Case 9
                                FrmPanel9.Close()
                            Case 10
                                FrmPanel10.Close()
                            Case 11
                                FrmPanel11.Close()
                            Case 12
                                FrmPanel12.Close()
                            Case 13
                                FrmPanel13.Close()
                            Case 14
                                FrmPanel14.Close()
                            Case 15
                                FrmPanel15.Close()
                            Case 16
                                FrmPanel16.Close()
                            Case 17
                                FrmPanel17.Close()
                            Case 18
                                FrmPanel18.Close()
                            Case 19
                                FrmPanel19.Close()
                            Case 20
                                FrmPanel20.Close()
                            Case 21
                                FrmPanel21.Close()
                            Case 22
                                FrmPanel22.Close()
                            Case 23
                                FrmPanel23.Close()
                            Case 24
                                FrmPanel24.Close()

                        End Select
                    End If
                Next
            End If
        Next

    End Sub

    ''' <summary>
    ''' Slot N maps to FrmPanelN. Case 25 shows a notice, and the Static flag limits it to once per
    ''' process.
    ''' </summary>
    Private Sub ShowPanel(ByVal SlotNumber As Integer)
        ' Static keeps the value between calls for the life of the process.
        Static IsFullNoticeShown As Boolean
        Select Case SlotNumber
            Case 1
                FrmPanel1.Show()
            Case 2
                FrmPanel2.Show()
            Case 3
                FrmPanel3.Show()
            Case 4
                FrmPanel4.Show()
            Case 5
                FrmPanel5.Show()
            Case 6
                FrmPanel6.Show()
            Case 7
                FrmPanel7.Show()
            Case 8
                FrmPanel8.Show()
            Case 9
                FrmPanel9.Show()
            Case 10
                FrmPanel10.Show()
            Case 11
                FrmPanel11.Show()
            Case 12
                FrmPanel12.Show()
            Case 13
                FrmPanel13.Show()
            Case 14
                FrmPanel14.Show()
            Case 15
                FrmPanel15.Show()
            Case 16
                FrmPanel16.Show()
            Case 17
                FrmPanel17.Show()
            Case 18
                FrmPanel18.Show()
            Case 19
                FrmPanel19.Show()
            Case 20
                FrmPanel20.Show()
            Case 21
                FrmPanel21.Show()
            Case 22
                FrmPanel22.Show()
            Case 23
                FrmPanel23.Show()
            Case 24
                FrmPanel24.Show()
            Case 25

                If IsFullNoticeShown = False Then
                    IsFullNoticeShown = True
                    FrmTxtError.Error_List_Figure.Image = SystemIcons.Information.ToBitmap
                    FrmTxtError.Error_List_Txt.Text = Messages.GetText12()
                    FrmTxtError.ShowDialog()
                End If

        End Select
    End Sub

    ''' <summary>
    ''' With True_False True the result is always True. With False it is True only when ReturnValue
    ''' matches ExitSubSystem, and the A0 case, the RaceEndSubSystem case and no match all give
    ''' False. Select Case takes the first Case that matches, so ExitSubSystem is tested first.
    ''' </summary>
    Private Shared Function CheckRunnedBefore(ByVal ReturnValue As String, ByVal True_False As Boolean) As Boolean
        If True_False = False Then
            Select Case ReturnValue
                Case ExitSubSystem
                    Return True
                Case A0
                    Return False
                Case RaceEndSubSystem
                    Return False
            End Select
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' The dialog is shown only when it is not already visible, and the menu items are re-enabled
    ''' after it closes.
    ''' </summary>
    Private Sub RegisterToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RegisterToolStripMenuItem.Click
        ' The menu items are disabled for the length of the modal dialog and restored by the
        ' EnableMenuItems call below.
        DisableMenuItems()
        If Not FrmSessionPassword.Visible Then
            FrmSessionPassword.ShowDialog()
            FrmSessionPassword.Dispose()
        End If
        EnableMenuItems()
    End Sub

    ''' <summary>
    ''' FrmTxtInfo is modeless, so the items stay disabled after this returns. EnableMenuItems is
    ''' Friend, so other forms in the assembly can call it.
    ''' </summary>
    Private Sub InfoToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles InfoToolStripMenuItem.Click
        DisableMenuItems()
        If Not FrmTxtInfo.Visible Then
            FrmTxtInfo.Show()
        End If
    End Sub

    Private Sub CloseMainForm()
        Close()
    End Sub

    ''' <summary>
    ''' Looks for each listed file in the startup folder. The first one missing shows a message with
    ''' its name and returns False, and files later in the list are not checked.
    ''' </summary>
    Private Shared Function CheckFiles() As Boolean
        Dim MyFiles() As String = {"color icons.dll", _
                                    "de-CH.dll", _
                                    "de.dll", _
                                    "El-GR.dll", _
                                    "el.dll", _
                                    "en-GB.dll", _
                                    "en-US.dll", _
                                    "en.dll", _
                                    "es.dll"}
        For FileIndex As Integer = 0 To MyFiles.Length - 1
            If My.Computer.FileSystem.FileExists(Application.StartupPath & PathSeparator & MyFiles(FileIndex)) = False Then
                FrmTxtError.Error_List_Figure.Image = SystemIcons.Exclamation.ToBitmap
                FrmTxtError.Error_List_Txt.Text = Messages.GetText08() & MyFiles(FileIndex)
                FrmTxtError.ShowDialog()
                Return False
            End If
        Next
        Return True
    End Function

    Private Sub HelpToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles HelpToolStripMenuItem.Click

        Dim HelpLanguage As String
        ' The help file path is built from the language chosen here.
        Select Case My.Settings.Lang
            Case ItalianLanguage
                HelpLanguage = ItalianLanguage
            Case FrenchLanguage
                HelpLanguage = FrenchLanguage
            Case Else
                HelpLanguage = EnglishLanguage
        End Select

        ' The help file is at StartupPath\<lang>\<lang>.chm. Languages other than the two matched
        ' fall back to EnglishLanguage.
        Help.ShowHelp(Me, Application.StartupPath & PathSeparator & HelpLanguage & PathSeparator & HelpLanguage & ".chm", HelpNavigator.Topic, "HowToUse.htm")

    End Sub

    Private Sub StopSyncTimer()
        SyncTimer.Stop()
    End Sub

    ''' <summary>
    ''' Sends a request to My.Settings.UpdateServer and reads the whole reply body as the latest
    ''' version text. Any failure, such as no network or a bad address, leaves LatestVersion as
    ''' Nothing.
    ''' </summary>
    Private Sub UpdateWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles UpdateWorker.DoWork
        Try
            Dim Request As WebRequest = WebRequest.Create(My.Settings.UpdateServer)
            Dim response As WebResponse = Request.GetResponse()
            Using dataStream As IO.Stream = response.GetResponseStream()
                Dim reader As New IO.StreamReader(dataStream)
                LatestVersion = reader.ReadToEnd()
            End Using
        Catch ex As Exception
            LatestVersion = Nothing
        End Try
    End Sub

    Private Sub UpdateWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles UpdateWorker.RunWorkerCompleted
        ' In VB a String compared to Nothing treats Nothing as empty, so an empty reply is skipped
        ' as well.
        If LatestVersion <> Nothing Then
            ' Both versions must be whole numbers once VersionSeparator is removed from
            ' ProductVersion and the reply is trimmed. CInt throws otherwise, and this handler
            ' has no Try.
            Dim myCurrentAppVer As Integer = CInt(Application.ProductVersion.Replace(VersionSeparator, String.Empty))
            Dim myLatestAppVer As Integer = CInt(LatestVersion.Trim)
            ' For example, with a dot as the separator, ProductVersion 1.2.3 becomes 123, and a
            ' reply of "124" is larger and opens FrmUpdateInfo.
            If myLatestAppVer > myCurrentAppVer Then
                FrmUpdateInfo.ShowDialog()
                ' OK closes the program, and any other result disposes the dialog so that it is
                ' rebuilt next time.
                If FrmUpdateInfo.DialogResult = DialogResult.OK Then
                    Close()
                Else
                    FrmUpdateInfo.Dispose()
                End If
            End If
            ' The value is cleared so that a later completion does not compare stale text.
            LatestVersion = Nothing
        End If
    End Sub

    Private Sub OptionsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OptionsToolStripMenuItem.Click
        ' FrmOpzioni is modeless, so the items stay disabled after this returns.
        DisableMenuItems()
        FrmOpzioni.Show()
    End Sub

    ''' <summary>
    ''' Forwards text that the client added to its log since the last tick. Every path in the Do
    ''' body either sets FileSeeks True or leaves the Sub, so the body runs once per tick.
    ''' </summary>
    Private Sub LogTimer_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles LogTimer.Elapsed
        Dim myLength As Long, myFileStream As IO.FileStream, ByteCounter As Integer
        Dim FileSeeks As Boolean

        ' The Static initializer runs only on the first tick, so text already in the log at that
        ' moment is never forwarded.
        Static ForwardedLength As Long = My.Computer.FileSystem.GetFileInfo(ClientLog).Length

        ' At Level 0 the offset is not advanced, so text written during that time is forwarded
        ' once Level becomes nonzero.
        If LookupTables.Level = 0 Then
            Exit Sub
        End If

        FileSeeks = False
        sb.Clear()

        Do
            Try
                myFileStream = Nothing
                Try
                    AppStateModule.LastStep = 431
                    ' The client keeps writing the log, so it is opened read-only with ReadWrite
                    ' sharing. ForwardedLength is the byte offset already forwarded, and only the
                    ' text past it is read.
                    myFileStream = New IO.FileStream(ClientLog, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite)
                    myLength = myFileStream.Length
                    ' For example, with ForwardedLength 5000 and a file of 5600 bytes, the read
                    ' starts at byte 5000 and takes 600 bytes, and the offset becomes 5600 at the
                    ' end of the tick.
                    If myLength > ForwardedLength Then
                        myFileStream.Seek(ForwardedLength, IO.SeekOrigin.Begin)
                    Else
                        ' An unchanged length means there is nothing new, and the tick ends.
                        If myLength = ForwardedLength Then
                            Exit Sub
                        End If
                        ' Three 100 ms sleeps on the UI thread, about 300 ms in all, before the
                        ' file at RotatedClientLog is checked.
                        For ByteCounter = 1 To 3
                            Thread.Sleep(100)
                        Next
                        If IO.File.Exists(RotatedClientLog) Then
                            AppStateModule.LastStep = 432
                            Dim ArcStream As IO.FileStream = Nothing
                            Try
                                ArcStream = New IO.FileStream(RotatedClientLog, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite)
                                ' Only the part of the rotated file beyond the old offset is new
                                ' text. A rotated file no longer than the offset adds nothing.
                                If ArcStream.Length > ForwardedLength Then
                                    ArcStream.Seek(ForwardedLength, IO.SeekOrigin.Begin)
                                    Using ArcReader As New IO.StreamReader(ArcStream)
                                        ' The reader now owns the stream and disposes it at End
                                        ' Using. Clearing the variable stops Finally from
                                        ' disposing it a second time, and if the StreamReader
                                        ' constructor throws, the variable is still set and
                                        ' Finally disposes the stream.
                                        ArcStream = Nothing
                                        sb.Append(ArcReader.ReadToEnd())
                                    End Using
                                End If
                            Finally
                                If ArcStream IsNot Nothing Then
                                    ArcStream.Dispose()
                                End If
                            End Try
                            ' Rewinds to the start of the new log so all of it is read after the
                            ' tail of the file at RotatedClientLog.
                            ForwardedLength = 0
                            myFileStream.Seek(0, IO.SeekOrigin.Begin)
                        Else
                            ' The log shrank but there is no file at RotatedClientLog, so the offset
                            ' is kept and the same check runs on the next tick.
                            Exit Sub
                        End If
                    End If
                    AppStateModule.LastStep = 435
                    Using LogReader As New IO.StreamReader(myFileStream)
                        ' Ownership passes to LogReader here, for the same reason as ArcStream
                        ' above.
                        myFileStream = Nothing
                        sb.Append(LogReader.ReadToEnd())
                    End Using
                Finally
                    If myFileStream IsNot Nothing Then
                        myFileStream.Dispose()
                    End If
                End Try
                ' This is reached only after a full read.
                FileSeeks = True
            Catch ex As IO.IOException
                ' An IO error, like any other exception, logs and ends the tick with the offset
                ' unchanged, so the next tick opens the file again.
                FileSeeks = False
                Using LogFile As New IO.StreamWriter(AppStateModule.ApplicationDataPath & PathLogFile, True)
                    LogFile.WriteLine("")
                    LogFile.WriteLine("Add Log Read Error at " & Now.ToString(CultureInfo.CurrentCulture))
                    LogFile.WriteLine("On Log Read Sub Number = " & AppStateModule.LastStep & " - On Routine = " & AppStateModule.LastRoutine & " - SubSystem State = " & AppStateModule.SubSystemState & " - Execution Number = " & LookupTables.Level & " - Error = " & ex.Message)
                End Using
                Exit Sub
            Catch ex As Exception
                Using LogFile As New IO.StreamWriter(AppStateModule.ApplicationDataPath & PathLogFile, True)
                    LogFile.WriteLine("")
                    LogFile.WriteLine("Add Log Read Error at " & Now.ToString(CultureInfo.CurrentCulture))
                    LogFile.WriteLine("On Log Read Sub Number = " & AppStateModule.LastStep & " - On Routine = " & AppStateModule.LastRoutine & " - SubSystem State = " & AppStateModule.SubSystemState & " - Execution Number = " & LookupTables.Level & " - Error = " & ex.Message)
                End Using
                Exit Sub
            End Try
        Loop Until FileSeeks

        ' For example, after a rotation with an old offset of 8000, a new log of 300 bytes and a
        ' rotated file of 8200 bytes, 200 bytes of tail and 300 bytes of new log are sent, and the
        ' offset becomes 300.
        ForwardedLength = myLength
        AppStateModule.LastStep = 439
        ' No new text means no panel is called.
        If sb.Length = 0 Then
            Exit Sub
        End If
        SendToPanels(sb.ToString)

    End Sub

    ''' <summary>
    ''' Passes the same text to each panel whose slot holds a handle, in slot order 1 to 24. Panels
    ''' with empty slots get nothing.
    ''' </summary>
    Private Shared Sub SendToPanels(ByVal LogText As String)
        If AppStateModule.HandleSlots(1) <> IntPtr.Zero Then
            FrmPanel1.AddLogText(LogText)
        End If
        If AppStateModule.HandleSlots(2) <> IntPtr.Zero Then
            FrmPanel2.AddLogText(LogText)
        End If
        If AppStateModule.HandleSlots(3) <> IntPtr.Zero Then
            FrmPanel3.AddLogText(LogText)
        End If
        If AppStateModule.HandleSlots(4) <> IntPtr.Zero Then
            FrmPanel4.AddLogText(LogText)
        End If
        If AppStateModule.HandleSlots(5) <> IntPtr.Zero Then
            FrmPanel5.AddLogText(LogText)
        End If
        If AppStateModule.HandleSlots(6) <> IntPtr.Zero Then
            FrmPanel6.AddLogText(LogText)
        End If
        If AppStateModule.HandleSlots(7) <> IntPtr.Zero Then
            FrmPanel7.AddLogText(LogText)
        End If
        If AppStateModule.HandleSlots(8) <> IntPtr.Zero Then
            FrmPanel8.AddLogText(LogText)
        End If
        If AppStateModule.HandleSlots(9) <> IntPtr.Zero Then
            FrmPanel9.AddLogText(LogText)
        End If
        If AppStateModule.HandleSlots(10) <> IntPtr.Zero Then
            FrmPanel10.AddLogText(LogText)
        End If
        If AppStateModule.HandleSlots(11) <> IntPtr.Zero Then
            FrmPanel11.AddLogText(LogText)
        End If
        If AppStateModule.HandleSlots(12) <> IntPtr.Zero Then
            FrmPanel12.AddLogText(LogText)
        End If
        If AppStateModule.HandleSlots(13) <> IntPtr.Zero Then
            FrmPanel13.AddLogText(LogText)
        End If
        If AppStateModule.HandleSlots(14) <> IntPtr.Zero Then
            FrmPanel14.AddLogText(LogText)
        End If
        If AppStateModule.HandleSlots(15) <> IntPtr.Zero Then
            FrmPanel15.AddLogText(LogText)
        End If
        If AppStateModule.HandleSlots(16) <> IntPtr.Zero Then
            FrmPanel16.AddLogText(LogText)
        End If
        If AppStateModule.HandleSlots(17) <> IntPtr.Zero Then
            FrmPanel17.AddLogText(LogText)
        End If
        If AppStateModule.HandleSlots(18) <> IntPtr.Zero Then
            FrmPanel18.AddLogText(LogText)
        End If
        If AppStateModule.HandleSlots(19) <> IntPtr.Zero Then
            FrmPanel19.AddLogText(LogText)
        End If
        If AppStateModule.HandleSlots(20) <> IntPtr.Zero Then
            FrmPanel20.AddLogText(LogText)
        End If
        If AppStateModule.HandleSlots(21) <> IntPtr.Zero Then
            FrmPanel21.AddLogText(LogText)
        End If
        If AppStateModule.HandleSlots(22) <> IntPtr.Zero Then
            FrmPanel22.AddLogText(LogText)
        End If
        If AppStateModule.HandleSlots(23) <> IntPtr.Zero Then
            FrmPanel23.AddLogText(LogText)
        End If
        If AppStateModule.HandleSlots(24) <> IntPtr.Zero Then
            FrmPanel24.AddLogText(LogText)
        End If
    End Sub

    Private Sub NotifyIcon1_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles NotifyIcon1.MouseClick
        ' A right click does nothing here.
        If e.Button = MouseButtons.Right Then
            Exit Sub
        End If
        ' A left click toggles FrmStats. Its Timer1 is stopped before the form is closed.
        If Not FrmStats.Visible Then
            FrmStats.Show()
        Else
            FrmStats.Timer1.Stop()
            FrmStats.Close()
        End If
    End Sub

    Private Sub NewLogFileWindow(ByVal sender As Object, ByVal e As EventArgs) Handles LogFileToolStripMenuItem.Click
        ' Opens Explorer at the program's data folder, where its log files are kept.
        Process.Start("explorer.exe", AppStateModule.ApplicationDataPath)
    End Sub

    ''' <summary>
    ''' When LookupTables is not ready, Level 0 or 1 copies IsReady into IsTrialExpired, and any
    ''' other Level shows an error and closes the program. The menu opening itself is never
    ''' cancelled.
    ''' </summary>
    Private Sub ContextMenuStrip1_Opening(ByVal sender As Object, ByVal e As CancelEventArgs) Handles ContextMenuStrip1.Opening
        If Not LookupTables.IsReady Then
            Select Case LookupTables.Level
                Case 0, 1
                    AppStateModule.IsTrialExpired = LookupTables.IsReady
                Case Else
                    FrmTxtError.Error_List_Figure.Image = SystemIcons.Error.ToBitmap
                    FrmTxtError.Error_List_Txt.Text = BigErr & ": " & Messages.GetText18()
                    FrmTxtError.ShowDialog()
                    Close()
                    Exit Sub
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Handles the HelpButton click and hides the form by minimizing it and making it invisible.
    ''' </summary>
    Private Sub HideMainForm(ByVal sender As Object, ByVal e As EventArgs) Handles HelpButton.Click
        WindowState = FormWindowState.Minimized
        Me.Visible = False
    End Sub

    Private Sub DisableMenuItems()
        ' Items are chosen by position, so inserting a menu item changes which ones are affected.
        ' Indices beyond the item count are simply not visited.
        For ItemNumber As Integer = 0 To ContextMenuStrip1.Items.Count - 1
            Select Case ItemNumber
                Case 0, 4, 7
                    ContextMenuStrip1.Items(ItemNumber).Enabled = False
            End Select
        Next
    End Sub

    Private Sub FrmMain_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        ' Shown runs after Load, so the timers have already started when this closes the program.
        If LookupTables.ElapsedTicks <> LookupTables.ExecutableSize Then
            LookupTables.ShowIntegrityMessage("The program files have been changed.")
            Close()
        End If
    End Sub

    ''' <summary>
    ''' Re-enables the same three items that DisableMenuItems disables. The two lists must stay the
    ''' same.
    ''' </summary>
    Friend Sub EnableMenuItems()
        For ItemNumber As Integer = 0 To ContextMenuStrip1.Items.Count - 1
            Select Case ItemNumber
                Case 0, 4, 7
                    ContextMenuStrip1.Items(ItemNumber).Enabled = True
            End Select
        Next
    End Sub

    Private Sub OddsFileTimer_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles OddsFileTimer.Elapsed
        ' Starts ten minutes in the past, so the first tick nearly always reloads the file, even
        ' though Load has just read it. A missing file reports a fixed placeholder time, which
        ' leads to one failed load and then no more attempts until the file appears.
        Static OddsWriteTime As Date = Now.AddMinutes(-10)
        Dim myFileInfo As IO.FileInfo = New IO.FileInfo(AppStateModule.LocalDataPath & PathMyOdds)
        If myFileInfo.LastWriteTime = OddsWriteTime Then
            Exit Sub
        Else
            ' The new time is stored before parsing, so a file that fails to load is not tried
            ' again until it is written again.
            OddsWriteTime = myFileInfo.LastWriteTime
            If GetMyOddsFromFile() Then
                LookupTables.IsOddsLoaded = True
            Else
                LookupTables.IsOddsLoaded = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' Loads the odds file: a line for each number of outs, "outs two-cards one-card", with the
    ''' chances of hitting in hundredths of a percent; lines starting with # are comments. A missing
    ''' file or a line that cannot be read gives False and leaves the odds in use unchanged.
    ''' </summary>
    Private Shared Function GetMyOddsFromFile() As Boolean
        ' The tables are cloned and edited here. A parse failure partway through leaves the live
        ' tables as they were, because the swap below happens only after every line has parsed.
        Dim TwoCards As Double() = CType(LookupTables.TwoCardOdds.Clone(), Double())
        Dim OneCard As Double() = CType(LookupTables.OneCardOdds.Clone(), Double())
        Try
            For Each OddsLine As String In IO.File.ReadAllLines(AppStateModule.LocalDataPath & PathMyOdds)
                ' Only a # in the first column marks a comment. A line with leading spaces before
                ' # is parsed and fails.
                If OddsLine.Trim.Length = 0 OrElse OddsLine.StartsWith("#", StringComparison.Ordinal) Then Continue For
                Dim Fields As String() = OddsLine.Split(New Char() {" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
                ' For example, the line "9 3500 1950" sets TwoCards(9) to 3500 and OneCard(9) to
                ' 1950. An outs number not listed in the file keeps its current value.
                Dim Outs As Integer = Integer.Parse(Fields(0), CultureInfo.InvariantCulture)
                ' A line with fewer than three fields, or an outs value outside the array bounds,
                ' throws, and the Catch returns False.
                TwoCards(Outs) = Double.Parse(Fields(1), CultureInfo.InvariantCulture)
                OneCard(Outs) = Double.Parse(Fields(2), CultureInfo.InvariantCulture)
            Next
        Catch ex As Exception
            Return False
        End Try
        ' Both tables are swapped in together, so readers never see one updated without the other.
        LookupTables.TwoCardOdds = TwoCards
        LookupTables.OneCardOdds = OneCard
        Return True
    End Function
End Class
End Namespace
