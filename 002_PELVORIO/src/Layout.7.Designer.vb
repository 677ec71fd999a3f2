Option Strict Off
Option Explicit On

Imports TBTools
Imports TBGlobals
Imports System.Drawing

Partial Public Class Layout
    Inherits Global.System.Data.DataSet
    
    Partial Public Class RECORDRow
        Inherits Global.System.Data.DataRow
        
        Private tableRECORD As RECORDDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRECORD = CType(Me.Table,RECORDDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property SITEID() As Integer
            Get
                Return CType(Me(Me.tableRECORD.SITEIDColumn),Integer)
            End Get
            Set
                Me(Me.tableRECORD.SITEIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ID() As Decimal
            Get
                Return CType(Me(Me.tableRECORD.IDColumn),Decimal)
            End Get
            Set
                Me(Me.tableRECORD.IDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property NAME() As String
            Get
                Try 
                    Return CType(Me(Me.tableRECORD.NAMEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert in der Spalte '' in der Tabelle 'RECORD' ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRECORD.NAMEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property RECTYPE() As Integer
            Get
                Return CType(Me(Me.tableRECORD.RECTYPEColumn),Integer)
            End Get
            Set
                Me(Me.tableRECORD.RECTYPEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property PROPID() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRECORD.PROPIDColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert in der Spalte '' in der Tabelle 'RECORD' ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRECORD.PROPIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property _ALIAS() As String
            Get
                Try 
                    Return CType(Me(Me.tableRECORD.ALIASColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Der Wert in der Spalte '' in der Tabelle 'RECORD' ist DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRECORD.ALIASColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property PROPERTIESRow() As PROPERTIESRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("FK_REC_IDIPROP")),PROPERTIESRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("FK_REC_IDIPROP"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function IsNAMENull() As Boolean
            Return Me.IsNull(Me.tableRECORD.NAMEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub SetNAMENull()
            Me(Me.tableRECORD.NAMEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function IsPROPIDNull() As Boolean
            Return Me.IsNull(Me.tableRECORD.PROPIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub SetPROPIDNull()
            Me(Me.tableRECORD.PROPIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function Is_ALIASNull() As Boolean
            Return Me.IsNull(Me.tableRECORD.ALIASColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub Set_ALIASNull()
            Me(Me.tableRECORD.ALIASColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function GetFIELDRows() As FIELDRow()
            If (Me.Table.ChildRelations("FK_FIELD_IDIRECORD") Is Nothing) Then
                Return New FIELDRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("FK_FIELD_IDIRECORD")),FIELDRow())
            End If
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function GetRECORDLISTRows() As RECORDLISTRow()
            If (Me.Table.ChildRelations("FK_RL_IDIRECORD") Is Nothing) Then
                Return New RECORDLISTRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("FK_RL_IDIRECORD")),RECORDLISTRow())
            End If
        End Function
        
        Friend Sub ResetSchema()
            For Each RL As RECORDLISTRow In GetRECORDLISTRows
                RL.ResetSchema()
            Next
        End Sub
        
        Friend Sub ResequenceFields(ByRef Modified As Boolean)

            Dim Order As Integer = 0

            Dim F As FIELDRow
            For Each F In Fields(FIELDRow.FIELDSorts.ByLayout)
                If F.SEQUENCE <> Order Then
                    F.SEQUENCE = Order
                    Modified = True
                End If
                Order += 1
            Next F

        End Sub
        
        Public Function RecordLists() As RECORDLISTRow()
            Return GetRECORDLISTRows()
        End Function
        
        Public Function GetAncestors() As List(Of RECORDRow)

            Dim ancestors As New List(Of RECORDRow)
            Dim RecordListAncestors As New List(Of RECORDLISTRow)

            For Each MyRecordList As RECORDLISTRow In RecordLists()
                MyRecordList.GetAncestors(RecordListAncestors)
            Next MyRecordList

            For Each recordListAncestor As RECORDLISTRow In RecordListAncestors
                If recordListAncestor.Record IsNot Nothing AndAlso Not ancestors.Contains(recordListAncestor.Record) Then
                    ancestors.Add(recordListAncestor.Record)
                End If
            Next recordListAncestor

            Return ancestors

        End Function
        
        Public Property RecordType() As RecTypes
            Get
                Return RECTYPE
            End Get
            Set
                Me.RECTYPE = value

                Dim MyDataBase As Layout
                MyDataBase = Me.Table.DataSet

                If MyDataBase.TBSite.RaiseEvents Then

                    Dim RecordSets As New Queue(Of RECORDSETRow)

                    For Each RecordList As RECORDLISTRow In RecordLists()
                        If Not RecordSets.Contains(RecordList.RecordSet) Then
                            RecordSets.Enqueue(RecordList.RecordSet)
                        End If
                    Next RecordList

                    Do While RecordSets.Count > 0
                        RecordSets.Dequeue.Resequence()
                    Loop
                End If
            End Set
        End Property
        
        Public Function ExternalFields(ByVal UsesFiller As Boolean, Optional ByVal SortBy As FIELDRow.FIELDSorts = FIELDRow.FIELDSorts.ByLayout) As FIELDRow()
            Dim Out As New ArrayList
            For Each F As FIELDRow In Fields(SortBy)
                If F.IsExternal(UsesFiller) Then
                    Out.Add(F)
                End If
            Next
            Return Out.ToArray(GetType(FIELDRow))
        End Function
        
        Public Function InternalFields(ByVal UsesFiller As Boolean, Optional ByVal SortBy As FIELDRow.FIELDSorts = FIELDRow.FIELDSorts.ByLayout) As FIELDRow()
            Dim Out As New ArrayList
            For Each F As FIELDRow In Fields(SortBy)
                If F.IsInternal(UsesFiller) Then
                    Out.Add(F)
                End If
            Next
            Return Out.ToArray(GetType(FIELDRow))
        End Function
        
        Public Function Fields(Optional ByVal SortBy As FIELDRow.FIELDSorts = FIELDRow.FIELDSorts.ByLayout) As FIELDRow()

            Dim MyDataBase As Layout
            MyDataBase = Me.Table.DataSet

            Dim Selection As String
            Selection = String.Format(StringResources.FormatSort_FIELD, ID)

            Dim Result As FIELDRow() = CType(MyDataBase.FIELD.Select(Selection, StringResources.BlankString, DataViewRowState.CurrentRows), FIELDRow())

            Select Case SortBy
                Case FIELDRow.FIELDSorts.ByName
                    Dim srt As New FIELDRow.FIELDSortByName
                    Array.Sort(Result, srt)
                Case FIELDRow.FIELDSorts.ByLayout
                    Dim srt As New FIELDRow.FIELDSortByLayout
                    Array.Sort(Result, srt)
            End Select

            Return Result

        End Function
        
        Public Function RecordAttributeFields() As FIELDRow()
            Dim Result As New List(Of FIELDRow)

            Dim MyDataBase As Layout
            MyDataBase = Me.Table.DataSet

            Dim Selection As String
            Selection = String.Format(StringResources.FormatSort_FIELD, ID)

            For Each R As FIELDRow In MyDataBase.FIELD.Select(Selection, StringResources.BlankString, DataViewRowState.CurrentRows)
                If R.FldType = FieldTypes.RecordAttribute Then Result.Add(R)
            Next R

            Return Result.ToArray

        End Function
        
        Public Function RecordValueField() As FIELDRow
            Dim MyDataBase As Layout
            MyDataBase = Me.Table.DataSet

            Dim Selection As String
            Selection = String.Format(StringResources.FormatSort_FIELD, ID)

            For Each R As FIELDRow In MyDataBase.FIELD.Select(Selection, StringResources.BlankString, DataViewRowState.CurrentRows)
                If R.FldType = FieldTypes.RecordValue Then Return R
            Next R

            Return Nothing

        End Function
        
        Public Function Field(ByVal Name As String) As FIELDRow

            Dim DB As Layout
            DB = Me.Table.DataSet

            Dim Selection As String
            Selection = String.Format(DataSetResources.Lookup_FIELD_by_NAME, ID, Name)

            Dim Result() As FIELDRow = DB.FIELD.Select(Selection)
            If Result.Length > 0 Then
                Return Result(0)
            Else
                Return Nothing
            End If

        End Function
        
        Public Function Field(ByVal ID As Decimal) As FIELDRow
            Dim Result() As FIELDRow = CType(Me.Table.DataSet, Layout).FIELD.Select(String.Format(StringResources.FormatSort_FIELD_byID, Me.ID, ID))
            If Result.Length > 0 Then Return Result(0)
            Return Nothing
        End Function
        
        Public Property Properties() As PROPERTIESRow
            Get
                Return PROPERTIESRow
            End Get
            Set
                PROPERTIESRow = value
            End Set
        End Property
        
        Public Function LayoutInfo() As Layout

            Dim FilteredDatabase As Layout
            FilteredDatabase = CType(Me.Table.DataSet, Layout)

            Dim Result As PELVORIO.SiteInfo
            Result = New SiteInfo
            Result.Merge(New SiteInfo.TBSITERow() {FilteredDatabase.TBSite.SiteRow()})

            Dim rvLayout As Layout
            rvLayout = New Layout(Result)
            rvLayout.EnforceConstraints = False

            rvLayout.Merge(New RECORDRow() {Me})
            If Properties IsNot Nothing Then rvLayout.Merge(Properties.PropInfo.Table.DataSet)
            rvLayout.Merge(FilteredDatabase.LAYOBJECTINFO.Select(String.Format(StringResources.Format_wcptOBJTYPEOBJID_1, ID), StringResources.BlankString))

            For Each F As FIELDRow In Fields(FIELDRow.FIELDSorts.None)
                rvLayout.Merge(F.LayoutInfo)
            Next

            Return rvLayout

        End Function
        
        Public Function AliasName() As String
            If Is_ALIASNull() OrElse _ALIAS.Trim = StringResources.BlankString Then
                Return NAME
            Else
                Return _ALIAS.Replace(StringResources.LeftBracket, StringResources.LeftBracketEscape)
            End If
        End Function
        
        Public Function HasScript(ByVal ScriptType As ScriptTypes) As Boolean
            Dim FilteredDatabase As Layout
            FilteredDatabase = CType(Me.Table.DataSet, Layout)
            Return FilteredDatabase.LAYOBJECTINFO.FindByOBJTYPEOBJID(ScriptType, ID) IsNot Nothing AndAlso Not FilteredDatabase.LAYOBJECTINFO.FindByOBJTYPEOBJID(ScriptType, ID).IsOBJDATANull AndAlso FilteredDatabase.LAYOBJECTINFO.FindByOBJTYPEOBJID(ScriptType, ID).OBJDATA.Length > 0
        End Function
        
        Public Function ScriptName(ByVal ScriptType As ScriptTypes) As String
            Select Case ScriptType
                Case ScriptTypes.PostRead
                    Return TBGlobals.TBCompiler.MakeValidName(String.Format(StringResources.ScriptNameFormat, ID, ScriptType.ToString))
                Case ScriptTypes.PreMap
                    Return TBGlobals.TBCompiler.MakeValidName(String.Format(StringResources.ScriptNameFormat, ID, ScriptType.ToString))
                Case ScriptTypes.PostMap
                    Return TBGlobals.TBCompiler.MakeValidName(String.Format(StringResources.ScriptNameFormat, ID, ScriptType.ToString))
                Case ScriptTypes.PreWrite
                    Return TBGlobals.TBCompiler.MakeValidName(String.Format(StringResources.ScriptNameFormat, ID, ScriptType.ToString))
                Case Else
                    Return Nothing
            End Select

        End Function
        
        Public Property Script(ByVal ScriptType As ScriptTypes) As String
            Get
                Dim Result As String = Nothing

                Dim Obj As LAYOBJECTINFORow
                Obj = CType(Me.Table.DataSet, Layout).LAYOBJECTINFO.FindByOBJTYPEOBJID(ScriptType, Me.ID)
                If Obj IsNot Nothing Then Result = Obj.Source

                Return Result
            End Get
            Set(ByVal Value As String)
                Dim FilteredDatabase As Layout
                FilteredDatabase = CType(Me.Table.DataSet, Layout)

                Dim Obj As LAYOBJECTINFORow
                Obj = FilteredDatabase.LAYOBJECTINFO.FindByOBJTYPEOBJID(ScriptType, Me.ID)

                Dim Modified As Boolean = False
                If Not String.IsNullOrEmpty(Value) Then
                    If Obj Is Nothing Then Obj = FilteredDatabase.LAYOBJECTINFO.AddLAYOBJECTINFORow(Me.SITEID, ScriptType, Me.ID, Nothing, 0)
                    If Obj.Source <> Value Then
                        Obj.Source = Value
                        Modified = True
                    End If
                Else
                    If Obj IsNot Nothing AndAlso Not Obj.IsOBJDATANull Then Obj.SetOBJDATANull()
                    Modified = True
                End If

                If Modified Then
                    Dim Layouts As New Queue(Of DATALAYOUTRow)

                    For Each RL As RECORDLISTRow In RecordLists()
                        For Each DL As DATALAYOUTRow In RL.DataLayouts
                            If Not Layouts.Contains(DL) Then
                                Layouts.Enqueue(DL)
                            End If
                        Next DL
                    Next RL
                    Do While Layouts.Count > 0
                        Dim MyDataLayout As DATALAYOUTRow = Layouts.Dequeue
                        If FilteredDatabase.TBSite.RaiseEvents Then
                            FilteredDatabase.RaiseRecordSourceChanged(MyDataLayout, Me, ScriptType)
                        End If
                        MyDataLayout.ResetSource()
                    Loop
                End If
            End Set
        End Property
        
        Private Const CODELIB_INDEX As Integer = 12
        
        Public Function HasCodeLibrary(ByVal ScriptType As ScriptTypes) As Boolean
            Return CodeLibrary(ScriptType) IsNot Nothing
        End Function
        
        Public Property CodeLibrary(ByVal ScriptType As ScriptTypes) As CodeLib.CODELIBRARYRow
            Get
                If Properties Is Nothing = False Then
                    Dim CodeLibValue As VALUERow = Properties.Value(CODELIB_INDEX, ScriptType)
                    If CodeLibValue IsNot Nothing Then
                        Return CodeLibValue.NumberObject
                    End If
                End If
                Return Nothing
            End Get
            Set(value As CodeLib.CODELIBRARYRow)

                If Me.Properties Is Nothing Then
                    Me.MakeProperties()
                End If

                Dim CodeLibValue As VALUERow
                CodeLibValue = Me.Properties.Value(CODELIB_INDEX, ScriptType)
                If value IsNot Nothing Then
                    If CodeLibValue Is Nothing Then CodeLibValue = Me.Properties.AddNumberValue(CODELIB_INDEX, ScriptType, value)
                    CodeLibValue.NumberObject = value
                Else
                    If CodeLibValue IsNot Nothing Then CodeLibValue.Delete()
                End If
            End Set
        End Property
        
        Private Const SCRIPTLOCATION_INDEX As Integer = 13
        
        Public Property ScriptBeforeCodeLib(ByVal ScriptType As ScriptTypes) As Boolean
            Get
                If Properties IsNot Nothing Then
                    Dim MyValue As VALUERow
                    MyValue = Properties.Value(SCRIPTLOCATION_INDEX, ScriptType)
                    If MyValue IsNot Nothing Then Return CBool(MyValue.NumberObject)
                End If
                Return False
            End Get
            Set(value As Boolean)
                If Properties Is Nothing Then MakeProperties()
                Dim MyValue As VALUERow
                MyValue = Properties.Value(SCRIPTLOCATION_INDEX, ScriptType)
                If MyValue Is Nothing Then MyValue = Properties.AddNumberValue(SCRIPTLOCATION_INDEX, ScriptType, value)
                MyValue.NumberObject = value
            End Set
        End Property
        
        Private m_Criteria As System.Collections.ArrayList = Nothing
        Private Const CRITERIACODE_INDEX As Integer = 36
        Private Const CRITERIAFIELD_INDEX As Integer = 37
        
        Public Property Criterias() As RECORDCRITERIA()
            Get
                If m_Criteria Is Nothing Then
                    m_Criteria = New System.Collections.ArrayList
                    Dim CodeValue As VALUERow
                    Dim FieldValue As VALUERow
                    If Properties IsNot Nothing Then
                        Dim Index As Integer = 0
                        Do
                            CodeValue = Properties.Value(CRITERIACODE_INDEX, Index)
                            FieldValue = Properties.Value(CRITERIAFIELD_INDEX, Index)
                            If CodeValue Is Nothing OrElse FieldValue Is Nothing Then
                                Exit Do
                            Else
                                m_Criteria.Add(New RECORDCRITERIA(CodeValue, FieldValue))
                                Index += 1
                            End If
                        Loop Until Index > Integer.MaxValue
                    End If
                End If
                Return m_Criteria.ToArray(GetType(RECORDCRITERIA))
            End Get
            Set(ByVal value As RECORDCRITERIA())
                Do While HasCriteria()
                    RemoveCriteria(0)
                Loop
                If value IsNot Nothing AndAlso value.Length > 0 Then
                    If Properties Is Nothing Then MakeProperties()
                    For Each C As RECORDCRITERIA In value
                        AddCriteria(C.Code, C.Field)
                    Next C
                End If
                ResetSchema()
            End Set
        End Property
        
        Public Function HasCriteria() As Boolean
            Return CriteriaCount() > 0
        End Function
        
        Public Function CriteriaCount() As Integer
            Return Criterias.Length
        End Function
        
        Public Function Criteria(ByVal Order As Integer) As RECORDCRITERIA
            For Each C As RECORDCRITERIA In Criterias()
                If C.Order = Order Then Return C
            Next C
            Return Nothing
        End Function
        
        Public Function AddCriteria(ByVal Code As String, ByVal Field As FIELDRow) As RECORDCRITERIA
            Dim Index As Integer = CriteriaCount()
            If Properties Is Nothing Then MakeProperties()
            Dim ValueCode As VALUERow = Properties.AddTextValue(CRITERIACODE_INDEX, Index, Code, False)
            Dim ValueField As VALUERow = Properties.AddNumberValue(CRITERIAFIELD_INDEX, Index, Field)
            Dim C As RECORDCRITERIA
            C = New RECORDCRITERIA(ValueCode, ValueField)
            m_Criteria.Add(C)
            ResetSchema()
            Return C
        End Function
        
        Public Sub RemoveCriteria(ByVal Order As Integer)
            Dim C As RECORDCRITERIA
            C = Me.Criteria(Order)
            If C IsNot Nothing Then
                m_Criteria.Remove(C)
                If C.CodeVal IsNot Nothing Then C.CodeVal.Delete()
                If C.FieldVal IsNot Nothing Then C.FieldVal.Delete()
            End If

            For Each C In Criterias()
                If C.Order > Order Then
                    If C.CodeVal IsNot Nothing Then C.CodeVal.VALUEORDER -= 1
                    If C.FieldVal IsNot Nothing Then C.FieldVal.VALUEORDER -= 1
                End If
            Next
            ResetSchema()
        End Sub
        
        Private Const BREAKCOUNT_INDEX As Integer = 0
        Private Const BREAKCOUNT_ORDER As Integer = 0
        
        Public Property BreakCount() As Integer
            Get
                If Properties Is Nothing = False Then
                    Dim MyValue As VALUERow = Properties.Value(BREAKCOUNT_INDEX, BREAKCOUNT_ORDER)
                    If MyValue IsNot Nothing Then Return MyValue.NumberObject
                End If
                Return 0
            End Get
            Set(value As Integer)

                If Properties Is Nothing Then
                    MakeProperties()
                End If

                Dim MyValue As VALUERow
                MyValue = Properties.Value(BREAKCOUNT_INDEX, BREAKCOUNT_ORDER)

                If MyValue Is Nothing Then
                    Properties.AddNumberValue(BREAKCOUNT_INDEX, BREAKCOUNT_ORDER, value)
                Else
                    MyValue.NumberObject = value
                End If

                'Führt dazu, dass das Layout-Objekt neu erzeugt wird und gespeichert werden muss!
                ResetSchema()

            End Set
        End Property
        
        Private Const PROPERTY_INDEX As Integer = 0
        Private Const EXTNAME_ORDER As Integer = 13
        
        Public Function HasExternalName() As Boolean
            If Properties IsNot Nothing Then
                Return Properties.Value(PROPERTY_INDEX, EXTNAME_ORDER) IsNot Nothing
            Else
                Return False
            End If
        End Function
        
        Public Property ExternalName() As String
            Get
                If Properties IsNot Nothing Then
                    Dim MyValue As VALUERow
                    MyValue = Properties.Value(PROPERTY_INDEX, EXTNAME_ORDER)
                    If MyValue IsNot Nothing AndAlso Not String.IsNullOrWhiteSpace(MyValue.TextObject) Then Return MyValue.TextObject
                End If
                Return NAME
            End Get
            Set(value As String)

                If Properties Is Nothing Then
                    MakeProperties()
                End If

                Dim MyValue As VALUERow
                MyValue = Properties.Value(PROPERTY_INDEX, EXTNAME_ORDER)

                If MyValue Is Nothing Then
                    Properties.AddTextValue(PROPERTY_INDEX, EXTNAME_ORDER, value, False)
                Else
                    MyValue.TextObject = value
                End If

                'Führt dazu, dass das Layout-Objekt neu erzeugt wird und gespeichert werden muss!
                ResetSchema()

            End Set
        End Property
        
        Private Const DATAVIEW_INDEX As Integer = 45
        Private Const BACKCOLOR_ORDER As Integer = 0
        Private Const FORECOLOR_ORDER As Integer = 1
        
        Public Function HasDataViewBackColor() As Boolean
            If Properties IsNot Nothing Then
                Return Properties.Value(DATAVIEW_INDEX, BACKCOLOR_ORDER) IsNot Nothing AndAlso DataViewBackColor() <> Drawing.Color.Empty
            Else
                Return False
            End If
        End Function
        
        Public Property DataViewBackColor() As System.Drawing.Color
            Get
                If Properties Is Nothing = False Then
                    Dim MyValue As VALUERow = Properties.Value(DATAVIEW_INDEX, BACKCOLOR_ORDER)
                    If MyValue IsNot Nothing Then Return CType(MyValue.ByteObject, System.Drawing.Color)
                End If
                Return Drawing.Color.Empty
            End Get
            Set(value As System.Drawing.Color)

                If Properties Is Nothing Then
                    MakeProperties()
                End If

                Dim MyValue As VALUERow
                MyValue = Properties.Value(DATAVIEW_INDEX, BACKCOLOR_ORDER)

                If MyValue Is Nothing Then
                    Properties.AddByteValue(DATAVIEW_INDEX, BACKCOLOR_ORDER, value)
                Else
                    MyValue.ByteObject = value
                End If
            End Set
        End Property
        
        Public Function HasDataViewForeColor() As Boolean
            If Properties IsNot Nothing Then
                Return Properties.Value(DATAVIEW_INDEX, FORECOLOR_ORDER) IsNot Nothing AndAlso DataViewForeColor() <> Drawing.Color.Empty
            Else
                Return False
            End If
        End Function
        
        Private Const PROPERTYLIB_INDEX As Integer = 8000
        Private Const LIB_ORIGFIELDSEQUENCES_ORDER As Integer = 0
        Private Const LIB_FIELDSEQUENCESDELETED_ORDER As Integer = 1
        Private Const LIB_CROSSREFFIELDSEQUECES_ORDER As Integer = 2
        Private Const XMLNAMESPACE_INDEX As Integer = 50
        Private Const XMLNAMESPACE_ORDER As Integer = 0
        
        Public Event FieldAdded As FieldAddedEventHandler
        Public Event FieldRemoved As FieldRemovedEventHandler
        Public Event FieldMoved As FieldMovedEventHandler
        Public Event FieldNameChanged As FieldNameChangedEventHandler
        
    End Class
    
End Class
