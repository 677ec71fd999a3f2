' Typed WCF client for the membership service: each call is passed unchanged over the channel that
' ClientBase creates for the IMembershipInfoService contract, so results, faults and timeouts come
' straight from the remote service. Pick the endpoint with one of the constructors, make the
' calls, then Close the client, or Abort it once its channel has faulted, since a faulted channel
' cannot carry more calls.
Option Strict On
Option Explicit On

'http://stackoverflow.com/questions/1792820/wcf-4-vb-net-client-generating-config-with-client-baseiasync,-baseitask-in
#Region " Web Service: System.ServiceModel [client] "

Namespace MembershipService
  <System.Diagnostics.DebuggerStepThroughAttribute(), _
   System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")> _
  Public Class MembershipInfoServiceClient
    Inherits System.ServiceModel.ClientBase(Of TBRTWin.MembershipService.IMembershipInfoService)
    Implements TBRTWin.MembershipService.IMembershipInfoService

    ''' <summary>
    ''' Uses the single endpoint for this contract found in the application configuration;
    ''' ClientBase throws if the configuration has none or more than one.
    ''' </summary>
    Public Sub New()
      MyBase.New()
    End Sub

    Public Sub New(ByVal endpointConfigurationName As String)
      MyBase.New(endpointConfigurationName)
    End Sub

    ''' <summary>
    ''' The named configuration supplies binding and behaviors while remoteAddress replaces its
    ''' address, so the same binding can point at another server.
    ''' </summary>
    Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
      MyBase.New(endpointConfigurationName, remoteAddress)
    End Sub

    Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
      MyBase.New(endpointConfigurationName, remoteAddress)
    End Sub

    ''' <summary>
    ''' Builds the endpoint entirely in code, without reading the configuration file.
    ''' </summary>
    Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
      MyBase.New(binding, remoteAddress)
    End Sub

    Public Function GetSiteInstances() As String() Implements TBRTWin.MembershipService.IMembershipInfoService.GetSiteInstances
      ' MyBase.Channel is created on first use, so the first call made on a new client is what
      ' opens the connection.
      Return MyBase.Channel.GetSiteInstances()
    End Function

    Public Function AuthorizedSiteAccess(ByVal SiteID As Integer) As Boolean Implements TBRTWin.MembershipService.IMembershipInfoService.AuthorizedSiteAccess
      Return MyBase.Channel.AuthorizedSiteAccess(SiteID)
    End Function

    ''' <summary>
    ''' Sites are keyed by Guid here but by Integer in AuthorizedSiteAccess, GetSiteInfo and
    ''' UpdateSiteName, so callers need the right kind of ID for each call.
    ''' </summary>
    Public Function GetUsers(ByVal SiteID As System.Guid) As String() Implements TBRTWin.MembershipService.IMembershipInfoService.GetUsers
      Return MyBase.Channel.GetUsers(SiteID)
    End Function

    Public Function GetUser(ByVal UserID As System.Guid) As String Implements TBRTWin.MembershipService.IMembershipInfoService.GetUser
      Return MyBase.Channel.GetUser(UserID)
    End Function

    Public Function GetSiteInfo(ByVal SiteID As Integer) As System.Tuple(Of System.Guid, String, String, PELVORIO.TBGlobals.SizingMethods) Implements TBRTWin.MembershipService.IMembershipInfoService.GetSiteInfo
      Return MyBase.Channel.GetSiteInfo(SiteID)
    End Function

    Public Function UpdateSiteName(ByVal SiteID As Integer, ByVal SiteName As String) As Boolean Implements TBRTWin.MembershipService.IMembershipInfoService.UpdateSiteName
      Return MyBase.Channel.UpdateSiteName(SiteID, SiteName)
    End Function

    Public Function HasClaim(ByVal type As String, ByVal value As String) As Boolean Implements TBRTWin.MembershipService.IMembershipInfoService.HasClaim
      Return MyBase.Channel.HasClaim(type, value)
    End Function

  End Class
End Namespace

#End Region
