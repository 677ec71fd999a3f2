''' <summary>
''' Splits one delimited text line into fields, with an optional enclosure string that wraps a field
''' and is escaped inside it by doubling. SplitLine calls GetToken again and again; each call takes
''' the first field off the front of the line, which is passed by reference, and sets the line to
''' Nothing when nothing is left. IsEscaped tells GetToken whether a closing enclosure it found is
''' really half of a doubled one.
''' </summary>
Public Class CLineParser
    Inherits PELVORIO.CLineParser

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function SplitLine(ByVal Line As String, ByVal Delimiter As String, ByVal Enclosure As String) As String()
        Dim Tokens As New System.Collections.ArrayList()
        ' The loop ends only when GetToken sets Line to Nothing. A trailing delimiter leaves "",
        ' which yields one more Nothing field, so "a," gives {"a", Nothing}.
        While Line IsNot Nothing
            Tokens.Add(GetToken(Line, Delimiter, Enclosure))
        End While

        Return DirectCast(Tokens.ToArray(GetType(System.String)), String())

    End Function

    Private Function GetToken(ByRef Line As String, ByVal Delimiter As String, ByVal Enclosure As String) As String
        Dim EndPos As Integer
        Dim Token As String = Nothing

        If Not String.IsNullOrEmpty(Enclosure) AndAlso Line.StartsWith(Enclosure) Then
            ' A field closes at an enclosure directly followed by the delimiter, searched for
            ' after the opening enclosure.
            EndPos = Line.IndexOf(Enclosure + Delimiter, Enclosure.Length)
            ' With quote and comma, "a"",b",c first finds the quote at 3, which is rejected as
            ' escaped, then 6, giving a",b.
            While EndPos >= Enclosure.Length AndAlso IsEscaped(Line, EndPos, Enclosure)
                EndPos = Line.IndexOf(Enclosure + Delimiter, EndPos + Enclosure.Length)
            End While
            If EndPos >= Enclosure.Length Then
                EndPos += Enclosure.Length
                Token = Line.Substring(0, EndPos)
            Else
                ' With no closing pair, the field runs to the end of the line, and a final
                ' enclosure is stripped only if present.
                EndPos = Line.Length
                Token = Line
            End If
            If Token.Length >= 2 * Enclosure.Length AndAlso Token.EndsWith(Enclosure) Then Token = Token.Substring(Enclosure.Length, Token.Length - 2 * Enclosure.Length) Else Token = Token.Substring(Enclosure.Length)
        Else
            EndPos = Line.IndexOf(Delimiter)
            If EndPos = -1 Then
                EndPos = Line.Length
            End If
            ' An empty field that is not enclosed stays Nothing, not "".
            If EndPos > 0 Then
                Token = Line.Substring(0, EndPos)
            End If
        End If

        If EndPos < Line.Length Then
            Line = Line.Substring(EndPos + Delimiter.Length)
        Else
            Line = Nothing
        End If

        If Not String.IsNullOrEmpty(Enclosure) AndAlso Token IsNot Nothing AndAlso Token.Contains(Enclosure) Then
            ' This also collapses doubled enclosures in fields that are not enclosed.
            Token = Token.Replace(Enclosure + Enclosure, Enclosure)
        End If
        Return Token
    End Function

    ''' <summary>
    ''' True when the enclosure at Pos ends an even run of enclosures after the opening one, so
    ''' it is the second half of a doubled (escaped) enclosure, not the field's end.
    ''' </summary>
    Private Function IsEscaped(ByVal Line As String, ByVal Pos As Integer, ByVal Enclosure As String) As Boolean
        Dim Count As Integer = 0
        While Pos >= Enclosure.Length AndAlso String.CompareOrdinal(Line, Pos, Enclosure, 0, Enclosure.Length) = 0
            Count += 1
            Pos -= Enclosure.Length
        End While
        Return Count Mod 2 = 0
    End Function

End Class
