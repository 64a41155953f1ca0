' STAND-IN: replacement for the Ozeki VoIP SIP SDK, which no package registry serves. It holds
' only the members the POS's call-centre control calls. There is no SIP stack, no SIP server and
' no sound device here: a phone line that is registered reports RegState.Error, no call ever
' comes in or goes out, and the audio handlers carry nothing.
Namespace VoIP
    Public Enum RegState
        NotRegistered = 0
        RegistrationRequested = 1
        RegistrationSucceeded = 2
        [Error] = 3
        UnregRequested = 4
        UnregSucceeded = 5
    End Enum

    Public Enum CallState
        NotStarted = 0
        Setup = 1
        Ringing = 2
        Answered = 3
        InCall = 4
        LocalHeld = 5
        RemoteHeld = 6
        Completed = 7
        Cancelled = 8
        Rejected = 9
        [Error] = 10
    End Enum

    Public Class VoIPEventArgs(Of T)
        Inherits EventArgs
        Public ReadOnly Property Item As T
        Public Sub New(ByVal item As T)
            Me.Item = item
        End Sub
    End Class

    Public Class RegistrationStateChangedArgs
        Inherits EventArgs
        Public ReadOnly Property State As RegState
        Public Sub New(ByVal state As RegState)
            Me.State = state
        End Sub
    End Class

    Public Class CallStateChangedArgs
        Inherits EventArgs
        Public ReadOnly Property State As CallState
        Public Sub New(ByVal state As CallState)
            Me.State = state
        End Sub
    End Class

    Public Class DtmfInfo
        Public Property Signal As Integer
    End Class

    Public Class SIPAccount
        Public ReadOnly Property RegistrationRequired As Boolean
        Public ReadOnly Property DisplayName As String
        Public ReadOnly Property UserName As String
        Public ReadOnly Property RegisterName As String
        Public ReadOnly Property RegisterPassword As String
        Public ReadOnly Property DomainServerHost As String
        Public ReadOnly Property DomainServerPort As Integer
        Public Sub New(ByVal registrationRequired As Boolean, ByVal displayName As String, ByVal userName As String, ByVal registerName As String, ByVal registerPassword As String, ByVal domainServerHost As String, ByVal domainServerPort As Integer)
            Me.RegistrationRequired = registrationRequired
            Me.DisplayName = displayName
            Me.UserName = userName
            Me.RegisterName = registerName
            Me.RegisterPassword = registerPassword
            Me.DomainServerHost = domainServerHost
            Me.DomainServerPort = domainServerPort
        End Sub
    End Class

    Public Class SIPCallerID
        Public Property DisplayName As String
    End Class

    Public Class DialInfo
        Public Property CallerID As String
        Public Property SIPCallerID As New SIPCallerID
    End Class

    Public Interface IPhoneLine
        ReadOnly Property SIPAccount As SIPAccount
        ReadOnly Property RegState As RegState
        Event RegistrationStateChanged As EventHandler(Of RegistrationStateChangedArgs)
    End Interface

    Public Interface IPhoneCall
        ReadOnly Property DialInfo As DialInfo
        ReadOnly Property CallState As CallState
        Event CallStateChanged As EventHandler(Of CallStateChangedArgs)
        Event DtmfReceived As EventHandler(Of VoIPEventArgs(Of DtmfInfo))
        Sub Answer()
        Sub Reject()
        Sub HangUp()
        Sub Hold()
        Sub Unhold()
        Function Forward(ByVal target As String) As Boolean
        Sub BlindTransfer(ByVal target As String)
    End Interface

    ''' <summary>Sends the call's audio (nothing here: no call is ever attached).</summary>
    Public Class PhoneCallAudioSender
        Public ReadOnly Property AttachedCall As IPhoneCall
        Public Sub AttachToCall(ByVal phoneCall As IPhoneCall)
            _AttachedCall = phoneCall
        End Sub
        Public Sub Detach()
            _AttachedCall = Nothing
        End Sub
    End Class

    ''' <summary>Receives the call's audio (nothing here: no call is ever attached).</summary>
    Public Class PhoneCallAudioReceiver
        Public ReadOnly Property AttachedCall As IPhoneCall
        Public Sub AttachToCall(ByVal phoneCall As IPhoneCall)
            _AttachedCall = phoneCall
        End Sub
        Public Sub Detach()
            _AttachedCall = Nothing
        End Sub
    End Class

    Friend Class PhoneLine
        Implements IPhoneLine
        Private _state As RegState = RegState.NotRegistered
        Private ReadOnly _account As SIPAccount
        Public Event RegistrationStateChanged As EventHandler(Of RegistrationStateChangedArgs) Implements IPhoneLine.RegistrationStateChanged
        Public Sub New(ByVal account As SIPAccount)
            _account = account
        End Sub
        Public ReadOnly Property SIPAccount As SIPAccount Implements IPhoneLine.SIPAccount
            Get
                Return _account
            End Get
        End Property
        Public ReadOnly Property RegState As RegState Implements IPhoneLine.RegState
            Get
                Return _state
            End Get
        End Property
        Friend Sub SetState(ByVal state As RegState)
            _state = state
            RaiseEvent RegistrationStateChanged(Me, New RegistrationStateChangedArgs(state))
        End Sub
    End Class
End Namespace

Namespace VoIP.SDK
    Public Interface ISoftPhone
        Event IncomingCall As EventHandler(Of Ozeki.VoIP.VoIPEventArgs(Of Ozeki.VoIP.IPhoneCall))
        Function CreatePhoneLine(ByVal account As Ozeki.VoIP.SIPAccount) As Ozeki.VoIP.IPhoneLine
        Sub RegisterPhoneLine(ByVal line As Ozeki.VoIP.IPhoneLine)
    End Interface

    Public NotInheritable Class SoftPhoneFactory
        Private Sub New()
        End Sub
        ''' <summary>This machine's first IPv4 address that is up, else loopback.</summary>
        Public Shared Function GetLocalIP() As System.Net.IPAddress
            Try
                For Each nic In System.Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces()
                    If nic.OperationalStatus <> System.Net.NetworkInformation.OperationalStatus.Up Then Continue For
                    For Each a In nic.GetIPProperties().UnicastAddresses
                        If a.Address.AddressFamily = System.Net.Sockets.AddressFamily.InterNetwork AndAlso Not System.Net.IPAddress.IsLoopback(a.Address) Then Return a.Address
                    Next
                Next
            Catch
            End Try
            Return System.Net.IPAddress.Loopback
        End Function
        ''' <summary>
        ''' The local address and the port range are only checked against each other here and are
        ''' otherwise ignored, so no socket is opened. The SDK's soft phone listens for SIP and
        ''' media traffic within that range on that address.
        ''' </summary>
        Public Shared Function CreateSoftPhone(ByVal localIP As System.Net.IPAddress, ByVal minPort As Integer, ByVal maxPort As Integer) As ISoftPhone
            If minPort > maxPort Then Throw New ArgumentException("minPort > maxPort")
            Return New SoftPhone()
        End Function
    End Class

    Friend Class SoftPhone
        Implements ISoftPhone
        Public Event IncomingCall As EventHandler(Of Ozeki.VoIP.VoIPEventArgs(Of Ozeki.VoIP.IPhoneCall)) Implements ISoftPhone.IncomingCall
        Public Function CreatePhoneLine(ByVal account As Ozeki.VoIP.SIPAccount) As Ozeki.VoIP.IPhoneLine Implements ISoftPhone.CreatePhoneLine
            If account Is Nothing Then Throw New ArgumentNullException(NameOf(account))
            Return New Ozeki.VoIP.PhoneLine(account)
        End Function
        ''' <summary>There is no SIP stack to register with: the line reports an error.</summary>
        Public Sub RegisterPhoneLine(ByVal line As Ozeki.VoIP.IPhoneLine) Implements ISoftPhone.RegisterPhoneLine
            Dim l = TryCast(line, Ozeki.VoIP.PhoneLine)
            If l Is Nothing Then Throw New ArgumentException("Unknown phone line")
            ' Both state changes are raised on the caller's thread before RegisterPhoneLine
            ' returns, so a handler attached to RegistrationStateChanged after this call sees
            ' neither of them. In the SDK, the registration result arrives later, once the SIP
            ' server answers or the request fails.
            l.SetState(Ozeki.VoIP.RegState.RegistrationRequested)
            l.SetState(Ozeki.VoIP.RegState.Error)
        End Sub
    End Class
End Namespace

Namespace VoIP.SDK.Protection
    Public Enum LicenseType
        None = 0
        Trial = 1
        Licensed = 2
    End Enum

    ''' <summary>The SDK's own licence: the stand-in needs none and accepts no key.</summary>
    Public NotInheritable Class LicenseManager
        Public Shared ReadOnly Property Instance As New LicenseManager
        Public ReadOnly Property LicenseType As LicenseType = LicenseType.None
        Public Sub SetLicense(ByVal licenseKey As String, ByVal validationToken As String)
        End Sub
    End Class
End Namespace

Namespace Media.MediaHandlers
    ''' <summary>Sound input; no sound device here, so it records nothing.</summary>
    Public Class Microphone
        Public ReadOnly Property Started As Boolean
        Public Shared Function GetDefaultDevice() As Microphone
            Return New Microphone
        End Function
        Public Sub Start()
            _Started = True
        End Sub
        Public Sub [Stop]()
            _Started = False
        End Sub
    End Class

    ''' <summary>Sound output; no sound device here, so it plays nothing.</summary>
    Public Class Speaker
        Public ReadOnly Property Started As Boolean
        Public Shared Function GetDefaultDevice() As Speaker
            Return New Speaker
        End Function
        Public Sub Start()
            _Started = True
        End Sub
        Public Sub [Stop]()
            _Started = False
        End Sub
    End Class

    ''' <summary>Joins a source to a sink; here it only keeps the pairs.</summary>
    Public Class MediaConnector
        Private ReadOnly _links As New System.Collections.Generic.List(Of Tuple(Of Object, Object))
        Public Function Connect(ByVal source As Object, ByVal sink As Object) As Boolean
            _links.Add(Tuple.Create(source, sink))
            Return True
        End Function
        Public Function Disconnect(ByVal source As Object, ByVal sink As Object) As Boolean
            Return _links.RemoveAll(Function(t) t.Item1 Is source AndAlso t.Item2 Is sink) > 0
        End Function
    End Class
End Namespace
