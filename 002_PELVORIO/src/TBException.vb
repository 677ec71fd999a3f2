' Builds an application exception that carries a severity level and, through ToString, renders a
' plain-text report of the whole exception chain. The message-only constructor saves the current
' stack trace as an inner exception, so the report shows where the exception was created even
' before it is thrown.
Imports System.Text
Public Class TBException
    Inherits ApplicationException
    ''' <summary>
    ''' The values rise Warning &lt; Error &lt; Fatal, so severities can be compared numerically.
    ''' </summary>
    Public Enum SeverityLevels
        Warning = 1
        [Error] = 50
        Fatal = 99
    End Enum
    Private m_Severity As SeverityLevels
    Public ReadOnly Property Severity() As SeverityLevels
        Get
            Return m_Severity
        End Get
    End Property
    Public Sub New(ByVal Severity As SeverityLevels, ByVal Message As String)
        ' Environment.StackTrace is captured here at construction, not at the throw site, and
        ' becomes InnerException.Message.
        MyBase.New(Message, New Exception(Environment.StackTrace))
        m_Severity = Severity
    End Sub
    Public Sub New(ByVal Severity As SeverityLevels, ByVal InnerException As Exception,
                   Optional ByVal Message As String = Nothing)
        MyBase.New(Message, InnerException)
        m_Severity = Severity
    End Sub
    ''' <summary>
    ''' The report has the severity name in upper case (Error becomes "ERROR"), then a headline
    ''' message, then this exception's message, source and stack trace, then the same block for each
    ''' inner exception. With the message-only constructor the headline is the saved stack trace.
    ''' </summary>
    Public Overrides Function ToString() As String
        Dim objStrBldr As New StringBuilder(1024)
        objStrBldr.AppendLine("")
        objStrBldr.AppendFormat("{0}", m_Severity.ToString.ToUpper).AppendLine.AppendLine()
        If InnerException IsNot Nothing Then
            objStrBldr.AppendLine(InnerException.Message)
        Else
            objStrBldr.AppendLine(MyBase.Message)
        End If
        objStrBldr.AppendLine("").AppendLine()
        objStrBldr.AppendLine("")
        objStrBldr.AppendLine(MyBase.Message)
        If MyBase.Source IsNot Nothing Then
            objStrBldr.AppendFormat("{0}", MyBase.Source).AppendLine()
        End If
        If MyBase.StackTrace IsNot Nothing Then
            objStrBldr.AppendLine(MyBase.StackTrace)
        End If

        Dim objInnException As Exception = InnerException
        Do While objInnException IsNot Nothing
            objStrBldr.AppendLine("")
            objStrBldr.AppendFormat("{0}", objInnException.Message).AppendLine()
            If objInnException.Source IsNot Nothing Then
                objStrBldr.AppendFormat("{0}", objInnException.Source).AppendLine()
            End If
            If objInnException.StackTrace IsNot Nothing Then
                objStrBldr.AppendLine(objInnException.StackTrace)
            End If
            objInnException = objInnException.InnerException
        Loop
        Return objStrBldr.ToString
    End Function
End Class
