Imports PELVORIO
Imports PELVORIO.TBGlobals

Public Class frmMain

    ''' <summary>
    ''' Set by "/M:S" or "/M:SILENT", or forced by membership in the "TBRunUsers" role. When True,
    ''' the window is never shown, progress handlers are not attached, no message box appears and
    ''' window settings are not saved on exit.
    ''' </summary>
    Private m_SilentMode As Boolean = False
    ''' <summary>
    ''' Taken from "/SVC:"; otherwise filled from the default endpoint in direct mode, or
    ''' overwritten by the membership site info in host mode. In direct mode it is the first
    ''' constructor argument of the script.
    ''' </summary>
    Private m_TBSvcAddress As String = Nothing
    Private m_HostAddress As String = Nothing
    Private m_DBInstance As String = Nothing
    Private m_UserId As Guid = Guid.Empty
    Private m_UserName As String = Nothing
    ''' <summary>
    ''' Set only in host mode, from the membership site info. It is passed to NewProcess and, as an
    ''' Integer, to the script constructor.
    ''' </summary>
    Private m_SizingMethod As TBGlobals.SizingMethods
    ''' <summary>
    ''' Zero means "/SITEID:" was not given, and both loaders reject that before any service call.
    ''' </summary>
    Private m_SiteID As Integer = 0
    ''' <summary>
    ''' Filled only when the "/LINK:" value is numeric; otherwise the value goes to m_LinkName. Zero
    ''' means no numeric link.
    ''' </summary>
    Private m_LinkID As Decimal = 0
    Private m_LinkName As String = Nothing
    ''' <summary>
    ''' When non-zero, it takes precedence over both link forms in script selection.
    ''' </summary>
    Private m_ScriptID As Decimal = 0
    ''' <summary>
    ''' Percentage at the start of the current main step, from Script_Progress. Script_StepProgress
    ''' adds the sub-step share on top of it.
    ''' </summary>
    Private m_MainProgress As Integer = 0
    ''' <summary>
    ''' Divisor for the sub-step share; Load sets it to 1 so a StepProgress event raised before any
    ''' Progress event still divides by a non-zero value.
    ''' </summary>
    Private m_MainSteps As Integer = 0
    Private m_ShowSplash As Boolean = True
    Private m_Splash As frmSplash = Nothing
    ''' <summary>
    ''' Set by "/USEHOST". It selects the access-service path (m_AcsSvc, LoadHostScript) over the
    ''' direct service path (m_Svc, LoadScript) in every branch of Load.
    ''' </summary>
    Private m_UseHost As Boolean = False
    Private m_Svc As TBWCF.TBServiceClient = Nothing
    Private m_AcsSvc As TBAccessWCF.TBAccessClient = Nothing
    Private m_Site As SiteInfo = Nothing
    Private m_Script As RTScripts.RUNTIMESCRIPTRow = Nothing
    ''' <summary>
    ''' Row of the current run, created by either loader. It stays Nothing if loading fails before
    ''' the run exists, and the catch blocks test it to choose between the run log and the event
    ''' log.
    ''' </summary>
    Private m_RunInfo As RTInfo.RUNINFORow = Nothing
    ''' <summary>
    ''' Site descriptor chosen from the service's site list in direct mode; it carries the
    ''' credentials and schema that later packets send.
    ''' </summary>
    Private m_TBInfo As TBDAL.TBInfo = Nothing
    ''' <summary>
    ''' Identifies the run (site, run id, schema, connection string) in every SaveRunInfo packet of
    ''' the direct path.
    ''' </summary>
    Private m_TBRunInfo As TBDAL.TBRunInfo = Nothing

    Public Sub New()
        InitializeComponent()

        ' Takes the caption from the assembly title, not from the designer.
        Me.Text = My.Application.Info.Title
    End Sub

    ''' <summary>
    ''' Persists window geometry for the next start. When the form is minimized or maximized,
    ''' RestoreBounds is stored, so the next launch reopens at the normal size instead of the
    ''' maximized bounds.
    ''' </summary>
    Private Sub frmMain_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        My.Settings.frmMainState = Me.WindowState
        If Me.WindowState = FormWindowState.Normal Then
            My.Settings.frmMainLocation = Me.Location
            My.Settings.frmMainSize = Me.Size
        Else
            My.Settings.frmMainLocation = Me.RestoreBounds.Location
            My.Settings.frmMainSize = Me.RestoreBounds.Size
        End If
    End Sub

    ''' <summary>
    ''' Performs the entire run inside the Load event: parse arguments, load the script, mark the
    ''' run as running, call Main, map the return code to the exit code, then finalize the run on
    ''' the server and close the form. Any failure is routed to the run log or the event log. The
    ''' Finally block always ends by closing, so the process exits after one script.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim Script As IRuntimeScript
        Dim Ret As ReturnCodes = Nothing
        Dim ErrMsg As String = Nothing

        ' Parse errors, load errors and script errors all land in the two catch blocks below. An
        ' unrecognized switch therefore ends with exit code 100 and an event-log entry, because no
        ' run row exists yet.
        Try
            ' Parse commandline
            ParseCommandLine()

            ' Show Splash screen
            If m_ShowSplash Then
                m_Splash = New frmSplash
                m_Splash.Show()
                ' Lets the splash paint before the blocking service calls that follow.
                My.Application.DoEvents()
            End If

            ' Load mapped runscript
            If m_UseHost Then
                ' The access client must exist before LoadHostScript, which loads the site,
                ' creates the process and reads credentials through it.
                m_AcsSvc = GetAccessService()
                Script = LoadHostScript()
            Else
                If Not m_TBSvcAddress Is Nothing Then
                    ' An explicit "/SVC:" address overrides the address of the configured
                    ' "TBServiceEndpoint". Otherwise the default endpoint is used and its address
                    ' is recorded, so the script constructor receives the same address.
                    m_Svc = New TBWCF.TBServiceClient("TBServiceEndpoint", m_TBSvcAddress)
                Else
                    m_Svc = New TBWCF.TBServiceClient()
                    m_TBSvcAddress = m_Svc.Endpoint.Address.ToString
                End If
                Script = LoadScript()
            End If
            ' Both loaders throw on every failure they detect, so this only guards a Nothing
            ' returned without an exception.
            If Script Is Nothing Then Throw New Exception("The run-time script is missing or invalid")

            ' Close Splash screen
            If Not m_Splash Is Nothing Then
                m_Splash.Close()
                m_Splash = Nothing
            End If

            ' Initialize UI
            If Not m_SilentMode Then
                ' m_Script is set by whichever loader ran, so it is non-Nothing here.
                lblScript.Text = m_Script.ScriptGroup.AliasName
                lblScriptDesc.Text = m_Script.AliasName
                m_MainProgress = 0
                m_MainSteps = 1
                ProgBar.Value = 0
                ProgBar.Visible = True
                SubProgBar.Value = 0
                SubProgBar.Visible = True
                ' Handlers are attached only with a visible window, so a silent run never touches
                ' the progress bars or the status label from script events.
                AddHandler Script.Progress, AddressOf Script_Progress
                AddHandler Script.StepProgress, AddressOf Script_StepProgress
                Dim TmpLoc As Point = My.Settings.frmMainLocation
                ' An empty point or size means nothing was saved yet, so the designer defaults are
                ' kept.
                If Not TmpLoc.IsEmpty Then Me.Location = My.Settings.frmMainLocation
                Dim TmpSize As Size = My.Settings.frmMainSize
                If Not TmpSize.IsEmpty Then Me.Size = My.Settings.frmMainSize
                Me.WindowState = CType(My.Settings.frmMainState, FormWindowState)
                Me.Visible = True
                ' Under Mono, Load is raised while the window is being mapped: Visible is already True, so the line
                ' above maps nothing. Hide and show the window to map it, and paint it.
                If Type.GetType("Mono.Runtime") IsNot Nothing Then Me.Visible = False : Me.Visible = True : Me.Update()
            End If

            ' Add a Log entry for the Runtime version
            Dim v As System.Reflection.AssemblyFileVersionAttribute
            ' Prefers the file version attribute of the entry assembly. Without it, the log line
            ' falls back to Major.Minor of the assembly version.
            v = Reflection.Assembly.GetEntryAssembly.GetCustomAttributes(GetType(System.Reflection.AssemblyFileVersionAttribute), False).FirstOrDefault
            Dim s As String = Nothing
            If Not v Is Nothing Then
                s = String.Format("TrakBoard Run-time - Version {0}", v.Version)
            Else
                s = String.Format("TrakBoard Run-time - Version {0}.{1}", My.Application.Info.Version.Major, My.Application.Info.Version.Minor)
            End If
            m_RunInfo.Log().AppendLog(s)

            ' Run script
            If Not m_SilentMode Then StatusMsg.Text = "Running Script"
            ' The Running status is saved to the server before Main, so the run shows as running
            ' while the script executes. AcceptChanges then marks the saved run rows as unchanged
            ' locally.
            m_RunInfo.RunStatus = RuntimeStatus.Running
            If m_UseHost Then
                m_AcsSvc.PutProcessRunInfo(m_RunInfo.SITEID, m_RunInfo.ID, New TBDAL.TBRunData(m_Site.TBRunInfo))
            Else
                m_Svc.TBSvcMethod(TBSvcMethodIds.TBSvcSaveRunInfo, BuildTBSvcPacket(TBSvcMethodIds.TBSvcSaveRunInfo, {m_TBRunInfo, New TBDAL.TBRunData(m_Site.TBRunInfo)}))
            End If
            m_Site.TBRunInfo.AcceptChanges()
            My.Application.DoEvents()
            ' Main runs on the UI thread and blocks it. The window stays responsive only through
            ' the DoEvents calls in the progress handlers.
            Ret = Script.Main()
            ' OK and Error are tested before the range, so they keep their own branch even if
            ' their values fall inside it. Any other code from FAILURE_Previous through
            ' SUCCESS_Custom_Last counts as success. Every remaining code is written to the error
            ' log by name and reported as aborted.
            Select Case Ret
                Case ReturnCodes.OK ' SUCCESS
                    If Not m_SilentMode Then StatusMsg.Text = "Script finished successfully"
                    m_RunInfo.Log().AppendLog("Script finished successfully")
                Case ReturnCodes.Error
                    If Not m_SilentMode Then StatusMsg.Text = "Error while running Script"
                    m_RunInfo.Log().AppendLog("Script Aborted.")
                Case ReturnCodes.FAILURE_Previous To ReturnCodes.SUCCESS_Custom_Last
                    If Not m_SilentMode Then StatusMsg.Text = "Script finished successfully."
                    m_RunInfo.Log().AppendLog("Script finished successfully.")
                Case Else  ' FAILED
                    If Not m_SilentMode Then StatusMsg.Text = "Error while running Script"
                    m_RunInfo.Log(RunDataTypes.ErrorLog).AppendLog("Error while running Script " & Ret.ToString)
                    m_RunInfo.Log().AppendLog("Script Aborted.")
            End Select

            ' Return Code to the environment
            m_RunInfo.ERRORLEVEL = Ret
            ' The exit code is read back from the row, so the process returns exactly the
            ' ERRORLEVEL recorded for the run.
            Environment.ExitCode = m_RunInfo.ERRORLEVEL

        Catch ex As TBException
            ' The exception's Severity becomes the error level. Severities from FAILURE_Previous
            ' up to, but not including, SUCCESS_Custom_First are logged as "did not run"; all
            ' others as "Aborted". Without a run row, the text goes to the Windows event log.
            ErrMsg = ex.ToString
            If Not m_RunInfo Is Nothing Then
                m_RunInfo.Log(RunDataTypes.ErrorLog).AppendLog(ErrMsg)
                m_RunInfo.ERRORLEVEL = ex.Severity
                If ex.Severity >= ReturnCodes.FAILURE_Previous AndAlso ex.Severity < ReturnCodes.SUCCESS_Custom_First Then
                    m_RunInfo.Log().AppendLog("Script did not run.")
                Else
                    m_RunInfo.Log().AppendLog("Script Aborted.")
                End If
                Environment.ExitCode = m_RunInfo.ERRORLEVEL
            Else
                TBWinEventLog.WriteEntry(ErrMsg, EventLogEntryType.Error)
                Environment.ExitCode = ex.Severity
            End If
            ' Set even in silent mode, where the form is never shown.
            StatusMsg.Text = "Error while running Script"

        Catch ex As Exception
            ' Walks the InnerException chain from the outermost exception inward. Each message
            ' goes to the run's error log, when a run exists, and into the text for the event log
            ' and message box. The exit code is a fixed 100.
            Dim tmpEx As Exception = ex
            Dim TBRunErrMsg As New System.Text.StringBuilder("Run-time Script encounterd one or more Errors")
            Do While Not tmpEx Is Nothing
                If Not m_RunInfo Is Nothing Then m_RunInfo.Log(RunDataTypes.ErrorLog).AppendLog(tmpEx.Message)
                TBRunErrMsg.Append(tmpEx.Message & vbCrLf)
                tmpEx = tmpEx.InnerException
            Loop
            ErrMsg = TBRunErrMsg.ToString
            If Not m_RunInfo Is Nothing Then
                m_RunInfo.ERRORLEVEL = ReturnCodes.Error
                m_RunInfo.Log().AppendLog("Script Aborted.")
            End If
            TBWinEventLog.WriteEntry(ErrMsg, EventLogEntryType.Error, 100)
            StatusMsg.Text = "Error while running Script"
            Environment.ExitCode = 100

        Finally
            ' Finalization saves the run twice. If the script changed table data, the Finalizing
            ' run info and the table data are saved first. Then Done and STOPTIME are set and the
            ' run info is saved again. If the table data is unchanged, the Finalizing status is
            ' never sent on its own.
            If Not m_RunInfo Is Nothing Then
                m_RunInfo.RunStatus = RuntimeStatus.Finalizing
                If m_UseHost Then
                    If m_Site.TBTableData.HasChanges() Then
                        Try
                            ' On a MessageSecurityException, a new client is built, which carries
                            ' a newly computed time-stamped hash, and the call is retried once. A
                            ' second failure propagates out of Finally.
                            m_AcsSvc.PutProcessRunInfo(m_SiteID, m_RunInfo.ID, New TBDAL.TBRunData(m_Site.TBRunInfo))
                        Catch uex As ServiceModel.Security.MessageSecurityException
                            m_AcsSvc = GetAccessService()
                            Try
                                m_AcsSvc.PutProcessRunInfo(m_SiteID, m_RunInfo.ID, New TBDAL.TBRunData(m_Site.TBRunInfo))
                            Catch iex As Exception
                                Throw iex
                            End Try
                        Catch iex As Exception
                            Throw iex
                        End Try
                        m_Site.TBRunInfo.AcceptChanges()
                        ' Table data is saved only after the run info, from the same site object
                        ' whose table rows the script changed.
                        m_AcsSvc.SaveTableInfo(m_SiteID, New TBDAL.TBDataSite2(m_Site, False, False))
                        m_Site.TBTableData.AcceptChanges()
                    End If
                    m_RunInfo.RunStatus = RuntimeStatus.Done
                    m_RunInfo.STOPTIME = Now()
                    Try
                        m_AcsSvc.PutProcessRunInfo(m_SiteID, m_RunInfo.ID, New TBDAL.TBRunData(m_Site.TBRunInfo))
                    Catch uex As ServiceModel.Security.MessageSecurityException
                        m_AcsSvc = GetAccessService()
                        Try
                            m_AcsSvc.PutProcessRunInfo(m_SiteID, m_RunInfo.ID, New TBDAL.TBRunData(m_Site.TBRunInfo))
                        Catch iex As Exception
                            Throw iex
                        End Try
                    Catch iex As Exception
                        Throw iex
                    End Try
                    m_Site.TBRunInfo.AcceptChanges()
                Else
                    ' Direct path of the same two-phase save, through packets addressed by
                    ' m_TBRunInfo and m_TBInfo, with no reconnect retry.
                    If m_Site.TBTableData.HasChanges() Then
                        m_Svc.TBSvcMethod(TBSvcMethodIds.TBSvcSaveRunInfo, BuildTBSvcPacket(TBSvcMethodIds.TBSvcSaveRunInfo, {m_TBRunInfo, New TBDAL.TBRunData(m_Site.TBRunInfo)}))
                        m_Svc.TBSvcMethod(TBSvcMethodIds.TBSvcSaveTableInfo, BuildTBSvcPacket(TBSvcMethodIds.TBSvcSaveTableInfo, {m_TBInfo, New TBDAL.TBDataSite(m_Site, False, False)}))
                        m_Site.TBRunInfo.AcceptChanges()
                        m_Site.TBTableData.AcceptChanges()
                    End If
                    m_RunInfo.RunStatus = RuntimeStatus.Done
                    m_RunInfo.STOPTIME = Now()
                    m_Svc.TBSvcMethod(TBSvcMethodIds.TBSvcSaveRunInfo, BuildTBSvcPacket(TBSvcMethodIds.TBSvcSaveRunInfo, {m_TBRunInfo, New TBDAL.TBRunData(m_Site.TBRunInfo)}))
                    m_Site.TBRunInfo.AcceptChanges()
                End If
            End If

            ' DB Cleanup 
            If m_UseHost AndAlso Not m_Site Is Nothing Then
                If Not m_AcsSvc Is Nothing AndAlso m_AcsSvc.State <> ServiceModel.CommunicationState.Faulted Then
                    If Not m_RunInfo Is Nothing Then m_AcsSvc.CloseProcess(m_SiteID, m_RunInfo.ID)
                    m_AcsSvc.UnloadSite(m_SiteID)
                    m_AcsSvc.Close()
                End If
            Else
                If Not m_Svc Is Nothing AndAlso m_Svc.State <> ServiceModel.CommunicationState.Faulted Then m_Svc.Close()
            End If

            ' Update UI
            If Not m_SilentMode Then SubProgBar.Visible = False
            If Not m_SilentMode Then ProgBar.Visible = False
            ' A message box appears only when a catch block set ErrMsg. A failing code returned by
            ' Main sets only the status text and the log.
            If Not m_SilentMode AndAlso Not String.IsNullOrEmpty(ErrMsg) Then
                If Not m_RunInfo Is Nothing Then
                    MessageBox.Show(ErrMsg, "Errors encountered - Return Code " & m_RunInfo.ERRORLEVEL, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly, False)
                Else
                    MessageBox.Show(ErrMsg, "Errors encounterd", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly, False)
                End If
            End If

            ' Close application
            If m_SilentMode Then My.Application.SaveMySettingsOnExit = False
            ' Load is the main form's handler, so closing here ends the application once the
            ' handler returns.
            Me.Close()
            ' Covers failures raised before the splash was closed in the Try block.
            If Not m_Splash Is Nothing Then m_Splash.Close()

        End Try

    End Sub

    ''' <summary>
    ''' Matches switches case-insensitively by prefix. A switch that carries a value must have at
    ''' least one character after the colon, and any unknown argument throws, so a typo stops the
    ''' run before any service call. "/USEHOST" is a prefix test, so longer words starting with it
    ''' also set host mode.
    ''' </summary>
    Private Sub ParseCommandLine()
        Try
            For Each arg As String In My.Application.CommandLineArgs
                If arg.ToUpper.StartsWith("/M:S") Then
                    If arg.ToUpper = "/M:S" OrElse arg.ToUpper = "/M:SILENT" Then
                        m_SilentMode = True
                        m_ShowSplash = False
                    Else
                        Throw New Exception(String.Format("RunScript.exe - unrecognized option ""{0}""", arg))
                    End If
                ElseIf arg.ToUpper.StartsWith("/SVC:") Then
                    If arg.Length > 5 Then
                        m_TBSvcAddress = arg.Substring(5)
                    Else
                        Throw New Exception(String.Format("RunScript.exe - unrecognized option ""{0}""", arg))
                    End If
                ElseIf arg.ToUpper.StartsWith("/HOST:") Then
                    If arg.Length > 6 Then
                        m_HostAddress = arg.Substring(6)
                    Else
                        Throw New Exception(String.Format("RunScript.exe - unrecognized option ""{0}""", arg))
                    End If
                ElseIf arg.ToUpper.StartsWith("/USEHOST") Then
                    m_UseHost = True
                ElseIf arg.ToUpper.StartsWith("/DBINSTANCE:") Then
                    If arg.Length > 12 Then
                        m_DBInstance = arg.Substring(12)
                    Else
                        Throw New Exception(String.Format("RunScript.exe - unrecognized option ""{0}""", arg))
                    End If
                ElseIf arg.ToUpper.StartsWith("/USER:") Then
                    If arg.Length > 6 Then
                        m_UserName = arg.Substring(6)
                    Else
                        Throw New Exception(String.Format("RunScript.exe - unrecognized option ""{0}""", arg))
                    End If
                ElseIf arg.ToUpper.StartsWith("/SITEID:") Then
                    If arg.Length > 8 AndAlso IsNumeric(arg.Substring(8)) Then
                        ' The numeric string is converted implicitly, e.g. "/SITEID:12" gives 12.
                        m_SiteID = arg.Substring(8)
                    Else
                        Throw New Exception(String.Format("RunScript.exe - unrecognized option ""{0}""", arg))
                    End If
                ElseIf arg.ToUpper.StartsWith("/SCRIPTID:") Then
                    If arg.Length > 10 AndAlso IsNumeric(arg.Substring(10)) Then
                        m_ScriptID = arg.Substring(10)
                    Else
                        Throw New Exception(String.Format("RunScript.exe - unrecognized option ""{0}""", arg))
                    End If
                ElseIf arg.ToUpper.StartsWith("/LINK:") Then
                    ' "/LINK:42" sets m_LinkID to 42, while "/LINK:Daily" sets m_LinkName to
                    ' "Daily".
                    If arg.Length > 6 AndAlso IsNumeric(arg.Substring(6)) Then
                        m_LinkID = arg.Substring(6)
                    ElseIf arg.Length > 6 Then
                        m_LinkName = arg.Substring(6)
                    Else
                        Throw New Exception(String.Format("RunScript.exe - unrecognized option ""{0}""", arg))
                    End If
                ElseIf arg.ToUpper = "/NOSPLASH" Then
                    m_ShowSplash = False
                Else
                    Throw New Exception(String.Format("RunScript.exe - unrecognized option ""{0}""", arg))
                End If
            Next
            ' A user name is required on both paths, even though LoadScript also tests it.
            If String.IsNullOrEmpty(m_UserName) Then Throw New Exception("User name not specified")
            ' Role membership forces silent mode even without "/M:S".
            If My.User.IsInRole("TBRunUsers") Then
                m_SilentMode = True
                m_ShowSplash = False
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Direct-path loader. It finds the site in the service's site list, resolves the user's
    ''' database password, reloads the configuration with those credentials, picks the script, opens
    ''' a new run, trims old runs, and builds the script instance from the compiled assembly stored
    ''' with it. Every failure throws.
    ''' </summary>
    Private Function LoadScript() As IRuntimeScript
        Dim ErrMsg As String = Nothing
        Dim RTScript As IRuntimeScript = Nothing
        Try

            ' check for site id
            If m_SiteID = 0 Then Throw New Exception("A SiteID is needed to run this script.")
            Dim packet As Byte()
            ' The site list is filtered by m_DBInstance, which is Nothing unless "/DBINSTANCE:"
            ' was given.
            packet = m_Svc.TBSvcMethod(TBSvcMethodIds.TBSvcSiteList, BuildTBSvcPacket(TBSvcMethodIds.TBSvcSiteList, {m_DBInstance}))
            Dim Infos As TBDAL.TBInfo() = RetrieveTBSvcPacket(TBSvcMethodIds.TBSvcSiteList, packet)
            m_TBInfo = Infos.FirstOrDefault(Function(i) (i.SiteID = m_SiteID))
            If m_TBInfo Is Nothing Then Throw New Exception("Site with ID " & m_SiteID & " Was not found in the system.")

            ' Get the Site information
            packet = m_Svc.TBSvcMethod(TBSvcMethodIds.TBSvcLoadSite, BuildTBSvcPacket(TBSvcMethodIds.TBSvcLoadSite, {m_TBInfo, m_TBInfo.Schema}))
            Dim TBSite As TBDAL.TBDataSite = RetrieveTBSvcPacket(TBSvcMethodIds.TBSvcLoadSite, packet)
            Dim Site As SiteInfo = TBSite.TBSite(False)

            ' Set the User Password for SQL 
            If Not String.IsNullOrEmpty(m_UserName) Then
                ' User names are compared without regard to case.
                Dim User As TBUsers.TBUSERRow = Site.TBUsers.TBUSER.FirstOrDefault(Function(u) u.USERNAME.Equals(m_UserName, StringComparison.OrdinalIgnoreCase))
                If User Is Nothing Then Throw New Exception("User " & m_UserName & " Was not found in the system.")
                m_TBInfo.UserID = User.ID
                ' The "TRAKBOARDUSER" account gets a password produced by Encrypt from a format
                ' string with today's date and day of year. Every other user's stored password is
                ' decrypted. Either way, the result goes onto m_TBInfo for the next call.
                If m_UserName.ToUpper = "TRAKBOARDUSER" Then
                    m_TBInfo.Password = Encrypt(User.SITEID, User.ID, String.Format("<PASSWORD_FORMAT>", Date.Today, Date.Today.DayOfYear))
                Else
                    m_TBInfo.Password = Decrypt(User.SITEID, User.ID, User.PASSWORD)
                End If
            End If

            ' Get the Site information
            packet = m_Svc.TBSvcMethod(TBSvcMethodIds.TBSvcLoadConfig, BuildTBSvcPacket(TBSvcMethodIds.TBSvcLoadConfig, {m_TBInfo}))
            TBSite = RetrieveTBSvcPacket(TBSvcMethodIds.TBSvcLoadConfig, packet)
            m_Site = TBSite.TBSite(False)

            ' Check For Script ID or Viewset Name and get the corresponding information
            If m_ScriptID <> 0 Then
                m_Script = m_Site.TBScripts.RUNTIMESCRIPT.FindByID(m_ScriptID)
                If m_Script Is Nothing Then Throw New Exception(String.Format("Script with ID {0} Was not found in the system.", m_ScriptID))
            Else
                Dim ScriptGroup As RTScripts.RUNTIMESCRIPTGROUPRow
                If m_LinkID <> 0 Then
                    ScriptGroup = m_Site.TBScripts.RUNTIMESCRIPTGROUP.FindByID(m_LinkID)
                    If ScriptGroup Is Nothing Then Throw New Exception(String.Format("Script with Link ID {0} Was not found in the system.", m_LinkID))
                ElseIf Not String.IsNullOrEmpty(m_LinkName) Then
                    ScriptGroup = m_Site.TBScripts.RUNTIMESCRIPTGROUP.FindByName(m_LinkName)
                    If ScriptGroup Is Nothing Then Throw New Exception(String.Format("Script with Link Name {0} Was not found in the system.", m_LinkName))
                Else
                    Throw New Exception("Missing both Script and Link information")
                End If
                m_Script = ScriptGroup.ActiveScript
                If m_Script Is Nothing Then Throw New Exception(String.Format("Script {0} is not mapped on the database", ScriptGroup.NAME))
            End If

            ' Start a new run
            m_Site.SetTBRunInfo(New RTInfo())
            m_RunInfo = m_Site.TBRunInfo.NewRun(m_Script.ID)
            m_TBRunInfo = New TBDAL.TBRunInfo(m_SiteID, m_RunInfo.ID, m_TBInfo.Schema, m_TBInfo.ConnectionString)
            m_Svc.TBSvcMethod(PELVORIO.TBGlobals.TBSvcMethodIds.TBSvcSaveRunInfo, BuildTBSvcPacket(PELVORIO.TBGlobals.TBSvcMethodIds.TBSvcSaveRunInfo, {m_TBRunInfo, New TBDAL.TBRunData(m_Site.TBRunInfo)}))
            m_Site.TBRunInfo.AcceptChanges()

            ' Eliminate extra runs
            packet = m_Svc.TBSvcMethod(TBSvcMethodIds.TBSvcRunListAll, BuildTBSvcPacket(TBSvcMethodIds.TBSvcRunListAll, {m_TBInfo}))
            Dim RunInfos As TBDAL.TBRunInfo() = RetrieveTBSvcPacket(TBSvcMethodIds.TBSvcRunListAll, packet)
            If RunInfos.Count > m_Site.SiteRow().RunInfoRetention Then
                RunInfos = RunInfos.OrderByDescending(Function(i) i.StartTime).ToArray
                Dim SkipInfos As New List(Of TBDAL.TBRunInfo)
                SkipInfos.AddRange(RunInfos.Skip(m_Site.SiteRow().RunInfoRetention))
                Dim DelData As Object = SkipInfos.ToArray
                m_Svc.TBSvcMethod(PELVORIO.TBGlobals.TBSvcMethodIds.TBSvcRemoveRunInfos, BuildTBSvcPacket(PELVORIO.TBGlobals.TBSvcMethodIds.TBSvcRemoveRunInfos, {DelData}))
            End If

            ' Check code availability
            If Not m_Script.HasASM(UserInterfaceTypes.Windows) Then Throw New Exception("Runtime Code was not compiled")

            Dim ASM As System.Reflection.Assembly
            ASM = Reflection.Assembly.Load(m_Script.ASM(UserInterfaceTypes.Windows))
            Dim RTClass As String = Nothing
            ' The first type whose direct base is CRuntimeScript is used; deeper subclasses are
            ' not matched.
            For Each asmType As Type In ASM.GetTypes
                If asmType.BaseType Is GetType(CRuntimeScript) Then
                    RTClass = asmType.FullName
                    Exit For
                End If
            Next
            If RTClass Is Nothing Then Throw New Exception("CRuntimeScript object missing in the compiled code.")

            ' The name lookup ignores case, and the constructor must accept the service address,
            ' the site and the run descriptor, in that order.
            RTScript = ASM.CreateInstance(RTClass, True, Reflection.BindingFlags.CreateInstance, Nothing, {m_TBSvcAddress, m_Site, m_TBRunInfo}, Nothing, Nothing)

        Catch ex As Exception
            Throw ex
        End Try
        Return RTScript
    End Function

    ''' <summary>
    ''' Host-path loader. The membership service turns the site ID into the user's identity, service
    ''' address, DB instance and sizing method. The access service supplies the site, checks
    ''' permissions, creates the server-side process and its run, and the script is built with
    ''' credentials for the access service. Every failure throws.
    ''' </summary>
    Private Function LoadHostScript() As IRuntimeScript
        Dim Ret As IRuntimeScript = Nothing
        Try

            ' check for site id
            If m_SiteID = 0 Then Throw New Exception("A SiteID is needed to run this script.")

            ' Get the SiteInfo
            If String.IsNullOrWhiteSpace(m_UserName) Then Throw New Exception("A UserName is needed to log into the host process.")
            Dim SiteInfo As Tuple(Of Guid, String, String, TBGlobals.SizingMethods)
            ' The Using block disposes the membership client as soon as the site info is read.
            Using mi As TBRTWin.MembershipService.MembershipInfoServiceClient = GetMembershipService()
                SiteInfo = mi.GetSiteInfo(m_SiteID)
                m_UserId = SiteInfo.Item1
                m_TBSvcAddress = SiteInfo.Item2
                m_DBInstance = SiteInfo.Item3
                m_SizingMethod = SiteInfo.Item4
            End Using

            ' Get the Site information
            Dim TBSite As TBDAL.TBDataSite2 = m_AcsSvc.LoadSiteForRuntime(m_SiteID)
            m_Site = TBSite.TBSite(False)

            ' Check For Script ID or Viewset Name and get the corresponding information
            If m_ScriptID <> 0 Then
                m_Script = m_Site.TBScripts.RUNTIMESCRIPT.FindByID(m_ScriptID)
                If m_Script Is Nothing Then Throw New Exception(String.Format("Script with ID {0} Was not found in the system.", m_ScriptID))
            Else
                Dim ScriptGroup As RTScripts.RUNTIMESCRIPTGROUPRow
                If m_LinkID <> 0 Then
                    ScriptGroup = m_Site.TBScripts.RUNTIMESCRIPTGROUP.FindByID(m_LinkID)
                    If ScriptGroup Is Nothing Then Throw New Exception(String.Format("Script with Link ID {0} Was not found in the system.", m_LinkID))
                ElseIf Not String.IsNullOrEmpty(m_LinkName) Then
                    ScriptGroup = m_Site.TBScripts.RUNTIMESCRIPTGROUP.FindByName(m_LinkName)
                    If ScriptGroup Is Nothing Then Throw New Exception(String.Format("Script with Link Name {0} Was not found in the system.", m_LinkName))
                Else
                    Throw New Exception("Missing both Script and Link information")
                End If
                m_Script = ScriptGroup.ActiveScript
                If m_Script Is Nothing Then Throw New Exception(String.Format("Script {0} is not mapped on the database", ScriptGroup.NAME))
            End If

            ' Check permissions
            Dim User As TBUsers.TBUSERRow = m_Site.TBUsers.GetIdPUser(m_UserId.ToString)
            If User Is Nothing Then Throw New UnauthorizedAccessException
            If User.IsRestricted(RestrictionTypes.Folder, 0D) OrElse
             User.IsRestricted(RestrictionTypes.TableGroup, 0D) OrElse
             User.IsRestricted(RestrictionTypes.ScriptGroup, m_Script.ScriptGroup.ID) Then
                Throw New UnauthorizedAccessException
            End If

            ' Create a process
            Dim procData As Tuple(Of TBAccessWCF.ProcessInformation, TBDAL.TBRunData) = m_AcsSvc.NewProcess(m_SiteID, m_Script.ID, m_SizingMethod)
            Dim ProcessInfo As TBAccessWCF.ProcessInformation = procData.Item1
            Dim RunData As TBDAL.TBRunData = procData.Item2
            m_Site.SetTBRunInfo(CType(RunData.RTInfo(), RTInfo))
            m_RunInfo = m_Site.TBRunInfo.RUNINFO.FindByID(ProcessInfo.RunID)

            ' Check code availability
            If Not m_Script.HasASM(UserInterfaceTypes.Windows) Then Throw New Exception("Runtime Code was not compiled")

            Dim ASM As System.Reflection.Assembly
            ASM = Reflection.Assembly.Load(m_Script.ASM(UserInterfaceTypes.Windows))
            Dim RTClass As String = Nothing
            For Each asmType As Type In ASM.GetTypes
                If asmType.BaseType Is GetType(CRuntimeScript) Then
                    RTClass = asmType.FullName
                    Exit For
                End If
            Next
            If RTClass Is Nothing Then Throw New Exception("CRuntimeScript object missing in the compiled code.")
            Try
                ' The first constructor form receives a delegate to PasswordHash, so the script
                ' can obtain a new hash whenever it needs one. If that call throws, the second
                ' form passes the client's current password string instead.
                Ret = ASM.CreateInstance(RTClass, True, Reflection.BindingFlags.CreateInstance, Nothing, {m_Site, ProcessInfo.RunID, m_AcsSvc.ClientCredentials.UserName.UserName, New PasswordDelegate(AddressOf PasswordHash), CInt(m_SizingMethod)}, Nothing, Nothing)
            Catch ex As Exception
                Ret = ASM.CreateInstance(RTClass, True, Reflection.BindingFlags.CreateInstance, Nothing, {m_Site, ProcessInfo.RunID, m_AcsSvc.ClientCredentials.UserName.UserName, m_AcsSvc.ClientCredentials.UserName.Password, CInt(m_SizingMethod)}, Nothing, Nothing)
            End Try

        Catch ex As Exception
            Throw ex
        End Try
        Return Ret
    End Function

    ''' <summary>
    ''' Base percentage of step CurrentStep out of TotalSteps. For example, step 3 of 4 gives (2 *
    ''' 100) / 4 = 50. Step 0 would give a negative value, which Max clamps to 0.
    ''' </summary>
    Private Sub Script_Progress(ByVal CurrentStep As Integer, ByVal TotalSteps As Integer, ByVal Description As String)
        ' Advance the progress bar
        m_MainProgress = Math.Max(0, CInt(((CurrentStep - 1) * 100) / TotalSteps))
        m_MainSteps = TotalSteps
        StatusMsg.Text = Description
        ProgBar.Value = m_MainProgress
        My.Application.DoEvents()
    End Sub

    Private Sub Script_StepProgress(ByVal CurrentStep As Integer, ByVal Percent As Integer, ByVal Description As String)

        ' Show the Step Description in the status bar
        StatusMsg.Text = Description

        ' Advance the progress bar: only a changed value is set (under Mono a bar repaints at each set, and
        ' each repaint makes the next DoEvents wait)
        Dim SubValue As Integer = Math.Min(Math.Max(Percent, SubProgBar.Minimum), SubProgBar.Maximum)
        If SubProgBar.Value <> SubValue Then SubProgBar.Value = SubValue
        ' The sub-step adds its percent divided by the step count. For example, with a base of 50,
        ' 4 steps and a sub value of 60, the result is 50 + 15 = 65.
        Dim MainValue As Integer = m_MainProgress + CInt(SubProgBar.Value / m_MainSteps)
        If ProgBar.Value <> MainValue Then ProgBar.Value = MainValue
        My.Application.DoEvents()

    End Sub

#Region "WCF Membership service Access"

    ''' <summary>
    ''' Credentials are the user name and a freshly salted, time-stamped hash. Setting the
    ''' certificate callback on ServicePointManager affects every HTTPS connection in the process.
    ''' </summary>
    Public Function GetMembershipService() As TBRTWin.MembershipService.MembershipInfoServiceClient
        Dim Service As New TBRTWin.MembershipService.MembershipInfoServiceClient
        Dim a As New ActivePasswordHash(m_UserName)
        Service.ClientCredentials.UserName.UserName = m_UserName
        Service.ClientCredentials.UserName.Password = a.HashedPassword
        Net.ServicePointManager.ServerCertificateValidationCallback = AddressOf RemoteCertValidate
        Return Service
    End Function

    ''' <summary>
    ''' An explicit "/HOST:" address overrides the address of "TBAccessEndpoint". Otherwise the
    ''' default address is recorded in m_HostAddress, so reconnects in Load reach the same host.
    ''' Each call computes a new hash for the credentials.
    ''' </summary>
    Public Function GetAccessService() As TBRTWin.TBAccessWCF.TBAccessClient
        Dim Service As New TBRTWin.TBAccessWCF.TBAccessClient()
        If Not m_HostAddress Is Nothing Then
            Service = New TBRTWin.TBAccessWCF.TBAccessClient("TBAccessEndpoint", m_HostAddress)
        Else
            Service = New TBRTWin.TBAccessWCF.TBAccessClient()
            m_HostAddress = Service.Endpoint.Address.ToString
        End If
        Service.ClientCredentials.UserName.UserName = m_UserName
        Service.ClientCredentials.UserName.Password = PasswordHash()
        Net.ServicePointManager.ServerCertificateValidationCallback = AddressOf RemoteCertValidate
        Return Service
    End Function

    ''' <summary>
    ''' Each call makes a new salt and timestamp, so two calls return different strings for the same
    ''' user.
    ''' </summary>
    Public Function PasswordHash() As String
        Dim a As New ActivePasswordHash(m_UserName)
        Return a.HashedPassword
    End Function

    ''' <summary>
    ''' Accepts a server certificate only when the TLS check reported no policy errors.
    ''' </summary>
    Private Function RemoteCertValidate(ByVal sender As Object, ByVal cert As System.Security.Cryptography.X509Certificates.X509Certificate, ByVal chain As System.Security.Cryptography.X509Certificates.X509Chain, ByVal [error] As System.Net.Security.SslPolicyErrors) As Boolean
        Return [error] = System.Net.Security.SslPolicyErrors.None
    End Function

    ''' <summary>
    ''' Builds a one-time credential string from the user name, 24 random bytes and the current UTC
    ''' time, fixed at construction.
    ''' </summary>
    Public Class ActivePasswordHash
        Private m_CurrTime As Date
        Private m_Salt As String
        Private m_PswHash As String
        Public Sub New(ByVal UserName As String)
            Dim randomBytes As Byte() = New Byte(23) {}
            Dim rng As New Security.Cryptography.RNGCryptoServiceProvider
            m_CurrTime = Date.UtcNow
            ' Non-zero bytes give a 48-character hex salt, which GetHash splits into halves of 24.
            rng.GetNonZeroBytes(randomBytes)
            m_Salt = BytesToHex(randomBytes)
            m_PswHash = GetHash(UserName)
        End Sub
        Public ReadOnly Property HashedPassword() As String
            Get
                Return m_PswHash
            End Get
        End Property
        ''' <summary>
        ''' Hashes salt + lower-case user name + UTC time as yyyyMMddHHmmss with SHA-256, giving 64
        ''' hex digits. The ticks are written as 16 hex digits and split 8 and 8. The result is 24
        ''' salt, 8 ticks, 64 hash, 8 ticks and 24 salt characters, always 128 in total.
        ''' </summary>
        Private Function GetHash(ByVal UserName As String) As String
            Dim provider As New Security.Cryptography.SHA256CryptoServiceProvider
            Dim dtnowEnc As String = Convert.ToString(m_CurrTime.Ticks, 16).PadLeft(16, "0"c)
            Dim hash As String = BytesToHex(provider.ComputeHash(System.Text.Encoding.UTF8.GetBytes(String.Format("{0}{1}{2:yyyyMMddHHmmss}", m_Salt, UserName.ToLower, m_CurrTime))))
            Return m_Salt.Substring(0, 24) & dtnowEnc.Substring(0, 8) & hash & dtnowEnc.Substring(8, 8) & m_Salt.Substring(24, 24)
        End Function
        ''' <summary>
        ''' Two lower-case hex digits per byte, e.g. 10 becomes "0a", so the output is twice the
        ''' input length.
        ''' </summary>
        Private Function BytesToHex(ByVal value As Byte()) As String
            Dim sb As New System.Text.StringBuilder(value.Length * 2)
            For Each bt As Byte In value
                sb.Append(bt.ToString("x2"))
            Next
            Return sb.ToString
        End Function
    End Class

#End Region

End Class
