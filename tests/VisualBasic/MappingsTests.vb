Imports Cmp = PELVORIO.TBGlobals.Comparators

' Mapping sets with their groups, mappings, conditions and from-sets (the Mappings DataSet).
Public Class MappingsTests
    Private Site As New SiteInfo()
    Private Qty, Total As Layout.FIELDRow

    Private Function NewSet() As Mappings.MAPPINGSETRow
        Site.CreateSite(7, "North", True)
        Site.SetTBTableData(New TableData())
        Dim DL As Layout.DATALAYOUTRow = Site.TBLayout.DATALAYOUT.AddDataLayout(7, "Orders")
        Dim Rec As Layout.RECORDRow = DL.RecordSet.AddRecord("Order", "Order", TBGlobals.RecTypes.Detail)
        Qty = Rec.AddField("Qty", "Qty", Nothing, "", TBGlobals.FieldTypes.Standard, TBGlobals.DataTypes.Integer, 5, 0, False, True, Nothing)
        Total = Rec.AddField("Total", "Total", Nothing, "", TBGlobals.FieldTypes.Standard, TBGlobals.DataTypes.String, 9, 0, False, True, Nothing)
        Return Site.TBMappings.AddMappingSet(DL, DL)
    End Function

    <Fact>
    Public Sub SetHoldsGroupMappingConditionAndTranslationTable()
        Dim MapSet = NewSet()
        Dim Added As New List(Of String)
        AddHandler MapSet.GroupAdded, Sub(s, g) Added.Add(g.DESCRIPTION)
        Dim Group = MapSet.AddMappingGroup("Lines")
        Dim Map = Group.AddMapping("Total", Qty, Total)
        Dim Cond = Group.AddCondition(Qty, Cmp.GreaterThan, "5")

        Assert.Equal({"Lines"}, Added)
        Assert.Same(Site.TBLayout.DATALAYOUT(0), MapSet.InputLayout)
        Assert.Equal({Group}, MapSet.MappingGroups())
        Assert.Same(MapSet, Group.MappingSet)
        Assert.Equal({Map}, Group.Mappings())
        Assert.Same(Total, Map.ToField)
        Assert.True(Group.MapsTo(Total) AndAlso MapSet.MapsTo(Total) AndAlso Not Group.MapsTo(Qty))
        Assert.Same(Qty, Map.MAPFROMSETRow.MapFroms.Single().MapFrom)
        Assert.Equal({Cond}, Group.Conditions)
        Assert.Same(Cond, Group.MainCondition)
        Assert.Equal(TBGlobals.Connectors.And, Group.ConditionFlag)
        Assert.Equal("(Order.Qty > 5)", Cond.ToString())
        Dim Rows As DataRow() = {MapSet, Group, Map, Cond, Cond.Left, Cond.Right, Map.MAPFROMSETRow}
        Assert.DoesNotContain(0D, Rows.Select(Function(r) CDec(r("ID"))))
        Assert.Equal(Rows.Length, Rows.Select(Function(r) r("ID")).Distinct().Count())

        Dim Trans = Map.MAPFROMSETRow.MakeTransTable(Total)
        Assert.True(Map.MAPFROMSETRow.HasTranslations())
        Assert.Same(Trans, Map.MAPFROMSETRow.Translations)
        Assert.Equal(String.Format(ha.hy.ES, Map.MAPFROMSETRow.ID), Trans.NAME)
        Assert.True(Trans.HasSchema())

        ' Deleting the group takes its mappings and conditions with it.
        Group.Delete()
        Assert.Empty(MapSet.MappingGroups())
        Assert.Empty(Site.TBMappings.MAPPING.Select())
        Assert.Empty(Site.TBMappings.MAPPINGCONDITION.Select())
    End Sub

    <Fact>
    Public Sub SetCopiedLikeAnotherGetsItsOwnRows()
        Dim MapSet = NewSet()
        MapSet.NAME = "Invoices"
        Dim Group = MapSet.AddMappingGroup("Lines")
        Dim Map = Group.AddMapping("Total", Qty, Total)
        Group.AddCondition(Qty, Cmp.NotEquals, "0")
        Dim Trans = Map.MAPFROMSETRow.MakeTransTable(Total)

        ' Copies are tracked by old ID process-wide; a copy starts with a clean list, as SiteInfo's own copy does.
        Site.StartTrackingAddLikeIDs()
        Dim Copy = Site.TBMappings.AddMappingSetLike(MapSet, Site.TBLayout, Site.TBUserTables, Site.TBTableData)
        Assert.NotEqual(MapSet.ID, Copy.ID)
        Assert.Equal("Invoices", Copy.NAME)
        Assert.Same(MapSet.InputLayout, Copy.InputLayout)
        Dim CopyGroup = Copy.MappingGroups().Single()
        Assert.NotEqual(Group.ID, CopyGroup.ID)
        Assert.Equal("Lines", CopyGroup.DESCRIPTION)
        Dim CopyMap = CopyGroup.Mappings().Single()
        Assert.Equal("Total", CopyMap.NAME)
        Assert.Same(Total, CopyMap.ToField)
        Assert.NotSame(Map.MAPFROMSETRow, CopyMap.MAPFROMSETRow)
        Assert.Same(Qty, CopyMap.MAPFROMSETRow.MapFroms.Single().MapFrom)
        Assert.NotSame(Trans, CopyMap.MAPFROMSETRow.Translations)
        Assert.Equal(String.Format(ha.hy.ES, CopyMap.MAPFROMSETRow.ID), CopyMap.MAPFROMSETRow.Translations.NAME)
        Assert.Equal("(Order.Qty <> 0)", CopyGroup.Conditions.Single().ToString())
        Assert.Single(Group.Conditions)
    End Sub

    <Fact>
    Public Sub SetTravelsInASerializedPayload()
        Dim MapSet = NewSet()
        Dim Group = MapSet.AddMappingGroup("Lines")
        Group.AddMapping("Total", Qty, Total)
        Dim Back = CType(TBGlobals.Deserialize(TBGlobals.Serialize(Site.TBMappings)), Mappings)
        Assert.Equal(Site.TBMappings.Relations.Count, Back.Relations.Count)
        Dim BackGroup = Back.MAPPINGGROUP.FindByID(Group.ID)
        Assert.Equal(MapSet.ID, BackGroup.MAPPINGSETRow.ID)
        Assert.Equal("Total", BackGroup.GetMAPPINGRows().Single().NAME)
        Assert.Equal(Total.ID, BackGroup.GetMAPPINGRows().Single().MAPTOID)
    End Sub

    <Fact>
    Public Sub OperatorTextReadsBackAsItsOperator()
        Dim Group = NewSet().AddMappingGroup()
        For Each Op As Cmp In [Enum].GetValues(GetType(Cmp))
            If Op = Cmp.Undefined Then Continue For
            Dim Text As String = Group.AddCondition(Qty, Op, "5").ToString()
            Text = Text.Substring("(Order.Qty".Length, Text.Length - "(Order.Qty".Length - "5)".Length)
            Assert.Equal(CInt(Op), Group.AddCondition(Qty, Text, "5")._OPERATOR)
        Next
        ' Text that names no operator is read as Equals.
        Assert.Equal(CInt(Cmp.Equals), Group.AddCondition(Qty, "~", "5")._OPERATOR)
    End Sub
End Class
