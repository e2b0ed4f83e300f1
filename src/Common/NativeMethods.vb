Imports System.Runtime.InteropServices
Imports System.Text

''' <summary>
''' The user32 functions the program calls. They exist on Windows only.
''' </summary>
Friend NotInheritable Class NativeMethods

    Private Sub New()
    End Sub

    ''' <summary>
    ''' Signature of the callback EnumWindows calls once per top-level window; returning False stops
    ''' the enumeration, and GetTableWindows always returns True so every window is visited.
    ''' </summary>
    Friend Delegate Function EnumWindowsProc(ByVal hWnd As IntPtr, ByVal lParam As IntPtr) As Boolean

    ''' <summary>
    ''' Client-area coordinates, so Left and Top come back as 0 and Right and Bottom are the width
    ''' and height.
    ''' </summary>
    <DllImport("user32.dll")>
    Friend Shared Function GetClientRect(ByVal hWnd As IntPtr, ByRef lpRect As AppStateModule.IntBounds) As Boolean
    End Function

    ''' <summary>
    ''' Screen coordinates of the whole window, frame included.
    ''' </summary>
    <DllImport("user32.dll")>
    Friend Shared Function GetWindowRect(ByVal hWnd As IntPtr, ByRef lpRect As AppStateModule.IntBounds) As Boolean
    End Function

    ''' <summary>
    ''' Returns the previous value at nIndex; ShowErrorAndClose passes -8, which sets a top-level
    ''' window's owner.
    ''' </summary>
    <DllImport("user32.dll")>
    Friend Shared Function SetWindowLong(ByVal hWnd As IntPtr, ByVal nIndex As Integer, ByVal dwNewLong As IntPtr) As IntPtr
    End Function

    <DllImport("user32.dll")>
    Friend Shared Function RedrawWindow(ByVal hWnd As IntPtr, ByVal lprcUpdate As IntPtr, ByVal hrgnUpdate As IntPtr, ByVal flags As Integer) As Boolean
    End Function

    <DllImport("user32.dll")>
    Friend Shared Function PrintWindow(ByVal hWnd As IntPtr, ByVal hdcBlt As IntPtr, ByVal nFlags As Integer) As Boolean
    End Function

    ''' <summary>
    ''' Point is passed by value as two Integers, the layout of the native POINT.
    ''' </summary>
    <DllImport("user32.dll", EntryPoint:="WindowFromPoint")>
    Private Shared Function WindowFromPointNative(ByVal point As Point) As IntPtr
    End Function

    Friend Shared Function WindowFromPoint(ByVal x As Integer, ByVal y As Integer) As IntPtr
        Return WindowFromPointNative(New Point(x, y))
    End Function

    <DllImport("user32.dll")>
    Friend Shared Function GetForegroundWindow() As IntPtr
    End Function

    ''' <summary>
    ''' The callback runs before EnumWindows returns, so GetTableWindows's lambda may fill its local
    ''' collection.
    ''' </summary>
    <DllImport("user32.dll")>
    Friend Shared Function EnumWindows(ByVal lpEnumFunc As EnumWindowsProc, ByVal lParam As IntPtr) As Boolean
    End Function

    <DllImport("user32.dll", CharSet:=CharSet.Unicode)>
    Friend Shared Function GetClassName(ByVal hWnd As IntPtr, ByVal lpClassName As StringBuilder, ByVal nMaxCount As Integer) As Integer
    End Function

    ''' <summary>
    ''' At most nMaxCount - 1 characters are copied, so ReadWindowText adds 1 to the length for the
    ''' terminator.
    ''' </summary>
    <DllImport("user32.dll", CharSet:=CharSet.Unicode)>
    Friend Shared Function GetWindowText(ByVal hWnd As IntPtr, ByVal lpString As StringBuilder, ByVal nMaxCount As Integer) As Integer
    End Function

    <DllImport("user32.dll")>
    Friend Shared Function GetWindowTextLength(ByVal hWnd As IntPtr) As Integer
    End Function

    <DllImport("user32.dll")>
    Friend Shared Function IsWindow(ByVal hWnd As IntPtr) As Boolean
    End Function

    ''' <summary>
    ''' True for a window with the visible style even when it is covered; GetTableWindows counts
    ''' hidden tables but lists only visible ones.
    ''' </summary>
    <DllImport("user32.dll")>
    Friend Shared Function IsWindowVisible(ByVal hWnd As IntPtr) As Boolean
    End Function
End Class
