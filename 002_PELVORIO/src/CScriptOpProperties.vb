' Exposes the settings of a script's read operation and load operation as typed properties, each
' backed by an RTVALUERow in the op's Properties and found by an index and an order.
' CScriptReadOpProperties looks up its rows once in the constructor and keeps them in fields. Its
' setters create any missing row the first time they need one, so reads and writes go straight to
' the underlying rows. Parameters are groups of four rows that share one order under indexes 3 to
' 6, numbered from 1; field formats are pairs of rows under indexes 120 and 121, numbered from 0.
' The add and remove methods keep the in-memory lists and the row orders aligned, and
' CleanupFieldFormats runs before the format list is loaded.
Option Explicit On

#Region "CScriptReadOpProperties"
''' <summary>
''' Typed view over a read op's property rows: device type, code library and when it runs,
''' run-at-server flags, named parameters and per-field formats.
''' </summary>
Public Class CScriptReadOpProperties
    Inherits CScriptOpProperties

#Region "Members"

    ''' <summary>
    ''' Backing row for DeviceType; the constructor guarantees it is not Nothing.
    ''' </summary>
    Private m_DevType As RTScripts.RTVALUERow
    Private m_CodeLib As RTScripts.RTVALUERow
    Private m_CodeLibExec As RTScripts.RTVALUERow
    ''' <summary>
    ''' Run-at-server rows come from the shared properties when the op uses them, otherwise from
    ''' this op's own Properties.
    ''' </summary>
    Private m_RunAtServer As RTScripts.RTVALUERow
    Private m_RunAtServerTesting As RTScripts.RTVALUERow
    ''' <summary>
    ''' ReadOpParam wrappers in order; the rows behind entry k carry VALUEORDER k+1 once
    ''' AddParameter or RemoveParameter(Name) has numbered them.
    ''' </summary>
    Private m_Params As New ArrayList
    Private m_FldFmts As ArrayList
    ''' <summary>
    ''' Site row whose Testing flag decides which of the two run-at-server rows RunAtServer reads
    ''' and writes.
    ''' </summary>
    Private m_TBSite As SiteInfo.TBSITERow
    Private m_UsingSharedProps As Boolean

#End Region

#Region "Definitions"

    ''' <summary>
    ''' Every scalar setting lives under this index, and each ORDER constant below picks one value
    ''' within it.
    ''' </summary>
    Private Const PROPERTY_INDEX As Integer = 1
    Private Const DEVTYPE_ORDER As Integer = 1
    Private Const CODELIB_ORDER As Integer = 12
    Private Const CODELIBEXEC_ORDER As Integer = 13
    Private Const RUNATSERVER_ORDER As Integer = 14
    Private Const RUNATSERVER_TESTING_ORDER As Integer = 1014
    ''' <summary>
    ''' The four rows of one parameter sit under these four indexes and share the same VALUEORDER.
    ''' </summary>
    Private Const PROPPARAMNAME_INDEX As Integer = 3
    Private Const PROPPARAMVALUE_INDEX As Integer = 4
    Private Const PROPPARAMVALTYPE_INDEX As Integer = 5
    Private Const PROPPARAMDATATYPE_INDEX As Integer = 6


#End Region

#Region "Constructor"

    ''' <summary>
    ''' Reads every existing row up front; only the device type row and empty parameter value rows
    ''' are created here.
    ''' </summary>
    Public Sub New(ByVal ScriptOp As RTScripts.RUNTIMESCRIPTOPRow)
        MyBase.New(ScriptOp)
        m_TBSite = DirectCast(ScriptOp.Table.DataSet, RTScripts).TBSite.SiteRow()
        m_UsingSharedProps = ScriptOp.UsingSharedProperties
        If m_UsingSharedProps Then
            ' Shared properties supply only the two run-at-server rows; every other setting is
            ' always read from this op's Properties.
            m_RunAtServer = Me.ScriptOp.SharedProperties.Value(PROPERTY_INDEX, RUNATSERVER_ORDER)
            m_RunAtServerTesting = Me.ScriptOp.SharedProperties.Value(PROPERTY_INDEX, RUNATSERVER_TESTING_ORDER)
        Else
            m_RunAtServer = Properties.Value(PROPERTY_INDEX, RUNATSERVER_ORDER)
            m_RunAtServerTesting = Properties.Value(PROPERTY_INDEX, RUNATSERVER_TESTING_ORDER)
        End If
        m_DevType = Properties.Value(PROPERTY_INDEX, DEVTYPE_ORDER)
        m_CodeLib = Properties.Value(PROPERTY_INDEX, CODELIB_ORDER)
        m_CodeLibExec = Properties.Value(PROPERTY_INDEX, CODELIBEXEC_ORDER)
        ' Get the Params
        For Each PropParamName As RTScripts.RTVALUERow In Properties.Values(PROPPARAMNAME_INDEX, True)
            ' The name row's VALUEORDER is the key that finds the matching value, value type and
            ' data type rows.
            Dim PropParamValue As RTScripts.RTVALUERow = Properties.Value(PROPPARAMVALUE_INDEX, PropParamName.VALUEORDER)
            Dim PropParamValType As RTScripts.RTVALUERow = Properties.Value(PROPPARAMVALTYPE_INDEX, PropParamName.VALUEORDER)
            Dim PropParamDataType As RTScripts.RTVALUERow = Properties.Value(PROPPARAMDATATYPE_INDEX, PropParamName.VALUEORDER)
            ' A group missing its value type or data type row is left out of m_Params, though its
            ' rows stay in Properties.
            If PropParamValType IsNot Nothing AndAlso PropParamDataType IsNot Nothing Then
                ' A missing value row is created empty, so ReadOpParam.Value always has a row to
                ' read and write.
                If PropParamValue Is Nothing Then PropParamValue = Properties.AddTextValue(PROPPARAMVALUE_INDEX, PropParamName.VALUEORDER, Nothing, False)
                m_Params.Add(New ReadOpParam(PropParamName, PropParamValue, PropParamValType, PropParamDataType))
            End If
        Next PropParamName
        ' Get the format list
        CleanupFieldFormats()
        ' CleanupFieldFormats has just removed unpaired rows, so each field row found below
        ' normally has a format row at the same order.
        m_FldFmts = New ArrayList
        For Each FldFmtFld As RTScripts.RTVALUERow In Properties.Values(FLDFMTFIELD_INDEX, True)
            Dim FldFmtFmt As RTScripts.RTVALUERow = Properties.Value(FLDFMTFORMAT_INDEX, FldFmtFld.VALUEORDER)
            If FldFmtFmt IsNot Nothing Then m_FldFmts.Add(New ReadOpFieldFormat(FldFmtFld, FldFmtFmt))
        Next FldFmtFld
        'Set default values if necessary
        If m_DevType Is Nothing Then m_DevType = Properties.AddValue(PROPERTY_INDEX, DEVTYPE_ORDER, Nothing, Enum_Def.TypeCode_Def.sCONFIGSTRING)
    End Sub

#End Region

#Region "Enumerations"

    ''' <summary>
    ''' CodeLibraryExecution reports BeforeRead while no row stores this setting.
    ''' </summary>
    Public Enum CodeLibExecutionTypes As Integer
        BeforeRead
        AfterRead
        InsteadOfRead
    End Enum

#End Region

#Region "Public Properties"

#Region "Device"

    ''' <summary>
    ''' Casts the stored number straight to the enum; the constructor makes sure the row exists.
    ''' </summary>
    Public Property DeviceType() As TBGlobals.DevTypes
        Get
            Return CType(m_DevType.NumberObject, TBGlobals.DevTypes)
        End Get
        Set(ByVal value As TBGlobals.DevTypes)
            m_DevType.NumberObject = CInt(value)
        End Set
    End Property

    Public Function DeviceTypeProperties() As CDevTypeProperties
        ' An Unknown device type yields Nothing instead of delegating to CDevTypeInputProperties.
        If DeviceType = TBGlobals.DevTypes.Unknown Then
            Return Nothing
        Else
            Return CDevTypeInputProperties.DeviceTypeProperties(Me.ScriptOp)
        End If
    End Function

#End Region

#Region "Code Library"

    ''' <summary>
    ''' Nothing means no code library is attached, either because no row exists or because it was
    ''' deleted by assigning Nothing.
    ''' </summary>
    Public Property CodeLibrary() As CodeLib.CODELIBRARYRow
        Get
            If m_CodeLib IsNot Nothing Then
                Return DirectCast(m_CodeLib.NumberObject, CodeLib.CODELIBRARYRow)
            Else
                Return Nothing
            End If
        End Get
        Set(ByVal value As CodeLib.CODELIBRARYRow)
            If value IsNot Nothing Then
                ' The row is created on the first non-null assignment and then updated in place.
                If m_CodeLib Is Nothing Then m_CodeLib = Properties.AddNumberValue(PROPERTY_INDEX, CODELIB_ORDER, value)
                m_CodeLib.NumberObject = value
                ScriptOp.Source = Nothing ' Make sure to refresh the icon
            Else
                ' Deleting the row and clearing the field makes later reads return Nothing until a
                ' library is set again.
                If m_CodeLib IsNot Nothing Then m_CodeLib.Delete()
                m_CodeLib = Nothing
                ScriptOp.Source = Nothing ' Make sure to refresh the icon
            End If
        End Set
    End Property

    Public Property CodeLibraryExecution() As CodeLibExecutionTypes
        Get
            If m_CodeLibExec IsNot Nothing Then
                Return CType(m_CodeLibExec.NumberObject, CodeLibExecutionTypes)
            Else
                Return CodeLibExecutionTypes.BeforeRead
            End If
        End Get
        Set(ByVal value As CodeLibExecutionTypes)
            ' Returning early when the value is unchanged avoids clearing ScriptOp.Source
            ' needlessly.
            If m_CodeLibExec IsNot Nothing AndAlso CodeLibraryExecution = value Then Return
            ' With no row, even assigning BeforeRead creates one, although the getter already
            ' reported BeforeRead.
            If m_CodeLibExec Is Nothing Then m_CodeLibExec = Properties.AddNumberValue(PROPERTY_INDEX, CODELIBEXEC_ORDER, value)
            m_CodeLibExec.NumberObject = value
            ScriptOp.Source = Nothing ' Make sure to refresh the icon
        End Set
    End Property

#End Region

#Region "Run At Server"

    ''' <summary>
    ''' Prefers the testing row on a testing site and falls back to the normal row. Example: Testing
    ''' is True, there is no testing row, and the normal row holds a Boolean True, so the result is
    ''' True.
    ''' </summary>
    Public Property RunAtServer() As Boolean
        Get
            ' A row whose NumType is not vtBoolean is ignored as if it were absent.
            If m_TBSite.Testing AndAlso m_RunAtServerTesting IsNot Nothing AndAlso m_RunAtServerTesting.NumType = TBGlobals.ValueTypes.vtBoolean Then Return CBool(m_RunAtServerTesting.NumberObject)
            If m_RunAtServer IsNot Nothing AndAlso m_RunAtServer.NumType = TBGlobals.ValueTypes.vtBoolean Then Return CBool(m_RunAtServer.NumberObject)
            Return False
        End Get
        Set(ByVal value As Boolean)
            ' Only the row for the current mode is written; the row for the other mode keeps its
            ' value.
            If m_TBSite.Testing Then
                If m_RunAtServerTesting IsNot Nothing AndAlso m_RunAtServerTesting.NumberObject = value Then Return
                If m_RunAtServerTesting Is Nothing Then m_RunAtServerTesting = Properties.AddNumberValue(PROPERTY_INDEX, RUNATSERVER_TESTING_ORDER, value)
                m_RunAtServerTesting.NumberObject = value
                ScriptOp.Source = Nothing ' Make sure to refresh the icon
            Else
                If m_RunAtServer IsNot Nothing AndAlso m_RunAtServer.NumberObject = value Then Return
                If m_RunAtServer Is Nothing Then m_RunAtServer = Properties.AddNumberValue(PROPERTY_INDEX, RUNATSERVER_ORDER, value)
                m_RunAtServer.NumberObject = value
                ScriptOp.Source = Nothing ' Make sure to refresh the icon
            End If
        End Set
    End Property

#End Region

#Region "Source Code"

    ''' <summary>
    ''' Nothing whenever no code library is attached.
    ''' </summary>
    Public Function SourceName() As String
        If Me.CodeLibrary IsNot Nothing Then
            Return Me.CodeLibrary.SourceName
        Else
            Return Nothing
        End If
    End Function

#End Region

#Region "Params"

    ''' <summary>
    ''' Counts only the parameters kept by the constructor or added since, not every name row in
    ''' Properties.
    ''' </summary>
    Public Function ParameterCount() As Integer
        Return m_Params.Count
    End Function

    ''' <summary>
    ''' Wraps the four rows of one parameter; its properties read and write those rows directly, so
    ''' any change lands in Properties at once.
    ''' </summary>
    Public Class ReadOpParam

        Public Enum ParamValueTypes
            Value
            Prompt
        End Enum

#Region "Members"

        Private m_Name As RTScripts.RTVALUERow
        Private m_Value As RTScripts.RTVALUERow
        Private m_ValueType As RTScripts.RTVALUERow
        Private m_DataType As RTScripts.RTVALUERow

#End Region

#Region "Constructor"

        Public Sub New(ByVal Name As RTScripts.RTVALUERow, ByVal Value As RTScripts.RTVALUERow, ByVal ValueType As RTScripts.RTVALUERow, ByVal DataType As RTScripts.RTVALUERow)
            m_Name = Name
            m_Value = Value
            m_ValueType = ValueType
            m_DataType = DataType
        End Sub

#End Region

#Region "Public Properties"

        ''' <summary>
        ''' The raw rows are exposed so the owner can delete them or renumber their VALUEORDER.
        ''' </summary>
        Public ReadOnly Property NameVal() As RTScripts.RTVALUERow
            Get
                Return m_Name
            End Get
        End Property

        Public ReadOnly Property ValueVal() As RTScripts.RTVALUERow
            Get
                Return m_Value
            End Get
        End Property

        Public ReadOnly Property ValueTypeVal() As RTScripts.RTVALUERow
            Get
                Return m_ValueType
            End Get
        End Property

        Public ReadOnly Property DataTypeVal() As RTScripts.RTVALUERow
            Get
                Return m_DataType
            End Get
        End Property

        Public Property Name() As String
            Get
                Return m_Name.TextObject
            End Get
            Set(ByVal value As String)
                m_Name.TextObject = value
            End Set
        End Property

        ''' <summary>
        ''' Uses the row's untyped Value, so the stored type follows whatever was assigned.
        ''' </summary>
        Public Property Value() As Object
            Get
                Return m_Value.Value
            End Get
            Set(ByVal value As Object)
                m_Value.Value = value
            End Set
        End Property

        Public Property ValueType() As ParamValueTypes
            Get
                Return CType(m_ValueType.NumberObject, ParamValueTypes)
            End Get
            Set(ByVal value As ParamValueTypes)
                m_ValueType.NumberObject = CInt(value)
            End Set
        End Property

        Public Property DataType() As TBGlobals.DataTypes
            Get
                Return CType(m_DataType.NumberObject, TBGlobals.DataTypes)
            End Get
            Set(ByVal value As TBGlobals.DataTypes)
                m_DataType.NumberObject = CInt(value)
            End Set
        End Property

#End Region

    End Class

    ''' <summary>
    ''' Case-insensitive match on name; returns the first match, or Nothing when none matches.
    ''' </summary>
    Public Function Parameter(ByVal Name As String) As ReadOpParam
        For Each Param As ReadOpParam In m_Params
            If Param.Name.ToUpper = Name.ToUpper Then Return Param
        Next Param
        Return Nothing
    End Function

    ''' <summary>
    ''' The getter returns a new array, but it holds the same wrappers, so editing an element edits
    ''' the stored rows.
    ''' </summary>
    Public Property Parameters() As ReadOpParam()
        Get
            Return DirectCast(m_Params.ToArray(GetType(ReadOpParam)), ReadOpParam())
        End Get
        Set(ByVal value As ReadOpParam())
            ' The new settings are read before any rows are deleted, since value may hold the
            ' same wrappers as the stored list.
            Dim Saved = (From Param As ReadOpParam In If(value, New ReadOpParam() {})
                         Select Param.Name, ParamValue = Param.Value, Param.ValueType, Param.DataType).ToArray()
            ' Each old parameter's rows are deleted before RemoveParameter(0) drops its wrapper,
            ' so nothing is left behind in Properties.
            While ParameterCount() > 0
                Dim OldParam As ReadOpParam = DirectCast(m_Params(0), ReadOpParam)
                OldParam.NameVal.Delete()
                OldParam.ValueVal.Delete()
                OldParam.ValueTypeVal.Delete()
                OldParam.DataTypeVal.Delete()
                RemoveParameter(0)
            End While
            ' Re-adding in order gives orders 1 to n, and AddParameter makes each name unique.
            For Each Param In Saved
                AddParameter(Param.Name, Param.ParamValue, Param.ValueType, Param.DataType)
            Next Param
        End Set
    End Property

    ''' <summary>
    ''' Appends a parameter with four new rows. If the name is taken, a counter is appended: with
    ''' "Port" and "Port0" present, "Port" becomes "Port1".
    ''' </summary>
    Public Sub AddParameter(ByVal Name As String, ByVal Value As Object, ByVal ValueType As ReadOpParam.ParamValueTypes, ByVal DataType As TBGlobals.DataTypes)
        ' Parameter orders are 1-based, which matches the renumbering in RemoveParameter(Name).
        Dim Ord As Integer = m_Params.Count + 1
        Dim I As Integer = 0
        Dim N As String = Name
        ' Parameter compares without case, so "PORT" also counts as taken when "Port" exists.
        While Parameter(N) IsNot Nothing
            N = Name & I
            I += 1
        End While
        Dim NewName As RTScripts.RTVALUERow = Properties.AddTextValue(PROPPARAMNAME_INDEX, Ord, N, False)
        Dim NewValue As RTScripts.RTVALUERow = Properties.AddValue(PROPPARAMVALUE_INDEX, Ord, Value)
        Dim NewValueType As RTScripts.RTVALUERow = Properties.AddNumberValue(PROPPARAMVALTYPE_INDEX, Ord, ValueType)
        Dim NewDataType As RTScripts.RTVALUERow = Properties.AddNumberValue(PROPPARAMDATATYPE_INDEX, Ord, DataType)
        m_Params.Add(New ReadOpParam(NewName, NewValue, NewValueType, NewDataType))
    End Sub

    ''' <summary>
    ''' Removes only the wrapper and leaves its rows in place; an index past the end is ignored.
    ''' </summary>
    Public Sub RemoveParameter(ByVal Index As Integer)
        If m_Params.Count > Index Then m_Params.RemoveAt(Index)
    End Sub

    ''' <summary>
    ''' Deletes the first parameter with that name (ignoring case) along with its rows, then
    ''' renumbers the remaining ones.
    ''' </summary>
    Public Sub RemoveParameter(ByVal Name As String)
        For Each Param As ReadOpParam In m_Params
            If Param.Name.ToUpper = Name.ToUpper Then
                ' Exit For follows right away, so the list is not enumerated again after it
                ' changes.
                m_Params.Remove(Param)
                Param.NameVal.Delete()
                Param.ValueVal.Delete()
                Param.ValueTypeVal.Delete()
                Param.DataTypeVal.Delete()
                Exit For
            End If
        Next Param
        ' Renumbering from 1 keeps orders contiguous, so the next AddParameter order (Count + 1)
        ' cannot collide with an existing one.
        Dim I As Integer = 1
        For Each Param As ReadOpParam In m_Params
            Param.NameVal.VALUEORDER = I
            Param.ValueVal.VALUEORDER = I
            Param.ValueTypeVal.VALUEORDER = I
            Param.DataTypeVal.VALUEORDER = I
            I += 1
        Next Param
    End Sub

#End Region

#Region "Field formats"

    ''' <summary>
    ''' Pairs a field row and a format row of the same order; Field and Format store the layout rows
    ''' themselves in NumberObject.
    ''' </summary>
    Public Class ReadOpFieldFormat

#Region "Members"

        Private m_Fld As RTScripts.RTVALUERow
        Private m_Fmt As RTScripts.RTVALUERow

#End Region

#Region "Constructor"

        Public Sub New(ByVal Field As RTScripts.RTVALUERow, ByVal Format As RTScripts.RTVALUERow)
            m_Fld = Field
            m_Fmt = Format
        End Sub

#End Region

#Region "Public Properties"

        Public ReadOnly Property FieldVal() As RTScripts.RTVALUERow
            Get
                Return m_Fld
            End Get
        End Property

        Public ReadOnly Property FormatVal() As RTScripts.RTVALUERow
            Get
                Return m_Fmt
            End Get
        End Property

        Public Property Field() As Layout.FIELDRow
            Get
                Return DirectCast(m_Fld.NumberObject, Layout.FIELDRow)
            End Get
            Set(ByVal value As Layout.FIELDRow)
                m_Fld.NumberObject = value
            End Set
        End Property

        Public Property Format() As Layout.FORMATRow
            Get
                Return DirectCast(m_Fmt.NumberObject, Layout.FORMATRow)
            End Get
            Set(ByVal value As Layout.FORMATRow)
                m_Fmt.NumberObject = value
            End Set
        End Property

#End Region

    End Class

    ''' <summary>
    ''' The two row indexes for field format pairs; one pair shares one VALUEORDER, counted from 0.
    ''' </summary>
    Private Const FLDFMTFIELD_INDEX As Integer = 120
    Private Const FLDFMTFORMAT_INDEX As Integer = 121

    Public Function FieldFormatsCount() As Integer
        Return m_FldFmts.Count
    End Function

    ''' <summary>
    ''' Deletes the rows of every pair and empties the list.
    ''' </summary>
    Public Sub ClearFieldFormats()
        While FieldFormatsCount() > 0
            Dim FldFmt As ReadOpFieldFormat = DirectCast(m_FldFmts(0), ReadOpFieldFormat)
            FldFmt.FieldVal.Delete()
            FldFmt.FormatVal.Delete()
            m_FldFmts.Remove(FldFmt)
        End While
    End Sub

    ''' <summary>
    ''' The setter copies the field and format references out first, then rebuilds the pairs with
    ''' orders 0 to n-1.
    ''' </summary>
    Public Property FieldFormats() As ReadOpFieldFormat()
        Get
            Return DirectCast(m_FldFmts.ToArray(GetType(ReadOpFieldFormat)), ReadOpFieldFormat())
        End Get
        Set(ByVal value As ReadOpFieldFormat())
            ' The pairs are read before ClearFieldFormats deletes the rows behind value.
            Dim Pairs = (From FldFmt As ReadOpFieldFormat In value Select FldFmt.Field, FldFmt.Format).ToArray()
            ClearFieldFormats()
            For Each FldFmt In Pairs
                AddFieldFormat(FldFmt.Field, FldFmt.Format)
            Next FldFmt
        End Set
    End Property

    ''' <summary>
    ''' Matches by reference identity of the field row, not by value; returns Nothing when no pair
    ''' matches.
    ''' </summary>
    Public Function FieldFormat(ByVal Field As Layout.FIELDRow) As ReadOpFieldFormat
        For Each FldFmt As ReadOpFieldFormat In FieldFormats
            If FldFmt.Field Is Field Then Return FldFmt
        Next FldFmt
        Return Nothing
    End Function

    ''' <summary>
    ''' Ignores the call if either row is Nothing. The order equals the current count, so the orders
    ''' stay 0-based and contiguous.
    ''' </summary>
    Public Sub AddFieldFormat(ByVal Field As Layout.FIELDRow, ByVal Format As Layout.FORMATRow)
        If Field Is Nothing OrElse Format Is Nothing Then Exit Sub
        Dim Ord As Integer = m_FldFmts.Count
        Dim FldVal As RTScripts.RTVALUERow = Properties.AddNumberValue(FLDFMTFIELD_INDEX, Ord, Field)
        Dim FmtVal As RTScripts.RTVALUERow = Properties.AddNumberValue(FLDFMTFORMAT_INDEX, Ord, Format)
        m_FldFmts.Add(New ReadOpFieldFormat(FldVal, FmtVal))
    End Sub

    ''' <summary>
    ''' If the wrapper is not found, nothing is deleted, but the remaining pairs are still
    ''' renumbered.
    ''' </summary>
    Public Sub RemoveFieldFormat(ByVal FieldFormat As ReadOpFieldFormat)
        For Each FldFmt As ReadOpFieldFormat In m_FldFmts
            If FldFmt Is FieldFormat Then
                FldFmt.FieldVal.Delete()
                FldFmt.FormatVal.Delete()
                m_FldFmts.Remove(FldFmt)
                Exit For
            End If
        Next FldFmt
        ' Renumbering from 0 restores the rule AddFieldFormat relies on, namely that the next
        ' order equals the count.
        Dim Ord As Integer = 0
        For Each FldFmt As ReadOpFieldFormat In m_FldFmts
            FldFmt.FieldVal.VALUEORDER = Ord
            FldFmt.FormatVal.VALUEORDER = Ord
            Ord += 1
        Next FldFmt
    End Sub

    ''' <summary>
    ''' Brings the field and format rows back to contiguous pairs: it deletes any row without a
    ''' partner at the same order and renumbers the surviving pairs from 0.
    ''' </summary>
    Public Sub CleanupFieldFormats()
        Dim Fields As New Dictionary(Of Integer, RTScripts.RTVALUERow)
        Dim Formats As New Dictionary(Of Integer, RTScripts.RTVALUERow)
        Dim Fld As RTScripts.RTVALUERow
        Dim Fmt As RTScripts.RTVALUERow
        Dim MItem As KeyValuePair(Of Integer, RTScripts.RTVALUERow)
        Dim DeleteQueue As New Queue(Of RTScripts.RTVALUERow)
        ' Remove duplicates
        Properties.RemoveDuplicates(FLDFMTFIELD_INDEX)
        Properties.RemoveDuplicates(FLDFMTFORMAT_INDEX)
        ' Load the Fields and Formats dictionaries by order keys alone
        For Each Fld In Properties.Values(FLDFMTFIELD_INDEX, True)
            Fields.Add(Fld.VALUEORDER, Fld)
        Next Fld
        For Each Fmt In Properties.Values(FLDFMTFORMAT_INDEX, True)
            Formats.Add(Fmt.VALUEORDER, Fmt)
        Next Fmt
        ' Remove any values that don't have partners in the other dictionary
        ' and add them to the delete queue
        For Each MItem In Fields
            ' A field row without a format row at its order is queued for deletion, and the same
            ' goes the other way in the next loop.
            If Not Formats.ContainsKey(MItem.Key) Then DeleteQueue.Enqueue(MItem.Value)
        Next MItem
        For Each MItem In Formats
            If Not Fields.ContainsKey(MItem.Key) Then DeleteQueue.Enqueue(MItem.Value)
        Next MItem
        ' Process the delete queue
        While DeleteQueue.Count > 0
            ' Deletion is queued and done after both loops, which lets those loops check partners
            ' in the complete dictionaries.
            DeleteQueue.Dequeue.Delete()
        End While
        ' Renumber the Fields and Formats to make sure they are in sync again
        Dim NewOrder As Integer = 0
        ' Example: fields at orders 0, 1 and 3 and formats at 0, 3 and 4. Field 1 and format 4 are
        ' deleted, pair 0 keeps order 0, and pair 3 becomes order 1.
        For Each MItem In Fields
            If Not Formats.ContainsKey(MItem.Key) Then Continue For
            ' Rows already at the right order are not written.
            If MItem.Key <> NewOrder Then
                MItem.Value.VALUEORDER = NewOrder
                Formats(MItem.Key).VALUEORDER = NewOrder
            End If
            NewOrder += 1
        Next MItem
    End Sub

#End Region

#End Region

End Class
#End Region

''' <summary>
''' Typed view over a load op's two settings: which earlier reference to load from, and which script
''' item.
''' </summary>
Public Class CScriptLoadOpProperties
    Inherits CScriptOpProperties

#Region "Members"

    Private m_Ref As RTScripts.RTVALUERow
    Private m_Item As RTScripts.RTVALUERow

#End Region

#Region "Definitions"

    Private Const PROPERTY_INDEX As Integer = 1
    Private Const REF_ORDER As Integer = 1
    Private Const ITEM_ORDER As Integer = 2

    ''' <summary>
    ''' LastSuccess is the value stored when the constructor has to create the reference row.
    ''' </summary>
    Public Enum FromRefs
        LastSuccess
        PreviousRun
    End Enum

#End Region

#Region "Constructor"

    ''' <summary>
    ''' Creates any missing row with a default, so both getters can always dereference their rows.
    ''' </summary>
    Public Sub New(ByVal ScriptOp As RTScripts.RUNTIMESCRIPTOPRow)
        MyBase.New(ScriptOp)
        m_Ref = Properties.Value(PROPERTY_INDEX, REF_ORDER)
        m_Item = Properties.Value(PROPERTY_INDEX, ITEM_ORDER)
        If m_Ref Is Nothing Then m_Ref = Properties.AddValue(PROPERTY_INDEX, REF_ORDER, FromRefs.LastSuccess, Nothing)
        If m_Item Is Nothing Then m_Item = Properties.AddValue(PROPERTY_INDEX, ITEM_ORDER, Nothing, Nothing)
    End Sub

#End Region

#Region "Public Properties"

    Public Property FromRef() As FromRefs
        Get
            Return CType(m_Ref.NumberObject, FromRefs)
        End Get
        Set(ByVal value As FromRefs)
            m_Ref.NumberObject = CInt(value)
        End Set
    End Property

    ''' <summary>
    ''' Reads back the script item row stored in NumberObject; this is Nothing until one is
    ''' assigned.
    ''' </summary>
    Public Property FromItem() As RTScripts.RUNTIMESCRIPTITEMRow
        Get
            Return DirectCast(m_Item.NumberObject, RTScripts.RUNTIMESCRIPTITEMRow)
        End Get
        Set(ByVal value As RTScripts.RUNTIMESCRIPTITEMRow)
            m_Item.NumberObject = value
        End Set
    End Property

#End Region

End Class
