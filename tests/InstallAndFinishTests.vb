Imports System.IO
Imports System.Reflection
Imports System.Threading
Imports CyvoLin

' Job 5: Installation Progress, with its downloads served from this machine.
Public Class InstallTests
    Inherits WizardTest
    Implements IClassFixture(Of DownloadServer)

    ''' <summary>
    ''' Shared by every test of this class: xUnit builds the fixture once and disposes it after the
    ''' class's last test, so the files it serves and its python3 process outlive each single test.
    ''' </summary>
    Private ReadOnly server As DownloadServer

    ''' <summary>
    ''' Points the three download settings at the local server before every test. They live on the
    ''' program's shared default settings, so they stay set for later tests, and a test may override
    ''' one of them, as the error test does.
    ''' </summary>
    Public Sub New(server As DownloadServer)
        Me.server = server
        Dim settings = Global.CyvoLin.My.MySettings.Default
        settings("DotNetFrameworkDownloadUrl") = server.Address & "ndp48-web.exe"
        settings("VCRedistDownloadUrl") = server.Address & "VC_redist.x64.exe"
        settings("BW2StartupDownloadUrl") = server.Address & "BW2Startup.exe"
    End Sub

    ''' <summary>
    ''' Runs once with both registry values missing and once with both present, so both paths of the
    ''' progress step are taken: fetch and run the installers, or skip them.
    ''' </summary>
    <Theory, InlineData(False), InlineData(True)>
    Sub Install_gets_what_is_missing_and_opens_Installation_Successful(prerequisitesPresent As Boolean)
        ' With prerequisitesPresent False both keys are removed, and only running the downloaded
        ' copies, which set the values by their file names, can make the checks below pass.
        SetPrerequisites(If(prerequisitesPresent, CObj(528040), Nothing), If(prerequisitesPresent, CObj(1), Nothing))
        ' The folder is shared between runs, so old installers are removed here; otherwise the
        ' File.Exists checks could see a file from an earlier test.
        For Each installer In Directory.GetFiles("/CYRIVO/Temp")
            File.Delete(installer)
        Next
        Dim folder = Path.Combine(Home, "BW2")
        ' Starts at the summary step so that Next leads straight into the progress step under
        ' test.
        Dim summary As New Step4Form(folder, 0)
        summary.Show()
        summary.NextButton.PerformClick()

        ' WaitFor pumps messages while the downloads and installers run, for up to 60 s.
        Assert.True(WaitFor(Function() Showing(Of Step6Form)() IsNot Nothing))
        Assert.Equal(folder, Showing(Of Step6Form)().InstallFolder)
        Assert.Null(Showing(Of Step5Form)())
        ' NotEqual turns the flag around: an installer file must exist only when the prerequisites
        ' were missing, e.g. True expects no ndp48-web.exe.
        Assert.NotEqual(prerequisitesPresent, File.Exists("/CYRIVO/Temp/ndp48-web.exe"))
        Assert.NotEqual(prerequisitesPresent, File.Exists("/CYRIVO/Temp/VC_redist.x64.exe"))
        Assert.True(Step3Form.IsDotNetFramework48Installed())
        Assert.True(Step3Form.IsVCRedistx64Installed())
        Assert.True(File.Exists(Path.Combine(folder, "BW2Startup.exe")))
        ' On Linux, Path.Combine keeps the backslashes, so the shortcut is one file named with
        ' them, under the .config folder that XDG_CONFIG_HOME points to.
        Dim startMenu = Path.Combine(Home, ".config", "Microsoft\Windows\Start Menu\Programs\CYRIVO.lnk")
        ' Exactly the three LF-ended lines that Shortcut.Save writes, with the target joined to
        ' the folder by "/" and -runas as its arguments.
        Assert.Equal($"TargetPath={folder}/BW2Startup.exe{vbLf}WorkingDirectory={folder}{vbLf}Arguments=-runas{vbLf}", File.ReadAllText(startMenu))
    End Sub

    <Fact>
    Sub A_download_answered_with_an_error_shows_a_message_with_the_address_and_the_status_code()
        SetPrerequisites(528040, 1)
        ' The served folder has no "missing" subfolder, so the server answers 404, which the
        ' message names NotFound.
        Dim address = server.Address & "missing/BW2Startup.exe"
        Global.CyvoLin.My.MySettings.Default("BW2StartupDownloadUrl") = address
        Dim progress As New Step5Form(Path.Combine(Home, "BW2"))
        ' The message box runs a loop of its own on this thread; this timer ticks in it, reads the
        ' message (Mono's message box keeps it in msgbox_text) and closes the box.
        Dim message As String = Nothing
        ' A Windows Forms timer, so its Tick runs on this thread inside the message box's own
        ' loop, which would block any other wait.
        Dim watch As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler watch.Tick, Sub()
                                   ' Matched by type name; until the box opens the handler returns
                                   ' and the timer keeps ticking.
                                   Dim box = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.GetType().Name = "MessageBoxForm")
                                   If box Is Nothing Then Return
                                   ' Reads a non-public field by reflection, so this depends on
                                   ' Mono's field name.
                                   message = CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box))
                                   box.Close()
                               End Sub
        watch.Start()
        progress.Show()

        Assert.True(WaitFor(Function() message IsNot Nothing))
        ' Disposing stops further ticks from closing boxes in later tests.
        watch.Dispose()
        Assert.Equal($"Failed to download file from {address}. Status code: NotFound", message)
        ' After a failed download the wizard neither moves on nor closes the progress step.
        Assert.Null(Showing(Of Step6Form)())
        Assert.Same(progress, Showing(Of Step5Form)())
    End Sub
End Class

' Job 6: Finish on Installation Successful.
Public Class FinishTests
    Inherits WizardTest

    ''' <summary>
    ''' Rows: shortcut only, start only, and both ticked with no installed folder, where starting
    ''' the missing BW2Startup.exe must still let the program end.
    ''' </summary>
    <Theory>
    <InlineData(True, False, True)>
    <InlineData(False, True, True)>
    <InlineData(True, True, False)>
    Sub Finish_makes_the_desktop_shortcut_and_starts_BW2_as_ticked(desktopShortcut As Boolean, startBW2 As Boolean, folderPresent As Boolean)
        Dim folder = Path.Combine(Home, "BW2")
        If folderPresent Then
            Directory.CreateDirectory(folder)
            ' The copy acts as BW2Startup.exe by its file name and appends a line to
            ' BW2Startup.log in its working folder.
            File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "WindowsStandIns.exe"), Path.Combine(folder, "BW2Startup.exe"))
        End If
        ' Finish must end the program; RunsToTheEnd runs the form in its own message loop, takes
        ' the step once it shows and returns False if that loop outlasts 30 s.
        Assert.True(RunsToTheEnd(Function() New Step6Form(folder), Sub(finish)
                                                                       finish.CheckBox2.Checked = desktopShortcut
                                                                       finish.CheckBox1.Checked = startBW2
                                                                       finish.FinishButton.PerformClick()
                                                                   End Sub))

        Dim shortcut = Path.Combine(Home, "Desktop", "BW2.lnk")
        Assert.Equal(desktopShortcut, File.Exists(shortcut))
        If desktopShortcut Then Assert.StartsWith($"TargetPath={folder}/BW2Startup.exe{vbLf}", File.ReadAllText(shortcut))
        Dim log = Path.Combine(folder, "BW2Startup.log")
        If startBW2 AndAlso folderPresent Then
            ' The started process writes on its own, so this waits until the line ends with LF,
            ' not just until the file exists.
            Assert.True(WaitFor(Function() File.Exists(log) AndAlso File.ReadAllText(log).EndsWith(vbLf)))
            ' The line is working folder, a space, then the arguments joined by spaces; folder & "
            ' " alone means it started in the folder with no arguments.
            Assert.Equal(folder & " " & vbLf, File.ReadAllText(log))
        Else
            ' No event marks a start that never comes, so a fixed 3 s gives a wrongly started
            ' process time to write its log.
            Thread.Sleep(3000)
            Assert.False(File.Exists(log))
        End If
    End Sub
End Class
