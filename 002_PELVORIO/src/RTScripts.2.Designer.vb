Partial Public Class RTScripts
    Inherits Global.System.Data.DataSet
    
    Partial Public Class RUNTIMESCRIPTITEMRow
        Inherits Global.System.Data.DataRow
        Implements IComparable
        
        Private Sub AddDestMapToFieldsLike(ByVal newOp As RUNTIMESCRIPTOPRow, ByVal copyOp As RUNTIMESCRIPTOPRow, ByVal dsLayout As Layout, ByVal dsUserTables As UserTables)
            Dim ds As RTScripts = CType(Me.Table.DataSet, RTScripts)
            If ((newOp.Operation = TBGlobals.RTScriptItemOps.Write) _
                        AndAlso ((newOp.SITEID <> copyOp.SITEID) _
                        AndAlso (Not (dsUserTables) Is Nothing))) Then
                Dim valCopy As RTVALUERow
                Dim valCheck As RTVALUERow
                Dim OpProperties As CScriptWriteOpProperties
                Dim tblCopy As UserTables.TABLEFIELDRow
                Dim tblChk As UserTables.TABLEFIELDRow
                Dim destFieldCopy As Layout.FIELDRow
                Dim dMapOptions As CScriptWriteOpProperties.WriteOpFieldMapping.MapOptions
                Dim PropertiesQ As Queue(Of RTVALUERow) = New Queue(Of RTVALUERow)
                'Clear the Properties
                Dim ChildVals() As RTVALUERow = newOp.Properties.Values(5, False)
                For Each valCopy In ChildVals
                    PropertiesQ.Enqueue(valCopy)
                Next
                ChildVals = newOp.Properties.Values(6, False)
                For Each valCopy In ChildVals
                    PropertiesQ.Enqueue(valCopy)
                Next
                ChildVals = newOp.Properties.Values(7, False)
                For Each valCopy In ChildVals
                    PropertiesQ.Enqueue(valCopy)
                Next
                Do While PropertiesQ.Count > 0
                    PropertiesQ.Dequeue.Delete()
                Loop

                OpProperties = newOp.OpProperties
                ChildVals = copyOp.Properties.Values(5)
                For Each valCopy In ChildVals
                    tblChk = Nothing
                    If Not (valCopy Is Nothing) AndAlso valCopy.NumType = TBGlobals.ValueTypes.vtTableField AndAlso Not valCopy.IsVALUENUMBERNull Then
                        tblCopy = dsUserTables.TABLEFIELD.FindByID(valCopy.VALUENUMBER)
                        If Not (tblCopy Is Nothing) Then
                            tblChk = OpProperties.DestinationTable.Field(tblCopy.NAME)
                        End If
                    End If
                    If Not (tblChk Is Nothing) Then
                        destFieldCopy = Nothing
                        valCheck = copyOp.Properties.Value(6, valCopy.VALUEORDER)
                        If Not (valCheck Is Nothing) AndAlso valCheck.NumType = TBGlobals.ValueTypes.vtField Then
                            With dsLayout.FIELD.FindByID(valCheck.VALUENUMBER)
                                destFieldCopy = TBGlobals.GetAddLikeObject(SITEID, valCheck.VALUENUMBER)
                            End With
                        End If

                        valCheck = copyOp.Properties.Value(7, valCopy.VALUEORDER)
                        If Not (valCheck Is Nothing) AndAlso valCheck.NumType = TBGlobals.ValueTypes.vtInteger Then
                            dMapOptions = CType(valCheck.NumberObject, CScriptWriteOpProperties.WriteOpFieldMapping.MapOptions)
                        Else
                            dMapOptions = CScriptWriteOpProperties.WriteOpFieldMapping.MapOptions.Default
                        End If
                        OpProperties.AddDestFieldMapping(tblChk, destFieldCopy, dMapOptions)
                    End If
                Next
            End If
        End Sub
        Private Sub AddDestMapToPropertiesLike(ByVal newOp As RUNTIMESCRIPTOPRow, ByVal copyOp As RUNTIMESCRIPTOPRow, ByVal dsUserTables As UserTables)
            Dim ds As RTScripts = CType(Me.Table.DataSet, RTScripts)
            If ((newOp.Operation = TBGlobals.RTScriptItemOps.Write) _
                        AndAlso ((newOp.SITEID <> copyOp.SITEID) _
                        AndAlso (Not (dsUserTables) Is Nothing))) Then
                Dim valCopy As RTVALUERow
                Dim valCheck As RTVALUERow
                Dim OpProperties As CScriptWriteOpProperties
                Dim destPropCopy As String
                Dim tblCopy As UserTables.TABLEFIELDRow
                Dim tblChk As UserTables.TABLEFIELDRow
                Dim PropertiesQ As Queue(Of RTVALUERow) = New Queue(Of RTVALUERow)
                'Clear the Dest Properties
                Dim ChildVals() As RTVALUERow = newOp.Properties.Values(8, False)
                For Each valCopy In ChildVals
                    PropertiesQ.Enqueue(valCopy)
                Next
                ChildVals = newOp.Properties.Values(9, False)
                For Each valCopy In ChildVals
                    PropertiesQ.Enqueue(valCopy)
                Next
                Do While PropertiesQ.Count > 0
                    PropertiesQ.Dequeue.Delete()
                Loop

                OpProperties = newOp.OpProperties
                ChildVals = copyOp.Properties.Values(8)
                For Each valCopy In ChildVals
                    tblChk = Nothing
                    If Not (valCopy Is Nothing) AndAlso valCopy.NumType = TBGlobals.ValueTypes.vtTableField AndAlso Not valCopy.IsVALUENUMBERNull Then
                        tblCopy = dsUserTables.TABLEFIELD.FindByID(valCopy.VALUENUMBER)
                        If Not (tblCopy Is Nothing) Then
                            tblChk = OpProperties.DestinationTable.Field(tblCopy.NAME)
                        End If
                    End If
                    If Not (tblChk Is Nothing) Then
                        destPropCopy = Nothing
                        valCheck = copyOp.Properties.Value(9, valCopy.VALUEORDER)
                        If Not (valCheck Is Nothing) AndAlso valCheck.TextType = TBGlobals.ValueTypes.vtString Then
                            destPropCopy = valCheck.TextObject
                        End If
                        OpProperties.AddDestPropertyMapping(tblChk, destPropCopy)
                    End If
                Next

            End If
        End Sub
        
        Friend Sub RaiseOperationAdded(ByVal Op As RUNTIMESCRIPTOPRow)
            If Not (Me.Script Is Nothing) Then
                Me.Script.RaiseOperationAdded(Me, Op)
            End If
        End Sub
        
        Friend Sub RaiseOperationRemoved(ByVal Op As RUNTIMESCRIPTOPRow)
            If Not (Me.Script Is Nothing) Then
                Me.Script.RaiseOperationRemoved(Me, Op)
            End If
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Public Class RTPROPERTIESRow
        Inherits Global.System.Data.DataRow
        
        Private tableRTPROPERTIES As RTPROPERTIESDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRTPROPERTIES = CType(Me.Table,RTPROPERTIESDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property SITEID() As Integer
            Get
                Return CType(Me(Me.tableRTPROPERTIES.SITEIDColumn),Integer)
            End Get
            Set
                Me(Me.tableRTPROPERTIES.SITEIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ID() As Decimal
            Get
                Return CType(Me(Me.tableRTPROPERTIES.IDColumn),Decimal)
            End Get
            Set
                Me(Me.tableRTPROPERTIES.IDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property DSTYPE() As Integer
            Get
                Return CType(Me(Me.tableRTPROPERTIES.DSTYPEColumn),Integer)
            End Get
            Set
                Me(Me.tableRTPROPERTIES.DSTYPEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property NAME() As String
            Get
                Return CType(Me(Me.tableRTPROPERTIES.NAMEColumn),String)
            End Get
            Set
                Me(Me.tableRTPROPERTIES.NAMEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property VALUESETID() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRTPROPERTIES.VALUESETIDColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Global.VeltaNo.My.InternalToolBoxResources.ProjectInternalToolBoxNameSpace_bd79c922352449f48935d8f6ff662588, e)
                End Try
            End Get
            Set
                Me(Me.tableRTPROPERTIES.VALUESETIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property RTVALUESETRow() As RTVALUESETRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations(Global.VeltaNo.My.InternalToolBoxResources.ProjectInternalToolBoxNameSpace_a11845fd514b4a2daa3d14e606b8d774)),RTVALUESETRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations(Global.VeltaNo.My.InternalToolBoxResources.ProjectInternalToolBoxNameSpace_a11845fd514b4a2daa3d14e606b8d774))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function IsVALUESETIDNull() As Boolean
            Return Me.IsNull(Me.tableRTPROPERTIES.VALUESETIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub SetVALUESETIDNull()
            Me(Me.tableRTPROPERTIES.VALUESETIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function GetRUNTIMESCRIPTGROUPRows() As RUNTIMESCRIPTGROUPRow()
            If (Me.Table.ChildRelations(Global.VeltaNo.My.InternalToolBoxResources.ProjectInternalToolBoxNameSpace_5635fd427c8c4b72a5ce4f966c4ff079) Is Nothing) Then
                Return New RUNTIMESCRIPTGROUPRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations(Global.VeltaNo.My.InternalToolBoxResources.ProjectInternalToolBoxNameSpace_5635fd427c8c4b72a5ce4f966c4ff079)),RUNTIMESCRIPTGROUPRow())
            End If
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function GetRUNTIMESCRIPTRows() As RUNTIMESCRIPTRow()
            If (Me.Table.ChildRelations(Global.VeltaNo.My.InternalToolBoxResources.ProjectInternalToolBoxNameSpace_17a1d9877bf742d3949157cff44e1c25) Is Nothing) Then
                Return New RUNTIMESCRIPTRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations(Global.VeltaNo.My.InternalToolBoxResources.ProjectInternalToolBoxNameSpace_17a1d9877bf742d3949157cff44e1c25)),RUNTIMESCRIPTRow())
            End If
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function GetRUNTIMESCRIPTOPRows() As RUNTIMESCRIPTOPRow()
            If (Me.Table.ChildRelations(Global.VeltaNo.My.InternalToolBoxResources.ProjectInternalToolBoxNameSpace_c395c2dabd5c4640b4509d33d296fb65) Is Nothing) Then
                Return New RUNTIMESCRIPTOPRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations(Global.VeltaNo.My.InternalToolBoxResources.ProjectInternalToolBoxNameSpace_c395c2dabd5c4640b4509d33d296fb65)),RUNTIMESCRIPTOPRow())
            End If
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function GetRUNTIMESCRIPTITEMRows() As RUNTIMESCRIPTITEMRow()
            If (Me.Table.ChildRelations(Global.VeltaNo.My.InternalToolBoxResources.ProjectInternalToolBoxNameSpace_02f372576ca24b829b9b5ca48cfe9dfb) Is Nothing) Then
                Return New RUNTIMESCRIPTITEMRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations(Global.VeltaNo.My.InternalToolBoxResources.ProjectInternalToolBoxNameSpace_02f372576ca24b829b9b5ca48cfe9dfb)),RUNTIMESCRIPTITEMRow())
            End If
        End Function
        
        Public Property DatasetType() As TBGlobals.DatasetTypes
            Get
                Return CType(Me.DSTYPE, TBGlobals.DatasetTypes)
            End Get
            Set(ByVal value As TBGlobals.DatasetTypes)
                Me.DSTYPE = CInt(value)
            End Set
        End Property
        
        Public Function PropInfo() As RTPROPERTIESRow
            Dim ds As RTScripts = New RTScripts
            ds.EnforceConstraints = False
            ds.Merge(New DataRow() {Me})
            If Not (Me.RTVALUESETRow Is Nothing) Then
                ds.Merge(New DataRow() {Me.RTVALUESETRow})
                ds.Merge(Values(False))
            End If
            Return ds.RTPROPERTIES(0)
        End Function
        
        Public Function Values(Optional ByVal Sorted As Boolean = True) As RTVALUERow()
            Dim NoVals() As RTVALUERow = New RTVALUERow(-1) {}
            If Not (Me.RTVALUESETRow Is Nothing) Then
                Return Me.RTVALUESETRow.Values(Sorted)
            Else
                Return NoVals
            End If
        End Function
        
        Public Function Values(ByVal Index As Integer, Optional ByVal Sorted As Boolean = True) As RTVALUERow()
            Dim NoVals() As RTVALUERow = New RTVALUERow(-1) {}
            If Not (Me.RTVALUESETRow Is Nothing) Then
                Return Me.RTVALUESETRow.Values(Index, Sorted)
            Else
                Return NoVals
            End If
        End Function
        
        Public Function Value(ByVal Index As Integer, ByVal Order As Integer) As RTVALUERow
            If Not (Me.RTVALUESETRow Is Nothing) Then
                Return Me.RTVALUESETRow.Value(Index, Order)
            Else
                Return Nothing
            End If
        End Function
        
        Public Sub RemoveDuplicates(ByVal Index As Integer)
            Dim valRow As RTVALUERow
            Dim LastOrder As Integer
            Dim DeleteQ As Queue(Of RTVALUERow) = New Queue(Of RTVALUERow)
            LastOrder = -1
            For Each valRow In Values(Index, True)
                If valRow.VALUEORDER = LastOrder Then
                    DeleteQ.Enqueue(valRow)
                End If
                LastOrder = valRow.VALUEORDER
            Next
            Do While DeleteQ.Count > 0
                DeleteQ.Dequeue.Delete()
            Loop
        End Sub
        
        Public Function AddTextValue(ByVal Index As Integer, ByVal Order As Integer, ByVal Value As String, Optional ByVal Protect As Boolean = False) As RTVALUERow
            Dim ds As RTScripts = CType(Me.Table.DataSet, RTScripts)
            If Me.RTVALUESETRow Is Nothing Then
                Me.RTVALUESETRow = ds.RTVALUESET.AddRTVALUESETRow(SITEID, 0D, 6, Global.VeltaNo.My.InternalToolBoxResources.ProjectInternalToolBoxNameSpace_ValueSetNamePrefix & NAME)
            End If
            Return Me.RTVALUESETRow.AddTextValue(Index, Order, Value, Protect)
        End Function
        
        Public Function AddNumberValue(ByVal Index As Integer, ByVal Order As Integer, ByVal Value As Object) As RTVALUERow
            Dim ds As RTScripts = CType(Me.Table.DataSet, RTScripts)
            If Me.RTVALUESETRow Is Nothing Then
                Me.RTVALUESETRow = ds.RTVALUESET.AddRTVALUESETRow(SITEID, 0D, 6, Global.VeltaNo.My.InternalToolBoxResources.ProjectInternalToolBoxNameSpace_ValueSetNamePrefix & NAME)
            End If
            Return Me.RTVALUESETRow.AddNumberValue(Index, Order, Value)
        End Function
        
        Public Function AddValue(ByVal Index As Integer, ByVal Order As Integer, ByVal NumObject As Object, ByVal TextValue As String) As RTVALUERow
            Dim ds As RTScripts = CType(Me.Table.DataSet, RTScripts)
            If Me.RTVALUESETRow Is Nothing Then
                Me.RTVALUESETRow = ds.RTVALUESET.AddRTVALUESETRow(SITEID, 0D, 6, Global.VeltaNo.My.InternalToolBoxResources.ProjectInternalToolBoxNameSpace_ValueSetNamePrefix & NAME)
            End If
            Return Me.RTVALUESETRow.AddValue(Index, Order, NumObject, TextValue)
        End Function
        
        Public Function AddValue(ByVal Index As Integer, ByVal Order As Integer, ByVal ValueType As TBGlobals.ValueTypes, ByVal NumValue As Decimal, ByVal TextValue As String) As RTVALUERow
            Dim ds As RTScripts = CType(Me.Table.DataSet, RTScripts)
            If Me.RTVALUESETRow Is Nothing Then
                Me.RTVALUESETRow = ds.RTVALUESET.AddRTVALUESETRow(SITEID, 0D, 6, Global.VeltaNo.My.InternalToolBoxResources.ProjectInternalToolBoxNameSpace_ValueSetNamePrefix & NAME)
            End If
            Return Me.RTVALUESETRow.AddValue(Index, Order, ValueType, NumValue, TextValue)
        End Function
        
        Public Function AddValue(ByVal Index As Integer, ByVal Order As Integer, ByVal Value As Object) As RTVALUERow
            Dim ds As RTScripts = CType(Me.Table.DataSet, RTScripts)
            If Me.RTVALUESETRow Is Nothing Then
                Me.RTVALUESETRow = ds.RTVALUESET.AddRTVALUESETRow(SITEID, 0D, 6, Global.VeltaNo.My.InternalToolBoxResources.ProjectInternalToolBoxNameSpace_ValueSetNamePrefix & NAME)
            End If
            Return Me.RTVALUESETRow.AddValue(Index, Order, Value)
        End Function
        
        Public Function AddValueLike(ByVal copyVal As RTVALUERow) As RTVALUERow
            Dim LookupID As Decimal
            LookupID = 0D
            Dim ds As RTScripts = CType(Me.Table.DataSet, RTScripts)
            Dim newVal As RTVALUERow
            Dim LikeObject As DataRow = Nothing
            Dim IsNew As Boolean = False
            newVal = Value(copyVal.VALUEINDEX, copyVal.VALUEORDER)
            If newVal Is Nothing Then
                IsNew = True
                newVal = ds.RTVALUE.NewRTVALUERow
            End If
            With newVal
                If IsNew Then
                    If Me.RTVALUESETRow Is Nothing Then
                        Me.RTVALUESETRow = ds.RTVALUESET.AddRTVALUESETRow(SITEID, 0D, 6, Global.VeltaNo.My.InternalToolBoxResources.ProjectInternalToolBoxNameSpace_ValueSetNamePrefix & NAME)
                    End If
                    .SITEID = SITEID
                    .ID = 0D
                    .RTVALUESETRow = Me.RTVALUESETRow
                    .VALUEINDEX = copyVal.VALUEINDEX
                    .VALUEORDER = copyVal.VALUEORDER
                    .VALUETYPE = copyVal.VALUETYPE
                End If
                If copyVal.HasNumericValue Then
                    If copyVal.NumType = TBGlobals.ValueTypes.vtField _
                                OrElse copyVal.NumType = TBGlobals.ValueTypes.vtFormat _
                                OrElse copyVal.NumType = TBGlobals.ValueTypes.vtLayout _
                                OrElse copyVal.NumType = TBGlobals.ValueTypes.vtMappingSet _
                                OrElse copyVal.NumType = TBGlobals.ValueTypes.vtProp _
                                OrElse copyVal.NumType = TBGlobals.ValueTypes.vtRec _
                                OrElse copyVal.NumType = TBGlobals.ValueTypes.vtReport _
                                OrElse copyVal.NumType = TBGlobals.ValueTypes.vtScriptItem _
                                OrElse copyVal.NumType = TBGlobals.ValueTypes.vtTableField _
                                OrElse copyVal.NumType = TBGlobals.ValueTypes.vtTableLayout _
                                OrElse copyVal.NumType = TBGlobals.ValueTypes.vtCodeLib Then
                        LikeObject = CType(TBGlobals.GetAddLikeObject(SITEID, copyVal.VALUENUMBER), DataRow)
                        If LikeObject Is Nothing Then
                            LookupID = copyVal.VALUENUMBER
                        End If
                    End If
                    Select Case copyVal.NumType
                        Case TBGlobals.ValueTypes.vtField
                            If LikeObject Is Nothing AndAlso LookupID <> 0D Then
                                LikeObject = ds.TBLayout.FIELD.FindByID(LookupID)
                            End If
                            If Not (LikeObject Is Nothing) Then
                                .VALUENUMBER = CType(LikeObject, Layout.FIELDRow).ID
                            Else
                                Return Nothing
                            End If
                        Case TBGlobals.ValueTypes.vtRec
                            If LikeObject Is Nothing AndAlso LookupID <> 0D Then
                                LikeObject = ds.TBLayout.RECORD.FindByID(LookupID)
                            End If
                            If Not (LikeObject Is Nothing) Then
                                .VALUENUMBER = CType(LikeObject, Layout.RECORDRow).ID
                            Else
                                Return Nothing
                            End If
                        Case TBGlobals.ValueTypes.vtLayout
                            If LikeObject Is Nothing AndAlso LookupID <> 0D Then
                                LikeObject = ds.TBLayout.DATALAYOUT.FindByID(LookupID)
                            End If
                            If Not (LikeObject Is Nothing) Then
                                .VALUENUMBER = CType(LikeObject, Layout.DATALAYOUTRow).ID
                            Else
                                Return Nothing
                            End If
                        Case TBGlobals.ValueTypes.vtProp
                            If LikeObject Is Nothing AndAlso LookupID <> 0D Then
                                LikeObject = ds.RTPROPERTIES.FindByID(LookupID)
                            End If
                            If Not (LikeObject Is Nothing) Then
                                .VALUENUMBER = CType(LikeObject, RTPROPERTIESRow).ID
                            Else
                                Return Nothing
                            End If
                        Case TBGlobals.ValueTypes.vtTableLayout
                            If LikeObject Is Nothing AndAlso LookupID <> 0D Then
                                LikeObject = ds.TBUserTables.TABLELAYOUT.FindByID(LookupID)
                            End If
                            If Not (LikeObject Is Nothing) Then
                                .VALUENUMBER = CType(LikeObject, UserTables.TABLELAYOUTRow).ID
                            Else
                                Return Nothing
                            End If
                        Case TBGlobals.ValueTypes.vtTableField
                            If LikeObject Is Nothing AndAlso LookupID <> 0D Then
                                LikeObject = ds.TBUserTables.TABLEFIELD.FindByID(LookupID)
                            End If
                            If Not (LikeObject Is Nothing) Then
                                .VALUENUMBER = CType(LikeObject, UserTables.TABLEFIELDRow).ID
                            Else
                                Return Nothing
                            End If
                        Case TBGlobals.ValueTypes.vtMappingSet
                            If LikeObject Is Nothing AndAlso LookupID <> 0D Then
                                LikeObject = ds.TBmappings.MAPPINGSET.FindByID(LookupID)
                            End If
                            If Not (LikeObject Is Nothing) Then
                                .VALUENUMBER = CType(LikeObject, Mappings.MAPPINGSETRow).ID
                            Else
                                Return Nothing
                            End If
                        Case TBGlobals.ValueTypes.vtScriptItem
                            If LikeObject Is Nothing AndAlso LookupID <> 0D Then
                                LikeObject = ds.RUNTIMESCRIPTITEM.FindByID(LookupID)
                            End If
                            If Not (LikeObject Is Nothing) Then
                                .VALUENUMBER = CType(LikeObject, RUNTIMESCRIPTITEMRow).ID
                            Else
                                Return Nothing
                            End If
                        Case TBGlobals.ValueTypes.vtFormat
                            If LikeObject Is Nothing AndAlso LookupID <> 0D Then
                                LikeObject = ds.TBLayout.FORMAT.FindByID(LookupID)
                            End If
                            If Not (LikeObject Is Nothing) Then
                                .VALUENUMBER = CType(LikeObject, Layout.FORMATRow).ID
                            Else
                                Return Nothing
                            End If
                        Case TBGlobals.ValueTypes.vtReport
                            If LikeObject Is Nothing AndAlso LookupID <> 0D Then
                                LikeObject = ds.TBReports.TBREPORT.FindByID(LookupID)
                            End If
                            If Not (LikeObject Is Nothing) Then
                                .VALUENUMBER = CType(LikeObject, Reports.TBREPORTRow).ID
                            Else
                                Return Nothing
                            End If
                        Case TBGlobals.ValueTypes.vtCodeLib
                            If LikeObject Is Nothing AndAlso LookupID <> 0D Then
                                LikeObject = ds.TBCodeLib.CODELIBRARY.FindByID(LookupID)
                            End If
                            If Not (LikeObject Is Nothing) Then
                                .VALUENUMBER = CType(LikeObject, CodeLib.CODELIBRARYRow).ID
                            Else
                                Return Nothing
                            End If
                        Case Else
                            .VALUENUMBER = copyVal.VALUENUMBER
                    End Select
                End If
                .NumType = copyVal.NumType
                .TextType = copyVal.TextType
                If copyVal.HasTextValue Then
                    If copyVal.TextType = TBGlobals.ValueTypes.vtProtected Then
                        .TextObject = copyVal.TextObject
                    Else
                        .VALUETEXT = copyVal.TextObject
                    End If
                End If
                If copyVal.HasByteValue Then
                    .ByteObject = copyVal.ByteObject
                End If
            End With
            If IsNew Then
                newVal = Me.RTVALUESETRow.AddValue(newVal)
                TBGlobals.SetAddLikeObject(newVal.SITEID, copyVal.ID, newVal)
            End If
            Return newVal
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class RTVALUESETRow
        Inherits Global.System.Data.DataRow
        
        Private tableRTVALUESET As RTVALUESETDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRTVALUESET = CType(Me.Table,RTVALUESETDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property SITEID() As Integer
            Get
                Return CType(Me(Me.tableRTVALUESET.SITEIDColumn),Integer)
            End Get
            Set
                Me(Me.tableRTVALUESET.SITEIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ID() As Decimal
            Get
                Return CType(Me(Me.tableRTVALUESET.IDColumn),Decimal)
            End Get
            Set
                Me(Me.tableRTVALUESET.IDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property DSTYPE() As Integer
            Get
                Return CType(Me(Me.tableRTVALUESET.DSTYPEColumn),Integer)
            End Get
            Set
                Me(Me.tableRTVALUESET.DSTYPEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property NAME() As String
            Get
                Try 
                    Return CType(Me(Me.tableRTVALUESET.NAMEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Global.VeltaNo.My.InternalToolBoxResources.ProjectInternalToolBoxNameSpace_dfe73256076b4f2a891084fff44deb94, e)
                End Try
            End Get
            Set
                Me(Me.tableRTVALUESET.NAMEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function IsNAMENull() As Boolean
            Return Me.IsNull(Me.tableRTVALUESET.NAMEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub SetNAMENull()
            Me(Me.tableRTVALUESET.NAMEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function GetRTPROPERTIESRows() As RTPROPERTIESRow()
            If (Me.Table.ChildRelations(Global.VeltaNo.My.InternalToolBoxResources.ProjectInternalToolBoxNameSpace_a11845fd514b4a2daa3d14e606b8d774) Is Nothing) Then
                Return New RTPROPERTIESRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations(Global.VeltaNo.My.InternalToolBoxResources.ProjectInternalToolBoxNameSpace_a11845fd514b4a2daa3d14e606b8d774)),RTPROPERTIESRow())
            End If
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function GetRTVALUERows() As RTVALUERow()
            If (Me.Table.ChildRelations(Global.VeltaNo.My.InternalToolBoxResources.ProjectInternalToolBoxNameSpace_8b58842b7fb74f4d87b69dba84dbc375) Is Nothing) Then
                Return New RTVALUERow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations(Global.VeltaNo.My.InternalToolBoxResources.ProjectInternalToolBoxNameSpace_8b58842b7fb74f4d87b69dba84dbc375)),RTVALUERow())
            End If
        End Function
        
        Public Function Values(Optional ByVal Sorted As Boolean = True) As RTVALUERow()
            Dim SetVals() As RTVALUERow = CType(CType(Me.tableRTVALUESET.DataSet, RTScripts).RTVALUE.Select(String.Format(Global.VeltaNo.My.InternalToolBoxResources.ProjectInternalToolBoxNameSpace_ValueSetFilter, ID), Global.VeltaNo.My.InternalToolBoxResources.ProjectInternalToolBoxNameSpace_ValueSort, DataViewRowState.CurrentRows), RTVALUERow())
            If Sorted Then
                Array.Sort(SetVals)
            End If
            Return SetVals
        End Function
        
        Public Function Values(ByVal Index As Integer, Optional ByVal Sorted As Boolean = True) As RTVALUERow()
            Dim IndexVals As ArrayList = New ArrayList
            Dim valRow As RTVALUERow
            For Each valRow In Values(Sorted)
                If valRow.VALUEINDEX = Index Then
                    IndexVals.Add(valRow)
                End If
            Next
            IndexVals.Sort()
            Return CType(IndexVals.ToArray(GetType(RTVALUERow)), RTVALUERow())
        End Function
    End Class
    
End Class
