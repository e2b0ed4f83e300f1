Imports System.Collections.ObjectModel
Imports System.Collections.Specialized
Imports System.Net

''' <summary>
''' State shared by the tray form and the table panels: the table slots, the folders, the counters
''' the error logs report, and the client's table windows.
''' </summary>
Friend Module AppStateModule

    ''' <summary>Window handle of the table shown by each panel, 1 to 24; IntPtr.Zero is free.</summary>
    Friend HandleSlots(24) As IntPtr
    ''' <summary>This program's data folder, where its log lies.</summary>
    Friend ApplicationDataPath As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "PsHndWtchr") & IO.Path.DirectorySeparatorChar
    ''' <summary>The folder under which the client's log, its rotated log and the odds file lie.</summary>
    Friend LocalDataPath As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData)

    ''' <summary>Client windows found by the last GetTableWindows; 0 when the client is not running.</summary>
    Friend ClientWindowCount As Integer
    ''' <summary>Panels whose alert is raised.</summary>
    Friend RaisedAlertCount As Integer
    ''' <summary>Last step reached, for the error logs.</summary>
    Friend LastStep As Integer
    Friend LastRoutine As Integer
    Friend SubSystemState As Integer

    Friend IsTrialExpired As Boolean
    Friend IsRegistered As Boolean
    ''' <summary>True while the options dialog loads.</summary>
    Friend IsOptionsLoading As Boolean
    ''' <summary>The table window the next panel shows.</summary>
    Friend WindowHandle As IntPtr
    Friend StartTime As Date = Now
    ''' <summary>Hands seen since the start.</summary>
    Friend HandCount As Integer

    ''' <summary>A window rectangle as user32 fills it.</summary>
    Friend Structure IntBounds
        Friend Left As Integer
        Friend Top As Integer
        Friend Right As Integer
        Friend Bottom As Integer
    End Structure

    ''' <summary>
    ''' The client's table windows, top to bottom. ClientWindowCount counts all the client's
    ''' windows.
    ''' </summary>
    Friend Function GetTableWindows() As Collection(Of IntPtr)
        Dim tables As New Collection(Of IntPtr)
        ClientWindowCount = 0
        NativeMethods.EnumWindows(Function(hWnd As IntPtr, lParam As IntPtr)
                                      Dim className As New Text.StringBuilder(256)
                                      NativeMethods.GetClassName(hWnd, className, className.Capacity)
                                      Select Case className.ToString
                                          Case ClientLobbyClass
                                              ClientWindowCount += 1
                                          Case ClientTableClass
                                              ClientWindowCount += 1
                                              If NativeMethods.IsWindowVisible(hWnd) Then tables.Add(hWnd)
                                      End Select
                                      Return True
                                  End Function, IntPtr.Zero)
        Return tables
    End Function

    Friend Function ReadWindowText(ByVal hWnd As IntPtr) As String
        Dim text As New Text.StringBuilder(NativeMethods.GetWindowTextLength(hWnd) + 1)
        NativeMethods.GetWindowText(hWnd, text, text.Capacity)
        Return text.ToString
    End Function

    ''' <summary>True while the handle names a window.</summary>
    Friend Function VerifyWindowHandle(ByVal hWnd As IntPtr) As Boolean
        Return NativeMethods.IsWindow(hWnd)
    End Function

    ''' <summary>Asks the licence service whether the saved user holds a licence.</summary>
    Friend Function HasValidLicense() As Boolean
        Return AskLicenceService("check", My.Settings.UserName, My.Settings.Password) = "OK"
    End Function

    ''' <summary>
    ''' Posts an action (check, login, register) to the licence service named by the LicenceServer
    ''' setting. It answers OK when it accepts; any other answer, or no answer, is a refusal.
    ''' </summary>
    Friend Function AskLicenceService(ByVal action As String, ByVal user As String, ByVal password As String) As String
        Try
            Using client As New WebClient
                Dim form As New NameValueCollection From {{"action", action}, {"user", user}, {"password", password}}
                Return Text.Encoding.UTF8.GetString(client.UploadValues(My.Settings.LicenceServer, form)).Trim
            End Using
        Catch ex As WebException
            Return ex.Message
        End Try
    End Function
End Module
