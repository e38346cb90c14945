''' <summary>
''' Holds the serial-port style settings that clsClientCom, clsServerCom and clsUdpCom all inherit:
''' type, name, line parameters, protocol, access-right indexes, three sets of DSR/CTS/CD values and
''' security DLL settings. Each property only stores and returns its private field. Nothing is
''' checked or converted, so a value such as a baud rate or parity is accepted exactly as given, and
''' any parsing or range check is left to the code that consumes it. Every field has an initializer,
''' so a fresh object never returns Nothing unless a caller assigns it.
''' </summary>
Public Class clsCom

    Public Sub New()

    End Sub

    ''' <summary>
    ''' String settings start as empty strings, not Nothing, so string methods can be called on them
    ''' without a null check until a caller assigns Nothing.
    ''' </summary>
    Private _type As String = ""
    Private _comName As String = ""
    ''' <summary>
    ''' New ports default to virtual with baud emulation off.
    ''' </summary>
    Private _isVirtual As Boolean = True
    Private _isBaudEmulation As Boolean = False
    ''' <summary>
    ''' Line parameters are stored as text. For example, both "9600" and "fast" are accepted for the
    ''' baud rate, and turning them into numbers is the consumer's job.
    ''' </summary>
    Private _baud As String = ""
    Private _dataBits As String = ""
    Private _flow As String = ""
    Private _parity As String = ""
    Private _stopBits As String = ""
    Private _protocol As String = ""
    ''' <summary>
    ''' Read and write rights are stored as numeric indexes starting at 0. Short imposes no range
    ''' beyond -32768 to 32767.
    ''' </summary>
    Private _portReadRightIndex As Short = 0
    Private _portWriteRightIndex As Short = 0
    ''' <summary>
    ''' The signal values come in three sets with different defaults. Set 0 starts with DSR, CTS and
    ''' CD all at 0, while sets 1 and 2 start with all three at 1. So a fresh object reports DSR0 =
    ''' 0 but DSR1 = DSR2 = 1.
    ''' </summary>
    Private _Dsr0 As Short = 0
    Private _Cts0 As Short = 0
    Private _Cd0 As Short = 0
    Private _Dsr1 As Short = 1
    Private _Cts1 As Short = 1
    Private _Cd1 As Short = 1
    Private _Dsr2 As Short = 1
    Private _Cts2 As Short = 1
    Private _Cd2 As Short = 1
    ''' <summary>
    ''' The names of the encryption and authentication DLLs and the authentication password are held
    ''' as plain strings, empty until set.
    ''' </summary>
    Private _cryptDll As String = ""
    Private _authDll As String = ""
    Private _auPwd As String = ""

    Public Property ConnectionType() As String
        Get
            Return _type
        End Get
        Set(ByVal value As String)
            _type = value
        End Set
    End Property

    Public Property Name() As String
        Get
            Return _comName
        End Get
        Set(ByVal value As String)
            _comName = value
        End Set
    End Property

    Public Property isVirtual() As Boolean
        Get
            Return _isVirtual
        End Get
        Set(ByVal value As Boolean)
            _isVirtual = value
        End Set
    End Property

    Public Property isBaudEmulation() As Boolean
        Get
            Return _isBaudEmulation
        End Get
        Set(ByVal value As Boolean)
            _isBaudEmulation = value
        End Set
    End Property

    Public Property BaudRate() As String
        Get
            Return _baud
        End Get
        Set(ByVal value As String)
            _baud = value
        End Set
    End Property

    Public Property DataBits() As String
        Get
            Return _dataBits
        End Get
        Set(ByVal value As String)
            _dataBits = value
        End Set
    End Property

    Public Property FlowControl() As String
        Get
            Return _flow
        End Get
        Set(ByVal value As String)
            _flow = value
        End Set
    End Property

    Public Property Parity() As String
        Get
            Return _parity
        End Get
        Set(ByVal value As String)
            _parity = value
        End Set
    End Property

    Public Property StopBits() As String
        Get
            Return _stopBits
        End Get
        Set(ByVal value As String)
            _stopBits = value
        End Set
    End Property

    Public Property Protocol() As String
        Get
            Return _protocol
        End Get
        Set(ByVal value As String)
            _protocol = value
        End Set
    End Property

    ''' <summary>
    ''' Like every other property here, this setter accepts any Short, including negatives, without
    ''' checking it.
    ''' </summary>
    Public Property PortReadRightIndex() As Short
        Get
            Return _portReadRightIndex
        End Get
        Set(ByVal value As Short)
            _portReadRightIndex = value
        End Set
    End Property


    Public Property PortWriteRightIndex() As Short
        Get
            Return _portWriteRightIndex
        End Get
        Set(ByVal value As Short)
            _portWriteRightIndex = value
        End Set
    End Property

    Public Property DSR0() As Short
        Get
            Return _Dsr0
        End Get
        Set(ByVal value As Short)
            _Dsr0 = value
        End Set
    End Property

    Public Property CTS0() As Short
        Get
            Return _Cts0
        End Get
        Set(ByVal value As Short)
            _Cts0 = value
        End Set
    End Property

    Public Property CD0() As Short
        Get
            Return _Cd0
        End Get
        Set(ByVal value As Short)
            _Cd0 = value
        End Set
    End Property

    Public Property DSR1() As Short
        Get
            Return _Dsr1
        End Get
        Set(ByVal value As Short)
            _Dsr1 = value
        End Set
    End Property

    Public Property CTS1() As Short
        Get
            Return _Cts1
        End Get
        Set(ByVal value As Short)
            _Cts1 = value
        End Set
    End Property

    Public Property CD1() As Short
        Get
            Return _Cd1
        End Get
        Set(ByVal value As Short)
            _Cd1 = value
        End Set
    End Property

    Public Property DSR2() As Short
        Get
            Return _Dsr2
        End Get
        Set(ByVal value As Short)
            _Dsr2 = value
        End Set
    End Property

    Public Property CTS2() As Short
        Get
            Return _Cts2
        End Get
        Set(ByVal value As Short)
            _Cts2 = value
        End Set
    End Property

    Public Property CD2() As Short
        Get
            Return _Cd2
        End Get
        Set(ByVal value As Short)
            _Cd2 = value
        End Set
    End Property

    Public Property CryptDLL() As String
        Get
            Return _cryptDll
        End Get
        Set(ByVal value As String)
            _cryptDll = value
        End Set
    End Property
    Public Property AuthDLL() As String
        Get
            Return _authDll
        End Get
        Set(ByVal value As String)
            _authDll = value
        End Set
    End Property
    Public Property AuthPwd() As String
        Get
            Return _auPwd
        End Get
        Set(ByVal value As String)
            _auPwd = value
        End Set
    End Property

End Class
