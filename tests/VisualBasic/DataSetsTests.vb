Imports System.Text

' The typed DataSets that hold runs, users, reports, table data and device-type arguments.
Public Class DataSetsTests
    <Fact>
    Public Sub NewRunKeepsLogsAndDataStoresThroughTheRunPayload()
        Dim Site As SiteInfo = CoreTests.NewSite()
        Site.SetTBRunInfo(New RTInfo())
        Dim Run As RTInfo.RUNINFORow = Site.TBRunInfo.NewRun(12D)
        Assert.Equal(TBGlobals.TableIDs.idRUNINFO, New TBGlobals.RUNIDStruct().Parse(Run.ID).TableID())
        Assert.Equal(7, New TBGlobals.RUNIDStruct().Parse(Run.ID).SiteID())
        Assert.Equal(TBGlobals.RuntimeStatus.Initializing, Run.RunStatus)

        Run.Log().AppendLog("one")
        Run.Log().AppendLog("two")
        Run.ErrorLog.AppendLog("bad")
        Assert.Equal(2, Run.Logs().Length)
        Assert.Equal("one" & Environment.NewLine & "two" & Environment.NewLine, Encoding.UTF8.GetString(Run.Log().DATAVALUE))

        Dim Args As New DevTypeArgs()
        Args.DTProps.AddDTPropsRow("Input", "abc")
        Args.DTTables.AddDTTablesRow("Orders", Encoding.ASCII.GetBytes("k1"))
        Run.DataStore("plain").PutDataStore(Args, False)
        Run.DataStore("packed").PutDataStore(Args, True)
        Assert.Same(Run.DataStore("plain"), Run.DataStore("plain"))
        Assert.Equal(2, Run.DataStores().Length)
        Assert.NotEqual(Run.DataStore("plain").ID, Run.DataStore("packed").ID)

        ' Read back from the binary payload, as the transfer program does.
        Dim Back As RTInfo = CType(New TBDAL.TBRunData(Site.TBRunInfo).RTInfo(), RTInfo)
        For Each Key As String In {"plain", "packed"}
            Dim Read As New DevTypeArgs()
            Back.RUNINFO.FindByID(Run.ID).DataStore(Key).GetDataStore(Read)
            Assert.Equal("abc", Read.DTProps.FindByName("Input").Value)
            Assert.Equal("k1", Encoding.ASCII.GetString(Read.DTTables(0).Value))
        Next
        Assert.Equal("bad" & Environment.NewLine, Encoding.UTF8.GetString(Back.RUNINFO.FindByID(Run.ID).ErrorLog.DATAVALUE))
    End Sub

    <Fact>
    Public Sub UsersKeepEncryptedPasswordsAndRestrictions()
        Dim Site As SiteInfo = CoreTests.NewSite()
        Assert.Contains(Site.TBUsers.TBUSER, Function(U) U.ID = TBGlobals.SuperUserID(7))
        Assert.Contains(Site.TBUsers.TBUSER, Function(U) U.ID = TBGlobals.RuntimeUserID(7))

        Dim User As TBUsers.TBUSERRow = Site.TBUsers.TBUSER.AddUser(Site.SiteRow(), "jo", "secret", "Jo", False, False)
        Assert.Equal(TBGlobals.TableIDs.idTBUSER, New TBGlobals.IDStruct().Parse(User.ID).TableID())
        Assert.NotEqual("secret", User.PASSWORD)
        Assert.Equal("secret", User.GetPassword())
        Assert.Same(User, Site.TBUsers.GetIdPUser("JO"))
        Assert.Null(Site.TBUsers.GetIdPUser("nobody"))

        User.Restrict(RestrictionTypes.ScriptGroup, 5D)
        Assert.True(User.IsRestricted(RestrictionTypes.ScriptGroup, 5D))
        Assert.False(User.IsRestricted(RestrictionTypes.ScriptGroup, 6D))
        Assert.False(User.IsRestricted(RestrictionTypes.Folder, 0D))
        User.Restrict(RestrictionTypes.Folder, 0D)
        Assert.True(User.IsRestricted(RestrictionTypes.Folder, 9D))
        Assert.Equal(2, User.Restrictions().Length)
    End Sub

    <Fact>
    Public Sub TableDataRowKeepsTheTableData()
        Dim Site As SiteInfo = CoreTests.NewSite()
        Site.SetTBTableData(New TableData())
        Dim Row As TableData.TBLDATARow = Site.TBTableData.TBLDATA.AddTBLDATARow(7, 100D, Nothing)
        Assert.Same(Row, Site.TBTableData.TBLDATA.FindByTBLID(100D))

        Dim Data As New DataSet("D")
        Data.Tables.Add("T").Columns.Add(TBGlobals.ROW_IDENTIFIER_NAME, GetType(Decimal))
        Data.Tables(0).Rows.Add(5D)
        Data.Tables(0).Rows.Add(DBNull.Value)
        Row.AddRowIdentifiers(Data)
        Assert.Equal(6D, Data.Tables(0).Rows(1)(0))

        Row.PutData(Data)
        Dim Read As New DataSet()
        Row.GetData(Read)
        Assert.Equal({5D, 6D}, Read.Tables("T").Rows.Cast(Of DataRow)().Select(Function(R) CDec(R(0))))
    End Sub

    <Fact>
    Public Sub ReportsAreCopiedOntoAnotherLayout()
        Dim Site As SiteInfo = CoreTests.NewSite()
        Dim Rpts As Reports.TBREPORTDataTable = Site.TBReports.TBREPORT
        Dim Std As Reports.TBREPORTRow = Rpts.AddTBREPORTRow(7, 0D, 1D, "Std", False, Nothing)
        Rpts.AddTBREPORTRow(7, 0D, 1D, "Own", True, Nothing)
        Assert.Same(Std, Rpts.FindByID(Std.ID))

        Rpts.AddReportLike(Std, Site.SiteRow(), 2D)
        Assert.Equal({"Std"}, Rpts.DataLayoutReports(1D).Select(Function(R) R.NAME))
        Assert.Equal({"Own"}, Rpts.DataLayoutCustomReports(1D).Select(Function(R) R.NAME))
        Assert.Equal({"Std"}, Rpts.DataLayoutReports(2D).Select(Function(R) R.NAME))
        Assert.Empty(Rpts.DataLayoutCustomReports(2D))
    End Sub
End Class
