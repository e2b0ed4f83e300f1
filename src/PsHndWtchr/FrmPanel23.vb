Namespace PsHndWtchr
''' <summary>
''' Does not override Numero, so FrmPanel1's version applies here.
''' </summary>
Public Class FrmPanel23

    Public Sub New()
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Frees slot 23 so a new panel can take it, then disposes.
    ''' </summary>
    Protected Overrides Sub FrmPanelFormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs)
        AppStateModule.HandleSlots(23) = IntPtr.Zero
        Dispose()
    End Sub
End Class
End Namespace
