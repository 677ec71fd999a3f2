Partial Public Class Layout
    Inherits Global.System.Data.DataSet
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Private Sub InitClass()
        Me.DataSetName = TextResources.StringTable.LayoutDataSetName()
        Me.Prefix = TextResources.StringTable.DefaultText()
        Me.Namespace = TextResources.StringTable.LayoutNamespace()
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableFIELDSET = New FIELDSETDataTable()
        MyBase.Tables.Add(Me.tableFIELDSET)
        Me.tableFIELDLIST = New FIELDLISTDataTable()
        MyBase.Tables.Add(Me.tableFIELDLIST)
        Me.tableFORMATSET = New FORMATSETDataTable()
        MyBase.Tables.Add(Me.tableFORMATSET)
        Me.tableFORMAT = New FORMATDataTable()
        MyBase.Tables.Add(Me.tableFORMAT)
        Me.tableFIELD = New FIELDDataTable()
        MyBase.Tables.Add(Me.tableFIELD)
        Me.tableDATALAYOUT = New DATALAYOUTDataTable()
        MyBase.Tables.Add(Me.tableDATALAYOUT)
        Me.tableRECORDSET = New RECORDSETDataTable()
        MyBase.Tables.Add(Me.tableRECORDSET)
        Me.tableRECORDLIST = New RECORDLISTDataTable()
        MyBase.Tables.Add(Me.tableRECORDLIST)
        Me.tableRECORD = New RECORDDataTable()
        MyBase.Tables.Add(Me.tableRECORD)
        Me.tablePROPERTIES = New PROPERTIESDataTable()
        MyBase.Tables.Add(Me.tablePROPERTIES)
        Me.tableVALUESET = New VALUESETDataTable()
        MyBase.Tables.Add(Me.tableVALUESET)
        Me.tableVALUE = New VALUEDataTable()
        MyBase.Tables.Add(Me.tableVALUE)
        Me.tableLAYOBJECTINFO = New LAYOBJECTINFODataTable()
        MyBase.Tables.Add(Me.tableLAYOBJECTINFO)
        Me.tableCATEGORYLIST = New CATEGORYLISTDataTable()
        MyBase.Tables.Add(Me.tableCATEGORYLIST)
        Me.tableCATEGORYSET = New CATEGORYSETDataTable()
        MyBase.Tables.Add(Me.tableCATEGORYSET)
        Dim fkc As Global.System.Data.ForeignKeyConstraint
        fkc = New Global.System.Data.ForeignKeyConstraint(TextResources.StringTable.FK_FLDLIST_IDIFIELD(), New Global.System.Data.DataColumn() {Me.tableFIELD.IDColumn}, New Global.System.Data.DataColumn() {Me.tableFIELDLIST.FIELDIDColumn})
        Me.tableFIELDLIST.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint(TextResources.StringTable.FK_FLDLIST_IDIFIELDSET(), New Global.System.Data.DataColumn() {Me.tableFIELDSET.IDColumn}, New Global.System.Data.DataColumn() {Me.tableFIELDLIST.FIELDSETIDColumn})
        Me.tableFIELDLIST.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint(TextResources.StringTable.FK_FORMAT_IDIFORMATSET1(), New Global.System.Data.DataColumn() {Me.tableFORMATSET.IDColumn}, New Global.System.Data.DataColumn() {Me.tableFORMAT.FORMATSETIDColumn})
        Me.tableFORMAT.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint(TextResources.StringTable.FK_FIELD_IDIRECORD(), New Global.System.Data.DataColumn() {Me.tableRECORD.IDColumn}, New Global.System.Data.DataColumn() {Me.tableFIELD.RECORDIDColumn})
        Me.tableFIELD.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint(TextResources.StringTable.FK_FIELD_IDIPROP(), New Global.System.Data.DataColumn() {Me.tablePROPERTIES.IDColumn}, New Global.System.Data.DataColumn() {Me.tableFIELD.PROPIDColumn})
        Me.tableFIELD.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.SetNull
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint(TextResources.StringTable.FK_FIELD_IDIFIELDSETC(), New Global.System.Data.DataColumn() {Me.tableFIELDSET.IDColumn}, New Global.System.Data.DataColumn() {Me.tableFIELD.CASCADEDFIELDSETIDColumn})
        Me.tableFIELD.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.SetNull
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint(TextResources.StringTable.FK_FIELD_IDIFIELDSETR(), New Global.System.Data.DataColumn() {Me.tableFIELDSET.IDColumn}, New Global.System.Data.DataColumn() {Me.tableFIELD.RELATEDFIELDSETIDColumn})
        Me.tableFIELD.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.SetNull
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint(TextResources.StringTable.FK_FIELD_IDIFORMATSET(), New Global.System.Data.DataColumn() {Me.tableFORMATSET.IDColumn}, New Global.System.Data.DataColumn() {Me.tableFIELD.FORMATSETIDColumn})
        Me.tableFIELD.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.SetNull
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint(TextResources.StringTable.FK_FIELD_IDIFORMAT(), New Global.System.Data.DataColumn() {Me.tableFORMAT.IDColumn}, New Global.System.Data.DataColumn() {Me.tableFIELD.CURRENTFORMATIDColumn})
        Me.tableFIELD.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.SetNull
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint(TextResources.StringTable.FK_PROPERTIES_DATALAYOUT(), New Global.System.Data.DataColumn() {Me.tablePROPERTIES.IDColumn}, New Global.System.Data.DataColumn() {Me.tableDATALAYOUT.PROPIDColumn})
        Me.tableDATALAYOUT.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.SetNull
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint(TextResources.StringTable.FK_DL_IDIRECORDSET(), New Global.System.Data.DataColumn() {Me.tableRECORDSET.IDColumn}, New Global.System.Data.DataColumn() {Me.tableDATALAYOUT.RECSETIDColumn})
        Me.tableDATALAYOUT.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.SetNull
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint(TextResources.StringTable.FK_DL_IDIINCATSET(), New Global.System.Data.DataColumn() {Me.tableCATEGORYSET.IDColumn}, New Global.System.Data.DataColumn() {Me.tableDATALAYOUT.INPUTCATSETIDColumn})
        Me.tableDATALAYOUT.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.SetNull
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint(TextResources.StringTable.FK_DL_IDIOUTCATSET(), New Global.System.Data.DataColumn() {Me.tableCATEGORYSET.IDColumn}, New Global.System.Data.DataColumn() {Me.tableDATALAYOUT.OUTPUTCATSETIDColumn})
        Me.tableDATALAYOUT.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.SetNull
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint(TextResources.StringTable.FK_RS_IDIPARENTSET(), New Global.System.Data.DataColumn() {Me.tableRECORDSET.IDColumn}, New Global.System.Data.DataColumn() {Me.tableRECORDSET.PARENTSETIDColumn})
        Me.tableRECORDSET.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint(TextResources.StringTable.FK_RL_IDIRECORD(), New Global.System.Data.DataColumn() {Me.tableRECORD.IDColumn}, New Global.System.Data.DataColumn() {Me.tableRECORDLIST.RECORDIDColumn})
        Me.tableRECORDLIST.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint(TextResources.StringTable.FK_RL_IDISUBSET(), New Global.System.Data.DataColumn() {Me.tableRECORDSET.IDColumn}, New Global.System.Data.DataColumn() {Me.tableRECORDLIST.SUBSETIDColumn})
        Me.tableRECORDLIST.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.SetNull
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint(TextResources.StringTable.FK_RL_IDIRECORDSET(), New Global.System.Data.DataColumn() {Me.tableRECORDSET.IDColumn}, New Global.System.Data.DataColumn() {Me.tableRECORDLIST.RECSETIDColumn})
        Me.tableRECORDLIST.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint(TextResources.StringTable.FK_REC_IDIPROP(), New Global.System.Data.DataColumn() {Me.tablePROPERTIES.IDColumn}, New Global.System.Data.DataColumn() {Me.tableRECORD.PROPIDColumn})
        Me.tableRECORD.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.SetNull
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint(TextResources.StringTable.FK_PROP_IDIVALUESET(), New Global.System.Data.DataColumn() {Me.tableVALUESET.IDColumn}, New Global.System.Data.DataColumn() {Me.tablePROPERTIES.VALUESETIDColumn})
        Me.tablePROPERTIES.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.SetNull
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint(TextResources.StringTable.FK_VALUE_IDIVALUESET(), New Global.System.Data.DataColumn() {Me.tableVALUESET.IDColumn}, New Global.System.Data.DataColumn() {Me.tableVALUE.VALUESETIDColumn})
        Me.tableVALUE.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint(TextResources.StringTable.FK_CATLIST_IDICATSET(), New Global.System.Data.DataColumn() {Me.tableCATEGORYSET.IDColumn}, New Global.System.Data.DataColumn() {Me.tableCATEGORYLIST.CATSETIDColumn})
        Me.tableCATEGORYLIST.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint(TextResources.StringTable.FK_CATLIST_IDIFIELDSET(), New Global.System.Data.DataColumn() {Me.tableFIELDSET.IDColumn}, New Global.System.Data.DataColumn() {Me.tableCATEGORYLIST.FIELDSETIDColumn})
        Me.tableCATEGORYLIST.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.SetNull
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint(TextResources.StringTable.FK_CATLIST_IDIPROP(), New Global.System.Data.DataColumn() {Me.tablePROPERTIES.IDColumn}, New Global.System.Data.DataColumn() {Me.tableCATEGORYLIST.PROPIDColumn})
        Me.tableCATEGORYLIST.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.SetNull
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        Me.relationFK_FLDLIST_IDIFIELD = New Global.System.Data.DataRelation(TextResources.StringTable.FK_FLDLIST_IDIFIELD(), New Global.System.Data.DataColumn() {Me.tableFIELD.IDColumn}, New Global.System.Data.DataColumn() {Me.tableFIELDLIST.FIELDIDColumn}, false)
        Me.Relations.Add(Me.relationFK_FLDLIST_IDIFIELD)
        Me.relationFK_FLDLIST_IDIFIELDSET = New Global.System.Data.DataRelation(TextResources.StringTable.FK_FLDLIST_IDIFIELDSET(), New Global.System.Data.DataColumn() {Me.tableFIELDSET.IDColumn}, New Global.System.Data.DataColumn() {Me.tableFIELDLIST.FIELDSETIDColumn}, false)
        Me.Relations.Add(Me.relationFK_FLDLIST_IDIFIELDSET)
        Me.relationFK_FORMAT_IDIFORMATSET1 = New Global.System.Data.DataRelation(TextResources.StringTable.FK_FORMAT_IDIFORMATSET1(), New Global.System.Data.DataColumn() {Me.tableFORMATSET.IDColumn}, New Global.System.Data.DataColumn() {Me.tableFORMAT.FORMATSETIDColumn}, false)
        Me.Relations.Add(Me.relationFK_FORMAT_IDIFORMATSET1)
        Me.relationFK_RL_IDIRECORD = New Global.System.Data.DataRelation(TextResources.StringTable.FK_RL_IDIRECORD(), New Global.System.Data.DataColumn() {Me.tableRECORD.IDColumn}, New Global.System.Data.DataColumn() {Me.tableRECORDLIST.RECORDIDColumn}, false)
        Me.Relations.Add(Me.relationFK_RL_IDIRECORD)
        Me.relationFK_RL_IDISUBSET = New Global.System.Data.DataRelation(TextResources.StringTable.FK_RL_IDISUBSET(), New Global.System.Data.DataColumn() {Me.tableRECORDSET.IDColumn}, New Global.System.Data.DataColumn() {Me.tableRECORDLIST.SUBSETIDColumn}, false)
        Me.Relations.Add(Me.relationFK_RL_IDISUBSET)
        Me.relationFK_RL_IDIRECORDSET = New Global.System.Data.DataRelation(TextResources.StringTable.FK_RL_IDIRECORDSET(), New Global.System.Data.DataColumn() {Me.tableRECORDSET.IDColumn}, New Global.System.Data.DataColumn() {Me.tableRECORDLIST.RECSETIDColumn}, false)
        Me.Relations.Add(Me.relationFK_RL_IDIRECORDSET)
        Me.relationFK_VALUE_IDIVALUESET = New Global.System.Data.DataRelation(TextResources.StringTable.FK_VALUE_IDIVALUESET(), New Global.System.Data.DataColumn() {Me.tableVALUESET.IDColumn}, New Global.System.Data.DataColumn() {Me.tableVALUE.VALUESETIDColumn}, false)
        Me.Relations.Add(Me.relationFK_VALUE_IDIVALUESET)
        Me.relationFK_FIELD_IDIRECORD = New Global.System.Data.DataRelation(TextResources.StringTable.FK_FIELD_IDIRECORD(), New Global.System.Data.DataColumn() {Me.tableRECORD.IDColumn}, New Global.System.Data.DataColumn() {Me.tableFIELD.RECORDIDColumn}, false)
        Me.Relations.Add(Me.relationFK_FIELD_IDIRECORD)
        Me.relationFK_FIELD_IDIPROP = New Global.System.Data.DataRelation(TextResources.StringTable.FK_FIELD_IDIPROP(), New Global.System.Data.DataColumn() {Me.tablePROPERTIES.IDColumn}, New Global.System.Data.DataColumn() {Me.tableFIELD.PROPIDColumn}, false)
        Me.Relations.Add(Me.relationFK_FIELD_IDIPROP)
        Me.relationFK_FIELD_IDIFIELDSETC = New Global.System.Data.DataRelation(TextResources.StringTable.FK_FIELD_IDIFIELDSETC(), New Global.System.Data.DataColumn() {Me.tableFIELDSET.IDColumn}, New Global.System.Data.DataColumn() {Me.tableFIELD.CASCADEDFIELDSETIDColumn}, false)
        Me.Relations.Add(Me.relationFK_FIELD_IDIFIELDSETC)
        Me.relationFK_FIELD_IDIFIELDSETR = New Global.System.Data.DataRelation(TextResources.StringTable.FK_FIELD_IDIFIELDSETR(), New Global.System.Data.DataColumn() {Me.tableFIELDSET.IDColumn}, New Global.System.Data.DataColumn() {Me.tableFIELD.RELATEDFIELDSETIDColumn}, false)
        Me.Relations.Add(Me.relationFK_FIELD_IDIFIELDSETR)
        Me.relationFK_FIELD_IDIFORMATSET = New Global.System.Data.DataRelation(TextResources.StringTable.FK_FIELD_IDIFORMATSET(), New Global.System.Data.DataColumn() {Me.tableFORMATSET.IDColumn}, New Global.System.Data.DataColumn() {Me.tableFIELD.FORMATSETIDColumn}, false)
        Me.Relations.Add(Me.relationFK_FIELD_IDIFORMATSET)
        Me.relationFK_FIELD_IDIFORMAT = New Global.System.Data.DataRelation(TextResources.StringTable.FK_FIELD_IDIFORMAT(), New Global.System.Data.DataColumn() {Me.tableFORMAT.IDColumn}, New Global.System.Data.DataColumn() {Me.tableFIELD.CURRENTFORMATIDColumn}, false)
        Me.Relations.Add(Me.relationFK_FIELD_IDIFORMAT)
        Me.relationFK_PROPERTIES_DATALAYOUT = New Global.System.Data.DataRelation(TextResources.StringTable.FK_PROPERTIES_DATALAYOUT(), New Global.System.Data.DataColumn() {Me.tablePROPERTIES.IDColumn}, New Global.System.Data.DataColumn() {Me.tableDATALAYOUT.PROPIDColumn}, false)
        Me.Relations.Add(Me.relationFK_PROPERTIES_DATALAYOUT)
        Me.relationFK_DL_IDIRECORDSET = New Global.System.Data.DataRelation(TextResources.StringTable.FK_DL_IDIRECORDSET(), New Global.System.Data.DataColumn() {Me.tableRECORDSET.IDColumn}, New Global.System.Data.DataColumn() {Me.tableDATALAYOUT.RECSETIDColumn}, false)
        Me.Relations.Add(Me.relationFK_DL_IDIRECORDSET)
        Me.relationFK_DL_IDIINCATSET = New Global.System.Data.DataRelation(TextResources.StringTable.FK_DL_IDIINCATSET(), New Global.System.Data.DataColumn() {Me.tableCATEGORYSET.IDColumn}, New Global.System.Data.DataColumn() {Me.tableDATALAYOUT.INPUTCATSETIDColumn}, false)
        Me.Relations.Add(Me.relationFK_DL_IDIINCATSET)
        Me.relationFK_DL_IDIOUTCATSET = New Global.System.Data.DataRelation(TextResources.StringTable.FK_DL_IDIOUTCATSET(), New Global.System.Data.DataColumn() {Me.tableCATEGORYSET.IDColumn}, New Global.System.Data.DataColumn() {Me.tableDATALAYOUT.OUTPUTCATSETIDColumn}, false)
        Me.Relations.Add(Me.relationFK_DL_IDIOUTCATSET)
        Me.relationFK_RS_IDIPARENTSET = New Global.System.Data.DataRelation(TextResources.StringTable.FK_RS_IDIPARENTSET(), New Global.System.Data.DataColumn() {Me.tableRECORDSET.IDColumn}, New Global.System.Data.DataColumn() {Me.tableRECORDSET.PARENTSETIDColumn}, false)
        Me.Relations.Add(Me.relationFK_RS_IDIPARENTSET)
        Me.relationFK_REC_IDIPROP = New Global.System.Data.DataRelation(TextResources.StringTable.FK_REC_IDIPROP(), New Global.System.Data.DataColumn() {Me.tablePROPERTIES.IDColumn}, New Global.System.Data.DataColumn() {Me.tableRECORD.PROPIDColumn}, false)
        Me.Relations.Add(Me.relationFK_REC_IDIPROP)
        Me.relationFK_PROP_IDIVALUESET = New Global.System.Data.DataRelation(TextResources.StringTable.FK_PROP_IDIVALUESET(), New Global.System.Data.DataColumn() {Me.tableVALUESET.IDColumn}, New Global.System.Data.DataColumn() {Me.tablePROPERTIES.VALUESETIDColumn}, false)
        Me.Relations.Add(Me.relationFK_PROP_IDIVALUESET)
        Me.relationFK_CATLIST_IDICATSET = New Global.System.Data.DataRelation(TextResources.StringTable.FK_CATLIST_IDICATSET(), New Global.System.Data.DataColumn() {Me.tableCATEGORYSET.IDColumn}, New Global.System.Data.DataColumn() {Me.tableCATEGORYLIST.CATSETIDColumn}, false)
        Me.Relations.Add(Me.relationFK_CATLIST_IDICATSET)
        Me.relationFK_CATLIST_IDIFIELDSET = New Global.System.Data.DataRelation(TextResources.StringTable.FK_CATLIST_IDIFIELDSET(), New Global.System.Data.DataColumn() {Me.tableFIELDSET.IDColumn}, New Global.System.Data.DataColumn() {Me.tableCATEGORYLIST.FIELDSETIDColumn}, false)
        Me.Relations.Add(Me.relationFK_CATLIST_IDIFIELDSET)
        Me.relationFK_CATLIST_IDIPROP = New Global.System.Data.DataRelation(TextResources.StringTable.FK_CATLIST_IDIPROP(), New Global.System.Data.DataColumn() {Me.tablePROPERTIES.IDColumn}, New Global.System.Data.DataColumn() {Me.tableCATEGORYLIST.PROPIDColumn}, false)
        Me.Relations.Add(Me.relationFK_CATLIST_IDIPROP)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Private Function ShouldSerializeFIELDSET() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Private Function ShouldSerializeFIELDLIST() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Private Function ShouldSerializeFORMATSET() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Private Function ShouldSerializeFORMAT() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Private Function ShouldSerializeFIELD() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Private Function ShouldSerializeDATALAYOUT() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Private Function ShouldSerializeRECORDSET() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Private Function ShouldSerializeRECORDLIST() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Private Function ShouldSerializeRECORD() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Private Function ShouldSerializePROPERTIES() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Private Function ShouldSerializeVALUESET() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Private Function ShouldSerializeVALUE() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Private Function ShouldSerializeLAYOBJECTINFO() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Private Function ShouldSerializeCATEGORYLIST() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Private Function ShouldSerializeCATEGORYSET() As Boolean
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
        Dim ds As Layout = New Layout()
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
    
    Public Property TBSite As SiteInfo
        Get
            Return m_oSite
        End Get
        Set (value As SiteInfo)
            m_oSite = value
        End Set
    End Property
    
    Private ReadOnly Property TBMappings As Mappings
        Get
            Return m_oSite.TBMappings
        End Get
    End Property
    
    Private ReadOnly Property TBScripts As RTScripts
        Get
            Return m_oSite.TBScripts
        End Get
    End Property
    
    Private ReadOnly Property TBUserTables As UserTables
        Get
            Return m_oSite.TBUserTables
        End Get
    End Property
    
    Private ReadOnly Property TBReports As Reports
        Get
            Return m_oSite.TBReports
        End Get
    End Property
    
    Friend ReadOnly Property TBCodeLib As CodeLib
        Get
            Return m_oSite.TBCodeLib
        End Get
    End Property
    
    Public Function DataLayouts() As DATALAYOUTRow()
        Return CType(Me.DATALAYOUT.Select(TextResources.StringTable.DefaultText(), TextResources.StringTable.DefaultText(), DataViewRowState.CurrentRows),DATALAYOUTRow())
    End Function
    
    Public Function FindDataLayout(ByVal Name As String) As DATALAYOUTRow
        Dim drLayouts As DATALAYOUTRow() = CType(Me.DATALAYOUT.Select(String.Format(TextResources.StringTable.DataLayoutNameFilter(), If(Name Is Nothing, Name, Name.Replace("'", "''"))), TextResources.StringTable.DefaultText(), DataViewRowState.CurrentRows),DATALAYOUTRow())
            
        If (drLayouts.Length > 0) Then
            Return drLayouts(0)
        Else
            Return Nothing
        End If
    End Function
    
    Public Function FindDataLayout(ByVal LibraryItem As Integer) As DATALAYOUTRow
        Return Me.DATALAYOUT.FindDataLayout(LibraryItem)
    End Function
    
    Public Sub New(ByVal TBSite As SiteInfo)
        
        MyClass.New()
        TBSite.SetTBLayout (Me, True)
        
    End Sub
    
    Friend Sub EnableIDMaint()
        Me.DATALAYOUT.EnableIDMaint
        Me.CATEGORYSET.EnableIDMaint
        Me.CATEGORYLIST.EnableIDMaint
        Me.FIELD.EnableIDMaint
        Me.FIELDSET.EnableIDMaint
        Me.FIELDLIST.EnableIDMaint
        Me.FORMAT.EnableIDMaint
        Me.FORMATSET.EnableIDMaint
        Me.PROPERTIES.EnableIDMaint
        Me.RECORD.EnableIDMaint
        Me.RECORDSET.EnableIDMaint
        Me.RECORDLIST.EnableIDMaint
        Me.VALUE.EnableIDMaint
        Me.VALUESET.EnableIDMaint
    End Sub
    
    Friend Sub DisableIDMaint()
        Me.DATALAYOUT.DisableIDMaint
        Me.CATEGORYSET.DisableIDMaint
        Me.CATEGORYLIST.DisableIDMaint
        Me.FIELD.DisableIDMaint
        Me.FIELDSET.DisableIDMaint
        Me.FIELDLIST.DisableIDMaint
        Me.FORMAT.DisableIDMaint
        Me.FORMATSET.DisableIDMaint
        Me.PROPERTIES.DisableIDMaint
        Me.RECORD.DisableIDMaint
        Me.RECORDSET.DisableIDMaint
        Me.RECORDLIST.DisableIDMaint
        Me.VALUE.DisableIDMaint
        Me.VALUESET.DisableIDMaint
    End Sub
    
End Class
