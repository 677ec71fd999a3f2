Imports System.Text
Imports System.Security.Cryptography

''' <summary>
''' Apart from Schema and IsCompressed(String), every member passes its arguments unchanged to a
''' TBGlobals member and returns that member's result without adding checks.
''' </summary>
Public Class CTBGlobals

    Private m_LockSerialize As New Object

    Public Function Schema() As String

        ' Uses the runtime type's assembly, so a subclass defined in another assembly reports that
        ' assembly's version rather than this one's.
        Schema = Me.GetType.Assembly.GetName.Version.ToString

    End Function

    'IDI user id
    Public Function IDIUserID(ByVal TBSite As SiteInfo.TBSITERow) As [Decimal]

        ' Calls SELVOLINUserID, not a member named IDIUserID. The overloads that take an Integer
        ' SiteID pass the number where these take the site row.
        Return TBGlobals.SELVOLINUserID(TBSite)

    End Function

    'SuperUser id
    Public Function SuperUserID(ByVal TBSite As SiteInfo.TBSITERow) As [Decimal]

        Return TBGlobals.SuperUserID(TBSite)

    End Function

    'Remote Runtime user id
    Public Function RuntimeUserID(ByVal TBSite As SiteInfo.TBSITERow) As [Decimal]

        Return TBGlobals.RuntimeUserID(TBSite)

    End Function

    'IDI user id
    Public Function IDIUserID(ByVal SiteID As Integer) As [Decimal]

        Return TBGlobals.SELVOLINUserID(SiteID)

    End Function

    'SuperUser id
    Public Function SuperUserID(ByVal SiteID As Integer) As [Decimal]

        Return TBGlobals.SuperUserID(SiteID)

    End Function

    'Remote Runtime user id
    Public Function RuntimeUserID(ByVal SiteID As Integer) As [Decimal]

        Return TBGlobals.RuntimeUserID(SiteID)

    End Function

    Public Function Encrypt(ByVal SiteID As Integer, ByVal ID As [Decimal], ByVal Data As String) As String

        ' Each Encrypt overload has a Decrypt overload with matching parameters, and each passes
        ' SiteID and ID through to TBGlobals along with the data.
        Return TBGlobals.Encrypt(SiteID, ID, Data)

    End Function

    Public Function Encrypt(ByVal SiteID As Integer, ByVal ID As [Decimal], ByVal Data() As Byte) As Byte()

        Return TBGlobals.Encrypt(SiteID, ID, Data)

    End Function

    Public Function Decrypt(ByVal SiteID As Integer, ByVal ID As [Decimal], ByVal Data As String) As String

        Return TBGlobals.Decrypt(SiteID, ID, Data)

    End Function

    Public Function Decrypt(ByVal SiteID As Integer, ByVal ID As [Decimal], ByVal Data() As Byte) As Byte()

        Return TBGlobals.Decrypt(SiteID, ID, Data)

    End Function

    Public Function Compress(ByVal Data() As Byte) As Byte()

        ' The result of TBGlobals.IsCompressed can be checked before calling Decompress.
        Return TBGlobals.Compress(Data)

    End Function

    Public Function Decompress(ByVal Data() As Byte) As Byte()

        Return TBGlobals.Decompress(Data)

    End Function

    Public Function IsCompressed(ByVal Data() As Byte) As Boolean

        Return TBGlobals.IsCompressed(Data)

    End Function

    Public Function IsCompressed(ByVal Data As String) As Boolean

        ' A null or empty string, or one shorter than 10 characters, returns False without calling
        ' TBGlobals.
        If Not String.IsNullOrEmpty(Data) AndAlso Data.Length >= 10 Then
            ' Code page 28591 (ISO-8859-1) maps each character up to U+00FF to a single byte, so
            ' the 10-character prefix becomes 10 bytes with the same values, and only that prefix
            ' is tested.
            Return TBGlobals.IsCompressed(Encoding.GetEncoding(28591).GetBytes(Data.Substring(0, 10)))
        Else
            Return False
        End If

    End Function

    Public Function ToBase32String(ByVal inArray() As Byte) As String

        ' ToBase32String and FromBase32String form a pair that converts between a byte array and
        ' its base-32 text.
        Return TBGlobals.ToBase32String(inArray)

    End Function

    Public Function FromBase32String(ByVal Value As String) As Byte()

        Return TBGlobals.FromBase32String(Value)

    End Function

    Public Function Serialize(ByVal Data As Object) As Byte()

        ' Serialize and Deserialize form a pair that turns an object into a byte array and
        ' rebuilds it, both done by TBGlobals.
        Return TBGlobals.Serialize(Data)

    End Function

    Public Function Deserialize(ByVal Data() As Byte) As Object

        Return TBGlobals.Deserialize(Data)

    End Function

End Class
