' Declares one event that carries a run-data log type and its message text.
Imports TBG = PELVORIO.TBGlobals

Public Interface ILogMessage
    Event LogMessage(LogType As TBG.RunDataTypes, Message As String)
End Interface
