' Adds hand-written behaviour to two typed rows of the UserTables DataSet: a table layout row that
' owns field rows, and a field row holding a name, data type, size and optional alias, format and
' decimal length. Properties rows with their value sets are created lazily, either fresh or
' modelled on another row's; copies made this way are recorded through TBGlobals.SetAddLikeObject
' against the source row's ID. A field's default value is kept as the value at position (0, 0) of
' its properties row and is converted to the field's data type when set. Changing the data type or
' the default clears the parent layout's Schema, so anything read from Schema afterwards reflects
' the change.
Option Strict Off
Option Explicit On



Partial Public Class UserTables
Inherits Global.System.Data.DataSet
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class TABLELAYOUTRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Handler signatures for the layout's field events, which the Raise* methods below fire
        ''' for a given field row.
        ''' </summary>
        Public Delegate Sub TableFieldAddedEventHandler(ByVal Field As TABLEFIELDRow)
        ''' <summary>
        ''' The new name travels as its own argument, next to the field row it belongs to.
        ''' </summary>
        Public Delegate Sub TableFieldNameChangedEventHandler(ByVal Field As TABLEFIELDRow, ByVal NewName As String)
        Public Delegate Sub TableFieldRemovedEventHandler(ByVal Field As TABLEFIELDRow)
        
        ''' <summary>
        ''' Builds a new field on this layout as a copy of Field, which may belong to a different
        ''' site; isConditionTable is passed on to the property and value copies.
        ''' </summary>
        Public Function AddFieldLike(ByVal Field As TABLEFIELDRow, ByVal isConditionTable As Boolean) As TABLEFIELDRow
            Dim NewTableField As TABLEFIELDRow
            Dim TableFieldValue As TABLEVALUERow
            ' The new row comes from this layout's own DataSet, so the copy lives alongside Me and
            ' not alongside Field.
            NewTableField = CType(Me.Table.DataSet, UserTables).TABLEFIELD.NewTABLEFIELDRow
            With NewTableField
                ' The copy takes the layout's site, not the source field's, and ID 0.
                .SITEID = Me.SITEID
                .ID = 0
                .DATATYPE = Field.DATATYPE
                .NAME = Field.NAME
                .LENGTH = Field.LENGTH
                .REQUIRED = Field.REQUIRED
                ' Links the copy to this layout through the layout-to-field parent relation.
                .TABLELAYOUTRow = Me
                ' Nullable columns are copied only when set: reading a null one through its typed
                ' getter throws StrongTypingException.
                If Not Field.Is_ALIASNull Then
                    ._ALIAS = Field._ALIAS
                End If
                If Not Field.IsFORMATNull Then
                    .FORMAT = Field.FORMAT
                End If
                If Not Field.IsDECIMALLENGTHNull Then
                    .DECIMALLENGTH = Field.DECIMALLENGTH
                End If
                ' The copy gets a properties row shaped like Field's before any values are added
                ' to it; when Field has no properties, the loop below is skipped.
                .MakePropertiesLike(Field.Properties, isConditionTable)
                If Field.Properties IsNot Nothing Then
                    For Each TableFieldValue In Field.Properties.Values(True)
                        .Properties.AddValueLike(TableFieldValue, isConditionTable)
                    Next
                End If
            End With
            ' The row that AddField returns is the one kept, registered and returned.
            NewTableField = Me.AddField(NewTableField)
            ' Records the new field under the new site ID and the source field's ID.
            TBGlobals.SetAddLikeObject(NewTableField.SITEID, Field.ID, NewTableField)
            Return NewTableField
        End Function

        ''' <summary>
        ''' Creates this layout's properties row only if it has none, so repeated calls return the
        ''' same row.
        ''' </summary>
        Public Function MakeProperties() As TABLEPROPERTIESRow
            Dim NewTableProp As TABLEPROPERTIESRow
            Dim TableInfo As UserTables
            TableInfo = CType(Me.Table.DataSet, UserTables)
            If Me.Properties Is Nothing Then
                NewTableProp = TableInfo.TABLEPROPERTIES.NewTABLEPROPERTIESRow
                ' When the check on AppStrings.SiteIdColumn() reports null, the layout's own
                ' SITEID is forced to 0 before the new rows copy it.
                If IsNull(AppStrings.SiteIdColumn()) Then
                    Me.SITEID = 0
                End If
                NewTableProp.SITEID = Me.SITEID
                NewTableProp.ID = 0
                NewTableProp.DatasetType = TBGlobals.DatasetTypes.DSUserTables
                ' Both names are built from fixed prefixes plus the layout NAME. For a layout
                ' named "Orders", each name is its prefix followed by "Orders".
                NewTableProp.NAME = AppStrings.PropertiesNamePrefix() + Me.NAME
                ' The value set row is added to its table first, so the properties row can link to
                ' it right away.
                NewTableProp.TABLEVALUESETRow = TableInfo.TABLEVALUESET.AddTABLEVALUESETRow(Me.SITEID, 0, 1, AppStrings.ValueSetNamePrefix() + Me.NAME)
                ' The properties row is added to its table before the layout is pointed at it.
                TableInfo.TABLEPROPERTIES.AddTABLEPROPERTIESRow(NewTableProp)
                Me.TABLEPROPERTIESRow = NewTableProp
            End If
            Return Me.TABLEPROPERTIESRow
        End Function

        ''' <summary>
        ''' Copies the shape of copyProp into a new properties row for this layout. It returns
        ''' Nothing when copyProp is Nothing, and the existing row when this layout already has one.
        ''' </summary>
        Public Function MakePropertiesLike(ByVal copyProp As TABLEPROPERTIESRow, ByVal isConditionTable As Boolean) As TABLEPROPERTIESRow
            Dim NewTableProp As TABLEPROPERTIESRow
            Dim NewTableValueSet As TABLEVALUESETRow
            Dim TableInfo As UserTables
            TableInfo = CType(Me.Table.DataSet, UserTables)
            If copyProp Is Nothing Then
                Return Nothing
            End If
            If Me.Properties Is Nothing Then
                ' When the source row is on the same site, this falls back to MakeProperties,
                ' which uses the DSUserTables dataset type and not copyProp's.
                If Me.SITEID = copyProp.SITEID Then
                    Return Me.MakeProperties()
                End If
                NewTableProp = TableInfo.TABLEPROPERTIES.NewTABLEPROPERTIESRow
                If IsNull(AppStrings.SiteIdColumn()) Then
                    Me.SITEID = 0
                End If
                NewTableProp.SITEID = Me.SITEID
                NewTableProp.ID = 0
                ' Across sites, the dataset type and the value set's DSTYPE are taken from
                ' copyProp; SITEID, ID and names are rebuilt for this layout.
                NewTableProp.DatasetType = copyProp.DatasetType
                NewTableProp.NAME = AppStrings.PropertiesNamePrefix() + Me.NAME
                With NewTableProp
                    NewTableValueSet = TableInfo.TABLEVALUESET.NewTABLEVALUESETRow
                    NewTableValueSet.SITEID = Me.SITEID
                    NewTableValueSet.ID = 0
                    NewTableValueSet.DSTYPE = copyProp.DSTYPE
                    NewTableValueSet.NAME = AppStrings.ValueSetNamePrefix() + Me.NAME
                    ' The value set is added before the properties row that references it.
                    TableInfo.TABLEVALUESET.AddTABLEVALUESETRow(NewTableValueSet)
                    .TABLEVALUESETRow = NewTableValueSet
                End With
                ' Both the new value set and the new properties row are registered against their
                ' source IDs, so later copies can find what each source row became.
                TBGlobals.SetAddLikeObject(NewTableValueSet.SITEID, copyProp.TABLEVALUESETRow.ID, NewTableValueSet)
                TableInfo.TABLEPROPERTIES.AddTABLEPROPERTIESRow(NewTableProp)
                Me.TABLEPROPERTIESRow = NewTableProp
                TBGlobals.SetAddLikeObject(NewTableProp.SITEID, copyProp.ID, NewTableProp)
            End If
            Return Me.TABLEPROPERTIESRow
        End Function

        ''' <summary>
        ''' Friend, so code elsewhere in the assembly can fire the layout's events without raising
        ''' them directly.
        ''' </summary>
        Friend Sub RaiseTableFieldAdded(ByVal Field As TABLEFIELDRow)
            RaiseEvent TableFieldAdded(Field)
        End Sub
        
        Friend Sub RaiseTableFieldRemoved(ByVal Field As TABLEFIELDRow)
            RaiseEvent TableFieldRemoved(Field)
        End Sub
        
        Friend Sub RaiseTableFieldNameChanged(ByVal Field As TABLEFIELDRow, ByVal NewName As String)
            RaiseEvent TableFieldNameChanged(Field, NewName)
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class TABLEFIELDRow
        Inherits Global.System.Data.DataRow
        Implements IComparable

        ''' <summary>
        ''' Holds the typed table this row belongs to; every typed accessor below reads its column
        ''' objects from it.
        ''' </summary>
        Private tableTABLEFIELD As TABLEFIELDDataTable

        Public Const PROPERTY_INDEX As Integer = 0
        Public Const DEFAULT_ORDER As Integer = 0
        Public Const LISTVALUES_ORDER As Integer = 1
        Public Const IMPORTFILTER_ORDER As Integer = 2
        Public Const SEQUENCE_ORDER As Integer = 3
        Public Const HIDDEN_ORDER As Integer = 4

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)

            MyBase.New(rb)
            ' Set once here from the row builder's table; the column lookups depend on it.
            Me.tableTABLEFIELD = CType(Me.Table, TABLEFIELDDataTable)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Property SITEID() As Integer
            Get
                Return CType(Me(Me.tableTABLEFIELD.SITEIDColumn), Integer)
            End Get
            Set
                Me(Me.tableTABLEFIELD.SITEIDColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Property ID() As Decimal
            Get
                ' ID is Decimal and the layout key is also Decimal; the copy made by AddFieldLike
                ' starts with ID 0.
                Return CType(Me(Me.tableTABLEFIELD.IDColumn), Decimal)
            End Get
            Set
                Me(Me.tableTABLEFIELD.IDColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Property NAME() As String
            Get
                Return CType(Me(Me.tableTABLEFIELD.NAMEColumn), String)
            End Get
            Set
                Me(Me.tableTABLEFIELD.NAMEColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Property _ALIAS() As String
            Get
                ' Casting DBNull to String throws InvalidCastException, which is turned into
                ' StrongTypingException. Callers should test Is_ALIASNull first.
                Try
                    Return CType(Me(Me.tableTABLEFIELD.ALIASColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(AppStrings.AliasNullMessage(), e)
                End Try
            End Get
            Set
                Me(Me.tableTABLEFIELD.ALIASColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Property TABLELAYOUTID() As Decimal
            Get
                ' Raw foreign-key value; TABLELAYOUTRow below resolves the same link through the
                ' named relation.
                Return CType(Me(Me.tableTABLEFIELD.TABLELAYOUTIDColumn), Decimal)
            End Get
            Set
                Me(Me.tableTABLEFIELD.TABLELAYOUTIDColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Property PROPID() As Decimal
            Get
                ' Same null handling as _ALIAS: check IsPROPIDNull before reading.
                Try
                    Return CType(Me(Me.tableTABLEFIELD.PROPIDColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(AppStrings.PropIdNullMessage(), e)
                End Try
            End Get
            Set
                Me(Me.tableTABLEFIELD.PROPIDColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Property FORMAT() As String
            Get
                ' Throws StrongTypingException when null; AddFieldLike checks IsFORMATNull before
                ' copying.
                Try
                    Return CType(Me(Me.tableTABLEFIELD.FORMATColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(AppStrings.FormatNullMessage(), e)
                End Try
            End Get
            Set
                Me(Me.tableTABLEFIELD.FORMATColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Property DATATYPE() As Integer
            Get
                ' Stored as an Integer; TypeOfData exposes it as TBGlobals.DataTypes.
                Return CType(Me(Me.tableTABLEFIELD.DATATYPEColumn), Integer)
            End Get
            Set
                Me(Me.tableTABLEFIELD.DATATYPEColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Property LENGTH() As Integer
            Get
                Return CType(Me(Me.tableTABLEFIELD.LENGTHColumn), Integer)
            End Get
            Set
                Me(Me.tableTABLEFIELD.LENGTHColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Property DECIMALLENGTH() As Integer
            Get
                ' Throws StrongTypingException when null, which also affects DefaultFormatString.
                Try
                    Return CType(Me(Me.tableTABLEFIELD.DECIMALLENGTHColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(AppStrings.DecimalLengthNullMessage(), e)
                End Try
            End Get
            Set
                Me(Me.tableTABLEFIELD.DECIMALLENGTHColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Property REQUIRED() As Boolean
            Get
                Return CType(Me(Me.tableTABLEFIELD.REQUIREDColumn), Boolean)
            End Get
            Set
                Me(Me.tableTABLEFIELD.REQUIREDColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Property TABLEPROPERTIESRow() As TABLEPROPERTIESRow
            Get
                ' Looks up the parent relation by the name AppStrings gives and returns Nothing
                ' when the field has no properties row.
                Return CType(Me.GetParentRow(Me.Table.ParentRelations(AppStrings.PropertiesFieldRelation())), TABLEPROPERTIESRow)
            End Get
            Set
                ' Assigning Nothing detaches the field from its properties row.
                Me.SetParentRow(value, Me.Table.ParentRelations(AppStrings.PropertiesFieldRelation()))
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Property TABLELAYOUTRow() As TABLELAYOUTRow
            Get
                ' The layout parent; ResetSchema and AddFieldLike depend on this link.
                Return CType(Me.GetParentRow(Me.Table.ParentRelations(AppStrings.LayoutFieldRelation())), TABLELAYOUTRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations(AppStrings.LayoutFieldRelation()))
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Function Is_ALIASNull() As Boolean
            Return Me.IsNull(Me.tableTABLEFIELD.ALIASColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Sub Set_ALIASNull()
            ' Writing DBNull makes Is_ALIASNull return True, so AliasName falls back to NAME.
            Me(Me.tableTABLEFIELD.ALIASColumn) = System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Function IsPROPIDNull() As Boolean
            Return Me.IsNull(Me.tableTABLEFIELD.PROPIDColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Sub SetPROPIDNull()
            Me(Me.tableTABLEFIELD.PROPIDColumn) = System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Function IsFORMATNull() As Boolean
            Return Me.IsNull(Me.tableTABLEFIELD.FORMATColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Sub SetFORMATNull()
            Me(Me.tableTABLEFIELD.FORMATColumn) = System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Function IsDECIMALLENGTHNull() As Boolean
            Return Me.IsNull(Me.tableTABLEFIELD.DECIMALLENGTHColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Sub SetDECIMALLENGTHNull()
            Me(Me.tableTABLEFIELD.DECIMALLENGTHColumn) = System.Convert.DBNull
        End Sub

        Public Sub ResetSchema()
            ' Clears the parent layout's Schema. This needs a layout parent, because
            ' Me.TABLELAYOUTRow is dereferenced without a check.
            Me.TABLELAYOUTRow.Schema = Nothing
        End Sub

        ''' <summary>
        ''' Picks the display name in order: an alias override if one exists, otherwise NAME when
        ''' _ALIAS is null or blank, otherwise _ALIAS. The override and the alias both get the same
        ''' AppStrings text substitution. An alias of "   " counts as blank, so NAME is returned
        ''' unchanged.
        ''' </summary>
        Public Function AliasName() As String
            If HasAliasOverride() Then
                Return AliasOverride.Replace(AppStrings.AliasOldText(), AppStrings.AliasNewText())
            ElseIf Me.Is_ALIASNull OrElse String.IsNullOrWhiteSpace(Me._ALIAS) Then
                Return Me.NAME
            Else
                Return Me._ALIAS.Replace(AppStrings.AliasOldText(), AppStrings.AliasNewText())
            End If
        End Function

        ''' <summary>
        ''' Reads DATATYPE as the TBGlobals.DataTypes enum; setting it also re-types the stored
        ''' default.
        ''' </summary>
        Public Property TypeOfData As TBGlobals.DataTypes
            Get
                Return Me.DATATYPE
            End Get
            Set
                Dim DefaultSave As Object
                Dim ListSave As Object
                ' The default and list values are read before DATATYPE changes and written back
                ' afterwards. This routes the default back through the [Default] setter, which
                ' converts it to the new type.
                DefaultSave = [Default]
                ListSave = ListValues
                Me.DATATYPE = Value
                [Default] = DefaultSave
                ListValues = ListSave
                ' Clears the layout schema after the type and restored values are in place.
                Me.ResetSchema()
            End Set
        End Property

        ''' <summary>
        ''' Another name for the TABLEPROPERTIESRow parent link; it is Nothing until MakeProperties
        ''' or a copy creates one.
        ''' </summary>
        Public Shadows Property Properties() As TABLEPROPERTIESRow
            Get
                Return Me.TABLEPROPERTIESRow
            End Get
            Set(ByVal value As TABLEPROPERTIESRow)
                Me.TABLEPROPERTIESRow = value
            End Set
        End Property

        Public Function DefaultFormatString() As String
            ' Passes the type, LENGTH and DECIMALLENGTH to TBGlobals.DefaultFormat. DECIMALLENGTH
            ' must not be null, or its getter throws.
            Return TBGlobals.DefaultFormat(TypeOfData, LENGTH, DECIMALLENGTH)
        End Function

        ''' <summary>
        ''' Builds a separate UserTables holding just this field's data, plus its properties data
        ''' when it has any.
        ''' </summary>
        Public Function LayoutInfo() As UserTables
            Dim Info As UserTables
            Dim SiteInfo As SiteInfo
            Info = CType(Me.Table.DataSet, UserTables)
            SiteInfo = New SiteInfo
            ' The new SiteInfo receives only this DataSet's site row, and the new UserTables is
            ' built on it.
            SiteInfo.Merge({Info.TBSite.SiteRow})

            LayoutInfo = New UserTables(SiteInfo)

            ' Constraints are off so this single field row can be merged without the layout and
            ' other rows it relates to.
            LayoutInfo.EnforceConstraints = False
            ' The function result is assigned through the function name, so LayoutInfo itself is
            ' what is returned.
            LayoutInfo.Merge({Me})
            If Me.Properties IsNot Nothing Then
                ' Merges the whole DataSet that holds the properties' PropInfo table, not only the
                ' field's rows.
                LayoutInfo.Merge(Me.Properties.PropInfo.Table.DataSet)
            End If
        End Function

        ''' <summary>
        ''' The default is the value at position (0, 0) of the properties row. Reading it returns
        ''' Nothing when there is no properties row or no value there.
        ''' </summary>
        Public Property [Default] As Object
            Get
                If Properties IsNot Nothing Then
                    Dim vProp As TABLEVALUERow = Properties.Value(0, 0)
                    If vProp IsNot Nothing Then
                        Return vProp.Value
                    End If
                End If
                Return Nothing
            End Get
            Set(ByVal value As Object)
                Dim DefaultProp As TABLEVALUERow
                If Properties Is Nothing Then
                    ' Setting the default, even to Nothing, creates a properties row when one is
                    ' missing.
                    MakeProperties()
                End If
                DefaultProp = Properties.Value(0, 0)
                ' Nothing removes an existing default row and leaves things as they are when there
                ' is none.
                If value Is Nothing Then
                    If DefaultProp IsNot Nothing Then
                        DefaultProp.Delete()
                    End If
                Else
                    ' Converts the value to the field's type. When a conversion fails, it falls
                    ' back to a zero value: 0D, 0, Date.MinValue, a zero TimeSpan or False. A type
                    ' without a Case here is stored unchanged.
                    Select Case TypeOfData
                        Case TBGlobals.DataTypes.Decimal
                            Try
                                If Not TypeOf value Is Decimal Then
                                    value = CDec(value)
                                End If
                            Catch ex As Exception
                                ' For a Decimal field, "abc" fails CDec and is stored as 0D.
                                value = 0D
                            End Try
                        Case TBGlobals.DataTypes.Integer
                            Try
                                If Not TypeOf value Is Integer Then
                                    value = CInt(value)
                                End If
                            Catch ex As Exception
                                value = 0
                            End Try
                        Case TBGlobals.DataTypes.String
                            If Not TypeOf value Is String Then
                                ' A String field stores value.ToString, so the Integer 12 becomes
                                ' "12".
                                value = value.ToString
                            End If
                        Case TBGlobals.DataTypes.Date
                            Try
                                If Not TypeOf value Is Date Then
                                    value = CDate(value)
                                End If
                            Catch ex As Exception
                                value = Date.MinValue
                            End Try
                        Case TBGlobals.DataTypes.TimeSpan
                            Try
                                If TypeOf value Is Decimal Then
                                    ' Numbers are formatted as text and then parsed by
                                    ' TimeSpan.Parse. The Integer 5 becomes "5", which parses as
                                    ' five days.
                                    value = TimeSpan.Parse(CDec(value).ToString)
                                ElseIf TypeOf value Is Integer Then
                                    value = TimeSpan.Parse(CInt(value).ToString)
                                ElseIf TypeOf value Is String Then
                                    value = TimeSpan.Parse(CStr(value))
                                ElseIf Not TypeOf value Is TimeSpan Then
                                    ' Any other non-TimeSpan value falls through to the zero
                                    ' TimeSpan in the Catch.
                                    Throw New Exception
                                End If
                            Catch ex As Exception
                                value = New TimeSpan(0L)
                            End Try
                        Case TBGlobals.DataTypes.Boolean
                            Try
                                If Not TypeOf value Is Boolean Then
                                    value = CBool(value)
                                End If
                            Catch ex As Exception
                                value = False
                            End Try
                    End Select
                    ' Adds the value at position (0, 0) when there is none yet; otherwise it
                    ' overwrites the existing row's Value.
                    If DefaultProp Is Nothing Then
                        Properties.AddValue(0, 0, value)
                    Else
                        DefaultProp.Value = value
                    End If
                End If
                ' Runs on every assignment, including the Nothing case, so the layout schema is
                ' always cleared.
                Me.ResetSchema()
            End Set
        End Property

        Public Function HasListValues() As Boolean
            ' True when ListValues returns anything other than Nothing.
            Return ListValues IsNot Nothing
        End Function
    End Class
    
End Class
