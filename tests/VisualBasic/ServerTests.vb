Imports System.IO
Imports StandIn

' RunScript against the stand-in server (stubs/StandIn), hosted in this process: the TB and access
' services on ports of their own, the membership service on RunScript's configured port.
Public Class ServerTests

    Private Const TBService As String = "http://127.0.0.1:8741/TBService"
    Private Const Access As String = "http://127.0.0.1:8742/TBAccess"

    ' Starts the stand-in with an input file of the given number of lines, runs RunScript with each argument
    ' line ({0}: the site's script ID) as a user would (README), calls whileRunning with each started RunScript
    ' and returns the exit codes; event log in logDir.
    Private Shared Function Run(ByVal logDir As String, ByVal lines As Integer, ByVal whileRunning As Action(Of Diagnostics.Process), ParamArray argLines() As String) As Integer()
        Directory.CreateDirectory(logDir)
        Dim input As String = Path.Combine(logDir, "input.txt")
        File.WriteAllLines(input, Enumerable.Range(1, lines).Select(Function(i) CStr(i)))
        Dim hosts As IDisposable() = RunScriptSite.Start(input, TBService, Access)
        Try
            Return argLines.Select(Function(args) RunScript(logDir, String.Format(args, RunScriptSite.ScriptId), whileRunning)).ToArray()
        Finally
            For Each host As IDisposable In hosts.Where(Function(h) h IsNot Nothing)
                host.Dispose()
            Next
        End Try
    End Function

    Private Shared Function RunScript(ByVal logDir As String, ByVal args As String, ByVal whileRunning As Action(Of Diagnostics.Process)) As Integer
        Dim exe As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "RunScript.exe")
        Dim psi As New Diagnostics.ProcessStartInfo("mono", """" & exe & """ " & args)
        psi.UseShellExecute = False
        psi.EnvironmentVariables("LANG") = "C.UTF-8"
        psi.EnvironmentVariables("MONO_IOMAP") = "all"
        psi.EnvironmentVariables("MONO_EVENTLOG_TYPE") = "local:" & logDir
        psi.RedirectStandardOutput = True
        psi.RedirectStandardError = True
        Using p As Diagnostics.Process = Diagnostics.Process.Start(psi)
            Dim output = p.StandardOutput.ReadToEndAsync()
            Dim errors = p.StandardError.ReadToEndAsync()
            If whileRunning IsNot Nothing Then whileRunning(p)
            If Not p.WaitForExit(60000) Then p.Kill()
            Assert.True(p.HasExited AndAlso p.WaitForExit(5000), output.Result & errors.Result)
            Return p.ExitCode
        End Using
    End Function

    ' The stand-in's only run of the site: finished, with the script's count in its log and in the site's stored table.
    Private Shared Sub AssertRunDone()
        Dim stored As Store.Run = Assert.Single(Store.Runs.Where(Function(r) r.SiteId = RunScriptSite.SiteId))
        Dim row As RTInfo.RUNINFORow = stored.Info.RUNINFO.FindByID(stored.RunId)
        Assert.Equal(TBGlobals.RuntimeStatus.Done, row.RunStatus)
        Dim log As String = Text.Encoding.UTF8.GetString(row.Log().DATAVALUE)
        Assert.Contains("3 lines", log)
        Assert.Contains("Script finished successfully", log)
        Dim counts As New DataSet()
        Store.Sites(RunScriptSite.SiteId).TBUserTable(RTScript.CRuntimeLineCount.CountTableName).GetData(counts)
        Assert.Equal(3, CInt(Assert.Single(counts.Tables(0).Rows.Cast(Of DataRow)())("Lines")))
    End Sub

    <Fact>
    Public Sub ServiceModeRunsTheScriptByLinkAndFailsOnUnknownScript()
        Dim logDir As String = Path.Combine(Path.GetTempPath(), "ServerTests" & Guid.NewGuid().ToString("N"))
        Try
            Dim codes As Integer() = Run(logDir, 3, Nothing,
                "/SITEID:2 /LINK:LineCount /USER:runner /SVC:" & TBService,
                "/M:S /SITEID:2 /SCRIPTID:1 /USER:runner /SVC:" & TBService)
            Assert.Equal(0, codes(0))
            AssertRunDone()
            Assert.NotEqual(0, codes(1))
            Dim entries = Directory.GetFiles(logDir, "*.log", SearchOption.AllDirectories).Select(Function(f) File.ReadAllText(f))
            Assert.Contains(entries, Function(t) t.Contains("Source: TBWinRuntime") AndAlso t.Contains("EntryType: 1"))
        Finally
            If Directory.Exists(logDir) Then Directory.Delete(logDir, True)
        End Try
    End Sub

    <Fact>
    Public Sub HostModeRunsTheScriptThroughAccessAndMembershipServices()
        Dim logDir As String = Path.Combine(Path.GetTempPath(), "ServerTests" & Guid.NewGuid().ToString("N"))
        Try
            Assert.Equal(0, Run(logDir, 3, Nothing, "/M:S /SITEID:2 /SCRIPTID:{0} /USER:runner /USEHOST /HOST:" & Access)(0))
            AssertRunDone()
        Finally
            If Directory.Exists(logDir) Then Directory.Delete(logDir, True)
        End Try
    End Sub

    ' Window mode: while the script counts the lines of a long file (its run stored as Running), the window is on screen.
    <Fact>
    Public Sub WindowModeShowsTheWindowWhileTheScriptRuns()
        Dim logDir As String = Path.Combine(Path.GetTempPath(), "ServerTests" & Guid.NewGuid().ToString("N"))
        Dim shown As Boolean = False
        Dim watch As Action(Of Diagnostics.Process) =
            Sub(p)
                For i As Integer = 1 To 600
                    If shown OrElse p.WaitForExit(100) Then Exit For
                    SyncLock Store.Lock
                        If Not Store.Runs.Any(Function(r) r.Info.RUNINFO.FindByID(r.RunId).RunStatus = TBGlobals.RuntimeStatus.Running) Then Continue For
                    End SyncLock
                    Dim psi As New Diagnostics.ProcessStartInfo("xwininfo", "-name RunScript") With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}
                    Using x As Diagnostics.Process = Diagnostics.Process.Start(psi)
                        shown = x.StandardOutput.ReadToEnd().Contains("IsViewable")
                    End Using
                Next
            End Sub
        Try
            Assert.Equal(0, Run(logDir, 1000000, watch, "/NOSPLASH /SITEID:2 /LINK:LineCount /USER:runner /SVC:" & TBService)(0))
            Assert.True(shown)
        Finally
            If Directory.Exists(logDir) Then Directory.Delete(logDir, True)
        End Try
    End Sub

End Class
