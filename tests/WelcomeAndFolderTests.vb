Imports CyvoLin

' Jobs 1 and 2: Welcome and Select Installation folder.
Public Class WelcomeAndFolderTests
    Inherits WizardTest

    ''' <summary>
    ''' Each row pairs a culture with the welcome title, folder-step title and Back caption that the
    ''' forms must show in it.
    ''' </summary>
    <Theory>
    <InlineData("en-US", "Welcome to the BW2 - Setup Wizard", "Select Installation folder", "Back")>
    <InlineData("de-CH", "Willkommen beim BW2 - Setup Wizard", "Installationsordner auswählen", "Zurück")>
    Sub Next_opens_the_folder_step_whose_Back_shows_a_new_welcome(culture As String, welcome As String, folder As String, back As String)
        UseCulture(culture)
        Dim welcomeForm As New Step1Form
        welcomeForm.Show()
        Assert.Equal(welcome, welcomeForm.Label1.Text)

        welcomeForm.NextButton.PerformClick()
        Dim folderForm = Showing(Of Step3Form)()
        Assert.False(welcomeForm.Visible)
        Assert.Equal(folder, folderForm.Label1.Text)
        ' The default folder is the same Windows path whatever the culture.
        Assert.Equal("C:\BW2", folderForm.TextBox1.Text)

        Assert.Equal(back, folderForm.BackButton.Text)
        folderForm.BackButton.PerformClick()
        Assert.False(folderForm.Visible)
        Dim newWelcome = Showing(Of Step1Form)()
        Assert.NotNull(newWelcome)
        ' Back does not bring back the hidden welcome form; it shows a new Step1Form.
        Assert.NotSame(welcomeForm, newWelcome)
    End Sub

    <Fact>
    Sub Exit_ends_the_program()
        ' Exit must end the message loop that Application.Run started, so the form's thread
        ' finishes within 30 s.
        Assert.True(RunsToTheEnd(Function() New Step1Form, Sub(welcomeForm) welcomeForm.ExitButton.PerformClick()))
    End Sub

    <Theory, InlineData(True), InlineData(False)>
    Sub Browse_takes_the_chosen_folder_and_Cancel_keeps_the_text(choose As Boolean)
        Dim folderForm As New Step3Form
        folderForm.Show()
        folderForm.TextBox1.Text = "/opt/BW2"
        ' Answers the folder dialog once it shows: OK on its first folder (the desktop), or Cancel.
        Dim answer As New Timer With {.Interval = 100, .Enabled = True}
        ' BrowseButton's PerformClick blocks inside the dialog's modal loop, so this timer,
        ' ticking in that loop on this thread, is what answers the dialog.
        AddHandler answer.Tick, Sub()
                                    ' Until the dialog opens, dialog is Nothing, and so is tree
                                    ' through the ?. operator.
                                    Dim dialog = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Modal)
                                    Dim tree = dialog?.Controls.OfType(Of TreeView)().First()
                                    ' Waits for the tree to fill; before that there is no node to
                                    ' choose.
                                    If tree Is Nothing OrElse tree.Nodes.Count = 0 Then Return
                                    ' Stopped before answering, so no further tick acts while the
                                    ' dialog closes.
                                    answer.Stop()
                                    If choose Then
                                        ' Nodes(0) is the desktop folder, which the assertion
                                        ' below expects.
                                        tree.SelectedNode = tree.Nodes(0)
                                        CType(dialog.AcceptButton, Button).PerformClick()
                                    Else
                                        CType(dialog.CancelButton, Button).PerformClick()
                                    End If
                                End Sub
        folderForm.BrowseButton.PerformClick()
        ' PerformClick returns only after the dialog has closed, so the timer has done its work by
        ' now.
        answer.Dispose()
        ' Cancel must leave the text set before Browse unchanged.
        Assert.Equal(If(choose, Environment.GetFolderPath(Environment.SpecialFolder.Desktop), "/opt/BW2"), folderForm.TextBox1.Text)
    End Sub
End Class
