Option Strict Off
Option Explicit On

Imports Newtonsoft.Json

Imports System
Imports System.Data

Imports TBGlobals
Imports TBWebGlobals
Imports PELVORIO.Layout

Partial Public Class Mappings
    Inherits DataSet

    Partial Public Class MAPPINGGROUPRow
        Inherits DataRow

        Private tableMAPPINGGROUP As MAPPINGGROUPDataTable


        Public Event GroupChanged As GroupChangedEventHandler

        Public Sub SetDESCRIPTIONNull()
            Me(Me.tableMAPPINGGROUP.DESCRIPTIONColumn) = System.Convert.DBNull
        End Sub

        Public Function GetMAPPINGCONDITIONRows() As MAPPINGCONDITIONRow()
            If (Me.Table.ChildRelations(TBSchema.MAPPINGCONDITION.RELN_MAPPINGGROUPID) Is Nothing) Then
                Return New MAPPINGCONDITIONRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations(TBSchema.MAPPINGCONDITION.RELN_MAPPINGGROUPID)), MAPPINGCONDITIONRow())
            End If
        End Function

        Public Function GetMAPPINGRows() As MAPPINGRow()
            If (Me.Table.ChildRelations(TBSchema.MAPPING.RELN_MAPPINGGROUPID) Is Nothing) Then
                Return New MAPPINGRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations(TBSchema.MAPPING.RELN_MAPPINGGROUPID)), MAPPINGRow())
            End If
        End Function

        Public Property FireChangeEvents() As Boolean
            Get
                Return m_bFireEvents
            End Get
            Set(ByVal Value As Boolean)
                m_bFireEvents = Value
                If Value Then
                    If m_bMissedEvent Then RaiseEvent GroupChanged(Me)
                    m_bMissedEvent = False
                End If
            End Set
        End Property

        Public Property MappingSet() As MAPPINGSETRow
            Get
                Return Me.MAPPINGSETRow
            End Get
            Set(ByVal Value As MAPPINGSETRow)
                Me.MAPPINGSETRow = Value
            End Set
        End Property

        '''''''''''''Properties'''''''''''''
        Public Property Properties() As MAPPROPERTIESRow
            Get
                Return Me.MAPPROPERTIESRow
            End Get
            Set(ByVal Value As MAPPROPERTIESRow)
                Me.MAPPROPERTIESRow = Value
            End Set
        End Property

        Private Sub MakeProperties()
            Dim ds As Mappings = CType(Me.Table.DataSet, Mappings)
            If Me.MAPPROPERTIESRow Is Nothing Then
                Dim Prop As MAPPROPERTIESRow = ds.MAPPROPERTIES.NewMAPPROPERTIESRow
                Prop.SITEID = Me.SITEID
                Prop.ID = 0
                Prop.DatasetType = DatasetTypes.DSMappings
                Prop.NAME = TB_RESX.GetString("DefaultMapProps")
                Prop.MAPVALUESETRow = ds.MAPVALUESET.AddMAPVALUESETRow(Me.SITEID, 0, 2, TB_RESX.GetString("DefaultMapPropVals"))
                ds.MAPPROPERTIES.AddMAPPROPERTIESRow(Prop)
                Me.MAPPROPERTIESRow = Prop
            End If
        End Sub

        Public Sub MakePropertiesLike(ByVal copyProp As MAPPROPERTIESRow)
            Dim ds As Mappings = CType(Me.Table.DataSet, Mappings)
            If copyProp Is Nothing Then Return
            If Me.MAPPROPERTIESRow Is Nothing Then
                If Me.SITEID = copyProp.SITEID Then
                    Me.MakeProperties()
                Else
                    Dim Prop As MAPPROPERTIESRow = ds.MAPPROPERTIES.NewMAPPROPERTIESRow
                    Prop.SITEID = Me.SITEID
                    Prop.ID = 0
                    Prop.DatasetType = DatasetTypes.DSMappings
                    Prop.NAME = TB_RESX.GetString("DefaultMapProps")
                    Dim NewVS As MAPVALUESETRow = ds.MAPVALUESET.NewMAPVALUESETRow
                    NewVS.SITEID = Me.SITEID
                    NewVS.ID = 0
                    NewVS.DSTYPE = copyProp.DSTYPE
                    NewVS.NAME = TB_RESX.GetString("DefaultMapProps")
                    ds.MAPVALUESET.AddMAPVALUESETRow(NewVS)
                    Prop.MAPVALUESETRow = NewVS
                    SetAddLikeObject(NewVS.SITEID, copyProp.VALUESETID, NewVS)
                    ds.MAPPROPERTIES.AddMAPPROPERTIESRow(Prop)
                    Me.MAPPROPERTIESRow = Prop
                    SetAddLikeObject(Prop.SITEID, copyProp.ID, Prop)
                End If
            End If
        End Sub

        Public Property Editable() As Boolean
            Get
                If Not (Me.Properties Is Nothing) Then
                    Dim Val As MAPVALUERow = Me.Properties.Value(0, 2)
                    If Not (Val Is Nothing) Then
                        If Val.NumType = ValueTypes.vtBoolean Then
                            Return CBool(Val.NumberObject)
                        End If
                    End If
                End If
                Return True  'editable until disabled
            End Get
            Set(ByVal Value As Boolean)
                If Me.Properties Is Nothing Then
                    Me.MakeProperties()
                End If
                Dim Val As MAPVALUERow = Me.Properties.Value(0, 2)
                If Val Is Nothing Then
                    Me.Properties.AddNumberValue(0, 2, Value)
                Else
                    Val.NumberObject = Value
                End If
            End Set
        End Property

        Public Property KeepSeparate() As Boolean
            Get
                If Not (Me.MAPPROPERTIESRow Is Nothing) Then
                    Dim Val As MAPVALUERow = Me.MAPPROPERTIESRow.Value(0, 5)
                    If Not (Val Is Nothing) Then
                        If Val.NumType = ValueTypes.vtBoolean Then
                            Return CBool(Val.NumberObject)
                        End If
                    End If
                End If
                Return False  'output together
            End Get
            Set(ByVal Value As Boolean)
                If Me.MAPPROPERTIESRow Is Nothing Then
                    Me.MakeProperties()
                End If
                Dim Val As MAPVALUERow = Me.MAPPROPERTIESRow.Value(0, 5)
                If Val Is Nothing Then
                    Me.MAPPROPERTIESRow.AddNumberValue(0, 5, Value)
                Else
                    Val.NumberObject = Value
                End If
            End Set
        End Property


        Public ReadOnly Property HasBreak() As Boolean
            Get
                Dim mrs() As MAPPINGRow = Me.GetMAPPINGRows
                Dim mr As MAPPINGRow
                For Each mr In mrs
                    If mr.HasBreak Then
                        Return True
                    End If
                Next

                Return False
            End Get
        End Property

        Public Property Enabled() As Boolean
            Get
                Return Not Me.Disabled
            End Get
            Set(ByVal Value As Boolean)
                Me.Disabled = Not Value
            End Set
        End Property

        Public Property Disabled() As Boolean
            Get
                If Not (Me.Properties Is Nothing) Then
                    Dim Val As MAPVALUERow = Me.Properties.Value(0, 3)
                    If Not (Val Is Nothing) Then
                        If Val.NumType = ValueTypes.vtBoolean Then
                            Return CBool(Val.NumberObject)
                        End If
                    End If
                End If
                Return False  'enabled until disabled
            End Get
            Set(ByVal Value As Boolean)
                If Me.Properties Is Nothing Then
                    Me.MakeProperties()
                End If
                Dim Val As MAPVALUERow = Me.Properties.Value(0, 3)
                If Val Is Nothing Then
                    Me.Properties.AddNumberValue(0, 3, Value)
                Else
                    Val.NumberObject = Value
                End If
            End Set
        End Property

        Public Property Visible() As Boolean
            Get
                Return Not Me.Hidden
            End Get
            Set(ByVal Value As Boolean)
                Me.Hidden = Not Value
            End Set
        End Property

        Public Property Hidden() As Boolean
            Get
                If Not (Me.Properties Is Nothing) Then
                    Dim Val As MAPVALUERow = Me.Properties.Value(0, 4)
                    If Not (Val Is Nothing) Then
                        If Val.NumType = ValueTypes.vtBoolean Then
                            Return CBool(Val.NumberObject)
                        End If
                    End If
                End If
                Return False  'visible until hidden
            End Get
            Set(ByVal Value As Boolean)
                If Me.Properties Is Nothing Then
                    Me.MakeProperties()
                End If
                Dim Val As MAPVALUERow = Me.Properties.Value(0, 4)
                If Val Is Nothing Then
                    Me.Properties.AddNumberValue(0, 4, Value)
                Else
                    Val.NumberObject = Value
                End If
            End Set
        End Property

        Public Property MainCondition() As MAPPINGCONDITIONRow
            Get
                If Not (Me.MAPPROPERTIESRow Is Nothing) Then
                    Dim Val As MAPVALUERow = Me.MAPPROPERTIESRow.Value(0, 6)
                    If Not (Val Is Nothing) Then
                        If Val.NumType = ValueTypes.vtMappingCondition Then
                            Dim mc As MAPPINGCONDITIONRow = CType(Val.NumberObject, MAPPINGCONDITIONRow)
                            If (Not mc Is Nothing) AndAlso (mc.MAPPINGGROUPRow Is Me) Then
                                Return CType(Val.NumberObject, MAPPINGCONDITIONRow)
                            End If
                        End If
                    End If
                End If

                Dim ds As Mappings = CType(Me.Table.DataSet, Mappings)
                Dim mcs As DataRow() = ds.MAPPINGCONDITION.Select(String.Format(TB_RESX.GetString("CONDGROUPFormat"), Me.ID), TB_RESX.GetString("MAPPINGCONDITIONSeqSort"), DataViewRowState.CurrentRows)
                If mcs.Count > 0 Then
                    Return CType(mcs(0), MAPPINGCONDITIONRow)
                End If
                Return Nothing 'no set group
            End Get
            Set(ByVal Value As MAPPINGCONDITIONRow)
                If Me.MAPPROPERTIESRow Is Nothing Then
                    Me.MakeProperties()
                End If
                Dim Val As MAPVALUERow = Me.MAPPROPERTIESRow.Value(0, 6)
                If Val Is Nothing Then
                    Me.MAPPROPERTIESRow.AddNumberValue(0, 6, Value)
                Else
                    Val.NumberObject = Value
                End If
            End Set
        End Property

        Public Function AddCondition(ByVal FromField As FIELDRow, ByVal Op As TBGlobals.Comparators, ByVal ToField As Object) As MAPPINGCONDITIONRow
            If Me.ConditionFlag = 0 Then Me.ConditionFlag = Connectors.And 'and conditions are added to groups
            Dim ds As Mappings = CType(Me.Table.DataSet, Mappings)
            Dim mc As MAPPINGCONDITIONRow
            Dim fsFrom As MAPFROMSETRow = Nothing
            Dim fsTo As MAPFROMSETRow = Nothing
            mc = ds.tableMAPPINGCONDITION.NewMAPPINGCONDITIONRow()
            mc.SITEID = Me.SITEID
            mc.ID = 0
            mc.MAPPINGGROUPRow = Me
            mc._OPERATOR = CType(Op, Integer)
            ds.tableMAPPINGCONDITION.AddMAPPINGCONDITIONRow(mc)
            fsFrom = ds.tableMAPFROMSET.NewMAPFROMSETRow()
            fsFrom.SITEID = Me.SITEID
            fsFrom.ID = 0
            fsFrom.NAME = TB_RESX.GetString("ConformItem")
            ds.tableMAPFROMSET.AddMAPFROMSETRow(fsFrom)
            mc.Left = fsFrom
            fsTo = ds.tableMAPFROMSET.NewMAPFROMSETRow()
            fsTo.SITEID = Me.SITEID
            fsTo.ID = 0
            fsTo.NAME = TB_RESX.GetString("ConformItem")
            ds.tableMAPFROMSET.AddMAPFROMSETRow(fsTo)
            mc.Right = fsTo
            mc.Left.SetFrom(FromField, -1, -1, False, Nothing, Nothing, Nothing, False)
            mc.Right.SetFrom(ToField, -1, -1, False, Nothing, Nothing, Nothing, False)
            Return mc
        End Function

        Public Function AddCondition(ByVal MC As MAPPINGCONDITIONRow) As MAPPINGCONDITIONRow
            If Me.ConditionFlag = 0 Then Me.ConditionFlag = Connectors.And 'and conditions are added to groups
            MC.SITEID = Me.SITEID
            MC.ID = 0
            MC.MAPPINGGROUPRow = Me
            Return MC
        End Function

        Public Function AddCondition(ByVal FromField As Object, ByVal Op2 As String, ByVal ToField As Object) As MAPPINGCONDITIONRow
            Dim Op As TBGlobals.Comparators = TBGlobals.Comparators.Equals
            Op2 = Op2.Trim
            Select Case Op2
                Case TB_RESX.GetString("Equals1"), TB_RESX.GetString("Equals2")
                    Op = TBGlobals.Comparators.Equals
                Case TB_RESX.GetString("GreaterThan")
                    Op = TBGlobals.Comparators.GreaterThan
                Case TB_RESX.GetString("LessThan")
                    Op = TBGlobals.Comparators.LessThan
                Case TB_RESX.GetString("NotEquals"), TB_RESX.GetString("NotEquals1")
                    Op = TBGlobals.Comparators.NotEquals
                Case TB_RESX.GetString("LessThanOrEqual"), TB_RESX.GetString("LessThanOrEqual1")
                    Op = TBGlobals.Comparators.LessThanOrEqual
                Case TB_RESX.GetString("GreaterThanOrEqual"), TB_RESX.GetString("GreaterThanOrEqual1")
                    Op = TBGlobals.Comparators.GreaterThanOrEqual
                Case TB_RESX.GetString("IsLike"), TB_RESX.GetString("IsLike1")
                    Op = TBGlobals.Comparators.IsLike
                Case TB_RESX.GetString("IsNotLike"), TB_RESX.GetString("IsNotLike1"), TB_RESX.GetString("IsNotLike2")
                    Op = TBGlobals.Comparators.IsNotLike
                Case TB_RESX.GetString("IsIn"), TB_RESX.GetString("IsIn1")
                    Op = TBGlobals.Comparators.IsIn
                Case TB_RESX.GetString("IsNotIn"), TB_RESX.GetString("IsNotIn1"), TB_RESX.GetString("IsNotIn2")
                    Op = TBGlobals.Comparators.IsNotIn
                Case TB_RESX.GetString("IsNull"), TB_RESX.GetString("IsNull1")
                    Op = TBGlobals.Comparators.IsNull
                Case TB_RESX.GetString("IsNotNull"), TB_RESX.GetString("IsNotNull1"), TB_RESX.GetString("IsNotNull2")
                    Op = TBGlobals.Comparators.IsNotNull
            End Select
            Return AddCondition(FromField, Op, ToField)
        End Function

        Public Function AddCondition(ByVal fsFrom As MAPFROMSETRow, ByVal Op As TBGlobals.Comparators, ByVal fsTo As MAPFROMSETRow) As MAPPINGCONDITIONRow
            If Me.ConditionFlag = 0 Then Me.ConditionFlag = Connectors.And 'and conditions are added to groups
            Dim ds As Mappings = CType(Me.Table.DataSet, Mappings)
            Dim mc As MAPPINGCONDITIONRow = ds.tableMAPPINGCONDITION.NewMAPPINGCONDITIONRow()
            mc.SITEID = Me.SITEID
            mc.ID = 0
            mc.MAPPINGGROUPRow = Me
            mc._OPERATOR = CType(Op, Integer)
            mc.Left = fsFrom
            mc.Right = fsTo
            ds.tableMAPPINGCONDITION.AddMAPPINGCONDITIONRow(mc)
            Return mc
        End Function

        Public Property Conditions() As MAPPINGCONDITIONRow()
            Get
                Dim main As MAPPINGCONDITIONRow = Me.MainCondition
                Dim ds As Mappings = CType(Me.Table.DataSet, Mappings)
                Dim l As New List(Of MAPPINGCONDITIONRow)

                If Not main Is Nothing Then
                    l.Add(main)
                End If

                Dim mcs As DataRow() = ds.MAPPINGCONDITION.Select(String.Format(TB_RESX.GetString("CONDGROUPFormat"), Me.ID), TB_RESX.GetString("MAPPINGCONDITIONSeqSort"), DataViewRowState.CurrentRows)
                Dim cr As DataRow
                For Each cr In mcs
                    Dim mc As MAPPINGCONDITIONRow = CType(cr, MAPPINGCONDITIONRow)
                    If mc.ID <> main.ID Then
                        l.Add(mc)
                    End If
                Next

                Return l.ToArray
            End Get
            Set(ByVal Value As MAPPINGCONDITIONRow())
                Dim i As MAPPINGCONDITIONRow
                Dim Main As Boolean

                For Each i In Me.GetMAPPINGCONDITIONRows
                    i.Delete()
                Next
                Main = True
                If Value IsNot Nothing Then
                    For Each i In Value
                        Me.AddCondition(i)
                        If Main Then
                            Me.MainCondition = i
                            Main = False
                        End If
                    Next
                End If

            End Set
        End Property


        Public Function GetCondition(ByVal ID As Decimal) As MAPPINGCONDITIONRow
            For Each q As MAPPINGCONDITIONRow In Me.GetMAPPINGCONDITIONRows
                If q.ID = ID Then
                    Return q
                End If
            Next
            Return Nothing
        End Function


        Public Function Mappings() As MAPPINGRow()
            Dim ds As Mappings = CType(Me.Table.DataSet, Mappings)
            Dim rel As DataRow() = ds.MAPPING.Select(String.Format(TB_RESX.GetString("CONDGROUPFormat"), Me.ID), TB_RESX.GetString("MAPPINGSeqSort"), DataViewRowState.CurrentRows)
            Return CType(rel, MAPPINGRow())
        End Function

        Public Function MapsToRecs() As RECORDRow()
            Dim recs As New ArrayList
            Dim m As MAPPINGRow
            For Each m In Mappings()
                If (Not m.ToField Is Nothing) AndAlso (Not recs.Contains(m.ToField.Record)) Then recs.Add(m.ToField.Record)
            Next
            Return CType(recs.ToArray(GetType(RECORDRow)), RECORDRow())
        End Function

        Public ReadOnly Property MapsTo(ByVal Rec As RECORDRow, Optional ByVal CheckChildren As Boolean = False) As Boolean
            Get
                Dim map As MAPPINGRow
                For Each map In Mappings()
                    If map.MapsTo(Rec) Then Return True
                Next
                If CheckChildren AndAlso Rec.RecordLists(0).SubSet IsNot Nothing Then
                    Dim s As RECORDLISTRow
                    'add in children records
                    For Each s In Rec.RecordLists(0).SubSet.RecordList()
                        If Me.MapsTo(s.Record, CheckChildren) Then Return True
                    Next
                End If
                Return False
            End Get
        End Property

        Public ReadOnly Property MapsTo(ByVal fld As FIELDRow, Optional ByVal CheckWiths As Boolean = True) As Boolean
            Get
                Dim map As MAPPINGRow
                If CheckWiths Then
                    For Each map In Mappings()
                        If map.MapsTo(fld) Then Return True
                    Next
                Else 'just see if the first from set includes this field
                    If Mappings.Length > 0 Then
                        map = Mappings(0)
                        If map.MapsTo(fld) Then Return True
                    End If
                End If
                Return False
            End Get
        End Property

        Public Function MappingsInfo() As Mappings
            Dim ds As Mappings = CType(Me.Table.DataSet, Mappings)
            Dim di As New SiteInfo()
            di.Merge(New SiteInfo.TBSITERow() {ds.TBSite.SiteRow()})
            di.SetTBLayout(ds.TBLayout, False)
            Dim m As New Mappings(di)
            m.EnforceConstraints = False
            m.Merge(New MAPPINGGROUPRow() {Me})
            If Me.MAPPROPERTIESRow IsNot Nothing Then
                m.Merge(Me.MAPPROPERTIESRow.PropInfo().Table.DataSet)
            End If

            For Each mc As MAPPINGCONDITIONRow In Me.GetMAPPINGCONDITIONRows
                m.Merge(mc.MappingsInfo())
            Next

            For Each mc As MAPPINGRow In Me.GetMAPPINGRows
                m.Merge(mc.MappingsInfo())
            Next
            Return m
        End Function

        Public Property ConditionFlag() As TBGlobals.Connectors
            Get
                If Me.IsCONDITIONCONNECTORNull Then Me.CONDITIONCONNECTOR = 0
                Return CType(Me.CONDITIONCONNECTOR, TBGlobals.Connectors)
            End Get
            Set(ByVal Connection As TBGlobals.Connectors)
                If Connection = Connectors.And OrElse Connection = Connectors.Or Then
                    Me.CONDITIONCONNECTOR = Connection
                Else
                    Connection = Connectors.Undefined
                End If

            End Set
        End Property


        Public Function AddMapping(ByVal Name As String, ByVal ToField As FIELDRow) As MAPPINGRow
            Dim ds As Mappings = CType(Me.Table.DataSet, Mappings)
            Dim ma As MAPPINGRow
            ma = ds.tableMAPPING.NewMAPPINGRow
            With ma
                .SITEID = Me.SITEID
                .ID = 0
                .MAPPINGGROUPRow = Me
                .NAME = Name
                .SetFrom(Nothing, -1, -1, False, TB_RESX.GetString("ConformItem"), Nothing, Nothing)
                If Not ToField Is Nothing Then
                    .MAPTOID = ToField.ID
                End If
                .Editable = True
                .SEQUENCE = Me.GetMAPPINGRows.Length
            End With
            ds.tableMAPPING.AddMAPPINGRow(ma)
            Return ma
        End Function


        'not using for ODs
        Public Function AddMapping(ByVal Name As String, ByVal strConst As String, ByVal ToField As FIELDRow) As MAPPINGRow
            Dim ds As Mappings = CType(Me.Table.DataSet, Mappings)
            Dim ma As MAPPINGRow
            ma = ds.tableMAPPING.NewMAPPINGRow
            With ma
                .SITEID = Me.SITEID
                .ID = 0
                .MAPPINGGROUPRow = Me
                .NAME = Name
                .SetFrom(strConst, -1, -1, False, TB_RESX.GetString("ConformItem"), Nothing, Nothing)
                If Not ToField Is Nothing Then
                    .MAPTOID = ToField.ID
                End If
                .Editable = True
                .SEQUENCE = Me.GetMAPPINGRows.Length
            End With
            ds.tableMAPPING.AddMAPPINGRow(ma)
            Return ma
        End Function

        Public Function AddMapping(ByVal Name As String, ByVal FromField As FIELDRow, ByVal ToField As FIELDRow) As MAPPINGRow
            Dim ds As Mappings = CType(Me.Table.DataSet, Mappings)
            Dim ma As MAPPINGRow
            ma = ds.tableMAPPING.NewMAPPINGRow
            With ma
                .MAPPINGGROUPRow = Me
                .SITEID = Me.SITEID
                .ID = 0
                .NAME = Name
                .SetFrom(FromField, -1, -1, False, TB_RESX.GetString("ConformItem"), Nothing, Nothing)
                .Editable = True
                If Not ToField Is Nothing Then
                    .MAPTOID = ToField.ID
                End If
                .SEQUENCE = Me.GetMAPPINGRows.Length
            End With
            ds.tableMAPPING.AddMAPPINGRow(ma)
            Return ma
        End Function

        'not using for ODs
        Public Function AddMapping(ByVal Name As String, ByVal FromSet As MAPFROMSETRow, ByVal ToField As FIELDRow) As MAPPINGRow
            Dim ds As Mappings = CType(Me.Table.DataSet, Mappings)
            Dim ma As MAPPINGRow
            ma = ds.tableMAPPING.NewMAPPINGRow
            With ma
                .SITEID = Me.SITEID
                .ID = 0
                .MAPFROMSETRow = FromSet
                .MAPPINGGROUPRow = Me
                .NAME = Name
                If Not ToField Is Nothing Then
                    .MAPTOID = ToField.ID
                End If
                .Editable = True
                .SEQUENCE = Me.GetMAPPINGRows.Length
            End With
            ds.tableMAPPING.AddMAPPINGRow(ma)
            Return ma
        End Function

    End Class

End Class
