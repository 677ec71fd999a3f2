Partial Public Class TBUpdate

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
        Me.UPDATEINFO.EnableIDMaint()
    End Sub

    Friend Sub DisableIDMaint()
        Me.UPDATEINFO.DisableIDMaint()
    End Sub

#End Region

#Region " Event Handlers "

    Friend Sub InitEventHandlers()
    End Sub

#End Region

    Partial Public Class UPDATEINFODataTable

        Private Sub UPDATEINFODataTable_IDMaint(ByVal sender As Object, ByVal e As UPDATEINFORowChangeEvent)
            If e.Action = DataRowAction.Add AndAlso e.Row.ID = 0 Then
                Dim Updates As TBUpdate = CType(Me.DataSet, TBUpdate)
                TBGlobals.SetID(Updates.TBSite.SiteRow(), e.Row, Updates.TBSite(TBGlobals.TableIDs.idUPDATE))
            End If
        End Sub

        Friend Sub EnableIDMaint()
            AddHandler Me.UPDATEINFORowChanged, AddressOf Me.UPDATEINFODataTable_IDMaint
        End Sub

        Friend Sub DisableIDMaint()
            RemoveHandler Me.UPDATEINFORowChanged, AddressOf Me.UPDATEINFODataTable_IDMaint
        End Sub

    End Class

End Class
