' Holds script groups inside the RTScripts dataset as a typed table with seven columns, ID as
' primary key, typed add, find and remove helpers, and typed row events raised after the base
' DataTable notifications. On top of that, FindByName tries two name filters in turn,
' AddScriptGroup stamps the current site's SITEID and default ID and NAME before attaching a row,
' and AddScriptGroupLike copies a group with its properties and scripts. ID assignment and removal
' notices run through private handlers on the typed events. EnableIDMaint and EnableEventHandlers
' attach them, and the matching Disable calls detach them, so add and remove behaviour depends on
' which of these were called.
Option Strict Off
Option Explicit On

Partial Public Class RTScripts
    Inherits Global.System.Data.DataSet

    Partial Public Class RUNTIMESCRIPTGROUPDataTable
        Inherits Global.System.Data.TypedTableBase(Of RUNTIMESCRIPTGROUPRow)

        ''' <summary>
        ''' Cached column references. InitClass creates them when the table is built, and InitVars
        ''' binds them again by name after a clone, so they always point at this table instance's
        ''' own columns.
        ''' </summary>
        Private columnSITEID As Global.System.Data.DataColumn

        Private columnID As Global.System.Data.DataColumn

        Private columnLIBID As Global.System.Data.DataColumn

        Private columnNAME As Global.System.Data.DataColumn

        Private columnACTIVESCRIPTID As Global.System.Data.DataColumn

        Private columnALIAS As Global.System.Data.DataColumn

        Private columnPROPID As Global.System.Data.DataColumn

        ''' <summary>
        ''' The four typed events wrap the base row notifications. Each is raised from the matching
        ''' OnRow override only after the base handler has run, and only when something is
        ''' subscribed.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Event RUNTIMESCRIPTGROUPRowChanging As RUNTIMESCRIPTGROUPRowChangeEventHandler

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Event RUNTIMESCRIPTGROUPRowChanged As RUNTIMESCRIPTGROUPRowChangeEventHandler

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Event RUNTIMESCRIPTGROUPRowDeleting As RUNTIMESCRIPTGROUPRowChangeEventHandler

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Event RUNTIMESCRIPTGROUPRowDeleted As RUNTIMESCRIPTGROUPRowChangeEventHandler

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
        Public ReadOnly Property NAMEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNAME
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
        Public ReadOnly Property ACTIVESCRIPTIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnACTIVESCRIPTID
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
        Public ReadOnly Property ALIASColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnALIAS
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
        Public ReadOnly Property PROPIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPROPID
            End Get
        End Property

        ''' <summary>
        ''' Counts every row in Rows, including rows in the Deleted state that have not yet been
        ''' accepted.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"), _
         Global.System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
        Public Default ReadOnly Property Item(ByVal index As Integer) As RUNTIMESCRIPTGROUPRow
            Get
                ' The index goes straight to Rows, so an out-of-range index throws there. The cast
                ' holds because NewRowFromBuilder only creates RUNTIMESCRIPTGROUPRow instances.
                Return CType(Me.Rows(index), RUNTIMESCRIPTGROUPRow)
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
        Public Overloads Sub AddRUNTIMESCRIPTGROUPRow(ByVal row As RUNTIMESCRIPTGROUPRow)
            ' The row must come from NewRUNTIMESCRIPTGROUPRow on this table. Adding it raises
            ' RowChanging and RowChanged with the Add action, and that is where IDMaint assigns an
            ' ID once it is enabled.
            Me.Rows.Add(row)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
        Public Overloads Function AddRUNTIMESCRIPTGROUPRow(ByVal SITEID As Integer, ByVal ID As Decimal, ByVal LIBID As Decimal, ByVal NAME As String, ByVal ACTIVESCRIPTID As Decimal, ByVal _ALIAS As String, ByVal parentRTPROPERTIESRowByFK_RTSG_IDIPROP As RTPROPERTIESRow) As RUNTIMESCRIPTGROUPRow
            ' Creates a detached row of this table's type, which only becomes part of the table
            ' when it is added below.
            Dim rowRUNTIMESCRIPTGROUPRow As RUNTIMESCRIPTGROUPRow = CType(Me.NewRow, RUNTIMESCRIPTGROUPRow)
            ' The slot order must match the column order built in InitClass: SITEID, ID, LIBID,
            ' NAME, ACTIVESCRIPTID, ALIAS, PROPID. Reordering columns there without changing this
            ' array would store values in the wrong fields.
            Dim columnValuesArray() As Object = New Object() {SITEID, ID, LIBID, NAME, ACTIVESCRIPTID, _ALIAS, Nothing}
            ' PROPID comes from column index 1 of the parent property row. With no parent, slot 6
            ' stays Nothing, so PROPID is left unset rather than given a value.
            If (Not (parentRTPROPERTIESRowByFK_RTSG_IDIPROP) Is Nothing) Then
                columnValuesArray(6) = parentRTPROPERTIESRowByFK_RTSG_IDIPROP(1)
            End If
            ' Setting ItemArray checks each value against its column's type. Passing ID 0 here
            ' lets IDMaint, when enabled, replace it with a real ID on add.
            rowRUNTIMESCRIPTGROUPRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowRUNTIMESCRIPTGROUPRow)
            Return rowRUNTIMESCRIPTGROUPRow
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
        Public Function FindByID(ByVal ID As Decimal) As RUNTIMESCRIPTGROUPRow
            ' Rows.Find works because the constraint built in InitClass marks ID as the primary
            ' key. It returns Nothing when no row has that ID.
            Return CType(Me.Rows.Find(New Object() {ID}), RUNTIMESCRIPTGROUPRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            ' MyBase.Clone copies the schema into a new instance created by CreateInstance.
            ' InitVars then rebinds the column fields, because without it they would still point
            ' at the source table's columns.
            Dim cln As RUNTIMESCRIPTGROUPDataTable = CType(MyBase.Clone, RUNTIMESCRIPTGROUPDataTable)
            cln.InitVars()
            Return cln
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            ' The base class calls this whenever it needs a fresh table of the same type, for
            ' example while cloning.
            Return New RUNTIMESCRIPTGROUPDataTable()
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
        Friend Sub InitVars()
            ' Looks columns up by the same names InitClass used, so both must use the same
            ' StringTable entries or these fields end up Nothing.
            Me.columnSITEID = MyBase.Columns(StringTable.ColSITEID)
            Me.columnID = MyBase.Columns(StringTable.ColID)
            Me.columnLIBID = MyBase.Columns(StringTable.ColLIBID)
            Me.columnNAME = MyBase.Columns(StringTable.ColNAME)
            Me.columnACTIVESCRIPTID = MyBase.Columns(StringTable.ColACTIVESCRIPTID)
            Me.columnALIAS = MyBase.Columns(StringTable.ColALIAS)
            Me.columnPROPID = MyBase.Columns(StringTable.ColPROPID)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
        Private Sub InitClass()
            ' Builds the columns in the order that AddRUNTIMESCRIPTGROUPRow's value array relies
            ' on.
            Me.columnSITEID = New Global.System.Data.DataColumn(StringTable.ColSITEID, GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSITEID)
            Me.columnID = New Global.System.Data.DataColumn(StringTable.ColID, GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID)
            Me.columnLIBID = New Global.System.Data.DataColumn(StringTable.ColLIBID, GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLIBID)
            Me.columnNAME = New Global.System.Data.DataColumn(StringTable.ColNAME, GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNAME)
            Me.columnACTIVESCRIPTID = New Global.System.Data.DataColumn(StringTable.ColACTIVESCRIPTID, GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnACTIVESCRIPTID)
            Me.columnALIAS = New Global.System.Data.DataColumn(StringTable.ColALIAS, GetType(String), Nothing, Global.System.Data.MappingType.Element)
            ' ALIAS carries three extended properties. The third one stores the column's own name
            ' as its value.
            Me.columnALIAS.ExtendedProperties.Add(StringTable.AliasPropKey1, StringTable.AliasPropValue1)
            Me.columnALIAS.ExtendedProperties.Add(StringTable.AliasPropKey2, StringTable.AliasPropValue2)
            Me.columnALIAS.ExtendedProperties.Add(StringTable.AliasPropKey3, StringTable.ColALIAS)
            MyBase.Columns.Add(Me.columnALIAS)
            Me.columnPROPID = New Global.System.Data.DataColumn(StringTable.ColPROPID, GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPROPID)
            ' The final True makes this unique constraint the table's primary key on ID, which is
            ' what FindByID searches.
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint(StringTable.IDConstraintName, New Global.System.Data.DataColumn() {Me.columnID}, True))
            Me.columnSITEID.AllowDBNull = False
            Me.columnID.AllowDBNull = False
            ' ID is read-only once a row is in the table. IDMaint lifts this for a moment so it
            ' can write the assigned value.
            Me.columnID.ReadOnly = True
            Me.columnID.Unique = True
            Me.columnNAME.AllowDBNull = False
            ' NAME and ALIAS reject strings longer than 255 characters when they are assigned.
            Me.columnNAME.MaxLength = 255
            Me.columnALIAS.MaxLength = 255
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
        Public Function NewRUNTIMESCRIPTGROUPRow() As RUNTIMESCRIPTGROUPRow
            ' The returned row is detached. It joins the table only through
            ' AddRUNTIMESCRIPTGROUPRow or AddScriptGroup.
            Return CType(Me.NewRow, RUNTIMESCRIPTGROUPRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            ' Called by NewRow, so every row this table creates is the typed row class.
            Return New RUNTIMESCRIPTGROUPRow(builder)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(RUNTIMESCRIPTGROUPRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' Base processing runs first, so the table already reflects the change when typed
            ' subscribers such as IDMaint run. The original DataRowAction is passed through
            ' unchanged.
            MyBase.OnRowChanged(e)
            If (Not (Me.RUNTIMESCRIPTGROUPRowChangedEvent) Is Nothing) Then
                RaiseEvent RUNTIMESCRIPTGROUPRowChanged(Me, New RUNTIMESCRIPTGROUPRowChangeEvent(CType(e.Row, RUNTIMESCRIPTGROUPRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' Runs before the change is applied, so a subscriber that throws here can stop it.
            MyBase.OnRowChanging(e)
            If (Not (Me.RUNTIMESCRIPTGROUPRowChangingEvent) Is Nothing) Then
                RaiseEvent RUNTIMESCRIPTGROUPRowChanging(Me, New RUNTIMESCRIPTGROUPRowChangeEvent(CType(e.Row, RUNTIMESCRIPTGROUPRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' By this point the row is in the Deleted state, so handlers can no longer read its
            ' current column values.
            MyBase.OnRowDeleted(e)
            If (Not (Me.RUNTIMESCRIPTGROUPRowDeletedEvent) Is Nothing) Then
                RaiseEvent RUNTIMESCRIPTGROUPRowDeleted(Me, New RUNTIMESCRIPTGROUPRowChangeEvent(CType(e.Row, RUNTIMESCRIPTGROUPRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' Runs while the row's values are still readable, which is why site cleanup and the
            ' add-like registration removal happen in the Deleting handler below.
            MyBase.OnRowDeleting(e)
            If (Not (Me.RUNTIMESCRIPTGROUPRowDeletingEvent) Is Nothing) Then
                RaiseEvent RUNTIMESCRIPTGROUPRowDeleting(Me, New RUNTIMESCRIPTGROUPRowChangeEvent(CType(e.Row, RUNTIMESCRIPTGROUPRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
        Public Sub RemoveRUNTIMESCRIPTGROUPRow(ByVal row As RUNTIMESCRIPTGROUPRow)
            ' Goes through Rows.Remove rather than Row.Delete, so the row is taken out of the
            ' collection.
            Me.Rows.Remove(row)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            ' Describes this table for XML serialization. The result is a complex type whose
            ' sequence holds two wildcards, plus fixed namespace and tableTypeName attributes,
            ' while the dataset's own schema is registered in xs.
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As RTScripts = New RTScripts()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            ' The first wildcard accepts zero or more elements from the XML Schema namespace, so
            ' an inline schema may or may not be present.
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            ' The second wildcard requires at least one element from the diffgram namespace, which
            ' holds the row data.
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = StringTable.TableTypeName
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            ' The dataset schema is added only if xs does not already hold a byte-identical schema
            ' for the same target namespace. That keeps repeated calls from registering a
            ' duplicate.
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Try
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current, Global.System.Xml.Schema.XmlSchema)
                        ' Empties s2 before each candidate is written, so lengths and bytes are
                        ' compared against that schema alone.
                        s2.SetLength(0)
                        schema.Write(s2)
                        ' Different lengths cannot match, so the byte-by-byte comparison only runs
                        ' when the lengths are equal.
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0

                            ' Advances both streams together and stops at the first differing
                            ' byte. s1 reaching its end therefore means every byte matched.
                            Do While ((s1.Position <> s1.Length) _
                                        AndAlso (s1.ReadByte = s2.ReadByte))


                            Loop
                            ' A full match means the schema is already registered, so the type is
                            ' returned without adding it again.
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If

                    Loop
                Finally
                    ' Both streams are closed even on the early return from inside the loop.
                    If (Not (s1) Is Nothing) Then
                        s1.Close()
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close()
                    End If
                End Try
            End If
            ' Reached when no registered schema matched, or none exists for the namespace.
            xs.Add(dsSchema)
            Return type
        End Function

        ''' <summary>
        ''' Finds a group by name in two stages: first with the NameFilter expression, then with
        ''' SecondNameFilter if nothing matched. It returns the first row Select yields, or Nothing.
        ''' A Nothing argument throws at Replace.
        ''' </summary>
        Public Function FindByName(ByVal Name As String) As RUNTIMESCRIPTGROUPRow
            ' Doubling single quotes keeps the name a valid string literal in the filter: A'B
            ' becomes A''B.
            Dim filter As String = String.Format(StringTable.NameFilter, Name.Replace("'", "''"))
            Dim rows() As RUNTIMESCRIPTGROUPRow = CType(Me.Select(filter), RUNTIMESCRIPTGROUPRow())
            If rows.Length > 0 Then
                Return rows(0)
            Else
                filter = String.Format(StringTable.SecondNameFilter, Name.Replace("'", "''"))
                rows = CType(Me.Select(filter), RUNTIMESCRIPTGROUPRow())
                If rows.Length > 0 Then
                    Return rows(0)
                Else
                    Return Nothing
                End If
            End If
        End Function

        ''' <summary>
        ''' Prepares any group row for storage. It always overwrites SITEID with the current site's,
        ''' sets a null ID to 0 so IDMaint can assign one, and fills a null NAME with the default
        ''' name. It requires the dataset's TBSite and its SiteRow to be set.
        ''' </summary>
        Public Function AddScriptGroup(ByVal Group As RUNTIMESCRIPTGROUPRow) As RUNTIMESCRIPTGROUPRow
            Dim DS As RTScripts = DirectCast(Me.DataSet, RTScripts)
            Group.SITEID = DS.TBSite.SiteRow.SITEID
            If Group.IsNull(StringTable.ColID) Then
                Group.ID = 0
            End If
            If Group.IsNull(StringTable.ColNAME) Then
                Group.NAME = StringTable.DefaultGroupName
            End If
            ' Only detached rows are added, so passing a row already in the table just updates its
            ' SITEID and defaults. The row is added to the dataset's RUNTIMESCRIPTGROUP table, not
            ' necessarily to Me.
            If Group.RowState = DataRowState.Detached Then
                DS.RUNTIMESCRIPTGROUP.AddRUNTIMESCRIPTGROUPRow(Group)
            End If
            Return Group
        End Function

        ''' <summary>
        ''' Creates a detached row named Name. An empty or Nothing Alias leaves ALIAS null, and the
        ''' SITEID, ID and default-name rules come from the row overload.
        ''' </summary>
        Public Function AddScriptGroup(ByVal Name As String, Optional ByVal [Alias] As String = Nothing) As RUNTIMESCRIPTGROUPRow
            Dim DS As RTScripts = DirectCast(Me.DataSet, RTScripts)
            Dim newGroup As RUNTIMESCRIPTGROUPRow = NewRUNTIMESCRIPTGROUPRow()
            With newGroup
                .NAME = Name
                If Not String.IsNullOrEmpty([Alias]) Then
                    ._ALIAS = [Alias]
                End If
            End With
            Return AddScriptGroup(newGroup)
        End Function

        ''' <summary>
        ''' Copies Group into this table as a new group with a new ID, then copies its properties,
        ''' property values and every script. The script that was active in the source becomes
        ''' active in the copy.
        ''' </summary>
        Public Function AddScriptGroupLike(ByVal Group As RUNTIMESCRIPTGROUPRow, ByVal dsLayout As Layout, ByVal dsMappings As Mappings, ByVal dsUserTables As UserTables, ByVal dsTableData As TableData, ByVal dsReports As Reports, ByVal dsCodeLib As CodeLib, ByVal recCascades As Hashtable, ByVal recRelated As Hashtable) As RUNTIMESCRIPTGROUPRow
            Dim DS As RTScripts = DirectCast(Me.DataSet, RTScripts)
            Dim newGroup As RUNTIMESCRIPTGROUPRow = NewRUNTIMESCRIPTGROUPRow()
            Dim oldScript As RUNTIMESCRIPTRow, newScript As RUNTIMESCRIPTRow
            ' The active script is read once, before any copying, so the loop can match it by
            ' reference.
            Dim activeScript As RUNTIMESCRIPTRow = Group.ActiveScript

            ' The copy gets the copy prefix when the source belongs to the current site, or when a
            ' group with that name already exists here. For example, a group named Main from
            ' another site, with no Main here, keeps the name Main.
            If Group.SITEID = DirectCast(Me.DataSet, RTScripts).TBSite.SiteRow.SITEID Then
                newGroup.NAME = StringTable.CopyPrefix & Group.NAME
            ElseIf FindByName(Group.NAME) IsNot Nothing Then
                newGroup.NAME = StringTable.CopyPrefix & Group.NAME
            Else
                newGroup.NAME = Group.NAME
            End If
            If Not Group.Is_ALIASNull Then
                newGroup._ALIAS = Group._ALIAS
            End If
            ' SITEID and ID are cleared so that AddScriptGroup stamps the current site and
            ' IDMaint, if enabled, assigns a fresh ID on add.
            newGroup.SITEID = 0
            newGroup.ID = 0
            newGroup = AddScriptGroup(newGroup)
            ' Registers the new group with TBGlobals under the new SITEID and the source group's
            ' ID. This call comes after AddScriptGroup so that SITEID is already the current
            ' site's.
            TBGlobals.SetAddLikeObject(newGroup.SITEID, Group.ID, newGroup)

            ' Property definitions are copied before the loop below copies the values into them.
            ' Values are copied only when the source has a Properties object.
            newGroup.MakePropertiesLike(Group.Properties)
            Dim value As RTVALUERow
            If Group.Properties IsNot Nothing Then
                For Each value In Group.Properties.Values(True)
                    newGroup.Properties.AddValueLike(value)
                Next
            End If

            ' Each script is copied with the same set of datasets and the two hashtables passed
            ' through. The True argument is forwarded to AddScriptLike unchanged.
            For Each oldScript In Group.Scripts(RUNTIMESCRIPTRow.RUNTIMESCRIPTSorts.None)
                newScript = newGroup.AddScriptLike(oldScript, dsLayout, dsMappings, dsUserTables, dsTableData, dsReports, dsCodeLib, recCascades, recRelated, True)
                ' Matching by reference picks the copy of the source's active script. If none of
                ' the scripts matches, the copy's ActiveScript is left as it was.
                If oldScript Is activeScript Then
                    newGroup.ActiveScript = newScript
                End If
            Next
            Return newGroup
        End Function

        ''' <summary>
        ''' Once EnableIDMaint attaches this handler to RowChanged, it gives every newly added row
        ''' with ID 0 an ID from TBGlobals.SetID. It then raises ScriptGroupAdded for every added
        ''' row, including rows that arrived with an ID already set.
        ''' </summary>
        Private Sub RUNTIMESCRIPTGROUPDataTable_IDMaint(ByVal sender As Object, ByVal e As RUNTIMESCRIPTGROUPRowChangeEvent)
            Dim DS As RTScripts = DirectCast(Me.DataSet, RTScripts)

            ' Skips rows whose table's ID column is not this instance's IDColumn, so the handler
            ' only acts on rows in this table.
            If Not e.Row.Table.Columns(StringTable.ColID) Is Me.IDColumn Then Exit Sub
            ' Only the Add action is handled. Later edits to an existing row raise RowChanged too,
            ' but get no new ID.
            If e.Action = DataRowAction.Add AndAlso e.Row.RowState <> DataRowState.Deleted Then

                ' An ID of 0 means no ID has been assigned yet. ReadOnly is lifted only around
                ' SetID, because writing ID on a row in the table would otherwise throw.
                If e.Row.ID = 0 Then
                    Me.IDColumn.ReadOnly = False
                    TBGlobals.SetID(DirectCast(Me.DataSet, RTScripts).TBSite.SiteRow, e.Row, DS.TBSite(TBGlobals.TableIDs.idRUNTIMESCRIPTGROUP))
                    Me.IDColumn.ReadOnly = True
                End If
                DS.RaiseScriptGroupAdded(e.Row)
            End If
        End Sub

        ''' <summary>
        ''' When invoked before a row is deleted, it clears the site's CapacityScriptGroup if that
        ''' is the row being deleted, then removes the row's TBGlobals add-like registration. This
        ''' runs at Deleting because the row's SITEID and ID can no longer be read once it is
        ''' Deleted.
        ''' </summary>
        Private Sub RUNTIMESCRIPTGROUPDataTable_RUNTIMESCRIPTGROUPRowDeleting(ByVal sender As Object, ByVal e As RUNTIMESCRIPTGROUPRowChangeEvent)
            Dim _DS As RTScripts = DirectCast(Me.DataSet, RTScripts)
            ' With no TBSite on the dataset, the capacity check is skipped, but the registration
            ' is still removed.
            If _DS.TBSite IsNot Nothing Then
                If _DS.TBSite.SiteRow.CapacityScriptGroup Is e.Row Then
                    _DS.TBSite.SiteRow.CapacityScriptGroup = Nothing
                End If
            End If
            TBGlobals.RemoveAddLikeObject(e.Row.SITEID, e.Row.ID, e.Row)
        End Sub

        ''' <summary>
        ''' Attached by EnableEventHandlers. It reports the removal to the dataset after the row is
        ''' already in the Deleted state.
        ''' </summary>
        Private Sub RUNTIMESCRIPTGROUPDataTable_RUNTIMESCRIPTGROUPRowDeleted(ByVal sender As Object, ByVal e As RUNTIMESCRIPTGROUPRowChangeEvent)
            Dim DS As RTScripts = DirectCast(Me.DataSet, RTScripts)
            DS.RaiseScriptGroupRemoved(e.Row)
        End Sub

        ''' <summary>
        ''' Each AddHandler attaches one more subscription, so calling this twice would raise
        ''' ScriptGroupRemoved twice per deletion. Pair every call with DisableEventHandlers.
        ''' </summary>
        Friend Sub EnableEventHandlers()
            AddHandler RUNTIMESCRIPTGROUPRowDeleted, AddressOf RUNTIMESCRIPTGROUPDataTable_RUNTIMESCRIPTGROUPRowDeleted
        End Sub

        Friend Sub DisableEventHandlers()
            RemoveHandler RUNTIMESCRIPTGROUPRowDeleted, AddressOf RUNTIMESCRIPTGROUPDataTable_RUNTIMESCRIPTGROUPRowDeleted
        End Sub

        ''' <summary>
        ''' While attached, new rows get IDs and ScriptGroupAdded notices. Rows added while it is
        ''' detached keep whatever ID they were given, including 0.
        ''' </summary>
        Friend Sub EnableIDMaint()
            AddHandler RUNTIMESCRIPTGROUPRowChanged, AddressOf RUNTIMESCRIPTGROUPDataTable_IDMaint
        End Sub

        ''' <summary>
        ''' Removes one subscription per call, matching one earlier EnableIDMaint.
        ''' </summary>
        Friend Sub DisableIDMaint()
            RemoveHandler RUNTIMESCRIPTGROUPRowChanged, AddressOf RUNTIMESCRIPTGROUPDataTable_IDMaint
        End Sub
    End Class

End Class
