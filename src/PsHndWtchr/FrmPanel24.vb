Namespace PsHndWtchr
''' <summary>
''' Does not override Numero, so FrmPanel1's version applies here.
''' </summary>
Public Class FrmPanel24

    Public Sub New()
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Frees slot 24 so a new panel can take it, then disposes.
    ''' </summary>
    Protected Overrides Sub FrmPanelFormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs)
        AppStateModule.HandleSlots(24) = IntPtr.Zero
        Dispose()
    End Sub
End Class
End Namespace
