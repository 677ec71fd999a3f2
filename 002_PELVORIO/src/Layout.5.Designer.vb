Imports System.Globalization
Imports PELVORIO.TBGlobals

Partial Public Class Layout
    Inherits Global.System.Data.DataSet
    
    Partial Public Class DATALAYOUTRow
        Inherits Global.System.Data.DataRow

        '------------------------------------------------------------------------------------------
        'property value indexes
        '------------------------------------------------------------------------------------------
        Public Function IsInLibrary() As Boolean
            IsInLibrary = RowState <> DataRowState.Deleted AndAlso _
                          RowState <> DataRowState.Detached AndAlso _
                          Not IsLIBIDNull() AndAlso _
                          LIBID <> 0
        End Function
        '------------------------------------------------------------------------------------------
        ''' <summary>
        ''' The layout's library item. May return 0 if no library item is set.
        ''' </summary>
        Public ReadOnly Property LibraryItem() As Integer
            Get
                If Not IsLIBIDNull() AndAlso LIBID <> 0 Then
                    If LIBID <> 0 Then Return CInt(Decimal.Truncate(LIBID))
                End If
                Return Nothing
            End Get
        End Property
        '------------------------------------------------------------------------------------------
        ''' <summary>
        ''' The layout's library version. May return 0 if no library item is set.
        ''' </summary>
        Public ReadOnly Property LibraryVersion() As Integer
            Get
                If Not IsLIBIDNull() AndAlso LIBID <> 0 Then
                    If LIBID <> 0 Then
                        Return CInt((LIBID - CDec(LibraryItem)).ToString(CultureInfo.InvariantCulture).Substring(2))
                    End If
                End If
                Return 0
            End Get
        End Property
        '------------------------------------------------------------------------------------------
        ''' <summary>
        ''' Sets the library ID and Revision of the Layout. This will update both the LIBID and LibRev columns.
        ''' </summary>
        Public Sub SetLIBID(ByVal LibraryID As Integer, ByVal Revision As Integer)
            If LibraryID > 0 Then
                LIBID = Decimal.Parse(String.Format(CultureInfo.InvariantCulture, "{0}.{1}", LibraryID, Revision), CultureInfo.InvariantCulture)
            Else
                SetLIBIDNull()
            End If
        End Sub
        '------------------------------------------------------------------------------------------
        ''' <summary>
        ''' Gets or sets the RecordSet of the Layout.
        ''' </summary>
        Public Property RecordSet() As RECORDSETRow
            Get
                Return RECORDSETRow
            End Get
            Set(ByVal Value As RECORDSETRow)
                If RECORDSETRow IsNot Value Then

                    'Keep an object pointer to the original RecSet. If it differs
                    ' from the updating RecSet, then the original's related record will be deleted
                    ' to prevent orphaned records.
                    Dim origRecSet As RECORDSETRow = RECORDSETRow
                    RECORDSETRow = Value

                    If origRecSet IsNot Nothing Then
                        origRecSet.Delete()
                    End If
                End If
            End Set
        End Property
        '------------------------------------------------------------------------------------------
        ''' <summary>
        ''' Gathers all records in the Layout
        ''' </summary>
        Private Sub GetRecords(ByVal arr As ArrayList, ByVal RecSet As RECORDSETRow)
            For Each info As RECORDLISTRow In RecSet.RecordList(True)
                arr.Add(info.Record)
                If info.HasChildren Then
                    GetRecords(arr, info.SubSet)
                End If
            Next info
        End Sub

        '------------------------------------------------------------------------------------------
        ''' <summary>
        ''' Returns all of the Records in the Layout
        ''' </summary>
        Public Function GetAllRecords() As RECORDRow()
            Dim arr As New ArrayList()
            GetRecords(arr, RecordSet)
            Return DirectCast(arr.ToArray(GetType(RECORDRow)), RECORDRow())
        End Function
        '------------------------------------------------------------------------------------------
        ''' <summary>
        ''' Gathers all external records in the Layout
        ''' </summary>
        Private Sub GetExternalRecords(ByVal arr As ArrayList, ByVal RecSet As RECORDSETRow)
            For Each info As RECORDLISTRow In RecSet.RecordListExternal(True)
                arr.Add(info.Record)
                If info.HasChildren Then
                    GetExternalRecords(arr, info.SubSet)
                End If
            Next info
        End Sub
        '------------------------------------------------------------------------------------------
        ''' <summary>
        ''' Returns all of the external records in the Layout
        ''' </summary>
        Public Function GetAllExternalRecords() As RECORDRow()
            Dim arr As New ArrayList()
            GetExternalRecords(arr, RecordSet)
            Return DirectCast(arr.ToArray(GetType(RECORDRow)), RECORDRow())
        End Function
        Public Sub RemoveEmptyRecSets()
            RemoveEmptyRecSet(RecordSet)
        End Sub
        Private Sub RemoveEmptyRecSet(ByVal recSet As RECORDSETRow)
            For Each RECORDLISTRow As RECORDLISTRow In recSet.RecordList(True)
                If RECORDLISTRow.HasChildren Then
                    If RECORDLISTRow.SubSet.IsEmpty Then
                        RECORDLISTRow.SubSet.Delete()
                        RECORDLISTRow.SubSet = Nothing
                    Else
                        RemoveEmptyRecSet(RECORDLISTRow.SubSet)
                    End If
                End If
            Next RECORDLISTRow
        End Sub
        '------------------------------------------------------------------------------------------
        ''' <summary>
        ''' Gets the record from the Layout of the given name. Returns Nothing if not found.
        ''' </summary>
        Public Function Record(ByVal Name As String) As RECORDRow
            For Each rec As RECORDRow In GetAllRecords()
                If rec.NAME.ToUpper = Name.ToUpper Then Return rec
            Next rec
            Return Nothing
        End Function
        '------------------------------------------------------------------------------------------
        ''' <summary>
        ''' Gets the record from the Layout with the given ID. Returns Nothing if not found.
        ''' </summary>
        Public Function Record(ByVal ID As Decimal) As RECORDRow
            For Each rec As RECORDRow In GetAllRecords()
                If rec.ID = ID Then Return rec
            Next rec
            Return Nothing
        End Function

        '------------------------------------------------------------------------------------------
        ''' <summary>
        ''' Gets or sets the properties for the Layout.
        ''' </summary>
        Public Property Properties() As PROPERTIESRow
            Get
                Return PROPERTIESRow
            End Get
            Set(ByVal value As PROPERTIESRow)
                PROPERTIESRow = value
            End Set
        End Property
        '------------------------------------------------------------------------------------------
        ''' <summary>
        ''' Creates and returns a detached layout containing this DATALAYOUTRow and its related rows, tied to a new instance of SiteInfo.
        ''' </summary>
        Public Function LayoutInfo() As Layout
            Dim master As Layout = DirectCast(Table.DataSet, Layout)
            Dim info As New SiteInfo
            info.Merge(New SiteInfo.TBSITERow() {master.TBSite.SiteRow()})

            Dim detached As New Layout(info)
            detached.EnforceConstraints = False
            detached.Merge(New DATALAYOUTRow() {Me})

            If Properties IsNot Nothing Then
                detached.Merge(Properties.PropInfo.Table.DataSet)
            End If

            If InputCategorySet() IsNot Nothing Then
                detached.Merge(InputCategorySet.LayoutInfo())
            End If

            If OutputCategorySet() IsNot Nothing Then
                detached.Merge(OutputCategorySet.LayoutInfo())
            End If

            detached.Merge(master.LAYOBJECTINFO.Select(String.Format(CultureInfo.InvariantCulture, "OBJID={0}", ID), ""))

            If RecordSet IsNot Nothing Then
                Dim d As Layout = RecordSet.LayoutInfo()
                detached.Merge(d)
            End If

            Return detached
        End Function

        '------------------------------------------------------------------------------------------
        ''' <summary>
        ''' Returns the input CategorySet row. If it does not exist, a new row is added to the table and returned.
        ''' </summary>
        Public Function InputCategorySet() As CATEGORYSETRow
            Dim master As Layout = DirectCast(Table.DataSet, Layout)
            If CATEGORYSETRowByFK_DL_IDIINCATSET Is Nothing Then
                CATEGORYSETRowByFK_DL_IDIINCATSET = master.CATEGORYSET.AddCATEGORYSETRow(SITEID, 0)
            End If
            Return CATEGORYSETRowByFK_DL_IDIINCATSET
        End Function

        Public Function AddInputCategorySetLike(ByVal copyCategorySet As CATEGORYSETRow, dsUserTables As UserTables, _
                                                dsTableData As TableData) As CATEGORYSETRow
            Dim master As Layout = DirectCast(Table.DataSet, Layout)
            If CATEGORYSETRowByFK_DL_IDIINCATSET Is Nothing Then
                Dim addCatSet As CATEGORYSETRow = master.CATEGORYSET.NewCATEGORYSETRow()
                addCatSet.SITEID = SITEID
                addCatSet.ID = 0
                master.CATEGORYSET.AddCATEGORYSETRow(addCatSet)
                CATEGORYSETRowByFK_DL_IDIINCATSET = addCatSet
                TBGlobals.SetAddLikeObject(addCatSet.SITEID, copyCategorySet.ID, addCatSet)
            End If

            For Each category As CATEGORYLISTRow In copyCategorySet.Categories(True)
                CATEGORYSETRowByFK_DL_IDIINCATSET.AddCategoryListLike(Me, category,
                                                                        dsUserTables, dsTableData)
            Next


            Return CATEGORYSETRowByFK_DL_IDIINCATSET
        End Function

        ''' <summary>
        ''' Returns the output CategorySet row. If it does not exist, a new row is added to the table and returned.
        ''' </summary>
        Public Function OutputCategorySet() As CATEGORYSETRow
            Dim master As Layout = DirectCast(Table.DataSet, Layout)
            If CATEGORYSETRowByFK_DL_IDIOUTCATSET Is Nothing Then
                CATEGORYSETRowByFK_DL_IDIOUTCATSET = master.CATEGORYSET.AddCATEGORYSETRow(SITEID, 0)
            End If
            Return CATEGORYSETRowByFK_DL_IDIOUTCATSET
        End Function

        Public Function AddOutputCategorySetLike(ByVal copyCategorySet As CATEGORYSETRow) As CATEGORYSETRow
            Dim master As Layout = DirectCast(Table.DataSet, Layout)
            If CATEGORYSETRowByFK_DL_IDIOUTCATSET Is Nothing Then
                Dim addCatSet As CATEGORYSETRow = master.CATEGORYSET.NewCATEGORYSETRow()
                addCatSet.SITEID = SITEID
                addCatSet.ID = 0
                master.CATEGORYSET.AddCATEGORYSETRow(addCatSet)
                CATEGORYSETRowByFK_DL_IDIOUTCATSET = addCatSet
                TBGlobals.SetAddLikeObject(addCatSet.SITEID, copyCategorySet.ID, addCatSet)
            End If

            For Each category As CATEGORYLISTRow In copyCategorySet.Categories(True)
                CATEGORYSETRowByFK_DL_IDIOUTCATSET.AddCategoryListLike(Me, category, Nothing, Nothing)
            Next


            Return CATEGORYSETRowByFK_DL_IDIOUTCATSET
        End Function
        Public Function InputCategory(ByVal CatType As Categories) As CATEGORYLISTRow
            Return InputCategorySet()(CatType)
        End Function
        Public Function OutputCategory(ByVal CatType As Categories) As CATEGORYLISTRow
            Return OutputCategorySet()(CatType)
        End Function

        '------------------------------------------------------------------------------------------
        Public Function AliasName() As String
            Return If(Is_ALIASNull() OrElse _ALIAS.Trim = "", NAME, _ALIAS.Replace("{", "_"))
        End Function

        '----------------------------------------------------------------------------------
        ''' <summary>
        ''' Enables or disables field lookups within this DATALAYOUTRow instance.
        ''' </summary>
        ''' <value>Pass True to enable field lookups and improve performance when accessing large collections of fields.</value>
        ''' <remarks>To build, query or clear the lookup, use the
        ''' <see cref="InitFieldLookups">InitFieldLookups</see>, <see cref="GetLookupField">GetLookupField</see>, and <see cref="ResetFieldLookups">ResetFieldLookups</see> methods.
        ''' </remarks>
        Public Property UsingFieldLookups() As Boolean
            Get
                Return m_usingFieldLookups
            End Get
            Set(ByVal Value As Boolean)
                m_usingFieldLookups = Value
            End Set
        End Property
        '--------------------------------------
        ''' <summary>
        ''' Builds a field lookup for the DATALAYOUTRow object. Field lookups increase performance when large collections
        ''' of fields are copied or moved.
        ''' </summary>
        ''' <param name="libDL">For layouts that are installed as a library sub-layout, specifies the library layout that
        ''' contains all of the original layout fields that were copied.</param>
        Public Sub InitFieldLookups(ByVal libDL As DATALAYOUTRow)
            m_recs = Nothing
            m_externalFlds = Nothing
            m_libExternalFlds = Nothing
            m_internalFlds = Nothing
            m_libInternalFlds = Nothing

            LoadFieldLookups(RECSETKEY, Me.RECORDSETRow)
            If libDL IsNot Nothing Then
                LoadLibFieldLookups(RECSETKEY, libDL.RECORDSETRow)
            End If

        End Sub
        '--------------------------------------
        ''' <summary>
        ''' Returns a field for the given original field ID from the lookup. Returns Nothing if the original
        ''' field is not found, or if field lookup is not enabled.
        ''' </summary>
        ''' <param name="libFldID">The ID of the field in the source library sub-layout.</param>
        ''' <param name="isExternal">Pass True when retriving external fields, and False when retrieving internal fields.</param>
        Public Function GetLookupField(ByVal libFldID As Decimal, ByVal isExternal As Boolean) As FIELDRow
            If isExternal Then
                Return GetExternalLookupField(libFldID)
            Else
                Return GetInternalLookupField(libFldID)
            End If
        End Function
        '--------------------------------------
        Public Sub ResetFieldLookups()
            m_recs = Nothing
            m_externalFlds = Nothing
            m_libExternalFlds = Nothing
            m_internalFlds = Nothing
            m_libInternalFlds = Nothing
            m_usingFieldLookups = False
        End Sub
        '--------------------------------------
        Private Sub LoadFieldLookups(ByVal RecSetKey As String, ByVal RecSet As RECORDSETRow)
            Dim RECORDLISTRow As RECORDLISTRow
            Dim recKey As String = Nothing
            If m_recs Is Nothing Then m_recs = New Dictionary(Of String, RECORDRow)
            If m_externalFlds Is Nothing Then m_externalFlds = New Dictionary(Of String, Dictionary(Of Integer, FIELDRow))
            If m_internalFlds Is Nothing Then m_internalFlds = New Dictionary(Of String, Dictionary(Of String, FIELDRow))

            If RecSet.RecordList(True) IsNot Nothing Then
                Dim extFlds As Dictionary(Of Integer, FIELDRow)
                Dim intFlds As Dictionary(Of String, FIELDRow)
                Dim fld As FIELDRow
                For Each RECORDLISTRow In RecSet.RecordList(True)
                    If (RECORDLISTRow.HasChildren) Then LoadFieldLookups(String.Format(RECORDLISTRow.RECSETKEY, RecSetKey, RECORDLISTRow.SEQUENCE.ToString), RECORDLISTRow.SubSet)
                    If RECORDLISTRow.Record IsNot Nothing Then
                        recKey = String.Format(RECORDLISTRow.RECSETKEY, RecSetKey, RECORDLISTRow.SEQUENCE.ToString)
                        m_recs.Add(recKey, RECORDLISTRow.Record)
                        extFlds = New Dictionary(Of Integer, FIELDRow)
                        For Each fld In RECORDLISTRow.Record.ExternalFields(True, FIELDRow.FIELDSorts.ByLayout)
                            extFlds.Add(fld.Sequence, fld)
                        Next
                        m_externalFlds.Add(recKey, extFlds)
                        intFlds = New Dictionary(Of String, FIELDRow)
                        For Each fld In RECORDLISTRow.Record.InternalFields(True, FIELDRow.FIELDSorts.ByLayout)
                            intFlds.Add(fld.NAME, fld)
                        Next
                        m_internalFlds.Add(recKey, intFlds)
                    End If
                Next
            End If
        End Sub
        '--------------------------------------
        Private Sub LoadLibFieldLookups(ByVal RecSetKey As String, ByVal RecSet As RECORDSETRow)
            Dim RECORDLISTRow As RECORDLISTRow
            Dim recKey As String = Nothing
            If m_libExternalFlds Is Nothing Then m_libExternalFlds = New Dictionary(Of Decimal, Dictionary(Of String, Integer))
            If m_libInternalFlds Is Nothing Then m_libInternalFlds = New Dictionary(Of Decimal, Dictionary(Of String, String))

            If RecSet.RecordList(True) IsNot Nothing Then
                Dim extFlds As Dictionary(Of String, Integer)
                Dim intFlds As Dictionary(Of String, String)
                Dim fld As FIELDRow
                For Each RECORDLISTRow In RecSet.RecordList(True)
                    If RECORDLISTRow.HasChildren Then LoadLibFieldLookups(String.Format(RECORDLISTRow.RECSETKEY, RecSetKey, RECORDLISTRow.SEQUENCE.ToString), RECORDLISTRow.SubSet)
                    If RECORDLISTRow.Record IsNot Nothing Then
                        recKey = String.Format(RECORDLISTRow.RECSETKEY, RecSetKey, RECORDLISTRow.SEQUENCE.ToString)
                        For Each fld In RECORDLISTRow.Record.ExternalFields(True, FIELDRow.FIELDSorts.ByLayout)
                            extFlds = New Dictionary(Of String, Integer)
                            extFlds.Add(recKey, fld.Sequence)
                            m_libExternalFlds.Add(fld.ID, extFlds)
                        Next
                        For Each fld In RECORDLISTRow.Record.InternalFields(True, FIELDRow.FIELDSorts.ByLayout)
                            intFlds = New Dictionary(Of String, String)
                            intFlds.Add(recKey, fld.NAME)
                            m_libInternalFlds.Add(fld.ID, intFlds)
                        Next
                    End If
                Next
            End If
        End Sub
        '--------------------------------------
        Private Function GetExternalLookupField(ByVal copyFldID As Decimal) As FIELDRow
            GetExternalLookupField = Nothing
            If m_libExternalFlds IsNot Nothing AndAlso m_libExternalFlds.ContainsKey(copyFldID) Then
                Dim copyRecSeq As Dictionary(Of String, Integer) = m_libExternalFlds(copyFldID)
                If copyRecSeq IsNot Nothing Then
                    For Each kv As KeyValuePair(Of String, Integer) In copyRecSeq
                        Dim extFlds As Dictionary(Of Integer, FIELDRow) = Nothing
                        If m_externalFlds.TryGetValue(kv.Key, extFlds) AndAlso extFlds.ContainsKey(kv.Value) Then
                            Return extFlds(kv.Value)
                        End If
                    Next
                End If
            End If
        End Function
        '--------------------------------------
        Private Function GetInternalLookupField(ByVal copyFldID As Decimal) As FIELDRow
            GetInternalLookupField = Nothing
            If (m_libInternalFlds IsNot Nothing) AndAlso m_libInternalFlds.ContainsKey(copyFldID) Then
                Dim copyRecNm As Dictionary(Of String, String) = m_libInternalFlds(copyFldID)
                For Each kv As KeyValuePair(Of String, String) In copyRecNm
                    Dim intFlds As Dictionary(Of String, FIELDRow) = Nothing
                    If m_internalFlds.TryGetValue(kv.Key, intFlds) AndAlso intFlds.ContainsKey(kv.Value) Then
                        Return intFlds(kv.Value)
                    End If
                Next
            End If
        End Function


        ''' <summary>
        ''' 0-99 index value containing an array of FIELDRows.
        ''' </summary>
        Public ReadOnly Property Keys() As List(Of FIELDRow())
            Get
                Dim key As Integer
                Dim fields As FIELDRow()
                Dim fieldArr As New List(Of FIELDRow())
                For key = 0 To 99
                    fields = Me.Key(CInt(key))
                    If fields IsNot Nothing AndAlso fields.Length > 0 Then
                        fieldArr.Add(fields)
                    End If
                Next
                Return fieldArr
            End Get
        End Property
        ''' <summary>
        ''' Gets or sets array of FIELDs at the given <c>Index</c> value.
        ''' </summary>
        ''' <param name="Index">Index  value of the key, corresponding to values 100-199 in the PROPERTIES.VALUE table.</param>
        Public Property Key(ByVal Index As Integer) As FIELDRow()
            Get

                Dim propertyIndex As Integer = Index + PROPERTYKEYS_FIRST_INDEX

                Dim val As VALUERow
                Dim flds As New List(Of FIELDRow)

                'check index
                If propertyIndex < PROPERTYKEYS_FIRST_INDEX OrElse propertyIndex > PROPERTYKEYS_LAST_INDEX Then
                    Throw New Exception(kBadKey)
                Else 'check properties object
                    If Properties IsNot Nothing Then
                        For Each val In Properties.Values(propertyIndex, True)
                            If val.NumType = ValueTypes.vtField Then
                                flds.Add(DirectCast(val.NumberObject, FIELDRow))
                            End If
                        Next val
                    End If
                End If

                Return flds.ToArray()
            End Get

            Set(ByVal Value As FIELDRow())

                Dim propertyIndex As Integer = Index + PROPERTYKEYS_FIRST_INDEX

                If propertyIndex < PROPERTYKEYS_FIRST_INDEX OrElse propertyIndex > PROPERTYKEYS_LAST_INDEX Then 'check index
                    Throw New Exception(kBadKey)
                Else     'check properties object
                    If Properties Is Nothing Then
                        MakeProperties()
                    End If

                    'delete existing key rows
                    Dim val As VALUERow
                    For Each val In Properties.Values(propertyIndex, True)
                        val.Delete()
                    Next val
                    'add new values
                    If Value IsNot Nothing Then
                        Dim fld As FIELDRow
                        Dim seq As Integer = 0
                        For Each fld In Value
                            If Record(fld.Record.ID) Is Nothing Then Throw New Exception(String.Format(kFieldOutsideLayoutMessage, fld.NAME, NAME))
                            Properties.AddNumberValue(propertyIndex, seq, fld)
                            seq += 1
                        Next fld
                    End If
                End If
            End Set
        End Property
        ''' <summary>
        ''' Gets or sets whether the dynamic layout update code is enabled for the input layout.
        ''' </summary>
        Public Property EnableInputDLM() As Boolean
            Get
                If Properties IsNot Nothing Then
                    Dim val As VALUERow = Properties.Value(0, 0)
                    If val IsNot Nothing Then Return CBool(val.NumberObject)
                End If
                Return False
            End Get
            Set(ByVal Value As Boolean)
                If Properties Is Nothing Then
                    MakeProperties()
                End If
                Dim val As VALUERow
                val = Properties.Value(0, 0)
                If val Is Nothing Then
                    Properties.AddNumberValue(0, 0, Value)
                Else
                    val.NumberObject = Value
                End If
            End Set

        End Property
        ''' <summary>
        ''' Gets or sets whether the dynamic layout update code is enabled for the output layout.
        ''' </summary>
        Public Property EnableOutputDLM() As Boolean
            Get
                If Properties IsNot Nothing Then
                    Dim val As VALUERow = Properties.Value(0, 1)
                    If val IsNot Nothing Then Return CBool(val.NumberObject)
                End If
                Return False
            End Get
            Set(ByVal Value As Boolean)
                If Properties Is Nothing Then
                    MakeProperties()
                End If
                Dim val As VALUERow
                val = Properties.Value(0, 1)
                If val Is Nothing Then
                    Properties.AddNumberValue(0, 1, Value)
                Else
                    val.NumberObject = Value
                End If
            End Set
        End Property
        Public Property OrigRecSets() As Dictionary(Of String, Decimal)
            Get
                If Properties IsNot Nothing Then
                    Dim val As VALUERow = Properties.Value(PROPERTYLIB_INDEX, 0)
                    If val IsNot Nothing Then Return DirectCast(val.ByteObject, Dictionary(Of String, Decimal))
                End If
                Return Nothing
            End Get
            Set(ByVal Value As Dictionary(Of String, Decimal))
                If Properties Is Nothing Then
                    MakeProperties()
                End If
                Dim val As VALUERow
                val = Properties.Value(PROPERTYLIB_INDEX, 0)
                If val Is Nothing Then
                    Properties.AddByteValue(PROPERTYLIB_INDEX, 0, Value)
                Else
                    val.ByteObject = Value
                End If
            End Set
        End Property

        Public Property OrigRecords() As Dictionary(Of String, Decimal)
            Get
                If Properties IsNot Nothing Then
                    Dim val As VALUERow = Properties.Value(PROPERTYLIB_INDEX, 1)
                    If val IsNot Nothing Then Return DirectCast(val.ByteObject, Dictionary(Of String, Decimal))
                End If
                Return Nothing
            End Get
            Set(ByVal Value As Dictionary(Of String, Decimal))
                If Properties Is Nothing Then
                    MakeProperties()
                End If
                Dim val As VALUERow
                val = Properties.Value(PROPERTYLIB_INDEX, 1)
                If val Is Nothing Then
                    Properties.AddByteValue(PROPERTYLIB_INDEX, 1, Value)
                Else
                    val.ByteObject = Value
                End If
            End Set
        End Property

        Public Property Library_DeletedRecSets() As String()
            Get
                If Properties IsNot Nothing Then
                    Dim val As VALUERow = Properties.Value(0, 2)
                    If val IsNot Nothing Then Return DirectCast(val.ByteObject, String())
                End If
                Return Nothing
            End Get
            Set(ByVal Value As String())
                If Properties Is Nothing Then
                    MakeProperties()
                End If
                Dim val As VALUERow
                val = Properties.Value(0, 2)
                If val Is Nothing Then
                    Properties.AddByteValue(0, 2, Value)
                Else
                    val.ByteObject = Value
                End If
            End Set
        End Property
        Public Property Library_DeletedRecords() As String()
            Get
                If Properties IsNot Nothing Then
                    Dim val As VALUERow = Properties.Value(0, 3)
                    If val IsNot Nothing Then Return DirectCast(val.ByteObject, String())
                End If
                Return Nothing
            End Get
            Set(ByVal Value As String())
                If Properties Is Nothing Then
                    MakeProperties()
                End If
                Dim val As VALUERow
                val = Properties.Value(0, 3)
                If val Is Nothing Then
                    Properties.AddByteValue(0, 3, Value)
                Else
                    val.ByteObject = Value
                End If
            End Set
        End Property
        Public Property Library_LibLayout() As String()
            Get
                If Properties IsNot Nothing Then
                    Dim val As VALUERow = Properties.Value(0, 4)
                    If val IsNot Nothing Then Return DirectCast(val.ByteObject, String())
                End If
                Return Nothing
            End Get
            Set(ByVal Value As String())
                If Properties Is Nothing Then
                    MakeProperties()
                End If
                Dim val As VALUERow
                val = Properties.Value(0, 4)
                If val Is Nothing Then
                    Properties.AddByteValue(0, 4, Value)
                Else
                    val.ByteObject = Value
                End If
            End Set
        End Property

        Public Function HasCodeLibrary(ByVal ScriptType As ScriptTypes) As Boolean
            Return Me.CodeLibrary(ScriptType) IsNot Nothing
        End Function

        ''' <summary>
        ''' Gets or sets the CODELIBRARY object id for a given ScriptType enum
        ''' </summary>
        Public Property CodeLibrary(ByVal ScriptType As ScriptTypes) As CodeLib.CODELIBRARYRow
            Get
                If Properties IsNot Nothing Then
                    Dim val As VALUERow = Properties.Value(CODELIB_INDEX, CInt(ScriptType))
                    If val IsNot Nothing Then Return DirectCast(val.NumberObject, CodeLib.CODELIBRARYRow)
                End If
                Return Nothing
            End Get
            Set(ByVal Value As CodeLib.CODELIBRARYRow)
                If Properties Is Nothing Then
                    MakeProperties()
                End If
                Dim val As VALUERow = Properties.Value(CODELIB_INDEX, CInt(ScriptType))
                If Value IsNot Nothing Then
                    If val Is Nothing Then val = Properties.AddNumberValue(CODELIB_INDEX, CInt(ScriptType), Value)
                    val.NumberObject = Value
                Else
                    If val IsNot Nothing Then
                        val.Delete()
                    End If
                End If
            End Set
        End Property
        ''' <summary>
        ''' Gets or sets whether the script is run before (True) or after (False) the code library for a given ScriptType enum. Defaults to False.
        ''' </summary>
        Public Property ScriptBeforeCodeLib(ByVal ScriptType As ScriptTypes) As Boolean
            Get
                If Properties IsNot Nothing Then
                    Dim val As VALUERow = Properties.Value(SCRIPTLOCATION_INDEX, CInt(ScriptType))
                    If val IsNot Nothing Then Return CBool(val.NumberObject)
                End If
                Return False
            End Get
            Set(ByVal Value As Boolean)
                If Properties Is Nothing Then
                    MakeProperties()
                End If
                Dim val As VALUERow = Properties.Value(SCRIPTLOCATION_INDEX, CInt(ScriptType))
                If val Is Nothing Then val = Properties.AddNumberValue(SCRIPTLOCATION_INDEX, CInt(ScriptType), Value)
                val.NumberObject = Value
            End Set
        End Property

        Public Sub ClearXmlNamespaces()
            Dim deleteValues As New List(Of VALUERow)
            If Properties IsNot Nothing Then
                deleteValues.AddRange(Properties.Values(XMLNAMESPACE_INDEX, True))
                deleteValues.AddRange(Properties.Values(XMLNAMESPACEURI_INDEX, True))

                For Each val As VALUERow In deleteValues
                    val.Delete()
                Next
            End If
        End Sub
        Public ReadOnly Property XmlNamespaces() As String()
            Get
                Dim namespaces As New List(Of String)
                If Properties IsNot Nothing Then
                    Dim vals As VALUERow() = Properties.Values(XMLNAMESPACE_INDEX, True)
                    For Each val As VALUERow In vals
                        namespaces.Add(val.TextObject)
                    Next
                End If
                Return namespaces.ToArray()
            End Get

        End Property
        Public Property XmlNamespace(ByVal ns As String) As String
            Get
                If Properties IsNot Nothing Then
                    Dim vals As VALUERow() = Properties.Values(XMLNAMESPACE_INDEX, True)
                    For Each val As VALUERow In vals
                        If val.TextObject = ns Then
                            Dim uriVal As VALUERow = Properties.Value(XMLNAMESPACEURI_INDEX, val.VALUEORDER)
                            If uriVal Is Nothing Then Exit For
                            Return uriVal.TextObject()
                        End If
                    Next
                End If

                Return kEmpty
            End Get
            Set(ByVal value As String)
                Dim nsValOrder As Integer = 0
                If Properties Is Nothing Then MakeProperties()
                Dim nsVal As VALUERow
                Dim uriVal As VALUERow
                Dim vals As VALUERow() = Properties.Values(XMLNAMESPACE_INDEX, True)
                For Each nsVal In vals
                    nsValOrder = nsVal.VALUEORDER
                    If nsVal.TextObject = ns Then
                        uriVal = Properties.Value(XMLNAMESPACEURI_INDEX, nsVal.VALUEORDER)
                        If uriVal Is Nothing Then uriVal = Properties.AddTextValue(XMLNAMESPACEURI_INDEX, nsVal.VALUEORDER, value, False)
                        uriVal.TextObject = value
                        Exit Property
                    End If
                Next

                nsVal = Properties.AddTextValue(XMLNAMESPACE_INDEX, nsValOrder + 1, ns, False)
                uriVal = Properties.AddTextValue(XMLNAMESPACEURI_INDEX, nsValOrder + 1, value, False)

            End Set
        End Property
        Public Function HasSchema() As Boolean
            Dim master As Layout = DirectCast(Table.DataSet, Layout)
            Return master.LAYOBJECTINFO.FindByOBJTYPEOBJID(0, ID) _
                        IsNot Nothing _
                   AndAlso Not master.LAYOBJECTINFO.FindByOBJTYPEOBJID(0, ID).IsOBJDATANull _
                   AndAlso master.LAYOBJECTINFO.FindByOBJTYPEOBJID(0, ID).OBJDATA.Length > 0
        End Function

    End Class
End Class
