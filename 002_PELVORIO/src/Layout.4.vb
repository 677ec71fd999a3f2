' Stores typed values for layout properties: PROPERTIESRow and VALUESETRow helpers build VALUE
' rows, and VALUERow reads and writes its content through one packed type code. Each PROPERTIESRow
' helper creates the property's VALUESET row on first use and then passes the call to the
' VALUESETRow method of the same name. Those methods fill a new detached VALUERow, link it to the
' set and hand it to VALUESETRow.AddValue(VALUERow), which marks it as a layout row and adds it to
' the VALUE table. VALUERow keeps the numeric type in the low 24 bits of VALUETYPE and the text
' type in the high 8 bits, and HasTextValue, HasNumericValue, HasByteValue and Value all decide
' from those bits. AddValueLike copies a value row into this property's set and rewrites reference
' IDs through GetAddLikeObject, so a reference copies only once its target can be found.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports TBGlobals

Partial Public Class Layout
    Inherits DataSet

    Partial Public Class PROPERTIESRow
        Inherits DataRow

        ''' <summary> Easy helper to add a value </summary>
        Public Function AddTextValue(Index As Integer, Order As Integer, ByVal Value As String, Optional ByVal Protect As Boolean = False) As VALUERow
            ' The cast assumes this row's table belongs to a Layout dataset, and DS is used only
            ' when the set row has to be created. The same holds in every helper below.
            Dim DS As Layout = CType(Table.DataSet, Layout)
            ' The set row is created once, on the first add for this property. Later adds reuse
            ' it, so all of the property's values share one VALUESETID.
            If VALUESETRow Is Nothing Then
                ' The new set gets this property's SITEID, 0 for both numeric arguments, and a
                ' NAME made by joining _mytable and the property's NAME.
                VALUESETRow = DS.VALUESET.AddVALUESETRow(SITEID, 0, 0, _mytable & NAME)
            End If
            ' The text value and the Protect flag pass unchanged to the set's AddTextValue, which
            ' chooses vtProtected or vtString from the flag.
            Return VALUESETRow.AddTextValue(Index, Order, Value, Protect)
        End Function
        ''' <summary> Easy helper to add a value </summary>
        Public Function AddNumberValue(Index As Integer, Order As Integer, ByVal Value As Object) As VALUERow
            Dim DS As Layout = CType(Table.DataSet, Layout)
            ' This is the same lazy creation as in AddTextValue. Without it the call that follows
            ' would run against a null set row.
            If VALUESETRow Is Nothing Then
                VALUESETRow = DS.VALUESET.AddVALUESETRow(SITEID, 0, 0, _mytable & NAME)
            End If
            ' The set's AddNumberValue(Object) stores the value through NumberObject, which
            ' decides its numeric form.
            Return VALUESETRow.AddNumberValue(Index, Order, Value)
        End Function
        ''' <summary> Easy helper to add a value </summary>
        Public Function AddByteValue(Index As Integer, Order As Integer, ByVal Value As Object) As VALUERow
            Dim DS As Layout = CType(Table.DataSet, Layout)
            If VALUESETRow Is Nothing Then
                VALUESETRow = DS.VALUESET.AddVALUESETRow(SITEID, 0, 0, _mytable & NAME)
            End If
            ' The object is stored through the set row's ByteObject path without any check here.
            Return VALUESETRow.AddByteValue(Index, Order, Value)
        End Function
        ''' <summary> Easy helper to add a value </summary>
        Public Function AddValue(Index As Integer, Order As Integer, ByVal NumObject As Object, ByVal TextValue As String) As VALUERow
            Dim DS As Layout = CType(Table.DataSet, Layout)
            If VALUESETRow Is Nothing Then
                VALUESETRow = DS.VALUESET.AddVALUESETRow(SITEID, 0, 0, _mytable & NAME)
            End If
            ' The set's version of this overload clears VALUETYPE and then lets NumberObject and
            ' TextObject each write their own part.
            Return VALUESETRow.AddValue(Index, Order, NumObject, TextValue)
        End Function
        ''' <summary> Easy helper to add a value </summary>
        Public Function AddValue(Index As Integer, Order As Integer, ByVal ValueType As ValueTypes, ByVal NumValue As Decimal, ByVal TextValue As String) As Layout.VALUERow
            Dim DS As Layout = CType(Table.DataSet, Layout)
            If VALUESETRow Is Nothing Then
                VALUESETRow = DS.VALUESET.AddVALUESETRow(SITEID, 0, 0, _mytable & NAME)
            End If
            ' The set's version writes the whole ValueType into VALUETYPE and keeps NumValue only
            ' when the low 24 bits of that code are not 0.
            Return VALUESETRow.AddValue(Index, Order, ValueType, NumValue, TextValue)
        End Function
        ''' <summary> Easy helper to add a value </summary>
        Public Function AddValue(Index As Integer, Order As Integer, ByVal Value As Object) As VALUERow
            Dim DS As Layout = CType(Table.DataSet, Layout)
            If VALUESETRow Is Nothing Then
                VALUESETRow = DS.VALUESET.AddVALUESETRow(SITEID, 0, 0, _mytable & NAME)
            End If
            ' The set's version passes the object to VALUERow.Value, which chooses text, number or
            ' bytes from its runtime type.
            Return VALUESETRow.AddValue(Index, Order, Value)
        End Function
#Region " AddLikeValue "

        ''' <summary>
        ''' Copies copyVal into this property's set at the same index and order, either updating the
        ''' row already there or creating one. For reference types it rewrites VALUENUMBER to point
        ''' at the matching row in this dataset. It returns Nothing when the target cannot be found.
        ''' </summary>
        Public Function AddValueLike(copyVal As VALUERow) As VALUERow
            Dim rtn As VALUERow
            ' Assigning Nothing to a Decimal gives 0. Zero is the marker that skips the direct
            ' FindByID fallback in the cases below.
            Dim OldLinkID As Decimal = Nothing
            Dim DS As Layout = CType(Table.DataSet, Layout)
            Dim LinkedRow As DataRow = Nothing
            Dim isnew As Boolean = False
            Dim copyToVal As VALUERow
            ' Value(index, order) looks for an existing row in this property's set. When there is
            ' one it is updated in place and keeps its own ID and set link.
            copyToVal = Value(copyVal.VALUEINDEX, copyVal.VALUEORDER)
            If copyToVal Is Nothing Then
                isnew = True
                ' The new row stays detached until the end of the method. An early Return Nothing
                ' below therefore leaves the VALUE table unchanged.
                copyToVal = DS.VALUE.NewVALUERow
            End If

            With copyToVal
                If isnew Then
                    .SITEID = SITEID
                    .ID = 0
                    .VALUESETRow = VALUESETRow
                    .VALUEINDEX = copyVal.VALUEINDEX
                    .VALUEORDER = copyVal.VALUEORDER
                    ' The full type code is copied here, and the two halves are copied again at
                    ' 208-209 for existing rows as well.
                    .VALUETYPE = copyVal.VALUETYPE
                End If
                If copyVal.HasNumericValue Then
                    ' For these types VALUENUMBER holds the ID of another row rather than a plain
                    ' number, so it has to be mapped into this copy.
                    If copyVal.NumType = ValueTypes.vtField _
                        OrElse copyVal.NumType = ValueTypes.vtFormat _
                        OrElse copyVal.NumType = ValueTypes.vtLayout _
                        OrElse copyVal.NumType = ValueTypes.vtMappingSet _
                        OrElse copyVal.NumType = ValueTypes.vtProp _
                        OrElse copyVal.NumType = ValueTypes.vtRec _
                        OrElse copyVal.NumType = ValueTypes.vtReport _
                        OrElse copyVal.NumType = ValueTypes.vtScriptItem _
                        OrElse copyVal.NumType = ValueTypes.vtTableField _
                        OrElse copyVal.NumType = ValueTypes.vtTableLayout _
                        OrElse copyVal.NumType = ValueTypes.vtCodeLib Then
                        ' GetAddLikeObject is asked for an object registered under this site and
                        ' the source ID. It must be a row of the type that matches NumType, or the
                        ' casts in the cases below fail.
                        LinkedRow = CType(GetAddLikeObject(SITEID, copyVal.VALUENUMBER), DataRow)
                        If LinkedRow Is Nothing Then
                            ' When nothing is registered, the source ID is kept so the case below
                            ' can look it up directly in this dataset. A source VALUENUMBER of 0
                            ' leaves OldLinkID at 0 and the lookup is skipped.
                            OldLinkID = copyVal.VALUENUMBER
                        End If
                    End If
                    ' Each reference case uses the same pattern: the registered row, or else
                    ' FindByID(OldLinkID) in that type's table, and otherwise Return Nothing.
                    ' Example for vtField with VALUENUMBER 42: a registered FIELDRow with ID 105
                    ' gives 105; if nothing is registered but FIELD holds ID 42, 42 is kept; if
                    ' neither is found the result is Nothing.
                    Select Case copyVal.NumType
                        Case ValueTypes.vtField
                            If LinkedRow Is Nothing AndAlso OldLinkID <> 0 Then
                                LinkedRow = DS.FIELD.FindByID(OldLinkID)
                            End If
                            If Not LinkedRow Is Nothing Then
                                .VALUENUMBER = CType(LinkedRow, FIELDRow).ID
                            Else
                                ' On an existing row nothing has been written yet at this point,
                                ' because the number, types and text are assigned only after the
                                ' Select. Returning here leaves that row unchanged.
                                Return Nothing
                            End If
                        Case ValueTypes.vtRec
                            If LinkedRow Is Nothing AndAlso OldLinkID <> 0 Then
                                LinkedRow = DS.RECORD.FindByID(OldLinkID)
                            End If
                            If Not LinkedRow Is Nothing Then
                                .VALUENUMBER = CType(LinkedRow, RECORDRow).ID
                            Else
                                Return Nothing
                            End If
                        Case ValueTypes.vtLayout
                            If LinkedRow Is Nothing AndAlso OldLinkID <> 0 Then
                                LinkedRow = DS.DATALAYOUT.FindByID(OldLinkID)
                            End If
                            If Not LinkedRow Is Nothing Then
                                .VALUENUMBER = CType(LinkedRow, DATALAYOUTRow).ID
                            Else
                                Return Nothing
                            End If
                        Case ValueTypes.vtProp
                            If LinkedRow Is Nothing AndAlso OldLinkID <> 0 Then
                                LinkedRow = DS.PROPERTIES.FindByID(OldLinkID)
                            End If
                            If Not LinkedRow Is Nothing Then
                                .VALUENUMBER = CType(LinkedRow, PROPERTIESRow).ID
                            Else
                                Return Nothing
                            End If
                        Case ValueTypes.vtTableLayout
                            If LinkedRow Is Nothing AndAlso OldLinkID <> 0 Then
                                ' These lookups reach into the related datasets TBUserTables,
                                ' TBMappings, TBScripts, TBReports and TBCodeLib that Layout
                                ' exposes, rather than into Layout's own tables.
                                LinkedRow = DS.TBUserTables.TABLELAYOUT.FindByID(OldLinkID)
                            End If
                            If Not LinkedRow Is Nothing Then
                                .VALUENUMBER = CType(LinkedRow, UserTables.TABLELAYOUTRow).ID
                            Else
                                Return Nothing
                            End If
                        Case ValueTypes.vtTableField
                            If LinkedRow Is Nothing AndAlso OldLinkID <> 0 Then
                                LinkedRow = DS.TBUserTables.TABLEFIELD.FindByID(OldLinkID)
                            End If
                            If Not LinkedRow Is Nothing Then
                                .VALUENUMBER = CType(LinkedRow, UserTables.TABLEFIELDRow).ID
                            Else
                                Return Nothing
                            End If
                        Case ValueTypes.vtMappingSet
                            If LinkedRow Is Nothing AndAlso OldLinkID <> 0 Then
                                LinkedRow = DS.TBMappings.MAPPINGSET.FindByID(OldLinkID)
                            End If
                            If Not LinkedRow Is Nothing Then
                                .VALUENUMBER = CType(LinkedRow, Mappings.MAPPINGSETRow).ID
                            Else
                                Return Nothing
                            End If
                        Case ValueTypes.vtScriptItem
                            If LinkedRow Is Nothing AndAlso OldLinkID <> 0 Then
                                LinkedRow = DS.TBScripts.RUNTIMESCRIPTITEM.FindByID(OldLinkID)
                            End If
                            If Not LinkedRow Is Nothing Then
                                .VALUENUMBER = CType(LinkedRow, RTScripts.RUNTIMESCRIPTITEMRow).ID
                            Else
                                Return Nothing
                            End If
                        Case ValueTypes.vtFormat
                            If LinkedRow Is Nothing AndAlso OldLinkID <> 0 Then
                                LinkedRow = DS.FORMAT.FindByID(OldLinkID)
                            End If
                            If Not LinkedRow Is Nothing Then
                                .VALUENUMBER = CType(LinkedRow, FORMATRow).ID
                            Else
                                Return Nothing
                            End If
                        Case ValueTypes.vtReport
                            If LinkedRow Is Nothing AndAlso OldLinkID <> 0 Then
                                LinkedRow = DS.TBReports.TBREPORT.FindByID(OldLinkID)
                            End If
                            If Not LinkedRow Is Nothing Then
                                .VALUENUMBER = CType(LinkedRow, Reports.TBREPORTRow).ID
                            Else
                                Return Nothing
                            End If
                        Case ValueTypes.vtCodeLib
                            If LinkedRow Is Nothing AndAlso OldLinkID <> 0 Then
                                LinkedRow = DS.TBCodeLib.CODELIBRARY.FindByID(OldLinkID)
                            End If
                            If Not LinkedRow Is Nothing Then
                                .VALUENUMBER = CType(LinkedRow, CodeLib.CODELIBRARYRow).ID
                            Else
                                Return Nothing
                            End If
                        Case Else
                            ' Plain numeric types need no mapping, so the source number is copied
                            ' as it is.
                            .VALUENUMBER = copyVal.VALUENUMBER
                    End Select
                End If
                ' Both type halves are set after the number. Setting TextType on a row that
                ' already holds text rewrites that text under the new type before the source text
                ' is copied below.
                .NumType = copyVal.NumType
                .TextType = copyVal.TextType
                If copyVal.HasTextValue Then
                    ' Protected text is read and written through TextObject on both sides. Any
                    ' other text goes straight into the raw VALUETEXT column.
                    If copyVal.TextType = ValueTypes.vtProtected Then
                        .TextObject = copyVal.TextObject
                    Else
                        .VALUETEXT = copyVal.TextObject
                    End If
                End If
                ' HasByteValue looks at the byte-array flag in TextType, which was copied at 209,
                ' so the flag and the bytes arrive together.
                If copyVal.HasByteValue Then
                    .ByteObject = copyVal.ByteObject
                End If

            End With
            ' Only a newly created row is added to the table. It goes through the set's AddValue,
            ' which also sets its DatasetType to DSLayout.
            If isnew Then
                copyToVal = VALUESETRow.AddValue(copyToVal)
                ' The copy is registered under the source row's ID so that later GetAddLikeObject
                ' calls for this site can find it. An existing row that was updated in place is
                ' not registered.
                SetAddLikeObject(copyToVal.SITEID, copyVal.ID, copyToVal)
            End If
            rtn = copyToVal
            Return rtn
        End Function
#End Region
    End Class

    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Public Class VALUESETRow
        Inherits DataRow

        ''' <summary>
        ''' Holds the typed table captured in the constructor, so the column accessors avoid casting
        ''' Me.Table on every call.
        ''' </summary>
        Private tableVALUESET As VALUESETDataTable

        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' The row is bound to its table when it is built, so this cast fixes the typed table
            ' for the row's lifetime.
            Me.tableVALUESET = CType(Me.Table,VALUESETDataTable)
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property SITEID() As Integer
            Get
                ' No null guard here: a DBNull SITEID makes CType throw InvalidCastException,
                ' unlike NAME, which wraps the error.
                Return CType(Me(Me.tableVALUESET.SITEIDColumn),Integer)
            End Get
            Set
                Me(Me.tableVALUESET.SITEIDColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ID() As Decimal
            Get
                ' ID is the key that Values filters on in the VALUE table.
                Return CType(Me(Me.tableVALUESET.IDColumn),Decimal)
            End Get
            Set
                Me(Me.tableVALUESET.IDColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property DSTYPE() As Integer
            Get
                ' DSTYPE holds the raw integer behind DatasetType.
                Return CType(Me(Me.tableVALUESET.DSTYPEColumn),Integer)
            End Get
            Set
                Me(Me.tableVALUESET.DSTYPEColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property NAME() As String
            Get
                Try 
                    ' A DBNull NAME fails this cast, and the catch turns that into
                    ' StrongTypingException. Call IsNAMENull first when the name may be missing.
                    Return CType(Me(Me.tableVALUESET.NAMEColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException(Global.PELVORIO.My.Resources.Messages.Err_ColumnValueNULL, e)
                End Try
            End Get
            Set
                Me(Me.tableVALUESET.NAMEColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function IsNAMENull() As Boolean
            Return Me.IsNull(Me.tableVALUESET.NAMEColumn)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub SetNAMENull()
            ' Setting DBNull through the column indexer is the only way to clear NAME, because the
            ' property setter takes a String.
            Me(Me.tableVALUESET.NAMEColumn) = System.Convert.DBNull
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function GetPROPERTIESRows() As PROPERTIESRow()
            ' When the relation is not defined on this table the method returns an empty array,
            ' since PROPERTIESRow(-1) has zero elements, instead of failing.
            If (Me.Table.ChildRelations("FK_PROP_IDIVALUESET") Is Nothing) Then
                Return New PROPERTIESRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("FK_PROP_IDIVALUESET")),PROPERTIESRow())
            End If
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function GetVALUERows() As VALUERow()
            ' As with GetPROPERTIESRows, a missing FK_VALUE_IDIVALUESET relation gives an empty
            ' array.
            If (Me.Table.ChildRelations("FK_VALUE_IDIVALUESET") Is Nothing) Then
                Return New VALUERow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("FK_VALUE_IDIVALUESET")),VALUERow())
            End If
        End Function

        ''' <summary> Compiled Get of Values associated with a Set (All) </summary>
        Public Function Values(Optional ByVal Sorted As Boolean = True) As VALUERow()
            ' The rows come from a filter on VALUESETID rather than from the relation, and
            ' CurrentRows leaves deleted rows out. The filter is built from ID's string form, for
            ' example "VALUESETID=12".
            Dim rtn() As VALUERow = CType(tableVALUESET.DataSet, Layout).VALUE.Select(String.Format("VALUESETID={0}", ID), Nothing, DataViewRowState.CurrentRows)
            If Sorted Then
                ' Array.Sort orders the rows through VALUERow's IComparable implementation.
                Array.Sort(rtn)
            End If
            Return rtn
        End Function
        ''' <summary> Compiled Get of Values associated with a Set </summary>
        Public Function Values(ByVal Index As Integer, Optional ByVal Sorted As Boolean = True) As VALUERow()
            Dim rtn As New ArrayList
            Dim vr As VALUERow
            ' This starts from the full list for the set and keeps only the rows whose VALUEINDEX
            ' equals Index. An index with no rows gives an empty array.
            Dim AllValues() As VALUERow = Me.Values(Sorted)
            For Each vr In AllValues
                If vr.VALUEINDEX = Index Then
                    rtn.Add(vr)
                End If
            Next
            ' ArrayList.Sort orders the filtered rows through IComparable whether Sorted was True
            ' or False.
            rtn.Sort()
            Return CType(rtn.ToArray(GetType(VALUERow)), VALUERow())
        End Function
        ''' <summary> Gives a specific Value from a set </summary>
        Public Function Value(Index As Integer, Order As Integer) As VALUERow
            ' This searches the relation's child rows and skips deleted and detached ones. With
            ' two matches for the same index and order, the first in child-row order wins. With no
            ' match it returns Nothing.
            Return (From v In GetVALUERows()
                         Where v.RowState <> DataRowState.Deleted AndAlso _
                               v.RowState <> DataRowState.Detached AndAlso _
                               v.VALUEINDEX = Index AndAlso v.VALUEORDER = Order
                         ).FirstOrDefault
        End Function

        Public Property DatasetType() As DatasetTypes
            Get
                ' This is a cast of the integer column. A DSTYPE value with no matching enum
                ' member still converts, as a bare number.
                Return CType(DSTYPE, DatasetTypes)
            End Get
            Set(ByVal value As DatasetTypes)
                DSTYPE = CType(value, Integer)
            End Set
        End Property

        ''' <summary>
        ''' Every helper in this class ends here. The row must be a detached row from DS.VALUE,
        ''' because adding a row that already belongs to a table throws.
        ''' </summary>
        Public Function AddValue(ByVal Value As VALUERow) As VALUERow
            Dim DS As Layout = CType(Table.DataSet, Layout)
            ' The row is stamped as a layout value before it enters the table, so no added value
            ' keeps a different DatasetType.
            Value.DatasetType = DatasetTypes.DSLayout
            DS.VALUE.AddVALUERow(Value)
            Return Value
        End Function
        ''' <summary> Easy helper to add a value </summary>
        Public Function AddTextValue(Index As Integer, Order As Integer, ByVal Value As String, Optional ByVal Protect As Boolean = False) As VALUERow
            Dim DS As Layout = CType(Table.DataSet, Layout)
            ' NewVALUERow gives a detached row with the table's schema. Nothing reaches the table
            ' until AddValue runs.
            Dim row As VALUERow = DS.VALUE.NewVALUERow
            With row
                .SITEID = SITEID
                .ID = 0
                ' Setting the parent through the relation also fills VALUESETID with this set's
                ' ID.
                .VALUESETRow = Me
                .VALUEINDEX = Index
                .VALUEORDER = Order
                ' The type is set before TextObject so that the text is written under the type it
                ' will be read back with.
                If Protect Then
                    .TextType = TBGlobals.ValueTypes.vtProtected
                Else
                    .TextType = TBGlobals.ValueTypes.vtString
                End If
                .TextObject = Value
            End With
            Return AddValue(row)
        End Function
        ''' <summary> Easy helper to add a value </summary>
        Public Function AddNumberValue(Index As Integer, Order As Integer, ByVal Value As Object) As VALUERow
            Dim DS As Layout = CType(Table.DataSet, Layout)
            Dim row As VALUERow = DS.VALUE.NewVALUERow
            With row
                .SITEID = SITEID
                .ID = 0
                .VALUESETRow = Me
                .VALUEINDEX = Index
                .VALUEORDER = Order
                ' NumberObject receives the raw object, and any conversion or type code comes from
                ' it.
                .NumberObject = Value
            End With
            Return AddValue(row)
        End Function
        ''' <summary> Easy helper to add a value </summary>
        Public Function AddNumberValue(Index As Integer, Order As Integer, ByVal ValueType As ValueTypes, ByVal Value As Decimal) As VALUERow
            ' A type that has no bit in common with vtNumTypes, such as 0, returns Nothing and no
            ' row is created.
            If (ValueType And ValueTypes.vtNumTypes) = 0 Then Return Nothing
            Dim DS As Layout = CType(Table.DataSet, Layout)
            Dim row As VALUERow = DS.VALUE.NewVALUERow
            With row
                .SITEID = SITEID
                .ID = 0
                .VALUESETRow = Me
                .VALUEINDEX = Index
                .VALUEORDER = Order
                ' NumType is set before VALUENUMBER, and its setter keeps any text-type bits that
                ' are already present.
                .NumType = ValueType
                .VALUENUMBER = Value
            End With
            Return AddValue(row)
        End Function
        ''' <summary> Easy helper to add a value </summary>
        Public Function AddByteValue(Index As Integer, Order As Integer, ByVal Value As Object) As VALUERow
            Dim DS As Layout = CType(Table.DataSet, Layout)
            Dim row As VALUERow = DS.VALUE.NewVALUERow
            With row
                .SITEID = SITEID
                .ID = 0
                .VALUESETRow = Me
                .VALUEINDEX = Index
                .VALUEORDER = Order
                ' ByteObject receives the object unchanged.
                .ByteObject = Value
            End With
            Return AddValue(row)
        End Function
        ''' <summary> Easy helper to add a value </summary>
        Public Function AddValue(ByVal Index As Integer, ByVal Order As Integer, ByVal ValueType As ValueTypes, ByVal NumValue As Decimal, ByVal TextValue As String) As VALUERow
            Dim DS As Layout = CType(Table.DataSet, Layout)
            Dim row As VALUERow = DS.VALUE.NewVALUERow
            With row
                .SITEID = SITEID
                .ID = 0
                .VALUESETRow = Me
                .VALUEINDEX = Index
                .VALUEORDER = Order
                ' The whole code is written, so ValueType supplies both the numeric low 24 bits
                ' and the text high byte.
                .VALUETYPE = CType(ValueType, Integer)
                ' NumValue is stored only when the numeric half is not 0. For example, ValueType 0
                ' leaves VALUENUMBER null and stores only the text.
                If .NumType <> CType(0, TBGlobals.ValueTypes) Then
                    .VALUENUMBER = NumValue
                End If
                .TextObject = TextValue
            End With
            Return AddValue(row)
        End Function
        ''' <summary> Easy helper to add a value </summary>
        Public Function AddValue(Index As Integer, Order As Integer, ByVal NumObject As Object, ByVal TextValue As String) As VALUERow
            Dim DS As Layout = CType(Table.DataSet, Layout)
            Dim row As VALUERow = DS.VALUE.NewVALUERow
            With row
                .SITEID = SITEID
                .ID = 0
                .VALUESETRow = Me
                .VALUEINDEX = Index
                .VALUEORDER = Order
                ' VALUETYPE is cleared first so that NumberObject and TextObject each set only
                ' their own half of the code.
                .VALUETYPE = 0
                .NumberObject = NumObject
                .TextObject = TextValue
            End With
            Return AddValue(row)
        End Function
        ''' <summary> Easy helper to add a value </summary>
        Public Function AddValue(Index As Integer, Order As Integer, ByVal Value As Object) As VALUERow
            Dim DS As Layout = CType(Table.DataSet, Layout)
            Dim row As VALUERow = DS.VALUE.NewVALUERow
            With row
                .SITEID = SITEID
                .ID = 0
                .VALUESETRow = Me
                .VALUEINDEX = Index
                .VALUEORDER = Order
                ' The type is cleared so that the Value setter starts from 0 and sets only the
                ' half that matches the object.
                .VALUETYPE = 0
                .Value = Value
            End With
            Return AddValue(row)
        End Function
    End Class

    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class VALUERow
        Inherits DataRow
        Implements IComparable

        ''' <summary>
        ''' Holds the typed table captured at construction for the column accessors below.
        ''' </summary>
        Private tableVALUE As VALUEDataTable

        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableVALUE = CType(Me.Table,VALUEDataTable)
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property SITEID() As Integer
            Get
                Return CType(Me(Me.tableVALUE.SITEIDColumn),Integer)
            End Get
            Set
                Me(Me.tableVALUE.SITEIDColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ID() As Decimal
            Get
                ' A DBNull ID throws InvalidCastException here without wrapping, unlike
                ' VALUENUMBER and VALUETEXT.
                Return CType(Me(Me.tableVALUE.IDColumn),Decimal)
            End Get
            Set
                Me(Me.tableVALUE.IDColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property DSTYPE() As Integer
            Get
                Return CType(Me(Me.tableVALUE.DSTYPEColumn),Integer)
            End Get
            Set
                Me(Me.tableVALUE.DSTYPEColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property VALUESETID() As Decimal
            Get
                ' VALUESETID is normally filled by setting VALUESETRow, which copies the parent
                ' key.
                Return CType(Me(Me.tableVALUE.VALUESETIDColumn),Decimal)
            End Get
            Set
                Me(Me.tableVALUE.VALUESETIDColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property VALUEINDEX() As Integer
            Get
                Return CType(Me(Me.tableVALUE.VALUEINDEXColumn),Integer)
            End Get
            Set
                Me(Me.tableVALUE.VALUEINDEXColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property VALUEORDER() As Integer
            Get
                Return CType(Me(Me.tableVALUE.VALUEORDERColumn),Integer)
            End Get
            Set
                Me(Me.tableVALUE.VALUEORDERColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property VALUETYPE() As Integer
            Get
                Return CType(Me(Me.tableVALUE.VALUETYPEColumn),Integer)
            End Get
            Set
                Me(Me.tableVALUE.VALUETYPEColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property VALUENUMBER() As Decimal
            Get
                Try 
                    ' A DBNull number fails this cast and is reported as StrongTypingException.
                    ' HasNumericValue checks IsVALUENUMBERNull before the number is read.
                    Return CType(Me(Me.tableVALUE.VALUENUMBERColumn),Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException(Global.PELVORIO.My.Resources.Messages.Err_ColumnValueNULL, e)
                End Try
            End Get
            Set
                Me(Me.tableVALUE.VALUENUMBERColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property VALUETEXT() As String
            Get
                Try 
                    ' A DBNull text fails this cast and is rewrapped the same way. HasTextValue
                    ' checks IsVALUETEXTNull first.
                    Return CType(Me(Me.tableVALUE.VALUETEXTColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException(Global.PELVORIO.My.Resources.Messages.Err_ColumnValueNULL, e)
                End Try
            End Get
            Set
                Me(Me.tableVALUE.VALUETEXTColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property VALUESETRow() As VALUESETRow
            Get
                ' Uses the FK_VALUE_IDIVALUESET relation. Setting it through SetParentRow also fills
                ' VALUESETID from the parent key.
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("FK_VALUE_IDIVALUESET")),VALUESETRow)
            End Get
            Set
                ' A row whose set is assigned here takes that set's ID as its VALUESETID.
                Me.SetParentRow(value, Me.Table.ParentRelations("FK_VALUE_IDIVALUESET"))
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function IsVALUENUMBERNull() As Boolean
            Return Me.IsNull(Me.tableVALUE.VALUENUMBERColumn)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub SetVALUENUMBERNull()
            ' Clearing the number does not change NumType, so HasNumericValue then returns False
            ' because of the null check.
            Me(Me.tableVALUE.VALUENUMBERColumn) = System.Convert.DBNull
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function IsVALUETEXTNull() As Boolean
            Return Me.IsNull(Me.tableVALUE.VALUETEXTColumn)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub SetVALUETEXTNull()
            ' Clearing the text leaves TextType as it is, and HasTextValue then returns False.
            Me(Me.tableVALUE.VALUETEXTColumn) = System.Convert.DBNull
        End Sub

        Public Property DatasetType() As DatasetTypes
            Get
                Return CType(DSTYPE, DatasetTypes)
            End Get
            Set(ByVal value As DatasetTypes)
                DSTYPE = CType(value, Integer)
            End Set
        End Property
        Public Property NumType() As ValueTypes
            Get
                ' Only the low 24 bits are kept. For example, VALUETYPE &H02000005 gives NumType
                ' 5.
                Return CType((VALUETYPE And &HFFFFFF), ValueTypes)
            End Get
            Set(ByVal value As ValueTypes)
                ' A null VALUETYPE cannot be read for merging, so only the numeric bits are
                ' written and the text half starts at 0.
                If IsNull("VALUETYPE") Then
                    VALUETYPE = CType(value, Integer) And &HFFFFFF
                Else
                    ' The high byte is kept and the low 24 bits are replaced. For example,
                    ' &H02000003 set to 7 becomes &H02000007.
                    VALUETYPE = (VALUETYPE And &HFF000000) Or (CType(value, Integer) And &HFFFFFF)
                End If
            End Set
        End Property
        Public Function HasNumericValue() As Boolean
            ' Both a numeric type and a non-null VALUENUMBER are needed. A type with no number, or
            ' a number with type 0, counts as no numeric value.
            Return Not NumType = CType(0, ValueTypes) AndAlso Not IsVALUENUMBERNull
        End Function
        Public Function HasTextValue() As Boolean
            ' A row flagged as holding bytes never counts as text, even if VALUETEXT is set.
            Return Not TextType = CType(0, ValueTypes) AndAlso Not HasByteValue() AndAlso Not IsVALUETEXTNull
        End Function
        Public Function HasByteValue() As Boolean
            ' The byte flag lives in the text half of VALUETYPE, so changing TextType can switch a
            ' row between text and bytes.
            Return (TextType And ValueTypes.vtByteArray) <> 0
        End Function
        Public Function IsNumObject() As Boolean
            ' This tests NumType against the vtNumObjects bit group rather than against a single
            ' value.
            Return (NumType And ValueTypes.vtNumObjects) <> 0
        End Function
        Public Property TextType() As ValueTypes
            Get
                ' The mask keeps the top byte. Because that byte includes the sign bit of the
                ' Integer, a text type with its top bit set makes VALUETYPE negative.
                Return CType((VALUETYPE And &HFF000000), ValueTypes)
            End Get
            Set(ByVal value As ValueTypes)
                If IsNull("VALUETYPE") Then
                    ' On a null VALUETYPE only the text byte is written, so the numeric half
                    ' starts at 0.
                    VALUETYPE = CType(value, Integer) And &HFF000000
                Else
                    Dim valOld As ValueTypes = CType(VALUETYPE, ValueTypes)
                    ' The old text is read while VALUETYPE still holds the old bits, so it is read
                    ' under the old type.
                    Dim TextObjOld As String = TextObject
                    ' Only the high byte changes, and the numeric low 24 bits are kept.
                    VALUETYPE = (VALUETYPE And &HFFFFFF) Or (CType(value, Integer) And &HFF000000)
                    ' When the text type really changes and there was text, the old text is
                    ' written back through TextObject so it is stored under the new type. Nothing
                    ' is rewritten when TextType becomes 0 or holds bytes.
                    If Not VALUETYPE = CType(valOld, Integer) AndAlso Not TextType = CType(0, ValueTypes) AndAlso Not HasByteValue() AndAlso Not TextObjOld Is Nothing Then
                        TextObject = TextObjOld
                    End If
                End If
            End Set
        End Property
        Public Property Value() As Object
            Get
                ' Text takes priority. A row holding both text and a number returns the text, and
                ' a row with neither returns Nothing.
                If HasTextValue() Then
                    Return TextObject
                ElseIf HasNumericValue() Then
                    Return NumberObject
                ElseIf HasByteValue() Then
                    Return ByteObject
                End If
                Return Nothing
            End Get
            Set(ByVal value As Object)
                ' A String becomes text and the numeric half is cleared, so the row ends up with
                ' exactly one kind of content.
                If TypeOf (value) Is String Then
                    TextObject = CStr(value)
                    NumType = ValueTypes.vtNone
                ElseIf TypeOf (value) Is DataRow _
                    OrElse TypeOf (value) Is Boolean _
                    OrElse TypeOf (value) Is Integer _
                    OrElse TypeOf (value) Is Long _
                    OrElse TypeOf (value) Is Decimal _
                    OrElse TypeOf (value) Is Date _
                    OrElse TypeOf (value) Is TimeSpan Then
                    ' These listed types, including DataRow and Date, go to NumberObject, and
                    ' TextType is then cleared. Clearing to 0 skips the text rewrite in the
                    ' TextType setter.
                    NumberObject = value
                    TextType = ValueTypes.vtNone
                Else
                    ' Everything else goes to ByteObject, including Nothing and numeric types not
                    ' listed above such as Double or Short.
                    ByteObject = value
                    NumType = ValueTypes.vtNone
                End If
            End Set
        End Property

    End Class

End Class
