Option Strict Off
Option Explicit On

Partial Public Class Layout
    Inherits Global.System.Data.DataSet

    Partial Public Class FIELDSETRow
        Inherits Global.System.Data.DataRow

        ''' <summary>
        ''' The fields listed in this set, in the order of their list entries.
        ''' </summary>
        Public Function Fields() As FIELDRow()
            Dim flds As New List(Of FIELDRow)
            For Each FL As FIELDLISTRow In Me.GetFIELDLISTRows
                If FL.RowState <> DataRowState.Deleted AndAlso FL.RowState <> DataRowState.Detached AndAlso FL.FIELDRow IsNot Nothing Then
                    flds.Add(FL.FIELDRow)
                End If
            Next
            Return flds.ToArray
        End Function

        Public Function AddField(ByVal Field As FIELDRow) As FIELDRow
            Dim ds As Layout = CType(Me.Table.DataSet, Layout)
            If Array.IndexOf(Me.Fields, Field) < 0 Then
                Dim FL As FIELDLISTRow = ds.FIELDLIST.NewFIELDLISTRow
                FL.SITEID = Me.SITEID
                FL.ID = 0
                FL.FIELDSETRow = Me
                FL.FIELDRow = Field
                ds.FIELDLIST.AddFIELDLISTRow(FL)
            End If
            Return Field
        End Function

        Public Sub RemoveField(ByVal Field As FIELDRow)
            For Each FL As FIELDLISTRow In Me.GetFIELDLISTRows
                If FL.RowState <> DataRowState.Deleted AndAlso FL.FIELDRow Is Field Then
                    FL.Delete()
                End If
            Next
        End Sub

        Public Sub SetFields(ByVal Fields As FIELDRow())
            For Each fld As FIELDRow In Me.Fields
                Me.RemoveField(fld)
            Next
            If Fields IsNot Nothing Then
                For Each fld As FIELDRow In Fields
                    Me.AddField(fld)
                Next
            End If
        End Sub

        ''' <summary>
        ''' Replaces only the fields of the given record; fields of other records stay in the set.
        ''' </summary>
        Public Sub SetFields(ByVal Record As RECORDRow, ByVal Fields As FIELDRow())
            For Each fld As FIELDRow In Me.Fields
                If fld.Record Is Record Then Me.RemoveField(fld)
            Next
            If Fields IsNot Nothing Then
                For Each fld As FIELDRow In Fields
                    Me.AddField(fld)
                Next
            End If
        End Sub
    End Class

    Partial Public Class FORMATSETRow
        Inherits Global.System.Data.DataRow

        Public Function AddFormat(ByVal Name As String, ByVal Format As String) As FORMATRow
            Dim ds As Layout = CType(Me.Table.DataSet, Layout)
            Dim FR As FORMATRow = ds.FORMAT.NewFORMATRow
            FR.SITEID = Me.SITEID
            FR.ID = 0
            FR.FORMATSETRow = Me
            If Name IsNot Nothing Then FR.NAME = Name
            FR.Format = Format
            ds.FORMAT.AddFORMATRow(FR)
            Return FR
        End Function

        Public Function LayoutInfo() As Layout
            Dim ds As Layout = CType(Me.Table.DataSet, Layout)
            Dim si As New SiteInfo
            si.Merge(New SiteInfo.TBSITERow() {ds.TBSite.SiteRow()})

            Dim Layout As New Layout(si)
            Layout.EnforceConstraints = False
            Layout.Merge(New FORMATSETRow() {Me})
            Layout.Merge(Me.GetFORMATRows)
            Return Layout
        End Function
    End Class

    Partial Public Class FIELDRow
        Inherits Global.System.Data.DataRow

        Public Enum ValueOrder
            [Default] = 0
            RecCount = 1
            DistinctCount = 8
            ISSequence = 9
        End Enum

        Public Property Record() As RECORDRow
            Get
                Return Me.RECORDRow
            End Get
            Set(ByVal value As RECORDRow)
                Me.RECORDRow = value
            End Set
        End Property

        Public Property Properties() As PROPERTIESRow
            Get
                Return Me.PROPERTIESRow
            End Get
            Set(ByVal value As PROPERTIESRow)
                Me.PROPERTIESRow = value
            End Set
        End Property

        Public Property CurrentFormat() As FORMATRow
            Get
                Return Me.FORMATRow
            End Get
            Set(ByVal value As FORMATRow)
                Me.FORMATRow = value
            End Set
        End Property

        Public Function Formats() As FORMATRow()
            If Me.FORMATSETRow Is Nothing Then Return New FORMATRow() {}
            Return Me.FORMATSETRow.GetFORMATRows
        End Function

        Public Function DefaultFormatString() As String
            Return TBGlobals.DefaultFormat(Me.TypeOfData, Me.Length, Me.Decimals)
        End Function

        Friend Sub ResetSchema()
            If Me.Record IsNot Nothing Then Me.Record.ResetSchema()
        End Sub

        ''' <summary>
        ''' Places this field right after the given field of the same record and renumbers the
        ''' record's fields.
        ''' </summary>
        Public Sub MoveTo(ByVal Field As FIELDRow)
            Dim flds As List(Of FIELDRow) = Me.FieldsBySequence()
            flds.Remove(Me)
            flds.Insert(flds.IndexOf(Field) + 1, Me)
            Me.Renumber(flds)
        End Sub

        Public Sub MoveToEnd()
            Dim flds As List(Of FIELDRow) = Me.FieldsBySequence()
            flds.Remove(Me)
            flds.Add(Me)
            Me.Renumber(flds)
        End Sub

        Private Function FieldsBySequence() As List(Of FIELDRow)
            Dim flds As New List(Of FIELDRow)(Me.Record.Fields(FIELDSorts.None))
            flds.Sort(Function(a As FIELDRow, b As FIELDRow) a.SEQUENCE - b.SEQUENCE)
            Return flds
        End Function

        Private Sub Renumber(ByVal flds As List(Of FIELDRow))
            Dim ds As Layout = CType(Me.Table.DataSet, Layout)
            ds.FIELD.SEQUENCEColumn.ReadOnly = False
            For i As Integer = 0 To flds.Count - 1
                If flds(i).SEQUENCE <> i Then flds(i).SEQUENCE = i
            Next
            ds.FIELD.SEQUENCEColumn.ReadOnly = True
        End Sub
    End Class

    Partial Public Class PROPERTIESRow
        Inherits Global.System.Data.DataRow

        Private Const _mytable As String = "_mytable"
    End Class

    Partial Public Class DATALAYOUTRow
        Inherits Global.System.Data.DataRow

        Private Const RECSETKEY As String = "RS"
        Private Const kBadKey As String = "The key index must be between 0 and 99."
        Private Const kFieldOutsideLayoutMessage As String = "The field {0} is not part of the layout {1}."
        Private Const kEmpty As String = ""
    End Class

    Partial Public Class RECORDLISTRow
        Inherits Global.System.Data.DataRow

        Public Const RECSETKEY As String = "{0}.{1}"
    End Class

    Partial Public Class CATEGORYLISTRow
        Inherits Global.System.Data.DataRow

        Private Const relCATEGORYSETCATEGORYLIST As String = "FK_CATLIST_IDICATSET"
        Private Const relFIELDSETCATEGORYLIST As String = "FK_CATLIST_IDIFIELDSET"
        Private Const relPROPERTIESCATEGORYLIST As String = "FK_CATLIST_IDIPROP"
    End Class

    Partial Public Class RECORDSETRow
        Inherits Global.System.Data.DataRow

        ''' <summary>
        ''' Adds to this set a copy of the record with its fields and properties, and returns the copy.
        ''' </summary>
        Public Function AddRecordLike(ByVal Record As RECORDRow, _
                             ByVal toLayoutID As Decimal, ByVal fromLayoutID As Decimal, _
                             ByVal cascades As Hashtable, ByVal related As Hashtable, _
                             ByVal dsCodeLib As CodeLib, _
                             Optional ByVal Sequence As Integer = -1, _
                             Optional ByVal CopyOf As Boolean = False) As RECORDRow
            Dim dsLayout As Layout = CType(Me.Table.DataSet, Layout)
            Dim rec As RECORDRow = dsLayout.RECORD.NewRECORDRow

            rec.SITEID = Me.SITEID
            rec.ID = 0
            rec.NAME = If(CopyOf, "Copy of " & Record.NAME, Record.NAME)
            If Not Record.Is_ALIASNull Then rec._ALIAS = Record._ALIAS
            rec.RECTYPE = Record.RECTYPE
            Me.AddRecord(rec, Sequence)
            TBGlobals.SetAddLikeObject(rec.SITEID, Record.ID, rec)

            For Each fld As FIELDRow In Record.Fields(FIELDRow.FIELDSorts.ByLayout)
                rec.AddFieldLike(fld, toLayoutID, fromLayoutID, Nothing, Nothing, fld.SEQUENCE)
            Next

            rec.MakePropertiesLike(Record.Properties)
            If Record.Properties IsNot Nothing Then
                For Each val As VALUERow In Record.Properties.Values(True)
                    rec.Properties.AddValueLike(val)
                Next
            End If
            Return rec
        End Function
    End Class

    Partial Public Class RECORDLISTDataTable

        Public Function AddRecord(ByVal SITEID As Integer, ByVal RecSet As RECORDSETRow, ByVal Record As RECORDRow, ByVal Sequence As Integer) As RECORDLISTRow
            Dim rl As RECORDLISTRow = Me.NewRECORDLISTRow
            rl.SITEID = SITEID
            rl.ID = 0
            rl.RecordSet = RecSet
            rl.Record = Record
            rl.SEQUENCE = Sequence
            Me.AddRECORDLISTRow(rl)
            Return rl
        End Function
    End Class

    Partial Public Class VALUEDataTable

        ''' <summary>
        ''' The current values that point at the given data layout.
        ''' </summary>
        Public Function Layouts(ByVal ID As Decimal) As VALUERow()
            Return NumValues(TBGlobals.ValueTypes.vtLayout, ID)
        End Function

        ''' <summary>
        ''' The current values that point at the given record.
        ''' </summary>
        Public Function Records(ByVal ID As Decimal) As VALUERow()
            Return NumValues(TBGlobals.ValueTypes.vtRec, ID)
        End Function

        Private Function NumValues(ByVal NumType As TBGlobals.ValueTypes, ByVal ID As Decimal) As VALUERow()
            Return (From v In CType(Me.Select(Nothing, Nothing, DataViewRowState.CurrentRows), VALUERow()) _
                    Where v.NumType = NumType AndAlso Not v.IsVALUENUMBERNull AndAlso v.VALUENUMBER = ID).ToArray
        End Function
    End Class

End Class
