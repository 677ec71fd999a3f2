Imports System.CodeDom
Imports System.CodeDom.Compiler
Imports System.IO
Imports System.Text

''' <summary>
''' The compiler plug-in that PELVORIO loads by name (TBGlobals.TBCompiler): valid names, the schemas
''' of data layouts and user tables, and the Visual Basic source of their typed DataSets.
''' </summary>
Partial Public Class CTBCompilerVB
    Inherits CTBCompiler

    Private Const LayoutPrefix As String = "DL_"
    Private Const TablePrefix As String = "UT_"
    Private Const ParentKeySuffix As String = "_Id"

    Private ReadOnly m_Provider As New VBCodeProvider()

    ''' <summary>
    ''' A valid Visual Basic identifier from any text: ASCII letters, digits and underscores stay, every
    ''' other character becomes an underscore; a name that does not start with a letter, or is a
    ''' keyword, gets a leading underscore. The same text always gives the same name.
    ''' </summary>
    Public Overrides Function MakeValidName(ByVal Name As String) As String
        Dim Result As New StringBuilder()
        For Each C As Char In If(Name, String.Empty)
            If IsNameChar(C) Then Result.Append(C) Else Result.Append("_"c)
        Next
        If Result.Length = 0 OrElse Not IsLetter(Result(0)) OrElse Not m_Provider.IsValidIdentifier(Result.ToString()) Then Result.Insert(0, "_"c)
        If Result.Length = 1 Then Result.Append("_"c)
        Return Result.ToString()
    End Function

    Private Shared Function IsLetter(ByVal C As Char) As Boolean
        Return (C >= "A"c AndAlso C <= "Z"c) OrElse (C >= "a"c AndAlso C <= "z"c)
    End Function

    Private Shared Function IsNameChar(ByVal C As Char) As Boolean
        Return IsLetter(C) OrElse (C >= "0"c AndAlso C <= "9"c) OrElse C = "_"c
    End Function

    ''' <summary>
    ''' The layout's records become tables (named as the records), their fields columns typed by the
    ''' fields' data types; a record's subset records become child tables in nested relations.
    ''' </summary>
    Public Overrides Function CreateDataSchema(ByVal DataLayout As Layout.DATALAYOUTRow) As DataSet
        Dim Schema As New DataSet(MakeValidName(LayoutPrefix & DataLayout.NAME))
        AddRecordSet(Schema, DataLayout.RecordSet, Nothing)
        Return Schema
    End Function

    Private Sub AddRecordSet(ByVal Schema As DataSet, ByVal RecSet As Layout.RECORDSETRow, ByVal Parent As DataTable)
        If RecSet Is Nothing Then Return
        For Each Info As Layout.RECORDLISTRow In RecSet.RecordList(True)
            Dim Rec As Layout.RECORDRow = Info.Record
            Dim Table As DataTable = Schema.Tables(Rec.NAME)
            If Table Is Nothing Then
                Table = Schema.Tables.Add(Rec.NAME)
                For Each Fld As Layout.FIELDRow In Rec.Fields()
                    Table.Columns.Add(Fld.NAME, ColumnType(Fld.TypeOfData))
                Next
            End If
            If Parent IsNot Nothing Then Relate(Schema, Parent, Table)
            If Info.HasChildren Then AddRecordSet(Schema, Info.SubSet, Table)
        Next
    End Sub

    ' The parent gets a hidden auto-numbered key, the child a hidden column that refers to it.
    Private Sub Relate(ByVal Schema As DataSet, ByVal Parent As DataTable, ByVal Child As DataTable)
        Dim RelationName As String = String.Concat(Parent.TableName, "_", Child.TableName)
        If Schema.Relations.Contains(RelationName) Then Return
        Dim KeyName As String = Parent.TableName & ParentKeySuffix
        Dim Key As DataColumn = Parent.Columns(KeyName)
        If Key Is Nothing Then
            Key = Parent.Columns.Add(KeyName, GetType(Integer))
            Key.AutoIncrement = True
            Key.AllowDBNull = False
            Key.ColumnMapping = MappingType.Hidden
            Parent.Constraints.Add(New UniqueConstraint(Key))
        End If
        Dim Ref As DataColumn = Child.Columns(KeyName)
        If Ref Is Nothing Then
            Ref = Child.Columns.Add(KeyName, GetType(Integer))
            Ref.ColumnMapping = MappingType.Hidden
        End If
        Dim Relation As DataRelation = Schema.Relations.Add(RelationName, Key, Ref)
        Relation.Nested = Not Child.ParentRelations.Cast(Of DataRelation).Any(Function(r) r.Nested)
    End Sub

    Private Shared Function ColumnType(ByVal DataType As TBGlobals.DataTypes) As Type
        Select Case DataType
            Case TBGlobals.DataTypes.Integer : Return GetType(Integer)
            Case TBGlobals.DataTypes.Decimal : Return GetType(Decimal)
            Case TBGlobals.DataTypes.Date : Return GetType(Date)
            Case TBGlobals.DataTypes.TimeSpan : Return GetType(TimeSpan)
            Case TBGlobals.DataTypes.Boolean : Return GetType(Boolean)
            Case Else : Return GetType(String)
        End Select
    End Function

    ''' <summary>
    ''' The source of a typed DataSet class for the schema, named by the schema's DataSetName.
    ''' </summary>
    Public Overrides Function GenerateDSSource(ByVal Schema As DataSet) As String
        Dim Space As New CodeNamespace()
        ' The generator of System.Data builds the same classes on .NET and on Mono, whose
        ' System.Data.Design generator reads the schema text as a file name.
#Disable Warning BC40000
        System.Data.TypedDataSetGenerator.Generate(Schema, Space, m_Provider.CreateGenerator())
#Enable Warning BC40000
        Using Writer As New StringWriter()
            m_Provider.GenerateCodeFromNamespace(Space, Writer, New CodeGeneratorOptions())
            Return Writer.ToString()
        End Using
    End Function

    ''' <summary>
    ''' One table, named as the user table (its stored data uses that name), with the row identifier
    ''' column and the table's fields in their order.
    ''' </summary>
    Public Overrides Function CreateTableSchema(ByVal TableLayout As UserTables.TABLELAYOUTRow) As DataSet
        Dim Schema As New DataSet(MakeValidName(TablePrefix & TableLayout.NAME))
        Dim Table As DataTable = Schema.Tables.Add(TableLayout.NAME)
        Table.Columns.Add(TBGlobals.ROW_IDENTIFIER_NAME, GetType(Decimal))
        For Each Fld As UserTables.TABLEFIELDRow In TableLayout.Fields(True)
            If Not Table.Columns.Contains(Fld.NAME) Then Table.Columns.Add(Fld.NAME, ColumnType(Fld.TypeOfData))
        Next
        Return Schema
    End Function

    Public Overrides Function GenerateTableSource(ByVal Schema As DataSet, ByVal TableLayout As UserTables.TABLELAYOUTRow) As String
        Return GenerateDSSource(Schema)
    End Function

    ''' <summary>
    ''' Lookup methods added to the table's typed DataSet: Lookup(keys) gives the first current row whose
    ''' key fields hold the keys (strings compared as the table's CaseSensitive says), LookupValue(keys,
    ''' FieldName) that row's value of a field. The key fields are the required fields, or the first field.
    ''' </summary>
    Public Overrides Function GenerateTableMethods(ByVal Schema As DataSet, ByVal TableLayout As UserTables.TABLELAYOUTRow) As String
        Dim Fields As UserTables.TABLEFIELDRow() = TableLayout.Fields(True)
        Dim Keys As UserTables.TABLEFIELDRow() = Fields.Where(Function(f) Not f.IsNull("REQUIRED") AndAlso f.REQUIRED).ToArray()
        If Keys.Length = 0 Then Keys = Fields.Take(1).ToArray()
        Dim Params As String = String.Join(", ", Keys.Select(Function(f) String.Format("ByVal {0} As {1}", MakeValidName(f.NAME), TypeName(f.TypeOfData))))
        Dim Args As String = String.Join(", ", Keys.Select(Function(f) MakeValidName(f.NAME)))
        Dim Table As String = Literal(Schema.Tables(0).TableName)

        Dim Src As New StringBuilder()
        Src.AppendFormat("Partial Public Class {0}", Schema.DataSetName).AppendLine()
        Src.AppendFormat("    Public Function Lookup({0}) As System.Data.DataRow", Params).AppendLine()
        Src.AppendFormat("        For Each Row As System.Data.DataRow In Me.Tables({0}).Select(Nothing, Nothing, System.Data.DataViewRowState.CurrentRows)", Table).AppendLine()
        Src.Append("            If True")
        For Each Key As UserTables.TABLEFIELDRow In Keys
            Src.AppendFormat(" AndAlso KeyMatches(Row({0}), {1})", Literal(Key.NAME), MakeValidName(Key.NAME))
        Next
        Src.AppendLine(" Then Return Row")
        Src.AppendLine("        Next")
        Src.AppendLine("        Return Nothing")
        Src.AppendLine("    End Function")
        Src.AppendFormat("    Public Function LookupValue({0}, ByVal FieldName As String) As Object", Params).AppendLine()
        Src.AppendFormat("        Dim Row As System.Data.DataRow = Lookup({0})", Args).AppendLine()
        Src.AppendLine("        If Row Is Nothing Then Return Nothing")
        Src.AppendLine("        Return Row(FieldName)")
        Src.AppendLine("    End Function")
        Src.AppendLine("    Private Function KeyMatches(ByVal Value As Object, ByVal Key As Object) As Boolean")
        Src.AppendLine("        If Value Is Nothing OrElse Value Is System.DBNull.Value Then Return Key Is Nothing")
        Src.AppendFormat("        If TypeOf Value Is String Then Return String.Compare(CStr(Value), CStr(Key), Not Me.Tables({0}).CaseSensitive) = 0", Table).AppendLine()
        Src.AppendLine("        Return Value.Equals(Key)")
        Src.AppendLine("    End Function")
        Src.AppendLine("End Class")
        Return Src.ToString()
    End Function

    Private Shared Function TypeName(ByVal DataType As TBGlobals.DataTypes) As String
        Dim T As Type = ColumnType(DataType)
        Return T.FullName
    End Function

    Private Shared Function Literal(ByVal Text As String) As String
        Return String.Concat("""", Text.Replace("""", """"""), """")
    End Function

End Class
