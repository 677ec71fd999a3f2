Public Enum RestrictionTypes
    Folder
    TableGroup
    ScriptGroup
End Enum

Partial Public Class TBUsers

    Private m_oSite As SiteInfo
    Private m_CurrentUser As TBUSERRow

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

#Region " Getters "

    Public Sub SetCurrentUser(ByVal User As TBUSERRow)
        Me.m_CurrentUser = User
    End Sub

    ''' <summary>
    ''' The user whose USERNAME is the identity provider's user id (case ignored), or Nothing.
    ''' </summary>
    Public Function GetIdPUser(ByVal IdPUserID As String) As TBUSERRow
        Return Me.TBUSER.FirstOrDefault(Function(User As TBUSERRow) User.RowState <> DataRowState.Deleted AndAlso String.Equals(User.USERNAME, IdPUserID, StringComparison.OrdinalIgnoreCase))
    End Function

#End Region

#Region " ID Maintenance "

    Friend Sub EnableIDMaint()
        Me.TBUSER.EnableIDMaint()
        Me.RESTRICT.EnableIDMaint()
    End Sub

    Friend Sub DisableIDMaint()
        Me.TBUSER.DisableIDMaint()
        Me.RESTRICT.DisableIDMaint()
    End Sub

#End Region

#Region " Event Handlers "

    Friend Sub InitEventHandlers()
    End Sub

#End Region

    Partial Public Class TBUSERDataTable

        ''' <summary>
        ''' Adds a user. The site's three system users (the names CreateSite passes) get their
        ''' system IDs; other users get theirs from ID maintenance. The password is stored
        ''' encrypted with the user's ID, so it is set once the ID is known.
        ''' </summary>
        Public Function AddUser(ByVal Site As SiteInfo.TBSITERow, ByVal UserName As String, ByVal Password As String, ByVal Name As String, ByVal Integrated As Boolean, ByVal Admin As Boolean) As TBUSERRow

            Dim User As TBUSERRow = Me.NewTBUSERRow

            User.SITEID = Site.SITEID
            If UserName = My.Resources.strSUPERUSER Then
                User.ID = TBGlobals.SuperUserID(Site)
            ElseIf UserName = My.Resources.strIDI Then
                User.ID = TBGlobals.SELVOLINUserID(Site)
            ElseIf UserName = My.Resources.strRUNTIME Then
                User.ID = TBGlobals.RuntimeUserID(Site)
            Else
                User.ID = 0
            End If
            User.USERNAME = UserName
            User.NAME = Name
            User.INTEGRATED = Integrated
            User.ADMIN = Admin
            User.DISABLED = False

            Me.AddTBUSERRow(User)

            User.SetPassword(Password)

            Return User

        End Function

        Private Sub TBUSERDataTable_IDMaint(ByVal sender As Object, ByVal e As TBUSERRowChangeEvent)
            If e.Action = DataRowAction.Add AndAlso e.Row.ID = 0 Then
                Dim Users As TBUsers = CType(Me.DataSet, TBUsers)
                TBGlobals.SetID(Users.TBSite.SiteRow(), e.Row, Users.TBSite(TBGlobals.TableIDs.idTBUSER))
            End If
        End Sub

        Friend Sub EnableIDMaint()
            AddHandler Me.TBUSERRowChanged, AddressOf Me.TBUSERDataTable_IDMaint
        End Sub

        Friend Sub DisableIDMaint()
            RemoveHandler Me.TBUSERRowChanged, AddressOf Me.TBUSERDataTable_IDMaint
        End Sub

    End Class

    Partial Public Class RESTRICTDataTable

        Private Sub RESTRICTDataTable_IDMaint(ByVal sender As Object, ByVal e As RESTRICTRowChangeEvent)
            If e.Action = DataRowAction.Add AndAlso e.Row.ID = 0 Then
                Dim Users As TBUsers = CType(Me.DataSet, TBUsers)
                TBGlobals.SetID(Users.TBSite.SiteRow(), e.Row, Users.TBSite(TBGlobals.TableIDs.idRESTRICT))
            End If
        End Sub

        Friend Sub EnableIDMaint()
            AddHandler Me.RESTRICTRowChanged, AddressOf Me.RESTRICTDataTable_IDMaint
        End Sub

        Friend Sub DisableIDMaint()
            RemoveHandler Me.RESTRICTRowChanged, AddressOf Me.RESTRICTDataTable_IDMaint
        End Sub

    End Class

    Partial Public Class TBUSERRow

        Public Function GetPassword() As String
            If Me.IsPASSWORDNull Then Return Nothing
            Return TBGlobals.Decrypt(Me.SITEID, Me.ID, Me.PASSWORD)
        End Function

        Public Sub SetPassword(ByVal Password As String)
            If Password Is Nothing Then
                Me.SetPASSWORDNull()
            Else
                Me.PASSWORD = TBGlobals.Encrypt(Me.SITEID, Me.ID, Password)
            End If
        End Sub

        Public Function Restrictions() As RESTRICTRow()
            Return Me.GetRESTRICTRows().Where(Function(Restriction As RESTRICTRow) Restriction.RowState <> DataRowState.Deleted).ToArray()
        End Function

        ''' <summary>
        ''' True when the user has a restriction of this type on the object, or on every object of
        ''' the type (OBJID 0).
        ''' </summary>
        Public Function IsRestricted(ByVal ResType As RestrictionTypes, ByVal ObjID As Decimal) As Boolean
            Return Me.Restrictions().Any(Function(Restriction As RESTRICTRow) Restriction.RESTYPE = ResType AndAlso (Restriction.OBJID = ObjID OrElse Restriction.OBJID = 0))
        End Function

        Public Sub Restrict(ByVal ResType As RestrictionTypes, ByVal ObjID As Decimal)
            Dim Table As RESTRICTDataTable = CType(Me.Table.DataSet, TBUsers).RESTRICT
            Dim Restriction As RESTRICTRow = Table.NewRESTRICTRow
            Restriction.ID = 0
            Restriction.SITEID = Me.SITEID
            Restriction.TBUSERRow = Me
            Restriction.RESTYPE = ResType
            Restriction.OBJID = ObjID
            Table.AddRESTRICTRow(Restriction)
        End Sub

    End Class

End Class
