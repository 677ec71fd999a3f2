Option Strict Off
Option Explicit On

Imports Newtonsoft.Json
Imports System.Runtime.CompilerServices
Imports SolvoLor
Imports TBGlobals
Imports System.Text
Imports System.Data.SqlClient

Partial Public Class UserTables
    Inherits DataSet
    
    Partial Public Class TABLELAYOUTRow
        Inherits DataRow
        
        Private tableTABLELAYOUT As TABLELAYOUTDataTable

        Private Const PROPERTY_INDEX As Integer = 0
        Private Const HIDDEN_ON_CONNECTIONS_ORDER As Integer = 0
        Private Const TOOLTIP_ORDER As Integer = 45
        Private Const SINGLEENTRY_ORDER As Integer = 46
        Private Const CASESENSITIVE_ORDER As Integer = 47
        Private Const CONFIGTABLE_ORDER As Integer = 48
        Private Const FORCEHIDDEN_ORDER As Integer = 49
        
        <DebuggerNonUserCodeAttribute(),  _
         CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tableTABLELAYOUT = CType(Me.Table,TABLELAYOUTDataTable)
        End Sub
        
        <DebuggerNonUserCodeAttribute(),  _
         CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property SITEID() As Integer
            Get
                Return CType(Me(Me.tableTABLELAYOUT.SITEIDColumn),Integer)
            End Get
            Set
                Me(Me.tableTABLELAYOUT.SITEIDColumn) = value
            End Set
        End Property
        
        <DebuggerNonUserCodeAttribute(),  _
         CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property ID() As Decimal
            Get
                Return CType(Me(Me.tableTABLELAYOUT.IDColumn),Decimal)
            End Get
            Set
                Me(Me.tableTABLELAYOUT.IDColumn) = value
            End Set
        End Property
        
        <DebuggerNonUserCodeAttribute(),  _
         CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property LIBID() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTABLELAYOUT.LIBIDColumn),Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column LIBID in table TABLELAYOUT is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTABLELAYOUT.LIBIDColumn) = value
            End Set
        End Property
        
        <DebuggerNonUserCodeAttribute(),  _
         CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property NAME() As String
            Get
                Return CType(Me(Me.tableTABLELAYOUT.NAMEColumn),String)
            End Get
            Set
                Me(Me.tableTABLELAYOUT.NAMEColumn) = value
            End Set
        End Property
        
        <DebuggerNonUserCodeAttribute(),  _
         CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property TABLETYPE() As Integer
            Get
                Return CType(Me(Me.tableTABLELAYOUT.TABLETYPEColumn),Integer)
            End Get
            Set
                Me(Me.tableTABLELAYOUT.TABLETYPEColumn) = value
            End Set
        End Property
        
        <DebuggerNonUserCodeAttribute(),  _
         CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property _ALIAS() As String
            Get
                Try 
                    Return CType(Me(Me.tableTABLELAYOUT.ALIASColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column ALIAS in table TABLELAYOUT is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTABLELAYOUT.ALIASColumn) = value
            End Set
        End Property
        
        <DebuggerNonUserCodeAttribute(),  _
         CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property PROPID() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTABLELAYOUT.PROPIDColumn),Decimal)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column PROPID in table TABLELAYOUT is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTABLELAYOUT.PROPIDColumn) = value
            End Set
        End Property
        
        <DebuggerNonUserCodeAttribute(),  _
         CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Property TABLEPROPERTIESRow() As TABLEPROPERTIESRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations(ResourceText.RelationPropertiesLayout())),TABLEPROPERTIESRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations(ResourceText.RelationPropertiesLayout()))
            End Set
        End Property
        
        <DebuggerNonUserCodeAttribute(),  _
         CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function IsLIBIDNull() As Boolean
            Return Me.IsNull(Me.tableTABLELAYOUT.LIBIDColumn)
        End Function
        
        <DebuggerNonUserCodeAttribute(),  _
         CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub SetLIBIDNull()
            Me(Me.tableTABLELAYOUT.LIBIDColumn) = System.Convert.DBNull
        End Sub
        
        <DebuggerNonUserCodeAttribute(),  _
         CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function Is_ALIASNull() As Boolean
            Return Me.IsNull(Me.tableTABLELAYOUT.ALIASColumn)
        End Function
        
        <DebuggerNonUserCodeAttribute(),  _
         CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub Set_ALIASNull()
            Me(Me.tableTABLELAYOUT.ALIASColumn) = System.Convert.DBNull
        End Sub
        
        <DebuggerNonUserCodeAttribute(),  _
         CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function IsPROPIDNull() As Boolean
            Return Me.IsNull(Me.tableTABLELAYOUT.PROPIDColumn)
        End Function
        
        <DebuggerNonUserCodeAttribute(),  _
         CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub SetPROPIDNull()
            Me(Me.tableTABLELAYOUT.PROPIDColumn) = System.Convert.DBNull
        End Sub
        
        <DebuggerNonUserCodeAttribute(),  _
         CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Function GetTABLEFIELDRows() As TABLEFIELDRow()
            If (Me.Table.ChildRelations(ResourceText.RelationLayoutField()) Is Nothing) Then
                Return New TABLEFIELDRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations(ResourceText.RelationLayoutField())),TABLEFIELDRow())
            End If
        End Function

        Public Sub GenerateCode()
            If Me.Type = Global.PELVORIO.TBGlobals.UserTableTypes.Translation OrElse Me.Type = Global.PELVORIO.TBGlobals.UserTableTypes.Replace Then
                If Me.Fields(False).Count = 0 Then
                    Me.Delete()
                    Exit Sub
                End If
            End If

            Try
                Me.Schema = TBCompiler().CreateTableSchema(Me)

                If HasSchema() = True Then

                    If HasDSSource() = True Then DSSource = Nothing

                    Try
                        Me.DSSource = TBCompiler().GenerateTableSource(Me.Schema, Me)
                    Catch ex As Exception
                        Throw ex
                    End Try

                    If HasTblMethods() = True Then TblMethods = Nothing

                    Try
                        Me.TblMethods = TBCompiler().GenerateTableMethods(Me.Schema, Me)
                    Catch ex As Exception
                        Throw ex
                    End Try

                End If
            Catch ex As Exception
                Me.Schema = Nothing
                Me.DSSource = Nothing
                Me.TblMethods = Nothing
                Throw ex
            End Try
        End Sub
        
        Public Function IsInLibrary() As Boolean

            If Me.RowState = DataRowState.Deleted OrElse Me.RowState = DataRowState.Detached Then Return False
            Return Not IsLIBIDNull() AndAlso Not Me.LIBID = 0

        End Function

        Public ReadOnly Property LibraryItem() As Integer
            Get
                If Not IsLIBIDNull() AndAlso Not Me.LIBID = 0 Then
                    Return Decimal.ToInt32(Decimal.Truncate(Me.LIBID))
                End If

                Return 0
            End Get
        End Property

        Public ReadOnly Property LibraryVersion() As Integer
            Get
                If Not IsLIBIDNull() AndAlso Not Me.LIBID = 0 Then
                    Return CInt((Me.LIBID - LibraryItem).ToString(ResourceText.VersionFormat()).Substring(2))
                End If

                Return 0
            End Get
        End Property

        Public Sub SetLIBID(ByVal LibraryID As Integer, ByVal Revision As Integer)

            If LibraryID > 0 Then
                Me.LIBID = String.Format(ResourceText.LibraryIdFormat(), LibraryID, Revision)
            Else
                SetLIBIDNull()
            End If

        End Sub

        Public Property Type() As UserTableTypes
            Get
                Return CType(Me.TABLETYPE, Global.PELVORIO.TBGlobals.UserTableTypes)
            End Get
            Set(ByVal value As Global.PELVORIO.TBGlobals.UserTableTypes)
                Dim dsData As UserTables = Me.Table.DataSet

                If value = Global.PELVORIO.TBGlobals.UserTableTypes.Globals AndAlso dsData.Globals() IsNot Nothing AndAlso dsData.Globals() IsNot Me Then
                    Throw New ApplicationException(ResourceText.DuplicateGlobalsMessage())
                End If
                If value = Global.PELVORIO.TBGlobals.UserTableTypes.RunToRuns AndAlso dsData.RunToRuns() IsNot Nothing AndAlso dsData.RunToRuns() IsNot Me Then
                    Throw New ApplicationException(ResourceText.DuplicateRunToRunsMessage())
                End If
                If value = Global.PELVORIO.TBGlobals.UserTableTypes.MasterData AndAlso dsData.MasterData() IsNot Nothing AndAlso dsData.MasterData() IsNot Me Then
                    Throw New ApplicationException(ResourceText.DuplicateMasterDataMessage())
                End If
                Me.TABLETYPE = CInt(value)
            End Set
        End Property

        Public Function MyData() As TableData.TBLDATARow
            Dim dsData As UserTables = Me.Table.DataSet
            Dim tData As TableData.TBLDATARow = dsData.TBTableData.TBLDATA.FindByTBLID(Me.ID())

            If tData Is Nothing Then
                tData = dsData.TBTableData.TBLDATA.AddTBLDATARow(Me.SITEID, Me.ID(), Nothing)
            End If

            Return tData
        End Function

        Public Property Properties() As TABLEPROPERTIESRow
            Get
                Return Me.TABLEPROPERTIESRow
            End Get
            Set(ByVal value As TABLEPROPERTIESRow)
                Me.TABLEPROPERTIESRow = value
            End Set
        End Property

        Public Function Fields(Optional ByVal sorted As Boolean = False) As TABLEFIELDRow()
            Dim List As New ArrayList

            For Each row As TABLEFIELDRow In GetTABLEFIELDRows()
                If row.RowState <> DataRowState.Deleted AndAlso row.RowState <> DataRowState.Detached Then
                    List.Add(row)
                End If
            Next

            If sorted = True Then List.Sort()

            Return CType(List.ToArray(GetType(TABLEFIELDRow)), TABLEFIELDRow())
        End Function

        Public Function Field(ByVal Name As String) As TABLEFIELDRow
            Dim dsData As UserTables = Me.Table.DataSet
            Dim Criteria As String = String.Format(ResourceText.FieldFilter(), Me.ID, Name)
            Dim rows() As TABLEFIELDRow = CType(dsData.TABLEFIELD.Select(Criteria), TABLEFIELDRow())

            If rows.Length > 0 Then
                Return rows(0)
            End If

            Return Nothing
        End Function

        Public Function LayoutInfo() As UserTables
            Dim dsData As UserTables = Me.Table.DataSet
            Dim tgtInfo As New SiteInfo
            tgtInfo.Merge(New SiteInfo.TBSITERow() {dsData.TBSite.SiteRow()})

            'build structure
            Dim tgtData As New UserTables(tgtInfo)
            tgtData.EnforceConstraints = False

            tgtData.Merge(New TABLELAYOUTRow() {Me})
            If Me.Properties IsNot Nothing Then tgtData.Merge(Me.Properties.PropInfo().Table.DataSet)

            tgtData.Merge(dsData.TBLOBJECTINFO.Select(String.Format(ResourceText.ObjectInfoFilter(), Me.ID), ResourceText.EmptyText()))

            For Each row As TABLEFIELDRow In Me.Fields()
                tgtData.Merge(row.LayoutInfo)
            Next

            Return tgtData
        End Function

        Public Function AliasName() As String
            If Is_ALIASNull() OrElse Me._ALIAS.Trim = ResourceText.EmptyText() Then Return Me.NAME
            Return Me._ALIAS.Replace(ResourceText.AliasFindText(), ResourceText.AliasReplaceText())
        End Function

        Public Function GetData(ByVal Data As DataSet) As DataRow
            Dim dsData As UserTables = Me.Table.DataSet
            Dim CurrentRow As DataRow = Nothing

            If Data Is Nothing Then
                Throw New Exception(ResourceText.MissingDataSetMessage())
            End If

            If Me.Schema Is Nothing Then
                Throw New Exception(String.Concat(ResourceText.MissingSchemaMessage(), Me.NAME))
            End If

            Data.Merge(Me.Schema)

            If Me.MyData Is Nothing Then Return Nothing

            Me.MyData.GetData(Data)
            If Data.Tables.Count > 0 AndAlso Data.Tables(0).Rows.Count > 0 Then
                Data.Tables(0).CaseSensitive = Me.CaseSensitive
                Data.CaseSensitive = Data.Tables(0).CaseSensitive
                Return Data.Tables(0).Rows(0)
            End If

            Return Nothing
        End Function

        Public Sub PutData(ByVal Data As DataSet)
            Dim dsData As UserTables = Me.Table.DataSet

            If MyData Is Nothing Then dsData.TBTableData.TBLDATA.AddTBLDATARow(SITEID, ID, Nothing)
            MyData.PutData(Data)
        End Sub

        Public Sub PutByteData(ByVal bData As Byte())
            Dim dsData As UserTables = Me.Table.DataSet

            If MyData Is Nothing Then dsData.TBTableData.TBLDATA.AddTBLDATARow(SITEID, ID, Nothing)
            MyData.PutByteData(bData)
        End Sub

        Public Sub AddIdentifiers(ByVal Data As DataSet)
            Dim dsData As UserTables = Me.Table.DataSet

            If MyData Is Nothing Then dsData.TBTableData.TBLDATA.AddTBLDATARow(SITEID, ID, Nothing)
            MyData.AddRowIdentifiers(Data)
        End Sub

        Public Property ForceHidden() As Boolean
            Get
                If Properties IsNot Nothing Then
                    Dim propvalue As TABLEVALUERow = Properties.Value(PROPERTY_INDEX, FORCEHIDDEN_ORDER)

                    If propvalue IsNot Nothing AndAlso propvalue.NumType = ValueTypes.vtBoolean Then
                        Return CType(propvalue.NumberObject, Boolean)
                    End If
                End If

                Return False
            End Get
            Set(ByVal value As Boolean)
                If Properties Is Nothing Then MakeProperties()
                Dim propvalue As TABLEVALUERow = Properties.Value(PROPERTY_INDEX, FORCEHIDDEN_ORDER)

                If propvalue Is Nothing Then
                    Properties.AddValue(PROPERTY_INDEX, FORCEHIDDEN_ORDER, value, Nothing)
                Else
                    propvalue.NumberObject = value
                End If
            End Set
        End Property

        Public Property HiddenOnConnections() As Boolean
            Get
                If Properties IsNot Nothing Then
                    Dim propvalue As TABLEVALUERow = Properties.Value(PROPERTY_INDEX, HIDDEN_ON_CONNECTIONS_ORDER)

                    If propvalue IsNot Nothing AndAlso propvalue.NumType = ValueTypes.vtBoolean Then
                        Return CType(propvalue.NumberObject, Boolean)
                    End If
                End If

                Return False
            End Get
            Set(ByVal value As Boolean)
                If Properties Is Nothing Then MakeProperties()
                Dim propvalue As TABLEVALUERow = Properties.Value(PROPERTY_INDEX, HIDDEN_ON_CONNECTIONS_ORDER)

                If propvalue Is Nothing Then
                    Properties.AddValue(PROPERTY_INDEX, HIDDEN_ON_CONNECTIONS_ORDER, value, Nothing)
                Else
                    propvalue.NumberObject = value
                End If
            End Set
        End Property

        Public Function HasToolTip() As Boolean
            Return Not String.IsNullOrEmpty(ToolTip)
        End Function

        Public Property ToolTip() As String
            Get
                If Me.Properties IsNot Nothing Then
                    Dim PropValue As TABLEVALUERow = Properties.Value(PROPERTY_INDEX, TOOLTIP_ORDER)

                    If PropValue IsNot Nothing Then Return PropValue.TextObject
                End If

                Return Nothing
            End Get
            Set(ByVal value As String)
                If Properties Is Nothing Then MakeProperties()

                Dim PropValue As TABLEVALUERow = Properties.Value(PROPERTY_INDEX, TOOLTIP_ORDER)

                If String.IsNullOrEmpty(value) Then
                    If PropValue IsNot Nothing Then PropValue.Delete()
                Else
                    If PropValue Is Nothing Then PropValue = Properties.AddValue(PROPERTY_INDEX, TOOLTIP_ORDER, ResourceText.EmptyText())
                    PropValue.TextObject = value
                End If
            End Set
        End Property

        Public Property SingleEntry() As Boolean
            Get
                If Me.Type = UserTableTypes.Globals OrElse Me.Type = UserTableTypes.RunToRuns Then Return True
                If Properties IsNot Nothing Then
                    Dim propvalue As TABLEVALUERow = Properties.Value(PROPERTY_INDEX, SINGLEENTRY_ORDER)

                    If propvalue IsNot Nothing AndAlso TypeOf propvalue.NumberObject Is Boolean Then
                        Return CType(propvalue.NumberObject, Boolean)
                    End If
                End If

                Return False
            End Get
            Set(ByVal value As Boolean)
                If Properties Is Nothing Then MakeProperties()
                Dim propvalue As TABLEVALUERow = Properties.Value(PROPERTY_INDEX, SINGLEENTRY_ORDER)

                If propvalue Is Nothing Then propvalue = Properties.AddValue(PROPERTY_INDEX, SINGLEENTRY_ORDER, ResourceText.EmptyText())
                If Me.Type = UserTableTypes.Globals OrElse Me.Type = UserTableTypes.RunToRuns Then
                    propvalue.NumberObject = True
                Else
                    propvalue.NumberObject = value
                End If
            End Set
        End Property

        Public Property CaseSensitive() As Boolean
            Get
                If Properties IsNot Nothing Then
                    Dim propvalue As TABLEVALUERow = Properties.Value(PROPERTY_INDEX, CASESENSITIVE_ORDER)

                    If propvalue IsNot Nothing AndAlso TypeOf propvalue.NumberObject Is Boolean Then
                        Return CType(propvalue.NumberObject, Boolean)
                    End If
                End If

                Return False
            End Get
            Set(ByVal value As Boolean)
                If Properties Is Nothing Then MakeProperties()
                Dim propvalue As TABLEVALUERow = Properties.Value(PROPERTY_INDEX, CASESENSITIVE_ORDER)

                If propvalue Is Nothing Then propvalue = Properties.AddValue(PROPERTY_INDEX, CASESENSITIVE_ORDER, ResourceText.EmptyText())
                propvalue.NumberObject = value
            End Set
        End Property

        Public Property ConfigTable() As Boolean
            Get
                If Properties IsNot Nothing Then
                    Dim propvalue As TABLEVALUERow = Properties.Value(PROPERTY_INDEX, CONFIGTABLE_ORDER)

                    If propvalue IsNot Nothing AndAlso TypeOf propvalue.NumberObject Is Boolean Then
                        Return CType(propvalue.NumberObject, Boolean)
                    End If
                End If

                Return False
            End Get
            Set(ByVal value As Boolean)
                If Properties Is Nothing Then MakeProperties()
                Dim propvalue As TABLEVALUERow = Properties.Value(PROPERTY_INDEX, CONFIGTABLE_ORDER)

                If propvalue Is Nothing Then propvalue = Properties.AddValue(PROPERTY_INDEX, CONFIGTABLE_ORDER, ResourceText.EmptyText())
                propvalue.NumberObject = value
            End Set
        End Property

		' Library Info
		Private Const PROPERTYLIB_INDEX As Integer = 8000
		Private Const LIB_ORIGFLDINDEXES_ORDER As Integer = 0
		Private Const LIB_DELETEDFLDINDEXES_ORDER As Integer = 1

		Public Event TableFieldAdded As TableFieldAddedEventHandler
		Public Event TableFieldRemoved As TableFieldRemovedEventHandler
		Public Event TableFieldNameChanged As TableFieldNameChangedEventHandler

		Public Property OrigFldIndexes() As Dictionary(Of Integer, Decimal)
			Get
				If Properties IsNot Nothing Then
					Dim propvalue As TABLEVALUERow = Properties.Value(PROPERTYLIB_INDEX, LIB_ORIGFLDINDEXES_ORDER)

					If propvalue IsNot Nothing Then
						Return CType(propvalue.ByteObject, Dictionary(Of Integer, Decimal))
					End If
				End If

				Return Nothing
			End Get
			Set(ByVal value As Dictionary(Of Integer, Decimal))
				If Properties Is Nothing Then MakeProperties()

				Dim propvalue As TABLEVALUERow = Properties.Value(PROPERTYLIB_INDEX, LIB_ORIGFLDINDEXES_ORDER)

				If propvalue Is Nothing Then
					Properties.AddByteValue(PROPERTYLIB_INDEX, LIB_ORIGFLDINDEXES_ORDER, value)
				Else
					propvalue.ByteObject = value
				End If
			End Set
		End Property

		Public Property Library_DeletedFieldIndexes() As Integer()
			Get
				If Properties IsNot Nothing Then
					Dim propvalue As TABLEVALUERow = Properties.Value(PROPERTY_INDEX, LIB_DELETEDFLDINDEXES_ORDER)

					If propvalue IsNot Nothing Then
						Return CType(propvalue.ByteObject, Integer())
					End If
				End If

				Return Nothing
			End Get
			Set(ByVal value As Integer())
				If Properties Is Nothing Then MakeProperties()

				Dim propvalue As TABLEVALUERow = Properties.Value(PROPERTY_INDEX, LIB_DELETEDFLDINDEXES_ORDER)

				If propvalue Is Nothing Then
					Properties.AddByteValue(PROPERTY_INDEX, LIB_DELETEDFLDINDEXES_ORDER, value)
				Else
					propvalue.ByteObject = value
				End If
			End Set
		End Property

		Public Function HasSchema() As Boolean
			Dim dsData As UserTables = Me.Table.DataSet

			Return dsData.TBLOBJECTINFO.FindByOBJTYPEOBJID(TBGlobals.ObjectTypes.TableLayoutSchema, Me.ID) IsNot Nothing AndAlso _
			  Not dsData.TBLOBJECTINFO.FindByOBJTYPEOBJID(TBGlobals.ObjectTypes.TableLayoutSchema, Me.ID).IsOBJDATANull AndAlso _
			  dsData.TBLOBJECTINFO.FindByOBJTYPEOBJID(TBGlobals.ObjectTypes.TableLayoutSchema, Me.ID).OBJDATA.Length > 0
		End Function

		Public Property Schema() As DataSet
			Get
				Dim CurrentSchema As DataSet = Nothing
				Dim Current As TBLOBJECTINFORow = CType(Me.Table.DataSet, UserTables).TBLOBJECTINFO.FindByOBJTYPEOBJID(TBGlobals.ObjectTypes.TableLayoutSchema, Me.ID)

				If Current IsNot Nothing Then CurrentSchema = Current.Schema

				Return CurrentSchema
			End Get
			Set(ByVal value As DataSet)
				Dim dsData As UserTables = Me.Table.DataSet
				Dim oiData As TBLOBJECTINFORow = dsData.TBLOBJECTINFO.FindByOBJTYPEOBJID(TBGlobals.ObjectTypes.TableLayoutSchema, Me.ID)

				If value IsNot Nothing Then
					If oiData Is Nothing Then oiData = dsData.TBLOBJECTINFO.AddTBLOBJECTINFORow(Me.SITEID, TBGlobals.ObjectTypes.TableLayoutSchema, Me.ID, Nothing, 1)

					oiData.Schema = value

					If dsData.TBSite.RaiseEvents = True Then
						dsData.RaiseTableSchemaChanged(Me)
					End If
					Me.DSSource = Nothing
					Me.TblMethods = Nothing
				Else
					If oiData IsNot Nothing Then
						If Not oiData.IsOBJDATANull Then oiData.SetOBJDATANull()
						If dsData.TBSite.RaiseEvents = True Then
							dsData.RaiseTableSchemaChanged(Me)
						End If

						Me.DSSource = Nothing
						Me.TblMethods = Nothing
					End If
				End If
			End Set
		End Property

		Public Function HasDSSource() As Boolean
			Dim dsData As UserTables = Me.Table.DataSet

			Return dsData.TBLOBJECTINFO.FindByOBJTYPEOBJID(TBGlobals.ObjectTypes.TableLayoutDSSource, Me.ID) IsNot Nothing AndAlso _
			  Not dsData.TBLOBJECTINFO.FindByOBJTYPEOBJID(TBGlobals.ObjectTypes.TableLayoutDSSource, Me.ID).IsOBJDATANull AndAlso _
			  dsData.TBLOBJECTINFO.FindByOBJTYPEOBJID(TBGlobals.ObjectTypes.TableLayoutDSSource, Me.ID).OBJDATA.Length > 0
		End Function

		Public Property DSSource() As String
			Get
				Dim CurrentData As String = Nothing
				Dim Source As TBLOBJECTINFORow = CType(Me.Table.DataSet, UserTables).TBLOBJECTINFO.FindByOBJTYPEOBJID(TBGlobals.ObjectTypes.TableLayoutDSSource, Me.ID)

				If Source IsNot Nothing Then CurrentData = Source.DSSource

				Return CurrentData
			End Get
			Set(ByVal value As String)
				Dim dsData As UserTables = Me.Table.DataSet
				Dim oiData As TBLOBJECTINFORow = dsData.TBLOBJECTINFO.FindByOBJTYPEOBJID(TBGlobals.ObjectTypes.TableLayoutDSSource, Me.ID)

				If Not String.IsNullOrEmpty(value) Then
					If oiData Is Nothing Then oiData = dsData.TBLOBJECTINFO.AddTBLOBJECTINFORow(Me.SITEID, TBGlobals.ObjectTypes.TableLayoutDSSource, Me.ID, Nothing, 1)

					If oiData.DSSource <> value Then oiData.DSSource = value
				Else
					If oiData IsNot Nothing AndAlso Not oiData.IsOBJDATANull Then oiData.SetOBJDATANull()

				End If

			End Set
		End Property

		Public Function HasTblMethods() As Boolean
			Dim dsData As UserTables = Me.Table.DataSet

			Return dsData.TBLOBJECTINFO.FindByOBJTYPEOBJID(TBGlobals.ObjectTypes.TableLayoutMethods, Me.ID) IsNot Nothing AndAlso _
			  Not dsData.TBLOBJECTINFO.FindByOBJTYPEOBJID(TBGlobals.ObjectTypes.TableLayoutMethods, Me.ID).IsOBJDATANull AndAlso _
			  dsData.TBLOBJECTINFO.FindByOBJTYPEOBJID(TBGlobals.ObjectTypes.TableLayoutMethods, Me.ID).OBJDATA.Length > 0
		End Function

		Public Property TblMethods() As String
			Get
				Dim CurrentData As String = Nothing
				Dim Source As TBLOBJECTINFORow = CType(Me.Table.DataSet, UserTables).TBLOBJECTINFO.FindByOBJTYPEOBJID(TBGlobals.ObjectTypes.TableLayoutMethods, Me.ID)

				If Source IsNot Nothing Then CurrentData = Source.DSSource

				Return CurrentData
			End Get
			Set(ByVal value As String)
				Dim dsData As UserTables = Me.Table.DataSet
				Dim oiData As TBLOBJECTINFORow = dsData.TBLOBJECTINFO.FindByOBJTYPEOBJID(TBGlobals.ObjectTypes.TableLayoutMethods, Me.ID)

				If Not String.IsNullOrEmpty(value) Then
					If oiData Is Nothing Then oiData = dsData.TBLOBJECTINFO.AddTBLOBJECTINFORow(Me.SITEID, TBGlobals.ObjectTypes.TableLayoutMethods, Me.ID, Nothing, 1)

					If oiData.DSSource <> value Then oiData.DSSource = value
				Else
					If oiData IsNot Nothing AndAlso Not oiData.IsOBJDATANull Then oiData.SetOBJDATANull()

				End If
			End Set
		End Property

		Public Function AddField(ByVal Field As TABLEFIELDRow) As TABLEFIELDRow
			CType(Me.Table.DataSet, UserTables).TABLEFIELD.AddTABLEFIELDRow(Field)

			Return Field
		End Function

		Public Function AddField(ByVal Name As String, ByVal [Alias] As String, ByVal [Default] As Object, ByVal Format As String, ByVal DataType As Global.PELVORIO.TBGlobals.DataTypes,
		  ByVal Length As Integer, ByVal Decimals As Integer, ByVal Required As Boolean, ByVal Sequence As Integer) As TABLEFIELDRow
			Dim newData As TABLEFIELDRow = CType(Me.Table.DataSet, UserTables).TABLEFIELD.NewTABLEFIELDRow

			With newData
				.SITEID = Me.SITEID
				.ID = 0
				.DATATYPE = DataType
				.NAME = Name
				If [Alias] IsNot Nothing AndAlso Not [Alias] = ResourceText.EmptyText() Then ._ALIAS = [Alias]
				.TABLELAYOUTRow = Me

				.Default = [Default]
				If Format IsNot Nothing AndAlso Not Format = ResourceText.EmptyText() Then .FORMAT = Format
				.LENGTH = Length
				.DECIMALLENGTH = Decimals
				.REQUIRED = Required
				.Sequence = Sequence
			End With

			Return AddField(newData)
		End Function

	End Class
End Class
