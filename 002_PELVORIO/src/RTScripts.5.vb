Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Text.RegularExpressions
Imports System.Xml
Imports System.Reflection
Imports System.Runtime.CompilerServices

Partial Public Class RTScripts
	Inherits DataSet

	Partial Public Class RUNTIMESCRIPTITEMRow
		Inherits DataRow
		Implements IComparable

		Public Property Script As RUNTIMESCRIPTRow
			Set(value As RUNTIMESCRIPTRow)
				RUNTIMESCRIPTRow = value
			End Set
			Get
				Return RUNTIMESCRIPTRow
			End Get
		End Property

		Public Property Properties As RTPROPERTIESRow
			Set(value As RTPROPERTIESRow)
				RTPROPERTIESRow = value
			End Set
			Get
				Return RTPROPERTIESRow
			End Get
		End Property

		Public Function Ops(Optional ByVal IncludeDisabled As Boolean = False) As RUNTIMESCRIPTOPRow()
			' Ops are keyed by ID, so two live ops with the same ID make Add throw. Ops not yet
			' saved all share ID 0 when added through AddScriptOp.
			Dim cpOps As New Dictionary(Of String, RUNTIMESCRIPTOPRow)

			For Each op In (From opr In GetRUNTIMESCRIPTOPRows _
								Where Not opr.RowState = DataRowState.Deleted AndAlso Not opr.RowState = DataRowState.Detached)
				If (op.Enabled OrElse IncludeDisabled) Then cpOps.Add(op.ID, op)
			Next

			' Ops are ordered by numeric priority, then by a text key, so within one priority
			' "False" sorts before "True". Example: priority 2 comes before priority 10.
			Return (From op In cpOps.Values _
							Order By op.Priority, String.Format("{0}_{1}", op.UsingSharedProperties.ToString, op.ID)).ToArray
		End Function

		Public Function MapOps(Optional ByVal IncludeDisabled As Boolean = False) As RUNTIMESCRIPTOPRow()
			Dim arl As New ArrayList

			For Each op In Ops(IncludeDisabled)

				Select Case op.Operation

					Case TBGlobals.RTScriptItemOps.Map
						arl.Add(op)

				End Select
			Next

			Return arl.ToArray(GetType(RUNTIMESCRIPTOPRow))

		End Function

		Public Function FillOps(Optional ByVal IncludeDisabled As Boolean = False) As RUNTIMESCRIPTOPRow()
			Dim arl As New ArrayList

			For Each op In Ops(IncludeDisabled)

				Select Case op.Operation

					Case TBGlobals.RTScriptItemOps.Load, TBGlobals.RTScriptItemOps.Read, TBGlobals.RTScriptItemOps.Ranges
						arl.Add(op)

				End Select
			Next

			Return arl.ToArray(GetType(RUNTIMESCRIPTOPRow))

		End Function

		Public Function ExtractOps(Optional ByVal IncludeDisabled As Boolean = False) As RUNTIMESCRIPTOPRow()
			Dim arl As New ArrayList

			For Each op In Ops(IncludeDisabled)

				Select Case op.Operation

					Case TBGlobals.RTScriptItemOps.Write
						arl.Add(op)

				End Select
			Next

			Return arl.ToArray(GetType(RUNTIMESCRIPTOPRow))

		End Function

		Public Function ExecuteOps(ByVal ExecLocation As CScriptExecOpProperties.ExecuteLocations, Optional ByVal IncludeDisabled As Boolean = False) As RUNTIMESCRIPTOPRow()
			Dim arl As New ArrayList

			For Each op In Ops(IncludeDisabled)

				Select Case op.Operation

					Case TBGlobals.RTScriptItemOps.Exec
						If CType(op.OpProperties, CScriptExecOpProperties).ExecuteLocation = ExecLocation Then arl.Add(op)

				End Select
			Next

			Return arl.ToArray(GetType(RUNTIMESCRIPTOPRow))

		End Function

		Public Function CompareTo(obj As Object) As Integer Implements IComparable.CompareTo

			' Sorts items in ascending SEQ. obj must be a RUNTIMESCRIPTITEMRow, or the cast
			' throws.
			Return SEQ - CType(obj, RUNTIMESCRIPTITEMRow).SEQ

		End Function

		Public Function AddProperties(Prop As RTPROPERTIESRow) As RTPROPERTIESRow
			' The row must belong to an RTScripts dataset, or this cast fails.
			Dim ds As RTScripts = Table.DataSet

			Prop.DatasetType = TBGlobals.DatasetTypes.DSRTScripts
			ds.RTPROPERTIES.AddRTPROPERTIESRow(Prop)

			Return Prop
		End Function

		Public Sub MakeProperties()
			Dim ds As RTScripts = Table.DataSet

			' Properties are created only once. An item that already has properties keeps them.
			If RTPROPERTIESRow Is Nothing Then
				Dim Prop As RTPROPERTIESRow = ds.RTPROPERTIES.NewRTPROPERTIESRow
				' A null _CINT column resets SITEID to 0, and a null _ENABLED column sets SEQ to
				' -1. The property and value set names are built from that SEQ.
				If IsNull(TBGlobals._CINT) Then SITEID = 0
				If IsNull(TBGlobals._ENABLED) Then SEQ = -1
				Prop.SITEID = SITEID
				Prop.ID = 0
				Prop.DatasetType = TBGlobals.DatasetTypes.DSRTScripts
				Prop.NAME = TBGlobals._MapItem & CStr(SEQ)
				Prop.RTVALUESETRow = ds.RTVALUESET.AddRTVALUESETRow(SITEID, 0, 6, TBGlobals._MapItemValueSet & CStr(SEQ))
				ds.RTPROPERTIES.AddRTPROPERTIESRow(Prop)
				RTPROPERTIESRow = Prop
			End If

		End Sub


		Public Sub MakePropertiesLike(ByVal copyprop As RTPROPERTIESRow)
			Dim ds As RTScripts = Table.DataSet

			If copyprop IsNot Nothing AndAlso RTPROPERTIESRow Is Nothing Then
				' On the same site this falls back to MakeProperties, so DatasetType becomes
				' DSRTScripts instead of the copied type.
				If SITEID = copyprop.SITEID Then
					MakeProperties()
				Else
					Dim Prop As RTPROPERTIESRow = ds.RTPROPERTIES.NewRTPROPERTIESRow
					If IsNull(TBGlobals._CINT) Then SITEID = 0
					If IsNull(TBGlobals._ENABLED) Then SEQ = -1
					Prop.SITEID = SITEID
					Prop.ID = 0
					Prop.DatasetType = copyprop.DatasetType
					Prop.NAME = TBGlobals._MapItem & CStr(SEQ)

					With Prop
						Dim PropVS As RTVALUESETRow = ds.RTVALUESET.NewRTVALUESETRow

						PropVS.SITEID = SITEID
						PropVS.ID = 0
						PropVS.DSTYPE = copyprop.DSTYPE
						PropVS.NAME = TBGlobals._MapItemValueSet & CStr(SEQ)
						ds.RTVALUESET.AddRTVALUESETRow(PropVS)
						.RTVALUESETRow = PropVS
						' Both new rows are registered against the source IDs, so later lookups at
						' this site by source ID find these copies.
						TBGlobals.SetAddLikeObject(PropVS.SITEID, copyprop.VALUESETID, PropVS)
					End With
					ds.RTPROPERTIES.AddRTPROPERTIESRow(Prop)
					RTPROPERTIESRow = Prop
					TBGlobals.SetAddLikeObject(Prop.SITEID, copyprop.ID, Prop)
				End If
			End If
		End Sub

		Public Function AddScriptOp(ByVal Op As RUNTIMESCRIPTOPRow) As RUNTIMESCRIPTOPRow
			Dim ds As RTScripts = Table.DataSet

			' An op always takes its site from the item it is added to.
			Op.SITEID = SITEID
			Op.RUNTIMESCRIPTITEMRow = Me
			If Op.IsNull(TBGlobals._ID) Then Op.ID = 0

			' Rows already attached are not added again, so passing an existing op only relinks
			' it.
			If Op.RowState = DataRowState.Detached Then
				ds.RUNTIMESCRIPTOP.AddRUNTIMESCRIPTOPRow(Op)
			End If

			Return Op
		End Function

		Public Function AddScriptOp(ByVal Operation As TBGlobals.RTScriptItemOps) As RUNTIMESCRIPTOPRow
			Dim ds As RTScripts = Table.DataSet
			Dim Op As RUNTIMESCRIPTOPRow = ds.RUNTIMESCRIPTOP.NewRUNTIMESCRIPTOPRow

			Op.Operation = Operation
			Return AddScriptOp(Op)

		End Function

		Public Function AddScriptOpLike(ByVal Op As RUNTIMESCRIPTOPRow, ByVal dsLayout As Layout, ByVal dsMappings As Mappings, ByVal dsUserTables As UserTables, ByVal dsTableData As TableData, ByVal dsCodeLib As CodeLib, Optional ByVal CopyOf As Boolean = False) As RUNTIMESCRIPTOPRow
			Dim ds As RTScripts = Table.DataSet
			Dim newOp As RUNTIMESCRIPTOPRow = ds.RUNTIMESCRIPTOP.NewRUNTIMESCRIPTOPRow

			' An op gets its properties when its settings are first read, so a source op whose
			' settings were never read gets them here, before they are copied.
			If Op.Properties Is Nothing Then Op.MakeProperties()

			With newOp
				.SITEID = SITEID
				.ID = 0
				.Operation = Op.Operation
				.MakePropertiesLike(Op.Properties)
				If Not Op.Properties Is Nothing Then
					For Each rtv In Op.Properties.Values(True)
						.Properties.AddValueLike(rtv)
					Next
				End If
				' The values at index 9998 and 9999, order 2, are raised by 24 each time an op is
				' copied. Copying a copy adds another 24.
				Dim rtvbatchtype = .Properties.Value(9998, 2)
				If Not rtvbatchtype Is Nothing Then rtvbatchtype.NumberObject += 24
				rtvbatchtype = .Properties.Value(9999, 2)
				If Not rtvbatchtype Is Nothing Then rtvbatchtype.NumberObject += 24
			End With

			With newOp

				' Every copied op first points back to this item. The Map case clears this again
				' below.
				.ScriptItemFrom = Me

				Select Case .Operation

					Case TBGlobals.RTScriptItemOps.Exec

						If Not Op.Is_ALIASNull Then
							' The copy prefix is used only for a copy on the same site. Across
							' sites the alias is kept unchanged.
							If CopyOf AndAlso SITEID = Op.SITEID Then
								._ALIAS = TBGlobals._CopyPrefix & Op._ALIAS
							Else
								._ALIAS = Op._ALIAS
							End If
						Else
							If CopyOf AndAlso SITEID = Op.SITEID Then
								._ALIAS = TBGlobals._NewCopyCodeExecOpAlias
							Else
								._ALIAS = TBGlobals._NewCodeExecOpAlias
							End If
						End If

					Case TBGlobals.RTScriptItemOps.Load

						If Not Op.Is_ALIASNull Then
							If CopyOf AndAlso SITEID = Op.SITEID Then
								._ALIAS = TBGlobals._CopyPrefix & Op._ALIAS
							Else
								._ALIAS = Op._ALIAS
							End If
						Else
							If CopyOf AndAlso SITEID = Op.SITEID Then
								._ALIAS = TBGlobals._NewCopyTableLoadOpAlias
							Else
								._ALIAS = TBGlobals._NewTableLoadOpAlias
							End If
						End If

					Case TBGlobals.RTScriptItemOps.Map

						If Not Op.Is_ALIASNull Then
							If CopyOf AndAlso SITEID = Op.SITEID Then
								._ALIAS = TBGlobals._CopyPrefix & Op._ALIAS
							Else
								._ALIAS = Op._ALIAS
							End If
						Else
							If CopyOf AndAlso SITEID = Op.SITEID Then
								._ALIAS = TBGlobals._NewCopyMapOpAlias
							Else
								._ALIAS = TBGlobals._NewMapOpAlias
							End If
						End If

						' The properties were already copied by AddValueLike, so only the
						' VALUETEXT ID lists need translating. Each source table is matched by
						' name, then by library item, and otherwise created here together with its
						' data. Source IDs not found in dsUserTables are dropped from the list.
						newOp.ScriptItemFrom = Nothing
						' Now update property values of type vtTableLayout and translate the User Table IDs into this server 
						' associated IDs and this includes the embedded ID list (Delimited with DEFAULTMAPBOUNDARYDELIMITER)
						' of values in the Property VALUETEXT itself
						Dim rtvlist = Op.Properties.Values(TBGlobals.ValueTypes.vtTableLayout, True)
						For Each rtv In rtvlist
							If Not String.IsNullOrWhiteSpace(rtv.VALUETEXT) Then
								Dim tableids As String() = rtv.TextObject.Split(TBGlobals._DefaultMapBoundaryDelimiter.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
								Dim newtableids As New List(Of Decimal)
								For Each itemid In tableids
									Dim ust = dsUserTables.TABLELAYOUT.FindByID(itemid)
									If Not ust Is Nothing Then
										Dim newust = ds.TBUserTables.TABLELAYOUT.FindByName(ust.NAME)
										If Not newust Is Nothing Then
											newtableids.Add(newust.ID)
											TBGlobals.SetUserTableLike(newust, ust)
										Else
											newust = ds.TBUserTables.TABLELAYOUT.UserTable(ust.LibraryItem)
											If Not newust Is Nothing Then
												newtableids.Add(newust.ID)
												TBGlobals.SetUserTableLike(newust, ust)
											Else
												Dim d = dsTableData.TBLDATA.FindByTBLID(ust.ID)
												newust = ds.TBUserTables.TABLELAYOUT.AddTableLayoutLike(ust, d, False, False, ust.NAME)
												newtableids.Add(newust.ID)
											End If
										End If
									End If
								Next
								Dim nrtv = .Properties.Value(rtv.VALUEINDEX, rtv.VALUEORDER)
								' The list is written only if the new op has a value at the same
								' index and order. Example: source list 12 and 15 becomes the two
								' local IDs, joined with the same delimiter.
								If Not nrtv Is Nothing Then nrtv.TextObject = String.Join(TBGlobals._DefaultMapBoundaryDelimiter, newtableids)
							End If
						Next

						If Not .UsingSharedProperties Then
							' Value (1,1) holds the source mapping set ID. A shared-properties map
							' op keeps its copied properties and gets no mapping set copy.
							Dim cmapprop = CType(.OpProperties, CScriptMapOpProperties)
							Dim rtv = Op.Properties.Value(1, 1)
							If Not rtv Is Nothing Then
								If Not rtv.IsVALUENUMBERNull Then
									Dim mapset = dsMappings.MAPPINGSET.FindByID(rtv.VALUENUMBER)
									cmapprop.MappingSet = ds.TBmappings.AddMappingSetLike(mapset, dsLayout, dsUserTables, dsTableData)
								End If
							End If
						End If

					Case TBGlobals.RTScriptItemOps.Read

						If Not Op.Is_ALIASNull Then
							If CopyOf AndAlso SITEID = Op.SITEID Then
								._ALIAS = TBGlobals._CopyPrefix & Op._ALIAS
							Else
								._ALIAS = Op._ALIAS
							End If
						Else
							If CopyOf AndAlso SITEID = Op.SITEID Then
								._ALIAS = TBGlobals._NewCopyDataReadOpAlias
							Else
								._ALIAS = TBGlobals._NewDataReadOpAlias
							End If
						End If

					Case TBGlobals.RTScriptItemOps.Write

						If Not Op.Is_ALIASNull Then
							If CopyOf AndAlso SITEID = Op.SITEID Then
								._ALIAS = TBGlobals._CopyPrefix & Op._ALIAS
							Else
								._ALIAS = Op._ALIAS
							End If
						Else
							If CopyOf AndAlso SITEID = Op.SITEID Then
								._ALIAS = TBGlobals._NewCopyDataWriteOpAlias
							Else
								._ALIAS = TBGlobals._NewDataWriteOpAlias
							End If
						End If
						' Write targets are translated only across sites. On the same site the
						' copied property values already hold valid IDs.
						If Not newOp.SITEID = Op.SITEID Then
							Dim rtv = Op.Properties.Value(1, 2)
							If Not rtv Is Nothing Then
								If Not rtv.IsVALUENUMBERNull Then
									Dim cwriteprop = CType(newOp.OpProperties, CScriptWriteOpProperties)
									Dim ust = dsUserTables.TABLELAYOUT.FindByID(rtv.VALUENUMBER)
									If Not ust Is Nothing Then
										' The destination table must be set before the field
										' lookups below. Those lookups resolve source fields by
										' name in this table, and unmatched fields become Nothing.
										Dim ut = ds.TBUserTables.TABLELAYOUT.FindByName(ust.NAME)
										If Not ut Is Nothing Then
											cwriteprop.DestinationTable = ut
											TBGlobals.SetUserTableLike(ut, ust)
										Else
											Dim d = dsTableData.TBLDATA.FindByTBLID(ust.ID)
											cwriteprop.DestinationTable = ds.TBUserTables.TABLELAYOUT.AddTableLayoutLike(ust, d, False, False, ust.NAME)
										End If

										Dim ufield As UserTables.TABLEFIELDRow = Nothing
										Dim uf As UserTables.TABLEFIELDRow

										rtv = Op.Properties.Value(1, 4)
										If Not rtv Is Nothing Then
											If rtv.NumType = TBGlobals.ValueTypes.vtTableField AndAlso Not rtv.IsVALUENUMBERNull Then
												uf = dsUserTables.TABLEFIELD.FindByID(rtv.VALUENUMBER)
												If Not uf Is Nothing Then ufield = cwriteprop.DestinationTable.Field(uf.NAME)
											End If
										End If
										cwriteprop.DestTableFilterOp = ufield

										ufield = Nothing
										rtv = Op.Properties.Value(1, 5)
										If Not rtv Is Nothing Then
											If rtv.NumType = TBGlobals.ValueTypes.vtTableField AndAlso Not rtv.IsVALUENUMBERNull Then
												uf = dsUserTables.TABLEFIELD.FindByID(rtv.VALUENUMBER)
												If Not uf Is Nothing Then ufield = cwriteprop.DestinationTable.Field(uf.NAME)
											End If
										End If
										cwriteprop.DestTableFilterValue = ufield

										' These run after DestinationTable is set, and may rely on
										' it.
										AddDestMapToFieldsLike(newOp, Op, dsLayout, dsUserTables)
										AddDestMapToPropertiesLike(newOp, Op, dsUserTables)

										ufield = Nothing
										rtv = Op.Properties.Value(1, 6)
										If Not rtv Is Nothing Then
											If rtv.NumType = TBGlobals.ValueTypes.vtTableField AndAlso Not rtv.IsVALUENUMBERNull Then
												uf = dsUserTables.TABLEFIELD.FindByID(rtv.VALUENUMBER)
												If Not uf Is Nothing Then ufield = cwriteprop.DestinationTable.Field(uf.NAME)
											End If
										End If
										cwriteprop.DestTableReportIDField = ufield

									End If
								End If
							End If
						End If

				End Select

				Dim Layouts As New List(Of UserTables.TABLELAYOUTRow)

				' A table ID that already exists locally is reused as is. Otherwise the same
				' library item is tried, then the same name, and only then a new layout copy with
				' its data.
				For Each TID In Op.UserTableIDs
					Dim tbl = dsUserTables.TABLELAYOUT.FindByID(TID)
					If Not tbl Is Nothing Then
						If Not ds.TBUserTables.TABLELAYOUT.FindByID(TID) Is Nothing Then
							Layouts.Add(ds.TBUserTables.TABLELAYOUT.FindByID(TID))
						Else
							Dim bl As Boolean = False
							If tbl.IsInLibrary Then
								Dim nust = ds.TBUserTables.TABLELAYOUT.UserTable(tbl.LibraryItem)
								If Not nust Is Nothing Then
									Layouts.Add(nust)
									TBGlobals.SetUserTableLike(nust, tbl)
									bl = True
								End If
							End If
							If Not bl Then
								Dim NTableName As String = tbl.NAME
								Dim ost = ds.TBUserTables.TABLELAYOUT.FindByName(tbl.NAME)
								If Not ost Is Nothing Then
									Layouts.Add(ost)
									TBGlobals.SetUserTableLike(ost, tbl)
								Else
									Dim d = dsTableData.TBLDATA.FindByTBLID(tbl.ID)
									Layouts.Add(ds.TBUserTables.TABLELAYOUT.AddTableLayoutLike(tbl, d, False, False, NTableName))
								End If
							End If
						End If
					End If
				Next

				.UserTables = Layouts.ToArray

				' Records the SEQ of the source op's item.
				If Not Op.ScriptItemFrom Is Nothing Then .ScriptItemFromSeq = Op.ScriptItemFrom.SEQ

			End With

			If newOp.Operation = TBGlobals.RTScriptItemOps.Exec Then
				Dim copprops = CType(newOp.OpProperties, CScriptExecOpProperties)
				Dim coporigprops = CType(Op.OpProperties, CScriptExecOpProperties)
				' Only library code is remapped. Inline code stays in the copied properties and is
				' renamed after the add.
				If coporigprops.CodeType = CScriptExecOpProperties.CodeTypes.Library AndAlso Not newOp.SITEID = Op.SITEID Then
					Dim rtv = Op.Properties.Value(1, 12)
					If Not rtv Is Nothing Then
						If Not rtv.IsVALUENUMBERNull Then
							Dim libcode = dsCodeLib.CODELIBRARY.FindByID(rtv.VALUENUMBER)
							If Not libcode Is Nothing Then
								If libcode.IsInLibrary Then
									copprops.CodeLibrary = ds.TBCodeLib.Code(libcode.LibraryItem)
								Else
									' A code library copied earlier for this site is found through
									' its source ID. Only when neither lookup finds one is a new
									' copy added.
									copprops.CodeLibrary = TBGlobals.GetAddLikeObject(newOp.SITEID, libcode.ID)
								End If
								If copprops.CodeLibrary Is Nothing Then
									copprops.CodeLibrary = ds.TBCodeLib.CODELIBRARY.AddCodeLibraryLike(libcode, ds.TBSite.Site)
								Else
									TBGlobals.SetCodeLibraryLike(copprops.CodeLibrary, libcode)
								End If
							End If
						End If
					End If
				End If
			ElseIf newOp.Operation = TBGlobals.RTScriptItemOps.Read AndAlso Not newOp.SITEID = Op.SITEID Then
				Dim cdrop = CType(newOp.OpProperties, CScriptReadOpProperties)
				Dim rtv = Op.Properties.Value(1, 12)
				If Not rtv Is Nothing Then
					If Not rtv.IsVALUENUMBERNull Then
						Dim libcode = dsCodeLib.CODELIBRARY.FindByID(rtv.VALUENUMBER)
						If Not libcode Is Nothing Then
							If libcode.IsInLibrary Then
								cdrop.CodeLibrary = ds.TBCodeLib.Code(libcode.LibraryItem)
							Else
								cdrop.CodeLibrary = TBGlobals.GetAddLikeObject(newOp.SITEID, libcode.ID)
							End If
							If cdrop.CodeLibrary Is Nothing Then
								cdrop.CodeLibrary = ds.TBCodeLib.CODELIBRARY.AddCodeLibraryLike(libcode, ds.TBSite.Site)
							Else
								TBGlobals.SetCodeLibraryLike(cdrop.CodeLibrary, libcode)
							End If
						End If
					End If
				End If
			ElseIf newOp.Operation = TBGlobals.RTScriptItemOps.Write AndAlso Not newOp.SITEID = Op.SITEID Then
				Dim cwriteprop = CType(newOp.OpProperties, CScriptWriteOpProperties)
				Dim rtv = Op.Properties.Value(1, 12)
				If Not rtv Is Nothing Then
					If Not rtv.IsVALUENUMBERNull Then
						Dim libcode = dsCodeLib.CODELIBRARY.FindByID(rtv.VALUENUMBER)
						If Not libcode Is Nothing Then
							If libcode.IsInLibrary Then
								cwriteprop.CodeLibrary = ds.TBCodeLib.Code(libcode.LibraryItem)
							Else
								cwriteprop.CodeLibrary = TBGlobals.GetAddLikeObject(newOp.SITEID, libcode.ID)
							End If
							If cwriteprop.CodeLibrary Is Nothing Then
								cwriteprop.CodeLibrary = ds.TBCodeLib.CODELIBRARY.AddCodeLibraryLike(libcode, ds.TBSite.Site)
							Else
								TBGlobals.SetCodeLibraryLike(cwriteprop.CodeLibrary, libcode)
							End If
						End If
					End If
				End If
			End If

			' copy format info in fields and properties for multisite support
			AddFieldFormatsLike(newOp, Op, dsLayout)

			' link the copy at the time it is added (AddScriptOp), after the properties have been made like the original
			newOp = AddScriptOp(newOp)

			' code id mapping MUST be done AFTER the script item is added so we have a unique ID to 
			' generate for the new code within this script (for copied/linked scripting from other sites - we'll map the original ID to the new ID and then
			' replace in the code the original ID with the new ID if we find a match to allow linked code)!!! 
			If newOp.Operation = TBGlobals.RTScriptItemOps.Exec Then
				Dim copprops = CType(newOp.OpProperties, CScriptExecOpProperties)
				Dim coporigprops = CType(Op.OpProperties, CScriptExecOpProperties)
				If coporigprops.CodeType = CScriptExecOpProperties.CodeTypes.Code AndAlso Not String.IsNullOrEmpty(coporigprops.Code) Then
					Dim OrigCodeID As String = TBGlobals.TBCompiler.MakeValidName(String.Format(TBGlobals._NewScriptItemGenerateID, Op.ID))
					Dim NewCodeID As String = TBGlobals.TBCompiler.MakeValidName(String.Format(TBGlobals._NewScriptItemGenerateID, newOp.ID))
					copprops.Code = coporigprops.Code.Replace(OrigCodeID, NewCodeID)
				End If
			End If

			' Registers the new op against the source op ID for this site. Later copies that look
			' up the source ID through GetAddLikeObject then resolve to this op.
			TBGlobals.SetAddLikeObject(newOp.SITEID, Op.ID, newOp)

			' Errors from code generation do not stop the copy. The op is already added and is
			' returned with the code copied above.
			Try
				newOp.GenerateCode()
			Catch ex As Exception

			End Try

			Return newOp
		End Function

		' adds missing formatting information so fields are displayed with different formats at different sites as
		' intended, since format ids can vary across layouts, a link between formats in one site and a copy of
		' that format in another site, must be determined by matching the format in the destination layout for this
		' site and the format ID used in the original layout at the source site (where the properties data was generated
		' from)
		Private Sub AddFieldFormatsLike(ByVal newOp As RUNTIMESCRIPTOPRow, ByVal copyOp As RUNTIMESCRIPTOPRow, ByVal dsLayout As Layout)

			Dim ds As RTScripts = Table.DataSet
			Dim CopyValue As RTVALUERow
			Dim CopyField As Layout.FIELDRow = Nothing
			Dim CopyFormat As Layout.FORMATRow

			If newOp.Operation = TBGlobals.RTScriptItemOps.Read OrElse newOp.Operation = TBGlobals.RTScriptItemOps.Write Then

				' are we targetting another sites layout and there is one to check!
				If Not newOp.SITEID = copyOp.SITEID AndAlso Not dsLayout Is Nothing Then

					' easier to simply delete the field and format property values and replace with values duplicating
					' the order ID numbers in the property values of the ID for the field and format. NOTE: the ORDER will
					' match to the correct field and format ID values IF the field and format properties the order/index/valuetype
					' are the same between the source and destination (both generated from the same task's runtime item selection to use the
					' fields/formats from the source script to add to the destination script)
					Dim rtvdel As New Queue(Of RTVALUERow)

					' find the fields and formats in the add like script that need to be copied to destination
					For Each value In newOp.Properties.Values(TBGlobals.ValueTypes.vtField, False)
						rtvdel.Enqueue(value)
					Next
					For Each value In newOp.Properties.Values(TBGlobals.ValueTypes.vtFormat, False)
						rtvdel.Enqueue(value)
					Next

					' The field and format values are removed from the new op first. Only pairs
					' that can be matched at this site are added back.
					While rtvdel.Count > 0
						rtvdel.Dequeue.Delete()
					End While

					' if required, replace the format information loaded in the add like script with new format information to suit the
					' destination layout
					For Each value In copyOp.Properties.Values(TBGlobals.ValueTypes.vtField, True)

						' copy the useful field and format property values
						CopyField = Nothing
						If Not value Is Nothing AndAlso value.NumType = TBGlobals.ValueTypes.vtField AndAlso Not value.IsVALUENUMBERNull Then
							' Fields resolve only if an earlier copy registered them for this site
							' with SetAddLikeObject. The format used for a field is the format
							' value with the same VALUEORDER.
							CopyField = TBGlobals.GetAddLikeObject(SITEID, value.VALUENUMBER)
						End If
						If Not CopyField Is Nothing Then
							CopyValue = copyOp.Properties.Value(TBGlobals.ValueTypes.vtFormat, value.VALUEORDER)
							If Not CopyValue Is Nothing Then
								If CopyValue.NumType = TBGlobals.ValueTypes.vtFormat Then

									' dsLayout is searched with the source format ID, so it must
									' be the source site's layout.
									CopyFormat = dsLayout.FORMAT.FindByID(CopyValue.VALUENUMBER)
									Dim NewFormat As Layout.FORMATRow = Nothing

									' find the format in the destination layout that matches the copy origin layout
									' NOTE: WE ASSUME THAT FORMATS ALWAYS EXIST ON BOTH LAYOUTS AND DO NOT REQUIRE TO BE MATCHED TO 
									' EXISTING FORMATS OF THE SAME FORMAT TEXT AND IF A FORMAT DID NOT EXIST IN THE DESTINATION SITES
									' LAYOUT IT IS ONLY HERE THAT THIS CHECK COULD CREATE ONE TO MATCH THE ORIGIN SITE FORMAT  
									If Not CopyFormat Is Nothing Then

										' Formats are matched by format text on the destination
										' field. With no match, nothing is added for that field.
										For Each format As Layout.FORMATRow In CopyField.Formats
											If format.Format = CopyFormat.Format Then
												NewFormat = format
												Exit For
											End If
										Next

									End If
									If Not CopyField Is Nothing AndAlso Not NewFormat Is Nothing Then
										' add missing format info for this field/format in a differnt site's layout (using the format that matches what was used
										' in the source script to allow the task to populate the script at this site with missing info for copy, if not provided)
										If newOp.Operation = TBGlobals.RTScriptItemOps.Write Then
											CType(newOp.OpProperties, CScriptWriteOpProperties).AddFieldFormat(CopyField, NewFormat)
										Else
											CType(newOp.OpProperties, CScriptReadOpProperties).AddFieldFormat(CopyField, NewFormat)
										End If
									End If

								End If
							End If
						End If
					Next

				End If

			End If

		End Sub
	End Class


End Class
