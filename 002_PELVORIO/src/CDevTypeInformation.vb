' Abstract bases that link a runtime script operation row to a device-type-specific handler. The
' input and output property classes each wrap one RUNTIMESCRIPTOPRow and give it a properties row
' if it lacks one. Their shared DeviceTypeProperties factories read the operation's device type,
' find or load a separate assembly, and build the matching concrete subclass by name, passing the
' same row to its constructor. CDeviceTypeInput and CDeviceTypeOutput are abstract handlers that
' hold the runtime script and a protected total and count, and they leave SetArgs, Data and Read
' or Write to subclasses. The output handler also keeps a sort string for each record name.
Imports System.Reflection
Imports System.Reflection.Emit

Public MustInherit Class CDevTypeProperties
    Protected Sub New()
    End Sub

    Public Overridable Function AssemblyName() As String
        Return Nothing
    End Function

    Public Overridable Function ClassName() As String
        Return Nothing
    End Function
End Class


Public MustInherit Class CDevTypeInputProperties
    Inherits CDevTypeProperties

    ''' <summary>
    ''' The script operation row this object wraps; the ReadOp and Properties accessors both read
    ''' from it.
    ''' </summary>
    Private m_ScriptOp As RTScripts.RUNTIMESCRIPTOPRow

    Public Sub New(ByVal ReadOp As RTScripts.RUNTIMESCRIPTOPRow)
        MyBase.New()
        m_ScriptOp = ReadOp
        ' MakeProperties is called only when no properties row exists, so an existing row is kept
        ' rather than replaced; a Nothing ReadOp fails here, outside any error wrapping.
        If m_ScriptOp.Properties Is Nothing Then m_ScriptOp.MakeProperties()
    End Sub

    Public ReadOnly Property ReadOp() As RTScripts.RUNTIMESCRIPTOPRow
        Get
            Return m_ScriptOp
        End Get
    End Property

    ''' <summary>
    ''' Subclasses read their settings through this; it returns whatever properties row the wrapped
    ''' operation currently holds.
    ''' </summary>
    Protected ReadOnly Property Properties() As RTScripts.RTPROPERTIESRow
        Get
            Return m_ScriptOp.Properties
        End Get
    End Property

    ''' <summary>
    ''' Factory that turns an operation row into the concrete input-properties subclass for its
    ''' device type, which lives in another assembly and is created by type name through reflection.
    ''' </summary>
    Public Shared Function DeviceTypeProperties( _
            ByVal ReadOp As RTScripts.RUNTIMESCRIPTOPRow) As CDevTypeInputProperties
        Dim bIsLoaded As Boolean = False
        Dim Asm As [Assembly]
        Dim Instance As Object = Nothing

        ' Looks for that assembly among those already loaded, so Assembly.Load runs only when it
        ' is absent.
        For Each Asm In System.AppDomain.CurrentDomain.GetAssemblies()
            ' Dynamic assemblies have no code base, and reading CodeBase on one throws, so they
            ' are skipped before the comparison.
            If TypeOf (Asm) Is AssemblyBuilder OrElse _
                    Asm.IsDynamic Then Continue For

            ' Only the code base is upper-cased, so a match needs FileID to equal the upper-cased
            ' tail as stored.
            If Asm.CodeBase.ToUpper.EndsWith(My.Resources.FileID) Then
                bIsLoaded = True
                ' Asm is declared outside the loop, so after Exit For it still refers to the
                ' matched assembly and is used below without reloading.
                Exit For
            End If
        Next

        Try
            Dim nTemp As TBGlobals.DevTypes
            ' The cast throws if OpProperties is not read-operation properties; that error, like
            ' every other one in this block, becomes an ApplicationException in the Catch.
            nTemp = CType(ReadOp.OpProperties, CScriptReadOpProperties).DeviceType

            If Not bIsLoaded Then
                ' The Business Object DLL is not yet loaded.
                Asm = [Assembly].Load(My.Resources.AssemblyID)
            End If

            If Asm Is Nothing Then Throw New Exception  ' should never happen

            ' Every case passes ReadOp as the only constructor argument; if the named type is not
            ' found, Assembly.CreateInstance returns Nothing, and so does this function.
            Select Case nTemp
                Case TBGlobals.DevTypes.DelimFile
                    Instance = Asm.CreateInstance( _
                        My.Resources.DevTypeInstDelimRead, False, _
                        BindingFlags.CreateInstance, _
                        Nothing, New Object() {ReadOp}, _
                        Nothing, Nothing)
                Case TBGlobals.DevTypes.FixedFile
                    Instance = Asm.CreateInstance( _
                        My.Resources.DevTypeInstFixedRead, False, _
                        BindingFlags.CreateInstance, _
                        Nothing, New Object() {ReadOp}, _
                        Nothing, Nothing)
                Case TBGlobals.DevTypes.XML
                    Instance = Asm.CreateInstance( _
                        My.Resources.DevTypeInstXMLRead, False, _
                        BindingFlags.CreateInstance, _
                        Nothing, New Object() {ReadOp}, _
                        Nothing, Nothing)
                Case TBGlobals.DevTypes.Oracle
                    Instance = Asm.CreateInstance( _
                        My.Resources.DevTypeInstOracleRead, False, _
                        BindingFlags.CreateInstance, _
                        Nothing, New Object() {ReadOp}, _
                        Nothing, Nothing)
                Case TBGlobals.DevTypes.SQLServer
                    Instance = Asm.CreateInstance( _
                        My.Resources.DevTypeInstSQLServerRead, False, _
                        BindingFlags.CreateInstance, _
                        Nothing, New Object() {ReadOp}, _
                        Nothing, Nothing)

                Case TBGlobals.DevTypes.ODBC
                    Instance = Asm.CreateInstance( _
                        My.Resources.DevTypeInstODBCRead, False, _
                        BindingFlags.CreateInstance, _
                        Nothing, New Object() {ReadOp}, _
                        Nothing, Nothing)

                Case TBGlobals.DevTypes.OleDb
                    Instance = Asm.CreateInstance( _
                        My.Resources.DevTypeInstOleDbRead, False, _
                        BindingFlags.CreateInstance, _
                        Nothing, New Object() {ReadOp}, _
                        Nothing, Nothing)

                Case TBGlobals.DevTypes.WCF
                    Instance = Asm.CreateInstance( _
                        My.Resources.DevTypeInstWCFRead, False, _
                        BindingFlags.CreateInstance, _
                        Nothing, New Object() {ReadOp}, _
                        Nothing, Nothing)

                ' The numeric value goes between the two resource strings; for example, a device
                ' type of 99 yields the ErrInvalidOpProp text, then "99", then the CloseParen
                ' text.
                Case Else
                    Throw New Exception(My.Resources.ErrInvalidOpProp _
                            & CType(nTemp, Integer) & My.Resources.CloseParen)

            End Select

        Catch exn As Exception
            ' A failing constructor invoked through reflection arrives wrapped, so the inner
            ' message is preferred because it carries the real cause.
            If exn.InnerException IsNot Nothing Then
                Throw New ApplicationException(String.Format( _
                        My.Resources.ErrorInClass2, _
                        My.Resources.DevTypeInputProperties, _
                        exn.InnerException.Message))
            Else
                Throw New ApplicationException(String.Format( _
                        My.Resources.ErrorInClass2, _
                        My.Resources.DevTypeInputProperties, _
                        exn.Message))
            End If
        End Try

        ' Reached only when no exception was thrown; the cast fails if the created type does not
        ' derive from CDevTypeInputProperties.
        Return CType(Instance, CDevTypeInputProperties)

    End Function
End Class

Public MustInherit Class CDevTypeOutputProperties
    Inherits CDevTypeProperties

    ''' <summary>
    ''' The write operation row this object wraps, set once in the constructor.
    ''' </summary>
    Private m_ScriptOp As RTScripts.RUNTIMESCRIPTOPRow

    Public Sub New(ByVal WriteOp As RTScripts.RUNTIMESCRIPTOPRow)
        MyBase.New()
        m_ScriptOp = WriteOp
        ' As on the input side, a properties row is created only when none exists yet.
        If m_ScriptOp.Properties Is Nothing Then m_ScriptOp.MakeProperties()
    End Sub

    Public ReadOnly Property WriteOp() As RTScripts.RUNTIMESCRIPTOPRow
        Get
            Return m_ScriptOp
        End Get
    End Property

    Protected ReadOnly Property Properties() As RTScripts.RTPROPERTIESRow
        Get
            Return m_ScriptOp.Properties
        End Get
    End Property

    ''' <summary>
    ''' Output counterpart of the input factory: same search, load and dispatch, but with
    ''' write-operation properties and the write type names from resources.
    ''' </summary>
    Public Shared Function DeviceTypeProperties( _
            ByVal WriteOp As RTScripts.RUNTIMESCRIPTOPRow) As CDevTypeOutputProperties
        Dim bIsLoaded As Boolean = False
        Dim Asm As [Assembly]
        Dim Instance As Object = Nothing

        For Each Asm In System.AppDomain.CurrentDomain.GetAssemblies()
            If TypeOf (Asm) Is AssemblyBuilder OrElse _
                    Asm.IsDynamic Then Continue For

            If Asm.CodeBase.ToUpper.EndsWith(My.Resources.FileID) Then
                bIsLoaded = True
                Exit For
            End If
        Next

        Try
            Dim nTemp As TBGlobals.DevTypes
            ' Throws if OpProperties is not write-operation properties; the Catch below turns that
            ' into an ApplicationException.
            nTemp = CType(WriteOp.OpProperties, CScriptWriteOpProperties).DeviceType

            If Not bIsLoaded Then
                ' The Business Object DLL is not yet loaded.
                Asm = [Assembly].Load(My.Resources.AssemblyID)
            End If

            If Asm Is Nothing Then Throw New Exception  ' should never happen

            Select Case nTemp
                Case TBGlobals.DevTypes.DelimFile
                    Instance = Asm.CreateInstance( _
                        My.Resources.DevTypeInstDelimWrite, False, _
                        BindingFlags.CreateInstance, _
                        Nothing, New Object() {WriteOp}, _
                        Nothing, Nothing)
                Case TBGlobals.DevTypes.FixedFile
                    Instance = Asm.CreateInstance( _
                        My.Resources.DevTypeInstFixedWrite, False, _
                        BindingFlags.CreateInstance, _
                        Nothing, New Object() {WriteOp}, _
                        Nothing, Nothing)
                Case TBGlobals.DevTypes.XML
                    Instance = Asm.CreateInstance( _
                        My.Resources.DevTypeInstXMLWrite, False, _
                        BindingFlags.CreateInstance, _
                        Nothing, New Object() {WriteOp}, _
                        Nothing, Nothing)
                Case TBGlobals.DevTypes.Oracle
                    Instance = Asm.CreateInstance( _
                        My.Resources.DevTypeInstOracleWrite, False, _
                        BindingFlags.CreateInstance, _
                        Nothing, New Object() {WriteOp}, _
                        Nothing, Nothing)
                Case TBGlobals.DevTypes.SQLServer
                    Instance = Asm.CreateInstance( _
                        My.Resources.DevTypeInstSQLServerWrite, False, _
                        BindingFlags.CreateInstance, _
                        Nothing, New Object() {WriteOp}, _
                        Nothing, Nothing)
                Case TBGlobals.DevTypes.ODBC
                    Instance = Asm.CreateInstance( _
                        My.Resources.DevTypeInstODBCWrite, False, _
                        BindingFlags.CreateInstance, _
                        Nothing, New Object() {WriteOp}, _
                        Nothing, Nothing)

                Case TBGlobals.DevTypes.OleDb
                    Instance = Asm.CreateInstance( _
                        My.Resources.DevTypeInstOleDbWrite, False, _
                        BindingFlags.CreateInstance, _
                        Nothing, New Object() {WriteOp}, _
                        Nothing, Nothing)

                Case TBGlobals.DevTypes.WCF
                    Instance = Asm.CreateInstance( _
                        My.Resources.DevTypeInstWCFWrite, False, _
                        BindingFlags.CreateInstance, _
                        Nothing, New Object() {WriteOp}, _
                        Nothing, Nothing)

                Case Else
                    Throw New Exception(My.Resources.ErrInvalidOutputOpProp _
                            & CType(nTemp, Integer) & My.Resources.CloseParen)

            End Select

        Catch exn As Exception
            ' Unlike the input factory, only the outer message is reported, so a constructor
            ' failure shows the reflection wrapper's text rather than its inner cause.
            Throw New ApplicationException(String.Format( _
                My.Resources.ErrorInClass2, _
                GetType(CDevTypeOutputProperties).Name, exn.Message))
        End Try

        ' Returns Nothing when CreateInstance found no type with the resource name.
        Return CType(Instance, CDevTypeOutputProperties)

    End Function
End Class

''' <summary>
''' Base for device readers: it keeps the runtime script for subclasses and a total and count that
''' only subclasses can read or set.
''' </summary>
Public MustInherit Class CDeviceTypeInput
    Protected m_script As CRuntimeScript
    ''' <summary>
    ''' Both counters start at zero, and nothing here ties Count to Total; keeping them meaningful
    ''' is up to the subclass.
    ''' </summary>
    Private m_nTotal As Integer = 0
    Private m_nCount As Integer = 0

    Public Sub New(ByVal Script As CRuntimeScript)
        MyBase.New()
        m_script = Script
    End Sub

    Protected Property Total() As Integer
        Get
            Return m_nTotal
        End Get
        Set(ByVal Value As Integer)
            m_nTotal = Value
        End Set
    End Property

    Protected Property Count() As Integer
        Get
            Return m_nCount
        End Get
        Set(ByVal Value As Integer)
            m_nCount = Value
        End Set
    End Property

    ''' <summary>
    ''' Subclasses receive their arguments here, expose their data set through Data, and fill a data
    ''' set in Read, reporting the outcome as a return code.
    ''' </summary>
    Public MustOverride Sub SetArgs(ByVal DTArgs As DevTypeArgs)
    Public MustOverride Function Data() As DataSet
    Public MustOverride Function Read(ByVal Data As DataSet) _
     As TBGlobals.ReturnCodes
End Class

''' <summary>
''' Base for device writers; it mirrors CDeviceTypeInput and adds per-record sort strings.
''' </summary>
Public MustInherit Class CDeviceTypeOutput
    Protected m_script As CRuntimeScript
    Private m_nTotal As Integer = 0
    Private m_nCount As Integer = 0
    ''' <summary>
    ''' Maps a record name to its sort string; Hashtable keys are compared case-sensitively here.
    ''' </summary>
    Private m_hashSorts As New Hashtable

    Public Sub New(ByVal Script As CRuntimeScript)
        MyBase.New()
        m_script = Script
    End Sub

    Protected Property Total() As Integer
        Get
            Return m_nTotal
        End Get
        Set(ByVal Value As Integer)
            m_nTotal = Value
        End Set
    End Property

    Protected Property Count() As Integer
        Get
            Return m_nCount
        End Get
        Set(ByVal Value As Integer)
            m_nCount = Value
        End Set
    End Property

    ''' <summary>
    ''' Default indexer, so callers can write output(recName) to get or set a record's sort string.
    ''' </summary>
    Default Public Property Sort(ByVal RecName As String) As String
        Get
            If m_hashSorts.Contains(RecName) Then
                Return CStr(m_hashSorts(RecName))
            Else
                ' An unknown record name gets the EmptyString resource instead of Nothing, so
                ' callers need not check for a missing entry.
                Return My.Resources.EmptyString
            End If
        End Get
        Set(ByVal Value As String)
            ' Assigning through the indexer adds the key or overwrites the earlier value, so each
            ' record name keeps only one sort string.
            m_hashSorts(RecName) = Value
        End Set
    End Property

    Public MustOverride Sub SetArgs(ByVal DTArgs As DevTypeArgs)
    Public MustOverride Function Data() As DataSet
    ''' <summary>
    ''' Subclasses send the given data set to their device and report the result as a return code.
    ''' </summary>
    Public MustOverride Function Write(ByVal Data As DataSet) _
     As TBGlobals.ReturnCodes
End Class
