' Holds the agent's process-wide settings and run state as Shared properties, so all code in the
' application domain reads and writes one copy without creating an instance. Values start at the
' defaults given here until other code assigns them, and DiscoveryJobTracking keeps one shared
' record of the current discovery job.
Public Class GlobalSettings

    Public Shared Property AgentFolder as string
    Public Shared Property SiteID as string
    Public Shared Property InTransitKey as string
    Public Shared Property PasswordstateURL as string
    Public Shared Property BuildNo As String = "8573"
    Public Shared Property APIBuildNo As String = "8573"
    ''' <summary>
    ''' Starts as a zero-length array rather than Nothing, so reading Length before a key is
    ''' assigned does not throw.
    ''' </summary>
    Public Shared Property EncryptionKey As Byte() = {}
    Public Shared Property APIChecksum as string
    ''' <summary>
    ''' This value and the timeout and ping values below are strings, so callers must parse them;
    ''' nothing here checks their format.
    ''' </summary>
    Public Shared Property AgentPollFrequency as string
    ''' <summary>
    ''' Busy flags start False and have no locking here, so reading a flag and then setting it are
    ''' two separate steps.
    ''' </summary>
    Public Shared Property AgentPollInProgress As Boolean = False
    Public Shared Property OkayToProccess As Boolean = True
    Public Shared Property InMaintenanceWindow As Boolean = False
    Public Shared Property MaintenanceStart As String
    Public Shared Property MaintenanceFinish As String
    Public Shared Property DiscoveryInProgress As Boolean = False
    Public Shared Property AccountHeartbeatInProgress As Boolean = False
    Public Shared Property HostHeartbeatInProgress As Boolean = False
    Public Shared Property PasswordResetInProgress As Boolean = False
    Public Shared Property OpenTimeout As String
    Public Shared Property OperationTimeout As String
    Public Shared Property ODPNETFolder As String
    Public Shared Property HBPingRequests As String
    Public Shared Property PingPacketSize As String
    Public Shared Property HBPingTimeout As String
    Public Shared Property HBOpenPortTimeout As String
    Public Shared Property TableRefreshInProgress As Boolean = False
    ''' <summary>
    ''' Stored as the text "False", not a Boolean, so callers must compare or parse it as a string.
    ''' </summary>
    Public Shared Property FIPSMode As String = "False"
    Public Shared Property ActualHostName As String
    Public Shared Property GatewayURL as string


End Class


''' <summary>
''' Only one discovery job can be tracked at a time because every field is Shared; an ID of 0 is the
''' starting value.
''' </summary>
Public Class DiscoveryJobTracking

    Public Shared Property DiscoveryJobID As Integer = 0
    Public Shared Property JobType As String
    Public Shared Property ElapsedTime As String


End Class
