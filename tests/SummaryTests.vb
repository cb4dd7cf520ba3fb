Imports System.IO
Imports System.Text.RegularExpressions
Imports CyvoLin

' Job 4: the Pre-Installation Summary, reached by Next on Select Installation folder.
Public Class SummaryTests
    Inherits WizardTest

    ''' <summary>
    ''' The required size is fixed text, while the available space depends on this machine, so it is
    ''' parsed and compared within a margin.
    ''' </summary>
    <Theory>
    <InlineData("en-US", "Required: 3.00GB", "Available: ")>
    <InlineData("de-DE", "Erforderlich: 3.00GB", "Verfügbar: ")>
    Sub Next_shows_the_folder_and_the_free_space_of_its_drive(culture As String, required As String, available As String)
        UseCulture(culture)
        Dim folder = Path.Combine(Home, "BW2")
        Dim folderForm As New Step3Form
        folderForm.Show()
        folderForm.TextBox1.Text = folder
        folderForm.NextButton.PerformClick()

        Dim summary = Showing(Of Step4Form)()
        Assert.False(folderForm.Visible)
        Dim text = summary.RichTextBox1.Text
        Assert.Contains(folder, text)
        Assert.Contains(required, text)
        ' The capture takes the digits, dots and commas before "GB", and Double.Parse reads them
        ' under the culture set above.
        Dim shown = Double.Parse(Regex.Match(text, available & "([0-9.,]+)GB").Groups(1).Value)
        ' Bytes divided by 1024^3; e.g. 5368709120 bytes gives 5.0.
        Dim free = New DriveInfo(Path.GetPathRoot(folder)).AvailableFreeSpace / 1024 ^ 3
        ' The ±0.5 margin absorbs rounding in the shown figure and any change in free space
        ' between the two reads.
        Assert.InRange(shown, free - 0.5, free + 0.5)

        ' Back must hide the summary and leave a visible Step3Form.
        summary.BackButton.PerformClick()
        Assert.False(summary.Visible)
        Assert.NotNull(Showing(Of Step3Form))
    End Sub
End Class
