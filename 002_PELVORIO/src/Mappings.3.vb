' Adds hand-written behaviour to two typed row classes of the Mappings dataset. MAPPINGGROUPRow
' exposes typed columns and parent relations; reading a DBNull column raises an exception, so
' callers test the matching IsXNull function first. MAPPINGCONDITIONRow compares a left and a
' right MAPFROMSET, reached through the FK_LEFT_FROM and FK_RIGHT_FROM relations. It can create
' empty operand sets on demand, copy operand sets from another dataset (table layouts included),
' and render itself as a bracketed expression such as "(R.A = 5)". Change notification can be
' paused; every notification missed while paused is folded into one event when it resumes.
Option Strict Off
Option Explicit On

Partial Public Class Mappings
    Inherits DataSet

    Partial Public Class MAPPINGGROUPRow
        Inherits DataRow

        Private m_bFireEvents As Boolean = True
        Private m_bMissedEvent As Boolean = False

        Const PROPERTY_INDEX As Integer = 0
        Const EDITABLE_ORDER As Integer = 2
        Const DISABLED_ORDER As Integer = 3
        Const HIDDEN_ORDER As Integer = 4
        Const KEEPSEPARATE_ORDER As Integer = 5
        Const MAIN_CONDITION_ORDER As Integer = 6

        <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' Caches the owning table as its typed class so each accessor can reach its column
            ' objects without casting Me.Table again.
            Me.tableMAPPINGGROUP = CType(Me.Table, MAPPINGGROUPDataTable)
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
        Public Property CONDITIONCONNECTOR() As Integer
            Get
                ' A DBNull cell cannot be cast to Integer; the InvalidCastException is rewrapped
                ' as StrongTypingException, keeping the original as the inner exception.
                Try
                    Return CType(Me(Me.tableMAPPINGGROUP.CONDITIONCONNECTORColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Error al obtener valor de la columna 'CONDITIONCONNECTOR' en la tabla 'MAPPINGGROUP', que es DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableMAPPINGGROUP.CONDITIONCONNECTORColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
        Public Property SITEID() As Integer
            Get
                ' This getter has no Try block, so a DBNull here surfaces as a plain
                ' InvalidCastException instead of StrongTypingException.
                Return CType(Me(Me.tableMAPPINGGROUP.SITEIDColumn), Integer)
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableMAPPINGGROUP.SITEIDColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
        Public Property ID() As Decimal
            Get
                ' As with SITEID, a DBNull ID is not rewrapped and reaches the caller as
                ' InvalidCastException.
                Return CType(Me(Me.tableMAPPINGGROUP.IDColumn), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableMAPPINGGROUP.IDColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
        Public Property MAPPINGSETID() As Decimal
            Get
                ' Callers that allow a missing set test IsMAPPINGSETIDNull first, because this
                ' getter throws on DBNull.
                Try
                    Return CType(Me(Me.tableMAPPINGGROUP.MAPPINGSETIDColumn), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Error al obtener valor de la columna 'MAPPINGSETID' en la tabla 'MAPPINGGROUP', que es DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableMAPPINGGROUP.MAPPINGSETIDColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
        Public Property SEQUENCE() As Integer
            Get
                Try
                    ' Throws StrongTypingException when SEQUENCE is DBNull; use IsSEQUENCENull to
                    ' tell "no sequence" apart from a value.
                    Return CType(Me(Me.tableMAPPINGGROUP.SEQUENCEColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Error al obtener valor de la columna 'SEQUENCE' en la tabla 'MAPPINGGROUP', que es DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableMAPPINGGROUP.SEQUENCEColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
        Public Property PROPID() As Decimal
            Get
                Try
                    ' Same DBNull rule as the other nullable columns; the Set side accepts any
                    ' Decimal, and only SetPROPIDNull clears it.
                    Return CType(Me(Me.tableMAPPINGGROUP.PROPIDColumn), Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Error al obtener valor de la columna 'PROPID' en la tabla 'MAPPINGGROUP', que es DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableMAPPINGGROUP.PROPIDColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
        Public Property DESCRIPTION() As String
            Get
                Try
                    ' DBNull cannot be cast to String either, so a missing description throws
                    ' instead of returning Nothing or an empty string.
                    Return CType(Me(Me.tableMAPPINGGROUP.DESCRIPTIONColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Error al obtener valor de la columna 'DESCRIPTION' en la tabla 'MAPPINGGROUP', que es DBN" & _
                            "ull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableMAPPINGGROUP.DESCRIPTIONColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
        Public Property MAPPROPERTIESRow() As MAPPROPERTIESRow
            Get
                ' Follows FK_MG_IDIPROP from this row's key columns to the matching MAPPROPERTIES
                ' row; ADO.NET GetParentRow returns Nothing when no parent row matches.
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("FK_MG_IDIPROP")), MAPPROPERTIESRow)
            End Get
            Set(ByVal value As MAPPROPERTIESRow)
                ' SetParentRow copies the parent's key values into this row's foreign-key columns,
                ' which is how PROPID changes through this property.
                Me.SetParentRow(value, Me.Table.ParentRelations("FK_MG_IDIPROP"))
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
        Public Property MAPPINGSETRow() As MAPPINGSETRow
            Get
                ' Resolves the owning mapping set through FK_MAPPINGSET_IDIMAPPINGGROUP; the
                ' result depends on MAPPINGSETID holding a matching key.
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("FK_MAPPINGSET_IDIMAPPINGGROUP")), MAPPINGSETRow)
            End Get
            Set(ByVal value As MAPPINGSETRow)
                ' Assigning a set rewrites MAPPINGSETID from the parent's key rather than storing
                ' an object reference.
                Me.SetParentRow(value, Me.Table.ParentRelations("FK_MAPPINGSET_IDIMAPPINGGROUP"))
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
        Public Function IsCONDITIONCONNECTORNull() As Boolean
            ' Each IsXNull/SetXNull pair lets callers test or clear a nullable column without
            ' going through the typed getter, which would throw on DBNull.
            Return Me.IsNull(Me.tableMAPPINGGROUP.CONDITIONCONNECTORColumn)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
        Public Sub SetCONDITIONCONNECTORNull()
            ' Convert.DBNull is the value ADO.NET stores for a database NULL; after this,
            ' CONDITIONCONNECTOR reads throw until a new value is set.
            Me(Me.tableMAPPINGGROUP.CONDITIONCONNECTORColumn) = System.Convert.DBNull
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
        Public Function IsMAPPINGSETIDNull() As Boolean
            Return Me.IsNull(Me.tableMAPPINGGROUP.MAPPINGSETIDColumn)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
        Public Sub SetMAPPINGSETIDNull()
            Me(Me.tableMAPPINGGROUP.MAPPINGSETIDColumn) = System.Convert.DBNull
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
        Public Function IsSEQUENCENull() As Boolean
            Return Me.IsNull(Me.tableMAPPINGGROUP.SEQUENCEColumn)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
        Public Sub SetSEQUENCENull()
            Me(Me.tableMAPPINGGROUP.SEQUENCEColumn) = System.Convert.DBNull
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
        Public Function IsPROPIDNull() As Boolean
            Return Me.IsNull(Me.tableMAPPINGGROUP.PROPIDColumn)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
        Public Sub SetPROPIDNull()
            Me(Me.tableMAPPINGGROUP.PROPIDColumn) = System.Convert.DBNull
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
        Public Function IsDESCRIPTIONNull() As Boolean
            Return Me.IsNull(Me.tableMAPPINGGROUP.DESCRIPTIONColumn)
        End Function

    End Class

    Partial Public Class MAPPINGCONDITIONRow
        Inherits DataRow

        <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
        Public Property MAPFROMSETRowByFK_RIGHT_FROM() As MAPFROMSETRow
            Get
                ' Parent set for the right operand; the Right property reads through this only
                ' after checking that RIGHTFROMID is not null.
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("FK_RIGHT_FROM")), MAPFROMSETRow)
            End Get
            Set(ByVal value As MAPFROMSETRow)
                Me.SetParentRow(value, Me.Table.ParentRelations("FK_RIGHT_FROM"))
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
        Public Property MAPPINGGROUPRow() As MAPPINGGROUPRow
            Get
                ' Owning group of this condition, found through
                ' FK_IDIMAPPINGCONDITION_IDIMAPPINGGROUP and keyed on MAPPINGGROUPID.
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("FK_IDIMAPPINGCONDITION_IDIMAPPINGGROUP")), MAPPINGGROUPRow)
            End Get
            Set(ByVal value As MAPPINGGROUPRow)
                Me.SetParentRow(value, Me.Table.ParentRelations("FK_IDIMAPPINGCONDITION_IDIMAPPINGGROUP"))
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
        Public Function IsMAPPINGGROUPIDNull() As Boolean
            ' True when the condition belongs to no group; the MAPPINGGROUPRow property then
            ' yields Nothing.
            Return Me.IsNull(Me.tableMAPPINGCONDITION.MAPPINGGROUPIDColumn)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
        Public Sub SetMAPPINGGROUPIDNull()
            Me(Me.tableMAPPINGCONDITION.MAPPINGGROUPIDColumn) = System.Convert.DBNull
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
        Public Function IsLEFTFROMIDNull() As Boolean
            ' Left, ToString and MappingsInfo all branch on this check; a null LEFTFROMID means no
            ' left operand set is linked.
            Return Me.IsNull(Me.tableMAPPINGCONDITION.LEFTFROMIDColumn)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
        Public Sub SetLEFTFROMIDNull()
            Me(Me.tableMAPPINGCONDITION.LEFTFROMIDColumn) = System.Convert.DBNull
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
        Public Function IsRIGHTFROMIDNull() As Boolean
            ' Right's getter returns Nothing when this is true, instead of creating a set as
            ' Left's getter does.
            Return Me.IsNull(Me.tableMAPPINGCONDITION.RIGHTFROMIDColumn)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
        Public Sub SetRIGHTFROMIDNull()
            Me(Me.tableMAPPINGCONDITION.RIGHTFROMIDColumn) = System.Convert.DBNull
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
        Public Function Is_OPERATORNull() As Boolean
            ' Tests the stored comparator; ToString casts _OPERATOR to TBGlobals.Comparators when
            ' either operand has text.
            Return Me.IsNull(Me.tableMAPPINGCONDITION.OPERATORColumn)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
        Public Sub Set_OPERATORNull()
            Me(Me.tableMAPPINGCONDITION.OPERATORColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Pauses or resumes change notification; while it is False, RaiseMappingConditionChanged
        ''' only records that a change happened.
        ''' </summary>
        Public Property FireChangeEvents() As Boolean
            Get
                Return m_bFireEvents
            End Get
            Set(ByVal value As Boolean)
                m_bFireEvents = value
                ' Turning events back on raises at most one event however many changes were
                ' missed, then clears the flag. Example: set False, make three changes, set True:
                ' one event. Setting False leaves an earlier missed flag untouched.
                If value Then
                    If m_bMissedEvent Then
                        RaiseEvent MappingConditionChanged(Me)
                    End If
                    m_bMissedEvent = False
                End If
            End Set
        End Property

        ''' <summary>
        ''' Alias of MAPPINGGROUPRow, so reads and writes go through the same relation and
        ''' foreign-key column.
        ''' </summary>
        Public Property MappingGroup() As MAPPINGGROUPRow
            Get
                Return Me.MAPPINGGROUPRow
            End Get
            Set(ByVal value As MAPPINGGROUPRow)
                Me.MAPPINGGROUPRow = value
            End Set
        End Property

        ''' <summary>
        ''' Reading Left never yields Nothing for a null LEFTFROMID: the getter first creates an
        ''' empty set (ID 0, NAME "", this row's SITEID), adds it to MAPFROMSET and links it. So
        ''' merely reading Left can add a row to the dataset.
        ''' </summary>
        Public Property Left() As MAPFROMSETRow
            Get
                ' ToString and MappingsInfo test IsLEFTFROMIDNull before touching Left, so they do
                ' not trigger this creation.
                If IsLEFTFROMIDNull() Then
                    Dim newSet As MAPFROMSETRow = CType(Me.Table.DataSet, Mappings).tableMAPFROMSET.NewMAPFROMSETRow()
                    newSet.SITEID = SITEID
                    newSet.ID = 0
                    newSet.NAME = ""
                    CType(Me.Table.DataSet, Mappings).tableMAPFROMSET.AddMAPFROMSETRow(newSet)
                    MAPFROMSETRowByFK_LEFT_FROM = newSet
                End If
                Return MAPFROMSETRowByFK_LEFT_FROM
            End Get
            Set(ByVal value As MAPFROMSETRow)
                ' Assigning Nothing does not unlink the left set; it keeps the link and sets
                ' MapFroms to Nothing on the set that is already linked, if one is.
                If value Is Nothing Then
                    If Not IsLEFTFROMIDNull() AndAlso MAPFROMSETRowByFK_LEFT_FROM IsNot Nothing Then
                        MAPFROMSETRowByFK_LEFT_FROM.MapFroms = Nothing
                    End If
                Else
                    ' A non-null value is linked by copying its key into LEFTFROMID through the
                    ' FK_LEFT_FROM relation.
                    MAPFROMSETRowByFK_LEFT_FROM = value
                End If
            End Set
        End Property

        Public Property Right() As MAPFROMSETRow
            Get
                Dim fromSet As MAPFROMSETRow
                ' Unlike Left, no placeholder is created; an unlinked right operand reads as
                ' Nothing.
                If Not IsRIGHTFROMIDNull() Then
                    fromSet = MAPFROMSETRowByFK_RIGHT_FROM
                Else
                    fromSet = Nothing
                End If
                Return fromSet
            End Get
            Set(ByVal value As MAPFROMSETRow)
                ' Assigning Nothing keeps a right set in place: if none is linked, an empty one
                ' (ID 0, NAME "") is created and linked first. Then its MapFroms is set to
                ' Nothing. After this call RIGHTFROMID is never null.
                If value Is Nothing Then
                    If IsRIGHTFROMIDNull() Then
                        Dim newSet As MAPFROMSETRow = CType(Me.Table.DataSet, Mappings).tableMAPFROMSET.NewMAPFROMSETRow()
                        newSet.SITEID = SITEID
                        newSet.ID = 0
                        newSet.NAME = ""
                        CType(Me.Table.DataSet, Mappings).tableMAPFROMSET.AddMAPFROMSETRow(newSet)
                        MAPFROMSETRowByFK_RIGHT_FROM = newSet
                    End If
                    MAPFROMSETRowByFK_RIGHT_FROM.MapFroms = Nothing
                Else
                    MAPFROMSETRowByFK_RIGHT_FROM = value
                End If
            End Set
        End Property

        ''' <summary>
        ''' Builds a separate Mappings dataset holding this condition and everything its operand
        ''' sets report through their own MappingsInfo. It lets the condition be copied or exported
        ''' apart from the full dataset.
        ''' </summary>
        Public Function MappingsInfo() As Mappings
            Dim dsMappings As Mappings = CType(Me.Table.DataSet, Mappings)
            ' The new dataset is built from a SiteInfo that holds only this dataset's site row and
            ' its TBLayout, so it starts with the same site context.
            Dim dsSite As New SiteInfo()
            dsSite.Merge(New SiteInfo.TBSITERow() {dsMappings.TBSite.SiteRow()})
            dsSite.SetTBLayout(dsMappings.TBLayout, False)
            Dim result As New Mappings(dsSite)
            ' Constraints are switched off before merging, so rows whose parent rows are not part
            ' of the copy can still be merged.
            result.EnforceConstraints = False
            result.Merge(New MAPPINGCONDITIONRow() {Me})
            ' Each operand is merged only when its foreign key is set, which also keeps Left's
            ' getter from creating a placeholder here.
            If Not IsLEFTFROMIDNull() Then
                result.Merge(Left.MappingsInfo())
            End If
            If Not IsRIGHTFROMIDNull() Then
                result.Merge(Right.MappingsInfo())
            End If
            Return result
        End Function

        ''' <summary>
        ''' Copies OldMFS, which may come from another dataset, into a new left operand set of this
        ''' dataset. The name, properties, from rows and values are copied, and table layouts
        ''' referenced by the value at (0, 8) or (0, 9) are duplicated. Returns the new set, already
        ''' linked as Left.
        ''' </summary>
        Public Function AddLeftFromSetLike(ByVal OldMFS As MAPFROMSETRow, ByVal MS As MAPPINGSETRow, ByVal dsLayout As Layout, ByVal dsUserTables As UserTables, ByVal dsTableData As TableData) As MAPFROMSETRow
            Dim dsMappings As Mappings = CType(Me.Table.DataSet, Mappings)
            Dim newMFS As MAPFROMSETRow = dsMappings.MAPFROMSET.NewMAPFROMSETRow()
            Dim oldLayoutA, oldLayoutB, newLayout As UserTables.TABLELAYOUTRow
            Dim tableData As TableData.TBLDATARow
            Dim oldValue, newValue As MAPVALUERow
            With newMFS
                .SITEID = SITEID
                ' The new set starts with ID 0; the row is added to MAPFROMSET only after all its
                ' columns are set.
                .ID = 0
                If OldMFS.IsNAMENull() Then
                    .SetNAMENull()
                Else
                    .NAME = OldMFS.NAME
                End If
                ' MakePropertiesLike receives OldMFS(False), the same object whose values are
                ' copied further down.
                .MakePropertiesLike(OldMFS(False))
            End With
            dsMappings.MAPFROMSET.AddMAPFROMSETRow(newMFS)
            ' Registers the new set against the old set's ID for this site, after the row has been
            ' added to its table.
            TBGlobals.SetAddLikeObject(newMFS.SITEID, OldMFS.ID, newMFS)
            ' The new set is linked as Left before any from rows are copied, so AddFromLike
            ' already runs on a set attached to this condition.
            Left = newMFS
            For Each oldFrom As MAPFROMRow In OldMFS.MapFroms
                ' Every from row of the old set is copied with AddFromLike, passing the caller's
                ' mapping set, layout, user tables and table data, and -1 as the last argument.
                newMFS.AddFromLike(oldFrom, MS, dsLayout, dsUserTables, dsTableData, -1)
            Next
            If OldMFS(False) IsNot Nothing Then
                ' Copies every value returned by Values(True) onto the new set's object before the
                ' layout references are adjusted below.
                For Each oldValue In OldMFS(False).Values(True)
                    newMFS(False).AddValueLike(oldValue)
                Next
                oldValue = OldMFS(False).Value(0, 8)
                ' The layout is copied only when the value is a table-layout reference and its
                ' number is set; otherwise the value is left as copied above.
                If oldValue IsNot Nothing AndAlso oldValue.NumType = TBGlobals.ValueTypes.vtTableLayout AndAlso Not oldValue.IsVALUENUMBERNull() Then
                    ' Layout lookups use the caller's dsUserTables and dsTableData, not this
                    ' dataset, because the old set's layout IDs refer to the source data.
                    oldLayoutA = dsUserTables.TABLELAYOUT.FindByID(oldValue.VALUENUMBER)
                    If oldLayoutA IsNot Nothing Then
                        tableData = dsTableData.TBLDATA.FindByTBLID(oldLayoutA.ID)
                        ' The layout and its table data are duplicated into this dataset's
                        ' TBUserTables, named "Mapping table A" followed by newMFS.ID as it stands
                        ' after the add.
                        newLayout = dsMappings.TBUserTables.TABLELAYOUT.AddTableLayoutLike(oldLayoutA, tableData, False, False, String.Format("Mapping table A {0}", newMFS.ID))
                        newValue = newMFS(False).Value(0, 8)
                        ' If the copied value exists it is pointed at the new layout's ID; if not,
                        ' the old value is added as it is, still holding the old layout number.
                        If newValue IsNot Nothing Then
                            newValue.VALUENUMBER = newLayout.ID
                        Else
                            newMFS(False).AddValueLike(oldValue)
                        End If
                    End If
                End If
                ' Same steps for the value at (0, 9), whose duplicated layout is named "Mapping
                ' table B" plus the new set's ID.
                oldValue = OldMFS(False).Value(0, 9)
                If oldValue IsNot Nothing AndAlso oldValue.NumType = TBGlobals.ValueTypes.vtTableLayout AndAlso Not oldValue.IsVALUENUMBERNull() Then
                    oldLayoutB = dsUserTables.TABLELAYOUT.FindByID(oldValue.VALUENUMBER)
                    If oldLayoutB IsNot Nothing Then
                        tableData = dsTableData.TBLDATA.FindByTBLID(oldLayoutB.ID)
                        newLayout = dsMappings.TBUserTables.TABLELAYOUT.AddTableLayoutLike(oldLayoutB, tableData, False, False, String.Format("Mapping table B {0}", newMFS.ID))
                        newValue = newMFS(False).Value(0, 9)
                        If newValue IsNot Nothing Then
                            newValue.VALUENUMBER = newLayout.ID
                        Else
                            newMFS(False).AddValueLike(oldValue)
                        End If
                    End If
                End If
            End If
            Return newMFS
        End Function

        ''' <summary>
        ''' Same copy as AddLeftFromSetLike, except the new set is linked as Right; both must be
        ''' kept in step when either changes.
        ''' </summary>
        Public Function AddRightFromSetLike(ByVal OldMFS As MAPFROMSETRow, ByVal MS As MAPPINGSETRow, ByVal dsLayout As Layout, ByVal dsUserTables As UserTables, ByVal dsTableData As TableData) As MAPFROMSETRow
            Dim dsMappings As Mappings = CType(Me.Table.DataSet, Mappings)
            Dim newMFS As MAPFROMSETRow = dsMappings.MAPFROMSET.NewMAPFROMSETRow()
            Dim oldValue, newValue As MAPVALUERow
            Dim oldLayoutA, oldLayoutB, newLayout As UserTables.TABLELAYOUTRow
            Dim tableData As TableData.TBLDATARow
            With newMFS
                .SITEID = SITEID
                .ID = 0
                If OldMFS.IsNAMENull() Then
                    .SetNAMENull()
                Else
                    .NAME = OldMFS.NAME
                End If
                .MakePropertiesLike(OldMFS(False))
            End With
            dsMappings.MAPFROMSET.AddMAPFROMSETRow(newMFS)
            TBGlobals.SetAddLikeObject(newMFS.SITEID, OldMFS.ID, newMFS)
            ' Linking through Right's setter with a non-null value simply sets FK_RIGHT_FROM; the
            ' placeholder logic applies only to Nothing.
            Right = newMFS
            For Each oldFrom As MAPFROMRow In OldMFS.MapFroms
                newMFS.AddFromLike(oldFrom, MS, dsLayout, dsUserTables, dsTableData, -1)
            Next
            If OldMFS(False) IsNot Nothing Then
                For Each oldValue In OldMFS(False).Values(True)
                    newMFS(False).AddValueLike(oldValue)
                Next
                oldValue = OldMFS(False).Value(0, 8)
                ' The table-layout reference at (0, 8) is copied just as for the left operand:
                ' only vtTableLayout values with a non-null number are duplicated.
                If oldValue IsNot Nothing AndAlso oldValue.NumType = TBGlobals.ValueTypes.vtTableLayout AndAlso Not oldValue.IsVALUENUMBERNull() Then
                    oldLayoutA = dsUserTables.TABLELAYOUT.FindByID(oldValue.VALUENUMBER)
                    If oldLayoutA IsNot Nothing Then
                        tableData = dsTableData.TBLDATA.FindByTBLID(oldLayoutA.ID)
                        newLayout = dsMappings.TBUserTables.TABLELAYOUT.AddTableLayoutLike(oldLayoutA, tableData, False, False, String.Format("Mapping table A {0}", newMFS.ID))
                        newValue = newMFS(False).Value(0, 8)
                        If newValue IsNot Nothing Then
                            newValue.VALUENUMBER = newLayout.ID
                        Else
                            newMFS(False).AddValueLike(oldValue)
                        End If
                    End If
                End If
                ' The (0, 9) reference is handled the same way, producing a "Mapping table B"
                ' layout for this set.
                oldValue = OldMFS(False).Value(0, 9)
                If oldValue IsNot Nothing AndAlso oldValue.NumType = TBGlobals.ValueTypes.vtTableLayout AndAlso Not oldValue.IsVALUENUMBERNull() Then
                    oldLayoutB = dsUserTables.TABLELAYOUT.FindByID(oldValue.VALUENUMBER)
                    If oldLayoutB IsNot Nothing Then
                        tableData = dsTableData.TBLDATA.FindByTBLID(oldLayoutB.ID)
                        newLayout = dsMappings.TBUserTables.TABLELAYOUT.AddTableLayoutLike(oldLayoutB, tableData, False, False, String.Format("Mapping table B {0}", newMFS.ID))
                        newValue = newMFS(False).Value(0, 9)
                        If newValue IsNot Nothing Then
                            newValue.VALUENUMBER = newLayout.ID
                        Else
                            newMFS(False).AddValueLike(oldValue)
                        End If
                    End If
                End If
            End If
            Return newMFS
        End Function

        ''' <summary>
        ''' Renders one from row as text. A constant is used as its string, a layout field as
        ''' "RECORD.FIELD", a user-table field as "TABLE.FIELD". A from-nothing row, or a field that
        ''' cannot be resolved, gives an empty string.
        ''' </summary>
        Private Function BuildFromString(ByVal f As MAPFROMRow, ByVal toType_orig As TBGlobals.DataTypes, Optional ByVal len As Integer = 0) As String
            Dim result As String = ""
            Dim modifier As String = f.Modifier
            If Not f.IsFromNothing Then
                If f.IsFromConstant Then
                    ' DirectCast requires MapFrom to already be a String for constant sources; any
                    ' other type throws InvalidCastException.
                    result = DirectCast(f.MapFrom, String)
                ElseIf f.IsFromDLField Then
                    Dim field As Layout.FIELDRow = TryCast(f.MapFrom, Layout.FIELDRow)
                    If field IsNot Nothing Then
                        result = field.RECORDRow.NAME & "." & field.NAME
                    End If
                ElseIf f.IsFromTblField Then
                    Dim tableField As UserTables.TABLEFIELDRow = TryCast(f.MapFrom, UserTables.TABLEFIELDRow)
                    If tableField IsNot Nothing Then
                        result = tableField.TABLELAYOUTRow.NAME & "." & tableField.NAME
                    End If
                End If
            End If
            ' In Visual Basic, comparing Nothing to "" is True, so a Nothing modifier is treated
            ' as no modifier and the text is returned without brackets.
            If modifier <> "" Then
                ' A modifier containing {0} is a template: every {0} becomes the operand text,
                ' e.g. "ROUND({0},2)" with "R.AMT" gives "(ROUND(R.AMT,2))". Otherwise the
                ' modifier is appended: "* 2" gives "(R.AMT * 2)".
                If modifier.Contains("{0}") Then
                    result = "(" & modifier.Replace("{0}", result) & ")"
                Else
                    result = "(" & result & " " & modifier & ")"
                End If
            End If
            Return result
        End Function

        ''' <summary>
        ''' Joins the texts of all from rows of a set with " + ", in the order GetMAPFROMRows
        ''' returns them.
        ''' </summary>
        Private Function BuildFromSetString(ByVal fs As MAPFROMSETRow, Optional ByVal toType_orig As TBGlobals.DataTypes = TBGlobals.DataTypes.None, Optional ByVal len As Integer = 0) As String
            Dim result As String = ""
            Dim toType As TBGlobals.DataTypes = toType_orig
            ' With more than one from row, the target type is forced to String before each row is
            ' rendered.
            If fs.GetMAPFROMRows().Length > 1 Then
                toType = TBGlobals.DataTypes.String
            End If
            For Each mapFrom As MAPFROMRow In fs.GetMAPFROMRows()
                ' Each piece is prefixed with " + ", e.g. rows "A.X" and "B.Y" build " + A.X +
                ' B.Y".
                result = result & " + " & BuildFromString(mapFrom, toType, len)
            Next
            ' The leading " + " is three characters, so removing them gives "A.X + B.Y"; a set
            ' with no rows stays "" because its length is below 3.
            If result.Length >= 3 Then
                result = result.Substring(3)
            End If
            Return result
        End Function

        ''' <summary>
        ''' Maps a comparator to its SQL-style token with surrounding spaces; a value not listed
        ''' returns "", which joins the two operand texts directly.
        ''' </summary>
        Private Function OpToString(ByVal op As TBGlobals.Comparators) As String
            Dim result As String = ""
            Select Case op
                Case TBGlobals.Comparators.Equals
                    result = " = "
                Case TBGlobals.Comparators.GreaterThan
                    result = " > "
                Case TBGlobals.Comparators.LessThan
                    result = " < "
                Case TBGlobals.Comparators.NotEquals
                    result = " <> "
                Case TBGlobals.Comparators.LessThanOrEqual
                    result = " <= "
                Case TBGlobals.Comparators.GreaterThanOrEqual
                    result = " >= "
                Case TBGlobals.Comparators.IsLike
                    result = " LIKE "
                Case TBGlobals.Comparators.IsNotLike
                    result = " NOT LIKE "
                Case TBGlobals.Comparators.IsIn
                    result = " IN "
                Case TBGlobals.Comparators.IsNotIn
                    result = " NOT IN "
                Case TBGlobals.Comparators.IsNull
                    result = " IS NULL "
                Case TBGlobals.Comparators.IsNotNull
                    result = " IS NOT NULL "
            End Select
            Return result
        End Function

        ''' <summary>
        ''' Renders the condition as "(left op right)", e.g. left "R.A", Equals and right "5" give
        ''' "(R.A = 5)".
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim result As String = ""
            Dim leftText As String = ""
            Dim rightText As String = ""
            ' An operand is rendered only if its foreign key is non-null and not 0, so an empty
            ' set created by Left or Right (ID 0) adds no text while its ID is still 0.
            If Not IsLEFTFROMIDNull() AndAlso LEFTFROMID <> 0 Then
                leftText = BuildFromSetString(Left, TBGlobals.DataTypes.None, 0)
            End If
            If Not IsRIGHTFROMIDNull() AndAlso RIGHTFROMID <> 0 Then
                rightText = BuildFromSetString(Right, TBGlobals.DataTypes.None, 0)
            End If
            ' Only when both sides are empty is the placeholder text returned; with one empty side
            ' the brackets and operator still appear, e.g. "(R.A IS NULL )".
            If String.IsNullOrEmpty(leftText) AndAlso String.IsNullOrEmpty(rightText) Then
                result = "(no condition)"
            Else
                result = "(" & leftText & OpToString(CType(_OPERATOR, TBGlobals.Comparators)) & rightText & ")"
            End If
            Return result
        End Function

        ''' <summary>
        ''' Code that changes the condition calls this; while FireChangeEvents is False the event is
        ''' held back and only remembered, to be raised later by the FireChangeEvents setter.
        ''' </summary>
        Friend Sub RaiseMappingConditionChanged()
            If m_bFireEvents Then
                RaiseEvent MappingConditionChanged(Me)
            Else
                m_bMissedEvent = True
            End If
        End Sub

        ''' <summary>
        ''' Handlers receive the condition row that changed, so one handler can serve many
        ''' conditions.
        ''' </summary>
        Public Delegate Sub MappingConditionChangedEventHandler(ByVal MappingCondition As MAPPINGCONDITIONRow)

    End Class


End Class
