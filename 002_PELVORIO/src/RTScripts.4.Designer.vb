Partial Public Class RTScripts
    Inherits Global.System.Data.DataSet

    Partial Public Class RUNTIMESCRIPTOPRow
        Inherits Global.System.Data.DataRow

        Public Sub MakePropertiesLike(copyProp As RTPROPERTIESRow)
            Dim ds As RTScripts = Me.Table.DataSet

            If copyProp IsNot Nothing AndAlso Me.RTPROPERTIESRow Is Nothing Then
                If Me.SITEID = copyProp.SITEID Then
                    Me.MakeProperties()
                Else
                    Dim p As RTPROPERTIESRow = ds.RTPROPERTIES.NewRTPROPERTIESRow
                    If Me.IsNull(ds.RUNTIMESCRIPTOP.SITEIDColumn) Then
                        Me.SITEID = 0
                    End If

                    p.SITEID = Me.SITEID
                    p.ID = 0
                    p.DatasetType = copyProp.DatasetType
                    With p
                        .NAME = TB_DATASETTYPE_RTPROPERTIES & Me.Operation.ToString
                        Dim vs As RTVALUESETRow = ds.RTVALUESET.NewRTVALUESETRow
                        vs.SITEID = Me.SITEID
                        vs.ID = 0
                        vs.DSTYPE = copyProp.DSTYPE
                        vs.NAME = TB_DATASETYPE_RTVALUESET & Me.Operation.ToString

                        ds.RTVALUESET.AddRTVALUESETRow(vs)
                        .RTVALUESETRow = vs
                        SetAddLikeObject(vs.SITEID, copyProp.VALUESETID, vs)
                    End With
                    ds.RTPROPERTIES.AddRTPROPERTIESRow(p)

                    Me.RTPROPERTIESRow = p
                    SetAddLikeObject(p.SITEID, copyProp.ID, p)
                End If
            End If

        End Sub

    End Class

    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Public Class RTOBJECTINFORow
        Inherits Global.System.Data.DataRow

        Private tableRTOBJECTINFO As RTOBJECTINFODataTable

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRTOBJECTINFO = CType(Me.Table, RTOBJECTINFODataTable)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Property SITEID() As Integer
            Get
                Return CType(Me(Me.tableRTOBJECTINFO.SITEIDColumn), Integer)
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableRTOBJECTINFO.SITEIDColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Property OBJTYPE() As Integer
            Get
                Return CType(Me(Me.tableRTOBJECTINFO.OBJTYPEColumn), Integer)
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableRTOBJECTINFO.OBJTYPEColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Property OBJID() As Decimal
            Get
                Return CType(Me(Me.tableRTOBJECTINFO.OBJIDColumn), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableRTOBJECTINFO.OBJIDColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Property OBJDATA() As Byte()
            Get
                Try
                    Return CType(Me(Me.tableRTOBJECTINFO.OBJDATAColumn), Byte())
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OBJDATA' in table 'RTOBJECTINFO' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Byte())
                Me(Me.tableRTOBJECTINFO.OBJDATAColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Property DSTYPE() As Integer
            Get
                Try
                    Return CType(Me(Me.tableRTOBJECTINFO.DSTYPEColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DSTYPE' in table 'RTOBJECTINFO' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableRTOBJECTINFO.DSTYPEColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Function IsOBJDATANull() As Boolean
            Return Me.IsNull(Me.tableRTOBJECTINFO.OBJDATAColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Sub SetOBJDATANull()
            Me(Me.tableRTOBJECTINFO.OBJDATAColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Function IsDSTYPENull() As Boolean
            Return Me.IsNull(Me.tableRTOBJECTINFO.DSTYPEColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Sub SetDSTYPENull()
            Me(Me.tableRTOBJECTINFO.DSTYPEColumn) = Global.System.Convert.DBNull
        End Sub

        Public ReadOnly Property ObjectType As TBGlobals.ObjectTypes
            Get
                Return Me.OBJTYPE
            End Get
        End Property
        Public Property Source As String
            Get
                Dim vs As String = Nothing

                If Not Me.IsOBJDATANull AndAlso Me.OBJDATA.Length > 0 Then
                    vs = System.Text.Encoding.UTF8.GetString(TBGlobals.Decompress(TBGlobals.Decrypt(Me.SITEID, Me.OBJID, Me.OBJDATA)))
                End If

                Return vs
            End Get
            Set(value As String)
                If Not String.IsNullOrEmpty(value) Then
                    Me.OBJDATA = TBGlobals.Encrypt(Me.SITEID, Me.OBJID, TBGlobals.Compress(System.Text.Encoding.UTF8.GetBytes(value)))
                Else
                    If Not Me.IsOBJDATANull Then
                        Me.SetOBJDATANull()
                    End If
                End If
            End Set
        End Property

        Public Property ASM As Byte()
            Get
                Dim bsm As Byte() = Nothing

                If Not Me.IsOBJDATANull AndAlso Me.OBJDATA.Length > 0 Then
                    bsm = TBGlobals.Decompress(TBGlobals.Decrypt(Me.SITEID, Me.OBJID, Me.OBJDATA))
                End If

                ASM = bsm
            End Get
            Set(value As Byte())
                If value IsNot Nothing AndAlso value.Length > 0 Then
                    Me.OBJDATA = TBGlobals.Encrypt(Me.SITEID, Me.OBJID, TBGlobals.Compress(value))
                Else
                    If Not Me.IsOBJDATANull Then
                        Me.SetOBJDATANull()
                    End If
                End If
            End Set
        End Property
    End Class

    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class RUNTIMESCRIPTGROUPRow
        Inherits Global.System.Data.DataRow

        Private tableRUNTIMESCRIPTGROUP As RUNTIMESCRIPTGROUPDataTable

        Private Const PROPERTY_INDEX As Integer = 0
        Const HIDDEN_ORDER As Integer = 4
        Const TOOLTIP_ORDER As Integer = 45
        Const PROCDESC_ORDER As Integer = 46

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRUNTIMESCRIPTGROUP = CType(Me.Table, RUNTIMESCRIPTGROUPDataTable)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Property SITEID() As Integer
            Get
                Return CType(Me(Me.tableRUNTIMESCRIPTGROUP.SITEIDColumn), Integer)
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableRUNTIMESCRIPTGROUP.SITEIDColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Property ID() As Decimal
            Get
                Return CType(Me(Me.tableRUNTIMESCRIPTGROUP.IDColumn), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableRUNTIMESCRIPTGROUP.IDColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Property LIBID() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableRUNTIMESCRIPTGROUP.LIBIDColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LIBID' in table 'RUNTIMESCRIPTGROUP' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableRUNTIMESCRIPTGROUP.LIBIDColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Property NAME() As String
            Get
                Return CType(Me(Me.tableRUNTIMESCRIPTGROUP.NAMEColumn), String)
            End Get
            Set(ByVal value As String)
                Me(Me.tableRUNTIMESCRIPTGROUP.NAMEColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Property ACTIVESCRIPTID() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableRUNTIMESCRIPTGROUP.ACTIVESCRIPTIDColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ACTIVESCRIPTID' in table 'RUNTIMESCRIPTGROUP' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableRUNTIMESCRIPTGROUP.ACTIVESCRIPTIDColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Property _ALIAS() As String
            Get
                Try
                    Return CType(Me(Me.tableRUNTIMESCRIPTGROUP.ALIASColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ALIAS' in table 'RUNTIMESCRIPTGROUP' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableRUNTIMESCRIPTGROUP.ALIASColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Property PROPID() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableRUNTIMESCRIPTGROUP.PROPIDColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PROPID' in table 'RUNTIMESCRIPTGROUP' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableRUNTIMESCRIPTGROUP.PROPIDColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Property RTPROPERTIESRow() As RTPROPERTIESRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("FK_RTSG_IDIPROP")), RTPROPERTIESRow)
            End Get
            Set(ByVal value As RTPROPERTIESRow)
                Me.SetParentRow(value, Me.Table.ParentRelations("FK_RTSG_IDIPROP"))
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Function IsLIBIDNull() As Boolean
            Return Me.IsNull(Me.tableRUNTIMESCRIPTGROUP.LIBIDColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Sub SetLIBIDNull()
            Me(Me.tableRUNTIMESCRIPTGROUP.LIBIDColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Function IsACTIVESCRIPTIDNull() As Boolean
            Return Me.IsNull(Me.tableRUNTIMESCRIPTGROUP.ACTIVESCRIPTIDColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Sub SetACTIVESCRIPTIDNull()
            Me(Me.tableRUNTIMESCRIPTGROUP.ACTIVESCRIPTIDColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Function Is_ALIASNull() As Boolean
            Return Me.IsNull(Me.tableRUNTIMESCRIPTGROUP.ALIASColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Sub Set_ALIASNull()
            Me(Me.tableRUNTIMESCRIPTGROUP.ALIASColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Function IsPROPIDNull() As Boolean
            Return Me.IsNull(Me.tableRUNTIMESCRIPTGROUP.PROPIDColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Sub SetPROPIDNull()
            Me(Me.tableRUNTIMESCRIPTGROUP.PROPIDColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
        Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>
        Public Function GetRUNTIMESCRIPTRows() As RUNTIMESCRIPTRow()
            If (Me.Table.ChildRelations(TB_DATASETTYPE_RUNTIMESCRIPT) Is Nothing) Then
                Return New RUNTIMESCRIPTRow() {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations(TB_DATASETTYPE_RUNTIMESCRIPT)), RUNTIMESCRIPTRow())
            End If
        End Function

        Public Function ScriptInfo() As RTScripts
            Dim orig As RTScripts = Me.Table.DataSet
            Dim si As New SiteInfo
            si.Merge(New SiteInfo.TBSITERow() {orig.TBSite.SiteRow})
            Dim dsscri As New RTScripts(si)
            dsscri.EnforceConstraints = False

            dsscri.Merge(New RUNTIMESCRIPTGROUPRow() {Me})

            If Not Me.Properties Is Nothing Then
                dsscri.Merge(New RTPROPERTIESRow() {Me.Properties})

                If Not Me.Properties.RTVALUESETRow Is Nothing Then
                    dsscri.Merge(New RTVALUESETRow() {Me.Properties.RTVALUESETRow})

                    If Me.Properties.RTVALUESETRow.Values(True).Count > 0 Then
                        dsscri.Merge(Me.Properties.RTVALUESETRow.Values(True))
                    End If
                End If
            End If


            Dim sis As RUNTIMESCRIPTRow() = Me.Scripts
            For Each scr As RUNTIMESCRIPTRow In sis
                dsscri.Merge(scr.ScriptInfo)
            Next

            Return dsscri
        End Function

        Public Function Scripts(Optional SortBy As RUNTIMESCRIPTRow.RUNTIMESCRIPTSorts = RUNTIMESCRIPTRow.RUNTIMESCRIPTSorts.None) As RUNTIMESCRIPTRow()
            Dim af As RUNTIMESCRIPTRow() = DirectCast(CType(Me.Table.DataSet, RTScripts).RUNTIMESCRIPT.Select(String.Format("GROUPID = {0}", Me.ID), TB_EMPTY_STRING, System.Data.DataViewRowState.CurrentRows), RUNTIMESCRIPTRow())

            Select Case SortBy
                Case RUNTIMESCRIPTRow.RUNTIMESCRIPTSorts.ByName
                    Array.Sort(af, New RUNTIMESCRIPTRow.RUNTIMESCRIPTSortByName)

                Case RUNTIMESCRIPTRow.RUNTIMESCRIPTSorts.ByAlias
                    Array.Sort(af, New RUNTIMESCRIPTRow.RUNTIMESCRIPTSortByAlias)
            End Select

            Return af
        End Function

        Public Function VisibleScripts(Optional SortBy As RUNTIMESCRIPTRow.RUNTIMESCRIPTSorts = RUNTIMESCRIPTRow.RUNTIMESCRIPTSorts.None) As RUNTIMESCRIPTRow()
            Dim vf As New List(Of RUNTIMESCRIPTRow)

            Dim af As RUNTIMESCRIPTRow() = DirectCast(Me.Scripts(SortBy), RUNTIMESCRIPTRow())

            For Each f As RUNTIMESCRIPTRow In af
                If Not f.Hidden Then
                    vf.Add(f)
                End If
            Next

            Return vf.ToArray
        End Function

        Property Properties As RTPROPERTIESRow
            Get
                Properties = Me.RTPROPERTIESRow
            End Get
            Set(value As RTPROPERTIESRow)
                Me.RTPROPERTIESRow = value
            End Set
        End Property


        Public Function Script(ID As Decimal) As RUNTIMESCRIPTRow
            Return DirectCast(Me.Table.DataSet, RTScripts).RUNTIMESCRIPT.FindByID(ID)
        End Function

        Public Function Script(Name As String) As RUNTIMESCRIPTRow
            For Each f As RUNTIMESCRIPTRow In Me.Scripts
                If f.NAME = Name Then
                    Return f
                End If
            Next

            Return Nothing
        End Function

        Property ActiveScript As RUNTIMESCRIPTRow
            Get
                If Not Me.IsACTIVESCRIPTIDNull Then
                    Return Me.Script(Me.ACTIVESCRIPTID)
                Else
                    Return Nothing
                End If
            End Get
            Set(value As RUNTIMESCRIPTRow)
                If value Is Nothing Then
                    Me.SetACTIVESCRIPTIDNull()
                Else
                    Me.ACTIVESCRIPTID = value.ID
                End If
            End Set
        End Property

        Public Function AliasName() As String
            If Me.Is_ALIASNull OrElse Me._ALIAS.Trim = TB_EMPTY_STRING Then
                Return Me.NAME
            Else
                Return Me._ALIAS.Replace(TB_QUOTE, TB_PLACEHOLDER_QUOTE)
            End If
        End Function

        Public Function HasToolTip() As Boolean
            Return Not String.IsNullOrEmpty(Me.ToolTip)
        End Function

        Property ToolTip As String
            Get
                If Not Me.Properties Is Nothing Then
                    Dim v As RTVALUERow = Me.Properties.Value(PROPERTY_INDEX, TOOLTIP_ORDER)

                    If Not v Is Nothing AndAlso Not v.IsVALUETEXTNull Then
                        Return v.TextObject
                    End If
                End If

                Return Nothing
            End Get
            Set(value As String)
                If Me.Properties Is Nothing Then
                    Me.MakeProperties()
                End If

                Dim v As RTVALUERow = Me.Properties.Value(PROPERTY_INDEX, TOOLTIP_ORDER)

                If String.IsNullOrEmpty(value) Then
                    If Not v Is Nothing Then
                        v.Delete()
                    End If
                Else
                    If v Is Nothing Then
                        v = Me.Properties.AddTextValue(PROPERTY_INDEX, TOOLTIP_ORDER, TB_EMPTY_STRING, False)
                    End If
                    v.TextObject = value
                End If
            End Set
        End Property

        Property Hidden As Boolean
            Get
                If Not Me.Properties Is Nothing Then
                    Dim v As RTVALUERow = Me.Properties.Value(PROPERTY_INDEX, HIDDEN_ORDER)

                    If Not v Is Nothing AndAlso v.NumType = ValueTypes.vtBoolean Then
                        Return CBool(v.NumberObject)
                    End If
                End If

                Return False
            End Get
            Set(value As Boolean)
                If Me.Properties Is Nothing Then
                    Me.MakeProperties()
                End If

                Dim v As RTVALUERow = Me.Properties.Value(PROPERTY_INDEX, HIDDEN_ORDER)

                If v Is Nothing Then
                    Me.Properties.AddValue(PROPERTY_INDEX, HIDDEN_ORDER, value, Nothing)
                Else
                    v.NumberObject = value
                End If
            End Set
        End Property

        Public Function HasProcessDescription() As Boolean
            Return Not String.IsNullOrEmpty(Me.ProcessDescription)
        End Function

        Property ProcessDescription As String
            Get
                If Not Me.Properties Is Nothing Then
                    Dim v As RTVALUERow = Me.Properties.Value(PROPERTY_INDEX, PROCDESC_ORDER)

                    If Not v Is Nothing AndAlso Not v.IsVALUETEXTNull Then
                        Return v.TextObject
                    End If
                End If

                Return Nothing
            End Get
            Set(value As String)
                If Me.Properties Is Nothing Then
                    Me.MakeProperties()
                End If

                Dim v As RTVALUERow = Me.Properties.Value(PROPERTY_INDEX, PROCDESC_ORDER)

                If String.IsNullOrEmpty(value) Then
                    If Not v Is Nothing Then
                        v.Delete()
                    End If
                Else
                    If v Is Nothing Then
                        v = Me.Properties.AddTextValue(PROPERTY_INDEX, PROCDESC_ORDER, TB_EMPTY_STRING, False)
                    End If
                    v.TextObject = value
                End If
            End Set
        End Property

        Public Function AddScript(Scr As RUNTIMESCRIPTRow) As RUNTIMESCRIPTRow
            Dim ds As RTScripts = Me.Table.DataSet

            Scr.SITEID = Me.SITEID
            Scr.ScriptGroup = Me
            If Scr.IsNull(ds.RUNTIMESCRIPT.IDColumn) Then
                Scr.ID = 0
            End If

            If Scr.RowState = DataRowState.Detached Then
                ds.RUNTIMESCRIPT.AddRUNTIMESCRIPTRow(Scr)
            End If

            Return Scr
        End Function


        Public Function AddScript() As RUNTIMESCRIPTRow
            Dim ds As RTScripts = Me.Table.DataSet

            Dim sv As RUNTIMESCRIPTRow = ds.RUNTIMESCRIPT.NewRUNTIMESCRIPTRow
            sv.NAME = TB_RUNTIMESCRITPS_NAME

            Return Me.AddScript(sv)
        End Function

        Public Function AddScript(Name As String,
                                  Optional [Alias] As String = Nothing) As RUNTIMESCRIPTRow
            Dim ds As RTScripts = Me.Table.DataSet


            Dim sv As RUNTIMESCRIPTRow = ds.RUNTIMESCRIPT.NewRUNTIMESCRIPTRow
            With sv
                .NAME = Name
                If Not String.IsNullOrEmpty([Alias]) Then
                    ._ALIAS = [Alias]
                End If
            End With

            Return Me.AddScript(sv)
        End Function

        Public Function AddScriptLike(Script As RUNTIMESCRIPTRow,
                                      dsLayout As Layout,
                                      dsMappings As Mappings,
                                      dsUserTables As UserTables,
                                      dsTableData As TableData,
                                      dsReports As Reports,
                                      dsCodeLib As CodeLib,
                                      ByVal recCascades As Hashtable,
                                      ByVal recRelated As Hashtable,
                                      Optional CopyOf As Boolean = False) As RUNTIMESCRIPTRow
            Dim ds As RTScripts = Me.Table.DataSet

            Dim sv As RUNTIMESCRIPTRow = ds.RUNTIMESCRIPT.NewRUNTIMESCRIPTRow
            sv.ID = 0

            If CopyOf AndAlso Me.SITEID = Script.SITEID Then
                sv.NAME = TB_COPY_OF & Script.NAME
            Else
                If ds.RUNTIMESCRIPT.FindByName(Script.NAME) IsNot Nothing Then
                    sv.NAME = TB_COPY_OF & Script.NAME
                Else
                    sv.NAME = Script.NAME
                End If
            End If

            If Not Script.Is_ALIASNull Then
                sv._ALIAS = Script._ALIAS
            End If

            sv = Me.AddScript(sv)

            SetAddLikeObject(sv.SITEID, Script.ID, sv)

            sv.MakePropertiesLike(Script.Properties)
            If Script.Properties IsNot Nothing Then
                For Each v As RTVALUERow In Script.Properties.Values(True)
                    sv.Properties.AddValueLike(v)
                Next
            End If

            Dim sis As RUNTIMESCRIPTITEMRow() = Script.ScriptItems(True, True)
            For Each si As RUNTIMESCRIPTITEMRow In sis
                sv.AddScriptItemLike(si, dsLayout, dsMappings, dsUserTables, dsTableData, dsReports, dsCodeLib, recCascades, recRelated, -1)
            Next

            Dim ops As RUNTIMESCRIPTITEMRow() = sv.ScriptItems(True, True)
            For Each op As RUNTIMESCRIPTITEMRow In ops
                Dim soups As RUNTIMESCRIPTOPRow() = op.GetRUNTIMESCRIPTOPRows
                For Each soup As RUNTIMESCRIPTOPRow In soups
                    If soup.ScriptItemFromSeq > -1 Then
                        Dim ops2 As RUNTIMESCRIPTITEMRow() = sv.ScriptItems(True, True)
                        For Each op2 As RUNTIMESCRIPTITEMRow In ops2
                            If op2.SEQ = soup.ScriptItemFromSeq Then
                                soup.ScriptItemFrom = op2
                                Exit For
                            End If
                        Next
                    End If
                Next
            Next

            Return sv
        End Function

        Public Sub MakeProperties()
            Dim ds As RTScripts = Me.Table.DataSet

            If Me.RTPROPERTIESRow Is Nothing Then
                Dim p As RTPROPERTIESRow = ds.RTPROPERTIES.NewRTPROPERTIESRow
                If Me.IsNull(ds.RUNTIMESCRIPTGROUP.SITEIDColumn) Then
                    Me.SITEID = 0
                End If

                p.SITEID = Me.SITEID
                p.ID = 0
                p.DatasetType = DatasetTypes.DSRTScripts
                p.NAME = TB_DATASETTYPE_RTPROPERTIES & Me.NAME
                p.RTVALUESETRow = ds.RTVALUESET.AddRTVALUESETRow(Me.SITEID, 0, ValueSetTypes.ScriptItemProperty, TB_DATASETYPE_RTVALUESET & Me.NAME)

                ds.RTPROPERTIES.AddRTPROPERTIESRow(p)

                Me.RTPROPERTIESRow = p
            End If
        End Sub
    End Class

End Class
