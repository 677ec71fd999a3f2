''' <summary>
''' Lets an implementer signal, with no arguments, that an external execution has completed.
''' </summary>
Public Interface IExternalExecution
    Event ExternalCompleted()
End Interface
