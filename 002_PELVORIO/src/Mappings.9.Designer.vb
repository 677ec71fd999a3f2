Partial Public Class Mappings
    Inherits Global.System.Data.DataSet
    
    Partial Public Class MAPVALUESETRow
        Inherits Global.System.Data.DataRow
        
        Public Function AddValue(ByVal Index As Integer, ByVal Order As Integer, ByVal ValueType As TBGlobals.ValueTypes, ByVal NumValue As Decimal, ByVal TextValue As String) As MAPVALUERow

            Dim r As MAPVALUERow = DirectCast(Me.Table.DataSet,Mappings).MAPVALUE.NewMAPVALUERow
            With r
                .SITEID = SITEID
                .ID = 0
                .MAPVALUESETRow = Me
                .VALUEINDEX = Index
                .VALUEORDER = Order
                .VALUETYPE = ValueType
                If .NumType <> TBGlobals.ValueTypes.vtNone Then .VALUENUMBER = NumValue
                .TextObject = TextValue
            End With
            Return Me.AddValue(r)

        End Function

        Public Function AddValue(ByVal Index As Integer, ByVal Order As Integer, ByVal NumObject As Object, ByVal TextValue As String) As MAPVALUERow

            Dim r As MAPVALUERow = DirectCast(Me.Table.DataSet,Mappings).MAPVALUE.NewMAPVALUERow
            With r
                .SITEID = SITEID
                .ID = 0
                .MAPVALUESETRow = Me
                .VALUEINDEX = Index
                .VALUEORDER = Order
                .VALUETYPE = TBGlobals.ValueTypes.vtNone
                .NumberObject = NumObject
                .TextObject = TextValue
            End With
            Return Me.AddValue(r)

        End Function

        Public Function AddValue(ByVal Index As Integer, ByVal Order As Integer, ByVal Value As Object) As MAPVALUERow

            Dim r As MAPVALUERow = DirectCast(Me.Table.DataSet,Mappings).MAPVALUE.NewMAPVALUERow
            With r
                .SITEID = SITEID
                .ID = 0
                .MAPVALUESETRow = Me
                .VALUEINDEX = Index
                .VALUEORDER = Order
                .VALUETYPE = TBGlobals.ValueTypes.vtNone
                .Value = Value
            End With
            Return Me.AddValue(r)

        End Function

    End Class

    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Public Class MAPVALUERow
        Inherits Global.System.Data.DataRow
        Implements IComparable
        
        Private tableMAPVALUE As MAPVALUEDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableMAPVALUE = CType(Me.Table,MAPVALUEDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property SITEID() As Integer
            Get
                Return CType(Me(Me.tableMAPVALUE.SITEIDColumn),Integer)
            End Get
            Set
                Me(Me.tableMAPVALUE.SITEIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ID() As Decimal
            Get
                Return CType(Me(Me.tableMAPVALUE.IDColumn),Decimal)
            End Get
            Set
                Me(Me.tableMAPVALUE.IDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property DSTYPE() As Integer
            Get
                Return CType(Me(Me.tableMAPVALUE.DSTYPEColumn),Integer)
            End Get
            Set
                Me(Me.tableMAPVALUE.DSTYPEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property VALUESETID() As Decimal
            Get
                Return CType(Me(Me.tableMAPVALUE.VALUESETIDColumn),Decimal)
            End Get
            Set
                Me(Me.tableMAPVALUE.VALUESETIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property VALUEINDEX() As Integer
            Get
                Return CType(Me(Me.tableMAPVALUE.VALUEINDEXColumn),Integer)
            End Get
            Set
                Me(Me.tableMAPVALUE.VALUEINDEXColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property VALUEORDER() As Integer
            Get
                Return CType(Me(Me.tableMAPVALUE.VALUEORDERColumn),Integer)
            End Get
            Set
                Me(Me.tableMAPVALUE.VALUEORDERColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property VALUETYPE() As Integer
            Get
                Return CType(Me(Me.tableMAPVALUE.VALUETYPEColumn),Integer)
            End Get
            Set
                Me(Me.tableMAPVALUE.VALUETYPEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property VALUENUMBER() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableMAPVALUE.VALUENUMBERColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Global.PELVORIO.My.Resources.Resources.Errors_34, e)
                End Try
            End Get
            Set
                Me(Me.tableMAPVALUE.VALUENUMBERColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property VALUETEXT() As String
            Get
                Try 
                    Return CType(Me(Me.tableMAPVALUE.VALUETEXTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Global.PELVORIO.My.Resources.Resources.Errors_35, e)
                End Try
            End Get
            Set
                Me(Me.tableMAPVALUE.VALUETEXTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property MAPVALUESETRow() As MAPVALUESETRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations(Global.PELVORIO.My.Resources.Resources.RelationName_25)),MAPVALUESETRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations(Global.PELVORIO.My.Resources.Resources.RelationName_25))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function IsVALUENUMBERNull() As Boolean
            Return Me.IsNull(Me.tableMAPVALUE.VALUENUMBERColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub SetVALUENUMBERNull()
            Me(Me.tableMAPVALUE.VALUENUMBERColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function IsVALUETEXTNull() As Boolean
            Return Me.IsNull(Me.tableMAPVALUE.VALUETEXTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub SetVALUETEXTNull()
            Me(Me.tableMAPVALUE.VALUETEXTColumn) = Global.System.Convert.DBNull
        End Sub

        Public Property DatasetType As TBGlobals.DatasetTypes
            Get
                Return DSTYPE
            End Get
            Set(ByVal value As TBGlobals.DatasetTypes)
                DSTYPE = value
            End Set
        End Property

        Public Property NumType As TBGlobals.ValueTypes
            Get
                Return CType(VALUETYPE And &HFFFFFF, TBGlobals.ValueTypes)
            End Get
            Set(ByVal value As TBGlobals.ValueTypes)
                If Me.IsNull(Me.tableMAPVALUE.VALUETYPEColumn) Then
                    VALUETYPE = CInt(value) And &HFFFFFF
                Else
                    VALUETYPE = (VALUETYPE And &HFF000000) Or (CInt(value) And &HFFFFFF)
                End If
            End Set
        End Property

        Public Function HasNumericValue() As Boolean
            Return (NumType <> TBGlobals.ValueTypes.vtNone) AndAlso Not IsVALUENUMBERNull()
        End Function

        Public Function HasTextValue() As Boolean
            Return (TextType <> TBGlobals.ValueTypes.vtNone) AndAlso Not HasByteValue() AndAlso Not IsVALUETEXTNull()
        End Function

        Public Function HasByteValue() As Boolean
            Return (TextType And TBGlobals.ValueTypes.vtByteArray) <> 0
        End Function

        Public Function IsNumObject() As Boolean
            Return (NumType And TBGlobals.ValueTypes.vtNumObjects) <> 0
        End Function

        Public Property TextType As TBGlobals.ValueTypes
            Get
                Return CType(VALUETYPE And &HFF000000, TBGlobals.ValueTypes)
            End Get
            Set(ByVal value As TBGlobals.ValueTypes)
                If Me.IsNull(Me.tableMAPVALUE.VALUETYPEColumn) Then
                    VALUETYPE = CInt(value) And &HFF000000
                Else
                    Dim t As TBGlobals.ValueTypes = VALUETYPE
                    Dim tObj As String = Me.TextObject
                    VALUETYPE = (VALUETYPE And &HFFFFFF) Or (CInt(value) And &HFF000000)
                    If (VALUETYPE <> t) AndAlso (TextType <> TBGlobals.ValueTypes.vtNone) AndAlso Not HasByteValue() AndAlso (tObj IsNot Nothing) Then TextObject = tObj
                End If
            End Set
        End Property

        Public Property NumberObject As Object
            Get
                Select Case Me.NumType
                    Case TBGlobals.ValueTypes.vtBoolean
                        Return Me.NumberValue <> 0
                    Case TBGlobals.ValueTypes.vtDecimal
                        Return Me.NumberValue
                    Case TBGlobals.ValueTypes.vtInteger
                        Return Convert.ToInt32(Me.NumberValue)
                    Case TBGlobals.ValueTypes.vtLong
                        Return Convert.ToInt64(Me.NumberValue)
                    Case TBGlobals.ValueTypes.vtDate
                        Return New DateTime(Convert.ToInt64(Me.NumberValue))
                    Case TBGlobals.ValueTypes.vtTimeSpan
                        Return New TimeSpan(Convert.ToInt64(Me.NumberValue))
                    Case TBGlobals.ValueTypes.vtLayout
                        Return Me.LayoutValue
                    Case TBGlobals.ValueTypes.vtRec
                        Return Me.RecordValue
                    Case TBGlobals.ValueTypes.vtField
                        Return Me.FieldValue
                    Case TBGlobals.ValueTypes.vtProp
                        Return Me.PropertyValue
                    Case TBGlobals.ValueTypes.vtTableLayout
                        Return Me.TableLayoutValue
                    Case TBGlobals.ValueTypes.vtTableField
                        Return Me.TableFieldValue
                    Case TBGlobals.ValueTypes.vtMappingSet
                        Return Me.MappingSetValue
                    Case TBGlobals.ValueTypes.vtScriptItem
                        Return Me.ScriptItemValue
                    Case TBGlobals.ValueTypes.vtMappingCondition
                        Return Me.MappingConditonValue
                    Case Else
                        Return Nothing
                End Select
            End Get
            Set(ByVal value As Object)
                If value Is Nothing Then
                    NumType = TBGlobals.ValueTypes.vtNone
                    SetVALUENUMBERNull()
                ElseIf TypeOf value Is Boolean Then
                    NumType = TBGlobals.ValueTypes.vtBoolean
                    VALUENUMBER = CDec(value)
                ElseIf TypeOf value Is Integer Then
                    NumType = TBGlobals.ValueTypes.vtInteger
                    VALUENUMBER = CDec(value)
                ElseIf TypeOf value Is Long Then
                    NumType = TBGlobals.ValueTypes.vtLong
                    VALUENUMBER = CDec(value)
                ElseIf TypeOf value Is Date Then
                    NumType = TBGlobals.ValueTypes.vtDate
                    VALUENUMBER = DirectCast(value, Date).Ticks
                ElseIf TypeOf value Is TimeSpan Then
                    NumType = TBGlobals.ValueTypes.vtTimeSpan
                    VALUENUMBER = CType(value, TimeSpan).Ticks
                ElseIf TypeOf value Is Layout.DATALAYOUTRow Then
                    NumType = TBGlobals.ValueTypes.vtLayout
                    VALUENUMBER = CType(value, Layout.DATALAYOUTRow).ID
                ElseIf TypeOf value Is Layout.RECORDRow Then
                    NumType = TBGlobals.ValueTypes.vtRec
                    VALUENUMBER = CType(value, Layout.RECORDRow).ID
                ElseIf TypeOf value Is Layout.FIELDRow Then
                    NumType = TBGlobals.ValueTypes.vtField
                    VALUENUMBER = CType(value, Layout.FIELDRow).ID
                ElseIf TypeOf value Is MAPPROPERTIESRow Then
                    NumType = TBGlobals.ValueTypes.vtProp
                    VALUENUMBER = CType(value, MAPPROPERTIESRow).ID
                ElseIf TypeOf value Is UserTables.TABLELAYOUTRow Then
                    NumType = TBGlobals.ValueTypes.vtTableLayout
                    VALUENUMBER = CType(value, UserTables.TABLELAYOUTRow).ID
                ElseIf TypeOf value Is UserTables.TABLEFIELDRow Then
                    NumType = TBGlobals.ValueTypes.vtTableField
                    VALUENUMBER = CType(value, UserTables.TABLEFIELDRow).ID
                ElseIf TypeOf value Is MAPPINGSETRow Then
                    NumType = TBGlobals.ValueTypes.vtMappingSet
                    VALUENUMBER = CType(value, MAPPINGSETRow).ID
                ElseIf TypeOf value Is RTScripts.RUNTIMESCRIPTITEMRow Then
                    NumType = TBGlobals.ValueTypes.vtScriptItem
                    VALUENUMBER = CType(value, RTScripts.RUNTIMESCRIPTITEMRow).ID
                ElseIf TypeOf value Is MAPPINGCONDITIONRow Then
                    NumType = TBGlobals.ValueTypes.vtMappingCondition
                    VALUENUMBER = CType(value, MAPPINGCONDITIONRow).ID
                Else
                    NumType = TBGlobals.ValueTypes.vtDecimal
                    VALUENUMBER = CDec(value)
                End If
            End Set
        End Property

        Public Property TextObject As String
            Get
                If Not Me.IsVALUETEXTNull Then
                    Select Case Me.TextType
                        Case TBGlobals.ValueTypes.vtString
                            Return Me.TextValue
                        Case TBGlobals.ValueTypes.vtProtected
                            Return Me.ProtectedValue
                    End Select
                End If
                Return Nothing
            End Get
            Set(ByVal value As String)
                If value Is Nothing Then
                    TextType = TBGlobals.ValueTypes.vtNone
                    SetVALUETEXTNull()
                ElseIf TextType = TBGlobals.ValueTypes.vtProtected Then
                    VALUETEXT = TBGlobals.Encrypt(SITEID, ID, value)
                Else
                    TextType = TBGlobals.ValueTypes.vtString
                    VALUETEXT = value
                End If
            End Set
        End Property

        Public Property ByteObject As Object
            Get
                Dim s As IO.MemoryStream = Nothing
                If TextType = TBGlobals.ValueTypes.vtByteArray AndAlso Not Me.IsVALUETEXTNull Then
                    Try
                        s = New IO.MemoryStream(Convert.FromBase64String(VALUETEXT))
                        Dim b As New Runtime.Serialization.Formatters.Binary.BinaryFormatter
                        Return b.Deserialize(s)
                    Catch ex As Exception
                        Throw ex
                    Finally
                        If s IsNot Nothing Then s.Close()
                    End Try
                End If
                Return Nothing
            End Get
            Set(ByVal value As Object)
                Dim memStream As IO.MemoryStream = Nothing
                If value Is Nothing Then
                    TextType = TBGlobals.ValueTypes.vtNone
                    SetVALUETEXTNull()
                Else
                    TextType = TBGlobals.ValueTypes.vtByteArray
                    Try
                        memStream = New IO.MemoryStream()
                        Dim binaryFormatter As New Runtime.Serialization.Formatters.Binary.BinaryFormatter
                        binaryFormatter.Serialize(memStream, value)
                        VALUETEXT = Convert.ToBase64String(memStream.ToArray())
                    Catch ex As Exception
                        Throw ex
                    Finally
                        If memStream IsNot Nothing Then memStream.Close()
                    End Try
                End If
            End Set
        End Property

        Public Property Value As Object
            Get
                If HasTextValue() Then Return TextObject
                If HasNumericValue() Then Return NumberObject
                If HasByteValue() Then Return ByteObject
                Return Nothing
            End Get
            Set(ByVal value As Object)
                If TypeOf value Is String Then
                    TextObject = CType(value, String)
                    NumType = TBGlobals.ValueTypes.vtNone
                ElseIf TypeOf value Is DataRow OrElse TypeOf value Is Boolean OrElse TypeOf value Is Integer OrElse TypeOf value Is Long OrElse TypeOf value Is Decimal OrElse TypeOf value Is Date OrElse TypeOf value Is TimeSpan Then
                    NumberObject = value
                    TextType = TBGlobals.ValueTypes.vtNone
                Else
                    ByteObject = value
                    NumType = TBGlobals.ValueTypes.vtNone
                End If
            End Set
        End Property

        Private Function TextValue() As String
            If TextType = TBGlobals.ValueTypes.vtString AndAlso Not IsVALUETEXTNull Then Return VALUETEXT
            Return Nothing
        End Function

        Private Function ProtectedValue() As String
            If TextType = TBGlobals.ValueTypes.vtProtected AndAlso Not IsVALUETEXTNull Then Return TBGlobals.Decrypt(SITEID, ID, VALUETEXT)
            Return Nothing
        End Function

        Private Function NumberValue() As Decimal
            If NumType <> TBGlobals.ValueTypes.vtNone AndAlso Not IsVALUENUMBERNull Then Return VALUENUMBER
            Return 0
        End Function

        Private Function LayoutValue() As Layout.DATALAYOUTRow
            If NumType = TBGlobals.ValueTypes.vtLayout AndAlso Not IsVALUENUMBERNull Then
                With CType(Me.Table.DataSet, Mappings)
                    If .TBLayout IsNot Nothing Then
                        Return .TBLayout.DATALAYOUT.FindByID(VALUENUMBER)
                    End If
                End With
            End If
            Return Nothing
        End Function

        Private Function RecordValue() As Layout.RECORDRow
            If NumType = TBGlobals.ValueTypes.vtRec AndAlso Not IsVALUENUMBERNull Then
                With CType(Me.Table.DataSet, Mappings)
                    If .TBLayout IsNot Nothing Then
                        Return .TBLayout.RECORD.FindByID(VALUENUMBER)
                    End If
                End With
            End If
            Return Nothing
        End Function

        Private Function FieldValue() As Layout.FIELDRow
            If NumType = TBGlobals.ValueTypes.vtField AndAlso Not IsVALUENUMBERNull Then
                With CType(Me.Table.DataSet, Mappings)
                    If .TBLayout IsNot Nothing Then
                        Return .TBLayout.FIELD.FindByID(VALUENUMBER)
                    End If
                End With
            End If
            Return Nothing
        End Function

        Private Function PropertyValue() As MAPPROPERTIESRow
            If NumType = TBGlobals.ValueTypes.vtProp AndAlso Not IsVALUENUMBERNull Then
                Return CType(Me.Table.DataSet, Mappings).MAPPROPERTIES.FindByID(VALUENUMBER)
            End If
            Return Nothing
        End Function

        Private Function TableLayoutValue() As UserTables.TABLELAYOUTRow
            If NumType = TBGlobals.ValueTypes.vtTableLayout AndAlso Not IsVALUENUMBERNull Then
                With CType(Me.Table.DataSet, Mappings)
                    If .TBUserTables IsNot Nothing Then
                        Return .TBUserTables.TABLELAYOUT.FindByID(VALUENUMBER)
                    End If
                End With
            End If
            Return Nothing
        End Function

        Private Function TableFieldValue() As UserTables.TABLEFIELDRow
            If NumType = TBGlobals.ValueTypes.vtTableField AndAlso Not IsVALUENUMBERNull Then
                With CType(Me.Table.DataSet, Mappings)
                    If .TBUserTables IsNot Nothing Then
                        Return .TBUserTables.TABLEFIELD.FindByID(VALUENUMBER)
                    End If
                End With
            End If
            Return Nothing
        End Function

        Private Function MappingSetValue() As MAPPINGSETRow
            If NumType = TBGlobals.ValueTypes.vtMappingSet AndAlso Not IsVALUENUMBERNull Then
                Return CType(Me.Table.DataSet, Mappings).MAPPINGSET.FindByID(VALUENUMBER)
            End If
            Return Nothing
        End Function

        Private Function ScriptItemValue() As RTScripts.RUNTIMESCRIPTITEMRow
            If NumType = TBGlobals.ValueTypes.vtScriptItem AndAlso Not IsVALUENUMBERNull Then
                With CType(Me.Table.DataSet, Mappings)
                    If .TBScripts IsNot Nothing Then
                        Return .TBScripts.RUNTIMESCRIPTITEM.FindByID(VALUENUMBER)
                    End If
                End With
            End If
            Return Nothing
        End Function

        Private Function MappingConditonValue() As MAPPINGCONDITIONRow
            If NumType = TBGlobals.ValueTypes.vtMappingCondition AndAlso Not IsVALUENUMBERNull Then
                Return CType(Me.Table.DataSet, Mappings).MAPPINGCONDITION.FindByID(VALUENUMBER)
            End If
            Return Nothing
        End Function

        Public Function CompareTo(ByVal obj As Object) As Integer Implements IComparable.CompareTo

            Dim r As MAPVALUERow = CType(obj, MAPVALUERow)
            If (VALUEINDEX = r.VALUEINDEX) Then
                Return VALUEORDER - r.VALUEORDER
            Else
                Return VALUEINDEX - r.VALUEINDEX
            End If
            
        End Function

    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class MAPPINGCONDITIONRow
        Inherits Global.System.Data.DataRow

        Private tableMAPPINGCONDITION As MAPPINGCONDITIONDataTable

        Private m_bFireEvents As Boolean = True
        Private m_bMissedEvent As Boolean = False

        Const MFS_TRANSLATE_ORDER As Integer = 8
        Const MFS_REPLACE_ORDER As Integer = 9

        Public Event MappingConditionChanged As MappingConditionChangedEventHandler

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableMAPPINGCONDITION = CType(Me.Table, MAPPINGCONDITIONDataTable)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
        Public Property SITEID() As Integer
            Get
                Return CType(Me(Me.tableMAPPINGCONDITION.SITEIDColumn), Integer)
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableMAPPINGCONDITION.SITEIDColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
        Public Property ID() As Decimal
            Get
                Return CType(Me(Me.tableMAPPINGCONDITION.IDColumn), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableMAPPINGCONDITION.IDColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
        Public Property MAPPINGGROUPID() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableMAPPINGCONDITION.MAPPINGGROUPIDColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Global.PELVORIO.My.Resources.Resources.Errors_42, e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableMAPPINGCONDITION.MAPPINGGROUPIDColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
        Public Property LEFTFROMID() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableMAPPINGCONDITION.LEFTFROMIDColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Global.PELVORIO.My.Resources.Resources.Errors_43, e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableMAPPINGCONDITION.LEFTFROMIDColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
        Public Property RIGHTFROMID() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableMAPPINGCONDITION.RIGHTFROMIDColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Global.PELVORIO.My.Resources.Resources.Errors_44, e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableMAPPINGCONDITION.RIGHTFROMIDColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
        Public Property _OPERATOR() As Integer
            Get
                Try
                    Return CType(Me(Me.tableMAPPINGCONDITION.OPERATORColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(Global.PELVORIO.My.Resources.Resources.Errors_45, e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableMAPPINGCONDITION.OPERATORColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
        Public Property MAPFROMSETRowByFK_LEFT_FROM() As MAPFROMSETRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations(Global.PELVORIO.My.Resources.Resources.RelationName_58)), MAPFROMSETRow)
            End Get
            Set(ByVal value As MAPFROMSETRow)
                Me.SetParentRow(value, Me.Table.ParentRelations(Global.PELVORIO.My.Resources.Resources.RelationName_58))
            End Set
        End Property

    End Class
    
End Class
