''' <summary>
''' Converts field values between typed .NET values and fixed-width text, driven by a format string,
''' data type, field length and decimal count. FromString and ToString supply a default format when
''' none is given, then dispatch on the data type to a Parse or Format helper for dates, decimals,
''' integers, strings, time spans and booleans. Formats may open with brace tokens such as {ZTRIM},
''' {ZFILL}, {IMPLIED}, {BFILL} or the overpunch tokens, which helpers strip before using the rest
''' as a .NET format or a character mask. Output is padded or cut to the field length, and parsers
''' strip the same tokens, signs and padding back off. Each direction serialises on its own lock.
''' </summary>
Public Class CFieldFormat
    Inherits PELVORIO.CFieldFormat

    ''' <summary>
    ''' Serialises FromString calls on one instance; ToString uses a separate lock, so a parse and a
    ''' format can still run at the same time. The helpers below touch no instance fields.
    ''' </summary>
    Private m_LockFrom As New Object
    ''' <summary>
    ''' Lock for ToString calls, independent of the one guarding FromString.
    ''' </summary>
    Private m_LockTo As New Object

    ''' <summary>
    ''' Turns fixed-width text back into a typed value boxed as Object, choosing the parser from
    ''' DataType; Length matters only for strings, and no decimal count is taken here.
    ''' </summary>
    Public Overrides Function FromString(Format As String, DataType As PELVORIO.TBGlobals.DataTypes, Length As Integer, Data As String) As Object
        SyncLock m_LockFrom
            ' Both Nothing and "" give Nothing, but text of only spaces passes on to the helpers;
            ' the string parser, for one, turns it into "".
            If String.IsNullOrEmpty(Data) Then
                Return Nothing
            End If
            ' The default format is requested with a decimal count of 0, unlike ToString, which
            ' passes its Decimals argument.
            If String.IsNullOrEmpty(Format) Then Format = PELVORIO.TBGlobals.DefaultFormat(DataType, Length, 0)
            Select Case DataType
                Case PELVORIO.TBGlobals.DataTypes.Date
                    Return ParseDate(Format, Data)
                Case PELVORIO.TBGlobals.DataTypes.Decimal
                    Return ParseDecimal(Format, Data)
                Case PELVORIO.TBGlobals.DataTypes.[Integer]
                    Return ParseInteger(Format, Data)
                Case PELVORIO.TBGlobals.DataTypes.String
                    Return ParseString(Format, Length, Data)
                Case PELVORIO.TBGlobals.DataTypes.TimeSpan
                    Return ParseTimeSpan(Format, Data)
                Case PELVORIO.TBGlobals.DataTypes.Boolean
                    ' ParseBoolean hands back the text CStr gives for True or False, so this case
                    ' returns a String rather than a Boolean.
                    Return ParseBoolean(Format, Data)
            End Select
            ' A DataType outside the six handled cases yields Nothing.
            Return Nothing
        End SyncLock
    End Function

    ''' <summary>
    ''' Renders a value into a field, converting Data to the type DataType names first; output is
    ''' padded or cut to Length, except the single character written under {CHAR}.
    ''' </summary>
    Public Overrides Function ToString(Format As String, DataType As PELVORIO.TBGlobals.DataTypes, Length As Integer, Decimals As Integer, Data As Object) As String
        SyncLock m_LockTo
            ' Nothing becomes an empty string, not a blank field of Length spaces.
            If Data Is Nothing Then
                Return ""
            End If
            ' Here the default format does receive the caller's decimal count.
            If String.IsNullOrEmpty(Format) Then Format = PELVORIO.TBGlobals.DefaultFormat(DataType, Length, Decimals)
            Select Case DataType
                Case PELVORIO.TBGlobals.DataTypes.Date
                    ' CDate, CDec, CInt, CBool and CType throw when Data cannot convert; CInt
                    ' rounds a fractional value to the nearest even integer, so 2.5 is written as
                    ' 2.
                    Return FormatDate(Format, Length, CDate(Data))
                Case PELVORIO.TBGlobals.DataTypes.Decimal
                    Return FormatDecimal(Format, Length, Decimals, CDec(Data))
                Case PELVORIO.TBGlobals.DataTypes.[Integer]
                    Return FormatInteger(Format, Length, CInt(Data))
                Case PELVORIO.TBGlobals.DataTypes.String
                    Return FormatString(Format, Length, CStr(Data))
                Case PELVORIO.TBGlobals.DataTypes.TimeSpan
                    Return FormatTimeSpan(Format, Length, Decimals, CType(Data, TimeSpan))
                Case PELVORIO.TBGlobals.DataTypes.Boolean
                    Return FormatBoolean(Format, Length, CBool(Data))
            End Select
            ' An unhandled DataType returns Nothing.
            Return Nothing
        End SyncLock
    End Function

    ''' <summary>
    ''' Lays string data into a mask where each 0 or # is a placeholder and other characters are
    ''' copied; data is right-aligned across the placeholders, and unused leading placeholders
    ''' become zeros for a 0 mask or spaces for a # mask.
    ''' </summary>
    Private Function FormatString(Format As String, Length As Integer, Data As String) As String
        Dim rc As String = ""
        Dim Fmt As String
        Dim i, j As Integer
        Dim DelimChar As Char
        Dim PadChar As Char
        Dim LenOfData As Integer
        Dim NumOfPads As Integer
        Dim NumOfDelims As Integer
        Dim InUse As Boolean = False

        ' Upper-casing the mask also upper-cases any literal letters it copies into the output;
        ' Data is trimmed on both sides, so its own surrounding spaces never reach the
        ' placeholders.
        Fmt = Format.TrimEnd().ToUpper
        Data = Data.Trim

        ' {ZTRIM} strips leading zeros from the data before placing it, so "00123" is laid out as
        ' "123", and its seven characters are cut so they are not read as mask text.
        If Fmt.StartsWith("{ZTRIM}") Then
            Data = Data.TrimStart("0")
            Fmt = Fmt.Substring(7)
        End If

        If Not String.IsNullOrEmpty(Format) Then
            ' If No Delim assume Left Justify 
            i = Fmt.IndexOfAny({"0"c, "#"c})
            ' The first 0 or # decides which character is the placeholder; if a mask holds both,
            ' the other one is copied as a literal. A mask with neither leaves InUse false and the
            ' data is used unchanged.
            If i <> -1 Then
                ' Find Delim and Count Len
                DelimChar = Fmt(i)
                NumOfDelims = 0
                ' The placeholder count is the field's capacity for data characters, used below to
                ' decide how many leading pads are needed.
                For i = 0 To Fmt.Length - 1
                    If Fmt(i).Equals(DelimChar) Then NumOfDelims += 1
                Next
                InUse = True
            End If
        End If

        ' Placeholders are filled left to right, padding while more placeholders remain than data
        ' characters. Mask "##-###" with data "1234": five placeholders, so the first gets a
        ' space, then "1", the literal "-", then "234", giving " 1-234".
        If InUse Then
            ' Insert Leading Zeros
            j = 0
            NumOfPads = 0
            LenOfData = Data.Length
            For i = 0 To Fmt.Length - 1
                If Fmt(i).Equals(DelimChar) Then
                    ' NumOfDelims - NumOfPads is the count of placeholders still unfilled,
                    ' including this one; once it no longer exceeds the data length, every
                    ' remaining placeholder takes the next data character.
                    If (NumOfDelims - NumOfPads) > LenOfData Then
                        If DelimChar = "0"c Then
                            rc &= "0"
                        Else
                            rc &= " "
                        End If
                    Else
                        ' When the data is longer than the placeholder count no padding happens,
                        ' so only the first characters fit and the rest are dropped: mask "00"
                        ' with "123" writes "12".
                        rc &= Data(j)
                        j += 1
                    End If
                    NumOfPads += 1
                Else
                    rc &= Fmt(i)
                End If
            Next
        Else
            ' With or without a mask, the result is then padded with spaces or cut to exactly
            ' Length.
            rc = Data
        End If

        ' Return
        rc = rc.PadRight(Length).Substring(0, Length)
        Return rc

    End Function
    ''' <summary>
    ''' Reverses FormatString by lining the data up with the mask position by position, keeping only
    ''' placeholder positions and dropping leading pad characters, so " 1-234" read with "##-###"
    ''' gives "1234".
    ''' </summary>
    Private Function ParseString(Format As String, Length As Integer, Data As String) As String
        Dim rc As String = ""
        Dim Fmt As String
        Dim i As Integer
        Dim DelimChar As Char
        Dim InUse As Boolean = False
        Dim FoundFirstNZ As Boolean = False

        ' {ZTRIM} is removed so the mask positions line up with the data; zeros trimmed on output
        ' are not put back.
        Fmt = Format.TrimEnd().ToUpper
        If Fmt.StartsWith("{ZTRIM}") Then
            Fmt = Fmt.Substring(7)
        End If

        If Not String.IsNullOrEmpty(Format) Then
            ' If No Delim assume Left Justify 
            i = Fmt.IndexOfAny({"0"c, "#"c})
            ' Same placeholder choice as FormatString: the first 0 or # wins and the other is
            ' treated as a literal.
            If i <> -1 Then
                ' Find Delim and Count Len
                DelimChar = Fmt(i)
                InUse = True
            End If
        End If


        ' Padding the data to the mask length keeps Data(i) in range for every mask position; data
        ' characters beyond the mask length are never looked at.
        If InUse Then
            ' Strip Extra Chars from Data String
            Data = Data.PadRight(Fmt.Length)

            ' Strip out Non Zero's
            FoundFirstNZ = False
            For i = 0 To Fmt.Length - 1
                ' Literal positions are skipped whatever the data holds there, so separators in
                ' the data need not match the mask.
                If Fmt(i).Equals(DelimChar) Then
                    ' Starting Z Suppression
                    If FoundFirstNZ OrElse
                        (DelimChar = "0"c AndAlso Data(i) <> "0"c) OrElse
                        (DelimChar = "#"c AndAlso Data(i) <> " "c) Then
                        ' Pad characters are dropped only until the first other character appears;
                        ' after that every placeholder character is kept. Mask "000-00" with
                        ' "001-20" skips two zeros and keeps "1", "2" and "0", giving "120".
                        rc &= Data(i)
                        FoundFirstNZ = True
                    End If
                End If
            Next

        Else
            ' Without a placeholder mask the data is only trimmed.
            rc = Data.Trim
        End If

        ' Return
        If rc <> "" Then
            ' The result is cut to Length and trailing spaces are removed, so a field holding only
            ' pad characters returns "".
            If rc.Length > Length Then rc = rc.Substring(0, Length)
            rc = rc.TrimEnd
        End If
        Return rc
    End Function
    ''' <summary>
    ''' Formats with Date.ToString under the current culture, then pads with spaces or cuts to
    ''' Length, so a pattern longer than the field loses its tail.
    ''' </summary>
    Private Function FormatDate(Format As String, Length As Integer, Data As Date) As String
        Return Data.ToString(Format).PadRight(Length).PadRight(Length).Substring(0, Length)
    End Function

    ''' <summary>
    ''' Reads a date using the format as an exact pattern, falling back to a lenient parse when the
    ''' text does not match it.
    ''' </summary>
    Private Function ParseDate(Format As String, Data As String) As Date
        If String.IsNullOrEmpty(Format) Then
            ' Without a pattern, the current culture's general date parsing decides the layout.
            Return Date.Parse(Data)
        Else
            Try
                ' Trailing padding is trimmed before the exact parse; a Nothing provider means the
                ' current culture supplies month names and separators.
                Return Date.ParseExact(Data.TrimEnd(), Format, Nothing)
            Catch ex As FormatException
                ' On a mismatch the text is parsed leniently and then pushed through the format
                ' and back, so only the parts the pattern carries survive; a pattern with no time
                ' part yields midnight. If Date.Parse also fails, its FormatException leaves this
                ' method.
                Dim newDate = Date.Parse(Data)
                Return Date.ParseExact(newDate.ToString(Format), Format, Nothing)
            Catch ex As Exception
                Throw ex
            End Try
        End If
    End Function

    ''' <summary>
    ''' Writes a time span either as a tick count through the decimal formatter or by expanding
    ''' brace tokens in a template, handling the sign apart from the digits.
    ''' </summary>
    Private Function FormatTimeSpan(Format As String, Length As Integer, Decimals As Integer, Data As TimeSpan) As String
        ' Any ";" in the format selects decimal formatting of Ticks, counted in 100-nanosecond
        ' units, so one second is passed on as 10000000.
        If Format.Contains(";") Then
            ' Using a Decimal Formatter
            Return FormatDecimal(Format, Length, Decimals, Data.Ticks)

        Else
            ' Specific TimeSpan Formatter
            Dim rc As String = ""
            Dim bNegative As Boolean = False
            Dim IsZFill As Boolean = False
            Dim q As Integer
            Dim fmt As String = Format

            ' Check for Negative
            If Data < TimeSpan.Zero Then bNegative = True

            ' The template is consumed from the left: each brace token appends its value and any
            ' other character is copied. Token names ignore case.
            Do Until fmt = ""
                If fmt(0) = "{"c Then
                    ' Find the close bif
                    q = fmt.IndexOf("}"c) + 1
                    ' A "{" with no closing brace stops token expansion and the rest of the
                    ' template is copied as is.
                    If q = 0 Then
                        rc &= fmt
                        Exit Do
                    End If
                    ' Use Format
                    Select Case fmt.Substring(0, q).ToUpper
                        Case "{ZFILL}"
                            IsZFill = True
                        Case "{DAYS}"
                            ' The "00;00" pattern writes at least two digits and has no minus in
                            ' its negative section, so each component of a negative span appears
                            ' without a sign; the sign is added once further down.
                            rc &= Data.Days.ToString("00;00")
                        Case "{TOTHOURS}"
                            ' Total hours fold whole days into the hour count: 1 day, 2 hours and
                            ' 5 minutes under "{TOTHOURS}:{MINS}" gives "26:05".
                            rc &= (Data.Days * 24 + Data.Hours).ToString("00;00")
                        Case "{HOURS}"
                            rc &= Data.Hours.ToString("00;00")
                        Case "{MINS}"
                            rc &= Data.Minutes.ToString("00;00")
                        Case "{SECS}"
                            rc &= Data.Seconds.ToString("00;00")
                        Case Else
                            ' An unrecognised token is copied through with its braces.
                            rc &= fmt.Substring(0, q)
                    End Select
                    fmt = fmt.Substring(q)
                Else
                    rc &= fmt(0)
                    fmt = fmt.Substring(1)
                End If
            Loop

            ' {ZFILL} left-pads with zeros to Length before the sign step, so the sign then takes
            ' the place of a leading zero: a negative 1 hour 30 minutes under
            ' "{ZFILL}{HOURS}{MINS}" with Length 6 gives "000130", then "-00130".
            If IsZFill Then
                rc = rc.PadLeft(Length, "0"c)
            End If

            ' Add Negative
            If bNegative AndAlso (rc <> "") Then
                ' When the text already fills the field, the sign replaces a leading zero
                ' instead of lengthening it. Example: "01:30" with Length 5 becomes "-1:30".
                ' Without a leading zero there is no room for the sign, e.g. "12:30".
                If rc.Length >= Length Then
                    If rc(0) <> "0"c Then Throw New Exception("Field Overflow")
                    rc = "-" & rc.Substring(1)
                Else
                    rc = "-" & rc
                End If
            End If
            ' Text longer than Length is cut from the right.
            rc = rc.PadRight(Length).Substring(0, Length)
            Return rc
        End If

    End Function
    ''' <summary>
    ''' Reads a time span from a tick count, or by matching a token template from its right end,
    ''' collecting days, hours, minutes and seconds before applying a leading minus.
    ''' </summary>
    Private Function ParseTimeSpan(Format As String, Data As String) As TimeSpan

        Dim bNegative As Boolean
        Dim fmt As String
        Dim i As Integer
        Dim j As Integer
        Dim d As Integer = 0
        Dim h As Integer = 0
        Dim m As Integer = 0
        Dim s As Integer = 0
        Dim rt As TimeSpan

        ' With a ";" in the format the data is parsed as a decimal tick count; Convert.ToInt64
        ' rounds any fraction to the nearest even tick.
        If Format.Contains(";") Then
            ' Using Decimal Formatter
            Return New TimeSpan(Convert.ToInt64(ParseDecimal(Format, Data)))
        Else
            fmt = Format.Trim
            Data = Data.Trim
            ' Only a minus at the very start is recognised; it is removed and applied to the whole
            ' span at the end.
            If Data.StartsWith("-") Then
                bNegative = True
                Data = Data.Substring(1)
            End If

            ' Mask and data are consumed together from their right ends, and the loop stops when
            ' either runs out, so surplus on the other side is ignored. "{TOTHOURS}:{MINS}" with
            ' "26:05": {MINS} takes "05" after the last ":", the ":" strips one character from
            ' both, then {TOTHOURS} takes "26".
            Do Until (fmt = "" OrElse Data = "")
                ' A mask ending in "}" is read as a token from its last "{"; if there is none,
                ' parsing stops with the values already read.
                If fmt.EndsWith("}") Then
                    ' Find the close bit
                    i = fmt.LastIndexOf("{"c)
                    ' No Format Statement
                    If i = -1 Then Exit Do
                    ' Use Format
                    Select Case fmt.Substring(i).ToUpper
                        ' {ZFILL} consumes no data; leading zeros in the digits are simply
                        ' accepted by CInt.
                        Case "{ZFILL}"
                            ' Do nothing for Now
                        Case Else
                            Dim LastValue As Integer
                            ' How much data a token takes depends on its left neighbour. At
                            ' the start of the mask, or after a lone leading {ZFILL}, it takes
                            ' everything left. After a literal character it takes the text after
                            ' the last such character in the data. After another token it takes
                            ' exactly the last two characters, left-padded with "0". Non-numeric
                            ' text makes CInt throw.
                            If i = 0 OrElse fmt.Substring(0, i).ToUpper = "{ZFILL}" Then
                                LastValue = CInt(Data)
                                Data = ""
                            ElseIf fmt(i - 1) <> "}"c Then
                                ' We have a data delimiter go find it
                                j = Data.LastIndexOf(fmt(i - 1))
                                If j = -1 Then
                                    LastValue = CInt(Data)
                                    Data = ""
                                Else
                                    LastValue = CInt(Data.Substring(j + 1))
                                    Data = Data.Substring(0, j + 1)
                                End If
                            Else
                                ' Take last 2 chars as Value
                                Data = Data.PadLeft(2, "0"c)
                                LastValue = CInt(Data.Substring(Data.Length - 2))
                                Data = Data.Substring(0, Data.Length - 2)
                            End If
                            Select Case fmt.Substring(i).ToUpper
                                Case "{DAYS}"
                                    d = LastValue
                                Case "{TOTHOURS}"
                                    ' Hours of 24 or more are split into days and hours, so 26
                                    ' gives one day and two hours. As tokens are read right to
                                    ' left, a {DAYS} token further left is read later and replaces
                                    ' this day count.
                                    If LastValue >= 24 Then
                                        d = CInt(Fix(LastValue / 24))
                                        LastValue = LastValue Mod 24
                                    End If
                                    h = LastValue
                                Case "{HOURS}"
                                    h = LastValue
                                Case "{MINS}"
                                    m = LastValue
                                Case "{SECS}"
                                    s = LastValue
                            End Select
                    End Select
                    ' The consumed token is cut from the mask end so the next pass sees its left
                    ' neighbour.
                    fmt = fmt.Substring(0, i)
                Else
                    ' Dont have Zomething
                    fmt = fmt.Substring(0, fmt.Length - 1)
                    ' A literal at the mask end consumes the last data character, whatever that
                    ' character is.
                    Data = Data.Substring(0, Data.Length - 1)
                End If
            Loop

            ' The constructor accepts components outside their usual ranges and carries them over,
            ' so 90 minutes becomes 1 hour 30 minutes.
            rt = New TimeSpan(d, h, m, s)
            If bNegative Then rt = rt.Negate()
            Return rt
        End If

    End Function

    ''' <summary>
    ''' Writes a decimal by turning leading brace tokens into flags, formatting with the remaining
    ''' .NET pattern, then optionally removing the point, blanking leading zeros, floating a sign
    ''' next to the digits and replacing the last digit with an overpunch character.
    ''' </summary>
    Private Function FormatDecimal(Format As String, Length As Integer, Decimals As Integer, Data As Decimal) As String
        Dim rc As String
        ' Use Decimal Format
        Dim fmt As String
        Dim i As Integer
        Dim LenOfWhole As Integer
        Dim c1, c2 As String
        Dim DataTail As String
        Dim s As String

        ' Work Flags
        Dim bByte As Boolean = False
        Dim bImplied As Boolean = False
        Dim bBlankZero As Boolean = False
        Dim bFloatSign As Boolean = False
        Dim bPackedBinaryDecimal As Boolean = False
        Dim bByteFlip As Boolean = False
        Dim bPackedDecimal As Boolean = False
        Dim bHashTotal As Boolean = False
        Dim bOverPunch As Boolean = False
        Dim bCharOverPunch As Boolean = False
        Dim bZoneOverPunch As Boolean = False

        ' Decimals is clamped to 0 through Length before it is used in the blank-zero arithmetic.
        If Decimals < 0 Then Decimals = 0
        If Decimals > Length Then Decimals = Length

        fmt = Format
        ' Only tokens at the very start are read; the first character that is not "{", or a "{"
        ' without a closing brace, ends the scan and what remains is the .NET numeric pattern,
        ' which may have positive, negative and zero sections.
        Do Until (fmt = "")
            ' Check for Format Specifier
            If fmt(0) <> "{"c Then Exit Do
            ' Find the close bracket
            i = fmt.IndexOf("}"c) + 1
            If i = 0 Then Exit Do
            ' Check for Format Specifiers
            Select Case fmt.Substring(0, i).ToUpper
                Case "{BFILL}"
                    bBlankZero = True
                Case "{FLOATSIGN}"
                    bFloatSign = True
                Case "{IMPLIED}"
                    bImplied = True
                Case "{CHAR}"
                    bByte = True
                Case "{BIN2}"
                    ' These layouts are recognised only to reject them with an exception.
                    Throw New Exception("2 Byte Binary not supported")
                Case "{BIN4}"
                    Throw New Exception("4 Byte Binary not supported")
                Case "{FLIP}"
                    Throw New Exception("BIGENDIAN bit-flipping not supported")
                Case "{PACKDEC}"
                    Throw New Exception("Packed Decimal not supported")
                Case "{HASH}"
                    Throw New Exception("Hash Totals not supported")
                ' Here {OP} sets bZoneOverPunch and {ZOP} sets bOverPunch; the overpunch step
                ' below decides what each tag writes.
                Case "{OP}"
                    bZoneOverPunch = True
                Case "{COP}"
                    bCharOverPunch = True
                Case "{ZOP}"
                    bOverPunch = True
                Case Else
                    ' Any other token throws, so a misspelt token is never passed on as pattern
                    ' text.
                    Throw New Exception(fmt.Substring(0, i).ToUpper & " no supported")
            End Select
            fmt = fmt.Substring(i)
        Loop

        ' {CHAR} writes the single character whose code is the value, with Convert.ToInt32
        ' rounding half to even; that character is not padded to Length.
        If bByte Then
            rc = Chr(Convert.ToInt32(Data)).ToString
        Else
            ' Convert Value to Format/Length
            rc = Data.ToString(fmt)

            ' Remove Implied Decimal if needed
            If bImplied Then rc = rc.Replace(".", "")

            ' Adjust Length if required
            If rc.Length < Length Then
                ' By now {IMPLIED} has removed the literal "." character, so "000.00" writes 12.5
                ' as "01250". Short text is padded on the right; text longer than the field throws
                ' "Field Overflow" instead of being cut.
                rc = rc.PadRight(Length)
            ElseIf rc.Length > Length Then
                Throw New Exception("Field Overflow")
            End If

            ' Blank Zero if Required
            If bBlankZero Then
                ' LenOfWhole counts whole-number positions minus one, dropping one more for the
                ' point when it is still present, so the units digit is never blanked. Taken from
                ' the padded length, it lines up with the digits only when the formatted text
                ' already fills the field.
                LenOfWhole = rc.Length - Decimals - 1
                If Not bImplied Then LenOfWhole -= 1
                If LenOfWhole > 0 Then
                    s = rc
                    rc = ""
                    ' Leading zeros and commas become spaces, other non-digits such as a sign are
                    ' kept, and the first non-zero digit stops the walk. "0012.50" with Length 7
                    ' and 2 decimals gives LenOfWhole 3 and "  12.50"; "0000.50" blanks three
                    ' places and keeps "0.50".
                    For i = 0 To LenOfWhole - 1
                        If s(i) = "0"c OrElse s(i) = ","c Then
                            rc &= " "
                        Else
                            If IsNumeric(s(i)) Then Exit For
                            rc &= s(i)
                        End If
                    Next
                    ' The tail from the stopping position is appended unchanged, so the width
                    ' stays the same.
                    rc &= s.Substring(i)
                End If
            End If

            ' Float a Sign if Required 
            '   CAUTION - ASSUMPTION:  THERE IS ONLY ONE FORMAT LEFT OVER
            If bFloatSign AndAlso rc.Length > 2 AndAlso
                rc(0) <> " "c AndAlso rc(0) <> ","c AndAlso rc(0) <> "."c AndAlso
                Not IsNumeric(rc(0)) Then
                ' {FLOATSIGN} applies when the first character is a non-digit symbol such as a
                ' sign and the second is a space: the symbol is moved to just before the first
                ' non-space, so "-   12" becomes "   -12".
                If rc(1) = " "c OrElse rc(1) = ","c Then
                    For i = 1 To rc.Length - 1
                        If rc(i) <> " "c AndAlso rc(1) <> ","c Then Exit For
                    Next
                    c1 = rc(0)
                    rc = rc.Substring(1).Insert(i - 1, c1)
                End If
            End If

            ' Adjust for Overpunch if required
            rc = rc.PadRight(Length).Substring(0, Length)

            ' Override Negative
            If bOverPunch Then
                Select Case rc.Last
                    Case "0"c
                        rc = rc.Substring(0, rc.Length - 1) &
                            IIf(Data < 0, "}", "{")
                    Case "1"c
                        rc = rc.Substring(0, rc.Length - 1) &
                            IIf(Data < 0, "J", "A")
                    Case "2"c
                        rc = rc.Substring(0, rc.Length - 1) &
                            IIf(Data < 0, "K", "B")
                    Case "3"c
                        rc = rc.Substring(0, rc.Length - 1) &
                            IIf(Data < 0, "L", "C")
                    Case "4"c
                        rc = rc.Substring(0, rc.Length - 1) &
                            IIf(Data < 0, "M", "D")
                    Case "5"c
                        rc = rc.Substring(0, rc.Length - 1) &
                            IIf(Data < 0, "N", "E")
                    Case "6"c
                        rc = rc.Substring(0, rc.Length - 1) &
                            IIf(Data < 0, "O", "F")
                    Case "7"c
                        rc = rc.Substring(0, rc.Length - 1) &
                            IIf(Data < 0, "P", "G")
                    Case "8"c
                        rc = rc.Substring(0, rc.Length - 1) &
                            IIf(Data < 0, "Q", "H")
                    Case "9"c
                        rc = rc.Substring(0, rc.Length - 1) &
                            IIf(Data < 0, "R", "I")
                End Select
            ElseIf bZoneOverPunch AndAlso Data < 0 Then
                ' Override Negative
                Select Case rc.Last
                    ' {OP} changes only negative values, using the same "}" and J to R letters;
                    ' positive values keep their last digit.
                    Case "0"c
                        rc = rc.Substring(0, rc.Length - 1) & "}"
                    Case "1"c
                        rc = rc.Substring(0, rc.Length - 1) & "J"
                    Case "2"c
                        rc = rc.Substring(0, rc.Length - 1) & "K"
                    Case "3"c
                        rc = rc.Substring(0, rc.Length - 1) & "L"
                    Case "4"c
                        rc = rc.Substring(0, rc.Length - 1) & "M"
                    Case "5"c
                        rc = rc.Substring(0, rc.Length - 1) & "N"
                    Case "6"c
                        rc = rc.Substring(0, rc.Length - 1) & "O"
                    Case "7"c
                        rc = rc.Substring(0, rc.Length - 1) & "P"
                    Case "8"c
                        rc = rc.Substring(0, rc.Length - 1) & "Q"
                    Case "9"c
                        rc = rc.Substring(0, rc.Length - 1) & "R"
                End Select
            ElseIf bCharOverPunch AndAlso Data < 0 Then
                ' Override Negative
                Select Case rc.Last
                    ' {COP} changes only negative values, mapping the digits 0 to 9 onto the
                    ' lower-case letters p to y.
                    Case "0"c
                        rc = rc.Substring(0, rc.Length - 1) & "p"
                    Case "1"c
                        rc = rc.Substring(0, rc.Length - 1) & "q"
                    Case "2"c
                        rc = rc.Substring(0, rc.Length - 1) & "r"
                    Case "3"c
                        rc = rc.Substring(0, rc.Length - 1) & "s"
                    Case "4"c
                        rc = rc.Substring(0, rc.Length - 1) & "t"
                    Case "5"c
                        rc = rc.Substring(0, rc.Length - 1) & "u"
                    Case "6"c
                        rc = rc.Substring(0, rc.Length - 1) & "v"
                    Case "7"c
                        rc = rc.Substring(0, rc.Length - 1) & "w"
                    Case "8"c
                        rc = rc.Substring(0, rc.Length - 1) & "x"
                    Case "9"c
                        rc = rc.Substring(0, rc.Length - 1) & "y"
                End Select
            End If
        End If

        ' Return
        Return rc

    End Function
    ''' <summary>
    ''' Reads a decimal by stripping leading brace tokens, removing a sign or overpunch at either
    ''' end of the data, restoring an implied point, and rounding to the number of places after the
    ''' point in the positive section.
    ''' </summary>
    Private Function ParseDecimal(Format As String, Data As String) As Decimal
        Dim rc As Decimal
        ' Use Decimal Format
        Dim fmt As String
        Dim decHigh, decLow, decCalc As Decimal
        Dim bNeg As Boolean = False
        Dim sngSignChar As Char
        Dim LenOfDecimal As Integer = 0
        Dim i As Integer

        ' Work Flags
        Dim bByte As Boolean = False
        Dim bImplied As Boolean = False
        Dim bBlankZero As Boolean = False
        Dim bFloatSign As Boolean = False
        Dim bPackedBinaryDecimal As Boolean = False
        Dim bByteFlip As Boolean = False
        Dim bPackedDecimal As Boolean = False
        Dim bHashTotal As Boolean = False
        Dim bZoneOverPunch As Boolean = False
        Dim bCharOverPunch As Boolean = False
        Dim bOverPunch As Boolean = False

        ' Strip as many Formats as Exist in the front of the String
        ' Note doesn't handle SIGNAT/SIGNIN
        fmt = Format.Trim
        ' Same token scan as FormatDecimal, on a trimmed format; the leftover pattern is split
        ' into sections below to find sign characters and decimal places.
        Do Until fmt = ""
            ' Make sure starts with a {
            If fmt(0) <> "{"c Then Exit Do
            ' Find the close bracket
            i = fmt.IndexOf("}"c) + 1
            If i = 0 Then Exit Do
            'Check for Format Specifiers
            Select Case fmt.Substring(0, i).ToUpper
                ' {BFILL} and {FLOATSIGN} need no undoing: the blanks are trimmed away and a
                ' floated sign ends up at the start of the trimmed text.
                Case "{BFILL}"
                Case "{FLOATSIGN}"
                Case "{IMPLIED}"
                    bImplied = True
                Case "{CHAR}"
                    bByte = True
                Case "{BIN2}"
                    Throw New Exception("2 Byte Binary not supported")
                Case "{BIN4}"
                    Throw New Exception("4 Byte Binary not supported")
                Case "{FLIP}"
                    Throw New Exception("BIGENDIAN bit-flipping not supported")
                Case "{PACKDEC}"
                    Throw New Exception("Packed Decimal not supported")
                Case "{HASH}"
                    Throw New Exception("Hash Totals not supported")
                ' Here {OP} sets bOverPunch and {ZOP} sets bZoneOverPunch, so by tag the reader
                ' matches FormatDecimal: {ZOP} reads letters for both signs and {OP} only negative
                ' ones.
                Case "{OP}"
                    bOverPunch = True
                Case "{COP}"
                    bCharOverPunch = True
                Case "{ZOP}"
                    bZoneOverPunch = True
                Case Else
                    Throw New Exception(fmt.Substring(0, i).ToUpper & " no supported")
            End Select
            fmt = fmt.Substring(i)
        Loop

        If bByte Then
            ' {CHAR} returns the character code of the first data character.
            rc = Asc(Data)
        Else
            ' Convert Data to Raw Value
            Data = Data.Trim
            ' Data of only spaces reads as zero.
            If Data = "" Then
                rc = 0
            Else
                ' We Know the Data is formated as the incoming Decimals Format
                ' Break the Format into Parts
                Dim FmtParts() As String = fmt.Split(";"c)

                ' Get the Signat sign if any
                If Not IsNumeric(Data(0)) Then
                    ' A leading non-digit is matched against the first character of the positive
                    ' section, then of the negative section, then the whole text against the zero
                    ' section. With "+0.00;-0.00", "-12.50" matches the negative section, leaving
                    ' "12.50" with bNeg set. If nothing matches, the character stays in the data
                    ' for CDec.
                    sngSignChar = Data(0)
                    'Sign at beginning of number (at least negative)
                    If FmtParts(0)(0) = sngSignChar Then
                        bNeg = False
                        Data = Data.Substring(1)
                        If FmtParts(0).Length > 1 Then
                            FmtParts(0) = FmtParts(0).Substring(1)
                        Else
                            FmtParts(0) = ""
                        End If
                    ElseIf FmtParts.Length >= 2 AndAlso FmtParts(1).Length > 0 AndAlso
                    FmtParts(1)(0) = sngSignChar Then
                        bNeg = True
                        Data = Data.Substring(1)
                        If FmtParts(1).Length > 1 Then
                            FmtParts(1) = FmtParts(1).Substring(1)
                        Else
                            FmtParts(1) = ""
                        End If
                    ElseIf FmtParts.Length >= 3 AndAlso FmtParts(2) = Data Then
                        ' All Zeros
                        Return 0
                    End If

                Else
                    ' Look for Suffixed Signat
                    If Not IsNumeric(Data.Last) Then
                        ' A trailing non-digit is read as an overpunch when an overpunch token was
                        ' given, otherwise as a suffix sign.
                        sngSignChar = Data.Last
                        If bZoneOverPunch Then
                            ' Check for Signin Zone Overpunch
                            If sngSignChar = "}"c OrElse
                                    (sngSignChar >= "J"c AndAlso sngSignChar <= "R"c) Then
                                ' A negative letter is turned back into its digit by its distance
                                ' from J, so "12N" becomes "125" with bNeg set and reads as -125.
                                bNeg = True
                                Data = Data.Substring(0, Data.Length - 1)
                                If sngSignChar = "}"c Then
                                    Data &= "0"
                                Else
                                    Data &= (Asc(sngSignChar) - Asc("J"c) + 1).ToString
                                End If
                            ElseIf sngSignChar = "{"c OrElse
                                (sngSignChar >= "A"c AndAlso sngSignChar <= "I"c) Then
                                ' Positive letters count from A, so "12E" becomes "125"; any other
                                ' trailing character throws.
                                bNeg = False
                                Data = Data.Substring(0, Data.Length - 1)
                                If sngSignChar = "{"c Then
                                    Data &= "0"
                                Else
                                    Data &= (Asc(sngSignChar) - Asc("A"c) + 1).ToString
                                End If
                            Else
                                Throw New Exception("Invalid Zoned Overpunch value")
                            End If
                        ElseIf bOverPunch Then
                            ' Check for Signin Overpunch
                            If sngSignChar = "}"c OrElse
                                (sngSignChar >= "J"c AndAlso sngSignChar <= "R"c) Then
                                ' Under {OP} only the negative letters are valid; a positive value
                                ' ends in a plain digit and never reaches this branch.
                                bNeg = True
                                Data = Data.Substring(0, Data.Length - 1)
                                If sngSignChar = "}"c Then
                                    Data &= "0"
                                Else
                                    Data &= (Asc(sngSignChar) - Asc("J"c) + 1).ToString
                                End If
                            Else
                                Throw New Exception("Invalid Overpunch value")
                            End If

                        ElseIf bCharOverPunch Then
                            If sngSignChar >= "p"c AndAlso sngSignChar <= "y"c Then
                                ' Check for Signin Overpunch
                                bNeg = True
                                Data = Data.Substring(0, Data.Length - 1)
                                ' Lower-case p to y count from p with no offset, so "12u" becomes
                                ' "125", read as negative.
                                Data &= (Asc(sngSignChar) - Asc("p"c)).ToString
                            Else
                                Throw New Exception("Invalid Custom Overpunch value")
                            End If
                        Else
                            ' Check for Suffixed Signat
                            If FmtParts(0).Last = sngSignChar Then
                                ' A trailing character equal to the last character of the positive
                                ' section is dropped as that section's sign.
                                bNeg = False
                                Data = Data.Substring(0, Data.Length - 1)
                                If FmtParts(0).Length > 1 Then
                                    ' Cutting the sign from the section keeps it out of the
                                    ' decimal count below; "0.00+" would otherwise give three
                                    ' places.
                                    FmtParts(0) = FmtParts(0).Substring(0, FmtParts(0).Length - 1)
                                Else
                                    FmtParts(0) = ""
                                End If
                            ElseIf FmtParts.Length >= 2 AndAlso FmtParts(1).Length > 1 AndAlso
                            FmtParts(1).Last = sngSignChar Then
                                ' A negative-section suffix is matched only when that section has
                                ' at least two characters.
                                bNeg = True
                                Data = Data.Substring(0, Data.Length - 1)
                                If FmtParts(1).Length > 1 Then
                                    FmtParts(1) = FmtParts(1).Substring(0, FmtParts(1).Length - 1)
                                Else
                                    FmtParts(1) = ""
                                End If
                            ElseIf FmtParts.Length >= 3 AndAlso FmtParts(2) = Data Then
                                ' All Zeros
                                Return 0
                            End If
                        End If
                        ' Here we check so that if the value is all zero (in the zero format) then we return a zero 
                    ElseIf FmtParts.Length >= 3 AndAlso FmtParts(2) = Data Then
                        ' Data ending in a digit returns zero at once when it equals the zero
                        ' section text exactly.
                        Return 0
                    End If
                End If

                ' Determine Implied Decimals
                i = FmtParts(0).IndexOf("."c)
                If i >= 0 Then
                    ' Decimal places are the characters after the first "." in the positive
                    ' section: "0.00" gives 2, and a section without a point gives 0.
                    LenOfDecimal = FmtParts(0).Length - i - 1
                End If

                ' Check for Imply Decimal
                If bImplied AndAlso LenOfDecimal > 0 Then
                    ' {IMPLIED} puts the point back LenOfDecimal digits from the right,
                    ' left-padding short data with zeros first: "01250" with "000.00" becomes
                    ' "012.50", and "5" becomes "05", then ".05".
                    Data = Data.PadLeft(LenOfDecimal, "0"c)
                    Data = Data.Insert(Data.Length - LenOfDecimal, ".")
                End If

                ' Adjust <.55 to 0.55
                If Data.StartsWith(".") Then
                    ' A leading point gets a zero in front, so ".05" reads as "0.05".
                    Data = "0" & Data
                End If

                ' Adjust 5.10 -> 5.1
                If Data.Contains(".") Then
                    ' Decimal keeps trailing zeros as scale, so trimming them makes "5.10" come
                    ' back as 5.1 rather than 5.10.
                    Data = Data.TrimEnd("0")
                End If

                ' Compute Value
                decCalc = CDec(Data)
                If bNeg Then decCalc *= -1
                ' Rounding away from zero to the section's places means "1.235" read with "0.00"
                ' gives 1.24 and "-1.235" gives -1.24.
                decCalc = Decimal.Round(decCalc, LenOfDecimal, MidpointRounding.AwayFromZero)
                rc = decCalc
            End If
        End If

        ' Return
        Return rc

    End Function


    ''' <summary>
    ''' Writes an integer with the same token, pattern, blank-zero, float-sign and overpunch steps
    ''' as FormatDecimal, without {IMPLIED}.
    ''' </summary>
    Private Function FormatInteger(Format As String, Length As Integer, Data As Integer) As String
        Dim rc As String
        Dim fmt As String
        Dim i As Integer
        Dim c1, c2 As String
        Dim DataTail As String

        ' Work Flags
        Dim bByte As Boolean = False
        Dim bImplied As Boolean = False
        Dim bBlankZero As Boolean = False
        Dim bFloatSign As Boolean = False
        Dim bPackedBinaryDecimal As Boolean = False
        Dim bByteFlip As Boolean = False
        Dim bPackedDecimal As Boolean = False
        Dim bHashTotal As Boolean = False
        Dim bZoneOverPunch As Boolean = False
        Dim bCharOverPunch As Boolean = False
        Dim bOverPunch As Boolean = False

        fmt = Format
        ' Token scan as in FormatDecimal; {IMPLIED} has no case here, so it throws as unsupported.
        Do Until (fmt = "")
            ' Check for Format Specifier
            If fmt(0) <> "{"c Then Exit Do
            ' Find the close bracket
            i = fmt.IndexOf("}"c) + 1
            If i = 0 Then Exit Do
            ' Check for Format Specifiers
            Select Case fmt.Substring(0, i).ToUpper
                Case "{BFILL}"
                    bBlankZero = True
                Case "{FLOATSIGN}"
                    bFloatSign = True
                Case "{CHAR}"
                    bByte = True
                Case "{BIN2}"
                    Throw New Exception("2 Byte Binary not supported")
                Case "{BIN4}"
                    Throw New Exception("4 Byte Binary not supported")
                Case "{FLIP}"
                    Throw New Exception("BIGENDIAN bit-flipping not supported")
                Case "{PACKDEC}"
                    Throw New Exception("Packed Decimal not supported")
                Case "{HASH}"
                    Throw New Exception("Hash Totals not supported")
                ' As in FormatDecimal, {OP} sets bZoneOverPunch and {ZOP} sets bOverPunch.
                Case "{OP}"
                    bZoneOverPunch = True
                Case "{COP}"
                    bCharOverPunch = True
                Case "{ZOP}"
                    bOverPunch = True
                Case Else
                    Throw New Exception(fmt.Substring(0, i).ToUpper & " no supported")
            End Select
            fmt = fmt.Substring(i)
        Loop

        If bByte Then
            ' {CHAR} writes the single character with the value as its code, not padded to Length.
            rc = Chr(Data).ToString
        Else
            ' Convert to String
            rc = Data.ToString(fmt)

            ' Adjust Length if required
            If rc.Length < Length Then
                ' Short text is padded on the right; longer text throws "Field Overflow".
                rc = rc.PadRight(Length)
            ElseIf rc.Length > Length Then
                Throw New Exception("Field Overflow")
            End If

            ' Blank Zero if Required
            If bBlankZero Then
                ' Unlike the decimal case, blanking runs across the whole field up to the first
                ' non-zero digit, so zero under "000" becomes three spaces and 12 under "0000"
                ' becomes "  12".
                Dim s As String = rc
                rc = ""
                For i = 0 To Length - 1
                    If s(i) = "0"c OrElse s(i) = ","c Then
                        rc &= " "
                    Else
                        If IsNumeric(s(i)) Then Exit For
                        rc &= s(i)
                    End If
                Next
                rc &= s.Substring(i)
            End If

            ' Float a Sign if Required 
            '   CAUTION - ASSUMPTION:  THERE IS ONLY ONE FORMAT LEFT OVER
            If bFloatSign AndAlso rc.Length > 2 AndAlso
                rc(0) <> " "c AndAlso rc(0) <> ","c AndAlso Not IsNumeric(rc(0)) Then

                ' {FLOATSIGN} moves a leading symbol to just before the first non-space, as in
                ' FormatDecimal; here a leading "." also counts as such a symbol.
                If rc(1) = " "c OrElse rc(1) = ","c Then
                    For i = 1 To rc.Length - 1
                        If rc(i) <> " "c AndAlso rc(1) <> ","c Then Exit For
                    Next
                    c1 = rc(0)
                    rc = rc.Substring(1).Insert(i - 1, c1)
                End If
            End If

            ' Adjust for Overpunch if required
            rc = rc.PadRight(Length).Substring(0, Length)
            ' Override Negative
            If bOverPunch Then
                ' {ZOP} overpunches both signs, {OP} and {COP} only negatives, with the same
                ' characters as FormatDecimal; only one style applies, checked in that order.
                Select Case rc.Last
                    Case "0"c
                        rc = rc.Substring(0, rc.Length - 1) &
                            IIf(Data < 0, "}", "{")
                    Case "1"c
                        rc = rc.Substring(0, rc.Length - 1) &
                            IIf(Data < 0, "J", "A")
                    Case "2"c
                        rc = rc.Substring(0, rc.Length - 1) &
                            IIf(Data < 0, "K", "B")
                    Case "3"c
                        rc = rc.Substring(0, rc.Length - 1) &
                            IIf(Data < 0, "L", "C")
                    Case "4"c
                        rc = rc.Substring(0, rc.Length - 1) &
                            IIf(Data < 0, "M", "D")
                    Case "5"c
                        rc = rc.Substring(0, rc.Length - 1) &
                            IIf(Data < 0, "N", "E")
                    Case "6"c
                        rc = rc.Substring(0, rc.Length - 1) &
                            IIf(Data < 0, "O", "F")
                    Case "7"c
                        rc = rc.Substring(0, rc.Length - 1) &
                            IIf(Data < 0, "P", "G")
                    Case "8"c
                        rc = rc.Substring(0, rc.Length - 1) &
                            IIf(Data < 0, "Q", "H")
                    Case "9"c
                        rc = rc.Substring(0, rc.Length - 1) &
                            IIf(Data < 0, "R", "I")
                End Select
            ElseIf bZoneOverPunch AndAlso Data < 0 Then
                ' Override Negative
                Select Case rc.Last
                    Case "0"c
                        rc = rc.Substring(0, rc.Length - 1) & "}"
                    Case "1"c
                        rc = rc.Substring(0, rc.Length - 1) & "J"
                    Case "2"c
                        rc = rc.Substring(0, rc.Length - 1) & "K"
                    Case "3"c
                        rc = rc.Substring(0, rc.Length - 1) & "L"
                    Case "4"c
                        rc = rc.Substring(0, rc.Length - 1) & "M"
                    Case "5"c
                        rc = rc.Substring(0, rc.Length - 1) & "N"
                    Case "6"c
                        rc = rc.Substring(0, rc.Length - 1) & "O"
                    Case "7"c
                        rc = rc.Substring(0, rc.Length - 1) & "P"
                    Case "8"c
                        rc = rc.Substring(0, rc.Length - 1) & "Q"
                    Case "9"c
                        rc = rc.Substring(0, rc.Length - 1) & "R"
                End Select
            ElseIf bCharOverPunch AndAlso Data < 0 Then
                ' Override Negative
                Select Case rc.Last
                    Case "0"c
                        rc = rc.Substring(0, rc.Length - 1) & "p"
                    Case "1"c
                        rc = rc.Substring(0, rc.Length - 1) & "q"
                    Case "2"c
                        rc = rc.Substring(0, rc.Length - 1) & "r"
                    Case "3"c
                        rc = rc.Substring(0, rc.Length - 1) & "s"
                    Case "4"c
                        rc = rc.Substring(0, rc.Length - 1) & "t"
                    Case "5"c
                        rc = rc.Substring(0, rc.Length - 1) & "u"
                    Case "6"c
                        rc = rc.Substring(0, rc.Length - 1) & "v"
                    Case "7"c
                        rc = rc.Substring(0, rc.Length - 1) & "w"
                    Case "8"c
                        rc = rc.Substring(0, rc.Length - 1) & "x"
                    Case "9"c
                        rc = rc.Substring(0, rc.Length - 1) & "y"
                End Select
            End If
        End If

        ' Return
        Return rc

    End Function
    ''' <summary>
    ''' Reads an integer with the same token, sign and overpunch handling as ParseDecimal, without
    ''' decimal places or {IMPLIED}.
    ''' </summary>
    Private Function ParseInteger(Format As String, Data As String) As Integer
        Dim rc As Integer
        ' Use Decimal Format
        Dim fmt As String
        Dim intRD As Integer
        Dim bNeg As Boolean = False
        Dim sngSignChar As Char
        Dim LenOfDecimal As Integer
        Dim i As Integer
        Dim FmtParts() As String

        ' Work Flags
        Dim bByte As Boolean = False
        Dim bImplied As Boolean = False
        Dim bBlankZero As Boolean = False
        Dim bFloatSign As Boolean = False
        Dim bPackedBinaryDecimal As Boolean = False
        Dim bByteFlip As Boolean = False
        Dim bPackedDecimal As Boolean = False
        Dim bHashTotal As Boolean = False
        Dim bZoneOverPunch As Boolean = False
        Dim bCharOverPunch As Boolean = False
        Dim bOverPunch As Boolean = False

        ' Strip as many Formats as Exist in the front of the String
        ' Note doesn't handle SIGNAT/SIGNIN
        fmt = Format.Trim
        ' Same token scan; here {OP} reads negative letters only and {ZOP} both signs.
        Do Until fmt = ""
            ' Make sure starts with a {
            If fmt(0) <> "{"c Then Exit Do
            ' Find the close bracket
            i = fmt.IndexOf("}"c) + 1
            If i = 0 Then Exit Do
            'Check for Format Specifiers
            Select Case fmt.Substring(0, i).ToUpper
                Case "{BFILL}"
                Case "{FLOATSIGN}"
                Case "{CHAR}"
                    bByte = True
                Case "{BIN2}"
                    Throw New Exception("2 Byte Binary not supported")
                Case "{BIN4}"
                    Throw New Exception("4 Byte Binary not supported")
                Case "{FLIP}"
                    Throw New Exception("BIGENDIAN bit-flipping not supported")
                Case "{PACKDEC}"
                    Throw New Exception("Packed Decimal not supported")
                Case "{HASH}"
                    Throw New Exception("Hash Totals not supported")
                Case "{OP}"
                    bOverPunch = True
                Case "{COP}"
                    bCharOverPunch = True
                Case "{ZOP}"
                    bZoneOverPunch = True
                Case Else
                    Throw New Exception(fmt.Substring(0, i).ToUpper & " no supported")
            End Select
            fmt = fmt.Substring(i)
        Loop

        ' Convert Data to Raw Value
        If bByte Then
            ' {CHAR} returns the code of the first data character.
            rc = Asc(Data)
        Else
            Data = Data.Trim
            If Data = "" Then
                rc = 0
            Else
                ' We Know the Data is formated as the incoming Decimals Format
                ' Break the Format into Parts
                FmtParts = fmt.Split(";"c)


                'Get the Signat sign if any
                If Not IsNumeric(Data(0)) Then
                    ' Prefix signs are matched as in ParseDecimal, but the sections are left
                    ' unchanged because no decimal count is taken from them.
                    sngSignChar = Data(0)
                    'Sign at beginning of number (at least negative)
                    If FmtParts(0)(0) = sngSignChar Then
                        bNeg = False
                        Data = Data.Substring(1)
                    ElseIf FmtParts.Length >= 2 AndAlso FmtParts(1).Length > 0 AndAlso
                        FmtParts(1)(0) = sngSignChar Then
                        bNeg = True
                        Data = Data.Substring(1)
                    ElseIf FmtParts.Length >= 3 AndAlso FmtParts(2) = Data Then
                        ' All zeros
                        Return 0
                    End If

                Else
                    'Look for Suffixed Signat
                    If Not IsNumeric(Data(Data.Length - 1)) Then
                        ' Trailing overpunch and suffix signs decode as in ParseDecimal: "12N"
                        ' under {ZOP} and "12u" under {COP} both read as -125.
                        sngSignChar = Data.Last
                        If bZoneOverPunch Then
                            ' Check for Signin Zone Overpunch
                            If sngSignChar = "}"c OrElse
                                (sngSignChar >= "J"c AndAlso sngSignChar <= "R"c) Then
                                bNeg = True
                                Data = Data.Substring(0, Data.Length - 1)
                                If sngSignChar = "}"c Then
                                    Data &= "0"
                                Else
                                    Data &= (Asc(sngSignChar) - Asc("J"c) + 1).ToString
                                End If
                            ElseIf sngSignChar = "{"c OrElse
                                (sngSignChar >= "A"c AndAlso sngSignChar <= "I"c) Then
                                bNeg = False
                                Data = Data.Substring(0, Data.Length - 1)
                                If sngSignChar = "{"c Then
                                    Data &= "0"
                                Else
                                    Data &= (Asc(sngSignChar) - Asc("A"c) + 1).ToString
                                End If
                            Else
                                Throw New Exception("Invalid Zoned Overpunch value")
                            End If

                        ElseIf bOverPunch Then
                            ' Check for Signin Overpunch
                            If sngSignChar = "}"c OrElse
                                (sngSignChar >= "J"c AndAlso sngSignChar <= "R"c) Then
                                bNeg = True
                                Data = Data.Substring(0, Data.Length - 1)
                                If sngSignChar = "}"c Then
                                    Data &= "0"
                                Else
                                    Data &= (Asc(sngSignChar) - Asc("J"c) + 1).ToString
                                End If
                            Else
                                Throw New Exception("Invalid Overpunch value")
                            End If

                        ElseIf bCharOverPunch Then
                            If sngSignChar >= "p"c AndAlso sngSignChar <= "y"c Then
                                ' Check for Signin Overpunch
                                bNeg = True
                                Data = Data.Substring(0, Data.Length - 1)
                                Data &= (Asc(sngSignChar) - Asc("p"c)).ToString
                            Else
                                Throw New Exception("Invalid Custom Overpunch value")
                            End If
                        Else
                            'Check for Suffixed Signat
                            If FmtParts(0).Last = sngSignChar Then
                                bNeg = False
                                Data = Data.Substring(0, Data.Length - 1)
                            ElseIf FmtParts.Length >= 2 AndAlso FmtParts(1).Length > 1 AndAlso
                                FmtParts(1).Last = sngSignChar Then
                                bNeg = True
                                Data = Data.Substring(0, Data.Length - 1)
                            ElseIf FmtParts.Length >= 3 AndAlso FmtParts(2) = Data Then
                                ' All Zeros
                                Return 0
                            End If
                        End If
                        ' Here we check so that if the value is all zero (in the zero format) then we return a zero 
                    ElseIf FmtParts.Length >= 3 AndAlso FmtParts(2) = Data Then
                        Return 0
                    End If
                End If

                ' Compute a value
                intRD = CInt(Data)
                ' CInt rounds any fraction in the text to the nearest even integer and throws on
                ' non-numeric or out-of-range text; the sign found earlier is applied afterwards.
                If bNeg Then intRD *= -1
                rc = intRD
            End If
        End If

        ' Return
        Return rc

    End Function


    ''' <summary>
    ''' Writes the first section of the format for True and the second for False, padded or cut to
    ''' Length; with no format, "1" and "0" are used.
    ''' </summary>
    Private Function FormatBoolean(Format As String, Length As Integer, Data As Boolean) As String
        ' Make sure has a format
        If String.IsNullOrEmpty(Format) Then Format = "1;0"
        Dim fmtParts() As String = Format.Split(";"c)
        ' Split always yields at least one element, so a format without ";" uses its whole text
        ' for True and "0" for False: "YES" with Length 3 writes "YES" or "0  ".
        Dim tChar As String = If(fmtParts.Length >= 1, fmtParts(0), "1")
        Dim fChar As String = If(fmtParts.Length >= 2, fmtParts(1), "0")

        ' Do it
        Return CStr(IIf(Data, tChar, fChar)).PadRight(Length).Substring(0, Length)
    End Function

    ''' <summary>
    ''' Matches the data against the true and false texts of the format and returns the text CStr
    ''' gives for True or False.
    ''' </summary>
    Private Function ParseBoolean(Format As String, Data As String) As String
        ' Make sure has a format
        If String.IsNullOrEmpty(Format) Then Format = "1;0"

        Dim fmtParts() As String = Format.Split(";"c)
        Dim tChar As String = If(fmtParts.Length >= 1, fmtParts(0), "1")
        Dim fChar As String = If(fmtParts.Length >= 2, fmtParts(1), "0")
        ' Only trailing spaces are removed; leading spaces remain part of the comparison.
        Data = Data.TrimEnd()

        ' Do it
        If Not String.IsNullOrEmpty(tChar) AndAlso
       Not String.IsNullOrEmpty(fChar) Then
            ' Comparison ignores case, and the data is compared without its trailing spaces.
            ' With both texts set, anything else throws.
            If Data.ToUpper = tChar.ToUpper Then
                Return CStr(True)
            ElseIf Data.ToUpper = fChar.ToUpper Then
                Return CStr(False)
            Else
                Throw New Exception("Invalid data converting to Boolean (" & Data & ")")
            End If
        ElseIf Not String.IsNullOrEmpty(tChar) Then
            ' With a format such as "Y;" only the true text is set, so blank data reads as False
            ' and anything else as True.
            If Data.ToUpper = fChar.ToUpper Then
                Return CStr(False)
            Else
                Return CStr(True)
            End If
        Else
            If Data.ToUpper = tChar.ToUpper Then
                Return CStr(True)
            Else
                Return CStr(False)
            End If
        End If
    End Function

End Class
