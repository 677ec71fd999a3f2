Option Strict Off
Option Explicit On

Partial Public Class Layout
    Inherits Global.System.Data.DataSet
    
    Partial Public Class DATALAYOUTDataTable
        Inherits Global.System.Data.TypedTableBase(Of DATALAYOUTRow)
        
        #Region "Schema"
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As Layout = New Layout()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "DATALAYOUTDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            xs.Add(dsSchema)
            Return type
        End Function
        #End Region
        
        Public Function FindDataLayout(ByVal LibraryItem As Integer) As DATALAYOUTRow
            Dim DataLayouts = From DL In CType(Me.Select("", "", Global.System.Data.DataViewRowState.CurrentRows), DATALAYOUTRow()) _
                Where DL.IsInLibrary AndAlso DL.LibraryItem = LibraryItem
            
            If DataLayouts.Count > 0 Then _
                Return DataLayouts(0)
            
            Return Nothing
        End Function
        
        Public Function AddDataLayout(ByVal SiteID As Integer, _
                    ByVal Name As String, _
                    Optional ByVal [Alias] As String = Nothing, _
                    Optional ByVal LibID As Decimal = 0D, _
                    Optional ByVal RecordSet As RECORDSETRow = Nothing) As DATALAYOUTRow

            Dim Layout As Layout = DataSet
            Dim DLRow As DATALAYOUTRow = NewDATALAYOUTRow
            With DLRow
                .SITEID = SiteID
                .ID = 0
                .NAME = Name
                If [Alias] Is Nothing = False Then ._ALIAS = [Alias]
                If LibID <> 0D Then .LIBID = LibID
                If RecordSet Is Nothing = False Then .RecordSet = RecordSet
            End With
            If DLRow.RecordSet Is Nothing = True Then
                Dim rs As RECORDSETRow = Layout.RECORDSET.NewRECORDSETRow
                rs.SITEID = SiteID
                rs.ID = 0
                rs.NAME = "DARS_" & Name
                Layout.RECORDSET.AddRECORDSETRow(rs)

                DLRow.RecordSet = rs
            End If
            AddDATALAYOUTRow(DLRow)
            Return DLRow
        End Function
        
        Public Function AddDataLayoutLike(ByVal DL As DATALAYOUTRow, _
                    ByVal dsUserTables As UserTables, _
                    ByVal dsTableData As TableData, _
                    ByVal dsReports As Reports, _
                    ByVal dsCodeLib As CodeLib, _
                    ByVal recCascades As Hashtable, _
                    ByVal recRelated As Hashtable) As DATALAYOUTRow
            Dim Layout As Layout = DataSet

            'Create the DATALAYOUT row that is like the original DataLayout and
            'add it to the DATALAYOUT table
            Dim DLNew As DATALAYOUTRow = Layout.DATALAYOUT.NewDATALAYOUTRow
            With DLNew
                .SITEID = Layout.TBSite.SiteRow().SITEID
                .ID = 0
                'If we are copying the DataLayout that we have within our own site then we need
                'to make sure that we change the name so that it is different
                If DL.SITEID = DirectCast(DataSet, Layout).TBSite.SiteRow().SITEID AndAlso Layout.DATALAYOUT.FindByID(DL.ID) IsNot Nothing Then
                    .NAME = "Copy of " & DL.NAME
                Else
                    .NAME = DL.NAME
                End If
                If DL.Is_ALIASNull = False Then ._ALIAS = DL._ALIAS
                If DL.IsLIBIDNull = False AndAlso .SITEID <> DL.SITEID Then .LIBID = DL.LIBID

                'Create the RECORDSET row to contain the RECORDLIST entries for the new Layout
                Dim rs As RECORDSETRow = Layout.RECORDSET.NewRECORDSETRow
                rs.SITEID = .SITEID
                rs.ID = 0
                rs.NAME = "DARS_" & .NAME
                Layout.RECORDSET.AddRECORDSETRow(rs)
                SetAddLikeObject(rs.SITEID, DL.RecordSet.ID, rs)
                .RecordSet = rs

            End With
            Me.AddDATALAYOUTRow(DLNew)
            SetAddLikeObject(DLNew.SITEID, DL.ID, DLNew)

            'Iterate through all of the RecordList entries in the layout that we are basing the 
            'new Layout on and create copies of them in the new Layout
            Dim aRecordLists As Layout.RECORDLISTRow() = DL.RecordSet.RecordList(True)
            For Each aRecordList As RECORDLISTRow In aRecordLists
                Dim htFieldCascades As Hashtable = Nothing
                Dim htFieldRelatedFields As Hashtable = Nothing
                'If field cascade information has been passed then find the entries that relate to the
                'Field that we are copying
                If recCascades Is Nothing = False Then
                    htFieldCascades = recCascades.Item(aRecordList.Record.ID.ToString)
                End If
                'If Related Field information has been passed then find the entries that relate to the
                'Field that we are copying
                If recRelated Is Nothing = False Then
                    htFieldRelatedFields = recRelated.Item(aRecordList.Record.ID.ToString)
                End If

                'Since this was just inserted in the RECORDSET with the AddDATALAYOUTRow() call
                'the DATALAYOUTRow.RecordSet property will return the RECORDSETRow that is child to
                'this DataLayout. Then add a copy of each of the RecordList entries in this set instead of the one 
                'that is in the original DataLayout
                DLNew.RecordSet.AddRecordListLike(aRecordList, DLNew.ID, DL.ID, htFieldCascades, htFieldRelatedFields, dsCodeLib, aRecordList.SEQUENCE, False)
            Next aRecordList

            Dim aRecordListsOld As Layout.RECORDLISTRow() = DL.RecordSet.RecordList(True)
            Dim aRecordListsNew As Layout.RECORDLISTRow() = DLNew.RecordSet.RecordList(True)
            For i As Integer = 0 To aRecordListsOld.Length - 1
                Dim rlOld As RECORDLISTRow = aRecordListsOld(i)
                Dim rlNew As RECORDLISTRow = aRecordListsNew(i)

                If recCascades Is Nothing = False Then
                    AddCascadeToFieldsLike(DLNew.SITEID, DLNew.ID, rlNew, DL.ID, rlOld, recCascades)
                End If
                If recRelated Is Nothing = False Then
                    AddRelatedFieldsLike(DLNew.SITEID, rlNew, rlOld, recRelated)
                End If
            Next i

            'Add copies of the InputCategorySet and OutputCategorySet of the original DataLayout to
            'the new DataLayout
            DLNew.AddInputCategorySetLike(DL.InputCategorySet, dsUserTables, dsTableData)
            DLNew.AddOutputCategorySetLike(DL.OutputCategorySet)

            'Add copies of all of the Properties for the original DataLayout to the new DataLayout.
            'Include any scripts properties that reference code associated with the orignal DataLayout
            'and assign the copied properties to point to copies of those CodeLibrary entries.
            DLNew.MakePropertiesLike(DL.Properties)
            If DL.Properties Is Nothing = False Then
                Dim PROPVALUEs As VALUERow() = DL.Properties.Values(True)
                For Each PROPVALUE As VALUERow In PROPVALUEs
                    DLNew.Properties.AddValueLike(PROPVALUE)
                Next PROPVALUE
            End If
            If DL.Properties Is Nothing = False AndAlso dsCodeLib Is Nothing = False Then

                ' PostMap (Map Record script)
                Dim PropValue As VALUERow = DL.Properties.Value(ObjectTypes.PROPERTIES, TBGlobals.PropertyIDs.idDLPOSTMAP)
                If PropValue Is Nothing = False AndAlso PropValue.IsVALUENUMBERNull = False Then
                    Dim CodeLibrary As CodeLib.CODELIBRARYRow = dsCodeLib.CODELIBRARY.FindByID(PropValue.VALUENUMBER)
                    Dim NewCodeLibrary As CodeLib.CODELIBRARYRow = Nothing

                    If DL.SITEID <> DLNew.SITEID Then

                        'If the skript pointed to by this property is inside the library then we do a simple copy
                        'If the script is associated with our site but pointed to from within another site then
                        'if we have a CodeLibrary entry created during this copy operation that corresponds to that
                        'remote CodeLibrary entry then use it.
                        If CodeLibrary.IsInLibrary = True Then
                            NewCodeLibrary = dsCodeLib.CODE(CodeLibrary.LibraryItem)
                        Else
                            NewCodeLibrary = GetAddLikeObject(DLNew.SITEID, CodeLibrary.ID)
                        End If

                    End If

                    If NewCodeLibrary Is Nothing Then
                        DLNew.CodeLibrary(DATALAYOUTRow.ScriptTypes.PostMap) = dsCodeLib.CODELIBRARY.AddCodeLibraryLike(CodeLibrary, Layout.TBSite.SiteRow())
                    Else
                        DLNew.CodeLibrary(DATALAYOUTRow.ScriptTypes.PostMap) = NewCodeLibrary
                        SetCodeLibraryLike(NewCodeLibrary, CodeLibrary)
                    End If
                End If

                ' Read script
                PropValue = DL.Properties.Value(ObjectTypes.PROPERTIES, TBGlobals.PropertyIDs.idDLPOSTREAD)
                If PropValue Is Nothing = False AndAlso PropValue.IsVALUENUMBERNull = False Then
                    Dim CodeLibrary As CodeLib.CODELIBRARYRow = dsCodeLib.CODELIBRARY.FindByID(PropValue.VALUENUMBER)
                    Dim NewCodeLibrary As CodeLib.CODELIBRARYRow = Nothing

                    If DL.SITEID <> DLNew.SITEID Then

                        'If the skript pointed to by this property is inside the library then we do a simple copy
                        'If the script is associated with our site but pointed to from within another site then
                        'if we have a CodeLibrary entry created during this copy operation that corresponds to that
                        'remote CodeLibrary entry then use it.
                        If CodeLibrary.IsInLibrary = True Then
                            NewCodeLibrary = dsCodeLib.CODE(CodeLibrary.LibraryItem)
                        Else
                            NewCodeLibrary = GetAddLikeObject(DLNew.SITEID, CodeLibrary.ID)
                        End If

                    End If

                    If NewCodeLibrary Is Nothing Then
                        DLNew.CodeLibrary(DATALAYOUTRow.ScriptTypes.PostRead) = dsCodeLib.CODELIBRARY.AddCodeLibraryLike(CodeLibrary, Layout.TBSite.SiteRow())
                    Else
                        DLNew.CodeLibrary(DATALAYOUTRow.ScriptTypes.PostRead) = NewCodeLibrary
                        SetCodeLibraryLike(NewCodeLibrary, CodeLibrary)
                    End If
                End If

                ' Premap Script
                PropValue = DL.Properties.Value(ObjectTypes.PROPERTIES, TBGlobals.PropertyIDs.idDLPREMAP)
                If PropValue Is Nothing = False AndAlso PropValue.IsVALUENUMBERNull = False Then
                    Dim CodeLibrary As CodeLib.CODELIBRARYRow = dsCodeLib.CODELIBRARY.FindByID(PropValue.VALUENUMBER)
                    Dim NewCodeLibrary As CodeLib.CODELIBRARYRow = Nothing

                    If DL.SITEID <> DLNew.SITEID Then

                        'If the skript pointed to by this property is inside the library then we do a simple copy
                        'If the script is associated with our site but pointed to from within another site then
                        'if we have a CodeLibrary entry created during this copy operation that corresponds to that
                        'remote CodeLibrary entry then use it.
                        If CodeLibrary.IsInLibrary = True Then
                            NewCodeLibrary = dsCodeLib.CODE(CodeLibrary.LibraryItem)
                        Else
                            NewCodeLibrary = GetAddLikeObject(DLNew.SITEID, CodeLibrary.ID)
                        End If

                    End If

                    If NewCodeLibrary Is Nothing Then
                        DLNew.CodeLibrary(DATALAYOUTRow.ScriptTypes.PreMap) = dsCodeLib.CODELIBRARY.AddCodeLibraryLike(CodeLibrary, Layout.TBSite.SiteRow())
                    Else
                        DLNew.CodeLibrary(DATALAYOUTRow.ScriptTypes.PreMap) = NewCodeLibrary
                        SetCodeLibraryLike(NewCodeLibrary, CodeLibrary)
                    End If
                End If

                ' PreWrite Script
                PropValue = DL.Properties.Value(ObjectTypes.PROPERTIES, TBGlobals.PropertyIDs.idDLPREWRITE)
                If PropValue Is Nothing = False AndAlso PropValue.IsVALUENUMBERNull = False Then
                    Dim CodeLibrary As CodeLib.CODELIBRARYRow = dsCodeLib.CODELIBRARY.FindByID(PropValue.VALUENUMBER)
                    Dim NewCodeLibrary As CodeLib.CODELIBRARYRow = Nothing

                    If DL.SITEID <> DLNew.SITEID Then

                        'If the skript pointed to by this property is inside the library then we do a simple copy
                        'If the script is associated with our site but pointed to from within another site then
                        'if we have a CodeLibrary entry created during this copy operation that corresponds to that
                        'remote CodeLibrary entry then use it.
                        If CodeLibrary.IsInLibrary = True Then
                            NewCodeLibrary = dsCodeLib.CODE(CodeLibrary.LibraryItem)
                        Else
                            NewCodeLibrary = GetAddLikeObject(DLNew.SITEID, CodeLibrary.ID)
                        End If

                    End If

                    If NewCodeLibrary Is Nothing Then
                        DLNew.CodeLibrary(DATALAYOUTRow.ScriptTypes.PreWrite) = dsCodeLib.CODELIBRARY.AddCodeLibraryLike(CodeLibrary, Layout.TBSite.SiteRow())
                    Else
                        DLNew.CodeLibrary(DATALAYOUTRow.ScriptTypes.PreWrite) = NewCodeLibrary
                        SetCodeLibraryLike(NewCodeLibrary, CodeLibrary)
                    End If
                End If

            End If

            'If the DataLayout that we are copying has any scripts. Install code compiles the code for the
            'scripts that have a non-empty Script property in the DATALAYOUT table. At this point we have
            'set the script strings into the new DATALAYOUTRow but not compiled them yet so they are not stored
            'in the database at this point.
            Dim PostMapScript As String = TBGlobals.TBCompiler.MakeValidName(String.Concat(DL.Table.DataSet.DataSetName, ".", DL.NAME, ".PostMap"))
            Dim PostMapScriptNew As String = TBGlobals.TBCompiler.MakeValidName(String.Concat(DLNew.Table.DataSet.DataSetName, ".", DLNew.NAME, ".PostMap"))
            If DL.HasScript(DATALAYOUTRow.ScriptTypes.PostMap) = True Then
                Dim selfFuncNameOld As String = TBGlobals.TBCompiler.MakeValidName(String.Concat("CD", DL.ID, "PostMap()"))
                Dim selfFuncNameNew As String = TBGlobals.TBCompiler.MakeValidName(String.Concat("CD", DLNew.ID, "PostMap()"))
                DLNew.Script(DATALAYOUTRow.ScriptTypes.PostMap) = DL.Script(DATALAYOUTRow.ScriptTypes.PostMap).Replace(selfFuncNameOld, selfFuncNameNew)
                DLNew.Script(DATALAYOUTRow.ScriptTypes.PostMap) = DLNew.Script(DATALAYOUTRow.ScriptTypes.PostMap).Replace(PostMapScript, PostMapScriptNew)
            End If

            Dim PostReadScript As String = TBGlobals.TBCompiler.MakeValidName(String.Concat(DL.Table.DataSet.DataSetName, ".", DL.NAME, ".PostRead"))
            Dim PostReadScriptNew As String = TBGlobals.TBCompiler.MakeValidName(String.Concat(DLNew.Table.DataSet.DataSetName, ".", DLNew.NAME, ".PostRead"))
            If DL.HasScript(DATALAYOUTRow.ScriptTypes.PostRead) = True Then
                Dim selfFuncNameOld As String = TBGlobals.TBCompiler.MakeValidName(String.Concat("CD", DL.ID, "PostRead()"))
                Dim selfFuncNameNew As String = TBGlobals.TBCompiler.MakeValidName(String.Concat("CD", DLNew.ID, "PostRead()"))
                DLNew.Script(DATALAYOUTRow.ScriptTypes.PostRead) = DL.Script(DATALAYOUTRow.ScriptTypes.PostRead).Replace(selfFuncNameOld, selfFuncNameNew)
                DLNew.Script(DATALAYOUTRow.ScriptTypes.PostRead) = DLNew.Script(DATALAYOUTRow.ScriptTypes.PostRead).Replace(PostReadScript, PostReadScriptNew)
            End If

            Dim PreMapScript As String = TBGlobals.TBCompiler.MakeValidName(String.Concat(DL.Table.DataSet.DataSetName, ".", DL.NAME, ".PreMap"))
            Dim PreMapScriptNew As String = TBGlobals.TBCompiler.MakeValidName(String.Concat(DLNew.Table.DataSet.DataSetName, ".", DLNew.NAME, ".PreMap"))
            If DL.HasScript(DATALAYOUTRow.ScriptTypes.PreMap) = True Then
                Dim selfFuncNameOld As String = TBGlobals.TBCompiler.MakeValidName(String.Concat("CD", DL.ID, "PreMap()"))
                Dim selfFuncNameNew As String = TBGlobals.TBCompiler.MakeValidName(String.Concat("CD", DLNew.ID, "PreMap()"))
                DLNew.Script(DATALAYOUTRow.ScriptTypes.PreMap) = DL.Script(DATALAYOUTRow.ScriptTypes.PreMap).Replace(selfFuncNameOld, selfFuncNameNew)
                DLNew.Script(DATALAYOUTRow.ScriptTypes.PreMap) = DLNew.Script(DATALAYOUTRow.ScriptTypes.PreMap).Replace(PreMapScript, PreMapScriptNew)
            End If

            Dim PreWriteScript As String = TBGlobals.TBCompiler.MakeValidName(String.Concat(DL.Table.DataSet.DataSetName, ".", DL.NAME, ".PreWrite"))
            Dim PreWriteScriptNew As String = TBGlobals.TBCompiler.MakeValidName(String.Concat(DLNew.Table.DataSet.DataSetName, ".", DLNew.NAME, ".PreWrite"))
            If DL.HasScript(DATALAYOUTRow.ScriptTypes.PreWrite) = True Then
                Dim selfFuncNameOld As String = TBGlobals.TBCompiler.MakeValidName(String.Concat("CD", DL.ID, "PreWrite()"))
                Dim selfFuncNameNew As String = TBGlobals.TBCompiler.MakeValidName(String.Concat("CD", DLNew.ID, "PreWrite()"))
                DLNew.Script(DATALAYOUTRow.ScriptTypes.PreWrite) = DL.Script(DATALAYOUTRow.ScriptTypes.PreWrite).Replace(selfFuncNameOld, selfFuncNameNew)
                DLNew.Script(DATALAYOUTRow.ScriptTypes.PreWrite) = DLNew.Script(DATALAYOUTRow.ScriptTypes.PreWrite).Replace(PreWriteScript, PreWriteScriptNew)
            End If

            'If the Reports dataset is specified then REPORT associations exist for the Layout
            'then create a REPORT instance for each association
            If dsReports Is Nothing = False Then
                For Each rpt As Reports.TBREPORTRow In dsReports.TBREPORT.DataLayoutReports(DL.ID)
                    DirectCast(Me.DataSet, Layout).TBReports.TBREPORT.AddReportLike(rpt, DirectCast(Me.DataSet, Layout).TBSite.TBSITE.FindBySITEID(DLNew.SITEID), DLNew.ID)
                Next rpt
                For Each rpt As Reports.TBREPORTRow In dsReports.TBREPORT.DataLayoutCustomReports(DL.ID)
                    DirectCast(Me.DataSet, Layout).TBReports.TBREPORT.AddReportLike(rpt, DirectCast(Me.DataSet, Layout).TBSite.TBSITE.FindBySITEID(DLNew.SITEID), DLNew.ID)
                Next rpt
            End If

            'Create code for this new Layout 
            DLNew.GenerateCode()
            Return DLNew

        End Function
        
        Private Sub AddCascadeToFieldsLike(ByVal toSiteID As Integer, ByVal toLayoutID As Decimal, ByVal copyTo As RECORDLISTRow, ByVal fromLayoutID As Decimal, ByVal copyFrom As RECORDLISTRow, ByVal recCascades As Hashtable)
            Dim FieldCascades As Hashtable = recCascades.Item(copyFrom.Record.ID.ToString)

            If FieldCascades Is Nothing = False Then
                Dim oldFields As FIELDRow() = copyFrom.Record.Fields(FIELDRow.FIELDSorts.ByLayout)
                Dim newFields As FIELDRow() = copyTo.Record.Fields(FIELDRow.FIELDSorts.ByLayout)
                For i As Integer = 0 To oldFields.Length - 1
                    Dim oldArray As Decimal() = FieldCascades.Item(oldFields(i).ID.ToString)
                    Call TBGlobals.AddCascadeToFieldsLike(toSiteID, oldArray, toLayoutID, newFields(i), oldFields(i).SITEID, fromLayoutID, copyFrom.Record.ID)
                Next i
            End If

            If copyFrom.HasChildren Then
                Dim oldRecordListChilds As RECORDLISTRow() = copyFrom.SubSet.RecordList(True)
                Dim newRecordListChilds As RECORDLISTRow() = copyTo.SubSet.RecordList(True)
                For i As Integer = 0 To oldRecordListChilds.Length - 1
                    AddCascadeToFieldsLike(toSiteID, toLayoutID, newRecordListChilds(i), fromLayoutID, oldRecordListChilds(i), recCascades)
                Next i
            End If
        End Sub
        
        Private Sub AddRelatedFieldsLike(ByVal toSiteID As Integer, ByVal copyTo As RECORDLISTRow, ByVal copyFrom As RECORDLISTRow, ByVal recRelated As Hashtable)
            Dim FieldRelations As Hashtable = recRelated.Item(copyFrom.Record.ID.ToString)

            If FieldRelations Is Nothing = False Then
                Dim oldFields As FIELDRow() = copyFrom.Record.Fields(FIELDRow.FIELDSorts.ByLayout)
                Dim newFields As FIELDRow() = copyTo.Record.Fields(FIELDRow.FIELDSorts.ByLayout)
                For i As Integer = 0 To oldFields.Length - 1
                    Dim oldArray As Decimal() = FieldRelations.Item(oldFields(i).ID.ToString)
                    Call TBGlobals.AddRelatedFieldsLike(toSiteID, oldArray, newFields(i), oldFields(i).SITEID, copyFrom.RECORDID)
                Next i
            End If

            If copyFrom.HasChildren Then
                Dim oldRecordListChilds As RECORDLISTRow() = copyFrom.SubSet.RecordList(True)
                Dim newRecordListChilds As RECORDLISTRow() = copyTo.SubSet.RecordList(True)
                For i As Integer = 0 To oldRecordListChilds.Length - 1
                    AddRelatedFieldsLike(toSiteID, newRecordListChilds(i), oldRecordListChilds(i), recRelated)
                Next i
            End If
        End Sub
        
        Private Sub DATALAYOUTDataTable_IDMaint(ByVal sender As Object, ByVal e As DATALAYOUTRowChangeEvent)
            If e.Row.Table.Columns.Item(TBGlobals.ColumnNames.ID) Is Me.IDColumn AndAlso e.Row.RowState <> Global.System.Data.DataRowState.Deleted AndAlso e.Action = Global.System.Data.DataRowAction.Add AndAlso e.Row.ID = 0 Then
                Me.IDColumn.ReadOnly = False
                With DirectCast(Me.DataSet, Layout)
                    TBGlobals.SetID(DirectCast(Me.DataSet, Layout).TBSite.SiteRow(), e.Row, .TBSite(TBGlobals.TableIDs.idDATALAYOUT))
                End With

                Me.IDColumn.ReadOnly = True
            End If
        End Sub
        
        Private Sub DATALAYOUTDataTable_DATALAYOUTRowDeleting(ByVal sender As Object, ByVal e As DATALAYOUTRowChangeEvent)
            Dim DLID As Decimal = e.Row.ID
            With (DirectCast(Me.DataSet, Layout))

                'Check to see if we are going to have an orphaned RECORDSET row.
                'We know our RECORDSET will be an orphan if 
                '   a) no other DATALAYOUT rows are related to it and 
                '   b) no RECORDLIST rows claim it as a SUBSET 
                'Do both of these cases now and delete if they are met
                Dim RS As RECORDSETRow = e.Row.RECORDSETRow
                If RS Is Nothing = False AndAlso RS.GetDATALAYOUTRows.Length <= 1 AndAlso _
                        RS.GetRECORDLISTRowsByFK_RL_IDISUBSET.Length = 0 Then
                    RS.Delete()
                End If

                'Make sure there is no orphaned InputCategorySet
                'We come here before the row is actually deleted so we are looking for rows related to DataLayouts
                'other than the one we are about to delete
                If e.Row.InputCategorySet.GetDATALAYOUTRowsByFK_DL_IDIINCATSET.Length <= 1 AndAlso _
                        e.Row.InputCategorySet.GetDATALAYOUTRowsByFK_DL_IDIOUTCATSET.Length <= 1 Then
                    e.Row.InputCategorySet.Delete()
                End If

                'Make sure there is no orphaned OutputCategorySet
                'We come here before the row is actually deleted so we are looking for rows related to DataLayouts
                'other than the one we are about to delete
                If e.Row.OutputCategorySet.GetDATALAYOUTRowsByFK_DL_IDIINCATSET.Length <= 1 AndAlso _
                        e.Row.OutputCategorySet.GetDATALAYOUTRowsByFK_DL_IDIOUTCATSET.Length <= 1 Then
                    e.Row.OutputCategorySet.Delete()
                End If

                Dim PROPTY As PROPERTIESRow

                'Delete all associated LAYOBJECTINFO
                For Each Row As LAYOBJECTINFORow In .LAYOBJECTINFO.Select("OBJID=" & DLID, "")
                    Row.Delete()
                Next Row

                'Delete all data related to this DataLayout in the VALUE table
                For Each Row As VALUERow In .VALUE.Layouts(DLID)
                    Row.Delete()
                Next Row

                PROPTY = e.Row.Properties
                If PROPTY Is Nothing = False AndAlso PROPTY.GetDATALAYOUTRows.Length <= 1 AndAlso _
                        PROPTY.GetFIELDRows.Length = 0 AndAlso PROPTY.GetRECORDRows.Length = 0 AndAlso _
                        PROPTY.GetCATEGORYLISTRows.Length = 0 Then
                    PROPTY.Delete()
                End If
                If .TBSite Is Nothing = False Then
                    'Clear the CapacityLayout setting
                    If DirectCast(Me.DataSet, Layout).TBSite.SiteRow().CapacityLayout Is e.Row Then
                        DirectCast(Me.DataSet, Layout).TBSite.SiteRow().CapacityLayout = Nothing
                    End If
                    If .TBUserTables Is Nothing = False Then
                        For Each Row As UserTables.TABLEVALUERow In .TBUserTables.TABLEVALUE.Layouts(DLID)
                            Row.Delete()
                        Next Row
                    End If

                    If .TBMappings Is Nothing = False Then
                        For Each Row As Mappings.MAPVALUERow In .TBMappings.MAPVALUE.Layouts(DLID)
                            Row.Delete()
                        Next Row
                    End If

                    If .TBScripts Is Nothing = False Then
                        For Each Row As RTScripts.RTVALUERow In .TBScripts.RTVALUE.Layouts(DLID)
                            Row.Delete()
                        Next Row
                    End If

                    If .TBReports Is Nothing = False Then
                        For Each Row As Reports.TBREPORTRow In .TBReports.TBREPORT.DataLayoutReports(DLID)
                            Row.Delete()
                        Next Row
                        For Each Row As Reports.TBREPORTRow In .TBReports.TBREPORT.DataLayoutCustomReports(DLID)
                            Row.Delete()
                        Next Row
                    End If
                End If

                Call TBGlobals.RemoveAddLikeObject(e.Row.SITEID, e.Row.ID, e.Row)

            End With
        End Sub
        
        Private Sub DATALAYOUTDataTable_DATALAYOUTRowDeleted(ByVal sender As Object, ByVal e As DATALAYOUTRowChangeEvent)
            DirectCast(Me.DataSet, Layout).RaiseLayoutRemoved(e.Row)
        End Sub
        
        Private Sub DATALAYOUTDataTable_ColumnChanging(ByVal sender As Object, ByVal e As DataColumnChangeEventArgs)
            If (e.Column Is Me.NAMEColumn) AndAlso Not IsDBNull(e.ProposedValue) Then
                'Because we are working with names that are used within code an encoding for them that
                'forces them into a very restricted character set then screen the names as they are inserted
                If e.Row.IsNull(NAMEColumn) OrElse e.Row.Item(NAMEColumn) <> e.ProposedValue Then
                    e.ProposedValue = TBGlobals.TBCompiler.MakeValidName(CType(e.ProposedValue, String))
                End If
            End If
        End Sub
        
        Friend Sub EnableEventHandlers()
            AddHandler Me.DATALAYOUTRowDeleting, New DATALAYOUTRowChangeEventHandler(AddressOf Me.DATALAYOUTDataTable_DATALAYOUTRowDeleting)
            AddHandler Me.DATALAYOUTRowDeleted, New DATALAYOUTRowChangeEventHandler(AddressOf Me.DATALAYOUTDataTable_DATALAYOUTRowDeleted)
            AddHandler Me.ColumnChanging, New DataColumnChangeEventHandler(AddressOf Me.DATALAYOUTDataTable_ColumnChanging)
        End Sub
        
        Friend Sub DisableEventHandlers()
            RemoveHandler Me.DATALAYOUTRowDeleting, New DATALAYOUTRowChangeEventHandler(AddressOf Me.DATALAYOUTDataTable_DATALAYOUTRowDeleting)
            RemoveHandler Me.DATALAYOUTRowDeleted, New DATALAYOUTRowChangeEventHandler(AddressOf Me.DATALAYOUTDataTable_DATALAYOUTRowDeleted)
            RemoveHandler Me.ColumnChanging, New DataColumnChangeEventHandler(AddressOf Me.DATALAYOUTDataTable_ColumnChanging)
        End Sub
        
        Friend Sub EnableIDMaint()
            AddHandler DATALAYOUTRowChanged, New DATALAYOUTRowChangeEventHandler(AddressOf Me.DATALAYOUTDataTable_IDMaint)
        End Sub
        
        Friend Sub DisableIDMaint()
            RemoveHandler DATALAYOUTRowChanged, New DATALAYOUTRowChangeEventHandler(AddressOf Me.DATALAYOUTDataTable_IDMaint)
        End Sub
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class RECORDSETDataTable
        Inherits Global.System.Data.TypedTableBase(Of RECORDSETRow)
        
        Private columnSITEID As Global.System.Data.DataColumn
        
        Private columnID As Global.System.Data.DataColumn
        
        Private columnNAME As Global.System.Data.DataColumn
        
        Private columnPARENTSETID As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "RECORDSET"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property SITEIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSITEID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property IDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property NAMEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNAME
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public ReadOnly Property PARENTSETIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPARENTSETID
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event RECORDSETRowChanging As RECORDSETRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event RECORDSETRowChanged As RECORDSETRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event RECORDSETRowDeleting As RECORDSETRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Public Event RECORDSETRowDeleted As RECORDSETRowChangeEventHandler
        
    End Class
    
End Class
