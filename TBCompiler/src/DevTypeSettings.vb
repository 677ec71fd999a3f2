''' <summary>
''' The device-type settings of a read or write step (created by name through PELVORIO's
''' CDevTypeInputProperties/CDevTypeOutputProperties.DeviceTypeProperties). Each device type keeps its
''' named settings (file name, delimiter, connection …) as text values of the step's Properties under an
''' index of its own (SETTING_INDEX plus the device type); the generated device class starts from them and
''' the run's DTProps override them by name.
''' </summary>
Friend Module DevTypeSettings
    Private Const SETTING_INDEX As Integer = 200

    Friend ReadOnly Names As New Dictionary(Of TBGlobals.DevTypes, String()) From {
        {TBGlobals.DevTypes.DelimFile, {"FileName", "Delimiter", "Enclosure"}},
        {TBGlobals.DevTypes.FixedFile, {"FileName"}},
        {TBGlobals.DevTypes.XML, {"FileName"}},
        {TBGlobals.DevTypes.SQLServer, {"ConnectionString", "Query", "TableName"}},
        {TBGlobals.DevTypes.Oracle, {"ConnectionString", "Query", "TableName"}},
        {TBGlobals.DevTypes.ODBC, {"ConnectionString", "Query", "TableName"}},
        {TBGlobals.DevTypes.OleDb, {"ConnectionString", "Query", "TableName"}},
        {TBGlobals.DevTypes.WCF, {"Address", "Action"}}}

    Private ReadOnly Defaults As New Dictionary(Of String, String) From {{"Delimiter", ","}, {"Enclosure", """"}}

    Friend Function GetSetting(ByVal Op As RTScripts.RUNTIMESCRIPTOPRow, ByVal DevType As TBGlobals.DevTypes, ByVal Name As String) As String
        Dim Row As RTScripts.RTVALUERow = Op.Properties.Value(SETTING_INDEX + DevType, Array.IndexOf(Names(DevType), Name))
        If Row IsNot Nothing Then Return Row.TextObject
        Return If(Defaults.ContainsKey(Name), Defaults(Name), Nothing)
    End Function

    Friend Sub SetSetting(ByVal Op As RTScripts.RUNTIMESCRIPTOPRow, ByVal DevType As TBGlobals.DevTypes, ByVal Name As String, ByVal Value As String)
        Dim Order As Integer = Array.IndexOf(Names(DevType), Name)
        If Order < 0 Then Throw New ArgumentException(Name)
        Dim Row As RTScripts.RTVALUERow = Op.Properties.Value(SETTING_INDEX + DevType, Order)
        If Row Is Nothing Then Op.Properties.AddTextValue(SETTING_INDEX + DevType, Order, Value) Else Row.TextObject = Value
        Op.Source = Nothing
    End Sub
End Module

Public MustInherit Class CDevTypeRead
    Inherits CDevTypeInputProperties

    Private ReadOnly m_DevType As TBGlobals.DevTypes
    Private ReadOnly m_Name As String

    Protected Sub New(ByVal ReadOp As RTScripts.RUNTIMESCRIPTOPRow, ByVal DevType As TBGlobals.DevTypes, ByVal Name As String)
        MyBase.New(ReadOp)
        m_DevType = DevType
        m_Name = Name
    End Sub

    Public Overrides Function ClassName() As String
        Return m_Name
    End Function

    Public Overrides Function AssemblyName() As String
        Return GetType(CDevTypeRead).Assembly.GetName().Name
    End Function

    ''' <summary>A named setting of this device type (see DevTypeSettings.Names).</summary>
    Public Property Setting(ByVal Name As String) As String
        Get
            Return GetSetting(ReadOp, m_DevType, Name)
        End Get
        Set(ByVal value As String)
            SetSetting(ReadOp, m_DevType, Name, value)
        End Set
    End Property
End Class

Public MustInherit Class CDevTypeWrite
    Inherits CDevTypeOutputProperties

    Private ReadOnly m_DevType As TBGlobals.DevTypes
    Private ReadOnly m_Name As String

    Protected Sub New(ByVal WriteOp As RTScripts.RUNTIMESCRIPTOPRow, ByVal DevType As TBGlobals.DevTypes, ByVal Name As String)
        MyBase.New(WriteOp)
        m_DevType = DevType
        m_Name = Name
    End Sub

    Public Overrides Function ClassName() As String
        Return m_Name
    End Function

    Public Overrides Function AssemblyName() As String
        Return GetType(CDevTypeWrite).Assembly.GetName().Name
    End Function

    Public Property Setting(ByVal Name As String) As String
        Get
            Return GetSetting(WriteOp, m_DevType, Name)
        End Get
        Set(ByVal value As String)
            SetSetting(WriteOp, m_DevType, Name, value)
        End Set
    End Property
End Class

Public Class CDevTypeDelimRead
    Inherits CDevTypeRead
    Public Sub New(ByVal Op As RTScripts.RUNTIMESCRIPTOPRow)
        MyBase.New(Op, TBGlobals.DevTypes.DelimFile, "CDelimRead")
    End Sub
End Class

Public Class CDevTypeFixedRead
    Inherits CDevTypeRead
    Public Sub New(ByVal Op As RTScripts.RUNTIMESCRIPTOPRow)
        MyBase.New(Op, TBGlobals.DevTypes.FixedFile, "CFixedRead")
    End Sub
End Class

Public Class CDevTypeXMLRead
    Inherits CDevTypeRead
    Public Sub New(ByVal Op As RTScripts.RUNTIMESCRIPTOPRow)
        MyBase.New(Op, TBGlobals.DevTypes.XML, "CXMLRead")
    End Sub
End Class

Public Class CDevTypeOracleRead
    Inherits CDevTypeRead
    Public Sub New(ByVal Op As RTScripts.RUNTIMESCRIPTOPRow)
        MyBase.New(Op, TBGlobals.DevTypes.Oracle, "COracleRead")
    End Sub
End Class

Public Class CDevTypeSQLServerRead
    Inherits CDevTypeRead
    Public Sub New(ByVal Op As RTScripts.RUNTIMESCRIPTOPRow)
        MyBase.New(Op, TBGlobals.DevTypes.SQLServer, "CSQLServerRead")
    End Sub
End Class

Public Class CDevTypeODBCRead
    Inherits CDevTypeRead
    Public Sub New(ByVal Op As RTScripts.RUNTIMESCRIPTOPRow)
        MyBase.New(Op, TBGlobals.DevTypes.ODBC, "CODBCRead")
    End Sub
End Class

Public Class CDevTypeOleDbRead
    Inherits CDevTypeRead
    Public Sub New(ByVal Op As RTScripts.RUNTIMESCRIPTOPRow)
        MyBase.New(Op, TBGlobals.DevTypes.OleDb, "COleDbRead")
    End Sub
End Class

Public Class CDevTypeWCFRead
    Inherits CDevTypeRead
    Public Sub New(ByVal Op As RTScripts.RUNTIMESCRIPTOPRow)
        MyBase.New(Op, TBGlobals.DevTypes.WCF, "CWCFRead")
    End Sub
End Class

Public Class CDevTypeDelimWrite
    Inherits CDevTypeWrite
    Public Sub New(ByVal Op As RTScripts.RUNTIMESCRIPTOPRow)
        MyBase.New(Op, TBGlobals.DevTypes.DelimFile, "CDelimWrite")
    End Sub
End Class

Public Class CDevTypeFixedWrite
    Inherits CDevTypeWrite
    Public Sub New(ByVal Op As RTScripts.RUNTIMESCRIPTOPRow)
        MyBase.New(Op, TBGlobals.DevTypes.FixedFile, "CFixedWrite")
    End Sub
End Class

Public Class CDevTypeXMLWrite
    Inherits CDevTypeWrite
    Public Sub New(ByVal Op As RTScripts.RUNTIMESCRIPTOPRow)
        MyBase.New(Op, TBGlobals.DevTypes.XML, "CXMLWrite")
    End Sub
End Class

Public Class CDevTypeOracleWrite
    Inherits CDevTypeWrite
    Public Sub New(ByVal Op As RTScripts.RUNTIMESCRIPTOPRow)
        MyBase.New(Op, TBGlobals.DevTypes.Oracle, "COracleWrite")
    End Sub
End Class

Public Class CDevTypeSQLServerWrite
    Inherits CDevTypeWrite
    Public Sub New(ByVal Op As RTScripts.RUNTIMESCRIPTOPRow)
        MyBase.New(Op, TBGlobals.DevTypes.SQLServer, "CSQLServerWrite")
    End Sub
End Class

Public Class CDevTypeODBCWrite
    Inherits CDevTypeWrite
    Public Sub New(ByVal Op As RTScripts.RUNTIMESCRIPTOPRow)
        MyBase.New(Op, TBGlobals.DevTypes.ODBC, "CODBCWrite")
    End Sub
End Class

Public Class CDevTypeOleDbWrite
    Inherits CDevTypeWrite
    Public Sub New(ByVal Op As RTScripts.RUNTIMESCRIPTOPRow)
        MyBase.New(Op, TBGlobals.DevTypes.OleDb, "COleDbWrite")
    End Sub
End Class

Public Class CDevTypeWCFWrite
    Inherits CDevTypeWrite
    Public Sub New(ByVal Op As RTScripts.RUNTIMESCRIPTOPRow)
        MyBase.New(Op, TBGlobals.DevTypes.WCF, "CWCFWrite")
    End Sub
End Class
