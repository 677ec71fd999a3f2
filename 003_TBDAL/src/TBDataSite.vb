''' <summary>
''' Carries a site across layers: the SiteInfo tables and each child DataSet are kept as
''' BinaryFormatter bytes, compressed unless DoNotCompress is set. TBSite rebuilds a fresh
''' PELVORIO.SiteInfo from them on every call.
''' </summary>
<Serializable>
Public Class TBDataSite
    Private m_Compressed As Boolean
    Private m_Site As Byte()
    Private m_Layout As Byte()
    Private m_Mappings As Byte()
    Private m_Scripts As Byte()
    Private m_UserTables As Byte()
    Private m_TableData As Byte()
    Private m_Files As Byte()
    Private m_RunInfo As Byte()
    Private m_CodeLib As Byte()
    Private m_Update As Byte()
    Private m_Users As Byte()
    Private m_Reports As Byte()

    Public Sub New(TBSite As PELVORIO.SiteInfo, RemoveObjData As Boolean, Optional DoNotCompress As Boolean = False)
        m_Compressed = Not DoNotCompress
        m_Site = Pack(TBSite, False)
        m_Layout = Pack(TBSite.TBLayout, RemoveObjData)
        m_Mappings = Pack(TBSite.TBMappings, RemoveObjData)
        m_Scripts = Pack(TBSite.TBScripts, RemoveObjData)
        m_UserTables = Pack(TBSite.TBUserTables, RemoveObjData)
        m_TableData = Pack(TBSite.TBTableData, RemoveObjData)
        m_Files = Pack(TBSite.TBFiles, RemoveObjData)
        m_RunInfo = Pack(TBSite.TBRunInfo, RemoveObjData)
        m_CodeLib = Pack(TBSite.TBCodeLib, RemoveObjData)
        m_Update = Pack(TBSite.TBUpdate, RemoveObjData)
        m_Users = Pack(TBSite.TBUsers, RemoveObjData)
        m_Reports = Pack(TBSite.TBReports, RemoveObjData)
    End Sub

    ''' <summary>
    ''' With RemoveObjData, a copy is sent without the rows of its object-info tables (the
    ''' tables with an OBJDATA column), so the caller's site keeps them.
    ''' </summary>
    Private Function Pack(Data As DataSet, RemoveObjData As Boolean) As Byte()
        If Data Is Nothing Then Return Nothing
        If RemoveObjData Then
            Data = Data.Copy()
            For Each Table As DataTable In Data.Tables
                If Table.Columns.Contains("OBJDATA") Then Table.Clear()
            Next
        End If
        Dim Bytes As Byte() = PELVORIO.TBGlobals.Serialize(Data)
        If m_Compressed Then Bytes = PELVORIO.TBGlobals.Compress(Bytes)
        Return Bytes
    End Function

    Private Function Unpack(Data As Byte()) As Object
        If Data Is Nothing Then Return Nothing
        If m_Compressed Then Data = PELVORIO.TBGlobals.Decompress(Data)
        Return PELVORIO.TBGlobals.Deserialize(Data)
    End Function

    ''' <summary>
    ''' Rebuilds the site and sets its child DataSets. With SetAdded every row is marked Added,
    ''' so the site can be saved as new.
    ''' </summary>
    Public Overridable Function TBSite(Optional SetAdded As Boolean = False) As Object
        Dim Site As PELVORIO.SiteInfo = CType(Unpack(m_Site), PELVORIO.SiteInfo)
        If Site Is Nothing Then Return Nothing
        Site.Deserialized()
        Site.SetTBLayout(CType(Unpack(m_Layout), PELVORIO.Layout))
        Site.SetTBMappings(CType(Unpack(m_Mappings), PELVORIO.Mappings))
        Site.SetTBScripts(CType(Unpack(m_Scripts), PELVORIO.RTScripts))
        Site.SetTBUserTables(CType(Unpack(m_UserTables), PELVORIO.UserTables))
        Site.SetTBTableData(CType(Unpack(m_TableData), PELVORIO.TableData))
        Site.SetTBFiles(CType(Unpack(m_Files), PELVORIO.Files))
        Site.SetTBRunInfo(CType(Unpack(m_RunInfo), PELVORIO.RTInfo))
        Site.SetTBCodeLib(CType(Unpack(m_CodeLib), PELVORIO.CodeLib))
        Site.SetTBUpdate(CType(Unpack(m_Update), PELVORIO.TBUpdate))
        Site.SetTBUsers(CType(Unpack(m_Users), PELVORIO.TBUsers))
        Site.SetTBReports(CType(Unpack(m_Reports), PELVORIO.Reports))
        If SetAdded Then
            For Each Data As DataSet In {Site, Site.TBLayout, Site.TBMappings, Site.TBScripts, Site.TBUserTables, Site.TBTableData,
                                         Site.TBFiles, Site.TBRunInfo, Site.TBCodeLib, Site.TBUpdate, Site.TBUsers, Site.TBReports}
                PELVORIO.TBGlobals.ChangeStateToAdded(Data)
            Next
        End If
        Return Site
    End Function
End Class
