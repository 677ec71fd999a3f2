''' <summary>
''' Holds the settings of a mapping script operation as value rows: the chosen mapping set, one text
''' filter per layout record, and table lookups made of paired rows, where one row lists user-table
''' IDs and the other holds a code text for the same record. The constructor loads these rows into
''' lists, reading the mapping set and lookups from shared properties when the operation uses them,
''' and always reading filters from its own properties. Properties and methods then edit the rows
''' through these lists, matching records by reference identity. After removals, the remaining rows
''' are renumbered so their VALUEORDER stays contiguous from zero. Lookup setters throw while shared
''' properties are in use.
''' </summary>
Public Class CScriptMapOpProperties
    Inherits CScriptOpProperties

    ''' <summary>
    ''' Row whose NumberObject carries the selected mapping set; created in the constructor if
    ''' absent, so it is never Nothing afterwards.
    ''' </summary>
    Private m_Map As RTScripts.RTVALUERow
    ''' <summary>
    ''' Filter rows kept in VALUEORDER sequence; each row's NumberObject is the record and
    ''' TextObject is the filter text.
    ''' </summary>
    Private m_Filters As ArrayList
    ''' <summary>
    ''' Lookup table-ID rows; each has a partner in m_LookupRecCode with the same VALUEORDER and the
    ''' same NumberObject record.
    ''' </summary>
    Private m_LookupRecTbls As List(Of RTScripts.RTVALUERow)
    Private m_LookupRecCode As List(Of RTScripts.RTVALUERow)
    ''' <summary>
    ''' Fixed at construction; selects which property set lookups and the mapping set come from, and
    ''' makes lookup setters throw.
    ''' </summary>
    Private m_UsingSharedProps As Boolean
    ''' <summary>
    ''' First argument of Value, Values and AddValue, selecting which group of value rows is read or
    ''' written; MAPPING_ORDER is the order of the mapping row within its group.
    ''' </summary>
    Private Const PROPERTY_INDEX As Integer = 1
    Private Const MAPPING_ORDER As Integer = 1
    Private Const FILTERS_INDEX As Integer = 3
    Private Const LOOKUPS_RECTBL_INDEX As Integer = 4
    Private Const LOOKUPS_RECCODE_INDEX As Integer = 5

    Public Sub New(ByVal ScriptOp As RTScripts.RUNTIMESCRIPTOPRow)
        MyBase.New(ScriptOp)

        m_UsingSharedProps = ScriptOp.UsingSharedProperties

        If m_UsingSharedProps Then
            m_Map = Me.ScriptOp.SharedProperties.Value(PROPERTY_INDEX, MAPPING_ORDER)
            If m_Map Is Nothing Then
                ' A missing mapping row is added with a placeholder text, so MappingSet can be
                ' read before anything is chosen.
                m_Map = Me.ScriptOp.SharedProperties.AddValue(PROPERTY_INDEX, MAPPING_ORDER, Nothing, My.Resources.MAPPING_SET_NOT_SELECTED)
            End If
        Else
            m_Map = Me.Properties.Value(PROPERTY_INDEX, MAPPING_ORDER)
            If m_Map Is Nothing Then
                m_Map = Me.Properties.AddValue(PROPERTY_INDEX, MAPPING_ORDER, Nothing, My.Resources.MAPPING_SET_NOT_SELECTED)
            End If
        End If

        m_Filters = New ArrayList
        ' Filters come from Me.Properties even when the mapping and lookups use shared properties.
        m_Filters.AddRange(Me.Properties.Values(FILTERS_INDEX, True))

        m_LookupRecTbls = New List(Of RTScripts.RTVALUERow)
        m_LookupRecCode = New List(Of RTScripts.RTVALUERow)

        Dim invalid As Boolean = False

        If m_UsingSharedProps Then
            For Each RecTbl As RTScripts.RTVALUERow In Me.ScriptOp.SharedProperties.Values(LOOKUPS_RECTBL_INDEX, True)
                ' The code row is found by the table row's order; the pair is kept only when both
                ' rows point to the same record object.
                Dim RecCode As RTScripts.RTVALUERow = Me.ScriptOp.SharedProperties.Value(LOOKUPS_RECCODE_INDEX, RecTbl.VALUEORDER)

                If Not RecCode Is Nothing AndAlso RecCode.NumberObject Is RecTbl.NumberObject Then
                    m_LookupRecTbls.Add(RecTbl)
                    m_LookupRecCode.Add(RecCode)
                Else
                    ' The unmatched table row stays out of both lists, which leaves a gap in the
                    ' VALUEORDER sequence.
                    invalid = True
                End If
            Next
        Else
            For Each RecTbl As RTScripts.RTVALUERow In Me.Properties.Values(LOOKUPS_RECTBL_INDEX, True)
                Dim RecCode As RTScripts.RTVALUERow = Me.Properties.Value(LOOKUPS_RECCODE_INDEX, RecTbl.VALUEORDER)

                If Not RecCode Is Nothing AndAlso RecCode.NumberObject Is RecTbl.NumberObject Then
                    m_LookupRecTbls.Add(RecTbl)
                    m_LookupRecCode.Add(RecCode)
                Else
                    invalid = True
                End If
            Next
        End If

        If invalid Then
            ' Closes the gaps left by skipped pairs; for example, kept orders 0, 2, 3 become 0, 1,
            ' 2 in both lists.
            ReorderLookups()
        End If
    End Sub

    Public Property MappingSet() As Mappings.MAPPINGSETRow
        Get
            ' Reads and writes go straight to the mapping row, so there is no separate copy to
            ' keep in sync.
            Return m_Map.NumberObject
        End Get
        Set(ByVal value As Mappings.MAPPINGSETRow)
            m_Map.NumberObject = value
        End Set
    End Property

    Public Function FiltersCount() As Integer
        Return m_Filters.Count
    End Function

    Public Function HasFilter(ByVal Rec As Layout.RECORDRow) As Boolean
        For Each ScriptValue As RTScripts.RTVALUERow In m_Filters
            If ScriptValue.NumberObject Is Rec Then
                Return True
            End If
        Next

        Return False
    End Function

    ''' <summary>
    ''' Keyed by record reference, not by ID; the getter returns Nothing when the record has no
    ''' filter row.
    ''' </summary>
    Default Public Property Filter(ByVal Rec As Layout.RECORDRow) As String
        Get
            For Each ScriptValue As RTScripts.RTVALUERow In m_Filters
                If ScriptValue.NumberObject Is Rec Then
                    Return ScriptValue.TextObject
                End If
            Next

            Return Nothing
        End Get
        Set(ByVal value As String)
            Dim Order As Integer = 0

            If HasFilter(Rec) Then
                'Remove Filter
                For Each ScriptValue As RTScripts.RTVALUERow In m_Filters
                    If ScriptValue.NumberObject Is Rec Then
                        ' Nothing or the default null text counts as clearing the filter, so the
                        ' row is deleted, not stored.
                        If value Is Nothing OrElse value = My.Resources.DEFNULLVALUE Then
                            m_Filters.Remove(ScriptValue)
                            ScriptValue.Delete()

                            ' Renumbers the remaining filters in list order; removing order 1 from
                            ' 0, 1, 2 leaves 0, 1.
                            For Each RestScriptValue As RTScripts.RTVALUERow In m_Filters
                                RestScriptValue.VALUEORDER = Order
                                Order += 1
                            Next
                        Else
                            'Update Filter
                            ScriptValue.TextObject = value
                        End If

                        ' Leaves the loop at once, because m_Filters was just changed and its
                        ' enumerator must not advance again.
                        Exit For
                    End If
                Next
            Else
                If value IsNot Nothing AndAlso value <> My.Resources.DEFNULLVALUE Then
                    'New Filter
                    Dim FilterVal As RTScripts.RTVALUERow = Me.Properties.AddValue(FILTERS_INDEX, m_Filters.Count, Rec, value)
                    m_Filters.Add(FilterVal)
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' Returns one row per layout record: the record ID in column 0 and its filter text or Nothing
    ''' in column 1. Three records give a 3 by 2 array.
    ''' </summary>
    Public Function GetAllFilters() As Object(,)
        If ScriptItem Is Nothing Then
            Return Nothing
        ElseIf ScriptOp.ScriptItemFrom Is Nothing Then
            Return Nothing
        ElseIf ScriptOp.ScriptItemFrom.Layout Is Nothing Then
            Return Nothing
        End If

        ' Upper bounds are inclusive in Visual Basic, hence Length - 1 for the record dimension
        ' and 1 for two columns.
        Dim result(ScriptOp.ScriptItemFrom.Layout.GetAllRecords.Length - 1, 1) As Object

        Dim Row As Integer = 0
        For Each Rec As Layout.RECORDRow In ScriptOp.ScriptItemFrom.Layout.GetAllRecords
            result(Row, 0) = Rec.ID
            result(Row, 1) = Filter(Rec)
            Row += 1
        Next

        Return result
    End Function

    Public Sub ClearFilters()
        Do While m_Filters.Count > 0
            DirectCast(m_Filters.Item(0), RTScripts.RTVALUERow).Delete()
            m_Filters.RemoveAt(0)
        Loop

        m_Filters.Clear()
    End Sub

    ''' <summary>
    ''' Replaces every filter: the existing ones are deleted first, then each pair is applied
    ''' through Filter, so blank texts add no row.
    ''' </summary>
    Public Sub SetAllFilters(ByVal value As Object(,))
        If Not ScriptItem Is Nothing AndAlso Not ScriptOp.ScriptItemFrom Is Nothing AndAlso Not ScriptOp.ScriptItemFrom.Layout Is Nothing Then
            Dim Layout As Layout = ScriptOp.ScriptItemFrom.Layout.Table.DataSet
            ClearFilters()

            If Not value Is Nothing AndAlso value.Length > 0 Then
                For i As Integer = 0 To value.GetUpperBound(0)
                    ' The ID column is converted to Decimal for the lookup; IDs that are not found
                    ' are skipped.
                    Dim Rec As Layout.RECORDRow = Layout.RECORD.FindByID(CDec(value(i, 0)))

                    If Not Rec Is Nothing Then
                        Filter(Rec) = CStr(value(i, 1))
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Lists the record of each lookup in the order of m_LookupRecTbls.
    ''' </summary>
    Public Function TableLookupRecords() As List(Of Layout.RECORDRow)
        Dim result As New List(Of Layout.RECORDRow)

        For Each RecTbl As RTScripts.RTVALUERow In m_LookupRecTbls
            result.Add(RecTbl.NumberObject)
        Next

        Return result
    End Function

    Public Function HasTableLookups(ByVal Rec As Layout.RECORDRow) As Boolean
        Return (From RecTbl As RTScripts.RTVALUERow In m_LookupRecTbls
                Where RecTbl.NumberObject Is Rec).FirstOrDefault IsNot Nothing
    End Function

    ''' <summary>
    ''' Deletes every lookup row from both lists; the shared-properties check is not applied here.
    ''' </summary>
    Public Sub ClearTableLookups()
        Do While m_LookupRecTbls.Count > 0
            m_LookupRecTbls.Item(0).Delete()
            m_LookupRecTbls.RemoveAt(0)
        Loop

        Do While m_LookupRecCode.Count > 0
            m_LookupRecCode.Item(0).Delete()
            m_LookupRecCode.RemoveAt(0)
        Loop
    End Sub

    ''' <summary>
    ''' The table row's TextObject holds user-table IDs joined by the SEPARATOR resource; the getter
    ''' rebuilds rows from it.
    ''' </summary>
    Public Property TableLookups(ByVal Rec As Layout.RECORDRow) As List(Of UserTables.TABLELAYOUTRow)
        Get
            Dim Layout As Layout = ScriptItem.Layout.Table.DataSet
            Dim RecTbl As RTScripts.RTVALUERow = (From LookupRecTbl As RTScripts.RTVALUERow In m_LookupRecTbls Where _
                                                  LookupRecTbl.NumberObject Is Rec).FirstOrDefault
            Dim result As New List(Of UserTables.TABLELAYOUTRow)

            If Not RecTbl Is Nothing AndAlso Not String.IsNullOrWhiteSpace(RecTbl.TextObject) Then
                For Each TableId As String In RecTbl.TextObject.Split(My.Resources.SEPARATOR.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
                    ' Entries that are not numeric or whose ID has no table layout are dropped
                    ' without error.
                    If IsNumeric(TableId) Then
                        If Layout.TBSite.TBUserTables.TABLELAYOUT.FindByID(CDec(TableId)) IsNot Nothing Then
                            result.Add(Layout.TBSite.TBUserTables.TABLELAYOUT.FindByID(CDec(TableId)))
                        End If
                    End If
                Next
            End If

            Return result
        End Get
        Set(ByVal value As List(Of UserTables.TABLELAYOUTRow))
            Dim RecTbl As RTScripts.RTVALUERow = (From LookupRecTbl As RTScripts.RTVALUERow In m_LookupRecTbls Where _
                                                  LookupRecTbl.NumberObject Is Rec).FirstOrDefault
            Dim RecCode As RTScripts.RTVALUERow = (From LookupRecCode As RTScripts.RTVALUERow In m_LookupRecCode Where _
                                                   LookupRecCode.NumberObject Is Rec).FirstOrDefault
            Dim IDs As New List(Of Decimal)

            If m_UsingSharedProps Then
                ' The record rows are located before this check, but nothing is changed before it
                ' throws.
                Throw New ReadOnlyException(My.Resources.PROPERTIES_ARE_READ_ONLY)
            End If

            For Each Tbl As UserTables.TABLELAYOUTRow In value
                IDs.Add(Tbl.ID)
            Next

            If RecTbl IsNot Nothing Then
                ' An empty list removes the lookup entirely, both rows, then renumbers so pairs
                ' stay aligned.
                If IDs.Count = 0 Then
                    If Not RecCode Is Nothing Then
                        m_LookupRecCode.Remove(RecCode)
                        RecCode.Delete()
                    End If

                    m_LookupRecTbls.Remove(RecTbl)
                    RecTbl.Delete()

                    ReorderLookups()
                Else
                    ' For example, tables with IDs 12 and 15 are stored as 12 and 15 joined by
                    ' SEPARATOR, replacing the previous list.
                    RecTbl.TextObject = String.Join(My.Resources.SEPARATOR, IDs)

                    If RecCode Is Nothing Then
                        ' A code row created here takes the table row's order, so the constructor
                        ' can pair them again on reload.
                        RecCode = Me.Properties.AddValue(LOOKUPS_RECCODE_INDEX, RecTbl.VALUEORDER, Rec, My.Resources.DEFNULLVALUE)
                        m_LookupRecCode.Add(RecCode)
                    Else
                        'Do not change return output column
                    End If
                End If
            Else
                If IDs.Count > 0 Then
                    ' A new lookup is appended at the next order; its code row starts with the
                    ' default null text.
                    RecTbl = Me.Properties.AddValue(LOOKUPS_RECTBL_INDEX, m_LookupRecTbls.Count, Rec, String.Join(My.Resources.SEPARATOR, IDs))
                    m_LookupRecTbls.Add(RecTbl)

                    RecCode = Me.Properties.AddValue(LOOKUPS_RECCODE_INDEX, RecTbl.VALUEORDER, Rec, My.Resources.DEFNULLVALUE)
                    m_LookupRecCode.Add(RecCode)
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' Code text of a record's lookup; the getter returns Nothing when the record has no code row.
    ''' </summary>
    Public Property TableLookupsCode(ByVal Rec As Layout.RECORDRow) As String
        Get
            Dim RecCode As RTScripts.RTVALUERow = (From LookupRecCode As RTScripts.RTVALUERow In m_LookupRecCode Where _
                                                   LookupRecCode.NumberObject Is Rec).FirstOrDefault

            If Not RecCode Is Nothing Then
                Return RecCode.TextObject
            Else
                Return Nothing
            End If
        End Get
        Set(ByVal value As String)
            Dim RecTbl As RTScripts.RTVALUERow = (From LookupRecTbl As RTScripts.RTVALUERow In m_LookupRecTbls Where _
                                                  LookupRecTbl.NumberObject Is Rec).FirstOrDefault
            Dim RecCode As RTScripts.RTVALUERow = (From LookupRecCode As RTScripts.RTVALUERow In m_LookupRecCode Where _
                                                   LookupRecCode.NumberObject Is Rec).FirstOrDefault

            If m_UsingSharedProps Then
                Throw New ReadOnlyException(My.Resources.PROPERTIES_ARE_READ_ONLY)
            End If

            If Not RecTbl Is Nothing Then
                ' A blank code removes the whole lookup, both the code row and the table row, and
                ' not only the code.
                If String.IsNullOrWhiteSpace(value) Then
                    If Not RecCode Is Nothing Then
                        m_LookupRecCode.Remove(RecCode)
                        RecCode.Delete()
                    End If
                    m_LookupRecTbls.Remove(RecTbl)
                    RecTbl.Delete()

                    ReorderLookups()
                Else
                    If RecCode Is Nothing Then
                        RecCode = Me.Properties.AddValue(LOOKUPS_RECCODE_INDEX, RecTbl.VALUEORDER, Rec, My.Resources.DEFNULLVALUE)
                        m_LookupRecCode.Add(RecCode)
                    End If

                    RecCode.TextObject = value
                End If
            Else
                ' With no table row, a blank value throws, and any other value changes nothing.
                If String.IsNullOrWhiteSpace(value) Then
                    Throw New Exception(My.Resources.ADD_LAYOUT_RECORDS_BEFORE_MAPPING_TO_USER_TABLES)
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' Renumbers each list on its own from zero by its current order. Order By keeps equal keys in
    ''' place, so pairs that shared an order before still share one afterward. The queue is empty
    ''' after the first loop and is reused for the second.
    ''' </summary>
    Private Sub ReorderLookups()
        Dim q As New Queue(Of RTScripts.RTVALUERow)
        For Each r As RTScripts.RTVALUERow In (From TableLookup As RTScripts.RTVALUERow In m_LookupRecTbls Order By TableLookup.VALUEORDER)
            q.Enqueue(r)
        Next
        Dim i As Integer = 0
        Do While q.Count > 0
            q.Dequeue.VALUEORDER = i
            i += 1
        Loop
        For Each r As RTScripts.RTVALUERow In (From TableLookupCode As RTScripts.RTVALUERow In m_LookupRecCode Order By TableLookupCode.VALUEORDER)
            q.Enqueue(r)
        Next
        i = 0
        Do While q.Count > 0
            q.Dequeue.VALUEORDER = i
            i += 1
        Loop
    End Sub
End Class
