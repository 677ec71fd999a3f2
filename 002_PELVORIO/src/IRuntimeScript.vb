' Describes a script the host runs through Main, reading its state as untyped objects and handling
' its progress and external-command events.
Imports TBG = PELVORIO.TBGlobals

Public Interface IRuntimeScript

    ReadOnly Property DebugMode As Boolean
    Function Main() As TBG.ReturnCodes
    ReadOnly Property Globals As Object
    ''' <summary>
    ''' Because this property is Default, callers can write script("Name") to get a user table.
    ''' </summary>
    Default ReadOnly Property UserTable(TableName As String) As Object
    ReadOnly Property RunToRuns As Object

    Event Progress(CurrentStep As Integer, TotalSteps As Integer, Description As String)
    Event StepProgress(CurrentStep As Integer, Percent As Integer, Description As String)
    Event ExecuteExternal(Cmd As String)

End Interface
