Imports System.Text

''' <summary>
''' The Visual Basic source of a read step's device input class and a write step's device output class.
''' The class is named by the step's SourceName and holds the layout's records and fields as tables; the
''' device's settings start from the step's device-type settings and the run's DTProps override them.
''' </summary>
Partial Public Class CTBCompilerVB

    Private Shared ReadOnly DbTypes As TBGlobals.DevTypes() = {TBGlobals.DevTypes.SQLServer, TBGlobals.DevTypes.Oracle, TBGlobals.DevTypes.ODBC, TBGlobals.DevTypes.OleDb}

    Public Overrides Function GenerateReadSource(ByVal ReadOp As CScriptReadOpProperties) As String
        Dim Dvt As CDevTypeRead = CType(CDevTypeInputProperties.DeviceTypeProperties(ReadOp.ScriptOp), CDevTypeRead)
        Dim Src As StringBuilder = ClassHead(ReadOp.ScriptOp, "CDeviceTypeInput", ReadOp.DeviceType, Function(n) Dvt.Setting(n),
                                              Function(f) FormatOf(ReadOp.FieldFormat(f)?.Format, f), Nothing)
        Dim Exec As CScriptReadOpProperties.CodeLibExecutionTypes = ReadOp.CodeLibraryExecution
        AppendRun(Src, "Read", ReadOp.SourceName(), Exec = CScriptReadOpProperties.CodeLibExecutionTypes.BeforeRead,
                  Exec = CScriptReadOpProperties.CodeLibExecutionTypes.AfterRead, Exec = CScriptReadOpProperties.CodeLibExecutionTypes.InsteadOfRead,
                  "        ReadData(Data)", "read")
        Src.Append(ReadBody(ReadOp.DeviceType))
        Src.AppendLine("End Class")
        Return Src.ToString()
    End Function

    Public Overrides Function GenerateWriteSource(ByVal WriteOp As CScriptWriteOpProperties) As String
        Dim Dvt As CDevTypeWrite = CType(CDevTypeOutputProperties.DeviceTypeProperties(WriteOp.ScriptOp), CDevTypeWrite)
        Dim Src As StringBuilder = ClassHead(WriteOp.ScriptOp, "CDeviceTypeOutput", WriteOp.DeviceType, Function(n) Dvt.Setting(n),
                                              Function(f) FormatOf(WriteOp.FieldFormat(f), f), WriteOp)
        Dim Exec As CScriptWriteOpProperties.CodeLibExecutionTypes = WriteOp.CodeLibraryExecution
        AppendRun(Src, "Write", WriteOp.SourceName(), Exec = CScriptWriteOpProperties.CodeLibExecutionTypes.BeforeWrite,
                  Exec = CScriptWriteOpProperties.CodeLibExecutionTypes.AfterWrite, Exec = CScriptWriteOpProperties.CodeLibExecutionTypes.InsteadOfWrite,
                  Destination(WriteOp) & "        WriteData(Data)", "written")
        Src.Append(WriteBody(WriteOp.DeviceType))
        Src.AppendLine("End Class")
        Return Src.ToString()
    End Function

    ' The device's Read or Write: the step's code-library class (CodeClass, when it names one) runs before,
    ' after or instead of the device's own work.
    Private Shared Sub AppendRun(ByVal Src As StringBuilder, ByVal Method As String, ByVal CodeClass As String,
                                 ByVal Before As Boolean, ByVal After As Boolean, ByVal Instead As Boolean, ByVal Work As String, ByVal Done As String)
        Src.AppendFormat("    Public Overrides Function {0}(ByVal Data As System.Data.DataSet) As PELVORIO.TBGlobals.ReturnCodes", Method).AppendLine()
        Src.AppendLine("        Dim Ret As PELVORIO.TBGlobals.ReturnCodes = PELVORIO.TBGlobals.ReturnCodes.OK")
        If CodeClass IsNot Nothing AndAlso Instead Then
            Src.AppendFormat("        Return New {0}(m_script).Main(Data)", CodeClass).AppendLine()
        Else
            If CodeClass IsNot Nothing AndAlso Before Then
                Src.AppendFormat("        Ret = New {0}(m_script).Main(Data)", CodeClass).AppendLine()
                Src.AppendLine("        If Ret >= PELVORIO.TBGlobals.ReturnCodes.Error Then Return Ret")
            End If
            Src.AppendLine(Work)
            Src.AppendLine("        RaiseEvent LogMessage(PELVORIO.TBGlobals.RunDataTypes.RunLog, String.Format(""{0}: {1} records " & Done & """, Me.GetType().Name, Count))")
            If CodeClass IsNot Nothing AndAlso After Then Src.AppendFormat("        Ret = New {0}(m_script).Main(Data)", CodeClass).AppendLine()
            Src.AppendLine("        Return Ret")
        End If
        Src.AppendLine("    End Function")
        Src.AppendLine()
    End Sub

    Private Shared Function FormatOf(ByVal Fmt As Layout.FORMATRow, ByVal Fld As Layout.FIELDRow) As String
        If Fmt Is Nothing Then Fmt = Fld.CurrentFormat
        If Fmt Is Nothing OrElse Fmt.IsNull("FORMAT") OrElse Fmt.FORMAT = "" Then Return TBGlobals.DefaultFormat(Fld.TypeOfData, Fld.Length, Fld.Decimals)
        Return Fmt.FORMAT
    End Function

    ' The records in the order of the layout, each with the record whose subset holds it.
    Private Shared Sub CollectRecords(ByVal RecSet As Layout.RECORDSETRow, ByVal Parent As Layout.RECORDRow, ByVal Out As List(Of KeyValuePair(Of Layout.RECORDRow, Layout.RECORDRow)))
        If RecSet Is Nothing Then Return
        For Each Info As Layout.RECORDLISTRow In RecSet.RecordList(True)
            If Out.Any(Function(p) p.Key Is Info.Record) Then Continue For
            Out.Add(New KeyValuePair(Of Layout.RECORDRow, Layout.RECORDRow)(Info.Record, Parent))
            If Info.HasChildren Then CollectRecords(Info.SubSet, Info.Record, Out)
        Next
    End Sub

    ' The fields that stand in the device's data: standard fields and fillers.
    Private Shared Function DataFields(ByVal Rec As Layout.RECORDRow) As Layout.FIELDRow()
        Return Rec.Fields().Where(Function(f) f.IsFIELDTYPENull OrElse f.FldType = TBGlobals.FieldTypes.Standard OrElse f.FldType = TBGlobals.FieldTypes.Filler).ToArray()
    End Function

    Private Shared Function Arr(Of T)(ByVal Items As IEnumerable(Of T), ByVal Item As Func(Of T, String), ByVal ElementType As String) As String
        Return String.Format("New {0}() {{{1}}}", ElementType, String.Join(", ", Items.Select(Item)))
    End Function

    Private Shared Function Str(ByVal Text As String) As String
        If Text Is Nothing Then Return "Nothing"
        Return Literal(Text)
    End Function

    Private Function ClassHead(ByVal Op As RTScripts.RUNTIMESCRIPTOPRow, ByVal Base As String, ByVal DevType As TBGlobals.DevTypes, ByVal Setting As Func(Of String, String),
                               ByVal Format As Func(Of Layout.FIELDRow, String), ByVal WriteOp As CScriptWriteOpProperties) As StringBuilder
        Dim DL As Layout.DATALAYOUTRow = Op.ScriptItem().Layout
        Dim Recs As New List(Of KeyValuePair(Of Layout.RECORDRow, Layout.RECORDRow))
        CollectRecords(DL.RecordSet, Nothing, Recs)
        Dim Flds = Recs.Select(Function(p) DataFields(p.Key)).ToArray()

        Dim Src As New StringBuilder()
        Src.AppendLine("Option Strict Off")
        Src.AppendLine("Imports System")
        Src.AppendLine("Imports System.Collections.Generic")
        Src.AppendLine("Imports System.Data")
        Src.AppendLine("Imports System.IO")
        Src.AppendLine("Imports System.Linq")
        Src.AppendLine("Imports PELVORIO")
        Src.AppendLine()
        Src.AppendFormat("Public Class {0}", Op.SourceName()).AppendLine()
        Src.AppendFormat("    Inherits PELVORIO.{0}", Base).AppendLine()
        Src.AppendLine("    Implements PELVORIO.IDeviceTypeEvents")
        Src.AppendLine()
        Src.AppendLine("    Public Event Progress(ByVal Percent As Integer) Implements PELVORIO.IDeviceTypeEvents.Progress")
        Src.AppendLine("    Public Event LogMessage(ByVal LogType As PELVORIO.TBGlobals.RunDataTypes, ByVal Message As String) Implements PELVORIO.IDeviceTypeEvents.LogMessage")
        Src.AppendLine()
        ' The layout's records and fields, by position.
        Src.AppendFormat("    Private Shared ReadOnly Recs As String() = {0}", Arr(Recs, Function(p) Str(p.Key.NAME), "String")).AppendLine()
        Src.AppendFormat("    Private Shared ReadOnly Parents As String() = {0}", Arr(Recs, Function(p) If(p.Value Is Nothing, "Nothing", Str(p.Value.NAME)), "String")).AppendLine()
        Src.AppendFormat("    Private Shared ReadOnly Keys As String() = {0}", Arr(Flds, Function(fs) If(fs.Length = 0 OrElse fs(0).Default Is Nothing, "Nothing", Str(CStr(fs(0).Default))), "String")).AppendLine()
        Src.AppendFormat("    Private Shared ReadOnly Flds As String()() = {0}", Arr(Flds, Function(fs) Arr(fs, Function(f) Str(f.NAME), "String"), "String()")).AppendLine()
        Src.AppendFormat("    Private Shared ReadOnly Fmts As String()() = {0}", Arr(Flds, Function(fs) Arr(fs, Function(f) Str(Format(f)), "String"), "String()")).AppendLine()
        Src.AppendFormat("    Private Shared ReadOnly Types As Integer()() = {0}", Arr(Flds, Function(fs) Arr(fs, Function(f) CInt(f.TypeOfData).ToString(), "Integer"), "Integer()")).AppendLine()
        Src.AppendFormat("    Private Shared ReadOnly Lens As Integer()() = {0}", Arr(Flds, Function(fs) Arr(fs, Function(f) f.Length.ToString(), "Integer"), "Integer()")).AppendLine()
        Src.AppendFormat("    Private Shared ReadOnly Decs As Integer()() = {0}", Arr(Flds, Function(fs) Arr(fs, Function(f) f.Decimals.ToString(), "Integer"), "Integer()")).AppendLine()
        If WriteOp IsNot Nothing Then
            Src.AppendFormat("    Private Shared ReadOnly Filters As String() = {0}", Arr(Recs, Function(p) Str(WriteOp.Filter(p.Key)), "String")).AppendLine()
        End If
        Src.AppendLine("    Private m_Args As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)")
        Src.AppendLine("    Private m_Data As System.Data.DataSet")
        Src.AppendLine()
        Src.AppendLine("    Public Sub New(ByVal Script As PELVORIO.CRuntimeScript)")
        Src.AppendLine("        MyBase.New(Script)")
        If DevTypeSettings.Names.ContainsKey(DevType) Then
            For Each Name As String In DevTypeSettings.Names(DevType)
                If Setting(Name) IsNot Nothing Then Src.AppendFormat("        m_Args({0}) = {1}", Str(Name), Str(Setting(Name))).AppendLine()
            Next
        End If
        Dim ReadOp = TryCast(Op.OpProperties, CScriptReadOpProperties)
        If ReadOp IsNot Nothing Then
            For Each P As CScriptReadOpProperties.ReadOpParam In ReadOp.Parameters
                If P.Value IsNot Nothing Then Src.AppendFormat("        m_Args({0}) = {1}", Str(P.Name), Str(CStr(P.Value))).AppendLine()
            Next
            Src.AppendFormat("        m_Params = {0}", Arr(ReadOp.Parameters, Function(p) Str(p.Name), "String")).AppendLine()
        End If
        If WriteOp IsNot Nothing Then
            For Each P In Recs.Where(Function(r) WriteOp.HasSort(r.Key))
                Src.AppendFormat("        Me({0}) = {1}", Str(P.Key.NAME), Str(WriteOp.Sort(P.Key))).AppendLine()
            Next
        End If
        Src.AppendLine("    End Sub")
        Src.AppendLine()
        If ReadOp IsNot Nothing Then Src.AppendLine("    Private m_Params As String()")
        Src.AppendLine("    Public Overrides Sub SetArgs(ByVal DTArgs As PELVORIO.DevTypeArgs)")
        Src.AppendLine("        For Each Row As PELVORIO.DevTypeArgs.DTPropsRow In DTArgs.DTProps")
        Src.AppendLine("            If Not Row.IsValueNull() Then m_Args(Row.Name) = Row.Value")
        Src.AppendLine("        Next")
        Src.AppendLine("    End Sub")
        Src.AppendLine()
        Src.AppendLine("    Private Function Arg(ByVal Name As String) As String")
        Src.AppendLine("        Dim Value As String = Nothing")
        Src.AppendLine("        m_Args.TryGetValue(Name, Value)")
        Src.AppendLine("        Return Value")
        Src.AppendLine("    End Function")
        Src.AppendLine()
        Src.AppendLine("    Public Overrides Function Data() As System.Data.DataSet")
        Src.AppendFormat("        If m_Data Is Nothing Then m_Data = New {0}()", CreateDataSchema(DL).DataSetName).AppendLine()
        Src.AppendLine("        Return m_Data")
        Src.AppendLine("    End Function")
        Src.AppendLine()
        Src.AppendLine("    Private Function ParentRelation(ByVal Data As System.Data.DataSet, ByVal R As Integer) As System.Data.DataRelation")
        Src.AppendLine("        If Parents(R) Is Nothing Then Return Nothing")
        Src.AppendLine("        Return Data.Tables(Recs(R)).ParentRelations.Cast(Of System.Data.DataRelation)().First(Function(x) x.ParentTable.TableName = Parents(R))")
        Src.AppendLine("    End Function")
        Src.AppendLine()
        Src.AppendLine("    Private Sub Report(ByVal Done As Integer)")
        Src.AppendLine("        Count = Done")
        Src.AppendLine("        If Total > 0 Then RaiseEvent Progress(CInt(Math.Min(100, Done * 100L \ Total)))")
        Src.AppendLine("    End Sub")
        Src.AppendLine()
        Return Src
    End Function

    ' Reading: a line (or a query's row) becomes a row of the record it belongs to.
    Private Shared Function ReadBody(ByVal DevType As TBGlobals.DevTypes) As String
        Dim Src As New StringBuilder()
        Src.AppendLine("    Private Sub AddRow(ByVal Data As System.Data.DataSet, ByVal R As Integer, ByVal Values As String(), ByVal Last As Dictionary(Of String, System.Data.DataRow))")
        Src.AppendLine("        Dim Row As System.Data.DataRow = Data.Tables(Recs(R)).NewRow()")
        Src.AppendLine("        For I As Integer = 0 To Flds(R).Length - 1")
        Src.AppendLine("            Dim Text As String = If(I < Values.Length, Values(I), Nothing)")
        Src.AppendLine("            Dim Value As Object = Nothing")
        Src.AppendLine("            If Text IsNot Nothing AndAlso Text.Trim().Length > 0 Then Value = PELVORIO.TBGlobals.TBFieldFormat().FromString(Fmts(R)(I), CType(Types(R)(I), PELVORIO.TBGlobals.DataTypes), Lens(R)(I), Text)")
        Src.AppendLine("            Row(Flds(R)(I)) = If(Value Is Nothing, CObj(DBNull.Value), Value)")
        Src.AppendLine("        Next")
        Src.AppendLine("        If Parents(R) IsNot Nothing AndAlso Last.ContainsKey(Parents(R)) Then Row.SetParentRow(Last(Parents(R)), ParentRelation(Data, R))")
        Src.AppendLine("        Data.Tables(Recs(R)).Rows.Add(Row)")
        Src.AppendLine("        Last(Recs(R)) = Row")
        Src.AppendLine("    End Sub")
        Src.AppendLine()
        Src.AppendLine("    Private Function RecordOf(ByVal First As String) As Integer")
        Src.AppendLine("        First = If(First, """").Trim()")
        Src.AppendLine("        For R As Integer = 0 To Recs.Length - 1")
        Src.AppendLine("            If Keys(R) IsNot Nothing AndAlso Keys(R) = First Then Return R")
        Src.AppendLine("        Next")
        Src.AppendLine("        Return Array.IndexOf(Keys, Nothing)")
        Src.AppendLine("    End Function")
        Src.AppendLine()
        Src.AppendLine("    Private Sub ReadData(ByVal Data As System.Data.DataSet)")
        Select Case DevType
            Case TBGlobals.DevTypes.DelimFile, TBGlobals.DevTypes.FixedFile
                Src.AppendLine("        Dim Lines As String() = File.ReadAllLines(Arg(""FileName""))")
                Src.AppendLine("        Dim Last As New Dictionary(Of String, System.Data.DataRow)")
                Src.AppendLine("        Total = Lines.Length")
                Src.AppendLine("        Dim Done As Integer = 0")
                Src.AppendLine("        For Each Line As String In Lines")
                Src.AppendLine("            If Line.Length = 0 Then Continue For")
                If DevType = TBGlobals.DevTypes.DelimFile Then
                    Src.AppendLine("            Dim Values As String() = PELVORIO.TBGlobals.TBLineParser().SplitLine(Line, Arg(""Delimiter""), Arg(""Enclosure""))")
                    Src.AppendLine("            Dim R As Integer = RecordOf(If(Values.Length > 0, Values(0), Nothing))")
                Else
                    Src.AppendLine("            Dim R As Integer = Array.IndexOf(Keys, Nothing)")
                    Src.AppendLine("            For K As Integer = 0 To Recs.Length - 1")
                    Src.AppendLine("                If Keys(K) IsNot Nothing AndAlso Line.StartsWith(Keys(K)) Then R = K : Exit For")
                    Src.AppendLine("            Next")
                    Src.AppendLine("            Dim Values As New List(Of String)")
                    Src.AppendLine("            Dim Pos As Integer = 0")
                    Src.AppendLine("            If R >= 0 Then")
                    Src.AppendLine("                For Each Length As Integer In Lens(R)")
                    Src.AppendLine("                    Values.Add(If(Pos < Line.Length, Line.Substring(Pos, Math.Min(Length, Line.Length - Pos)), Nothing))")
                    Src.AppendLine("                    Pos += Length")
                    Src.AppendLine("                Next")
                    Src.AppendLine("            End If")
                End If
                Src.AppendLine("            Done += 1")
                Src.AppendLine("            If R < 0 Then")
                Src.AppendLine("                RaiseEvent LogMessage(PELVORIO.TBGlobals.RunDataTypes.ErrorLog, String.Format(""Line {0} matches no record"", Done))")
                Src.AppendLine("            Else")
                Src.AppendLine("                AddRow(Data, R, Values.ToArray(), Last)")
                Src.AppendLine("            End If")
                Src.AppendLine("            Report(Done)")
                Src.AppendLine("        Next")
            Case TBGlobals.DevTypes.XML
                Src.AppendLine("        Data.ReadXml(Arg(""FileName""), System.Data.XmlReadMode.IgnoreSchema)")
                Src.AppendLine("        Report(Data.Tables.Cast(Of System.Data.DataTable)().Sum(Function(t) t.Rows.Count))")
            Case TBGlobals.DevTypes.WCF
                Src.AppendLine("        Dim Reply As System.ServiceModel.Channels.Message = Request(Nothing)")
                Src.AppendLine("        Data.ReadXml(Reply.GetReaderAtBodyContents(), System.Data.XmlReadMode.IgnoreSchema)")
                Src.AppendLine("        Report(Data.Tables.Cast(Of System.Data.DataTable)().Sum(Function(t) t.Rows.Count))")
            Case Else
                ' The database types: the query's rows, parameters taken by name, fill the first record.
                Src.AppendLine("        Using Con As System.Data.Common.DbConnection = OpenConnection()")
                Src.AppendLine("            Dim Cmd As System.Data.Common.DbCommand = Con.CreateCommand()")
                Src.AppendLine("            Cmd.CommandText = Arg(""Query"")")
                Src.AppendLine("            For Each Name As String In m_Params")
                Src.AppendLine("                Dim P As System.Data.Common.DbParameter = Cmd.CreateParameter()")
                Src.AppendLine("                P.ParameterName = Name")
                Src.AppendLine("                P.Value = If(Arg(Name), CObj(DBNull.Value))")
                Src.AppendLine("                Cmd.Parameters.Add(P)")
                Src.AppendLine("            Next")
                Src.AppendLine("            Dim Last As New Dictionary(Of String, System.Data.DataRow)")
                Src.AppendLine("            Dim Done As Integer = 0")
                Src.AppendLine("            Using Reader As System.Data.Common.DbDataReader = Cmd.ExecuteReader()")
                Src.AppendLine("                While Reader.Read()")
                Src.AppendLine("                    Dim Row As System.Data.DataRow = Data.Tables(Recs(0)).NewRow()")
                Src.AppendLine("                    For I As Integer = 0 To Flds(0).Length - 1")
                Src.AppendLine("                        Dim Ord As Integer = -1")
                Src.AppendLine("                        Try : Ord = Reader.GetOrdinal(Flds(0)(I)) : Catch ex As IndexOutOfRangeException : End Try")
                Src.AppendLine("                        If Ord >= 0 Then Row(Flds(0)(I)) = Reader.GetValue(Ord)")
                Src.AppendLine("                    Next")
                Src.AppendLine("                    Data.Tables(Recs(0)).Rows.Add(Row)")
                Src.AppendLine("                    Done += 1")
                Src.AppendLine("                    Report(Done)")
                Src.AppendLine("                End While")
                Src.AppendLine("            End Using")
                Src.AppendLine("        End Using")
        End Select
        Src.AppendLine("    End Sub")
        Src.AppendLine()
        Src.Append(DeviceHelpers(DevType))
        Return Src.ToString()
    End Function

    ' Writing: each record's rows (filtered and sorted as the step says), each followed by its nested rows.
    Private Shared Function WriteBody(ByVal DevType As TBGlobals.DevTypes) As String
        Dim Src As New StringBuilder()
        Src.AppendLine("    Private Function Rows(ByVal Data As System.Data.DataSet, ByVal R As Integer, ByVal Parent As System.Data.DataRow) As System.Data.DataRow()")
        Src.AppendLine("        Dim Selected As System.Data.DataRow() = Data.Tables(Recs(R)).Select(If(Filters(R), """"), Me(Recs(R)))")
        Src.AppendLine("        If Parent Is Nothing Then Return Selected")
        Src.AppendLine("        Dim Rel As System.Data.DataRelation = ParentRelation(Data, R)")
        Src.AppendLine("        Return Selected.Where(Function(x) x.GetParentRow(Rel) Is Parent).ToArray()")
        Src.AppendLine("    End Function")
        Src.AppendLine()
        Src.AppendLine("    Private Function Text(ByVal R As Integer, ByVal I As Integer, ByVal Row As System.Data.DataRow) As String")
        Src.AppendLine("        Dim Value As Object = Row(Flds(R)(I))")
        Src.AppendLine("        If Value Is DBNull.Value Then Value = Nothing")
        Src.AppendLine("        Dim Result As String = PELVORIO.TBGlobals.TBFieldFormat().ToString(Fmts(R)(I), CType(Types(R)(I), PELVORIO.TBGlobals.DataTypes), Lens(R)(I), Decs(R)(I), Value)")
        Src.AppendLine("        Return If(Result, """").PadRight(Lens(R)(I)).Substring(0, Lens(R)(I))")
        Src.AppendLine("    End Function")
        Src.AppendLine()
        Select Case DevType
            Case TBGlobals.DevTypes.DelimFile, TBGlobals.DevTypes.FixedFile
                Src.AppendLine("    Private Function LineOf(ByVal R As Integer, ByVal Row As System.Data.DataRow) As String")
                Src.AppendLine("        Dim Parts As New List(Of String)")
                Src.AppendLine("        For I As Integer = 0 To Flds(R).Length - 1")
                If DevType = TBGlobals.DevTypes.DelimFile Then
                    Src.AppendLine("            Dim Part As String = Text(R, I, Row).Trim()")
                    Src.AppendLine("            Dim Enc As String = Arg(""Enclosure"")")
                    Src.AppendLine("            If Not String.IsNullOrEmpty(Enc) AndAlso (Part.Contains(Arg(""Delimiter"")) OrElse Part.Contains(Enc)) Then Part = Enc & Part.Replace(Enc, Enc & Enc) & Enc")
                    Src.AppendLine("            Parts.Add(Part)")
                    Src.AppendLine("        Next")
                    Src.AppendLine("        Return String.Join(Arg(""Delimiter""), Parts)")
                Else
                    Src.AppendLine("            Parts.Add(Text(R, I, Row))")
                    Src.AppendLine("        Next")
                    Src.AppendLine("        Return String.Concat(Parts)")
                End If
                Src.AppendLine("    End Function")
                Src.AppendLine()
                Src.AppendLine("    Private Sub WriteRows(ByVal Writer As TextWriter, ByVal Data As System.Data.DataSet, ByVal R As Integer, ByVal Selected As System.Data.DataRow())")
                Src.AppendLine("        For Each Row As System.Data.DataRow In Selected")
                Src.AppendLine("            Writer.WriteLine(LineOf(R, Row))")
                Src.AppendLine("            Report(Count + 1)")
                Src.AppendLine("            For C As Integer = 0 To Recs.Length - 1")
                Src.AppendLine("                If Parents(C) = Recs(R) Then WriteRows(Writer, Data, C, Rows(Data, C, Row))")
                Src.AppendLine("            Next")
                Src.AppendLine("        Next")
                Src.AppendLine("    End Sub")
                Src.AppendLine()
                Src.AppendLine("    Private Sub WriteData(ByVal Data As System.Data.DataSet)")
                Src.AppendLine("        Total = Data.Tables.Cast(Of System.Data.DataTable)().Sum(Function(t) t.Rows.Count)")
                Src.AppendLine("        Using Writer As New StreamWriter(Arg(""FileName""), False)")
                Src.AppendLine("            For R As Integer = 0 To Recs.Length - 1")
                Src.AppendLine("                If Parents(R) Is Nothing Then WriteRows(Writer, Data, R, Rows(Data, R, Nothing))")
                Src.AppendLine("            Next")
                Src.AppendLine("        End Using")
                Src.AppendLine("    End Sub")
            Case TBGlobals.DevTypes.XML, TBGlobals.DevTypes.WCF
                Src.AppendLine("    Private Sub WriteData(ByVal Data As System.Data.DataSet)")
                Src.AppendLine("        Dim Out As System.Data.DataSet = Data.Clone()")
                Src.AppendLine("        Out.EnforceConstraints = False")
                Src.AppendLine("        For R As Integer = 0 To Recs.Length - 1")
                Src.AppendLine("            For Each Row As System.Data.DataRow In Rows(Data, R, Nothing)")
                Src.AppendLine("                Out.Tables(Recs(R)).ImportRow(Row)")
                Src.AppendLine("            Next")
                Src.AppendLine("        Next")
                If DevType = TBGlobals.DevTypes.XML Then
                    Src.AppendLine("        Out.WriteXml(Arg(""FileName""))")
                Else
                    Src.AppendLine("        Request(Out)")
                End If
                Src.AppendLine("        Report(Out.Tables.Cast(Of System.Data.DataTable)().Sum(Function(t) t.Rows.Count))")
                Src.AppendLine("    End Sub")
            Case Else
                ' The database types: one INSERT per row into the record's table, names quoted by the provider,
                ' values as parameters.
                Dim Marker As String = If(DevType = TBGlobals.DevTypes.SQLServer, "@p", If(DevType = TBGlobals.DevTypes.Oracle, ":p", "?"))
                Src.AppendLine("    Private Sub WriteData(ByVal Data As System.Data.DataSet)")
                Src.AppendLine("        Total = Data.Tables.Cast(Of System.Data.DataTable)().Sum(Function(t) t.Rows.Count)")
                Src.AppendLine("        Using Con As System.Data.Common.DbConnection = OpenConnection()")
                Src.AppendLine("            Dim Quote As System.Data.Common.DbCommandBuilder = QuoteBuilder(Con)")
                Src.AppendLine("            For R As Integer = 0 To Recs.Length - 1")
                Src.AppendLine("                Dim Table As String = If(Recs.Length = 1 AndAlso Arg(""TableName"") IsNot Nothing, Arg(""TableName""), Quote.QuoteIdentifier(Recs(R)))")
                Src.AppendLine("                Dim Markers As String() = Enumerable.Range(0, Flds(R).Length).Select(Function(i) If(""" & Marker & """ = ""?"", ""?"", """ & Marker & """ & i)).ToArray()")
                Src.AppendLine("                Dim Sql As String = String.Format(""INSERT INTO {0} ({1}) VALUES ({2})"", Table, String.Join("", "", Flds(R).Select(Function(f) Quote.QuoteIdentifier(f))), String.Join("", "", Markers))")
                Src.AppendLine("                For Each Row As System.Data.DataRow In Rows(Data, R, Nothing)")
                Src.AppendLine("                    Dim Cmd As System.Data.Common.DbCommand = Con.CreateCommand()")
                Src.AppendLine("                    Cmd.CommandText = Sql")
                Src.AppendLine("                    For I As Integer = 0 To Flds(R).Length - 1")
                Src.AppendLine("                        Dim P As System.Data.Common.DbParameter = Cmd.CreateParameter()")
                Src.AppendLine("                        P.ParameterName = """ & Marker.TrimStart("@"c, ":"c) & """ & I")
                Src.AppendLine("                        P.Value = Row(Flds(R)(I))")
                Src.AppendLine("                        Cmd.Parameters.Add(P)")
                Src.AppendLine("                    Next")
                Src.AppendLine("                    Cmd.ExecuteNonQuery()")
                Src.AppendLine("                    Report(Count + 1)")
                Src.AppendLine("                Next")
                Src.AppendLine("            Next")
                Src.AppendLine("        End Using")
                Src.AppendLine("    End Sub")
        End Select
        Src.AppendLine()
        Src.Append(DeviceHelpers(DevType))
        Return Src.ToString()
    End Function

    ' The database types open a connection of their own provider; the WCF type sends one request to the
    ' service its settings name (Address, Action) with the data as the body, or none.
    Private Shared Function DeviceHelpers(ByVal DevType As TBGlobals.DevTypes) As String
        Dim Src As New StringBuilder()
        If DbTypes.Contains(DevType) Then
            Dim Provider As String = If(DevType = TBGlobals.DevTypes.SQLServer, "System.Data.SqlClient", If(DevType = TBGlobals.DevTypes.Oracle, "System.Data.OracleClient", If(DevType = TBGlobals.DevTypes.ODBC, "System.Data.Odbc", "System.Data.OleDb")))
            Src.AppendLine("    Private Function OpenConnection() As System.Data.Common.DbConnection")
            Src.AppendFormat("        Dim Con As System.Data.Common.DbConnection = System.Data.Common.DbProviderFactories.GetFactory({0}).CreateConnection()", Literal(Provider)).AppendLine()
            Src.AppendLine("        Con.ConnectionString = Arg(""ConnectionString"")")
            Src.AppendLine("        Con.Open()")
            Src.AppendLine("        Return Con")
            Src.AppendLine("    End Function")
            Src.AppendLine()
            ' The provider's command builder quotes names; some providers ask the open connection how.
            Src.AppendLine("    Private Function QuoteBuilder(ByVal Con As System.Data.Common.DbConnection) As System.Data.Common.DbCommandBuilder")
            Src.AppendFormat("        Dim Factory As System.Data.Common.DbProviderFactory = System.Data.Common.DbProviderFactories.GetFactory({0})", Literal(Provider)).AppendLine()
            Src.AppendLine("        Dim Builder As System.Data.Common.DbCommandBuilder = Factory.CreateCommandBuilder()")
            Src.AppendLine("        Builder.DataAdapter = Factory.CreateDataAdapter()")
            Src.AppendLine("        Builder.DataAdapter.SelectCommand = Con.CreateCommand()")
            Src.AppendLine("        Return Builder")
            Src.AppendLine("    End Function")
        ElseIf DevType = TBGlobals.DevTypes.WCF Then
            Src.AppendLine("    Private Function Request(ByVal Body As System.Data.DataSet) As System.ServiceModel.Channels.Message")
            Src.AppendLine("        Dim Binding As New System.ServiceModel.BasicHttpBinding()")
            Src.AppendLine("        Binding.MaxReceivedMessageSize = Integer.MaxValue")
            Src.AppendLine("        Dim Factory As System.ServiceModel.Channels.IChannelFactory(Of System.ServiceModel.Channels.IRequestChannel) = Binding.BuildChannelFactory(Of System.ServiceModel.Channels.IRequestChannel)(New System.ServiceModel.Channels.BindingParameterCollection())")
            Src.AppendLine("        Factory.Open()")
            Src.AppendLine("        Dim Channel As System.ServiceModel.Channels.IRequestChannel = Factory.CreateChannel(New System.ServiceModel.EndpointAddress(Arg(""Address"")))")
            Src.AppendLine("        Dim Msg As System.ServiceModel.Channels.Message")
            Src.AppendLine("        If Body Is Nothing Then")
            Src.AppendLine("            Msg = System.ServiceModel.Channels.Message.CreateMessage(Binding.MessageVersion, Arg(""Action""))")
            Src.AppendLine("        Else")
            Src.AppendLine("            Msg = System.ServiceModel.Channels.Message.CreateMessage(Binding.MessageVersion, Arg(""Action""), System.Xml.XmlReader.Create(New StringReader(Body.GetXml())))")
            Src.AppendLine("        End If")
            Src.AppendLine("        Channel.Open()")
            Src.AppendLine("        Return Channel.Request(Msg).CreateBufferedCopy(Integer.MaxValue).CreateMessage()")
            Src.AppendLine("    End Function")
        End If
        Return Src.ToString()
    End Function

    ' The write step's destination table: its row (the first, or the one whose filter-value field holds
    ' the data's filter field) gives device settings through the property mappings and field values
    ' through the field mappings (a default mapping fills only empty values).
    Private Function Destination(ByVal WriteOp As CScriptWriteOpProperties) As String
        Dim Table As UserTables.TABLELAYOUTRow = WriteOp.DestinationTable
        If Table Is Nothing Then Return ""
        Dim Src As New StringBuilder()
        Src.AppendFormat("        Dim Dest As System.Data.DataSet = CType(m_script, PELVORIO.IRuntimeScript).UserTable({0})", Literal(Table.NAME)).AppendLine()
        Src.AppendLine("        Dim DestRow As System.Data.DataRow = Nothing")
        Src.AppendLine("        For Each Candidate As System.Data.DataRow In Dest.Tables(0).Select()")
        Dim FilterFld As Layout.FIELDRow = WriteOp.DestTableFilterField
        If FilterFld IsNot Nothing AndAlso WriteOp.DestTableFilterValue IsNot Nothing Then
            Src.AppendFormat("            Dim Source As System.Data.DataRow() = Data.Tables({0}).Select()", Literal(FilterFld.Record.NAME)).AppendLine()
            Src.AppendFormat("            If Source.Length = 0 OrElse CStr(Candidate({0})) <> CStr(Source(0)({1})) Then Continue For", Literal(WriteOp.DestTableFilterValue.NAME), Literal(FilterFld.NAME)).AppendLine()
        End If
        Src.AppendLine("            DestRow = Candidate")
        Src.AppendLine("            Exit For")
        Src.AppendLine("        Next")
        Src.AppendLine("        If DestRow IsNot Nothing Then")
        For Each PM As CScriptWriteOpProperties.WriteOpPropertyMapping In WriteOp.DestPropertyMappings
            Src.AppendFormat("            m_Args({0}) = CStr(DestRow({1}))", Literal(PM.To), Literal(PM.From.NAME)).AppendLine()
        Next
        For Each FM As CScriptWriteOpProperties.WriteOpFieldMapping In WriteOp.DestFieldMappings
            Src.AppendFormat("            For Each Row As System.Data.DataRow In Data.Tables({0}).Select()", Literal(FM.To.Record.NAME)).AppendLine()
            If FM.MapOption = CScriptWriteOpProperties.WriteOpFieldMapping.MapOptions.Overwrite Then
                Src.AppendFormat("                Row({0}) = DestRow({1})", Literal(FM.To.NAME), Literal(FM.From.NAME)).AppendLine()
            Else
                Src.AppendFormat("                If Row.IsNull({0}) Then Row({0}) = DestRow({1})", Literal(FM.To.NAME), Literal(FM.From.NAME)).AppendLine()
            End If
            Src.AppendLine("            Next")
        Next
        Src.AppendLine("        End If")
        Return Src.ToString()
    End Function

End Class
