Option Strict Off
Option Explicit On

Partial Public Class UserTables
    Inherits Global.System.Data.DataSet
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class TBLOBJECTINFORow
        Inherits Global.System.Data.DataRow
        
        Private tableTBLOBJECTINFO As TBLOBJECTINFODataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableTBLOBJECTINFO = CType(Me.Table,TBLOBJECTINFODataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property SITEID() As Integer
            Get
                Return CType(Me(Me.tableTBLOBJECTINFO.SITEIDColumn),Integer)
            End Get
            Set
                Me(Me.tableTBLOBJECTINFO.SITEIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property OBJTYPE() As Integer
            Get
                Return CType(Me(Me.tableTBLOBJECTINFO.OBJTYPEColumn),Integer)
            End Get
            Set
                Me(Me.tableTBLOBJECTINFO.OBJTYPEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property OBJID() As Decimal
            Get
                Return CType(Me(Me.tableTBLOBJECTINFO.OBJIDColumn),Decimal)
            End Get
            Set
                Me(Me.tableTBLOBJECTINFO.OBJIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property OBJDATA() As Byte()
            Get
                Try 
                    Return CType(Me(Me.tableTBLOBJECTINFO.OBJDATAColumn),Byte())
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("StrongTyping_DataTypeIsDBNull", e)
                End Try
            End Get
            Set
                Me(Me.tableTBLOBJECTINFO.OBJDATAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property DSTYPE() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBLOBJECTINFO.DSTYPEColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("StrongTyping_DataTypeIsDBNull", e)
                End Try
            End Get
            Set
                Me(Me.tableTBLOBJECTINFO.DSTYPEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function IsOBJDATANull() As Boolean
            Return Me.IsNull(Me.tableTBLOBJECTINFO.OBJDATAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub SetOBJDATANull()
            Me(Me.tableTBLOBJECTINFO.OBJDATAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function IsDSTYPENull() As Boolean
            Return Me.IsNull(Me.tableTBLOBJECTINFO.DSTYPEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub SetDSTYPENull()
            Me(Me.tableTBLOBJECTINFO.DSTYPEColumn) = Global.System.Convert.DBNull
        End Sub
        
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
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Public Class TABLELAYOUTRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As TABLELAYOUTRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub New(ByVal row As TABLELAYOUTRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property Row() As TABLELAYOUTRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Public Class TABLEFIELDRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As TABLEFIELDRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub New(ByVal row As TABLEFIELDRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property Row() As TABLEFIELDRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Public Class TABLEPROPERTIESRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As TABLEPROPERTIESRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub New(ByVal row As TABLEPROPERTIESRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property Row() As TABLEPROPERTIESRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Public Class TABLEVALUESETRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As TABLEVALUESETRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub New(ByVal row As TABLEVALUESETRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property Row() As TABLEVALUESETRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Public Class TABLEVALUERowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As TABLEVALUERow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub New(ByVal row As TABLEVALUERow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property Row() As TABLEVALUERow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Public Class TBLOBJECTINFORowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As TBLOBJECTINFORow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub New(ByVal row As TBLOBJECTINFORow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property Row() As TBLOBJECTINFORow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Public Delegate Sub TABLELAYOUTRowChangeEventHandler(ByVal sender As Object, ByVal e As TABLELAYOUTRowChangeEvent)
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Public Delegate Sub TABLEFIELDRowChangeEventHandler(ByVal sender As Object, ByVal e As TABLEFIELDRowChangeEvent)
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Public Delegate Sub TABLEPROPERTIESRowChangeEventHandler(ByVal sender As Object, ByVal e As TABLEPROPERTIESRowChangeEvent)
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Public Delegate Sub TABLEVALUESETRowChangeEventHandler(ByVal sender As Object, ByVal e As TABLEVALUESETRowChangeEvent)
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Public Delegate Sub TABLEVALUERowChangeEventHandler(ByVal sender As Object, ByVal e As TABLEVALUERowChangeEvent)
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
    Public Delegate Sub TBLOBJECTINFORowChangeEventHandler(ByVal sender As Object, ByVal e As TBLOBJECTINFORowChangeEvent)
    
    Public Delegate Sub TableAddedEventHandler(ByVal Table As TABLELAYOUTRow)
    
    Public Delegate Sub TableRemovedEventHandler(ByVal Table As TABLELAYOUTRow)
    
    Public Delegate Sub TableNameChangedEventHandler(ByVal Table As TABLELAYOUTRow, ByVal NewName As String)
    
    Public Delegate Sub TableSchemaChangedEventHandler(ByVal UserTable As TABLELAYOUTRow)
    
End Class
