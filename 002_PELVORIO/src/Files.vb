Partial Public Class Files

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
        Me.FILE.EnableIDMaint()
    End Sub

    Friend Sub DisableIDMaint()
        Me.FILE.DisableIDMaint()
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

    Partial Public Class FILEDataTable

        Private Sub FILEDataTable_IDMaint(ByVal sender As Object, ByVal e As FILERowChangeEvent)
            If e.Action = DataRowAction.Add AndAlso e.Row.ID = 0 Then
                Dim SiteFiles As Files = CType(Me.DataSet, Files)
                TBGlobals.SetID(SiteFiles.TBSite.SiteRow(), e.Row, SiteFiles.TBSite(TBGlobals.TableIDs.idFILE))
            End If
        End Sub

        Friend Sub EnableIDMaint()
            AddHandler Me.FILERowChanged, AddressOf Me.FILEDataTable_IDMaint
        End Sub

        Friend Sub DisableIDMaint()
            RemoveHandler Me.FILERowChanged, AddressOf Me.FILEDataTable_IDMaint
        End Sub

    End Class

End Class
