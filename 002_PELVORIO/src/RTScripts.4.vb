' Extends the typed RUNTIMESCRIPT row with script logic on top of its columns. Source text and
' assembly bytes are kept per user-interface type in separate RTOBJECTINFO rows, found by object
' type and this script's ID. The tooltip and hidden flag live as values in the linked RTPROPERTIES
' set. Item lookups other than GetRUNTIMESCRIPTITEMRows go through ScriptItems, whose enabled
' filter and sort feed ScriptItem, LastSequence, AddScriptItem and the type filters. Writing a
' changed Source clears the stored assembly of the same UI type. ScriptInfo copies the script with
' its related rows into a separate RTScripts instance.
Option Explicit On

Imports TBGlobals.StringFunctions
Imports System.Runtime.InteropServices

Partial Class RTScripts
  Inherits DataSet

  Partial Public Class RUNTIMESCRIPTRow
    Inherits DataRow

    ''' <summary>
    ''' Typed view of the owning table, cast once in the constructor so the column accessors below
    ''' need no cast of their own.
    ''' </summary>
    Private tableRUNTIMESCRIPT As RUNTIMESCRIPTDataTable

    ''' <summary>
    ''' Property-set index under which this row's tooltip and hidden values are addressed, together
    ''' with the order constants below.
    ''' </summary>
    Const PROPERTY_INDEX As Integer = 0

    ''' <summary>
    ''' Order slot of the hidden flag within property index PROPERTY_INDEX, read and written by
    ''' Hidden.
    ''' </summary>
    Const HIDDEN_ORDER As Integer = 4
    ''' <summary>
    ''' Order slot of the tooltip text within property index PROPERTY_INDEX, read and written by
    ''' ToolTip.
    ''' </summary>
    Const TOOLTIP_ORDER As Integer = 45

    <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
    Friend Sub New(ByVal rb As DataRowBuilder)
      MyBase.New(rb)
      ' The row is built by its table, so Me.Table is already the RUNTIMESCRIPTDataTable and this
      ' cast succeeds.
      Me.tableRUNTIMESCRIPT = CType(Me.Table, RUNTIMESCRIPTDataTable)
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
    Public Property [SITEID]() As Integer
      Get
        ' SITEID has no Try block, so a DBNull here surfaces as a plain InvalidCastException
        ' rather than a StrongTypingException.
        Return CType(Me(Me.tableRUNTIMESCRIPT.SITEIDColumn), Integer)
      End Get
      Set(ByVal value As Integer)
        Me(Me.tableRUNTIMESCRIPT.SITEIDColumn) = value
      End Set
    End Property

    <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
    Public Property [ID]() As Decimal
      Get
        Return CType(Me(Me.tableRUNTIMESCRIPT.IDColumn), Decimal)
      End Get
      Set(ByVal value As Decimal)
        Me(Me.tableRUNTIMESCRIPT.IDColumn) = value
      End Set
    End Property

    <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
    Public Property [NAME]() As String
      Get
        Return CType(Me(Me.tableRUNTIMESCRIPT.NAMEColumn), String)
      End Get
      Set(ByVal value As String)
        Me(Me.tableRUNTIMESCRIPT.NAMEColumn) = value
      End Set
    End Property

    <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
    Public Property [GROUPID]() As Decimal
      Get
        Try
          ' A DBNull value fails the Decimal cast; the catch turns that into a
          ' StrongTypingException, so callers should test IsGROUPIDNull first.
          Return CType(Me(Me.tableRUNTIMESCRIPT.GROUPIDColumn), Decimal)
        Catch e As InvalidCastException
          Throw New StrongTypingException("Der Wert in der Spalte 'GROUPID' der Tabelle 'RUNTIMESCRIPT' ist DBNull.", e)
        End Try
      End Get
      Set(ByVal value As Decimal)
        Me(Me.tableRUNTIMESCRIPT.GROUPIDColumn) = value
      End Set
    End Property

    <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
    Public Property [_ALIAS]() As String
      Get
        Try
          ' Same DBNull handling as GROUPID; AliasName checks Is_ALIASNull before reading this
          ' property, so it never reaches the exception.
          Return CType(Me(Me.tableRUNTIMESCRIPT.ALIASColumn), String)
        Catch e As InvalidCastException
          Throw New StrongTypingException("Der Wert in der Spalte 'ALIAS' der Tabelle 'RUNTIMESCRIPT' ist DBNull.", e)
        End Try
      End Get
      Set(ByVal value As String)
        Me(Me.tableRUNTIMESCRIPT.ALIASColumn) = value
      End Set
    End Property

    <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
    Public Property [PROPID]() As Decimal
      Get
        Try
          Return CType(Me(Me.tableRUNTIMESCRIPT.PROPIDColumn), Decimal)
        Catch e As InvalidCastException
          Throw New StrongTypingException("Der Wert in der Spalte 'PROPID' der Tabelle 'RUNTIMESCRIPT' ist DBNull.", e)
        End Try
      End Get
      Set(ByVal value As Decimal)
        Me(Me.tableRUNTIMESCRIPT.PROPIDColumn) = value
      End Set
    End Property

    <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
    Public Property RUNTIMESCRIPTGROUPRow() As RUNTIMESCRIPTGROUPRow
      Get
        ' GetParentRow returns Nothing when no group row matches the foreign key, which makes
        ' ScriptGroup and IsActive see no group.
        Return CType(Me.GetParentRow(Me.Table.ParentRelations("FK_RTSGR_IDIRTSCRIPT")), RUNTIMESCRIPTGROUPRow)
      End Get
      Set(ByVal value As RUNTIMESCRIPTGROUPRow)
        ' SetParentRow copies the group's key into this row's foreign-key columns, so assigning a
        ' group is how the link is stored.
        Me.SetParentRow(value, Me.Table.ParentRelations("FK_RTSGR_IDIRTSCRIPT"))
      End Set
    End Property

    <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
    Public Property RTPROPERTIESRow() As RTPROPERTIESRow
      Get
        ' Returns Nothing when no RTPROPERTIES row matches; ToolTip and Hidden treat that as "no
        ' properties" and return their defaults.
        Return CType(Me.GetParentRow(Me.Table.ParentRelations("FK_RTS_IDIPROP")), RTPROPERTIESRow)
      End Get
      Set(ByVal value As RTPROPERTIESRow)
        Me.SetParentRow(value, Me.Table.ParentRelations("FK_RTS_IDIPROP"))
      End Set
    End Property

    <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
    Public Function IsGROUPIDNull() As Boolean
      Return Me.IsNull(Me.tableRUNTIMESCRIPT.GROUPIDColumn)
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
    Public Sub SetGROUPIDNull()
      Me(Me.tableRUNTIMESCRIPT.GROUPIDColumn) = System.Convert.DBNull
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
    Public Function Is_ALIASNull() As Boolean
      Return Me.IsNull(Me.tableRUNTIMESCRIPT.ALIASColumn)
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
    Public Sub Set_ALIASNull()
      Me(Me.tableRUNTIMESCRIPT.ALIASColumn) = System.Convert.DBNull
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
    Public Function IsPROPIDNull() As Boolean
      Return Me.IsNull(Me.tableRUNTIMESCRIPT.PROPIDColumn)
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
    Public Sub SetPROPIDNull()
      Me(Me.tableRUNTIMESCRIPT.PROPIDColumn) = System.Convert.DBNull
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
    Public Function GetRUNTIMESCRIPTITEMRows() As RUNTIMESCRIPTITEMRow()
      ' When the relation is missing from the dataset, an empty array is returned instead of an
      ' exception.
      If (Me.Table.ChildRelations("FK_RTSI_IDIRTSCRIPT") Is Nothing) Then
        ' An upper bound of -1 gives a zero-length array.
        Return New RUNTIMESCRIPTITEMRow(-1) {}
      Else
        Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("FK_RTSI_IDIRTSCRIPT")), RUNTIMESCRIPTITEMRow())
      End If
    End Function

    Public Function SourceName() As String

      ' The name is "SC" followed by the ID, for example ID 12 gives "SC12" before it passes
      ' through TBCompiler.MakeValidName.
      Return TBCompiler.MakeValidName(String.Format("SC{0}", ID))

    End Function

    Public Function HasSource(ByVal UIType As UserInterfaceTypes) As Boolean

      ' Stays False for a UI type other than ASP or Windows, since neither Case returns.
      HasSource = False

      Dim MasterData As RTScripts = CType(Table.DataSet, RTScripts)
      Dim rtOI As RTOBJECTINFORow = Nothing

      Select Case UIType
        Case UserInterfaceTypes.ASP
          ' Source exists only when the RTSSRC row is present, its OBJDATA is not DBNull and the
          ' data is non-empty; AndAlso short-circuits, so the later lookups run only when the
          ' earlier ones pass.
          Return (MasterData.RTOBJECTINFO.FindByOBJTYPEOBJID(OBJTYPEIDS.RTSSRC, ID) IsNot Nothing) AndAlso _
              Not MasterData.RTOBJECTINFO.FindByOBJTYPEOBJID(OBJTYPEIDS.RTSSRC, ID).IsOBJDATANull AndAlso _
              MasterData.RTOBJECTINFO.FindByOBJTYPEOBJID(OBJTYPEIDS.RTSSRC, ID).OBJDATA.Length > 0

        Case UserInterfaceTypes.Windows
          ' Same three checks against the RTSSRCWIN object type used for Windows layouts.
          Return (MasterData.RTOBJECTINFO.FindByOBJTYPEOBJID(OBJTYPEIDS.RTSSRCWIN, ID) IsNot Nothing) AndAlso _
              Not MasterData.RTOBJECTINFO.FindByOBJTYPEOBJID(OBJTYPEIDS.RTSSRCWIN, ID).IsOBJDATANull AndAlso _
              MasterData.RTOBJECTINFO.FindByOBJTYPEOBJID(OBJTYPEIDS.RTSSRCWIN, ID).OBJDATA.Length > 0
      End Select

    End Function

    Public Property Source(ByVal UIType As UserInterfaceTypes) As String
      Get
        Dim result As String = Nothing
        Dim MasterData As RTScripts = CType(Table.DataSet, RTScripts)
        Dim rtOI As RTOBJECTINFORow = Nothing

        ' Each UI type keeps its own source row keyed by object type and script ID; any other UI
        ' type leaves rtOI empty and the getter returns Nothing.
        Select Case UIType
          Case UserInterfaceTypes.ASP
            rtOI = MasterData.RTOBJECTINFO.FindByOBJTYPEOBJID(OBJTYPEIDS.RTSSRC, ID)
          Case UserInterfaceTypes.Windows
            rtOI = MasterData.RTOBJECTINFO.FindByOBJTYPEOBJID(OBJTYPEIDS.RTSSRCWIN, ID)
        End Select

        If Not rtOI Is Nothing Then
          result = rtOI.Source
        End If

        Return result
      End Get
      Set(ByVal value As String)
        Dim MasterData As RTScripts = CType(Table.DataSet, RTScripts)
        Dim rtOI As RTOBJECTINFORow = Nothing
        Dim bChanged As Boolean = False

        Select Case UIType
          Case UserInterfaceTypes.ASP
            rtOI = MasterData.RTOBJECTINFO.FindByOBJTYPEOBJID(OBJTYPEIDS.RTSSRC, ID)
          Case UserInterfaceTypes.Windows
            rtOI = MasterData.RTOBJECTINFO.FindByOBJTYPEOBJID(OBJTYPEIDS.RTSSRCWIN, ID)
        End Select

        ' A non-empty value creates or updates the stored source, while Nothing or an empty string
        ' clears the data of an existing row without deleting the row.
        If Not String.IsNullOrEmpty(value) Then
          If rtOI Is Nothing Then
            Select Case UIType
              Case UserInterfaceTypes.ASP
                ' A missing info row is created on first write, marked OBJSTATUS.Inserted and tied
                ' to this script's site and ID.
                rtOI = MasterData.RTOBJECTINFO.AddRTOBJECTINFORow(SITEID, OBJTYPEIDS.RTSSRC, ID, Nothing, OBJSTATUS.Inserted)
              Case UserInterfaceTypes.Windows
                rtOI = MasterData.RTOBJECTINFO.AddRTOBJECTINFORow(SITEID, OBJTYPEIDS.RTSSRCWIN, ID, Nothing, OBJSTATUS.Inserted)
            End Select
          End If

          ' Writes and flags a change only when the text differs, so assigning the same source
          ' again leaves the compiled assembly and listeners untouched.
          If rtOI.Source <> value Then
            rtOI.Source = value
            bChanged = True
          End If

        Else

          If Not rtOI Is Nothing AndAlso Not rtOI.IsOBJDATANull Then
            rtOI.SetOBJDATANull()
            bChanged = True
          End If

        End If

        If bChanged Then
          ' A changed source invalidates the compiled bytes of the same UI type; setting ASM to
          ' Nothing clears that row's OBJDATA.
          If HasASM(UIType) Then
            ASM(UIType) = Nothing
          End If

          ' RuntimeSourceChanged is raised only when the site has event raising switched on, and
          ' only after the assembly has been cleared.
          If MasterData.TBSite.RaiseEvents Then
            MasterData.RaiseRuntimeSourceChanged(Me)
          End If

        End If

      End Set
    End Property
    ''' <summary>
    ''' Mirrors HasSource for the assembly rows: the row must exist, OBJDATA must not be DBNull and
    ''' must hold at least one byte; any other UI type returns False.
    ''' </summary>
    Public Function HasASM(ByVal UIType As UserInterfaceTypes) As Boolean
      HasASM = False

      Dim MasterData As RTScripts = CType(Table.DataSet, RTScripts)
      Dim rtOI As RTOBJECTINFORow = Nothing
      Dim bChanged As Boolean = False

      Select Case UIType
        Case UserInterfaceTypes.ASP
          Return (MasterData.RTOBJECTINFO.FindByOBJTYPEOBJID(OBJTYPEIDS.RTSASM, ID) IsNot Nothing) AndAlso _
              Not MasterData.RTOBJECTINFO.FindByOBJTYPEOBJID(OBJTYPEIDS.RTSASM, ID).IsOBJDATANull AndAlso _
              MasterData.RTOBJECTINFO.FindByOBJTYPEOBJID(OBJTYPEIDS.RTSASM, ID).OBJDATA.Length > 0

        Case UserInterfaceTypes.Windows
          Return (MasterData.RTOBJECTINFO.FindByOBJTYPEOBJID(OBJTYPEIDS.RTSASMWIN, ID) IsNot Nothing) AndAlso _
              Not MasterData.RTOBJECTINFO.FindByOBJTYPEOBJID(OBJTYPEIDS.RTSASMWIN, ID).IsOBJDATANull AndAlso _
              MasterData.RTOBJECTINFO.FindByOBJTYPEOBJID(OBJTYPEIDS.RTSASMWIN, ID).OBJDATA.Length > 0
      End Select
    End Function

    ''' <summary>
    ''' script as assembly
    ''' </summary>
    ''' <param name="UIType">layout's user interface for which the assembly is required</param>
    ''' <returns>bytearray of assembly</returns>
    Public Property ASM(ByVal UIType As UserInterfaceTypes) As Byte()
      Get
        Dim result As Byte() = Nothing
        Dim MasterData As RTScripts = CType(Table.DataSet, RTScripts)
        Dim rtOI As RTOBJECTINFORow = Nothing

        ' Selects the RTSASM or RTSASMWIN row for this script; with no matching row the getter
        ' returns Nothing.
        Select Case UIType
          Case UserInterfaceTypes.ASP
            rtOI = MasterData.RTOBJECTINFO.FindByOBJTYPEOBJID(OBJTYPEIDS.RTSASM, ID)
          Case UserInterfaceTypes.Windows
            rtOI = MasterData.RTOBJECTINFO.FindByOBJTYPEOBJID(OBJTYPEIDS.RTSASMWIN, ID)
        End Select

        If Not rtOI Is Nothing Then
          result = rtOI.ASM
        End If

        Return result
      End Get
      Set(ByVal value As Byte())
        Dim MasterData As RTScripts = CType(Table.DataSet, RTScripts)
        Dim rtOI As RTOBJECTINFORow = Nothing

        Select Case UIType
          Case UserInterfaceTypes.ASP
            rtOI = MasterData.RTOBJECTINFO.FindByOBJTYPEOBJID(OBJTYPEIDS.RTSASM, ID)
          Case UserInterfaceTypes.Windows
            rtOI = MasterData.RTOBJECTINFO.FindByOBJTYPEOBJID(OBJTYPEIDS.RTSASMWIN, ID)
        End Select

        ' Nothing and a zero-length array both mean "no assembly" and clear OBJDATA; unlike
        ' Source, no change check is made and no event is raised.
        If Not value Is Nothing AndAlso value.Length > 0 Then
          If rtOI Is Nothing Then
            Select Case UIType
              Case UserInterfaceTypes.ASP
                ' Creates the info row on first write with OBJSTATUS.Inserted, as the Source
                ' setter does for source rows.
                rtOI = MasterData.RTOBJECTINFO.AddRTOBJECTINFORow(SITEID, OBJTYPEIDS.RTSASM, ID, Nothing, OBJSTATUS.Inserted)
              Case UserInterfaceTypes.Windows
                rtOI = MasterData.RTOBJECTINFO.AddRTOBJECTINFORow(SITEID, OBJTYPEIDS.RTSASMWIN, ID, Nothing, OBJSTATUS.Inserted)
            End Select
          End If
          rtOI.ASM = value
        Else

          If Not rtOI Is Nothing AndAlso Not rtOI.IsOBJDATANull Then
            rtOI.SetOBJDATANull()
          End If
        End If
      End Set
    End Property

    ''' <summary>
    ''' property-set of record
    ''' </summary>
    ''' <value>RTScripts.RTPROPERTIESRow</value>
    ''' <returns>RTScripts.RTPROPERTIESRow</returns>
    Public Property Properties() As RTPROPERTIESRow
      Get
        ' Properties is an alias for the RTPROPERTIESRow parent relation, so assigning it rewrites
        ' this row's PROPID link.
        Return RTPROPERTIESRow
      End Get
      Set(ByVal value As RTPROPERTIESRow)
        RTPROPERTIESRow = value
      End Set
    End Property

    ''' <summary>
    ''' copies script-information from parent-dataset into a new instance
    ''' in order to secure the dataset from accidantily changes
    ''' </summary>
    ''' <returns>RTScripts instance</returns>
    Public Function ScriptInfo() As RTScripts

      ' The script's site row is merged first into a fresh SiteInfo, which the new RTScripts
      ' instance is built around.
      Dim parentMD As RTScripts = Table.DataSet, stiMD As New SiteInfo
      Dim scriptMD As RTScripts
      stiMD.Merge(New SiteInfo.TBSITERow() {parentMD.TBSite.SiteRow})
      ' Constraints are switched off so that merging single rows whose related parent or child
      ' rows are absent from the copy does not fail.
      scriptMD = New RTScripts(stiMD) : scriptMD.EnforceConstraints = False
      scriptMD.Merge(New RUNTIMESCRIPTRow() {Me})

      ' Copies the property set, its value set and that set's values, each step only when the
      ' previous link exists.
      If Not Properties Is Nothing Then
        scriptMD.Merge(New RTPROPERTIESRow() {Properties})
        If Not Properties.RTVALUESETRow Is Nothing Then
          scriptMD.Merge(New RTVALUESETRow() {Properties.RTVALUESETRow})
          If Properties.RTVALUESETRow.Values(True).Count > 0 Then
            scriptMD.Merge(Properties.RTVALUESETRow.Values(True))
          End If
        End If
      End If

      ' Copies the RTOBJECTINFO rows of the listed object types that belong to this script ID; the
      ' sort argument is empty, so the original order is kept.
      scriptMD.Merge(parentMD.RTOBJECTINFO.Select(String.Format("OBJTYPE IN (8, 9, 11, 14, 15, 16, 19, 41, 42) AND OBJID = {0}", ID), String.Empty))

      ' Every item, enabled or not, contributes its own ScriptInfo copy, so the result holds the
      ' whole script tree.
      Dim rtsiRows As RUNTIMESCRIPTITEMRow() = ScriptItems(True, True)
      For Each rtsiRow As RTScripts.RUNTIMESCRIPTITEMRow In rtsiRows
        scriptMD.Merge(rtsiRow.ScriptInfo)
      Next

      Return scriptMD

    End Function

    ''' <summary>
    ''' property looks yieldsback whether this script is the active script or sets this script as active script
    ''' </summary>
    ''' <value>boolean</value>
    ''' <returns>boolean</returns>
    ''' <remarks>
    ''' while setting this script as active all other scripts of the scriptgroup became inactive
    ''' by setting any other script of this scriptgroup active this script willed be inactive
    ''' </remarks>
    Public Property IsActive() As Boolean
      Get
        ' Compares by reference with the group's active script; both getter and setter require
        ' ScriptGroup to be set.
        Return ScriptGroup.ActiveScript Is Me
      End Get
      Set(ByVal value As Boolean)
        If value Then
          ScriptGroup.ActiveScript = Me
        ElseIf ScriptGroup.ActiveScript Is Me Then
          ScriptGroup.ActiveScript = Nothing
        End If
      End Set
    End Property

    Public Property ScriptGroup() As RTScripts.RUNTIMESCRIPTGROUPRow
      Get
        ' ScriptGroup is an alias for the RUNTIMESCRIPTGROUPRow parent relation.
        Return RUNTIMESCRIPTGROUPRow
      End Get
      Set(ByVal value As RTScripts.RUNTIMESCRIPTGROUPRow)
        RUNTIMESCRIPTGROUPRow = value
      End Set
    End Property

    ''' <summary>
    ''' Looks up an item by its SEQ value, not by array position; disabled items are included.
    ''' Returns Nothing when no item carries that SEQ.
    ''' </summary>
    Public Function ScriptItem(ByVal Sequence As Integer) As RTScripts.RUNTIMESCRIPTITEMRow
      Dim rtsiRows As RTScripts.RUNTIMESCRIPTITEMRow() = ScriptItems(True, True)

      If rtsiRows.Length > 0 Then
        ' Starts at Sequence - 1, clamped to the array, which is the position the item holds when
        ' SEQ values run 1, 2, 3 without gaps.
        Dim i As Integer = Math.Min(Math.Max(Sequence - 1, 0), rtsiRows.GetUpperBound(0))

        ' The two walks assume ascending SEQ order. With SEQ 1, 2, 5, 6 and Sequence 5: i starts
        ' at 3 (SEQ 6), the upward walk does nothing, the downward walk stops at i = 2 (SEQ 5) and
        ' that row is returned; for Sequence 3 it stops at SEQ 2 and Nothing is returned.
        While i < rtsiRows.GetUpperBound(0) AndAlso rtsiRows(i).SEQ < Sequence
          i += 1
        End While

        While i > 0 AndAlso rtsiRows(i).SEQ > Sequence
          i -= 1
        End While

        If rtsiRows(i).SEQ = Sequence Then
          Return rtsiRows(i)
        End If
      End If

      Return Nothing
    End Function

    Public Function ScriptNoOpItems(Optional ByVal IncludeDisabled As Boolean = False, Optional ByVal Sorted As Boolean = True) As RUNTIMESCRIPTITEMRow()
      Dim rtsiRow As RUNTIMESCRIPTITEMRow
      Dim rtsiRows As New ArrayList
      Dim rtsiList As RUNTIMESCRIPTITEMRow() = ScriptItems(IncludeDisabled, Sorted)

      For Each rtsiRow In rtsiList
        ' Keeps only NoOp items, in the order ScriptItems delivered them.
        If rtsiRow.Type = RTScriptItemTypes.NoOp Then
          rtsiRows.Add(rtsiRow)
        End If
      Next

      Return DirectCast(rtsiRows.ToArray(GetType(RUNTIMESCRIPTITEMRow)), RUNTIMESCRIPTITEMRow())
    End Function
    Public Function ScriptDataItems(Optional ByVal LayoutID As Decimal = -1, Optional ByVal IncludeDisabled As Boolean = False, Optional ByVal Sorted As Boolean = True) As RUNTIMESCRIPTITEMRow()
      Dim rtsiRow As RUNTIMESCRIPTITEMRow
      Dim rtsiRows As New ArrayList
      Dim rtsiList As RUNTIMESCRIPTITEMRow() = ScriptItems(IncludeDisabled, Sorted)

      For Each rtsiRow In rtsiList
        If rtsiRow.Type = RTScriptItemTypes.Data Then
          ' A LayoutID of -1 keeps data items of every layout; any other value keeps only items
          ' whose layout has that ID.
          If LayoutID = -1 OrElse rtsiRow.Layout.ID = LayoutID Then
            rtsiRows.Add(rtsiRow)
          End If
        End If
      Next

      Return DirectCast(rtsiRows.ToArray(GetType(RUNTIMESCRIPTITEMRow)), RUNTIMESCRIPTITEMRow())
    End Function

    ''' <summary>
    ''' All item queries of this row are built on this method. The enabled filter and sorting are
    ''' optional; the defaults give enabled items only, sorted.
    ''' </summary>
    Public Function ScriptItems(Optional ByVal IncludeDisabled As Boolean = False, Optional ByVal Sorted As Boolean = True) As RUNTIMESCRIPTITEMRow()
      Dim rtsiRow As RUNTIMESCRIPTITEMRow
      Dim itemRows As RUNTIMESCRIPTITEMRow()
      Dim rtsiRows As New ArrayList

      ' A deleted or detached script returns an empty array instead of querying the item table
      ' with its ID.
      If RowState = DataRowState.Deleted OrElse RowState = DataRowState.Detached Then
        Return New RUNTIMESCRIPTITEMRow() {}
      End If

      If IncludeDisabled Then
        ' CurrentRows leaves out deleted item rows, so callers never see items already removed
        ' from the table.
        itemRows = DirectCast(Table.DataSet.Tables("RUNTIMESCRIPTITEM").Select(String.Format("SCRIPTID = {0}", ID.ToString), Nothing, DataViewRowState.CurrentRows), RUNTIMESCRIPTITEMRow())
      Else
        For Each rtsiRow In _
            Table.DataSet.Tables("RUNTIMESCRIPTITEM").Select(String.Format("SCRIPTID = {0}", ID.ToString), _
                                                              Nothing, DataViewRowState.CurrentRows)
          ' Disabled items are dropped here; the ArrayList is then turned back into a typed array.
          If rtsiRow.Enabled Then
            rtsiRows.Add(rtsiRow)
          End If
        Next

        itemRows = DirectCast(rtsiRows.ToArray(GetType(RUNTIMESCRIPTITEMRow)), RUNTIMESCRIPTITEMRow())
      End If

      If Sorted Then
        ' Sorts with the item rows' own comparison; ScriptItem, LastSequence and AddScriptItem
        ' rely on this order.
        Array.Sort(itemRows)
      End If

      Return itemRows

    End Function

    ''' <summary>
    ''' Returns the ops of all items, enabled or not, whose ScriptItemFrom is the given row, matched
    ''' by reference; the result follows item order and then each item's op order.
    ''' </summary>
    Public Function OpsFromItem(ByVal Item As RUNTIMESCRIPTITEMRow) As RUNTIMESCRIPTOPRow()
      Dim MasterData As RTScripts = Table.DataSet
      Dim rtsiRows As New ArrayList
      For Each rtsiRow As RUNTIMESCRIPTITEMRow In ScriptItems(True, False)
        For Each rtsoRow As RUNTIMESCRIPTOPRow In rtsiRow.MapOps(True)
          If rtsoRow.ScriptItemFrom Is Item Then
            rtsiRows.Add(rtsoRow)
          End If
        Next
      Next

      Return DirectCast(rtsiRows.ToArray(GetType(RUNTIMESCRIPTOPRow)), RUNTIMESCRIPTOPRow())

    End Function

    ''' <summary>
    ''' The SEQ of the last item in sorted order, disabled items included, or 0 when the script has
    ''' no items, so a first appended item gets SEQ 1.
    ''' </summary>
    Public Function LastSequence() As Integer
      Dim rtsiRows As RTScripts.RUNTIMESCRIPTITEMRow() = ScriptItems(True, True)

      If rtsiRows.Length > 0 Then
        Return rtsiRows(rtsiRows.GetUpperBound(0)).SEQ
      End If

      Return 0
    End Function

    ''' <summary>
    ''' provides a specific scriptalias value whether it exists
    ''' otherwise yieldsback its name
    ''' </summary>
    ''' <returns>script alias or script name</returns>
    Public Function AliasName() As String

      ' A null or blank alias falls back to NAME. A set alias is returned untrimmed with each
      ' backslash replaced, so "a\b" becomes "a_b".
      If Is_ALIASNull OrElse _ALIAS.Trim = String.Empty Then
        Return NAME
      Else
        Return _ALIAS.Replace("\", "_")
      End If
    End Function

    Public Function HasToolTip() As Boolean
      Return Not String.IsNullOrEmpty(ToolTip)
    End Function

    Public Property ToolTip() As String
      Get
        ' No property set means no tooltip; the getter never creates one.
        If Not Properties Is Nothing Then
          Dim rtValue As RTValueRow = Properties.Value(PROPERTY_INDEX, TOOLTIP_ORDER)
          If Not rtValue Is Nothing Then
            Return rtValue.TextObject
          End If
        End If

        Return Nothing
      End Get
      Set(ByVal value As String)
        ' Setting the tooltip creates the property set on demand, even when the value is empty.
        If Properties Is Nothing Then MakeProperties()

        Dim rtValue As RTScripts.RTValueRow = Properties.Value(PROPERTY_INDEX, TOOLTIP_ORDER)

        ' An empty tooltip deletes its value row instead of storing an empty string, so HasToolTip
        ' then returns False.
        If String.IsNullOrEmpty(value) Then
          If Not rtValue Is Nothing Then
            rtValue.Delete()
          End If
        Else
          If rtValue Is Nothing Then
            ' The value row is added with empty text and then filled by the next line, so the new
            ' and the existing case share one assignment.
            rtValue = Properties.AddTextValue(PROPERTY_INDEX, TOOLTIP_ORDER, String.Empty, False)
          End If
          rtValue.TextObject = value
        End If
      End Set
    End Property
    Public Property Hidden() As Boolean
      Get
        If Not Properties Is Nothing Then
          Dim rtValue As RTValueRow = Properties.Value(PROPERTY_INDEX, HIDDEN_ORDER)
          ' Only a value stored as vtBoolean counts; a missing row or a value of another type
          ' reads as False.
          If Not rtValue Is Nothing AndAlso rtValue.NumType = ValueTypes.vtBoolean Then
            Return CType(rtValue.NumberObject, Boolean)
          End If
        End If
        Return False
      End Get
      Set(ByVal value As Boolean)
        If Properties Is Nothing Then MakeProperties()
        Dim rtValue As RTScripts.RTValueRow = Properties.Value(PROPERTY_INDEX, HIDDEN_ORDER)
        If rtValue Is Nothing Then
          ' The first write adds the boolean value; later writes overwrite NumberObject without
          ' checking its type.
          Properties.AddValue(PROPERTY_INDEX, HIDDEN_ORDER, value, Nothing)
        Else
          rtValue.NumberObject = value
        End If
      End Set
    End Property

    ''' <summary>
    ''' Attaches the item to this script and fixes its SEQ before it is added to the item table.
    ''' </summary>
    Public Function AddScriptItem(ByVal ScriptItem As RTScripts.RUNTIMESCRIPTITEMRow) As RTScripts.RUNTIMESCRIPTITEMRow
      Dim MasterData As RTScripts = Table.DataSet

      ScriptItem.SITEID = SITEID
      ScriptItem.Script = Me
      ' An item whose ID is still DBNull gets 0, so the ID column has a value when the row is
      ' added to the table.
      If ScriptItem.IsNull(MasterData.RUNTIMESCRIPTITEM.IDColumn.ColumnName) Then
        ScriptItem.ID = 0
      End If

      ' -1 means append after the current last item, so with items 1, 2, 3 the new item gets SEQ
      ' 4.
      If ScriptItem.SEQ = -1 Then
        ScriptItem.SEQ = LastSequence() + 1

      ElseIf ScriptItem.SEQ <= LastSequence() Then
        For Each rtRow As RTScripts.RUNTIMESCRIPTITEMRow In ScriptItems(True, True)
          If rtRow IsNot ScriptItem AndAlso rtRow.SEQ >= ScriptItem.SEQ Then
            rtRow.SEQ += 1
          End If
        Next

      Else
        ' A SEQ beyond the last item is pulled down to the last item plus one, so appending never
        ' leaves gaps: with items 1 to 3, SEQ 9 becomes 4.
        ScriptItem.SEQ = LastSequence() + 1
      End If

      ' Only a detached row is added to the table; a row already in the table is just renumbered
      ' and relinked.
      If ScriptItem.RowState = DataRowState.Detached Then
        MasterData.RUNTIMESCRIPTITEM.AddRUNTIMESCRIPTITEMRow(ScriptItem)
      End If

      Return ScriptItem

    End Function

    Public Function AddScriptItem(ByVal Type As RTScriptItemTypes, Optional ByVal Sequence As Integer = -1) As RUNTIMESCRIPTITEMRow
      ' The new row comes from the item table but is not added yet; the other overload adds it
      ' after setting SITEID, Script and SEQ.
      Dim rtsiRow As RUNTIMESCRIPTITEMRow = CType(Table.DataSet, RTScripts).RUNTIMESCRIPTITEM.NewRUNTIMESCRIPTITEMRow

      rtsiRow.Type = Type
      rtsiRow.SEQ = Sequence
      Return AddScriptItem(rtsiRow)

    End Function

    ''' <summary>
    ''' Fills recCascades with one entry per record, keyed by the record ID as a string, holding a
    ''' Hashtable from each field ID string to the Decimal array of field IDs it cascades to. A
    ''' record met again in a nested list overwrites its earlier entry.
    ''' </summary>
    Private Sub GetRecCascades(ByVal recCascades As Hashtable, ByVal rList As Layout.RECORDLISTRow)

      Dim fieldcascades As Hashtable, fieldRow As Layout.FIELDRow
      Dim fldcascades As ArrayList, fldRow As Layout.FIELDRow, subrList As Layout.RECORDLISTRow

      If Not rList Is Nothing Then

        If Not rList.RECORDRow Is Nothing Then

          fieldcascades = New Hashtable

          ' Fields are visited in layout order; every field gets an entry, with an empty array
          ' when it cascades to nothing.
          For Each fieldRow In rList.Record.Fields(Layout.FIELDRow.FIELDSorts.ByLayout)
            fldcascades = New ArrayList

            For Each fldRow In fieldRow.CascadesToFields
              fldcascades.Add(fldRow.ID)
            Next

            fieldcascades(fieldRow.ID.ToString) = fldcascades.ToArray(GetType(Decimal))
          Next

          recCascades(rList.Record.ID.ToString) = fieldcascades

        End If

        ' Recurses depth first into the child record lists, so nested records land in the same
        ' table as their parents.
        If rList.HasChildren Then
          For Each subrList In rList.SubSet.RecordList(True)
            GetRecCascades(recCascades, subrList)
          Next
        End If

      End If

    End Sub

    ''' <summary>
    ''' Builds the same nested structure as GetRecCascades, but from each field's RelatesToFields
    ''' instead of its cascade targets.
    ''' </summary>
    Private Sub GetRecRelated(ByVal recRelated As Hashtable, ByVal rList As Layout.RECORDLISTRow)

      Dim fieldrelated As Hashtable, fieldRow As Layout.FIELDRow
      Dim fldrelated As ArrayList, fldRow As Layout.FIELDRow, subrList As Layout.RECORDLISTRow

      If Not rList Is Nothing Then

        If Not rList.RECORDRow Is Nothing Then

          fieldrelated = New Hashtable

          For Each fieldRow In rList.Record.Fields(Layout.FIELDRow.FIELDSorts.ByLayout)
            fldrelated = New ArrayList

            For Each fldRow In fieldRow.RelatesToFields
              fldrelated.Add(fldRow.ID)
            Next

            fieldrelated(fieldRow.ID.ToString) = fldrelated.ToArray(GetType(Decimal))
          Next

          recRelated(rList.Record.ID.ToString) = fieldrelated

        End If

        ' Recurses into child record lists exactly as GetRecCascades does, sharing one recRelated
        ' table across all levels.
        If rList.HasChildren Then
          For Each subrList In rList.SubSet.RecordList(True)
            GetRecRelated(recRelated, subrList)
          Next
        End If

      End If

    End Sub

  End Class 'RUNTIMESCRIPTRow

End Class
