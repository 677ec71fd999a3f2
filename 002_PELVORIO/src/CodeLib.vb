' Keeps a site's code-library entries in a typed DataSet with one table, CODELIBRARY, whose rows
' hold a site ID, a decimal ID that is the primary key, an optional LIBID that packs a library
' item and a revision, a name, and source text stored as bytes. Text goes in and out through the
' row's SourceCode property, which passes UTF-8 bytes through TBGlobals.Compress and Encrypt with
' the row's SITEID and ID, and back through Decrypt and Decompress. Those two columns must
' therefore be final before text is written. When ID maintenance is on, a row added with ID 0 gets
' an ID from TBGlobals.SetID, has its text re-encoded and its class renamed, and then CodeLibAdded
' fires. With event handlers on, deleting a row first deletes the layout and script values tied to
' its ID, and a name change renames the class and fires CodeLibNameChanged.
Option Explicit On
Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.IO
Imports System.Runtime.Serialization
Imports System.Xml
Imports System.Xml.Schema
Imports System.Xml.Serialization

<Serializable(),
 DesignerCategory("code"),
 ToolboxItem(True),
 XmlSchemaProvider("GetTypedDataSetSchema"),
 XmlRoot("CodeLib"),
 System.ComponentModel.Design.HelpKeyword("vs.data.DataSet")>
Public Class CodeLib
    Inherits DataSet

    ''' <summary>
    ''' Points at the table in Tables named CODELIBRARY. It is only as current as the last InitVars,
    ''' which SchemaChanged re-runs after a removal.
    ''' </summary>
    Private tableCODELIBRARY As CODELIBRARYDataTable
    ''' <summary>
    ''' Returned and set by the SchemaSerializationMode override. Clone copies it across explicitly
    ''' because it lives in this field.
    ''' </summary>
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    ''' <summary>
    ''' The SiteInfo this library belongs to. AddSourceCode, ID maintenance and the table's delete
    ''' handler all read it, so it must be set before any of them run.
    ''' </summary>
    Private m_oSite As SiteInfo
    ''' <summary>
    ''' Rows caught in RowChanging with a pending NAME change, keyed by the row object itself.
    ''' InitEventHandlers creates it, and the RowChanged handler removes each row once its rename is
    ''' done.
    ''' </summary>
    Private m_htCodeLibNameChanging As Hashtable

    ''' <summary>
    ''' Builds the table through InitClass between BeginInit and EndInit. It then watches Tables and
    ''' Relations, so that removing a table makes SchemaChanged re-run InitVars.
    ''' </summary>
    <DebuggerNonUserCode(), GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.InitClass()
        Dim schemaChangedHandler As CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' Rebuilds an instance from serialized data. The base constructor is told not to build the
    ''' schema, and the branches below decide how the schema is restored before the rows are loaded.
    ''' </summary>
    <DebuggerNonUserCode(), GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
    Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
        MyBase.New(info, context, False)
        ' In the binary case the base constructor has already rebuilt the tables, so only the
        ' field is rebound. InitVars(False) skips column binding, because the table's own
        ' serialization constructor does that.
        If Me.IsBinarySerialized(info, context) Then
            Me.InitVars(False)
            Dim schemaChangedHandler1 As CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        ' On the XML path the schema travels as a string under the key XmlSchema.
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)), String)
        If Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema Then
            Dim ds As DataSet = New DataSet()
            ds.ReadXmlSchema(New XmlTextReader(New StringReader(strSchema)))
            If ds.Tables("CODELIBRARY") IsNot Nothing Then
                ' The typed table built from the schema table copies only table-level settings.
                ' Its columns arrive through the Merge below.
                MyBase.Tables.Add(New CODELIBRARYDataTable(ds.Tables("CODELIBRARY")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' MissingSchemaAction.Add brings the schema table's columns into the typed table added
            ' above, and InitVars then binds the column fields to them.
            Me.Merge(ds, False, MissingSchemaAction.Add)
            Me.InitVars()
        Else
            Me.ReadXmlSchema(New XmlTextReader(New StringReader(strSchema)))
        End If
        ' Rows are loaded only after the schema is in place, on either path.
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub

    <DebuggerNonUserCode(), GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),
     Browsable(False),
     DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
    Public ReadOnly Property CODELIBRARY() As CODELIBRARYDataTable
        Get
            Return Me.tableCODELIBRARY
        End Get
    End Property

    <DebuggerNonUserCode(), GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),
     Browsable(True),
     DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)>
    Public Overrides Property SchemaSerializationMode() As Global.System.Data.SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set(value As Global.System.Data.SchemaSerializationMode)
            Me._schemaSerializationMode = value
        End Set
    End Property

    <DebuggerNonUserCode(), GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Shadows ReadOnly Property Tables() As DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property

    <DebuggerNonUserCode(), GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Shadows ReadOnly Property Relations() As DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property

    ''' <summary>
    ''' Recreates the CODELIBRARY table through InitClass, the same way the public constructor does.
    ''' </summary>
    <DebuggerNonUserCode(), GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit()
        Me.InitClass()
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' InitVars binds the clone's fields to its own table and columns.
    ''' </summary>
    <DebuggerNonUserCode(), GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
    Public Overrides Function Clone() As DataSet
        Dim cln As CodeLib = CType(MyBase.Clone(), CodeLib)
        cln.InitVars()
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function

    ''' <summary>
    ''' This and ShouldSerializeRelations return False, so designer serialization does not write
    ''' Tables or Relations separately.
    ''' </summary>
    <DebuggerNonUserCode(), GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return False
    End Function

    <DebuggerNonUserCode(), GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function

    <DebuggerNonUserCode(), GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As XmlReader)
        If Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema Then
            Me.Reset()
            Dim ds As DataSet = New DataSet()
            ds.ReadXml(reader)
            If ds.Tables("CODELIBRARY") IsNot Nothing Then
                MyBase.Tables.Add(New CODELIBRARYDataTable(ds.Tables("CODELIBRARY")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, False, MissingSchemaAction.Add)
            Me.InitVars()
        Else
            Me.ReadXml(reader)
            Me.InitVars()
        End If
    End Sub

    <DebuggerNonUserCode(), GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
    Protected Overrides Function GetSchemaSerializable() As XmlSchema
        Dim stream As MemoryStream = New MemoryStream()
        Me.WriteXmlSchema(New XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return XmlSchema.Read(New XmlTextReader(stream), Nothing)
    End Function

    <DebuggerNonUserCode(), GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
    Friend Overloads Sub InitVars()
        Me.InitVars(True)
    End Sub

    <DebuggerNonUserCode(), GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tableCODELIBRARY = CType(MyBase.Tables("CODELIBRARY"), CODELIBRARYDataTable)
        If initTable Then
            If Me.tableCODELIBRARY IsNot Nothing Then
                Me.tableCODELIBRARY.InitVars()
            End If
        End If
    End Sub

    <DebuggerNonUserCode(), GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
    Private Sub InitClass()
        Me.DataSetName = "CodeLib"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/CodeLib.xsd"
        Me.EnforceConstraints = True
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableCODELIBRARY = New CODELIBRARYDataTable()
        MyBase.Tables.Add(Me.tableCODELIBRARY)
    End Sub

    <DebuggerNonUserCode(), GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
    Private Function ShouldSerializeCODELIBRARY() As Boolean
        Return False
    End Function

    <DebuggerNonUserCode(), GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As CollectionChangeEventArgs)
        If e.Action = CollectionChangeAction.Remove Then
            Me.InitVars()
        End If
    End Sub

    <DebuggerNonUserCode(), GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
    Public Shared Function GetTypedDataSetSchema(ByVal xs As XmlSchemaSet) As XmlSchemaComplexType
        Dim ds As CodeLib = New CodeLib()
        Dim type As XmlSchemaComplexType = New XmlSchemaComplexType()
        Dim sequence As XmlSchemaSequence = New XmlSchemaSequence()
        Dim any As XmlSchemaAny = New XmlSchemaAny()
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
        type.Particle = sequence
        Dim dsSchema As XmlSchema = ds.GetSchemaSerializable()
        ' Two schemas count as the same only when written byte for byte alike. Lengths are
        ' compared first, then the byte loop stops at the first difference. For example, with two
        ' 400-byte schemas that differ at byte 37, s1.Position stops at 38 rather than 400, so the
        ' next candidate is tried.
        If xs.Contains(dsSchema.TargetNamespace) Then
            Dim s1 As MemoryStream = New MemoryStream()
            Dim s2 As MemoryStream = New MemoryStream()
            Try
                Dim schema As XmlSchema = Nothing
                dsSchema.Write(s1)
                Dim schemas As IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator()
                Do While schemas.MoveNext()
                    schema = CType(schemas.Current, XmlSchema)
                    ' SetLength(0) empties s2, so each candidate is written from the start with no
                    ' bytes left over from the previous one.
                    s2.SetLength(0)
                    schema.Write(s2)
                    If s1.Length = s2.Length Then
                        s1.Position = 0
                        s2.Position = 0
                        Do While (s1.Position <> s1.Length) AndAlso (s1.ReadByte() = s2.ReadByte())
                        Loop
                        If s1.Position = s1.Length Then
                            Return type
                        End If
                    End If
                Loop
            Finally
                ' The Finally block closes both streams on every exit, including the early Return
                ' of a match.
                If s1 IsNot Nothing Then
                    s1.Close()
                End If
                If s2 IsNot Nothing Then
                    s2.Close()
                End If
            End Try
        End If
        xs.Add(dsSchema)
        Return type
    End Function

    ''' <summary>
    ''' The typed table. Beyond column access it adds type filters, lookups by name and library
    ''' item, copying a row to a site, ID assignment on add and clean-up on delete.
    ''' </summary>
    <Serializable(), XmlSchemaProvider("GetTypedTableSchema")>
    Public Class CODELIBRARYDataTable
        Inherits TypedTableBase(Of CODELIBRARYRow)

        ''' <summary>
        ''' Column fields bound by InitClass on construction or by InitVars after deserialization or
        ''' cloning. The *Column properties below return them.
        ''' </summary>
        Private columnSITEID As DataColumn
        Private columnID As DataColumn
        Private columnLIBID As DataColumn
        Private columnNAME As DataColumn
        Private columnSOURCE As DataColumn

        ''' <summary>
        ''' Typed counterparts of the DataTable row events, raised from the On* overrides below
        ''' after the base event.
        ''' </summary>
        <GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Event CODELIBRARYRowChanging As CODELIBRARYRowChangeEventHandler

        <GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Event CODELIBRARYRowChanged As CODELIBRARYRowChangeEventHandler

        <GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Event CODELIBRARYRowDeleting As CODELIBRARYRowChangeEventHandler

        <GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Event CODELIBRARYRowDeleted As CODELIBRARYRowChangeEventHandler

        <DebuggerNonUserCode(), GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Sub New()
            MyBase.New()
            Me.TableName = "CODELIBRARY"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        <DebuggerNonUserCode(), GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Friend Sub New(ByVal table As DataTable)
            MyBase.New()
            Me.TableName = table.TableName
            If table.CaseSensitive <> table.DataSet.CaseSensitive Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If table.Locale.ToString() <> table.DataSet.Locale.ToString() Then
                Me.Locale = table.Locale
            End If
            If table.Namespace <> table.DataSet.Namespace Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub

        <DebuggerNonUserCode(), GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        <DebuggerNonUserCode(), GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public ReadOnly Property SITEIDColumn() As DataColumn
            Get
                Return Me.columnSITEID
            End Get
        End Property

        <DebuggerNonUserCode(), GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public ReadOnly Property IDColumn() As DataColumn
            Get
                Return Me.columnID
            End Get
        End Property

        <DebuggerNonUserCode(), GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public ReadOnly Property LIBIDColumn() As DataColumn
            Get
                Return Me.columnLIBID
            End Get
        End Property

        <DebuggerNonUserCode(), GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public ReadOnly Property NAMEColumn() As DataColumn
            Get
                Return Me.columnNAME
            End Get
        End Property

        <DebuggerNonUserCode(), GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public ReadOnly Property SOURCEColumn() As DataColumn
            Get
                Return Me.columnSOURCE
            End Get
        End Property

        <DebuggerNonUserCode(), GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),
         Browsable(False)>
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        <DebuggerNonUserCode(), GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Default ReadOnly Property Item(ByVal index As Integer) As CODELIBRARYRow
            Get
                Return CType(Me.Rows(index), CODELIBRARYRow)
            End Get
        End Property

        <DebuggerNonUserCode(), GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Overloads Sub AddCODELIBRARYRow(ByVal row As CODELIBRARYRow)
            Me.Rows.Add(row)
        End Sub

        <DebuggerNonUserCode(), GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Overloads Function AddCODELIBRARYRow(ByVal SITEID As Integer, ByVal ID As Decimal, ByVal LIBID As Decimal, ByVal NAME As String, ByVal SOURCE() As Byte) As CODELIBRARYRow
            Dim rowCODELIBRARYRow As CODELIBRARYRow = CType(Me.NewRow(), CODELIBRARYRow)
            Dim columnValuesArray() As Object = New Object() {SITEID, ID, LIBID, NAME, SOURCE}
            rowCODELIBRARYRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowCODELIBRARYRow)
            Return rowCODELIBRARYRow
        End Function

        <DebuggerNonUserCode(), GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Function FindByID(ByVal ID As Decimal) As CODELIBRARYRow
            Return CType(Me.Rows.Find(New Object() {ID}), CODELIBRARYRow)
        End Function

        <DebuggerNonUserCode(), GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Overrides Function Clone() As DataTable
            Dim cln As CODELIBRARYDataTable = CType(MyBase.Clone(), CODELIBRARYDataTable)
            cln.InitVars()
            Return cln
        End Function

        <DebuggerNonUserCode(), GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Protected Overrides Function CreateInstance() As DataTable
            Return New CODELIBRARYDataTable()
        End Function

        <DebuggerNonUserCode(), GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Friend Sub InitVars()
            Me.columnSITEID = MyBase.Columns("SITEID")
            Me.columnID = MyBase.Columns("ID")
            Me.columnLIBID = MyBase.Columns("LIBID")
            Me.columnNAME = MyBase.Columns("NAME")
            Me.columnSOURCE = MyBase.Columns("SOURCE")
        End Sub

        <DebuggerNonUserCode(), GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Private Sub InitClass()
            Me.columnSITEID = New DataColumn("SITEID", GetType(Integer), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnSITEID)
            Me.columnID = New DataColumn("ID", GetType(Decimal), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnID)
            Me.columnLIBID = New DataColumn("LIBID", GetType(Decimal), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnLIBID)
            Me.columnNAME = New DataColumn("NAME", GetType(String), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnNAME)
            Me.columnSOURCE = New DataColumn("SOURCE", GetType(Byte()), Nothing, MappingType.Element)
            MyBase.Columns.Add(Me.columnSOURCE)
            Me.Constraints.Add(New UniqueConstraint("Constraint1", New DataColumn() {Me.columnID}, True))
            Me.columnSITEID.AllowDBNull = False
            Me.columnID.AllowDBNull = False
            Me.columnID.Unique = True
            Me.columnNAME.AllowDBNull = False
            Me.columnNAME.MaxLength = 255
        End Sub

        <DebuggerNonUserCode(), GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Function NewCODELIBRARYRow() As CODELIBRARYRow
            Return CType(Me.NewRow(), CODELIBRARYRow)
        End Function

        <DebuggerNonUserCode(), GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New CODELIBRARYRow(builder)
        End Function

        <DebuggerNonUserCode(), GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(CODELIBRARYRow)
        End Function

        <DebuggerNonUserCode(), GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If Me.CODELIBRARYRowChangedEvent IsNot Nothing Then
                RaiseEvent CODELIBRARYRowChanged(Me, New CODELIBRARYRowChangeEvent(CType(e.Row, CODELIBRARYRow), e.Action))
            End If
        End Sub

        <DebuggerNonUserCode(), GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If Me.CODELIBRARYRowChangingEvent IsNot Nothing Then
                RaiseEvent CODELIBRARYRowChanging(Me, New CODELIBRARYRowChangeEvent(CType(e.Row, CODELIBRARYRow), e.Action))
            End If
        End Sub

        <DebuggerNonUserCode(), GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If Me.CODELIBRARYRowDeletedEvent IsNot Nothing Then
                RaiseEvent CODELIBRARYRowDeleted(Me, New CODELIBRARYRowChangeEvent(CType(e.Row, CODELIBRARYRow), e.Action))
            End If
        End Sub

        <DebuggerNonUserCode(), GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If Me.CODELIBRARYRowDeletingEvent IsNot Nothing Then
                RaiseEvent CODELIBRARYRowDeleting(Me, New CODELIBRARYRowChangeEvent(CType(e.Row, CODELIBRARYRow), e.Action))
            End If
        End Sub

        <DebuggerNonUserCode(), GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Sub RemoveCODELIBRARYRow(ByVal row As CODELIBRARYRow)
            Me.Rows.Remove(row)
        End Sub

        <DebuggerNonUserCode(), GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Shared Function GetTypedTableSchema(ByVal xs As XmlSchemaSet) As XmlSchemaComplexType
            Dim type As XmlSchemaComplexType = New XmlSchemaComplexType()
            Dim sequence As XmlSchemaSequence = New XmlSchemaSequence()
            Dim ds As CodeLib = New CodeLib()
            Dim any1 As XmlSchemaAny = New XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As XmlSchemaAny = New XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As XmlSchemaAttribute = New XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As XmlSchemaAttribute = New XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "CODELIBRARYDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As XmlSchema = ds.GetSchemaSerializable()
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As MemoryStream = New MemoryStream()
                Dim s2 As MemoryStream = New MemoryStream()
                Try
                    Dim schema As XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator()
                    Do While schemas.MoveNext()
                        schema = CType(schemas.Current, XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If s1.Length = s2.Length Then
                            s1.Position = 0
                            s2.Position = 0
                            Do While (s1.Position <> s1.Length) AndAlso (s1.ReadByte() = s2.ReadByte())
                            Loop
                            If s1.Position = s1.Length Then
                                Return type
                            End If
                        End If
                    Loop
                Finally
                    If s1 IsNot Nothing Then
                        s1.Close()
                    End If
                    If s2 IsNot Nothing Then
                        s2.Close()
                    End If
                End Try
            End If
            xs.Add(dsSchema)
            Return type
        End Function

#Region " Getters "

        ''' <summary>
        ''' Takes all rows not deleted (empty filter and sort, CurrentRows) and keeps those whose
        ''' source carries the code-block marker. A row not yet classified decodes its source to
        ''' decide.
        ''' </summary>
        Public Function CodeBlocks() As List(Of CODELIBRARYRow)

            Dim LibItems() As CODELIBRARYRow = CType(Me.Select(String.Empty, String.Empty, DataViewRowState.CurrentRows), CODELIBRARYRow())

            Return LibItems.Where(Function(LibItem As CODELIBRARYRow) LibItem.IsCodeBlock()).ToList()

        End Function

        ''' <summary>
        ''' Same filter as CodeBlocks, for the layout marker. A source that holds several markers is
        ''' classed by the first match in SetCodeType's order.
        ''' </summary>
        Public Function DataLayoutScripts() As List(Of CODELIBRARYRow)

            Dim LibItems() As CODELIBRARYRow = CType(Me.Select(String.Empty, String.Empty, DataViewRowState.CurrentRows), CODELIBRARYRow())

            Return LibItems.Where(Function(LibItem As CODELIBRARYRow) LibItem.IsDataLayoutScript()).ToList()

        End Function

        ''' <summary>
        ''' Same filter, for the record-script marker.
        ''' </summary>
        Public Function RecordScripts() As List(Of CODELIBRARYRow)

            Dim LibItems() As CODELIBRARYRow = CType(Me.Select(String.Empty, String.Empty, DataViewRowState.CurrentRows), CODELIBRARYRow())

            Return LibItems.Where(Function(LibItem As CODELIBRARYRow) LibItem.IsRecordScript()).ToList()

        End Function

        ''' <summary>
        ''' Returns the first current row whose NAME equals Name by VB string comparison, or
        ''' Nothing. Found is lazy, so Count() scans every row and ElementAtOrDefault scans again up
        ''' to the first match.
        ''' </summary>
        Public Function Code(Name As String) As CODELIBRARYRow

            Dim Found As IEnumerable(Of CODELIBRARYRow) = CType(Me.Select(String.Empty, String.Empty, DataViewRowState.CurrentRows), CODELIBRARYRow()).Where(Function(CodeLibs As CODELIBRARYRow) CodeLibs.NAME = Name)

            If Found.Count() > 0 Then
                Return Found.ElementAtOrDefault(0)
            Else
                Return Nothing
            End If

        End Function

        ''' <summary>
        ''' Matches on the integer part of LIBID, so every revision of an item qualifies. For
        ''' example, rows with LIBID 12.03 and 12.07 both match 12, and the first one Select returns
        ''' wins. Rows whose LIBID is null or 0 never match.
        ''' </summary>
        Public Function Code(LibraryItem As Integer) As CODELIBRARYRow

            Dim Found As IEnumerable(Of CODELIBRARYRow) = CType(Me.Select(String.Empty, String.Empty, DataViewRowState.CurrentRows), CODELIBRARYRow()).Where(Function(CodeLibs As CODELIBRARYRow) CodeLibs.IsInLibrary() AndAlso CodeLibs.LibraryItem = LibraryItem)

            If Found.Count() > 0 Then
                Return Found.ElementAtOrDefault(0)
            Else
                Return Nothing
            End If

        End Function

#End Region

        ''' <summary>
        ''' Copies a row into this table for the site in SiteRow. SITEID and ID are set before
        ''' SourceCode because the setter encodes with them. ID 0 lets ID maintenance, when on,
        ''' assign a real ID when the row is added.
        ''' </summary>
        Public Function AddCodeLibraryLike(CodeLibToCopy As CODELIBRARYRow, SiteRow As SiteInfo.TBSITERow) As CODELIBRARYRow

            Dim NewCodeLib As CODELIBRARYRow = Me.NewCODELIBRARYRow

            With NewCodeLib
                .SITEID = SiteRow.SITEID
                .ID = 0
                ' LIBID is kept only when the copy goes to another site. For example, a row of
                ' site 3 with LIBID 12.05 copied to site 4 keeps 12.05, but copied within site 3
                ' it gets a null LIBID.
                If Not (CodeLibToCopy.IsLIBIDNull) AndAlso CodeLibToCopy.SITEID <> SiteRow.SITEID Then
                    .LIBID = CodeLibToCopy.LIBID
                Else
                    .SetLIBIDNull()
                End If
                ' The getter decodes with the source row's SITEID and ID, and the setter
                ' re-encodes with the new row's SITEID and ID 0.
                .SourceCode = CodeLibToCopy.SourceCode
                ' Only one "Copy of " prefix is added, and NAME has no unique constraint, so
                ' copying a name whose copy already exists adds a second "Copy of" row. The prefix
                ' adds 8 characters, which counts against NAME's 255 limit.
                If Me.Code(CodeLibToCopy.NAME) IsNot Nothing Then
                    .NAME = "Copy of " & CodeLibToCopy.NAME
                Else
                    .NAME = CodeLibToCopy.NAME
                End If
                ' ID is still 0 here, so the class name ends in _0. ID maintenance renames it
                ' again once the real ID is set.
                .RenameClass()
            End With

            Me.AddCODELIBRARYRow(NewCodeLib)

            ' Registers the new row against the copied row's ID under the new row's site.
            TBGlobals.SetAddLikeObject(NewCodeLib.SITEID, CodeLibToCopy.ID, NewCodeLib)

            Return NewCodeLib

        End Function

#Region " ID Maintenance "

        ''' <summary>
        ''' Attached to RowChanged by EnableIDMaint. It acts only on Add actions for rows that are
        ''' not deleted and that belong to this table's bound ID column.
        ''' </summary>
        Private Sub CODELIBRARYDataTable_IDMaint(ByVal sender As Object, ByVal e As CODELIBRARYRowChangeEvent)

            Dim cSourceCode As String = Nothing

            If e.Row.Table.Columns("ID") Is Me.IDColumn AndAlso e.Action = DataRowAction.Add AndAlso e.Row.RowState <> DataRowState.Deleted Then

                Dim CodeLibrary As CodeLib = CType(Me.DataSet, CodeLib)

                ' Only rows added with ID 0 get a new ID. Rows added with an ID already set keep
                ' it but still raise CodeLibAdded.
                If e.Row.ID = 0 Then

                    ' The text must be decoded while ID is still 0, because the getter passes ID
                    ' to Decrypt. Writing it back after SetID re-encodes it under the new ID.
                    ' RenameClass then swaps a class name ending in _0 for one ending in the new
                    ' ID, e.g. 57.
                    cSourceCode = e.Row.SourceCode

                    ' ReadOnly is cleared so SetID can write ID, then set again, which leaves the
                    ' ID column read-only from then on.
                    Me.IDColumn.ReadOnly = False
                    TBGlobals.SetID(CType(Me.DataSet, CodeLib).TBSite.SiteRow(), e.Row, CodeLibrary.TBSite(TBGlobals.TableIDs.idCODELIBRARY))
                    Me.IDColumn.ReadOnly = True

                    e.Row.SourceCode = cSourceCode
                    e.Row.RenameClass()

                End If

                CodeLibrary.RaiseCodeLibAdded(e.Row)

            End If

        End Sub

        ''' <summary>
        ''' Each call adds another subscription, so enabling twice without DisableIDMaint runs the
        ''' handler twice per add.
        ''' </summary>
        Friend Sub EnableIDMaint()
            AddHandler Me.CODELIBRARYRowChanged, AddressOf Me.CODELIBRARYDataTable_IDMaint
        End Sub

        Friend Sub DisableIDMaint()
            RemoveHandler Me.CODELIBRARYRowChanged, AddressOf Me.CODELIBRARYDataTable_IDMaint
        End Sub

#End Region

#Region " Event Handlers "

        ''' <summary>
        ''' Runs on RowDeleting, before the row is deleted, while e.Row.ID can still be read. It
        ''' deletes the layout VALUE and script RTVALUE rows that Records returns for that ID, when
        ''' those datasets are present. It then removes the add-like entry and raises
        ''' CodeLibRemoved.
        ''' </summary>
        Private Sub CODELIBRARY_CODELIBRARYRowDeleting(ByVal sender As Object, ByVal e As CODELIBRARYRowChangeEvent)

            Dim CodeID As Decimal = e.Row.ID
            Dim CodeLibrary As CodeLib = CType(Me.DataSet, CodeLib)

            If CodeLibrary.TBSite.TBLayout IsNot Nothing Then
                For Each LayoutValue As Layout.VALUERow In CodeLibrary.TBSite.TBLayout.VALUE.Records(CodeID)
                    LayoutValue.Delete()
                Next
            End If

            If CodeLibrary.TBSite.TBScripts IsNot Nothing Then
                For Each ScriptValue As RTScripts.RTVALUERow In CodeLibrary.TBSite.TBScripts.RTVALUE.Records(CodeID)
                    ScriptValue.Delete()
                Next
            End If

            TBGlobals.RemoveAddLikeObject(e.Row.SITEID, e.Row.ID, e.Row)

            CodeLibrary.RaiseCodeLibRemoved(e.Row)

        End Sub

        ''' <summary>
        ''' Like EnableIDMaint, each call adds a subscription, so pair it with DisableEventHandlers.
        ''' </summary>
        Friend Sub EnableEventHandlers()
            AddHandler Me.CODELIBRARYRowDeleting, AddressOf Me.CODELIBRARY_CODELIBRARYRowDeleting
        End Sub

        Friend Sub DisableEventHandlers()
            RemoveHandler Me.CODELIBRARYRowDeleting, AddressOf Me.CODELIBRARY_CODELIBRARYRowDeleting
        End Sub

#End Region

    End Class

    ''' <summary>
    ''' Typed row. Besides column access it packs LIBID from item and revision, renames the class in
    ''' its source, classifies the source by marker, and encodes the source text.
    ''' </summary>
    Public Class CODELIBRARYRow
        Inherits DataRow

        Private tableCODELIBRARY As CODELIBRARYDataTable

        ''' <summary>
        ''' Cached classification. Unknown means either not yet classified or no marker found, and
        ''' the SourceCode setter refreshes it.
        ''' </summary>
        Private m_CodeType As CODELIBRARYRow.CodeTypes = CODELIBRARYRow.CodeTypes.Unknown

        Private Enum CodeTypes
            Unknown = 0
            CodeBlock = 1
            DataLayoutScript = 2
            RecordScript = 3
        End Enum

        <DebuggerNonUserCode(), GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableCODELIBRARY = CType(Me.Table, CODELIBRARYDataTable)
        End Sub

        <DebuggerNonUserCode(), GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Property SITEID() As Integer
            Get
                Return CType(Me(Me.tableCODELIBRARY.SITEIDColumn), Integer)
            End Get
            Set(value As Integer)
                Me(Me.tableCODELIBRARY.SITEIDColumn) = value
            End Set
        End Property

        <DebuggerNonUserCode(), GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Property ID() As Decimal
            Get
                Return CType(Me(Me.tableCODELIBRARY.IDColumn), Decimal)
            End Get
            Set(value As Decimal)
                Me(Me.tableCODELIBRARY.IDColumn) = value
            End Set
        End Property

        <DebuggerNonUserCode(), GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Property LIBID() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableCODELIBRARY.LIBIDColumn), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'LIBID' in table 'CODELIBRARY' is DBNull.", e)
                End Try
            End Get
            Set(value As Decimal)
                Me(Me.tableCODELIBRARY.LIBIDColumn) = value
            End Set
        End Property

        <DebuggerNonUserCode(), GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Property NAME() As String
            Get
                ' No DBNull handling: reading NAME on a new row before it is set throws
                ' InvalidCastException.
                Return CType(Me(Me.tableCODELIBRARY.NAMEColumn), String)
            End Get
            Set(value As String)
                Me(Me.tableCODELIBRARY.NAMEColumn) = value
            End Set
        End Property

        <DebuggerNonUserCode(), GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Property SOURCE() As Byte()
            Get
                Try
                    Return CType(Me(Me.tableCODELIBRARY.SOURCEColumn), Byte())
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'SOURCE' in table 'CODELIBRARY' is DBNull.", e)
                End Try
            End Get
            Set(value As Byte())
                Me(Me.tableCODELIBRARY.SOURCEColumn) = value
            End Set
        End Property

        <DebuggerNonUserCode(), GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Function IsLIBIDNull() As Boolean
            Return Me.IsNull(Me.tableCODELIBRARY.LIBIDColumn)
        End Function

        <DebuggerNonUserCode(), GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Sub SetLIBIDNull()
            Me(Me.tableCODELIBRARY.LIBIDColumn) = Convert.DBNull
        End Sub

        <DebuggerNonUserCode(), GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Function IsSOURCENull() As Boolean
            Return Me.IsNull(Me.tableCODELIBRARY.SOURCEColumn)
        End Function

        <DebuggerNonUserCode(), GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Sub SetSOURCENull()
            Me(Me.tableCODELIBRARY.SOURCEColumn) = Convert.DBNull
        End Sub

        Public Function IsInLibrary() As Boolean

            If Me.RowState <> DataRowState.Deleted AndAlso Me.RowState <> DataRowState.Detached Then
                Return (Not (Me.IsLIBIDNull) AndAlso Me.LIBID <> 0)
            Else
                Return False
            End If

        End Function

        Public ReadOnly Property LibraryItem() As Integer
            Get
                Return If(Not (Me.IsLIBIDNull) AndAlso Me.LIBID <> 0, Fix(Me.LIBID), 0)
            End Get
        End Property

        Public ReadOnly Property LibraryVersion() As Integer
            Get
                Return If(Not (Me.IsLIBIDNull) AndAlso Me.LIBID <> 0, CInt((Me.LIBID - Me.LibraryItem).ToString("0.00").Substring(2)), 0)
            End Get
        End Property

        Public Sub SetLIBID(LibraryID As Integer, Revision As Integer)

            If LibraryID > 0 Then
                Me.LIBID = CDec(String.Format("{0}.{1,2:00}", LibraryID, Revision))
            Else
                Me.SetLIBIDNull()
            End If

        End Sub

        Public Function SourceName() As String

            Return TBGlobals.TBCompiler.MakeValidName(String.Format("NAME_{0}", String.Format("{0}_{1}", Me.NAME, Me.ID)))

        End Function

        Friend Sub RenameClass()

            If Me.SourceCode IsNot Nothing Then

                Dim pos As Integer = Me.SourceCode.IndexOf("ELM_PACKAGE.", StringComparison.OrdinalIgnoreCase)

                If pos <> -1 Then

                    ' 12 is the length of "ELM_PACKAGE.", so pos lands on the first character of
                    ' the name.
                    pos += 12

                    Dim endpos As Integer = Me.SourceCode.IndexOfAny({CChar(" "), "{"c, Chr(10), Chr(13)}, pos)

                    If endpos <> -1 Then

                        Dim target As String = Me.SourceCode.Substring(pos, endpos - pos)
                        ' String.Replace is ordinal and case-sensitive. Writing SourceCode
                        ' re-encodes and re-classifies the source, and raises the table's change
                        ' events for this row.
                        Me.SourceCode = Me.SourceCode.Replace(target, Me.SourceName)

                    End If

                End If

            End If

        End Sub

        Private Sub SetCodeType()

            If Me.SourceCode Is Nothing Then
                Me.m_CodeType = CodeTypes.Unknown
            Else
                Dim s As String = Me.SourceCode
                If s.IndexOf("CLASS_TYPE=CODEBLOCK", StringComparison.OrdinalIgnoreCase) <> -1 Then
                    Me.m_CodeType = CodeTypes.CodeBlock
                ElseIf s.IndexOf("CLASS_TYPE=LAYOUT", StringComparison.OrdinalIgnoreCase) <> -1 Then
                    Me.m_CodeType = CodeTypes.DataLayoutScript
                ElseIf s.IndexOf("CLASS_TYPE=RECSCRIPT", StringComparison.OrdinalIgnoreCase) <> -1 Then
                    Me.m_CodeType = CodeTypes.RecordScript
                Else
                    Me.m_CodeType = CodeTypes.Unknown
                End If
            End If

        End Sub

        Public Function IsCodeBlock() As Boolean

            If Me.m_CodeType = CodeTypes.Unknown Then SetCodeType()

            Return (Me.m_CodeType = CodeTypes.CodeBlock)

        End Function

        Public Function IsDataLayoutScript() As Boolean

            If Me.m_CodeType = CodeTypes.Unknown Then SetCodeType()

            Return (Me.m_CodeType = CodeTypes.DataLayoutScript)

        End Function

        Public Function IsRecordScript() As Boolean

            If Me.m_CodeType = CodeTypes.Unknown Then SetCodeType()

            Return (Me.m_CodeType = CodeTypes.RecordScript)

        End Function

        Public Sub DecompressSourceCode()

            If Not (Me.IsSOURCENull) AndAlso Me.SOURCE.Length > 0 Then

                Dim tmpsource As String = Me.SourceCode

                Me.SOURCE = TBGlobals.Encrypt(Me.SITEID, Me.ID, System.Text.Encoding.UTF8.GetBytes(tmpsource))

            End If

        End Sub

        Public Function IsCompressed() As Boolean

            If Not (Me.IsSOURCENull) AndAlso Me.SOURCE.Length > 0 Then
                Return TBGlobals.IsCompressed(TBGlobals.Decrypt(Me.SITEID, Me.ID, Me.SOURCE))
            Else
                Return False
            End If

        End Function

        Public Property SourceCode() As String
            Get

                Dim cSourceCode As String

                If Me.IsSOURCENull OrElse Me.SOURCE.Length = 0 Then
                    cSourceCode = Nothing
                Else
                    cSourceCode = System.Text.Encoding.UTF8.GetString(TBGlobals.Decompress(TBGlobals.Decrypt(Me.SITEID, Me.ID, Me.SOURCE)))
                End If

                Return cSourceCode

            End Get
            Set(value As String)

                ' Nothing and an empty string both clear SOURCE, and the getter returns Nothing
                ' for a cleared SOURCE, so an empty string reads back as Nothing.
                If value Is Nothing OrElse value = String.Empty Then
                    Me.SetSOURCENull()
                Else
                    ' Compress then Encrypt, the reverse of the getter's order.
                    Me.SOURCE = TBGlobals.Encrypt(Me.SITEID, Me.ID, TBGlobals.Compress(System.Text.Encoding.UTF8.GetBytes(value)))
                End If

                ' Re-classifies after every write; a cleared source becomes Unknown.
                Me.SetCodeType()

            End Set
        End Property

    End Class

    <GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
    Public Class CODELIBRARYRowChangeEvent
        Inherits EventArgs

        Private eventRow As CODELIBRARYRow
        Private eventAction As DataRowAction

        <DebuggerNonUserCode(), GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Sub New(ByVal row As CODELIBRARYRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        <DebuggerNonUserCode(), GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public ReadOnly Property Row() As CODELIBRARYRow
            Get
                Return Me.eventRow
            End Get
        End Property

        <DebuggerNonUserCode(), GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public ReadOnly Property Action() As DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property

    End Class

    <GeneratedCode("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
    Public Delegate Sub CODELIBRARYRowChangeEventHandler(ByVal sender As Object, ByVal e As CODELIBRARYRowChangeEvent)

#Region " TBSite Manipulation "

    Public Property TBSite() As SiteInfo
        Get
            Return Me.m_oSite
        End Get
        Set(value As SiteInfo)
            Me.m_oSite = value
        End Set
    End Property

#End Region

#Region " Getters "

    ''' <summary>
    ''' All rows not deleted, of every type, in a new list, so changing the list leaves the table
    ''' alone.
    ''' </summary>
    Public Function CodeLibraries() As List(Of CODELIBRARYRow)

        Dim lCodeLibraries As New List(Of CODELIBRARYRow)

        lCodeLibraries.AddRange(Me.CODELIBRARY.Select(String.Empty, String.Empty, DataViewRowState.CurrentRows))

        Return lCodeLibraries

    End Function

    Public Function CodeBlocks() As List(Of CODELIBRARYRow)

        Return Me.CODELIBRARY.CodeBlocks

    End Function

    Public Function DataLayoutScripts() As List(Of CODELIBRARYRow)

        Return Me.CODELIBRARY.DataLayoutScripts

    End Function

    Public Function RecordScripts() As List(Of CODELIBRARYRow)

        Return Me.CODELIBRARY.RecordScripts

    End Function

    Public Function Code(Name As String) As CODELIBRARYRow

        Return Me.CODELIBRARY.Code(Name)

    End Function

    Public Function Code(LibraryItem As Integer) As CODELIBRARYRow

        Return Me.CODELIBRARY.Code(LibraryItem)

    End Function

#End Region

#Region " Constructors "

    ''' <summary>
    ''' Builds the schema through the parameterless constructor first, then hands this instance to
    ''' TBSite.SetTBCodeLib.
    ''' </summary>
    Public Sub New(ByVal TBSite As SiteInfo)

        Me.New()

        TBSite.SetTBCodeLib(Me)

    End Sub

    Public Function AddSourceCode(LibID As Decimal, Name As String, Source As String) As CODELIBRARYRow

        ' Uses the SITEID of the first row in the site's TBSITE table, so m_oSite must be set. ID
        ' 0 is set before SourceCode, so the text is encoded with ID 0, which ID maintenance
        ' expects when it re-encodes. A LibID of 0 is stored as is and counts as not in the
        ' library, and a Source of Nothing or empty leaves SOURCE null.
        Dim CodeLib As CODELIBRARYRow = Me.CODELIBRARY.NewCODELIBRARYRow

        CodeLib.SITEID = Me.m_oSite.TBSITE(0).SITEID
        CodeLib.ID = 0
        CodeLib.LIBID = LibID
        CodeLib.NAME = Name
        CodeLib.SourceCode = Source

        ' With ID maintenance off the ID stays 0, and a second row added this way breaks the
        ' unique constraint on ID.
        Me.CODELIBRARY.AddCODELIBRARYRow(CodeLib)

        Return CodeLib

    End Function

#End Region

#Region " ID Maintenance "

    Friend Sub EnableIDMaint()
        Me.CODELIBRARY.EnableIDMaint()
    End Sub

    Friend Sub DisableIDMaint()
        Me.CODELIBRARY.DisableIDMaint()
    End Sub

#End Region

#Region " Event Handlers "

    Friend Sub InitEventHandlers()

        Me.m_htCodeLibNameChanging = New Hashtable

        Me.EnableEventHandlers()

    End Sub

    Friend Sub EnableEventHandlers()

        Me.CODELIBRARY.EnableEventHandlers()

        AddHandler Me.CODELIBRARY.CODELIBRARYRowChanging, AddressOf CodeLib_CODELIBRARYRowChanging
        AddHandler Me.CODELIBRARY.CODELIBRARYRowChanged, AddressOf CodeLib_CODELIBRARYRowChanged

    End Sub

    Friend Sub DisableEventHandlers()

        Me.CODELIBRARY.DisableEventHandlers()

        RemoveHandler Me.CODELIBRARY.CODELIBRARYRowChanging, AddressOf CodeLib_CODELIBRARYRowChanging
        RemoveHandler Me.CODELIBRARY.CODELIBRARYRowChanged, AddressOf CodeLib_CODELIBRARYRowChanged

    End Sub

#End Region

#Region " Events "

    Public Event CodeLibAdded(ByVal CodeLib As CODELIBRARYRow)
    Public Event CodeLibRemoved(ByVal CodeLib As CODELIBRARYRow)
    Public Event CodeLibNameChanged(ByVal CodeLib As CODELIBRARYRow, ByVal NewName As String)

#Region " Firers "

    Friend Sub RaiseCodeLibAdded(ByVal CodeLib As CODELIBRARYRow)

        RaiseEvent CodeLibAdded(CodeLib)

    End Sub

    Friend Sub RaiseCodeLibRemoved(ByVal CodeLib As CODELIBRARYRow)

        RaiseEvent CodeLibRemoved(CodeLib)

    End Sub

    Friend Sub RaiseCodeLibNameChanged(ByVal CodeLib As CODELIBRARYRow, ByVal NewName As String)

        RaiseEvent CodeLibNameChanged(CodeLib, NewName)

    End Sub

#End Region

#End Region

#Region " Event Handlers "

#Region " CodeLibs "

    'Remember the rows whose name is about to change, so the rename can be finished
    'once the change has been applied.
    Private Sub CodeLib_CODELIBRARYRowChanging(ByVal sender As Object, ByVal e As CODELIBRARYRowChangeEvent)

        ' Only edits of existing rows qualify: an added row has no Current version. NAME is
        ' compared between the value held now and the proposed one.
        If (e.Action = DataRowAction.Change AndAlso e.Row.HasVersion(DataRowVersion.Current) AndAlso e.Row.HasVersion(DataRowVersion.Proposed)) AndAlso
            e.Row(Me.CODELIBRARY.NAMEColumn.ColumnName, DataRowVersion.Current) <> e.Row(Me.CODELIBRARY.NAMEColumn.ColumnName, DataRowVersion.Proposed) Then
            Me.m_htCodeLibNameChanging(e.Row) = e.Row
        End If

    End Sub

    'Rename the class and raise the CodeLibNameChanged event with the new name.
    Private Sub CodeLib_CODELIBRARYRowChanged(ByVal sender As Object, ByVal e As CODELIBRARYRowChangeEvent)

        If e.Action = DataRowAction.Change AndAlso Me.m_htCodeLibNameChanging.ContainsKey(e.Row) Then

            ' The row is removed before RenameClass because RenameClass writes SourceCode, which
            ' raises RowChanged with a Change action for the same row. Left in the table, that
            ' nested event would enter this branch again.
            Me.m_htCodeLibNameChanging.Remove(e.Row)

            e.Row.RenameClass()

            ' NAME already holds the new value here, since RowChanged fires after the change is
            ' applied.
            Me.RaiseCodeLibNameChanged(e.Row, e.Row.NAME)

        End If

    End Sub

#End Region

#End Region

End Class
