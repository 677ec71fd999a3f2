''' <summary>
''' Base of the compiler plug-in, loaded by name through TBGlobals.TBCompiler.
''' </summary>
Public MustInherit Class CTBCompiler
    Public MustOverride Function MakeValidName(ByVal Name As String) As String
    Public MustOverride Function CreateDataSchema(ByVal DataLayout As Layout.DATALAYOUTRow) As DataSet
    Public MustOverride Function GenerateDSSource(ByVal Schema As DataSet) As String
    Public MustOverride Function CreateTableSchema(ByVal TableLayout As UserTables.TABLELAYOUTRow) As DataSet
    Public MustOverride Function GenerateTableSource(ByVal Schema As DataSet, ByVal TableLayout As UserTables.TABLELAYOUTRow) As String
    Public MustOverride Function GenerateTableMethods(ByVal Schema As DataSet, ByVal TableLayout As UserTables.TABLELAYOUTRow) As String
    Public MustOverride Function GenerateReadSource(ByVal ReadOp As CScriptReadOpProperties) As String
    Public MustOverride Function GenerateWriteSource(ByVal WriteOp As CScriptWriteOpProperties) As String
    Public MustOverride Function GenerateMappingSource(ByVal MapOp As CScriptMapOpProperties) As String
End Class
