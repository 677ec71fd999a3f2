' User tables, the code library and the site itself (duplicate, changes).
Public Class UserTablesTests
    Private Shared Function NewSite(ByVal SiteID As Integer) As SiteInfo
        Dim Site As New SiteInfo()
        Site.CreateSite(SiteID, "Site" & SiteID, True)
        Site.SetTBTableData(New TableData())
        Return Site
    End Function

    Private Shared Function AddOrders(ByVal Site As SiteInfo) As UserTables.TABLELAYOUTRow
        Dim Table As UserTables.TABLELAYOUTRow = Site.TBUserTables.TABLELAYOUT.AddTableLayout(Site.SiteRow().SITEID, "Orders", TBGlobals.UserTableTypes.Table, "Ord", 0)
        Table.AddField("Qty", Nothing, 3, Nothing, TBGlobals.DataTypes.Integer, 4, 0, True, 2)
        Table.AddField("Name", "Customer", "x", Nothing, TBGlobals.DataTypes.String, 20, 0, False, 1)
        Dim Schema As New DataSet("Orders")
        Schema.Tables.Add("Orders").Columns.Add("Name", GetType(String))
        Table.Schema = Schema
        Return Table
    End Function

    <Fact>
    Public Sub UserTableKeepsFieldsAndProperties()
        Dim Site As SiteInfo = NewSite(5)
        Dim Table As UserTables.TABLELAYOUTRow = AddOrders(Site)
        Assert.Equal(TBGlobals.TableIDs.idTABLELAYOUT, New TBGlobals.IDStruct().Parse(Table.ID).TableID())
        Assert.Same(Table, Site.TBUserTable("Orders"))
        Assert.Equal("Ord", Table.AliasName())

        Dim Qty As UserTables.TABLEFIELDRow = Table.Field("Qty")
        Assert.Same(Table, Qty.TABLELAYOUTRow)
        Assert.Equal({"Name", "Qty"}, Table.Fields(True).Select(Function(F) F.NAME).ToArray())
        Assert.Equal(3, Qty.Default)
        Assert.Equal(2, Qty.Sequence)
        Qty.TypeOfData = TBGlobals.DataTypes.Decimal
        Assert.Equal(3D, Qty.Default)
        Qty.Default = Nothing
        Assert.Null(Qty.Default)

        Table.ToolTip = "tip"
        Table.CaseSensitive = True
        Assert.Equal("tip", Table.ToolTip)
        Assert.True(Table.CaseSensitive)
        Assert.False(Table.SingleEntry)
        Assert.Same(Table.Properties, Table.Properties.TABLEVALUESETRow.GetTABLEPROPERTIESRows().Single())
        Assert.Same(Table, Table.Properties.GetTABLELAYOUTRows().Single())

        ' A value that refers to the table is found by the table's ID.
        Dim Ref As UserTables.TABLEVALUERow = Qty.Properties.AddValue(7, 0, Table)
        Assert.Same(Table, Ref.NumberObject)
        Assert.Contains(Ref, Site.TBUserTables.TABLEVALUE.TableLayouts(Table.ID))
    End Sub

    <Fact>
    Public Sub TableTypesAreFoundAndKeptSingle()
        Dim Site As SiteInfo = NewSite(5)
        Dim Tables As UserTables = Site.TBUserTables
        Dim Orders As UserTables.TABLELAYOUTRow = AddOrders(Site)
        Dim Master As UserTables.TABLELAYOUTRow = Tables.TABLELAYOUT.AddTableLayout(5, "Master", TBGlobals.UserTableTypes.MasterData, Nothing, 0)
        Dim Hidden As UserTables.TABLELAYOUTRow = Tables.TABLELAYOUT.AddTableLayout(5, "Hidden", TBGlobals.UserTableTypes.Hidden, Nothing, 0)
        Assert.Same(Master, Tables.MasterData())
        Assert.Null(Tables.Globals())
        Assert.Equal({Orders}, Tables.UserTables())
        Assert.Equal(2, Tables.UserTables(True).Length)

        Orders.Type = TBGlobals.UserTableTypes.Globals
        Assert.Same(Orders, Tables.Globals())
        Assert.Throws(Of ApplicationException)(Sub() Hidden.Type = TBGlobals.UserTableTypes.Globals)
        Assert.Throws(Of ApplicationException)(Sub() Hidden.Type = TBGlobals.UserTableTypes.MasterData)
    End Sub

    <Fact>
    Public Sub TableDataIsStoredAndReadBackAndCopiedWithTheTable()
        Dim Site As SiteInfo = NewSite(5)
        Dim Table As UserTables.TABLELAYOUTRow = AddOrders(Site)
        Dim Data As New DataSet()
        Assert.Null(Table.GetData(Data))
        Data.Tables(0).Rows.Add("Ann")
        Table.PutData(Data)
        Assert.Equal("Ann", Table.GetData(New DataSet())("Name"))

        ' A copy on another site gets its own IDs, the fields, properties, schema and data.
        Dim Other As SiteInfo = NewSite(8)
        Dim Copy As UserTables.TABLELAYOUTRow = Other.TBUserTables.TABLELAYOUT.AddTableLayoutLike(Table, Table.MyData(), False, False, Nothing)
        Assert.Equal(8, New TBGlobals.IDStruct().Parse(Copy.ID).SiteID())
        Assert.Equal("Orders", Copy.NAME)
        Assert.Equal(2, Copy.Fields().Length)
        Assert.Equal("x", Copy.Field("Name").Default)
        Assert.Equal("Ann", Copy.GetData(New DataSet())("Name"))
    End Sub

    <Fact>
    Public Sub CodeLibraryEntryIsStoredAndReadBack()
        Dim Site As SiteInfo = NewSite(5)
        Dim Code As CodeLib.CODELIBRARYRow = Site.TBCodeLib.AddSourceCode(12.05D, "Totals", "CLASS_TYPE=CODEBLOCK sum")
        Assert.Equal(TBGlobals.TableIDs.idCODELIBRARY, New TBGlobals.IDStruct().Parse(Code.ID).TableID())
        Assert.NotEqual("CLASS_TYPE=CODEBLOCK sum", System.Text.Encoding.ASCII.GetString(Code.SOURCE))
        Assert.Equal("CLASS_TYPE=CODEBLOCK sum", Code.SourceCode)
        Code.SourceCode = "CLASS_TYPE=CODEBLOCK Z" & ChrW(252) & "rich"
        Assert.Equal("CLASS_TYPE=CODEBLOCK Z" & ChrW(252) & "rich", Code.SourceCode)
        Assert.True(Code.IsCodeBlock())
        Assert.Same(Code, Site.TBCodeLib.Code("Totals"))
        Assert.Same(Code, Site.TBCodeLib.Code(12))
        Assert.Equal(5, Code.LibraryVersion)

        Dim Copy As CodeLib.CODELIBRARYRow = Site.TBCodeLib.CODELIBRARY.AddCodeLibraryLike(Code, Site.SiteRow())
        Assert.NotEqual(Code.ID, Copy.ID)
        Assert.NotEqual(Code.NAME, Copy.NAME)
        Assert.True(Copy.IsLIBIDNull())
        Assert.Equal(Code.SourceCode, Copy.SourceCode)
        Dim Pkg As CodeLib.CODELIBRARYRow = Site.TBCodeLib.AddSourceCode(13D, "Pkg", "Class ELM_PACKAGE.Old" & vbLf)
        Assert.Equal("Class ELM_PACKAGE." & Pkg.SourceName() & vbLf, Pkg.SourceCode)
    End Sub

    <Fact>
    Public Sub DuplicateSiteCopiesTablesAndUsersUnderTheNewSiteID()
        Dim Site As SiteInfo = NewSite(5)
        Dim Table As UserTables.TABLELAYOUTRow = AddOrders(Site)
        Site.TBUsers.TBUSER.AddUser(Site.SiteRow(), "jo", "pw", "Jo", False, False)
        Assert.True(Site.HasChanges())

        Dim Dup As SiteInfo = Site.Duplicate(6, "Copy", False, True)
        Assert.Equal(6, Dup.SiteRow().SITEID)
        Assert.Equal(4, Dup.TBUsers.TBUSER.Count)
        Dim DupTable As UserTables.TABLELAYOUTRow = Dup.TBUserTables.TABLELAYOUT.FindByName("Orders")
        Assert.Equal(6, DupTable.SITEID)
        Assert.Equal(6, New TBGlobals.IDStruct().Parse(DupTable.ID).SiteID())
        Assert.Equal(DataRowState.Added, DupTable.RowState)
        Assert.Equal(2, DupTable.Fields().Length)
        Assert.True(Dup.HasChanges())
        ' The original is left as it was.
        Assert.Equal(5, Table.SITEID)
        Assert.Same(Table, Site.TBUserTable("Orders"))
    End Sub
End Class
