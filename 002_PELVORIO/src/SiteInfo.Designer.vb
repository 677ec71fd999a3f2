Option Strict Off
Option Explicit On

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("SiteInfo"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Public Class SiteInfo
    Inherits Global.System.Data.DataSet
    
    Private tableAPPSETTINGS As APPSETTINGSDataTable
    
    Private tableTBSITE As TBSITEDataTable
    
    Private relationFK_TBSITE_APPSETTINGS As Global.System.Data.DataRelation
    
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema

    Private Const APPSETTING_CAPACITY As String = "Key_2"
    Private Const APPSETTING_CAPACITY_LAYOUT As String = "Key_3"
    Private Const APPSETTING_CAPACITY_EXCEEDED As String = "Key_4"
    Private Const APPSETTING_CAPACITY_KEY_RETENTION As String = "Key_5"
    Private Const APPSETTING_RUNINFO_RETENTION As String = "Key_7"
    Private Const APPSETTING_LOCKED_FOR_UPDATE As String = "Key_8"
    Private Const APPSETTING_REVISION_NUMBER As String = "Key_9"
    Private Const APPSETTING_CAPACITY_SCRIPTGROUP As String = "Key_10"
    Private Const APPSETTING_STRONGPSW_REQUIRED As String = "Key_11"
    Private Const APPSETTING_USER_INTERFACE As String = "UIType"
    Private Const APPSETTING_INPUT_DEVICETYPES As String = "Input Device Types"
    Private Const APPSETTING_OUTPUT_DEVICETYPES As String = "Output Device Types"
    Private Const APPSETTING_TESTING As String = "Testing"
    Private Const APPSETTING_CLICKONCE As String = "Click Once"
    Private Const APPSETTING_ADPCUSTOMERID As String = "ADPCustomerID"
    Private Const APPSETTING_ISDIRTY As String = "IsDirty"
    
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
            If (Not (ds.Tables("APPSETTINGS")) Is Nothing) Then
                MyBase.Tables.Add(New APPSETTINGSDataTable(ds.Tables("APPSETTINGS")))
            End If
            If (Not (ds.Tables("TBSITE")) Is Nothing) Then
                MyBase.Tables.Add(New TBSITEDataTable(ds.Tables("TBSITE")))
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
    Public ReadOnly Property APPSETTINGS() As APPSETTINGSDataTable
        Get
            Return Me.tableAPPSETTINGS
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property TBSITE() As TBSITEDataTable
        Get
            Return Me.tableTBSITE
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
        Dim cln As SiteInfo = CType(MyBase.Clone,SiteInfo)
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
            If (Not (ds.Tables("APPSETTINGS")) Is Nothing) Then
                MyBase.Tables.Add(New APPSETTINGSDataTable(ds.Tables("APPSETTINGS")))
            End If
            If (Not (ds.Tables("TBSITE")) Is Nothing) Then
                MyBase.Tables.Add(New TBSITEDataTable(ds.Tables("TBSITE")))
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
        Me.tableAPPSETTINGS = CType(MyBase.Tables("APPSETTINGS"),APPSETTINGSDataTable)
        If (initTable = true) Then
            If (Not (Me.tableAPPSETTINGS) Is Nothing) Then
                Me.tableAPPSETTINGS.InitVars
            End If
        End If
        Me.tableTBSITE = CType(MyBase.Tables("TBSITE"),TBSITEDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTBSITE) Is Nothing) Then
                Me.tableTBSITE.InitVars
            End If
        End If
        Me.relationFK_TBSITE_APPSETTINGS = Me.Relations("FK_TBSITE_APPSETTINGS")
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Private Sub InitClass()
        Me.DataSetName = "SiteInfo"
        Me.Prefix = ""
        Me.Namespace = "TBSite.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableAPPSETTINGS = New APPSETTINGSDataTable()
        MyBase.Tables.Add(Me.tableAPPSETTINGS)
        Me.tableTBSITE = New TBSITEDataTable()
        MyBase.Tables.Add(Me.tableTBSITE)
        Dim fkc As Global.System.Data.ForeignKeyConstraint
        fkc = New Global.System.Data.ForeignKeyConstraint("FK_TBSITE_APPSETTINGS", New Global.System.Data.DataColumn() {Me.tableTBSITE.SITEIDColumn}, New Global.System.Data.DataColumn() {Me.tableAPPSETTINGS.SITEIDColumn})
        Me.tableAPPSETTINGS.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        Me.relationFK_TBSITE_APPSETTINGS = New Global.System.Data.DataRelation("FK_TBSITE_APPSETTINGS", New Global.System.Data.DataColumn() {Me.tableTBSITE.SITEIDColumn}, New Global.System.Data.DataColumn() {Me.tableAPPSETTINGS.SITEIDColumn}, false)
        Me.Relations.Add(Me.relationFK_TBSITE_APPSETTINGS)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Private Function ShouldSerializeAPPSETTINGS() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Private Function ShouldSerializeTBSITE() As Boolean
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
        Dim ds As SiteInfo = New SiteInfo()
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
    
    ''' <summary>
    '''   Returns the version of this typed dataset
    ''' </summary>
    Public Function Schema() As String
        Return Me.GetType.Assembly.GetName.Version.ToString
    End Function
    
    ''' <summary>
    '''   Notifies the change of a site 
    ''' </summary>
    Public Event Changed(ByVal TBSite As SiteInfo)

    Private Sub RowChanged(ByVal sender As Object, ByVal e As System.Data.DataRowChangeEventArgs)
        Select Case e.Action
            Case System.Data.DataRowAction.Add, System.Data.DataRowAction.Change, System.Data.DataRowAction.ChangeCurrentAndOriginal, System.Data.DataRowAction.ChangeOriginal, System.Data.DataRowAction.Delete
                RaiseEvent Changed(Me)
        End Select
    End Sub

    Public Sub WatchForChanges(ByVal Watch As Boolean)
        WatchHandlers(Me, Watch)
        If Not Me.TBLayout Is Nothing Then WatchHandlers(Me.TBLayout, Watch)
        If Not Me.TBMappings Is Nothing Then WatchHandlers(Me.TBMappings, Watch)
        If Not Me.TBScripts Is Nothing Then WatchHandlers(Me.TBScripts, Watch)
        If Not Me.TBUserTables Is Nothing Then WatchHandlers(Me.TBUserTables, Watch)
        If Not Me.TBFiles Is Nothing Then WatchHandlers(Me.TBFiles, Watch)
        If Not Me.TBCodeLib Is Nothing Then WatchHandlers(Me.TBCodeLib, Watch)
        If Not Me.TBReports Is Nothing Then WatchHandlers(Me.TBReports, Watch)
        If Not Me.TBTableData Is Nothing Then WatchHandlers(Me.TBTableData, Watch)
    End Sub

    Private Sub WatchHandlers(ByVal DS As DataSet, ByVal Watch As Boolean)
        For Each Table As System.Data.DataTable In DS.Tables
            If Watch Then
                AddHandler Table.RowChanged, AddressOf RowChanged
                AddHandler Table.RowDeleted, AddressOf RowChanged
            Else
                RemoveHandler Table.RowChanged, AddressOf RowChanged
                RemoveHandler Table.RowDeleted, AddressOf RowChanged
            End If
        Next
    End Sub


    Private m_oLayout As Layout

    Public ReadOnly Property TBLayout() As Layout
        Get
            Return m_oLayout
        End Get
    End Property

    Public Sub SetTBLayout(ByVal Data As Layout, Optional ByVal AssignSiteObject As Boolean = True)
        m_oLayout = Data
        If Data Is Nothing = False Then
            If AssignSiteObject Then
                m_oLayout.TBSite = Me
                If AllowNew() Then m_oLayout.EnableIDMaint()
                If RaiseEvents() Then m_oLayout.InitEventHandlers()
            End If
        End If
    End Sub

    Private m_oMappings As Mappings

    Public ReadOnly Property TBMappings() As Mappings
        Get
            Return m_oMappings
        End Get
    End Property

    Public Sub SetTBMappings(ByVal Data As Mappings)
        m_oMappings = Data
        If Data Is Nothing = False Then
            m_oMappings.TBSite = Me
            If AllowNew() Then m_oMappings.EnableIDMaint()
            If RaiseEvents() Then m_oMappings.InitEventHandlers()
        End If
    End Sub

    Private m_oRTScripts As RTScripts

    Public ReadOnly Property TBScripts() As RTScripts
        Get
            Return m_oRTScripts
        End Get
    End Property

    Public Sub SetTBScripts(ByVal Data As RTScripts)
        m_oRTScripts = Data
        If Data Is Nothing = False Then
            m_oRTScripts.TBSite = Me
            If AllowNew() Then m_oRTScripts.EnableIDMaint()
            If RaiseEvents() Then m_oRTScripts.InitEventHandlers()
        End If
    End Sub

    Private m_oUserTables As UserTables

    Public ReadOnly Property TBUserTables() As UserTables
        Get
            Return m_oUserTables
        End Get
    End Property

    Public Function TBUserTable(ByVal Name As String) As UserTables.TABLELAYOUTRow
        Return Me.TBUserTables.TABLELAYOUT.FindByName(Name)
    End Function

    Public Sub SetTBUserTables(ByVal Data As UserTables)
        m_oUserTables = Data
        If Data Is Nothing = False Then
            m_oUserTables.TBSite = Me
            If AllowNew() Then m_oUserTables.EnableIDMaint()
            If RaiseEvents() Then m_oUserTables.InitEventHandlers()
        End If
    End Sub

    Private m_oTblData As TableData

    Public ReadOnly Property TBTableData() As TableData
        Get
            Return m_oTblData
        End Get
    End Property

    Public Sub SetTBTableData(ByVal Data As TableData)
        m_oTblData = Data
        If Data Is Nothing = False Then
            m_oTblData.TBSite = Me
        End If
    End Sub

    Private m_oFiles As Files

    Public ReadOnly Property TBFiles() As Files
        Get
            Return m_oFiles
        End Get
    End Property

    Public Sub SetTBFiles(ByVal Data As Files)
        m_oFiles = Data
        If Data Is Nothing = False Then
            m_oFiles.TBSite = Me
            If AllowNew() Then m_oFiles.EnableIDMaint()
            If RaiseEvents() Then m_oFiles.InitEventHandlers()
        End If
    End Sub

    Private m_oRunInfo As RTInfo

    Public ReadOnly Property TBRunInfo() As RTInfo
        Get
            Return m_oRunInfo
        End Get
    End Property

    Public Sub SetTBRunInfo(ByVal Data As RTInfo)
        m_oRunInfo = Data
        If Data Is Nothing = False Then
            m_oRunInfo.TBSite = Me
            m_oRunInfo.EnableIDMaint()
            If RaiseEvents() Then m_oRunInfo.InitEventHandlers()
        End If
    End Sub

    Private m_oCodeLib As CodeLib

    Public ReadOnly Property TBCodeLib() As CodeLib
        Get
            Return m_oCodeLib
        End Get
    End Property

    Public Sub SetTBCodeLib(ByVal Data As CodeLib)
        m_oCodeLib = Data
        If Data Is Nothing = False Then
            m_oCodeLib.TBSite = Me
            If AllowNew() Then m_oCodeLib.EnableIDMaint()
            If RaiseEvents() Then m_oCodeLib.InitEventHandlers()
        End If
    End Sub

    Private m_oUpdate As TBUpdate

    Public ReadOnly Property TBUpdate() As TBUpdate
        Get
            Return m_oUpdate
        End Get
    End Property

    Public Sub SetTBUpdate(ByVal Data As TBUpdate)
        m_oUpdate = Data
        If Data Is Nothing = False Then
            m_oUpdate.TBSite = Me
            If AllowNew() Then m_oUpdate.EnableIDMaint()
            If RaiseEvents() Then m_oUpdate.InitEventHandlers()
        End If
    End Sub

    Private m_oUsers As TBUsers

    Public ReadOnly Property TBUsers() As TBUsers
        Get
            Return m_oUsers
        End Get
    End Property

    Public Sub SetTBUsers(ByVal Data As TBUsers)
        m_oUsers = Data
        If Data Is Nothing = False Then
            m_oUsers.TBSite = Me
            If m_bAllowNew Then m_oUsers.EnableIDMaint()
            If RaiseEvents() Then m_oUsers.InitEventHandlers()
        End If
    End Sub

    Private m_oRpts As Reports

    Public ReadOnly Property TBReports() As Reports
        Get
            Return m_oRpts
        End Get
    End Property

    Public Sub SetTBReports(ByVal Data As Reports)
        m_oRpts = Data
        If Data Is Nothing = False Then
            m_oRpts.TBSite = Me
            If m_bAllowNew Then m_oRpts.EnableIDMaint()
            If RaiseEvents() Then m_oRpts.InitEventHandlers()
        End If
    End Sub

    Private m_bAllowNew As Boolean = False

    Public Function AllowNew() As Boolean
        Return m_bAllowNew
    End Function

    Public Sub AllowObjectCreation()
        m_bAllowNew = True
        If Me.TBLayout Is Nothing = False Then Me.TBLayout.EnableIDMaint()
        If Me.TBMappings Is Nothing = False Then Me.TBMappings.EnableIDMaint()
        If Me.TBScripts Is Nothing = False Then Me.TBScripts.EnableIDMaint()
        If Me.TBUserTables Is Nothing = False Then Me.TBUserTables.EnableIDMaint()
        If Me.TBFiles Is Nothing = False Then Me.TBFiles.EnableIDMaint()
        If Me.TBRunInfo Is Nothing = False Then Me.TBRunInfo.EnableIDMaint()
        If Me.TBCodeLib Is Nothing = False Then Me.TBCodeLib.EnableIDMaint()
        If Me.TBUpdate Is Nothing = False Then Me.TBUpdate.EnableIDMaint()
        If Me.TBUsers Is Nothing = False Then Me.TBUsers.EnableIDMaint()
        If Me.TBReports Is Nothing = False Then Me.TBReports.EnableIDMaint()
    End Sub

    Public Sub DisallowObjectCreation()
        m_bAllowNew = False
        If Me.TBLayout Is Nothing = False Then Me.TBLayout.DisableIDMaint()
        If Me.TBMappings Is Nothing = False Then Me.TBMappings.DisableIDMaint()
        If Me.TBScripts Is Nothing = False Then Me.TBScripts.DisableIDMaint()
        If Me.TBUserTables Is Nothing = False Then Me.TBUserTables.DisableIDMaint()
        If Me.TBFiles Is Nothing = False Then Me.TBFiles.DisableIDMaint()
        If Me.TBRunInfo Is Nothing = False Then Me.TBRunInfo.DisableIDMaint()
        If Me.TBCodeLib Is Nothing = False Then Me.TBCodeLib.DisableIDMaint()
        If Me.TBUpdate Is Nothing = False Then Me.TBUpdate.DisableIDMaint()
        If Me.TBUsers Is Nothing = False Then Me.TBUsers.DisableIDMaint()
        If Me.TBReports Is Nothing = False Then Me.TBReports.DisableIDMaint()
    End Sub

    Private m_bRaiseEvents As Boolean = False

    Public Function RaiseEvents() As Boolean
        Return m_bRaiseEvents
    End Function

    Public Sub Deserialized()
        SiteInfo_Initialized(Me, New System.EventArgs())
    End Sub

    Public Sub AllowEventRaising()
        Me.m_bRaiseEvents = True
        InitEventHandlers()
        If Me.TBLayout Is Nothing = False Then Me.TBLayout.InitEventHandlers()
        If Me.TBMappings Is Nothing = False Then Me.TBMappings.InitEventHandlers()
        If Me.TBScripts Is Nothing = False Then Me.TBScripts.InitEventHandlers()
        If Me.TBUserTables Is Nothing = False Then Me.TBUserTables.InitEventHandlers()
        If Me.TBFiles Is Nothing = False Then Me.TBFiles.InitEventHandlers()
        If Me.TBRunInfo Is Nothing = False Then Me.TBRunInfo.InitEventHandlers()
        If Me.TBCodeLib Is Nothing = False Then Me.TBCodeLib.InitEventHandlers()
        If Me.TBReports Is Nothing = False Then Me.TBReports.InitEventHandlers()
    End Sub

    Public Sub EnableEventRaising()
        Me.m_bRaiseEvents = True
        EnableEventHandlers()
        If Me.TBLayout Is Nothing = False Then Me.TBLayout.EnableEventHandlers()
        If Me.TBMappings Is Nothing = False Then Me.TBMappings.EnableEventHandlers()
        If Me.TBScripts Is Nothing = False Then Me.TBScripts.EnableEventHandlers()
        If Me.TBUserTables Is Nothing = False Then Me.TBUserTables.EnableEventHandlers()
        If Me.TBFiles Is Nothing = False Then Me.TBFiles.EnableEventHandlers()
        If Me.TBRunInfo Is Nothing = False Then Me.TBRunInfo.EnableEventHandlers()
        If Me.TBCodeLib Is Nothing = False Then Me.TBCodeLib.EnableEventHandlers()
        If Me.TBReports Is Nothing = False Then Me.TBReports.EnableEventHandlers()
    End Sub

    Public Sub DisableEventRaising()
        Me.m_bRaiseEvents = False
        DisableEventHandlers()
        If Me.TBLayout Is Nothing = False Then Me.TBLayout.DisableEventHandlers()
        If Me.TBMappings Is Nothing = False Then Me.TBMappings.DisableEventHandlers()
        If Me.TBScripts Is Nothing = False Then Me.TBScripts.DisableEventHandlers()
        If Me.TBUserTables Is Nothing = False Then Me.TBUserTables.DisableEventHandlers()
        If Me.TBFiles Is Nothing = False Then Me.TBFiles.DisableEventHandlers()
        If Me.TBRunInfo Is Nothing = False Then Me.TBRunInfo.DisableEventHandlers()
        If Me.TBCodeLib Is Nothing = False Then Me.TBCodeLib.DisableEventHandlers()
        If Me.TBReports Is Nothing = False Then Me.TBReports.DisableEventHandlers()
    End Sub

    Public Function IsLoaded() As Boolean
        Return Me.TBSITE.Count > 0
    End Function

    Public Function SiteRow() As TBSITERow
        Return Me.TBSITE(0)
    End Function

    Public Function HasChanges() As Boolean
        If MyBase.HasChanges() OrElse
            (Not Me.TBUsers Is Nothing AndAlso Me.TBUsers.HasChanges()) OrElse
            (Not Me.TBFiles Is Nothing AndAlso Me.TBFiles.HasChanges()) OrElse
            (Not Me.TBLayout Is Nothing AndAlso Me.TBLayout.HasChanges()) OrElse
            (Not Me.TBMappings Is Nothing AndAlso Me.TBMappings.HasChanges()) OrElse
            (Not Me.TBRunInfo Is Nothing AndAlso Me.TBRunInfo.HasChanges()) OrElse
            (Not Me.TBScripts Is Nothing AndAlso Me.TBScripts.HasChanges()) OrElse
            (Not Me.TBCodeLib Is Nothing AndAlso Me.TBCodeLib.HasChanges()) OrElse
            (Not Me.TBReports Is Nothing AndAlso Me.TBReports.HasChanges()) Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    '''   Returns or sets if the site is locked for revision control updating
    ''' </summary>
    Public Property LockedForUpdate() As Boolean
        Get
            If Me.IsLoaded() Then Return Me.SiteRow().LockedForUpdate
            Return False
        End Get
        Set(ByVal value As Boolean)
            If Me.IsLoaded() Then Me.SiteRow().LockedForUpdate = value
        End Set
    End Property

#Region " IDMaint "

    Private m_bLockedForUpdate As Boolean = False
    Private m_Sequences(TBGlobals.TableIDs.idLastIndex) As Integer

    Friend Sub InitIDMaint()
        For TableID As TBGlobals.TableIDs = TBGlobals.TableIDs.idTBSITE To TBGlobals.TableIDs.idLastIndex
            m_Sequences(TableID) = 0
        Next
    End Sub

    Default Public Property IDSequence(ByVal TblID As TBGlobals.TableIDs) As Integer
        Get
            Return m_Sequences(TblID)
        End Get
        Set(ByVal value As Integer)
            m_Sequences(TblID) = value
        End Set
    End Property

    Public Sub SyncIDMaint(ByVal TBSite As SiteInfo)
        For TableID As TBGlobals.TableIDs = TBGlobals.TableIDs.idTBSITE To TBGlobals.TableIDs.idLastIndex
            Me.IDSequence(TableID) = TBSite.IDSequence(TableID)
        Next
    End Sub

    Public Property UpdateSequence() As Integer
        Get
            Return m_Sequences(TBGlobals.TableIDs.idUPDATE)
        End Get
        Set(ByVal value As Integer)
            m_Sequences(TBGlobals.TableIDs.idUPDATE) = value
        End Set
    End Property

    Public Sub StartTrackingAddLikeIDs()
        TBGlobals.StartTrackingAddLikeIDs()
    End Sub

    Public Sub StopTrackingAddLikeIDs()
        TBGlobals.StopTrackingAddLikeIDs()
    End Sub

    Public Function GetAddLikeObject(ByVal copyID As Decimal) As Object
        Return TBGlobals.GetAddLikeObject(Me.SiteRow().SITEID, copyID)
    End Function

    Public Sub ClearTrackingAddLikeIDs()
        TBGlobals.ClearTrackingAddLikeIDs(Me.SiteRow().SITEID)
    End Sub

#End Region

    ''' <summary>
    '''   Creates a site and its associated info in the appsettings table.
    ''' </summary>
    ''' <param name="SiteID">Site ID of the new site.</param>
    ''' <param name="Name">Name assigned to this site, or Nothing for default name.</param>
    ''' <returns>The row of the new site.</returns>
    ''' <remarks>
    '''   This function adds a TBSITERow to the calling TBSITEDataTable with the specified Site ID and Name and
    '''   fields initialized to default values (IDISEQ = 1, all other sequence fields = 0)
    ''' </remarks>
    Public Function CreateSite(
                ByVal SiteID As Integer,
                Optional ByVal Name As String = Nothing,
                Optional ByVal CreateDatasets As Boolean = False,
                Optional ByVal CustomerID As Integer = 0) As TBSITERow

        Dim Site As TBSITERow = TBSITE.NewTBSITERow

        With Site
            .SITEID = SiteID
            If Name Is Nothing = False Then
                .NAME = Name
            Else
                .NAME = ResStrings.strSite & CStr(SiteID)
            End If
            .IDISEQ = 1
            .CLIENTSEQ = 0
            .RUNSEQ = 0
            If CustomerID > 0 Then .CUSTOMERID = CustomerID
        End With
        TBSITE.AddTBSITERow(Site)
        If TBSITE.Count = 1 Then
            AllowObjectCreation()
        End If
        AllowEventRaising()

        'Create the administrative users.

        Me.SetTBUsers(New TBUsers())
        Me.TBUsers.SetCurrentUser(Me.TBUsers.TBUSER.AddUser(Me.SiteRow(), My.Resources.strSUPERUSER, My.Resources.strSUPERPSW, String.Empty, False, True))
        Me.TBUsers.TBUSER.AddUser(Me.SiteRow(), My.Resources.strIDI, My.Resources.strIDIPSW, String.Empty, False, True)
        Me.TBUsers.TBUSER.AddUser(Me.SiteRow(), My.Resources.strRUNTIME, My.Resources.strRUNTIMEPSW, String.Empty, False, True)
        Me.LockedForUpdate = False
        If CreateDatasets Then
            Me.SetTBCodeLib(New CodeLib)
            Me.SetTBFiles(New Files)
            Me.SetTBLayout(New Layout, True)
            Me.SetTBMappings(New Mappings)
            Me.SetTBScripts(New RTScripts())
            Me.SetTBUserTables(New UserTables())
            Me.SetTBReports(New Reports)
        End If
        Return Site
    End Function


    Public Sub ChangeSite(ByVal ID As Integer)

        Try
            TBSITE.SITEIDColumn.ReadOnly = False

            SiteRow().SITEID = ID

            TBSITE.SITEIDColumn.ReadOnly = True

            TBGlobals.ChangeSiteID(Me.TBCodeLib, ID)
            TBGlobals.ChangeSiteID(Me.TBFiles, ID)
            TBGlobals.ChangeSiteID(Me.TBLayout, ID)
            TBGlobals.ChangeSiteID(Me.TBMappings, ID)
            TBGlobals.ChangeSiteID(Me.TBScripts, ID)
            TBGlobals.ChangeSiteID(Me.TBUserTables, ID)
            TBGlobals.ChangeSiteID(Me.TBTableData, ID)
            TBGlobals.ChangeSiteID(Me.TBRunInfo, ID)
            TBGlobals.ChangeSiteID(Me.TBReports, ID)
        Catch Ex As Exception
            Throw Ex
        End Try
    End Sub


    Public Function Duplicate(
                ByVal SiteID As Integer,
                Optional ByVal Name As String = Nothing,
                Optional ByVal IncludeRunInfo As Boolean = False,
                Optional ByVal IncludeUsers As Boolean = False) As SiteInfo

        'Create a new SiteInfo object from this one.

        Try
            Dim DupSite As New SiteInfo

            DupSite.CreateSite(SiteID, Name, False, 0)

            'If this table has new sites, the original object was loaded without a connection and this object may
            'have no table for the Site ID.

            Dim IsFreshSite As Boolean = Me.SiteRow().SITEID = SiteID
            
            DupSite.DisallowObjectCreation()
            DupSite.DisableEventRaising()

            'Now duplicate datasets.

            If Not Me.TBCodeLib Is Nothing Then DupSite.SetTBCodeLib(CType(Me.TBCodeLib.Copy, CodeLib))
            If Not Me.TBFiles Is Nothing Then DupSite.SetTBFiles(CType(Me.TBFiles.Copy, Files))
            If Not Me.TBLayout Is Nothing Then DupSite.SetTBLayout(CType(Me.TBLayout.Copy, Layout), True)
            If Not Me.TBMappings Is Nothing Then DupSite.SetTBMappings(CType(Me.TBMappings.Copy, Mappings))
            If Not Me.TBScripts Is Nothing Then DupSite.SetTBScripts(CType(Me.TBScripts.Copy, RTScripts))
            If Not Me.TBUserTables Is Nothing Then DupSite.SetTBUserTables(CType(Me.TBUserTables.Copy, UserTables))
            If Not Me.TBTableData Is Nothing Then DupSite.SetTBTableData(CType(Me.TBTableData.Copy, TableData))
            If Not Me.TBReports Is Nothing Then DupSite.SetTBReports(CType(Me.TBReports.Copy, Reports))
            If IncludeRunInfo Then
                If Not Me.TBRunInfo Is Nothing Then DupSite.SetTBRunInfo(CType(Me.TBRunInfo.Copy, RTInfo))
            Else
                If Not Me.TBRunInfo Is Nothing Then DupSite.SetTBRunInfo(CType(Me.TBRunInfo.Clone, RTInfo))
            End If

            'Change all IDs in the copy.

            If Not IsFreshSite Then

                Me.StartTrackingAddLikeIDs()

                'Need to assign new IDs in script dataset so that cross-references will get updated correctly.

                For Each Group As RTScripts.RUNTIMESCRIPTGROUPRow In DupSite.TBScripts.ScriptGroups()
                    TBGlobals.SetAddLikeObject(Group.SITEID, Group.ID, Group)
                    For Each Script As RTScripts.RUNTIMESCRIPTRow In Group.Scripts(RTScripts.RUNTIMESCRIPTRow.RUNTIMESCRIPTSorts.None)
                        For Each Item As RTScripts.RUNTIMESCRIPTITEMRow In Script.ScriptItems(True, True)
                            For Each Op As RTScripts.RUNTIMESCRIPTOPRow In Item.Ops(True)
                                TBGlobals.SetAddLikeObject(Script.SITEID, Op.ID, Op)
                            Next
                        Next
                    Next
                Next

                'Find all tables for site and add to add-like objects table.

                For Each TBLayout As UserTables.TABLELAYOUTRow In DupSite.TBUserTables.AllTables()
                    TBGlobals.SetAddLikeObject(TBLayout.SITEID, TBLayout.ID, TBLayout)
                Next

                'Change site IDs for all objects in the copy.

                TBGlobals.ChangeSiteID(DupSite.TBCodeLib, SiteID)
                TBGlobals.ChangeSiteID(DupSite.TBFiles, SiteID)
                TBGlobals.ChangeSiteID(DupSite.TBLayout, SiteID)
                TBGlobals.ChangeSiteID(DupSite.TBMappings, SiteID)
                TBGlobals.ChangeSiteID(DupSite.TBScripts, SiteID)
                TBGlobals.ChangeSiteID(DupSite.TBUserTables, SiteID)
                TBGlobals.ChangeSiteID(DupSite.TBTableData, SiteID)
                TBGlobals.ChangeSiteID(DupSite.TBRunInfo, SiteID)
                TBGlobals.ChangeSiteID(DupSite.TBReports, SiteID)

                'Need to update references to Mapops that are in mapvalues.TextObject.

                For Each RTScript As RTScripts.RUNTIMESCRIPTRow In DupSite.TBScripts.Scripts()
                    For Each Item As RTScripts.RUNTIMESCRIPTITEMRow In RTScript.ScriptItems(True, False)
                        For Each MapOp As RTScripts.RUNTIMESCRIPTOPRow In Item.MapOps(True)
                            If MapOp.Properties Is Nothing = False Then
                                For Each MappingValue As RTScripts.RTVALUERow In MapOp.Properties.Values(4, False)
                                    If String.IsNullOrWhiteSpace(MappingValue.TextObject) = False Then
                                        Dim IDStrings As String() = MappingValue.TextObject.Split(ResStrings.strTextIDDelimiter.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
                                        Dim ArgStrings(IDStrings.GetUpperBound(0)) As Decimal
                                        For I As Integer = 0 To IDStrings.GetUpperBound(0)
                                            ArgStrings(I) = CDec(String.Format(ResStrings.strIDFormatString, Fix(CDec(IDStrings(I))), SiteID))
                                        Next
                                        MappingValue.TextObject = String.Join(ResStrings.strTextIDDelimiter, ArgStrings)
                                    End If
                                Next
                            End If
                        Next
                    Next
                Next
            Else

                'This is a new site in the set.  The new site needs the sequence numbers copied from the original.

                DupSite.SiteRow().IDISEQ = Me.SiteRow().IDISEQ
                DupSite.SiteRow().CLIENTSEQ = Me.SiteRow().CLIENTSEQ
                DupSite.SiteRow().RUNSEQ = Me.SiteRow().RUNSEQ
            End If

            DupSite.AllowObjectCreation()

            DupSite.SiteRow().Capacity = 0
            DupSite.SiteRow().CapacityExceededCount = 0
            If Not (Me.SiteRow().CapacityLayout Is Nothing) AndAlso Me.SiteRow().CapacityLayout.Keys.Count > 0 Then
                DupSite.SiteRow().CapacityLayout = DupSite.TBLayout.FindDataLayout(Me.SiteRow().CapacityLayout.NAME)
            End If
            If Me.SiteRow().CapacityKeyRetentionDays > 0 Then
                DupSite.SiteRow().CapacityKeyRetentionDays = Me.SiteRow().CapacityKeyRetentionDays
            End If
            If Not (Me.SiteRow().CapacityScriptGroup Is Nothing) Then
                DupSite.SiteRow().CapacityScriptGroup = DupSite.TBScripts.RUNTIMESCRIPTGROUP.FindByName(Me.SiteRow().CapacityScriptGroup.NAME)
            End If
            If Me.SiteRow().RunInfoRetention > 0 Then
                DupSite.SiteRow().RunInfoRetention = Me.SiteRow().RunInfoRetention
            End If
            DupSite.DisallowObjectCreation()

            If IncludeUsers Then
                For Each User As TBUsers.TBUSERRow In Me.TBUsers.TBUSER
                    If Not User.ID = TBGlobals.SuperUserID(User.SITEID) AndAlso
                        Not User.ID = TBGlobals.SELVOLINUserID(User.SITEID) AndAlso
                        Not User.ID = TBGlobals.RuntimeUserID(User.SITEID) Then
                        Dim NewUser As TBUsers.TBUSERRow = DupSite.TBUsers.TBUSER.AddTBUSERRow(SiteID, CDec(String.Format(ResStrings.strIDFormatString, Fix(User.ID), SiteID)), User.NAME, User.USERNAME, User.GetPassword, User.INTEGRATED, User.ADMIN, User.DISABLED)
                        NewUser.SetPassword(NewUser.PASSWORD)

                        'Copy existing rights to the new object.

                        For Each Restriction As TBUsers.RESTRICTRow In User.Restrictions()
                            If Restriction.OBJID <> 0 Then
                                NewUser.Restrict(Restriction.RESTYPE, Restriction.OBJID)
                            Else
                                NewUser.Restrict(Restriction.RESTYPE, 0)
                            End If
                        Next
                    End If
                Next
            End If

            'Add new Objects.

            Me.StopTrackingAddLikeIDs()

            'Change the datasets to the added state.

            TBGlobals.ChangeStateToAdded(DupSite.TBCodeLib)
            TBGlobals.ChangeStateToAdded(DupSite.TBFiles)
            TBGlobals.ChangeStateToAdded(DupSite.TBLayout)
            TBGlobals.ChangeStateToAdded(DupSite.TBMappings)
            TBGlobals.ChangeStateToAdded(DupSite.TBScripts)
            TBGlobals.ChangeStateToAdded(DupSite.TBUserTables)
            TBGlobals.ChangeStateToAdded(DupSite.TBTableData)
            TBGlobals.ChangeStateToAdded(DupSite.TBRunInfo)
            TBGlobals.ChangeStateToAdded(DupSite.TBReports)

            DupSite.AllowObjectCreation()

            DupSite.AllowEventRaising()
            Return DupSite
        Catch Ex As Exception
            Throw Ex
        End Try
    End Function

    Private Sub SiteInfo_Initialized(sender As Object, e As EventArgs) Handles Me.Initialized
        InitIDMaint()
        Me.APPSETTINGS.EnableIDMaint()
    End Sub

    Friend Sub InitEventHandlers()
        EnableEventHandlers()
    End Sub

    Friend Sub EnableEventHandlers()
        Me.TBSITE.EnableEventHandlers()
        Me.APPSETTINGS.EnableEventHandlers()
    End Sub

    Friend Sub DisableEventHandlers()
        Me.TBSITE.DisableEventHandlers()
        Me.APPSETTINGS.DisableEventHandlers()
    End Sub

#Region " Typed DataTables "

    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>
    Public Class APPSETTINGSDataTable
        Inherits Global.System.Data.TypedTableBase(Of APPSETTINGSRow)

        Private columnSITEID As Global.System.Data.DataColumn

        Private columnID As Global.System.Data.DataColumn

        Private columnAPP As Global.System.Data.DataColumn

        Private columnKEY As Global.System.Data.DataColumn

        Private columnVALUE As Global.System.Data.DataColumn

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Sub New()
            MyBase.New
            Me.TableName = "APPSETTINGS"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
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

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public ReadOnly Property SITEIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSITEID
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public ReadOnly Property IDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public ReadOnly Property APPColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAPP
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public ReadOnly Property KEYColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnKEY
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public ReadOnly Property VALUEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVALUE
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),
         Global.System.ComponentModel.Browsable(false)>
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Default ReadOnly Property Item(ByVal index As Integer) As APPSETTINGSRow
            Get
                Return CType(Me.Rows(index), APPSETTINGSRow)
            End Get
        End Property

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Event APPSETTINGSRowChanging As APPSETTINGSRowChangeEventHandler

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Event APPSETTINGSRowChanged As APPSETTINGSRowChangeEventHandler

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Event APPSETTINGSRowDeleting As APPSETTINGSRowChangeEventHandler

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Event APPSETTINGSRowDeleted As APPSETTINGSRowChangeEventHandler

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Overloads Sub AddAPPSETTINGSRow(ByVal row As APPSETTINGSRow)
            Me.Rows.Add(row)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Overloads Function AddAPPSETTINGSRow(ByVal parentTBSITERowByFK_TBSITE_APPSETTINGS As TBSITERow, ByVal ID As Decimal, ByVal APP As Integer, ByVal KEY As String, ByVal VALUE As String) As APPSETTINGSRow
            Dim rowAPPSETTINGSRow As APPSETTINGSRow = CType(Me.NewRow, APPSETTINGSRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, ID, APP, KEY, VALUE}
            If (Not (parentTBSITERowByFK_TBSITE_APPSETTINGS) Is Nothing) Then
                columnValuesArray(0) = parentTBSITERowByFK_TBSITE_APPSETTINGS(0)
            End If
            rowAPPSETTINGSRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowAPPSETTINGSRow)
            Return rowAPPSETTINGSRow
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Function FindByID(ByVal ID As Decimal) As APPSETTINGSRow
            Return CType(Me.Rows.Find(New Object() {ID}), APPSETTINGSRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As APPSETTINGSDataTable = CType(MyBase.Clone, APPSETTINGSDataTable)
            cln.InitVars
            Return cln
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New APPSETTINGSDataTable
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Friend Sub InitVars()
            Me.columnSITEID = MyBase.Columns("SITEID")
            Me.columnID = MyBase.Columns("ID")
            Me.columnAPP = MyBase.Columns("APP")
            Me.columnKEY = MyBase.Columns("KEY")
            Me.columnVALUE = MyBase.Columns("VALUE")
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Private Sub InitClass()
            Me.columnSITEID = New Global.System.Data.DataColumn("SITEID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSITEID)
            Me.columnID = New Global.System.Data.DataColumn("ID", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID)
            Me.columnAPP = New Global.System.Data.DataColumn("APP", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAPP)
            Me.columnKEY = New Global.System.Data.DataColumn("KEY", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKEY)
            Me.columnVALUE = New Global.System.Data.DataColumn("VALUE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVALUE)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("PK_APPSETTINGS", New Global.System.Data.DataColumn() {Me.columnID}, true))
            Me.columnSITEID.AllowDBNull = false
            Me.columnID.AllowDBNull = false
            Me.columnID.ReadOnly = true
            Me.columnID.Unique = true
            Me.columnAPP.AllowDBNull = false
            Me.columnKEY.AllowDBNull = false
            Me.columnKEY.MaxLength = 255
            Me.columnVALUE.MaxLength = 1073741823
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Function NewAPPSETTINGSRow() As APPSETTINGSRow
            Return CType(Me.NewRow, APPSETTINGSRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New APPSETTINGSRow(builder)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(APPSETTINGSRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.APPSETTINGSRowChangedEvent) Is Nothing) Then
                RaiseEvent APPSETTINGSRowChanged(Me, New APPSETTINGSRowChangeEvent(CType(e.Row, APPSETTINGSRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.APPSETTINGSRowChangingEvent) Is Nothing) Then
                RaiseEvent APPSETTINGSRowChanging(Me, New APPSETTINGSRowChangeEvent(CType(e.Row, APPSETTINGSRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.APPSETTINGSRowDeletedEvent) Is Nothing) Then
                RaiseEvent APPSETTINGSRowDeleted(Me, New APPSETTINGSRowChangeEvent(CType(e.Row, APPSETTINGSRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.APPSETTINGSRowDeletingEvent) Is Nothing) Then
                RaiseEvent APPSETTINGSRowDeleting(Me, New APPSETTINGSRowChangeEvent(CType(e.Row, APPSETTINGSRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Sub RemoveAPPSETTINGSRow(ByVal row As APPSETTINGSRow)
            Me.Rows.Remove(row)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As SiteInfo = New SiteInfo()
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
            attribute2.FixedValue = "APPSETTINGSDataTable"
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
                        schema = CType(schemas.Current, Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0

                            Do While ((s1.Position <> s1.Length) _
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

        Public Function GetSettingRow(ByVal UserInterface As TBGlobals.UserInterfaceTypes, ByVal Key As String) As APPSETTINGSRow
            Dim TBSite As SiteInfo = CType(Me.DataSet, SiteInfo)
            Dim Settings As APPSETTINGSRow() = CType(Me.Select(String.Format(ResStrings.strSettingLookupFormat, TBSite.SiteRow().SITEID, CInt(UserInterface), Key)), APPSETTINGSRow())
            If Settings.Length > 0 Then
                Return Settings(0)
            Else
                Return Nothing
            End If
        End Function

        Public Property AuthorizedDeviceTypes(ByVal Direction As TBGlobals.DevTypeDirection, ByVal UserInterface As TBGlobals.UserInterfaceTypes) As TBGlobals.DevTypes()
            Get
                Dim DevTypes As New Queue(Of TBGlobals.DevTypes)
                Dim Key As String = CStr(IIf(Direction = TBGlobals.DevTypeDirection.Input, APPSETTING_INPUT_DEVICETYPES, APPSETTING_OUTPUT_DEVICETYPES))
                Dim Setting As APPSETTINGSRow = GetSettingRow(UserInterface, Key)
                If Not Setting Is Nothing Then
                    For Each DevType As String In Setting.Setting.Split(New Char() {","c})
                        DevTypes.Enqueue(CType(CInt(DevType), TBGlobals.DevTypes))
                    Next
                Else
                    For DevType As TBGlobals.DevTypes = TBGlobals.DevTypes.BinaryFile To CType(8, TBGlobals.DevTypes)
                        DevTypes.Enqueue(DevType)
                    Next
                End If
                Return DevTypes.ToArray
            End Get
            Set(ByVal value As TBGlobals.DevTypes())
                Dim TBSite As SiteInfo = CType(Me.DataSet, SiteInfo)
                Dim Key As String = CStr(IIf(Direction = TBGlobals.DevTypeDirection.Input, APPSETTING_INPUT_DEVICETYPES, APPSETTING_OUTPUT_DEVICETYPES))
                Dim Setting As APPSETTINGSRow = GetSettingRow(UserInterface, Key)
                If value Is Nothing OrElse value.Length = 0 Then
                    If Not Setting Is Nothing Then Setting.Delete()
                Else
                    If Setting Is Nothing Then
                        Setting = AddAPPSETTINGSRow(TBSite.SiteRow(), 0, CInt(UserInterface), Key, String.Empty)
                    End If
                    Dim Types As String = String.Empty
                    For Each DevType As TBGlobals.DevTypes In value
                        If Types <> String.Empty Then Types &= ResStrings.strDeviceTypeSeparator
                        Types &= CInt(DevType).ToString
                    Next
                    Setting.Setting = Types
                End If
            End Set
        End Property

        Private Sub APPSETTINGSDataTable_IDMaint(ByVal sender As Object, ByVal e As APPSETTINGSRowChangeEvent)
            If e.Row.Table.Columns("ID") Is IDColumn AndAlso e.Row.RowState <> System.Data.DataRowState.Deleted AndAlso e.Action = System.Data.DataRowAction.Add AndAlso e.Row.ID = 0 Then
                IDColumn.ReadOnly = False
                Dim TBSite As SiteInfo = CType(Me.DataSet, SiteInfo)
                TBGlobals.SetID(CType(Me.DataSet, SiteInfo).SiteRow(), e.Row, TBSite.IDSequence(TBGlobals.TableIDs.idAPPSETTINGS))
                TBSite.IDSequence(TBGlobals.TableIDs.idAPPSETTINGS) += 1
                IDColumn.ReadOnly = True
            End If
        End Sub

        Friend Sub EnableEventHandlers()
        End Sub

        Friend Sub DisableEventHandlers()
        End Sub

        Friend Sub EnableIDMaint()
            AddHandler Me.APPSETTINGSRowChanged, AddressOf APPSETTINGSDataTable_IDMaint
        End Sub

        Friend Sub DisableIDMaint()
            RemoveHandler Me.APPSETTINGSRowChanged, AddressOf APPSETTINGSDataTable_IDMaint
        End Sub
    End Class

    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Public Class APPSETTINGSRow
        Inherits Global.System.Data.DataRow

        Private tableAPPSETTINGS As APPSETTINGSDataTable

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
        Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableAPPSETTINGS = CType(Me.Table, APPSETTINGSDataTable)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Property SITEID() As Integer
            Get
                Return CType(Me(Me.tableAPPSETTINGS.SITEIDColumn), Integer)
            End Get
            Set
                Me(Me.tableAPPSETTINGS.SITEIDColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Property ID() As Decimal
            Get
                Return CType(Me(Me.tableAPPSETTINGS.IDColumn), Decimal)
            End Get
            Set
                Me(Me.tableAPPSETTINGS.IDColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Property APP() As Integer
            Get
                Return CType(Me(Me.tableAPPSETTINGS.APPColumn), Integer)
            End Get
            Set
                Me(Me.tableAPPSETTINGS.APPColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Property KEY() As String
            Get
                Return CType(Me(Me.tableAPPSETTINGS.KEYColumn), String)
            End Get
            Set
                Me(Me.tableAPPSETTINGS.KEYColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Property VALUE() As String
            Get
                Try
                    Return CType(Me(Me.tableAPPSETTINGS.VALUEColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(ResStrings.strStrongTypingException, e)
                End Try
            End Get
            Set
                Me(Me.tableAPPSETTINGS.VALUEColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Property TBSITERow() As TBSITERow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("FK_TBSITE_APPSETTINGS")), TBSITERow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("FK_TBSITE_APPSETTINGS"))
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Function IsVALUENull() As Boolean
            Return Me.IsNull(Me.tableAPPSETTINGS.VALUEColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Sub SetVALUENull()
            Me(Me.tableAPPSETTINGS.VALUEColumn) = Global.System.Convert.DBNull
        End Sub

        Public Property UserInterface() As TBGlobals.UserInterfaceTypes
            Get
                Return CType(Me.APP, TBGlobals.UserInterfaceTypes)
            End Get
            Set(ByVal value As TBGlobals.UserInterfaceTypes)
                Me.APP = CInt(value)
            End Set
        End Property

        Public Property Setting() As String
            Get
                Return TBGlobals.Decrypt(Me.SITEID, Me.ID, Me.VALUE)
            End Get
            Set(ByVal value As String)
                Me.VALUE = TBGlobals.Encrypt(Me.SITEID, Me.ID, value)
            End Set
        End Property

    End Class

    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>
    Public Class TBSITEDataTable
        Inherits Global.System.Data.TypedTableBase(Of TBSITERow)

        Private columnSITEID As Global.System.Data.DataColumn

        Private columnNAME As Global.System.Data.DataColumn

        Private columnIDISEQ As Global.System.Data.DataColumn

        Private columnCLIENTSEQ As Global.System.Data.DataColumn

        Private columnRUNSEQ As Global.System.Data.DataColumn

        Private columnCUSTOMERID As Global.System.Data.DataColumn

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Sub New()
            MyBase.New
            Me.TableName = "TBSITE"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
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

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public ReadOnly Property SITEIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSITEID
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public ReadOnly Property NAMEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNAME
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public ReadOnly Property IDISEQColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDISEQ
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public ReadOnly Property CLIENTSEQColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCLIENTSEQ
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public ReadOnly Property RUNSEQColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRUNSEQ
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public ReadOnly Property CUSTOMERIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCUSTOMERID
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),
         Global.System.ComponentModel.Browsable(false)>
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Default ReadOnly Property Item(ByVal index As Integer) As TBSITERow
            Get
                Return CType(Me.Rows(index), TBSITERow)
            End Get
        End Property

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Event TBSITERowChanging As TBSITERowChangeEventHandler

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Event TBSITERowChanged As TBSITERowChangeEventHandler

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Event TBSITERowDeleting As TBSITERowChangeEventHandler

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Event TBSITERowDeleted As TBSITERowChangeEventHandler

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Overloads Sub AddTBSITERow(ByVal row As TBSITERow)
            Me.Rows.Add(row)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Overloads Function AddTBSITERow(ByVal SITEID As Integer, ByVal NAME As String, ByVal IDISEQ As Integer, ByVal CLIENTSEQ As Integer, ByVal RUNSEQ As Integer, ByVal CUSTOMERID As Integer) As TBSITERow
            Dim rowTBSITERow As TBSITERow = CType(Me.NewRow, TBSITERow)
            Dim columnValuesArray() As Object = New Object() {SITEID, NAME, IDISEQ, CLIENTSEQ, RUNSEQ, CUSTOMERID}
            rowTBSITERow.ItemArray = columnValuesArray
            Me.Rows.Add(rowTBSITERow)
            Return rowTBSITERow
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Function FindBySITEID(ByVal SITEID As Integer) As TBSITERow
            Return CType(Me.Rows.Find(New Object() {SITEID}), TBSITERow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As TBSITEDataTable = CType(MyBase.Clone, TBSITEDataTable)
            cln.InitVars
            Return cln
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New TBSITEDataTable
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Friend Sub InitVars()
            Me.columnSITEID = MyBase.Columns("SITEID")
            Me.columnNAME = MyBase.Columns("NAME")
            Me.columnIDISEQ = MyBase.Columns("IDISEQ")
            Me.columnCLIENTSEQ = MyBase.Columns("CLIENTSEQ")
            Me.columnRUNSEQ = MyBase.Columns("RUNSEQ")
            Me.columnCUSTOMERID = MyBase.Columns("CUSTOMERID")
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Private Sub InitClass()
            Me.columnSITEID = New Global.System.Data.DataColumn("SITEID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSITEID)
            Me.columnNAME = New Global.System.Data.DataColumn("NAME", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNAME)
            Me.columnIDISEQ = New Global.System.Data.DataColumn("IDISEQ", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDISEQ)
            Me.columnCLIENTSEQ = New Global.System.Data.DataColumn("CLIENTSEQ", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCLIENTSEQ)
            Me.columnRUNSEQ = New Global.System.Data.DataColumn("RUNSEQ", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRUNSEQ)
            Me.columnCUSTOMERID = New Global.System.Data.DataColumn("CUSTOMERID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCUSTOMERID)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("PK_APPSETTINGS", New Global.System.Data.DataColumn() {Me.columnSITEID}, true))
            Me.columnSITEID.AllowDBNull = false
            Me.columnSITEID.Unique = true
            Me.columnNAME.AllowDBNull = false
            Me.columnNAME.MaxLength = 255
            Me.columnIDISEQ.AllowDBNull = false
            Me.columnCLIENTSEQ.AllowDBNull = false
            Me.columnRUNSEQ.AllowDBNull = false
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Function NewTBSITERow() As TBSITERow
            Return CType(Me.NewRow, TBSITERow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New TBSITERow(builder)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(TBSITERow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.TBSITERowChangedEvent) Is Nothing) Then
                RaiseEvent TBSITERowChanged(Me, New TBSITERowChangeEvent(CType(e.Row, TBSITERow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.TBSITERowChangingEvent) Is Nothing) Then
                RaiseEvent TBSITERowChanging(Me, New TBSITERowChangeEvent(CType(e.Row, TBSITERow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.TBSITERowDeletedEvent) Is Nothing) Then
                RaiseEvent TBSITERowDeleted(Me, New TBSITERowChangeEvent(CType(e.Row, TBSITERow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.TBSITERowDeletingEvent) Is Nothing) Then
                RaiseEvent TBSITERowDeleting(Me, New TBSITERowChangeEvent(CType(e.Row, TBSITERow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Sub RemoveTBSITERow(ByVal row As TBSITERow)
            Me.Rows.Remove(row)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As SiteInfo = New SiteInfo()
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
            attribute2.FixedValue = "TBSITEDataTable"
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
                        schema = CType(schemas.Current, Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0

                            Do While ((s1.Position <> s1.Length) _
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

        Friend Sub EnableEventHandlers()
        End Sub

        Friend Sub DisableEventHandlers()
        End Sub
    End Class

    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Public Class TBSITERow
        Inherits Global.System.Data.DataRow

        Private tableTBSITE As TBSITEDataTable

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableTBSITE = CType(Me.Table, TBSITEDataTable)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Property SITEID() As Integer
            Get
                Return CType(Me(Me.tableTBSITE.SITEIDColumn), Integer)
            End Get
            Set
                Me(Me.tableTBSITE.SITEIDColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Property NAME() As String
            Get
                Return CType(Me(Me.tableTBSITE.NAMEColumn), String)
            End Get
            Set
                Me(Me.tableTBSITE.NAMEColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Property IDISEQ() As Integer
            Get
                Return CType(Me(Me.tableTBSITE.IDISEQColumn), Integer)
            End Get
            Set
                Me(Me.tableTBSITE.IDISEQColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Property CLIENTSEQ() As Integer
            Get
                Return CType(Me(Me.tableTBSITE.CLIENTSEQColumn), Integer)
            End Get
            Set
                Me(Me.tableTBSITE.CLIENTSEQColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Property RUNSEQ() As Integer
            Get
                Return CType(Me(Me.tableTBSITE.RUNSEQColumn), Integer)
            End Get
            Set
                Me(Me.tableTBSITE.RUNSEQColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Property CUSTOMERID() As Integer
            Get
                Try
                    Return CType(Me(Me.tableTBSITE.CUSTOMERIDColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(ResStrings.strStrongTypingException1, e)
                End Try
            End Get
            Set
                Me(Me.tableTBSITE.CUSTOMERIDColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Function IsCUSTOMERIDNull() As Boolean
            Return Me.IsNull(Me.tableTBSITE.CUSTOMERIDColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Sub SetCUSTOMERIDNull()
            Me(Me.tableTBSITE.CUSTOMERIDColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Function GetAPPSETTINGSRows() As APPSETTINGSRow()
            If (Me.Table.ChildRelations("FK_TBSITE_APPSETTINGS") Is Nothing) Then
                Return New APPSETTINGSRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("FK_TBSITE_APPSETTINGS")), APPSETTINGSRow())
            End If
        End Function

        Public Function TBSite() As SiteInfo
            Return CType(Me.Table.DataSet, SiteInfo)
        End Function

        Public Function MyUpdates() As TBUpdate.UPDATEINFORow()
            If Not TBSite().TBUpdate Is Nothing Then
                Return CType(TBSite().TBUpdate.UPDATEINFO.Select(String.Format(ResStrings.strUpdateLookupFormat, Me.SITEID),
                        ResStrings.strLastUpdateSort, System.Data.DataViewRowState.CurrentRows), TBUpdate.UPDATEINFORow())
            Else
                Return New TBUpdate.UPDATEINFORow() {}
            End If
        End Function

        Public Property Capacity() As Integer
            Get
                Dim Setting As SiteInfo.APPSETTINGSRow = CType(Me.Table.DataSet, SiteInfo).APPSETTINGS().GetSettingRow(TBGlobals.UserInterfaceTypes.Unknown, APPSETTING_CAPACITY)
                If Not (Setting Is Nothing) AndAlso IsNumeric(Setting.Setting) Then
                    Return CType(Setting.Setting, Integer)
                Else : Return 0
                End If
            End Get
            Set(ByVal Count As Integer)
                Dim TBSite As SiteInfo = CType(Me.Table.DataSet, SiteInfo)
                Dim Setting As SiteInfo.APPSETTINGSRow = TBSite.APPSETTINGS.GetSettingRow(TBGlobals.UserInterfaceTypes.Unknown, APPSETTING_CAPACITY)
                If Setting Is Nothing Then
                    Setting = TBSite.APPSETTINGS.AddAPPSETTINGSRow(Me, 0, 0, APPSETTING_CAPACITY, String.Empty)
                End If
                Setting.Setting = Count.ToString
                CapacityExceededCount = 0
                If Not CapacityLayout Is Nothing Then CapacityLayout.ResetSource()
            End Set
        End Property

        Public Property CapacityLayout() As Layout.DATALAYOUTRow
            Get
                Dim TBSite As SiteInfo = CType(Me.Table.DataSet, SiteInfo)
                Dim Setting As SiteInfo.APPSETTINGSRow = TBSite.APPSETTINGS.GetSettingRow(TBGlobals.UserInterfaceTypes.Unknown, APPSETTING_CAPACITY_LAYOUT)
                If Not Setting Is Nothing AndAlso IsNumeric(Setting.Setting) AndAlso Not TBSite.TBLayout Is Nothing Then
                    Return TBSite.TBLayout.DATALAYOUT.FindByID(CDec(Setting.Setting))
                Else : Return Nothing
                End If
            End Get
            Set(ByVal Layout As Layout.DATALAYOUTRow)
                Dim TBSite As SiteInfo = CType(Me.Table.DataSet, SiteInfo)
                Dim Setting As SiteInfo.APPSETTINGSRow = TBSite.APPSETTINGS.GetSettingRow(TBGlobals.UserInterfaceTypes.Unknown, APPSETTING_CAPACITY_LAYOUT)
                If Setting Is Nothing Then
                    Setting = TBSite.APPSETTINGS.AddAPPSETTINGSRow(Me, 0, 0, APPSETTING_CAPACITY_LAYOUT, String.Empty)
                End If
                Dim CapLayout As Layout.DATALAYOUTRow = Me.CapacityLayout
                If Not TBSite.TBUserTables Is Nothing AndAlso Not TBSite.TBUserTables.MasterData() Is Nothing Then TBSite.TBUserTables.MasterData().Delete()
                If Not CapLayout Is Nothing Then CapLayout.ResetSource()
                If Layout Is Nothing Then
                    Setting.Setting = String.Empty
                Else
                    If Layout.Keys.Count = 0 Then Throw New System.Exception(ResStrings.strLayoutMustHavePrimaryKey)
                    Setting.Setting = Layout.ID.ToString
                    Me.BuildMasterTable()
                End If
                CapacityExceededCount = 0
            End Set
        End Property

        Friend Sub BuildMasterTable()
            Dim RowCnt As Integer
            Dim FieldLen As Integer
            Dim MaxLen As Integer = 0
            'Determine length of master data row in characters.  The step below figures out the length with no allowance for ANSI code pages.  We should
            'be safe in making that assumption since everything will be stored in UNICODE and will require 2 bytes per character in SQLServer

            Dim PrimTable As UserTables.TABLELAYOUTRow = TBSite.TBUserTables.MasterData()
            If Not PrimTable Is Nothing Then PrimTable.Delete()
            For Each fields As Layout.FIELDRow() In Me.CapacityLayout.Keys
                RowCnt = 0
                For Each field As Layout.FIELDRow In fields
                    Select Case field.TypeOfData
                        Case TBGlobals.DataTypes.Boolean
                            FieldLen = 1

                        Case TBGlobals.DataTypes.Date, TBGlobals.DataTypes.TimeSpan
                            FieldLen = 19
                        Case TBGlobals.DataTypes.Decimal
                            FieldLen = 29
                        Case TBGlobals.DataTypes.Integer
                            FieldLen = 10
                        Case TBGlobals.DataTypes.String
                            FieldLen = field.Length
                        Case Else
                            FieldLen = 0

                    End Select
                    RowCnt += FieldLen + 1

                Next

                If RowCnt > MaxLen Then MaxLen = RowCnt

            Next

            'Now, create the master table

            PrimTable = TBSite.TBUserTables.TABLELAYOUT.AddTableLayout(Me.SITEID, ResStrings.strMaster, 32, Nothing, 0)
            PrimTable.AddField(ResStrings.strCapnum, String.Empty, Nothing, String.Empty, TBGlobals.DataTypes.Date, 8, 0, True, 0)
            PrimTable.AddField(ResStrings.strFilter, String.Empty, Nothing, String.Empty, TBGlobals.DataTypes.String, MaxLen, 0, True, 0)
            Dim ds As New DataSet
            PrimTable.GenerateCode()
            PrimTable.GetData(ds)
            PrimTable.PutData(ds)
            CapacityLayout.ResetSource()
            CapacityExceededCount = 0

        End Sub

        Public Property CapacityKeyRetentionDays() As Integer
            Get
                Dim Setting As SiteInfo.APPSETTINGSRow = CType(Me.Table.DataSet, SiteInfo).APPSETTINGS().GetSettingRow(TBGlobals.UserInterfaceTypes.Unknown, APPSETTING_CAPACITY_KEY_RETENTION)
                If Not (Setting Is Nothing) AndAlso IsNumeric(Setting.Setting) Then
                    Return CInt(Setting.Setting)
                Else : Return 21
                End If
            End Get
            Set(ByVal Count As Integer)
                Dim TBSite As SiteInfo = CType(Me.Table.DataSet, SiteInfo)
                Dim Setting As SiteInfo.APPSETTINGSRow = TBSite.APPSETTINGS.GetSettingRow(TBGlobals.UserInterfaceTypes.Unknown, APPSETTING_CAPACITY_KEY_RETENTION)
                If Setting Is Nothing Then
                    Setting = TBSite.APPSETTINGS.AddAPPSETTINGSRow(Me, 0, 0, APPSETTING_CAPACITY_KEY_RETENTION, String.Empty)
                End If
                Setting.Setting = Count.ToString
                If Not CapacityLayout Is Nothing Then CapacityLayout.ResetSource()
            End Set
        End Property

        Public Property CapacityExceededCount() As Integer
            Get
                Dim Setting As SiteInfo.APPSETTINGSRow = CType(Me.Table.DataSet, SiteInfo).APPSETTINGS().GetSettingRow(TBGlobals.UserInterfaceTypes.Unknown, APPSETTING_CAPACITY_EXCEEDED)
                If Not (Setting Is Nothing) AndAlso IsNumeric(Setting.Setting) Then
                    Return CInt(Setting.Setting)
                Else : Return 100
                End If
            End Get
            Set(ByVal Count As Integer)
                Dim TBSite As SiteInfo = CType(Me.Table.DataSet, SiteInfo)
                Dim Setting As SiteInfo.APPSETTINGSRow = TBSite.APPSETTINGS.GetSettingRow(TBGlobals.UserInterfaceTypes.Unknown, APPSETTING_CAPACITY_EXCEEDED)
                If Setting Is Nothing Then
                    Setting = TBSite.APPSETTINGS.AddAPPSETTINGSRow(Me, 0, 0, APPSETTING_CAPACITY_EXCEEDED, String.Empty)
                End If
                Setting.Setting = Count.ToString

            End Set
        End Property

        Private Function CapacityInfo(ByVal Count As Integer) As Byte()
            Dim Values() As String = {ResStrings.strSourceNotDefinedException, ResStrings.strSourceNotDefinedException, ResStrings.strSourceNotDefinedException, ResStrings.strSourceNotDefinedException}
            If Not CapacityLayout Is Nothing Then Values(0) = CapacityLayout.ID.ToString

            Values(1) = Me.Capacity.ToString
            Values(2) = Me.CapacityKeyRetentionDays.ToString
            Values(3) = Count.ToString
            Return System.Text.Encoding.ASCII.GetBytes(String.Join(ResStrings.strCapacityInfoFormat, Values))
        End Function

        Public Function VerifyCapacity(ByVal Count As Integer) As Boolean
            If Me.CapacityLayout Is Nothing Then Throw New System.Exception(ResStrings.strCapacityLayoutError)
            If TBSite().TBUserTables.MasterData() Is Nothing Then Throw New System.Exception(ResStrings.strNoMasterTable)
            If TBSite().TBUserTables.MasterData().MyData() Is Nothing Then Throw New System.Exception(ResStrings.strCapacityDataNotAvailable)
            Return True
        End Function

        Public Property RunInfoRetention() As Integer
            Get
                Dim Setting As SiteInfo.APPSETTINGSRow = CType(Me.Table.DataSet, SiteInfo).APPSETTINGS().GetSettingRow(TBGlobals.UserInterfaceTypes.Unknown, APPSETTING_RUNINFO_RETENTION)
                If Not (Setting Is Nothing) AndAlso IsNumeric(Setting.Setting) Then
                    Return CInt(Setting.Setting)
                Else : Return 14
                End If
            End Get
            Set(ByVal Count As Integer)
                Dim TBSite As SiteInfo = CType(Me.Table.DataSet, SiteInfo)
                Dim Setting As SiteInfo.APPSETTINGSRow = TBSite.APPSETTINGS.GetSettingRow(TBGlobals.UserInterfaceTypes.Unknown, APPSETTING_RUNINFO_RETENTION)
                If Setting Is Nothing Then
                    Setting = TBSite.APPSETTINGS.AddAPPSETTINGSRow(Me, 0, 0, APPSETTING_RUNINFO_RETENTION, String.Empty)
                End If
                Setting.Setting = Count.ToString

            End Set
        End Property

        Public Property LockedForUpdate() As Boolean
            Get
                Dim Setting As SiteInfo.APPSETTINGSRow = CType(Me.Table.DataSet, SiteInfo).APPSETTINGS().GetSettingRow(TBGlobals.UserInterfaceTypes.Unknown, APPSETTING_LOCKED_FOR_UPDATE)
                If Not (Setting Is Nothing) Then
                    Return CBool(Setting.Setting)
                Else : Return False
                End If
            End Get
            Set(ByVal LockFlag As Boolean)
                Dim TBSite As SiteInfo = CType(Me.Table.DataSet, SiteInfo)
                Dim Setting As SiteInfo.APPSETTINGSRow = TBSite.APPSETTINGS.GetSettingRow(TBGlobals.UserInterfaceTypes.Unknown, APPSETTING_LOCKED_FOR_UPDATE)
                If Setting Is Nothing Then
                    Setting = TBSite.APPSETTINGS.AddAPPSETTINGSRow(Me, 0, 0, APPSETTING_LOCKED_FOR_UPDATE, LockFlag.ToString)
                End If
                If Not (Setting Is Nothing) Then Setting.Setting = LockFlag.ToString

            End Set
        End Property

        Public Property RevisionNumber() As Integer
            Get
                Dim Setting As SiteInfo.APPSETTINGSRow = CType(Me.Table.DataSet, SiteInfo).APPSETTINGS().GetSettingRow(TBGlobals.UserInterfaceTypes.Unknown, APPSETTING_REVISION_NUMBER)
                If Not (Setting Is Nothing) AndAlso IsNumeric(Setting.Setting) Then
                    Return CInt(Setting.Setting)
                Else : Return 0
                End If
            End Get
            Set(ByVal Revision As Integer)
                Dim TBSite As SiteInfo = CType(Me.Table.DataSet, SiteInfo)
                Dim Setting As SiteInfo.APPSETTINGSRow = TBSite.APPSETTINGS.GetSettingRow(TBGlobals.UserInterfaceTypes.Unknown, APPSETTING_REVISION_NUMBER)
                If Setting Is Nothing Then
                    Setting = TBSite.APPSETTINGS.AddAPPSETTINGSRow(Me, 0, 0, APPSETTING_REVISION_NUMBER, String.Empty)
                End If
                Setting.Setting = Revision.ToString

            End Set
        End Property

        Public Function IsEncryptedWithAES() As Boolean

            Dim Setting As SiteInfo.APPSETTINGSRow = CType(Me.Table.DataSet, SiteInfo).APPSETTINGS().GetSettingRow(TBGlobals.UserInterfaceTypes.Unknown, APPSETTING_REVISION_NUMBER)
            If Not (Setting Is Nothing) AndAlso IsNumeric(Setting.Setting) Then
                Try

                    'If decrypting throws an exception, we can assume AES was not used for encryption.

                    If TBGlobals.CheckAesLiveDatePassed() Then
                        TBGlobals.DecryptAes(Setting.SITEID, Setting.ID, Setting.VALUE)
                        Return True
                    Else
                        Return False
                    End If
                Catch Ex As Security.Cryptography.CryptographicException
                    Return False
                End Try
            End If
            Return False
        End Function

        Public Property UserInterface() As TBGlobals.UserInterfaceTypes
            Get

                Dim Setting As SiteInfo.APPSETTINGSRow = CType(Me.Table.DataSet, SiteInfo).APPSETTINGS().GetSettingRow(TBGlobals.UserInterfaceTypes.Unknown, APPSETTING_USER_INTERFACE)
                If Not (Setting Is Nothing) AndAlso IsNumeric(Setting.Setting) Then
                    Return CType(CInt(Setting.Setting), TBGlobals.UserInterfaceTypes)
                Else : Return TBGlobals.UserInterfaceTypes.Windows
                End If

            End Get
            Set(ByVal UIType As TBGlobals.UserInterfaceTypes)

                Dim TBSite As SiteInfo = CType(Me.Table.DataSet, SiteInfo)
                Dim Setting As SiteInfo.APPSETTINGSRow = TBSite.APPSETTINGS.GetSettingRow(TBGlobals.UserInterfaceTypes.Unknown, APPSETTING_USER_INTERFACE)
                If Setting Is Nothing Then
                    Setting = TBSite.APPSETTINGS.AddAPPSETTINGSRow(Me, 0, 0, APPSETTING_USER_INTERFACE, CInt(0).ToString)
                End If
                Setting.Setting = CInt(UIType).ToString

            End Set
        End Property

        Public Property CapacityScriptGroup() As RTScripts.RUNTIMESCRIPTGROUPRow
            Get
                Dim TBSite As SiteInfo = CType(Me.Table.DataSet, SiteInfo)
                Dim Setting As SiteInfo.APPSETTINGSRow = TBSite.APPSETTINGS.GetSettingRow(TBGlobals.UserInterfaceTypes.Unknown, APPSETTING_CAPACITY_SCRIPTGROUP)
                If Not Setting Is Nothing AndAlso IsNumeric(Setting.Setting) AndAlso Not TBSite.TBScripts Is Nothing Then
                    Return TBSite.TBScripts.RUNTIMESCRIPTGROUP.FindByID(CDec(Setting.Setting))
                Else : Return Nothing
                End If
            End Get
            Set(ByVal Layout As RTScripts.RUNTIMESCRIPTGROUPRow)
                Dim TBSite As SiteInfo = CType(Me.Table.DataSet, SiteInfo)
                Dim Setting As SiteInfo.APPSETTINGSRow = TBSite.APPSETTINGS.GetSettingRow(TBGlobals.UserInterfaceTypes.Unknown, APPSETTING_CAPACITY_SCRIPTGROUP)
                If Setting Is Nothing Then
                    Setting = TBSite.APPSETTINGS.AddAPPSETTINGSRow(Me, 0, 0, APPSETTING_CAPACITY_SCRIPTGROUP, String.Empty)
                End If
                If Layout Is Nothing Then
                    Setting.Setting = String.Empty
                Else
                    Setting.Setting = Layout.ID.ToString
                End If

            End Set
        End Property

        Public ReadOnly Property HasCapacityConfiguration As Boolean
            Get
                Dim TBSite As SiteInfo = CType(Me.Table.DataSet, SiteInfo)
                Dim Setting As APPSETTINGSRow = TBSite.APPSETTINGS.GetSettingRow(TBGlobals.UserInterfaceTypes.Unknown, APPSETTING_CAPACITY_LAYOUT)
                If Not Setting Is Nothing AndAlso Not CapacityLayout Is Nothing Then
                    Return True
                Else
                    If Not Setting Is Nothing AndAlso IsNumeric(Setting.Setting) AndAlso CDec(Setting.Setting) > 0 Then
                        Me.CapacityLayout = Nothing
                    End If
                    Setting = TBSite.APPSETTINGS.GetSettingRow(TBGlobals.UserInterfaceTypes.Unknown, APPSETTING_CAPACITY_SCRIPTGROUP)
                    If Not (Setting Is Nothing) AndAlso Not Me.CapacityScriptGroup Is Nothing Then
                        Return True
                    Else
                        If Not Setting Is Nothing AndAlso IsNumeric(Setting.Setting) AndAlso CDec(Setting.Setting) > 0 Then Me.CapacityScriptGroup = Nothing
                        Return False
                    End If
                End If
            End Get
        End Property

        Public Property StrongPswRequired() As Boolean
            Get
                Dim Setting As SiteInfo.APPSETTINGSRow = CType(Me.Table.DataSet, SiteInfo).APPSETTINGS().GetSettingRow(TBGlobals.UserInterfaceTypes.Unknown, APPSETTING_STRONGPSW_REQUIRED)
                If Not (Setting Is Nothing) Then
                    Return CBool(Setting.Setting)
                Else
                    Return False
                End If
            End Get
            Set(ByVal StrongPsw As Boolean)
                Dim TBSite As SiteInfo = CType(Me.Table.DataSet, SiteInfo)
                Dim Setting As SiteInfo.APPSETTINGSRow = TBSite.APPSETTINGS.GetSettingRow(TBGlobals.UserInterfaceTypes.Unknown, APPSETTING_STRONGPSW_REQUIRED)
                If Setting Is Nothing Then
                    Setting = TBSite.APPSETTINGS.AddAPPSETTINGSRow(Me, 0, 0, APPSETTING_STRONGPSW_REQUIRED, CBool(False).ToString)
                End If
                Setting.Setting = StrongPsw.ToString
            End Set
        End Property

        Public Property Testing() As Boolean
            Get
                Dim Setting As SiteInfo.APPSETTINGSRow = CType(Me.Table.DataSet, SiteInfo).APPSETTINGS().GetSettingRow(TBGlobals.UserInterfaceTypes.Unknown, APPSETTING_TESTING)
                If Not (Setting Is Nothing) Then
                    Return CBool(Setting.Setting)
                Else : Return Nothing
                End If
            End Get
            Set(ByVal TestMode As Boolean)

                Dim TBSite As SiteInfo = CType(Me.Table.DataSet, SiteInfo)
                Dim Setting As SiteInfo.APPSETTINGSRow = TBSite.APPSETTINGS.GetSettingRow(TBGlobals.UserInterfaceTypes.Unknown, APPSETTING_TESTING)
                If Setting Is Nothing Then
                    Setting = TBSite.APPSETTINGS.AddAPPSETTINGSRow(Me, 0, 0, APPSETTING_TESTING, CBool(False).ToString)
                End If
                Select Case Setting.Setting <> TestMode.ToString
                    Case True
                        'Clear any direct connects saved in source objects.

                        Setting.Setting = TestMode.ToString
                        If Not TBSite.TBScripts Is Nothing Then
                            For Each Group As RTScripts.RUNTIMESCRIPTGROUPRow In TBSite.TBScripts.ScriptGroups()
                                If Not Group.ActiveScript Is Nothing Then
                                    For Each ScriptItem As RTScripts.RUNTIMESCRIPTITEMRow In Group.ActiveScript.ScriptItems(False, True)
                                        For Each ScriptOp As RTScripts.RUNTIMESCRIPTOPRow In ScriptItem.Ops(False)
                                            Select Case ScriptOp.Operation
                                                Case TBGlobals.RTScriptItemOps.Read, TBGlobals.RTScriptItemOps.Write
                                                    ScriptOp.Source = Nothing
                                            End Select
                                        Next
                                    Next
                                End If
                            Next
                        End If
                End Select

            End Set
        End Property

        Public Property UseClickOnce() As Boolean
            Get
                Dim Setting As SiteInfo.APPSETTINGSRow = CType(Me.Table.DataSet, SiteInfo).APPSETTINGS().GetSettingRow(TBGlobals.UserInterfaceTypes.ASP, APPSETTING_CLICKONCE)
                If Not (Setting Is Nothing) Then
                    Return CBool(Setting.VALUE)
                Else : Return Nothing
                End If
            End Get
            Set(ByVal ClickOnce As Boolean)
                Dim TBSite As SiteInfo = CType(Me.Table.DataSet, SiteInfo)
                Dim Setting As SiteInfo.APPSETTINGSRow = TBSite.APPSETTINGS.GetSettingRow(TBGlobals.UserInterfaceTypes.ASP, APPSETTING_CLICKONCE)
                If Setting Is Nothing Then
                    Setting = TBSite.APPSETTINGS.AddAPPSETTINGSRow(Me, 0, CInt(TBGlobals.UserInterfaceTypes.ASP), APPSETTING_CLICKONCE, CBool(False).ToString)
                End If
                Select Case Setting.VALUE <> ClickOnce.ToString
                    Case True
                        'Clear any direct connects saved in source objects.

                        Setting.VALUE = ClickOnce.ToString
                        If Not TBSite.TBScripts Is Nothing Then
                            For Each Group As RTScripts.RUNTIMESCRIPTGROUPRow In TBSite.TBScripts.ScriptGroups()
                                If Not Group.ActiveScript Is Nothing Then
                                    For Each ScriptItem As RTScripts.RUNTIMESCRIPTITEMRow In Group.ActiveScript.ScriptItems(False, True)
                                        For Each ScriptOp As RTScripts.RUNTIMESCRIPTOPRow In ScriptItem.Ops(False)
                                            Select Case ScriptOp.Operation
                                                Case TBGlobals.RTScriptItemOps.Read, TBGlobals.RTScriptItemOps.Write
                                                    ScriptOp.Source = Nothing
                                            End Select
                                        Next
                                    Next
                                End If
                            Next
                        End If
                End Select

            End Set
        End Property

        Public Property ADPCustomerID() As String
            Get
                Dim Setting As SiteInfo.APPSETTINGSRow = CType(Me.Table.DataSet, SiteInfo).APPSETTINGS().GetSettingRow(TBGlobals.UserInterfaceTypes.Unknown, APPSETTING_ADPCUSTOMERID)
                If Not (Setting Is Nothing) Then
                    Return Setting.Setting
                Else : Return Nothing
                End If
            End Get
            Set(ByVal Value As String)
                Dim TBSite As SiteInfo = CType(Me.Table.DataSet, SiteInfo)
                Dim Setting As SiteInfo.APPSETTINGSRow = TBSite.APPSETTINGS.GetSettingRow(TBGlobals.UserInterfaceTypes.Unknown, APPSETTING_ADPCUSTOMERID)
                If String.IsNullOrEmpty(Value) Then
                    If Not Setting Is Nothing Then Setting.Delete()
                Else
                    If Setting Is Nothing Then Setting = TBSite.APPSETTINGS.AddAPPSETTINGSRow(Me, 0, 0, APPSETTING_ADPCUSTOMERID, Nothing)
                    Setting.Setting = Value
                End If
            End Set
        End Property

        Public Property IsDirty() As Boolean
            Get
                Dim Setting As SiteInfo.APPSETTINGSRow = CType(Me.Table.DataSet, SiteInfo).APPSETTINGS().GetSettingRow(TBGlobals.UserInterfaceTypes.Unknown, APPSETTING_ISDIRTY)
                If Not (Setting Is Nothing) Then
                    Return CBool(Setting.VALUE)
                Else : Return Nothing
                End If
            End Get
            Set(ByVal ADPDirty As Boolean)

                Dim TBSite As SiteInfo = CType(Me.Table.DataSet, SiteInfo)
                Dim Setting As SiteInfo.APPSETTINGSRow = TBSite.APPSETTINGS.GetSettingRow(TBGlobals.UserInterfaceTypes.Unknown, APPSETTING_ISDIRTY)
                If Setting Is Nothing Then
                    Setting = TBSite.APPSETTINGS.AddAPPSETTINGSRow(Me, 0, 0, APPSETTING_ISDIRTY, CBool(False).ToString)
                End If
                Setting.VALUE = ADPDirty.ToString

            End Set
        End Property

    End Class

    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
    Public Class APPSETTINGSRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As APPSETTINGSRow

        Private eventAction As Global.System.Data.DataRowAction

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Sub New(ByVal row As APPSETTINGSRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public ReadOnly Property Row() As APPSETTINGSRow
            Get
                Return Me.eventRow
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
    Public Class TBSITERowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As TBSITERow

        Private eventAction As Global.System.Data.DataRowAction

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Sub New(ByVal row As TBSITERow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public ReadOnly Property Row() As TBSITERow
            Get
                Return Me.eventRow
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

#End Region

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
    Public Delegate Sub APPSETTINGSRowChangeEventHandler(
            ByVal sender As Object,
            ByVal e As APPSETTINGSRowChangeEvent)


    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
    Public Delegate Sub TBSITERowChangeEventHandler(ByVal sender As Object, ByVal e As TBSITERowChangeEvent)
End Class
