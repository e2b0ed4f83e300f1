Imports System.IO
Imports System.Reflection

<Assembly: Apartment(Threading.ApartmentState.STA)>

''' <summary>
''' Reaches the program's private members, answers its modal dialogs, and gives each test fresh
''' folders and default settings.
''' </summary>
Public Module TestSupport

    Private ReadOnly Answers As New Dictionary(Of Type, Action(Of Form))
    ''' <summary>Texts of the message dialogs shown so far.</summary>
    Public ReadOnly Shown As New List(Of String)
    Private WithEvents DialogTimer As Timer

    Public Function CallMember(ByVal target As Object, ByVal name As String, ParamArray args() As Object) As Object
        Dim type As Type = If(TypeOf target Is Type, DirectCast(target, Type), target.GetType)
        Dim method As MethodInfo = Nothing
        Do While method Is Nothing
            method = type.GetMethods(BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.Static Or BindingFlags.DeclaredOnly).FirstOrDefault(Function(m) m.Name = name AndAlso m.GetParameters.Length = args.Length)
            type = type.BaseType
        Loop
        Try
            Return method.Invoke(If(TypeOf target Is Type, Nothing, target), args)
        Catch ex As TargetInvocationException
            Throw ex.InnerException
        End Try
    End Function

    Public Function GetField(ByVal target As Object, ByVal name As String) As Object
        Return FindField(target.GetType, name).GetValue(target)
    End Function

    Public Sub SetField(ByVal target As Object, ByVal name As String, ByVal value As Object)
        FindField(target.GetType, name).SetValue(target, value)
    End Sub

    Private Function FindField(ByVal type As Type, ByVal name As String) As FieldInfo
        Dim found As FieldInfo = Nothing
        Do While found Is Nothing
            found = type.GetField(name, BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance)
            type = type.BaseType
        Loop
        Return found
    End Function

    ''' <summary>How the next dialogs of a type are answered while they are open.</summary>
    Public Sub Answer(ByVal dialog As Type, ByVal action As Action(Of Form))
        Answers(dialog) = action
    End Sub

    Private ReadOnly Pending As New HashSet(Of Form)

    ''' <summary>Answers run from the message loop, so that a dialog they open is answered too.</summary>
    Private Sub DialogTimer_Tick(sender As Object, e As EventArgs) Handles DialogTimer.Tick
        For Each open As Form In Application.OpenForms.Cast(Of Form).ToList
            If open.Visible AndAlso Answers.ContainsKey(open.GetType) AndAlso Pending.Add(open) Then
                Dim answerIt As Action(Of Form) = Answers(open.GetType)
                open.BeginInvoke(New Action(Sub()
                                                Pending.Remove(open)
                                                answerIt(open)
                                            End Sub))
            End If
        Next
    End Sub

    ''' <summary>Lets the message loop run for a while.</summary>
    Public Sub Pump(Optional ByVal milliseconds As Integer = 200)
        Dim until As Date = Now.AddMilliseconds(milliseconds)
        Do While Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        Loop
    End Sub

    ''' <summary>
    ''' Default settings, empty folders for the client's files and this program's log, no panel
    ''' open, and message dialogs read and closed.
    ''' </summary>
    Public Function FreshStart() As String
        If DialogTimer Is Nothing Then
            ' Errors raised while the test pumps messages go to the test, not to a dialog.
            AddHandler Application.ThreadException, Sub(sender, e) Shown.Add(e.Exception.Message)
            DialogTimer = New Timer With {.Interval = 50}
            DialogTimer.Start()
        End If
        My.Settings.Reset()
        Dim root As String = Path.Combine(Path.GetTempPath(), "pshw-" & Guid.NewGuid.ToString("N"))
        ' No licence service and no update server answer at these addresses.
        My.Settings("LicenceServer") = "http://127.0.0.1:9/licence/"
        My.Settings("UpdateServer") = New Uri(Path.Combine(root, "version.txt")).AbsoluteUri
        Directory.CreateDirectory(Path.Combine(root, "PokerClient"))
        AppStateModule.LocalDataPath = root
        AppStateModule.ApplicationDataPath = Path.Combine(root, "data") & Path.DirectorySeparatorChar
        Directory.CreateDirectory(AppStateModule.ApplicationDataPath)
        Array.Clear(AppStateModule.HandleSlots, 0, AppStateModule.HandleSlots.Length)
        AppStateModule.RaisedAlertCount = 0
        AppStateModule.HandCount = 0
        LookupTables.Level = 0
        LookupTables.IsOddsLoaded = False
        LookupTables.IsMonsterDrawPending = False
        LookupTables.Traduci("ENG")
        Shown.Clear()
        Answers.Clear()
        Answer(GetType(FrmTxtError), Sub(f)
                                          Shown.Add(DirectCast(f, FrmTxtError).Error_List_Txt.Text)
                                          f.Close()
                                      End Sub)
        Return root
    End Function

    Private MainShown As Boolean

    ''' <summary>
    ''' The tray form, started once as the program starts it, going on unregistered at the login;
    ''' its timers are stopped so that each test drives them. It is never closed: that ends the process.
    ''' </summary>
    Public Function MainForm() As FrmMain
        Answer(GetType(FrmLogin), Sub(f) DirectCast(f, FrmLogin).BtnUnregistered.PerformClick())
        If Not MainShown Then
            Dim clientLog As String = CStr(GetField(My.Forms.FrmMain, "ClientLog"))
            Directory.CreateDirectory(Path.GetDirectoryName(clientLog.Replace("\"c, Path.DirectorySeparatorChar)))
            File.WriteAllText(clientLog, New String("#"c, 400) & vbCrLf)
            My.Forms.FrmMain.Show()
            Pump()
            MainShown = True
        End If
        My.Forms.FrmMain.SyncTimer.Stop()
        My.Forms.FrmMain.LogTimer.Stop()
        Return My.Forms.FrmMain
    End Function

    ''' <summary>A panel on a table window, as ProgramConnection makes it, with its window created.</summary>
    Public Function NewPanel(ByVal tableHandle As Integer) As FrmPanel1
        AppStateModule.WindowHandle = New IntPtr(tableHandle)
        Dim panel As New FrmPanel1
        Dim created As IntPtr = panel.Handle
        Return panel
    End Function

    ''' <summary>Hands log lines to a panel and waits for its starting-hand worker.</summary>
    Public Sub Feed(ByVal panel As FrmPanel1, ParamArray lines() As String)
        panel.AddLogText(String.Join(vbCrLf, lines) & vbCrLf)
        Do While DirectCast(CallMember(panel, "GetGroupCardsWorker"), ComponentModel.BackgroundWorker).IsBusy
            Application.DoEvents()
        Loop
        Pump(50)
    End Sub

    Public Function Label(ByVal panel As FrmPanel1, ByVal name As String) As Label
        Return DirectCast(CallMember(panel, "Get" & name), Label)
    End Function
End Module
