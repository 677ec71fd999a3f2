' Defines a strongly typed DataSet whose tables and relations are cached in private fields and
' exposed through read-only properties. Each path that builds or reloads the schema (the public
' constructor, the deserialization constructor, XML reading and Clone) ends by refreshing those
' cached references through InitVars, which looks each table and relation up by name in the base
' collections. One SchemaChanged handler is attached to both the Tables and Relations
' collection-change events, so later additions or removals of tables or relations reach it. The
' XML-based load paths first read into an untyped DataSet, wrap each known table in its typed
' class, and then merge the rest in.
Option Strict Off
Option Explicit On

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("Layout"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Partial Public Class Layout
    Inherits Global.System.Data.DataSet
    
    ''' <summary>
    ''' Cached typed-table reference. InitVars reassigns it from MyBase.Tables by name, so it stays
    ''' Nothing until InitVars runs, and also whenever the loaded schema has no table of that name.
    ''' </summary>
    Private tableFIELDSET As FIELDSETDataTable
    
    Private tableFIELDLIST As FIELDLISTDataTable
    
    Private tableFORMATSET As FORMATSETDataTable
    
    Private tableFORMAT As FORMATDataTable
    
    Private tableFIELD As FIELDDataTable
    
    Private tableDATALAYOUT As DATALAYOUTDataTable
    
    Private tableRECORDSET As RECORDSETDataTable
    
    Private tableRECORDLIST As RECORDLISTDataTable
    
    Private tableRECORD As RECORDDataTable
    
    Private tablePROPERTIES As PROPERTIESDataTable
    
    Private tableVALUESET As VALUESETDataTable
    
    Private tableVALUE As VALUEDataTable
    
    Private tableLAYOBJECTINFO As LAYOBJECTINFODataTable
    
    Private tableCATEGORYLIST As CATEGORYLISTDataTable
    
    Private tableCATEGORYSET As CATEGORYSETDataTable
    
    ''' <summary>
    ''' Cached relation reference, assigned by name in InitVars. The DataRelationCollection string
    ''' indexer returns Nothing for an unknown name, so a schema without this relation leaves the
    ''' field Nothing instead of throwing.
    ''' </summary>
    Private relationFK_FLDLIST_IDIFIELD As Global.System.Data.DataRelation
    
    Private relationFK_FLDLIST_IDIFIELDSET As Global.System.Data.DataRelation
    
    Private relationFK_FORMAT_IDIFORMATSET1 As Global.System.Data.DataRelation
    
    Private relationFK_RL_IDIRECORD As Global.System.Data.DataRelation
    
    Private relationFK_RL_IDISUBSET As Global.System.Data.DataRelation
    
    Private relationFK_RL_IDIRECORDSET As Global.System.Data.DataRelation
    
    Private relationFK_VALUE_IDIVALUESET As Global.System.Data.DataRelation
    
    Private relationFK_FIELD_IDIRECORD As Global.System.Data.DataRelation
    
    Private relationFK_FIELD_IDIPROP As Global.System.Data.DataRelation
    
    Private relationFK_FIELD_IDIFIELDSETC As Global.System.Data.DataRelation
    
    Private relationFK_FIELD_IDIFIELDSETR As Global.System.Data.DataRelation
    
    Private relationFK_FIELD_IDIFORMATSET As Global.System.Data.DataRelation
    
    Private relationFK_FIELD_IDIFORMAT As Global.System.Data.DataRelation
    
    Private relationFK_PROPERTIES_DATALAYOUT As Global.System.Data.DataRelation
    
    Private relationFK_DL_IDIRECORDSET As Global.System.Data.DataRelation
    
    Private relationFK_DL_IDIINCATSET As Global.System.Data.DataRelation
    
    Private relationFK_DL_IDIOUTCATSET As Global.System.Data.DataRelation
    
    Private relationFK_RS_IDIPARENTSET As Global.System.Data.DataRelation
    
    Private relationFK_REC_IDIPROP As Global.System.Data.DataRelation
    
    Private relationFK_PROP_IDIVALUESET As Global.System.Data.DataRelation
    
    Private relationFK_CATLIST_IDICATSET As Global.System.Data.DataRelation
    
    Private relationFK_CATLIST_IDIFIELDSET As Global.System.Data.DataRelation
    
    Private relationFK_CATLIST_IDIPROP As Global.System.Data.DataRelation
    
    ''' <summary>
    ''' Starts as IncludeSchema, so a new instance writes its schema along with its data unless a
    ''' caller changes the mode. Clone copies this field onto the new instance.
    ''' </summary>
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
#Region "Class Level Declarations"
    Private m_oSite As SiteInfo
    Private m_htRecListDeleting As Hashtable
    Private m_htRecListDelRecord As Hashtable
    Private m_htRecListAdding As Hashtable
    Private m_htRecSetDeleting As Hashtable
    Private m_htRecSetChanged As Hashtable
    Private m_htRecSetAdding As Hashtable

    Private m_htFieldAdding As Hashtable
    Private m_htFieldMoving As Hashtable
    Private m_htFieldDeleting As Hashtable
    Private m_htFieldNameChanging As Hashtable

    Private m_htLayoutAdding As Hashtable
    Private m_htLayoutNameChanging As Hashtable
    Private m_htRecordNameChanging As Hashtable
    Private m_htRecordTypeChanging As Hashtable
#End Region

#Region "Delegate/Event Declarations"

    Public Event LayoutAdded As LayoutAddedEventHandler
    Public Event LayoutRemoved As LayoutRemovedEventHandler
    Public Event LayoutNameChanged As LayoutNameChangedEventHandler
    Public Event LayoutSchemaChanged As LayoutSchemaChangedEventHandler
    Public Event LayoutSourceChanged As LayoutSourceChangedEventHandler
    Public Event RecordSourceChanged As RecordSourceChangedEventHandler

#End Region

#Region "Public Properties"

    Private m_CurRecListChanging As RECORDLISTRow = Nothing

#End Region
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Public Sub New()
        MyBase.New
        ' InitClass runs between BeginInit and EndInit, so the DataSet's ISupportInitialize
        ' handling covers the tables and relations while they are being created.
        Me.BeginInit
        Me.InitClass
        ' The handler is attached only after InitClass. Creating the schema's own tables and
        ' relations therefore does not invoke SchemaChanged, while any table or relation added or
        ' removed later does.
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        ' Passing false tells the base constructor not to build the schema itself. Every schema
        ' reconstruction below is then done by this constructor.
        MyBase.New(info, context, false)
        ' With binary serialization the base class has already restored the tables and relations.
        ' Only the cached field references need refreshing, which is why each table's own InitVars
        ' is skipped.
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            ' The early return skips GetSerializationData, because in binary form the rows arrive
            ' together with the restored tables.
            Return
        End If
        ' The schema travels as an XML string stored under the "XmlSchema" key. Both branches
        ' below parse it from a StringReader.
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        ' In IncludeSchema mode the schema is parsed into a throwaway untyped DataSet first, so
        ' each known table can be wrapped in its typed class before anything reaches this
        ' instance.
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            ' Each known table name is checked before wrapping, so a schema that lacks a table
            ' just leaves it out. Its field then stays Nothing after InitVars.
            If (Not (ds.Tables("FIELDSET")) Is Nothing) Then
                MyBase.Tables.Add(New FIELDSETDataTable(ds.Tables("FIELDSET")))
            End If
            If (Not (ds.Tables("FIELDLIST")) Is Nothing) Then
                MyBase.Tables.Add(New FIELDLISTDataTable(ds.Tables("FIELDLIST")))
            End If
            If (Not (ds.Tables("FORMATSET")) Is Nothing) Then
                MyBase.Tables.Add(New FORMATSETDataTable(ds.Tables("FORMATSET")))
            End If
            If (Not (ds.Tables("FORMAT")) Is Nothing) Then
                MyBase.Tables.Add(New FORMATDataTable(ds.Tables("FORMAT")))
            End If
            If (Not (ds.Tables("FIELD")) Is Nothing) Then
                MyBase.Tables.Add(New FIELDDataTable(ds.Tables("FIELD")))
            End If
            If (Not (ds.Tables("DATALAYOUT")) Is Nothing) Then
                MyBase.Tables.Add(New DATALAYOUTDataTable(ds.Tables("DATALAYOUT")))
            End If
            If (Not (ds.Tables("RECORDSET")) Is Nothing) Then
                MyBase.Tables.Add(New RECORDSETDataTable(ds.Tables("RECORDSET")))
            End If
            If (Not (ds.Tables("RECORDLIST")) Is Nothing) Then
                MyBase.Tables.Add(New RECORDLISTDataTable(ds.Tables("RECORDLIST")))
            End If
            If (Not (ds.Tables("RECORD")) Is Nothing) Then
                MyBase.Tables.Add(New RECORDDataTable(ds.Tables("RECORD")))
            End If
            If (Not (ds.Tables("PROPERTIES")) Is Nothing) Then
                MyBase.Tables.Add(New PROPERTIESDataTable(ds.Tables("PROPERTIES")))
            End If
            If (Not (ds.Tables("VALUESET")) Is Nothing) Then
                MyBase.Tables.Add(New VALUESETDataTable(ds.Tables("VALUESET")))
            End If
            If (Not (ds.Tables("VALUE")) Is Nothing) Then
                MyBase.Tables.Add(New VALUEDataTable(ds.Tables("VALUE")))
            End If
            If (Not (ds.Tables("LAYOBJECTINFO")) Is Nothing) Then
                MyBase.Tables.Add(New LAYOBJECTINFODataTable(ds.Tables("LAYOBJECTINFO")))
            End If
            If (Not (ds.Tables("CATEGORYLIST")) Is Nothing) Then
                MyBase.Tables.Add(New CATEGORYLISTDataTable(ds.Tables("CATEGORYLIST")))
            End If
            If (Not (ds.Tables("CATEGORYSET")) Is Nothing) Then
                MyBase.Tables.Add(New CATEGORYSETDataTable(ds.Tables("CATEGORYSET")))
            End If
            ' DataSet-level settings such as name, namespace, locale, case sensitivity and
            ' constraint enforcement are copied from the parsed schema before the merge.
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' Merge with MissingSchemaAction.Add brings across anything not yet present. For
            ' example, a schema holding FIELD plus an extra table X gives a typed FIELDDataTable
            ' from the step above, while X is added by Merge as a plain DataTable.
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            ' Runs after Merge, so relations created by the merge are found by name and cached.
            Me.InitVars
        Else
            ' In ExcludeSchema mode the schema string is applied directly to this instance, with
            ' no wrapping of tables into typed classes.
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        ' Row data is loaded only after the schema has been rebuilt, because the rows need their
        ' tables and columns to exist.
        Me.GetSerializationData(info, context)
        ' The handler is attached last, so rebuilding the schema during deserialization does not
        ' invoke SchemaChanged.
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property FIELDSET() As FIELDSETDataTable
        Get
            ' Returns the cached reference rather than looking the table up. It reflects the most
            ' recent InitVars call and is Nothing if no FIELDSET table was present at that time.
            Return Me.tableFIELDSET
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property FIELDLIST() As FIELDLISTDataTable
        Get
            Return Me.tableFIELDLIST
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property FORMATSET() As FORMATSETDataTable
        Get
            Return Me.tableFORMATSET
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property FORMAT() As FORMATDataTable
        Get
            Return Me.tableFORMAT
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property FIELD() As FIELDDataTable
        Get
            ' Like the other table properties, this one can return Nothing if the last load
            ' produced no FIELD table. Callers should check for Nothing when the data came from
            ' external XML.
            Return Me.tableFIELD
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property DATALAYOUT() As DATALAYOUTDataTable
        Get
            Return Me.tableDATALAYOUT
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property RECORDSET() As RECORDSETDataTable
        Get
            Return Me.tableRECORDSET
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property RECORDLIST() As RECORDLISTDataTable
        Get
            ' Returns the RECORDLIST table as cached by InitVars. A table replaced later through
            ' the Tables collection is not reflected here until InitVars runs again.
            Return Me.tableRECORDLIST
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property RECORD() As RECORDDataTable
        Get
            Return Me.tableRECORD
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property PROPERTIES() As PROPERTIESDataTable
        Get
            Return Me.tablePROPERTIES
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property VALUESET() As VALUESETDataTable
        Get
            Return Me.tableVALUESET
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property VALUE() As VALUEDataTable
        Get
            Return Me.tableVALUE
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property LAYOBJECTINFO() As LAYOBJECTINFODataTable
        Get
            Return Me.tableLAYOBJECTINFO
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property CATEGORYLIST() As CATEGORYLISTDataTable
        Get
            Return Me.tableCATEGORYLIST
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property CATEGORYSET() As CATEGORYSETDataTable
        Get
            ' Returns the cached CATEGORYSET table, or Nothing when the loaded schema did not
            ' include it.
            Return Me.tableCATEGORYSET
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
     Global.System.ComponentModel.BrowsableAttribute(true),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Visible)>  _
    Public Overrides Property SchemaSerializationMode() As Global.System.Data.SchemaSerializationMode
        Get
            ' Reading the mode returns the stored field. The base DataSet consults this value to
            ' decide whether the schema is written with the data.
            Return Me._schemaSerializationMode
        End Get
        Set
            ' Setting the mode only stores the value. Nothing is reserialized until the next
            ' serialization.
            Me._schemaSerializationMode = value
        End Set
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            ' Returns the base collection unchanged. The shadowing only attaches the Hidden
            ' designer-serialization attribute.
            Return MyBase.Tables
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Relations() As Global.System.Data.DataRelationCollection
        Get
            ' Returns the base relation collection unchanged, again only to carry the Hidden
            ' designer-serialization attribute.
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
        ' The base Clone copies structure only, not rows. The clone's cached fields must therefore
        ' be refreshed by InitVars before its typed properties return the copied tables.
        Dim cln As Layout = CType(MyBase.Clone,Layout)
        cln.InitVars
        ' The mode is copied explicitly because it is held in a field of this class rather than in
        ' the copied schema.
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        ' Returning false stops the Tables collection from being serialized as a property value.
        ' The schema is rebuilt from the class's own definitions instead.
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        ' Returns false for the Relations collection in the same way, so relations come from the
        ' typed schema rather than from a serialized property.
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            ' Reset clears the current tables and relations, so the typed tables added below do
            ' not collide with existing ones of the same name.
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ' The temporary DataSet reads both the inline schema and the data. The Merge below
            ' therefore brings the rows across as well, unlike the deserialization constructor,
            ' where rows come from GetSerializationData.
            ds.ReadXml(reader)
            If (Not (ds.Tables("FIELDSET")) Is Nothing) Then
                MyBase.Tables.Add(New FIELDSETDataTable(ds.Tables("FIELDSET")))
            End If
            If (Not (ds.Tables("FIELDLIST")) Is Nothing) Then
                MyBase.Tables.Add(New FIELDLISTDataTable(ds.Tables("FIELDLIST")))
            End If
            If (Not (ds.Tables("FORMATSET")) Is Nothing) Then
                MyBase.Tables.Add(New FORMATSETDataTable(ds.Tables("FORMATSET")))
            End If
            If (Not (ds.Tables("FORMAT")) Is Nothing) Then
                MyBase.Tables.Add(New FORMATDataTable(ds.Tables("FORMAT")))
            End If
            If (Not (ds.Tables("FIELD")) Is Nothing) Then
                MyBase.Tables.Add(New FIELDDataTable(ds.Tables("FIELD")))
            End If
            If (Not (ds.Tables("DATALAYOUT")) Is Nothing) Then
                MyBase.Tables.Add(New DATALAYOUTDataTable(ds.Tables("DATALAYOUT")))
            End If
            If (Not (ds.Tables("RECORDSET")) Is Nothing) Then
                MyBase.Tables.Add(New RECORDSETDataTable(ds.Tables("RECORDSET")))
            End If
            If (Not (ds.Tables("RECORDLIST")) Is Nothing) Then
                MyBase.Tables.Add(New RECORDLISTDataTable(ds.Tables("RECORDLIST")))
            End If
            If (Not (ds.Tables("RECORD")) Is Nothing) Then
                MyBase.Tables.Add(New RECORDDataTable(ds.Tables("RECORD")))
            End If
            If (Not (ds.Tables("PROPERTIES")) Is Nothing) Then
                MyBase.Tables.Add(New PROPERTIESDataTable(ds.Tables("PROPERTIES")))
            End If
            If (Not (ds.Tables("VALUESET")) Is Nothing) Then
                MyBase.Tables.Add(New VALUESETDataTable(ds.Tables("VALUESET")))
            End If
            If (Not (ds.Tables("VALUE")) Is Nothing) Then
                MyBase.Tables.Add(New VALUEDataTable(ds.Tables("VALUE")))
            End If
            If (Not (ds.Tables("LAYOBJECTINFO")) Is Nothing) Then
                MyBase.Tables.Add(New LAYOBJECTINFODataTable(ds.Tables("LAYOBJECTINFO")))
            End If
            If (Not (ds.Tables("CATEGORYLIST")) Is Nothing) Then
                MyBase.Tables.Add(New CATEGORYLISTDataTable(ds.Tables("CATEGORYLIST")))
            End If
            If (Not (ds.Tables("CATEGORYSET")) Is Nothing) Then
                MyBase.Tables.Add(New CATEGORYSETDataTable(ds.Tables("CATEGORYSET")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' Adds the rows, plus any tables, columns or relations not already present, into this
            ' instance after its typed tables are in place.
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            ' Refreshes the cached references after the merge, so relations created by Merge are
            ' picked up by name.
            Me.InitVars
        Else
            ' Without an inline schema, the XML is read directly into the existing tables.
            Me.ReadXml(reader)
            ' Cached references are refreshed, and each table's own InitVars runs, since reading
            ' may have changed the schema.
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        ' The schema is written into memory and read back as an XmlSchema object. It is produced
        ' from the current instance, so it includes tables added at run time.
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        ' The stream is rewound before reading. Otherwise the reader would start at the end of the
        ' just-written data and find no schema.
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Friend Overloads Sub InitVars()
        ' This overload passes true, so each typed table's own InitVars also runs. It is the form
        ' used after Clone, Merge and ReadXml, where table objects may have changed.
        Me.InitVars(true)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        ' A missing table gives Nothing, and the null check below then skips its initialization. A
        ' table of this name that is not a FIELDSETDataTable makes the CType throw
        ' InvalidCastException.
        Me.tableFIELDSET = CType(MyBase.Tables("FIELDSET"),FIELDSETDataTable)
        ' initTable is false only on the binary deserialization path. There, the table objects
        ' come back already initialized and only this field needs refreshing.
        If (initTable = true) Then
            If (Not (Me.tableFIELDSET) Is Nothing) Then
                Me.tableFIELDSET.InitVars
            End If
        End If
        Me.tableFIELDLIST = CType(MyBase.Tables("FIELDLIST"),FIELDLISTDataTable)
        If (initTable = true) Then
            If (Not (Me.tableFIELDLIST) Is Nothing) Then
                Me.tableFIELDLIST.InitVars
            End If
        End If
        Me.tableFORMATSET = CType(MyBase.Tables("FORMATSET"),FORMATSETDataTable)
        If (initTable = true) Then
            If (Not (Me.tableFORMATSET) Is Nothing) Then
                Me.tableFORMATSET.InitVars
            End If
        End If
        Me.tableFORMAT = CType(MyBase.Tables("FORMAT"),FORMATDataTable)
        If (initTable = true) Then
            If (Not (Me.tableFORMAT) Is Nothing) Then
                Me.tableFORMAT.InitVars
            End If
        End If
        ' The FIELD table takes part in more relations than any other table here (record,
        ' property, two field sets, format set and format). Its cached reference is refreshed the
        ' same way as the others.
        Me.tableFIELD = CType(MyBase.Tables("FIELD"),FIELDDataTable)
        If (initTable = true) Then
            If (Not (Me.tableFIELD) Is Nothing) Then
                Me.tableFIELD.InitVars
            End If
        End If
        Me.tableDATALAYOUT = CType(MyBase.Tables("DATALAYOUT"),DATALAYOUTDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDATALAYOUT) Is Nothing) Then
                Me.tableDATALAYOUT.InitVars
            End If
        End If
        Me.tableRECORDSET = CType(MyBase.Tables("RECORDSET"),RECORDSETDataTable)
        If (initTable = true) Then
            If (Not (Me.tableRECORDSET) Is Nothing) Then
                Me.tableRECORDSET.InitVars
            End If
        End If
        ' The cast and conditional InitVars follow the same pattern as above. The RECORDLIST
        ' reference is refreshed on every call.
        Me.tableRECORDLIST = CType(MyBase.Tables("RECORDLIST"),RECORDLISTDataTable)
        If (initTable = true) Then
            If (Not (Me.tableRECORDLIST) Is Nothing) Then
                Me.tableRECORDLIST.InitVars
            End If
        End If
        Me.tableRECORD = CType(MyBase.Tables("RECORD"),RECORDDataTable)
        If (initTable = true) Then
            If (Not (Me.tableRECORD) Is Nothing) Then
                Me.tableRECORD.InitVars
            End If
        End If
        Me.tablePROPERTIES = CType(MyBase.Tables("PROPERTIES"),PROPERTIESDataTable)
        If (initTable = true) Then
            If (Not (Me.tablePROPERTIES) Is Nothing) Then
                Me.tablePROPERTIES.InitVars
            End If
        End If
        Me.tableVALUESET = CType(MyBase.Tables("VALUESET"),VALUESETDataTable)
        If (initTable = true) Then
            If (Not (Me.tableVALUESET) Is Nothing) Then
                Me.tableVALUESET.InitVars
            End If
        End If
        Me.tableVALUE = CType(MyBase.Tables("VALUE"),VALUEDataTable)
        If (initTable = true) Then
            If (Not (Me.tableVALUE) Is Nothing) Then
                Me.tableVALUE.InitVars
            End If
        End If
        Me.tableLAYOBJECTINFO = CType(MyBase.Tables("LAYOBJECTINFO"),LAYOBJECTINFODataTable)
        If (initTable = true) Then
            If (Not (Me.tableLAYOBJECTINFO) Is Nothing) Then
                Me.tableLAYOBJECTINFO.InitVars
            End If
        End If
        Me.tableCATEGORYLIST = CType(MyBase.Tables("CATEGORYLIST"),CATEGORYLISTDataTable)
        If (initTable = true) Then
            If (Not (Me.tableCATEGORYLIST) Is Nothing) Then
                Me.tableCATEGORYLIST.InitVars
            End If
        End If
        ' This is the last table lookup. Every table field is assigned before any relation is
        ' looked up, although the relation lookups themselves do not use these fields.
        Me.tableCATEGORYSET = CType(MyBase.Tables("CATEGORYSET"),CATEGORYSETDataTable)
        If (initTable = true) Then
            If (Not (Me.tableCATEGORYSET) Is Nothing) Then
                Me.tableCATEGORYSET.InitVars
            End If
        End If
        ' Relation lookups have no initTable guard and run on every call. Each cached relation is
        ' refreshed even on the binary path, and any name missing from Relations leaves its field
        ' Nothing.
        Me.relationFK_FLDLIST_IDIFIELD = Me.Relations("FK_FLDLIST_IDIFIELD")
        Me.relationFK_FLDLIST_IDIFIELDSET = Me.Relations("FK_FLDLIST_IDIFIELDSET")
        Me.relationFK_FORMAT_IDIFORMATSET1 = Me.Relations("FK_FORMAT_IDIFORMATSET1")
        Me.relationFK_RL_IDIRECORD = Me.Relations("FK_RL_IDIRECORD")
        Me.relationFK_RL_IDISUBSET = Me.Relations("FK_RL_IDISUBSET")
        Me.relationFK_RL_IDIRECORDSET = Me.Relations("FK_RL_IDIRECORDSET")
        Me.relationFK_VALUE_IDIVALUESET = Me.Relations("FK_VALUE_IDIVALUESET")
        Me.relationFK_FIELD_IDIRECORD = Me.Relations("FK_FIELD_IDIRECORD")
        Me.relationFK_FIELD_IDIPROP = Me.Relations("FK_FIELD_IDIPROP")
        Me.relationFK_FIELD_IDIFIELDSETC = Me.Relations("FK_FIELD_IDIFIELDSETC")
        Me.relationFK_FIELD_IDIFIELDSETR = Me.Relations("FK_FIELD_IDIFIELDSETR")
        Me.relationFK_FIELD_IDIFORMATSET = Me.Relations("FK_FIELD_IDIFORMATSET")
        Me.relationFK_FIELD_IDIFORMAT = Me.Relations("FK_FIELD_IDIFORMAT")
        ' Looks up the relation that links PROPERTIES to DATALAYOUT, by its exact schema name.
        Me.relationFK_PROPERTIES_DATALAYOUT = Me.Relations("FK_PROPERTIES_DATALAYOUT")
        Me.relationFK_DL_IDIRECORDSET = Me.Relations("FK_DL_IDIRECORDSET")
        Me.relationFK_DL_IDIINCATSET = Me.Relations("FK_DL_IDIINCATSET")
        Me.relationFK_DL_IDIOUTCATSET = Me.Relations("FK_DL_IDIOUTCATSET")
        Me.relationFK_RS_IDIPARENTSET = Me.Relations("FK_RS_IDIPARENTSET")
        Me.relationFK_REC_IDIPROP = Me.Relations("FK_REC_IDIPROP")
        Me.relationFK_PROP_IDIVALUESET = Me.Relations("FK_PROP_IDIVALUESET")
        Me.relationFK_CATLIST_IDICATSET = Me.Relations("FK_CATLIST_IDICATSET")
        Me.relationFK_CATLIST_IDIFIELDSET = Me.Relations("FK_CATLIST_IDIFIELDSET")
        ' This is the final relation lookup. After it, every cached field reflects the current
        ' Tables and Relations collections.
        Me.relationFK_CATLIST_IDIPROP = Me.Relations("FK_CATLIST_IDIPROP")
    End Sub
    
End Class
