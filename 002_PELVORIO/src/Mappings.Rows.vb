Option Strict Off
Option Explicit On

Partial Public Class Mappings
    Inherits Global.System.Data.DataSet

    Partial Public Class MAPFROMSETRow
        Inherits Global.System.Data.DataRow

        ''' <summary>Me(Create) is the properties row of this from-set, made first when Create is True.</summary>
        Default Public Overloads ReadOnly Property Item(ByVal Create As Boolean) As MAPPROPERTIESRow
            Get
                Return Me.Properties(Create)
            End Get
        End Property

        Private Sub MakeProperties()
            Dim DS As Mappings = CType(Me.Table.DataSet, Mappings)
            If (Me.MAPPROPERTIESRow Is Nothing) Then
                Dim Name As String = If(Me.IsNAMENull, String.Empty, Me.NAME)
                Dim p As MAPPROPERTIESRow = DS.MAPPROPERTIES.NewMAPPROPERTIESRow
                p.SITEID = Me.SITEID
                p.ID = 0
                p.DatasetType = TBGlobals.DatasetTypes.DSMappings
                p.NAME = (Global.StringTable.Texts.PropertiesNamePrefix() & Name)
                p.MAPVALUESETRow = DS.MAPVALUESET.AddMAPVALUESETRow(Me.SITEID, 0, TBGlobals.DatasetTypes.DSMappings, (Global.StringTable.Texts.ValueSetNamePrefix() & Name))
                DS.MAPPROPERTIES.AddMAPPROPERTIESRow(p)
                Me.MAPPROPERTIESRow = p
            End If
        End Sub

        ''' <summary>Gives this from-set properties shaped like copyProp (see MAPPINGRow.MakePropertiesLike).</summary>
        Public Sub MakePropertiesLike(ByVal copyProp As MAPPROPERTIESRow)
            Dim DS As Mappings = CType(Me.Table.DataSet, Mappings)
            If (copyProp Is Nothing OrElse Not Me.MAPPROPERTIESRow Is Nothing) Then Return
            If Me.SITEID = copyProp.SITEID Then
                Me.MakeProperties()
            Else
                Dim Name As String = If(Me.IsNAMENull, String.Empty, Me.NAME)
                Dim p As MAPPROPERTIESRow = DS.MAPPROPERTIES.NewMAPPROPERTIESRow
                p.SITEID = Me.SITEID
                p.ID = 0
                p.DatasetType = TBGlobals.DatasetTypes.DSMappings
                p.NAME = (Global.StringTable.Texts.PropertiesNamePrefix() & Name)
                Dim vs As MAPVALUESETRow = DS.MAPVALUESET.NewMAPVALUESETRow
                vs.SITEID = Me.SITEID
                vs.ID = 0
                vs.DSTYPE = copyProp.DSTYPE
                vs.NAME = (Global.StringTable.Texts.ValueSetNamePrefix() & Name)
                DS.MAPVALUESET.AddMAPVALUESETRow(vs)
                p.MAPVALUESETRow = vs
                TBGlobals.SetAddLikeObject(vs.SITEID, copyProp.VALUESETID, vs)
                DS.MAPPROPERTIES.AddMAPPROPERTIESRow(p)
                Me.MAPPROPERTIESRow = p
                TBGlobals.SetAddLikeObject(p.SITEID, copyProp.ID, p)
            End If
        End Sub
    End Class

    Partial Public Class MAPFROMRow
        Inherits Global.System.Data.DataRow

        Private Sub MakeProperties()
            Dim DS As Mappings = CType(Me.Table.DataSet, Mappings)
            If (Me.MAPPROPERTIESRow Is Nothing) Then
                Dim p As MAPPROPERTIESRow = DS.MAPPROPERTIES.NewMAPPROPERTIESRow
                p.SITEID = Me.SITEID
                p.ID = 0
                p.DatasetType = TBGlobals.DatasetTypes.DSMappings
                p.NAME = (Global.StringTable.Texts.PropertiesNamePrefix() & CStr(Me.ID))
                p.MAPVALUESETRow = DS.MAPVALUESET.AddMAPVALUESETRow(Me.SITEID, 0, TBGlobals.DatasetTypes.DSMappings, (Global.StringTable.Texts.ValueSetNamePrefix() & CStr(Me.ID)))
                DS.MAPPROPERTIES.AddMAPPROPERTIESRow(p)
                Me.MAPPROPERTIESRow = p
            End If
        End Sub

        ''' <summary>Gives this source properties shaped like copyProp (see MAPPINGRow.MakePropertiesLike).</summary>
        Public Sub MakePropertiesLike(ByVal copyProp As MAPPROPERTIESRow)
            Dim DS As Mappings = CType(Me.Table.DataSet, Mappings)
            If (copyProp Is Nothing OrElse Not Me.MAPPROPERTIESRow Is Nothing) Then Return
            If Me.SITEID = copyProp.SITEID Then
                Me.MakeProperties()
            Else
                Dim p As MAPPROPERTIESRow = DS.MAPPROPERTIES.NewMAPPROPERTIESRow
                p.SITEID = Me.SITEID
                p.ID = 0
                p.DatasetType = TBGlobals.DatasetTypes.DSMappings
                p.NAME = (Global.StringTable.Texts.PropertiesNamePrefix() & CStr(Me.ID))
                Dim vs As MAPVALUESETRow = DS.MAPVALUESET.NewMAPVALUESETRow
                vs.SITEID = Me.SITEID
                vs.ID = 0
                vs.DSTYPE = copyProp.DSTYPE
                vs.NAME = (Global.StringTable.Texts.ValueSetNamePrefix() & CStr(Me.ID))
                DS.MAPVALUESET.AddMAPVALUESETRow(vs)
                p.MAPVALUESETRow = vs
                TBGlobals.SetAddLikeObject(vs.SITEID, copyProp.VALUESETID, vs)
                DS.MAPPROPERTIES.AddMAPPROPERTIESRow(p)
                Me.MAPPROPERTIESRow = p
                TBGlobals.SetAddLikeObject(p.SITEID, copyProp.ID, p)
            End If
        End Sub
    End Class

    Partial Public Class MAPPINGGROUPRow
        Inherits Global.System.Data.DataRow

        ''' <summary>Copies a mapping of another group into this group, with its properties and from-set.</summary>
        Public Function AddMappingLike(ByVal mp As MAPPINGRow, ByVal dsLayout As Layout, ByVal dsUserTables As UserTables, ByVal dsTableData As TableData, ByVal seq As Integer) As MAPPINGRow
            Dim ds As Mappings = CType(Me.Table.DataSet, Mappings)
            Dim n As MAPPINGRow = ds.MAPPING.NewMAPPINGRow
            Try
                n.FireChangeEvents = False
                n.SITEID = Me.SITEID
                n.ID = 0
                n.MAPPINGGROUPID = Me.ID
                If mp.IsNAMENull Then
                    n.SetNAMENull()
                Else
                    n.NAME = mp.NAME
                End If
                If seq <> -1 Then
                    n.SEQUENCE = seq
                ElseIf Not mp.IsSEQUENCENull Then
                    n.SEQUENCE = mp.SEQUENCE
                End If
                If Not mp.IsMAPTOIDNull Then
                    ' the target is the copy of the field when one was made, else the same field
                    Dim f As Layout.FIELDRow = TryCast(TBGlobals.GetAddLikeObject(Me.SITEID, mp.MAPTOID), Layout.FIELDRow)
                    Dim MapSet As MAPPINGSETRow = Me.MAPPINGSETRow
                    If f Is Nothing AndAlso MapSet IsNot Nothing AndAlso MapSet.OutputLayout IsNot Nothing AndAlso MapSet.OutputLayout.UsingFieldLookups Then
                        Dim dlf As Layout.FIELDRow = dsLayout.FIELD.FindByID(mp.MAPTOID)
                        If dlf IsNot Nothing Then f = MapSet.OutputLayout.GetLookupField(mp.MAPTOID, dlf.IsExternal(True))
                    End If
                    If f IsNot Nothing Then
                        n.MAPTOID = f.ID
                    Else
                        n.MAPTOID = mp.MAPTOID
                    End If
                End If
                n.MakePropertiesLike(mp.Properties)
                If mp.Properties IsNot Nothing Then
                    For Each v As MAPVALUERow In mp.Properties.Values(True)
                        n.Properties.AddValueLike(v)
                    Next
                End If
                ds.MAPPING.AddMAPPINGRow(n)
                TBGlobals.SetAddLikeObject(n.SITEID, mp.ID, n)
                If Not mp.IsMAPFROMSETIDNull AndAlso mp.MAPFROMSETRow IsNot Nothing Then
                    n.AddFromSetLike(Me.MAPPINGSETRow, mp.MAPFROMSETRow, dsLayout, dsUserTables, dsTableData)
                End If
            Finally
                n.FireChangeEvents = True
            End Try
            Return n
        End Function

        ''' <summary>Copies a condition of another group into this group, with its left and right from-sets.</summary>
        Public Function AddConditionLike(ByVal mc As MAPPINGCONDITIONRow, ByVal dsLayout As Layout, ByVal dsUserTables As UserTables, ByVal dsTableData As TableData) As MAPPINGCONDITIONRow
            Dim ds As Mappings = CType(Me.Table.DataSet, Mappings)
            Dim n As MAPPINGCONDITIONRow = ds.MAPPINGCONDITION.NewMAPPINGCONDITIONRow
            Try
                n.FireChangeEvents = False
                n.SITEID = Me.SITEID
                n.ID = 0
                n.MAPPINGGROUPID = Me.ID
                If Not mc.Is_OPERATORNull Then n._OPERATOR = mc._OPERATOR
                ds.MAPPINGCONDITION.AddMAPPINGCONDITIONRow(n)
                TBGlobals.SetAddLikeObject(n.SITEID, mc.ID, n)
                If Not mc.IsLEFTFROMIDNull AndAlso mc.MAPFROMSETRowByFK_LEFT_FROM IsNot Nothing Then
                    n.AddLeftFromSetLike(mc.MAPFROMSETRowByFK_LEFT_FROM, Me.MAPPINGSETRow, dsLayout, dsUserTables, dsTableData)
                End If
                If Not mc.IsRIGHTFROMIDNull AndAlso mc.MAPFROMSETRowByFK_RIGHT_FROM IsNot Nothing Then
                    n.AddRightFromSetLike(mc.MAPFROMSETRowByFK_RIGHT_FROM, Me.MAPPINGSETRow, dsLayout, dsUserTables, dsTableData)
                End If
            Finally
                n.FireChangeEvents = True
            End Try
            Return n
        End Function
    End Class

End Class
