Partial Public Class RTScripts
    Inherits Global.System.Data.DataSet
    
    Partial Public Class RTVALUESETRow
        Inherits Global.System.Data.DataRow
        
        Public Function Value(ByVal Index As Integer, ByVal Order As Integer) As RTVALUERow
            Return CType(Me.GetRTVALUERows().FirstOrDefault(Function(v As RTVALUERow) (v.RowState <> DataRowState.Deleted AndAlso v.RowState <> DataRowState.Detached AndAlso v.VALUEINDEX = Index AndAlso v.VALUEORDER = Order)),RTVALUERow)
        End Function
        
        Public Function AddValue(ByVal Value As RTVALUERow) As RTVALUERow
            Dim parentRTScriptsRow As RTScripts = CType(Me.Table.DataSet,RTScripts)
            Value.DatasetType = DatasetTypes.DSRTScripts
            parentRTScriptsRow.RTVALUE.AddRTVALUERow(Value)
            Return Value
        End Function
        
        Public Function AddTextValue(ByVal Index As Integer, ByVal Order As Integer, ByVal Value As String, Optional ByVal Protect As Boolean = False) As RTVALUERow
            Dim newRow As RTVALUERow = DirectCast(Me.Table.DataSet,RTScripts).RTVALUE.NewRTVALUERow
            With newRow
                .SITEID = Me.SITEID
                .ID = 0
                .RTVALUESETRow = Me
                .VALUEINDEX = Index
                .VALUEORDER = Order
                If Protect Then
                    .TextType = ValueTypes.vtProtected
                Else
                    .TextType = ValueTypes.vtString
                End If
                .TextObject = Value
            End With
            Return Me.AddValue(newRow)

        End Function
        
        Public Function AddNumberValue(ByVal Index As Integer, ByVal Order As Integer, ByVal Value As Object) As RTVALUERow
            Dim newRow As RTVALUERow = DirectCast(Me.Table.DataSet,RTScripts).RTVALUE.NewRTVALUERow
            With newRow
                .SITEID = SITEID
                .ID = 0
                .RTVALUESETRow = Me
                .VALUEINDEX = Index
                .VALUEORDER = Order
                .NumberObject = Value
            End With
            Return Me.AddValue(newRow)

        End Function

        Public Function AddNumberValue(ByVal Index As Integer, ByVal Order As Integer, ByVal ValueType As ValueTypes, ByVal Value As Decimal) As RTVALUERow
            Dim parentRTScriptsRow As RTScripts = CType(Me.Table.DataSet,RTScripts)
            If (ValueType And ValueTypes.vtNumTypes) = 0 Then
                Return Nothing
            End If

            Dim newRow As RTVALUERow = parentRTScriptsRow.RTVALUE.NewRTVALUERow
            With newRow
                .SITEID = SITEID
                .ID = 0
                .RTVALUESETRow = Me
                .VALUEINDEX = Index
                .VALUEORDER = Order
                .NumType = ValueType
                .VALUENUMBER = Value
            End With
            Return Me.AddValue(newRow)

        End Function
        
        Public Function AddValue(ByVal Index As Integer, ByVal Order As Integer, ByVal ValueType As ValueTypes, ByVal NumValue As Decimal, ByVal TextValue As String) As RTVALUERow
            Dim newRow As RTVALUERow = DirectCast(Me.Table.DataSet,RTScripts).RTVALUE.NewRTVALUERow
            With newRow
                .SITEID = Me.SITEID
                .ID = 0
                .RTVALUESETRow = Me
                .VALUEINDEX = Index
                .VALUEORDER = Order
                .VALUETYPE = CInt(ValueType)
                If CInt(.NumType) <> 0 Then
                    .VALUENUMBER = NumValue
                End If

                .TextObject = TextValue
            End With
            Return Me.AddValue(newRow)

        End Function
        
        Public Function AddValue(ByVal Index As Integer, ByVal Order As Integer, ByVal NumObject As Object, ByVal TextValue As String) As RTVALUERow
            Dim newRow As RTVALUERow = DirectCast(Me.Table.DataSet,RTScripts).RTVALUE.NewRTVALUERow
            With newRow
                .SITEID = Me.SITEID
                .ID = 0
                .RTVALUESETRow = Me
                .VALUEINDEX = Index
                .VALUEORDER = Order
                .VALUETYPE = 0
                .NumberObject = NumObject
                .TextObject = TextValue
            End With
            Return Me.AddValue(newRow)

        End Function
        
        Public Function AddValue(ByVal Index As Integer, ByVal Order As Integer, ByVal Value As Object) As RTVALUERow
            Dim newRow As RTVALUERow = DirectCast(Me.Table.DataSet,RTScripts).RTVALUE.NewRTVALUERow
            With newRow
                .SITEID = Me.SITEID
                .ID = 0
                .RTVALUESETRow = Me
                .VALUEINDEX = Index
                .VALUEORDER = Order
                .VALUETYPE = 0
                .Value = Value
            End With
            Return Me.AddValue(newRow)

        End Function
        
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Public Class RTVALUERow
        Inherits Global.System.Data.DataRow
        Implements System.IComparable
        
        Private tableRTVALUE As RTVALUEDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRTVALUE = CType(Me.Table,RTVALUEDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property SITEID() As Integer
            Get
                Return CType(Me(Me.tableRTVALUE.SITEIDColumn),Integer)
            End Get
            Set
                Me(Me.tableRTVALUE.SITEIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ID() As Decimal
            Get
                Return CType(Me(Me.tableRTVALUE.IDColumn),Decimal)
            End Get
            Set
                Me(Me.tableRTVALUE.IDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property DSTYPE() As Integer
            Get
                Return CType(Me(Me.tableRTVALUE.DSTYPEColumn),Integer)
            End Get
            Set
                Me(Me.tableRTVALUE.DSTYPEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property VALUESETID() As Decimal
            Get
                Return CType(Me(Me.tableRTVALUE.VALUESETIDColumn),Decimal)
            End Get
            Set
                Me(Me.tableRTVALUE.VALUESETIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property VALUEINDEX() As Integer
            Get
                Return CType(Me(Me.tableRTVALUE.VALUEINDEXColumn),Integer)
            End Get
            Set
                Me(Me.tableRTVALUE.VALUEINDEXColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property VALUEORDER() As Integer
            Get
                Return CType(Me(Me.tableRTVALUE.VALUEORDERColumn),Integer)
            End Get
            Set
                Me(Me.tableRTVALUE.VALUEORDERColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property VALUETYPE() As Integer
            Get
                Return CType(Me(Me.tableRTVALUE.VALUETYPEColumn),Integer)
            End Get
            Set
                Me(Me.tableRTVALUE.VALUETYPEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property VALUENUMBER() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRTVALUE.VALUENUMBERColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Global.PELVORIO.My.Resources.Resources.ErrRTVALUEVALUENUMBER_Is_DBNull, e)
                End Try
            End Get
            Set
                Me(Me.tableRTVALUE.VALUENUMBERColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property VALUETEXT() As String
            Get
                Try 
                    Return CType(Me(Me.tableRTVALUE.VALUETEXTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Global.PELVORIO.My.Resources.Resources.ErrRTVALUEVALUETEXT_Is_DBNull, e)
                End Try
            End Get
            Set
                Me(Me.tableRTVALUE.VALUETEXTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property RTVALUESETRow() As RTVALUESETRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations(Global.PELVORIO.My.Resources.Resources.FK_RTVALUE_RTVALUESET)),RTVALUESETRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations(Global.PELVORIO.My.Resources.Resources.FK_RTVALUE_RTVALUESET))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function IsVALUENUMBERNull() As Boolean
            Return Me.IsNull(Me.tableRTVALUE.VALUENUMBERColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub SetVALUENUMBERNull()
            Me(Me.tableRTVALUE.VALUENUMBERColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function IsVALUETEXTNull() As Boolean
            Return Me.IsNull(Me.tableRTVALUE.VALUETEXTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub SetVALUETEXTNull()
            Me(Me.tableRTVALUE.VALUETEXTColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property DatasetType() As DatasetTypes
            Get
                Return CType(Me.DSTYPE,DatasetTypes)
            End Get
            Set
                Me.DSTYPE = value
            End Set
        End Property
        
        Public Property NumType() As ValueTypes
            Get
                Return CType((Me.VALUETYPE And &HFFFFFF),ValueTypes)
            End Get
            Set
                If Me.IsNull(Me.tableRTVALUE.VALUETYPEColumn) Then
                    Me.VALUETYPE = (CInt(value) And &HFFFFFF)
                Else
                    Me.VALUETYPE = ((Me.VALUETYPE And &HFF000000) _
                                    Or (CInt(value) And &HFFFFFF))
                End If

            End Set
        End Property
        
        Public Property TextType() As ValueTypes
            Get
                Return CType((Me.VALUETYPE And &HFF000000),ValueTypes)
            End Get
            Set
                If Me.IsNull(Me.tableRTVALUE.VALUETYPEColumn) Then
                    Me.VALUETYPE = (CInt(value) And &HFF000000)
                Else
                    Dim oldType As ValueTypes = CType(Me.VALUETYPE,ValueTypes)
                    Dim oldTextValue As String = Me.TextObject
                    Me.VALUETYPE = ((Me.VALUETYPE And &HFFFFFF) _
                                    Or (CInt(value) And &HFF000000))
                    If ((Me.VALUETYPE <> CInt(oldType)) _
                                AndAlso ((CInt(Me.TextType) <> 0) AndAlso Not Me.HasByteValue _
                                AndAlso (Not (oldTextValue) Is Nothing))) Then
                        Me.TextObject = oldTextValue
                    End If
                End If

            End Set
        End Property
        
        Public Function HasNumericValue() As Boolean
            Return ((CInt(Me.NumType) <> 0) _
                        AndAlso Not (Me.IsVALUENUMBERNull))
        End Function
        
        Public Function HasTextValue() As Boolean
            Return ((CInt(Me.TextType) <> 0) _
                        AndAlso Not (Me.HasByteValue))
        End Function
        
        Public Function HasByteValue() As Boolean
            Return ((Me.TextType And ValueTypes.vtByteArray) _
                        <> CType(0,ValueTypes))
        End Function
        
        Public Function IsNumObject() As Boolean
            Return ((Me.NumType And ValueTypes.vtNumObjects) _
                        <> CType(0,ValueTypes))
        End Function
        
        Public Property Value() As Object
            Get
                If Me.HasTextValue Then
                    Value = Me.TextObject
                ElseIf Me.HasNumericValue Then
                    Value = Me.NumberObject
                ElseIf Me.HasByteValue Then
                    Value = Me.ByteObject
                Else
                    Value = Nothing
                End If
            End Get
            Set
                If TypeOf (value) Is String Then
                    Me.TextObject = CStr(Value)
                    Me.NumType = ValueTypes.vtNone
                ElseIf ((TypeOf (value) Is System.Data.DataRow) _
                            OrElse ((TypeOf (value) Is Boolean) _
                            OrElse ((TypeOf (value) Is Integer) _
                            OrElse ((TypeOf (value) Is Long) _
                            OrElse ((TypeOf (value) Is Decimal) _
                            OrElse ((TypeOf (value) Is DateTime) _
                            OrElse (TypeOf (value) Is TimeSpan))))))) Then
                    Me.NumberObject = value
                    Me.TextType = ValueTypes.vtNone
                Else
                    Me.ByteObject = value
                    Me.NumType = ValueTypes.vtNone
                End If
            End Set
        End Property
        
        Public Property NumberObject() As Object
            Get
                Select Case Me.NumType
                    Case ValueTypes.vtBoolean
                        Return CBool(Me.NumberValue)
                    Case ValueTypes.vtDecimal
                        Return CDec(Me.NumberValue)
                    Case ValueTypes.vtInteger
                        Return CInt(Me.NumberValue)
                    Case ValueTypes.vtLong
                        Return CLng(Me.NumberValue)
                    Case ValueTypes.vtDate
                        Return New DateTime(CLng(Me.NumberValue))
                    Case ValueTypes.vtTimeSpan
                        Return New TimeSpan(CLng(Me.NumberValue))
                    Case ValueTypes.vtLayout
                        Return Me.LayoutValue
                    Case ValueTypes.vtRec
                        Return Me.RecordValue
                    Case ValueTypes.vtField
                        Return Me.FieldValue
                    Case ValueTypes.vtProp
                        Return Me.PropertyValue
                    Case ValueTypes.vtTableLayout
                        Return Me.TableLayoutValue
                    Case ValueTypes.vtTableField
                        Return Me.TableFieldValue
                    Case ValueTypes.vtMappingSet
                        Return Me.MappingSetValue
                    Case ValueTypes.vtScriptItem
                        Return Me.ScriptItemValue
                    Case ValueTypes.vtFormat
                        Return Me.FormatValue
                    Case ValueTypes.vtReport
                        Return Me.ReportValue
                    Case ValueTypes.vtCodeLib
                        Return Me.CodeLibValue
                End Select

                Return Nothing
            End Get
            Set
                If value Is Nothing Then
                    Me.NumType = ValueTypes.vtNone
                    Me.SetVALUENUMBERNull()
                ElseIf TypeOf (value) Is Boolean Then
                    Me.NumType = ValueTypes.vtBoolean
                    Me.VALUENUMBER = CDec(value)
                ElseIf TypeOf (value) Is Integer Then
                    Me.NumType = ValueTypes.vtInteger
                    Me.VALUENUMBER = CDec(value)
                ElseIf TypeOf (value) Is Long Then
                    Me.NumType = ValueTypes.vtLong
                    Me.VALUENUMBER = CDec(value)
                ElseIf TypeOf (value) Is DateTime Then
                    Me.NumType = ValueTypes.vtDate
                    Me.VALUENUMBER = CDec(CType(value,DateTime).Ticks)
                ElseIf TypeOf (value) Is TimeSpan Then
                    Me.NumType = ValueTypes.vtTimeSpan
                    Me.VALUENUMBER = CDec(CType(value,TimeSpan).Ticks)
                ElseIf TypeOf (value) Is Layout.DATALAYOUTRow Then
                    Me.NumType = ValueTypes.vtLayout
                    Me.VALUENUMBER = CType(value,Layout.DATALAYOUTRow).ID
                ElseIf TypeOf (value) Is Layout.RECORDRow Then
                    Me.NumType = ValueTypes.vtRec
                    Me.VALUENUMBER = CType(value,Layout.RECORDRow).ID
                ElseIf TypeOf (value) Is Layout.FIELDRow Then
                    Me.NumType = ValueTypes.vtField
                    Me.VALUENUMBER = CType(value,Layout.FIELDRow).ID
                ElseIf TypeOf (value) Is RTScripts.RTPROPERTIESRow Then
                    Me.NumType = ValueTypes.vtProp
                    Me.VALUENUMBER = CType(value,RTScripts.RTPROPERTIESRow).ID
                ElseIf TypeOf (value) Is UserTables.TABLELAYOUTRow Then
                    Me.NumType = ValueTypes.vtTableLayout
                    Me.VALUENUMBER = CType(value,UserTables.TABLELAYOUTRow).ID
                ElseIf TypeOf (value) Is UserTables.TABLEFIELDRow Then
                    Me.NumType = ValueTypes.vtTableField
                    Me.VALUENUMBER = CType(value,UserTables.TABLEFIELDRow).ID
                ElseIf TypeOf (value) Is Mappings.MAPPINGSETRow Then
                    Me.NumType = ValueTypes.vtMappingSet
                    Me.VALUENUMBER = CType(value,Mappings.MAPPINGSETRow).ID
                ElseIf TypeOf (value) Is RTScripts.RUNTIMESCRIPTITEMRow Then
                    Me.NumType = ValueTypes.vtScriptItem
                    Me.VALUENUMBER = CType(value,RTScripts.RUNTIMESCRIPTITEMRow).ID
                ElseIf TypeOf (value) Is Layout.FORMATRow Then
                    Me.NumType = ValueTypes.vtFormat
                    Me.VALUENUMBER = CType(value,Layout.FORMATRow).ID
                ElseIf TypeOf (value) Is Reports.TBREPORTRow Then
                    Me.NumType = ValueTypes.vtReport
                    Me.VALUENUMBER = CType(value,Reports.TBREPORTRow).ID
                ElseIf TypeOf (value) Is CodeLib.CODELIBRARYRow Then
                    Me.NumType = ValueTypes.vtCodeLib
                    Me.VALUENUMBER = CType(value,CodeLib.CODELIBRARYRow).ID
                Else
                    Me.NumType = ValueTypes.vtDecimal
                    Me.VALUENUMBER = CDec(value)
                End If

            End Set
        End Property
        
        Public Property TextObject() As String
            Get
                If Not Me.IsVALUETEXTNull Then
                    Select Case Me.TextType
                        Case ValueTypes.vtString
                            Return Me.TextValue
                        Case ValueTypes.vtProtected
                            Return Me.ProtectedValue
                    End Select

                End If

                Return Nothing
            End Get
            Set
                If (value Is Nothing) Then
                    Me.TextType = ValueTypes.vtNone
                    Me.SetVALUETEXTNull()
                ElseIf (Me.TextType = ValueTypes.vtProtected) Then
                    Me.VALUETEXT = Encrypt(SITEID, ID, value)
                Else
                    Me.TextType = ValueTypes.vtString
                    Me.VALUETEXT = value
                End If

            End Set
        End Property
        
        Public Property ByteObject() As Object
            Get
                Dim stream As System.IO.MemoryStream = Nothing
                If ((Me.TextType = ValueTypes.vtByteArray) _
                            AndAlso Not (Me.IsVALUETEXTNull)) Then
                    Try 
                        stream = New IO.MemoryStream(Convert.FromBase64String(Me.VALUETEXT))
                        Dim f As Runtime.Serialization.Formatters.Binary.BinaryFormatter = New Runtime.Serialization.Formatters.Binary.BinaryFormatter
                        ByteObject = f.Deserialize(stream)
                    Catch ex As Exception
                        Throw ex
                    Finally
                        If Not (stream Is Nothing) Then
                            stream.Close()
                        End If

                    End Try

                Else
                    Return Nothing
                End If

            End Get
            Set
                Dim stream As System.IO.MemoryStream = Nothing
                If (value Is Nothing) Then
                    Me.TextType = ValueTypes.vtNone
                    Me.SetVALUETEXTNull()
                Else
                    Me.TextType = ValueTypes.vtByteArray
                    Try 
                        stream = New System.IO.MemoryStream
                        Dim f As Runtime.Serialization.Formatters.Binary.BinaryFormatter = New Runtime.Serialization.Formatters.Binary.BinaryFormatter
                        f.Serialize(stream, value)
                        Me.VALUETEXT = Convert.ToBase64String(stream.ToArray)
                    Catch ex As Exception
                        Throw ex
                    Finally
                        If Not (stream Is Nothing) Then
                            stream.Close()
                        End If

                    End Try

                End If

            End Set
        End Property
        
        Private Function TextValue() As String
            If ((Me.TextType = ValueTypes.vtString) _
                        AndAlso Not (Me.IsVALUETEXTNull)) Then
                Return CStr(Me.VALUETEXT)
            End If

            Return Nothing
        End Function
        
        Private Function ProtectedValue() As String
            If ((Me.TextType = ValueTypes.vtProtected) _
                        AndAlso Not (Me.IsVALUETEXTNull)) Then
                Return Decrypt(SITEID, ID, VALUETEXT)
            End If

            Return Nothing
        End Function
        
        Private Function NumberValue() As Decimal
            If ((CInt(Me.NumType) <> 0) _
                        AndAlso Not (Me.IsVALUENUMBERNull)) Then
                Return CDec(Me.VALUENUMBER)
            End If

            Return 0
        End Function
        
        Private Function LayoutValue() As Layout.DATALAYOUTRow
            If ((Me.NumType = ValueTypes.vtLayout) _
                        AndAlso Not (Me.IsVALUENUMBERNull)) Then
                Dim layouts As Layout = CType(Me.Table.DataSet,RTScripts).TBLayout
                If Not (layouts Is Nothing) Then
                    Return layouts.DATALAYOUT.FindByID(VALUENUMBER)
                End If

            End If

            Return Nothing
        End Function
        
        Private Function RecordValue() As Layout.RECORDRow
            If ((Me.NumType = ValueTypes.vtRec) _
                        AndAlso Not (Me.IsVALUENUMBERNull)) Then
                Dim layouts As Layout = CType(Me.Table.DataSet,RTScripts).TBLayout
                If Not (layouts Is Nothing) Then
                    Return layouts.RECORD.FindByID(VALUENUMBER)
                End If

            End If

            Return Nothing
        End Function
        
        Private Function FieldValue() As Layout.FIELDRow
            If ((Me.NumType = ValueTypes.vtField) _
                        AndAlso Not (Me.IsVALUENUMBERNull)) Then
                Dim layouts As Layout = CType(Me.Table.DataSet,RTScripts).TBLayout
                If Not (layouts Is Nothing) Then
                    Return layouts.FIELD.FindByID(VALUENUMBER)
                End If

            End If

            Return Nothing
        End Function
        
        Private Function PropertyValue() As RTScripts.RTPROPERTIESRow
            If ((Me.NumType = ValueTypes.vtProp) _
                        AndAlso Not (Me.IsVALUENUMBERNull)) Then
                Dim scripts As RTScripts = CType(Me.Table.DataSet,RTScripts)
                Return scripts.RTPROPERTIES.FindByID(VALUENUMBER)
            End If

            Return Nothing
        End Function
        
        Private Function TableLayoutValue() As PELVORIO.UserTables.TABLELAYOUTRow
            If ((Me.NumType = ValueTypes.vtTableLayout) _
                        AndAlso Not (Me.IsVALUENUMBERNull)) Then
                Dim tables As UserTables = CType(Me.Table.DataSet,RTScripts).TBUserTables
                If Not (tables Is Nothing) Then
                    Return tables.TABLELAYOUT.FindByID(VALUENUMBER)
                End If

            End If

            Return Nothing
        End Function
        
        Private Function TableFieldValue() As PELVORIO.UserTables.TABLEFIELDRow
            If ((Me.NumType = ValueTypes.vtTableField) _
                        AndAlso Not (Me.IsVALUENUMBERNull)) Then
                Dim tables As UserTables = CType(Me.Table.DataSet,RTScripts).TBUserTables
                If Not (tables Is Nothing) Then
                    Return tables.TABLEFIELD.FindByID(VALUENUMBER)
                End If

            End If

            Return Nothing
        End Function
        
        Private Function MappingSetValue() As PELVORIO.Mappings.MAPPINGSETRow
            If ((Me.NumType = ValueTypes.vtMappingSet) _
                        AndAlso Not (Me.IsVALUENUMBERNull)) Then
                Dim mappingData As Mappings = CType(Me.Table.DataSet,RTScripts).TBmappings
                If Not (mappingData Is Nothing) Then
                    Return mappingData.MAPPINGSET.FindByID(VALUENUMBER)
                End If

            End If

            Return Nothing
        End Function
        
        Private Function ScriptItemValue() As RTScripts.RUNTIMESCRIPTITEMRow
            If ((Me.NumType = ValueTypes.vtScriptItem) _
                        AndAlso Not (Me.IsVALUENUMBERNull)) Then
                Dim scripts As RTScripts = CType(Me.Table.DataSet,RTScripts)
                Return scripts.RUNTIMESCRIPTITEM.FindByID(VALUENUMBER)
            End If

            Return Nothing
        End Function
        
        Private Function FormatValue() As Layout.FORMATRow
            If ((Me.NumType = ValueTypes.vtFormat) _
                        AndAlso Not (Me.IsVALUENUMBERNull)) Then
                Dim layouts As Layout = CType(Me.Table.DataSet,RTScripts).TBLayout
                If Not (layouts Is Nothing) Then
                    Return layouts.FORMAT.FindByID(VALUENUMBER)
                End If

            End If

            Return Nothing
        End Function
        
        Private Function ReportValue() As Reports.TBREPORTRow
            If ((Me.NumType = ValueTypes.vtReport) _
                        AndAlso Not (Me.IsVALUENUMBERNull)) Then
                Dim cache As RTScripts = CType(Me.Table.DataSet,RTScripts)
                If Not (cache.TBReports Is Nothing) Then
                    Return cache.TBReports.TBREPORT.FindByID(VALUENUMBER)
                End If

            End If

            Return Nothing
        End Function
        
        Private Function CodeLibValue() As CodeLib.CODELIBRARYRow
            If ((Me.NumType = ValueTypes.vtCodeLib) _
                        AndAlso Not (Me.IsVALUENUMBERNull)) Then
                Dim cache As RTScripts = CType(Me.Table.DataSet,RTScripts)
                If Not (cache.TBCodeLib Is Nothing) Then
                    Return cache.TBCodeLib.CODELIBRARY.FindByID(VALUENUMBER)
                End If

            End If

            Return Nothing
        End Function
        
        Public Function CompareTo(ByVal obj As Object) As Integer Implements IComparable.CompareTo
            Dim p As RTVALUERow = CType(obj,RTVALUERow)
            ' sort by index
            If Me.VALUEINDEX = p.VALUEINDEX Then
                ' sort by order
                Return (Me.VALUEORDER - p.VALUEORDER)
            End If

            Return (Me.VALUEINDEX - p.VALUEINDEX)
        End Function
        
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class RUNTIMESCRIPTOPRow
        Inherits Global.System.Data.DataRow
        
        Private tableRUNTIMESCRIPTOP As RUNTIMESCRIPTOPDataTable
        
        Private m_scriptItemFromSeq As Integer = -1
        
        Const PROPERTY_INDEX As Integer = 0
        
        Const DISABLED_ORDER As Integer = 1
        
        Const PROGRESS_ORDER As Integer = 2
        
        Const ITEMFROM_ORDER As Integer = 3
        
        Const HIDDEN_ORDER As Integer = 4
        
        Const DATAVIEW_ORDER As Integer = 5
        
        Const PRIORITY_ORDER As Integer = 6
        
        Const SHARED_ORDER As Integer = 7
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRUNTIMESCRIPTOP = CType(Me.Table,RUNTIMESCRIPTOPDataTable)
        End Sub
        
    End Class
    
End Class
