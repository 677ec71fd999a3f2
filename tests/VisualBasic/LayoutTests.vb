Imports FT = PELVORIO.TBGlobals.FieldTypes
Imports DT = PELVORIO.TBGlobals.DataTypes
Imports RT = PELVORIO.TBGlobals.RecTypes
Imports Cat = PELVORIO.TBGlobals.Categories

' Data layouts with their record sets, records, fields, formats and categories (the Layout DataSet).
Public Class LayoutTests
    Private Site As New SiteInfo()
    Private DL As Layout.DATALAYOUTRow
    Private Line As Layout.RECORDRow
    Private Qty, Note As Layout.FIELDRow

    Private Function NewLayout() As Layout
        Site.CreateSite(7, "North", True)
        ' Layout events are switched on only by the tests that follow them.
        Site.DisableEventRaising()
        DL = Site.TBLayout.DATALAYOUT.AddDataLayout(7, "Orders")
        Line = DL.RecordSet.AddRecord("Line", "Line", RT.Detail)
        Qty = Line.AddField("Qty", Nothing, 1, "0000", FT.Standard, DT.Integer, 4, 0, True, True, TBGlobals.BreakTypes.Accumulate)
        Note = Line.AddField("Note", "Remark", Nothing, "", FT.Standard, DT.String, 20, 0, False, True, TBGlobals.BreakTypes.Accumulate)
        Return Site.TBLayout
    End Function

    <Fact>
    Public Sub LayoutHoldsRecordSetRecordsAndFields()
        Dim Lay = NewLayout()
        Dim Total = DL.RecordSet.AddRecord("Total", Nothing, RT.Trailer)
        Dim Head = DL.RecordSet.AddRecord("Head", Nothing, RT.Header)
        Dim Item = Line.GetRECORDLISTRows()(0).AddSubset("Items").AddRecord("Item", Nothing, RT.Detail)

        ' Records sort by type whatever the order they were added in; a subset's records follow their parent.
        Assert.Equal({Head, Line, Item, Total}, DL.GetAllRecords())
        Assert.Equal({DL}, Item.GetRECORDLISTRows()(0).DataLayouts())
        Assert.Same(Line, Item.GetRECORDLISTRows()(0).ParentRec())
        Assert.Equal(1, Item.GetRECORDLISTRows()(0).RecordSet.Level())
        Assert.Equal({Qty, Note}, Line.Fields())
        Assert.Same(Line, Qty.Record)
        Assert.Equal("Remark", Note.AliasName())

        ' Field settings are kept as values of the field's property set.
        Assert.Equal(4, Qty.Length)
        Assert.True(Qty.Required)
        Assert.Equal(1, Qty.Default)
        Qty.Default = "12"
        Assert.Equal(12, Qty.Default)
        Qty.Default = "many"
        Assert.Equal(0, Qty.Default)
        Assert.Equal(Qty.Properties.VALUESETRow.GetVALUERows().Length, Qty.Properties.Values().Length)

        Dim Rows As DataRow() = {DL, DL.RecordSet, Line, Total, Head, Item, Qty, Note, Qty.Properties}
        Assert.DoesNotContain(0D, Rows.Select(Function(r) CDec(r("ID"))))
        Assert.Equal(Rows.Length, Rows.Select(Function(r) r("ID")).Distinct().Count())

        ' Removing a record list takes its subset with it.
        DL.RecordSet.RemoveRecord(Line)
        Assert.Equal({Head, Total}, DL.GetAllRecords())
        Assert.Empty(Item.GetRECORDLISTRows())
    End Sub

    <Fact>
    Public Sub FieldKeepsItsFormats()
        NewLayout()
        Assert.Equal("0000", Qty.CurrentFormat.Format)
        Dim Money = Qty.AddFormat("#,##0", "Money")
        Assert.Same(Qty.CurrentFormat, Qty.AddFormat("0000"))
        Assert.Equal({"0000", "#,##0"}, Qty.Formats().Select(Function(f) f.Format))
        Assert.Equal("Money", Money.NAME)
        Assert.NotEqual(0D, Money.ID)
        Qty.CurrentFormat = Money
        Assert.Equal(Money.ID, Qty.CURRENTFORMATID)
        Assert.Equal(TBGlobals.DefaultFormat(DT.Integer, 4), Qty.DefaultFormatString())
    End Sub

    <Fact>
    Public Sub FieldsJoinInputAndOutputCategories()
        NewLayout()
        Dim IDs = DL.InputCategory(Cat.IDs)
        Assert.Same(IDs, DL.InputCategorySet()(Cat.IDs))
        Assert.Equal("IDs", IDs.NAME)

        Qty.InputCategory(DL, Cat.IDs) = True
        DL.OutputCategory(Cat.Amounts).AddField(Note)
        Assert.True(Qty.InputCategory(DL, Cat.IDs))
        Assert.False(Note.InputCategory(DL, Cat.IDs))
        Assert.True(Note.OutputCategory(DL, Cat.Amounts))
        Assert.Equal({IDs}, Qty.InputCategories(DL))
        Assert.Equal({Qty}, IDs.Fields(Line))
        Assert.Equal({DL}, IDs.DataLayouts())
        Assert.NotSame(DL.InputCategorySet(), DL.OutputCategorySet())

        Qty.InputCategory(DL, Cat.IDs) = False
        Assert.Empty(IDs.Fields)
    End Sub

    <Fact>
    Public Sub LayoutsRecordsAndFieldsAreFoundByName()
        Dim Lay = NewLayout()
        Dim Item = Line.GetRECORDLISTRows()(0).AddSubset("Items").AddRecord("Item", Nothing, RT.Detail)
        Dim Code = Item.AddField("Code", Nothing, Nothing, "", FT.Standard, DT.String, 3, 0, False, True, TBGlobals.BreakTypes.Accumulate)

        Assert.Same(DL, Lay.FindDataLayout("Orders"))
        Assert.Null(Lay.FindDataLayout("Invoices"))
        Assert.Same(Line, DL.Record("LINE"))
        Assert.Same(Item, DL.Record(Item.ID))
        Assert.Null(DL.Record("Nothing"))
        Assert.Same(Note, Line.Field("Note"))
        Assert.Same(Note, Line.Field(Note.ID))
        Assert.Null(Line.Field("Code"))
        Assert.Same(Code, DL.RecordSet.FirstField("Code"))
        Assert.Same(Item, DL.RecordSet.FirstRecord(RT.Detail, True).GetRECORDLISTRows()(0).SubSet.FirstRecord(RT.Detail))
        Assert.Same(Item.GetRECORDLISTRows()(0), DL.RecordSet.FindRecordList(Item, True))
        Assert.Null(DL.RecordSet.FindRecordList(Item))
    End Sub

    <Fact>
    Public Sub LayoutCopiedLikeAnotherGetsItsOwnRows()
        Dim Lay = NewLayout()
        Line.GetRECORDLISTRows()(0).AddSubset("Items").AddRecord("Item", Nothing, RT.Detail)
        Qty.InputCategory(DL, Cat.IDs) = True
        Site.EnableEventRaising()
        Site.StartTrackingAddLikeIDs()
        Dim Copy = Lay.DATALAYOUT.AddDataLayoutLike(DL, Site.TBUserTables, Nothing, Nothing, Nothing, Nothing, Nothing)
        ' A copy within the site is renamed; with events on, names are made valid by the compiler plug-in.
        Assert.Equal("Copy_of_Orders", Copy.NAME)
        Assert.Equal({"Line", "Item"}, Copy.GetAllRecords().Select(Function(r) r.NAME))
        Dim LineCopy = Copy.Record("Line")
        Assert.NotSame(Line, LineCopy)
        Assert.Equal({"Qty", "Note"}, LineCopy.Fields().Select(Function(f) f.NAME))
        Dim QtyCopy = LineCopy.Field("Qty")
        Assert.NotEqual(Qty.ID, QtyCopy.ID)
        Assert.Equal("0000", QtyCopy.CurrentFormat.Format)
        Assert.NotSame(Qty.CurrentFormat, QtyCopy.CurrentFormat)
        Assert.Equal(4, QtyCopy.Length)
        Assert.NotSame(Qty.Properties, QtyCopy.Properties)
        Assert.Equal("Remark", LineCopy.Field("Note")._ALIAS)
        Assert.True(QtyCopy.InputCategory(Copy, Cat.IDs))
        Assert.NotSame(DL.InputCategorySet(), Copy.InputCategorySet())
        ' The copy's code is generated by the compiler plug-in.
        Assert.True(Copy.HasSchema() AndAlso Copy.HasDSSource())
        Assert.Equal({"Line", "Item"}, DL.GetAllRecords().Select(Function(r) r.NAME))
    End Sub

    <Fact>
    Public Sub LayoutKeysHoldOnlyItsOwnFields()
        NewLayout()
        DL.Key(0) = {Qty, Note}
        Assert.Equal({Qty, Note}, DL.Key(0))
        Assert.Single(DL.Keys)
        Assert.Throws(Of Exception)(Sub() DL.Key(100) = {Qty})
        Dim Other = Site.TBLayout.DATALAYOUT.AddDataLayout(7, "Other").RecordSet.AddRecord("Other", Nothing, RT.Detail)
        Dim Foreign = Other.AddField("X", Nothing, Nothing, "", FT.Standard, DT.String, 1, 0, False, True, TBGlobals.BreakTypes.Accumulate)
        Assert.Throws(Of Exception)(Sub() DL.Key(1) = {Foreign})
    End Sub
    <Fact>
    Public Sub LayoutIsToldOfRecordAndFieldChanges()
        NewLayout()
        Site.EnableEventRaising()
        Dim Told As New List(Of String)
        AddHandler DL.RecordListChanged, Sub(l, rs) Told.Add("list " & rs.NAME)
        AddHandler DL.RecordNameChanged, Sub(l, r, n) Told.Add("name " & n)
        AddHandler DL.RecordTypeChanged, Sub(l, r, t) Told.Add("type " & t.ToString())
        AddHandler Line.FieldMoved, Sub(r, f) Told.Add("moved " & f.NAME)
        AddHandler Line.FieldAdded, Sub(r, f) Told.Add("added " & f.NAME)

        Dim Items = DL.RecordSet.AddRecord("Total", Nothing, RT.Trailer).GetRECORDLISTRows()(0).AddSubset("Items")
        Told.Clear()
        Line.NAME = "Row"
        Line.RECTYPE = RT.Header
        Qty.MoveTo(Note)
        Line.AddField("Price", Nothing, Nothing, "", FT.Standard, DT.Decimal, 9, 2, False, True, TBGlobals.BreakTypes.Accumulate)
        Line.GetRECORDLISTRows()(0).MoveTo(Items)
        ' Renumbering moves both fields; moving the record list to the subset changes the layout's lists.
        Assert.Equal({"name Row", "type Header", "moved Note", "moved Qty", "added Price"}, Told.Take(5))
        Assert.Contains("list Items", Told.Skip(5))
        Assert.Equal({Note, Qty}, Line.Fields().Take(2))
    End Sub
    <Fact>
    Public Sub DeletedLayoutTakesItsRecordSetAndObjects()
        NewLayout()
        Site.EnableEventRaising()
        DL.Schema = New DataSet("Orders")
        Assert.Equal("Orders", DL.Schema.DataSetName)
        Dim RS = DL.RecordSet
        DL.Delete()
        Assert.Empty(Site.TBLayout.LAYOBJECTINFO.Select())
        Assert.Equal(DataRowState.Detached, RS.RowState)
    End Sub
End Class
