Option Strict Off
Option Explicit On

Partial Public Class Mappings
    Inherits Global.System.Data.DataSet
    
    Partial Public Class MAPFROMDataTable
        Inherits Global.System.Data.TypedTableBase(Of MAPFROMRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As Mappings = New Mappings()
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
            attribute2.FixedValue = "MAPFROMDataTable"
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
        
        Private Sub MAPFROMDataTable_IDMaint(ByVal sender As Object, ByVal e As MAPFROMRowChangeEvent)
            If ((e.Row.Table.Columns.Item(TBGlobals.DBPrefix & "ID") Is Me.IDColumn) _
                        AndAlso ((Not (e.Row.RowState) = DataRowState.Deleted) _
                        AndAlso ((e.Action = DataRowAction.Add) _
                        AndAlso (e.Row.ID = 0)))) Then
                Me.IDColumn.ReadOnly = false
                Dim Mappings As Mappings = CType(Me.DataSet,Mappings)
                TBGlobals.SetID(Mappings.TBSite.SiteRow(), e.Row, Mappings.TBSite(TBGlobals.TableIDs.idMAPFROM))
                Me.IDColumn.ReadOnly = true
                If (e.Row.HasTranslations AndAlso (e.Row.ID <> 0)) Then e.Row.Translations.NAME = String.Format(My.Resources.MappingTranslationName, e.Row.ID)
                If (e.Row.HasReplacements AndAlso (e.Row.ID <> 0)) Then e.Row.Replacements.NAME = String.Format(My.Resources.MappingReplacementName, e.Row.ID)
            End If
        End Sub
        
        Private Sub MAPFROMDataTable_MAPFROMRowDeleting(ByVal sender As Object, ByVal e As MAPFROMRowChangeEvent)
            Dim Mappings As Mappings = CType(Me.DataSet,Mappings)
            
            If e.Row.HasTranslations Then e.Row.Translations.Delete()
            If e.Row.HasReplacements Then e.Row.Replacements.Delete()
            
            Dim PROPERTYROW = e.Row.MAPPROPERTIESRow
            If (Not PROPERTYROW Is Nothing) Then
                If (PROPERTYROW.GetMAPFROMRows.Length <= 1) Then PROPERTYROW.Delete()
            End If

            TBGlobals.RemoveAddLikeObject(e.Row.SITEID, e.Row.ID, e.Row)
        End Sub
        
        Friend Sub EnableEventHandlers()
            AddHandler Me.MAPFROMRowDeleting, AddressOf Me.MAPFROMDataTable_MAPFROMRowDeleting
        End Sub

        Friend Sub DisableEventHandlers()
            RemoveHandler Me.MAPFROMRowDeleting, AddressOf Me.MAPFROMDataTable_MAPFROMRowDeleting
        End Sub
        
        Friend Sub EnableIDMaint()
            AddHandler Me.MAPFROMRowChanged, AddressOf Me.MAPFROMDataTable_IDMaint
        End Sub
        
        Friend Sub DisableIDMaint()
            RemoveHandler Me.MAPFROMRowChanged, AddressOf Me.MAPFROMDataTable_IDMaint
        End Sub
    End Class
    
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class MAPFROMSETDataTable
        Inherits Global.System.Data.TypedTableBase(Of MAPFROMSETRow)
        
        Private columnSITEID As Global.System.Data.DataColumn
        
        Private columnID As Global.System.Data.DataColumn
        
        Private columnNAME As Global.System.Data.DataColumn
        
        Private columnPROPID As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = PELVORIO.TableName.MAPFROMSET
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
        Public ReadOnly Property NAMEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNAME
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
        Default Public ReadOnly Property Item(ByVal index As Integer) As MAPFROMSETRow
            Get
                Return CType(Me.Rows(index),MAPFROMSETRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event MAPFROMSETRowChanging As MAPFROMSETRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event MAPFROMSETRowChanged As MAPFROMSETRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event MAPFROMSETRowDeleting As MAPFROMSETRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event MAPFROMSETRowDeleted As MAPFROMSETRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Overloads Sub AddMAPFROMSETRow(ByVal row As MAPFROMSETRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Overloads Function AddMAPFROMSETRow(ByVal SITEID As Integer, ByVal ID As Decimal, ByVal NAME As String, ByVal parentMAPPROPERTIESRowByFK_MFS_IDIPROP As MAPPROPERTIESRow) As MAPFROMSETRow
            Dim rowMAPFROMSETRow As MAPFROMSETRow = CType(Me.NewRow,MAPFROMSETRow)
            Dim columnValuesArray() As Object = New Object() {SITEID, ID, NAME, Nothing}
            If (Not (parentMAPPROPERTIESRowByFK_MFS_IDIPROP) Is Nothing) Then
                columnValuesArray(3) = parentMAPPROPERTIESRowByFK_MFS_IDIPROP(1)
            End If
            rowMAPFROMSETRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowMAPFROMSETRow)
            Return rowMAPFROMSETRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function FindByID(ByVal ID As Decimal) As MAPFROMSETRow
            Return CType(Me.Rows.Find(New Object() {ID}),MAPFROMSETRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As MAPFROMSETDataTable = CType(MyBase.Clone,MAPFROMSETDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New MAPFROMSETDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnSITEID = MyBase.Columns(TBGlobals.DBPrefix & "SITEID")
            Me.columnID = MyBase.Columns(TBGlobals.DBPrefix & "ID")
            Me.columnNAME = MyBase.Columns(TBGlobals.DBPrefix & "NAME")
            Me.columnPROPID = MyBase.Columns(TBGlobals.DBPrefix & "PROPID")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Private Sub InitClass()
            Me.columnSITEID = New Global.System.Data.DataColumn(TBGlobals.DBPrefix & "SITEID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSITEID)
            Me.columnID = New Global.System.Data.DataColumn(TBGlobals.DBPrefix & "ID", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID)
            Me.columnNAME = New Global.System.Data.DataColumn(TBGlobals.DBPrefix & "NAME", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNAME)
            Me.columnPROPID = New Global.System.Data.DataColumn(TBGlobals.DBPrefix & "PROPID", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPROPID)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnID}, true))
            Me.columnSITEID.AllowDBNull = false
            Me.columnID.AllowDBNull = false
            Me.columnID.ReadOnly = true
            Me.columnID.Unique = true
            Me.columnNAME.MaxLength = 255
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function NewMAPFROMSETRow() As MAPFROMSETRow
            Return CType(Me.NewRow,MAPFROMSETRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New MAPFROMSETRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(MAPFROMSETRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.MAPFROMSETRowChangedEvent) Is Nothing) Then
                RaiseEvent MAPFROMSETRowChanged(Me, New MAPFROMSETRowChangeEvent(CType(e.Row,MAPFROMSETRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.MAPFROMSETRowChangingEvent) Is Nothing) Then
                RaiseEvent MAPFROMSETRowChanging(Me, New MAPFROMSETRowChangeEvent(CType(e.Row,MAPFROMSETRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.MAPFROMSETRowDeletedEvent) Is Nothing) Then
                RaiseEvent MAPFROMSETRowDeleted(Me, New MAPFROMSETRowChangeEvent(CType(e.Row,MAPFROMSETRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.MAPFROMSETRowDeletingEvent) Is Nothing) Then
                RaiseEvent MAPFROMSETRowDeleting(Me, New MAPFROMSETRowChangeEvent(CType(e.Row,MAPFROMSETRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub RemoveMAPFROMSETRow(ByVal row As MAPFROMSETRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As Mappings = New Mappings()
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
            attribute2.FixedValue = "MAPFROMSETDataTable"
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
        
        Public Function AddFromSet(ByVal Name As String) As MAPFROMSETRow
            Dim Mappings As Mappings = CType(Me.DataSet,Mappings)
            Dim NewMAPFROMSETRow As MAPFROMSETRow = Me.NewMAPFROMSETRow
            NewMAPFROMSETRow.SITEID = Mappings.TBSite.SiteRow().SITEID
            NewMAPFROMSETRow.ID = 0
            NewMAPFROMSETRow.NAME = Name
            Me.AddMAPFROMSETRow(NewMAPFROMSETRow)
            Return NewMAPFROMSETRow
        End Function
        
        Private Sub MAPFROMSETDataTable_IDMaint(ByVal sender As Object, ByVal e As MAPFROMSETRowChangeEvent)
            If ((e.Row.Table.Columns.Item(TBGlobals.DBPrefix & "ID") Is Me.IDColumn) _
                        AndAlso ((Not (e.Row.RowState) = DataRowState.Deleted) _
                        AndAlso ((e.Action = DataRowAction.Add) _
                        AndAlso (e.Row.ID = 0)))) Then
                Me.IDColumn.ReadOnly = false
                Dim Mappings As Mappings = CType(Me.DataSet,Mappings)
                TBGlobals.SetID(Mappings.TBSite.SiteRow(), e.Row, Mappings.TBSite(TBGlobals.TableIDs.idMAPFROMSET))
                Me.IDColumn.ReadOnly = true
                If (e.Row.HasReplacements AndAlso (e.Row.ID <> 0)) Then e.Row.Replacements.NAME = String.Format(My.Resources.MappingReplacementName, e.Row.ID)
                If (e.Row.HasTranslations AndAlso (e.Row.ID <> 0)) Then e.Row.Translations.NAME = String.Format(My.Resources.MappingTranslationName, e.Row.ID)
            End If            
        End Sub
                
        Private Sub MAPFROMSETDataTable_MAPFROMSETRowDeleting(ByVal sender As Object, ByVal e As MAPFROMSETRowChangeEvent)
            Dim Mappings As Mappings = CType(Me.DataSet,Mappings)
            
            If e.Row.HasTranslations Then e.Row.Translations.Delete()
            If e.Row.HasReplacements Then e.Row.Replacements.Delete()
            
            Dim PROPERTYROW = e.Row.MAPPROPERTIESRow
            If (Not PROPERTYROW Is Nothing) Then
                If (PROPERTYROW.GetMAPFROMSETRows.Length <= 1) Then PROPERTYROW.Delete()
            End If

            TBGlobals.RemoveAddLikeObject(e.Row.SITEID, e.Row.ID, e.Row)
        End Sub
        
        Friend Sub EnableEventHandlers()
            AddHandler Me.MAPFROMSETRowDeleting, AddressOf Me.MAPFROMSETDataTable_MAPFROMSETRowDeleting
        End Sub
        
    End Class
    
End Class
