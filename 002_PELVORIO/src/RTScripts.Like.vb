Partial Public Class RTScripts
    Inherits Global.System.Data.DataSet

    Partial Public Class RUNTIMESCRIPTGROUPRow
        Inherits Global.System.Data.DataRow

        ''' <summary>
        ''' Creates the RTPROPERTIES and RTVALUESET rows like those of another group, when this
        ''' group has none yet.
        ''' </summary>
        Public Sub MakePropertiesLike(ByVal copyProp As RTPROPERTIESRow)
            Dim ds As RTScripts = Me.Table.DataSet
            If copyProp IsNot Nothing AndAlso Me.RTPROPERTIESRow Is Nothing Then
                If Me.SITEID = copyProp.SITEID Then
                    Me.MakeProperties()
                Else
                    Dim p As RTPROPERTIESRow = ds.RTPROPERTIES.NewRTPROPERTIESRow
                    p.SITEID = Me.SITEID
                    p.ID = 0
                    p.DatasetType = copyProp.DatasetType
                    p.NAME = TB_DATASETTYPE_RTPROPERTIES & Me.NAME
                    Dim vs As RTVALUESETRow = ds.RTVALUESET.NewRTVALUESETRow
                    vs.SITEID = Me.SITEID
                    vs.ID = 0
                    vs.DSTYPE = copyProp.DSTYPE
                    vs.NAME = TB_DATASETYPE_RTVALUESET & Me.NAME
                    ds.RTVALUESET.AddRTVALUESETRow(vs)
                    p.RTVALUESETRow = vs
                    TBGlobals.SetAddLikeObject(vs.SITEID, copyProp.VALUESETID, vs)
                    ds.RTPROPERTIES.AddRTPROPERTIESRow(p)
                    Me.RTPROPERTIESRow = p
                    TBGlobals.SetAddLikeObject(p.SITEID, copyProp.ID, p)
                End If
            End If
        End Sub

    End Class

    Partial Public Class RUNTIMESCRIPTRow
        Inherits Global.System.Data.DataRow

        ''' <summary>
        ''' Adds a copy of an item, with its properties and ops, at the given sequence (-1 appends).
        ''' A data item from another site brings its layout along when this site has no copy of it yet.
        ''' </summary>
        Public Function AddScriptItemLike(ByVal Item As RUNTIMESCRIPTITEMRow, ByVal dsLayout As Layout, ByVal dsMappings As Mappings, ByVal dsUserTables As UserTables, ByVal dsTableData As TableData, ByVal dsReports As Reports, ByVal dsCodeLib As CodeLib, ByVal recCascades As Hashtable, ByVal recRelated As Hashtable, Optional ByVal Sequence As Integer = -1) As RUNTIMESCRIPTITEMRow
            Dim MasterData As RTScripts = Table.DataSet

            If Item.SITEID <> SITEID AndAlso Item.Type = RTScriptItemTypes.Data AndAlso dsLayout IsNot Nothing Then
                Dim srcLayout As Layout.DATALAYOUTRow = dsLayout.DATALAYOUT.FindByID(Item.LayoutID)
                If srcLayout IsNot Nothing AndAlso TBGlobals.GetAddLikeObject(SITEID, srcLayout.ID) Is Nothing AndAlso MasterData.TBLayout.DATALAYOUT.FindByID(srcLayout.ID) Is Nothing Then
                    For Each rList As Layout.RECORDLISTRow In srcLayout.RecordSet.RecordList(True)
                        If recCascades IsNot Nothing Then GetRecCascades(recCascades, rList)
                        If recRelated IsNot Nothing Then GetRecRelated(recRelated, rList)
                    Next
                    MasterData.TBLayout.DATALAYOUT.AddDataLayoutLike(srcLayout, dsUserTables, dsTableData, dsReports, dsCodeLib, recCascades, recRelated)
                End If
            End If

            Dim newItem As RUNTIMESCRIPTITEMRow = MasterData.RUNTIMESCRIPTITEM.NewRUNTIMESCRIPTITEMRow
            newItem.ID = 0
            newItem.Type = Item.Type
            newItem.SEQ = Sequence
            newItem = AddScriptItem(newItem)
            TBGlobals.SetAddLikeObject(newItem.SITEID, Item.ID, newItem)

            newItem.MakePropertiesLike(Item.Properties)
            If Item.Properties IsNot Nothing Then
                For Each v As RTVALUERow In Item.Properties.Values(True)
                    newItem.Properties.AddValueLike(v)
                Next
            End If

            For Each op As RUNTIMESCRIPTOPRow In Item.Ops(True)
                newItem.AddScriptOpLike(op, dsLayout, dsMappings, dsUserTables, dsTableData, dsCodeLib)
            Next

            Return newItem
        End Function

    End Class

End Class
