' Holds script data in memory as one typed DataSet: script groups, scripts, script items, script
' ops, properties, value sets, values and object info. InitClass creates the eight tables, then
' adds foreign-key constraints that enforce integrity and relations that give parent/child
' navigation over the same columns. A site object is attached through TBSite, and the utility
' properties forward to it. Row-level bookkeeping is switched on and off for seven of the tables
' together. InitEventHandlers must run first, because it creates the tracking maps and then
' subscribes the row handlers.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data


Partial Public Class RTScripts
    Inherits Global.System.Data.DataSet
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Private Sub InitClass()
        ' With Prefix and Namespace set here, XML written or read by this DataSet uses that target
        ' namespace, and GetTypedDataSetSchema matches schemas by it.
        Me.DataSetName = "RTScripts"
        Me.Prefix = ""
        Me.Namespace = "http://www.braintree.net/PELVORIO/RTScripts.xsd"
        ' Because this is on, every constraint added below is checked on each row change. A child
        ' row whose non-null key has no parent row throws, so parent tables must be filled before
        ' their children.
        Me.EnforceConstraints = true
        ' IncludeSchema writes the full schema together with the data, so a reader can rebuild all
        ' eight tables and their constraints.
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        ' Tables are added in declaration order. RTOBJECTINFO is added like the others but takes
        ' part in no constraint or relation created below.
        Me.tableRUNTIMESCRIPT = New RUNTIMESCRIPTDataTable()
        MyBase.Tables.Add(Me.tableRUNTIMESCRIPT)
        Me.tableRUNTIMESCRIPTITEM = New RUNTIMESCRIPTITEMDataTable()
        MyBase.Tables.Add(Me.tableRUNTIMESCRIPTITEM)
        Me.tableRTPROPERTIES = New RTPROPERTIESDataTable()
        MyBase.Tables.Add(Me.tableRTPROPERTIES)
        Me.tableRTVALUESET = New RTVALUESETDataTable()
        MyBase.Tables.Add(Me.tableRTVALUESET)
        Me.tableRTVALUE = New RTVALUEDataTable()
        MyBase.Tables.Add(Me.tableRTVALUE)
        Me.tableRUNTIMESCRIPTOP = New RUNTIMESCRIPTOPDataTable()
        MyBase.Tables.Add(Me.tableRUNTIMESCRIPTOP)
        Me.tableRTOBJECTINFO = New RTOBJECTINFODataTable()
        MyBase.Tables.Add(Me.tableRTOBJECTINFO)
        Me.tableRUNTIMESCRIPTGROUP = New RUNTIMESCRIPTGROUPDataTable()
        MyBase.Tables.Add(Me.tableRUNTIMESCRIPTGROUP)
        ' One variable is reused for all eight constraints. Each is attached to its child table's
        ' Constraints collection, and its rules are set after it is added.
        Dim fkc As Global.System.Data.ForeignKeyConstraint
        ' Deleting a group deletes its scripts, and changing a group ID rewrites GROUPID in those
        ' scripts. Together with the item and op cascades below, deleting one group removes its
        ' scripts, their items and their ops.
        fkc = New Global.System.Data.ForeignKeyConstraint("FK_RTSGR_IDIRTSCRIPT", New Global.System.Data.DataColumn() {Me.tableRUNTIMESCRIPTGROUP.IDColumn}, New Global.System.Data.DataColumn() {Me.tableRUNTIMESCRIPT.GROUPIDColumn})
        Me.tableRUNTIMESCRIPT.Constraints.Add(fkc)
        ' With AcceptRejectRule None, AcceptChanges or RejectChanges on a parent row is not pushed
        ' down to its child rows. Each row keeps its own change state.
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint("FK_RTS_IDIPROP", New Global.System.Data.DataColumn() {Me.tableRTPROPERTIES.IDColumn}, New Global.System.Data.DataColumn() {Me.tableRUNTIMESCRIPT.PROPIDColumn})
        Me.tableRUNTIMESCRIPT.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        ' SetNull means deleting a property row leaves the scripts in place and clears their
        ' PROPID. PROPID must therefore accept nulls, or the delete fails.
        fkc.DeleteRule = Global.System.Data.Rule.SetNull
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint("FK_RTSI_IDIPROP", New Global.System.Data.DataColumn() {Me.tableRTPROPERTIES.IDColumn}, New Global.System.Data.DataColumn() {Me.tableRUNTIMESCRIPTITEM.PROPIDColumn})
        Me.tableRUNTIMESCRIPTITEM.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.SetNull
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint("FK_RTSI_IDIRTSCRIPT", New Global.System.Data.DataColumn() {Me.tableRUNTIMESCRIPT.IDColumn}, New Global.System.Data.DataColumn() {Me.tableRUNTIMESCRIPTITEM.SCRIPTIDColumn})
        Me.tableRUNTIMESCRIPTITEM.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        ' Properties only point at value sets, so deleting a value set clears VALUESETID in
        ' properties (SetNull). The values of that set are deleted (Cascade, next constraint).
        fkc = New Global.System.Data.ForeignKeyConstraint("FK_PROP_IDIVALUESET", New Global.System.Data.DataColumn() {Me.tableRTVALUESET.IDColumn}, New Global.System.Data.DataColumn() {Me.tableRTPROPERTIES.VALUESETIDColumn})
        Me.tableRTPROPERTIES.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.SetNull
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint("FK_VALUE_IDIVALUESET", New Global.System.Data.DataColumn() {Me.tableRTVALUESET.IDColumn}, New Global.System.Data.DataColumn() {Me.tableRTVALUE.VALUESETIDColumn})
        Me.tableRTVALUE.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint("FK_RTSO_IDIRTSCRIPTITEM", New Global.System.Data.DataColumn() {Me.tableRUNTIMESCRIPTITEM.IDColumn}, New Global.System.Data.DataColumn() {Me.tableRUNTIMESCRIPTOP.SCRIPTITEMIDColumn})
        Me.tableRUNTIMESCRIPTOP.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        ' Ops, like scripts, items and groups, lose only their PROPID when the referenced property
        ' is deleted. Every link from RTPROPERTIES to another table uses SetNull.
        fkc = New Global.System.Data.ForeignKeyConstraint("FK_RTPROPERTIES_RUNTIMESCRIPTOP", New Global.System.Data.DataColumn() {Me.tableRTPROPERTIES.IDColumn}, New Global.System.Data.DataColumn() {Me.tableRUNTIMESCRIPTOP.PROPIDColumn})
        Me.tableRUNTIMESCRIPTOP.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.SetNull
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint("FK_RTSG_IDIPROP", New Global.System.Data.DataColumn() {Me.tableRTPROPERTIES.IDColumn}, New Global.System.Data.DataColumn() {Me.tableRUNTIMESCRIPTGROUP.PROPIDColumn})
        Me.tableRUNTIMESCRIPTGROUP.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.SetNull
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        ' The final argument, False, stops each relation from creating its own constraints,
        ' because matching ones were added above under the same names. The relations exist for
        ' GetChildRows and GetParentRow navigation.
        Me.relationFK_RTSI_IDIPROP = New Global.System.Data.DataRelation("FK_RTSI_IDIPROP", New Global.System.Data.DataColumn() {Me.tableRTPROPERTIES.IDColumn}, New Global.System.Data.DataColumn() {Me.tableRUNTIMESCRIPTITEM.PROPIDColumn}, false)
        Me.Relations.Add(Me.relationFK_RTSI_IDIPROP)
        Me.relationFK_RTS_IDIRTSCRIPT = New Global.System.Data.DataRelation("FK_RTSI_IDIRTSCRIPT", New Global.System.Data.DataColumn() {Me.tableRUNTIMESCRIPT.IDColumn}, New Global.System.Data.DataColumn() {Me.tableRUNTIMESCRIPTITEM.SCRIPTIDColumn}, false)
        Me.Relations.Add(Me.relationFK_RTS_IDIRTSCRIPT)
        Me.relationFK_RTSO_IDIRTSCRIPTITEM = New Global.System.Data.DataRelation("FK_RTSO_IDIRTSCRIPTITEM", New Global.System.Data.DataColumn() {Me.tableRUNTIMESCRIPTITEM.IDColumn}, New Global.System.Data.DataColumn() {Me.tableRUNTIMESCRIPTOP.SCRIPTITEMIDColumn}, false)
        Me.Relations.Add(Me.relationFK_RTSO_IDIRTSCRIPTITEM)
        Me.relationFK_RTPROPERTIES_RUNTIMESCRIPTOP = New Global.System.Data.DataRelation("FK_RTPROPERTIES_RUNTIMESCRIPTOP", New Global.System.Data.DataColumn() {Me.tableRTPROPERTIES.IDColumn}, New Global.System.Data.DataColumn() {Me.tableRUNTIMESCRIPTOP.PROPIDColumn}, false)
        Me.Relations.Add(Me.relationFK_RTPROPERTIES_RUNTIMESCRIPTOP)
        Me.relationFK_VALUE_IDIVALUESET = New Global.System.Data.DataRelation("FK_VALUE_IDIVALUESET", New Global.System.Data.DataColumn() {Me.tableRTVALUESET.IDColumn}, New Global.System.Data.DataColumn() {Me.tableRTVALUE.VALUESETIDColumn}, false)
        Me.Relations.Add(Me.relationFK_VALUE_IDIVALUESET)
        Me.relationFK_RTS_IDIRTSCRIPTGROUP = New Global.System.Data.DataRelation("FK_RTSGR_IDIRTSCRIPT", New Global.System.Data.DataColumn() {Me.tableRUNTIMESCRIPTGROUP.IDColumn}, New Global.System.Data.DataColumn() {Me.tableRUNTIMESCRIPT.GROUPIDColumn}, false)
        Me.Relations.Add(Me.relationFK_RTS_IDIRTSCRIPTGROUP)
        Me.relationFK_RTS_IDIPROP = New Global.System.Data.DataRelation("FK_RTS_IDIPROP", New Global.System.Data.DataColumn() {Me.tableRTPROPERTIES.IDColumn}, New Global.System.Data.DataColumn() {Me.tableRUNTIMESCRIPT.PROPIDColumn}, false)
        Me.Relations.Add(Me.relationFK_RTS_IDIPROP)
        Me.relationFK_PROP_IDIVALUESET = New Global.System.Data.DataRelation("FK_PROP_IDIVALUESET", New Global.System.Data.DataColumn() {Me.tableRTVALUESET.IDColumn}, New Global.System.Data.DataColumn() {Me.tableRTPROPERTIES.VALUESETIDColumn}, false)
        Me.Relations.Add(Me.relationFK_PROP_IDIVALUESET)
        Me.relationFK_RTSG_IDIPROP = New Global.System.Data.DataRelation("FK_RTSG_IDIPROP", New Global.System.Data.DataColumn() {Me.tableRTPROPERTIES.IDColumn}, New Global.System.Data.DataColumn() {Me.tableRUNTIMESCRIPTGROUP.PROPIDColumn}, false)
        Me.Relations.Add(Me.relationFK_RTSG_IDIPROP)
    End Sub
    
    ''' <summary>
    ''' Returning False from each ShouldSerialize method tells design-time serialization to skip
    ''' that table property. The tables are instead persisted as part of the DataSet itself.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Private Function ShouldSerializeRUNTIMESCRIPT() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Private Function ShouldSerializeRUNTIMESCRIPTITEM() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Private Function ShouldSerializeRTPROPERTIES() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Private Function ShouldSerializeRTVALUESET() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Private Function ShouldSerializeRTVALUE() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Private Function ShouldSerializeRUNTIMESCRIPTOP() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Private Function ShouldSerializeRTOBJECTINFO() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Private Function ShouldSerializeRUNTIMESCRIPTGROUP() As Boolean
        Return false
    End Function
    
    ''' <summary>
    ''' Only removals matter here. When a table or relation leaves the DataSet, InitVars is called
    ''' again so the typed fields are refreshed, while additions are ignored.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
    ''' <summary>
    ''' The returned complex type is just a sequence holding an xs:any in this DataSet's namespace.
    ''' The real schema is added to xs unless an identical one is already there.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        Dim ds As RTScripts = New RTScripts()
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
        Dim any As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
        type.Particle = sequence
        ' A fresh RTScripts instance supplies the schema, so the result does not depend on any
        ' data loaded elsewhere.
        Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
        If xs.Contains(dsSchema.TargetNamespace) Then
            Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
            Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
            Try 
                Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                ' The candidate schema is serialized once into s1. Each existing schema for the
                ' same namespace is then serialized into s2 and compared byte for byte.
                dsSchema.Write(s1)
                Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                Do While schemas.MoveNext
                    schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                    ' SetLength(0) empties s2 before each candidate, so bytes from the previous
                    ' schema never remain at the end.
                    s2.SetLength(0)
                    schema.Write(s2)
                    ' Lengths are compared first as a cheap filter. For example, a 500-byte s1
                    ' against a 499-byte s2 is rejected without reading any byte.
                    If (s1.Length = s2.Length) Then
                        s1.Position = 0
                        s2.Position = 0
                        
                        ' The loop body is empty because the condition does the work. Each pass
                        ' reads one byte from each stream, and the loop stops at the first unequal
                        ' pair or when s1 is used up.
                        Do While ((s1.Position <> s1.Length)  _
                                    AndAlso (s1.ReadByte = s2.ReadByte))
                            
                            
                        Loop
                        ' s1 ends at its end only if every byte matched, as in 500 bytes read out
                        ' of 500. The schema is then a duplicate, and the type is returned without
                        ' adding it again.
                        If (s1.Position = s1.Length) Then
                            Return type
                        End If
                    End If
                    
                Loop
            Finally
                ' The Finally block also runs on the early Return inside the loop, so both memory
                ' streams are closed on every path out of the Try.
                If (Not (s1) Is Nothing) Then
                    s1.Close
                End If
                If (Not (s2) Is Nothing) Then
                    s2.Close
                End If
            End Try
        End If
        ' This is reached when the namespace is absent or when no registered schema matched byte
        ' for byte.
        xs.Add(dsSchema)
        Return type
    End Function

#Region " AUDIT TRAIL SUPPORT "
    ''' <summary>
    ''' This is the site object that every utility property below reads through. Until it is set,
    ''' reading any of them dereferences Nothing and throws NullReferenceException.
    ''' </summary>
    Public Property TBSite() As SiteInfo
        Get
            Return Me.m_oSite
        End Get
        Set(ByVal Value As SiteInfo)
            Me.m_oSite = Value
        End Set
    End Property
#End Region

#Region " UTILITY PROPERTIES "
    ''' <summary>
    ''' Each utility property reads straight from the site on every call and caches nothing. They
    ''' always reflect whatever objects the current site holds.
    ''' </summary>
    Private ReadOnly Property TBLayout() As Layout
        Get
            Return Me.m_oSite.TBLayout
        End Get
    End Property
    Private ReadOnly Property TBUserTables() As UserTables
        Get
            Return Me.m_oSite.TBUserTables
        End Get
    End Property
    Private ReadOnly Property TBmappings() As Mappings
        Get
            Return m_oSite.TBMappings
        End Get
    End Property
    ''' <summary>
    ''' This is the only utility property visible outside the class (Friend). The other four are
    ''' Private.
    ''' </summary>
    Friend ReadOnly Property TBCodeLib() As CodeLib
        Get
            Return Me.m_oSite.TBCodeLib
        End Get
    End Property
    Private ReadOnly Property TBReports() As Reports
        Get
            Return Me.m_oSite.TBReports
        End Get
    End Property
#End Region

#Region " SCRIPT and GROUP UTILITY METHODS "
    ''' <summary>
    ''' An empty filter and sort with CurrentRows returns every group row except deleted ones. Each
    ''' call builds a new array, so later row additions do not appear in an earlier result.
    ''' </summary>
    Public Function ScriptGroups() As RUNTIMESCRIPTGROUPRow()
        Return Me.RUNTIMESCRIPTGROUP.Select("", "", DataViewRowState.CurrentRows)
    End Function
    ''' <summary>
    ''' Groups are filtered on Hidden after ScriptGroups has already dropped deleted rows. When
    ''' every group is hidden or the table is empty, an empty array is returned, not Nothing.
    ''' </summary>
    Public Function VisibleScriptGroups() As RUNTIMESCRIPTGROUPRow()
        Dim oScripts As New List(Of RUNTIMESCRIPTGROUPRow)
        For Each oScript As RUNTIMESCRIPTGROUPRow In ScriptGroups()
            If Not oScript.Hidden Then oScripts.Add(oScript)
        Next
        Return oScripts.ToArray
    End Function
    ''' <summary>
    ''' This overload looks up by ID. The overload below looks up by name. Both return a single row.
    ''' </summary>
    Public Function ScriptGroup(ByVal ID As Decimal) As RUNTIMESCRIPTGROUPRow
        Return Me.RUNTIMESCRIPTGROUP.FindByID(ID)
    End Function
    Public Function ScriptGroup(ByVal Name As String) As RUNTIMESCRIPTGROUPRow
        Return Me.RUNTIMESCRIPTGROUP.FindByName(Name)
    End Function
    ''' <summary>
    ''' This uses the same CurrentRows selection as ScriptGroups, so deleted scripts are excluded
    ''' while added and modified ones are included.
    ''' </summary>
    Public Function Scripts() As RUNTIMESCRIPTRow()
        Return Me.RUNTIMESCRIPT.Select("", "", DataViewRowState.CurrentRows)
    End Function
    ''' <summary>
    ''' Hidden scripts are dropped, and the order of the remaining scripts follows Scripts().
    ''' </summary>
    Public Function VisibleScripts() As RUNTIMESCRIPTRow()
        Dim oScripts As New List(Of RUNTIMESCRIPTRow)
        For Each oScript As RUNTIMESCRIPTRow In Scripts()
            If Not oScript.Hidden Then oScripts.Add(oScript)
        Next
        Return oScripts.ToArray
    End Function
#End Region

#Region " INITIALIZATION AND STARTUP LOGIC "
    ''' <summary>
    ''' The parameterless constructor runs first, so all tables exist before the site receives this
    ''' instance through SetTBScripts.
    ''' </summary>
    Public Sub New(ByVal TBSite As SiteInfo)
        Me.New()
        TBSite.SetTBScripts(Me)
    End Sub

    ''' <summary>
    ''' ID maintenance is switched on for seven tables at once. RTOBJECTINFO is not among them.
    ''' DisableIDMaint below covers the same seven tables in the same order.
    ''' </summary>
    Friend Sub EnableIDMaint()
        Me.RTPROPERTIES.EnableIDMaint()
        Me.RTVALUE.EnableIDMaint()
        Me.RTVALUESET.EnableIDMaint()
        Me.RUNTIMESCRIPTGROUP.EnableIDMaint()
        Me.RUNTIMESCRIPT.EnableIDMaint()
        Me.RUNTIMESCRIPTITEM.EnableIDMaint()
        Me.RUNTIMESCRIPTOP.EnableIDMaint()
    End Sub
    Friend Sub DisableIDMaint()
        Me.RTPROPERTIES.DisableIDMaint()
        Me.RTVALUE.DisableIDMaint()
        Me.RTVALUESET.DisableIDMaint()
        Me.RUNTIMESCRIPTGROUP.DisableIDMaint()
        Me.RUNTIMESCRIPT.DisableIDMaint()
        Me.RUNTIMESCRIPTITEM.DisableIDMaint()
        Me.RUNTIMESCRIPTOP.DisableIDMaint()
    End Sub
    ''' <summary>
    ''' Creates the maps that pair item and op rows with script rows for the add, move and delete
    ''' cases, plus hashtables for group and script renames. Calling this again replaces the maps,
    ''' which discards any entries they still hold.
    ''' </summary>
    Friend Sub InitEventHandlers()
        Me.m_dictItemAdding = New Dictionary(Of RUNTIMESCRIPTITEMRow, RUNTIMESCRIPTRow)
        Me.m_dictItemMoving = New Dictionary(Of RUNTIMESCRIPTITEMRow, RUNTIMESCRIPTRow)
        Me.m_dictItemDeleting = New Dictionary(Of RUNTIMESCRIPTITEMRow, RUNTIMESCRIPTRow)

        Me.m_dictOpAdding = New Dictionary(Of RUNTIMESCRIPTOPRow, RUNTIMESCRIPTRow)
        Me.m_dictOpDeleting = New Dictionary(Of RUNTIMESCRIPTOPRow, RUNTIMESCRIPTRow)

        Me.m_htScriptGroupNameChanging = New Hashtable
        Me.m_htScriptNameChanging = New Hashtable

        ' Subscription happens only after the maps exist, so the handlers attached below never run
        ' before their maps are created.
        Me.EnableEventHandlers()
    End Sub
    ''' <summary>
    ''' Each call adds a further subscription. Calling this twice without DisableEventHandlers in
    ''' between makes every handler run twice per event, so calls to the two methods must be paired.
    ''' </summary>
    Friend Sub EnableEventHandlers()
        Me.RTPROPERTIES.EnableEventHandlers()
        Me.RTVALUE.EnableEventHandlers()
        Me.RTVALUESET.EnableEventHandlers()
        Me.RUNTIMESCRIPTGROUP.EnableEventHandlers()
        Me.RUNTIMESCRIPT.EnableEventHandlers()
        Me.RUNTIMESCRIPTITEM.EnableEventHandlers()
        Me.RUNTIMESCRIPTOP.EnableEventHandlers()

        ' Group and script tables subscribe only to Changing and Changed. Items and ops also
        ' subscribe to Deleting and Deleted, so deleting a group or script raises no handler from
        ' this class directly.
        AddHandler Me.RUNTIMESCRIPTGROUP.RUNTIMESCRIPTGROUPRowChanging, AddressOf Script_RUNTIMESCRIPTGROUPRowChanging
        AddHandler Me.RUNTIMESCRIPTGROUP.RUNTIMESCRIPTGROUPRowChanged, AddressOf Script_RUNTIMESCRIPTGROUPRowChanged
        AddHandler Me.RUNTIMESCRIPT.RUNTIMESCRIPTRowChanging, AddressOf Script_RUNTIMESCRIPTRowChanging
        AddHandler Me.RUNTIMESCRIPT.RUNTIMESCRIPTRowChanged, AddressOf Script_RUNTIMESCRIPTRowChanged
        AddHandler Me.RUNTIMESCRIPTITEM.RUNTIMESCRIPTITEMRowChanging, AddressOf Item_RUNTIMESCRIPTITEMRowChanging
        AddHandler Me.RUNTIMESCRIPTITEM.RUNTIMESCRIPTITEMRowChanged, AddressOf Item_RUNTIMESCRIPTITEMRowChanged
        AddHandler Me.RUNTIMESCRIPTITEM.RUNTIMESCRIPTITEMRowDeleting, AddressOf Item_RUNTIMESCRIPTITEMRowDeleting
        AddHandler Me.RUNTIMESCRIPTITEM.RUNTIMESCRIPTITEMRowDeleted, AddressOf Item_RUNTIMESCRIPTITEMRowDeleted
        AddHandler Me.RUNTIMESCRIPTOP.RUNTIMESCRIPTOPRowChanging, AddressOf Op_RUNTIMESCRIPTOPRowChanging
        AddHandler Me.RUNTIMESCRIPTOP.RUNTIMESCRIPTOPRowChanged, AddressOf Op_RUNTIMESCRIPTOPRowChanged
        AddHandler Me.RUNTIMESCRIPTOP.RUNTIMESCRIPTOPRowDeleting, AddressOf Op_RUNTIMESCRIPTOPRowDeleting
        AddHandler Me.RUNTIMESCRIPTOP.RUNTIMESCRIPTOPRowDeleted, AddressOf Op_RUNTIMESCRIPTOPRowDeleted
    End Sub
    ''' <summary>
    ''' RemoveHandler detaches one subscription per call, and the table-level switches are turned
    ''' off in the same order they were turned on.
    ''' </summary>
    Friend Sub DisableEventHandlers()
        Me.RTPROPERTIES.DisableEventHandlers()
        Me.RTVALUE.DisableEventHandlers()
        Me.RTVALUESET.DisableEventHandlers()
        Me.RUNTIMESCRIPTGROUP.DisableEventHandlers()
        Me.RUNTIMESCRIPT.DisableEventHandlers()
        Me.RUNTIMESCRIPTITEM.DisableEventHandlers()
        Me.RUNTIMESCRIPTOP.DisableEventHandlers()

        RemoveHandler Me.RUNTIMESCRIPTGROUP.RUNTIMESCRIPTGROUPRowChanging, AddressOf Script_RUNTIMESCRIPTGROUPRowChanging
        RemoveHandler Me.RUNTIMESCRIPTGROUP.RUNTIMESCRIPTGROUPRowChanged, AddressOf Script_RUNTIMESCRIPTGROUPRowChanged
        RemoveHandler Me.RUNTIMESCRIPT.RUNTIMESCRIPTRowChanging, AddressOf Script_RUNTIMESCRIPTRowChanging
        RemoveHandler Me.RUNTIMESCRIPT.RUNTIMESCRIPTRowChanged, AddressOf Script_RUNTIMESCRIPTRowChanged
        RemoveHandler Me.RUNTIMESCRIPTITEM.RUNTIMESCRIPTITEMRowChanging, AddressOf Item_RUNTIMESCRIPTITEMRowChanging
        RemoveHandler Me.RUNTIMESCRIPTITEM.RUNTIMESCRIPTITEMRowChanged, AddressOf Item_RUNTIMESCRIPTITEMRowChanged
        RemoveHandler Me.RUNTIMESCRIPTITEM.RUNTIMESCRIPTITEMRowDeleting, AddressOf Item_RUNTIMESCRIPTITEMRowDeleting
        RemoveHandler Me.RUNTIMESCRIPTITEM.RUNTIMESCRIPTITEMRowDeleted, AddressOf Item_RUNTIMESCRIPTITEMRowDeleted
        RemoveHandler Me.RUNTIMESCRIPTOP.RUNTIMESCRIPTOPRowChanging, AddressOf Op_RUNTIMESCRIPTOPRowChanging
        RemoveHandler Me.RUNTIMESCRIPTOP.RUNTIMESCRIPTOPRowChanged, AddressOf Op_RUNTIMESCRIPTOPRowChanged
        RemoveHandler Me.RUNTIMESCRIPTOP.RUNTIMESCRIPTOPRowDeleting, AddressOf Op_RUNTIMESCRIPTOPRowDeleting
        RemoveHandler Me.RUNTIMESCRIPTOP.RUNTIMESCRIPTOPRowDeleted, AddressOf Op_RUNTIMESCRIPTOPRowDeleted
    End Sub
#End Region

#Region " EVENT DECLARATIONS "
    ''' <summary>
    ''' These public events cover group addition, removal and renaming. Subscribers attach with
    ''' AddHandler and receive arguments shaped by the named delegate types.
    ''' </summary>
    Public Event ScriptGroupAdded As ScriptGroupAddedEventHandler
    Public Event ScriptGroupRemoved As ScriptGroupRemovedEventHandler
    Public Event ScriptGroupNameChanged As ScriptGroupNameChangedEventHandler
#End Region

End Class
