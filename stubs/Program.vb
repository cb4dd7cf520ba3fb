' Stand-in for the programs that the wizard downloads. Copies of this exe, served as ndp48-web.exe,
' VC_redist.x64.exe and BW2Startup.exe, act by their own file name: the two prerequisite installers
' set the registry value that the wizard checks; BW2Startup.exe logs how it was started.
Imports System.IO
Imports Microsoft.Win32

Module Program
    Sub Main(args As String())
        Select Case Path.GetFileName(Reflection.Assembly.GetEntryAssembly().Location).ToLowerInvariant()
            Case "ndp48-web.exe"
                Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\NET Framework Setup\NDP\v4\Full", "Release", 528040)
            Case "vc_redist.x64.exe"
                Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\VisualStudio\14.0\VC\Runtimes\x64", "Installed", 1)
            Case "bw2startup.exe"
                Dim folder As String = Directory.GetCurrentDirectory()
                File.AppendAllText(Path.Combine(folder, "BW2Startup.log"), folder & " " & String.Join(" ", args) & vbLf)
        End Select
    End Sub
End Module
