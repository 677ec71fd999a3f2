Option Strict Off
Option Explicit On

Partial Public Class Mappings
    Inherits Global.System.Data.DataSet
    
    Partial Public Class MAPFROMSETRow
        Inherits Global.System.Data.DataRow
        
        Public Enum MAPFROMTRANSDefaults
            Input
            [Nothing]
            Constant
        End Enum
        
        Public Function MakeTransTable(ByVal ToField As Layout.FIELDRow) As UserTables.TABLELAYOUTRow
            Dim newTable As UserTables.TABLELAYOUTRow = CType(Me.Table.DataSet,Mappings).TBUserTables.TABLELAYOUT.AddTableLayout(Me.SITEID, String.Format(hy.ES,Me.ID), TBGlobals.DataObject.Data, hy.er, 0)
            Dim fromMap As MAPFROMRow
            Dim fromField As Layout.FIELDRow
            Dim fromTableField As UserTables.TABLEFIELDRow
            Dim length As Integer = 0
            Dim value As MAPVALUERow
            If Me.MapFroms.Length = 1 AndAlso Me.MapFroms(0).IsFromAnyField Then
                fromMap = Me.MapFroms(0)
                If fromMap.IsFromDLField Then
                    fromField = Me.MapFromDLFields(0) 'fields of layout or tables, so evaluations are simple
                    length = IIf(fromMap.Length > 0, fromMap.Length, fromField.Length)
                ElseIf fromMap.IsFromTblField Then
                    fromTableField = Me.MapFromTblFields(0) 'fields of layout or tables, so evaluations are simple
                    length = IIf(fromMap.Length > 0, fromMap.Length, fromTableField.LENGTH)
                Else
                    Throw New Exception(hy.eS3)
                End If

            Else

                For Each fromMap In Me.MapFroms
                    If fromMap.IsFromDLField Then
                        fromField = CType(fromMap.MapFrom, Layout.FIELDRow)
                        length += IIf(fromMap.Length > 0, fromMap.Length, fromField.Length)
                    ElseIf fromMap.IsFromTblField Then
                        fromTableField = CType(fromMap.MapFrom, UserTables.TABLEFIELDRow)
                        length += IIf(fromMap.Length > 0, fromMap.Length, fromTableField.LENGTH)
                    Else
                        If fromMap.IsFromConstant Then
                            If fromMap.Length > 0 Then
                                length += fromMap.Length
                            ElseIf fromMap.IsFromDLField Then
                                fromField = CType(fromMap.MapFrom, Layout.FIELDRow)
                                length += fromField.Length
                            ElseIf fromMap.IsFromTblField Then
                                fromTableField = CType(fromMap.MapFrom, UserTables.TABLEFIELDRow)
                                length += fromTableField.LENGTH
                            Else
                                Select Case fromMap.MapFrom.ToString
                                    Case hy.ee, hy.eF, hy.eG, hy.ef2, hy.eg2, hy.eH, hy.eh2, hy.eI
                                        length += 10
                                    Case Else
                                        length += fromMap.MapFrom.ToString.Length
                                End Select
                            End If
                        Else
                            length += 1
                        End If
                    End If
                Next
            End If

            'add field
            newTable.AddField(hy.eJ, hy.ej2, hy.c, hy.c, TBGlobals.DataTypes.String, length, 0, True, 0)
            If Not ToField Is Nothing Then
                newTable.AddField(hy.eK,
                                  hy.ek2, hy.c, ToField.CurrentFormat.Format, ToField.TypeOfData, ToField.Length, ToField.Decimals, False, 0)
            Else
                newTable.AddField(hy.eK,
                                  hy.ek2, hy.c, hy.K, TBGlobals.DataTypes.String, Math.Max(length, 250), 0, False, 0)
            End If

            newTable.CaseSensitive = True
            newTable.GenerateCode()
            If Me(False) Is Nothing Then Me.MakeProperties()
            value = Me(False).Value(0, 8)
            If value Is Nothing Then
                Me(False).AddNumberValue(0, 8, newTable)
            Else
                value.NumberObject = newTable
            End If
            Return newTable
        End Function

        Public Property TranslationDefaultType() As MAPFROMSETRow.MAPFROMTRANSDefaults
            Get
                Dim value As MAPVALUERow
                If Not Me(False) Is Nothing Then
                    value = Me(False).Value(0, Me.TRANSLATE_DEFAULT_ORDER)
                    If Not value Is Nothing Then
                        Return CType(value.NumberObject, MAPFROMSETRow.MAPFROMTRANSDefaults)
                    End If
                End If
                Return MAPFROMSETRow.MAPFROMTRANSDefaults.Input
            End Get
            Set(ByVal Value As MAPFROMSETRow.MAPFROMTRANSDefaults)
                If Me(False) Is Nothing Then Me.MakeProperties()
                Dim val As MAPVALUERow = Me(False).Value(0, Me.TRANSLATE_DEFAULT_ORDER)
                If Not val Is Nothing Then
                    val.NumberObject = CInt(Value)
                Else
                    Me(False).AddNumberValue(0, Me.TRANSLATE_DEFAULT_ORDER, CInt(Value))
                End If

            End Set
        End Property
        Public Property TranslationDefault() As String
            Get
                Dim value As MAPVALUERow
                If Not Me(False) Is Nothing Then
                    value = Me(False).Value(0, TRANSLATE_DEFAULT_ORDER)
                    If Not value Is Nothing AndAlso Me.TranslationDefaultType = MAPFROMSETRow.MAPFROMTRANSDefaults.Constant Then
                        Return value.TextObject
                    End If
                End If
                Return hy.c
            End Get
            Set(ByVal Value As String)
                If Me(False) Is Nothing Then Me.MakeProperties()
                Dim val As MAPVALUERow = Me(False).Value(0, Me.TRANSLATE_DEFAULT_ORDER)
                If Not val Is Nothing Then
                    val.TextObject = Value
                Else
                    Me(False).AddTextValue(0, Me.TRANSLATE_DEFAULT_ORDER, Value, False)
                End If
            End Set
        End Property
        'the difference is that these values have only one value - a number with a table layout object in numberobject

        Public Sub RemoveReplacementsTable()
            Dim layout As UserTables.TABLELAYOUTRow = Nothing
            If Not Me(False) Is Nothing Then
                Dim val As MAPVALUERow = Me(False).Value(0, 9)
                If Not val Is Nothing Then
                    layout = CType(val.NumberObject, UserTables.TABLELAYOUTRow)
                    val.NumberObject = Nothing
                    If Not layout Is Nothing Then
                        layout.Delete()
                    End If
                End If
            End If

        End Sub
        Public Function HasReplacements() As Boolean
            If Me(False) Is Nothing Then Return False
            Dim val As MAPVALUERow = Me(False).Value(0, 9)
            If val Is Nothing OrElse val.NumberObject Is Nothing Then Return False
            Return True
        End Function
        Public Property Replacements() As UserTables.TABLELAYOUTRow
            Get

                Dim layout As UserTables.TABLELAYOUTRow = Nothing
                If Not Me(False) Is Nothing Then
                    Dim val As MAPVALUERow = Me(False).Value(0, 9)
                    If Not val Is Nothing AndAlso Not val.NumberObject Is Nothing Then
                        layout = CType(val.NumberObject, UserTables.TABLELAYOUTRow)
                    End If
                End If
                Return layout
            End Get
            Set(ByVal Value As UserTables.TABLELAYOUTRow)
                Dim layout As UserTables.TABLELAYOUTRow = Nothing, val As MAPVALUERow = Nothing
               
                If Not Me(False) Is Nothing Then
                 

                    val = Me(False).Value(0, 9)
                    If Not val Is Nothing Then
                        layout = CType(val.NumberObject, UserTables.TABLELAYOUTRow)
                     
                    End If
                End If

                If Not layout Is Nothing Then
                    RemoveReplacementsTable()
                End If
                If Not Value Is Nothing Then
                    Dim copy As New DataSet
                    Value.GetData(copy)
                    If Not copy Is Nothing AndAlso copy.Tables(0).Rows.Count > 0 Then

                        Dim dataLayout As Mappings = Me.Table.DataSet
                        'import the data defined in the replacements as a demonstration
                        Dim row As TableData.TBLDATARow = dataLayout.TBUserTables.TBTableData.TBLDATA.FindByTBLID(Value.ID)
                        Dim newLayout As UserTables.TABLELAYOUTRow = dataLayout.TBUserTables.TABLELAYOUT.AddTableLayoutLike(Value, row, False, False, Nothing)
                        If Me(False) Is Nothing Then Me.MakeProperties()
                        val = Me(False).Value(0, 9)
                        If val Is Nothing Then
                            Me(False).AddNumberValue(0, 9, newLayout)
                        Else
                            val.NumberObject = newLayout
                        End If
                    End If
                End If
            End Set
        End Property
        Public Function MakeReplaceTable(ByVal ToField As Layout.FIELDRow) As UserTables.TABLELAYOUTRow
            Dim newTable As UserTables.TABLELAYOUTRow = CType(Me.Table.DataSet,Mappings).TBUserTables.TABLELAYOUT.AddTableLayout(Me.SITEID, String.Format(hy.Es2,Me.ID), TBGlobals.DataObject.Review, hy.es4, 0)
            Dim fromMap As MAPFROMRow
            Dim fromField As Layout.FIELDRow
            Dim fromTableField As UserTables.TABLEFIELDRow
            Dim length As Integer = 0
            Dim value As MAPVALUERow
            If Me.MapFroms.Length = 1 AndAlso Me.MapFroms(0).IsFromAnyField Then
                fromMap = Me.MapFroms(0)
                If fromMap.IsFromDLField Then
                    fromField = Me.MapFromDLFields(0) 'fields of layout or tables, so evaluations are simple
                    length = IIf(fromMap.Length > 0, fromMap.Length, fromField.Length)
                ElseIf fromMap.IsFromTblField Then
                    fromTableField = Me.MapFromTblFields(0) 'fields of layout or tables, so evaluations are simple
                    length = IIf(fromMap.Length > 0, fromMap.Length, fromTableField.LENGTH)
                Else
                    Throw New Exception(hy.eS3)
                End If

            Else

                For Each fromMap In Me.MapFroms
                    If fromMap.IsFromDLField Then
                        fromField = CType(fromMap.MapFrom, Layout.FIELDRow)
                        length += IIf(fromMap.Length > 0, fromMap.Length, fromField.Length)
                    ElseIf fromMap.IsFromTblField Then
                        fromTableField = CType(fromMap.MapFrom, UserTables.TABLEFIELDRow)
                        length += IIf(fromMap.Length > 0, fromMap.Length, fromTableField.LENGTH)
                    Else
                        If fromMap.Length > 0 Then
                            length += fromMap.Length
                        ElseIf fromMap.IsFromDLField Then
                            fromField = CType(fromMap.MapFrom, Layout.FIELDRow)
                            length += fromField.Length
                        ElseIf fromMap.IsFromTblField Then
                            fromTableField = CType(fromMap.MapFrom, UserTables.TABLEFIELDRow)
                            length += fromTableField.LENGTH
                        Else
                            Select Case fromMap.MapFrom.ToString
                                Case hy.ee, hy.eF, hy.eG, hy.ef2, hy.eg2, hy.eH, hy.eh2, hy.eI
                                    length += 10
                                Case Else
                                    length += fromMap.MapFrom.ToString.Length
                            End Select
                        End If
                    End If
                Next
            End If

            'add field
            newTable.AddField(hy.eL, hy.el2, hy.c, hy.c, TBGlobals.DataTypes.String, length, 0, True, 0)
           If Not ToField Is Nothing Then
                newTable.AddField(hy.eM,
                                  hy.em2, hy.c, ToField.CurrentFormat.Format, ToField.TypeOfData, ToField.Length, ToField.Decimals, False, 0)
            Else
                newTable.AddField(hy.eM,
                                  hy.em2, hy.c, hy.K, TBGlobals.DataTypes.String, Math.Max(length, 250), 0, False, 0)
            End If

            newTable.CaseSensitive = True
            newTable.GenerateCode()
            If Me(False) Is Nothing Then Me.MakeProperties()
            value = Me(False).Value(0, 9)
            If value Is Nothing Then
                Me(False).AddNumberValue(0, 9, newTable)
            Else
                value.NumberObject = newTable
            End If
            Return newTable
        End Function
        
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class MAPPINGRow
        Inherits Global.System.Data.DataRow
        
        Private tableMAPPING As MAPPINGDataTable
        
        Private m_bFireEvents As Boolean = True
        Private m_bMissedEvent As Boolean = False
        
        Private Const PROPERTY_INDEX As Integer = 0
        Private Const EDITABLE_ORDER As Integer = 2
        Private Const MFS_TRANSLATE_ORDER As Integer = 8
        Private Const MFS_REPLACE_ORDER As Integer = 9
        
        Public Event MappingChanged As MappingChangedEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableMAPPING = CType(Me.Table,MAPPINGDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property SITEID() As Integer
            Get
                Return CType(Me(Me.tableMAPPING.SITEIDColumn),Integer)
            End Get
            Set
                Me(Me.tableMAPPING.SITEIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ID() As Decimal
            Get
                Return CType(Me(Me.tableMAPPING.IDColumn),Decimal)
            End Get
            Set
                Me(Me.tableMAPPING.IDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property MAPPINGGROUPID() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableMAPPING.MAPPINGGROUPIDColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(hy.eU, e)
                End Try
            End Get
            Set
                Me(Me.tableMAPPING.MAPPINGGROUPIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property NAME() As String
            Get
                Try 
                    Return CType(Me(Me.tableMAPPING.NAMEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(hy.eu2, e)
                End Try
            End Get
            Set
                Me(Me.tableMAPPING.NAMEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property SEQUENCE() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableMAPPING.SEQUENCEColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(hy.eV, e)
                End Try
            End Get
            Set
                Me(Me.tableMAPPING.SEQUENCEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property MAPFROMSETID() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableMAPPING.MAPFROMSETIDColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(hy.ev2, e)
                End Try
            End Get
            Set
                Me(Me.tableMAPPING.MAPFROMSETIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property MAPTOID() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableMAPPING.MAPTOIDColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(hy.eW, e)
                End Try
            End Get
            Set
                Me(Me.tableMAPPING.MAPTOIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property PROPID() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableMAPPING.PROPIDColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(hy.ew2, e)
                End Try
            End Get
            Set
                Me(Me.tableMAPPING.PROPIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property MAPPINGGROUPRow() As MAPPINGGROUPRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations(hy.bn)),MAPPINGGROUPRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations(hy.bn))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property MAPFROMSETRow() As MAPFROMSETRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations(hy.bO)),MAPFROMSETRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations(hy.bO))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property MAPPROPERTIESRow() As MAPPROPERTIESRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations(hy.bo2)),MAPPROPERTIESRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations(hy.bo2))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function IsMAPPINGGROUPIDNull() As Boolean
            Return Me.IsNull(Me.tableMAPPING.MAPPINGGROUPIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub SetMAPPINGGROUPIDNull()
            Me(Me.tableMAPPING.MAPPINGGROUPIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function IsNAMENull() As Boolean
            Return Me.IsNull(Me.tableMAPPING.NAMEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub SetNAMENull()
            Me(Me.tableMAPPING.NAMEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function IsSEQUENCENull() As Boolean
            Return Me.IsNull(Me.tableMAPPING.SEQUENCEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub SetSEQUENCENull()
            Me(Me.tableMAPPING.SEQUENCEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function IsMAPFROMSETIDNull() As Boolean
            Return Me.IsNull(Me.tableMAPPING.MAPFROMSETIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub SetMAPFROMSETIDNull()
            Me(Me.tableMAPPING.MAPFROMSETIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function IsMAPTOIDNull() As Boolean
            Return Me.IsNull(Me.tableMAPPING.MAPTOIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub SetMAPTOIDNull()
            Me(Me.tableMAPPING.MAPTOIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function IsPROPIDNull() As Boolean
            Return Me.IsNull(Me.tableMAPPING.PROPIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub SetPROPIDNull()
            Me(Me.tableMAPPING.PROPIDColumn) = Global.System.Convert.DBNull
        End Sub

        Public Property FireChangeEvents() As Boolean
            Get
                Return m_bFireEvents
            End Get
            Set(ByVal value As Boolean)
                m_bFireEvents = value
                If value Then
                    If m_bMissedEvent Then
                        RaiseEvent MappingChanged(Me)
                    End If
                    m_bMissedEvent = False
                End If
            End Set
        End Property

        Public Function AddFromSetLike(ByVal MS As MAPPINGSETRow, ByVal OldMFS As MAPFROMSETRow, ByVal dsLayout As Layout, ByVal dsUserTables As UserTables, ByVal dsTableData As TableData) As MAPFROMSETRow
            Dim dataMappings As Mappings = CType(Me.Table.DataSet, Mappings)
            Dim newSet As MAPFROMSETRow = dataMappings.MAPFROMSET.NewMAPFROMSETRow()
            Dim oldTransLayout, oldReplaceLayout, newLayout As UserTables.TABLELAYOUTRow
            Dim data As TableData.TBLDATARow
            Dim oldValue, newValue As MAPVALUERow
            With newSet
                .SITEID = Me.SITEID
                .ID = 0
                If OldMFS.IsNAMENull() Then
                    .SetNAMENull()
                Else
                    .NAME = OldMFS.NAME
                End If
                .MakePropertiesLike(OldMFS(False))
            End With
            dataMappings.MAPFROMSET.AddMAPFROMSETRow(newSet)
            TBGlobals.SetAddLikeObject(newSet.SITEID, OldMFS.ID, newSet)
            For Each fromMap As MAPFROMRow In OldMFS.MapFroms
                newSet.AddFromLike(fromMap, MS, dsLayout, dsUserTables, dsTableData, -1)
            Next
            If Not OldMFS(False) Is Nothing Then
                For Each oldValue In OldMFS(False).Values(True)
                    newSet(False).AddValueLike(oldValue)
                Next
                'copy the translation table
                oldValue = OldMFS(False).Value(0, MFS_TRANSLATE_ORDER)
                If Not oldValue Is Nothing AndAlso oldValue.NumType = TBGlobals.ValueTypes.vtTableLayout AndAlso Not oldValue.IsVALUENUMBERNull() Then
                    oldTransLayout = dsUserTables.TABLELAYOUT.FindByID(oldValue.VALUENUMBER)
                    If Not oldTransLayout Is Nothing Then
                        data = dsTableData.TBLDATA.FindByTBLID(oldTransLayout.ID)
                        newLayout = dataMappings.TBUserTables.TABLELAYOUT.AddTableLayoutLike(oldTransLayout, data, False, False, String.Format(hy.ES, newSet.ID))
                        newValue = newSet(False).Value(0, MFS_TRANSLATE_ORDER)
                        If newValue Is Nothing Then
                            newValue = newSet(False).AddNumberValue(oldValue.VALUEINDEX, oldValue.VALUEORDER, newLayout)
                        End If
                        newValue.NumberObject = newLayout
                    End If
                End If
                'copy the replacement table
                oldValue = OldMFS(False).Value(0, MFS_REPLACE_ORDER)
                If Not oldValue Is Nothing AndAlso oldValue.NumType = TBGlobals.ValueTypes.vtTableLayout AndAlso Not oldValue.IsVALUENUMBERNull() Then
                    oldReplaceLayout = dsUserTables.TABLELAYOUT.FindByID(oldValue.VALUENUMBER)
                    If Not oldReplaceLayout Is Nothing Then
                        data = dsTableData.TBLDATA.FindByTBLID(oldReplaceLayout.ID)
                        newLayout = dataMappings.TBUserTables.TABLELAYOUT.AddTableLayoutLike(oldReplaceLayout, data, False, False, String.Format(hy.Es2, newSet.ID))
                        newValue = newSet(False).Value(0, MFS_REPLACE_ORDER)
                        If newValue Is Nothing Then
                            newValue = newSet(False).AddNumberValue(oldValue.VALUEINDEX, oldValue.VALUEORDER, newLayout)
                        End If
                        newValue.NumberObject = newLayout
                    End If
                End If
            End If
            Me.MAPFROMSETRow = newSet
            Return newSet
        End Function

    End Class
    
End Class
