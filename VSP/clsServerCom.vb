''' <summary>
''' Holds the settings of a server-side connection on top of the port settings inherited from
''' clsCom: listening host and TCP port, Nagle, connection limit, telnet notify and ping, keep-alive
''' and inactivity values. The properties are unvalidated pass-throughs to private fields. Unlike
''' clsClientCom, every field has an initializer, so strings start empty and numbers start at fixed
''' defaults.
''' </summary>
Public Class clsServerCom
    Inherits clsCom

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Host and port are text starting as "", so an unset port reads as an empty string rather than
    ''' Nothing.
    ''' </summary>
    Private _remoteHost As String = ""
    Private _tcpPort As String = ""
    Private _isOpen As Boolean = True
    Private _disableNagle As Boolean = False
    ''' <summary>
    ''' Allows 4 connections by default. Any Short is accepted, including 0 or negative values.
    ''' </summary>
    Private _maxConn As Short = 4
    Private _notify As Boolean = False
    ''' <summary>
    ''' Here the ping interval is numeric and defaults to 0, whereas clsClientCom keeps it as a
    ''' string with no default.
    ''' </summary>
    Private _pingInterval As Short = 0
    Private _isKA As Boolean = False
    ''' <summary>
    ''' The keep-alive interval of 7 and retry interval of 1 match the client defaults.
    ''' </summary>
    Private _KaInterval As Short = 7
    Private _reInterval As Short = 1
    Private _noActInterval As UShort = 0

    Public Property RemoteHost() As String
        Get
            Return _remoteHost
        End Get
        Set(ByVal value As String)
            _remoteHost = value
        End Set
    End Property

    Public Property TcpPort() As String
        Get
            Return _tcpPort
        End Get
        Set(ByVal value As String)
            _tcpPort = value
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

    Public Property MaxConnections() As Short
        Get
            Return _maxConn
        End Get
        Set(ByVal value As Short)
            _maxConn = value
        End Set
    End Property

    Public Property TelnetNotify() As Boolean
        Get
            Return _notify
        End Get
        Set(ByVal value As Boolean)
            _notify = value
        End Set
    End Property

    Public Property TelnetPingInterval() As Short
        Get
            Return _pingInterval
        End Get
        Set(ByVal value As Short)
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

    Public Property NoActivityInterval() As UShort
        Get
            Return _noActInterval
        End Get
        Set(ByVal value As UShort)
            _noActInterval = value
        End Set
    End Property
End Class
