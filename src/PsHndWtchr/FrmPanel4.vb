Namespace PsHndWtchr
Public Class FrmPanel4

    Public Sub New()
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Frees slot 4 so a new panel can take it, then disposes.
    ''' </summary>
    Protected Overrides Sub FrmPanelFormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs)
        AppStateModule.HandleSlots(4) = IntPtr.Zero
        Dispose()
    End Sub
    ''' <summary>
    ''' Supplies this panel's identifier from the string table to the base form.
    ''' </summary>
    Protected Overrides Function Numero() As String
        Return StringTable.ly(-2064312669)
    End Function
End Class
End Namespace
