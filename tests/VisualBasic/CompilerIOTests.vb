Imports System.IO
Imports System.Reflection
Imports System.ServiceModel
Imports System.ServiceModel.Channels
Imports DT = PELVORIO.TBGlobals.DataTypes
Imports RT = PELVORIO.TBGlobals.RecTypes
Imports OP = PELVORIO.TBGlobals.RTScriptItemOps
Imports DEV = PELVORIO.TBGlobals.DevTypes

' The compiler plug-in's read and write source: generated device classes read and write files and a service.
Public Class CompilerIOTests

    <ServiceContract>
    Public Interface IStore
        <OperationContract(Action:="*", ReplyAction:="*")>
        Function Handle(ByVal Request As Message) As Message
    End Interface

    ' A service that keeps the body of the last request that has one and answers every request with it.
    <ServiceBehavior(InstanceContextMode:=InstanceContextMode.Single)>
    Public Class Store
        Implements IStore
        Private m_Body As String
        Public Function Handle(ByVal Request As Message) As Message Implements IStore.Handle
            If Not Request.IsEmpty Then m_Body = Request.GetReaderAtBodyContents().ReadOuterXml()
            Return Message.CreateMessage(Request.Version, "*", Xml.XmlReader.Create(New StringReader(m_Body)))
        End Function
    End Class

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
    Public Sub GeneratedDeviceClassesReadAndWriteFilesAndAService()
        Dim Site As New SiteInfo()
        Site.CreateSite(8, "North", True)
        Site.DisableEventRaising()
        Dim DL = StandIn.XferRuns.Orders(Site)
        Dim Line = DL.RecordSet.RecordsByType(RT.Detail)(0)
        Dim Qty = Line.Fields().First(Function(f) f.NAME = "Qty")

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
        File.WriteAllLines(Path.Combine(Dir, "in.csv"), {"H,B1", "L,12,Apple,1.50", "L,,""Ban,anas"""})
        ' Delimited: an empty quantity stays empty, a name longer than its field is cut to it, a price without
        ' a format keeps its decimals.
        Dim Lines = Function(D As DataSet) D.Tables("Line").Select().Select(Function(r) String.Join("|", r.ItemArray.Skip(1)))
        Dim Reader = Device(Asm, Ops(0), Path.Combine(Dir, "in.csv"))
        Dim Data As DataSet = Reader.Data()
        Assert.Equal(TBGlobals.ReturnCodes.OK, Reader.Read(Data))
        Assert.Equal("B1", Data.Tables("Head").Rows(0)("Batch"))
        Assert.Equal({"12|Apple|1.5", "|Ban,a|"}, Lines(Data))

        Device(Asm, Ops(1), Path.Combine(Dir, "out.txt")).Write(Data)
        Assert.Equal({"HB1    ", "L0012Apple1.50   ", "L    Ban,a       "}, File.ReadAllLines(Path.Combine(Dir, "out.txt")))
        Dim Fixed As DataSet = Device(Asm, Ops(2), Path.Combine(Dir, "out.txt")).Data()
        Device(Asm, Ops(2), Path.Combine(Dir, "out.txt")).Read(Fixed)
        Assert.Equal(Lines(Data), Lines(Fixed))

        Device(Asm, Ops(3), Path.Combine(Dir, "out.xml")).Write(Fixed)
        Dim Xml As DataSet = Device(Asm, Ops(4), Path.Combine(Dir, "out.xml")).Data()
        Device(Asm, Ops(4), Path.Combine(Dir, "out.xml")).Read(Xml)
        Assert.Equal("Ban,a", Xml.Tables("Line").Rows(1)("Name"))
        Assert.Equal("B1", Xml.Tables("Head").Rows(0)("Batch"))

        ' A missing file fails the read.
        Assert.Throws(Of FileNotFoundException)(Sub() Device(Asm, Ops(0), Path.Combine(Dir, "none.csv")).Read(Data))
        Directory.Delete(Dir, True)

        ' The database and service types give classes that compile with the layout's DataSet; the database
        ' types quote the names in their INSERT with the provider's quoting.
        Dim Others As New List(Of String) From {DL.DSSource}
        Dim Wcf As New List(Of RTScripts.RUNTIMESCRIPTOPRow)
        For Each D In {DEV.SQLServer, DEV.Oracle, DEV.ODBC, DEV.OleDb, DEV.WCF}
            For Each K In {OP.Read, OP.Write}
                Dim O = Item.AddScriptOp(K)
                CObj(O.OpProperties).DeviceType = D
                If K = OP.Read Then CType(O.OpProperties, CScriptReadOpProperties).AddParameter("Since", "2024", CScriptReadOpProperties.ReadOpParam.ParamValueTypes.Value, DT.String)
                If D = DEV.WCF Then CObj(O.OpProperties).DeviceTypeProperties().Setting("Address") = "http://127.0.0.1:8751/Store" : Wcf.Add(O)
                O.GenerateCode()
                If K = OP.Write AndAlso D <> DEV.WCF Then Assert.Contains("QuoteIdentifier", O.Source)
                Others.Add(O.Source)
            Next
        Next
        Dim OtherAsm = CompilerTests.Compile(Others.ToArray())

        ' The service type writes the data to a service and reads it back from there.
        Using Host As New ServiceHost(GetType(Store), New Uri("http://127.0.0.1:8751/Store"))
            Host.AddServiceEndpoint(GetType(IStore), StandIn.Program.Binding(), "")
            Host.Open()
            Device(OtherAsm, Wcf(1), "").Write(Data)
            Dim Got As DataSet = Device(OtherAsm, Wcf(0), "").Data()
            Device(OtherAsm, Wcf(0), "").Read(Got)
            Assert.Equal(Lines(Data), Lines(Got))
        End Using

        ' A step whose device type was never set fails to generate, as an unknown device type does.
        Assert.Throws(Of ApplicationException)(Sub() Item.AddScriptOp(OP.Write).GenerateCode())
    End Sub

    <Fact>
    Public Sub SwitchingAStepsDeviceTypeShowsThatTypesOwnSettings()
        Dim Site As New SiteInfo()
        Site.CreateSite(8, "North", True)
        Dim Props As CScriptReadOpProperties = Site.TBScripts.RUNTIMESCRIPTGROUP.AddScriptGroup("G").AddScript("S").AddScriptItem(TBGlobals.RTScriptItemTypes.Data).AddScriptOp(OP.Read).OpProperties
        Props.DeviceType = DEV.DelimFile
        CObj(Props.DeviceTypeProperties()).Setting("FileName") = "in.csv"
        Props.DeviceType = DEV.ODBC
        Assert.Null(CObj(Props.DeviceTypeProperties()).Setting("ConnectionString"))
        Props.DeviceType = DEV.DelimFile
        Assert.Equal("in.csv", CObj(Props.DeviceTypeProperties()).Setting("FileName"))
    End Sub

End Class
