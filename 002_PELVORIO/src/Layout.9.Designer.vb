Partial Public Class Layout
    Inherits Global.System.Data.DataSet
    
    Partial Public Class VALUERow
        Inherits Global.System.Data.DataRow
        Implements System.IComparable
        
        Public Property NumberObject() As Object
            Get
                Select Case NumType
                    Case TBGlobals.ValueTypes.vtBoolean
                        NumberObject = Convert.ToBoolean(NumberValue)
                    Case TBGlobals.ValueTypes.vtDecimal
                        NumberObject = NumberValue()
                    Case TBGlobals.ValueTypes.vtInteger
                        NumberObject = Convert.ToInt32(NumberValue)
                    Case TBGlobals.ValueTypes.vtLong
                        NumberObject = Convert.ToInt64(NumberValue)
                    Case TBGlobals.ValueTypes.vtDate
                        NumberObject = New Date(Convert.ToInt64(NumberValue))
                    Case TBGlobals.ValueTypes.vtTimeSpan
                        NumberObject = New TimeSpan(Convert.ToInt64(NumberValue))
                    Case TBGlobals.ValueTypes.vtLayout
                        NumberObject = LayoutValue()
                    Case TBGlobals.ValueTypes.vtRec
                        NumberObject = RecordValue()
                    Case TBGlobals.ValueTypes.vtField
                        NumberObject = FieldValue()
                    Case TBGlobals.ValueTypes.vtProp
                        NumberObject = PropertyValue()
                    Case TBGlobals.ValueTypes.vtTableLayout
                        NumberObject = TableLayoutValue()
                    Case TBGlobals.ValueTypes.vtTableField
                        NumberObject = TableFieldValue()
                    Case TBGlobals.ValueTypes.vtMappingSet
                        NumberObject = MappingSetValue()
                    Case TBGlobals.ValueTypes.vtScriptItem
                        NumberObject = ScriptItemValue()
                    Case TBGlobals.ValueTypes.vtFormat
                        NumberObject = FormatValue()
                    Case TBGlobals.ValueTypes.vtReport
                        NumberObject = ReportValue()
                    Case TBGlobals.ValueTypes.vtCodeLib
                        NumberObject = CodeLibValue()
                    Case Else
                        NumberObject = Nothing
                End Select
            End Get
            Set
                If value Is Nothing Then
                    NumType = TBGlobals.ValueTypes.vtNone
                    Call Me.SetVALUENUMBERNull()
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
                    VALUENUMBER = CDec(CType(value, Date).Ticks)
                ElseIf TypeOf value Is TimeSpan Then
                    NumType = TBGlobals.ValueTypes.vtTimeSpan
                    VALUENUMBER = CDec(CType(value, TimeSpan).Ticks)
                ElseIf TypeOf value Is DATALAYOUTRow Then
                    NumType = TBGlobals.ValueTypes.vtLayout
                    VALUENUMBER = CType(value, DATALAYOUTRow).ID
                ElseIf TypeOf value Is RECORDRow Then
                    NumType = TBGlobals.ValueTypes.vtRec
                    VALUENUMBER = CType(value, RECORDRow).ID
                ElseIf TypeOf value Is FIELDRow Then
                    NumType = TBGlobals.ValueTypes.vtField
                    VALUENUMBER = CType(value, FIELDRow).ID
                ElseIf TypeOf value Is PROPERTIESRow Then
                    NumType = TBGlobals.ValueTypes.vtProp
                    VALUENUMBER = CType(value, PROPERTIESRow).ID
                ElseIf TypeOf value Is UserTables.TABLELAYOUTRow Then
                    NumType = TBGlobals.ValueTypes.vtTableLayout
                    VALUENUMBER = CType(value, UserTables.TABLELAYOUTRow).ID
                ElseIf TypeOf value Is UserTables.TABLEFIELDRow Then
                    NumType = TBGlobals.ValueTypes.vtTableField
                    VALUENUMBER = CType(value, UserTables.TABLEFIELDRow).ID
                ElseIf TypeOf value Is Mappings.MAPPINGSETRow Then
                    NumType = TBGlobals.ValueTypes.vtMappingSet
                    VALUENUMBER = CType(value, Mappings.MAPPINGSETRow).ID
                ElseIf TypeOf value Is RTScripts.RUNTIMESCRIPTITEMRow Then
                    NumType = TBGlobals.ValueTypes.vtScriptItem
                    VALUENUMBER = CType(value, RTScripts.RUNTIMESCRIPTITEMRow).ID
                ElseIf TypeOf value Is FORMATRow Then
                    NumType = TBGlobals.ValueTypes.vtFormat
                    VALUENUMBER = CType(value, FORMATRow).ID
                ElseIf TypeOf value Is Reports.TBREPORTRow Then
                    NumType = TBGlobals.ValueTypes.vtReport
                    VALUENUMBER = CType(value, Reports.TBREPORTRow).ID
                ElseIf TypeOf value Is CodeLib.CODELIBRARYRow Then
                    NumType = TBGlobals.ValueTypes.vtCodeLib
                    VALUENUMBER = CType(value, CodeLib.CODELIBRARYRow).ID
                Else
                    NumType = TBGlobals.ValueTypes.vtDecimal
                    VALUENUMBER = CDec(value)
                End If
            End Set
        End Property
        
        Public Property TextObject() As String
            Get
                If Not (Me.IsVALUETEXTNull) Then
                    Select Case TextType
                        Case TBGlobals.ValueTypes.vtString
                            TextObject = TextValue()
                        Case TBGlobals.ValueTypes.vtProtected
                            TextObject = ProtectedValue()
                    End Select
                Else
                    TextObject = Nothing
                End If
            End Get
            Set
                If value Is Nothing Then
                    TextType = TBGlobals.ValueTypes.vtNone
                    Call Me.SetVALUETEXTNull()
                ElseIf TextType = TBGlobals.ValueTypes.vtProtected Then
                    VALUETEXT = TBGlobals.Encrypt(SITEID, ID, value)
                Else
                    TextType = TBGlobals.ValueTypes.vtString
                    VALUETEXT = value
                End If
            End Set
        End Property
        
        Public Property ByteObject() As Object
            Get
                Dim objStream As System.IO.MemoryStream = Nothing
                If TextType = TBGlobals.ValueTypes.vtByteArray AndAlso Not (Me.IsVALUETEXTNull) Then
                    Try
                        objStream = New System.IO.MemoryStream(System.Convert.FromBase64String(VALUETEXT))
                        Dim binFormatter As System.Runtime.Serialization.Formatters.Binary.BinaryFormatter = New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter
                        Return binFormatter.Deserialize(objStream)
                    Catch E As Exception
                        Throw E
                    Finally
                        If objStream IsNot Nothing Then
                            objStream.Close()
                        End If
                    End Try
                Else
                    Return Nothing
                End If
            End Get
            Set
                Dim objStream As System.IO.MemoryStream = Nothing
                If value Is Nothing Then
                    TextType = TBGlobals.ValueTypes.vtNone
                    Call Me.SetVALUETEXTNull()
                Else
                    TextType = TBGlobals.ValueTypes.vtByteArray
                    Try
                        objStream = New System.IO.MemoryStream()
                        Dim binFormatter As System.Runtime.Serialization.Formatters.Binary.BinaryFormatter = New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter
                        binFormatter.Serialize(objStream, value)
                        VALUETEXT = System.Convert.ToBase64String(objStream.ToArray())
                    Catch E As Exception
                        Throw E
                    Finally
                        If objStream IsNot Nothing Then
                            objStream.Close()
                        End If
                    End Try
                End If
            End Set
        End Property
        
        Private Function TextValue() As String
            If TextType = TBGlobals.ValueTypes.vtString AndAlso Not (Me.IsVALUETEXTNull) Then
                Return Me.VALUETEXT
            Else
                Return Nothing
            End If
        End Function
        
        Private Function ProtectedValue() As String
            If TextType = TBGlobals.ValueTypes.vtProtected AndAlso Not (Me.IsVALUETEXTNull) Then
                Return TBGlobals.Decrypt(SITEID, ID, VALUETEXT)
            Else
                Return Nothing
            End If
        End Function
        
        Private Function NumberValue() As Decimal
            If NumType <> TBGlobals.ValueTypes.vtNone AndAlso Not (Me.IsVALUENUMBERNull) Then
                Return Me.VALUENUMBER
            Else
                Return 0
            End If
        End Function
        
        Private Function LayoutValue() As DATALAYOUTRow
            If NumType = TBGlobals.ValueTypes.vtLayout AndAlso Not (Me.IsVALUENUMBERNull) Then
                Return CType(Table.DataSet,Layout).DATALAYOUT.FindByID(VALUENUMBER)
            Else
                Return Nothing
            End If
        End Function
        
        Private Function RecordValue() As RECORDRow
            If NumType = TBGlobals.ValueTypes.vtRec AndAlso Not (Me.IsVALUENUMBERNull) Then
                Return CType(Table.DataSet,Layout).RECORD.FindByID(VALUENUMBER)
            Else
                Return Nothing
            End If
        End Function
        
        Private Function FieldValue() As FIELDRow
            If NumType = TBGlobals.ValueTypes.vtField AndAlso Not (Me.IsVALUENUMBERNull) Then
                Return CType(Table.DataSet,Layout).FIELD.FindByID(VALUENUMBER)
            Else
                Return Nothing
            End If
        End Function
        
        Private Function PropertyValue() As PROPERTIESRow
            If NumType = TBGlobals.ValueTypes.vtProp AndAlso Not (Me.IsVALUENUMBERNull) Then
                Return CType(Table.DataSet,Layout).PROPERTIES.FindByID(VALUENUMBER)
            Else
                Return Nothing
            End If
        End Function
        
        Private Function TableLayoutValue() As PELVORIO.UserTables.TABLELAYOUTRow
            If NumType = TBGlobals.ValueTypes.vtTableLayout AndAlso Not (Me.IsVALUENUMBERNull) Then
                Dim layoutSet As Layout = CType(Table.DataSet,Layout)
                If layoutSet.TBUserTables IsNot Nothing Then
                    Return layoutSet.TBUserTables.TABLELAYOUT.FindByID(VALUENUMBER)
                End If
            End If
            Return Nothing
        End Function
        
        Private Function TableFieldValue() As PELVORIO.UserTables.TABLEFIELDRow
            If NumType = TBGlobals.ValueTypes.vtTableField AndAlso Not (Me.IsVALUENUMBERNull) Then
                Dim layoutSet As Layout = CType(Table.DataSet,Layout)
                If layoutSet.TBUserTables IsNot Nothing Then
                    Return layoutSet.TBUserTables.TABLEFIELD.FindByID(VALUENUMBER)
                End If
            End If
            Return Nothing
        End Function
        
        Private Function MappingSetValue() As Mappings.MAPPINGSETRow
            If NumType = TBGlobals.ValueTypes.vtMappingSet AndAlso Not (Me.IsVALUENUMBERNull) Then
                Dim layoutSet As Layout = CType(Table.DataSet,Layout)
                If layoutSet.TBMappings IsNot Nothing Then
                    Return layoutSet.TBMappings.MAPPINGSET.FindByID(VALUENUMBER)
                End If
            End If
            Return Nothing
        End Function
        
        Private Function ScriptItemValue() As RTScripts.RUNTIMESCRIPTITEMRow
            If NumType = TBGlobals.ValueTypes.vtScriptItem AndAlso Not (Me.IsVALUENUMBERNull) Then
                Dim layoutSet As Layout = CType(Table.DataSet,Layout)
                If layoutSet.TBScripts IsNot Nothing Then
                    Return layoutSet.TBScripts.RUNTIMESCRIPTITEM.FindByID(VALUENUMBER)
                End If
            End If
            Return Nothing
        End Function
        
        Private Function FormatValue() As FORMATRow
            If NumType = TBGlobals.ValueTypes.vtFormat AndAlso Not (Me.IsVALUENUMBERNull) Then
                Return CType(Table.DataSet,Layout).FORMAT.FindByID(VALUENUMBER)
            Else
                Return Nothing
            End If
        End Function
        
        Private Function ReportValue() As Reports.TBREPORTRow
            If NumType = TBGlobals.ValueTypes.vtReport AndAlso Not (Me.IsVALUENUMBERNull) Then
                Dim layoutSet As Layout = CType(Table.DataSet,Layout)
                If layoutSet.TBReports IsNot Nothing Then
                    Return layoutSet.TBReports.TBREPORT.FindByID(VALUENUMBER)
                End If
            End If
            Return Nothing
        End Function
        
        Private Function CodeLibValue() As CodeLib.CODELIBRARYRow
            If NumType = TBGlobals.ValueTypes.vtCodeLib AndAlso Not (Me.IsVALUENUMBERNull) Then
                Dim layoutSet As Layout = CType(Table.DataSet,Layout)
                If layoutSet.TBCodeLib IsNot Nothing Then
                    Return layoutSet.TBCodeLib.CODELIBRARY.FindByID(VALUENUMBER)
                End If
            End If
            Return Nothing
        End Function
        
        Public Function CompareTo(ByVal obj As System.Object) As Integer Implements System.IComparable.CompareTo
            Dim cmpValue As VALUERow = CType(obj,VALUERow)
            If Me.VALUEINDEX = cmpValue.VALUEINDEX Then
                Return (Me.VALUEORDER - cmpValue.VALUEORDER)
            Else
                Return (Me.VALUEINDEX - cmpValue.VALUEINDEX)
            End If
        End Function
        
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Public Class LAYOBJECTINFORow
        Inherits Global.System.Data.DataRow
        
        Private tableLAYOBJECTINFO As LAYOBJECTINFODataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableLAYOBJECTINFO = CType(Me.Table,LAYOBJECTINFODataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property SITEID() As Integer
            Get
                Return CType(Me(Me.tableLAYOBJECTINFO.SITEIDColumn),Integer)
            End Get
            Set
                Me(Me.tableLAYOBJECTINFO.SITEIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property OBJTYPE() As Integer
            Get
                Return CType(Me(Me.tableLAYOBJECTINFO.OBJTYPEColumn),Integer)
            End Get
            Set
                Me(Me.tableLAYOBJECTINFO.OBJTYPEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property OBJID() As Decimal
            Get
                Return CType(Me(Me.tableLAYOBJECTINFO.OBJIDColumn),Decimal)
            End Get
            Set
                Me(Me.tableLAYOBJECTINFO.OBJIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property OBJDATA() As Byte()
            Get
                Try 
                    Return CType(Me(Me.tableLAYOBJECTINFO.OBJDATAColumn),Byte())
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert in der Tabelle 'LAYOBJECTINFO' Spalte 'OBJDATA' ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLAYOBJECTINFO.OBJDATAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property DSTYPE() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableLAYOBJECTINFO.DSTYPEColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert in der Tabelle 'LAYOBJECTINFO' Spalte 'DSTYPE' ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLAYOBJECTINFO.DSTYPEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function IsOBJDATANull() As Boolean
            Return Me.IsNull(Me.tableLAYOBJECTINFO.OBJDATAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub SetOBJDATANull()
            Me(Me.tableLAYOBJECTINFO.OBJDATAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function IsDSTYPENull() As Boolean
            Return Me.IsNull(Me.tableLAYOBJECTINFO.DSTYPEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub SetDSTYPENull()
            Me(Me.tableLAYOBJECTINFO.DSTYPEColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public ReadOnly Property ObjectType() As TBGlobals.ObjectTypes
            Get
                Return CType(OBJTYPE, TBGlobals.ObjectTypes)
            End Get
        End Property
        
        Public Property Schema() As System.Data.DataSet
            Get
                Dim tempDS As DataSet = Nothing
                If Not (IsOBJDATANull()) AndAlso OBJDATA.Length > 0 Then
                    Dim ms As New System.IO.MemoryStream()
                    Dim sr As New System.IO.StreamReader(ms)
                    Dim data() As Byte = TBGlobals.Decompress(TBGlobals.Decrypt(SITEID, OBJID, OBJDATA))
                    ms.Write(data, 0, data.Length)
                    ms.Seek(0, System.IO.SeekOrigin.Begin)
                    tempDS = New DataSet()
                    tempDS.ReadXmlSchema(sr)
                    sr.Close()
                End If
                Return tempDS
            End Get
            Set
                If value IsNot Nothing Then
                    Dim ms As New System.IO.MemoryStream
                    Dim sw As New System.IO.StreamWriter(ms)
                    value.WriteXmlSchema(sw)
                    OBJDATA = TBGlobals.Encrypt(SITEID, OBJID, TBGlobals.Compress(ms.ToArray))
                    sw.Close()
                Else
                    If Not (IsOBJDATANull()) Then
                        SetOBJDATANull()
                    End If
                End If
            End Set
        End Property
        
        Public Property DSSource() As String
            Get
                Dim tempDS As String = Nothing
                If Not (IsOBJDATANull()) AndAlso OBJDATA.Length > 0 Then
                    tempDS = System.Text.Encoding.UTF8.GetString(TBGlobals.Decompress(TBGlobals.Decrypt(SITEID, OBJID, OBJDATA)))
                End If
                Return tempDS
            End Get
            Set
                If Not (String.IsNullOrEmpty(value)) Then
                    OBJDATA = TBGlobals.Encrypt(SITEID, OBJID, TBGlobals.Compress(System.Text.Encoding.UTF8.GetBytes(value)))
                Else
                    If Not (IsOBJDATANull()) Then
                        SetOBJDATANull()
                    End If
                End If
            End Set
        End Property
        
        Public Sub DecompressSource()
            If Not (IsOBJDATANull()) AndAlso OBJDATA.Length > 0 Then
                Dim src As String = Source
                OBJDATA = TBGlobals.Encrypt(SITEID, OBJID, System.Text.Encoding.UTF8.GetBytes(src))
            End If
        End Sub
        
        Public Function IsCompressed() As Boolean
            If Not (IsOBJDATANull()) AndAlso OBJDATA.Length > 0 Then
                Return TBGlobals.IsCompressed(TBGlobals.Decrypt(SITEID, OBJID, OBJDATA))
            Else
                Return False
            End If
        End Function
        
        Public Property Source() As String
            Get
                Dim tempS As String = Nothing
                If Not (IsOBJDATANull()) AndAlso OBJDATA.Length > 0 Then
                    tempS = System.Text.Encoding.UTF8.GetString(TBGlobals.Decompress(TBGlobals.Decrypt(SITEID, OBJID, OBJDATA)))
                End If
                Return tempS
            End Get
            Set
                If Not (String.IsNullOrEmpty(value)) Then
                    OBJDATA = TBGlobals.Encrypt(SITEID, OBJID, TBGlobals.Compress(System.Text.Encoding.UTF8.GetBytes(value)))
                Else
                    If Not (IsOBJDATANull()) Then
                        SetOBJDATANull()
                    End If
                End If
            End Set
        End Property
        
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class CATEGORYLISTRow
        Inherits Global.System.Data.DataRow
        Implements System.IComparable
        
        Private tableCATEGORYLIST As CATEGORYLISTDataTable
        
        Private Const PROPERTY_INDEX As Integer = 0
        
        Private Const CONDTABLE_ORDER As Integer = 0
        
        Private Const CONDFIELD_ORDER As Integer = 1
        
        Private Const REQUIRESMAPPING_ORDER As Integer = 2
        
        Private Const TOOLTIP_ORDER As Integer = 45
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableCATEGORYLIST = CType(Me.Table,CATEGORYLISTDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property SITEID() As Integer
            Get
                Return CType(Me(Me.tableCATEGORYLIST.SITEIDColumn),Integer)
            End Get
            Set
                Me(Me.tableCATEGORYLIST.SITEIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ID() As Decimal
            Get
                Return CType(Me(Me.tableCATEGORYLIST.IDColumn),Decimal)
            End Get
            Set
                Me(Me.tableCATEGORYLIST.IDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property CATSETID() As Decimal
            Get
                Return CType(Me(Me.tableCATEGORYLIST.CATSETIDColumn),Decimal)
            End Get
            Set
                Me(Me.tableCATEGORYLIST.CATSETIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property SEQ() As Integer
            Get
                Return CType(Me(Me.tableCATEGORYLIST.SEQColumn),Integer)
            End Get
            Set
                Me(Me.tableCATEGORYLIST.SEQColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property NAME() As String
            Get
                Return CType(Me(Me.tableCATEGORYLIST.NAMEColumn),String)
            End Get
            Set
                Me(Me.tableCATEGORYLIST.NAMEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property CATTYPE() As Integer
            Get
                Return CType(Me(Me.tableCATEGORYLIST.CATTYPEColumn),Integer)
            End Get
            Set
                Me(Me.tableCATEGORYLIST.CATTYPEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property FIELDSETID() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableCATEGORYLIST.FIELDSETIDColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert in der Tabelle 'CATEGORYLIST' Spalte 'FIELDSETID' ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCATEGORYLIST.FIELDSETIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property PROPID() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableCATEGORYLIST.PROPIDColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert in der Tabelle 'CATEGORYLIST' Spalte 'PROPID' ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCATEGORYLIST.PROPIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property _ALIAS() As String
            Get
                Try 
                    Return CType(Me(Me.tableCATEGORYLIST.ALIASColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert in der Tabelle 'CATEGORYLIST' Spalte 'ALIAS' ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCATEGORYLIST.ALIASColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property CATEGORYSETRow() As CATEGORYSETRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations(relCATEGORYSETCATEGORYLIST)),CATEGORYSETRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations(relCATEGORYSETCATEGORYLIST))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property FIELDSETRow() As FIELDSETRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations(relFIELDSETCATEGORYLIST)),FIELDSETRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations(relFIELDSETCATEGORYLIST))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property PROPERTIESRow() As PROPERTIESRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations(relPROPERTIESCATEGORYLIST)),PROPERTIESRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations(relPROPERTIESCATEGORYLIST))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function IsFIELDSETIDNull() As Boolean
            Return Me.IsNull(Me.tableCATEGORYLIST.FIELDSETIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub SetFIELDSETIDNull()
            Me(Me.tableCATEGORYLIST.FIELDSETIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function IsPROPIDNull() As Boolean
            Return Me.IsNull(Me.tableCATEGORYLIST.PROPIDColumn)
        End Function
        
    End Class
    
End Class
