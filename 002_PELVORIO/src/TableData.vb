Partial Public Class TableData

    Private m_oSite As SiteInfo

#Region " TBSite Manipulation "

    Public Property TBSite() As SiteInfo
        Get
            Return Me.m_oSite
        End Get
        Set(value As SiteInfo)
            Me.m_oSite = value
        End Set
    End Property

#End Region

    Partial Public Class TBLDATARow

        ''' <summary>
        ''' Reads the table's data (XML with its schema, kept in VALUESET) into Data.
        ''' </summary>
        Public Sub GetData(ByVal Data As DataSet)
            If Me.IsVALUESETNull OrElse Me.VALUESET.Length = 0 Then Return
            Using Stream As New System.IO.MemoryStream(Me.VALUESET)
                Data.ReadXml(Stream)
            End Using
        End Sub

        Public Sub PutData(ByVal Data As DataSet)
            Using Stream As New System.IO.MemoryStream()
                Data.WriteXml(Stream, XmlWriteMode.WriteSchema)
                Me.VALUESET = Stream.ToArray()
            End Using
        End Sub

        Public Sub PutByteData(ByVal Data As Byte())
            If Data Is Nothing Then
                Me.SetVALUESETNull()
            Else
                Me.VALUESET = Data
            End If
        End Sub

        ''' <summary>
        ''' Numbers the rows of Data that have no row identifier yet, after the highest one in
        ''' their table. Tables without the row identifier column are left as they are.
        ''' </summary>
        Public Sub AddRowIdentifiers(ByVal Data As DataSet)
            For Each Table As DataTable In Data.Tables
                Dim Column As DataColumn = Table.Columns(TBGlobals.ROW_IDENTIFIER_NAME)
                If Column Is Nothing Then Continue For
                Dim NextID As Decimal = 1
                For Each Row As DataRow In Table.Select(String.Empty, String.Empty, DataViewRowState.CurrentRows)
                    If Not Row.IsNull(Column) AndAlso CDec(Row(Column)) >= NextID Then NextID = CDec(Row(Column)) + 1
                Next
                For Each Row As DataRow In Table.Select(String.Empty, String.Empty, DataViewRowState.CurrentRows)
                    If Row.IsNull(Column) Then
                        Row(Column) = NextID
                        NextID += 1
                    End If
                Next
            Next
        End Sub

    End Class

End Class
