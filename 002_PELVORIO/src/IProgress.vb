''' <summary>
''' Declares one event that reports progress as an integer percent.
''' </summary>
Public Interface IProgress
    Event Progress(Percent As Integer)
End Interface
