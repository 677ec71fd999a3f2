Imports System.Text, System.Reflection, System.IO
Imports Newtonsoft.Json
Imports System.Runtime.CompilerServices
Public Module TBGlobals

    ''' <summary>
    ''' Maps an ID from the copy side of a paired object tree to the matching row on the other side,
    ''' grouped by the site that asked for it. SetAddLikeObject adds to this map only when the
    ''' requesting site differs from the site in the ID's six fractional digits. A site's entries
    ''' stay until ClearTrackingAddLikeIDs is called with that site.
    ''' </summary>
    Private m_sitesAddLikeCrossRef As Dictionary(Of Integer, Dictionary(Of Decimal, Object))
    ''' <summary>
    ''' Site-independent form of the same ID-to-row cross-reference. GetAddLikeObject checks it
    ''' first, and every SetAddLikeObject call writes to it. StartTrackingAddLikeIDs,
    ''' StopTrackingAddLikeIDs and ClearTrackingAddLikeIDs all empty it. Both dictionaries are
    ''' created on the first SetAddLikeObject call, so lookups before that find nothing.
    ''' </summary>
    Private m_addLikeCrossRef As Dictionary(Of Decimal, Object)

#Region " ID Types constants"
    ''' <summary>
    ''' These numbers become the two-digit table part of each row ID made by SetID, and IDStruct and
    ''' RUNIDStruct read them back, so an existing member must keep its value. Explicit assignments
    ''' leave gaps: idRTVALUE is 11, idRECORD 16, idFIELD 17, idPROPERTIES 25, idTBUSER 52 and
    ''' idREPORT 54. The largest value must stay below 100 to fit in two digits.
    ''' </summary>
    Public Enum TableIDs
        idTBSITE
        idUPDATE
        idAPPSETTINGS
        idRUNDATA
        idRUNINFO
        idRUNTIMESCRIPT
        idRUNTIMESCRIPTITEM
        idRTPROPERTIES = 9
        idRTVALUESET
        idRTVALUE
        idCODELIBRARY
        idDATALAYOUT
        idRECORDSET
        idRECORDLIST
        idRECORD
        idFIELD
        idFIELDSET = 19
        idFIELDLIST
        idFORMATSET
        idFORMAT
        idPROPERTIES = 25
        idVALUESET
        idVALUE
        idMAPPINGSET
        idMAPPINGGROUP
        idMAPPING
        idMAPFROMSET
        idMAPFROM
        idMAPPINGCONDITION
        idMAPPROPERTIES = 36
        idMAPVALUESET
        idMAPVALUE
        idTABLELAYOUT
        idTABLEFIELD
        idTABLEPROPERTIES
        idTABLEVALUESET
        idTABLEVALUE
        idFILE = 46
        idRUNTIMESCRIPTOP
        idRUNTIMESCRIPTGROUP
        idCATEGORYSET
        idCATEGORYLIST
        idTBVERSION
        idTBUSER
        idRESTRICT
        idREPORT
        ''' <summary>
        ''' Alias of the highest member, 54. A member added after idREPORT is not covered until this
        ''' line is moved to point at it.
        ''' </summary>
        idLastIndex = idREPORT
    End Enum
    Public Const IDIEOF As String = "IDIEOF"
    Public Const IDICOMMA As String = "IDICOMMA"
    Public Const IDISEMICOLON As String = "IDISEMICOLON"
    Public Const IDIPIPE As String = "IDIPIPE"
    Public Const IDISPACE As String = "IDISPACE"
    Public Const IDITAB As String = "IDITAB"
    Public Const IDICRLF As String = "IDICRLF"
    Public Const IDICR As String = "IDICR"
    Public Const IDILF As String = "IDILF"
#End Region
#Region " System Data constants "
    Public Const TBVERSIONID As Integer = 1
    Public Const DBUSER As String = "SELVOLIN"
    Public Const DBPSW As String = "<db-password>"

    ''' <summary>
    ''' Used as the four-digit object part of the built-in user IDs produced by SELVOLINUserID,
    ''' SuperUserID and RuntimeUserID.
    ''' </summary>
    Public Const IDIUSER As Integer = 1
    Public Const SUPERUSER As Integer = 2
    Public Const RUNTIMEUSER As Integer = 3
    Public Const IDIUSERNAME As String = "SELVOLIN"
    Public Const SUPERUSERNAME As String = "SuperUser"
    Public Const RUNTIMEUSERNAME As String = "Runtime"

    Public Const SYSTEMDATE_DATESTARTED As String = "(:(:DATE_STARTED:):)"
    Public Const SYSTEMDATE_DATETIMESTARTED As String = "(:(:DATETIME_STARTED:):)"
    Public Const SYSTEMDATE_TODAY As String = "(:(:TODAY:):)"
    Public Const SYSTEMDATE_NOW As String = "(:(:NOW:):)"
    Public Const LASTRUN_STARTDATE As String = "(:(:LASTRUN_STARTDATE:):)"
    Public Const LASTRUN_STARTDATETIME As String = "(:(:LASTRUN_STARTDATETIME:):)"
    Public Const LASTRUN_STOPDATE As String = "(:(:LASTRUN_STOPDATE:):)"
    Public Const LASTRUN_STOPDATETIME As String = "(:(:LASTRUN_STOPDATETIME:):)"

#End Region
#Region " Transfer program constants "
    Public Const ProductName As String = "Toolbox"
    Public Const MESSAGE_TITLE As String = "{0} {1}"
    Public Const MSG_SERVICE_INIT_FAILED As String = "The transfer service could not start:"
    Public Const MSG_READY As String = "Ready"
    Public Const NIL_GUID As String = "00000000-0000-0000-0000-000000000000"
    Public Const TBOPublicService_KEY As String = "TBOPublicService"
    Public Const MSG_CONNECTING_TBO_SERVICE As String = "Connecting to the run-time service at "
    Public Const MSG_CONNECT_TB_SERVICE_STATUS As String = "Run-time service connection: "
    Public Const ENVMSG_CONNECT_SUCCESS As String = "succeeded"
    Public Const ENVMSG_CONNECT_FAILED As String = "failed"
    Public Const MSG_CONNECT_TB_SERVICE_FAILED As String = "Could not connect to the run-time service: "
    Public Const CONNECT_ICON As String = "Connect.ico"
    Public Const CONNECT_UPDATE_ICON As String = "ConnectUpdate.ico"
    Public Const CONNECT_ERROR_ICON As String = "ConnectError.ico"
    Public Const CONNECT_WARN_ICON As String = "ConnectWarn.ico"
#End Region
#Region " Property encoding constants "
    Public Const CONDITION_ITEMS_DELIMITER As String = "||"
#End Region
#Region " Script item and op constants "
    ' Columns checked for DBNull before a script item's properties are made.
    Public Const _CINT As String = "SITEID"
    Public Const _ENABLED As String = "SEQ"
    Public Const _ID As String = "ID"
    Public Const _MapItem As String = "RTPROPERTIES_ITEM"
    Public Const _MapItemValueSet As String = "RTVALUESET_ITEM"
    Public Const _CopyPrefix As String = "Copy of "
    Public Const _NewCodeExecOpAlias As String = "Code"
    Public Const _NewCopyCodeExecOpAlias As String = "Copy of Code"
    Public Const _NewTableLoadOpAlias As String = "Load"
    Public Const _NewCopyTableLoadOpAlias As String = "Copy of Load"
    Public Const _NewMapOpAlias As String = "Map"
    Public Const _NewCopyMapOpAlias As String = "Copy of Map"
    Public Const _NewDataReadOpAlias As String = "Read"
    Public Const _NewCopyDataReadOpAlias As String = "Copy of Read"
    Public Const _NewDataWriteOpAlias As String = "Write"
    Public Const _NewCopyDataWriteOpAlias As String = "Copy of Write"
    Public Const _NewScriptItemGenerateID As String = "{0}"
    ' The separator that the map op settings join table IDs with.
    Friend ReadOnly Property _DefaultMapBoundaryDelimiter As String
        Get
            Return My.Resources.SEPARATOR
        End Get
    End Property
#End Region
#Region " DB names "
    Public Const DBPrefix As String = ""
    Public Const DBTBSiteTable As String = "TBSITE"
    Public Const DBAppSettingsTable As String = "APPSETTINGS"
    Public Const DBCodeLibraryTable As String = "CODELIBRARY"
    Public Const DBDataLayoutTable As String = "DATALAYOUT"
    Public Const DBFieldTable As String = "FIELD"
    Public Const DBFieldListTable As String = "FIELDLIST"
    Public Const DBPropertiesTable As String = "PROPERTIES"
    Public Const DBRecordListTable As String = "RECORDLIST"
    Public Const DBRecordSetTable As String = "RECORDSET"
    Public Const DBReportSetTable As String = "TBREPORT"
    Public Const DBRunDataTable As String = "RUNDATA"
    Public Const DBRunDefsTable As String = "RUNINFO"
    Public Const DBTableLayoutTable As String = "TABLELAYOUT"
    Public Const DBUsersTable As String = "TBUSER"
    Public Const DBValueTable As String = "VALUE"
    Public Const DBSiteIDColumn As String = "SITEID"
    Public Const DBIDColumn As String = "ID"
    Public Const DBNameColumn As String = "OBJID"
    Public Const DBObjectColumn As String = "VALUENUMBER"
    Public Const DBValuesColumn As String = "VALUETEXT"
    Public Const DBTIDColumn As String = "VALUESETID"
    Public Const DBPropertiesColumn As String = "PROPID"
    Public Const DBParentColumn As String = "PARENTID"
    Public Const DBTBColumn As String = "TBLID"
    Public Const DBTableIDColumn As String = "TABLEID"
    Public Const DBTypeIDColumn As String = "OBJTYPE"
    ''' <summary>
    ''' ChangeSiteID joins a formatted OBJID with an event suffix such as "PostRead" through these
    ''' patterns, then passes the text to MakeValidName. The exec-code-block pattern takes the OBJID
    ''' alone.
    ''' </summary>
    Public Const DBLayoutEvent As String = "{0}{1}"
    Public Const DBRecordEvent As String = "{0}{1}"
    Public Const DBExecCodeBlockEvent As String = "{0}"
    Public Class TBDBMisc
        Public Const TBDBFlags As String = "VALUETYPE"
    End Class
    Public Class ColumnNames
        Public Const ID As String = "ID"
    End Class
    Public Class DBTable
        Public Class ColumnNames
            Inherits TBGlobals.ColumnNames
        End Class
    End Class
    ''' <summary>
    ''' Members reuse UserTableTypes values, so Data equals Translation (16) and Review equals
    ''' Replace (64) when compared as numbers.
    ''' </summary>
    Public Enum DataObject
        Data = UserTableTypes.Translation
        Review = UserTableTypes.Replace
    End Enum
    ''' <summary>
    ''' The numbers 20 to 23 line up with ObjectTypes.LayoutPostReadScript through
    ''' LayoutPreWriteScript, which also run from 20 to 23.
    ''' </summary>
    Public Enum PropertyIDs
        idDLPOSTREAD = 20
        idDLPREMAP
        idDLPOSTMAP
        idDLPREWRITE
    End Enum
    Public Class Enum_Def
        Public Class TypeCode_Def
            Public Const sCONFIGSTRING As String = "sCONFIGSTRING"
        End Class
    End Class
    Public Class LanguageManager
        ''' <summary>
        ''' Returns the key unchanged, so a caller asking for a display string gets the lookup key
        ''' itself, for example "ALL_TXT".
        ''' </summary>
        Public Shared Function GetString(Key As String) As String
            Return Key
        End Function
    End Class
    Public Const ExtPropPrefix As String = "ExtPropPrefix"
    Public Const ExtPropDefPrefix As String = "ExtPropDefPrefix"
    Public Const SQLFilterForMapFromSet As String = "MAPFROMSETID={0}"
    Public Const SQLSortMapSeq As String = "SEQUENCE"
    Public Const USERTABLE_FROM_FORMAT As String = "USERTABLE_FROM_FORMAT{0}"
    Public Const USERTABLE_REPLACEFROM_FORMAT As String = "USERTABLE_REPLACEFROM_FORMAT{0}"
    Public Const ALL_TXT As String = "ALL_TXT"
    Public Const NA_TXT As String = "NA_TXT"
#End Region
#Region " TBCompiler defs "
    ''' <summary>
    ''' Cached instance built by TBCompiler on first use. It stays Nothing if the instance could not
    ''' be made, so the next call tries again.
    ''' </summary>
    Private m_Compiler As CTBCompiler = Nothing
    ''' <summary>
    ''' Held for the whole of SetID, so the rollover test, the ID assignment and the sequence
    ''' increment run as one step per call across threads.
    ''' </summary>
    Private m_LockID As New Object
    Public Const ROW_IDENTIFIER_NAME As String = "ID"

    ''' <summary>
    ''' Gives Row a new decimal ID in its ROW_IDENTIFIER_NAME column. The ID is built from the site
    ''' counters on TBSite, the row's table number and the caller's running Sequence. Sequence is
    ''' ByRef and is advanced on every exit, so the caller just keeps passing the same variable to
    ''' get consecutive numbers.
    ''' </summary>
    Public Sub SetID(TBSite As SiteInfo.TBSITERow, Row As System.Data.DataRow, ByRef Sequence As Integer)
        SyncLock m_LockID
            ' Table number taken from the row's typed class; it fills the two-digit table part of
            ' the ID.
            Dim TblID As Integer = CInt(TableID(Row))

retry:

            Try
                ' The object part holds four digits, so when Sequence reaches 9999 the site's
                ' IDISEQ counter is raised and numbering restarts at 0. Later IDs then differ in
                ' the IDISEQ part instead. InitIDMaint is called on the site's TBSite object right
                ' after the bump.
                If Sequence >= MAX_SEQUENCE_VALUE Then
                    TBSite.IDISEQ += 1
                    TBSite.TBSite.InitIDMaint()
                    Sequence = 0
                End If
                ' Rows of an RTInfo data set take the run-ID layout (site, RUNSEQ, table,
                ' sequence). All other rows take the configuration layout and need the site to
                ' allow new objects.
                If TypeOf Row.Table.DataSet Is RTInfo Then
                    Row.Item(ROW_IDENTIFIER_NAME) = CDec(String.Format(RUNIDFORMAT, TBSite.SITEID, TBSite.RUNSEQ, TblID, Sequence))
                Else
                    If Not TBSite.TBSite.AllowNew Then
                        Throw New Exception("Modification not allowed")
                    End If
                    ' Example: SITEID 12, CLIENTSEQ 3, IDISEQ 7, a FIELD row (17) and Sequence 42
                    ' give the text 0000120000300007170042.000012. CDec turns that into
                    ' 120000300007170042.000012; the six fractional digits repeat the site ID.
                    Row.Item(ROW_IDENTIFIER_NAME) = CDec(String.Format(IDFORMAT, TBSite.SITEID, TBSite.CLIENTSEQ, TBSite.IDISEQ, TblID, Sequence))
                End If

            Catch ex As ConstraintException
                ' A constraint failure sends control back to retry. The Finally block below also
                ' runs on that jump, so each pass moves Sequence on by one. A failure whose
                ' message starts with the unique-key text moves it on by one more before the next
                ' try.
                If ex.Message.StartsWith("Column RowIdentifier is constrained to be unique") Then
                    Sequence += 1
                    GoTo retry
                Else
                    GoTo retry
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' Runs on success, on a thrown exception and on each jump back to retry. Sequence
                ' therefore leaves the call one past the value last written or attempted.
                Sequence += 1
            End Try
        End SyncLock

    End Sub

    ''' <summary>
    ''' The largest value the four-digit object part takes before SetID rolls IDISEQ over. It also
    ''' bounds the five-digit object part of run IDs, since SetID applies one limit to both layouts.
    ''' </summary>
    Public Const MAX_SEQUENCE_VALUE As Integer = 9999
    ''' <summary>
    ''' Configuration ID layout: 6 digits of created site, 5 of client sequence, 5 of IDISEQ, 2 of
    ''' table number and 4 of object sequence, then a point and the site again in 6 digits. That is
    ''' 22 plus 6 digits, which fits a Decimal. IDStruct.Parse cuts at the same positions, so any
    ''' width change here must be matched there.
    ''' </summary>
    Public Const IDFORMAT As String = "{0:000000}{1:00000}{2:00000}{3:00}{4:0000}.{0:000000}"
    ''' <summary>
    ''' Same layout as IDFORMAT, but the six fractional digits come from a separate sixth argument
    ''' instead of repeating the first.
    ''' </summary>
    Friend Const IDFORMATDIFFSITE As String = "{0:000000}{1:00000}{2:00000}{3:00}{4:0000}.{5:000000}"
    ''' <summary>
    ''' Keeps the 22-digit whole part of an ID and replaces its six fractional digits. ChangeSiteID
    ''' calls it with Fix(oldID) and the new site. For example, 120000300007170042.000012 moved to
    ''' site 34 becomes 120000300007170042.000034, while the created-site digits 000012 stay at the
    ''' front.
    ''' </summary>
    Friend Const REIDFORMAT As String = "{0:0000000000000000000000}.{1:000000}"
    ''' <summary>
    ''' Pads an ID back to 22 whole and 6 fractional digits, so both ID structures can cut fields at
    ''' fixed character positions even after CDec dropped the leading zeros.
    ''' </summary>
    Friend Const PARSEIDFORMAT As String = "{0:0000000000000000000000.000000}"
    ''' <summary>
    ''' Built-in user ID layout: two-digit table number, four-digit user number, then the site. For
    ''' site 12 and idTBUSER (52) the three users become 520001.000012, 520002.000012 and
    ''' 520003.000012.
    ''' </summary>
    Friend Const SYSTEMUSERIDFORMAT As String = "{1:00}{2:0000}.{0:000000}"

    ''' <summary>
    ''' True when both IDs have the same whole part, so they name the same object and differ at most
    ''' in the six-digit site fraction. For example, 120000300007170042.000012 and
    ''' 120000300007170042.000034 match. Both values must print with a decimal point, as IDs built
    ''' from these formats do; otherwise Substring gets a negative length and throws.
    ''' </summary>
    Public Function FixedPartOfIDSMatch(ByVal ID1 As Decimal, ByVal ID2 As Decimal) As Boolean

        Dim Part1 As String = ID1.ToString(System.Globalization.CultureInfo.InvariantCulture).Substring(0, ID1.ToString(System.Globalization.CultureInfo.InvariantCulture).IndexOf("."c))
        Dim Part2 As String = ID2.ToString(System.Globalization.CultureInfo.InvariantCulture).Substring(0, ID2.ToString(System.Globalization.CultureInfo.InvariantCulture).IndexOf("."c))
        Return Part1 = Part2

    End Function

    ''' <summary>
    ''' Built-in user ID for the site in TBSite; with SITEID 12 this is 520001.000012. The overloads
    ''' below do the same from a plain site number.
    ''' </summary>
    Public Function SELVOLINUserID(TBSite As SiteInfo.TBSITERow) As Decimal
        Return CDec(String.Format(SYSTEMUSERIDFORMAT, TBSite.SITEID, CInt(TableIDs.idTBUSER), IDIUSER))
    End Function
    Public Function SuperUserID(TBSite As SiteInfo.TBSITERow) As Decimal
        Return CDec(String.Format(SYSTEMUSERIDFORMAT, TBSite.SITEID, CInt(TableIDs.idTBUSER), SUPERUSER))
    End Function
    Public Function RuntimeUserID(TBSite As SiteInfo.TBSITERow) As Decimal
        Return CDec(String.Format(SYSTEMUSERIDFORMAT, TBSite.SITEID, CInt(TableIDs.idTBUSER), RUNTIMEUSER))
    End Function

    Public Function SELVOLINUserID(SiteID As Integer) As Decimal
        Return CDec(String.Format(SYSTEMUSERIDFORMAT, SiteID, CInt(TableIDs.idTBUSER), IDIUSER))
    End Function
    Public Function SuperUserID(SiteID As Integer) As Decimal
        Return CDec(String.Format(SYSTEMUSERIDFORMAT, SiteID, CInt(TableIDs.idTBUSER), SUPERUSER))
    End Function
    Public Function RuntimeUserID(SiteID As Integer) As Decimal
        Return CDec(String.Format(SYSTEMUSERIDFORMAT, SiteID, CInt(TableIDs.idTBUSER), RUNTIMEUSER))
    End Function

#Region "System User Equivalent IDS"
    ''' <summary>
    ''' Lazily loads the compiler assembly and class, whose names are kept as byte resources. The
    ''' class is created by name with case ignored, and later calls reuse m_Compiler. If
    ''' CreateInstance finds no such class, the cast yields Nothing and the load is repeated on the
    ''' next call.
    ''' </summary>
    Public Function TBCompiler() As CTBCompiler
        If m_Compiler Is Nothing Then
            m_Compiler = CType(Assembly.Load(Encoding.ASCII.GetString(CType(My.Resources.ResourceManager.GetObject("CompilerAsmName"), Byte()))).CreateInstance(Encoding.ASCII.GetString(CType(My.Resources.ResourceManager.GetObject("CompilerClass"), Byte())), True), CTBCompiler)
        End If
        Return m_Compiler
    End Function
#End Region
#End Region
#Region " ID Table Check routines "
    ''' <summary>
    ''' Maps a typed row to its TableIDs number by testing the row's class against each known row
    ''' class in turn. A row of any other class reaches the end with no Return, so the function
    ''' gives the enum's default, idTBSITE (0).
    ''' </summary>
    Public Function TableID(Row As System.Data.DataRow) As TableIDs
        If TypeOf Row Is SiteInfo.TBSITERow Then
            Return TableIDs.idTBSITE
        ElseIf TypeOf Row Is TBUpdate.UPDATEINFORow Then
            Return TableIDs.idUPDATE
        ElseIf TypeOf Row Is SiteInfo.APPSETTINGSRow Then
            Return TableIDs.idAPPSETTINGS
        ElseIf TypeOf Row Is RTInfo.RUNDATARow Then
            Return TableIDs.idRUNDATA
        ElseIf TypeOf Row Is RTInfo.RUNINFORow Then
            Return TableIDs.idRUNINFO
        ElseIf TypeOf Row Is RTScripts.RUNTIMESCRIPTRow Then
            Return TableIDs.idRUNTIMESCRIPT
        ElseIf TypeOf Row Is RTScripts.RUNTIMESCRIPTITEMRow Then
            Return TableIDs.idRUNTIMESCRIPTITEM
        ElseIf TypeOf Row Is RTScripts.RTPROPERTIESRow Then
            Return TableIDs.idRTPROPERTIES
        ElseIf TypeOf Row Is RTScripts.RTVALUESETRow Then
            Return TableIDs.idRTVALUESET
        ElseIf TypeOf Row Is RTScripts.RTVALUERow Then
            Return TableIDs.idRTVALUE
        ElseIf TypeOf Row Is CodeLib.CODELIBRARYRow Then
            Return TableIDs.idCODELIBRARY
        ElseIf TypeOf Row Is Layout.DATALAYOUTRow Then
            Return TableIDs.idDATALAYOUT
        ElseIf TypeOf Row Is Layout.RECORDSETRow Then
            Return TableIDs.idRECORDSET
        ElseIf TypeOf Row Is Layout.RECORDLISTRow Then
            Return TableIDs.idRECORDLIST
        ElseIf TypeOf Row Is Layout.RECORDRow Then
            Return TableIDs.idRECORD
        ElseIf TypeOf Row Is Layout.FIELDRow Then
            Return TableIDs.idFIELD
        ElseIf TypeOf Row Is Layout.FIELDSETRow Then
            Return TableIDs.idFIELDSET
        ElseIf TypeOf Row Is Layout.FIELDLISTRow Then
            Return TableIDs.idFIELDLIST
        ElseIf TypeOf Row Is Layout.FORMATSETRow Then
            Return TableIDs.idFORMATSET
        ElseIf TypeOf Row Is Layout.FORMATRow Then
            Return TableIDs.idFORMAT
        ElseIf TypeOf Row Is Layout.PROPERTIESRow Then
            Return TableIDs.idPROPERTIES
        ElseIf TypeOf Row Is Layout.VALUESETRow Then
            Return TableIDs.idVALUESET
        ElseIf TypeOf Row Is Layout.VALUERow Then
            Return TableIDs.idVALUE
        ElseIf TypeOf Row Is Mappings.MAPPINGSETRow Then
            Return TableIDs.idMAPPINGSET
        ElseIf TypeOf Row Is Mappings.MAPPINGGROUPRow Then
            Return TableIDs.idMAPPINGGROUP
        ElseIf TypeOf Row Is Mappings.MAPPINGRow Then
            Return TableIDs.idMAPPING
        ElseIf TypeOf Row Is Mappings.MAPFROMSETRow Then
            Return TableIDs.idMAPFROMSET
        ElseIf TypeOf Row Is Mappings.MAPFROMRow Then
            Return TableIDs.idMAPFROM
        ElseIf TypeOf Row Is Mappings.MAPPINGCONDITIONRow Then
            Return TableIDs.idMAPPINGCONDITION
        ElseIf TypeOf Row Is Mappings.MAPPROPERTIESRow Then
            Return TableIDs.idMAPPROPERTIES
        ElseIf TypeOf Row Is Mappings.MAPVALUESETRow Then
            Return TableIDs.idMAPVALUESET
        ElseIf TypeOf Row Is Mappings.MAPVALUERow Then
            Return TableIDs.idMAPVALUE
        ElseIf TypeOf Row Is UserTables.TABLELAYOUTRow Then
            Return TableIDs.idTABLELAYOUT
        ElseIf TypeOf Row Is UserTables.TABLEFIELDRow Then
            Return TableIDs.idTABLEFIELD
        ElseIf TypeOf Row Is UserTables.TABLEPROPERTIESRow Then
            Return TableIDs.idTABLEPROPERTIES
        ElseIf TypeOf Row Is UserTables.TABLEVALUESETRow Then
            Return TableIDs.idTABLEVALUESET
        ElseIf TypeOf Row Is UserTables.TABLEVALUERow Then
            Return TableIDs.idTABLEVALUE
        ElseIf TypeOf Row Is Files.FILERow Then
            Return TableIDs.idFILE
        ElseIf TypeOf Row Is RTScripts.RUNTIMESCRIPTOPRow Then
            Return TableIDs.idRUNTIMESCRIPTOP
        ElseIf TypeOf Row Is RTScripts.RUNTIMESCRIPTGROUPRow Then
            Return TableIDs.idRUNTIMESCRIPTGROUP
        ElseIf TypeOf Row Is Layout.CATEGORYSETRow Then
            Return TableIDs.idCATEGORYSET
        ElseIf TypeOf Row Is Layout.CATEGORYLISTRow Then
            Return TableIDs.idCATEGORYLIST
        ElseIf TypeOf Row Is TBVersion.IDIVERSIONRow Then
            Return TableIDs.idTBVERSION
        ElseIf TypeOf Row Is TBUsers.TBUSERRow Then
            Return TableIDs.idTBUSER
        ElseIf TypeOf Row Is TBUsers.RESTRICTRow Then
            Return TableIDs.idRESTRICT
        ElseIf TypeOf Row Is Reports.TBREPORTRow Then
            Return TableIDs.idREPORT
        End If
    End Function
    ''' <summary>
    ''' Inverse of TableID for one SiteInfo: returns the DataTable that holds rows of the given
    ''' type, reaching into the site's nested data sets. idUPDATE, idTBVERSION and any value without
    ''' a case give Nothing. GetConfigItem turns that into a Nothing result through its exception
    ''' handler.
    ''' </summary>
    Public Function GetTable(Site As SiteInfo, TableID As TableIDs) As System.Data.DataTable
        Select Case TableID
            Case TableIDs.idTBSITE
                Return Site.TBSITE
            Case TableIDs.idUPDATE
                Return Nothing
            Case TableIDs.idAPPSETTINGS
                Return Site.APPSETTINGS
            Case TableIDs.idRUNDATA
                Return Site.TBRunInfo.RUNDATA
            Case TableIDs.idRUNINFO
                Return Site.TBRunInfo.RUNINFO
            Case TableIDs.idRUNTIMESCRIPT
                Return Site.TBScripts.RUNTIMESCRIPT
            Case TableIDs.idRUNTIMESCRIPTITEM
                Return Site.TBScripts.RUNTIMESCRIPTITEM
            Case TableIDs.idRTPROPERTIES
                Return Site.TBScripts.RTPROPERTIES
            Case TableIDs.idRTVALUESET
                Return Site.TBScripts.RTVALUESET
            Case TableIDs.idRTVALUE
                Return Site.TBScripts.RTVALUE
            Case TableIDs.idCODELIBRARY
                Return Site.TBCodeLib.CODELIBRARY
            Case TableIDs.idDATALAYOUT
                Return Site.TBLayout.DATALAYOUT
            Case TableIDs.idRECORDSET
                Return Site.TBLayout.RECORDSET
            Case TableIDs.idRECORDLIST
                Return Site.TBLayout.RECORDLIST
            Case TableIDs.idRECORD
                Return Site.TBLayout.RECORD
            Case TableIDs.idFIELD
                Return Site.TBLayout.FIELD
            Case TableIDs.idFIELDSET
                Return Site.TBLayout.FIELDSET
            Case TableIDs.idFIELDLIST
                Return Site.TBLayout.FIELDLIST
            Case TableIDs.idFORMATSET
                Return Site.TBLayout.FORMATSET
            Case TableIDs.idFORMAT
                Return Site.TBLayout.FORMAT
            Case TableIDs.idPROPERTIES
                Return Site.TBLayout.PROPERTIES
            Case TableIDs.idVALUESET
                Return Site.TBLayout.VALUESET
            Case TableIDs.idVALUE
                Return Site.TBLayout.VALUE
            Case TableIDs.idMAPPINGSET
                Return Site.TBMappings.MAPPINGSET
            Case TableIDs.idMAPPINGGROUP
                Return Site.TBMappings.MAPPINGGROUP
            Case TableIDs.idMAPPING
                Return Site.TBMappings.MAPPING
            Case TableIDs.idMAPFROMSET
                Return Site.TBMappings.MAPFROMSET
            Case TableIDs.idMAPFROM
                Return Site.TBMappings.MAPFROM
            Case TableIDs.idMAPPINGCONDITION
                Return Site.TBMappings.MAPPINGCONDITION
            Case TableIDs.idMAPPROPERTIES
                Return Site.TBMappings.MAPPROPERTIES
            Case TableIDs.idMAPVALUESET
                Return Site.TBMappings.MAPVALUESET
            Case TableIDs.idMAPVALUE
                Return Site.TBMappings.MAPVALUE
            Case TableIDs.idTABLELAYOUT
                Return Site.TBUserTables.TABLELAYOUT
            Case TableIDs.idTABLEFIELD
                Return Site.TBUserTables.TABLEFIELD
            Case TableIDs.idTABLEPROPERTIES
                Return Site.TBUserTables.TABLEPROPERTIES
            Case TableIDs.idTABLEVALUESET
                Return Site.TBUserTables.TABLEVALUESET
            Case TableIDs.idTABLEVALUE
                Return Site.TBUserTables.TABLEVALUE
            Case TableIDs.idFILE
                Return Site.TBFiles.FILE
            Case TableIDs.idRUNTIMESCRIPTOP
                Return Site.TBScripts.RUNTIMESCRIPTOP
            Case TableIDs.idRUNTIMESCRIPTGROUP
                Return Site.TBScripts.RUNTIMESCRIPTGROUP
            Case TableIDs.idCATEGORYSET
                Return Site.TBLayout.CATEGORYSET
            Case TableIDs.idCATEGORYLIST
                Return Site.TBLayout.CATEGORYLIST
            Case TableIDs.idTBUSER
                Return Site.TBUsers.TBUSER
            Case TableIDs.idRESTRICT
                Return Site.TBUsers.RESTRICT
            Case TableIDs.idREPORT
                Return Site.TBReports.TBREPORT
            Case Else
                Return Nothing
        End Select
    End Function
#End Region
#Region " Structure for decoding the components of an ID "
    ''' <summary>
    ''' Splits a configuration ID made with IDFORMAT back into its six parts. Fill it with Parse,
    ''' then read the parts through the accessor functions.
    ''' </summary>
    Public Structure IDStruct
        Private m_CreatedSiteID As Integer
        Private m_ClientSeq As Integer
        Private m_SELVOLINSeq As Integer
        Private m_TableID As Integer
        Private m_ObjectSeq As Integer
        Private m_InSiteID As Integer
        ''' <summary>
        ''' Parse changes this structure and also returns a copy, so "Dim x As IDStruct :
        ''' x.Parse(id)" fills x in place. For 120000300007170042.000012 the padded text is
        ''' 0000120000300007170042.000012. That gives created site 12, client sequence 3, IDISEQ 7,
        ''' table 17, object sequence 42 and site 12.
        ''' </summary>
        Public Function Parse(ByVal ID As Decimal) As IDStruct
            Dim FmtID As String = String.Format(PARSEIDFORMAT, ID)
            m_CreatedSiteID = CInt(FmtID.Substring(0, 6))
            m_ClientSeq = CInt(FmtID.Substring(6, 5))
            m_SELVOLINSeq = CInt(FmtID.Substring(11, 5))
            m_TableID = CInt(FmtID.Substring(16, 2))
            m_ObjectSeq = CInt(FmtID.Substring(18, 4))
            ' Position 22 holds the decimal separator, so the site fraction is read from position
            ' 23.
            m_InSiteID = CInt(FmtID.Substring(23, 6))
            Return Me
        End Function
        Public Function CreatedSiteID() As Integer
            Return m_CreatedSiteID
        End Function
        Public Function ClientSequence() As Integer
            Return m_ClientSeq
        End Function
        Public Function SELVOLINSequence() As Integer
            Return m_SELVOLINSeq
        End Function
        Public Function TableID() As TableIDs
            Return CType(m_TableID, TableIDs)
        End Function
        Public Function ObjectSequence() As Integer
            Return m_ObjectSeq
        End Function
        Public Function SiteID() As Integer
            Return m_InSiteID
        End Function
    End Structure
    ''' <summary>
    ''' Run-ID counterpart of IDStruct, reading the layout written by RUNIDFORMAT: 6-digit created
    ''' site, 9-digit run sequence, 2-digit table and 5-digit object sequence, then the site
    ''' fraction.
    ''' </summary>
    Public Structure RUNIDStruct

        Private m_CreatedSiteID As Integer
        Private m_RunSeq As Integer
        Private m_TableID As Integer
        Private m_ObjectSeq As Integer
        Private m_InSiteID As Integer
        Public Function Parse(ByVal ID As Decimal) As RUNIDStruct
            Dim FmtID As String = String.Format(PARSEIDFORMAT, ID)
            m_CreatedSiteID = CInt(FmtID.Substring(0, 6))
            ' Nine digits are read here where IDStruct reads two five-digit counters, so the table
            ' number sits one position earlier, at 15.
            m_RunSeq = CInt(FmtID.Substring(6, 9))
            m_TableID = CInt(FmtID.Substring(15, 2))
            m_ObjectSeq = CInt(FmtID.Substring(17, 5))
            m_InSiteID = CInt(FmtID.Substring(23, 6))
            Return Me
        End Function
        Public Function CreatedSiteID() As Integer
            Return m_CreatedSiteID
        End Function
        Public Function RunSequence() As Integer
            Return m_RunSeq
        End Function
        Public Function TableID() As TableIDs
            Return CType(m_TableID, TableIDs)
        End Function
        Public Function ObjectSequence() As Integer
            Return m_ObjectSeq
        End Function
        Public Function SiteID() As Integer
            Return m_InSiteID
        End Function
    End Structure
    ''' <summary>
    ''' Example: site 12, RUNSEQ 5, the RUNDATA table (3) and sequence 42 give
    ''' 0000120000000050300042.000012.
    ''' </summary>
    Friend Const RUNIDFORMAT As String = "{0:000000}{1:000000000}{2:00}{3:00000}.{0:000000}"
#End Region
#Region " Flag Enumerations "
    Public Enum ObjectGroups
        DataLayout
        Record
        Table
        Mapping
        Runtime
        DevTypeIO
    End Enum
    ''' <summary>
    ''' The numbers group by kind: 0 and 1 are schemas, 10 to 16 source text, 20 to 27 layout and
    ''' record event scripts, 30 an exec code block, and 40 to 42 compiled assemblies. ChangeSiteID
    ''' switches on these values to decide what it carries across a site change.
    ''' </summary>
    Public Enum ObjectTypes
        DataLayoutSchema
        TableLayoutSchema
        DataLayoutDSSource = 10
        TableLayoutDSSource
        MappingSource
        DevTypeIOSource
        RuntimeSourceASP
        RuntimeSourceWin
        TableLayoutMethods
        LayoutPostReadScript = 20
        LayoutPreMapScript
        LayoutPostMapScript
        LayoutPreWriteScript
        RecPostReadScript
        RecPreMapScript
        RecPostMapScript
        RecPreWriteScript
        ExecCodeBlock = 30
        DevTypeIOASM = 40
        RuntimeASMASP
        RuntimeASMWin
        ''' <summary>
        ''' Shares the value 12 with MappingSource, so the two compare equal wherever an OBJTYPE is
        ''' tested.
        ''' </summary>
        PROPERTIES = 12
    End Enum

    Public Enum RTScriptItemTypes
        NoOp
        Data
    End Enum
    Public Enum RTScriptItemOps
        Read = 1
        Load
        Map
        Write
        Exec
        Ranges
    End Enum
    Public Enum UserInterfaceTypes
        Unknown
        ASP
        Windows
    End Enum
    Public Enum ApplicationDocTypes
        ASP = 1
        Windows
        DLM = 10
    End Enum

    ''' <summary>
    ''' Powers of two that can be combined. ForceHidden (80) is the sum of Replace and Translation
    ''' rather than a bit of its own.
    ''' </summary>
    Public Enum UserTableTypes
        RunToRuns = 1
        Globals = 2
        Table = 4
        Hidden = 8
        Translation = 16
        MasterData = 32
        Replace = 64
        ForceHidden = 80
    End Enum
    Public Enum RecTypes
        Header
        Detail = 10
        Trailer = 20
        Placeholder = 40
    End Enum
    Public Enum ReportTypes
        Unknown
        DataLayout
        UserTable
        Mapping
        DataLayoutCustom
    End Enum
    Public Enum MapFromTypes
        FromNothing
        FromConstant
        FromField
    End Enum

    Public Enum FieldTypes
        Standard
        Working
        Hidden
        Expression
        Filler
        Union
        UnionField
        FieldAttribute
        RecordAttribute
        RecordValue
        Header
    End Enum

    Public Enum TextEncodings
        [Default]
        ASCII
        BigEndianUnicode
        Unicode
        UTF32
        UTF7
        UTF8WithBom
        UTF8
    End Enum

#End Region
#Region " Return codes, file and device types "
    ''' <summary>
    ''' Codes 200 to 255 inclusive form the span for custom success codes; OK is 0 and Error is 99.
    ''' </summary>
    Public Enum ReturnCodes
        OK
        Warning
        [Error] = 99
        LinkTimeOut = 110
        FAILURE_Previous = 120
        SUCCESS_Custom_First = 200
        SUCCESS_Custom_Last = 255
    End Enum
    Public Enum FileTypes
        SaveOnly
        OpenNow
    End Enum
    Public Enum DevTypes
        Unknown
        BinaryFile
        FixedFile
        DelimFile
        Oracle
        SQLServer
        ODBC
        WCF
        XML
        OleDb
    End Enum
    Public Enum DevTypeDirection
        Input
        Output
    End Enum
#End Region
#Region " Break types enumeration "
    Public Enum BreakTypes
        RecordBreak = 1
        Accumulate
        Replace
    End Enum
#End Region
#Region " RunData Type enumeration "
    Public Enum RunDataTypes
        RunLog
        ErrorLog
        SQLLog
        Alerts
        DataStore = 10
        Statistics = 20
    End Enum
    Public Enum RuntimeStatus
        Unknown
        Initializing = 10
        Running = 20
        Waiting = 30
        Returned = 40
        Cancelled = 70
        Finalizing = 80
        Done = 90
        Updating = 100
        Archiving = 200
    End Enum
#End Region
#Region " Mapping conditions enumeration "
    Public Enum Comparators
        Undefined
        Equals
        NotEquals
        GreaterThan
        GreaterThanOrEqual
        LessThan
        LessThanOrEqual
        IsNull
        IsNotNull
        IsLike
        IsNotLike
        IsIn
        IsNotIn
    End Enum
    Public Enum Connectors
        Undefined
        [And]
        [Or]
    End Enum
#End Region
#Region " Settings enumeration "
    Public Enum DatasetTypes
        DSLayout
        DSUserTables
        DSMappings
        DSSiteInfo = 4
        DSFiles
        DSRTScripts
        DSRTInfo
        DSCodeLib
    End Enum

    ''' <summary>
    ''' Each member is a single bit, so values combine with Or and are tested with And. smWarning
    ''' and smLocked take bits 24 and 25.
    ''' </summary>
    <Flags()>
    Public Enum SizingMethods
        smNone = 0
        smCapacity = 1
        smTransaction = 2
        smUniqueKeys = 256
        smWarning = 16777216
        smLocked = 33554432
    End Enum
#End Region
#Region " Service method IDs "
    ''' <summary>
    ''' Method numbers for the update service. Each number also supplies the salt when its packet is
    ''' encrypted. The same numbers recur in the other service enums, which use different key
    ''' inputs.
    ''' </summary>
    Public Enum TBUpdSvcMethodIds
        TBUpdSvcDownloadSite = 90040101
        TBUpdSvcConfirmDownload = 90040102
        TBUpdSvcRequestArchive = 90040201
        TBUpdSvcConfirmArchive = 90040202
        TBUpdSvcCancelArchive = 90040203
        TBUpdSvcArchiveSite = 90040204
        TBUpdSvcUpdateInfo = 90040301
        TBUpdSvcConfirmInstall = 90040401
        TBUpdSvcCancelInstall = 90040402
        TBUpdSvcIsInstallableKey = 90040403
        TBUpdSvcGetInstallableSite = 90040404
        TBUpdSvcMoveSite = 90040501
        TBUpdSvcConfirmMove = 90040502
        TBUpdSvcCancelMove = 90040503
        TBUpdSvcSiteInfo = 90040601
        TBUpdSvcCheckedOutArchive = 90040602
        TBUpdSvcCurrentArchive = 90040603
        TBUpdSvcConfirmCheckInSite = 90040604
        TBUpdSvcAddNewSite = 90040605
        TBUpdSvcUsersWithSites = 90040607
        TBUpdSvcArchiveList = 90040608
        TBUpdSvcSiteListAll = 90040609
        TBUpdSvcSiteListCheckedIn = 90040610
        TBUpdSvcSiteListByUser = 90040611
        TBUpdSvcRollbackSite = 90040612
        TBUpdSvcCloneSite = 90040613
        TBUpdSvcCloneSiteForRevision = 90040614
        TBUpdSvcCancelClone = 90040615
        TBUpdSvcLoadArchive = 90040616
        TBUpdSvcCreateArchive = 90040617
        TBUpdSvcUpdateArchiveInfo = 90040618
        TBUpdSvcConfirmClearSite = 90040619
        TBUpdSvcChangeSiteType = 90040620
        TBUpdSvcMakeSiteInstallable = 90040621
        TBUpdSvcGetSiteTBDataForCheckOut = 90040622
        TBUpdSvcConfirmCheckOut = 90040623
        TBUpdSvcCancelCheckOut = 90040624
        TBUpdSvcGetSiteTBDataForCheckOutADP = 90040625
        TBUpdSvcConfirmCheckOutADP = 90040626
        TBUpdSvcAddNewSiteADP = 90040627
        TBUpdSvcGetSiteRowInfo = 90040628
        TBUpdSvcCloneExternal = 90040629
        TBUpdSvcCopySite = 90040630
        TBUpdSvcGetCurrentLibraryItemsBySiteId = 90040632
        TBUpdSvcAddUpdateLibraryItemHistory = 90040631
        TBUpdSvcDeleteLibraryItemsHistory = 90040633
    End Enum
    Public Enum TBFileSvcMethodIds
        TBFileSvcFileInfoList = 90040101
        TBFileSvcLatestFileInfo = 90040102
        TBFileSvcGetFile = 90040103
        TBFileSvcGetFileInfos = 90040104
        TBFileSvcAddFileInfo = 90040105
        TBFileSvcGetRevisionInfos = 90040106
        TBFileSvcAddRevisionInfo = 90040107
        TBFileSvcUpdateFileInfoDescription = 90040108
        TBFileSvcGetLatestdsFileInfos = 90040109
    End Enum
    Public Enum TBSvcMethodIds
        TBSvcCreateDBInstance = 90040101
        TBSvcDropDBInstance = 90040102
        TBSvcDBInstanceExists = 90040103
        TBSvcIsTBInstance = 90040104
        TBSvcTBExists = 90040105
        TBSvcDBInstanceList = 90040106
        TBSvcTBInstanceList = 90040107
        TBSvcMultiTenant = 90040108
        TBSvcRemoveSite = 90040109
        TBSvcSiteList = 90040201
        TBSvcLoadSite = 90040202
        TBSvcLoadConfig = 90040301
        TBSvcLoadConfigForTransmit = 90040302
        TBSvcLoadTableInfo = 90040401
        TBSvcGetUserTableEncryptedData = 90040902
        TBSvcGetUserTables = 90040903
        TBSvcGetTableFieldsNoMetadata = 90040904
        TBSvcGetTableFields = 90040905
        TBSvcRunInfo = 90040501
        TBSvcRunListByScript = 90040502
        TBSvcRunListAll = 90040503
        TBSvcLoadRunLogs = 90040504
        TBSvcRunDataKeyList = 90040505
        TBSvcLoadRunData = 90040506
        TBSvcRunStatistics = 90040507
        TBSvcUserRunListByScript = 90040508
        TBSvcSaveSite = 90040601
        TBSvcSaveDiff = 90040602
        TBSvcSaveFull = 90040603
        TBSvcSaveUpdate = 90040604
        TBSvcSaveTableInfo = 90040701
        TBSvcRemoveRunInfos = 90040801
        TBSvcSaveRunInfo = 90040802
        TBSvcGetConnectionString = 90040901
    End Enum
    Public Enum TBDocSvcMethodIds
        TBDocSvcDocumentList = 90040101
        TBDocSvcGetDocument = 90040102
        TBDocSvcItemDocs = 90040103
        TBDocSvcItemList = 90040104
        TBDocSvcDocument = 90040105
        TBDocSvcAddDocument = 90040106
        TBDocSvcUpdateDocument = 90040107
        TBDocSvcUpdateDocumentInfo = 90040108
        TBDocSvcRemoveDocument = 90040109
        TBDocSvcAddItem = 90040110
        TBDocSvcRemoveItem = 90040111
        TBDocSvcAttachDoc = 90040112
        TBDocSvcDetachDoc = 90040113
        TBDocSvcGetDocumentInfo = 90040114
        TBDocSvcGetDocumentListGeneric = 90040115
        TBDocSvcGetItemDocsGeneric = 90040116
        TBDocSvcGetItemListGeneric = 90040117
    End Enum
    Public Enum TBClientDataSvcMethodIds
        TBClientDataSvcSiteList = 90040101
        TBClientDataSvcGetRunData = 90040102
        TBClientDataSvcSaveRunData = 90040103
        TBClientDataSvcSiteInfo = 90040104
    End Enum
    Public Enum VeldeRenSvcMethodIds
        VeldeRenSvcGetRevisionHistory = 90050101
        VeldeRenSvcGetLibInfos = 90050102
        VeldeRenSvcGetLatestRevisions = 90050103
        VeldeRenSvcBeginModify = 90050104
        VeldeRenSvcCancelModify = 90050105
        VeldeRenSvcSave = 90050106
        VeldeRenSvcGetLatestData = 90050107
        VeldeRenSvcGetData = 90050108
        VeldeRenSvcLibItemExists = 90050109
    End Enum
#End Region
#Region " Object Oriented packaging for Value information string "
    ''' <summary>
    ''' Masks for value tyes
    ''' </summary>
    <Flags()>
    Public Enum ValueTypes
        ''' <summary>
        ''' Masks and single-bit flags that describe what the VALUE columns hold. ChangeSiteID uses
        ''' them to pick out stored values that carry IDs or encrypted text.
        ''' </summary>
        vtNone = 0
        vtNumTypes = &HFFFFFF
        ''' <summary>
        ''' Covers bits 8 to 23, the object kinds from vtField to vtMappingCondition. A value number
        ''' with any of these bits set is an object ID, which ChangeSiteID re-sites.
        ''' </summary>
        vtNumObjects = &HFFFF00
        ''' <summary>
        ''' This hex literal has the top bit set, so it is the Integer -16777216, covering bits 24
        ''' to 31. ChangeSiteID tests (flags And this) = vtProtected, which holds only when
        ''' vtProtected is the sole text bit. Flags 33554432 pass; 50331648 (vtString plus
        ''' vtProtected) do not.
        ''' </summary>
        vtTextTypes = &HFF000000

        'number types
        vtBoolean = 1
        vtInteger = 2
        vtLong = 4
        vtDecimal = 8

        vtDate = 16
        vtTimeSpan = 32

        'Object Types:
        vtField = 256
        vtRec = 512
        vtLayout = 1024
        vtProp = 2048
        vtTableLayout = 4096
        vtTableField = 8192
        vtMappingSet = 262144
        vtScriptItem = 524288
        vtFormat = 1048576
        vtReport = 2097152
        vtCodeLib = 4194304
        vtMappingCondition = 8388608

        'text types
        vtString = 16777216

        vtProtected = 33554432
        vtByteArray = 67108864
    End Enum

    Public Enum DataTypes
        None
        [Integer]
        [Decimal]
        [String]
        [Date]
        TimeSpan
        [Boolean]
    End Enum

    Public Enum Categories
        IDs = 1
        Rates
        Dates
        Distributions
        Amounts
        AmountWiths
        Other
        Filter = 8
        Sort
    End Enum
#End Region
#Region " Default field formats "
    Private m_LockFmt As New Object
    ''' <summary>
    ''' Builds a .NET custom format string from a field's data type and width. Numbers get a
    ''' positive section and a negative section one character shorter, which leaves room for the
    ''' minus sign. Dates and time spans map a few fixed widths to a pattern. A width of 0 or less,
    ''' an unlisted width, or a type without a case (None, String) yields an empty string.
    ''' </summary>
    Public Function DefaultFormat(ByVal DataType As DataTypes, ByVal Length As Integer, Optional ByVal Decimals As Integer = 0) As String
        Dim whole As String
        Dim frac As String
        Dim fracPart As String
        SyncLock m_LockFmt
            Dim Fmt As String = String.Empty
            If Length > 0 Then
                Select Case DataType
                    Case DataTypes.Integer
                        ' Length 5 gives "####0;-###0": five digit places when positive, and four
                        ' plus the sign when negative. Length 1 gives "0;-0".
                        If Length > 1 Then
                            whole = StrDup(Length - 1, "#"c)
                        Else
                            whole = String.Empty
                        End If
                        If Length > 2 Then
                            frac = StrDup(Length - 2, "#"c)
                        Else
                            frac = String.Empty
                        End If
                        Fmt = String.Format("{0}0;-{1}0", whole, frac)
                    Case DataTypes.Decimal
                        ' The decimal places and the point count toward Length. Length 10 with 2
                        ' decimals gives six and five hashes, so the format is
                        ' "######0.00;-#####0.00", ten characters at most either way. When Length
                        ' is no more than Decimals + 2, both hash runs are empty and 2 decimals
                        ' give "0.00;-0.00".
                        If Decimals > 0 Then
                            If Length > Decimals + 2 Then
                                whole = StrDup(Length - (Decimals + 2), "#"c)
                            Else
                                whole = String.Empty
                            End If
                            If Length > Decimals + 3 Then
                                frac = StrDup(Length - (Decimals + 3), "#"c)
                            Else
                                frac = String.Empty
                            End If
                            fracPart = String.Format(".{0}", StrDup(Decimals, "0"c))
                            Fmt = String.Format("{0}0{2};-{1}0{2}", whole, frac, fracPart)
                        Else
                            If Length > 1 Then
                                whole = StrDup(Length - 1, "#"c)
                            Else
                                whole = String.Empty
                            End If
                            If Length > 2 Then
                                frac = StrDup(Length - 2, "#"c)
                            Else
                                frac = String.Empty
                            End If
                            Fmt = String.Format("{0}0;-{1}0", whole, frac)
                        End If
                    ' Only widths 6, 8 and 10 have a pattern. "BasicDateSecs" is returned as a
                    ' name, not as a .NET pattern.
                    Case DataTypes.Date
                        If Length = 6 Then
                            Fmt = "hhmmss"
                        ElseIf Length = 8 Then
                            Fmt = "yyyyMMdd"
                        ElseIf Length = 10 Then
                            Fmt = "BasicDateSecs"
                        Else
                            Fmt = String.Empty
                        End If
                    ' Widths 8, 6 and 5 map to the patterns shown; any other width gives an empty
                    ' string.
                    Case DataTypes.TimeSpan
                        If Length = 8 Then
                            Fmt = "HHHmmss"
                        ElseIf Length = 6 Then
                            Fmt = "HHmmss"
                        ElseIf Length = 5 Then
                            Fmt = "HHmms"
                        Else
                            Fmt = String.Empty
                        End If
                    Case DataTypes.Boolean
                        Fmt = "Yes;No"
                End Select
            End If
            Return Fmt
        End SyncLock
    End Function

#End Region

#Region " Fips140-2 Compliant System "

    Private m_LockEncrypt As New Object
    Private m_LockDecrypt As New Object
    Private m_LockCompress As New Object
    Private m_LockDecompress As New Object
    Private m_LockCompressCheck As New Object

    ''' <summary>
    ''' True once the current UTC time is past a fixed UTC cutoff. Encrypt and Decrypt ask on every
    ''' call, so the choice between the TBAes and TBTripleDes paths can change while the program
    ''' runs.
    ''' </summary>
    Public Function CheckAesLiveDatePassed() As Boolean

        Dim AesLiveDate = New DateTime(2022, 8, 20, 3, 59, 59, DateTimeKind.Utc)
        If DateTime.Now.ToUniversalTime() > AesLiveDate Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Encrypts text with a key derived from SiteID and ID. After the cutoff it hands off to
    ''' EncryptAes; before it, it uses TBTripleDes under m_LockEncrypt. Nothing or empty input comes
    ''' back unchanged, and any failure inside the cipher gives an empty string rather than an
    ''' exception.
    ''' </summary>
    Public Function Encrypt(ByVal SiteID As Integer, ByVal ID As Decimal, ByVal Data As String) As String
        If CheckAesLiveDatePassed() Then
            Return EncryptAes(SiteID, ID, Data)
        End If
        SyncLock m_LockEncrypt
            If String.IsNullOrEmpty(Data) Then
                Return Data
            End If
            ' The password is "V" plus the site ID padded to 15 digits, so site 12 becomes V,
            ' thirteen zeros, then 12.
            Dim Password As String = String.Format("V{0:000000000000000}", SiteID)
            ' The salt is the last eight whole digits of ID. For 120000300007170042.000012, ID Mod
            ' 100000000 is 7170042.000012; Fix drops the fraction, giving "07170042". A site
            ' change alters only the fraction, so the salt survives it while the password does
            ' not.
            Dim Salt As String = Fix(ID Mod 100000000).ToString("00000000")
            Dim TripleDESCrypto As New SolvoLor.TBTripleDes(Password, Salt)
            Try
                Return TripleDESCrypto.Encrypt(Data)
            Catch ex As Exception
            End Try
            Return String.Empty
        End SyncLock
    End Function
    ''' <summary>
    ''' Byte-array form of the same routine. Nothing or zero-length input is returned as is, and a
    ''' cipher failure gives an empty array.
    ''' </summary>
    Public Function Encrypt(ByVal SiteID As Integer, ByVal ID As Decimal, ByVal Data As Byte()) As Byte()
        If CheckAesLiveDatePassed() Then
            Return EncryptAes(SiteID, ID, Data)
        End If
        SyncLock m_LockEncrypt
            If Data Is Nothing OrElse Data.Length = 0 Then
                Return Data
            End If
            Dim Password As String = String.Format("V{0:000000000000000}", SiteID)
            Dim Salt As String = Fix(ID Mod 100000000).ToString("00000000")
            Dim TripleDESCrypto As New SolvoLor.TBTripleDes(Password, Salt)
            Try
                Return TripleDESCrypto.Encrypt(Data)
            Catch ex As Exception
            End Try
            Return New Byte() {}
        End SyncLock
    End Function
    ''' <summary>
    ''' Decrypts text produced by Encrypt. After the cutoff it tries DecryptAes, which lets only
    ''' CryptographicException escape. The outer handler then retries with TBTripleDes, so text
    ''' stored before the cutoff still reads. Other failures on either first path give an empty
    ''' string.
    ''' </summary>
    Public Function Decrypt(ByVal SiteID As Integer, ByVal ID As Decimal, ByVal Data As String) As String
        Try
            If CheckAesLiveDatePassed() Then
                Return DecryptAes(SiteID, ID, Data)
            End If
            SyncLock m_LockDecrypt
                If String.IsNullOrEmpty(Data) Then
                    Return Data
                End If
                Dim Password As String = String.Format("V{0:000000000000000}", SiteID)
                Dim Salt As String = Fix(ID Mod 100000000).ToString("00000000")
                Dim TripleDESCrypto As New SolvoLor.TBTripleDes(Password, Salt)
                Try
                    Return TripleDESCrypto.Decrypt(Data)
                Catch ex As Exception
                End Try
                Return String.Empty
            End SyncLock
        Catch cex As System.Security.Cryptography.CryptographicException
            ' Fallback path. Unlike the first TBTripleDes attempt, a failure here is not caught,
            ' so text that neither cipher accepts ends in an exception to the caller.
            SyncLock m_LockDecrypt
                If String.IsNullOrEmpty(Data) Then
                    Return Data
                End If
                Dim Password As String = String.Format("V{0:000000000000000}", SiteID)
                Dim Salt As String = Fix(ID Mod 100000000).ToString("00000000")
                Dim TripleDESCrypto As New SolvoLor.TBTripleDes(Password, Salt)
                Return TripleDESCrypto.Decrypt(Data)
            End SyncLock
        End Try
    End Function

    ''' <summary>
    ''' Byte-array counterpart of Decrypt, with the same AES-then-TBTripleDes fallback and an empty
    ''' array for other failures.
    ''' </summary>
    Public Function Decrypt(ByVal SiteID As Integer, ByVal ID As Decimal, ByVal Data As Byte()) As Byte()
        Try
            If CheckAesLiveDatePassed() Then
                Return DecryptAes(SiteID, ID, Data)
            End If
            SyncLock m_LockDecrypt
                If Data Is Nothing OrElse Data.Length = 0 Then
                    Return Data
                End If
                Dim Password As String = String.Format("V{0:000000000000000}", SiteID)
                Dim Salt As String = Fix(ID Mod 100000000).ToString("00000000")
                Dim TripleDESCrypto As New SolvoLor.TBTripleDes(Password, Salt)
                Try
                    Return TripleDESCrypto.Decrypt(Data)
                Catch ex As Exception
                End Try
                Return New Byte() {}
            End SyncLock
        Catch cex As System.Security.Cryptography.CryptographicException
            SyncLock m_LockDecrypt
                If Data Is Nothing OrElse Data.Length = 0 Then
                    Return Data
                End If
                Dim Password As String = String.Format("V{0:000000000000000}", SiteID)
                Dim Salt As String = Fix(ID Mod 100000000).ToString("00000000")
                Dim TripleDESCrypto As New SolvoLor.TBTripleDes(Password, Salt)
                Return TripleDESCrypto.Decrypt(Data)
            End SyncLock
        End Try
    End Function

    ''' <summary>
    ''' AES encryption with the same password as the TBTripleDes path but a different salt: "V" plus
    ''' the eight-digit remainder padded to 15 digits. For the ID above that is V followed by
    ''' 000000007170042. The format's second section writes a negative ID as a minus sign and 14
    ''' digits.
    ''' </summary>
    Public Function EncryptAes(SiteID As Integer, ID As Decimal, Data As String) As String
        SyncLock m_LockEncrypt
            If String.IsNullOrEmpty(Data) Then
                Return Data
            End If
            Dim Password As String = $"V{SiteID:000000000000000}"
            Dim Salt As String = $"V{Fix(ID Mod 100000000):000000000000000;-00000000000000}"
            Dim AesCrypto As New SolvoLor.TBAes(Password, Salt)
            Try
                Return AesCrypto.Encrypt(Data)
            Catch ex As Exception
            End Try
            Return String.Empty
        End SyncLock
    End Function

    ''' <summary>
    ''' Byte-array form. It shares m_LockEncrypt with the text and TBTripleDes routines, so only one
    ''' encryption of any kind runs at a time.
    ''' </summary>
    Public Function EncryptAes(SiteID As Integer, ID As Decimal, Data As Byte()) As Byte()
        SyncLock m_LockEncrypt
            If Data Is Nothing OrElse Data.Length = 0 Then
                Return Data
            End If
            Dim Password As String = $"V{SiteID:000000000000000}"
            Dim Salt As String = $"V{Fix(ID Mod 100000000):000000000000000;-00000000000000}"
            Dim AesCrypto As New SolvoLor.TBAes(Password, Salt)
            Try
                Return AesCrypto.Encrypt(Data)
            Catch ex As Exception
            End Try
            Return New Byte() {}
        End SyncLock
    End Function

    ''' <summary>
    ''' AES decryption that rethrows CryptographicException so Decrypt can fall back to TBTripleDes.
    ''' Any other exception is swallowed and an empty string returned. Nothing or empty input is
    ''' returned unchanged.
    ''' </summary>
    Public Function DecryptAes(SiteID As Integer, ID As Decimal, Data As String) As String
        SyncLock m_LockDecrypt
            If String.IsNullOrEmpty(Data) Then
                Return Data
            End If
            Dim Password As String = $"V{SiteID:000000000000000}"
            Dim Salt As String = $"V{Fix(ID Mod 100000000):000000000000000;-00000000000000}"
            Dim AesCrypto As New SolvoLor.TBAes(Password, Salt)
            Try
                Return AesCrypto.Decrypt(Data)
            Catch cex As System.Security.Cryptography.CryptographicException
                Throw cex
            Catch ex As Exception
            End Try
            Return String.Empty
        End SyncLock
    End Function

    ''' <summary>
    ''' Byte-array counterpart with the same rethrow rule and an empty array for other failures.
    ''' </summary>
    Public Function DecryptAes(SiteID As Integer, ID As Decimal, Data As Byte()) As Byte()
        SyncLock m_LockDecrypt
            If Data Is Nothing OrElse Data.Length = 0 Then
                Return Data
            End If
            Dim Password As String = $"V{SiteID:000000000000000}"
            Dim Salt As String = $"V{Fix(ID Mod 100000000):000000000000000;-00000000000000}"
            Dim AesCrypto As New SolvoLor.TBAes(Password, Salt)
            Try
                Return AesCrypto.Decrypt(Data)
            Catch cex As System.Security.Cryptography.CryptographicException
                Throw cex
            Catch ex As Exception
            End Try
            Return New Byte() {}
        End SyncLock
    End Function

    ''' <summary>
    ''' Gzips the named file's bytes into memory; a missing file gives Nothing. If the compressor
    ''' raises InvalidDataException, the uncompressed file bytes are returned instead. The Finally
    ''' block closes the file stream in every case.
    ''' </summary>
    Public Function Compress(ByVal Filename As String) As Byte()
        SyncLock m_LockCompress
            Dim FS As FileStream = Nothing
            If Not My.Computer.FileSystem.FileExists(Filename) Then
                Return Nothing
            End If
            Try
                FS = My.Computer.FileSystem.GetFileInfo(Filename).OpenRead()
                Dim MS As New MemoryStream()
                Try
                    ' The compressed stream writes its last block only when disposed, so ToArray
                    ' is read after the Using ends; reading MS inside the block could miss the
                    ' tail. MemoryStream.ToArray still works after the disposal closes MS.
                    Using ZipStream As New IO.Compression.GZipStream(MS, IO.Compression.CompressionMode.Compress)
                        FS.CopyTo(ZipStream)
                    End Using
                    Return MS.ToArray()
                Catch ex As InvalidDataException
                    Return My.Computer.FileSystem.ReadAllBytes(Filename)
                Catch ex As Exception
                    Throw ex
                End Try
            Catch ex As Exception
                Throw ex
            Finally
                If FS IsNot Nothing Then
                    FS.Close()
                End If
            End Try
        End SyncLock
    End Function

    ''' <summary>
    ''' In-memory form of Compress. Nothing or empty input comes back as is, and
    ''' InvalidDataException returns the original array instead of failing.
    ''' </summary>
    Public Function Compress(ByVal Data As Byte()) As Byte()
        SyncLock m_LockCompress
            Dim SourceStream As MemoryStream = Nothing
            If Data Is Nothing OrElse Data.Length = 0 Then
                Return Data
            End If
            Try
                SourceStream = New MemoryStream(Data)
                Dim MS As New MemoryStream()
                Try
                    Using ZipStream As New IO.Compression.GZipStream(MS, IO.Compression.CompressionMode.Compress)
                        SourceStream.Seek(0, SeekOrigin.Begin)
                        SourceStream.CopyTo(ZipStream)
                    End Using

                    Return MS.ToArray()
                Catch ex As InvalidDataException
                    Return Data
                Catch ex As Exception
                    Throw ex
                End Try
            Catch ex As Exception
                Throw ex
            Finally
                If SourceStream IsNot Nothing Then
                    SourceStream.Close()
                End If
            End Try
        End SyncLock
    End Function

    ''' <summary>
    ''' Inflates gzip data. Input that is not gzip raises InvalidDataException or IOException, and
    ''' either one returns the input unchanged, so callers may pass bytes whether or not they were
    ''' compressed. Nothing or empty input is returned as is.
    ''' </summary>
    Public Function Decompress(ByVal Data As Byte()) As Byte()
        SyncLock m_LockDecompress
            Dim SourceStream As MemoryStream = Nothing
            If Data Is Nothing OrElse Data.Length = 0 Then
                Return Data
            End If
            Try
                SourceStream = New MemoryStream(Data)
                Dim MS As New MemoryStream()
                Try
                    Using ZipStream As New IO.Compression.GZipStream(SourceStream, IO.Compression.CompressionMode.Decompress)
                        SourceStream.Seek(0, SeekOrigin.Begin)
                        ZipStream.CopyTo(MS)
                    End Using

                    Return MS.ToArray()
                Catch ex As Exception When TypeOf ex Is InvalidDataException OrElse TypeOf ex Is IOException
                    Return Data
                Catch ex As Exception
                    Throw ex
                End Try
            Catch ex As Exception
                Throw ex
            Finally
                If SourceStream IsNot Nothing Then
                    SourceStream.Close()
                End If
            End Try
        End SyncLock
    End Function
    ''' <summary>
    ''' Returns a boolean pertaining to whether the passed byte array is in zip format.
    ''' </summary>
    ''' <param name="Data">Data - the byte array to be interrogated</param>
    ''' <returns>Boolean</returns>
    Public Function IsCompressed(ByVal Data As Byte()) As Boolean
        ' Compares the first three bytes with this fixed header. Nothing, or an array shorter than
        ' three bytes, gives False.
        Dim ZipHeader As Byte() = {31, 139, 8}
        SyncLock m_LockCompressCheck
            If Data IsNot Nothing AndAlso Data.Length >= ZipHeader.Length Then
                For Position As Integer = 0 To ZipHeader.GetUpperBound(0)
                    If Data(Position) <> ZipHeader(Position) Then
                        Return False
                    End If
                Next
                Return True
            End If
            Return False
        End SyncLock
    End Function

    ''' <summary>
    ''' Text form. The string must hold at least ten characters; its first ten are turned into bytes
    ''' with code page 28591 before the same three-byte comparison. A shorter string gives False.
    ''' </summary>
    Public Function IsCompressed(ByVal Data As String) As Boolean
        Dim ZipHeader As Byte() = {31, 139, 8}
        SyncLock m_LockCompressCheck
            If Not String.IsNullOrEmpty(Data) AndAlso Data.Length >= 10 Then
                Dim DataHeader As Byte() = System.Text.Encoding.GetEncoding(28591).GetBytes(Data.Substring(0, 10))
                If Data IsNot Nothing AndAlso Data.Length >= ZipHeader.Length Then
                    For Position As Integer = 0 To ZipHeader.GetUpperBound(0)
                        If DataHeader(Position) <> ZipHeader(Position) Then
                            Return False
                        End If
                    Next
                    Return True
                End If
            End If
            Return False
        End SyncLock
    End Function
#End Region

#Region " Serialization services "
    ''' <summary>
    ''' One lock serves all four serialization routines, so a large temp-file round trip blocks an
    ''' in-memory one and vice versa.
    ''' </summary>
    Private m_LockSerialize As New Object
    ''' <summary>
    ''' Returns the BinaryFormatter output of Data as bytes; Nothing gives Nothing. Deserialize
    ''' reverses it.
    ''' </summary>
    Public Function Serialize(ByVal Data As Object) As Byte()
        SyncLock m_LockSerialize
            Dim MS As MemoryStream = Nothing
            Try
                If Data IsNot Nothing Then
                    MS = New MemoryStream
                    Dim Formatter As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter()
                    Formatter.Serialize(MS, Data)
                    Return MS.ToArray()
                End If
                Return Nothing
            Catch ex As Exception
                Throw ex
            Finally
                If MS IsNot Nothing Then
                    MS.Close()
                End If
            End Try
        End SyncLock
    End Function

    ''' <summary>
    ''' Gives the same result as Serialize but writes through a temporary file, so the growing
    ''' stream lives on disk instead of in a MemoryStream. The file is read back whole, and Finally
    ''' deletes it whether or not serialization succeeded.
    ''' </summary>
    Public Function SerializeLarge(ByVal Data As Object) As Byte()
        SyncLock m_LockSerialize
            Dim Buffer As String = Nothing
            Dim FS As FileStream = Nothing
            Try
                If Data IsNot Nothing Then
                    Buffer = My.Computer.FileSystem.GetTempFileName()
                    FS = My.Computer.FileSystem.GetFileInfo(Buffer).OpenWrite()
                    Dim Formatter As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter()
                    Formatter.Serialize(FS, Data)
                    ' The stream is closed before ReadAllBytes, so everything is on disk and the
                    ' file is not held open. It is then cleared so Finally does not close it
                    ' again.
                    FS.Close()
                    FS = Nothing
                    Return My.Computer.FileSystem.ReadAllBytes(Buffer)
                End If
                Return Nothing
            Catch ex As Exception
                Throw ex
            Finally
                If FS IsNot Nothing Then
                    FS.Close()
                End If
                If Buffer IsNot Nothing AndAlso My.Computer.FileSystem.FileExists(Buffer) Then
                    My.Computer.FileSystem.DeleteFile(Buffer)
                End If
            End Try
        End SyncLock
    End Function

    ''' <summary>
    ''' Rebuilds an object from Serialize output. Nothing or empty data gives Nothing, and formatter
    ''' errors propagate to the caller.
    ''' </summary>
    Public Function Deserialize(ByVal Data As Byte()) As Object
        SyncLock m_LockSerialize
            Dim MS As MemoryStream = Nothing
            Try
                If Data IsNot Nothing AndAlso Data.Length > 0 Then
                    MS = New MemoryStream(Data)
                    Dim Formatter As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter
                    Return Formatter.Deserialize(MS)
                End If
                Return Nothing
            Catch ex As Exception
                Throw ex
            Finally
                If MS IsNot Nothing Then
                    MS.Close()
                End If
            End Try
        End SyncLock
    End Function

    ''' <summary>
    ''' Writes the bytes to a temporary file and deserializes from the file stream;
    ''' RetrieveTBSvcPacket picks it for packets of a million bytes or more. Finally closes the
    ''' stream and deletes the file.
    ''' </summary>
    Public Function DeserializeLarge(ByVal Data As Byte()) As Object
        SyncLock m_LockSerialize
            Dim Buffer As String = Nothing
            Dim FS As FileStream = Nothing
            Try
                If Data IsNot Nothing AndAlso Data.Length > 0 Then
                    Buffer = My.Computer.FileSystem.GetTempFileName()
                    My.Computer.FileSystem.WriteAllBytes(Buffer, Data, False)
                    FS = My.Computer.FileSystem.GetFileInfo(Buffer).OpenRead()
                    Dim Formatter As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter
                    Return Formatter.Deserialize(FS)
                End If
                Return Nothing
            Catch ex As Exception
                Throw ex
            Finally
                If FS IsNot Nothing Then
                    FS.Close()
                End If
                If Buffer IsNot Nothing AndAlso My.Computer.FileSystem.FileExists(Buffer) Then
                    My.Computer.FileSystem.DeleteFile(Buffer)
                End If
            End Try
        End SyncLock
    End Function
#End Region

#Region "Base 32 Encoding and Decoding"
    Private m_LockTo32 As New Object
    Private m_LockFrom32 As New Object

    ''' <summary>
    ''' Each call creates a fresh TBBase32 under its own lock. Encoding and decoding use separate
    ''' locks, so one of each may run at the same time.
    ''' </summary>
    Public Function ToBase32String(ByVal inArray As Byte()) As String
        SyncLock m_LockTo32
            Return New SolvoLor.TBBase32().ToBase32String(inArray)
        End SyncLock
    End Function

    Public Function FromBase32String(ByVal Value As String) As Byte()
        SyncLock m_LockFrom32
            Return New SolvoLor.TBBase32().FromBase32String(Value)
        End SyncLock
    End Function
#End Region

#Region " Line parser goes here "
    ''' <summary>
    ''' Shared by TBFieldFormat and TBLineParser. Whichever runs first loads the extender assembly
    ''' into m_Library and the other reuses it, while each caches its own instance.
    ''' </summary>
    Private m_FldFormat As CFieldFormat = Nothing
    Private m_LinePrsr As CLineParser = Nothing
    Private m_Library As Assembly

    ''' <summary>
    ''' On the first call, creates the field-format class named in resources from the extender
    ''' assembly; later calls return the same instance. A failed CreateInstance leaves it Nothing,
    ''' so later calls try again.
    ''' </summary>
    Public Function TBFieldFormat() As CFieldFormat
        If m_FldFormat Is Nothing Then
            If m_Library Is Nothing Then
                m_Library = System.Reflection.Assembly.Load(Encoding.ASCII.GetString(CType(My.Resources.ResourceManager.GetObject("TBExtenderAsmName"), Byte())))
            End If
            If m_Library IsNot Nothing Then
                m_FldFormat = CType(m_Library.CreateInstance(Encoding.ASCII.GetString(CType(My.Resources.ResourceManager.GetObject("TBFieldFormatClass"), Byte())), True), CFieldFormat)
            End If
        End If
        Return m_FldFormat
    End Function

    ''' <summary>
    ''' Same lazy pattern as TBFieldFormat, applied to the line parser class.
    ''' </summary>
    Public Function TBLineParser() As CLineParser
        If m_LinePrsr Is Nothing Then
            If m_Library Is Nothing Then
                m_Library = System.Reflection.Assembly.Load(Encoding.ASCII.GetString(CType(My.Resources.ResourceManager.GetObject("TBExtenderAsmName"), Byte())))
            End If
            If m_Library IsNot Nothing Then
                m_LinePrsr = CType(m_Library.CreateInstance(Encoding.ASCII.GetString(CType(My.Resources.ResourceManager.GetObject("TBLineParserClass"), Byte())), True), CLineParser)
            End If
        End If

        Return m_LinePrsr
    End Function
#End Region

#Region " Cascades and Related fields "
    ''' <summary>
    ''' Gives toField the cascade links that a source field had, translating each source cascade ID
    ''' into a field on the target side. The source record is found through the add-like
    ''' cross-reference; if it was never registered there, nothing is added. Links already present
    ''' are skipped, so a second run adds nothing new.
    ''' </summary>
    Public Sub AddCascadeToFieldsLike(currentSiteID As Integer, cascades() As Decimal, toLayoutID As Decimal, toField As Layout.FIELDRow, fromSiteID As Integer, fromLayoutID As Decimal, fromRecordID As Decimal)
        Dim ds As Layout = CType(toField.Table.DataSet, Layout)
        If cascades IsNot Nothing AndAlso cascades.Length <> 0 Then
            Dim fromRec As Layout.RECORDRow = CType(TBGlobals.GetAddLikeObject(currentSiteID, fromRecordID), Layout.RECORDRow)
            If fromRec IsNot Nothing Then
                ' This branch applies when the registered record has a positive ID whose whole
                ' part equals toField's record ID. Then toField's record shares that whole ID,
                ' differing at most in the site fraction, and each cascade ID is also resolved
                ' through the cross-reference.
                If fromRec.ID > 0 AndAlso TBGlobals.FixedPartOfIDSMatch(fromRec.ID, toField.RECORDID) Then
                    For Each cascID As Decimal In cascades
                        Dim toFromFld As Layout.FIELDRow = CType(TBGlobals.GetAddLikeObject(currentSiteID, cascID), Layout.FIELDRow)
                        If toFromFld IsNot Nothing Then
                            Dim toComparedToFld As Layout.FIELDRow
                            ' A cascade target inside the source record is replaced by the
                            ' same-named field of toField's record; a target outside it is used as
                            ' registered. If no field of that name exists, the link is dropped.
                            If toFromFld.RECORDID = fromRec.ID Then
                                toComparedToFld = toField.Record.Field(toFromFld.NAME)
                            Else
                                toComparedToFld = toFromFld
                            End If
                            If toComparedToFld IsNot Nothing Then
                                If Not toField.CascadesTo(toComparedToFld) Then
                                    toField.AddCascaded(toComparedToFld)
                                End If
                            End If
                        End If
                    Next cascID
                Else
                    ' Otherwise links are copied only within one site, and IDs are looked up
                    ' directly in toField's Layout data set. A target in the source record maps by
                    ' name. A target elsewhere is kept as is, or, when the layouts differ, mapped
                    ' to the field at the same position in the new layout.
                    If toField.SITEID = fromSiteID Then 'same site new copy
                        For Each cascID As Decimal In cascades
                            Dim fromFld As Layout.FIELDRow = ds.FIELD.FindByID(cascID)
                            If fromFld IsNot Nothing Then
                                Dim toFromFld As Layout.FIELDRow
                                If fromFld.RECORDID = fromRecordID Then
                                    toFromFld = toField.Record.Field(fromFld.NAME)
                                Else
                                    toFromFld = ds.FIELD.FindByID(fromFld.ID)
                                    If fromLayoutID <> toLayoutID Then
                                        toFromFld = GetLikeFieldForDataLayout(ds, fromLayoutID, toLayoutID, toFromFld)
                                    End If
                                End If
                                If toFromFld IsNot Nothing Then
                                    If Not toField.CascadesTo(toFromFld) Then
                                        toField.AddCascaded(toFromFld)
                                    End If
                                End If
                            End If
                        Next
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Finds the field of toLayoutID that sits at the same position as fromFld does in
    ''' fromLayoutID. It pairs the two layouts' top-level record lists by index and returns the
    ''' first hit. The target layout must have at least as many record lists as the source; Nothing
    ''' means no match.
    ''' </summary>
    Public Function GetLikeFieldForDataLayout(ds As Layout, fromLayoutID As Decimal, toLayoutID As Decimal, fromFld As Layout.FIELDRow) As Layout.FIELDRow
        Dim toFld As Layout.FIELDRow = Nothing
        Dim fromDL As Layout.DATALAYOUTRow = ds.DATALAYOUT.FindByID(fromLayoutID)
        Dim toLL As Layout.DATALAYOUTRow = ds.DATALAYOUT.FindByID(toLayoutID)
        Dim fromRcLsts As Layout.RECORDLISTRow()
        Dim toRcLsts As Layout.RECORDLISTRow()
        fromRcLsts = fromDL.RecordSet.RecordList(True)
        toRcLsts = toLL.RecordSet.RecordList(True)
        For i As Integer = 0 To fromRcLsts.Length - 1
            toFld = GetLikeFieldForDataLayout(fromLayoutID, toLayoutID, fromRcLsts(i), toRcLsts(i), fromFld)
            If toFld IsNot Nothing Then
                Exit For
            End If
        Next
        Return toFld
    End Function
    ''' <summary>
    ''' Matches by position within one pair of record lists: both sides list their fields in layout
    ''' order, and the target field at fromField's index is returned, so the third field maps to the
    ''' third. Failing that, child record lists are paired by index and searched recursively. A list
    ''' without a record gives Nothing.
    ''' </summary>
    Public Function GetLikeFieldForDataLayout(fromLayoutID As Decimal, toLayoutID As Decimal, fromRecList As Layout.RECORDLISTRow, toRecList As Layout.RECORDLISTRow, fromField As Layout.FIELDRow) As Layout.FIELDRow
        Dim toFromField As Layout.FIELDRow = Nothing
        If fromRecList.Record Is Nothing Then
            Return toFromField
        End If
        Dim fromFields As Layout.FIELDRow() = fromRecList.Record.Fields(Layout.FIELDRow.FIELDSorts.ByLayout)
        Dim toFields As Layout.FIELDRow() = toRecList.Record.Fields(Layout.FIELDRow.FIELDSorts.ByLayout)
        For i As Integer = 0 To fromFields.Length - 1
            If fromFields(i).ID = fromField.ID Then
                Return toFields(i)
            End If
        Next
        If fromRecList.HasChildren And toRecList.HasChildren Then
            Dim fromRecLists As Layout.RECORDLISTRow() = fromRecList.SubSet.RecordList(True)
            Dim toRecLists As Layout.RECORDLISTRow() = toRecList.SubSet.RecordList(True)
            For i As Integer = 0 To fromRecLists.Length - 1
                toFromField = GetLikeFieldForDataLayout(fromLayoutID, toLayoutID, fromRecLists(i), toRecLists(i), fromField)
                If toFromField IsNot Nothing Then
                    Return toFromField
                End If
            Next
        End If
        Return toFromField
    End Function
    ''' <summary>
    ''' Related-field counterpart of AddCascadeToFieldsLike, with the same two branches. Here every
    ''' related ID maps to the same-named field in toField's own record; there is no cross-record or
    ''' cross-layout case.
    ''' </summary>
    Public Sub AddRelatedFieldsLike(currentSiteID As Integer, related() As Decimal, toField As Layout.FIELDRow, fromSiteID As Decimal, fromRecordID As Decimal)
        Dim ds As Layout = CType(toField.Table.DataSet, Layout)
        If related IsNot Nothing AndAlso related.Length <> 0 Then
            Dim fromRec As Layout.RECORDRow = CType(TBGlobals.GetAddLikeObject(currentSiteID, fromRecordID), Layout.RECORDRow)
            If fromRec IsNot Nothing Then
                If fromRec.ID > 0 AndAlso TBGlobals.FixedPartOfIDSMatch(fromRec.ID, toField.RECORDID) Then
                    For Each relID As Decimal In related
                        Dim toFromFld As Layout.FIELDRow = CType(TBGlobals.GetAddLikeObject(currentSiteID, relID), Layout.FIELDRow)
                        If toFromFld IsNot Nothing Then
                            Dim toComparedToFld As Layout.FIELDRow = toField.Record.Field(toFromFld.NAME)
                            If toComparedToFld IsNot Nothing Then
                                If Not toField.RelatesTo(toComparedToFld) Then
                                    toField.AddRelated(toComparedToFld)
                                End If
                            End If
                        End If
                    Next relID
                Else
                    If toField.SITEID = fromSiteID Then 'same site new copy
                        For Each relID As Decimal In related
                            Dim fromFld As Layout.FIELDRow = ds.FIELD.FindByID(relID)
                            If fromFld IsNot Nothing Then
                                Dim toFromFld As Layout.FIELDRow = toField.Record.Field(fromFld.NAME)
                                If toFromFld IsNot Nothing Then
                                    If Not toField.RelatesTo(toFromFld) Then
                                        toField.AddRelated(toFromFld)
                                    End If
                                End If
                            End If
                        Next
                    End If
                End If
            End If
        End If
    End Sub
#End Region

#Region "Clone Added Reference Functions"
    ''' <summary>
    ''' Makes every remaining row look newly added, so saving the data set inserts all of it.
    ''' AcceptChanges must come first: it drops deleted rows and makes the rest Unchanged, and
    ''' SetAdded accepts only Unchanged rows.
    ''' </summary>
    Public Sub ChangeStateToAdded(ByVal Data As DataSet)
        If Data Is Nothing Then
            Exit Sub
        End If
        Data.AcceptChanges()
        For Each Table As DataTable In Data.Tables
            For Each Row As DataRow In Table.Rows
                Row.SetAdded()
            Next
        Next
    End Sub

    ''' <summary>
    ''' Moves every row in Data to site NewID. The SITEID column takes NewID, and each ID-bearing
    ''' column keeps its whole part while its six-digit site fraction is replaced. For each row,
    ''' values that depend on the old IDs (source text, schemas, layout bytes, protected text) are
    ''' read first and written back after the IDs change, because encryption keys and generated
    ''' names derive from the IDs.
    ''' </summary>
    Public Sub ChangeSiteID(ByVal Data As DataSet, ByVal NewID As Integer)
        Dim Table As DataTable
        Dim IDCol As DataColumn
        Dim IDISEQCol As DataColumn
        Dim NameCol As DataColumn
        Dim ObjectIDCol As DataColumn
        Dim ValuesCol As DataColumn
        Dim tIDCol As DataColumn
        Dim PropertiesCol As DataColumn
        Dim ParentCol As DataColumn
        Dim TableIDCol As DataColumn
        Dim Copy As DataRow
        Dim Flags As Integer
        Dim BaseObject As Object
        Dim ActualBase As DataSet
        Dim SourceCode As String
        Dim ObjType As Object
        Dim ObjID As Object
        Dim ByteData As Byte() = Nothing
        Try
            If Data Is Nothing Then
                Exit Sub
            End If
            ' Constraints are off while keys are rewritten one column and one row at a time,
            ' because related rows briefly disagree on IDs. The previous setting is restored after
            ' the loop.
            Dim TempUC As Boolean = Data.EnforceConstraints
            Data.EnforceConstraints = False
            For Each Table In Data.Tables
                Select Case Table.TableName.ToUpper
                    ' User rows are left as they are: every column reference is Nothing, so the
                    ' test below skips the table.
                    Case DBUsersTable
                        IDCol = Nothing
                        IDISEQCol = Nothing
                        NameCol = Nothing
                        ObjectIDCol = Nothing
                        ValuesCol = Nothing
                        tIDCol = Nothing
                        PropertiesCol = Nothing
                        ParentCol = Nothing
                        TableIDCol = Nothing
                    ' In the run tables, only the ID column is re-sited.
                    Case DBRunDefsTable, DBRunDataTable
                        IDCol = Nothing
                        IDISEQCol = Table.Columns(ROW_IDENTIFIER_NAME)
                        NameCol = Nothing
                        ObjectIDCol = Nothing
                        ValuesCol = Nothing
                        tIDCol = Nothing
                        PropertiesCol = Nothing
                        ParentCol = Nothing
                        TableIDCol = Nothing
                    Case Else
                        ' Columns are looked up by name. A table lacking one gets Nothing for it,
                        ' and that step is skipped for its rows.
                        IDCol = Table.Columns(DBSiteIDColumn)
                        IDISEQCol = Table.Columns(ROW_IDENTIFIER_NAME)
                        NameCol = Table.Columns(DBNameColumn)
                        ObjectIDCol = Table.Columns(DBObjectColumn)
                        ValuesCol = Table.Columns(DBValuesColumn)
                        tIDCol = Table.Columns(DBTIDColumn)
                        PropertiesCol = Table.Columns(DBPropertiesColumn)
                        ParentCol = Table.Columns(DBParentColumn)
                        TableIDCol = Table.Columns(DBTBColumn)
                End Select

                If Not IDCol Is Nothing OrElse Not IDISEQCol Is Nothing OrElse Not NameCol Is Nothing OrElse _
                        Not tIDCol Is Nothing OrElse Not ObjectIDCol Is Nothing OrElse Not ValuesCol Is Nothing OrElse _
                        Not PropertiesCol Is Nothing OrElse Not ParentCol Is Nothing OrElse Not TableIDCol Is Nothing Then
                    ' The ID column is made writable for the rewrite and set read-only again once
                    ' the table's rows are done.
                    If Not IDISEQCol Is Nothing Then
                        IDISEQCol.ReadOnly = False
                    End If
                    ' Select returns an array of the current rows, so changing key values does not
                    ' disturb the loop.
                    For Each Copy In Table.Select(String.Empty, String.Empty, DataViewRowState.CurrentRows)
                        ActualBase = Nothing
                        SourceCode = Nothing
                        Dim baseName As String = String.Empty
                        Dim NewName As String = String.Empty
                        Dim DecryptedValue As String = String.Empty
                        ' For code-library rows, the source text is read now, under the old ID. It
                        ' is written back after the ID changes, followed by RenameClass.
                        If Table.TableName.Equals(DBCodeLibraryTable, StringComparison.OrdinalIgnoreCase) Then
                            SourceCode = CType(Copy, CodeLib.CODELIBRARYRow).SourceCode
                        End If
                        If Not NameCol Is Nothing Then
                            ' BaseObject is typed Object, so OBJTYPE, Schema, SOURCE and the other
                            ' members are resolved at run time. A row from a table with an OBJID
                            ' column must expose the members its OBJTYPE branch uses, or a
                            ' missing-member exception ends the method.
                            BaseObject = Copy
                            ObjType = BaseObject.OBJTYPE
                            If ObjType = TBGlobals.ObjectTypes.DataLayoutSchema OrElse ObjType = TBGlobals.ObjectTypes.TableLayoutSchema Then
                                ActualBase = CType(BaseObject.Schema, DataSet)
                            ElseIf ObjType = TBGlobals.ObjectTypes.DataLayoutDSSource OrElse ObjType = TBGlobals.ObjectTypes.TableLayoutDSSource Then
                                SourceCode = CStr(BaseObject.DSSource)
                            ElseIf ObjType = TBGlobals.ObjectTypes.TableLayoutMethods Then
                                SourceCode = CStr(BaseObject.Source)
                            ElseIf ObjType = TBGlobals.ObjectTypes.MappingSource OrElse ObjType = TBGlobals.ObjectTypes.DevTypeIOSource OrElse _
                                            ObjType = TBGlobals.ObjectTypes.RuntimeSourceASP OrElse ObjType = TBGlobals.ObjectTypes.RuntimeSourceWin Then
                                SourceCode = CStr(BaseObject.SOURCE)
                            ElseIf ObjType = TBGlobals.ObjectTypes.LayoutPostReadScript OrElse ObjType = TBGlobals.ObjectTypes.LayoutPreMapScript OrElse ObjType = TBGlobals.ObjectTypes.LayoutPostMapScript OrElse _
                                ObjType = TBGlobals.ObjectTypes.LayoutPreWriteScript OrElse ObjType = TBGlobals.ObjectTypes.RecPostReadScript OrElse ObjType = TBGlobals.ObjectTypes.RecPreMapScript OrElse _
                                ObjType = TBGlobals.ObjectTypes.RecPostMapScript OrElse ObjType = TBGlobals.ObjectTypes.RecPreWriteScript Then
                                ' For event scripts, the generated name is computed from the old
                                ' OBJID. The same name is recomputed after the OBJID changes, so
                                ' the old name can be replaced in the source text.
                                SourceCode = CStr(BaseObject.SOURCE)
                                ObjID = BaseObject.OBJTYPE
                                If ObjID = TBGlobals.ObjectTypes.LayoutPostReadScript Then
                                    baseName = TBGlobals.TBCompiler.MakeValidName(String.Format(DBLayoutEvent, BaseObject.OBJID, "PostRead"))
                                ElseIf ObjID = TBGlobals.ObjectTypes.LayoutPreMapScript Then
                                    baseName = TBGlobals.TBCompiler.MakeValidName(String.Format(DBLayoutEvent, BaseObject.OBJID, "PreMap"))
                                ElseIf ObjID = TBGlobals.ObjectTypes.LayoutPostMapScript Then
                                    baseName = TBGlobals.TBCompiler.MakeValidName(String.Format(DBLayoutEvent, BaseObject.OBJID, "PostMap"))
                                ElseIf ObjID = TBGlobals.ObjectTypes.LayoutPreWriteScript Then
                                    baseName = TBGlobals.TBCompiler.MakeValidName(String.Format(DBLayoutEvent, BaseObject.OBJID, "PreWrite"))
                                ElseIf ObjID = TBGlobals.ObjectTypes.RecPostReadScript Then
                                    baseName = TBGlobals.TBCompiler.MakeValidName(String.Format(DBRecordEvent, BaseObject.OBJID, "PostRead"))
                                ElseIf ObjID = TBGlobals.ObjectTypes.RecPreMapScript Then
                                    baseName = TBGlobals.TBCompiler.MakeValidName(String.Format(DBRecordEvent, BaseObject.OBJID, "PreMap"))
                                ElseIf ObjID = TBGlobals.ObjectTypes.RecPostMapScript Then
                                    baseName = TBGlobals.TBCompiler.MakeValidName(String.Format(DBRecordEvent, BaseObject.OBJID, "PostMap"))
                                ElseIf ObjID = TBGlobals.ObjectTypes.RecPreWriteScript Then
                                    baseName = TBGlobals.TBCompiler.MakeValidName(String.Format(DBRecordEvent, BaseObject.OBJID, "PreWrite"))
                                End If
                            ElseIf ObjType = TBGlobals.ObjectTypes.ExecCodeBlock Then
                                SourceCode = CStr(BaseObject.SOURCE)
                                baseName = TBGlobals.TBCompiler.MakeValidName(String.Format(DBExecCodeBlockEvent, BaseObject.OBJID))
                            ElseIf ObjType = TBGlobals.ObjectTypes.DevTypeIOASM OrElse ObjType = TBGlobals.ObjectTypes.RuntimeASMASP OrElse ObjType = TBGlobals.ObjectTypes.RuntimeASMWin Then
                                Dim AsmExec As Byte() = CType(BaseObject.ASM, Byte())
                            End If
                        End If
                        If Not ParentCol Is Nothing Then
                            BaseObject = Copy
                            ' The layout bytes are read before PARENTID changes and passed back
                            ' through DATALAYOUTDSBYTES afterwards.
                            ByteData = CType(BaseObject.DATALAYOUTBYTES, Byte())
                        End If
                        If Not ValuesCol Is Nothing Then
                            ' Protected text is decrypted with the old site and old ID as key
                            ' inputs, since both are about to change. It is re-encrypted below
                            ' with the new ones.
                            Flags = CInt(Copy(TBDBMisc.TBDBFlags))
                            If (Flags And ValueTypes.vtTextTypes) = ValueTypes.vtProtected Then
                                DecryptedValue = CStr(Decrypt(Copy(IDCol), Copy(IDISEQCol), Copy(ValuesCol)))
                            End If
                        End If
                        If Not IDCol Is Nothing Then
                            Copy(IDCol) = NewID
                        End If
                        If Not IDISEQCol Is Nothing AndAlso Not Copy.IsNull(IDISEQCol) Then
                            ' For example, 120000300007170042.000012 with NewID 34 becomes
                            ' 120000300007170042.000034.
                            Copy(IDISEQCol) = CDec(String.Format(REIDFORMAT, Fix(Copy(IDISEQCol)), NewID))
                        End If
                        ' The code-library source is restored after the ID change, and the class
                        ' is renamed to fit the new ID.
                        If Table.TableName.Equals(DBCodeLibraryTable, StringComparison.OrdinalIgnoreCase) Then
                            CType(Copy, CodeLib.CODELIBRARYRow).SourceCode = SourceCode
                            CType(Copy, CodeLib.CODELIBRARYRow).RenameClass()
                        End If
                        If Not NameCol Is Nothing AndAlso Not Copy.IsNull(NameCol) Then
                            BaseObject = Copy
                            ' The OBJID is re-sited like the row ID, and then its object type
                            ' decides which saved value is written back.
                            BaseObject.OBJID = CDec(String.Format(REIDFORMAT, Fix(Copy(NameCol)), NewID))
                            ObjType = BaseObject.OBJTYPE

                            If ObjType = TBGlobals.ObjectTypes.DataLayoutSchema OrElse ObjType = TBGlobals.ObjectTypes.TableLayoutSchema Then
                                BaseObject.Schema = ActualBase
                            ElseIf ObjType = TBGlobals.ObjectTypes.DataLayoutDSSource OrElse ObjType = TBGlobals.ObjectTypes.TableLayoutDSSource Then
                                BaseObject.DSSource = SourceCode
                            ElseIf ObjType = TBGlobals.ObjectTypes.TableLayoutMethods Then
                                BaseObject.Source = SourceCode
                            ElseIf ObjType = TBGlobals.ObjectTypes.MappingSource OrElse ObjType = TBGlobals.ObjectTypes.DevTypeIOSource OrElse ObjType = TBGlobals.ObjectTypes.RuntimeSourceASP OrElse ObjType = TBGlobals.ObjectTypes.RuntimeSourceWin Then
                                ' Mapping, IO and run-time source kinds, and the compiled assembly
                                ' rows further down, are cleared rather than carried across.
                                BaseObject.SOURCE = Nothing
                            ElseIf ObjType = TBGlobals.ObjectTypes.LayoutPostReadScript OrElse ObjType = TBGlobals.ObjectTypes.LayoutPreMapScript OrElse ObjType = TBGlobals.ObjectTypes.LayoutPostMapScript OrElse _
                                ObjType = TBGlobals.ObjectTypes.LayoutPreWriteScript OrElse ObjType = TBGlobals.ObjectTypes.RecPostReadScript OrElse ObjType = TBGlobals.ObjectTypes.RecPreMapScript OrElse _
                                ObjType = TBGlobals.ObjectTypes.RecPostMapScript OrElse ObjType = TBGlobals.ObjectTypes.RecPreWriteScript Then
                                ObjID = BaseObject.OBJTYPE
                                If ObjID = TBGlobals.ObjectTypes.LayoutPostReadScript Then
                                    NewName = TBGlobals.TBCompiler.MakeValidName(String.Format(DBLayoutEvent, BaseObject.OBJID, "PostRead"))
                                ElseIf ObjID = TBGlobals.ObjectTypes.LayoutPreMapScript Then
                                    NewName = TBGlobals.TBCompiler.MakeValidName(String.Format(DBLayoutEvent, BaseObject.OBJID, "PreMap"))
                                ElseIf ObjID = TBGlobals.ObjectTypes.LayoutPostMapScript Then
                                    NewName = TBGlobals.TBCompiler.MakeValidName(String.Format(DBLayoutEvent, BaseObject.OBJID, "PostMap"))
                                ElseIf ObjID = TBGlobals.ObjectTypes.LayoutPreWriteScript Then
                                    NewName = TBGlobals.TBCompiler.MakeValidName(String.Format(DBLayoutEvent, BaseObject.OBJID, "PreWrite"))
                                ElseIf ObjID = TBGlobals.ObjectTypes.RecPostReadScript Then
                                    NewName = TBGlobals.TBCompiler.MakeValidName(String.Format(DBRecordEvent, BaseObject.OBJID, "PostRead"))
                                ElseIf ObjID = TBGlobals.ObjectTypes.RecPreMapScript Then
                                    NewName = TBGlobals.TBCompiler.MakeValidName(String.Format(DBRecordEvent, BaseObject.OBJID, "PreMap"))
                                ElseIf ObjID = TBGlobals.ObjectTypes.RecPostMapScript Then
                                    NewName = TBGlobals.TBCompiler.MakeValidName(String.Format(DBRecordEvent, BaseObject.OBJID, "PostMap"))
                                ElseIf ObjID = TBGlobals.ObjectTypes.RecPreWriteScript Then
                                    NewName = TBGlobals.TBCompiler.MakeValidName(String.Format(DBRecordEvent, BaseObject.OBJID, "PreWrite"))
                                End If
                                ' The old generated name in the saved source is replaced with the
                                ' new one; empty source is stored as Nothing.
                                If SourceCode Is Nothing OrElse SourceCode = String.Empty Then
                                    BaseObject.SOURCE = Nothing
                                Else
                                    BaseObject.SOURCE = SourceCode.Replace(baseName, NewName)
                                End If
                            ElseIf ObjType = TBGlobals.ObjectTypes.ExecCodeBlock Then
                                NewName = TBGlobals.TBCompiler.MakeValidName(String.Format(DBExecCodeBlockEvent, BaseObject.OBJID))
                                If SourceCode Is Nothing OrElse SourceCode = String.Empty Then
                                    BaseObject.SOURCE = Nothing
                                Else
                                    BaseObject.SOURCE = SourceCode.Replace(baseName, NewName)
                                End If
                            ElseIf ObjType = TBGlobals.ObjectTypes.DevTypeIOASM OrElse ObjType = TBGlobals.ObjectTypes.RuntimeASMASP OrElse ObjType = TBGlobals.ObjectTypes.RuntimeASMWin Then
                                BaseObject.ASM = Nothing
                            End If
                        End If
                        If Not ParentCol Is Nothing Then
                            BaseObject = Copy
                            ' PARENTID is re-sited, and the layout bytes saved earlier are passed
                            ' back.
                            BaseObject.PARENTID = CDec(String.Format(REIDFORMAT, Fix(Copy(ParentCol)), NewID))
                            BaseObject.DATALAYOUTDSBYTES(ByteData)
                        End If
                        If Not ObjectIDCol Is Nothing OrElse Not ValuesCol Is Nothing Then
                            Flags = CInt(Copy(TBDBMisc.TBDBFlags))
                            ' A value number is re-sited only when its flags mark it as an object
                            ' reference. Flags 256 (vtField) And vtNumObjects is non-zero, so that
                            ' ID is rewritten; flags 8 (vtDecimal) give zero, so that number is
                            ' left alone.
                            If Not ObjectIDCol Is Nothing AndAlso (Flags And ValueTypes.vtNumObjects) <> 0 AndAlso Not Copy.IsNull(ObjectIDCol) Then
                                Copy(ObjectIDCol) = CDec(String.Format(REIDFORMAT, Fix(Copy(ObjectIDCol)), NewID))
                            End If
                            If Not ValuesCol Is Nothing AndAlso (Flags And ValueTypes.vtTextTypes) = ValueTypes.vtProtected AndAlso Not Copy.IsNull(ValuesCol) Then
                                ' Re-encrypts the value decrypted earlier, now keyed on the new
                                ' SITEID and ID already written to this row.
                                Copy(ValuesCol) = Encrypt(CInt(Copy(IDCol)), CDec(Copy(IDISEQCol)), DecryptedValue)
                            End If
                        End If
                        ' VALUESETID, PROPID and TBLID are re-sited the same way whenever they are
                        ' present and not null.
                        If Not tIDCol Is Nothing AndAlso Not Copy.IsNull(tIDCol) Then
                            Copy(tIDCol) = CDec(String.Format(REIDFORMAT, Fix(Copy(tIDCol)), NewID))
                        End If
                        If Not PropertiesCol Is Nothing AndAlso Not Copy.IsNull(PropertiesCol) Then
                            Copy(PropertiesCol) = CDec(String.Format(REIDFORMAT, Fix(Copy(PropertiesCol)), NewID))
                        End If
                        If Not TableIDCol Is Nothing AndAlso Not Copy.IsNull(TableIDCol) Then
                            Copy(TableIDCol) = CDec(String.Format(REIDFORMAT, Fix(Copy(TableIDCol)), NewID))
                        End If

                    Next
                    If Not IDISEQCol Is Nothing Then
                        IDISEQCol.ReadOnly = True
                    End If
                End If
            Next
            Data.EnforceConstraints = TempUC
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
#End Region

#Region " Library extender implementations "
    ''' <summary>
    ''' Looks up the row paired with copyID. It checks the site-independent map first, then, if
    ''' siteID differs from the site in copyID's fraction, that site's map. Nothing means the ID was
    ''' never registered or tracking has since been cleared.
    ''' </summary>
    Friend Function GetAddLikeObject(siteID As Integer, copyID As Decimal) As Object
        Dim compareTo As Object = Nothing
        If m_addLikeCrossRef IsNot Nothing AndAlso m_addLikeCrossRef.ContainsKey(copyID) Then
            compareTo = m_addLikeCrossRef(copyID)
        Else
            ' Parse fills IDItems in place, so its return value is not needed; SiteID gives the
            ' six fractional digits.
            Dim IDItems As IDStruct : IDItems.Parse(copyID)
            Dim fromSiteID As Integer = IDItems.SiteID
            If siteID <> fromSiteID AndAlso m_sitesAddLikeCrossRef IsNot Nothing AndAlso m_sitesAddLikeCrossRef.ContainsKey(siteID) AndAlso m_sitesAddLikeCrossRef(siteID).ContainsKey(copyID) Then
                compareTo = m_sitesAddLikeCrossRef(siteID)(copyID)
            End If
        End If
        Return compareTo
    End Function
    ''' <summary>
    ''' Records obj as the row paired with copyID. The site-independent map always takes it, as an
    ''' add or an overwrite. The site map of siteID takes it only when siteID differs from copyID's
    ''' fractional site, for example a copyID ending .000012 registered for site 34. On an
    ''' overwrite, the site map is updated only if it already has the key.
    ''' </summary>
    Friend Sub SetAddLikeObject(siteID As Integer, copyID As Decimal, obj As Object)
        If m_addLikeCrossRef Is Nothing Then m_addLikeCrossRef = New Dictionary(Of Decimal, Object)
        If m_sitesAddLikeCrossRef Is Nothing Then m_sitesAddLikeCrossRef = New Dictionary(Of Integer, Dictionary(Of Decimal, Object))
        Dim IDItems As IDStruct : IDItems.Parse(copyID)
        Dim fromSiteID As Integer = IDItems.SiteID
        If Not m_addLikeCrossRef.ContainsKey(copyID) Then
            m_addLikeCrossRef.Add(copyID, obj)
            If siteID <> fromSiteID Then
                If m_sitesAddLikeCrossRef.ContainsKey(siteID) Then
                    Dim siteDict As Dictionary(Of Decimal, Object) = m_sitesAddLikeCrossRef(siteID)
                    If Not siteDict.ContainsKey(copyID) Then
                        siteDict.Add(copyID, obj)
                    Else
                        siteDict(copyID) = obj
                    End If
                Else
                    Dim siteDict As New Dictionary(Of Decimal, Object)
                    siteDict.Add(copyID, obj)
                    m_sitesAddLikeCrossRef.Add(siteID, siteDict)
                End If
            End If
        Else
            m_addLikeCrossRef(copyID) = obj
            If siteID <> fromSiteID Then
                If m_sitesAddLikeCrossRef.ContainsKey(siteID) AndAlso m_sitesAddLikeCrossRef(siteID).ContainsKey(copyID) Then
                    m_sitesAddLikeCrossRef(siteID)(copyID) = obj
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Removes copyID, and also the first other key mapped to the same object reference, from both
    ''' the general map and the map of siteID.
    ''' </summary>
    Friend Sub RemoveAddLikeObject(siteID As Integer, copyID As Decimal, copyObj As Object)
        If m_addLikeCrossRef IsNot Nothing Then
            If m_addLikeCrossRef.ContainsKey(copyID) Then
                m_addLikeCrossRef.Remove(copyID)
            End If
            If m_addLikeCrossRef.ContainsValue(copyObj) Then
                ' Exit For right after Remove ends the walk over Keys, which cannot continue once
                ' the dictionary has changed.
                For Each Key As Decimal In m_addLikeCrossRef.Keys
                    If m_addLikeCrossRef(Key) Is copyObj Then
                        m_addLikeCrossRef.Remove(Key)
                        Exit For
                    End If
                Next
            End If
        End If
        If m_sitesAddLikeCrossRef IsNot Nothing Then
            If m_sitesAddLikeCrossRef.ContainsKey(siteID) Then
                If m_sitesAddLikeCrossRef(siteID).ContainsKey(copyID) Then
                    m_sitesAddLikeCrossRef(siteID).Remove(copyID)
                End If
                If m_sitesAddLikeCrossRef(siteID).ContainsValue(copyObj) Then
                    For Each Key As Decimal In m_sitesAddLikeCrossRef(siteID).Keys
                        If m_sitesAddLikeCrossRef(siteID)(Key) Is copyObj Then
                            m_sitesAddLikeCrossRef(siteID).Remove(Key)
                            Exit For
                        End If
                    Next Key
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Both routines empty only the site-independent map; site maps keep their entries until
    ''' ClearTrackingAddLikeIDs.
    ''' </summary>
    Friend Sub StartTrackingAddLikeIDs()
        If m_addLikeCrossRef IsNot Nothing Then m_addLikeCrossRef.Clear()
    End Sub
    Friend Sub StopTrackingAddLikeIDs()
        If m_addLikeCrossRef IsNot Nothing Then m_addLikeCrossRef.Clear()
    End Sub
    ''' <summary>
    ''' Drops siteID's map completely and empties the general map.
    ''' </summary>
    Friend Sub ClearTrackingAddLikeIDs(siteID As Integer)
        If m_sitesAddLikeCrossRef IsNot Nothing AndAlso m_sitesAddLikeCrossRef.ContainsKey(siteID) Then
            m_sitesAddLikeCrossRef(siteID).Clear()
            m_sitesAddLikeCrossRef.Remove(siteID)
        End If
        If m_addLikeCrossRef IsNot Nothing Then m_addLikeCrossRef.Clear()
    End Sub
    ''' <summary>
    ''' Registers a whole data layout pair by walking both trees in step: the layout, each record
    ''' list (recursively), category sets with their field-set categories, and property rows.
    ''' Copy-side arrays are indexed with the other side's positions, so both layouts must have the
    ''' same shape and order.
    ''' </summary>
    Friend Sub SetDataLayoutLike(DL As Layout.DATALAYOUTRow, copyDL As Layout.DATALAYOUTRow)
        SetAddLikeObject(DL.SITEID, copyDL.ID, DL)
        Dim RecLists As Layout.RECORDLISTRow() = DL.RecordSet.RecordList(True)
        Dim copyRecLists As Layout.RECORDLISTRow() = copyDL.RecordSet.RecordList(True)
        For i As Integer = 0 To RecLists.Count - 1
            SetRecordListLike(RecLists(i), copyRecLists(i))
        Next
        If DL.InputCategorySet IsNot Nothing Then
            SetAddLikeObject(DL.SITEID, copyDL.InputCategorySet.ID, DL.InputCategorySet)
            Dim cats As Layout.CATEGORYLISTRow() = DL.InputCategorySet.Categories(True)
            Dim copyCats As Layout.CATEGORYLISTRow() = copyDL.InputCategorySet.Categories(True)
            For i As Integer = 0 To cats.Count - 1
                ' Categories without a field set are not registered, though their positions still
                ' count for pairing.
                If cats(i).HasFieldSet Then
                    SetAddLikeObject(DL.SITEID, copyCats(i).ID, cats(i))
                    SetLayoutPropertiesLike(cats(i).Properties, copyCats(i).Properties)
                End If
            Next
        End If
        If DL.OutputCategorySet IsNot Nothing Then
            SetAddLikeObject(DL.SITEID, copyDL.OutputCategorySet.ID, DL.OutputCategorySet)
            Dim cats As Layout.CATEGORYLISTRow() = DL.OutputCategorySet.Categories(True)
            Dim copyCats As Layout.CATEGORYLISTRow() = copyDL.OutputCategorySet.Categories(True)
            For i As Integer = 0 To cats.Count - 1
                If cats(i).HasFieldSet Then
                    SetAddLikeObject(DL.SITEID, copyCats(i).ID, cats(i))
                    SetLayoutPropertiesLike(cats(i).Properties, copyCats(i).Properties)
                End If
            Next
        End If
        SetLayoutPropertiesLike(DL.Properties, copyDL.Properties)
    End Sub
    ''' <summary>
    ''' Registers a record list pair and its record, then pairs child record lists by index and
    ''' recurses into them.
    ''' </summary>
    Friend Sub SetRecordListLike(RecList As Layout.RECORDLISTRow, CopyRecList As Layout.RECORDLISTRow)
        SetAddLikeObject(RecList.SITEID, CopyRecList.ID, RecList)
        SetRecordLike(RecList.Record, CopyRecList.Record)
        If RecList.HasChildren Then
            Dim tmpCList As Layout.RECORDLISTRow() = RecList.SubSet.RecordList(True)
            Dim tmpTList As Layout.RECORDLISTRow() = CopyRecList.SubSet.RecordList(True)
            For i As Integer = 0 To tmpCList.Count - 1
                SetRecordListLike(tmpCList(i), tmpTList(i))
            Next
        End If
    End Sub
    ''' <summary>
    ''' Fields are paired in layout order up to the shorter list, so extra fields on either side are
    ''' not registered.
    ''' </summary>
    Friend Sub SetRecordLike(Rec As Layout.RECORDRow, CopyRec As Layout.RECORDRow)
        SetAddLikeObject(Rec.SITEID, CopyRec.ID, Rec)
        Dim fields As Layout.FIELDRow() = Rec.Fields(Layout.FIELDRow.FIELDSorts.ByLayout)
        Dim copyFields As Layout.FIELDRow() = CopyRec.Fields(Layout.FIELDRow.FIELDSorts.ByLayout)
        For i As Integer = 0 To IIf(fields.Count > copyFields.Count, copyFields.Count, fields.Count) - 1
            SetAddLikeObject(fields(i).SITEID, copyFields(i).ID, fields(i))
            SetLayoutPropertiesLike(fields(i).Properties, copyFields(i).Properties)
        Next
        SetLayoutPropertiesLike(Rec.Properties, CopyRec.Properties)
    End Sub
    ''' <summary>
    ''' Registers the value set and the properties row. Each copy value is then paired with the
    ''' first value that has the same VALUEINDEX and VALUEORDER; a copy value with no such partner
    ''' stays unregistered. The other side's values are fetched again for each copy value.
    ''' </summary>
    Friend Sub SetLayoutPropertiesLike(Prop As Layout.PROPERTIESRow, CopyProp As Layout.PROPERTIESRow)
        If Prop IsNot Nothing AndAlso CopyProp IsNot Nothing Then
            SetAddLikeObject(Prop.SITEID, CopyProp.VALUESETRow.ID, Prop.VALUESETRow)
            SetAddLikeObject(Prop.SITEID, CopyProp.ID, Prop)
            Dim copyVals() As Layout.VALUERow = CopyProp.Values(True)
            For Each copyVal As Layout.VALUERow In copyVals
                Dim vals() As Layout.VALUERow = Prop.Values(True)
                For Each val As Layout.VALUERow In vals
                    If val.VALUEINDEX = copyVal.VALUEINDEX AndAlso val.VALUEORDER = copyVal.VALUEORDER Then
                        SetAddLikeObject(Prop.SITEID, copyVal.ID, val)
                        Exit For
                    End If
                Next val
            Next
        End If
    End Sub
    ''' <summary>
    ''' Registers a user table pair and its properties. Fields are paired by position, and only when
    ''' the names at that position agree, so a reordered or renamed field is not paired.
    ''' </summary>
    Friend Sub SetUserTableLike(tbl As UserTables.TABLELAYOUTRow, copyTbl As UserTables.TABLELAYOUTRow)
        SetAddLikeObject(tbl.SITEID, copyTbl.ID, tbl)
        SetUserTablePropertiesLike(tbl.Properties, copyTbl.Properties)
        Dim fields As UserTables.TABLEFIELDRow() = tbl.Fields(True)
        Dim copyFields As UserTables.TABLEFIELDRow() = copyTbl.Fields(True)
        For i As Integer = 0 To copyFields.Length - 1
            If i <= fields.Count - 1 AndAlso fields(i).NAME = copyFields(i).NAME Then
                SetUserTableFieldLike(fields(i), copyFields(i))
            End If
        Next
    End Sub
    Friend Sub SetUserTableFieldLike(fld As UserTables.TABLEFIELDRow, copyFld As UserTables.TABLEFIELDRow)
        SetAddLikeObject(fld.SITEID, copyFld.ID, fld)
        SetUserTablePropertiesLike(fld.Properties, copyFld.Properties)
    End Sub
    ''' <summary>
    ''' User-table version of SetLayoutPropertiesLike, with the same VALUEINDEX and VALUEORDER
    ''' pairing.
    ''' </summary>
    Friend Sub SetUserTablePropertiesLike(Prop As UserTables.TABLEPROPERTIESRow, CopyProp As UserTables.TABLEPROPERTIESRow)
        If Prop IsNot Nothing AndAlso CopyProp IsNot Nothing Then
            SetAddLikeObject(Prop.SITEID, CopyProp.TABLEVALUESETRow.ID, Prop.TABLEVALUESETRow)
            SetAddLikeObject(Prop.SITEID, CopyProp.ID, Prop)
            Dim copyVals() As UserTables.TABLEVALUERow = CopyProp.Values(True)
            For Each copyVal As UserTables.TABLEVALUERow In copyVals
                Dim vals() As UserTables.TABLEVALUERow = Prop.Values(True)
                For Each val As UserTables.TABLEVALUERow In vals
                    If val.VALUEINDEX = copyVal.VALUEINDEX AndAlso val.VALUEORDER = copyVal.VALUEORDER Then
                        SetAddLikeObject(Prop.SITEID, copyVal.ID, val)
                        Exit For
                    End If
                Next val
            Next
        End If
    End Sub
    Friend Sub SetCodeLibraryLike(cdLib As CodeLib.CODELIBRARYRow, copyCdLib As CodeLib.CODELIBRARYRow)
        SetAddLikeObject(cdLib.SITEID, copyCdLib.ID, cdLib)
    End Sub
#End Region

#Region " Config Item rows "
    ''' <summary>
    ''' Builds a text key for a configuration row: "site,tableNumber", followed by columns chosen by
    ''' RowType, the row's type name, matched against the table-name constants. Detached and deleted
    ''' rows give an empty string. For site 12 and a FIELD row the key starts "12,17". GetConfigItem
    ''' splits the key on commas.
    ''' </summary>
    Public Function GetConfigItemKey(TBDataRow As System.Data.DataRow) As String
        Dim Key As New StringBuilder
        Dim AddKey As String = String.Empty
        Dim RowType As String = TBDataRow.GetType.ToString
        If TBDataRow.RowState = DataRowState.Detached OrElse TBDataRow.RowState = DataRowState.Deleted Then
            Return String.Empty
        Else
            Dim SiteID As Integer = CInt(TBDataRow(DBSiteIDColumn))
            Dim TblID As Integer = CInt(TableID(TBDataRow))
            Key.Append(String.Format("{0},{1}", SiteID, TblID))
            Select Case RowType
                Case DBTBSiteTable
                    Key.Append("," & TBDataRow.Item(DBSiteIDColumn).ToString)
                Case DBAppSettingsTable
                    Key.Append(String.Format(",{0},{1}", TBDataRow.Item(DBTableIDColumn), TBDataRow.Item(DBObjectColumn)))
                Case DBFieldTable
                    Key.Append(String.Format(",{0},{1}", TBDataRow.Item(DBParentColumn), TBDataRow.Item(DBNameColumn)))
                Case DBPropertiesTable
                    Key.Append(String.Format(",{0},{1}", TBDataRow.Item(DBParentColumn), TBDataRow.Item(DBTableIDColumn)))
                Case DBFieldListTable
                    Key.Append(String.Format(",{0},{1},{2}", TBDataRow.Item(DBParentColumn), TBDataRow.Item(DBIDColumn), TBDataRow.Item(DBNameColumn)))
                Case DBRecordSetTable
                    Key.Append(TBDataRow.Item(DBParentColumn).ToString)
                Case DBValueTable
                    Key.Append(String.Format(",{0},{1},{2}", TBDataRow.Item(DBParentColumn), TBDataRow.Item(DBObjectColumn), TBDataRow.Item(DBNameColumn)))
                Case DBCodeLibraryTable, DBDataLayoutTable, DBTableLayoutTable
                    Key.Append(String.Format(",{0},{1}", TBDataRow.Item(DBTypeIDColumn), TBDataRow.Item(DBNameColumn)))
                ' The fallback appends the row's ID with no separator. If reading the ID fails,
                ' the key stays as built so far.
                Case Else
                    Try
                        Key.Append(TBDataRow.Item(ROW_IDENTIFIER_NAME).ToString)
                    Catch ignored As Exception
                    End Try
            End Select
            Return Key.ToString
        End If
    End Function
    ''' <summary>
    ''' Finds the row that a key from GetConfigItemKey describes. Field 0 is the site and field 1
    ''' the table number passed to GetTable; the count of remaining fields, together with the
    ''' table's type name, chooses a filter. Any failure while parsing the key or finding the table
    ''' gives Nothing.
    ''' </summary>
    Public Function GetConfigItem(TBSite As SiteInfo, ConfigKey As String) As System.Data.DataRow
        Dim CfgItem As System.Data.DataRow = Nothing
        Dim Rows As System.Data.DataRow()
        Dim RowType As String = Nothing
        Dim Table As System.Data.DataTable = Nothing
        Dim Filter As String = Nothing
        Try
            Dim Keys As String() = ConfigKey.Split(","c)
            Dim Site As Integer = CInt(Keys(0))
            Table = GetTable(TBSite, CType(Keys(1), TableIDs))
            RowType = Table.GetType.ToString
            Select Case Keys.Length
                Case 3
                    Select Case RowType
                        Case DBTBSiteTable
                            Filter = String.Format(DBIDColumn & "={0}", CType(Keys(2), Integer))
                        Case DBAppSettingsTable
                            Filter = String.Format(DBIDColumn & "={0}", CType(Keys(2), Decimal))
                        Case Else
                            Filter = String.Format(DBNameColumn & "='{0}'", CType(Keys(2), Decimal))
                    End Select
                Case 4
                    Select Case RowType
                        Case DBAppSettingsTable
                            Filter = String.Format(DBTableIDColumn & "={0} And " & DBObjectColumn & "={1}", CType(Keys(2), Decimal), CType(Keys(3), Decimal))
                        Case DBDataLayoutTable
                            Filter = String.Format(DBTBColumn & "={0} And " & DBNameColumn & "='{1}'", CType(Keys(2), Decimal), CType(Keys(3), Decimal))
                        Case DBRecordSetTable
                            Filter = String.Format(DBParentColumn & "={0} And " & DBObjectColumn & "={1}", CType(Keys(2), Decimal), CType(Keys(3), Integer))
                        Case DBTableLayoutTable, DBReportSetTable, DBRunDefsTable
                            Filter = String.Format(DBIDColumn & "={0} And " & DBNameColumn & "='{1}'", CType(Keys(2), Integer), CType(Keys(3), Decimal))
                    End Select
                Case 5
                    Select Case RowType
                        Case DBRecordListTable
                            Filter = String.Format(DBParentColumn & "={0} And " & DBObjectColumn & "={1} And " & DBIDColumn & "={2}", CType(Keys(2), Decimal), CType(Keys(3), Integer), CType(Keys(4), Decimal))
                        Case DBPropertiesTable
                            ' Doubling single quotes keeps a name that contains one valid inside
                            ' the quoted filter literal.
                            Filter = String.Format(DBParentColumn & "={0} And " & DBTableIDColumn & "={1} And " & DBNameColumn & "='{2}'", CType(Keys(2), Decimal), CType(Keys(3), Integer), Keys(4).Replace("'", "''"))
                    End Select
            End Select
        Catch ignored As Exception
            Return Nothing
        End Try
        ' The first matching row is returned; no match gives Nothing.
        Rows = Table.Select(Filter)
        If Rows.Length > 0 Then
            CfgItem = Rows(0)
        Else
            CfgItem = Nothing  ' not needed, but for clarity and consistency
        End If
        Return CfgItem
    End Function
#End Region

#Region " Service packets "
    ''' <summary>
    ''' Shortcut that chooses BinaryFormatter output.
    ''' </summary>
    Public Function BuildTBUpdSvcPacket(SiteID As Integer, MethodID As TBUpdSvcMethodIds, ParamArray Args() As Object) As Byte()
        Return BuildTBUpdSvcPacket(SiteID, MethodID, True, Args)
    End Function
    ''' <summary>
    ''' Packet layout: current ticks, site ID, method number, then Args. These go as one object
    ''' array, serialized by BinaryFormatter or as UTF-8 JSON. The ticks make each packet differ
    ''' even for identical arguments. RetrieveTBUpdSvcPacket must be called with the same method and
    ''' the same format choice.
    ''' </summary>
    Public Function BuildTBUpdSvcPacket(SiteID As Integer, MethodID As TBUpdSvcMethodIds, UseBinaryFormatter As Boolean, ParamArray Args() As Object) As Byte()
        Dim Items As New List(Of Object)
        Items.Add(Now.Ticks)
        Items.Add(SiteID)
        Items.Add(CInt(MethodID))
        Items.AddRange(Args)
        Dim Data As Byte()
        If UseBinaryFormatter Then
            Data = Serialize(Items.ToArray())
        Else
            Data = Encoding.UTF8.GetBytes(JsonConvert.SerializeObject(Items.ToArray()))
        End If
        ' A fixed number for this service stands in for the site in the key, and the method number
        ' supplies the salt, so each method's packets use their own key inputs.
        Return Encrypt(36912, CInt(MethodID), Data)
    End Function
    ''' <summary>
    ''' Reverses a BinaryFormatter packet, returning the object array with ticks, site and method
    ''' first.
    ''' </summary>
    Public Function RetrieveTBUpdSvcPacket(MethodID As TBUpdSvcMethodIds, Packet As Byte()) As Object
        Return Deserialize(Decrypt(36912, CInt(MethodID), Packet))
    End Function
    ''' <summary>
    ''' With UseBinaryFormatter False, the decrypted bytes are read as UTF-8 JSON and returned as an
    ''' untyped parsed JSON value.
    ''' </summary>
    Public Function RetrieveTBUpdSvcPacket(MethodID As TBUpdSvcMethodIds, Packet As Byte(), UseBinaryFormatter As Boolean) As Object
        If UseBinaryFormatter Then
            Return RetrieveTBUpdSvcPacket(MethodID, Packet)
        Else
            Dim Data As Byte() = Decrypt(36912, CInt(MethodID), Packet)
            Return JsonConvert.DeserializeObject(Encoding.UTF8.GetString(Data))
        End If
    End Function
    ''' <summary>
    ''' JSON-only variant that deserializes straight into T.
    ''' </summary>
    Public Function RetrieveTBUpdSvcPacket(Of T)(MethodID As TBUpdSvcMethodIds, Packet As Byte()) As T
        Dim Data As Byte() = Decrypt(36912, CInt(MethodID), Packet)
        Return JsonConvert.DeserializeObject(Of T)(Encoding.UTF8.GetString(Data))
    End Function

    ''' <summary>
    ''' File-service packets hold ticks, method number and Args, with no site entry, and are
    ''' encrypted with this service's own fixed number.
    ''' </summary>
    Public Function BuildTBFileSvcPacket(MethodID As TBFileSvcMethodIds, ParamArray Args() As Object) As Byte()
        Dim Items As New List(Of Object)
        Items.Add(Now.Ticks)
        Items.Add(CInt(MethodID))
        Items.AddRange(Args)
        Return Encrypt(36913, CInt(MethodID), Serialize(Items.ToArray()))
    End Function
    Public Function RetrieveTBFileSvcPacket(MethodID As TBFileSvcMethodIds, Packet As Byte()) As Object
        Return Deserialize(Decrypt(36913, CInt(MethodID), Packet))
    End Function

    ''' <summary>
    ''' Main-service packets use the same layout as file-service packets.
    ''' </summary>
    Public Function BuildTBSvcPacket(MethodID As TBSvcMethodIds, ParamArray Args() As Object) As Byte()
        Dim Items As New List(Of Object)
        Items.Add(Now.Ticks)
        Items.Add(CInt(MethodID))
        Items.AddRange(Args)
        Return Encrypt(36914, CInt(MethodID), Serialize(Items.ToArray()))
    End Function
    Public Function RetrieveTBSvcPacket(MethodID As TBSvcMethodIds, Packet As Byte()) As Object
        ' Packets of 1,000,000 bytes or more, measured before decryption, go through the temp-file
        ' deserializer.
        If Packet IsNot Nothing AndAlso Packet.Length >= 1000000 Then
            Return DeserializeLarge(Decrypt(36914, CInt(MethodID), Packet))
        Else
            Return Deserialize(Decrypt(36914, CInt(MethodID), Packet))
        End If
    End Function
    ''' <summary>
    ''' Same as BuildTBSvcPacket, but serialized through a temporary file for large payloads.
    ''' </summary>
    Public Function BuildTBSvcPacketLarge(MethodID As TBSvcMethodIds, ParamArray Args() As Object) As Byte()
        Dim Items As New List(Of Object)
        Items.Add(Now.Ticks)
        Items.Add(CInt(MethodID))
        Items.AddRange(Args)
        Return Encrypt(36914, CInt(MethodID), SerializeLarge(Items.ToArray()))
    End Function

    ''' <summary>
    ''' Document-service packets use the same layout with their own fixed key number.
    ''' </summary>
    Public Function BuildTBDocSvcPacket(MethodID As TBDocSvcMethodIds, ParamArray Args() As Object) As Byte()
        Dim Items As New List(Of Object)
        Items.Add(Now.Ticks)
        Items.Add(CInt(MethodID))
        Items.AddRange(Args)
        Return Encrypt(36915, CInt(MethodID), Serialize(Items.ToArray()))
    End Function
    Public Function RetrieveTBDocSvcPacket(MethodID As TBDocSvcMethodIds, Packet As Byte()) As Object
        Return Deserialize(Decrypt(36915, CInt(MethodID), Packet))
    End Function

    ''' <summary>
    ''' Client-data packets. Args may be Nothing here, which gives a packet holding only ticks and
    ''' method number.
    ''' </summary>
    Public Function BuildTBClientDataSvcPacket(MethodID As TBClientDataSvcMethodIds, ParamArray Args() As Object) As Byte()
        Dim Items As New List(Of Object)
        Items.Add(Now.Ticks)
        Items.Add(CInt(MethodID))
        If Args IsNot Nothing Then
            Items.AddRange(Args)
        End If
        Return Encrypt(36916, CInt(MethodID), Serialize(Items.ToArray()))
    End Function
    Public Function RetrieveTBClientDataSvcPacket(MethodID As TBClientDataSvcMethodIds, Packet As Byte()) As Object
        Return Deserialize(Decrypt(36916, CInt(MethodID), Packet))
    End Function

    ''' <summary>
    ''' Puts the site ID after the ticks, like the update-service packets, but always uses
    ''' BinaryFormatter.
    ''' </summary>
    Public Function BuildVeldeRenSvcPacket(SiteID As Integer, MethodID As VeldeRenSvcMethodIds, ParamArray Args() As Object) As Byte()
        Dim Items As New List(Of Object)
        Items.Add(Now.Ticks)
        Items.Add(SiteID)
        Items.Add(CInt(MethodID))
        Items.AddRange(Args)
        Return Encrypt(36917, CInt(MethodID), Serialize(Items.ToArray()))
    End Function
    Public Function RetrieveVeldeRenSvcPacket(MethodID As VeldeRenSvcMethodIds, Packet As Byte()) As Object
        Return Deserialize(Decrypt(36917, CInt(MethodID), Packet))
    End Function
#End Region
End Module
