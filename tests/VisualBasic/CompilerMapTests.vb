Imports System.Reflection
Imports Cmp = PELVORIO.TBGlobals.Comparators
Imports DT = PELVORIO.TBGlobals.DataTypes
Imports TD = PELVORIO.Mappings.MAPFROMSETRow.MAPFROMTRANSDefaults

' The compiler plug-in's mapping source: a CMapping class generated for a script's Map op.
Public Class CompilerMapTests
    Private Site As New SiteInfo()
    Private InDL, OutDL As Layout.DATALAYOUTRow
    Private Op As RTScripts.RUNTIMESCRIPTOPRow
    Private Big As Mappings.MAPPINGGROUPRow
    Private Code As Mappings.MAPFROMSETRow

    ' Orders (Qty, Code, Note; Qty < 10 only) map to Lines: group "Big" (Qty > 5 Or Code = B) maps
    ' Total (format 000) and Kind (translated A to Alpha); group "A" (Qty >= 5 And Code Like A*) maps
    ' Total and Note (default "none").
    Public Sub New()
        Site.CreateSite(7, "North", True)
        Site.SetTBTableData(New TableData())
        Site.DisableEventRaising()
        InDL = Site.TBLayout.DATALAYOUT.AddDataLayout(7, "Orders")
        Dim Order = InDL.RecordSet.AddRecord("Order", Nothing, TBGlobals.RecTypes.Detail)
        Dim Qty = Order.AddField("Qty", Nothing, Nothing, "", TBGlobals.FieldTypes.Standard, DT.Integer, 4, 0, False, True, Nothing)
        Dim Cd = Order.AddField("Code", Nothing, Nothing, "", TBGlobals.FieldTypes.Standard, DT.String, 4, 0, False, True, Nothing)
        Dim Note = Order.AddField("Note", Nothing, Nothing, "", TBGlobals.FieldTypes.Standard, DT.String, 9, 0, False, True, Nothing)
        OutDL = Site.TBLayout.DATALAYOUT.AddDataLayout(7, "Lines")
        Dim Line = OutDL.RecordSet.AddRecord("Line", Nothing, TBGlobals.RecTypes.Detail)
        Dim Total = Line.AddField("Total", Nothing, Nothing, "000", TBGlobals.FieldTypes.Standard, DT.String, 3, 0, False, True, Nothing)
        Dim Kind = Line.AddField("Kind", Nothing, Nothing, "", TBGlobals.FieldTypes.Standard, DT.String, 9, 0, False, True, Nothing)
        Dim Remark = Line.AddField("Remark", Nothing, "none", "", TBGlobals.FieldTypes.Standard, DT.String, 9, 0, False, True, Nothing)
        Site.EnableEventRaising()
        InDL.GenerateCode()
        OutDL.GenerateCode()

        Dim MapSet = Site.TBMappings.AddMappingSet(InDL, OutDL)
        Big = MapSet.AddMappingGroup("Big")
        Big.AddMapping("Total", Qty, Total)
        Code = Big.AddMapping("Kind", Cd, Kind).MAPFROMSETRow
        Big.AddCondition(Qty, Cmp.GreaterThan, "5")
        Big.AddCondition(Cd, Cmp.Equals, "B")
        Big.ConditionFlag = TBGlobals.Connectors.Or
        Dim Trans = Code.MakeTransTable(Kind)
        Dim Data As New DataSet()
        Trans.GetData(Data)
        Data.Tables(0).Rows.Add(1D, "A", "Alpha")
        Trans.PutData(Data)
        Dim A = MapSet.AddMappingGroup("A")
        A.AddMapping("Total", Qty, Total)
        A.AddMapping("Remark", Note, Remark)
        A.AddCondition(Qty, Cmp.GreaterThanOrEqual, "5")
        A.AddCondition(Cd, Cmp.IsLike, "A*")

        Op = Site.TBScripts.RUNTIMESCRIPTGROUP.AddScriptGroup("G").AddScript("S").AddScriptItem(TBGlobals.RTScriptItemTypes.Data).AddScriptOp(TBGlobals.RTScriptItemOps.Map)
        Dim Props = CType(Op.OpProperties(), CScriptMapOpProperties)
        Props.MappingSet = MapSet
        Props.Filter(Order) = "Qty < 10"
    End Sub

    ' Generates the op's source, compiles it with the layouts' DataSets, runs Main on three orders.
    Private Function Run() As String()
        Op.GenerateCode()
        Dim Asm As Assembly = CompilerTests.Compile(Op.Source, InDL.DSSource, OutDL.DSSource)
        Dim InData = CType(Activator.CreateInstance(Asm.GetType(InDL.Schema.DataSetName)), DataSet)
        Dim OutData = CType(Activator.CreateInstance(Asm.GetType(OutDL.Schema.DataSetName)), DataSet)
        InData.Tables("Order").Rows.Add(7, "A", Nothing)
        InData.Tables("Order").Rows.Add(2, "B", Nothing)
        InData.Tables("Order").Rows.Add(12, "B", Nothing)
        Dim Map = CType(Activator.CreateInstance(Asm.GetType(Op.SourceName()), New Object() {Nothing}), CMapping)
        Assert.Equal(TBGlobals.ReturnCodes.OK, Map.Main(InData, OutData, Site))
        Return OutData.Tables("Line").Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray)).ToArray()
    End Function

    <Fact>
    Public Sub MapOpSourceMapsTheRowsThatMeetEachGroupsConditions()
        Assert.Equal({"007|Alpha|", "007||none", "002|B|"}, Run())

        ' A value missing from the translation table takes the from-set's translation default.
        Code.TranslationDefaultType = TD.Nothing
        Assert.Equal("002||", Run()(2))
        Code.TranslationDefaultType = TD.Constant
        Code.TranslationDefault = "?"
        Assert.Equal("002|?|", Run()(2))

        ' No row meets both of Big's conditions once they are joined by And and group A is gone.
        Big.ConditionFlag = TBGlobals.Connectors.And
        Big.Conditions(0).Right.SetFrom("8")
        Big.MappingSet.MappingGroups()(1).Delete()
        Assert.Empty(Run())
    End Sub

    ' An item's own translation (B to Bee) comes before the from-set's; its modifier is a template or is appended.
    <Fact>
    Public Sub FromItemsApplyTheirOwnTranslationAndModifier()
        Dim Trans = Code.MapFroms(0).MakeTransTable()
        Dim Data As New DataSet()
        Trans.GetData(Data)
        Data.Tables(0).Rows.Add(1D, "B", "Bee")
        Trans.PutData(Data)
        Big.Mappings()(0).MAPFROMSETRow.MapFroms(0).Modifier = "* 2"
        Big.MappingSet.MappingGroups()(1).Mappings()(0).MAPFROMSETRow.MapFroms(0).Modifier = "100 - {0}"
        Assert.Equal({"014|Alpha|", "093||none", "004|Bee|"}, Run())
    End Sub
End Class
