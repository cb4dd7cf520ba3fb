Imports System.IO
Imports System.Net
Imports System.Net.Sockets

' What Installation Progress needs from this machine, laid out as stubs/start.sh does it: copies of
' the stand-in exe, named as the wizard's downloads, served by python3 -m http.server on 127.0.0.1;
' and drive C:, whose "C:\CYRIVO\Temp" in the working folder links to /CYRIVO/Temp.
Public Class DownloadServer
    Implements IDisposable

    Public ReadOnly Address As String
    Private ReadOnly server As Process
    Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), "cyvolin-downloads-" & Path.GetRandomFileName())

    Public Sub New()
        Directory.CreateDirectory(folder)
        For Each name In {"ndp48-web.exe", "VC_redist.x64.exe", "BW2Startup.exe"}
            File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "WindowsStandIns.exe"), Path.Combine(folder, name))
        Next
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        Dim port = CType(listener.LocalEndpoint, IPEndPoint).Port
        listener.Stop()
        server = Process.Start(New ProcessStartInfo("python3", $"-m http.server {port} --bind 127.0.0.1 --directory ""{folder}""") With {.UseShellExecute = False, .RedirectStandardError = True})
        server.BeginErrorReadLine()
        Address = $"http://127.0.0.1:{port}/"
        Dim ready = False
        Do Until ready
            Try
                Using client As New TcpClient("127.0.0.1", port)
                    ready = True
                End Using
            Catch ex As SocketException
                Threading.Thread.Sleep(100)
            End Try
        Loop

        Directory.CreateDirectory("/CYRIVO/Temp")
        Process.Start(New ProcessStartInfo("ln", "-sfn /CYRIVO/Temp ""C:\CYRIVO\Temp""") With {.UseShellExecute = False}).WaitForExit()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        server.Kill()
        Directory.Delete(folder, True)
    End Sub
End Class
