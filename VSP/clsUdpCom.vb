''' <summary>
''' Holds the settings of a UDP connection on top of the inherited clsCom port settings. Every
''' property is a pass-through except LocalPort, which converts between text and a UShort.
''' </summary>
Public Class clsUdpCom
    Inherits clsCom

    Private _remoteHost As String
    Private _remotePort As String
    ''' <summary>
    ''' Stored as a UShort but exposed as a string, so the conversion happens on every get and set.
    ''' </summary>
    Private _localPort As UShort
    Private _isDisableNagle As Boolean
    Private _pause As Short
    Private _pauseType As Short
    Private _access As Short

    Public Property RemoteHost() As String
        Get
            Return _remoteHost
        End Get
        Set(ByVal value As String)
            _remoteHost = value
        End Set
    End Property

    Public Property RemotePort() As String
        Get
            Return _remotePort
        End Get
        Set(ByVal value As String)
            _remotePort = value
        End Set
    End Property

    ''' <summary>
    ''' Before any assignment, the getter returns "0".
    ''' </summary>
    Public Property LocalPort() As String
        Get
            Return CStr(_localPort)
        End Get
        Set(ByVal value As String)
            ' CUShort parses the text, so "5000" stores 5000. An empty or non-numeric string
            ' throws InvalidCastException, and "70000" or "-1" throw OverflowException. In each
            ' failing case the previous value stays.
            _localPort = CUShort(value)
        End Set
    End Property

    Public Property DisableNagle() As Boolean
        Get
            Return _isDisableNagle
        End Get
        Set(ByVal value As Boolean)
            _isDisableNagle = value
        End Set
    End Property

    Public Property Pause() As Short
        Get
            Return _pause
        End Get
        Set(ByVal value As Short)
            _pause = value
        End Set
    End Property

    Public Property PauseType() As Short
        Get
            Return _pauseType
        End Get
        Set(ByVal value As Short)
            _pauseType = value
        End Set
    End Property

    Public Property AccessRight() As Short
        Get
            Return _access
        End Get
        Set(ByVal value As Short)
            _access = value
        End Set
    End Property

End Class
