Namespace ProcessHandleWatcher
''' <summary>
''' The program's one message dialog: an icon and a text, set by the caller before ShowDialog.
''' </summary>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmTxtError
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Error_List_Figure = New System.Windows.Forms.PictureBox()
        Me.Error_List_Txt = New System.Windows.Forms.Label()
        Me.BtnOk = New System.Windows.Forms.Button()
        CType(Me.Error_List_Figure, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        Me.Error_List_Figure.Location = New System.Drawing.Point(12, 12)
        Me.Error_List_Figure.Name = "Error_List_Figure"
        Me.Error_List_Figure.Size = New System.Drawing.Size(32, 32)
        Me.Error_List_Figure.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Error_List_Txt.Location = New System.Drawing.Point(56, 12)
        Me.Error_List_Txt.Name = "Error_List_Txt"
        Me.Error_List_Txt.Size = New System.Drawing.Size(292, 84)
        Me.BtnOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.BtnOk.Location = New System.Drawing.Point(273, 104)
        Me.BtnOk.Name = "BtnOk"
        Me.BtnOk.Size = New System.Drawing.Size(75, 23)
        Me.BtnOk.Text = "OK"
        Me.AcceptButton = Me.BtnOk
        Me.ClientSize = New System.Drawing.Size(360, 139)
        Me.Controls.Add(Me.Error_List_Figure)
        Me.Controls.Add(Me.Error_List_Txt)
        Me.Controls.Add(Me.BtnOk)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmTxtError"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PsHndWtchr"
        Me.TopMost = True
        CType(Me.Error_List_Figure, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Error_List_Figure As System.Windows.Forms.PictureBox
    Friend WithEvents Error_List_Txt As System.Windows.Forms.Label
    Friend WithEvents BtnOk As System.Windows.Forms.Button
End Class
End Namespace
