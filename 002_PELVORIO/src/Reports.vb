Partial Public Class Reports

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

#Region " ID Maintenance "

    Friend Sub EnableIDMaint()
        Me.TBREPORT.EnableIDMaint()
    End Sub

    Friend Sub DisableIDMaint()
        Me.TBREPORT.DisableIDMaint()
    End Sub

#End Region

#Region " Event Handlers "

    Friend Sub InitEventHandlers()
        Me.EnableEventHandlers()
    End Sub

    Friend Sub EnableEventHandlers()
    End Sub

    Friend Sub DisableEventHandlers()
    End Sub

#End Region

    Partial Public Class TBREPORTDataTable

#Region " Getters "

        Public Function DataLayoutReports(ByVal DLID As Decimal) As TBREPORTRow()
            Return Me.Where(Function(Report As TBREPORTRow) Report.RowState <> DataRowState.Deleted AndAlso Report.DLID = DLID AndAlso Not Report.CUSTOM).ToArray()
        End Function

        Public Function DataLayoutCustomReports(ByVal DLID As Decimal) As TBREPORTRow()
            Return Me.Where(Function(Report As TBREPORTRow) Report.RowState <> DataRowState.Deleted AndAlso Report.DLID = DLID AndAlso Report.CUSTOM).ToArray()
        End Function

#End Region

        ''' <summary>
        ''' Copies the report onto the layout DLID of the given site. ID 0 lets ID maintenance
        ''' number the copy when it is added.
        ''' </summary>
        Public Function AddReportLike(ByVal ReportToCopy As TBREPORTRow, ByVal SiteRow As SiteInfo.TBSITERow, ByVal DLID As Decimal) As TBREPORTRow

            Dim NewReport As TBREPORTRow = Me.NewTBREPORTRow

            With NewReport
                .SITEID = SiteRow.SITEID
                .ID = 0
                .DLID = DLID
                .NAME = ReportToCopy.NAME
                .CUSTOM = ReportToCopy.CUSTOM
                If Not ReportToCopy.IsREPORTDATANull Then .REPORTDATA = ReportToCopy.REPORTDATA
            End With

            Me.AddTBREPORTRow(NewReport)

            TBGlobals.SetAddLikeObject(NewReport.SITEID, ReportToCopy.ID, NewReport)

            Return NewReport

        End Function

#Region " ID Maintenance "

        Private Sub TBREPORTDataTable_IDMaint(ByVal sender As Object, ByVal e As TBREPORTRowChangeEvent)
            If e.Action = DataRowAction.Add AndAlso e.Row.ID = 0 Then
                Dim Rpts As Reports = CType(Me.DataSet, Reports)
                TBGlobals.SetID(Rpts.TBSite.SiteRow(), e.Row, Rpts.TBSite(TBGlobals.TableIDs.idREPORT))
            End If
        End Sub

        Friend Sub EnableIDMaint()
            AddHandler Me.TBREPORTRowChanged, AddressOf Me.TBREPORTDataTable_IDMaint
        End Sub

        Friend Sub DisableIDMaint()
            RemoveHandler Me.TBREPORTRowChanged, AddressOf Me.TBREPORTDataTable_IDMaint
        End Sub

#End Region

    End Class

    Partial Public Class TBREPORTRow

        ''' <summary>
        ''' The site's layout the report belongs to, or Nothing.
        ''' </summary>
        Public ReadOnly Property DataLayout() As Layout.DATALAYOUTRow
            Get
                Dim Rpts As Reports = CType(Me.Table.DataSet, Reports)
                If Rpts.TBSite Is Nothing OrElse Rpts.TBSite.TBLayout Is Nothing Then Return Nothing
                Return Rpts.TBSite.TBLayout.DATALAYOUT.FindByID(Me.DLID)
            End Get
        End Property

    End Class

End Class
