' Panel form for slot 17: on close it sets AppStateModule.HandleSlots(17) to IntPtr.Zero, then
' disposes itself.
Namespace PsHndWtchr
Public Class FrmPanel17

    Public Sub New()
        InitializeComponent()
    End Sub
    Protected Overrides Sub FrmPanelFormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs)
        AppStateModule.HandleSlots(17) = IntPtr.Zero
        Dispose()
    End Sub

End Class
End Namespace
