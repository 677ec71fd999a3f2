' Extends the typed mapping row with helpers that link a mapping to its source set, its target
' layout field, a property set and a change event. SetFrom creates a from-set row on first use,
' giving it the mapping's name and site, and hands the parsing options to it. ToField resolves
' MAPTOID through the layout's FIELD table, and HasBreak, IsWriteIt and MapsTo build on that
' lookup, following field cascades. Properties are created on demand by MakeProperties or
' MakePropertiesLike, and Editable keeps its flag as a boolean value inside them. MappingsInfo
' gathers this row and its related rows into a standalone Mappings dataset.
Option Strict on

Partial Class Mappings
    Inherits Global.System.Data.DataSet

    Partial Public Class MAPPINGRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Array input is ignored and creates nothing. For other input, the existing from-set row
        ''' is reused. Otherwise a new one is built, and trans and replace are copied onto it only
        ''' at that point; after that they reach the row solely as arguments of its own SetFrom.
        ''' </summary>
        Public Sub SetFrom(ByVal FromObj As Object, Optional ByVal off As Integer = -1, Optional ByVal len As Integer = -1, Optional ByVal trim As Boolean = false, Optional ByVal strMod As String = "",Optional ByVal trans as UserTables.TABLELAYOUTRow = nothing, Optional byVal replace as UserTables.TABLELAYOUTRow = nothing)
            If Not IsArray(FromObj) Then
                Dim f As MAPFROMSETRow = Me.MAPFROMSETRow
                If (f Is Nothing) Then
                    Dim DS As Mappings = CType(Me.Table.DataSet,Mappings)
                    f = DS.tableMAPFROMSET.NewMAPFROMSETRow
                    With f
                        .NAME = Me.NAME
                        .SITEID = Me.SITEID
                        .ID = 0
                        If replace IsNot nothing then .replacements = replace
                        if trans IsNot nothing then .Translations = trans
                    End With
                    ' The new row is added to its table and then linked to this mapping, so a
                    ' later call finds it through MAPFROMSETRow instead of creating a second one.
                    DS.tableMAPFROMSET.AddMAPFROMSETRow(f)
                    Me.MAPFROMSETRow = f
                End If
                ' All options are passed on unchanged, followed by a fixed False as the last
                ' argument.
                f.SetFrom(FromObj, off ,len,trim,strMod,trans,replace,False)
            End If
        End Sub
        
        ''' <summary>
        ''' Thin wrapper that exposes the generated MAPPINGGROUPRow relation under a shorter name.
        ''' </summary>
        Public Property MappingGroup() As MAPPINGGROUPRow
            Get
                Return MAPPINGGROUPRow
            End Get
            Set
                Me.MAPPINGGROUPRow = value
            End Set
        End Property
        
        Public Property Properties() As MAPPROPERTIESRow
            Get
                Return MAPPROPERTIESRow
            End Get
            Set
                MAPPROPERTIESRow = value
            End Set
        End Property
        
        ''' <summary>
        ''' Returns True unless a properties row exists and its value at (0,2) is typed vtBoolean,
        ''' so a missing or non-boolean value reads as editable. The setter creates the properties
        ''' on demand.
        ''' </summary>
        Public Property Editable() As Boolean
            Get
                If (Not (Properties) Is Nothing) Then
                    Dim Value As MAPVALUERow = Properties.Value(0,2)
                    If ((Not (Value) Is Nothing)  _
                                AndAlso (Value.NumType = Global.PELVORIO.TBGlobals.ValueTypes.vtBoolean)) Then
                        Return CType(Value.NumberObject,Boolean)
                    End If
                End If
                Return True
            End Get
            Set
                If (Properties is Nothing) Then
                    MakeProperties()
                End If
                Dim mv As MAPVALUERow = Properties.Value(0,2)
                If (mv Is Nothing) Then
                    ' With no value yet at (0,2), a new number value is added there; otherwise the
                    ' existing row's NumberObject is overwritten.
                    Properties.AddNumberValue(0,2, value)
                Else
                    mv.NumberObject = value
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' False when there is no target field; otherwise the result of the field's IsBreak(True).
        ''' </summary>
        Public ReadOnly Property HasBreak() As Boolean
            Get
                If ToField is Nothing then Return False
                If (ToField.IsBreak(True))
                    Return True
                Else
                    Return False
                End If
            End Get
        End Property
        
        ''' <summary>
        ''' True when the target field, or any field returned by its CascadesTo(True), has WriteIt
        ''' set. A mapping with no target field is never written.
        ''' </summary>
        Public ReadOnly Property IsWriteIt() As Boolean
            Get
                Dim fld As Layout.FIELDRow = Me.ToField
                If Not fld Is Nothing Then
                    If fld.WriteIt Then Return True
                    For Each c As Layout.FIELDROW In fld.CascadesTo(True)
                        If c.WriteIt Then Return True
                    Next
                End If
                Return False
            End Get
        End Property

        '''<summary>Returns True if this mapping Maps its value to the record specified in the parameter </summary>
        Public ReadOnly Property MapsTo(ByVal Rec as Layout.RECORDRow) as Boolean
            Get
                ' A null MAPTOID means the mapping has no target, so it maps to no record.
                ' Otherwise the target field's own record is checked first, then its cascades.
                if Me.IsMAPTOIDNull then return false
                If Me.ToField.RECORDID = Rec.ID Then Return true
                If Me.ToField.CascadesTo(Rec) Then Return True
                Return False
            End Get
        End Property
        '''<summary>Returns True if this mapping Maps its value to the field specified in the parameter </summary>
        Public ReadOnly Property MapsTo(ByVal fld as Layout.FIELDRow) as Boolean
            Get
                if Me.IsMAPTOIDNull then return false
                If Me.ToField.ID = fld.ID Then Return true
                If Me.ToField.CascadesTo(fld) Then Return True
                Return False
            End Get
        End Property
        
        ''' <summary>
        ''' The getter looks the ID up in the layout's FIELD table and yields Nothing when MAPTOID
        ''' is null or no field matches. The setter stores only the field's ID, and Nothing clears
        ''' it.
        ''' </summary>
        Public Property ToField() As Layout.FIELDRow
            Get
                Dim DS as Mappings = ctype(Me.Table.DataSet,Mappings)
                Dim f As Layout.FIELDRow = Nothing
                If Not (Me.IsMAPTOIDNull) Then
                    f = DS.TBLayout.FIELD.FindByID(MAPTOID)
                End If
                Return f
            End Get
            Set
                If (value Is Nothing) Then
                    Me.SetMAPTOIDNull
                Else
                    Me.MAPTOID = value.ID
                End If
            End Set
        End Property
        
        '''<summary>Properties is automatically deleted when a Mapping is deleted</summary>
        Public Function AddProperties(ByVal Prop As MAPPROPERTIESRow) As MAPPROPERTIESRow
            ' Adds the caller's row to the table before linking it, and returns that same row.
            Dim DS as Mappings = ctype(Me.Table.DataSet,Mappings)
            DS.MAPPROPERTIES.AddMAPPROPERTIESRow(Prop)
            Me.MAPPROPERTIESRow = Prop
            Return Prop
        End Function
        
        ''' <summary>
        ''' Does nothing when properties already exist. Otherwise it builds a properties row and a
        ''' value set, both named with a string-table prefix followed by the mapping's NAME and
        ''' typed DSMappings. The value set is added first so the properties row can point to it
        ''' before that row itself is added.
        ''' </summary>
        Private Sub MakeProperties()
            Dim DS as Mappings = ctype(Me.Table.DataSet,Mappings)
            If (Me.MAPPROPERTIESRow Is Nothing) Then
                Dim p As MAPPROPERTIESRow = DS.MAPPROPERTIES.NewMAPPROPERTIESRow
                p.SITEID = Me.SITEID
                p.ID = 0
                p.DatasetType = Global.PELVORIO.TBGlobals.DatasetTypes.DSMappings
                p.NAME = (Global.StringTable.Texts.PropertiesNamePrefix() & Me.NAME)
                p.MAPVALUESETRow = DS.MAPVALUESET.AddMAPVALUESETRow(Me.SITEID, 0, Global.PELVORIO.TBGlobals.DatasetTypes.DSMappings, (Global.StringTable.Texts.ValueSetNamePrefix() & Me.NAME))
                DS.MAPPROPERTIES.AddMAPPROPERTIESRow(p)
                Me.MAPPROPERTIESRow = p
            End If
        End Sub
        
        '''<summary>If the MAPPINGROW does not contain properties (i.e. MAPPROPERTIESRow is Nothing),
        ''' then properties are created in this MAPPINGROW that are identical in structure to those in the 
        ''' MAPPROPERTIESROW that is specified.</summary>
        ''' <param name="copyProp">The MAPPROPERTIES row which should be used as a template to add likeobjects to 
        ''' the current MAPPING datasets for 1.) MAPPROPERTIES, 2.) all MAPVALUESETROWS and 3.) all MAPVALUEROWS.
        ''' This currently only works for MAPVALUEROWS with a NUMTYPE of vtString as it uses the setLikeObject of
        ''' MAPVALUEROW that dictates that only vtString can be used with setting NUMBERSTRING.</param>
        Public Sub MakePropertiesLike(ByVal copyProp As MAPPROPERTIESRow)
            Dim DS as Mappings = ctype(Me.Table.DataSet,Mappings)
            ' No template, or existing properties, leaves the mapping unchanged.
            If (copyProp Is Nothing OrElse Not Me.MAPPROPERTIESRow Is Nothing) Then Return
            If Me.SITEID = copyProp.SITEID Then
                ' On the same site, only empty properties are created; the template's values are
                ' not copied.
                Me.MakeProperties
            Else
                
                Dim p As MAPPROPERTIESRow = DS.MAPPROPERTIES.NewMAPPROPERTIESRow
                p.SITEID = Me.SITEID
                p.ID = 0
                p.DatasetType = Global.PELVORIO.TBGlobals.DatasetTypes.DSMappings
                p.NAME = (Global.StringTable.Texts.PropertiesNamePrefix() & Me.NAME)
                Dim vs As MAPVALUESETRow = DS.MAPVALUESET.NewMAPVALUESETRow
                With vs
                    .SITEID = Me.SITEID
                    .ID = 0
                    ' Unlike MakeProperties, the value set takes its DSTYPE from the template
                    ' instead of DSMappings.
                    .DSTYPE = copyProp.DSTYPE
                    .NAME = (Global.StringTable.Texts.ValueSetNamePrefix() & Me.NAME)
                    DS.MAPVALUESET.AddMAPVALUESETRow(vs)
                    p.MAPVALUESETRow = vs
                    ' The value set is added and linked before SetAddLikeObject receives it along
                    ' with the template's VALUESETID.
                    TBGlobals.SetAddLikeObject(vs.SITEID,copyProp.VALUESETID,vs)
                end with
                DS.MAPPROPERTIES.AddMAPPROPERTIESRow(p)
                Me.MAPPROPERTIESRow = p
                ' The template's own ID is passed with the new properties row, after that row has
                ' been added and linked.
                TBGlobals.SetAddLikeObject(p.SITEID,copyProp.ID,p)
            End If
        End Sub
        
        ''' <summary>
        ''' Builds a SiteInfo holding only the current site row and the layout, and wraps it in a
        ''' new Mappings. It then merges in copies of this row, the dataset behind its properties'
        ''' PropInfo, and the from-set's own MappingsInfo. The source dataset is left unchanged.
        ''' </summary>
        Public Function MappingsInfo() As Mappings
            Dim DS As Mappings = CType(Me.Table.DataSet,Mappings)
            Dim SI As New SiteInfo
            SI.Merge(New SiteInfo.TBSITERow() {DS.TBSite.SiteRow()})
            SI.SetTBLayout(DS.TBLayout,  False)
            Dim mInfo As New Mappings(SI)
            ' Constraints are off because rows are merged one piece at a time, and some related
            ' rows may never arrive.
            mInfo.EnforceConstraints = false 
            mInfo.Merge(New MAPPINGROW() {Me})
            If (Not (Me.MAPPROPERTIESRow) Is Nothing) Then
                mInfo.Merge(Me.MAPPROPERTIESRow.PropInfo.Table.DataSet)
            End If
            If Not me.IsMAPFROMSETIDNull then mInfo.Merge(me.MAPFROMSETRow.MappingsInfo)
            Return mInfo
        End Function
        
        Public Delegate Sub MappingChangedEventHandler(ByVal Mapping As MAPPINGROW)
        
        ''' <summary>
        ''' When m_bFireEvents is off, no event is raised; m_bMissedEvent is set instead to record
        ''' that a change happened while events were suppressed.
        ''' </summary>
        Friend Sub RaiseMappingChanged()
            If (Me.m_bFireEvents) Then
                RaiseEvent MappingChanged(Me)
            Else
                Me.m_bMissedEvent = true
            End If
        End Sub
    End Class
End Class
