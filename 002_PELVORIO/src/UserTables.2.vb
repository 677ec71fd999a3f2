' Extends the typed UserTables dataset with the row logic for value sets and their values. A
' value-set row owns child value rows through the VALUESET_VALUE relation, and within a set each
' value is keyed by VALUEINDEX and VALUEORDER. Each value packs its number type into the low 24
' bits of VALUETYPE and its text or byte type into the high 8 bits. The Add helpers on the value
' set build a detached value row, link it to the set, stamp it with the user-tables dataset type
' and add it to the TABLEVALUE table. AddValueLike on a table-properties row copies a value into
' this set, either over an existing value at the same index and order or as a new value. It also
' rewrites references to fields, records, layouts and other objects into IDs found through the
' TBGlobals add-like store or in this dataset.
Imports System.Xml.XPath
Imports SolvoLorClass
Imports Newtonsoft.Json


Partial Public Class UserTables
    Inherits DataSet
    
    Partial Public Class TABLEPROPERTIESRow
        Inherits DataRow
        
        ''' <summary>
        ''' Copies copyVal's number, text and byte content into the value of this properties row at
        ''' the same VALUEINDEX and VALUEORDER, creating that value when there is none, and returns
        ''' the changed or new row. It returns Nothing when a reference-typed number cannot be
        ''' resolved to a row. That return comes before any column of an existing row is touched,
        ''' and before a new row is added to the table.
        ''' </summary>
        Public Function AddValueLike(ByVal [copyVal] As TABLEVALUERow, ByVal [isConditionTable] As Boolean) As TABLEVALUERow
            Dim [newObj] As TABLEVALUERow
            Dim [origObj] As TABLEVALUERow
            ' newId stays 0 unless the add-like lookup misses, and 0 means there is no ID to
            ' search for. So a reference whose lookup missed and whose VALUENUMBER is 0 always
            ' ends in Nothing.
            Dim [newId] As Decimal = 0.00
            Dim [utDS] As UserTables = Me.Table.DataSet
            Dim [refObj] As DataRow = Nothing
            Dim [AddNew] As Boolean = False
            
            ' A value already at the same index and order is overwritten in place rather than
            ' duplicated beside it.
            [origObj] = Me.Value([copyVal].VALUEINDEX,[copyVal].VALUEORDER)
            If ([origObj] Is Nothing) Then
                ' Add value by copying...
                [AddNew] = True
                ' NewTABLEVALUERow only creates a detached row, which joins the table only through
                ' AddValue at the end. An early Return Nothing therefore leaves no trace in
                ' TABLEVALUE.
                [newObj] = [utDS].TABLEVALUE.NewTABLEVALUERow
            Else
                ' Add value like Orig value
                [newObj] = [origObj]
            End If
            
            With [newObj]
                ' Key and link columns are written only on a new row. An existing row keeps its
                ' own SITEID, ID and set link, and receives only the copied content below.
                If [AddNew] Then
                    .SITEID = Me.SITEID
                    .ID = CDec(0)
                    .TABLEVALUESETRow = Me.TABLEVALUESETRow
                    .VALUEINDEX = [copyVal].VALUEINDEX
                    .VALUEORDER = [copyVal].VALUEORDER
                    ' Copying the whole VALUETYPE first gives the new row non-null type bits. The
                    ' NumType and TextType setters below then take their merge branch rather than
                    ' their null branch.
                    .VALUETYPE = [copyVal].VALUETYPE
                End If
                ' A number is copied only when copyVal has number-type bits and a non-null
                ' VALUENUMBER. Otherwise the target keeps its own VALUENUMBER, while NumType is
                ' still overwritten below.
                If ([copyVal].HasNumericValue) Then
                    ' These ten types keep the ID of another row in VALUENUMBER, so the number is
                    ' translated to a row that can be found rather than copied verbatim.
                    If ([copyVal].NumType = ValueTypes.vtField OrElse
                        [copyVal].NumType = ValueTypes.vtFormat OrElse
                        [copyVal].NumType = ValueTypes.vtLayout OrElse
                        [copyVal].NumType = ValueTypes.vtMappingSet OrElse
                        [copyVal].NumType = ValueTypes.vtProp OrElse
                        [copyVal].NumType = ValueTypes.vtRec OrElse
                        [copyVal].NumType = ValueTypes.vtReport OrElse
                        [copyVal].NumType = ValueTypes.vtScriptItem OrElse
                        [copyVal].NumType = ValueTypes.vtTableField OrElse
                        [copyVal].NumType = ValueTypes.vtTableLayout) Then
                        ' Maybe already added to integral - use as reference object...
                        [refObj] = TBGlobals.GetAddLikeObject(Me.SITEID,[copyVal].VALUENUMBER)
                        ' A non-null result from GetAddLikeObject is used as the row that stands
                        ' for the referenced ID. Only when it is Nothing is the referenced ID
                        ' itself searched for in the tables below.
                        If ([refObj] Is Nothing) Then
                            [newId] = [copyVal].VALUENUMBER
                        End If
                    End If
                    ' Example: a vtRec value with VALUENUMBER 42. If the add-like lookup returns a
                    ' row with ID 97, VALUENUMBER becomes 97. Otherwise RECORD.FindByID(42) is
                    ' tried, and a hit leaves VALUENUMBER at 42. If neither finds a row, the
                    ' method returns Nothing. The CType casts throw InvalidCastException when the
                    ' add-like lookup returns a row of a different table.
                    Select Case [copyVal].NumType
                        ' Every reference case below follows this pattern with its own table. It
                        ' searches by primary key only when the add-like lookup missed and the ID
                        ' is nonzero, then takes the found row's ID or gives up.
                        Case ValueTypes.vtField
                            If ((CObj([refObj]) Is Nothing) AndAlso
                                ([newId] <> CDec(0))) Then
                                [refObj] = [utDS].TBLayout.FIELD.FindByID([newId])
                            End If
                            If (CObj([refObj]) IsNot Nothing) Then
                                [newObj].VALUENUMBER = CType([refObj],Layout.FIELDRow).ID
                            Else
                                ' Can't Add - no matching FIELD even though type was vtField...
                                Return Nothing
                            End If
                        Case ValueTypes.vtRec
                            If ((CObj([refObj]) Is Nothing) AndAlso
                                ([newId] <> CDec(0))) Then
                                [refObj] = [utDS].TBLayout.RECORD.FindByID([newId])
                            End If
                            If (CObj([refObj]) IsNot Nothing) Then
                                [newObj].VALUENUMBER = CType([refObj],Layout.RECORDRow).ID
                            Else
                                ' Can't Add - no matching RECORD even though type was vtRec...
                                Return Nothing
                            End If
                        Case ValueTypes.vtLayout
                            If ((CObj([refObj]) Is Nothing) AndAlso
                                ([newId] <> CDec(0))) Then
                                [refObj] = [utDS].TBLayout.DATALAYOUT.FindByID([newId])
                            End If
                            If (CObj([refObj]) IsNot Nothing) Then
                                [newObj].VALUENUMBER = CType([refObj],Layout.DATALAYOUTRow).ID
                            Else
                                ' Can't Add - no matching DATALAYOUT even though type was vtLayout...
                                Return Nothing
                            End If
                        Case ValueTypes.vtProp
                            If ((CObj([refObj]) Is Nothing) AndAlso
                                ([newId] <> CDec(0))) Then
                                ' vtProp resolves against this dataset's own TABLEPROPERTIES
                                ' table. Fields, records, layouts and formats resolve against
                                ' TBLayout instead.
                                [refObj] = [utDS].TABLEPROPERTIES.FindByID([newId])
                            End If
                            If (CObj([refObj]) IsNot Nothing) Then
                                [newObj].VALUENUMBER = CType([refObj],TABLEPROPERTIESRow).ID
                            Else
                                ' Can't Add - no matching TABLEPROPERTIES even though type was vtProp...
                                Return Nothing
                            End If
                        ' vtTableLayout and vtTableField also resolve against tables of this
                        ' UserTables dataset.
                        Case ValueTypes.vtTableLayout
                            If ((CObj([refObj]) Is Nothing) AndAlso
                                ([newId] <> CDec(0))) Then
                                [refObj] = [utDS].TABLELAYOUT.FindByID([newId])
                            End If
                            If (CObj([refObj]) IsNot Nothing) Then
                                [newObj].VALUENUMBER = CType([refObj],TABLELAYOUTRow).ID
                            Else
                                ' Can't Add - no matching TABLELAYOUT even though type was vtTableLayout...
                                Return Nothing
                            End If
                        Case ValueTypes.vtTableField
                            If ((CObj([refObj]) Is Nothing) AndAlso
                                ([newId] <> CDec(0))) Then
                                [refObj] = [utDS].TABLEFIELD.FindByID([newId])
                            End If
                            If (CObj([refObj]) IsNot Nothing) Then
                                [newObj].VALUENUMBER = CType([refObj],TABLEFIELDRow).ID
                            Else
                                ' Can't Add - no matching TABLEFIELD even though type was vtTableField...
                                Return Nothing
                            End If
                        ' Mapping sets and script items are looked up in the TBMappings and
                        ' TBScripts datasets reached through this dataset.
                        Case ValueTypes.vtMappingSet
                            If ((CObj([refObj]) Is Nothing) AndAlso
                                ([newId] <> CDec(0))) Then
                                [refObj] = [utDS].TBMappings.MAPPINGSET.FindByID([newId])
                            End If
                            If (CObj([refObj]) IsNot Nothing) Then
                                [newObj].VALUENUMBER = CType([refObj],Mappings.MAPPINGSETRow).ID
                            Else
                                ' Can't Add - no matching MAPPINGSET even though type was vtMappingSet...
                                Return Nothing
                            End If
                        Case ValueTypes.vtScriptItem
                            If ((CObj([refObj]) Is Nothing) AndAlso
                                ([newId] <> CDec(0))) Then
                                [refObj] = [utDS].TBScripts.RUNTIMESCRIPTITEM.FindByID([newId])
                            End If
                            If (CObj([refObj]) IsNot Nothing) Then
                                [newObj].VALUENUMBER = CType([refObj],RTScripts.RUNTIMESCRIPTITEMRow).ID
                            Else
                                ' Can't Add - no matching RUNTIMESCRIPTITEM even though type was vtScriptItem...
                                Return Nothing
                            End If
                        Case ValueTypes.vtFormat
                            If ((CObj([refObj]) Is Nothing) AndAlso
                                ([newId] <> CDec(0))) Then
                                [refObj] = [utDS].TBLayout.FORMAT.FindByID([newId])
                            End If
                            If (CObj([refObj]) IsNot Nothing) Then
                                [newObj].VALUENUMBER = CType([refObj],Layout.FORMATRow).ID
                            Else
                                ' Can't Add - no matching format even though type was vtformat...
                                Return Nothing
                            End If
                        ' Any other number type is a plain number and is copied without
                        ' translation.
                        Case Else
                            [newObj].VALUENUMBER = [copyVal].VALUENUMBER
                    End Select
                End If
                ' NumType is set before TextType. The TextType setter compares the whole VALUETYPE
                ' before and after its change, and setting the number half first means that
                ' comparison sees only the text half changing.
                .NumType = [copyVal].NumType
                .TextType = CType([copyVal].TextType,ValueTypes)
                If ([copyVal].HasTextValue) Then
                    ' Protected text is written through the TextObject property while TextType is
                    ' already vtProtected. All other text goes straight into the VALUETEXT column
                    ' without passing through TextObject.
                    If (CType([copyVal].TextType,ValueTypes) = ValueTypes.vtProtected) Then
                        .TextObject = CType([copyVal].TextObject,String)
                    Else
                        .VALUETEXT = CType([copyVal].TextObject,String)
                    End If
                End If
                ' HasTextValue is False whenever HasByteValue is True, so for any copyVal at most
                ' one of the text and byte blocks runs.
                If ([copyVal].HasByteValue) Then
                    .ByteObject = CType([copyVal].ByteObject,Object)
                End If
            End With

            ' Only a new row is added and recorded. SetAddLikeObject stores it under the site and
            ' copyVal's ID, which is the kind of key GetAddLikeObject is queried with above. An
            ' existing row changed in place is already in the table and is not recorded.
            If [AddNew] Then
                ' add the new value for this tableproperties row.
                [newObj] = Me.TABLEVALUESETRow.AddValue([newObj])
                ' We didn't copy to Integral dataset as found, so add to Integral...
                TBGlobals.SetAddLikeObject([newObj].SITEID,[copyVal].ID,[newObj])
            End If
            ' Returns either the existing row changed in place or the new row as returned by
            ' AddValue.
            Return [newObj]
        End Function
    End Class

    ''' <summary>
    ''' Typed row of the value-set table. It owns TABLEVALUE rows through the VALUESET_VALUE
    ''' relation and offers lookups plus Add helpers that create, link and add a value in one call.
    ''' </summary>
    Public Class TABLEVALUESETRow
        Inherits DataRow
        
        ''' <summary>
        ''' Cached once in the constructor, so each column accessor reaches its DataColumn without
        ''' casting Me.Table again.
        ''' </summary>
        Private tableTABLEVALUESET As TABLEVALUESETDataTable
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableTABLEVALUESET = CType(Me.Table,TABLEVALUESETDataTable)
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property SITEID() As Integer
            Get
                Return CType(Me(Me.tableTABLEVALUESET.SITEIDColumn),Integer)
            End Get
            Set
                Me(Me.tableTABLEVALUESET.SITEIDColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ID() As Decimal
            Get
                ' ID is what the Values overloads match against each value's VALUESETID column.
                Return CType(Me(Me.tableTABLEVALUESET.IDColumn),Decimal)
            End Get
            Set
                Me(Me.tableTABLEVALUESET.IDColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property DSTYPE() As Integer
            Get
                Return CType(Me(Me.tableTABLEVALUESET.DSTYPEColumn),Integer)
            End Get
            Set
                Me(Me.tableTABLEVALUESET.DSTYPEColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property NAME() As String
            Get
                ' A DBNull NAME makes the cast fail, and that failure is rethrown as
                ' StrongTypingException. Call IsNAMENull first when NAME may be unset.
                Try 
                    Return CType(Me(Me.tableTABLEVALUESET.NAMEColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("INTERNAL - Column can not contain null values. Column='NAME'", e)
                End Try
            End Get
            Set
                Me(Me.tableTABLEVALUESET.NAMEColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function IsNAMENull() As Boolean
            Return Me.IsNull(Me.tableTABLEVALUESET.NAMEColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub SetNAMENull()
            ' A column is marked null by assigning DBNull to it, which IsNAMENull then reports as
            ' True.
            Me(Me.tableTABLEVALUESET.NAMEColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function GetTABLEPROPERTIESRows() As TABLEPROPERTIESRow()
            ' When the relation is not among this table's ChildRelations, an empty array is
            ' returned instead of throwing, so callers can loop without a null check.
            If (Me.Table.ChildRelations("merge_TABLEPROPERTIES_TABLEVALUESET") Is Nothing) Then
                Return New TABLEPROPERTIESRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("merge_TABLEPROPERTIES_TABLEVALUESET")),TABLEPROPERTIESRow())
            End If
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function GetTABLEVALUERows() As TABLEVALUERow()
            ' Value(Index, Order) walks this array and does its own filtering of deleted and
            ' detached rows.
            If (Me.Table.ChildRelations("VALUESET_VALUE") Is Nothing) Then
                Return New TABLEVALUERow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("VALUESET_VALUE")),TABLEVALUERow())
            End If
        End Function
        
        ''' <summary>
        ''' Finds this set's values by filtering the whole TABLEVALUE table on VALUESETID rather
        ''' than walking the relation. DataViewRowState.CurrentRows leaves deleted rows out, and
        ''' sorting uses TABLEVALUERow's IComparable implementation.
        ''' </summary>
        Public Function Values(Optional ByVal Sorted As Boolean = true) As TABLEVALUERow()
            ' For a set with ID 15 the filter text is VALUESETID = 15. The empty sort string keeps
            ' the table's own row order.
            Dim objs() as DataRow = 
                CType(Me.tableTABLEVALUESET.DataSet,UserTables).TABLEVALUE.Select(String.Format("VALUESETID = {0}",Me.ID),
                                                                                   "",DataViewRowState.CurrentRows)
            ' This array cast needs the runtime array returned by Select to be typed
            ' TABLEVALUERow(), and throws InvalidCastException otherwise. A set with no values
            ' gives an empty array.
            Dim newObjs() as TABLEVALUERow = CType(objs,TABLEVALUERow())
            If (Sorted) Then
                System.Array.Sort(Of TABLEVALUERow)(newObjs)
            End If
            Return newObjs
        End Function
        
        ''' <summary>
        ''' Returns only the values whose VALUEINDEX equals Index, across all their orders. Example:
        ''' values at (index, order) (1,0), (2,0) and (2,1) with Index 2 return the two rows of
        ''' index 2.
        ''' </summary>
        Public Function Values(ByVal [Index] as Integer,Optional ByVal Sorted As Boolean = true) As TABLEVALUERow()
            Dim objs as New ArrayList
            Dim obj As TABLEVALUERow
            Dim vals() as TABLEVALUERow = Me.Values(Sorted)
            For Each obj in vals
                If (obj.VALUEINDEX = [Index]) Then
                    objs.Add(obj)
                End If
            Next
            ' The filtered list is sorted once more with the rows' IComparable implementation
            ' before it is copied into a typed array.
            objs.Sort
            Return CType(objs.ToArray(GetType(TABLEVALUERow)),TABLEVALUERow())
        End Function
        
        Public Function Value(ByVal [Index] as Integer, ByVal [Order] as Integer) As TABLEVALUERow
            ' Returns the first child through VALUESET_VALUE that has the given index and order
            ' and is neither deleted nor detached, or Nothing when none matches. If duplicates
            ' exist, the relation's row order decides which one is returned.
            Return CType(Me.GetTABLEVALUERows.FirstOrDefault(Function(v) (v.RowState <> DataRowState.Deleted AndAlso v.RowState <> DataRowState.Detached AndAlso v.VALUEINDEX = [Index] AndAlso v.VALUEORDER = [Order])),TABLEVALUERow)
        End Function
        
        Public Property DatasetType() As DatasetTypes
            Get
                ' DSTYPE is stored as an Integer. This wrapper casts to and from DatasetTypes
                ' without a range check, so any integer in the column reads back as an enum value.
                Return CType(Me.DSTYPE,DatasetTypes)
            End Get
            Set(ByVal value As DatasetTypes)
                Me.DSTYPE = value
            End Set
        End Property
        
        ''' <summary>
        ''' Stamps the row as a user-tables value and adds it to the TABLEVALUE table. The row must
        ''' be detached, because DataRowCollection.Add throws for a row that already belongs to a
        ''' table. Each helper below that creates a row ends here.
        ''' </summary>
        Public Function AddValue(ByVal [Value] as TABLEVALUERow) As TABLEVALUERow
            Dim cDef As UserTables = Me.Table.DataSet
            
            [Value].DatasetType = Global.PELVORIO.DatasetTypes.DSUserTables
            
            cDef.TABLEVALUE.AddTABLEVALUERow([Value])
            
            Return [Value]
        End Function
        
        ''' <summary>
        ''' Creates a text value at Index and Order. Protect chooses vtProtected over vtString, and
        ''' the type is in place before TextObject receives the text.
        ''' </summary>
        Public Function AddTextValue(ByVal [Index] As Integer, ByVal [Order] As Integer, ByVal [Value] As String, Optional ByVal [Protect] As Boolean = false) As TABLEVALUERow
            Dim [newValue] As TABLEVALUERow = CType(Me.Table.DataSet,UserTables).TABLEVALUE.NewTABLEVALUERow
            With [newValue]
                .SITEID = Me.SITEID
                .ID = 0.00
                .TABLEVALUESETRow = Me
                .VALUEINDEX = [Index]
                .VALUEORDER = [Order]
                If [Protect] Then
                    .TextType = ValueTypes.vtProtected
                Else
                    .TextType = ValueTypes.vtString
                End If
                .TextObject = [Value]
                
            End With
            
            Return Me.AddValue([newValue])
        End Function
        
        ''' <summary>
        ''' The number type is whatever the NumberObject setter writes for the object passed in.
        ''' </summary>
        Public Function AddNumberValue(ByVal [Index] As Integer, ByVal [Order] As Integer, ByVal [Value] As Object) As TABLEVALUERow
            Dim [newValue] As TABLEVALUERow = CType(Me.Table.DataSet,UserTables).TABLEVALUE.NewTABLEVALUERow
            With [newValue]
                .SITEID = Me.SITEID
                .ID = 0.00
                .TABLEVALUESETRow = Me
                .VALUEINDEX = [Index]
                .VALUEORDER = [Order]
                .NumberObject = [Value]
            End With
            
            Return Me.AddValue([newValue])
        End Function
        
        ''' <summary>
        ''' Typed overload of AddNumberValue. It returns Nothing, without creating a row, when
        ''' ValueType shares no bit with vtNumTypes; a type whose bits all lie outside that mask is
        ''' an example.
        ''' </summary>
        Public Function AddNumberValue(ByVal [Index] As Integer, ByVal [Order] As Integer, ByVal ValueType As ValueTypes , ByVal [Value] As Decimal) As TABLEVALUERow
            Dim cDef As UserTables = Me.Table.DataSet
            
            If ((ValueType And ValueTypes.vtNumTypes) = 0) Then
                ' No overlap between type and NumTypes, so not a NumType...
                Return Nothing
            End If
            
            Dim [newValue] As TABLEVALUERow = cDef.TABLEVALUE.NewTABLEVALUERow
            With [newValue]
                .SITEID = Me.SITEID
                .ID = 0.00
                .TABLEVALUESETRow = Me
                .VALUEINDEX = [Index]
                .VALUEORDER = [Order]
                ' The NumType setter masks to the low 24 bits, so any text-type bits in ValueType
                ' are dropped here.
                .NumType = Valuetype
                .VALUENUMBER = [Value]
            End With
            
            Return Me.AddValue([newValue])
        End Function
        
        ''' <summary>
        ''' How the object is stored is left to the ByteObject setter.
        ''' </summary>
        Public Function AddByteValue(ByVal [Index] As Integer, ByVal [Order] As Integer, ByVal [Value] As Object) As TABLEVALUERow
            Dim [newValue] As TABLEVALUERow = CType(Me.Table.DataSet,UserTables).TABLEVALUE.NewTABLEVALUERow
            With [newValue]
                .SITEID = Me.SITEID
                .ID = 0.00
                .TABLEVALUESETRow = Me
                .VALUEINDEX = [Index]
                .VALUEORDER = [Order]
                .ByteObject = [Value]
            End With
            
            Return Me.AddValue([newValue])
        End Function
        
        ''' <summary>
        ''' Sets both halves of VALUETYPE at once from ValueType. NumValue is stored only when the
        ''' low 24 bits name a number type, while TextValue is always passed to TextObject, Nothing
        ''' included.
        ''' </summary>
        Public Function AddValue(ByVal [Index] As Integer,ByVal [Order] As Integer, ByVal ValueType As ValueTypes, ByVal [NumValue] As Decimal, ByVal [TextValue] As String) As TABLEVALUERow
            Dim [newValue] As TABLEVALUERow = CType(Me.Table.DataSet,UserTables).TABLEVALUE.NewTABLEVALUERow
            With [newValue]
                .SITEID = Me.SITEID
                .ID = 0.00
                .TABLEVALUESETRow = Me
                .VALUEINDEX = [Index]
                .VALUEORDER = [Order]
                .VALUETYPE = CInt(ValueType)
                If ( .NumType <> ValueTypes.vtNone ) Then
                    .VALUENUMBER = [NumValue]
                End If
                .TextObject = [TextValue]
            End With
            
            Return Me.AddValue([newValue])
        End Function
        
        ''' <summary>
        ''' VALUETYPE starts at vtNone, so no type bits from the column's initial state remain when
        ''' NumberObject and then TextObject are assigned.
        ''' </summary>
        Public Function AddValue(ByVal [Index] As Integer,ByVal [Order] As Integer, ByVal [NumObject] As Object,ByVal [TextValue] As String) As TABLEVALUERow
            Dim [newValue] As TABLEVALUERow = CType(Me.Table.DataSet,UserTables).TABLEVALUE.NewTABLEVALUERow
            With [newValue]
                .SITEID = Me.SITEID
                .ID = 0.00
                .TABLEVALUESETRow = Me
                .VALUEINDEX = [Index]
                .VALUEORDER = [Order]
                .VALUETYPE = CInt(ValueTypes.vtNone)
                .NumberObject = [NumObject]
                .TextObject = [TextValue]
            End With
            
            Return Me.AddValue([newValue])
        End Function
        
        ''' <summary>
        ''' Delegates to the Value setter, which picks text, number or byte storage from the runtime
        ''' type of Value.
        ''' </summary>
        Public Function AddValue(ByVal [Index] As Integer,ByVal [Order] As Integer, ByVal [Value] As Object) As TABLEVALUERow
            Dim [newValue] As TABLEVALUERow = CType(Me.Table.DataSet,UserTables).TABLEVALUE.NewTABLEVALUERow
            With [newValue]
                .SITEID = Me.SITEID
                .ID = 0.00
                .TABLEVALUESETRow = Me
                .VALUEINDEX = [Index]
                .VALUEORDER = [Order]
                .VALUETYPE = CInt(ValueTypes.vtNone)
                .Value = [Value]
            End With
            
            Return Me.AddValue([newValue])
        End Function
    End Class
    
    Partial Public Class TABLEVALUERow
        Inherits DataRow
        Implements IComparable
        
        ''' <summary>
        ''' Cached in the constructor for the column accessors, in the same way as the value-set
        ''' row.
        ''' </summary>
        Private tableTABLEVALUE As TABLEVALUEDataTable
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableTABLEVALUE = CType(Me.Table,TABLEVALUEDataTable)
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property SITEID() As Integer
            Get
                Return CType(Me(Me.tableTABLEVALUE.SITEIDColumn),Integer)
            End Get
            Set
                Me(Me.tableTABLEVALUE.SITEIDColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ID() As Decimal
            Get
                Return CType(Me(Me.tableTABLEVALUE.IDColumn),Decimal)
            End Get
            Set
                Me(Me.tableTABLEVALUE.IDColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property DSTYPE() As Integer
            Get
                Return CType(Me(Me.tableTABLEVALUE.DSTYPEColumn),Integer)
            End Get
            Set
                Me(Me.tableTABLEVALUE.DSTYPEColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property VALUESETID() As Decimal
            Get
                Return CType(Me(Me.tableTABLEVALUE.VALUESETIDColumn),Decimal)
            End Get
            Set
                Me(Me.tableTABLEVALUE.VALUESETIDColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property VALUEINDEX() As Integer
            Get
                Return CType(Me(Me.tableTABLEVALUE.VALUEINDEXColumn),Integer)
            End Get
            Set
                Me(Me.tableTABLEVALUE.VALUEINDEXColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property VALUEORDER() As Integer
            Get
                Return CType(Me(Me.tableTABLEVALUE.VALUEORDERColumn),Integer)
            End Get
            Set
                Me(Me.tableTABLEVALUE.VALUEORDERColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property VALUETYPE() As Integer
            Get
                Return CType(Me(Me.tableTABLEVALUE.VALUETYPEColumn),Integer)
            End Get
            Set
                Me(Me.tableTABLEVALUE.VALUETYPEColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property VALUENUMBER() As Decimal
            Get
                ' A DBNull VALUENUMBER is rethrown as StrongTypingException. HasNumericValue
                ' checks IsVALUENUMBERNull so that readers can avoid it.
                Try 
                    Return CType(Me(Me.tableTABLEVALUE.VALUENUMBERColumn),Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("INTERNAL - Column can not contain null values. Column='VALUENUMBER'", e)
                End Try
            End Get
            Set
                Me(Me.tableTABLEVALUE.VALUENUMBERColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property VALUETEXT() As String
            Get
                ' A DBNull VALUETEXT throws here, and HasTextValue checks IsVALUETEXTNull before
                ' the text is used.
                Try 
                    Return CType(Me(Me.tableTABLEVALUE.VALUETEXTColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("INTERNAL - Column can not contain null values. Column='VALUETEXT'", e)
                End Try
            End Get
            Set
                Me(Me.tableTABLEVALUE.VALUETEXTColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property TABLEVALUESETRow() As TABLEVALUESETRow
            Get
                ' Setting this through SetParentRow copies the parent's key into this row's
                ' relation columns, which is how every Add helper links a new value to its set.
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("VALUESET_VALUE")),TABLEVALUESETRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("VALUESET_VALUE"))
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function IsVALUENUMBERNull() As Boolean
            Return Me.IsNull(Me.tableTABLEVALUE.VALUENUMBERColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub SetVALUENUMBERNull()
            Me(Me.tableTABLEVALUE.VALUENUMBERColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function IsVALUETEXTNull() As Boolean
            Return Me.IsNull(Me.tableTABLEVALUE.VALUETEXTColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub SetVALUETEXTNull()
            Me(Me.tableTABLEVALUE.VALUETEXTColumn) = System.Convert.DBNull
        End Sub
        
        Public Property DatasetType() As DatasetTypes
            Get
                Return CType(Me.DSTYPE,DatasetTypes)
            End Get
            Set(ByVal value As DatasetTypes)
                Me.DSTYPE = value
            End Set
        End Property
        
        ''' <summary>
        ''' NumType is the low 24 bits of VALUETYPE. Example: VALUETYPE &amp;H02000010 reads as
        ''' NumType &amp;H10, and setting NumType to &amp;H8 gives &amp;H02000008, keeping the high
        ''' byte.
        ''' </summary>
        Public Property NumType() As ValueTypes
            Get
                Return CType((Me.VALUETYPE And &HFFFFFF),ValueTypes)
            End Get
            Set(ByVal value As ValueTypes)
                ' A DBNull VALUETYPE cannot be merged with, so the first write stores only the
                ' number bits and leaves the text half at zero.
                If Me.IsNull("ValueType") Then
                    Me.VALUETYPE = (CInt(value) And &HFFFFFF)
                Else
                    ' Keeps the high byte and replaces the low 24 bits, and the mask discards any
                    ' high bits in value.
                    Me.VALUETYPE = CInt((Me.VALUETYPE And &HFF000000) Or (CInt(value) And &HFFFFFF))
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' TextType is the high 8 bits, returned unshifted so that it compares directly with the
        ''' text-type enum members. Example: VALUETYPE &amp;H02000010 gives TextType &amp;H02000000.
        ''' </summary>
        Public Property TextType() As ValueTypes
            Get
                Return CType((Me.VALUETYPE And &HFF000000),ValueTypes)
            End Get
            Set(ByVal value As ValueTypes)
                If Me.IsNull("ValueType") Then
                    Me.VALUETYPE = (CInt(value) And &HFF000000)
                Else
                    ' oldNumType holds the whole VALUETYPE before the change, and saveText holds
                    ' the text as read under the old type.
                    Dim [oldNumType] As ValueTypes = CType(Me.VALUETYPE,ValueTypes)
                    Dim [saveText] As String = Me.TextObject
                    Me.VALUETYPE = CInt((Me.VALUETYPE And &HFFFFFF) Or _
                                         (CInt(value) And &HFF000000))
                    ' The rewrite is skipped when the new TextType is vtNone or holds bytes, or there
                    ' was no text. So clearing TextType leaves the VALUETEXT column as it was.
                    If ( (Me.VALUETYPE <> [oldNumType]) AndAlso 
                         (Me.TextType <> ValueTypes.vtNone) AndAlso Not Me.HasByteValue AndAlso 
                         (CObj([saveText]) IsNot Nothing) ) Then
                        ' The saved text is assigned again through TextObject now that the new
                        ' text type is in place.
                        Me.TextObject = CType([saveText],String)
                    End If
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' True only when there are number-type bits and VALUENUMBER is not DBNull, so a True
        ''' result makes reading VALUENUMBER safe from StrongTypingException.
        ''' </summary>
        Public Function HasNumericValue() As Boolean
            Return CBool(((Me.NumType <> ValueTypes.vtNone) AndAlso Not Me.IsVALUENUMBERNull))
        End Function
        
        ''' <summary>
        ''' Byte values share the TextType half through the vtByteArray bit, so a byte value never
        ''' counts as text even when VALUETEXT is set.
        ''' </summary>
        Public Function HasTextValue() As Boolean
            Return CBool((((Me.TextType <> ValueTypes.vtNone) AndAlso Not Me.HasByteValue) AndAlso Not Me.IsVALUETEXTNull))
        End Function
        
        ''' <summary>
        ''' A single bit test on the text half. Any TextType that includes vtByteArray marks the row
        ''' as holding bytes.
        ''' </summary>
        Public Function HasByteValue() As Boolean
            Return CBool(((Me.TextType And ValueTypes.vtByteArray) <> 0))
        End Function
        
        ''' <summary>
        ''' True when the number type shares any bit with vtNumObjects.
        ''' </summary>
        Public Function IsNumObject() As Boolean
            Return CBool(((Me.NumType And ValueTypes.vtNumObjects) <> 0))
        End Function
        
        ''' <summary>
        ''' The getter checks text first, then number, then bytes, and returns Nothing when none is
        ''' present. A row holding both a number and text therefore returns the text.
        ''' </summary>
        Public Property Value() As Object
            Get
                If Me.HasTextValue Then
                    Return CType(Me.TextObject,String)
                ElseIf Me.HasNumericValue Then
                    Return CType(Me.NumberObject,Object)
                ElseIf Me.HasByteValue Then
                    Return CType(Me.ByteObject,Object)
                Else
                    Return Nothing
                End If
            End Get
            Set
                ' Each branch clears the type half of the other kind. Strings clear NumType, the
                ' listed types clear TextType, and everything else, including Nothing, Double,
                ' Short and byte arrays, goes to ByteObject with NumType cleared. TypeOf Nothing
                ' Is String is False, so Nothing takes the byte branch.
                If TypeOf [value] Is String Then
                    Me.TextObject = CStr([value])
                    Me.NumType = ValueTypes.vtNone
                ElseIf TypeOf [value] Is DataRow OrElse
                       TypeOf [value] Is Boolean OrElse
                       TypeOf [value] Is Integer OrElse
                       TypeOf [value] Is Long OrElse
                       TypeOf [value] Is Decimal OrElse
                       TypeOf [value] Is Date OrElse
                       TypeOf [value] Is TimeSpan Then
                    Me.NumberObject = [value]
                    ' With TextType at vtNone, HasTextValue reads False, so the getter returns the
                    ' number just stored.
                    Me.TextType = ValueTypes.vtNone
                Else
                    Me.ByteObject = [value]
                    Me.NumType = ValueTypes.vtNone
                End If
            End Set
        End Property
    End Class
    
End Class
