Option Strict Off
Option Explicit On

Partial Public Class Mappings
    Inherits Global.System.Data.DataSet
    
    Partial Public Class MAPVALUEDataTable
        Inherits Global.System.Data.TypedTableBase(Of MAPVALUERow)
        
        Private columnSITEID As Global.System.Data.DataColumn
        
        Private columnID As Global.System.Data.DataColumn
        
        Private columnDSTYPE As Global.System.Data.DataColumn
        
        Private columnVALUESETID As Global.System.Data.DataColumn
        
        Private columnVALUEINDEX As Global.System.Data.DataColumn
        
        Private columnVALUEORDER As Global.System.Data.DataColumn
        
        Private columnVALUETYPE As Global.System.Data.DataColumn
        
        Private columnVALUENUMBER As Global.System.Data.DataColumn
        
        Private columnVALUETEXT As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Private Sub InitClass()
            Me.columnSITEID = New Global.System.Data.DataColumn(StringTable.SiteIdColumnName(), GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSITEID)
            Me.columnID = New Global.System.Data.DataColumn(StringTable.IdColumnName(), GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID)
            Me.columnDSTYPE = New Global.System.Data.DataColumn(StringTable.DsTypeColumnName(), GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDSTYPE)
            Me.columnVALUESETID = New Global.System.Data.DataColumn(StringTable.ValueSetIdColumnName(), GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVALUESETID)
            Me.columnVALUEINDEX = New Global.System.Data.DataColumn(StringTable.ValueIndexColumnName(), GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVALUEINDEX)
            Me.columnVALUEORDER = New Global.System.Data.DataColumn(StringTable.ValueOrderColumnName(), GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVALUEORDER)
            Me.columnVALUETYPE = New Global.System.Data.DataColumn(StringTable.ValueTypeColumnName(), GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVALUETYPE)
            Me.columnVALUENUMBER = New Global.System.Data.DataColumn(StringTable.ValueNumberColumnName(), GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVALUENUMBER)
            Me.columnVALUETEXT = New Global.System.Data.DataColumn(StringTable.ValueTextColumnName(), GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVALUETEXT)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint(StringTable.MapValueKeyName(), New Global.System.Data.DataColumn() {Me.columnID}, true))
            Me.columnSITEID.AllowDBNull = false
            Me.columnID.AllowDBNull = false
            Me.columnID.ReadOnly = true
            Me.columnID.Unique = true
            Me.columnDSTYPE.AllowDBNull = false
            Me.columnVALUESETID.AllowDBNull = false
            Me.columnVALUEINDEX.AllowDBNull = false
            Me.columnVALUEORDER.AllowDBNull = false
            Me.columnVALUETYPE.AllowDBNull = false
            Me.columnVALUETEXT.MaxLength = 1073741823
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function NewMAPVALUERow() As MAPVALUERow
            Return CType(Me.NewRow,MAPVALUERow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New MAPVALUERow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(MAPVALUERow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.MAPVALUERowChangedEvent) Is Nothing) Then
                RaiseEvent MAPVALUERowChanged(Me, New MAPVALUERowChangeEvent(CType(e.Row,MAPVALUERow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.MAPVALUERowChangingEvent) Is Nothing) Then
                RaiseEvent MAPVALUERowChanging(Me, New MAPVALUERowChangeEvent(CType(e.Row,MAPVALUERow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.MAPVALUERowDeletedEvent) Is Nothing) Then
                RaiseEvent MAPVALUERowDeleted(Me, New MAPVALUERowChangeEvent(CType(e.Row,MAPVALUERow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.MAPVALUERowDeletingEvent) Is Nothing) Then
                RaiseEvent MAPVALUERowDeleting(Me, New MAPVALUERowChangeEvent(CType(e.Row,MAPVALUERow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub RemoveMAPVALUERow(ByVal row As MAPVALUERow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As Mappings = New Mappings()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = StringTable.XmlSchemaNamespace()
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = StringTable.DiffgramNamespace()
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = StringTable.NamespaceAttributeName()
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = StringTable.TableTypeAttributeName()
            attribute2.FixedValue = StringTable.MapValueTableTypeName()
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
        
        '''Get all MAPVALUE Rows that share the same SiteID and ValueType.  ValueType may be vtLayout, vtRec etc...
        Public Function NumValues(ByVal NumType As TBGlobals.ValueTypes, ByVal Value As Decimal) As MAPVALUERow()
            Dim mapVALUERows As MAPVALUERow()
            Dim DS As Mappings = Me.DataSet
            Dim result As MAPVALUERow() = New MAPVALUERow(-1) {}
            Dim q As String = Nothing
            
            If Count > 0 Then
                If DS.TBSite IsNot Nothing Then
                    q = String.Format( _
                     StringTable.MapValueFilterFormat(), DS.TBSite.SiteRow().SITEID, 16777216, CInt(NumType),  _
                            Value)
                Else
                    Dim vw As DataView = New DataView(Me, StringTable.ViewFilterText(), StringTable.ViewFilterText(), DataViewRowState.CurrentRows)
                    If vw.Count > 0 Then
                        q = String.Format( _
                         StringTable.MapValueFilterFormat(), CType(vw(0).Row, MAPVALUERow).SITEID, 16777216, CInt(NumType),  _
                                Value)
                    End If
                End If
                
                If q IsNot Nothing Then mapVALUERows = Me.Select(q) Else mapVALUERows = result
            Else
                mapVALUERows = result
            End If
            
            Return mapVALUERows
        End Function
        
        '''Retrieve an array of MAPVALUEROWS that contain the Layouts for the Mapping.
        Public Function Layouts(ByVal ID As Decimal) As MAPVALUERow()
            Return NumValues(TBGlobals.ValueTypes.vtLayout, ID)
        End Function
        
        '''Retrieve an array of MAPVALUEROWS that contain the records for the mapping
        Public Function Records(ByVal ID As Decimal) As MAPVALUERow()
            Return NumValues(TBGlobals.ValueTypes.vtRec, ID)
        End Function
        
        '''Retrieve an array of Fields for the Mapping.
        Public Function Fields(ByVal ID As Decimal) As MAPVALUERow()
            Return NumValues(TBGlobals.ValueTypes.vtField, ID)
        End Function
        
        '''Retrieve array of Layout Props for the Mapping
        Public Function Properties(ByVal ID As Decimal) As MAPVALUERow()
            Return NumValues(TBGlobals.ValueTypes.vtProp, ID)
        End Function
        
        '''Retrieve an array of MAPVALUEROWS that contain the Layouts for Tables.
        Public Function TableLayouts(ByVal ID As Decimal) As MAPVALUERow()
            Return NumValues(TBGlobals.ValueTypes.vtTableLayout, ID)
        End Function
        
        '''Retrieve an array of Fields for Tables.
        Public Function TableFields(ByVal ID As Decimal) As MAPVALUERow()
            Return NumValues(TBGlobals.ValueTypes.vtTableField, ID)
        End Function
        
        '''Retrieve Array of mapping sets for the Mapping.
        Public Function MappingSets(ByVal ID As Decimal) As MAPVALUERow()
            Return NumValues(TBGlobals.ValueTypes.vtMappingSet, ID)
        End Function
        
        '''Retrieve array of script items for the Mapping.
        Public Function ScriptItems(ByVal ID As Decimal) As MAPVALUERow()
            Return NumValues(TBGlobals.ValueTypes.vtScriptItem, ID)
        End Function
        
        '''Retrieve Array of Formats for the Mapping.
        Public Function Formats(ByVal ID As Decimal) As MAPVALUERow()
            Return NumValues(TBGlobals.ValueTypes.vtFormat, ID)
        End Function
        
        '''Retrieve array of mapping conditions for the Mapping.
        Public Function MappingConditions(ByVal ID As Decimal) As MAPVALUERow()
            Return NumValues(TBGlobals.ValueTypes.vtMappingCondition, ID)
        End Function
        
        Private Sub MAPVALUEDataTable_IDMaint(ByVal sender As Object, ByVal e As MAPVALUERowChangeEvent)
            Dim teMP As String = Nothing
            
            If e.Row.Table.Columns(StringTable.IdColumnName()) Is Me.IDColumn AndAlso _
            e.Row.RowState <> DataRowState.Deleted AndAlso _
            (e.Action = DataRowAction.Add AndAlso e.Row.ID = 0) Then
                If e.Row.TextType = TBGlobals.ValueTypes.vtProtected Then
                    teMP = e.Row.TextObject
                End If
                Me.IDColumn.ReadOnly = False
                With CType(Me.DataSet, Mappings)
                    TBGlobals.SetID(.TBSite.SiteRow(), e.Row, .TBSite(TBGlobals.TableIDs.idMAPVALUE))
                End With
                Me.IDColumn.ReadOnly = True
                If e.Row.TextType = TBGlobals.ValueTypes.vtProtected Then
                    e.Row.TextObject = teMP
                End If
            End If
        End Sub
        
        Private Sub MAPVALUEDataTable_MAPVALUERowDeleting(ByVal sender As Object, ByVal e As MAPVALUERowChangeEvent)
            TBGlobals.RemoveAddLikeObject(e.Row.SITEID, e.Row.ID, e.Row)
        End Sub
        
        Friend Sub EnableEventHandlers()
            
            
        End Sub
        
        Friend Sub DisableEventHandlers()
            
            
        End Sub
        
        Friend Sub EnableIDMaint()
            AddHandler MAPVALUERowChanged, AddressOf Me.MAPVALUEDataTable_IDMaint
        End Sub
        
        Friend Sub DisableIDMaint()
            RemoveHandler MAPVALUERowChanged, AddressOf Me.MAPVALUEDataTable_IDMaint
        End Sub
    End Class
    
    '''Represents the strongly named DataTable class.
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class MAPPINGCONDITIONDataTable
        Inherits Global.System.Data.TypedTableBase(Of MAPPINGCONDITIONRow)
        
        Private columnSITEID As Global.System.Data.DataColumn
        
        Private columnID As Global.System.Data.DataColumn
        
        Private columnMAPPINGGROUPID As Global.System.Data.DataColumn
        
        Private columnLEFTFROMID As Global.System.Data.DataColumn
        
        Private columnRIGHTFROMID As Global.System.Data.DataColumn
        
        Private columnOPERATOR As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = StringTable.MappingConditionTableName()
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
        Public ReadOnly Property IDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property MAPPINGGROUPIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMAPPINGGROUPID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property LEFTFROMIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLEFTFROMID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property RIGHTFROMIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRIGHTFROMID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property OPERATORColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOPERATOR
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As MAPPINGCONDITIONRow
            Get
                Return CType(Me.Rows(index),MAPPINGCONDITIONRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event MAPPINGCONDITIONRowChanging As MAPPINGCONDITIONRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event MAPPINGCONDITIONRowChanged As MAPPINGCONDITIONRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event MAPPINGCONDITIONRowDeleting As MAPPINGCONDITIONRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event MAPPINGCONDITIONRowDeleted As MAPPINGCONDITIONRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Overloads Sub AddMAPPINGCONDITIONRow(ByVal row As MAPPINGCONDITIONRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Overloads Function AddMAPPINGCONDITIONRow(ByVal SITEID As Integer, ByVal ID As Decimal, ByVal parentMAPPINGGROUPRowByFK_IDIMAPPINGCONDITION_IDIMAPPINGGROUP As MAPPINGGROUPRow, ByVal parentMAPFROMSETRowByFK_LEFT_FROM As MAPFROMSETRow, ByVal parentMAPFROMSETRowByFK_RIGHT_FROM As MAPFROMSETRow, ByVal _OPERATOR As Integer) As MAPPINGCONDITIONRow
            Dim rowMAPPINGCONDITIONRow As MAPPINGCONDITIONRow = CType(Me.NewRow,MAPPINGCONDITIONRow)
            Dim columnValuesArray() As Object = New Object() {SITEID, ID, Nothing, Nothing, Nothing, _OPERATOR}
            If (Not (parentMAPPINGGROUPRowByFK_IDIMAPPINGCONDITION_IDIMAPPINGGROUP) Is Nothing) Then
                columnValuesArray(2) = parentMAPPINGGROUPRowByFK_IDIMAPPINGCONDITION_IDIMAPPINGGROUP(2)
            End If
            If (Not (parentMAPFROMSETRowByFK_LEFT_FROM) Is Nothing) Then
                columnValuesArray(3) = parentMAPFROMSETRowByFK_LEFT_FROM(1)
            End If
            If (Not (parentMAPFROMSETRowByFK_RIGHT_FROM) Is Nothing) Then
                columnValuesArray(4) = parentMAPFROMSETRowByFK_RIGHT_FROM(1)
            End If
            rowMAPPINGCONDITIONRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowMAPPINGCONDITIONRow)
            Return rowMAPPINGCONDITIONRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function FindByID(ByVal ID As Decimal) As MAPPINGCONDITIONRow
            Return CType(Me.Rows.Find(New Object() {ID}),MAPPINGCONDITIONRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As MAPPINGCONDITIONDataTable = CType(MyBase.Clone,MAPPINGCONDITIONDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New MAPPINGCONDITIONDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnSITEID = MyBase.Columns(StringTable.SiteIdColumnName())
            Me.columnID = MyBase.Columns(StringTable.IdColumnName())
            Me.columnMAPPINGGROUPID = MyBase.Columns(StringTable.MappingGroupIdColumnName())
            Me.columnLEFTFROMID = MyBase.Columns(StringTable.LeftFromIdColumnName())
            Me.columnRIGHTFROMID = MyBase.Columns(StringTable.RightFromIdColumnName())
            Me.columnOPERATOR = MyBase.Columns(StringTable.OperatorColumnName())
        End Sub
        
    End Class
    
    
End Class
