Imports System.IO

Public Class RunScriptTests

    ' Starts the built RunScript.exe under Mono, as the README does, and returns its exit code.
    Private Shared Function RunScript(ByVal logDir As String, ByVal args As String) As Integer
        Dim exe As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "RunScript.exe")
        Dim psi As New Diagnostics.ProcessStartInfo("mono", """" & exe & """ " & args)
        psi.UseShellExecute = False
        psi.EnvironmentVariables("LANG") = "C.UTF-8"
        psi.EnvironmentVariables("MONO_IOMAP") = "all"
        psi.EnvironmentVariables("MONO_EVENTLOG_TYPE") = "local:" & logDir
        Using p As Diagnostics.Process = Diagnostics.Process.Start(psi)
            Assert.True(p.WaitForExit(120000))
            Return p.ExitCode
        End Using
    End Function

    <Fact>
    Public Sub SilentRunWithoutUserEndsWithErrorInEventLog()
        Dim logDir As String = Path.Combine(Path.GetTempPath(), "RunScriptTests" & Guid.NewGuid().ToString("N"))
        Try
            Assert.NotEqual(0, RunScript(logDir, "/M:S /SITEID:1 /SCRIPTID:1"))
            Dim entries = Directory.GetFiles(logDir, "*.log", SearchOption.AllDirectories).Select(Function(f) File.ReadAllText(f))
            Assert.Contains(entries, Function(t) t.Contains("Source: TBWinRuntime") AndAlso t.Contains("EntryType: 1"))
        Finally
            If Directory.Exists(logDir) Then Directory.Delete(logDir, True)
        End Try
    End Sub

End Class
