' First wizard screen: when the current culture's language is German it swaps in a German
' background and German texts, otherwise it keeps the designer's defaults. Next hides it and opens
' Step3Form, and Exit ends the application.
Imports System.Globalization

Public Class Step1Form

    Private Sub Step1Form_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' Only the two-letter language code is compared, so any German region, such as de-DE or
        ' de-AT, qualifies.
        If CultureInfo.CurrentCulture.TwoLetterISOLanguageName = "de" Then
            BackgroundImage = My.Resources.Resources.Form1de_lg
            Me.Label1.Text = "Willkommen beim BW2 - Setup Wizard"
            Me.Label2.Text = "Dieses Installationsprogramm führt Sie durch den Installationsprozess der BW2-Software."
            Me.NextButton.Text = "Weiter"
            Me.ExitButton.Text = "Beenden"
        End If
    End Sub

    Private Sub NextButton_Click(sender As Object, e As EventArgs) Handles NextButton.Click
        Dim f As New Step3Form
        ' The form is hidden rather than closed, so this instance stays alive behind the next
        ' step.
        Me.Hide()
        f.Show()
    End Sub

    Private Sub ExitButton_Click(sender As Object, e As EventArgs) Handles ExitButton.Click
        Application.Exit()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs)

        Process.Start(New ProcessStartInfo With {.FileName = "https://www.vendor.example", .UseShellExecute = True})
    End Sub

    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles Label1.Click

    End Sub
End Class
