Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports System.Runtime.Serialization
Imports System.Xml
Imports System.Xml.XPath
Imports System.Collections.Generic

Partial Public Class Layout
    Inherits DataSet
    Partial Public Class FIELDRow
        Inherits DataRow

        Const SEQSTART_ORDER = 10
        Const SEQINC_ORDER = 11

        Public Property CascadesToFields() As FIELDRow()
            Get

                Dim noFields() As FIELDRow = {}

                If Me.FIELDSETRowByFK_FIELD_IDIFIELDSETC IsNot Nothing Then
                    Return Me.FIELDSETRowByFK_FIELD_IDIFIELDSETC.Fields
                Else : Return noFields
                End If

            End Get
            Set(ByVal value As FIELDRow())
                If value Is Nothing Then value = {}
                If Me.FIELDSETRowByFK_FIELD_IDIFIELDSETC Is Nothing Then
                    Me.FIELDSETRowByFK_FIELD_IDIFIELDSETC = CType(Me.Table.DataSet, Layout).FIELDSET.AddFIELDSETRow(Me.SITEID, 0, "Cascades to~" & Me.NAME)
                End If
                For Each fld As FIELDRow In Me.CascadesToFields
                    Me.FIELDSETRowByFK_FIELD_IDIFIELDSETC.RemoveField(fld)
                Next
                For Each fld As FIELDRow In value
                    Me.FIELDSETRowByFK_FIELD_IDIFIELDSETC.AddField(fld)
                Next
                Me.ResetSchema()
            End Set
        End Property

        Function CascadesTo(Optional ByVal Recurse As Boolean = False) As FIELDRow()
            Dim fields As New Generic.List(Of FIELDRow)

            For Each fld As FIELDRow In Me.CascadesToFields
                fields.Add(fld)
                If Recurse Then fields.AddRange(fld.CascadesTo(True))
            Next
            Return fields.ToArray
        End Function

        Public Function CascadesTo(ByVal fld As FIELDRow) As Boolean
            For Each F As FIELDRow In Me.CascadesToFields
                If F.ID = fld.ID Then Return True
                If F.CascadesTo(fld) Then Return True
            Next
            Return False
        End Function

        Public Function CascadesTo(ByVal rec As RECORDRow) As Boolean
            For Each F As FIELDRow In Me.CascadesToFields
                If F.RECORDID = rec.ID Then Return True
                If F.CascadesTo(rec) Then Return True
            Next
            Return False
        End Function

        Public Function FieldAttributes() As FIELDRow()
            Dim AttFields As New Generic.List(Of FIELDRow)

            For Each F As FIELDRow In Me.Record.Fields(FIELDRow.FIELDSorts.None)
                If F.FldType = TBGlobals.FieldTypes.FieldAttribute AndAlso F.FieldAttributeOf Is Me Then AttFields.Add(F)
            Next

            Return AttFields.ToArray()

        End Function

        Public Function IsBreak(Optional ByVal CheckCascades As Boolean = False) As Boolean

            If Me.BreakType = TBGlobals.BreakTypes.RecordBreak Then Return True

            If CheckCascades Then
                For Each fld As FIELDRow In Me.CascadesToFields
                    If fld.IsBreak(True) Then Return True
                Next
            End If

            Return False

        End Function

        Public Function IsExternal(ByVal UsesFiller As Boolean) As Boolean
            If Me.IsFIELDTYPENull Then
                Return False
            Else
                If UsesFiller Then
                    Return (Me.FldType = TBGlobals.FieldTypes.Header OrElse Me.FldType = TBGlobals.FieldTypes.Hidden OrElse Me.FldType = TBGlobals.FieldTypes.Filler OrElse Me.FldType = TBGlobals.FieldTypes.Union OrElse Me.FldType = TBGlobals.FieldTypes.FieldAttribute OrElse Me.FldType = TBGlobals.FieldTypes.RecordAttribute OrElse Me.FldType = TBGlobals.FieldTypes.RecordValue)
                Else
                    Return (Me.FldType = TBGlobals.FieldTypes.Header OrElse Me.FldType = TBGlobals.FieldTypes.Hidden OrElse Me.FldType = TBGlobals.FieldTypes.Union OrElse Me.FldType = TBGlobals.FieldTypes.FieldAttribute OrElse Me.FldType = TBGlobals.FieldTypes.RecordAttribute OrElse Me.FldType = TBGlobals.FieldTypes.RecordValue)
                End If
            End If
        End Function

        Public Function IsInternal(ByVal UsesFiller As Boolean) As Boolean
            Return Not Me.IsExternal(UsesFiller)
        End Function

        Public Property RelatesToFields() As FIELDRow()
            Get

                Dim noFields() As FIELDRow = {}

                If Me.FIELDSETRowByFK_FIELD_IDIFIELDSETR IsNot Nothing Then
                    Return Me.FIELDSETRowByFK_FIELD_IDIFIELDSETR.Fields
                Else : Return noFields
                End If

            End Get
            Set(ByVal value As FIELDRow())
                If value Is Nothing Then value = {}
                If Me.FIELDSETRowByFK_FIELD_IDIFIELDSETR Is Nothing Then
                    Me.FIELDSETRowByFK_FIELD_IDIFIELDSETR = CType(Me.Table.DataSet, Layout).FIELDSET.AddFIELDSETRow(Me.SITEID, CDec(0), "Cascades to~" & Me.NAME)
                End If
                For Each fld As FIELDRow In Me.RelatesToFields
                    Me.FIELDSETRowByFK_FIELD_IDIFIELDSETR.RemoveField(fld)
                Next
                For Each fld As FIELDRow In value
                    Me.FIELDSETRowByFK_FIELD_IDIFIELDSETR.AddField(fld)
                Next
                Me.ResetSchema()
            End Set
        End Property

        Public Function RelatesTo(ByVal fld As FIELDRow) As Boolean
            For Each F As FIELDRow In Me.RelatesToFields
                If F.ID = fld.ID Then Return True
                If F.RelatesTo(fld) Then Return True
            Next
            Return False
        End Function

        Function RelatesTo() As FIELDRow()
            Dim noFields() As FIELDRow = {}

            If Me.FIELDSETRowByFK_FIELD_IDIFIELDSETR IsNot Nothing Then
                Return Me.FIELDSETRowByFK_FIELD_IDIFIELDSETR.Fields
            Else : Return noFields
            End If

        End Function

        Function RelatesFrom() As FIELDRow()

            Dim noFields() As FIELDRow = {}
            Dim flds As New Generic.List(Of FIELDRow)

            For Each FLR As FIELDLISTRow In Me.GetFIELDLISTRows
                If FLR.RowState <> DataRowState.Deleted AndAlso _
                    FLR.RowState <> DataRowState.Detached AndAlso _
                    FLR.FIELDSETRow.GetFIELDRowsByFK_FIELD_IDIFIELDSETR IsNot Nothing Then
                    For Each FR As FIELDRow In FLR.FIELDSETRow.GetFIELDRowsByFK_FIELD_IDIFIELDSETR
                        If FR.RowState <> DataRowState.Deleted AndAlso FR.RowState <> DataRowState.Detached Then flds.Add(FR)
                    Next
                End If
            Next

            If flds.Count > 0 Then noFields = flds.ToArray()

            Return noFields
        End Function

        Public Function InputCategories(ByVal DL As DATALAYOUTRow) As CATEGORYLISTRow()
            Dim CL As New ArrayList
            For Each C As CATEGORYLISTRow In DL.InputCategorySet.GetCATEGORYLISTRows
                Dim cF() As FIELDRow = C.Fields(Me.Record)
                For Each F As FIELDRow In cF
                    If F Is Me Then
                        CL.Add(C)
                        Exit For
                    End If
                Next
            Next
            Return CL.ToArray(GetType(CATEGORYLISTRow))
        End Function

        Public Property InputCategory(ByVal DL As DATALAYOUTRow, ByVal CatType As TBGlobals.Categories) As Boolean
            Get
                For Each F As FIELDRow In DL.InputCategory(CatType).Fields(Me.Record)
                    If F Is Me Then Return True
                Next
                Return False
            End Get
            Set(ByVal value As Boolean)
                If value Then DL.InputCategory(CatType).AddField(Me) Else DL.InputCategory(CatType).RemoveField(Me)
            End Set
        End Property

        Public Function OutputCategories(ByVal DL As DATALAYOUTRow) As CATEGORYLISTRow()
            Dim CL As New ArrayList
            For Each C As CATEGORYLISTRow In DL.OutputCategorySet.GetCATEGORYLISTRows
                Dim cF() As FIELDRow = C.Fields(Me.Record)
                For Each F As FIELDRow In cF
                    If F Is Me Then
                        CL.Add(C)
                        Exit For
                    End If
                Next
            Next
            Return CL.ToArray(GetType(CATEGORYLISTRow))
        End Function

        Public Property OutputCategory(ByVal DL As DATALAYOUTRow, ByVal CatType As TBGlobals.Categories) As Boolean
            Get
                For Each F As FIELDRow In DL.OutputCategory(CatType).Fields(Me.Record)
                    If F Is Me Then Return True
                Next
                Return False
            End Get
            Set(ByVal value As Boolean)
                If value Then DL.OutputCategory(CatType).AddField(Me) Else DL.OutputCategory(CatType).RemoveField(Me)
            End Set
        End Property

        Function AliasName() As String
            If Me.Is_ALIASNull OrElse Me._ALIAS.Trim = String.Empty Then
                Return Me.NAME
            Else
                Return Me._ALIAS.Replace(StringTable.AliasFind(), StringTable.AliasReplace())
            End If
        End Function

        Public Property FldType() As TBGlobals.FieldTypes
            Get
                Return CType(Me.FIELDTYPE, TBGlobals.FieldTypes)
            End Get
            Set(ByVal value As TBGlobals.FieldTypes)
                Dim ResetAht As Boolean = False
                Dim bExt As Boolean = Me.IsExternal(True)

                If Me.IsFIELDTYPENull Then
                    Me.FIELDTYPE = value
                Else
                    Me.FIELDTYPE = value
                    If bExt AndAlso Me.IsInternal(True) OrElse Not bExt AndAlso Me.IsExternal(True) Then ResetAht = True
                End If

                If ResetAht AndAlso Me.Record IsNot Nothing Then
                    Dim PrevF As FIELDRow = Nothing
                    If Me.IsExternal(True) Then
                        For Each F As FIELDRow In Me.Record.ExternalFields(True, FIELDRow.FIELDSorts.ByLayout)
                            If F IsNot Me Then PrevF = F
                        Next
                        If PrevF Is Nothing Then
                            PrevF = Me.Record.Fields(FIELDRow.FIELDSorts.ByLayout)(0)
                        End If
                        If PrevF IsNot Me Then Me.MoveTo(PrevF) Else CType(Me.Table.DataSet, Layout).FIELD.SEQUENCEColumn.ReadOnly = False : Me.SEQUENCE = 0 : CType(Me.Table.DataSet, Layout).FIELD.SEQUENCEColumn.ReadOnly = True
                    Else
                        For Each F As FIELDRow In Me.Record.InternalFields(True, FIELDRow.FIELDSorts.ByLayout)
                            If F IsNot Me Then PrevF = F
                        Next
                        If PrevF Is Nothing Then
                            PrevF = Me.Record.Fields(FIELDRow.FIELDSorts.ByLayout)(Me.Record.Fields(FIELDRow.FIELDSorts.None).GetUpperBound(0))
                        End If
                        If PrevF IsNot Me Then Me.MoveTo(PrevF) Else Me.MoveToEnd()
                    End If
                    Me.ResetSchema()
                End If

            End Set
        End Property

        Public Property TypeOfData() As TBGlobals.DataTypes
            Get
                Return CType(Me.DATATYPE, TBGlobals.DataTypes)
            End Get
            Set(ByVal value As TBGlobals.DataTypes)

                Dim OldDefault As Object = Me.[Default]
                Me.DATATYPE = value
                Me.[Default] = OldDefault
                Me.ResetSchema()

            End Set
        End Property

        Public Function LayoutInfo() As Layout
            Dim curr As Layout = Me.Table.DataSet
            Dim I As New SiteInfo
            I.Merge({curr.TBSite.SiteRow()})
            Dim ret As New Layout(I)
            ret.EnforceConstraints = False

            ' Merge this field
            ret.Merge({Me})

            ' Merge Properties and Values
            If Me.Properties IsNot Nothing Then ret.Merge(Me.Properties.PropInfo.Table.DataSet)
            If Me.FORMATSETRow IsNot Nothing Then ret.Merge(Me.FORMATSETRow.LayoutInfo())

            ' Merge the CascadesTo field set
            If Me.FIELDSETRowByFK_FIELD_IDIFIELDSETC IsNot Nothing Then
                ret.Merge({Me.FIELDSETRowByFK_FIELD_IDIFIELDSETC})
                ret.Merge(Me.FIELDSETRowByFK_FIELD_IDIFIELDSETC.GetFIELDLISTRows())
            End If

            ' Merge the RelatesTo field set
            If Me.FIELDSETRowByFK_FIELD_IDIFIELDSETR IsNot Nothing Then
                ret.Merge({Me.FIELDSETRowByFK_FIELD_IDIFIELDSETR})
                ret.Merge(Me.FIELDSETRowByFK_FIELD_IDIFIELDSETR.GetFIELDLISTRows())
            End If

            Return ret

            ' there is no need to copy the Value and Record info for the Field properties
            ' since it only pertains to the layout and not the definition of the field
        End Function

        Overloads Function ToString(ByVal Data As Object) As String
            If String.IsNullOrEmpty(Me.CurrentFormat.Format) AndAlso Not String.IsNullOrEmpty(Me.DefaultFormatString) Then Me.CurrentFormat.Format = Me.DefaultFormatString
            Return TBGlobals.TBFieldFormat.ToString(Me.CurrentFormat.Format, Me.TypeOfData, Me.Length, Me.Decimals, Data)
        End Function

        Overloads Function ToString(ByVal Data As Object, ByVal Format As FORMATRow) As String
            If String.IsNullOrEmpty(Format.Format) AndAlso Not String.IsNullOrEmpty(Me.DefaultFormatString) Then Format.Format = Me.DefaultFormatString
            Return TBGlobals.TBFieldFormat.ToString(Format.Format, Me.TypeOfData, Me.Length, Me.Decimals, Data)
        End Function

        Overloads Function ToString(ByVal Data As Object, ByVal Format As String) As String
            If String.IsNullOrEmpty(Format) AndAlso Not String.IsNullOrEmpty(Me.DefaultFormatString) Then Format = Me.DefaultFormatString
            Return TBGlobals.TBFieldFormat.ToString(Format, Me.TypeOfData, Me.Length, Me.Decimals, Data)
        End Function

        Overloads Function FromString(ByVal Data As String)
            If String.IsNullOrEmpty(Me.CurrentFormat.Format) AndAlso Not String.IsNullOrEmpty(Me.DefaultFormatString) Then Me.CurrentFormat.Format = Me.DefaultFormatString
            Return TBGlobals.TBFieldFormat.FromString(Me.CurrentFormat.Format, Me.TypeOfData, Me.Length, Data)
        End Function

        Overloads Function FromString(ByVal Data As String, ByVal Format As FORMATRow)
            If String.IsNullOrEmpty(Format.Format) AndAlso Not String.IsNullOrEmpty(Me.DefaultFormatString) Then Format.Format = Me.DefaultFormatString
            Return TBGlobals.TBFieldFormat.FromString(Format.Format, Me.TypeOfData, Me.Length, Data)
        End Function


        Overloads Function FromString(ByVal Data As String, ByVal Format As String)
            If String.IsNullOrEmpty(Format) AndAlso Not String.IsNullOrEmpty(Me.DefaultFormatString) Then Format = Me.DefaultFormatString
            Return TBGlobals.TBFieldFormat.FromString(Format, Me.TypeOfData, Me.Length, Data)
        End Function

        Property [Default]() As Object
            Get
                If Me.Properties IsNot Nothing Then
                    Dim VR As VALUERow = Me.Properties.Value(0, ValueOrder.[Default])
                    If VR IsNot Nothing Then Return VR.Value
                End If
                Return Nothing
            End Get
            Set(ByVal value As Object)
                If Me.Properties Is Nothing Then Me.MakeProperties()

                Dim VR As VALUERow = Me.Properties.Value(0, ValueOrder.[Default])
                If value Is Nothing Then
                    If VR IsNot Nothing Then VR.Delete()
                Else

                    Select Case Me.TypeOfData
                        Case TBGlobals.DataTypes.Decimal
                            Try
                                If Not TypeOf (value) Is Decimal Then value = CType(value, [Decimal])
                            Catch ex As Exception
                                value = CType(0, [Decimal])
                            End Try
                        Case TBGlobals.DataTypes.Integer
                            Try
                                If Not TypeOf (value) Is Integer Then value = CType(value, Integer)
                            Catch ex As Exception
                                value = CType(0, Integer)
                            End Try
                        Case TBGlobals.DataTypes.[String]
                            If Not TypeOf (value) Is [String] Then value = value.ToString()
                        Case TBGlobals.DataTypes.Date
                            Try
                                If Not TypeOf (value) Is Date Then value = CType(value, Date)
                            Catch ex As Exception
                                value = Date.MinValue
                            End Try
                        Case TBGlobals.DataTypes.TimeSpan
                            Try
                                If TypeOf (value) Is Decimal Then
                                    value = TimeSpan.Parse(CType(value, Decimal).ToString)
                                ElseIf TypeOf (value) Is Integer Then
                                    value = TimeSpan.Parse(CType(value, Integer).ToString)
                                ElseIf TypeOf (value) Is [String] Then
                                    value = TimeSpan.Parse(CType(value, [String]))
                                ElseIf Not TypeOf (value) Is TimeSpan Then
                                    Throw New Exception
                                End If
                            Catch ex As Exception
                                value = New TimeSpan(0)
                            End Try
                        Case TBGlobals.DataTypes.Boolean
                            Try
                                If Not TypeOf (value) Is Boolean Then value = CType(value, Boolean)
                            Catch ex As Exception
                                value = CType(False, Boolean)
                            End Try
                    End Select
                    ' set the type of the incoming value
                    ' just in case

                    If VR Is Nothing Then
                        Me.Properties.AddValue(0, ValueOrder.[Default], value)
                    Else
                        VR.Value = value
                    End If
                End If

                Me.ResetSchema()
            End Set
        End Property

        Function HasDistinctCount() As Boolean
            If Me.Properties Is Nothing Then Return False Else Return Me.Properties.Value(0, ValueOrder.DistinctCount) IsNot Nothing
        End Function

        Function DistinctCountID() As Decimal
            If Me.HasDistinctCount Then
                Dim VR As VALUERow = Me.Properties.Value(0, ValueOrder.DistinctCount)
                If VR IsNot Nothing AndAlso Not VR.IsVALUENUMBERNull Then
                    Return Me.Properties.Value(0, ValueOrder.DistinctCount).VALUENUMBER
                End If
            End If
        End Function

        Property DistinctCount() As FIELDRow
            Get
                If Me.Properties IsNot Nothing Then
                    Dim VR As VALUERow = Me.Properties.Value(0, ValueOrder.DistinctCount)
                    If VR IsNot Nothing Then Return DirectCast(VR.Value, FIELDRow)
                End If
                Return Nothing
            End Get
            Set(ByVal value As FIELDRow)
                If Me.Properties Is Nothing Then Me.MakeProperties()

                Dim VR As VALUERow = Me.Properties.Value(0, ValueOrder.DistinctCount)
                If value Is Nothing Then
                    If VR IsNot Nothing Then VR.Delete()
                Else
                    If VR Is Nothing Then
                        Me.Properties.AddValue(0, ValueOrder.DistinctCount, value)
                    Else
                        VR.Value = value
                    End If
                End If

                Me.ResetSchema()
            End Set
        End Property

        Function HasRecordCounts() As Boolean
            If Me.Properties Is Nothing Then Return False Else Return Me.Properties.Values(ValueOrder.RecCount, False).Length > 0
        End Function

        Function IsRecordCount(ByVal Rec As RECORDRow) As Boolean
            For Each R As RECORDRow In Me.RecordCounts
                If R Is Rec Then Return True
            Next
            Return False

        End Function

        Sub AddRecordCount(ByVal Rec As RECORDRow)
            Dim VOrder As Integer = 0
            If Not Me.IsRecordCount(Rec) Then
                If Me.Properties Is Nothing Then Me.MakeProperties()

                Dim VRs() As VALUERow = Me.Properties.Values(ValueOrder.RecCount, True)
                If VRs.Length > 0 Then VOrder = VRs(VRs.GetUpperBound(0)).VALUEORDER + 1

                Me.Properties.AddNumberValue(ValueOrder.RecCount, VOrder, Rec)
            End If

            Me.ResetSchema()
        End Sub

        Sub RemoveRecordCount(ByVal Rec As RECORDRow)
            Dim VOrder As Integer = 0
            If Me.Properties IsNot Nothing Then
                Dim VR As VALUERow
                For Each VR In Me.Properties.Values(ValueOrder.RecCount, True)
                    If VR.NumberObject Is Rec Then VR.Delete() : Exit For
                Next

                For Each VR In Me.Properties.Values(ValueOrder.RecCount, True)
                    VR.VALUEORDER = VOrder
                    VOrder += 1
                Next
            End If

            Me.ResetSchema()

        End Sub

        Property RecordCounts() As RECORDRow()
            Get
                Dim Ret As New ArrayList

                If Me.Properties IsNot Nothing Then
                    For Each VR As VALUERow In Me.Properties.Values(ValueOrder.RecCount, True)
                        Ret.Add(VR.NumberObject)
                    Next
                End If

                Return CType(Ret.ToArray(GetType(RECORDRow)), RECORDRow())
            End Get
            Set(ByVal value As RECORDRow())
                Me.ClearRecordCounts()
                If value IsNot Nothing Then
                    For Each R As RECORDRow In value
                        Me.AddRecordCount(R)
                    Next
                End If
                Me.ResetSchema()
            End Set
        End Property

        Property RecordCountsIDs() As Decimal()
            Get
                Dim Ret As New ArrayList

                If Me.Properties IsNot Nothing Then
                    For Each VR As VALUERow In Me.Properties.Values(ValueOrder.RecCount, True)
                        If VR IsNot Nothing AndAlso Not VR.IsVALUENUMBERNull Then Ret.Add(VR.VALUENUMBER)
                    Next
                End If

                Return CType(Ret.ToArray(GetType([Decimal])), [Decimal]())
            End Get
            Set(ByVal value As [Decimal]())
                Dim order As Integer = 0
                Me.ClearRecordCounts()
                If value IsNot Nothing AndAlso value.Length > 0 Then
                    If Me.Properties Is Nothing Then Me.MakeProperties()
                    For Each i As [Decimal] In value
                        Me.Properties.AddNumberValue(ValueOrder.RecCount, order, i).NumType = TBGlobals.ValueTypes.vtRec
                        order += 1
                    Next
                End If
                Me.ResetSchema()
            End Set
        End Property

        Sub ClearRecordCounts()

            Dim Values As New Generic.Queue(Of VALUERow)
            If Me.Properties Is Nothing Then Return

            For Each VR As VALUERow In Me.Properties.Values(ValueOrder.RecCount, False)
                Values.Enqueue(VR)
            Next

            Do While Values.Count > 0
                Dim VR As VALUERow = Values.Dequeue
                VR.Delete()
            Loop

            Me.ResetSchema()
        End Sub

        Property HasSequence() As Boolean
            Get
                If Me.Properties IsNot Nothing Then
                    Dim VR As VALUERow = Me.Properties.Value(0, ValueOrder.ISSequence)
                    If VR IsNot Nothing Then Return CBool(VR.Value)
                End If
                Return Nothing
            End Get
            Set(ByVal value As Boolean)
                If Me.Properties Is Nothing Then Me.MakeProperties()

                Dim VR As VALUERow = Me.Properties.Value(0, ValueOrder.ISSequence)
                If VR Is Nothing Then
                    Me.Properties.AddValue(0, ValueOrder.ISSequence, value)
                Else
                    VR.Value = value
                End If

                Me.ResetSchema()
            End Set
        End Property

        Property SequenceStart() As Integer
            Get
                If Me.HasSequence Then
                    Dim VR As VALUERow = Me.Properties.Value(0, SEQSTART_ORDER)
                    If VR IsNot Nothing Then Return CInt(VR.Value)
                End If
                Return 1
            End Get
            Set(ByVal value As Integer)
                If Me.Properties Is Nothing Then Me.MakeProperties()

                Me.HasSequence = True
                Dim VR As VALUERow = Me.Properties.Value(0, SEQSTART_ORDER)
                If VR Is Nothing Then
                    Me.Properties.AddValue(0, SEQSTART_ORDER, value)
                Else
                    VR.Value = value
                End If

                Me.ResetSchema()
            End Set
        End Property

        Property SequenceIncrement() As Integer
            Get
                If Me.HasSequence Then
                    Dim VR As VALUERow = Me.Properties.Value(0, SEQINC_ORDER)
                    If VR IsNot Nothing Then Return CInt(VR.Value)
                End If
                Return 1
            End Get
            Set(ByVal value As Integer)
                If Me.Properties Is Nothing Then Me.MakeProperties()

                Me.HasSequence = True
                Dim VR As VALUERow = Me.Properties.Value(0, SEQINC_ORDER)
                If VR Is Nothing Then
                    Me.Properties.AddValue(0, SEQINC_ORDER, value)
                Else
                    VR.Value = value
                End If

                Me.ResetSchema()
            End Set
        End Property

        Function HasSequenceResetOn() As Boolean
            If Me.HasSequence AndAlso Me.Properties.Value(0, SEQRESET_ORDER) IsNot Nothing Then Return True Else Return False
        End Function

        Property SequenceResetOnID() As decimal
            Get
                If Me.HasSequence Then
                    Dim VR As VALUERow = Me.Properties.Value(0, SEQRESET_ORDER)
                    If VR IsNot Nothing AndAlso Not VR.IsVALUENUMBERNull Then Return VR.VALUENUMBER
                End If
                Return 0
            End Get
            Set(ByVal value As decimal)
                If Me.Properties Is Nothing Then Me.MakeProperties()

                Me.HasSequence = True
                Dim VR As VALUERow = Me.Properties.Value(0, SEQRESET_ORDER)
                If value = 0 Then
                    If VR IsNot Nothing Then VR.Delete()
                Else
                    If VR Is Nothing Then
                        VR = Me.Properties.AddNumberValue(0, SEQRESET_ORDER, value)
                    Else
                        VR.Value = value
                    End If
                    VR.NumType = TBGlobals.ValueTypes.vtField
                End If

                Me.ResetSchema()
            End Set
        End Property

    End Class


End Class
