' Turns the raw row events of this typed data set's tables into higher-level notifications about
' layouts, record sets, record lists, records and fields. Each Changing or Deleting handler stores
' the affected row, or something read from it, in a hashtable keyed by that row. The matching
' Changed or Deleted handler looks the row up, removes the entry and raises the notification,
' mostly through Raise methods on the layout or record rows concerned. Most of these handlers also
' call ResetSchema. The two steps are needed because current and proposed values can only be
' compared before a change commits, and deletions are reported from values captured while the row
' was intact. InitEventHandlers must run before any handler fires, since every handler indexes the
' hashtables it creates.
Partial Public Class Layout
    Inherits DataSet

    ''' <summary>
    ''' Creates fresh pending-event tables, dropping any entries left from earlier events, and only
    ''' then attaches the handlers, so no handler can fire against a table that does not exist yet.
    ''' </summary>
    Friend Sub InitEventHandlers()
        m_htRecListDeleting = New Hashtable
        m_htRecListDelRecord = New Hashtable
        m_htRecListAdding = New Hashtable

        m_htRecSetDeleting = New Hashtable
        m_htRecSetChanged = New Hashtable
        m_htRecSetAdding = New Hashtable

        m_htFieldAdding = New Hashtable
        m_htFieldMoving = New Hashtable
        m_htFieldDeleting = New Hashtable

        m_htFieldNameChanging = New Hashtable
        m_htLayoutAdding = New Hashtable
        m_htLayoutNameChanging = New Hashtable

        m_htRecordNameChanging = New Hashtable
        m_htRecordTypeChanging = New Hashtable

        EnableEventHandlers()
    End Sub

    ''' <summary>
    ''' Each table first enables its own handlers, and then this class subscribes to the events it
    ''' translates. AddHandler attaches a delegate again on every call, so calling this twice
    ''' without DisableEventHandlers in between would make each notification fire twice.
    ''' </summary>
    Friend Sub EnableEventHandlers()
        DATALAYOUT.EnableEventHandlers()
        RECORDSET.EnableEventHandlers()
        RECORD.EnableEventHandlers()
        RECORDLIST.EnableEventHandlers()
        PROPERTIES.EnableEventHandlers()
        VALUESET.EnableEventHandlers()
        VALUE.EnableEventHandlers()
        FIELDSET.EnableEventHandlers()
        FIELD.EnableEventHandlers()
        CATEGORYSET.EnableEventHandlers()
        CATEGORYLIST.EnableEventHandlers()
        FORMATSET.EnableEventHandlers()
        FORMAT.EnableEventHandlers()

        AddHandler DATALAYOUT.DATALAYOUTRowChanging, AddressOf Layout_DATALAYOUTRowChanging
        AddHandler DATALAYOUT.DATALAYOUTRowChanged, AddressOf Layout_DATALAYOUTRowChanged
        AddHandler RECORDLIST.RECORDLISTRowChanging, AddressOf RecList_RECORDLISTRowChanging
        AddHandler RECORDLIST.RECORDLISTRowChanged, AddressOf RecList_RECORDLISTRowChanged
        AddHandler RECORDLIST.RECORDLISTRowDeleting, AddressOf RecList_RECORDLISTRowDeleting
        AddHandler RECORDLIST.RECORDLISTRowDeleted, AddressOf RecList_RECORDLISTRowDeleted

        AddHandler RECORDSET.RECORDSETRowChanging, AddressOf RecSet_RECORDSETRowChanging
        AddHandler RECORDSET.RECORDSETRowDeleting, AddressOf RecSet_RECORDSETRowDeleting
        AddHandler RECORDSET.RECORDSETRowDeleted, AddressOf RecSet_RECORDSETRowDeleted

        AddHandler RECORD.RECORDRowChanging, AddressOf Record_RECORDRowChanging
        AddHandler RECORD.RECORDRowChanged, AddressOf Record_RECORDRowChanged

        AddHandler FIELD.FIELDRowChanging, AddressOf Record_FIELDRowChanging
        AddHandler FIELD.FIELDRowChanged, AddressOf Record_FIELDRowChanged
        AddHandler FIELD.FIELDRowDeleting, AddressOf Record_FIELDRowDeleting
        AddHandler FIELD.FIELDRowDeleted, AddressOf Record_FIELDRowDeleted
    End Sub
    ''' <summary>
    ''' Mirrors EnableEventHandlers handler for handler, so that a later Enable call restores
    ''' exactly one subscription per event.
    ''' </summary>
    Friend Sub DisableEventHandlers()
        DATALAYOUT.DisableEventHandlers()
        RECORDSET.DisableEventHandlers()
        RECORD.DisableEventHandlers()
        RECORDLIST.DisableEventHandlers()
        PROPERTIES.DisableEventHandlers()
        VALUESET.DisableEventHandlers()
        VALUE.DisableEventHandlers()
        FIELDSET.DisableEventHandlers()
        FIELD.DisableEventHandlers()
        CATEGORYSET.DisableEventHandlers()
        CATEGORYLIST.DisableEventHandlers()
        FORMATSET.DisableEventHandlers()
        FORMAT.DisableEventHandlers()

        RemoveHandler DATALAYOUT.DATALAYOUTRowChanging, AddressOf Layout_DATALAYOUTRowChanging
        RemoveHandler DATALAYOUT.DATALAYOUTRowChanged, AddressOf Layout_DATALAYOUTRowChanged
        RemoveHandler RECORDLIST.RECORDLISTRowChanging, AddressOf RecList_RECORDLISTRowChanging
        RemoveHandler RECORDLIST.RECORDLISTRowChanged, AddressOf RecList_RECORDLISTRowChanged
        RemoveHandler RECORDLIST.RECORDLISTRowDeleting, AddressOf RecList_RECORDLISTRowDeleting
        RemoveHandler RECORDLIST.RECORDLISTRowDeleted, AddressOf RecList_RECORDLISTRowDeleted

        RemoveHandler RECORDSET.RECORDSETRowChanging, AddressOf RecSet_RECORDSETRowChanging
        RemoveHandler RECORDSET.RECORDSETRowDeleting, AddressOf RecSet_RECORDSETRowDeleting
        RemoveHandler RECORDSET.RECORDSETRowDeleted, AddressOf RecSet_RECORDSETRowDeleted

        RemoveHandler RECORD.RECORDRowChanging, AddressOf Record_RECORDRowChanging
        RemoveHandler RECORD.RECORDRowChanged, AddressOf Record_RECORDRowChanged

        RemoveHandler FIELD.FIELDRowChanging, AddressOf Record_FIELDRowChanging
        RemoveHandler FIELD.FIELDRowChanged, AddressOf Record_FIELDRowChanged
        RemoveHandler FIELD.FIELDRowDeleting, AddressOf Record_FIELDRowDeleting
        RemoveHandler FIELD.FIELDRowDeleted, AddressOf Record_FIELDRowDeleted
    End Sub



    ''' <summary>
    ''' RaiseEvent is only allowed inside the declaring class, so these Friend wrappers let row
    ''' classes and other code in the assembly raise Layout's events.
    ''' </summary>
    Friend Sub RaiseLayoutAdded(Layout As DATALAYOUTRow)
        RaiseEvent LayoutAdded(Layout)
    End Sub

    Friend Sub RaiseLayoutRemoved(Layout As DATALAYOUTRow)
        RaiseEvent LayoutRemoved(Layout)
    End Sub

    Friend Sub RaiseLayoutNameChanged(Layout As DATALAYOUTRow, NewName As String)
        RaiseEvent LayoutNameChanged(Layout, NewName)
    End Sub

    Friend Sub RaiseLayoutSchemaChanged(Layout As DATALAYOUTRow)
        RaiseEvent LayoutSchemaChanged(Layout)
    End Sub

    Friend Sub RaiseLayoutSourceChanged(Layout As DATALAYOUTRow, SourceType As DATALAYOUTRow.ScriptTypes)
        RaiseEvent LayoutSourceChanged(Layout, SourceType)
    End Sub

    Friend Sub RaiseRecordSourceChanged(Layout As DATALAYOUTRow, Record As RECORDRow, SourceType As RECORDRow.ScriptTypes)
        RaiseEvent RecordSourceChanged(Layout, Record, SourceType)
    End Sub

    Private Sub Layout_DATALAYOUTRowChanging(ByVal sender As Object, ByVal e As DATALAYOUTRowChangeEvent)
        ' A new layout row is remembered here so that the Changed handler can report it as added
        ' once the row is actually in the table.
        If e.Action = DataRowAction.Add AndAlso e.Row.RowState <> DataRowState.Deleted Then
            m_htLayoutAdding(e.Row) = e.Row
        ElseIf e.Action = DataRowAction.Change Then
            If e.Row.RowState = DataRowState.Deleted Then
                m_htLayoutAdding(e.Row) = e.Row
            ElseIf e.Row.HasVersion(DataRowVersion.Current) _
            AndAlso e.Row.HasVersion(DataRowVersion.Proposed) _
            AndAlso e.Row("NAME", DataRowVersion.Current) <> e.Row("NAME", DataRowVersion.Proposed) Then
                ' The name comparison has to happen here, while the Current and Proposed versions
                ' both exist. By the time of the Changed event the proposed value has become
                ' current.
                m_htLayoutNameChanging(e.Row) = e.Row
            End If
        End If
    End Sub

    ''' <summary>
    ''' An added layout raises only LayoutAdded. Any other Change action may first raise
    ''' LayoutNameChanged, reading NAME after the commit so the new name is passed, and always
    ''' clears the row's Schema.
    ''' </summary>
    Private Sub Layout_DATALAYOUTRowChanged(ByVal sender As Object, ByVal e As DATALAYOUTRowChangeEvent)
        If m_htLayoutAdding.ContainsKey(e.Row) Then
            If m_htLayoutAdding.ContainsKey(e.Row) Then
                m_htLayoutAdding.Remove(e.Row)
                RaiseLayoutAdded(e.Row)
            End If
        Else
            If e.Action = DataRowAction.Change Then
                If m_htLayoutNameChanging.ContainsKey(e.Row) Then
                    m_htLayoutNameChanging.Remove(e.Row)
                    RaiseLayoutNameChanged(e.Row, e.Row.NAME)
                End If
                e.Row.Schema = Nothing
            End If
        End If
    End Sub

    ''' <summary>
    ''' The record set row is keyed in m_htRecSetAdding, the same table the record list handlers
    ''' use. No RECORDSET Changed handler is attached, so the entry stays until a record list row
    ''' whose RecordSet is this set is added, and RecordSetAdded is raised at that point.
    ''' </summary>
    Private Sub RecSet_RECORDSETRowChanging(ByVal sender As Object, ByVal e As RECORDSETRowChangeEvent)
        If e.Action = DataRowAction.Add AndAlso e.Row.RowState <> DataRowState.Deleted Then
            m_htRecSetAdding(e.Row) = e.Row
            ' do not reset record schema when adding a set
            ' it will have no effect on the parent record here
            ' it is the parent record lists that need their schema reset
        End If
    End Sub

    Private Sub RecSet_RECORDSETRowDeleting(ByVal sender As Object, ByVal e As RECORDSETRowChangeEvent)
        ' The layouts are captured before deletion so that the Deleted handler can still notify
        ' them once the row is gone.
        m_htRecSetDeleting(e.Row) = e.Row.DataLayouts
        e.Row.ResetSchema()
    End Sub

    ''' <summary>
    ''' Each layout that used the deleted record set gets RecordSetRemoved, taken from the array
    ''' captured during deletion.
    ''' </summary>
    Private Sub RecSet_RECORDSETRowDeleted(ByVal sender As Object, ByVal e As RECORDSETRowChangeEvent)
        If m_htRecSetDeleting.Contains(e.Row) Then
            Dim arrDataLayouts() As DATALAYOUTRow = m_htRecSetDeleting(e.Row)
            m_htRecSetDeleting.Remove(e.Row)
            For Each Layout As DATALAYOUTRow In arrDataLayouts
                Layout.RaiseRecordSetRemoved(e.Row)
            Next
        End If
    End Sub

    ''' <summary>
    ''' A list row that already has a subset when it is added is also keyed in m_htRecSetAdding, so
    ''' the Changed handler announces that subset to its layouts.
    ''' </summary>
    Private Sub RecList_RECORDLISTRowChanging(ByVal sender As Object, ByVal e As RECORDLISTRowChangeEvent)
        If e.Action = DataRowAction.Add AndAlso e.Row.RowState <> DataRowState.Deleted Then
            ' row is a record list being added
            m_htRecListAdding(e.Row) = e.Row
            If e.Row.HasChildren Then
                ' row is a record list with a subset being added
                m_htRecSetAdding(e.Row) = e.Row
            End If
        ElseIf e.Action = DataRowAction.Change Then
            If e.Row.RowState = DataRowState.Deleted Then
                m_htRecListAdding(e.Row) = e.Row
                If e.Row.HasChildren Then
                    ' row is a record being deleted
                    m_htRecSetAdding.Item(e.Row) = e.Row
                End If
            ElseIf e.Row.HasVersion(DataRowVersion.Current) AndAlso e.Row.HasVersion(DataRowVersion.Proposed) Then
                If e.Row("RECSETID", DataRowVersion.Current) <> e.Row("RECSETID", DataRowVersion.Proposed) Then
                    ' The old record set is captured while the row still holds its current
                    ' RECSETID, so layouts of both the old and the new set can be notified after
                    ' the change.
                    m_htRecSetChanged(e.Row) = e.Row.RecordSet
                ElseIf e.Row.IsNull(RECORDLIST.SUBSETIDColumn, DataRowVersion.Current) AndAlso Not e.Row.IsNull(RECORDLIST.SUBSETIDColumn, DataRowVersion.Proposed) Then
                    ' A SUBSETID going from null to a value means a subset is being attached to an
                    ' existing list, and that is reported later as RecordSetAdded.
                    m_htRecSetAdding(e.Row) = e.Row
                End If
            End If
        End If
        ' Set on every call, whatever the action. The Changed handler uses it to tell whether a
        ' Changing event came before it, and clears it again at its end.
        m_CurRecListChanging = e.Row
    End Sub
    ''' <summary>
    ''' For an added list, the layouts of its subset and of its pending parent set are notified
    ''' first, then RecordListChanged goes to the parent set's layouts. For a changed list, exactly
    ''' one branch runs, chosen in order: set moved, subset attached, any other change announced
    ''' through the Changing handler, or a subset attached with no Changing event.
    ''' </summary>
    Private Sub RecList_RECORDLISTRowChanged(ByVal sender As Object, ByVal e As RECORDLISTRowChangeEvent)
        If m_htRecListAdding.ContainsKey(e.Row) Then

            If m_htRecSetAdding.ContainsKey(e.Row) Then
                m_htRecSetAdding.Remove(e.Row)
                Dim arrDataLayouts() As DATALAYOUTRow = e.Row.SubSet.DataLayouts
                For Each Layout As DATALAYOUTRow In arrDataLayouts
                    Layout.RaiseRecordSetAdded(e.Row.SubSet)
                Next
            End If
            ' This picks up a record set added earlier whose RECORDSET Add left it pending in
            ' m_htRecSetAdding. For example, adding set S and then its first list L raises
            ' RecordSetAdded(S) here, when L arrives.
            If m_htRecSetAdding.ContainsKey(e.Row.RecordSet) Then
                m_htRecSetAdding.Remove(e.Row.RecordSet)
                Dim arrDataLayouts() As DATALAYOUTRow = e.Row.RecordSet.DataLayouts
                For Each Layout As DATALAYOUTRow In arrDataLayouts
                    Layout.RaiseRecordSetAdded(e.Row.RecordSet)
                Next
            End If

            Dim arrLayouts() As DATALAYOUTRow = e.Row.RecordSet.DataLayouts
            For Each Layout As DATALAYOUTRow In arrLayouts
                Layout.RaiseRecordListChanged(e.Row.RecordSet)
            Next

            If m_htRecListAdding.ContainsKey(e.Row) Then
                m_htRecListAdding.Remove(e.Row)
            End If

            e.Row.ResetSchema()
        ElseIf e.Action = DataRowAction.Change Then
            ' When a list moves from set A to set B, the layouts of A get RecordListChanged(A)
            ' first, then the layouts of B get RecordListChanged(B), so both sides refresh their
            ' list of members.
            If m_htRecSetChanged.ContainsKey(e.Row) Then
                Dim oRecSet As RECORDSETRow = CType(m_htRecSetChanged.Item(e.Row), RECORDSETRow)
                Dim arrLayouts() As DATALAYOUTRow = oRecSet.DataLayouts
                For Each Layout As DATALAYOUTRow In arrLayouts
                    Layout.RaiseRecordListChanged(oRecSet)
                Next
                m_htRecSetChanged.Remove(e.Row)
                arrLayouts = e.Row.RecordSet.DataLayouts
                For Each Layout As DATALAYOUTRow In arrLayouts
                    Layout.RaiseRecordListChanged(e.Row.RecordSet)
                Next
            ElseIf m_htRecSetAdding.ContainsKey(e.Row) Then
                m_htRecSetAdding.Remove(e.Row)
                Dim arrDataLayouts() As DATALAYOUTRow = e.Row.SubSet.DataLayouts
                For Each Layout As DATALAYOUTRow In arrDataLayouts
                    Layout.RaiseRecordSetAdded(e.Row.SubSet)
                Next
            ElseIf Not m_CurRecListChanging Is Nothing Then
                Dim arrDataLayouts() As DATALAYOUTRow = e.Row.RecordSet.DataLayouts
                For Each Layout As DATALAYOUTRow In arrDataLayouts
                    Layout.RaiseRecordListChanged(e.Row.RecordSet)
                Next
            ElseIf e.Row.HasVersion(DataRowVersion.Original) AndAlso e.Row.HasVersion(DataRowVersion.Current) _
            AndAlso e.Row.IsNull(RECORDLIST.SUBSETIDColumn, DataRowVersion.Original) _
            AndAlso Not e.Row.IsNull(RECORDLIST.SUBSETIDColumn, DataRowVersion.Current) Then
                Dim arrDataLayouts() As DATALAYOUTRow = e.Row.SubSet.DataLayouts
                For Each Layout As DATALAYOUTRow In arrDataLayouts
                    Layout.RaiseRecordSetAdded(e.Row.SubSet)
                Next
            End If
            e.Row.ResetSchema()
        End If
        m_CurRecListChanging = Nothing
    End Sub

    ''' <summary>
    ''' The parent set is captured now so that its layouts can be told after the deletion. A record
    ''' whose only list row is this one is remembered so that it can be deleted once the list row is
    ''' gone.
    ''' </summary>
    Private Sub RecList_RECORDLISTRowDeleting(ByVal sender As Object, ByVal e As RECORDLISTRowChangeEvent)
        m_htRecListDeleting(e.Row) = e.Row.RecordSet

        ' A length of 1 means this list row is the record's last. For example, a record referenced
        ' by lists L1 and L2 survives the deletion of L1, but not the later deletion of L2.
        If e.Row.Record.GetRECORDLISTRows.Length = 1 Then
            m_htRecListDelRecord(e.Row) = e.Row.Record
        End If
        e.Row.ResetSchema()
    End Sub

    ''' <summary>
    ''' The orphaned record is deleted first, then the layouts of the former parent set are told
    ''' that its lists changed.
    ''' </summary>
    Private Sub RecList_RECORDLISTRowDeleted(ByVal sender As Object, ByVal e As RECORDLISTRowChangeEvent)
        If m_htRecListDelRecord.Contains(e.Row) Then
            Dim FieldRec As RECORDRow = CType(m_htRecListDelRecord(e.Row), RECORDRow)
            m_htRecListDelRecord.Remove(e.Row)
            FieldRec.Delete()
        End If

        If m_htRecListDeleting.Contains(e.Row) Then
            Dim oRecSet As RECORDSETRow = CType(m_htRecListDeleting(e.Row), RECORDSETRow)
            m_htRecListDeleting.Remove(e.Row)

            ' The captured set can be Nothing, in which case no layout is notified.
            If Not oRecSet Is Nothing Then
                Dim arrLayouts() As DATALAYOUTRow = oRecSet.DataLayouts
                For Each Layout As DATALAYOUTRow In arrLayouts
                    Layout.RaiseRecordListChanged(oRecSet)
                Next
            End If

        End If
    End Sub

    ''' <summary>
    ''' NAME is tested before RECTYPE, so an edit that changes both records only the name change,
    ''' and only RecordNameChanged is raised afterwards.
    ''' </summary>
    Private Sub Record_RECORDRowChanging(ByVal sender As Object, ByVal e As RECORDRowChangeEvent)
        If e.Action = DataRowAction.Change _
        AndAlso e.Row.HasVersion(DataRowVersion.Current) _
        AndAlso e.Row.HasVersion(DataRowVersion.Proposed) Then
            If e.Row("NAME", DataRowVersion.Current) <> e.Row("NAME", DataRowVersion.Proposed) Then
                m_htRecordNameChanging(e.Row) = e.Row
            ElseIf e.Row("RECTYPE", DataRowVersion.Current) <> e.Row("RECTYPE", DataRowVersion.Proposed) Then
                m_htRecordTypeChanging(e.Row) = e.Row
            End If
        End If
    End Sub

    ''' <summary>
    ''' The queue collects each layout once, even when it reaches the record through several lists.
    ''' For example, lists L1 with layouts X and Y and L2 with layouts Y and Z give the queue X, Y,
    ''' Z, and each of these is notified once, in that order.
    ''' </summary>
    Private Sub Record_RECORDRowChanged(ByVal sender As Object, ByVal e As RECORDRowChangeEvent)
        If e.Action = DataRowAction.Change Then
            If m_htRecordNameChanging.ContainsKey(e.Row) Then
                m_htRecordNameChanging.Remove(e.Row)
                Dim LayoutQ As New Queue(Of DATALAYOUTRow)
                Dim Layout As DATALAYOUTRow
                For Each oRecList As RECORDLISTRow In e.Row.RecordLists
                    For Each Layout In oRecList.DataLayouts
                        If Not LayoutQ.Contains(Layout) Then
                            LayoutQ.Enqueue(Layout)
                        End If
                    Next
                Next
                While LayoutQ.Count > 0
                    Layout = LayoutQ.Dequeue
                    Layout.RaiseRecordNameChanged(e.Row, e.Row.NAME)
                End While
            ElseIf m_htRecordTypeChanging.ContainsKey(e.Row) Then
                m_htRecordTypeChanging.Remove(e.Row)
                Dim LayoutQ As New Queue(Of DATALAYOUTRow)
                Dim Layout As DATALAYOUTRow
                For Each oRecList As RECORDLISTRow In e.Row.RecordLists
                    For Each Layout In oRecList.DataLayouts
                        If Not LayoutQ.Contains(Layout) Then
                            LayoutQ.Enqueue(Layout)
                        End If
                    Next
                Next
                While LayoutQ.Count > 0
                    Layout = LayoutQ.Dequeue
                    Layout.RaiseRecordTypeChanged(e.Row, e.Row.RecordType)
                End While
            End If
            ' Runs for every Change action on a record, including changes that raised no
            ' notification.
            e.Row.ResetSchema()
        End If
    End Sub

    ''' <summary>
    ''' As with records, NAME takes precedence over SEQUENCE. An edit that renames and reorders a
    ''' field in one step is recorded only as a rename.
    ''' </summary>
    Private Sub Record_FIELDRowChanging(ByVal sender As Object, ByVal e As FIELDRowChangeEvent)
        If e.Action = DataRowAction.Add _
        AndAlso e.Row.RowState <> DataRowState.Deleted Then
            m_htFieldAdding(e.Row) = e.Row
            ' do not call schema reset here
            ' the bus object method for adding
            ' the field manages the schema changes
        ElseIf e.Action = DataRowAction.Change _
        AndAlso e.Row.HasVersion(DataRowVersion.Current) _
        AndAlso e.Row.HasVersion(DataRowVersion.Proposed) Then
            If e.Row("NAME", DataRowVersion.Current) <> e.Row("NAME", DataRowVersion.Proposed) Then
                m_htFieldNameChanging(e.Row) = e.Row
            ElseIf e.Row("SEQUENCE", DataRowVersion.Current) <> e.Row("SEQUENCE", DataRowVersion.Proposed) Then
                m_htFieldMoving(e.Row) = e.Row
            End If
            ' no schema reset here as nothing has been actually changed yet
        End If
    End Sub

    ''' <summary>
    ''' Notifications go to the field's own record, not to layouts. A pending add is handled before
    ''' the action is checked, and every Change action ends with ResetSchema, whether or not a
    ''' notification was raised.
    ''' </summary>
    Private Sub Record_FIELDRowChanged(ByVal sender As Object, ByVal e As FIELDRowChangeEvent)
        If m_htFieldAdding.Contains(e.Row) Then
            m_htFieldAdding.Remove(e.Row)
            e.Row.Record.RaiseFieldAdded(e.Row)
            e.Row.ResetSchema()
        ElseIf e.Action = DataRowAction.Change Then
            If m_htFieldNameChanging.ContainsKey(e.Row) Then
                m_htFieldNameChanging.Remove(e.Row)
                e.Row.Record.RaiseFieldNameChanged(e.Row)
            ElseIf m_htFieldMoving.Contains(e.Row) Then
                m_htFieldMoving.Remove(e.Row)
                e.Row.Record.RaiseFieldMoved(e.Row)
            End If
            e.Row.ResetSchema()
        End If
    End Sub

    ''' <summary>
    ''' The owning record is captured before deletion, because the Deleted handler needs it to
    ''' report which record lost the field.
    ''' </summary>
    Private Sub Record_FIELDRowDeleting(ByVal sender As Object, ByVal e As FIELDRowChangeEvent)
        m_htFieldDeleting(e.Row) = e.Row.Record
        e.Row.ResetSchema()
    End Sub

    ''' <summary>
    ''' Only fields seen by the Deleting handler are reported. The entry is removed before
    ''' RaiseFieldRemoved runs, so a handler reacting to that event finds no stale entry for this
    ''' row.
    ''' </summary>
    Private Sub Record_FIELDRowDeleted(ByVal sender As Object, ByVal e As FIELDRowChangeEvent)
        If m_htFieldDeleting.Contains(e.Row) Then
            Dim FieldRec As RECORDRow = CType(m_htFieldDeleting(e.Row), RECORDRow)
            m_htFieldDeleting.Remove(e.Row)
            FieldRec.RaiseFieldRemoved(e.Row)
        End If
    End Sub

End Class
