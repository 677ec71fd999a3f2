' Turns row-level events on the group, script, item and operation tables into higher-level
' notifications. Each Changing or Deleting handler first checks that the change matters: a name or
' item column that really differs, a new row, or a row being removed. It then records the row,
' with the script or item that owns it, in one of the pending tables. The matching Changed or
' Deleted handler looks the row up, removes the entry and raises the notification, either as a
' data set event or through the owning script's Raise methods. Because the owner is captured
' before the change is committed, the notification goes to the script seen at that point. The
' nested RUNTIMESCRIPTDataTable is the typed table of script rows, with column accessors, add and
' find helpers, and clone support.
Partial Public Class RTScripts
    Inherits Global.System.Data.DataSet
    ''' <summary>
    ''' Pending item adds, mapping each item row to the script it had when the add was seen; entries
    ''' are added by the Changing handler and removed by the Changed handler.
    ''' </summary>
    Private m_dictItemAdding As Dictionary(Of RUNTIMESCRIPTITEMRow, RUNTIMESCRIPTRow)
    ''' <summary>
    ''' Pending item moves, mapping each item row to the script captured before the moving column
    ''' was committed; the entry is removed when the move is reported.
    ''' </summary>
    Private m_dictItemMoving As Dictionary(Of RUNTIMESCRIPTITEMRow, RUNTIMESCRIPTRow)
    ''' <summary>
    ''' Pending item deletes; the script is captured before the row is removed so the Deleted
    ''' handler can still reach it.
    ''' </summary>
    Private m_dictItemDeleting As Dictionary(Of RUNTIMESCRIPTITEMRow, RUNTIMESCRIPTRow)

    ''' <summary>
    ''' Pending operation adds, keyed by operation row and holding the script reached through the
    ''' operation's item.
    ''' </summary>
    Private m_dictOpAdding As Dictionary(Of RUNTIMESCRIPTOPRow, RUNTIMESCRIPTRow)
    ''' <summary>
    ''' Pending operation deletes, holding the script the operation belonged to when the delete
    ''' began.
    ''' </summary>
    Private m_dictOpDeleting As Dictionary(Of RUNTIMESCRIPTOPRow, RUNTIMESCRIPTRow)
    ''' <summary>
    ''' Filled and emptied in step with m_dictOpDeleting, so the removal notification can name the
    ''' item as well as the script.
    ''' </summary>
    Private m_dictOpItemDeleting As New Dictionary(Of RUNTIMESCRIPTOPRow, RUNTIMESCRIPTITEMRow)

    ''' <summary>
    ''' Used as a set of group rows whose name column is changing; the key and the value are the
    ''' same row, and only the key is tested later.
    ''' </summary>
    Private m_htScriptGroupNameChanging As Hashtable
    ''' <summary>
    ''' Same kind of set for script rows with a pending name change.
    ''' </summary>
    Private m_htScriptNameChanging As Hashtable
    Public Event ScriptAdded As ScriptAddedEventHandler
    Public Event ScriptRemoved As ScriptRemovedEventHandler
    Public Event ScriptNameChanged As ScriptNameChangedEventHandler
    Public Event RuntimeOpSourceChanged As RuntimeOpSourceChangedEventHandler
    Public Event RuntimeSourceChanged As RuntimeSourceChangedEventHandler

    Friend Sub RaiseScriptGroupNameChanged(ByVal Group As RUNTIMESCRIPTGROUPRow, ByVal NewName As String)
        'This function adds the proper bahvior to the RUNTIMESCRIPTGROUP
        'to AutoRaise the appropriate changed events.
        RaiseEvent ScriptGroupNameChanged(Group, NewName)
    End Sub

    Friend Sub RaiseScriptGroupAdded(ByVal Group As RUNTIMESCRIPTGROUPRow)
        'utility function to throw the ScriptGroup added events
        RaiseEvent ScriptGroupAdded(Group)
    End Sub

    Friend Sub RaiseScriptGroupRemoved(ByVal Group As RUNTIMESCRIPTGROUPRow)
        'utility function to throw the ScriptGroup removed events
        RaiseEvent ScriptGroupRemoved(Group)
    End Sub

    Friend Sub RaiseScriptNameChanged(ByVal Script As RUNTIMESCRIPTRow, ByVal NewName As String)
        'This function adds the proper bahvior to the RUNTIMESCRIPT
        'to AutoRaise the appropriate changed events.
        RaiseEvent ScriptNameChanged(Script, NewName)
    End Sub

    Friend Sub RaiseScriptAdded(ByVal Script As RUNTIMESCRIPTRow)
        'utility function to throw the Script added events
        RaiseEvent ScriptAdded(Script)
    End Sub

    Friend Sub RaiseScriptRemoved(ByVal Script As RUNTIMESCRIPTRow)
        'utility function to throw the Script removed events
        RaiseEvent ScriptRemoved(Script)
    End Sub

    Friend Sub RaiseRuntimeOpSourceChanged(ByVal ScriptOp As RUNTIMESCRIPTOPRow)
        'utility function to throw the ScriptOp source changed event
        RaiseEvent RuntimeOpSourceChanged(ScriptOp)
    End Sub

    Friend Sub RaiseRuntimeSourceChanged(ByVal Script As RUNTIMESCRIPTRow)
        'utility function to throw the RuntimeSourceChanged event
        RaiseEvent RuntimeSourceChanged(Script)
    End Sub

    ''' <summary>
    ''' Records a group row only when an existing row is edited, not when it is added or deleted.
    ''' </summary>
    Private Sub Script_RUNTIMESCRIPTGROUPRowChanging(ByVal sender As Object, ByVal e As RUNTIMESCRIPTGROUPRowChangeEvent)
        If e.Action = DataRowAction.Change Then
            ' Both versions must exist before the two reads below, which would fail on a row that
            ' lacks either one.
            If e.Row.HasVersion(DataRowVersion.Current) AndAlso e.Row.HasVersion(DataRowVersion.Proposed) Then
                ' Marks the row only when the column selected by ha.hy.d differs between its
                ' current and proposed value, so edits to other columns raise no name
                ' notification.
                If e.Row(ha.hy.d, DataRowVersion.Current) <> e.Row(ha.hy.d, DataRowVersion.Proposed) Then
                    m_htScriptGroupNameChanging(e.Row) = e.Row
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Runs after the edit is committed, so NAME already reads the new value that is passed to
    ''' listeners.
    ''' </summary>
    Private Sub Script_RUNTIMESCRIPTGROUPRowChanged(ByVal sender As Object, ByVal e As RUNTIMESCRIPTGROUPRowChangeEvent)
        If e.Action = DataRowAction.Change AndAlso m_htScriptGroupNameChanging.ContainsKey(e.Row) Then
            ' The mark is cleared before raising, so a listener that edits the row again starts
            ' with no stale entry.
            m_htScriptGroupNameChanging.Remove(e.Row)
            RaiseScriptGroupNameChanged(e.Row, e.Row.NAME)
        End If
    End Sub
    ''' <summary>
    ''' Same two-step pattern as the group handlers, applied to script rows and
    ''' m_htScriptNameChanging.
    ''' </summary>
    Private Sub Script_RUNTIMESCRIPTRowChanging(ByVal sender As Object, ByVal e As RUNTIMESCRIPTRowChangeEvent)
        If e.Action = DataRowAction.Change Then
            If e.Row.HasVersion(DataRowVersion.Current) AndAlso e.Row.HasVersion(DataRowVersion.Proposed) Then
                If e.Row(ha.hy.d, DataRowVersion.Current) <> e.Row(ha.hy.d, DataRowVersion.Proposed) Then
                    m_htScriptNameChanging(e.Row) = e.Row
                End If
            End If
        End If
    End Sub
    Private Sub Script_RUNTIMESCRIPTRowChanged(ByVal sender As Object, ByVal e As RUNTIMESCRIPTRowChangeEvent)
        If e.Action = DataRowAction.Change AndAlso m_htScriptNameChanging.ContainsKey(e.Row) Then
            m_htScriptNameChanging.Remove(e.Row)
            RaiseScriptNameChanged(e.Row, e.Row.NAME)
        End If
    End Sub

    Private Sub Item_RUNTIMESCRIPTITEMRowChanging(ByVal sender As Object, ByVal e As RUNTIMESCRIPTITEMRowChangeEvent)
        ' An add is recorded only for a row that is not deleted and already has a parent script;
        ' an item added with no script gets no ItemAdded notification.
        If e.Action = DataRowAction.Add AndAlso e.Row.RowState <> DataRowState.Deleted Then
            If e.Row.Script IsNot Nothing Then
                m_dictItemAdding(e.Row) = e.Row.Script
            End If
        ElseIf e.Action = DataRowAction.Change Then
            If e.Row.HasVersion(DataRowVersion.Current) AndAlso e.Row.HasVersion(DataRowVersion.Proposed) Then
                ' A change in the column selected by ha.hy.CI counts as a move; other column edits
                ' are ignored here.
                If e.Row(ha.hy.CI, DataRowVersion.Current) <> e.Row(ha.hy.CI, DataRowVersion.Proposed) Then
                    If e.Row.Script IsNot Nothing Then
                        ' The script captured at this point is the one later told about the move.
                        m_dictItemMoving(e.Row) = e.Row.Script
                    End If
                End If
            End If
        End If
    End Sub
    Private Sub Item_RUNTIMESCRIPTITEMRowChanged(ByVal sender As Object, ByVal e As RUNTIMESCRIPTITEMRowChangeEvent)
        ' The add check does not test the action, so any Changed event for a row still marked as
        ' adding completes it; the move branch runs only when no add is pending for that row.
        If m_dictItemAdding.ContainsKey(e.Row) Then
            Dim scr As RUNTIMESCRIPTRow = m_dictItemAdding.Item(e.Row)
            m_dictItemAdding.Remove(e.Row)
            ' The notification goes through the script row rather than a data set event, so only
            ' listeners of that script hear about the item.
            scr.RaiseItemAdded(e.Row)

        ElseIf e.Action = DataRowAction.Change AndAlso m_dictItemMoving.ContainsKey(e.Row) Then
            Dim scr As RUNTIMESCRIPTRow = m_dictItemMoving.Item(e.Row)
            m_dictItemMoving.Remove(e.Row)
            scr.RaiseItemMoved(e.Row)
        End If
    End Sub
    ''' <summary>
    ''' Captures the owning script while the row is still intact, so the Deleted handler does not
    ''' have to navigate from a removed row.
    ''' </summary>
    Private Sub Item_RUNTIMESCRIPTITEMRowDeleting(ByVal sender As Object, ByVal e As RUNTIMESCRIPTITEMRowChangeEvent)
        If e.Row.Script IsNot Nothing Then
            m_dictItemDeleting(e.Row) = e.Row.Script
        End If
    End Sub
    Private Sub Item_RUNTIMESCRIPTITEMRowDeleted(ByVal sender As Object, ByVal e As RUNTIMESCRIPTITEMRowChangeEvent)
        If m_dictItemDeleting.ContainsKey(e.Row) Then
            Dim op As RUNTIMESCRIPTOPRow
            ' Each operation that OpsFromItem returns for this item on the captured script is
            ' deleted before the item-removed notification, so listeners see the item's operations
            ' gone first.
            For Each op In m_dictItemDeleting.Item(e.Row).OpsFromItem(e.Row)
                op.Delete()
            Next
            ' The script is read again from the table, because the loop above only used it to find
            ' operations.
            Dim scr As RUNTIMESCRIPTRow = m_dictItemDeleting.Item(e.Row)
            m_dictItemDeleting.Remove(e.Row)
            scr.RaiseItemRemoved(e.Row)
        End If
    End Sub

    Private Sub Op_RUNTIMESCRIPTOPRowChanging(ByVal sender As Object, ByVal e As RUNTIMESCRIPTOPRowChangeEvent)
        ' An operation is tracked only when it is not deleted and both its item and that item's
        ' script exist; an orphan operation raises nothing.
        If e.Action = DataRowAction.Add AndAlso e.Row.RowState <> DataRowState.Deleted Then
            If e.Row.ScriptItem IsNot Nothing AndAlso e.Row.ScriptItem.Script IsNot Nothing Then
                m_dictOpAdding(e.Row) = e.Row.ScriptItem.Script
            End If
        End If
    End Sub

    Private Sub Op_RUNTIMESCRIPTOPRowChanged(ByVal sender As Object, ByVal e As RUNTIMESCRIPTOPRowChangeEvent)
        If m_dictOpAdding.ContainsKey(e.Row) Then
            ' The entry is removed before raising, so a failing listener cannot leave the row
            ' marked.
            Dim scr = m_dictOpAdding.Item(e.Row)
            m_dictOpAdding.Remove(e.Row)
            ' The item is read from the row at raise time, after the add has been committed.
            scr.RaiseOperationAdded(e.Row.ScriptItem, e.Row)
        End If
    End Sub

    Private Sub Op_RUNTIMESCRIPTOPRowDeleting(ByVal sender As Object, ByVal e As RUNTIMESCRIPTOPRowChangeEvent)
        ' Both the script and the item are captured now, and only when both exist, so the Deleted
        ' handler never needs to navigate from the removed row.
        If e.Row.ScriptItem IsNot Nothing AndAlso e.Row.ScriptItem.Script IsNot Nothing Then
            m_dictOpDeleting(e.Row) = e.Row.ScriptItem.Script
            m_dictOpItemDeleting(e.Row) = e.Row.ScriptItem
        End If
    End Sub

    Private Sub Op_RUNTIMESCRIPTOPRowDeleted(ByVal sender As Object, ByVal e As RUNTIMESCRIPTOPRowChangeEvent)
        ' The two pending tables are filled together, so a key found in m_dictOpDeleting also has
        ' an item in m_dictOpItemDeleting.
        If m_dictOpDeleting.ContainsKey(e.Row) Then
            Dim scr = m_dictOpDeleting.Item(e.Row)
            Dim itm = m_dictOpItemDeleting.Item(e.Row)
            m_dictOpDeleting.Remove(e.Row)
            m_dictOpItemDeleting.Remove(e.Row)
            ' Listeners get the item captured at delete time, not one read from the deleted row.
            scr.RaiseOperationRemoved(itm, e.Row)
        End If
    End Sub

    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class RUNTIMESCRIPTDataTable
        Inherits Global.System.Data.TypedTableBase(Of RUNTIMESCRIPTRow)
        
        Private columnSITEID As Global.System.Data.DataColumn
        
        Private columnID As Global.System.Data.DataColumn
        
        Private columnNAME As Global.System.Data.DataColumn
        
        Private columnGROUPID As Global.System.Data.DataColumn
        
        Private columnALIAS As Global.System.Data.DataColumn
        
        Private columnPROPID As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub New()
            ' The table name is set before InitClass runs between BeginInit and EndInit.
            MyBase.New
            Me.TableName = "RUNTIMESCRIPT"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            ' Copies only the settings that differ from the owning data set, so CaseSensitive,
            ' Locale and Namespace otherwise stay inherited; table must belong to a data set,
            ' since table.DataSet is read without a check.
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            ' After the base constructor restores the table from serialized data, InitVars is
            ' called, the same step Clone takes on a copy.
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property SITEIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSITEID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property IDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property NAMEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNAME
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property GROUPIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGROUPID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property ALIASColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnALIAS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property PROPIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPROPID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                ' Counts every row in the collection, including rows marked deleted whose changes
                ' have not yet been accepted.
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As RUNTIMESCRIPTRow
            Get
                ' An index outside the rows throws from the collection before the cast is
                ' attempted.
                Return CType(Me.Rows(index),RUNTIMESCRIPTRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event RUNTIMESCRIPTRowChanging As RUNTIMESCRIPTRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event RUNTIMESCRIPTRowChanged As RUNTIMESCRIPTRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event RUNTIMESCRIPTRowDeleting As RUNTIMESCRIPTRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event RUNTIMESCRIPTRowDeleted As RUNTIMESCRIPTRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Overloads Sub AddRUNTIMESCRIPTRow(ByVal row As RUNTIMESCRIPTRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Overloads Function AddRUNTIMESCRIPTRow(ByVal SITEID As Integer, ByVal ID As Decimal, ByVal NAME As String, ByVal parentRUNTIMESCRIPTGROUPRowByFK_RTS_IDIRTSCRIPTGROUP As RUNTIMESCRIPTGROUPRow, ByVal _ALIAS As String, ByVal parentRTPROPERTIESRowByFK_RTS_IDIPROP As RTPROPERTIESRow) As RUNTIMESCRIPTRow
            Dim rowRUNTIMESCRIPTRow As RUNTIMESCRIPTRow = CType(Me.NewRow,RUNTIMESCRIPTRow)
            Dim columnValuesArray() As Object = New Object() {SITEID, ID, NAME, Nothing, _ALIAS, Nothing}
            If (Not (parentRUNTIMESCRIPTGROUPRowByFK_RTS_IDIRTSCRIPTGROUP) Is Nothing) Then
                ' The parent's column at index 1 is copied, not the parent row itself.
                columnValuesArray(3) = parentRUNTIMESCRIPTGROUPRowByFK_RTS_IDIRTSCRIPTGROUP(1)
            End If
            If (Not (parentRTPROPERTIESRowByFK_RTS_IDIPROP) Is Nothing) Then
                columnValuesArray(5) = parentRTPROPERTIESRowByFK_RTS_IDIPROP(1)
            End If
            ' All values are assigned in one step before the row joins the table, so the add
            ' happens with the row already filled.
            rowRUNTIMESCRIPTRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowRUNTIMESCRIPTRow)
            Return rowRUNTIMESCRIPTRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function FindByID(ByVal ID As Decimal) As RUNTIMESCRIPTRow
            ' Find searches on the table's primary key, taking a single ID value, and returns
            ' Nothing when no row matches.
            Return CType(Me.Rows.Find(New Object() {ID}),RUNTIMESCRIPTRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            ' The base clone copies the schema, and InitVars is then run on the copy.
            Dim cln As RUNTIMESCRIPTDataTable = CType(MyBase.Clone,RUNTIMESCRIPTDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            ' The base class calls this when it needs a new empty table during clone or copy, so
            ' the result stays a RUNTIMESCRIPTDataTable.
            Return New RUNTIMESCRIPTDataTable()
        End Function
        
    End Class

End Class
