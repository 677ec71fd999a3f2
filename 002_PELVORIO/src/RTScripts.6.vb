' Extends the typed RUNTIMESCRIPTOP row with script-operation behaviour on top of its column
' accessors. The op's kind, read from the OP column, decides where its source text and ASM bytes
' are kept: RTOBJECTINFO rows keyed by an object type and the op's ID. Per-op settings (disabled,
' hidden, progress, priority, tooltip, shared properties, and the lists of user tables and
' reports) are RTVALUE rows in the op's RTPROPERTIES row, addressed by value index and order.
' Getters return defaults while that row is missing, and setters create it through MakeProperties
' first. GenerateCode regenerates source from the op's properties object, and ScriptInfo copies
' the op with its related rows into a standalone dataset.
Imports PELVORIO.TBGlobals

Imports System.DateTime
Imports System.Text
Imports System.Data.SqlClient

Partial Public Class RTScripts
    Inherits Global.System.Data.DataSet

    Partial Public Class RUNTIMESCRIPTOPRow
        Inherits Global.System.Data.DataRow

        ''' <summary>
        ''' Value order, within value index 0, of the tooltip text slot. The other scalar settings
        ''' use the low orders 1 to 7 of the same index.
        ''' </summary>
        Private Const TOOLTIP_ORDER As Integer = 45
        ''' <summary>
        ''' Value index whose values, one per order, list the op's user table layouts. The table
        ''' setter renumbers them 0, 1, 2 and so on.
        ''' </summary>
        Private Const TABLE_INDEX As Integer = 39
        ''' <summary>
        ''' Value index whose values, one per order, list the op's reports. AddReport appends after
        ''' the last order, and RemoveReport compacts the orders back to 0..n-1.
        ''' </summary>
        Private Const REPORTS_INDEX As Integer = 110

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property SITEID() As Integer
            Get
                ' The column is cast directly with no null check, so a DBNull SITEID raises an
                ' InvalidCastException here. MakeProperties guards against this case before it
                ' copies the value.
                Return CType(Me(Me.tableRUNTIMESCRIPTOP.SITEIDColumn),Integer)
            End Get
            Set
                Me(Me.tableRUNTIMESCRIPTOP.SITEIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ID() As Decimal
            Get
                Return CType(Me(Me.tableRUNTIMESCRIPTOP.IDColumn),Decimal)
            End Get
            Set
                Me(Me.tableRUNTIMESCRIPTOP.IDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property SCRIPTITEMID() As Decimal
            Get
                Return CType(Me(Me.tableRUNTIMESCRIPTOP.SCRIPTITEMIDColumn),Decimal)
            End Get
            Set
                Me(Me.tableRUNTIMESCRIPTOP.SCRIPTITEMIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property OP() As Integer
            Get
                Return CType(Me(Me.tableRUNTIMESCRIPTOP.OPColumn),Integer)
            End Get
            Set
                Me(Me.tableRUNTIMESCRIPTOP.OPColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property _ALIAS() As String
            Get
                Try 
                    ' A DBNull alias makes the cast fail. The failure is rethrown as a
                    ' StrongTypingException, so callers should test Is_ALIASNull first, as AliasOp
                    ' does.
                    Return CType(Me(Me.tableRUNTIMESCRIPTOP.ALIASColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(My.Resources.msg_null,e)
                End Try
            End Get
            Set
                Me(Me.tableRUNTIMESCRIPTOP.ALIASColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property PROPID() As Decimal
            Get
                Try 
                    ' PROPID can be DBNull. In that case the failed cast surfaces as a
                    ' StrongTypingException, so IsPROPIDNull should be checked before reading.
                    Return CType(Me(Me.tableRUNTIMESCRIPTOP.PROPIDColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(My.Resources.str9872,e)
                End Try
            End Get
            Set
                Me(Me.tableRUNTIMESCRIPTOP.PROPIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property RUNTIMESCRIPTITEMRow() As RUNTIMESCRIPTITEMRow
            Get
                ' Follows the parent relation named by the resource key to the owning script item
                ' row. ScriptItem, SourceName and the Reports setter reach the item's Layout
                ' through this.
                Return CType(Me.GetParentRow(Me.Table.ParentRelations(My.Resources.hy.Ce)),RUNTIMESCRIPTITEMRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations(My.Resources.hy.Ce))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property RTPROPERTIESRow() As RTPROPERTIESRow
            Get
                ' Parent relation to the op's RTPROPERTIES row. Nothing here means the op has no
                ' settings yet, and every settings getter below then returns its default.
                Return CType(Me.GetParentRow(Me.Table.ParentRelations(My.Resources.hy.CF)),RTPROPERTIESRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations(My.Resources.hy.CF))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function Is_ALIASNull() As Boolean
            Return Me.IsNull(Me.tableRUNTIMESCRIPTOP.ALIASColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub Set_ALIASNull()
            Me(Me.tableRUNTIMESCRIPTOP.ALIASColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function IsPROPIDNull() As Boolean
            Return Me.IsNull(Me.tableRUNTIMESCRIPTOP.PROPIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub SetPROPIDNull()
            Me(Me.tableRUNTIMESCRIPTOP.PROPIDColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Held in m_scriptItemFromSeq rather than in a table column. It therefore travels with
        ''' this row object only and is not copied by Merge in ScriptInfo.
        ''' </summary>
        Public Property ScriptItemFromSeq As Integer
            Get
                Return m_scriptItemFromSeq
            End Get
            Set(ByVal Value As Integer)
                m_scriptItemFromSeq = Value
            End Set
        End Property

#Region " Public Methods "

#Region " Source Functions "
        ''' <summary>
        ''' Regenerates the op's stored source from its typed properties object. For Read, Write and
        ''' Map ops the compiler produces new text, which the Source setter stores in the matching
        ''' RTOBJECTINFO row. For an Exec op the direction is reversed: the stored code block is
        ''' copied into the properties object's Code.
        ''' </summary>
        Public Sub GenerateCode()

            Dim pc As CScriptOpProperties = OpProperties()
            Try
                If TypeOf pc Is CScriptReadOpProperties Then
                    ' An existing source is cleared before generation starts. This way the
                    ' previous text does not linger in the row while the compiler runs.
                    If HasSource() Then Source = Nothing
                    Source = TBCompiler().GenerateReadSource(CType(pc, CScriptReadOpProperties))
                ElseIf TypeOf pc Is CScriptWriteOpProperties Then
                    If HasSource() Then Source = Nothing
                    Source = TBCompiler().GenerateWriteSource(CType(pc, CScriptWriteOpProperties))
                ElseIf TypeOf pc Is CScriptMapOpProperties Then
                    If HasSource() Then Source = Nothing
                    Source = TBCompiler().GenerateMappingSource(CType(pc, CScriptMapOpProperties))
                ElseIf TypeOf pc Is CScriptExecOpProperties Then
                    ' OpProperties is called again here rather than reusing pc, but both come from
                    ' the same factory for this row.
                    CType(OpProperties(), CScriptExecOpProperties).Code = Source
                End If
            Catch ex As Exception
                ' Any generation failure leaves the op with no stored source, so HasSource-based
                ' checks see it as needing generation, and the exception still reaches the caller.
                Source = Nothing
                Throw ex
            End Try
        End Sub

        ''' <summary>
        ''' Builds a valid identifier for the op's generated code. The name comes from a resource
        ''' format string filled with the device type's class name and the op's Identity for Read
        ''' and Write, with Identity for Map and for code Exec, and with the row ID for any other
        ''' op. Nothing is returned whenever the inputs needed for the name are missing.
        ''' </summary>
        Public Function SourceName() As String

            Select Case Operation
                Case TBGlobals.RTScriptItemOps.Read
                    Dim pc As CScriptReadOpProperties = OpProperties()
                    Dim dvt As CDevTypeProperties = pc.DeviceTypeProperties
                    ' A Read op with no device type properties, or whose script item has no
                    ' Layout, has no name. Returning Nothing here lets callers skip it.
                    If dvt Is Nothing OrElse Me.RUNTIMESCRIPTITEMRow.Layout Is Nothing Then
                        Return Nothing
                    Else
                        Return TBCompiler.MakeValidName(String.Format(My.Resources.str8883, dvt.ClassName, pc.Identity))
                    End If

                Case TBGlobals.RTScriptItemOps.Write
                    Dim pcw As CScriptWriteOpProperties = OpProperties()
                    Dim dvt As CDevTypeProperties = pcw.DeviceTypeProperties
                    If dvt Is Nothing OrElse Me.RUNTIMESCRIPTITEMRow.Layout Is Nothing Then
                        Return Nothing
                    Else
                        Return TBCompiler.MakeValidName(String.Format(My.Resources.str8883, dvt.ClassName, pcw.Identity))
                    End If

                Case TBGlobals.RTScriptItemOps.Map
                    Dim pcm As CScriptMapOpProperties = OpProperties()
                    ' Without a mapping set there is nothing to generate, so no name is produced.
                    If pcm.MappingSet Is Nothing Then
                        Return Nothing
                    Else
                        Return TBCompiler.MakeValidName(String.Format(My.Resources.str8886, pcm.Identity))
                    End If

                Case TBGlobals.RTScriptItemOps.Exec
                    Dim pce As CScriptExecOpProperties = OpProperties()
                    ' Library-based Exec ops take their name from the referenced library. When no
                    ' library is set, they fall back to a fixed resource value.
                    If pce.CodeType = CScriptExecOpProperties.CodeTypes.Library Then
                        If pce.CodeLibrary IsNot Nothing Then
                            Return pce.CodeLibrary.SourceName
                        Else
                            Return My.Resources.hy.c
                        End If
                    Else
                        Return TBCompiler.MakeValidName(String.Format(My.Resources.str8888, pce.Identity))
                    End If

                Case Else
                    Return TBCompiler.MakeValidName(String.Format(My.Resources.str8889, ID))
            End Select

        End Function

        Public Function RequiresSource() As Boolean
            ' True only for Read, Map and Write ops; these are the ops whose source comes from
            ' generation. Exec and any other op return False.
            Return Operation = TBGlobals.RTScriptItemOps.Read OrElse Operation = TBGlobals.RTScriptItemOps.Map OrElse Operation = TBGlobals.RTScriptItemOps.Write
        End Function

        Public Function HasSource() As Boolean

            ' The containing dataset is needed because source rows live in its RTOBJECTINFO table,
            ' not in this row.
            Dim di As RTScripts = Me.Table.DataSet

            Select Case Operation
                Case TBGlobals.RTScriptItemOps.Map
                    ' Source counts as present only if the object-info row exists, its OBJDATA is
                    ' not null, and it is non-empty. The key depends on the operation: mapping
                    ' source for Map, device I/O source for Read and Write, code block for code Exec.
                    Return di.RTOBJECTINFO.FindByOBJTYPEOBJID(TBGlobals.ObjectTypes.MappingSource, ID) IsNot Nothing AndAlso Not di.RTOBJECTINFO.FindByOBJTYPEOBJID(TBGlobals.ObjectTypes.MappingSource, ID).IsOBJDATANull AndAlso di.RTOBJECTINFO.FindByOBJTYPEOBJID(TBGlobals.ObjectTypes.MappingSource, ID).OBJDATA.Length > 0
                ' Read and Write ops share the DevTypeIOSource object type. Both kinds therefore
                ' keep their source under the same (type, ID) key pattern.
                Case TBGlobals.RTScriptItemOps.Read, TBGlobals.RTScriptItemOps.Write
                    Return di.RTOBJECTINFO.FindByOBJTYPEOBJID(TBGlobals.ObjectTypes.DevTypeIOSource, ID) IsNot Nothing AndAlso Not di.RTOBJECTINFO.FindByOBJTYPEOBJID(TBGlobals.ObjectTypes.DevTypeIOSource, ID).IsOBJDATANull AndAlso di.RTOBJECTINFO.FindByOBJTYPEOBJID(TBGlobals.ObjectTypes.DevTypeIOSource, ID).OBJDATA.Length > 0
                Case TBGlobals.RTScriptItemOps.Exec
                    Dim pe As CScriptExecOpProperties = OpProperties()
                    ' Library-based Exec ops keep no code block, so they fall through to False
                    ' below.
                    If pe.CodeType = CScriptExecOpProperties.CodeTypes.Code Then
                        Return di.RTOBJECTINFO.FindByOBJTYPEOBJID(TBGlobals.ObjectTypes.ExecCodeBlock, ID) IsNot Nothing AndAlso Not di.RTOBJECTINFO.FindByOBJTYPEOBJID(TBGlobals.ObjectTypes.ExecCodeBlock, ID).IsOBJDATANull AndAlso di.RTOBJECTINFO.FindByOBJTYPEOBJID(TBGlobals.ObjectTypes.ExecCodeBlock, ID).OBJDATA.Length > 0
                    End If
            End Select
            ' Reached for library Exec ops and for any op kind not handled above.
            Return False

        End Function

        ''' <summary>
        ''' Reads and writes the op's source text through the RTOBJECTINFO row selected by op kind
        ''' and ID. It uses the same key choice as HasSource.
        ''' </summary>
        Public Property Source() As String
            Get
                Dim di As RTScripts = Me.Table.DataSet
                Dim dro As RTOBJECTINFORow = Nothing
                Select Case Operation
                    Case TBGlobals.RTScriptItemOps.Map
                        dro = di.RTOBJECTINFO.FindByOBJTYPEOBJID(TBGlobals.ObjectTypes.MappingSource, ID)
                    Case TBGlobals.RTScriptItemOps.Read, TBGlobals.RTScriptItemOps.Write
                        dro = di.RTOBJECTINFO.FindByOBJTYPEOBJID(TBGlobals.ObjectTypes.DevTypeIOSource, ID)
                    Case TBGlobals.RTScriptItemOps.Exec
                        Dim pe As CScriptExecOpProperties = OpProperties()
                        If pe.CodeType = CScriptExecOpProperties.CodeTypes.Code Then
                            dro = di.RTOBJECTINFO.FindByOBJTYPEOBJID(TBGlobals.ObjectTypes.ExecCodeBlock, ID)
                        End If
                End Select
                ' A missing row yields Nothing. This includes library Exec ops and unlisted op
                ' kinds, which leave dro unset.
                Return If(dro Is Nothing, Nothing, dro.Source)
            End Get
            Set(ByVal Value As String)
                ' The source (generated, or a code Exec's own) is stored where the getter reads it.
                If Not RequiresSource() AndAlso Operation <> TBGlobals.RTScriptItemOps.Exec Then Return
                Dim di As RTScripts = Me.Table.DataSet
                ' Chooses the object type for the op: Map uses MappingSource, Exec uses
                ' ExecCodeBlock, and Read and Write use DevTypeIOSource. Because of the guard
                ' above, only these four kinds reach this line.
                Dim ot As TBGlobals.ObjectTypes = If(Operation = TBGlobals.RTScriptItemOps.Map, TBGlobals.ObjectTypes.MappingSource, If(Operation = TBGlobals.RTScriptItemOps.Exec, TBGlobals.ObjectTypes.ExecCodeBlock, TBGlobals.ObjectTypes.DevTypeIOSource))
                Dim dro As RTOBJECTINFORow = di.RTOBJECTINFO.FindByOBJTYPEOBJID(ot, ID)
                ' Clearing a source that was never stored does nothing, so no empty object-info
                ' row is created. For example, Source = "" on a new Map op adds no row.
                If dro Is Nothing AndAlso String.IsNullOrEmpty(Value) Then Return
                ' The first non-empty source creates the (type, ID) row for this site, tagged as
                ' belonging to the RTScripts dataset.
                If dro Is Nothing Then dro = di.RTOBJECTINFO.AddRTOBJECTINFORow(SITEID, ot, ID, Nothing, TBGlobals.DatasetTypes.DSRTScripts)
                dro.Source = Value
            End Set
        End Property


        ''' <summary>
        ''' True only for Read and Write ops whose DevTypeIOASM row exists and holds non-null,
        ''' non-empty OBJDATA.
        ''' </summary>
        Public Function HasASM() As Boolean
            If Operation = TBGlobals.RTScriptItemOps.Read OrElse Operation = TBGlobals.RTScriptItemOps.Write Then
                Dim di As RTScripts = Me.Table.DataSet
                Return di.RTOBJECTINFO.FindByOBJTYPEOBJID(TBGlobals.ObjectTypes.DevTypeIOASM, ID) IsNot Nothing AndAlso Not di.RTOBJECTINFO.FindByOBJTYPEOBJID(TBGlobals.ObjectTypes.DevTypeIOASM, ID).IsOBJDATANull AndAlso di.RTOBJECTINFO.FindByOBJTYPEOBJID(TBGlobals.ObjectTypes.DevTypeIOASM, ID).OBJDATA.Length > 0
            Else
                Return False
            End If
        End Function

        Public Property ASM() As Byte()
            Get
                Dim asmData As Byte() = Nothing
                If Operation = TBGlobals.RTScriptItemOps.Read OrElse Operation = TBGlobals.RTScriptItemOps.Write Then
                    ' ASM bytes are looked up under DevTypeIOASM with the op's ID. They are kept
                    ' separate from the DevTypeIOSource row that holds the text.
                    Dim rtse As RTScripts.RTOBJECTINFORow = CType(Me.Table.DataSet, RTScripts).RTOBJECTINFO.FindByOBJTYPEOBJID(TBGlobals.ObjectTypes.DevTypeIOASM, ID)
                    If rtse IsNot Nothing Then
                        asmData = rtse.ASM
                    End If
                End If
                ' Nothing for every op that is neither Read nor Write, and also when no ASM row
                ' exists.
                Return asmData
            End Get
            Set(ByVal value As Byte())

                ' Setting ASM on any other op kind is silently ignored.
                If Operation <> TBGlobals.RTScriptItemOps.Read AndAlso Operation <> TBGlobals.RTScriptItemOps.Write Then
                    Return
                End If

                Dim asmData As Byte() = value
                Dim di As RTScripts = Me.Table.DataSet
                Dim dro As RTOBJECTINFORow = di.RTOBJECTINFO.FindByOBJTYPEOBJID(TBGlobals.ObjectTypes.DevTypeIOASM, ID)

                ' A non-empty array creates the (DevTypeIOASM, ID) row if it is missing. Nothing or
                ' an empty array nulls OBJDATA but keeps the row, so HasASM then reports False.
                If asmData IsNot Nothing AndAlso asmData.Length > 0 Then
                    If dro Is Nothing Then
                        dro = di.RTOBJECTINFO.AddRTOBJECTINFORow(SITEID, TBGlobals.ObjectTypes.DevTypeIOASM, ID, Nothing, TBGlobals.DatasetTypes.DSRTScripts)
                    End If
                    dro.ASM = asmData
                Else
                    If dro IsNot Nothing AndAlso Not dro.IsOBJDATANull Then
                        ' The row is kept with null data, so HasASM and the getter then see no
                        ' ASM.
                        dro.SetOBJDATANull()
                    End If
                End If
            End Set
        End Property

        ''' <summary>
        ''' Inverse view of Disabled; it shares the same stored slot.
        ''' </summary>
        Public Property Enabled As Boolean
            Get
                Return Not Disabled
            End Get
            Set(ByVal Value As Boolean)
                Disabled = Not Value
            End Set
        End Property

        ''' <summary>
        ''' Stored at value index 0, order 1. The getter accepts only a vtBoolean value, so an
        ''' absent slot or a slot of another type reads as False.
        ''' </summary>
        Public Property Disabled As Boolean
            Get
                If Properties IsNot Nothing Then
                    Dim v As RTScripts.RTVALUERow = Properties.Value(0, 1)
                    If v IsNot Nothing AndAlso v.NumType = TBGlobals.ValueTypes.vtBoolean Then
                        Return v.NumberObject
                    End If
                End If
                Return False
            End Get
            Set(ByVal Value As Boolean)
                ' Creating the properties row first guarantees that Properties is not Nothing for
                ' the lookup and add that follow.
                If Properties Is Nothing Then MakeProperties()
                Dim v As RTScripts.RTVALUERow = Properties.Value(0, 1)
                If v Is Nothing Then
                    ' The first write adds the slot. Later writes update its NumberObject in
                    ' place, so at most this code adds one slot per order.
                    Properties.AddValue(0, 1, Value, Nothing)
                Else
                    v.NumberObject = Value
                End If
            End Set
        End Property

        ''' <summary>
        ''' Inverse view of Hidden; it shares the same stored slot.
        ''' </summary>
        Public Property Visible As Boolean
            Get
                Return Not Hidden
            End Get
            Set(ByVal Value As Boolean)
                Hidden = Not Value
            End Set
        End Property

        ''' <summary>
        ''' Stored at value index 0, order 4, with the same vtBoolean check and a False default as
        ''' Disabled.
        ''' </summary>
        Public Property Hidden As Boolean
            Get
                If Properties IsNot Nothing Then
                    Dim v As RTScripts.RTVALUERow = Properties.Value(0, 4)
                    If v IsNot Nothing AndAlso v.NumType = TBGlobals.ValueTypes.vtBoolean Then
                        Return v.NumberObject
                    End If
                End If
                Return False
            End Get
            Set(ByVal Value As Boolean)
                If Properties Is Nothing Then MakeProperties()
                Dim v As RTScripts.RTVALUERow = Properties.Value(0, 4)
                If v Is Nothing Then
                    Properties.AddValue(0, 4, Value, Nothing)
                Else
                    v.NumberObject = Value
                End If
            End Set
        End Property

        ''' <summary>
        ''' Stored at value index 0, order 2. Unlike the other flags, it defaults to True when unset
        ''' or not boolean.
        ''' </summary>
        Public Property ShowProgress As Boolean
            Get
                If Properties IsNot Nothing Then
                    Dim v As RTScripts.RTVALUERow = Properties.Value(0, 2)
                    If v IsNot Nothing AndAlso v.NumType = TBGlobals.ValueTypes.vtBoolean Then
                        Return v.NumberObject
                    End If
                End If
                Return True
            End Get
            Set(ByVal Value As Boolean)
                If Properties Is Nothing Then MakeProperties()
                Dim v As RTScripts.RTVALUERow = Properties.Value(0, 2)
                If v Is Nothing Then
                    Properties.AddValue(0, 2, Value, Nothing)
                Else
                    v.NumberObject = Value
                End If
            End Set
        End Property

        ''' <summary>
        ''' Stored at value index 0, order 3 as a vtScriptItem value. The value's NumberObject
        ''' resolves to the referenced script item row, and the getter returns Nothing when the slot
        ''' is absent or of another type.
        ''' </summary>
        Public Property ScriptItemFrom As RUNTIMESCRIPTITEMRow
            Get
                If Properties IsNot Nothing Then
                    Dim v As RTScripts.RTVALUERow = Properties.Value(0, 3)
                    If v IsNot Nothing AndAlso v.NumType = TBGlobals.ValueTypes.vtScriptItem Then
                        Return v.NumberObject
                    End If
                End If
                Return Nothing
            End Get
            Set(ByVal Value As RUNTIMESCRIPTITEMRow)
                If Properties Is Nothing Then MakeProperties()
                Dim v As RTScripts.RTVALUERow = Properties.Value(0, 3)
                If v Is Nothing Then
                    Properties.AddValue(0, 3, Value, Nothing)
                Else
                    v.NumberObject = Value
                End If
            End Set
        End Property

        Public Function HasToolTip() As Boolean
            ' Both Nothing and an empty tooltip count as having none.
            Return Not String.IsNullOrEmpty(ToolTip)
        End Function

        ''' <summary>
        ''' Tooltip text kept at value index 0, order TOOLTIP_ORDER. The slot is recognised by
        ''' having non-null VALUETEXT rather than by its number type.
        ''' </summary>
        Public Property ToolTip As String
            Get
                If Properties IsNot Nothing Then
                    Dim v As RTScripts.RTVALUERow = Properties.Value(0, TOOLTIP_ORDER)
                    If v IsNot Nothing AndAlso Not v.IsVALUETEXTNull Then
                        Return v.TextObject
                    End If
                End If
                Return Nothing
            End Get
            Set(ByVal Value As String)
                If Properties Is Nothing Then MakeProperties()
                Dim v As RTScripts.RTVALUERow = Properties.Value(0, TOOLTIP_ORDER)
                If String.IsNullOrEmpty(Value) Then
                    ' An empty or Nothing tooltip removes the slot entirely rather than storing
                    ' empty text.
                    If v IsNot Nothing Then v.Delete()
                Else
                    If v Is Nothing Then
                        ' The slot is created with the resource placeholder text, then overwritten
                        ' with the real value on the next line.
                        v = Properties.AddTextValue(0, TOOLTIP_ORDER, My.Resources.hy.c, False)
                    End If
                    v.TextObject = Value
                End If
            End Set
        End Property

        ''' <summary>
        ''' Reports listed under REPORTS_INDEX, returned as a typed array built from each value's
        ''' NumberObject. The result is empty when the op has no properties row.
        ''' </summary>
        Public Property Reports As Reports.TBREPORTRow()
            Get
                Dim li As New ArrayList
                If Properties IsNot Nothing Then
                    Dim out() As RTScripts.RTVALUERow = Properties.Values(REPORTS_INDEX, True)
                    For Each rv As RTScripts.RTVALUERow In out
                        li.Add(rv.NumberObject)
                    Next
                End If
                Return li.ToArray(GetType(Reports.TBREPORTRow))
            End Get
            Set(ByVal Value As Reports.TBREPORTRow())
                If Properties Is Nothing Then MakeProperties()

                ' Every existing report value is deleted before the new list is written. Assigning
                ' an empty array therefore clears all reports.
                Dim out() As RTScripts.RTVALUERow = Properties.Values(REPORTS_INDEX, True)
                For Each rv As RTScripts.RTVALUERow In out
                    rv.Delete()
                Next


                Dim ndx As Integer = 0
                Dim tables() As Reports.TBREPORTRow = Value

                For Each t As Reports.TBREPORTRow In tables
                    ' Only reports whose DataLayout is the same object as the script item's Layout
                    ' are kept. Orders stay consecutive: of reports A, B and C where only B has a
                    ' different layout, A gets order 0 and C gets order 1.
                    If t.DataLayout Is Me.ScriptItem.Layout Then
                        Call Properties.AddNumberValue(REPORTS_INDEX, ndx, t)
                        ndx += 1
                    End If
                Next
            End Set
        End Property

        ''' <summary>
        ''' Appends one report after the existing ones; a Nothing report is ignored.
        ''' </summary>
        Public Sub AddReport(ByVal Report As Reports.TBREPORTRow)
            If Report IsNot Nothing Then
                Dim ndx As Integer = 0
                Dim vals() As RTVALUERow = Properties.Values(REPORTS_INDEX, True)
                If vals.Length > 0 Then
                    ' The next order is one past the VALUEORDER of the last value returned. For
                    ' example, existing orders 0, 1 and 4 give the new report order 5.
                    ndx = vals(vals.GetUpperBound(0)).VALUEORDER + 1
                End If
                Properties.AddNumberValue(REPORTS_INDEX, ndx, Report)
            End If
        End Sub


        ''' <summary>
        ''' Removes every value that references this exact report instance, using a reference
        ''' comparison. It then renumbers what is left.
        ''' </summary>
        Public Sub RemoveReport(ByVal Report As Reports.TBREPORTRow)
            Dim out() As RTScripts.RTVALUERow = Properties.Values(REPORTS_INDEX, True)
            For Each rv As RTScripts.RTVALUERow In out
                If rv.NumberObject Is Report Then
                    rv.Delete()
                End If
            Next
            'reorder 
            Dim vals() As RTVALUERow = Properties.Values(REPORTS_INDEX, True)
            If vals.Length > 0 Then
                For i As Integer = 0 To vals.GetUpperBound(0)
                    ' Compacts the orders so they run 0..n-1 again. For example, after removing
                    ' order 1 from 0, 1, 2, the remaining values become 0 and 1.
                    vals(i).VALUEORDER = i
                Next
            End If
        End Sub

        ''' <summary>
        ''' Stored at value index 0, order 5. The getter's Return Nothing converts to False for a
        ''' Boolean.
        ''' </summary>
        Public Property DataView As Boolean
            Get
                If Properties IsNot Nothing Then
                    Dim v As RTScripts.RTVALUERow = Properties.Value(0, 5)
                    If v IsNot Nothing AndAlso v.NumType = TBGlobals.ValueTypes.vtBoolean Then
                        Return v.NumberObject
                    End If
                End If
                Return Nothing
            End Get
            Set(ByVal Value As Boolean)
                If Properties Is Nothing Then MakeProperties()
                Dim v As RTScripts.RTVALUERow = Properties.Value(0, 5)
                If v Is Nothing Then
                    Properties.AddNumberValue(0, 5, Value)
                Else
                    v.NumberObject = Value
                End If
            End Set
        End Property


        ''' <summary>
        ''' Stored at value index 0, order 6, and only accepted as vtInteger. Return Nothing yields
        ''' 0 when the slot is unset.
        ''' </summary>
        Public Property Priority As Integer
            Get
                If Properties IsNot Nothing Then
                    Dim v As RTScripts.RTVALUERow = Properties.Value(0, 6)
                    If v IsNot Nothing AndAlso v.NumType = TBGlobals.ValueTypes.vtInteger Then
                        Return v.NumberObject
                    End If
                End If
                Return Nothing
            End Get
            Set(ByVal Value As Integer)
                If Properties Is Nothing Then MakeProperties()
                Dim v As RTScripts.RTVALUERow = Properties.Value(0, 6)
                If v Is Nothing Then
                    Properties.AddNumberValue(0, 6, Value)
                Else
                    v.NumberObject = Value
                End If
            End Set
        End Property

        ''' <summary>
        ''' Raw VALUENUMBER of every table value. Unlike UserTables, it includes entries whose
        ''' NumberObject no longer resolves to a layout row.
        ''' </summary>
        Public Function UserTableIDs() As Decimal()
            Dim li As New List(Of Decimal)
            If Properties IsNot Nothing Then
                Dim out() As RTScripts.RTVALUERow = Properties.Values(TABLE_INDEX, True)
                For Each rv As RTScripts.RTVALUERow In out
                    li.Add(rv.VALUENUMBER)
                Next
            End If
            Return li.ToArray()
        End Function

        Public Property UserTables As UserTables.TABLELAYOUTRow()
            Get
                Dim li As New List(Of UserTables.TABLELAYOUTRow)
                If Properties IsNot Nothing Then
                    Dim out() As RTScripts.RTVALUERow = Properties.Values(TABLE_INDEX, True)
                    For Each rv As RTScripts.RTVALUERow In out
                        ' Values whose referenced table layout cannot be resolved are skipped. As
                        ' a result, the array can be shorter than UserTableIDs.
                        If rv.NumberObject IsNot Nothing Then
                            li.Add(rv.NumberObject)
                        End If
                    Next
                End If
                Return li.ToArray()
            End Get
            Set(ByVal Value As UserTables.TABLELAYOUTRow())
                If Properties Is Nothing Then MakeProperties()

                'remove existing value(s) 
                For Each rv As RTScripts.RTVALUERow In Properties.Values(TABLE_INDEX, True)
                    ' Existing table entries are deleted first, so the assignment replaces the
                    ' list rather than adding to it.
                    rv.Delete()
                Next

                Dim ndx As Integer = 0
                Dim tables() As UserTables.TABLELAYOUTRow = Value

                For Each t As UserTables.TABLELAYOUTRow In tables
                    ' Tables are stored in array order with orders 0, 1, 2 and so on.
                    Call Properties.AddNumberValue(TABLE_INDEX, ndx, t)
                    ndx += 1
                Next

                ' For Read, Write and Map ops, the stored source is cleared after the table list
                ' changes.
                If RequiresSource() Then
                    Source = Nothing
                End If
            End Set
        End Property

        Public Function UsingSharedProperties() As Boolean
            ' True when slot 7 of value index 0 holds a vtProp reference to another properties
            ' row.
            Return SharedProperties IsNot Nothing
        End Function

        ''' <summary>
        ''' Stored at value index 0, order 7 as a vtProp value, whose NumberObject resolves to the
        ''' referenced RTPROPERTIES row.
        ''' </summary>
        Public Property SharedProperties As RTScripts.RTPROPERTIESRow
            Get
                If Properties IsNot Nothing Then
                    Dim v As RTScripts.RTVALUERow = Properties.Value(0, 7)
                    If v IsNot Nothing AndAlso v.NumType = TBGlobals.ValueTypes.vtProp Then
                        Return v.NumberObject
                    End If
                End If
                Return Nothing
            End Get
            Set(ByVal Value As RTScripts.RTPROPERTIESRow)
                If Properties Is Nothing Then MakeProperties()
                Dim v As RTScripts.RTVALUERow = Properties.Value(0, 7)
                If v Is Nothing Then
                    Properties.AddNumberValue(0, 7, Value)
                Else
                    v.NumberObject = Value
                End If
            End Set
        End Property

        ''' <summary>
        ''' Finds the ops that point at this op's properties row through their own SharedProperties
        ''' slot. It returns an empty list when this op has no properties.
        ''' </summary>
        Public Function SharedByOps() As List(Of RTScripts.RUNTIMESCRIPTOPRow)
            Dim rt As RTScripts = Me.Table.DataSet
            Dim ops As New List(Of RTScripts.RUNTIMESCRIPTOPRow)
            If Properties IsNot Nothing Then
                ' Scans every RTVALUE row in the dataset. Deleted and detached rows are filtered
                ' out before their columns are read, because reading a deleted row's current
                ' values throws. The remaining rows must match the shared-properties slot (index
                ' 0, order 7, vtProp) whose number equals this op's properties ID.
                Dim out As IEnumerable(Of RTScripts.RTVALUERow) = (From v As RTScripts.RTVALUERow In rt.RTVALUE _
                                                    Where v.RowState <> DataRowState.Deleted _
                                                        AndAlso v.RowState <> DataRowState.Detached _
                                                        AndAlso v.VALUEINDEX = 0 _
                                                        AndAlso v.VALUEORDER = 7 _
                                                        AndAlso v.NumType = TBGlobals.ValueTypes.vtProp _
                                                        AndAlso v.VALUENUMBER = Properties.ID)
                For Each rv As RTScripts.RTVALUERow In out
                    ' From each matching value, the walk goes up to its value set, then to the
                    ' properties rows using that set, and finally to every op owning those
                    ' properties.
                    Dim ps() As RTScripts.RTPROPERTIESRow = rv.RTVALUESETRow.GetRTPROPERTIESRows
                    For Each p As RTScripts.RTPROPERTIESRow In ps
                        Dim spos() As RTScripts.RUNTIMESCRIPTOPRow = p.GetRUNTIMESCRIPTOPRows
                        For Each sp As RTScripts.RUNTIMESCRIPTOPRow In spos
                            ops.Add(sp)
                        Next
                    Next
                Next
            End If
            Return ops
        End Function

#End Region                 'Source Functions

        Public Property Operation As TBGlobals.RTScriptItemOps
            Get
                ' The raw OP integer is cast to the op enum. Values outside the enum still pass
                ' through and reach the Case Else branches above.
                Return CType(OP, TBGlobals.RTScriptItemOps)
            End Get
            Set(ByVal Value As TBGlobals.RTScriptItemOps)
                OP = Value
            End Set
        End Property

        Public Function OpProperties() As CScriptOpProperties
            ' The typed properties object is produced by a factory from this row. Its runtime type
            ' is what GenerateCode tests with TypeOf.
            Return CScriptOpProperties.ScriptOpProperties(Me)
        End Function

        Public Function ScriptItem() As RUNTIMESCRIPTITEMRow
            Return Me.RUNTIMESCRIPTITEMRow
        End Function

        Public Property Properties As RTSCRIPTS.RTPROPERTIESRow
            Get
                Return Me.RTPROPERTIESRow
            End Get
            Set(ByVal value As RTSCRIPTS.RTPROPERTIESRow)
                Me.RTPROPERTIESRow = value
            End Set
        End Property

        ''' <summary>
        ''' Builds a separate RTScripts dataset containing this op and its related rows. The dataset
        ''' is seeded with a SiteInfo holding only this site's row.
        ''' </summary>
        Public Function ScriptInfo() As RTScripts
            Dim rt As RTScripts = Me.Table.DataSet
            Dim sinfo As New SiteInfo
            sinfo.Merge(New SiteInfo.TBSITERow() {rt.TBSite.SiteRow()})
            Dim si As New RTScripts(sinfo)
            ' Constraints are turned off so this op row and its children can be merged without
            ' their parent rows, such as the script item, which are never copied.
            si.EnforceConstraints = False
            si.Merge(New RTScripts.RUNTIMESCRIPTOPRow() {Me})
            If Me.RTPROPERTIESRow IsNot Nothing Then
                si.Merge(New RTScripts.RTPROPERTIESRow() {Me.RTPROPERTIESRow})
                If Me.RTPROPERTIESRow.RTVALUESETRow IsNot Nothing Then
                    si.Merge(New RTScripts.RTVALUESETRow() {Me.RTPROPERTIESRow.RTVALUESETRow})
                    ' The values are merged only when the set has any. Values(True) is the same
                    ' call used to collect them.
                    If Me.RTPROPERTIESRow.RTVALUESETRow.Values(True).Count > 0 Then
                        si.Merge(Me.RTPROPERTIESRow.RTVALUESETRow.Values(True))
                    End If
                End If
            End If
            ' Copies the RTOBJECTINFO rows matched by a filter built from this op's ID. These
            ' carry the op's source and ASM.
            si.Merge(rt.RTOBJECTINFO.Select(String.Format(My.Resources.str9385, ID), My.Resources.hy.c))
            If Me.RTPROPERTIESRow IsNot Nothing Then
                ' Brings in the whole dataset that holds the property info for the op's properties
                ' row.
                si.Merge(Me.RTPROPERTIESRow.PropInfo.Table.DataSet)
            End If
            Return si
        End Function

        Public Function AliasOp() As String
            ' When the alias is null or its trimmed text equals the resource value, the
            ' operation's enum name is used instead of the alias.
            If Is_ALIASNull OrElse _ALIAS.Trim = My.Resources.hy.c Then
                Return Operation.ToString
            Else
                Return _ALIAS.Replace(My.Resources.str7644, My.Resources.str7939)
            End If
        End Function


        ''' <summary>
        ''' Replaces the op's value set with the given one and renames its properties row. When
        ''' MakeProperties has just run, the value set it created is deleted again immediately.
        ''' </summary>
        Public Function AddProperty(ByVal Name As String, ByVal ValueSet As RTScripts.RTVALUESETRow) As RTScripts.RTPROPERTIESRow
            If Me.RTPROPERTIESRow Is Nothing Then
                MakeProperties()
            End If
            Me.RTPROPERTIESRow.RTVALUESETRow.Delete()
            Me.RTPROPERTIESRow.RTVALUESETRow = ValueSet
            Me.RTPROPERTIESRow.NAME = Name
            Return Me.RTPROPERTIESRow
        End Function

        ''' <summary>
        ''' Adds one value to the op's properties after creating them if needed, and returns the new
        ''' value row.
        ''' </summary>
        Public Function AddProperty(ByVal ValueIndex As Integer, ByVal ValueOrder As Integer, ByVal NumObject As Object, ByVal TextValue As String) As RTScripts.RTVALUERow
            If Me.RTPROPERTIESRow Is Nothing Then
                MakeProperties()
            End If
            Return Me.RTPROPERTIESRow.AddValue(ValueIndex, ValueOrder, NumObject, TextValue)
        End Function

        ''' <summary>
        ''' Same as the overload above, but with an explicit value type and a decimal number instead
        ''' of an object.
        ''' </summary>
        Public Function AddProperty(ByVal ValueIndex As Integer, ByVal ValueOrder As Integer, ByVal ValueType As TBGlobals.ValueTypes, ByVal NumValue As Decimal, ByVal TextValue As String) As RTScripts.RTVALUERow
            If Me.RTPROPERTIESRow Is Nothing Then
                MakeProperties()
            End If
            Return Me.RTPROPERTIESRow.AddValue(ValueIndex, ValueOrder, ValueType, NumValue, TextValue)
        End Function

        ''' <summary>
        ''' Creates the op's RTPROPERTIES row and a fresh RTVALUESET on first use. It does nothing
        ''' when a properties row already exists, so the setters above can call it unconditionally.
        ''' </summary>
        Public Sub MakeProperties()
            Dim di As RTScripts = Me.Table.DataSet
            If Me.RTPROPERTIESRow Is Nothing Then
                Dim pi As RTScripts.RTPROPERTIESRow

                pi = di.RTPROPERTIES.NewRTPROPERTIESRow

                ' If the column named by this resource key is null, SITEID is set to 0 first. This
                ' way the copy below and the value-set row get a definite site instead of the cast
                ' failing.
                If IsNull(My.Resources.hy.W) Then SITEID = 0
                pi.SITEID = SITEID
                pi.ID = 0
                pi.DatasetType = TBGlobals.DatasetTypes.DSRTScripts
                With pi
                    .NAME = My.Resources.hy.dz & Operation.ToString
                    ' The value set is added to its table before the properties row, so the
                    ' properties row can link to an existing set.
                    .RTVALUESETRow = di.RTVALUESET.AddRTVALUESETRow(SITEID, 0, TBGlobals.DatasetTypes.DSRTScripts, My.Resources.hy.EA & Operation.ToString)
                End With
                di.RTPROPERTIES.AddRTPROPERTIESRow(pi)
                ' Linking last means the op only gains a properties row once both new rows are in
                ' their tables.
                Me.RTPROPERTIESRow = pi
            End If
        End Sub


#End Region

    End Class 'RUNTIMESCRIPTOPRow

End Class 'RTScripts
