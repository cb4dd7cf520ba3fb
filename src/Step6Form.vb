' Shows the installer's last page: on load it swaps in German background and texts when the
' current UI language is German, otherwise the designer texts stay. Clicking finish can create a
' desktop shortcut to BW2Startup.exe in InstallFolder, can start that program, and then closes the
' application. Both steps read InstallFolder, which the constructor sets.
Imports System.Globalization
Imports System.IO

Public Class Step6Form

    Public Property InstallFolder As String
    Public Sub New(installFolder As String)

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        Me.InstallFolder = installFolder

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

    End Sub

    Private Sub FinishButton_Click(sender As Object, e As EventArgs) Handles FinishButton.Click
        If CheckBox2.Checked Then
            Dim shortcutPath As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Desktop), "BW2.lnk")
            Dim targetPath As String = Path.Combine(InstallFolder, "BW2Startup.exe")
            CreateShortcut(shortcutPath, targetPath)
        End If
        ' The shortcut is created before the launch, and both use the same executable path.
        If CheckBox1.Checked = True Then
            If Directory.Exists(InstallFolder) Then
                ' The started process inherits this working directory. If the folder is missing,
                ' the launch is skipped without any message.
                Directory.SetCurrentDirectory(InstallFolder)
                Process.Start(Path.Combine(InstallFolder, "BW2Startup.exe"))
            End If
        End If

        ' Exit runs whatever the checkboxes are set to.
        Application.Exit()
    End Sub

    Public Sub CreateShortcut(ByVal shortcutPath As String, ByVal targetPath As String)
        ' Creating the WScript.Shell COM object by ProgID makes the following member calls
        ' late-bound.
        Dim shell As Object = CreateObject("WScript.Shell")
        Dim shortcut = shell.CreateShortcut(shortcutPath)
        shortcut.TargetPath = targetPath
        ' For example, a target of C:\BW2\BW2Startup.exe gives a working directory of C:\BW2.
        shortcut.WorkingDirectory = Path.GetDirectoryName(targetPath)
        shortcut.Arguments = "-runas"
        shortcut.Save()
    End Sub

    Private Sub Step6Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim culture As System.Globalization.CultureInfo = System.Globalization.CultureInfo.CurrentCulture
        ' Any German culture, such as de-DE or de-AT, yields "de".
        If culture.TwoLetterISOLanguageName = "de" Then
            BackgroundImage = My.Resources.Form4de_lg
            Label1.Text = "Installation erfolgreich"
            Label2.Text = "Das Setup hat die Installation von BW2 auf Ihrem PC abgeschlossen. Die Anwendung kann durch Ausführen der erstellten ausführbaren Datei gestartet werden. Vergewissern Sie sich, dass Sie Zugang zu Ihrer Portal-URL, Ihrem Benutzernamen und Ihrem Passwort haben, da diese zum Starten des BW2-Portals erforderlich sind." & vbCrLf & vbCrLf & "Klicken Sie auf Fertig stellen, um das Installationsprogramm zu beenden."
            CheckBox1.Text = "BW2 beim Beenden starten."
            CheckBox2.Text = "Desktop-Shortcut erstellen"
            FinishButton.Text = "Beenden"
        End If
    End Sub
End Class
