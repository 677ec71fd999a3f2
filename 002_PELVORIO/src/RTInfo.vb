Partial Public Class RTInfo

    Private m_oSite As SiteInfo

#Region " TBSite Manipulation "

    Public Property TBSite() As SiteInfo
        Get
            Return Me.m_oSite
        End Get
        Set(value As SiteInfo)
            Me.m_oSite = value
        End Set
    End Property

#End Region

#Region " Constructors "

    ''' <summary>
    ''' Adds a run of the script to RUNINFO. With ID maintenance enabled the run gets its ID from
    ''' the site; the run starts in the Initializing state with ERRORLEVEL 0.
    ''' </summary>
    Public Function NewRun(ByVal ScriptID As Decimal) As RUNINFORow

        Dim Run As RUNINFORow = Me.RUNINFO.NewRUNINFORow

        Run.SITEID = Me.m_oSite.SiteRow().SITEID
        Run.ID = 0
        Run.SCRIPTID = ScriptID
        Run.STARTTIME = Now()
        Run.RunStatus = TBGlobals.RuntimeStatus.Initializing
        Run.ERRORLEVEL = 0

        Me.RUNINFO.AddRUNINFORow(Run)

        Return Run

    End Function

#End Region

#Region " ID Maintenance "

    Friend Sub EnableIDMaint()
        Me.RUNINFO.EnableIDMaint()
        Me.RUNDATA.EnableIDMaint()
    End Sub

    Friend Sub DisableIDMaint()
        Me.RUNINFO.DisableIDMaint()
        Me.RUNDATA.DisableIDMaint()
    End Sub

#End Region

#Region " Event Handlers "

    Friend Sub InitEventHandlers()
        Me.EnableEventHandlers()
    End Sub

    Friend Sub EnableEventHandlers()
    End Sub

    Friend Sub DisableEventHandlers()
    End Sub

#End Region

    Partial Public Class RUNINFODataTable

        Private Sub RUNINFODataTable_IDMaint(ByVal sender As Object, ByVal e As RUNINFORowChangeEvent)
            If e.Action = DataRowAction.Add AndAlso e.Row.ID = 0 Then
                Dim RunInfo As RTInfo = CType(Me.DataSet, RTInfo)
                TBGlobals.SetID(RunInfo.TBSite.SiteRow(), e.Row, RunInfo.TBSite(TBGlobals.TableIDs.idRUNINFO))
            End If
        End Sub

        Friend Sub EnableIDMaint()
            AddHandler Me.RUNINFORowChanged, AddressOf Me.RUNINFODataTable_IDMaint
        End Sub

        Friend Sub DisableIDMaint()
            RemoveHandler Me.RUNINFORowChanged, AddressOf Me.RUNINFODataTable_IDMaint
        End Sub

    End Class

    Partial Public Class RUNDATADataTable

        Private Sub RUNDATADataTable_IDMaint(ByVal sender As Object, ByVal e As RUNDATARowChangeEvent)
            If e.Action = DataRowAction.Add AndAlso e.Row.ID = 0 Then
                Dim RunInfo As RTInfo = CType(Me.DataSet, RTInfo)
                TBGlobals.SetID(RunInfo.TBSite.SiteRow(), e.Row, RunInfo.TBSite(TBGlobals.TableIDs.idRUNDATA))
            End If
        End Sub

        Friend Sub EnableIDMaint()
            AddHandler Me.RUNDATARowChanged, AddressOf Me.RUNDATADataTable_IDMaint
        End Sub

        Friend Sub DisableIDMaint()
            RemoveHandler Me.RUNDATARowChanged, AddressOf Me.RUNDATADataTable_IDMaint
        End Sub

    End Class

    Partial Public Class RUNINFORow

        Public Property RunStatus() As TBGlobals.RuntimeStatus
            Get
                Return CType(Me.STATUS, TBGlobals.RuntimeStatus)
            End Get
            Set(value As TBGlobals.RuntimeStatus)
                Me.STATUS = CInt(value)
            End Set
        End Property

        Public Function RunData() As RUNDATARow()
            Return Me.GetRUNDATARows().Where(Function(Data As RUNDATARow) Data.RowState <> DataRowState.Deleted).ToArray()
        End Function

        ''' <summary>
        ''' Every run data row that is neither a data store nor statistics.
        ''' </summary>
        Public Function Logs() As RUNDATARow()
            Return Me.RunData().Where(Function(Data As RUNDATARow) Data.DATATYPE <> TBGlobals.RunDataTypes.DataStore AndAlso Data.DATATYPE <> TBGlobals.RunDataTypes.Statistics).ToArray()
        End Function

        Public Function DataStores() As RUNDATARow()
            Return Me.RunData().Where(Function(Data As RUNDATARow) Data.DATATYPE = TBGlobals.RunDataTypes.DataStore).ToArray()
        End Function

        ''' <summary>
        ''' The log of the given type; it is added to the run when the run has none yet.
        ''' </summary>
        Public Function Log(Optional ByVal LogType As TBGlobals.RunDataTypes = TBGlobals.RunDataTypes.RunLog) As RUNDATARow
            Dim Found As RUNDATARow = Me.RunData().FirstOrDefault(Function(Data As RUNDATARow) Data.DATATYPE = LogType)
            If Found Is Nothing Then Found = Me.AddRunData(LogType, Nothing)
            Return Found
        End Function

        Public ReadOnly Property ErrorLog() As RUNDATARow
            Get
                Return Me.Log(TBGlobals.RunDataTypes.ErrorLog)
            End Get
        End Property

        ''' <summary>
        ''' The data store with the given key; it is added to the run when the run has none yet.
        ''' </summary>
        Public Function DataStore(ByVal DataKey As String) As RUNDATARow
            Dim Found As RUNDATARow = Me.DataStores().FirstOrDefault(Function(Data As RUNDATARow) Not Data.IsDATAKEYNull AndAlso Data.DATAKEY = DataKey)
            If Found Is Nothing Then Found = Me.AddRunData(TBGlobals.RunDataTypes.DataStore, DataKey)
            Return Found
        End Function

        Private Function AddRunData(ByVal DataType As TBGlobals.RunDataTypes, ByVal DataKey As String) As RUNDATARow
            Dim Table As RUNDATADataTable = CType(Me.Table.DataSet, RTInfo).RUNDATA
            Dim Data As RUNDATARow = Table.NewRUNDATARow
            Data.ID = 0
            Data.SITEID = Me.SITEID
            Data.RUNINFORow = Me
            Data.DATATYPE = DataType
            If DataKey IsNot Nothing Then Data.DATAKEY = DataKey
            Table.AddRUNDATARow(Data)
            Return Data
        End Function

    End Class

    Partial Public Class RUNDATARow

        ''' <summary>
        ''' Adds the text as a new line of the log held in DATAVALUE.
        ''' </summary>
        Public Sub AppendLog(ByVal Text As String)
            Dim Current As String = If(Me.IsDATAVALUENull, String.Empty, System.Text.Encoding.UTF8.GetString(Me.DATAVALUE))
            Me.DATAVALUE = System.Text.Encoding.UTF8.GetBytes(Current & Text & Environment.NewLine)
        End Sub

        ''' <summary>
        ''' Reads the stored data set (XML with its schema, compressed or not) into Data.
        ''' </summary>
        Public Sub GetDataStore(ByVal Data As DataSet)
            If Me.IsDATAVALUENull Then Return
            Dim Bytes As Byte() = Me.DATAVALUE
            If TBGlobals.IsCompressed(Bytes) Then Bytes = TBGlobals.Decompress(Bytes)
            Using Stream As New System.IO.MemoryStream(Bytes)
                Data.ReadXml(Stream)
            End Using
        End Sub

        Public Sub PutDataStore(ByVal Data As DataSet, ByVal Compress As Boolean)
            Using Stream As New System.IO.MemoryStream()
                Data.WriteXml(Stream, XmlWriteMode.WriteSchema)
                Me.DATAVALUE = If(Compress, TBGlobals.Compress(Stream.ToArray()), Stream.ToArray())
            End Using
        End Sub

    End Class

End Class
