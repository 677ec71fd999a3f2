Option Strict Off
Option Explicit On

Partial Public Class Mappings
    Inherits Global.System.Data.DataSet
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class MAPPINGSETRow
        Inherits Global.System.Data.DataRow
        
        Private tableMAPPINGSET As MAPPINGSETDataTable
        
        Private Const PROPERTY_INDEX As Integer = 0
        
        Private Const INPUT_ORDER As Integer = 0
        
        Private Const OUTPUT_ORDER As Integer = 1
        
        Private Const EDITABLE_ORDER As Integer = 2
        
        Private Const HIDDEN_ORDER As Integer = 4
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableMAPPINGSET = CType(Me.Table,MAPPINGSETDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property SITEID() As Integer
            Get
                Return CType(Me(Me.tableMAPPINGSET.SITEIDColumn),Integer)
            End Get
            Set
                Me(Me.tableMAPPINGSET.SITEIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ID() As Decimal
            Get
                Return CType(Me(Me.tableMAPPINGSET.IDColumn),Decimal)
            End Get
            Set
                Me(Me.tableMAPPINGSET.IDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property LIBID() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableMAPPINGSET.LIBIDColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Global.StringTable.Texts.LibIdNullMessage(), e)
                End Try
            End Get
            Set
                Me(Me.tableMAPPINGSET.LIBIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property NAME() As String
            Get
                Try 
                    Return CType(Me(Me.tableMAPPINGSET.NAMEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Global.StringTable.Texts.NameNullMessage(), e)
                End Try
            End Get
            Set
                Me(Me.tableMAPPINGSET.NAMEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property PROPID() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableMAPPINGSET.PROPIDColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Global.StringTable.Texts.PropIdNullMessage(), e)
                End Try
            End Get
            Set
                Me(Me.tableMAPPINGSET.PROPIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property MAPPROPERTIESRow() As MAPPROPERTIESRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations(Global.StringTable.Texts.PropertiesRelationName())),MAPPROPERTIESRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations(Global.StringTable.Texts.PropertiesRelationName()))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function IsLIBIDNull() As Boolean
            Return Me.IsNull(Me.tableMAPPINGSET.LIBIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub SetLIBIDNull()
            Me(Me.tableMAPPINGSET.LIBIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function IsNAMENull() As Boolean
            Return Me.IsNull(Me.tableMAPPINGSET.NAMEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub SetNAMENull()
            Me(Me.tableMAPPINGSET.NAMEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function IsPROPIDNull() As Boolean
            Return Me.IsNull(Me.tableMAPPINGSET.PROPIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub SetPROPIDNull()
            Me(Me.tableMAPPINGSET.PROPIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function GetMAPPINGGROUPRows() As MAPPINGGROUPRow()
            If (Me.Table.ChildRelations(Global.StringTable.Texts.MappingGroupsRelationName()) Is Nothing) Then
                Return New MAPPINGGROUPRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations(Global.StringTable.Texts.MappingGroupsRelationName())),MAPPINGGROUPRow())
            End If
        End Function
        
        Public Event GroupAdded As GroupAddedEventHandler
        
        Public Event GroupRemoved As GroupRemovedEventHandler
        
        Public Property Properties() As MAPPROPERTIESRow
            Get
                Return Me.MAPPROPERTIESRow
            End Get
            Set
                Me.MAPPROPERTIESRow = value
            End Set
        End Property
        
        Public Property InputLayout() As Layout.DATALAYOUTRow
            Get
                If (Not (Me.MAPPROPERTIESRow) Is Nothing) Then
                    Dim Value As MAPVALUERow = Me.MAPPROPERTIESRow.Value(INPUT_ORDER, 0)
                    If ((Not (Value) Is Nothing)  _
                                AndAlso (Value.NumType = Global.PELVORIO.TBGlobals.ValueTypes.vtLayout)) Then
                        Return CType(Value.NumberObject,Layout.DATALAYOUTRow)
                    End If
                End If
                Return Nothing
            End Get
            Set
                If (Me.MAPPROPERTIESRow Is Nothing) Then
                    Me.MakeProperties
                End If
                Dim mv As MAPVALUERow = Me.MAPPROPERTIESRow.Value(INPUT_ORDER, 0)
                If (mv Is Nothing) Then
                    Me.MAPPROPERTIESRow.AddNumberValue(INPUT_ORDER, 0, value)
                Else
                    mv.NumberObject = value
                End If
            End Set
        End Property
        
        Public Property OutputLayout() As Layout.DATALAYOUTRow
            Get
                If (Not (Me.MAPPROPERTIESRow) Is Nothing) Then
                    Dim Value As MAPVALUERow = Me.MAPPROPERTIESRow.Value(INPUT_ORDER, OUTPUT_ORDER)
                    If ((Not (Value) Is Nothing)  _
                                AndAlso (Value.NumType = Global.PELVORIO.TBGlobals.ValueTypes.vtLayout)) Then
                        Return CType(Value.NumberObject,Layout.DATALAYOUTRow)
                    End If
                End If
                Return Nothing
            End Get
            Set
                If (Me.MAPPROPERTIESRow Is Nothing) Then
                    Me.MakeProperties
                End If
                Dim mv As MAPVALUERow = Me.MAPPROPERTIESRow.Value(INPUT_ORDER, OUTPUT_ORDER)
                If (mv Is Nothing) Then
                    Me.MAPPROPERTIESRow.AddNumberValue(INPUT_ORDER, OUTPUT_ORDER, value)
                Else
                    mv.NumberObject = value
                End If
            End Set
        End Property
        
        Public Property Editable() As Boolean
            Get
                If (Not (Me.Properties) Is Nothing) Then
                    Dim Value As MAPVALUERow = Me.Properties.Value(INPUT_ORDER, EDITABLE_ORDER)
                    If ((Not (Value) Is Nothing)  _
                                AndAlso (Value.NumType = Global.PELVORIO.TBGlobals.ValueTypes.vtBoolean)) Then
                        Return CType(Value.NumberObject,Boolean)
                    End If
                End If
                Return True
            End Get
            Set
                If (Me.Properties Is Nothing) Then
                    Me.MakeProperties
                End If
                Dim mv As MAPVALUERow = Me.Properties.Value(INPUT_ORDER, EDITABLE_ORDER)
                If (mv Is Nothing) Then
                    Me.Properties.AddNumberValue(INPUT_ORDER, EDITABLE_ORDER, value)
                Else
                    mv.NumberObject = value
                End If
            End Set
        End Property
        
        Public Property Visible() As Boolean
            Get
                Return (False = Me.Hidden)
            End Get
            Set
                Me.Hidden = (False = value)
            End Set
        End Property
        
        Public ReadOnly Property MapsTo(ByVal f As Layout.FIELDRow,Optional CheckWiths as Boolean = false) As Boolean
            Get
                For Each grp As MAPPINGGROUPRow In Me.MappingGroups()
                    If grp.MapsTo(f, CheckWiths) Then Return True
                Next
                Return False
            End Get
        End Property
        
        Public Property Hidden() As Boolean
            Get
                If (Not (Me.Properties) Is Nothing) Then
                    Dim Value As MAPVALUERow = Me.Properties.Value(INPUT_ORDER, HIDDEN_ORDER)
                    If ((Not (Value) Is Nothing)  _
                                AndAlso (Value.NumType = Global.PELVORIO.TBGlobals.ValueTypes.vtBoolean)) Then
                        Return CType(Value.NumberObject,Boolean)
                    End If
                End If
                Return False
            End Get
            Set
                If (Me.Properties Is Nothing) Then
                    Me.MakeProperties
                End If
                Dim mv As MAPVALUERow = Me.Properties.Value(INPUT_ORDER, HIDDEN_ORDER)
                If (mv Is Nothing) Then
                    Me.Properties.AddNumberValue(INPUT_ORDER, HIDDEN_ORDER, value)
                Else
                    mv.NumberObject = value
                End If
            End Set
        End Property
        
        Public Function MappingsInfo() As Mappings
            Dim DS As Mappings = CType(Me.Table.DataSet,Mappings)
            Dim SI As New SiteInfo
            SI.Merge(New SiteInfo.TBSITERow() {DS.TBSite.SiteRow()})
            SI.SetTBLayout(DS.TBLayout,  False)
            Dim mInfo As New Mappings(SI)
            mInfo.EnforceConstraints = false
            mInfo.Merge(New MAPPINGSETRow() {Me})
            If (Not (Me.MAPPROPERTIESRow) Is Nothing) Then
                mInfo.Merge(Me.MAPPROPERTIESRow.PropInfo.Table.DataSet)
            End If
            For Each mpg As Mappings.MAPPINGGROUPRow In Me.GetMAPPINGGROUPRows
                mInfo.Merge(mpg.MappingsInfo)
            Next
            Return mInfo
        End Function
        
        Public Function MappingGroups() As MAPPINGGROUPRow()
            Dim DS As Mappings = CType(Me.Table.DataSet,Mappings)
            Return CType(DS.MAPPINGGROUP.Select(String.Format(Global.StringTable.Texts.MappingSetFilterFormat(), Me.ID), Global.StringTable.Texts.SequenceSortOrder(), Global.System.Data.DataViewRowState.CurrentRows),MAPPINGGROUPRow())
        End Function
        
        '''<summary>Returns an array of all the MAPPINGGROUPRows for this mapping set sorted by sequence
        ''' and filtered accordingly.</summary>
        Public Function MappingGroups(ByVal IncludeDisabled As Boolean,Optional SortByConditions as Boolean = false) as MAPPINGGROUPRow()
            Dim aMPG As new ArrayList
            For Each mpg As MAPPINGGROUPRow In Me.MappingGroups
                If IncludeDisabled OrElse Not mpg.Disabled Then
                    If SortByConditions Then
                        If mpg.Conditions.Length > 0 Then
                            aMPG.Add(mpg)
                        Else
                            aMPG.Insert(0, mpg)
                        End If
                    Else
                        aMPG.Add(mpg)
                    End If
                End If
            Next
            Return aMPG.ToArray(GetType(MAPPINGGROUPRow))
        End Function
        
        '''<summary>Returns an array of all the MAPPINGGROUPRows for this mapping set sorted by sequence
        ''' and filtered accordingly.</summary>
        Public Function MappingGroups(ByVal CatType As TBGlobals.Categories,Optional IncludeDisabled as Boolean = true) as MAPPINGGROUPRow()
            Dim aMPG As New ArrayList
            If (Not OutputLayout Is Nothing) AndAlso (OutputLayout.OutputCategory(CatType).Fields.length > 0) Then
                For Each mpg As MAPPINGGROUPRow In Me.MappingGroups
                    If IncludeDisabled OrElse mpg.Enabled Then
                        If (mpg.Mappings.Length > 0) AndAlso (Not mpg.Mappings(0).ToField Is Nothing) AndAlso (Array.IndexOf(OutputLayout.OutputCategory(CatType).Fields, mpg.Mappings(0).ToField) >= 0) Then
                            aMPG.Add(mpg)
                        End If
                    End If
                Next
            End If
            Return aMPG.ToArray(GetType(MAPPINGGROUPRow))
        End Function
        
        Public Function AddProperties(ByVal Prop As MAPPROPERTIESRow) As MAPPROPERTIESRow
            Dim DS As Mappings = CType(Me.Table.DataSet,Mappings)
            DS.MAPPROPERTIES.AddMAPPROPERTIESRow(Prop)
            Return Prop
        End Function
        
        Public Sub MakeProperties()
            Dim DS As Mappings = CType(Me.Table.DataSet,Mappings)
            If (Me.MAPPROPERTIESRow Is Nothing) Then
                Dim p As MAPPROPERTIESRow = DS.MAPPROPERTIES.NewMAPPROPERTIESRow
                p.SITEID = SITEID
                p.ID = 0
                p.DatasetType = Global.PELVORIO.TBGlobals.DatasetTypes.DSMappings
                p.NAME = (Global.StringTable.Texts.PropertiesNamePrefix() & Me.NAME)
                p.MAPVALUESETRow = DS.MAPVALUESET.AddMAPVALUESETRow(SITEID, 0, Global.PELVORIO.TBGlobals.DatasetTypes.DSMappings, (Global.StringTable.Texts.ValueSetNamePrefix() & Me.NAME))
                DS.MAPPROPERTIES.AddMAPPROPERTIESRow(p)
                Me.MAPPROPERTIESRow = p
            End If
        End Sub
        
        '''<summary>If the MAPPINGSETRow does not contain properties (i.e. MAPPROPERTIESRow is Nothing),
        ''' then properties are created in this MAPPINGSETROW that are identical in structure to those in the 
        ''' MAPPROPERTIESROW that is specified.</summary>
        ''' <param name="copyProp">The MAPPROPERTIES row which should be used as a template to add likeobjects to 
        ''' the current MAPPING datasets for 1.) MAPPROPERTIES, 2.) all MAPVALUESETROWS and 3.) all MAPVALUEROWS.
        ''' This currently only works for MAPVALUEROWS with a NUMTYPE of vtString as it uses the setLikeObject of
        ''' MAPVALUEROW that dictates that only vtString can be used with setting NUMBERSTRING.</param>
        Public Sub MakePropertiesLike(ByVal copyProp As MAPPROPERTIESRow)
            Dim DS As Mappings = CType(Me.Table.DataSet,Mappings)
            If (copyProp Is Nothing OrElse Not  Me.MAPPROPERTIESRow Is Nothing)  Then Return
            If (Me.SITEID = copyProp.SITEID) Then 
                Me.MakeProperties
            else
                Dim p As MAPPROPERTIESRow = DS.MAPPROPERTIES.NewMAPPROPERTIESRow
                p.SITEID = SITEID
                p.ID = 0
                p.DatasetType = copyProp.DatasetType
                p.NAME = (Global.StringTable.Texts.PropertiesNamePrefix() & NAME)
                Dim vs As MAPVALUESETRow = DS.MAPVALUESET.NewMAPVALUESETRow
                with vs
                    .SITEID = SITEID
                    .ID = 0
                    .DSTYPE = copyProp.DSTYPE
                    .NAME = (Global.StringTable.Texts.ValueSetNamePrefix() & NAME)
                    
                    DS.MAPVALUESET.AddMAPVALUESETRow(vs)
                    p.MAPVALUESETRow = vs
                    TBGlobals.SetAddLikeObject(vs.SITEID,copyProp.VALUESETID,vs)
                end with
                DS.MAPPROPERTIES.AddMapPROPERTIESRow(p)
                Me.MAPPROPERTIESRow = p
                TBGlobals.SetAddLikeObject(p.SITEID,copyProp.ID,p)
            End If
        End Sub
        
        Public Function AddMappingGroup(Optional ByVal Desc As String = "New Mapping Group") As MAPPINGGROUPRow
            Dim DS As Mappings = CType(Me.Table.DataSet,Mappings)
            Dim mpg As MAPPINGGROUPRow
            mpg = DS.tableMAPPINGGROUP.NewMAPPINGGROUPRow
            mpg.DESCRIPTION = Desc
            mpg.SITEID = SITEID
            mpg.ID = 0
            mpg.MAPPINGSETRow = Me
            mpg.SEQUENCE = GetMAPPINGGROUPRows.Length
            mpg.Disabled = False
            DS.tableMAPPINGGROUP.AddMAPPINGGROUPRow(mpg)
            Return mpg
        End Function
        
        Public Function AddMappingGroupLike(ByVal mpg As MAPPINGGROUPRow,ByVal dsLayout As Layout, ByVal dsUserTables As UserTables, ByVal dsTableData As TableData, ByVal seq as Integer)
            Dim DS As Mappings = CType(Me.Table.DataSet,Mappings)
            Dim n As MAPPINGGROUPRow = DS.MAPPINGGROUP.NewMAPPINGGROUPRow
            Try
                With n
                    .FireChangeEvents = false
                    If mpg.IsDESCRIPTIONNull Then
                        .SetDESCRIPTIONNull()
                    Else
                        .DESCRIPTION = mpg.DESCRIPTION()
                    End If
                    .SITEID = Me.SITEID
                    .ID = 0
                    .SEQUENCE = seq
                    .MAPPINGSETID = Me.ID
                    .MakePropertiesLike(mpg.Properties)
                    .ConditionFlag = mpg.ConditionFlag
                    'Add the MAPVALUEROWS from the old MAPPINGGROUP to the new mappinggroup
                    
                    if mpg.Properties IsNot Nothing then
                        For Each v as Mappings.MAPVALUERow In mpg.Properties.Values(True)
                            if Not (v.VALUEINDEX = 0 AndAlso v.ValueOrder = 6) Then .Properties.AddValueLike(v)
                        Next
                    End If
                End With
                    
                DS.MAPPINGGROUP.AddMAPPINGGROUProw(n)
                
                TBGlobals.SetAddLikeObject(n.SITEID,mpg.ID,n) 'set addlikeobject
                
                For Each mp as MAPPINGROW In mpg.Mappings
                    n.AddMappingLike(mp,dsLayout,dsUserTables,dsTableData,-1)
                Next
                
                For Each cond as MAPPINGCONDITIONROW In mpg.Conditions
                    n.AddConditionLike(cond,dsLayout,dsUserTables,dsTableData)
                Next
            Finally
                n.FireChangeEvents = true
            End Try
            
            Return n
        End Function
        
        Public Sub RemoveMappingGroup(ByVal mpg as MAPPINGGROUPROW)
            mpg.Delete
        End Sub
    End Class
    
End Class
