Option Strict Off
Option Explicit On

Imports PELVORIO.TBGlobals
Partial Public Class Mappings
    Inherits Global.System.Data.DataSet
    
    Partial Public Class MAPPINGSETRow
        Inherits Global.System.Data.DataRow
        
        Public Delegate Sub GroupAddedEventHandler(ByVal MapSet As MAPPINGSETRow, ByVal MapGroup As MAPPINGGROUPRow)
        
        Public Delegate Sub GroupRemovedEventHandler(ByVal Layout As MAPPINGSETRow, ByVal MapGroup As MAPPINGGROUPRow)
        
        Friend Sub RaiseGroupAdded(ByVal MapGroup As MAPPINGGROUPRow)
            RaiseEvent GroupAdded(Me, MapGroup)
        End Sub
        
        Friend Sub RaiseGroupRemoved(ByVal MapGroup As MAPPINGGROUPRow)
            RaiseEvent GroupRemoved(Me, MapGroup)
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Public Class MAPPROPERTIESRow
        Inherits Global.System.Data.DataRow
        
        Private tableMAPPROPERTIES As MAPPROPERTIESDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableMAPPROPERTIES = CType(Me.Table,MAPPROPERTIESDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property SITEID() As Integer
            Get
                Return CType(Me(Me.tableMAPPROPERTIES.SITEIDColumn),Integer)
            End Get
            Set
                Me(Me.tableMAPPROPERTIES.SITEIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ID() As Decimal
            Get
                Return CType(Me(Me.tableMAPPROPERTIES.IDColumn),Decimal)
            End Get
            Set
                Me(Me.tableMAPPROPERTIES.IDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property DSTYPE() As Integer
            Get
                Return CType(Me(Me.tableMAPPROPERTIES.DSTYPEColumn),Integer)
            End Get
            Set
                Me(Me.tableMAPPROPERTIES.DSTYPEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property NAME() As String
            Get
                Return CType(Me(Me.tableMAPPROPERTIES.NAMEColumn),String)
            End Get
            Set
                Me(Me.tableMAPPROPERTIES.NAMEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property VALUESETID() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableMAPPROPERTIES.VALUESETIDColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column VALUESETID in table MAPPROPERTIES is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMAPPROPERTIES.VALUESETIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property MAPVALUESETRow() As MAPVALUESETRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("FK_PROP_IDIVALUESET")),MAPVALUESETRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("FK_PROP_IDIVALUESET"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function IsVALUESETIDNull() As Boolean
            Return Me.IsNull(Me.tableMAPPROPERTIES.VALUESETIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub SetVALUESETIDNull()
            Me(Me.tableMAPPROPERTIES.VALUESETIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function GetMAPPINGGROUPRows() As MAPPINGGROUPRow()
            If (Me.Table.ChildRelations("FK_MG_IDIPROP") Is Nothing) Then
                Return New MAPPINGGROUPRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("FK_MG_IDIPROP")),MAPPINGGROUPRow())
            End If
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function GetMAPPINGSETRows() As MAPPINGSETRow()
            If (Me.Table.ChildRelations("FK_MS_IDIPROP") Is Nothing) Then
                Return New MAPPINGSETRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("FK_MS_IDIPROP")),MAPPINGSETRow())
            End If
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function GetMAPFROMSETRows() As MAPFROMSETRow()
            If (Me.Table.ChildRelations("FK_MFS_IDIPROP") Is Nothing) Then
                Return New MAPFROMSETRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("FK_MFS_IDIPROP")),MAPFROMSETRow())
            End If
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function GetMAPFROMRows() As MAPFROMRow()
            If (Me.Table.ChildRelations("FK_MF_IDIPROP") Is Nothing) Then
                Return New MAPFROMRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("FK_MF_IDIPROP")),MAPFROMRow())
            End If
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function GetMAPPINGRows() As MAPPINGRow()
            If (Me.Table.ChildRelations("FK_MAP_IDIPROP") Is Nothing) Then
                Return New MAPPINGRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("FK_MAP_IDIPROP")),MAPPINGRow())
            End If
        End Function
        
        ' Dataset type
        Public Property DatasetType() As DatasetTypes
            Get
                Return CType(DSTYPE, DatasetTypes)
            End Get
            Set(ByVal Value As DatasetTypes)
                DSTYPE = CType(Value, Integer)
            End Set
        End Property
        
        ' Return values
        Public Function Values(Optional ByVal Sorted As Boolean = True) As MAPVALUERow()
            Dim EmptyArray(-1) As MAPVALUERow
            If Me.MAPVALUESETRow IsNot Nothing Then
                Return MAPVALUESETRow.Values(Sorted)
            End If
            Return EmptyArray
        End Function
        
        Public Function Values(ByVal Index As Integer, Optional ByVal Sorted As Boolean = True) As MAPVALUERow()
            Dim EmptyArray(-1) As MAPVALUERow
            If Me.MAPVALUESETRow IsNot Nothing Then
                Return MAPVALUESETRow.Values(Index, Sorted)
            End If
            Return EmptyArray
            
        End Function
        
        Public Function Value(ByVal Index As Integer, ByVal Order As Integer) As MAPVALUERow
            If Me.MAPVALUESETRow IsNot Nothing Then
                Return Me.MAPVALUESETRow.Value(Index, Order)
            End If
            Return Nothing
        End Function
        
        Public Function PropInfo() As MAPPROPERTIESRow
            ' Gets the properties DataSet for this layout
            Dim PropSet As Mappings = New Mappings
            PropSet.EnforceConstraints = False
            
            PropSet.Merge(New DataRow() {Me})
            If Me.MAPVALUESETRow IsNot Nothing Then
                PropSet.Merge(New DataRow() {Me.MAPVALUESETRow})
                PropSet.Merge(Values(False))
            End If
            Return PropSet.MAPPROPERTIES(0)
        End Function
        
        Public Sub RemoveDuplicates(ByVal Index As Integer)
            ' This procedure removes duplicate name-value pairs from a valueset
            
            Dim lastorder As Integer
            Dim delvals As New Queue(Of MAPVALUERow)
            lastorder = -1
            
            ' Go through the values in order
            For Each Val As MAPVALUERow In Values(Index)
                ' Set the order counter to this order
                If Val.VALUEORDER = lastorder Then
                    delvals.Enqueue(Val)
                End If
                lastorder = Val.VALUEORDER
            Next
            
            Do While delvals.Count > 0
                delvals.Dequeue.Delete()
            Loop
            
        End Sub
        
        ' Add and modify values
        
        Public Function AddTextValue(ByVal Index As Integer, ByVal Order As Integer, ByVal MAPVALUE As String, Optional ByVal Protect As Boolean = False) As MAPVALUERow
            Dim mapDS As Mappings = CType(Table.DataSet, Mappings)
            If MAPVALUESETRow Is Nothing Then MAPVALUESETRow = mapDS.MAPVALUESET.AddMAPVALUESETRow(SITEID, 0, 2, "MAPSET" + NAME)
            Return MAPVALUESETRow.AddTextValue(Index, Order, MAPVALUE, Protect)
        End Function
        Public Function AddNumberValue(ByVal Index As Integer, ByVal Order As Integer, ByVal MAPVALUE As Object) As MAPVALUERow
            Dim mapDS As Mappings = CType(Table.DataSet, Mappings)
            If MAPVALUESETRow Is Nothing Then MAPVALUESETRow = mapDS.MAPVALUESET.AddMAPVALUESETRow(SITEID, 0, 2, "MAPSET" + NAME)
            Return MAPVALUESETRow.AddNumberValue(Index, Order, MAPVALUE)
        End Function
        Public Function AddValue(ByVal Index As Integer, ByVal Order As Integer, ByVal NumObject As Object, ByVal TextValue As String) As MAPVALUERow
            Dim mapDS As Mappings = CType(Table.DataSet, Mappings)
            If MAPVALUESETRow Is Nothing Then MAPVALUESETRow = mapDS.MAPVALUESET.AddMAPVALUESETRow(SITEID, 0, 2, "MAPSET" + NAME)
            Return MAPVALUESETRow.AddValue(Index, Order, CType(NumObject, Object), TextValue)
        End Function
        
        Public Function AddValue(ByVal Index As Integer, ByVal Order As Integer, ByVal ValueType As TBGlobals.ValueTypes, ByVal NumValue As Decimal, ByVal TextValue As String) As MAPVALUERow
            Dim mapDS As Mappings = CType(Table.DataSet, Mappings)
            If MAPVALUESETRow Is Nothing Then MAPVALUESETRow = mapDS.MAPVALUESET.AddMAPVALUESETRow(SITEID, 0, 2, "MAPSET" + NAME)
            Return MAPVALUESETRow.AddValue(Index, Order, ValueType, NumValue, TextValue)
        End Function
        
        Public Function AddValue(ByVal Index As Integer, ByVal Order As Integer, ByVal Value As Object) As MAPVALUERow
            Dim mapDS As Mappings = CType(Table.DataSet, Mappings)
            If MAPVALUESETRow Is Nothing Then MAPVALUESETRow = mapDS.MAPVALUESET.AddMAPVALUESETRow(SITEID, 0, 2, "MAPSET" + NAME)
            Return MAPVALUESETRow.AddValue(Index, Order, Value)
        End Function
        
        Public Function AddValueLike(ByVal copyVal As MAPVALUERow) As MAPVALUERow
            ' This function adds a value in the same location as an existing, copying the properties of the source
            Dim newVal As MAPVALUERow
            Dim valRow As DataRow = Nothing
            Dim AddExtra As Decimal = 0
            Dim mapDS As Mappings = CType(Table.DataSet, Mappings)
            Dim IfAdd As Boolean = False
            newVal = Value(copyVal.VALUEINDEX, copyVal.VALUEORDER)
            If newVal Is Nothing Then
                IfAdd = True
                newVal = mapDS.MAPVALUE.NewMAPVALUERow
            End If
            
            With newVal
                If IfAdd Then
                    .SITEID = SITEID
                    .ID = 0
                    .MAPVALUESETRow = MAPVALUESETRow
                    .VALUEINDEX = copyVal.VALUEINDEX
                    .VALUEORDER = copyVal.VALUEORDER
                    .VALUETYPE = copyVal.VALUETYPE
                End If
                If copyVal.HasNumericValue Then
                    If copyVal.NumType = ValueTypes.vtField OrElse copyVal.NumType = ValueTypes.vtFormat OrElse copyVal.NumType = ValueTypes.vtLayout OrElse copyVal.NumType = ValueTypes.vtMappingSet OrElse copyVal.NumType = ValueTypes.vtProp OrElse copyVal.NumType = ValueTypes.vtRec OrElse copyVal.NumType = ValueTypes.vtReport OrElse copyVal.NumType = ValueTypes.vtScriptItem OrElse copyVal.NumType = ValueTypes.vtTableField OrElse copyVal.NumType = ValueTypes.vtTableLayout OrElse copyVal.NumType = ValueTypes.vtCodeLib Then
                        valRow = TBGlobals.GetAddLikeObject(SITEID, copyVal.VALUENUMBER)
                        If valRow Is Nothing Then
                            AddExtra = copyVal.VALUENUMBER
                        End If
                    End If
                    Select Case copyVal.NumType
                        Case ValueTypes.vtField
                            If valRow Is Nothing AndAlso AddExtra <> 0 Then valRow = mapDS.TBLayout.FIELD.FindByID(AddExtra)
                            If valRow IsNot Nothing Then
                                .VALUENUMBER = CType(valRow, Layout.FIELDRow).ID
                            Else
                                Return Nothing
                            End If
                        Case ValueTypes.vtRec
                            If valRow Is Nothing AndAlso AddExtra <> 0 Then valRow = mapDS.TBLayout.RECORD.FindByID(AddExtra)
                            If valRow IsNot Nothing Then
                                .VALUENUMBER = CType(valRow, Layout.RECORDRow).ID
                            Else
                                Return Nothing
                            End If
                        Case ValueTypes.vtLayout
                            If valRow Is Nothing AndAlso AddExtra <> 0 Then valRow = mapDS.TBLayout.DATALAYOUT.FindByID(AddExtra)
                            If valRow IsNot Nothing Then
                                .VALUENUMBER = CType(valRow, Layout.DATALAYOUTRow).ID
                            Else
                                Return Nothing
                            End If
                        Case ValueTypes.vtProp
                            If valRow Is Nothing AndAlso AddExtra <> 0 Then valRow = mapDS.MAPPROPERTIES.FindByID(AddExtra)
                            If valRow IsNot Nothing Then
                                .VALUENUMBER = CType(valRow, Mappings.MAPPROPERTIESRow).ID
                            Else
                                Return Nothing
                            End If
                        Case ValueTypes.vtTableLayout
                            If valRow Is Nothing AndAlso AddExtra <> 0 Then valRow = mapDS.TBUserTables.TABLELAYOUT.FindByID(AddExtra)
                            If valRow IsNot Nothing Then
                                .VALUENUMBER = CType(valRow, UserTables.TABLELAYOUTRow).ID
                            Else
                                Return Nothing
                            End If
                        Case ValueTypes.vtTableField
                            If valRow Is Nothing AndAlso AddExtra <> 0 Then valRow = mapDS.TBUserTables.TABLEFIELD.FindByID(AddExtra)
                            If valRow IsNot Nothing Then
                                .VALUENUMBER = CType(valRow, UserTables.TABLEFIELDRow).ID
                            Else
                                Return Nothing
                            End If
                        Case ValueTypes.vtMappingSet
                            If valRow Is Nothing AndAlso AddExtra <> 0 Then valRow = mapDS.MAPPINGSET.FindByID(AddExtra)
                            If valRow IsNot Nothing Then
                                .VALUENUMBER = CType(valRow, Mappings.MAPPINGSETRow).ID
                            Else
                                Return Nothing
                            End If
                        Case ValueTypes.vtScriptItem
                            If valRow Is Nothing AndAlso AddExtra <> 0 Then valRow = mapDS.TBScripts.RUNTIMESCRIPTITEM.FindByID(AddExtra)
                            If valRow IsNot Nothing Then
                                .VALUENUMBER = CType(valRow, RTScripts.RUNTIMESCRIPTITEMRow).ID
                            Else
                                Return Nothing
                            End If
                        Case ValueTypes.vtFormat
                            If valRow Is Nothing AndAlso AddExtra <> 0 Then valRow = mapDS.TBLayout.FORMAT.FindByID(AddExtra)
                            If valRow IsNot Nothing Then
                                .VALUENUMBER = CType(valRow, Layout.FORMATRow).ID
                            Else
                                Return Nothing
                            End If
                        Case Else
                            .VALUENUMBER = copyVal.VALUENUMBER
                    End Select
                    .NumType = copyVal.NumType
                End If
                If copyVal.HasTextValue Then
                    .TextType = copyVal.TextType
                    If copyVal.TextType = ValueTypes.vtProtected Then
                        .TextObject = copyVal.TextObject
                    Else
                        .VALUETEXT = copyVal.TextObject
                    End If
                End If
                If copyVal.HasByteValue Then
                    .ByteObject = copyVal.ByteObject
                End If
            End With
            
            If IfAdd Then
                newVal = MAPVALUESETRow.AddValue(newVal)
                TBGlobals.SetAddLikeObject(newVal.SITEID, copyVal.ID, newVal)
            End If
            Return newVal
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class MAPVALUESETRow
        Inherits Global.System.Data.DataRow
        
        Private tableMAPVALUESET As MAPVALUESETDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableMAPVALUESET = CType(Me.Table,MAPVALUESETDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property SITEID() As Integer
            Get
                Return CType(Me(Me.tableMAPVALUESET.SITEIDColumn),Integer)
            End Get
            Set
                Me(Me.tableMAPVALUESET.SITEIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ID() As Decimal
            Get
                Return CType(Me(Me.tableMAPVALUESET.IDColumn),Decimal)
            End Get
            Set
                Me(Me.tableMAPVALUESET.IDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property DSTYPE() As Integer
            Get
                Return CType(Me(Me.tableMAPVALUESET.DSTYPEColumn),Integer)
            End Get
            Set
                Me(Me.tableMAPVALUESET.DSTYPEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property NAME() As String
            Get
                Try 
                    Return CType(Me(Me.tableMAPVALUESET.NAMEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column NAME in table MAPVALUESET is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMAPVALUESET.NAMEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function IsNAMENull() As Boolean
            Return Me.IsNull(Me.tableMAPVALUESET.NAMEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub SetNAMENull()
            Me(Me.tableMAPVALUESET.NAMEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function GetMAPPROPERTIESRows() As MAPPROPERTIESRow()
            If (Me.Table.ChildRelations("FK_PROP_IDIVALUESET") Is Nothing) Then
                Return New MAPPROPERTIESRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("FK_PROP_IDIVALUESET")),MAPPROPERTIESRow())
            End If
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function GetMAPVALUERows() As MAPVALUERow()
            If (Me.Table.ChildRelations("FK_VALUE_IDIVALUESET") Is Nothing) Then
                Return New MAPVALUERow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("FK_VALUE_IDIVALUESET")),MAPVALUERow())
            End If
        End Function
        
        ' Dataset type
        Public Property DatasetType() As DatasetTypes
            Get
                Return CType(DSTYPE, DatasetTypes)
            End Get
            Set(ByVal Value As DatasetTypes)
                DSTYPE = CType(Value, Integer)
            End Set
        End Property
        
        ' Return values
        Public Function Values(Optional ByVal Sorted As Boolean = True) As MAPVALUERow()
            Dim strSort As String = ""
            Dim mapDS As Mappings = CType(Table.DataSet, Mappings)
            If Sorted = True Then strSort = "VALUEINDEX, VALUEORDER"
            Return mapDS.MAPVALUE.Select(String.Format("MAPVALUESETID = {0}", ID), strSort, Global.System.Data.DataViewRowState.CurrentRows)
        End Function
        
        Public Function Values(ByVal Index As Integer, Optional ByVal Sorted As Boolean = True) As MAPVALUERow()
            Dim strSort As String = ""
            Dim mapDS As Mappings = CType(Table.DataSet, Mappings)
            If Sorted = True Then strSort = "VALUEINDEX, VALUEORDER"
            Return mapDS.MAPVALUE.Select(String.Format("MAPVALUESETID = {0} AND VALUEINDEX = {1}", ID, Index), strSort, Global.System.Data.DataViewRowState.CurrentRows)
        End Function
        
        Public Function Value(ByVal Index As Integer, ByVal Order As Integer) As MAPVALUERow
            Return Me.GetMAPVALUERows.FirstOrDefault(Function(x) x.VALUEINDEX = Index AndAlso x.VALUEORDER = Order)
        End Function
        
        ' Add and modify values
        Public Function AddValue(ByVal MAPVALUE As MAPVALUERow) As MAPVALUERow
            Dim mapDS As Mappings = CType(Table.DataSet, Mappings)
            MAPVALUE.DatasetType = DatasetTypes.DSMappings
            mapDS.MAPVALUE.AddMAPVALUERow(MAPVALUE)
            Return MAPVALUE
        End Function
        
        Public Function AddTextValue(ByVal Index As Integer, ByVal Order As Integer, ByVal MAPVALUE As String, Optional ByVal Protect As Boolean = False) As MAPVALUERow
            Dim mapDS As Mappings = CType(Table.DataSet, Mappings)
            Dim newRow As MAPVALUERow = mapDS.MAPVALUE.NewMAPVALUERow
            With newRow
                .SITEID = SITEID
                .ID = 0
                .MAPVALUESETRow = Me
                .VALUEINDEX = Index
                .VALUEORDER = Order
                If Protect = True Then
                    .TextType = ValueTypes.vtProtected
                Else
                    .TextType = ValueTypes.vtString
                End If
                .TextObject = MAPVALUE
            End With
            Return AddValue(newRow)
        End Function
        
        Public Function AddNumberValue(ByVal Index As Integer, ByVal Order As Integer, ByVal MAPVALUE As Object) As MAPVALUERow
            Dim mapDS As Mappings = CType(Table.DataSet, Mappings)
            Dim newRow As MAPVALUERow = mapDS.MAPVALUE.NewMAPVALUERow
            With newRow
                .SITEID = SITEID
                .ID = 0
                .MAPVALUESETRow = Me
                .VALUEINDEX = Index
                .VALUEORDER = Order
                .NumberObject = MAPVALUE
            End With
            Return AddValue(newRow)
        End Function
        
    End Class
    
End Class
