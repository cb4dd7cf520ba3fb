' Third step of an installer wizard: it chooses the install folder, which defaults to C:\BW2, and
' shows whether .NET Framework 4.8 and the x64 Visual C++ runtime are already present by reading
' registry keys. The constructor ticks the prerequisite checkboxes and writes Label3, and Load
' translates the remaining texts when the current culture's language is German. Next hides this
' form and opens Step4Form with the chosen path and its drive's free space. Back closes this form
' and opens Step1Form.
Imports Microsoft.Win32

Public Class Step3Form
    Sub New()
        InitializeComponent()

        TextBox1.Text = "C:\BW2"
        ' Counts the prerequisites found, from 0 to 2. Only 2 selects the "already installed"
        ' message.
        Dim counter As Integer = 0

        If IsDotNetFramework48Installed() = False Then
            NetFrameworkCheckbox.Checked = False
        Else
            counter += 1
            NetFrameworkCheckbox.Checked = True
        End If

        If IsVCRedistx64Installed() = False Then
            VCRedistCheckbox.Checked = False
        Else
            counter += 1
            VCRedistCheckbox.Checked = True
        End If

        ' TwoLetterISOLanguageName reduces any German culture, such as de-DE or de-AT, to "de".
        Dim Sprache As String = System.Globalization.CultureInfo.CurrentCulture.TwoLetterISOLanguageName

        If counter = 2 Then
            If Sprache = "de" Then
                Label3.Text = "Die BW2-Anwendung wird installiert. .NET Framework 4.8 und das Microsoft Visual C++ Redistributable x64 sind bereits auf Ihrem System vorhanden."
            Else
                Label3.Text = ".NET Framework 4.8 and Visual C++ Redistributable x64 are already installed in the system. The BW2 application will be installed."
            End If
        Else
            ' A non-German culture with a prerequisite missing gets no assignment here, so Label3
            ' keeps whatever text it already had.
            If Sprache = "de" Then
                Label3.Text = "Die BW2 Anwendung erfordert das Vorhandensein von .NET Framework 4.8 und der neuesten Microsoft Visual C++ Redistributable x64 auf Ihrem System. Indem Sie mit dem nächsten Schritt fortfahren, bestätigen Sie, dass Sie damit einverstanden sind, dass fehlende Voraussetzungen auf Ihrem System installiert werden."
            End If
        End If

    End Sub

    Private Sub BrowseButton_Click(sender As Object, e As EventArgs) Handles BrowseButton.Click
        Dim openFolderDialog As New FolderBrowserDialog With {
            .Description = "Select a folder"
        }
        Dim result As DialogResult = openFolderDialog.ShowDialog()

        ' Cancelling the dialog leaves the typed or default path unchanged.
        If result = DialogResult.OK Then
            TextBox1.Text = openFolderDialog.SelectedPath
        End If
    End Sub

    Private Sub NextButton_Click(sender As Object, e As EventArgs) Handles NextButton.Click
        Dim FolderPath As String

        ' GetFullPath makes a relative entry absolute before GetPathRoot takes its drive root, so
        ' C:\BW2 gives C:\. Dividing by 1024^3 turns 53687091200 bytes into 50.
        FolderPath = TextBox1.Text
        ' The summary shows the free space of the folder's drive in gigabytes.
        Dim Step4 As New Step4Form(FolderPath, New IO.DriveInfo(IO.Path.GetPathRoot(IO.Path.GetFullPath(FolderPath))).AvailableFreeSpace / 1024 ^ 3)
        Me.Hide()
        Step4.Show()
    End Sub

    Private Sub BackButton_Click(sender As Object, e As EventArgs) Handles BackButton.Click
        Me.Close()
        Dim Step1 As New Step1Form
        Step1.Show()
    End Sub

    Private Sub Step3Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim Sprache As String = System.Globalization.CultureInfo.CurrentCulture.TwoLetterISOLanguageName

        If Sprache = "de" Then
            Me.BackgroundImage = My.Resources.Form3de_lg
            Label1.Text = "Installationsordner auswählen"
            Label2.Text = "Um in diesem Ordner zu installieren, klicken Sie auf ""Weiter"". Um in einem anderen bestehenden Ordner zu installieren, geben Sie diesen Ordner ein oder klicken Sie auf ""Durchsuchen""."
            BrowseButton.Text = "Durchsuchen..."
            NextButton.Text = "Weiter"
            BackButton.Text = "Zurück"
        End If
    End Sub

    Public Shared Function IsDotNetFramework48Installed() As Boolean
        Using netKey As RegistryKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\NET Framework Setup\NDP\v4\Full")

            ' A missing key yields False. A missing Release value converts from Nothing to 0,
            ' which also fails the check.
            If netKey IsNot Nothing AndAlso Convert.ToInt32(netKey.GetValue("Release")) >= 528040 Then
                Return True
            Else
                Return False
            End If
        End Using
    End Function

    Public Shared Function IsVCRedistx64Installed() As Boolean
        Using vcKey As RegistryKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\VisualStudio\14.0\VC\Runtimes\x64")

            ' Only an Installed value of exactly 1 counts. A missing key or value gives False.
            If vcKey IsNot Nothing AndAlso Convert.ToInt32(vcKey.GetValue("Installed")) = 1 Then
                Return True
            Else
                Return False
            End If
        End Using
    End Function

    Private Sub ExitButton_Click(sender As Object, e As EventArgs) Handles ExitButton.Click
        ' Application.Exit ends the message loop, so forms hidden by earlier Next clicks close as
        ' well.
        Application.Exit()
    End Sub
End Class
