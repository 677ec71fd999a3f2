Imports System.IO
Imports System.Runtime.Serialization

' Transfer objects of TBDAL.
Public Class TBDALTests
    <Fact>
    Public Sub TBDataSiteRoundTripsASite()
        Dim Site As New SiteInfo()
        Site.CreateSite(7, "North", True)
        Site.IDSequence(TBGlobals.TableIDs.idTBUSER) = 42

        ' Binary, read back through a TBDataSite variable as RunScript does.
        Dim Back As TBDAL.TBDataSite = CType(TBGlobals.Deserialize(TBGlobals.Serialize(New TBDAL.TBDataSite2(Site, False))), TBDAL.TBDataSite)
        Dim Copy As SiteInfo = Back.TBSite(True)
        Assert.Equal("North", Copy.SiteRow().NAME)
        Assert.Equal(Site.TBUsers.TBUSER.Count, Copy.TBUsers.TBUSER.Count)
        Assert.Same(Copy, Copy.TBUsers.TBSite)
        Assert.Equal(42, Copy.IDSequence(TBGlobals.TableIDs.idTBUSER))
        Assert.Equal(DataRowState.Added, Copy.TBUsers.TBUSER(0).RowState)

        ' DataContract, as the transfer program reads it.
        Dim Dcs As New DataContractSerializer(GetType(Object()), {GetType(TBDAL.TBDataSite2)})
        Dim MS As New MemoryStream()
        Dcs.WriteObject(MS, New Object() {New TBDAL.TBDataSite2(Site, False, True)})
        MS.Position = 0
        Dim Read As TBDAL.TBDataSite2 = CType(CType(Dcs.ReadObject(MS), Object())(0), TBDAL.TBDataSite2)
        Copy = Read.TBSite()
        Assert.Equal("North", Copy.SiteRow().NAME)
        Assert.Equal(42, Copy.IDSequence(TBGlobals.TableIDs.idTBUSER))
        Assert.Null(Copy.TBRunInfo)
    End Sub

    <Fact>
    Public Sub TBDataSiteLeavesOutObjectDataWhenAsked()
        Dim Site As New SiteInfo()
        Site.CreateSite(7, "North", True)
        Dim Obj As DataTable = Site.TBScripts.Tables("RTOBJECTINFO")
        Dim Row As DataRow = Obj.NewRow()
        For Each Col As DataColumn In Obj.Columns
            If Col.DataType Is GetType(Byte()) Then Row(Col) = New Byte() {1} Else If Not Col.AllowDBNull Then Row(Col) = 1
        Next
        Obj.Rows.Add(Row)
        Assert.Empty(CType(New TBDAL.TBDataSite(Site, True).TBSite(), SiteInfo).TBScripts.Tables("RTOBJECTINFO").Rows)
        Assert.Single(CType(New TBDAL.TBDataSite(Site, False).TBSite(), SiteInfo).TBScripts.Tables("RTOBJECTINFO").Rows)
        Assert.Single(Obj.Rows)
    End Sub

    <Fact>
    Public Sub TBRunDataRoundTripsSmallAndLargeData()
        Dim DS As New DataSet()
        DS.Tables.Add("RUNDATA").Columns.Add("DATAVALUE", GetType(Byte()))
        DS.Tables(0).Rows.Add(New Byte(9) {})
        Dim Small As New TBDAL.TBRunData(DS)
        Assert.Equal(10, CType(CType(Small.RTInfo(), DataSet).Tables("RUNDATA").Rows(0)(0), Byte()).Length)
        DS.Tables(0).Rows.Add(New Byte(999999) {})
        Dim Large As New TBDAL.TBRunData(DS)
        Assert.True(Large.Size() > 1000000)
        Assert.Equal(2, CType(Large.RTInfo(), DataSet).Tables("RUNDATA").Rows.Count)
        Assert.Null(New TBDAL.TBRunData(Nothing).RTInfo())
    End Sub

    <Fact>
    Public Sub TBInfoLoadsTheNewestUpdateByDefault()
        Dim Info As New TBDAL.TBInfo(7, "North", "dbo", "cs")
        Assert.Equal(-1D, Info.UpdateIDToLoad)
        Assert.Equal("", Info.Password)
        Info.AddUpdate(1, #1/1/2024#, "old", "u")
        Info.AddUpdate(2, #1/3/2024#, "new", "u")
        Assert.Equal(2D, Info.UpdateIDToLoad)
        Assert.Equal({2D, 1D}, Info.UpdateList.Select(Function(u) u.ID))
        Info.UpdateIDToLoad = 1
        Dim Back As TBDAL.TBInfo = CType(TBGlobals.Deserialize(TBGlobals.Serialize(Info)), TBDAL.TBInfo)
        Assert.Equal(1D, Back.UpdateIDToLoad)
        Assert.Equal(7, Back.SiteID)
    End Sub
End Class
