''' <summary>
''' Holds the settings of one client-side connection on top of the port settings inherited from
''' clsCom. These cover remote addresses, Nagle, reconnection, telnet ping, TCP keep-alive, proxy
''' and inactivity values. Every property is a plain getter and setter over one private field, with
''' no validation and no side effects, so any rule about valid values has to be kept by whoever
''' fills or reads the object. Fields with initializers start at those values. The rest start as
''' Nothing, False or zero until they are assigned.
''' </summary>
Public Class clsClientCom
    Inherits clsCom

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Nothing until assigned. The setter keeps the caller's array reference, so later changes to
    ''' that array's elements show through RemoteList without another assignment.
    ''' </summary>
    Private _RemoteList() As String
    ''' <summary>
    ''' A new client connection reports itself open unless a caller sets False.
    ''' </summary>
    Private _isOpen As Boolean = True
    Private _disableNagle As Boolean = False
    ''' <summary>
    ''' Kept as text with no initializer, so it reads Nothing until set. The same goes for
    ''' _pingInterval, which clsServerCom stores as a Short starting at 0.
    ''' </summary>
    Private _reconnInterval As String
    Private _telnetNotify As Boolean
    Private _pingInterval As String
    ''' <summary>
    ''' Keep-alive is off by default. Its interval starts at 7 and its retry interval at 1, the same
    ''' defaults clsServerCom uses.
    ''' </summary>
    Private _isKA As Boolean = False
    Private _KaInterval As Short = 7
    Private _reInterval As Short = 1
    Private _isProxy As Boolean = False
    ''' <summary>
    ''' _proxyType starts as an empty string while server, port, user and password start as Nothing,
    ''' so code testing for "" and code testing for Nothing see different results on a fresh object.
    ''' </summary>
    Private _proxyType As String = ""
    Private _proxyServer As String
    Private _proxyPort As String
    Private _EnProxyAu As Boolean = False
    Private _proxyUser As String
    Private _proxyPwd As String
    Private _isRedirect As Boolean
    ''' <summary>
    ''' Zero by default. As a UShort it can only hold 0 to 65535, so a negative or larger value
    ''' fails when it is converted for the setter rather than being stored.
    ''' </summary>
    Private _noActInterval As UShort = 0

    Public Property RemoteList() As String()
        Get
            Return _RemoteList
        End Get
        Set(ByVal value As String())
            _RemoteList = value
        End Set
    End Property

    Public Property isOpen() As Boolean
        Get
            Return _isOpen
        End Get
        Set(ByVal value As Boolean)
            _isOpen = value
        End Set
    End Property

    Public Property isDisableNagle() As Boolean
        Get
            Return _disableNagle
        End Get
        Set(ByVal value As Boolean)
            _disableNagle = value
        End Set
    End Property

    Public Property ReconnectionInterval() As String
        Get
            Return _reconnInterval
        End Get
        Set(ByVal value As String)
            _reconnInterval = value
        End Set
    End Property

    Public Property TelnetNotify() As Boolean
        Get
            Return _telnetNotify
        End Get
        Set(ByVal value As Boolean)
            _telnetNotify = value
        End Set
    End Property

    Public Property TelnetPingInterval() As String
        Get
            Return _pingInterval
        End Get
        Set(ByVal value As String)
            _pingInterval = value
        End Set
    End Property

    Public Property isKeepAlive() As Boolean
        Get
            Return _isKA
        End Get
        Set(ByVal value As Boolean)
            _isKA = value
        End Set
    End Property

    Public Property KaInterval() As Short
        Get
            Return _KaInterval
        End Get
        Set(ByVal value As Short)
            _KaInterval = value
        End Set
    End Property

    Public Property KaReInterval() As Short
        Get
            Return _reInterval
        End Get
        Set(ByVal value As Short)
            _reInterval = value
        End Set
    End Property

    Public Property isProxy() As Boolean
        Get
            Return _isProxy
        End Get
        Set(ByVal value As Boolean)
            _isProxy = value
        End Set
    End Property

    Public Property ProxyType() As String
        Get
            Return _proxyType
        End Get
        Set(ByVal value As String)
            _proxyType = value
        End Set
    End Property

    Public Property ProxyServer() As String
        Get
            Return _proxyServer
        End Get
        Set(ByVal value As String)
            _proxyServer = value
        End Set
    End Property

    Public Property ProxyPort() As String
        Get
            Return _proxyPort
        End Get
        Set(ByVal value As String)
            _proxyPort = value
        End Set
    End Property

    Public Property isEnableProxyAuthorization() As Boolean
        Get
            Return _EnProxyAu
        End Get
        Set(ByVal value As Boolean)
            _EnProxyAu = value
        End Set
    End Property

    Public Property ProxyUser() As String
        Get
            Return _proxyUser
        End Get
        Set(ByVal value As String)
            _proxyUser = value
        End Set
    End Property

    Public Property ProxyPassword() As String
        Get
            Return _proxyPwd
        End Get
        Set(ByVal value As String)
            _proxyPwd = value
        End Set
    End Property

    Public Property isRedirect() As Boolean
        Get
            Return _isRedirect
        End Get
        Set(ByVal value As Boolean)
            _isRedirect = value
        End Set
    End Property

    Public Property NoActivityInterval() As UShort
        Get
            Return _noActInterval
        End Get
        Set(ByVal value As UShort)
            _noActInterval = value
        End Set
    End Property
End Class
