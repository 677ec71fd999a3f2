Option Strict Off
Option Explicit On

Partial Public Class UserTables
    Inherits Global.System.Data.DataSet
    
    Partial Public Class TABLELAYOUTDataTable
        Inherits Global.System.Data.TypedTableBase(Of TABLELAYOUTRow)
        
        Public Function AddTableLayout(ByVal SITEID As Integer, ByVal Name As String, ByVal TableType As Integer, ByVal [Alias] As String, ByVal LibID As Decimal) As TABLELAYOUTRow
            Dim newTable As TABLELAYOUTRow = Me.NewTABLELAYOUTRow
            With newTable
                .SITEID = SITEID
                .ID = 0
                .NAME = Name
                .TABLETYPE = TableType
                If Not String.IsNullOrEmpty([Alias]) Then ._ALIAS = [Alias]
                If LibID <> 0 Then .LIBID = LibID
            End With
            Me.AddTABLELAYOUTRow(newTable)
            Return newTable
        End Function
        
        Public Function AddTableLayoutLike(ByVal copyTable As TABLELAYOUTRow, ByVal copyData As TableData.TBLDATARow, ByVal KeepLibraryID As Boolean, ByVal isConditionTable As Boolean, ByVal Name As String) As TABLELAYOUTRow
            Dim ds As UserTables = CType(Me.DataSet, UserTables)
            Dim newTable As TABLELAYOUTRow = Me.NewTABLELAYOUTRow
            With newTable
                .SITEID = ds.TBSite.SiteRow().SITEID
                .ID = 0
                If String.IsNullOrEmpty(Name) Then
                    .NAME = copyTable.NAME
                Else
                    .NAME = Name
                End If
                .TABLETYPE = copyTable.TABLETYPE
                If Not copyTable.Is_ALIASNull Then ._ALIAS = copyTable._ALIAS
                ' The library number is kept when copying from another site, as for code library entries.
                If Not copyTable.IsLIBIDNull AndAlso (KeepLibraryID OrElse .SITEID <> copyTable.SITEID) Then .LIBID = copyTable.LIBID
            End With
            Me.AddTABLELAYOUTRow(newTable)
            TBGlobals.SetAddLikeObject(newTable.SITEID, copyTable.ID, newTable)
            
            newTable.MakePropertiesLike(copyTable.Properties, isConditionTable)
            If copyTable.Properties IsNot Nothing Then
                For Each copyValue As TABLEVALUERow In copyTable.Properties.Values(True)
                    newTable.Properties.AddValueLike(copyValue, isConditionTable)
                Next
            End If
            For Each copyField As TABLEFIELDRow In copyTable.Fields(False)
                newTable.AddFieldLike(copyField, isConditionTable)
            Next
            
            Dim copySchema As DataSet = copyTable.Schema
            If copySchema IsNot Nothing Then
                newTable.Schema = copySchema
                If copyData IsNot Nothing Then
                    Dim Data As New DataSet
                    Data.Merge(copySchema)
                    copyData.GetData(Data)
                    newTable.PutData(Data)
                End If
            End If
            Return newTable
        End Function
        
        Public Function FindByName(ByVal Name As String) As TABLELAYOUTRow
            Dim Found As IEnumerable(Of TABLELAYOUTRow) = CType(Me.Select(String.Empty, String.Empty, DataViewRowState.CurrentRows), TABLELAYOUTRow()).Where(Function(Table As TABLELAYOUTRow) Table.NAME = Name)
            Return Found.FirstOrDefault()
        End Function
        
        Public Function UserTable(ByVal LibraryItem As Integer) As TABLELAYOUTRow
            Dim Found As IEnumerable(Of TABLELAYOUTRow) = CType(Me.Select(String.Empty, String.Empty, DataViewRowState.CurrentRows), TABLELAYOUTRow()).Where(Function(Table As TABLELAYOUTRow) Table.IsInLibrary() AndAlso Table.LibraryItem = LibraryItem)
            Return Found.FirstOrDefault()
        End Function
        
        Private Sub TABLELAYOUTDataTable_IDMaint(ByVal sender As Object, ByVal e As TABLELAYOUTRowChangeEvent)
            If e.Row.Table.Columns(StringTable.IdColumnName()) Is Me.IDColumn AndAlso (e.Row.RowState <> Global.System.Data.DataRowState.Deleted) AndAlso (e.Action = Global.System.Data.DataRowAction.Add) AndAlso e.Row.ID = 0 Then
                Me.IDColumn.ReadOnly = False
                With CType(Me.DataSet, UserTables)
                    TBGlobals.SetID(.TBSite.SiteRow, e.Row, .TBSite(TBGlobals.TableIDs.idTABLELAYOUT))
                End With
                Me.IDColumn.ReadOnly = True
            End If
        End Sub
        
        Private Sub TABLELAYOUTDataTable_TABLELAYOUTRowChanged(ByVal sender As Object, ByVal e As TABLELAYOUTRowChangeEvent)
            If e.Action = Global.System.Data.DataRowAction.Add Then
                CType(Me.DataSet, UserTables).RaiseTableAdded(e.Row)
            End If
        End Sub
        
        Private Sub TABLELAYOUTDataTable_TABLELAYOUTRowDeleting(ByVal sender As Object, ByVal e As TABLELAYOUTRowChangeEvent)
            TBGlobals.RemoveAddLikeObject(e.Row.SITEID, e.Row.ID, e.Row)
            CType(Me.DataSet, UserTables).RaiseTableRemoved(e.Row)
        End Sub
        
        Friend Sub EnableEventHandlers()
            AddHandler Me.TABLELAYOUTRowChanged, AddressOf Me.TABLELAYOUTDataTable_TABLELAYOUTRowChanged
            AddHandler Me.TABLELAYOUTRowDeleting, AddressOf Me.TABLELAYOUTDataTable_TABLELAYOUTRowDeleting
        End Sub
        
        Friend Sub DisableEventHandlers()
            RemoveHandler Me.TABLELAYOUTRowChanged, AddressOf Me.TABLELAYOUTDataTable_TABLELAYOUTRowChanged
            RemoveHandler Me.TABLELAYOUTRowDeleting, AddressOf Me.TABLELAYOUTDataTable_TABLELAYOUTRowDeleting
        End Sub
        
        Friend Sub EnableIDMaint()
            AddHandler Me.TABLELAYOUTRowChanged, AddressOf Me.TABLELAYOUTDataTable_IDMaint
        End Sub
        
        Friend Sub DisableIDMaint()
            RemoveHandler Me.TABLELAYOUTRowChanged, AddressOf Me.TABLELAYOUTDataTable_IDMaint
        End Sub
    End Class
    
    Partial Public Class TABLEFIELDDataTable
        Inherits Global.System.Data.TypedTableBase(Of TABLEFIELDRow)
        
        Private Sub TABLEFIELDDataTable_IDMaint(ByVal sender As Object, ByVal e As TABLEFIELDRowChangeEvent)
            If e.Row.Table.Columns(StringTable.IdColumnName()) Is Me.IDColumn AndAlso (e.Row.RowState <> Global.System.Data.DataRowState.Deleted) AndAlso (e.Action = Global.System.Data.DataRowAction.Add) AndAlso e.Row.ID = 0 Then
                Me.IDColumn.ReadOnly = False
                With CType(Me.DataSet, UserTables)
                    TBGlobals.SetID(.TBSite.SiteRow, e.Row, .TBSite(TBGlobals.TableIDs.idTABLEFIELD))
                End With
                Me.IDColumn.ReadOnly = True
            End If
        End Sub
        
        Private Sub TABLEFIELDDataTable_TABLEFIELDRowDeleting(ByVal sender As Object, ByVal e As TABLEFIELDRowChangeEvent)
            TBGlobals.RemoveAddLikeObject(e.Row.SITEID, e.Row.ID, e.Row)
        End Sub
        
        Friend Sub EnableEventHandlers()
            AddHandler Me.TABLEFIELDRowDeleting, AddressOf Me.TABLEFIELDDataTable_TABLEFIELDRowDeleting
        End Sub
        
        Friend Sub DisableEventHandlers()
            RemoveHandler Me.TABLEFIELDRowDeleting, AddressOf Me.TABLEFIELDDataTable_TABLEFIELDRowDeleting
        End Sub
        
        Friend Sub EnableIDMaint()
            AddHandler Me.TABLEFIELDRowChanged, AddressOf Me.TABLEFIELDDataTable_IDMaint
        End Sub
        
        Friend Sub DisableIDMaint()
            RemoveHandler Me.TABLEFIELDRowChanged, AddressOf Me.TABLEFIELDDataTable_IDMaint
        End Sub
    End Class
    
    Partial Public Class TABLEPROPERTIESDataTable
        Inherits Global.System.Data.TypedTableBase(Of TABLEPROPERTIESRow)
        
        Private Sub TABLEPROPERTIESDataTable_IDMaint(ByVal sender As Object, ByVal e As TABLEPROPERTIESRowChangeEvent)
            If e.Row.Table.Columns(StringTable.IdColumnName()) Is Me.IDColumn AndAlso (e.Row.RowState <> Global.System.Data.DataRowState.Deleted) AndAlso (e.Action = Global.System.Data.DataRowAction.Add) AndAlso e.Row.ID = 0 Then
                Me.IDColumn.ReadOnly = False
                With CType(Me.DataSet, UserTables)
                    TBGlobals.SetID(.TBSite.SiteRow, e.Row, .TBSite(TBGlobals.TableIDs.idTABLEPROPERTIES))
                End With
                Me.IDColumn.ReadOnly = True
            End If
        End Sub
        
        Private Sub TABLEPROPERTIESDataTable_TABLEPROPERTIESRowDeleting(ByVal sender As Object, ByVal e As TABLEPROPERTIESRowChangeEvent)
            TBGlobals.RemoveAddLikeObject(e.Row.SITEID, e.Row.ID, e.Row)
        End Sub
        
        Friend Sub EnableEventHandlers()
            AddHandler Me.TABLEPROPERTIESRowDeleting, AddressOf Me.TABLEPROPERTIESDataTable_TABLEPROPERTIESRowDeleting
        End Sub
        
        Friend Sub DisableEventHandlers()
            RemoveHandler Me.TABLEPROPERTIESRowDeleting, AddressOf Me.TABLEPROPERTIESDataTable_TABLEPROPERTIESRowDeleting
        End Sub
        
        Friend Sub EnableIDMaint()
            AddHandler Me.TABLEPROPERTIESRowChanged, AddressOf Me.TABLEPROPERTIESDataTable_IDMaint
        End Sub
        
        Friend Sub DisableIDMaint()
            RemoveHandler Me.TABLEPROPERTIESRowChanged, AddressOf Me.TABLEPROPERTIESDataTable_IDMaint
        End Sub
    End Class
    
    Partial Public Class TABLEVALUESETDataTable
        Inherits Global.System.Data.TypedTableBase(Of TABLEVALUESETRow)
        
        Private Sub TABLEVALUESETDataTable_IDMaint(ByVal sender As Object, ByVal e As TABLEVALUESETRowChangeEvent)
            If e.Row.Table.Columns(StringTable.IdColumnName()) Is Me.IDColumn AndAlso (e.Row.RowState <> Global.System.Data.DataRowState.Deleted) AndAlso (e.Action = Global.System.Data.DataRowAction.Add) AndAlso e.Row.ID = 0 Then
                Me.IDColumn.ReadOnly = False
                With CType(Me.DataSet, UserTables)
                    TBGlobals.SetID(.TBSite.SiteRow, e.Row, .TBSite(TBGlobals.TableIDs.idTABLEVALUESET))
                End With
                Me.IDColumn.ReadOnly = True
            End If
        End Sub
        
        Private Sub TABLEVALUESETDataTable_TABLEVALUESETRowDeleting(ByVal sender As Object, ByVal e As TABLEVALUESETRowChangeEvent)
            TBGlobals.RemoveAddLikeObject(e.Row.SITEID, e.Row.ID, e.Row)
        End Sub
        
        Friend Sub EnableEventHandlers()
            AddHandler Me.TABLEVALUESETRowDeleting, AddressOf Me.TABLEVALUESETDataTable_TABLEVALUESETRowDeleting
        End Sub
        
        Friend Sub DisableEventHandlers()
            RemoveHandler Me.TABLEVALUESETRowDeleting, AddressOf Me.TABLEVALUESETDataTable_TABLEVALUESETRowDeleting
        End Sub
        
        Friend Sub EnableIDMaint()
            AddHandler Me.TABLEVALUESETRowChanged, AddressOf Me.TABLEVALUESETDataTable_IDMaint
        End Sub
        
        Friend Sub DisableIDMaint()
            RemoveHandler Me.TABLEVALUESETRowChanged, AddressOf Me.TABLEVALUESETDataTable_IDMaint
        End Sub
    End Class
    
    Partial Public Class TABLEVALUERow
        Inherits Global.System.Data.DataRow
        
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
                ElseIf TypeOf value Is Layout.DATALAYOUTRow Then
                    NumType = TBGlobals.ValueTypes.vtLayout
                    VALUENUMBER = CType(value, Layout.DATALAYOUTRow).ID
                ElseIf TypeOf value Is Layout.RECORDRow Then
                    NumType = TBGlobals.ValueTypes.vtRec
                    VALUENUMBER = CType(value, Layout.RECORDRow).ID
                ElseIf TypeOf value Is Layout.FIELDRow Then
                    NumType = TBGlobals.ValueTypes.vtField
                    VALUENUMBER = CType(value, Layout.FIELDRow).ID
                ElseIf TypeOf value Is TABLEPROPERTIESRow Then
                    NumType = TBGlobals.ValueTypes.vtProp
                    VALUENUMBER = CType(value, TABLEPROPERTIESRow).ID
                ElseIf TypeOf value Is TABLELAYOUTRow Then
                    NumType = TBGlobals.ValueTypes.vtTableLayout
                    VALUENUMBER = CType(value, TABLELAYOUTRow).ID
                ElseIf TypeOf value Is TABLEFIELDRow Then
                    NumType = TBGlobals.ValueTypes.vtTableField
                    VALUENUMBER = CType(value, TABLEFIELDRow).ID
                ElseIf TypeOf value Is Mappings.MAPPINGSETRow Then
                    NumType = TBGlobals.ValueTypes.vtMappingSet
                    VALUENUMBER = CType(value, Mappings.MAPPINGSETRow).ID
                ElseIf TypeOf value Is RTScripts.RUNTIMESCRIPTITEMRow Then
                    NumType = TBGlobals.ValueTypes.vtScriptItem
                    VALUENUMBER = CType(value, RTScripts.RUNTIMESCRIPTITEMRow).ID
                ElseIf TypeOf value Is Layout.FORMATRow Then
                    NumType = TBGlobals.ValueTypes.vtFormat
                    VALUENUMBER = CType(value, Layout.FORMATRow).ID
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
        
        Private Function SiteData() As SiteInfo
            Return CType(Table.DataSet, UserTables).TBSite
        End Function
        
        Private Function LayoutValue() As Layout.DATALAYOUTRow
            If NumType = TBGlobals.ValueTypes.vtLayout AndAlso Not (Me.IsVALUENUMBERNull) AndAlso SiteData() IsNot Nothing AndAlso SiteData().TBLayout IsNot Nothing Then
                Return SiteData().TBLayout.DATALAYOUT.FindByID(VALUENUMBER)
            End If
            Return Nothing
        End Function
        
        Private Function RecordValue() As Layout.RECORDRow
            If NumType = TBGlobals.ValueTypes.vtRec AndAlso Not (Me.IsVALUENUMBERNull) AndAlso SiteData() IsNot Nothing AndAlso SiteData().TBLayout IsNot Nothing Then
                Return SiteData().TBLayout.RECORD.FindByID(VALUENUMBER)
            End If
            Return Nothing
        End Function
        
        Private Function FieldValue() As Layout.FIELDRow
            If NumType = TBGlobals.ValueTypes.vtField AndAlso Not (Me.IsVALUENUMBERNull) AndAlso SiteData() IsNot Nothing AndAlso SiteData().TBLayout IsNot Nothing Then
                Return SiteData().TBLayout.FIELD.FindByID(VALUENUMBER)
            End If
            Return Nothing
        End Function
        
        Private Function PropertyValue() As TABLEPROPERTIESRow
            If NumType = TBGlobals.ValueTypes.vtProp AndAlso Not (Me.IsVALUENUMBERNull) Then
                Return CType(Table.DataSet, UserTables).TABLEPROPERTIES.FindByID(VALUENUMBER)
            End If
            Return Nothing
        End Function
        
        Private Function TableLayoutValue() As TABLELAYOUTRow
            If NumType = TBGlobals.ValueTypes.vtTableLayout AndAlso Not (Me.IsVALUENUMBERNull) Then
                Return CType(Table.DataSet, UserTables).TABLELAYOUT.FindByID(VALUENUMBER)
            End If
            Return Nothing
        End Function
        
        Private Function TableFieldValue() As TABLEFIELDRow
            If NumType = TBGlobals.ValueTypes.vtTableField AndAlso Not (Me.IsVALUENUMBERNull) Then
                Return CType(Table.DataSet, UserTables).TABLEFIELD.FindByID(VALUENUMBER)
            End If
            Return Nothing
        End Function
        
        Private Function MappingSetValue() As Mappings.MAPPINGSETRow
            If NumType = TBGlobals.ValueTypes.vtMappingSet AndAlso Not (Me.IsVALUENUMBERNull) AndAlso SiteData() IsNot Nothing AndAlso SiteData().TBMappings IsNot Nothing Then
                Return SiteData().TBMappings.MAPPINGSET.FindByID(VALUENUMBER)
            End If
            Return Nothing
        End Function
        
        Private Function ScriptItemValue() As RTScripts.RUNTIMESCRIPTITEMRow
            If NumType = TBGlobals.ValueTypes.vtScriptItem AndAlso Not (Me.IsVALUENUMBERNull) AndAlso SiteData() IsNot Nothing AndAlso SiteData().TBScripts IsNot Nothing Then
                Return SiteData().TBScripts.RUNTIMESCRIPTITEM.FindByID(VALUENUMBER)
            End If
            Return Nothing
        End Function
        
        Private Function FormatValue() As Layout.FORMATRow
            If NumType = TBGlobals.ValueTypes.vtFormat AndAlso Not (Me.IsVALUENUMBERNull) AndAlso SiteData() IsNot Nothing AndAlso SiteData().TBLayout IsNot Nothing Then
                Return SiteData().TBLayout.FORMAT.FindByID(VALUENUMBER)
            End If
            Return Nothing
        End Function
        
        Public Function CompareTo(ByVal obj As System.Object) As Integer Implements System.IComparable.CompareTo
            Dim cmpValue As TABLEVALUERow = CType(obj, TABLEVALUERow)
            If Me.VALUEINDEX = cmpValue.VALUEINDEX Then
                Return (Me.VALUEORDER - cmpValue.VALUEORDER)
            Else
                Return (Me.VALUEINDEX - cmpValue.VALUEINDEX)
            End If
        End Function
        
    End Class
    
End Class
