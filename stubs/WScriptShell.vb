' Stand-in for Windows' WScript.Shell, which Mono lacks: CreateObject("WScript.Shell") finds this
' class when WindowsStandIns.exe lies beside CyvoLin.exe. A shortcut is saved as plain text.
Imports System.IO
Imports System.Runtime.InteropServices

<ProgId("WScript.Shell")>
Public Class WScriptShell
    Public Function CreateShortcut(path As String) As Shortcut
        Return New Shortcut With {.Path = path}
    End Function
End Class

Public Class Shortcut
    Public Property Path As String
    Public Property TargetPath As String
    Public Property WorkingDirectory As String
    Public Property Arguments As String

    Public Sub Save()
        Dim folder As String = IO.Path.GetDirectoryName(Path)
        If folder <> "" Then Directory.CreateDirectory(folder)
        File.WriteAllText(Path, "TargetPath=" & TargetPath & vbLf & "WorkingDirectory=" & WorkingDirectory & vbLf & "Arguments=" & Arguments & vbLf)
    End Sub
End Class
