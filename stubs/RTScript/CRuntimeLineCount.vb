' Stand-in for a run-time script compiled by the product's designer: the class RunScript finds in
' the stored assembly (it inherits CRuntimeScript) and creates with the constructor of its mode.
' Main counts the lines of the file named in the site's Windows setting LineCountFile and adds the
' file and its count to the site's user table LineCounts.
Public Class CRuntimeLineCount
    Inherits CRuntimeScript
    Implements IRuntimeScript

    Public Const InputFileKey As String = "LineCountFile"
    Public Const CountTableName As String = "LineCounts"

    Public Event Progress(CurrentStep As Integer, TotalSteps As Integer, Description As String) Implements IRuntimeScript.Progress
    Public Event StepProgress(CurrentStep As Integer, Percent As Integer, Description As String) Implements IRuntimeScript.StepProgress
    Public Event ExecuteExternal(Cmd As String) Implements IRuntimeScript.ExecuteExternal

    ' Service mode: {service address, site, run}
    Public Sub New(ByVal SvcAddress As String, ByVal Site As SiteInfo, ByVal Run As TBDAL.TBRunInfo)
        MyBase.New(Site)
        RunInfo = Site.TBRunInfo.RUNINFO.FindByID(Run.RunID)
    End Sub

    ' Host mode: {site, run ID, user, password, sizing method}
    Public Sub New(ByVal Site As SiteInfo, ByVal RunID As Decimal, ByVal UserName As String, ByVal Password As PasswordDelegate, ByVal SizingMethod As Integer)
        MyBase.New(Site)
        RunInfo = Site.TBRunInfo.RUNINFO.FindByID(RunID)
    End Sub

    Public Function Main() As TBGlobals.ReturnCodes Implements IRuntimeScript.Main
        RaiseEvent Progress(1, 2, "Reading settings")
        Dim Setting As SiteInfo.APPSETTINGSRow = TBSite.APPSETTINGS.GetSettingRow(TBGlobals.UserInterfaceTypes.Windows, InputFileKey)
        If Setting Is Nothing Then Throw New ArgumentException("Setting " & InputFileKey & " is missing")
        Dim FileName As String = Setting.Setting
        RaiseEvent Progress(2, 2, "Counting lines of " & FileName)
        Dim Count As Integer = 0
        Using Reader As New IO.StreamReader(FileName)
            Do While Reader.ReadLine() IsNot Nothing
                Count += 1
                If Reader.BaseStream.Length > 0 Then RaiseEvent StepProgress(2, CInt(Reader.BaseStream.Position * 100 \ Reader.BaseStream.Length), "Counting lines")
            Loop
        End Using
        RunInfo.Log().AppendLog(String.Format("{0}: {1} lines", FileName, Count))
        Dim Table As UserTables.TABLELAYOUTRow = TBSite.TBUserTable(CountTableName)
        Dim Data As New DataSet()
        Table.GetData(Data)
        Data.Tables(0).Rows.Add(Nothing, FileName, Count)
        Table.AddIdentifiers(Data)
        Table.PutData(Data)
        If Count = 0 Then Return TBGlobals.ReturnCodes.Warning
        Return TBGlobals.ReturnCodes.OK
    End Function

    Public ReadOnly Property DebugMode As Boolean Implements IRuntimeScript.DebugMode
        Get
            Return False
        End Get
    End Property

    Public ReadOnly Property Globals As Object Implements IRuntimeScript.Globals
        Get
            Return Nothing
        End Get
    End Property

    Default Public ReadOnly Property UserTable(TableName As String) As Object Implements IRuntimeScript.UserTable
        Get
            Return TBSite.TBUserTable(TableName)
        End Get
    End Property

    Public ReadOnly Property RunToRuns As Object Implements IRuntimeScript.RunToRuns
        Get
            Return Nothing
        End Get
    End Property

End Class
