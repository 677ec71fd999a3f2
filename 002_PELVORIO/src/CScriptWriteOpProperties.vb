''' <summary>
''' Wraps a write script operation's stored settings, held as value rows addressed by an index and
''' an order, in typed properties and editable lists. The constructor reads the setting rows once,
''' pairs the parallel rows for field mappings, property mappings and field formats into wrapper
''' objects, and adds placeholder rows for missing destination settings so their getters and setters
''' can use the rows directly. The mapping, format, filter and sort lists keep each entry's order
''' equal to its list position: adds append at the current count and removals renumber what is left.
''' The code-library and run-at-server setters also clear ScriptOp.Source when they store a value.
''' </summary>
Public Class CScriptWriteOpProperties
    Inherits CScriptOpProperties

    Public Sub New(ByVal ScriptOp As RTScripts.RUNTIMESCRIPTOPRow)
        MyBase.New(ScriptOp)
        ' The site row decides, in RunAtServer, whether the testing slot or the normal slot is
        ' read and written.
        m_TBSite = CType(ScriptOp.Table.DataSet, RTScripts).TBSite.SiteRow()
        m_UsingSharedProps = ScriptOp.UsingSharedProperties
        ' With shared properties, only the two run-at-server rows come from
        ' ScriptOp.SharedProperties; every other setting is still read from this op's own
        ' Properties, and the RunAtServer setter adds any missing row to Properties.
        If m_UsingSharedProps Then
            m_RunAtServer = Me.ScriptOp.SharedProperties.Value(PROPERTY_INDEX, RUNATSERVER_ORDER)
            m_RunAtServerTesting = Me.ScriptOp.SharedProperties.Value(PROPERTY_INDEX, RUNATSERVER_TESTING_ORDER)
        Else
            m_RunAtServer = Properties.Value(PROPERTY_INDEX, RUNATSERVER_ORDER)
            m_RunAtServerTesting = Properties.Value(PROPERTY_INDEX, RUNATSERVER_TESTING_ORDER)
        End If

        ' Each of these is Nothing when no row is stored yet; the placeholder block at the end of
        ' the constructor fills in the six destination settings, while the code library, its
        ' execution type and the run-at-server rows stay Nothing until a setter creates them.
        m_DevType = Properties.Value(PROPERTY_INDEX, DEVTYPE_ORDER)
        m_DestTbl = Properties.Value(PROPERTY_INDEX, DESTTABLE_ORDER)
        m_DestFld = Properties.Value(PROPERTY_INDEX, DESTTBLFLTRFLD_ORDER)
        m_DestOp = Properties.Value(PROPERTY_INDEX, DESTTBLFLTROP_ORDER)
        m_DestVal = Properties.Value(PROPERTY_INDEX, DESTTBLFLTRVAL_ORDER)
        m_DestRpt = Properties.Value(PROPERTY_INDEX, DESTTBLRPTID_ORDER)


        m_CodeLib = Properties.Value(PROPERTY_INDEX, CODELIB_ORDER)
        m_CodeLibExec = Properties.Value(PROPERTY_INDEX, CODELIBEXEC_ORDER)
        m_Filters = New System.Collections.ArrayList
        ' The rows are copied into local lists so later adds and removals can track them and
        ' renumber their orders without querying Properties again.
        m_Filters.AddRange(Properties.Values(FILTERS_INDEX, True))
        m_Sorts = New System.Collections.ArrayList
        m_Sorts.AddRange(Properties.Values(SORTS_INDEX, True))

        'verify destination field mappings
        m_MapFlds = New System.Collections.ArrayList
        Dim ToVal, OptVal As RTScripts.RTVALUERow
        ' A field mapping is three rows under three indexes sharing one order; a from row whose to
        ' or option row is missing at that order is skipped, not deleted, so it stays stored but
        ' is not exposed by this class.
        For Each FromVal As RTScripts.RTVALUERow In Properties.Values(PROPMAPFLDFROM_INDEX, True)
            ToVal = Properties.Value(PROPMAPFLDTO_INDEX, FromVal.VALUEORDER)
            OptVal = Properties.Value(PROPMAPFLDOPT_INDEX, FromVal.VALUEORDER)
            If Not ToVal Is Nothing AndAlso Not OptVal Is Nothing Then
                m_MapFlds.Add(New WriteOpFieldMapping(FromVal, ToVal, OptVal))
            End If
        Next

        'verify desstination property mappings
        m_MapProps = New System.Collections.ArrayList
        ' Property mappings pair a from row and a to row at the same order; a from row without a
        ' partner is left out in the same way.
        For Each FromVal As RTScripts.RTVALUERow In Properties.Values(PROPMAPPROPFROM_INDEX, True)
            ToVal = Properties.Value(PROPMAPPROPTO_INDEX, FromVal.VALUEORDER)
            If Not ToVal Is Nothing Then
                m_MapProps.Add(New WriteOpPropertyMapping(FromVal, ToVal))
            End If
        Next

        'verify field formats
        CleanupFieldFormats()

        'cache field mappings locally
        m_FldFmts = New ArrayList
        Dim FmtVal As RTScripts.RTVALUERow
        For Each FldVal As RTScripts.RTVALUERow In Properties.Values(FLDFMTFIELD_INDEX, True)
            FmtVal = Properties.Value(FLDFMTFORMAT_INDEX, FldVal.VALUEORDER)
            ' A pair is cached only when the format row's value is a FORMATRow; other pairs stay
            ' stored but are not exposed.
            If Not FmtVal Is Nothing AndAlso TypeOf FmtVal.Value Is Layout.FORMATRow Then
                m_FldFmts.Add(New WriteOpFieldFormat(FldVal, FmtVal))
            End If
        Next

        'create properties rows when necessary
        If m_DevType Is Nothing Then
            ' These six rows are created with Nothing as the number argument and a text
            ' placeholder, so after construction m_DevType and the five destination fields are
            ' never Nothing and their property getters read them without checks.
            m_DevType = Properties.AddValue(PROPERTY_INDEX, DEVTYPE_ORDER, Nothing, CStr(ALL_TXT))
        End If
        If m_DestTbl Is Nothing Then
            m_DestTbl = Properties.AddValue(PROPERTY_INDEX, DESTTABLE_ORDER, Nothing, CStr(ALL_TXT))
        End If
        If m_DestFld Is Nothing Then
            m_DestFld = Properties.AddValue(PROPERTY_INDEX, DESTTBLFLTRFLD_ORDER, Nothing, CStr(NA_TXT))
        End If
        If m_DestOp Is Nothing Then
            m_DestOp = Properties.AddValue(PROPERTY_INDEX, DESTTBLFLTROP_ORDER, Nothing, CStr(ALL_TXT))
        End If
        If m_DestVal Is Nothing Then
            m_DestVal = Properties.AddValue(PROPERTY_INDEX, DESTTBLFLTRVAL_ORDER, Nothing, CStr(NA_TXT))
        End If
        If m_DestRpt Is Nothing Then
            m_DestRpt = Properties.AddValue(PROPERTY_INDEX, DESTTBLRPTID_ORDER, Nothing, CStr(ALL_TXT))
        End If

    End Sub

#Region "Shared Properties"

#Region "Property Indexes"
    ''' <summary>
    ''' Orders within PROPERTY_INDEX, the index holding single-valued settings; each setting's row
    ''' is found by this pair of index and order.
    ''' </summary>
    Private Const PROPERTY_INDEX As Integer = 1
    Private Const DEVTYPE_ORDER As Integer = 1
    Private Const DESTTABLE_ORDER As Integer = 2
    Private Const DESTTBLFLTRFLD_ORDER As Integer = 3
    Private Const DESTTBLFLTROP_ORDER As Integer = 4
    Private Const DESTTBLFLTRVAL_ORDER As Integer = 5
    Private Const DESTTBLRPTID_ORDER As Integer = 6
    Private Const CODELIB_ORDER As Integer = 12
    Private Const CODELIBEXEC_ORDER As Integer = 13
    Private Const RUNATSERVER_ORDER As Integer = 14
    ''' <summary>
    ''' Kept apart from RUNATSERVER_ORDER so a testing site has its own run-at-server value that
    ''' does not overwrite the normal one.
    ''' </summary>
    Private Const RUNATSERVER_TESTING_ORDER As Integer = 1014
    ''' <summary>
    ''' Cached rows for the single-valued settings; a Nothing field means no row is stored yet.
    ''' </summary>
    Private m_DevType As RTScripts.RTVALUERow = Nothing
    Private m_CodeLib As RTScripts.RTVALUERow = Nothing
    Private m_CodeLibExec As RTScripts.RTVALUERow = Nothing
    Private m_RunAtServer As RTScripts.RTVALUERow = Nothing
    Private m_RunAtServerTesting As RTScripts.RTVALUERow = Nothing
    Private m_DestTbl As RTScripts.RTVALUERow = Nothing
    Private m_DestFld As RTScripts.RTVALUERow = Nothing
    Private m_DestOp As RTScripts.RTVALUERow = Nothing
    Private m_DestVal As RTScripts.RTVALUERow = Nothing
    Private m_DestRpt As RTScripts.RTVALUERow = Nothing
    ''' <summary>
    ''' Lists of RTVALUERow objects for filters and sorts, and of wrapper objects for mappings and
    ''' formats, kept in the same order as their VALUEORDER values.
    ''' </summary>
    Private m_Filters As System.Collections.ArrayList
    Private m_Sorts As System.Collections.ArrayList
    Private m_MapFlds As System.Collections.ArrayList
    Private m_MapProps As System.Collections.ArrayList
    Private m_FldFmts As System.Collections.ArrayList
    Private m_TBSite As SiteInfo.TBSITERow
    Private m_UsingSharedProps As Boolean

    ''' <summary>
    ''' Stored as its integer value in the code-library execution row; when no row exists the
    ''' CodeLibraryExecution getter reports AfterWrite.
    ''' </summary>
    Public Enum CodeLibExecutionTypes
        BeforeWrite = 0
        AfterWrite = 1
        InsteadOfWrite = 2
    End Enum
    ''' <summary>
    ''' Relies on the constructor having created m_DevType; the enum travels through NumberObject as
    ''' an Integer.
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
        ' Unknown has no device-specific properties, so Nothing is returned for it.
        Select Case Me.DeviceType
            Case TBGlobals.DevTypes.Unknown
                Return Nothing
            Case Else
                Return CDevTypeOutputProperties.DeviceTypeProperties(Me.ScriptOp)
        End Select
    End Function
    ''' <summary>
    ''' Assigning Nothing deletes the stored row rather than keeping an empty one, so the next
    ''' non-Nothing assignment adds a fresh row at CODELIB_ORDER.
    ''' </summary>
    Public Property CodeLibrary() As CodeLib.CODELIBRARYRow
        Get
            If Not m_CodeLib Is Nothing Then
                Return m_CodeLib.NumberObject
            Else
                Return Nothing
            End If
        End Get
        Set(ByVal value As CodeLib.CODELIBRARYRow)
            If Not value Is Nothing Then
                If m_CodeLib Is Nothing Then
                    m_CodeLib = Properties.AddNumberValue(PROPERTY_INDEX, CODELIB_ORDER, value)
                End If
                m_CodeLib.NumberObject = value
                ' Unlike CodeLibraryExecution and RunAtServer, this setter clears ScriptOp.Source
                ' even when the same library is assigned again.
                Me.ScriptOp.Source = Nothing
            Else
                If Not m_CodeLib Is Nothing Then
                    m_CodeLib.Delete()
                End If
                m_CodeLib = Nothing
                Me.ScriptOp.Source = Nothing
            End If
        End Set
    End Property
    Public Property CodeLibraryExecution() As CodeLibExecutionTypes
        Get
            If Not m_CodeLibExec Is Nothing Then
                Return CType(m_CodeLibExec.NumberObject, CodeLibExecutionTypes)
            Else
                Return CodeLibExecutionTypes.AfterWrite
            End If
        End Get
        Set(ByVal value As CodeLibExecutionTypes)
            ' A write happens when no row exists yet or the value differs; assigning AfterWrite to
            ' an op with no row still creates a row, even though the getter already reported
            ' AfterWrite.
            If m_CodeLibExec Is Nothing OrElse CodeLibraryExecution <> value Then
                If m_CodeLibExec Is Nothing Then
                    m_CodeLibExec = Properties.AddNumberValue(PROPERTY_INDEX, CODELIBEXEC_ORDER, value)
                End If
                m_CodeLibExec.NumberObject = value
                Me.ScriptOp.Source = Nothing
            End If
        End Set
    End Property
    ''' <summary>
    ''' A row whose NumType is not vtBoolean is treated as missing. Example: on a testing site whose
    ''' testing row is missing or not boolean, a normal row holding True makes the getter return
    ''' True; with neither row usable it returns False.
    ''' </summary>
    Public Property RunAtServer() As Boolean
        Get
            If m_TBSite.Testing AndAlso Not m_RunAtServerTesting Is Nothing AndAlso m_RunAtServerTesting.NumType = TBGlobals.ValueTypes.vtBoolean Then
                Return CType(m_RunAtServerTesting.NumberObject, Boolean)
            ElseIf Not m_RunAtServer Is Nothing AndAlso m_RunAtServer.NumType = TBGlobals.ValueTypes.vtBoolean Then
                Return CType(m_RunAtServer.NumberObject, Boolean)
            Else
                Return False
            End If
        End Get
        Set(ByVal value As Boolean)
            ' Only the slot for the current site mode is written, so when Testing changes the
            ' getter reads the other slot's value.
            If m_TBSite.Testing Then
                If m_RunAtServerTesting Is Nothing OrElse Not m_RunAtServerTesting.NumberObject = value Then
                    If m_RunAtServerTesting Is Nothing Then
                        m_RunAtServerTesting = Properties.AddNumberValue(PROPERTY_INDEX, RUNATSERVER_TESTING_ORDER, value)
                    End If
                    m_RunAtServerTesting.NumberObject = value
                    Me.ScriptOp.Source = Nothing
                End If
            Else
                If m_RunAtServer Is Nothing OrElse Not m_RunAtServer.NumberObject = value Then
                    If m_RunAtServer Is Nothing Then
                        m_RunAtServer = Properties.AddNumberValue(PROPERTY_INDEX, RUNATSERVER_ORDER, value)
                    End If
                    m_RunAtServer.NumberObject = value
                    Me.ScriptOp.Source = Nothing
                End If
            End If
        End Set

    End Property
    ''' <summary>
    ''' Nothing when no code library is set.
    ''' </summary>
    Public Function SourceName() As String
        If Not CodeLibrary Is Nothing Then
            Return CodeLibrary.SourceName
        Else
            Return Nothing
        End If
    End Function
    ''' <summary>
    ''' Assigning a table that is not Nothing leaves filters and mappings in place; only clearing
    ''' the table clears them.
    ''' </summary>
    Public Property DestinationTable() As UserTables.TABLELAYOUTRow
        Get
            Return m_DestTbl.NumberObject
        End Get
        Set(ByVal value As UserTables.TABLELAYOUTRow)
            m_DestTbl.NumberObject = value
            If value Is Nothing Then
                'clear table filters
                Me.DestTableFilterField = Nothing
                Me.DestTableFilterOp = Nothing
                Me.DestTableFilterValue = Nothing
                Me.DestTableReportIDField = Nothing

                'clear field and property mapping  - since mapping is related to the dest table scheme
                Me.ClearDestFieldMappings()
                Me.ClearDestPropertyMappings()
            End If
        End Set
    End Property
    ''' <summary>
    ''' Reads and writes the placeholder row created in the constructor, so this getter and the
    ''' three below never meet a Nothing row.
    ''' </summary>
    Public Property DestTableFilterField() As Layout.FIELDRow
        Get
            Return m_DestFld.NumberObject
        End Get
        Set(ByVal value As Layout.FIELDRow)
            m_DestFld.NumberObject = value
        End Set
    End Property
    Public Property DestTableFilterOp() As UserTables.TABLEFIELDRow
        Get
            Return m_DestOp.NumberObject
        End Get
        Set(ByVal value As UserTables.TABLEFIELDRow)
            m_DestOp.NumberObject = value
        End Set
    End Property
    Public Property DestTableFilterValue() As UserTables.TABLEFIELDRow
        Get
            Return m_DestVal.NumberObject
        End Get
        Set(ByVal value As UserTables.TABLEFIELDRow)
            m_DestVal.NumberObject = value
        End Set
    End Property

    Public Property DestTableReportIDField() As UserTables.TABLEFIELDRow
        Get
            Return m_DestRpt.NumberObject
        End Get
        Set(ByVal value As UserTables.TABLEFIELDRow)
            m_DestRpt.NumberObject = value
        End Set
    End Property

    Public Function DestFieldMappingsCount() As Integer
        Return m_MapFlds.Count
    End Function
    ''' <summary>
    ''' Always takes the first entry and deletes its three rows before removing it, so the loop ends
    ''' when the list is empty; on an empty list nothing happens.
    ''' </summary>
    Public Sub ClearDestFieldMappings()
        While DestFieldMappingsCount() > 0
            Dim Mapping As WriteOpFieldMapping = m_MapFlds(0)
            Mapping.FromVal.Delete()
            Mapping.ToVal.Delete()
            Mapping.OptionVal.Delete()
            m_MapFlds.Remove(Mapping)
        End While
    End Sub
    Public Property DestFieldMappings() As WriteOpFieldMapping()
        Get
            Return m_MapFlds.ToArray(GetType(WriteOpFieldMapping))
        End Get
        Set(ByVal value() As WriteOpFieldMapping)
            ' Field, target and option are copied out before clearing, because clearing deletes
            ' the rows the passed wrappers read from; this matters when value is the array
            ' returned by the getter, whose wrappers share those rows.
            Dim Maps = (From mapping As WriteOpFieldMapping In value Select mapping.From, mapping.To, mapping.MapOption).ToArray()
            Me.ClearDestFieldMappings()
            ' Re-adding assigns orders 0, 1, 2 and so on in array order.
            For Each mapping In Maps
                Me.AddDestFieldMapping(mapping.From, mapping.To, mapping.MapOption)
            Next
        End Set
    End Property
    ''' <summary>
    ''' Compares by reference with Is, so only the same TABLEFIELDRow object matches; the first
    ''' match wins and Nothing comes back when none does.
    ''' </summary>
    Public Function DestFieldMapping(ByVal From As UserTables.TABLEFIELDRow) As WriteOpFieldMapping
        For Each mapping As WriteOpFieldMapping In Me.DestFieldMappings
            If mapping.From Is From Then
                Return mapping
            End If
        Next
        Return Nothing
    End Function
    ''' <summary>
    ''' Uses the list count as the order, which stays gap-free only because removals renumber; e.g.
    ''' with mappings at orders 0 and 1 the new rows are stored at order 2 under all three indexes.
    ''' </summary>
    Public Sub AddDestFieldMapping(ByVal From As UserTables.TABLEFIELDRow, ByVal [To] As Layout.FIELDRow, ByVal MapOption As WriteOpFieldMapping.MapOptions)
        Dim Index As Integer = m_MapFlds.Count
        Dim FromVal, ToVal, OptVal As RTScripts.RTVALUERow
        FromVal = Properties.AddNumberValue(PROPMAPFLDFROM_INDEX, Index, From)
        ToVal = Properties.AddNumberValue(PROPMAPFLDTO_INDEX, Index, [To])
        OptVal = Properties.AddNumberValue(PROPMAPFLDOPT_INDEX, Index, MapOption)
        m_MapFlds.Add(New WriteOpFieldMapping(FromVal, ToVal, OptVal))
    End Sub
    ''' <summary>
    ''' Removes the matching entry by reference, then renumbers all remaining entries from zero;
    ''' removing the middle of orders 0, 1, 2 moves the last mapping's three rows from 2 to 1. Exit
    ''' For is needed because the ArrayList enumerator throws once the list changes; if no entry
    ''' matches, only the renumbering runs.
    ''' </summary>
    Public Overloads Sub RemoveDestMapping(ByVal DestFieldMap As WriteOpFieldMapping)
        For Each Mapping As WriteOpFieldMapping In m_MapFlds
            If Mapping Is DestFieldMap Then
                Mapping.FromVal.Delete()
                Mapping.ToVal.Delete()
                Mapping.OptionVal.Delete()
                m_MapFlds.Remove(Mapping)
                Exit For
            End If
        Next

        'resort mappings
        Dim Order As Integer = 0
        For Each Mapping As WriteOpFieldMapping In m_MapFlds
            Mapping.FromVal.VALUEORDER = Order
            Mapping.ToVal.VALUEORDER = Order
            Mapping.OptionVal.VALUEORDER = Order
            Order += 1
        Next
    End Sub

    Public Function DestPropertyMappingsCount() As Integer
        Return m_MapProps.Count
    End Function
    ''' <summary>
    ''' Same loop as ClearDestFieldMappings but with two rows per entry.
    ''' </summary>
    Public Sub ClearDestPropertyMappings()
        While DestPropertyMappingsCount() > 0
            Dim Mapping As WriteOpPropertyMapping = m_MapProps(0)
            Mapping.FromVal.Delete()
            Mapping.ToVal.Delete()
            m_MapProps.Remove(Mapping)
        End While
    End Sub
    Public Property DestPropertyMappings() As WriteOpPropertyMapping()
        Get
            Return m_MapProps.ToArray(GetType(WriteOpPropertyMapping))
        End Get
        Set(ByVal value() As WriteOpPropertyMapping)
            Me.ClearDestPropertyMappings()
            ' Each element is appended in array order, so orders restart at zero.
            For Each Mapping As WriteOpPropertyMapping In value
                Me.AddDestPropertyMapping(Mapping.From, Mapping.To)
            Next
        End Set
    End Property
    Public Function DestPropertyMapping(ByVal From As UserTables.TABLEFIELDRow) As WriteOpPropertyMapping
        For Each mapping As WriteOpPropertyMapping In Me.DestPropertyMappings
            If mapping.From Is From Then
                Return mapping
            End If
        Next
        Return Nothing
    End Function
    ''' <summary>
    ''' The target is stored as text, not as a row reference as in field mappings.
    ''' </summary>
    Public Sub AddDestPropertyMapping(ByVal From As UserTables.TABLEFIELDRow, ByVal [To] As String)
        Dim Index As Integer = m_MapProps.Count
        Dim FromVal, ToVal As RTScripts.RTVALUERow
        FromVal = Properties.AddNumberValue(PROPMAPPROPFROM_INDEX, Index, From)
        ToVal = Properties.AddTextValue(PROPMAPPROPTO_INDEX, Index, [To], False)
        m_MapProps.Add(New WriteOpPropertyMapping(FromVal, ToVal))
    End Sub
    ''' <summary>
    ''' Same removal and renumbering as the field-mapping overload, with two rows per entry.
    ''' </summary>
    Public Overloads Sub RemoveDestMapping(ByVal DestPropertyMap As WriteOpPropertyMapping)
        For Each Mapping As WriteOpPropertyMapping In m_MapProps
            If Mapping Is DestPropertyMap Then
                Mapping.FromVal.Delete()
                Mapping.ToVal.Delete()
                m_MapProps.Remove(Mapping)
                Exit For
            End If
        Next

        'resort mappings
        Dim Order As Integer = 0
        For Each Mapping As WriteOpPropertyMapping In m_MapProps
            Mapping.FromVal.VALUEORDER = Order
            Mapping.ToVal.VALUEORDER = Order
            Order += 1
        Next
    End Sub

    Public Function FieldFormatsCount() As Integer
        Return m_FldFmts.Count
    End Function
    ''' <summary>
    ''' Deletes both rows of the first entry until the list is empty.
    ''' </summary>
    Public Sub ClearFieldFormats()
        While FieldFormatsCount() > 0
            Dim rw As WriteOpFieldFormat = m_FldFmts(0)
            rw.FieldVal.Delete()
            rw.FormatVal.Delete()
            m_FldFmts.Remove(rw)
        End While
    End Sub
    Public Property FieldFormats() As WriteOpFieldFormat()
        Get
            Return m_FldFmts.ToArray(GetType(WriteOpFieldFormat))
        End Get
        Set(ByVal value() As WriteOpFieldFormat)
            ' Copied out before clearing for the same reason as in DestFieldMappings: clearing
            ' deletes the rows the wrappers read from.
            Dim Pairs = (From rw As WriteOpFieldFormat In value Select rw.Field, rw.Format).ToArray()
            Me.ClearFieldFormats()
            ' Pairs where either side is Nothing are dropped by AddFieldFormat.
            For Each rw In Pairs
                Me.AddFieldFormat(rw.Field, rw.Format)
            Next
        End Set
    End Property
    ''' <summary>
    ''' Default property, so the object can be indexed by field. The getter returns Nothing when the
    ''' field has no format; the setter changes the first matching entry in place, even to Nothing,
    ''' and otherwise adds one, which AddFieldFormat ignores when the format is Nothing.
    ''' </summary>
    Default Public Property FieldFormat(ByVal Field As Layout.FIELDRow) As Layout.FORMATRow
        Get
            For Each fmt As WriteOpFieldFormat In Me.FieldFormats
                If fmt.Field Is Field Then
                    Return fmt.Format
                End If
            Next
            Return Nothing
        End Get
        Set(ByVal value As Layout.FORMATRow)
            For Each fmt As WriteOpFieldFormat In Me.FieldFormats
                If fmt.Field Is Field Then
                    fmt.Format = value
                    Return
                End If
            Next
            Me.AddFieldFormat(Field, value)
        End Set
    End Property
    Public Function GetFieldFormat(ByVal Field As Layout.FIELDRow) As WriteOpFieldFormat
        For Each fmt As WriteOpFieldFormat In Me.FieldFormats
            If fmt.Field Is Field Then
                Return fmt
            End If
        Next
        Return Nothing
    End Function
    ''' <summary>
    ''' A Nothing field or format stores nothing; otherwise the pair is appended at an order equal
    ''' to the current count.
    ''' </summary>
    Public Sub AddFieldFormat(ByVal Field As Layout.FIELDRow, ByVal Format As Layout.FORMATRow)
        If Not Field Is Nothing AndAlso Not Format Is Nothing Then
            Dim Index As Integer = m_FldFmts.Count
            Dim FldVal, FmtVal As RTScripts.RTVALUERow
            FldVal = Properties.AddNumberValue(FLDFMTFIELD_INDEX, Index, Field)
            FmtVal = Properties.AddNumberValue(FLDFMTFORMAT_INDEX, Index, Format)
            m_FldFmts.Add(New WriteOpFieldFormat(FldVal, FmtVal))
        End If
    End Sub
    ''' <summary>
    ''' Same removal and renumbering as RemoveDestMapping, applied to the field and format rows.
    ''' </summary>
    Public Overloads Sub RemoveFieldFormat(ByVal FieldFormat As WriteOpFieldFormat)
        'remove field mapping
        For Each rw As WriteOpFieldFormat In m_FldFmts
            If rw Is FieldFormat Then
                rw.FieldVal.Delete()
                rw.FormatVal.Delete()
                m_FldFmts.Remove(rw)
                Exit For
            End If
        Next

        'resort mappings
        Dim Order As Integer = 0
        For Each rw As WriteOpFieldFormat In m_FldFmts
            rw.FieldVal.VALUEORDER = Order
            rw.FormatVal.VALUEORDER = Order
            Order += 1
        Next
    End Sub
    ''' <summary>
    ''' Repairs the stored format rows so every field row has a format row at the same order and the
    ''' paired orders run from zero without gaps.
    ''' </summary>
    Public Sub CleanupFieldFormats()
        Dim rw As RTScripts.RTVALUERow
        Dim dicField As New Dictionary(Of Integer, RTScripts.RTVALUERow)
        Dim dicFormat As New Dictionary(Of Integer, RTScripts.RTVALUERow)
        Dim pair As KeyValuePair(Of Integer, RTScripts.RTVALUERow)
        Dim rwQueue As New Queue(Of RTScripts.RTVALUERow)
        Dim Order As Integer

        'remove duplicates
        Properties.RemoveDuplicates(FLDFMTFIELD_INDEX)
        Properties.RemoveDuplicates(FLDFMTFORMAT_INDEX)

        'inialize dictionaries
        For Each rw In Properties.Values(FLDFMTFIELD_INDEX, True)
            dicField.Add(rw.VALUEORDER, rw)
        Next
        For Each rw In Properties.Values(FLDFMTFORMAT_INDEX, True)
            dicFormat.Add(rw.VALUEORDER, rw)
        Next

        'cleanup mismatched fields
        For Each pair In dicField
            If Not dicFormat.ContainsKey(pair.Key) Then
                rwQueue.Enqueue(pair.Value)
            End If
        Next
        For Each pair In dicFormat
            If Not dicField.ContainsKey(pair.Key) Then
                rwQueue.Enqueue(pair.Value)
            End If
        Next
        While rwQueue.Count > 0
            rwQueue.Dequeue.Delete()
        End While

        'shuffle record order
        Order = 0
        ' Example: field rows at orders 0, 2, 3 and format rows at 0 and 3 delete the field row at
        ' 2, then renumber the pair at 3 to order 1, leaving orders 0 and 1. Deleted rows are
        ' still in dicField but are skipped because their key is missing from dicFormat;
        ' renumbering follows the dictionary's enumeration order.
        For Each pair In dicField
            If Not dicFormat.ContainsKey(pair.Key) Then Continue For
            If pair.Key <> Order Then
                pair.Value.VALUEORDER = Order
                dicFormat(pair.Key).VALUEORDER = Order
            End If
            Order += 1
        Next
    End Sub

    Public Function FiltersCount() As Integer
        Return m_Filters.Count
    End Function
    ''' <summary>
    ''' Matches by reference on the record row stored as the number object.
    ''' </summary>
    Public Function HasFilter(ByVal Rec As Layout.RECORDRow) As Boolean
        For Each rw As RTScripts.RTVALUERow In m_Filters
            If rw.NumberObject Is Rec Then Return True
        Next
        Return False
    End Function
    ''' <summary>
    ''' Each filter is one row under FILTERS_INDEX holding the record as number object and the
    ''' filter text as text object. Nothing or an empty string removes the row and renumbers the
    ''' rest from zero; a non-empty value updates the existing row or appends one at order
    ''' m_Filters.Count; an empty value for a record with no filter does nothing.
    ''' </summary>
    Public Property Filter(ByVal Rec As Layout.RECORDRow) As String
        Get
            For Each rw As RTScripts.RTVALUERow In m_Filters
                If rw.NumberObject Is Rec Then Return rw.TextObject
            Next
            Return Nothing
        End Get
        Set(ByVal value As String)
            Dim Index As Integer = 0
            If Me.HasFilter(Rec) Then
                For Each rw As RTScripts.RTVALUERow In m_Filters
                    If rw.NumberObject Is Rec Then
                        If value Is Nothing OrElse value = [String].Empty Then
                            m_Filters.Remove(rw)
                            rw.Delete()
                            ' The outer loop exits right after this, so changing m_Filters here
                            ' does not disturb its enumeration.
                            For Each rw1 As RTScripts.RTVALUERow In m_Filters
                                rw1.VALUEORDER = Index
                                Index += 1
                            Next
                        Else
                            rw.TextObject = value
                        End If
                        Exit For
                    End If
                Next
            ElseIf Not value Is Nothing AndAlso Not value = [String].Empty Then
                Dim rw As RTScripts.RTVALUERow
                rw = Properties.AddValue(FILTERS_INDEX, m_Filters.Count, Rec, value)
                m_Filters.Add(rw)
            End If
        End Set
    End Property
    ''' <summary>
    ''' Returns an n by 2 array with one row per layout record: column 0 holds the record ID and
    ''' column 1 its filter text, or Nothing when it has none. Example: three records with a filter
    ''' only on the second give Nothing in column 1 for the first and third. Returns Nothing when
    ''' there is no script item or layout.
    ''' </summary>
    Public Function GetAllFilters() As Object(,)
        If Me.ScriptItem Is Nothing Then
            Return Nothing

            'retrieve relate layout
        ElseIf Me.ScriptItem.Layout Is Nothing Then
            Return Nothing
        Else

            'initialzie return array
            Dim Arry(Me.ScriptItem.Layout.GetAllRecords.Length - 1, 1) As Object

            'iterate through records
            Dim idx As Integer = 0
            For Each Rec As Layout.RECORDRow In Me.ScriptItem.Layout.GetAllRecords
                Arry(idx, 0) = Rec.ID
                Arry(idx, 1) = Me.Filter(Rec)
                idx += 1
            Next

            'return array
            Return Arry

        End If
    End Function
    ''' <summary>
    ''' Deletes each backing row before dropping it from the list.
    ''' </summary>
    Public Sub ClearFilters()
        While m_Filters.Count > 0
            CType(m_Filters(0), RTScripts.RTVALUERow).Delete()
            m_Filters.RemoveAt(0)
        End While
        m_Filters.Clear()
    End Sub
    ''' <summary>
    ''' Expects the shape GetAllFilters produces. Existing filters are cleared only when a script
    ''' item and layout exist; IDs that FindByID cannot resolve are skipped, and Nothing or empty
    ''' texts add no row through the Filter setter.
    ''' </summary>
    Public Sub SetAllFilters(ByVal value As Object(,))
        If Me.ScriptItem Is Nothing Then Return
        If Me.ScriptItem.Layout Is Nothing Then Return
        Dim Layout As Layout = Me.ScriptItem.Layout.Table.DataSet
        Me.ClearFilters()
        If Not value Is Nothing AndAlso value.Length > 0 Then
            For ctr As Integer = 0 To value.GetUpperBound(0)
                ' CDec converts the stored ID to Decimal for FindByID.
                Dim Rec As Layout.RECORDRow = Layout.RECORD.FindByID(CDec(value(ctr, 0)))
                If Not Rec Is Nothing Then
                    Me.Filter(Rec) = CType(value(ctr, 1), String)
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Sorts mirror the filter members row for row, stored under SORTS_INDEX instead of
    ''' FILTERS_INDEX.
    ''' </summary>
    Public Function SortsCount() As Integer
        Return m_Sorts.Count
    End Function
    Public Function HasSort(ByVal Rec As Layout.RECORDRow) As Boolean
        For Each rw As RTScripts.RTVALUERow In m_Sorts
            If rw.NumberObject Is Rec Then Return True
        Next
        Return False
    End Function
    ''' <summary>
    ''' Same rules as Filter: empty or Nothing removes the row and renumbers, non-empty updates the
    ''' existing row or appends one.
    ''' </summary>
    Public Property Sort(ByVal Rec As Layout.RECORDRow) As String
        Get
            For Each rw As RTScripts.RTVALUERow In m_Sorts
                If rw.NumberObject Is Rec Then Return rw.TextObject
            Next
            Return Nothing
        End Get
        Set(ByVal value As String)
            Dim Index As Integer = 0
            If Me.HasSort(Rec) Then
                For Each rw As RTScripts.RTVALUERow In m_Sorts
                    If rw.NumberObject Is Rec Then
                        If value Is Nothing OrElse value = [String].Empty Then
                            m_Sorts.Remove(rw)
                            rw.Delete()
                            For Each rw1 As RTScripts.RTVALUERow In m_Sorts
                                rw1.VALUEORDER = Index
                                Index += 1
                            Next
                        Else
                            rw.TextObject = value
                        End If
                        Exit For
                    End If
                Next
            ElseIf Not value Is Nothing AndAlso Not value = [String].Empty Then
                Dim rw As RTScripts.RTVALUERow
                rw = Properties.AddValue(SORTS_INDEX, m_Sorts.Count, Rec, value)
                m_Sorts.Add(rw)
            End If
        End Set
    End Property
    ''' <summary>
    ''' Same n by 2 shape as GetAllFilters, with sort text in column 1.
    ''' </summary>
    Public Function GetAllSorts() As Object(,)
        If Me.ScriptItem Is Nothing Then
            Return Nothing

            'retrieve relate layout
        ElseIf Me.ScriptItem.Layout Is Nothing Then
            Return Nothing
        Else

            'initialzie return array
            Dim Arry(Me.ScriptItem.Layout.GetAllRecords.Length - 1, 1) As Object

            'iterate through records
            Dim idx As Integer = 0
            For Each Rec As Layout.RECORDRow In Me.ScriptItem.Layout.GetAllRecords
                Arry(idx, 0) = Rec.ID
                Arry(idx, 1) = Me.Sort(Rec)
                idx += 1
            Next

            'return array
            Return Arry

        End If
    End Function
    Public Sub ClearSorts()
        While m_Sorts.Count > 0
            CType(m_Sorts(0), RTScripts.RTVALUERow).Delete()
            m_Sorts.RemoveAt(0)
        End While
        m_Sorts.Clear()
    End Sub
    ''' <summary>
    ''' Counterpart of SetAllFilters for sorts: clears, then re-adds each resolvable record's sort
    ''' text.
    ''' </summary>
    Public Sub SetAllSorts(ByVal value As Object(,))
        If Me.ScriptItem Is Nothing Then Return
        If Me.ScriptItem.Layout Is Nothing Then Return
        Dim Layout As Layout = Me.ScriptItem.Layout.Table.DataSet
        Me.ClearSorts()
        If Not value Is Nothing AndAlso value.Length > 0 Then
            For ctr As Integer = 0 To value.GetUpperBound(0)
                Dim Rec As Layout.RECORDRow = Layout.RECORD.FindByID(CDec(value(ctr, 0)))
                If Not Rec Is Nothing Then
                    Me.Sort(Rec) = CType(value(ctr, 1), String)
                End If
            Next
        End If
    End Sub

#End Region

#End Region

#Region "Write Op Field Mappings"
    ''' <summary>
    ''' Indexes for multi-row settings; each entry's position in its list is its order under the
    ''' index.
    ''' </summary>
    Private Const FILTERS_INDEX As Integer = 3
    Private Const SORTS_INDEX As Integer = 4

    ''' <summary>
    ''' The three field-mapping indexes are parallel: one mapping is the rows at the same order
    ''' under all three.
    ''' </summary>
    Private Const PROPMAPFLDFROM_INDEX As Integer = 5
    Private Const PROPMAPFLDTO_INDEX As Integer = 6
    Private Const PROPMAPFLDOPT_INDEX As Integer = 7

#End Region

#Region "Write Op Property Mappings"
    ''' <summary>
    ''' Property mappings use two parallel indexes in the same way.
    ''' </summary>
    Private Const PROPMAPPROPFROM_INDEX As Integer = 8
    Private Const PROPMAPPROPTO_INDEX As Integer = 9

#End Region

#Region "Write Op Field Formats"
    ''' <summary>
    ''' Field and format rows are paired by equal order under these two indexes.
    ''' </summary>
    Private Const FLDFMTFIELD_INDEX As Integer = 120
    Private Const FLDFMTFORMAT_INDEX As Integer = 121

    ''' <summary>
    ''' Wraps the three rows of one field mapping; typed properties read and write each row's number
    ''' object, and the raw rows are exposed so the owner can delete and renumber them.
    ''' </summary>
    Public Class WriteOpFieldMapping
        Private m_From As RTScripts.RTVALUERow
        Private m_To As RTScripts.RTVALUERow
        Private m_Opt As RTScripts.RTVALUERow
        Public Sub New(ByVal From As RTScripts.RTVALUERow, ByVal [To] As RTScripts.RTVALUERow, ByVal MapOption As RTScripts.RTVALUERow)
            m_From = From
            m_To = [To]
            m_Opt = MapOption
        End Sub
        Public ReadOnly Property FromVal() As RTScripts.RTVALUERow
            Get
                Return m_From
            End Get
        End Property
        Public ReadOnly Property ToVal() As RTScripts.RTVALUERow
            Get
                Return m_To
            End Get
        End Property
        Public ReadOnly Property OptionVal() As RTScripts.RTVALUERow
            Get
                Return m_Opt
            End Get
        End Property
        Public Property From() As UserTables.TABLEFIELDRow
            Get
                Return m_From.NumberObject
            End Get
            Set(ByVal value As UserTables.TABLEFIELDRow)
                m_From.NumberObject = value
            End Set
        End Property
        Public Property [To]() As Layout.FIELDRow
            Get
                Return m_To.NumberObject
            End Get
            Set(ByVal value As Layout.FIELDRow)
                m_To.NumberObject = value
            End Set
        End Property
        Public Property MapOption() As MapOptions
            Get
                Return CType(m_Opt.NumberObject, MapOptions)
            End Get
            Set(ByVal value As MapOptions)
                ' Stored as Integer and cast back to MapOptions in the getter.
                m_Opt.NumberObject = CInt(value)
            End Set
        End Property
        Public Enum MapOptions
            [Default] = 0
            Overwrite = 1
        End Enum
    End Class

    ''' <summary>
    ''' Like WriteOpFieldMapping, but the target is a property name held in the to row's text
    ''' object.
    ''' </summary>
    Public Class WriteOpPropertyMapping
        Private m_From As RTScripts.RTVALUERow
        Private m_To As RTScripts.RTVALUERow
        Public Sub New(ByVal From As RTScripts.RTVALUERow, ByVal [To] As RTScripts.RTVALUERow)
            m_From = From
            m_To = [To]
        End Sub
        Public ReadOnly Property FromVal() As RTScripts.RTVALUERow
            Get
                Return m_From
            End Get
        End Property
        Public ReadOnly Property ToVal() As RTScripts.RTVALUERow
            Get
                Return m_To
            End Get
        End Property
        Public Property From() As UserTables.TABLEFIELDRow
            Get
                Return m_From.NumberObject
            End Get
            Set(ByVal value As UserTables.TABLEFIELDRow)
                m_From.NumberObject = value
            End Set
        End Property
        Public Property [To]() As String
            Get
                Return m_To.TextObject
            End Get
            Set(ByVal value As String)
                m_To.TextObject = value
            End Set
        End Property
    End Class
#End Region

#Region "Write Op Field Formats"
    ''' <summary>
    ''' Wraps one field row and its format row at the same order; assigning Field or Format writes
    ''' straight to the stored row.
    ''' </summary>
    Public Class WriteOpFieldFormat
        Private m_Fld As RTScripts.RTVALUERow
        Private m_Fmt As RTScripts.RTVALUERow
        Public Sub New(ByVal Field As RTScripts.RTVALUERow, ByVal Format As RTScripts.RTVALUERow)
            m_Fld = Field
            m_Fmt = Format
        End Sub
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
                Return m_Fld.NumberObject
            End Get
            Set(ByVal value As Layout.FIELDRow)
                m_Fld.NumberObject = value
            End Set
        End Property
        Public Property Format() As Layout.FORMATRow
            Get
                Return m_Fmt.NumberObject
            End Get
            Set(ByVal value As Layout.FORMATRow)
                m_Fmt.NumberObject = value
            End Set
        End Property
    End Class
#End Region

End Class
