Imports System.Globalization
Imports System.IO
Imports System.Threading
Imports Microsoft.Win32

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Base of the tests: they drive the forms as the program joins them, in a home folder of their own,
' under the culture that a test asks for; what a test leaves open is closed after it.
Public MustInherit Class WizardTest
    Implements IDisposable

    ' One path for all tests, since Mono's folder dialog keeps the first desktop folder it sees.
    Protected Shared ReadOnly Home As String = Path.Combine(Path.GetTempPath(), "cyvolin-tests")
    Private ReadOnly culture As CultureInfo = Thread.CurrentThread.CurrentCulture
    Private ReadOnly workingFolder As String = Directory.GetCurrentDirectory()

    Protected Sub New()
        ' Mono posts every continuation to the thread that made the first of these: the tests' thread.
        SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext)
        Directory.CreateDirectory(Path.Combine(Home, "Desktop"))
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Path.Combine(Home, ".config"))
        Environment.SetEnvironmentVariable("XDG_DESKTOP_DIR", Path.Combine(Home, "Desktop"))
    End Sub

    Protected Shared Sub UseCulture(name As String)
        Thread.CurrentThread.CurrentCulture = New CultureInfo(name)
    End Sub

    ' Pumps the forms' messages, as the program's message loop does, until the condition holds.
    Protected Shared Function WaitFor(condition As Func(Of Boolean)) As Boolean
        Dim clock = Stopwatch.StartNew()
        Do Until condition()
            If clock.Elapsed.TotalSeconds > 60 Then Return False
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
        Return True
    End Function

    ' Runs the form as the program runs its main form, in a message loop on a thread of its own, and
    ' takes the step once the form shows; True when the program then ends within 30 s.
    Protected Shared Function RunsToTheEnd(Of T As Form)(create As Func(Of T), stepOnShown As Action(Of T)) As Boolean
        Dim ui As New Thread(Sub()
                                 Dim form = create()
                                 AddHandler form.Shown, Sub() stepOnShown(form)
                                 Application.Run(form)
                             End Sub) With {.IsBackground = True}
        ui.Start()
        Return ui.Join(TimeSpan.FromSeconds(30))
    End Function

    Protected Shared Function Showing(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(f) f.Visible)
    End Function

    ' Sets the registry values that the prerequisite checks read; Nothing removes the key.
    Protected Shared Sub SetPrerequisites(release As Object, installed As Object)
        SetValue("SOFTWARE\Microsoft\NET Framework Setup\NDP\v4\Full", "Release", release)
        SetValue("SOFTWARE\Microsoft\VisualStudio\14.0\VC\Runtimes\x64", "Installed", installed)
    End Sub

    Private Shared Sub SetValue(key As String, name As String, value As Object)
        Registry.LocalMachine.DeleteSubKeyTree(key, False)
        If value IsNot Nothing Then
            Using created = Registry.LocalMachine.CreateSubKey(key)
                created.SetValue(name, value)
            End Using
        End If
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each open In Application.OpenForms.Cast(Of Form)().ToList()
            open.Dispose()
        Next
        Thread.CurrentThread.CurrentCulture = culture
        Directory.SetCurrentDirectory(workingFolder)
        Directory.Delete(Home, True)
    End Sub
End Class
