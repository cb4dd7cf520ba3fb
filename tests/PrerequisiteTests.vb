Imports CyvoLin

' Job 3: the prerequisite check of Select Installation folder, read from (Mono's) registry.
Public Class PrerequisiteTests
    Inherits WizardTest

    ''' <summary>
    ''' The rows set the .NET boundary between 528039 and 528040, so that 533320 also counts, while
    ''' only 1 counts for the Visual C++ value; Nothing removes both keys.
    ''' </summary>
    <Theory>
    <InlineData(Nothing, Nothing, False, False)>
    <InlineData(528039, 1, False, True)>
    <InlineData(528040, 2, True, False)>
    <InlineData(533320, 1, True, True)>
    Sub Check_boxes_and_text_show_what_the_registry_holds(release As Object, installed As Object, netFramework As Boolean, vcRedist As Boolean)
        SetPrerequisites(release, installed)
        ' Each row runs under two cultures because Label3's text depends on the current culture.
        For Each culture In {"en-US", "de-AT"}
            UseCulture(culture)
            Using folderForm As New Step3Form
                Assert.Equal(netFramework, folderForm.NetFrameworkCheckbox.Checked)
                Assert.Equal(vcRedist, folderForm.VCRedistCheckbox.Checked)
                ' In every row the .NET box is read-only, whatever the registry holds.
                Assert.False(folderForm.NetFrameworkCheckbox.Enabled)
                ' Only both present gives the "already installed" text; either one missing gives
                ' the requirement text, matched by its start only.
                Dim expected = If(netFramework AndAlso vcRedist,
                                  If(culture = "en-US", ".NET Framework 4.8 and Visual C++ Redistributable x64 are already installed", "Die BW2-Anwendung wird installiert."),
                                  If(culture = "en-US", "The BW2 application requires .NET Framework 4.8", "Die BW2 Anwendung erfordert"))
                Assert.StartsWith(expected, folderForm.Label3.Text)
            End Using
        Next
    End Sub
End Class
