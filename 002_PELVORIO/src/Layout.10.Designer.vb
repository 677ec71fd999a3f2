Option Strict Off
Option Explicit On

Partial Public Class Layout
    Inherits Global.System.Data.DataSet
    
    Public Class CATEGORYSETRow
        Inherits Global.System.Data.DataRow
        
        Private tableCATEGORYSET As CATEGORYSETDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableCATEGORYSET = CType(Me.Table,CATEGORYSETDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property SITEID() As Integer
            Get
                Return CType(MyBase.Item(Me.tableCATEGORYSET.SITEIDColumn),Integer)
            End Get
            Set
                MyBase.Item(Me.tableCATEGORYSET.SITEIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ID() As Decimal
            Get
                Return CType(MyBase.Item(Me.tableCATEGORYSET.IDColumn),Decimal)
            End Get
            Set
                MyBase.Item(Me.tableCATEGORYSET.IDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function GetCATEGORYLISTRows() As CATEGORYLISTRow()
            If (Me.Table.ChildRelations(tb_ha.hy.bF) Is Nothing) Then
                Return New CATEGORYLISTRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations(tb_ha.hy.bF)),CATEGORYLISTRow())
            End If
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function GetDATALAYOUTRowsByFK_DL_IDIINCATSET() As DATALAYOUTRow()
            If (Me.Table.ChildRelations(tb_ha.hy.bc) Is Nothing) Then
                Return New DATALAYOUTRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations(tb_ha.hy.bc)),DATALAYOUTRow())
            End If
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function GetDATALAYOUTRowsByFK_DL_IDIOUTCATSET() As DATALAYOUTRow()
            If (Me.Table.ChildRelations(tb_ha.hy.bD) Is Nothing) Then
                Return New DATALAYOUTRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations(tb_ha.hy.bD)),DATALAYOUTRow())
            End If
        End Function
        
        Public Function Categories(Optional ByVal Sorted As Boolean = True) As CATEGORYLISTRow()
            Dim CatLists() As CATEGORYLISTRow = Me.GetCATEGORYLISTRows
            
            If Sorted Then
                Array.Sort(CatLists)
            End If
            
            Return CatLists
        End Function
        
        Default Public Property Category(ByVal CatType As TBGlobals.Categories) As CATEGORYLISTRow
            Get
                For Each CatList As CATEGORYLISTRow In Me.Categories(True)
                    If (CatList.CategoryType = CatType) Then Return CatList
                Next
                
                Return AddCategory(CatType)
            End Get
            
            Set(ByVal Value As CATEGORYLISTRow)
                Dim CatList As CATEGORYLISTRow = Me(CatType)
                If (Not CatList Is Nothing) Then CatList.Delete()
                Value.CategorySet = Me
            End Set
        End Property
        
        Public Function LayoutInfo() As Layout
            Dim ds As Layout = CType(Me.Table.DataSet, Layout)
            
            Dim si As New SiteInfo
            si.Merge(New SiteInfo.TBSITERow() {ds.TBSite.SiteRow()})
            
            Dim Layout As New Layout(si)
            Layout.EnforceConstraints = False
            Layout.Merge(New CATEGORYSETRow() {Me})
            
            For Each CatList As CATEGORYLISTRow In Me.GetCATEGORYLISTRows
                Layout.Merge(CatList.LayoutInfo)
            Next
            
            Return Layout
        End Function
        
        Public Function AddCategory(ByVal CatList As CATEGORYLISTRow) As CATEGORYLISTRow
            Dim ds As Layout = CType(Me.Table.DataSet, Layout)
            
            CatList.SITEID = Me.SITEID
            CatList.ID = 0
            CatList.CategorySet = Me
            If CatList.IsNull(tb_ha.hy.CI) Then CatList.SEQ = 0
            
            If (CatList.RowState = DataRowState.Detached) Then
                ds.CATEGORYLIST.AddCATEGORYLISTRow(CatList)
            End If
            
            Return CatList
        End Function
        
        Public Function AddCategory(ByVal CatType As TBGlobals.Categories) As CATEGORYLISTRow
            Dim CatList As CATEGORYLISTRow = CType(Me.Table.DataSet, Layout).CATEGORYLIST.NewCATEGORYLISTRow
            
            CatList.CategoryType = CatType
            CatList.NAME = CatType.ToString
            
            Return AddCategory(CatList)
        End Function
        
        Public Function AddCategory(ByVal CatType As TBGlobals.Categories, ByVal Name As String) As CATEGORYLISTRow
            Dim CatList As CATEGORYLISTRow = CType(Me.Table.DataSet, Layout).CATEGORYLIST.NewCATEGORYLISTRow
            
            CatList.CategoryType = CatType
            CatList.NAME = Name
            
            Return AddCategory(CatList)
        End Function
        
        Public Function AddCategory(ByVal CatType As TBGlobals.Categories, ByVal Name As String, ByVal [Alias] As String, ByVal Seq As Integer) As CATEGORYLISTRow
            Dim CatList As CATEGORYLISTRow = CType(Me.Table.DataSet, Layout).CATEGORYLIST.NewCATEGORYLISTRow
            
            With CatList
                .CategoryType = CatType
                .NAME = Name
                If Not String.IsNullOrEmpty([Alias]) Then ._ALIAS = [Alias]
                .SEQ = Seq
            End With
            
            Return AddCategory(CatList)
        End Function
        
        Public Function AddCategoryListLike(ByVal DL As DATALAYOUTRow, ByVal copyCatList As CATEGORYLISTRow, Optional ByVal dsUserTables As UserTables = Nothing, Optional ByVal dsTableData As TableData = Nothing) As CATEGORYLISTRow
            Dim ds As Layout = CType(Me.Table.DataSet, Layout)
            Dim CatList As CATEGORYLISTRow = ds.CATEGORYLIST.NewCATEGORYLISTRow
            Dim copyTable, newTable As UserTables.TABLELAYOUTRow
            Dim copyData As TableData.TBLDATARow
            Dim vRow, newValue As VALUERow
            Dim copyField, newField As FIELDRow
            Dim TableName As String
            
            With CatList
                .SITEID = Me.SITEID
                .ID = 0
                .CategoryType = CType(copyCatList.CATTYPE, TBGlobals.Categories)
                .NAME = copyCatList.NAME
                If Not copyCatList.Is_ALIASNull Then ._ALIAS = copyCatList._ALIAS
                .SEQ = copyCatList.SEQ
                .CategorySet = Me
                .MakePropertiesLike(copyCatList.Properties)
                
                If (Not copyCatList.Properties Is Nothing) Then
                    For Each vRow In copyCatList.Properties.Values(True)
                        .Properties.AddValueLike(vRow)
                    Next
                    
                    If (Not dsUserTables Is Nothing) AndAlso (Not dsTableData Is Nothing) Then
                        vRow = copyCatList.Properties.Value(0, 0)
                        If (Not vRow Is Nothing) AndAlso (vRow.NumType = TBGlobals.ValueTypes.vtTableLayout) AndAlso (Not vRow.IsVALUENUMBERNull) Then
                            copyTable = dsUserTables.TABLELAYOUT.FindByID(vRow.VALUENUMBER)
                            If (Not copyTable Is Nothing) Then
                                newTable = Nothing
                                copyData = dsTableData.TBLDATA.FindByTBLID(copyTable.ID)
                                TableName = copyTable.NAME
                                
                                If (copyTable.SITEID <> Me.SITEID) Then
                                    If copyTable.IsInLibrary Then
                                        newTable = ds.TBUserTables.UserTable(copyTable.LibraryItem)
                                    Else
                                        newTable = CType(TBGlobals.GetAddLikeObject(Me.SITEID, copyTable.ID), UserTables.TABLELAYOUTRow)
                                    End If
                                End If
                                
                                If (newTable Is Nothing) Then
                                    If (Not ds.TBUserTables.TABLELAYOUT.FindByName(copyTable.NAME) Is Nothing) Then
                                        Dim i As Integer = 2
                                        TableName = copyTable.NAME & i.ToString
                                        Do While (Not ds.TBUserTables.TABLELAYOUT.FindByName(TableName) Is Nothing)
                                            i += 1
                                            TableName = copyTable.NAME & i.ToString
                                        Loop
                                    End If
                                    newTable = ds.TBUserTables.TABLELAYOUT.AddTableLayoutLike(copyTable, copyData, False, True, TableName)
                                End If
                                
                                newValue = .Properties.Value(0, 0)
                                If (Not newValue Is Nothing) Then
                                    newValue.VALUENUMBER = newTable.ID
                                Else
                                    .Properties.AddNumberValue(0, 0, newTable)
                                End If
                            End If
                        End If
                    End If
                End If
                
                If copyCatList.HasFieldSet Then
                    .AddFieldSetLike(copyCatList.FieldSet)
                    For Each copyField In copyCatList.Fields
                        newField = CType(TBGlobals.GetAddLikeObject(Me.SITEID, copyField.ID), FIELDRow)
                        If (Not newField Is Nothing) Then .AddField(newField)
                    Next
                End If
            End With
            
            Return AddCategory(CatList)
        End Function
    End Class
    
    Partial Public Class CATEGORYLISTRow
        Inherits Global.System.Data.DataRow
        Implements IComparable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub SetPROPIDNull()
            Me(Me.tableCATEGORYLIST.PROPIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function Is_ALIASNull() As Boolean
            Return Me.IsNull(Me.tableCATEGORYLIST.ALIASColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub Set_ALIASNull()
            Me(Me.tableCATEGORYLIST.ALIASColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property CategorySet() As CATEGORYSETRow
            Get
                Return Me.CATEGORYSETRow
            End Get
            Set(ByVal Value As CATEGORYSETRow)
                Me.CATEGORYSETRow = Value
            End Set
        End Property
        
        Public Property CategoryType() As TBGlobals.Categories
            Get
                Return CType(Me.CATTYPE, TBGlobals.Categories)
            End Get
            Set(ByVal Value As TBGlobals.Categories)
                CATTYPE = Value
            End Set
        End Property
        
        Public Function HasFieldSet() As Boolean
            Return Not Me.IsFIELDSETIDNull
        End Function
        
        Public Function HasFields() As Boolean
            If Me.IsFIELDSETIDNull Then
                Return False
            Else
                Return (Me.Fields.Length > 0)
            End If
        End Function
        
        Public Property FieldSet() As FIELDSETRow
            Get
                Dim ds As Layout = Me.Table.DataSet
                
                If (Me.FIELDSETRow Is Nothing) Then
                    FIELDSETRow = ds.FIELDSET.AddFIELDSETRow(Me.SITEID, 0, Me.NAME)
                End If
                
                Return Me.FIELDSETRow
            End Get
            Set
                Me.FIELDSETRow = value
            End Set
        End Property
        
        Public Function AddFieldSetLike(ByVal copyFieldSet As FIELDSETRow) As FIELDSETRow
            Dim ds As Layout = Me.Table.DataSet
            
            If (Me.FIELDSETRow Is Nothing) Then
                Dim FldSet As FIELDSETRow = ds.FIELDSET.NewFIELDSETRow()
                
                With FldSet
                    .SITEID = Me.SITEID
                    .ID = 0
                    .NAME = copyFieldSet.NAME
                    .SetParentRow(Me)
                End With
                
                ds.FIELDSET.AddFIELDSETRow(FldSet)
                Me.FIELDSETRow = FldSet
                
                TBGlobals.SetAddLikeObject(FldSet.SITEID, copyFieldSet.ID, FldSet)
            End If
            
            Return FieldSet
        End Function
        
        Public Property Fields() As FIELDRow()
            Get
                Return FieldSet.Fields
            End Get
            Set(value As FIELDRow())
                FieldSet.SetFields(value)
            End Set
        End Property
        
        Public Property Fields(ByVal Record As RECORDRow) As FIELDRow()
            Get
                Dim al As New ArrayList
                
                For Each fRow As FIELDRow In Me.Fields
                    If (fRow.Record Is Record) Then
                        al.Add(fRow)
                    End If
                Next
                
                Return CType(al.ToArray(GetType(FIELDRow)), FIELDRow())
            End Get
            Set(ByVal Value As FIELDRow())
                FieldSet.SetFields(Record, Value)
            End Set
        End Property
        
        Public Property Properties() As PROPERTIESRow
            Get
                Return Me.PROPERTIESRow
            End Get
            Set(ByVal Value As PROPERTIESRow)
                Me.PROPERTIESRow = Value
            End Set
        End Property
        
        Public Function AliasName() As String
            If (Not Is_ALIASNull() AndAlso (Me._ALIAS.Trim <> tb_ha.hy.c)) Then
                Return Me._ALIAS.Replace(tb_ha.hy.Cj, tb_ha.hy.dZ)
            Else
                Return Me.NAME
            End If
        End Function
        
        Public Function LayoutInfo() As Layout
            Dim ds As Layout = CType(Me.Table.DataSet, Layout)
            
            Dim si As New SiteInfo
            si.Merge(New SiteInfo.TBSITERow() {ds.TBSite.SiteRow()})
            
            Dim Layout As New Layout(si)
            Layout.EnforceConstraints = False
            Layout.Merge(New CATEGORYLISTRow() {Me})
            
            If (Not Me.Properties Is Nothing) Then
                Layout.Merge(Me.Properties.PropInfo.Table.DataSet)
            End If
            
            If (Not Me.FIELDSETRow Is Nothing) Then
                Layout.Merge(New FIELDSETRow() {Me.FIELDSETRow})
                Dim CatListRows() As CATEGORYLISTRow = Me.FIELDSETRow.GetCATEGORYLISTRows
                Layout.Merge(Me.FIELDSETRow.Fields)
                Layout.Merge(Me.FIELDSETRow.GetFIELDLISTRows)
            End If
            
            Return Layout
        End Function
        
        Public Function DataLayouts() As DATALAYOUTRow()
            Dim dl As DATALAYOUTRow
            Dim DLS As New ArrayList
            
            Dim dls1() As DATALAYOUTRow = Me.CategorySet.GetDATALAYOUTRowsByFK_DL_IDIINCATSET
            For Each dl In dls1
                DLS.Add(dl)
            Next
            
            Dim dls2() As DATALAYOUTRow = Me.CategorySet.GetDATALAYOUTRowsByFK_DL_IDIOUTCATSET
            For Each dl In dls2
                If Not DLS.Contains(dl) Then
                    DLS.Add(dl)
                End If
            Next
            
            Return CType(DLS.ToArray(GetType(DATALAYOUTRow)), DATALAYOUTRow())
        End Function
        
        Public Function HasConditionTable() As Boolean
            Return Me.ConditionTable IsNot Nothing
        End Function
        
        Public Property ConditionTable() As UserTables.TABLELAYOUTRow
            Get
                If (Not Me.Properties Is Nothing) Then
                    Dim vRow As VALUERow = Me.Properties.Value(0, 0)
                    If (Not vRow Is Nothing) Then Return CType(vRow.NumberObject, UserTables.TABLELAYOUTRow)
                End If
                
                Return Nothing
            End Get
            
            Set(ByVal Value As UserTables.TABLELAYOUTRow)
                If (Me.Properties Is Nothing) Then MakeProperties()
                Dim vRow As VALUERow = Me.Properties.Value(0, 0)
                If (Value Is Nothing) Then
                    If (Not vRow Is Nothing) Then vRow.Delete()
                Else
                    If (vRow Is Nothing) Then
                        Properties.AddNumberValue(0, 0, Value)
                    Else
                        vRow.NumberObject = Value
                    End If
                End If
                
                For Each dl As DATALAYOUTRow In DataLayouts()
                    dl.Schema = Nothing
                Next
            End Set
        End Property
        
        Public Function HasConditionField() As Boolean
            Return Me.ConditionField IsNot Nothing
        End Function
        
        Public Property ConditionField() As FIELDRow
            Get
                If (Not Me.Properties Is Nothing) Then
                    Dim vRow As VALUERow = Me.Properties.Value(0, 1)
                    If (Not vRow Is Nothing) Then Return CType(vRow.NumberObject, FIELDRow)
                End If
                
                Return Nothing
            End Get
            
            Set(ByVal Value As FIELDRow)
                If (Me.Properties Is Nothing) Then MakeProperties()
                Dim vRow As VALUERow = Me.Properties.Value(0, 1)
                If (Value Is Nothing) Then
                    If (Not vRow Is Nothing) Then vRow.Delete()
                Else
                    If (vRow Is Nothing) Then
                        Properties.AddNumberValue(0, 1, Value)
                    Else
                        vRow.NumberObject = Value
                    End If
                End If
                
                For Each dl As DATALAYOUTRow In DataLayouts()
                    dl.Schema = Nothing
                Next
            End Set
        End Property
        
        Public Function HasToolTip() As Boolean
            Return (Not String.IsNullOrEmpty(Me.ToolTip))
        End Function
        
        Public Property ToolTip() As String
            Get
                If (Not Me.Properties Is Nothing) Then
                    Dim vRow As VALUERow = Me.Properties.Value(0, TOOLTIP_ORDER)
                    If (Not vRow Is Nothing) Then Return vRow.TextObject
                End If
                
                Return Nothing
            End Get
            
            Set(ByVal Value As String)
                If (Me.Properties Is Nothing) Then MakeProperties()
                Dim vRow As VALUERow = Me.Properties.Value(0, TOOLTIP_ORDER)
                
                If String.IsNullOrEmpty(Value) Then
                    If (Not vRow Is Nothing) Then
                        vRow.Delete()
                    End If
                Else
                    If (vRow Is Nothing) Then
                        vRow = Me.Properties.AddTextValue(0, TOOLTIP_ORDER, tb_ha.hy.c, False)
                    End If
                    vRow.TextObject = Value
                End If
            End Set
        End Property
        
        Public Property RequiresMapping() As Boolean
            Get
                If (Not Me.Properties Is Nothing) Then
                    Dim vRow As VALUERow = Me.Properties.Value(0, 2)
                    If (Not vRow Is Nothing) Then Return CBool(vRow.NumberObject)
                End If
                
                Return False
            End Get
            
            Set(ByVal Value As Boolean)
                If (Me.Properties Is Nothing) Then MakeProperties()
                Dim vRow As VALUERow = Me.Properties.Value(0, 2)
                If (vRow Is Nothing) Then vRow = Me.Properties.AddNumberValue(0, 2, Value)
                vRow.NumberObject = Value
            End Set
        End Property
        
        Public Function CompareTo(ByVal obj As Object) As Integer Implements IComparable.CompareTo
            Dim Other As CATEGORYLISTRow = CType(obj, CATEGORYLISTRow)
            
            If (Me.SEQ = Other.SEQ) Then
                Return Me.CATTYPE - CInt(Other.CATTYPE)
            Else
                Return Me.SEQ - Other.SEQ
            End If
        End Function
        
        Public Sub AddField(ByVal Field As FIELDRow)
            FieldSet.AddField(Field)
        End Sub
        
        Public Sub RemoveField(ByVal Field As FIELDRow)
            FieldSet.RemoveField(Field)
        End Sub
        
        Private Function MakeProperties() As PROPERTIESRow
            Dim ds As Layout = CType(Me.Table.DataSet, Layout)
            
            If (Me.PROPERTIESRow Is Nothing) Then
                Dim [Properties] As PROPERTIESRow = ds.PROPERTIES.NewPROPERTIESRow
                
                [Properties].SITEID = Me.SITEID
                [Properties].ID = 0
                [Properties].DatasetType = TBGlobals.DatasetTypes.DSLayout
                [Properties].NAME = tb_ha.hy.dz & Me.NAME
                [Properties].VALUESETRow = ds.VALUESET.AddVALUESETRow(Me.SITEID, 0, 0, tb_ha.hy.EA & Me.NAME)
                
                ds.PROPERTIES.AddPROPERTIESRow([Properties])
                Me.PROPERTIESRow = [Properties]
            End If
            
            Return Properties
        End Function
        
        Public Function MakePropertiesLike(ByVal copyProp As PROPERTIESRow) As PROPERTIESRow
            Dim ds As Layout = CType(Me.Table.DataSet, Layout)
            
            If (copyProp Is Nothing) Then
                Return Nothing
            ElseIf (Me.SITEID = copyProp.SITEID) Then
                Return MakeProperties()
            Else
                If (Me.PROPERTIESRow Is Nothing) Then
                    Dim [Properties] As PROPERTIESRow = ds.PROPERTIES.NewPROPERTIESRow
                    [Properties].SITEID = Me.SITEID
                    [Properties].ID = 0
                    [Properties].DatasetType = copyProp.DatasetType
                    [Properties].NAME = tb_ha.hy.dz & Me.NAME
                    
                    Dim VALSET As VALUESETRow = ds.VALUESET.NewVALUESETRow
                    With VALSET
                        .SITEID = Me.SITEID
                        .ID = Nothing
                        .DSTYPE = copyProp.DSTYPE
                        .NAME = tb_ha.hy.EA & Me.NAME
                    End With
                    ds.VALUESET.AddVALUESETRow(VALSET)
                    [Properties].VALUESETRow = VALSET
                    
                    TBGlobals.SetAddLikeObject(VALSET.SITEID, copyProp.VALUESETRow.ID, VALSET)
                    
                    ds.PROPERTIES.AddPROPERTIESRow([Properties])
                    Me.PROPERTIESRow = [Properties]
                    
                    TBGlobals.SetAddLikeObject([Properties].SITEID, copyProp.ID, [Properties])
                End If
                
                Return Properties
            End If
        End Function
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Public Class FIELDSETRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As FIELDSETRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub New(ByVal row As FIELDSETRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property Row() As FIELDSETRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Public Class FIELDLISTRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As FIELDLISTRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub New(ByVal row As FIELDLISTRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property Row() As FIELDLISTRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Public Class FORMATSETRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As FORMATSETRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub New(ByVal row As FORMATSETRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property Row() As FORMATSETRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Public Class FORMATRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As FORMATRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub New(ByVal row As FORMATRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property Row() As FORMATRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Public Class FIELDRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As FIELDRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub New(ByVal row As FIELDRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property Row() As FIELDRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Public Class DATALAYOUTRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As DATALAYOUTRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub New(ByVal row As DATALAYOUTRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property Row() As DATALAYOUTRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Public Class RECORDSETRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As RECORDSETRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub New(ByVal row As RECORDSETRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property Row() As RECORDSETRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Partial Public Class RECORDLISTRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As RECORDLISTRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
    End Class
    
End Class
