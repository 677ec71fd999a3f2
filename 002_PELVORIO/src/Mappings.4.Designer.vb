Option Strict Off
Option Explicit On

Partial Public Class Mappings
    Inherits Global.System.Data.DataSet

    Partial Public Class MAPPINGGROUPDataTable
        Inherits Global.System.Data.TypedTableBase(Of MAPPINGGROUPRow)

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Event MAPPINGGROUPRowChanging As MAPPINGGROUPRowChangeEventHandler

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Event MAPPINGGROUPRowChanged As MAPPINGGROUPRowChangeEventHandler

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Event MAPPINGGROUPRowDeleting As MAPPINGGROUPRowChangeEventHandler

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Event MAPPINGGROUPRowDeleted As MAPPINGGROUPRowChangeEventHandler

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(MAPPINGGROUPRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.MAPPINGGROUPRowChangedEvent) Is Nothing) Then
                RaiseEvent MAPPINGGROUPRowChanged(Me, New MAPPINGGROUPRowChangeEvent(CType(e.Row, MAPPINGGROUPRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.MAPPINGGROUPRowChangingEvent) Is Nothing) Then
                RaiseEvent MAPPINGGROUPRowChanging(Me, New MAPPINGGROUPRowChangeEvent(CType(e.Row, MAPPINGGROUPRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.MAPPINGGROUPRowDeletedEvent) Is Nothing) Then
                RaiseEvent MAPPINGGROUPRowDeleted(Me, New MAPPINGGROUPRowChangeEvent(CType(e.Row, MAPPINGGROUPRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.MAPPINGGROUPRowDeletingEvent) Is Nothing) Then
                RaiseEvent MAPPINGGROUPRowDeleting(Me, New MAPPINGGROUPRowChangeEvent(CType(e.Row, MAPPINGGROUPRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Sub RemoveMAPPINGGROUPRow(ByVal row As MAPPINGGROUPRow)
            Me.Rows.Remove(row)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As Mappings = New Mappings()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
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
            attribute2.FixedValue = "MAPPINGGROUPDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Try
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current, Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0

                            Do While ((s1.Position <> s1.Length) _
                                        AndAlso (s1.ReadByte = s2.ReadByte))


                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If

                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close()
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close()
                    End If
                End Try
            End If
            xs.Add(dsSchema)
            Return type
        End Function

        Private Sub MAPPINGGROUPDataTable_IDMaint(sender As Object, e As MAPPINGGROUPRowChangeEvent)
            'Only allow Add new Table Layout if ID = 0
            If e.Row.Table.Columns(TBGlobals.DBTable.ColumnNames.ID) Is IDColumn AndAlso
                e.Row.RowState <> DataRowState.Deleted AndAlso
                e.Action = DataRowAction.Add AndAlso
                e.Row.ID = 0 Then
                IDColumn.ReadOnly = False
                'changed to use base value for IDStart in ClassConstructor keeps changing with rollback...
                TBGlobals.SetID(CType(DataSet, Mappings).TBSite.SiteRow(), e.Row, CType(DataSet, Mappings).TBSite(TBGlobals.TableIDs.idMAPPINGGROUP))
                IDColumn.ReadOnly = True
            End If
        End Sub

        Private Sub MAPPINGGROUPDataTable_MAPPINGGROUPRowDeleting(sender As Object, e As MAPPINGGROUPRowChangeEvent)
            Dim BOMapping As Mappings = CType(Me.DataSet, Mappings)

            Dim MapProp As MAPPROPERTIESRow = e.Row.MAPPROPERTIESRow
            If Not MapProp Is Nothing AndAlso MapProp.GetMAPPINGGROUPRows.Length <= 1 Then
                MapProp.Delete()
            End If

            TBGlobals.RemoveAddLikeObject(e.Row.SITEID, e.Row.ID, e.Row)
        End Sub

        Friend Sub EnableEventHandlers()
            AddHandler MAPPINGGROUPRowDeleting, AddressOf MAPPINGGROUPDataTable_MAPPINGGROUPRowDeleting
        End Sub
        Friend Sub DisableEventHandlers()
            RemoveHandler MAPPINGGROUPRowDeleting, AddressOf MAPPINGGROUPDataTable_MAPPINGGROUPRowDeleting
        End Sub

        Friend Sub EnableIDMaint()
            AddHandler MAPPINGGROUPRowChanged, AddressOf MAPPINGGROUPDataTable_IDMaint
        End Sub
        Friend Sub DisableIDMaint()
            RemoveHandler MAPPINGGROUPRowChanged, AddressOf MAPPINGGROUPDataTable_IDMaint
        End Sub
    End Class

    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class MAPFROMRow
        Inherits Global.System.Data.DataRow
        Implements IComparable

        Private tableMAPFROM As MAPFROMDataTable

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableMAPFROM = CType(Me.Table, MAPFROMDataTable)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Property SITEID As Integer
            Get
                Return CType(Me(Me.tableMAPFROM.SITEIDColumn), Integer)
            End Get
            Set(value As Integer)
                Me(Me.tableMAPFROM.SITEIDColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Property ID As Decimal
            Get
                Return CType(Me(Me.tableMAPFROM.IDColumn), Decimal)
            End Get
            Set(value As Decimal)
                Me(Me.tableMAPFROM.IDColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Property MAPFROMSETID As Decimal
            Get
                Return CType(Me(Me.tableMAPFROM.MAPFROMSETIDColumn), Decimal)
            End Get
            Set(value As Decimal)
                Me(Me.tableMAPFROM.MAPFROMSETIDColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Property SEQUENCE As Integer
            Get
                Return CType(Me(Me.tableMAPFROM.SEQUENCEColumn), Integer)
            End Get
            Set(value As Integer)
                Me(Me.tableMAPFROM.SEQUENCEColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Property PROPID As Decimal
            Get
                Try
                    Return CType(Me(Me.tableMAPFROM.PROPIDColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("", e)
                End Try
            End Get
            Set(value As Decimal)
                Me(Me.tableMAPFROM.PROPIDColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Property MAPPROPERTIESRow As MAPPROPERTIESRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("FK_MF_IDIPROP")), MAPPROPERTIESRow)
            End Get
            Set(value As MAPPROPERTIESRow)
                Me.SetParentRow(value, Me.Table.ParentRelations("FK_MF_IDIPROP"))
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Property MAPFROMSETRow As MAPFROMSETRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("FK_MF_IDIMAPFROMSET")), MAPFROMSETRow)
            End Get
            Set(value As MAPFROMSETRow)
                Me.SetParentRow(value, Me.Table.ParentRelations("FK_MF_IDIMAPFROMSET"))
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Function IsPROPIDNull() As Boolean
            Return Me.IsNull(Me.tableMAPFROM.PROPIDColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Sub SetPROPIDNull()
            Me(Me.tableMAPFROM.PROPIDColumn) = Global.System.Convert.DBNull
        End Sub


        Const PROPERTY_INDEX As Integer = 0
        Const OFFSET_ORDER As Integer = 0
        Const LENGTH_ORDER As Integer = 1
        Const LOOKUP_ORDER As Integer = 2
        Const MAPFROM_ORDER As Integer = 3
        Const MODIFIER_ORDER As Integer = 4
        Const TRIM_ORDER As Integer = 5
        Const FORMAT_ORDER As Integer = 6
        Const TRANSLATE_ORDER As Integer = 7
        Const REPLACE_ORDER As Integer = 8
        Const TRANSLATE_DEFAULT_ORDER As Integer = 12

        Public Property Properties(Optional ByVal Create As Boolean = False) As MAPPROPERTIESRow
            Get
                If IsPROPIDNull OrElse MAPPROPERTIESRow Is Nothing Then

                    If Create Then
                        MakeProperties()
                    End If

                End If

                Return MAPPROPERTIESRow
            End Get
            Set(value As MAPPROPERTIESRow)
                MAPPROPERTIESRow = value
            End Set
        End Property

        Public Property Modifier() As String
            Get
                If Properties IsNot Nothing Then
                    Dim Val As MAPVALUERow = Properties.Value(PROPERTY_INDEX, MODIFIER_ORDER) 'Modifier
                    If Val IsNot Nothing Then Return Val.TextObject
                End If
                Return ""
            End Get
            Set(value As String)
                If Properties Is Nothing Then MakeProperties()
                Dim Val As MAPVALUERow = Properties.Value(PROPERTY_INDEX, MODIFIER_ORDER) 'Modifier

                If Val Is Nothing Then
                    Properties.AddTextValue(PROPERTY_INDEX, MODIFIER_ORDER, value, False) 'Modifier
                Else
                    Val.TextObject = value
                End If
            End Set
        End Property

        Public Property Offset As Integer
            Get
                If Properties IsNot Nothing Then
                    Dim Val As MAPVALUERow = Properties.Value(PROPERTY_INDEX, OFFSET_ORDER) 'Offset
                    If Val IsNot Nothing Then Return CInt(Val.NumberObject)
                End If
                Return 0
            End Get
            Set(value As Integer)
                If Properties Is Nothing Then MakeProperties()
                Dim Val As MAPVALUERow = Properties.Value(PROPERTY_INDEX, OFFSET_ORDER) 'Offset

                If Val Is Nothing Then
                    Properties.AddNumberValue(PROPERTY_INDEX, OFFSET_ORDER, value) 'Offset
                Else
                    Val.NumberObject = value
                End If
            End Set
        End Property

        Public Property Length As Integer
            Get
                If Properties IsNot Nothing Then
                    Dim Val As MAPVALUERow = Properties.Value(PROPERTY_INDEX, LENGTH_ORDER) 'Length
                    If Val IsNot Nothing Then Return CInt(Val.NumberObject)
                End If
                Return 0
            End Get
            Set(value As Integer)
                If Properties Is Nothing Then MakeProperties()
                Dim Val As MAPVALUERow = Properties.Value(PROPERTY_INDEX, LENGTH_ORDER) 'Length

                If Val Is Nothing Then
                    Properties.AddNumberValue(PROPERTY_INDEX, LENGTH_ORDER, value) 'LENGTH
                Else
                    Val.NumberObject = value
                End If
            End Set
        End Property

        Public Property Trim As Boolean
            Get
                If Properties IsNot Nothing Then
                    Dim Val As MAPVALUERow = Properties.Value(PROPERTY_INDEX, TRIM_ORDER) 'Trim()
                    If Val IsNot Nothing Then Return CBool(Val.NumberObject)
                End If
                Return False
            End Get
            Set(value As Boolean)
                If Properties Is Nothing Then MakeProperties()
                Dim Val As MAPVALUERow = Properties.Value(PROPERTY_INDEX, TRIM_ORDER) 'Trim()

                If Val Is Nothing Then
                    Properties.AddNumberValue(PROPERTY_INDEX, TRIM_ORDER, value) 'Trim()
                Else
                    Val.NumberObject = value
                End If
            End Set
        End Property

        Public Property Format As MAPFROMFormats
            Get
                If Properties IsNot Nothing Then
                    Dim Val As MAPVALUERow = Properties.Value(PROPERTY_INDEX, FORMAT_ORDER) 'FORMAT()
                    If Val IsNot Nothing Then Return CInt(Val.NumberObject)
                End If
                Return MAPFROMFormats.LJ
            End Get
            Set(value As MAPFROMFormats)
                If Properties Is Nothing Then MakeProperties()
                Dim Val As MAPVALUERow = Properties.Value(PROPERTY_INDEX, FORMAT_ORDER) 'FORMAT()

                If Val Is Nothing Then
                    Properties.AddNumberValue(PROPERTY_INDEX, FORMAT_ORDER, CInt(value)) 'FORMAT()
                Else
                    Val.NumberObject = CInt(value)
                End If
            End Set
        End Property


        Public ReadOnly Property FromType As TBGlobals.MapFromTypes
            Get
                If Properties IsNot Nothing Then
                    Dim Val As MAPVALUERow = Properties.Value(PROPERTY_INDEX, MAPFROM_ORDER)
                    If Val IsNot Nothing AndAlso (Val.TextType = TBGlobals.ValueTypes.vtString Or
                        Val.NumType = TBGlobals.ValueTypes.vtField Or
                        Val.NumType = TBGlobals.ValueTypes.vtTableField) Then

                        If ((Val.NumType And TBGlobals.ValueTypes.vtField) = TBGlobals.ValueTypes.vtField) OrElse
                            ((Val.NumType And TBGlobals.ValueTypes.vtTableField) = TBGlobals.ValueTypes.vtTableField) Then
                            Return TBGlobals.MapFromTypes.FromField
                        Else
                            Return TBGlobals.MapFromTypes.FromConstant
                        End If
                    End If
                End If
                Return TBGlobals.MapFromTypes.FromNothing

            End Get
        End Property

        Public ReadOnly Property IsFromAnyField As Boolean
            Get
                Return (FromType = TBGlobals.MapFromTypes.FromField)
            End Get
        End Property
        Public ReadOnly Property IsFromDLField As Boolean
            Get
                Return (FromType = TBGlobals.MapFromTypes.FromField) AndAlso (TypeOf MapFrom Is Layout.FIELDRow)
            End Get
        End Property
        Public ReadOnly Property IsFromTblField As Boolean
            Get
                Return (FromType = TBGlobals.MapFromTypes.FromField) AndAlso (TypeOf MapFrom Is UserTables.TABLEFIELDRow)
            End Get
        End Property
        Public ReadOnly Property IsFromConstant As Boolean
            Get
                Return (FromType = TBGlobals.MapFromTypes.FromConstant)
            End Get
        End Property

        Public ReadOnly Property IsFromSystemField As Boolean
            Get
                If IsFromConstant Then
                    Return MapFrom.ToString.StartsWith("") AndAlso MapFrom.ToString.EndsWith("")
                End If
                Return False
            End Get
        End Property

        Public ReadOnly Property FromSystemFieldTypeOfData As TBGlobals.DataTypes
            Get
                If IsFromSystemField Then
                    Select Case MapFrom.ToString
                        Case "",
                             "",
                             "",
                             "",
                             "",
                             "",
                             "",
                             ""
                            Return TBGlobals.DataTypes.Date
                    End Select
                End If
                Return TBGlobals.DataTypes.String
            End Get
        End Property

        Public ReadOnly Property IsFromNothing As Boolean
            Get
                Return (FromType = TBGlobals.MapFromTypes.FromNothing)
            End Get
        End Property

        Public Property MapFrom As Object
            Get
                If Properties IsNot Nothing Then
                    Dim Val As MAPVALUERow = Properties.Value(PROPERTY_INDEX, MAPFROM_ORDER)
                    If Val IsNot Nothing Then Return Val.Value
                End If
                Return Nothing
            End Get
            Set(value As Object)
                If Properties Is Nothing Then MakeProperties()
                Dim Val As MAPVALUERow = Properties.Value(PROPERTY_INDEX, MAPFROM_ORDER)

                If Val Is Nothing Then
                    Val = Properties.AddValue(PROPERTY_INDEX, MAPFROM_ORDER, value)
                    Exit Property
                Else
                    Val.SetVALUENUMBERNull()
                    Val.SetVALUETEXTNull()
                    Val.Value = value
                End If

                If TypeOf value Is String Then
                    'we went from field to constant
                    RemoveTranslationsTable()
                    RemoveReplacementsTable()
                End If
            End Set
        End Property

        Public Sub RemoveTranslationsTable()

            'remove translations
            Dim TblLayout As UserTables.TABLELAYOUTRow = Nothing
            If Properties IsNot Nothing Then
                Dim Val As MAPVALUERow = Properties.Value(PROPERTY_INDEX, TRANSLATE_ORDER)
                If Val IsNot Nothing Then
                    TblLayout = CType(Val.NumberObject, UserTables.TABLELAYOUTRow)
                    Val.NumberObject = Nothing
                    If TblLayout IsNot Nothing Then TblLayout.Delete()
                End If
            End If
        End Sub

        Public Function HasTranslations() As Boolean
            If IsFromConstant AndAlso Not IsFromSystemField Then
                RemoveTranslationsTable()
                Return False
            End If

            If Properties Is Nothing Then Return False
            Dim Val As MAPVALUERow = Properties.Value(PROPERTY_INDEX, TRANSLATE_ORDER)
            If Val Is Nothing OrElse Val.NumberObject Is Nothing Then
                Return False
            Else
                Return True
            End If
        End Function

        Public Property Translations As UserTables.TABLELAYOUTRow
            Get
                'remove translations
                Dim TblLayout As UserTables.TABLELAYOUTRow = Nothing
                If IsFromConstant AndAlso Not IsFromSystemField Then
                    RemoveTranslationsTable()
                Else
                    If Properties IsNot Nothing Then
                        Dim Val As MAPVALUERow = Properties.Value(PROPERTY_INDEX, TRANSLATE_ORDER)
                        If Val IsNot Nothing Then
                            TblLayout = CType(Val.NumberObject, UserTables.TABLELAYOUTRow)
                        End If
                    End If
                End If
                Return TblLayout
            End Get
            Set(value As UserTables.TABLELAYOUTRow)
                Dim TblLayout As UserTables.TABLELAYOUTRow = Nothing
                Dim Val As MAPVALUERow = Nothing
                If Properties IsNot Nothing Then
                    Val = Properties.Value(PROPERTY_INDEX, TRANSLATE_ORDER)

                    If Val IsNot Nothing Then
                        TblLayout = CType(Val.NumberObject, UserTables.TABLELAYOUTRow)
                    End If
                End If

                'remove translations
                If TblLayout IsNot Nothing Then RemoveTranslationsTable()

                If value IsNot Nothing Then
                    Dim [Set] As New DataSet
                    value.GetData([Set])
                    If [Set] IsNot Nothing AndAlso [Set].Tables(0).Rows.Count > 0 Then
                        TblLayout = MakeTransTable()
                        [Set].Tables(0).TableName = TblLayout.NAME
                        TblLayout.PutData([Set])
                    End If
                End If
            End Set
        End Property

        Public Function MakeTransTable() As UserTables.TABLELAYOUTRow
            'maketranstable
            Dim TransTblLayout As UserTables.TABLELAYOUTRow = CType(Me.Table.DataSet, Mappings).TBUserTables.TABLELAYOUT.AddTableLayout(SITEID, String.Format("", ID), 16, Nothing, Decimal.Zero)

            Dim FromDT As TBGlobals.DataTypes = TBGlobals.DataTypes.None
            Dim FromDL As Integer = 0
            Dim FromDS As Integer = 0
            If IsFromDLField Then
                Dim MF As Layout.FIELDRow = CType(MapFrom, Layout.FIELDRow)
                FromDT = CType(MF.DATATYPE, TBGlobals.DataTypes)
                FromDL = MF.Length
                FromDS = MF.Decimals
            ElseIf IsFromTblField Then
                Dim MF As UserTables.TABLEFIELDRow = CType(MapFrom, UserTables.TABLEFIELDRow)
                FromDT = CType(MF.DATATYPE, TBGlobals.DataTypes)
                FromDL = MF.LENGTH
                FromDS = MF.DECIMALLENGTH
            ElseIf IsFromSystemField Then
                FromDT = TBGlobals.DataTypes.Date
                FromDL = 250
                FromDS = 0
            Else
                Throw New Exception("")
            End If
            TransTblLayout.AddField("", "", Nothing, "", FromDT, FromDL, FromDS, True, 0)
            TransTblLayout.AddField("", "", Nothing, "", TBGlobals.DataTypes.String, Math.Max(FromDL, 250), 0, False, 0)

            TransTblLayout.CaseSensitive = True

            TransTblLayout.GenerateCode()

            'record the lookup table
            If Properties Is Nothing Then MakeProperties()
            Dim TransVal As MAPVALUERow = Properties.Value(PROPERTY_INDEX, TRANSLATE_ORDER)
            If TransVal Is Nothing Then
                Properties.AddNumberValue(PROPERTY_INDEX, TRANSLATE_ORDER, TransTblLayout)
            Else
                TransVal.NumberObject = TransTblLayout
            End If

            Return TransTblLayout
        End Function

        Public Property TranslationDefaultType As MAPFROMTRANSDefaults
            Get
                If Properties IsNot Nothing Then
                    Dim Val As MAPVALUERow = Properties.Value(PROPERTY_INDEX, TRANSLATE_DEFAULT_ORDER)
                    If Val IsNot Nothing Then Return CInt(Val.NumberObject)
                End If
                Return MAPFROMTRANSDefaults.Input
            End Get
            Set(value As MAPFROMTRANSDefaults)
                If Properties Is Nothing Then MakeProperties()
                Dim Val As MAPVALUERow = Properties.Value(PROPERTY_INDEX, TRANSLATE_DEFAULT_ORDER) 'Translation default
                If Val IsNot Nothing Then
                    Val.NumberObject = CInt(value)
                Else
                    Properties.AddNumberValue(PROPERTY_INDEX, TRANSLATE_DEFAULT_ORDER, CInt(value)) 'Translation default
                End If
            End Set
        End Property

        Public Property TranslationDefault As String
            Get
                If Properties IsNot Nothing Then
                    Dim Val As MAPVALUERow = Properties.Value(PROPERTY_INDEX, TRANSLATE_DEFAULT_ORDER)
                    If Val IsNot Nothing AndAlso
                        TranslationDefaultType = MAPFROMTRANSDefaults.Constant Then Return Val.TextObject
                End If
                Return ""
            End Get
            Set(value As String)
                If Properties Is Nothing Then MakeProperties()
                Dim Val As MAPVALUERow = Properties.Value(PROPERTY_INDEX, TRANSLATE_DEFAULT_ORDER) 'Translation default

                If Val IsNot Nothing Then
                    Val.TextObject = value
                Else
                    Properties.AddTextValue(PROPERTY_INDEX, TRANSLATE_DEFAULT_ORDER, value, False) 'Translation default
                End If
            End Set
        End Property

        Public Sub RemoveReplacementsTable()
            'remove replacements

            Dim ReplLayout As UserTables.TABLELAYOUTRow = Nothing
            If Properties IsNot Nothing Then
                Dim Val As MAPVALUERow = Properties.Value(PROPERTY_INDEX, REPLACE_ORDER)
                If Val IsNot Nothing Then
                    ReplLayout = CType(Val.NumberObject, UserTables.TABLELAYOUTRow)
                    Val.NumberObject = Nothing
                    If ReplLayout IsNot Nothing Then ReplLayout.Delete()
                End If
            End If
        End Sub
        Public Function HasReplacements() As Boolean
            If IsFromConstant AndAlso Not IsFromSystemField Then
                RemoveReplacementsTable()
                Return False
            End If

            If Properties Is Nothing Then Return False
            Dim Val As MAPVALUERow = Properties.Value(PROPERTY_INDEX, REPLACE_ORDER)
            If Val Is Nothing OrElse Val.NumberObject Is Nothing Then
                Return False
            Else
                Return True
            End If
        End Function
    End Class

End Class
