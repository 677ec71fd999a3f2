' A strongly typed DataSet holding nine mapping tables (from-sets, mappings, mapping sets,
' properties, value sets, values, conditions and groups) plus fourteen named relations between
' them. Every path that builds or rebuilds the schema (the public constructor, the serialization
' constructor, XML reading and Clone) ends by rebinding the typed table and relation fields
' through InitVars, so those fields always point at the objects actually held in Tables and
' Relations. The serialization constructor and ReadXmlSerializable share one recipe: read the
' schema into a scratch DataSet, wrap each known table in its typed class, copy the DataSet-level
' settings, then merge. Six row-to-row dictionaries hold pending group, mapping and condition
' additions and deletions alongside the tables.
Option Strict Off
Option Explicit On

Imports SolvoLor.Cryptographer
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports System.IO
Imports Newtonsoft.Json

<Global.System.Serializable(), _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"), _
 Global.System.ComponentModel.ToolboxItem(True), _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"), _
 Global.System.Xml.Serialization.XmlRootAttribute("Mappings"), _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")> _
Partial Public Class Mappings
    Inherits Global.System.Data.DataSet
    
    ''' <summary>
    ''' Cached typed reference to the "MAPFROM" table, assigned by InitVars from Tables by name. It
    ''' stays Nothing when the loaded schema has no table of that name, and the same holds for the
    ''' other eight table fields below.
    ''' </summary>
    Private tableMAPFROM As MAPFROMDataTable
    
    Private tableMAPFROMSET As MAPFROMSETDataTable
    
    Private tableMAPPING As MAPPINGDataTable
    
    Private tableMAPPINGSET As MAPPINGSETDataTable
    
    Private tableMAPPROPERTIES As MAPPROPERTIESDataTable
    
    Private tableMAPVALUESET As MAPVALUESETDataTable
    
    Private tableMAPVALUE As MAPVALUEDataTable
    
    Private tableMAPPINGCONDITION As MAPPINGCONDITIONDataTable
    
    Private tableMAPPINGGROUP As MAPPINGGROUPDataTable
    
    ''' <summary>
    ''' Relation fields are looked up by name in InitVars. DataRelationCollection returns Nothing
    ''' for an unknown name, so a schema lacking one of these relations leaves the matching field
    ''' Nothing rather than raising an error.
    ''' </summary>
    Private relationFK_MAPPINGGROUP_MAPPING As Global.System.Data.DataRelation
    
    Private relationFK_MAP_IDIMAPFROMSET As Global.System.Data.DataRelation
    
    Private relationFK_MAP_IDIPROP As Global.System.Data.DataRelation
    
    Private relationFK_MF_IDIPROP As Global.System.Data.DataRelation
    
    Private relationFK_MF_IDIMAPFROMSET As Global.System.Data.DataRelation
    
    Private relationFK_VALUE_IDIVALUESET As Global.System.Data.DataRelation
    
    Private relationFK_MFS_IDIPROP As Global.System.Data.DataRelation
    
    Private relationFK_MS_IDIPROP As Global.System.Data.DataRelation
    
    Private relationFK_PROP_IDIVALUESET As Global.System.Data.DataRelation
    
    Private relationFK_LEFT_FROM As Global.System.Data.DataRelation
    
    Private relationFK_RIGHT_FROM As Global.System.Data.DataRelation
    
    Private relationFK_IDIMAPPINGCONDITION_IDIMAPPINGGROUP As Global.System.Data.DataRelation
    
    Private relationFK_MG_IDIPROP As Global.System.Data.DataRelation
    
    Private relationFK_MAPPINGSET_IDIMAPPINGGROUP As Global.System.Data.DataRelation
    
    ''' <summary>
    ''' IncludeSchema by default, so the schema is written with the data unless a caller changes it.
    ''' Clone copies this value explicitly, because it is not part of the schema that the base Clone
    ''' duplicates.
    ''' </summary>
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    Private m_oSite As SiteInfo

    ''' <summary>
    ''' Pairs a group row with a mapping-set row, keyed by the group. None of the six dictionaries
    ''' is created at its declaration, so each holds Nothing until assigned. As a Dictionary, each
    ''' keeps at most one entry per row.
    ''' </summary>
    Private m_dictMapGroupAdding As Dictionary(Of MAPPINGGROUPRow, MAPPINGSETRow)
    Private m_dictMapGroupDeleting As Dictionary(Of MAPPINGGROUPRow, MAPPINGSETRow)
    ''' <summary>
    ''' Pairs a mapping row with the group row it belongs to. The Adding and Deleting dictionaries
    ''' are kept apart so that a row queued for insertion can be told from one queued for removal.
    ''' </summary>
    Private m_dictMappingAdding As Dictionary(Of MAPPINGRow, MAPPINGGROUPRow)
    Private m_dictMappingDeleting As Dictionary(Of MAPPINGRow, MAPPINGGROUPRow)
    ''' <summary>
    ''' Pairs a condition row with its group row, in the same adding/deleting split used for groups
    ''' and mappings.
    ''' </summary>
    Private m_dictConditionAdding As Dictionary(Of MAPPINGCONDITIONRow, MAPPINGGROUPRow)
    Private m_dictConditionDeleting As Dictionary(Of MAPPINGCONDITIONRow, MAPPINGGROUPRow)
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Public Sub New()
        MyBase.New
        ' BeginInit and EndInit bracket the schema build so that the DataSet treats the table and
        ' relation additions as initialization work.
        Me.BeginInit
        Me.InitClass
        ' The handler is attached only after InitClass has run, so building the schema itself does
        ' not fire SchemaChanged. Later changes to Tables or Relations do fire it.
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        ' Passing false keeps the base class from building the schema itself, which leaves this
        ' constructor to decide how the schema is restored.
        MyBase.New(info, context, false)
        ' For a binary payload the base constructor has already restored the tables. Only the
        ' typed fields are rebound here, and InitVars(false) skips each table's own InitVars. The
        ' early Return also skips GetSerializationData and the XML schema path below.
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        ' The XML path always needs the schema string, and it is stored in the serialization info
        ' under the "XmlSchema" key.
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        ' With an included schema, the schema is read into a scratch DataSet first, so that each
        ' known table can be wrapped in its typed class before anything is added to this instance.
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            ' Each typed table is added only if the scratch schema contains it. A missing table is
            ' skipped silently and its field stays Nothing after InitVars.
            If (Not (ds.Tables("MAPFROM")) Is Nothing) Then
                MyBase.Tables.Add(New MAPFROMDataTable(ds.Tables("MAPFROM")))
            End If
            If (Not (ds.Tables("MAPFROMSET")) Is Nothing) Then
                MyBase.Tables.Add(New MAPFROMSETDataTable(ds.Tables("MAPFROMSET")))
            End If
            If (Not (ds.Tables("MAPPING")) Is Nothing) Then
                MyBase.Tables.Add(New MAPPINGDataTable(ds.Tables("MAPPING")))
            End If
            If (Not (ds.Tables("MAPPINGSET")) Is Nothing) Then
                MyBase.Tables.Add(New MAPPINGSETDataTable(ds.Tables("MAPPINGSET")))
            End If
            If (Not (ds.Tables("MAPPROPERTIES")) Is Nothing) Then
                MyBase.Tables.Add(New MAPPROPERTIESDataTable(ds.Tables("MAPPROPERTIES")))
            End If
            If (Not (ds.Tables("MAPVALUESET")) Is Nothing) Then
                MyBase.Tables.Add(New MAPVALUESETDataTable(ds.Tables("MAPVALUESET")))
            End If
            If (Not (ds.Tables("MAPVALUE")) Is Nothing) Then
                MyBase.Tables.Add(New MAPVALUEDataTable(ds.Tables("MAPVALUE")))
            End If
            If (Not (ds.Tables("MAPPINGCONDITION")) Is Nothing) Then
                MyBase.Tables.Add(New MAPPINGCONDITIONDataTable(ds.Tables("MAPPINGCONDITION")))
            End If
            If (Not (ds.Tables("MAPPINGGROUP")) Is Nothing) Then
                MyBase.Tables.Add(New MAPPINGGROUPDataTable(ds.Tables("MAPPINGGROUP")))
            End If
            ' DataSet-level settings are copied before the merge so that locale, case sensitivity
            ' and constraint enforcement are already in force when the merge brings the remaining
            ' schema into this instance.
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' Merging with MissingSchemaAction.Add brings across any tables, columns and relations
            ' from the scratch schema that the typed wrappers above did not cover, including the
            ' relations InitVars looks up next.
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            ' With the schema excluded, the schema string is read straight into this instance
            ' instead of through a scratch DataSet.
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        ' Row data is restored only after the schema is in place, since the rows need their tables
        ' and columns to exist first.
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        ' Unlike the public constructor, this path attaches the handler to Me.Relations, which
        ' returns the same base collection through the shadowing property.
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property MAPFROM() As MAPFROMDataTable
        Get
            ' Returns the cached field, not a fresh lookup in Tables, so it is only correct after
            ' InitVars has run for the current schema.
            Return Me.tableMAPFROM
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property MAPFROMSET() As MAPFROMSETDataTable
        Get
            Return Me.tableMAPFROMSET
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property MAPPING() As MAPPINGDataTable
        Get
            Return Me.tableMAPPING
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property MAPPINGSET() As MAPPINGSETDataTable
        Get
            Return Me.tableMAPPINGSET
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property MAPPROPERTIES() As MAPPROPERTIESDataTable
        Get
            Return Me.tableMAPPROPERTIES
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property MAPVALUESET() As MAPVALUESETDataTable
        Get
            Return Me.tableMAPVALUESET
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property MAPVALUE() As MAPVALUEDataTable
        Get
            Return Me.tableMAPVALUE
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property MAPPINGCONDITION() As MAPPINGCONDITIONDataTable
        Get
            Return Me.tableMAPPINGCONDITION
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property MAPPINGGROUP() As MAPPINGGROUPDataTable
        Get
            ' Like every typed table accessor here, this returns Nothing if the schema that was
            ' last loaded had no table with this name.
            Return Me.tableMAPPINGGROUP
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
     Global.System.ComponentModel.BrowsableAttribute(true),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Visible)>  _
    Public Overrides Property SchemaSerializationMode() As Global.System.Data.SchemaSerializationMode
        Get
            ' Overrides the base property to keep the mode in a local field, so the IncludeSchema
            ' default above applies to new instances.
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
            ' Shadowing only hides the collection from designer serialization. It still returns
            ' the base collection, so changes made through it raise the CollectionChanged events
            ' wired up in the constructors.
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
        ' Rebuilds the schema with the same BeginInit, InitClass and EndInit bracketing as the
        ' public constructor, but attaches no SchemaChanged handler.
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        ' The base Clone copies the schema into new table and relation objects, so the clone's
        ' typed fields must be rebound with InitVars. Otherwise they would be Nothing or point at
        ' this instance's objects.
        Dim cln As Mappings = CType(MyBase.Clone,Mappings)
        cln.InitVars
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        ' Returning False stops the Tables collection from being persisted on its own, since the
        ' typed properties already expose each table.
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
        ' The mode is detected from the incoming XML itself, not from this instance's
        ' SchemaSerializationMode property.
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            ' Reset clears the existing tables and relations first. Without it, adding typed
            ' tables whose names already exist in Tables would raise a duplicate-name error.
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ' ReadXml on the scratch DataSet loads both the inline schema and the rows. The merge
            ' below therefore carries the data into this instance as well.
            ds.ReadXml(reader)
            If (Not (ds.Tables("MAPFROM")) Is Nothing) Then
                MyBase.Tables.Add(New MAPFROMDataTable(ds.Tables("MAPFROM")))
            End If
            If (Not (ds.Tables("MAPFROMSET")) Is Nothing) Then
                MyBase.Tables.Add(New MAPFROMSETDataTable(ds.Tables("MAPFROMSET")))
            End If
            If (Not (ds.Tables("MAPPING")) Is Nothing) Then
                MyBase.Tables.Add(New MAPPINGDataTable(ds.Tables("MAPPING")))
            End If
            If (Not (ds.Tables("MAPPINGSET")) Is Nothing) Then
                MyBase.Tables.Add(New MAPPINGSETDataTable(ds.Tables("MAPPINGSET")))
            End If
            If (Not (ds.Tables("MAPPROPERTIES")) Is Nothing) Then
                MyBase.Tables.Add(New MAPPROPERTIESDataTable(ds.Tables("MAPPROPERTIES")))
            End If
            If (Not (ds.Tables("MAPVALUESET")) Is Nothing) Then
                MyBase.Tables.Add(New MAPVALUESETDataTable(ds.Tables("MAPVALUESET")))
            End If
            If (Not (ds.Tables("MAPVALUE")) Is Nothing) Then
                MyBase.Tables.Add(New MAPVALUEDataTable(ds.Tables("MAPVALUE")))
            End If
            If (Not (ds.Tables("MAPPINGCONDITION")) Is Nothing) Then
                MyBase.Tables.Add(New MAPPINGCONDITIONDataTable(ds.Tables("MAPPINGCONDITION")))
            End If
            If (Not (ds.Tables("MAPPINGGROUP")) Is Nothing) Then
                MyBase.Tables.Add(New MAPPINGGROUPDataTable(ds.Tables("MAPPINGGROUP")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' As in the serialization constructor, the merge adds any schema the typed wrappers
            ' did not cover and brings the rows across before the fields are rebound.
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            ' In this mode the reader is expected to match the schema this instance already has.
            ' The data is read directly, and InitVars then refreshes the cached fields.
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        ' The schema is written to memory and read back to produce an XmlSchema object.
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        ' Rewinding to 0 is required because writing leaves the stream at its end, and the reader
        ' would otherwise find nothing to read.
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Friend Overloads Sub InitVars()
        ' The parameterless form also initializes each typed table, which suits the callers whose
        ' tables were newly created by a clone, merge or XML read.
        Me.InitVars(true)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        ' The name lookup returns Nothing for an absent table, and CType passes Nothing through. A
        ' table with this name that is not a MAPFROMDataTable would make the cast throw
        ' InvalidCastException instead.
        Me.tableMAPFROM = CType(MyBase.Tables("MAPFROM"),MAPFROMDataTable)
        ' When initTable is True, each typed table's own InitVars is called as well. The binary
        ' deserialization path passes False and only rebinds the table references.
        If (initTable = true) Then
            If (Not (Me.tableMAPFROM) Is Nothing) Then
                Me.tableMAPFROM.InitVars
            End If
        End If
        Me.tableMAPFROMSET = CType(MyBase.Tables("MAPFROMSET"),MAPFROMSETDataTable)
        If (initTable = true) Then
            If (Not (Me.tableMAPFROMSET) Is Nothing) Then
                Me.tableMAPFROMSET.InitVars
            End If
        End If
        Me.tableMAPPING = CType(MyBase.Tables("MAPPING"),MAPPINGDataTable)
        If (initTable = true) Then
            If (Not (Me.tableMAPPING) Is Nothing) Then
                Me.tableMAPPING.InitVars
            End If
        End If
        Me.tableMAPPINGSET = CType(MyBase.Tables("MAPPINGSET"),MAPPINGSETDataTable)
        If (initTable = true) Then
            If (Not (Me.tableMAPPINGSET) Is Nothing) Then
                Me.tableMAPPINGSET.InitVars
            End If
        End If
        Me.tableMAPPROPERTIES = CType(MyBase.Tables("MAPPROPERTIES"),MAPPROPERTIESDataTable)
        If (initTable = true) Then
            If (Not (Me.tableMAPPROPERTIES) Is Nothing) Then
                Me.tableMAPPROPERTIES.InitVars
            End If
        End If
        Me.tableMAPVALUESET = CType(MyBase.Tables("MAPVALUESET"),MAPVALUESETDataTable)
        If (initTable = true) Then
            If (Not (Me.tableMAPVALUESET) Is Nothing) Then
                Me.tableMAPVALUESET.InitVars
            End If
        End If
        Me.tableMAPVALUE = CType(MyBase.Tables("MAPVALUE"),MAPVALUEDataTable)
        If (initTable = true) Then
            If (Not (Me.tableMAPVALUE) Is Nothing) Then
                Me.tableMAPVALUE.InitVars
            End If
        End If
        ' The same lookup, cast and optional InitVars pattern is repeated for every table. A table
        ' added to the schema needs its own block here, or its field is never bound.
        Me.tableMAPPINGCONDITION = CType(MyBase.Tables("MAPPINGCONDITION"),MAPPINGCONDITIONDataTable)
        If (initTable = true) Then
            If (Not (Me.tableMAPPINGCONDITION) Is Nothing) Then
                Me.tableMAPPINGCONDITION.InitVars
            End If
        End If
        Me.tableMAPPINGGROUP = CType(MyBase.Tables("MAPPINGGROUP"),MAPPINGGROUPDataTable)
        If (initTable = true) Then
            If (Not (Me.tableMAPPINGGROUP) Is Nothing) Then
                Me.tableMAPPINGGROUP.InitVars
            End If
        End If
        ' Relations are bound after all tables, and purely by name. Renaming a relation in the
        ' schema without updating the matching string here would leave its field Nothing.
        Me.relationFK_MAPPINGGROUP_MAPPING = Me.Relations("FK_MAPPINGGROUP_MAPPING")
        Me.relationFK_MAP_IDIMAPFROMSET = Me.Relations("FK_MAP_IDIMAPFROMSET")
        Me.relationFK_MAP_IDIPROP = Me.Relations("FK_MAP_IDIPROP")
        Me.relationFK_MF_IDIPROP = Me.Relations("FK_MF_IDIPROP")
        Me.relationFK_MF_IDIMAPFROMSET = Me.Relations("FK_MF_IDIMAPFROMSET")
        Me.relationFK_VALUE_IDIVALUESET = Me.Relations("FK_VALUE_IDIVALUESET")
        Me.relationFK_MFS_IDIPROP = Me.Relations("FK_MFS_IDIPROP")
        Me.relationFK_MS_IDIPROP = Me.Relations("FK_MS_IDIPROP")
        Me.relationFK_PROP_IDIVALUESET = Me.Relations("FK_PROP_IDIVALUESET")
        Me.relationFK_LEFT_FROM = Me.Relations("FK_LEFT_FROM")
        Me.relationFK_RIGHT_FROM = Me.Relations("FK_RIGHT_FROM")
        ' Relation names must match exactly as written, because the lookup is by string. This one
        ' links conditions to groups, judging only from its name.
        Me.relationFK_IDIMAPPINGCONDITION_IDIMAPPINGGROUP = Me.Relations("FK_IDIMAPPINGCONDITION_IDIMAPPINGGROUP")
        Me.relationFK_MG_IDIPROP = Me.Relations("FK_MG_IDIPROP")
        ' This is the last binding. After InitVars returns, every table and relation field
        ' reflects the current contents of Tables and Relations.
        Me.relationFK_MAPPINGSET_IDIMAPPINGGROUP = Me.Relations("FK_MAPPINGSET_IDIMAPPINGGROUP")
    End Sub
    
End Class
