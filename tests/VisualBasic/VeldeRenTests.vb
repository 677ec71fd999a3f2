Imports DT = PELVORIO.TBGlobals.DataTypes

' The field formatter and line parser, loaded by name through TBGlobals.
Public Class VeldeRenTests
    Private ReadOnly F As CFieldFormat = TBGlobals.TBFieldFormat()

    Private Function RoundTrip(Fmt As String, Type As DT, Length As Integer, Decimals As Integer, Value As Object) As Object
        Return F.FromString(Fmt, Type, Length, F.ToString(Fmt, Type, Length, Decimals, Value))
    End Function

    <Fact>
    Public Sub FormatsAndParsesEachDataTypeWithItsTokens()
        Assert.Equal("001-234", F.ToString("000-000", DT.String, 7, 0, "1234"))
        Assert.Equal("1234", F.FromString("000-000", DT.String, 7, "001-234"))
        Assert.Equal("  123", F.ToString("{BFILL}00000", DT.Integer, 5, 0, 123))
        Assert.Equal("0012L", F.ToString("{OP}00000;00000", DT.Integer, 5, 0, -123))
        Assert.Equal(Of Object)(-123, RoundTrip("{OP}00000;00000", DT.Integer, 5, 0, -123))
        Assert.Equal("001250", F.ToString("{IMPLIED}0000.00", DT.Decimal, 6, 2, 12.5D))
        Assert.Equal(Of Object)(12.5D, RoundTrip("{IMPLIED}0000.00", DT.Decimal, 6, 2, 12.5D))
        Assert.Equal("  -12.50", F.ToString("{BFILL}{FLOATSIGN}00000.00;-0000.00", DT.Decimal, 8, 2, -12.5D))
        Assert.Equal(Of Object)(-12.5D, RoundTrip("{BFILL}{FLOATSIGN}00000.00;-0000.00", DT.Decimal, 8, 2, -12.5D))
        Assert.Equal(Of Object)(#1/2/2024#, RoundTrip("yyyyMMdd", DT.Date, 10, 0, #1/2/2024#))
        Dim Span As New TimeSpan(5, 3, 15, 0)
        Assert.Equal("00123:15", F.ToString("{ZFILL}{TOTHOURS}:{MINS}", DT.TimeSpan, 8, 0, Span))
        Assert.Equal(Of Object)(Span, RoundTrip("{ZFILL}{TOTHOURS}:{MINS}", DT.TimeSpan, 8, 0, Span))
        Assert.Equal(Of Object)(Span.Negate(), RoundTrip("{DAYS}.{HOURS}{MINS}", DT.TimeSpan, 8, 0, Span.Negate()))
        Assert.Equal("-1:30", F.ToString("{HOURS}:{MINS}", DT.TimeSpan, 5, 0, New TimeSpan(-1, -30, 0)))
        Assert.Equal("Y  ", F.ToString("Y;N", DT.Boolean, 3, 0, True))
        Assert.Equal(Of Object)(CStr(False), RoundTrip("Y;N", DT.Boolean, 3, 0, False))
        Assert.Equal(CStr(True), F.FromString("Y;", DT.Boolean, 1, "X"))
        Assert.Equal(CStr(False), F.FromString(";N", DT.Boolean, 1, "X"))
        Assert.Equal(Of Object)(CStr(True), RoundTrip(";N", DT.Boolean, 3, 0, True))
    End Sub

    <Fact>
    Public Sub DefaultMasksFitTheFieldAndParseBack()
        Assert.Equal("12345", F.ToString(Nothing, DT.Integer, 5, 0, 12345))
        Assert.Equal(Of Object)(-1234, RoundTrip(Nothing, DT.Integer, 5, 0, -1234))
        Assert.Equal("1234567.50", F.ToString(Nothing, DT.Decimal, 10, 2, 1234567.5D))
        Assert.Equal("20240102", F.ToString(Nothing, DT.Date, 8, 0, #1/2/2024#))
        Assert.Equal(Of Object)(#1/2/2024#, RoundTrip(Nothing, DT.Date, 8, 0, #1/2/2024#))
        Assert.Equal(Of Object)(CStr(False), RoundTrip(Nothing, DT.Boolean, 3, 0, False))
    End Sub

    <Fact>
    Public Sub OverflowAndUnsupportedTokensThrow()
        Assert.Throws(Of Exception)(Function() F.ToString("00", DT.Integer, 2, 0, 123))
        Assert.Throws(Of Exception)(Function() F.ToString("0.00", DT.Decimal, 3, 2, 1.5D))
        Assert.Throws(Of Exception)(Function() F.ToString("{HOURS}:{MINS}", DT.TimeSpan, 5, 0, New TimeSpan(-12, -30, 0)))
        Assert.Throws(Of Exception)(Function() F.ToString("{PACKDEC}000", DT.Decimal, 3, 0, 1D))
        Assert.Throws(Of Exception)(Function() F.FromString("{XYZ}000", DT.Integer, 3, "1"))
        Assert.Throws(Of Exception)(Function() F.FromString("Y;N", DT.Boolean, 1, "X"))
    End Sub

    <Fact>
    Public Sub SplitsOnDelimiterAndEnclosure()
        Dim P As CLineParser = TBGlobals.TBLineParser()
        Assert.Equal({"a", "b,c", "d"}, P.SplitLine("a,""b,c"",d", ",", """"))
        Assert.Equal({"say ""hi""", "x"}, P.SplitLine("""say """"hi"""""",x", ",", """"))
        Assert.Equal({"a"",b", "c"}, P.SplitLine("""a"""",b"",c", ",", """"))
        Assert.Equal({"a", Nothing, "", "d", Nothing}, P.SplitLine("a,,"""",d,", ",", """"))
        Assert.Equal({"a;b", "c"}, P.SplitLine("a;b|c", "|", Nothing))
    End Sub
End Class
