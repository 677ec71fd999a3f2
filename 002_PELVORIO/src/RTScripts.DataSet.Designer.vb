Option Strict Off
Option Explicit On

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("RTScripts"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Partial Public Class RTScripts
    Inherits Global.System.Data.DataSet
    
    Private tableRUNTIMESCRIPT As RUNTIMESCRIPTDataTable
    
    Private tableRUNTIMESCRIPTITEM As RUNTIMESCRIPTITEMDataTable
    
    Private tableRTPROPERTIES As RTPROPERTIESDataTable
    
    Private tableRTVALUESET As RTVALUESETDataTable
    
    Private tableRTVALUE As RTVALUEDataTable
    
    Private tableRUNTIMESCRIPTOP As RUNTIMESCRIPTOPDataTable
    
    Private tableRTOBJECTINFO As RTOBJECTINFODataTable
    
    Private tableRUNTIMESCRIPTGROUP As RUNTIMESCRIPTGROUPDataTable
    
    Private relationFK_RTSI_IDIPROP As Global.System.Data.DataRelation
    
    Private relationFK_RTS_IDIRTSCRIPT As Global.System.Data.DataRelation
    
    Private relationFK_RTSO_IDIRTSCRIPTITEM As Global.System.Data.DataRelation
    
    Private relationFK_RTPROPERTIES_RUNTIMESCRIPTOP As Global.System.Data.DataRelation
    
    Private relationFK_VALUE_IDIVALUESET As Global.System.Data.DataRelation
    
    Private relationFK_RTS_IDIRTSCRIPTGROUP As Global.System.Data.DataRelation
    
    Private relationFK_RTS_IDIPROP As Global.System.Data.DataRelation
    
    Private relationFK_PROP_IDIVALUESET As Global.System.Data.DataRelation
    
    Private relationFK_RTSG_IDIPROP As Global.System.Data.DataRelation
    
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    Private m_oSite As SiteInfo
    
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
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("RUNTIMESCRIPT")) Is Nothing) Then
                MyBase.Tables.Add(New RUNTIMESCRIPTDataTable(ds.Tables("RUNTIMESCRIPT")))
            End If
            If (Not (ds.Tables("RUNTIMESCRIPTITEM")) Is Nothing) Then
                MyBase.Tables.Add(New RUNTIMESCRIPTITEMDataTable(ds.Tables("RUNTIMESCRIPTITEM")))
            End If
            If (Not (ds.Tables("RTPROPERTIES")) Is Nothing) Then
                MyBase.Tables.Add(New RTPROPERTIESDataTable(ds.Tables("RTPROPERTIES")))
            End If
            If (Not (ds.Tables("RTVALUESET")) Is Nothing) Then
                MyBase.Tables.Add(New RTVALUESETDataTable(ds.Tables("RTVALUESET")))
            End If
            If (Not (ds.Tables("RTVALUE")) Is Nothing) Then
                MyBase.Tables.Add(New RTVALUEDataTable(ds.Tables("RTVALUE")))
            End If
            If (Not (ds.Tables("RUNTIMESCRIPTOP")) Is Nothing) Then
                MyBase.Tables.Add(New RUNTIMESCRIPTOPDataTable(ds.Tables("RUNTIMESCRIPTOP")))
            End If
            If (Not (ds.Tables("RTOBJECTINFO")) Is Nothing) Then
                MyBase.Tables.Add(New RTOBJECTINFODataTable(ds.Tables("RTOBJECTINFO")))
            End If
            If (Not (ds.Tables("RUNTIMESCRIPTGROUP")) Is Nothing) Then
                MyBase.Tables.Add(New RUNTIMESCRIPTGROUPDataTable(ds.Tables("RUNTIMESCRIPTGROUP")))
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
    Public ReadOnly Property RUNTIMESCRIPT() As RUNTIMESCRIPTDataTable
        Get
            Return Me.tableRUNTIMESCRIPT
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property RUNTIMESCRIPTITEM() As RUNTIMESCRIPTITEMDataTable
        Get
            Return Me.tableRUNTIMESCRIPTITEM
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property RTPROPERTIES() As RTPROPERTIESDataTable
        Get
            Return Me.tableRTPROPERTIES
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property RTVALUESET() As RTVALUESETDataTable
        Get
            Return Me.tableRTVALUESET
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property RTVALUE() As RTVALUEDataTable
        Get
            Return Me.tableRTVALUE
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property RUNTIMESCRIPTOP() As RUNTIMESCRIPTOPDataTable
        Get
            Return Me.tableRUNTIMESCRIPTOP
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property RTOBJECTINFO() As RTOBJECTINFODataTable
        Get
            Return Me.tableRTOBJECTINFO
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property RUNTIMESCRIPTGROUP() As RUNTIMESCRIPTGROUPDataTable
        Get
            Return Me.tableRUNTIMESCRIPTGROUP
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
        Dim cln As RTScripts = CType(MyBase.Clone,RTScripts)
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
            If (Not (ds.Tables("RUNTIMESCRIPT")) Is Nothing) Then
                MyBase.Tables.Add(New RUNTIMESCRIPTDataTable(ds.Tables("RUNTIMESCRIPT")))
            End If
            If (Not (ds.Tables("RUNTIMESCRIPTITEM")) Is Nothing) Then
                MyBase.Tables.Add(New RUNTIMESCRIPTITEMDataTable(ds.Tables("RUNTIMESCRIPTITEM")))
            End If
            If (Not (ds.Tables("RTPROPERTIES")) Is Nothing) Then
                MyBase.Tables.Add(New RTPROPERTIESDataTable(ds.Tables("RTPROPERTIES")))
            End If
            If (Not (ds.Tables("RTVALUESET")) Is Nothing) Then
                MyBase.Tables.Add(New RTVALUESETDataTable(ds.Tables("RTVALUESET")))
            End If
            If (Not (ds.Tables("RTVALUE")) Is Nothing) Then
                MyBase.Tables.Add(New RTVALUEDataTable(ds.Tables("RTVALUE")))
            End If
            If (Not (ds.Tables("RUNTIMESCRIPTOP")) Is Nothing) Then
                MyBase.Tables.Add(New RUNTIMESCRIPTOPDataTable(ds.Tables("RUNTIMESCRIPTOP")))
            End If
            If (Not (ds.Tables("RTOBJECTINFO")) Is Nothing) Then
                MyBase.Tables.Add(New RTOBJECTINFODataTable(ds.Tables("RTOBJECTINFO")))
            End If
            If (Not (ds.Tables("RUNTIMESCRIPTGROUP")) Is Nothing) Then
                MyBase.Tables.Add(New RUNTIMESCRIPTGROUPDataTable(ds.Tables("RUNTIMESCRIPTGROUP")))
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
        Me.tableRUNTIMESCRIPT = CType(MyBase.Tables("RUNTIMESCRIPT"),RUNTIMESCRIPTDataTable)
        If (initTable = true) Then
            If (Not (Me.tableRUNTIMESCRIPT) Is Nothing) Then
                Me.tableRUNTIMESCRIPT.InitVars
            End If
        End If
        Me.tableRUNTIMESCRIPTITEM = CType(MyBase.Tables("RUNTIMESCRIPTITEM"),RUNTIMESCRIPTITEMDataTable)
        If (initTable = true) Then
            If (Not (Me.tableRUNTIMESCRIPTITEM) Is Nothing) Then
                Me.tableRUNTIMESCRIPTITEM.InitVars
            End If
        End If
        Me.tableRTPROPERTIES = CType(MyBase.Tables("RTPROPERTIES"),RTPROPERTIESDataTable)
        If (initTable = true) Then
            If (Not (Me.tableRTPROPERTIES) Is Nothing) Then
                Me.tableRTPROPERTIES.InitVars
            End If
        End If
        Me.tableRTVALUESET = CType(MyBase.Tables("RTVALUESET"),RTVALUESETDataTable)
        If (initTable = true) Then
            If (Not (Me.tableRTVALUESET) Is Nothing) Then
                Me.tableRTVALUESET.InitVars
            End If
        End If
        Me.tableRTVALUE = CType(MyBase.Tables("RTVALUE"),RTVALUEDataTable)
        If (initTable = true) Then
            If (Not (Me.tableRTVALUE) Is Nothing) Then
                Me.tableRTVALUE.InitVars
            End If
        End If
        Me.tableRUNTIMESCRIPTOP = CType(MyBase.Tables("RUNTIMESCRIPTOP"),RUNTIMESCRIPTOPDataTable)
        If (initTable = true) Then
            If (Not (Me.tableRUNTIMESCRIPTOP) Is Nothing) Then
                Me.tableRUNTIMESCRIPTOP.InitVars
            End If
        End If
        Me.tableRTOBJECTINFO = CType(MyBase.Tables("RTOBJECTINFO"),RTOBJECTINFODataTable)
        If (initTable = true) Then
            If (Not (Me.tableRTOBJECTINFO) Is Nothing) Then
                Me.tableRTOBJECTINFO.InitVars
            End If
        End If
        Me.tableRUNTIMESCRIPTGROUP = CType(MyBase.Tables("RUNTIMESCRIPTGROUP"),RUNTIMESCRIPTGROUPDataTable)
        If (initTable = true) Then
            If (Not (Me.tableRUNTIMESCRIPTGROUP) Is Nothing) Then
                Me.tableRUNTIMESCRIPTGROUP.InitVars
            End If
        End If
        Me.relationFK_RTSI_IDIPROP = Me.Relations("FK_RTSI_IDIPROP")
        Me.relationFK_RTS_IDIRTSCRIPT = Me.Relations("FK_RTSI_IDIRTSCRIPT")
        Me.relationFK_RTSO_IDIRTSCRIPTITEM = Me.Relations("FK_RTSO_IDIRTSCRIPTITEM")
        Me.relationFK_RTPROPERTIES_RUNTIMESCRIPTOP = Me.Relations("FK_RTPROPERTIES_RUNTIMESCRIPTOP")
        Me.relationFK_VALUE_IDIVALUESET = Me.Relations("FK_VALUE_IDIVALUESET")
        Me.relationFK_RTS_IDIRTSCRIPTGROUP = Me.Relations("FK_RTSGR_IDIRTSCRIPT")
        Me.relationFK_RTS_IDIPROP = Me.Relations("FK_RTS_IDIPROP")
        Me.relationFK_PROP_IDIVALUESET = Me.Relations("FK_PROP_IDIVALUESET")
        Me.relationFK_RTSG_IDIPROP = Me.Relations("FK_RTSG_IDIPROP")
    End Sub
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Public Delegate Sub RUNTIMESCRIPTRowChangeEventHandler(ByVal sender As Object, ByVal e As RUNTIMESCRIPTRowChangeEvent)
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Public Delegate Sub RUNTIMESCRIPTITEMRowChangeEventHandler(ByVal sender As Object, ByVal e As RUNTIMESCRIPTITEMRowChangeEvent)
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Public Delegate Sub RTPROPERTIESRowChangeEventHandler(ByVal sender As Object, ByVal e As RTPROPERTIESRowChangeEvent)
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Public Delegate Sub RTVALUESETRowChangeEventHandler(ByVal sender As Object, ByVal e As RTVALUESETRowChangeEvent)
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Public Delegate Sub RTVALUERowChangeEventHandler(ByVal sender As Object, ByVal e As RTVALUERowChangeEvent)
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Public Delegate Sub RUNTIMESCRIPTOPRowChangeEventHandler(ByVal sender As Object, ByVal e As RUNTIMESCRIPTOPRowChangeEvent)
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Public Delegate Sub RTOBJECTINFORowChangeEventHandler(ByVal sender As Object, ByVal e As RTOBJECTINFORowChangeEvent)
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Public Delegate Sub RUNTIMESCRIPTGROUPRowChangeEventHandler(ByVal sender As Object, ByVal e As RUNTIMESCRIPTGROUPRowChangeEvent)
    
    Public Delegate Sub ScriptGroupAddedEventHandler(ByVal Group As RUNTIMESCRIPTGROUPRow)
    
    Public Delegate Sub ScriptGroupRemovedEventHandler(ByVal Group As RUNTIMESCRIPTGROUPRow)
    
    Public Delegate Sub ScriptGroupNameChangedEventHandler(ByVal Group As RUNTIMESCRIPTGROUPRow, ByVal NewName As String)
    
    Public Delegate Sub ScriptAddedEventHandler(ByVal Script As RUNTIMESCRIPTRow)
    
    Public Delegate Sub ScriptRemovedEventHandler(ByVal Script As RUNTIMESCRIPTRow)
    
    Public Delegate Sub ScriptNameChangedEventHandler(ByVal Script As RUNTIMESCRIPTRow, ByVal NewName As String)
    
    Public Delegate Sub RuntimeSourceChangedEventHandler(ByVal Script As RUNTIMESCRIPTRow)
    
    Public Delegate Sub RuntimeOpSourceChangedEventHandler(ByVal ScriptOp As RUNTIMESCRIPTOPRow)
End Class
