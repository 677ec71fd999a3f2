Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports System.Xml.Serialization
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Drawing
Imports System.Linq

Partial Public Class Layout
    Inherits DataSet
    
    Partial Public Class RECORDRow
        Inherits DataRow
        
        ''' <summary>
        ''' Foreground color used in View
        ''' </summary>
        Public Property DataViewForeColor() As Color
            Get
                If Properties IsNot Nothing Then
                    Dim oValueRow As VALUERow = Properties.Value(DataView_Index, 1)
                    If oValueRow IsNot Nothing Then
                        Return oValueRow.ByteObject
                    End If
                End If
                Return Color.Empty
            End Get
            Set(ByVal value As Color)
                If Properties Is Nothing Then MakeProperties()
                Dim oValueRow As VALUERow = Properties.Value(DataView_Index, 1)
                If oValueRow Is Nothing Then
                    Properties.AddByteValue(DataView_Index, 1, value)
                Else
                    oValueRow.ByteObject = value
                End If
            End Set
        End Property
        
        Public Property OrigFieldSequences() As System.Collections.Generic.Dictionary(Of Decimal, Integer)
            Get
                If Properties IsNot Nothing Then
                    Dim oValueRow As VALUERow = Properties.Value(PROPERTYLIB_INDEX, 0)
                    If oValueRow IsNot Nothing Then
                        Return DirectCast(oValueRow.ByteObject, System.Collections.Generic.Dictionary(Of Decimal, Integer))
                    End If
                End If
                Return Nothing
            End Get
            Set(ByVal value As System.Collections.Generic.Dictionary(Of Decimal, Integer))
                If Properties Is Nothing Then MakeProperties()
                Dim oValueRow As VALUERow = Properties.Value(PROPERTYLIB_INDEX, 0)
                If oValueRow Is Nothing Then
                    Properties.AddByteValue(PROPERTYLIB_INDEX, 0, value)
                Else
                    oValueRow.ByteObject = value
                End If
            End Set
        End Property
        
        Public Property FieldSequencesDeleted() As Integer()
            Get
                If Properties IsNot Nothing Then
                    Dim oValueRow As VALUERow = Properties.Value(PROPERTYLIB_INDEX, 1)
                    If oValueRow IsNot Nothing Then
                        Return DirectCast(oValueRow.ByteObject, Integer())
                    End If
                End If
                Return Nothing
            End Get
            Set(ByVal value As Integer())
                If Properties Is Nothing Then MakeProperties()
                Dim oValueRow As VALUERow = Properties.Value(PROPERTYLIB_INDEX, 1)
                If oValueRow Is Nothing Then
                    Properties.AddByteValue(PROPERTYLIB_INDEX, 1, value)
                Else
                    oValueRow.ByteObject = value
                End If
            End Set
        End Property
        
        Public Property CrossRefFieldSequences() As System.Collections.Generic.Dictionary(Of Integer, Integer)
            Get
                If Properties IsNot Nothing Then
                    Dim oValueRow As VALUERow = Properties.Value(PROPERTYLIB_INDEX, 2)
                    If oValueRow IsNot Nothing Then
                        Return DirectCast(oValueRow.ByteObject, Dictionary(Of Integer, Integer))
                    End If
                End If
                Return Nothing
            End Get
            Set(ByVal value As System.Collections.Generic.Dictionary(Of Integer, Integer))
                If Properties Is Nothing Then MakeProperties()
                Dim oValueRow As VALUERow = Properties.Value(PROPERTYLIB_INDEX, 2)
                If oValueRow Is Nothing Then
                    Properties.AddByteValue(PROPERTYLIB_INDEX, 2, value)
                Else
                    oValueRow.ByteObject = value
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Used to determine if layout has been given a XmlNamespace design value.
        ''' </summary>
        Public Function HasXmlNamespace() As Boolean
            If Properties IsNot Nothing Then
                Return Properties.Value(XmlNamespace_Index, 0) IsNot Nothing
            End If
            Return False
        End Function
        
        ''' <summary>
        ''' Used to hold the XmlNamespace design value that can be applied to the layout.
        ''' Returns an empty string if the property is not set.
        ''' Naming conventions for Namespaces ars located here: 
        ''' http://msdn.microsoft.com/en-us/library/ms229036%28v=vs.85%29.aspx
        ''' </summary>
        Public Property XmlNamespace() As String
            Get
                If Properties IsNot Nothing Then
                    Dim oValueRow As VALUERow = Properties.Value(XmlNamespace_Index, 0)
                    If oValueRow IsNot Nothing Then
                        Return oValueRow.TextObject
                    End If
                End If
                Return ha.hy.c()
            End Get
            Set(ByVal value As String)
                If Me.Properties Is Nothing Then
                    MakeProperties()
                End If
                Dim oValueRow As VALUERow = Me.Properties.Value(XmlNamespace_Index, 0)
                If Not String.IsNullOrWhiteSpace(value) Then
                    If oValueRow Is Nothing Then
                        oValueRow = Me.Properties.AddTextValue(XmlNamespace_Index, 0, value, False)
                    End If
                    oValueRow.TextObject = value
                ElseIf oValueRow IsNot Nothing Then
                    oValueRow.Delete()
                End If
                Me.ResetSchema()
            End Set
        End Property
        
        Public Function AddProperties(ByVal Prop As PROPERTIESRow) As PROPERTIESRow
            Dim oTable As Layout = Table.DataSet
            Prop.DatasetType = TBGlobals.DatasetTypes.DSLayout
            oTable.PROPERTIES.AddPROPERTIESRow(Prop)
            Return Prop
        End Function
        
        Private Sub MakeProperties()
            Dim oTable As Layout = Table.DataSet
            If Me.PROPERTIESRow Is Nothing Then
                Dim prop As PROPERTIESRow = oTable.PROPERTIES.NewPROPERTIESRow
                prop.SITEID = Me.SITEID
                prop.ID = 0
                prop.DatasetType = TBGlobals.DatasetTypes.DSLayout
                prop.NAME = ha.hy.dz() & Me.NAME
                prop.VALUESETRow = oTable.VALUESET.AddVALUESETRow(Me.SITEID, 0, 0, ha.hy.EA() & Me.NAME)
                oTable.PROPERTIES.AddPROPERTIESRow(prop)
                Me.PROPERTIESRow = prop
            End If
        End Sub
        
        Public Sub MakePropertiesLike(ByVal copyProp As PROPERTIESRow)
            Dim oTable As Layout = Table.DataSet
            If copyProp Is Nothing OrElse Me.PROPERTIESRow IsNot Nothing Then
                Return
            End If
            If Me.SITEID = copyProp.SITEID Then
                MakeProperties()
            Else
                Dim oValueSetRow As VALUESETRow
                Dim oPropRow As PROPERTIESRow = oTable.PROPERTIES.NewPROPERTIESRow
                oPropRow.SITEID = Me.SITEID
                oPropRow.ID = 0
                oPropRow.DatasetType = copyProp.DatasetType
                oPropRow.NAME = ha.hy.dz() & Me.NAME
                oValueSetRow = oTable.VALUESET.NewVALUESETRow
                oValueSetRow.SITEID = Me.SITEID
                oValueSetRow.ID = 0
                oValueSetRow.DSTYPE = copyProp.DSTYPE
                oValueSetRow.NAME = ha.hy.EA() & Me.NAME
                oTable.VALUESET.AddVALUESETRow(oValueSetRow)
                oPropRow.VALUESETRow = oValueSetRow
                TBGlobals.SetAddLikeObject(oValueSetRow.SITEID, copyProp.VALUESETRow.ID, oValueSetRow)
                oTable.PROPERTIES.AddPROPERTIESRow(oPropRow)
                Me.PROPERTIESRow = oPropRow
                TBGlobals.SetAddLikeObject(oPropRow.SITEID, copyProp.ID, oPropRow)
            End If
        End Sub
        
        Public Function AddField([Field] As FIELDRow) As FIELDRow
            Dim oTable As Layout = Table.DataSet
            Field.RECORDRow = Me
            If Field.IsNull(ha.hy.r()) Then Field.ID = 0
            Dim Fields As FIELDRow() = Me.Fields(FIELDRow.FIELDSorts.ByLayout)
            Dim i As Integer
            If [Field].SEQUENCE = -1 AndAlso Fields.Length > 0 AndAlso [Field].IsExternal(True) Then
                For i = 0 To Fields.GetUpperBound(0)
                    If Fields(i).IsInternal(True) Then
                        Field.SEQUENCE = Fields(i).SEQUENCE
                    End If
                Next
            End If
            If [Field].SEQUENCE = -1 Then
                If Fields.Length > 0 Then
                    Field.SEQUENCE = Fields(Fields.GetUpperBound(0)).SEQUENCE + 1
                Else
                    Field.SEQUENCE = 0
                End If
            End If
            If Fields.Length > 0 Then
                If oTable.TBSite.RaiseEvents Then RemoveHandler oTable.FIELD.FIELDRowChanging, AddressOf oTable.Record_FIELDRowChanging
                If oTable.TBSite.RaiseEvents Then RemoveHandler oTable.FIELD.FIELDRowChanged, AddressOf oTable.Record_FIELDRowChanged
                oTable.FIELD.SEQUENCEColumn.ReadOnly = False
                For i = Fields.GetUpperBound(0) To 0 Step -1
                    If Fields(i).SEQUENCE < Field.SEQUENCE Then
                        Exit For
                    End If
                    Fields(i).SEQUENCE += 1
                Next
                oTable.FIELD.SEQUENCEColumn.ReadOnly = True
                If oTable.TBSite.RaiseEvents Then AddHandler oTable.FIELD.FIELDRowChanging, AddressOf oTable.Record_FIELDRowChanging
                If oTable.TBSite.RaiseEvents Then AddHandler oTable.FIELD.FIELDRowChanged, AddressOf oTable.Record_FIELDRowChanged
            End If
            oTable.FIELD.AddFIELDRow(Field)
            Return Field
        End Function
        
        Public Function AddField(ByVal Name As String, ByVal [Alias] As String, ByVal [Default] As Object, ByVal Format As String, ByVal FieldType As TBGlobals.FieldTypes, ByVal DataType As TBGlobals.DataTypes, ByVal Length As Integer, ByVal Decimals As Integer, ByVal Required As Boolean, ByVal WriteIt As Boolean, ByVal BreakType As TBGlobals.BreakTypes, Optional ByVal Sequence As Integer = -1, Optional ByVal CascadedFieldSet As FIELDSETRow = Nothing, Optional ByVal RelatedFieldSet As FIELDSETRow = Nothing) As FIELDRow
            Dim oTable As Layout = Table.DataSet
            Dim oFormatSet As FORMATSETRow = oTable.FORMATSET.AddFORMATSETRow(Me.SITEID, 0, ha.hy.EL() & Name)
            Dim oFormat As FORMATRow = oFormatSet.AddFormat(ha.hy.El() & Name, Format)
            Return Me.AddField(Name, [Alias], [Default], oFormatSet, oFormat, FieldType, DataType, Length, Decimals, Required, WriteIt, BreakType, Sequence, CascadedFieldSet, RelatedFieldSet)
        End Function
        
        Public Function AddField(ByVal Name As String, ByVal [Alias] As String, ByVal [Default] As Object, ByVal FormatSet As FORMATSETRow, ByVal CurrFormat As FORMATRow, ByVal FieldType As TBGlobals.FieldTypes, ByVal DataType As TBGlobals.DataTypes, ByVal Length As Integer, ByVal Decimals As Integer, ByVal Required As Boolean, ByVal WriteIt As Boolean, ByVal BreakType As TBGlobals.BreakTypes, Optional ByVal Sequence As Integer = -1, Optional ByVal CascadedFieldSet As FIELDSETRow = Nothing, Optional ByVal RelatedFieldSet As FIELDSETRow = Nothing) As FIELDRow
            Dim oTable As Layout = Table.DataSet
            Dim oRow As FIELDRow = oTable.FIELD.NewFIELDRow
            With oRow
                .SITEID = Me.SITEID
                .ID = 0
                .NAME = Name
                .FIELDTYPE = FieldType
                .DATATYPE = DataType
                If [Alias] IsNot Nothing AndAlso [Alias] <> ha.hy.c() Then ._ALIAS = [Alias]
                .FORMATSETRow = FormatSet
                .FORMATRow = CurrFormat
                .SEQUENCE = Sequence
                .Length = Length
                .Decimals = Decimals
                .Required = Required
                .WriteIt = WriteIt
                .BreakType = BreakType
                .Default = [Default]
                If CascadedFieldSet IsNot Nothing Then .FIELDSETRowByFK_FIELD_IDIFIELDSETC = CascadedFieldSet
                If RelatedFieldSet IsNot Nothing Then .FIELDSETRowByFK_FIELD_IDIFIELDSETR = RelatedFieldSet
            End With
            Return Me.AddField(oRow)
        End Function
        
        Public Function AddFieldLike(ByVal Field As FIELDRow, ByVal toLayoutID As Decimal, ByVal fromLayoutID As Decimal, ByVal cascades() As Decimal, ByVal related() As Decimal, Optional ByVal Sequence As Integer = -1, Optional ByVal ChangeFieldType As Boolean = False) As FIELDRow
            Dim oTable As Layout = Table.DataSet
            Dim newField As FIELDRow = oTable.FIELD.NewFIELDRow
            With newField
                .SITEID = Me.SITEID
                .ID = 0
                .SEQUENCE = Sequence
                .NAME = Field.NAME
                If Not Field.Is_ALIASNull Then
                    ._ALIAS = Field._ALIAS
                End If
                If ChangeFieldType Then
                    .FldType = IIf(Field.IsInternal(True), TBGlobals.FieldTypes.Standard, TBGlobals.FieldTypes.Working)
                Else
                    .FldType = Field.FldType
                End If
                .TypeOfData = Field.TypeOfData
                Dim oFormat As FORMATRow
                For Each format As FORMATRow In Field.Formats
                    oFormat = .AddFormat(format.Format, Nothing)
                    If Not format.IsNAMENull Then
                        oFormat.NAME = format.NAME
                    End If
                    If Field.CurrentFormat Is format Then .CurrentFormat = oFormat
                Next
                .MakePropertiesLike(Field.Properties)
                If Field.Properties IsNot Nothing Then
                    For Each value As VALUERow In Field.Properties.Values
                        .Properties.AddValueLike(value)
                    Next
                End If
            End With
            If Me.Field(newField.NAME) IsNot Nothing Then
                newField.NAME &= Me.Fields(FIELDRow.FIELDSorts.ByLayout).Length.ToString
            End If
            newField = Me.AddField(newField)
            TBGlobals.SetAddLikeObject(newField.SITEID, Field.ID, newField)
            TBGlobals.AddCascadeToFieldsLike(newField.SITEID, cascades, toLayoutID, newField, Field.SITEID, fromLayoutID, Field.RECORDID)
            TBGlobals.AddRelatedFieldsLike(newField.SITEID, related, newField, Field.SITEID, Field.RECORDID)
            Return newField
        End Function
        
        Friend Sub RaiseFieldAdded(ByVal Field As FIELDRow)
            RaiseEvent FieldAdded(Me, Field)
        End Sub
        
        Friend Sub RaiseFieldRemoved(ByVal Field As FIELDRow)
            RaiseEvent FieldRemoved(Me, Field)
        End Sub
        
        Friend Sub RaiseFieldMoved(ByVal Field As FIELDRow)
            RaiseEvent FieldMoved(Me, Field)
        End Sub
        
        Friend Sub RaiseFieldNameChanged(ByVal Field As FIELDRow)
            RaiseEvent FieldNameChanged(Me, Field)
        End Sub
        
        Public Class RECORDCRITERIA
            
            Private m_vCode As VALUERow
            
            Private m_vField As VALUERow
            
            Public Sub New(ByVal Code As VALUERow, ByVal Field As VALUERow)
                MyBase.New
                m_vCode = Code
                m_vField = Field
            End Sub
            
            Public Function Order() As Integer
                Return m_vCode.VALUEORDER
            End Function
            
            Public Function CodeVal() As VALUERow
                Return m_vCode
            End Function
            
            Public Function FieldVal() As VALUERow
                Return m_vField
            End Function
            
            ''' <summary>
            ''' used to get the code value associated with this criteria entry.
            ''' </summary>
            Public Property Code() As String
                Get
                    Return m_vCode.TextObject
                End Get
                Set
                    If Not Me.Field Is Nothing Then
                        value = value.PadRight(Me.Field.Length).Substring(0, Me.Field.Length).Trim
                    End If
                    m_vCode.TextObject = value
                End Set
            End Property
            
            ''' <summary>
            ''' used to get or set the FieldRow to which this code is attached
            ''' </summary>
            Public Property Field() As FIELDRow
                Get
                    Return CType(m_vField.NumberObject, FIELDRow)
                End Get
                Set
                    Me.m_vField.NumberObject = value
                    If Not String.IsNullOrEmpty(Code) Then
                        Code = Code
                    End If
                End Set
            End Property
        End Class
        
        Public Delegate Sub FieldAddedEventHandler(ByVal Record As RECORDRow, ByVal Field As FIELDRow)
        
        Public Delegate Sub FieldMovedEventHandler(ByVal Record As RECORDRow, ByVal Field As FIELDRow)
        
        Public Delegate Sub FieldNameChangedEventHandler(ByVal Record As RECORDRow, ByVal Field As FIELDRow)
        
        Public Delegate Sub FieldRemovedEventHandler(ByVal Record As RECORDRow, ByVal Field As FIELDRow)
        
        Public Enum ScriptTypes
            
            PostRead = 24
            
            PreMap = 25
            
            PostMap = 26
            
            PreWrite = 27
        End Enum
    End Class
    
    Partial Public Class PROPERTIESRow
        Inherits DataRow
        
        Private tablePROPERTIES As PROPERTIESDataTable
        
        <DebuggerNonUserCodeAttribute(),  _
         CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tablePROPERTIES = CType(Me.Table,PROPERTIESDataTable)
        End Sub
        
        <DebuggerNonUserCodeAttribute(),  _
         CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property SITEID() As Integer
            Get
                Return CType(Me(Me.tablePROPERTIES.SITEIDColumn),Integer)
            End Get
            Set
                Me(Me.tablePROPERTIES.SITEIDColumn) = value
            End Set
        End Property
        
        <DebuggerNonUserCodeAttribute(),  _
         CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ID() As Decimal
            Get
                Return CType(Me(Me.tablePROPERTIES.IDColumn),Decimal)
            End Get
            Set
                Me(Me.tablePROPERTIES.IDColumn) = value
            End Set
        End Property
        
        <DebuggerNonUserCodeAttribute(),  _
         CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property DSTYPE() As Integer
            Get
                Return CType(Me(Me.tablePROPERTIES.DSTYPEColumn),Integer)
            End Get
            Set
                Me(Me.tablePROPERTIES.DSTYPEColumn) = value
            End Set
        End Property
        
        <DebuggerNonUserCodeAttribute(),  _
         CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property NAME() As String
            Get
                Return CType(Me(Me.tablePROPERTIES.NAMEColumn),String)
            End Get
            Set
                Me(Me.tablePROPERTIES.NAMEColumn) = value
            End Set
        End Property
        
        <DebuggerNonUserCodeAttribute(),  _
         CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property VALUESETID() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tablePROPERTIES.VALUESETIDColumn),Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException(ha.hy.EM(),e)
                End Try
            End Get
            Set
                Me(Me.tablePROPERTIES.VALUESETIDColumn) = value
            End Set
        End Property
        
        <DebuggerNonUserCodeAttribute(),  _
         CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property VALUESETRow() As VALUESETRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations(ha.hy.be())),VALUESETRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations(ha.hy.be()))
            End Set
        End Property
        
        <DebuggerNonUserCodeAttribute(),  _
         CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function IsVALUESETIDNull() As Boolean
            Return Me.IsNull(Me.tablePROPERTIES.VALUESETIDColumn)
        End Function
        
        <DebuggerNonUserCodeAttribute(),  _
         CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub SetVALUESETIDNull()
            Me(Me.tablePROPERTIES.VALUESETIDColumn) = System.Convert.DBNull
        End Sub
        
        <DebuggerNonUserCodeAttribute(),  _
         CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function GetCATEGORYLISTRows() As CATEGORYLISTRow()
            If (Me.Table.ChildRelations(ha.hy.bG()) Is Nothing) Then
                Return New CATEGORYLISTRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations(ha.hy.bG())),CATEGORYLISTRow())
            End If
        End Function
        
        <DebuggerNonUserCodeAttribute(),  _
         CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function GetRECORDRows() As RECORDRow()
            If (Me.Table.ChildRelations(ha.hy.bE2()) Is Nothing) Then
                Return New RECORDRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations(ha.hy.bE2())),RECORDRow())
            End If
        End Function
        
        <DebuggerNonUserCodeAttribute(),  _
         CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function GetDATALAYOUTRows() As DATALAYOUTRow()
            If (Me.Table.ChildRelations(ha.hy.bb()) Is Nothing) Then
                Return New DATALAYOUTRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations(ha.hy.bb())),DATALAYOUTRow())
            End If
        End Function
        
        <DebuggerNonUserCodeAttribute(),  _
         CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function GetFIELDRows() As FIELDRow()
            If (Me.Table.ChildRelations(ha.hy.BZ()) Is Nothing) Then
                Return New FIELDRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations(ha.hy.BZ())),FIELDRow())
            End If
        End Function
        
        ''' <summary>
        ''' Returns a DatasetType object for this Datasettype
        ''' </summary>
        Public Property DatasetType() As TBGlobals.DatasetTypes
            Get
                Return CType(Me.DSTYPE, TBGlobals.DatasetTypes)
            End Get
            Set(ByVal value As TBGlobals.DatasetTypes)
                Me.DSTYPE = value
            End Set
        End Property
        
#Region "Value Functions"
        
        ''' <summary>
        ''' Fetches all values associated with this property row.
        ''' </summary>
        ''' <param name="Sorted">False means leave the values in database order; True means sort the values according to their sort order.</param>
        ''' <returns>An array of ValueRow objects.</returns>
        Public Function Values(Optional ByVal Sorted As Boolean = True) As VALUERow()
            Dim oNoValues() As VALUERow = New VALUERow(-1) {}
            If Me.VALUESETRow IsNot Nothing Then
                Return Me.VALUESETRow.Values(Sorted)
            Else
                Return oNoValues
            End If
        End Function
        
        ''' <summary>
        ''' Fetches all the values of a given index associated with this property row.
        ''' </summary>
        ''' <param name="Index">The index of the values you want to fetch.</param>
        ''' <param name="Sorted">False means leave the values in database order; True means sort the values according to their sort order.</param>
        ''' <returns>An array of ValueRow objects.</returns>
        Public Function Values(ByVal Index As Integer, Optional ByVal Sorted As Boolean = True) As VALUERow()
            Dim oNoValues() As VALUERow = New VALUERow(-1) {}
            If Me.VALUESETRow IsNot Nothing Then
                Return Me.VALUESETRow.Values(Index, Sorted)
            Else
                Return oNoValues
            End If
        End Function
        
        ''' <summary>
        ''' Fetches the specified value associated with this property row
        ''' </summary>
        ''' <param name="Index">The "column" of the value you want to fetch.</param>
        ''' <param name="Order">The "row" of the value you want to fetch</param>
        ''' <returns>A value row or null.</returns>
        Public Function Value(ByVal Index As Integer, ByVal Order As Integer) As VALUERow
            If Me.VALUESETRow IsNot Nothing Then
                Return Me.VALUESETRow.Value(Index, Order)
            End If
            Return Nothing
        End Function
        
#End Region
        
        Public Function PropInfo() As PROPERTIESRow
            Dim oDs As New Layout
            oDs.EnforceConstraints = False
            oDs.Merge(New DataRow() {Me})
            If Me.VALUESETRow IsNot Nothing Then
                oDs.Merge(New DataRow() {Me.VALUESETRow})
                oDs.Merge(Me.Values(False))
            End If
            Return oDs.PROPERTIES.Item(0)
        End Function
        
        Public Sub RemoveDuplicates(ByVal Index As Integer)
            Dim last As New Queue(Of VALUERow)
            Dim lastorder As Integer = -1
            For Each valueRow As VALUERow In Values(Index, True)
                If valueRow.VALUEORDER = lastorder Then last.Enqueue(valueRow)
                lastorder = valueRow.VALUEORDER
            Next
            Do While last.Count > 0
                last.Dequeue.Delete()
            Loop
        End Sub
    End Class
    
End Class
