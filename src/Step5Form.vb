Imports System.Globalization
Imports System.IO
Imports System.Net.Http
Imports Microsoft.Win32
''' <summary>
''' Installation step that runs its work once the form is shown: it ensures the install folder
''' exists, downloads and runs any missing runtime installers alongside the download of the startup
''' executable, then creates a Start Menu shortcut and hands off to the next step form.
''' </summary>
Public Class Step5Form
    Public Property InstallFolder As String
    Private Property SourceFilePath As String
    Private DotNetInstallerPath As String = Path.Combine(Application.StartupPath, "Resources\ndp48-web.exe")
    Private VcRedistInstallerPath As String = Path.Combine(Application.StartupPath, "Resources\VC_redist.x64.exe")
    Private WithEvents DotNetProcess As Process
    Private WithEvents VcRedistProcess As Process
    Private DotNetProgress As Integer = 0
    Private VcRedistProgress As Integer = 0

    ''' <summary>
    ''' The install folder is read only by the Shown handler, so it must be set here before the form
    ''' is displayed.
    ''' </summary>
    Public Sub New(ByVal installFolder As String)
        ' This call is required by the designer.
        InitializeComponent()
        Me.InstallFolder = installFolder
        ' Add any initialization after the InitializeComponent() call.
    End Sub

    ''' <summary>
    ''' Uses late-bound WScript.Shell through COM, and Save writes the .lnk file. Every launch
    ''' through this shortcut passes "-runas" to the target.
    ''' </summary>
    Public Sub CreateShortcut(ByVal shortcutPath As String, ByVal targetPath As String)
        Dim shell As Object = CreateObject("WScript.Shell")
        Dim shortcut As Object = shell.CreateShortcut(shortcutPath)
        shortcut.TargetPath = targetPath
        shortcut.WorkingDirectory = Path.GetDirectoryName(targetPath)
        shortcut.Arguments = "-runas"
        shortcut.Save()
    End Sub
    ''' <summary>
    ''' A missing key returns False. A missing Release value converts to 0, which is below the
    ''' threshold, so it also returns False. For example, a Release value of 528049 is at or above
    ''' 528040 and returns True.
    ''' </summary>
    Public Shared Function IsDotNetFramework48Installed() As Boolean
        Using ndpKey As RegistryKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\NET Framework Setup\NDP\v4\Full")
            If ndpKey IsNot Nothing Then
                Dim releaseKey As Integer = Convert.ToInt32(ndpKey.GetValue("Release"))
                If releaseKey >= 528040 Then
                    Return True
                End If
            End If
        End Using

        Return False
    End Function
    ''' <summary>
    ''' Only an Installed value of exactly 1 counts. A missing key, a missing value (converted to 0)
    ''' or any other number returns False.
    ''' </summary>
    Public Shared Function IsVCRedistx64Installed() As Boolean
        Using regKey As RegistryKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\VisualStudio\14.0\VC\Runtimes\x64")
            If regKey IsNot Nothing Then
                Dim installedValue As Integer = Convert.ToInt32(regKey.GetValue("Installed"))
                If installedValue = 1 Then
                    Return True
                End If
            End If
        End Using

        Return False
    End Function
    Private Sub Step5Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Only the German two-letter culture swaps in the localized image and texts. Every other
        ' culture keeps the designer defaults.
        If (CultureInfo.CurrentCulture.TwoLetterISOLanguageName = "de") Then
            Me.BackgroundImage = My.Resources.Form3de_lg
            Label1.Text = "Forschritte bei der Installation"
            Label2.Text = "Kopieren der notwendigen Dateien..."
            Label3.Text = "Wussten Sie, dass CYRIVO die fortschrittlichste Business Software Plattform der Welt ist? Mit CYRIVO können Sie neue Unternehmenssoftware erstellen und bestehende Anwendungen modernisieren, um bestehende Benutzer zu begeistern und neue Kunden zu gewinnen. "

        End If
    End Sub

    ''' <summary>
    ''' Despite its name, this handler is wired to ExitButton and ends the whole application.
    ''' </summary>
    Private Sub FinishButton_Click(sender As Object, e As EventArgs) Handles ExitButton.Click
        Application.Exit()
    End Sub
    ''' <summary>
    ''' Because this is an Async Sub, exceptions are caught here. Any failure in folder creation, a
    ''' download or an installer launch shows a message box, and the form stays open without moving
    ''' to the next step.
    ''' </summary>
    Private Async Sub Step5Form_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Try
            If Not Directory.Exists(InstallFolder) Then
                Directory.CreateDirectory(InstallFolder)
            End If

            ' Each task starts running when it is created. They run concurrently and are only
            ' awaited together at WhenAll, so both installers may overlap with the executable
            ' download.
            Dim downloadTasks As New List(Of Task)

            If Not IsDotNetFramework48Installed() Then

                Dim downloadUrl As String = My.Settings.DotNetFrameworkDownloadUrl
                Dim folderPath As String = "C:\CYRIVO\Temp"
                Dim fileName As String = "ndp48-web.exe"

                If Not Directory.Exists(folderPath) Then
                    Directory.CreateDirectory(folderPath)
                End If

                downloadTasks.Add(DownloadAsyncAndInstall(downloadUrl, Path.Combine(folderPath, fileName)))

                ' The bar reaches 25 whether or not a download was started. It marks that the
                ' check was done, not that work finished.
                ProgressBar1.Value = 25
            Else
                ProgressBar1.Value = 25
            End If

            If Not IsVCRedistx64Installed() Then
                Dim downloadUrl As String = My.Settings.VCRedistDownloadUrl
                Dim folderPath As String = "C:\CYRIVO\Temp"
                Dim fileName As String = "VC_redist.x64.exe"

                If Not Directory.Exists(folderPath) Then
                    Directory.CreateDirectory(folderPath)
                End If

                downloadTasks.Add(DownloadAsyncAndInstall(downloadUrl, Path.Combine(folderPath, fileName)))

                ' This also reaches 50 in both branches, while the actual downloads and installs
                ' are still running.
                ProgressBar1.Value = 50
            Else
                ProgressBar1.Value = 50
            End If
            'Copy BW2Startup.exe to the installation folder
            downloadTasks.Add(DownloadFileAsync(My.Settings.BW2StartupDownloadUrl, Path.Combine(InstallFolder, "BW2Startup.exe")))
            ' The await waits for every task and then rethrows the first failure. In that case the
            ' shortcut and the next step are skipped.
            Await Task.WhenAll(downloadTasks)
            ProgressBar1.Value = 100

            Const shortcutName As String = "CYRIVO.lnk"
            ' This targets the per-user Start Menu Programs folder under roaming AppData.
            Dim shortcutPath As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Microsoft\Windows\Start Menu\Programs\" & shortcutName)

            Dim targetPath As String = Path.Combine(InstallFolder, "BW2Startup.exe")

            CreateShortcut(shortcutPath, targetPath)

            Me.Hide()
            Dim step6 As New Step6Form(InstallFolder)
            step6.Show()

        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try


    End Sub

    ''' <summary>
    ''' The download completes before the installer is launched. Task.Run keeps the blocking
    ''' WaitForExit off the UI thread, so the returned task ends only when the installer process
    ''' exits.
    ''' </summary>
    Private Async Function DownloadAsyncAndInstall(ByVal downloadUrl As String, ByVal destinationPath As String) As Task
        Await DownloadFileAsync(downloadUrl, destinationPath)

        Await Task.Run(Sub()
                           Dim startInfo As New ProcessStartInfo()
                           startInfo.FileName = destinationPath
                           Using process As Process = Process.Start(startInfo)
                               process.WaitForExit()
                           End Using
                       End Sub)

    End Function

    ''' <summary>
    ''' A non-success status throws with the URL and status code before File.Create runs, so no file
    ''' is written. A successful response overwrites any existing file at the path.
    ''' </summary>
    Private Async Function DownloadFileAsync(ByVal url As String, ByVal destinationPath As String) As Task
        Using client As New HttpClient()

            Dim response As HttpResponseMessage = Await client.GetAsync(url)

            If response.IsSuccessStatusCode Then

                Using fileStream As FileStream = File.Create(destinationPath)

                    ' By default GetAsync has already read the whole body, so this copies buffered
                    ' content to disk.
                    Await response.Content.CopyToAsync(fileStream)

                End Using
            Else
                Throw New Exception($"Failed to download file from {url}. Status code: {response.StatusCode}")
            End If
        End Using
    End Function
End Class
