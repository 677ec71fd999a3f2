' Client-side data contracts and a typed WCF proxy for the site access service. RunInformation and
' ProcessInformation carry the contract names RunInformation and ProcessInformation in the
' TBSiteHost data-contract namespace, so DataContractSerializer matches them to the service's
' types by that name and namespace rather than by the .NET type. TBAccessClient passes each
' operation to its channel and returns these types inside lists and tuples. Both contract classes
' raise PropertyChanged only when a setter actually changes the stored value, so bound controls
' refresh once per real change.
Option Strict On
Option Explicit On

'http://stackoverflow.com/questions/1792820/wcf-4-vb-net-client-generating-config-with-client-baseiasync,-baseitask-in
#Region " Web Service: System.ServiceModel [client] "

Namespace TBAccessWCF
  ''' <summary>
  ''' Pairs a TBRunInfo with a list of data-key strings; GetRunList returns a list of these.
  ''' </summary>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"), _
   System.Diagnostics.DebuggerStepThroughAttribute(), _
   System.Runtime.Serialization.DataContractAttribute(Name:="RunInformation", [Namespace]:="http://schemas.datacontract.org/2004/07/TBSiteHost"), _
   System.SerializableAttribute()> _
  Public Class RunInformation
    Inherits Object
    Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged

    ''' <summary>
    ''' Holds members sent by the service that this class does not declare, so they survive a round
    ''' trip back; NonSerialized keeps it out of binary serialization, which cannot write an
    ''' ExtensionDataObject.
    ''' </summary>
    <System.NonSerializedAttribute()> _
    Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject

    ''' <summary>
    ''' OptionalField lets binary deserialization accept streams that lack this field; it is then
    ''' left at Nothing.
    ''' </summary>
    <System.Runtime.Serialization.OptionalFieldAttribute()> _
    Private DataKeysField As System.Collections.Generic.List(Of String)

    <System.Runtime.Serialization.OptionalFieldAttribute()> _
    Private RunInfoField As TBDAL.TBRunInfo

    Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
      Get
        Return Me.extensionDataField
      End Get
      Set(ByVal value As System.Runtime.Serialization.ExtensionDataObject)
        Me.extensionDataField = value
      End Set
    End Property

    ''' <summary>
    ''' DataMember sits on the property, not the field, so the member name on the wire is DataKeys.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute()> _
    Public Property DataKeys() As System.Collections.Generic.List(Of String)
      Get
        Return Me.DataKeysField
      End Get
      Set(ByVal value As System.Collections.Generic.List(Of String))
        ' Reference comparison: adding items to the list already held raises no PropertyChanged,
        ' while assigning a new list with identical contents does.
        If (Object.ReferenceEquals(Me.DataKeysField, value) <> True) Then
          Me.DataKeysField = value
          ' Listeners receive the name stored in the resource file, and bindings compare it with
          ' the property name, so that resource must match DataKeys for bound controls to refresh.
          Me.RaisePropertyChanged(My.Resources.ResourceStrings.SERIALIZE_VB_MEMBERNAME_DATAKEYS)
        End If
      End Set
    End Property

    <System.Runtime.Serialization.DataMemberAttribute()> _
    Public Property RunInfo() As TBDAL.TBRunInfo
      Get
        Return Me.RunInfoField
      End Get
      Set(ByVal value As TBDAL.TBRunInfo)
        ' Same reference test as DataKeys: changes made inside the TBRunInfo already held are not
        ' reported.
        If (Object.ReferenceEquals(Me.RunInfoField, value) <> True) Then
          Me.RunInfoField = value
          Me.RaisePropertyChanged(My.Resources.ResourceStrings.SERIALIZE_VB_MEMBERNAME_RUNINFO)
        End If
      End Set
    End Property

    ''' <summary>
    ''' The event is not a data member, so handlers are never sent over the wire; only local
    ''' listeners such as bindings see it.
    ''' </summary>
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    Protected Sub RaisePropertyChanged(ByVal propertyName As String)
      ' RaiseEvent does nothing when no handler is attached, so the setters can call this
      ' unconditionally.
      RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
    End Sub
  End Class


  ''' <summary>
  ''' Describes one process: run ID, sizing ID, status, error level and start and stop times;
  ''' NewProcess returns one as the first item of its tuple.
  ''' </summary>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"), _
   System.Diagnostics.DebuggerStepThroughAttribute(), _
   System.Runtime.Serialization.DataContractAttribute(Name:="ProcessInformation", [Namespace]:="http://schemas.datacontract.org/2004/07/TBSiteHost"), _
   System.SerializableAttribute()> _
   Public Class ProcessInformation
    Inherits Object
    Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged

    <System.NonSerializedAttribute()> _
    Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject

    <System.Runtime.Serialization.OptionalFieldAttribute()> _
    Private ErrorLevelField As Integer

    ''' <summary>
    ''' RunID is a Decimal, the same type as the RunID parameters of the TBAccessClient run and
    ''' process operations.
    ''' </summary>
    <System.Runtime.Serialization.OptionalFieldAttribute()> _
    Private RunIDField As Decimal

    <System.Runtime.Serialization.OptionalFieldAttribute()> _
    Private SizingIDField As Integer

    ''' <summary>
    ''' A missing StartTime leaves Date's default value rather than an empty one, because Date
    ''' cannot hold Nothing.
    ''' </summary>
    <System.Runtime.Serialization.OptionalFieldAttribute()> _
    Private StartTimeField As Date

    <System.Runtime.Serialization.OptionalFieldAttribute()> _
    Private StatusField As Integer

    ''' <summary>
    ''' Nullable, so a process without a stop time can be told apart from one that has one, which
    ''' StartTime cannot express.
    ''' </summary>
    <System.Runtime.Serialization.OptionalFieldAttribute()> _
    Private StopTimeField As Global.System.Nullable(Of Date)

    Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
      Get
        Return Me.extensionDataField
      End Get
      Set(ByVal value As System.Runtime.Serialization.ExtensionDataObject)
        Me.extensionDataField = value
      End Set
    End Property

    <System.Runtime.Serialization.DataMemberAttribute()> _
    Public Property ErrorLevel() As Integer
      Get
        Return Me.ErrorLevelField
      End Get
      Set(ByVal value As Integer)
        ' Value comparison: assigning the number already stored raises no event.
        If (Me.ErrorLevelField.Equals(value) <> True) Then
          Me.ErrorLevelField = value
          Me.RaisePropertyChanged(My.Resources.ResourceStrings.SERIALIZE_VB_MEMBERNAME_ERRORLEVEL)
        End If
      End Set
    End Property

    <System.Runtime.Serialization.DataMemberAttribute()> _
    Public Property RunID() As Decimal
      Get
        Return Me.RunIDField
      End Get
      Set(ByVal value As Decimal)
        If (Me.RunIDField.Equals(value) <> True) Then
          Me.RunIDField = value
          Me.RaisePropertyChanged(My.Resources.ResourceStrings.SERIALIZE_VB_MEMBERNAME_RUNID)
        End If
      End Set
    End Property

    <System.Runtime.Serialization.DataMemberAttribute()> _
    Public Property SizingID() As Integer
      Get
        Return Me.SizingIDField
      End Get
      Set(ByVal value As Integer)
        If (Me.SizingIDField.Equals(value) <> True) Then
          Me.SizingIDField = value
          Me.RaisePropertyChanged(My.Resources.ResourceStrings.SERIALIZE_VB_MEMBERNAME_SIZINGID)
        End If
      End Set
    End Property

    <System.Runtime.Serialization.DataMemberAttribute()> _
    Public Property StartTime() As Date
      Get
        Return Me.StartTimeField
      End Get
      Set(ByVal value As Date)
        ' Date.Equals compares ticks only, so a value that differs from the stored one only in
        ' Kind counts as unchanged and raises no event.
        If (Me.StartTimeField.Equals(value) <> True) Then
          Me.StartTimeField = value
          Me.RaisePropertyChanged(My.Resources.ResourceStrings.SERIALIZE_VB_MEMBERNAME_STARTTIME)
        End If
      End Set
    End Property

    <System.Runtime.Serialization.DataMemberAttribute()> _
    Public Property Status() As Integer
      Get
        Return Me.StatusField
      End Get
      Set(ByVal value As Integer)
        If (Me.StatusField.Equals(value) <> True) Then
          Me.StatusField = value
          Me.RaisePropertyChanged(My.Resources.ResourceStrings.SERIALIZE_VB_MEMBERNAME_STATUS)
        End If
      End Set
    End Property

    <System.Runtime.Serialization.DataMemberAttribute()> _
    Public Property StopTime() As Global.System.Nullable(Of Date)
      Get
        Return Me.StopTimeField
      End Get
      Set(ByVal value As Global.System.Nullable(Of Date))
        ' Nullable Equals treats two empty values as equal and an empty value versus a set one as
        ' different, so clearing a stop time that is already empty raises nothing.
        If (Me.StopTimeField.Equals(value) <> True) Then
          Me.StopTimeField = value
          Me.RaisePropertyChanged(My.Resources.ResourceStrings.SERIALIZE_VB_MEMBERNAME_STOPTIME)
        End If
      End Set
    End Property

    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    Protected Sub RaisePropertyChanged(ByVal propertyName As String)
      RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
    End Sub
  End Class


  ''' <summary>
  ''' Typed proxy for the ITBAccess contract: every method passes its arguments to MyBase.Channel
  ''' and returns the service's reply, adding no caching, retries or checks of its own.
  ''' </summary>
  <System.Diagnostics.DebuggerStepThroughAttribute(), _
   System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")> _
  Public Class TBAccessClient
    Inherits System.ServiceModel.ClientBase(Of TBRTWin.TBAccessWCF.ITBAccess)
    Implements TBRTWin.TBAccessWCF.ITBAccess

    ''' <summary>
    ''' Reads the one ITBAccess endpoint from the application configuration; with none or several
    ''' configured, ClientBase throws.
    ''' </summary>
    Public Sub New()
      MyBase.New()
    End Sub

    Public Sub New(ByVal endpointConfigurationName As String)
      MyBase.New(endpointConfigurationName)
    End Sub

    Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
      MyBase.New(endpointConfigurationName, remoteAddress)
    End Sub

    Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
      MyBase.New(endpointConfigurationName, remoteAddress)
    End Sub

    ''' <summary>
    ''' Binding and address are given in code and nothing is read from configuration.
    ''' </summary>
    Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
      MyBase.New(binding, remoteAddress)
    End Sub

    Public Function LoadSite(ByVal SiteID As Integer) As TBDAL.TBDataSite2 Implements TBRTWin.TBAccessWCF.ITBAccess.LoadSite
      Return MyBase.Channel.LoadSite(SiteID)
    End Function

    Public Function LoadSiteForRuntime(ByVal SiteID As Integer) As TBDAL.TBDataSite2 Implements TBRTWin.TBAccessWCF.ITBAccess.LoadSiteForRuntime
      Return MyBase.Channel.LoadSiteForRuntime(SiteID)
    End Function

    Public Sub UnloadSite(ByVal SiteID As Integer) Implements TBRTWin.TBAccessWCF.ITBAccess.UnloadSite
      MyBase.Channel.UnloadSite(SiteID)
    End Sub

    Public Sub UpdateSite(ByVal SiteID As Integer) Implements TBRTWin.TBAccessWCF.ITBAccess.UpdateSite
      MyBase.Channel.UpdateSite(SiteID)
    End Sub

    Public Function GetSite(ByVal SiteID As Integer) As TBDAL.TBDataSite2 Implements TBRTWin.TBAccessWCF.ITBAccess.GetSite
      Return MyBase.Channel.GetSite(SiteID)
    End Function

    ''' <summary>
    ''' A Sub operation still waits for the service's reply unless the contract marks it one-way, so
    ''' a server-side fault shows up here as an exception.
    ''' </summary>
    Public Sub SaveSite(ByVal SiteID As Integer, ByVal Data As TBDAL.TBDataSite2) Implements TBRTWin.TBAccessWCF.ITBAccess.SaveSite
      MyBase.Channel.SaveSite(SiteID, Data)
    End Sub

    Public Sub SaveTableInfo(ByVal SiteID As Integer, ByVal Data As TBDAL.TBDataSite2) Implements TBRTWin.TBAccessWCF.ITBAccess.SaveTableInfo
      MyBase.Channel.SaveTableInfo(SiteID, Data)
    End Sub

    Public Function GetCurrentArchive(ByVal SiteID As Integer) As TBDAL.ArchiveInfo Implements TBRTWin.TBAccessWCF.ITBAccess.GetCurrentArchive
      Return MyBase.Channel.GetCurrentArchive(SiteID)
    End Function

    Public Function ArchiveSite(ByVal SiteID As Integer, ByVal Comment As String) As TBDAL.ArchiveInfo Implements TBRTWin.TBAccessWCF.ITBAccess.ArchiveSite
      Return MyBase.Channel.ArchiveSite(SiteID, Comment)
    End Function

    ''' <summary>
    ''' The reply is deserialized into a new List(Of RunInformation), so editing it here has no
    ''' effect on the service until something is sent back.
    ''' </summary>
    Public Function GetRunList(ByVal SiteID As Integer, ByVal ScriptID As Decimal, ByVal UserIDs As System.Collections.Generic.List(Of Decimal)) As System.Collections.Generic.List(Of RunInformation) Implements TBRTWin.TBAccessWCF.ITBAccess.GetRunList
      Return MyBase.Channel.GetRunList(SiteID, ScriptID, UserIDs)
    End Function

    Public Function GetRunDataKeys(ByVal SiteID As Integer, ByVal RunID As Decimal) As System.Collections.Generic.List(Of String) Implements TBRTWin.TBAccessWCF.ITBAccess.GetRunDataKeys
      Return MyBase.Channel.GetRunDataKeys(SiteID, RunID)
    End Function

    Public Function GetRunLogs(ByVal SiteID As Integer, ByVal RunID As Decimal) As TBDAL.TBRunData Implements TBRTWin.TBAccessWCF.ITBAccess.GetRunLogs
      Return MyBase.Channel.GetRunLogs(SiteID, RunID)
    End Function

    Public Function GetRunStatistics(ByVal SiteID As Integer, ByVal RunID As Decimal) As TBDAL.TBRunData Implements TBRTWin.TBAccessWCF.ITBAccess.GetRunStatistics
      Return MyBase.Channel.GetRunStatistics(SiteID, RunID)
    End Function

    Public Function GetRunData(ByVal SiteID As Integer, ByVal RunID As Decimal, ByVal DataKey As String) As TBDAL.TBRunData Implements TBRTWin.TBAccessWCF.ITBAccess.GetRunData
      Return MyBase.Channel.GetRunData(SiteID, RunID, DataKey)
    End Function

    Public Sub RemoveRuns(ByVal SiteID As Integer, ByVal RunIDs As System.Collections.Generic.List(Of Decimal)) Implements TBRTWin.TBAccessWCF.ITBAccess.RemoveRuns
      MyBase.Channel.RemoveRuns(SiteID, RunIDs)
    End Sub

    ''' <summary>
    ''' ProcessInformation.RunID has the same Decimal type as the RunID parameters that
    ''' PutProcessRunInfo, PutProcessData, CloseProcess and TransactionsProcessed take.
    ''' </summary>
    Public Function NewProcess(ByVal SiteID As Integer, ByVal ScriptID As Decimal, ByVal SizingMethod As PELVORIO.TBGlobals.SizingMethods) As System.Tuple(Of ProcessInformation, TBDAL.TBRunData) Implements TBRTWin.TBAccessWCF.ITBAccess.NewProcess
      Return MyBase.Channel.NewProcess(SiteID, ScriptID, SizingMethod)
    End Function

    Public Sub PutProcessRunInfo(ByVal SiteID As Integer, ByVal RunID As Decimal, ByVal RunData As TBDAL.TBRunData) Implements TBRTWin.TBAccessWCF.ITBAccess.PutProcessRunInfo
      MyBase.Channel.PutProcessRunInfo(SiteID, RunID, RunData)
    End Sub

    Public Sub PutProcessData(ByVal SiteID As Integer, ByVal RunID As Decimal, ByVal RunData As TBDAL.TBRunData) Implements TBRTWin.TBAccessWCF.ITBAccess.PutProcessData
      MyBase.Channel.PutProcessData(SiteID, RunID, RunData)
    End Sub

    Public Sub CloseProcess(ByVal SiteID As Integer, ByVal RunID As Decimal) Implements TBRTWin.TBAccessWCF.ITBAccess.CloseProcess
      MyBase.Channel.CloseProcess(SiteID, RunID)
    End Sub

    ''' <summary>
    ''' Operation is an enum from PELVORIO.TBGlobals; DataContractSerializer writes enums by member
    ''' name, so client and service must share those names for the call to deserialize.
    ''' </summary>
    Public Function TransactionsProcessed(ByVal SiteID As Integer, ByVal RunID As Decimal, ByVal Operation As PELVORIO.TBGlobals.RTScriptItemOps, ByVal OpID As Decimal, ByVal ConnInfo As String, ByVal Count As Integer, ByVal KeyCount As Integer) As Integer Implements TBRTWin.TBAccessWCF.ITBAccess.TransactionsProcessed
      Return MyBase.Channel.TransactionsProcessed(SiteID, RunID, Operation, OpID, ConnInfo, Count, KeyCount)
    End Function

    ''' <summary>
    ''' TranID is an Integer, unlike the Decimal RunID used by the other run operations of this
    ''' client.
    ''' </summary>
    Public Sub TransactionKeys(ByVal SiteID As Integer, ByVal TranID As Integer, ByVal Keys As System.Collections.Generic.List(Of String)) Implements TBRTWin.TBAccessWCF.ITBAccess.TransactionKeys
      MyBase.Channel.TransactionKeys(SiteID, TranID, Keys)
    End Sub

  End Class
End Namespace

#End Region
