Partial Public Class RTScripts
    Inherits DataSet
    
    Partial Public Class RUNTIMESCRIPTRow
        Inherits DataRow
        
        '''<summary>
        '''Creates RTPROPERTIES and RTVALUESET rows that does not already exist 
        '''and sets their corresponding block variables.
        '''</summary>
        Public Sub MakeProperties()
            Dim ds As RTScripts = Me.Table.DataSet
            If (Me.RTPROPERTIESRow Is Nothing) Then
                Dim rnrow As RTPROPERTIESRow = ds.RTPROPERTIES.NewRTPROPERTIESRow()
                If (Me.IsNull(EncodedStrings.Table.NullCheckColumn())) Then
                    Me.SITEID = 0
                End If
                rnrow.SITEID = Me.SITEID
                rnrow.ID = 0
                rnrow.DatasetType = TBGlobals.DatasetTypes.DSRTScripts
                rnrow.NAME = (EncodedStrings.Table.PropertiesNamePrefix() + Me.NAME)
                rnrow.RTVALUESETRow = ds.RTVALUESET.AddRTVALUESETRow(Me.SITEID, 0, 6, (EncodedStrings.Table.ValueSetNamePrefix() + Me.NAME))
                ds.RTPROPERTIES.AddRTPROPERTIESRow(rnrow)
                Me.RTPROPERTIESRow = rnrow
            End If
        End Sub
        
        '''<summary>
        '''Creates RTPROPERTIES and RTVALUESET rows that does not already exist 
        '''and sets their corresponding block variables.
        '''</summary>
        Public Sub MakePropertiesLike(ByVal copyProp As RTPROPERTIESRow)
            Dim ds As RTScripts = Me.Table.DataSet
            If ((Not (copyProp) Is Nothing)  _
                        AndAlso (Me.RTPROPERTIESRow Is Nothing)) Then
                If (Me.SITEID = copyProp.SITEID) Then
                    Me.MakeProperties()
                Else
                    Dim localRow As RTPROPERTIESRow = ds.RTPROPERTIES.NewRTPROPERTIESRow()
                    If (Me.IsNull(EncodedStrings.Table.NullCheckColumn())) Then
                        Me.SITEID = 0
                    End If
                    localRow.SITEID = Me.SITEID
                    localRow.ID = 0
                    localRow.DatasetType = copyProp.DatasetType
                    localRow.NAME = (EncodedStrings.Table.PropertiesNamePrefix() + Me.NAME)
                    Dim valueset As RTVALUESETRow = ds.RTVALUESET.NewRTVALUESETRow()
                    valueset.SITEID = Me.SITEID
                    valueset.ID = 0
                    valueset.DSTYPE = CInt(copyProp.DatasetType)
                    valueset.NAME = (EncodedStrings.Table.ValueSetNamePrefix() + Me.NAME)
                    ds.RTVALUESET.AddRTVALUESETRow(valueset)
                    localRow.RTVALUESETRow = valueset
                    TBGlobals.SetAddLikeObject(valueset.SITEID, copyProp.VALUESETID, valueset)
                    ds.RTPROPERTIES.AddRTPROPERTIESRow(localRow)
                    Me.RTPROPERTIESRow = localRow
                    TBGlobals.SetAddLikeObject(localRow.SITEID, copyProp.ID, localRow)
                End If
            End If
        End Sub
        
        '''<summary>
        '''Defines the item added event handler.
        '''</summary>
        Public Event ItemAdded As ItemAddedEventHandler
        
        '''<summary>
        '''Defines the item moved event handler.
        '''</summary>
        Public Event ItemMoved As ItemMovedEventHandler
        
        '''<summary>
        '''Defines the item removed event handler.
        '''</summary>
        Public Event ItemRemoved As ItemRemovedEventHandler
        
        '''<summary>
        '''Defines the operation added event handler.
        '''</summary>
        Public Event OperationAdded As OperationAddedEventHandler
        
        '''<summary>
        '''Defines the operation removed event handler.
        '''</summary>
        Public Event OperationRemoved As OperationRemovedEventHandler
        
        '''<summary>
        '''Raises the item added event.
        '''</summary>
        Friend Sub RaiseItemAdded(ByVal Item As RUNTIMESCRIPTITEMRow)
            RaiseEvent ItemAdded(Me, Item)
        End Sub
        
        '''<summary>
        '''Raises the item moved event.
        '''</summary>
        Friend Sub RaiseItemMoved(ByVal Item As RUNTIMESCRIPTITEMRow)
            RaiseEvent ItemMoved(Me, Item)
        End Sub
        
        '''<summary>
        '''Raises the item removed event.
        '''</summary>
        Friend Sub RaiseItemRemoved(ByVal Item As RUNTIMESCRIPTITEMRow)
            RaiseEvent ItemRemoved(Me, Item)
        End Sub
        
        '''<summary>
        '''Raises the operation added event.
        '''</summary>
        Friend Sub RaiseOperationAdded(ByVal Item As RUNTIMESCRIPTITEMRow, ByVal Op As RUNTIMESCRIPTOPRow)
            RaiseEvent OperationAdded(Me, Item, Op)
        End Sub
        
        '''<summary>
        '''Raises the operation removed event.
        '''</summary>
        Friend Sub RaiseOperationRemoved(ByVal Item As RUNTIMESCRIPTITEMRow, ByVal Op As RUNTIMESCRIPTOPRow)
            RaiseEvent OperationRemoved(Me, Item, Op)
        End Sub
        
        Public Class RUNTIMESCRIPTSortByName
            Implements System.Collections.IComparer
            
            Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
                Dim rowX As RUNTIMESCRIPTRow = CType(x,RUNTIMESCRIPTRow)
                Dim rowY As RUNTIMESCRIPTRow = CType(y,RUNTIMESCRIPTRow)

                Return rowX.NAME.CompareTo(rowY.NAME)
            End Function
        End Class
        
        Public Class RUNTIMESCRIPTSortByAlias
            Implements System.Collections.IComparer
            
            Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
                Dim rowX As RUNTIMESCRIPTRow = CType(x,RUNTIMESCRIPTRow)
                Dim rowY As RUNTIMESCRIPTRow = CType(y,RUNTIMESCRIPTRow)

                Return rowX.AliasName().CompareTo(rowY.AliasName())
            End Function
        End Class
        
        Public Delegate Sub ItemAddedEventHandler(ByVal Script As RUNTIMESCRIPTRow, ByVal Item As RUNTIMESCRIPTITEMRow)
        
        Public Delegate Sub ItemMovedEventHandler(ByVal Script As RUNTIMESCRIPTRow, ByVal Item As RUNTIMESCRIPTITEMRow)
        
        Public Delegate Sub ItemRemovedEventHandler(ByVal Script As RUNTIMESCRIPTRow, ByVal Item As RUNTIMESCRIPTITEMRow)
        
        Public Delegate Sub OperationAddedEventHandler(ByVal Script As RUNTIMESCRIPTRow, ByVal Item As RUNTIMESCRIPTITEMRow, ByVal Op As RUNTIMESCRIPTOPRow)
        
        Public Delegate Sub OperationRemovedEventHandler(ByVal Script As RUNTIMESCRIPTRow, ByVal Item As RUNTIMESCRIPTITEMRow, ByVal Op As RUNTIMESCRIPTOPRow)
        
        Public Enum RUNTIMESCRIPTSorts
            None = 0
            ByName = 1
            ByAlias = 2
        End Enum
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class RUNTIMESCRIPTITEMRow
        Inherits DataRow
        Implements IComparable
        
        Private tableRUNTIMESCRIPTITEM As RUNTIMESCRIPTITEMDataTable
        
        ' Property block definitions
        Private Const PROPERTY_INDEX As Integer = 0
        
        ' Value indices
        Private Const COMMENT_ORDER As Integer = 0
        
        Private Const DISABLED_ORDER As Integer = 1
        
        Private Const PROGRESS_ORDER As Integer = 2
        
        Private Const LAYOUT_ORDER As Integer = 3
        
        Private Const DATAVIEW_ORDER As Integer = 5
        
        ' List indices
        Private Const REPORTS_INDEX As Integer = 110
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableRUNTIMESCRIPTITEM = CType(Me.Table,RUNTIMESCRIPTITEMDataTable)
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property SITEID() As Integer
            Get
                Return CType(Me(Me.tableRUNTIMESCRIPTITEM.SITEIDColumn),Integer)
            End Get
            Set
                Me(Me.tableRUNTIMESCRIPTITEM.SITEIDColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ID() As Decimal
            Get
                Return CType(Me(Me.tableRUNTIMESCRIPTITEM.IDColumn),Decimal)
            End Get
            Set
                Me(Me.tableRUNTIMESCRIPTITEM.IDColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property SEQ() As Integer
            Get
                Return CType(Me(Me.tableRUNTIMESCRIPTITEM.SEQColumn),Integer)
            End Get
            Set
                Me(Me.tableRUNTIMESCRIPTITEM.SEQColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property SCRIPTID() As Decimal
            Get
                Return CType(Me(Me.tableRUNTIMESCRIPTITEM.SCRIPTIDColumn),Decimal)
            End Get
            Set
                Me(Me.tableRUNTIMESCRIPTITEM.SCRIPTIDColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property PROPID() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRUNTIMESCRIPTITEM.PROPIDColumn),Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException(EncodedStrings.Table.PropIdCastMessage(), e)
                End Try
            End Get
            Set
                Me(Me.tableRUNTIMESCRIPTITEM.PROPIDColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ITEMTYPE() As Integer
            Get
                Return CType(Me(Me.tableRUNTIMESCRIPTITEM.ITEMTYPEColumn),Integer)
            End Get
            Set
                Me(Me.tableRUNTIMESCRIPTITEM.ITEMTYPEColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property RTPROPERTIESRow() As RTPROPERTIESRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations(EncodedStrings.Table.PropertiesRelation())),RTPROPERTIESRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations(EncodedStrings.Table.PropertiesRelation()))
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property RUNTIMESCRIPTRow() As RUNTIMESCRIPTRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations(EncodedStrings.Table.ScriptRelation())),RUNTIMESCRIPTRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations(EncodedStrings.Table.ScriptRelation()))
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function IsPROPIDNull() As Boolean
            Return Me.IsNull(Me.tableRUNTIMESCRIPTITEM.PROPIDColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub SetPROPIDNull()
            Me(Me.tableRUNTIMESCRIPTITEM.PROPIDColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function GetRUNTIMESCRIPTOPRows() As RUNTIMESCRIPTOPRow()
            If (Me.Table.ChildRelations(EncodedStrings.Table.OperationsRelation()) Is Nothing) Then
                Return New RUNTIMESCRIPTOPRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations(EncodedStrings.Table.OperationsRelation())),RUNTIMESCRIPTOPRow())
            End If
        End Function
        
        Public Sub GenerateCode()
            If (Me.Type <> TBGlobals.RTScriptItemTypes.NoOp) Then
                Dim Ops As RUNTIMESCRIPTOPRow() = Me.Ops(False)
                Dim Op As RUNTIMESCRIPTOPRow
                For Each Op In Ops
                    Op.GenerateCode()
                Next
            End If
        End Sub
        
        Public Function ScriptInfo() As RTScripts
            Dim Ds As RTScripts = Me.Table.DataSet
            Dim SiteData As New SiteInfo
            SiteData.Merge(New SiteInfo.TBSITERow() {Ds.TBSite.SiteRow()})
            Dim Info As New RTScripts(SiteData)
            Info.EnforceConstraints = false
            Info.Merge(New RUNTIMESCRIPTITEMRow() {Me})
            If (Not (Me.Properties) Is Nothing) Then
                Info.Merge(New RTPROPERTIESRow() {Me.Properties})
                If (Not (Me.Properties.RTVALUESETRow) Is Nothing) Then
                    Info.Merge(New RTVALUESETRow() {Me.Properties.RTVALUESETRow})
                    If (Linq.Enumerable.Count(Me.Properties.RTVALUESETRow.Values(true)) > 0) Then
                        Info.Merge(Me.Properties.RTVALUESETRow.Values(true))
                    End If
                End If
            End If
            If (Not (Me.Properties) Is Nothing) Then
                Info.Merge(Me.Properties.PropInfo().Table.DataSet)
            End If
            Dim Op As RUNTIMESCRIPTOPRow
            For Each Op In Me.Ops(true)
                Info.Merge(Op.ScriptInfo())
            Next
            Return Info
        End Function
        
        Public Sub MoveTo(ByVal Item As RUNTIMESCRIPTITEMRow)
            Me.MoveTo(Item.SEQ)
        End Sub
        
        Public Sub MoveTo(ByVal Sequence As Integer)
            Dim LastSeq As Integer = Me.Script.LastSequence()
            If (Sequence < 1) Then
                Sequence = 1
            End If
            If (Sequence > LastSeq) Then
                Sequence = LastSeq
            End If
            Dim Item As RUNTIMESCRIPTITEMRow
            If (Sequence < Me.SEQ) Then
                Dim Items As RUNTIMESCRIPTITEMRow() = Me.Script.ScriptItems(true, true)
                Dim i As Integer
                For i = 0 To Items.Length - 1
                    Item = Items(i)
                    If (Item Is Me) Then
                        Exit For
                    End If
                    If (Item.SEQ >= Sequence) Then
                        Item.SEQ = (Item.SEQ + 1)
                    End If
                Next
                Me.SEQ = Sequence
            ElseIf (Sequence > Me.SEQ) Then
                Dim Items As RUNTIMESCRIPTITEMRow() = Me.Script.ScriptItems(true, true)
                Dim i As Integer
                For i = 0 To Items.Length - 1
                    Item = Items(i)
                    If (Item.SEQ >= (Sequence + 1)) Then
                        Exit For
                    End If
                    If (Item.SEQ > Me.SEQ) Then
                        Item.SEQ = (Item.SEQ - 1)
                    End If
                Next
                Me.SEQ = Sequence
            End If
        End Sub
        
        Public Property Comment() As String
            Get
                If (Not (Me.Properties) Is Nothing) Then
                    Dim Value As RTVALUERow = Me.Properties.Value(PROPERTY_INDEX, COMMENT_ORDER)
                    If (Not (Value) Is Nothing) Then
                        Return Value.TextObject
                    End If
                End If
                Return Nothing
            End Get
            Set
                If (Me.Properties Is Nothing) Then
                    Me.MakeProperties
                End If
                Dim ValueRow As RTVALUERow = Me.Properties.Value(PROPERTY_INDEX, COMMENT_ORDER)
                If (Not (value) Is Nothing) Then
                    If (ValueRow Is Nothing) Then
                        Me.Properties.AddTextValue(PROPERTY_INDEX, COMMENT_ORDER, value, false)
                    Else
                        ValueRow.TextObject = value
                    End If
                ElseIf (Not (ValueRow) Is Nothing) Then
                    ValueRow.Delete
                End If
            End Set
        End Property
        
        Public Property Enabled() As Boolean
            Get
                Return Not (Me.Disabled)
            End Get
            Set
                Me.Disabled = Not (value)
            End Set
        End Property
        
        Public Property Disabled() As Boolean
            Get
                If (Not (Me.Properties) Is Nothing) Then
                    Dim Value As RTVALUERow = Me.Properties.Value(PROPERTY_INDEX, DISABLED_ORDER)
                    If (Not (Value) Is Nothing) Then
                        If (Value.NumType = TBGlobals.ValueTypes.vtBoolean) Then
                            Return CBool(Value.NumberObject)
                        End If
                    End If
                End If
                Return false
            End Get
            Set
                If (Me.Properties Is Nothing) Then
                    Me.MakeProperties
                End If
                Dim ValueRow As RTVALUERow = Me.Properties.Value(PROPERTY_INDEX, DISABLED_ORDER)
                If (ValueRow Is Nothing) Then
                    Me.Properties.AddNumberValue(PROPERTY_INDEX, DISABLED_ORDER, value)
                Else
                    ValueRow.NumberObject = value
                End If
            End Set
        End Property
        
        Public Property ShowProgress() As Boolean
            Get
                If (Not (Me.Properties) Is Nothing) Then
                    Dim Value As RTVALUERow = Me.Properties.Value(PROPERTY_INDEX, PROGRESS_ORDER)
                    If (Not (Value) Is Nothing) Then
                        If (Value.NumType = TBGlobals.ValueTypes.vtBoolean) Then
                            Return CBool(Value.NumberObject)
                        End If
                    End If
                End If
                Return true
            End Get
            Set
                If (Me.Properties Is Nothing) Then
                    Me.MakeProperties
                End If
                Dim ValueRow As RTVALUERow = Me.Properties.Value(PROPERTY_INDEX, PROGRESS_ORDER)
                If (ValueRow Is Nothing) Then
                    Me.Properties.AddNumberValue(PROPERTY_INDEX, PROGRESS_ORDER, value)
                Else
                    ValueRow.NumberObject = value
                End If
            End Set
        End Property
        
        Public Property Layout() As PELVORIO.Layout.DATALAYOUTRow
            Get
                If (Not (Me.Properties) Is Nothing) Then
                    Dim Value As RTVALUERow = Me.Properties.Value(PROPERTY_INDEX, LAYOUT_ORDER)
                    If (Not (Value) Is Nothing) Then
                        If (Value.NumType = TBGlobals.ValueTypes.vtLayout) Then
                            Return CType(Value.NumberObject,PELVORIO.Layout.DATALAYOUTRow)
                        End If
                    End If
                End If
                Return Nothing
            End Get
            Set
                If (Me.Properties Is Nothing) Then
                    Me.MakeProperties
                End If
                Dim ValueRow As RTVALUERow = Me.Properties.Value(PROPERTY_INDEX, LAYOUT_ORDER)
                If (ValueRow Is Nothing) Then
                    Me.Properties.AddNumberValue(PROPERTY_INDEX, LAYOUT_ORDER, value)
                Else
                    ValueRow.NumberObject = value
                End If
            End Set
        End Property
        
        Public Function LayoutID() As Decimal
            If (Not (Me.Properties) Is Nothing) Then
                Dim Value As RTVALUERow = Me.Properties.Value(PROPERTY_INDEX, LAYOUT_ORDER)
                If (Not (Value) Is Nothing) Then
                    If ((Value.NumType = TBGlobals.ValueTypes.vtLayout)  _
                                AndAlso Not (Value.IsVALUENUMBERNull)) Then
                        Return Value.VALUENUMBER
                    End If
                End If
            End If
            Return 0
        End Function
        
        Public Property Reports() As PELVORIO.Reports.TBREPORTRow()
            Get
                Dim lst As System.Collections.ArrayList = New System.Collections.ArrayList
                If (Not (Me.Properties) Is Nothing) Then
                    Dim Value As RTVALUERow
                    For Each Value In Me.Properties.Values(REPORTS_INDEX, True)
                        lst.Add(Value.NumberObject)
                    Next
                End If
                Return CType(lst.ToArray(GetType(PELVORIO.Reports.TBREPORTRow)),PELVORIO.Reports.TBREPORTRow())
            End Get
            Set
                If (Me.Properties Is Nothing) Then
                    Me.MakeProperties
                End If
                Dim ValueRow As RTVALUERow
                For Each ValueRow In Me.Properties.Values(REPORTS_INDEX, True)
                    ValueRow.Delete
                Next
                Dim curidx As Integer = 0
                Dim Report As PELVORIO.Reports.TBREPORTRow
                For Each Report In value
                    If (Report.DataLayout Is Me.Layout) Then
                        Me.Properties.AddNumberValue(REPORTS_INDEX, curidx, Report)
                        curidx = (curidx + 1)
                    End If
                Next
            End Set
        End Property
        
        Public Sub AddReport(ByVal Report As PELVORIO.Reports.TBREPORTRow)
            If (Not (Report) Is Nothing) Then
                If (Me.Properties Is Nothing) Then
                    Me.MakeProperties
                End If
                Dim uidx As Integer = 0
                Dim Value As RTVALUERow() = Me.Properties.Values(REPORTS_INDEX, True)
                If (Value.Length > 0) Then
                    uidx = (Value(Value.GetUpperBound(0)).VALUEORDER + 1)
                End If
                Me.Properties.AddNumberValue(REPORTS_INDEX, uidx, Report)
            End If
        End Sub
        
        Public Sub RemoveReport(ByVal Report As PELVORIO.Reports.TBREPORTRow)
            Dim Value As RTVALUERow
            For Each Value In Me.Properties.Values(REPORTS_INDEX, True)
                If (Value.NumberObject Is Report) Then
                    Value.Delete
                End If
            Next
            Dim Values As RTVALUERow() = Me.Properties.Values(REPORTS_INDEX, True)
            If (Values.Length > 0) Then
                Dim i As Integer
                For i = 0 To Values.GetUpperBound(0)
                    Values(i).VALUEORDER = i
                Next
            End If
        End Sub
        
        Public Property DataView() As Boolean
            Get
                If (Not (Me.Properties) Is Nothing) Then
                    Dim Value As RTVALUERow = Me.Properties.Value(PROPERTY_INDEX, DATAVIEW_ORDER)
                    If (Not (Value) Is Nothing) Then
                        If (Value.NumType = TBGlobals.ValueTypes.vtBoolean) Then
                            Return CBool(Value.NumberObject)
                        End If
                    End If
                End If
                Return false
            End Get
            Set
                If (Me.Properties Is Nothing) Then
                    Me.MakeProperties
                End If
                Dim ValueRow As RTVALUERow = Me.Properties.Value(PROPERTY_INDEX, DATAVIEW_ORDER)
                If (ValueRow Is Nothing) Then
                    Me.Properties.AddNumberValue(PROPERTY_INDEX, DATAVIEW_ORDER, value)
                Else
                    ValueRow.NumberObject = value
                End If
            End Set
        End Property
        
        Public Property Type() As TBGlobals.RTScriptItemTypes
            Get
                Return CType(Me.ITEMTYPE,TBGlobals.RTScriptItemTypes)
            End Get
            Set
                Me.ITEMTYPE = CType(value,Integer)
            End Set
        End Property
    End Class
    
End Class
