Option Strict Off
Option Explicit On

Partial Public Class UserTables
    Inherits Global.System.Data.DataSet
    
    Partial Public Class TABLEFIELDRow
        Inherits Global.System.Data.DataRow
        
        Implements IComparable
        
        Public Property ListValues() As Object
            Get          
                If Not Properties Is Nothing Then
                    Dim ldr As TABLEVALUERow = Properties.Value(0, 1)
                    If Not ldr Is Nothing Then
                        Return ldr.Value
                    End If
                End If
                Return Nothing
            End Get
            Set(ByVal Data As Object) 
                If Properties Is Nothing Then MakeProperties()
                Dim ldr As TABLEVALUERow = Properties.Value(0, 1)
                If Data Is Nothing Then
                    If Not ldr Is Nothing Then
                        ldr.Delete()
                    End If
                Else    
                    If IsArray(Data) Then
                        Dim a As New ArrayList
                        For Each v As Object In CType(Data, IEnumerable)
                            Try
                                Select Case TypeOfData
                                    Case TBGlobals.DataTypes.TimeSpan
                                        If Not TypeOf v Is TimeSpan Then
                                            If TypeOf v Is String Then
                                                v = FromString(v)
                                            Else
                                                Throw New Exception
                                            End If
                                        End If
                                    Case TBGlobals.DataTypes.Date
                                        If Not TypeOf v Is Date Then
                                            v = CDate(v)
                                        End If
                                    Case TBGlobals.DataTypes.Decimal
                                        If Not TypeOf v Is Decimal Then
                                            v = CDec(v)
                                        End If
                                    Case TBGlobals.DataTypes.Integer
                                        If Not TypeOf v Is Integer Then
                                            v = CInt(v)
                                        End If
                                    Case TBGlobals.DataTypes.String
                                        If Not TypeOf v Is String Then
                                            v = CStr(v)
                                        End If
                                End Select
                                a.Add(CType(v, Object))
                            Catch ex As Exception
                            End Try
                        Next
                        If a.Count > 0 Then
                            Select Case TypeOfData
                                Case TBGlobals.DataTypes.Date
                                    Data = a.ToArray(GetType(Date))
                                Case TBGlobals.DataTypes.Decimal
                                    Data = a.ToArray(GetType(Decimal))
                                Case TBGlobals.DataTypes.Integer
                                    Data = a.ToArray(GetType(Integer))
                                Case TBGlobals.DataTypes.String
                                    Data = a.ToArray(GetType(String))
                                Case TBGlobals.DataTypes.TimeSpan
                                    Data = a.ToArray(GetType(TimeSpan))
                            End Select
                        Else
                            Data = Nothing
                        End If
                    Else
                        Try
                            Select Case TypeOfData
                                Case TBGlobals.DataTypes.TimeSpan
                                    If Not TypeOf Data Is TimeSpan Then
                                        If TypeOf Data Is String Then
                                            Data = FromString(Data)
                                        Else
                                            Data = Nothing
                                        End If
                                    End If
                                Case TBGlobals.DataTypes.Date
                                    If Not TypeOf Data Is Date Then
                                        Data = CDate(Data)
                                    End If
                                Case TBGlobals.DataTypes.Decimal
                                    If Not TypeOf Data Is Decimal Then
                                        Data = CDec(Data)
                                    End If
                                Case TBGlobals.DataTypes.Integer
                                    If Not TypeOf Data Is Integer Then
                                        Data = CInt(Data)
                                    End If
                                Case TBGlobals.DataTypes.String
                                    If Not TypeOf Data Is String Then
                                        Data = CStr(Data)
                                    End If
                            End Select
                        Catch ex As Exception
                            Data = Nothing
                        End Try
                    End If
                    If ldr Is Nothing Then
                        Properties.AddValue(0, 1, Data)
                    Else
                        ldr.Value = Data
                    End If
                End If
            End Set
        End Property
        
        Public Property Visible() As Boolean
            Get
                Return Not Hidden
            End Get
            Set(ByVal Data As Boolean)
                Hidden = Not Data
            End Set
        End Property
        
        Public Property Hidden() As Boolean
            Get
                If Not Properties Is Nothing Then
                    Dim ldr As TABLEVALUERow = Properties.Value(0, 4)
                    If Not ldr Is Nothing Then
                        If ldr.NumType = TBGlobals.ValueTypes.vtBoolean Then
                            Return CType(ldr.NumberObject, Boolean)
                        End If
                    End If
                End If
                Return False
            End Get
            Set(ByVal Data As Boolean)
                If Properties Is Nothing Then MakeProperties()
                Dim ldr As TABLEVALUERow = Properties.Value(0, 4)
                If ldr Is Nothing Then
                    Properties.AddValue(0, 4, Data, Nothing)
                Else
                    ldr.NumberObject = Data
                End If
            End Set
        End Property
        
        Public Function HasToolTip() As Boolean
            Return Not String.IsNullOrWhiteSpace(ToolTip)
        End Function
        
        Public Const TOOLTIP_ORDER As Integer = 45
        
        Public Property ToolTip() As String
            Get
                If Not Properties Is Nothing Then
                    Dim ldr As TABLEVALUERow = Properties.Value(0, TOOLTIP_ORDER)
                    If Not ldr Is Nothing Then
                        Return ldr.TextObject
                    End If
                End If
                Return Nothing
            End Get
            Set(ByVal Data As String)
                If Properties Is Nothing Then MakeProperties()
                Dim ldr As TABLEVALUERow = Properties.Value(0, TOOLTIP_ORDER)
                If String.IsNullOrEmpty(Data) Then
                    If Not ldr Is Nothing Then
                        ldr.Delete()
                    End If
                Else
                    If ldr Is Nothing Then
                        ldr = Properties.AddValue(0, TOOLTIP_ORDER, "")
                    End If
                    ldr.TextObject = Data
                End If
            End Set
        End Property
        
        Public Function HasAliasOverride() As Boolean
            Return Not String.IsNullOrWhiteSpace(AliasOverride)
        End Function
        
        Public Const ALIAS_OVERRIDE_ORDER As Integer = 48
        
        Public Property AliasOverride() As String
            Get
                If Not Properties Is Nothing Then
                    Dim ldr As TABLEVALUERow = Properties.Value(0, ALIAS_OVERRIDE_ORDER)
                    If Not ldr Is Nothing Then
                        Return ldr.TextObject
                    End If
                End If
                Return Nothing
            End Get
            Set(ByVal Data As String)
                If Properties Is Nothing Then MakeProperties()
                Dim ldr As TABLEVALUERow = Properties.Value(0, ALIAS_OVERRIDE_ORDER)
                If String.IsNullOrEmpty(Data) Then
                    If Not ldr Is Nothing Then
                        ldr.Delete()
                    End If
                Else
                    If ldr Is Nothing Then
                        ldr = Properties.AddValue(0, ALIAS_OVERRIDE_ORDER, "")
                    End If
                    ldr.TextObject = Data
                End If
            End Set
        End Property
        
        Public Const MASKED_ORDER As Integer = 49
        
        Public Property Masked() As Boolean
            Get
                If Not Properties Is Nothing Then
                    Dim ldr As TABLEVALUERow = Properties.Value(0, MASKED_ORDER)
                    If Not ldr Is Nothing Then
                        If ldr.NumType = TBGlobals.ValueTypes.vtBoolean Then
                            Return CType(ldr.NumberObject, Boolean)
                        End If
                    End If
                End If
                Return False
            End Get
            Set(ByVal Data As Boolean)
                If Properties Is Nothing Then MakeProperties()
                Dim ldr As TABLEVALUERow = Properties.Value(0, MASKED_ORDER)
                If ldr Is Nothing Then
                    Properties.AddValue(0, MASKED_ORDER, Data, Nothing)
                Else
                    ldr.NumberObject = Data
                End If
            End Set
        End Property
        
        Public Enum ImportComparisonOperators
            
            All = -3
            
            Empty = -2
            
            NotEmpty = -1
            
            [Equals] = 0
            
            NotEquals = 1
            
            LessThan = 2
            
            LessThanOrEqualTo = 3
            
            GreaterThan = 4
            
            GreaterThanOrEqualTo = 5
            
            [Like] = 6
            
            Match = 7
            
            NotLike = 8
            
            DoesNotMatch = 9
            
            StartsWith = 10
            
            DoesNotStartWith = 11
            
            EndsWith = 12
            
            DoesNotEndWith = 13
            
            Contains = 14
            
            DoesNotContain = 15
        End Enum
        
        Public Property ImportFilterComparisonOperator() As ImportComparisonOperators
            Get
                If Not Properties Is Nothing Then
                    Dim ldr As TABLEVALUERow = Properties.Value(0, 2)
                    If Not ldr Is Nothing Then
                        Return CType(ldr.NumberObject, ImportComparisonOperators)
                    End If
                End If
                Return ImportComparisonOperators.All
            End Get
            Set(ByVal Data As ImportComparisonOperators)
                If Properties Is Nothing Then MakeProperties()
                Dim ldr As TABLEVALUERow = Properties.Value(0, 2)
                If ldr Is Nothing Then ldr = Properties.AddValue(0, 2, Data, "")
                ldr.NumberObject = CInt(Data)
            End Set
        End Property
        
        Public Property ImportFilterCompareValue() As String
            Get
                If Not Properties Is Nothing Then
                    Dim ldr As TABLEVALUERow = Properties.Value(0, 2)
                    If Not ldr Is Nothing Then
                        Return ldr.TextObject
                    End If
                End If
                Return Nothing
            End Get    
            Set(ByVal Data As String)
                If Properties Is Nothing Then MakeProperties()
                Dim ldr As TABLEVALUERow = Properties.Value(0, 2)
                If ldr Is Nothing Then
                    ldr = Properties.AddValue(0, 2, ImportComparisonOperators.Equals, Data)
                End If
                ldr.TextObject = Data
            End Set
        End Property
        
        Public Function HasSequence() As Boolean
            Return Sequence <> 0
        End Function
        
        Public Property Sequence() As Integer
            Get
                If Not Properties Is Nothing Then
                    Dim ldr As TABLEVALUERow = Properties.Value(0, 3)
                    If Not ldr Is Nothing Then
                        Return CType(ldr.NumberObject, Integer)
                    End If
                End If
                Return 0
            End Get    
            Set(ByVal Data As Integer)
                If Properties Is Nothing Then MakeProperties()
                Dim ldr As TABLEVALUERow = Properties.Value(0, 3)
                If ldr Is Nothing Then
                    If ldr Is Nothing Then
                        ldr = Properties.AddValue(0, 3, 0)
                    End If
                    ldr.NumberObject = Data
                Else
                    ldr.NumberObject = Data
                End If
            End Set
        End Property
        
        Public Function ToString(ByVal Data As Object) As String
            If Me.IsFORMATNull Then
                If Not String.IsNullOrEmpty(DefaultFormatString) Then
                    FORMAT = DefaultFormatString()
                Else
                    FORMAT = ""
                End If
            End If
            Return TBGlobals.TBFieldFormat().ToString(FORMAT, TypeOfData, LENGTH, DECIMALLENGTH, Data)
        End Function
        
        Public Function ToString(ByVal Data As Object, ByVal Format As String) As String
            If String.IsNullOrEmpty(Format) AndAlso Not String.IsNullOrEmpty(DefaultFormatString) = True Then Format = DefaultFormatString()
            Return TBGlobals.TBFieldFormat().ToString(Format, TypeOfData, LENGTH, DECIMALLENGTH, Data)
        End Function
        
        Public Function FromString(ByVal Data As String) As Object
            If String.IsNullOrEmpty(FORMAT) AndAlso Not String.IsNullOrEmpty(DefaultFormatString) = True Then FORMAT = DefaultFormatString()
            Return TBGlobals.TBFieldFormat().FromString(FORMAT, TypeOfData, LENGTH, Data)
        End Function
        
        Public Function FromString(ByVal Data As String, ByVal Format As String) As Object
            If String.IsNullOrEmpty(Format) AndAlso Not String.IsNullOrEmpty(DefaultFormatString) = True Then Format = DefaultFormatString()
            Return TBGlobals.TBFieldFormat().FromString(Format, TypeOfData, LENGTH, Data)
        End Function
        
        Public Function CompareTo(ByVal obj As Object) As Integer Implements IComparable.CompareTo
            Dim o As TABLEFIELDRow = obj
            Return AliasName.CompareTo(o.AliasName)
        End Function
        
        Private Function MakeProperties() As TABLEPROPERTIESRow
            Dim uds As UserTables = Table.DataSet
            If Me.TABLEPROPERTIESRow Is Nothing Then
                Dim dr As UserTables.TABLEPROPERTIESRow = uds.TABLEPROPERTIES.NewTABLEPROPERTIESRow
                dr.SITEID = Me.SITEID
                dr.ID = 0
                dr.DatasetType = TBGlobals.DatasetTypes.DSUserTables
                dr.NAME = TBGlobals.ExtPropDefPrefix & Me.NAME
                dr.TABLEVALUESETRow = uds.TABLEVALUESET.AddTABLEVALUESETRow(Me.SITEID, 0, 1, TBGlobals.ExtPropPrefix & Me.NAME)
                uds.TABLEPROPERTIES.AddTABLEPROPERTIESRow(dr)
                Me.TABLEPROPERTIESRow = dr
            End If
            Return Me.TABLEPROPERTIESRow
        End Function
        
        Public Function MakePropertiesLike(ByVal copyProp As TABLEPROPERTIESRow, isConditionTable As Boolean) As TABLEPROPERTIESRow
            Dim uds As UserTables = Table.DataSet
            If copyProp Is Nothing Then Return Nothing
            If TABLEPROPERTIESRow Is Nothing Then
                If Me.SITEID = copyProp.SITEID Then
                    Return MakeProperties()
                Else
                    Dim dr As UserTables.TABLEPROPERTIESRow = uds.TABLEPROPERTIES.NewTABLEPROPERTIESRow
                    dr.SITEID = Me.SITEID
                    dr.ID = 0
                    dr.DatasetType = copyProp.DatasetType
                    dr.NAME = TBGlobals.ExtPropDefPrefix & Me.NAME
                    With dr
                        Dim tvdr As TABLEVALUESETRow = uds.TABLEVALUESET.NewTABLEVALUESETRow
                        tvdr.SITEID = Me.SITEID
                        tvdr.ID = 0
                        tvdr.DSTYPE = copyProp.DSTYPE
                        tvdr.NAME = TBGlobals.ExtPropPrefix & Me.NAME
                        uds.TABLEVALUESET.AddTABLEVALUESETRow(tvdr)
                        .TABLEVALUESETRow = tvdr
                        TBGlobals.SetAddLikeObject(tvdr.SITEID, copyProp.TABLEVALUESETRow.ID, tvdr)
                    End With
                    uds.TABLEPROPERTIES.AddTABLEPROPERTIESRow(dr)
                    Me.TABLEPROPERTIESRow = dr
                    TBGlobals.SetAddLikeObject(dr.SITEID, copyProp.ID, dr)
                End If
            End If
            Return Me.TABLEPROPERTIESRow
        End Function
        
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class TABLEPROPERTIESRow
        Inherits Global.System.Data.DataRow
        
        Private tableTABLEPROPERTIES As TABLEPROPERTIESDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableTABLEPROPERTIES = CType(Me.Table,TABLEPROPERTIESDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property SITEID() As Integer
            Get
                Return CType(Me(Me.tableTABLEPROPERTIES.SITEIDColumn),Integer)
            End Get
            Set
                Me(Me.tableTABLEPROPERTIES.SITEIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ID() As Decimal
            Get
                Return CType(Me(Me.tableTABLEPROPERTIES.IDColumn),Decimal)
            End Get
            Set
                Me(Me.tableTABLEPROPERTIES.IDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property DSTYPE() As Integer
            Get
                Return CType(Me(Me.tableTABLEPROPERTIES.DSTYPEColumn),Integer)
            End Get
            Set
                Me(Me.tableTABLEPROPERTIES.DSTYPEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property NAME() As String
            Get
                Return CType(Me(Me.tableTABLEPROPERTIES.NAMEColumn),String)
            End Get
            Set
                Me(Me.tableTABLEPROPERTIES.NAMEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property VALUESETID() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTABLEPROPERTIES.VALUESETIDColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(TBGlobals.LanguageManager.GetString("StrongTyping_DataTypeIsDBNull"), e)
                End Try
            End Get
            Set
                Me(Me.tableTABLEPROPERTIES.VALUESETIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property TABLEVALUESETRow() As TABLEVALUESETRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("merge_TABLEPROPERTIES_TABLEVALUESET")),TABLEVALUESETRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("merge_TABLEPROPERTIES_TABLEVALUESET"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function IsVALUESETIDNull() As Boolean
            Return Me.IsNull(Me.tableTABLEPROPERTIES.VALUESETIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub SetVALUESETIDNull()
            Me(Me.tableTABLEPROPERTIES.VALUESETIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function GetTABLELAYOUTRows() As TABLELAYOUTRow()
            If (Me.Table.ChildRelations("merge_TABLELAYOUT_TABLEPROPERTIES") Is Nothing) Then
                Return New TABLELAYOUTRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("merge_TABLELAYOUT_TABLEPROPERTIES")),TABLELAYOUTRow())
            End If
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function GetTABLEFIELDRows() As TABLEFIELDRow()
            If (Me.Table.ChildRelations("merge_TABLEFIELD_TABLEPROPERTIES") Is Nothing) Then
                Return New TABLEFIELDRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("merge_TABLEFIELD_TABLEPROPERTIES")),TABLEFIELDRow())
            End If
        End Function
        
        Public Property DatasetType() As TBGlobals.DatasetTypes
            Get
                Return DSTYPE
            End Get
            Set
                DSTYPE = value
            End Set
        End Property
        
        Public Function Values(Optional ByVal Sorted As Boolean = True) As TABLEVALUERow()
            Dim empty As TABLEVALUERow() = New TABLEVALUERow() {}
            If Not Me.TABLEVALUESETRow Is Nothing Then
                Return Me.TABLEVALUESETRow.Values(Sorted)
            Else
                Return empty
            End If
        End Function
        
        Public Function Values(ByVal [Index] As Integer, Optional ByVal Sorted As Boolean = True) As TABLEVALUERow()
            Dim empty As TABLEVALUERow() = New TABLEVALUERow() {}
            If Not Me.TABLEVALUESETRow Is Nothing Then
                Return Me.TABLEVALUESETRow.Values([Index], Sorted)
            Else
                Return empty
            End If
        End Function
        
        Public Function Value(ByVal [Index] As Integer, ByVal [Order] As Integer) As TABLEVALUERow
            If Not Me.TABLEVALUESETRow Is Nothing Then
                Return Me.TABLEVALUESETRow.Value([Index], [Order])
            Else
                Return Nothing
            End If
        End Function
        
        Public Function PropInfo() As TABLEPROPERTIESRow
            Dim uds As New UserTables
            uds.EnforceConstraints = False
            uds.Merge(New DataRow() {Me})
            If Not Me.TABLEVALUESETRow Is Nothing Then
                uds.Merge(New DataRow() {Me.TABLEVALUESETRow})
                uds.Merge(Me.Values(False))
            End If
            Return uds.TABLEPROPERTIES.Item(0)
        End Function
        
        Public Overloads Sub RemoveDuplicates(ByVal [Index] As Integer)
            Dim iq As Queue(Of TABLEVALUERow) = New Queue(Of TABLEVALUERow)
            Dim lastorder As Integer = -1
            For Each ldr As UserTables.TABLEVALUERow In Values([Index], True)
                If ldr.VALUEORDER = lastorder Then iq.Enqueue(ldr) ''duplicate so mark for deletion
                lastorder = ldr.VALUEORDER
            Next
            While iq.Count > 0
                iq.Dequeue.Delete()
            End While
        End Sub
        
        Public Function AddValue(ByVal [Index] As Integer, ByVal [Order] As Integer, ByVal Value As Object) As TABLEVALUERow
            Dim uds As UserTables = Table.DataSet
            If Me.TABLEVALUESETRow Is Nothing Then
                Me.TABLEVALUESETRow = uds.TABLEVALUESET.AddTABLEVALUESETRow(Me.SITEID, 0, 1, TBGlobals.ExtPropPrefix & Me.NAME)
            End If
            Return Me.TABLEVALUESETRow.AddValue([Index], [Order], Value)
        End Function
        
        Public Function AddValue(ByVal [Index] As Integer, ByVal [Order] As Integer, ByVal NumValue As Object, ByVal TextValue As String) As TABLEVALUERow
            Dim uds As UserTables = Table.DataSet
            If Me.TABLEVALUESETRow Is Nothing Then
                Me.TABLEVALUESETRow = uds.TABLEVALUESET.AddTABLEVALUESETRow(Me.SITEID, 0, 1, TBGlobals.ExtPropPrefix & Me.NAME)
            End If
            Return Me.TABLEVALUESETRow.AddValue([Index], [Order], NumValue, TextValue)
        End Function
        
        Public Function AddByteValue(ByVal [Index] As Integer, ByVal [Order] As Integer, ByVal Value As Object) As TABLEVALUERow
            Dim uds As UserTables = Table.DataSet
            If Me.TABLEVALUESETRow Is Nothing Then
                Me.TABLEVALUESETRow = uds.TABLEVALUESET.AddTABLEVALUESETRow(Me.SITEID, 0, 1, TBGlobals.ExtPropPrefix & Me.NAME)
            End If
            Return Me.TABLEVALUESETRow.AddByteValue([Index], [Order], Value)
        End Function
        
    End Class
    
End Class
