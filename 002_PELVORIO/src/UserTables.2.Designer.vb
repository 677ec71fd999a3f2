Option Strict Off
Option Explicit On

Partial Public Class UserTables
    Inherits Global.System.Data.DataSet
    
    Friend Sub EnableEventHandlers()
        Me.TABLEFIELD.EnableEventHandlers()
        Me.TABLELAYOUT.EnableEventHandlers()
        Me.TABLEPROPERTIES.EnableEventHandlers()
        Me.TABLEVALUE.EnableEventHandlers()
        Me.TABLEVALUESET.EnableEventHandlers()
        
        AddHandler Me.TABLELAYOUT.TABLELAYOUTRowChanging, New TABLELAYOUTRowChangeEventHandler(AddressOf Me.TableLayout_TABLELAYOUTRowChanging)
        AddHandler Me.TABLELAYOUT.TABLELAYOUTRowChanged, New TABLELAYOUTRowChangeEventHandler(AddressOf Me.TableLayout_TABLELAYOUTRowChanged)
        
        AddHandler Me.TABLEFIELD.TABLEFIELDRowChanging, New TABLEFIELDRowChangeEventHandler(AddressOf Me.TableLayout_FIELDRowChanging)
        AddHandler Me.TABLEFIELD.TABLEFIELDRowChanged, New TABLEFIELDRowChangeEventHandler(AddressOf Me.TableLayout_FIELDRowChanged)
        AddHandler Me.TABLEFIELD.TABLEFIELDRowDeleting, New TABLEFIELDRowChangeEventHandler(AddressOf Me.TableLayout_FIELDRowDeleting)
        AddHandler Me.TABLEFIELD.TABLEFIELDRowDeleted, New TABLEFIELDRowChangeEventHandler(AddressOf Me.TableLayout_FIELDRowDeleted)
    End Sub
    
    Friend Sub DisableEventHandlers()
        Me.TABLEFIELD.DisableEventHandlers()
        Me.TABLELAYOUT.DisableEventHandlers()
        Me.TABLEPROPERTIES.DisableEventHandlers()
        Me.TABLEVALUE.DisableEventHandlers()
        Me.TABLEVALUESET.DisableEventHandlers()
        
        RemoveHandler Me.TABLELAYOUT.TABLELAYOUTRowChanging, New TABLELAYOUTRowChangeEventHandler(AddressOf Me.TableLayout_TABLELAYOUTRowChanging)
        RemoveHandler Me.TABLELAYOUT.TABLELAYOUTRowChanged, New TABLELAYOUTRowChangeEventHandler(AddressOf Me.TableLayout_TABLELAYOUTRowChanged)
        RemoveHandler Me.TABLEFIELD.TABLEFIELDRowChanging, New TABLEFIELDRowChangeEventHandler(AddressOf Me.TableLayout_FIELDRowChanging)
        RemoveHandler Me.TABLEFIELD.TABLEFIELDRowChanged, New TABLEFIELDRowChangeEventHandler(AddressOf Me.TableLayout_FIELDRowChanged)
        RemoveHandler Me.TABLEFIELD.TABLEFIELDRowDeleting, New TABLEFIELDRowChangeEventHandler(AddressOf Me.TableLayout_FIELDRowDeleting)
        RemoveHandler Me.TABLEFIELD.TABLEFIELDRowDeleted, New TABLEFIELDRowChangeEventHandler(AddressOf Me.TableLayout_FIELDRowDeleted)
    End Sub
    
    Friend Sub RaiseTableAdded(ByVal Table As TABLELAYOUTRow)
        RaiseEvent TableAdded(Table)
    End Sub
    
    Friend Sub RaiseTableRemoved(ByVal Table As TABLELAYOUTRow)
        RaiseEvent TableRemoved(Table)
    End Sub
    
    Friend Sub RaiseTableNameChanged(ByVal Table As TABLELAYOUTRow, ByVal NewName As String)
        RaiseEvent TableNameChanged(Table, NewName)
    End Sub
    
    Friend Sub RaiseTableSchemaChanged(ByVal UserTable As TABLELAYOUTRow)
        RaiseEvent TableSchemaChanged(UserTable)
    End Sub
    
    Private Sub TableLayout_TABLELAYOUTRowChanging(ByVal sender As Object, ByVal e As TABLELAYOUTRowChangeEvent)
        If (e.Action = DataRowAction.Change) Then
            If ((e.Row.HasVersion(DataRowVersion.Current) _
                        AndAlso (e.Row.HasVersion(DataRowVersion.Proposed) _
                        AndAlso (e.Row.Item(ha.hy.d(), DataRowVersion.Current) <> e.Row.Item(ha.hy.d(), DataRowVersion.Proposed))))) Then
                Me.m_htLayoutNameChanging(e.Row) = e.Row
            End If
        End If
    End Sub
    
    Private Sub TableLayout_TABLELAYOUTRowChanged(ByVal sender As Object, ByVal e As TABLELAYOUTRowChangeEvent)
        If (e.Action = DataRowAction.Change) Then
            If Me.m_htLayoutNameChanging.ContainsKey(e.Row) Then
                Me.RaiseTableNameChanged(e.Row, e.Row.NAME)
                Me.m_htLayoutNameChanging.Remove(e.Row)
            End If
            e.Row.Schema = Nothing
        End If
    End Sub
    
    Private Sub TableLayout_FIELDRowChanging(ByVal sender As Object, ByVal e As TABLEFIELDRowChangeEvent)
        If ((e.Action = DataRowAction.Add) _
                    AndAlso (e.Row.RowState <> DataRowState.Deleted)) Then
            Me.m_htFieldAdding(e.Row) = e.Row
            Return
        End If
        If (e.Action = DataRowAction.Change) Then
            If ((e.Row.HasVersion(DataRowVersion.Current) _
                        AndAlso e.Row.HasVersion(DataRowVersion.Proposed))) Then
                If (e.Row.Item(ha.hy.d(), DataRowVersion.Current) <> e.Row.Item(ha.hy.d(), DataRowVersion.Proposed)) Then
                    Me.m_htFieldNameChanging(e.Row) = e.Row
                    Me.m_htSchemaNeedsReset(e.Row) = True
                End If
                If (e.Row.Item(ha.hy.at(), DataRowVersion.Current) <> e.Row.Item(ha.hy.at(), DataRowVersion.Proposed)) Then
                    Me.m_htSchemaNeedsReset(e.Row) = True
                End If
                If (e.Row.Item(ha.hy.cG(), DataRowVersion.Current) <> e.Row.Item(ha.hy.cG(), DataRowVersion.Proposed)) Then
                    Me.m_htSchemaNeedsReset(e.Row) = True
                End If
            End If
        End If
    End Sub
    
    Private Sub TableLayout_FIELDRowChanged(ByVal sender As Object, ByVal e As TABLEFIELDRowChangeEvent)
        If Me.m_htFieldAdding.Contains(e.Row) Then
            Me.m_htFieldAdding.Remove(e.Row)
            e.Row.TABLELAYOUTRow.RaiseTableFieldAdded(e.Row)
            e.Row.ResetSchema()
        Else
            If (e.Action = DataRowAction.Change) Then
                If Me.m_htFieldNameChanging.ContainsKey(e.Row) Then
                    Me.m_htFieldNameChanging.Remove(e.Row)
                    e.Row.TABLELAYOUTRow.RaiseTableFieldNameChanged(e.Row, e.Row.NAME)
                End If
                If Me.m_htSchemaNeedsReset.ContainsKey(e.Row) Then
                    Me.m_htSchemaNeedsReset.Remove(e.Row)
                    e.Row.ResetSchema()
                End If
            End If
        End If
    End Sub
    
    Private Sub TableLayout_FIELDRowDeleting(ByVal sender As Object, ByVal e As TABLEFIELDRowChangeEvent)
        Me.m_htFieldDeleting(e.Row) = e.Row.TABLELAYOUTRow
        e.Row.ResetSchema()
    End Sub
    
    Private Sub TableLayout_FIELDRowDeleted(ByVal sender As Object, ByVal e As TABLEFIELDRowChangeEvent)
        If Me.m_htFieldDeleting.Contains(e.Row) Then
            CType(Me.m_htFieldDeleting(e.Row), TABLELAYOUTRow).RaiseTableFieldRemoved(e.Row)
            Me.m_htFieldDeleting.Remove(e.Row)
        End If
    End Sub
    
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class TABLELAYOUTDataTable
        Inherits Global.System.Data.TypedTableBase(Of TABLELAYOUTRow)
        
        Private columnSITEID As Global.System.Data.DataColumn
        
        Private columnID As Global.System.Data.DataColumn
        
        Private columnLIBID As Global.System.Data.DataColumn
        
        Private columnNAME As Global.System.Data.DataColumn
        
        Private columnTABLETYPE As Global.System.Data.DataColumn
        
        Private columnALIAS As Global.System.Data.DataColumn
        
        Private columnPROPID As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = ha.hy.CX()
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property SITEIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSITEID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property IDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property LIBIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLIBID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property NAMEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNAME
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property TABLETYPEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTABLETYPE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property ALIASColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnALIAS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property PROPIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPROPID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As TABLELAYOUTRow
            Get
                Return CType(Me.Rows(index),TABLELAYOUTRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event TABLELAYOUTRowChanging As TABLELAYOUTRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event TABLELAYOUTRowChanged As TABLELAYOUTRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event TABLELAYOUTRowDeleting As TABLELAYOUTRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event TABLELAYOUTRowDeleted As TABLELAYOUTRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Overloads Sub AddTABLELAYOUTRow(ByVal row As TABLELAYOUTRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Overloads Function AddTABLELAYOUTRow(ByVal SITEID As Integer, ByVal ID As Decimal, ByVal LIBID As Decimal, ByVal NAME As String, ByVal TABLETYPE As Integer, ByVal _ALIAS As String, ByVal parentTABLEPROPERTIESRowByFK_TL_IDIPROP As TABLEPROPERTIESRow) As TABLELAYOUTRow
            Dim rowTABLELAYOUTRow As TABLELAYOUTRow = CType(Me.NewRow,TABLELAYOUTRow)
            Dim columnValuesArray() As Object = New Object() {SITEID, ID, LIBID, NAME, TABLETYPE, _ALIAS, Nothing}
            If (Not (parentTABLEPROPERTIESRowByFK_TL_IDIPROP) Is Nothing) Then
                columnValuesArray(6) = parentTABLEPROPERTIESRowByFK_TL_IDIPROP(1)
            End If
            rowTABLELAYOUTRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowTABLELAYOUTRow)
            Return rowTABLELAYOUTRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function FindByID(ByVal ID As Decimal) As TABLELAYOUTRow
            Return CType(Me.Rows.Find(New Object() {ID}),TABLELAYOUTRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As TABLELAYOUTDataTable = CType(MyBase.Clone,TABLELAYOUTDataTable)
            cln.InitVars()
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New TABLELAYOUTDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnSITEID = MyBase.Columns(ha.hy.W())
            Me.columnID = MyBase.Columns(ha.hy.r())
            Me.columnLIBID = MyBase.Columns(ha.hy.cM())
            Me.columnNAME = MyBase.Columns(ha.hy.d())
            Me.columnTABLETYPE = MyBase.Columns(ha.hy.gs())
            Me.columnALIAS = MyBase.Columns(ha.hy.DY())
            Me.columnPROPID = MyBase.Columns(ha.hy.Dz())
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Private Sub InitClass()
            Me.columnSITEID = New Global.System.Data.DataColumn(ha.hy.W(), GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSITEID)
            Me.columnID = New Global.System.Data.DataColumn(ha.hy.r(), GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID)
            Me.columnLIBID = New Global.System.Data.DataColumn(ha.hy.cM(), GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLIBID)
            Me.columnNAME = New Global.System.Data.DataColumn(ha.hy.d(), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNAME)
            Me.columnTABLETYPE = New Global.System.Data.DataColumn(ha.hy.gs(), GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTABLETYPE)
            Me.columnALIAS = New Global.System.Data.DataColumn(ha.hy.DY(), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.columnALIAS.ExtendedProperties.Add(ha.hy.dB(), ha.hy.db2())
            Me.columnALIAS.ExtendedProperties.Add(ha.hy.dC(), ha.hy.dc2())
            Me.columnALIAS.ExtendedProperties.Add(ha.hy.dD(), ha.hy.DY())
            MyBase.Columns.Add(Me.columnALIAS)
            Me.columnPROPID = New Global.System.Data.DataColumn(ha.hy.Dz(), GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPROPID)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint(ha.hy.cN(), New Global.System.Data.DataColumn() {Me.columnID}, true))
            Me.columnSITEID.AllowDBNull = false
            Me.columnID.AllowDBNull = false
            Me.columnID.ReadOnly = true
            Me.columnID.Unique = true
            Me.columnNAME.AllowDBNull = false
            Me.columnNAME.MaxLength = 255
            Me.columnTABLETYPE.AllowDBNull = false
            Me.columnALIAS.MaxLength = 255
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function NewTABLELAYOUTRow() As TABLELAYOUTRow
            Return CType(Me.NewRow,TABLELAYOUTRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New TABLELAYOUTRow(builder)
        End Function
        
    End Class
    
End Class
