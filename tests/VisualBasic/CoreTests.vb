Imports System.IO
Imports System.Text

' TBGlobals services, op settings, site diffs, exceptions and password hashes of PELVORIO.
Public Class CoreTests
    Friend Shared Function NewSite() As SiteInfo
        Dim Site As New SiteInfo()
        Site.CreateSite(7, "North", True)
        Return Site
    End Function

    <Fact>
    Public Sub NewRowsGetIDsOfTheirSiteTableAndSequence()
        Dim Site As SiteInfo = NewSite()
        Dim First = Site.TBScripts.RUNTIMESCRIPTGROUP.AddScriptGroup("A")
        Dim ID = New TBGlobals.IDStruct().Parse(First.ID)
        Assert.Equal(TBGlobals.TableIDs.idRUNTIMESCRIPTGROUP, ID.TableID())
        Assert.Equal(7, ID.SiteID())
        Assert.Equal(7, ID.CreatedSiteID())
        Assert.Equal(1, ID.SELVOLINSequence())
        ' A sequence that is already taken is skipped.
        Site.IDSequence(TBGlobals.TableIDs.idRUNTIMESCRIPTGROUP) = ID.ObjectSequence()
        Assert.NotEqual(First.ID, Site.TBScripts.RUNTIMESCRIPTGROUP.AddScriptGroup("C").ID)

        ' A used-up sequence starts the next block.
        Site.IDSequence(TBGlobals.TableIDs.idRUNTIMESCRIPTGROUP) = TBGlobals.MAX_SEQUENCE_VALUE
        ID = New TBGlobals.IDStruct().Parse(Site.TBScripts.RUNTIMESCRIPTGROUP.AddScriptGroup("B").ID)
        Assert.Equal(2, ID.SELVOLINSequence())
        Assert.Equal(0, ID.ObjectSequence())

        ID = New TBGlobals.IDStruct().Parse(TBGlobals.SuperUserID(7))
        Assert.Equal(TBGlobals.TableIDs.idTBUSER, ID.TableID())
        Assert.Equal(TBGlobals.SUPERUSER, ID.ObjectSequence())
        Assert.Equal(7, ID.SiteID())
        Assert.Equal(TBGlobals.SuperUserID(7), TBGlobals.SuperUserID(Site.SiteRow()))
        Assert.Equal(3, {TBGlobals.SELVOLINUserID(7), TBGlobals.SuperUserID(7), TBGlobals.RuntimeUserID(7)}.Distinct().Count())
    End Sub

    <Fact>
    Public Sub CompressedDataIsRecognisedAndRestored()
        Dim Data As Byte() = Encoding.ASCII.GetBytes(New String("a"c, 1000))
        Dim Packed As Byte() = TBGlobals.Compress(Data)
        Assert.True(Packed.Length < Data.Length)
        Assert.True(TBGlobals.IsCompressed(Packed))
        Assert.False(TBGlobals.IsCompressed(Data))
        Assert.False(TBGlobals.IsCompressed("plain text"))
        Assert.Equal(Data, TBGlobals.Decompress(Packed))
        ' Data that is not compressed comes back as it is.
        Assert.Equal(Data, TBGlobals.Decompress(Data))

        Dim FileName As String = Path.GetTempFileName()
        File.WriteAllBytes(FileName, Data)
        Assert.Equal(Data, TBGlobals.Decompress(TBGlobals.Compress(FileName)))
        File.Delete(FileName)
        Assert.Null(TBGlobals.Compress(FileName))
    End Sub

    <Fact>
    Public Sub SerializedObjectsAndBase32RoundTrip()
        Dim Items As Object() = {1, "two", 3.5D}
        Assert.Equal(Items, CType(TBGlobals.Deserialize(TBGlobals.Serialize(Items)), Object()))
        Assert.Equal(Items, CType(TBGlobals.DeserializeLarge(TBGlobals.SerializeLarge(Items)), Object()))
        Assert.Null(TBGlobals.Serialize(Nothing))

        Dim Bytes As Byte() = {0, 1, 2, 250, 255}
        Assert.Equal(Bytes, TBGlobals.FromBase32String(TBGlobals.ToBase32String(Bytes)))
    End Sub

    <Fact>
    Public Sub DefaultFormatsFitEachDataType()
        Assert.Equal("12345", 12345.ToString(TBGlobals.DefaultFormat(TBGlobals.DataTypes.Integer, 5)))
        Assert.Equal("-1234", (-1234).ToString(TBGlobals.DefaultFormat(TBGlobals.DataTypes.Integer, 5)))
        Assert.Equal("1234.50", 1234.5D.ToString(TBGlobals.DefaultFormat(TBGlobals.DataTypes.Decimal, 7, 2)))
        Assert.Equal("20240102", New Date(2024, 1, 2).ToString(TBGlobals.DefaultFormat(TBGlobals.DataTypes.Date, 8)))
        Assert.Equal("", TBGlobals.DefaultFormat(TBGlobals.DataTypes.Date, 7))
        Assert.Equal("", TBGlobals.DefaultFormat(TBGlobals.DataTypes.String, 10))
        Assert.Equal("", TBGlobals.DefaultFormat(TBGlobals.DataTypes.Integer, 0))
        Assert.NotEqual("", TBGlobals.DefaultFormat(TBGlobals.DataTypes.Boolean, 1))
    End Sub

    <Fact>
    Public Sub OpSettingsOfEachKindAreKeptAndReadBack()
        Dim Site As SiteInfo = NewSite()
        Dim Item = Site.TBScripts.RUNTIMESCRIPTGROUP.AddScriptGroup("G").AddScript("S").AddScriptItem(TBGlobals.RTScriptItemTypes.Data)
        Dim ReadOp = Item.AddScriptOp(TBGlobals.RTScriptItemOps.Read)
        Dim Read = CType(ReadOp.OpProperties(), CScriptReadOpProperties)
        Read.DeviceType = TBGlobals.DevTypes.DelimFile
        Read.CodeLibraryExecution = CScriptReadOpProperties.CodeLibExecutionTypes.AfterRead
        Read.RunAtServer = True
        Read = CType(ReadOp.OpProperties(), CScriptReadOpProperties)
        Assert.Equal(TBGlobals.DevTypes.DelimFile, Read.DeviceType)
        Assert.Equal(CScriptReadOpProperties.CodeLibExecutionTypes.AfterRead, Read.CodeLibraryExecution)
        Assert.True(Read.RunAtServer)

        Dim LoadOp = Item.AddScriptOp(TBGlobals.RTScriptItemOps.Load)
        Dim Load = CType(LoadOp.OpProperties(), CScriptLoadOpProperties)
        Assert.Equal(CScriptLoadOpProperties.FromRefs.LastSuccess, Load.FromRef)
        Load.FromRef = CScriptLoadOpProperties.FromRefs.PreviousRun
        Load.FromItem = Item
        Load = CType(LoadOp.OpProperties(), CScriptLoadOpProperties)
        Assert.Equal(CScriptLoadOpProperties.FromRefs.PreviousRun, Load.FromRef)
        Assert.Same(Item, Load.FromItem)

        Dim WriteOp = Item.AddScriptOp(TBGlobals.RTScriptItemOps.Write)
        Dim Write = CType(WriteOp.OpProperties(), CScriptWriteOpProperties)
        Assert.Null(Write.DeviceTypeProperties())
        Write.DeviceType = TBGlobals.DevTypes.XML
        Write.CodeLibraryExecution = CScriptWriteOpProperties.CodeLibExecutionTypes.AfterWrite
        Write = CType(WriteOp.OpProperties(), CScriptWriteOpProperties)
        Assert.Equal(TBGlobals.DevTypes.XML, Write.DeviceType)
        Assert.Equal(CScriptWriteOpProperties.CodeLibExecutionTypes.AfterWrite, Write.CodeLibraryExecution)

        Dim MapOp = Item.AddScriptOp(TBGlobals.RTScriptItemOps.Map)
        Assert.Null(CType(MapOp.OpProperties(), CScriptMapOpProperties).MappingSet)
        Assert.Equal(0, CType(MapOp.OpProperties(), CScriptMapOpProperties).FiltersCount())

        ' Exec defaults to inline code run at the end; a library is kept only as a library.
        Dim ExecOp = Item.AddScriptOp(TBGlobals.RTScriptItemOps.Exec)
        Dim Exec = CType(ExecOp.OpProperties(), CScriptExecOpProperties)
        Assert.Equal(CScriptExecOpProperties.CodeTypes.Code, Exec.CodeType)
        Assert.Equal(CScriptExecOpProperties.ExecuteLocations.Final, Exec.ExecuteLocation)
        Exec.CodeType = CScriptExecOpProperties.CodeTypes.Library
        Exec = CType(ExecOp.OpProperties(), CScriptExecOpProperties)
        Assert.Equal(CScriptExecOpProperties.CodeTypes.Library, Exec.CodeType)
        Assert.Null(Exec.CodeLibrary)
        Exec.CodeType = CScriptExecOpProperties.CodeTypes.Code
        Assert.Null(ExecOp.Source)
        ' Inline code is kept under this step's own class name.
        Exec.Code = ha.hy.cs() & "Anything" & vbLf & "End Class"
        Assert.Equal(ha.hy.cs() & Exec.SourceName() & vbLf & "End Class", CType(ExecOp.OpProperties(), CScriptExecOpProperties).Code)
    End Sub

    <Fact>
    Public Sub WriteSettingsDropUnpairedFieldFormatsAndRenumberTheRest()
        Dim Site As SiteInfo = NewSite()
        Dim Op = Site.TBScripts.RUNTIMESCRIPTGROUP.AddScriptGroup("G").AddScript("S").AddScriptItem(TBGlobals.RTScriptItemTypes.Data).AddScriptOp(TBGlobals.RTScriptItemOps.Write)
        Op.MakeProperties()
        Op.Properties.AddTextValue(120, 0, "lonely")
        Op.Properties.AddTextValue(120, 1, "field")
        Op.Properties.AddTextValue(121, 1, "format")
        Dim Write As New CScriptWriteOpProperties(Op)
        Assert.Equal("field", Op.Properties.Value(120, 0).TextObject)
        Assert.Equal("format", Op.Properties.Value(121, 0).TextObject)
        Assert.Null(Op.Properties.Value(120, 1))
    End Sub

    <Fact>
    Public Sub SiteDiffCarriesChangesWithOrWithoutGeneratedCode()
        Dim Site As SiteInfo = NewSite()
        Dim Script = Site.TBScripts.RUNTIMESCRIPTGROUP.AddScriptGroup("G").AddScript("S")
        Script.Source(TBGlobals.UserInterfaceTypes.Windows) = "Class A : End Class"

        For Each WithCode As Boolean In {True, False}
            Dim Diff As TBSiteDiff = CType(TBGlobals.Deserialize(TBGlobals.Serialize(New TBSiteDiff(Site, WithCode))), TBSiteDiff)
            Assert.True(Diff.HasScriptsDiff())
            Dim Target As SiteInfo = NewSite()
            Diff.ApplyDiff(Target)
            Dim Copy = Target.TBScripts.RUNTIMESCRIPT.FindByID(Script.ID)
            Assert.Equal("S", Copy.NAME)
            Assert.Equal(WithCode, Copy.HasSource(TBGlobals.UserInterfaceTypes.Windows))
        Next
    End Sub

    <Fact>
    Public Sub ChangedSiteIDMovesRowsAndKeepsProtectedValues()
        Dim Site As SiteInfo = NewSite()
        Dim Group = Site.TBScripts.RUNTIMESCRIPTGROUP.AddScriptGroup("G")
        Dim Script = Group.AddScript("S")
        Script.MakeProperties()
        Dim Secret = Script.Properties.AddTextValue(0, 1, "secret", True)
        Assert.NotEqual("secret", Secret.VALUETEXT)

        Site.ChangeSite(9)
        Assert.Equal(9, Site.SiteRow().SITEID)
        Assert.Equal(9, Group.SITEID)
        Assert.Equal(9, New TBGlobals.IDStruct().Parse(Group.ID).SiteID())
        Assert.Same(Group, Script.ScriptGroup)
        Assert.Equal(9, New TBGlobals.IDStruct().Parse(Secret.ID).SiteID())
        Assert.Equal("secret", Secret.TextObject)
    End Sub

    <Fact>
    Public Sub TBExceptionTextShowsSeverityAndInnerExceptions()
        Dim Inner As New InvalidOperationException("inner cause")
        Dim Ex As New TBException(TBException.SeverityLevels.Fatal, Inner, "outer")
        Dim Text As String = Ex.ToString()
        Assert.Contains("FATAL", Text)
        Assert.Contains("outer", Text)
        Assert.Contains("inner cause", Text)
        Assert.Contains("WARNING", New TBException(TBException.SeverityLevels.Warning, "w").ToString())
    End Sub

    <Fact>
    Public Sub PasswordHashIsValidForItsUserUntilItExpires()
        Dim User As Guid = Guid.NewGuid()
        Dim Hash As New ActivePasswordHash(User)
        Assert.Equal(128, Hash.HashedPassword.Length)
        Dim Back As New ActivePasswordHash(Hash.HashedPassword)
        Assert.Equal(Hash.Salt, Back.Salt)
        Assert.True(Back.IsValid(User, TimeSpan.FromMinutes(5)))
        Assert.False(Back.IsValid(Guid.NewGuid(), TimeSpan.FromMinutes(5)))
        Threading.Thread.Sleep(50)
        Assert.False(Back.IsValid(User, TimeSpan.FromMilliseconds(10)))
        Assert.ThrowsAny(Of Exception)(Function() New ActivePasswordHash("short"))
    End Sub

    <Fact>
    Public Sub ProtectedValuesRoundTripForSmallAndLargeSiteIDsAndIDs()
        Dim Bytes As Byte() = {1, 2, 3, 4, 5}
        For Each SiteID As Integer In {0, 7, 999999, Integer.MaxValue}
            For Each ID As Decimal In {0D, 5D, 1234567890123456789012.999999D, TBGlobals.SuperUserID(SiteID Mod 1000000)}
                Dim Secret As String = TBGlobals.Encrypt(SiteID, ID, "secret")
                Assert.NotEqual("secret", Secret)
                Assert.Equal("secret", TBGlobals.Decrypt(SiteID, ID, Secret))
                Dim Coded As Byte() = TBGlobals.Encrypt(SiteID, ID, Bytes)
                Assert.NotEqual(Bytes, Coded)
                Assert.Equal(Bytes, TBGlobals.Decrypt(SiteID, ID, Coded))
            Next
        Next
        ' Data protected under another key is refused, not read as empty.
        Assert.Throws(Of Security.Cryptography.CryptographicException)(Function() TBGlobals.Decrypt(8, 5D, TBGlobals.Encrypt(7, 5D, "secret")))
        Assert.Throws(Of Security.Cryptography.CryptographicException)(Function() TBGlobals.Decrypt(8, 5D, TBGlobals.Encrypt(7, 5D, Bytes)))
    End Sub

    <Fact>
    Public Sub ServicePacketsRoundTrip()
        Dim Method = TBGlobals.TBSvcMethodIds.TBSvcDBInstanceExists
        Dim Items = CType(TBGlobals.RetrieveTBSvcPacket(Method, TBGlobals.BuildTBSvcPacket(Method, "db", 5)), Object())
        Assert.Equal(CInt(Method), Items(1))
        Assert.Equal("db", Items(2))
        Assert.Equal(5, Items(3))
        Dim Json = TBGlobals.RetrieveTBUpdSvcPacket(Of Object())(CType(1, TBGlobals.TBUpdSvcMethodIds), TBGlobals.BuildTBUpdSvcPacket(7, CType(1, TBGlobals.TBUpdSvcMethodIds), False, "x"))
        Assert.Equal("x", Json(3).ToString())
    End Sub
End Class
