''' <summary>
''' Defines the exception types that locate a failure in a runtime script or a table layout, and the
''' abstract base classes that generated user code derives from. Each exception reads the site and
''' object identifiers from a row it holds. When that row is deleted or detached, it falls back to
''' the row's Original version, so the error can still name its object. The script base classes pair
''' a NAMEFORMAT and a CLASSFORMAT template, which String.Format fills to produce the source of a
''' subclass. Each subclass gets the owning CRuntimeScript through its constructor and reaches it
''' again through MyScript. CRuntimeScript holds the site, the current run record and the start
''' times that this generated code reads.
''' </summary>
Public Class TBCompilerScriptException
    Inherits TBCompilerException

    ''' <summary>
    ''' Rows from the script, item and operation chain. Each constructor fills them only down to its
    ''' own level and leaves the deeper ones Nothing.
    ''' </summary>
    Private m_Script As RTScripts.RUNTIMESCRIPTRow
    Private m_ScriptItem As RTScripts.RUNTIMESCRIPTITEMRow
    Private m_ScriptOp As RTScripts.RUNTIMESCRIPTOPRow
    ''' <summary>
    ''' Held as Object and used by late binding in ItemID and IsDeleted, so it must expose RowState,
    ''' HasVersion, ID and a default indexer. In practice it is a DATALAYOUTRow or a TABLELAYOUTRow.
    ''' </summary>
    Private m_ErrorItem As Object
    Private m_Level As ScriptLevels
    Private m_ErrorNumber As String
    Private m_ErrorText As String
    Private m_Line As Integer
    ''' <summary>
    ''' How deep in the chain the error sits. ItemID, IsDeleted and Location all branch on it, so it
    ''' fixes which rows may be dereferenced.
    ''' </summary>
    Public Enum ScriptLevels
        slScript
        slItem
        slOperation
        slDataLayout
        slTableLayout
    End Enum

    ''' <summary>
    ''' Script level, and the only script-level form that carries a line number. Location shows the
    ''' line when it is non-zero.
    ''' </summary>
    Public Sub New(ByVal Script As RTScripts.RUNTIMESCRIPTRow, ByVal ErrorNumber As String, ByVal ErrorText As String, ByVal Line As Integer)
        m_Level = ScriptLevels.slScript
        m_Script = Script
        m_ScriptItem = Nothing
        m_ScriptOp = Nothing
        m_ErrorItem = Nothing
        m_ErrorNumber = ErrorNumber
        m_ErrorText = ErrorText
        m_Line = Line
    End Sub

    ''' <summary>
    ''' Item level, with no line. Location then gives the script name and the item SEQ.
    ''' </summary>
    Public Sub New(ByVal Script As RTScripts.RUNTIMESCRIPTRow, ByVal ScriptItem As RTScripts.RUNTIMESCRIPTITEMRow, ByVal ErrorNumber As String, ByVal ErrorText As String)
        m_Level = ScriptLevels.slItem
        m_Script = Script
        m_ScriptItem = ScriptItem
        m_ScriptOp = Nothing
        m_ErrorItem = Nothing
        m_ErrorNumber = ErrorNumber
        m_ErrorText = ErrorText
        m_Line = 0
    End Sub

    ''' <summary>
    ''' Operation level without a line. m_Line = 0 makes Location pick the format that has no line.
    ''' </summary>
    Public Sub New(ByVal Script As RTScripts.RUNTIMESCRIPTRow, ByVal ScriptItem As RTScripts.RUNTIMESCRIPTITEMRow, ByVal ScriptOp As RTScripts.RUNTIMESCRIPTOPRow, ByVal ErrorNumber As String, ByVal ErrorText As String)
        m_Level = ScriptLevels.slOperation
        m_Script = Script
        m_ScriptItem = ScriptItem
        m_ScriptOp = ScriptOp
        m_ErrorItem = Nothing
        m_ErrorNumber = ErrorNumber
        m_ErrorText = ErrorText
        m_Line = 0
    End Sub

    ''' <summary>
    ''' Operation level with a line. Passing 0 here gives the same output as the overload above.
    ''' </summary>
    Public Sub New(ByVal Script As RTScripts.RUNTIMESCRIPTRow, ByVal ScriptItem As RTScripts.RUNTIMESCRIPTITEMRow, ByVal ScriptOp As RTScripts.RUNTIMESCRIPTOPRow, ByVal ErrorNumber As String, ByVal ErrorText As String, ByVal Line As Integer)
        m_Level = ScriptLevels.slOperation
        m_Script = Script
        m_ScriptItem = ScriptItem
        m_ScriptOp = ScriptOp
        m_ErrorItem = Nothing
        m_ErrorNumber = ErrorNumber
        m_ErrorText = ErrorText
        m_Line = Line
    End Sub

    ''' <summary>
    ''' The level comes from the runtime type of ErrorItem. Any other object falls back to operation
    ''' level, and so does Nothing, because TypeOf Nothing Is X is False.
    ''' </summary>
    Public Sub New(ByVal Script As RTScripts.RUNTIMESCRIPTRow, ByVal ScriptItem As RTScripts.RUNTIMESCRIPTITEMRow, ByVal ScriptOp As RTScripts.RUNTIMESCRIPTOPRow, ByVal ErrorItem As Object, ByVal ErrorNumber As String, ByVal ErrorText As String)
        If TypeOf ErrorItem Is Layout.DATALAYOUTRow Then
            m_Level = ScriptLevels.slDataLayout
        ElseIf TypeOf ErrorItem Is UserTables.TABLELAYOUTRow Then
            m_Level = ScriptLevels.slTableLayout
        Else
            m_Level = ScriptLevels.slOperation
        End If

        m_Script = Script
        m_ScriptItem = ScriptItem
        m_ScriptOp = ScriptOp
        m_ErrorItem = ErrorItem
        m_ErrorNumber = ErrorNumber
        m_ErrorText = ErrorText
        m_Line = 0
    End Sub

    ''' <summary>
    ''' A deleted row throws when its current values are read, so the Original version is used when
    ''' it exists. For example, a script row loaded and then deleted still reports its old SITEID. A
    ''' script that is Nothing reports site 0.
    ''' </summary>
    Public Overrides Function SiteID() As Integer
        If m_Script Is Nothing Then
            Return 0
        Else
            If m_Script.RowState = DataRowState.Deleted OrElse m_Script.RowState = DataRowState.Detached Then
                If m_Script.HasVersion(DataRowVersion.Original) Then
                    Return CInt(m_Script(TBStrings.SiteIdField, DataRowVersion.Original))
                End If
            End If

            Return m_Script.SITEID
        End If
    End Function

    ''' <summary>
    ''' Same fallback as SiteID, but it reads the script's ID column. The object is always the
    ''' script, whatever the level.
    ''' </summary>
    Public Overrides Function ObjectID() As Decimal
        If m_Script Is Nothing Then
            Return 0
        Else
            If m_Script.RowState = DataRowState.Deleted OrElse m_Script.RowState = DataRowState.Detached Then
                If m_Script.HasVersion(DataRowVersion.Original) Then
                    Return CDec(m_Script(TBStrings.IdField, DataRowVersion.Original))
                End If
            End If

            Return m_Script.ID
        End If
    End Function

    ''' <summary>
    ''' Returns the ID of the innermost row for the level: the layout row, the operation, the item
    ''' or the script. Each branch uses the Original version when that row has been removed.
    ''' </summary>
    Public Function ItemID() As Decimal
        Select Case m_Level
            Case ScriptLevels.slDataLayout, ScriptLevels.slTableLayout
                If m_ErrorItem Is Nothing Then
                    Return 0
                ElseIf CBool(((m_ErrorItem.RowState = DataRowState.Deleted OrElse m_ErrorItem.RowState = DataRowState.Detached)) AndAlso (m_ErrorItem.HasVersion(DataRowVersion.Original))) Then
                    'The data row is removed and has an original value.
                    'use it to refer to the item.
                    Return CDec(m_ErrorItem(TBStrings.IdField, DataRowVersion.Original))
                Else
                    Return CDec(m_ErrorItem.ID)
                End If

            Case ScriptLevels.slOperation
                If m_ScriptOp Is Nothing Then
                    ' Returning Nothing from a Decimal function yields 0, the same result as the
                    ' other missing-row branches.
                    Return Nothing
                ElseIf m_ScriptOp.RowState = DataRowState.Deleted OrElse m_ScriptOp.RowState = DataRowState.Detached Then
                    If m_ScriptOp.HasVersion(DataRowVersion.Original) Then
                        Return CDec(m_ScriptOp(TBStrings.IdField, DataRowVersion.Original))
                    Else
                        Return m_ScriptOp.ID
                    End If
                Else
                    Return m_ScriptOp.ID
                End If

            Case ScriptLevels.slItem
                If m_ScriptItem Is Nothing Then
                    Return 0
                ElseIf m_ScriptItem.RowState = DataRowState.Deleted OrElse m_ScriptItem.RowState = DataRowState.Detached Then
                    If m_ScriptItem.HasVersion(DataRowVersion.Original) Then
                        Return CDec(m_ScriptItem(TBStrings.IdField, DataRowVersion.Original))
                    Else
                        Return CDec(m_ScriptItem.ID)
                    End If
                Else
                    Return CDec(m_ScriptItem.ID)
                End If

            Case Else
                If m_Script Is Nothing Then
                    Return 0
                ElseIf m_Script.RowState = DataRowState.Deleted OrElse m_Script.RowState = DataRowState.Detached Then
                    If m_Script.HasVersion(DataRowVersion.Original) Then
                        Return CDec(m_Script(TBStrings.IdField, DataRowVersion.Original))
                    Else
                        Return m_Script.ID
                    End If
                Else
                    Return m_Script.ID
                End If
        End Select
    End Function

    ''' <summary>
    ''' True when any row on the chain down to the current level is missing, deleted or detached. A
    ''' layout-level error therefore also counts as deleted when its parent script or operation is
    ''' gone. Location depends on this before it dereferences the rows.
    ''' </summary>
    Public Overrides Function IsDeleted() As Boolean
        Select Case m_Level
            Case ScriptLevels.slDataLayout, ScriptLevels.slTableLayout
                Return m_Script Is Nothing OrElse m_Script.RowState = DataRowState.Deleted OrElse m_Script.RowState = DataRowState.Detached OrElse m_ScriptItem Is Nothing OrElse m_ScriptItem.RowState = DataRowState.Deleted OrElse m_ScriptItem.RowState = DataRowState.Detached OrElse m_ScriptOp Is Nothing OrElse m_ScriptOp.RowState = DataRowState.Deleted OrElse m_ScriptOp.RowState = DataRowState.Detached OrElse m_ErrorItem Is Nothing OrElse m_ErrorItem.RowState = DataRowState.Deleted OrElse m_ErrorItem.RowState = DataRowState.Detached

            Case ScriptLevels.slOperation
                Return m_Script Is Nothing OrElse m_Script.RowState = DataRowState.Deleted OrElse m_Script.RowState = DataRowState.Detached OrElse m_ScriptItem Is Nothing OrElse m_ScriptItem.RowState = DataRowState.Deleted OrElse m_ScriptItem.RowState = DataRowState.Detached OrElse m_ScriptOp Is Nothing OrElse m_ScriptOp.RowState = DataRowState.Deleted OrElse m_ScriptOp.RowState = DataRowState.Detached

            Case ScriptLevels.slItem
                Return m_Script Is Nothing OrElse m_Script.RowState = DataRowState.Deleted OrElse m_Script.RowState = DataRowState.Detached OrElse m_ScriptItem Is Nothing OrElse m_ScriptItem.RowState = DataRowState.Deleted OrElse m_ScriptItem.RowState = DataRowState.Detached

            Case Else
                Return m_Script Is Nothing OrElse m_Script.RowState = DataRowState.Deleted OrElse m_Script.RowState = DataRowState.Detached
        End Select
    End Function

    Public ReadOnly Property Script() As RTScripts.RUNTIMESCRIPTRow
        Get
            Return m_Script
        End Get
    End Property

    Public ReadOnly Property ScriptItem() As RTScripts.RUNTIMESCRIPTITEMRow
        Get
            Return m_ScriptItem
        End Get
    End Property

    Public ReadOnly Property ScriptOp() As RTScripts.RUNTIMESCRIPTOPRow
        Get
            Return m_ScriptOp
        End Get
    End Property

    Public ReadOnly Property ErrorItem() As Object
        Get
            Return m_ErrorItem
        End Get
    End Property

    Public ReadOnly Property ErrorNumber() As String
        Get
            Return m_ErrorNumber
        End Get
    End Property

    Public ReadOnly Property ErrorText() As String
        Get
            Return m_ErrorText
        End Get
    End Property

    Public ReadOnly Property Line() As Integer
        Get
            Return m_Line
        End Get
    End Property

    Public ReadOnly Property ScriptLevel() As ScriptLevels
        Get
            Return m_Level
        End Get
    End Property

    Public Function Location() As String
        If IsDeleted() Then
            Return TBStrings.DeletedLocation
        Else
            Select Case m_Level
                ' Both layout levels share LayoutLocationFormat and differ only in the type
                ' ErrorItem is cast to. The cast matches the check made in the constructor.
                Case ScriptLevels.slDataLayout
                    Return String.Format(TBStrings.LayoutLocationFormat, m_Script.NAME, m_ScriptItem.SEQ, m_ScriptOp.Operation.ToString, DirectCast(m_ErrorItem, Layout.DATALAYOUTRow).NAME)
                Case ScriptLevels.slTableLayout
                    Return String.Format(TBStrings.LayoutLocationFormat, m_Script.NAME, m_ScriptItem.SEQ, m_ScriptOp.Operation.ToString, DirectCast(m_ErrorItem, UserTables.TABLELAYOUTRow).NAME)
                Case ScriptLevels.slOperation
                    If m_Line <> 0 Then
                        Return String.Format(TBStrings.OperationLineLocationFormat, m_Script.NAME, m_ScriptItem.SEQ, m_ScriptOp.Operation.ToString, Line)
                    Else
                        Return String.Format(TBStrings.OperationLocationFormat, m_Script.NAME, m_ScriptItem.SEQ, m_ScriptOp.Operation.ToString)
                    End If
                Case ScriptLevels.slItem
                    Return String.Format(TBStrings.ItemLocationFormat, m_Script.NAME, m_ScriptItem.SEQ)
                Case Else
                    If m_Line <> 0 Then
                        Return String.Format(TBStrings.ScriptLineLocationFormat, m_Script.NAME, m_Line)
                    Else
                        Return m_Script.NAME
                    End If
            End Select
        End If
    End Function
End Class

''' <summary>
''' An error tied to a table layout and, optionally, one of its fields. The identifiers and the
''' deleted state come only from the layout row.
''' </summary>
Public Class TBCompilerTblNameException
    Inherits TBCompilerException

    Private m_TblLayout As UserTables.TABLELAYOUTRow
    Private m_Field As UserTables.TABLEFIELDRow
    Private m_ErrorNumber As String
    Private m_ErrorText As String

    Public Sub New(ByVal TableLayout As UserTables.TABLELAYOUTRow, ByVal TableField As UserTables.TABLEFIELDRow, ByVal ErrorNumber As String, ByVal ErrorText As String)
        m_TblLayout = TableLayout
        m_Field = TableField
        m_ErrorNumber = ErrorNumber
        m_ErrorText = ErrorText
    End Sub

    ''' <summary>
    ''' Same Original-version fallback as the script exception, applied to the layout row. A layout
    ''' that is Nothing gives 0.
    ''' </summary>
    Public Overrides Function SiteID() As Integer
        If m_TblLayout Is Nothing Then
            Return 0
        Else
            If m_TblLayout.RowState = DataRowState.Deleted OrElse m_TblLayout.RowState = DataRowState.Detached Then
                If m_TblLayout.HasVersion(DataRowVersion.Original) Then
                    Return CInt(m_TblLayout(TBStrings.SiteIdField, DataRowVersion.Original))
                End If
            End If

            Return m_TblLayout.SITEID
        End If
    End Function

    ''' <summary>
    ''' Reports the layout's ID. The field row never affects the object identity.
    ''' </summary>
    Public Overrides Function ObjectID() As Decimal
        If m_TblLayout Is Nothing Then
            Return 0
        Else
            If m_TblLayout.RowState = DataRowState.Deleted OrElse m_TblLayout.RowState = DataRowState.Detached Then
                If m_TblLayout.HasVersion(DataRowVersion.Original) Then
                    Return CDec(m_TblLayout(TBStrings.IdField, DataRowVersion.Original))
                End If
            End If

            Return m_TblLayout.ID
        End If
    End Function

    ''' <summary>
    ''' Only the layout is checked. A deleted field alone does not make the error count as deleted.
    ''' </summary>
    Public Overrides Function IsDeleted() As Boolean
        Return m_TblLayout Is Nothing OrElse m_TblLayout.RowState = DataRowState.Deleted OrElse m_TblLayout.RowState = DataRowState.Detached
    End Function

    Public ReadOnly Property TableLayout() As UserTables.TABLELAYOUTRow
        Get
            Return m_TblLayout
        End Get
    End Property

    Public ReadOnly Property Field() As UserTables.TABLEFIELDRow
        Get
            Return m_Field
        End Get
    End Property

    Public ReadOnly Property ErrorNumber() As String
        Get
            Return m_ErrorNumber
        End Get
    End Property

    Public ReadOnly Property ErrorText() As String
        Get
            Return m_ErrorText
        End Get
    End Property

    ''' <summary>
    ''' Unlike the script exception, the prefix is the literal "Table: " and not a TBStrings format.
    ''' </summary>
    Public Function Location() As String
        If IsDeleted() Then
            Return TBStrings.DeletedLocation
        Else
            Return "Table: " & m_TblLayout.NAME
        End If
    End Function
End Class

''' <summary>
''' A conversion contract between stored values and text, driven by a format string, data type and
''' length. ToString also takes the decimal count and FromString does not. This ToString is an
''' overload with parameters, not Object.ToString.
''' </summary>
Public MustInherit Class CFieldFormat
    Public MustOverride Function ToString(ByVal Format As String, ByVal DataType As TBGlobals.DataTypes, ByVal Length As Integer, ByVal Decimals As Integer, ByVal Data As Object) As String
    Public MustOverride Function FromString(ByVal Format As String, ByVal DataType As TBGlobals.DataTypes, ByVal Length As Integer, ByVal Data As String) As Object
End Class

''' <summary>
''' Splits one text line into fields. It takes a delimiter and an enclosure string that can wrap
''' delimiters inside a field.
''' </summary>
Public MustInherit Class CLineParser
    Public MustOverride Function SplitLine(ByVal Line As String, ByVal Delimiter As String, ByVal Enclosure As String) As String()
End Class

''' <summary>
''' Base for generated per-record code. A compiled subclass built from CLASSFORMAT supplies Main.
''' </summary>
Public MustInherit Class CRecordScript
    ''' <summary>
    ''' "CRec" followed by two values that the caller supplies to build the generated class name.
    ''' </summary>
    Public Const NAMEFORMAT As String = "CRec{0}{1}"
    ''' <summary>
    ''' {0} is the class name. In "{1}.{2}Row", {1} qualifies a row type named {2}Row. The line "Dim
    ''' dr ... = Data" narrows a DataRow implicitly, so the generated source needs Option Strict
    ''' Off. The default body returns ReturnCodes.OK.
    ''' </summary>
    Public Const CLASSFORMAT As String = "Public Class {0}" & vbCrLf &
        "    Inherits PELVORIO.CRecordScript" & vbCrLf &
        "    Public Sub New(ByVal Script As PELVORIO.CRuntimeScript)" & vbCrLf &
        "        MyBase.New(Script)" & vbCrLf &
        "    End Sub" & vbCrLf &
        vbCrLf &
        "    Public Overrides Function Main(ByVal Data As System.Data.DataRow, ByVal TBSite As PELVORIO.SiteInfo) As PELVORIO.TBGlobals.ReturnCodes" & vbCrLf &
        "        Dim Ret As PELVORIO.TBGlobals.ReturnCodes = PELVORIO.TBGlobals.ReturnCodes.OK" & vbCrLf &
        "        Dim dr As {1}.{2}Row = Data" & vbCrLf &
        vbCrLf &
        "        'Place code here" & vbCrLf &
        vbCrLf &
        "        Return Ret" & vbCrLf &
        "    End Function" & vbCrLf &
        "End Class" & vbCrLf
    ''' <summary>
    ''' Set once by the constructor. Generated subclasses reach it through MyScript.
    ''' </summary>
    Protected m_script As CRuntimeScript

    Public MustOverride Function Main(ByVal Data As System.Data.DataRow, ByVal TBSite As SiteInfo) As TBGlobals.ReturnCodes
    ''' <summary>
    ''' Hands the owning runtime script to generated code typed as IRuntimeScript.
    ''' </summary>
    Protected Function MyScript() As IRuntimeScript
        Return m_script
    End Function

    Public Sub New(ByVal Script As CRuntimeScript)
        m_script = Script
    End Sub
End Class

''' <summary>
''' Same pattern as CRecordScript, but Main receives a whole DataSet. In the template, {1} is the
''' typed dataset that Data is assigned to.
''' </summary>
Public MustInherit Class CDataLayoutScript
    ''' <summary>
    ''' "CDL" followed by two values that the caller supplies.
    ''' </summary>
    Public Const NAMEFORMAT As String = "CDL{0}{1}"
    Public Const CLASSFORMAT As String = "Public Class {0}" & vbCrLf &
        "    Inherits PELVORIO.CDataLayoutScript" & vbCrLf &
        "    Public Sub New(ByVal Script As PELVORIO.CRuntimeScript)" & vbCrLf &
        "        MyBase.New(Script)" & vbCrLf &
        "    End Sub" & vbCrLf &
        vbCrLf &
        "    Public Overrides Function Main(ByVal Data As System.Data.DataSet, ByVal TBSite As PELVORIO.SiteInfo) As PELVORIO.TBGlobals.ReturnCodes" & vbCrLf &
        "        Dim Ret As PELVORIO.TBGlobals.ReturnCodes = PELVORIO.TBGlobals.ReturnCodes.OK" & vbCrLf &
        "        Dim ds As {1} = Data" & vbCrLf &
        vbCrLf &
        "        'Place code here" & vbCrLf &
        vbCrLf &
        "        Return Ret" & vbCrLf &
        "    End Function" & vbCrLf &
        "End Class" & vbCrLf
    Protected m_script As CRuntimeScript

    Public MustOverride Function Main(ByVal Data As System.Data.DataSet, ByVal TBSite As SiteInfo) As TBGlobals.ReturnCodes
    Protected Function MyScript() As IRuntimeScript
        Return m_script
    End Function

    Public Sub New(ByVal Script As CRuntimeScript)
        m_script = Script
    End Sub
End Class

''' <summary>
''' A free-standing code block with one name placeholder. Its Main accepts any number of DataSets,
''' including none.
''' </summary>
Public MustInherit Class CCodeBlock
    Public Const NAMEFORMAT As String = "Code_{0}"
    Public Const CLASSFORMAT As String = "Public Class {0}" & vbCrLf &
        "    Inherits PELVORIO.CCodeBlock" & vbCrLf &
        "    Public Sub New(ByVal Script As PELVORIO.CRuntimeScript)" & vbCrLf &
        "        MyBase.New(Script)" & vbCrLf &
        "    End Sub" & vbCrLf &
        vbCrLf &
        "    Public Overrides Function Main(ByVal ParamArray Data() As System.Data.DataSet) As PELVORIO.TBGlobals.ReturnCodes" & vbCrLf &
        "        Dim Ret As PELVORIO.TBGlobals.ReturnCodes = PELVORIO.TBGlobals.ReturnCodes.OK" & vbCrLf &
        vbCrLf &
        "        'Place code here" & vbCrLf &
        vbCrLf &
        "        Return Ret" & vbCrLf &
        "    End Function" & vbCrLf &
        "End Class" & vbCrLf
    Protected m_Script As CRuntimeScript

    ''' <summary>
    ''' ParamArray lets callers pass DataSets one by one or as an array. With no arguments, Data is
    ''' an empty array.
    ''' </summary>
    Public MustOverride Function Main(ByVal ParamArray Data() As System.Data.DataSet) As TBGlobals.ReturnCodes
    Protected Function MyScript() As IRuntimeScript
        Return m_Script
    End Function

    Public Sub New(ByVal Script As CRuntimeScript)
        m_Script = Script
    End Sub
End Class

''' <summary>
''' Runtime state shared by all generated classes of a run: the site, the run record and the start
''' times.
''' </summary>
Public MustInherit Class CRuntimeScript
    Public Const NAMEFORMAT As String = "CRuntime{0}"
    Private m_Site As SiteInfo
    Private m_RunInfo As RTInfo.RUNINFORow = Nothing
    ''' <summary>
    ''' The field initializer captures the time this instance was constructed.
    ''' </summary>
    Private m_DateStarted As Date = Date.Now
    ''' <summary>
    ''' These stay at Date.MinValue unless a derived class assigns them, so MinValue means no
    ''' earlier run is known.
    ''' </summary>
    Protected m_LastRunStarted As Date = Date.MinValue
    Protected m_LastRunStopped As Date = Date.MinValue

    Public Sub New(ByVal TBSite As SiteInfo)
        m_Site = TBSite
    End Sub

    Public Overridable ReadOnly Property TBSite() As SiteInfo
        Get
            Return m_Site
        End Get
    End Property

    Public Property RunInfo() As RTInfo.RUNINFORow
        Get
            Return m_RunInfo
        End Get
        Set(ByVal value As RTInfo.RUNINFORow)
            m_RunInfo = value
        End Set
    End Property

    ''' <summary>
    ''' Returns 0 until RunInfo is assigned.
    ''' </summary>
    Public ReadOnly Property RunID() As Decimal
        Get
            If m_RunInfo Is Nothing Then
                Return 0
            Else
                Return CDec(m_RunInfo.ID)
            End If
        End Get
    End Property

    ''' <summary>
    ''' Returns Unknown until RunInfo is assigned.
    ''' </summary>
    Public ReadOnly Property Status() As TBGlobals.RuntimeStatus
        Get
            If m_RunInfo Is Nothing Then
                Return TBGlobals.RuntimeStatus.Unknown
            Else
                Return m_RunInfo.RunStatus
            End If
        End Get
    End Property

    ''' <summary>
    ''' .Date drops the time of day, while DateTimeStarted keeps it.
    ''' </summary>
    Public ReadOnly Property DateStarted() As Date
        Get
            Return m_DateStarted.Date
        End Get
    End Property

    Public ReadOnly Property DateTimeStarted() As Date
        Get
            Return m_DateStarted
        End Get
    End Property

    Public ReadOnly Property LastDateStarted() As Date
        Get
            Return m_LastRunStarted.Date
        End Get
    End Property

    Public ReadOnly Property LastDateTimeStarted() As Date
        Get
            Return m_LastRunStarted
        End Get
    End Property

    Public ReadOnly Property LastDateStopped() As Date
        Get
            Return m_LastRunStopped.Date
        End Get
    End Property

    Public ReadOnly Property LastDateTimeStopped() As Date
        Get
            Return m_LastRunStopped
        End Get
    End Property

    ''' <summary>
    ''' Requires RunInfo to be assigned, since neither accessor checks for Nothing. The setter only
    ''' raises the level, never lowers it. For example, with ERRORLEVEL 2, setting 1 leaves 2 and
    ''' setting 3 stores 3, so the worst code reported in the run wins.
    ''' </summary>
    Public Property ReturnCode() As TBGlobals.ReturnCodes
        Get
            Return CType(m_RunInfo.ERRORLEVEL, TBGlobals.ReturnCodes)
        End Get
        Set(ByVal value As TBGlobals.ReturnCodes)
            If value > m_RunInfo.ERRORLEVEL Then
                m_RunInfo.ERRORLEVEL = CInt(value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Sums Rows.Count over every table. For example, tables with 3 and 5 rows give 8. A DataSet
    ''' that is Nothing gives 0. The count includes rows marked deleted, because they stay in Rows
    ''' until changes are accepted.
    ''' </summary>
    Protected Function TotalCount(ByVal ds As DataSet) As Integer
        Dim count As Integer = 0

        If ds IsNot Nothing Then
            For Each dt As DataTable In ds.Tables
                count += dt.Rows.Count
            Next dt
        End If

        Return count
    End Function
End Class

''' <summary>
''' Base for a mapping step whose Main reads InData and fills OutData. It has a NAMEFORMAT but no
''' CLASSFORMAT template.
''' </summary>
Public MustInherit Class CMapping
    Public Const NAMEFORMAT As String = "CMapping{0}"
    Protected m_script As CRuntimeScript

    Public MustOverride Function Main(ByVal InData As System.Data.DataSet, ByVal OutData As System.Data.DataSet, ByVal TBSite As SiteInfo) As TBGlobals.ReturnCodes
    Public Sub New(ByVal Script As CRuntimeScript)
        m_script = Script
    End Sub
End Class
