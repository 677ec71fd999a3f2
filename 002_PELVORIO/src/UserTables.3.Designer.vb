Partial Public Class UserTables
    Inherits Global.System.Data.DataSet
    
    Partial Public Class TABLEVALUEDataTable
        Inherits Global.System.Data.TypedTableBase(Of TABLEVALUERow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As UserTables = New UserTables()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "TABLEVALUEDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            xs.Add(dsSchema)
            Return type
        End Function
        
        Public Function NumValues(ByVal NumType As TBGlobals.ValueTypes, ByVal Value As Decimal) As TABLEVALUERow()
            Dim ds As UserTables = CType(Me.DataSet,UserTables)
            Dim FoundRows() As TABLEVALUERow = New TABLEVALUERow(-1) {}
            Dim sFilt As String = Nothing
            If (Me.Count > 0) Then
                If (Not (ds.TBSite) Is Nothing) Then
                    sFilt = String.Format(StringTable.NumValueFilter(), ds.TBSite.SiteRow.SITEID, 16777216, CInt(NumType), Value)
                Else
                    Dim dv As Global.System.Data.DataView = New Global.System.Data.DataView(Me, StringTable.ValueViewExpression(), StringTable.ValueViewExpression(), Global.System.Data.DataViewRowState.CurrentRows)
                    If (dv.Count > 0) Then
                        sFilt = String.Format(StringTable.NumValueFilter(), CType(dv.Item(0).Row,TABLEVALUERow).SITEID, 16777216, CInt(NumType), Value)
                    End If
                End If
                If (Not (sFilt) Is Nothing) Then Return CType(Me.Select(sFilt),TABLEVALUERow())
                
            End If
            Return FoundRows
        End Function
        
        Public Function Layouts(ByVal ID As Decimal) As TABLEVALUERow()
            Return Me.NumValues(TBGlobals.ValueTypes.vtLayout, ID)
        End Function
        
        Public Function Records(ByVal ID As Decimal) As TABLEVALUERow()
            Return Me.NumValues(TBGlobals.ValueTypes.vtRec, ID)
        End Function
        
        Public Function Fields(ByVal ID As Decimal) As TABLEVALUERow()
            Return Me.NumValues(TBGlobals.ValueTypes.vtField, ID)
        End Function
        
        Public Function Properties(ByVal ID As Decimal) As TABLEVALUERow()
            Return Me.NumValues(TBGlobals.ValueTypes.vtProp, ID)
        End Function
        
        Public Function TableLayouts(ByVal ID As Decimal) As TABLEVALUERow()
            Return Me.NumValues(TBGlobals.ValueTypes.vtTableLayout, ID)
        End Function
        
        Public Function TableFields(ByVal ID As Decimal) As TABLEVALUERow()
            Return Me.NumValues(TBGlobals.ValueTypes.vtTableField, ID)
        End Function
        
        Public Function MappingSets(ByVal ID As Decimal) As TABLEVALUERow()
            Return Me.NumValues(TBGlobals.ValueTypes.vtMappingSet, ID)
        End Function
        
        Public Function ScriptItems(ByVal ID As Decimal) As TABLEVALUERow()
            Return Me.NumValues(TBGlobals.ValueTypes.vtScriptItem, ID)
        End Function
        
        Public Function Formats(ByVal ID As Decimal) As TABLEVALUERow()
            Return Me.NumValues(TBGlobals.ValueTypes.vtFormat, ID)
        End Function
        
        Private Sub TABLEVALUEDataTable_IDMaint(ByVal sender As Object, ByVal e As TABLEVALUERowChangeEvent)
            Dim NewText As String = Nothing
            
            If e.Row.Table.Columns(StringTable.IdColumnName()) Is Me.IDColumn AndAlso (e.Row.RowState <> Global.System.Data.DataRowState.Deleted) AndAlso (e.Action = Global.System.Data.DataRowAction.Add) AndAlso e.Row.ID = 0 Then
                If e.Row.TextType = TBGlobals.ValueTypes.vtProtected Then NewText = e.Row.TextObject
                Me.IDColumn.ReadOnly = False
                With CType(Me.DataSet, UserTables)
                    TBGlobals.SetID(.TBSite.SiteRow, e.Row, .TBSite(TBGlobals.TableIDs.idTABLEVALUE))
                End With
                Me.IDColumn.ReadOnly = True
                If e.Row.TextType = TBGlobals.ValueTypes.vtProtected Then e.Row.TextObject = NewText
            End If
        End Sub
        
        Private Sub TABLEVALUEDataTable_TABLEVALUERowDeleting(ByVal sender As Object, ByVal e As TABLEVALUERowChangeEvent)
            TBGlobals.RemoveAddLikeObject(e.Row.SITEID, e.Row.ID, e.Row)
        End Sub
        
        Friend Sub EnableEventHandlers()
            
        End Sub
        
        Friend Sub DisableEventHandlers()
            
        End Sub
        
        Friend Sub EnableIDMaint()
            AddHandler TABLEVALUERowChanged, AddressOf Me.TABLEVALUEDataTable_IDMaint
            
        End Sub
        
        Friend Sub DisableIDMaint()
            RemoveHandler TABLEVALUERowChanged, AddressOf Me.TABLEVALUEDataTable_IDMaint
        End Sub
    End Class

    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class TBLOBJECTINFODataTable
        Inherits Global.System.Data.TypedTableBase(Of TBLOBJECTINFORow)
        
        Private columnSITEID As Global.System.Data.DataColumn
        
        Private columnOBJTYPE As Global.System.Data.DataColumn
        
        Private columnOBJID As Global.System.Data.DataColumn
        
        Private columnOBJDATA As Global.System.Data.DataColumn
        
        Private columnDSTYPE As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = StringTable.ObjectInfoTableName()
            Me.BeginInit
            Me.InitClass
            Me.EndInit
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
            Me.InitVars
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
        Public ReadOnly Property OBJTYPEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOBJTYPE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property OBJIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOBJID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property OBJDATAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOBJDATA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property DSTYPEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDSTYPE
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As TBLOBJECTINFORow
            Get
                Return CType(Me.Rows(index),TBLOBJECTINFORow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event TBLOBJECTINFORowChanging As TBLOBJECTINFORowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event TBLOBJECTINFORowChanged As TBLOBJECTINFORowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event TBLOBJECTINFORowDeleting As TBLOBJECTINFORowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event TBLOBJECTINFORowDeleted As TBLOBJECTINFORowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Overloads Sub AddTBLOBJECTINFORow(ByVal row As TBLOBJECTINFORow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Overloads Function AddTBLOBJECTINFORow(ByVal SITEID As Integer, ByVal OBJTYPE As Integer, ByVal OBJID As Decimal, ByVal OBJDATA() As Byte, ByVal DSTYPE As Integer) As TBLOBJECTINFORow
            Dim rowTBLOBJECTINFORow As TBLOBJECTINFORow = CType(Me.NewRow,TBLOBJECTINFORow)
            Dim columnValuesArray() As Object = New Object() {SITEID, OBJTYPE, OBJID, OBJDATA, DSTYPE}
            rowTBLOBJECTINFORow.ItemArray = columnValuesArray
            Me.Rows.Add(rowTBLOBJECTINFORow)
            Return rowTBLOBJECTINFORow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function FindByOBJTYPEOBJID(ByVal OBJTYPE As Integer, ByVal OBJID As Decimal) As TBLOBJECTINFORow
            Return CType(Me.Rows.Find(New Object() {OBJTYPE, OBJID}),TBLOBJECTINFORow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As TBLOBJECTINFODataTable = CType(MyBase.Clone,TBLOBJECTINFODataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New TBLOBJECTINFODataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnSITEID = MyBase.Columns(StringTable.SiteIdColumnName())
            Me.columnOBJTYPE = MyBase.Columns(StringTable.ObjTypeColumnName())
            Me.columnOBJID = MyBase.Columns(StringTable.ObjIdColumnName())
            Me.columnOBJDATA = MyBase.Columns(StringTable.ObjDataColumnName())
            Me.columnDSTYPE = MyBase.Columns(StringTable.DsTypeColumnName())
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Private Sub InitClass()
            Me.columnSITEID = New Global.System.Data.DataColumn(StringTable.SiteIdColumnName(), GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSITEID)
            Me.columnOBJTYPE = New Global.System.Data.DataColumn(StringTable.ObjTypeColumnName(), GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOBJTYPE)
            Me.columnOBJID = New Global.System.Data.DataColumn(StringTable.ObjIdColumnName(), GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOBJID)
            Me.columnOBJDATA = New Global.System.Data.DataColumn(StringTable.ObjDataColumnName(), GetType(Byte()), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOBJDATA)
            Me.columnDSTYPE = New Global.System.Data.DataColumn(StringTable.DsTypeColumnName(), GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDSTYPE)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint(StringTable.ObjectInfoConstraintName(), New Global.System.Data.DataColumn() {Me.columnOBJTYPE, Me.columnOBJID}, true))
            Me.columnSITEID.AllowDBNull = false
            Me.columnOBJTYPE.AllowDBNull = false
            Me.columnOBJID.AllowDBNull = false
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function NewTBLOBJECTINFORow() As TBLOBJECTINFORow
            Return CType(Me.NewRow,TBLOBJECTINFORow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New TBLOBJECTINFORow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(TBLOBJECTINFORow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.TBLOBJECTINFORowChangedEvent) Is Nothing) Then
                RaiseEvent TBLOBJECTINFORowChanged(Me, New TBLOBJECTINFORowChangeEvent(CType(e.Row,TBLOBJECTINFORow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.TBLOBJECTINFORowChangingEvent) Is Nothing) Then
                RaiseEvent TBLOBJECTINFORowChanging(Me, New TBLOBJECTINFORowChangeEvent(CType(e.Row,TBLOBJECTINFORow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.TBLOBJECTINFORowDeletedEvent) Is Nothing) Then
                RaiseEvent TBLOBJECTINFORowDeleted(Me, New TBLOBJECTINFORowChangeEvent(CType(e.Row,TBLOBJECTINFORow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.TBLOBJECTINFORowDeletingEvent) Is Nothing) Then
                RaiseEvent TBLOBJECTINFORowDeleting(Me, New TBLOBJECTINFORowChangeEvent(CType(e.Row,TBLOBJECTINFORow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub RemoveTBLOBJECTINFORow(ByVal row As TBLOBJECTINFORow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As UserTables = New UserTables()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = StringTable.ObjectInfoTableTypeName()
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            xs.Add(dsSchema)
            Return type
        End Function
    End Class
    
End Class
