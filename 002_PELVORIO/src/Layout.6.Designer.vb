Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports System.Collections.Generic

Partial Public Class Layout
    Inherits DataSet
    
    Partial Public Class DATALAYOUTRow
        Inherits DataRow
        
        Public Property Schema() As DataSet
            Get
                Dim sch As DataSet = Nothing
                Dim RecRow As LAYOBJECTINFORow = CType(Me.Table.DataSet,Layout).LAYOBJECTINFO.FindByOBJTYPEOBJID(0, Me.ID)
                If Not RecRow Is Nothing Then sch = RecRow.Schema

                Schema = sch
            End Get
            Set(value As DataSet)
                Dim tdiffmgr As Layout = CType(Me.Table.DataSet,Layout)
                Dim LORel As LAYOBJECTINFORow = tdiffmgr.LAYOBJECTINFO.FindByOBJTYPEOBJID(0, Me.ID)
                If Not value Is Nothing Then
                    If LORel Is Nothing Then
                        LORel = tdiffmgr.LAYOBJECTINFO.AddLAYOBJECTINFORow(Me.SITEID, 0, Me.ID, Nothing, 0)
                    End If
                    LORel.Schema = value

                    If tdiffmgr.TBSite.RaiseEvents Then tdiffmgr.RaiseLayoutSchemaChanged(Me)
                    Me.DSSource = Nothing
                Else
                    'Deleting schema object
                    If Not LORel Is Nothing Then
                        If Not LORel.IsOBJDATANull Then LORel.SetOBJDATANull()
                        If tdiffmgr.TBSite.RaiseEvents Then tdiffmgr.RaiseLayoutSchemaChanged(Me)
                        Me.DSSource = Nothing
                    End If
                End If
            End Set
                        
        End Property
        
        
        Public Function HasDSSource() As Boolean
            Dim tdiffmgr As Layout = CType(Me.Table.DataSet,Layout)
            Return Not tdiffmgr.LAYOBJECTINFO.FindByOBJTYPEOBJID(10, Me.ID) Is Nothing AndAlso _
                   Not tdiffmgr.LAYOBJECTINFO.FindByOBJTYPEOBJID(10, Me.ID).IsOBJDATANull AndAlso _
                   tdiffmgr.LAYOBJECTINFO.FindByOBJTYPEOBJID(10, Me.ID).OBJDATA.Length > 0
        End Function
        
        
        Public Property DSSource() As String
            Get
                Dim idrwalissrc As String = Nothing
                Dim RecRow As LAYOBJECTINFORow = CType(Me.Table.DataSet,Layout).LAYOBJECTINFO.FindByOBJTYPEOBJID(10, Me.ID)
                If Not RecRow Is Nothing Then idrwalissrc = RecRow.DSSource

                DSSource = idrwalissrc
            End Get
            Set(value As String)
                Dim tdiffmgr As Layout = CType(Me.Table.DataSet,Layout)
                Dim LORel As LAYOBJECTINFORow = tdiffmgr.LAYOBJECTINFO.FindByOBJTYPEOBJID(10, Me.ID)
                Dim RecompileNeeded As Boolean = False
                If Not String.IsNullOrEmpty(value) Then
                    If LORel Is Nothing Then
                        LORel = tdiffmgr.LAYOBJECTINFO.AddLAYOBJECTINFORow(Me.SITEID, 10, Me.ID, Nothing, 0)
                    End If
                    If LORel.DSSource <> value Then
                        LORel.DSSource = value
                        RecompileNeeded = True
                    End If
                Else
                    'Delete Source
                    If Not LORel Is Nothing AndAlso Not LORel.IsOBJDATANull Then LORel.SetOBJDATANull()
                    RecompileNeeded = True
                End If
                If RecompileNeeded Then
                    If tdiffmgr.TBScripts IsNot Nothing Then ResetSource()
                End If
            End Set
        End Property
        
        Public Enum ScriptTypes As Integer
            
            PostRead = 20
            
            PreMap = 21
            
            PostMap = 22
            
            PreWrite = 23
            
        End Enum
        
        Public Function ScriptName(ScriptType As ScriptTypes) As String
            Select Case ScriptType
            Case ScriptTypes.PostRead : Return TBGlobals.TBCompiler.MakeValidName(String.Format("PostRead{0}{1}", Me.ID, ScriptType.ToString))
            Case ScriptTypes.PreMap : Return TBGlobals.TBCompiler.MakeValidName(String.Format("PostRead{0}{1}", Me.ID, ScriptType.ToString))
            Case ScriptTypes.PostMap : Return TBGlobals.TBCompiler.MakeValidName(String.Format("PostRead{0}{1}", Me.ID, ScriptType.ToString))
            Case ScriptTypes.PreWrite : Return TBGlobals.TBCompiler.MakeValidName(String.Format("PostRead{0}{1}", Me.ID, ScriptType.ToString))
            Case Else : Return Nothing
            End Select
        End Function
        
        Public Function HasScript(ScriptType As ScriptTypes) As Boolean
            Dim tdiffmgr As Layout = CType(Me.Table.DataSet,Layout)
            Return Not tdiffmgr.LAYOBJECTINFO.FindByOBJTYPEOBJID(CInt(ScriptType), Me.ID) Is Nothing AndAlso _
                   Not tdiffmgr.LAYOBJECTINFO.FindByOBJTYPEOBJID(CInt(ScriptType), Me.ID).IsOBJDATANull AndAlso _
                   tdiffmgr.LAYOBJECTINFO.FindByOBJTYPEOBJID(CInt(ScriptType), Me.ID).OBJDATA.Length > 0
        End Function
        
        
        Public Property Script(ScriptType As ScriptTypes) As String
            Get
                Dim idrwalissrc As String = Nothing
                Dim RecRow As LAYOBJECTINFORow = CType(Me.Table.DataSet,Layout).LAYOBJECTINFO.FindByOBJTYPEOBJID(CInt(ScriptType), Me.ID)
                If Not RecRow Is Nothing Then idrwalissrc = RecRow.Source

                Script = idrwalissrc
            End Get
            Set(value As String)
                Dim tdiffmgr As Layout = CType(Me.Table.DataSet,Layout)
                Dim LORel As LAYOBJECTINFORow = tdiffmgr.LAYOBJECTINFO.FindByOBJTYPEOBJID(CInt(ScriptType), Me.ID)
                Dim RecompileNeeded As Boolean = False
                If Not String.IsNullOrEmpty(value) Then
                    If LORel Is Nothing Then
                        LORel = tdiffmgr.LAYOBJECTINFO.AddLAYOBJECTINFORow(Me.SITEID, CInt(ScriptType), Me.ID, Nothing, 0)
                    End If
                    If LORel.Source <> value Then
                        LORel.Source = value
                        RecompileNeeded = True
                    End If
                Else
                    'Delete Source
                    If Not LORel Is Nothing AndAlso Not LORel.IsOBJDATANull Then LORel.SetOBJDATANull()
                    RecompileNeeded = True
                End If
                If RecompileNeeded Then
                    If tdiffmgr.TBSite.RaiseEvents Then tdiffmgr.RaiseLayoutSourceChanged(Me, ScriptType)
                    ResetSource()
                End If
            End Set
        End Property
        
        Friend Sub ResetSource()
            Dim tdiffmgr As Layout = CType(Me.Table.DataSet,Layout)
            If tdiffmgr.TBScripts Is Nothing Then Exit Sub
            Dim ri As RTScripts.RUNTIMESCRIPTITEMRow
            Dim op As RTScripts.RUNTIMESCRIPTOPRow
            For Each SGRow In tdiffmgr.TBScripts.ScriptGroups()
                For Each TSRow In SGRow.Scripts(RTScripts.RUNTIMESCRIPTRow.RUNTIMESCRIPTSorts.None)
                    For Each ri In TSRow.ScriptItems(False, False)
                        If ri.Type = TBGlobals.RTScriptItemTypes.Data Then
                            For Each op In ri.Ops(False)
                                If ri.Layout Is Me AndAlso Not op.Operation = TBGlobals.RTScriptItemOps.Exec Then op.Source = Nothing
                                If op.Operation = TBGlobals.RTScriptItemOps.Map AndAlso
                                    Not op.ScriptItemFrom Is Nothing AndAlso op.ScriptItemFrom.Layout Is Me Then op.Source = Nothing
                            Next
                        End If
                    Next
                Next
            Next
        End Sub
        
        Private Sub MakeProperties()
            Dim td As Layout = CType(Me.Table.DataSet, Layout)
            If Me.PROPERTIESRow Is Nothing Then
                Dim prow As PROPERTIESRow = td.PROPERTIES.NewPROPERTIESRow
                prow.SITEID = Me.SITEID
                prow.ID = 0
                prow.DatasetType = TBGlobals.DatasetTypes.DSLayout
                prow.NAME = "AL" & Me.NAME


                prow.VALUESETRow = td.VALUESET.AddVALUESETRow(Me.SITEID, 0, 0, "PL" & Me.NAME)

                td.PROPERTIES.AddPROPERTIESRow(prow)

                Me.PROPERTIESRow = prow
            End If
        End Sub
        Public Sub MakePropertiesLike(ByVal copyProp As PROPERTIESRow)
            Dim td As Layout = CType(Me.Table.DataSet, Layout)
            If copyProp Is Nothing OrElse Not Me.PROPERTIESRow Is Nothing Then Exit Sub
            If Me.SITEID = copyProp.SITEID Then MakeProperties() : Exit Sub

            Dim prow As PROPERTIESRow = td.PROPERTIES.NewPROPERTIESRow
            prow.SITEID = Me.SITEID
            prow.ID = 0
            prow.DatasetType = copyProp.DatasetType
            prow.NAME = "AL" & Me.NAME

            Dim pv As VALUESETRow = td.VALUESET.NewVALUESETRow
            pv.SITEID = Me.SITEID : pv.ID = 0
            pv.DSTYPE = copyProp.DSTYPE
            pv.NAME = "PL" & Me.NAME
            td.VALUESET.AddVALUESETRow(pv)
            prow.VALUESETRow = pv
            TBGlobals.SetAddLikeObject(pv.SITEID, copyProp.VALUESETRow.ID, pv)

            td.PROPERTIES.AddPROPERTIESRow(prow)
            Me.PROPERTIESRow = prow
            TBGlobals.SetAddLikeObject(prow.SITEID, copyProp.ID, prow)
        End Sub
        Public Function AddProperty(Name As String, ValueSet As VALUESETRow) As PROPERTIESRow
            If Me.Properties Is Nothing Then MakeProperties()
            Properties.VALUESETRow.Delete()
            Properties.NAME = Name
            Properties.VALUESETRow = ValueSet
            Return Properties
        End Function
        Public Function AddProperty(ValueIndex As Integer, ValueOrder As Integer, ByVal NumObject As Object, TextValue As String) As VALUERow
            If Properties Is Nothing Then MakeProperties()
            Return Properties.AddValue(ValueIndex, ValueOrder, NumObject, TextValue)
        End Function
        Public Function AddProperty(ValueIndex As Integer, ValueOrder As Integer, ValueType As TBGlobals.ValueTypes, NumValue As Decimal, TextValue As String) As VALUERow
            If Properties Is Nothing Then MakeProperties()
            Return Properties.AddValue(ValueIndex, ValueOrder, ValueType, NumValue, TextValue)
        End Function

        Public Event RecordSetAdded As RecordSetAddedEventHandler
        Public Event RecordSetRemoved As RecordSetRemovedEventHandler
        Public Event RecordListChanged As RecordListChangedEventHandler
        Public Event RecordNameChanged As RecordNameChangedEventHandler
        Public Event RecordTypeChanged As RecordTypeChangedEventHandler

        Friend Sub RaiseRecordSetAdded(RecSet As RECORDSETRow)
            RaiseEvent RecordSetAdded(Me, RecSet)
        End Sub
        Friend Sub RaiseRecordSetRemoved(RecSet As RECORDSETRow)
            RaiseEvent RecordSetRemoved(Me, RecSet)
        End Sub
        Friend Sub RaiseRecordListChanged(RecSet As RECORDSETRow)
            RaiseEvent RecordListChanged(Me, RecSet)
        End Sub
        Friend Sub RaiseRecordNameChanged(Record As RECORDRow, NewName As String)
            RaiseEvent RecordNameChanged(Me, Record, NewName)
        End Sub
        Friend Sub RaiseRecordTypeChanged(Record As RECORDRow, NewType As TBGlobals.RecTypes)
            RaiseEvent RecordTypeChanged(Me, Record, NewType)
        End Sub

        Public Delegate Sub RecordListChangedEventHandler(Layout As DATALAYOUTRow, RecSet As RECORDSETRow)
        Public Delegate Sub RecordNameChangedEventHandler(Layout As DATALAYOUTRow, Record As RECORDRow, NewName As String)
        Public Delegate Sub RecordSetAddedEventHandler(Layout As DATALAYOUTRow, RecSet As RECORDSETRow)
        Public Delegate Sub RecordSetRemovedEventHandler(Layout As DATALAYOUTRow, RecSet As RECORDSETRow)
        Public Delegate Sub RecordTypeChangedEventHandler(Layout As DATALAYOUTRow, Record As RECORDRow, NewType As TBGlobals.RecTypes)
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class RECORDSETRow
        Inherits DataRow
        
        Private tableRECORDSET As RECORDSETDataTable
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableRECORDSET = CType(Me.Table,RECORDSETDataTable)
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property SITEID() As Integer
            Get
                Return CType(Me(Me.tableRECORDSET.SITEIDColumn),Integer)
            End Get
            Set(value As Integer)
                Me(Me.tableRECORDSET.SITEIDColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ID() As Decimal
            Get
                Return CType(Me(Me.tableRECORDSET.IDColumn),Decimal)
            End Get
            Set(value As Decimal)
                Me(Me.tableRECORDSET.IDColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property NAME() As String
            Get
                Try 
                    Return CType(Me(Me.tableRECORDSET.NAMEColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Das Feld ""NAME"" befindet sich in der DBNull.Value-Zust"& _ 
                            "and.", e)
                End Try
            End Get
            Set(value As String)
                Me(Me.tableRECORDSET.NAMEColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property PARENTSETID() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRECORDSET.PARENTSETIDColumn),Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Das Feld ""PARENTSETID"" befindet sich in der DBNull.Value-"& _ 
                            "Zustand.", e)
                End Try
            End Get
            Set(value As Decimal)
                Me(Me.tableRECORDSET.PARENTSETIDColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property RECORDSETRowParent() As RECORDSETRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("FK_RS_IDIPARENTSET")),RECORDSETRow)
            End Get
            Set(value As RECORDSETRow)
                Me.SetParentRow(value, Me.Table.ParentRelations("FK_RS_IDIPARENTSET"))
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function IsNAMENull() As Boolean
            Return Me.IsNull(Me.tableRECORDSET.NAMEColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub SetNAMENull()
            Me(Me.tableRECORDSET.NAMEColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function IsPARENTSETIDNull() As Boolean
            Return Me.IsNull(Me.tableRECORDSET.PARENTSETIDColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub SetPARENTSETIDNull()
            Me(Me.tableRECORDSET.PARENTSETIDColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function GetRECORDSETRows() As RECORDSETRow()
            If (Me.Table.ChildRelations("FK_RS_IDIPARENTSET") Is Nothing) Then
                Return New RECORDSETRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("FK_RS_IDIPARENTSET")),RECORDSETRow())
            End If
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function GetDATALAYOUTRows() As DATALAYOUTRow()
            If (Me.Table.ChildRelations("FK_DL_IDIRECORDSET") Is Nothing) Then
                Return New DATALAYOUTRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("FK_DL_IDIRECORDSET")),DATALAYOUTRow())
            End If
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function GetRECORDLISTRowsByFK_RL_IDISUBSET() As RECORDLISTRow()
            If (Me.Table.ChildRelations("FK_RL_IDISUBSET") Is Nothing) Then
                Return New RECORDLISTRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("FK_RL_IDISUBSET")),RECORDLISTRow())
            End If
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function GetRECORDLISTRowsByFK_RL_IDIRECORDSET() As RECORDLISTRow()
            If (Me.Table.ChildRelations("FK_RL_IDIRECORDSET") Is Nothing) Then
                Return New RECORDLISTRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("FK_RL_IDIRECORDSET")),RECORDLISTRow())
            End If
        End Function
        
        Friend Sub ResetSchema()
            Dim dl As DATALAYOUTRow
            Dim ResetQueue As New Queue(Of DATALAYOUTRow)
            For Each dl In DataLayouts()
                If Not ResetQueue.Contains(dl) Then ResetQueue.Enqueue(dl)
            Next
            While ResetQueue.Count > 0
                ResetQueue.Dequeue().Schema = Nothing
            End While
        End Sub
        
        Friend Sub ResequenceFields(ByRef Modified As Boolean)
            For Each rl As RECORDLISTRow In RecordList(True)
                rl.ResequenceFields(Modified)
            Next
        End Sub
        
        Public Function DataLayouts() As DATALAYOUTRow()
            Dim TopSet As RECORDSETRow = Me
            Do While TopSet.ParentSet IsNot Nothing
                TopSet = TopSet.ParentSet
            Loop
            Return TopSet.GetDATALAYOUTRows()
        End Function
        
        Public Property ParentSet() As RECORDSETRow
            Get
                Return RECORDSETRowParent
            End Get
            Set(value As RECORDSETRow)
                If value IsNot Nothing Then
                    RECORDSETRowParent = value
                Else
                    SetPARENTSETIDNull()
                End If
            End Set
        End Property
        
        Public Function ParentRecList() As RECORDLISTRow
            If ParentSet IsNot Nothing Then
                Return ParentSet.FindRecordList(Me)
            Else
                Return Nothing
            End If
        End Function
        
        Public Function RecordList(Optional Sorted As Boolean = True) As RECORDLISTRow()
            Dim AllRecs As RECORDLISTRow() = GetRECORDLISTRowsByFK_RL_IDIRECORDSET()
            Dim Recs As RECORDLISTRow() = AllRecs.Where(Function(rec) rec.RowState <> DataRowState.Deleted AndAlso Not rec.RowState = DataRowState.Detached).ToArray()
            If Sorted Then Array.Sort(Recs)
            Return Recs
        End Function
        
    End Class
    
End Class
