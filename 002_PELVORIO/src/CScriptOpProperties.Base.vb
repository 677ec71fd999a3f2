''' <summary>
''' Base of the settings of a script step: the step row, its script item and its Properties.
''' </summary>
Public MustInherit Class CScriptOpProperties

    Private m_ScriptOp As RTScripts.RUNTIMESCRIPTOPRow

    Public Sub New(ByVal ScriptOp As RTScripts.RUNTIMESCRIPTOPRow)
        m_ScriptOp = ScriptOp
        If m_ScriptOp.Properties Is Nothing Then m_ScriptOp.MakeProperties()
    End Sub

    Public Shared Function ScriptOpProperties(ByVal ScriptOp As RTScripts.RUNTIMESCRIPTOPRow) As CScriptOpProperties
        Select Case ScriptOp.Operation
            Case TBGlobals.RTScriptItemOps.Read
                Return New CScriptReadOpProperties(ScriptOp)
            Case TBGlobals.RTScriptItemOps.Load
                Return New CScriptLoadOpProperties(ScriptOp)
            Case TBGlobals.RTScriptItemOps.Map
                Return New CScriptMapOpProperties(ScriptOp)
            Case TBGlobals.RTScriptItemOps.Write
                Return New CScriptWriteOpProperties(ScriptOp)
            Case TBGlobals.RTScriptItemOps.Exec
                Return New CScriptExecOpProperties(ScriptOp)
            Case Else
                Return Nothing
        End Select
    End Function

    Public ReadOnly Property ScriptOp() As RTScripts.RUNTIMESCRIPTOPRow
        Get
            Return m_ScriptOp
        End Get
    End Property

    Public ReadOnly Property ScriptItem() As RTScripts.RUNTIMESCRIPTITEMRow
        Get
            Return m_ScriptOp.ScriptItem()
        End Get
    End Property

    Protected ReadOnly Property Properties() As RTScripts.RTPROPERTIESRow
        Get
            Return m_ScriptOp.Properties
        End Get
    End Property

    Public Function Identity() As String
        Return m_ScriptOp.ID.ToString
    End Function

End Class
