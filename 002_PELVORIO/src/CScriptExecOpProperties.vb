''' <summary>
''' Wraps a runtime script operation's property values to record whether its code is written inline
''' or taken from a code library, where it executes, and which library row it uses. The constructor
''' reads three values from property index 1 at orders 0, 1 and 12. It creates the code-type and
''' location values with defaults Code and Final when they are missing. The library value is created
''' only when a library is assigned. Code, CodeType and SourceName all branch on CodeType: inline
''' code lives in ScriptOp.Source, and library code comes from the library row.
''' </summary>
Public Class CScriptExecOpProperties
    Inherits CScriptOpProperties
    Private m_CodeType As RTScripts.RTVALUERow
    Private m_CodeLib As RTScripts.RTVALUERow
    Private m_ExecLoc As RTScripts.RTVALUERow
    Private Const PROPERTY_INDEX = 1
    Private Const CODETYPE_ORDER = 0
    Private Const EXECLOC_ORDER = 1
    Private Const CODELIB_ORDER = 12
    Public Sub New(ScriptOp As RTScripts.RUNTIMESCRIPTOPRow)
        MyBase.New(ScriptOp)
        ' The Nothing checks below treat a Nothing result as a value that has not been stored yet.
        m_CodeType = Properties.Value(PROPERTY_INDEX, CODETYPE_ORDER)

        m_ExecLoc = Properties.Value(PROPERTY_INDEX, EXECLOC_ORDER)
        ' No default is added here for the library value; the CodeLibrary setter creates it on the
        ' first non-null assignment.
        m_CodeLib = Properties.Value(PROPERTY_INDEX, CODELIB_ORDER)

        If m_CodeType Is Nothing Then
            m_CodeType = Properties.AddValue(PROPERTY_INDEX, CODETYPE_ORDER, CInt(CodeTypes.Code), Nothing)

        End If
        If m_ExecLoc Is Nothing Then
            m_ExecLoc = Properties.AddValue(PROPERTY_INDEX, EXECLOC_ORDER, CInt(ExecuteLocations.Final), Nothing)
        End If
    End Sub
    Public Enum CodeTypes
        Code
        Library
    End Enum
    Public Enum ExecuteLocations
        Initial
        Final
    End Enum
    Public ReadOnly Property ExecuteLocation As ExecuteLocations
        Get
            Return CType(m_ExecLoc.NumberObject, ExecuteLocations)
        End Get
    End Property
    Public Property CodeType As CodeTypes
        Get
            Return CType(m_CodeType.NumberObject, CodeTypes)
        End Get
        Set(value As CodeTypes)
            ' Assigning the current type again changes nothing.
            If Me.CodeType <> value Then
                If value = CodeTypes.Code Then
                    ' The old name and code are read before the type changes, because both depend
                    ' on CodeType. When switching from Library, this copies the library's source
                    ' into ScriptOp.Source, with the library's name replaced by the operation's
                    ' own name.
                    Dim L As String = SourceName()
                    Dim Code As String = Me.Code
                    m_CodeType.TextObject = Nothing
                    m_CodeType.NumberObject = CType(value, Integer)
                    ScriptOp.Source = If(Code Is Nothing, Nothing, Code.Replace(L, SourceName))
                Else
                    ' Switching to Library discards the inline source.
                    ScriptOp.Source = Nothing
                    m_CodeType.NumberObject = CType(value, Integer)

                End If

            End If
        End Set
    End Property
    Public Property Code As String
        Get
            If (Me.CodeType = CodeTypes.Library) Then
                If Me.CodeLibrary IsNot Nothing Then
                    Return Me.CodeLibrary.SourceCode
                Else
                    Return Nothing
                End If
            Else
                Return ScriptOp.Source
            End If
        End Get
        Set(value As String)
            Dim Pos As Integer
            Dim SName As String = Nothing

            ' In Library mode the assignment is ignored, and a null or empty value clears Source.
            If Me.CodeType <> CodeTypes.Library Then
                If Not String.IsNullOrEmpty(value) Then

                    Pos = value.IndexOf(ha.hy.cs())
                    If Pos = -1 Then Throw New Exception(ha.hy.GN())

                    ' The kept prefix ends 13 characters after the start of the first marker. For
                    ' example, if that marker starts at 5, characters 0–17 are kept and the second
                    ' search starts at 18. SourceName() then replaces everything up to the second
                    ' marker.
                    Pos += 13
                    SName = value.Substring(0, Pos)

                    Pos = value.IndexOf(ha.hy.Cj(), Pos)
                    If Pos = -1 Then Throw New Exception(ha.hy.Gn())

                    SName += SourceName()
                    SName += value.Substring(Pos)
                End If
                ScriptOp.Source = SName
            End If

        End Set
    End Property
    Public Property CodeLibrary As CodeLib.CODELIBRARYRow
        Get
            If (Me.CodeType = CodeTypes.Library) AndAlso (m_CodeLib IsNot Nothing) Then
                Return CType(m_CodeLib.NumberObject, CodeLib.CODELIBRARYRow)
            Else
                Return Nothing
            End If
        End Get
        Set(value As CodeLib.CODELIBRARYRow)
            ' Nothing deletes the stored row instead of leaving an empty value behind.
            If value IsNot Nothing Then
                If m_CodeLib Is Nothing Then
                    m_CodeLib = Properties.AddNumberValue(PROPERTY_INDEX, CODELIB_ORDER, value)
                End If
                m_CodeLib.NumberObject = value
            Else
                If m_CodeLib IsNot Nothing Then
                    m_CodeLib.Delete()
                End If
                m_CodeLib = Nothing
            End If
        End Set
    End Property
    Public Function SourceName() As String
        ' In Library mode this returns Nothing when no library is set.
        If (Me.CodeType = CodeTypes.Library) Then
            If Me.CodeLibrary IsNot Nothing Then
                Return Me.CodeLibrary.SourceName()
            Else
                Return Nothing
            End If
        Else

            Return ScriptOp.SourceName()
        End If
    End Function
End Class
