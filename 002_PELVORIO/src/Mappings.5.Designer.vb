Partial Public Class Mappings
    Inherits DataSet
    
    Partial Public Class MAPFROMRow
        Inherits DataRow
        Implements IComparable
        
        Public Enum MAPFROMFormats
            
            LJ
            
            RJLZF
            
            RJLBF
        End Enum
        
        Public Enum MAPFROMTRANSDefaults
            
            Input
            
            [Nothing]
            
            Constant
        End Enum
        
        Public Property Replacements() As UserTables.TABLELAYOUTRow
            Get
                Dim ReplaceTable As UserTables.TABLELAYOUTRow = Nothing
                If Me.IsFromConstant AndAlso Not Me.IsFromSystemField Then
                    'constants have no replacements
                    RemoveReplacementsTable()
                Else
                    If Not Me.Properties(False) Is Nothing Then
                        Dim val As MAPVALUERow
                        val = Me.Properties(False).Value(0, 8)
                        If Not val Is Nothing AndAlso Not val.NumberObject Is Nothing Then
                            ReplaceTable = CType(val.NumberObject,UserTables.TABLELAYOUTRow)
                        End If
                    End If
                End If
                Return ReplaceTable
            End Get
            Set
                Dim ReplaceTable As UserTables.TABLELAYOUTRow = Nothing
                Dim val As MAPVALUERow = Nothing
                If Not Me.Properties(False) Is Nothing Then
                    val = Me.Properties(False).Value(0, 8)
                    If Not val Is Nothing Then
                        ReplaceTable = CType(val.NumberObject,UserTables.TABLELAYOUTRow)
                    End If
                End If
                If Not ReplaceTable Is Nothing Then
                    RemoveReplacementsTable()
                End If
                If Not value Is Nothing Then
                    Dim ds As New DataSet
                    value.GetData(ds)
                    If Not ds Is Nothing AndAlso ds.Tables(0).Rows.Count > 0 Then
                        ReplaceTable = MakeReplaceTable()
                        ds.Tables(0).TableName = ReplaceTable.NAME
                        ReplaceTable.PutData(ds)
                    End If
                End If
            End Set
        End Property
        
        Public Function MakeReplaceTable() As UserTables.TABLELAYOUTRow
            Dim ReplaceTable As UserTables.TABLELAYOUTRow = CType(Me.Table.DataSet,Mappings).TBUserTables.TABLELAYOUT.AddTableLayout(Me.SITEID, String.Format(TBGlobals.USERTABLE_REPLACEFROM_FORMAT, Me.ID), 64, Nothing, 0D)
            Dim dataType As TBGlobals.DataTypes = TBGlobals.DataTypes.None
            Dim fieldLength As Integer = 0
            Dim fieldDecimals As Integer = 0
            Dim defaultValue As Object
            Dim fieldFormat As Object
            If Me.IsFromDLField Then
                Dim fld As Layout.FIELDRow = CType(Me.MapFrom,Layout.FIELDRow)
                dataType = CType(fld.DATATYPE,TBGlobals.DataTypes)
                fieldLength = fld.Length
                fieldDecimals = fld.Decimals
                defaultValue = fld.Default
                fieldFormat = fld.CurrentFormat.Format
            ElseIf Me.IsFromTblField Then
                Dim tfld As UserTables.TABLEFIELDRow = CType(Me.MapFrom,UserTables.TABLEFIELDRow)
                dataType = CType(tfld.DATATYPE,TBGlobals.DataTypes)
                fieldLength = tfld.LENGTH
                fieldDecimals = tfld.DECIMALLENGTH
                defaultValue = tfld.Default
                fieldFormat = tfld.FORMAT
            ElseIf Me.IsFromSystemField Then
                dataType = TBGlobals.DataTypes.Date
                fieldLength = 250
                fieldDecimals = 0
            Else
                Throw New Exception("")
            End If
            ReplaceTable.AddField("", "", Nothing, "", dataType, fieldLength, fieldDecimals, True, 0)
            ReplaceTable.AddField("", "", Nothing, "", TBGlobals.DataTypes.String, Math.Max(fieldLength, 250), 0, False, 0)
            ReplaceTable.CaseSensitive = True
            ReplaceTable.GenerateCode()
            If Me.Properties(False) Is Nothing Then
                MakeProperties()
            End If
            Dim val As MAPVALUERow = Me.Properties(False).Value(0, 8)
            If val Is Nothing Then
                Me.Properties(False).AddNumberValue(0, 8, ReplaceTable)
            Else
                val.NumberObject = ReplaceTable
            End If
            Return ReplaceTable
        End Function
        
        Public Overrides Function ToString() As String
            If Me.IsFromConstant Then
                Return DirectCast(Me.MapFrom,String)
            ElseIf Me.IsFromAnyField Then
                Dim desc As String
                If TypeOf Me.MapFrom Is Layout.FIELDRow Then
                    desc = CType(Me.MapFrom,Layout.FIELDRow).AliasName()
                ElseIf TypeOf Me.MapFrom Is UserTables.TABLEFIELDRow Then
                    desc = CType(Me.MapFrom,UserTables.TABLEFIELDRow).AliasName()
                Else
                    desc = ""
                End If
                If Me.Length > 0 Then
                    desc = desc & "" & CStr(Me.Offset) & "" & CStr(Me.Length) & ""
                End If
                Return desc
            Else
                Return ""
            End If
        End Function
        
        Public Function MappingsInfo() As Mappings
            Dim ms As Mappings = CType(Me.Table.DataSet,Mappings)
            Dim si As New SiteInfo
            si.Merge(New SiteInfo.TBSITERow() {ms.TBSite.SiteRow()})
            si.SetTBLayout(ms.TBLayout, False)
            Dim info As New Mappings(si)
            info.EnforceConstraints = False
            info.Merge(New MAPFROMRow() {Me})
            If (Not (Me.MAPPROPERTIESRow) Is Nothing) Then
                info.Merge(Me.MAPPROPERTIESRow.PropInfo.Table.DataSet)
            End If
            Return info
        End Function
        
        Public Function CompareTo(ByVal obj As Object) As Integer Implements System.IComparable.CompareTo
            Dim row1 As MAPFROMRow = DirectCast(obj,MAPFROMRow)
            Return (Me.SEQUENCE - row1.SEQUENCE)
        End Function
        
        Public Function AddProperties(ByVal Prop As MAPPROPERTIESRow) As MAPPROPERTIESRow
            Dim ms As Mappings = CType(Me.Table.DataSet,Mappings)
            ms.MAPPROPERTIES.AddMAPPROPERTIESRow(Prop)
            Return Prop
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class MAPFROMSETRow
        Inherits DataRow
        
        Private tableMAPFROMSET As MAPFROMSETDataTable
        
        Private Const PROPERTY_INDEX As Integer = 0
        
        Private Const TRANSLATE_ORDER As Integer = 8
        
        Private Const REPLACE_ORDER As Integer = 9
        
        Private Const MF_TRANSLATE_ORDER As Integer = 7
        
        Private Const MF_REPLACE_ORDER As Integer = 8
        
        Private Const TRANSLATE_DEFAULT_ORDER As Integer = 12
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableMAPFROMSET = CType(Me.Table,MAPFROMSETDataTable)
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property SITEID() As Integer
            Get
                Return CType(Me(Me.tableMAPFROMSET.SITEIDColumn),Integer)
            End Get
            Set
                Me(Me.tableMAPFROMSET.SITEIDColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ID() As Decimal
            Get
                Return CType(Me(Me.tableMAPFROMSET.IDColumn),Decimal)
            End Get
            Set
                Me(Me.tableMAPFROMSET.IDColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property NAME() As String
            Get
                Try 
                    Return CType(Me(Me.tableMAPFROMSET.NAMEColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column NAME in table MAPFROMSET is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMAPFROMSET.NAMEColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property PROPID() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableMAPFROMSET.PROPIDColumn),Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column PROPID in table MAPFROMSET is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMAPFROMSET.PROPIDColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property MAPPROPERTIESRow() As MAPPROPERTIESRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("FK_MFS_IDIPROP")),MAPPROPERTIESRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("FK_MFS_IDIPROP"))
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function IsNAMENull() As Boolean
            Return Me.IsNull(Me.tableMAPFROMSET.NAMEColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub SetNAMENull()
            Me(Me.tableMAPFROMSET.NAMEColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function IsPROPIDNull() As Boolean
            Return Me.IsNull(Me.tableMAPFROMSET.PROPIDColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub SetPROPIDNull()
            Me(Me.tableMAPFROMSET.PROPIDColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function GetMAPPINGCONDITIONRowsByFK_LEFT_FROM() As MAPPINGCONDITIONRow()
            If (Me.Table.ChildRelations("FK_LEFT_FROM") Is Nothing) Then
                Return New MAPPINGCONDITIONRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("FK_LEFT_FROM")),MAPPINGCONDITIONRow())
            End If
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function GetMAPPINGCONDITIONRowsByFK_RIGHT_FROM() As MAPPINGCONDITIONRow()
            If (Me.Table.ChildRelations("FK_RIGHT_FROM") Is Nothing) Then
                Return New MAPPINGCONDITIONRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("FK_RIGHT_FROM")),MAPPINGCONDITIONRow())
            End If
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function GetMAPFROMRows() As MAPFROMRow()
            If (Me.Table.ChildRelations("FK_MF_IDIMAPFROMSET") Is Nothing) Then
                Return New MAPFROMRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("FK_MF_IDIMAPFROMSET")),MAPFROMRow())
            End If
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function GetMAPPINGRows() As MAPPINGRow()
            If (Me.Table.ChildRelations("FK_MAP_IDIMAPFROMSET") Is Nothing) Then
                Return New MAPPINGRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("FK_MAP_IDIMAPFROMSET")),MAPPINGRow())
            End If
        End Function
        
        Public Sub SetFrom(ByVal FromOb As Object, Optional ByVal off As Integer = -1, _
                           Optional ByVal len As Integer = -1, Optional ByVal trim As Boolean = False, _
                           Optional ByVal strMod As String = Nothing, _
                           Optional ByVal trans As UserTables.TABLELAYOUTRow = Nothing, _
                           Optional ByVal replace As UserTables.TABLELAYOUTRow = Nothing, _
                           Optional ByVal retainProperties As Boolean = False)
            Dim ms As Mappings = CType(Me.Table.DataSet,Mappings)
            Dim mfl() As MAPFROMRow = GetMAPFROMRows()
            
            Try 
                Dim mf As MAPFROMRow
                Dim mprow As MAPPINGRow
                For Each mprow In Me.GetMAPPINGRows
                    mprow.FireChangeEvents = False
                Next
                
                If (mfl.Length = 1) Then
                    mf = mfl(0)
                ElseIf (mfl.Length > 0) Then
                    For Each mf In mfl
                        If (mf.SEQUENCE > 0) Then
                            mf.Delete()
                        End If
                    Next
                    mf = mfl(0)
                Else
                    mf = ms.MAPFROM.NewMAPFROMRow
                    With mf
                        .SITEID = Me.SITEID
                        .ID = 0
                        .MAPFROMSETRow = Me
                        .SEQUENCE = 0
                        If (TypeOf FromOb Is Layout.FIELDRow) Then
                            .MapFrom = FromOb
                        End If
                        If (Not (trans) Is Nothing) Then
                            .Translations = trans
                        End If
                        If (Not (replace) Is Nothing) Then
                            .Replacements = replace
                        End If
                    End With
                    ms.MAPFROM.AddMAPFROMRow(mf)
                End If
                'delete every extra one
                'now to fix everything
                If Not FromOb Is Nothing Then
                    If (TypeOf FromOb Is MAPFROMRow) Then
                        With mf
                            'we have to reget from, because of old format maps
                            .MapFrom = DirectCast(FromOb,MAPFROMRow).MapFrom
                            If (Not (retainProperties)) Then
                                .Offset = CType(DirectCast(FromOb,MAPFROMRow).Offset,Integer)
                                .Length = CType(DirectCast(FromOb,MAPFROMRow).Length,Integer)
                                .Trim = CType(DirectCast(FromOb,MAPFROMRow).Trim,Boolean)
                                .Modifier = CType(DirectCast(FromOb,MAPFROMRow).Modifier,String)
                                .Translations = CType(DirectCast(FromOb,MAPFROMRow).Translations,UserTables.TABLELAYOUTRow)
                                .Replacements = CType(DirectCast(FromOb,MAPFROMRow).Replacements,UserTables.TABLELAYOUTRow)
                            End If
                        End With
                    Else
                        mf.MapFrom = CType(FromOb,System.Object)
                    End If
                    'put the offset length stuff in
                    If (off <> -1) Then
                        mf.Offset = off
                    End If
                    If (len <> -1) Then
                        mf.Length = len
                    End If
                    mf.Trim = trim
                    If (Not (strMod) Is Nothing) Then
                        mf.Modifier = strMod
                    End If
                    If (Not (trans) Is Nothing) Then
                        mf.Translations = trans
                    End If
                    If Not replace Is Nothing Then
                        mf.Replacements = replace
                    End If
                Else
                    mf.MapFrom = Nothing
                End If
            Finally
                Dim mprow As MAPPINGRow
                For Each mprow In Me.GetMAPPINGRows
                    mprow.FireChangeEvents = True
                Next
            End Try
        End Sub
        
        Public Function AddFrom(ByVal FromOb As Object, Optional ByVal strDesc As String = Nothing, _
                                Optional ByVal off As Integer = -1, Optional ByVal len As Integer = -1, _
                                Optional ByVal trim As Boolean = False, _
                                Optional ByVal format As MAPFROMRow.MAPFROMFormats = MAPFROMRow.MAPFROMFormats.LJ, _
                                Optional ByVal strMod As String = "", _
                                Optional ByVal trans As UserTables.TABLELAYOUTRow = Nothing, _
                                Optional ByVal replace As UserTables.TABLELAYOUTRow = Nothing) As MAPFROMRow
            
            Dim ms As Mappings = CType(Me.Table.DataSet,Mappings)
            Dim mfs() As MAPFROMRow = GetMAPFROMRows()
            
            Dim mf As MAPFROMRow = Nothing
            Dim mprow As MAPPINGRow
            Try 
                For Each mprow In Me.GetMAPPINGRows
                    mprow.FireChangeEvents = False
                Next
                mf = ms.MAPFROM.NewMAPFROMRow
                With mf
                    .SITEID = Me.SITEID
                    .ID = 0
                    .MAPFROMSETRow = Me
                    .SEQUENCE = MapFroms.Length
                    If TypeOf FromOb Is Layout.FIELDRow OrElse TypeOf FromOb Is UserTables.TABLEFIELDRow Then
                        .MapFrom = FromOb
                    End If
                End With
                ms.MAPFROM.AddMAPFROMRow(mf)
                
                'now add the translations if they aren't there already
                If Not mf.HasTranslations OrElse Not mf.Translations Is trans Then
                    mf.Translations = trans
                End If
                If Not replace Is Nothing OrElse Not mf.Replacements Is replace Then
                    mf.Replacements = replace
                End If
                
                If FromOb Is Nothing OrElse TypeOf FromOb Is String Then
                    mf.MapFrom = FromOb
                ElseIf TypeOf (FromOb) Is MAPFROMRow Then
                    With mf
                        .MapFrom = DirectCast(FromOb,MAPFROMRow).MapFrom
                        .Offset = CType(DirectCast(FromOb,MAPFROMRow).Offset,Integer)
                        .Length = CType(DirectCast(FromOb,MAPFROMRow).Length,Integer)
                        .Trim = CType(DirectCast(FromOb,MAPFROMRow).Trim,Boolean)
                        .Format = CType(DirectCast(FromOb,MAPFROMRow).Format,MAPFROMRow.MAPFROMFormats)
                        .Modifier = CType(DirectCast(FromOb,MAPFROMRow).Modifier,String)
                        .Translations = CType(DirectCast(FromOb,MAPFROMRow).Translations,UserTables.TABLELAYOUTRow)
                        .Replacements = CType(DirectCast(FromOb,MAPFROMRow).Replacements,UserTables.TABLELAYOUTRow)
                    End With
                End If
                
                If (off <> -1) Then
                    mf.Offset = off
                End If
                If (len <> -1) Then
                    mf.Length = len
                End If
                mf.Trim = trim
                mf.Format = format
                If Not String.IsNullOrEmpty(strMod) Then
                    mf.Modifier = strMod
                End If
                
            Catch ex As Exception
                Throw ex
            Finally
                For Each mprow In Me.GetMAPPINGRows
                    mprow.FireChangeEvents = True
                Next
            End Try
            
            Return mf
        End Function
        
        Public Function AddFromLike(ByVal OldMF As MAPFROMRow, ByVal MS As MAPPINGSETRow, ByVal dsLayout As Layout, _
                           ByVal dsUserTables As UserTables, ByVal dsTableData As TableData, Optional ByVal seq As Integer = -1) As MAPFROMRow
            Dim dsMappings As Mappings = CType(Me.Table.DataSet,Mappings)
            'make a copy of the old mapfrom in the new mapfromset by copying just its data
            Dim mf As MAPFROMRow = dsMappings.MAPFROM.NewMAPFROMRow
            Try 
                Dim mprow As MAPPINGRow
                For Each mprow In Me.GetMAPPINGRows
                    mprow.FireChangeEvents = False
                Next
                mf.SITEID = Me.SITEID
                mf.ID = 0
                mf.SEQUENCE = CType(IIf(seq = -1, OldMF.SEQUENCE, seq),Integer)
                mf.MAPFROMSETID = Me.ID
                dsMappings.MAPFROM.AddMAPFROMRow(mf)
                TBGlobals.SetAddLikeObject(mf.SITEID, OldMF.ID, mf)
                'now we need to copy the properties
                'first the basic properties
                With mf
                    .MakePropertiesLike(OldMF.Properties)
                    If (Not (OldMF.Properties(False)) Is Nothing) Then
                        Dim v As MAPVALUERow
                        For Each v In OldMF.Properties.Values(True)
                            .Properties.AddValueLike(v)
                        Next
                        
                        If Not MS.InputLayout Is Nothing Then
                            If MS.InputLayout.UsingFieldLookups OrElse OldMF.IsFromTblField Then
                                If Not OldMF.Properties(False) Is Nothing Then
                                    v = OldMF.Properties(False).Value(0, 3)
                                    If Not v Is Nothing Then
                                        If v.NumType = TBGlobals.ValueTypes.vtTableField Then
                                            Dim srctf As UserTables.TABLEFIELDRow = dsUserTables.TABLEFIELD.FindByID(v.VALUENUMBER)
                                            Dim srctl As UserTables.TABLELAYOUTRow = srctf.TABLELAYOUTROW
                                            Dim tl As UserTables.TABLELAYOUTRow = dsMappings.TBUserTables.TABLELAYOUT.FindByNAME(srctl.NAME)
                                            If tl Is Nothing Then
                                                Dim td As TableData.TBLDATARow = dsTableData.TBLDATA.FindByTBLID(srctl.ID)
                                                tl = dsMappings.TBUserTables.TABLELAYOUT.AddTableLayoutLike(srctl, td, False, False, srctl.NAME)
                                            Else
                                                TBGlobals.SetUserTableLike(tl, srctl)
                                            End If
                                            Dim tf As UserTables.TABLEFIELDRow = tl.Field(srctf.NAME)
                                            .MapFrom = tf
                                        ElseIf v.NumType = TBGlobals.ValueTypes.vtField Then
                                            Dim dlf As Layout.FIELDRow = dsLayout.FIELD.FindByID(v.VALUENUMBER)
                                            If Not dlf Is Nothing Then
                                                .MapFrom = MS.InputLayout.GetLookupField(v.VALUENUMBER, dlf.IsExternal(True))
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                        
                        Dim oldTBLVAL, newTBLVAL As MAPVALUERow
                        'tranlation table has to be added after value is added
                        oldTBLVAL = OldMF.Properties(False).Value(0, MF_TRANSLATE_ORDER)
                        If Not oldTBLVAL Is Nothing _
                        AndAlso oldTBLVAL.NumType = TBGlobals.ValueTypes.vtTableLayout _
                        AndAlso Not oldTBLVAL.IsVALUENUMBERNull Then
                            Dim srctl As UserTables.TABLELAYOUTRow = dsUserTables.TABLELAYOUT.FindByID(oldTBLVAL.VALUENUMBER)
                            If Not srctl Is Nothing Then
                                Dim td As TableData.TBLDATARow = dsTableData.TBLDATA.FindByTBLID(srctl.ID)
                                Dim tl As UserTables.TABLELAYOUTRow = dsMappings.TBUserTables.TABLELAYOUT.AddTableLayoutLike(srctl, td, False, False, String.Format(TBGlobals.USERTABLE_FROM_FORMAT, mf.ID))
                                newTBLVAL = mf.Properties(False).Value(0, MF_TRANSLATE_ORDER)
                                If newTBLVAL Is Nothing Then
                                    'it is added to the properties, not the from
                                    newTBLVAL = .Properties.AddNumberValue(oldTBLVAL.VALUEINDEX, oldTBLVAL.VALUEORDER, tl)
                                End If
                                newTBLVAL.NumberObject = tl
                            End If
                        End If
                        
                        'replacement table has to be added after value is added
                        oldTBLVAL = OldMF.Properties(False).Value(0, MF_REPLACE_ORDER)
                        If Not oldTBLVAL Is Nothing _
                        AndAlso oldTBLVAL.NumType = TBGlobals.ValueTypes.vtTableLayout _
                        AndAlso Not oldTBLVAL.IsVALUENUMBERNull Then
                            Dim srctl As UserTables.TABLELAYOUTRow = dsUserTables.TABLELAYOUT.FindByID(oldTBLVAL.VALUENUMBER)
                            If Not srctl Is Nothing Then
                                Dim td As TableData.TBLDATARow = dsTableData.TBLDATA.FindByTBLID(srctl.ID)
                                Dim tl As UserTables.TABLELAYOUTRow = dsMappings.TBUserTables.TABLELAYOUT.AddTableLayoutLike(srctl, td, False, False, String.Format(TBGlobals.USERTABLE_REPLACEFROM_FORMAT, mf.ID))
                                newTBLVAL = mf.Properties(False).Value(0, MF_REPLACE_ORDER)
                                If newTBLVAL Is Nothing Then
                                    'it is added to the properties, not the from
                                    newTBLVAL = .Properties.AddNumberValue(oldTBLVAL.VALUEINDEX, oldTBLVAL.VALUEORDER, tl)
                                End If
                                newTBLVAL.NumberObject = tl
                            End If
                        End If
                    End If
                End With
                
            Finally
                Dim mprow As MAPPINGRow
                For Each mprow In Me.GetMAPPINGRows
                    mprow.FireChangeEvents = True
                Next
            End Try
            Return mf
        End Function
        
        Public Function MapFrom(ByVal ID As Decimal) As MAPFROMRow
            Dim f As MAPFROMRow
            For Each f In Me.GetMAPFROMRows
                If (f.ID = ID) Then
                    Return f
                End If
            Next
            Return Nothing
        End Function
        
        Public Property MapFroms() As MAPFROMRow()
            Get
                'return the current rows
                Dim ms As Mappings = CType(Me.Table.DataSet,Mappings)
                Return CType(ms.MAPFROM.Select(String.Format(TBGlobals.SQLFilterForMapFromSet, Me.ID), TBGlobals.SQLSortMapSeq, Data.DataViewRowState.CurrentRows),MAPFROMRow())
            End Get
            Set
                Dim mf As MAPFROMRow
                For Each mf In Me.GetMAPFROMRows
                    mf.Delete()
                Next
                If (Not (value) Is Nothing) Then
                    Dim seq As Integer = 0
                    For Each mf In value
                        mf.MAPFROMSETROW = Me
                        mf.SEQUENCE = seq
                        seq = (seq + 1)
                    Next
                End If
            End Set
        End Property
        
        Public Function MapFromDLFields() As Layout.FIELDRow()
            Dim ar As New List(Of Layout.FIELDRow)
            Dim mf As MAPFROMRow
            For Each mf in MapFroms
                If mf.IsFromDLField Then
                    ar.Add(CType(mf.MapFrom,Layout.FIELDRow))
                End If
            Next
            Return ar.ToArray
        End Function
        
        Public Function MapFromTblFields() As UserTables.TABLEFIELDRow()
            Dim ar As New List(Of UserTables.TABLEFIELDRow)
            Dim mf As MAPFROMRow
            
            For Each mf in MapFroms
                If mf.IsFromTblField Then
                    ar.Add(DirectCast(mf.MapFrom,UserTables.TABLEFIELDRow))
                End If
            Next
            Return ar.ToArray
        End Function
        
        Public Function MappingsInfo() As Mappings
            Dim ms As Mappings = CType(Me.Table.DataSet,Mappings)
            Dim si As New SiteInfo
            si.Merge(New SiteInfo.TBSITERow() {ms.TBSite.SiteRow()})
            si.SetTBLayout(ms.TBLayout, False)
            Dim info As New Mappings(si)
            info.EnforceConstraints = False
            info.Merge(New MAPFROMSETRow() {Me})
            If (Not (Me.MAPPROPERTIESRow) Is Nothing) Then
                info.Merge(Me.MAPPROPERTIESRow.PropInfo.Table.DataSet)
            End If
            For Each mf As MAPFROMRow In MapFroms
                info.Merge(mf.MappingsInfo)
            Next
            Return info
        End Function
        
        Public Property Properties(Optional ByVal Create As Boolean = False) As MAPPROPERTIESRow
            Get
                If (Me.IsPROPIDNull OrElse (Me.MAPPROPERTIESRow Is Nothing)) Then
                    If (Create) Then
                        Me.MakeProperties()
                    End If
                End If
                Return Me.MAPPROPERTIESRow
            End Get
            Set
                Me.MAPPROPERTIESRow = value
            End Set
        End Property
        
        Public Sub RemoveTranslationsTable()
            ' 0 referrs to normal properties - replace and translations for mapfromset
            ' not sure if this is used for mapfromset - but it may be like the tblnethodset
            Dim TransTable As UserTables.TABLELAYOUTRow = Nothing
            If Not Me.Properties(False) Is Nothing Then
                Dim val As MAPVALUERow
                val = Me.Properties.Value(0, TRANSLATE_ORDER)
                If Not val Is Nothing Then
                    TransTable = CType(val.NumberObject,UserTables.TABLELAYOUTRow)
                    val.NumberObject = Nothing
                    If Not TransTable Is Nothing Then
                        TransTable.Delete()
                    End If
                End If
            End If
        End Sub
        
        Public Function HasTranslations() As Boolean
            ' 0 referrs to normal properties - replace and translations for mapfromset
            ' not sure if this is used for mapfromset - but it may be like the tblnethodset
            If Me.Properties(False) Is Nothing Then
                Return False
            End If
            Dim val As MAPVALUERow
            val = Me.Properties.Value(0, TRANSLATE_ORDER)
            If val Is Nothing OrElse val.NumberObject Is Nothing Then
                Return False
            End If
            Return True
        End Function
        
        Public Property Translations() As UserTables.TABLELAYOUTRow
            Get
                Dim TransTable As UserTables.TABLELAYOUTRow = Nothing
                If Not Me.Properties(False) Is Nothing Then
                    Dim val As MAPVALUERow
                    val = Me.Properties.Value(0, TRANSLATE_ORDER)
                    If Not val Is Nothing AndAlso Not val.NumberObject Is Nothing Then
                        TransTable = CType(val.NumberObject,UserTables.TABLELAYOUTRow)
                    End If
                End If
                Return TransTable
            End Get
            Set
                Dim TransTable As UserTables.TABLELAYOUTRow = Nothing
                Dim val As MAPVALUERow = Nothing
                If Not Me.Properties(False) Is Nothing Then
                    val = Me.Properties.Value(0, TRANSLATE_ORDER)
                    If Not val Is Nothing Then
                        TransTable = CType(val.NumberObject,UserTables.TABLELAYOUTRow)
                    End If
                End If
                'interesting - in order to get the value we have to first get the old one
                'we can not assume the value passed in was gotten from this record because it
                'defaults to a differnt setting
                If Not TransTable Is Nothing Then
                    RemoveTranslationsTable()
                End If
                If Not value Is Nothing Then
                    Dim ds As New DataSet
                    value.GetData(ds)
                    If Not ds Is Nothing AndAlso ds.Tables(0).Rows.Count > 0 Then
                        Dim ms As Mappings = CType(Table.DataSet,Mappings)
                        Dim tblrow As TableData.TBLDATARow
                        tblrow = ms.TBUserTables.TBTableData.TBLDATA.FindByTBLID(value.ID)
                        ms.TBUserTables.TABLELAYOUT.AddTableLayoutLike(value, tblrow, False, False, Nothing)
                    End If
                End If
            End Set
        End Property
        
    End Class
    
End Class
