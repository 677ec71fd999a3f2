Option Strict Off
Option Explicit On

Partial Public Class Layout
    Inherits Global.System.Data.DataSet

    Partial Public Class FIELDRow
        Inherits Global.System.Data.DataRow

        Private Const SEQRESET_ORDER As Integer = 12
        Private Const EXTNAME_ORDER As Integer = 13
        Private Const TOOLTIP_ORDER As Integer = 45

        ''' <summary>
        ''' A field that when it changes value resets internal incremental numbers.
        ''' </summary>
        Property SequenceResetOn() As FIELDRow
            Get
                If HasSequence Then
                    Dim val As VALUERow = Properties.Value(0, FIELDRow.SEQRESET_ORDER)
                    If val IsNot Nothing Then Return CType(val.Value, FIELDRow)
                End If
                Return Nothing
            End Get
            Set(value As FIELDRow)
                If Properties Is Nothing Then MakeProperties()
                HasSequence = True
                Dim val As VALUERow = Properties.Value(0, FIELDRow.SEQRESET_ORDER)
                If value Is Nothing Then
                    If val IsNot Nothing Then val.Delete()
                Else
                    If val Is Nothing Then
                        Properties.AddValue(0, FIELDRow.SEQRESET_ORDER, value)
                    Else
                        val.Value = value
                    End If
                End If
                ResetSchema()
            End Set
        End Property

        Property Length() As Integer
            Get
                If Properties IsNot Nothing Then
                    Dim val As VALUERow = Properties.Value(0, 2)
                    If val IsNot Nothing Then Return CInt(val.NumberObject)
                End If
                Return Nothing
            End Get

            Set(value As Integer)
                If Properties Is Nothing Then MakeProperties()
                Dim val As VALUERow = Properties.Value(0, 2)
                If val Is Nothing Then
                    Properties.AddNumberValue(0, 2, value)
                Else
                    val.NumberObject = value
                End If
                ResetSchema()
            End Set

        End Property

        Property Decimals() As Integer
            Get
                If Properties IsNot Nothing Then
                    Dim val As VALUERow = Properties.Value(0, 3)
                    If val IsNot Nothing Then Return CInt(val.NumberObject)
                End If
                Return Nothing
            End Get

            Set(value As Integer)
                If Properties Is Nothing Then MakeProperties()
                Dim val As VALUERow = Properties.Value(0, 3)
                If val Is Nothing Then
                    Properties.AddNumberValue(0, 3, value)
                Else
                    val.NumberObject = value
                End If
                ResetSchema()
            End Set
        End Property

        Property Required() As Boolean
            Get
                If Properties IsNot Nothing Then
                    Dim val As VALUERow = Properties.Value(0, 4)
                    If val IsNot Nothing Then Return CBool(val.NumberObject)
                End If
                Return Nothing
            End Get
            Set(value As Boolean)
                If Properties Is Nothing Then MakeProperties()
                Dim val As VALUERow = Properties.Value(0, 4)
                If val Is Nothing Then
                    Properties.AddNumberValue(0, 4, value)
                Else
                    val.NumberObject = value
                End If
                ResetSchema()
            End Set
        End Property

        Property WriteIt() As Boolean
            Get
                If Properties IsNot Nothing Then
                    Dim val As VALUERow = Properties.Value(0, 5)
                    If val IsNot Nothing Then Return CBool(val.NumberObject)
                End If
                Return Nothing
            End Get
            Set(value As Boolean)
                If Properties Is Nothing Then MakeProperties()
                Dim val As VALUERow = Properties.Value(0, 5)
                If val Is Nothing Then
                    Properties.AddNumberValue(0, 5, value)
                Else
                    val.NumberObject = value
                End If
                ResetSchema()
            End Set
        End Property

        Property BreakType() As TBGlobals.BreakTypes
            Get
                If Properties IsNot Nothing Then
                    Dim val As VALUERow = Properties.Value(0, 6)
                    If val IsNot Nothing Then Return CType(val.NumberObject, TBGlobals.BreakTypes)
                End If
                Return TBGlobals.BreakTypes.RecordBreak
            End Get

            Set(value As TBGlobals.BreakTypes)
                If Properties Is Nothing Then MakeProperties()
                Dim val As VALUERow = Properties.Value(0, 6)
                If val Is Nothing Then
                    Properties.AddNumberValue(0, 6, value)
                Else
                    val.NumberObject = value
                End If
                ResetSchema()
            End Set
        End Property

        Property Expression() As String
            Get
                If Properties IsNot Nothing Then
                    Dim val As VALUERow = Properties.Value(0, 7)
                    If val IsNot Nothing AndAlso Not String.IsNullOrEmpty(val.TextObject) Then Return val.TextObject
                End If
                Return ha.hy.c
            End Get

            Set(value As String)
                If Properties Is Nothing Then MakeProperties()
                Dim val As VALUERow = Properties.Value(0, 7)
                If val Is Nothing Then
                    Properties.AddTextValue(0, 7, value, False)
                Else
                    val.TextObject = value
                End If
                ResetSchema()
            End Set
        End Property

        Function HasExternalName() As Boolean
            If Properties IsNot Nothing Then
                Dim prop As VALUERow = Properties.Value(0, EXTNAME_ORDER)
                Return prop IsNot Nothing AndAlso Not String.IsNullOrEmpty(prop.TextObject)
            Else
                Return False
            End If
        End Function

        Property ExternalName() As String
            Get
                If Properties IsNot Nothing Then
                    Dim val As VALUERow = Properties.Value(0, EXTNAME_ORDER)
                    If val IsNot Nothing AndAlso Not String.IsNullOrWhiteSpace(val.TextObject) Then Return val.TextObject
                End If
                Return NAME
            End Get
            Set(value As String)
                If Properties Is Nothing Then MakeProperties()
                Dim val As VALUERow = Properties.Value(0, EXTNAME_ORDER)
                If val Is Nothing Then
                    Properties.AddTextValue(0, EXTNAME_ORDER, value, False)
                Else
                    val.TextObject = value
                End If
                ResetSchema()
            End Set
        End Property

        Function HasToolTip() As Boolean
            Return Not String.IsNullOrEmpty(ToolTip)
        End Function

        Property ToolTip() As String
            Get
                If Properties IsNot Nothing Then
                    Dim ToolTipValue As Layout.VALUERow = Properties.Value(0, FIELDRow.TOOLTIP_ORDER)
                    If ToolTipValue IsNot Nothing Then Return ToolTipValue.TextObject
                End If
                Return Nothing
            End Get
            Set(ByVal value As String)
                If Properties Is Nothing Then MakeProperties()
                Dim ToolTipValue As Layout.VALUERow = Properties.Value(0, FIELDRow.TOOLTIP_ORDER)
                If String.IsNullOrEmpty(value) Then
                    If ToolTipValue IsNot Nothing Then
                        ToolTipValue.Delete()
                    End If
                Else
                    If ToolTipValue Is Nothing Then ToolTipValue = Properties.AddTextValue(0, FIELDRow.TOOLTIP_ORDER, ha.hy.c, False)
                    ToolTipValue.TextObject = value
                End If
            End Set
        End Property

        Property FieldAttributeOf() As FIELDRow
            Get
                If Properties IsNot Nothing Then
                    Dim val As VALUERow = Properties.Value(0, 50)
                    If val IsNot Nothing Then Return CType(val.NumberObject, FIELDRow)
                End If
                Return Nothing
            End Get

            Set(value As FIELDRow)
                If Properties Is Nothing Then MakeProperties()
                Dim val As VALUERow = Properties.Value(0, 50)
                If val Is Nothing Then
                    Properties.AddNumberValue(0, 50, value)
                Else
                    val.NumberObject = value
                End If
                ResetSchema()
            End Set
        End Property

        Function HasXmlNamespace() As Boolean
            If Properties IsNot Nothing Then
                Dim prop As Layout.VALUERow = Properties.Value(50, 0)
                Return prop IsNot Nothing
            End If
            Return False
        End Function

        Property XmlNamespace() As String
            Get
                If Properties IsNot Nothing Then
                    Dim prop As Layout.VALUERow = Properties.Value(50, 0)
                    If prop IsNot Nothing Then Return prop.TextObject
                End If
                Return ha.hy.c
            End Get
            Set(value As String)
                If Properties Is Nothing Then MakeProperties()
                Dim ns As Layout.VALUERow = Properties.Value(50, 0)
                If Not String.IsNullOrWhiteSpace(value) Then
                    If ns Is Nothing Then
                        ns = Properties.AddTextValue(50, 0, value, False)
                    End If
                    ns.TextObject = value
                ElseIf ns IsNot Nothing Then
                    ns.Delete()
                End If
                ResetSchema()
            End Set
        End Property

        Function AddProperties(Prop As PROPERTIESRow) As PROPERTIESRow
            With CType(Table.DataSet, Layout)
                Prop.DatasetType = TBGlobals.DatasetTypes.DSLayout
                .PROPERTIES.AddPROPERTIESRow(Prop)
                Return Prop
            End With
        End Function

        Private Function MakeProperties() As PROPERTIESRow
            With CType(Table.DataSet, Layout)
                Dim theProps As PROPERTIESRow
                If Me.PROPERTIESRow Is Nothing Then
                    theProps = .PROPERTIES.NewPROPERTIESRow
                    theProps.SITEID = Me.SITEID
                    theProps.ID = 0
                    theProps.DatasetType = TBGlobals.DatasetTypes.DSLayout
                    theProps.NAME = ha.hy.dz & Me.NAME
                    theProps.VALUESETRow = .VALUESET.AddVALUESETRow(Me.SITEID, 0, 0, ha.hy.EA & Me.NAME)
                    .PROPERTIES.AddPROPERTIESRow(theProps)
                    Me.PROPERTIESRow = theProps
                End If
                Return Properties
            End With
        End Function

        Function MakePropertiesLike(copyProp As PROPERTIESRow) As PROPERTIESRow
            With CType(Table.DataSet, Layout)
                If copyProp Is Nothing Then Return Nothing

                If Me.PROPERTIESRow Is Nothing Then
                    If Me.SITEID = copyProp.SITEID Then
                        Return MakeProperties()
                    Else
                        Dim theProps As PROPERTIESRow = .PROPERTIES.NewPROPERTIESRow
                        theProps.SITEID = Me.SITEID
                        theProps.ID = 0
                        theProps.DatasetType = copyProp.DatasetType
                        theProps.NAME = ha.hy.dz & Me.NAME
                        Dim copyValueSet As VALUESETRow = .VALUESET.NewVALUESETRow
                        copyValueSet.SITEID = Me.SITEID
                        copyValueSet.ID = 0
                        copyValueSet.DSTYPE = copyProp.DSTYPE
                        copyValueSet.NAME = ha.hy.EA & Me.NAME
                        .VALUESET.AddVALUESETRow(copyValueSet)
                        theProps.VALUESETRow = copyValueSet
                        TBGlobals.SetAddLikeObject(copyValueSet.SITEID, copyProp.VALUESETRow.ID, copyValueSet)
                        ' Now add the property list into the set of properties
                        .PROPERTIES.AddPROPERTIESRow(theProps)
                        Me.PROPERTIESRow = theProps
                        TBGlobals.SetAddLikeObject(theProps.SITEID, copyProp.ID, theProps)
                    End If
                End If
                Return Properties
            End With
        End Function

        Public Class FIELDSortByName
            Implements System.Collections.IComparer

            Public Function Compare(x As Object, y As Object) As Integer Implements System.Collections.IComparer.Compare
                Return CType(x, Layout.FIELDRow).AliasName.CompareTo(CType(y, Layout.FIELDRow).AliasName)
            End Function
        End Class

        Public Class FIELDSortByLayout
            Implements System.Collections.IComparer

            Public Function Compare(x As Object, y As Object) As Integer Implements System.Collections.IComparer.Compare
                Dim f1 As FIELDRow = CType(x, FIELDRow), f2 As FIELDRow = CType(y, FIELDRow)
                Dim retv As Integer

                If f1.IsInternal(True) AndAlso f2.IsExternal(True) Then
                    retv = 1
                ElseIf f1.IsExternal(True) AndAlso f2.IsInternal(True) Then
                    retv = -1
                Else
                    retv = f1.SEQUENCE - f2.SEQUENCE
                End If
                Return retv
            End Function
        End Class

        Public Enum FIELDSorts
            None = 0
            ByName
            ByLayout
        End Enum

        ''' <summary>
        ''' Adds a new field to an existing list of fields.
        ''' </summary>
        ''' <param name="Field">A new field to add to the end of this list of fields.</param>
        Function AddCascaded(ByVal Field As FIELDRow) As FIELDRow
            With CType(Table.DataSet, Layout)
                If FIELDSETRowByFK_FIELD_IDIFIELDSETC Is Nothing Then
                    FIELDSETRowByFK_FIELD_IDIFIELDSETC = .FIELDSET.AddFIELDSETRow(Me.SITEID, 0, ha.hy.dY & Me.NAME)
                End If
                Return FIELDSETRowByFK_FIELD_IDIFIELDSETC.AddField(Field)
            End With
        End Function

        ''' <summary>
        ''' Adds a new related field (child of this) to an existing list of fields.
        ''' </summary>
        ''' <param name="Field">The new related field to add to the end of this list of fields.</param>
        Function AddRelated(ByVal Field As FIELDRow) As FIELDRow
            With CType(Table.DataSet, Layout)
                If FIELDSETRowByFK_FIELD_IDIFIELDSETR Is Nothing Then
                    FIELDSETRowByFK_FIELD_IDIFIELDSETR = .FIELDSET.AddFIELDSETRow(Me.SITEID, 0, ha.hy.dy & Me.NAME)
                End If
                Return FIELDSETRowByFK_FIELD_IDIFIELDSETR.AddField(Field)
            End With
        End Function

        ''' <summary>
        ''' Adds a new format string to the list of formats used by this field.
        ''' </summary>
        ''' <param name="Name">An optional name, if the format does not currently exist the name is added
        ''' if it does, the name is ignored.</param>
        ''' <param name="Format">The format string to be added to the list of formats
        ''' for this field.</param>
        ''' <returns>The format row that contains the name and/or format</returns>
        Function AddFormat(ByVal Format As String, Optional ByVal Name As String = Nothing) As FORMATRow
            With CType(Table.DataSet, Layout)
                Dim NewFormatRow As FORMATRow
                If Me.FORMATSETRow Is Nothing Then
                    Me.FORMATSETRow = .FORMATSET.AddFORMATSETRow(Me.SITEID, 0, ha.hy.Ea & Me.NAME)
                End If
                For Each NewFormatRow In Me.FORMATSETRow.GetFORMATRows
                    If NewFormatRow.Format = Format Then
                        If Name IsNot Nothing Then NewFormatRow.NAME = Name
                        Return NewFormatRow
                    End If
                Next
                Return Me.FORMATSETRow.AddFormat(Name, Format)
            End With
        End Function

    End Class

    Partial Public Class DATALAYOUTRow
        Inherits Global.System.Data.DataRow

        Private tableDATALAYOUT As DATALAYOUTDataTable

        <System.Diagnostics.DebuggerNonUserCodeAttribute(),
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableDATALAYOUT = CType(Me.Table, DATALAYOUTDataTable)
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute(),
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Property SITEID() As Integer
            Get
                Return CType(Me(Me.tableDATALAYOUT.SITEIDColumn), Integer)
            End Get
            Set(value As Integer)
                Me(Me.tableDATALAYOUT.SITEIDColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute(),
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Property ID() As Decimal
            Get
                Return CType(Me(Me.tableDATALAYOUT.IDColumn), Decimal)
            End Get
            Set(value As Decimal)
                Me(Me.tableDATALAYOUT.IDColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute(),
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Property LIBID() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableDATALAYOUT.LIBIDColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(ha.hy.EB, e)
                End Try
            End Get
            Set(value As Decimal)
                Me(Me.tableDATALAYOUT.LIBIDColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute(),
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Property NAME() As String
            Get
                Return CType(Me(Me.tableDATALAYOUT.NAMEColumn), String)
            End Get
            Set(value As String)
                Me(Me.tableDATALAYOUT.NAMEColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute(),
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Property RECSETID() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableDATALAYOUT.RECSETIDColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(ha.hy.Eb, e)
                End Try
            End Get
            Set(value As Decimal)
                Me(Me.tableDATALAYOUT.RECSETIDColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute(),
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Property PROPID() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableDATALAYOUT.PROPIDColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(ha.hy.EC, e)
                End Try
            End Get
            Set(value As Decimal)
                Me(Me.tableDATALAYOUT.PROPIDColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute(),
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Property INPUTCATSETID() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableDATALAYOUT.INPUTCATSETIDColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(ha.hy.Ec, e)
                End Try
            End Get
            Set(value As Decimal)
                Me(Me.tableDATALAYOUT.INPUTCATSETIDColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute(),
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Property OUTPUTCATSETID() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableDATALAYOUT.OUTPUTCATSETIDColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(ha.hy.ED, e)
                End Try
            End Get
            Set(value As Decimal)
                Me(Me.tableDATALAYOUT.OUTPUTCATSETIDColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute(),
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Property _ALIAS() As String
            Get
                Try
                    Return CType(Me(Me.tableDATALAYOUT.ALIASColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(ha.hy.Ed, e)
                End Try
            End Get
            Set(value As String)
                Me(Me.tableDATALAYOUT.ALIASColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute(),
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Property PROPERTIESRow() As PROPERTIESRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations(ha.hy.bb)), PROPERTIESRow)
            End Get
            Set(value As PROPERTIESRow)
                Me.SetParentRow(value, Me.Table.ParentRelations(ha.hy.bb))
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute(),
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Property RECORDSETRow() As RECORDSETRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations(ha.hy.bC2)), RECORDSETRow)
            End Get
            Set(value As RECORDSETRow)
                Me.SetParentRow(value, Me.Table.ParentRelations(ha.hy.bC2))
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute(),
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Property CATEGORYSETRowByFK_DL_IDIINCATSET() As CATEGORYSETRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations(ha.hy.bc)), CATEGORYSETRow)
            End Get
            Set(value As CATEGORYSETRow)
                Me.SetParentRow(value, Me.Table.ParentRelations(ha.hy.bc))
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute(),
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Property CATEGORYSETRowByFK_DL_IDIOUTCATSET() As CATEGORYSETRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations(ha.hy.bD)), CATEGORYSETRow)
            End Get
            Set(value As CATEGORYSETRow)
                Me.SetParentRow(value, Me.Table.ParentRelations(ha.hy.bD))
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute(),
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Function IsLIBIDNull() As Boolean
            Return Me.IsNull(Me.tableDATALAYOUT.LIBIDColumn)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute(),
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Sub SetLIBIDNull()
            Me(Me.tableDATALAYOUT.LIBIDColumn) = Global.System.Convert.DBNull
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute(),
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Function IsRECSETIDNull() As Boolean
            Return Me.IsNull(Me.tableDATALAYOUT.RECSETIDColumn)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute(),
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Sub SetRECSETIDNull()
            Me(Me.tableDATALAYOUT.RECSETIDColumn) = Global.System.Convert.DBNull
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute(),
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Function IsPROPIDNull() As Boolean
            Return Me.IsNull(Me.tableDATALAYOUT.PROPIDColumn)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute(),
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Sub SetPROPIDNull()
            Me(Me.tableDATALAYOUT.PROPIDColumn) = Global.System.Convert.DBNull
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute(),
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Function IsINPUTCATSETIDNull() As Boolean
            Return Me.IsNull(Me.tableDATALAYOUT.INPUTCATSETIDColumn)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute(),
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Sub SetINPUTCATSETIDNull()
            Me(Me.tableDATALAYOUT.INPUTCATSETIDColumn) = Global.System.Convert.DBNull
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute(),
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Function IsOUTPUTCATSETIDNull() As Boolean
            Return Me.IsNull(Me.tableDATALAYOUT.OUTPUTCATSETIDColumn)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute(),
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Sub SetOUTPUTCATSETIDNull()
            Me(Me.tableDATALAYOUT.OUTPUTCATSETIDColumn) = Global.System.Convert.DBNull
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute(),
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Function Is_ALIASNull() As Boolean
            Return Me.IsNull(Me.tableDATALAYOUT.ALIASColumn)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute(),
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Sub Set_ALIASNull()
            Me(Me.tableDATALAYOUT.ALIASColumn) = Global.System.Convert.DBNull
        End Sub

        Private m_recs As Dictionary(Of String, RECORDRow) = Nothing

        ' Stores a list of fields for each recordset in the schema.
        Private m_externalFlds As Dictionary(Of String, Dictionary(Of Integer, FIELDRow)) = Nothing
        Private m_libExternalFlds As Dictionary(Of Decimal, Dictionary(Of String, Integer)) = Nothing
        Private m_internalFlds As Dictionary(Of String, Dictionary(Of String, FIELDRow)) = Nothing
        Private m_libInternalFlds As Dictionary(Of Decimal, Dictionary(Of String, String)) = Nothing
        Private Const PROPERTY_INDEX As Integer = 0
        Private Const ENABLEINPUTDLM_ORDER As Integer = 0
        Private Const ENABLEOUTPUTDLM_ORDER As Integer = 1
        Private Const CODELIB_INDEX As Integer = 12
        Private Const SCRIPTLOCATION_INDEX As Integer = 13
        Private Const PROPERTYKEYS_FIRST_INDEX As Integer = 100
        Private Const PROPERTYKEYS_LAST_INDEX As Integer = 199
        Private Const XMLNAMESPACE_INDEX As Integer = 50
        Private Const XMLNAMESPACEURI_INDEX As Integer = 51
        Private Const PROPERTYLIB_INDEX As Integer = 8000
        Private Const LIB_ORIGRECSETS_ORDER As Integer = 0
        Private Const LIB_ORIGRECORDS_ORDER As Integer = 1
        Private Const LIB_DELETEDRECSETS_ORDER As Integer = 2
        Private Const LIB_DELETEDRECORDS_ORDER As Integer = 3
        Private Const LIB_LIBLAYOUT_ORDER As Integer = 4
        Private m_usingFieldLookups As Boolean = False

        Public Sub ResequenceFields()
            With CType(Table.DataSet, Layout)
                Dim EndEvent As Boolean = False
                If Not RecordSet Is Nothing Then
                    .EnforceConstraints = False
                    .FIELD.SEQUENCEColumn.ReadOnly = False
                    If .TBSite.RaiseEvents Then RemoveHandler .FIELD.FIELDRowChanging, AddressOf .Record_FIELDRowChanging
                    RecordSet.ResequenceFields(EndEvent)
                    If .TBSite.RaiseEvents Then AddHandler .FIELD.FIELDRowChanging, AddressOf .Record_FIELDRowChanging
                    .FIELD.SEQUENCEColumn.ReadOnly = False
                    .EnforceConstraints = True
                    If EndEvent Then
                        RecordSet.ResetSchema()
                    End If
                End If
            End With

        End Sub

        Public Sub GenerateCode()
            ' Generate the schema as a data set.
            Try
                Schema = TBGlobals.TBCompiler.CreateDataSchema(Me)
                If HasSchema() Then
                    If HasDSSource() Then
                        DSSource = Nothing
                    End If
                    Try
                        DSSource = TBGlobals.TBCompiler.GenerateDSSource(Schema)
                    Catch ex1 As Exception
                        Throw ex1
                    End Try
                End If
            Catch ex2 As Exception
                Schema = Nothing
                DSSource = Nothing
                Throw ex2
            End Try
        End Sub

    End Class
End Class
