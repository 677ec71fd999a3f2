Option Strict Off
Option Explicit On

Partial Public Class Mappings
    Inherits Global.System.Data.DataSet

    Private Sub MapGroup_MAPPINGGROUPRowChanging(ByVal sender As Object, ByVal e As MAPPINGGROUPRowChangeEvent)
        If e.Action = DataRowAction.Add AndAlso e.Row.RowState <> DataRowState.Deleted Then
            m_dictMapGroupAdding(e.Row) = e.Row.MAPPINGSETRow
        End If
    End Sub

    Private Sub MapGroup_MAPPINGGROUPRowChanged(ByVal sender As Object, ByVal e As MAPPINGGROUPRowChangeEvent)
        If m_dictMapGroupAdding.ContainsKey(e.Row) Then
            m_dictMapGroupAdding.Remove(e.Row)
            If e.Row.MAPPINGSETRow IsNot Nothing Then e.Row.MAPPINGSETRow.RaiseGroupAdded(e.Row)
        ElseIf e.Action = DataRowAction.Change Then
            e.Row.RaiseGroupChanged()
        End If
    End Sub

    Private Sub MapGroup_MAPPINGGROUPRowDeleting(ByVal sender As Object, ByVal e As MAPPINGGROUPRowChangeEvent)
        m_dictMapGroupDeleting(e.Row) = e.Row.MAPPINGSETRow
    End Sub

    Private Sub MapGroup_MAPPINGGROUPRowDeleted(ByVal sender As Object, ByVal e As MAPPINGGROUPRowChangeEvent)
        If m_dictMapGroupDeleting.ContainsKey(e.Row) Then
            Dim MapSet As MAPPINGSETRow = m_dictMapGroupDeleting(e.Row)
            m_dictMapGroupDeleting.Remove(e.Row)
            If MapSet IsNot Nothing Then MapSet.RaiseGroupRemoved(e.Row)
        End If
    End Sub

    Private Sub Mapping_MappingRowChanging(ByVal sender As Object, ByVal e As MAPPINGRowChangeEvent)
        If e.Action = DataRowAction.Add AndAlso e.Row.RowState <> DataRowState.Deleted Then
            m_dictMappingAdding(e.Row) = e.Row.MAPPINGGROUPRow
        End If
    End Sub

    Private Sub Mapping_MappingRowChanged(ByVal sender As Object, ByVal e As MAPPINGRowChangeEvent)
        If m_dictMappingAdding.ContainsKey(e.Row) Then
            m_dictMappingAdding.Remove(e.Row)
            If e.Row.MAPPINGGROUPRow IsNot Nothing Then e.Row.MAPPINGGROUPRow.RaiseGroupChanged()
        ElseIf e.Action = DataRowAction.Change Then
            e.Row.RaiseMappingChanged()
        End If
    End Sub

    Private Sub Mapping_MappingRowDeleting(ByVal sender As Object, ByVal e As MAPPINGRowChangeEvent)
        m_dictMappingDeleting(e.Row) = e.Row.MAPPINGGROUPRow
    End Sub

    Private Sub Mapping_MappingRowDeleted(ByVal sender As Object, ByVal e As MAPPINGRowChangeEvent)
        If m_dictMappingDeleting.ContainsKey(e.Row) Then
            Dim MapGroup As MAPPINGGROUPRow = m_dictMappingDeleting(e.Row)
            m_dictMappingDeleting.Remove(e.Row)
            If MapGroup IsNot Nothing Then MapGroup.RaiseGroupChanged()
        End If
    End Sub

    Private Sub Mapping_MAPPINGCONDITIONRowChanging(ByVal sender As Object, ByVal e As MAPPINGCONDITIONRowChangeEvent)
        If e.Action = DataRowAction.Add AndAlso e.Row.RowState <> DataRowState.Deleted Then
            m_dictConditionAdding(e.Row) = e.Row.MAPPINGGROUPRow
        End If
    End Sub

    Private Sub Mapping_MAPPINGCONDITIONRowChanged(ByVal sender As Object, ByVal e As MAPPINGCONDITIONRowChangeEvent)
        If m_dictConditionAdding.ContainsKey(e.Row) Then
            m_dictConditionAdding.Remove(e.Row)
            If e.Row.MAPPINGGROUPRow IsNot Nothing Then e.Row.MAPPINGGROUPRow.RaiseGroupChanged()
        ElseIf e.Action = DataRowAction.Change Then
            e.Row.RaiseMappingConditionChanged()
        End If
    End Sub

    Private Sub Mapping_MAPPINGCONDITIONRowDeleting(ByVal sender As Object, ByVal e As MAPPINGCONDITIONRowChangeEvent)
        m_dictConditionDeleting(e.Row) = e.Row.MAPPINGGROUPRow
    End Sub

    Private Sub Mapping_MAPPINGCONDITIONRowDeleted(ByVal sender As Object, ByVal e As MAPPINGCONDITIONRowChangeEvent)
        If m_dictConditionDeleting.ContainsKey(e.Row) Then
            Dim MapGroup As MAPPINGGROUPRow = m_dictConditionDeleting(e.Row)
            m_dictConditionDeleting.Remove(e.Row)
            If MapGroup IsNot Nothing Then MapGroup.RaiseGroupChanged()
        End If
    End Sub

    ''' <summary>A changed value reports a change of the mappings and groups whose properties hold it.</summary>
    Private Sub MapValueRowChanged(ByVal sender As Object, ByVal e As MAPVALUERowChangeEvent)
        If e.Row.RowState = DataRowState.Deleted OrElse e.Row.MAPVALUESETRow Is Nothing Then Return
        For Each Prop As MAPPROPERTIESRow In e.Row.MAPVALUESETRow.GetMAPPROPERTIESRows
            For Each Map As MAPPINGRow In Prop.GetMAPPINGRows
                Map.RaiseMappingChanged()
            Next
            For Each MapGroup As MAPPINGGROUPRow In Prop.GetMAPPINGGROUPRows
                MapGroup.RaiseGroupChanged()
            Next
        Next
    End Sub

    ''' <summary>A changed source reports a change of the mappings and conditions that use its from-set.</summary>
    Private Sub MapFromRowChanged(ByVal sender As Object, ByVal e As MAPFROMRowChangeEvent)
        If e.Row.RowState = DataRowState.Deleted OrElse e.Row.MAPFROMSETRow Is Nothing Then Return
        For Each Map As MAPPINGRow In e.Row.MAPFROMSETRow.GetMAPPINGRows
            Map.RaiseMappingChanged()
        Next
        For Each Cond As MAPPINGCONDITIONRow In e.Row.MAPFROMSETRow.GetMAPPINGCONDITIONRowsByFK_LEFT_FROM
            Cond.RaiseMappingConditionChanged()
        Next
        For Each Cond As MAPPINGCONDITIONRow In e.Row.MAPFROMSETRow.GetMAPPINGCONDITIONRowsByFK_RIGHT_FROM
            Cond.RaiseMappingConditionChanged()
        Next
    End Sub

    Partial Public Class MAPPINGGROUPRow
        Inherits Global.System.Data.DataRow

        Public Delegate Sub GroupChangedEventHandler(ByVal MapGroup As MAPPINGGROUPRow)

        Friend Sub RaiseGroupChanged()
            If m_bFireEvents Then
                RaiseEvent GroupChanged(Me)
            Else
                m_bMissedEvent = True
            End If
        End Sub
    End Class

End Class
