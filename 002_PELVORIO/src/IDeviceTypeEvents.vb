' Declares the events a device type raises: integer percent progress and typed log messages.
Imports TBG = PELVORIO.TBGlobals

Public Interface IDeviceTypeEvents
    Event Progress(Percent As Integer)
    Event LogMessage(LogType As TBG.RunDataTypes, Message As String)
End Interface
