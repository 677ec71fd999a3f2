Imports System.IO
Imports System.Reflection
Imports FT = PELVORIO.TBGlobals.FieldTypes
Imports DT = PELVORIO.TBGlobals.DataTypes
Imports RT = PELVORIO.TBGlobals.RecTypes
Imports OP = PELVORIO.TBGlobals.RTScriptItemOps
Imports DEV = PELVORIO.TBGlobals.DevTypes

' The compiler plug-in's read and write source: generated device classes read and write files.
Public Class CompilerIOTests

    Private Class Script
        Inherits CRuntimeScript
        Public Sub New()
            MyBase.New(Nothing)
        End Sub
    End Class

    ' Runs a generated class with the file name given the way a run gives it: as a DTProps pair.
    Private Shared Function Device(ByVal Asm As Assembly, ByVal Op As RTScripts.RUNTIMESCRIPTOPRow, ByVal FileName As String) As Object
        Dim Dev As Object = Asm.CreateInstance(Op.SourceName(), False, BindingFlags.CreateInstance, Nothing, {New Script()}, Nothing, Nothing)
        Dim Args As New DevTypeArgs()
        Args.DTProps.AddDTPropsRow("FileName", FileName)
        Dev.SetArgs(Args)
        Return Dev
    End Function

    <Fact>
    Public Sub GeneratedDeviceClassesReadAndWriteDelimitedFixedAndXmlFiles()
        Dim Site As New SiteInfo()
        Site.CreateSite(8, "North", True)
        Site.DisableEventRaising()
        Dim DL = Site.TBLayout.DATALAYOUT.AddDataLayout(8, "Orders")
        Dim Head = DL.RecordSet.AddRecord("Head", Nothing, RT.Header)
        Head.AddField("Type", Nothing, "H", "", FT.Standard, DT.String, 1, 0, True, True, TBGlobals.BreakTypes.Accumulate)
        Head.AddField("Batch", Nothing, Nothing, "", FT.Standard, DT.String, 6, 0, False, True, TBGlobals.BreakTypes.Accumulate)
        Dim Line = DL.RecordSet.AddRecord("Line", Nothing, RT.Detail)
        Line.AddField("Type", Nothing, "L", "", FT.Standard, DT.String, 1, 0, True, True, TBGlobals.BreakTypes.Accumulate)
        Dim Qty = Line.AddField("Qty", Nothing, Nothing, "", FT.Standard, DT.Integer, 4, 0, False, True, TBGlobals.BreakTypes.Accumulate)
        Line.AddField("Name", Nothing, Nothing, "", FT.Standard, DT.String, 5, 0, False, True, TBGlobals.BreakTypes.Accumulate)
        DL.GenerateCode()

        Dim Item = Site.TBScripts.RUNTIMESCRIPTGROUP.AddScriptGroup("G").AddScript("S").AddScriptItem(TBGlobals.RTScriptItemTypes.Data)
        Item.Layout = DL
        Dim Ops As New List(Of RTScripts.RUNTIMESCRIPTOPRow)
        For Each K In {Tuple.Create(OP.Read, DEV.DelimFile), Tuple.Create(OP.Write, DEV.FixedFile), Tuple.Create(OP.Read, DEV.FixedFile), Tuple.Create(OP.Write, DEV.XML), Tuple.Create(OP.Read, DEV.XML)}
            Dim O = Item.AddScriptOp(K.Item1)
            CObj(O.OpProperties).DeviceType = K.Item2
            Ops.Add(O)
        Next
        ' The fixed-width write pads quantities with zeros through the step's own field format.
        Dim Fmt = Qty.FORMATSETRow.AddFormat("Zeros", "0000")
        CType(Ops(1).OpProperties, CScriptWriteOpProperties).AddFieldFormat(Qty, Fmt)
        CType(Ops(1).OpProperties, CScriptWriteOpProperties).Sort(Line) = "Qty DESC"
        For Each O In Ops
            O.GenerateCode()
        Next
        Dim Asm = CompilerTests.Compile({DL.DSSource}.Concat(Ops.Select(Function(o) o.Source)).ToArray())

        Dim Dir = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))).FullName
        File.WriteAllLines(Path.Combine(Dir, "in.csv"), {"H,B1", "L,12,Apple", "L,,""Ban,anas"""})
        ' Delimited: an empty quantity stays empty, a name longer than its field is cut to it.
        Dim Reader = Device(Asm, Ops(0), Path.Combine(Dir, "in.csv"))
        Dim Data As DataSet = Reader.Data()
        Assert.Equal(TBGlobals.ReturnCodes.OK, Reader.Read(Data))
        Assert.Equal("B1", Data.Tables("Head").Rows(0)("Batch"))
        Assert.Equal({"12|Apple", "|Ban,a"}, Data.Tables("Line").Select().Select(Function(r) r("Qty").ToString() & "|" & r("Name").ToString()))

        Device(Asm, Ops(1), Path.Combine(Dir, "out.txt")).Write(Data)
        Assert.Equal({"HB1    ", "L0012Apple", "L    Ban,a"}, File.ReadAllLines(Path.Combine(Dir, "out.txt")))
        Dim Fixed As DataSet = Device(Asm, Ops(2), Path.Combine(Dir, "out.txt")).Data()
        Device(Asm, Ops(2), Path.Combine(Dir, "out.txt")).Read(Fixed)
        Assert.Equal(Data.Tables("Line").Select().Select(Function(r) r("Qty")), Fixed.Tables("Line").Select().Select(Function(r) r("Qty")))

        Device(Asm, Ops(3), Path.Combine(Dir, "out.xml")).Write(Fixed)
        Dim Xml As DataSet = Device(Asm, Ops(4), Path.Combine(Dir, "out.xml")).Data()
        Device(Asm, Ops(4), Path.Combine(Dir, "out.xml")).Read(Xml)
        Assert.Equal("Ban,a", Xml.Tables("Line").Rows(1)("Name"))
        Assert.Equal("B1", Xml.Tables("Head").Rows(0)("Batch"))

        ' A missing file fails the read.
        Assert.Throws(Of FileNotFoundException)(Sub() Device(Asm, Ops(0), Path.Combine(Dir, "none.csv")).Read(Data))
        Directory.Delete(Dir, True)

        ' The database and service types give classes that compile with the layout's DataSet.
        Dim Others As New List(Of String) From {DL.DSSource}
        For Each D In {DEV.SQLServer, DEV.Oracle, DEV.ODBC, DEV.OleDb, DEV.WCF}
            For Each K In {OP.Read, OP.Write}
                Dim O = Item.AddScriptOp(K)
                CObj(O.OpProperties).DeviceType = D
                If K = OP.Read Then CType(O.OpProperties, CScriptReadOpProperties).AddParameter("Since", "2024", CScriptReadOpProperties.ReadOpParam.ParamValueTypes.Value, DT.String)
                O.GenerateCode()
                Others.Add(O.Source)
            Next
        Next
        CompilerTests.Compile(Others.ToArray())
    End Sub

End Class
