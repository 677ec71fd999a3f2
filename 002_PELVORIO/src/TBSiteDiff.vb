' Captures the pending changes of a site's datasets as compressed DiffGram XML, one byte array per
' section, and replays them onto another site's datasets later. The constructor snapshots each
' changed dataset through GetDiffGram and can strip some object rows through the
' Remove*GeneratedCode methods. AddRunInfo adds selected run records, and ApplyDiff merges every
' stored section back through ApplyDiffGram. All reads and writes of section bytes go through
' properties that call TBGlobals.Decompress and TBGlobals.Compress, while the Has* checks test
' only the stored field.
Imports System.IO
Imports System.Xml

<Serializable()> Public Class TBSiteDiff
    ''' <summary>
    ''' Setters below store TBGlobals.Compress output in these fields and getters return
    ''' TBGlobals.Decompress of them. Has* treats Nothing or zero length as "no diff for this
    ''' section".
    ''' </summary>
    Private m_CodeLib As Byte()
    Private m_Files As Byte()
    Private m_Layout As Byte()
    Private m_Mappings As Byte()
    Private m_UserTables As Byte()
    Private m_RunInfo As Byte()
    Private m_Scripts As Byte()
    Private m_Reports As Byte()

    ''' <summary>
    ''' Leaves every section empty, so each Has* check returns False until a property or AddRunInfo
    ''' fills it.
    ''' </summary>
    Public Sub New()
    End Sub
    ''' <summary>
    ''' A section is captured only when its dataset exists and HasChanges is True, because
    ''' GetDiffGram relies on GetChanges returning a dataset. Sections without changes keep Nothing.
    ''' Run info is never captured here; AddRunInfo handles it.
    ''' </summary>
    Public Sub New(ByVal TBSite As SiteInfo, Optional ByVal IncludeGeneratedCode As Boolean = True)
        If TBSite.TBCodeLib IsNot Nothing AndAlso TBSite.TBCodeLib.HasChanges Then CodeLibDiff = GetDiffGram(TBSite.TBCodeLib)
        If TBSite.TBFiles IsNot Nothing AndAlso TBSite.TBFiles.HasChanges Then FilesDiff = GetDiffGram(TBSite.TBFiles)
        If TBSite.TBLayout IsNot Nothing AndAlso TBSite.TBLayout.HasChanges Then LayoutDiff = GetDiffGram(TBSite.TBLayout)
        If TBSite.TBMappings IsNot Nothing AndAlso TBSite.TBMappings.HasChanges Then MappingsDiff = GetDiffGram(TBSite.TBMappings)
        If TBSite.TBUserTables IsNot Nothing AndAlso TBSite.TBUserTables.HasChanges Then UserTablesDiff = GetDiffGram(TBSite.TBUserTables)
        If TBSite.TBScripts IsNot Nothing AndAlso TBSite.TBScripts.HasChanges Then ScriptsDiff = GetDiffGram(TBSite.TBScripts)
        If TBSite.TBReports IsNot Nothing AndAlso TBSite.TBReports.HasChanges Then ReportsDiff = GetDiffGram(TBSite.TBReports)
        ' Stripping runs after capture and works only on the stored XML, so the live datasets in
        ' TBSite keep their rows.
        If Not IncludeGeneratedCode Then
            If HasLayoutDiff() Then RemoveLayoutGeneratedCode(TBSite.TBLayout)
            If HasUserTablesDiff() Then RemoveTableGeneratedCode(TBSite.TBUserTables)
            If HasScriptsDiff() Then RemoveScriptGeneratedCode(TBSite.TBScripts)
        End If
    End Sub
    ''' <summary>
    ''' RunID -1 selects every run in TBSite.TBRunInfo. Otherwise only the run whose ID matches is
    ''' copied. DataKey limits each copied run to the single DataStore row it names instead of all
    ''' of them.
    ''' </summary>
    Public Sub AddRunInfo(ByVal TBSite As SiteInfo, Optional ByVal RunID As Decimal = -1, Optional ByVal DataKey As String = Nothing)
        Dim objTblRunInfo As New RTInfo()

        If m_RunInfo IsNot Nothing Then ApplyDiffGram(objTblRunInfo, m_RunInfo)

        For Each objRunInf As RTInfo.RUNINFORow In TBSite.TBRunInfo.RUNINFO
            If RunID = -1 OrElse objRunInf.ID = RunID Then
                ' The run row, its Logs and its data stores are merged in separately, because
                ' merging a row does not bring its child rows with it.
                objTblRunInfo.Merge(New DataRow() {objRunInf})
                objTblRunInfo.Merge(objRunInf.Logs)
                If DataKey IsNot Nothing Then
                    objTblRunInfo.Merge(New DataRow() {objRunInf.DataStore(DataKey)})
                Else
                    objTblRunInfo.Merge(objRunInf.DataStores)
                End If
                ' SetAdded is only allowed on an Unchanged row, so AcceptChanges comes first.
                ' Afterwards the run appears as a new row in the DiffGram whatever state it had in
                ' the source.
                objTblRunInfo.RUNINFO.FindByID(objRunInf.ID).AcceptChanges()
                objTblRunInfo.RUNINFO.FindByID(objRunInf.ID).SetAdded()
                ' Each RunData child is given the same Added marking, so a target that lacks the
                ' run receives its data rows as inserts.
                For Each objRunData As RTInfo.RUNDATARow In objTblRunInfo.RUNINFO.FindByID(objRunInf.ID).RunData
                    objRunData.AcceptChanges()
                    objRunData.SetAdded()
                Next
            End If
        Next
        If objTblRunInfo.HasChanges Then m_RunInfo = GetDiffGram(objTblRunInfo)
    End Sub
    Public Sub RemoveLayoutGeneratedCode(ByVal Lay As Layout)
        Dim objStream As MemoryStream = Nothing
        Dim objTSStream As XmlTextReader = Nothing
        Dim objNodeWriter As XmlTextWriter = Nothing

        Try
            ' Exit Try skips to Finally, so an empty section leaves LayoutDiff untouched.
            If Not HasLayoutDiff() Then Exit Try

            Dim objLayDoc As New XmlDocument()
            Dim objMgr As New XmlNamespaceManager(objLayDoc.NameTable)
            Dim objStack As New Stack(Of XmlNode)

            objMgr.AddNamespace("diffgr", "urn:schemas-microsoft-com:xml-diffgram-v1")
            objMgr.AddNamespace("msdata", "urn:schemas-microsoft-com:xml-msdata")
            ' The "ds" prefix is bound to the dataset's own namespace so the XPath matches its row
            ' elements by name.
            objMgr.AddNamespace("ds", Lay.Namespace)

            objStream = New MemoryStream(LayoutDiff)
            objTSStream = New XmlTextReader(objStream) With {.XmlResolver = Nothing}

            objLayDoc.Load(objTSStream)
            objTSStream.Close()
            objTSStream = Nothing

            ' The first child of the diffgram root is the dataset element. Its children are the
            ' current row elements.
            Dim objLayoutNode As XmlNode = objLayDoc.SelectSingleNode("/diffgr:diffgram/*", objMgr)
            If objLayoutNode Is Nothing Then Exit Try

            ' Matching nodes go onto a stack first and are removed in a separate loop, because
            ' removing nodes while iterating the XPath result would disturb the enumeration. Only
            ' rows whose OBJTYPE is 0 or 10 are dropped.
            For Each objNode As XmlNode In objLayoutNode.SelectNodes(String.Format("ds:LAYOBJECTINFO[ds:OBJTYPE={0} or ds:OBJTYPE={1}]", 0, 10), objMgr)
                objStack.Push(objNode)
            Next
            Do While objStack.Count > 0
                Dim objNode As XmlNode = objStack.Pop
                objNode.ParentNode.RemoveChild(objNode)
            Loop
            ' The edited document is written out as indented UTF-16 and stored back through the
            ' LayoutDiff setter, which compresses it again.
            objStream = New MemoryStream()
            objNodeWriter = New XmlTextWriter(objStream, System.Text.Encoding.Unicode)
            objNodeWriter.Formatting = Formatting.Indented
            objLayDoc.WriteTo(objNodeWriter)
            objNodeWriter.Flush()
            objStream.Seek(0, SeekOrigin.Begin)
            LayoutDiff = objStream.ToArray
        Catch objExcp As Exception
            Throw objExcp
        Finally
            If objTSStream IsNot Nothing Then objTSStream.Close()
            If objNodeWriter IsNot Nothing Then objNodeWriter.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Follows the same steps as RemoveLayoutGeneratedCode, applied to UserTablesDiff.
    ''' </summary>
    Public Sub RemoveTableGeneratedCode(ByVal Tbl As UserTables)
        Dim objStream As MemoryStream = Nothing
        Dim objTSStream As XmlTextReader = Nothing
        Dim objNodeWriter As XmlTextWriter = Nothing

        Try
            If Not HasUserTablesDiff() Then Exit Try

            Dim objTblDoc As New XmlDocument()
            Dim objMgr As New XmlNamespaceManager(objTblDoc.NameTable)
            Dim objStack As New Stack(Of XmlNode)

            objMgr.AddNamespace("diffgr", "urn:schemas-microsoft-com:xml-diffgram-v1")
            objMgr.AddNamespace("msdata", "urn:schemas-microsoft-com:xml-msdata")
            objMgr.AddNamespace("ds", Tbl.Namespace)

            objStream = New MemoryStream(UserTablesDiff)
            objTSStream = New XmlTextReader(objStream) With {.XmlResolver = Nothing}

            objTblDoc.Load(objTSStream)
            objTSStream.Close()
            objTSStream = Nothing

            Dim objTablesNode As XmlNode = objTblDoc.SelectSingleNode("/diffgr:diffgram/*", objMgr)
            If objTablesNode Is Nothing Then Exit Try

            ' TBLOBJECTINFO rows with OBJTYPE 1, 11 or 16 are removed.
            For Each objNode As XmlNode In objTablesNode.SelectNodes(String.Format("ds:TBLOBJECTINFO[ds:OBJTYPE={0} or ds:OBJTYPE={1} or ds:OBJTYPE={2}]", 1, 11, 16), objMgr)
                objStack.Push(objNode)
            Next
            Do While objStack.Count > 0
                Dim objNode As XmlNode = objStack.Pop
                objNode.ParentNode.RemoveChild(objNode)
            Loop
            objStream = New MemoryStream()
            objNodeWriter = New XmlTextWriter(objStream, System.Text.Encoding.Unicode)
            objNodeWriter.Formatting = Formatting.Indented
            objTblDoc.WriteTo(objNodeWriter)
            objNodeWriter.Flush()
            objStream.Seek(0, SeekOrigin.Begin)
            UserTablesDiff = objStream.ToArray
        Catch objExcp As Exception
            Throw objExcp
        Finally
            If objTSStream IsNot Nothing Then objTSStream.Close()
            If objNodeWriter IsNot Nothing Then objNodeWriter.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Follows the same steps as RemoveLayoutGeneratedCode, applied to ScriptsDiff.
    ''' </summary>
    Public Sub RemoveScriptGeneratedCode(ByVal Scr As RTScripts)
        Dim objStream As MemoryStream = Nothing
        Dim objTSStream As XmlTextReader = Nothing
        Dim objNodeWriter As XmlTextWriter = Nothing

        Try
            If Not HasScriptsDiff() Then Exit Try

            Dim objScrDoc As New XmlDocument()
            Dim objMgr As New XmlNamespaceManager(objScrDoc.NameTable)
            Dim objStack As New Stack(Of XmlNode)

            objMgr.AddNamespace("diffgr", "urn:schemas-microsoft-com:xml-diffgram-v1")
            objMgr.AddNamespace("msdata", "urn:schemas-microsoft-com:xml-msdata")
            objMgr.AddNamespace("ds", Scr.Namespace)

            objStream = New MemoryStream(ScriptsDiff)
            objTSStream = New XmlTextReader(objStream) With {.XmlResolver = Nothing}

            objScrDoc.Load(objTSStream)
            objTSStream.Close()
            objTSStream = Nothing

            Dim objScriptsNode As XmlNode = objScrDoc.SelectSingleNode("/diffgr:diffgram/*", objMgr)
            If objScriptsNode Is Nothing Then Exit Try

            ' RTOBJECTINFO rows with OBJTYPE 12 to 15 or 40 to 42 are removed.
            For Each objNode As XmlNode In objScriptsNode.SelectNodes(String.Format("ds:RTOBJECTINFO[ds:OBJTYPE={0} or ds:OBJTYPE={1} or ds:OBJTYPE={2} or ds:OBJTYPE={3} or ds:OBJTYPE={4} or ds:OBJTYPE={5} or ds:OBJTYPE={6}]", 12, 13, 14, 15, 40,
                                                                                    41, 42), objMgr)
                objStack.Push(objNode)
            Next
            Do While objStack.Count > 0
                Dim objNode As XmlNode = objStack.Pop
                objNode.ParentNode.RemoveChild(objNode)
            Loop
            objStream = New MemoryStream()
            objNodeWriter = New XmlTextWriter(objStream, System.Text.Encoding.Unicode)
            objNodeWriter.Formatting = Formatting.Indented
            objScrDoc.WriteTo(objNodeWriter)
            objNodeWriter.Flush()
            objStream.Seek(0, SeekOrigin.Begin)
            ScriptsDiff = objStream.ToArray
        Catch objExcp As Exception
            Throw objExcp
        Finally
            If objTSStream IsNot Nothing Then objTSStream.Close()
            If objNodeWriter IsNot Nothing Then objNodeWriter.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Sections are skipped when no diff is stored or when the target dataset is Nothing. Run info
    ''' is applied only when ApplyRunInfo is True. RemoveDeletes is passed to every section and
    ''' decides whether incoming deletions are committed at once.
    ''' </summary>
    Public Sub ApplyDiff(ByVal TBSite As SiteInfo, Optional ByVal ApplyRunInfo As Boolean = False, Optional ByVal RemoveDeletes As Boolean = False)
        If HasCodeLibDiff() AndAlso TBSite.TBCodeLib IsNot Nothing Then ApplyDiffGram(TBSite.TBCodeLib, CodeLibDiff, RemoveDeletes)
        If HasFilesDiff() AndAlso TBSite.TBFiles IsNot Nothing Then ApplyDiffGram(TBSite.TBFiles, FilesDiff, RemoveDeletes)
        If HasLayoutDiff() AndAlso TBSite.TBLayout IsNot Nothing Then ApplyDiffGram(TBSite.TBLayout, LayoutDiff, RemoveDeletes)
        If HasMappingsDiff() AndAlso TBSite.TBMappings IsNot Nothing Then ApplyDiffGram(TBSite.TBMappings, MappingsDiff, RemoveDeletes)
        If HasUserTablesDiff() AndAlso TBSite.TBUserTables IsNot Nothing Then ApplyDiffGram(TBSite.TBUserTables, UserTablesDiff, RemoveDeletes)
        If HasScriptsDiff() AndAlso TBSite.TBScripts IsNot Nothing Then ApplyDiffGram(TBSite.TBScripts, ScriptsDiff, RemoveDeletes)
        If HasReportsDiff() AndAlso TBSite.TBReports IsNot Nothing Then ApplyDiffGram(TBSite.TBReports, ReportsDiff, RemoveDeletes)
        If ApplyRunInfo AndAlso HasRunInfoDiff() AndAlso TBSite.TBRunInfo IsNot Nothing Then ApplyDiffGram(TBSite.TBRunInfo, RunInfoDiff, RemoveDeletes)
    End Sub

    ''' <summary>
    ''' Each get decompresses again and each set compresses again, so callers that read a section
    ''' repeatedly should keep the result in a local variable.
    ''' </summary>
    Public Property CodeLibDiff() As Byte()
        Get
            Return TBGlobals.Decompress(m_CodeLib)
        End Get
        Set(ByVal value As Byte())
            m_CodeLib = TBGlobals.Compress(value)
        End Set
    End Property
    Public Property FilesDiff() As Byte()
        Get
            Return TBGlobals.Decompress(m_Files)
        End Get
        Set(ByVal value As Byte())
            m_Files = TBGlobals.Compress(value)
        End Set
    End Property
    Public Property LayoutDiff() As Byte()
        Get
            Return TBGlobals.Decompress(m_Layout)
        End Get
        Set(ByVal value As Byte())
            m_Layout = TBGlobals.Compress(value)
        End Set
    End Property
    Public Property MappingsDiff() As Byte()
        Get
            Return TBGlobals.Decompress(m_Mappings)
        End Get
        Set(ByVal value As Byte())
            m_Mappings = TBGlobals.Compress(value)
        End Set
    End Property
    Public Property UserTablesDiff() As Byte()
        Get
            Return TBGlobals.Decompress(m_UserTables)
        End Get
        Set(ByVal value As Byte())
            m_UserTables = TBGlobals.Compress(value)
        End Set
    End Property
    Public Property RunInfoDiff() As Byte()
        Get
            Return TBGlobals.Decompress(m_RunInfo)
        End Get
        Set(ByVal value As Byte())
            m_RunInfo = TBGlobals.Compress(value)
        End Set
    End Property
    Public Property ScriptsDiff() As Byte()
        Get
            Return TBGlobals.Decompress(m_Scripts)
        End Get
        Set(ByVal value As Byte())
            m_Scripts = TBGlobals.Compress(value)
        End Set
    End Property
    Public Property ReportsDiff() As Byte()
        Get
            Return TBGlobals.Decompress(m_Reports)
        End Get
        Set(ByVal value As Byte())
            m_Reports = TBGlobals.Compress(value)
        End Set
    End Property

    ''' <summary>
    ''' These checks test the stored bytes without decompressing them.
    ''' </summary>
    Public Function HasCodeLibDiff() As Boolean
        Return m_CodeLib IsNot Nothing AndAlso m_CodeLib.Length <> 0
    End Function
    Public Function HasFilesDiff() As Boolean
        Return m_Files IsNot Nothing AndAlso m_Files.Length <> 0
    End Function
    Public Function HasLayoutDiff() As Boolean
        Return m_Layout IsNot Nothing AndAlso m_Layout.Length <> 0
    End Function
    Public Function HasMappingsDiff() As Boolean
        Return m_Mappings IsNot Nothing AndAlso m_Mappings.Length <> 0
    End Function
    Public Function HasUserTablesDiff() As Boolean
        Return m_UserTables IsNot Nothing AndAlso m_UserTables.Length <> 0
    End Function
    Public Function HasRunInfoDiff() As Boolean
        Return m_RunInfo IsNot Nothing AndAlso m_RunInfo.Length <> 0
    End Function
    Public Function HasScriptsDiff() As Boolean
        Return m_Scripts IsNot Nothing AndAlso m_Scripts.Length <> 0
    End Function
    Public Function HasReportsDiff() As Boolean
        Return m_Reports IsNot Nothing AndAlso m_Reports.Length <> 0
    End Function
    ''' <summary>
    ''' GetChanges keeps only added, modified and deleted rows. DiffGram mode writes their current
    ''' and original versions, so deletes and edits can be replayed. Callers must check HasChanges
    ''' first, because GetChanges gives Nothing when there is nothing to write.
    ''' </summary>
    Private Function GetDiffGram(ByVal Data As DataSet) As Byte()
        Dim objStream As MemoryStream = Nothing
        Dim objWriter As XmlWriter = Nothing
        Dim objSettings As XmlWriterSettings

        Try
            objStream = New MemoryStream
            objSettings = New XmlWriterSettings
            objSettings.ConformanceLevel = ConformanceLevel.Document
            objSettings.Encoding = System.Text.Encoding.Unicode
            objSettings.Indent = True
            objWriter = XmlWriter.Create(objStream, objSettings)

            ' The XmlWriterSettings above make the output UTF-16, indented and a complete
            ' document.
            Data.GetChanges.WriteXml(objWriter, XmlWriteMode.DiffGram)
            objStream.Seek(0, SeekOrigin.Begin)
            Return objStream.ToArray
        Catch objExcp As Exception
            Throw objExcp
        Finally
            If objStream IsNot Nothing Then objStream.Close()
        End Try
    End Function
    Private Sub ApplyDiffGram(ByVal Data As DataSet, ByVal DiffGram As Byte(), Optional ByVal RemoveDeletes As Boolean = False)
        Dim objStream As MemoryStream = Nothing
        Dim objQueue As New Queue(Of DataRow)
        Dim objDiffData As DataSet
        Dim objDeleted As DataSet = Nothing

        Try
            objStream = New MemoryStream(DiffGram)
            ' Clone copies only the schema. Constraints are turned off because a partial DiffGram
            ' can hold child rows whose parents are not included.
            objDiffData = Data.Clone
            objDiffData.EnforceConstraints = False
            objDiffData.ReadXml(New XmlTextReader(objStream) With {.XmlResolver = Nothing}, XmlReadMode.DiffGram)
            ' The target's own pending deletions are copied before merging, so that deletions
            ' arriving from the diff can be told apart from local ones.
            If RemoveDeletes Then objDeleted = Data.GetChanges(DataRowState.Deleted)

            ' Constraints stay off on the target for the whole merge and are re-enabled at the
            ' end. At that point any violation left by the merged rows makes the call fail.
            Data.EnforceConstraints = False
            For Each objTbl As DataTable In objDiffData.Tables
                Data.Merge(objDiffData.Tables(objTbl.TableName))
                If RemoveDeletes Then
                    ' Select with DataViewRowState.Deleted returns an array of the rows now
                    ' pending deletion, including those just merged in.
                    For Each objRow As DataRow In Data.Tables(objTbl.TableName).Select("", "", DataViewRowState.Deleted)
                        ' If the target had no pending deletions in this table, every deleted row
                        ' came from the diff and is queued.
                        If objDeleted Is Nothing OrElse Not objDeleted.Tables.Contains(objTbl.TableName) Then
                            objQueue.Enqueue(objRow)
                        Else
                            ' The original version of the key is read because a deleted row has no
                            ' current version. A composite key is gathered into an object array in
                            ' PrimaryKey order for Rows.Find.
                            If objTbl.PrimaryKey.Length > 1 Then
                                Dim objID(objTbl.PrimaryKey.Length - 1) As Object, intPos As Integer = 0
                                For Each objCol As DataColumn In objTbl.PrimaryKey
                                    objID(intPos) = objRow(objCol.ColumnName, DataRowVersion.Original)
                                    intPos += 1
                                Next
                                If objDeleted.Tables(objTbl.TableName).Rows.Find(objID) Is Nothing Then objQueue.Enqueue(objRow)
                            Else
                                ' Example: incoming delete of ID 7 with no local delete of ID 7
                                ' means Find returns Nothing, so the row is queued and later
                                ' removed. A row the target had already deleted before the merge
                                ' stays pending.
                                If objDeleted.Tables(objTbl.TableName).Rows.Find(objRow(objTbl.PrimaryKey(0).ColumnName, DataRowVersion.Original)) Is Nothing Then _
                                    objQueue.Enqueue(objRow)
                            End If
                        End If
                    Next
                End If
            Next
            ' Committing a deleted row removes it from its table, so this runs only after every
            ' table has been scanned.
            Do While objQueue.Count > 0
                objQueue.Dequeue.AcceptChanges()
            Loop
            Data.EnforceConstraints = True
        Catch objExcp As Exception
            Throw objExcp
        Finally
            If objStream IsNot Nothing Then objStream.Close()
        End Try
    End Sub
End Class
