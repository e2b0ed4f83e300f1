' Stand-in for the Windows file explorer, which the tray menu's Log file item starts as
' explorer.exe with a folder: it shows the folder it was asked to open and the files in it.
Imports System.IO
Imports System.Windows.Forms

Module Explorer
    Sub Main(ByVal args As String())
        Dim folder As String = String.Join(" ", args).Replace("\"c, "/"c)
        Dim listing As String = If(Directory.Exists(folder), String.Join(Environment.NewLine, Directory.GetFiles(folder).Select(AddressOf Path.GetFileName)), "(no such folder)")
        Console.WriteLine("explorer.exe stand-in: " & folder)
        MessageBox.Show(listing, "explorer.exe stand-in: " & folder)
    End Sub
End Module
