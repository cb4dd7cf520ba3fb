' Shows a pre-installation summary as one step of a setup wizard. The constructor stores the
' chosen install folder and available disk space, then fills a rich text box with a German or
' English summary, picked from the current UI culture. Next hides this window and opens Step5Form,
' passing only the install folder along. Back closes this window and opens a new Step3Form, and
' Exit ends the whole application.
Imports System.Globalization

Public Class Step4Form

    ''' <summary>
    ''' Read by NextButton_Click and handed to Step5Form.
    ''' </summary>
    Public Property InstallFolder As String
    ''' <summary>
    ''' Stored for later use; the summary text itself is built from the constructor parameter.
    ''' </summary>
    Public Property DiskSpace As Double

    Public Sub New(installFolder As String, diskSpace As Double)
        InitializeComponent()

        Me.InstallFolder = installFolder
        Me.DiskSpace = diskSpace

        ' Matching the two-letter code means every German culture (de-DE, de-AT, de-CH) gets the
        ' German text, and any other culture falls through to English.
        If (CultureInfo.CurrentCulture.TwoLetterISOLanguageName = "de") Then
            BackgroundImage = My.Resources.Form4de_lg
            Label1.Text = "Zusammenfassung der Vor-Installation"
            Label2.Text = "Bitte lesen Sie die folgenden Informationen, bevor Sie fortfahren:"
            NextButton.Text = "Weiter"
            BackButton.Text = "Zurück"
            ' AppendText uses the font set in SelectionFont, so each heading is written bold and
            ' each value regular by switching the font just before every append.
            RichTextBox1.SelectionFont = New Font(RichTextBox1.Font, FontStyle.Bold)
            RichTextBox1.AppendText("Produktname:" & vbCrLf)
            RichTextBox1.SelectionFont = New Font(RichTextBox1.Font, FontStyle.Regular)
            RichTextBox1.AppendText("BW2 Startup" & vbCrLf & vbCrLf)
            RichTextBox1.SelectionFont = New Font(RichTextBox1.Font, FontStyle.Bold)
            RichTextBox1.AppendText("Installationsordner:" & vbCrLf)
            RichTextBox1.SelectionFont = New Font(RichTextBox1.Font, FontStyle.Regular)
            RichTextBox1.AppendText(installFolder & vbCrLf & vbCrLf)
            RichTextBox1.SelectionFont = New Font(RichTextBox1.Font, FontStyle.Bold)
            RichTextBox1.AppendText("Speicherplatzinformationen (für das Installationsziel):" & vbCrLf)
            RichTextBox1.SelectionFont = New Font(RichTextBox1.Font, FontStyle.Regular)
            ' The rounded value is joined by string conversion, so 123.456 shows as "123.46GB" and
            ' 12.5 shows as "12.5GB", with the current culture's decimal separator.
            RichTextBox1.AppendText("Erforderlich: 3.00GB" & vbCrLf & "Verfügbar: " & Math.Round(diskSpace, 2) & "GB" & vbCrLf & vbCrLf)
            RichTextBox1.SelectionFont = New Font(RichTextBox1.Font, FontStyle.Bold)
            RichTextBox1.AppendText("Zusätzlich installierte Software:" & vbCrLf)
            RichTextBox1.SelectionFont = New Font(RichTextBox1.Font, FontStyle.Regular)
            RichTextBox1.AppendText(".NET Framework 4.8 Runtime" & vbCrLf & "Microsoft Visual C++ Redistributable X64")


        Else
            ' Same layout as the German branch, but the background image and the label and button
            ' captions keep their designer values.
            RichTextBox1.SelectionFont = New Font(RichTextBox1.Font, FontStyle.Bold)
            RichTextBox1.AppendText("Product Name:" & vbCrLf)
            RichTextBox1.SelectionFont = New Font(RichTextBox1.Font, FontStyle.Regular)
            RichTextBox1.AppendText("BW2 Startup" & vbCrLf & vbCrLf)
            RichTextBox1.SelectionFont = New Font(RichTextBox1.Font, FontStyle.Bold)
            RichTextBox1.AppendText("Install Folder:" & vbCrLf)
            RichTextBox1.SelectionFont = New Font(RichTextBox1.Font, FontStyle.Regular)
            RichTextBox1.AppendText(installFolder & vbCrLf & vbCrLf)
            RichTextBox1.SelectionFont = New Font(RichTextBox1.Font, FontStyle.Bold)
            RichTextBox1.AppendText("Disk Space Information (for installation target):" & vbCrLf)
            RichTextBox1.SelectionFont = New Font(RichTextBox1.Font, FontStyle.Regular)
            RichTextBox1.AppendText("Required: 3.00GB" & vbCrLf & "Available: " & Math.Round(diskSpace, 2) & "GB" & vbCrLf & vbCrLf)
            RichTextBox1.SelectionFont = New Font(RichTextBox1.Font, FontStyle.Bold)
            RichTextBox1.AppendText("Additionally installed software:" & vbCrLf)
            RichTextBox1.SelectionFont = New Font(RichTextBox1.Font, FontStyle.Regular)
            RichTextBox1.AppendText(".NET Framework 4.8 Runtime" & vbCrLf & "Microsoft Visual C++ Redistributable X64")
        End If


    End Sub

    Private Sub NextButton_Click(sender As Object, e As EventArgs) Handles NextButton.Click
        ' The form is hidden rather than closed before the next step opens.
        Me.Hide()
        Dim step5 As New Step5Form(InstallFolder)
        step5.Show()
    End Sub

    Private Sub BackButton_Click(sender As Object, e As EventArgs) Handles BackButton.Click
        ' The parameterless constructor means nothing from this step is passed back to Step3Form.
        Me.Close()
        Dim step3 As New Step3Form
        step3.Show()
    End Sub

    Private Sub ExitButton_Click(sender As Object, e As EventArgs) Handles ExitButton.Click
        ' Ends the application, closing every open form, hidden earlier steps included.
        Application.Exit()
    End Sub
End Class
