Imports System.Data.SqlTypes
Imports System.Data.SqlClient

Imports System.Security
Imports System.Security.Principal
Imports System.Security.Permissions
Imports System.Security.Cryptography
Imports System.Text
Imports TB.ComplexDataSet
Imports crpt = SolvoLor.EncryptDecrypt
Imports Newtonsoft.Json

Partial Public Class Layout
  Inherits Global.System.Data.DataSet
    
    Partial Public Class RECORDSETRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Skips deleted, detached and Placeholder entries. The sorted order follows CompareTo, so
        ''' record type outranks sequence.
        ''' </summary>
        Public Function RecordListExternal(Optional ByVal Sorted As Boolean = True) As RECORDLISTRow()
            Dim recs() As RECORDLISTRow = Me.GetRECORDLISTRowsByFK_RL_IDIRECORDSET
            Dim rets() As RECORDLISTRow = (From recs1 As RECORDLISTRow In recs _
                                           Where recs1.RowState <> DataRowState.Deleted AndAlso _
                                                 recs1.RowState <> DataRowState.Detached AndAlso _
                                                 recs1.Record.RecordType <> RecTypes.Placeholder).ToArray
            If Sorted Then
                Array.Sort(rets)
            End If

            Return rets
        End Function

      Public Function IsEmpty() As Boolean
        ' A count does not depend on order, so the unsorted list is used.
        Return RecordList(False).Count = 0
      End Function

      ''' <summary>
      ''' Renumbers entries 0..n-1 in RecordList order, e.g. 3, 7, 9 become 0, 1, 2. Constraints and
      ''' the column's ReadOnly flag are lifted so intermediate values may collide. The caller's
      ''' EnforceConstraints setting is restored, while ReadOnly always ends True.
      ''' </summary>
      Public Sub Resequence()

        Dim dsLayout As Layout = CType(Me.Table.DataSet, Layout)
        Dim seq As Integer = 0
        Dim enfc As Boolean = dsLayout.EnforceConstraints
        dsLayout.EnforceConstraints = False
        dsLayout.RECORDLIST.SEQUENCEColumn.ReadOnly = False

        For Each rl As RECORDLISTRow In Me.RecordList
          If rl.SEQUENCE <> seq Then
            rl.SEQUENCE = seq
          End If
          seq += 1
        Next

        dsLayout.RECORDLIST.SEQUENCEColumn.ReadOnly = True
        dsLayout.EnforceConstraints = enfc

      End Sub

      ''' <summary>
      ''' Scans the raw child rows rather than RecordList. With SearchDeep the first match in
      ''' depth-first order wins. Returns Nothing when there is no match.
      ''' </summary>
      Public Overloads Function FindRecordList(ByVal Record As RECORDRow, Optional ByVal SearchDeep As Boolean = False) As RECORDLISTRow
        For Each rl As RECORDLISTRow In Me.GetRECORDLISTRowsByFK_RL_IDIRECORDSET
          If rl.Record Is Record Then
            Return rl
          ElseIf SearchDeep Then
            Dim rlret As RECORDLISTRow = Nothing
            If rl.HasChildren Then
              rlret = rl.SubSet.FindRecordList(Record, True)
              If rlret IsNot Nothing Then
                Return rlret
              End If
            End If
          End If
        Next

        Return Nothing
      End Function

      Public Overloads Function FindRecordList(ByVal SubSet As RECORDSETRow) As RECORDLISTRow
        For Each rl As RECORDLISTRow In Me.GetRECORDLISTRowsByFK_RL_IDIRECORDSET
          If rl.HasChildren AndAlso rl.SubSet Is SubSet Then
            Return rl
          End If
        Next

        Return Nothing
      End Function

      ''' <summary>
      ''' Returns the first entry with that number. Returns Nothing when the number is absent, which
      ''' is what PreviousSibling and NextSibling return at either end or at a gap in the numbering.
      ''' </summary>
      Public Overloads Function FindRecordList(ByVal Sequence As Integer) As RECORDLISTRow
        For Each rl As RECORDLISTRow In Me.GetRECORDLISTRowsByFK_RL_IDIRECORDSET
          If rl.SEQUENCE = Sequence Then
            Return rl
          End If
        Next

        Return Nothing
      End Function

      ''' <summary>
      ''' Entries without a record row are skipped.
      ''' </summary>
      Public Function RecordsByType(ByVal RecType As TBGlobals.RecTypes) As RECORDRow()
        Dim rets As New ArrayList
        For Each rec As RECORDRow In From recl In Me.RecordList Select recl.RECORDRow
          If rec IsNot Nothing AndAlso rec.RecordType = RecType Then
            rets.Add(rec)
          End If
        Next
        Return rets.ToArray(GetType(RECORDRow))
      End Function

      ''' <summary>
      ''' Recursive search for the first field with the specified name.
      ''' </summary>
      ''' <param name="Name">Name of the field to find.</param>
      ''' <returns>A reference to the first field with the specified name.</returns>
      Public Function FirstField(ByVal Name As String) As FIELDRow
        Dim ret As FIELDRow = Nothing
        Dim field As FIELDRow
        Dim rl As RECORDLISTRow

        ' The entry's own record is checked before its subset. The first hit in depth-first order
        ' ends the search.
        For Each rl In RecordList()
          field = rl.Record.Field(Name)

          If field IsNot Nothing Then
            ret = field
            Exit For
          ElseIf rl.HasChildren Then
            ret = rl.SubSet.FirstField(Name)
          End If

          If ret IsNot Nothing Then
            Exit For
          End If
        Next

        Return ret
      End Function

      ''' <summary>
      ''' Recursive search for the first record of the specified type
      ''' </summary>
      ''' <param name="RecType">Type of record to find.</param>
      ''' <param name="SearchChildren">If set true, then recursive search for the first record of the specified type.</param>
      ''' <returns>Reference to the first record of the specified type.</returns>
      Public Function FirstRecord(ByVal RecType As TBGlobals.RecTypes, Optional ByVal SearchChildren As Boolean = False) As RECORDRow
        Dim ret As RECORDRow = Nothing
        Dim rl As RECORDLISTRow

        For Each rl In RecordList()
          ' An entry's own record is checked before its subset, so a matching parent wins over its
          ' children.
          If rl.Record.RecordType = RecType Then
            ret = rl.Record
          End If

          If ret IsNot Nothing Then
            Exit For
          ElseIf SearchChildren AndAlso rl.HasChildren Then
            ret = rl.SubSet.FirstRecord(RecType, True)
          End If

          If ret IsNot Nothing Then
            Exit For
          End If
        Next

        Return ret
      End Function

      ''' <summary>
      ''' Scans from the last entry backwards. Returns Nothing when no entry matches.
      ''' </summary>
      Public Function LastRecord(ByVal RecType As TBGlobals.RecTypes, Optional ByVal SearchChildren As Boolean = False) As RECORDRow
        Dim ret As RECORDRow = Nothing
        Dim i As Integer
        Dim rl As RECORDLISTRow
        Dim rls() As RECORDLISTRow = RecordList()

        If rls.Length > 0 Then
          With rls
            For i = .GetUpperBound(0) To .GetLowerBound(0) Step -1
              rl = .GetValue(i)

              ' Children are searched before the entry's own record, so a matching record under
              ' the last entry wins over that entry itself.
              If SearchChildren AndAlso rl.HasChildren Then
                ret = rl.SubSet.LastRecord(RecType, SearchChildren)
              End If

              If ret IsNot Nothing Then
                Exit For
              End If

              If rl.Record.RecordType = RecType Then
                ret = rl.Record
              End If

              If ret IsNot Nothing Then
                Exit For
              End If
            Next
          End With
        End If

        Return ret
      End Function

      ''' <summary>
      ''' Builds a standalone Layout holding this set, its entries, their records and subsets, plus
      ''' a copy of the site row.
      ''' </summary>
      Public Function LayoutInfo() As Layout
        Dim biglay As Layout = CType(Me.Table.DataSet, Layout)
        Dim siteData As New SiteInfo

        siteData.Merge(New SiteInfo.TBSITERow() {biglay.TBSite.SiteRow()})

        Dim lay As New Layout(siteData)

        ' Constraints stay off so that rows whose parent rows are not copied, such as this set's
        ' parent set, can still be merged.
        lay.EnforceConstraints = False
        lay.Merge(New RECORDSETRow() {Me})

        For Each rl As RECORDLISTRow In RecordList()
          Dim rec As Layout = rl.LayoutInfo

          lay.Merge(rec)
        Next

        Return lay
      End Function

      ''' <summary>
      ''' A root set is level 0, and a set under one of its entries is level 1.
      ''' </summary>
      Public Function Level() As Integer
        Dim lvl As Integer = 0

        Dim pset As RECORDSETRow = Me.ParentSet

        Do Until pset Is Nothing
          lvl += 1
          pset = pset.ParentSet
        Loop

        Return lvl
      End Function
      Public Function AddRecordListLike(ByVal RecList As RECORDLISTRow, _
                             ByVal toLayoutID As Decimal, ByVal fromLayoutID As Decimal, _
                             ByVal cascades As Hashtable, ByVal related As Hashtable, _
                             ByVal dsCodeLib As CodeLib, _
                             Optional ByVal Sequence As Integer = -1, _
                             Optional ByVal CopyOf As Boolean = False) As RECORDLISTRow

        Dim biglay As Layout = CType(Me.Table.DataSet, Layout)
        Dim rec As RECORDRow = Me.AddRecordLike(RecList.Record, toLayoutID, fromLayoutID, cascades, related, dsCodeLib, Sequence, CopyOf)
        ' Expects the new record to have at least one list row, and uses the first one.
        Dim newRecList As RECORDLISTRow = rec.GetRECORDLISTRows()(0)
        Dim subset As RECORDSETRow
        Dim rFLDs As FIELDRow()
        Dim nFLDs As FIELDRow()

        If RecList.HasChildren Then

          subset = newRecList.AddSubset(String.Format(My.Resources.RecordListName, rec.NAME))

          For Each rl As RECORDLISTRow In RecList.SubSet.RecordList
            ' Passing each child's SEQUENCE keeps the copied subset in the source order.
            Call subset.AddRecordListLike(rl, toLayoutID, fromLayoutID, cascades, related, dsCodeLib, rl.SEQUENCE, CopyOf)
          Next
        End If

        rFLDs = RecList.Record.Fields(FIELDRow.FIELDSorts.ByLayout)
        nFLDs = rec.Fields(FIELDRow.FIELDSorts.ByLayout)

        ' Fields are paired by index after both lists are sorted ByLayout, so the copy must have
        ' the same field count and order as the source. cascades and related are keyed by the
        ' source field ID as a string. Either table may be Nothing to skip that step.
        For x As Integer = 0 To rFLDs.Length - 1
          If cascades IsNot Nothing Then
            Call TBGlobals.AddCascadeToFieldsLike(nFLDs(x).SITEID, _
                                                   DirectCast(cascades(rFLDs(x).ID.ToString), Decimal()), _
                                                   toLayoutID, _
                                                   nFLDs(x), _
                                                   rFLDs(x).SITEID, _
                                                   fromLayoutID, _
                                                   rFLDs(x).RECORDID)
          End If
          If related IsNot Nothing Then

            Call TBGlobals.AddRelatedFieldsLike(nFLDs(x).SITEID, _
                                                DirectCast(related(rFLDs(x).ID.ToString), Decimal()), _
                                                nFLDs(x), _
                                                rFLDs(x).SITEID, _
                                                rFLDs(x).RECORDID)

          End If
        Next
        Return newRecList

      End Function
      ''' <summary>
      ''' Picks the insertion slot by record type. A Detail takes the first Trailer's number, so it
      ''' lands before it. A Trailer goes after the last entry. When nothing matches, the slot is
      ''' one past the last entry (0..3 gives 4), or 0 for an empty set. The last array element is
      ''' taken as holding the highest number.
      ''' </summary>
      Friend Function FindSequence(ByVal Record As RECORDRow) As Integer
        Dim recs() As RECORDLISTRow = Me.RecordList
        Dim seq As Integer = -1

        Select Case Record.RecordType
          Case TBGlobals.RecTypes.Detail
            For Each rl As RECORDLISTRow In recs
              If rl.Record.RecordType = TBGlobals.RecTypes.Trailer Then
                seq = rl.SEQUENCE
                Exit For
              End If
            Next
          Case TBGlobals.RecTypes.Header, TBGlobals.RecTypes.Placeholder
            For Each rl As RECORDLISTRow In recs
              If rl.Record.RecordType Then
                seq = rl.SEQUENCE
                Exit For
              End If
            Next
          Case TBGlobals.RecTypes.Trailer
            If recs.Length > 0 Then
              seq = recs(recs.GetUpperBound(0)).SEQUENCE + 1
            End If
        End Select

        If seq = -1 Then
          If recs.Length > 0 Then
            seq = recs(recs.GetUpperBound(0)).SEQUENCE + 1
          Else
            seq = 0
          End If
        End If

        Return seq
      End Function

      Public Function AddRecord(ByVal Record As RECORDRow, Optional ByVal Sequence As Integer = -1) As RECORDRow
        Dim dsLayout As Layout = CType(Me.Table.DataSet, Layout)
        Dim recs() As RECORDLISTRow = Me.RecordList
        Dim seq As Integer

        'Add the record to the RECORD tbl if it isn't already there
        If Record.RowState = DataRowState.Detached Then
          dsLayout.RECORD.AddRECORDRow(Record)
        End If

        seq = Me.FindSequence(Record)

        ' Sequence can only be lowered. Both -1 and anything past the type's slot become that
        ' slot. With a Trailer at 5, a Detail asked for 9 lands at 5, ahead of the Trailer.
        If Sequence = -1 OrElse Sequence > seq Then
          Sequence = seq
        End If

        'If the layout is configured to raise events then we need to turn off the 
        'RECORDLISTRowChange event otherwise it will run over every record in the record set with every record inserted
        'and cause a performance hit.
        If dsLayout.TBSite.RaiseEvents Then
          RemoveHandler dsLayout.RECORDLIST.RECORDLISTRowChanged, AddressOf dsLayout.RecList_RECORDLISTRowChanged
        End If

        If recs.Length > 0 Then
          Dim x As Integer
          dsLayout.RECORDLIST.SEQUENCEColumn.ReadOnly = False

          With recs
            ' Walking down from the highest entry moves each row into a number already vacated, so
            ' no two rows share a sequence midway. The walk stops at the first row below Sequence,
            ' so it only reaches every later row when recs is in ascending SEQUENCE order.
            For x = .GetUpperBound(0) To .GetLowerBound(0) Step -1
              If DirectCast(.GetValue(x), Layout.RECORDLISTRow).SEQUENCE >= Sequence Then
                DirectCast(.GetValue(x), Layout.RECORDLISTRow).SEQUENCE += 1
              Else
                Exit For
              End If
            Next
          End With

          dsLayout.RECORDLIST.SEQUENCEColumn.ReadOnly = True
        End If

        If dsLayout.TBSite.RaiseEvents Then
          AddHandler dsLayout.RECORDLIST.RECORDLISTRowChanged, AddressOf dsLayout.RecList_RECORDLISTRowChanged
        End If

        dsLayout.RECORDLIST.AddRecord(Me.SITEID, Me, Record, Sequence)

        Return Record
      End Function

      Public Function AddRecord(ByVal Name As String, ByVal [Alias] As String, ByVal RecType As TBGlobals.RecTypes, Optional ByVal Properties As Layout.PROPERTIESRow = Nothing, Optional ByVal Sequence As Integer = -1) As Layout.RECORDRow
        Dim dsLayout As Layout = CType(Me.Table.DataSet, Layout)
        Dim rec As RECORDRow = dsLayout.RECORD.NewRECORDRow

        rec.SITEID = Me.SITEID
        rec.ID = 0
        rec.NAME = Name
        rec._ALIAS = [Alias]
        rec.RecordType = RecType
        rec.Properties = Properties
        Return Me.AddRecord(rec, Sequence)
      End Function

      Public Sub RemoveRecordList(ByVal RecList As RECORDLISTRow)
        ' The subset goes first, because once RecList is deleted its current values, SUBSETID
        ' included, can no longer be read.
        If RecList.HasChildren Then
          RecList.RemoveSubset()
        End If
        RecList.Delete()
      End Sub
      Public Sub RemoveRecord(ByVal Record As RECORDRow)
        ' Only this set's direct entries are searched, so the record must be one of them.
        Dim recl As RECORDLISTRow = FindRecordList(Record)

        Call RemoveRecordList(recl)

      End Sub

    End Class

    Partial Public Class RECORDLISTRow
        Inherits Global.System.Data.DataRow
        Implements IComparable

      Private tableRECORDLIST As RECORDLISTDataTable

      <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
       Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
      Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
        MyBase.New(rb)
        Me.tableRECORDLIST = CType(Me.Table, RECORDLISTDataTable)
      End Sub

      <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
       Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
      Public Property SITEID() As Integer
        Get
          Return CType(Me(Me.tableRECORDLIST.SITEIDColumn), Integer)
        End Get
        Set(ByVal value As Integer)
          Me(Me.tableRECORDLIST.SITEIDColumn) = value
        End Set
      End Property

      <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
       Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
      Public Property ID() As Decimal
        Get
          Return CType(Me(Me.tableRECORDLIST.IDColumn), Decimal)
        End Get
        Set(ByVal value As Decimal)
          Me(Me.tableRECORDLIST.IDColumn) = value
        End Set
      End Property

      <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
       Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
      Public Property RECSETID() As Decimal
        Get
          Return CType(Me(Me.tableRECORDLIST.RECSETIDColumn), Decimal)
        End Get
        Set(ByVal value As Decimal)
          Me(Me.tableRECORDLIST.RECSETIDColumn) = value
        End Set
      End Property

      <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
       Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
      Public Property SEQUENCE() As Integer
        Get
          Return CType(Me(Me.tableRECORDLIST.SEQUENCEColumn), Integer)
        End Get
        Set(ByVal value As Integer)
          Me(Me.tableRECORDLIST.SEQUENCEColumn) = value
        End Set
      End Property

      <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
       Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
      Public Property RECORDID() As Decimal
        Get
          Return CType(Me(Me.tableRECORDLIST.RECORDIDColumn), Decimal)
        End Get
        Set(ByVal value As Decimal)
          Me(Me.tableRECORDLIST.RECORDIDColumn) = value
        End Set
      End Property

      <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
       Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
      Public Property SUBSETID() As Decimal
        Get
          Try
            Return CType(Me(Me.tableRECORDLIST.SUBSETIDColumn), Decimal)
          Catch e As Global.System.InvalidCastException
            Throw New Global.System.Data.StrongTypingException("The value for column SUBSETID in table RECORDLIST is DBNull.", e)
          End Try
        End Get
        Set(ByVal value As Decimal)
          Me(Me.tableRECORDLIST.SUBSETIDColumn) = value
        End Set
      End Property

      <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
       Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
      Public Property RECORDRow() As RECORDRow
        Get
          Return CType(Me.GetParentRow(Me.Table.ParentRelations("FK_RL_IDIRECORD")), RECORDRow)
        End Get
        Set(ByVal value As RECORDRow)
          Me.SetParentRow(value, Me.Table.ParentRelations("FK_RL_IDIRECORD"))
        End Set
      End Property

      <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
       Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
      Public Property RECORDSETRowByFK_RL_IDISUBSET() As RECORDSETRow
        Get
          Return CType(Me.GetParentRow(Me.Table.ParentRelations("FK_RL_IDISUBSET")), RECORDSETRow)
        End Get
        Set(ByVal value As RECORDSETRow)
          Me.SetParentRow(value, Me.Table.ParentRelations("FK_RL_IDISUBSET"))
        End Set
      End Property

      <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
       Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
      Public Property RECORDSETRowByFK_RL_IDIRECORDSET() As RECORDSETRow
        Get
          Return CType(Me.GetParentRow(Me.Table.ParentRelations("FK_RL_IDIRECORDSET")), RECORDSETRow)
        End Get
        Set(ByVal value As RECORDSETRow)
          Me.SetParentRow(value, Me.Table.ParentRelations("FK_RL_IDIRECORDSET"))
        End Set
      End Property

      <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
       Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
      Public Function IsSUBSETIDNull() As Boolean
        Return Me.IsNull(Me.tableRECORDLIST.SUBSETIDColumn)
      End Function

      <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
       Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")> _
      Public Sub SetSUBSETIDNull()
        Me(Me.tableRECORDLIST.SUBSETIDColumn) = Global.System.Convert.DBNull
      End Sub

    Friend Sub ResetSchema()
      Me.RecordSet.ResetSchema()
    End Sub

      Friend Sub ResequenceFields(ByRef Modified As Boolean)
        Me.Record.ResequenceFields(Modified)

        If Me.HasChildren Then
          Me.SubSet.ResequenceFields(Modified)
        End If
      End Sub

      ''' <summary>
      ''' Walks up to the root set, which supplies the data layouts. An entry outside any set gets
      ''' an empty array.
      ''' </summary>
      Public Function DataLayouts() As DATALAYOUTRow()
        Dim [set] As RECORDSETRow = Me.RecordSet

        If [set] IsNot Nothing Then
          Do While [set].ParentSet IsNot Nothing
            [set] = [set].ParentSet
          Loop

          Return [set].DataLayouts
        Else
          Return New DATALAYOUTRow() {}
        End If
      End Function

      Public Shadows Property RecordSet() As RECORDSETRow
        Get
          Return Me.RECORDSETRowByFK_RL_IDIRECORDSET
        End Get
        Set(ByVal value As RECORDSETRow)
          Me.RECORDSETRowByFK_RL_IDIRECORDSET = value
        End Set
      End Property

      Public Shadows Property Record() As RECORDRow
        Get
          Return Me.RECORDRow
        End Get
        Set(ByVal value As RECORDRow)
          Me.RECORDRow = value
        End Set
      End Property

      Public Property SubSet() As RECORDSETRow
        Get
          Return Me.RECORDSETRowByFK_RL_IDISUBSET
        End Get
        Set(ByVal value As RECORDSETRow)
          ' Nothing clears SUBSETID to DBNull, which HasChildren then reads as no subset.
          If value IsNot Nothing Then
            Me.RECORDSETRowByFK_RL_IDISUBSET = value
          Else
            Me.SetSUBSETIDNull()
          End If
        End Set
      End Property

      Public Function ParentRecList() As RECORDLISTRow
        If RecordSet.ParentSet IsNot Nothing Then
          Return RecordSet.ParentSet.FindRecordList(Me.RecordSet)
        Else
          Return Nothing
        End If
      End Function

      Public Function ParentRec() As RECORDRow
        If RecordSet.ParentSet IsNot Nothing Then
          ' Expects the parent set to hold an entry whose subset is this set. Otherwise
          ' FindRecordList returns Nothing and reading Record throws.
          Return RecordSet.ParentSet.FindRecordList(Me.RecordSet).Record
        Else
          Return Nothing
        End If

      End Function

      Public Function PreviousSibling() As RECORDLISTRow
        ' Relies on contiguous numbering. Returns Nothing for the first entry.
        Return RecordSet.FindRecordList(SEQUENCE - 1)
      End Function

      Public Function NextSibling() As RECORDLISTRow
        Return RecordSet.FindRecordList(SEQUENCE + 1)
      End Function

      Public Function Siblings() As RECORDLISTRow()
        Dim ret As New ArrayList
        For Each rl As RECORDLISTRow In RecordSet.RecordList
          If rl IsNot Me Then
            ret.Add(rl)
          End If
        Next

        Return ret.ToArray(GetType(RECORDLISTRow))
      End Function

      Public Function HasChildren() As Boolean
        Return SubSet IsNot Nothing
      End Function

      Public Function HasParent() As Boolean
        Return ParentRec() IsNot Nothing
      End Function

      ''' <summary>
      ''' Passing Nothing returns True for a top-level entry.
      ''' </summary>
      Public Function IsChildOf(ByVal RecList As RECORDLISTRow) As Boolean
        Return RecList Is ParentRecList()
      End Function

      ''' <summary>
      ''' Passing Nothing returns True for any entry, since the walk ends at a top-level entry whose
      ''' ParentRecList is Nothing.
      ''' </summary>
      Public Function IsDecendantOf(ByVal RecList As RECORDLISTRow) As Boolean
        If IsChildOf(RecList) Then
          Return True
        ElseIf ParentRecList() IsNot Nothing Then
          Return ParentRecList.IsDecendantOf(RecList)
        Else
          Return False
        End If
      End Function

      Public Function IsSiblingOf(ByVal RecList As RECORDLISTRow) As Boolean
        Return RecList IsNot Me AndAlso Me.RecordSet Is RecList.RecordSet
      End Function

      Public Function IsParentOf(ByVal RecList As RECORDLISTRow) As Boolean
        Return RecList.ParentRecList Is Me
      End Function

      ''' <summary>
      ''' Searches the whole subtree below this entry, depth first.
      ''' </summary>
      Public Function IsAncestorOf(ByVal RecList As RECORDLISTRow) As Boolean
        If IsParentOf(RecList) Then
          Return True
        ElseIf HasChildren Then
          For Each rl As RECORDLISTRow In SubSet.RecordList
            If rl.IsAncestorOf(RecList) Then
              Return True
            End If
          Next
        End If

        Return False
      End Function

      ''' <summary>
      ''' Inserts at index 0 so the list ends root first. An ancestor already in the list stops the
      ''' walk.
      ''' </summary>
      Public Sub GetAncestors(ByVal recLists As List(Of RECORDLISTRow))
        If ParentRecList IsNot Nothing AndAlso Not recLists.Contains(ParentRecList) Then
          recLists.Insert(0, ParentRecList)
          ParentRecList.GetAncestors(recLists)
        End If
      End Sub

      Public Overloads Sub MoveTo(ByVal RecList As RECORDLISTRow)
        Dim dsLayout As Layout = CType(Me.Table.DataSet, Layout)
        Dim rlSet As RECORDSETRow = Me.RecordSet
        Dim rlSeq As Integer = Me.SEQUENCE
        Dim rl As RECORDLISTRow
        Dim rls() As RECORDLISTRow

        dsLayout.EnforceConstraints = False
        dsLayout.RECORDLIST.SEQUENCEColumn.ReadOnly = False

        If Me.RecordSet Is RecList.RecordSet Then
          'New sequence is after old sequence, then set sequence number to one less
          'than the given RecList's sequence
          If dsLayout.TBSite.RaiseEvents Then
            RemoveHandler dsLayout.RECORDLIST.RECORDLISTRowChanged, AddressOf dsLayout.RecList_RECORDLISTRowChanged
          End If

          ' Moving forward: only rows between the old and the target position close the gap, and
          ' the loop stops at RecList. With A0 B1 C2 D3 and A moved before D, B and C become 0 and
          ' 1, and A ends at 3 - 1 = 2.
          If Me.SEQUENCE < RecList.SEQUENCE Then
            rls = Me.RecordSet.RecordList

            For Each rl In rls
              If rl Is RecList Then
                Exit For
              ElseIf rl.SEQUENCE > Me.SEQUENCE Then
                rl.SEQUENCE -= 1
              End If
            Next
          Else
            ' Moving backward: rows from the target up to Me shift up by one. Moving D3 before B1
            ' gives B2 C3, then D takes 2 - 1 = 1.
            rls = Me.RecordSet.RecordList

            For Each rl In rls
              If rl Is Me Then
                Exit For
              ElseIf rl.SEQUENCE >= RecList.SEQUENCE Then
                rl.SEQUENCE += 1
              End If
            Next
          End If

          If dsLayout.TBSite.RaiseEvents Then
            AddHandler dsLayout.RECORDLIST.RECORDLISTRowChanged, AddressOf dsLayout.RecList_RECORDLISTRowChanged
          End If

          ' RecList.SEQUENCE is read after the shifts, so this must stay after the loops. The
          ' handler is reattached first, so this final write raises the change event.
          Me.SEQUENCE = RecList.SEQUENCE - 1
        Else
          If dsLayout.TBSite.RaiseEvents Then

            RemoveHandler dsLayout.RECORDLIST.RECORDLISTRowChanged, AddressOf dsLayout.RecList_RECORDLISTRowChanged
          End If

          ' RecList itself is shifted here, so RecList.SEQUENCE - 1 below equals the target's
          ' original number.
          For Each rl In RecList.RecordSet.RecordList
            If rl.SEQUENCE >= RecList.SEQUENCE Then
              rl.SEQUENCE += 1
            End If
          Next

          For Each rl In Me.RecordSet.RecordList

            If rl.SEQUENCE > Me.SEQUENCE Then
              rl.SEQUENCE -= 1
            End If
          Next

          Me.RecordSet = RecList.RecordSet
          If dsLayout.TBSite.RaiseEvents Then
            AddHandler dsLayout.RECORDLIST.RECORDLISTRowChanged, AddressOf dsLayout.RecList_RECORDLISTRowChanged
          End If

          Me.SEQUENCE = RecList.SEQUENCE - 1
        End If

        dsLayout.RECORDLIST.SEQUENCEColumn.ReadOnly = True
        ' Constraints always end switched on here, whatever their state was on entry.
        dsLayout.EnforceConstraints = True
      End Sub

      Public Overloads Sub MoveTo(ByVal RecSet As RECORDSETRow)
        Dim dsLayout As Layout = CType(Me.Table.DataSet, Layout)
        Dim rl As RECORDLISTRow
        Dim seq As Integer
        dsLayout.EnforceConstraints = False
        dsLayout.RECORDLIST.SEQUENCEColumn.ReadOnly = False

        'new set is different, update and subtract one of all records after the old sequence
        If dsLayout.TBSite.RaiseEvents Then
          RemoveHandler dsLayout.RECORDLIST.RECORDLISTRowChanged, AddressOf dsLayout.RecList_RECORDLISTRowChanged
        End If

        For Each rl In Me.RecordSet.RecordList
          If rl.SEQUENCE > Me.SEQUENCE Then
            rl.SEQUENCE -= 1
          End If
        Next

        'Now get the sequence for the new record set:
        seq = RecSet.FindSequence(Me.Record)

        Me.RecordSet = RecSet

        'Move subset if there is one.
        If HasChildren Then
          ' Keeps the subset's parent link pointing at the set that now holds this entry.
          SubSet.ParentSet = RecSet
        End If

        ' Me already belongs to RecSet here and may be shifted too. The assignment below
        ' overwrites that value.
        For Each rl In RecSet.RecordList
          If rl.SEQUENCE >= seq Then
            rl.SEQUENCE += 1
          End If
        Next

        If dsLayout.TBSite.RaiseEvents Then
          AddHandler dsLayout.RECORDLIST.RECORDLISTRowChanged, AddressOf dsLayout.RecList_RECORDLISTRowChanged
        End If

        Me.SEQUENCE = seq

        dsLayout.RECORDLIST.SEQUENCEColumn.ReadOnly = True
        dsLayout.EnforceConstraints = True
      End Sub

      Public Function LayoutInfo() As Layout
        Dim biglay As Layout = CType(Me.Table.DataSet, Layout)
        Dim siteData As New SiteInfo

        siteData.Merge(New SiteInfo.TBSITERow() {biglay.TBSite.SiteRow()})

        Dim lay As New Layout(siteData)

        ' Constraints stay off so this entry can be merged before its record and subset rows
        ' arrive.
        lay.EnforceConstraints = False
        lay.Merge(New RECORDLISTRow() {Me})

        Dim rec As Layout = Me.Record.LayoutInfo
        lay.Merge(rec)

        If HasChildren Then
          lay.Merge(Me.SubSet.LayoutInfo)
        End If
        Return lay
      End Function

      ''' <summary>
      ''' Orders entries for Array.Sort. Entries without a record sort last. Two entries of the same
      ''' type, or where either is a Placeholder, compare by SEQUENCE: Details at 4 and 2 give 4 - 2
      ''' = 2, so the one at 2 comes first. Otherwise the RecordType values decide, so a type
      ''' difference outranks any sequence difference.
      ''' </summary>
      Public Function CompareTo(ByVal obj As Object) As Integer Implements IComparable.CompareTo
        Dim rl As RECORDLISTRow = DirectCast(obj, RECORDLISTRow)
        Dim ret As Integer

        If Record IsNot Nothing Then
          If rl.Record Is Nothing Then
            ret = -1
          ElseIf Record.RecordType = rl.Record.RecordType OrElse _
           Record.RecordType = TBGlobals.RecTypes.Placeholder OrElse _
           rl.Record.RecordType = TBGlobals.RecTypes.Placeholder Then
            ret = Me.SEQUENCE - rl.SEQUENCE
          Else
            ret = Record.RecordType - rl.Record.RecordType
          End If
        Else
          If rl.Record Is Nothing Then
            ret = 0
          Else
            ret = 1
          End If
        End If

        Return ret
      End Function

      Public Shadows Function AddSubset(ByVal Name As String) As RECORDSETRow
        Dim New_Row As RECORDSETRow
        Dim dsLayout As Layout = CType(Me.Table.DataSet, Layout)

        New_Row = dsLayout.RECORDSET.NewRECORDSETRow
        New_Row.SITEID = SITEID
        New_Row.ID = 0
        New_Row.NAME = Name
        ' The new set's parent is the set holding this entry, not the entry. The entry links down
        ' to it through SUBSETID.
        New_Row.ParentSet = Me.RecordSet
        dsLayout.RECORDSET.AddRECORDSETRow(New_Row)

        Me.SubSet = New_Row
        Return New_Row
      End Function

      Public Sub RemoveSubset()
        If HasChildren Then
          SubSet.Delete()
        End If
      End Sub
    End Class

End Class
