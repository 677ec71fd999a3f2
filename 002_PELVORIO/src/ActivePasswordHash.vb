Imports System.Security.Cryptography
Imports System.Text
Imports System.Net.Mail
Imports System.Data
Imports System.Security
Imports System.Security.Cryptography.X509Certificates

Public Class ActivePasswordHash

    ''' <summary>
    ''' Creation instant, taken in UTC by the UserId constructor; GetHash both embeds its ticks in
    ''' the result and feeds the value into the hashed input.
    ''' </summary>
    Private m_CurrTime As Date
    Private m_Salt As String
    Private m_PswHash As String

    Public Sub New(ByVal UserId As Guid)

        ' Becomes the salt through BytesToHex; GetHash cuts the salt at 24 and takes 24 more, so
        ' it needs at least 48 characters.
        Dim bytes(23) As Byte
        Dim srnd As New System.Security.Cryptography.RNGCryptoServiceProvider

        m_CurrTime = Date.UtcNow

        srnd.GetNonZeroBytes(bytes)

        m_Salt = BytesToHex(bytes)

        ' GetHash reads m_CurrTime and m_Salt, so both must be set before this call.
        m_PswHash = GetHash(UserId)

    End Sub

    Public Sub New(ByVal Hash As String)

        If Hash.Length <> 128 Then
            Throw New Exception(EncodedStrings.Instance.InvalidHashLengthMessage())
        End If

        m_PswHash = Hash

        ' The salt halves sit at positions 0–23 and 104–127 around the tick and digest fields, so
        ' joining them rebuilds the original salt.
        m_Salt = Hash.Substring(0, 24) & Hash.Substring(104, 24)

        ' The two 8-digit tick halves are joined and parsed as one base-16 Int64; for example,
        ' ticks 0123456789ABCDEF are stored as 01234567 at 24–31 and 89ABCDEF at 96–103.
        m_CurrTime = Date.FromBinary(Convert.ToInt64(Hash.Substring(24, 8) & Hash.Substring(96, 8), 16))

    End Sub

    Public ReadOnly Property CurrentTime() As Date
        Get
            Return m_CurrTime
        End Get
    End Property

    Public ReadOnly Property Salt() As String
        Get
            Return m_Salt
        End Get
    End Property

    Public ReadOnly Property HashedPassword() As String
        Get
            Return m_PswHash
        End Get
    End Property

    Public Function IsValid(ByVal UserId As Guid, ByVal TimeLimit As TimeSpan) As Boolean

        ' The stored time may lie before or after now, but never more than TimeLimit away; with a
        ' 10-minute limit, a time 15 minutes old returns False before any hashing.
        If CurrentTime < Date.UtcNow Then
            If (Date.UtcNow - m_CurrTime) > TimeLimit Then
                Return False
            End If
        ElseIf (m_CurrTime - Date.UtcNow) > TimeLimit Then
            Return False
        End If

        ' Recomputes the whole string from the stored salt and time and compares it ordinally, so
        ' only the digest can differ.
        Return m_PswHash.Equals(GetHash(UserId))

    End Function

    Private Function GetHash(ByVal UserId As Guid) As String

        Dim hmac As New System.Security.Cryptography.SHA256CryptoServiceProvider
        ' Zero-padding to 16 digits guarantees that both 8-digit halves exist.
        Dim TicksSlug As String = Convert.ToString(m_CurrTime.Ticks, 16).PadLeft(16, "0"c)
        Dim HashSlug As String

        HashSlug = BytesToHex(hmac.ComputeHash(System.Text.Encoding.UTF8.GetBytes(String.Format(EncodedStrings.Instance.HashInputFormat(), m_Salt, UserId, m_CurrTime))))

        ' Layout: salt head, high ticks, digest, low ticks, salt tail; the Hash constructor
        ' reverses this by position.
        Return m_Salt.Substring(0, 24) & TicksSlug.Substring(0, 8) & HashSlug & TicksSlug.Substring(8, 8) & m_Salt.Substring(24, 24)

    End Function

    Private Function BytesToHex(ByVal value() As Byte) As String

        ' The buffer is sized for two characters per byte.
        Dim sb As New System.Text.StringBuilder(value.Length * 2)

        For Each b As Byte In value
            sb.Append(b.ToString(EncodedStrings.Instance.HexByteFormat()))
        Next

        Return sb.ToString

    End Function

End Class
