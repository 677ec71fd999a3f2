Partial Public Class Mappings
    Inherits Global.System.Data.DataSet
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Private Sub InitClass()
        Me.DataSetName = ha.hy.bt2
        Me.Prefix = ha.hy.c
        Me.Namespace = ha.hy.bU
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableMAPFROM = New MAPFROMDataTable()
        Me.Tables.Add(Me.tableMAPFROM)
        Me.tableMAPFROMSET = New MAPFROMSETDataTable()
        Me.Tables.Add(Me.tableMAPFROMSET)
        Me.tableMAPPING = New MAPPINGDataTable()
        Me.Tables.Add(Me.tableMAPPING)
        Me.tableMAPPINGSET = New MAPPINGSETDataTable()
        Me.Tables.Add(Me.tableMAPPINGSET)
        Me.tableMAPPROPERTIES = New MAPPROPERTIESDataTable()
        Me.Tables.Add(Me.tableMAPPROPERTIES)
        Me.tableMAPVALUESET = New MAPVALUESETDataTable()
        Me.Tables.Add(Me.tableMAPVALUESET)
        Me.tableMAPVALUE = New MAPVALUEDataTable()
        Me.Tables.Add(Me.tableMAPVALUE)
        Me.tableMAPPINGCONDITION = New MAPPINGCONDITIONDataTable()
        Me.Tables.Add(Me.tableMAPPINGCONDITION)
        Me.tableMAPPINGGROUP = New MAPPINGGROUPDataTable()
        Me.Tables.Add(Me.tableMAPPINGGROUP)
        Dim fkc As Data.ForeignKeyConstraint
        
        fkc = New Global.System.Data.ForeignKeyConstraint(ha.hy.bP, New Global.System.Data.DataColumn() {Me.tableMAPPROPERTIES.IDColumn}, New Global.System.Data.DataColumn() {Me.tableMAPFROM.PROPIDColumn})
        Me.tableMAPFROM.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.SetNull
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint(ha.hy.bp2, New Global.System.Data.DataColumn() {Me.tableMAPFROMSET.IDColumn}, New Global.System.Data.DataColumn() {Me.tableMAPFROM.MAPFROMSETIDColumn})
        Me.tableMAPFROM.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint(ha.hy.bQ, New Global.System.Data.DataColumn() {Me.tableMAPPROPERTIES.IDColumn}, New Global.System.Data.DataColumn() {Me.tableMAPFROMSET.PROPIDColumn})
        Me.tableMAPFROMSET.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.SetNull
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint(ha.hy.bn, New Global.System.Data.DataColumn() {Me.tableMAPPINGGROUP.IDColumn}, New Global.System.Data.DataColumn() {Me.tableMAPPING.MAPPINGGROUPIDColumn})
        Me.tableMAPPING.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint(ha.hy.bO, New Global.System.Data.DataColumn() {Me.tableMAPFROMSET.IDColumn}, New Global.System.Data.DataColumn() {Me.tableMAPPING.MAPFROMSETIDColumn})
        Me.tableMAPPING.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.SetNull
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint(ha.hy.bo2, New Global.System.Data.DataColumn() {Me.tableMAPPROPERTIES.IDColumn}, New Global.System.Data.DataColumn() {Me.tableMAPPING.PROPIDColumn})
        Me.tableMAPPING.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.SetNull
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint(ha.hy.bq2, New Global.System.Data.DataColumn() {Me.tableMAPPROPERTIES.IDColumn}, New Global.System.Data.DataColumn() {Me.tableMAPPINGSET.PROPIDColumn})
        Me.tableMAPPINGSET.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.SetNull
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint(ha.hy.be, New Global.System.Data.DataColumn() {Me.tableMAPVALUESET.IDColumn}, New Global.System.Data.DataColumn() {Me.tableMAPPROPERTIES.VALUESETIDColumn})
        Me.tableMAPPROPERTIES.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.SetNull
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint(ha.hy.BY, New Global.System.Data.DataColumn() {Me.tableMAPVALUESET.IDColumn}, New Global.System.Data.DataColumn() {Me.tableMAPVALUE.VALUESETIDColumn})
        Me.tableMAPVALUE.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint(ha.hy.bR, New Global.System.Data.DataColumn() {Me.tableMAPFROMSET.IDColumn}, New Global.System.Data.DataColumn() {Me.tableMAPPINGCONDITION.LEFTFROMIDColumn})
        Me.tableMAPPINGCONDITION.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.SetNull
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint(ha.hy.br2, New Global.System.Data.DataColumn() {Me.tableMAPFROMSET.IDColumn}, New Global.System.Data.DataColumn() {Me.tableMAPPINGCONDITION.RIGHTFROMIDColumn})
        Me.tableMAPPINGCONDITION.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.SetNull
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint(ha.hy.bS, New Global.System.Data.DataColumn() {Me.tableMAPPINGGROUP.IDColumn}, New Global.System.Data.DataColumn() {Me.tableMAPPINGCONDITION.MAPPINGGROUPIDColumn})
        Me.tableMAPPINGCONDITION.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint(ha.hy.bs2, New Global.System.Data.DataColumn() {Me.tableMAPPROPERTIES.IDColumn}, New Global.System.Data.DataColumn() {Me.tableMAPPINGGROUP.PROPIDColumn})
        Me.tableMAPPINGGROUP.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.SetNull
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint(ha.hy.bT, New Global.System.Data.DataColumn() {Me.tableMAPPINGSET.IDColumn}, New Global.System.Data.DataColumn() {Me.tableMAPPINGGROUP.MAPPINGSETIDColumn})
        Me.tableMAPPINGGROUP.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        
        relationFK_MAPPINGGROUP_MAPPING = New Global.System.Data.DataRelation(ha.hy.bn, New Global.System.Data.DataColumn() {Me.tableMAPPINGGROUP.IDColumn}, New Global.System.Data.DataColumn() {Me.tableMAPPING.MAPPINGGROUPIDColumn}, false)
        Me.Relations.Add(Me.relationFK_MAPPINGGROUP_MAPPING)
        relationFK_MAP_IDIMAPFROMSET = New Global.System.Data.DataRelation(ha.hy.bO, New Global.System.Data.DataColumn() {Me.tableMAPFROMSET.IDColumn}, New Global.System.Data.DataColumn() {Me.tableMAPPING.MAPFROMSETIDColumn}, false)
        Me.Relations.Add(Me.relationFK_MAP_IDIMAPFROMSET)
        relationFK_MAP_IDIPROP = New Global.System.Data.DataRelation(ha.hy.bo2, New Global.System.Data.DataColumn() {Me.tableMAPPROPERTIES.IDColumn}, New Global.System.Data.DataColumn() {Me.tableMAPPING.PROPIDColumn}, false)
        Me.Relations.Add(Me.relationFK_MAP_IDIPROP)
        relationFK_MF_IDIPROP = New Global.System.Data.DataRelation(ha.hy.bP, New Global.System.Data.DataColumn() {Me.tableMAPPROPERTIES.IDColumn}, New Global.System.Data.DataColumn() {Me.tableMAPFROM.PROPIDColumn}, false)
        Me.Relations.Add(Me.relationFK_MF_IDIPROP)
        relationFK_MF_IDIMAPFROMSET = New Global.System.Data.DataRelation(ha.hy.bp2, New Global.System.Data.DataColumn() {Me.tableMAPFROMSET.IDColumn}, New Global.System.Data.DataColumn() {Me.tableMAPFROM.MAPFROMSETIDColumn}, false)
        Me.Relations.Add(Me.relationFK_MF_IDIMAPFROMSET)
        relationFK_VALUE_IDIVALUESET = New Global.System.Data.DataRelation(ha.hy.BY, New Global.System.Data.DataColumn() {Me.tableMAPVALUESET.IDColumn}, New Global.System.Data.DataColumn() {Me.tableMAPVALUE.VALUESETIDColumn}, false)
        Me.Relations.Add(Me.relationFK_VALUE_IDIVALUESET)
        relationFK_MFS_IDIPROP = New Global.System.Data.DataRelation(ha.hy.bQ, New Global.System.Data.DataColumn() {Me.tableMAPPROPERTIES.IDColumn}, New Global.System.Data.DataColumn() {Me.tableMAPFROMSET.PROPIDColumn}, false)
        Me.Relations.Add(Me.relationFK_MFS_IDIPROP)
        relationFK_MS_IDIPROP = New Global.System.Data.DataRelation(ha.hy.bq2, New Global.System.Data.DataColumn() {Me.tableMAPPROPERTIES.IDColumn}, New Global.System.Data.DataColumn() {Me.tableMAPPINGSET.PROPIDColumn}, false)
        Me.Relations.Add(Me.relationFK_MS_IDIPROP)
        relationFK_PROP_IDIVALUESET = New Global.System.Data.DataRelation(ha.hy.be, New Global.System.Data.DataColumn() {Me.tableMAPVALUESET.IDColumn}, New Global.System.Data.DataColumn() {Me.tableMAPPROPERTIES.VALUESETIDColumn}, false)
        Me.Relations.Add(Me.relationFK_PROP_IDIVALUESET)
        relationFK_LEFT_FROM = New Global.System.Data.DataRelation(ha.hy.bR, New Global.System.Data.DataColumn() {Me.tableMAPFROMSET.IDColumn}, New Global.System.Data.DataColumn() {Me.tableMAPPINGCONDITION.LEFTFROMIDColumn}, false)
        Me.Relations.Add(Me.relationFK_LEFT_FROM)
        relationFK_RIGHT_FROM = New Global.System.Data.DataRelation(ha.hy.br2, New Global.System.Data.DataColumn() {Me.tableMAPFROMSET.IDColumn}, New Global.System.Data.DataColumn() {Me.tableMAPPINGCONDITION.RIGHTFROMIDColumn}, false)
        Me.Relations.Add(Me.relationFK_RIGHT_FROM)
        relationFK_IDIMAPPINGCONDITION_IDIMAPPINGGROUP = New Global.System.Data.DataRelation(ha.hy.bS, New Global.System.Data.DataColumn() {Me.tableMAPPINGGROUP.IDColumn}, New Global.System.Data.DataColumn() {Me.tableMAPPINGCONDITION.MAPPINGGROUPIDColumn}, false)
        Me.Relations.Add(Me.relationFK_IDIMAPPINGCONDITION_IDIMAPPINGGROUP)
        relationFK_MG_IDIPROP = New Global.System.Data.DataRelation(ha.hy.bs2, New Global.System.Data.DataColumn() {Me.tableMAPPROPERTIES.IDColumn}, New Global.System.Data.DataColumn() {Me.tableMAPPINGGROUP.PROPIDColumn}, false)
        Me.Relations.Add(Me.relationFK_MG_IDIPROP)
        relationFK_MAPPINGSET_IDIMAPPINGGROUP = New Global.System.Data.DataRelation(ha.hy.bT, New Global.System.Data.DataColumn() {Me.tableMAPPINGSET.IDColumn}, New Global.System.Data.DataColumn() {Me.tableMAPPINGGROUP.MAPPINGSETIDColumn}, false)
        Me.Relations.Add(Me.relationFK_MAPPINGSET_IDIMAPPINGGROUP)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Private Function ShouldSerializeMAPFROM() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Private Function ShouldSerializeMAPFROMSET() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Private Function ShouldSerializeMAPPING() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Private Function ShouldSerializeMAPPINGSET() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Private Function ShouldSerializeMAPPROPERTIES() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Private Function ShouldSerializeMAPVALUESET() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Private Function ShouldSerializeMAPVALUE() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Private Function ShouldSerializeMAPPINGCONDITION() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Private Function ShouldSerializeMAPPINGGROUP() As Boolean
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
        Dim ds As Mappings = New Mappings()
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
                    schema = CType(schemas.Current, Global.System.Xml.Schema.XmlSchema)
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
    
    Public Property TBSite() As PELVORIO.SiteInfo
        Get
            Return m_oSite
        End Get
        Set
            m_oSite = Value
        End Set
    End Property
    
    Private ReadOnly Property TBLayout() As Layout
        Get
            If m_oSite Is Nothing Then
                Return Nothing
            Else
                Return m_oSite.TBLayout
            End If
        End Get
    End Property
    
    Private ReadOnly Property TBUserTables() As UserTables
        Get
            If m_oSite Is Nothing Then
                Return Nothing
            Else
                Return m_oSite.TBUserTables
            End If
        End Get
    End Property
    
    Private ReadOnly Property TBScripts() As RTScripts
        Get
            If m_oSite Is Nothing Then
                Return Nothing
            Else
                Return m_oSite.TBScripts
            End If
        End Get
    End Property
    
    Public Sub New(ByVal TBSite As PELVORIO.SiteInfo)
        MyClass.New
        TBSite.SetTBMappings(Me)
    End Sub
    
    Public Function AddMappingSet(Optional InLayout As Layout.DATALAYOUTRow = Nothing, Optional OutLayout As Layout.DATALAYOUTRow = Nothing) As MAPPINGSETRow
        Dim MapSet = MAPPINGSET.NewMAPPINGSETRow
        With MapSet
            .SITEID = TBSite.SiteRow().SITEID
            .ID = 0
            .NAME = ha.hy.bu2
            .Editable = True
            If Not InLayout Is Nothing Then .InputLayout = InLayout
            If Not OutLayout Is Nothing Then .OutputLayout = OutLayout
        End With
        
        MAPPINGSET.AddMAPPINGSETRow(MapSet)
        AddMappingSet = MapSet
    End Function
    
    Public Function AddMappingSetLike(MapSet As MAPPINGSETRow, dsLayout As Layout, dsUserTables As UserTables, dsTableData As TableData) As MAPPINGSETRow
        Dim rMapSet As MAPPINGSETRow = Nothing
        Dim rSrcInputLayout As Layout.DATALAYOUTRow
        Dim rSrcOutputLayout As Layout.DATALAYOUTRow
        Dim rMapProp As MAPVALUERow
        
        If Not MapSet Is Nothing Then
            rMapSet = MAPPINGSET.NewMAPPINGSETRow
            rMapSet.ID = 0
            rMapSet.SITEID = TBSite.SiteRow().SITEID
            If Not MapSet.IsNAMENull Then rMapSet.NAME = MapSet.NAME
            rMapSet.MakePropertiesLike(MapSet.Properties)
            If Not MapSet.Properties Is Nothing Then
                For Each rMapProp In MapSet.Properties.Values(True)
                    rMapSet.Properties.AddValueLike(rMapProp)
                Next
            End If
            MAPPINGSET.AddMAPPINGSETRow(rMapSet)
            TBGlobals.SetAddLikeObject(rMapSet.SITEID, MapSet.ID, rMapSet)
            rSrcInputLayout = Nothing
            rSrcOutputLayout = Nothing
            Dim rMapGroup As MAPPINGGROUPRow
            Dim lstrMapGroups As MAPPINGGROUPRow()
            If Not MapSet.Properties Is Nothing Then
                Dim rLtrLayout As Layout.DATALAYOUTRow
                'set Input and Output (if not nothing).
                rLtrLayout = Nothing
                rMapProp = MapSet.Properties.Value(0, 0)
                If Not rMapProp Is Nothing AndAlso rMapProp.NumType = TBGlobals.ValueTypes.vtLayout AndAlso Not rMapProp.IsVALUENUMBERNull Then
                    rSrcInputLayout = dsLayout.DATALAYOUT.FindByID(rMapProp.VALUENUMBER)
                    If Not rSrcInputLayout Is Nothing AndAlso rSrcInputLayout.IsInLibrary Then
                        rLtrLayout = TBLayout.DATALAYOUT.FindDataLayout(rSrcInputLayout.LibraryItem)
                        If Not rLtrLayout Is Nothing Then
                            rMapSet.InputLayout = rLtrLayout
                            rMapSet.InputLayout.UsingFieldLookups = True 'want to lookup fields out of the clone lib.
                            TBGlobals.SetDataLayoutLike(rLtrLayout, rSrcInputLayout)
                        End If
                    End If
                End If
                
                rLtrLayout = Nothing
                rMapProp = MapSet.Properties.Value(0, 1)
                If Not rMapProp Is Nothing AndAlso rMapProp.NumType = TBGlobals.ValueTypes.vtLayout AndAlso Not rMapProp.IsVALUENUMBERNull Then
                    rSrcOutputLayout = dsLayout.DATALAYOUT.FindByID(rMapProp.VALUENUMBER)
                    If Not rSrcOutputLayout Is Nothing AndAlso rSrcOutputLayout.IsInLibrary Then
                        rLtrLayout = TBLayout.DATALAYOUT.FindDataLayout(rSrcOutputLayout.LibraryItem)
                        If Not rLtrLayout Is Nothing Then
                            rMapSet.OutputLayout = rLtrLayout
                            rMapSet.OutputLayout.UsingFieldLookups = True
                            TBGlobals.SetDataLayoutLike(rLtrLayout, rSrcOutputLayout)
                        End If
                    End If
                End If
            End If

            If Not rMapSet.InputLayout Is Nothing Then rMapSet.InputLayout.InitFieldLookups(rSrcInputLayout)
            If Not rMapSet.OutputLayout Is Nothing Then rMapSet.OutputLayout.InitFieldLookups(rSrcOutputLayout)

            'Clone Mapping Groups
            lstrMapGroups = MapSet.MappingGroups(True, False)
            For Each rMapGroup In lstrMapGroups
                rMapSet.AddMappingGroupLike(rMapGroup, dsLayout, dsUserTables, dsTableData, rMapGroup.SEQUENCE)
            Next
            If Not rMapSet.InputLayout Is Nothing Then rMapSet.InputLayout.ResetFieldLookups()
            If Not rMapSet.OutputLayout Is Nothing Then rMapSet.OutputLayout.ResetFieldLookups()
        End If
        AddMappingSetLike = rMapSet
    End Function
    
    Friend Sub EnableIDMaint()
        MAPFROM.EnableIDMaint()
        MAPFROMSET.EnableIDMaint()
        MAPPINGCONDITION.EnableIDMaint()
        MAPPING.EnableIDMaint()
        MAPPINGGROUP.EnableIDMaint()
        MAPPINGSET.EnableIDMaint()
        MAPPROPERTIES.EnableIDMaint()
        MAPVALUE.EnableIDMaint()
        MAPVALUESET.EnableIDMaint()
    End Sub
    
    Friend Sub DisableIDMaint()
        MAPFROM.DisableIDMaint()
        MAPFROMSET.DisableIDMaint()
        MAPPINGCONDITION.DisableIDMaint()
        MAPPING.DisableIDMaint()
        MAPPINGGROUP.DisableIDMaint()
        MAPPINGSET.DisableIDMaint()
        MAPPROPERTIES.DisableIDMaint()
        MAPVALUE.DisableIDMaint()
        MAPVALUESET.DisableIDMaint()
    End Sub
    
    Friend Sub InitEventHandlers()
        m_dictMapGroupAdding = New Generic.Dictionary(Of MAPPINGGROUPRow, MAPPINGSETRow)
        m_dictMapGroupDeleting = New Generic.Dictionary(Of MAPPINGGROUPRow, MAPPINGSETRow)

        m_dictMappingAdding = New Generic.Dictionary(Of MAPPINGRow, MAPPINGGROUPRow)
        m_dictMappingDeleting = New Generic.Dictionary(Of MAPPINGRow, MAPPINGGROUPRow)

        m_dictConditionAdding = New Generic.Dictionary(Of MAPPINGCONDITIONRow, MAPPINGGROUPRow)
        m_dictConditionDeleting = New Generic.Dictionary(Of MAPPINGCONDITIONRow, MAPPINGGROUPRow)
        EnableEventHandlers()
    End Sub
    
    Friend Sub EnableEventHandlers()
        MAPFROM.EnableEventHandlers()
        MAPFROMSET.EnableEventHandlers()
        MAPPINGCONDITION.EnableEventHandlers()
        MAPPING.EnableEventHandlers()
        MAPPINGGROUP.EnableEventHandlers()
        MAPPINGSET.EnableEventHandlers()
        MAPPROPERTIES.EnableEventHandlers()
        MAPVALUE.EnableEventHandlers()
        MAPVALUESET.EnableEventHandlers()
        
        AddHandler MAPPINGGROUP.MAPPINGGROUPRowChanging, AddressOf Me.MapGroup_MAPPINGGROUPRowChanging
        AddHandler MAPPINGGROUP.MAPPINGGROUPRowChanged, AddressOf Me.MapGroup_MAPPINGGROUPRowChanged
        AddHandler MAPPINGGROUP.MAPPINGGROUPRowDeleting, AddressOf Me.MapGroup_MAPPINGGROUPRowDeleting
        AddHandler MAPPINGGROUP.MAPPINGGROUPRowDeleted, AddressOf Me.MapGroup_MAPPINGGROUPRowDeleted
        
        AddHandler MAPPING.MAPPINGRowChanging, AddressOf Me.Mapping_MappingRowChanging
        AddHandler MAPPING.MAPPINGRowChanged, AddressOf Me.Mapping_MappingRowChanged
        AddHandler MAPPING.MAPPINGRowDeleting, AddressOf Me.Mapping_MappingRowDeleting
        AddHandler MAPPING.MAPPINGRowDeleted, AddressOf Me.Mapping_MappingRowDeleted

        AddHandler MAPPINGCONDITION.MAPPINGCONDITIONRowChanging, AddressOf Me.Mapping_MAPPINGCONDITIONRowChanging
        AddHandler MAPPINGCONDITION.MAPPINGCONDITIONRowChanged, AddressOf Me.Mapping_MAPPINGCONDITIONRowChanged
        AddHandler MAPPINGCONDITION.MAPPINGCONDITIONRowDeleting, AddressOf Me.Mapping_MAPPINGCONDITIONRowDeleting
        AddHandler MAPPINGCONDITION.MAPPINGCONDITIONRowDeleted, AddressOf Me.Mapping_MAPPINGCONDITIONRowDeleted

        AddHandler MAPVALUE.MAPVALUERowChanged, AddressOf Me.MapValueRowChanged
        AddHandler MAPFROM.MAPFROMRowChanged, AddressOf Me.MapFromRowChanged

    End Sub
    
    Friend Sub DisableEventHandlers()
        MAPFROM.DisableEventHandlers()
        MAPFROMSET.DisableEventHandlers()
        MAPPINGCONDITION.DisableEventHandlers()
        MAPPING.DisableEventHandlers()
        MAPPINGGROUP.DisableEventHandlers()
        MAPPINGSET.DisableEventHandlers()
        MAPPROPERTIES.DisableEventHandlers()
        MAPVALUE.DisableEventHandlers()
        MAPVALUESET.DisableEventHandlers()
        
        RemoveHandler MAPPINGGROUP.MAPPINGGROUPRowChanging, AddressOf Me.MapGroup_MAPPINGGROUPRowChanging
        RemoveHandler MAPPINGGROUP.MAPPINGGROUPRowChanged, AddressOf Me.MapGroup_MAPPINGGROUPRowChanged
        RemoveHandler MAPPINGGROUP.MAPPINGGROUPRowDeleting, AddressOf Me.MapGroup_MAPPINGGROUPRowDeleting
        RemoveHandler MAPPINGGROUP.MAPPINGGROUPRowDeleted, AddressOf Me.MapGroup_MAPPINGGROUPRowDeleted
        
        RemoveHandler MAPPING.MAPPINGRowChanging, AddressOf Me.Mapping_MappingRowChanging
        RemoveHandler MAPPING.MAPPINGRowChanged, AddressOf Me.Mapping_MappingRowChanged
        RemoveHandler MAPPING.MAPPINGRowDeleting, AddressOf Me.Mapping_MappingRowDeleting
        RemoveHandler MAPPING.MAPPINGRowDeleted, AddressOf Me.Mapping_MappingRowDeleted

        RemoveHandler MAPPINGCONDITION.MAPPINGCONDITIONRowChanging, AddressOf Me.Mapping_MAPPINGCONDITIONRowChanging
        RemoveHandler MAPPINGCONDITION.MAPPINGCONDITIONRowChanged, AddressOf Me.Mapping_MAPPINGCONDITIONRowChanged
        RemoveHandler MAPPINGCONDITION.MAPPINGCONDITIONRowDeleting, AddressOf Me.Mapping_MAPPINGCONDITIONRowDeleting
        RemoveHandler MAPPINGCONDITION.MAPPINGCONDITIONRowDeleted, AddressOf Me.Mapping_MAPPINGCONDITIONRowDeleted

        RemoveHandler MAPVALUE.MAPVALUERowChanged, AddressOf Me.MapValueRowChanged
        RemoveHandler MAPFROM.MAPFROMRowChanged, AddressOf Me.MapFromRowChanged
    End Sub
    
End Class
