' Run-time scripts: groups, scripts, items and ops of the RTScripts DataSet.
Public Class RTScriptsTests

    Private Shared Function NewSite(ByRef Scripts As RTScripts, Optional ByVal SiteID As Integer = 7) As SiteInfo
        Dim Site As New SiteInfo()
        Site.CreateSite(SiteID, "North", True)
        Scripts = Site.TBScripts
        Return Site
    End Function

    <Fact>
    Public Sub GroupHoldsScriptWithItemsAndOpsOfEachKind()
        Dim Scripts As RTScripts = Nothing
        NewSite(Scripts)
        Dim Added As New List(Of String)
        AddHandler Scripts.ScriptGroupAdded, Sub(g) Added.Add(g.NAME)
        AddHandler Scripts.ScriptAdded, Sub(s) Added.Add(s.NAME)
        AddHandler Scripts.ScriptNameChanged, Sub(s, n) Added.Add("renamed " & n)

        Dim Group = Scripts.RUNTIMESCRIPTGROUP.AddScriptGroup("Nightly")
        Dim Script = Group.AddScript("Main", "Ma\in")
        AddHandler Script.OperationAdded, Sub(s, i, o) Added.Add(o.Operation.ToString)
        Dim Data = Script.AddScriptItem(TBGlobals.RTScriptItemTypes.Data)
        Dim NoOp = Script.AddScriptItem(TBGlobals.RTScriptItemTypes.NoOp)
        For Each Kind In {TBGlobals.RTScriptItemOps.Read, TBGlobals.RTScriptItemOps.Load, TBGlobals.RTScriptItemOps.Map, TBGlobals.RTScriptItemOps.Write, TBGlobals.RTScriptItemOps.Exec}
            Data.AddScriptOp(Kind)
        Next
        Script.NAME = "Daily"

        Assert.Equal({"Nightly", "Main", "Read", "Load", "Map", "Write", "Exec", "renamed Daily"}, Added)
        Assert.Same(Group, Scripts.ScriptGroup("Nightly"))
        Assert.Same(Group, Scripts.ScriptGroup(Group.ID))
        Assert.Same(Group, Script.ScriptGroup)
        Assert.Equal({Script}, Group.Scripts())
        Assert.Same(Script, Scripts.RUNTIMESCRIPT.FindByName("Daily"))
        Assert.Equal("Ma_in", Script.AliasName)
        Assert.Equal({Data, NoOp}, Script.ScriptItems(True, True))
        Assert.Equal({NoOp}, Script.ScriptNoOpItems())
        Assert.Equal(5, Data.Ops().Length)
        Assert.Equal(5, Data.Ops().Select(Function(o) o.ID).Distinct().Count())
        Assert.Single(Data.MapOps())
        Assert.Equal(2, Data.FillOps().Length)
        Assert.Single(Data.ExtractOps())
        Assert.True(Data.Ops().All(Function(o) o.ScriptItem Is Data AndAlso o.SITEID = 7))
        Dim Quoted = Scripts.RUNTIMESCRIPTGROUP.AddScriptGroup("Ann's run")
        Assert.Same(Quoted, Scripts.RUNTIMESCRIPTGROUP.FindByName("Ann's run"))
    End Sub

    <Fact>
    Public Sub ItemsKeepGaplessSequencesWhenInsertedMovedAndDeleted()
        Dim Scripts As RTScripts = Nothing
        NewSite(Scripts)
        Dim Script = Scripts.RUNTIMESCRIPTGROUP.AddScriptGroup("G").AddScript("S")
        Dim A = Script.AddScriptItem(TBGlobals.RTScriptItemTypes.Data)
        Dim B = Script.AddScriptItem(TBGlobals.RTScriptItemTypes.Data, 10)
        Dim C = Script.AddScriptItem(TBGlobals.RTScriptItemTypes.NoOp, 1)
        Assert.Equal({C, A, B}, Script.ScriptItems(True, True))
        Assert.Equal({1, 2, 3}, Script.ScriptItems(True, True).Select(Function(i) i.SEQ))

        C.MoveTo(3)
        Assert.Equal({A, B, C}, Script.ScriptItems(True, True))
        Assert.Same(B, Script.ScriptItem(2))
        Assert.Null(Script.ScriptItem(4))

        ' A disabled item is left out unless asked for; deleting an item deletes its ops.
        B.Enabled = False
        Assert.Equal({A, C}, Script.ScriptItems())
        Dim Op = A.AddScriptOp(TBGlobals.RTScriptItemOps.Read)
        Dim Removed As New List(Of Object)
        AddHandler Script.ItemRemoved, Sub(s, i) Removed.Add(i)
        A.Delete()
        Assert.Equal(DataRowState.Detached, Op.RowState)
        Assert.Equal({CObj(A)}, Removed)
        Assert.Equal({B, C}, Script.ScriptItems(True, True))
    End Sub

    <Fact>
    Public Sub OpSettingsAreKeptInTheirValuesAndOrderTheOps()
        Dim Scripts As RTScripts = Nothing
        NewSite(Scripts)
        Dim Item = Scripts.RUNTIMESCRIPTGROUP.AddScriptGroup("G").AddScript("S").AddScriptItem(TBGlobals.RTScriptItemTypes.Data)
        Dim Read = Item.AddScriptOp(TBGlobals.RTScriptItemOps.Read)
        Dim Map = Item.AddScriptOp(TBGlobals.RTScriptItemOps.Map)
        Dim Write = Item.AddScriptOp(TBGlobals.RTScriptItemOps.Write)
        Read.Priority = 2
        Map.Priority = 1
        Write.Enabled = False
        Map.ToolTip = "tip"
        Write.SharedProperties = Map.Properties
        Write.ScriptItemFrom = Item

        Assert.Equal({Map, Read}, Item.Ops())
        ' Ops sort by priority, then by shared flag and ID.
        Assert.Equal({Write, Map, Read}, Item.Ops(True))
        Assert.Equal("tip", Map.ToolTip)
        Assert.True(Write.UsingSharedProperties)
        Assert.Equal({Write}, Map.SharedByOps())
        Assert.Same(Item, Write.ScriptItemFrom)
        Assert.Equal(2, CInt(Read.Properties.Value(0, 6).NumberObject))
        Assert.True(Write.ShowProgress)
        Map.ToolTip = Nothing
        Assert.False(Map.HasToolTip)

        ' A protected text is stored encrypted under the row's own ID and read back in clear.
        Dim Secret = Map.Properties.AddTextValue(50, 0, "pw", True)
        Assert.NotEqual("pw", Secret.VALUETEXT)
        Assert.Equal("pw", Map.Properties.Value(50, 0).TextObject)

        ' Priorities order as numbers, so 10 runs after 2.
        Map.Priority = 10
        Assert.Equal({Read, Map}, Item.Ops())
    End Sub

    <Fact>
    Public Sub OneScriptOfAGroupIsActive()
        Dim Scripts As RTScripts = Nothing
        NewSite(Scripts)
        Dim Group = Scripts.RUNTIMESCRIPTGROUP.AddScriptGroup("G")
        Dim First = Group.AddScript("One")
        Dim Second = Group.AddScript("Two")
        Assert.Null(Group.ActiveScript)

        Second.IsActive = True
        First.IsActive = False
        Assert.Same(Second, Group.ActiveScript)
        First.IsActive = True
        Assert.False(Second.IsActive)
        First.IsActive = False
        Assert.Null(Group.ActiveScript)
    End Sub

    <Fact>
    Public Sub SourceAndAssemblyAreStoredAsObjectInfo()
        Dim Scripts As RTScripts = Nothing
        Dim Site = NewSite(Scripts)
        Dim Script = Scripts.RUNTIMESCRIPTGROUP.AddScriptGroup("G").AddScript("S")
        Dim Changed As Integer = 0
        AddHandler Scripts.RuntimeSourceChanged, Sub(s) Changed += 1
        Dim Win = TBGlobals.UserInterfaceTypes.Windows

        Script.Source(Win) = "Class A : End Class"
        Script.ASM(Win) = {1, 2, 3}
        Assert.True(Script.HasSource(Win))
        Assert.False(Script.HasSource(TBGlobals.UserInterfaceTypes.ASP))
        Assert.True(Script.HasASM(Win))
        Assert.Equal(New Byte() {1, 2, 3}, Script.ASM(Win))
        Dim Info = Scripts.RTOBJECTINFO.FindByOBJTYPEOBJID(TBGlobals.ObjectTypes.RuntimeASMWin, Script.ID)
        Assert.NotEqual(New Byte() {1, 2, 3}, Info.OBJDATA)

        ' A copy of the script carries its object info; a new source drops the assembly.
        Dim Copy = Script.ScriptInfo()
        Assert.Equal("Class A : End Class", Copy.RUNTIMESCRIPT.FindByID(Script.ID).Source(Win))
        Script.Source(Win) = "Class B : End Class"
        Script.Source(Win) = "Class B : End Class"
        Assert.Equal(2, Changed)
        Assert.False(Script.HasASM(Win))
        Assert.Null(Script.ASM(TBGlobals.UserInterfaceTypes.ASP))

        Dim Op = Script.AddScriptItem(TBGlobals.RTScriptItemTypes.Data).AddScriptOp(TBGlobals.RTScriptItemOps.Read)
        Op.ASM = {9}
        Assert.True(Op.HasASM)
        Assert.Equal(New Byte() {9}, Op.ASM)
    End Sub

    <Fact>
    Public Sub GroupIsCopiedLikeAnotherWithScriptsItemsAndOps()
        Dim Scripts As RTScripts = Nothing
        ' Copies are looked up by the IDs of their sources, so this site's IDs are used nowhere else.
        Dim Site = NewSite(Scripts, 17)
        Dim Group = Scripts.RUNTIMESCRIPTGROUP.AddScriptGroup("G")
        Group.ToolTip = "group tip"
        Dim Script = Group.AddScript("S")
        Group.ActiveScript = Script
        Dim First = Script.AddScriptItem(TBGlobals.RTScriptItemTypes.Data)
        Dim Second = Script.AddScriptItem(TBGlobals.RTScriptItemTypes.Data)
        Dim Read = First.AddScriptOp(TBGlobals.RTScriptItemOps.Read)
        Read.Priority = 1
        Dim Load = Second.AddScriptOp(TBGlobals.RTScriptItemOps.Load)
        Load.ScriptItemFrom = First
        Load._ALIAS = "load"

        Dim Copy = Scripts.RUNTIMESCRIPTGROUP.AddScriptGroupLike(Group, Site.TBLayout, Site.TBMappings, Site.TBUserTables, Nothing, Site.TBReports, Site.TBCodeLib, New Hashtable, New Hashtable)

        Assert.NotSame(Group, Copy)
        Assert.Equal("group tip", Copy.ToolTip)
        Dim NewScript = Copy.ActiveScript
        Assert.NotNull(NewScript)
        Assert.NotEqual(Script.ID, NewScript.ID)
        Assert.NotEqual("G", Copy.NAME)
        Assert.NotEqual("S", NewScript.NAME)
        Assert.EndsWith("S", NewScript.NAME)
        Dim Items = NewScript.ScriptItems(True, True)
        Assert.Equal(2, Items.Length)
        Assert.Equal(TBGlobals.RTScriptItemOps.Read, Items(0).Ops().Single().Operation)
        Assert.Equal(1, Items(0).Ops().Single().Priority)
        Dim NewLoad = Items(1).Ops().Single()
        Assert.Equal("load", NewLoad._ALIAS)
        Assert.Same(Items(0), NewLoad.ScriptItemFrom)
        Assert.Equal(2, Scripts.RUNTIMESCRIPTGROUP.Count)

        ' A map op whose settings were never touched has no properties of its own yet.
        Dim Bare = Second.AddScriptOp(TBGlobals.RTScriptItemOps.Map)
        Assert.Null(Bare.Properties)
        Dim BareCopy = First.AddScriptOpLike(Bare, Site.TBLayout, Site.TBMappings, Site.TBUserTables, Nothing, Site.TBCodeLib)
        Assert.Equal(TBGlobals.RTScriptItemOps.Map, BareCopy.Operation)
    End Sub

End Class
