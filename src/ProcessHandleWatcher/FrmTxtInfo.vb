Namespace ProcessHandleWatcher
''' <summary>
''' The Info dialog of the tray menu, shown modeless; closing it gives the menu items back.
''' </summary>
Public Class FrmTxtInfo

    Private Sub FrmTxtInfo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = ImageResources.GetIcon01()
        Me.PictureBox1.Image = ImageResources.GetIcon02().ToBitmap()
        Me.lblInfo.Text = TextResources.GetString32() & " " & My.Application.Info.Version.ToString & vbCrLf & vbCrLf & My.Application.Info.Description
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub FrmTxtInfo_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        My.Forms.FrmMain.EnableMenuItems()
    End Sub
End Class
End Namespace
