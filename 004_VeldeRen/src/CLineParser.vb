Public Class CLineParser
    Inherits PELVORIO.CLineParser

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function SplitLine(ByVal Line As String, ByVal Delimiter As String, ByVal Enclosure As String) As String()
        Dim Tokens As New System.Collections.ArrayList()
        ' GetToken consumes Line by reference and sets it to Nothing after the last field, so
        ' a Nothing Line returns an empty array.
        While Line IsNot Nothing
            Tokens.Add(GetToken(Line, Delimiter, Enclosure))
        End While

        Return DirectCast(Tokens.ToArray(GetType(System.String)), String())

    End Function

    Private Function GetToken(ByRef Line As String, ByVal Delimiter As String, ByVal Enclosure As String) As String
        Dim EndPos As Integer
        Dim Token As String = Nothing

        If Not String.IsNullOrEmpty(Enclosure) AndAlso Line.StartsWith(Enclosure) Then
            ' An enclosed field ends only where the enclosure is directly followed by the
            ' delimiter, so a lone delimiter inside it is kept; "a,b",c gives index 4, EndPos
            ' 5, token a,b and remainder c.
            EndPos = Line.IndexOf(Enclosure + Delimiter, Enclosure.Length)
            If EndPos >= Enclosure.Length Then
                EndPos += Enclosure.Length
                Token = Line.Substring(0, EndPos)
            Else
                EndPos = Line.Length
                Token = Line
            End If
            Token = Token.Trim(Enclosure.ToCharArray())
        Else
            EndPos = Line.IndexOf(Delimiter)
            If EndPos = -1 Then
                EndPos = Line.Length
            End If
            ' An empty field stays Nothing rather than an empty string.
            If EndPos > 0 Then
                Token = Line.Substring(0, EndPos)
            End If
        End If

        If EndPos < Line.Length Then
            Line = Line.Substring(EndPos + Delimiter.Length)
        Else
            Line = Nothing
        End If

        ' Doubled enclosures collapse only after the outer ones are trimmed.
        If Not String.IsNullOrEmpty(Enclosure) AndAlso Token IsNot Nothing AndAlso Token.Contains(Enclosure) Then
            Token = Token.Replace(Enclosure + Enclosure, Enclosure)
        End If
        Return Token
    End Function

End Class
