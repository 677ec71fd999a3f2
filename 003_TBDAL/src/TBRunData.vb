' Wraps a run-information object as a serialized byte array and rebuilds the object on request.
' The constructor serializes once with BinaryFormatter and keeps only the bytes. RTInfo
' deserializes those bytes on each call, so every call returns a new object graph. Size reports
' the stored byte count.
Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary

<Serializable>
 Public Class TBRunData
    ''' <summary>
    ''' Serialized form of the object given to the constructor, or Nothing when that object was
    ''' Nothing.
    ''' </summary>
    Private m_RunInfo As Byte()
    Public Sub New(RTInfo As Object)
        m_RunInfo = Serialize(RTInfo)
    End Sub

    Private Function Serialize(Data As Object) As Byte()
        Dim BinSerialize As BinaryFormatter
        Dim stream As MemoryStream = Nothing
        Dim LargeData = False

        If Data Is Nothing Then Return Nothing
        Try
            ' A DataSet with a RUNDATA table is scanned for any DATAVALUE blob of at least
            ' 1,000,000 bytes, and one such row selects the temp-file path; for example, a
            ' 1,200,000-byte value goes to the file, while 999,999 bytes or a null value stays in
            ' memory.
            If TypeOf Data Is DataSet AndAlso CType(Data, DataSet).Tables.Contains("RUNDATA") Then
                For Each R As DataRow In CType(Data, DataSet).Tables("RUNDATA").Rows
                    If Not R.IsNull("DATAVALUE") AndAlso CType(R.Item("DATAVALUE"), Byte()).Length >= 1000000 Then
                        LargeData = True
                        Exit For
                    End If
                Next
            End If
            If LargeData Then
                ' Large data is serialized to a temporary file and then read back whole, so the
                ' returned array has the same format as the memory-stream path.
                Dim Filename = My.Computer.FileSystem.GetTempFileName
                Try
                    Using wrfile = My.Computer.FileSystem.GetFileInfo(Filename).OpenWrite
                        Dim formatter As New BinaryFormatter
                        formatter.Serialize(wrfile, Data)
                        wrfile.Close()
                    End Using
                    Return My.Computer.FileSystem.ReadAllBytes(Filename)
                Finally
                    If My.Computer.FileSystem.FileExists(Filename) Then
                        My.Computer.FileSystem.DeleteFile(Filename)
                    End If
                End Try
            Else
                stream = New MemoryStream
                BinSerialize = New BinaryFormatter
                BinSerialize.Serialize(stream, Data)
                Return stream.ToArray
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If stream IsNot Nothing Then
                stream.Close()
            End If
        End Try
        Return Nothing
    End Function

    Private Function Deserialize(Data As Byte()) As Object
        Dim BinSerialize As BinaryFormatter
        Dim stream As MemoryStream = Nothing
        Dim m_Result As Object = Nothing

        ' Missing or empty bytes give Nothing instead of a formatter error.
        If Data Is Nothing OrElse Data.Length = 0 Then Return Nothing
        Try
            stream = New MemoryStream(Data)
            BinSerialize = New BinaryFormatter
            m_Result = BinSerialize.Deserialize(stream)
        Catch ex As Exception
            Throw ex
        Finally
            If stream IsNot Nothing Then
                stream.Close()
            End If
        End Try
        Return m_Result
    End Function

    Public Function RTInfo() As Object
        Try
            Return Deserialize(m_RunInfo)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Counts the bytes of the serialized form, not of the original object.
    ''' </summary>
    Public Function Size() As Integer
        Return m_RunInfo.Length
    End Function

End Class
