Imports System.Reflection
Imports FT = PELVORIO.TBGlobals.FieldTypes
Imports DT = PELVORIO.TBGlobals.DataTypes
Imports RT = PELVORIO.TBGlobals.RecTypes

' The compiler plug-in (TBCompiler, loaded by PELVORIO by name): names, schemas and typed-DataSet source.
Public Class CompilerTests

    ' Compiles generated source against the framework and PELVORIO as the stand-in's designer does, and
    ' loads the assembly (also for the compiler's read/write and mapping tests).
    Friend Shared Function Compile(ParamArray Sources As String()) As Assembly
        Return Assembly.Load(StandIn.XferRuns.Compile(Sources))
    End Function

    <Fact>
    Public Sub MakeValidNameGivesTheSameIdentifierForTheSameText()
        Dim C As CTBCompiler = TBGlobals.TBCompiler()
        Assert.Equal("Order_Lines", C.MakeValidName("Order Lines"))
        Assert.Equal("a_b_c_", C.MakeValidName("a.b(c)"))
        Assert.Equal("_1st_x", C.MakeValidName("1st x"))
        Assert.Equal("_Class", C.MakeValidName("Class"))
        Assert.Equal("__", C.MakeValidName(""))
        Assert.Equal(C.MakeValidName("SC 12.5"), C.MakeValidName("SC 12.5"))
    End Sub

    <Fact>
    Public Sub LayoutSchemaAndSourceGiveATypedDataSetWithNestedRecords()
        Dim Site As New SiteInfo()
        Site.CreateSite(7, "North", True)
        Site.DisableEventRaising()
        Dim DL = Site.TBLayout.DATALAYOUT.AddDataLayout(7, "Orders")
        Dim Head = DL.RecordSet.AddRecord("Head", Nothing, RT.Header)
        Head.AddField("Batch No", Nothing, Nothing, "", FT.Standard, DT.String, 8, 0, False, True, TBGlobals.BreakTypes.Accumulate)
        Dim Line = DL.RecordSet.AddRecord("Line", Nothing, RT.Detail)
        Line.AddField("Qty", Nothing, 1, "0000", FT.Standard, DT.Integer, 4, 0, True, True, TBGlobals.BreakTypes.Accumulate)
        Line.AddField("Price", Nothing, Nothing, "", FT.Standard, DT.Decimal, 8, 2, False, True, TBGlobals.BreakTypes.Accumulate)
        Dim Item = Line.GetRECORDLISTRows()(0).AddSubset("Items").AddRecord("Item", Nothing, RT.Detail)
        Item.AddField("When", Nothing, Nothing, "", FT.Standard, DT.Date, 10, 0, False, True, TBGlobals.BreakTypes.Accumulate)

        DL.GenerateCode()

        Dim Schema As DataSet = DL.Schema
        Assert.Equal({"Head", "Line", "Item"}, Schema.Tables.Cast(Of DataTable).Select(Function(t) t.TableName))
        Assert.Equal(GetType(String), Schema.Tables("Head").Columns("Batch No").DataType)
        Assert.Equal(GetType(Integer), Schema.Tables("Line").Columns("Qty").DataType)
        Assert.Equal(GetType(Decimal), Schema.Tables("Line").Columns("Price").DataType)
        Assert.Equal(GetType(Date), Schema.Tables("Item").Columns("When").DataType)
        Dim Rel As DataRelation = Schema.Tables("Item").ParentRelations.Cast(Of DataRelation).Single()
        Assert.Same(Schema.Tables("Line"), Rel.ParentTable)
        Assert.True(Rel.Nested)

        ' The source compiles to a typed DataSet that holds rows of nested records.
        Dim Typed = CType(Activator.CreateInstance(Compile(DL.DSSource).GetType(Schema.DataSetName)), DataSet)
        Dim L = Typed.Tables("Line").Rows.Add(3, 1.5D)
        Typed.Tables("Item").Rows.Add(#1/2/2024#, L("Line_Id"))
        Assert.Equal(#1/2/2024#, L.GetChildRows(Typed.Relations(Rel.RelationName))(0)("When"))
        Assert.Equal(3, Typed.Tables("Line").Rows(0)("Qty"))
        Assert.Throws(Of ArgumentException)(Sub() Typed.Tables("Line").Rows.Add("many"))
    End Sub

    <Fact>
    Public Sub UserTableSourceAndMethodsLookRowsUpByKeyFields()
        Dim Site As New SiteInfo()
        Site.CreateSite(5, "Site5", True)
        Site.SetTBTableData(New TableData())
        Dim Table = Site.TBUserTables.TABLELAYOUT.AddTableLayout(5, "Rate Codes", TBGlobals.UserTableTypes.Translation, Nothing, 0)
        Table.AddField("Code", Nothing, Nothing, Nothing, DT.String, 4, 0, True, 1)
        Table.AddField("Rate", Nothing, Nothing, Nothing, DT.Decimal, 8, 2, False, 2)

        Table.GenerateCode()

        Dim Schema As DataSet = Table.Schema
        Assert.Equal({TBGlobals.ROW_IDENTIFIER_NAME, "Code", "Rate"}, Schema.Tables("Rate Codes").Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName))

        Dim Typed = CType(Activator.CreateInstance(Compile(Table.DSSource, Table.TblMethods).GetType(Schema.DataSetName)), DataSet)
        Typed.Tables(0).Rows.Add(1D, "ab", 2.5D)
        Typed.Tables(0).Rows.Add(2D, "CD", 4D)
        Dim Lookup = Typed.GetType().GetMethod("LookupValue")
        Assert.Equal(4D, Lookup.Invoke(Typed, {"cd", "Rate"}))
        Assert.Null(Lookup.Invoke(Typed, {"zz", "Rate"}))
        Typed.Tables(0).CaseSensitive = True
        Assert.Null(Lookup.Invoke(Typed, {"cd", "Rate"}))

        ' The table's stored data reads back into its schema.
        Table.PutData(Typed)
        Assert.Equal("ab", Table.GetData(New DataSet())("Code"))
    End Sub

End Class
