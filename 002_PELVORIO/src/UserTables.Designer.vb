Option Strict Off
Option Explicit On

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("UserTables"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Partial Public Class UserTables
    Inherits Global.System.Data.DataSet
    
    Private tableTABLELAYOUT As TABLELAYOUTDataTable
    
    Private tableTABLEFIELD As TABLEFIELDDataTable
    
    Private tableTABLEPROPERTIES As TABLEPROPERTIESDataTable
    
    Private tableTABLEVALUESET As TABLEVALUESETDataTable
    
    Private tableTABLEVALUE As TABLEVALUEDataTable

    Private tableTBLOBJECTINFO As TBLOBJECTINFODataTable

    Private relationFK_TBLFIELD_IDIPROP As Global.System.Data.DataRelation
    
    Private relationFK_TBLFIELD_IDITABLELAYOUT As Global.System.Data.DataRelation

    Private relationFK_VALUE_IDIVALUESET As Global.System.Data.DataRelation

    Private relationFK_TL_IDIPROP As Global.System.Data.DataRelation

    Private relationFK_PROP_IDIVALUESET As Global.System.Data.DataRelation

    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, false)
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        Dim strSchema As String = CType(info.GetValue(TextStore.Keys.SerializationSchemaName(),GetType(String)),String)
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            If (Not (ds.Tables(TextStore.Keys.TableLayoutTableName())) Is Nothing) Then
                MyBase.Tables.Add(New TABLELAYOUTDataTable(ds.Tables(TextStore.Keys.TableLayoutTableName())))
            End If
            If (Not (ds.Tables(TextStore.Keys.TableFieldTableName())) Is Nothing) Then
                MyBase.Tables.Add(New TABLEFIELDDataTable(ds.Tables(TextStore.Keys.TableFieldTableName())))
            End If
            If (Not (ds.Tables(TextStore.Keys.TablePropertiesTableName())) Is Nothing) Then
                MyBase.Tables.Add(New TABLEPROPERTIESDataTable(ds.Tables(TextStore.Keys.TablePropertiesTableName())))
            End If
            If (Not (ds.Tables(TextStore.Keys.TableValueSetTableName())) Is Nothing) Then
                MyBase.Tables.Add(New TABLEVALUESETDataTable(ds.Tables(TextStore.Keys.TableValueSetTableName())))
            End If
            If (Not (ds.Tables(TextStore.Keys.TableValueTableName())) Is Nothing) Then
                MyBase.Tables.Add(New TABLEVALUEDataTable(ds.Tables(TextStore.Keys.TableValueTableName())))
            End If
            If (Not (ds.Tables(TextStore.Keys.ObjectInfoTableName())) Is Nothing) Then
                MyBase.Tables.Add(New TBLOBJECTINFODataTable(ds.Tables(TextStore.Keys.ObjectInfoTableName())))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property TABLELAYOUT() As TABLELAYOUTDataTable
        Get
            Return Me.tableTABLELAYOUT
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property TABLEFIELD() As TABLEFIELDDataTable
        Get
            Return Me.tableTABLEFIELD
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property TABLEPROPERTIES() As TABLEPROPERTIESDataTable
        Get
            Return Me.tableTABLEPROPERTIES
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property TABLEVALUESET() As TABLEVALUESETDataTable
        Get
            Return Me.tableTABLEVALUESET
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property TABLEVALUE() As TABLEVALUEDataTable
        Get
            Return Me.tableTABLEVALUE
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property TBLOBJECTINFO() As TBLOBJECTINFODataTable
        Get
            Return Me.tableTBLOBJECTINFO
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
     Global.System.ComponentModel.BrowsableAttribute(true),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Visible)>  _
    Public Overrides Property SchemaSerializationMode() As Global.System.Data.SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set
            Me._schemaSerializationMode = value
        End Set
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Relations() As Global.System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As UserTables = CType(MyBase.Clone,UserTables)
        cln.InitVars
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXml(reader)
            If (Not (ds.Tables(TextStore.Keys.TableLayoutTableName())) Is Nothing) Then
                MyBase.Tables.Add(New TABLELAYOUTDataTable(ds.Tables(TextStore.Keys.TableLayoutTableName())))
            End If
            If (Not (ds.Tables(TextStore.Keys.TableFieldTableName())) Is Nothing) Then
                MyBase.Tables.Add(New TABLEFIELDDataTable(ds.Tables(TextStore.Keys.TableFieldTableName())))
            End If
            If (Not (ds.Tables(TextStore.Keys.TablePropertiesTableName())) Is Nothing) Then
                MyBase.Tables.Add(New TABLEPROPERTIESDataTable(ds.Tables(TextStore.Keys.TablePropertiesTableName())))
            End If
            If (Not (ds.Tables(TextStore.Keys.TableValueSetTableName())) Is Nothing) Then
                MyBase.Tables.Add(New TABLEVALUESETDataTable(ds.Tables(TextStore.Keys.TableValueSetTableName())))
            End If
            If (Not (ds.Tables(TextStore.Keys.TableValueTableName())) Is Nothing) Then
                MyBase.Tables.Add(New TABLEVALUEDataTable(ds.Tables(TextStore.Keys.TableValueTableName())))
            End If
            If (Not (ds.Tables(TextStore.Keys.ObjectInfoTableName())) Is Nothing) Then
                MyBase.Tables.Add(New TBLOBJECTINFODataTable(ds.Tables(TextStore.Keys.ObjectInfoTableName())))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Friend Overloads Sub InitVars()
        Me.InitVars(true)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tableTABLELAYOUT = CType(MyBase.Tables(TextStore.Keys.TableLayoutTableName()),TABLELAYOUTDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTABLELAYOUT) Is Nothing) Then
                Me.tableTABLELAYOUT.InitVars
            End If
        End If
        Me.tableTABLEFIELD = CType(MyBase.Tables(TextStore.Keys.TableFieldTableName()),TABLEFIELDDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTABLEFIELD) Is Nothing) Then
                Me.tableTABLEFIELD.InitVars
            End If
        End If
        Me.tableTABLEPROPERTIES = CType(MyBase.Tables(TextStore.Keys.TablePropertiesTableName()),TABLEPROPERTIESDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTABLEPROPERTIES) Is Nothing) Then
                Me.tableTABLEPROPERTIES.InitVars
            End If
        End If
        Me.tableTABLEVALUESET = CType(MyBase.Tables(TextStore.Keys.TableValueSetTableName()),TABLEVALUESETDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTABLEVALUESET) Is Nothing) Then
                Me.tableTABLEVALUESET.InitVars
            End If
        End If
        Me.tableTABLEVALUE = CType(MyBase.Tables(TextStore.Keys.TableValueTableName()),TABLEVALUEDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTABLEVALUE) Is Nothing) Then
                Me.tableTABLEVALUE.InitVars
            End If
        End If
        Me.tableTBLOBJECTINFO = CType(MyBase.Tables(TextStore.Keys.ObjectInfoTableName()),TBLOBJECTINFODataTable)
        If (initTable = true) Then
            If (Not (Me.tableTBLOBJECTINFO) Is Nothing) Then
                Me.tableTBLOBJECTINFO.InitVars
            End If
        End If
        Me.relationFK_TBLFIELD_IDIPROP = Me.Relations(TextStore.Keys.TblFieldPropRelationName())
        Me.relationFK_TBLFIELD_IDITABLELAYOUT = Me.Relations(TextStore.Keys.TblFieldLayoutRelationName())
        Me.relationFK_VALUE_IDIVALUESET = Me.Relations(TextStore.Keys.ValueSetRelationName())
        Me.relationFK_TL_IDIPROP = Me.Relations(TextStore.Keys.LayoutPropRelationName())
        Me.relationFK_PROP_IDIVALUESET = Me.Relations(TextStore.Keys.PropValueSetRelationName())
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Private Sub InitClass()
        Me.DataSetName = TextStore.Keys.DataSetNameText()
        Me.Prefix = TextStore.Keys.EmptyText()
        Me.Namespace = TextStore.Keys.NamespaceText()
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableTABLELAYOUT = New TABLELAYOUTDataTable()
        MyBase.Tables.Add(Me.tableTABLELAYOUT)
        Me.tableTABLEFIELD = New TABLEFIELDDataTable()
        MyBase.Tables.Add(Me.tableTABLEFIELD)
        Me.tableTABLEPROPERTIES = New TABLEPROPERTIESDataTable()
        MyBase.Tables.Add(Me.tableTABLEPROPERTIES)
        Me.tableTABLEVALUESET = New TABLEVALUESETDataTable()
        MyBase.Tables.Add(Me.tableTABLEVALUESET)
        Me.tableTABLEVALUE = New TABLEVALUEDataTable()
        MyBase.Tables.Add(Me.tableTABLEVALUE)
        Me.tableTBLOBJECTINFO = New TBLOBJECTINFODataTable()
        MyBase.Tables.Add(Me.tableTBLOBJECTINFO)
        Dim fkc As Global.System.Data.ForeignKeyConstraint
        fkc = New Global.System.Data.ForeignKeyConstraint(TextStore.Keys.LayoutPropRelationName(), New Global.System.Data.DataColumn() {Me.tableTABLEPROPERTIES.IDColumn}, New Global.System.Data.DataColumn() {Me.tableTABLELAYOUT.PROPIDColumn})
        Me.tableTABLELAYOUT.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.SetNull
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint(TextStore.Keys.TblFieldPropRelationName(), New Global.System.Data.DataColumn() {Me.tableTABLEPROPERTIES.IDColumn}, New Global.System.Data.DataColumn() {Me.tableTABLEFIELD.PROPIDColumn})
        Me.tableTABLEFIELD.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.SetNull
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint(TextStore.Keys.TblFieldLayoutRelationName(), New Global.System.Data.DataColumn() {Me.tableTABLELAYOUT.IDColumn}, New Global.System.Data.DataColumn() {Me.tableTABLEFIELD.TABLELAYOUTIDColumn})
        Me.tableTABLEFIELD.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint(TextStore.Keys.PropValueSetRelationName(), New Global.System.Data.DataColumn() {Me.tableTABLEVALUESET.IDColumn}, New Global.System.Data.DataColumn() {Me.tableTABLEPROPERTIES.VALUESETIDColumn})
        Me.tableTABLEPROPERTIES.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.SetNull
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint(TextStore.Keys.ValueSetRelationName(), New Global.System.Data.DataColumn() {Me.tableTABLEVALUESET.IDColumn}, New Global.System.Data.DataColumn() {Me.tableTABLEVALUE.VALUESETIDColumn})
        Me.tableTABLEVALUE.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        Me.relationFK_TBLFIELD_IDIPROP = New Global.System.Data.DataRelation(TextStore.Keys.TblFieldPropRelationName(), New Global.System.Data.DataColumn() {Me.tableTABLEPROPERTIES.IDColumn}, New Global.System.Data.DataColumn() {Me.tableTABLEFIELD.PROPIDColumn}, false)
        Me.Relations.Add(Me.relationFK_TBLFIELD_IDIPROP)
        Me.relationFK_TBLFIELD_IDITABLELAYOUT = New Global.System.Data.DataRelation(TextStore.Keys.TblFieldLayoutRelationName(), New Global.System.Data.DataColumn() {Me.tableTABLELAYOUT.IDColumn}, New Global.System.Data.DataColumn() {Me.tableTABLEFIELD.TABLELAYOUTIDColumn}, false)
        Me.Relations.Add(Me.relationFK_TBLFIELD_IDITABLELAYOUT)
        Me.relationFK_VALUE_IDIVALUESET = New Global.System.Data.DataRelation(TextStore.Keys.ValueSetRelationName(), New Global.System.Data.DataColumn() {Me.tableTABLEVALUESET.IDColumn}, New Global.System.Data.DataColumn() {Me.tableTABLEVALUE.VALUESETIDColumn}, false)
        Me.Relations.Add(Me.relationFK_VALUE_IDIVALUESET)
        Me.relationFK_TL_IDIPROP = New Global.System.Data.DataRelation(TextStore.Keys.LayoutPropRelationName(), New Global.System.Data.DataColumn() {Me.tableTABLEPROPERTIES.IDColumn}, New Global.System.Data.DataColumn() {Me.tableTABLELAYOUT.PROPIDColumn}, false)
        Me.Relations.Add(Me.relationFK_TL_IDIPROP)
        Me.relationFK_PROP_IDIVALUESET = New Global.System.Data.DataRelation(TextStore.Keys.PropValueSetRelationName(), New Global.System.Data.DataColumn() {Me.tableTABLEVALUESET.IDColumn}, New Global.System.Data.DataColumn() {Me.tableTABLEPROPERTIES.VALUESETIDColumn}, false)
        Me.Relations.Add(Me.relationFK_PROP_IDIVALUESET)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Private Function ShouldSerializeTABLELAYOUT() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Private Function ShouldSerializeTABLEFIELD() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Private Function ShouldSerializeTABLEPROPERTIES() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Private Function ShouldSerializeTABLEVALUESET() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Private Function ShouldSerializeTABLEVALUE() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Private Function ShouldSerializeTBLOBJECTINFO() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        Dim ds As UserTables = New UserTables()
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
        Dim any As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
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
    
    '---------------------------------------------------------------------------------------
    ' Here down is user code
    '---------------------------------------------------------------------------------------
    Private m_oSite As SiteInfo
    Public Event TableAdded As TableAddedEventHandler
    Public Event TableRemoved As TableRemovedEventHandler
    Public Event TableNameChanged As TableNameChangedEventHandler
    Public Event TableSchemaChanged As TableSchemaChangedEventHandler
    Private m_htLayoutNameChanging As Hashtable
    Private m_htFieldNameChanging As Hashtable
    Private m_htFieldAdding As Hashtable
    Private m_htFieldDeleting As Hashtable
    Private m_htSchemaNeedsReset As Hashtable

    Public Property TBSite() As SiteInfo
        Get
            Return m_oSite
        End Get
        Set(Value As SiteInfo)
            m_oSite = Value
        End Set
    End Property
    Private ReadOnly Property TBLayout() As Layout
        Get
            Return m_oSite.TBLayout
        End Get
    End Property
    Private ReadOnly Property TBScripts() As RTScripts
        Get
            Return m_oSite.TBScripts
        End Get
    End Property
    Public ReadOnly Property TBMappings() As Mappings
        Get
            Return m_oSite.TBMappings
        End Get
    End Property
    Public ReadOnly Property TBTableData() As TableData
        Get
            Return m_oSite.TBTableData
        End Get
    End Property

    Public Function Globals() As UserTables.TABLELAYOUTRow
        'Returns reference to row containing the Globals LayoutProperties
        'NOTE: TABLEPROPERTY must be correctly initialized
        Dim sFilter As String = String.Format("TABLETYPE = {0}", CInt(UserTableTypes.Globals))
        Dim oRows() As UserTables.TABLELAYOUTRow = TABLELAYOUT.Select(sFilter, String.Empty,
                                                                       DataViewRowState.CurrentRows)
        If oRows.Length > 1 Then
            Throw New Exception("Internal Error: More than 1 Globals layout defined.")
        ElseIf oRows.Length = 1 Then
            Return oRows(0)
        Else
            Return Nothing
        End If
    End Function
    Public Function RunToRuns() As UserTables.TABLELAYOUTRow
        'Returns reference to row containing the RunToRuns LayoutProperties
        'NOTE: TABLEPROPERTY must be correctly initialized
        Dim sFilter As String = String.Format("TABLETYPE = {0}", CInt(UserTableTypes.RunToRuns))
        Dim oRows() As UserTables.TABLELAYOUTRow = TABLELAYOUT.Select(sFilter, String.Empty,
                                                                       DataViewRowState.CurrentRows)
        If oRows.Length > 1 Then
            Throw New Exception("Internal Error: More than 1 RunToRuns layout defined.")
        ElseIf oRows.Length = 1 Then
            Return oRows(0)
        Else
            Return Nothing
        End If
    End Function
    Public Function MasterData() As UserTables.TABLELAYOUTRow
        'Returns reference to row containing the MasterData LayoutProperties
        'NOTE: TABLEPROPERTY must be correctly initialized
        Dim sFilter As String = String.Format("TABLETYPE = {0}", CInt(UserTableTypes.MasterData))
        Dim oRows() As UserTables.TABLELAYOUTRow = TABLELAYOUT.Select(sFilter, String.Empty,
                                                                       DataViewRowState.CurrentRows)
        If oRows.Length > 1 Then
            Throw New Exception("Internal Error: More than 1 MasterData layout defined.")
        ElseIf oRows.Length = 1 Then
            Return oRows(0)
        Else
            Return Nothing
        End If

    End Function
    Public Function AllTables() As UserTables.TABLELAYOUTRow()
        'Returns array of layouts for all User Tables (defined under Layouts group)
        'NOTE: TABLEPROPERTY must be correctly initialized
        Dim oRows() As UserTables.TABLELAYOUTRow = TABLELAYOUT.Select(String.Empty, String.Empty,
                                                                       DataViewRowState.CurrentRows)
        Return oRows
    End Function
    Public Function UserTables(Optional IncludeHidden As Boolean = False, Optional Sorted As Boolean = False) As UserTables.TABLELAYOUTRow()
        'Returns array of layouts for all User Tables (defined under Layouts group)
        'NOTE: TABLEPROPERTY must be correctly initialized
        Dim sFilter As String
        If IncludeHidden = True Then
            sFilter = String.Format("TABLETYPE = {0} or TABLETYPE = {1}", CInt(UserTableTypes.Hidden), CInt(UserTableTypes.Table))
        Else
            sFilter = String.Format("TABLETYPE = {0}", CInt(UserTableTypes.Table))
        End If
        Dim oRows() As UserTables.TABLELAYOUTRow
        If Sorted Then
            oRows = TABLELAYOUT.Select(sFilter, "Name", DataViewRowState.CurrentRows)
        Else
            oRows = TABLELAYOUT.Select(sFilter, String.Empty, DataViewRowState.CurrentRows)
        End If
        Return oRows
    End Function
    Public Function UserTable(LibraryItem As Integer) As UserTables.TABLELAYOUTRow
        Return TABLELAYOUT.UserTable(LibraryItem)
    End Function
    Public Sub New(TBSite As SiteInfo)
        Me.New
        TBSite.SetTBUserTables(Me)
    End Sub
    Friend Sub EnableIDMaint()
        TABLEFIELD.EnableIDMaint()
        TABLELAYOUT.EnableIDMaint()
        TABLEPROPERTIES.EnableIDMaint()
        TABLEVALUE.EnableIDMaint()
        TABLEVALUESET.EnableIDMaint()
    End Sub
    Friend Sub DisableIDMaint()
        TABLEFIELD.DisableIDMaint()
        TABLELAYOUT.DisableIDMaint()
        TABLEPROPERTIES.DisableIDMaint()
        TABLEVALUE.DisableIDMaint()
        TABLEVALUESET.DisableIDMaint()
    End Sub
    Friend Sub InitEventHandlers()
        m_htLayoutNameChanging = New Hashtable
        m_htFieldNameChanging = New Hashtable
        m_htFieldAdding = New Hashtable
        m_htFieldDeleting = New Hashtable
        m_htSchemaNeedsReset = New Hashtable
        EnableEventHandlers()
    End Sub

End Class
