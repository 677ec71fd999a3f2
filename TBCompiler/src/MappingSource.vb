Imports System.Globalization
Imports System.Text

Partial Public Class CTBCompilerVB

    ' The parts of every mapping class that do not depend on the mapping set.
    Private Const MapHelpers As String =
"    Private InData As DataSet
    Private OutData As DataSet
    Private TBSite As PELVORIO.SiteInfo
    Private Filtered As New Dictionary(Of String, HashSet(Of DataRow))
    Private Tables As New Dictionary(Of Decimal, DataTable)

    Private Sub ProcessRows(ByVal Rows As DataRow())
        For Each Row As DataRow In Rows
            Dim Allowed As HashSet(Of DataRow) = Nothing
            If Filtered.TryGetValue(Row.Table.TableName, Allowed) AndAlso Not Allowed.Contains(Row) Then Continue For
            ProcessRow(Row)
            For Each Rel As DataRelation In Row.Table.ChildRelations
                ProcessRows(Row.GetChildRows(Rel))
            Next
        Next
    End Sub

    Private Sub SetFilter(ByVal TableName As String, ByVal Expression As String)
        If InData.Tables.Contains(TableName) Then Filtered(TableName) = New HashSet(Of DataRow)(InData.Tables(TableName).Select(Expression))
    End Sub

    Private Function LoadTable(ByVal ID As Decimal) As DataTable
        Dim Table As DataTable = Nothing
        If Tables.TryGetValue(ID, Table) Then Return Table
        Dim Layout As PELVORIO.UserTables.TABLELAYOUTRow = TBSite.TBUserTables.TABLELAYOUT.FindByID(ID)
        Dim Data As New DataSet()
        If Layout IsNot Nothing Then Layout.GetData(Data)
        Table = If(Data.Tables.Count > 0, Data.Tables(0), New DataTable())
        Tables(ID) = Table
        Return Table
    End Function

    ' A field's value from the row or from the row's nearest ancestor of that record.
    Private Shared Function V(ByVal Row As DataRow, ByVal TableName As String, ByVal ColumnName As String) As Object
        Do While Row IsNot Nothing
            If Row.Table.TableName = TableName Then Return If(Row.Table.Columns.Contains(ColumnName), Row(ColumnName), Nothing)
            Dim Parent As DataRow = Nothing
            For Each Rel As DataRelation In Row.Table.ParentRelations
                Parent = Row.GetParentRow(Rel)
                If Parent IsNot Nothing Then Exit For
            Next
            Row = Parent
        Loop
        Return Nothing
    End Function

    Private Shared Function IsEmpty(ByVal Value As Object) As Boolean
        Return Value Is Nothing OrElse IsDBNull(Value) OrElse CStr(Value) = """"
    End Function

    Private Shared Function Str(ByVal Value As Object) As String
        Return If(IsEmpty(Value), """", CStr(Value))
    End Function

    ' Offset and length cut the value, Trim trims it, the right-justified formats pad it to the length.
    Private Shared Function Part(ByVal Value As Object, ByVal Offset As Integer, ByVal Length As Integer, ByVal Trim As Boolean, ByVal Format As Integer) As Object
        If Offset <= 0 AndAlso Length <= 0 AndAlso Not Trim AndAlso Format = 0 Then Return Value
        Dim S As String = Str(Value)
        S = If(Offset < S.Length, S.Substring(Math.Max(Offset, 0)), """")
        If Length > 0 AndAlso S.Length > Length Then S = S.Substring(0, Length)
        If Trim Then S = S.Trim()
        If Length > 0 AndAlso Format = 1 Then S = S.PadLeft(Length, ""0""c)
        If Length > 0 AndAlso Format = 2 Then S = S.PadLeft(Length, "" ""c)
        Return S
    End Function

    Private Shared Function Cat(ByVal ParamArray Parts As Object()) As Object
        If Parts.Length = 1 Then Return Parts(0)
        Return String.Concat(Parts.Select(Function(p) Str(p)))
    End Function

    ' A value missing from the translation table gives the input, nothing, or the constant.
    Private Shared Function Translate(ByVal Value As Object, ByVal Table As DataTable, ByVal KeyColumn As String, ByVal ValueColumn As String, ByVal DefaultType As Integer, ByVal DefaultText As String) As Object
        For Each Row As DataRow In Table.Select()
            If String.Equals(Str(Row(KeyColumn)), Str(Value)) Then Return Row(ValueColumn)
        Next
        Select Case DefaultType
            Case 1 : Return Nothing
            Case 2 : Return DefaultText
            Case Else : Return Value
        End Select
    End Function

    Private Shared Function Replace(ByVal Value As Object, ByVal Table As DataTable, ByVal FromColumn As String, ByVal ToColumn As String) As Object
        If IsEmpty(Value) Then Return Value
        Dim S As String = CStr(Value)
        For Each Row As DataRow In Table.Select()
            If Not IsEmpty(Row(FromColumn)) Then S = S.Replace(CStr(Row(FromColumn)), Str(Row(ToColumn)))
        Next
        Return S
    End Function

    Private Shared Function Compare(ByVal Left As Object, ByVal Right As Object) As Integer
        If Not IsEmpty(Left) AndAlso Not IsEmpty(Right) Then
            If IsNumeric(Left) AndAlso IsNumeric(Right) Then Return Decimal.Compare(CDec(Left), CDec(Right))
            If (TypeOf Left Is Date OrElse TypeOf Right Is Date) AndAlso IsDate(Left) AndAlso IsDate(Right) Then Return Date.Compare(CDate(Left), CDate(Right))
        End If
        Return String.CompareOrdinal(Str(Left), Str(Right))
    End Function

    Private Shared Function Test(ByVal Left As Object, ByVal Op As PELVORIO.TBGlobals.Comparators, ByVal Right As Object) As Boolean
        Select Case Op
            Case PELVORIO.TBGlobals.Comparators.Equals : Return Compare(Left, Right) = 0
            Case PELVORIO.TBGlobals.Comparators.NotEquals : Return Compare(Left, Right) <> 0
            Case PELVORIO.TBGlobals.Comparators.GreaterThan : Return Compare(Left, Right) > 0
            Case PELVORIO.TBGlobals.Comparators.GreaterThanOrEqual : Return Compare(Left, Right) >= 0
            Case PELVORIO.TBGlobals.Comparators.LessThan : Return Compare(Left, Right) < 0
            Case PELVORIO.TBGlobals.Comparators.LessThanOrEqual : Return Compare(Left, Right) <= 0
            Case PELVORIO.TBGlobals.Comparators.IsNull : Return IsEmpty(Left)
            Case PELVORIO.TBGlobals.Comparators.IsNotNull : Return Not IsEmpty(Left)
            Case PELVORIO.TBGlobals.Comparators.IsLike : Return Str(Left) Like Str(Right)
            Case PELVORIO.TBGlobals.Comparators.IsNotLike : Return Not Str(Left) Like Str(Right)
            Case PELVORIO.TBGlobals.Comparators.IsIn : Return Str(Right).Split("",""c).Any(Function(r) Compare(Left, r.Trim()) = 0)
            Case PELVORIO.TBGlobals.Comparators.IsNotIn : Return Not Str(Right).Split("",""c).Any(Function(r) Compare(Left, r.Trim()) = 0)
        End Select
        Return True
    End Function

    ' A new output row of the record, under the last row of its parent record.
    Private Function NewRow(ByVal TableName As String) As DataRow
        Dim Table As DataTable = OutData.Tables(TableName)
        Dim Row As DataRow = Table.NewRow()
        For Each Rel As DataRelation In Table.ParentRelations
            If Rel.ParentTable.Rows.Count > 0 Then Row.SetParentRow(Rel.ParentTable.Rows(Rel.ParentTable.Rows.Count - 1), Rel)
        Next
        Return Row
    End Function

    ' An empty value takes the field's default; a number or date put into text takes the field's format.
    Private Shared Sub Put(ByVal Row As DataRow, ByVal ColumnName As String, ByVal Value As Object, ByVal DefaultValue As Object, ByVal Format As String)
        If IsEmpty(Value) Then Value = DefaultValue
        If IsEmpty(Value) Then
            Row(ColumnName) = DBNull.Value
            Return
        End If
        If Format <> """" AndAlso Row.Table.Columns(ColumnName).DataType Is GetType(String) Then
            If TypeOf Value Is Date Then
                Value = Microsoft.VisualBasic.Format(CDate(Value), Format)
            ElseIf IsNumeric(Value) Then
                Value = Microsoft.VisualBasic.Format(CDec(Value), Format)
            End If
        End If
        Row(ColumnName) = Value
    End Sub
"

    ''' <summary>
    ''' The source of a class named by the op's SourceName that inherits PELVORIO.CMapping. Its Main walks
    ''' the input rows (records' filters leave rows out, children follow their parents); for each row the
    ''' record's table lookups run, then each enabled group whose record it is: when the group's conditions
    ''' hold (joined by its connector), it adds one output row per target record and puts each mapping's
    ''' from-set value (translated, replaced) into its target field with the field's format and default.
    ''' </summary>
    Public Overrides Function GenerateMappingSource(ByVal MapOp As CScriptMapOpProperties) As String
        Dim MapSet As Mappings.MAPPINGSETRow = MapOp.MappingSet
        Dim Src As New StringBuilder()
        Dim Setup As New StringBuilder()
        Dim Rows As New StringBuilder()
        Dim Methods As New StringBuilder()
        Dim Records As Layout.RECORDRow() = If(MapSet.InputLayout Is Nothing, New Layout.RECORDRow() {}, MapSet.InputLayout.GetAllRecords())

        For Each Rec As Layout.RECORDRow In Records
            If MapOp.HasFilter(Rec) Then Setup.AppendFormat("        SetFilter({0}, {1})", Literal(Rec.NAME), Literal(MapOp.Filter(Rec))).AppendLine()
        Next

        ' Each lookup table is a DataTable named as the table; the record's code runs for each of its rows.
        Dim Declared As New HashSet(Of String)
        Dim Calls As New Dictionary(Of String, StringBuilder)
        For Each Rec As Layout.RECORDRow In MapOp.TableLookupRecords()
            For Each Tbl As UserTables.TABLELAYOUTRow In MapOp.TableLookups(Rec)
                Dim Name As String = MakeValidName(Tbl.NAME)
                If Declared.Add(Name) Then
                    Src.AppendFormat("    Private {0} As DataTable", Name).AppendLine()
                    Setup.AppendFormat("        {0} = LoadTable({1})", Name, DecLiteral(Tbl.ID)).AppendLine()
                End If
            Next
            Dim Code As String = MapOp.TableLookupsCode(Rec)
            If Not String.IsNullOrWhiteSpace(Code) AndAlso Code <> NoLookupCode Then
                Dim Method As String = "Lookup_" & MakeValidName(Rec.NAME)
                Methods.AppendFormat("    Private Sub {0}(ByVal Row As DataRow)", Method).AppendLine().AppendLine(Code).AppendLine("    End Sub")
                CallsFor(Calls, Rec.NAME).AppendFormat("                {0}(Row)", Method).AppendLine()
            End If
        Next

        Dim GroupNo As Integer = 0
        For Each Group As Mappings.MAPPINGGROUPRow In MapSet.MappingGroups(False)
            Dim Method As String = "Group_" & GroupNo.ToString(CultureInfo.InvariantCulture)
            GroupNo += 1
            Methods.AppendFormat("    Private Sub {0}(ByVal Row As DataRow)", Method).AppendLine()
            Dim Tests As New List(Of String)
            For Each Cond As Mappings.MAPPINGCONDITIONRow In Group.Conditions
                Tests.Add(String.Format("Test({0}, PELVORIO.TBGlobals.Comparators.{1}, {2})", FromSetValue(Cond.Left), CType(Cond._OPERATOR, TBGlobals.Comparators), FromSetValue(Cond.Right)))
            Next
            If Tests.Count > 0 Then
                Dim Joiner As String = If(Group.ConditionFlag = TBGlobals.Connectors.Or, " OrElse ", " AndAlso ")
                Methods.AppendFormat("        If Not ({0}) Then Return", String.Join(Joiner, Tests)).AppendLine()
            End If
            Methods.AppendLine("        Dim Out As DataRow")
            For Each Target As Layout.RECORDRow In Group.MapsToRecs()
                Methods.AppendFormat("        Out = NewRow({0})", Literal(Target.NAME)).AppendLine()
                For Each Map As Mappings.MAPPINGRow In Group.Mappings()
                    Dim ToField As Layout.FIELDRow = Map.ToField
                    If ToField Is Nothing OrElse ToField.Record IsNot Target Then Continue For
                    Dim Fmt As String = FormatOf(Nothing, ToField)
                    Dim Def As String = If(ToField.Default Is Nothing OrElse IsDBNull(ToField.Default), "Nothing", Literal(CStr(ToField.Default)))
                    Methods.AppendFormat("        Put(Out, {0}, {1}, {2}, {3})", Literal(ToField.NAME), FromSetValue(Map.MAPFROMSETRow), Def, Literal(Fmt)).AppendLine()
                Next
                Methods.AppendLine("        Out.Table.Rows.Add(Out)")
            Next
            Methods.AppendLine("    End Sub")
            CallsFor(Calls, GroupRecord(Group, Records)).AppendFormat("                {0}(Row)", Method).AppendLine()
        Next

        For Each Entry As KeyValuePair(Of String, StringBuilder) In Calls
            Rows.AppendFormat("            Case {0}", Literal(Entry.Key)).AppendLine().Append(Entry.Value)
        Next

        Dim Result As New StringBuilder()
        Result.AppendLine("Imports System").AppendLine("Imports System.Collections.Generic").AppendLine("Imports System.Data").AppendLine("Imports System.Linq").AppendLine("Imports Microsoft.VisualBasic").AppendLine()
        Result.AppendFormat("Public Class {0}", MapOp.ScriptOp.SourceName()).AppendLine()
        Result.AppendLine("    Inherits PELVORIO.CMapping")
        Result.Append(Src)
        Result.AppendLine("    Public Sub New(ByVal Script As PELVORIO.CRuntimeScript)").AppendLine("        MyBase.New(Script)").AppendLine("    End Sub").AppendLine()
        Result.AppendLine("    Public Overrides Function Main(ByVal InData As System.Data.DataSet, ByVal OutData As System.Data.DataSet, ByVal TBSite As PELVORIO.SiteInfo) As PELVORIO.TBGlobals.ReturnCodes")
        Result.AppendLine("        Dim Ret As PELVORIO.TBGlobals.ReturnCodes = PELVORIO.TBGlobals.ReturnCodes.OK")
        Result.AppendLine("        Me.InData = InData").AppendLine("        Me.OutData = OutData").AppendLine("        Me.TBSite = TBSite")
        Result.Append(Setup)
        Result.AppendLine("        For Each Table As DataTable In InData.Tables")
        Result.AppendLine("            If Table.ParentRelations.Count = 0 Then ProcessRows(Table.Select())")
        Result.AppendLine("        Next")
        Result.AppendLine("        Return Ret").AppendLine("    End Function").AppendLine()
        Result.AppendLine("    Private Sub ProcessRow(ByVal Row As DataRow)")
        Result.AppendLine("        Select Case Row.Table.TableName")
        Result.Append(Rows)
        Result.AppendLine("        End Select").AppendLine("    End Sub").AppendLine()
        Result.Append(Methods).AppendLine()
        Result.Append(MapHelpers)
        Result.AppendLine("End Class")
        Return Result.ToString()
    End Function

    Private Shared Function CallsFor(ByVal Calls As Dictionary(Of String, StringBuilder), ByVal RecordName As String) As StringBuilder
        If Not Calls.ContainsKey(RecordName) Then Calls(RecordName) = New StringBuilder()
        Return Calls(RecordName)
    End Function

    ' A group works on the rows of the record of its first mapped or tested layout field, else of the first record.
    Private Shared Function GroupRecord(ByVal Group As Mappings.MAPPINGGROUPRow, ByVal Records As Layout.RECORDRow()) As String
        Dim Sets As New List(Of Mappings.MAPFROMSETRow)
        Sets.AddRange(Group.Mappings().Where(Function(m) m.MAPFROMSETRow IsNot Nothing).Select(Function(m) m.MAPFROMSETRow))
        For Each Cond As Mappings.MAPPINGCONDITIONRow In Group.Conditions
            If Cond.Left IsNot Nothing Then Sets.Add(Cond.Left)
            If Cond.Right IsNot Nothing Then Sets.Add(Cond.Right)
        Next
        For Each FromSet As Mappings.MAPFROMSETRow In Sets
            Dim Fields As Layout.FIELDRow() = FromSet.MapFromDLFields()
            If Fields.Length > 0 Then Return Fields(0).Record.NAME
        Next
        Return If(Records.Length > 0, Records(0).NAME, "")
    End Function

    ' The from-set's value: each item's value with its own tables and modifier, the items joined, then the
    ' from-set's translation and replacement tables.
    Private Function FromSetValue(ByVal FromSet As Mappings.MAPFROMSETRow) As String
        If FromSet Is Nothing Then Return "Nothing"
        Dim Parts As New List(Of String)
        For Each Item As Mappings.MAPFROMRow In FromSet.MapFroms
            Dim Value As String
            If Item.IsFromDLField Then
                Dim Fld As Layout.FIELDRow = CType(Item.MapFrom, Layout.FIELDRow)
                Value = String.Format("V(Row, {0}, {1})", Literal(Fld.Record.NAME), Literal(Fld.NAME))
            ElseIf Item.IsFromConstant Then
                Value = Literal(CStr(Item.MapFrom))
            Else
                Value = "Nothing"
            End If
            Value = String.Format(CultureInfo.InvariantCulture, "Part({0}, {1}, {2}, {3}, {4})", Value, Item.Offset, Item.Length, If(Item.Trim, "True", "False"), CInt(Item.Format))
            Value = Lookups(Value, If(Item.HasTranslations(), Item.Translations, Nothing), Item.TranslationDefaultType, Item.TranslationDefault, If(Item.HasReplacements(), Item.Replacements, Nothing))
            If Item.Modifier <> "" Then Value = "(" & If(Item.Modifier.Contains("{0}"), Item.Modifier.Replace("{0}", Value), Value & " " & Item.Modifier) & ")"
            Parts.Add(Value)
        Next
        Dim Result As String = If(Parts.Count = 0, "Nothing", String.Format("Cat({0})", String.Join(", ", Parts)))
        Return Lookups(Result, If(FromSet.HasTranslations(), FromSet.Translations, Nothing), FromSet.TranslationDefaultType, FromSet.TranslationDefault, If(FromSet.HasReplacements(), FromSet.Replacements, Nothing))
    End Function

    ' The value's translation table, then its replacement table, where there is one. A table's from and to
    ' columns are the two after the row identifier in its schema (a from-item's table has fields without names).
    Private Shared Function Lookups(ByVal Value As String, ByVal Trans As UserTables.TABLELAYOUTRow, ByVal DefaultType As Integer, ByVal DefaultText As String, ByVal Repl As UserTables.TABLELAYOUTRow) As String
        If Trans IsNot Nothing Then
            Dim Cols As DataColumnCollection = Trans.Schema.Tables(0).Columns
            Value = String.Format(CultureInfo.InvariantCulture, "Translate({0}, LoadTable({1}), {2}, {3}, {4}, {5})", Value, DecLiteral(Trans.ID), Literal(Cols(1).ColumnName), Literal(Cols(2).ColumnName), DefaultType, Literal(DefaultText))
        End If
        If Repl IsNot Nothing Then
            Dim Cols As DataColumnCollection = Repl.Schema.Tables(0).Columns
            Value = String.Format("Replace({0}, LoadTable({1}), {2}, {3})", Value, DecLiteral(Repl.ID), Literal(Cols(1).ColumnName), Literal(Cols(2).ColumnName))
        End If
        Return Value
    End Function

    ' The text PELVORIO puts in a lookup's code row until code is written.
    Private Shared ReadOnly NoLookupCode As String = New Resources.ResourceManager("PELVORIO.Resources", GetType(CTBCompiler).Assembly).GetString("DEFNULLVALUE")

    Private Shared Function DecLiteral(ByVal Value As Decimal) As String
        Return Value.ToString(CultureInfo.InvariantCulture) & "D"
    End Function

End Class
