Namespace ProcessHandleWatcher
''' <summary>
''' The Info dialog of the tray menu: the message dialog with the program's logo, name, version and
''' description, shown modeless; closing it gives the menu items back.
''' </summary>
Public Class FrmTxtInfo
    Inherits FrmTxtError

    Private Sub FrmTxtInfo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = "Info"
        Me.Icon = ImageResources.GetIcon01()
        Me.Error_List_Figure.Image = ImageResources.GetIcon02().ToBitmap()
        Me.Error_List_Txt.Text = TextResources.GetString32() & " " & My.Application.Info.Version.ToString & vbCrLf & vbCrLf & My.Application.Info.Description
    End Sub

    Private Sub BtnOk_Click(sender As Object, e As EventArgs) Handles BtnOk.Click
        Me.Close()
    End Sub

    Private Sub FrmTxtInfo_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        My.Forms.FrmMain.EnableMenuItems()
    End Sub
End Class
End Namespace
